Imports Mono.Data.Sqlite

Public Class StartTests
    Implements IDisposable

    ''' <summary>
    ''' Closing the program after each test lets the next test start its own.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Program.Close()
    End Sub

    <Fact>
    Public Sub FirstStartMakesAnEmptyLibraryAndASecondShowsItsRows()
        Dim main As PLM.Main = Program.FirstStart()
        Assert.True(File.Exists(Path.Combine(Folder, "Library.mdb")))
        Assert.True(File.Exists(Path.Combine(Folder, "settings.xml")))
        Assert.Equal("Books: 0", Run(Function() main.lblCount.Text))
        Assert.True(Run(Function() main.Visible))
        ' The books table must have 17 columns, and both its primary key and its NOT NULL columns
        ' are exactly Title then Author.
        Assert.Equal(17L, Scalar("SELECT COUNT(*) FROM pragma_table_info('tblBooks')"))
        Assert.Equal("Title,Author", Scalar("SELECT group_concat(name) FROM pragma_table_info('tblBooks') WHERE pk > 0"))
        Assert.Equal("Title,Author", Scalar("SELECT group_concat(name) FROM pragma_table_info('tblBooks') WHERE ""notnull"""))

        ' The row is written straight into the library file with SQLite rather than through the
        ' window, so the count and title seen after Start can only come from reading the file
        ' back.
        Using cn As New SqliteConnection("Data Source=" & Path.Combine(Folder, "Library.mdb"))
            cn.Open()
            Using cmd As New SqliteCommand("INSERT INTO tblBooks (Title, Author, Copies, eBook) VALUES ('Dune', 'Frank Herbert', 1, 'Browse')", cn)
                cmd.ExecuteNonQuery()
            End Using
        End Using
        main = Program.Start()
        Assert.Equal("Books: 1", Run(Function() main.lblCount.Text))
        Assert.Equal("Dune", Run(Function() main.txtTitle.Text))
    End Sub
End Class
