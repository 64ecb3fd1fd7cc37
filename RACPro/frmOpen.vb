Imports System.IO

''' <summary>
''' Lists the survey files of the folder chosen in the shell tree and either opens or exports the
''' selected rows, or, when IsMerge is set, collects two RACPro files in dgvMerge and hands their
''' paths to frmMergeSelection.
''' </summary>
Public Class frmOpen

    Private Const RACPRO_FILTER As String = "RACPro (*.rac)"
    Private Const WINRAC_PLUS_FILTER As String = "WinRAC Plus (*.wrp)"
    Private Const TEMP_FILES_FILTER As String = "Temporary Files (*.tmp)"
    Private Const ALL_FILES_FILTER As String = "All Compatible Files (*.rac, *.wrp, *.tmp)"

    Private gridMouseDownTime As Date
    Private appInfo As modWinRacDeclares.appInfo
    Private prefs As modWinRacDeclares.Preferences
    Private header As modWinRacDeclares.SurveyDataHeader
    Private surveyData As modWinRacDeclares.SurveyEventData
    Private _IsMerge As Boolean


    Public Property IsMerge() As Boolean
        Get
            Return Me._IsMerge
        End Get
        Set(ByVal Value As Boolean)
            Me._IsMerge = Value
        End Set
    End Property

    Public Property isFormLoaded() As Boolean
        Get
            Return Me._isFormLoaded
        End Get
        Set(ByVal Value As Boolean)
            Me._isFormLoaded = Value
        End Set
    End Property

    Private _isFormLoaded As Boolean = False

    Private newRacFile As Color = Color.White
    Private winRacFile As Color = Color.SkyBlue
    Private badRacFile As Color = Color.Red
    Private newRacFileOutdated As Color = Color.Goldenrod

    Private currentDirectory As String

    ''' <summary>
    ''' IsMerge is only read in Load and setupForm, so it has to be set here, before the form is
    ''' shown; changing it later does not redo the layout.
    ''' </summary>
    Public Sub New(Optional ByVal merging As Boolean = False)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        IsMerge = merging

    End Sub

    ''' <summary>
    ''' Event order matters here: setting cboSelectFileType.Text raises SelectedIndexChanged, which
    ''' does nothing until isFormLoaded is set at the end. Setting SelectedPath raises AfterSelect,
    ''' which fills the grid.
    ''' </summary>
    Private Sub Open_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Write "Open" or "Merge" on the title bar.
        If Not IsMerge Then
            Me.Text = "Open"
            setupForm()
            grpMerge.Visible = False
            ' Puts back the full designer height, since merge mode shrinks the grid to make room
            ' for grpMerge.
            dgvFiles.Height = 494
        Else
            Me.Text = "Merge"
            grpMerge.Visible = True
        End If

        cboSelectFileType.Items.Add(RACPRO_FILTER)
        cboSelectFileType.Items.Add(WINRAC_PLUS_FILTER)
        cboSelectFileType.Items.Add(TEMP_FILES_FILTER)
        cboSelectFileType.Items.Add(ALL_FILES_FILTER)
        cboSelectFileType.Text = RACPRO_FILTER

        ShellTreeView1.ClearRoots()
        ' Add the root folders to the tree.
        ShellTreeView1.AddRoot(CType(-1, Jam.Shell.ShellFolder))
        ShellTreeView1.AddRoot(CType(0, Jam.Shell.ShellFolder))
        ShellTreeView1.Nodes(0).Expand()
        ShellTreeView1.ItemHeight = 20

        setupForm()

        ' An empty lastOpenDirectory falls back to the default data directory from the
        ' preferences.
        If lastOpenDirectory = "" Then
            ShellTreeView1.SelectedPath = progPrefs.dataDir
        Else
            ShellTreeView1.SelectedPath = lastOpenDirectory
        End If

        isFormLoaded = True

    End Sub


    ''' <summary>
    ''' This fires only because KeyPreview is True in the designer; otherwise the focused grid or
    ''' tree would take the key.
    ''' </summary>
    Private Sub frmOpen_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        ' close form if escape key is pressed.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If

    End Sub


    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click

        ' Hide this form
        Me.Hide()

    End Sub


    Public Sub setupForm()

        ' Clear all columns from the grid and then add them back in.
        dgvFiles.Columns.Clear()

        ' Set the header alignment
        dgvFiles.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        ' Add the columns
        dgvFiles.Columns.Add("Filename", "Filename")
        dgvFiles.Columns.Add("SurveyName", "Survey Name")
        dgvFiles.Columns.Add("SurveyDate", "Survey Date")
        dgvFiles.Columns.Add("DateModified", "Date Modified")
        dgvFiles.Columns.Add("Heading1", "Heading 1")
        dgvFiles.Columns.Add("StartLocation", "Start Location")
        dgvFiles.Columns.Add("EndLocation", "End Location")
        dgvFiles.Columns.Add("FilePath", "File Path")

        ' Hide "Heading 1" and "FilePath" columns
        dgvFiles.Columns("Heading1").Visible = False
        dgvFiles.Columns("FilePath").Visible = False

        ' Select takes Export's place, since setupForm shows only one of the two in each mode.
        btnSelect.Location = btnExport.Location

        If IsMerge Then
            ' Clear all columns from the grid and then add them back in.
            dgvMerge.Columns.Clear()

            ' Set the header alignment
            dgvMerge.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            ' Add the columns
            dgvMerge.Columns.Add("Filename", "Filename")
            dgvMerge.Columns.Add("SurveyName", "Survey Name")
            dgvMerge.Columns.Add("SurveyDate", "Survey Date")
            dgvMerge.Columns.Add("DateModified", "Date Modified")
            dgvMerge.Columns.Add("Heading1", "Heading 1")
            dgvMerge.Columns.Add("StartLocation", "Start Location")
            dgvMerge.Columns.Add("EndLocation", "End Location")
            dgvMerge.Columns.Add("FilePath", "File Path")

            ' Hide "Heading 1" and "FilePath" columns
            dgvMerge.Columns("Heading1").Visible = False
            dgvMerge.Columns("FilePath").Visible = False

            ' With the designer values this is 12 + 384 - 28 = 368, so the grid ends at 380, just
            ' above grpMerge at 384.
            dgvFiles.Height = dgvFiles.Top + grpMerge.Top - 28

            ' Set text of buttons
            btnSelect.Visible = True
            btnOpenOrMerge.Text = "&Merge"
            ' btnSelect enables Merge once two files are listed.
            btnOpenOrMerge.Enabled = False
            btnExport.Visible = False

            ' With the designer values this is 809 - 299 - 6 = 504. refreshFiles shortens the path
            ' to fit this width.
            lblDir.Width = btnOpenOrMerge.Left - lblDir.Left - 6
        Else
            btnSelect.Visible = False
            btnOpenOrMerge.Text = "&Open"
            btnExport.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Adds exactly one row per listed file before reading it. Every cell write uses Rows.Count -
    ''' 1, so each write lands on the row just added. A file that throws while being read keeps a
    ''' hidden row instead of being removed.
    ''' </summary>
    Private Sub refreshFiles(ByVal dirPath As String)

        ' This subroutine populates the dvgFiles DataGridView with the relevant files from the selected directory.'

        Dim filenames() As String
        Dim filename As String
        Dim slashPos As Short
        Dim appInfo As RACPro.modWinRacDeclares.appInfo
        Dim prefs As RACPro.modWinRacDeclares.Preferences
        Dim surveyHeader As RACPro.modWinRacDeclares.SurveyDataHeader
        Dim bwSurveyData As RACPro.modWinRacDeclares.SurveyDataHeader

        currentDirectory = dirPath

        ' truncate the directory to fit in the label
        Dim dirTruncated As String
        Dim screenGraphic As System.Drawing.Graphics
        screenGraphic = Me.CreateGraphics()
        Dim dirSize As SizeF
        dirTruncated = dirPath

        dirSize = screenGraphic.MeasureString(dirTruncated, Me.Font)
        ' Each pass drops everything up to and including the first backslash, for example
        ' "C:\Data\Surveys" becomes "Data\Surveys", until the measured text fits lblDir or no
        ' backslash is left.
        Do While dirSize.ToSize.Width > lblDir.Width AndAlso InStr(dirTruncated, "\") > 0
            slashPos = InStr(dirTruncated, "\")
            dirTruncated = Microsoft.VisualBasic.Right(dirTruncated, Len(dirTruncated) - slashPos)
            dirSize = screenGraphic.MeasureString(dirTruncated, Me.Font)
        Loop
        screenGraphic.Dispose()
        ' slashPos stays 0 when the loop never ran, so only a shortened path gets the "...\"
        ' prefix.
        If slashPos Then
            lblDir.Text = "...\" & dirTruncated
        Else
            lblDir.Text = dirTruncated
        End If

        ' Heading 1 is hidden again on every refresh and shown only once a WinRAC Plus header has
        ' been read, since RACPro rows leave it blank.
        dgvFiles.Columns("Heading1").Visible = False

        ' Clear selected DataGridView
        dgvFiles.Rows.Clear()

        filenames = Nothing
        ' Get all the filenames based on the filter selected
        Select Case cboSelectFileType.Text
            Case RACPRO_FILTER
                ' getFilesAnyCase matches extensions without regard to case.
                filenames = getFilesAnyCase(dirPath, "*.RAC")
            Case WINRAC_PLUS_FILTER
                filenames = getFilesAnyCase(dirPath, "*.WRP")

            Case TEMP_FILES_FILTER
                filenames = getFilesAnyCase(dirPath, "*.TMP")
            ' The combined list keeps the order .rac, then .wrp, then .tmp files; within each
            ' group the order is whatever GetFiles returns.
            Case ALL_FILES_FILTER
                Dim fileNamesList As New List(Of String)
                Dim racFileNames() As String = getFilesAnyCase(dirPath, "*.RAC")
                Dim wrpFileNames() As String = getFilesAnyCase(dirPath, "*.WRP")
                Dim tmpFileNames() As String = getFilesAnyCase(dirPath, "*.TMP")
                fileNamesList.AddRange(racFileNames)
                fileNamesList.AddRange(wrpFileNames)
                fileNamesList.AddRange(tmpFileNames)
                filenames = fileNamesList.ToArray()
        End Select

        If Not IsNothing(filenames) Then

            ' Loop through files and add info to the grid
            For Each filename In filenames
                Select Case LCase$(Path.GetExtension(filename))
                    Case ".wrp"

                        Try
                            ' Add a new row to the dgvFiles datagridview for each WinRACPlus file
                            dgvFiles.Rows.Add()

                            ' An empty WinRAC Plus file is shown red, with its full path in Survey
                            ' Name. No FilePath is stored for it, and no header is read.
                            If My.Computer.FileSystem.GetFileInfo(filename).Length = 0 Then
                                dgvFiles("SurveyName", dgvFiles.Rows.Count - 1).Value = filename
                                dgvFiles.Rows(dgvFiles.RowCount - 1).DefaultCellStyle.BackColor = badRacFile

                            Else
                                Using reader As New BinaryReader(File.Open(filename, FileMode.Open, FileAccess.Read, FileShare.ReadWrite))

                                    ' Save the file path in the Datagrid view.
                                    dgvFiles("FilePath", dgvFiles.Rows.Count - 1).Value = filename

                                    ' Just read the appInfo
                                    appInfo = getWinRacAppInfo(reader)

                                    ' Skip over the prefs
                                    prefs = getWinRacPrefs(reader)

                                    ' Read in the header information
                                    surveyHeader = getWinRacSurveyDataHeader(reader)


                                    bwSurveyData = surveyHeader

                                    reader.Close()
                                End Using

                                dgvFiles("Filename", dgvFiles.Rows.Count - 1).Value = Path.GetFileName(filename)

                                ' For WinRAC Plus files the survey name is the file name without
                                ' its extension, not a field from the header.
                                dgvFiles("SurveyName", dgvFiles.Rows.Count - 1).Value = Path.GetFileNameWithoutExtension(filename)
                                dgvFiles("SurveyDate", dgvFiles.Rows.Count - 1).Value = Format(bwSurveyData.StartDate, "MM/dd/yyyy")

                                ' 12/30/1899 is the OLE Automation zero date, so it is shown as
                                ' blank rather than as a date.
                                If bwSurveyData.DateModified.Date = #12/30/1899# Then
                                    dgvFiles("DateModified", dgvFiles.Rows.Count - 1).Value = ""
                                Else
                                    dgvFiles("DateModified", dgvFiles.Rows.Count - 1).Value = Format(bwSurveyData.DateModified, "MM/dd/yyyy")
                                End If

                                dgvFiles("Heading1", dgvFiles.Rows.Count - 1).Value = Trim$(bwSurveyData.Heading1)
                                dgvFiles("StartLocation", dgvFiles.Rows.Count - 1).Value = Trim$(bwSurveyData.Heading2)
                                dgvFiles("EndLocation", dgvFiles.Rows.Count - 1).Value = Trim$(bwSurveyData.Heading3)

                                dgvFiles.Columns("Heading1").Visible = True

                            End If

                        Catch

                            dgvFiles.Rows(dgvFiles.Rows.Count - 1).Visible = False

                        End Try


                    Case ".rac"

                        Try

                            ' Add a new row to the dgvFiles datagridview for each RACPro file
                            dgvFiles.Rows.Add()

                            Using reader As New BinaryReader(File.Open(filename, FileMode.Open, FileAccess.Read, FileShare.ReadWrite))

                                ' Save the Filename in the Datagrid view.
                                dgvFiles("FilePath", dgvFiles.Rows.Count - 1).Value = filename

                                ' Reset for each file. A nonzero count after the header reads marks
                                ' the row in the outdated colour.
                                openErrors = 0

                                ' Read in the application information
                                Dim appHistory As RACPro.modNewRacDeclares.appInfo = getNewRacFormatAppInfo(reader)

                                ' Skip over the prefs
                                Dim filePrefs As RACPro.modNewRacDeclares.FilePreferences = getNewRacFormatLocalPrefs(reader)

                                ' Read in the header information
                                Dim header As RACPro.modNewRacDeclares.SurveyDataHeader = getNewRacformatSurveyDataHeader(reader)

                                ' Skip to the survey data headers
                                getSurveyDataStart(reader)

                                reader.Close()

                                If openErrors > 0 Then
                                    dgvFiles.Rows(dgvFiles.RowCount - 1).DefaultCellStyle.BackColor = newRacFileOutdated
                                End If

                                dgvFiles("Filename", dgvFiles.Rows.Count - 1).Value = Path.GetFileName(filename)
                                dgvFiles("SurveyName", dgvFiles.Rows.Count - 1).Value = header.SurveyName
                                dgvFiles("SurveyDate", dgvFiles.Rows.Count - 1).Value = Format(header.StartDate, "MM/dd/yyyy")
                                dgvFiles("DateModified", dgvFiles.Rows.Count - 1).Value = Format(header.DateModified, "MM/dd/yyyy")
                                dgvFiles("Heading1", dgvFiles.Rows.Count - 1).Value = ""
                                dgvFiles("StartLocation", dgvFiles.Rows.Count - 1).Value = header.startLocation
                                dgvFiles("EndLocation", dgvFiles.Rows.Count - 1).Value = header.endLocation
                            End Using

                        Catch ex As Exception
                            dgvFiles.Rows(dgvFiles.Rows.Count - 1).Visible = False
                        End Try

                    ' Temporary files only get a name and a path; no header is read, so their
                    ' survey columns stay empty.
                    Case ".tmp"
                        ' Add a new row to the dgvFiles datagridview for each temp file
                        dgvFiles.Rows.Add()

                        ' Save the Filename in the Datagrid view.
                        dgvFiles("FilePath", dgvFiles.Rows.Count - 1).Value = filename

                        dgvFiles("Filename", dgvFiles.Rows.Count - 1).Value = Path.GetFileName(filename)

                End Select
            Next

        End If

        dgvFiles.RowTemplate.DefaultCellStyle.BackColor = Color.White

    End Sub

    ''' <summary>
    ''' The folder's files whose extension is the pattern's ("*.RAC"), in any case, as GetFiles
    ''' matches them on Windows; Mono's GetFiles matches the pattern's case exactly.
    ''' </summary>
    Private Function getFilesAnyCase(ByVal dirPath As String, ByVal pattern As String) As String()
        Return System.IO.Directory.GetFiles(dirPath).Where(Function(f) f.EndsWith(pattern.Substring(1), StringComparison.OrdinalIgnoreCase)).ToArray()
    End Function

    ''' <summary>
    ''' RowIndex -1 is the column header row. In merge mode a double-click adds the row to the merge
    ''' list instead of opening it.
    ''' </summary>
    Private Sub DataGridView_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvFiles.CellDoubleClick

        If e.RowIndex <> -1 Then

            ' Get the number of open windows
            Dim windowsCount As Integer = frmMainMDI.MdiChildren.Count

            If Not IsMerge Then
                ' Open file(s). If the file opened without any errors then the open file window will be closed
                openFiles()
                ' Check to see if the number of windows matches the number of windows before the open files call.
                ' If not then an error has occured.
                If windowsCount <> frmMainMDI.MdiChildren.Count Then
                    Me.Close()
                End If
            Else
                btnSelect_Click(Nothing, Nothing)
            End If

        End If

    End Sub

    Private Sub lblDir_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblDir.LinkClicked


        ' Determine whether the user clicked the left or right mouse button.
        ' If the left mouse button was clicked open the current directory
        ' in Windows Explorer.  If the right mouse button was clicked display
        ' a popup menu.'
        Dim i As Short

        Select Case e.Button

            Case System.Windows.Forms.MouseButtons.Left

                For i = 0 To dgvFiles.Columns.Count - 1
                    If dgvFiles.Columns(i).Visible Then
                    End If
                Next i

                ' A left click opens the listed folder in Windows Explorer; a right click offers
                ' to save it as a default directory.
                System.Diagnostics.Process.Start(currentDirectory)

            Case System.Windows.Forms.MouseButtons.Right


                ContextMenu1.Show(lblDir, lblDir.PointToClient(Cursor.Position))

        End Select

    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click


        ' Written to the settings file straight away, not when the form closes.
        progPrefs.dataDir = currentDirectory
        XMLSettingsWriteAll()

    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click

        progPrefs.schemesDir = currentDirectory
        XMLSettingsWriteAll()

    End Sub

    Private Sub OpenDataFileToolStripMenuItem_Click(sender As Object, e As EventArgs)

        openFiles()

    End Sub



    Private Sub excelExport(Optional ByVal exportTracking As Boolean = False)

        ' This subroutine handles the Microsoft excel file format segment of
        ' the ExportFile method.  The information in the file is broken up into
        ' two streams and written into two different excel sheets.'

        ' Declare local variables    
        Dim fileCount As Short
        Dim totalSelectedFiles() As frmStudy

        ReDim totalSelectedFiles(dgvFiles.Rows.GetRowCount(DataGridViewElementStates.Selected) - 1)

        ReDim frmExport.studyForm(dgvFiles.Rows.GetRowCount(DataGridViewElementStates.Selected) - 1)

        ' Open all the files
        For fileCount = 0 To dgvFiles.Rows.GetRowCount(DataGridViewElementStates.Selected) - 1 ' Multiselect requires a counter

            Dim openedFiles() As frmStudy = clsIoRoutines.openFiles(dgvFiles("FilePath", dgvFiles.SelectedRows(fileCount).Index).Value, True)
            Array.Copy(openedFiles, 0, totalSelectedFiles, totalSelectedFiles.Length - 1, openedFiles.Length)

            If exportTracking Then
                totalSelectedFiles(fileCount).chkShowGPSEvents.Checked = True
            End If
        Next

        frmExport.studyForm = totalSelectedFiles
        frmExport.exportType = FILE_FORMAT.EXCEL_XLS

        frmExport.ShowDialog()
    End Sub

    ''' <summary>
    ''' Opens every selected file and sends all the resulting study forms to frmExport. One selected
    ''' path can give several forms. Example: selections that open 1 and then 2 forms give an array
    ''' of 3, filled at offsets 0 and 1.
    ''' </summary>
    Private Sub export(exportType As Byte, Optional ByVal exportTracking As Boolean = False)

        ' This subroutine opens the selected files and passes them to the
        ' export form in the requested file format.'
        ' Declare local variables
        Dim fileCount As Short
        Dim openedFiles() As frmStudy
        Dim ndx As Short
        Dim totalSelectedFiles() As frmStudy = Nothing


        ReDim frmExport.studyForm(dgvFiles.Rows.GetRowCount(DataGridViewElementStates.Selected) - 1)

        ' Open all the files 
        ndx = 0
        For fileCount = 0 To dgvFiles.Rows.GetRowCount(DataGridViewElementStates.Selected) - 1 ' Multiselect requires a counter
            openedFiles = clsIoRoutines.openFiles(dgvFiles("FilePath", dgvFiles.SelectedRows(fileCount).Index).Value, True)

            ' The array grows by the number of forms each file opened, and ndx tracks where the
            ' next block is copied.
            If totalSelectedFiles Is Nothing Then
                ReDim totalSelectedFiles(openedFiles.Length - 1)
            Else
                ReDim Preserve totalSelectedFiles(totalSelectedFiles.Length - 1 + openedFiles.Length)
            End If

            Array.Copy(openedFiles, 0, totalSelectedFiles, ndx, openedFiles.Length)
            ndx += openedFiles.Length


        Next

        If totalSelectedFiles Is Nothing Then Exit Sub

        For fileCount = 0 To totalSelectedFiles.Length - 1
            ' Without tracking the GPS events box is left as each study opened it; it is not
            ' cleared.
            If exportTracking Then
                totalSelectedFiles(fileCount).chkShowGPSEvents.Checked = True
            End If
        Next

        frmExport.studyForm = totalSelectedFiles
        frmExport.exportType = exportType

        frmExport.ShowDialog()

    End Sub

    Private Sub accessExport()

        ' This subroutine handles the Microsoft Access file format segment of
        ' the ExportFile method.  The information in the file is broken up into
        ' two streams and written into two different tables.'
        ' Declare local variables
        Dim fileCount As Short
        Dim totalSelectedFiles() As frmStudy

        ReDim totalSelectedFiles(dgvFiles.Rows.GetRowCount(DataGridViewElementStates.Selected) - 1)

        ReDim frmExport.studyForm(dgvFiles.Rows.GetRowCount(DataGridViewElementStates.Selected) - 1)

        For fileCount = 0 To dgvFiles.Rows.GetRowCount(DataGridViewElementStates.Selected) - 1 ' Multiselect requires a counter
            frmExport.studyForm = totalSelectedFiles
            frmExport.exportType = FILE_FORMAT.ACCESS_MDB

        Next
        frmExport.ShowDialog()

    End Sub

    Private Sub openFiles()

        Me.Cursor = Cursors.WaitCursor
        System.Windows.Forms.Application.DoEvents()

        ' Opens all the selected files.
        For fileCount As Short = 0 To dgvFiles.Rows.GetRowCount(DataGridViewElementStates.Selected) - 1  ' Multiselect requires a counter
            clsIoRoutines.openFiles(dgvFiles("FilePath", dgvFiles.SelectedRows(fileCount).Index).Value, False)

        Next

        Me.Cursor = Cursors.Default
        System.Windows.Forms.Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Dispatch goes by the button caption that setupForm sets, so changing "&amp;Open" or
    ''' "&amp;Merge" in one place but not the other stops the button from working.
    ''' </summary>
    Private Sub btnOpenOrMerge_Click(sender As Object, e As EventArgs) Handles btnOpenOrMerge.Click

        If dgvFiles.SelectedRows.Count > 0 Then
            ' Get the number of open windows
            Dim windowsCount As Integer = frmMainMDI.MdiChildren.Count

            Select Case btnOpenOrMerge.Text
                Case "&Open"
                    ' The user clicked open.
                    ' Open file(s). If the file opened without any errors then the open file window will be closed
                    openFiles()
                Case "&Merge"
                    ' The user clicked merge
                    mergeFiles()
            End Select

            ' Check to see if the number of windows matches the number of windows before the open files call.
            ' If not then an error has occured.
            If windowsCount <> frmMainMDI.MdiChildren.Count Then
                Me.Close()
            End If
        End If

    End Sub

    Private Sub mergeFiles()
        Dim frmMerge As New frmMergeSelection
        Dim mergeArray(0) As String
        Dim count As Short = 0

        Me.Cursor = Cursors.WaitCursor
        System.Windows.Forms.Application.DoEvents()

        ' Paths are passed on in the order the rows were added to dgvMerge.
        For Each files As DataGridViewRow In dgvMerge.Rows
            ReDim Preserve mergeArray(count)
            mergeArray(count) = files.Cells("FilePath").Value

            ' Open source file if the user wants to
            If chkOpenSourceFiles.Checked Then
                clsIoRoutines.openFiles(mergeArray(count), False)
            End If

            count += 1
        Next

        frmMerge.selectedRows = mergeArray

        frmMerge.ShowDialog()

        ' The form closes only after a successful merge. On failure the collected rows stay so the
        ' user can retry.
        If frmMerge.successfulMerge Then
            Me.Cursor = Cursors.Default
            System.Windows.Forms.Application.DoEvents()
            Me.Close()
        End If


        Me.Cursor = Cursors.Default
        System.Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' A plain click on the split button does the same as "Access with Tracking".
    ''' </summary>
    Private Sub btnExport_Click(sender As Object, e As EventArgs) Handles btnExport.Click

        export(FILE_FORMAT.ACCESS_MDB, True)

    End Sub

    Private Sub drpDwnExportAccessWithTracking_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles drpDwnExportAccessWithTracking.Click

        ' Export file - default format selected by the user.
        export(FILE_FORMAT.ACCESS_MDB, True)

    End Sub

    Private Sub drpDwnExportAccessWithoutTracking_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles drpDwnExportAccessWithoutTracking.Click

        ' Export file - default format selected by the user.
        export(FILE_FORMAT.ACCESS_MDB, False)

    End Sub

    Private Sub drpDwnExportExcelWithTracking_Click(sender As Object, e As EventArgs) Handles drpDwnExportExcelWithTracking.Click


        ' Export file - default format selected by the user.
        export(FILE_FORMAT.EXCEL_XLS, True)

    End Sub
    Private Sub drpDwnExportExcelWithoutTracking_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles drpDwnExportExcelWithoutTracking.Click

        ' Export file - default format selected by the user.
        export(FILE_FORMAT.EXCEL_XLS, False)

    End Sub

    Private Sub drpDwnOpenDataFile_Click(sender As Object, e As EventArgs)
        openFiles()
    End Sub


    Private Sub btnSelect_Click(sender As Object, e As EventArgs) Handles btnSelect.Click

        Dim extension As String

        If dgvFiles.CurrentRow Is Nothing Then
            Exit Sub
        End If

        ' The extension comes from the visible Filename column, so a red empty WinRAC Plus row,
        ' which has no Filename, is rejected here.
        extension = LCase(Path.GetExtension(dgvFiles("Filename", dgvFiles.CurrentRow.Index).Value))

        If extension <> ".rac" Then
            MsgBox("Only RACPro files can be merged.")
            Exit Sub
        End If

        ' Copies are matched on Filename only, so files with the same name in different folders
        ' also count as the same file.
        If dgvMerge.RowCount > 0 Then
            For i As Short = 0 To dgvMerge.Rows.Count - 1
                If dgvMerge.Item("Filename", i).Value = dgvFiles.Item("Filename", dgvFiles.CurrentRow.Index).Value Then
                    MsgBox("You can't merge two copies of the same file.")
                    Exit Sub
                End If
            Next
        End If
        dgvMerge.RowTemplate.DefaultCellStyle.BackColor = newRacFile
        dgvMerge.Rows.Add()

        ' Copying cells by column index relies on setupForm building both grids with the same
        ' columns in the same order. Reordering columns by dragging changes only their display
        ' order, not their index.
        For i As Short = 0 To dgvFiles.ColumnCount - 1
            dgvMerge.Item(i, dgvMerge.RowCount - 1).Value = dgvFiles.Item(i, dgvFiles.CurrentRow.Index).Value
        Next

        ' A merge takes two files: once two are listed no more can be added.
        If dgvMerge.RowCount >= 2 Then
            btnSelect.Enabled = False
            btnOpenOrMerge.Enabled = True
        End If

    End Sub

    Private Sub ShellTreeView1_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles ShellTreeView1.AfterSelect
        ' Reading the file list is only a check that the folder can be read. If it fails, the path
        ' label is cleared and the grid keeps the previous folder's rows.
        If ShellTreeView1.SelectedPath <> "" Then
            Try
                Dim Files() As String
                Files = System.IO.Directory.GetFiles(ShellTreeView1.SelectedPath)
            Catch ex As Exception
                'Ignore the error if the user was hovering around in no man's land
                lblDir.Text = ""
                Exit Sub
            End Try

            ' Get all the files for the selected directory
            refreshFiles(ShellTreeView1.SelectedPath)
        End If
    End Sub

    Private Sub cboSelectFileType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboSelectFileType.SelectedIndexChanged
        If isFormLoaded Then

            ' Get all the files for the selected directory and change when the file format changes
            Try
                refreshFiles(ShellTreeView1.SelectedPath)
            Catch ex As Exception
                'Ignore the error if the user was hovering around in no man's land
                lblDir.Text = ""
            End Try
        End If

    End Sub

    Private Sub dgvFiles_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvFiles.CellContentClick

    End Sub
End Class
