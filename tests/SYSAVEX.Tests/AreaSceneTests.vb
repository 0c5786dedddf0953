''' <summary>
''' Drives the area and scene tabs of frmMain through UiSession, seeding the database with ui.Query
''' before the form is shown. Where frames matter, the program is connected to a Gateway, and its
''' logged lines ("&lt;&lt; 02", "&lt;&lt; 03", "&lt;&lt; 12") are matched against what the program
''' sent. A dialog opened by a button click is answered by DoWhen actions registered before that
''' click, because the click does not return until the dialog has closed. Frames carry area and
''' scene numbers one lower than stored: area 1 goes out as area=0.
''' </summary>
Public Class AreaSceneTests
    <Fact>
    Public Sub AddedAreaGetsCircuitsAndSaveStoresThemAndSendsAreaFrames()
        Using gateway As New Gateway(), ui As New UiSession()
            ' Device at address 1 with 8 circuits, none of them in an area, stored before the form
            ' is shown.
            AddDevice(ui, 1, 8, "")
            ui.Run(Sub() UiSession.Forms.frmMain.Show())
            ' Connected here so that the later save sends its 02 frames to this gateway.
            gateway.ConnectClient(ui)
            Dim dialog = ui.Run(Function() UiSession.Forms.FrmAddArea)
            ' Registered before ButtonAddArea is clicked, since that click only returns once this
            ' dialog closes. The first press has an empty name and must bring up 区域名称不能为空！, and
            ' the second action then names the area and confirms.
            ui.DoWhen(Function() dialog.Visible, Sub() UiSession.Click(dialog.Button1))
            ui.DoWhen(Function() ui.Messages.Contains("区域名称不能为空！"), Sub()
                                                                           dialog.TextBox2.Text = "客厅"
                                                                           UiSession.Click(dialog.Button1)
                                                                       End Sub)
            ui.Run(Sub()
                       Dim main = UiSession.Forms.frmMain
                       main.TabControl1.SelectedTab = main.TabPage2
                       UiSession.Click(main.ButtonAddArea)
                       ' The dialog offered area number 2, one past the area already in row 0, and
                       ' the new area shows in both the area grid and the scene tab's area grid.
                       Assert.Equal("2", dialog.TextBox1.Text)
                       Assert.Equal("客厅", main.DataGridViewArea.Rows(1).Cells(1).Value)
                       Assert.Equal("客厅", main.DataGridViewSceneArea.Rows(1).Cells(1).Value)
                       ' Circuits 1 and 2 to area 1, 3 and 4 to area 2, then circuit 2 cleared.
                       Dim device = main.TreeViewWGDev.Nodes(0)
                       main.DataGridViewArea.CurrentCell = main.DataGridViewArea.Rows(0).Cells(0)
                       main.TreeViewWGDev.SelectedNode = device.Nodes(0)
                       main.TreeViewWGDev.SelectedNode = device.Nodes(1)
                       main.DataGridViewArea.CurrentCell = main.DataGridViewArea.Rows(1).Cells(0)
                       main.TreeViewWGDev.SelectedNode = device.Nodes(2)
                       main.TreeViewWGDev.SelectedNode = device.Nodes(3)
                       main.RadioButton2.Checked = True
                       main.TreeViewWGDev.SelectedNode = device.Nodes(1)
                       ' Circuit 2, cleared with RadioButton2 checked, reads area 0 in the tree
                       ' but is stored as an empty 回路2区域号 below.
                       Assert.Equal("回路号:2 区域:0#回路2", device.Nodes(1).Text)
                       Assert.Equal("回路号:3 区域:2#回路3", device.Nodes(2).Text)
                       Assert.Equal(3, main.DataGridViewDevCur.Rows.Count)
                       UiSession.Click(main.ButtonSaveArea)
                   End Sub)
            Assert.Equal({"2", "客厅"}, ui.Query("select 区域号,区域名称 from Area where ID = 2")(0).Select(Function(v) v.ToString()))
            ' Columns follow circuit numbers: circuit 1 in area 1, circuit 2 cleared, circuits 3
            ' and 4 in area 2, and circuit 5 never assigned.
            Assert.Equal({"1", "", "2", "2", ""}, ui.Query("select 回路1区域号,回路2区域号,回路3区域号,回路4区域号,回路5区域号 from DevCurcuitArea")(0).Select(Function(v) v.ToString()))
            ' The index within an area restarts when the area changes.
            Assert.True(gateway.WaitLine("02 area=1 index=1 addr=1"))
            Assert.True(ui.WaitFor(Function() ui.Messages.Contains("保存成功！")))
            ' One 02 frame per assigned circuit (1, 3 and 4), none for the cleared circuit 2. Area
            ' and circuit go out one lower than stored, so circuit 1 of area 1 reads area=0
            ' circuit=0.
            Dim sent = gateway.Lines("<< 02")
            Assert.Equal(3, sent.Count)
            Assert.Contains("area=0 index=0 addr=1 circuit=0", sent(0))
            Assert.Contains("area=1 index=0 addr=1", sent(1))

            ' 断开 during a save, then 连接 and save again: the new save sends every row.
            ui.DoWhen(Function() gateway.Lines("<< 02").Count = 4, Sub() UiSession.Click(UiSession.Forms.FrmNet.ButtonNet))
            ui.Run(Sub() UiSession.Click(UiSession.Forms.frmMain.ButtonSaveArea))
            Assert.True(ui.WaitFor(Function() ui.Messages.Contains("网络端口断开，请重新连接！")))
            gateway.ConnectClient(ui)
            ui.Run(Sub() UiSession.Click(UiSession.Forms.frmMain.ButtonSaveArea))
            Assert.True(ui.WaitFor(Function() ui.Messages.Where(Function(m) m = "保存成功！").Count() = 2))
            ' Skips 3 lines from the first save and 1 from the interrupted one. The rest must
            ' repeat the first save exactly, so the new save starts from the first row instead of
            ' resuming.
            Assert.Equal(sent, gateway.Lines("<< 02").Skip(4))
        End Using
    End Sub

    <Fact>
    Public Sub SaveKeepsEachCircuitsAreaInItsOwnColumn()
        Using ui As New UiSession()
            AddDevice(ui, 1, 8, "")
            ' Circuits 3 and 4 of device 1 are put in area 1 directly in the database, leaving
            ' circuits 1 and 2 without one.
            ui.Query("UPDATE DevCurcuitArea Set 回路3区域号=?, 回路4区域号=? where DeviceID = 1", "1", "1")
            ' Device 2's circuit 1 is disabled, so its tree lists circuits 2 and 3 only.
            AddDevice(ui, 2, 3, "")
            ui.Query("UPDATE DevCurcuitArea Set 回路1=?, 回路3区域号=? where DeviceID = 2", "False", "1")
            ui.Run(Sub()
                       Dim main = UiSession.Forms.frmMain
                       main.Show()
                       Assert.Equal({"回路号:2 区域:0#回路2", "回路号:3 区域:1#回路3"}, main.TreeViewWGDev.Nodes(1).Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text))
                       ' Circuit 3, which has an area, is expected in green.
                       Assert.Equal(System.Drawing.Color.Green, main.TreeViewWGDev.Nodes(1).Nodes(1).ForeColor)
                       UiSession.Click(main.ButtonSaveArea)
                   End Sub)
            Dim columns = "select 回路1区域号,回路2区域号,回路3区域号,回路4区域号,回路5区域号 from DevCurcuitArea where DeviceID = ?"
            ' Saving unchanged data must leave each area in its circuit's own column. Device 2's
            ' circuit 3 is the second tree node, but it stays in 回路3区域号, not 回路2区域号.
            Assert.Equal({"", "", "1", "1", ""}, ui.Query(columns, 1)(0).Select(Function(v) v.ToString()))
            Assert.Equal({"", "", "1", "", ""}, ui.Query(columns, 2)(0).Select(Function(v) v.ToString()))
        End Using
    End Sub

    <Fact>
    Public Sub AddedSceneLevelsAreSavedAndSentAndItsTriggerIsSent()
        Using gateway As New Gateway(), ui As New UiSession()
            ' All 4 circuits go into area 1, so the scene of that area lists every one of them.
            AddDevice(ui, 1, 4, "1")
            ui.Run(Sub() UiSession.Forms.frmMain.Show())
            gateway.ConnectClient(ui)
            Dim dialog = ui.Run(Function() UiSession.Forms.FrmAddScene)
            ' As in the area test, the dialog is answered by actions registered before
            ' ButtonAddScene opens it, and the first press is refused for the empty name.
            ui.DoWhen(Function() dialog.Visible, Sub() UiSession.Click(dialog.Button1))
            ui.DoWhen(Function() ui.Messages.Contains("场景名称不能为空！"), Sub()
                                                                           dialog.TextBox2.Text = "会客"
                                                                           UiSession.Click(dialog.Button1)
                                                                       End Sub)
            ui.Run(Sub()
                       Dim main = UiSession.Forms.frmMain
                       main.TabControl1.SelectedTab = main.TabPage2
                       main.TabControl2.SelectedTab = main.TabPage6
                       ' Selects the area row first, so the new scene is numbered and stored for
                       ' that area (AreaID 1 below).
                       main.DataGridViewSceneArea.CurrentCell = main.DataGridViewSceneArea.Rows(0).Cells(0)
                       UiSession.Click(main.ButtonAddScene)
                       Assert.Equal("1", dialog.TextBox1.Text)
                       Assert.Equal("会客", main.DataGridViewScene.Rows(0).Cells(3).Value)
                       OpenScene(main, 0)
                       Assert.Equal(4, main.DataGridViewControlCur.Rows.Count)
                       ' Circuit 1 is set to 100 and circuit 2 to 0; circuits 3 and 4 are left at
                       ' 不受控.
                       main.DataGridViewControlCur.Rows(0).Selected = True
                       UiSession.Click(main.ButtonSet100Lum)
                       main.DataGridViewControlCur.ClearSelection()
                       main.DataGridViewControlCur.Rows(1).Selected = True
                       UiSession.Click(main.lum0亮度ToolStripMenuItem1)
                       ' Renamed in the grid before saving; the stored name below is the new one.
                       main.DataGridViewScene.Rows(0).Cells(3).Value = "会客厅"
                       UiSession.Click(main.ButtonSaveScene)
                       ' A second save while the first is still being sent is refused.
                       UiSession.Click(main.ButtonSaveScene)
                   End Sub)
            Assert.Contains("数据正在保存，请稍后！", ui.Messages)
            ' Levels go out as FA for 100, 00 for 0 and FD for 不受控, and scene 1 of area 1 is sent
            ' as area=0 scene=0.
            Assert.True(gateway.WaitLine("03 area=0 scene=0 block=0 levels=FA,00,FD,FD,FD"))
            ' The trigger is refused until the bar is hidden, after 保存成功！ is answered.
            Assert.True(ui.WaitFor(Function() ui.Messages.Contains("保存成功！") AndAlso Not UiSession.Forms.frmMain.ToolStripProgressBar1.Visible))
            ' Exactly one 03 frame: the refused second save sent nothing.
            Assert.Equal(1, gateway.Lines("<< 03").Count)
            Assert.Equal({"1", "1", "会客厅"}, ui.Query("select AreaID,场景号,场景名称 from Scene")(0).Select(Function(v) v.ToString()))
            ' Levels are stored as text, read back here in circuit order.
            Assert.Equal({"100", "0", "不受控", "不受控"}, ui.Query("select 亮度值 from SceneCurcuit order by 回路号").Select(Function(r) r(0).ToString()))
            ' A click on column 1 of the scene row sends trigger frame 12 with the same zero-based
            ' area and scene as the save.
            ui.Run(Sub() UiSession.ClickCell(UiSession.Forms.frmMain.DataGridViewScene, 0, 1))
            Assert.True(gateway.WaitLine("12 trigger 80,80 column=1 area=0 scene=0"))
        End Using
    End Sub

    <Fact>
    Public Sub SceneOfMoreThan32CircuitsIsSentInBlocks()
        Using gateway As New Gateway(), ui As New UiSession()
            ' 40 circuits, more than the 32 levels one 03 frame carries.
            AddDevice(ui, 1, 40, "1")
            ' The scene is inserted directly as scene 1 of the area with ID 1, so no add dialog is
            ' needed.
            ui.Query("INSERT INTO Scene (AreaID,场景号,场景名称) values (?,?,?)", 1, 1, "全开")
            ui.Run(Sub() UiSession.Forms.frmMain.Show())
            gateway.ConnectClient(ui)
            ui.Run(Sub()
                       Dim main = UiSession.Forms.frmMain
                       main.TabControl1.SelectedTab = main.TabPage2
                       main.TabControl2.SelectedTab = main.TabPage6
                       main.DataGridViewSceneArea.CurrentCell = main.DataGridViewSceneArea.Rows(0).Cells(0)
                       OpenScene(main, 0)
                       main.DataGridViewControlCur.SelectAll()
                       UiSession.Click(main.ButtonSet100Lum)
                       UiSession.Click(main.ButtonSaveScene)
                   End Sub)
            ' 40 levels split as 32 + 8. Block 0 holds circuits 1 to 32, and block 1 holds
            ' circuits 33 to 40, filled out to 32 with 24 FD.
            Assert.True(gateway.WaitLine("03 area=0 scene=0 block=0 levels=" & String.Join(",", Enumerable.Repeat("FA", 32))))
            Assert.True(gateway.WaitLine("03 area=0 scene=0 block=1 levels=" & String.Join(",", Enumerable.Repeat("FA", 8).Concat(Enumerable.Repeat("FD", 24)))))
            Assert.True(ui.WaitFor(Function() ui.Messages.Contains("保存成功！")))
            Assert.Equal(2, gateway.Lines("<< 03").Count)
        End Using
    End Sub

    <Fact>
    Public Sub AClickedSceneShowsItsOwnLevelsAfterAnAreaChangeAndAnAreaWithoutScenesSavesNone()
        Using ui As New UiSession()
            AddDevice(ui, 1, 2, "1")
            ' A second area with no scenes, shown in row 1 of the scene tab's area grid.
            ui.Query("INSERT INTO Area (区域号,区域名称) values (?,?)", 2, "Hall")
            ui.Query("INSERT INTO Scene (AreaID,场景号,场景名称) values (?,?,?)", 1, 1, "Day")
            ui.Query("INSERT INTO Scene (AreaID,场景号,场景名称) values (?,?,?)", 1, 2, "Night")
            ' SceneID 2 is taken to be Night, the second scene inserted, and only its circuit 1
            ' has a stored level.
            ui.Query("INSERT INTO SceneCurcuit (DeviceID,SceneID,回路号,亮度值) values (?,?,?,?)", 1, 2, 1, "100")
            ui.Run(Sub()
                       Dim main = UiSession.Forms.frmMain
                       main.Show()
                       main.TabControl1.SelectedTab = main.TabPage2
                       main.TabControl2.SelectedTab = main.TabPage6
                       OpenArea(main, 0)
                       OpenScene(main, 1)
                       Assert.Equal("100", main.DataGridViewControlCur.Rows(0).Cells(2).Value)
                       OpenArea(main, 1)
                       ' Saving an area that has no scenes shows 没有添加数据！ and never shows the
                       ' progress bar.
                       UiSession.Click(main.ButtonSaveScene)
                       Assert.False(main.ToolStripProgressBar1.Visible)
                       OpenArea(main, 0)
                       ' After the area change, circuit 1 no longer shows Night's 100.
                       Assert.Equal("不受控", main.DataGridViewControlCur.Rows(0).Cells(2).Value)
                       OpenScene(main, 1)
                       ' Clicking Night again brings back its own stored level.
                       Assert.Equal("100", main.DataGridViewControlCur.Rows(0).Cells(2).Value)
                   End Sub)
            Assert.Contains("没有添加数据！", ui.Messages)
        End Using
    End Sub

    ''' <summary>Stores a 主机设备 with the given circuits, each in area (or none for ""), as a search does.</summary>
    Private Sub AddDevice(ByVal ui As UiSession, ByVal address As Integer, ByVal circuits As Integer, ByVal area As String)
        ' Device number &H1000 + circuits means type 1 with no keys; for example, 8 circuits give
        ' &H1008 and 40 give &H1028.
        ui.Query("INSERT INTO DeviceList (设备地址,设备编号,设备名称,日期,备注) values (?,?,?,?,?)", address, &H1000 + circuits, "主机设备", "2024-01-15", "")
        Dim id = ui.Query("select ID from DeviceList where 设备地址 = ?", address)(0)(0)
        ' The DevCurcuitArea row must exist before the loop, because the loop's UPDATEs only
        ' change an existing row.
        ui.Query("INSERT INTO DevCurcuitArea (DeviceID) values (?)", id)
        For k As Integer = 1 To circuits
            ' Column names are built from k, so k = 3 sets 回路3 to True and 回路3区域号 to area. An area
            ' of "" leaves the circuit enabled but in no area.
            ui.Query("UPDATE DevCurcuitArea Set 回路" & k & "=?, 回路" & k & "区域号=? where DeviceID = ?", "True", area, id)
            ' One CurcuitName row per circuit, named 回路k with attribute 空.
            ui.Query("INSERT INTO CurcuitName (DeviceID,回路号,回路名称,回路属性) values (?,?,?,?)", id, k, "回路" & k, "空")
        Next
    End Sub

    ''' <summary>A left click on an area row of the scene tab, which lists the area's scenes.</summary>
    Private Sub OpenArea(ByVal main As frmMain, ByVal row As Integer)
        ' CurrentCell is set before the click is raised, so the click acts on this row.
        main.DataGridViewSceneArea.CurrentCell = main.DataGridViewSceneArea.Rows(row).Cells(0)
        UiSession.Raise(main.DataGridViewSceneArea, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
    End Sub

    ''' <summary>A left click on a scene row, which lists the scene's circuits.</summary>
    Private Sub OpenScene(ByVal main As frmMain, ByVal row As Integer)
        main.DataGridViewScene.CurrentCell = main.DataGridViewScene.Rows(row).Cells(2)
        UiSession.Raise(main.DataGridViewScene, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
    End Sub
End Class
