' Stand-in for the System.Data.OleDb types the program calls, for machines without the Jet OLE DB
' provider. It hands each call on to SQLite through Mono.Data.Sqlite and keeps the Jet behaviour the
' program relies on: "?" parameters bind by position whatever their names, "DELETE * FROM" deletes,
' "select @@identity" gives the key last inserted on the connection, Open on an open connection
' fails, and the Data Source stays relative to the working folder. A database file that does not
' exist yet is created from the schema of the same name (Dat.mdb from Dat.sql) beside this library.
Namespace System.Data.OleDb

    Public Class OleDbConnection
        Private ReadOnly dataSource As String
        Friend Sqlite As SqliteConnection
        Friend ReadOnly Readers As New List(Of SqliteDataReader)

        Public Sub New(ByVal connectionString As String)
            For Each part As String In connectionString.Split(";"c)
                Dim pos As Integer = part.IndexOf("="c)
                If pos > 0 AndAlso part.Substring(0, pos).Trim().ToLowerInvariant() = "data source" Then
                    dataSource = part.Substring(pos + 1).Trim()
                End If
            Next
        End Sub

        Public Sub Open()
            If Sqlite IsNot Nothing Then
                Throw New InvalidOperationException("The connection is already open.")
            End If
            Dim path As String = System.IO.Path.GetFullPath(dataSource)
            Dim create As Boolean = Not File.Exists(path)
            Sqlite = New SqliteConnection("Data Source=" & path)
            Sqlite.Open()
            If create Then
                Dim schema As String = System.IO.Path.Combine(System.IO.Path.GetDirectoryName(GetType(OleDbConnection).Assembly.Location), System.IO.Path.GetFileNameWithoutExtension(path) & ".sql")
                Using cmd As New SqliteCommand(File.ReadAllText(schema), Sqlite)
                    cmd.ExecuteNonQuery()
                End Using
            End If
        End Sub

        Public Sub Close()
            If Sqlite Is Nothing Then Exit Sub
            For Each reader As SqliteDataReader In Readers
                reader.Dispose()
            Next
            Readers.Clear()
            Sqlite.Dispose()
            Sqlite = Nothing
        End Sub
    End Class

    Public Class OleDbParameterCollection
        Friend ReadOnly Values As New List(Of Object)

        ''' <summary>The name is ignored: values bind to the "?" marks in the order they are added.</summary>
        Public Sub AddWithValue(ByVal parameterName As String, ByVal value As Object)
            Values.Add(value)
        End Sub

        Public Sub Clear()
            Values.Clear()
        End Sub
    End Class

    Public Class OleDbCommand
        Private ReadOnly connection As OleDbConnection
        Public Property CommandText As String
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            CommandText = cmdText
            Me.connection = connection
        End Sub

        Private Function Prepare() As SqliteCommand
            If connection.Sqlite Is Nothing Then
                Throw New InvalidOperationException("The connection is not open.")
            End If
            Dim sql As String = Regex.Replace(CommandText, "DELETE\s+\*\s+FROM", "DELETE FROM", RegexOptions.IgnoreCase)
            sql = Regex.Replace(sql, "@@identity", "last_insert_rowid()", RegexOptions.IgnoreCase)
            Dim cmd As New SqliteCommand(sql, connection.Sqlite)
            For Each value As Object In Parameters.Values
                cmd.Parameters.Add(New SqliteParameter With {.Value = value})
            Next
            Return cmd
        End Function

        Public Function ExecuteNonQuery() As Integer
            Using cmd As SqliteCommand = Prepare()
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        Public Function ExecuteScalar() As Object
            Using cmd As SqliteCommand = Prepare()
                Return cmd.ExecuteScalar()
            End Using
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Dim reader As SqliteDataReader = Prepare().ExecuteReader()
            connection.Readers.Add(reader)
            Return New OleDbDataReader(reader)
        End Function
    End Class

    Public Class OleDbDataReader
        Private ReadOnly reader As SqliteDataReader

        Friend Sub New(ByVal reader As SqliteDataReader)
            Me.reader = reader
        End Sub

        Public Function Read() As Boolean
            Return reader.Read()
        End Function

        Default Public ReadOnly Property Item(ByVal ordinal As Integer) As Object
            Get
                Return reader.GetValue(ordinal)
            End Get
        End Property
    End Class

End Namespace
