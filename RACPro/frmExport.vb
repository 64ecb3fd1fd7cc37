' Exports one or more study grids to Access databases or Excel workbooks and shows progress on
' this form. The caller sets studyForm and exportType before showing the form. Load picks the
' title and the open button's caption from them. Shown then runs the whole export synchronously,
' calling DoEvents so the progress controls repaint. Only visible grid columns are written, with
' one file per study, and the last saved path is kept in filename for the open button; CSV_EXPORT
' sets only the title, because Shown has no branch for it.
Option Strict Off
Option Explicit On
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Excel
Imports System.IO
Imports VB = Microsoft.VisualBasic
Public Class frmExport
    ''' <summary>
    ''' Studies to export. A UBound of 0 means a single study, which switches the wording and
    ''' behaviour between one file and a directory.
    ''' </summary>
    Public studyForm() As frmStudy
    Public exportType As String
    Public isBatchExport As Boolean = False
    ''' <summary>
    ''' Path of the most recently saved file. After a batch only the last one is kept, and btnOpen
    ''' relies on it.
    ''' </summary>
    Dim filename As String
    ''' <summary>
    ''' Holds the dialog result converted to text. It compares numerically with 2, the value of
    ''' DialogResult.Cancel.
    ''' </summary>
    Dim response As String

    Private Sub frmExport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Select Case exportType
            Case ACCESS_EXPORT
                Me.Text = "Access Export"
            Case EXCEL_EXPORT
                Me.Text = "Excel Export"
            Case CSV_EXPORT
                Me.Text = "CSV Export"
        End Select

        ' More than one study produces several files, so the button opens their folder instead of
        ' a file.
        If (UBound(studyForm) > 0) Then
            Me.btnOpen.Text = "Open Directory"
        Else
            Me.btnOpen.Text = "Open File"
        End If
    End Sub

    Private Sub frmExport_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Stays disabled until at least one file has been written.
        Me.btnOpen.Enabled = False
        If UBound(studyForm) = 0 Then Me.lblCountProgress.Visible = False
        progressBar.Value = 0
        progressBar.Maximum = 0
        ' This Short index is shared by the progress-sizing loop here and by the Excel export loop
        ' below.
        Dim i As Short
        For i = 0 To UBound(studyForm)
            ' One progress step per visible cell, plus one per visible header for Excel. For
            ' example, 100 rows and 5 visible columns give 500 steps, or 505 for Excel.
            ' Visible columns are counted one by one: Mono's GetColumnCount(Visible) gives 0.
            progressBar.Maximum += studyForm(i).dgvStudy.Rows.Count * studyForm(i).dgvStudy.Columns.Cast(Of DataGridViewColumn).Count(Function(c) c.Visible)
            If exportType = EXCEL_EXPORT Then progressBar.Maximum += studyForm(i).dgvStudy.Columns.Cast(Of DataGridViewColumn).Count(Function(c) c.Visible)
        Next i
        System.Windows.Forms.Application.DoEvents()
        Select Case exportType
            Case ACCESS_EXPORT
                ' Create an Access file, write to it, and save it.
                ' Remember that a database is a catalog, which just 
                ' happens to have definitions for its tables. So, to
                ' create a new Access 2000 database from ADO.NET, add
                ' a reference to ADOX in your VB.NET project references.

                Dim column As Integer
                Dim row As Integer


                Dim studyIndex As Integer

                Dim strColumns As String
                For studyIndex = 0 To UBound(studyForm)
                    ' Shows which study is being exported, for example 2 of 3.
                    lblCountProgress.Text = (studyIndex + 1) & " of " & (UBound(studyForm) + 1)
                    SaveFileDialog.FileName = IO.Path.GetFileNameWithoutExtension(studyForm(studyIndex).fileOpenedFrom)
                    SaveFileDialog.Filter = "Access File (*.mdb)|*.mdb|All Files (*.*)|*.*"
                    response = SaveFileDialog.ShowDialog()
                    ' Cancelling any dialog closes the form and abandons this study and all
                    ' remaining ones. Files already written are left in place.
                    If response = 2 Then Me.Close() : Exit Sub
                    filename = SaveFileDialog.FileName

                    Dim objCnADO As New ADODB.Connection
                    Dim objCatalog As New ADOX.Catalog

                    Try
                        ' An existing file is replaced. A locked file raises IOException on
                        ' delete, which is caught below and ends the export.
                        If (IO.File.Exists(SaveFileDialog.FileName)) Then
                            IO.File.Delete(SaveFileDialog.FileName)
                        End If

                        ' ADOX creates the empty Jet database file. Its connection is closed at
                        ' once so the file is not held open when ADO and OleDb reopen it.
                        objCatalog.Create _
                           ("Provider=Microsoft.Jet.OLEDB.4.0;" & _
                            "Data Source=" & SaveFileDialog.FileName & ";")

                        CType(objCatalog.ActiveConnection, ADODB.Connection).Close()
                    Catch ioExc As IO.IOException
                        MsgBox("Can't access the selected file. Make sure the file isn't currently in use.")
                        Me.Close()
                        Exit Sub
                    End Try

                    objCnADO.ConnectionString = _
                        "Provider=Microsoft.Jet.OLEDB.4.0;" & _
                        "Data Source=" & SaveFileDialog.FileName

                    strColumns = ""
                    For column = 0 To studyForm(studyIndex).dgvStudy.ColumnCount - 1
                        If studyForm(studyIndex).dgvStudy.Columns(column).Visible Then
                            ' Each visible column becomes a text column named after the grid
                            ' column. The brackets allow names with spaces or reserved words.
                            strColumns += "[" & studyForm(studyIndex).dgvStudy.Columns(column).Name & "]" & " STRING NOT NULL,"
                        End If
                    Next column
                    ' Drops the trailing comma, so columns A and B give [A] STRING NOT NULL,[B]
                    ' STRING NOT NULL.
                    strColumns = VB.Left(strColumns, Len(strColumns) - 1)

                    objCnADO.Open()
                    ' Each database gets a single table, always named RACPro.
                    objCnADO.Execute("CREATE TABLE RACPro(" & _
                                     strColumns & ")")

                    objCnADO.Close()

                    objCnADO = Nothing

                    Dim sqlQuery As String
                    sqlQuery = ""
                    ' Adds one ? placeholder per visible column, so three visible columns give
                    ' INSERT INTO RACPro VALUES(?,?,?).
                    For column = 0 To studyForm(studyIndex).dgvStudy.ColumnCount - 1
                        If studyForm(studyIndex).dgvStudy.Columns(column).Visible Then
                            sqlQuery += "?,"
                        End If
                    Next column
                    sqlQuery = VB.Left(sqlQuery, Len(sqlQuery) - 1)
                    sqlQuery = "INSERT INTO RACPro VALUES(" & sqlQuery & ")"

                    For row = 0 To studyForm(studyIndex).dgvStudy.RowCount - 1

                        ' A fresh connection is opened and closed for every row.
                        Dim objConnection As New System.Data.OleDb.OleDbConnection _
                            ("Provider=Microsoft.Jet.OLEDB.4.0;data source=" & SaveFileDialog.FileName)

                        objConnection.Open()

                        Dim command As New System.Data.OleDb.OleDbCommand(sqlQuery, objConnection)
                        Try

                            command.CommandType = CommandType.Text

                            For column = 0 To studyForm(studyIndex).dgvStudy.ColumnCount - 1
                                If studyForm(studyIndex).dgvStudy.Columns(column).Visible Then

                                    ' OleDb binds ? placeholders by position and ignores the @p
                                    ' names. Values must therefore be added in the same
                                    ' visible-column order used for CREATE TABLE. Cell values are
                                    ' trimmed before insert.
                                    command.Parameters.Add("@p" & column + 1, _
                                                           OleDb.OleDbType.VarChar).Value = Trim(studyForm(studyIndex).dgvStudy.Item(column, row).Value)

                                    progressBar.Value += 1
                                    ' The percentage is truncated: 250 of 500 steps shows 50%, and
                                    ' 499 of 500 shows 99%.
                                    lblPercentProgress.Text = Int(100 * (progressBar.Value / progressBar.Maximum)) & "%"
                                    System.Windows.Forms.Application.DoEvents()
                                End If
                            Next column
                            command.ExecuteNonQuery()


                        Finally
                            command.Dispose()
                            ' The Finally block releases the command and connection even when the
                            ' insert fails. The exception still propagates out of the handler.
                            objConnection.Close()
                        End Try
                        objConnection = Nothing
                    Next row
                    btnOpen.Enabled = True
                Next studyIndex
            Case EXCEL_EXPORT
                Dim j As Integer
                Dim k As Integer
                For i = 0 To UBound(studyForm)
                    ' j serves both as the file-name suffix counter and as the column index, so it
                    ' is reset for each study.
                    j = 0
                    lblCountProgress.Text = i + 1 & " of " & (UBound(studyForm) + 1)
                    ' progPrefs decides whether the user picks each file name or the name is
                    ' generated beside the source file.
                    If progPrefs.promptFilenameDuringExport = True Then
                        SaveFileDialog.FileName = IO.Path.GetFileNameWithoutExtension(studyForm(i).fileOpenedFrom)
                        SaveFileDialog.Filter = "Excel File (*.xlsx)|*.xlsx|All Files (*.*)|*.*"
                        response = SaveFileDialog.ShowDialog()
                        If response = 2 Then Me.Close() : Exit Sub
                        filename = SaveFileDialog.FileName
                    Else
                        ' Without a prompt, the file goes next to the source with an .xlsx
                        ' extension.
                        filename = IO.Path.GetDirectoryName(studyForm(i).fileOpenedFrom) & "\" & IO.Path.GetFileNameWithoutExtension(studyForm(i).fileOpenedFrom) & ".xlsx"
                        Dim tmpFilename As String = filename
                        ' Adds " - 1", " - 2" and so on until the name is unused, e.g. "data -
                        ' 1.xlsx". The suffix is always built from the base name, so it never
                        ' stacks.
                        While File.Exists(tmpFilename) = True
                            j += 1
                            tmpFilename = IO.Path.GetDirectoryName(studyForm(i).fileOpenedFrom) & "\" & IO.Path.GetFileNameWithoutExtension(filename) & " - " & j & ".xlsx"
                        End While
                        filename = tmpFilename
                    End If
                    ' Create a new instance of a Spreadsheet
                    Dim fpSpread As New FarPoint.Win.Spread.FpSpread()

                    ' Create a new SpreadSheet instance
                    Dim sheet As New SheetView()

                    fpSpread = New FarPoint.Win.Spread.FpSpread
                    sheet.SheetName = "RACPro"
                    sheet.ColumnCount = studyForm(i).dgvStudy.Columns.Count
                    ' Row 0 holds the headers, so the data rows are shifted down by one.
                    sheet.RowCount = studyForm(i).dgvStudy.Rows.Count + 1
                    Dim virtColumn = 0
                    ' Headers go into consecutive sheet columns and hidden grid columns are
                    ' skipped, so grid column 3 may land in sheet column 1.
                    For j = 0 To studyForm(i).dgvStudy.ColumnCount - 1
                        If (studyForm(i).dgvStudy.Columns(j).Visible) Then
                            sheet.SetValue(0, virtColumn, studyForm(i).dgvStudy.Columns(j).HeaderText)
                            progressBar.Value += 1
                            lblPercentProgress.Text = Int(100 * (progressBar.Value / progressBar.Maximum)) & "%"
                            virtColumn = virtColumn + 1
                            System.Windows.Forms.Application.DoEvents()
                        End If
                    Next j

                    ' virtColumn2 is the sheet column for the current visible grid column.
                    ' virtColumn is reused as the row counter within that column, so grid row k is
                    ' written to sheet row k + 1.
                    Dim virtColumn2 = 0
                    For j = 0 To studyForm(i).dgvStudy.ColumnCount - 1
                        virtColumn = 0
                        If (studyForm(i).dgvStudy.Columns(j).Visible) Then
                            For k = 0 To studyForm(i).dgvStudy.RowCount - 1
                                sheet.SetValue(virtColumn + 1, virtColumn2, studyForm(i).dgvStudy.Item(j, k).Value)

                                ' Any numeric value, with or without a decimal point, gets a
                                ' NumberCellType so it is saved as a number rather than as text.
                                If IsNumeric(studyForm(i).dgvStudy.Item(j, k).Value) Then
                                    If InStr(CStr(studyForm(i).dgvStudy.Item(j, k).Value), ".") Then
                                        sheet.Cells(virtColumn + 1, virtColumn2).CellType = New NumberCellType()
                                    Else
                                        sheet.Cells(virtColumn + 1, virtColumn2).CellType = New NumberCellType()
                                    End If
                                End If
                                progressBar.Value += 1
                                lblPercentProgress.Text = Int(100 * (progressBar.Value / progressBar.Maximum)) & "%"
                                virtColumn = virtColumn + 1
                                System.Windows.Forms.Application.DoEvents()
                            Next
                            virtColumn2 = virtColumn2 + 1
                        End If

                    Next j
                    sheet.Protect = False
                    fpSpread.Sheets.Add(sheet)
                    ' Saves in the Office Open XML format, matching the .xlsx extension chosen
                    ' above.
                    fpSpread.SaveExcel(filename, ExcelSaveFlags.UseOOXMLFormat)
                    ' Refreshes the percentage after the save, which can take noticeable time on
                    ' large sheets.
                    lblPercentProgress.Text = Int(100 * (progressBar.Value / progressBar.Maximum)) & "%"
                    System.Windows.Forms.Application.DoEvents()
                    btnOpen.Enabled = True
                Next
        End Select
    End Sub

    Private Sub btnOpenFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpen.Click
        ' With one study, the saved file opens in its associated program. With several, the folder
        ' of the last saved file opens.
        If UBound(studyForm) = 0 Then
            Process.Start(filename)
        Else
            Process.Start(IO.Path.GetDirectoryName(filename))
        End If
    End Sub

End Class
