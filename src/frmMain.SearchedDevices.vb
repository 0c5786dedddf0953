' Merges the devices found by a search into the database and the main form's device grid. For each
' row of FrmSearch's grid, it compares the address (cell 1) and the number (cell 2) with the main
' grid's rows. A stored device with the same address but a different number is deleted, and any
' row with no exact match is inserted. An insert writes three tables in order: a DeviceList row,
' whose auto-number key is read back through @@identity, then one DevCurcuitArea row of 48 flags,
' then one CurcuitName row per circuit, all keyed by that id. The shared sqlConnection stays open
' for the whole pass and is closed before LoadDeviceList refreshes the grid.
Imports System.Data.OleDb

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' sqlConnection must be closed on entry, because Open is called here. Cells are compared
    ''' through Val, so "05" and "5" match, and text that is not numeric compares as 0.
    ''' </summary>
    Public Sub DeviceListAdd()
        sqlConnection.Open()
        Dim n As Short
        Dim index As Integer
        Dim j As Short
        Dim FindDev As Boolean
        For n = 0 To FrmSearch.DataGridView1.Rows.Count - 1
            FindDev = False
            ' When the main grid has no rows, the Else branch inserts every search row without
            ' comparing anything.
            If DataGridView1.Rows.Count > 0 Then '判断是否有设备列表
                For index = 0 To DataGridView1.Rows.Count - 1
                    ' Example: the grid holds address 3, number 17. A search row 3/17 sets FindDev
                    ' and is skipped. A search row 3/18 hits the address-only case below.
                    If Val(FrmSearch.DataGridView1.Rows(n).Cells(1).Value) = Val(DataGridView1.Rows(index).Cells(1).Value) And Val(FrmSearch.DataGridView1.Rows(n).Cells(2).Value) = Val(DataGridView1.Rows(index).Cells(2).Value) Then
                        FindDev = True
                        Exit For
                    Else
                        If Val(FrmSearch.DataGridView1.Rows(n).Cells(1).Value) = Val(DataGridView1.Rows(index).Cells(1).Value) Then
                            ' After the old device at this address is deleted, FindDev stays
                            ' False, so the search row is inserted in its place. DelDevice takes a
                            ' Short, so Val's Double result is narrowed on the call.
                            Call DelDevice(Val(DataGridView1.Rows(index).Cells(1).Value))
                            Exit For
                        End If
                    End If
                Next index
                If FindDev = False Then
                    Dim SQL As String
                    ' Address and number go into the text as quoted Val results. Name and date
                    ' fill the two ? placeholders, which OleDb binds by position, so the
                    ' AddWithValue calls must keep this order; their names are ignored.
                    SQL = "INSERT INTO DeviceList (" & _
                    "设备地址,设备编号,设备名称,日期,备注) values ('" & Val(FrmSearch.DataGridView1.Rows(n).Cells(1).Value) & "','" & Val(FrmSearch.DataGridView1.Rows(n).Cells(2).Value) & "',?,?,'" & _
                    "')"
                    SqlCommand = New OleDbCommand(SQL, sqlConnection)
                    SqlCommand.Parameters.AddWithValue("@name", FrmSearch.DataGridView1.Rows(n).Cells(3).Value.ToString)
                    SqlCommand.Parameters.AddWithValue("@date", FrmSearch.DataGridView1.Rows(n).Cells(4).Value.ToString)
                    SqlCommand.ExecuteNonQuery()

                    Dim id As Integer
                    ' @@identity gives the last auto-number made on this connection, so it must
                    ' run on the same connection right after the DeviceList insert. Parameters are
                    ' cleared because the reused command now has no placeholders.
                    SqlCommand.CommandText = "select @@identity as id"
                    SqlCommand.Parameters.Clear()
                    id = Convert.ToInt32(SqlCommand.ExecuteScalar())

                    Dim DeviceTypeName As String
                    Dim Curcuitmin As Integer
                    Dim CurcuitNums As Integer
                    DeviceTypeName = ""
                    ' The CurcuitNums value left after this call decides how many circuit flags
                    ' are set and how many CurcuitName rows are written. If it stays 0, every flag
                    ' is False and no names are inserted.
                    Call DeviceNumberToDeviceTypeName(Val(FrmSearch.DataGridView1.Rows(n).Cells(2).Value), DeviceTypeName, Curcuitmin, CurcuitNums)
                    'handle the curcuit count to 48
                    Dim ScanCurcuit(47) As Boolean
                    ' Example: CurcuitNums = 4 sets ScanCurcuit(0) to (3), so columns 回路1 to 回路4
                    ' get 'True' and 回路5 to 回路48 get 'False'. A count of 0 runs the loop zero
                    ' times.
                    For j = 0 To CurcuitNums - 1
                        ScanCurcuit(j) = True
                    Next j
                    ' Each Boolean is concatenated as its string form, "True" or "False", and
                    ' quoted, just as the numeric id is.
                    SQL = "INSERT INTO DevCurcuitArea (" & _
                    "DeviceID,回路1,回路2,回路3,回路4,回路5,回路6,回路7,回路8,回路9,回路10,回路11,回路12,回路13,回路14,回路15,回路16,回路17,回路18,回路19,回路20,回路21,回路22,回路23,回路24,回路25,回路26,回路27,回路28,回路29,回路30,回路31,回路32,回路33,回路34,回路35,回路36,回路37,回路38,回路39,回路40,回路41,回路42,回路43,回路44,回路45,回路46,回路47,回路48" & _
                    ") values ('" & _
                        id & "','" & _
                        ScanCurcuit(0) & "','" & ScanCurcuit(1) & "','" & ScanCurcuit(2) & "','" & ScanCurcuit(3) & "','" & _
                        ScanCurcuit(4) & "','" & ScanCurcuit(5) & "','" & ScanCurcuit(6) & "','" & ScanCurcuit(7) & "','" & _
                        ScanCurcuit(8) & "','" & ScanCurcuit(9) & "','" & ScanCurcuit(10) & "','" & ScanCurcuit(11) & "','" & _
                        ScanCurcuit(12) & "','" & ScanCurcuit(13) & "','" & ScanCurcuit(14) & "','" & ScanCurcuit(15) & "','" & _
                        ScanCurcuit(16) & "','" & ScanCurcuit(17) & "','" & ScanCurcuit(18) & "','" & ScanCurcuit(19) & "','" & _
                        ScanCurcuit(20) & "','" & ScanCurcuit(21) & "','" & ScanCurcuit(22) & "','" & ScanCurcuit(23) & "','" & _
                        ScanCurcuit(24) & "','" & ScanCurcuit(25) & "','" & ScanCurcuit(26) & "','" & ScanCurcuit(27) & "','" & _
                        ScanCurcuit(28) & "','" & ScanCurcuit(29) & "','" & ScanCurcuit(30) & "','" & ScanCurcuit(31) & "','" & _
                        ScanCurcuit(32) & "','" & ScanCurcuit(33) & "','" & ScanCurcuit(34) & "','" & ScanCurcuit(35) & "','" & _
                        ScanCurcuit(36) & "','" & ScanCurcuit(37) & "','" & ScanCurcuit(38) & "','" & ScanCurcuit(39) & "','" & _
                        ScanCurcuit(40) & "','" & ScanCurcuit(41) & "','" & ScanCurcuit(42) & "','" & ScanCurcuit(43) & "','" & _
                        ScanCurcuit(44) & "','" & ScanCurcuit(45) & "','" & ScanCurcuit(46) & "','" & ScanCurcuit(47) & "')"

                    SqlCommand = New OleDbCommand(SQL, sqlConnection)
                    SqlCommand.ExecuteNonQuery()

                    Dim CurcuitName As String
                    Dim i As Short
                    If (CurcuitNums > 0) Then
                        For i = 1 To CurcuitNums
                            ' Circuits are numbered from 1 while the flag array is indexed from 0,
                            ' so circuit i matches ScanCurcuit(i - 1). Each name row starts with
                            ' the default name 回路i and the attribute '空'.
                            CurcuitName = "回路" & i
                            SQL = "INSERT INTO CurcuitName (" & _
                            "DeviceID,回路号,回路名称,回路属性" & _
                            ") values ('" & _
                            id & "','" & _
                            i & "','" & CurcuitName & "','空')"
                            SqlCommand = New OleDbCommand(SQL, sqlConnection)
                            SqlCommand.ExecuteNonQuery()
                        Next
                    End If
                End If
            Else
                ' This path repeats the insert sequence above for the case where the main grid is
                ' empty, so every search row becomes a new device.
                Dim SQL As String
                SQL = "INSERT INTO DeviceList (" & _
                "设备地址,设备编号,设备名称,日期,备注) values ('" & Val(FrmSearch.DataGridView1.Rows(n).Cells(1).Value) & "','" & Val(FrmSearch.DataGridView1.Rows(n).Cells(2).Value) & "',?,?,'" & _
                "')"
                SqlCommand = New OleDbCommand(SQL, sqlConnection)
                SqlCommand.Parameters.AddWithValue("@name", FrmSearch.DataGridView1.Rows(n).Cells(3).Value.ToString)
                SqlCommand.Parameters.AddWithValue("@date", FrmSearch.DataGridView1.Rows(n).Cells(4).Value.ToString)
                SqlCommand.ExecuteNonQuery()

                Dim id As Integer
                SqlCommand.CommandText = "select @@identity as id"
                SqlCommand.Parameters.Clear()
                id = Convert.ToInt32(SqlCommand.ExecuteScalar())

                Dim DeviceTypeName As String
                Dim Curcuitmin As Integer
                Dim CurcuitNums As Integer
                DeviceTypeName = ""
                Call DeviceNumberToDeviceTypeName(Val(FrmSearch.DataGridView1.Rows(n).Cells(2).Value), DeviceTypeName, Curcuitmin, CurcuitNums)
                'handle the curcuit count to 48
                Dim ScanCurcuit(47) As Boolean
                ' The guard has no effect on the result, because a For loop to -1 would not run
                ' anyway. It is kept in step with the first branch.
                If (CurcuitNums > 0) Then
                    For j = 0 To CurcuitNums - 1
                        ScanCurcuit(j) = True
                    Next j
                End If
                SQL = "INSERT INTO DevCurcuitArea (" & _
                "DeviceID,回路1,回路2,回路3,回路4,回路5,回路6,回路7,回路8,回路9,回路10,回路11,回路12,回路13,回路14,回路15,回路16,回路17,回路18,回路19,回路20,回路21,回路22,回路23,回路24,回路25,回路26,回路27,回路28,回路29,回路30,回路31,回路32,回路33,回路34,回路35,回路36,回路37,回路38,回路39,回路40,回路41,回路42,回路43,回路44,回路45,回路46,回路47,回路48" & _
                ") values ('" & _
                    id & "','" & _
                    ScanCurcuit(0) & "','" & ScanCurcuit(1) & "','" & ScanCurcuit(2) & "','" & ScanCurcuit(3) & "','" & _
                    ScanCurcuit(4) & "','" & ScanCurcuit(5) & "','" & ScanCurcuit(6) & "','" & ScanCurcuit(7) & "','" & _
                    ScanCurcuit(8) & "','" & ScanCurcuit(9) & "','" & ScanCurcuit(10) & "','" & ScanCurcuit(11) & "','" & _
                    ScanCurcuit(12) & "','" & ScanCurcuit(13) & "','" & ScanCurcuit(14) & "','" & ScanCurcuit(15) & "','" & _
                    ScanCurcuit(16) & "','" & ScanCurcuit(17) & "','" & ScanCurcuit(18) & "','" & ScanCurcuit(19) & "','" & _
                    ScanCurcuit(20) & "','" & ScanCurcuit(21) & "','" & ScanCurcuit(22) & "','" & ScanCurcuit(23) & "','" & _
                    ScanCurcuit(24) & "','" & ScanCurcuit(25) & "','" & ScanCurcuit(26) & "','" & ScanCurcuit(27) & "','" & _
                    ScanCurcuit(28) & "','" & ScanCurcuit(29) & "','" & ScanCurcuit(30) & "','" & ScanCurcuit(31) & "','" & _
                    ScanCurcuit(32) & "','" & ScanCurcuit(33) & "','" & ScanCurcuit(34) & "','" & ScanCurcuit(35) & "','" & _
                    ScanCurcuit(36) & "','" & ScanCurcuit(37) & "','" & ScanCurcuit(38) & "','" & ScanCurcuit(39) & "','" & _
                    ScanCurcuit(40) & "','" & ScanCurcuit(41) & "','" & ScanCurcuit(42) & "','" & ScanCurcuit(43) & "','" & _
                    ScanCurcuit(44) & "','" & ScanCurcuit(45) & "','" & ScanCurcuit(46) & "','" & ScanCurcuit(47) & "')"

                SqlCommand = New OleDbCommand(SQL, sqlConnection)
                SqlCommand.ExecuteNonQuery()

                Dim CurcuitName As String
                Dim i As Short
                If (CurcuitNums > 0) Then
                    For i = 1 To CurcuitNums
                        CurcuitName = "回路" & i
                        SQL = "INSERT INTO CurcuitName (" & _
                        "DeviceID,回路号,回路名称,回路属性" & _
                        ") values ('" & _
                        id & "','" & _
                        i & "','" & CurcuitName & "','空')"
                        SqlCommand = New OleDbCommand(SQL, sqlConnection)
                        SqlCommand.ExecuteNonQuery()
                    Next
                End If
            End If
        Next n
        ' The main grid is reloaded only here, after the loop. Rows inserted or deleted earlier in
        ' this call are therefore not seen by the comparisons of later search rows.
        sqlConnection.Close()
        LoadDeviceList()
    End Sub

    ''' <summary>
    ''' Deletes every DeviceList row at the given address, using the connection the caller already
    ''' opened. The DevCurcuitArea and CurcuitName rows are not touched here.
    ''' </summary>
    Private Sub DelDevice(ByVal Devid As Short)
        Dim SQL As String
        ' The address is compared unquoted here, while the inserts write it as a quoted value.
        SQL = "DELETE * FROM DeviceList where 设备地址= " & Devid & ""
        SqlCommand = New OleDbCommand(SQL, sqlConnection)
        SqlCommand.ExecuteNonQuery()
    End Sub

End Class
