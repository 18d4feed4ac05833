' Stand-in for the outside gradient button control dragonGB.dragonGB, which is not to be had here: a
' button that paints a vertical gradient from ButtonGradientColor1 to ButtonGradientColor2 with its
' image and text at the given alignments and font, and raises Click when clicked.
Imports System.Drawing
Imports System.Windows.Forms

Namespace dragonGB

    Public Class dragonGB
        Inherits Control

        Public Enum States
            Normal
        End Enum

        Private _buttonGradientColor1 As Color = Color.WhiteSmoke
        Private _buttonGradientColor2 As Color = Color.LightGray
        Private _buttonText As String = String.Empty

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
        End Sub

        Public Property ButtonFont() As Font = Control.DefaultFont
        Public Property ButtonImage() As Image
        Public Property ButtonImageAlignment() As ContentAlignment = ContentAlignment.MiddleCenter
        Public Property ButtonState() As States = States.Normal
        Public Property ButtonStateLock() As Boolean
        Public Property ButtonTextAlignment() As ContentAlignment = ContentAlignment.MiddleCenter

        ' The run/abort captions and the flashing Import buttons change these at run time, so
        ' each new value repaints at once.
        Public Property ButtonGradientColor1() As Color
            Get
                Return _buttonGradientColor1
            End Get
            Set(ByVal value As Color)
                _buttonGradientColor1 = value
                Invalidate()
            End Set
        End Property

        Public Property ButtonGradientColor2() As Color
            Get
                Return _buttonGradientColor2
            End Get
            Set(ByVal value As Color)
                _buttonGradientColor2 = value
                Invalidate()
            End Set
        End Property

        Public Property ButtonText() As String
            Get
                Return _buttonText
            End Get
            Set(ByVal value As String)
                _buttonText = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            PaintGradient(e.Graphics, ClientRectangle, _buttonGradientColor1, _buttonGradientColor2)
            If ButtonImage IsNot Nothing Then
                e.Graphics.DrawImage(ButtonImage, AlignedRectangle(ClientRectangle, ButtonImage.Size, ButtonImageAlignment))
            End If
            PaintText(e.Graphics, ClientRectangle, _buttonText, ButtonFont, Enabled, ButtonTextAlignment)
            ControlPaint.DrawBorder(e.Graphics, ClientRectangle, SystemColors.ControlDark, ButtonBorderStyle.Solid)
        End Sub

    End Class

End Namespace
