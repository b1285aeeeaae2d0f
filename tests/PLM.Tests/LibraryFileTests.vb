Imports System.Xml

''' <summary>
''' Tests the File menu commands that create, open, back up, compact and convert a library file.
''' Results are checked with Scalar against the named file and against the database path saved in
''' settings.xml.
''' </summary>
Public Class LibraryFileTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        Program.Close()
    End Sub

    ''' <summary>
    ''' Returns a path in the program's folder after deleting any file of that name left by an
    ''' earlier run, so the dialog meets no existing file.
    ''' </summary>
    Private Shared Function Library(ByVal name As String) As String
        Dim file As String = Path.Combine(Folder, name)
        IO.File.Delete(file)
        Return file
    End Function

    Private Shared Function SettingsDatabase() As String
        Dim settings As New XmlDocument
        settings.Load(Path.Combine(Folder, "settings.xml"))
        ' The text of the first database element is the library path the settings point at.
        Return settings.GetElementsByTagName("database")(0).InnerText
    End Function

    <Fact>
    Public Sub NewLibraryOpensEmptyAndTheSettingsPointAtIt()
        Dim main As PLM.Main = FirstStart()
        AddBook(main, "Dune", "Author")
        Dim created As String = Library("New.mdb")
        ' New opens a file dialog, so the click is posted with ClickToOpen and Pick types the path
        ' into the dialog.
        ClickToOpen(main.mnuNew)
        Pick(created)
        ' The switch to the new file finishes after the dialog closes, so the test waits for
        ' strDBLoc to change.
        WaitUntil(Function() main.strDBLoc = created)
        Assert.Equal(0, Run(Function() main.dgvMain.Rows.Count))
        Assert.Equal(0L, Scalar("SELECT COUNT(*) FROM tblBooks", created))
        Assert.Equal(created, SettingsDatabase())

        ' Start raises FormClosing on this Main, which saves the settings. The restarted program
        ' therefore opens New.mdb, and the book goes there.
        main = Start()
        AddBook(main, "Emma", "Author")
        Assert.Equal(1L, Scalar("SELECT COUNT(*) FROM tblBooks WHERE Title = 'Emma'", created))
    End Sub

    <Fact>
    Public Sub OpenShowsAnotherLibraryAndRefusesAFileThatIsNotOne()
        Dim main As PLM.Main = FirstStart()
        AddBook(main, "Dune", "Author")
        Dim other As String = Library("Other.mdb")
        IO.File.Copy(Path.Combine(Folder, "Library.mdb"), other)
        ' FirstStart deletes Library.mdb but not Other.mdb, so the copy holds the only Dune.
        main = FirstStart()
        ClickToOpen(main.mnuOpen)
        Pick(other)
        WaitUntil(Function() main.dgvMain.Rows.Count = 1)
        Assert.Equal("Dune", Run(Function() main.txtTitle.Text))
        Assert.Equal(other, SettingsDatabase())

        Dim notes As String = Library("notes.txt")
        IO.File.WriteAllText(notes, "not a library")
        ClickToOpen(main.mnuOpen)
        Pick(notes)
        ' Pick returns as soon as a message box shows, which here is the refusal.
        Assert.StartsWith("You must open a valid database", Answer())
    End Sub

    <Fact>
    Public Sub BackupCopiesTheOpenLibraryAndSaysSo()
        Dim main As PLM.Main = FirstStart()
        AddBook(main, "Dune", "Author")
        Dim backup As String = Library("Backup.mdb")
        ClickToOpen(main.mnuBackup)
        Pick(backup)
        Assert.Equal("Backup completed successfully!", Answer())
        Assert.Equal("Dune", Scalar("SELECT Title FROM tblBooks", backup))
    End Sub

    <Fact>
    Public Sub CompactKeepsTheBooksAndLeavesNoTempFile()
        Dim main As PLM.Main = FirstStart()
        AddBook(main, "Dune", "Author")
        AddBook(main, "Emma", "Author")
        ClickToOpen(main.mnuCompact)
        Assert.Equal("Finished Compacting Database!", Answer())
        ' Compacting goes through Library.mdb.temp beside the library, so the test waits until
        ' that file is gone before reading the library.
        WaitUntil(Function() Not File.Exists(Path.Combine(Folder, "Library.mdb.temp")))
        Assert.Equal(2L, Scalar("SELECT COUNT(*) FROM tblBooks"))

        ' A damaged library that cannot be compacted stays where it was.
        File.WriteAllText(Path.Combine(Folder, "Library.mdb"), "damaged")
        ClickToOpen(main.mnuCompact)
        Assert.Contains("not a database", Answer())
        ' After the failure, the damaged text is still in Library.mdb and no temp file is left.
        Assert.Equal("damaged", File.ReadAllText(Path.Combine(Folder, "Library.mdb")))
        Assert.False(File.Exists(Path.Combine(Folder, "Library.mdb.temp")))
    End Sub

    <Fact>
    Public Sub ConvertUpdatesAnOlderLibraryOnceAndRefusesASecondTime()
        Dim main As PLM.Main = FirstStart()
        ' The form holds 412 pages and a cost of 5.25 for this book, so the zeros checked later
        ' show that these values did not carry over to the older library's books.
        AddBook(main, "Dune", "Frank Herbert", Sub()
                                                   main.nudPages.Value = 412
                                                   main.nudCost.Value = 5.25D
                                               End Sub)
        Dim older As String = Library("Older.mdb")
        Using cn As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & older)
            cn.Open()
            ' Builds a library in the older layout directly through SQLite. It has a Borrowed
            ' column and none of Location, eBook, Copies or Condition.
            Using cmd As New Mono.Data.Sqlite.SqliteCommand("CREATE TABLE tblBooks (Title varchar(255) NOT NULL, Author varchar(255) NOT NULL, Publisher varchar(255), Year integer, Category varchar(255), Binding varchar(255), Pages integer, Cost currency, Status varchar(255), Rating integer, Borrowed varchar(255), ISBN varchar(255), Description memo, Cover image, PRIMARY KEY (Title, Author)); INSERT INTO tblBooks (Title, Author, Borrowed) VALUES ('Dune', 'Frank Herbert', 'Ann'), ('Emma', 'Jane Austen', NULL)", cn)
                cmd.ExecuteNonQuery()
            End Using
        End Using
        ClickToOpen(main.mnuConvertLibraryToolStripMenuItem)
        Pick(older)
        Assert.Equal("Database conversion completed successfully.", Answer())
        ' Scalar without WHERE reads the first row, Dune, whose Borrowed value Ann has moved into
        ' Location. In the same row, eBook became Browse, Copies became 1, and Condition is NULL.
        Assert.Equal("Ann", Scalar("SELECT Location FROM tblBooks", older))
        Assert.Equal("Browse", Scalar("SELECT eBook FROM tblBooks", older))
        Assert.Equal(1L, Scalar("SELECT Copies FROM tblBooks", older))
        Assert.IsType(Of DBNull)(Scalar("SELECT Condition FROM tblBooks", older))
        ClickToOpen(main.mnuOpen)
        Pick(older)
        WaitUntil(Function() main.dgvMain.Rows.Count = 2)
        Assert.Equal("Ann", Run(Function() main.cboLocation.Text))
        ' Moving through books without a cost or pages, and saving, gives them none.
        Run(Sub() main.dgvMain.CurrentCell = main.dgvMain.Rows(1).Cells("Title"))
        Run(Sub() main.dgvMain.CurrentCell = main.dgvMain.Rows(0).Cells("Title"))
        ' Moving to row 1 and back to row 0 loads each book's fields, and with NULL cost and pages
        ' the boxes show zero.
        Assert.Equal(0D, Run(Function() main.nudCost.Value + main.nudPages.Value))
        Click(main.picSave)
        ' Saving then writes NULL rather than the zeros shown.
        Assert.Equal(0L, Scalar("SELECT COUNT(*) FROM tblBooks WHERE Cost IS NOT NULL OR Pages IS NOT NULL", older))

        ClickToOpen(main.mnuConvertLibraryToolStripMenuItem)
        Pick(older)
        ' A second conversion of the same file is refused with a message.
        Assert.Equal("Could not convert database. The database may have already been converted.", Answer())
    End Sub
End Class
