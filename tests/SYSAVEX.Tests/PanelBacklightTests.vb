''' <summary>
''' Stores a host and two 智能面板 devices, opens FrmLEDBG and saves a backlight of 60. ComboBox1 lists
''' only the panels, as address and name, so index 1 is address 5. Button1 then sends 7A with param
''' 1 and value 60.
''' </summary>
Public Class PanelBacklightTests
    <Fact>
    Public Sub SaveSendsTheBacklightOfTheChosenPanel()
        Using gateway As New Gateway(), ui As New UiSession()
            ui.Query("INSERT INTO DeviceList (设备地址,设备编号,设备名称,日期,备注) values (?,?,?,?,?), (?,?,?,?,?), (?,?,?,?,?)",
                     1, &H1008, "主机设备", "", "", 3, &H3102, "智能面板", "", "", 5, &H3102, "智能面板", "", "")
            ui.Run(Sub() UiSession.Forms.frmMain.Show())
            gateway.ConnectClient(ui)
            ui.Run(Sub()
                       UiSession.Click(UiSession.Forms.frmMain.设置面板背光亮度ToolStripMenuItem)
                       Dim led = UiSession.Forms.FrmLEDBG
                       Assert.Equal({"3 智能面板", "5 智能面板"}, led.ComboBox1.Items.Cast(Of String)())
                       led.ComboBox1.SelectedIndex = 1
                       led.NumericUpDown1.Text = "60"
                       UiSession.Click(led.Button1)
                   End Sub)
            Assert.True(gateway.WaitLine("7A addr=5 param=1 (backlight) value=60"))
        End Using
    End Sub
End Class
