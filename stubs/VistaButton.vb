' Stands in for VistaButtonTest.VistaButton (a rounded "Vista style" button control); written here from the callers in src.
Imports System.Drawing.Drawing2D

Namespace Global.VistaButtonTest

    ''' <summary>
    ''' A rounded button: BaseColor outside, ButtonColor face, GlowColor under the mouse. ButtonText is
    ''' the caption. Style.Flat draws no face until the mouse is over the button.
    ''' </summary>
    Public Class VistaButton
        Inherits Button

        Public Enum Style
            [Default]
            Flat
        End Enum

        Private _baseColor As Color = Color.Black
        Private _buttonColor As Color = Color.Black
        Private _glowColor As Color = Color.FromArgb(141, 189, 255)
        Private _cornerRadius As Integer = 8
        Private _buttonStyle As Style = Style.Default
        Private _hot, _pressed As Boolean

        Public Property ButtonText As String
            Get
                Return Text
            End Get
            Set(ByVal value As String)
                Text = value
            End Set
        End Property

        Public Property BaseColor As Color
            Get
                Return _baseColor
            End Get
            Set(ByVal value As Color)
                _baseColor = value
                Invalidate()
            End Set
        End Property

        Public Property ButtonColor As Color
            Get
                Return _buttonColor
            End Get
            Set(ByVal value As Color)
                _buttonColor = value
                Invalidate()
            End Set
        End Property

        Public Property GlowColor As Color
            Get
                Return _glowColor
            End Get
            Set(ByVal value As Color)
                _glowColor = value
                Invalidate()
            End Set
        End Property

        Public Property CornerRadius As Integer
            Get
                Return _cornerRadius
            End Get
            Set(ByVal value As Integer)
                _cornerRadius = value
                Invalidate()
            End Set
        End Property

        Public Property ButtonStyle As Style
            Get
                Return _buttonStyle
            End Get
            Set(ByVal value As Style)
                _buttonStyle = value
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

        Private Function RoundRect(ByVal r As Rectangle, ByVal radius As Integer) As GraphicsPath
            Dim p As New GraphicsPath
            Dim d As Integer = Math.Max(1, Math.Min(radius * 2, Math.Min(r.Width, r.Height)))
            p.AddArc(r.X, r.Y, d, d, 180, 90)
            p.AddArc(r.Right - d, r.Y, d, d, 270, 90)
            p.AddArc(r.Right - d, r.Bottom - d, d, d, 0, 90)
            p.AddArc(r.X, r.Bottom - d, d, d, 90, 90)
            p.CloseFigure()
            Return p
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            g.SmoothingMode = SmoothingMode.AntiAlias
            If Parent IsNot Nothing Then
                Using back As New SolidBrush(If(BackColor = Color.Transparent, Parent.BackColor, BackColor))
                    g.FillRectangle(back, ClientRectangle)
                End Using
            End If
            Dim r As New Rectangle(0, 0, Width - 1, Height - 1)
            If _buttonStyle = Style.Default Or _hot Then
                Using path As GraphicsPath = RoundRect(r, _cornerRadius)
                    Using face As New LinearGradientBrush(r, _buttonColor, _baseColor, LinearGradientMode.Vertical)
                        g.FillPath(face, path)
                    End Using
                    If _hot And Enabled Then
                        Using glow As New SolidBrush(Color.FromArgb(If(_pressed, 140, 90), _glowColor))
                            g.FillPath(glow, path)
                        End Using
                    End If
                    Using border As New Pen(_baseColor)
                        g.DrawPath(border, path)
                    End Using
                End Using
            End If
            Dim textColor As Color = If(Enabled, ForeColor, SystemColors.GrayText)
            TextRenderer.DrawText(g, Text, Font, ClientRectangle, textColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.WordBreak)
        End Sub
    End Class

End Namespace
