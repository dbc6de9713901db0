' Stand-in for Microsoft.VisualBasic.PowerPacks (the line and shape controls), which is not to be had
' here. Only the types and members PopNv's Form2_Main uses: a ShapeContainer that covers its parent,
' paints the parent's background and its shapes over it, raises a shape's mouse events for points on
' the shape and passes every other mouse event on to the parent, as if the container were not there.

Namespace Microsoft.VisualBasic.PowerPacks

    Public Enum BackStyle
        Transparent
        Opaque
    End Enum

    Public MustInherit Class Shape
        Private _visible As Boolean = True
        Private _borderColor As Color = SystemColors.WindowText
        Private _borderWidth As Integer = 1

        Public Property Name As String
        Friend Container As ShapeContainer

        Public Event MouseDown As MouseEventHandler
        Public Event MouseMove As MouseEventHandler
        Public Event MouseUp As MouseEventHandler

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(ByVal value As Boolean)
                _visible = value
                Changed()
            End Set
        End Property

        Public Property BorderColor As Color
            Get
                Return _borderColor
            End Get
            Set(ByVal value As Color)
                _borderColor = value
                Changed()
            End Set
        End Property

        Public Property BorderWidth As Integer
            Get
                Return _borderWidth
            End Get
            Set(ByVal value As Integer)
                _borderWidth = value
                Changed()
            End Set
        End Property

        Protected Sub Changed()
            If Container IsNot Nothing Then Container.Invalidate()
        End Sub

        Friend MustOverride Sub Draw(ByVal g As Graphics)
        Friend MustOverride Function HitTest(ByVal pt As Point) As Boolean
        ' The top-left corner of the shape in its container; mouse points are given relative to it.
        Friend MustOverride ReadOnly Property Origin As Point

        Friend Sub RaiseMouse(ByVal kind As Integer, ByVal e As MouseEventArgs)
            Dim local As New MouseEventArgs(e.Button, e.Clicks, e.X - Origin.X, e.Y - Origin.Y, e.Delta)
            Select Case kind
                Case 0
                    RaiseEvent MouseDown(Me, local)
                Case 1
                    RaiseEvent MouseMove(Me, local)
                Case Else
                    RaiseEvent MouseUp(Me, local)
            End Select
        End Sub
    End Class

    Public Class RectangleShape
        Inherits Shape
        Private _bounds As New Rectangle(0, 0, 75, 23)
        Private _backColor As Color = SystemColors.Control
        Private _backStyle As BackStyle = BackStyle.Transparent

        Public Property FillColor As Color
        Public Property FillGradientColor As Color

        Public Property BackColor As Color
            Get
                Return _backColor
            End Get
            Set(ByVal value As Color)
                _backColor = value
                Changed()
            End Set
        End Property

        Public Property BackStyle As BackStyle
            Get
                Return _backStyle
            End Get
            Set(ByVal value As BackStyle)
                _backStyle = value
                Changed()
            End Set
        End Property

        Public Property Location As Point
            Get
                Return _bounds.Location
            End Get
            Set(ByVal value As Point)
                _bounds.Location = value
                Changed()
            End Set
        End Property

        Public Property Size As Size
            Get
                Return _bounds.Size
            End Get
            Set(ByVal value As Size)
                _bounds.Size = value
                Changed()
            End Set
        End Property

        Public Property Left As Integer
            Get
                Return _bounds.X
            End Get
            Set(ByVal value As Integer)
                _bounds.X = value
                Changed()
            End Set
        End Property

        Public Property Top As Integer
            Get
                Return _bounds.Y
            End Get
            Set(ByVal value As Integer)
                _bounds.Y = value
                Changed()
            End Set
        End Property

        Public Property Width As Integer
            Get
                Return _bounds.Width
            End Get
            Set(ByVal value As Integer)
                _bounds.Width = value
                Changed()
            End Set
        End Property

        Public Property Height As Integer
            Get
                Return _bounds.Height
            End Get
            Set(ByVal value As Integer)
                _bounds.Height = value
                Changed()
            End Set
        End Property

        Friend Overrides ReadOnly Property Origin As Point
            Get
                Return _bounds.Location
            End Get
        End Property

        Friend Overrides Sub Draw(ByVal g As Graphics)
            If BackStyle = BackStyle.Opaque Then
                Using b As New SolidBrush(BackColor)
                    g.FillRectangle(b, _bounds)
                End Using
            End If
            Using p As New Pen(BorderColor, BorderWidth)
                g.DrawRectangle(p, _bounds)
            End Using
        End Sub

        Friend Overrides Function HitTest(ByVal pt As Point) As Boolean
            Dim r As Rectangle = _bounds
            r.Inflate(BorderWidth \ 2 + 1, BorderWidth \ 2 + 1)
            Return r.Contains(pt)
        End Function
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
                Changed()
            End Set
        End Property

        Public Property Y1 As Integer
            Get
                Return _y1
            End Get
            Set(ByVal value As Integer)
                _y1 = value
                Changed()
            End Set
        End Property

        Public Property X2 As Integer
            Get
                Return _x2
            End Get
            Set(ByVal value As Integer)
                _x2 = value
                Changed()
            End Set
        End Property

        Public Property Y2 As Integer
            Get
                Return _y2
            End Get
            Set(ByVal value As Integer)
                _y2 = value
                Changed()
            End Set
        End Property

        Friend Overrides ReadOnly Property Origin As Point
            Get
                Return New Point(Math.Min(_x1, _x2), Math.Min(_y1, _y2))
            End Get
        End Property

        Friend Overrides Sub Draw(ByVal g As Graphics)
            Using p As New Pen(BorderColor, BorderWidth)
                g.DrawLine(p, _x1, _y1, _x2, _y2)
            End Using
        End Sub

        ' A point is on the line when it lies within half the border width (and a pixel) of the segment.
        Friend Overrides Function HitTest(ByVal pt As Point) As Boolean
            Dim dx As Double = _x2 - _x1, dy As Double = _y2 - _y1
            Dim t As Double = 0
            If dx <> 0 OrElse dy <> 0 Then
                t = Math.Max(0, Math.Min(1, ((pt.X - _x1) * dx + (pt.Y - _y1) * dy) / (dx * dx + dy * dy)))
            End If
            Dim ex As Double = _x1 + t * dx - pt.X, ey As Double = _y1 + t * dy - pt.Y
            Return Math.Sqrt(ex * ex + ey * ey) <= BorderWidth / 2 + 1
        End Function
    End Class

    Public Class ShapeContainer
        Inherits Control
        Private ReadOnly _shapes As New ShapeCollection(Me)
        ' The shape that took the button press; it keeps the mouse until the button is released.
        Private _pressed As Shape
        Private _pressedParent As Boolean

        Public Sub New()
            Dock = DockStyle.Fill
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint, True)
        End Sub

        Public ReadOnly Property Shapes As ShapeCollection
            Get
                Return _shapes
            End Get
        End Property

        ' A right click on the container opens the parent's menu.
        Public Overrides Property ContextMenuStrip As ContextMenuStrip
            Get
                ' Reading the property gives the parent's menu when the container has none of its
                ' own, whereas the getter of a WinForms Control returns only the control's own
                ' menu.
                If MyBase.ContextMenuStrip Is Nothing AndAlso Parent IsNot Nothing Then Return Parent.ContextMenuStrip
                Return MyBase.ContextMenuStrip
            End Get
            Set(ByVal value As ContextMenuStrip)
                MyBase.ContextMenuStrip = value
            End Set
        End Property

        ''' <summary>
        ''' The parent's background image is drawn once at its own size from the parent's corner,
        ''' whatever its BackgroundImageLayout is; WinForms tiles it by default.
        ''' </summary>
        Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
            If Parent Is Nothing Then
                MyBase.OnPaintBackground(e)
                Return
            End If
            e.Graphics.Clear(Parent.BackColor)
            If Parent.BackgroundImage IsNot Nothing Then
                e.Graphics.DrawImage(Parent.BackgroundImage, -Left, -Top, Parent.BackgroundImage.Width, Parent.BackgroundImage.Height)
            End If
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            For Each s As Shape In _shapes
                If s.Visible Then s.Draw(e.Graphics)
            Next
            MyBase.OnPaint(e)
        End Sub

        Private Function ShapeAt(ByVal pt As Point) As Shape
            For i As Integer = _shapes.Count - 1 To 0 Step -1
                If _shapes(i).Visible AndAlso _shapes(i).HitTest(pt) Then Return _shapes(i)
            Next
            Return Nothing
        End Function

        ''' <summary>
        ''' None of the three mouse overrides calls the base method, so the container's own
        ''' MouseDown, MouseMove and MouseUp events are never raised, unlike a WinForms Control,
        ''' which raises them from these methods.
        ''' </summary>
        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            _pressed = ShapeAt(e.Location)
            _pressedParent = _pressed Is Nothing
            Route(0, e, _pressed)
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            If _pressed IsNot Nothing Then
                Route(1, e, _pressed)
            ElseIf _pressedParent Then
                Route(1, e, Nothing)
            Else
                Route(1, e, ShapeAt(e.Location))
            End If
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            Dim target As Shape = _pressed
            If target Is Nothing AndAlso Not _pressedParent Then target = ShapeAt(e.Location)
            _pressed = Nothing
            _pressedParent = False
            Route(2, e, target)
        End Sub

        ' Raises the event on the shape, or on the parent when no shape is under the mouse.
        Private Sub Route(ByVal kind As Integer, ByVal e As MouseEventArgs, ByVal target As Shape)
            If target IsNot Nothing Then
                target.RaiseMouse(kind, e)
            ElseIf Parent IsNot Nothing Then
                Dim name As String = {"OnMouseDown", "OnMouseMove", "OnMouseUp"}(kind)
                Dim onMouse As MethodInfo = GetType(Control).GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic)
                onMouse.Invoke(Parent, New Object() {New MouseEventArgs(e.Button, e.Clicks, e.X + Left, e.Y + Top, e.Delta)})
            End If
        End Sub
    End Class

    Public Class ShapeCollection
        Inherits System.Collections.ObjectModel.Collection(Of Shape)
        Private ReadOnly _owner As ShapeContainer

        Friend Sub New(ByVal owner As ShapeContainer)
            _owner = owner
        End Sub

        Public Sub AddRange(ByVal shapes As Shape())
            For Each s As Shape In shapes
                Add(s)
            Next
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As Shape)
            item.Container = _owner
            MyBase.InsertItem(index, item)
            _owner.Invalidate()
        End Sub
    End Class

End Namespace
