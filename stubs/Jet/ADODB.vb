' Stand-in for ADODB, part of the Jet engine stand-in: a connection to a library file kept as an
' SQLite database.
Imports Mono.Data.Sqlite

Namespace ADODB
    Public Class Connection
        Friend Sqlite As SqliteConnection

        Public Sub Open(ByVal ConnectionString As String)
            Sqlite = JetFile.Open(ConnectionString)
        End Sub

        Public Sub Execute(ByVal CommandText As String)
            JetFile.Execute(Sqlite, CommandText)
        End Sub

        ' 1 (adStateOpen) while open, 0 (adStateClosed) before Open and after Close.
        Public ReadOnly Property State() As Integer
            Get
                Return If(Sqlite Is Nothing, 0, 1)
            End Get
        End Property

        Public Sub Close()
            Sqlite.Dispose()
            Sqlite = Nothing
        End Sub
    End Class
End Namespace
