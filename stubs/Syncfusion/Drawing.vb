' Stand-in for Syncfusion.Drawing (Syncfusion Essential WinForms): the brush description (BrushInfo) that
' grid cells, charts and gradient controls take for their backgrounds.
Imports System.Drawing.Drawing2D

Namespace Syncfusion.Drawing

    Public Enum GradientStyle
        None = 0
        Vertical = 2
        ForwardDiagonal = 3
        BackwardDiagonal = 4
    End Enum

    Public Class BrushInfo
        Public ReadOnly Property Style As GradientStyle
        Public ReadOnly Property BackColor As Color
        Public ReadOnly Property ForeColor As Color

        Public Sub New(ByVal color As Color)
            Me.New(GradientStyle.None, color, color)
        End Sub

        Public Sub New(ByVal style As GradientStyle, ByVal color As Color)
            Me.New(style, color, color)
        End Sub

        Public Sub New(ByVal style As GradientStyle, ByVal foreColor As Color, ByVal backColor As Color)
            Me.Style = style : Me.ForeColor = foreColor : Me.BackColor = backColor
        End Sub

        ' Paints the rectangle: a plain colour, or a gradient from ForeColor to BackColor along the style's direction.
        Public Sub Fill(ByVal g As Graphics, ByVal r As Rectangle)
            If r.Width <= 0 OrElse r.Height <= 0 Then Return
            If Style = GradientStyle.None OrElse ForeColor = BackColor Then
                Using b As New SolidBrush(BackColor) : g.FillRectangle(b, r) : End Using
            Else
                Dim angle As Single = If(Style = GradientStyle.Vertical, 90.0F, If(Style = GradientStyle.ForwardDiagonal, 45.0F, 135.0F))
                Using b As New LinearGradientBrush(r, ForeColor, BackColor, angle) : g.FillRectangle(b, r) : End Using
            End If
        End Sub
    End Class

End Namespace
