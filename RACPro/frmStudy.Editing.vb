' Merges saved study files into one in-memory study and handles editing of that study in the grid.
' Merged studies go into newFormatSurveyData and newFormatHeader, and displayData rebuilds the
' grid from them. A grid edit starts by saving the cell's value in originalCellValue. On commit,
' DataGridView_CellEndEdit validates it, hands distance and time columns to helpers that keep the
' raw and formatted columns of studyDataTable consistent, then records the undo target and sets
' needsToBeSaved. Adding and removing rows both end in studyRowsChanged, which recounts NumEvents
' and redraws the grid. checkIfNeedsToBeSaved reads needsToBeSaved to offer a save.
Imports System.IO

Partial Public Class frmStudy
    Inherits System.Windows.Forms.Form


#Region "Edit: Load from newRAC; display; research comments"



#End Region
    ' Merge NewRac Files
    Public Sub openForAppend(ByVal filepath() As String, ByVal mergestyle As Byte)
        ' Reads every file in filepath in order. Slot numberOfFiles, one past the last file,
        ' collects the merged study. mergestyle 0 seeds it with file 0 and appends the rest
        ' ascending; any other value seeds it with the last file and appends the rest descending.
        Dim i As Short, j As Short
        Dim numberOfFiles As Integer = filepath.Length
        Dim arraysize As Integer = numberOfFiles
        Dim fileloopmax As Integer = numberOfFiles - 1

        ' Upper bound arraysize gives indexes 0 to numberOfFiles: one slot per file plus the extra
        ' merged slot.
        Dim tempSurveyData(arraysize) As modNewRacDeclares.SurveyEventData
        Dim numberEvents(arraysize) As Short
        isMerged = True

        Dim loop1Start As Short
        Dim loop1End As Byte
        Dim loop1Step As Short
        Dim maxEventCounter As Short
        Dim totalEvents As Long

        'read in the files
        For i = 0 To fileloopmax
            ' The reads below advance one stream, so app info, local prefs, header and
            ' getSurveyDataStart must run in this order before any event record. Finally closes
            ' the file even when a read throws.
            Dim newRacbinaryreader As New BinaryReader(File.Open(filepath(i), FileMode.Open, FileAccess.Read))
            Try
                ' Reset for each file, so the warning below reflects only this file's header
                ' reads.
                openErrors = 0 'clear this counter

                newFormatAppInfo = getNewRacFormatAppInfo(newRacbinaryreader)
                newformatLocalPrefs = getNewRacFormatLocalPrefs(newRacbinaryreader)
                newFormatHeader = getNewRacformatSurveyDataHeader(newRacbinaryreader)

                getSurveyDataStart(newRacbinaryreader)

                If openErrors > 0 Then
                    MsgBox("This file appears to have been created with a newer version of RACPro." & vbCr & vbCr &
    "Visit www.vendor-updates.example to make sure your software is up to date.")
                End If


                ' NumEvents is used as the upper bound, so each array gets NumEvents+1 slots while
                ' only 0 to NumEvents-1 are filled. EventNum is sized but never read from the
                ' file.
                numberEvents(i) = newFormatHeader.NumEvents 'put the number of events in an array
                'redimension data array and save surveyData
                ReDim tempSurveyData(i).EventCode(numberEvents(i))
                ReDim tempSurveyData(i).EventNum(numberEvents(i))
                ReDim tempSurveyData(i).Comment(numberEvents(i))
                ReDim tempSurveyData(i).IntervalDist(numberEvents(i))
                ReDim tempSurveyData(i).TotalDist(numberEvents(i))
                ReDim tempSurveyData(i).RealTime(numberEvents(i))
                ReDim tempSurveyData(i).ElapsedTime(numberEvents(i))
                ReDim tempSurveyData(i).Speed(numberEvents(i))
                ReDim tempSurveyData(i).Latitude(numberEvents(i))
                ReDim tempSurveyData(i).LatDir(numberEvents(i))
                ReDim tempSurveyData(i).Longitude(numberEvents(i))
                ReDim tempSurveyData(i).LongDir(numberEvents(i))
                ReDim tempSurveyData(i).HDOP(numberEvents(i))
                ReDim tempSurveyData(i).FixChar(numberEvents(i))
                ReDim tempSurveyData(i).NumSats(numberEvents(i))

                ' Each event record is read field by field in a fixed binary order: Int32 code,
                ' string comment, two Singles, date string, Int32, Int16, Double, Char, Double,
                ' Char, Single, string, Int16. The writer must keep the same sequence.
                For j = 0 To newFormatHeader.NumEvents - 1

                    'read in the data
                    tempSurveyData(i).EventCode(j) = newRacbinaryreader.ReadInt32
                    tempSurveyData(i).Comment(j) = Trim(newRacbinaryreader.ReadString)
                    tempSurveyData(i).IntervalDist(j) = newRacbinaryreader.ReadSingle
                    tempSurveyData(i).TotalDist(j) = newRacbinaryreader.ReadSingle
                    ' CDate parses the stored text with the current culture's date rules.
                    tempSurveyData(i).RealTime(j) = CDate(newRacbinaryreader.ReadString)
                    tempSurveyData(i).ElapsedTime(j) = newRacbinaryreader.ReadInt32
                    tempSurveyData(i).Speed(j) = newRacbinaryreader.ReadInt16
                    tempSurveyData(i).Latitude(j) = newRacbinaryreader.ReadDouble
                    tempSurveyData(i).LatDir(j) = newRacbinaryreader.ReadChar
                    tempSurveyData(i).Longitude(j) = newRacbinaryreader.ReadDouble
                    tempSurveyData(i).LongDir(j) = newRacbinaryreader.ReadChar
                    tempSurveyData(i).HDOP(j) = newRacbinaryreader.ReadSingle
                    tempSurveyData(i).FixChar(j) = newRacbinaryreader.ReadString
                    tempSurveyData(i).NumSats(j) = newRacbinaryreader.ReadInt16
                Next

            Finally
                newRacbinaryreader.Close()
            End Try

        Next i

        ' Example with three files: style 0 seeds with file 0 and then appends file 1 and file 2;
        ' style 1 seeds with file 2 and then appends file 1 and file 0.
        loop1Start = 0
        loop1End = 0
        loop1Step = 0

        'sum the events
        If mergestyle = 0 Then
            'study's starting point is first scanned file
            loop1Start = 1
            loop1End = numberOfFiles - 1
            loop1Step = 1
            ' numberEvents(numberOfFiles) doubles as the write offset, the count of events already
            ' in the merged study.
            tempSurveyData(numberOfFiles) = tempSurveyData(0)
            numberEvents(numberOfFiles) = numberEvents(0)
        Else
            'study's starting point is last scanned file
            loop1Start = numberOfFiles - 2
            loop1End = 0
            loop1Step = -1
            tempSurveyData(numberOfFiles) = tempSurveyData(numberOfFiles - 1)
            numberEvents(numberOfFiles) = numberEvents(numberOfFiles - 1)
        End If

        'count the total number of event codes
        i = 0
        ' The sum of every file's count becomes the new upper bound of the merged arrays, so they
        ' can hold all events.
        For j = 0 To filepath.Length - 1
            totalEvents += numberEvents(j)
        Next


        'resize study arrays
        ReDim Preserve tempSurveyData(numberOfFiles).EventCode(totalEvents)
        ' Preserve keeps the seed file's events at the front. Every parallel array gets the same
        ' bound, since each index written below writes all of them.
        ReDim Preserve tempSurveyData(numberOfFiles).EventNum(totalEvents)
        ReDim Preserve tempSurveyData(numberOfFiles).Comment(totalEvents)
        ReDim Preserve tempSurveyData(numberOfFiles).IntervalDist(totalEvents)
        ReDim Preserve tempSurveyData(numberOfFiles).TotalDist(totalEvents)
        ReDim Preserve tempSurveyData(numberOfFiles).RealTime(totalEvents)
        ReDim Preserve tempSurveyData(numberOfFiles).ElapsedTime(totalEvents)
        ReDim Preserve tempSurveyData(numberOfFiles).Speed(totalEvents)
        ReDim Preserve tempSurveyData(numberOfFiles).Latitude(totalEvents)
        ReDim Preserve tempSurveyData(numberOfFiles).LatDir(totalEvents)
        ReDim Preserve tempSurveyData(numberOfFiles).Longitude(totalEvents)
        ReDim Preserve tempSurveyData(numberOfFiles).LongDir(totalEvents)
        ReDim Preserve tempSurveyData(numberOfFiles).HDOP(totalEvents)
        ReDim Preserve tempSurveyData(numberOfFiles).FixChar(totalEvents)
        ReDim Preserve tempSurveyData(numberOfFiles).NumSats(totalEvents)

        'tempsurvey data has the data
        For j = loop1Start To loop1End Step loop1Step
            ' Each appended file's events land at the current merged count. Other fields are
            ' copied as they stand, but TotalDist and ElapsedTime are rebased onto the last event
            ' already placed.
            maxEventCounter = numberEvents(j)
            For i = 0 To maxEventCounter

                tempSurveyData(numberOfFiles).EventCode(numberEvents(numberOfFiles) + i) = tempSurveyData(j).EventCode(i)
                tempSurveyData(numberOfFiles).EventNum(numberEvents(numberOfFiles) + i) = tempSurveyData(j).EventNum(i)
                tempSurveyData(numberOfFiles).Comment(numberEvents(numberOfFiles) + i) = tempSurveyData(j).Comment(i)
                tempSurveyData(numberOfFiles).IntervalDist(numberEvents(numberOfFiles) + i) = tempSurveyData(j).IntervalDist(i)
                ' The base is index offset-1, and the offset only grows after this file is
                ' finished, so every event of the file gets the same base. Example: merged last
                ' total 5000, file event total 120, stored 5120.
                tempSurveyData(numberOfFiles).TotalDist(numberEvents(numberOfFiles) + i) = tempSurveyData(numberOfFiles).TotalDist(numberEvents(numberOfFiles) - 1) + tempSurveyData(j).TotalDist(i)
                tempSurveyData(numberOfFiles).RealTime(numberEvents(numberOfFiles) + i) = tempSurveyData(j).RealTime(i)
                tempSurveyData(numberOfFiles).ElapsedTime(numberEvents(numberOfFiles) + i) = tempSurveyData(numberOfFiles).ElapsedTime(numberEvents(numberOfFiles) - 1) + tempSurveyData(j).ElapsedTime(i)
                tempSurveyData(numberOfFiles).Speed(numberEvents(numberOfFiles) + i) = tempSurveyData(j).Speed(i)
                tempSurveyData(numberOfFiles).Latitude(numberEvents(numberOfFiles) + i) = tempSurveyData(j).Latitude(i)
                tempSurveyData(numberOfFiles).LatDir(numberEvents(numberOfFiles) + i) = tempSurveyData(j).LatDir(i)
                tempSurveyData(numberOfFiles).Longitude(numberEvents(numberOfFiles) + i) = tempSurveyData(j).Longitude(i)
                tempSurveyData(numberOfFiles).LongDir(numberEvents(numberOfFiles) + i) = tempSurveyData(j).LongDir(i)
                tempSurveyData(numberOfFiles).HDOP(numberEvents(numberOfFiles) + i) = tempSurveyData(j).HDOP(i)
                tempSurveyData(numberOfFiles).FixChar(numberEvents(numberOfFiles) + i) = tempSurveyData(j).FixChar(i)
                tempSurveyData(numberOfFiles).NumSats(numberEvents(numberOfFiles) + i) = tempSurveyData(j).NumSats(i)

            Next i
            ' The offset advances by this file's count once all of its events are in.
            numberEvents(numberOfFiles) += numberEvents(j)
        Next j

        'save newFormat data 
        newFormatHeader.SurveyName = "MERGED"
        ' Apart from the name and count, header, prefs and app info stay as the last file read set
        ' them, whichever mergestyle was chosen.
        newFormatHeader.NumEvents = numberEvents(numberOfFiles)
        newFormatSurveyData = tempSurveyData(numberOfFiles)

        ' displayData(True) rebuilds the grid from the newly merged newFormatSurveyData before the
        ' form is shown.
        displayData(True)

        Me.Show()
    End Sub

    ''' <summary>
    ''' Blends two .rac studies into one: their events interleaved by total distance, the first
    ''' file's event first where two totals are equal.
    ''' </summary>
    Public Sub openForMergeCOMPACT(ByVal filepath() As String)
        ' next0 and next1 are read cursors into the two studies and start at 0.
        Dim studies(1) As modNewRacDeclares.SurveyEventData
        Dim counts(1) As Integer
        Dim next0, next1 As Integer
        isMerged = True

        ' Only filepath(0) and filepath(1) are read. Using closes each reader.
        For i As Integer = 0 To 1
            Using newRacbinaryreader As New BinaryReader(File.Open(filepath(i), FileMode.Open, FileAccess.Read))
                ' readNewRacHeader leaves the file's header in newFormatHeader, so its count is
                ' taken right away, before the next file overwrites it.
                readNewRacHeader(newRacbinaryreader)
                counts(i) = newFormatHeader.NumEvents
                readNewRacEvents(newRacbinaryreader, studies(i), counts(i))
            End Using
        Next

        Dim merged As modNewRacDeclares.SurveyEventData
        ' Sized for both studies' events together.
        resizeEvents(merged, counts(0) + counts(1))
        With merged
            For k As Integer = 0 To counts(0) + counts(1) - 1
                Dim source As Integer
                Dim n As Integer
                ' Short-circuiting keeps both cursors in range: once file 1 is used up, file 0
                ' supplies the rest. Example: totals A 0,100,250 and B 0,150 give A0, B0, A1, B1,
                ' A2.
                If next1 >= counts(1) OrElse (next0 < counts(0) AndAlso studies(0).TotalDist(next0) <= studies(1).TotalDist(next1)) Then
                    source = 0 : n = next0 : next0 += 1
                Else
                    source = 1 : n = next1 : next1 += 1
                End If
                .EventCode(k) = studies(source).EventCode(n)
                .EventNum(k) = studies(source).EventNum(n)
                .Comment(k) = studies(source).Comment(n)
                .IntervalDist(k) = studies(source).IntervalDist(n)
                ' Totals are copied unchanged, not rebased as in openForAppend, because the two
                ' studies are interleaved rather than appended.
                .TotalDist(k) = studies(source).TotalDist(n)
                .RealTime(k) = studies(source).RealTime(n)
                .ElapsedTime(k) = studies(source).ElapsedTime(n)
                .Speed(k) = studies(source).Speed(n)
                .Latitude(k) = studies(source).Latitude(n)
                .LatDir(k) = studies(source).LatDir(n)
                .Longitude(k) = studies(source).Longitude(n)
                .LongDir(k) = studies(source).LongDir(n)
                .HDOP(k) = studies(source).HDOP(n)
                .FixChar(k) = studies(source).FixChar(n)
                .NumSats(k) = studies(source).NumSats(n)
            Next
        End With

        ' The rest of newFormatHeader is what file 1's header read left there.
        newFormatHeader.SurveyName = "MERGED"
        newFormatHeader.NumEvents = counts(0) + counts(1)
        newFormatSurveyData = merged

        displayData(True)

        Me.Show()
    End Sub

    ''' <summary>
    ''' Writes a tagged field: Int16 field ID, Int16 type, then the value. Write is resolved at run
    ''' time from data's actual type, so the caller's type decides the bytes, e.g. an Integer gives
    ''' four bytes and a String a length-prefixed string.
    ''' </summary>
    Private Sub writeHeader(ByVal binWriter As BinaryWriter, ByVal fieldID As Int16, ByVal dataType As Int16, ByVal data As Object)
        binWriter.Write(fieldID)
        binWriter.Write(dataType)
        ' For field 6001, the offset where its value begins is kept in numberOfEventsLocation, so
        ' that value can later be rewritten in place.
        If fieldID = 6001 Then
            numberOfEventsLocation = binWriter.BaseStream.Position
        End If
        binWriter.Write(data)
    End Sub

#Region "dgvStudy"


    Private Sub DataGridviewStudy_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgvStudy.CellBeginEdit
        ' This value is what CellEndEdit restores on an error and compares against to detect a
        ' real change, and what Undo puts back.
        originalCellValue = dgvStudy.Item(e.ColumnIndex, e.RowIndex).Value
        ' A new edit drops the previous undo target, since originalCellValue now belongs to this
        ' cell.
        undoColumn = ""
    End Sub

    Private Sub DataGridView_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvStudy.CellEndEdit
        ' errorMessage stays "" on success. Any validation failure sets a kind and jumps to
        ' validationErrorCheck, which restores the old value.
        Dim errorMessage As String = ""

        ' ID holds the row's index in studyDataTable. Insert and remove keep IDs equal to row
        ' positions, so the table is reached through ID rather than the grid row index, which can
        ' differ while rows are hidden.
        Dim eventNum As Integer = dgvStudy.Item("ID", e.RowIndex).Value

        'make sure distances are rounded correctly
        If e.ColumnIndex = dgvStudy.Columns("IntDist").Index Or e.ColumnIndex = dgvStudy.Columns("TotalDist").Index Then
            Try
                ' Only text containing a dot is rounded, to three places: "12.34567" becomes
                ' 12.346. Text CSng cannot convert is reported as NUMBER.
                If InStr(dgvStudy.Item(e.ColumnIndex, e.RowIndex).Value, ".") > 0 Then
                    dgvStudy.Item(e.ColumnIndex, e.RowIndex).Value = Math.Round(CSng(dgvStudy.Item(e.ColumnIndex, e.RowIndex).Value), 3)
                End If
            Catch
                errorMessage = "NUMBER"
                GoTo validationErrorCheck
            End Try

        End If


        ' An emptied Comment becomes "", while any other emptied column is rejected as BLANK.
        If IsDBNull(dgvStudy.Item(e.ColumnIndex, e.RowIndex).Value) Then
            If dgvStudy.Columns(e.ColumnIndex).Name = "Comment" Then
                dgvStudy.Item(e.ColumnIndex, e.RowIndex).Value = ""
            Else
                errorMessage = "BLANK"
                GoTo validationErrorCheck
            End If
        End If


        Select Case dgvStudy.Columns(e.ColumnIndex).Name
            ' These columns must be numeric and between 0 and 99999999 inclusive. The comparisons
            ' run late-bound on the cell value.
            Case "EventCode", "IntDist", "TotalDist", "Speed"
                If Not IsNumeric(dgvStudy.Item(e.ColumnIndex, e.RowIndex).Value) Then
                    errorMessage = "NUMBER"
                    GoTo validationErrorCheck
                End If

                If dgvStudy.Item(e.ColumnIndex, e.RowIndex).Value < 0 Then
                    errorMessage = "NUMBER"
                    GoTo validationErrorCheck
                End If
                If dgvStudy.Item(e.ColumnIndex, e.RowIndex).Value > 99999999 Then
                    errorMessage = "NUMBER"
                    GoTo validationErrorCheck
                End If
        End Select

        Select Case dgvStudy.Columns(e.ColumnIndex).Name
            Case "EventCode" 'update the event description
                ' A code of "0" takes its description from cmbDefine0Event; with nothing chosen
                ' there, EventDesc keeps its previous text.
                If dgvStudy.Item("EventCode", e.RowIndex).Value <> "0" Then
                    dgvStudy.Item("EventDesc", e.RowIndex).Value = getEventDesc(dgvStudy(e.ColumnIndex, e.RowIndex).Value)
                Else
                    If cmbDefine0Event.SelectedIndex <> -1 Then
                        dgvStudy.Item("EventDesc", e.RowIndex).Value = scmEvents.eventDesc(cmbDefine0Event.SelectedIndex)
                    End If
                End If
                ' The table's EventDesc is set here because the write at the end copies only the
                ' edited column.
                studyDataTable.Rows(eventNum)("EventDesc") = dgvStudy.Item("EventDesc", e.RowIndex).Value

            Case "IntDist", "TotalDist" 'when edited totalDist and eventdistDist are updated.
                ' Returns "DISTANCE" before touching the table when a total is out of order,
                ' otherwise recomputes the distances and returns "".
                errorMessage = editedDistance(e.ColumnIndex, dgvStudy.CurrentRow.Index, originalCellValue)

            Case "DMIClock"
                ' Only the HH:MM:SS shape is checked, not the order against neighbouring rows.
                If Not validateTime(dgvStudy.Item(e.ColumnIndex, e.RowIndex).Value, e.RowIndex) Then
                    errorMessage = "TIME"
                Else
                    editedDMIClockSINGLE(e.RowIndex, originalCellValue)
                End If
            Case "ElapsedTime"
                ' The first row's elapsed time is put back without a message, because elapsed
                ' times count from the first row.
                If e.RowIndex = 0 Then
                    dgvStudy.Item(e.ColumnIndex, e.RowIndex).Value = originalCellValue
                ElseIf Not validateTime(dgvStudy.Item(e.ColumnIndex, e.RowIndex).Value, e.RowIndex) Then
                    errorMessage = "TIME"
                Else
                    editedElapsedTimeSINGLE(dgvStudy.CurrentRow.Index, originalCellValue)
                End If
        End Select


validationErrorCheck:
        ' On any error, a message matching the kind is shown and the cell gets its value back, so
        ' studyDataTable keeps the old value.
        If UCase(errorMessage) <> "" Then
            Select Case UCase(errorMessage)
                Case "BLANK"
                    MsgBox("Invalid value in field: " & dgvStudy.Columns(e.ColumnIndex).HeaderText & vbCr & vbCr & _
                          "This field cannot be left blank.")
                Case "DISTANCE"
                    MsgBox("Invalid value in field: " & dgvStudy.Columns(e.ColumnIndex).HeaderText & vbCr & vbCr & _
                          "Total Distance must be: " & vbCr & _
                          "- Less than the Total Distance of the next event" & vbCr & _
                          "- Greater than the Total Distance of the previous event")
                Case "NUMBER"
                    MsgBox("Invalid value in field: " & dgvStudy.Columns(e.ColumnIndex).HeaderText & vbCr & vbCr & _
                          "Value must be greater than or equal to 0 and less than 99999999.")
                Case Else
                    MsgBox("Invalid value in field: " & dgvStudy.Columns(e.ColumnIndex).HeaderText)
            End Select

            dgvStudy.Item(e.ColumnIndex, e.RowIndex).Value = originalCellValue
            dgvStudy.Item(e.ColumnIndex, e.RowIndex).Selected = True
        Else

            ' Only a real change marks the study dirty and becomes the Undo target. The target is
            ' kept by ID, so it survives grid reordering.
            If dgvStudy.Item(e.ColumnIndex, e.RowIndex).Value <> originalCellValue Then
                needsToBeSaved = True
                undoColumn = dgvStudy.Columns(e.ColumnIndex).Name
                undoRowID = eventNum
            End If

            ' The table column is found by the grid's column index, so grid and table columns must
            ' stay in the same order.
            studyDataTable.Rows(eventNum).Item(e.ColumnIndex) = dgvStudy.Item(e.ColumnIndex, e.RowIndex).Value
            studyDataTable.AcceptChanges()
            ' Under Mono AcceptChanges makes the grid's rows anew, all shown; once the edit is
            ' over the tracking rows are hidden again.
            BeginInvoke(New MethodInvoker(AddressOf showTrackingRows))

        End If
    End Sub

    ''' <summary>
    ''' True when time has exactly two colons and the hours, minutes and seconds parts all pass
    ''' IsNumeric. No ranges are checked, so "99:75:80" and decimals such as "1.5" pass.
    ''' </summary>
    Private Function validateTime(ByVal time As String, ByVal rowNumber As Integer) As Boolean
        'NOT CHECKING TO SEE IF NEW TIME IS GREATER THAN PREVIOUS EVENT TIME OR LESS THAN NEXT EVENT TIME.
        Dim i As Short
        Dim numColons As Short
        Dim colonLoc(1) As Short
        Dim hours As String, minutes As String, seconds As String
        numColons = 0


        ' colonLoc holds two positions. The loop stops before a third colon is recorded, so
        ' "1:2:3:4" leaves "3:4" as seconds, which then fails.
        For i = 1 To Len(time)
            If numColons > 1 Then Exit For
            If Mid(time, i, 1) = ":" Then colonLoc(numColons) = i : numColons = numColons + 1
        Next

        ' Example "01:02:05": colons at 3 and 6 give hours "01", minutes from position 4 for two
        ' characters "02", and seconds from 7 "05".
        If Not numColons <> 2 Then
            hours = Microsoft.VisualBasic.Left(time, colonLoc(0) - 1)
            minutes = Mid(time, colonLoc(0) + 1, colonLoc(1) - 1 - colonLoc(0))
            seconds = Mid(time, colonLoc(1) + 1, Len(time) - colonLoc(1))

            If IsNumeric(hours) Then
                validateTime = True
                If IsNumeric(minutes) Then
                    validateTime = True
                    If IsNumeric(seconds) Then
                        validateTime = True
                    Else
                        validateTime = False
                    End If
                Else
                    validateTime = False
                End If
            Else
                validateTime = False
            End If

        Else
            validateTime = False
        End If
    End Function

    ''' <summary>
    ''' Recomputes the distances after an Interval or Total Distance edit (in the study's units).
    ''' A new interval moves this and every following total by the change; a new total must lie
    ''' between the previous and next totals, and changes this interval and the next. Returns
    ''' "DISTANCE" for a total out of order, else "".
    ''' </summary>
    Private Function editedDistance(ByVal columnIndex As Integer, ByVal rowIndex As Integer, ByVal oldValue As String) As String
        ' tableRow is the table index from ID. Every stored distance is in feet (the RAW columns),
        ' and the typed value is converted with toFeet first.
        Dim tableRow As Integer = dgvStudy.Item("ID", rowIndex).Value
        Dim newFeet As Single = toFeet(dgvStudy.Item(columnIndex, rowIndex).Value)
        Dim previousTotal As Single = 0
        ' The first row counts from a previous total of 0.
        If tableRow > 0 Then previousTotal = studyDataTable.Rows(tableRow - 1)("TotalDistRAW")

        ' Example interval edit: the row's interval goes 100 to 150, so change is 50 and this and
        ' every later total rise by 50. The next row's interval is not changed.
        If dgvStudy.Columns(columnIndex).Name = "IntDist" Then
            Dim change As Single = newFeet - studyDataTable.Rows(tableRow)("IntDistRAW")
            studyDataTable.Rows(tableRow)("IntDistRAW") = newFeet
            For i As Integer = tableRow To studyDataTable.Rows.Count - 1
                studyDataTable.Rows(i)("TotalDistRAW") += change
            Next
        Else
            ' Equal totals are allowed. Example: previous total 1000, next 1500, a new total of
            ' 1200 is accepted and 1600 is rejected.
            If newFeet < previousTotal OrElse (tableRow < studyDataTable.Rows.Count - 1 AndAlso newFeet > studyDataTable.Rows(tableRow + 1)("TotalDistRAW")) Then
                Return "DISTANCE"
            End If
            studyDataTable.Rows(tableRow)("TotalDistRAW") = newFeet
            ' With the 1200 example, this interval becomes 200 and the next row's becomes 300,
            ' leaving later totals untouched.
            studyDataTable.Rows(tableRow)("IntDistRAW") = newFeet - previousTotal
            If tableRow < studyDataTable.Rows.Count - 1 Then
                studyDataTable.Rows(tableRow + 1)("IntDistRAW") = studyDataTable.Rows(tableRow + 1)("TotalDistRAW") - newFeet
            End If
        End If

        ' Formatted text is rebuilt from this row on. Rows above keep their text since their
        ' values did not change.
        For i As Integer = tableRow To studyDataTable.Rows.Count - 1
            studyDataTable.Rows(i)("IntDist") = formatDistance(studyDataTable.Rows(i)("IntDistRAW"), "", "")
            studyDataTable.Rows(i)("TotalDist") = formatDistance(studyDataTable.Rows(i)("TotalDistRAW"), "", "")
        Next
        ' The grid cell gets the formatted text, looked up by the grid column's name, so grid and
        ' table column names must match.
        dgvStudy.Item(columnIndex, rowIndex).Value = studyDataTable.Rows(tableRow)(dgvStudy.Columns(columnIndex).Name)
        needsToBeSaved = True
        Return ""
    End Function

    ''' <summary>
    ''' A distance typed in the study's units, in feet.
    ''' </summary>
    Private Function toFeet(ByVal shownDistance As Double) As Single
        ' Divides by the unit's conversion constant. Any other unit setting takes the value as
        ' feet already.
        Select Case newformatLocalPrefs.measurementUnits
            Case MILES_MPH
                Return shownDistance / feetToMiles
            Case KILOMETERS_KPH
                Return shownDistance / feetToKilometers
            Case Else
                Return shownDistance
        End Select
    End Function

    ''' <summary>
    ''' A new DMI clock on one row: its elapsed time becomes the time since the first row's clock
    ''' (a new first clock moves every row's elapsed time).
    ''' </summary>
    Private Sub editedDMIClockSINGLE(ByVal rowIndex As Integer, ByVal oldValue As String)
        Dim tableRow As Integer = dgvStudy.Item("ID", rowIndex).Value
        ' Clocks are stored modulo one day, so "25:00:00" is stored as 01:00:00.
        studyDataTable.Rows(tableRow)("DMIClock") = secondsToTime(timeToSeconds(dgvStudy.Item("DMIClock", rowIndex).Value) Mod 86400)
        Dim firstClock As Integer = timeToSeconds(studyDataTable.Rows(0)("DMIClock"))
        ' Editing row 0 moves the base, so every row's elapsed time is recomputed; any other row
        ' recomputes only itself.
        Dim lastRow As Integer = If(tableRow = 0, studyDataTable.Rows.Count - 1, tableRow)
        For i As Integer = tableRow To lastRow
            ' Plain difference in seconds with no midnight wrap. Example: first clock 08:00:00
            ' (28800) and row clock 08:15:30 (29730) give 930.
            Dim elapsed As Integer = timeToSeconds(studyDataTable.Rows(i)("DMIClock")) - firstClock
            studyDataTable.Rows(i)("ElapsedTimeRAW") = elapsed
            studyDataTable.Rows(i)("ElapsedTime") = secondsToTime(elapsed)
        Next
        needsToBeSaved = True
    End Sub

    ''' <summary>
    ''' A new elapsed time on one row: its DMI clock becomes the first row's clock plus that time.
    ''' </summary>
    Private Sub editedElapsedTimeSINGLE(ByVal rowIndex As Integer, ByVal oldValue As String)
        Dim tableRow As Integer = dgvStudy.Item("ID", rowIndex).Value
        Dim elapsed As Integer = timeToSeconds(dgvStudy.Item("ElapsedTime", rowIndex).Value)
        ' Example: first clock 23:50:00 is 85800, plus 1200 is 87000, and modulo 86400 gives 600
        ' seconds into the next day. Only this row changes.
        Dim clock As Integer = (timeToSeconds(studyDataTable.Rows(0)("DMIClock")) + elapsed) Mod 86400
        studyDataTable.Rows(tableRow)("ElapsedTimeRAW") = elapsed
        studyDataTable.Rows(tableRow)("ElapsedTime") = secondsToTime(elapsed)
        studyDataTable.Rows(tableRow)("DMIClock") = secondsToTime(clock)
        dgvStudy.Item("ElapsedTime", rowIndex).Value = secondsToTime(elapsed)
        needsToBeSaved = True
    End Sub

    ''' <summary>
    ''' "HH:MM:SS" as seconds, hours going past 24: "01:02:05" gives 3725.
    ''' </summary>
    Private Function timeToSeconds(ByVal time As String) As Integer
        ' No checks are made here, so text with fewer than three parts or non-numeric parts
        ' throws. The cell edit path runs validateTime first.
        Dim parts() As String = Split(time, ":")
        Return CInt(parts(0)) * 3600 + CInt(parts(1)) * 60 + CInt(parts(2))
    End Function

    ''' <summary>
    ''' These three handlers have no Handles clause and no body.
    ''' </summary>
    Private Sub DataGridView_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
    End Sub

    Private Sub DataGridView_CellMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs)
    End Sub

    Private Sub DataGridView_Resize(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' The column and row ID of the cell whose edit Undo takes back (to originalCellValue); ""
    ''' once an edit begins anywhere or the rows change.
    ''' </summary>
    Private undoColumn As String = ""
    ''' <summary>
    ''' ID of the undo row, meaningful only while undoColumn is not "".
    ''' </summary>
    Private undoRowID As Integer

    ''' <summary>
    ''' Undo gives the focused File Info box the text it had when entered, or else gives the last
    ''' edited cell its value back through the same rules as an edit; a second Undo redoes.
    ''' </summary>
    Private Sub UndoToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UndoToolStripMenuItem.Click
        ' A focused File Info box takes priority. originalTextValue was set when that box was
        ' entered.
        For Each box As TextBox In {txtSurveyName, txtOther, txtStartLocation, txtEndLocation, txtNotes}
            If box.Focused Then
                box.Text = originalTextValue
                Exit Sub
            End If
        Next
        ' Nothing to undo after a rejected edit, a new edit start or a row change.
        If undoColumn = "" Then Exit Sub

        ' The row is found by ID because grid indexes need not match table positions.
        For Each gridRow As DataGridViewRow In dgvStudy.Rows
            If gridRow.Cells("ID").Value = undoRowID Then
                ' Swapping values makes originalCellValue hold the current value, so the next Undo
                ' puts it back, which acts as redo.
                Dim undoValue As String = originalCellValue
                dgvStudy.CurrentCell = gridRow.Cells(undoColumn)
                originalCellValue = dgvStudy.CurrentCell.Value
                dgvStudy.CurrentCell.Value = undoValue
                ' Running CellEndEdit again validates the value, reruns the distance and time
                ' recalculation, and sets the undo target anew.
                DataGridView_CellEndEdit(dgvStudy, New DataGridViewCellEventArgs(dgvStudy.CurrentCell.ColumnIndex, gridRow.Index))
                Exit For
            End If
        Next
    End Sub

    Private Sub fileInfoBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSurveyName.Enter, txtOther.Enter, txtStartLocation.Enter, txtEndLocation.Enter, txtNotes.Enter
        ' Kept so Undo can return the box to its text on entry.
        originalTextValue = CType(sender, TextBox).Text
    End Sub

    ''' <summary>
    ''' The File Info fields are the study's header: a change there (once the window is up) goes
    ''' into newFormatHeader, which Save writes.
    ''' </summary>
    Private Sub fileInfo_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSurveyName.TextChanged, txtOther.TextChanged, txtStartLocation.TextChanged, txtEndLocation.TextChanged, txtNotes.TextChanged, dtDate.ValueChanged, dtTime.ValueChanged
        ' isFormLoaded keeps the filling of these controls during load from marking the study as
        ' changed. Each change copies every field.
        If Not isFormLoaded Then Exit Sub
        newFormatHeader.SurveyName = txtSurveyName.Text
        newFormatHeader.other = txtOther.Text
        newFormatHeader.StartDate = dtDate.Value.Date
        newFormatHeader.startTime = dtTime.Value
        newFormatHeader.startLocation = txtStartLocation.Text
        newFormatHeader.endLocation = txtEndLocation.Text
        newFormatHeader.Notes = txtNotes.Text
        needsToBeSaved = True
    End Sub

    ''' <summary>
    ''' Add puts a new event after the last one, Insert puts one before the current row.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        ' EndEdit commits a pending cell edit, so CellEndEdit runs before rows shift. Position
        ' Rows.Count appends.
        dgvStudy.EndEdit()
        insertStudyRow(studyDataTable.Rows.Count)
    End Sub

    Private Sub btnInsert_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInsert.Click
        dgvStudy.EndEdit()
        If dgvStudy.CurrentRow Is Nothing Then
            insertStudyRow(studyDataTable.Rows.Count)
        Else
            ' ID is the table index, so the new row goes just before the current event.
            insertStudyRow(dgvStudy.CurrentRow.Cells("ID").Value)
        End If
    End Sub

    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        dgvStudy.EndEdit()
        If dgvStudy.CurrentRow Is Nothing Then Exit Sub
        ' The DataRow object itself is tested by reference, so only that row goes even as indexes
        ' shift during removal.
        Dim deleted As DataRow = studyDataTable.Rows(dgvStudy.CurrentRow.Cells("ID").Value)
        removeStudyRows(Function(row) row Is deleted)
    End Sub

    ''' <summary>
    ''' Clear All (the button or its first item) removes every event; Clear Tracking Events removes
    ''' the tracking (-9) entries.
    ''' </summary>
    Private Sub btnClearAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClearAll.Click, drpDwnClearAll.Click
        dgvStudy.EndEdit()
        ' Every row matches. The carried interval has no kept row to go to and is dropped.
        removeStudyRows(Function(row) True)
    End Sub

    Private Sub drpDwnClearTrackingEvents_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles drpDwnClearTrackingEvents.Click
        dgvStudy.EndEdit()
        ' Codes are compared as text, so the stored code must read exactly "-9".
        removeStudyRows(Function(row) CStr(row("EventCode")) = "-9")
    End Sub

    ''' <summary>
    ''' A new event at position: event code 0, no interval, standing where the event before it
    ''' stands (total, DMI clock, elapsed time); first in the study it has the first clock.
    ''' </summary>
    Private Sub insertStudyRow(ByVal position As Integer)
        ' ID and EventNum are set for the final position; EventNum is one-based.
        Dim newRow As DataRow = studyDataTable.NewRow
        newRow("ID") = position
        newRow("EventNum") = position + 1
        newRow("EventCode") = "0"
        newRow("Comment") = ""
        newRow("IntDistRAW") = 0
        newRow("TotalDistRAW") = 0
        newRow("DMIClock") = "00:00:00"
        newRow("ElapsedTimeRAW") = 0
        ' With interval 0 and the previous total copied, later rows' totals and intervals stay
        ' consistent. At position 0 with rows present, total and elapsed are 0 and the clock is
        ' the current first clock.
        If position > 0 Then
            newRow("TotalDistRAW") = studyDataTable.Rows(position - 1)("TotalDistRAW")
            newRow("DMIClock") = studyDataTable.Rows(position - 1)("DMIClock")
            newRow("ElapsedTimeRAW") = studyDataTable.Rows(position - 1)("ElapsedTimeRAW")
        ElseIf studyDataTable.Rows.Count > 0 Then
            newRow("DMIClock") = studyDataTable.Rows(0)("DMIClock")
        End If
        ' The text column is filled from the raw seconds, like the other elapsed times.
        newRow("ElapsedTime") = secondsToTime(newRow("ElapsedTimeRAW"))
        newRow("SpeedRAW") = 0
        newRow("LatRAW") = 0
        newRow("LatDirRAW") = "N"
        newRow("LongRAW") = 0
        newRow("LongDirRAW") = "W"
        newRow("HDOP") = 0
        newRow("Fix") = "0"
        newRow("Sats") = 0

        ' A DataView lists rows in the order they were made, not by Rows.InsertAt's position, so
        ' the new row goes last and the values from position on move down a row.
        Dim values() As Object = newRow.ItemArray
        ' Example, inserting at 2 in four rows: the new row is added as index 4, rows 3 and 2 are
        ' copied down one place and renumbered, then index 2 gets the saved values.
        studyDataTable.Rows.Add(newRow)
        For i As Integer = studyDataTable.Rows.Count - 1 To position + 1 Step -1
            studyDataTable.Rows(i).ItemArray = studyDataTable.Rows(i - 1).ItemArray
            studyDataTable.Rows(i)("ID") = i
            studyDataTable.Rows(i)("EventNum") = i + 1
        Next
        ' values still holds the ID and EventNum set for position, so they match the row's new
        ' place.
        studyDataTable.Rows(position).ItemArray = values
        studyRowsChanged()
    End Sub

    ''' <summary>
    ''' Removes the rows the test picks. The next kept row's interval takes in the removed ones'
    ''' intervals, so it still runs from the total before it; IDs stay the row positions.
    ''' </summary>
    Private Sub removeStudyRows(ByVal isRemoved As Func(Of DataRow, Boolean))
        ' Example: intervals 100, 50, 70 with totals 100, 150, 220. Removing the middle row
        ' carries 50, so the last row's interval becomes 120 and still runs from 100 to 220.
        ' Totals are not changed.
        Dim carriedDistance As Single = 0
        Dim i As Integer = 0
        Do While i < studyDataTable.Rows.Count
            Dim row As DataRow = studyDataTable.Rows(i)
            If isRemoved(row) Then
                ' i is not advanced after RemoveAt, because the next row has moved into index i.
                carriedDistance += row("IntDistRAW")
                studyDataTable.Rows.RemoveAt(i)
            Else
                ' The carry resets once a kept row has taken it, so each gap is absorbed only by
                ' the first row after it.
                If carriedDistance <> 0 Then row("IntDistRAW") += carriedDistance
                carriedDistance = 0
                ' Renumbering keeps ID equal to table position, which editing, Undo and insert
                ' rely on.
                If row("ID") <> i Then
                    row("ID") = i
                    row("EventNum") = i + 1
                End If
                i += 1
            End If
        Loop
        studyRowsChanged()
    End Sub

    ''' <summary>
    ''' After rows are added or removed: the header counts them (Save writes NumEvents rows), the
    ''' study needs saving and the grid shows them anew.
    ''' </summary>
    Private Sub studyRowsChanged()
        ' Save writes NumEvents rows, so the count must follow every row change.
        newFormatHeader.NumEvents = studyDataTable.Rows.Count
        needsToBeSaved = True
        ' Undo is dropped because row IDs may now point to different events.
        undoColumn = ""
        displayData(False)
    End Sub

    ''' <summary>
    ''' A new scheme re-describes the events, and its descriptions become the 0 event's choices.
    ''' </summary>
    Private Sub cmbSchemes_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSchemes.SelectionChangeCommitted
        ' getSchemeDescriptionsV2 refills scmEvents for the chosen scheme.
        getSchemeDescriptionsV2(CStr(cmbSchemes.SelectedItem))
        ' Clearing the items also clears the selection, so 0 events take no description until a
        ' new choice is made.
        cmbDefine0Event.Items.Clear()
        If scmEvents.eventDesc IsNot Nothing Then cmbDefine0Event.Items.AddRange(scmEvents.eventDesc)
        displayData(False)
    End Sub

    Private Sub cmbDefine0Event_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDefine0Event.SelectionChangeCommitted
        ' Redraws the grid so rows with code 0 show the newly chosen description.
        displayData(False)
    End Sub

#End Region


#Region "Utility subs and functions"

    Private Function checkIfNeedsToBeSaved() As String
        Dim answer As String = ""
        Dim retval As String = ""
        ' Returns "" when nothing needs saving, otherwise the last answer given.
        If needsToBeSaved Then

            answer = MsgBox("Save changes?", MsgBoxStyle.YesNoCancel)

            Select Case answer
                Case vbYes
                    ' A study that is not from a .rac (a merged study, a .wrp or a .tmp) asks where to save.
                    If LCase(Path.GetExtension(fileOpenedFrom)) <> PROGRAM_EXTENSION Then
                        SaveFileDialog.Filter = "RACPro Files (*.rac)|*.rac|All files (*.*)|*.*"
                        SaveFileDialog.FileName = Path.GetFileNameWithoutExtension(fileOpenedFrom)
                        ' answer now holds the dialog's result, so that is what the caller gets
                        ' back.
                        answer = SaveFileDialog.ShowDialog()
                        If answer <> vbCancel Then
                            saveNewRacFormat(SaveFileDialog.FileName, False, -1)
                        End If
                    Else
                        saveNewRacFormat(fileOpenedFrom, False, -1)

                    End If

                Case vbNo
                    ' Do nothing
                Case Else
            End Select
            retval = answer
        End If
        Return retval
    End Function

    Private Sub getSchemeDescriptionsV2(ByVal schemeName As String)

        Dim i As Short
        Dim schActive As String = ""
        Dim newRacSchemePath As modNewRacDeclares.schemePathAndName

        ' Names starting with "*" are built-in schemes read from resources embedded in this
        ' assembly, named assembly name + "." + file name. Two names map to fixed resources;
        ' otherwise "*Roads" maps to ".Roads.scm2".
        If Microsoft.VisualBasic.Left(schemeName, 1) = "*" Then
            Select Case UCase(schemeName)
                Case Is = "*DEFAULT"
                    schActive = ".Presets.scm2"
                Case Is = "*DEFAULT WITH ICONS"
                    schActive = ".Presets with Google Icons.scm2"
                Case Else
                    schActive = "." & Mid(schemeName, 2, Len(schemeName)) & ".scm2"
            End Select
            Dim assem As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly()
            Dim AppName As String = assem.GetName().Name.ToString()
            ' A name with no matching resource makes GetManifestResourceStream return Nothing, and
            ' the BinaryReader constructor then throws.
            Dim myStream As Stream = assem.GetManifestResourceStream(AppName & schActive)
            Dim binaryReader As New BinaryReader(myStream)

            scmHeader.appVersion = binaryReader.ReadString
            scmHeader.SchemeName = binaryReader.ReadString
            scmHeader.schemeDescription = binaryReader.ReadString
            scmHeader.NumberOfEvents = binaryReader.ReadInt16

            ' The scheme layout is three strings and an Int16 count, then count+1 records (0
            ' through NumberOfEvents), each an Int16 number and two strings. The arrays are sized
            ' to match.
            ReDim scmEvents.eventNumber(scmHeader.NumberOfEvents)
            ReDim scmEvents.eventDesc(scmHeader.NumberOfEvents)
            ReDim scmEvents.eventIcon(scmHeader.NumberOfEvents)

            For i = 0 To scmHeader.NumberOfEvents
                scmEvents.eventNumber(i) = binaryReader.ReadInt16
                scmEvents.eventDesc(i) = binaryReader.ReadString
                scmEvents.eventIcon(i) = binaryReader.ReadString
            Next

            binaryReader.Close()
        Else

            ' The scheme list is loaded once with getSchemes and reused afterwards.
            If schemeList Is Nothing Then
                schemeList = getSchemes()
            End If

            ' Only entries that are not embedded are matched, by exact name; the first match wins.
            For Each newRacSchemePath In schemeList
                If Not newRacSchemePath.isEmbedded Then
                    If schemeName = newRacSchemePath.name Then
                        schActive = newRacSchemePath.path
                        Exit For
                    End If
                End If
            Next

            ' With no match schActive stays "", so the file-type message is shown and scmEvents
            ' keeps the previous scheme.
            Select Case Path.GetExtension(schActive)
                Case Is = ".scm2"

                    Dim binaryReader As New BinaryReader(File.Open(schActive, FileMode.Open, FileAccess.Read)) 'read scheme file.  
                    Try

                        scmHeader.appVersion = binaryReader.ReadString
                        scmHeader.SchemeName = binaryReader.ReadString
                        scmHeader.schemeDescription = binaryReader.ReadString
                        scmHeader.NumberOfEvents = binaryReader.ReadInt16

                        ReDim scmEvents.eventNumber(scmHeader.NumberOfEvents)
                        ReDim scmEvents.eventDesc(scmHeader.NumberOfEvents)
                        ReDim scmEvents.eventIcon(scmHeader.NumberOfEvents)

                        For i = 0 To scmHeader.NumberOfEvents
                            scmEvents.eventNumber(i) = binaryReader.ReadInt16
                            scmEvents.eventDesc(i) = binaryReader.ReadString
                            scmEvents.eventIcon(i) = binaryReader.ReadString
                        Next

                    Finally
                        binaryReader.Close()
                    End Try

                ' Any file not ending in .scm2 is rejected without being opened.
                Case Else
                    MsgBox("Invalid file type.")
            End Select

        End If

    End Sub


#End Region

End Class
