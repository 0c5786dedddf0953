''' <summary>
''' Edits and stores the work-day list and the sixteen-point day timetable. Load rebuilds both grids
''' from the TimerWorkDay and TimerDayTab tables. ButtonSave empties both tables, rewrites them from
''' the grids and, when there are work days, hands sending to frmMain.TimerCFG while the busy flag
''' is shown. ButtonRead asks the device for its work days, and each reply is merged into the grid
''' by event number through ReadWGTimer.
''' </summary>
Public Class FrmTimer
    Private Sub FrmTimer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DataGridViewWorkDay.Rows.Clear()
        DataGridViewDayTimerTab.Rows.Clear()
        ' Sixteen time points, each "无" until a stored hour and minute overwrite it.
        For i As Short = 1 To 16
            DataGridViewDayTimerTab.Rows.Add(i, "无", "无")
        Next
        frmMain.sqlConnection.Open()
        Dim SqlStr As String
        SqlStr = "select * from TimerWorkDay"
        frmMain.SqlCommand = New OleDb.OleDbCommand(SqlStr, frmMain.sqlConnection)
        frmMain.DataReader = frmMain.SqlCommand.ExecuteReader()
        Do While frmMain.DataReader.Read()
            DataGridViewWorkDay.Rows.Add(frmMain.DataReader(0), frmMain.DataReader(1), frmMain.DataReader(2), frmMain.DataReader(3))
        Loop
        SqlStr = "select * from TimerDayTab"
        frmMain.SqlCommand = New OleDb.OleDbCommand(SqlStr, frmMain.sqlConnection)
        frmMain.DataReader = frmMain.SqlCommand.ExecuteReader()
        Do While frmMain.DataReader.Read()
            ' 序号 picks the row, so 序号 3 fills row index 2. A 序号 outside 1 to 16 has no row and
            ' throws.
            DataGridViewDayTimerTab.Rows(frmMain.DataReader(0) - 1).Cells(1).Value = frmMain.DataReader(1)
            DataGridViewDayTimerTab.Rows(frmMain.DataReader(0) - 1).Cells(2).Value = frmMain.DataReader(2)
        Loop
        frmMain.sqlConnection.Close()
    End Sub

    ''' <summary>
    ''' The event number is the row count plus one, so 3 rows give event 4. It follows the last
    ''' number only while the numbers run 1 to n.
    ''' </summary>
    Private Sub ButtonAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAdd.Click
        ' The date is written the way TimerCFG case 8 reads it back: 年, 月 and 日 after the numbers.
        DataGridViewWorkDay.Rows.Add(DataGridViewWorkDay.Rows.Count + 1, "", Now.Year & "年" & Now.Month & "月" & Now.Day & "日", Val(NumericUpDownTab.Text))
    End Sub

    Private Sub ButtonScene_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonScene.Click
        ' FrmTimerScene reads LabelID in its Load, which ShowDialog raises on every opening.
        FrmTimerScene.LabelID.Text = Val(NumericUpDownTab.Text)
        FrmTimerScene.ShowDialog()
    End Sub

    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        If frmMain.ToolStripProgressBar1.Visible Then
            MsgBox("数据正在保存，请稍后！", MsgBoxStyle.Information, "提示！")
            Exit Sub
        End If
        ' Shown here as the busy flag. On the send path it stays visible after this handler
        ' returns.
        frmMain.ToolStripProgressBar1.Visible = True
        frmMain.sqlConnection.Open()
        Dim SqlStr As String
        ' Both tables are emptied and then rewritten from the grids, so afterwards they hold
        ' exactly the grid rows.
        SqlStr = "DELETE * FROM TimerWorkDay"
        frmMain.SqlCommand = New OleDb.OleDbCommand(SqlStr, frmMain.sqlConnection)
        frmMain.SqlCommand.ExecuteNonQuery()
        SqlStr = "DELETE * FROM TimerDayTab"
        frmMain.SqlCommand = New OleDb.OleDbCommand(SqlStr, frmMain.sqlConnection)
        frmMain.SqlCommand.ExecuteNonQuery()
        For i As Short = 0 To DataGridViewWorkDay.Rows.Count - 1
            SqlStr = "INSERT INTO TimerWorkDay (事件号,备注,日期,时刻表号) values (?,?,?,?)"
            frmMain.SqlCommand = New OleDb.OleDbCommand(SqlStr, frmMain.sqlConnection)
            ' The ? placeholders bind by position, so the AddWithValue calls follow the order of
            ' the column list.
            frmMain.SqlCommand.Parameters.AddWithValue("?", Val(DataGridViewWorkDay.Rows(i).Cells(0).Value))
            frmMain.SqlCommand.Parameters.AddWithValue("?", "" & DataGridViewWorkDay.Rows(i).Cells(1).Value)
            frmMain.SqlCommand.Parameters.AddWithValue("?", "" & DataGridViewWorkDay.Rows(i).Cells(2).Value)
            frmMain.SqlCommand.Parameters.AddWithValue("?", Val(DataGridViewWorkDay.Rows(i).Cells(3).Value))
            frmMain.SqlCommand.ExecuteNonQuery()
        Next
        For i As Short = 0 To DataGridViewDayTimerTab.Rows.Count - 1
            SqlStr = "INSERT INTO TimerDayTab (序号,小时,分钟) values (?,?,?)"
            frmMain.SqlCommand = New OleDb.OleDbCommand(SqlStr, frmMain.sqlConnection)
            ' 序号 is the row index plus one, the inverse of the 序号 - 1 that Load uses.
            frmMain.SqlCommand.Parameters.AddWithValue("?", i + 1)
            ' Hour and minute are stored as text, so "无" is saved and restored as it is.
            frmMain.SqlCommand.Parameters.AddWithValue("?", "" & DataGridViewDayTimerTab.Rows(i).Cells(1).Value)
            frmMain.SqlCommand.Parameters.AddWithValue("?", "" & DataGridViewDayTimerTab.Rows(i).Cells(2).Value)
            frmMain.SqlCommand.ExecuteNonQuery()
        Next
        frmMain.sqlConnection.Close()
        ' TimerCFG case 8 sends one 08 frame per work-day row and shows 保存成功 when done.
        If DataGridViewWorkDay.Rows.Count > 0 Then
            ' The send type chooses what TimerCFG sends. Bytes 3 and 4 are filled before its first
            ' Tick can run on this thread.
            SerialPortSendDataType = frmMain.SET_TIMER_WORK_DAY1
            frmMain.TimerCFG.Enabled = True
            SerialPortSendBuffer(3) = 0
            SerialPortSendBuffer(4) = frmMain.SET_TIMER_WORK_DAY1
        Else
            ' With no work days nothing is sent, so success is reported and the busy flag is
            ' cleared at once.
            MsgBox("保存成功！", MsgBoxStyle.Information, "提示！")
            frmMain.ToolStripProgressBar1.Visible = False
        End If
    End Sub

    Private Sub ButtonRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRead.Click
        If frmMain.ToolStripProgressBar1.Visible Then
            MsgBox("数据正在保存，请稍后！", MsgBoxStyle.Information, "提示！")
            Exit Sub
        End If
        SerialPortSendBuffer(3) = 0
        SerialPortSendBuffer(4) = 5         '读取工作日
        frmMain.Data_Send(5)
    End Sub

    ''' <summary>
    ''' One 85 reply carries one work day: bytes 4 to 6 BCD yy mm dd, 7 the event number, 8 the
    ''' timetable number minus 1. The row of that event number is updated, or added when missing.
    ''' </summary>
    Public Sub ReadWGTimer(ByVal buf(,) As Byte)
        Dim Row As Short
        ' When no row matches, the For loop leaves Row equal to Rows.Count, which the next test
        ' uses to add a row. Example: with 3 rows and no match, Row ends at 3 and the new row is
        ' index 3.
        For Row = 0 To DataGridViewWorkDay.Rows.Count - 1
            If Val(DataGridViewWorkDay.Rows(Row).Cells(0).Value) = buf(0, 7) Then
                Exit For
            End If
        Next
        If Row = DataGridViewWorkDay.Rows.Count Then
            DataGridViewWorkDay.Rows.Add()
            DataGridViewWorkDay.Rows(Row).Cells(0).Value = buf(0, 7)
        End If
        ' Each BCD byte gives the high nibble times 10 plus the low nibble, with no leading zero,
        ' the same shape ButtonAdd writes. Example: &H12 gives 1 * 10 + 2 = 12.
        DataGridViewWorkDay.Rows(Row).Cells(2).Value = 2000 + (buf(0, 4) \ 16) * 10 + (buf(0, 4) Mod 16) & "年" & _
            (buf(0, 5) \ 16) * 10 + (buf(0, 5) Mod 16) & "月" & (buf(0, 6) \ 16) * 10 + (buf(0, 6) Mod 16) & "日"
        ' The timetable number is stored minus one, so a byte of 0 shows timetable 1.
        DataGridViewWorkDay.Rows(Row).Cells(3).Value = buf(0, 8) + 1
    End Sub
End Class
