' Stand-in support: the painting shared by the gradient label and gradient button stand-ins.
Imports System.Drawing
Imports System.Drawing.Drawing2D

Friend Module GradientPainting

    ''' <summary>
    ''' Fills the control's client area top to bottom from colour 1 to colour 2.
    ''' </summary>
    Friend Sub PaintGradient(ByVal g As Graphics, ByVal bounds As Rectangle, ByVal color1 As Color, ByVal color2 As Color)
        If bounds.Width <= 0 OrElse bounds.Height <= 0 Then Return
        Using brush As New LinearGradientBrush(bounds, color1, color2, LinearGradientMode.Vertical)
            g.FillRectangle(brush, bounds)
        End Using
    End Sub

    ''' <summary>
    ''' Draws the text at the given alignment, grey when the control is disabled.
    ''' </summary>
    Friend Sub PaintText(ByVal g As Graphics, ByVal bounds As Rectangle, ByVal text As String, ByVal font As Font, ByVal enabled As Boolean, ByVal alignment As ContentAlignment)
        If String.IsNullOrEmpty(text) Then Return
        Using format As New StringFormat()
            format.Alignment = HorizontalPart(alignment)
            format.LineAlignment = VerticalPart(alignment)
            Using brush As New SolidBrush(If(enabled, SystemColors.ControlText, SystemColors.GrayText))
                g.DrawString(text, font, brush, bounds, format)
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Where an item of the given size stands inside bounds at the given alignment.
    ''' </summary>
    Friend Function AlignedRectangle(ByVal bounds As Rectangle, ByVal size As Size, ByVal alignment As ContentAlignment) As Rectangle
        Dim x As Integer = bounds.Left + CInt(HorizontalPart(alignment)) * (bounds.Width - size.Width) \ 2
        Dim y As Integer = bounds.Top + CInt(VerticalPart(alignment)) * (bounds.Height - size.Height) \ 2
        Return New Rectangle(New Point(x, y), size)
    End Function

    Private Function HorizontalPart(ByVal alignment As ContentAlignment) As StringAlignment
        Select Case alignment
            Case ContentAlignment.TopLeft, ContentAlignment.MiddleLeft, ContentAlignment.BottomLeft
                Return StringAlignment.Near
            Case ContentAlignment.TopRight, ContentAlignment.MiddleRight, ContentAlignment.BottomRight
                Return StringAlignment.Far
            Case Else
                Return StringAlignment.Center
        End Select
    End Function

    Private Function VerticalPart(ByVal alignment As ContentAlignment) As StringAlignment
        Select Case alignment
            Case ContentAlignment.TopLeft, ContentAlignment.TopCenter, ContentAlignment.TopRight
                Return StringAlignment.Near
            Case ContentAlignment.BottomLeft, ContentAlignment.BottomCenter, ContentAlignment.BottomRight
                Return StringAlignment.Far
            Case Else
                Return StringAlignment.Center
        End Select
    End Function

End Module
