Imports FarPoint.Excel

Imports c1.C1Preview 'For printing
Imports c1.Win.C1Input '(filling combo)
Imports c1.C1Report 'for c1 report

Imports System.IO.Ports 'Converted to .NET

Imports ADODB
Imports System.Runtime.InteropServices 'For sending compression to WinRAC

Imports System.Math
Imports System.Xml 'Converted to .NET (for serializing/deserializing objects)


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmStudy
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These controls are declared WithEvents so Handles clauses can bind to them. Assigning a new
    ''' instance to one of these fields moves those handlers to the new object and drops them from
    ''' the old one.
    ''' </summary>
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
    ''' <summary>
    ''' This field has the same name as its type. Inside this class, the bare name SaveFileDialog
    ''' means the field, so the type must be written with its full System.Windows.Forms name.
    ''' </summary>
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
    Friend WithEvents tmrAutoSave As System.Windows.Forms.Timer
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents grpUnits As System.Windows.Forms.GroupBox
    Friend WithEvents cmbUnits As System.Windows.Forms.ComboBox
    Friend WithEvents UndoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents grpGPS As System.Windows.Forms.GroupBox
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
    ''' <summary>
    ''' A Windows Forms timer ticks on the UI thread, so its handler can touch controls directly. It
    ''' still runs alongside the serial receive thread, so any state the two share needs the same
    ''' care.
    ''' </summary>
    Friend WithEvents tmrSerialTimeoutCheck As System.Windows.Forms.Timer
    ''' <summary>
    ''' SerialPort raises DataReceived, ErrorReceived and PinChanged on a secondary thread, so any
    ''' handler attached through this WithEvents field must marshal to the UI thread, for example
    ''' with Invoke, before touching controls or the grid.
    ''' </summary>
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

    Private portStuff As clsComPortStuff

    ''' <summary>
    ''' StreamWriter buffers its output. Text written here is lost unless the writer is flushed or
    ''' disposed before the form goes away.
    ''' </summary>
    Dim debugLog As IO.StreamWriter
    Dim debugFilePath As String

    ''' <summary>
    ''' List(Of Byte) is not thread-safe. If it is filled from the serial receive thread and read on
    ''' the UI thread, both sides need to take the same lock.
    ''' </summary>
    Dim receivedData As List(Of Byte)
    Dim tempDouble As Double
    Dim isFormLoaded As Boolean
    ''' <summary>
    ''' This stays Nothing until a list is created, so it must be constructed before the first Add
    ''' or Count.
    ''' </summary>
    Dim fromCounter As List(Of Byte)

    Dim needsToBeSaved As Boolean 'Used to warn user that data has changed and maybe should be saved

    Dim filetype As String 'This file type, keeps track of new or old file type (like the moment we open a new file type we try to convert it to 2003 style)
    Dim fileState As Boolean ' False = closed, True = opened (closing file pertains to closing file ptr, not the actual built-in close method)

    Private parsingReceivedData As Boolean
    Public isRealTime As Boolean 'This flag is set when launching this form from WinRAC, and must be public so that WinRAC can see/set it
    Public isMerged As Boolean 'ref. to MDI merged studies. This variable is only set to TRUE from the access report viewer.

    'Should be private, but the open study headers/data from clsGuiUtilities needs to be able to change it
    Public fileOpenedFrom As String 'Where is this file coming from?
    Private processingEvent As Boolean

    'new_format
    Private schemesTest() As schemePathAndName

    'new_format
    Private scmHeader As schemeHeader
    Private scmEvents As schemeEvents

    Private tmpFileHeader As tmpHeader
    Private tmpData As tmpDataEntries
    Private tmpGPS As tmpGPSinfo

    Private winRacAppInfo As modWinRacDeclares.appInfo
    Private winRacPrefs As Preferences
    Private winRacHeader As modWinRacDeclares.SurveyDataHeader
    Private winRacSurveyData As modWinRacDeclares.SurveyEventData

    'new_format - These are our 2003 versions/constants of the structures used in Winrac (obviously used for converting)
    Private newFormatAppInfo As modNewRacDeclares.appInfo
    Private newFormatHeader As modNewRacDeclares.SurveyDataHeader
    Private newFormatSurveyData As modNewRacDeclares.SurveyEventData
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
    ''' <summary>
    ''' This has the same 32,767 ceiling as the printing counters. Counting past it throws under
    ''' default overflow checking.
    ''' </summary>
    Private RTevents As Short
    Private RTpausedDistance As Integer
    ''' <summary>
    ''' This also starts at DateTime.MinValue, so any interval measured from it before an event is
    ''' marked comes out far too large.
    ''' </summary>
    Private RTeventMarkedTime As Date

    'For serial port timeout WHEN NOT in RT mode
    Private RTDataLastReceived As Date
    Private numberOfEventsLocation As Integer

    'When opening a study that will take a lot of rows (>15,000), we need to cancel it. This variable holds whether button is clicked.
    Public cancelOpen As Boolean

    'Color that user starts event button commands, search for userAddedRow to see where I change it
    Dim userAddedRow As Color 'This color can be defined by the user in preferences
    ''' <summary>
    ''' This is a Short, so it has the same 32,767 ceiling as the other Short counters here.
    ''' </summary>
    Dim passedEvent As Short 'Keeps track of turning events into normal events when they pass
    Dim startResize As Short

    ''' <summary>
    ''' This stays Nothing until a table is built. Any access before then throws
    ''' NullReferenceException.
    ''' </summary>
    Dim studyDataTable As DataTable

    Dim colorCounter As Integer

    Dim updateRowColors As Boolean

    ''' <summary>
    ''' This is typed as Object and stays Nothing until assigned. SyncLock on Nothing throws
    ''' ArgumentNullException, so if this is used as a lock it must hold one instance that is never
    ''' replaced while locked.
    ''' </summary>
    Private GPSLocked As Object

    ''' <summary>
    ''' Handlers receive DataRowChangeEventArgs. RaiseEvent does nothing when nobody has subscribed,
    ''' so raising it needs no listener check.
    ''' </summary>
    Public Event RowChanged As DataRowChangeEventHandler

End Class
