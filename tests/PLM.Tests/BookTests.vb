''' <summary>
''' Drives book editing on the main window from the test thread and checks both what the form shows
''' and the rows of the SQLite library file, read back through Scalar. Each test begins with
''' FirstStart, which deletes settings.xml and Library.mdb, so no rows from other tests appear.
''' Plain clicks go through Click and finish on the window thread. A click that shows a message box
''' goes through ClickToOpen and is then answered with Answer. Dispose closes the Main after every
''' test through Program.Close.
''' </summary>
Public Class BookTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        Program.Close()
    End Sub

    <Fact>
    Public Sub InsertedBookIsInTheFileAndInTheGridAfterARestart()
        ' The first click on picAdd starts a blank new book. The second, after the fields are
        ' filled, inserts it, as AddBook does.
        Dim main As PLM.Main = FirstStart()
        Click(main.picAdd)
        Run(Sub()
                main.txtTitle.Text = "Dune"
                main.txtAuthor.Text = "Frank Herbert"
                main.cboPublisher.Text = "Ace"
                main.txtYear.Text = "1965"
                main.nudPages.Value = 412
                main.nudCost.Value = 9.99D
            End Sub)
        Click(main.picAdd)
        Assert.Equal("Books: 1", Run(Function() main.lblCount.Text))
        Assert.Equal("Ace", Scalar("SELECT Publisher FROM tblBooks WHERE Title = 'Dune' AND Author = 'Frank Herbert'"))
        ' ExecuteScalar returns SQLite integers as Long, hence 412L: an Integer 412 would not
        ' equal it.
        Assert.Equal(412L, Scalar("SELECT Pages FROM tblBooks"))
        ' Status was never set, so "Not Read" is the value a new book is given.
        Assert.Equal("Not Read", Scalar("SELECT Status FROM tblBooks"))

        ' Start closes this Main, raising FormClosing, and opens a fresh one, so what follows is
        ' read back from the file.
        main = Start()
        Assert.Equal("Books: 1", Run(Function() main.lblCount.Text))
        Assert.Equal("Dune", Run(Function() main.dgvMain.Rows(0).Cells("Title").Value))
        Assert.Equal("1965", Run(Function() main.txtYear.Text))
    End Sub

    <Fact>
    Public Sub SecondBookWithTheSameTitleAndAuthorIsRefused()
        Dim main As PLM.Main = FirstStart()
        AddBook(main, "Dune", "Frank Herbert")
        Click(main.picAdd)
        Run(Sub()
                main.txtTitle.Text = "Dune"
                main.txtAuthor.Text = "Frank Herbert"
            End Sub)
        ' The refusal shows a modal box. Click would block inside Invoke until the box closed, so
        ' ClickToOpen posts the click and Answer closes the box.
        ClickToOpen(main.picAdd)
        Assert.Contains("Dune", Answer())
        Assert.Equal(1L, Scalar("SELECT COUNT(*) FROM tblBooks"))
    End Sub

    <Fact>
    Public Sub SaveWritesAnEditCancelDropsANewBookDeleteRemovesOne()
        Dim main As PLM.Main = FirstStart()
        ' Delete with no book does nothing.
        Click(main.picDelete)
        AddBook(main, "Dune", "Frank Herbert")
        AddBook(main, "Emma", "Jane Austen")
        ' After AddBook, Emma is the current book, so the publisher typed here and then saved
        ' lands in Emma's row.
        Run(Sub() main.cboPublisher.Text = "Penguin")
        Click(main.picSave)
        Assert.Equal("Penguin", Scalar("SELECT Publisher FROM tblBooks WHERE Title = 'Emma'"))

        Click(main.picAdd)
        Run(Sub() main.txtTitle.Text = "Ulysses")
        Click(main.picCancel)
        ' Cancel dropped the unsaved Ulysses, so this Save still leaves two rows.
        Click(main.picSave)
        Assert.Equal("Books: 2", Run(Function() main.lblCount.Text))
        Assert.Equal(2L, Scalar("SELECT COUNT(*) FROM tblBooks"))

        ' The title is read rather than assumed, since the form decides which book is current
        ' after Cancel.
        Dim title As String = Run(Function() main.txtTitle.Text)
        Click(main.picDelete)
        Assert.Equal(0L, Scalar("SELECT COUNT(*) FROM tblBooks WHERE Title = '" & title & "'"))
        Assert.Equal(1L, Scalar("SELECT COUNT(*) FROM tblBooks"))
    End Sub

    <Fact>
    Public Sub CancelUndoesAnEditOfASavedBookAndTheGridShowsEachBookOnce()
        Dim main As PLM.Main = FirstStart()
        AddBook(main, "Dune", "Frank Herbert")
        AddBook(main, "Emma", "Jane Austen", Sub() main.txtYear.Text = "1815")
        AddBook(main, "Ulysses", "James Joyce")
        Assert.Equal(3, Run(Function() main.dgvMain.Rows.Count))

        Dim shown As String = Nothing
        ' The handler keeps what the grid last painted in Emma's Status cell (row 1, after Dune),
        ' so the checks see the shown value rather than the bound data.
        Run(Sub() AddHandler main.dgvMain.CellPainting, Sub(s, ev) If ev.RowIndex = 1 AndAlso ev.ColumnIndex = main.dgvMain.Columns("Status").Index Then shown = ev.FormattedValue)
        Run(Sub() main.dgvMain.CurrentCell = main.dgvMain.Rows(1).Cells("Title"))
        Run(Sub()
                main.txtYear.Text = "1999"
                main.cboStatus.SelectedItem = "Finished"
            End Sub)
        WaitUntil(Function() shown = "Finished")
        Click(main.picCancel)
        Assert.Equal("1815|Not Read", Run(Function() main.txtYear.Text & "|" & main.cboStatus.Text))
        ' Waiting for "Finished" before Cancel and for "Not Read" after it shows that the grid
        ' repainted with the restored status.
        WaitUntil(Function() shown = "Not Read", 5)
        Click(main.picSave)
        ' The || operator joins Year and Status in SQLite, so one Scalar checks both, giving
        ' "1815|Not Read".
        Assert.Equal("1815|Not Read", Scalar("SELECT Year || '|' || Status FROM tblBooks WHERE Title = 'Emma'"))
    End Sub

    <Fact>
    Public Sub CoverIsStoredOnSaveAndRemoveClearsIt()
        Dim main As PLM.Main = FirstStart()
        AddBook(main, "Dune", "Frank Herbert")
        Dim image As String = Path.Combine(Folder, "picked.png")
        Using picture As New System.Drawing.Bitmap(20, 30)
            picture.Save(image, System.Drawing.Imaging.ImageFormat.Png)
        End Using
        Choose(main.ofdCover, image)
        Click(main.picSave)
        ' The stored bytes equal the PNG file's bytes, so the cover is kept as the file's bytes. A
        ' height of 30 tells the 20 by 30 picture apart from its width.
        Assert.Equal(File.ReadAllBytes(image), Scalar("SELECT Cover FROM tblBooks"))
        Assert.Equal(30, Run(Function() main.picCover.Image.Height))
        Click(main.picAdd)
        ' A new book shows no cover, and Cancel brings back the saved book with its cover.
        Assert.Null(Run(Function() main.picCover.Image))
        Click(main.picCancel)
        Assert.Equal(30, Run(Function() main.picCover.Image.Height))

        Click(main.picRemove)
        Assert.Null(Run(Function() main.picCover.Image))
        Click(main.picSave)
        ' Remove followed by Save writes NULL, which ADO.NET returns as DBNull.
        Assert.IsType(Of DBNull)(Scalar("SELECT Cover FROM tblBooks"))
    End Sub
End Class
