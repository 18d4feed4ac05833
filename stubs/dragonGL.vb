' Stand-in for the outside gradient label control dragonGL.dragonGL, which is not to be had here: a
' label that paints a vertical gradient from LabelGradientColor1 to LabelGradientColor2 with its
' text at the given alignment and font.
Imports System.Drawing
Imports System.Windows.Forms

Namespace dragonGL

    Public Class dragonGL
        Inherits Control

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
        End Sub

        Public Property LabelFont() As Font = Control.DefaultFont
        Public Property LabelGradientColor1() As Color = Color.White
        Public Property LabelGradientColor2() As Color = Color.White
        Public Property LabelText() As String = String.Empty
        Public Property LabelTextAlignment() As ContentAlignment = ContentAlignment.MiddleCenter

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            PaintGradient(e.Graphics, ClientRectangle, LabelGradientColor1, LabelGradientColor2)
            PaintText(e.Graphics, ClientRectangle, LabelText, LabelFont, Enabled, LabelTextAlignment)
        End Sub

    End Class

End Namespace
