' Stand-in for the Jet OLE DB provider (System.Data.OleDb), which Mono does not implement.
' It holds only the members the forms call and hands their SQL on to SQLite through
' Mono.Data.Sqlite, so the .mdb file that the program opens is an SQLite database.
Imports Mono.Data.Sqlite

Namespace System.Data.OleDb

    Public Class OleDbConnection
        Public ConnectionString As String = ""
        Friend Sqlite As SqliteConnection

        ''' <summary>
        ''' Opens the file named by Data Source. As with Jet, a file that does not exist or is not a
        ''' database fails here rather than at the first query.
        ''' </summary>
        Public Sub Open()
            Dim builder As New Common.DbConnectionStringBuilder()
            Dim path As Object = ""
            builder.ConnectionString = ConnectionString
            builder.TryGetValue("Data Source", path)
            Sqlite = New SqliteConnection("Data Source=" & CStr(path) & ";FailIfMissing=True")
            Sqlite.Open()
            Try
                Call New SqliteCommand("PRAGMA schema_version", Sqlite).ExecuteScalar()
            Catch
                Sqlite.Close()
                Throw
            End Try
        End Sub

        Public Sub Close()
            If Sqlite IsNot Nothing Then Sqlite.Close()
        End Sub
    End Class

    Public Class OleDbCommand
        Private ReadOnly Command As SqliteCommand
        Public ReadOnly Parameters As OleDbParameterCollection

        Public Sub New(ByVal CommandText As String, ByVal Connection As OleDbConnection)
            Command = New SqliteCommand(CommandText, Connection.Sqlite)
            Parameters = New OleDbParameterCollection(Command)
        End Sub

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(Command.ExecuteReader())
        End Function

        Public Function ExecuteNonQuery() As Integer
            Return Command.ExecuteNonQuery()
        End Function

        Public Function ExecuteScalar() As Object
            Return Command.ExecuteScalar()
        End Function
    End Class

    ''' <summary>
    ''' Parameters bind by position, in the order of the ? marks, as OLE DB binds them; the names
    ''' given are not used.
    ''' </summary>
    Public Class OleDbParameterCollection
        Private ReadOnly Command As SqliteCommand

        Friend Sub New(ByVal Command As SqliteCommand)
            Me.Command = Command
        End Sub

        Public Sub AddWithValue(ByVal ParameterName As String, ByVal Value As Object)
            Command.Parameters.Add(New SqliteParameter With {.Value = Value})
        End Sub
    End Class

    Public Class OleDbDataReader
        Private ReadOnly Reader As SqliteDataReader

        Friend Sub New(ByVal Reader As SqliteDataReader)
            Me.Reader = Reader
        End Sub

        Public Function Read() As Boolean
            Return Reader.Read()
        End Function

        Public Function GetString(ByVal Ordinal As Integer) As String
            Return Reader.GetString(Ordinal)
        End Function

        Public Function GetValue(ByVal Ordinal As Integer) As Object
            Return Reader.GetValue(Ordinal)
        End Function

        Public Sub Close()
            Reader.Close()
        End Sub
    End Class

End Namespace
