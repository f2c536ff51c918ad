' STAND-IN, not the real System.Data.OleDb: Jet/Access cannot be had under Mono, so these few OleDb
' members the program calls hand the SQL to SQLite through Mono.Data.Sqlite (Debian's libsqlite3).
' The connection string's "Data Source" names the database file (relative to the program's folder);
' Provider and password parts are ignored. When the file does not exist yet, Open creates it from the
' SQL text file of the same name with the extension .sql beside it (e.g. Adhesive.mdb from Adhesive.sql).
' Parameters are bound by name (@name in the SQL).
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Public Property ConnectionString As String
        Friend Db As SqliteConnection

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public Sub Open()
            Dim file As String = ""
            For Each part As String In ConnectionString.Split(";"c)
                Dim kv() As String = part.Split("="c)
                If kv.Length = 2 AndAlso kv(0).Trim().ToLowerInvariant() = "data source" Then file = kv(1).Trim()
            Next
            file = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, file)
            Dim script As String = IO.Path.ChangeExtension(file, ".sql")
            Dim create As Boolean = Not IO.File.Exists(file) AndAlso IO.File.Exists(script)
            Db = New SqliteConnection("Data Source=" & file)
            Db.Open()
            If create Then
                Using cmd As New SqliteCommand(IO.File.ReadAllText(script), Db)
                    cmd.ExecuteNonQuery()
                End Using
            End If
        End Sub

        Public Sub Close()
            If Db IsNot Nothing Then Db.Close()
        End Sub
    End Class

    Public Class OleDbCommand
        Private ReadOnly cmd As SqliteCommand
        Public ReadOnly Property Parameters As OleDbParameterCollection

        Public Sub New(ByVal sql As String, ByVal connection As OleDbConnection)
            cmd = New SqliteCommand(sql, connection.Db)
            Parameters = New OleDbParameterCollection(cmd)
        End Sub

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(cmd.ExecuteReader())
        End Function

        Public Function ExecuteNonQuery() As Integer
            Return cmd.ExecuteNonQuery()
        End Function
    End Class

    Public Class OleDbParameterCollection
        Private ReadOnly cmd As SqliteCommand

        Friend Sub New(ByVal command As SqliteCommand)
            cmd = command
        End Sub

        Public Sub AddWithValue(ByVal name As String, ByVal value As Object)
            cmd.Parameters.AddWithValue(name, value)
        End Sub
    End Class

    Public Class OleDbDataReader
        Private ReadOnly dr As SqliteDataReader

        Friend Sub New(ByVal reader As SqliteDataReader)
            dr = reader
        End Sub

        Public Function Read() As Boolean
            Return dr.Read()
        End Function

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return dr(name)
            End Get
        End Property

        Public Sub Close()
            dr.Close()
        End Sub
    End Class

End Namespace
