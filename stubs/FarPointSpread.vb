' Stand-in for FarPoint Spread for Windows Forms (namespaces FarPoint.Win.Spread,
' FarPoint.Win.Spread.CellType and FarPoint.Excel), with what frmExport.vb calls: an FpSpread whose
' Sheets get a SheetView (SheetName, ColumnCount, RowCount, SetValue, Cells(row, col).CellType,
' Protect), then SaveExcel(fileName, ExcelSaveFlags.UseOOXMLFormat). (frmStudy.vb imports
' FarPoint.Excel and uses nothing from it.)
'
' SaveExcel writes an Office Open XML workbook (whatever the file's extension) through ClosedXML: a
' worksheet per sheet, named by SheetName, sheet row 0 in Excel row 1. Numeric .NET values, and
' values in a NumberCellType cell that read as numbers, are written as numbers; images are left
' out; anything else is text. Protect protects the worksheet.
Option Strict On
Imports System.Globalization
Imports System.IO
Imports ClosedXML.Excel

Namespace FarPoint.Excel

    <Flags>
    Public Enum ExcelSaveFlags
        NoFlags = 0
        UseOOXMLFormat = 1
    End Enum

End Namespace

Namespace FarPoint.Win.Spread.CellType

    Public Interface ICellType
    End Interface

    ''' <summary>A cell holding a number: a value that reads as a number is saved as one.</summary>
    Public Class NumberCellType
        Implements ICellType
    End Class

End Namespace

Namespace FarPoint.Win.Spread

    Public Class Cell
        Public Property Value As Object
        Public Property CellType As Global.FarPoint.Win.Spread.CellType.ICellType
    End Class

    ''' <summary>A sheet: the cells given values or types, by (column, row).</summary>
    Public Class SheetView
        Friend ReadOnly CellsGiven As New Dictionary(Of Point, Cell)

        Public Property SheetName As String = "Sheet1"
        Public Property RowCount As Integer
        Public Property ColumnCount As Integer
        Public Property Protect As Boolean

        Public ReadOnly Property Cells(row As Integer, column As Integer) As Cell
            Get
                Dim c As Cell = Nothing
                If Not CellsGiven.TryGetValue(New Point(column, row), c) Then
                    c = New Cell()
                    CellsGiven.Add(New Point(column, row), c)
                End If
                Return c
            End Get
        End Property

        Public Sub SetValue(row As Integer, column As Integer, value As Object)
            Cells(row, column).Value = value
        End Sub
    End Class

    ''' <summary>The spreadsheet: sheets saved together as an Excel workbook.</summary>
    Public Class FpSpread
        Public ReadOnly Property Sheets As New List(Of SheetView)

        Public Function SaveExcel(fileName As String, flags As Global.FarPoint.Excel.ExcelSaveFlags) As Boolean
            Using wb As New XLWorkbook()
                For Each sheet In Sheets
                    Dim ws = wb.Worksheets.Add(sheet.SheetName)
                    For Each entry In sheet.CellsGiven
                        Dim v = entry.Value.Value
                        If v Is Nothing OrElse TypeOf v Is DBNull OrElse TypeOf v Is Image Then Continue For
                        Dim target = ws.Cell(entry.Key.Y + 1, entry.Key.X + 1)
                        Dim number As Double
                        If TypeOf v Is String Then
                            If TypeOf entry.Value.CellType Is Global.FarPoint.Win.Spread.CellType.NumberCellType AndAlso
                               Double.TryParse(CStr(v), NumberStyles.Float, CultureInfo.CurrentCulture, number) Then
                                target.Value = number
                            Else
                                target.Value = CStr(v)
                            End If
                        ElseIf TypeOf v Is IConvertible AndAlso Double.TryParse(Convert.ToString(v, CultureInfo.InvariantCulture), NumberStyles.Float, CultureInfo.InvariantCulture, number) Then
                            target.Value = number
                        Else
                            target.Value = Convert.ToString(v, CultureInfo.CurrentCulture)
                        End If
                    Next
                    If sheet.Protect Then ws.Protect()
                Next
                ' Saved through a stream: ClosedXML refuses a file name not ending in .xlsx, and the
                ' export's file dialog also offers All Files.
                Using fs As New FileStream(fileName, FileMode.Create)
                    wb.SaveAs(fs)
                End Using
            End Using
            Return True
        End Function
    End Class

End Namespace
