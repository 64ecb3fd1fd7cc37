' Shows one survey study in a grid and lets it be reformatted, saved and exported. A study reaches
' the form from a .rac file (openNewFormatTESTINGcompact), from one count of a device memory dump
' (openTMPCompact), or as a new real-time study set up in Load. Each path fills newFormatHeader,
' newformatLocalPrefs and newFormatSurveyData and then calls displayData(True), which turns those
' arrays into studyDataTable. The table keeps raw numbers beside text columns that are rebuilt
' whenever the units or GPS format change, and showTrackingRows and DataBindingComplete decide
' which rows and columns the bound grid shows. The combo and menu handlers call
' displayData(False), which reads studyDataTable, so a study must have been shown before they run.
Imports FarPoint.Excel

Imports c1.C1Preview 'For printing
Imports c1.Win.C1Input '(filling combo)
Imports c1.C1Report 'for c1 report

Imports System.IO.Ports 'Converted to .NET

Imports ADODB
Imports System.Runtime.InteropServices 'For sending compression to WinRAC

Imports System.Math
Imports System.IO
Imports System.Xml 'Converted to .NET (for serializing/deserializing objects)


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmStudy
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TestingMDIMergeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditHeaderToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UnitsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FeetMPHToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MilesMPHToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KilometersKPHToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FeetFeetPerSecondToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GPSFormatToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DecimalDegreesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DegreesDecimalMinutesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DegreesMinutesSecondsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents rightClickMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ViewGPSToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents grpDataEditor As System.Windows.Forms.GroupBox
    Friend WithEvents btnClearAll3 As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnInsert As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents TESTINGToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HideColsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowColsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GPSMapToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents grpFileInfo As System.Windows.Forms.GroupBox
    Friend WithEvents txtNotes As System.Windows.Forms.TextBox
    Friend WithEvents txtSurveyName As System.Windows.Forms.TextBox
    Friend WithEvents lblNotes As System.Windows.Forms.Label
    Friend WithEvents lblSurveyName As System.Windows.Forms.Label
    Friend WithEvents lblStartTime As System.Windows.Forms.Label
    Friend WithEvents lblStartDate As System.Windows.Forms.Label
    Friend WithEvents txtEndLocation As System.Windows.Forms.TextBox
    Friend WithEvents txtStartLocation As System.Windows.Forms.TextBox
    Friend WithEvents lblEndLocation As System.Windows.Forms.Label
    Friend WithEvents lblStartLocation As System.Windows.Forms.Label
    Friend WithEvents dtDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtOther As System.Windows.Forms.TextBox
    Friend WithEvents lblOther As System.Windows.Forms.Label
    Friend WithEvents grpMapping As System.Windows.Forms.GroupBox
    Friend WithEvents ExportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AccessToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExcelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CloseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AccessToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExcelToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveAsToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FormatToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UnitsToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FeetMPHToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MilesMPHToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KilometersKPHToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FeetFeetPerSecondToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GPSFormatToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DecimalDegreesToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DegreesDecimalMinutesToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DegreesMinutesSecondsToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MapItToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents dgvStudy As System.Windows.Forms.DataGridView
    Friend WithEvents chkShowGPSEvents As System.Windows.Forms.CheckBox
    Friend WithEvents grpSchemes As System.Windows.Forms.GroupBox
    Friend WithEvents cmbSchemes As System.Windows.Forms.ComboBox
    Friend WithEvents grpRealTime As System.Windows.Forms.GroupBox
    Friend WithEvents lblEventCode As System.Windows.Forms.Label
    Friend WithEvents txtEventCode As System.Windows.Forms.TextBox
    Friend WithEvents grpGPSdata As System.Windows.Forms.GroupBox
    Friend WithEvents lblEventComments As System.Windows.Forms.Label
    Friend WithEvents grpRACdata As System.Windows.Forms.GroupBox
    Friend WithEvents lblCurrentDistance As System.Windows.Forms.Label
    Friend WithEvents txtCurrentDistance As System.Windows.Forms.TextBox
    Friend WithEvents lblSpeed As System.Windows.Forms.Label
    Friend WithEvents txtSpeed As System.Windows.Forms.TextBox
    Friend WithEvents lblFix As System.Windows.Forms.Label
    Friend WithEvents txtFix As System.Windows.Forms.TextBox
    Friend WithEvents lblHDOP As System.Windows.Forms.Label
    Friend WithEvents txtHDOP As System.Windows.Forms.TextBox
    Friend WithEvents lblLongitude As System.Windows.Forms.Label
    Friend WithEvents txtLongitude As System.Windows.Forms.TextBox
    Friend WithEvents lblLatitude As System.Windows.Forms.Label
    Friend WithEvents txtLatitude As System.Windows.Forms.TextBox
    Friend WithEvents lblTime As System.Windows.Forms.Label
    Friend WithEvents txtTime As System.Windows.Forms.TextBox
    Friend WithEvents txtEventComments As System.Windows.Forms.TextBox
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents lblRTSpeedUnits As System.Windows.Forms.Label
    Friend WithEvents grpDefine0Event As System.Windows.Forms.GroupBox
    Friend WithEvents cmbDefine0Event As System.Windows.Forms.ComboBox
    Friend WithEvents btnRtMarkEvent As System.Windows.Forms.Button
    Friend WithEvents btnRtClearDistance As System.Windows.Forms.Button
    Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrintToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents lblRTDistanceUnits As System.Windows.Forms.Label
    ''' <summary>
    ''' Load sets the interval from progPrefs.realTimeAutosaveInterval: 30000 ms, 300000 ms or
    ''' 600000 ms for the three named choices, and 60000 ms (one minute) for any other value.
    ''' </summary>
    Friend WithEvents tmrAutoSave As System.Windows.Forms.Timer
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents grpUnits As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Item order matters here: Format › Units picks an item by its position in the submenu, so the
    ''' AddRange order in displayData must match the menu's order.
    ''' </summary>
    Friend WithEvents cmbUnits As System.Windows.Forms.ComboBox
    Friend WithEvents UndoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents grpGPS As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' As with cmbUnits, Format › GPS Format selects by position, so this list must keep the same
    ''' order as that submenu.
    ''' </summary>
    Friend WithEvents cmbGPS As System.Windows.Forms.ComboBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents showHideColumns As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents EventToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EventCodeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EventDescriptionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IntervalDistanceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TotalDistanceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DMIClockToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ElapsedTimeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SpeedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LatitudeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LongitudeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FixToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SatsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HDOPToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TestToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnClearAll As C1.Win.C1Input.C1SplitButton
    Friend WithEvents drpDwnClearAll As C1.Win.C1Input.DropDownItem
    Friend WithEvents drpDwnClearTrackingEvents As C1.Win.C1Input.DropDownItem
    Friend WithEvents tmrSerialTimeoutCheck As System.Windows.Forms.Timer
    Friend WithEvents Serial1 As System.IO.Ports.SerialPort
    Friend WithEvents btnMapIt As C1.Win.C1Input.C1SplitButton
    Friend WithEvents drpDwnGoogleMaps As C1.Win.C1Input.DropDownItem
    Friend WithEvents drpDwnGoogleEarth As C1.Win.C1Input.DropDownItem
    Friend WithEvents btnStop As System.Windows.Forms.Button
    Friend WithEvents btnStartPause As System.Windows.Forms.Button
    Friend WithEvents grpCommPort As System.Windows.Forms.GroupBox
    Friend WithEvents btnRefreshPorts As System.Windows.Forms.Button
    Friend WithEvents cmbPorts As System.Windows.Forms.ComboBox
    Friend WithEvents grpSensorType As System.Windows.Forms.GroupBox
    Friend WithEvents rdoWithoutGPS As System.Windows.Forms.RadioButton
    Friend WithEvents rdoWithGPS As System.Windows.Forms.RadioButton
    Friend WithEvents pnlRealTimeControls As System.Windows.Forms.Panel

    ''' <summary>
    ''' Created in Load, together with the receive buffer, for the real-time serial work.
    ''' </summary>
    Private portStuff As clsComPortStuff

    Dim debugLog As IO.StreamWriter
    ''' <summary>
    ''' Set in Load to RealTimeDebug.txt inside the program's temp folder.
    ''' </summary>
    Dim debugFilePath As String

    Dim receivedData As List(Of Byte)
    Dim tempDouble As Double
    Dim isFormLoaded As Boolean
    ''' <summary>
    ''' Created empty in Load, before any real-time data can arrive.
    ''' </summary>
    Dim fromCounter As List(Of Byte)

    ''' <summary>
    ''' The unit and GPS format handlers set this to True whenever they change the study's
    ''' preferences.
    ''' </summary>
    Dim needsToBeSaved As Boolean 'Used to warn user that data has changed and maybe should be saved

    Dim filetype As String 'This file type, keeps track of new or old file type (like the moment we open a new file type we try to convert it to 2003 style)
    Dim fileState As Boolean ' False = closed, True = opened (closing file pertains to closing file ptr, not the actual built-in close method)

    Private parsingReceivedData As Boolean
    ''' <summary>
    ''' Must be set before the form is shown, because Load reads it only once to show the real-time
    ''' controls and to start a new study.
    ''' </summary>
    Public isRealTime As Boolean 'This flag is set when launching this form from WinRAC, and must be public so that WinRAC can see/set it
    Public isMerged As Boolean 'ref. to MDI merged studies. This variable is only set to TRUE from the access report viewer.

    'Should be private, but the open study headers/data from clsGuiUtilities needs to be able to change it
    Public fileOpenedFrom As String 'Where is this file coming from?
    Private processingEvent As Boolean

    'new_format
    Private schemeList() As schemePathAndName

    'new_format
    Private scmHeader As schemeHeader
    ''' <summary>
    ''' Parallel arrays for the current scheme: getEventDesc finds a code in eventNumber and returns
    ''' eventDesc at the same index, and the event-0 combo lists eventDesc in order.
    ''' </summary>
    Private scmEvents As schemeEvents

    ''' <summary>
    ''' Filled from the 18-byte header of one memory-dump count. Its count number names the study,
    ''' and its date and text go into newFormatHeader.
    ''' </summary>
    Private tmpFileHeader As tmpHeader
    Private tmpData As tmpDataEntries
    Private tmpGPS As tmpGPSinfo

    Private winRacAppInfo As modWinRacDeclares.appInfo
    Private winRacPrefs As modWinRacDeclares.Preferences
    Private winRacHeader As modWinRacDeclares.SurveyDataHeader
    Private winRacSurveyData As modWinRacDeclares.SurveyEventData

    'new_format - These are our 2003 versions/constants of the structures used in Winrac (obviously used for converting)
    Private newFormatAppInfo As modNewRacDeclares.appInfo
    ''' <summary>
    ''' Header of the study being shown. NumEvents must not exceed the length of the
    ''' newFormatSurveyData arrays, because displayData loops from 0 to NumEvents - 1.
    ''' </summary>
    Private newFormatHeader As modNewRacDeclares.SurveyDataHeader
    ''' <summary>
    ''' One slot per event in each array. resizeEvents sizes all of them together, so the same index
    ''' means the same event in every array.
    ''' </summary>
    Private newFormatSurveyData As modNewRacDeclares.SurveyEventData
    ''' <summary>
    ''' Per-study preferences. measurementUnits and gpsFormat drive the text columns, and a study
    ''' with no preferences of its own takes the program's through useProgramPreferences.
    ''' </summary>
    Private newformatLocalPrefs As FilePreferences

    'Printing variables
    Private printingRow As Short
    Private printingCol As Short
    Private minHeight As Short
    Private minWidth As Short

    'variables for undo button
    Private originalCellValue As String
    Private originalTextValue As String

    'For serial port timeout when not in RT mode
    Private RTintervalDistance As Integer
    Private RTpreviousDistance As Integer
    Private RtElapsedTimeNew As Integer
    Private RtElapsedTimeOld As Integer
    Private RTevents As Short
    Private RTpausedDistance As Integer
    Private RTeventMarkedTime As Date

    'For serial port timeout WHEN NOT in RT mode
    Private RTDataLastReceived As Date
    Private numberOfEventsLocation As Integer

    'When opening a study that will take a lot of rows (>15,000), we need to cancel it. This variable holds whether button is clicked.
    Public cancelOpen As Boolean

    'Color that user starts event button commands, search for userAddedRow to see where I change it
    Dim userAddedRow As Color 'This color can be defined by the user in preferences
    Dim passedEvent As Short 'Keeps track of turning events into normal events when they pass
    Dim startResize As Short

    ''' <summary>
    ''' Nothing until the first displayData(True). Load and the tracking checkbox test it to tell
    ''' whether a study is shown yet.
    ''' </summary>
    Dim studyDataTable As DataTable

    Dim colorCounter As Integer

    Dim updateRowColors As Boolean

    Private GPSLocked As Object

    Public Event RowChanged As DataRowChangeEventHandler

#Region "Open and display"

    ''' <summary>
    ''' Set once this study counts among frmMainMDI.m_ChildFormNumber's open studies.
    ''' </summary>
    Private countedAsOpen As Boolean

    ''' <summary>
    ''' Sets up the window: the receive buffer and port helper for real time, the debug log, the
    ''' autosave interval and the real-time panel, which shows only in a real-time study.
    ''' </summary>
    Private Sub frmStudy_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        fromCounter = New List(Of Byte)
        portStuff = New clsComPortStuff
        debugFilePath = EVROREX_TEMP_PATH & "\RealTimeDebug.txt"
        GPSLocked = False

        ' The timer interval is given in milliseconds.
        Select Case progPrefs.realTimeAutosaveInterval
            Case _30_SEC
                tmrAutoSave.Interval = 30000
            Case _5_MIN
                tmrAutoSave.Interval = 300000
            Case _10_MIN
                tmrAutoSave.Interval = 600000
            Case Else
                tmrAutoSave.Interval = 60000
        End Select

        ' Both panels follow isRealTime, so a study opened from a file keeps the live controls
        ' hidden.
        pnlRealTimeControls.Visible = isRealTime
        grpRealTime.Visible = isRealTime
        ' studyDataTable is still Nothing here only when no open method ran before the form was
        ' shown. A real-time study then starts dated and timed now, with an empty path, so Save
        ' goes to Save As.
        If isRealTime AndAlso studyDataTable Is Nothing Then
            useProgramPreferences()
            newFormatHeader.StartDate = Now.Date
            newFormatHeader.startTime = Now
            fileOpenedFrom = ""
            displayData(True)
            ' Fills the port list by calling the refresh button's handler directly, with no
            ' sender.
            btnRefreshPorts_Click(Nothing, Nothing)
        End If
        isFormLoaded = True
    End Sub

    Private Sub frmStudy_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Takes back the single increment displayData makes when a study is first shown. A form
        ' closed before any study was shown never counted, so nothing is subtracted for it.
        If countedAsOpen Then frmMainMDI.m_ChildFormNumber -= 1
    End Sub

    ''' <summary>
    ''' Reads a .rac study as openForAppend reads each file, then shows it. With showLoading set, a
    ''' long study shows frmLoadingData, whose Cancel sets cancelOpen and stops the read.
    ''' </summary>
    Public Sub openNewFormatTESTINGcompact(ByVal filepath As String, ByVal showLoading As Boolean)
        Dim loadingForm As frmLoadingData = Nothing

        fileOpenedFrom = filepath
        ' Reset so that a cancel from an earlier open cannot stop this read.
        cancelOpen = False

        ' The Using block closes the file on every way out, including both Exit Sub paths.
        Using newRacbinaryreader As New BinaryReader(File.Open(filepath, FileMode.Open, FileAccess.Read))
            Try
                readNewRacHeader(newRacbinaryreader)
            Catch ex As InvalidDataException
                MsgBox(ex.Message)
                cancelOpen = True
                Exit Sub
            End Try

            ' The loading window appears only when it was asked for and the study has more than
            ' 15,000 events. The main window is disabled while that window is up.
            If showLoading AndAlso newFormatHeader.NumEvents > 15000 Then
                loadingForm = New frmLoadingData With {.sendingForm = Me}
                frmMainMDI.Enabled = False
                loadingForm.Show()
            End If

            ' When the loading form's Cancel is clicked, the method leaves without displaying
            ' anything.
            If Not readNewRacEvents(newRacbinaryreader, newFormatSurveyData, newFormatHeader.NumEvents, loadingForm) Then Exit Sub
        End Using

        ' By this point the file is already closed, so the grid is built without holding it open.
        If loadingForm IsNot Nothing Then loadingForm.Close()
        displayData(True)
    End Sub

    ''' <summary>
    ''' Reads a .rac file's header up to its first event. Throws InvalidDataException for a
    ''' file cut short or an event count the file cannot hold; warns of tags this version does
    ''' not know.
    ''' </summary>
    Private Sub readNewRacHeader(ByVal newRacbinaryreader As BinaryReader)
        ' Reset here so that the check below sees only what is counted during these reads.
        openErrors = 0
        Try
            ' These four reads must stay in this order, because each one leaves the reader at the
            ' start of the next section. After getSurveyDataStart the reader sits at the first
            ' event.
            newFormatAppInfo = getNewRacFormatAppInfo(newRacbinaryreader)
            newformatLocalPrefs = getNewRacFormatLocalPrefs(newRacbinaryreader)
            newFormatHeader = getNewRacformatSurveyDataHeader(newRacbinaryreader)
            getSurveyDataStart(newRacbinaryreader)
        Catch ex As EndOfStreamException
            ' End-of-stream errors are turned into InvalidDataException so the caller needs to
            ' catch only one exception type.
            Throw New InvalidDataException("Invalid RACPro file.")
        End Try

        ' Every event record takes more than one byte, so a count larger than the bytes left
        ' cannot be real. For example, 100 bytes left with NumEvents 500 is rejected before any
        ' array is sized to 500.
        If newFormatHeader.NumEvents < 0 OrElse newFormatHeader.NumEvents > newRacbinaryreader.BaseStream.Length - newRacbinaryreader.BaseStream.Position Then
            Throw New InvalidDataException("The survey file contains an invalid event count.")
        End If

        ' This is only a warning, and the study still opens.
        If openErrors > 0 Then
            MsgBox("This file appears to have been created with a newer version of RACPro." & vbCr & vbCr &
"Visit www.vendor-updates.example to make sure your software is up to date.")
        End If
    End Sub

    ''' <summary>
    ''' Reads count event records in the order saveNewRacFormat writes them. With a loading form
    ''' shown, returns False once its Cancel is clicked.
    ''' </summary>
    Private Function readNewRacEvents(ByVal newRacbinaryreader As BinaryReader, ByRef events As modNewRacDeclares.SurveyEventData, ByVal count As Integer, Optional ByVal loadingForm As frmLoadingData = Nothing) As Boolean
        ' All the arrays are sized to count first, so index j stays in range for every field.
        resizeEvents(events, count)
        With events
            For j As Integer = 0 To count - 1
                ' The field order and types must match the writer exactly. If one field is out of
                ' step, every value after it is misread.
                .EventCode(j) = newRacbinaryreader.ReadInt32
                ' The strings are length-prefixed, as BinaryWriter writes them, and comments are
                ' trimmed as they are read.
                .Comment(j) = Trim(newRacbinaryreader.ReadString)
                .IntervalDist(j) = newRacbinaryreader.ReadSingle
                .TotalDist(j) = newRacbinaryreader.ReadSingle
                ' The time is stored as text and parsed with CDate, which uses the current
                ' culture.
                .RealTime(j) = CDate(newRacbinaryreader.ReadString)
                .ElapsedTime(j) = newRacbinaryreader.ReadInt32
                .Speed(j) = newRacbinaryreader.ReadInt16
                .Latitude(j) = newRacbinaryreader.ReadDouble
                .LatDir(j) = newRacbinaryreader.ReadChar
                .Longitude(j) = newRacbinaryreader.ReadDouble
                .LongDir(j) = newRacbinaryreader.ReadChar
                .HDOP(j) = newRacbinaryreader.ReadSingle
                .FixChar(j) = newRacbinaryreader.ReadString
                .NumSats(j) = newRacbinaryreader.ReadInt16

                ' On every 1000th event (j = 0, 1000, 2000 and so on) the window processes its
                ' messages, so a click on the loading form's Cancel can set cancelOpen.
                If loadingForm IsNot Nothing AndAlso j Mod 1000 = 0 Then
                    System.Windows.Forms.Application.DoEvents()
                    If cancelOpen Then Return False
                End If
            Next
        End With
        Return True
    End Function

    ''' <summary>
    ''' Gives every per-event array count slots, from 0 to count - 1, and a count of 0 gives empty
    ''' arrays. It is Shared and Friend so other code can size a study the same way. EventNum is
    ''' sized as well, although neither reader here fills it.
    ''' </summary>
    Friend Shared Sub resizeEvents(ByRef events As modNewRacDeclares.SurveyEventData, ByVal count As Integer)
        With events
            ReDim .EventCode(count - 1)
            ReDim .EventNum(count - 1)
            ReDim .Comment(count - 1)
            ReDim .IntervalDist(count - 1)
            ReDim .TotalDist(count - 1)
            ReDim .RealTime(count - 1)
            ReDim .ElapsedTime(count - 1)
            ReDim .Speed(count - 1)
            ReDim .Latitude(count - 1)
            ReDim .LatDir(count - 1)
            ReDim .Longitude(count - 1)
            ReDim .LongDir(count - 1)
            ReDim .HDOP(count - 1)
            ReDim .FixChar(count - 1)
            ReDim .NumSats(count - 1)
        End With
    End Sub

    ''' <summary>
    ''' Loads one count of a device memory dump: an 18-byte header from startOffset, then 36-byte
    ''' records until FF FF FF FF or stopOffset.
    ''' </summary>
    Public Sub openTMPCompact(ByVal filePath As String, ByVal startOffset As Integer, ByVal stopOffset As Integer)
        Dim record() As Byte
        ' The value -1 means no clock has been seen yet, so the first record's time becomes
        ' elapsed time zero.
        Dim firstClock As Integer = -1
        Dim previousDistance As Integer = 0
        ' Records are collected first because the arrays can be sized only once the end marker or
        ' stopOffset has been reached.
        Dim events As New List(Of Byte())

        fileOpenedFrom = filePath

        Using tBinReader As New BinaryReader(File.Open(filePath, FileMode.Open, FileAccess.Read))
            ' A dump holds several counts, and startOffset and stopOffset mark out this one.
            tBinReader.BaseStream.Position = startOffset
            record = tBinReader.ReadBytes(18)
            With tmpFileHeader
                ' Header bytes 0 and 1 are not read here. Bytes 2 to 5 are each a single-byte
                ' value.
                .surveyNumber = record(2)
                .dmiRevision = record(3)
                .dataEntryLength = record(4)
                .gpsDefinition = record(5)
                ' Bytes 6 to 11 are ASCII digits taken in pairs to form NN/NN/NN, which is parsed
                ' later as MM/dd/yy.
                .dateRecorded = Chr(record(6)) & Chr(record(7)) & "/" & Chr(record(8)) & Chr(record(9)) & "/" & Chr(record(10)) & Chr(record(11))
                ' Bytes 12 to 17 are six ASCII characters, trimmed.
                .other = Trim(Chr(record(12)) & Chr(record(13)) & Chr(record(14)) & Chr(record(15)) & Chr(record(16)) & Chr(record(17)))
            End With

            ' Only whole records that end at or before stopOffset are read. With startOffset 0,
            ' the first record spans bytes 18 to 53, so it needs a stopOffset of at least 54.
            Do While tBinReader.BaseStream.Position + 36 <= stopOffset
                record = tBinReader.ReadBytes(36)
                ' A first four bytes of FF FF FF FF end the count early.
                If record(0) = 255 AndAlso record(1) = 255 AndAlso record(2) = 255 AndAlso record(3) = 255 Then Exit Do
                events.Add(record)
            Loop
        End Using

        resizeEvents(newFormatSurveyData, events.Count)
        With newFormatSurveyData
            For i As Integer = 0 To events.Count - 1
                record = events(i)
                ' Codes are BCD; BB BB marks a tracking entry.
                If record(0) = &HBB AndAlso record(1) = &HBB Then
                    ' -9 is the code the grid treats as a tracking entry.
                    .EventCode(i) = -9
                Else
                    ' The two hex digits of each byte are read as decimal digits: 01 23 gives
                    ' "0123", which is 123.
                    .EventCode(i) = CInt(Val(record(0).ToString("X2") & record(1).ToString("X2")))
                End If
                .Comment(i) = ""
                .Speed(i) = record(2)
                ' Bytes 3 to 5 hold a 24-bit big-endian total: 00 01 02 gives 258.
                .TotalDist(i) = record(3) * 65536 + record(4) * 256 + record(5)
                ' The interval is the increase since the previous record. The first record's
                ' interval equals its total, because previousDistance starts at 0.
                .IntervalDist(i) = .TotalDist(i) - previousDistance
                previousDistance = .TotalDist(i)

                ' Bytes 6 to 8 hold BCD hours, minutes and seconds: 13 45 07 gives 13:45:07.
                .RealTime(i) = CDate(record(6).ToString("X2") & ":" & record(7).ToString("X2") & ":" & record(8).ToString("X2"))
                Dim clockSeconds As Integer = CInt(.RealTime(i).TimeOfDay.TotalSeconds)
                If firstClock < 0 Then firstClock = clockSeconds
                .ElapsedTime(i) = clockSeconds - firstClock

                ' The latitude is in bytes 20 to 24 with its direction letter in byte 25, and the
                ' longitude is in bytes 26 to 30 with its letter in byte 31.
                .Latitude(i) = bcdCoordinate(record, 20)
                .LatDir(i) = Chr(record(25))
                .Longitude(i) = bcdCoordinate(record, 26)
                .LongDir(i) = Chr(record(31))
                ' The dump carries no HDOP, fix or satellite data, so these fields get fixed
                ' values.
                .HDOP(i) = 0
                .FixChar(i) = "0"
                .NumSats(i) = 0
            Next
        End With

        ' A dump carries no study preferences, so the program's preferences are used.
        useProgramPreferences()

        newFormatAppInfo.appVersion = Application.ProductVersion
        ' A file named survey.tmp holding count 3 gives the study name "survey - Count 3".
        newFormatHeader.SurveyName = Path.GetFileNameWithoutExtension(filePath) & " - Count " & tmpFileHeader.surveyNumber
        newFormatHeader.NumEvents = events.Count
        ' If the parse fails, StartDate is left at Date.MinValue, and displayData then leaves the
        ' date picker unchanged.
        Date.TryParseExact(tmpFileHeader.dateRecorded, "MM/dd/yy", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, newFormatHeader.StartDate)
        newFormatHeader.other = tmpFileHeader.other
        newFormatHeader.startLocation = ""
        newFormatHeader.endLocation = ""
        newFormatHeader.Notes = ""
        newFormatHeader.DateModified = Now.Date
        newFormatHeader.FWVer2 = True
        ' A count with no records leaves the start time and the start and end coordinates unset.
        If events.Count > 0 Then
            With newFormatSurveyData
                ' The clock is given today's date, as a .rac's start time is read.
                newFormatHeader.startTime = Today.Add(.RealTime(0).TimeOfDay)
                ' A first latitude of 0 marks the study as having no GPS. A failed bcdCoordinate
                ' parse also gives 0.
                newFormatHeader.isThereGPS = .Latitude(0) <> 0
                ' The start coordinates come from the first record and the end coordinates from
                ' the last.
                newFormatHeader.startLatitude.gisDirection = .LatDir(0)
                newFormatHeader.startLatitude.gisRawGPS = .Latitude(0)
                newFormatHeader.startLongitude.gisDirection = .LongDir(0)
                newFormatHeader.startLongitude.gisRawGPS = .Longitude(0)
                newFormatHeader.endLatitude.gisDirection = .LatDir(events.Count - 1)
                newFormatHeader.endLatitude.gisRawGPS = .Latitude(events.Count - 1)
                newFormatHeader.endLongitude.gisDirection = .LongDir(events.Count - 1)
                newFormatHeader.endLongitude.gisRawGPS = .Longitude(events.Count - 1)
            End With
        End If

        displayData(True)
    End Sub

    ''' <summary>
    ''' A study that brings no file preferences (a .tmp count, a new real-time study) takes the
    ''' program's: report heading, margins, GPS format and units.
    ''' </summary>
    Private Sub useProgramPreferences()
        newformatLocalPrefs.reportHeading = progPrefs.defaultHeading
        newformatLocalPrefs.marginBottom = progPrefs.marginBottom
        newformatLocalPrefs.marginLeft = progPrefs.marginLeft
        newformatLocalPrefs.marginRight = progPrefs.marginRight
        newformatLocalPrefs.marginTop = progPrefs.marginTop
        newformatLocalPrefs.gpsFormat = progPrefs.defaultGpsFormat
        newformatLocalPrefs.measurementUnits = progPrefs.defaultUnits
    End Sub

    ''' <summary>
    ''' Five BCD bytes read as hex digits with a point after the third: 00 41 23 45 67 gives
    ''' 4123.4567 (ddmm.mmmm), as the real-time packets are read.
    ''' </summary>
    Private Function bcdCoordinate(ByVal record() As Byte, ByVal first As Integer) As Double
        Dim coordinate As Double
        ' If the parse fails, TryParse leaves coordinate at 0. InvariantCulture keeps the point as
        ' the decimal separator in any locale.
        Double.TryParse(record(first).ToString("X2") & record(first + 1).ToString("X2") & record(first + 2).ToString("X2") & "." &
                        record(first + 3).ToString("X2") & record(first + 4).ToString("X2"), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, coordinate)
        Return coordinate
    End Function

    ''' <summary>
    ''' Shows the study. A new study first fills the combos, the header fields and the title and
    ''' builds studyDataTable from newFormatSurveyData; every call then formats the shown
    ''' columns from the raw ones and binds the grid.
    ''' </summary>
    Private Sub displayData(ByVal newStudy As Boolean)
        If newStudy Then
            ' The unit and GPS combos are filled once per form, and later calls keep their items.
            If cmbUnits.Items.Count = 0 Then
                cmbUnits.Items.AddRange(New Object() {FEET_MPH, MILES_MPH, KILOMETERS_KPH, FEET_FEET_PER_SECOND})
                cmbGPS.Items.AddRange(New Object() {DECIMAL_DEGREES, DEGREES_DECIMAL_MINUTES, DEGREES_MINUTES_SECONDS})
            End If
            updateOldRacProPreferences(newformatLocalPrefs)
            ' A saved unit or GPS format that is not in the list falls back to the program
            ' default, so the SelectedItem lines below look for a known choice.
            If Not cmbUnits.Items.Contains(newformatLocalPrefs.measurementUnits) Then newformatLocalPrefs.measurementUnits = progPrefs.defaultUnits
            If Not cmbGPS.Items.Contains(newformatLocalPrefs.gpsFormat) Then newformatLocalPrefs.gpsFormat = progPrefs.defaultGpsFormat
            cmbUnits.SelectedItem = newformatLocalPrefs.measurementUnits
            cmbGPS.SelectedItem = newformatLocalPrefs.gpsFormat

            cmbSchemes.Items.Clear()
            ' getSchemes runs once per form, and its list is reused each time a study is shown.
            If schemeList Is Nothing Then schemeList = getSchemes()
            If schemeList IsNot Nothing Then
                For Each scheme As schemePathAndName In schemeList
                    cmbSchemes.Items.Add(scheme.name)
                Next
            End If
            ' The program's default scheme is selected if it is listed, otherwise the first
            ' scheme. With no schemes nothing is selected and cmbSchemes.Text stays empty.
            If cmbSchemes.Items.Contains(progPrefs.defaultScheme) Then
                cmbSchemes.SelectedItem = progPrefs.defaultScheme
            ElseIf cmbSchemes.Items.Count > 0 Then
                cmbSchemes.SelectedIndex = 0
            End If
            getSchemeDescriptionsV2(cmbSchemes.Text)
            cmbDefine0Event.Items.Clear()
            ' The event-0 combo lists eventDesc in order, so its SelectedIndex points into the
            ' same array in the row loop below.
            If scmEvents.eventDesc IsNot Nothing Then cmbDefine0Event.Items.AddRange(scmEvents.eventDesc)

            txtSurveyName.Text = newFormatHeader.SurveyName
            txtOther.Text = newFormatHeader.other
            ' Assigning a date below the picker's minimum would throw, so an unset or unparsed
            ' date leaves the picker as it is.
            If newFormatHeader.StartDate > DateTimePicker.MinimumDateTime Then dtDate.Value = newFormatHeader.StartDate
            If newFormatHeader.startTime > DateTimePicker.MinimumDateTime Then dtTime.Value = newFormatHeader.startTime
            txtStartLocation.Text = newFormatHeader.startLocation
            txtEndLocation.Text = newFormatHeader.endLocation
            txtNotes.Text = newFormatHeader.Notes

            ' countedAsOpen stops a second displayData(True) on the same form from counting it
            ' twice.
            If Not countedAsOpen Then frmMainMDI.m_ChildFormNumber += 1
            countedAsOpen = True
            ' The title is the open-study counter followed by the path. A new real-time study has
            ' an empty path, so only the number shows.
            Me.Text = frmMainMDI.m_ChildFormNumber & " - " & fileOpenedFrom

            ' Each RAW column keeps the stored number, and its partner column holds text rebuilt
            ' from it. EventDesc and EventIcon come from the scheme and from icon files.
            studyDataTable = New DataTable("Study")
            With studyDataTable.Columns
                .Add("ID", GetType(Integer))
                .Add("EventNum", GetType(Integer))
                .Add("EventCode", GetType(String))
                .Add("EventDesc", GetType(String))
                .Add("EventIcon", GetType(Image))
                .Add("Comment", GetType(String))
                .Add("IntDistRAW", GetType(Single))
                .Add("IntDist", GetType(String))
                .Add("TotalDistRAW", GetType(Single))
                .Add("TotalDist", GetType(String))
                .Add("DMIClock", GetType(String))
                .Add("ElapsedTimeRAW", GetType(Integer))
                .Add("ElapsedTime", GetType(String))
                .Add("SpeedRAW", GetType(Short))
                .Add("Speed", GetType(String))
                .Add("LatRAW", GetType(Double))
                .Add("Latitude", GetType(String))
                .Add("LatDirRAW", GetType(String))
                .Add("LongRAW", GetType(Double))
                .Add("Longitude", GetType(String))
                .Add("LongDirRAW", GetType(String))
                .Add("HDOP", GetType(Single))
                .Add("Fix", GetType(String))
                .Add("Sats", GetType(Short))
            End With

            With newFormatSurveyData
                ' Rows are added in file order. ID is the zero-based array index and EventNum is
                ' the one-based number that is shown.
                For i As Integer = 0 To newFormatHeader.NumEvents - 1
                    Dim row As DataRow = studyDataTable.NewRow
                    row("ID") = i
                    row("EventNum") = i + 1
                    ' The Integer code is stored as text, so the tests below compare it against
                    ' "0" and "-9".
                    row("EventCode") = .EventCode(i)
                    row("Comment") = .Comment(i)
                    row("IntDistRAW") = .IntervalDist(i)
                    row("TotalDistRAW") = .TotalDist(i)
                    ' The device clock shows as 24-hour time of day only.
                    row("DMIClock") = Format(.RealTime(i), "HH:mm:ss")
                    row("ElapsedTimeRAW") = .ElapsedTime(i)
                    row("ElapsedTime") = secondsToTime(.ElapsedTime(i))
                    row("SpeedRAW") = .Speed(i)
                    row("LatRAW") = .Latitude(i)
                    row("LatDirRAW") = .LatDir(i)
                    row("LongRAW") = .Longitude(i)
                    row("LongDirRAW") = .LongDir(i)
                    row("HDOP") = .HDOP(i)
                    row("Fix") = .FixChar(i)
                    row("Sats") = .NumSats(i)
                    studyDataTable.Rows.Add(row)
                Next
            End With
        End If

        ' The shown columns follow the raw ones in the study's scheme, units and GPS format.
        For Each row As DataRow In studyDataTable.Rows
            ' Code 0 takes whatever description the event-0 combo selects, and falls back to the
            ' scheme's own entry when nothing is selected.
            If CStr(row("EventCode")) = "0" AndAlso cmbDefine0Event.SelectedIndex <> -1 Then
                row("EventDesc") = scmEvents.eventDesc(cmbDefine0Event.SelectedIndex)
            Else
                row("EventDesc") = getEventDesc(row("EventCode"))
            End If
            row("EventIcon") = eventIconImage(row("EventCode"))
            ' Empty units and format mean the study's units and the default number format.
            row("IntDist") = formatDistance(row("IntDistRAW"), "", "")
            row("TotalDist") = formatDistance(row("TotalDistRAW"), "", "")
            row("Speed") = formatSpeed(row("SpeedRAW"))
            row("Latitude") = formatLat(row("LatRAW"), newformatLocalPrefs.gpsFormat, row("LatDirRAW"))
            row("Longitude") = formatLong(row("LongRAW"), newformatLocalPrefs.gpsFormat, row("LongDirRAW"))
        Next
        ' Marks every row as unchanged, so the formatting just done does not count as edits in the
        ' table's row states.
        studyDataTable.AcceptChanges()

        dgvStudy.DataSource = studyDataTable
        ' Visibility is set here as well as in DataBindingComplete, because assigning the same
        ' table again does not rebind the grid.
        showTrackingRows()
        updateStatusBar()
    End Sub

    ''' <summary>
    ''' Tracking entries (code -9) show only while Show Tracking Events is checked.
    ''' </summary>
    Private Sub showTrackingRows()
        ' The CurrencyManager bound to the table holds the grid's current position.
        Dim manager As CurrencyManager = CType(BindingContext(dgvStudy.DataSource), CurrencyManager)
        ' Mono hides no row at the binding position, suspended or not: a tracking row there gives
        ' the position to the first row that stays shown.
        If manager.Position >= 0 AndAlso Not chkShowGPSEvents.Checked AndAlso CStr(dgvStudy.Rows(manager.Position).Cells("EventCode").Value) = "-9" Then
            ' When every row is a tracking row there is no such row, and the position stays where
            ' it was.
            Dim shownRow As DataGridViewRow = dgvStudy.Rows.Cast(Of DataGridViewRow).FirstOrDefault(Function(r) CStr(r.Cells("EventCode").Value) <> "-9")
            If shownRow IsNot Nothing Then manager.Position = shownRow.Index
        End If
        manager.SuspendBinding()
        For Each gridRow As DataGridViewRow In dgvStudy.Rows
            ' When checked, every row shows; when unchecked, only the -9 rows are hidden.
            gridRow.Visible = chkShowGPSEvents.Checked OrElse CStr(gridRow.Cells("EventCode").Value) <> "-9"
        Next
        manager.ResumeBinding()
    End Sub

    ''' <summary>
    ''' The grid makes its columns and rows anew whenever its binding resets (first shown, a new
    ''' table): RAW columns show only with SHOW_RAW_COLUMNS, in the order the preferences give.
    ''' </summary>
    Private Sub dgvStudy_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles dgvStudy.DataBindingComplete
        For Each column As DataGridViewColumn In dgvStudy.Columns
            ' With SHOW_RAW_COLUMNS off, every column whose name ends in RAW is hidden. Header
            ' titles come from the print settings, looked up by column name.
            column.Visible = SHOW_RAW_COLUMNS OrElse Not column.Name.EndsWith("RAW")
            column.HeaderText = frmPrintSettings.getColumnTitle(column.Name)
        Next
        ' ID stays hidden even when the raw columns show.
        dgvStudy.Columns("ID").Visible = False
        ' Each DisplayIndex assignment shifts the other columns to make room. If two preferences
        ' give the same position, the later line wins.
        dgvStudy.Columns("EventNum").DisplayIndex = progPrefs.eventNumberPosition
        dgvStudy.Columns("EventCode").DisplayIndex = progPrefs.eventCodePosition
        dgvStudy.Columns("EventDesc").DisplayIndex = progPrefs.eventDescPosition
        dgvStudy.Columns("Comment").DisplayIndex = progPrefs.commentPosition
        dgvStudy.Columns("IntDist").DisplayIndex = progPrefs.intDistPosition
        dgvStudy.Columns("TotalDist").DisplayIndex = progPrefs.totalDistPosition
        dgvStudy.Columns("DMIClock").DisplayIndex = progPrefs.DMIClockPosition
        dgvStudy.Columns("ElapsedTime").DisplayIndex = progPrefs.elapsedTimePosition
        dgvStudy.Columns("Speed").DisplayIndex = progPrefs.speedPosition
        dgvStudy.Columns("Latitude").DisplayIndex = progPrefs.latitudePosition
        dgvStudy.Columns("Longitude").DisplayIndex = progPrefs.longitudePosition
        dgvStudy.Columns("HDOP").DisplayIndex = progPrefs.HDOPPosition
        dgvStudy.Columns("Fix").DisplayIndex = progPrefs.fixPosition
        dgvStudy.Columns("Sats").DisplayIndex = progPrefs.satsPosition
        ' These three columns are rebuilt by displayData from other columns, so any edit made to
        ' them would be overwritten.
        dgvStudy.Columns("EventNum").ReadOnly = True
        dgvStudy.Columns("EventDesc").ReadOnly = True
        dgvStudy.Columns("EventIcon").ReadOnly = True

        ' Rebinding makes the rows anew and visible, so the tracking rows have to be hidden again.
        showTrackingRows()
    End Sub

    Private Sub chkShowGPSEvents_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkShowGPSEvents.CheckedChanged
        ' Before any study is shown there are no rows to hide.
        If studyDataTable IsNot Nothing Then showTrackingRows()
    End Sub

    ''' <summary>
    ''' The description the current scheme gives an event code; "" for a code it does not hold.
    ''' </summary>
    Private Function getEventDesc(ByVal eventCode As String) As String
        ' IsNumeric guards CInt. If the scheme lists a number twice, the first entry wins, and
        ' "-9" finds a description only if the scheme defines it.
        If scmEvents.eventNumber IsNot Nothing AndAlso IsNumeric(eventCode) Then
            For i As Integer = 0 To scmEvents.eventNumber.Length - 1
                If scmEvents.eventNumber(i) = CInt(eventCode) Then Return scmEvents.eventDesc(i)
            Next
        End If
        Return ""
    End Function

    ''' <summary>
    ''' The icon file the temp folder holds for an event code, or "" where it holds none.
    ''' </summary>
    Private Function getEventIconPath(ByVal eventCode As String) As String
        ' The icon file is named after the code, so code 12 looks for 12.ico in the temp folder.
        Dim iconPath As String = EVROREX_TEMP_PATH & "\" & eventCode & ".ico"
        If File.Exists(iconPath) Then Return iconPath
        Return ""
    End Function

    Private Function eventIconImage(ByVal eventCode As String) As Image
        Dim iconPath As String = getEventIconPath(eventCode)
        If iconPath = "" Then Return Nothing
        ' ToBitmap makes a separate image, so the Icon can be disposed before the bitmap is
        ' returned. A code with no icon file gets an empty cell.
        Using eventIcon As New Icon(iconPath)
            Return eventIcon.ToBitmap()
        End Using
    End Function

    ''' <summary>
    ''' A distance in feet in the study's units (or the units given): whole feet, or miles and
    ''' kilometres to three places, unless a number format is given.
    ''' </summary>
    Private Function formatDistance(ByVal feet As Double, ByVal units As String, ByVal numberFormat As String) As String
        ' Feet use the format "0", so 1234.6 feet shows as "1235", while miles and kilometres show
        ' three decimal places.
        If units = "" Then units = newformatLocalPrefs.measurementUnits
        Select Case units
            Case MILES_MPH
                Return Format(feet * feetToMiles, If(numberFormat = "", "0.000", numberFormat))
            Case KILOMETERS_KPH
                Return Format(feet * feetToKilometers, If(numberFormat = "", "0.000", numberFormat))
            Case Else
                Return Format(feet, If(numberFormat = "", "0", numberFormat))
        End Select
    End Function

    ''' <summary>
    ''' The device's speed (feet per second) in the study's units.
    ''' </summary>
    Private Function formatSpeed(ByVal rawSpeed As Double) As String
        Select Case newformatLocalPrefs.measurementUnits
            ' Both feet-per-second choices show the raw value. Feet/MPH, Miles/MPH and any other
            ' value fall through to the mph case.
            Case FEET_FEET_PER_SECOND, OLD_FEET_FEET_PER_SECOND
                Return Format(rawSpeed, "0")
            Case KILOMETERS_KPH
                Return Format(rawSpeed * toKPH, "0")
            Case Else
                Return Format(rawSpeed * toMPH, "0")
        End Select
    End Function

    ''' <summary>
    ''' Seconds as "HH:MM:SS", hours going past 24: 3725 gives "01:02:05".
    ''' </summary>
    Private Function secondsToTime(ByVal seconds As Integer) As String
        ' Integer division (\) drops the remainder: 90061 seconds is 25 h 1 min 1 s, which gives
        ' "25:01:01".
        Return (seconds \ 3600).ToString("00") & ":" & ((seconds Mod 3600) \ 60).ToString("00") & ":" & (seconds Mod 60).ToString("00")
    End Function

#End Region

#Region "Menus"

    ''' <summary>
    ''' File › Export › Access and Excel hand this study to frmExport.
    ''' </summary>
    Private Sub AccessToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AccessToolStripMenuItem1.Click
        exportStudy(FILE_FORMAT.ACCESS_MDB)
    End Sub

    Private Sub ExcelToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExcelToolStripMenuItem1.Click
        exportStudy(FILE_FORMAT.EXCEL_XLS)
    End Sub

    Private Sub exportStudy(ByVal exportType As Byte)
        ' EndEdit commits a cell that is still being edited to studyDataTable before frmExport
        ' reads the study.
        dgvStudy.EndEdit()
        ' studyForm takes an array, which here holds only this form, and the export window is
        ' modal.
        Dim exportForm As New frmExport With {.studyForm = {Me}, .exportType = exportType}
        exportForm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Save writes the .rac the study came from; a study from any other file (or none) is saved
    ''' as a new .rac.
    ''' </summary>
    Private Sub SaveToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem1.Click, SaveToolStripButton.Click
        ' Commits any pending cell edit before the save reads the data.
        dgvStudy.EndEdit()
        ' GetExtension includes the dot and is lowercased here, so an upper-case extension matches
        ' as well.
        If LCase(Path.GetExtension(fileOpenedFrom)) = PROGRAM_EXTENSION Then
            saveNewRacFormat(fileOpenedFrom)
        Else
            ' A real-time study has an empty path and a memory dump has another extension, so both
            ' go to Save As and the dump file is not overwritten.
            saveAsNewRacFormat()
        End If
    End Sub

    Private Sub SaveAsToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveAsToolStripMenuItem1.Click
        saveAsNewRacFormat()
    End Sub

    Private Sub CloseToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CloseToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' A changed study asks to be saved first; Cancel keeps it open.
    ''' </summary>
    Private Sub frmStudy_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The answer comes back as text and is compared against vbCancel's value as a string. Any
        ' other answer lets the form close.
        If checkIfNeedsToBeSaved() = CStr(vbCancel) Then e.Cancel = True
    End Sub

    ''' <summary>
    ''' Format › Units and GPS Format pick the same choices as the two combos.
    ''' </summary>
    Private Sub UnitsMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles FeetMPHToolStripMenuItem1.Click, MilesMPHToolStripMenuItem1.Click, KilometersKPHToolStripMenuItem1.Click, FeetFeetPerSecondToolStripMenuItem1.Click
        ' The clicked item's position in the submenu becomes the combo index, so both lists must
        ' keep the same order with no other items in the submenu.
        cmbUnits.SelectedIndex = UnitsToolStripMenuItem1.DropDownItems.IndexOf(sender)
        ' Setting SelectedIndex in code does not raise SelectionChangeCommitted, so the handler is
        ' called directly.
        cmbUnits_SelectionChangeCommitted(cmbUnits, e)
    End Sub

    Private Sub GPSFormatMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DecimalDegreesToolStripMenuItem1.Click, DegreesDecimalMinutesToolStripMenuItem1.Click, DegreesMinutesSecondsToolStripMenuItem1.Click
        cmbGPS.SelectedIndex = GPSFormatToolStripMenuItem1.DropDownItems.IndexOf(sender)
        cmbGPS_SelectionChangeCommitted(cmbGPS, e)
    End Sub

    Private Sub cmbUnits_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbUnits.SelectionChangeCommitted
        ' Choosing the unit already in use does nothing, so it does not mark the study as changed.
        If newformatLocalPrefs.measurementUnits = cmbUnits.Text Then Exit Sub
        newformatLocalPrefs.measurementUnits = cmbUnits.Text
        needsToBeSaved = True
        ' displayData(False) only reformats the existing rows. The raw values are untouched, so
        ' switching units back and forth loses nothing.
        displayData(False)
    End Sub

    Private Sub cmbGPS_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbGPS.SelectionChangeCommitted
        ' As with units, choosing the format already in use does nothing, and a new one only
        ' rebuilds the latitude and longitude text.
        If newformatLocalPrefs.gpsFormat = cmbGPS.Text Then Exit Sub
        newformatLocalPrefs.gpsFormat = cmbGPS.Text
        needsToBeSaved = True
        displayData(False)
    End Sub

#End Region

End Class
