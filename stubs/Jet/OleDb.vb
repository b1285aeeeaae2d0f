' Stand-in for the Jet OLE DB provider, part of the Jet engine stand-in: commands run on a library
' file kept as an SQLite database.
Imports Mono.Data.Sqlite

Namespace OleDb
    Public Class OleDbConnection
        Implements IDisposable

        Friend Sqlite As SqliteConnection
        Public ConnectionString As String

        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public Sub Open()
            Sqlite = JetFile.Open(ConnectionString)
        End Sub

        Public Sub Close()
            If Sqlite IsNot Nothing Then Sqlite.Dispose()
            Sqlite = Nothing
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class

    Public Class OleDbCommand
        Private ReadOnly commandText As String
        Private ReadOnly connection As OleDbConnection
        Public ReadOnly Parameters As New OleDbParameterCollection

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            Me.commandText = cmdText
            Me.connection = connection
        End Sub

        Public Function ExecuteNonQuery() As Integer
            Return JetFile.Execute(connection.Sqlite, commandText, Parameters.ToArray())
        End Function

        Public Function ExecuteReader() As IDataReader
            Dim cmd As New SqliteCommand(commandText, connection.Sqlite)
            Return cmd.ExecuteReader()
        End Function
    End Class

    ''' <summary>
    ''' OLE DB binds parameters by their position, so their names are not used.
    ''' </summary>
    Public Class OleDbParameterCollection
        Inherits List(Of Object)

        Public Sub AddWithValue(ByVal parameterName As String, ByVal value As Object)
            Add(value)
        End Sub
    End Class
End Namespace
