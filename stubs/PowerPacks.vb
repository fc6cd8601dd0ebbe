' Stands in for Microsoft.VisualBasic.PowerPacks (the Visual Basic Power Packs shapes: LineShape, RectangleShape, ShapeContainer); written here from the callers in src.
Imports System.ComponentModel

Namespace Global.Microsoft.VisualBasic.PowerPacks

    ''' <summary>A shape drawn by the ShapeContainer it was added to.</summary>
    Public MustInherit Class Shape
        Inherits Component

        Private _visible As Boolean = True
        Private _borderColor As Color = SystemColors.WindowText
        Friend Owner As ShapeContainer

        Public Event Click As EventHandler

        Public Property Name As String

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(ByVal value As Boolean)
                _visible = value
                Redraw()
            End Set
        End Property

        Public Property BorderColor As Color
            Get
                Return _borderColor
            End Get
            Set(ByVal value As Color)
                _borderColor = value
                Redraw()
            End Set
        End Property

        Protected Sub Redraw()
            If Owner IsNot Nothing Then Owner.Invalidate()
        End Sub

        Friend MustOverride Sub Draw(ByVal g As Graphics)
        Friend MustOverride Function HitTest(ByVal p As Point) As Boolean
        Friend MustOverride Sub ScaleBy(ByVal factor As SizeF)

        Friend Sub RaiseClick(ByVal e As EventArgs)
            RaiseEvent Click(Me, e)
        End Sub
    End Class

    Public Class LineShape
        Inherits Shape

        Private _x1, _y1, _x2, _y2 As Integer

        Public Property X1 As Integer
            Get
                Return _x1
            End Get
            Set(ByVal value As Integer)
                _x1 = value
                Redraw()
            End Set
        End Property

        Public Property Y1 As Integer
            Get
                Return _y1
            End Get
            Set(ByVal value As Integer)
                _y1 = value
                Redraw()
            End Set
        End Property

        Public Property X2 As Integer
            Get
                Return _x2
            End Get
            Set(ByVal value As Integer)
                _x2 = value
                Redraw()
            End Set
        End Property

        Public Property Y2 As Integer
            Get
                Return _y2
            End Get
            Set(ByVal value As Integer)
                _y2 = value
                Redraw()
            End Set
        End Property

        Friend Overrides Sub Draw(ByVal g As Graphics)
            Using pen As New Pen(BorderColor)
                g.DrawLine(pen, _x1, _y1, _x2, _y2)
            End Using
        End Sub

        ' A click within 3 pixels of the line hits it.
        Friend Overrides Function HitTest(ByVal p As Point) As Boolean
            Dim dx As Double = _x2 - _x1, dy As Double = _y2 - _y1
            Dim t As Double = 0
            If dx <> 0 Or dy <> 0 Then t = Math.Max(0, Math.Min(1, ((p.X - _x1) * dx + (p.Y - _y1) * dy) / (dx * dx + dy * dy)))
            Dim cx As Double = _x1 + t * dx - p.X, cy As Double = _y1 + t * dy - p.Y
            Return cx * cx + cy * cy <= 9
        End Function

        Friend Overrides Sub ScaleBy(ByVal factor As SizeF)
            _x1 = CInt(Math.Round(_x1 * factor.Width))
            _x2 = CInt(Math.Round(_x2 * factor.Width))
            _y1 = CInt(Math.Round(_y1 * factor.Height))
            _y2 = CInt(Math.Round(_y2 * factor.Height))
        End Sub
    End Class

    Public Class RectangleShape
        Inherits Shape

        Private _location As Point
        Private _size As Size

        Public Property Location As Point
            Get
                Return _location
            End Get
            Set(ByVal value As Point)
                _location = value
                Redraw()
            End Set
        End Property

        Public Property Size As Size
            Get
                Return _size
            End Get
            Set(ByVal value As Size)
                _size = value
                Redraw()
            End Set
        End Property

        ' Kept as set; as in the Power Packs the fill is only painted with a solid FillStyle, which
        ' no caller sets, so only the border is drawn.
        Public Property FillColor As Color = Color.Black

        ' Colour of the focus rectangle while the shape is selected at run time; kept as set.
        Public Property SelectionColor As Color = SystemColors.Highlight

        Friend Overrides Sub Draw(ByVal g As Graphics)
            Using pen As New Pen(BorderColor)
                g.DrawRectangle(pen, _location.X, _location.Y, _size.Width - 1, _size.Height - 1)
            End Using
        End Sub

        Friend Overrides Function HitTest(ByVal p As Point) As Boolean
            Return New Rectangle(_location, _size).Contains(p)
        End Function

        Friend Overrides Sub ScaleBy(ByVal factor As SizeF)
            _location = New Point(CInt(Math.Round(_location.X * factor.Width)), CInt(Math.Round(_location.Y * factor.Height)))
            _size = New Size(CInt(Math.Round(_size.Width * factor.Width)), CInt(Math.Round(_size.Height * factor.Height)))
        End Sub
    End Class

    ''' <summary>The shapes of one ShapeContainer.</summary>
    Public Class ShapeCollection
        Private ReadOnly _owner As ShapeContainer
        Friend ReadOnly Items As New List(Of Shape)

        Friend Sub New(ByVal owner As ShapeContainer)
            _owner = owner
        End Sub

        Public Sub AddRange(ByVal shapes As Shape())
            For Each s As Shape In shapes
                s.Owner = _owner
                Items.Add(s)
            Next
            _owner.Invalidate()
        End Sub
    End Class

    ''' <summary>
    ''' A transparent control laid over its container's client area (the designers add it last, so
    ''' it lies behind the other controls). It paints its shapes and raises Click on the shape hit.
    ''' </summary>
    Public Class ShapeContainer
        Inherits UserControl

        Private ReadOnly _shapes As ShapeCollection

        Public Sub New()
            _shapes = New ShapeCollection(Me)
            SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.ResizeRedraw, True)
            BackColor = Color.Transparent
        End Sub

        Public ReadOnly Property Shapes As ShapeCollection
            Get
                Return _shapes
            End Get
        End Property

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            For Each s As Shape In _shapes.Items
                If s.Visible Then s.Draw(e.Graphics)
            Next
        End Sub

        ' The shapes scale with the form (AutoScaleMode), as the controls around them do. Mono calls
        ' this twice per scaling, for Location and then for Size; the shapes move once.
        Protected Overrides Sub ScaleControl(ByVal factor As SizeF, ByVal specified As BoundsSpecified)
            MyBase.ScaleControl(factor, specified)
            If (specified And BoundsSpecified.Location) = 0 Then Return
            For Each s As Shape In _shapes.Items
                s.ScaleBy(factor)
            Next
        End Sub

        Protected Overrides Sub OnMouseClick(ByVal e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            For i As Integer = _shapes.Items.Count - 1 To 0 Step -1
                Dim s As Shape = _shapes.Items(i)
                If s.Visible AndAlso s.HitTest(e.Location) Then
                    s.RaiseClick(e)
                    Exit For
                End If
            Next
        End Sub
    End Class

End Namespace
