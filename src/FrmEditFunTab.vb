' Shows a 222-row grid of row number, frmMain.FunData entry and frmMain.FunTab entry, then
' overwrites the third column of up to the first 160 rows with values read from the FunEditTab
' table. Saving empties that table, inserts the first 160 third-column values, then reloads the
' grid so frmMain.FunTab takes the saved text. SearchFun maps a FunTab text back to its FunData
' entry. Each method opens and closes frmMain's shared connection itself.
Option Explicit On
Imports System.Data.OleDb

Public Class FrmEditFunTab

    Private Sub FrmEditFunTab_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Short
        Dim strSql As String
        DataGridView1.Rows.Clear()
        For i = 0 To 221
            DataGridView1.Rows.Add()
            ' Rows.Count is read right after Add, so the first row gets 1 and the last gets 222.
            DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(0).Value = DataGridView1.Rows.Count
            DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(1).Value = frmMain.FunData(i)
            DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(2).Value = frmMain.FunTab(i)
        Next i
        frmMain.sqlConnection.Open()
        strSql = "select * from FunEditTab"
        frmMain.SqlCommand = New OleDbCommand(strSql, frmMain.sqlConnection)
        frmMain.DataReader = frmMain.SqlCommand.ExecuteReader
        i = 0
        ' Table rows are matched to grid rows by read order alone; any row past the 160th is read
        ' but ignored.
        Do While (frmMain.DataReader.Read)
            If i < 160 Then
                DataGridView1.Rows(i).Cells(2).Value = frmMain.DataReader(0)
                i = i + 1
            End If
        Loop
        frmMain.sqlConnection.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        frmMain.sqlConnection.Open()
        Try
            Dim strSql As String
            strSql = "DELETE * FROM FunEditTab "
            frmMain.SqlCommand = New OleDbCommand(strSql, frmMain.sqlConnection)
            frmMain.SqlCommand.ExecuteNonQuery()
            Dim i As Short
            ' Rows 160 to 221 are never written, so they keep their FunTab values.
            For i = 0 To 159
                strSql = "INSERT INTO FunEditTab (新属性) values (?)"
                frmMain.SqlCommand = New OleDbCommand(strSql, frmMain.sqlConnection)
                ' Concatenating with an empty string turns an empty cell into text instead of a
                ' null value.
                frmMain.SqlCommand.Parameters.AddWithValue("@p1", "" & DataGridView1.Rows(i).Cells(2).Value)
                frmMain.SqlCommand.ExecuteNonQuery()
            Next i
        Finally
            frmMain.sqlConnection.Close()
        End Try
        ' The reload copies the stored values back into frmMain.FunTab.
        LoadFunData()
        MsgBox("保存成功！", MsgBoxStyle.Information, "提示！")
    End Sub

    Sub LoadFunData()
        Dim i As Short
        Dim strSql As String
        DataGridView1.Rows.Clear()
        For i = 0 To 221
            DataGridView1.Rows.Add()
            DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(0).Value = DataGridView1.Rows.Count
            DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(1).Value = frmMain.FunData(i)
            DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(2).Value = frmMain.FunTab(i)
        Next i
        frmMain.sqlConnection.Open()
        strSql = "select * from FunEditTab"
        frmMain.SqlCommand = New OleDbCommand(strSql, frmMain.sqlConnection)
        frmMain.DataReader = frmMain.SqlCommand.ExecuteReader
        i = 0
        Do While (frmMain.DataReader.Read)
            If i < 160 Then
                DataGridView1.Rows(i).Cells(2).Value = frmMain.DataReader(0)
                ' Unlike the Load handler, this step also updates frmMain.FunTab with the trimmed
                ' cell text.
                frmMain.FunTab(i) = Trim(DataGridView1.Rows(i).Cells(2).Value)
                i = i + 1
            End If
        Loop
        frmMain.sqlConnection.Close()
    End Sub

    ''' <summary>
    ''' Returns the FunData entry for the first matching FunTab entry, or an empty string when
    ''' nothing matches.
    ''' </summary>
    Public Function SearchFun(ByVal str As String)
        Dim i As Short
        Dim str1 As String
        str1 = ""
        For i = 0 To 221
            If str = frmMain.FunTab(i) Then
                str1 = frmMain.FunData(i)
                Exit For
            End If
        Next
        SearchFun = str1
    End Function
End Class
