' Stand-in for the maker's TALNOREL_ClassLibrary (not available from any registry):
' only the members that BelneRix.NX calls, written from its callers.
Namespace TALNOREL_ClassLibrary

    ''' <summary>Derives a range of shades from a base colour, from the colour itself to a light one.</summary>
    Public Class BaseColorComp

        Private ReadOnly baseColor As Color

        Public Sub New(ByVal baseColor As Color, ByVal mode As String)
            Me.baseColor = baseColor
        End Sub

        Public ReadOnly Property BaseColorPro As Color
            Get
                Return baseColor
            End Get
        End Property

        Public ReadOnly Property BaseMiddleColorPro As Color
            Get
                Return Lighten(0.3)
            End Get
        End Property

        Public ReadOnly Property BaseMiddleColor2Pro As Color
            Get
                Return Lighten(0.55)
            End Get
        End Property

        Public ReadOnly Property BaseLightColorPro As Color
            Get
                Return Lighten(0.8)
            End Get
        End Property

        ' Moves each channel the given share of the way towards white.
        Private Function Lighten(ByVal share As Double) As Color
            Return Color.FromArgb(CInt(baseColor.R + (255 - baseColor.R) * share),
                                  CInt(baseColor.G + (255 - baseColor.G) * share),
                                  CInt(baseColor.B + (255 - baseColor.B) * share))
        End Function

    End Class

End Namespace
