' Stand-in for System.Windows.Forms.SendKeys.Send(keys), the one member the program calls.
' Mono's SendKeys reaches only the program's own windows; this one types into the window that
' has the focus through xdotool, as Windows' SendKeys types into the window below. It is compiled
' into the program so that it takes the place of the framework's type of the same name.
Imports System.IO
Imports System.Text

Namespace Global.System.Windows.Forms

    Public Class SendKeys

        ' A {x} escape is typed as the character x; a Tab character is sent as the Tab key.
        Public Shared Sub Send(ByVal keys As String)
            Dim text As New StringBuilder
            Dim i As Integer = 0
            Do While i < keys.Length
                If keys(i) = "{"c AndAlso i + 2 < keys.Length AndAlso keys(i + 2) = "}"c Then
                    text.Append(keys(i + 1))
                    i += 3
                ElseIf keys(i) = vbTab Then
                    TypeText(text)
                    Shell("xdotool key Tab", AppWinStyle.Hide, True)
                    i += 1
                Else
                    text.Append(keys(i))
                    i += 1
                End If
            Loop
            TypeText(text)
        End Sub

        ' The text goes to xdotool in a file, so that no character of it is read as a command line.
        Private Shared Sub TypeText(ByVal text As StringBuilder)
            If text.Length = 0 Then Return
            Dim file As String = Path.GetTempFileName()
            Try
                IO.File.WriteAllText(file, text.ToString())
                Shell("xdotool type --file """ & file & """", AppWinStyle.Hide, True)
            Finally
                IO.File.Delete(file)
            End Try
            text.Clear()
        End Sub

    End Class

End Namespace
