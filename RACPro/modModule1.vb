Imports System.Globalization
Imports System.IO
Imports System.Reflection
Imports System.Xml

Module modModule1
    Private tmpFileHeader As modDownloadDeclares.tmpHeader
    Private tmpData As modDownloadDeclares.tmpDataEntries
    Private tmpGPS As modDownloadDeclares.tmpGPSinfo
    ''' <summary>
    ''' Win32 call that stops a window from repainting. Only one window can be locked at a time, and
    ''' passing 0 unlocks.
    ''' </summary>
    Public Declare Function LockWindowUpdate Lib "user32" (ByVal hwndLock As Integer) As Integer


    ''' <summary>
    ''' Eight slots, index 0 the most recent, saved as File1 to File8.
    ''' </summary>
    Public recentFiles(7) As String
    Private WithEvents lnkRecentFiles As New LinkLabel


    '===================================================================
    '= Determines if there is an updated version of the application
    '= available for download
    '===================================================================
    Public Function isANewerVersionAvailable(ByVal passedVersion As String) As Boolean
        Dim tmpMajor As Short                   '-- storage     Major version
        Dim tmpMinor As Short                   '-- storage     Minor version
        Dim tmpBuild As Short                   '-- storage     Build version
        Dim tmpRevision As Short
        Dim tmpLen As Short                     '-- storage     temp length issues

        ' A string ending in "WINRAC" is never treated as newer and is not parsed.
        If Microsoft.VisualBasic.Right(passedVersion, 6) = "WINRAC" Then
            isANewerVersionAvailable = False
            Exit Function
        End If

        tmpLen = InStr(passedVersion, ".")
        tmpMajor = CShort(Microsoft.VisualBasic.Left(passedVersion, tmpLen))

        passedVersion = Microsoft.VisualBasic.Right(passedVersion, Len(passedVersion) - tmpLen)
        tmpLen = InStr(passedVersion, ".")
        tmpMinor = CShort(Microsoft.VisualBasic.Left(passedVersion, tmpLen))

        passedVersion = Microsoft.VisualBasic.Right(passedVersion, Len(passedVersion) - tmpLen)
        tmpLen = InStr(passedVersion, ".")
        tmpBuild = CShort(Microsoft.VisualBasic.Left(passedVersion, tmpLen))
        tmpRevision = CShort(Microsoft.VisualBasic.Right(passedVersion, (Len(passedVersion) - tmpLen)))

        ' The version part is a string here; VB converts it to a number for the comparison, so 10
        ' ranks above 9.
        If Reflection.Assembly.GetExecutingAssembly.GetName.Version.Major.ToString > tmpMajor Then
            isANewerVersionAvailable = False
        ElseIf Reflection.Assembly.GetExecutingAssembly.GetName.Version.Major.ToString < tmpMajor Then
            isANewerVersionAvailable = True
        ElseIf Reflection.Assembly.GetExecutingAssembly.GetName.Version.Minor.ToString > tmpMinor Then
            isANewerVersionAvailable = False
        ElseIf Reflection.Assembly.GetExecutingAssembly.GetName.Version.Minor.ToString < tmpMinor Then
            isANewerVersionAvailable = True
        ElseIf Reflection.Assembly.GetExecutingAssembly.GetName.Version.Build.ToString > tmpBuild Then
            isANewerVersionAvailable = False
        ElseIf Reflection.Assembly.GetExecutingAssembly.GetName.Version.Build.ToString < tmpBuild Then
            isANewerVersionAvailable = True
        ElseIf Reflection.Assembly.GetExecutingAssembly.GetName.Version.Revision.ToString > tmpRevision Then
            isANewerVersionAvailable = False
        ElseIf Reflection.Assembly.GetExecutingAssembly.GetName.Version.Revision.ToString < tmpRevision Then
            isANewerVersionAvailable = True
        Else         '-- isANewerVersionAvailable same version
            isANewerVersionAvailable = False
        End If
    End Function

    '===================================================================
    '= This procedure opens a PocketPro DMI TMP file (version 1.05)
    '= for imput into the RAC system.  It is based on information
    '= found in pgs 15 and 20 of the PocketPro DMI Users Guide.
    '===================================================================
    Public Sub openTMP1(ByVal filePath As String)
        Dim tbyteBuffer(36) As Byte                 ' storage      temporary byte buffer for file read
        Dim tshortSeconds As Integer                ' storage      clock of the previous record in seconds
        Dim tstrBuildString As String               ' storage      build string for time conversion
        Dim tdHolder As Double                      ' storage      holder variable for conversion of double to double
        Dim tdGpsCoordinate As Double               ' storage      holder for GPS coordinates
        Dim tBinReader As New BinaryReader(File.Open(filePath, FileMode.Open))

        tbyteBuffer = tBinReader.ReadBytes(18)
        With tmpFileHeader
            ' Hex does not pad, so the two bytes join without a separator: 0x01,0x23 and 0x12,0x03
            ' both give "123".
            .eventCode = Hex(tbyteBuffer(0)) & Hex(tbyteBuffer(1))
            .surveyNumber = tbyteBuffer(2)
            .dmiRevision = tbyteBuffer(3)
            .dataEntryLength = tbyteBuffer(4)
            .gpsDefinition = tbyteBuffer(5)
            ' Bytes 6 to 11 are six ASCII characters grouped in pairs: "123456" becomes "12/34/56"
            ' followed by a carriage return.
            .dateRecorded = Chr(tbyteBuffer(6)) & Chr(tbyteBuffer(7)) & "/" & Chr(tbyteBuffer(8)) & Chr(tbyteBuffer(9)) & "/" & Chr(tbyteBuffer(10)) & Chr(tbyteBuffer(11)) & ControlChars.Cr
            .other = Chr(tbyteBuffer(12)) & Chr(tbyteBuffer(13)) & Chr(tbyteBuffer(14)) & Chr(tbyteBuffer(15)) & Chr(tbyteBuffer(16)) & Chr(tbyteBuffer(17)) & ControlChars.Cr
        End With

        tshortSeconds = 0
        tbyteBuffer = tBinReader.ReadBytes(36)
        Do Until tbyteBuffer(0) = 255 And tbyteBuffer(1) = 255 And tbyteBuffer(2) = 255 And tbyteBuffer(3) = 255
            ' Every record overwrites the module-level tmpData and tmpGPS, so after the loop they
            ' hold only the last record read before the marker.
            With tmpData
                .eventCode = Hex(tbyteBuffer(0)) & Hex(tbyteBuffer(1))
                .speed = tbyteBuffer(2)
                ' Bytes 3 to 5 are a 24-bit big-endian distance: 0x01, 0x02, 0x03 give 65536 + 512
                ' + 3 = 66051.
                .distance = CStr(tbyteBuffer(3) * 256 * 256 + tbyteBuffer(4) * 256 + tbyteBuffer(5))
                ' Each time byte holds two decimal digits, so Hex returns them as written: 0x09,
                ' 0x30, 0x15 read as "9:30:15". Single-digit values keep no leading zero.
                .time = Hex(tbyteBuffer(6)) & ":" & Hex(tbyteBuffer(7)) & ":" & Hex(tbyteBuffer(8))
                ' The Hex digit strings are converted to numbers for the arithmetic, so 0x01,
                ' 0x02, 0x03 count as 3600 + 120 + 3 = 3723 seconds. The previous record's clock,
                ' kept in tshortSeconds, is then subtracted.
                .elapsedTime = 60 * (60 * Hex(tbyteBuffer(6))) + 60 * Hex(tbyteBuffer(7)) + Hex(tbyteBuffer(8)) - tshortSeconds
                tshortSeconds += CInt(.elapsedTime)
            End With
            ' The GPS UTC time in bytes 15 to 17 uses the same two-digits-per-byte encoding; Val
            ' turns each digit string into a plain number.
            tstrBuildString = Val(Hex(tbyteBuffer(15))) & ":" & Val(Hex(tbyteBuffer(16))) & ":" & Val(Hex(tbyteBuffer(17)))
            tstrBuildString = String.Format(tstrBuildString, "hh:mm:ss")
            ' Bytes 18 and 19 are appended in decimal with no padding: 5 and 20 give ".520".
            tmpGPS.UTC = tstrBuildString & "." & tbyteBuffer(18) & tbyteBuffer(19)

            ' convert the latitude, longitude and altitude to a var type double
            tdHolder = Val(Hex(tbyteBuffer(20)).PadLeft(1, "0"c) & Hex(tbyteBuffer(21)).PadLeft(2, "0"c) & Hex(tbyteBuffer(22)).PadLeft(2, "0"c) & "." & Hex(tbyteBuffer(23)).PadLeft(2, "0"c) & Hex(tbyteBuffer(24)).PadLeft(2, "0"c))

            ' Byte 25 is the hemisphere character, placed after the formatted value.
            tmpGPS.assembledLatitude = formatLat(tdHolder) & Chr(tbyteBuffer(25)) & ControlChars.Cr


            tdGpsCoordinate = Val(Hex(tbyteBuffer(26)).PadLeft(1, "0"c) & Hex(tbyteBuffer(27)).PadLeft(2, "0"c) & Hex(tbyteBuffer(28)).PadLeft(2, "0"c) & "." & Hex(tbyteBuffer(29)).PadLeft(2, "0"c) & Hex(tbyteBuffer(30)).PadLeft(2, "0"c))

            ' Same layout as latitude: the value is in bytes 26 to 30 and the hemisphere character
            ' is in byte 31.
            tmpGPS.assembledLongitude = formatLong(tdGpsCoordinate) & Chr(tbyteBuffer(31)) & ControlChars.Cr


            '=== This probably needs to be changed, because
            '=== i think exporting to a TMP file with
            '=== DMI marker will cause this condition.
            '=== The reason is that the export routine to
            '=== TMP will NOT put the decimal return in
            '=== Second 3 will end up being loaded as
            '== ----> -->187,187
            If tbyteBuffer(0) & tbyteBuffer(1) = CStr(187) & CStr(187) Then tshortSeconds -= 1

            ' Read at the end of the loop so that the loop test checks the next record for the
            ' marker before it is parsed.
            tbyteBuffer = tBinReader.ReadBytes(36)
        Loop

        tBinReader.Close()

        ' Hides the download dialog and opens a new study window as a child of the main MDI form.
        frmDownload.Hide()
        Dim tfrmOpeningStudy As New frmStudy With {.MdiParent = frmMainMDI}
        tfrmOpeningStudy.Show()

    End Sub

    '===================================================================
    '= FormatLat and FormatLong exist so all of the format styles for
    '= latitude and longitude can be grouped in one place.  Right now
    '= It contains code for all of the options we are using.
    '===================================================================
    Friend Function formatLat(ByVal lat As Double, Optional ByVal gpsFormat As String = "", Optional ByVal direction As String = "") As String
        Dim decpos As Short        ' storage           position of decimal in a string
        Dim degrees As String
        Dim decMinutes As String
        Dim secMinutes As String
        Dim numFormat As Short = gpsFormatNumber(gpsFormat, 2)
        Dim retStr As String = ""
        If lat = 0 Then Return "0"

        Select Case numFormat
            Case 0
                If lat = -999.0# Then
                    formatLat = "-999.000000" & Chr(176S)
                    Return formatLat
                Else

                    ' Five integer digits hold up to three degree digits and two minute digits:
                    ' 4123.4567 formats as "04123.4567", and decpos is 6.
                    retStr = Format(lat, "00000.0000")
                    decpos = InStr(retStr, CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)

                    ' extract the degrees portion of the number and add ° sign
                    degrees = String.Format(Mid(retStr, decpos - 5, decpos - 3), "##0")
                    degrees = degrees.TrimStart("0"c)
                    ' make the decimal minutes portion
                    decMinutes = String.Format(Mid(retStr, decpos - 2), "#0.0000")
                    decMinutes = decMinutes.TrimStart("0"c)

                    ' put degrees and decimal minutes together to get total
                    retStr = Format(Val(degrees) + CDbl(decMinutes) / 60#, "##0.000000") & Chr(176S)

                End If

            Case 1
                If lat = -999.0# Then
                    formatLat = "-999" & Chr(176S) & " 0.00'"
                    Return formatLat
                Else

                    retStr = Format(lat, "00000.0000")
                    decpos = InStr(retStr, CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)
                    ' extract the degrees portion
                    degrees = String.Format(Mid(retStr, decpos - 5, decpos - 3), "##0")
                    degrees = degrees.TrimStart("0"c)
                    ' make the decimal minutes portion
                    decMinutes = String.Format(Mid(retStr, decpos - 2), "#0.0000")
                    decMinutes = decMinutes.TrimStart("0"c)

                    ' The example gives "41° 23.4567'".
                    retStr = degrees & Chr(176S) & " " & decMinutes & "'"
                End If

            Case 2
                If lat = -999.0# Then
                    formatLat = "-999" & Chr(176S) & " 0' 0""" & ""
                    Return formatLat
                Else
                    retStr = Format(lat, "00000.0000")
                    decpos = InStr(retStr, CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)
                    ' extract the degrees portion
                    degrees = String.Format(Mid(retStr, decpos - 5, decpos - 3), "##0")
                    degrees = degrees.TrimStart("0"c)

                    'extract the minutes portion
                    decMinutes = String.Format(Mid(retStr, decpos - 2, 2), "#0")

                    ' extract the seconds portion
                    secMinutes = String.Format((CDbl(Microsoft.VisualBasic.Right(retStr, 5)) * 60).ToString, "#0.###") & """"
                    ' TrimStart drops leading zeros, so half a second shows as ".5".
                    secMinutes = secMinutes.TrimStart("0"c)

                    retStr = degrees & Chr(176S) & " " & decMinutes & "' " & secMinutes
                End If
        End Select
        formatLat = withDirection(retStr, numFormat, direction, "S")
    End Function

    ''' <summary>
    ''' The format number of a GPS format name, old or new: 0 decimal degrees, 1 degrees and
    ''' decimal minutes, 2 degrees, minutes and seconds.
    ''' </summary>
    Private Function gpsFormatNumber(ByVal gpsFormat As String, ByVal defaultFormat As Short) As Short
        Select Case gpsFormat
            Case DECIMAL_DEGREES
                Return 0
            Case DEGREES_DECIMAL_MINUTES, OLD_DEGREES_DECIMAL_MINUTES
                Return 1
            Case DEGREES_MINUTES_SECONDS, OLD_DEGREES_MINUTES_SECONDS
                Return 2
        End Select
        Return defaultFormat
    End Function

    ''' <summary>
    ''' Decimal degrees are signed (negative to the south or west); the other formats end with the
    ''' direction letter.
    ''' </summary>
    Private Function withDirection(ByVal formatted As String, ByVal numFormat As Short, ByVal direction As String, ByVal negativeDirection As String) As String
        If numFormat = 0 Then
            If UCase(direction) = negativeDirection Then Return "-" & formatted
            Return formatted
        End If
        Return Trim(formatted & " " & direction)
    End Function

    ''' <summary>
    ''' Same scheme as formatLat: 12345.6789 yields "123° 45.6789'". Without a format name
    ''' numFormat is 1, the degrees and decimal minutes branch.
    ''' </summary>
    Friend Function formatLong(ByVal longitude As Double, Optional ByVal gpsFormat As String = "", Optional ByVal direction As String = "") As String
        Dim decpos As Short        ' storage       position of decimal of string
        Dim degrees As String
        Dim decMinutes As String
        Dim secMinutes As String
        Dim numFormat As Short = gpsFormatNumber(gpsFormat, 1)
        Dim retStr As String = ""
        If longitude = 0 Then Return "0"

        Select Case numFormat
            Case 0
                If longitude = -999.0# Then
                    formatLong = "-999.000000" & Chr(176S)
                    Return formatLong
                Else
                    retStr = Format(longitude, "00000.0000")
                    decpos = InStr(retStr, CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)
                    ' extract the degrees portion of the number and add ° sign
                    degrees = String.Format(Mid(retStr, decpos - 5, decpos - 3), "##0")
                    degrees = degrees.TrimStart("0"c)
                    ' make the decimal minutes portion
                    decMinutes = String.Format(Mid(retStr, decpos - 2), "#0.0000")
                    decMinutes = decMinutes.TrimStart("0"c)

                    ' put degrees and decimal minutes together to get total
                    retStr = Format(Val(degrees) + CDbl(decMinutes) / 60.0#, "##0.000000") & Chr(176S)

                End If
            Case 1
                If longitude = -999.0# Then
                    formatLong = "-999" & Chr(176S) & " 0.00'"
                    Return formatLong
                Else
                    retStr = Format(longitude, "00000.0000")
                    decpos = InStr(retStr, CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)
                    ' extract the degrees portion
                    degrees = String.Format(Mid(retStr, decpos - 5, decpos - 3), "###0")
                    degrees = degrees.TrimStart("0"c)
                    ' make the decimal minutes portion
                    decMinutes = String.Format(Mid(retStr, decpos - 2), "#0.0000")
                    decMinutes = decMinutes.TrimStart("0"c)

                    retStr = degrees & Chr(176S) & " " & decMinutes & "'"
                End If
            Case 2
                If longitude = -999.0# Then
                    formatLong = "-999" & Chr(176S) & " 0' 0""" & ""
                    Return formatLong
                Else
                    retStr = Format(longitude, "00000.0000")
                    decpos = InStr(retStr, CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)
                    ' extract the degrees portion
                    degrees = String.Format(Mid(retStr, decpos - 5, decpos - 3), "##0")
                    degrees = degrees.TrimStart("0"c)

                    'extract the minutes portion
                    decMinutes = String.Format(Mid(retStr, decpos - 2, 2), "#0")
                    ' Unlike formatLat, minutes lose their leading zero here, so 5 minutes shows
                    ' as "5'".
                    decMinutes = decMinutes.TrimStart("0"c)

                    ' extract the seconds portion
                    secMinutes = String.Format((CDbl(Microsoft.VisualBasic.Right(retStr, 5)) * 60).ToString, "#0.###") & """"
                    secMinutes = secMinutes.TrimStart("0"c)

                    retStr = degrees & Chr(176S) & " " & decMinutes & "' " & secMinutes
                End If

        End Select
        formatLong = withDirection(retStr, numFormat, direction, "W")
    End Function

    '=========================================
    '= Gets all of the information for the
    '= program information header
    '=========================================
    Public Function getWinRacAppInfo(ByVal binReader As BinaryReader)
        Dim tAppInfo As modWinRacDeclares.appInfo

        tAppInfo.appMajor = binReader.ReadInt16()
        tAppInfo.appMinor = binReader.ReadInt16()
        tAppInfo.appRevision = binReader.ReadInt16()
        tAppInfo.fillerText = binReader.ReadChars(10)

        Return tAppInfo
    End Function

    '=========================================
    '= Gets all of the information in the 
    '= program preferences header
    '=========================================
    Public Function getWinRacPrefs(ByVal binReader As BinaryReader)
        Dim prefs As modWinRacDeclares.Preferences

        prefs.DataPath = binReader.ReadChars(78)
        prefs.GPSCommPort = binReader.ReadInt16()
        prefs.GPSBaudRate = binReader.ReadInt16()
        prefs.LogGPSData = Not (binReader.ReadInt16() = 0)
        prefs.DMICommPort = binReader.ReadInt16()
        prefs.AutoLogDist = binReader.ReadInt16()
        prefs.DMIUpdateDist = binReader.ReadInt16()
        prefs.GPSName = binReader.ReadChars(64)
        prefs.DMIType = binReader.ReadChars(64)
        prefs.CurrentScheme = binReader.ReadChars(40)
        ' Not stored, but read so that the heading titles start at the right offset.
        binReader.ReadInt16()
        prefs.Heading1Title = binReader.ReadChars(32)
        prefs.Heading2Title = binReader.ReadChars(32)
        prefs.Heading3Title = binReader.ReadChars(32)
        ' Three Doubles and two Int16 values (28 bytes) are read only to keep the following fields
        ' at their offsets.
        binReader.ReadDouble()
        binReader.ReadDouble()
        binReader.ReadDouble()
        binReader.ReadInt16()
        binReader.ReadInt16()
        prefs.UseStartUpWizard = Not (binReader.ReadInt16() = 0)
        prefs.EventCode0Def = binReader.ReadInt16()
        prefs.Units = binReader.ReadInt16()
        prefs.ElapsedTimeHMS = Not (binReader.ReadInt16() = 0)
        ReDim prefs.RepHeading(2)
        For i As Short = 0 To 2
            prefs.RepHeading(i) = binReader.ReadChars(64)
        Next
        prefs.InputModuleCode = binReader.ReadInt16()
        prefs.DMIBaudRate = binReader.ReadInt32()
        prefs.SkipReportOptions = Not (binReader.ReadInt16() = 0)
        prefs.SelectedReportCols = binReader.ReadInt16()
        prefs.GPSFormat = binReader.ReadInt16()
        prefs.SpdCat1Lower = binReader.ReadInt16()
        prefs.SpdCat2Lower = binReader.ReadInt16()
        prefs.SpdCat3Lower = binReader.ReadInt16()
        prefs.SpdCat1Upper = binReader.ReadInt16()
        prefs.SpdCat2Upper = binReader.ReadInt16()
        prefs.SpdCat3Upper = binReader.ReadInt16()
        prefs.ShowSpdCategories = Not (binReader.ReadInt16() = 0)
        prefs.Filler = binReader.ReadChars(22)

        Return prefs
    End Function

    '==========================================
    '= Get the information from the Survey
    '= Data header.  This is the first thing 
    '= in the survey data file.
    '==========================================
    Public Function getWinRacSurveyDataHeader(ByVal binreader As BinaryReader)
        Dim surveyData As modWinRacDeclares.SurveyDataHeader

        surveyData.NumEvents = binreader.ReadInt32()
        surveyData.StartDate = Date.FromOADate(binreader.ReadDouble())
        surveyData.startTime = Date.FromOADate(binreader.ReadDouble())
        surveyData.Heading1 = binreader.ReadChars(64)
        surveyData.Heading2 = binreader.ReadChars(64)
        surveyData.Heading3 = binreader.ReadChars(64)
        surveyData.DateModified = Date.FromOADate(binreader.ReadDouble())
        surveyData.Latitude.gisDirection = binreader.ReadInt16()
        surveyData.Latitude.gisDegrees = binreader.ReadInt16()
        surveyData.Latitude.gisMinutes = binreader.ReadSingle()
        surveyData.Longitude.gisDirection = binreader.ReadInt16()
        surveyData.Longitude.gisDegrees = binreader.ReadInt16()
        surveyData.Longitude.gisMinutes = binreader.ReadSingle()
        surveyData.EndLatitude.gisDirection = binreader.ReadInt16()
        surveyData.EndLatitude.gisDegrees = binreader.ReadInt16()
        surveyData.EndLatitude.gisMinutes = binreader.ReadSingle()
        surveyData.EndLongitude.gisDirection = binreader.ReadInt16()
        surveyData.EndLongitude.gisDegrees = binreader.ReadInt16()
        surveyData.EndLongitude.gisMinutes = binreader.ReadSingle()
        surveyData.FWVer2 = Not (binreader.ReadInt16() = 0)
        surveyData.Filler = binreader.ReadChars(2)
        surveyData.Notes = binreader.ReadChars(128)

        Return surveyData

    End Function

    '==========================================
    '= Get the information from the Survey
    '= Data header.  This is the first thing 
    '= in the survey data file.
    '==========================================
    Public Function getNewRacFormatAppInfo(ByVal binReader As BinaryReader)
        Dim startID As Int16
        Dim tApp As modNewRacDeclares.appInfo

        startID = 1000
        tApp.appVersion = CStr(getHeaderValue(binReader, startID, dataTypes.typeString))
        startID = 1001
        tApp.fileOpen = CBool(getHeaderValue(binReader, startID, dataTypes.typeBool))

        Return tApp
    End Function

    '==========================================
    '= Get the information from the Survey
    '= Data header.  This is the first thing 
    '= in the survey data file.
    '==========================================
    Public Function getNewRacFormatPrefs(ByVal binReader As BinaryReader)
        Dim startID As Int16
        Dim tPrefs As modNewRacDeclares.Preferences

        startID = 2000
        tPrefs.tempPath = CStr(getHeaderValue(binReader, startID, dataTypes.typeString))
        startID = 2001
        tPrefs.dataPath = CStr(getHeaderValue(binReader, startID, dataTypes.typeString))
        startID = 2002
        tPrefs.schemesPath = CStr(getHeaderValue(binReader, startID, dataTypes.typeString))
        startID = 2003
        tPrefs.DefaultScheme = CStr(getHeaderValue(binReader, startID, dataTypes.typeString))
        MsgBox(tPrefs.DefaultScheme)
        startID = 2004
        tPrefs.Units = CStr(getHeaderValue(binReader, startID, dataTypes.typeString))
        startID = 2005
        tPrefs.GPSFormat = CStr(getHeaderValue(binReader, startID, dataTypes.typeString))
        startID = 2006
        tPrefs.ElapsedTimeHMS = CStr(getHeaderValue(binReader, startID, dataTypes.typeString))

        startID = 3000
        tPrefs.DMICommPort = CStr(getHeaderValue(binReader, startID, dataTypes.typeString))
        startID = 3001
        tPrefs.DMIBaudRate = CInt(getHeaderValue(binReader, startID, dataTypes.typeInteger))
        startID = 3002
        tPrefs.DMIType = CStr(getHeaderValue(binReader, startID, dataTypes.typeString))


        '=====================================================

        startID = 4000
        tPrefs.defaultHeadings = CStr(getHeaderValue(binReader, startID, dataTypes.typeString))


        Return tPrefs

    End Function

    '==========================================
    '= Get the information from the Survey
    '= Data header.  This is the first thing 
    '= in the survey data file.
    '==========================================
    Public Function getNewRacformatSurveyDataHeader(ByVal binreader As BinaryReader)
        Dim startID As Int16
        Dim tSurveyheader As modNewRacDeclares.SurveyDataHeader

        '== StartID contains the field that we are looking
        '== for in a given survey data header.  It is
        '== also how we are using an accessor dictionary.
        '== We are going to cheat a tad and assume that all
        '== of our possible survey data headers will have
        '== the same types of fields.  Including a dictionary
        '== will allow us to just add to the definitions
        '== should we need to in the future.
        startID = 6000                                                  '-- The value contains a reference to the field I want to return.
        tSurveyheader.SurveyName = CStr(getHeaderValue(binreader, startID, dataTypes.typeString))

        startID = 6001
        tSurveyheader.NumEvents = CInt(getHeaderValue(binreader, startID, dataTypes.typeInteger))
        startID = 6002
        ' A date that is missing or not in M/d/yyyy leaves StartDate at Date.MinValue.
        ' TryParseExact sets that value on failure, and its Boolean result is ignored here.
        Date.TryParseExact(getHeaderValue(binreader, startID, dataTypes.typeString), "M/d/yyyy", CultureInfo.InvariantCulture, DateTimeStyles.None, tSurveyheader.StartDate)
        startID = 6003
        ' A time-only pattern with DateTimeStyles.None fills the date part with today's date.
        Date.TryParseExact(getHeaderValue(binreader, startID, dataTypes.typeString), "HH:mm:ss", CultureInfo.InvariantCulture, DateTimeStyles.None, tSurveyheader.startTime)
        startID = 6004
        tSurveyheader.other = CStr(getHeaderValue(binreader, startID, dataTypes.typeString))
        startID = 6005
        tSurveyheader.startLocation = CStr(getHeaderValue(binreader, startID, dataTypes.typeString))
        startID = 6006
        tSurveyheader.endLocation = CStr(getHeaderValue(binreader, startID, dataTypes.typeString))
        startID = 6007
        Date.TryParseExact(getHeaderValue(binreader, startID, dataTypes.typeString), "M/d/yyyy", CultureInfo.InvariantCulture, DateTimeStyles.None, tSurveyheader.DateModified)
        startID = 6008
        tSurveyheader.isThereGPS = CBool(getHeaderValue(binreader, startID, dataTypes.typeBool))
        startID = 6009
        ' CChar keeps only the first character of the value.
        tSurveyheader.startLatitude.gisDirection = CChar(getHeaderValue(binreader, startID, dataTypes.typeChar))

        startID = 6010
        tSurveyheader.startLatitude.gisRawGPS = CDbl(getHeaderValue(binreader, startID, dataTypes.typeDouble))
        startID = 6011
        tSurveyheader.startLongitude.gisDirection = CChar(getHeaderValue(binreader, startID, dataTypes.typeChar))
        startID = 6012
        tSurveyheader.startLongitude.gisRawGPS = CDbl(getHeaderValue(binreader, startID, dataTypes.typeDouble))

        startID = 6013
        tSurveyheader.endLatitude.gisDirection = CChar(getHeaderValue(binreader, startID, dataTypes.typeChar))
        startID = 6014
        tSurveyheader.endLatitude.gisRawGPS = CDbl(getHeaderValue(binreader, startID, dataTypes.typeDouble))

        startID = 6015
        tSurveyheader.endLongitude.gisDirection = CChar(getHeaderValue(binreader, startID, dataTypes.typeChar))
        startID = 6016
        tSurveyheader.endLongitude.gisRawGPS = CDbl(getHeaderValue(binreader, startID, dataTypes.typeDouble))
        startID = 6017
        tSurveyheader.FWVer2 = CBool(getHeaderValue(binreader, startID, dataTypes.typeBool))
        startID = 6018
        tSurveyheader.Notes = CStr(getHeaderValue(binreader, startID, dataTypes.typeString))

        Return tSurveyheader

    End Function

    '==========================================
    '= Get the information from the Survey
    '= Data header.  This is the first thing 
    '= in the survey data file.
    '==========================================
    Public Function getNewRacFormatLocalPrefs(ByVal binReader As BinaryReader)
        Dim startID As Int16
        Dim tFilePrefs As modNewRacDeclares.FilePreferences
        '== StartID contains the field that we are looking
        '== for in a given survey data header.  It is
        '== also how we are using an accessor dictionary.
        '== We are going to cheat a tad and assume that all
        '== of our possible survey data headers will have
        '== the same types of fields.  Including a dictionary
        '== will allow us to just add to the definitions
        '== should we need to in the future.
        startID = 5000
        tFilePrefs.gpsFormat = getHeaderValue(binReader, startID, dataTypes.typeString)
        startID = 5001
        tFilePrefs.reportHeading = getHeaderValue(binReader, startID, dataTypes.typeString)
        startID = 5002
        tFilePrefs.measurementUnits = getHeaderValue(binReader, startID, dataTypes.typeString)
        startID = 5003
        tFilePrefs.marginBottom = getHeaderValue(binReader, startID, dataTypes.typeString)
        startID = 5004
        tFilePrefs.marginLeft = getHeaderValue(binReader, startID, dataTypes.typeString)
        startID = 5005
        tFilePrefs.marginRight = getHeaderValue(binReader, startID, dataTypes.typeString)
        startID = 5006
        tFilePrefs.marginTop = getHeaderValue(binReader, startID, dataTypes.typeString)

        ' ensure the 1.2 preference settings are there in proper case or get correct them
        updateOldRacProPreferences(tFilePrefs)

        Return tFilePrefs

    End Function


    '==========================================
    '= Update preferences from file data
    '= that was created by a previous version
    '= of RACPro.
    '==========================================
    Public Sub updateOldRacProPreferences(ByRef prefs As Object)
        ' take out any older v1.2 gimmiks that might exist
        If prefs.GetType Is GetType(modGlobals.preferences) Then
            ' this is a v1.2 file
            ' check and update preferences.   First the default scheme
            Select Case UCase(progPrefs.defaultScheme)
                Case "*DEFAULT"
                    progPrefs.defaultScheme = "*Presets"

                Case "*DEFAULT WITH ICONS"
                    progPrefs.defaultScheme = "*Presets with Google Icons"

            End Select

            ' then GpsFormat preference
            Select Case UCase(progPrefs.defaultGpsFormat)
                Case "DEGREES, DECIMAL MINUTES"
                    progPrefs.defaultGpsFormat = "Degrees, Decimal Mins"

                Case "DEGREES, MINUTES, SECONDS"
                    progPrefs.defaultGpsFormat = "Degrees, Mins, Secs"

            End Select

            ' then finally Units
            If UCase(progPrefs.defaultUnits) = "FEET - FEET PER SECOND" Then
                progPrefs.defaultUnits = "Feet - Ft/Sec"
            End If

        Else
            ' this is v1.3.x
            Select Case UCase(prefs.gpsFormat)
                Case "DEGREES, DECIMAL MINUTES"
                    prefs.gpsFormat = "Degrees, Decimal Mins"

                Case "DEGREES, MINUTES, SECONDS"
                    prefs.gpsFormat = "Degrees, Mins, Secs"

            End Select

            If UCase(prefs.measurementUnits) = "FEET - FEET PER SECOND" Then
                prefs.measurementUnits = "Feet - Ft/Sec"
            End If

        End If

    End Sub

    ''' <summary>
    ''' Skips tagged records, discarding their values, until the record tagged 9000 has been
    ''' consumed with its value. This leaves the stream at the first byte of the event data that
    ''' follows it. It returns True whenever it returns; a missing tag ends in EndOfStreamException.
    ''' </summary>
    Public Function getSurveyDataStart(ByVal binreader As BinaryReader) As Boolean
        Dim startID As Int16
        Dim tag As Int16
        startID = 9000                                  '-- The value contains the field where we know the survey data starts
        '== This is a "Forever" loop in case
        '== the tag is not found.
        Do
            ' The tag is compared only after the record's value has been read, so the 9000
            ' record's own value is skipped as well.
            tag = binreader.ReadInt16()                       '-- ID1, ID2 not really useful here.  Don't read, do increment though.
            Select Case CShort(binreader.ReadUInt16())
                Case dataTypes.typeString
                    binreader.ReadString()
                Case dataTypes.typeShort
                    binreader.ReadInt16()
                Case dataTypes.typeInteger
                    binreader.ReadInt32()
                Case dataTypes.typeDate
                    binreader.ReadString()
                Case dataTypes.typeBool
                    binreader.ReadBoolean()
                Case dataTypes.typeChar
                    binreader.ReadChar()
                Case dataTypes.typeSingle
                    binreader.ReadSingle()
                Case dataTypes.typeDouble
                    binreader.ReadDouble()
            End Select
        Loop Until tag = startID
        getSurveyDataStart = True
    End Function

    '==========================================
    '= Gets the first part of a scheme description
    '= to build out the menus
    '= in the survey window.
    '==========================================
    Public Function getSchemeDescription(ByVal binReader As BinaryReader)
        Dim schemedes As modWinRacDeclares.schemeDescription
        schemedes.SchemeName = binReader.ReadChars(40)
        schemedes.NumberOfEvents = binReader.ReadInt16()

        Return schemedes

    End Function

    ''' <summary>
    ''' Reads tagged records forward from the current position until one carries idByte, then
    ''' returns that record's value. Each record is an Int16 tag, then a UInt16 type code, then a
    ''' value whose shape the type code decides: 0 and 3 a length-prefixed string, 1 Int16, 2 Int32,
    ''' 4 a one-byte Boolean, 5 Char, 6 Single, 7 Double. The dataType argument plays no part in the
    ''' read; the file's type code does. The reader never rewinds, so callers must request tags in
    ''' the order they occur in the file, and a tag that has already been passed is not found again.
    ''' </summary>
    Private Function getHeaderValue(ByVal binReader As BinaryReader, ByVal fieldID As Int16, ByVal dataType As Int16) As Object
        '== Sometimes StartID has information that
        '== we are not actually receiving from
        '== our incoming data file.  It acts
        '== as a break point in the case that
        '== no tag is found.  So, let's extend this
        '== data format thing just a little tad
        '== and assume that the new data format
        '== is just like what would have been
        '== old data format.  I just need to see
        '== that begin/end on an individual basis
        '== as needed.
        Dim startPos As Integer
        Dim tobjReturn As Object = Nothing
        startPos = binReader.BaseStream.Position
        Dim tag As Int16
        '== This is a "Forever" loop in case
        '== the tag is not found.

        Do
            tag = binReader.ReadInt16()                       '-- ID1, ID2 not really useful here.  Don't read, do increment though.
            ' CShort on a type code above 32767 throws OverflowException. A code outside 0 to 7
            ' reads no value, so the next pass takes that value's bytes as the following tag.
            Select Case CShort(binReader.ReadUInt16())                                               '-- Store what value it is!
                Case dataTypes.typeString
                    tobjReturn = binReader.ReadString()
                Case dataTypes.typeShort
                    tobjReturn = binReader.ReadInt16()
                Case dataTypes.typeInteger
                    tobjReturn = binReader.ReadInt32()
                Case dataTypes.typeDate
                    tobjReturn = binReader.ReadString()
                Case dataTypes.typeBool
                    tobjReturn = binReader.ReadBoolean()
                Case dataTypes.typeChar
                    tobjReturn = binReader.ReadChar()
                Case dataTypes.typeSingle
                    tobjReturn = binReader.ReadSingle()
                Case dataTypes.typeDouble
                    tobjReturn = binReader.ReadDouble()
            End Select

            ' Every record passed over on the way to the requested tag adds one to openErrors;
            ' openForMerge takes a nonzero count as a sign that the file carries fields this
            ' reader does not ask for.
            If fieldID = tag Then
                Exit Do                                                     '-- Found the data, no longer need  to loop
            Else
                openErrors += 1
            End If

        Loop Until tag = fieldID
        Return tobjReturn
    End Function

    '================================================
    '= Get the current software version of the 
    '= running binary
    '================================================
    Public Function getAppVersion()
        Dim fvi As FileVersionInfo = FileVersionInfo.GetVersionInfo(Application.ExecutablePath)
        Dim version As String = fvi.FileVersion

        getAppVersion = "v" & version

    End Function

    ''' <summary>
    ''' Keeps up to eight recent paths, newest at index 0. A path already listed moves to the top,
    ''' and the entries above it shift down one place. A new path pushes every entry down and drops
    ''' the eighth. Example: [A, B, C, D] plus C gives [C, A, B, D]; plus E gives [E, A, B, C, D].
    ''' </summary>
    Public Sub addRecentFile(ByVal fileName As String)
        Dim tmpList(7) As String
        Dim tmpCopy(7) As String
        Dim repeated As Short = 0
        Dim i, j As Short

        ' When the list file is absent, tmpCopy stays as eight Nothing entries.
        If IO.File.Exists(LAST8_FILE_PATH) Then tmpCopy = XMLLast8ReadAll()


        ' make a backup copy of what is in the recent file list
        tmpCopy.CopyTo(tmpList, 0)

        ' only proceed if the XML file actually exists
        If tmpList(0) <> "" Then
            ' now check to see if the fileName is already in the array
            For i = 0 To 7
                ' The comparison is case-sensitive, so one path in two letter cases takes two
                ' slots.
                If tmpList(i) = fileName Then
                    ' the file is already in the array. move it to the top & set the repeated flag
                    For j = i To 1 Step -1
                        tmpList(j) = tmpCopy(j - 1)
                    Next
                    repeated = 1
                    Exit For
                End If
            Next
        End If

        ' if the file isn't already in the array, move everybody down
        If repeated = 0 Then
            For i = 0 To 6
                tmpList(i + 1) = tmpCopy(i)
            Next
        End If

        tmpList(0) = fileName

        ' Must be assigned before the write below, which reads recentFiles.
        recentFiles = tmpList

        XMLLast8WriteAll()

    End Sub

    ''' <summary>
    ''' e is accessed late-bound and must have a KeyChar; character 27 is Escape.
    ''' </summary>
    Public Sub closeFormESC(ByVal e As Object, ByVal frm As Form)
        If e.KeyChar = Chr(27) Then
            frm.Close()
        End If
    End Sub

    Public Sub openForMerge(ByVal filepath() As String)
        Dim surveyHdr As modNewRacDeclares.SurveyDataHeader
        Dim i, j As Short                       '-- storage consistent loop vars
        Dim svyEvents(2) As modNewRacDeclares.SurveyEventData
        Dim secBinReader As BinaryReader        '-- object       Binary input
        Dim k, l As Short
        Dim evtCount(2) As Short

        For i = 0 To 1
            secBinReader = New BinaryReader(File.Open(filepath(i), FileMode.Open))
            ' Reset for each file so that the notice below reflects only the file just opened.
            openErrors = 0
            ' These three reads must stay in this order, application tags (1000s), then local
            ' preference tags (5000s), then survey header tags (6000s), because getHeaderValue
            ' only moves forward.
            Dim tAppInfo As modNewRacDeclares.appInfo = getNewRacFormatAppInfo(secBinReader)
            Dim Tprefs As modNewRacDeclares.FilePreferences = getNewRacFormatLocalPrefs(secBinReader)
            surveyHdr = getNewRacformatSurveyDataHeader(secBinReader)

            getSurveyDataStart(secBinReader)
            ' This check runs before any array is sized from NumEvents. The running total must
            ' stay within Short because all event indexes are Short. Every event takes at least
            ' one byte, so a count above the bytes left in the stream cannot be genuine.
            If surveyHdr.NumEvents < 0 _
                OrElse CInt(evtCount(0)) + CInt(evtCount(1)) + surveyHdr.NumEvents > Short.MaxValue _
                OrElse surveyHdr.NumEvents > secBinReader.BaseStream.Length - secBinReader.BaseStream.Position Then
                secBinReader.Close()
                Throw New InvalidDataException("The survey file contains an invalid event count.")
            End If
            If openErrors > 0 Then
                MsgBox("This file appears to have been created with a newer version of RACPro." & vbCr _
                       & vbCr & "Visit www.vendor.example to make sure your software is up to date.")
            End If

            j = 0

            ' evtCount holds the last index, not the count: 10 events give 9.
            evtCount(i) = surveyHdr.NumEvents - 1
            With svyEvents(i)
                ReDim .EventCode(evtCount(0) + evtCount(1))
                ReDim .EventNum(evtCount(0) + evtCount(1))
                ReDim .Comment(evtCount(0) + evtCount(1))
                ReDim .IntervalDist(evtCount(0) + evtCount(1))
                ReDim .TotalDist(evtCount(0) + evtCount(1))
                ReDim .RealTime(evtCount(0) + evtCount(1))
                ReDim .ElapsedTime(evtCount(0) + evtCount(1))
                ReDim .Speed(evtCount(0) + evtCount(1))
                ReDim .Latitude(evtCount(0) + evtCount(1))
                ReDim .LatDir(evtCount(0) + evtCount(1))
                ReDim .Longitude(evtCount(0) + evtCount(1))
                ReDim .LongDir(evtCount(0) + evtCount(1))
                ReDim .HDOP(evtCount(0) + evtCount(1))
                ReDim .FixChar(evtCount(0) + evtCount(1))
                ReDim .NumSats(evtCount(0) + evtCount(1))

                ' Each event record is, in order: Int32 code, string comment, Single interval
                ' distance, Single total distance, string real time, Int32 elapsed time, Int16
                ' speed, Double latitude, Char direction, Double longitude, Char direction, Single
                ' HDOP, string fix, Int16 satellite count. Changes here must match the file layout
                ' field for field.
                For l = 0 To surveyHdr.NumEvents - 1
                    .EventCode(l) = secBinReader.ReadInt32()
                    .Comment(l) = Trim(secBinReader.ReadString())
                    .IntervalDist(l) = secBinReader.ReadSingle()
                    .TotalDist(l) = secBinReader.ReadSingle()
                    ' CDate parses with the current culture, so the stored text must be in a form
                    ' that culture accepts.
                    .RealTime(l) = CDate(secBinReader.ReadString())
                    .ElapsedTime(l) = secBinReader.ReadInt32()
                    .Speed(l) = secBinReader.ReadInt16()
                    .Latitude(l) = secBinReader.ReadDouble()
                    .LatDir(l) = secBinReader.ReadChar()
                    .Longitude(l) = secBinReader.ReadDouble()
                    .LongDir(l) = secBinReader.ReadChar()
                    .HDOP(l) = secBinReader.ReadSingle()
                    .FixChar(l) = secBinReader.ReadString()
                    .NumSats(l) = secBinReader.ReadInt16()
                Next
            End With
            secBinReader.Close()
        Next

        ' Puts the survey with fewer events in slot 0 and the longer one in slot 1. Slot 2 serves
        ' as swap space for both the count and the event arrays.
        If evtCount(0) > evtCount(1) Then
            evtCount(2) = evtCount(0)
            svyEvents(2) = svyEvents(0)
            evtCount(0) = evtCount(1)
            evtCount(1) = evtCount(2)
            svyEvents(0) = svyEvents(1)
            svyEvents(1) = svyEvents(2)
        End If
        ' Slot 2 gets arrays of its own, sized for both surveys, to receive the merge.
        frmStudy.resizeEvents(svyEvents(2), evtCount(0) + evtCount(1) + 2)

        i = 0
        ' One pass past the longer survey's end takes the shorter one's remaining events.
        For l = 0 To evtCount(1) + 1
            Do Until l > evtCount(1) AndAlso i > evtCount(0)
                ' Events are interleaved by TotalDist in ascending order, which requires each
                ' survey to be sorted that way already. On equal distance the event from slot 1
                ' goes first because of <=.
                If i > evtCount(0) OrElse (l <= evtCount(1) AndAlso svyEvents(1).TotalDist(l) <= svyEvents(0).TotalDist(i)) Then
                    With svyEvents(2)
                        .EventCode(k) = svyEvents(1).EventCode(l)
                        .EventNum(k) = svyEvents(1).EventNum(l)
                        .Comment(k) = svyEvents(1).Comment(l)
                        .IntervalDist(k) = svyEvents(1).IntervalDist(l)
                        .TotalDist(k) = svyEvents(1).TotalDist(l)
                        .RealTime(k) = svyEvents(1).RealTime(l)
                        .ElapsedTime(k) = svyEvents(1).ElapsedTime(l)
                        .Speed(k) = svyEvents(1).Speed(l)
                        .Latitude(k) = svyEvents(1).Latitude(l)
                        .LatDir(k) = svyEvents(1).LatDir(l)
                        .Longitude(k) = svyEvents(1).Longitude(l)
                        .LongDir(k) = svyEvents(1).LongDir(l)
                        .HDOP(k) = svyEvents(1).HDOP(l)
                        .FixChar(k) = svyEvents(1).FixChar(l)
                        .NumSats(k) = svyEvents(1).NumSats(l)
                        k += 1
                    End With
                    Exit Do
                Else
                    With svyEvents(2)
                        .EventCode(k) = svyEvents(0).EventCode(i)
                        .EventNum(k) = svyEvents(0).EventNum(i)
                        .Comment(k) = svyEvents(0).Comment(i)
                        .IntervalDist(k) = svyEvents(0).IntervalDist(i)
                        .TotalDist(k) = svyEvents(0).TotalDist(i)
                        .RealTime(k) = svyEvents(0).RealTime(i)
                        .ElapsedTime(k) = svyEvents(0).ElapsedTime(i)
                        .Speed(k) = svyEvents(0).Speed(i)
                        .Latitude(k) = svyEvents(0).Latitude(i)
                        .LatDir(k) = svyEvents(0).LatDir(i)
                        .Longitude(k) = svyEvents(0).Longitude(i)
                        .LongDir(k) = svyEvents(0).LongDir(i)
                        .HDOP(k) = svyEvents(0).HDOP(i)
                        .FixChar(k) = svyEvents(0).FixChar(i)
                        .NumSats(k) = svyEvents(0).NumSats(i)
                        k += 1
                    End With
                    i += 1
                End If
            Loop
        Next

        For i = 0 To surveyHdr.NumEvents - 1
            Select Case svyEvents(2).EventCode(i)
                Case 0
                Case -2
                Case -1
            End Select

            If svyEvents(2).EventCode(i) = -2 Then If j = 1 Then Dim tDate As Date = Now

            If surveyHdr.isThereGPS Then

            End If
            If surveyHdr.isThereGPS Then

            End If

            If svyEvents(2).Latitude(0) <> 0.0# And svyEvents(2).Longitude(0) <> 0.0# Then
                If svyEvents(2).EventCode(i) <> -9 Then

                End If
            End If
            j += 1
        Next

        MsgBox("Done.")

    End Sub

    '===============================================
    '= Write preference information from global
    '= variables back to an XML file
    '===============================================
    Public Sub XMLSettingsWriteAll()
        Dim xPref As XmlTextWriter

        'initialize the file for write use
        xPref = New XmlTextWriter(PREFS_FILE_PATH, Nothing)

        'Use indentation for the xml output
        xPref.Formatting = Formatting.Indented

        'write the document declaration
        xPref.WriteStartDocument()

        '-- start the preferences block
        xPref.WriteStartElement("Preferences", "")

        '-- Start the General block
        xPref.WriteStartElement("General", "")

        xPref.WriteStartElement("DataDirectory", "")
        xPref.WriteString(progPrefs.dataDir)
        xPref.WriteEndElement()                                             'DataDirectory

        xPref.WriteStartElement("TempDirectory", "")
        xPref.WriteString(progPrefs.tempDir)
        xPref.WriteEndElement()                                             'TempDirectory

        xPref.WriteStartElement("SchemesDirectory", "")
        xPref.WriteString(progPrefs.schemesDir)
        xPref.WriteEndElement()                                             'SchemesDirectory

        xPref.WriteStartElement("DefaultHeading", "")
        xPref.WriteString(progPrefs.defaultHeading)
        xPref.WriteEndElement()                                         'DefaultHeading

        xPref.WriteStartElement("DefaultScheme", "")
        xPref.WriteString(progPrefs.defaultScheme)
        xPref.WriteEndElement()                                         'DefaultScheme

        xPref.WriteStartElement("DefaultUnits", "")
        xPref.WriteString(progPrefs.defaultUnits)
        xPref.WriteEndElement()                                         'DefaultUnits

        xPref.WriteStartElement("DefaultGPSFormat", "")
        xPref.WriteString(progPrefs.defaultGpsFormat)
        xPref.WriteEndElement()                                     'DefaultGPSFormat

        xPref.WriteStartElement("DMIBaudrate", "")
        xPref.WriteString(progPrefs.dmiBaudrate)
        xPref.WriteEndElement()                                             'DMIBaudrate

        xPref.WriteStartElement("DMICommPort", "")
        xPref.WriteString(progPrefs.dmiCommPort)
        xPref.WriteEndElement()                                           'DMICommPort

        xPref.WriteStartElement("ShowQuickStart", "")
        xPref.WriteString(progPrefs.showQuickStart)
        xPref.WriteEndElement()                                         'ShowQuickStart

        xPref.WriteStartElement("RealTimeWithGPS", "")
        xPref.WriteString(progPrefs.realTimeWithGPS)
        xPref.WriteEndElement()                                        'RealTimeWithGPS

        xPref.WriteStartElement("DefaultMappingProgram", "")
        xPref.WriteString(progPrefs.defaultMappingProgram)
        xPref.WriteEndElement()                                         'DefaultMappingProgram

        xPref.WriteStartElement("PromptForFilenameDuringExport", "")
        xPref.WriteString(progPrefs.promptFilenameDuringExport)
        xPref.WriteEndElement()                                         'PromptForFilenameDuringExport

        xPref.WriteStartElement("ShowPromptOpeningFilesNewerVersion", "")
        xPref.WriteString(progPrefs.showNewRACProVersionPrompt)
        xPref.WriteEndElement()                                         'ShowPromptOpeningFilesNewerVersion

        xPref.WriteStartElement("RealTimeAutoSaveInterval", "")
        xPref.WriteString(progPrefs.realTimeAutosaveInterval)
        xPref.WriteEndElement()                                         'RealTimeAutoSaveInterval

        xPref.WriteEndElement()                                         'General

        '-- Start the Survey block
        xPref.WriteStartElement("Survey", "")

        xPref.WriteStartElement("EventNumberPosition", "")
        xPref.WriteString(progPrefs.eventNumberPosition)
        xPref.WriteEndElement()                                         'EventNumberPosition

        xPref.WriteStartElement("EventCodePosition", "")
        xPref.WriteString(progPrefs.eventCodePosition)
        xPref.WriteEndElement()                                         'EventCodePosition

        xPref.WriteStartElement("EventDescriptionPosition", "")
        xPref.WriteString(progPrefs.eventDescPosition)
        xPref.WriteEndElement()                                         'EventDescriptionPosition

        xPref.WriteStartElement("CommentPosition", "")
        xPref.WriteString(progPrefs.commentPosition)
        xPref.WriteEndElement()                                         'CommentPosition

        xPref.WriteStartElement("IntervalDistancePosition", "")
        xPref.WriteString(progPrefs.intDistPosition)
        xPref.WriteEndElement()                                       'IntervalDistancePosition

        xPref.WriteStartElement("TotalDistancePosition", "")
        xPref.WriteString(progPrefs.totalDistPosition)
        xPref.WriteEndElement()                                        'TotalDistancePosition

        xPref.WriteStartElement("DMIClockPosition", "")
        xPref.WriteString(progPrefs.DMIClockPosition)
        xPref.WriteEndElement()                                         'DMIClockPosition

        xPref.WriteStartElement("ElapsedTimePosition", "")
        xPref.WriteString(progPrefs.elapsedTimePosition)
        xPref.WriteEndElement()                                        'ElapsedTimePosition

        xPref.WriteStartElement("SpeedPosition", "")
        xPref.WriteString(progPrefs.speedPosition)
        xPref.WriteEndElement()                                            'SpeedPosition

        xPref.WriteStartElement("LatitudePosition", "")
        xPref.WriteString(progPrefs.latitudePosition)
        xPref.WriteEndElement()                                        'LatitudePosition

        xPref.WriteStartElement("LongitudePosition", "")
        xPref.WriteString(progPrefs.longitudePosition)
        xPref.WriteEndElement()                                       'LongitudePosition

        xPref.WriteStartElement("HDOPPosition", "")
        xPref.WriteString(progPrefs.HDOPPosition)
        xPref.WriteEndElement()                                             'HDOPPosition

        xPref.WriteStartElement("FixPosition", "")
        xPref.WriteString(progPrefs.fixPosition)
        xPref.WriteEndElement()                                             'FixPosition

        xPref.WriteStartElement("SatsPosition", "")
        xPref.WriteString(progPrefs.satsPosition)
        xPref.WriteEndElement()                                             'SatsPosition

        xPref.WriteEndElement()                                         'Survey

        '-- Start the Reports block
        xPref.WriteStartElement("Reports", "")

        xPref.WriteStartElement("MarginBottom", "")
        xPref.WriteString(progPrefs.marginBottom)
        xPref.WriteEndElement()                                         'MarginBottom

        xPref.WriteStartElement("MarginLeft", "")
        xPref.WriteString(progPrefs.marginLeft)
        xPref.WriteEndElement()                                         'MarginLeft

        xPref.WriteStartElement("MarginRight", "")
        xPref.WriteString(progPrefs.marginRight)
        xPref.WriteEndElement()                                         'MarginRight

        xPref.WriteStartElement("MarginTop", "")
        xPref.WriteString(progPrefs.marginTop)
        xPref.WriteEndElement()                                         'MarginTop

        xPref.WriteEndElement()                                         'Reports


        ' The Special block is written only when real time is allowed. Reading a file without the
        ' block leaves progPrefs.allowRealTime at its earlier value.
        If progPrefs.allowRealTime = True Then
            '-- Start the Special block
            xPref.WriteStartElement("Special", "")

            xPref.WriteStartElement("AllowRealTime", "")
            xPref.WriteString(progPrefs.allowRealTime)
            xPref.WriteEndElement()                                             'AllowRealTime

            xPref.WriteEndElement()                                         'Special
        End If
        ' WriteEndDocument closes any elements still open.
        xPref.WriteEndDocument()                                        'end the document
        'and output the xml file
        xPref.Close()                                                   'close the file

    End Sub

    ''' <summary>
    ''' Fills progPrefs from the preferences file. Unknown elements and blocks are ignored, and a
    ''' preference missing from the file keeps its current value. Each block loop runs until that
    ''' block's end tag.
    ''' </summary>
    Public Sub XMLSettingsReadAll()

        Dim xPref As New XmlTextReader(PREFS_FILE_PATH)
        ' With no resolver, DTDs and external entities in the file are not fetched.
        xPref.XmlResolver = Nothing
        xPref.MoveToElement()

        ' Loop through the XML file.
        While xPref.Read
            ' If we find the node, read the next node.
            If xPref.NodeType = XmlNodeType.Element Then
                Select Case UCase(xPref.Name.ToString)
                    Case "GENERAL"
                        ' If we enter this block of code we know we
                        ' are in the General Block.
                        ' Loop through this block.
                        Do Until xPref.NodeType = XmlNodeType.EndElement AndAlso UCase(xPref.Name.ToString) = "GENERAL"
                            If xPref.NodeType = XmlNodeType.Element Then
                                ' Test current element
                                Select Case UCase(xPref.Name.ToString)
                                    Case "DATADIRECTORY"
                                        ' Moves from the element to its text node. For an empty
                                        ' element this lands on the end tag, whose Value is "".
                                        xPref.Read()
                                        progPrefs.dataDir = xPref.Value

                                    Case "TEMPDIRECTORY"
                                        xPref.Read()
                                        progPrefs.tempDir = xPref.Value

                                    Case "SCHEMESDIRECTORY"
                                        xPref.Read()
                                        progPrefs.schemesDir = xPref.Value
                                    Case "DEFAULTHEADING"
                                        xPref.Read()
                                        progPrefs.defaultHeading = xPref.Value
                                    Case "DEFAULTSCHEME"
                                        xPref.Read()
                                        progPrefs.defaultScheme = xPref.Value
                                    Case "DEFAULTUNITS"
                                        xPref.Read()
                                        progPrefs.defaultUnits = xPref.Value
                                    Case "DEFAULTGPSFORMAT"
                                        xPref.Read()
                                        progPrefs.defaultGpsFormat = xPref.Value
                                    Case "DMIBAUDRATE"
                                        xPref.Read()
                                        progPrefs.dmiBaudrate = xPref.Value
                                    Case "DMICOMMPORT"
                                        xPref.Read()
                                        progPrefs.dmiCommPort = xPref.Value
                                    Case "SHOWQUICKSTART"
                                        xPref.Read()
                                        progPrefs.showQuickStart = xPref.Value
                                    Case "REALTIMEWITHGPS"
                                        xPref.Read()
                                        progPrefs.realTimeWithGPS = xPref.Value
                                    Case "DEFAULTMAPPINGPROGRAM"
                                        xPref.Read()
                                        progPrefs.defaultMappingProgram = xPref.Value
                                    Case "PROMPTFORFILENAMEDURINGEXPORT"
                                        xPref.Read()
                                        progPrefs.promptFilenameDuringExport = xPref.Value
                                    Case "SHOWPROMPTOPENINGFILESNEWERVERSION"
                                        xPref.Read()
                                        progPrefs.showNewRACProVersionPrompt = xPref.Value
                                    Case "REALTIMEAUTOSAVEINTERVAL"
                                        xPref.Read()
                                        progPrefs.realTimeAutosaveInterval = xPref.Value
                                End Select
                            End If
                            xPref.Read()
                        Loop ' End of General
                    Case "SURVEY"
                        ' If we enter this block of code we know we
                        ' are in the Survey Block.
                        ' Loop through this block.
                        Do Until xPref.NodeType = XmlNodeType.EndElement AndAlso UCase(xPref.Name.ToString) = "SURVEY"
                            If xPref.NodeType = XmlNodeType.Element Then
                                ' Test current element
                                Select Case UCase(xPref.Name.ToString)
                                    Case "EVENTNUMBERPOSITION"
                                        xPref.Read()
                                        progPrefs.eventNumberPosition = xPref.Value
                                    Case "EVENTCODEPOSITION"
                                        xPref.Read()
                                        progPrefs.eventCodePosition = xPref.Value

                                    Case "EVENTDESCRIPTIONPOSITION"
                                        xPref.Read()
                                        progPrefs.eventDescPosition = xPref.Value

                                    Case "COMMENTPOSITION"
                                        xPref.Read()
                                        progPrefs.commentPosition = xPref.Value

                                    Case "INTERVALDISTANCEPOSITION"
                                        xPref.Read()
                                        progPrefs.intDistPosition = xPref.Value

                                    Case "TOTALDISTANCEPOSITION"
                                        xPref.Read()
                                        progPrefs.totalDistPosition = xPref.Value

                                    Case "DMICLOCKPOSITION"
                                        xPref.Read()
                                        progPrefs.DMIClockPosition = xPref.Value

                                    Case "ELAPSEDTIMEPOSITION"
                                        xPref.Read()
                                        progPrefs.elapsedTimePosition = xPref.Value

                                    Case "SPEEDPOSITION"
                                        xPref.Read()
                                        progPrefs.speedPosition = xPref.Value

                                    Case "LATITUDEPOSITION"
                                        xPref.Read()
                                        progPrefs.latitudePosition = xPref.Value

                                    Case "LONGITUDEPOSITION"
                                        xPref.Read()
                                        progPrefs.longitudePosition = xPref.Value

                                    Case "HDOPPOSITION"
                                        xPref.Read()
                                        progPrefs.HDOPPosition = xPref.Value

                                    Case "FIXPOSITION"
                                        xPref.Read()
                                        progPrefs.fixPosition = xPref.Value

                                    Case "SATSPOSITION"
                                        xPref.Read()
                                        progPrefs.satsPosition = xPref.Value
                                End Select
                            End If
                            xPref.Read()
                        Loop                                    'End of Survey
                    Case "REPORTS"
                        ' If we enter this block of code we know we
                        ' are in the Reports Block.
                        ' Loop through this block.
                        Do Until xPref.NodeType = XmlNodeType.EndElement AndAlso UCase(xPref.Name.ToString) = "REPORTS"
                            If xPref.NodeType = XmlNodeType.Element Then
                                ' Test current element
                                Select Case UCase(xPref.Name.ToString)
                                    Case "MARGINBOTTOM"
                                        xPref.Read()
                                        progPrefs.marginBottom = xPref.Value

                                    Case "MARGINLEFT"
                                        xPref.Read()
                                        progPrefs.marginLeft = xPref.Value

                                    Case "MARGINRIGHT"
                                        xPref.Read()
                                        progPrefs.marginRight = xPref.Value

                                    Case "MARGINTOP"
                                        xPref.Read()
                                        progPrefs.marginTop = xPref.Value
                                End Select
                            End If
                            xPref.Read()
                        Loop                                    'END of REPORTS
                    Case "SPECIAL"
                        ' If we enter this block of code we know we
                        ' are in the Special Block.
                        ' Loop through this block.
                        Do Until xPref.NodeType = XmlNodeType.EndElement AndAlso UCase(xPref.Name.ToString) = "SPECIAL"
                            If xPref.NodeType = XmlNodeType.Element Then
                                ' Test current element
                                Select Case UCase(xPref.Name.ToString)
                                    Case "ALLOWREALTIME"
                                        xPref.Read()
                                        progPrefs.allowRealTime = xPref.Value

                                End Select
                            End If
                            xPref.Read()
                        Loop                                    'END of SPECIAL
                End Select
            End If
        End While

        xPref.Close()

    End Sub

    ''' <summary>
    ''' Returns the text of value only when it is the first child element of the first element
    ''' found. Names match case-sensitively, and "" is returned when nothing matches.
    ''' </summary>
    Public Function XMLReadIndividual(ByVal element As String, ByVal value As String, ByVal filePath As String) As String
        Dim xPref As XmlTextReader
        Dim retPref As String
        retPref = ""

        ' read the XML file using the classes in the 
        ' .NET Framework.
        xPref = New XmlTextReader(filePath)
        xPref.XmlResolver = Nothing

        xPref.MoveToElement()
        ' Loop through the XML file.
        While xPref.Read
            If xPref.NodeType = XmlNodeType.Element Then
                If xPref.Name.ToString = element Then
                    ' The first read lands on the indentation whitespace that Formatting.Indented
                    ' writes, the second on the child element. The file must carry that
                    ' indentation.
                    xPref.Read()
                    xPref.Read()
                    If xPref.NodeType = XmlNodeType.Element Then
                        If xPref.Name.ToString = value Then
                            xPref.Read()
                            If xPref.NodeType = XmlNodeType.Text Then
                                retPref = xPref.Value
                                Exit While
                            End If
                        End If
                    End If
                End If
            End If
        End While
        xPref.Close()
        Return retPref
    End Function


    ''' <summary>
    ''' Reads the eight recent-file entries. Any exception while reading is swallowed, and the
    ''' entries read before it are kept. Names here are case-sensitive, unlike in the preferences
    ''' reader.
    ''' </summary>
    Public Function XMLLast8ReadAll() As String()

        Dim xPref As New XmlTextReader(LAST8_FILE_PATH)
        Dim tmpList(7) As String
        Dim tmpCopy(7) As String
        Dim i As Short

        xPref.XmlResolver = Nothing

        Try
            xPref.MoveToElement()

            ' Loop through the XML file.
            While xPref.Read
                If xPref.Name.ToString = "Last8Files" Then    ' This is Version 1.0'

                    ' Loop through this block.
                    Do Until xPref.NodeType = XmlNodeType.EndElement AndAlso xPref.Name.ToString = "Last8Files"
                        If xPref.NodeType = XmlNodeType.Element Then
                            ' Test current element
                            Select Case xPref.Name.ToString
                                Case "File1"
                                    xPref.Read()
                                    tmpCopy(0) = xPref.Value
                                Case "File2"
                                    xPref.Read()
                                    tmpCopy(1) = xPref.Value
                                Case "File3"
                                    xPref.Read()
                                    tmpCopy(2) = xPref.Value
                                Case "File4"
                                    xPref.Read()
                                    tmpCopy(3) = xPref.Value
                                Case "File5"
                                    xPref.Read()
                                    tmpCopy(4) = xPref.Value
                                Case "File6"
                                    xPref.Read()
                                    tmpCopy(5) = xPref.Value
                                Case "File7"
                                    xPref.Read()
                                    tmpCopy(6) = xPref.Value
                                Case "File8"
                                    xPref.Read()
                                    tmpCopy(7) = xPref.Value
                            End Select
                        End If
                        xPref.Read()
                    Loop  ' End of Last 8 Files

                End If
            End While

        Catch ex As Exception
        End Try

        xPref.Close()

        ' delete entries for files that no longer exist
        For i = 0 To 7
            ' Entries whose file no longer exists become "", and so do absent entries, since
            ' File.Exists returns False for Nothing.
            If Not (File.Exists(tmpCopy(i))) Then tmpCopy(i) = ""
        Next

        XMLLast8ReadAll = tmpCopy
    End Function

    ''' <summary>
    ''' Element names File1 to File8 must match those XMLLast8ReadAll looks for; index 0 goes to
    ''' File1.
    ''' </summary>
    Public Sub XMLLast8WriteAll()
        Dim xPref As XmlTextWriter

        'initialize the file for write use
        xPref = New XmlTextWriter(LAST8_FILE_PATH, Nothing)

        'Use indentation for the xml output
        xPref.Formatting = Formatting.Indented

        'write the document declaration
        xPref.WriteStartDocument()

        xPref.WriteStartElement("Last8Files", "")

        xPref.WriteStartElement("File1", "")
        xPref.WriteString(recentFiles(0))
        xPref.WriteEndElement()                                         'RecentFile1

        xPref.WriteStartElement("File2", "")
        xPref.WriteString(recentFiles(1))
        xPref.WriteEndElement()                                         'RecentFile2

        xPref.WriteStartElement("File3", "")
        xPref.WriteString(recentFiles(2))
        xPref.WriteEndElement()                                         'RecentFile3

        xPref.WriteStartElement("File4", "")
        xPref.WriteString(recentFiles(3))
        xPref.WriteEndElement()                                         'RecentFile4

        xPref.WriteStartElement("File5", "")
        xPref.WriteString(recentFiles(4))
        xPref.WriteEndElement()                                         'RecentFile5

        xPref.WriteStartElement("File6", "")
        xPref.WriteString(recentFiles(5))
        xPref.WriteEndElement()                                         'RecentFile6

        xPref.WriteStartElement("File7", "")
        xPref.WriteString(recentFiles(6))
        xPref.WriteEndElement()                                         'RecentFile7

        xPref.WriteStartElement("File8", "")
        xPref.WriteString(recentFiles(7))
        xPref.WriteEndElement()                                         'RecentFile8

        xPref.WriteEndDocument()
        xPref.Close()

    End Sub

    Public Sub XMLSerialNumberWriteAll()

        Dim xPref As XmlTextWriter

        'initialize the file for write use
        xPref = New XmlTextWriter(SERIAL_NUMBER_FILE_PATH, Nothing)

        'Use indentation for the xml output
        xPref.Formatting = Formatting.Indented

        'write the document declaration
        xPref.WriteStartDocument()

        xPref.WriteStartElement("RACProSerialNumber", "")

        xPref.WriteStartElement("SerialNumber", "")
        xPref.WriteString(serialNumberInfo.bc)
        xPref.WriteEndElement()                                         'SerialNumber

        xPref.WriteEndDocument()

        xPref.Close()

    End Sub

    ''' <summary>
    ''' Returns "" when the file has no SerialNumber element or is not well-formed XML. Only
    ''' XmlException is caught, so I/O errors reach the caller.
    ''' </summary>
    Public Function XMLSerialNumberReadAll()
        Dim xPref As XmlTextReader
        Dim retSerial As String = ""

        xPref = New XmlTextReader(SERIAL_NUMBER_FILE_PATH)
        xPref.XmlResolver = Nothing
        Try
            xPref.MoveToElement()

            ' Loop through the XML file.
            Do While xPref.Read
                If xPref.Name.ToString = "RACProSerialNumber" Then

                    ' Loop through this block.
                    Do Until xPref.NodeType = XmlNodeType.EndElement AndAlso xPref.Name.ToString = "RACProSerialNumber"
                        If xPref.NodeType = XmlNodeType.Element Then

                            ' Test current element
                            Select Case xPref.Name.ToString
                                Case "SerialNumber"
                                    xPref.Read()
                                    retSerial = xPref.Value
                            End Select
                        End If
                        xPref.Read()
                    Loop  ' End of SerialNumber
                End If
            Loop
            xPref.Close()
        Catch ex As XmlException
            xPref.Close()
        End Try

        XMLSerialNumberReadAll = retSerial

    End Function

    '=========================================================================================
    '= verify this is a real serial number
    '=========================================================================================
    Public Function validateSerial(Optional ByVal serialNumber As String = "") As Boolean
        Dim tIdx As Integer             ' storage       simple loop counter
        Dim tintCheckSum As Integer     ' storage       checksum
        Dim tintSerialChecksum As Integer   ' storage   serial number's checksum

        If serialNumber = "" Then
            ' no serial number passed 
            If File.Exists(SERIAL_NUMBER_FILE_PATH) Then
                serialNumber = CStr(XMLSerialNumberReadAll())
            Else
                Exit Function
            End If
        End If

        ' This length test runs on the text as entered, with dashes and any surrounding spaces.
        ' After trimming and removing dashes, exactly 20 characters must remain.
        If Len(serialNumber) <> 24 Then Exit Function
        Dim passedSerialNumber As String

        'the serial number can be up to 20 chars long and 
        'can have dashes (-) in random places to make it easier
        'on the user to read and enter 
        passedSerialNumber = UCase(Trim(serialNumber))
        passedSerialNumber = Replace(passedSerialNumber, "-", "", 1, -1, CompareMethod.Binary)
        If Len(passedSerialNumber) <> 20 Then Exit Function

        'the first 3 digits in hex are the checksum
        'the next digit is always the number 7
        'the next 16 digits are the data
        tintSerialChecksum = CInt(Val("&H" & Microsoft.VisualBasic.Left(passedSerialNumber, 3)))

        'calculate the data checksum starting at position 4 (skip 1st 3 chars (used for previous serial checksum)
        For tIdx = 4 To 20
            ' Characters 4 to 20, the "7" included, are each weighted by their position: an "A"
            ' (65) at position 5 adds 325.
            tintCheckSum += CInt(Asc(Microsoft.VisualBasic.Mid(passedSerialNumber, tIdx, 1))) * tIdx
        Next

        'the data checksum is only 12 bits in length
        tintCheckSum = tintCheckSum And 4095


        If tintCheckSum = tintSerialChecksum Then
            'we have good information!
            serialNumberInfo.bc = serialNumber

            ' Characters 13 to 16 of the stripped serial are a hex day count for Date.FromOADate:
            ' "9C40" is day 40000.
            serialNumberInfo.expirationDate = Date.FromOADate(CLng("&h" + Microsoft.VisualBasic.Mid(passedSerialNumber, 13, 4)))
            ' Position 21 is counted in the serial as stored, with its dashes, not in the stripped
            ' form. "8" means rental, "9" evaluation, and other digits full licence.
            Select Case Mid$(serialNumberInfo.bc, 21, 1)
                Case 8
                    serialNumberInfo.licenseType = "Rental"
                Case 9
                    serialNumberInfo.licenseType = "Evaluation"
                Case Else
                    serialNumberInfo.licenseType = "Fully Licensed"
            End Select

            ' The expiry date has no time part, so a licence counts as expired from the start of
            ' that day.
            If serialNumberInfo.expirationDate < Microsoft.VisualBasic.Now Then
                serialNumberInfo.expired = True
            Else
                serialNumberInfo.expired = False
            End If
            If Microsoft.VisualBasic.Mid(passedSerialNumber, 4, 1) = "7" Then validateSerial = True
        End If
    End Function

    ' get all of the default scheme files in the appPath\Standard Schemes directory as
    ' well as any other files in the schemes directory specified by a user specified preference
    Friend Function getSchemes() As schemePathAndName()
        getSchemes = Nothing
        Dim pathAndName() As schemePathAndName = Nothing
        Dim fName As String

        ' this method does not work under an IDE so because the default schems ar eno longer being passed as resources
        ' into the setup file verify the schemesdirectory has something in it before trying this process
        Dim exeAsm As Assembly = System.Reflection.Assembly.GetExecutingAssembly
        Dim appName As String = exeAsm.GetName.Name.ToString
        Dim dict As DictionaryEntry
        Dim resourceName As String

        ' note: this only works for some reason if the resource file directory is named "My Project"
        For Each dict In My.Resources.ResourceManager.GetResourceSet(Globalization.CultureInfo.CurrentCulture, True, True)
            If TypeOf dict.Value Is String Then
                ' replace underlines in the scheme name with spaces
                resourceName = Replace(dict.Key, "_", " ") 'from underscore is the same as a space

                Dim theStream As Stream = exeAsm.GetManifestResourceStream(appName & "." & resourceName & ".scm2")
                ' A key with no matching manifest resource gives Nothing and is skipped.
                If theStream IsNot Nothing Then
                    ' add this one
                    If pathAndName Is Nothing Then
                        ReDim Preserve pathAndName(0)
                    Else
                        ReDim Preserve pathAndName(UBound(pathAndName) + 1)
                    End If

                    Dim localSchemeBinaryReader As New BinaryReader(theStream)
                    localSchemeBinaryReader.ReadString()   ' get rid of the first info we won't be using from the file
                    pathAndName(UBound(pathAndName)).name = localSchemeBinaryReader.ReadString
                    ' For embedded schemes, path holds the resource key plus ".scm2", not a file
                    ' path; isEmbedded tells the two apart.
                    pathAndName(UBound(pathAndName)).path = dict.Key + ".scm2"
                    pathAndName(UBound(pathAndName)).isEmbedded = True

                    localSchemeBinaryReader.Close()
                End If
            End If
        Next


        Dim tstr As String = ""

        If Directory.Exists(progPrefs.schemesDir) Then
            ' get all of the files with the SCM2 extension and add its name to the combo
            Dim scmFiles() As String = Directory.GetFiles(progPrefs.schemesDir)
            Dim tbinReader As BinaryReader
            For Each fName In scmFiles
                ' if it is an SCM2 file
                ' only want specific files
                If UCase(Path.GetExtension(fName)) = "." & UCase("scm2") Then
                    ' read the name of the scheme from the file
                    ' the name of the scheme is stored in the file but can also be 
                    ' obtained by the shortened pathname of the scheme.   we could
                    ' just as easily pick up the name of the file, instead of reading
                    ' it from the file.
                    'Open the file
                    tbinReader = New BinaryReader(File.Open(fName, FileMode.Open))

                    ' read the name of the scheme from the file
                    tbinReader.ReadString()   ' get rid of the first info we won't be using from the file
                    tstr = tbinReader.ReadString

                    ' Schemes whose stored name contains "*" are left out of the user list.
                    If InStr(tstr, "*", CompareMethod.Binary) = 0 Then
                        ' add this one
                        If pathAndName Is Nothing Then
                            ReDim Preserve pathAndName(0)
                        Else
                            ReDim Preserve pathAndName(UBound(pathAndName) + 1)
                        End If
                        'add this file name to the list of files
                        pathAndName(UBound(pathAndName)).name = tstr
                        pathAndName(UBound(pathAndName)).path = fName
                        pathAndName(UBound(pathAndName)).isEmbedded = False
                    End If
                    tbinReader.Close()
                End If
            Next
        End If
        Return pathAndName
    End Function

    Public Sub openWithDragEnter(ByVal e As DragEventArgs)
        ' Without an Effect the drop is refused and DragDrop never fires; data that is not a file
        ' list stays refused.
        If (e.Data.GetDataPresent(DataFormats.FileDrop)) Then
            e.Effect = DragDropEffects.All
        End If

    End Sub

    Public Sub openWithDragDrop(ByVal e As System.Windows.Forms.DragEventArgs)
        Dim tfName() As String
        Dim ctr As Short
        If (e.Data.GetDataPresent(DataFormats.FileDrop)) Then
            tfName = CType(e.Data.GetData(DataFormats.FileDrop), String())

            For ctr = 0 To tfName.Length - 1
                ' Only .tmp, .wrp and .rac files, in any letter case, are opened, each separately;
                ' other files are ignored without a message.
                If LCase(Microsoft.VisualBasic.Right(tfName(ctr), 4)) = ".tmp" _
                    OrElse LCase(Microsoft.VisualBasic.Right(tfName(ctr), 4)) = ".wrp" _
                    OrElse LCase(Microsoft.VisualBasic.Right(tfName(ctr), 4)) = ".rac" Then
                    'open the file
                    clsIoRoutines.openFiles(tfName(ctr), False)

                End If
            Next
        End If
    End Sub

    Public Sub moveToRecyclingBin(ByVal filePath As String)
        ' Sends the file to the Recycle Bin instead of deleting it outright. No confirmation is
        ' shown, only error dialogs.
        Microsoft.VisualBasic.FileIO.FileSystem.DeleteFile(filePath, Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.SendToRecycleBin)

    End Sub
End Module
