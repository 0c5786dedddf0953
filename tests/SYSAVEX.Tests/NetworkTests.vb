''' <summary>
''' Runs the FrmNet dialog in client and server mode. frmMain's toolbar button shows FrmNet as a
''' modal dialog, so work inside the dialog is queued with ui.DoWhen before the click that opens it,
''' and OpenNetDialog wraps that order. Client mode saves IP, port and mode in SaveIp, and its
''' button turns from 连接 to 断开. Server mode lists each connected client in FrmNet's grid and drops
''' it when the client goes away or resets.
''' </summary>
Public Class NetworkTests
    Private Shared Sub OpenNetDialog(ByVal ui As UiSession, ByVal mode As String, ByVal ip As String, ByVal port As Integer, ByVal press As Func(Of FrmNet, Button))
        ' The action is queued before the toolbar click below, because the dialog that click opens
        ' is modal.
        ui.DoWhen(Function() UiSession.Forms.FrmNet.Visible,
                  Sub()
                      Dim net = UiSession.Forms.FrmNet
                      net.ComboBoxMode.SelectedItem = mode
                      net.TextBoxIP.Text = ip
                      net.TextBoxIPProt.Text = CStr(port)
                      UiSession.Click(press(net))
                      If net.Visible Then net.Hide() ' Left open only when 连接 failed.
                  End Sub)
        ui.Run(Sub() UiSession.Click(UiSession.Forms.frmMain.ToolStripButtonNet))
    End Sub

    <Fact>
    Public Sub ClientModeConnectsSavesTheSettingsAndDisconnects()
        Using gateway As New Gateway(), ui As New UiSession()
            ui.Run(Sub() UiSession.Forms.frmMain.Show())
            ' As the toolbar button opens it: 连接 alone ends the modal dialog.
            OpenNetDialog(ui, "客户端", "127.0.0.1", gateway.Port, Function(net) net.ButtonNet)
            Assert.True(gateway.WaitLine("connected"))
            Assert.False(ui.Run(Function() UiSession.Forms.FrmNet.Visible))
            Assert.True(ui.Run(Function() UiSession.Forms.frmMain.Enabled), "the main window takes no input after 连接")
            Assert.Equal("连接成功", ui.Run(Function() UiSession.Forms.frmMain.ToolStripStatusLabel4.Text))
            ' SaveIp holds a single row: the IP, the port as text, and the mode.
            Assert.Equal({"127.0.0.1", CStr(gateway.Port), "客户端"}, ui.Query("select * from SaveIp").Single())

            ' Opened again, the same dialog offers 断开, which closes the connection.
            ui.DoWhen(Function() UiSession.Forms.FrmNet.Visible,
                      Sub()
                          Dim net = UiSession.Forms.FrmNet
                          Assert.Equal("断开", net.ButtonNet.Text)
                          UiSession.Click(net.ButtonNet)
                          net.Close()
                      End Sub)
            ui.Run(Sub() UiSession.Click(UiSession.Forms.frmMain.ToolStripButtonNet))
            Assert.True(gateway.WaitLine("connection closed"))
            ' SocketConnectState is false once 断开 has closed the socket.
            Assert.False(SocketConnectState)

            ' A new dialog, as at the next start, shows the saved settings.
            ui.Run(Sub() UiSession.Forms.FrmNet.Dispose())
            ' The old form is disposed, so this new instance must load its fields from SaveIp.
            Assert.Equal({"127.0.0.1", CStr(gateway.Port), "客户端"}, ui.Run(Function()
                                                                                 Dim net = UiSession.Forms.FrmNet
                                                                                 net.Show()
                                                                                 Return {net.TextBoxIP.Text, net.TextBoxIPProt.Text, net.ComboBoxMode.Text}
                                                                             End Function))
        End Using
    End Sub

    <Fact>
    Public Sub ABadAddressIsRefused()
        Using ui As New UiSession()
            ui.Run(Sub() UiSession.Forms.frmMain.Show())
            ' 300 is out of range for an IPv4 octet. No gateway is needed, and SocketConnectState
            ' stays false.
            OpenNetDialog(ui, "客户端", "300.1.2.3", 5012, Function(net) net.ButtonNet)
            Assert.True(ui.WaitFor(Function() ui.Messages.Contains("输入的IP地址不合法！")))
            Assert.False(SocketConnectState)
        End Using
    End Sub

    <Fact>
    Public Sub ServerModeListensAndSearchesThroughTheGatewayThatConnects()
        Using ui As New UiSession()
            ' FreePort gives a port that was free a moment ago; the program listens on it, and the
            ' gateway process dials it.
            Dim port As Integer = Gateway.FreePort()
            ui.Run(Sub() UiSession.Forms.frmMain.Show())
            ' The dialog stays open while the gateway connects, as a user watches it listed there.
            ui.DoWhen(Function() True, Sub() UiSession.Click(UiSession.Forms.frmMain.ToolStripButtonNet))
            ' The always-true DoWhen clicks without waiting for the modal dialog, so the test
            ' waits here until FrmNet is shown.
            Assert.True(ui.WaitFor(Function() UiSession.Forms.FrmNet.Visible))
            ui.Run(Sub()
                       Dim net = UiSession.Forms.FrmNet
                       net.ComboBoxMode.SelectedItem = "服务器"
                       ' A port that is not a number ends the attempt, and 监听 is offered again.
                       net.TextBoxIPProt.Text = "80a"
                       UiSession.Click(net.ButtonServer)
                       Assert.Equal("监听", net.ButtonServer.Text)
                       Assert.Equal("异常", UiSession.Forms.frmMain.ToolStripStatusLabel4.Text)
                       net.TextBoxIPProt.Text = CStr(port)
                       UiSession.Click(net.ButtonServer)
                   End Sub)
            ' A valid port sets the status label to 监听.
            Assert.Equal("监听", ui.Run(Function() UiSession.Forms.frmMain.ToolStripStatusLabel4.Text))
            ' In connect mode, the gateway dials the program's port and shows up as one row in
            ' FrmNet's grid.
            Using gateway As New Gateway("connect", port)
                Assert.True(ui.WaitFor(Function() UiSession.Forms.FrmNet.DataGridView1.Rows.Count = 1))
                ui.Run(Sub() UiSession.Forms.FrmNet.Hide())
                ui.Run(Sub()
                           UiSession.Forms.FrmSearch.Show()
                           UiSession.Click(UiSession.Forms.FrmSearch.ToolStripButton1)
                       End Sub)
                Assert.True(gateway.WaitLine("01 search start"))
                ' On failure, the message carries every gateway line, joined with |.
                Assert.True(ui.WaitFor(Function() UiSession.Forms.FrmSearch.DataGridView1.Rows.Count = 3), String.Join("|", gateway.Lines()))
            End Using
            ' Leaving the Using block kills the gateway process, so its client row must go.
            Assert.True(ui.WaitFor(Function() UiSession.Forms.FrmNet.DataGridView1.Rows.Count = 0))

            ' A client that resets its connection is dropped from the list.
            Dim client As New System.Net.Sockets.TcpClient("127.0.0.1", port)
            ' A plain TcpClient is listed as a client too.
            Assert.True(ui.WaitFor(Function() UiSession.Forms.FrmNet.DataGridView1.Rows.Count = 1))
            ' Linger on with a zero timeout makes Close reset the connection rather than close it
            ' gracefully. That must still remove the row and empty m_aryClients.
            client.LingerState = New System.Net.Sockets.LingerOption(True, 0)
            client.Close()
            Assert.True(ui.WaitFor(Function() UiSession.Forms.FrmNet.DataGridView1.Rows.Count = 0))
            Assert.Equal(0, ui.Run(Function() UiSession.Forms.FrmNet.m_aryClients.Count))
        End Using
    End Sub
End Class
