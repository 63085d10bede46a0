' Stand-in for System.Data.OleDb with the Jet (Access) provider, which is not to be had here.
' Compiled into Doctor, these classes take the place of System.Data.dll's OleDb classes. They hold
' only the members the program calls and hand the work on to Mono.Data.Sqlite, on the file that the
' connection string's Data Source names (Doctor.mdb, made from Doctor.sql).
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Friend ReadOnly Sqlite As SqliteConnection

        Public Sub New(ByVal connectionString As String)
            Dim source As Match = Regex.Match(connectionString, "Data Source=([^;]*)", RegexOptions.IgnoreCase)
            Sqlite = New SqliteConnection("Data Source=" & source.Groups(1).Value)
        End Sub

        Public Sub Open()
            Sqlite.Open()
        End Sub

        Public Sub Close()
            Sqlite.Close()
        End Sub
    End Class

    Public Class OleDbCommand
        Private ReadOnly command As SqliteCommand
        Private ReadOnly isSelect As Boolean
        Public ReadOnly Parameters As OleDbParameterCollection

        Public Sub New(ByVal sql As String, ByVal connection As OleDbConnection)
            ' Jet takes the bare column name Delete; SQLite needs it quoted.
            command = New SqliteCommand(Regex.Replace(sql, "(?<![\[\w])Delete(?![\]\w])", "[Delete]"), connection.Sqlite)
            isSelect = sql.TrimStart().StartsWith("SELECT", StringComparison.OrdinalIgnoreCase)
            Parameters = New OleDbParameterCollection(command)
        End Sub

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(command.ExecuteReader())
        End Function

        ' OLE DB returns -1 for a SELECT.
        Public Function ExecuteNonQuery() As Integer
            Dim rows As Integer = command.ExecuteNonQuery()
            Return If(isSelect, -1, rows)
        End Function

        Public Function ExecuteScalar() As Object
            Return command.ExecuteScalar()
        End Function
    End Class

    Public Class OleDbParameterCollection
        Private ReadOnly command As SqliteCommand

        Friend Sub New(ByVal command As SqliteCommand)
            Me.command = command
        End Sub

        ' As in OLE DB, the name is ignored: each ? takes the values in the order they are added.
        Public Sub AddWithValue(ByVal name As String, ByVal value As Object)
            command.Parameters.Add(New SqliteParameter() With {.Value = value})
        End Sub
    End Class

    Public Class OleDbDataReader
        Private ReadOnly reader As SqliteDataReader

        Friend Sub New(ByVal reader As SqliteDataReader)
            Me.reader = reader
        End Sub

        Public Function Read() As Boolean
            Return reader.Read()
        End Function

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return reader(name)
            End Get
        End Property

        Public Function GetString(ByVal ordinal As Integer) As String
            Return reader.GetString(ordinal)
        End Function

        Public Sub Close()
            reader.Close()
        End Sub
    End Class

    ' Declared by regcheck and never used.
    Public Class OleDbDataAdapter
    End Class

    Public Class OleDbCommandBuilder
    End Class
End Namespace
