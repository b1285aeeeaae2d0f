Public Class About

    Private Sub lnkWebsite_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lnkWebsite.LinkClicked
        Me.lnkWebsite.LinkVisited = True
        ' Mono's Process.Start of a URL fails ("Cannot find the specified file") instead of
        ' reaching xdg-open, so xdg-open is started with it; it opens the default browser.
        System.Diagnostics.Process.Start("xdg-open", "http://www.booktrack.example")
    End Sub

    Private Sub lnkEmail_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lnkEmail.LinkClicked
        Me.lnkEmail.LinkVisited = True
        ' The mailto: scheme sends this to the default mail client instead.
        System.Diagnostics.Process.Start("xdg-open", "mailto:support@booktrack.example")
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class
