''' <summary>
''' Hands a web address, a mail address or a file to the system, which opens it with the user's
''' program for it.
''' </summary>
Module Opener
    ''' <summary>
    ''' Process.Start does this on Windows. Mono's Process.Start of anything but a program fails on
    ''' Linux ("Cannot find the specified file", "Access denied"), so there xdg-open is started.
    ''' </summary>
    Sub Open(ByVal target As String)
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            Process.Start("xdg-open", """" & target & """")
        Else
            Process.Start(target)
        End If
    End Sub
End Module
