' Stand-in for Visual Basic PowerPacks' shapes (namespace Microsoft.VisualBasic.PowerPacks), written
' from what RACPro's frmAbout calls: a transparent ShapeContainer that draws an OvalShape, whose
' FillColor is changed at run time.
Option Strict On
Imports System.Collections.ObjectModel
Imports System.Drawing.Drawing2D

Namespace Microsoft.VisualBasic.PowerPacks

    Public Enum FillStyle
        Solid = 0
        Transparent = 1
    End Enum

    ''' <summary>A Control that draws its Shapes in order (later shapes on top).</summary>
    Public Class ShapeContainer
        Inherits Control

        Public Sub New()
            Shapes = New ShapeCollection(Me)
            SetStyle(ControlStyles.SupportsTransparentBackColor, True)
            BackColor = Color.Transparent
        End Sub

        Public ReadOnly Property Shapes As ShapeCollection

        ''' <summary>The shapes scale with the form, as the controls around them do.</summary>
        Protected Overrides Sub ScaleControl(factor As SizeF, specified As BoundsSpecified)
            MyBase.ScaleControl(factor, specified)
            For Each s In Shapes
                s.Location = New Point(CInt(s.Location.X * factor.Width), CInt(s.Location.Y * factor.Height))
                s.Size = New Size(CInt(s.Size.Width * factor.Width), CInt(s.Size.Height * factor.Height))
            Next
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            For Each s In Shapes
                s.Draw(e.Graphics)
            Next
        End Sub
    End Class

    ''' <summary>The Shapes of a ShapeContainer; adding a shape puts it in that container.</summary>
    Public Class ShapeCollection
        Inherits Collection(Of Shape)

        Private ReadOnly _owner As ShapeContainer

        Friend Sub New(owner As ShapeContainer)
            _owner = owner
        End Sub

        Public Sub AddRange(shapes As Shape())
            For Each s In shapes
                Add(s)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As Shape)
            MyBase.InsertItem(index, item)
            item.Parent = _owner
        End Sub
    End Class

    ''' <summary>Base of the shapes: bounds in the container's client coordinates.</summary>
    Public MustInherit Class Shape
        Friend Parent As ShapeContainer
        Public Property Name As String
        Public Property Location As Point
        Public Property Size As Size

        Friend MustOverride Sub Draw(g As Graphics)
    End Class

    ''' <summary>An ellipse filling its bounds, with a black border.</summary>
    Public Class OvalShape
        Inherits Shape

        Private _fillColor As Color

        Public Property FillStyle As FillStyle = FillStyle.Transparent

        ''' <summary>The inside's colour when FillStyle is Solid; setting it repaints the shape.</summary>
        Public Property FillColor As Color
            Get
                Return _fillColor
            End Get
            Set(value As Color)
                _fillColor = value
                Parent?.Invalidate()
            End Set
        End Property

        Friend Overrides Sub Draw(g As Graphics)
            Dim r As New Rectangle(Location, Size)
            g.SmoothingMode = SmoothingMode.AntiAlias
            If FillStyle = FillStyle.Solid Then
                Using b As New SolidBrush(_fillColor)
                    g.FillEllipse(b, r)
                End Using
            End If
            g.DrawEllipse(Pens.Black, r)
        End Sub
    End Class

End Namespace
