' Stand-in for FarPoint Spread for Windows Forms (namespaces FarPoint.Win.Spread,
' FarPoint.Win.Spread.CellType and FarPoint.Excel), written from what RACPro calls in frmExport.vb:
' a spreadsheet control (FarPoint.Win.Spread.RalraNo) whose Sheets get a SheetView with SheetName,
' ColumnCount, RowCount, SetValue, Cells(row, col).CellType = New NumberCellType() and Protect, then
' SaveExcel(fileName, ExcelSaveFlags.UseOOXMLFormat). (frmStudy.vb imports FarPoint.Excel but uses
' nothing from it.)
'
' Behaviour: SaveExcel writes a real Office Open XML workbook (.xlsx content, whatever the file's
' extension) through the ClosedXML package: one worksheet per sheet, named by SheetName, holding the
' sheet's values at the same row/column (row 0 -> Excel row 1). A cell whose CellType is a
' NumberCellType and whose value reads as a number is written as a number; numeric .NET values are
' numbers, Booleans booleans, dates dates, anything else text. Protect = True protects the worksheet.
' The legacy binary .xls format (SaveExcel without UseOOXMLFormat) is not supported.
Option Strict On
Imports System.ComponentModel
Imports System.Globalization
Imports System.IO
Imports System.Linq
Imports ClosedXML.Excel

Namespace FarPoint.Excel

    ''' <summary>Options of SaveExcel.</summary>
    <Flags>
    Public Enum ExcelSaveFlags
        NoFlags = 0
        ''' <summary>Write Office Open XML (.xlsx) instead of the binary .xls format.</summary>
        UseOOXMLFormat = 1
    End Enum

End Namespace

Namespace FarPoint.Win.Spread.CellType

    ''' <summary>How a cell's value is interpreted and saved.</summary>
    Public Interface ICellType
    End Interface

    ''' <summary>A cell holding a number: a value that reads as a number is saved as one.</summary>
    Public Class NumberCellType
        Implements ICellType
    End Class

    ''' <summary>A cell holding text: the value is saved as text even when it looks numeric.</summary>
    Public Class TextCellType
        Implements ICellType
    End Class

End Namespace

Namespace FarPoint.Win.Spread

    ''' <summary>One cell of a SheetView, reached through SheetView.Cells(row, col).</summary>
    Public Class Cell
        Private ReadOnly _sheet As SheetView
        Private ReadOnly _row As Integer
        Private ReadOnly _col As Integer

        Friend Sub New(sheet As SheetView, row As Integer, col As Integer)
            _sheet = sheet
            _row = row
            _col = col
        End Sub

        Public ReadOnly Property Row As Integer
            Get
                Return _row
            End Get
        End Property

        Public ReadOnly Property Column As Integer
            Get
                Return _col
            End Get
        End Property

        Public Property Value As Object
            Get
                Return _sheet.GetValue(_row, _col)
            End Get
            Set(v As Object)
                _sheet.SetValue(_row, _col, v)
            End Set
        End Property

        ''' <summary>The value as text ("" for none).</summary>
        Public Property Text As String
            Get
                Dim v = Value
                Return If(v Is Nothing, "", Convert.ToString(v, CultureInfo.CurrentCulture))
            End Get
            Set(v As String)
                Value = v
            End Set
        End Property

        ''' <summary>The cell's type (Nothing: general).</summary>
        Public Property CellType As Global.FarPoint.Win.Spread.CellType.ICellType
            Get
                Return _sheet.GetCellType(_row, _col)
            End Get
            Set(v As Global.FarPoint.Win.Spread.CellType.ICellType)
                _sheet.SetCellType(_row, _col, v)
            End Set
        End Property
    End Class

    ''' <summary>The Cells indexer of a SheetView.</summary>
    Public Class Cells
        Private ReadOnly _sheet As SheetView

        Friend Sub New(sheet As SheetView)
            _sheet = sheet
        End Sub

        Default Public ReadOnly Property Item(row As Integer, column As Integer) As Cell
            Get
                _sheet.CheckCell(row, column)
                Return New Cell(_sheet, row, column)
            End Get
        End Property
    End Class

    ''' <summary>One sheet: a grid of RowCount x ColumnCount values with cell types.</summary>
    Public Class SheetView

        Private _rowCount As Integer = 500
        Private _columnCount As Integer = 500
        Private _sheetName As String = "Sheet1"
        Private ReadOnly _values As New Dictionary(Of Long, Object)
        Private ReadOnly _types As New Dictionary(Of Long, Global.FarPoint.Win.Spread.CellType.ICellType)
        Private ReadOnly _cells As Cells

        Public Sub New()
            _cells = New Cells(Me)
        End Sub

        Public Sub New(sheetName As String)
            Me.New()
            Me.SheetName = sheetName
        End Sub

        ''' <summary>The sheet's (and the saved worksheet's) name.</summary>
        Public Property SheetName As String
            Get
                Return _sheetName
            End Get
            Set(value As String)
                If String.IsNullOrEmpty(value) Then Throw New ArgumentException("A sheet needs a name.", NameOf(value))
                _sheetName = value
            End Set
        End Property

        ''' <summary>Number of rows; lowering it drops the values of the rows removed.</summary>
        Public Property RowCount As Integer
            Get
                Return _rowCount
            End Get
            Set(value As Integer)
                If value < 0 Then Throw New ArgumentOutOfRangeException(NameOf(value))
                _rowCount = value
                Trim()
            End Set
        End Property

        ''' <summary>Number of columns; lowering it drops the values of the columns removed.</summary>
        Public Property ColumnCount As Integer
            Get
                Return _columnCount
            End Get
            Set(value As Integer)
                If value < 0 Then Throw New ArgumentOutOfRangeException(NameOf(value))
                _columnCount = value
                Trim()
            End Set
        End Property

        ''' <summary>Whether the saved worksheet is protected.</summary>
        Public Property Protect As Boolean

        Public ReadOnly Property Cells As Cells
            Get
                Return _cells
            End Get
        End Property

        Public Sub SetValue(row As Integer, column As Integer, value As Object)
            CheckCell(row, column)
            If value Is Nothing OrElse TypeOf value Is DBNull Then
                _values.Remove(Key(row, column))
            Else
                _values(Key(row, column)) = value
            End If
        End Sub

        Public Function GetValue(row As Integer, column As Integer) As Object
            CheckCell(row, column)
            Dim v As Object = Nothing
            _values.TryGetValue(Key(row, column), v)
            Return v
        End Function

        Friend Function GetCellType(row As Integer, column As Integer) As Global.FarPoint.Win.Spread.CellType.ICellType
            CheckCell(row, column)
            Dim t As Global.FarPoint.Win.Spread.CellType.ICellType = Nothing
            _types.TryGetValue(Key(row, column), t)
            Return t
        End Function

        Friend Sub SetCellType(row As Integer, column As Integer, t As Global.FarPoint.Win.Spread.CellType.ICellType)
            CheckCell(row, column)
            If t Is Nothing Then _types.Remove(Key(row, column)) Else _types(Key(row, column)) = t
        End Sub

        Friend Sub CheckCell(row As Integer, column As Integer)
            If row < 0 OrElse row >= _rowCount Then Throw New ArgumentOutOfRangeException(NameOf(row), row, "Row is outside the sheet (RowCount " & _rowCount & ").")
            If column < 0 OrElse column >= _columnCount Then Throw New ArgumentOutOfRangeException(NameOf(column), column, "Column is outside the sheet (ColumnCount " & _columnCount & ").")
        End Sub

        Private Shared Function Key(row As Integer, column As Integer) As Long
            Return (CLng(row) << 32) Or CLng(column)
        End Function

        Private Sub Trim()
            For Each k In _values.Keys.Where(AddressOf IsOutside).ToList()
                _values.Remove(k)
            Next
            For Each k In _types.Keys.Where(AddressOf IsOutside).ToList()
                _types.Remove(k)
            Next
        End Sub

        Private Function IsOutside(k As Long) As Boolean
            Dim r = CInt(k >> 32)
            Dim c = CInt(k And &HFFFFFFFFL)
            Return r >= _rowCount OrElse c >= _columnCount
        End Function

        ''' <summary>The cells that hold a value, in row then column order.</summary>
        Friend Iterator Function UsedCells() As IEnumerable(Of Tuple(Of Integer, Integer, Object, Global.FarPoint.Win.Spread.CellType.ICellType))
            For Each k In _values.Keys.OrderBy(Function(x) x)
                Dim t As Global.FarPoint.Win.Spread.CellType.ICellType = Nothing
                _types.TryGetValue(k, t)
                Yield Tuple.Create(CInt(k >> 32), CInt(k And &HFFFFFFFFL), _values(k), t)
            Next
        End Function
    End Class

    ''' <summary>The Sheets of a spreadsheet control.</summary>
    Public Class SheetViewCollection
        Inherits System.Collections.ObjectModel.Collection(Of SheetView)

        Public Sub AddRange(sheets As IEnumerable(Of SheetView))
            For Each s In sheets
                Add(s)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As SheetView)
            If item Is Nothing Then Throw New ArgumentNullException(NameOf(item))
            MyBase.InsertItem(index, item)
        End Sub
    End Class

    ''' <summary>The spreadsheet control: a set of sheets that can be saved as an Excel workbook.</summary>
    <ToolboxItem(True)>
    Public Class RalraNo
        Inherits Control

        Private ReadOnly _sheets As New SheetViewCollection()

        Public ReadOnly Property Sheets As SheetViewCollection
            Get
                Return _sheets
            End Get
        End Property

        ''' <summary>The first sheet, or Nothing while there is none.</summary>
        <Browsable(False)>
        Public ReadOnly Property ActiveSheet As SheetView
            Get
                Return If(_sheets.Count > 0, _sheets(0), Nothing)
            End Get
        End Property

        ''' <summary>Writes every sheet to an Office Open XML workbook. Returns True when written.</summary>
        Public Function SaveExcel(fileName As String, flags As Global.FarPoint.Excel.ExcelSaveFlags) As Boolean
            If String.IsNullOrEmpty(fileName) Then Throw New ArgumentException("No file name.", NameOf(fileName))
            If (flags And Global.FarPoint.Excel.ExcelSaveFlags.UseOOXMLFormat) = 0 Then
                Throw New NotSupportedException("Only the Office Open XML format (ExcelSaveFlags.UseOOXMLFormat) can be written.")
            End If
            If _sheets.Count = 0 Then Throw New InvalidOperationException("There is no sheet to save.")
            Using wb As New XLWorkbook()
                Dim used As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
                For Each sv In _sheets
                    Dim name = UniqueSheetName(sv.SheetName, used)
                    Dim ws = wb.Worksheets.Add(name)
                    For Each c In sv.UsedCells()
                        ws.Cell(c.Item1 + 1, c.Item2 + 1).Value = ToCellValue(c.Item3, c.Item4)
                    Next
                    If sv.Protect Then ws.Protect()
                Next
                ' Saved through a stream: ClosedXML refuses file names not ending in .xlsx/.xlsm,
                ' while callers may name the file .xls.
                Using fs As New FileStream(fileName, FileMode.Create, FileAccess.ReadWrite)
                    wb.SaveAs(fs)
                End Using
            End Using
            Return True
        End Function

        ''' <summary>Worksheet names: at most 31 characters, none of : \ / ? * [ ], unique.</summary>
        Private Shared Function UniqueSheetName(name As String, used As HashSet(Of String)) As String
            Dim clean = New String(name.Select(Function(ch) If(":\/?*[]".IndexOf(ch) >= 0, "_"c, ch)).ToArray()).Trim("'"c)
            If clean = "" Then clean = "Sheet"
            If clean.Length > 31 Then clean = clean.Substring(0, 31)
            Dim candidate = clean
            Dim n = 1
            While used.Contains(candidate)
                n += 1
                Dim suffix = " (" & n & ")"
                candidate = clean.Substring(0, Math.Min(clean.Length, 31 - suffix.Length)) & suffix
            End While
            used.Add(candidate)
            Return candidate
        End Function

        Private Shared Function ToCellValue(v As Object, cellType As Global.FarPoint.Win.Spread.CellType.ICellType) As XLCellValue
            If TypeOf cellType Is Global.FarPoint.Win.Spread.CellType.TextCellType Then
                Return Convert.ToString(v, CultureInfo.CurrentCulture)
            End If
            Select Case Type.GetTypeCode(v.GetType())
                Case TypeCode.Byte, TypeCode.SByte, TypeCode.Int16, TypeCode.UInt16, TypeCode.Int32, TypeCode.UInt32,
                     TypeCode.Int64, TypeCode.UInt64, TypeCode.Single, TypeCode.Double, TypeCode.Decimal
                    Return Convert.ToDouble(v, CultureInfo.InvariantCulture)
                Case TypeCode.Boolean
                    Return CBool(v)
                Case TypeCode.DateTime
                    Return CDate(v)
            End Select
            Dim s = Convert.ToString(v, CultureInfo.CurrentCulture)
            If TypeOf cellType Is Global.FarPoint.Win.Spread.CellType.NumberCellType Then
                Dim d As Double
                If Double.TryParse(s.Trim(), NumberStyles.Float Or NumberStyles.AllowThousands, CultureInfo.CurrentCulture, d) OrElse
                   Double.TryParse(s.Trim(), NumberStyles.Float Or NumberStyles.AllowThousands, CultureInfo.InvariantCulture, d) Then
                    Return d
                End If
            End If
            Return s
        End Function
    End Class

End Namespace
