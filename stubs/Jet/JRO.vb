' Stand-in for JRO, part of the Jet engine stand-in: compacting copies a library file, kept as an
' SQLite database, into a new file.
Imports System.IO
Imports Mono.Data.Sqlite

Namespace JRO
    Public Class JetEngine
        ''' <summary>
        ''' Writes a compacted copy of the source library to the destination, which must not exist.
        ''' </summary>
        Public Sub CompactDatabase(ByVal SourceConnection As String, ByVal Destconnection As String)
            Dim destination As String = JetFile.DataSource(Destconnection)
            If File.Exists(destination) Then Throw New IOException("Database '" & destination & "' already exists.")
            Using cn As SqliteConnection = JetFile.Open(SourceConnection)
                JetFile.Execute(cn, "VACUUM INTO ?", destination)
            End Using
        End Sub
    End Class
End Namespace
