Imports System.Management
Imports System.Data.OleDb
Public Class FrmReg
    ''' <summary>
    ''' Holds the processor ID string shown in TextBox1. FrmReg_Load sets it, and Button1_Click
    ''' derives the expected registration code from it.
    ''' </summary>
    Dim RegStr As String = ""
    '获取设备序列数
    Function GetCpuDiskNumber() As String
        Dim str As String
        Dim wmi As ManagementObjectSearcher
        Dim mo As ManagementObject
        str = ""
        ' Every processor WMI returns has its ProcessorId prepended, so the last one enumerated
        ' comes first. If no processor is returned, the result is an empty string.
        wmi = New ManagementObjectSearcher("SELECT * FROM Win32_Processor")
        For Each mo In wmi.Get
            str = mo("ProcessorId") & str
        Next
        GetCpuDiskNumber = str

    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim str As String
        Dim strReg As String
        ' s is never assigned, so it keeps the Byte default of zero, and XOR with it leaves each
        ' byte unchanged.
        Dim s As Byte
        Dim RegHex(50) As Byte
        strReg = ""
        If TextBox2.Text = "" Then
            MsgBox("注册码不能为空", MsgBoxStyle.Information, "提示！")
            Exit Sub
        End If
        ' Derives the expected code the same way FrmReg_Load does, so a code saved here will match
        ' on the next start.
        frmMain.StringToHexArray(RegStr, RegHex)
        ' The loop runs from 0 to Length \ 2 inclusive and prepends each byte's decimal text. If
        ' RegHex holds 31 and then 10, strReg becomes "1031".
        For i As Integer = 0 To (RegStr.Length \ 2)
            strReg = (RegHex(i) Xor s).ToString + strReg
        Next
        If TextBox2.Text = strReg Then
            ' UserReg is emptied before the insert, so it keeps a single code, which FrmReg_Load
            ' reads as the first row.
            frmMain.sqlConnectionReg.Open()
            str = "DELETE * FROM UserReg "
            frmMain.SqlCommand = New OleDbCommand(str, frmMain.sqlConnectionReg)
            frmMain.SqlCommand.ExecuteNonQuery()
            str = "INSERT INTO UserReg  values (?)"
            frmMain.SqlCommand = New OleDbCommand(str, frmMain.sqlConnectionReg)
            frmMain.SqlCommand.Parameters.AddWithValue("@RegCode", strReg)
            frmMain.SqlCommand.ExecuteNonQuery()
            frmMain.sqlConnectionReg.Close()
            MsgBox("注册成功！", MsgBoxStyle.Information, "提示！")
            ' frmMain is shown modally, so this form closes only after the main form returns.
            frmMain.ShowDialog()
            Me.Close()
        Else
            MsgBox("注册码错误！", MsgBoxStyle.Information, "提示！")

        End If
    End Sub

    Private Sub FrmReg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strReg As String
        Dim strCode As String
        Dim str As String
        Dim s As Byte
        Dim RegHex(50) As Byte
        strReg = ""
        TextBox1.Text = GetCpuDiskNumber()
        RegStr = TextBox1.Text
        frmMain.sqlConnectionReg.Open()
        str = "select * from UserReg"
        frmMain.SqlCommand = New OleDbCommand(str, frmMain.sqlConnectionReg)
        frmMain.DataReader = frmMain.SqlCommand.ExecuteReader()
        ' Only the first column of the first row is used.
        If frmMain.DataReader.Read Then
            strReg = frmMain.DataReader.Item(0)
        End If
        frmMain.sqlConnectionReg.Close()
        strCode = ""
        ' An empty stored code leaves the form open so a code can be entered.
        If strReg = "" Then
            Exit Sub
        End If
        frmMain.StringToHexArray(TextBox1.Text, RegHex)
        For i As Integer = 0 To (TextBox1.Text.Length \ 2)
            strCode = (RegHex(i) Xor s).ToString + strCode
        Next
        ' A stored code matches only if it was derived from this machine's current processor ID.
        If strReg = strCode Then
            frmMain.ShowDialog()
            Me.Close()
        End If

    End Sub
End Class
