' Builds and edits the main form's device, area and scene views from an OLE DB database and saves
' which area each device circuit belongs to. LoadDeviceList fills the device grid, both area
' grids, the scene grid for the first area and a tree of devices with their circuits. The circuit
' node text "回路号:N 区域:A#name" carries the assignment, and later handlers parse it back. Selecting
' a circuit node assigns or clears an area, keeping node color (green means assigned) and
' DataGridViewDevCur in step; ButtonSaveArea_Click writes the tree back to DevCurcuitArea and arms
' the AREAcfg serial send. Handlers share the form's sqlConnection, SqlCommand and DataReader, and
' each one that queries opens and closes the connection itself, so one must close it before
' another opens it.
Imports System.IO.Ports
Imports System.Net.Sockets
Imports System.Threading

Imports System.ComponentModel
Imports System.Data.OleDb
Imports System.Management
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds every grid and the circuit tree from the database; frmMain_Load calls it, so it is
    ''' also the refresh after deletes. Expects sqlConnection to be closed on entry, since it opens
    ''' it here and closes it only at the end.
    ''' </summary>
    Private Sub LoadDeviceList()
        Dim i As Short
        Dim j As Short
        Dim DeviceItem As String
        Dim SqlText As String
        Dim AreaID As Long
        Dim CurSceneNo As Short

        ' Holds each device record's key (field 0) at the same index as its grid row, so the tree
        ' loop below can query DevCurcuitArea and CurcuitName by DeviceID for row i; the bounds
        ' give 501 slots.
        Dim DeviceNo(0 To 500) As Integer  'M模块最多连接500个

        Me.DataGridView1.Rows.Clear() '清空

        sqlConnection.Open()

        ' Ordering by address fixes the grid row order, which both DeviceNo and the tree loop
        ' follow.
        SqlText = "select * from DeviceList Order by 设备地址 ASC"
        SqlCommand = New OleDb.OleDbCommand(SqlText, sqlConnection)
        DataReader = SqlCommand.ExecuteReader

        While DataReader.Read()
            Me.DataGridView1.Rows.Add()
            ' Column 0 gets a 1-based running number (the row count just after adding). The record
            ' key is kept only in DeviceNo, and field 5 goes to column 6, leaving column 5 for the
            ' button handled in CellContentClick.
            Me.DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(0).Value = DataGridView1.Rows.Count   '序号

            DeviceNo(DataGridView1.Rows.Count - 1) = DataReader.Item(0)
            Me.DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(1).Value = DataReader.Item(1)
            Me.DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(2).Value = DataReader.Item(2)
            Me.DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(3).Value = DataReader.Item(3)
            Me.DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(4).Value = DataReader.Item(4)

            Me.DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(6).Value = DataReader.Item(5)
        End While

        Me.DataGridViewArea.Rows.Clear() '清空
        Me.DataGridViewSceneArea.Rows.Clear() '清空

        SqlText = "select * from Area"
        SqlCommand = New OleDb.OleDbCommand(SqlText, sqlConnection)
        DataReader = SqlCommand.ExecuteReader

        ' Both area grids get the same rows in the same order, which ButtonSaveArea_Click relies
        ' on when it copies names from DataGridViewArea row i to DataGridViewSceneArea row i.
        While DataReader.Read()
            Me.DataGridViewArea.Rows.Add()
            Me.DataGridViewArea.Rows(DataGridViewArea.Rows.Count - 1).Cells(0).Value = DataReader.Item(1)
            Me.DataGridViewArea.Rows(DataGridViewArea.Rows.Count - 1).Cells(1).Value = DataReader.Item(2)
            Me.DataGridViewSceneArea.Rows.Add()
            Me.DataGridViewSceneArea.Rows(DataGridViewSceneArea.Rows.Count - 1).Cells(0).Value = DataReader.Item(1)
            Me.DataGridViewSceneArea.Rows(DataGridViewSceneArea.Rows.Count - 1).Cells(1).Value = DataReader.Item(2)
        End While

        Me.DataGridViewScene.Rows.Clear() '清空
        ' The scene grid starts on the first area: its area number (cell 0) finds the Area key in
        ' field 0, and scenes with that AreaID are listed by scene number into cells 2 and 3.
        CurSceneNo = Me.DataGridViewSceneArea.Rows(0).Cells(0).Value 'AreaNo
        SqlText = "select * from Area where 区域号= " & CurSceneNo
        SqlCommand = New OleDb.OleDbCommand(SqlText, sqlConnection)
        DataReader = SqlCommand.ExecuteReader
        If DataReader.Read Then
            AreaID = DataReader.Item(0)
            SqlText = "select * from Scene where AreaID = " & AreaID & " Order by 场景号 ASC"
            SqlCommand = New OleDb.OleDbCommand(SqlText, sqlConnection)
            DataReader = SqlCommand.ExecuteReader
            While DataReader.Read()
                Me.DataGridViewScene.Rows.Add()
                Me.DataGridViewScene.Rows(DataGridViewScene.Rows.Count - 1).Cells(2).Value = DataReader.Item(2)
                Me.DataGridViewScene.Rows(DataGridViewScene.Rows.Count - 1).Cells(3).Value = DataReader.Item(3)
            End While
        End If

        Me.DataGridViewDevCur.Rows.Clear()

        Dim DevCurcuitNO As Short
        Dim DevCurcuitKey As Short
        Dim DevCurcuitMode As Short
        Dim DevCurcuitModeControl As Short
        Dim AreaName As String
        Dim CurcuitNameReader As OleDb.OleDbDataReader
        Dim CurcuitIndex As Short
        ' CurcuitIndex counts tree nodes actually added, because devices with no circuits get no
        ' node, so grid row i and tree node index can differ.
        CurcuitIndex = 0
        TreeViewWGDev.Nodes.Clear()

        For i = 0 To (DataGridView1.Rows.Count - 1)
            DevCurcuitNO = DataGridView1.Item(1, i).Value     'C设备地址
            DevCurcuitKey = DataGridView1.Item(2, i).Value    '回路按键数量：16进制
            DeviceItem = DataGridView1.Item(3, i).Value       '设备名
            ' The key-count value packs two fields, bits 6 to 11 and bits 0 to 5. For &HC8 (200):
            ' 200 And &HFC0 = 192, divided by &H40 gives 3; 200 And &H3F = 8, so eight circuits
            ' are checked.
            DevCurcuitMode = ((DevCurcuitKey And &HFC0) / &H40) '0x3F<<6
            DevCurcuitModeControl = (DevCurcuitKey And &H3F) '0x3F

            ' Devices whose low six bits are zero are left out of the tree.
            If (DevCurcuitModeControl > 0) Then
                TreeViewWGDev.Nodes.Add(DevCurcuitNO & " " & DeviceItem)

                ' Queries by the record key from DeviceNo, not by the address shown in the grid.
                SqlText = "select * from DevCurcuitArea where DeviceID = " & DeviceNo(i) & ""
                SqlCommand = New OleDb.OleDbCommand(SqlText, sqlConnection)
                DataReader = SqlCommand.ExecuteReader

                ' One DevCurcuitArea row per device: field 2+j is the on/off flag and field 50+j
                ' the area text of circuit j+1.
                If DataReader.Read Then
                    For j = 0 To (DevCurcuitModeControl - 1)
                        AreaName = DataReader(50 + j).ToString()
                        ' Only circuits flagged True are shown. Their display name is field 3 of
                        ' the matching CurcuitName row, and a circuit without such a row gets no
                        ' node.
                        If DataReader(2 + j) = True Then
                            SqlText = "select * from CurcuitName where DeviceID = " & DeviceNo(i) & " AND 回路号=" & (j + 1) & ""
                            SqlCommand = New OleDb.OleDbCommand(SqlText, sqlConnection)
                            CurcuitNameReader = SqlCommand.ExecuteReader
                            If CurcuitNameReader.Read Then
                                ' Node text is "回路号:N 区域:A#name". The handlers below read N after
                                ' the first ":", A from two characters past "域" up to "#", and the
                                ' name after "#". An empty area is shown as 0 and the node keeps
                                ' its default color.
                                If ((AreaName = "")) Then
                                    TreeViewWGDev.Nodes(CurcuitIndex).Nodes.Add("回路号:" & (j + 1) & " 区域:0#" & CurcuitNameReader(3).ToString())
                                Else
                                    ' An assigned circuit is drawn green and also listed in
                                    ' DataGridViewDevCur, which is re-sorted by area (column 2)
                                    ' after each row.
                                    TreeViewWGDev.Nodes.Item(CurcuitIndex).Nodes.Add("回路号:" & (j + 1) & " 区域:" & AreaName & "#" & CurcuitNameReader(3).ToString())
                                    TreeViewWGDev.Nodes.Item(CurcuitIndex).LastNode.ForeColor = Color.Green
                                    DataGridViewDevCur.Rows.Add()
                                    DataGridViewDevCur.Rows(DataGridViewDevCur.Rows.Count - 1).Cells(0).Value = DevCurcuitNO
                                    DataGridViewDevCur.Rows(DataGridViewDevCur.Rows.Count - 1).Cells(1).Value = DeviceItem
                                    DataGridViewDevCur.Rows(DataGridViewDevCur.Rows.Count - 1).Cells(2).Value = AreaName
                                    DataGridViewDevCur.Rows(DataGridViewDevCur.Rows.Count - 1).Cells(3).Value = (j + 1)
                                    DataGridViewDevCur.Rows(DataGridViewDevCur.Rows.Count - 1).Cells(4).Value = CurcuitNameReader.Item(3).ToString()

                                    DataGridViewDevCur.Sort(DataGridViewDevCur.Columns(2), System.ComponentModel.ListSortDirection.Ascending)
                                End If
                            End If
                        End If
                    Next
                End If

                ' Incremented for every node added, even when no DevCurcuitArea row was found, so
                ' it stays in step with TreeViewWGDev.Nodes.
                CurcuitIndex = CurcuitIndex + 1
            End If
        Next

        sqlConnection.Close()
    End Sub

    ''' <summary>
    ''' On teardown closes the helper forms, closes the socket through SocketClose, then hides and
    ''' closes FrmNet.
    ''' </summary>
    Private Sub frmMain_HandleDestroyed(sender As Object, e As System.EventArgs) Handles Me.HandleDestroyed
        FrmUpdata.Close()
        FrmSearch.Close()
        Call SocketClose()
        FrmNet.Hide()
        FrmNet.Close()
    End Sub

    ''' <summary>
    ''' Network data is set up before the grids load and LoadFunTab runs last; other handlers call
    ''' this to refresh the whole form.
    ''' </summary>
    Private Sub frmMain_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Call NetWorkDataStruct_Init()
        Call LoadDeviceList()
        Call LoadFunTab()
    End Sub

    ''' <summary>
    ''' Deletes each selected device by the address in cell 1, with the connection held open across
    ''' all DelDevice calls. It is closed before reloading, because LoadDeviceList opens it again
    ''' and opening an already open OleDbConnection throws.
    ''' </summary>
    Private Sub ToolStripMenuItemDel_Click(sender As Object, e As System.EventArgs) Handles ToolStripMenuItemDel.Click
        Dim i As Short
        Dim DeviceID As Short

        sqlConnection.Open()

        For i = 0 To (DataGridView1.SelectedRows.Count - 1)
            DeviceID = DataGridView1.SelectedRows(i).Cells(1).Value
            Call DelDevice(DeviceID)
        Next

        sqlConnection.Close()

        Call Me.frmMain_Load(sender, e)

    End Sub

    Private Sub ButtonAddArea_Click(sender As Object, e As System.EventArgs) Handles ButtonAddArea.Click
        ' Suggests the next area number as the row count plus one, e.g. 4 when three areas are
        ' listed.
        FrmAddArea.TextBox1.Text = DataGridViewArea.Rows.Count + 1 '区域号
        FrmAddArea.ShowDialog()
    End Sub

    ''' <summary>
    ''' Whatever cell was edited, only column 6 is written back, as 备注 of the device whose address
    ''' is in column 1; an empty cell is saved as an empty string. The remark goes in as a
    ''' parameter, the address through Val.
    ''' </summary>
    Private Sub DataGridView1_CellEndEdit(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit
        Dim SqlAdd As String
        Dim strMaxName As String

        If DataGridView1.Rows.Item(e.RowIndex).Cells(6).Value = Nothing Then
            strMaxName = ""
        Else
            strMaxName = DataGridView1.Rows.Item(e.RowIndex).Cells(6).Value.ToString
        End If

        sqlConnection.Open()

        SqlAdd = "Update DeviceList Set 备注=?"
        SqlAdd = SqlAdd + " where 设备地址 = " & Val(DataGridView1.Rows.Item(e.RowIndex).Cells(1).Value)
        SqlCommand = New OleDb.OleDbCommand(SqlAdd, sqlConnection)
        SqlCommand.Parameters.AddWithValue("@Remark", strMaxName)
        SqlCommand.ExecuteNonQuery()

        sqlConnection.Close()

    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        ' Column 5 opens the device settings form without blocking this one.
        If e.ColumnIndex = 5 Then
            FrmDeviceSet.Show()
        End If
    End Sub

    Private Sub ToolStripButtonDeviceControl_Click(sender As Object, e As System.EventArgs) Handles ToolStripButtonDeviceControl.Click
        FrmDeviceControl.Show()
    End Sub

    Private Sub TreeViewWGDev_AfterSelect(sender As Object, e As System.Windows.Forms.TreeViewEventArgs) Handles TreeViewWGDev.AfterSelect

        Try
            ' Device (root) nodes are ignored; only circuit nodes carry an area.
            If TreeViewWGDev.SelectedNode.Parent Is Nothing Then
                Exit Sub
            End If
            ' With RadioButton1 checked, selecting a circuit assigns the area currently selected
            ' in DataGridViewArea; otherwise the selection clears the circuit's area through
            ' ButtonCleanTree_Click.
            If (RadioButton1.Checked = True) Then
                Dim CurcuitTreeViewNodeStr As String
                Dim CurArea As String
                Dim loc As Short
                Dim CurcuitNo As String   '回路号
                Dim DeviceName As String   '设备名
                Dim DeviceNo As String   '设备号
                Dim CurcuitAren1 As String
                Dim CurcuitAren2 As String
                Dim CurcuitAren3 As String
                Dim CurcuitAren4 As String   '回路号后区域号

                CurcuitTreeViewNodeStr = TreeViewWGDev.SelectedNode.Parent.Text
                CurcuitAren3 = TreeViewWGDev.SelectedNode.Text
                CurcuitAren1 = Trim(CurcuitTreeViewNodeStr)

                ' The parent text is "address name". DeviceNo keeps the trailing space, which the
                ' numeric conversions ignore.
                loc = InStr(Trim(CurcuitTreeViewNodeStr), " ")
                DeviceNo = Mid(CurcuitAren1, 1, loc)

                DeviceName = Mid(CurcuitAren1, loc + 1, Len(Trim(CurcuitTreeViewNodeStr)) - loc)

                ' For "回路号:3 区域:0#Pump": ":" is at 4 and the first space at 6, so CurcuitNo =
                ' Mid(s,5,1) = "3"; "域" is at 8 and "#" at 11, so CurcuitAren4 = Mid(s,10,1) =
                ' "0", and the name starts at 12.
                CurcuitAren2 = Trim(CurcuitAren3)
                loc = InStr(Trim(CurcuitAren3), ":")
                CurcuitNo = Mid(CurcuitAren2, loc + 1, InStr(Trim(CurcuitAren3), " ") - loc - 1)

                CurcuitAren4 = Mid(CurcuitAren2, InStr(Trim(CurcuitAren3), "域") + 2, InStr(Trim(CurcuitAren3), "#") - InStr(Trim(CurcuitAren3), "域") - 2)
                CurcuitAren1 = Mid(CurcuitAren2, InStr(Trim(CurcuitAren3), "#") + 1, Len(CurcuitAren2) - InStr(Trim(CurcuitAren3), "#"))

                ' Throws if no area row is current; the empty Catch swallows this and any parse
                ' failure, and the node is left unchanged because nothing has been modified yet.
                CurArea = DataGridViewArea.CurrentRow.Cells(0).Value.ToString()

                ' A green node already has an area, so selecting it again does not reassign it; it
                ' has to be cleared first.
                If TreeViewWGDev.SelectedNode.ForeColor = Color.Green Then
                    Exit Sub
                Else
                    TreeViewWGDev.SelectedNode.ForeColor = Color.Green
                    ' Swaps the old area number for the selected one by replacing every "A#" in
                    ' the text, e.g. "…区域:0#Pump" becomes "…区域:2#Pump" for area 2. The tree holds
                    ' the change until ButtonSaveArea_Click writes it.
                    TreeViewWGDev.SelectedNode.Text = Replace(CurcuitAren2, CurcuitAren4 & "#", CurArea & "#")

                    ' Adds the same kind of row LoadDeviceList adds for assigned circuits, with
                    ' DeviceNo and CurcuitNo as text, then re-sorts by area.
                    DataGridViewDevCur.Rows.Add()
                    DataGridViewDevCur.Rows(DataGridViewDevCur.Rows.Count - 1).Cells(0).Value = DeviceNo
                    DataGridViewDevCur.Rows(DataGridViewDevCur.Rows.Count - 1).Cells(1).Value = DeviceName
                    DataGridViewDevCur.Rows(DataGridViewDevCur.Rows.Count - 1).Cells(2).Value = CurArea
                    DataGridViewDevCur.Rows(DataGridViewDevCur.Rows.Count - 1).Cells(3).Value = CurcuitNo
                    DataGridViewDevCur.Rows(DataGridViewDevCur.Rows.Count - 1).Cells(4).Value = CurcuitAren1

                    DataGridViewDevCur.Sort(DataGridViewDevCur.Columns(2), System.ComponentModel.ListSortDirection.Ascending)

                End If

            Else
                ButtonCleanTree_Click(sender, e)
            End If

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Undoes the area assignment of the selected circuit node. Root nodes and nodes whose color is
    ''' already Black are skipped.
    ''' </summary>
    Private Sub ButtonCleanTree_Click(sender As Object, e As System.EventArgs) Handles ButtonCleanTree.Click

        If TreeViewWGDev.SelectedNode Is Nothing Then
            Exit Sub
        End If

        If TreeViewWGDev.SelectedNode.Parent Is Nothing Then
            Exit Sub
        End If

        If TreeViewWGDev.SelectedNode.ForeColor = Color.Black Then
            Exit Sub
        End If

        ' Recolored before parsing; the text is then parsed exactly as in
        ' TreeViewWGDev_AfterSelect.
        TreeViewWGDev.SelectedNode.ForeColor = Color.Black
        Dim i As Integer
        Dim CurcuitTreeViewNodeStr As String
        Dim CurArea As String
        Dim loc As Short
        Dim CurcuitNo As String   '回路号
        Dim DeviceName As String   '设备名
        Dim DeviceNo As String   '设备号
        Dim CurcuitAren1 As String
        Dim CurcuitAren2 As String
        Dim CurcuitAren3 As String
        Dim CurcuitAren4 As String   '回路号后区域号

        CurcuitTreeViewNodeStr = TreeViewWGDev.SelectedNode.Parent.Text
        CurcuitAren3 = TreeViewWGDev.SelectedNode.Text
        CurcuitAren1 = Trim(CurcuitTreeViewNodeStr)

        loc = InStr(Trim(CurcuitTreeViewNodeStr), " ")
        DeviceNo = Mid(CurcuitAren1, 1, loc)

        DeviceName = Mid(CurcuitAren1, loc + 1, Len(Trim(CurcuitTreeViewNodeStr)) - loc)

        CurcuitAren2 = Trim(CurcuitAren3)
        loc = InStr(Trim(CurcuitAren3), ":")

        CurcuitNo = Mid(CurcuitAren2, loc + 1, InStr(Trim(CurcuitAren3), " ") - loc - 1)

        CurcuitAren4 = Mid(CurcuitAren2, InStr(Trim(CurcuitAren3), "域") + 2, InStr(Trim(CurcuitAren3), "#") - InStr(Trim(CurcuitAren3), "域") - 2)
        CurcuitAren1 = Mid(CurcuitAren2, InStr(Trim(CurcuitAren3), "#") + 1, Len(CurcuitAren2) - InStr(Trim(CurcuitAren3), "#"))

        CurArea = DataGridViewArea.CurrentRow.Cells(0).Value.ToString()

        ' Only the first "区域:A" is replaced with "区域:0", so the area reads as 0 and
        ' ButtonSaveArea_Click stores it as unassigned.
        TreeViewWGDev.SelectedNode.Text = Replace(CurcuitAren2, "区域:" & CurcuitAren4, "区域:0", 1)
        ' Removes the first DataGridViewDevCur row with this address and circuit number. Both
        ' sides are compared as numbers, so the trailing space in DeviceNo and text-versus-number
        ' cells do not matter. Exit For also stops the loop before it reaches rows shifted by
        ' RemoveAt.
        For i = 0 To (DataGridViewDevCur.Rows.Count - 1)
            If Val(DataGridViewDevCur.Rows(i).Cells(0).Value) = DeviceNo And Val(DataGridViewDevCur.Rows(i).Cells(3).Value) = CurcuitNo Then
                DataGridViewDevCur.Rows.RemoveAt(i)
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Writes every circuit's area from the tree and every area name to the database, then arms the
    ''' serial send and refreshes the scene list.
    ''' </summary>
    Private Sub ButtonSaveArea_Click(sender As Object, e As System.EventArgs) Handles ButtonSaveArea.Click
        ' The visible progress bar doubles as a busy flag, so a second click is refused while it
        ' shows. This method hides it again only when there is nothing to send.
        If ToolStripProgressBar1.Visible = True Then
            MsgBox("数据正在保存，请稍后！", MsgBoxStyle.Information, "提示！")
            Exit Sub
        End If

        ToolStripProgressBar1.Visible = True

        Dim SqlText As String
        Dim DevID(0 To 48) As String

        Dim i As Short
        Dim j As Short

        Dim DeviceItem1 As String  '全部
        Dim DeviceItem2 As String  '单个
        Dim DeviceNo As String   '设备号
        Dim DevicePos As Short
        Dim DeviceItemPos As Short

        Dim DeviceCircuitNo As String
        Dim CircuitItem As String  '全部
        Dim CircuitAreaNo As String


        Dim k As Short


        Dim DevAutoNo As Long

        sqlConnection.Open()


        For i = 0 To (TreeViewWGDev.Nodes.Count - 1)
            DeviceItem1 = TreeViewWGDev.Nodes(i).Text     'C设备
            DeviceItem2 = Trim(DeviceItem1)

            DevicePos = InStr(Trim(DeviceItem1), " ")
            ' DeviceNo keeps the trailing space from Mid, as in the tree handlers, and goes
            ' straight into the DeviceList query below.
            DeviceNo = Mid(DeviceItem2, 1, DevicePos)

            ' Circuits without a node are stored as unassigned.
            ReDim DevID(0 To 48)
            For j = 0 To (TreeViewWGDev.Nodes(i).Nodes.Count - 1)

                CircuitItem = TreeViewWGDev.Nodes(i).Nodes(j).Text
                CircuitAreaNo = Trim(CircuitItem)

                DevicePos = InStr(Trim(CircuitItem), ":")
                DeviceItemPos = InStr(Trim(CircuitItem), "#")
                ' DeviceCircuitNo is the area text from two characters past "域" up to "#"; for
                ' "回路号:3 区域:2#Pump" it is "2".
                DeviceCircuitNo = Mid(CircuitAreaNo, InStr(Trim(CircuitItem), "域") + 2, DeviceItemPos - InStr(Trim(CircuitItem), "域") - 2)
                ' The slot is the circuit number after "回路号:", not the node's position.
                k = Val(Mid(CircuitAreaNo, DevicePos + 1)) - 1
                ' The string is compared as a number, so area 0 is stored as an empty string,
                ' which LoadDeviceList shows again as 0.
                If DeviceCircuitNo = 0 Then
                    DevID(k) = ""
                Else
                    DevID(k) = (DeviceCircuitNo)
                End If
            Next

            ' The device key (field 0) is looked up by address because DevCurcuitArea is keyed by
            ' DeviceID; a node whose address has no DeviceList row is skipped.
            SqlText = "select * from DeviceList where 设备地址 = " & DeviceNo & ""
            SqlCommand = New OleDb.OleDbCommand(SqlText, sqlConnection)
            DataReader = SqlCommand.ExecuteReader
            If DataReader.Read Then
                DevAutoNo = DataReader.Item(0)

                ' All 48 area columns are rewritten from DevID(0) to DevID(47), so slots left
                ' Nothing by ReDim are saved as ''. The area values are built into the SQL text as
                ' quoted strings.
                SqlText = "Update DevCurcuitArea Set 回路1区域号='" & DevID(0) & "'"
                SqlText = SqlText & ",回路2区域号='" & DevID(1) & "'"
                SqlText = SqlText & ",回路3区域号='" & DevID(2) & "'"
                SqlText = SqlText & ",回路4区域号='" & DevID(3) & "'"
                SqlText = SqlText & ",回路5区域号='" & DevID(4) & "'"

                SqlText = SqlText & ",回路6区域号='" & DevID(5) & "'"
                SqlText = SqlText & ",回路7区域号='" & DevID(6) & "'"
                SqlText = SqlText & ",回路8区域号='" & DevID(7) & "'"
                SqlText = SqlText & ",回路9区域号='" & DevID(8) & "'"
                SqlText = SqlText & ",回路10区域号='" & DevID(9) & "'"

                SqlText = SqlText & ",回路11区域号='" & DevID(10) & "'"
                SqlText = SqlText & ",回路12区域号='" & DevID(11) & "'"
                SqlText = SqlText & ",回路13区域号='" & DevID(12) & "'"
                SqlText = SqlText & ",回路14区域号='" & DevID(13) & "'"
                SqlText = SqlText & ",回路15区域号='" & DevID(14) & "'"

                SqlText = SqlText & ",回路16区域号='" & DevID(15) & "'"
                SqlText = SqlText & ",回路17区域号='" & DevID(16) & "'"
                SqlText = SqlText & ",回路18区域号='" & DevID(17) & "'"
                SqlText = SqlText & ",回路19区域号='" & DevID(18) & "'"
                SqlText = SqlText & ",回路20区域号='" & DevID(19) & "'"

                SqlText = SqlText & ",回路21区域号='" & DevID(20) & "'"
                SqlText = SqlText & ",回路22区域号='" & DevID(21) & "'"
                SqlText = SqlText & ",回路23区域号='" & DevID(22) & "'"
                SqlText = SqlText & ",回路24区域号='" & DevID(23) & "'"
                SqlText = SqlText & ",回路25区域号='" & DevID(24) & "'"

                SqlText = SqlText & ",回路26区域号='" & DevID(25) & "'"
                SqlText = SqlText & ",回路27区域号='" & DevID(26) & "'"
                SqlText = SqlText & ",回路28区域号='" & DevID(27) & "'"
                SqlText = SqlText & ",回路29区域号='" & DevID(28) & "'"
                SqlText = SqlText & ",回路30区域号='" & DevID(29) & "'"

                SqlText = SqlText & ",回路31区域号='" & DevID(30) & "'"
                SqlText = SqlText & ",回路32区域号='" & DevID(31) & "'"

                SqlText = SqlText & ",回路33区域号='" & DevID(32) & "'"
                SqlText = SqlText & ",回路34区域号='" & DevID(33) & "'"
                SqlText = SqlText & ",回路35区域号='" & DevID(34) & "'"
                SqlText = SqlText & ",回路36区域号='" & DevID(35) & "'"
                SqlText = SqlText & ",回路37区域号='" & DevID(36) & "'"

                SqlText = SqlText & ",回路38区域号='" & DevID(37) & "'"
                SqlText = SqlText & ",回路39区域号='" & DevID(38) & "'"
                SqlText = SqlText & ",回路40区域号='" & DevID(39) & "'"
                SqlText = SqlText & ",回路41区域号='" & DevID(40) & "'"
                SqlText = SqlText & ",回路42区域号='" & DevID(41) & "'"

                SqlText = SqlText & ",回路43区域号='" & DevID(42) & "'"
                SqlText = SqlText & ",回路44区域号='" & DevID(43) & "'"
                SqlText = SqlText & ",回路45区域号='" & DevID(44) & "'"
                SqlText = SqlText & ",回路46区域号='" & DevID(45) & "'"
                SqlText = SqlText & ",回路47区域号='" & DevID(46) & "'"

                SqlText = SqlText & ",回路48区域号='" & DevID(47) & "'"
                SqlText = SqlText & " where DeviceID = " & DevAutoNo & ""

                SqlCommand = New OleDb.OleDbCommand(SqlText, sqlConnection)
                SqlCommand.ExecuteNonQuery()

            End If
        Next

        ' Area names are saved as a parameter, matched on Val of the area number. Each name is
        ' copied to the scene-area row with the same index, since both grids were filled in the
        ' same order.
        For i = 0 To (DataGridViewArea.Rows.Count - 1)
            SqlText = "Update Area Set 区域名称=? where 区域号 = " & Val(DataGridViewArea.Rows(i).Cells(0).Value) & ""
            SqlCommand = New OleDb.OleDbCommand(SqlText, sqlConnection)
            SqlCommand.Parameters.AddWithValue("@AreaName", DataGridViewArea.Rows(i).Cells(1).Value.ToString)
            SqlCommand.ExecuteNonQuery()

            DataGridViewSceneArea.Rows(i).Cells(1).Value = DataGridViewArea.Rows(i).Cells(1).Value

        Next

        sqlConnection.Close()

        ' With at least one assigned circuit, the AREAcfg send type and bytes 3 and 4 of
        ' SerialPortSendBuffer are set and TimerCFG is enabled. The database is saved either way.
        If DataGridViewDevCur.Rows.Count > 0 Then
            SerialPortSendDataType = AREAcfg
            TimerCFG.Enabled = True

            SerialPortSendBuffer(3) = 0
            SerialPortSendBuffer(4) = AREAcfg
        Else
            MsgBox("没有添加数据！", MsgBoxStyle.Information, "提示！")
            ToolStripProgressBar1.Visible = False
        End If

        ' The scenes of the selected scene area are then reloaded, as in LoadDeviceList. The
        ' selected scene's circuits are shown through DataGridViewSceneClick, or
        ' DataGridViewControlCur is cleared when no scene is selected.
        If DataGridViewSceneArea.CurrentRow Is Nothing Then
            Exit Sub
        End If

        Me.DataGridViewScene.Rows.Clear() '清空
        sqlConnection.Open()

        Dim CurSceneNo As Short
        Dim AreaID As Long

        CurSceneNo = DataGridViewSceneArea.CurrentRow.Cells(0).Value 'AreaNo
        SqlText = "select * from Area where 区域号= " & CurSceneNo
        SqlCommand = New OleDb.OleDbCommand(SqlText, sqlConnection)
        DataReader = SqlCommand.ExecuteReader
        If DataReader.Read Then
            AreaID = DataReader.Item(0)
            SqlText = "select * from Scene where AreaID = " & AreaID & " Order by 场景号 ASC"
            SqlCommand = New OleDb.OleDbCommand(SqlText, sqlConnection)
            DataReader = SqlCommand.ExecuteReader
            While DataReader.Read()
                Me.DataGridViewScene.Rows.Add()
                Me.DataGridViewScene.Rows(Me.DataGridViewScene.Rows.Count - 1).Cells(2).Value = DataReader.Item(2)
                Me.DataGridViewScene.Rows(Me.DataGridViewScene.Rows.Count - 1).Cells(3).Value = DataReader.Item(3)
            End While
        End If

        sqlConnection.Close()

        If DataGridViewScene.CurrentRow Is Nothing Then
            Me.DataGridViewControlCur.Rows.Clear()

            Exit Sub
        Else
            DataGridViewSceneClick(DataGridViewScene.CurrentRow.Index)
        End If
    End Sub

    Private Sub ButtonAddScene_Click(sender As Object, e As System.EventArgs) Handles ButtonAddScene.Click

        ' Suggests the next scene number as the row count plus one, then shows the dialog modally.
        FrmAddScene.TextBox1.Text = DataGridViewScene.Rows.Count + 1
        FrmAddScene.ShowDialog()

    End Sub

End Class
