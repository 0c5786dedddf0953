Imports System.Diagnostics
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

''' <summary>
''' Starts the gateway stand-in (stubs/SBusGateway) on 127.0.0.1 and keeps the lines it prints, so a
''' test can see the frames the program sent ("&lt;&lt; …") and the replies it got ("&gt;&gt; …").
''' </summary>
Friend NotInheritable Class Gateway
    Implements IDisposable

    Public ReadOnly Port As Integer
    Private ReadOnly process As Process
    Private ReadOnly printed As New List(Of String)

    ''' <param name="mode">"listen" (the program connects in client mode) or "connect" (to the program's 监听 on port).</param>
    Public Sub New(Optional ByVal mode As String = "listen", Optional ByVal serverPort As Integer = 0)
        Port = If(serverPort = 0, FreePort(), serverPort)
        Dim exe As String = Path.Combine(Path.GetDirectoryName(GetType(Gateway).Assembly.Location), "SBusGateway.exe")
        Dim args As String = If(mode = "listen", "listen " & Port, "connect 127.0.0.1 " & Port)
        process = New Process With {.StartInfo = New ProcessStartInfo("mono", """" & exe & """ " & args) With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .StandardOutputEncoding = New System.Text.UTF8Encoding(False)}}
        AddHandler process.OutputDataReceived, Sub(sender, e)
                                                   If e.Data IsNot Nothing Then SyncLock printed : printed.Add(e.Data) : End SyncLock
                                               End Sub
        process.Start()
        process.BeginOutputReadLine()
        If mode = "listen" Then Assert.True(WaitLine("listening on"), "the gateway stand-in did not start")
    End Sub

    Public Shared Function FreePort() As Integer
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Dim result As Integer = CType(listener.LocalEndpoint, IPEndPoint).Port
        listener.Stop()
        Return result
    End Function

    ''' <summary>Every line printed so far that starts with prefix.</summary>
    Public Function Lines(Optional ByVal prefix As String = "") As List(Of String)
        SyncLock printed
            Return printed.Where(Function(l) l.StartsWith(prefix)).ToList()
        End SyncLock
    End Function

    Public Function WaitLine(ByVal part As String, Optional ByVal count As Integer = 1, Optional ByVal seconds As Integer = 10) As Boolean
        Dim deadline As DateTime = DateTime.Now.AddSeconds(seconds)
        Do
            If Lines().Where(Function(l) l.Contains(part)).Count() >= count Then Return True
            Thread.Sleep(50)
        Loop While DateTime.Now < deadline
        Return False
    End Function

    ''' <summary>Connects the program to this stand-in the way a user does: 网络设置, 客户端, IP, port, 连接.</summary>
    Public Sub ConnectClient(ByVal ui As UiSession)
        ui.Run(Sub()
                   Dim net = UiSession.Forms.FrmNet
                   net.ComboBoxMode.Text = "客户端"
                   net.TextBoxIP.Text = "127.0.0.1"
                   net.TextBoxIPProt.Text = CStr(Port)
                   UiSession.Click(net.ButtonNet)
               End Sub)
        Assert.True(WaitLine("connected"), "the program did not connect")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            process.Kill()
        Catch ex As InvalidOperationException
        End Try
        process.WaitForExit(5000)
    End Sub
End Class
