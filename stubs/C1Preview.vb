' Stand-in for ComponentOne C1Preview, the print-document library (namespaces C1.C1Preview,
' C1.C1Preview.Export and C1.Win.C1Preview), written from what RACPro calls in frmPrintSettings.vb
' (building a C1PrintDocument of a header table and a data table, with page margins, a rich-text page
' header and a page-number footer) and frmPrintPreviewNEW.vb (showing it in a C1PreviewPane,
' printing it, exporting it to PDF and, through RtfExporter, to RTF).
'
' Behaviour: the document keeps the blocks given between StartDoc and EndDoc. One layout engine
' (PageLayoutEngine below) lays them out on pages in points: page header at the top of each page,
' footer at the bottom with [PageNo] and [PageCount] filled in, then the blocks one after another;
' tables are split between rows. Text is measured with Helvetica's widths, so the same layout serves
' the preview pane and printing (drawn with GDI+ as Arial/Helvetica) and the PDF export (a minimal PDF
' written by hand: text in the standard Helvetica fonts, cell borders as lines, cell images as RGB
' image objects). Rich text is reduced to its plain-text paragraphs, keeping their font size, bold
' and alignment. Export(fileName, Boolean) writes RTF when the name ends in ".rtf", else PDF.
'
' Units: a length is a number with an optional unit: "in", "cm", "mm", "pt", "pc", "px" (1/96 in) or
' "tw" (twips); a plain number is in the document's DefaultUnit. UnitTypeEnum's value 2 is Inch,
' which is what RACPro sets (its column widths are in inches).
Option Strict On
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports System.Globalization
Imports System.IO
Imports System.Linq
Imports System.Text

Namespace C1.C1Preview

#Region "Enums and value types"

    ''' <summary>Units of measure. A plain number is taken in the document's DefaultUnit.</summary>
    Public Enum UnitTypeEnum
        Point = 0
        Pixel = 1
        Inch = 2
        Mm = 3
        Cm = 4
        Twip = 5
        Pica = 6
    End Enum

    ''' <summary>Horizontal alignment of text in its cell or block.</summary>
    Public Enum AlignHorzEnum
        Left = 0
        Center = 1
        Right = 2
        Justify = 3
    End Enum

    ''' <summary>Vertical alignment of text in its cell.</summary>
    Public Enum AlignVertEnum
        Top = 0
        Center = 1
        Bottom = 2
    End Enum

    ''' <summary>Horizontal placement of a block narrower than the page.</summary>
    Public Enum FlowAlignEnum
        Left = 0
        Center = 1
        Right = 2
    End Enum

    ''' <summary>A length: a number with an optional unit, converted from strings like "0.5in" or
    ''' ".02" (no unit: the document's DefaultUnit) and from numbers.</summary>
    Public Structure Unit
        Private ReadOnly _value As Double
        Private ReadOnly _unit As UnitTypeEnum
        Private ReadOnly _hasUnit As Boolean
        Private ReadOnly _isSet As Boolean

        Public Sub New(value As Double)
            _value = value
            _isSet = True
        End Sub

        Public Sub New(value As Double, units As UnitTypeEnum)
            _value = value
            _unit = units
            _hasUnit = True
            _isSet = True
        End Sub

        ''' <summary>The number as given.</summary>
        Public ReadOnly Property Value As Double
            Get
                Return _value
            End Get
        End Property

        ''' <summary>The unit as given (meaningful when HasUnits).</summary>
        Public ReadOnly Property Units As UnitTypeEnum
            Get
                Return _unit
            End Get
        End Property

        ''' <summary>False when the number is in the document's DefaultUnit.</summary>
        Public ReadOnly Property HasUnits As Boolean
            Get
                Return _hasUnit
            End Get
        End Property

        ''' <summary>True for a Unit never given a value (e.g. a column width left automatic).</summary>
        Public ReadOnly Property IsEmpty As Boolean
            Get
                Return Not _isSet
            End Get
        End Property

        Public Shared ReadOnly Empty As Unit = Nothing

        ''' <summary>Parses "0.5in", ".15in", "2 cm", "12pt", ".02", "" (Empty) or "auto" (Empty).</summary>
        Public Shared Function Parse(text As String) As Unit
            If text Is Nothing Then Return Empty
            Dim s = text.Trim().ToLowerInvariant()
            If s = "" OrElse s = "auto" Then Return Empty
            ' A decimal comma, as typed where the culture uses one ("0,5in").
            If s.Contains(","c) AndAlso Not s.Contains("."c) Then s = s.Replace(","c, "."c)
            Dim i = 0
            While i < s.Length AndAlso ("0123456789.+-eE".IndexOf(s(i)) >= 0)
                ' No unit name starts with "e", so an "e" here is an exponent.
                i += 1
            End While
            Dim num = s.Substring(0, i).Trim()
            Dim v As Double
            If Not Double.TryParse(num, NumberStyles.Float, CultureInfo.InvariantCulture, v) Then
                Throw New FormatException("Not a length: """ & text & """.")
            End If
            Dim suffix = s.Substring(i).Trim()
            Select Case suffix
                Case ""
                    Return New Unit(v)
                Case "in", "inch", "inches", """"
                    Return New Unit(v, UnitTypeEnum.Inch)
                Case "cm"
                    Return New Unit(v, UnitTypeEnum.Cm)
                Case "mm"
                    Return New Unit(v, UnitTypeEnum.Mm)
                Case "pt", "point", "points"
                    Return New Unit(v, UnitTypeEnum.Point)
                Case "pc", "pica"
                    Return New Unit(v, UnitTypeEnum.Pica)
                Case "px", "pixel", "pixels"
                    Return New Unit(v, UnitTypeEnum.Pixel)
                Case "tw", "twip", "twips"
                    Return New Unit(v, UnitTypeEnum.Twip)
                Case Else
                    Throw New FormatException("Unknown unit """ & suffix & """ in """ & text & """.")
            End Select
        End Function

        ''' <summary>Points per one of the given unit.</summary>
        Public Shared Function PointsPer(units As UnitTypeEnum) As Double
            Select Case units
                Case UnitTypeEnum.Point : Return 1.0
                Case UnitTypeEnum.Pixel : Return 72.0 / 96.0
                Case UnitTypeEnum.Inch : Return 72.0
                Case UnitTypeEnum.Mm : Return 72.0 / 25.4
                Case UnitTypeEnum.Cm : Return 72.0 / 2.54
                Case UnitTypeEnum.Twip : Return 1.0 / 20.0
                Case UnitTypeEnum.Pica : Return 12.0
                Case Else : Throw New ArgumentOutOfRangeException(NameOf(units))
            End Select
        End Function

        ''' <summary>The length in points (0 when Empty).</summary>
        Public Function ToPoints(defaultUnit As UnitTypeEnum) As Double
            If Not _isSet Then Return 0
            Return _value * PointsPer(If(_hasUnit, _unit, defaultUnit))
        End Function

        Public Shared Widening Operator CType(text As String) As Unit
            Return Parse(text)
        End Operator

        Public Shared Widening Operator CType(value As Double) As Unit
            Return New Unit(value)
        End Operator

        Public Overrides Function ToString() As String
            If Not _isSet Then Return "auto"
            Dim n = _value.ToString("0.####", CultureInfo.InvariantCulture)
            If Not _hasUnit Then Return n
            Select Case _unit
                Case UnitTypeEnum.Inch : Return n & "in"
                Case UnitTypeEnum.Cm : Return n & "cm"
                Case UnitTypeEnum.Mm : Return n & "mm"
                Case UnitTypeEnum.Point : Return n & "pt"
                Case UnitTypeEnum.Pica : Return n & "pc"
                Case UnitTypeEnum.Pixel : Return n & "px"
                Case Else : Return n & "tw"
            End Select
        End Function
    End Structure

    ''' <summary>Four lengths: left, top, right, bottom (used for Spacing and Padding).</summary>
    Public Class Offsets
        Public Property Left As Unit
        Public Property Top As Unit
        Public Property Right As Unit
        Public Property Bottom As Unit

        Public Sub New()
        End Sub

        ''' <summary>The same length on all four sides.</summary>
        Public Sub New(all As Unit)
            Left = all : Top = all : Right = all : Bottom = all
        End Sub

        Public Sub New(left As Unit, top As Unit, right As Unit, bottom As Unit)
            Me.Left = left : Me.Top = top : Me.Right = right : Me.Bottom = bottom
        End Sub

        Public Overrides Function ToString() As String
            Return String.Format(CultureInfo.InvariantCulture, "{0} {1} {2} {3}", Left, Top, Right, Bottom)
        End Function
    End Class

    ''' <summary>A line: width and colour.</summary>
    Public Class LineDef
        Public Property Width As Unit
        Public Property Color As Color = Color.Black

        Public Sub New()
            Width = New Unit(1, UnitTypeEnum.Pixel)
        End Sub

        Public Sub New(color As Color)
            Me.New()
            Me.Color = color
        End Sub

        Public Sub New(width As Unit, color As Color)
            Me.Width = width
            Me.Color = color
        End Sub
    End Class

    ''' <summary>The borders of a cell. Setting All sets the four sides.</summary>
    Public Class Borders
        Public Property Left As LineDef
        Public Property Top As LineDef
        Public Property Right As LineDef
        Public Property Bottom As LineDef

        ''' <summary>The common line of the four sides (Nothing when they differ).</summary>
        Public Property All As LineDef
            Get
                If Left Is Top AndAlso Top Is Right AndAlso Right Is Bottom Then Return Left
                Return Nothing
            End Get
            Set(value As LineDef)
                Left = value : Top = value : Right = value : Bottom = value
            End Set
        End Property

        Friend ReadOnly Property HasAny As Boolean
            Get
                Return Left IsNot Nothing OrElse Top IsNot Nothing OrElse Right IsNot Nothing OrElse Bottom IsNot Nothing
            End Get
        End Property
    End Class

    ''' <summary>Look of a block, table column, or cell. Unset values come from the enclosing style
    ''' (cell, then column, then the table's CellStyle, then the document's Style).</summary>
    Public Class Style
        Private _fontSize As Single
        Private _fontName As String
        Private _bold As Boolean?
        Private _alignH As AlignHorzEnum?
        Private _alignV As AlignVertEnum?
        Private _flow As FlowAlignEnum?

        ''' <summary>Font size in points (0: inherited).</summary>
        Public Property FontSize As Single
            Get
                Return _fontSize
            End Get
            Set(value As Single)
                If value < 0 Then Throw New ArgumentOutOfRangeException(NameOf(value))
                _fontSize = value
            End Set
        End Property

        ''' <summary>Font family name ("" or Nothing: inherited).</summary>
        Public Property FontName As String
            Get
                Return If(_fontName, "")
            End Get
            Set(value As String)
                _fontName = value
            End Set
        End Property

        Public Property FontBold As Boolean
            Get
                Return _bold.GetValueOrDefault()
            End Get
            Set(value As Boolean)
                _bold = value
            End Set
        End Property

        ''' <summary>Text colour (Empty: inherited, black at the top).</summary>
        Public Property TextColor As Color = Color.Empty

        ''' <summary>Background colour (Empty: none).</summary>
        Public Property BackColor As Color = Color.Empty

        Public Property TextAlignHorz As AlignHorzEnum
            Get
                Return _alignH.GetValueOrDefault(AlignHorzEnum.Left)
            End Get
            Set(value As AlignHorzEnum)
                _alignH = value
            End Set
        End Property

        Public Property TextAlignVert As AlignVertEnum
            Get
                Return _alignV.GetValueOrDefault(AlignVertEnum.Top)
            End Get
            Set(value As AlignVertEnum)
                _alignV = value
            End Set
        End Property

        ''' <summary>Placement of the block across the page when it is narrower than the page.</summary>
        Public Property FlowAlign As FlowAlignEnum
            Get
                Return _flow.GetValueOrDefault(FlowAlignEnum.Left)
            End Get
            Set(value As FlowAlignEnum)
                _flow = value
            End Set
        End Property

        ''' <summary>Space outside the block (Top before it, Bottom after it).</summary>
        Public Property Spacing As New Offsets()

        ''' <summary>Space between a cell's border and its content.</summary>
        Public Property Padding As New Offsets()

        ''' <summary>Lines around a cell.</summary>
        Public Property Borders As New Borders()

        Friend ReadOnly Property HasFontSize As Boolean
            Get
                Return _fontSize > 0
            End Get
        End Property
        Friend ReadOnly Property HasFontName As Boolean
            Get
                Return Not String.IsNullOrEmpty(_fontName)
            End Get
        End Property
        Friend ReadOnly Property HasBold As Boolean
            Get
                Return _bold.HasValue
            End Get
        End Property
        Friend ReadOnly Property HasAlignHorz As Boolean
            Get
                Return _alignH.HasValue
            End Get
        End Property
        Friend ReadOnly Property HasAlignVert As Boolean
            Get
                Return _alignV.HasValue
            End Get
        End Property
    End Class

#End Region

#Region "Render objects"

    ''' <summary>Something placed in the document: a block of the body, a page header or footer.</summary>
    Public Class RenderObject
        Public Sub New()
        End Sub

        Public Property Name As String = ""

        ''' <summary>The object's style.</summary>
        Public Property Style As New Style()

        ''' <summary>Width of the block (Empty: the whole width between the margins for text, the
        ''' columns' total for tables).</summary>
        Public Property Width As Unit

        ''' <summary>The block's text as plain lines (for text objects; tables give "").</summary>
        Public Overridable ReadOnly Property PlainText As String
            Get
                Return ""
            End Get
        End Property
    End Class

    ''' <summary>A block of plain text. Lines are separated by CR, LF or CRLF.</summary>
    Public Class RenderText
        Inherits RenderObject

        Public Sub New()
        End Sub

        Public Sub New(text As String)
            Me.Text = text
        End Sub

        Public Sub New(text As String, textAlignHorz As AlignHorzEnum)
            Me.Text = text
            Style.TextAlignHorz = textAlignHorz
        End Sub

        Public Sub New(text As String, style As Style)
            Me.Text = text
            If style IsNot Nothing Then Me.Style = style
        End Sub

        Public Property Text As String = ""

        Public Overrides ReadOnly Property PlainText As String
            Get
                Return If(Text, "")
            End Get
        End Property
    End Class

    ''' <summary>A block of rich text (RTF). It is laid out as its plain-text paragraphs, each with
    ''' the font size, bold and alignment it starts with.</summary>
    Public Class RenderRichText
        Inherits RenderObject

        Public Sub New()
        End Sub

        Public Sub New(rtf As String)
            Me.Rtf = rtf
        End Sub

        Public Property Rtf As String = ""

        ''' <summary>The paragraphs of the RTF.</summary>
        Public Function GetParagraphs() As IList(Of RtfParagraph)
            Return RtfReader.Read(Rtf)
        End Function

        Public Overrides ReadOnly Property PlainText As String
            Get
                Return String.Join(vbCrLf, GetParagraphs().Select(Function(p) p.Text))
            End Get
        End Property
    End Class

    ''' <summary>One cell of a RenderTable.</summary>
    Public Class TableCell
        Friend Sub New(row As Integer, col As Integer)
            Me.Row = row
            Me.Col = col
        End Sub

        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Col As Integer

        ''' <summary>The cell's text; lines are separated by CR, LF or CRLF.</summary>
        Public Property Text As String = ""

        ''' <summary>An image shown in the cell (below the text, if both are set).</summary>
        Public Property Image As Image

        Public Property Style As New Style()
    End Class

    ''' <summary>The cells of a table, addressed by (row, column); the table grows to the largest
    ''' row and column used.</summary>
    Public Class TableCellCollection
        Private ReadOnly _table As RenderTable
        Private ReadOnly _cells As New Dictionary(Of Long, TableCell)
        Private _rowCount As Integer

        Friend Sub New(table As RenderTable)
            _table = table
        End Sub

        Default Public ReadOnly Property Item(row As Integer, col As Integer) As TableCell
            Get
                If row < 0 Then Throw New ArgumentOutOfRangeException(NameOf(row))
                If col < 0 Then Throw New ArgumentOutOfRangeException(NameOf(col))
                Dim k = (CLng(row) << 32) Or col
                Dim c As TableCell = Nothing
                If Not _cells.TryGetValue(k, c) Then
                    c = New TableCell(row, col)
                    _cells(k) = c
                    If row >= _rowCount Then _rowCount = row + 1
                    _table.Cols.EnsureCount(col + 1)
                End If
                Return c
            End Get
        End Property

        ''' <summary>Rows in the table (one past the largest row used).</summary>
        Public ReadOnly Property RowCount As Integer
            Get
                Return _rowCount
            End Get
        End Property

        ''' <summary>The cell if it was ever used, else Nothing (does not grow the table).</summary>
        Public Function Find(row As Integer, col As Integer) As TableCell
            Dim c As TableCell = Nothing
            _cells.TryGetValue((CLng(row) << 32) Or col, c)
            Return c
        End Function
    End Class

    ''' <summary>A column of a RenderTable.</summary>
    Public Class TableCol
        Friend Sub New(index As Integer)
            Me.Index = index
        End Sub

        Public ReadOnly Property Index As Integer

        ''' <summary>The column's width (Empty: automatic, sharing the space left).</summary>
        Public Property Width As Unit

        ''' <summary>0: the column keeps its Width. Otherwise the column's weight when the table's
        ''' Width is larger than its columns' total and the extra is shared out (a column with 2
        ''' gets twice the share of one with 1).</summary>
        Public Property Stretch As Integer

        ''' <summary>Style for every cell of the column.</summary>
        Public Property Style As New Style()
    End Class

    ''' <summary>The columns of a table; reading Cols(i) grows the table to i + 1 columns.</summary>
    Public Class TableColCollection
        Private ReadOnly _cols As New List(Of TableCol)

        Default Public ReadOnly Property Item(index As Integer) As TableCol
            Get
                If index < 0 Then Throw New ArgumentOutOfRangeException(NameOf(index))
                EnsureCount(index + 1)
                Return _cols(index)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return _cols.Count
            End Get
        End Property

        Friend Sub EnsureCount(n As Integer)
            While _cols.Count < n
                _cols.Add(New TableCol(_cols.Count))
            End While
        End Sub
    End Class

    ''' <summary>A table of text and image cells.</summary>
    Public Class RenderTable
        Inherits RenderObject

        Private ReadOnly _cols As New TableColCollection()
        Private ReadOnly _cells As TableCellCollection

        Public Sub New()
            _cells = New TableCellCollection(Me)
        End Sub

        Public ReadOnly Property Cells As TableCellCollection
            Get
                Return _cells
            End Get
        End Property

        Public ReadOnly Property Cols As TableColCollection
            Get
                Return _cols
            End Get
        End Property

        ''' <summary>Style for every cell (padding, borders, alignment, font).</summary>
        Public Property CellStyle As New Style()

        Public ReadOnly Property RowCount As Integer
            Get
                Return _cells.RowCount
            End Get
        End Property

        Public ReadOnly Property ColCount As Integer
            Get
                Return _cols.Count
            End Get
        End Property
    End Class

#End Region

#Region "Document"

    ''' <summary>Paper, margins and orientation.</summary>
    Public Class C1PageSettings
        Public Property TopMargin As Unit = New Unit(1, UnitTypeEnum.Inch)
        Public Property BottomMargin As Unit = New Unit(1, UnitTypeEnum.Inch)
        Public Property LeftMargin As Unit = New Unit(1, UnitTypeEnum.Inch)
        Public Property RightMargin As Unit = New Unit(1, UnitTypeEnum.Inch)
        Public Property Landscape As Boolean

        ''' <summary>Paper width and height (portrait); US Letter by default.</summary>
        Public Property PaperWidth As Unit = New Unit(8.5, UnitTypeEnum.Inch)
        Public Property PaperHeight As Unit = New Unit(11, UnitTypeEnum.Inch)
    End Class

    ''' <summary>Page settings with the header and footer repeated on every page.</summary>
    Public Class PageLayout
        Public Property PageSettings As New C1PageSettings()

        ''' <summary>Drawn at the top of every page, inside the margins.</summary>
        Public Property PageHeader As RenderObject

        ''' <summary>Drawn at the bottom of every page, inside the margins; in text, [PageNo] and
        ''' [PageCount] are replaced by the page number and the number of pages.</summary>
        Public Property PageFooter As RenderObject
    End Class

    ''' <summary>A document made of blocks rendered between StartDoc and EndDoc; it can be
    ''' previewed (C1PreviewPane), printed, and exported to PDF or RTF.</summary>
    <ToolboxItem(True)>
    Public Class C1PrintDocument
        Inherits Component
        Implements ISupportInitialize

        Private ReadOnly _blocks As New List(Of RenderObject)
        Private _generating As Boolean

        Public Sub New()
            Style.FontName = "Arial"
            Style.FontSize = 10
        End Sub

        Public Sub New(container As IContainer)
            Me.New()
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        ''' <summary>Unit of plain numbers in lengths (2 = Inch, the default).</summary>
        Public Property DefaultUnit As UnitTypeEnum = UnitTypeEnum.Inch

        ''' <summary>The document's base style (font size, font name).</summary>
        Public Property Style As New Style()

        Public Property PageLayout As New PageLayout()

        ''' <summary>Title used as the print job's name.</summary>
        Public Property DocumentName As String = "Document"

        ''' <summary>The blocks rendered, in order.</summary>
        Public ReadOnly Property Blocks As IList(Of RenderObject)
            Get
                Return _blocks.AsReadOnly()
            End Get
        End Property

        ''' <summary>True between StartDoc and EndDoc.</summary>
        Public ReadOnly Property IsGenerating As Boolean
            Get
                Return _generating
            End Get
        End Property

        ''' <summary>Raised by EndDoc when the content has changed.</summary>
        Public Event DocumentChanged As EventHandler

        ''' <summary>Starts a new content: the blocks rendered before are dropped.</summary>
        Public Sub StartDoc()
            _blocks.Clear()
            _generating = True
        End Sub

        ''' <summary>Adds a block after the ones rendered so far.</summary>
        Public Sub RenderBlock(ro As RenderObject)
            If ro Is Nothing Then Throw New ArgumentNullException(NameOf(ro))
            If Not _generating Then Throw New InvalidOperationException("RenderBlock must be called between StartDoc and EndDoc.")
            _blocks.Add(ro)
        End Sub

        ''' <summary>Ends the content started by StartDoc.</summary>
        Public Sub EndDoc()
            If Not _generating Then Throw New InvalidOperationException("EndDoc without StartDoc.")
            _generating = False
            RaiseEvent DocumentChanged(Me, EventArgs.Empty)
        End Sub

        ''' <summary>The pages of the document on its own paper (PageSettings).</summary>
        Friend Function GetPages() As List(Of LaidOutPage)
            Return PageLayoutEngine.Layout(Me, PaperSizePoints())
        End Function

        ''' <summary>Number of pages on the document's own paper.</summary>
        Public ReadOnly Property PageCount As Integer
            Get
                Return GetPages().Count
            End Get
        End Property

        ''' <summary>Paper size in points, turned for Landscape.</summary>
        Friend Function PaperSizePoints() As SizeF
            Dim ps = PageLayout.PageSettings
            Dim w = CSng(ps.PaperWidth.ToPoints(DefaultUnit))
            Dim h = CSng(ps.PaperHeight.ToPoints(DefaultUnit))
            If ps.Landscape Then Return New SizeF(Math.Max(w, h), Math.Min(w, h))
            Return New SizeF(Math.Min(w, h), Math.Max(w, h))
        End Function

        ''' <summary>A framework PrintDocument that prints this document's pages.</summary>
        Public Function CreatePrintDocument() As PrintDocument
            Return New GdiPrintDocument(Me)
        End Function

        ''' <summary>Shows the print dialog and prints when the user accepts. Returns True when
        ''' printed.</summary>
        Public Function PrintDialog() As Boolean
            Return PrintWithDialog(Nothing, False)
        End Function

        Friend Function PrintWithDialog(owner As IWin32Window, showProgress As Boolean) As Boolean
            Using pd = CreatePrintDocument()
                Using dlg As New System.Windows.Forms.PrintDialog()
                    dlg.Document = pd
                    dlg.UseEXDialog = True
                    dlg.AllowSomePages = True
                    dlg.PrinterSettings.MinimumPage = 1
                    dlg.PrinterSettings.MaximumPage = Math.Max(1, PageCount)
                    dlg.PrinterSettings.FromPage = 1
                    dlg.PrinterSettings.ToPage = dlg.PrinterSettings.MaximumPage
                    Dim result = If(owner Is Nothing, dlg.ShowDialog(), dlg.ShowDialog(owner))
                    If result <> DialogResult.OK Then Return False
                    If showProgress Then
                        pd.PrintController = New PrintControllerWithStatusDialog(New StandardPrintController(), "Printing")
                    End If
                    pd.Print()
                    Return True
                End Using
            End Using
        End Function

        ''' <summary>Prints to the default printer without a dialog.</summary>
        Public Sub Print()
            Using pd = CreatePrintDocument()
                pd.Print()
            End Using
        End Sub

        ''' <summary>Exports the document: to RTF when the name ends in ".rtf", otherwise to PDF.
        ''' With showProgress the wait cursor shows while the file is written.</summary>
        Public Sub Export(fileName As String, showProgress As Boolean)
            If String.IsNullOrEmpty(fileName) Then Throw New ArgumentException("No file name.", NameOf(fileName))
            Dim oldCursor = Cursor.Current
            If showProgress Then Cursor.Current = Cursors.WaitCursor
            Try
                If String.Equals(Path.GetExtension(fileName), ".rtf", StringComparison.OrdinalIgnoreCase) Then
                    Dim r As New Export.RtfExporter()
                    r.Document = Me
                    r.Paginated = True
                    r.Export(fileName)
                Else
                    PdfWriter.Write(Me, fileName)
                End If
            Finally
                If showProgress Then Cursor.Current = oldCursor
            End Try
        End Sub

        Public Sub Export(fileName As String)
            Export(fileName, False)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

#End Region

End Namespace


Namespace C1.C1Preview

#Region "Rich text reading"

    ''' <summary>A paragraph of rich text reduced to plain text.</summary>
    Public Class RtfParagraph
        Public Property Text As String = ""

        ''' <summary>The largest font size in the paragraph, in points (0: not given).</summary>
        Public Property FontSize As Single

        ''' <summary>True when the paragraph's text starts in bold.</summary>
        Public Property Bold As Boolean

        Public Property Align As AlignHorzEnum = AlignHorzEnum.Left
    End Class

    ''' <summary>Reduces RTF to paragraphs of plain text. Text that does not start with "{\rtf" is
    ''' taken as plain text, one paragraph per line.</summary>
    Friend NotInheritable Class RtfReader

        Private Class State
            Public Skip As Boolean
            Public FontSize As Single
            Public Bold As Boolean
            Public UcSkip As Integer = 1

            Public Function Clone() As State
                Return DirectCast(MemberwiseClone(), State)
            End Function
        End Class

        Private Shared ReadOnly SkippedDestinations As New HashSet(Of String)(StringComparer.Ordinal) From {
            "fonttbl", "colortbl", "stylesheet", "info", "pict", "object", "header", "footer", "headerl",
            "headerr", "headerf", "footerl", "footerr", "footerf", "fldinst", "themedata",
            "colorschememapping", "latentstyles", "datastore", "xmlnstbl", "listtable", "listoverridetable",
            "rsidtbl", "generator", "mmathPr", "pgdsctbl", "filetbl", "revtbl", "bkmkstart", "bkmkend",
            "footnote", "annotation", "xe", "tc", "shppict", "nonshppict", "listtext", "pntext", "pntxta",
            "pntxtb", "userprops", "docvar", "wgrffmtfilter", "passwordhash"}

        Private Sub New()
        End Sub

        Public Shared Function Read(rtf As String) As IList(Of RtfParagraph)
            Dim result As New List(Of RtfParagraph)
            If String.IsNullOrEmpty(rtf) Then Return result
            If Not rtf.TrimStart().StartsWith("{\rtf", StringComparison.Ordinal) Then
                For Each line In rtf.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf).Split(ControlChars.Lf)
                    result.Add(New RtfParagraph With {.Text = line})
                Next
                Return result
            End If

            Dim enc As Encoding
            Try
                enc = Encoding.GetEncoding(1252)
            Catch ex As Exception
                enc = Encoding.GetEncoding(28591)
            End Try

            Dim stack As New Stack(Of State)
            Dim st As New State()
            Dim sb As New StringBuilder()
            Dim paraSize As Single = 0
            Dim paraBold As Boolean = False
            Dim paraHasText = False
            Dim align = AlignHorzEnum.Left
            Dim pendingSkip = 0 ' characters still to skip after \uN

            Dim addText = Sub(t As String)
                              If st.Skip OrElse t.Length = 0 Then Return
                              If Not paraHasText Then paraBold = st.Bold
                              paraHasText = True
                              If st.FontSize > paraSize Then paraSize = st.FontSize
                              sb.Append(t)
                          End Sub
            Dim endPara = Sub()
                              If st.Skip Then Return
                              result.Add(New RtfParagraph With {.Text = sb.ToString(), .FontSize = If(paraSize > 0, paraSize, st.FontSize),
                                         .Bold = If(paraHasText, paraBold, st.Bold), .Align = align})
                              sb.Clear()
                              paraSize = 0
                              paraHasText = False
                          End Sub

            Dim i = 0
            Dim n = rtf.Length
            While i < n
                Dim c = rtf(i)
                Select Case c
                    Case "{"c
                        stack.Push(st)
                        st = st.Clone()
                        pendingSkip = 0
                        i += 1
                    Case "}"c
                        If stack.Count > 0 Then st = stack.Pop()
                        pendingSkip = 0
                        i += 1
                    Case ControlChars.Cr, ControlChars.Lf
                        i += 1
                    Case "\"c
                        i += 1
                        If i >= n Then Exit While
                        Dim c2 = rtf(i)
                        If Char.IsLetter(c2) Then
                            Dim start = i
                            While i < n AndAlso Char.IsLetter(rtf(i))
                                i += 1
                            End While
                            Dim word = rtf.Substring(start, i - start)
                            Dim hasParam = False
                            Dim param = 0
                            If i < n AndAlso (rtf(i) = "-"c OrElse Char.IsDigit(rtf(i))) Then
                                Dim ps = i
                                i += 1
                                While i < n AndAlso Char.IsDigit(rtf(i))
                                    i += 1
                                End While
                                hasParam = Integer.TryParse(rtf.Substring(ps, i - ps), NumberStyles.AllowLeadingSign, CultureInfo.InvariantCulture, param)
                            End If
                            If i < n AndAlso rtf(i) = " "c Then i += 1
                            If pendingSkip > 0 Then
                                pendingSkip -= 1
                                Continue While
                            End If
                            If SkippedDestinations.Contains(word) Then
                                st.Skip = True
                                Continue While
                            End If
                            Select Case word
                                Case "par", "line", "sect", "page", "row"
                                    endPara()
                                Case "tab"
                                    addText("    ")
                                Case "cell"
                                    addText("  ")
                                Case "pard"
                                    align = AlignHorzEnum.Left
                                Case "ql" : align = AlignHorzEnum.Left
                                Case "qc" : align = AlignHorzEnum.Center
                                Case "qr" : align = AlignHorzEnum.Right
                                Case "qj" : align = AlignHorzEnum.Justify
                                Case "plain"
                                    st.FontSize = 0
                                    st.Bold = False
                                Case "fs"
                                    If hasParam Then st.FontSize = param / 2.0F
                                Case "b"
                                    st.Bold = Not hasParam OrElse param <> 0
                                Case "uc"
                                    If hasParam Then st.UcSkip = Math.Max(0, param)
                                Case "u"
                                    If hasParam Then
                                        Dim code = If(param < 0, param + 65536, param)
                                        addText(ChrW(code).ToString())
                                        pendingSkip = st.UcSkip
                                    End If
                                Case "emdash" : addText(ChrW(&H2014).ToString())
                                Case "endash" : addText(ChrW(&H2013).ToString())
                                Case "bullet" : addText(ChrW(&H2022).ToString())
                                Case "lquote" : addText(ChrW(&H2018).ToString())
                                Case "rquote" : addText(ChrW(&H2019).ToString())
                                Case "ldblquote" : addText(ChrW(&H201C).ToString())
                                Case "rdblquote" : addText(ChrW(&H201D).ToString())
                                Case "emspace", "enspace", "qmspace" : addText(" ")
                            End Select
                        Else
                            i += 1
                            Select Case c2
                                Case "*"c
                                    st.Skip = True
                                Case "'"c
                                    If i + 2 <= n Then
                                        Dim b As Integer
                                        If Integer.TryParse(rtf.Substring(i, 2), NumberStyles.HexNumber, CultureInfo.InvariantCulture, b) Then
                                            If pendingSkip > 0 Then
                                                pendingSkip -= 1
                                            Else
                                                addText(enc.GetString(New Byte() {CByte(b)}))
                                            End If
                                        End If
                                        i += 2
                                    End If
                                Case "~"c
                                    addText(ChrW(&HA0).ToString())
                                Case "_"c
                                    addText("-")
                                Case "-"c
                                    ' optional hyphen: nothing
                                Case ControlChars.Cr, ControlChars.Lf
                                    endPara()
                                Case Else
                                    If pendingSkip > 0 Then pendingSkip -= 1 Else addText(c2.ToString())
                            End Select
                        End If
                    Case Else
                        If pendingSkip > 0 Then
                            pendingSkip -= 1
                        Else
                            addText(c.ToString())
                        End If
                        i += 1
                End Select
            End While
            If paraHasText Then endPara()
            Return result
        End Function
    End Class

#End Region

#Region "Laid-out pages"

    ''' <summary>Something drawn on a page; coordinates in points from the page's top-left corner.</summary>
    Friend MustInherit Class PageItem
    End Class

    Friend Class TextItem
        Inherits PageItem
        Public X As Single
        Public Y As Single ' top of the line
        Public Text As String
        Public FontName As String
        Public FontSize As Single
        Public Bold As Boolean
        Public Color As Color
    End Class

    Friend Class LineItem
        Inherits PageItem
        Public X1, Y1, X2, Y2 As Single
        Public Width As Single
        Public Color As Color
    End Class

    Friend Class FillItem
        Inherits PageItem
        Public Rect As RectangleF
        Public Color As Color
    End Class

    Friend Class ImageItem
        Inherits PageItem
        Public Rect As RectangleF
        Public Image As Image
    End Class

    ''' <summary>One page of a laid-out document.</summary>
    Friend Class LaidOutPage
        Public Width As Single
        Public Height As Single
        Public PageNo As Integer
        Public ReadOnly Items As New List(Of PageItem)
    End Class

#End Region

#Region "Layout"

    ''' <summary>Helvetica's character widths (1/1000 em), used to measure text for every output.</summary>
    Friend NotInheritable Class TextMetrics
        Private Shared ReadOnly Widths As Short() = {
            278, 278, 355, 556, 556, 889, 667, 191, 333, 333, 389, 584, 278, 333, 278, 278,
            556, 556, 556, 556, 556, 556, 556, 556, 556, 556, 278, 278, 584, 584, 584, 556,
            1015, 667, 667, 722, 722, 667, 611, 778, 722, 278, 500, 667, 556, 833, 722, 778,
            667, 778, 722, 667, 611, 722, 667, 944, 667, 667, 611, 278, 278, 278, 469, 556,
            333, 556, 556, 500, 556, 556, 278, 556, 556, 222, 222, 500, 222, 833, 556, 556,
            556, 556, 333, 500, 278, 556, 500, 722, 500, 500, 500, 334, 260, 334, 584}

        ''' <summary>Ascent of the font as a fraction of its size (top of line to baseline).</summary>
        Public Const Ascent As Single = 0.905F
        ''' <summary>Line height as a fraction of the font size.</summary>
        Public Const LineSpacing As Single = 1.15F

        Private Sub New()
        End Sub

        Public Shared Function Measure(text As String, size As Single, bold As Boolean) As Single
            If String.IsNullOrEmpty(text) Then Return 0
            Dim total = 0
            For Each ch In text
                Dim code = AscW(ch)
                If code >= 32 AndAlso code <= 126 Then
                    total += Widths(code - 32)
                ElseIf code = &HA0 Then
                    total += 278
                Else
                    total += 556
                End If
            Next
            Dim w = total * size / 1000.0F
            Return If(bold, w * 1.07F, w)
        End Function

        Public Shared Function LineHeight(size As Single) As Single
            Return size * LineSpacing
        End Function

        ''' <summary>Breaks text into lines no wider than width: at CR/LF, then between words, then
        ''' inside words longer than a line.</summary>
        Public Shared Function Wrap(text As String, size As Single, bold As Boolean, width As Single) As List(Of String)
            Dim lines As New List(Of String)
            Dim src = If(text, "").Replace(vbCrLf, vbLf).Replace(vbCr, vbLf).Replace(vbTab, "    ")
            For Each para In src.Split(ControlChars.Lf)
                If width <= 0 OrElse Measure(para, size, bold) <= width Then
                    lines.Add(para)
                    Continue For
                End If
                Dim current = ""
                For Each word In para.Split(" "c)
                    Dim candidate = If(current = "", word, current & " " & word)
                    If Measure(candidate, size, bold) <= width Then
                        current = candidate
                        Continue For
                    End If
                    If current <> "" Then lines.Add(current)
                    current = ""
                    ' The word alone: split it when it is wider than a line.
                    Dim w = word
                    While Measure(w, size, bold) > width AndAlso w.Length > 1
                        Dim k = w.Length - 1
                        While k > 1 AndAlso Measure(w.Substring(0, k), size, bold) > width
                            k -= 1
                        End While
                        lines.Add(w.Substring(0, k))
                        w = w.Substring(k)
                    End While
                    current = w
                Next
                lines.Add(current)
            Next
            Return lines
        End Function
    End Class

    ''' <summary>Lays a document out on pages.</summary>
    Friend NotInheritable Class PageLayoutEngine

        ''' <summary>A horizontal slice of a block that is never split between pages.</summary>
        Private Class FlowRow
            Public Height As Single
            Public ReadOnly Items As New List(Of PageItem)
        End Class

        Private Class FontSpec
            Public Name As String
            Public Size As Single
            Public Bold As Boolean
        End Class

        Private ReadOnly _doc As C1PrintDocument
        Private ReadOnly _du As UnitTypeEnum

        Private Sub New(doc As C1PrintDocument)
            _doc = doc
            _du = doc.DefaultUnit
        End Sub

        Private Function Pt(u As Unit) As Single
            Return CSng(u.ToPoints(_du))
        End Function

        ''' <summary>Lays the document out on paper of the given size (points, already turned for
        ''' landscape).</summary>
        Public Shared Function Layout(doc As C1PrintDocument, paper As SizeF) As List(Of LaidOutPage)
            Return New PageLayoutEngine(doc).Run(paper)
        End Function

        ''' <summary>The width of the area between the left and right margins, in points.</summary>
        Public Shared Function ContentWidth(doc As C1PrintDocument, paper As SizeF) As Single
            Dim e As New PageLayoutEngine(doc)
            Dim ps = doc.PageLayout.PageSettings
            Return Math.Max(72.0F, paper.Width - e.Pt(ps.LeftMargin) - e.Pt(ps.RightMargin))
        End Function

        Private Function Run(paper As SizeF) As List(Of LaidOutPage)
            Dim ps = _doc.PageLayout.PageSettings
            Dim left = Pt(ps.LeftMargin)
            Dim right = Pt(ps.RightMargin)
            Dim top = Pt(ps.TopMargin)
            Dim bottom = Pt(ps.BottomMargin)
            Dim contentW = Math.Max(72.0F, paper.Width - left - right)

            ' Header: same on every page.
            Dim headerRows As New List(Of FlowRow)
            Dim headerH As Single = 0
            Dim header = _doc.PageLayout.PageHeader
            If header IsNot Nothing Then
                headerRows = BlockRows(header, contentW, Nothing)
                headerH = headerRows.Sum(Function(r) r.Height) + Pt(header.Style.Spacing.Top) + Pt(header.Style.Spacing.Bottom)
            End If

            ' Footer: its height is known before the page count (the text is one or more lines).
            Dim footer = _doc.PageLayout.PageFooter
            Dim footerH As Single = 0
            If footer IsNot Nothing Then
                footerH = BlockRows(footer, contentW, Function(t) FillPageTags(t, 888, 888)).Sum(Function(r) r.Height) +
                          Pt(footer.Style.Spacing.Top) + Pt(footer.Style.Spacing.Bottom)
            End If

            Dim bodyTop = top + headerH
            Dim bodyBottom = paper.Height - bottom - footerH
            If bodyBottom - bodyTop < 36 Then bodyBottom = bodyTop + 36

            Dim pages As New List(Of LaidOutPage)
            Dim page = NewPage(pages, paper)
            Dim y = bodyTop
            For Each block In _doc.Blocks
                Dim spaceTop = Pt(block.Style.Spacing.Top)
                Dim spaceBottom = Pt(block.Style.Spacing.Bottom)
                If y > bodyTop Then y += spaceTop
                For Each row In BlockRows(block, contentW, Nothing)
                    If y + row.Height > bodyBottom AndAlso y > bodyTop Then
                        page = NewPage(pages, paper)
                        y = bodyTop
                    End If
                    Place(page, row, left, y)
                    y += row.Height
                Next
                y += spaceBottom
            Next

            ' Header and footer on every page, now that the count is known.
            Dim count = pages.Count
            For Each pg In pages
                Dim hy = top + If(header IsNot Nothing, Pt(header.Style.Spacing.Top), 0)
                For Each row In headerRows
                    Place(pg, row, left, hy)
                    hy += row.Height
                Next
                If footer IsNot Nothing Then
                    Dim no = pg.PageNo
                    Dim fy = paper.Height - bottom - footerH + Pt(footer.Style.Spacing.Top)
                    For Each row In BlockRows(footer, contentW, Function(t) FillPageTags(t, no, count))
                        Place(pg, row, left, fy)
                        fy += row.Height
                    Next
                End If
            Next
            Return pages
        End Function

        Friend Shared Function FillPageTags(text As String, pageNo As Integer, pageCount As Integer) As String
            If text Is Nothing Then Return ""
            Return text.Replace("[PageNo]", pageNo.ToString(CultureInfo.InvariantCulture)).
                        Replace("[PageCount]", pageCount.ToString(CultureInfo.InvariantCulture))
        End Function

        Private Shared Function NewPage(pages As List(Of LaidOutPage), paper As SizeF) As LaidOutPage
            Dim p As New LaidOutPage With {.Width = paper.Width, .Height = paper.Height, .PageNo = pages.Count + 1}
            pages.Add(p)
            Return p
        End Function

        ''' <summary>Copies a row's items onto a page, moved by (dx, dy).</summary>
        Private Shared Sub Place(page As LaidOutPage, row As FlowRow, dx As Single, dy As Single)
            For Each it In row.Items
                Dim t = TryCast(it, TextItem)
                If t IsNot Nothing Then
                    page.Items.Add(New TextItem With {.X = t.X + dx, .Y = t.Y + dy, .Text = t.Text, .FontName = t.FontName,
                                   .FontSize = t.FontSize, .Bold = t.Bold, .Color = t.Color})
                    Continue For
                End If
                Dim l = TryCast(it, LineItem)
                If l IsNot Nothing Then
                    page.Items.Add(New LineItem With {.X1 = l.X1 + dx, .Y1 = l.Y1 + dy, .X2 = l.X2 + dx, .Y2 = l.Y2 + dy,
                                   .Width = l.Width, .Color = l.Color})
                    Continue For
                End If
                Dim f = TryCast(it, FillItem)
                If f IsNot Nothing Then
                    Dim r = f.Rect
                    r.Offset(dx, dy)
                    page.Items.Add(New FillItem With {.Rect = r, .Color = f.Color})
                    Continue For
                End If
                Dim im = TryCast(it, ImageItem)
                If im IsNot Nothing Then
                    Dim r = im.Rect
                    r.Offset(dx, dy)
                    page.Items.Add(New ImageItem With {.Rect = r, .Image = im.Image})
                End If
            Next
        End Sub

        ' ---- style resolution ---------------------------------------------------------------------

        ''' <summary>Font from the first style that sets each part, then the document's style.</summary>
        Private Function ResolveFont(ParamArray styles As Style()) As FontSpec
            Dim f As New FontSpec With {.Name = "Arial", .Size = 10, .Bold = False}
            Dim chain = styles.Where(Function(s) s IsNot Nothing).Concat({_doc.Style}).ToList()
            Dim sz = chain.FirstOrDefault(Function(s) s.HasFontSize)
            If sz IsNot Nothing Then f.Size = sz.FontSize
            Dim nm = chain.FirstOrDefault(Function(s) s.HasFontName)
            If nm IsNot Nothing Then f.Name = nm.FontName
            Dim bd = chain.FirstOrDefault(Function(s) s.HasBold)
            If bd IsNot Nothing Then f.Bold = bd.FontBold
            Return f
        End Function

        Private Shared Function ResolveColor(ParamArray styles As Style()) As Color
            For Each s In styles
                If s IsNot Nothing AndAlso Not s.TextColor.IsEmpty Then Return s.TextColor
            Next
            Return Color.Black
        End Function

        Private Shared Function ResolveAlignH(ParamArray styles As Style()) As AlignHorzEnum
            For Each s In styles
                If s IsNot Nothing AndAlso s.HasAlignHorz Then Return s.TextAlignHorz
            Next
            Return AlignHorzEnum.Left
        End Function

        Private Shared Function ResolveAlignV(ParamArray styles As Style()) As AlignVertEnum
            For Each s In styles
                If s IsNot Nothing AndAlso s.HasAlignVert Then Return s.TextAlignVert
            Next
            Return AlignVertEnum.Top
        End Function

        Private Shared Function HasOffsets(o As Offsets) As Boolean
            Return o IsNot Nothing AndAlso Not (o.Left.IsEmpty AndAlso o.Top.IsEmpty AndAlso o.Right.IsEmpty AndAlso o.Bottom.IsEmpty)
        End Function

        Private Shared Function ResolvePadding(ParamArray styles As Style()) As Offsets
            For Each s In styles
                If s IsNot Nothing AndAlso HasOffsets(s.Padding) Then Return s.Padding
            Next
            Return New Offsets()
        End Function

        Private Shared Function ResolveBorders(ParamArray styles As Style()) As Borders
            For Each s In styles
                If s IsNot Nothing AndAlso s.Borders IsNot Nothing AndAlso s.Borders.HasAny Then Return s.Borders
            Next
            Return New Borders()
        End Function

        Private Shared Function ResolveBack(ParamArray styles As Style()) As Color
            For Each s In styles
                If s IsNot Nothing AndAlso Not s.BackColor.IsEmpty Then Return s.BackColor
            Next
            Return Color.Empty
        End Function

        ' ---- blocks -------------------------------------------------------------------------------

        ''' <summary>The block as rows of items, with x measured from the left margin and y from
        ''' the row's top. textFilter (may be Nothing) rewrites each text before layout.</summary>
        Private Function BlockRows(block As RenderObject, contentW As Single, textFilter As Func(Of String, String)) As List(Of FlowRow)
            Dim table = TryCast(block, RenderTable)
            If table IsNot Nothing Then Return TableRows(table, contentW, textFilter)

            Dim blockW = If(block.Width.IsEmpty, contentW, Math.Min(contentW, Pt(block.Width)))
            Dim x0 = FlowOffset(block.Style, contentW, blockW)
            Dim baseFont = ResolveFont(block.Style)
            Dim color = ResolveColor(block.Style)
            Dim paras As New List(Of RtfParagraph)
            Dim rich = TryCast(block, RenderRichText)
            If rich IsNot Nothing Then
                paras.AddRange(rich.GetParagraphs())
                If block.Style.HasAlignHorz Then
                    For Each p In paras
                        p.Align = block.Style.TextAlignHorz
                    Next
                End If
            Else
                Dim text = block.PlainText
                For Each line In text.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf).Split(ControlChars.Lf)
                    paras.Add(New RtfParagraph With {.Text = line, .Align = ResolveAlignH(block.Style)})
                Next
            End If

            Dim rows As New List(Of FlowRow)
            For Each p In paras
                Dim size = If(p.FontSize > 0 AndAlso Not block.Style.HasFontSize, p.FontSize, baseFont.Size)
                Dim bold = baseFont.Bold OrElse p.Bold
                Dim txt = If(textFilter Is Nothing, p.Text, textFilter(p.Text))
                For Each line In TextMetrics.Wrap(txt, size, bold, blockW)
                    Dim row As New FlowRow With {.Height = TextMetrics.LineHeight(size)}
                    Dim lw = TextMetrics.Measure(line, size, bold)
                    Dim x = x0
                    Select Case p.Align
                        Case AlignHorzEnum.Center : x += (blockW - lw) / 2
                        Case AlignHorzEnum.Right : x += blockW - lw
                    End Select
                    If line <> "" Then
                        row.Items.Add(New TextItem With {.X = x, .Y = 0, .Text = line, .FontName = baseFont.Name, .FontSize = size,
                                      .Bold = bold, .Color = color})
                    End If
                    rows.Add(row)
                Next
            Next
            Return rows
        End Function

        Private Shared Function FlowOffset(style As Style, contentW As Single, blockW As Single) As Single
            Select Case style.FlowAlign
                Case FlowAlignEnum.Center : Return Math.Max(0, (contentW - blockW) / 2)
                Case FlowAlignEnum.Right : Return Math.Max(0, contentW - blockW)
                Case Else : Return 0
            End Select
        End Function

        ''' <summary>Column widths in points: set widths are kept, automatic columns share what
        ''' the table's Width (or the page) leaves, spare table width goes to Stretch columns, and
        ''' a table wider than the page is scaled down to fit.</summary>
        Public Shared Function ColumnWidths(doc As C1PrintDocument, table As RenderTable, contentW As Single) As Single()
            Dim e As New PageLayoutEngine(doc)
            Return e.ComputeColumnWidths(table, contentW)
        End Function

        Private Function ComputeColumnWidths(table As RenderTable, contentW As Single) As Single()
            Dim n = table.Cols.Count
            Dim w(n - 1) As Single
            If n = 0 Then Return w
            Dim tableW = If(table.Width.IsEmpty, 0.0F, Pt(table.Width))
            Dim fixedSum As Single = 0
            Dim autoCount = 0
            For i = 0 To n - 1
                If table.Cols(i).Width.IsEmpty Then
                    autoCount += 1
                Else
                    w(i) = Math.Max(0, Pt(table.Cols(i).Width))
                    fixedSum += w(i)
                End If
            Next
            Dim target = If(tableW > 0, tableW, contentW)
            If autoCount > 0 Then
                Dim share = Math.Max(18.0F, (target - fixedSum) / autoCount)
                For i = 0 To n - 1
                    If table.Cols(i).Width.IsEmpty Then w(i) = share
                Next
            ElseIf tableW > fixedSum Then
                Dim weights = Enumerable.Range(0, n).Sum(Function(i) Math.Max(0, table.Cols(i).Stretch))
                If weights > 0 Then
                    Dim extra = tableW - fixedSum
                    For i = 0 To n - 1
                        w(i) += extra * Math.Max(0, table.Cols(i).Stretch) / weights
                    Next
                End If
            End If
            Dim total = w.Sum()
            If total > contentW AndAlso total > 0 Then
                Dim k = contentW / total
                For i = 0 To n - 1
                    w(i) *= k
                Next
            End If
            Return w
        End Function

        Private Function TableRows(table As RenderTable, contentW As Single, textFilter As Func(Of String, String)) As List(Of FlowRow)
            Dim rows As New List(Of FlowRow)
            Dim n = table.Cols.Count
            If n = 0 Then Return rows
            Dim widths = ComputeColumnWidths(table, contentW)
            Dim tableW = widths.Sum()
            Dim x0 = FlowOffset(table.Style, contentW, tableW)
            Dim xs(n) As Single
            xs(0) = x0
            For i = 0 To n - 1
                xs(i + 1) = xs(i) + widths(i)
            Next

            For r = 0 To table.RowCount - 1
                Dim row As New FlowRow()
                ' First pass: the content of each cell and the row's height.
                Dim contents As New List(Of Tuple(Of Integer, List(Of String), FontSpec, Single, SizeF))
                Dim rowH As Single = 0
                For c = 0 To n - 1
                    Dim cell = table.Cells.Find(r, c)
                    Dim cs = If(cell Is Nothing, Nothing, cell.Style)
                    Dim col = table.Cols(c)
                    Dim font = ResolveFont(cs, col.Style, table.CellStyle, table.Style)
                    Dim pad = ResolvePadding(cs, col.Style, table.CellStyle)
                    Dim innerW = Math.Max(1, widths(c) - Pt(pad.Left) - Pt(pad.Right))
                    Dim text = If(cell Is Nothing, "", If(cell.Text, ""))
                    If textFilter IsNot Nothing Then text = textFilter(text)
                    Dim lines = If(text = "", New List(Of String), TextMetrics.Wrap(text, font.Size, font.Bold, innerW))
                    Dim imgSize = SizeF.Empty
                    If cell IsNot Nothing AndAlso cell.Image IsNot Nothing Then
                        Dim img = cell.Image
                        Dim iw = img.Width * 72.0F / If(img.HorizontalResolution > 0, img.HorizontalResolution, 96.0F)
                        Dim ih = img.Height * 72.0F / If(img.VerticalResolution > 0, img.VerticalResolution, 96.0F)
                        If iw > innerW Then
                            ih *= innerW / iw
                            iw = innerW
                        End If
                        imgSize = New SizeF(iw, ih)
                    End If
                    Dim contentH = lines.Count * TextMetrics.LineHeight(font.Size) + imgSize.Height
                    Dim h = Math.Max(contentH, TextMetrics.LineHeight(font.Size)) + Pt(pad.Top) + Pt(pad.Bottom)
                    rowH = Math.Max(rowH, h)
                    contents.Add(Tuple.Create(c, lines, font, contentH, imgSize))
                Next
                row.Height = rowH

                ' Second pass: backgrounds, text, images and borders.
                For Each ct In contents
                    Dim c = ct.Item1
                    Dim cell = table.Cells.Find(r, c)
                    Dim cs = If(cell Is Nothing, Nothing, cell.Style)
                    Dim col = table.Cols(c)
                    Dim font = ct.Item3
                    Dim pad = ResolvePadding(cs, col.Style, table.CellStyle)
                    Dim back = ResolveBack(cs, col.Style, table.CellStyle)
                    If Not back.IsEmpty Then row.Items.Add(New FillItem With {.Rect = New RectangleF(xs(c), 0, widths(c), rowH), .Color = back})
                    Dim innerL = xs(c) + Pt(pad.Left)
                    Dim innerW = Math.Max(1, widths(c) - Pt(pad.Left) - Pt(pad.Right))
                    Dim innerT = Pt(pad.Top)
                    Dim innerH = rowH - Pt(pad.Top) - Pt(pad.Bottom)
                    Dim y = innerT
                    Select Case ResolveAlignV(cs, col.Style, table.CellStyle)
                        Case AlignVertEnum.Center : y += (innerH - ct.Item4) / 2
                        Case AlignVertEnum.Bottom : y += innerH - ct.Item4
                    End Select
                    Dim alignH = ResolveAlignH(cs, col.Style, table.CellStyle)
                    Dim color = ResolveColor(cs, col.Style, table.CellStyle, table.Style)
                    For Each line In ct.Item2
                        Dim lw = TextMetrics.Measure(line, font.Size, font.Bold)
                        Dim x = innerL
                        Select Case alignH
                            Case AlignHorzEnum.Center : x += (innerW - lw) / 2
                            Case AlignHorzEnum.Right : x += innerW - lw
                        End Select
                        If line <> "" Then
                            row.Items.Add(New TextItem With {.X = x, .Y = y, .Text = line, .FontName = font.Name, .FontSize = font.Size,
                                          .Bold = font.Bold, .Color = color})
                        End If
                        y += TextMetrics.LineHeight(font.Size)
                    Next
                    If Not ct.Item5.IsEmpty Then
                        Dim ix = innerL
                        Select Case alignH
                            Case AlignHorzEnum.Center : ix += (innerW - ct.Item5.Width) / 2
                            Case AlignHorzEnum.Right : ix += innerW - ct.Item5.Width
                        End Select
                        row.Items.Add(New ImageItem With {.Rect = New RectangleF(ix, y, ct.Item5.Width, ct.Item5.Height), .Image = cell.Image})
                    End If
                    Dim b = ResolveBorders(cs, col.Style, table.CellStyle)
                    AddBorder(row, b.Top, xs(c), 0, xs(c + 1), 0)
                    AddBorder(row, b.Bottom, xs(c), rowH, xs(c + 1), rowH)
                    AddBorder(row, b.Left, xs(c), 0, xs(c), rowH)
                    AddBorder(row, b.Right, xs(c + 1), 0, xs(c + 1), rowH)
                Next
                rows.Add(row)
            Next
            Return rows
        End Function

        Private Sub AddBorder(row As FlowRow, line As LineDef, x1 As Single, y1 As Single, x2 As Single, y2 As Single)
            If line Is Nothing Then Return
            row.Items.Add(New LineItem With {.X1 = x1, .Y1 = y1, .X2 = x2, .Y2 = y2, .Width = Pt(line.Width), .Color = line.Color})
        End Sub
    End Class

#End Region

#Region "Drawing with GDI+ (preview and printing)"

    ''' <summary>Draws laid-out pages on a Graphics.</summary>
    Friend NotInheritable Class PageRenderer
        Private Sub New()
        End Sub

        Private Shared ReadOnly Baselines As New Dictionary(Of String, Single)

        ''' <summary>Distance from the point DrawString is given to the text's baseline, as a
        ''' fraction of the font size. It is measured once per font by drawing an "H", because GDI+
        ''' implementations differ in where they put the first line (Windows uses the cell ascent,
        ''' Mono's libgdiplus puts the top of the capitals there).</summary>
        Friend Shared Function BaselineFraction(fontName As String, bold As Boolean) As Single
            Dim key = fontName & If(bold, "|b", "|r")
            SyncLock Baselines
                Dim v As Single
                If Baselines.TryGetValue(key, v) Then Return v
                v = TextMetrics.Ascent
                Try
                    Const size As Integer = 100
                    Const top As Integer = 50
                    Using bmp As New Bitmap(200, 260)
                        Using g = Graphics.FromImage(bmp)
                            g.Clear(Color.White)
                            Using f As New Font(fontName, size, If(bold, FontStyle.Bold, FontStyle.Regular), GraphicsUnit.Pixel)
                                g.DrawString("H", f, Brushes.Black, 10, top, StringFormat.GenericTypographic)
                            End Using
                        End Using
                        Dim lowest = -1
                        For y = 0 To bmp.Height - 1
                            For x = 0 To bmp.Width - 1
                                If bmp.GetPixel(x, y).R < 128 Then lowest = y : Exit For
                            Next
                        Next
                        If lowest > top Then v = (lowest + 1 - top) / CSng(size)
                    End Using
                Catch ex As Exception
                    ' Keep the nominal ascent.
                End Try
                Baselines(key) = v
                Return v
            End SyncLock
        End Function

        ''' <summary>Draws a page with its top-left corner at (originX, originY) in the Graphics'
        ''' current units, at scale units per point.</summary>
        Public Shared Sub Draw(g As Graphics, page As LaidOutPage, originX As Single, originY As Single, scale As Single)
            Dim state = g.Save()
            Try
                g.TranslateTransform(originX, originY)
                g.ScaleTransform(scale, scale)
                g.SmoothingMode = Drawing2D.SmoothingMode.None
                g.TextRenderingHint = Text.TextRenderingHint.AntiAlias
                Dim fonts As New Dictionary(Of String, Font)
                Try
                    For Each it In page.Items
                        Dim f = TryCast(it, FillItem)
                        If f IsNot Nothing Then
                            Using b As New SolidBrush(f.Color)
                                g.FillRectangle(b, f.Rect)
                            End Using
                        End If
                    Next
                    For Each it In page.Items
                        Dim im = TryCast(it, ImageItem)
                        If im IsNot Nothing Then
                            g.DrawImage(im.Image, im.Rect)
                            Continue For
                        End If
                        Dim t = TryCast(it, TextItem)
                        If t IsNot Nothing Then
                            Dim key = t.FontName & "|" & t.FontSize.ToString(CultureInfo.InvariantCulture) & "|" & t.Bold.ToString()
                            Dim font As Font = Nothing
                            If Not fonts.TryGetValue(key, font) Then
                                font = New Font(t.FontName, t.FontSize, If(t.Bold, FontStyle.Bold, FontStyle.Regular), GraphicsUnit.World)
                                fonts(key) = font
                            End If
                            ' Place the font's baseline where the layout put it.
                            Dim ascent = t.FontSize * BaselineFraction(t.FontName, t.Bold)
                            Using b As New SolidBrush(t.Color)
                                g.DrawString(t.Text, font, b, t.X, t.Y + t.FontSize * TextMetrics.Ascent - ascent, StringFormat.GenericTypographic)
                            End Using
                        End If
                    Next
                    For Each it In page.Items
                        Dim l = TryCast(it, LineItem)
                        If l IsNot Nothing Then
                            ' Hairlines stay one device pixel wide.
                            Using p As New Pen(l.Color, If(l.Width * scale < 1, 0, l.Width))
                                g.DrawLine(p, l.X1, l.Y1, l.X2, l.Y2)
                            End Using
                        End If
                    Next
                Finally
                    For Each f In fonts.Values
                        f.Dispose()
                    Next
                End Try
            Finally
                g.Restore(state)
            End Try
        End Sub
    End Class

    ''' <summary>A framework PrintDocument that prints a C1PrintDocument, laid out again on the
    ''' printer's paper.</summary>
    Friend Class GdiPrintDocument
        Inherits PrintDocument

        Private ReadOnly _doc As C1PrintDocument
        Private _pages As List(Of LaidOutPage)
        Private _index As Integer
        Private _last As Integer

        Public Sub New(doc As C1PrintDocument)
            _doc = doc
            DocumentName = doc.DocumentName
            Try
                Dim ps = doc.PageLayout.PageSettings
                DefaultPageSettings.Landscape = ps.Landscape
                Dim du = doc.DefaultUnit
                Dim hundredths = Function(u As Unit) CInt(Math.Round(u.ToPoints(du) * 100 / 72))
                DefaultPageSettings.Margins = New Margins(hundredths(ps.LeftMargin), hundredths(ps.RightMargin),
                                                          hundredths(ps.TopMargin), hundredths(ps.BottomMargin))
            Catch ex As InvalidPrinterException
                ' No printer: settings are applied when one is chosen in the dialog.
            End Try
        End Sub

        Protected Overrides Sub OnBeginPrint(e As PrintEventArgs)
            MyBase.OnBeginPrint(e)
            Dim paper = _doc.PaperSizePoints()
            Try
                Dim sz = DefaultPageSettings.PaperSize
                If sz IsNot Nothing AndAlso sz.Width > 0 AndAlso sz.Height > 0 Then
                    Dim w = sz.Width * 72.0F / 100, h = sz.Height * 72.0F / 100
                    paper = If(DefaultPageSettings.Landscape, New SizeF(Math.Max(w, h), Math.Min(w, h)), New SizeF(Math.Min(w, h), Math.Max(w, h)))
                End If
            Catch ex As Exception
                ' Keep the document's own paper.
            End Try
            _pages = PageLayoutEngine.Layout(_doc, paper)
            _index = 0
            _last = _pages.Count - 1
            If PrinterSettings.PrintRange = PrintRange.SomePages Then
                _index = Math.Max(0, PrinterSettings.FromPage - 1)
                _last = Math.Min(_pages.Count - 1, PrinterSettings.ToPage - 1)
            End If
        End Sub

        Protected Overrides Sub OnPrintPage(e As PrintPageEventArgs)
            MyBase.OnPrintPage(e)
            If _pages Is Nothing OrElse _index > _last Then
                e.HasMorePages = False
                Return
            End If
            Dim g = e.Graphics
            g.PageUnit = GraphicsUnit.Display ' 1/100 inch on a printer
            Dim ox = -e.PageSettings.HardMarginX
            Dim oy = -e.PageSettings.HardMarginY
            PageRenderer.Draw(g, _pages(_index), ox, oy, 100.0F / 72.0F)
            _index += 1
            e.HasMorePages = _index <= _last
        End Sub
    End Class

#End Region

#Region "PDF"

    ''' <summary>Writes a document as a minimal PDF 1.4 file: Helvetica text, lines and images.</summary>
    Friend NotInheritable Class PdfWriter
        Private ReadOnly _out As New MemoryStream()
        Private ReadOnly _offsets As New List(Of Long)

        Private Sub New()
        End Sub

        Public Shared Sub Write(doc As C1PrintDocument, fileName As String)
            Dim pages = PageLayoutEngine.Layout(doc, doc.PaperSizePoints())
            Dim w As New PdfWriter()
            Dim bytes = w.Build(pages, doc.DocumentName)
            File.WriteAllBytes(fileName, bytes)
        End Sub

        Private Sub Raw(s As String)
            Dim b = Encoding.ASCII.GetBytes(s)
            _out.Write(b, 0, b.Length)
        End Sub

        ''' <summary>Starts object number n (they must be written in order 1, 2, ...).</summary>
        Private Sub BeginObj(n As Integer)
            While _offsets.Count < n
                _offsets.Add(0)
            End While
            _offsets(n - 1) = _out.Position
            Raw(n & " 0 obj" & vbLf)
        End Sub

        Private Sub EndObj()
            Raw("endobj" & vbLf)
        End Sub

        Private Sub StreamObj(n As Integer, dict As String, data As Byte())
            BeginObj(n)
            Raw("<< " & dict & " /Length " & data.Length & " >>" & vbLf & "stream" & vbLf)
            _out.Write(data, 0, data.Length)
            Raw(vbLf & "endstream" & vbLf)
            EndObj()
        End Sub

        Private Shared Function Num(v As Double) As String
            Return Math.Round(v, 3).ToString("0.###", CultureInfo.InvariantCulture)
        End Function

        ''' <summary>A PDF string literal in WinAnsi encoding; other characters become "?".</summary>
        Private Shared Function PdfString(text As String) As String
            Dim enc As Encoding
            Try
                enc = Encoding.GetEncoding(1252, New EncoderReplacementFallback("?"), New DecoderReplacementFallback("?"))
            Catch ex As Exception
                enc = Encoding.GetEncoding(28591, New EncoderReplacementFallback("?"), New DecoderReplacementFallback("?"))
            End Try
            Dim sb As New StringBuilder("(")
            For Each b In enc.GetBytes(text)
                Select Case b
                    Case AscW("("c), AscW(")"c), AscW("\"c)
                        sb.Append("\"c).Append(ChrW(b))
                    Case 32 To 126
                        sb.Append(ChrW(b))
                    Case Else
                        sb.Append("\"c).Append(Convert.ToString(b, 8).PadLeft(3, "0"c))
                End Select
            Next
            sb.Append(")"c)
            Return sb.ToString()
        End Function

        Private Shared Function Rgb(c As Color) As String
            Return Num(c.R / 255.0) & " " & Num(c.G / 255.0) & " " & Num(c.B / 255.0)
        End Function

        ''' <summary>zlib data (RFC 1950) for FlateDecode.</summary>
        Private Shared Function Zlib(data As Byte()) As Byte()
            Using ms As New MemoryStream()
                ms.WriteByte(&H78)
                ms.WriteByte(&H9C)
                Using ds As New Compression.DeflateStream(ms, Compression.CompressionMode.Compress, True)
                    ds.Write(data, 0, data.Length)
                End Using
                Dim a As UInteger = 1, b As UInteger = 0
                For Each x In data
                    a = (a + x) Mod 65521UI
                    b = (b + a) Mod 65521UI
                Next
                Dim adler = (b << 16) Or a
                ms.WriteByte(CByte((adler >> 24) And &HFFUI))
                ms.WriteByte(CByte((adler >> 16) And &HFFUI))
                ms.WriteByte(CByte((adler >> 8) And &HFFUI))
                ms.WriteByte(CByte(adler And &HFFUI))
                Return ms.ToArray()
            End Using
        End Function

        ''' <summary>The image as 8-bit RGB composited on white.</summary>
        Private Shared Function RgbBytes(img As Image, ByRef w As Integer, ByRef h As Integer) As Byte()
            w = Math.Max(1, img.Width)
            h = Math.Max(1, img.Height)
            Using bmp As New Bitmap(w, h, Imaging.PixelFormat.Format32bppArgb)
                Using g = Graphics.FromImage(bmp)
                    g.Clear(Color.White)
                    g.DrawImage(img, 0, 0, w, h)
                End Using
                Dim data(w * h * 3 - 1) As Byte
                Dim k = 0
                For y = 0 To h - 1
                    For x = 0 To w - 1
                        Dim c = bmp.GetPixel(x, y)
                        data(k) = c.R : data(k + 1) = c.G : data(k + 2) = c.B
                        k += 3
                    Next
                Next
                Return data
            End Using
        End Function

        Private Function Build(pages As List(Of LaidOutPage), title As String) As Byte()
            Raw("%PDF-1.4" & vbLf)
            _out.Write(New Byte() {CByte(AscW("%")), &HE2, &HE3, &HCF, &HD3, 10}, 0, 6)

            ' 1 catalog, 2 pages, 3 Helvetica, 4 Helvetica-Bold, 5 info; then images; then pages.
            Dim images As New List(Of Byte())
            Dim imageSizes As New List(Of Size)
            Dim imageIndex As New Dictionary(Of Image, Integer)
            Dim imageByContent As New Dictionary(Of String, Integer)
            For Each pg In pages
                For Each im In pg.Items.OfType(Of ImageItem)()
                    If imageIndex.ContainsKey(im.Image) Then Continue For
                    Dim w, h As Integer
                    Dim data = RgbBytes(im.Image, w, h)
                    Dim key = w & "x" & h & ":" & Convert.ToBase64String(Security.Cryptography.SHA1.Create().ComputeHash(data))
                    Dim idx As Integer
                    If Not imageByContent.TryGetValue(key, idx) Then
                        idx = images.Count
                        images.Add(data)
                        imageSizes.Add(New Size(w, h))
                        imageByContent(key) = idx
                    End If
                    imageIndex(im.Image) = idx
                Next
            Next
            Dim firstImageObj = 6
            Dim firstPageObj = firstImageObj + images.Count

            BeginObj(1)
            Raw("<< /Type /Catalog /Pages 2 0 R >>" & vbLf)
            EndObj()
            BeginObj(2)
            Dim kids = String.Join(" ", Enumerable.Range(0, pages.Count).Select(Function(i) (firstPageObj + i * 2) & " 0 R"))
            Raw("<< /Type /Pages /Kids [" & kids & "] /Count " & pages.Count & " >>" & vbLf)
            EndObj()
            BeginObj(3)
            Raw("<< /Type /Font /Subtype /Type1 /BaseFont /Helvetica /Encoding /WinAnsiEncoding >>" & vbLf)
            EndObj()
            BeginObj(4)
            Raw("<< /Type /Font /Subtype /Type1 /BaseFont /Helvetica-Bold /Encoding /WinAnsiEncoding >>" & vbLf)
            EndObj()
            BeginObj(5)
            Raw("<< /Title " & PdfString(If(title, "")) & " /Producer (RACPro print stand-in) >>" & vbLf)
            EndObj()
            For i = 0 To images.Count - 1
                StreamObj(firstImageObj + i, "/Type /XObject /Subtype /Image /Width " & imageSizes(i).Width & " /Height " & imageSizes(i).Height &
                          " /ColorSpace /DeviceRGB /BitsPerComponent 8 /Filter /FlateDecode", Zlib(images(i)))
            Next

            Dim xobjects = If(images.Count = 0, "",
                " /XObject << " & String.Join(" ", Enumerable.Range(0, images.Count).Select(Function(i) "/Im" & i & " " & (firstImageObj + i) & " 0 R")) & " >>")
            For p = 0 To pages.Count - 1
                Dim pg = pages(p)
                Dim pageObj = firstPageObj + p * 2
                BeginObj(pageObj)
                Raw("<< /Type /Page /Parent 2 0 R /MediaBox [0 0 " & Num(pg.Width) & " " & Num(pg.Height) & "]" &
                    " /Resources << /Font << /F1 3 0 R /F2 4 0 R >>" & xobjects & " >> /Contents " & (pageObj + 1) & " 0 R >>" & vbLf)
                EndObj()
                StreamObj(pageObj + 1, "/Filter /FlateDecode", Zlib(Encoding.ASCII.GetBytes(PageContent(pg, imageIndex))))
            Next

            Dim xref = _out.Position
            Raw("xref" & vbLf & "0 " & (_offsets.Count + 1) & vbLf)
            Raw("0000000000 65535 f " & vbLf)
            For Each off In _offsets
                Raw(off.ToString("0000000000", CultureInfo.InvariantCulture) & " 00000 n " & vbLf)
            Next
            Raw("trailer" & vbLf & "<< /Size " & (_offsets.Count + 1) & " /Root 1 0 R /Info 5 0 R >>" & vbLf)
            Raw("startxref" & vbLf & xref & vbLf & "%%EOF" & vbLf)
            Return _out.ToArray()
        End Function

        Private Shared Function PageContent(pg As LaidOutPage, imageIndex As Dictionary(Of Image, Integer)) As String
            Dim sb As New StringBuilder()
            Dim h = pg.Height
            For Each f In pg.Items.OfType(Of FillItem)()
                sb.Append(Rgb(f.Color)).Append(" rg ").Append(Num(f.Rect.X)).Append(" "c).Append(Num(h - f.Rect.Bottom)).Append(" "c).
                   Append(Num(f.Rect.Width)).Append(" "c).Append(Num(f.Rect.Height)).Append(" re f" & vbLf)
            Next
            For Each im In pg.Items.OfType(Of ImageItem)()
                Dim r = im.Rect
                sb.Append("q ").Append(Num(r.Width)).Append(" 0 0 ").Append(Num(r.Height)).Append(" "c).Append(Num(r.X)).Append(" "c).
                   Append(Num(h - r.Bottom)).Append(" cm /Im").Append(imageIndex(im.Image)).Append(" Do Q" & vbLf)
            Next
            For Each t In pg.Items.OfType(Of TextItem)()
                Dim baseline = h - (t.Y + t.FontSize * TextMetrics.Ascent)
                sb.Append("BT ").Append(If(t.Bold, "/F2 ", "/F1 ")).Append(Num(t.FontSize)).Append(" Tf ").Append(Rgb(t.Color)).Append(" rg ").
                   Append(Num(t.X)).Append(" "c).Append(Num(baseline)).Append(" Td ").Append(PdfString(t.Text)).Append(" Tj ET" & vbLf)
            Next
            For Each l In pg.Items.OfType(Of LineItem)()
                sb.Append(Num(Math.Max(0, l.Width))).Append(" w ").Append(Rgb(l.Color)).Append(" RG ").Append(Num(l.X1)).Append(" "c).
                   Append(Num(h - l.Y1)).Append(" m ").Append(Num(l.X2)).Append(" "c).Append(Num(h - l.Y2)).Append(" l S" & vbLf)
            Next
            Return sb.ToString()
        End Function
    End Class

#End Region

End Namespace

Namespace C1.C1Preview.Export

    ''' <summary>Exports a C1PrintDocument to an RTF file: text blocks as paragraphs, tables as RTF
    ''' tables (\trowd ... \cellx ... \cell ... \row), with page size, margins and orientation; when
    ''' Paginated, the page header and footer become the RTF header and footer (with PAGE and
    ''' NUMPAGES fields for [PageNo] and [PageCount]).</summary>
    Public Class RtfExporter
        Public Property Document As Global.C1.C1Preview.C1PrintDocument

        ''' <summary>When True, Export first asks whether to paginate; Cancel stops the export.</summary>
        Public Property ShowOptions As Boolean = True

        ''' <summary>True: page layout with header and footer on every page. False: one flow, the
        ''' page header's text written once at the top and no footer.</summary>
        Public Property Paginated As Boolean = True

        ''' <summary>Writes the RTF file. Returns False when cancelled in the options dialog.</summary>
        Public Function Export(fileName As String) As Boolean
            If Document Is Nothing Then Throw New InvalidOperationException("No Document to export.")
            If String.IsNullOrEmpty(fileName) Then Throw New ArgumentException("No file name.", NameOf(fileName))
            If ShowOptions AndAlso Not AskOptions() Then Return False
            File.WriteAllText(fileName, BuildRtf(), Encoding.ASCII)
            Return True
        End Function

        Private Function AskOptions() As Boolean
            Using f As New Form()
                f.Text = "RTF Export Options"
                f.FormBorderStyle = FormBorderStyle.FixedDialog
                f.MinimizeBox = False
                f.MaximizeBox = False
                f.StartPosition = FormStartPosition.CenterParent
                f.ClientSize = New Size(260, 90)
                Dim chk As New CheckBox With {.Text = "Paginated (page header and footer)", .Checked = Paginated, .Location = New Point(12, 12), .AutoSize = True}
                Dim ok As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(92, 52), .Size = New Size(75, 25)}
                Dim cancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel, .Location = New Point(173, 52), .Size = New Size(75, 25)}
                f.Controls.AddRange(New Control() {chk, ok, cancel})
                f.AcceptButton = ok
                f.CancelButton = cancel
                If f.ShowDialog() <> DialogResult.OK Then Return False
                Paginated = chk.Checked
                Return True
            End Using
        End Function

        Private Function Twips(u As Global.C1.C1Preview.Unit) As Integer
            Return CInt(Math.Round(u.ToPoints(Document.DefaultUnit) * 20))
        End Function

        Private Shared Function Esc(text As String) As String
            Dim sb As New StringBuilder()
            Dim src = If(text, "").Replace(vbCrLf, vbLf).Replace(vbCr, vbLf)
            For Each ch In src
                Select Case ch
                    Case "\"c, "{"c, "}"c
                        sb.Append("\"c).Append(ch)
                    Case ControlChars.Lf
                        sb.Append("\line ")
                    Case ControlChars.Tab
                        sb.Append("\tab ")
                    Case Else
                        Dim code = AscW(ch)
                        If code < 32 Then
                            ' dropped
                        ElseIf code < 128 Then
                            sb.Append(ch)
                        Else
                            sb.Append("\u").Append(If(code > 32767, code - 65536, code).ToString(CultureInfo.InvariantCulture)).Append("?"c)
                        End If
                End Select
            Next
            Return sb.ToString()
        End Function

        Private Shared Function AlignWord(a As Global.C1.C1Preview.AlignHorzEnum) As String
            Select Case a
                Case Global.C1.C1Preview.AlignHorzEnum.Center : Return "\qc"
                Case Global.C1.C1Preview.AlignHorzEnum.Right : Return "\qr"
                Case Global.C1.C1Preview.AlignHorzEnum.Justify : Return "\qj"
                Case Else : Return "\ql"
            End Select
        End Function

        Private Function FontSizeOf(ParamArray styles As Global.C1.C1Preview.Style()) As Single
            For Each s In styles
                If s IsNot Nothing AndAlso s.FontSize > 0 Then Return s.FontSize
            Next
            Return If(Document.Style.FontSize > 0, Document.Style.FontSize, 10)
        End Function

        Private _colors As List(Of Color)

        ''' <summary>Index of a colour in the RTF colour table (added on first use).</summary>
        Private Function ColorIndex(c As Color) As Integer
            Dim argb = Color.FromArgb(255, c.R, c.G, c.B)
            For i = 0 To _colors.Count - 1
                If _colors(i).ToArgb() = argb.ToArgb() Then Return i + 1
            Next
            _colors.Add(argb)
            Return _colors.Count
        End Function

        Private Function BuildRtf() As String
            Dim doc = Document
            Dim ps = doc.PageLayout.PageSettings
            Dim paper = doc.PaperSizePoints()
            _colors = New List(Of Color) From {Color.Black}
            Dim body As New StringBuilder()
            body.Append("\paperw").Append(CInt(paper.Width * 20)).Append("\paperh").Append(CInt(paper.Height * 20))
            body.Append("\margl").Append(Twips(ps.LeftMargin)).Append("\margr").Append(Twips(ps.RightMargin))
            body.Append("\margt").Append(Twips(ps.TopMargin)).Append("\margb").Append(Twips(ps.BottomMargin))
            If ps.Landscape Then body.Append("\landscape")
            body.Append("\fs").Append(CInt(FontSizeOf() * 2)).AppendLine()
            body.Append("\sectd")
            If ps.Landscape Then body.Append("\lndscpsxn")
            body.AppendLine()

            Dim header = doc.PageLayout.PageHeader
            Dim footer = doc.PageLayout.PageFooter
            If Paginated Then
                If header IsNot Nothing Then
                    body.Append("{\header ")
                    WriteBlock(body, header, True)
                    body.Append("}").AppendLine()
                End If
                If footer IsNot Nothing Then
                    body.Append("{\footer ")
                    WriteBlock(body, footer, True)
                    body.Append("}").AppendLine()
                End If
            ElseIf header IsNot Nothing Then
                WriteBlock(body, header, False)
            End If

            For Each block In doc.Blocks
                WriteBlock(body, block, False)
            Next
            body.Append("}")

            Dim sb As New StringBuilder()
            sb.Append("{\rtf1\ansi\ansicpg1252\deff0{\fonttbl{\f0\fswiss Arial;}}{\colortbl;")
            For Each c In _colors
                sb.Append("\red").Append(c.R).Append("\green").Append(c.G).Append("\blue").Append(c.B).Append(";"c)
            Next
            sb.Append("}").AppendLine()
            sb.Append(body.ToString())
            Return sb.ToString()
        End Function

        ''' <summary>Writes a block; fields is True in headers and footers, where [PageNo] and
        ''' [PageCount] become PAGE and NUMPAGES fields.</summary>
        Private Sub WriteBlock(sb As StringBuilder, block As Global.C1.C1Preview.RenderObject, fields As Boolean)
            Dim table = TryCast(block, Global.C1.C1Preview.RenderTable)
            If table IsNot Nothing Then
                WriteTable(sb, table)
                Return
            End If
            Dim spaceBefore = Twips(block.Style.Spacing.Top)
            Dim spaceAfter = Twips(block.Style.Spacing.Bottom)
            Dim paras As New List(Of Global.C1.C1Preview.RtfParagraph)
            Dim rich = TryCast(block, Global.C1.C1Preview.RenderRichText)
            If rich IsNot Nothing Then
                paras.AddRange(rich.GetParagraphs())
            Else
                For Each line In block.PlainText.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf).Split(ControlChars.Lf)
                    paras.Add(New Global.C1.C1Preview.RtfParagraph With {.Text = line, .Align = block.Style.TextAlignHorz})
                Next
            End If
            If block.Style.HasAlignHorz Then
                For Each p In paras
                    p.Align = block.Style.TextAlignHorz
                Next
            End If
            For i = 0 To paras.Count - 1
                Dim p = paras(i)
                Dim size = If(p.FontSize > 0 AndAlso Not block.Style.HasFontSize, p.FontSize, FontSizeOf(block.Style))
                sb.Append("\pard\plain").Append(AlignWord(p.Align))
                If i = 0 AndAlso spaceBefore > 0 Then sb.Append("\sb").Append(spaceBefore)
                If i = paras.Count - 1 AndAlso spaceAfter > 0 Then sb.Append("\sa").Append(spaceAfter)
                sb.Append("\fs").Append(CInt(size * 2))
                If p.Bold OrElse block.Style.FontBold Then sb.Append("\b")
                sb.Append(" "c)
                Dim text = Esc(p.Text)
                If fields Then
                    text = text.Replace("[PageNo]", "{\field{\*\fldinst PAGE }{\fldrslt 1}}").
                                Replace("[PageCount]", "{\field{\*\fldinst NUMPAGES }{\fldrslt 1}}")
                End If
                sb.Append(text).Append("\par").AppendLine()
            Next
        End Sub

        Private Sub WriteTable(sb As StringBuilder, table As Global.C1.C1Preview.RenderTable)
            Dim n = table.Cols.Count
            If n = 0 OrElse table.RowCount = 0 Then Return
            Dim doc = Document
            Dim contentW = Global.C1.C1Preview.PageLayoutEngine.ContentWidth(doc, doc.PaperSizePoints())
            Dim widths = Global.C1.C1Preview.PageLayoutEngine.ColumnWidths(doc, table, contentW)
            Dim spaceBefore = Twips(table.Style.Spacing.Top)
            Dim spaceAfter = Twips(table.Style.Spacing.Bottom)
            If spaceBefore > 0 Then sb.Append("\pard\plain\sa0\sb0\fs2\sl-").Append(spaceBefore).Append("\slmult0 \par").AppendLine()
            Dim padT = table.CellStyle.Padding
            Dim gap = Twips(padT.Left)
            For r = 0 To table.RowCount - 1
                sb.Append("\trowd\trgaph").Append(gap)
                Select Case table.Style.FlowAlign
                    Case Global.C1.C1Preview.FlowAlignEnum.Center : sb.Append("\trqc")
                    Case Global.C1.C1Preview.FlowAlignEnum.Right : sb.Append("\trqr")
                End Select
                If Twips(padT.Top) > 0 Then sb.Append("\trpaddt").Append(Twips(padT.Top)).Append("\trpaddft3")
                If Twips(padT.Bottom) > 0 Then sb.Append("\trpaddb").Append(Twips(padT.Bottom)).Append("\trpaddfb3")
                sb.AppendLine()
                Dim x = 0
                For c = 0 To n - 1
                    Dim cell = table.Cells.Find(r, c)
                    Dim cs = If(cell Is Nothing, Nothing, cell.Style)
                    Dim b = PickBorders(cs, table.Cols(c).Style, table.CellStyle)
                    AppendBorder(sb, "\clbrdrt", b.Top)
                    AppendBorder(sb, "\clbrdrl", b.Left)
                    AppendBorder(sb, "\clbrdrb", b.Bottom)
                    AppendBorder(sb, "\clbrdrr", b.Right)
                    Select Case PickAlignV(cs, table.Cols(c).Style, table.CellStyle)
                        Case Global.C1.C1Preview.AlignVertEnum.Center : sb.Append("\clvertalc")
                        Case Global.C1.C1Preview.AlignVertEnum.Bottom : sb.Append("\clvertalb")
                        Case Else : sb.Append("\clvertalt")
                    End Select
                    x += CInt(Math.Round(widths(c) * 20))
                    sb.Append("\cellx").Append(x).AppendLine()
                Next
                For c = 0 To n - 1
                    Dim cell = table.Cells.Find(r, c)
                    Dim cs = If(cell Is Nothing, Nothing, cell.Style)
                    Dim align = PickAlignH(cs, table.Cols(c).Style, table.CellStyle)
                    sb.Append("\pard\plain\intbl").Append(AlignWord(align)).Append("\fs").
                       Append(CInt(FontSizeOf(cs, table.Cols(c).Style, table.CellStyle, table.Style) * 2)).Append(" "c)
                    If cell IsNot Nothing Then
                        sb.Append(Esc(cell.Text))
                        If cell.Image IsNot Nothing Then
                            If cell.Text <> "" Then sb.Append("\line ")
                            AppendPicture(sb, cell.Image)
                        End If
                    End If
                    sb.Append("\cell").AppendLine()
                Next
                sb.Append("\row").AppendLine()
            Next
            sb.Append("\pard\plain")
            If spaceAfter > 0 Then sb.Append("\sa0\sb0\fs2\sl-").Append(spaceAfter).Append("\slmult0")
            sb.Append(" \par").AppendLine()
        End Sub

        Private Sub AppendBorder(sb As StringBuilder, word As String, line As Global.C1.C1Preview.LineDef)
            If line Is Nothing Then Return
            Dim w = Math.Max(1, Math.Min(75, Twips(line.Width)))
            sb.Append(word).Append("\brdrs\brdrw").Append(w).Append("\brdrcf").Append(ColorIndex(line.Color))
        End Sub

        Private Shared Sub AppendPicture(sb As StringBuilder, img As Image)
            Dim bytes As Byte()
            Using ms As New MemoryStream()
                Using bmp As New Bitmap(img)
                    bmp.Save(ms, Imaging.ImageFormat.Png)
                End Using
                bytes = ms.ToArray()
            End Using
            Dim wTw = CInt(img.Width * 1440 / If(img.HorizontalResolution > 0, img.HorizontalResolution, 96.0F))
            Dim hTw = CInt(img.Height * 1440 / If(img.VerticalResolution > 0, img.VerticalResolution, 96.0F))
            sb.Append("{\pict\pngblip\picw").Append(img.Width).Append("\pich").Append(img.Height).
               Append("\picwgoal").Append(wTw).Append("\pichgoal").Append(hTw).AppendLine()
            For i = 0 To bytes.Length - 1
                sb.Append(bytes(i).ToString("x2", CultureInfo.InvariantCulture))
                If i Mod 64 = 63 Then sb.AppendLine()
            Next
            sb.Append("}")
        End Sub

        Private Shared Function PickBorders(ParamArray styles As Global.C1.C1Preview.Style()) As Global.C1.C1Preview.Borders
            For Each s In styles
                If s IsNot Nothing AndAlso s.Borders IsNot Nothing AndAlso s.Borders.HasAny Then Return s.Borders
            Next
            Return New Global.C1.C1Preview.Borders()
        End Function

        Private Shared Function PickAlignH(ParamArray styles As Global.C1.C1Preview.Style()) As Global.C1.C1Preview.AlignHorzEnum
            For Each s In styles
                If s IsNot Nothing AndAlso s.HasAlignHorz Then Return s.TextAlignHorz
            Next
            Return Global.C1.C1Preview.AlignHorzEnum.Left
        End Function

        Private Shared Function PickAlignV(ParamArray styles As Global.C1.C1Preview.Style()) As Global.C1.C1Preview.AlignVertEnum
            For Each s In styles
                If s IsNot Nothing AndAlso s.HasAlignVert Then Return s.TextAlignVert
            Next
            Return Global.C1.C1Preview.AlignVertEnum.Top
        End Function
    End Class

End Namespace

Namespace C1.Win.C1Preview

    ''' <summary>Shows a C1PrintDocument's pages one below the other, as white sheets on a grey
    ''' background. PageUp/PageDown (and Home/End) go a page at a time, the arrow keys and the mouse
    ''' wheel scroll; Ctrl+wheel, DoZoomIn and DoZoomOut change the zoom.</summary>
    <ToolboxItem(True)>
    Public Class C1PreviewPane
        Inherits ScrollableControl
        Implements ISupportInitialize

        Private Const Gap As Integer = 16
        Private _document As Global.C1.C1Preview.C1PrintDocument
        Private _pages As New List(Of Global.C1.C1Preview.LaidOutPage)
        Private _zoom As Single = 1.0F

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or
                     ControlStyles.ResizeRedraw Or ControlStyles.Selectable, True)
            AutoScroll = True
            BackColor = SystemColors.AppWorkspace
            TabStop = True
        End Sub

        ''' <summary>The document shown. Its pages are laid out again when it is set and whenever
        ''' its EndDoc is called.</summary>
        <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property Document As Global.C1.C1Preview.C1PrintDocument
            Get
                Return _document
            End Get
            Set(value As Global.C1.C1Preview.C1PrintDocument)
                If _document IsNot Nothing Then RemoveHandler _document.DocumentChanged, AddressOf OnDocumentChanged
                _document = value
                If _document IsNot Nothing Then AddHandler _document.DocumentChanged, AddressOf OnDocumentChanged
                Relayout()
                AutoScrollPosition = Point.Empty
            End Set
        End Property

        ''' <summary>When True, Print shows the framework's printing-status dialog.</summary>
        Public Property ShowPrintProgressDialog As Boolean

        ''' <summary>Zoom factor: 1 shows a page at its printed size.</summary>
        Public Property ZoomFactor As Single
            Get
                Return _zoom
            End Get
            Set(value As Single)
                Dim z = Math.Max(0.1F, Math.Min(8.0F, value))
                If z = _zoom Then Return
                ' Keep the same part of the document at the top of the view.
                Dim pos = -AutoScrollPosition.Y
                Dim ratio = If(AutoScrollMinSize.Height > 0, pos / CSng(AutoScrollMinSize.Height), 0)
                _zoom = z
                UpdateScrollSize()
                AutoScrollPosition = New Point(-AutoScrollPosition.X, CInt(ratio * AutoScrollMinSize.Height))
                Invalidate()
            End Set
        End Property

        ''' <summary>Number of pages shown.</summary>
        Public ReadOnly Property PageCount As Integer
            Get
                Return _pages.Count
            End Get
        End Property

        ''' <summary>The page at the top of the view, from 1 (0 when there is none). Setting it
        ''' scrolls that page to the top.</summary>
        <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property StartPageIndex As Integer
            Get
                If _pages.Count = 0 Then Return 0
                Dim y = -AutoScrollPosition.Y + Gap
                For i = _pages.Count - 1 To 0 Step -1
                    If PageTop(i) <= y Then Return i + 1
                Next
                Return 1
            End Get
            Set(value As Integer)
                If _pages.Count = 0 Then Return
                Dim i = Math.Max(1, Math.Min(_pages.Count, value)) - 1
                AutoScrollPosition = New Point(-AutoScrollPosition.X, PageTop(i) - Gap)
                Invalidate()
            End Set
        End Property

        Public Sub DoZoomIn()
            ZoomFactor = _zoom * 1.25F
        End Sub

        Public Sub DoZoomOut()
            ZoomFactor = _zoom / 1.25F
        End Sub

        ''' <summary>Shows the print dialog and prints the document when the user accepts.</summary>
        Public Sub Print()
            If _document Is Nothing Then Return
            _document.PrintWithDialog(FindForm(), ShowPrintProgressDialog)
        End Sub

        Private Sub OnDocumentChanged(sender As Object, e As EventArgs)
            Relayout()
        End Sub

        Private Sub Relayout()
            _pages = If(_document Is Nothing, New List(Of Global.C1.C1Preview.LaidOutPage), _document.GetPages())
            UpdateScrollSize()
            Invalidate()
        End Sub

        ''' <summary>Pixels per point at the current zoom.</summary>
        Private Function PixelsPerPoint() As Single
            Dim dpi As Single = 96
            Try
                Using g = CreateGraphics()
                    dpi = g.DpiX
                End Using
            Catch ex As Exception
            End Try
            Return _zoom * dpi / 72.0F
        End Function

        Private Function PageTop(index As Integer) As Integer
            Dim s = PixelsPerPoint()
            Dim y = Gap
            For i = 0 To index - 1
                y += CInt(_pages(i).Height * s) + Gap
            Next
            Return y
        End Function

        Private Sub UpdateScrollSize()
            Dim s = PixelsPerPoint()
            Dim w = 0, h = Gap
            For Each p In _pages
                w = Math.Max(w, CInt(p.Width * s))
                h += CInt(p.Height * s) + Gap
            Next
            AutoScrollMinSize = If(_pages.Count = 0, Size.Empty, New Size(w + 2 * Gap, h))
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g = e.Graphics
            g.Clear(BackColor)
            If _pages.Count = 0 Then Return
            Dim s = PixelsPerPoint()
            Dim scrollX = AutoScrollPosition.X
            Dim y = Gap + AutoScrollPosition.Y
            For Each p In _pages
                Dim pw = CInt(p.Width * s)
                Dim ph = CInt(p.Height * s)
                Dim contentW = Math.Max(ClientSize.Width, AutoScrollMinSize.Width)
                Dim x = (contentW - pw) \ 2 + scrollX
                Dim r As New Rectangle(x, y, pw, ph)
                If r.Bottom + 4 >= e.ClipRectangle.Top AndAlso r.Top <= e.ClipRectangle.Bottom Then
                    Using shadow As New SolidBrush(Color.FromArgb(90, 0, 0, 0))
                        g.FillRectangle(shadow, New Rectangle(r.X + 3, r.Y + 3, r.Width, r.Height))
                    End Using
                    g.FillRectangle(Brushes.White, r)
                    g.DrawRectangle(Pens.Gray, r)
                    Global.C1.C1Preview.PageRenderer.Draw(g, p, x, y, s)
                End If
                y += ph + Gap
            Next
        End Sub

        Protected Overrides Function IsInputKey(keyData As Keys) As Boolean
            Select Case keyData And Keys.KeyCode
                Case Keys.Up, Keys.Down, Keys.Left, Keys.Right, Keys.PageUp, Keys.PageDown, Keys.Home, Keys.End
                    Return True
            End Select
            Return MyBase.IsInputKey(keyData)
        End Function

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.Handled Then Return
            Dim cur = StartPageIndex
            Select Case e.KeyCode
                Case Keys.PageDown
                    StartPageIndex = cur + 1
                Case Keys.PageUp
                    ' From the middle of a page, go to its top first.
                    If cur > 0 AndAlso -AutoScrollPosition.Y > PageTop(cur - 1) - Gap Then
                        StartPageIndex = cur
                    Else
                        StartPageIndex = cur - 1
                    End If
                Case Keys.Home
                    StartPageIndex = 1
                Case Keys.End
                    StartPageIndex = _pages.Count
                Case Keys.Down
                    ScrollBy(0, 40)
                Case Keys.Up
                    ScrollBy(0, -40)
                Case Keys.Right
                    ScrollBy(40, 0)
                Case Keys.Left
                    ScrollBy(-40, 0)
                Case Keys.Add, Keys.Oemplus
                    If e.Control Then DoZoomIn()
                Case Keys.Subtract, Keys.OemMinus
                    If e.Control Then DoZoomOut()
                Case Else
                    Return
            End Select
            e.Handled = True
        End Sub

        Private Sub ScrollBy(dx As Integer, dy As Integer)
            AutoScrollPosition = New Point(-AutoScrollPosition.X + dx, -AutoScrollPosition.Y + dy)
            Invalidate()
        End Sub

        Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
            If (ModifierKeys And Keys.Control) = Keys.Control Then
                If e.Delta > 0 Then DoZoomIn() Else DoZoomOut()
                Return
            End If
            ScrollBy(0, -e.Delta * 3 \ 120 * 20)
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            If CanFocus AndAlso Not Focused Then Focus()
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnScroll(se As ScrollEventArgs)
            MyBase.OnScroll(se)
            Invalidate()
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing AndAlso _document IsNot Nothing Then RemoveHandler _document.DocumentChanged, AddressOf OnDocumentChanged
            MyBase.Dispose(disposing)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
