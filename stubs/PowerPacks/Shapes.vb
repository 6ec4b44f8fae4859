' Stand-in for the Visual Basic PowerPacks shapes (Microsoft.VisualBasic.PowerPacks), which can't be had here.
' Only what QUARIDOR's designers and code use: ShapeContainer, Shape, LineShape, OvalShape, RectangleShape and
' their style enums. The container paints its shapes with the positions, sizes, borders and fills set, and hands
' clicks and mouse events to the topmost visible shape under the pointer. Written from the callers.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D

Namespace Microsoft.VisualBasic.PowerPacks

    Public Enum BackStyle
        Transparent = 0
        Opaque = 1
    End Enum

    ' Numbers 0 to 7 as the VB6 FillStyle the designers cast (CType(5, FillStyle)); other values fill nothing.
    Public Enum FillStyle
        Solid = 0
        Transparent = 1
        HorizontalLine = 2
        VerticalLine = 3
        UpwardDiagonal = 4
        DownwardDiagonal = 5
        Cross = 6
        DiagonalCross = 7
        ForwardDiagonal = 8
        BackwardDiagonal = 9
    End Enum

    Public Enum FillGradientStyle
        None = 0
        Horizontal = 1
        Vertical = 2
        Central = 3
        ForwardDiagonal = 4
        BackwardDiagonal = 5
    End Enum

    ''' <summary>A shape drawn by its ShapeContainer.</summary>
    Public MustInherit Class Shape
        Inherits Component

        Private _parent As ShapeContainer
        Private _visible As Boolean = True
        Private _borderColor As Color = SystemColors.WindowText
        Private _borderWidth As Integer = 1

        Public Event Click As EventHandler
        Public Event MouseClick As MouseEventHandler
        Public Event MouseDown As MouseEventHandler
        Public Event MouseUp As MouseEventHandler
        Public Event MouseMove As MouseEventHandler

        Public Property Name As String = ""
        Public Property Tag As Object
        Public Property Anchor As AnchorStyles = AnchorStyles.Top Or AnchorStyles.Left

        Public Property Parent As ShapeContainer
            Get
                Return _parent
            End Get
            Set(value As ShapeContainer)
                If _parent Is value Then Return
                If _parent IsNot Nothing Then _parent.Shapes.Remove(Me)
                If value IsNot Nothing Then value.Shapes.Add(Me)
            End Set
        End Property

        Friend Sub SetParent(value As ShapeContainer)
            _parent = value
        End Sub

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value : Invalidate()
            End Set
        End Property

        Public Property BorderColor As Color
            Get
                Return _borderColor
            End Get
            Set(value As Color)
                _borderColor = value : Invalidate()
            End Set
        End Property

        Public Property BorderWidth As Integer
            Get
                Return _borderWidth
            End Get
            Set(value As Integer)
                _borderWidth = Math.Max(1, value) : Invalidate()
            End Set
        End Property

        Public Sub Invalidate()
            If _parent IsNot Nothing Then _parent.Invalidate()
        End Sub

        Public Sub BringToFront()
            If _parent IsNot Nothing Then _parent.Shapes.SetIndex(Me, 0)
        End Sub

        Public Sub SendToBack()
            If _parent IsNot Nothing Then _parent.Shapes.SetIndex(Me, _parent.Shapes.Count - 1)
        End Sub

        Protected Function BorderPen() As Pen
            Return New Pen(_borderColor, _borderWidth)
        End Function

        Friend MustOverride Sub Draw(g As Graphics)
        Friend MustOverride Function HitTest(p As Point) As Boolean

        Friend Sub RaiseMouse(kind As Integer, e As MouseEventArgs)
            Select Case kind
                Case 0 : RaiseEvent MouseDown(Me, e)
                Case 1 : RaiseEvent MouseUp(Me, e)
                Case 2 : RaiseEvent MouseMove(Me, e)
                Case 3 : RaiseEvent MouseClick(Me, e) : RaiseEvent Click(Me, e)
            End Select
        End Sub
    End Class

    ''' <summary>A straight line from (X1, Y1) to (X2, Y2).</summary>
    Public Class LineShape
        Inherits Shape

        Private _x1, _y1, _x2, _y2 As Integer

        Public Property X1 As Integer
            Get
                Return _x1
            End Get
            Set(value As Integer)
                _x1 = value : Invalidate()
            End Set
        End Property
        Public Property Y1 As Integer
            Get
                Return _y1
            End Get
            Set(value As Integer)
                _y1 = value : Invalidate()
            End Set
        End Property
        Public Property X2 As Integer
            Get
                Return _x2
            End Get
            Set(value As Integer)
                _x2 = value : Invalidate()
            End Set
        End Property
        Public Property Y2 As Integer
            Get
                Return _y2
            End Get
            Set(value As Integer)
                _y2 = value : Invalidate()
            End Set
        End Property

        Friend Overrides Sub Draw(g As Graphics)
            Using p = BorderPen()
                g.DrawLine(p, _x1, _y1, _x2, _y2)
            End Using
        End Sub

        Friend Overrides Function HitTest(p As Point) As Boolean
            Using path As New GraphicsPath(), pen As New Pen(Color.Black, BorderWidth + 4)
                path.AddLine(_x1, _y1, _x2, _y2)
                Return path.IsOutlineVisible(p, pen)
            End Using
        End Function
    End Class

    ''' <summary>A shape held in a rectangle: back colour and style, fill colour, style and gradient.</summary>
    Public MustInherit Class SimpleShape
        Inherits Shape

        Private _location As Point
        Private _size As New Size(75, 23)
        Private _backColor As Color = SystemColors.Control
        Private _backStyle As BackStyle = BackStyle.Transparent
        Private _fillColor As Color = Color.Black
        Private _fillStyle As FillStyle = FillStyle.Transparent
        Private _fillGradientColor As Color = Color.White
        Private _fillGradientStyle As FillGradientStyle = FillGradientStyle.None

        Public Property Location As Point
            Get
                Return _location
            End Get
            Set(value As Point)
                _location = value : Invalidate()
            End Set
        End Property
        Public Property Size As Size
            Get
                Return _size
            End Get
            Set(value As Size)
                _size = value : Invalidate()
            End Set
        End Property
        Public Property Left As Integer
            Get
                Return _location.X
            End Get
            Set(value As Integer)
                Location = New Point(value, _location.Y)
            End Set
        End Property
        Public Property Top As Integer
            Get
                Return _location.Y
            End Get
            Set(value As Integer)
                Location = New Point(_location.X, value)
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
        Public Property Height As Integer
            Get
                Return _size.Height
            End Get
            Set(value As Integer)
                Size = New Size(_size.Width, value)
            End Set
        End Property
        Public ReadOnly Property Bounds As Rectangle
            Get
                Return New Rectangle(_location, _size)
            End Get
        End Property
        Public Property BackColor As Color
            Get
                Return _backColor
            End Get
            Set(value As Color)
                _backColor = value : Invalidate()
            End Set
        End Property
        Public Property BackStyle As BackStyle
            Get
                Return _backStyle
            End Get
            Set(value As BackStyle)
                _backStyle = value : Invalidate()
            End Set
        End Property
        Public Property FillColor As Color
            Get
                Return _fillColor
            End Get
            Set(value As Color)
                _fillColor = value : Invalidate()
            End Set
        End Property
        Public Property FillStyle As FillStyle
            Get
                Return _fillStyle
            End Get
            Set(value As FillStyle)
                _fillStyle = value : Invalidate()
            End Set
        End Property
        Public Property FillGradientColor As Color
            Get
                Return _fillGradientColor
            End Get
            Set(value As Color)
                _fillGradientColor = value : Invalidate()
            End Set
        End Property
        Public Property FillGradientStyle As FillGradientStyle
            Get
                Return _fillGradientStyle
            End Get
            Set(value As FillGradientStyle)
                _fillGradientStyle = value : Invalidate()
            End Set
        End Property

        ' The outline of the shape inside rectangle r.
        Protected MustOverride Function Outline(r As Rectangle) As GraphicsPath

        ' Brush of the fill: solid (or a gradient to FillGradientColor), a hatch, or Nothing.
        Private Function FillBrush(r As Rectangle) As Brush
            Dim hatch As HatchStyle
            Select Case _fillStyle
                Case FillStyle.Solid
                    If _fillGradientStyle = FillGradientStyle.None OrElse r.Width < 1 OrElse r.Height < 1 Then Return New SolidBrush(_fillColor)
                    Dim angle() As Single = {0, 0, 90, 0, 45, 135}
                    Return New LinearGradientBrush(r, _fillColor, _fillGradientColor, angle(_fillGradientStyle))
                Case FillStyle.HorizontalLine : hatch = HatchStyle.Horizontal
                Case FillStyle.VerticalLine : hatch = HatchStyle.Vertical
                Case FillStyle.UpwardDiagonal, FillStyle.BackwardDiagonal : hatch = HatchStyle.BackwardDiagonal
                Case FillStyle.DownwardDiagonal, FillStyle.ForwardDiagonal : hatch = HatchStyle.ForwardDiagonal
                Case FillStyle.Cross : hatch = HatchStyle.Cross
                Case FillStyle.DiagonalCross : hatch = HatchStyle.DiagonalCross
                Case Else : Return Nothing
            End Select
            Return New HatchBrush(hatch, _fillColor, Color.Transparent)
        End Function

        Friend Overrides Sub Draw(g As Graphics)
            Dim r As New Rectangle(_location, _size)
            Using path = Outline(r)
                If _backStyle = BackStyle.Opaque Then
                    Using b As New SolidBrush(_backColor)
                        g.FillPath(b, path)
                    End Using
                End If
                Dim fb = FillBrush(r)
                If fb IsNot Nothing Then g.FillPath(fb, path) : fb.Dispose()
                Using p = BorderPen()
                    g.DrawPath(p, path)
                End Using
            End Using
        End Sub

        Friend Overrides Function HitTest(p As Point) As Boolean
            Using path = Outline(New Rectangle(_location, _size))
                Return path.IsVisible(p)
            End Using
        End Function
    End Class

    Public Class RectangleShape
        Inherits SimpleShape
        Protected Overrides Function Outline(r As Rectangle) As GraphicsPath
            Dim path As New GraphicsPath()
            path.AddRectangle(r)
            Return path
        End Function
    End Class

    Public Class OvalShape
        Inherits SimpleShape
        Protected Overrides Function Outline(r As Rectangle) As GraphicsPath
            Dim path As New GraphicsPath()
            path.AddEllipse(r)
            Return path
        End Function
    End Class

    ''' <summary>The shapes of one container; index 0 is drawn last (on top), as in a Controls collection.</summary>
    Public Class ShapeCollection
        Implements IEnumerable

        Private ReadOnly _owner As ShapeContainer
        Private ReadOnly _list As New List(Of Shape)

        Friend Sub New(owner As ShapeContainer)
            _owner = owner
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _list.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As Shape
            Get
                Return _list(index)
            End Get
        End Property

        Public Sub Add(s As Shape)
            If s.Parent IsNot Nothing AndAlso s.Parent IsNot _owner Then s.Parent.Shapes.Remove(s)
            If Not _list.Contains(s) Then _list.Add(s)
            s.SetParent(_owner)
            _owner.Invalidate()
        End Sub

        Public Sub AddRange(shapes() As Shape)
            For Each s In shapes
                Add(s)
            Next
        End Sub

        Public Sub Remove(s As Shape)
            If _list.Remove(s) Then s.SetParent(Nothing) : _owner.Invalidate()
        End Sub

        Public Function Contains(s As Shape) As Boolean
            Return _list.Contains(s)
        End Function

        Public Sub SetIndex(s As Shape, index As Integer)
            If _list.Remove(s) Then _list.Insert(Math.Max(0, Math.Min(index, _list.Count)), s) : _owner.Invalidate()
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _list.GetEnumerator()
        End Function

        Friend Function ToArray() As Shape()
            Return _list.ToArray()
        End Function
    End Class

    ''' <summary>The control that holds and paints the shapes, behind its parent's other controls.</summary>
    Public Class ShapeContainer
        Inherits UserControl

        Public ReadOnly Property Shapes As ShapeCollection

        Public Sub New()
            Shapes = New ShapeCollection(Me)
            SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.ResizeRedraw Or
                     ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim all = Shapes.ToArray()
            For i = all.Length - 1 To 0 Step -1
                If all(i).Visible Then all(i).Draw(e.Graphics)
            Next
        End Sub

        ' The topmost visible shape under point p, or Nothing.
        Private Function ShapeAt(p As Point) As Shape
            For Each s As Shape In Shapes
                If s.Visible AndAlso s.HitTest(p) Then Return s
            Next
            Return Nothing
        End Function

        Private Sub Forward(kind As Integer, e As MouseEventArgs)
            Dim s = ShapeAt(e.Location)
            If s IsNot Nothing Then s.RaiseMouse(kind, e)
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e) : Forward(0, e)
        End Sub
        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e) : Forward(1, e)
        End Sub
        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e) : Forward(2, e)
        End Sub
        Protected Overrides Sub OnMouseClick(e As MouseEventArgs)
            MyBase.OnMouseClick(e) : Forward(3, e)
        End Sub
    End Class

End Namespace
