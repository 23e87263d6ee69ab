' Stand-in for FastColoredTextBoxNS's styles (Style, MarkerStyle) and ServiceColors, written from
' Mini SC Edit's callers: a style gives characters a text and/or background colour.
Namespace FastColoredTextBoxNS

    Public Class Style
        Friend ForeColor As Color = Color.Empty
        Friend BackColor As Color = Color.Empty

        Friend Sub New()
        End Sub

        Friend Sub New(fore As Color)
            ForeColor = fore
        End Sub
    End Class

    ''' <summary>Marks characters with a background brush.</summary>
    Public Class MarkerStyle
        Inherits Style

        Public Sub New(backgroundBrush As Brush)
            Dim sb As SolidBrush = TryCast(backgroundBrush, SolidBrush)
            If sb IsNot Nothing Then BackColor = sb.Color
        End Sub
    End Class

    ''' <summary>Colours of the folding markers in the gutter.</summary>
    <Serializable>
    Public Class ServiceColors
        Public Property CollapseMarkerForeColor As Color = Color.Silver
        Public Property CollapseMarkerBackColor As Color = Color.White
        Public Property CollapseMarkerBorderColor As Color = Color.Silver
        Public Property ExpandMarkerForeColor As Color = Color.Red
        Public Property ExpandMarkerBackColor As Color = Color.White
        Public Property ExpandMarkerBorderColor As Color = Color.Silver
    End Class

End Namespace
