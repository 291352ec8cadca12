' Stand-in for Microsoft.VisualBasic.PowerPacks (not to be had here): ShapeContainer and its
' ShapeCollection, written from what this project's forms and user controls use of them.
Namespace Microsoft.VisualBasic.PowerPacks

    ''' <summary>
    ''' A control that holds shapes and paints them. It raises MouseMove, MouseClick and the other
    ''' mouse events as any control does, and passes MouseEnter, MouseHover and MouseLeave on to the
    ''' shape under the pointer. A click on a shape gives that shape the focus (GotFocus / LostFocus).
    ''' </summary>
    Public Class ShapeContainer
        Inherits Control

        Private ReadOnly _shapes As ShapeCollection
        Private WithEvents HoverTimer As New System.Windows.Forms.Timer()
        Private _overShape As Shape      ' the shape under the pointer
        Private _focusShape As Shape     ' the shape that has the focus
        Private _hoverAt As Point        ' where the pointer started to rest
        Private _hovered As Boolean      ' MouseHover already raised on _overShape

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or
                     ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or
                     ControlStyles.SupportsTransparentBackColor, True)
            _shapes = New ShapeCollection(Me)
            HoverTimer.Interval = Math.Max(SystemInformation.MouseHoverTime, 100)
        End Sub

        Public ReadOnly Property Shapes As ShapeCollection
            Get
                Return _shapes
            End Get
        End Property

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            ' The first shape in the list is on top, so paint from the last one.
            For i As Integer = _shapes.Count - 1 To 0 Step -1
                If _shapes(i).Visible Then _shapes(i).Paint(e.Graphics)
            Next
        End Sub

        ''' <summary>The topmost visible shape at p, or Nothing.</summary>
        Private Function ShapeAt(p As Point) As Shape
            For Each s As Shape In _shapes
                If s.Visible AndAlso s.HitTest(p) Then Return s
            Next
            Return Nothing
        End Function

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            Dim s As Shape = ShapeAt(e.Location)
            If s IsNot _overShape Then
                SetOverShape(s, e.Location)
            ElseIf s IsNot Nothing AndAlso Not _hovered Then
                ' Moved out of the hover rectangle without resting: wait again from here.
                Dim hs As Size = SystemInformation.MouseHoverSize
                If Math.Abs(e.X - _hoverAt.X) > hs.Width \ 2 OrElse Math.Abs(e.Y - _hoverAt.Y) > hs.Height \ 2 Then
                    _hoverAt = e.Location
                    HoverTimer.Stop()
                    HoverTimer.Start()
                End If
            End If
            MyBase.OnMouseMove(e)
        End Sub

        Protected Overrides Sub OnMouseLeave(e As EventArgs)
            SetOverShape(Nothing, Point.Empty)
            MyBase.OnMouseLeave(e)
        End Sub

        Private Sub SetOverShape(s As Shape, p As Point)
            HoverTimer.Stop()
            Dim old As Shape = _overShape
            _overShape = s
            _hovered = False
            Cursor = If(s Is Nothing, Cursors.Default, s.Cursor)
            If old IsNot Nothing Then old.OnMouseLeave(EventArgs.Empty)
            If s IsNot Nothing Then
                _hoverAt = p
                s.OnMouseEnter(EventArgs.Empty)
                HoverTimer.Start()
            End If
        End Sub

        Private Sub HoverTimer_Tick(sender As Object, e As EventArgs) Handles HoverTimer.Tick
            HoverTimer.Stop()
            If _overShape IsNot Nothing AndAlso Not _hovered Then
                _hovered = True
                _overShape.OnMouseHover(EventArgs.Empty)
            End If
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            Dim s As Shape = ShapeAt(e.Location)
            If s IsNot Nothing Then Focus()
            SetFocusShape(s)
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnLostFocus(e As EventArgs)
            SetFocusShape(Nothing)
            MyBase.OnLostFocus(e)
        End Sub

        Private Sub SetFocusShape(s As Shape)
            If s Is _focusShape Then Return
            Dim old As Shape = _focusShape
            _focusShape = s
            If old IsNot Nothing Then old.OnLostFocus(EventArgs.Empty)
            If s IsNot Nothing Then s.OnGotFocus(EventArgs.Empty)
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then HoverTimer.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    ''' <summary>The shapes of a ShapeContainer; the first one is on top.</summary>
    Public Class ShapeCollection
        Implements IEnumerable(Of Shape)

        Private ReadOnly _owner As ShapeContainer
        Private ReadOnly _items As New List(Of Shape)

        Friend Sub New(owner As ShapeContainer)
            _owner = owner
        End Sub

        Public Sub Add(value As Shape)
            _items.Add(value)
            value.Parent = _owner
            _owner.Invalidate()
        End Sub

        Public Sub AddRange(shapes As Shape())
            For Each s As Shape In shapes
                Add(s)
            Next
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _items.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As Shape
            Get
                Return _items(index)
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator(Of Shape) Implements IEnumerable(Of Shape).GetEnumerator
            Return _items.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return _items.GetEnumerator()
        End Function
    End Class

End Namespace
