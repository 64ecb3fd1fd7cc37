' Declares data shapes for application preferences, per-file report settings, event schemes and
' survey files with their GPS positions. A survey pairs a SurveyDataHeader with a SurveyEventData
' whose fields are separate arrays, one element per event. Positions use GisInfo, a direction
' character paired with a raw Double reading. With Option Strict Off, assigning between mismatched
' field types converts implicitly at run time rather than failing to compile.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Module modNewRacDeclares

#Region "data"
    
    ''' <summary>
    ''' Preferences, SurveyDataHeader, SurveyEventData, GisInfo and appInfo share names with types
    ''' in modWinRacDeclares, so code outside both modules must qualify them with the module name
    ''' because a bare name is ambiguous.
    ''' </summary>
    Public Structure Preferences
        '   version 1
        Dim tempPath As String
        Dim dataPath As String
        Dim schemesPath As String
        Dim DefaultScheme As String
        Dim Units As String
        Dim GPSFormat As String
        Dim ElapsedTimeHMS As String
        Dim defaultHeadings As String 'NOT USED ANYMORE - 2006.08.11

        Dim DMICommPort As String
        Dim DMIBaudRate As Integer
        Dim DMIType As String
        Dim GPSCommPort As Short
        Dim GPSBaudRate As Short
        Dim LogGPSData As Boolean
        Dim AutoLogDist As Short
        Dim DMIUpdateDist As Short
        Dim GPSName As String
        Dim Heading1Title As String
        Dim Heading2Title As String
        Dim Heading3Title As String
        Dim UseStartUpWizard As Boolean
        Dim OLD_EventCode0Def As Short

        '   version 2
        Dim OLD_RepHeading() As String
        Dim InputModuleCode As Short
        Dim SkipReportOptions As Boolean
        Dim SelectedReportCols As Short
        Dim SpdCat1Lower As Short
        Dim SpdCat2Lower As Short
        Dim SpdCat3Lower As Short
        Dim SpdCat1Upper As Short
        Dim SpdCat2Upper As Short
        Dim SpdCat3Upper As Short
        Dim ShowSpdCategories As Boolean
    End Structure
    
    Public Structure FilePreferences
        Dim gpsFormat As String
        Dim measurementUnits As String
        Dim columnsToPrint() As String
        Dim reportHeading As String
        Dim marginBottom As String
        Dim marginLeft As String
        Dim marginRight As String
        Dim marginTop As String
    End Structure

    '   scheme data
    Public Structure schemeEvents
        Dim eventNumber() As Short
        Dim eventDesc() As String
        Dim eventIcon() As String   'xxxDEPRECATED
    End Structure
    Public Structure schemeHeader
        Dim appVersion As String
        Dim SchemeName As String
        Dim schemeDescription As String
        Dim NumberOfEvents As Short
    End Structure
    Public Enum dataTypes
        typeString
        typeShort
        typeInteger
        typeDate
        typeBool
        typeChar
        typeSingle
        typeDouble
    End Enum

    '   data file data
    Public Structure SurveyDataHeader
        Dim SurveyName As String
        Dim NumEvents As Integer
        Dim StartDate As Date
        Dim startTime As Date
        Dim other As String
        Dim startLocation As String
        Dim endLocation As String
        Dim DateModified As Date
        Dim isThereGPS As Boolean
        '-
        Dim startLatitude As GisInfo
        Dim startLongitude As GisInfo
        Dim endLatitude As GisInfo
        Dim endLongitude As GisInfo
        Dim FWVer2 As Boolean
        Dim Notes As String
    End Structure
    Public Structure SurveyEventData
        '   V1
        Dim EventCode() As Integer
        Dim EventNum() As Integer
        Dim Comment() As String
        Dim IntervalDist() As Single
        Dim TotalDist() As Single
        Dim RealTime() As Date
        Dim ElapsedTime() As Integer
        Dim Speed() As Short
        Dim Latitude() As Double
        Dim LatDir() As Char
        Dim Longitude() As Double
        Dim LongDir() As Char
        Dim HDOP() As Single
        Dim FixChar() As String
        Dim NumSats() As Short
    End Structure
    Public Structure GisInfo
        Dim gisDirection As Char
        ''' <summary>
        ''' Holds the whole reading as one Double, unlike the degrees-and-minutes split used by the
        ''' GisInfo in modWinRacDeclares.
        ''' </summary>
        Dim gisRawGPS As Double
    End Structure
    Friend Structure schemePathAndName
        Dim name As String
        Dim path As String
        Dim isEmbedded As Boolean
    End Structure

    '----------------------------------------------------------------------
    Public Structure appInfo
        Dim appVersion As String                'format is: major.minor.rev.build
        Dim fileOpen As Boolean                 '* added with rev 2 for version compatibility
    End Structure
    '-----------------------------------------------------------------------------
#End Region

End Module
