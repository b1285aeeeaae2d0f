Imports System.ComponentModel
Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program's windows on one thread with a message loop, as the program does, and lets a
''' test act on them from its own thread: what a user clicks, chooses and reads. The trial check's
''' message box is left open throughout.
''' </summary>
Public Module Program
    Public Const TrialMessage As String = "Unable to verify the trial period."
    Private marshal As Control
    Private ReadOnly seen As New List(Of Form)
    Private posted As Integer

    ''' <summary>
    ''' The program's folder: Application.StartupPath, the runner's folder, as in every thread's
    ''' default Main.
    ''' </summary>
    Public ReadOnly Property Folder() As String
        Get
            Return Application.StartupPath
        End Get
    End Property

    Public Sub Run(ByVal action As Action)
        If marshal Is Nothing Then
            Dim ready As New ManualResetEvent(False)
            Dim ui As New Thread(Sub()
                                     marshal = New Control
                                     marshal.CreateControl()
                                     ready.Set()
                                     Application.Run()
                                 End Sub)
            ui.SetApartmentState(ApartmentState.STA)
            ui.IsBackground = True
            ui.Start()
            ready.WaitOne()
        End If
        marshal.Invoke(action)
    End Sub

    Public Function Run(Of T)(ByVal func As Func(Of T)) As T
        Dim result As T
        Run(Sub() result = func())
        Return result
    End Function

    ''' <summary>
    ''' Starts an action that opens a modal window, without waiting for it to end.
    ''' </summary>
    Public Sub Post(ByVal action As Action)
        Interlocked.Increment(posted)
        Run(Sub() marshal.BeginInvoke(New Action(Sub()
                                                     Try
                                                         action()
                                                     Finally
                                                         Interlocked.Decrement(posted)
                                                     End Try
                                                 End Sub)))
    End Sub

    ''' <summary>
    ''' Starts the program with no settings.xml and no Library.mdb in its folder.
    ''' </summary>
    Public Function FirstStart() As PLM.Main
        Close()
        For Each name As String In {"settings.xml", "Library.mdb", "cover.gif"}
            File.Delete(Path.Combine(Folder, name))
        Next
        Return Start()
    End Function

    ''' <summary>
    ''' Opens the default Main as the program does (My.Forms.Main) and waits for its load and for
    ''' the trial check's message box, which disables the windows open before it.
    ''' </summary>
    Public Function Start() As PLM.Main
        Close()
        Dim shown As Integer = Run(AddressOf TrialBoxes)
        Dim main As PLM.Main = Run(Function()
                                       Dim form As PLM.Main = PLM.My.MyProject.Forms.Main
                                       form.Show()
                                       Return form
                                   End Function)
        WaitUntil(Function() TrialBoxes() > shown)
        ' The box stays open, out of the way: boxes that repaint from their own threads whenever a
        ' window passes over them were seen to crash Mono's drawing.
        For Each box As Form In Run(Function() Application.OpenForms.Cast(Of Form).Where(Function(f) Text(f) = TrialMessage AndAlso f.Left >= 0).ToArray())
            box.Invoke(Sub() box.Location = New Drawing.Point(-2000, -2000))
        Next
        Return main
    End Function

    Private Function TrialBoxes() As Integer
        Return Application.OpenForms.Cast(Of Form).Count(Function(f) Text(f) = TrialMessage)
    End Function

    ''' <summary>
    ''' Closes the open Main as its close box does: FormClosing, which saves the settings, then
    ''' the window goes. Behind the trial check's message box the window is disabled and refuses
    ''' Close, so the closing is raised here.
    ''' </summary>
    Public Sub Close()
        If marshal Is Nothing Then Return
        Run(Sub()
                Dim form As PLM.Main = PLM.My.MyProject.Forms.m_Main
                If form Is Nothing OrElse form.IsDisposed Then Return
                Raise(form, "OnFormClosing", New FormClosingEventArgs(CloseReason.UserClosing, False))
                form.Dispose()
            End Sub)
    End Sub

    ''' <summary>
    ''' Add, fill in the title and author and whatever else, Insert.
    ''' </summary>
    Public Sub AddBook(ByVal main As PLM.Main, ByVal title As String, ByVal author As String, Optional ByVal more As Action = Nothing)
        Click(main.picAdd)
        Run(Sub()
                main.txtTitle.Text = title
                main.txtAuthor.Text = author
                If more IsNot Nothing Then more()
            End Sub)
        Click(main.picAdd)
    End Sub

    ''' <summary>
    ''' A click on a control or menu item.
    ''' </summary>
    Public Sub Click(ByVal target As Object)
        Run(Sub() Raise(target, "OnClick", EventArgs.Empty))
    End Sub

    ''' <summary>
    ''' A click that opens a modal window: it returns without waiting for the window to close. It
    ''' waits first until the windows opened by the clicks before have closed, as a user does.
    ''' </summary>
    Public Sub ClickToOpen(ByVal target As Object)
        WaitUntil(Function() posted = 0)
        Post(Sub() Raise(target, "OnClick", EventArgs.Empty))
    End Sub

    ''' <summary>
    ''' A value read from the library file.
    ''' </summary>
    Public Function Scalar(ByVal sql As String, Optional ByVal library As String = Nothing) As Object
        Using cn As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & If(library, Path.Combine(Folder, "Library.mdb")))
            cn.Open()
            Using cmd As New Mono.Data.Sqlite.SqliteCommand(sql, cn)
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' In the file dialog that a click opened, types the path and presses its Open or Save button.
    ''' It returns once the dialog has closed or the program shows a message. (Mono's dialog lists
    ''' the paths picked before, kept in ~/.mono/mwf_config, and typing one of them selects it,
    ''' which was seen to hang its text box, so the list is emptied first; a name typed while the
    ''' dialog still fills its list can be lost, so it is typed again while the dialog waits.)
    ''' </summary>
    Public Sub Pick(ByVal fileName As String)
        Dim dialog As Form = WaitFor("DialogForm")
        Dim done As Func(Of Boolean) = Function() Not dialog.Visible OrElse Application.OpenForms.Cast(Of Form).Any(Function(f) f.GetType().Name = "MessageBoxForm" AndAlso f.Visible AndAlso Not seen.Contains(f) AndAlso Text(f) <> TrialMessage)
        For tries As Integer = 1 To 10
            Post(Sub()
                     If done() Then Return
                     Dim button As Button = dialog.Controls.OfType(Of Button).First(Function(b) b.Text = "Open" OrElse b.Text = "Save")
                     Dim name As ComboBox = dialog.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                     name.Items.Clear()
                     name.Text = fileName
                     ' A mouse click takes the focus, and Mono's one caret with it, off the text box:
                     ' a caret left in a dialog that goes was seen to crash the next paint.
                     button.Focus()
                     button.PerformClick()
                 End Sub)
            Dim until As Date = Date.Now.AddSeconds(2)
            While Date.Now < until
                If Run(done) Then Return
                Thread.Sleep(100)
            End While
        Next
        Throw New TimeoutException("The file dialog did not take the name.")
    End Sub

    ''' <summary>
    ''' Picks a file in a file dialog as its OK button does.
    ''' </summary>
    Public Sub Choose(ByVal dialog As FileDialog, ByVal fileName As String)
        Run(Sub()
                dialog.FileName = fileName
                Raise(dialog, "OnFileOk", New CancelEventArgs)
            End Sub)
    End Sub

    Friend Sub Raise(ByVal target As Object, ByVal method As String, ByVal e As EventArgs)
        target.GetType().GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public, Nothing, {e.GetType()}, Nothing).Invoke(target, {e})
    End Sub

    ''' <summary>
    ''' Waits for a window of that type to show, other than the trial check's message box and the
    ''' message boxes already answered.
    ''' </summary>
    Public Function WaitFor(ByVal typeName As String, Optional ByVal seconds As Integer = 30) As Form
        Dim until As Date = Date.Now.AddSeconds(seconds)
        Do
            Dim found As Form = Run(Function() Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.GetType().Name = typeName AndAlso f.Visible AndAlso Not seen.Contains(f) AndAlso Text(f) <> TrialMessage))
            If found IsNot Nothing Then Return found
            If Date.Now > until Then Throw New TimeoutException("No " & typeName & " window opened.")
            Thread.Sleep(100)
        Loop
    End Function

    ''' <summary>
    ''' Waits for a message box, presses its OK button and returns its text.
    ''' </summary>
    Public Function Answer(Optional ByVal seconds As Integer = 30) As String
        Dim box As Form = WaitFor("MessageBoxForm", seconds)
        seen.Add(box)
        Dim message As String = Text(box)
        box.Invoke(Sub() box.DialogResult = DialogResult.OK)
        Return message
    End Function

    Friend Function Text(ByVal form As Form) As String
        Dim field As FieldInfo = form.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
        Return If(field Is Nothing, form.Text, CStr(field.GetValue(form)))
    End Function

    ''' <summary>
    ''' Waits until the condition holds on the window's thread.
    ''' </summary>
    Public Sub WaitUntil(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 30)
        Dim until As Date = Date.Now.AddSeconds(seconds)
        While Not Run(condition)
            If Date.Now > until Then Throw New TimeoutException("The window did not reach the state waited for.")
            Thread.Sleep(100)
        End While
    End Sub
End Module
