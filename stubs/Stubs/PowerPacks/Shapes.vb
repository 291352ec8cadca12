' Stand-in for Microsoft.VisualBasic.PowerPacks (not to be had here): FillStyle, Shape, SimpleShape,
' RectangleShape, OvalShape and LineShape, with only the members this project's designer files and
' handlers use. Shapes are painted and hit-tested by their ShapeContainer.
Imports System.Drawing.Drawing2D

Namespace Microsoft.VisualBasic.PowerPacks

    Public Enum FillStyle
        Transparent = 0
        Solid = 1
    End Enum

    ''' <summary>Base of all shapes: name, visibility, border, cursor and the events.</summary>
    Public MustInherit Class Shape
        Private _parent As ShapeContainer
        Private _visible As Boolean = True

        Public Event MouseEnter As EventHandler
        Public Event MouseHover As EventHandler
        Public Event MouseLeave As EventHandler
        Public Event GotFocus As EventHandler
        Public Event LostFocus As EventHandler

        Public Property Name As String = ""
        Public Property BorderColor As Color = Color.Black
        Public Property BorderWidth As Integer = 1
        Public Property Cursor As Cursor = Cursors.Default

        ''' <summary>The container the shape was added to.</summary>
        Public Property Parent As ShapeContainer
            Get
                Return _parent
            End Get
            Friend Set(value As ShapeContainer)
                _parent = value
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                Invalidate()
            End Set
        End Property

        ''' <summary>Repaints the container.</summary>
        Public Sub Invalidate()
            If _parent IsNot Nothing Then _parent.Invalidate()
        End Sub

        Friend MustOverride Sub Paint(g As Graphics)
        Friend MustOverride Function HitTest(p As Point) As Boolean

        Protected Friend Overridable Sub OnMouseEnter(e As EventArgs)
            RaiseEvent MouseEnter(Me, e)
        End Sub

        Protected Friend Overridable Sub OnMouseHover(e As EventArgs)
            RaiseEvent MouseHover(Me, e)
        End Sub

        Protected Friend Overridable Sub OnMouseLeave(e As EventArgs)
            RaiseEvent MouseLeave(Me, e)
        End Sub

        Protected Friend Overridable Sub OnGotFocus(e As EventArgs)
            RaiseEvent GotFocus(Me, e)
        End Sub

        Protected Friend Overridable Sub OnLostFocus(e As EventArgs)
            RaiseEvent LostFocus(Me, e)
        End Sub
    End Class

    ''' <summary>A shape with a location, a size and a fill.</summary>
    Public MustInherit Class SimpleShape
        Inherits Shape

        Private _location As Point
        Private _size As New Size(75, 23)

        ' Only FillColor is painted (when FillStyle is Solid); the others are kept for the designer.
        Public Property FillColor As Color = Color.Transparent
        Public Property FillGradientColor As Color = Color.Transparent
        Public Property FillStyle As FillStyle = PowerPacks.FillStyle.Transparent
        Public Property BackColor As Color = Color.Transparent
        Public Property SelectionColor As Color = SystemColors.Highlight

        Public Property Location As Point
            Get
                Return _location
            End Get
            Set(value As Point)
                _location = value
                Invalidate()
            End Set
        End Property

        Public Property Size As Size
            Get
                Return _size
            End Get
            Set(value As Size)
                _size = value
                Invalidate()
            End Set
        End Property

        Public Property Width As Integer
            Get
                Return _size.Width
            End Get
            Set(value As Integer)
                Size = New Size(value, _size.Height)
            End Set
        End Property

        ''' <summary>The border is drawn on the edge, so the shape covers Size plus one pixel.</summary>
        Friend Overrides Function HitTest(p As Point) As Boolean
            Return New Rectangle(_location.X, _location.Y, _size.Width + 1, _size.Height + 1).Contains(p)
        End Function

        ''' <summary>Fills (if Solid) and outlines a figure, smoothed if asked.</summary>
        Protected Sub PaintFigure(g As Graphics, fill As Action(Of Brush), draw As Action(Of Pen), smooth As Boolean)
            Dim oldMode As SmoothingMode = g.SmoothingMode
            If smooth Then g.SmoothingMode = SmoothingMode.AntiAlias
            If FillStyle = PowerPacks.FillStyle.Solid Then
                Using b As New SolidBrush(FillColor)
                    fill(b)
                End Using
            End If
            If BorderWidth > 0 Then
                Using p As New Pen(BorderColor, BorderWidth)
                    draw(p)
                End Using
            End If
            g.SmoothingMode = oldMode
        End Sub
    End Class

    Public Class RectangleShape
        Inherits SimpleShape

        Private _cornerRadius As Integer

        Public Property CornerRadius As Integer
            Get
                Return _cornerRadius
            End Get
            Set(value As Integer)
                _cornerRadius = value
                Invalidate()
            End Set
        End Property

        Friend Overrides Sub Paint(g As Graphics)
            Dim r As New Rectangle(Location, Size)
            Dim d As Integer = Math.Min(_cornerRadius * 2, Math.Min(r.Width, r.Height))
            If d < 4 Then
                ' No rounding worth drawing (also covers a width or height of 0).
                PaintFigure(g, Sub(b) g.FillRectangle(b, r), Sub(p) g.DrawRectangle(p, r), False)
                Return
            End If
            Using path As New GraphicsPath()
                path.AddArc(r.X, r.Y, d, d, 180, 90)
                path.AddArc(r.Right - d, r.Y, d, d, 270, 90)
                path.AddArc(r.Right - d, r.Bottom - d, d, d, 0, 90)
                path.AddArc(r.X, r.Bottom - d, d, d, 90, 90)
                path.CloseFigure()
                PaintFigure(g, Sub(b) g.FillPath(b, path), Sub(p) g.DrawPath(p, path), True)
            End Using
        End Sub
    End Class

    Public Class OvalShape
        Inherits SimpleShape

        Friend Overrides Sub Paint(g As Graphics)
            Dim r As New Rectangle(Location, Size)
            PaintFigure(g, Sub(b) g.FillEllipse(b, r), Sub(p) g.DrawEllipse(p, r), True)
        End Sub
    End Class

    ''' <summary>A straight line from (X1, Y1) to (X2, Y2) in BorderColor.</summary>
    Public Class LineShape
        Inherits Shape

        Public Property X1 As Integer
        Public Property Y1 As Integer
        Public Property X2 As Integer
        Public Property Y2 As Integer

        Friend Overrides Sub Paint(g As Graphics)
            Using p As New Pen(BorderColor, BorderWidth)
                g.DrawLine(p, X1, Y1, X2, Y2)
            End Using
        End Sub

        ''' <summary>Hit by the line's bounds, widened by a few pixels.</summary>
        Friend Overrides Function HitTest(p As Point) As Boolean
            Dim r As Rectangle = Rectangle.FromLTRB(Math.Min(X1, X2), Math.Min(Y1, Y2), Math.Max(X1, X2), Math.Max(Y1, Y2))
            r.Inflate(BorderWidth \ 2 + 2, BorderWidth \ 2 + 2)
            Return r.Contains(p)
        End Function
    End Class

End Namespace
