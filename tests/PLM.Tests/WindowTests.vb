''' <summary>
''' Drives the Statistics and Options windows of a running main form and checks what they show and
''' what they change. Each test starts the program with FirstStart, opens a window from its menu
''' item, reads and sets controls through Run, and clicks the window's buttons. Dispose closes the
''' program after every test. The column checks compare the sorted names of the visible grid
''' columns, so the order of the columns on screen does not matter.
''' </summary>
Public Class WindowTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        Program.Close()
    End Sub

    <Fact>
    Public Sub StatisticsShowTheLibrarysFiguresAndClose()
        Dim main As PLM.Main = FirstStart()
        AddBook(main, "Dune", "Frank Herbert", Sub()
                                                             main.nudCopies.Value = 2
                                                             main.nudPages.Value = 412
                                                             main.nudCost.Value = 9.99D
                                                             main.cboStatus.SelectedItem = "Finished"
                                                         End Sub)
        AddBook(main, "Emma", "Jane Austen", Sub()
                                                           main.nudPages.Value = 300
                                                           main.nudCost.Value = 5.5D
                                                       End Sub)
        AddBook(main, "Ulysses", "James Joyce", Sub() main.cboStatus.SelectedItem = "Read Again")

        ClickToOpen(main.mnuStatistics)
        Dim stats As PLM.Stats = DirectCast(WaitFor("Stats"), PLM.Stats)
        ' The expected figures are 3 books and 4 copies, since Dune has 2 and each of the other
        ' two counts 1. Pages are 412+300 = 712 and cost is 9.99+5.5 = 15.49. Each status appears
        ' once, with Emma the book set to neither Finished nor Read Again.
        Assert.Equal({"3", "4", "712", "15.49", "1", "1", "1"}, Run(Function() {stats.lblBooks, stats.lblCopies, stats.lblPages, stats.lblCost, stats.lblNotRead, stats.lblReadAgain, stats.lblFinished}.Select(Function(l) l.Text).ToArray()))
        Click(stats.btnClose)
        WaitUntil(Function() stats.IsDisposed)
    End Sub

    Private Shared Function Shown(ByVal main As PLM.Main) As String()
        Return Run(Function() main.dgvMain.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).Select(Function(c) c.Name).OrderBy(Function(n) n).ToArray())
    End Function

    <Fact>
    Public Sub OptionsOkChangesTheColumnsForGoodAndCancelLeavesThem()
        Dim main As PLM.Main = FirstStart()
        Dim before As String() = Shown(main)
        Assert.Contains("Publisher", before)
        Assert.DoesNotContain("Category", before)

        ClickToOpen(main.mnuOptions)
        Dim options As PLM.frmOptions = DirectCast(WaitFor("frmOptions"), PLM.frmOptions)
        Run(Sub()
                options.chkPublisher.Checked = False
                options.chkCategory.Checked = True
            End Sub)
        Click(options.btnOK)
        ' The expected columns are the first view without Publisher and with Category, sorted the
        ' same way Shown sorts them.
        Dim after As String() = before.Except({"Publisher"}).Concat({"Category"}).OrderBy(Function(n) n).ToArray()
        Assert.Equal(after, Shown(main))

        ' After a restart the OK choice must still hold, and Cancel must then leave Cost shown.
        main = Start()
        Assert.Equal(after, Shown(main))
        ClickToOpen(main.mnuOptions)
        options = DirectCast(WaitFor("frmOptions"), PLM.frmOptions)
        Run(Sub() options.chkCost.Checked = False)
        Click(options.btnCancel)
        WaitUntil(Function() Not options.Visible)
        Assert.Equal(after, Shown(main))
    End Sub
End Class
