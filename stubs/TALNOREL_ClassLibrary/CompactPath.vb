' Stand-in for the maker's TALNOREL_ClassLibrary (not available from any registry):
' only the members that BelneRix.NX calls, written from its callers.
Namespace TALNOREL_ClassLibrary

    ''' <summary>Shortens a path with an ellipsis so that it fits the width of a text box in its font.</summary>
    Public Class CompactPath

        Private ReadOnly compacted As String

        Public Sub New(ByVal path As String, ByVal box As TextBox, ByVal owner As Form)
            Dim width As Integer = box.ClientSize.Width
            If Fits(path, box.Font, width) Then
                compacted = path
                Return
            End If
            ' The file name stays whole; characters are taken from the end of the folder part.
            Dim cut As Integer = Math.Max(path.LastIndexOfAny(New Char() {"\"c, "/"c}), 0)
            Dim head As String = path.Substring(0, cut)
            Dim tail As String = path.Substring(cut)
            Do While head.Length > 0 AndAlso Not Fits(head & "..." & tail, box.Font, width)
                head = head.Substring(0, head.Length - 1)
            Loop
            compacted = head & "..." & tail
        End Sub

        Public ReadOnly Property CompactPathStringPro As String
            Get
                Return compacted
            End Get
        End Property

        Private Shared Function Fits(ByVal text As String, ByVal font As Font, ByVal width As Integer) As Boolean
            Return TextRenderer.MeasureText(text, font).Width <= width
        End Function

    End Class

End Namespace
