''' <summary>
''' Runs the About window: clicking either link marks it visited and passes its target to Opener,
''' and the close button closes the form.
''' </summary>
Public Class About

    Private Sub lnkWebsite_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lnkWebsite.LinkClicked
        ' This is set before the open call, so the link shows as visited even if opening fails.
        Me.lnkWebsite.LinkVisited = True
        ' Opener hands the URL to the system, which opens the default browser.
        Opener.Open("http://www.booktrack.example")
    End Sub

    Private Sub lnkEmail_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lnkEmail.LinkClicked
        Me.lnkEmail.LinkVisited = True
        ' The mailto target goes through the same Opener call as the website link.
        Opener.Open("mailto:support@booktrack.example")
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class
