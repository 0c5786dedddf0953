Imports System.Net
Imports System.Net.Sockets

''' <summary>
''' Checks how Data_Send builds frames, how the receiver joins split frames and checks their
''' checksum, and frmMain's hex and device-number conversions.
''' </summary>
Public Class ProtocolTests
    ''' <summary>Connects the program through 连接 to a socket of the test's own that plays the gateway byte by byte.</summary>
    Friend Shared Function ConnectRawPeer(ByVal ui As UiSession) As Socket
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        ui.Run(Sub()
                   UiSession.Forms.frmMain.Show()
                   Dim net = UiSession.Forms.FrmNet
                   net.ComboBoxMode.Text = "客户端"
                   net.TextBoxIP.Text = "127.0.0.1"
                   net.TextBoxIPProt.Text = CStr(CType(listener.LocalEndpoint, IPEndPoint).Port)
                   UiSession.Click(net.ButtonNet)
               End Sub)
        ' AcceptSocket blocks until the connection started by the click above arrives.
        Dim peer As Socket = listener.AcceptSocket()
        ' Stopping the listener leaves the accepted socket open.
        listener.Stop()
        ' With this timeout, a frame that never comes makes Receive throw after 5 seconds instead
        ' of blocking the test.
        peer.ReceiveTimeout = 5000
        Return peer
    End Function

    <Fact>
    Public Sub DataSendFramesWithLengthAndChecksum()
        Using ui As New UiSession()
            Dim peer As Socket = ConnectRawPeer(ui)
            ui.Run(Sub()
                       ' Only bytes 4 to 9 are set here. The frame below shows that Data_Send
                       ' fills the header bytes 0 to 3 and the checksum.
                       SerialPortSendBuffer(4) = &H12
                       SerialPortSendBuffer(5) = &H80
                       SerialPortSendBuffer(6) = &H80
                       SerialPortSendBuffer(7) = 1
                       SerialPortSendBuffer(8) = 2
                       SerialPortSendBuffer(9) = 0
                       UiSession.Forms.frmMain.Data_Send(10)
                   End Sub)
            Dim frame(10) As Byte
            Assert.Equal(11, peer.Receive(frame))
            ' Data_Send(10) sends 11 bytes: FE, 55, a length of 9 (total minus 2), a 0, the six
            ' payload bytes, then at index 10 the XOR of bytes 1 to 9. The two &H80 bytes cancel
            ' and the zeros add nothing, so only 55, 9, 12, 1 and 2 appear in the expected
            ' checksum.
            Assert.Equal(New Byte() {&HFE, &H55, 9, 0, &H12, &H80, &H80, 1, 2, 0, &H55 Xor 9 Xor &H12 Xor 1 Xor 2}, frame)
            peer.Close()
        End Using
    End Sub

    <Fact>
    Public Sub DataSendWithoutAConnectionAsksForOneAndClearsTheBusyFlag()
        Using ui As New UiSession()
            ui.Run(Sub()
                       UiSession.Forms.frmMain.Show()
                       ' The bar is made visible first, so its hiding proves Data_Send cleared the
                       ' busy state.
                       UiSession.Forms.frmMain.ToolStripProgressBar1.Visible = True
                       UiSession.Forms.frmMain.Data_Send(5)
                       Assert.False(UiSession.Forms.frmMain.ToolStripProgressBar1.Visible)
                   End Sub)
            Assert.Contains("请接连网络端口", ui.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub ReceiverJoinsAFrameSplitAcrossReadsAndDropsABadChecksum()
        Using ui As New UiSession()
            Dim peer As Socket = ConnectRawPeer(ui)
            ui.Run(Sub() UiSession.Forms.FrmSearch.Show())
            ' An 81 reply: device 7, number &H2004, version 2024-01-15.
            Dim reply As Byte() = {&HFE, &H55, 12, 0, &H81, 0, 7, &H20, 4, &H20, &H24, 1, &H15, 0}
            ' Builds the checksum by the same rule, XOR of bytes 1 to 12, into the last byte,
            ' which starts at zero.
            For i As Integer = 1 To 12
                reply(13) = reply(13) Xor reply(i)
            Next
            ' The bad copy changes the address byte but keeps the old checksum, so it must be
            ' dropped.
            Dim bad As Byte() = CType(reply.Clone(), Byte())
            bad(6) = 8
            peer.Send(bad)
            Threading.Thread.Sleep(300)
            ' The good frame arrives as 6 bytes and then 8; the pauses make separate reads likely.
            peer.Send(reply, 0, 6, SocketFlags.None)
            Threading.Thread.Sleep(300)
            peer.Send(reply, 6, 8, SocketFlags.None)
            Assert.True(ui.WaitFor(Function() UiSession.Forms.FrmSearch.DataGridView1.Rows.Count > 0))
            ' Waiting again gives a second row time to appear before the check that there is
            ' exactly one.
            Threading.Thread.Sleep(300)
            ui.Run(Sub()
                       Dim grid = UiSession.Forms.FrmSearch.DataGridView1
                       Assert.Equal(1, grid.Rows.Count)
                       ' The address cell holds a Byte, so the expected value is CByte(7).
                       Assert.Equal(CByte(7), grid.Rows(0).Cells(1).Value)
                       Assert.Equal("模块设备", grid.Rows(0).Cells(3).Value)
                       Assert.Equal("2024-01-15", grid.Rows(0).Cells(4).Value)
                   End Sub)
            peer.Close()
        End Using
    End Sub

    <Fact>
    Public Sub HexStringsAndDeviceNumbersConvert()
        Using ui As New UiSession()
            ui.Run(Sub()
                       Dim main = UiSession.Forms.frmMain
                       Dim bytes(2) As Byte
                       ' Digits pair into bytes whatever the case of the letters.
                       main.StringToHexArray("0A1b2C", bytes)
                       Assert.Equal(New Byte() {&HA, &H1B, &H2C}, bytes)
                       Dim odd(1) As Byte
                       ' With an odd digit count the last digit stands alone, so "ABC" gives AB
                       ' and 0C.
                       main.StringToHexArray("ABC", odd)
                       Assert.Equal(New Byte() {&HAB, &HC}, odd)

                       Dim name As String = "", inputs As Integer, outputs As Integer
                       ' &H3102 gives 智能面板 with counts 4 and 2; an unknown number such as &H5001
                       ' gives a single space; and the reverse call turns 智能面板, 4, 2 back into
                       ' &H3102.
                       main.DeviceNumberToDeviceTypeName(&H3102, name, inputs, outputs)
                       Assert.Equal(("智能面板", 4, 2), (name, inputs, outputs))
                       main.DeviceNumberToDeviceTypeName(&H5001, name, inputs, outputs)
                       Assert.Equal(" ", name)
                       Assert.Equal(&H3102, main.DeviceTypeToDeviceNumber("智能面板", 4, 2))
                   End Sub)
        End Using
    End Sub
End Class
