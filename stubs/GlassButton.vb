' Stands in for Glass.GlassButton (a glossy "glass" Button control); written here from the callers in src.
Imports System.Drawing.Drawing2D

Namespace Global.Glass

    ''' <summary>A button with a glossy face that glows in GlowColor under the mouse.</summary>
    Public Class GlassButton
        Inherits Button

        Private _glowColor As Color = Color.White
        Private _hot, _pressed As Boolean

        Public Property GlowColor As Color
            Get
                Return _glowColor
            End Get
            Set(ByVal value As Color)
                _glowColor = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnMouseEnter(ByVal e As EventArgs)
            _hot = True
            Invalidate()
            MyBase.OnMouseEnter(e)
        End Sub

        Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
            _hot = False
            _pressed = False
            Invalidate()
            MyBase.OnMouseLeave(e)
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            If e.Button = MouseButtons.Left Then _pressed = True : Invalidate()
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            _pressed = False
            Invalidate()
            MyBase.OnMouseUp(e)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            Dim r As New Rectangle(0, 0, Width - 1, Height - 1)
            g.SmoothingMode = SmoothingMode.AntiAlias
            Using face As New SolidBrush(BackColor)
                g.FillRectangle(face, r)
            End Using
            ' Upper half shine.
            Using shine As New LinearGradientBrush(New Rectangle(0, 0, Width, Height \ 2 + 1), Color.FromArgb(150, Color.White), Color.FromArgb(40, Color.White), LinearGradientMode.Vertical)
                g.FillRectangle(shine, 1, 1, Width - 2, Height \ 2)
            End Using
            If _hot And Enabled Then
                Using glow As New SolidBrush(Color.FromArgb(If(_pressed, 110, 60), _glowColor))
                    g.FillRectangle(glow, r)
                End Using
            End If
            Using border As New Pen(If(_hot And Enabled, _glowColor, Color.FromArgb(120, Color.Black)))
                g.DrawRectangle(border, r)
            End Using
            Dim textColor As Color = If(Enabled, ForeColor, SystemColors.GrayText)
            TextRenderer.DrawText(g, Text, Font, ClientRectangle, textColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.SingleLine)
            If Focused And ShowFocusCues Then ControlPaint.DrawFocusRectangle(g, Rectangle.Inflate(ClientRectangle, -3, -3))
        End Sub
    End Class

End Namespace
