Imports System.Reflection

Public Class UpgradeTests
    ''' <summary>
    ''' Opens the upgrade list from the main window's toolbar and starts the MAC query with Button6.
    ''' It then waits until the list holds the expected number of rows, since they arrive with the
    ''' gateway's replies.
    ''' </summary>
    Private Shared Sub OpenMacList(ByVal ui As UiSession, ByVal rows As Integer)
        ui.Run(Sub()
                   UiSession.Click(UiSession.Forms.frmMain.ToolStripButtonUpdata)
                   UiSession.Click(UiSession.Forms.FrmDeviceMacTestSet.Button6)
               End Sub)
        Assert.True(ui.WaitFor(Function() UiSession.Forms.FrmDeviceMacTestSet.DataGridView1.Rows.Count = rows))
    End Sub

    ''' <summary>Picks a file in FrmUpdata's open dialog as a user does: its name typed, then 打开.</summary>
    Private Shared Sub ChooseFile(ByVal ui As UiSession, ByVal file As String)
        ' The dialog is fetched on the UI thread but set up from the test thread before it is
        ' shown.
        Dim dialog As OpenFileDialog = ui.Run(Function() UiSession.Forms.FrmUpdata.OpenFileDialog1)
        ' Mono's dialog opens in ~/Desktop, which a test machine lacks.
        dialog.InitialDirectory = ui.Folder
        ' Reads a private field of FileDialog by name; the dialog's form, name box and open button
        ' are reached this way so that it can be driven without a user.
        Dim field = Function(name As String) GetType(FileDialog).GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(dialog)
        Dim shown = Function() field("form") IsNot Nothing AndAlso CType(field("form"), Form).Visible
        ' Waits for any earlier dialog to close, so that the one shown next is the new one.
        Assert.True(ui.WaitFor(Function() Not shown()))
        ' Clicking Buttonopen shows the dialog and stays in it, so the click is posted through
        ' DoWhen; Run would wait for it to return.
        ui.DoWhen(Function() True, Sub() UiSession.Click(UiSession.Forms.FrmUpdata.Buttonopen))
        Assert.True(ui.WaitFor(shown))
        ' The dialog may still be setting itself up when first seen: the name is typed again until it takes.
        Assert.True(ui.WaitFor(Function()
                                   If shown() Then
                                       CType(field("fileNameComboBox"), ComboBox).Text = file
                                       CType(field("openSaveButton"), Button).PerformClick()
                                   End If
                                   ' True once the dialog has closed, which ends the wait.
                                   Return Not shown()
                               End Function))
    End Sub

    <Fact>
    Public Sub MacQueryListsDevicesAndANewAddressAddsTheDevice()
        Using gateway As New Gateway(), ui As New UiSession()
            ui.Run(Sub() UiSession.Forms.frmMain.Show())
            gateway.ConnectClient(ui)
            ' Before any device is listed, 保存 has no row to save.
            ui.Run(Sub()
                       UiSession.Click(UiSession.Forms.frmMain.ToolStripButtonUpdata)
                       UiSession.Click(UiSession.Forms.FrmDeviceMacTestSet.Button1)
                   End Sub)
            ' The gateway answers the query with three devices.
            OpenMacList(ui, 3)
            Assert.True(gateway.WaitLine("B3 FF start MAC query"))
            ui.Run(Sub()
                       Dim grid = UiSession.Forms.FrmDeviceMacTestSet.DataGridView1
                       ' Columns 1 to 5 of the third device hold its MAC, address, device number,
                       ' type name and date.
                       Assert.Equal({"0A0B0C0D0E0F101112130003", "3", "12546", "智能面板", "2024-03-01"},
                                    {1, 2, 3, 4, 5}.Select(Function(c) CStr(grid.Rows(2).Cells(c).Value)))
                       grid.Rows(2).Cells(2).Value = 9
                       grid.Rows(2).Cells(8).Value = "lobby"
                       ' The current cell picks the row that Button1 saves.
                       grid.CurrentCell = grid.Rows(2).Cells(2)
                       UiSession.Click(UiSession.Forms.FrmDeviceMacTestSet.Button1)
                       Dim main = UiSession.Forms.frmMain
                       ' The address comes back in the main grid as a Long, hence 9L.
                       Assert.Equal(9L, main.DataGridView1.Rows(0).Cells(1).Value)
                       Assert.Equal("lobby", main.DataGridView1.Rows(0).Cells(6).Value)
                   End Sub)
            Assert.True(gateway.WaitLine("B3 01 set address mac=0A0B0C0D0E0F101112130003 addr=9"))
            Assert.Equal("lobby", ui.Query("select 备注 from DeviceList where 设备地址 = ?", 9).Single()(0))

            ' A device whose remark cell is empty is added with an empty remark.
            ui.Run(Sub()
                       Dim grid = UiSession.Forms.FrmDeviceMacTestSet.DataGridView1
                       grid.Rows(1).Cells(2).Value = 8
                       grid.CurrentCell = grid.Rows(1).Cells(2)
                       UiSession.Click(UiSession.Forms.FrmDeviceMacTestSet.Button1)
                   End Sub)
            Assert.True(gateway.WaitLine("B3 01 set address mac=0A0B0C0D0E0F101112130002 addr=8"))
            Assert.Equal("", ui.Query("select 备注 from DeviceList where 设备地址 = ?", 8).Single()(0))

            ' Column 7 of a row sends the blink command for that device's MAC.
            ui.Run(Sub() UiSession.ClickCell(UiSession.Forms.FrmDeviceMacTestSet.DataGridView1, 2, 7))
            Assert.True(gateway.WaitLine("B3 06 blink mac=0A0B0C0D0E0F101112130003 flag=1"))
        End Using
    End Sub

    <Fact>
    Public Sub FirmwareGoesOutInAcknowledgedPacketsAfterTheBootloader()
        Using gateway As New Gateway(), ui As New UiSession()
            Dim firmware As String = Path.Combine(ui.Folder, "fw.bin")
            ' 2500 bytes in a repeating 0 to 250 pattern; the total is checked in the gateway log
            ' below.
            File.WriteAllBytes(firmware, Enumerable.Range(0, 2500).Select(Function(i) CByte(i Mod 251)).ToArray())
            ' A file that is not .bin, so that it is rejected before the real one is picked.
            File.WriteAllText(Path.Combine(ui.Folder, "fw.txt"), "not firmware")
            ui.Run(Sub() UiSession.Forms.frmMain.Show())
            gateway.ConnectClient(ui)
            OpenMacList(ui, 3)
            ' Column 6 of the second device starts its upgrade, which sends B3 05 to the gateway.
            ui.Run(Sub() UiSession.ClickCell(UiSession.Forms.FrmDeviceMacTestSet.DataGridView1, 1, 6))
            Assert.True(gateway.WaitLine("B3 05"))

            ChooseFile(ui, Path.Combine(ui.Folder, "fw.txt"))
            Assert.True(ui.WaitFor(Function() ui.Messages.Contains("请选择.bin的下载文件！")))
            ' The rejected file leaves the path box empty.
            Assert.Equal("", ui.Run(Function() UiSession.Forms.FrmUpdata.TextBoxdir.Text))
            ChooseFile(ui, firmware)
            Assert.True(ui.WaitFor(Function() UiSession.Forms.FrmUpdata.TextBoxdir.Text = firmware))

            ui.Run(Sub() UiSession.Click(UiSession.Forms.FrmUpdata.Buttonbootloader))
            Assert.True(gateway.WaitLine("EE 04"))
            ' Waiting for Buttonsend to be enabled keeps the send from starting before the
            ' bootloader step.
            Assert.True(ui.WaitFor(Function() UiSession.Forms.FrmUpdata.Buttonsend.Enabled))
            Assert.True(gateway.WaitLine("EE FF"))
            ui.Run(Sub() UiSession.Forms.FrmUpdata.Buttonsend.PerformClick())
            ' Sending 2500 bytes takes longer, so these waits get 15 seconds.
            Assert.True(gateway.WaitLine("total 2500", seconds:=15))
            Assert.True(gateway.WaitLine("EE 03", seconds:=15))
            ' The 2500 bytes go out in exactly three logged packets.
            Assert.Equal(3, gateway.Lines("<< firmware packet").Count)
            Assert.Contains("发送完成", ui.Run(Function() UiSession.Forms.FrmUpdata.TextBoxrcv.Text))
        End Using
    End Sub

    <Fact>
    Public Sub WithoutAnAcknowledgementTheUpgradeFails()
        ' There is no Gateway here: the client is connected to a raw peer from ProtocolTests, and
        ' no acknowledgement is expected from it.
        Using ui As New UiSession()
            Dim firmware As String = Path.Combine(ui.Folder, "fw.bin")
            File.WriteAllBytes(firmware, New Byte(1999) {})
            Dim peer = ProtocolTests.ConnectRawPeer(ui)
            ui.Run(Sub()
                       ' With no MAC query, the device row is added by hand in the columns the
                       ' query would fill.
                       UiSession.Forms.FrmDeviceMacTestSet.DataGridView1.Rows.Add("1", "0A0B0C0D0E0F101112130001", "1", "4104", "主机设备", "2024-01-15")
                       UiSession.ClickCell(UiSession.Forms.FrmDeviceMacTestSet.DataGridView1, 0, 6)
                   End Sub)
            ChooseFile(ui, firmware)
            ui.Run(Sub() UiSession.Click(UiSession.Forms.FrmUpdata.Buttonbootloader))
            Assert.True(ui.WaitFor(Function() UiSession.Forms.FrmUpdata.Buttonsend.Enabled))
            ui.Run(Sub() UiSession.Forms.FrmUpdata.Buttonsend.PerformClick())
            ' The failure message must appear within 10 seconds, since nothing acknowledges the
            ' packets.
            Assert.True(ui.WaitFor(Function() UiSession.Forms.FrmUpdata.TextBoxrcv.Text.Contains("更新失败！"), 10))
            peer.Close()
        End Using
    End Sub
End Class
