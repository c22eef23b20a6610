' Stand-in for the maker's TALNOREL_ClassLibrary (not available from any registry):
' only the members that BelneRix.NX calls, written from its callers.
Imports System.Drawing.Drawing2D

Namespace TALNOREL_ClassLibrary

    ''' <summary>Paints a control's client area with a vertical gradient through up to three colours.</summary>
    Public Class Gradation

        Public Sub ControlGradation(ByVal ctl As Control, ByVal g As Graphics, ByVal color1 As Color, ByVal color2 As Color, ByVal color3 As Color, ByVal n As Integer)
            Dim rect As Rectangle = ctl.ClientRectangle
            If rect.Width <= 0 OrElse rect.Height <= 0 Then Return
            Using brush As New LinearGradientBrush(rect, color1, color2, LinearGradientMode.Vertical)
                If n >= 3 Then
                    Dim blend As New ColorBlend(3)
                    blend.Colors = New Color() {color1, color2, color3}
                    blend.Positions = New Single() {0.0F, 0.5F, 1.0F}
                    brush.InterpolationColors = blend
                End If
                g.FillRectangle(brush, rect)
            End Using
        End Sub

    End Class

End Namespace
