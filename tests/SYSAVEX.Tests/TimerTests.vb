''' <summary>
''' Exercises the timer window against the gateway. The first test sets a day time point, links
''' scenes from two areas to a timetable slot in FrmTimerScene and saves. It then checks the 0A
''' frames and the stored function, and reopens both windows to see that the saved values come back
''' and that clearing the links keeps the function. The second test saves two work days, checks
''' their 08 frames and rows, then edits the grid and lets the read reply restore it.
''' </summary>
Public Class TimerTests
    <Fact>
    Public Sub TimePointsAndATimetableSceneAreStoredSentAsOAAndShownAgain()
        Using gateway As New Gateway(), ui As New UiSession()
            ' Scenes in areas 1 and 2 give the scene picker two rows to link, one per area.
            ui.Query("INSERT INTO Scene (AreaID,场景号,场景名称) values (?,?,?)", 1, 1, "Evening")
            ui.Query("INSERT INTO Area (区域号,区域名称) values (?,?)", 2, "Hall")
            ui.Query("INSERT INTO Scene (AreaID,场景号,场景名称) values (?,?,?)", 2, 1, "Lights")
            ui.Run(Sub() UiSession.Forms.frmMain.Show())
            gateway.ConnectClient(ui)
            ui.Run(Sub()
                       UiSession.Click(UiSession.Forms.frmMain.ToolStripButtonTimer)
                       Dim timer = UiSession.Forms.FrmTimer
                       timer.DataGridViewDayTimerTab.Rows(0).Cells(1).Value = "8"
                       timer.DataGridViewDayTimerTab.Rows(0).Cells(2).Value = "30"
                       UiSession.Click(timer.ButtonSave)
                       ' Setting the timetable number leads to FrmTimerScene being shown; the work
                       ' on that window is queued with DoWhen so it runs once the window is
                       ' visible, inside its modal loop if it has one.
                       timer.NumericUpDownTab.Text = "2"
                   End Sub)
            ui.DoWhen(Function() UiSession.Forms.FrmTimerScene.Visible,
                      Sub()
                          Dim scene = UiSession.Forms.FrmTimerScene
                          Try
                              ' Column 3 of the slot row holds the slot's function, set before any
                              ' scene is linked to it.
                              scene.DataGridViewTimeScene.Rows(0).Cells(3).Value = "触发场景"
                              scene.DataGridViewTimeScene.CurrentCell = scene.DataGridViewTimeScene.Rows(0).Cells(0)
                              UiSession.ClickCell(scene.DataGridView2, 0, 0)
                              UiSession.Click(scene.Button1)
                              ' A scene of another area is linked beside the one already linked.
                              UiSession.ClickCell(scene.DataGridView2, 1, 0)
                              UiSession.Click(scene.Button1)
                              Assert.Equal(2, scene.DataGridViewTimeControlScene.Rows.Count)
                              ' Back on the slot from another one, both its scenes are ticked.
                              For Each row As Integer In {1, 0}
                                  scene.DataGridViewTimeScene.CurrentCell = scene.DataGridViewTimeScene.Rows(row).Cells(0)
                                  ' Setting CurrentCell alone does not run the grid's mouse
                                  ' handler, so a left click is raised on each row in turn: away
                                  ' to row 1, then back to row 0.
                                  UiSession.Raise(scene.DataGridViewTimeScene, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                              Next
                              Assert.Equal({True, True}, scene.DataGridView2.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CBool(r.Cells(0).Value)))
                              UiSession.Click(scene.ButtonSave)
                          Finally
                              ' Closed in Finally so that a failed assertion does not leave the
                              ' window open and block the steps after it.
                              scene.Close()
                          End Try
                      End Sub)
            ui.Run(Sub() UiSession.Click(UiSession.Forms.FrmTimer.ButtonScene))
            ' Each linked scene goes out as its own row, with 00 in one of the three slots and FD
            ' in the other two.
            Assert.True(gateway.WaitLine("0A timetable=1 row=0 code=00 slots=00,FD,FD"))
            Assert.True(gateway.WaitLine("0A timetable=1 row=1 code=00 slots=FD,00,FD"))
            ' The count must be exactly 2, so a missing or an extra success box keeps the wait
            ' from passing.
            Assert.True(ui.WaitFor(Function() ui.Messages.Where(Function(m) m = "保存成功！").Count() = 2))

            Dim fun As Object = Nothing, linked As Object = Nothing
            ui.Run(Sub()
                       ' Closing and opening FrmTimer again makes its grids load from what was
                       ' saved, not from the values typed earlier.
                       UiSession.Forms.FrmTimer.Close()
                       UiSession.Click(UiSession.Forms.frmMain.ToolStripButtonTimer)
                       Dim timer = UiSession.Forms.FrmTimer
                       Assert.Equal("8", timer.DataGridViewDayTimerTab.Rows(0).Cells(1).Value)
                       Assert.Equal("30", timer.DataGridViewDayTimerTab.Rows(0).Cells(2).Value)
                       timer.NumericUpDownTab.Text = "2"
                   End Sub)
            ui.DoWhen(Function() UiSession.Forms.FrmTimerScene.Visible,
                      Sub()
                          Dim scene = UiSession.Forms.FrmTimerScene
                          fun = scene.DataGridViewTimeScene.Rows(0).Cells(3).Value
                          linked = scene.DataGridViewTimeControlScene.Rows(0).Cells(6).Value
                          ' With every link removed, 保存 keeps the slot's function.
                          scene.DataGridViewTimeScene.CurrentCell = scene.DataGridViewTimeScene.Rows(0).Cells(0)
                          UiSession.Click(scene.ButtonClear)
                          UiSession.Click(scene.Button1)
                          UiSession.Click(scene.ButtonSave)
                          scene.Close()
                      End Sub)
            ui.Run(Sub() UiSession.Click(UiSession.Forms.FrmTimer.ButtonScene))
            Assert.Equal("触发场景", fun)
            Assert.Equal("Evening", linked)
            ' Of timetable 2's stored functions, only 触发场景 differs from 空, so clearing the links
            ' did not reset it.
            Assert.Equal({"触发场景"}, ui.Query("select 场景功能 from TimerSecenFunction where 时刻表号 = 2 and 场景功能 <> ?", "空").Select(Function(r) r(0)))
        End Using
    End Sub

    <Fact>
    Public Sub WorkDaysAreSentAs08AndThe85RepliesFillTheGrid()
        Using gateway As New Gateway(), ui As New UiSession()
            ui.Run(Sub() UiSession.Forms.frmMain.Show())
            gateway.ConnectClient(ui)
            ui.Run(Sub()
                       UiSession.Click(UiSession.Forms.frmMain.ToolStripButtonTimer)
                       Dim timer = UiSession.Forms.FrmTimer
                       ' Each click adds one work-day row; the rows get event numbers 1 and 2,
                       ' which the 08 frames carry.
                       UiSession.Click(timer.ButtonAdd)
                       UiSession.Click(timer.ButtonAdd)
                       timer.DataGridViewWorkDay.Rows(0).Cells(2).Value = "2026年12月5日"
                       timer.DataGridViewWorkDay.Rows(1).Cells(2).Value = "2027年1月15日"
                       ' Column 3 is the timetable: 3 here goes out as timetable=2, while the
                       ' untouched first row sends timetable=0.
                       timer.DataGridViewWorkDay.Rows(1).Cells(3).Value = 3
                       UiSession.Click(timer.ButtonSave)
                   End Sub)
            ' Case 8 reads the numbers before 年, 月 and 日, whatever their widths, and sends them as BCD.
            Assert.True(gateway.WaitLine("08 work day date=26-12-05 event=1 timetable=0"))
            Assert.True(gateway.WaitLine("08 work day date=27-01-15 event=2 timetable=2"))
            Assert.True(ui.WaitFor(Function() ui.Messages.Contains("保存成功！")))
            Assert.Equal(2, ui.Query("select * from TimerWorkDay").Count)

            ' The reply for event 1 updates its row; the one for event 2 adds its row again.
            ui.Run(Sub()
                       Dim timer = UiSession.Forms.FrmTimer
                       timer.DataGridViewWorkDay.Rows(0).Cells(2).Value = "2000年1月1日"
                       ' The grid is changed so the read has something to restore: row 0 gets a
                       ' wrong date and row 1 is removed.
                       timer.DataGridViewWorkDay.Rows.RemoveAt(1)
                       UiSession.Click(timer.ButtonRead)
                   End Sub)
            Assert.True(gateway.WaitLine("05 read work days (2 kept)"))
            ' The grid is fetched once through Run(Of T), so later checks can name it while still
            ' reading it on the UI thread.
            Dim grid = ui.Run(Function() UiSession.Forms.FrmTimer.DataGridViewWorkDay)
            Assert.True(ui.WaitFor(Function() grid.Rows.Count = 2))
            ui.Run(Sub()
                       Assert.Equal("2026年12月5日", grid.Rows(0).Cells(2).Value)
                       ' Column 0 holds the event number, so the re-added row is event 2, with its
                       ' timetable 3 back in column 3.
                       Assert.Equal(2, CInt(grid.Rows(1).Cells(0).Value))
                       Assert.Equal("2027年1月15日", grid.Rows(1).Cells(2).Value)
                       Assert.Equal(3, CInt(grid.Rows(1).Cells(3).Value))
                   End Sub)
        End Using
    End Sub
End Class
