' Test-side driver, not part of the program: runs PLM.exe (beside it) from its own entry point in
' this process and, once the main window has loaded, clicks File > Exit on it. The trial check's
' message box leaves that window disabled, so the click is raised in code, as the tests' harness
' does. Exit code 0 comes only from the program's End; 2 and 3 tell that it ended otherwise or not.
Imports System.Reflection
Imports System.Threading

Module Driver
    Private ui As Thread

    <STAThread>
    Sub Main()
        ui = Thread.CurrentThread
        AddHandler Application.Idle, AddressOf ClickExit
        Assembly.LoadFrom(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "PLM.exe")).EntryPoint.Invoke(Nothing, {New String() {}})
        Environment.Exit(2)
    End Sub

    ''' <summary>
    ''' Runs when a message loop has nothing to do; on the main window's thread that is after its load.
    ''' </summary>
    Private Sub ClickExit(ByVal sender As Object, ByVal e As EventArgs)
        Dim main As Form = Application.OpenForms("Main")
        If main Is Nothing OrElse Thread.CurrentThread IsNot ui Then Return
        RemoveHandler Application.Idle, AddressOf ClickExit
        Try
            Dim file As ToolStripMenuItem = CType(main.Controls("mnuMain"), MenuStrip).Items("mnuFile")
            Dim item As ToolStripItem = file.DropDownItems("mnuExit")
            item.GetType().GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(item, {EventArgs.Empty})
        Finally
            Environment.Exit(3)
        End Try
    End Sub
End Module
