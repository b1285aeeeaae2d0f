Public Class Expired

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub

    Private Sub lblBuy_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblBuy.LinkClicked
        ' Opens the purchase page through xdg-open, as in About.
        System.Diagnostics.Process.Start("xdg-open", "http://www.bookshop.example/overview.htm")
    End Sub
End Class
