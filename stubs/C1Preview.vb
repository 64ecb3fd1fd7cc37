' Stand-in for ComponentOne C1Preview, the print-document library (namespaces C1.C1Preview,
' C1.C1Preview.Export and C1.Win.C1Preview), with what RACPro calls: frmPrintSettings.printstudyNEW
' builds a C1PrintDocument (margins, a rich-text page header, a page-number footer, a header table
' and a data table); frmPrintPreviewNEW shows it in a C1PreviewPane, prints it and exports it to
' PDF and, through RtfExporter, to RTF.
'
' Plain: the document keeps the blocks and table cells it is given. EndDoc turns them into lines
' of text (a table row is one line, more where a cell's words wrap at its column's width; each
' cell starts at its column's left edge) and cuts the lines into pages that fit between the
' margins at the document's font size, the page header's text at the top of each page and the
' footer, with [PageNo] and [PageCount] filled in, at the bottom (PageCount and PageText give
' them). The pane draws those pages one below the other; Print sends them through the framework's
' PrintDialog and PrintDocument; Export writes them as a plain PDF (Helvetica, text only,
' uncompressed), or RTF for a name ending in .rtf; RtfExporter writes the header, footer and
' blocks as RTF paragraphs and tables. Styles, borders and cell images are kept, not drawn.
' Lengths are in inches ("0.5in" or a plain number), as RACPro gives them.
Option Strict On
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports System.Globalization
Imports System.IO
Imports System.Linq
Imports System.Text

Namespace C1.C1Preview

    Public Enum AlignHorzEnum
        Left
        Center
        Right
    End Enum

    Public Enum AlignVertEnum
        Top
        Center
        Bottom
    End Enum

    Public Enum FlowAlignEnum
        Left
        Center
        Right
    End Enum

    ''' <summary>Four lengths around an object.</summary>
    Public Class Offsets
        Public Left, Top, Right, Bottom As String

        Public Sub New()
        End Sub

        Public Sub New(all As String)
            Left = all : Top = all : Right = all : Bottom = all
        End Sub
    End Class

    ''' <summary>A line's width and colour.</summary>
    Public Class LineDef
        Public Width As String
        Public Color As Color

        Public Sub New(width As String, color As Color)
            Me.Width = width
            Me.Color = color
        End Sub
    End Class

    Public Class Borders
        Public All As LineDef
    End Class

    Public Class Style
        Public Property FontSize As Single
        Public Property TextAlignHorz As AlignHorzEnum
        Public Property TextAlignVert As AlignVertEnum
        Public Property FlowAlign As FlowAlignEnum
        Public Property Spacing As New Offsets()
        Public Property Padding As New Offsets()
        Public Property Borders As New Borders()
    End Class

    ''' <summary>A block of the document.</summary>
    Public Class RenderObject
        Public Property Style As New Style()

        ''' <summary>The block's text, one entry a line (a table's is laid out by its cells).</summary>
        Friend Overridable Function Lines() As String()
            Return New String() {}
        End Function

        Friend Shared Function SplitLines(text As String) As String()
            Return If(text, "").Replace(vbCrLf, vbLf).Replace(vbCr, vbLf).Split(ChrW(10))
        End Function
    End Class

    Public Class RenderText
        Inherits RenderObject
        Public Property Text As String

        Public Sub New(text As String, textAlignHorz As AlignHorzEnum)
            Me.Text = text
            Style.TextAlignHorz = textAlignHorz
        End Sub

        Friend Overrides Function Lines() As String()
            Return SplitLines(Text)
        End Function
    End Class

    ''' <summary>Rich text; its plain text is what is laid out.</summary>
    Public Class RenderRichText
        Inherits RenderObject
        Public Property Rtf As String

        Public Sub New(rtf As String)
            Me.Rtf = rtf
        End Sub

        Friend Overrides Function Lines() As String()
            If String.IsNullOrEmpty(Rtf) Then Return New String() {}
            Using box As New RichTextBox()
                box.Rtf = Rtf
                Dim text = box.Text.TrimEnd()
                Return If(text = "", New String() {}, SplitLines(text))
            End Using
        End Function
    End Class

    Public Class TableCell
        Public Property Text As String = ""
        Public Property Image As Image
    End Class

    Public Class TableCol
        ''' <summary>Width in inches; 0 shares what the table's Width leaves.</summary>
        Public Property Width As Single
        Public Property Stretch As Integer
        Public Property Style As New Style()
    End Class

    ''' <summary>A grid of cells; Cells(row, col) and Cols(col) are made when first named.</summary>
    Public Class RenderTable
        Inherits RenderObject
        Private ReadOnly _cells As New Dictionary(Of Point, TableCell)
        Private ReadOnly _cols As New List(Of TableCol)
        Friend RowCount As Integer

        Public Property CellStyle As New Style()
        ''' <summary>Width in inches; 0 is the page's width between the margins.</summary>
        Public Property Width As Single

        Public ReadOnly Property Cells(row As Integer, col As Integer) As TableCell
            Get
                Dim cell As TableCell = Nothing
                If Not _cells.TryGetValue(New Point(col, row), cell) Then
                    cell = New TableCell()
                    _cells.Add(New Point(col, row), cell)
                    RowCount = Math.Max(RowCount, row + 1)
                    Dim unused = Cols(col)
                End If
                Return cell
            End Get
        End Property

        Public ReadOnly Property Cols(col As Integer) As TableCol
            Get
                While _cols.Count <= col
                    _cols.Add(New TableCol())
                End While
                Return _cols(col)
            End Get
        End Property

        Friend ReadOnly Property ColCount As Integer
            Get
                Return _cols.Count
            End Get
        End Property

        Friend Function CellText(row As Integer, col As Integer) As String
            Dim cell As TableCell = Nothing
            Return If(_cells.TryGetValue(New Point(col, row), cell), cell.Text, "")
        End Function

        ''' <summary>Each column's width in inches, for a space of contentWidth inches.</summary>
        Friend Function ColumnWidths(contentWidth As Single) As Single()
            Dim widths(ColCount - 1) As Single
            Dim total = If(Width > 0, Width, contentWidth)
            Dim unset = 0
            For c = 0 To ColCount - 1
                widths(c) = Cols(c).Width
                total -= widths(c)
                If widths(c) <= 0 Then unset += 1
            Next
            For c = 0 To ColCount - 1
                If widths(c) <= 0 Then widths(c) = Math.Max(0, total) / unset
            Next
            Return widths
        End Function
    End Class

    Public Class C1PageSettings
        Public Property TopMargin As String = "1in"
        Public Property BottomMargin As String = "1in"
        Public Property LeftMargin As String = "1in"
        Public Property RightMargin As String = "1in"
        Public Property Landscape As Boolean

        ''' <summary>Letter paper, in points.</summary>
        Friend ReadOnly Property PaperSize As SizeF
            Get
                Return If(Landscape, New SizeF(792, 612), New SizeF(612, 792))
            End Get
        End Property
    End Class

    Public Class PageLayout
        Public Property PageSettings As New C1PageSettings()
        Public Property PageHeader As RenderObject
        Public Property PageFooter As RenderObject
    End Class

    ''' <summary>One piece of text on a page; X and Y (top of the line) in points.</summary>
    Friend Class TextRun
        Public X, Y As Single
        Public Text As String
    End Class

    ''' <summary>The document: blocks given between StartDoc and EndDoc, laid out on pages by EndDoc.</summary>
    Public Class C1PrintDocument
        Implements ISupportInitialize

        Friend ReadOnly Blocks As New List(Of RenderObject)
        Friend ReadOnly Pages As New List(Of List(Of TextRun))

        ''' <summary>RACPro sets 2 (inch), the only unit this stand-in reads.</summary>
        Public Property DefaultUnit As Integer = 2
        Public Property Style As New Style()
        Public Property PageLayout As New PageLayout()

        ''' <summary>The font size in points (10 when none is set).</summary>
        Friend ReadOnly Property FontSize As Single
            Get
                Return If(Style.FontSize > 0, Style.FontSize, 10)
            End Get
        End Property

        Friend Shared Function Inches(length As String) As Single
            Return CSng(Val(If(length, "")))
        End Function

        Public Sub StartDoc()
            Blocks.Clear()
            Pages.Clear()
        End Sub

        Public Sub RenderBlock(block As RenderObject)
            Blocks.Add(block)
        End Sub

        ''' <summary>Lays the blocks out on pages.</summary>
        Public Sub EndDoc()
            Dim ps = PageLayout.PageSettings
            Dim paper = ps.PaperSize
            Dim left = Inches(ps.LeftMargin) * 72, top = Inches(ps.TopMargin) * 72
            Dim contentWidth = paper.Width / 72 - Inches(ps.LeftMargin) - Inches(ps.RightMargin)
            Dim lead = FontSize * 1.25F
            Dim body As New List(Of List(Of TextRun))
            For Each block In Blocks
                Dim table = TryCast(block, RenderTable)
                If table Is Nothing Then
                    For Each line In block.Lines()
                        body.Add(New List(Of TextRun) From {New TextRun With {.X = left, .Text = line}})
                    Next
                Else
                    Dim widths = table.ColumnWidths(contentWidth)
                    Dim x0 = left
                    If block.Style.FlowAlign = FlowAlignEnum.Center Then x0 += (contentWidth - widths.Sum()) * 36
                    For r = 0 To table.RowCount - 1
                        Dim first = body.Count
                        Dim x = x0
                        For c = 0 To table.ColCount - 1
                            Dim cellLines = Wrap(table.CellText(r, c), widths(c) * 72 - 4)
                            For k = 0 To cellLines.Count - 1
                                If body.Count <= first + k Then body.Add(New List(Of TextRun))
                                body(first + k).Add(New TextRun With {.X = x + 2, .Text = cellLines(k)})
                            Next
                            x += widths(c) * 72
                        Next
                    Next
                End If
                body.Add(New List(Of TextRun))
            Next
            Dim header = If(PageLayout.PageHeader Is Nothing, New String() {}, PageLayout.PageHeader.Lines())
            Dim footer = If(PageLayout.PageFooter Is Nothing, New String() {}, PageLayout.PageFooter.Lines())
            Dim room = paper.Height - top - Inches(ps.BottomMargin) * 72
            Dim perPage = Math.Max(1, CInt(Math.Floor(room / lead)) - header.Length - footer.Length - 1)
            Dim pageCount = Math.Max(1, CInt(Math.Ceiling(body.Count / perPage)))
            Pages.Clear()
            For p = 0 To pageCount - 1
                Dim page As New List(Of TextRun)
                Dim y = top
                For Each line In header
                    page.Add(New TextRun With {.X = left, .Y = y, .Text = line})
                    y += lead
                Next
                For i = p * perPage To Math.Min(body.Count, (p + 1) * perPage) - 1
                    For Each run In body(i)
                        page.Add(New TextRun With {.X = run.X, .Y = y, .Text = run.Text})
                    Next
                    y += lead
                Next
                y = top + (header.Length + perPage + 1) * lead
                For Each line In footer
                    page.Add(New TextRun With {.X = left, .Y = y, .Text = line.Replace("[PageNo]", CStr(p + 1)).Replace("[PageCount]", CStr(pageCount))})
                    y += lead
                Next
                Pages.Add(page)
            Next
        End Sub

        ''' <summary>A cell's lines, words wrapped to a width in points at half the font size a
        ''' character (about Helvetica's average).</summary>
        Private Function Wrap(text As String, width As Single) As List(Of String)
            Dim lines As New List(Of String)
            Dim most = Math.Max(1, CInt(Math.Floor(width / (FontSize / 2))))
            For Each paragraph In RenderObject.SplitLines(text)
                Dim line = ""
                For Each word In paragraph.Split(" "c)
                    If line <> "" AndAlso line.Length + 1 + word.Length > most Then
                        lines.Add(line)
                        line = word
                    Else
                        line = If(line = "", word, line & " " & word)
                    End If
                Next
                lines.Add(line)
            Next
            Return lines
        End Function

        Public ReadOnly Property PageCount As Integer
            Get
                Return Pages.Count
            End Get
        End Property

        ''' <summary>A page's text: its lines, top to bottom, the pieces of a line separated by tabs.</summary>
        Public Function PageText(index As Integer) As String
            Dim sb As New StringBuilder()
            Dim lastY = Single.NaN
            For Each run In Pages(index)
                If run.Y = lastY Then
                    sb.Append(vbTab)
                ElseIf sb.Length > 0 Then
                    sb.Append(vbCrLf)
                End If
                sb.Append(run.Text)
                lastY = run.Y
            Next
            Return sb.ToString()
        End Function

        ''' <summary>Draws a page with its top-left corner at (x, y), scale of g's units a point.</summary>
        Friend Sub DrawPage(g As Graphics, index As Integer, x As Single, y As Single, scale As Single)
            Using font As New Font("Arial", FontSize * scale, GraphicsUnit.World)
                For Each run In Pages(index)
                    g.DrawString(run.Text, font, Brushes.Black, x + run.X * scale, y + run.Y * scale)
                Next
            End Using
        End Sub

        ''' <summary>Shows the framework's print dialog and prints the pages when it is accepted.</summary>
        Public Function PrintDialog() As Boolean
            Return Print(False)
        End Function

        Friend Function Print(showProgress As Boolean) As Boolean
            Using pd As New PrintDocument(), dlg As New System.Windows.Forms.PrintDialog()
                dlg.Document = pd
                If dlg.ShowDialog() <> DialogResult.OK Then Return False
                pd.DefaultPageSettings.Landscape = PageLayout.PageSettings.Landscape
                If showProgress Then pd.PrintController = New PrintControllerWithStatusDialog(New StandardPrintController())
                Dim index = 0
                AddHandler pd.PrintPage,
                    Sub(sender As Object, e As PrintPageEventArgs)
                        DrawPage(e.Graphics, index, 0, 0, 100 / 72.0F)
                        index += 1
                        e.HasMorePages = index < Pages.Count
                    End Sub
                pd.Print()
            End Using
            Return True
        End Function

        ''' <summary>Writes the document: RTF for a name ending in .rtf, else PDF.</summary>
        Public Sub Export(fileName As String, showOptions As Boolean)
            If fileName.EndsWith(".rtf", StringComparison.OrdinalIgnoreCase) Then
                Dim rtf As New Global.C1.C1Preview.Export.RtfExporter With {.Document = Me}
                rtf.Export(fileName)
            Else
                WritePdf(fileName)
            End If
        End Sub

        ''' <summary>A PDF 1.4 file: one page object and one uncompressed content stream a page,
        ''' the text in Helvetica (WinAnsi, so Latin-1 characters such as ° show).</summary>
        Private Sub WritePdf(fileName As String)
            Dim paper = PageLayout.PageSettings.PaperSize
            Dim objects As New List(Of String)
            objects.Add("<< /Type /Catalog /Pages 2 0 R >>")
            Dim kids As New List(Of String)
            For p = 0 To Pages.Count - 1
                kids.Add((4 + 2 * p) & " 0 R")
            Next
            objects.Add("<< /Type /Pages /Kids [" & String.Join(" ", kids) & "] /Count " & Pages.Count & " >>")
            objects.Add("<< /Type /Font /Subtype /Type1 /BaseFont /Helvetica /Encoding /WinAnsiEncoding >>")
            For p = 0 To Pages.Count - 1
                objects.Add(String.Format(CultureInfo.InvariantCulture, "<< /Type /Page /Parent 2 0 R /MediaBox [0 0 {0} {1}] /Resources << /Font << /F1 3 0 R >> >> /Contents {2} 0 R >>", paper.Width, paper.Height, 5 + 2 * p))
                Dim content As New StringBuilder()
                content.AppendLine(String.Format(CultureInfo.InvariantCulture, "BT /F1 {0} Tf", FontSize))
                For Each run In Pages(p)
                    Dim text = run.Text.Replace("\", "\\").Replace("(", "\(").Replace(")", "\)")
                    content.AppendLine(String.Format(CultureInfo.InvariantCulture, "1 0 0 1 {0:0.##} {1:0.##} Tm ({2}) Tj", run.X, paper.Height - run.Y - FontSize, text))
                Next
                content.AppendLine("ET")
                objects.Add("<< /Length " & content.Length & " >>" & vbLf & "stream" & vbLf & content.ToString() & "endstream")
            Next
            Dim latin1 = Encoding.GetEncoding(28591)
            Dim pdf As New StringBuilder("%PDF-1.4" & vbLf)
            Dim offsets As New List(Of Integer)
            For i = 0 To objects.Count - 1
                offsets.Add(latin1.GetByteCount(pdf.ToString()))
                pdf.Append((i + 1) & " 0 obj" & vbLf & objects(i) & vbLf & "endobj" & vbLf)
            Next
            Dim xref = latin1.GetByteCount(pdf.ToString())
            pdf.Append("xref" & vbLf & "0 " & (objects.Count + 1) & vbLf & "0000000000 65535 f " & vbLf)
            For Each offset In offsets
                pdf.Append(offset.ToString("0000000000") & " 00000 n " & vbLf)
            Next
            pdf.Append("trailer" & vbLf & "<< /Size " & (objects.Count + 1) & " /Root 1 0 R >>" & vbLf & "startxref" & vbLf & xref & vbLf & "%%EOF" & vbLf)
            File.WriteAllBytes(fileName, latin1.GetBytes(pdf.ToString()))
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

Namespace C1.C1Preview.Export

    ''' <summary>Writes a document as RTF: page size and margins, the page header and footer (with
    ''' PAGE and NUMPAGES fields), text blocks as paragraphs and tables as RTF tables.</summary>
    Public Class RtfExporter
        Public Property Document As Global.C1.C1Preview.C1PrintDocument
        Public Property ShowOptions As Boolean
        Public Property Paginated As Boolean = True

        Public Function Export(fileName As String) As Boolean
            Dim doc = Document
            Dim ps = doc.PageLayout.PageSettings
            Dim twips = Function(inches As Single) CInt(inches * 1440)
            Dim rtf As New StringBuilder("{\rtf1\ansi\deff0{\fonttbl{\f0 Helvetica;}}")
            rtf.AppendFormat("\paperw{0}\paperh{1}\margl{2}\margr{3}\margt{4}\margb{5}{6}\fs{7}", twips(ps.PaperSize.Width / 72), twips(ps.PaperSize.Height / 72),
                             twips(Inches(ps.LeftMargin)), twips(Inches(ps.RightMargin)), twips(Inches(ps.TopMargin)), twips(Inches(ps.BottomMargin)),
                             If(ps.Landscape, "\landscape", ""), CInt(doc.FontSize * 2)).AppendLine()
            If doc.PageLayout.PageHeader IsNot Nothing Then rtf.AppendLine("{\header " & Paragraphs(doc.PageLayout.PageHeader.Lines()) & "}")
            If doc.PageLayout.PageFooter IsNot Nothing Then
                rtf.AppendLine("{\footer\qc " & Paragraphs(doc.PageLayout.PageFooter.Lines()).Replace("[PageNo]", "{\field{\*\fldinst PAGE}}").Replace("[PageCount]", "{\field{\*\fldinst NUMPAGES}}") & "}")
            End If
            Dim contentWidth = ps.PaperSize.Width / 72 - Inches(ps.LeftMargin) - Inches(ps.RightMargin)
            For Each block In doc.Blocks
                Dim table = TryCast(block, Global.C1.C1Preview.RenderTable)
                If table Is Nothing Then
                    rtf.AppendLine(Paragraphs(block.Lines()))
                    Continue For
                End If
                Dim widths = table.ColumnWidths(contentWidth)
                For r = 0 To table.RowCount - 1
                    rtf.Append(If(block.Style.FlowAlign = Global.C1.C1Preview.FlowAlignEnum.Center, "\trowd\trqc", "\trowd"))
                    Dim right As Single = 0
                    For Each w In widths
                        right += w
                        rtf.Append("\clbrdrt\brdrs\clbrdrl\brdrs\clbrdrb\brdrs\clbrdrr\brdrs\cellx" & twips(right))
                    Next
                    rtf.Append(" ")
                    For c = 0 To table.ColCount - 1
                        rtf.Append("\pard\intbl " & Escape(table.CellText(r, c)).Replace(vbLf, "\line ") & "\cell ")
                    Next
                    rtf.AppendLine("\row")
                Next
                rtf.AppendLine("\pard\par")
            Next
            rtf.Append("}")
            File.WriteAllText(fileName, rtf.ToString(), Encoding.ASCII)
            Return True
        End Function

        Private Shared Function Inches(length As String) As Single
            Return Global.C1.C1Preview.C1PrintDocument.Inches(length)
        End Function

        Private Shared Function Paragraphs(lines As String()) As String
            Dim sb As New StringBuilder()
            For Each line In lines
                sb.Append("\pard " & Escape(line) & "\par ")
            Next
            Return sb.ToString()
        End Function

        ''' <summary>RTF text: \ { } escaped, line ends as LF, other characters past ASCII as \u.</summary>
        Private Shared Function Escape(text As String) As String
            Dim sb As New StringBuilder()
            For Each ch In If(text, "").Replace(vbCrLf, vbLf).Replace(vbCr, vbLf)
                If ch = "\"c OrElse ch = "{"c OrElse ch = "}"c Then
                    sb.Append("\"c).Append(ch)
                ElseIf AscW(ch) > 127 Then
                    sb.Append("\u" & CShort(AscW(ch) - If(AscW(ch) > 32767, 65536, 0)) & "?")
                Else
                    sb.Append(ch)
                End If
            Next
            Return sb.ToString()
        End Function
    End Class

End Namespace

Namespace C1.Win.C1Preview

    ''' <summary>Shows a document's pages one below the other as white sheets.</summary>
    Public Class C1PreviewPane
        Inherits ScrollableControl
        Implements ISupportInitialize

        Private Const Gap As Integer = 16
        Private _document As Global.C1.C1Preview.C1PrintDocument
        Private _zoom As Single = 1

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
            AutoScroll = True
            BackColor = SystemColors.AppWorkspace
        End Sub

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property Document As Global.C1.C1Preview.C1PrintDocument
            Get
                Return _document
            End Get
            Set(value As Global.C1.C1Preview.C1PrintDocument)
                _document = value
                UpdateScrollSize()
            End Set
        End Property

        ''' <summary>When True, Print shows the framework's printing-status dialog.</summary>
        Public Property ShowPrintProgressDialog As Boolean

        Public Sub DoZoomOut()
            _zoom /= 1.25F
            UpdateScrollSize()
        End Sub

        Public Sub Print()
            If _document IsNot Nothing Then _document.Print(ShowPrintProgressDialog)
        End Sub

        ''' <summary>Pixels a point at the current zoom (96 dpi).</summary>
        Private ReadOnly Property PixelsPerPoint As Single
            Get
                Return _zoom * 96 / 72
            End Get
        End Property

        Private Sub UpdateScrollSize()
            If _document Is Nothing OrElse _document.PageCount = 0 Then
                AutoScrollMinSize = Size.Empty
            Else
                Dim paper = _document.PageLayout.PageSettings.PaperSize
                AutoScrollMinSize = New Size(CInt(paper.Width * PixelsPerPoint) + 2 * Gap, _document.PageCount * (CInt(paper.Height * PixelsPerPoint) + Gap) + Gap)
            End If
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            e.Graphics.Clear(BackColor)
            If _document Is Nothing Then Return
            Dim paper = _document.PageLayout.PageSettings.PaperSize
            Dim w = CInt(paper.Width * PixelsPerPoint), h = CInt(paper.Height * PixelsPerPoint)
            Dim x = Math.Max(Gap, (ClientSize.Width - w) \ 2) + AutoScrollPosition.X
            For p = 0 To _document.PageCount - 1
                Dim y = Gap + p * (h + Gap) + AutoScrollPosition.Y
                e.Graphics.FillRectangle(Brushes.White, x, y, w, h)
                e.Graphics.DrawRectangle(Pens.Gray, x, y, w, h)
                _document.DrawPage(e.Graphics, p, x, y, PixelsPerPoint)
            Next
        End Sub

        Protected Overrides Sub OnScroll(se As ScrollEventArgs)
            MyBase.OnScroll(se)
            Invalidate()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
