''' <summary>
''' Edits which scenes a timetable's time slots trigger, using three OleDb tables reached through
''' frmMain's shared connection, command and reader. Load copies the slots from FrmTimer's day grid,
''' fills each slot's function from TimerSecenFunction by position, lists every area's scenes in
''' DataGridView2 and loads saved links from TimeSceneControl into DataGridViewTimeControlScene.
''' Picking a slot checks its linked scenes. The add button first drops links for unchecked scenes
''' through ButtonDel_Click, then adds the checked ones. Save rewrites both tables for the timetable
''' and, when links exist, starts a serial send through frmMain's TimerCFG.
''' </summary>
Public Class FrmTimerScene
    Private Sub FrmTimerScene_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LabelTab.Text = "时刻表 " + LabelID.Text
        DataGridViewTimeScene.Rows.Clear()
        DataGridView2.Rows.Clear()
        DataGridViewTimeControlScene.Rows.Clear()
        frmMain.sqlConnection.Open()

        Dim i As Short
        Dim SqlStr As String
        Dim AreaId As Long
        ' Val turns the label text into a number, so the ID goes into the SQL unquoted. Text with
        ' no leading digits yields 0.
        SqlStr = "select * from TimerSecenFunction where 时刻表号 = " & Val(LabelID.Text)
        frmMain.SqlCommand = New OleDb.OleDbCommand(SqlStr, frmMain.sqlConnection) 'sqlConnection是前面的代码
        frmMain.DataReader = frmMain.SqlCommand.ExecuteReader()
        ' One slot row is made per row of FrmTimer's day grid. Cell 0 is the 1-based position, and
        ' cells 1 and 2 are the hour and minute that links later copy and compare. Cell 3 starts
        ' as the placeholder 空 until a stored function fills it.
        For i = 0 To FrmTimer.DataGridViewDayTimerTab.Rows.Count - 1
            DataGridViewTimeScene.Rows.Add()
            DataGridViewTimeScene.Rows(DataGridViewTimeScene.Rows.Count - 1).Cells(0).Value = DataGridViewTimeScene.Rows.Count
            DataGridViewTimeScene.Rows(DataGridViewTimeScene.Rows.Count - 1).Cells(1).Value = FrmTimer.DataGridViewDayTimerTab.Rows(i).Cells(1).Value
            DataGridViewTimeScene.Rows(DataGridViewTimeScene.Rows.Count - 1).Cells(2).Value = FrmTimer.DataGridViewDayTimerTab.Rows(i).Cells(2).Value
            DataGridViewTimeScene.Rows(DataGridViewTimeScene.Rows.Count - 1).Cells(3).Value = "空"
        Next

        ' Stored functions are paired with slots purely by read order: the first record fills slot
        ' 0, the second fills slot 1, and so on. Records beyond the slot count are ignored, and
        ' slots with no record keep 空. Save writes them back in slot order to keep this pairing.
        i = 0
        Do While frmMain.DataReader.Read()
            If i > DataGridViewTimeScene.Rows.Count - 1 Then
                Exit Do
            End If
            DataGridViewTimeScene.Rows(i).Cells(3).Value = frmMain.DataReader(1)
            i = i + 1
        Loop

        SqlStr = "select * from Area Order by 区域号 ASC"
        frmMain.SqlCommand = New OleDb.OleDbCommand(SqlStr, frmMain.sqlConnection) 'sqlConnection是前面的代码
        frmMain.DataReader = frmMain.SqlCommand.ExecuteReader()

        ' Areas are read in ascending area number, and each area's scenes are appended in scene
        ' number order, so DataGridView2 is grouped by area. Cell 1 takes column 1 of the area
        ' row, while cells 2 and 3 come from the scene row. Cells 1 and 2 are the pair that every
        ' link compares against.
        Do While frmMain.DataReader.Read()
            AreaId = frmMain.DataReader(0)
            SqlStr = "select * from Scene where AreaID = " & AreaId & " Order by 场景号 ASC"
            frmMain.SqlCommand = New OleDb.OleDbCommand(SqlStr, frmMain.sqlConnection) 'sqlConnection是前面的代码
            ' A second, local reader is used so the outer area reader keeps its position while the
            ' scenes are read.
            Dim DataReader As OleDb.OleDbDataReader
            DataReader = frmMain.SqlCommand.ExecuteReader()
            Do While DataReader.Read()
                DataGridView2.Rows.Add()
                DataGridView2.Rows(DataGridView2.Rows.Count - 1).Cells(1).Value = frmMain.DataReader(1)
                DataGridView2.Rows(DataGridView2.Rows.Count - 1).Cells(2).Value = DataReader(2)
                DataGridView2.Rows(DataGridView2.Rows.Count - 1).Cells(3).Value = DataReader(3)
            Loop
        Loop

        SqlStr = "select * from TimeSceneControl where 时刻表号 = " & Val(LabelID.Text)
        frmMain.SqlCommand = New OleDb.OleDbCommand(SqlStr, frmMain.sqlConnection) 'sqlConnection是前面的代码
        frmMain.DataReader = frmMain.SqlCommand.ExecuteReader()
        ' Each saved link gets a 1-based position in cell 0, and columns 1 to 5 of the record go
        ' into cells 1 to 5. These are in the order Save inserts them: hour, minute, function,
        ' area, scene.
        Do While frmMain.DataReader.Read()
            DataGridViewTimeControlScene.Rows.Add()
            DataGridViewTimeControlScene.Rows(DataGridViewTimeControlScene.Rows.Count - 1).Cells(0).Value = DataGridViewTimeControlScene.Rows.Count
            DataGridViewTimeControlScene.Rows(DataGridViewTimeControlScene.Rows.Count - 1).Cells(1).Value = frmMain.DataReader(1)
            DataGridViewTimeControlScene.Rows(DataGridViewTimeControlScene.Rows.Count - 1).Cells(2).Value = frmMain.DataReader(2)
            DataGridViewTimeControlScene.Rows(DataGridViewTimeControlScene.Rows.Count - 1).Cells(3).Value = frmMain.DataReader(3)
            DataGridViewTimeControlScene.Rows(DataGridViewTimeControlScene.Rows.Count - 1).Cells(4).Value = frmMain.DataReader(4)
            DataGridViewTimeControlScene.Rows(DataGridViewTimeControlScene.Rows.Count - 1).Cells(5).Value = frmMain.DataReader(5)
            ' Cell 6 shows the matching scene's column 3 text. The match is a numeric comparison
            ' of the link's cells 4 and 5 with a scene row's cells 1 and 2. With no match, cell 6
            ' stays empty.
            For i = 0 To DataGridView2.Rows.Count - 1
                If Val(DataGridViewTimeControlScene.Rows(DataGridViewTimeControlScene.Rows.Count - 1).Cells(4).Value) = Val(DataGridView2.Rows(i).Cells(1).Value) And _
                    Val(DataGridViewTimeControlScene.Rows(DataGridViewTimeControlScene.Rows.Count - 1).Cells(5).Value) = Val(DataGridView2.Rows(i).Cells(2).Value) Then
                    DataGridViewTimeControlScene.Rows(DataGridViewTimeControlScene.Rows.Count - 1).Cells(6).Value = DataGridView2.Rows(i).Cells(3).Value.ToString
                    Exit For
                End If
            Next
        Loop
        frmMain.sqlConnection.Close()
    End Sub

    Private Sub DataGridViewTimeScene_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridViewTimeScene.MouseClick
        ' Static keeps the last handled row index across clicks, so checkmarks are rebuilt only
        ' when the click lands on a different slot. It starts at 0, so a first click on slot 0
        ' leaves DataGridView2 unchanged.
        Static OldRowIndex As Short = 0
        If OldRowIndex <> DataGridViewTimeScene.CurrentRow.Index Then
            OldRowIndex = DataGridViewTimeScene.CurrentRow.Index

            Dim i As Short
            ' All scenes are unchecked first, so a slot whose time is 无 ends up with nothing
            ' checked.
            For i = 0 To DataGridView2.Rows.Count - 1
                DataGridView2.Rows(i).Cells(0).Value = False
            Next

            If DataGridViewTimeScene.CurrentRow.Cells(1).Value = "无" Or _
                DataGridViewTimeScene.CurrentRow.Cells(2).Value = "无" Then
                Exit Sub
            End If

            ' A link belongs to this slot when its hour and minute equal the slot's numerically
            ' and its function text matches. Every scene with that link's area and scene number is
            ' then checked.
            For i = 0 To DataGridViewTimeControlScene.Rows.Count - 1
                If ((Val(DataGridViewTimeScene.CurrentRow.Cells(1).Value) = DataGridViewTimeControlScene.Rows(i).Cells(1).Value) And _
                    (Val(DataGridViewTimeScene.CurrentRow.Cells(2).Value) = DataGridViewTimeControlScene.Rows(i).Cells(2).Value)) And _
                    (DataGridViewTimeScene.CurrentRow.Cells(3).Value = DataGridViewTimeControlScene.Rows(i).Cells(3).Value) Then
                    Dim j As Short
                    For j = 0 To DataGridView2.Rows.Count - 1
                        If ((DataGridView2.Rows(j).Cells(1).Value = DataGridViewTimeControlScene.Rows(i).Cells(4).Value) And _
                            DataGridView2.Rows(j).Cells(2).Value = DataGridViewTimeControlScene.Rows(i).Cells(5).Value) Then
                            DataGridView2.Rows(j).Cells(0).Value = True
                        End If
                    Next
                End If
            Next

        End If

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Adding is refused for a slot with no valid time or whose function is still the 空
        ' placeholder.
        If DataGridViewTimeScene.CurrentRow.Cells(1).Value = "无" Or _
            DataGridViewTimeScene.CurrentRow.Cells(2).Value = "无" Then
            MsgBox("时间段值无效", MsgBoxStyle.Information, "提示！")
            Exit Sub
        End If
        If DataGridViewTimeScene.CurrentRow.Cells(3).Value = "空" Then
            MsgBox("场景功能无效", MsgBoxStyle.Information, "提示！")
            Exit Sub
        End If
        ' The delete handler runs first, so this slot's links to now unchecked scenes are removed
        ' before checked ones are added. Afterwards the slot's links mirror the checkboxes.
        ButtonDel_Click(sender, e)
        For i As Short = 0 To DataGridView2.Rows.Count - 1
            If DataGridView2.Rows(i).Cells(0).Value = True Then
                Dim Linked As Boolean = False
                For j As Short = 0 To DataGridViewTimeControlScene.Rows.Count - 1
                    ' A checked scene that already has a link with the same hour, minute, function,
                    ' area and scene keeps it and is not added again.
                    If ((((DataGridViewTimeScene.CurrentRow.Cells(1).Value = DataGridViewTimeControlScene.Rows(j).Cells(1).Value) And _
                        (DataGridViewTimeScene.CurrentRow.Cells(2).Value = DataGridViewTimeControlScene.Rows(j).Cells(2).Value)) And _
                        (DataGridViewTimeScene.CurrentRow.Cells(3).Value = DataGridViewTimeControlScene.Rows(j).Cells(3).Value)) And _
                        DataGridViewTimeControlScene.Rows(j).Cells(4).Value = DataGridView2.Rows(i).Cells(1).Value) And _
                        DataGridViewTimeControlScene.Rows(j).Cells(5).Value = DataGridView2.Rows(i).Cells(2).Value Then
                        Linked = True
                        Exit For
                    End If
                Next
                If Linked Then Continue For
                ' The new link copies the slot's hour, minute and function, plus the scene's area,
                ' number and column 3 text. Cell 0 is the row count after the add, for example 5
                ' when four links already exist.
                DataGridViewTimeControlScene.Rows.Add()
                DataGridViewTimeControlScene.Rows(DataGridViewTimeControlScene.Rows.Count - 1).Cells(0).Value = DataGridViewTimeControlScene.Rows.Count
                DataGridViewTimeControlScene.Rows(DataGridViewTimeControlScene.Rows.Count - 1).Cells(1).Value = DataGridViewTimeScene.CurrentRow.Cells(1).Value
                DataGridViewTimeControlScene.Rows(DataGridViewTimeControlScene.Rows.Count - 1).Cells(2).Value = DataGridViewTimeScene.CurrentRow.Cells(2).Value
                DataGridViewTimeControlScene.Rows(DataGridViewTimeControlScene.Rows.Count - 1).Cells(3).Value = DataGridViewTimeScene.CurrentRow.Cells(3).Value
                DataGridViewTimeControlScene.Rows(DataGridViewTimeControlScene.Rows.Count - 1).Cells(4).Value = DataGridView2.Rows(i).Cells(1).Value
                DataGridViewTimeControlScene.Rows(DataGridViewTimeControlScene.Rows.Count - 1).Cells(5).Value = DataGridView2.Rows(i).Cells(2).Value
                DataGridViewTimeControlScene.Rows(DataGridViewTimeControlScene.Rows.Count - 1).Cells(6).Value = DataGridView2.Rows(i).Cells(3).Value
            End If
        Next

    End Sub

    Private Sub ButtonDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDel.Click

        Dim j As Short
        ' tempbase is sized to the link count and collects the indexes of this slot's links whose
        ' area and scene match an unchecked scene. j counts how many were found. With no links it
        ' is an empty array and j stays 0.
        Dim tempbase(DataGridViewTimeControlScene.Rows.Count - 1) As Short
        j = 0
        For i As Short = 0 To DataGridView2.Rows.Count - 1
            If DataGridView2.Rows(i).Cells(0).Value = False Then
                For k As Short = 0 To DataGridViewTimeControlScene.Rows.Count - 1
                    If ((((DataGridViewTimeScene.CurrentRow.Cells(1).Value = DataGridViewTimeControlScene.Rows(k).Cells(1).Value) And _
                        (DataGridViewTimeScene.CurrentRow.Cells(2).Value = DataGridViewTimeControlScene.Rows(k).Cells(2).Value)) And _
                        (DataGridViewTimeScene.CurrentRow.Cells(3).Value = DataGridViewTimeControlScene.Rows(k).Cells(3).Value)) And _
                        DataGridViewTimeControlScene.Rows(k).Cells(4).Value = DataGridView2.Rows(i).Cells(1).Value) And _
                        DataGridViewTimeControlScene.Rows(k).Cells(5).Value = DataGridView2.Rows(i).Cells(2).Value Then
                        tempbase(j) = k
                        j = j + 1
                    End If
                Next
            End If
        Next
        ' Only the j filled entries are sorted. Rows are then removed from the highest index down,
        ' so each removal does not shift rows still waiting to be removed. For found indexes 4 and
        ' 1, the sort gives 1, 4, and row 4 is removed before row 1.
        Array.Sort(tempbase, 0, j)
        For i As Short = 0 To j - 1
            DataGridViewTimeControlScene.Rows.RemoveAt(tempbase(j - i - 1))
        Next
    End Sub

    Private Sub ButtonClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClear.Click
        ' Only the checkboxes change. Links in DataGridViewTimeControlScene stay untouched until
        ' the add or delete button is used.
        For i As Short = 0 To DataGridView2.Rows.Count - 1
            DataGridView2.Rows(i).Cells(0).Value = False
        Next

    End Sub

    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        ' The visible progress bar serves as the busy flag: while it is shown, another save is
        ' refused.
        If frmMain.ToolStripProgressBar1.Visible Then
            MsgBox("数据正在保存，请稍后！", MsgBoxStyle.Information, "提示！")
            Exit Sub
        End If
        frmMain.ToolStripProgressBar1.Visible = True
        frmMain.sqlConnection.Open()
        Dim SqlStr As String
        ' Saving replaces rather than merges. Both tables lose every row for this timetable, then
        ' the grids are written back.
        SqlStr = "DELETE * FROM TimeSceneControl where 时刻表号 = " & Val(LabelID.Text)
        frmMain.SqlCommand = New OleDb.OleDbCommand(SqlStr, frmMain.sqlConnection)
        frmMain.SqlCommand.ExecuteNonQuery()

        SqlStr = "DELETE * FROM TimerSecenFunction where 时刻表号 = " & Val(LabelID.Text)
        frmMain.SqlCommand = New OleDb.OleDbCommand(SqlStr, frmMain.sqlConnection)
        frmMain.SqlCommand.ExecuteNonQuery()
        ' Function rows are written in slot order, matching the positional pairing Load uses.
        ' Concatenating with an empty string turns an empty cell into an empty-string parameter.
        ' Only the function text is passed as a parameter; the ID is inserted as a number.
        For i As Short = 0 To DataGridViewTimeScene.Rows.Count - 1
            SqlStr = "INSERT INTO TimerSecenFunction (时刻表号,场景功能) values (" & Val(LabelID.Text) & ",?)"
            frmMain.SqlCommand = New OleDb.OleDbCommand(SqlStr, frmMain.sqlConnection)
            frmMain.SqlCommand.Parameters.AddWithValue("?", "" & DataGridViewTimeScene.Rows(i).Cells(3).Value)
            frmMain.SqlCommand.ExecuteNonQuery()
        Next

        Dim key As Short
        ' With no links, only the slot functions are written.
        If DataGridViewTimeControlScene.Rows.Count = 0 Then
            frmMain.sqlConnection.Close()
            MsgBox("保存成功！", MsgBoxStyle.Information, "提示！")
            frmMain.ToolStripProgressBar1.Visible = False
            Exit Sub
        End If
        ' Cells are converted to Short on assignment, so hour, minute, area and scene must be
        ' numeric text. sceneKey takes the function text and is passed as the only parameter. key
        ' goes into the 区域号 column and areaKey into 场景号.
        Dim hour, minute, areaKey As Short
        Dim sceneKey As String

        For i As Short = 0 To DataGridViewTimeControlScene.Rows.Count - 1
            hour = DataGridViewTimeControlScene.Rows(i).Cells(1).Value
            minute = DataGridViewTimeControlScene.Rows(i).Cells(2).Value
            key = DataGridViewTimeControlScene.Rows(i).Cells(4).Value
            areaKey = DataGridViewTimeControlScene.Rows(i).Cells(5).Value
            sceneKey = DataGridViewTimeControlScene.Rows(i).Cells(3).Value
            SqlStr = "INSERT INTO TimeSceneControl (时刻表号,小时,分钟,场景功能,区域号,场景号) values (" & Val(LabelID.Text) & "," & hour & "," & minute & ",?," & key & "," & areaKey & ")"
            frmMain.SqlCommand = New OleDb.OleDbCommand(SqlStr, frmMain.sqlConnection)
            frmMain.SqlCommand.Parameters.AddWithValue("?", sceneKey & "")
            frmMain.SqlCommand.ExecuteNonQuery()
        Next

        ' After the links are written, the send type and bytes 3 and 4 of SerialPortSendBuffer are
        ' set. frmMain's TimerCFG is then enabled to carry out the send. On this path the handler
        ' leaves the progress bar visible.
        frmMain.sqlConnection.Close()
        If DataGridViewTimeControlScene.Rows.Count > 0 Then
            SerialPortSendDataType = frmMain.SET_TIMER_EVT
            frmMain.TimerCFG.Enabled = True
            SerialPortSendBuffer(3) = 0
            SerialPortSendBuffer(4) = frmMain.SET_TIMER_EVT
        Else
            MsgBox("没有添加数据！", MsgBoxStyle.Information, "提示！")
            frmMain.ToolStripProgressBar1.Visible = False
        End If
    End Sub

    Private Sub DataGridView2_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellContentClick
        ' Allows only one checked scene per area. Every row sharing the clicked row's area (cell
        ' 1, compared numerically) is unchecked, then the clicked row is checked. The handler
        ' fires for content clicks in any column of the row.
        Dim funKey As Short = Val(DataGridView2.CurrentRow.Cells(1).Value)
        For i As Short = 0 To DataGridView2.Rows.Count - 1
            If funKey = Val(DataGridView2.Rows(i).Cells(1).Value) Then
                DataGridView2.Rows(i).Cells(0).Value = False
            End If
        Next
        DataGridView2.CurrentRow.Cells(0).Value = True
    End Sub
End Class
