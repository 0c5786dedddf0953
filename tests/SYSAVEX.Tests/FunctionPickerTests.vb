''' <summary>
''' Drives the pickers that fill circuit attributes, key functions and other parameters, and checks
''' both the frames the gateway process prints and the rows stored in the database. Every test
''' except the last first runs SearchDevices, so frmMain lists three devices before any form is
''' opened. A picker (FrmAttrFunTab or FrmKeyFunTab) is opened by a cell click, writes its choice
''' into that cell of the form that opened it, and disposes itself. A save that meets a stored name
''' no longer in the function table stops with a message naming the row, and the frame for that row
''' is never sent.
''' </summary>
Public Class FunctionPickerTests
    <Fact>
    Public Sub AttributePickedForACircuitIsSavedAndSentAs04()
        Using gateway As New Gateway(), ui As New UiSession()
            SearchDevices(ui, gateway)
            ui.Run(Sub()
                       Dim control = UiSession.Forms.FrmDeviceControl
                       UiSession.Click(UiSession.Forms.frmMain.ToolStripButtonDeviceControl)
                       ' Row 1, column 3 of the device-control grid is the attribute of circuit 2
                       ' (回路号 2 below), and this click opens FrmAttrFunTab.
                       UiSession.ClickCell(control.DataGridView1, 1, 3)
                       Dim picker = UiSession.Forms.FrmAttrFunTab
                       Assert.Equal("灯1", picker.Button11.Text)
                       UiSession.Click(picker.Button11)
                       Assert.Equal("灯1", control.DataGridView1.Rows(1).Cells(3).Value)
                       Assert.True(picker.IsDisposed)
                       ' Button1 saves the attributes. 灯1 is code 50, &H32, so block 0 carries 32
                       ' in its second slot and FF in the other 15.
                       UiSession.Click(control.Button1)
                       ' A status reply of more circuits than the grid lists fills the rows it has.
                       Dim reply(0, 30) As Byte
                       reply(0, 1) = 24
                       reply(0, 2) = 1
                       ' Pair indexes 0 to 9 set the odd bytes 5, 7, … 23, and grid row 7 must
                       ' then read 已打开.
                       For pair As Integer = 0 To 9
                           reply(0, pair * 2 + 5) = 1
                       Next
                       control.RevCurcuitStatus(reply)
                       Assert.Equal("已打开", control.DataGridView1.Rows(7).Cells(1).Value)
                   End Sub)
            ' WaitLine polls the printed lines for up to 10 seconds, because the frame can arrive
            ' after the UI work has returned.
            Assert.True(gateway.WaitLine("04 addr=1 block=0 attrs=FF,32,FF,FF,FF,FF,FF,FF,FF,FF,FF,FF,FF,FF,FF,FF"))
            Assert.Equal("灯1", ui.Query("select 回路属性 from CurcuitName where DeviceID = 1 and 回路号 = 2")(0)(0))
        End Using
    End Sub

    <Fact>
    Public Sub KeyFunctionPickedIsSavedReadBackAndSentAs0B()
        Using gateway As New Gateway(), ui As New UiSession()
            ' Gives DataGridView2 a scene row for the pick at (0,0) below.
            ui.Query("INSERT INTO Scene (AreaID,场景号,场景名称) values (?,?,?)", 1, 1, "Evening")
            SearchDevices(ui, gateway)
            ui.Run(Sub()
                       Dim devSet = UiSession.Forms.FrmDeviceSet
                       ' Column 5 of row 2 in frmMain's list opens FrmDeviceSet for that device,
                       ' which the frames below show to be address 3.
                       UiSession.ClickCell(UiSession.Forms.frmMain.DataGridView1, 2, 5)
                       UiSession.ClickCell(devSet.DataGridView1, 0, 5)
                       Dim picker = UiSession.Forms.FrmKeyFunTab
                       ' Button1 is the first entry of the function table, 触发场景. It is sent as
                       ' code 00, as the renamed test below also shows.
                       UiSession.Click(picker.Button1)
                       Assert.Equal("触发场景", devSet.DataGridView1.Rows(0).Cells(5).Value)
                       Assert.True(picker.IsDisposed)
                       ' Picking scene row 0 and pressing Button1 (导入) ties key 1 to area 1, scene
                       ' 1 before the save.
                       UiSession.ClickCell(devSet.DataGridView2, 0, 0)
                       UiSession.Click(devSet.Button1)
                       UiSession.Click(devSet.ToolStripButtonSave)
                   End Sub)
            ' Keys count from 0 in frames but from 1 in DeviceKeyNameFunTab. Key 0 carries code 00
            ' with its scene slots, while the unassigned key 3 carries FF and no slots.
            Assert.True(gateway.WaitLine("0B addr=3 key=0 code=00 slots=00,FD,FD,"))
            Assert.True(gateway.WaitLine("0B addr=3 key=3 code=FF slots="))
            ' The save steps through its frames while TimerCFG runs, so the table is read only
            ' after the timer stops.
            Assert.True(ui.WaitFor(Function() Not UiSession.Forms.frmMain.TimerCFG.Enabled))
            Dim stored = ui.Query("select 按键号,按键功能,区域号,场景号 from DeviceKeyNameFunTab order by 按键号")
            ' Four rows are stored, one for each of keys 1 to 4, even though only key 1 was given
            ' a function.
            Assert.Equal(4, stored.Count)
            Assert.Equal({1L, "触发场景", 1L, 1L}, stored(0))
            ' This second scene gives 移除 below two unticked scenes, and the reopened form must
            ' still show the stored scene, Evening.
            ui.Query("INSERT INTO Scene (AreaID,场景号,场景名称) values (?,?,?)", 1, 2, "Night")
            ui.Run(Sub()
                       ' Closing and reopening FrmDeviceSet means the values checked next come
                       ' from the table.
                       UiSession.Forms.FrmDeviceSet.Close()
                       UiSession.ClickCell(UiSession.Forms.frmMain.DataGridView1, 2, 5)
                       Assert.Equal("触发场景", UiSession.Forms.FrmDeviceSet.DataGridView1.Rows(0).Cells(5).Value)
                       Assert.Equal("Evening", UiSession.Forms.FrmDeviceSet.DataGridView3.Rows(0).Cells(6).Value)

                       ' Key 2 gets a scene function but no scene: 移除 with both scenes unticked drops
                       ' key 2's row alone, and 导入 then leaves key 1's mapping as it is.
                       Dim devSet = UiSession.Forms.FrmDeviceSet
                       UiSession.ClickCell(devSet.DataGridView1, 1, 5)
                       UiSession.Click(UiSession.Forms.FrmKeyFunTab.Button1)
                       UiSession.Raise(devSet.DataGridView1, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                       UiSession.Click(devSet.ButtonDel)
                       ' Key numbers left in DataGridView3 after 移除: 2 is gone and the other three
                       ' keep their order.
                       Assert.Equal({1, 3, 4}, devSet.DataGridView3.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CInt(r.Cells(1).Value)))
                       UiSession.Click(devSet.Button1)
                       ' Columns 3, 4 and 5 of key 1's row still hold its function, area and
                       ' scene.
                       Assert.Equal({"触发场景", "1", "1"}, {3, 4, 5}.Select(Function(c) CStr(devSet.DataGridView3.Rows(0).Cells(c).Value)))
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub OtherParametersAreSentAndStored()
        Using gateway As New Gateway(), ui As New UiSession()
            SearchDevices(ui, gateway)
            ui.Run(Sub()
                       Dim para = UiSession.Forms.FrmOtherParaSet
                       ' 设备控制 stays open: the pick still goes to the form that opened the picker.
                       UiSession.Click(UiSession.Forms.frmMain.ToolStripButtonDeviceControl)
                       UiSession.Click(UiSession.Forms.frmMain.其他参数设置ToolStripMenuItem)
                       ' Both delay texts are stored exactly as typed; in the 65 frame they become
                       ' the first and sixth delays, and the other four are none.
                       para.ComboBox2.Text = "5 秒"
                       para.ComboBox7.Text = "2 分"
                       UiSession.Click(para.Button1)
                       ' RadioButton2 with Button2 gives 67 nightlight=1, stored as 总关开夜灯 1.
                       para.RadioButton2.Checked = True
                       UiSession.Click(para.Button2)
                       ' Cell (0,1) is any-key slot 0. Button6 is 全开, sent as 0A (10), while
                       ' unpicked slots stay FF.
                       UiSession.ClickCell(para.DataGridView1, 0, 1)
                       UiSession.Click(UiSession.Forms.FrmAttrFunTab.Button6)
                       ' CheckBox1 with Button4 gives 69 anykey=1 and stores 允许任意键 1.
                       para.CheckBox1.Checked = True
                       UiSession.Click(para.Button4)
                       ' Button5 sends TextBox1 as 7A param 2, and 窗帘工作时间 stores 30.
                       para.TextBox1.Text = "30"
                       UiSession.Click(para.Button5)
                   End Sub)
            Assert.True(gateway.WaitLine("65 addr=1 delays=5s,none,none,none,none,2min"))
            Assert.True(gateway.WaitLine("67 addr=1 nightlight=1"))
            Assert.True(gateway.WaitLine("69 addr=1 anykey=1"))
            Assert.True(gateway.WaitLine("63 addr=1 attrs=0A,FF,FF,FF,FF,FF,FF,FF,FF,FF,FF,FF,FF,FF,FF,FF"))
            Assert.True(gateway.WaitLine("7A addr=1 param=2 (curtain time) value=30"))
            ' All the settings share one OtherParaTab row for DeviceID 1.
            Assert.Equal({1L, "5 秒", "2 分", 1L, 1L, 30L}, ui.Query("select DeviceID,拔卡延时,红外3延时,总关开夜灯,允许任意键,窗帘工作时间 from OtherParaTab").Single())
            Assert.Equal("全开", ui.Query("select 回路属性 from AnyKeyAttr where DeviceID = 1 and 序号 = 0")(0)(0))
            ' AnyKeyAttr keeps one row per 序号, 16 in all, matching the 16 values of the 63 frame.
            Assert.Equal(16, ui.Query("select * from AnyKeyAttr").Count)
        End Using
    End Sub

    <Fact>
    Public Sub RenamedFunctionResolvesToItsCodeAndAStaleNameStopsTheSave()
        Using gateway As New Gateway(), ui As New UiSession()
            ui.Query("INSERT INTO Scene (AreaID,场景号,场景名称) values (?,?,?)", 1, 1, "Evening")
            SearchDevices(ui, gateway)
            ' Key 2 of device 3 is stored as 触发场景 before that entry is renamed, so its name no
            ' longer matches the function table.
            ui.Query("INSERT INTO DeviceKeyNameFunTab (DeviceID,设备地址,按键号,按键名称,按键功能,区域号,场景号) values (?,?,?,?,?,?,?)", 3, 3, 2, "按键2", "触发场景", 1, 1)
            ui.Run(Sub()
                       Dim edit = UiSession.Forms.FrmEditFunTab
                       Dim devSet = UiSession.Forms.FrmDeviceSet
                       UiSession.Click(UiSession.Forms.frmMain.映射属性表设置ToolStripMenuItem)
                       ' Renaming row 0 to Go changes the text of FrmKeyFunTab's first button, but
                       ' its code stays 00.
                       edit.DataGridView1.Rows(0).Cells(2).Value = "Go"
                       UiSession.Click(edit.Button1)
                       UiSession.ClickCell(UiSession.Forms.frmMain.DataGridView1, 2, 5)
                       UiSession.ClickCell(devSet.DataGridView1, 0, 5)
                       Assert.Equal("Go", UiSession.Forms.FrmKeyFunTab.Button1.Text)
                       UiSession.Click(UiSession.Forms.FrmKeyFunTab.Button1)
                       UiSession.ClickCell(devSet.DataGridView2, 0, 0)
                       UiSession.Click(devSet.Button1)
                       UiSession.Click(devSet.ToolStripButtonSave)
                   End Sub)
            ' Key 0, picked under the new name, still goes out as code 00.
            Assert.True(gateway.WaitLine("0B addr=3 key=0 code=00 slots=00,FD,FD,"))
            ' The stale second row stops the save (第2行属性名称已被更改请重新选择属性！) before its frame.
            Assert.True(ui.WaitFor(Function() Not UiSession.Forms.frmMain.TimerCFG.Enabled))
            Assert.False(ui.Run(Function() UiSession.Forms.frmMain.ToolStripProgressBar1.Visible))
            ' Exactly one 0B frame was sent, because the save stops at the second row before that
            ' row's frame.
            Assert.Single(gateway.Lines("<< 0B"))
        End Using
    End Sub

    <Fact>
    Public Sub AStaleAttributeStopsTheCircuitSaveAndTheNextSaveSendsEveryBlock()
        Using gateway As New Gateway(), ui As New UiSession()
            ' One host with 40 circuits, all enabled and named. Each has attribute 空 except
            ' circuit 36, whose attribute Old is not a listed name.
            ui.Query("INSERT INTO DeviceList (设备地址,设备编号,设备名称,日期,备注) values (?,?,?,?,?)", 1, &H1000 + 40, "主机设备", "2024-01-15", "")
            ui.Query("INSERT INTO DevCurcuitArea (DeviceID) values (?)", 1)
            For k As Integer = 1 To 40
                ui.Query("UPDATE DevCurcuitArea Set 回路" & k & "=? where DeviceID = ?", "True", 1)
                ui.Query("INSERT INTO CurcuitName (DeviceID,回路号,回路名称,回路属性) values (?,?,?,?)", 1, k, "回路" & k, If(k = 36, "Old", "空"))
            Next
            ui.Run(Sub() UiSession.Forms.frmMain.Show())
            gateway.ConnectClient(ui)
            ui.Run(Sub()
                       UiSession.Click(UiSession.Forms.frmMain.ToolStripButtonDeviceControl)
                       UiSession.Click(UiSession.Forms.FrmDeviceControl.Button1)
                   End Sub)
            ' The first save stops with a message naming row 36.
            Assert.True(ui.WaitFor(Function() ui.Messages.Contains("第36行属性名称已被更改请重新选择属性！")))
            ui.Run(Sub()
                       ' Row index 35 is circuit 36. 空 is a listed name, so the next save goes
                       ' through.
                       UiSession.Forms.FrmDeviceControl.DataGridView1.Rows(35).Cells(3).Value = "空"
                       UiSession.Click(UiSession.Forms.FrmDeviceControl.Button1)
                   End Sub)
            Assert.True(ui.WaitFor(Function() ui.Messages.Contains("保存成功！")))
            ' Lines keeps every line since the gateway started, so exactly three 04 frames means
            ' the stopped save sent none. At 16 attributes per frame, 40 circuits give blocks 0, 1
            ' and 2: circuits 1–16, 17–32 and 33–40.
            Assert.Equal({"0", "1", "2"}, gateway.Lines("<< 04").Select(Function(l) l.Split(" "c).First(Function(w) w.StartsWith("block=")).Substring(6)).OrderBy(Function(b) b))
        End Using
    End Sub

    ''' <summary>
    ''' Shows frmMain, connects it to the gateway and searches in FrmSearch. Once three devices are
    ''' found and Timer1 has stopped, ToolStripButton2 must bring frmMain's list to three rows.
    ''' </summary>
    Private Shared Sub SearchDevices(ByVal ui As UiSession, ByVal gateway As Gateway)
        ui.Run(Sub() UiSession.Forms.frmMain.Show())
        gateway.ConnectClient(ui)
        ui.Run(Sub()
                   UiSession.Forms.FrmSearch.Show()
                   UiSession.Click(UiSession.Forms.FrmSearch.ToolStripButton1)
               End Sub)
        Assert.True(ui.WaitFor(Function() UiSession.Forms.FrmSearch.DataGridView1.Rows.Count = 3 AndAlso Not UiSession.Forms.FrmSearch.Timer1.Enabled))
        ui.Run(Sub() UiSession.Click(UiSession.Forms.FrmSearch.ToolStripButton2))
        Assert.True(ui.WaitFor(Function() UiSession.Forms.frmMain.DataGridView1.Rows.Count = 3))
    End Sub
End Class
