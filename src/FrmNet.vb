' Runs the TCP side of the program, either as a client through the Socket helper routines or as a
' listening server, and keeps the IP, port and mode in the SaveIp table, which SaveIpAddr writes
' and FrmNet_Load reads back. In server mode, ButtonServer_Click binds a socket and starts an
' asynchronous accept. OnAccepted records each client in m_aryClients and the grid, then starts a
' receive chain in ReadCallback. ReadCallback hands received bytes to rDataChange on the UI thread
' and drops the client when it closes. ServerSocketSend sends to every client in the list. The
' buttons' captions double as state: "断开" means the connection or listener is active.
Imports System.Data.OleDb
Imports System.Net
Imports System.Net.Sockets
Imports System.Text


Partial Public Class FrmNet
    ''' <summary>
    ''' Holds every accepted client socket. ServerSocketSend writes to each one, and ReadCallback
    ''' removes one once its peer closes. Socket threads change it while the UI thread sends, so
    ''' it is synchronized and enumerated under its lock.
    ''' </summary>
    Public m_aryClients As ArrayList = ArrayList.Synchronized(New ArrayList)
    Public mServer As Socket             '定义服务器

    ''' <summary>
    ''' Per-client receive state, carried through BeginReceive as AsyncState so that each completion
    ''' finds its socket, buffer and name without a lookup.
    ''' </summary>
    Public Class StateObject
        Public workSocket As Socket = Nothing
        Public Const BufferSize As Integer = 256
        ''' <summary>
        ''' A VB array bound is the last index, so this holds 257 bytes; receives ask for at most
        ''' BufferSize (256), which leaves the last byte unused.
        ''' </summary>
        Public buffer(BufferSize) As Byte
        Public sb As New StringBuilder
        ''' <summary>The client's address as listed, kept because a reset socket no longer gives it.</summary>
        Public RemoteName As String
    End Class


    '保存参数到数据库
    Public Sub SaveIpAddr(ByVal ip As String, ByVal port As String)

        'frmMain 实例化后可以共享数据库属性
        frmMain.sqlConnection.Open()

        Dim strSQL As String
        ' Clearing the table before the insert keeps it to one row, so the first row FrmNet_Load
        ' reads holds the most recently saved settings.
        strSQL = "DELETE * from SaveIp"
        frmMain.SqlCommand = New OleDbCommand(strSQL, frmMain.sqlConnection)
        frmMain.SqlCommand.ExecuteNonQuery()

        '排除查询语句
        strSQL = "select * from SaveIp"

        '添加语句
        strSQL = "INSERT INTO SaveIp  " & "values (?, ?, ?)"
        '实例化对象
        frmMain.SqlCommand = New OleDbCommand(strSQL, frmMain.sqlConnection)
        ' OleDb placeholders are positional, so these must stay in ip, port, mode order; the @
        ' names are not matched to anything. FrmNet_Load reads the columns back as Item(0),
        ' Item(1) and Item(2).
        frmMain.SqlCommand.Parameters.AddWithValue("@ip", ip)
        frmMain.SqlCommand.Parameters.AddWithValue("@port", port)
        frmMain.SqlCommand.Parameters.AddWithValue("@mode", ComboBoxMode.Text)
        '执行添加语句
        frmMain.SqlCommand.ExecuteNonQuery()

        frmMain.sqlConnection.Close()

    End Sub
    ''' <summary>
    ''' Settings are saved on every click, before either connecting or disconnecting.
    ''' SocketConnectState is the same flag the server listener sets.
    ''' </summary>
    Private Sub ButtonNet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNet.Click
        SaveIpAddr(TextBoxIP.Text.ToString, TextBoxIPProt.Text.ToString)

        If SocketConnectState = False Then

            SocketIsIP(TextBoxIP.Text)

            ' Whether the connection succeeded is known only from SocketConnectState after these
            ' calls, which is checked next.
            SocketConnectionServer(TextBoxIP.Text, TextBoxIPProt.Text)
            SocketCreateThread()

            If SocketConnectState = True Then
                ButtonNet.Text = "断开"

                frmMain.ToolStripStatusLabel4.Text = "连接成功"
                frmMain.ToolStripStatusLabel4.BackColor = Color.Green
                ' On a form opened with ShowDialog, setting DialogResult closes it and returns OK
                ' to the caller.
                Me.DialogResult = DialogResult.OK
            Else
                frmMain.ToolStripStatusLabel4.Text = "异常"
                frmMain.ToolStripStatusLabel4.BackColor = Color.Red
                ButtonNet.Text = "连接"

            End If
        Else
            SocketClose()
            ButtonNet.Text = "连接"
            frmMain.ToolStripStatusLabel4.Text = "异常"
            frmMain.ToolStripStatusLabel4.BackColor = Color.Red
        End If


    End Sub
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxMode.SelectedIndexChanged
        ' A mode switch is refused while the other mode's button reads "断开": the combo text is put
        ' back and the controls keep their state. Otherwise only the controls for the chosen mode
        ' are enabled.
        If ComboBoxMode.Text = "服务器" Then
            If ButtonNet.Text = "断开" Then
                MsgBox("请先断开客户端", MsgBoxStyle.Information, "提示！")
                ComboBoxMode.Text = "客户端"

            Else
                TextBoxIP.Enabled = False
                ButtonNet.Enabled = False
                ButtonServer.Enabled = True
                DataGridView1.Enabled = True
            End If
        ElseIf ComboBoxMode.Text = "客户端" Then

            If ButtonServer.Text = "断开" Then
                MsgBox("请先断开服务器", MsgBoxStyle.Information, "提示！")
                ComboBoxMode.Text = "服务器"

            Else
                ButtonServer.Enabled = False
                DataGridView1.Enabled = False
                TextBoxIP.Enabled = True
                ButtonNet.Enabled = True
            End If

        End If

    End Sub

    Private Sub FrmNet_HandleDestroyed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.HandleDestroyed
        Me.Hide()

    End Sub
    Private Sub FrmNet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Called directly so that the controls match the combo's initial text even if SaveIp has
        ' no row.
        ComboBox1_SelectedIndexChanged(sender, e)
        Dim strSQL As String
        frmMain.sqlConnection.Open()
        '排除查询语句
        strSQL = "select * from SaveIp"

        '实例化查询对象
        frmMain.SqlCommand = New OleDbCommand(strSQL, frmMain.sqlConnection)
        '实例化阅读器对象
        frmMain.DataReader = frmMain.SqlCommand.ExecuteReader()

        ' Only the first row is read, which matches the single row SaveIpAddr keeps.
        If frmMain.DataReader.Read Then
            TextBoxIP.Text = frmMain.DataReader.Item(0)
            TextBoxIPProt.Text = frmMain.DataReader.Item(1)
            ComboBoxMode.Text = frmMain.DataReader.Item(2)
        End If
        frmMain.sqlConnection.Close()
    End Sub
    Private Sub ButtonServer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonServer.Click
        SaveIpAddr(TextBoxIP.Text.ToString, TextBoxIPProt.Text.ToString)
        Dim mHostAddresses() As IPAddress

        ' The caption "监听" means idle. It is switched to "断开" before setup so the catch below can
        ' switch it back.
        If ButtonServer.Text = "监听" Then
            ButtonServer.Text = "断开"


            Dim mServerPort As Integer

            ' If the port or the lookup throws, mHostAddresses stays Nothing and the check below
            ' ends the attempt.
            Try
                mServerPort = Int32.Parse(TextBoxIPProt.Text)
                Dim mHostName As String = System.Net.Dns.GetHostName
                ' Resolves the local host name; the first address in the returned list becomes the
                ' listen address at Bind.
                Dim mIPHostEntry As IPHostEntry = System.Net.Dns.GetHostByName(mHostName)
                mHostAddresses = mIPHostEntry.AddressList
            Catch ex As Exception
                ButtonServer.Text = "监听"

                frmMain.ToolStripStatusLabel4.Text = "异常"
                frmMain.ToolStripStatusLabel4.BackColor = Color.Red
            End Try

            If mHostAddresses Is Nothing Then
                Exit Sub
            End If
            If mHostAddresses.Length < 1 Then
                Exit Sub
            End If


            mServer = New Socket(AddressFamily.InterNetwork, SocketType.Stream, ProtocolType.Tcp)

            mServer.Bind(New IPEndPoint(mHostAddresses(0), mServerPort))
            ' Up to 100 connections may wait in the backlog before being accepted.
            mServer.Listen(100)
            ' mServer is passed as the state object so OnAccepted can call EndAccept on it.
            mServer.BeginAccept(New AsyncCallback(AddressOf OnAccepted), mServer)

            SocketConnectState = True
            frmMain.ToolStripStatusLabel4.Text = "监听"
            frmMain.ToolStripStatusLabel4.BackColor = Color.Green
        Else
            ButtonServer.Text = "监听"
            frmMain.ToolStripStatusLabel4.Text = "断开"
            frmMain.ToolStripStatusLabel4.BackColor = Color.Red

            SocketConnectState = False
            ' Shutting a client down ends its pending receive with 0 bytes, so ReadCallback
            ' removes it from the list and the grid and closes it.
            SyncLock m_aryClients.SyncRoot
                For Each s As Socket In m_aryClients
                    s.Shutdown(SocketShutdown.Both)
                Next
            End SyncLock
            ' Closing the listener completes the pending BeginAccept. EndAccept in OnAccepted then
            ' throws, and its empty catch ends the accept chain.
            mServer.Close()
        End If
    End Sub

    ''' <summary>
    ''' Runs on a thread-pool thread once per incoming connection. The client is listed and shown
    ''' before its first receive starts, so a removal in ReadCallback cannot come before the add.
    ''' </summary>
    Private Sub OnAccepted(ByVal ar As IAsyncResult)

        Try

            Dim xServer As Socket = CType(ar.AsyncState, System.Net.Sockets.Socket)    '异步服务器端（mServer）
            Dim xClient As Socket = xServer.EndAccept(ar)                              '异步客户端端（xClient）
            m_aryClients.Add(xClient)                                                  '网络缓存
            Dim state As New StateObject                                               '状态对象
            state.RemoteName = xClient.RemoteEndPoint.ToString
            AddClientToListBox(state.RemoteName)                                       '输出主机地址
            state.workSocket = xClient                                                 '异步客户端端（xClient）

            ' Posting the next accept here keeps the server accepting, since each completion
            ' handles exactly one client.
            mServer.BeginAccept(AddressOf OnAccepted, mServer)
            xClient.BeginReceive(state.buffer, 0, StateObject.BufferSize, 0, AddressOf ReadCallback, state)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Each completion posts the next receive on the same state object. Only one receive is pending
    ''' per client at a time, so the shared buffer is not overwritten while in use.
    ''' </summary>
    Private Sub ReadCallback(ByVal ar As IAsyncResult)
        Dim content As String = String.Empty
        Dim state As StateObject = CType(ar.AsyncState, StateObject)
        Dim s As Socket = state.workSocket
        Dim AsynCount As Integer

        ' Zero bytes means the peer has closed its side; a reset is taken the same way.
        Try
            AsynCount = s.EndReceive(ar)
        Catch ex As SocketException
            AsynCount = 0
        End Try
        If AsynCount = 0 Then
            DeleteClientFromListBox(state.RemoteName)
            m_aryClients.Remove(s)
            s.Close()
            Exit Sub
        End If

        ' Only the bytes actually received are passed on: with 10 bytes read, Take(10) yields a
        ' 10-byte array and rDataChange is given last index 9.
        AddRecvToTextBox(state.buffer.Take(AsynCount).ToArray())
        s.BeginReceive(state.buffer, 0, StateObject.BufferSize, 0, AddressOf ReadCallback, state)

    End Sub

    Public Delegate Sub AddClientToList(ByVal strName As String)
    Public Sub AddClientToListBox(ByVal s As String)

        ' Grid changes must happen on the UI thread. Invoke blocks the socket thread until the row
        ' is added. A closed dialog has no handle to invoke on (Mono still reports InvokeRequired
        ' then), so the change is made here.
        If (DataGridView1.IsHandleCreated AndAlso DataGridView1.InvokeRequired) Then
            ' The delegate points back to this method, so Invoke re-enters it on the UI thread,
            ' where the else branch adds the row.
            Dim d As New AddClientToList(AddressOf AddClientToListBox)
            Me.Invoke(d, New Object() {s})
        Else
            DataGridView1.Rows.Add()
            ' The row just added is the last one. Its first cell holds the endpoint text that
            ' DeleteClientFromListBox matches on.
            DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(0).Value = s
        End If

    End Sub

    Public Delegate Sub DeleteClientFromList(ByVal strName As String)
    Private Sub DeleteClientFromListBox(ByVal s As String)


        If (DataGridView1.IsHandleCreated AndAlso DataGridView1.InvokeRequired) Then
            Dim d As New DeleteClientFromList(AddressOf DeleteClientFromListBox)
            Me.Invoke(d, New Object() {s})
        Else
            If DataGridView1.Rows.Count > 0 Then
                ' The loop bound is fixed when the loop starts, but RemoveAt shrinks the row
                ' count, so the check below stops indexing past the end.
                For i As Int16 = 0 To DataGridView1.Rows.Count - 1
                    If i >= DataGridView1.Rows.Count Then Exit For
                    If DataGridView1.Rows(i).Cells(0).Value = s Then DataGridView1.Rows.RemoveAt(i)
                Next
            End If
        End If

    End Sub

    Public Delegate Sub AddRecvToText(ByVal s() As Byte)
    Private Sub AddRecvToTextBox(ByVal ReceivedByte() As Byte)

        If (Me.IsHandleCreated AndAlso Me.InvokeRequired) Then
            Dim d As New AddRecvToText(AddressOf AddRecvToTextBox)
            Me.Invoke(d, New Object() {ReceivedByte})
        Else
            ' The second argument is the last index of the bytes received, not the byte count.
            ' ServerSocketSend uses the same convention.
            rDataChange(ReceivedByte, ReceivedByte.Length - 1)
        End If
    End Sub
    Public Sub ServerSocketSend(ByVal NetDataCmd() As Byte, ByVal len As Integer)
        Dim s As Socket
        SyncLock m_aryClients.SyncRoot
            For Each s In m_aryClients
                ' len is a last index, so len + 1 bytes go out: len 7 sends 8 bytes to each
                ' client. Holding the list's lock makes a Remove from ReadCallback wait until the
                ' loop ends.
                s.Send(NetDataCmd, len + 1, 0)
            Next
        End SyncLock
    End Sub
End Class
