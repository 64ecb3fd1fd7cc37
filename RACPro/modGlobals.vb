' Collects the program-wide state the rest of the code reads and writes: culture separators, file
' and folder paths, preferences and licence records, unit conversion factors, label strings and
' numeric command codes. Module fields are initialised in declaration order, so each path built
' from an earlier one, such as PREFS_FILE_PATH from MY_DOCUMENTS_RACPRO, sees that value already
' set.
Option Strict Off
Option Explicit On

Imports System.Globalization
Imports System.IO

Module modGlobals
    ''' <summary>
    ''' Both are read once from the current culture when the module initialises, so a later culture
    ''' change is not reflected; with no As clause they are typed Object.
    ''' </summary>
    Friend DECIMAL_POINT = NumberFormatInfo.CurrentInfo.NumberDecimalSeparator
    Friend DATE_FORMAT = DateTimeFormatInfo.CurrentInfo.ShortDatePattern
    'main globals for program
    Friend clsIoRoutines As clsOpenFiles = New clsOpenFiles()
#Region "Program Parameters"
    'These are the program-wide constant values
    Friend Const PROGRAM_NAME As String = "RACPro" 'used to name the folder under Program Files
    Friend Const PROGRAM_EXTENSION As String = ".rac" ' used to save current study and data
    Friend Const RACPRO_SCHEME_EXTENSION As String = "scm2" 'used to open Study Schemes in RACPro
    Friend Const TEMPORARY_FILE_EXTENSION As String = ".tmp" ' used for creating temporary files
    Friend Const WINRAC_PLUS_EXTENSION As String = ".wrp" ' used to read the old winrac plus data
    Friend Const CREATE_EMBEDDED_SCHEMES As Boolean = False
    Friend Const ERROR_EVENT_CODE As Integer = -99 ' the value of the eventcode field that indicates an Error Event
#End Region
    ''' <summary>
    ''' StartupPath is the running executable's folder, so ICONS_PATH is looked up beside the
    ''' program.
    ''' </summary>
    Friend RACPRO_PATH As String = Application.StartupPath
    ''' <summary>
    ''' The trailing backslash lets the two prefs paths append a bare file name, while the serial
    ''' file sits under the all-users application data folder.
    ''' </summary>
    Friend MY_DOCUMENTS_RACPRO As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\Evrorex\RACPro\"
    Friend SERIAL_NUMBER_FILE_PATH As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\EVROREX\RACPro\Serial.prefs"
    Friend PREFS_FILE_PATH As String = MY_DOCUMENTS_RACPRO & "Prefs.prefs"
    Friend LAST8_FILE_PATH As String = MY_DOCUMENTS_RACPRO & "Last8.prefs"
    ''' <summary>
    ''' GetTempPath returns a path ending in a separator, so the folder name is appended directly
    ''' and BLUE_SPHERE and RED_SPHERE add their own backslash.
    ''' </summary>
    Friend EVROREX_TEMP_PATH As String = System.IO.Path.GetTempPath() & "EVROREX"
    Friend ICONS_PATH As String = RACPRO_PATH & "\Default Icons"   'folder with icons in it
    Friend UPDATES_FOLDER_PATH As String = MY_DOCUMENTS_RACPRO & "\Updates"
    Friend sessionIconPath As String = ICONS_PATH
    Friend GOOGLE_EARTH_INSTALLED As Boolean = False
    Friend GOOGLE_EARTH_PATH As String = ""
    ''' <summary>
    ''' With Option Strict Off the integer literals are converted to strings, so the array holds
    ''' "1", "2", up to "60".
    ''' </summary>
    Friend defaultIcons() As String = {1, 2, 3, 5, 6, 7, 8, 10, 15, 25, 30, 35, 40, 45, 50, 55, 60}
    Friend BLUE_SPHERE As String = EVROREX_TEMP_PATH & "\BlueSphere.ico"
    Friend RED_SPHERE As String = EVROREX_TEMP_PATH & "\RedSphere.ico"
    Friend openErrors As Short
    Friend progPrefs As preferences
    Friend serialNumberInfo As serialNumber
    Friend lastOpenDirectory As String ' used to remember where files were last referenced

    Public SHOW_RAW_COLUMNS As Boolean = False
    Public USE_SECOND_MONITOR As Boolean = False

    Friend maxMdiX As Short
    Friend maxMdiY As Short

    ''' <summary>
    ''' feetToMiles is 1/5280 and feetToKilometers is 0.3048/1000; toMPH (3600/5280) and toKPH
    ''' (0.3048 × 3.6) turn feet per second into speeds, e.g. 88 ft/s × 0.68181 ≈ 60 MPH and 88 ×
    ''' 1.09728 ≈ 96.6 KPH.
    ''' </summary>
    Friend Const feetToMiles As Double = 0.000189393 ' Conversion Values for English to Metric
    Friend Const feetToKilometers As Double = 0.0003048
    Friend Const toMPH As Double = 0.68181
    Friend Const toKPH As Double = 1.09728
    Public startTime As Date
    Public endTime As Date
    ''' <summary>
    ''' Margins, the autosave interval and the font colour are stored as strings and need parsing
    ''' before numeric use.
    ''' </summary>
    Public Structure preferences
        Dim tempDir As String
        Dim dataDir As String
        Dim schemesDir As String
        Dim defaultScheme As String
        Dim defaultUnits As String 'MPH or KPH
        Dim defaultGpsFormat As String 'HDDD.DDDD?, HDDD.MM.SS, or HDDD.MM.MMM
        Dim elapsedTimeFormat As String 'Format of Elapsed DAY:TIME to display in the event log
        Dim dmiCommPort As String
        Dim dmiBaudrate As Integer
        Dim showQuickStart As Boolean
        Dim realTimeWithGPS As Boolean
        Dim defaultMappingProgram As String
        Dim checkForMapPointAtStartup As Byte
        Dim defaultHeading As String  'SurveyName, StartDate
        Dim marginTop As String 'Top Margin for printer setup
        Dim marginBottom As String 'Bottom Margin for printer setup
        Dim marginLeft As String 'Left Margin for printer setup
        Dim marginRight As String 'Right Margin for printer setup
        Dim font As String
        Dim fontSize As Short
        Dim fontColor As String
        Dim allowRealTime As Boolean
        Dim eventNumberPosition As Short
        Dim eventCodePosition As Short
        Dim eventDescPosition As Short
        Dim commentPosition As Short
        Dim intDistPosition As Short
        Dim totalDistPosition As Short
        Dim DMIClockPosition As Short
        Dim elapsedTimePosition As Short
        Dim speedPosition As Short
        Dim latitudePosition As Short
        Dim longitudePosition As Short
        Dim HDOPPosition As Short
        Dim fixPosition As Short
        Dim satsPosition As Short
        Dim promptFilenameDuringExport As Boolean
        Dim showNewRACProVersionPrompt As Boolean
        Dim realTimeAutosaveInterval As String
    End Structure
    Public Structure serialNumber
        Dim bc As String
        Dim licenseType As String
        Dim expirationDate As Date
        Dim expired As Boolean
    End Structure
    ''' <summary>
    ''' Each member is an array that stays Nothing until sized; name pairs keep a RAW numeric form
    ''' beside a display form, e.g. LatitudeRAW as Double next to Latitude as String.
    ''' </summary>
    Public Structure studyColumnLayout
        Dim EventNum() As Integer
        Dim EventCode() As Integer
        Dim EventDescription() As String
        Dim Comment() As String
        Dim IntervalDistRAW() As Single
        Dim IntervalDist() As Single
        Dim TotalDistRAW() As Single
        Dim TotalDist() As Single
        Dim DMIClock() As String
        Dim ElapsedTimeRAW() As Integer
        Dim ElapsedTime() As String
        Dim SpeedRAW() As Short
        Dim Speed() As Short
        Dim LatitudeRAW() As Double
        Dim Latitude() As String
        Dim LatDirRAW() As Char
        Dim LongitudeRAW() As Double
        Dim Longitude() As String
        Dim LongDirRAW() As Char
        Dim HDOP() As Single
        Dim Fix() As String
        Dim Sats() As Short
    End Structure

    Friend Const _30_SEC As String = "30 Sec."
    Friend Const _1_MIN As String = "1 Min."
    Friend Const _5_MIN As String = "5 Min."
    Friend Const _10_MIN As String = "10 Min."

    ''' <summary>
    ''' The OLD_ constants give a second spelling for three of these labels, so matching on label
    ''' text must accept both forms.
    ''' </summary>
    Friend Const FEET_MPH As String = "Feet - MPH"
    Friend Const MILES_MPH As String = "Miles - MPH"
    Friend Const KILOMETERS_KPH As String = "Kilometers - KPH"
    Friend Const FEET_FEET_PER_SECOND As String = "Feet - Ft/Sec"
    Friend Const OLD_FEET_FEET_PER_SECOND As String = "Feet - Feet per Second"
    Friend Const DECIMAL_DEGREES As String = "Decimal Degrees"
    Friend Const DEGREES_DECIMAL_MINUTES As String = "Degrees, Decimal Mins"
    Friend Const DEGREES_MINUTES_SECONDS As String = "Degrees, Mins, Secs"
    Friend Const OLD_DEGREES_DECIMAL_MINUTES As String = "Degrees, Decimal Minutes"
    Friend Const OLD_DEGREES_MINUTES_SECONDS As String = "Degrees, Minutes, Seconds"

    ''' <summary>
    ''' The s suffix makes each hex literal a Short; commands run &amp;HC0 to &amp;HC4 with
    ''' SEND_NEXT_BLOCK continuing at &amp;HC5, and the baud codes run &amp;H80 to &amp;H84 in
    ''' ascending rate order.
    ''' </summary>
    Friend Const START_REAL_TIME As Short = &HC0s
    Friend Const START_REAL_TIME_GPS As Short = &HC1s
    Friend Const STOP_REAL_TIME As Short = &HC2s
    Friend Const CLEAR_DISTANCE As Short = &HC3s
    Friend Const EVENT_MARK As Short = &HC4s
    Friend Const BAUD_4800 As Short = &H80s
    Friend Const BAUD_9600 As Short = &H81s
    Friend Const BAUD_19200 As Short = &H82s
    Friend Const BAUD_38400 As Short = &H83s
    Friend Const BAUD_57600 As Short = &H84s
    Friend Const SEND_NEXT_BLOCK As Integer = &HC5
    Friend Const END_OF_DOWNLOAD As Integer = 1020

    Friend Const ICON_RESOURCE_CODE As String = "**EMBEDDED_RESOURCE**"
    ''' <summary>
    ''' FILE_FORMAT reuses the first two values, so ACCESS_MDB equals 0 and EXCEL_XLS equals 1, and
    ''' CSV_EXPORT has no enum member.
    ''' </summary>
    Friend Const ACCESS_EXPORT As Integer = 0
    Friend Const EXCEL_EXPORT As Integer = 1
    Friend Const CSV_EXPORT As Integer = 2

    Friend Enum FILE_FORMAT As Byte
        ACCESS_MDB = ACCESS_EXPORT
        EXCEL_XLS = EXCEL_EXPORT
    End Enum

End Module
