' Stand-in for ComponentOne C1Input's C1SplitButton and DropDownItem (namespace C1.Win.C1Input),
' written from what RACPro calls: frmOpen.Designer.vb and frmStudy.Designer.vb create the buttons,
' fill Items and set the usual Button properties; the forms handle the button's Click and each
' item's Click.
'
' Behaviour: C1SplitButton is an ordinary Button with a drop-down arrow drawn in a strip at its right
' edge. A click on the main part (or Space/Enter) raises the button's own Click as any Button does.
' A click on the arrow strip, or Alt+Down / F4 while the button has focus, shows the Items in a
' ContextMenuStrip below the button; choosing an entry raises that DropDownItem's Click.
Option Strict On
Imports System.Collections.ObjectModel
Imports System.ComponentModel

Namespace C1.Win.C1Input

    ''' <summary>One entry of a C1SplitButton's drop-down list.</summary>
    <ToolboxItem(False), DesignTimeVisible(False)>
    Public Class DropDownItem
        Inherits Component

        Private _text As String = ""

        Public Sub New()
        End Sub

        Public Sub New(text As String)
            Me.Text = text
        End Sub

        ''' <summary>The entry's caption in the drop-down list.</summary>
        Public Property Text As String
            Get
                Return _text
            End Get
            Set(value As String)
                _text = If(value, "")
            End Set
        End Property

        Public Property Name As String = ""
        Public Property Image As Image
        Public Property Enabled As Boolean = True
        Public Property Visible As Boolean = True

        ''' <summary>Raised when the entry is chosen from the drop-down list.</summary>
        Public Event Click As EventHandler

        ''' <summary>Raises Click as if the entry had been chosen (nothing happens while disabled).</summary>
        Public Sub PerformClick()
            If Enabled Then OnClick(EventArgs.Empty)
        End Sub

        Protected Overridable Sub OnClick(e As EventArgs)
            RaiseEvent Click(Me, e)
        End Sub

        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

    ''' <summary>The Items of a C1SplitButton.</summary>
    Public Class DropDownItemCollection
        Inherits Collection(Of DropDownItem)

        Protected Overrides Sub InsertItem(index As Integer, item As DropDownItem)
            If item Is Nothing Then Throw New ArgumentNullException(NameOf(item))
            MyBase.InsertItem(index, item)
        End Sub

        Protected Overrides Sub SetItem(index As Integer, item As DropDownItem)
            If item Is Nothing Then Throw New ArgumentNullException(NameOf(item))
            MyBase.SetItem(index, item)
        End Sub
    End Class

    ''' <summary>A Button with a drop-down list of DropDownItems opened from an arrow at its right.</summary>
    Public Class C1SplitButton
        Inherits Button
        Implements ISupportInitialize

        ''' <summary>Width in pixels of the arrow strip at the right edge.</summary>
        Public Const ArrowWidth As Integer = 16

        Private ReadOnly _items As DropDownItemCollection
        Private _menu As ContextMenuStrip
        Private _mouseDownOnArrow As Boolean

        Public Sub New()
            _items = New DropDownItemCollection()
            ' Keep the caption out of the arrow strip.
            Padding = New Padding(0, 0, ArrowWidth, 0)
        End Sub

        ''' <summary>The entries shown in the drop-down list, in order.</summary>
        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property Items As DropDownItemCollection
            Get
                Return _items
            End Get
        End Property

        ''' <summary>True while the drop-down list is showing.</summary>
        <Browsable(False)>
        Public ReadOnly Property DroppedDown As Boolean
            Get
                Return _menu IsNot Nothing AndAlso _menu.Visible
            End Get
        End Property

        ''' <summary>Raised just before the drop-down list opens.</summary>
        Public Event DropDownOpening As EventHandler

        ''' <summary>The area of the control, in client coordinates, that opens the list.</summary>
        Protected ReadOnly Property ArrowBounds As Rectangle
            Get
                Dim w = Math.Min(ArrowWidth, ClientSize.Width)
                Return New Rectangle(ClientSize.Width - w, 0, w, ClientSize.Height)
            End Get
        End Property

        ''' <summary>Shows the Items below the button. Choosing one raises its Click.</summary>
        Public Sub ShowDropDown()
            If Not Enabled Then Return
            RaiseEvent DropDownOpening(Me, EventArgs.Empty)
            CloseDropDown()
            Dim menu As New ContextMenuStrip()
            For Each it In _items
                If Not it.Visible Then Continue For
                Dim mi As New ToolStripMenuItem(it.Text, it.Image)
                mi.Name = it.Name
                mi.Enabled = it.Enabled
                AddHandler mi.Click, Sub(s, e) it.PerformClick()
                menu.Items.Add(mi)
            Next
            If menu.Items.Count = 0 Then
                menu.Dispose()
                Return
            End If
            AddHandler menu.Closed, Sub(s, e) Invalidate()
            _menu = menu
            menu.Show(Me, New Point(0, Height))
            Invalidate()
        End Sub

        ''' <summary>Closes the drop-down list if it is showing.</summary>
        Public Sub CloseDropDown()
            If _menu IsNot Nothing Then
                Dim m = _menu
                _menu = Nothing
                If m.Visible Then m.Close()
                m.Dispose()
            End If
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            _mouseDownOnArrow = e.Button = MouseButtons.Left AndAlso ArrowBounds.Contains(e.Location)
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnClick(e As EventArgs)
            If _mouseDownOnArrow Then
                _mouseDownOnArrow = False
                ShowDropDown()
                Return
            End If
            MyBase.OnClick(e)
        End Sub

        Protected Overrides Sub OnMouseUp(mevent As MouseEventArgs)
            MyBase.OnMouseUp(mevent)
            ' A press that did not end in a Click must not leave the flag behind for the keyboard.
            If Not ClientRectangle.Contains(mevent.Location) Then _mouseDownOnArrow = False
        End Sub

        Protected Overrides Sub OnKeyDown(kevent As KeyEventArgs)
            If (kevent.KeyCode = Keys.Down AndAlso kevent.Alt) OrElse kevent.KeyCode = Keys.F4 Then
                kevent.Handled = True
                ShowDropDown()
                Return
            End If
            MyBase.OnKeyDown(kevent)
        End Sub

        Protected Overrides Sub OnPaint(pevent As PaintEventArgs)
            MyBase.OnPaint(pevent)
            Dim r = ArrowBounds
            If r.Width < 8 OrElse r.Height < 6 Then Return
            Dim g = pevent.Graphics
            Dim lineColor = If(Enabled, SystemColors.ControlDark, SystemColors.ControlLight)
            Using p As New Pen(lineColor)
                g.DrawLine(p, r.Left, r.Top + 4, r.Left, r.Bottom - 5)
            End Using
            Dim cx = r.Left + r.Width \ 2 + 1
            Dim cy = r.Top + r.Height \ 2
            Dim tri = {New Point(cx - 4, cy - 2), New Point(cx + 4, cy - 2), New Point(cx, cy + 2)}
            Using b As New SolidBrush(If(Enabled, ForeColor, SystemColors.GrayText))
                g.FillPolygon(b, tri)
            End Using
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then CloseDropDown()
            MyBase.Dispose(disposing)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Invalidate()
        End Sub
    End Class

End Namespace
