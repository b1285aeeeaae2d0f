''' <summary>
''' Checks the main window's dropdown lists kept in settings.xml (publishers, categories, and
''' borrowers shown in cboLocation), along with the filter, the search box, the rating stars and the
''' eBook link. Items and Titles read a combo box's entries and the grid's titles on the window
''' thread. Titles sorts them so the checks do not depend on the grid's order. Each test starts from
''' an empty folder, and Dispose closes the Main.
''' </summary>
Public Class ListTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        Program.Close()
    End Sub

    Private Shared Function Items(ByVal box As ComboBox) As String()
        ' Cast(Of String) expects every entry to be a String and throws on any other type.
        Return Run(Function() box.Items.Cast(Of String).ToArray())
    End Function

    Private Shared Function Titles(ByVal main As PLM.Main) As String()
        Return Run(Function() main.dgvMain.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("Title").Value)).OrderBy(Function(t) t).ToArray())
    End Function

    <Fact>
    Public Sub ListsTakeNewEntriesRefuseBadOnesDropRemovedOnesAndComeBackAfterARestart()
        Dim main As PLM.Main = FirstStart()
        Run(Sub() main.cboPublisher.Text = "Ace")
        Click(main.picPubAdd)
        For Each category As String In {"Fantasy", "Horror"}
            Run(Sub() main.cboCategory.Text = category)
            Click(main.picCatAdd)
        Next
        Run(Sub() main.cboLocation.Text = "Anna")
        Click(main.picBorAdd)
        ' The file is read without a restart, so each add has already written settings.xml.
        Dim saved As String = File.ReadAllText(Path.Combine(Folder, "settings.xml"))
        Assert.Contains("<publisher>Ace</publisher>", saved)
        Assert.Contains("<category>Horror</category>", saved)
        Assert.Contains("<borrower>Anna</borrower>", saved)

        Dim messages As New List(Of String)
        ' Each refusal shows a message box, so each entry is clicked with ClickToOpen and answered
        ' before the next. The three entries are an empty name, an apostrophe and a duplicate.
        For Each entry As String In {"", "O'Reilly", "Ace"}
            Run(Sub() main.cboPublisher.Text = entry)
            ClickToOpen(main.picPubAdd)
            messages.Add(Answer())
        Next
        Assert.Equal({"You must enter a publisher to add it to the dropdown list.", "Publisher contains invalid characters.", "Ace is already in the list."}, messages)
        ' None of the refused entries reached the list.
        Assert.Equal({"Ace"}, Items(main.cboPublisher))

        Run(Sub() main.cboCategory.Text = "Horror")
        ' Delete removes the entry whose text is in the box.
        Click(main.picCatDel)
        Run(Sub() main.cboLocation.Text = "Anna")
        Click(main.picBorDel)
        ' The restart goes through FormClosing, so the lists read back are the ones saved after
        ' the deletes, with Horror and Anna gone.
        main = Start()
        Assert.Equal({"Ace"}, Items(main.cboPublisher))
        Assert.Equal({"Fantasy"}, Items(main.cboCategory))
        Assert.Empty(Items(main.cboLocation))
    End Sub

    <Fact>
    Public Sub FilterFillsItsValuesShowsTheMatchingBooksAndTurnsOff()
        Dim main As PLM.Main = FirstStart()
        For Each publisher As String In {"Ace", "Penguin"}
            Run(Sub() main.cboPublisher.Text = publisher)
            Click(main.picPubAdd)
        Next
        AddBook(main, "Dune", "Frank Herbert", Sub()
                                                   main.cboPublisher.Text = "Ace"
                                                   main.cboStatus.SelectedItem = "Finished"
                                               End Sub)
        AddBook(main, "Emma", "Jane Austen", Sub() main.cboPublisher.Text = "Penguin")
        AddBook(main, "Ulysses", "James Joyce", Sub() main.cboPublisher.Text = "Penguin")

        ' Picking a filter category fills cboFilter with that field's values.
        Run(Sub() main.cboFilterCat.SelectedItem = "Publisher")
        Assert.Equal({"Ace", "Penguin"}, Items(main.cboFilter))
        Run(Sub() main.cboFilter.SelectedItem = "Penguin")
        Assert.Equal("Books: 2", Run(Function() main.lblCount.Text))
        Assert.Equal({"Emma", "Ulysses"}, Titles(main))

        Run(Sub() main.cboFilterCat.SelectedItem = "Status")
        ' Status values come in this fixed order, not sorted.
        Assert.Equal({"Not Read", "Read Again", "Finished"}, Items(main.cboFilter))
        Run(Sub() main.cboFilter.SelectedItem = "Finished")
        Assert.Equal("Books: 1", Run(Function() main.lblCount.Text))
        Assert.Equal({"Dune"}, Titles(main))

        ' The Filter Off entry shows all three books again.
        Run(Sub() main.cboFilterCat.SelectedItem = "--- Filter Off ---")
        Assert.Equal("Books: 3", Run(Function() main.lblCount.Text))
    End Sub

    <Fact>
    Public Sub SearchShowsTheBooksWhoseTitleOrAuthorHoldsTheTextAndClearShowsAll()
        Dim main As PLM.Main = FirstStart()
        AddBook(main, "Dune", "Frank Herbert")
        AddBook(main, "Emma", "Jane Austen")
        AddBook(main, "At Swim-Two-Birds", "Flann O'Brien")
        AddBook(main, "M*A*S*H", "Richard Hooker")

        ' The match ignores case, so "dun" finds Dune. "o'b" finds the author O'Brien, which shows
        ' that authors are searched and that a typed apostrophe works as is.
        Run(Sub() main.txtSearch.Text = "dun")
        Assert.Equal({"Dune"}, Titles(main))
        Run(Sub() main.txtSearch.Text = "o'b")
        Assert.Equal({"At Swim-Two-Birds"}, Titles(main))
        Assert.Equal("Books: 1", Run(Function() main.lblCount.Text))
        ' Typed wildcards and brackets match themselves.
        Run(Sub() main.txtSearch.Text = "*a*s")
        ' "*a*s" is matched as plain text, so only M*A*S*H, which holds "*A*S", is shown.
        Assert.Equal({"M*A*S*H"}, Titles(main))
        Run(Sub() main.txtSearch.Text = "[")
        ' A lone "[" matches no title or author, and the count shows zero.
        Assert.Equal("Books: 0", Run(Function() main.lblCount.Text))

        Click(main.btnClear)
        ' Clear empties the box and shows all four books.
        Assert.Equal("", Run(Function() main.txtSearch.Text))
        Assert.Equal("Books: 4", Run(Function() main.lblCount.Text))
    End Sub

    <Fact>
    Public Sub StarsFollowTheRatingAlsoWhenMovingBetweenBooks()
        Dim main As PLM.Main = FirstStart()
        ' The stars shown, as "****-" for four of five.
        Dim stars As Func(Of String) = Function() String.Concat({main.picStar1, main.picStar2, main.picStar3, main.picStar4, main.picStar5}.Select(Function(p) If(p.Image Is Nothing, "-", "*")))
        AddBook(main, "Dune", "Frank Herbert", Sub() main.trbRating.Value = 4)
        AddBook(main, "Emma", "Jane Austen")
        ' Range(0, 6) gives 0 to 5, so rating 3, for example, must show "***--".
        For Each rating As Integer In Enumerable.Range(0, 6)
            Run(Sub() main.trbRating.Value = rating)
            Assert.Equal(New String("*"c, rating) & New String("-"c, 5 - rating), Run(stars))
        Next
        ' Dune's rating of 4 comes back when Dune is current again.
        Run(Sub() main.dgvMain.CurrentCell = main.dgvMain.Rows(0).Cells("Title"))
        Assert.Equal("Dune", Run(Function() main.txtTitle.Text))
        Assert.Equal("****-", Run(stars))
        Run(Sub() main.dgvMain.CurrentCell = main.dgvMain.Rows(1).Cells("Title"))
        ' Emma was current through the loop, which left its rating at 5, and moving away and back
        ' keeps that 5.
        Assert.Equal("*****", Run(stars))
    End Sub

    <Fact>
    Public Sub EBookLinkBrowsesOpensTheFileIsSavedAndDeleted()
        Dim main As PLM.Main = FirstStart()
        AddBook(main, "Dune", "Frank Herbert")
        ClickToOpen(main.lnkeBook)
        ' Clicking the link here opens a file dialog. Its Cancel button is focused and pressed
        ' inside the dialog's own Invoke.
        Dim dialog As Form = WaitFor("DialogForm")
        dialog.Invoke(Sub()
                          Dim cancel As Button = dialog.Controls.OfType(Of Button).First(Function(b) b.Text = "Cancel")
                          cancel.Focus()
                          cancel.PerformClick()
                      End Sub)

        ' The apostrophe and space in the name check that the path reaches the opener as one
        ' argument, unchanged.
        Dim book As String = Path.Combine(Folder, "Dune's copy.epub")
        File.WriteAllText(book, "")
        ' Choose sets FileName and raises OnFileOk, so the path is taken as if OK had been
        ' pressed.
        Choose(main.ofdLocation, book)
        Assert.Equal(book, Run(Function() main.lnkeBook.Text))
        Assert.True(Run(Function() main.piceBookDel.Visible))

        ' An opener on PATH that writes down what it was given.
        Dim bin As String = Path.Combine(Folder, "opener")
        Dim received As String = Path.Combine(bin, "received")
        Directory.CreateDirectory(bin)
        File.Delete(received)
        ' The script writes its first argument, without a newline, to the received file, so the
        ' file can be compared to the path exactly.
        File.WriteAllText(Path.Combine(bin, "xdg-open"), "#!/bin/sh" & vbLf & "printf '%s' ""$1"" > """ & received & """" & vbLf)
        Diagnostics.Process.Start("chmod", "+x """ & Path.Combine(bin, "xdg-open") & """").WaitForExit()
        Dim oldPath As String = Environment.GetEnvironmentVariable("PATH")
        ' bin goes first on PATH so that this xdg-open is found before any other, and the old PATH
        ' is restored in Finally.
        Environment.SetEnvironmentVariable("PATH", bin & ":" & oldPath)
        Try
            ClickToOpen(main.lnkeBook) ' A failure would open a message box.
            WaitUntil(Function() File.Exists(received))
        Finally
            Environment.SetEnvironmentVariable("PATH", oldPath)
        End Try
        Assert.Equal(book, File.ReadAllText(received))

        Click(main.picSave)
        Assert.Equal(book, Scalar("SELECT eBook FROM tblBooks"))
        ' Deleting the link sets its text back to Browse and hides the delete picture, and the
        ' next Save stores Browse in eBook.
        Click(main.piceBookDel)
        Assert.Equal("Browse", Run(Function() main.lnkeBook.Text))
        Assert.False(Run(Function() main.piceBookDel.Visible))
        Click(main.picSave)
        Assert.Equal("Browse", Scalar("SELECT eBook FROM tblBooks"))
    End Sub
End Class
