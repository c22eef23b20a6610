' Stand-in for System.Diagnostics.Process.Start(fileName), the one member the program calls.
' Mono's own Process.Start on a file or URL never reaches the desktop (mono/mono#17204), so the
' file or URL is handed to xdg-open, as the Windows shell would open it. It is compiled into the
' program so that it takes the place of the framework's type of the same name.
Namespace Global.System.Diagnostics

    Public Class Process

        Public Shared Sub Start(ByVal fileName As String)
            ' A local path's "\" become "/"; a URL stays as it is.
            If Not fileName Like "*://*" Then fileName = fileName.Replace("\", "/")
            Shell("xdg-open """ & fileName & """", AppWinStyle.NormalFocus, False)
        End Sub

    End Class

End Namespace
