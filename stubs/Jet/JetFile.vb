' Stand-in for the Jet engine on this machine (shared part): a library file named by a Jet
' connection string is kept as an SQLite database through Mono.Data.Sqlite.
Imports System.IO
Imports Mono.Data.Sqlite

Friend Module JetFile
    ''' <summary>
    ''' Returns the path in the connection string's Data Source, quoted or not, with backslashes
    ''' read as separators.
    ''' </summary>
    Function DataSource(ByVal connectionString As String) As String
        Dim start As Integer = connectionString.IndexOf("Data Source=", StringComparison.OrdinalIgnoreCase)
        If start < 0 Then Throw New ArgumentException("The connection string names no Data Source.")
        Dim path As String = connectionString.Substring(start + "Data Source=".Length).TrimStart()
        If path.StartsWith("'") Or path.StartsWith("""") Then
            path = path.Substring(1, path.IndexOf(path(0), 1) - 1)
        ElseIf path.IndexOf(";") > -1 Then
            path = path.Substring(0, path.IndexOf(";"))
        End If
        Return path.Trim().Replace("\"c, System.IO.Path.DirectorySeparatorChar)
    End Function

    ''' <summary>
    ''' Opens the file of the connection string. A file that is not there fails, as with Jet, and
    ''' nothing is created.
    ''' </summary>
    Function Open(ByVal connectionString As String) As SqliteConnection
        Dim builder As New SqliteConnectionStringBuilder
        builder.DataSource = DataSource(connectionString)
        builder.FailIfMissing = True
        Dim cn As New SqliteConnection(builder.ToString)
        cn.Open()
        Return cn
    End Function

    ''' <summary>
    ''' Runs a statement whose values are bound in order to its ? marks.
    ''' </summary>
    Function Execute(ByVal cn As SqliteConnection, ByVal sql As String, ByVal ParamArray values() As Object) As Integer
        Using cmd As New SqliteCommand(sql, cn)
            For Each value As Object In values
                Dim parameter As New SqliteParameter
                parameter.Value = value
                cmd.Parameters.Add(parameter)
            Next
            Return cmd.ExecuteNonQuery()
        End Using
    End Function
End Module
