' Reads a legacy binary survey file into fixed-layout per-event arrays, converts them into the
' newer in-memory survey arrays and header, and then shows the result. It also saves the study
' DataTable to a tagged binary format: header fields are written as ID, type and value through
' writeHeader, then one record per event follows in a fixed field order. Rows with missing values
' are written as a placeholder error record, so the number of records always equals NumEvents.
' Other routines show live and deleted event counts in the status bar, edit the survey name and
' prompt for a save path. They share fileOpenedFrom, fileState, newFormatHeader,
' newformatLocalPrefs and studyDataTable.
Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Globalization
Imports RACPro.clsErrorCheck
Imports RACPro.modShellSort
Imports RACPro.modGlobals

Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

Partial Public Class frmStudy
    Inherits System.Windows.Forms.Form

    ' Declare needed variables

    Public Sub openWRPCOMPACT(ByVal filepath As String)
        Dim I As Short

        Dim binReader As BinaryReader

        ' The source path is recorded before anything is read, so it is set even if reading fails.
        ' The save dialog later uses it as the default file name.
        fileOpenedFrom = filepath

        ' The file is opened read-only. The Finally block below always closes the reader, whether
        ' or not reading throws.
        binReader = New BinaryReader(File.Open(filepath, FileMode.Open, FileAccess.Read))
        Try

            ' This flag is written back out as header field 1001 when the study is saved.
            fileState = True

            ' The three helpers must run in this order. Each one consumes its block from the front
            ' of the stream, and the header block supplies the NumEvents that sizes every array
            ' below.
            winRacAppInfo = (getWinRacAppInfo(binReader))
            winRacPrefs = (getWinRacPrefs(binReader))
            Me.winRacHeader = (getWinRacSurveyDataHeader(binReader))

            ' An upper bound of NumEvents - 1 gives one slot per event. For example, 250 events
            ' give indexes 0 to 249, and zero events give empty arrays.
            ReDim winRacSurveyData.EventCode(winRacHeader.NumEvents - 1)
            ReDim winRacSurveyData.EventNum(winRacHeader.NumEvents - 1)
            ReDim winRacSurveyData.Comment(winRacHeader.NumEvents - 1)
            ReDim winRacSurveyData.IntervalDist(winRacHeader.NumEvents - 1)
            ReDim winRacSurveyData.TotalDist(winRacHeader.NumEvents - 1)
            ReDim winRacSurveyData.RealTime(winRacHeader.NumEvents - 1)
            ReDim winRacSurveyData.ElapsedTime(winRacHeader.NumEvents - 1)
            ReDim winRacSurveyData.Speed(winRacHeader.NumEvents - 1)
            ReDim winRacSurveyData.Latitude(winRacHeader.NumEvents - 1)
            ReDim winRacSurveyData.Longitude(winRacHeader.NumEvents - 1)
            ReDim winRacSurveyData.Elevation(winRacHeader.NumEvents - 1)
            ReDim winRacSurveyData.HDOP(winRacHeader.NumEvents - 1)
            ReDim winRacSurveyData.FixChar(winRacHeader.NumEvents - 1)
            ReDim winRacSurveyData.NumSats(winRacHeader.NumEvents - 1)
            ReDim winRacSurveyData.Filler(winRacHeader.NumEvents - 1)

            ' Set NewRac preferences to RACPro Global PRefs
            newformatLocalPrefs.reportHeading = progPrefs.defaultHeading
            ' Preferences stored in the legacy file are not used. The local report preferences are
            ' seeded from the program-wide defaults instead.
            newformatLocalPrefs.marginBottom = progPrefs.marginBottom
            newformatLocalPrefs.marginLeft = progPrefs.marginLeft
            newformatLocalPrefs.marginRight = progPrefs.marginRight
            newformatLocalPrefs.marginTop = progPrefs.marginTop
            newformatLocalPrefs.gpsFormat = progPrefs.defaultGpsFormat
            newformatLocalPrefs.measurementUnits = progPrefs.defaultUnits

            ' Each record is read field by field in a fixed sequence. Every read must consume
            ' exactly its field's width, or every later record would be misaligned.
            For I = 0 To winRacHeader.NumEvents - 1

                winRacSurveyData.EventCode(I) = binReader.ReadInt32
                winRacSurveyData.EventNum(I) = binReader.ReadInt32
                ' The comment occupies a fixed 120-character slot, and Trim strips only
                ' surrounding spaces from it.
                winRacSurveyData.Comment(I) = Trim(binReader.ReadChars(120))
                winRacSurveyData.IntervalDist(I) = binReader.ReadSingle
                winRacSurveyData.TotalDist(I) = binReader.ReadSingle
                ' Both time fields are stored as OLE Automation doubles. For example, 0.5 converts
                ' to 12:00:00 on the OA base day.
                winRacSurveyData.RealTime(I) = Date.FromOADate(binReader.ReadDouble)
                winRacSurveyData.ElapsedTime(I) = Date.FromOADate(binReader.ReadDouble)
                winRacSurveyData.Speed(I) = binReader.ReadInt16
                winRacSurveyData.Latitude(I) = binReader.ReadDouble
                winRacSurveyData.Longitude(I) = binReader.ReadDouble
                winRacSurveyData.Elevation(I) = binReader.ReadDouble
                winRacSurveyData.HDOP(I) = binReader.ReadSingle
                ' The fix indicator is two raw characters. Two null characters are treated below
                ' as "no fix".
                winRacSurveyData.FixChar(I) = binReader.ReadChars(2)
                winRacSurveyData.NumSats(I) = binReader.ReadInt16
                ' The filler is read only so the stream advances to the start of the next record.
                winRacSurveyData.Filler(I) = binReader.ReadChars(70)
            Next

            ' Convert the WINRAC to New RAC Format
            ReDim newFormatSurveyData.EventCode(I - 1)
            ReDim newFormatSurveyData.EventNum(I - 1)
            ReDim newFormatSurveyData.Comment(I - 1)
            ReDim newFormatSurveyData.IntervalDist(I - 1)
            ReDim newFormatSurveyData.TotalDist(I - 1)
            ReDim newFormatSurveyData.RealTime(I - 1)
            ReDim newFormatSurveyData.ElapsedTime(I - 1)
            ReDim newFormatSurveyData.Speed(I - 1)
            ReDim newFormatSurveyData.Latitude(I - 1)
            ReDim newFormatSurveyData.LatDir(I - 1)
            ReDim newFormatSurveyData.Longitude(I - 1)
            ReDim newFormatSurveyData.LongDir(I - 1)
            ReDim newFormatSurveyData.HDOP(I - 1)
            ReDim newFormatSurveyData.FixChar(I - 1)
            ReDim newFormatSurveyData.NumSats(I - 1)

            For t As Short = 0 To winRacHeader.NumEvents - 1
                newFormatSurveyData.EventCode(t) = winRacSurveyData.EventCode(t)
                newFormatSurveyData.Comment(t) = winRacSurveyData.Comment(t)
                newFormatSurveyData.IntervalDist(t) = winRacSurveyData.IntervalDist(t)
                newFormatSurveyData.TotalDist(t) = winRacSurveyData.TotalDist(t)
                newFormatSurveyData.RealTime(t) = winRacSurveyData.RealTime(t)
                ' Only the time-of-day part of the legacy elapsed time is kept, as whole seconds.
                ' For example, 01:30:15 becomes 5415, and any day component is dropped.
                newFormatSurveyData.ElapsedTime(t) = CInt(winRacSurveyData.ElapsedTime(t).TimeOfDay.TotalSeconds)
                newFormatSurveyData.Speed(t) = winRacSurveyData.Speed(t)
                newFormatSurveyData.Latitude(t) = winRacSurveyData.Latitude(t)
                ' Every event gets the hemisphere letters N and W, whatever the header's direction
                ' flags say. The header's own direction fields are set separately below.
                newFormatSurveyData.LatDir(t) = "N"c
                newFormatSurveyData.Longitude(t) = winRacSurveyData.Longitude(t)
                newFormatSurveyData.LongDir(t) = "W"c
                newFormatSurveyData.HDOP(t) = winRacSurveyData.HDOP(t)

                ' A fix field of two null characters means no fix was recorded, so it is stored as
                ' "0".
                If winRacSurveyData.FixChar(t) = "" & Chr(0) & Chr(0) Then
                    newFormatSurveyData.FixChar(t) = "0"
                Else
                    newFormatSurveyData.FixChar(t) = winRacSurveyData.FixChar(t)
                End If
                newFormatSurveyData.NumSats(t) = winRacSurveyData.NumSats(t)
            Next

        Finally
            ' If any read throws, the exception passes through after the close, and none of the
            ' header conversion below runs.
            binReader.Close()
        End Try

        ' Copy WINRAC APPINFO to NEW RAC FORMAT
        newFormatAppInfo.appVersion = CStr(winRacAppInfo.appMajor) & "." & CStr(winRacAppInfo.appMinor) & "." & CStr(winRacAppInfo.appRevision) & ".WINRAC"

        ' Copy WINRAC HEADER STUFF TO NEW RAC FORMAT
        newFormatHeader.SurveyName = Path.GetFileNameWithoutExtension(filepath)
        ' The survey name above is the file name without folder or extension; a path ending in
        ' Route12.wrp gives Route12. The three legacy heading lines become other, start location
        ' and end location.
        newFormatHeader.NumEvents = winRacHeader.NumEvents
        newFormatHeader.StartDate = winRacHeader.StartDate
        newFormatHeader.startTime = winRacHeader.startTime
        newFormatHeader.other = winRacHeader.Heading1
        newFormatHeader.startLocation = winRacHeader.Heading2
        newFormatHeader.endLocation = winRacHeader.Heading3
        newFormatHeader.DateModified = winRacHeader.DateModified

        ' There is no GPS data for Downloads
        If winRacHeader.NumEvents = 0 OrElse winRacSurveyData.Latitude(0) = 0 Then
            ' GPS presence depends only on the first event's latitude. The NumEvents = 0 test
            ' comes first, so OrElse never indexes an empty array.
            newFormatHeader.isThereGPS = False
        Else
            newFormatHeader.isThereGPS = True
        End If

        ' For latitude, a header flag of 1 means N and any other value means S. The raw start
        ' value is the first event's latitude, or 0 when there are no events.
        If winRacHeader.Latitude.gisDirection = 1 Then
            newFormatHeader.startLatitude.gisDirection = "N"c
        Else
            newFormatHeader.startLatitude.gisDirection = "S"c
        End If
        newFormatHeader.startLatitude.gisRawGPS = If(winRacHeader.NumEvents > 0, winRacSurveyData.Latitude(0), 0.0R)

        ' For longitude, a flag of 1 means W and any other value means E.
        If winRacHeader.Longitude.gisDirection = 1 Then
            newFormatHeader.startLongitude.gisDirection = "W"c
        Else
            newFormatHeader.startLongitude.gisDirection = "E"c
        End If
        newFormatHeader.startLongitude.gisRawGPS = If(winRacHeader.NumEvents > 0, winRacSurveyData.Longitude(0), 0.0R)

        If winRacHeader.EndLatitude.gisDirection = 1 Then
            newFormatHeader.endLatitude.gisDirection = "N"c
        Else
            newFormatHeader.endLatitude.gisDirection = "S"c
        End If
        ' End coordinates come from the last event at index I - 1, which is NumEvents - 1; 250
        ' events give index 249. The NumEvents > 0 guard keeps index -1 from being read.
        newFormatHeader.endLatitude.gisRawGPS = If(winRacHeader.NumEvents > 0, winRacSurveyData.Latitude(I - 1), 0.0R)

        If winRacHeader.EndLongitude.gisDirection = 1 Then
            newFormatHeader.endLongitude.gisDirection = "W"c
        Else
            newFormatHeader.endLongitude.gisDirection = "E"c
        End If
        newFormatHeader.endLongitude.gisRawGPS = If(winRacHeader.NumEvents > 0, winRacSurveyData.Longitude(I - 1), 0.0R)

        newFormatHeader.FWVer2 = winRacHeader.FWVer2
        newFormatHeader.Notes = winRacHeader.Notes

        ' Set file preferences from Global Preferences. Currently, we don't save these to file for New RAC Format
        newformatLocalPrefs.gpsFormat = progPrefs.defaultGpsFormat
        newformatLocalPrefs.measurementUnits = progPrefs.defaultUnits

        ' Called only after every converted array and header field is filled, so the display
        ' starts from a complete study.
        displayData(True)

    End Sub

    ''' <summary>
    ''' This routine shows the number of entries that are in the study in the status bar
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub updateStatusBar()
        ' Rows with EventCode -9 count as deleted or replaced by event editing. The label shows
        ' live rows, then live plus deleted in parentheses; 40 live and 3 deleted rows give
        ' "Events: 40(43)".
        Try
            Dim dvStudy As New DataView(studyDataTable, "EventCode <> '-9'", Nothing, DataViewRowState.CurrentRows)
            Dim dtStudy As DataTable = dvStudy.ToTable()

            ' Get all the events that are replaced/deleted by events editing.
            Dim deletedEvents As New DataView(studyDataTable, "EventCode = '-9'", Nothing, DataViewRowState.CurrentRows)
            Dim deletedData As DataTable = deletedEvents.ToTable()

            Dim totalEvents As Integer
            totalEvents = dtStudy.Rows.Count
            frmMainMDI.ToolStripStatusLabel.Text = "Events: " & totalEvents & "(" & (totalEvents + deletedData.Rows.Count) & ")"

            ' This test is true only when there are no deleted rows. In that case the GPS-events
            ' checkbox is cleared and disabled; otherwise it is enabled but its checked state is
            ' left alone.
            If totalEvents = totalEvents + deletedData.Rows.Count Then
                chkShowGPSEvents.Checked = False
                chkShowGPSEvents.Enabled = False
            Else
                chkShowGPSEvents.Enabled = True
            End If
        Catch
            ' Any failure while building the views or updating the controls is logged and
            ' swallowed, so the status bar simply keeps its previous text.
            debugLogWrite("Error in UpdateStatusBar")
        End Try

    End Sub

    Private Sub TestingMDIMergeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' The current name goes into the header dialog, and the possibly edited name is read back only
    ''' after the modal dialog closes.
    ''' </summary>
    Private Sub EditHeaderToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmHeader.surveyName = newFormatHeader.SurveyName
        frmHeader.ShowDialog()

        newFormatHeader.SurveyName = frmHeader.surveyName

    End Sub


    ''' <summary>
    ''' The method writes the file only when the user confirms a path; cancelling writes nothing.
    ''' </summary>
    Public Function saveAsNewRacFormat() As Boolean
        Dim newFileName As String
        Dim returnBool = True

        ' The grid's pending cell edit is committed before saving, so a value still being typed is
        ' included.
        dgvStudy.EndEdit()

        SaveFileDialog.Filter = "RACPro Files (*.rac)|*.rac|All files (*.*)|*.*"
        ' The suggested name is the opened file's base name, and the .rac filter supplies the
        ' extension.
        SaveFileDialog.FileName = Path.GetFileNameWithoutExtension(fileOpenedFrom)
        If SaveFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then

            newFileName = SaveFileDialog.FileName
            returnBool = True
        Else
            returnBool = False
            ' Exit Function returns the function's implicit result, which has never been assigned,
            ' so the caller gets False.
            Exit Function
        End If

        saveNewRacFormat(newFileName)

        Return returnBool
    End Function

    ''' <summary>
    ''' Part of the save routine.  This particular routine will save a file 
    ''' in RACPro Compact format.
    ''' </summary>
    ''' <param name="filePath">The full file name to save the file as (ex: NewSurveyHere.rac)</param>
    ''' <param name="realTimeStartup"></param>
    ''' <remarks></remarks>
    Public Sub saveNewRacFormat(ByVal filePath As String, Optional ByVal realTimeStartup As Boolean = False, Optional ByVal testRow As Short = -1)
        Dim RowNo As Integer
        Dim fileToSave As BinaryWriter
        Dim fieldID As Short
        Dim tempString As String

        ' If this is real-time, the header data is NOT
        ' being entered via text box, therefore, this
        ' step is not needed
        If isRealTime Or isMerged Then
            ' The header is rebuilt from the form controls and table rows only for real-time or
            ' merged studies. Otherwise newFormatHeader keeps the values it got when the file was
            ' loaded.
            newFormatHeader.SurveyName = txtSurveyName.Text
            newFormatHeader.other = txtOther.Text
            ' The date and time text is converted implicitly under Option Strict Off, using the
            ' current culture.
            newFormatHeader.StartDate = dtDate.Text
            newFormatHeader.startTime = dtTime.Text
            newFormatHeader.startLocation = txtStartLocation.Text
            newFormatHeader.endLocation = txtEndLocation.Text

            If studyDataTable.Rows.Count > 0 Then

                ' GPS counts as present when the first row has a non-null, non-zero latitude.
                ' AndAlso keeps a DBNull value out of the comparison. Start coordinates come from
                ' the first row and end coordinates from the last, so a one-row table gives
                ' identical start and end.
                If Not IsDBNull(studyDataTable.Rows(0).Item("LatRAW")) AndAlso studyDataTable.Rows(0).Item("LatRAW") <> 0 Then

                    newFormatHeader.isThereGPS = True

                    ' Each coordinate part is copied only when its cell is non-null. A missing
                    ' cell leaves that header field at its earlier value.
                    If Not (IsDBNull(studyDataTable.Rows(0).Item("LatDirRAW")) OrElse studyDataTable.Rows(0).Item("LatDirRAW") Is Nothing) Then
                        newFormatHeader.startLatitude.gisDirection = CChar(studyDataTable.Rows(0).Item("LatDirRAW"))
                    End If

                    If Not (IsDBNull(studyDataTable.Rows(0).Item("LatRAW")) OrElse studyDataTable.Rows(0).Item("LatRAW") Is Nothing) Then
                        newFormatHeader.startLatitude.gisRawGPS = CDbl(studyDataTable.Rows(0).Item("LatRAW"))
                    End If
                    If Not (IsDBNull(studyDataTable.Rows(0).Item("LongDirRAW")) OrElse studyDataTable.Rows(0).Item("LongDirRAW") Is Nothing) Then
                        newFormatHeader.startLongitude.gisDirection = CChar(studyDataTable.Rows(0).Item("LongDirRAW"))
                    End If

                    If Not (IsDBNull(studyDataTable.Rows(0).Item("LongRAW")) OrElse studyDataTable.Rows(0).Item("LongRAW") Is Nothing) Then
                        newFormatHeader.startLongitude.gisRawGPS = CDbl(studyDataTable.Rows(0).Item("LongRAW"))
                    End If

                    If Not (IsDBNull(studyDataTable.Rows(studyDataTable.Rows.Count - 1).Item("LatDirRAW")) OrElse studyDataTable.Rows(studyDataTable.Rows.Count - 1).Item("LatDirRAW") Is Nothing) Then
                        newFormatHeader.endLatitude.gisDirection = CChar(studyDataTable.Rows(studyDataTable.Rows.Count - 1).Item("LatDirRAW"))
                    End If

                    If Not (IsDBNull(studyDataTable.Rows(studyDataTable.Rows.Count - 1).Item("LatRAW")) OrElse studyDataTable.Rows(studyDataTable.Rows.Count - 1).Item("LatRAW") Is Nothing) Then
                        newFormatHeader.endLatitude.gisRawGPS = CDbl(studyDataTable.Rows(studyDataTable.Rows.Count - 1).Item("LatRAW"))
                    End If
                    If Not (IsDBNull(studyDataTable.Rows(studyDataTable.Rows.Count - 1).Item("LongDirRAW")) OrElse studyDataTable.Rows(studyDataTable.Rows.Count - 1).Item("LongDirRAW") Is Nothing) Then
                        newFormatHeader.endLongitude.gisDirection = CChar(studyDataTable.Rows(studyDataTable.Rows.Count - 1).Item("LongDirRAW"))

                    End If
                    If Not (IsDBNull(studyDataTable.Rows(studyDataTable.Rows.Count - 1).Item("LongRAW")) OrElse studyDataTable.Rows(studyDataTable.Rows.Count - 1).Item("LongRAW") Is Nothing) Then
                        newFormatHeader.endLongitude.gisRawGPS = CDbl(studyDataTable.Rows(studyDataTable.Rows.Count - 1).Item("LongRAW"))
                    End If

                Else
                    ' When the first row has no latitude, only the flag is cleared, and the header
                    ' coordinates keep whatever they held before.
                    newFormatHeader.isThereGPS = False
                End If
            Else
                newFormatHeader.isThereGPS = False
                ' An empty table clears every coordinate. Nothing assigned to a Char gives the
                ' null character, and the raw values become 0.
                newFormatHeader.startLatitude.gisDirection = Nothing
                newFormatHeader.startLatitude.gisRawGPS = 0
                newFormatHeader.startLongitude.gisDirection = Nothing
                newFormatHeader.startLongitude.gisRawGPS = 0
                newFormatHeader.endLatitude.gisDirection = Nothing
                newFormatHeader.endLatitude.gisRawGPS = 0
                newFormatHeader.endLongitude.gisDirection = Nothing
                newFormatHeader.endLongitude.gisRawGPS = 0
            End If


            ' On this path the header is always marked FWVer2, and the notes are taken from the
            ' notes box.
            newFormatHeader.FWVer2 = True
            newFormatHeader.Notes = txtNotes.Text
        End If

        ' Only the date part of the current time is stored as the modification date.
        newFormatHeader.DateModified = Now.Date

        progPrefs.elapsedTimeFormat = ""

        ' FileMode.Create overwrites any existing file. The Finally block closes the writer even
        ' if a write throws.
        fileToSave = New BinaryWriter(File.Open(filePath, FileMode.Create))
        Try

            ' Each header field is written with an ID and a type code. IDs in the 1000s cover the file,
            ' the 5000s preferences and the 6000s the survey header.
            fieldID = 1000
            writeHeader(fileToSave, fieldID, dataTypes.typeString, Application.ProductVersion)

            fieldID = 1001 'fileState
            writeHeader(fileToSave, fieldID, dataTypes.typeBool, fileState)

            fieldID = 5000 ' GPS Format
            writeHeader(fileToSave, fieldID, dataTypes.typeString, newformatLocalPrefs.gpsFormat)

            fieldID = 5001 ' Report Heading
            writeHeader(fileToSave, fieldID, dataTypes.typeString, newformatLocalPrefs.reportHeading)

            fieldID = 5002 ' Measurement Units
            writeHeader(fileToSave, fieldID, dataTypes.typeString, newformatLocalPrefs.measurementUnits)

            fieldID = 5003 ' Margin Bottom
            writeHeader(fileToSave, fieldID, dataTypes.typeString, newformatLocalPrefs.marginBottom)

            fieldID = 5004 ' Margin Left
            writeHeader(fileToSave, fieldID, dataTypes.typeString, newformatLocalPrefs.marginLeft)

            fieldID = 5005 ' Margin Right
            writeHeader(fileToSave, fieldID, dataTypes.typeString, newformatLocalPrefs.marginRight)

            fieldID = 5006 ' Margin Top
            writeHeader(fileToSave, fieldID, dataTypes.typeString, newformatLocalPrefs.marginTop)

            fieldID = 6000
            writeHeader(fileToSave, fieldID, dataTypes.typeString, newFormatHeader.SurveyName)

            fieldID = 6001
            ' NumEvents tells a reader how many records follow, and the loop below writes exactly
            ' that many.
            writeHeader(fileToSave, fieldID, dataTypes.typeInteger, newFormatHeader.NumEvents)

            fieldID = 6002
            ' The date is written as an invariant M/d/yyyy string, so its text does not depend on
            ' the machine's regional settings.
            tempString = newFormatHeader.StartDate.ToString("M/d/yyyy", CultureInfo.InvariantCulture)
            writeHeader(fileToSave, fieldID, dataTypes.typeString, tempString)

            fieldID = 6003
            ' Time is written in 24-hour invariant form, so 9:05:03 pm becomes "21:05:03".
            tempString = newFormatHeader.startTime.ToString("HH:mm:ss", CultureInfo.InvariantCulture)
            writeHeader(fileToSave, fieldID, dataTypes.typeString, tempString)

            fieldID = 6004
            writeHeader(fileToSave, fieldID, dataTypes.typeString, newFormatHeader.other)

            fieldID = 6005
            writeHeader(fileToSave, fieldID, dataTypes.typeString, newFormatHeader.startLocation)

            fieldID = 6006
            writeHeader(fileToSave, fieldID, dataTypes.typeString, newFormatHeader.endLocation)

            fieldID = 6007
            tempString = newFormatHeader.DateModified.ToString("M/d/yyyy", CultureInfo.InvariantCulture)
            writeHeader(fileToSave, fieldID, dataTypes.typeString, tempString)

            fieldID = 6008
            writeHeader(fileToSave, fieldID, dataTypes.typeBool, newFormatHeader.isThereGPS)

            fieldID = 6009
            ' Each coordinate is stored as a direction character field followed by a double for
            ' the raw value.
            writeHeader(fileToSave, fieldID, dataTypes.typeChar, newFormatHeader.startLatitude.gisDirection)

            fieldID = 6010
            writeHeader(fileToSave, fieldID, dataTypes.typeDouble, newFormatHeader.startLatitude.gisRawGPS)

            fieldID = 6011
            writeHeader(fileToSave, fieldID, dataTypes.typeChar, newFormatHeader.startLongitude.gisDirection)

            fieldID = 6012
            writeHeader(fileToSave, fieldID, dataTypes.typeDouble, newFormatHeader.startLongitude.gisRawGPS)

            fieldID = 6013
            writeHeader(fileToSave, fieldID, dataTypes.typeChar, newFormatHeader.endLatitude.gisDirection)

            fieldID = 6014
            writeHeader(fileToSave, fieldID, dataTypes.typeDouble, newFormatHeader.endLatitude.gisRawGPS)

            fieldID = 6015
            writeHeader(fileToSave, fieldID, dataTypes.typeChar, newFormatHeader.endLongitude.gisDirection)

            fieldID = 6016
            writeHeader(fileToSave, fieldID, dataTypes.typeDouble, newFormatHeader.endLongitude.gisRawGPS)

            fieldID = 6017
            writeHeader(fileToSave, fieldID, dataTypes.typeBool, newFormatHeader.FWVer2)

            fieldID = 6018
            writeHeader(fileToSave, fieldID, dataTypes.typeString, newFormatHeader.Notes)

            ' Field 9000 with the value True ends the tagged header; the event records follow
            ' directly after it.
            fieldID = 9000 '-Valid data start
            writeHeader(fileToSave, fieldID, dataTypes.typeBool, True)

            ' Rows are taken by position, so studyDataTable must hold at least NumEvents rows.
            ' Rows beyond NumEvents are not written.
            For RowNo = 0 To newFormatHeader.NumEvents - 1
                If checkForInvalidEntries(studyDataTable.Rows(RowNo)) = False Then
                    ' The record layout is: Int32 code, length-prefixed comment, two singles,
                    ' clock text, Int32 elapsed seconds, Int16 speed, latitude double and char,
                    ' longitude double and char, single HDOP, fix text, and Int16 satellites. A
                    ' reader must use this exact order.
                    fileToSave.Write(CInt(studyDataTable.Rows(RowNo).Item("EventCode")))
                    fileToSave.Write(CStr(studyDataTable.Rows(RowNo).Item("Comment")))
                    fileToSave.Write(CSng(studyDataTable.Rows(RowNo).Item("IntDistRAW")))
                    fileToSave.Write(CSng(studyDataTable.Rows(RowNo).Item("TotalDistRAW")))
                    ' The clock is written as text through CStr, so its format follows the current
                    ' culture settings.
                    fileToSave.Write(CStr(CDate(studyDataTable.Rows(RowNo).Item("DMIClock"))))
                    fileToSave.Write(CInt(studyDataTable.Rows(RowNo).Item("ElapsedTimeRAW")))
                    fileToSave.Write(CShort(studyDataTable.Rows(RowNo).Item("SpeedRAW")))
                    fileToSave.Write(CDbl(studyDataTable.Rows(RowNo).Item("LatRAW")))
                    fileToSave.Write(CChar(studyDataTable.Rows(RowNo).Item("LatDirRAW")))
                    fileToSave.Write(CDbl(studyDataTable.Rows(RowNo).Item("LongRAW")))
                    fileToSave.Write(CChar(studyDataTable.Rows(RowNo).Item("LongDirRAW")))
                    fileToSave.Write(CSng(studyDataTable.Rows(RowNo).Item("HDOP")))
                    fileToSave.Write(CStr(studyDataTable.Rows(RowNo).Item("Fix")))
                    fileToSave.Write(CShort(studyDataTable.Rows(RowNo).Item("Sats")))
                Else
                    ' A row with any missing value is replaced by a placeholder record in the same
                    ' field order, and each literal's type matches the width of the real field.
                    ' This keeps the record count equal to NumEvents and the stream aligned.
                    fileToSave.Write(ERROR_EVENT_CODE)
                    fileToSave.Write("EVENT ERROR")
                    fileToSave.Write(0.0F)
                    fileToSave.Write(0.0F)
                    fileToSave.Write(CStr(CDate("00:00:00")))
                    fileToSave.Write(0)
                    fileToSave.Write(CShort(0))
                    fileToSave.Write(0.0R)
                    fileToSave.Write(ChrW(0))
                    fileToSave.Write(0.0R)
                    fileToSave.Write(ChrW(0))
                    fileToSave.Write(0.0F)
                    fileToSave.Write("0")
                    fileToSave.Write(CShort(0))
                End If
            Next

        Finally
            fileToSave.Close()
        End Try

        ' These updates run only after the whole file is written. If writing throws, the exception
        ' passes through the Finally block and the title, saved flag and recent-file list stay
        ' unchanged.
        fileOpenedFrom = filePath

        Me.Text = frmMainMDI.m_ChildFormNumber & " - " & fileOpenedFrom
        needsToBeSaved = False
        SaveToolStripMenuItem1.Enabled = True
        addRecentFile(fileOpenedFrom)

    End Sub

    ''' <summary>
    ''' The method returns True when any of the twelve checked columns is DBNull or Nothing. Every
    ''' check runs, with no early exit, and EventCode and Comment are not checked. For example, a
    ''' row whose only missing value is HDOP returns True and is saved as a placeholder.
    ''' </summary>
    Private Function checkForInvalidEntries(ByVal dataToCheck As DataRow) As Boolean

        Dim rowHasInvalidEntry As Boolean
        rowHasInvalidEntry = False

        If IsDBNull(dataToCheck("IntDistRAW")) OrElse dataToCheck("IntDistRAW") Is Nothing Then
            rowHasInvalidEntry = True
        End If

        If IsDBNull(dataToCheck("TotalDistRAW")) OrElse dataToCheck("TotalDistRAW") Is Nothing Then
            rowHasInvalidEntry = True
        End If

        If IsDBNull(dataToCheck("DMIClock")) OrElse dataToCheck("DMIClock") Is Nothing Then
            rowHasInvalidEntry = True
        End If

        If IsDBNull(dataToCheck("ElapsedTimeRAW")) OrElse dataToCheck("ElapsedTimeRAW") Is Nothing Then
            rowHasInvalidEntry = True
        End If

        If IsDBNull(dataToCheck("SpeedRAW")) OrElse dataToCheck("SpeedRAW") Is Nothing Then
            rowHasInvalidEntry = True
        End If

        If IsDBNull(dataToCheck("LatRAW")) OrElse dataToCheck("LatRAW") Is Nothing Then
            rowHasInvalidEntry = True
        End If

        If IsDBNull(dataToCheck("LatDirRAW")) OrElse dataToCheck("LatDirRAW") Is Nothing Then
            rowHasInvalidEntry = True
        End If

        If IsDBNull(dataToCheck("LongRAW")) OrElse dataToCheck("LongRAW") Is Nothing Then
            rowHasInvalidEntry = True
        End If

        If IsDBNull(dataToCheck("LongDirRAW")) OrElse dataToCheck("LongDirRAW") Is Nothing Then
            rowHasInvalidEntry = True
        End If

        If IsDBNull(dataToCheck("HDOP")) OrElse dataToCheck("HDOP") Is Nothing Then
            rowHasInvalidEntry = True
        End If

        If IsDBNull(dataToCheck("Fix")) OrElse dataToCheck("Fix") Is Nothing Then
            rowHasInvalidEntry = True
        End If

        If IsDBNull(dataToCheck("Sats")) OrElse dataToCheck("Sats") Is Nothing Then
            rowHasInvalidEntry = True
        End If

        Return rowHasInvalidEntry
    End Function
    Private Sub autoSaveRealTime(ByVal binWriter As BinaryWriter, ByVal idByte As Short, ByVal dataType As Short)

        Dim dataToWrite() As Byte
        ReDim dataToWrite(1)

        binWriter.BaseStream.Position = 0

        binWriter.BaseStream.Read(dataToWrite, 0, 1)

    End Sub
End Class
