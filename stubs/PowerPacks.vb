' Stand-in for Visual Basic PowerPacks' line-and-shape controls (namespace
' Microsoft.VisualBasic.PowerPacks): ShapeContainer, Shape, SimpleShape, OvalShape
' and the FillStyle / BackStyle enums, written from what RACPro calls: frmAbout.Designer.vb puts an
' OvalShape in a ShapeContainer and sets FillColor, FillStyle, Location, Name and Size; frmAbout.vb
' changes FillColor at run time.
'
' Behaviour: ShapeContainer is a transparent Control that paints its Shapes in order (later shapes on
' top). Each shape keeps its bounds in the container's client coordinates and repaints its part of
' the container whenever a property that changes its look is set.
Option Strict On
Imports System.ComponentModel
Imports System.Drawing.Drawing2D

Namespace Microsoft.VisualBasic.PowerPacks

    ''' <summary>How the inside of a shape is filled over its BackStyle/BackColor.</summary>
    Public Enum FillStyle
        Solid = 0
        Transparent = 1
        Horizontal = 2
        Vertical = 3
        ForwardDiagonal = 4
        BackwardDiagonal = 5
        Cross = 6
        DiagonalCross = 7
    End Enum

    ''' <summary>Whether a shape's BackColor is painted behind its fill.</summary>
    Public Enum BackStyle
        Transparent = 0
        Opaque = 1
    End Enum

    ''' <summary>A Control that hosts and draws Shapes.</summary>
    Public Class ShapeContainer
        Inherits Control

        Private ReadOnly _shapes As ShapeCollection

        Public Sub New()
            _shapes = New ShapeCollection(Me)
            SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.UserPaint Or
                     ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or
                     ControlStyles.ResizeRedraw, True)
            BackColor = Color.Transparent
            TabStop = False
        End Sub

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property Shapes As ShapeCollection
            Get
                Return _shapes
            End Get
        End Property

        ''' <summary>The shapes scale with the form, as the controls around them do.</summary>
        Protected Overrides Sub ScaleControl(factor As SizeF, specified As BoundsSpecified)
            MyBase.ScaleControl(factor, specified)
            For Each s In _shapes
                s.Bounds = New Rectangle(CInt(s.Location.X * factor.Width), CInt(s.Location.Y * factor.Height), CInt(s.Size.Width * factor.Width), CInt(s.Size.Height * factor.Height))
            Next
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            For Each s In _shapes
                If s.Visible AndAlso s.Bounds.IntersectsWith(Rectangle.Inflate(e.ClipRectangle, s.BorderWidth + 1, s.BorderWidth + 1)) Then
                    s.DrawShape(e.Graphics)
                End If
            Next
        End Sub
    End Class

    ''' <summary>The Shapes of a ShapeContainer.</summary>
    Public Class ShapeCollection
        Inherits System.Collections.ObjectModel.Collection(Of Shape)

        Private ReadOnly _owner As ShapeContainer

        Friend Sub New(owner As ShapeContainer)
            _owner = owner
        End Sub

        Public ReadOnly Property Owner As ShapeContainer
            Get
                Return _owner
            End Get
        End Property

        Public Sub AddRange(shapes As Shape())
            If shapes Is Nothing Then Return
            For Each s In shapes
                Add(s)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As Shape)
            If item Is Nothing Then Throw New ArgumentNullException(NameOf(item))
            If item.Parent IsNot Nothing AndAlso item.Parent IsNot _owner Then item.Parent.Shapes.Remove(item)
            MyBase.InsertItem(index, item)
            item.SetParent(_owner)
            item.Invalidate()
        End Sub

        Protected Overrides Sub SetItem(index As Integer, item As Shape)
            If item Is Nothing Then Throw New ArgumentNullException(NameOf(item))
            Dim old = Me(index)
            old.Invalidate()
            old.SetParent(Nothing)
            MyBase.SetItem(index, item)
            item.SetParent(_owner)
            item.Invalidate()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Dim old = Me(index)
            old.Invalidate()
            MyBase.RemoveItem(index)
            old.SetParent(Nothing)
        End Sub

        Protected Overrides Sub ClearItems()
            For Each s In Me
                s.SetParent(Nothing)
            Next
            MyBase.ClearItems()
            _owner.Invalidate()
        End Sub
    End Class

    ''' <summary>Base of all shapes: a Component with bounds, border and visibility.</summary>
    <ToolboxItem(False), DesignTimeVisible(False)>
    Public MustInherit Class Shape
        Inherits Component

        Private _parent As ShapeContainer
        Private _bounds As New Rectangle(0, 0, 75, 75)
        Private _visible As Boolean = True
        Private _borderColor As Color = SystemColors.WindowText
        Private _borderWidth As Integer = 1
        Private _borderStyle As DashStyle = DashStyle.Solid

        Protected Sub New()
        End Sub

        Protected Sub New(parent As ShapeContainer)
            If parent IsNot Nothing Then parent.Shapes.Add(Me)
        End Sub

        Public Property Name As String = ""
        Public Property Tag As Object
        Public Property Enabled As Boolean = True

        ''' <summary>The container the shape is drawn in. Setting it moves the shape.</summary>
        <Browsable(False)>
        Public Property Parent As ShapeContainer
            Get
                Return _parent
            End Get
            Set(value As ShapeContainer)
                If value Is _parent Then Return
                If _parent IsNot Nothing Then _parent.Shapes.Remove(Me)
                If value IsNot Nothing Then value.Shapes.Add(Me)
            End Set
        End Property

        Friend Sub SetParent(value As ShapeContainer)
            _parent = value
        End Sub

        Public Property Location As Point
            Get
                Return _bounds.Location
            End Get
            Set(value As Point)
                SetBounds(New Rectangle(value, _bounds.Size))
            End Set
        End Property

        Public Property Size As Size
            Get
                Return _bounds.Size
            End Get
            Set(value As Size)
                SetBounds(New Rectangle(_bounds.Location, value))
            End Set
        End Property

        <Browsable(False)>
        Public Property Bounds As Rectangle
            Get
                Return _bounds
            End Get
            Set(value As Rectangle)
                SetBounds(value)
            End Set
        End Property

        <Browsable(False)>
        Public Property Left As Integer
            Get
                Return _bounds.X
            End Get
            Set(value As Integer)
                SetBounds(New Rectangle(value, _bounds.Y, _bounds.Width, _bounds.Height))
            End Set
        End Property

        <Browsable(False)>
        Public Property Top As Integer
            Get
                Return _bounds.Y
            End Get
            Set(value As Integer)
                SetBounds(New Rectangle(_bounds.X, value, _bounds.Width, _bounds.Height))
            End Set
        End Property

        <Browsable(False)>
        Public Property Width As Integer
            Get
                Return _bounds.Width
            End Get
            Set(value As Integer)
                SetBounds(New Rectangle(_bounds.X, _bounds.Y, value, _bounds.Height))
            End Set
        End Property

        <Browsable(False)>
        Public Property Height As Integer
            Get
                Return _bounds.Height
            End Get
            Set(value As Integer)
                SetBounds(New Rectangle(_bounds.X, _bounds.Y, _bounds.Width, value))
            End Set
        End Property

        Private Sub SetBounds(r As Rectangle)
            If r = _bounds Then Return
            Invalidate()
            _bounds = r
            Invalidate()
        End Sub

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                If value = _visible Then Return
                _visible = value
                Invalidate()
            End Set
        End Property

        Public Property BorderColor As Color
            Get
                Return _borderColor
            End Get
            Set(value As Color)
                If value = _borderColor Then Return
                _borderColor = value
                Invalidate()
            End Set
        End Property

        Public Property BorderWidth As Integer
            Get
                Return _borderWidth
            End Get
            Set(value As Integer)
                If value < 1 Then Throw New ArgumentOutOfRangeException(NameOf(value))
                If value = _borderWidth Then Return
                Invalidate()
                _borderWidth = value
                Invalidate()
            End Set
        End Property

        Public Property BorderStyle As DashStyle
            Get
                Return _borderStyle
            End Get
            Set(value As DashStyle)
                If value = _borderStyle Then Return
                _borderStyle = value
                Invalidate()
            End Set
        End Property

        ''' <summary>Repaints the part of the container the shape covers.</summary>
        Public Sub Invalidate()
            If _parent Is Nothing Then Return
            Dim r = Rectangle.Inflate(_bounds, _borderWidth + 1, _borderWidth + 1)
            _parent.Invalidate(r)
        End Sub

        ''' <summary>Draws the shape; coordinates are the container's client coordinates.</summary>
        Protected Friend MustOverride Sub DrawShape(g As Graphics)

        Protected Function CreateBorderPen() As Pen
            Dim p As New Pen(_borderColor, _borderWidth)
            p.DashStyle = _borderStyle
            Return p
        End Function
    End Class

    ''' <summary>A shape with an inside: back colour and fill.</summary>
    Public MustInherit Class SimpleShape
        Inherits Shape

        Private _backColor As Color = SystemColors.Control
        Private _backStyle As BackStyle = BackStyle.Transparent
        Private _fillColor As Color = Color.Black
        Private _fillStyle As FillStyle = FillStyle.Transparent

        Protected Sub New()
        End Sub

        Protected Sub New(parent As ShapeContainer)
            MyBase.New(parent)
        End Sub

        Public Property BackColor As Color
            Get
                Return _backColor
            End Get
            Set(value As Color)
                If value = _backColor Then Return
                _backColor = value
                Invalidate()
            End Set
        End Property

        Public Property BackStyle As BackStyle
            Get
                Return _backStyle
            End Get
            Set(value As BackStyle)
                If value = _backStyle Then Return
                _backStyle = value
                Invalidate()
            End Set
        End Property

        ''' <summary>The colour of the fill pattern (or of the whole inside for Solid).</summary>
        Public Property FillColor As Color
            Get
                Return _fillColor
            End Get
            Set(value As Color)
                If value = _fillColor Then Return
                _fillColor = value
                Invalidate()
            End Set
        End Property

        Public Property FillStyle As FillStyle
            Get
                Return _fillStyle
            End Get
            Set(value As FillStyle)
                If value = _fillStyle Then Return
                _fillStyle = value
                Invalidate()
            End Set
        End Property

        ''' <summary>The outline of the shape inside Bounds.</summary>
        Protected MustOverride Function GetOutline() As GraphicsPath

        Protected Friend Overrides Sub DrawShape(g As Graphics)
            If Width <= 0 OrElse Height <= 0 Then Return
            Dim oldMode = g.SmoothingMode
            g.SmoothingMode = SmoothingMode.AntiAlias
            Using path = GetOutline()
                If _backStyle = BackStyle.Opaque Then
                    Using b As New SolidBrush(_backColor)
                        g.FillPath(b, path)
                    End Using
                End If
                Using b = CreateFillBrush()
                    If b IsNot Nothing Then g.FillPath(b, path)
                End Using
                Using p = CreateBorderPen()
                    g.DrawPath(p, path)
                End Using
            End Using
            g.SmoothingMode = oldMode
        End Sub

        Private Function CreateFillBrush() As Brush
            Select Case _fillStyle
                Case FillStyle.Solid
                    Return New SolidBrush(_fillColor)
                Case FillStyle.Horizontal
                    Return New HatchBrush(HatchStyle.Horizontal, _fillColor, Color.Transparent)
                Case FillStyle.Vertical
                    Return New HatchBrush(HatchStyle.Vertical, _fillColor, Color.Transparent)
                Case FillStyle.ForwardDiagonal
                    Return New HatchBrush(HatchStyle.ForwardDiagonal, _fillColor, Color.Transparent)
                Case FillStyle.BackwardDiagonal
                    Return New HatchBrush(HatchStyle.BackwardDiagonal, _fillColor, Color.Transparent)
                Case FillStyle.Cross
                    Return New HatchBrush(HatchStyle.Cross, _fillColor, Color.Transparent)
                Case FillStyle.DiagonalCross
                    Return New HatchBrush(HatchStyle.DiagonalCross, _fillColor, Color.Transparent)
                Case Else
                    Return Nothing
            End Select
        End Function

    End Class

    ''' <summary>An ellipse (a circle when Width = Height) filling its Bounds.</summary>
    Public Class OvalShape
        Inherits SimpleShape

        Public Sub New()
        End Sub

        Public Sub New(parent As ShapeContainer)
            MyBase.New(parent)
        End Sub

        Public Sub New(left As Integer, top As Integer, width As Integer, height As Integer)
            Bounds = New Rectangle(left, top, width, height)
        End Sub

        Protected Overrides Function GetOutline() As GraphicsPath
            Dim p As New GraphicsPath()
            p.AddEllipse(New Rectangle(Left, Top, Width, Height))
            Return p
        End Function
    End Class

End Namespace
