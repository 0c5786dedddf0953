Imports System.Reflection
Imports System.Threading

''' <summary>
''' Runs the program's forms the way the program does, on one thread with a message loop, in a fresh
''' working folder: each session gets a new Dat.mdb and, since the forms of the one before are all
''' disposed, new default form instances. Each message box it sees is answered with Reply and its
''' text kept in Messages, so no MsgBox or modal dialog hangs a test.
''' </summary>
Friend NotInheritable Class UiSession
    Implements IDisposable

    Public ReadOnly Messages As New List(Of String)
    Public Reply As DialogResult = DialogResult.OK
    Public ReadOnly Folder As String
    Private ReadOnly oldFolder As String
    Private ReadOnly pending As New List(Of KeyValuePair(Of Func(Of Boolean), Action))
    Private failure As Exception

    ' One UI thread serves every session: My.Forms keeps one set of forms a thread, and Mono's X11
    ' driver does not take well to many threads with windows.
    Private Shared marshal As Control
    Private Shared current As UiSession
    Private Shared ReadOnly answered As New HashSet(Of Form)

    Public Sub New()
        oldFolder = Environment.CurrentDirectory
        Folder = Path.Combine(Path.GetTempPath(), "sysavex-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Folder)
        Environment.CurrentDirectory = Folder
        SocketConnectState = False
        SerialPortFrameBufCnt = 0
        SerialPortRevStatus = 0
        TcpRevFrmCnt = 0
        TcpRevGetDataFlg = False
        If marshal Is Nothing Then StartUiThread()
        current = Me
    End Sub

    Private Shared Sub StartUiThread()
        Dim ready As New ManualResetEvent(False)
        Dim uiThread As New Thread(Sub()
                                       marshal = New Control()
                                       marshal.CreateControl()
                                       Dim watch As New System.Windows.Forms.Timer With {.Interval = 50}
                                       AddHandler watch.Tick, AddressOf Watch_Tick
                                       watch.Start()
                                       ready.Set()
                                       Application.Run()
                                   End Sub)
        uiThread.SetApartmentState(ApartmentState.STA)
        uiThread.IsBackground = True
        uiThread.Start()
        ready.WaitOne()
    End Sub

    ''' <summary>The program's default form instances, as its own code sees them on the UI thread.</summary>
    Public Shared ReadOnly Property Forms As SYSAVEX.My.MyProject.MyForms
        Get
            Return SYSAVEX.My.MyProject.Forms
        End Get
    End Property

    Private Shared Sub Watch_Tick(ByVal sender As Object, ByVal e As EventArgs)
        Dim session As UiSession = current
        If session Is Nothing Then Exit Sub
        Try
            session.AnswerBoxes()
        Catch ex As InvalidOperationException
            ' Another thread changed the list of open forms meanwhile: the next tick looks again.
        End Try
        Try
            session.RunPending()
        Catch ex As Exception
            session.failure = ex
        End Try
    End Sub

    Private Sub AnswerBoxes()
        For Each box As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not box.Visible OrElse answered.Contains(box) Then Continue For
            Dim result As DialogResult = Reply
            If box.GetType().Name = "MessageBoxForm" Then
                Messages.Add(CStr(box.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(box)))
            ElseIf TypeOf box Is ThreadExceptionDialog Then
                ' An exception the program did not catch fails the test instead of hanging it.
                failure = New Exception("The program showed an exception dialog: " & String.Join(" ", box.Controls.Cast(Of Control)().Select(Function(c) c.Text)))
                result = DialogResult.Abort
            Else
                Continue For
            End If
            answered.Add(box)
            ' Answered on the box's own thread: the socket threads show theirs too.
            box.BeginInvoke(New MethodInvoker(Sub() box.DialogResult = result))
        Next
    End Sub

    Private Sub RunPending()
        For Each item In pending.ToList()
            If item.Key.Invoke() Then
                pending.Remove(item)
                ' Posted rather than run here, so that this timer goes on answering message boxes
                ' while the action's own modal loops run.
                Dim action As Action = item.Value
                marshal.BeginInvoke(New MethodInvoker(Sub()
                                                          Try
                                                              action()
                                                          Catch ex As Exception
                                                              failure = ex
                                                          End Try
                                                      End Sub))
            End If
        Next
    End Sub

    ''' <summary>Runs code on the UI thread and rethrows what it throws.</summary>
    Public Sub Run(ByVal action As Action)
        Dim thrown As Exception = Nothing
        Dim started As IAsyncResult = marshal.BeginInvoke(New MethodInvoker(Sub()
                                                                                Try
                                                                                    action()
                                                                                Catch ex As Exception
                                                                                    thrown = ex
                                                                                End Try
                                                                            End Sub))
        ' A modal window that nothing answers fails the test instead of hanging the run.
        If Not started.AsyncWaitHandle.WaitOne(60000) Then
            Throw New TimeoutException("The UI thread is stuck; open windows: " & String.Join(", ", Application.OpenForms.Cast(Of Form)().Select(Function(f) f.GetType().Name & " " & f.Text)))
        End If
        If thrown Is Nothing Then thrown = Interlocked.Exchange(failure, Nothing)
        If thrown IsNot Nothing Then Throw New Exception(thrown.ToString(), thrown)
    End Sub

    Public Function Run(Of T)(ByVal query As Func(Of T)) As T
        Dim result As T
        Run(Sub() result = query())
        Return result
    End Function

    ''' <summary>Runs action on the UI thread, inside whatever modal loop is running, once condition holds.</summary>
    Public Sub DoWhen(ByVal condition As Func(Of Boolean), ByVal action As Action)
        Run(Sub() pending.Add(New KeyValuePair(Of Func(Of Boolean), Action)(condition, action)))
    End Sub

    ''' <summary>Waits, with the UI thread running, until condition (checked on the UI thread) holds.</summary>
    Public Function WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 10) As Boolean
        Dim deadline As DateTime = DateTime.Now.AddSeconds(seconds)
        Do
            If Run(condition) Then Return True
            Thread.Sleep(50)
        Loop While DateTime.Now < deadline
        Return False
    End Function

    ''' <summary>Raises a control's or menu item's Click, so its own handler runs as on a user's click.</summary>
    Public Shared Sub Click(ByVal target As Object)
        Raise(target, "OnClick", EventArgs.Empty)
    End Sub

    ''' <summary>Makes the cell current and raises CellContentClick on it, as a user's click does.</summary>
    Public Shared Sub ClickCell(ByVal grid As DataGridView, ByVal row As Integer, ByVal column As Integer)
        grid.CurrentCell = grid.Rows(row).Cells(column)
        Raise(grid, "OnCellContentClick", New DataGridViewCellEventArgs(column, row))
    End Sub

    Public Shared Sub Raise(ByVal target As Object, ByVal method As String, ByVal args As EventArgs)
        target.GetType().GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, {args.GetType()}, Nothing).Invoke(target, {args})
    End Sub

    ''' <summary>Runs a query on the session's Dat.mdb; values bind to the ? marks in order.</summary>
    Public Function Query(ByVal sql As String, ParamArray values() As Object) As List(Of Object())
        Dim rows As New List(Of Object())
        Dim connection As New OleDbConnection("Data Source=" & Path.Combine(Folder, "Dat.mdb"))
        connection.Open()
        Try
            Dim command As New OleDbCommand(sql, connection)
            For Each value As Object In values
                command.Parameters.AddWithValue("?", value)
            Next
            If Not sql.TrimStart().StartsWith("select", StringComparison.OrdinalIgnoreCase) Then
                command.ExecuteNonQuery()
                Return rows
            End If
            Dim reader As OleDbDataReader = command.ExecuteReader()
            While reader.Read()
                Dim row As New List(Of Object)
                Try
                    For i As Integer = 0 To 200
                        row.Add(reader(i))
                    Next
                Catch ex As Exception
                End Try
                rows.Add(row.ToArray())
            End While
        Finally
            connection.Close()
        End Try
        Return rows
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            Run(Sub()
                    For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                        f.Dispose()
                    Next
                    ' Default instances never shown are not open forms: disposed too, so that the
                    ' next session gets new ones.
                    Dim all As SYSAVEX.My.MyProject.MyForms = Forms
                    For Each field As FieldInfo In all.GetType().GetFields().Where(Function(f) GetType(Form).IsAssignableFrom(f.FieldType))
                        Dim f As Form = CType(field.GetValue(all), Form)
                        If f IsNot Nothing Then f.Dispose()
                    Next
                    SocketClose()
                End Sub)
        Finally
            current = Nothing
            Environment.CurrentDirectory = oldFolder
            Try
                Directory.Delete(Folder, True)
            Catch ex As IOException
            End Try
        End Try
    End Sub
End Class
