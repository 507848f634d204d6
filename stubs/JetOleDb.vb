' Stand-in for the Jet 4.0 OLE DB provider (System.Data.OleDb) and ADOX, which Mono lacks: each .mdb
' file is a SQLite database file at the path that "Data Source=" names, reached through Mono.Data.Sqlite.
' Compiled into the program, so these classes take the place of the framework's System.Data.OleDb ones.
Imports System.Data.Common
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Public Property ConnectionString As String
        Friend Sqlite As SqliteConnection

        ''' <summary>
        ''' Throws, as Jet does, when the file is missing or is not a database.
        ''' </summary>
        Public Sub Open()
            Dim path As String = DataSourcePath(ConnectionString)
            If Not File.Exists(path) Then Throw New FileNotFoundException("Could not find file '" & path & "'.", path)
            Sqlite = New SqliteConnection("Data Source=" & path)
            Sqlite.Open()
            Try
                ' SQLite reads the file only on the first statement.
                Using check As New SqliteCommand("SELECT count(*) FROM sqlite_master", Sqlite)
                    check.ExecuteScalar()
                End Using
            Catch
                Close()
                Throw
            End Try
        End Sub

        Public Sub Close()
            If Sqlite IsNot Nothing Then Sqlite.Close()
            Sqlite = Nothing
        End Sub

        Public Function GetSchema(ByVal collectionName As String, ByVal restrictionValues As String()) As DataTable
            Return Sqlite.GetSchema(collectionName, restrictionValues)
        End Function

        ''' <summary>
        ''' The file that "Data Source=" names; the callers join folder and file with "\".
        ''' </summary>
        Friend Shared Function DataSourcePath(ByVal connectString As String) As String
            Dim builder As New DbConnectionStringBuilder()
            builder.ConnectionString = connectString
            Return CStr(builder("Data Source")).Replace("\"c, Path.DirectorySeparatorChar)
        End Function
    End Class

    Public Class OleDbCommand
        Private ReadOnly sqliteCommand As SqliteCommand

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            ' Jet's counter column, "[id] IDENTITY(1,1)", is SQLite's auto-numbered key.
            cmdText = Regex.Replace(cmdText, "IDENTITY\s*\(\s*\d+\s*,\s*\d+\s*\)", "INTEGER PRIMARY KEY AUTOINCREMENT", RegexOptions.IgnoreCase)
            sqliteCommand = New SqliteCommand(cmdText, connection.Sqlite)
        End Sub

        Public Function ExecuteNonQuery() As Integer
            Return sqliteCommand.ExecuteNonQuery()
        End Function
    End Class

    Public Class OleDbDataAdapter
        Private ReadOnly adapter As SqliteDataAdapter

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            adapter = New SqliteDataAdapter(selectCommandText, selectConnection.Sqlite)
        End Sub

        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Return adapter.Fill(dataSet, srcTable)
        End Function
    End Class

    Public Class OleDbDataReader
        Private ReadOnly reader As DbDataReader

        Friend Sub New(ByVal reader As DbDataReader)
            Me.reader = reader
        End Sub

        Public ReadOnly Property FieldCount As Integer
            Get
                Return reader.FieldCount
            End Get
        End Property

        Public ReadOnly Property HasRows As Boolean
            Get
                Return reader.HasRows
            End Get
        End Property

        Public Function Read() As Boolean
            Return reader.Read()
        End Function

        Public Function GetValue(ByVal ordinal As Integer) As Object
            Return reader.GetValue(ordinal)
        End Function
    End Class

End Namespace

Namespace Global.ADOX

    Public Class Catalog
        ''' <summary>
        ''' Creates an empty database file. An existing file gives Jet's "already exists" error, which
        ''' the callers test through Err.Number.
        ''' </summary>
        Public Sub Create(ByVal connectString As String)
            Dim path As String = Global.System.Data.OleDb.OleDbConnection.DataSourcePath(connectString)
            If File.Exists(path) Then Throw New COMException("Database already exists.", -2147217897)
            SqliteConnection.CreateFile(path)
        End Sub
    End Class

End Namespace
