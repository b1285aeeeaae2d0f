Public Class frmOptions

    ''' <summary>
    ''' Each check box is named by the text of the grid column that it shows or hides.
    ''' </summary>
    Private Sub frmOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        For Each chk As CheckBox In grpColumns.Controls
            chk.Checked = Main.dgvMain.Columns(chk.Text).Visible
        Next
    End Sub

    ''' <summary>
    ''' Applies the choices to the main window's grid and saves them to settings.xml.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        For Each chk As CheckBox In grpColumns.Controls
            Main.dgvMain.Columns(chk.Text).Visible = chk.Checked
        Next
        Dim settings As New SettingsFile
        settings.SaveSettings()
        settings = Nothing
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
