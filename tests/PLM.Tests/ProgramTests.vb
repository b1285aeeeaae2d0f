Imports System.Drawing
Imports System.Threading

''' <summary>
''' Settings, About, help and the jobs that end the program. What the program hands to the opener
''' (xdg-open) is caught by an xdg-open put first on PATH, during these tests only, that writes its
''' argument to opened.txt; programs started from here inherit that PATH.
''' </summary>
Public Class ProgramTests
    Implements IDisposable

    Private Shared ReadOnly Log As String = Path.Combine(Folder, "opened.txt")
    Private Shared ReadOnly Opener As String = Path.Combine(Folder, "opener")
    Private ReadOnly searched As String = Environment.GetEnvironmentVariable("PATH")

    Shared Sub New()
        Directory.CreateDirectory(Opener)
        File.WriteAllText(Path.Combine(Opener, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" >> '" & Log & "'" & vbLf)
        Process.Start(New ProcessStartInfo("chmod", "+x " & Path.Combine(Opener, "xdg-open")) With {.UseShellExecute = False}).WaitForExit()
    End Sub

    Public Sub New()
        File.Delete(Log)
        Environment.SetEnvironmentVariable("PATH", Opener & ":" & searched)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Program.Close()
        Environment.SetEnvironmentVariable("PATH", searched)
    End Sub

    ''' <summary>
    ''' Waits for the opener to have been handed this many things and returns them. Given a time, it
    ''' returns Nothing when that runs out.
    ''' </summary>
    Private Shared Function Opened(ByVal count As Integer, Optional ByVal seconds As Integer = 0) As String()
        Dim until As Date = Date.Now.AddSeconds(If(seconds = 0, 30, seconds))
        While Not File.Exists(Log) OrElse File.ReadAllLines(Log).Length < count
            If Date.Now > until AndAlso seconds > 0 Then Return Nothing
            If Date.Now > until Then Throw New TimeoutException("The opener was handed fewer than " & count & ".")
            Thread.Sleep(100)
        End While
        Return File.ReadAllLines(Log)
    End Function

    Private Shared Function Xdotool(ByVal args As String, ByVal display As String) As String()
        Dim info As New ProcessStartInfo("xdotool", args) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        info.EnvironmentVariables("DISPLAY") = display
        Using p As Process = Process.Start(info)
            Return p.StandardOutput.ReadToEnd().Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
        End Using
    End Function

    ''' <summary>
    ''' Waits for a shown window whose name matches and returns its id, after a moment for the
    ''' window to lay itself out, as a click or key that comes first is lost.
    ''' </summary>
    Private Shared Function WaitForWindow(ByVal name As String, ByVal display As String) As String
        Dim until As Date = Date.Now.AddSeconds(60)
        Do
            Dim id As String = Xdotool("search --onlyvisible --name " & name, display).FirstOrDefault()
            If id IsNot Nothing Then Thread.Sleep(500) : Return id
            If Date.Now > until Then Throw New TimeoutException("No window " & name & " opened.")
            Thread.Sleep(200)
        Loop
    End Function

    ''' <summary>
    ''' Runs an executable of the output folder with mono in a fresh copy of the folder.
    ''' </summary>
    Private Shared Function StartCopy(ByVal exe As String, ByVal display As String) As Process
        Dim copy As String = Path.Combine(Folder, "copy-" & exe)
        If Directory.Exists(copy) Then Directory.Delete(copy, True)
        Directory.CreateDirectory(copy)
        For Each name As String In Directory.GetFiles(Folder).Select(Function(f) Path.GetFileName(f)).Except({"settings.xml", "Library.mdb", "cover.gif", "opened.txt"})
            File.Copy(Path.Combine(Folder, name), Path.Combine(copy, name))
        Next
        Dim info As New ProcessStartInfo("mono", exe) With {.UseShellExecute = False, .WorkingDirectory = copy}
        info.EnvironmentVariables("DISPLAY") = display
        Return Process.Start(info)
    End Function

    <Fact>
    Public Sub SizeColumnsAndListsComeBackAfterARestartAndANearScreenSizeStartsMaximised()
        Dim main As PLM.Main = FirstStart()
        Dim bounds As Size = Run(Function() Screen.PrimaryScreen.Bounds.Size)
        Dim normal As New Size(bounds.Width - 150, bounds.Height - 150)
        Run(Sub()
                main.WindowState = FormWindowState.Normal
                main.Size = normal
                main.dgvMain.Columns("Category").Visible = True
                main.dgvMain.Columns("Cost").Visible = False
                main.cboPublisher.Text = "Ace"
                main.cboCategory.Text = "Poetry"
                main.cboLocation.Text = "Anna"
            End Sub)
        Click(main.picPubAdd)
        Click(main.picCatAdd)
        Click(main.picBorAdd)

        main = Start()
        Assert.Equal(normal, Run(Function() main.Size))
        Assert.Equal(normal.Height - 322, Run(Function() main.dgvMain.Height))
        Assert.True(Run(Function() main.dgvMain.Columns("Category").Visible))
        Assert.False(Run(Function() main.dgvMain.Columns("Cost").Visible))
        Assert.True(Run(Function() main.dgvMain.Columns("Pages").Visible))
        Assert.Equal({"Ace", "Poetry", "Anna"}, Run(Function() {main.cboPublisher, main.cboCategory, main.cboLocation}.Select(Function(c) String.Join(",", c.Items.Cast(Of String))).ToArray()))

        ' Mono maximises a window by asking the window manager, and plain Xvfb has none, so the
        ' state the program sets is read at the end of its load.
        Run(Sub() main.Size = New Size(bounds.Width - 50, bounds.Height - 50))
        Program.Close()
        Dim asked As FormWindowState
        main = Run(Function()
                       Dim form As PLM.Main = PLM.My.MyProject.Forms.Main
                       AddHandler form.Load, Sub() asked = form.WindowState
                       form.Show()
                       Return form
                   End Function)
        Assert.Equal(FormWindowState.Maximized, asked)
    End Sub

    <Fact>
    Public Sub AboutHandsItsLinksToTheOpenerAndOkClosesItAsBuyNowHandsItsPage()
        Dim main As PLM.Main = FirstStart()
        ' The trial box disables the window, and a top-level menu item then ignores clicks; a user
        ' clicks Buy Now in an enabled window.
        Run(Sub() main.Enabled = True)
        Click(main.BuyNowToolStripMenuItem)
        ClickToOpen(main.mnuAbout)
        Dim about As PLM.About = CType(WaitFor("About"), PLM.About)
        For Each link As LinkLabel In {about.lnkWebsite, about.lnkEmail}
            Run(Sub() Raise(link, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(link.Links(0))))
        Next
        Click(about.btnClose)
        WaitUntil(Function() about.IsDisposed)
        ' Each goes to an opener of its own, so they may come in any order.
        Assert.Equal({"http://www.booktrack.example", "http://www.lanlavel.org/overview.php", "mailto:support@booktrack.example"}, Opened(3).OrderBy(Function(l) l, StringComparer.Ordinal))
    End Sub

    <Fact>
    Public Sub ContentsHandsTheHelpPageBesideTheProgramToTheOpener()
        Dim main As PLM.Main = FirstStart()
        ' Returns at once, as a failing Process.Start would leave its message in a box.
        ClickToOpen(main.mnuContents)
        Dim page As String = Path.Combine(Folder, "plm.htm")
        Assert.True(File.Exists(page))
        Assert.Equal({page}, Opened(1))
    End Sub

    ''' <summary>
    ''' These end the process, so each runs in a program of its own: the trial check in PLM.exe,
    ''' driven through X as a user would, and Exit through PLM.Driver.exe. They get an X display of
    ''' their own, where no click or key can reach the runner's trial box, which would end the runner.
    ''' </summary>
    <Fact>
    Public Sub TrialCheckShowsItsMessageThenExpiredAndEndsTheProgramAsExitDoes()
        ' Each start waits for the trial check's message box.
        FirstStart()

        Using x As Process = Process.Start(New ProcessStartInfo("Xvfb", "-displayfd 1") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Dim display As String = ":" & x.StandardOutput.ReadLine()
            Try
                Using program As Process = StartCopy("PLM.exe", display)
                    Xdotool("key --window " & WaitForWindow("^OK$", display) & " Return", display)
                    ' A click that comes before the window has drawn its link is lost, so it is repeated.
                    Dim link As String = WaitForWindow("Now!$", display)
                    For tries As Integer = 1 To 5
                        Xdotool("mousemove --window " & link & " 10 8 click 1", display)
                        If Opened(1, 3) IsNot Nothing Then Exit For
                    Next
                    Assert.Equal("http://www.bookshop.example/overview.htm", Opened(1)(0))
                    Xdotool("mousemove --window " & WaitForWindow("^Close$", display) & " 10 8 click 1", display)
                    Assert.True(program.WaitForExit(30000))
                End Using
                Using driver As Process = StartCopy("PLM.Driver.exe", display)
                    Assert.True(driver.WaitForExit(60000))
                    ' 0 from End, or 255 when one of Mono's GDI+ finalizers fails as End ends the process.
                    Assert.Contains(driver.ExitCode, {0, 255})
                End Using
            Finally
                Process.Start("kill", CStr(x.Id)).WaitForExit()
            End Try
        End Using
    End Sub
End Class
