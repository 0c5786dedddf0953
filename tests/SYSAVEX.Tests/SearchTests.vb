''' <summary>
''' Drives a device search end to end against the gateway. The main window is shown and connected.
''' FrmSearch's first toolbar button starts the search and its second ends it. The devices found
''' must then reach the main window and the database. The asserts expect three devices, with eight,
''' four and two circuits.
''' </summary>
Public Class SearchTests
    <Fact>
    Public Sub SearchListsTheGatewayDevicesAndSaveStoresThem()
        Using gateway As New Gateway(), ui As New UiSession()
            ui.Run(Sub() UiSession.Forms.frmMain.Show())
            gateway.ConnectClient(ui)
            ui.Run(Sub()
                       UiSession.Forms.FrmSearch.Show()
                       UiSession.Click(UiSession.Forms.FrmSearch.ToolStripButton1)
                   End Sub)
            Assert.True(gateway.WaitLine("01 search start"))
            ' The grid fills as replies arrive, so it is polled until all three rows are there.
            Assert.True(ui.WaitFor(Function() UiSession.Forms.FrmSearch.DataGridView1.Rows.Count = 3))
            Assert.True(ui.WaitFor(Function() ui.Messages.Contains("搜索完成！")))
            ui.Run(Sub() UiSession.Click(UiSession.Forms.FrmSearch.ToolStripButton2))
            Assert.True(gateway.WaitLine("01 search end"))
            ui.Run(Sub()
                       Dim main = UiSession.Forms.frmMain
                       Assert.Equal(3, main.DataGridView1.Rows.Count)
                       Assert.Equal("智能面板", main.DataGridView1.Rows(2).Cells(3).Value)
                       Assert.Equal(3, main.TreeViewWGDev.Nodes.Count)
                       Assert.Equal(8, main.TreeViewWGDev.Nodes(0).Nodes.Count)
                   End Sub)
            Assert.Equal(3, ui.Query("select * from DeviceList").Count)
            Assert.Equal(8 + 4 + 2, ui.Query("select * from CurcuitName").Count)
        End Using
    End Sub
End Class
