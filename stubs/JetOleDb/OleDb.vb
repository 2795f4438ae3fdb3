' Stand-in for the Jet OLE DB provider (System.Data.OleDb), which this OS lacks: Mono's own OleDb
' throws on every call. Compiled into the program, so these types are used in place of System.Data's.
' The connection keeps the connection string as written; its Data Source names the Access file, and
' the layouts data ships beside it as a SQL script of the same name with the ending .sql, which is
' loaded into an in-memory SQLite database (Mono.Data.Sqlite). Commands run the given SQL unchanged.
Option Strict On

Imports System.IO
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Private ReadOnly _connectionString As String
        Private _sqlite As SqliteConnection

        Public Sub New(ByVal connectionString As String)
            _connectionString = connectionString
        End Sub

        Friend ReadOnly Property Sqlite() As SqliteConnection
            Get
                Return _sqlite
            End Get
        End Property

        Public Sub Open()
            Dim dataSource As String = ""
            For Each part As String In _connectionString.Split(";"c)
                If part.Trim().StartsWith("Data Source=", StringComparison.OrdinalIgnoreCase) Then
                    dataSource = part.Substring(part.IndexOf("="c) + 1).Trim()
                End If
            Next
            Dim script As String = Path.ChangeExtension(dataSource.Replace("\"c, Path.DirectorySeparatorChar), ".sql")
            If Not File.Exists(script) Then
                Throw New FileNotFoundException("Could not find file '" & dataSource & "'.")
            End If

            _sqlite = New SqliteConnection("Data Source=:memory:")
            _sqlite.Open()
            Using load As New SqliteCommand(File.ReadAllText(script), _sqlite)
                load.ExecuteNonQuery()
            End Using
        End Sub

        Public Sub Close()
            If _sqlite IsNot Nothing Then
                _sqlite.Close()
                _sqlite = Nothing
            End If
        End Sub
    End Class

    Public Class OleDbCommand
        Private ReadOnly _commandText As String
        Private ReadOnly _connection As OleDbConnection

        Public Sub New(ByVal commandText As String, ByVal connection As OleDbConnection)
            _commandText = commandText
            _connection = connection
        End Sub

        Public Function ExecuteReader() As OleDbDataReader
            Dim command As New SqliteCommand(_commandText, _connection.Sqlite)
            Return New OleDbDataReader(command.ExecuteReader())
        End Function
    End Class

    Public Class OleDbDataReader
        Private ReadOnly _reader As SqliteDataReader

        Friend Sub New(ByVal reader As SqliteDataReader)
            _reader = reader
        End Sub

        Public ReadOnly Property HasRows() As Boolean
            Get
                Return _reader.HasRows
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return _reader(name)
            End Get
        End Property

        Public Function Read() As Boolean
            Return _reader.Read()
        End Function

        Public Sub Close()
            _reader.Close()
        End Sub
    End Class

End Namespace
