Option Strict Off
Option Explicit On
Imports System
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

''' <summary>
''' Connects to a TCP server as a client, receives on a background thread, and rebuilds framed
''' messages from the byte stream into shared buffers. SocketConnectionServer opens the socket and
''' SocketCreateThread starts SocketThreadProcess. That thread queues each received chunk as a row
''' of TcpRevBuffer through rDataChange. StartRevEvt moves parsing onto the main form's thread,
''' where a byte state machine looks for &amp;HFE then &amp;H55, collects each frame into
''' SerialPortBuffer and sets TcpRevGetDataFlg when one completes. NetWorkDataStruct_Init must run
''' on the UI thread before the thread starts, and SocketClose clears SocketConnectState before
''' closing so the receive loop ends quietly.
''' </summary>
Module NetworkModule
    '################################################################
    '****************************************************************
    Public SocketHostIP As IPAddress
    Public SocketServerIPEndPoint As IPEndPoint
    ''' <summary>
    ''' Keeps the receive loop running; SocketClose or a failed send clears it, and the receive
    ''' thread's catch reads it to decide whether to report a drop.
    ''' </summary>
    Public SocketConnectState As Boolean = False
    Public Sockets As Socket

    Private CreateThread As Thread

    ''' <summary>
    ''' SerialPortBuffer has rows 0..50 and columns 0..130; SerialPortFrameBufCnt is the row being
    ''' filled and SerialPortBufferCnt the next column in it.
    ''' </summary>
    Public SerialPortDataSize As Integer = 130
    Public SerialPortFrameBufSize As Integer = 50
    Public SerialPortBufferCnt As Integer = 0
    Public SerialPortFrameBufCnt As Integer = 0
    Public SerialPortBuffer(SerialPortFrameBufSize, SerialPortDataSize) As Byte
    Public SerialPortSendBuffer(SerialPortDataSize) As Byte
    ''' <summary>
    ''' Parser state kept across chunks (0 waits for &amp;HFE, 1 expects &amp;H55, 2 collects frame
    ''' bytes), so a frame split over two receives is still joined.
    ''' </summary>
    Public SerialPortRevStatus As Integer = 0
    Public SerialPortSendDataType As Byte
    Public TcpSendBuffer(256) As Byte
    Public Const TcpRevByteSize As Short = 256
    ''' <summary>
    ''' One row of up to 257 bytes per Receive; TcpRevLen holds the last used index (count minus
    ''' one) and TcpRevFrmCnt the number of queued rows.
    ''' </summary>
    Public TcpRevFrmSize As Short = 50
    Public TcpRevBuffer(TcpRevFrmSize, TcpRevByteSize) As Byte
    Public TcpRevLen(TcpRevFrmSize) As Short
    Public TcpRevFrmCnt As Short = 0
    Public TcpRevGetDataFlg As Boolean = False

    ''' <summary>
    ''' The main window the receive side hands its data to. Read on a socket thread, the default
    ''' instance frmMain would be a new window of that thread, so it is kept here from the UI thread.
    ''' </summary>
    Private MainForm As frmMain

    Public Sub NetWorkDataStruct_Init()
        ' Must be called on the UI thread before SocketCreateThread; otherwise MainForm is Nothing
        ' and the first received chunk throws on the receive thread, ending it.
        MainForm = frmMain
    End Sub

    Public Sub SocketIsIP(ByVal IpNumber As String)
        Try
            ' On a bad address SocketHostIP keeps its previous value.
            SocketHostIP = IPAddress.Parse(IpNumber)
        Catch
            MessageBox.Show("输入的IP地址不合法！", "错误提示！")
        End Try
    End Sub

    Public Sub SocketConnectionServer(ByVal IpNumber As String, ByVal ioPort As String)
        '***************************************************************************************
        '*  IpAddress           -- the IP address of the host to be connected to
        '*  ioPort              -- the port number of the host to be connected to
        '***************************************************************************************
        Try
            SocketHostIP = IPAddress.Parse(IpNumber)
            ' A non-numeric port throws here and is reported by the same catch as a failed
            ' connect.
            SocketServerIPEndPoint = New IPEndPoint(SocketHostIP, Integer.Parse(ioPort))
            Sockets = New Socket(AddressFamily.InterNetwork, SocketType.Stream, ProtocolType.Tcp)
            Sockets.Connect(SocketServerIPEndPoint)
            SocketConnectState = True
        Catch ex As Exception
            MessageBox.Show("无法和远程主机端口建立连接！", "错误提示！")
            If Sockets IsNot Nothing Then Sockets.Close()
            SocketConnectState = False
        End Try
    End Sub

    Public Sub SocketCreateThread()
        Dim MethSocketThread As ThreadStart
        MethSocketThread = New ThreadStart(AddressOf SocketThreadProcess)
        CreateThread = New Thread(MethSocketThread)
        CreateThread.Start()
    End Sub

    Private Sub SocketThreadProcess()
        ' 257 bytes, indices 0 to TcpRevByteSize, matching one TcpRevBuffer row.
        Dim RevstrAry(TcpRevByteSize) As Byte
        Dim I As Short
        Try
            If Sockets.Connected Then
                Do While SocketConnectState
                    ' Receive gives 0 bytes once the gateway has closed the connection.
                    Dim RevCount As Integer = Sockets.Receive(RevstrAry, RevstrAry.Length, SocketFlags.None)
                    ' Raising the reset error lets the catch below end the thread the same way as
                    ' a broken connection.
                    If RevCount = 0 Then Throw New SocketException(10054)
                    ' Passes the last index, not the count: 10 bytes give len 9.
                    rDataChange(RevstrAry, RevCount - 1)
                    ' Clearing runs after rDataChange returns, and by then the UI-side parse has
                    ' finished because Control.Invoke blocks.
                    For I = 0 To RevstrAry.Length - 1
                        RevstrAry(I) = 0
                    Next
                Loop
            End If
        Catch ex As Exception
            ' SocketClose clears SocketConnectState before closing, so a requested close ends here
            ' silently and only an unexpected drop is reported.
            If SocketConnectState Then MsgBox("连接断开，请重新连接！", MsgBoxStyle.Information, "提示！")
        End Try
    End Sub

    Public Function rDataChange(ByVal NetRev() As Byte, ByVal len As Short)
        '***************************************************************************
        Dim I As Short
        Dim myHandle As myDelegate
        For I = 0 To len
            TcpRevBuffer(TcpRevFrmCnt, I) = NetRev(I)
        Next
        TcpRevLen(TcpRevFrmCnt) = len
        TcpRevFrmCnt = TcpRevFrmCnt + 1
        ' With the queue full the count stays at 50, so further chunks overwrite row 50 until the
        ' UI side drains the queue.
        If (TcpRevFrmCnt > TcpRevFrmSize) Then
            TcpRevFrmCnt = TcpRevFrmSize
        End If
        myHandle = New myDelegate(AddressOf StartRevEvt)
        ' Calls StartRevEvt synchronously on this thread; relaxed delegate conversion drops the
        ' UInteger argument, and StartRevEvt itself hops to the UI thread.
        myHandle.Invoke(0)
        Return 0
    End Function

    Delegate Sub myDelegate(ByVal myString As UInteger)
    Public Sub StartRevEvt()
        If MainForm.InvokeRequired Then
            Dim myHandle As myDelegate
            myHandle = New myDelegate(AddressOf StartRevEvt)
            ' Control.Invoke blocks the receive thread until the UI thread has parsed the queue.
            MainForm.Invoke(myHandle, 0UI)
        Else
            Dim RevData As Byte
            Dim I As Short
            Dim RevDataFlg As Boolean = False
            If TcpRevFrmCnt > 0 Then
                ' Parses row 0, the oldest chunk. The &HFE header is not stored, so column 0 holds
                ' &H55 and column 1 the length byte L.
                For I = 0 To TcpRevLen(0)
                    RevData = TcpRevBuffer(0, I)
                    If SerialPortRevStatus = 2 Then
                        SerialPortBuffer(SerialPortFrameBufCnt, SerialPortBufferCnt) = RevData
                        SerialPortBufferCnt = SerialPortBufferCnt + 1
                        ' A frame is done once L+1 bytes are stored: for L = 5, storing column 5
                        ' makes the count 6, which exceeds 5.
                        If SerialPortBufferCnt > SerialPortBuffer(SerialPortFrameBufCnt, 1) Then
                            SerialPortFrameBufCnt = SerialPortFrameBufCnt + 1
                            ' The row index stops at 49, so past that point new frames overwrite
                            ' row 49.
                            If (SerialPortFrameBufCnt >= (SerialPortFrameBufSize - 1)) Then SerialPortFrameBufCnt = SerialPortFrameBufSize - 1
                            SerialPortRevStatus = 0
                            RevDataFlg = True
                        Else
                            ' A frame that reaches 129 bytes without completing is dropped and the
                            ' parser looks for a new header.
                            If SerialPortBufferCnt >= (SerialPortDataSize - 1) Then
                                SerialPortRevStatus = 0
                            End If
                        End If
                    ElseIf SerialPortRevStatus = 1 Then
                        If RevData = &H55 Then
                            SerialPortRevStatus = 2
                            SerialPortBuffer(SerialPortFrameBufCnt, 0) = &H55
                            SerialPortBufferCnt = 1
                        Else
                            SerialPortRevStatus = 0
                        End If
                    Else
                        If RevData = &HFE Then
                            SerialPortRevStatus = 1
                        Else
                            SerialPortRevStatus = 0
                        End If
                    End If
                Next
                ' If this was the only chunk, the count drops to 0 and the next chunk simply
                ' rewrites row 0; otherwise RevDataProcess shifts the queue.
                TcpRevFrmCnt = TcpRevFrmCnt - 1
                Call RevDataProcess()
            End If
            If RevDataFlg = True Then
                RevDataFlg = False : TcpRevGetDataFlg = True
            End If
        End If
    End Sub

    Sub RevDataProcess()
        Dim RevData As Byte
        Dim I, J As Integer
        If TcpRevFrmCnt > 0 Then
            ' Shifts every row up by one, discarding the chunk just parsed, so the next chunk is
            ' again in row 0.
            For I = 0 To TcpRevFrmCnt
                For J = 0 To TcpRevByteSize
                    TcpRevBuffer(I, J) = TcpRevBuffer(I + 1, J)
                Next
                TcpRevLen(I) = TcpRevLen(I + 1)
            Next
            Dim RevDataFlg As Boolean = False
            If TcpRevFrmCnt > 0 Then
                For I = 0 To TcpRevLen(0)
                    RevData = TcpRevBuffer(0, I)
                    If SerialPortRevStatus = 2 Then
                        SerialPortBuffer(SerialPortFrameBufCnt, SerialPortBufferCnt) = RevData
                        SerialPortBufferCnt = SerialPortBufferCnt + 1
                        If SerialPortBufferCnt > SerialPortBuffer(SerialPortFrameBufCnt, 1) Then
                            SerialPortFrameBufCnt = SerialPortFrameBufCnt + 1
                            If (SerialPortFrameBufCnt >= (SerialPortFrameBufSize - 1)) Then SerialPortFrameBufCnt = SerialPortFrameBufSize - 1
                            SerialPortRevStatus = 0
                            RevDataFlg = True
                        Else
                            If SerialPortBufferCnt >= (SerialPortDataSize - 1) Then
                                SerialPortRevStatus = 0
                            End If
                        End If
                    ElseIf SerialPortRevStatus = 1 Then
                        If RevData = &H55 Then
                            SerialPortRevStatus = 2
                            SerialPortBuffer(SerialPortFrameBufCnt, 0) = &H55
                            SerialPortBufferCnt = 1
                        Else
                            SerialPortRevStatus = 0
                        End If
                    Else
                        If RevData = &HFE Then
                            SerialPortRevStatus = 1
                        Else
                            SerialPortRevStatus = 0
                        End If
                    End If
                Next
                TcpRevFrmCnt = TcpRevFrmCnt - 1
                ' Recurses once per remaining chunk until the queue is empty.
                Call RevDataProcess()
                If RevDataFlg = True Then
                    RevDataFlg = False : TcpRevGetDataFlg = True
                End If
            End If
        End If
    End Sub

    Public Sub SocketSend(ByVal NetDataCmd() As Byte, ByVal len As Integer)
        Dim I As Short
        ' len is the last index, so len+1 bytes are copied and sent.
        For I = 0 To len
            TcpSendBuffer(I) = NetDataCmd(I)
        Next
        Try
            ' When FrmNet's mode box holds the text compared here, data go through
            ' FrmNet.ServerSocketSend instead of this module's client socket.
            If FrmNet.ComboBoxMode.Text = "服务器" Then
                FrmNet.ServerSocketSend(NetDataCmd, len)
            Else
                '***Socket
                Sockets.Send(NetDataCmd, len + 1, SocketFlags.None)
            End If
        Catch ex As Exception
            ' Clearing the state also stops the receive loop after its current Receive.
            SocketConnectState = False
            MessageBox.Show("数据发送错误！", "错误提示！")
        End Try
    End Sub

    Public Sub SocketClose()
        If SocketConnectState Then
            Try
                ' Cleared before Close so the receive thread's catch shows no message.
                SocketConnectState = False
                Sockets.Close()
                ' The closed socket ends the receive thread by itself; Mono can crash on aborting a
                ' thread that is ending, so it is aborted only when it does not end.
                If Not CreateThread.Join(1000) Then CreateThread.Abort()
            Catch ex As Exception
                MessageBox.Show("服务器程序可能不存在！", "错误提示！")
            End Try
        End If
        ' Runs even when the socket was never connected, leaving the state false either way.
        SocketConnectState = False
    End Sub

    '##############################################################################
End Module
