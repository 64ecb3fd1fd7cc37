' Declares data shapes for preferences, event schemes, surveys and an application version stamp,
' reusing many type names from modNewRacDeclares with different field types. Survey events are
' held as separate per-event arrays in SurveyEventData. Positions are split by GisInfo into a
' direction, whole degrees and minutes. Preferences, SurveyDataHeader, SurveyEventData and appInfo
' each carry a Filler field.
Option Strict Off
Option Explicit On

Module modWinRacDeclares
#Region "data"
    '-Preferences
	Public Structure Preferences
		Dim DataPath As String ' = 15
		Dim GPSCommPort As Short
		Dim GPSBaudRate As Short
		Dim LogGPSData As Boolean
		Dim DMICommPort As Short
		Dim AutoLogDist As Short
		Dim DMIUpdateDist As Short
		Dim GPSName As String
		Dim DMIType As String 
		Dim CurrentScheme As String ' = 30
		Dim AutoSave As Short
		Dim Heading1Title As String ' = 25
		Dim Heading2Title As String ' = 25
		Dim Heading3Title As String ' = 25
		Dim DefaultLatitude As Double
		Dim DefaultLongitude As Double
		Dim DefaultAltitude As Double
		Dim CenterMapOnLocation As Boolean
		Dim MapSymbolIDNum As Short
		Dim UseStartUpWizard As Boolean
		Dim EventCode0Def As Short
		''' <summary>
		''' Units and GPSFormat are Short here, while modNewRacDeclares stores them as String, so
		''' moving values between the two layouts relies on the implicit conversion Option Strict
		''' Off allows.
		''' </summary>
		Dim Units As Short
        Dim ElapsedTimeHMS As Boolean

        ' New RAC
        Dim RepHeading() As String ' = 75
        Dim InputModuleCode As Short
        Dim DMIBaudRate As Integer
        Dim SkipReportOptions As Boolean
        Dim SelectedReportCols As Short
        Dim GPSFormat As Short
        Dim SpdCat1Lower As Short
        Dim SpdCat2Lower As Short
        Dim SpdCat3Lower As Short
        Dim SpdCat1Upper As Short
        Dim SpdCat2Upper As Short
        Dim SpdCat3Upper As Short
        Dim ShowSpdCategories As Boolean
		
        Dim Filler As String ' = 91
    End Structure
	
	
    '-Scheme
    Public Structure schemeDescription
        Dim SchemeName As String
        Dim NumberOfEvents As Short
    End Structure
    Public Structure schemeEvents1
        Dim eventNumber() As Short
        Dim eventDesc() As String
    End Structure


    '-Survey
    Public Structure SurveyDataHeader
        Dim NumEvents As Integer
        Dim StartDate As Date
        Dim startTime As Date
        Dim Heading1 As String
        Dim Heading2 As String
        Dim Heading3 As String
        Dim DateModified As Date

        '- GPS data
        Dim Latitude As GisInfo
        Dim Longitude As GisInfo
        Dim EndLatitude As GisInfo
        Dim EndLongitude As GisInfo
        Dim FWVer2 As Boolean   ' HDOP, NumSats
        Dim Filler As String
        Dim Notes As String
    End Structure
    Public Structure SurveyEventData
        Dim EventCode() As Integer
        Dim EventNum() As Integer
        Dim Comment() As String
        Dim IntervalDist() As Single
        Dim TotalDist() As Single
        Dim RealTime() As Date
        ''' <summary>
        ''' ElapsedTime is a Date array here but an Integer array in the modNewRacDeclares
        ''' SurveyEventData, so the two structures cannot be copied field for field without
        ''' converting this value.
        ''' </summary>
        Dim ElapsedTime() As Date
        Dim Speed() As Short

        '-GPS data
        Dim Latitude() As Double
        Dim Longitude() As Double
        Dim Elevation() As Double
        '-GPS data - only if fw ver 2
        Dim HDOP() As Single
        Dim FixChar() As String
        Dim NumSats() As Short

        Dim Filler() As String
    End Structure

    ''' <summary>
    ''' A coordinate is split into a Short direction, whole degrees as Short and minutes as Single;
    ''' for example, 45 degrees 30.5 minutes is stored as gisDegrees 45 and gisMinutes 30.5.
    ''' </summary>
    Public Structure GisInfo
        Dim gisDirection As Short
        Dim gisDegrees As Short
        Dim gisMinutes As Single
    End Structure
    
    '-this contains the application version number at the time data was processed
    Public Structure appInfo
        ''' <summary>
        ''' The version is kept as three separate Short parts, whereas the appInfo in
        ''' modNewRacDeclares holds it as one major.minor.rev.build string.
        ''' </summary>
        Dim appMajor As Short
        Dim appMinor As Short
        Dim appRevision As Short
        Dim fillerText As String
    End Structure
	
#End Region
End Module
