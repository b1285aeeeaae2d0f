''' <summary>
''' Notice form whose OK button closes it and whose link passes a web address to Opener.Open.
''' </summary>
Public Class Expired

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub

    Private Sub lblBuy_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblBuy.LinkClicked
        Opener.Open("http://www.bookshop.example/overview.htm")
    End Sub
End Class
