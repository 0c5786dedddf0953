' Uploads configuration tables from the form's grids to the connected device through Data_Send,
' sending one frame per tick of TimerCFG. SerialPortSendDataType chooses which table is being
' saved. Each case fills SerialPortSendBuffer from grid cells and passes Data_Send a count one
' past the highest byte index it filled. It then either keeps the same type so the next tick sends
' the next row or block, or sets NULLCFG, stops the timer and reports success. Each save's
' position is held in Static counters of the tick handler, which are reset when a save finishes,
' fails or finds the socket disconnected.
Imports System.IO.Ports                                 '导入命名空间
Imports System.Management


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs once per tick and sends at most one frame. The Static locals below keep their values
    ''' between ticks for this form instance, which lets a multi-frame save resume where the
    ''' previous tick stopped. Any path that ends a save must reset the counters it used, or the
    ''' next save of that kind starts partway through the table.
    ''' </summary>
    Private Sub TimerCFG_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerCFG.Tick
        ' Next row of the timer scene grid to send (SET_TIMER_EVT).
        Static TimeSceneRow As Short
        ' Which 32-channel frame of the scene save comes next, 0 to 3 (SCENEcfg).
        Static SceneBlock As Short
        ' Next row of FrmDeviceSet.DataGridView3 (KEYcfg). It can jump by more than one when
        ' several rows are merged into one frame.
        Static DeviceRow As Short
        ' Next row of DataGridViewDevCur to send (AREAcfg).
        Static DevCurRow As Short
        ' Next row of the work-day grid to send (SET_TIMER_WORK_DAY1).
        Static WorkDayRow As Short
        ' Value sent in byte 6 for AREAcfg. It counts rows within the current run of one area.
        Static IndexInArea As Short = 0                   '判断当前配置到第几个
        ' Holds the byte 5 value of the previous AREAcfg row. It is compared with the next row's
        ' area to decide whether IndexInArea restarts.
        Static LastArea As Integer = 255              '通道号记数器
        ' Circuit attribute frames still to send (CurcuitAttrcfg). A value of 0 means the block
        ' count has not yet been worked out for the current save.
        Static BlocksLeft As Short = 0

        ' On disconnect the timer stops and the Static counters are reset, so a save started after
        ' reconnecting begins again at its first row.
        If Not SocketConnectState Then                  '网口是否连接
            TimerCFG.Interval = FrameTime
            TimerCFG.Enabled = False
            TimeSceneRow = 0
            SceneBlock = 0
            DeviceRow = 0
            DevCurRow = 0
            WorkDayRow = 0
            IndexInArea = 0
            LastArea = 255
            BlocksLeft = 0
            ToolStripProgressBar1.Visible = False
            ToolStripProgressBar1.Value = 0
            MsgBox("网络端口断开，请重新连接！", MsgBoxStyle.Information, "提示！")
            Exit Sub
        End If
        ' To continue, a case sets SerialPortSendDataType back to its own value and leaves the
        ' timer enabled. To finish, it sets NULLCFG and disables the timer, so no further tick
        ' runs.
        Select Case SerialPortSendDataType
            Case AREAcfg                                      '保存设备

                ' Progress counts rows already sent and is computed before row DevCurRow goes out. With 4
                ' rows it shows 0, 25, 50, 75, then 100 on the tick that finds no row left, which
                ' hides the bar.
                ToolStripProgressBar1.Value = 100 / DataGridViewDevCur.Rows.Count * DevCurRow
                ' At 100 the bar is hidden and zeroed, ready for the next save. On intermediate
                ' rows it stays visible.
                If ToolStripProgressBar1.Value = 100 Then
                    ToolStripProgressBar1.Visible = False
                    ToolStripProgressBar1.Value = 0
                End If

                If DevCurRow < DataGridViewDevCur.Rows.Count Then           '设置控制设备
                    SerialPortSendBuffer(4) = AREAcfg
                    ' The grid columns hold 1-based numbers, and subtracting 1 gives the 0-based
                    ' value for the frame. Column 2 is the area, column 0 the address (sent
                    ' unchanged) and column 3 the type.
                    SerialPortSendBuffer(5) = Val(DataGridViewDevCur.Rows(DevCurRow).Cells(2).Value) - 1    '区域号
                    ' Byte 6 is an index within the area. It restarts at 0 whenever the area
                    ' number differs from the previous row's, so only consecutive rows of one area
                    ' get consecutive indices. LastArea starts at 255, so the first row counts as a new
                    ' area.
                    If LastArea <> SerialPortSendBuffer(5) Then                                       '通道号
                        LastArea = SerialPortSendBuffer(5)
                        IndexInArea = 0
                    End If
                    ' Example: rows with areas 1, 1, 2, 1 send byte 5 as 0, 0, 1, 0 and byte 6 as
                    ' 0, 1, 0, 0. The last row restarts at 0 because it follows a row of a
                    ' different area.
                    SerialPortSendBuffer(6) = IndexInArea
                    SerialPortSendBuffer(7) = Val(DataGridViewDevCur.Rows(DevCurRow).Cells(0).Value)    '设备地址
                    SerialPortSendBuffer(8) = Val(DataGridViewDevCur.Rows(DevCurRow).Cells(3).Value) - 1    '设备类型

                    ' 9 is one past byte 8, the last byte filled for this frame.
                    Data_Send(9)
                    IndexInArea = IndexInArea + 1
                    ' Only one row goes out per tick. The counter advances here, and the next tick
                    ' sends the following row after FrameTime.
                    DevCurRow = DevCurRow + 1
                    TimerCFG.Interval = FrameTime
                    SerialPortSendDataType = AREAcfg                      '返回检测
                Else                                        '保存完毕
                    ' Reached on the tick after the last row, so the success message appears one
                    ' interval after the final frame. All three AREAcfg counters are reset, so the
                    ' next save starts at row 0 with a fresh area run.
                    SerialPortSendDataType = NULLCFG
                    TimerCFG.Interval = FrameTime
                    TimerCFG.Enabled = False
                    DevCurRow = 0
                    IndexInArea = 0
                    LastArea = 255
                    MsgBox("保存成功！", MsgBoxStyle.Information, "提示！")
                End If
            ' Sends the level of each channel row of DataGridViewControlCur for the scene selected
            ' in DataGridViewScene, within the area selected in DataGridViewSceneArea. Each frame
            ' carries 32 level bytes in bytes 9 to 40, and byte 8 gives the block number.
            Case SCENEcfg
                Dim n As Short

                '保存控制通道
                If DataGridViewControlCur.Rows.Count - 1 > 31 Then

                    ' This multi-frame path is taken only with 33 or more rows; 32 or fewer use
                    ' the single frame in the Else branch. This first stage sends rows 0 to 31.
                    If SceneBlock = 0 Then
                        For n = 0 To 31
                            ' Empty cells and the 不受控 entry become &HFD. Any other value is scaled
                            ' by 2.5 and truncated by Int, so 40 gives 100 and 100 gives 250.
                            ' Every block below uses the same rule.
                            If DataGridViewControlCur.Rows(n).Cells(2).Value = "" Or DataGridViewControlCur.Rows(n).Cells(2).Value = "不受控" Then
                                SerialPortSendBuffer(9 + n) = &HFD      '不受控
                            Else
                                SerialPortSendBuffer(9 + n) = Int(Val(DataGridViewControlCur.Rows(n).Cells(2).Value) * 2.5)
                            End If
                        Next
                        SerialPortSendBuffer(4) = SCENEcfg
                        ' Bytes 5 and 6 come from the currently selected rows of the area and
                        ' scene grids, minus 1. They are read again for each block, so changing
                        ' the selection during a save changes the later frames.
                        SerialPortSendBuffer(5) = Val(DataGridViewSceneArea.CurrentRow.Cells(0).Value) - 1
                        SerialPortSendBuffer(6) = Val(DataGridViewScene.CurrentRow.Cells(2).Value) - 1
                        SerialPortSendBuffer(7) = &H0
                        ' Byte 8 is the block number, 0 here. Each later stage writes its own
                        ' SceneBlock into byte 8 before advancing it.
                        SerialPortSendBuffer(8) = SceneBlock
                        Data_Send(41)
                        ' Advancing SceneBlock before the next tick selects the next stage.
                        ' Progress shows 30 after the first block, then 60 and 80 after later
                        ' ones.
                        SceneBlock = 1
                        ToolStripProgressBar1.Value = 30
                        SerialPortSendDataType = SCENEcfg
                        TimerCFG.Interval = FrameTime
                        TimerCFG.Enabled = True
                    ElseIf SceneBlock = 1 Then
                        ' Rows from 32 onward reuse bytes 9 and up, offset by 32, so row 32 lands
                        ' in byte 9.
                        For n = 32 To DataGridViewControlCur.Rows.Count - 1
                            If DataGridViewControlCur.Rows(n).Cells(2).Value = "" Or DataGridViewControlCur.Rows(n).Cells(2).Value = "不受控" Then
                                SerialPortSendBuffer(9 + n - 32) = &HFD      '不受控
                            Else
                                SerialPortSendBuffer(9 + n - 32) = Int(Val(DataGridViewControlCur.Rows(n).Cells(2).Value) * 2.5)
                            End If
                        Next
                        SerialPortSendBuffer(8) = SceneBlock

                        ' Slots past the last row are padded with &HFD so all 32 level bytes are
                        ' set. When the rows run out here, SceneBlock returns to 0 and the save ends.
                        ' Example: with 50 rows this frame fills slots 0 to 17 and pads slots 18
                        ' to 31.
                        If DataGridViewControlCur.Rows.Count - 1 < 64 Then
                            For n = DataGridViewControlCur.Rows.Count To 63
                                SerialPortSendBuffer(9 + n - 32) = &HFD      '不受控
                            Next
                            ' With exactly 64 rows the padding loop runs zero times, and the save
                            ' still ends here after two frames.
                            SceneBlock = 0
                        Else
                            SceneBlock = 2
                        End If
                        SerialPortSendBuffer(4) = SCENEcfg
                        SerialPortSendBuffer(5) = Val(DataGridViewSceneArea.CurrentRow.Cells(0).Value) - 1
                        SerialPortSendBuffer(6) = Val(DataGridViewScene.CurrentRow.Cells(2).Value) - 1
                        SerialPortSendBuffer(7) = &H0
                        Data_Send(41)
                        ' SceneBlock 2 means rows remain past row 63, so the timer keeps running.
                        ' Otherwise this was the final frame.
                        If SceneBlock = 2 Then
                            ToolStripProgressBar1.Value = 60
                            SerialPortSendDataType = SCENEcfg
                            TimerCFG.Interval = FrameTime
                            TimerCFG.Enabled = True
                        Else
                            ToolStripProgressBar1.Value = 100
                            SerialPortSendDataType = NULLCFG
                            TimerCFG.Interval = FrameTime
                            TimerCFG.Enabled = False
                            MsgBox("保存成功！", MsgBoxStyle.Information, "提示！")
                        End If

                    ElseIf SceneBlock = 2 Then
                        ' In the third block, rows from 64 onward start again at byte 9.
                        For n = 64 To DataGridViewControlCur.Rows.Count - 1
                            If DataGridViewControlCur.Rows(n).Cells(2).Value = "" Or DataGridViewControlCur.Rows(n).Cells(2).Value = "不受控" Then
                                SerialPortSendBuffer(9 + n - 64) = &HFD      '不受控
                            Else
                                SerialPortSendBuffer(9 + n - 64) = Int(Val(DataGridViewControlCur.Rows(n).Cells(2).Value) * 2.5)
                            End If
                        Next
                        SerialPortSendBuffer(8) = SceneBlock

                        ' The save ends after three frames with 96 or fewer rows; otherwise a
                        ' fourth frame follows.
                        If DataGridViewControlCur.Rows.Count - 1 < 96 Then
                            For n = DataGridViewControlCur.Rows.Count To 95
                                SerialPortSendBuffer(9 + n - 64) = &HFD      '不受控
                            Next
                            SceneBlock = 0
                        Else
                            SceneBlock = 3
                        End If
                        SerialPortSendBuffer(4) = SCENEcfg
                        SerialPortSendBuffer(5) = Val(DataGridViewSceneArea.CurrentRow.Cells(0).Value) - 1
                        SerialPortSendBuffer(6) = Val(DataGridViewScene.CurrentRow.Cells(2).Value) - 1
                        SerialPortSendBuffer(7) = &H0
                        Data_Send(41)
                        If SceneBlock = 3 Then
                            ToolStripProgressBar1.Value = 80
                            SerialPortSendDataType = SCENEcfg
                            TimerCFG.Interval = FrameTime
                            TimerCFG.Enabled = True
                        Else
                            ToolStripProgressBar1.Value = 100
                            SerialPortSendDataType = NULLCFG
                            TimerCFG.Interval = FrameTime
                            TimerCFG.Enabled = False
                            MsgBox("保存成功！", MsgBoxStyle.Information, "提示！")
                        End If

                    ElseIf SceneBlock = 3 Then
                        ' In the fourth block, rows from 96 onward start at byte 9.
                        For n = 96 To DataGridViewControlCur.Rows.Count - 1
                            If DataGridViewControlCur.Rows(n).Cells(2).Value = "" Or DataGridViewControlCur.Rows(n).Cells(2).Value = "不受控" Then
                                SerialPortSendBuffer(9 + n - 96) = &HFD      '不受控
                            Else
                                SerialPortSendBuffer(9 + n - 96) = Int(Val(DataGridViewControlCur.Rows(n).Cells(2).Value) * 2.5)
                            End If
                        Next
                        SerialPortSendBuffer(8) = SceneBlock

                        If DataGridViewControlCur.Rows.Count - 1 < 128 Then
                            For n = DataGridViewControlCur.Rows.Count To 127
                                SerialPortSendBuffer(9 + n - 96) = &HFD      '不受控
                            Next
                            SceneBlock = 0
                        Else
                            ' The fourth frame is always the last, and both paths return SceneBlock to 0.
                            SceneBlock = 0
                        End If
                        SerialPortSendBuffer(4) = SCENEcfg
                        SerialPortSendBuffer(5) = Val(DataGridViewSceneArea.CurrentRow.Cells(0).Value) - 1
                        SerialPortSendBuffer(6) = Val(DataGridViewScene.CurrentRow.Cells(2).Value) - 1
                        SerialPortSendBuffer(7) = &H0
                        Data_Send(41)
                        ToolStripProgressBar1.Value = 100
                        SerialPortSendDataType = NULLCFG
                        TimerCFG.Interval = FrameTime
                        TimerCFG.Enabled = False
                        MsgBox("保存成功！", MsgBoxStyle.Information, "提示！")
                    End If
                Else

                    ' In the single-frame path for 32 rows or fewer, row n goes straight to byte 9
                    ' + n and byte 8 is 0.
                    For n = 0 To DataGridViewControlCur.Rows.Count - 1
                        If DataGridViewControlCur.Rows(n).Cells(2).Value = "" Or DataGridViewControlCur.Rows(n).Cells(2).Value = "不受控" Then
                            SerialPortSendBuffer(9 + n) = &HFD      '不受控
                        Else
                            SerialPortSendBuffer(9 + n) = Int(Val(DataGridViewControlCur.Rows(n).Cells(2).Value) * 2.5)
                        End If
                        SerialPortSendBuffer(8) = &H0
                    Next
                    ' Pads the unused slots with &HFD. A 10-row grid sends 10 levels and 22
                    ' padding bytes.
                    If DataGridViewControlCur.Rows.Count - 1 < 32 Then
                        For n = DataGridViewControlCur.Rows.Count To 31
                            SerialPortSendBuffer(9 + n) = &HFD      '不受控
                        Next
                    End If
                    SerialPortSendBuffer(4) = SCENEcfg
                    SerialPortSendBuffer(5) = Val(DataGridViewSceneArea.CurrentRow.Cells(0).Value) - 1
                    SerialPortSendBuffer(6) = Val(DataGridViewScene.CurrentRow.Cells(2).Value) - 1
                    SerialPortSendBuffer(7) = &H0
                    Data_Send(41)
                    ' This path finishes in one tick, and the timer stops at once.
                    SerialPortSendDataType = NULLCFG
                    TimerCFG.Interval = FrameTime
                    TimerCFG.Enabled = False
                    ToolStripProgressBar1.Value = 100
                    MsgBox("保存成功！", MsgBoxStyle.Information, "提示！")
                End If

                ' Every finishing path of SCENEcfg sets the bar to 100, so this hides it after the
                ' last frame. The intermediate values 30, 60 and 80 stay visible.
                If ToolStripProgressBar1.Value = 100 Then
                    ToolStripProgressBar1.Visible = False
                    ToolStripProgressBar1.Value = 0
                End If
            ' Sends the rows of FrmDeviceSet.DataGridView3. Consecutive rows with the same address
            ' (column 0) and channel (column 1) are merged into one 48-slot frame, so one tick may
            ' use up several rows.
            Case KEYcfg     '保存设备

                ' FrmDeviceSet's bar and the main toolbar bar both show the same share of rows
                ' already sent. It is computed from DeviceRow before this tick's frame goes out.
                FrmDeviceSet.ProgressBar1.Value = 100 / FrmDeviceSet.DataGridView3.Rows.Count * DeviceRow
                If FrmDeviceSet.ProgressBar1.Value = 100 Then
                    FrmDeviceSet.ProgressBar1.Visible = False
                    FrmDeviceSet.ProgressBar1.Value = 0
                End If

                ToolStripProgressBar1.Value = 100 / FrmDeviceSet.DataGridView3.Rows.Count * DeviceRow
                If ToolStripProgressBar1.Value = 100 Then
                    ToolStripProgressBar1.Visible = False
                    ToolStripProgressBar1.Value = 0
                End If
                Dim C() As Short
                Dim A() As Short
                Dim b As Short
                Dim u As Short
                Dim z As Short
                If DeviceRow < FrmDeviceSet.DataGridView3.Rows.Count Then           '设置控制设备

                    SerialPortSendBuffer(5) = Val(FrmDeviceSet.DataGridView3.Rows(DeviceRow).Cells(0).Value)      '设备地址
                    ' Byte 5 is the address as entered. Byte 6 is the 1-based channel minus 1.
                    SerialPortSendBuffer(6) = Val(FrmDeviceSet.DataGridView3.Rows(DeviceRow).Cells(1).Value) - 1      '通道号

                    ' Column 3 holds an attribute name, which FrmEditFunTab.SearchFun maps.
                    ' GetAttrType of that result chooses between the frame with a 48-slot array
                    ' here and the short 8-byte frame in the Else branch.
                    If FrmDeviceSet.GetAttrType(FrmEditFunTab.SearchFun(FrmDeviceSet.DataGridView3.Rows(DeviceRow).Cells(3).Value.ToString)) <> &HFF Then      '检测功能
                        ' An empty SearchFun result stops the save and clears both bars. DeviceRow
                        ' goes back to 0, so a retry starts from the first row. The message shows
                        ' the row number 1-based.
                        If FrmEditFunTab.SearchFun(FrmDeviceSet.DataGridView3.Rows(DeviceRow).Cells(3).Value.ToString) = "" Then      '属性名称被改
                            FrmDeviceSet.ProgressBar1.Visible = False
                            FrmDeviceSet.ProgressBar1.Value = 0
                            ToolStripProgressBar1.Visible = False
                            ToolStripProgressBar1.Value = 0
                            SerialPortSendDataType = NULLCFG
                            TimerCFG.Interval = FrameTime
                            TimerCFG.Enabled = False
                            MsgBox("第" & DeviceRow + 1 & "行属性名称已被更改请重新选择属性！", MsgBoxStyle.Information, "提示！")
                            DeviceRow = 0
                            Exit Sub
                        End If

                        SerialPortSendBuffer(7) = FrmDeviceSet.GetAttrVal(FrmEditFunTab.SearchFun(FrmDeviceSet.DataGridView3.Rows(DeviceRow).Cells(3).Value.ToString))

                        ' &HFF in byte 7, taken from GetAttrVal, selects the short frame of bytes
                        ' 0 to 7. That frame has no slot array and no merging of following rows.
                        If SerialPortSendBuffer(7) = &HFF Then                      '状态=0xFF 删除
                            Data_Send(8)
                        Else
                            ' C and A get Rows.Count + 1 entries, more than the at most Rows.Count
                            ' - 1 following rows that can be merged.
                            ReDim C(FrmDeviceSet.DataGridView3.Rows.Count)
                            ReDim A(FrmDeviceSet.DataGridView3.Rows.Count)
                            b = 0
                            ' Scans forward from DeviceRow, comparing each row with the next, and
                            ' stops at the first change of address or channel, so only adjacent
                            ' matching rows are merged. For each merged row, C holds its slot
                            ' (column 4 minus 1) and A its value (column 5 minus 1).
                            For u = DeviceRow To FrmDeviceSet.DataGridView3.Rows.Count - 2
                                If Val(FrmDeviceSet.DataGridView3.Rows(u).Cells(0).Value) <> Val(FrmDeviceSet.DataGridView3.Rows(u + 1).Cells(0).Value) Or Val(FrmDeviceSet.DataGridView3.Rows(u).Cells(1).Value) <> Val(FrmDeviceSet.DataGridView3.Rows(u + 1).Cells(1).Value) Then
                                    Exit For
                                End If

                                C(b) = Val(FrmDeviceSet.DataGridView3.Rows(u + 1).Cells(4).Value) - 1
                                A(b) = Val(FrmDeviceSet.DataGridView3.Rows(u + 1).Cells(5).Value) - 1
                                b = b + 1

                            Next

                            ' All 48 slots, bytes 8 to 55, start as &HFD, so slots that no row
                            ' names are sent as empty.
                            For u = 0 To 47                                             '写入数组全空
                                SerialPortSendBuffer(8 + u) = &HFD
                            Next

                            ' The current row's column 4 picks the slot, 1-based, so 1 writes byte
                            ' 8 and 48 writes byte 55. Column 5 minus 1 is the value.
                            SerialPortSendBuffer(8 + Val(FrmDeviceSet.DataGridView3.Rows(DeviceRow).Cells(4).Value) - 1) = Val(FrmDeviceSet.DataGridView3.Rows(DeviceRow).Cells(5).Value) - 1

                            If b > 0 Then                                               '循环写入功能数组
                                For z = 0 To b - 1
                                    ' Merged rows are written after the current one, so if two
                                    ' rows name the same slot, the later row wins.
                                    SerialPortSendBuffer(8 + C(z)) = A(z)
                                Next
                                ' Skips the merged rows, and with the +1 below DeviceRow lands on
                                ' the first row of the next group. Example: rows 0 to 2 share
                                ' address and channel and row 3 differs, so b is 2 and DeviceRow
                                ' goes from 0 to 3.
                                DeviceRow = DeviceRow + b
                            End If
                            ' 56 is one past byte 55, the last slot.
                            Data_Send(56)
                        End If

                    Else
                        ' The renamed-name check is repeated here, so an empty SearchFun result
                        ' stops the save whichever way GetAttrType answers.
                        If FrmEditFunTab.SearchFun(FrmDeviceSet.DataGridView3.Rows(DeviceRow).Cells(3).Value.ToString) = "" Then      '属性名称被改
                            FrmDeviceSet.ProgressBar1.Visible = False
                            FrmDeviceSet.ProgressBar1.Value = 0
                            ToolStripProgressBar1.Visible = False
                            ToolStripProgressBar1.Value = 0
                            SerialPortSendDataType = NULLCFG
                            TimerCFG.Interval = FrameTime
                            TimerCFG.Enabled = False
                            MsgBox("第" & DeviceRow + 1 & "行属性名称已被更改请重新选择属性！", MsgBoxStyle.Information, "提示！")
                            DeviceRow = 0
                            Exit Sub
                        End If

                        SerialPortSendBuffer(7) = FrmDeviceSet.GetAttrVal(FrmEditFunTab.SearchFun(FrmDeviceSet.DataGridView3.Rows(DeviceRow).Cells(3).Value.ToString))

                        ' The short frame carries address, channel and attribute value only.
                        Data_Send(8)

                    End If

                    ' Advances past the row just sent, in both branches.
                    DeviceRow = DeviceRow + 1
                    TimerCFG.Interval = FrameTime
                    SerialPortSendDataType = KEYcfg                      '返回检测
                Else                                        '保存完毕
                    ' Reached on the tick after the last group. DeviceRow is reset for the next
                    ' save.
                    SerialPortSendDataType = NULLCFG
                    TimerCFG.Interval = FrameTime
                    TimerCFG.Enabled = False
                    DeviceRow = 0
                    MsgBox("保存成功！", MsgBoxStyle.Information, "提示！")
                End If

            ' Sends attribute values for the rows of FrmDeviceControl.DataGridView1 in frames of
            ' 16 rows, one frame per tick. Byte 6 gives the block number and bytes 7 to 22 hold
            ' the values.
            Case CurcuitAttrcfg
                ' A non-zero BlocksLeft means this save is already under way, so the block count
                ' is not recomputed partway through.
                If BlocksLeft = 0 Then
                    ' BlocksLeft counts the 16-row frames still to send and is fixed on the first tick: 31
                    ' or more rows gives 3, 15 to 30 rows gives 2, and fewer gives 1. Frames go
                    ' out highest block first, so rows 32 to 47 are sent before rows 0 to 15.
                    If FrmDeviceControl.DataGridView1.Rows.Count >= 31 Then       '近程
                        BlocksLeft = 3
                    ElseIf FrmDeviceControl.DataGridView1.Rows.Count >= 15 Then   '远程
                        BlocksLeft = 2
                    Else                                                        '超远
                        BlocksLeft = 1
                    End If
                End If

                ' Progress is set before the frame goes out. With three frames it shows 33 and
                ' then 50, and the bar is hidden on the last frame (BlocksLeft = 1).
                ToolStripProgressBar1.Value = 100 / (BlocksLeft)
                If ToolStripProgressBar1.Value = 100 Then
                    ToolStripProgressBar1.Visible = False
                    ToolStripProgressBar1.Value = 0
                End If

                Dim q As Short
                Dim Y As Short
                Dim Z As Short
                If BlocksLeft = 1 Then
                    ' BlocksLeft is lowered before the rows are checked, and an early Exit Sub sets it to
                    ' 0, so a later save starts again at the highest block.
                    BlocksLeft = 0

                    ' Block 0 covers rows 0 to 15. Slots past the last row are sent as &HFF.
                    SerialPortSendBuffer(6) = &H0
                    For q = 0 To 15
                        If q < FrmDeviceControl.DataGridView1.Rows.Count Then

                            ' A row whose name SearchFun no longer finds stops the save, and the
                            ' message shows its 1-based number. Values come from
                            ' FrmDeviceSet.GetAttrVal of the mapped name, as in KEYcfg.
                            If FrmEditFunTab.SearchFun(FrmDeviceControl.DataGridView1.Rows(q).Cells(3).Value.ToString) = "" Then      '属性名称被改
                                ToolStripProgressBar1.Visible = False
                                ToolStripProgressBar1.Value = 0
                                SerialPortSendDataType = NULLCFG
                                TimerCFG.Interval = FrameTime
                                TimerCFG.Enabled = False
                                MsgBox("第" & q + 1 & "行属性名称已被更改请重新选择属性！", MsgBoxStyle.Information, "提示！")
                                Exit Sub
                            End If
                            SerialPortSendBuffer(7 + q) = FrmDeviceSet.GetAttrVal(FrmEditFunTab.SearchFun(FrmDeviceControl.DataGridView1.Rows(q).Cells(3).Value.ToString))
                        Else
                            SerialPortSendBuffer(7 + q) = &HFF
                        End If
                    Next

                ElseIf BlocksLeft = 2 Then
                    BlocksLeft = 1

                    ' Block 1 covers rows 16 to 31, written to bytes 7 to 22.
                    SerialPortSendBuffer(6) = &H1
                    For Y = 0 To 15
                        If 16 + Y < FrmDeviceControl.DataGridView1.Rows.Count Then

                            If FrmEditFunTab.SearchFun(FrmDeviceControl.DataGridView1.Rows(16 + Y).Cells(3).Value.ToString) = "" Then      '属性名称被改
                                ToolStripProgressBar1.Visible = False
                                ToolStripProgressBar1.Value = 0
                                SerialPortSendDataType = NULLCFG
                                TimerCFG.Interval = FrameTime
                                TimerCFG.Enabled = False
                                ' BlocksLeft was already lowered to 1, so it must be reset here.
                                ' Without that, the next save would skip the block count and send
                                ' only block 0.
                                BlocksLeft = 0
                                MsgBox("第" & 16 + Y + 1 & "行属性名称已被更改请重新选择属性！", MsgBoxStyle.Information, "提示！")
                                Exit Sub
                            End If

                            SerialPortSendBuffer(7 + Y) = FrmDeviceSet.GetAttrVal(FrmEditFunTab.SearchFun(FrmDeviceControl.DataGridView1.Rows(16 + Y).Cells(3).Value.ToString))
                        Else
                            SerialPortSendBuffer(7 + Y) = &HFF
                        End If
                    Next
                ElseIf BlocksLeft = 3 Then
                    BlocksLeft = 2

                    ' Block 2 covers rows 32 to 47, the highest block.
                    SerialPortSendBuffer(6) = &H2
                    For Z = 0 To 15
                        If 32 + Z < FrmDeviceControl.DataGridView1.Rows.Count Then

                            If FrmEditFunTab.SearchFun(FrmDeviceControl.DataGridView1.Rows(32 + Z).Cells(3).Value.ToString) = "" Then      '属性名称被改
                                ToolStripProgressBar1.Visible = False
                                ToolStripProgressBar1.Value = 0
                                SerialPortSendDataType = NULLCFG
                                TimerCFG.Interval = FrameTime
                                TimerCFG.Enabled = False
                                BlocksLeft = 0
                                MsgBox("第" & 32 + Z + 1 & "行属性名称已被更改请重新选择属性！", MsgBoxStyle.Information, "提示！")
                                Exit Sub
                            End If

                            SerialPortSendBuffer(7 + Z) = FrmDeviceSet.GetAttrVal(FrmEditFunTab.SearchFun(FrmDeviceControl.DataGridView1.Rows(32 + Z).Cells(3).Value.ToString))
                        Else
                            SerialPortSendBuffer(7 + Z) = &HFF
                        End If
                    Next
                End If

                ' 23 is one past byte 22, the last value slot. The frame for the block just built
                ' goes out before the code checks whether more blocks remain.
                Data_Send(23)
                ' BlocksLeft was lowered when the block was chosen, so 0 here means block 0 has
                ' just been sent.
                If BlocksLeft > 0 Then
                    TimerCFG.Interval = FrameTime
                    SerialPortSendDataType = CurcuitAttrcfg
                Else

                    SerialPortSendDataType = NULLCFG
                    TimerCFG.Interval = FrameTime
                    TimerCFG.Enabled = False
                    MsgBox("保存成功！", MsgBoxStyle.Information, "提示！")
                End If

            ' Sends one row of FrmTimerScene.DataGridViewTimeControlScene per tick. It uses the
            ' same 56-byte layout as the KEYcfg slot frame but never merges rows.
            Case SET_TIMER_EVT                                     '设置时间场景事件
                ToolStripProgressBar1.Value = 100 / FrmTimerScene.DataGridViewTimeControlScene.Rows.Count * TimeSceneRow
                If ToolStripProgressBar1.Value = 100 Then
                    ToolStripProgressBar1.Visible = False
                    ToolStripProgressBar1.Value = 0
                End If
                Dim QQ As Short
                If TimeSceneRow < FrmTimerScene.DataGridViewTimeControlScene.Rows.Count Then

                    ' Byte 5 is the number shown in FrmTimerScene.LabelID minus 1. Byte 6 is the
                    ' 1-based channel in column 0 minus 1.
                    SerialPortSendBuffer(5) = Val(FrmTimerScene.LabelID.Text) - 1
                    SerialPortSendBuffer(6) = Val(FrmTimerScene.DataGridViewTimeControlScene.Rows(TimeSceneRow).Cells(0).Value) - 1       '通道号
                    ' Column 3 goes to GetAttrVal directly, without SearchFun and without the
                    ' renamed-name check used by the other cases.
                    SerialPortSendBuffer(7) = FrmDeviceSet.GetAttrVal(FrmTimerScene.DataGridViewTimeControlScene.Rows(TimeSceneRow).Cells(3).Value.ToString)

                    For QQ = 0 To 47                                             '写入数组全空
                        SerialPortSendBuffer(8 + QQ) = &HFD
                    Next

                    ' Only one slot is set: column 4 picks it (1 writes byte 8) and column 5 minus
                    ' 1 is its value. The other 47 slots stay &HFD.
                    SerialPortSendBuffer(8 + Val(FrmTimerScene.DataGridViewTimeControlScene.Rows(TimeSceneRow).Cells(4).Value) - 1) = Val(FrmTimerScene.DataGridViewTimeControlScene.Rows(TimeSceneRow).Cells(5).Value) - 1

                    Data_Send(56)
                    TimeSceneRow = TimeSceneRow + 1
                    TimerCFG.Interval = FrameTime
                    SerialPortSendDataType = SET_TIMER_EVT
                Else                                        '保存完毕
                    ' TimeSceneRow is reset so the next timer scene save starts at row 0.
                    SerialPortSendDataType = NULLCFG
                    TimerCFG.Interval = FrameTime
                    TimerCFG.Enabled = False
                    TimeSceneRow = 0
                    MsgBox("保存成功！", MsgBoxStyle.Information, "提示！")
                End If
            ' Sends one row of FrmTimer.DataGridViewWorkDay per tick and packs the date text in
            ' column 2 into BCD bytes.
            Case SET_TIMER_WORK_DAY1                                      '设置定时
                ToolStripProgressBar1.Value = 100 / FrmTimer.DataGridViewWorkDay.Rows.Count * WorkDayRow
                If ToolStripProgressBar1.Value = 100 Then
                    ToolStripProgressBar1.Visible = False
                    ToolStripProgressBar1.Value = 0
                End If

                Dim strYear As String
                Dim intPos As Short
                Dim intPos1 As Short
                Dim intPos2 As Short
                Dim strtemp As String
                Dim a1 As Short
                Dim a2 As Short
                Dim a3 As Short

                If WorkDayRow < FrmTimer.DataGridViewWorkDay.Rows.Count Then           '设置定时

                    ' Column 2 must contain the 年, 月 and 日 markers. The year is the text before 年,
                    ' the month follows 年 and the day follows 月.
                    strYear = Trim(FrmTimer.DataGridViewWorkDay.Rows(WorkDayRow).Cells(2).Value)  '取出事件

                    intPos = InStr(strYear, "年")
                    intPos1 = InStr(strYear, "月")
                    intPos2 = InStr(strYear, "日")
                    strtemp = Mid(strYear, 1, intPos - 1)
                    ' Val reads only the leading digits, so the 月 or 日 after the number is ignored
                    ' even though the length given to Mid runs past it.
                    a2 = Val(Mid(strYear, intPos + 1, intPos1 - 1))
                    a1 = Val(Mid(strYear, intPos1 + 1, intPos2 - 1))
                    ' Each field becomes two BCD digits, with tens in the high nibble and units in
                    ' the low one. Only the last two digits of the year are kept, so a year ending
                    ' in 45 gives byte 5 = 4 * 16 + 5 = &H45.
                    a3 = (Val(strtemp) Mod 100) \ 10
                    SerialPortSendBuffer(5) = Val(strtemp) Mod 10   '年
                    SerialPortSendBuffer(5) += a3 * 16
                    a3 = Val(a2) \ 10
                    ' A month of 12 gives 1 * 16 + 2 = &H12, and a day of 7 gives &H07.
                    SerialPortSendBuffer(6) = Val(a2) Mod 10 '月
                    SerialPortSendBuffer(6) += a3 * 16
                    a3 = Val(a1) \ 10
                    SerialPortSendBuffer(7) = Val(a1) Mod 10      '日
                    SerialPortSendBuffer(7) += a3 * 16
                    ' Byte 8 is column 0 sent unchanged, and byte 9 is column 3 minus 1. The count
                    ' of 10 is one past byte 9.
                    SerialPortSendBuffer(8) = Val(FrmTimer.DataGridViewWorkDay.Rows(WorkDayRow).Cells(0).Value)      '事件
                    SerialPortSendBuffer(9) = Val(FrmTimer.DataGridViewWorkDay.Rows(WorkDayRow).Cells(3).Value) - 1
                    Data_Send(10)
                    WorkDayRow = WorkDayRow + 1
                    TimerCFG.Interval = FrameTime
                    SerialPortSendDataType = SET_TIMER_WORK_DAY1                      '返回检测
                Else                                        '保存完毕
                    SerialPortSendDataType = NULLCFG
                    TimerCFG.Interval = FrameTime
                    TimerCFG.Enabled = False
                    ' WorkDayRow is reset so the next work-day save starts at row 0.
                    WorkDayRow = 0
                    MsgBox("保存成功！", MsgBoxStyle.Information, "提示！")
                End If
        End Select
    End Sub
End Class
