''' <summary>
''' Dialog that lets the user pick which visible study grid columns, survey summary lines, page
''' heading and margins go into a report, then builds it with the C1 preview library and either
''' prints or previews it. The caller fills the public and Friend fields (grid, survey details,
''' heading RTF, margins and any earlier column selection) before the form loads. Load copies these
''' into the controls and ticks list items from columnsToPrint. Print and Preview both run
''' printstudyNEW, which reads the controls back, rewrites columnsToPrint with the chosen column
''' Names, and renders a survey summary table followed by the data table. The four margin boxes
''' share one saved value, which is used to undo non-numeric entries.
''' </summary>
Public Class frmPrintSettings

    ''' <summary>
    ''' Source grid. Its visible columns fill the column list and its cell values become the printed
    ''' rows, so it must be set before the form loads.
    ''' </summary>
    Friend dgvStudyData As DataGridView
    Public studyForm As frmStudy
    Public surveyName As String
    Friend surveyStartDate As String
    Friend surveyStartTime As String
    Friend surveyOther As String
    Friend surveyStartLocation As String
    Friend surveyEndLocation As String
    Friend surveyDistanceSpeedUnits As String
    ''' <summary>
    ''' When True, the form shows only the name checkbox, relabelled Scheme Name, and the summary
    ''' table is not widened to the data table's width.
    ''' </summary>
    Friend surveyIsScheme As Boolean = False
    ''' <summary>
    ''' RTF loaded into the heading editor on load. The editor's current RTF, not this field,
    ''' becomes each page header.
    ''' </summary>
    Public reportHeading As String
    Public fileheading1 As String
    Public fileheading2 As String
    Public fileheading3 As String
    ''' <summary>
    ''' Margin values as text. They are shown in the margin boxes on load, and the box text gets
    ''' "in" appended when printing.
    ''' </summary>
    Public marginTop As String
    Public marginBottom As String
    Public marginLeft As String
    Public marginRight As String

    ''' <summary>
    ''' Column Names chosen for printing. Load reads it to restore ticks, and when it is Nothing
    ''' every listed column starts checked. Each print or preview rebuilds it.
    ''' </summary>
    Public columnsToPrint() As String

    Private columnWidths() As Short
    ''' <summary>
    ''' Text a margin box held when it was last clicked. All four boxes share this one value, so a
    ''' rejected entry reverts to the text of whichever box was clicked most recently.
    ''' </summary>
    Private originalText As String

    Private Sub btnPrint_Click(sender As System.Object, e As System.EventArgs) Handles btnPrint.Click
        printstudyNEW()
    End Sub

    Private Sub btnPreview_Click(sender As Object, e As EventArgs) Handles btnPreview.Click
        printstudyNEW(True)
    End Sub


    ''' <summary>
    ''' Builds a C1PrintDocument from the current control values: page margins from the four boxes,
    ''' the heading RTF as the page header, a page-number footer, then a two-column summary table
    ''' and the data table. Preview hands the finished document to the preview form; otherwise the
    ''' print dialog is shown.
    ''' </summary>
    Private Sub printstudyNEW(Optional ByVal preview As Boolean = False)

        Dim doc As New C1.C1Preview.C1PrintDocument
        Dim rowIndex As Short
        Dim colIndex, destColIndex As Short
        Dim tbl As New C1.C1Preview.RenderTable
        Dim i As Byte
        Dim columnsWidth As Single = 0.0

        doc.DefaultUnit = 2
        doc.Style.FontSize = 8


        'page margin formatting
        doc.PageLayout.PageSettings.TopMargin = txtmarginTop.Text & "in"
        ' Box text is used as-is with an inch suffix, so these lines depend on the Leave handlers
        ' having kept each box numeric.
        doc.PageLayout.PageSettings.BottomMargin = txtMarginBottom.Text & "in"
        doc.PageLayout.PageSettings.LeftMargin = txtMarginLeft.Text & "in"
        doc.PageLayout.PageSettings.RightMargin = txtMarginRight.Text & "in"

        'heading at top of page
        doc.PageLayout.PageHeader = New C1.C1Preview.RenderRichText(rtfHeadings.Rtf)
        doc.PageLayout.PageHeader.Style.Spacing.Bottom = ".15in"

        doc.PageLayout.PageFooter = New C1.C1Preview.RenderText("Page [PageNo] or [PageCount]", C1.C1Preview.AlignHorzEnum.Center)
        doc.PageLayout.PageFooter.Style.Spacing.Top = ".06in"

        tbl.Style.FlowAlign = C1.C1Preview.FlowAlignEnum.Center
        tbl.CellStyle.Borders.All = New C1.C1Preview.LineDef(".001", Color.Black)
        tbl.CellStyle.Padding = New C1.C1Preview.Offsets(".02")

        ' One row, two cells: survey name, date, time and Other on the left, locations and units
        ' on the right.
        Dim surveyTable As New C1.C1Preview.RenderTable 'Headers
        Dim leftHeading As String = ""
        Dim rightHeading As String = ""

        surveyTable.Style.FlowAlign = C1.C1Preview.FlowAlignEnum.Center
        surveyTable.Style.Spacing.Top = ".15in"
        surveyTable.Style.Spacing.Bottom = ".15in"
        surveyTable.Cols(0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Left
        surveyTable.Cols(1).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
        ' Each chosen line ends in vbCr so that the lines stack inside the cell.
        If chkSurveyName.Checked Then
            If surveyIsScheme Then
                leftHeading = leftHeading & "Scheme Name: " & surveyName & vbCr
            Else
                leftHeading = leftHeading & "Survey Name: " & surveyName & vbCr
            End If
        End If
        If chkStartDate.Checked Then
            leftHeading = leftHeading & "Start Date: " & surveyStartDate & vbCr
        End If
        If chkStartTime.Checked Then
            leftHeading = leftHeading & "Start Time: " & surveyStartTime & vbCr
        End If
        If chkOther.Checked Then
            leftHeading = leftHeading & """Other"": " & surveyOther & vbCr
        End If
        If chkStartLocation.Checked Then
            rightHeading = rightHeading & "Start Location: " & surveyStartLocation & vbCr
        End If
        If chkEndLocation.Checked Then
            rightHeading = rightHeading & "End Location: " & surveyEndLocation & vbCr
        End If
        If chkDistanceUnits.Checked Then
            rightHeading = rightHeading & "Distance/Speed Units: " & surveyDistanceSpeedUnits & vbCr
        End If

        ' Drops the final vbCr so the cell has no trailing blank line, e.g. "Start Date: X" & vbCr
        ' becomes "Start Date: X". The length test keeps an empty heading from reaching Left with
        ' a length of -1, which would throw.
        If Len(leftHeading) > 0 Then
            leftHeading = Microsoft.VisualBasic.Left(leftHeading, Len(leftHeading) - 1)
        End If
        If Len(rightHeading) > 0 Then
            rightHeading = Microsoft.VisualBasic.Left(rightHeading, Len(rightHeading) - 1)
        End If

        surveyTable.Cells(0, 0).Text = leftHeading
        surveyTable.Cells(0, 1).Text = rightHeading
        ' Sized to the list count, which equals the number of visible grid columns. Only the first
        ' destColIndex slots receive Names; when some columns are unticked, the rest stay Nothing.
        ReDim columnsToPrint(lstPrintColumns.Items.Count - 1)

        ' destColIndex starts at 0 and advances only for checked columns. Printed columns are
        ' therefore packed left in grid order, while colIndex keeps pointing at the source grid
        ' column.
        For colIndex = 0 To dgvStudyData.ColumnCount - 1
            If dgvStudyData.Columns(colIndex).Visible Then
                ' The list item is found by header text, so this lookup expects visible columns to
                ' have distinct header texts.
                i = lstPrintColumns.FindStringExact(dgvStudyData.Columns(colIndex).HeaderText)
                If lstPrintColumns.GetItemCheckState(i) = CheckState.Checked Then
                    columnsToPrint(destColIndex) = dgvStudyData.Columns(colIndex).Name
                    tbl.Cols(destColIndex).Stretch = 2
                    tbl.Cells(0, destColIndex).Text = getColumnTitle(dgvStudyData.Columns(colIndex).Name)
                    tbl.Cols(destColIndex).Width = getColumnWidth(dgvStudyData.Columns(colIndex).Name)
                    ' Running total of printed column widths. It sets the data table width and
                    ' chooses the page orientation below.
                    columnsWidth = columnsWidth + getColumnWidth(dgvStudyData.Columns(colIndex).Name)
                    tbl.Cols(destColIndex).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
                    tbl.Cols(destColIndex).Style.TextAlignVert = C1.C1Preview.AlignVertEnum.Center
                    'load values into the table
                    For rowIndex = 0 To dgvStudyData.RowCount - 1
                        ' Cells whose value is Nothing or DBNull (an event without an icon) stay blank.
                        If dgvStudyData.Item(colIndex, rowIndex).Value IsNot Nothing AndAlso Not IsDBNull(dgvStudyData.Item(colIndex, rowIndex).Value) Then
                            ' Icon values are converted to a Bitmap before being placed in the
                            ' cell. Any other image value is assigned as is. The column's type is
                            ' read, as Mono binds an Image column as text cells of type Object.
                            If dgvStudyData.Columns(colIndex).ValueType.Name = "Image" Then
                                ' Icon.GetType reads the type of this form's own Icon property, so
                                ' the test matches cell values of type System.Drawing.Icon.
                                If dgvStudyData.Item(colIndex, rowIndex).Value.GetType Is Icon.GetType Then 'With icon this was needed
                                    Dim bmp = CType(dgvStudyData.Item(colIndex, rowIndex).Value, System.Drawing.Icon).ToBitmap
                                    ' Data rows start at table row 1 because row 0 holds the
                                    ' column titles.
                                    tbl.Cells(rowIndex + 1, destColIndex).Image = bmp
                                Else 'With Bitmap got rid of icon type completely 
                                    tbl.Cells(rowIndex + 1, destColIndex).Image = dgvStudyData.Item(colIndex, rowIndex).Value
                                End If
                            Else
                                ' Non-image values reach Text through implicit conversion to
                                ' String.
                                tbl.Cells(rowIndex + 1, destColIndex).Text = dgvStudyData.Item(colIndex, rowIndex).Value
                            End If
                        End If
                    Next
                    destColIndex = destColIndex + 1
                End If
            End If
        Next

        ' Example: EventNum, EventDesc, Comment, IntDist, TotalDist, DMIClock, ElapsedTime and
        ' Speed sum to 6.6, which stays portrait. Adding Latitude (0.85) makes 7.45, which
        ' switches to landscape.
        If columnsWidth > 7 Then
            doc.PageLayout.PageSettings.Landscape = True
        Else
            doc.PageLayout.PageSettings.Landscape = False
        End If
        ' In scheme mode the summary table keeps its own width instead of matching the data table.
        If surveyIsScheme = False Then
            surveyTable.Width = columnsWidth
        End If

        tbl.Width = columnsWidth
        ' Both tables are rendered between StartDoc and EndDoc, with the summary first so that it
        ' sits above the data.
        doc.StartDoc()
        doc.RenderBlock(surveyTable) 'table
        doc.RenderBlock(tbl) 'table
        doc.EndDoc()
        If preview Then
            Dim previewform As New frmPrintPreviewNEW
            previewform.documentToPreview = doc
            previewform.ShowDialog()
        Else
            doc.PrintDialog()
        End If
    End Sub

    ''' <summary>
    ''' Width for a printed column, looked up by grid Name and given in the document's default unit.
    ''' Any name not listed, including the RAW columns, gets 0.25.
    ''' </summary>
    Private Function getColumnWidth(ByVal columnName As String) As Single
        Select Case columnName
            Case "EventNum"
                getColumnWidth = 0.5
            Case "EventCode"
                getColumnWidth = 0.4
            Case "EventDesc"
                getColumnWidth = 1.5
            Case "Comment"
                getColumnWidth = 1.5
            Case "IntDist"
                getColumnWidth = 0.6
            Case "TotalDist"
                getColumnWidth = 0.6
            Case "DMIClock"
                getColumnWidth = 0.65
            Case "ElapsedTime"
                getColumnWidth = 0.8
            Case "Speed"
                getColumnWidth = 0.45
            Case "Latitude"
                getColumnWidth = 0.85
            Case "Longitude"
                getColumnWidth = 0.85
            Case "HDOP"
                getColumnWidth = 0.4
            Case "Fix"
                getColumnWidth = 0.3
            Case "Sats"
                getColumnWidth = 0.3
            Case "EventIcon"
                getColumnWidth = 0.3
            Case Else
                getColumnWidth = 0.25
        End Select
    End Function

    ''' <summary>
    ''' Title per grid column Name, printed and shown in the study grid. Unlisted names keep the
    ''' Name itself.
    ''' </summary>
    Friend Shared Function getColumnTitle(ByVal columnName As String) As String

        ' The RAW names map to themselves, as does Case Else, so only the display columns with
        ' spaced titles actually change.
        Select Case columnName
            Case "ID"
                getColumnTitle = "ID"
            Case "EventNum"
                getColumnTitle = "Event #"
            Case "EventCode"
                getColumnTitle = "Event Code"
            Case "EventDesc"
                getColumnTitle = "Event Description"
            Case "Comment"
                getColumnTitle = "Comment"
            Case "IntDistRAW"
                getColumnTitle = "IntDistRAW"
            Case "IntDist"
                getColumnTitle = "Interval Distance"
            Case "TotalDistRAW"
                getColumnTitle = "TotalDistRAW"
            Case "TotalDist"
                getColumnTitle = "Total Distance"
            Case "DMIClock"
                getColumnTitle = "DMI Clock"
            Case "ElapsedTimeRAW"
                getColumnTitle = "ElapsedTimeRAW"
            Case "ElapsedTime"
                getColumnTitle = "Elapsed Time"
            Case "SpeedRAW"
                getColumnTitle = "SpeedRAW"
            Case "Speed"
                getColumnTitle = "Speed"
            Case "LatRAW"
                getColumnTitle = "LatRAW"
            Case "Latitude"
                getColumnTitle = "Latitude"
            Case "LatDirRAW"
                getColumnTitle = "LatDirRAW"
            Case "LongRAW"
                getColumnTitle = "LongRAW"
            Case "Longitude"
                getColumnTitle = "Longitude"
            Case "LongDirRAW"
                getColumnTitle = "LongDirRAW"
            Case "HDOP"
                getColumnTitle = "HDOP"
            Case "Fix"
                getColumnTitle = "Fix"
            Case "Sats"
                getColumnTitle = "Sats"
            Case "EventIcon"
                getColumnTitle = "Icon"
            Case Else
                getColumnTitle = columnName
        End Select

    End Function

    ''' <summary>
    ''' Counts visible columns of the study form's own grid, not dgvStudyData, so studyForm must be
    ''' set before this is called.
    ''' </summary>
    Private Function getVisibleColumns() As Short
        Dim i, boundCount As Short
        For i = 0 To studyForm.dgvStudy.ColumnCount - 1
            If studyForm.dgvStudy.Columns(i).Visible = True Then
                boundCount = boundCount + 1
            End If
        Next
        getVisibleColumns = boundCount
    End Function

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmPrintSettings_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    ''' <summary>
    ''' Escape closes the form the same way as the close button does.
    ''' </summary>
    Private Sub frmPrintSettings_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Prepares the controls from the fields the caller set: scheme-mode checkboxes first, then the
    ''' column list and its ticks, then the heading and margins.
    ''' </summary>
    Private Sub frmPrintSettings_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Dim colCount, selectedColCount As Short
        Dim count As Short
        Dim item As String

        ' Hidden summary checkboxes are also unchecked, so their lines can never reach the printed
        ' summary in scheme mode.
        If surveyIsScheme Then
            chkSurveyName.Text = "Scheme Name"
            chkStartDate.Checked = False
            chkStartDate.Visible = False
            chkStartTime.Checked = False
            chkStartTime.Visible = False
            chkOther.Checked = False
            chkOther.Visible = False
            chkStartLocation.Checked = False
            chkStartLocation.Visible = False
            chkEndLocation.Checked = False
            chkEndLocation.Visible = False
            chkDistanceUnits.Checked = False
            chkDistanceUnits.Visible = False
        End If

        lstPrintColumns.Items.Clear()


        ' Only visible grid columns are listed, unchecked at first and in grid order, which is the
        ' same order printstudyNEW walks.
        For colCount = 0 To dgvStudyData.ColumnCount - 1
            If dgvStudyData.Columns(colCount).Visible Then
                lstPrintColumns.Items.Add(dgvStudyData.Columns(colCount).HeaderText, False)
                selectedColCount = selectedColCount + 1
            End If
        Next
        ' Height is 16 per listed column, e.g. 10 visible columns gives 160, so the list grows
        ' with the column count.
        lstPrintColumns.Size = New System.Drawing.Size(lstPrintColumns.Size.Width, (16 * selectedColCount))
        item = ""
        ' For each list item, every saved Name is turned into its current header text by scanning
        ' the grid, and the item is checked on the first header match. With no saved selection,
        ' every item is checked.
        For colCount = 0 To lstPrintColumns.Items.Count - 1
            If columnsToPrint IsNot Nothing Then
                For selectedColCount = 0 To UBound(columnsToPrint)
                    For count = 0 To dgvStudyData.ColumnCount - 1
                        If dgvStudyData.Columns(count).Name = columnsToPrint(selectedColCount) Then
                            item = dgvStudyData.Columns(count).HeaderText
                        End If
                    Next
                    If lstPrintColumns.Items(colCount) = item Then
                        lstPrintColumns.SetItemChecked(colCount, True)
                        Exit For
                    End If
                Next
            Else
                lstPrintColumns.SetItemChecked(colCount, True)
            End If
        Next

        rtfHeadings.Rtf = reportHeading
        txtmarginTop.Text = marginTop
        txtMarginBottom.Text = marginBottom
        txtMarginLeft.Text = marginLeft
        txtMarginRight.Text = marginRight
    End Sub

    ''' <summary>
    ''' Resets the heading and all four margins from program preferences, whereas btnRestoreDefault
    ''' resets only the heading.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        rtfHeadings.Rtf = progPrefs.defaultHeading
        txtmarginTop.Text = progPrefs.marginTop
        txtMarginBottom.Text = progPrefs.marginBottom
        txtMarginLeft.Text = progPrefs.marginLeft
        txtMarginRight.Text = progPrefs.marginRight
    End Sub

    ''' <summary>
    ''' True when sentText equals one of the first list-count entries of columnsToPrint, stopping at
    ''' the first match. It returns False when the list is empty.
    ''' </summary>
    Private Function shouldPrintColumn(ByVal sentText As String) As Boolean
        Dim i As Short

        For i = 0 To lstPrintColumns.Items.Count - 1
            If columnsToPrint(i) = sentText Then
                shouldPrintColumn = True
                Exit For
            Else
                shouldPrintColumn = False
            End If
        Next
    End Function
    ''' <summary>
    ''' Rejects non-numeric text by restoring originalText, the value captured by the last click on
    ''' any margin box.
    ''' </summary>
    Private Sub txtMarginLeft_Leave(sender As System.Object, e As System.EventArgs) Handles txtMarginLeft.Leave
        If Not IsNumeric(txtMarginLeft.Text) Then
            txtMarginLeft.Text = originalText
            MsgBox("Invalid value.")
        End If
    End Sub

    ''' <summary>
    ''' Saves the box text before editing so that Leave can revert it.
    ''' </summary>
    Private Sub txtMarginLeft_MouseClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles txtMarginLeft.MouseClick
        originalText = txtMarginLeft.Text
    End Sub

    ''' <summary>
    ''' Same check as the left margin box, reverting to the shared originalText.
    ''' </summary>
    Private Sub txtmarginTop_Leave(sender As System.Object, e As System.EventArgs) Handles txtmarginTop.Leave
        If Not IsNumeric(txtmarginTop.Text) Then
            txtmarginTop.Text = originalText
            MsgBox("Invalid value.")
        End If
    End Sub

    ''' <summary>
    ''' Captures the top margin text for a possible revert.
    ''' </summary>
    Private Sub txtmarginTop_MouseClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles txtmarginTop.MouseClick
        originalText = txtmarginTop.Text
    End Sub

    ''' <summary>
    ''' Same non-numeric check for the right margin box.
    ''' </summary>
    Private Sub txtMarginRight_Leave(sender As System.Object, e As System.EventArgs) Handles txtMarginRight.Leave
        If Not IsNumeric(txtMarginRight.Text) Then
            txtMarginRight.Text = originalText
            MsgBox("Invalid value.")
        End If
    End Sub

    Private Sub txtMarginRight_MouseClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles txtMarginRight.MouseClick
        originalText = txtMarginRight.Text
    End Sub

    ''' <summary>
    ''' Same non-numeric check for the bottom margin box.
    ''' </summary>
    Private Sub txtMarginBottom_Leave(sender As System.Object, e As System.EventArgs) Handles txtMarginBottom.Leave
        If Not IsNumeric(txtMarginBottom.Text) Then
            txtMarginBottom.Text = originalText
            MsgBox("Invalid value.")
        End If
    End Sub

    Private Sub txtMarginBottom_MouseClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles txtMarginBottom.MouseClick
        originalText = txtMarginBottom.Text
    End Sub

    ''' <summary>
    ''' Restores only the heading RTF from program preferences; the margins are left unchanged.
    ''' </summary>
    Private Sub btnRestoreDefault_Click(sender As System.Object, e As System.EventArgs) Handles btnRestoreDefault.Click
        rtfHeadings.Rtf = progPrefs.defaultHeading
    End Sub

End Class
