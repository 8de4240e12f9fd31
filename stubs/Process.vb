''' <summary>
''' Stand-in for System.Diagnostics.Process.Start(url) off Windows. Mono's shell-execute gives up on
''' a web address even where xdg-open exists, so the address is handed to xdg-open (Debian's
''' xdg-utils), which opens the user's browser; the BROWSER variable picks one.
''' </summary>
Public Class Process

    Shared Function Start(ByVal fileName As String) As System.Diagnostics.Process
        Return System.Diagnostics.Process.Start("xdg-open", fileName)
    End Function

End Class
