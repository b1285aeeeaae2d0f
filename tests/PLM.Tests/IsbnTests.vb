Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

''' <summary>
''' Starts the ISBN look-up stand-in (IsbnServer.exe, beside the tests) once on a free loopback
''' port, points the program's web requests at it through http_proxy, and kills it at the end.
''' </summary>
Public Class IsbnServer
    Implements IDisposable

    Private Shared server As Process
    Private Shared port As Integer

    Public Sub New()
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        port = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        ' Mono reads it once, for the first web request.
        Environment.SetEnvironmentVariable("http_proxy", "http://127.0.0.1:" & port)
        Start()
    End Sub

    ''' <summary>
    ''' Starts the stand-in on the port and waits until it listens.
    ''' </summary>
    Public Shared Sub Start()
        Dim info As New ProcessStartInfo("mono", """" & Path.Combine(Folder, "IsbnServer.exe") & """ " & port & " YOUR_AWS_ACCESS_KEY_ID YOUR_AWS_SECRET_KEY")
        info.UseShellExecute = False
        info.RedirectStandardOutput = True
        server = Process.Start(info)
        server.StandardOutput.ReadLine()
    End Sub

    ''' <summary>
    ''' Pauses (STOP) or resumes (CONT) the stand-in, as a slow network would.
    ''' </summary>
    Public Shared Sub Signal(ByVal name As String)
        Process.Start(New ProcessStartInfo("kill", "-" & name & " " & server.Id) With {.UseShellExecute = False}).WaitForExit()
    End Sub

    Public Shared Sub [Stop]()
        server.Kill()
        server.WaitForExit()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        [Stop]()
    End Sub
End Class

Public Class IsbnTests
    Implements IClassFixture(Of IsbnServer), IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        Program.Close()
    End Sub

    ''' <summary>
    ''' A mouse click on a button, which takes the focus first. (Mono's one caret, left in a text
    ''' box, was seen to crash the run when other threads' boxes repaint as the window closes.)
    ''' </summary>
    Private Shared Sub Press(ByVal button As Button)
        Run(Sub() button.Focus())
        Click(button)
    End Sub

    Private Shared Sub Fetch(ByVal main As PLM.Main, ByVal isbn As String)
        Run(Sub() main.txtISBN.Text = isbn)
        Click(main.picISBN)
        WaitUntil(Function() Not main.lblWait.Visible)
    End Sub

    <Fact>
    Public Sub IsbnLookUpFillsTheNewBookAndInsertStoresIt()
        Dim main As PLM.Main = FirstStart()
        Click(main.picAdd)
        Fetch(main, "0306406152")
        Assert.Equal("Ships of the Northern Coast", Run(Function() main.txtTitle.Text))
        Assert.Equal("Margaret Hale", Run(Function() main.txtAuthor.Text))
        Assert.Equal("Harbour Press", Run(Function() main.cboPublisher.Text))
        Assert.Equal("1987", Run(Function() main.txtYear.Text))
        Assert.Equal(312D, Run(Function() main.nudPages.Value))
        Assert.Equal(24.95D, Run(Function() main.nudCost.Value))
        Assert.Equal("Hardcover", Run(Function() main.cboBinding.Text))
        Assert.StartsWith("A history of the trading ships", Run(Function() main.txtDescription.Text))
        Assert.NotNull(Run(Function() main.picCover.Image))
        Click(main.picAdd)
        Assert.Equal("Margaret Hale", Scalar("SELECT Author FROM tblBooks WHERE Title = 'Ships of the Northern Coast' AND ISBN = '0306406152'"))
        Assert.Equal("Harbour Press|1987|312|24.95|Hardcover", Scalar("SELECT Publisher || '|' || Year || '|' || Pages || '|' || Cost || '|' || Binding FROM tblBooks"))
        Assert.NotNull(Scalar("SELECT Description FROM tblBooks"))
        Assert.Equal(File.ReadAllBytes(Path.Combine(Folder, "blank.gif")), Scalar("SELECT Cover FROM tblBooks"))

        ' The next new book shows no cover, so it gets its own.
        Click(main.picAdd)
        Fetch(main, "1904123775")
        Click(main.picAdd)
        Assert.Equal(File.ReadAllBytes(Path.Combine(Folder, "blank.gif")), Scalar("SELECT Cover FROM tblBooks WHERE ISBN = '1904123775'"))
    End Sub

    <Fact>
    Public Sub MovingToAnotherBookDuringALookUpLeavesTheResultsToTheBookLookedUp()
        Dim main As PLM.Main = FirstStart()
        AddBook(main, "Dune", "Frank Herbert")
        AddBook(main, "Emma", "Jane Austen")
        Run(Sub() main.dgvMain.CurrentCell = main.dgvMain.Rows(0).Cells("Title"))
        Run(Sub() main.txtISBN.Text = "0306406152")
        IsbnServer.Signal("STOP")
        Click(main.picISBN)
        Thread.Sleep(1000)
        Run(Sub() main.dgvMain.CurrentCell = main.dgvMain.Rows(1).Cells("Title"))
        IsbnServer.Signal("CONT")
        WaitUntil(Function() Not main.lblWait.Visible)
        Click(main.picSave)
        Assert.Equal("0306406152|Harbour Press|188", Scalar("SELECT ISBN || '|' || Publisher || '|' || length(Cover) FROM tblBooks WHERE Title = 'Dune'"))
        Assert.Equal(0L, Scalar("SELECT COUNT(ISBN) + COUNT(Publisher) + COUNT(Cover) FROM tblBooks WHERE Title = 'Emma'"))
    End Sub

    <Fact>
    Public Sub Isbn13WithHyphensAndSpacesIsLookedUpThroughItsIsbn10()
        Dim main As PLM.Main = FirstStart()
        Click(main.picAdd)
        Fetch(main, "978-0-306 40615-7")
        Assert.Equal("9780306406157", Run(Function() main.txtISBN.Text))
        Assert.Equal("Ships of the Northern Coast", Run(Function() main.txtTitle.Text))
    End Sub

    <Fact>
    Public Sub EmptyUnknownOrUnreachableIsbnShowsAMessageAndLeavesTheFields()
        Dim main As PLM.Main = FirstStart()
        Click(main.picAdd)
        ClickToOpen(main.picISBN)
        Assert.Equal("Please enter an ISBN number.", Answer())

        Run(Sub() main.txtISBN.Text = "0000000000")
        Run(Sub() main.txtDescription.Text = "Notes")
        ClickToOpen(main.picISBN)
        Assert.Equal("Failure to connect.", Answer())
        WaitUntil(Function() Not main.lblWait.Visible)
        Assert.Equal("Notes", Run(Function() main.txtTitle.Text & main.txtAuthor.Text & main.cboPublisher.Text & main.txtYear.Text & main.txtDescription.Text & main.cboBinding.Text))
        Assert.Equal(0D, Run(Function() main.nudPages.Value + main.nudCost.Value))
        Assert.Null(Run(Function() main.picCover.Image))

        IsbnServer.Stop()
        Try
            Run(Sub() main.txtISBN.Text = "0306406152")
            ClickToOpen(main.picISBN)
            Assert.Equal("Failure to connect.", Answer())
            WaitUntil(Function() Not main.lblWait.Visible)
        Finally
            IsbnServer.Start()
        End Try
        Assert.Equal("", Run(Function() main.txtTitle.Text))
        Assert.Equal(0D, Run(Function() main.nudPages.Value))
    End Sub

    <Fact>
    Public Sub BulkAddsEachTypedIsbnAndABadLineStopsTheRun()
        Dim main As PLM.Main = FirstStart()
        ClickToOpen(main.mnuBulk)
        Dim bulk As PLM.Bulk = WaitFor("Bulk")
        ' Lines typed with Enter come back joined by vbLf.
        Run(Sub() bulk.txtISBNs.Text = "0306406152" & vbLf & "19041")
        Press(bulk.btnStart)
        Assert.Equal("19041 is not a valid ISBN on line number 2.", Answer())
        Assert.Equal(0L, Scalar("SELECT COUNT(*) FROM tblBooks"))
        ' The run ends just after its message box closes.
        WaitUntil(Function() Not bulk.bgwBulk.IsBusy)

        ' The last line is not listed, so its lookup fails, and its book gets no field of the line
        ' before.
        Run(Sub() bulk.txtISBNs.Text = "0306406152" & vbLf & "1-904123-77-5" & vbLf & "1904123783" & vbLf & "0000000000")
        Press(bulk.btnStart)
        Assert.Equal("Failure to connect.", Answer())
        WaitUntil(Function() bulk.IsDisposed AndAlso main.lblCount.Text = "Books: 4")
        Assert.Equal("Progress: 4/4", Run(Function() bulk.lblProgress.Text))
        Assert.Equal("", Scalar("SELECT Title || Author || Publisher || Cost FROM tblBooks WHERE ISBN = '0000000000'"))
        Assert.Equal("Greenway Books|12.99|208|Paperback", Scalar("SELECT Publisher || '|' || Cost || '|' || Pages || '|' || Binding FROM tblBooks WHERE ISBN = '1904123775' AND Title = 'A Field Guide to Garden Birds' AND Author = 'Thomas Reed, Anna Lindqvist'"))
        Assert.Equal("Ships of the Northern Coast", Run(Function() main.dgvMain.Rows(0).Cells("Title").Value))
        Assert.Equal("The Quiet Orchard", Run(Function() main.dgvMain.Rows(2).Cells("Title").Value))
    End Sub
End Class
