''' <summary>
''' Fills frmMain's add-device dialog on the UI thread through UiSession, then checks the form and,
''' after Run returns, the DeviceList and CurcuitName rows through ui.Query. The stored device
''' number packs the type into bits 12 and up, the key count into bits 6 to 11 and the circuit count
''' into the low six bits: 智能面板 (3), 4 keys and 2 circuits give &amp;H3000 + 4*64 + 2 = &amp;H3102.
''' </summary>
Public Class AddDeviceTests
    <Fact>
    Public Sub AddedDeviceIsStoredAsASearchedOne()
        Using ui As New UiSession()
            ui.Run(Sub()
                       Dim main = UiSession.Forms.frmMain
                       main.Show()
                       UiSession.Click(main.添加设备ToolStripMenuItem)
                       Dim add = UiSession.Forms.FrmAddDevice
                       add.TextBox1.Text = "7"
                       add.ComboBox1.Text = "智能面板"
                       ' Typed, not stepped: Mono's NumericUpDown keeps its old Value for typed text.
                       add.NumericUpDown1.Text = "4"
                       add.NumericUpDown2.Text = "2"
                       UiSession.Click(add.Button1)
                       Assert.Equal(1, main.DataGridView1.Rows.Count)
                       Assert.Equal("7 智能面板", main.TreeViewWGDev.Nodes(0).Text)
                       Assert.Equal("回路号:2 区域:0#回路2", main.TreeViewWGDev.Nodes(0).Nodes(1).Text)
                       ' A device added by hand must not also appear in the search dialog's grid.
                       Assert.Equal(0, UiSession.Forms.FrmSearch.DataGridView1.Rows.Count)
                   End Sub)
            Dim device = ui.Query("select 设备地址,设备编号,设备名称 from DeviceList").Single()
            ' Integer columns come back as Long, so the expected values are written as Long.
            Assert.Equal({7L, CLng(&H3102), "智能面板"}, device)
            Assert.Equal(2, ui.Query("select * from CurcuitName").Count)
        End Using
    End Sub

    <Fact>
    Public Sub EmptyOrNonNumericAddressIsRefused()
        Using ui As New UiSession()
            ui.Run(Sub()
                       UiSession.Forms.frmMain.Show()
                       UiSession.Click(UiSession.Forms.frmMain.添加设备ToolStripMenuItem)
                       UiSession.Click(UiSession.Forms.FrmAddDevice.Button1)
                       UiSession.Forms.FrmAddDevice.TextBox1.Text = "a1"
                       UiSession.Click(UiSession.Forms.FrmAddDevice.Button1)
                   End Sub)
            Assert.Empty(ui.Query("select * from DeviceList"))
        End Using
    End Sub
End Class
