' Builds map files from the shown study rows and runs a live study over a serial link to the DMI.
' The two map handlers walk the grid rows, format each position as decimal degrees and force a
' point as the decimal mark. They write an HTML page or a KML file to a temp path, rename it and
' open it. For live data, btnStartStop_Click opens Serial1 through connectToRAC and sends a
' one-byte command. Serial1_DataReceived1 (or the readSerial1 polling loop) appends incoming bytes
' to the shared fromCounter list, and parseIncomingData, on its own thread, turns each header-led
' packet into a studyDataTable row and hands table and control updates to the UI thread through
' Invoke. tmrSerialTimeoutCheck pauses the study when RTDataLastReceived gets too old, and
' RTpreviousDistance and RTpausedDistance carry distance across packets and pauses.
Imports System.IO
Imports System.IO.Ports
Imports System.Text
Imports System.Threading
Imports Newtonsoft.Json

Partial Public Class frmStudy
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes a self-contained HTML page with one marker per shown event that has a position, then
    ''' opens it in the default browser.
    ''' </summary>
    Private Sub drpDwnGoogleMaps_Click(sender As Object, e As EventArgs) Handles drpDwnGoogleMaps.Click
        If dgvStudy.RowCount < 0 Then
            MsgBox("No events to map.")
            Exit Sub
        End If
        ' GetTempFileName creates an empty .tmp file. The page is written there first and renamed
        ' to .htm once the writer is closed.
        Dim tempMapFilePath As String = System.IO.Path.GetTempFileName()
        Dim outputStream As StreamWriter
        ' OpenOrCreate opens the empty file that GetTempFileName just created, so writing starts
        ' at its beginning.
        outputStream = New StreamWriter(File.Open(tempMapFilePath, FileMode.OpenOrCreate))
        getSchemeDescriptionsV2(cmbSchemes.Text)
        Dim counter As Integer
        Dim latString As String
        Dim longString As String
        ' Holds each event code already written into the script's icons object, so each code gets
        ' exactly one entry.
        Dim usedIconCodes As New List(Of String)
        ' write hard-coded header
        outputStream.WriteLine("<!DOCTYPE html>")
        outputStream.WriteLine("<html>")
        outputStream.WriteLine("    <head>")
        outputStream.WriteLine("        <title>RACPro Events</title>")
        outputStream.WriteLine("        <meta name='viewport' content='width=device-width, initial-scale=1.0, user-scalable=no'>")
        outputStream.WriteLine("        <meta charset='utf-8'>")
        outputStream.WriteLine("        <style>")
        outputStream.WriteLine("            #map {")
        outputStream.WriteLine("                height: 100%;")
        outputStream.WriteLine("            }")
        outputStream.WriteLine("            html, body {")
        outputStream.WriteLine("                height: 100%;")
        outputStream.WriteLine("                margin: 0;")
        outputStream.WriteLine("                padding: 0;")
        outputStream.WriteLine("            }")
        outputStream.WriteLine("        </style>")
        outputStream.WriteLine("    </head>")
        outputStream.WriteLine("    <body>")
        outputStream.WriteLine("        <div id='map'></div>")
        outputStream.WriteLine("        <script>")
        outputStream.WriteLine("            var map;")
        outputStream.WriteLine("")
        outputStream.WriteLine("            function initMap() {")
        outputStream.WriteLine("                map = new google.maps.Map(document.getElementById('map'), {")
        outputStream.WriteLine("                    zoom: 15,")
        outputStream.WriteLine("                    mapTypeId: 'roadmap'")
        outputStream.WriteLine("                });")
        outputStream.WriteLine("")
        outputStream.WriteLine("                var icons = {")
        ' write custom set of icons needed - only those used in the study
        Dim counter2 As Integer
        ' First pass over the grid: builds a JavaScript object literal keyed by event code, with
        ' one entry per distinct code among visible rows. addMarker later reads
        ' icons[feature.type].icon, so every code that a marker uses must have an entry here.
        For counter2 = 0 To dgvStudy.RowCount - 1
            If dgvStudy.Rows(counter2).Visible Then
                If Not usedIconCodes.Contains(dgvStudy.Item("EventCode", counter2).Value) Then
                    ' The comma goes before every entry except the first. For example, visible
                    ' codes 5, 5, 12 produce '5': {...} and then ,'12': {...}, with no leading
                    ' comma.
                    If usedIconCodes.Count > 0 Then
                        outputStream.Write("                    ,")
                    End If
                    usedIconCodes.Add(dgvStudy.Item("EventCode", counter2).Value)
                    outputStream.WriteLine("                    '" & dgvStudy.Item("EventCode", counter2).Value & "'" & ": {")
                    If getEventIconPath(dgvStudy.Item("EventCode", counter2).Value) <> "" Then
                        outputStream.WriteLine("                        icon: '" & New Uri(getEventIconPath(dgvStudy.Item("EventCode", counter2).Value)).AbsoluteUri & "'")
                    Else
                        outputStream.WriteLine("                        icon: '" & New Uri(BLUE_SPHERE).AbsoluteUri & "'")
                    End If

                    outputStream.WriteLine("                    }")
                End If
            End If
        Next counter2

        outputStream.WriteLine("                };")
        outputStream.WriteLine("")
        ' addMarker is nested in initMap and extends the bounds variable declared further down in
        ' the same function. That variable is assigned before the loop calls addMarker, so it
        ' already holds a LatLngBounds when markers are added.
        outputStream.WriteLine("                function addMarker(feature) {")
        outputStream.WriteLine("                    var marker = new google.maps.Marker({")
        outputStream.WriteLine("                        position: feature.position, ")
        outputStream.WriteLine("                        icon: icons[feature.type].icon,")
        outputStream.WriteLine("                        map: map")
        outputStream.WriteLine("                    })")
        outputStream.WriteLine("                    bounds.extend(marker.getPosition());")
        outputStream.WriteLine("                }")
        outputStream.WriteLine("")
        outputStream.WriteLine("                var features = [")
        ' write lat, long, and icon code for each event
        For counter = 0 To dgvStudy.Rows.Count - 1
            ' Second pass: one feature per visible row with a position. A formatted latitude of
            ' exactly "0" counts as no position, so that row gets no marker.
            latString = formatLat(dgvStudy.Item("LatRAW", counter).Value, "Decimal Degrees", dgvStudy.Item("LatDirRAW", counter).Value)
            ' Only shown rows have an icon entry above, so hidden rows get no marker.
            If latString <> "0" AndAlso dgvStudy.Rows(counter).Visible Then
                ' The page's script takes a point as the decimal mark, whatever the shown one.
                latString = Strings.Left(latString, Len(latString) - 1).Replace(Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator, ".")
                longString = formatLong(dgvStudy.Item("LongRAW", counter).Value, "Decimal Degrees", dgvStudy.Item("LongDirRAW", counter).Value)
                ' Both coordinates must be non-"0". The final character of the formatted text is
                ' dropped, as for the latitude, before the value goes into LatLng.
                If longString <> "0" Then
                    longString = Strings.Left(longString, Len(longString) - 1).Replace(Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator, ".")
                    outputStream.WriteLine("                {")
                    outputStream.WriteLine("                    position: new google.maps.LatLng(" & latString & ", " & longString & "),")
                    outputStream.WriteLine("                    type: '" & dgvStudy.Item("EventCode", counter).Value & "'")
                    ' Features are separated by commas, and only the grid's last row closes
                    ' without one. With three mapped rows, the output is "},", "}," and "}".
                    If counter = dgvStudy.RowCount - 1 Then
                        outputStream.WriteLine("                }")
                    Else
                        outputStream.WriteLine("                },")
                    End If
                End If
            End If
        Next counter
        outputStream.WriteLine("                ];")
        outputStream.WriteLine("")
        outputStream.WriteLine("                var bounds = new google.maps.LatLngBounds();")
        outputStream.WriteLine("")
        outputStream.WriteLine("                for (var i = 0, feature; feature = features[i]; i++) {")
        outputStream.WriteLine("                    addMarker(feature);")
        outputStream.WriteLine("                }")
        outputStream.WriteLine("")
        ' fitBounds replaces the initial zoom of 15 with a view that encloses every added marker.
        outputStream.WriteLine("                map.fitBounds(bounds);")
        outputStream.WriteLine("            }")
        outputStream.WriteLine("        </script>")
        outputStream.WriteLine("        <script async defer")
        ' The loader runs async and deferred, and calls initMap once the Maps API has loaded,
        ' through its callback parameter.
        outputStream.WriteLine("            src = 'https://maps.googleapis.com/maps/api/js?key=YOUR_GOOGLE_MAPS_API_KEY&callback=initMap' > ")
        outputStream.WriteLine("        </script>")
        outputStream.WriteLine("    </body>")
        outputStream.WriteLine("</html>")
        ' Close flushes the writer and releases the file, which Rename needs before it can move
        ' it.
        outputStream.Close()
        Dim htmlMapFilePath As String = System.IO.Path.ChangeExtension(tempMapFilePath, ".htm")
        ' Changing the extension to .htm lets Process.Start open the page with whatever program
        ' the shell associates with that extension.
        Rename(tempMapFilePath, htmlMapFilePath)
        Process.Start(htmlMapFilePath)

    End Sub

    ''' <summary>
    ''' The KML counterpart of drpDwnGoogleMaps_Click: one placemark per shown event with a position,
    ''' with its description, comment and icon, opened with Google Earth where the start found it,
    ''' else through the file's association.
    ''' </summary>
    Private Sub drpDwnGoogleEarth_Click(sender As Object, e As EventArgs) Handles drpDwnGoogleEarth.Click
        Dim tempKmlFilePath As String = System.IO.Path.GetTempFileName()
        ' The target .kml name is worked out first, but the file is written at the temp path and
        ' only renamed after the Using block has closed it.
        Dim kmlFilePath As String = System.IO.Path.ChangeExtension(tempKmlFilePath, ".kml")
        Dim latString As String
        Dim longString As String
        ' StreamWriter(path) writes UTF-8, which matches the encoding declared in the XML header
        ' below.
        Using outputStream As New StreamWriter(tempKmlFilePath)
            outputStream.WriteLine("<?xml version=""1.0"" encoding=""UTF-8""?>")
            outputStream.WriteLine("<kml xmlns=""http://www.opengis.net/kml/2.2"">")
            outputStream.WriteLine("  <Document>")
            ' SecurityElement.Escape turns <, >, &, quotes and apostrophes into XML entities, so
            ' survey names, descriptions and comments cannot break the KML markup.
            outputStream.WriteLine("    <name>" & Security.SecurityElement.Escape(newFormatHeader.SurveyName) & "</name>")
            For counter As Integer = 0 To dgvStudy.Rows.Count - 1
                latString = formatLat(dgvStudy.Item("LatRAW", counter).Value, "Decimal Degrees", dgvStudy.Item("LatDirRAW", counter).Value)
                longString = formatLong(dgvStudy.Item("LongRAW", counter).Value, "Decimal Degrees", dgvStudy.Item("LongDirRAW", counter).Value)
                ' Unlike the map page, both coordinates and the row's visibility are tested
                ' together before anything is written for the row.
                If latString <> "0" AndAlso longString <> "0" AndAlso dgvStudy.Rows(counter).Visible Then
                    ' KML takes a point as the decimal mark, whatever the shown one.
                    latString = latString.Replace(Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator, ".")
                    longString = longString.Replace(Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator, ".")
                    Dim iconPath As String = getEventIconPath(dgvStudy.Item("EventCode", counter).Value)
                    ' Same fallback as the HTML page: a code with no icon path gets BLUE_SPHERE.
                    If iconPath = "" Then iconPath = BLUE_SPHERE
                    outputStream.WriteLine("    <Placemark>")
                    outputStream.WriteLine("      <name>" & Security.SecurityElement.Escape(CStr(dgvStudy.Item("EventDesc", counter).Value)) & "</name>")
                    outputStream.WriteLine("      <description>" & Security.SecurityElement.Escape(CStr(dgvStudy.Item("Comment", counter).Value)) & "</description>")
                    outputStream.WriteLine("      <Style><IconStyle><Icon><href>" & New Uri(iconPath).AbsoluteUri & "</href></Icon></IconStyle></Style>")
                    ' KML orders coordinates as longitude, latitude, altitude, and the final
                    ' character of each formatted string is dropped. For example, trimmed values
                    ' latString 45.5 and longString -73.6 give -73.6,45.5,0.
                    outputStream.WriteLine("      <Point><coordinates>" & Strings.Left(longString, Len(longString) - 1) & "," & Strings.Left(latString, Len(latString) - 1) & ",0</coordinates></Point>")
                    outputStream.WriteLine("    </Placemark>")
                End If
            Next
            outputStream.WriteLine("  </Document>")
            outputStream.WriteLine("</kml>")
        End Using
        Rename(tempKmlFilePath, kmlFilePath)
        If GOOGLE_EARTH_INSTALLED Then
            ' The path is quoted so that a temp path containing spaces reaches the program as a
            ' single argument.
            Process.Start(GOOGLE_EARTH_PATH, """" & kmlFilePath & """")
        Else
            Process.Start(kmlFilePath)
        End If
    End Sub

    Private Sub btnMapIt_Click(sender As Object, e As EventArgs) Handles btnMapIt.Click
        mapIt()
    End Sub

    ''' <summary>
    ''' Only visible rows are counted, so a grid whose rows are all hidden shows the message. Any
    ''' defaultMappingProgram other than the two names does nothing. The handlers are called with
    ''' Nothing because they never read sender or e.
    ''' </summary>
    Private Sub mapIt()
        If dgvStudy.Rows.GetRowCount(DataGridViewElementStates.Visible) > 0 Then
            Select Case progPrefs.defaultMappingProgram
                Case "Google Maps"
                    drpDwnGoogleMaps_Click(Nothing, Nothing)
                Case "Google Earth"
                    drpDwnGoogleEarth_Click(Nothing, Nothing)
                Case Else
            End Select

        Else
            MsgBox("No events to map.")
        End If
    End Sub

    Private Sub tmrSerialTimeoutCheck_Tick(sender As Object, e As EventArgs) Handles tmrSerialTimeoutCheck.Tick
        ' Acts only during a live study. A port found closed is reopened first, and a successful
        ' reopen resets RTDataLastReceived so the reconnect itself is not counted as a timeout.
        If isRealTime Then
            If Not Serial1.IsOpen Then
                debugLogWrite("Closed port detected")
                If connectToRAC() = "" Then
                    RTDataLastReceived = DateAndTime.Now
                    debugLogWrite("Port reopened")
                End If

            End If

            Dim currentTime As Date = DateAndTime.Now
            ' Timeout threshold in seconds, compared with the gap since the last received bytes.
            Dim secondsInterval As Byte = 5

            ' GPSLocked is set by parseIncomingData when a packet arrives in GPS mode, so a GPS
            ' study is not timed out before its first packet.
            If rdoWithGPS.Checked AndAlso GPSLocked = False Then 'this jumps out a GPS survey where no GPS is locked
            Else
                Try
                    ' DateDiff counts whole-second boundaries crossed. Data last seen at 10:00:00
                    ' and a tick at 10:00:06 gives 6, which is more than 5, so the study pauses.
                    ' The study also pauses if it is running and the port is still closed after
                    ' the reopen attempt.
                    If DateAndTime.DateDiff(DateInterval.Second, RTDataLastReceived, currentTime) > secondsInterval OrElse
                        (btnStartPause.Text = "Pause" AndAlso Not Serial1.IsOpen) Then
                        debugLogWrite("DATA READ TIMEOUT")
                        ' Logs whatever bytes are still waiting in fromCounter unparsed when the
                        ' timeout fires.
                        debugLogWrite("LEFTOVER BYTES: " & bytesToHexString(fromCounter.ToArray()))
                        ' While the button reads "Pause", this takes the pause branch: it stops
                        ' this timer, sends STOP_REAL_TIME and keeps the distance so far.
                        btnStartStop_Click(Nothing, Nothing)
                        If rdoWithGPS.Checked Then
                            MsgBox("Could not communicate with your DMI so the study has been paused." &
                                   ControlChars.Cr &
                                   ControlChars.Cr &
                                   "Please reattach your DMI and click Start to continue your study." &
                                   ControlChars.Cr &
                                   ControlChars.Cr &
                                   "Make sure the DMI has locked on to a GPS signal.")
                        Else
                            MsgBox("Could not communicate with your DMI so the study has been paused." &
                                   ControlChars.Cr &
                                   ControlChars.Cr &
                                   "Please reattach your DMI and click Start to continue your study." &
                                   ControlChars.Cr &
                                   ControlChars.Cr &
                                   "If this is a GPS study, make sure the DMI has locked on to a GPS signal.")
                        End If

                    End If
                Catch ex As UnauthorizedAccessException
                End Try
            End If
        End If
    End Sub

    Private Sub cmbPorts_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmbPorts.SelectionChangeCommitted
        ' Start is enabled only while a non-empty port entry is selected.
        If cmbPorts.SelectedItem = "" Then
            btnStartPause.Enabled = False
        Else
            btnStartPause.Enabled = True
        End If
    End Sub

    Private Sub Serial1_DataReceived1(sender As Object, e As SerialDataReceivedEventArgs) Handles Serial1.DataReceived
        ' Reads every byte available right now. With zero bytes the buffer is an empty array and
        ' nothing is added.
        Dim inCount As Integer = Serial1.BytesToRead
        Dim inBuffer(inCount - 1) As Byte
        ' The timestamp is updated on every arrival, which is what the timeout tick compares
        ' against.
        RTDataLastReceived = DateAndTime.Now
        Serial1.Read(inBuffer, 0, inCount)
        ' fromCounter is the buffer that parseIncomingData consumes from the front, so bytes are
        ' appended strictly in arrival order.
        fromCounter.AddRange(inBuffer)
        debugLogWrite("In: " & bytesToHexString(inBuffer))
    End Sub

    Private Sub PrintToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles PrintToolStripMenuItem1.Click, PrintToolStripButton.Click
        ' EndEdit commits any cell still being edited, so the print form receives the current grid
        ' values.
        dgvStudy.EndEdit()
        Dim frmTempPrintSettings As New frmPrintSettings
        frmTempPrintSettings.dgvStudyData = dgvStudy
        frmTempPrintSettings.surveyName = newFormatHeader.SurveyName
        frmTempPrintSettings.surveyStartDate = newFormatHeader.StartDate
        frmTempPrintSettings.surveyStartTime = newFormatHeader.startTime
        frmTempPrintSettings.surveyOther = newFormatHeader.other
        frmTempPrintSettings.surveyStartLocation = newFormatHeader.startLocation
        frmTempPrintSettings.surveyEndLocation = newFormatHeader.endLocation
        frmTempPrintSettings.surveyDistanceSpeedUnits = newformatLocalPrefs.measurementUnits
        frmTempPrintSettings.reportHeading = newformatLocalPrefs.reportHeading
        frmTempPrintSettings.marginTop = newformatLocalPrefs.marginTop
        frmTempPrintSettings.marginBottom = newformatLocalPrefs.marginBottom
        frmTempPrintSettings.marginLeft = newformatLocalPrefs.marginLeft
        frmTempPrintSettings.marginRight = newformatLocalPrefs.marginRight
        frmTempPrintSettings.columnsToPrint = newformatLocalPrefs.columnsToPrint
        ' The settings are copied back after the dialog closes whatever button ended it, so
        ' margins, heading and columns persist in newformatLocalPrefs. Margins are taken as the
        ' text-box text.
        frmTempPrintSettings.ShowDialog()
        newformatLocalPrefs.reportHeading = frmTempPrintSettings.rtfHeadings.Rtf
        newformatLocalPrefs.marginTop = frmTempPrintSettings.txtmarginTop.Text
        newformatLocalPrefs.marginBottom = frmTempPrintSettings.txtMarginBottom.Text
        newformatLocalPrefs.marginLeft = frmTempPrintSettings.txtMarginLeft.Text
        newformatLocalPrefs.marginRight = frmTempPrintSettings.txtMarginRight.Text
        newformatLocalPrefs.columnsToPrint = frmTempPrintSettings.columnsToPrint
    End Sub

    ''' <summary>
    ''' Created once on the first Start and reused across pauses, because parseIncomingData never
    ''' returns.
    ''' </summary>
    Private parseThread As Thread
    ''' <summary>
    ''' Only started under Mono; see connectToRAC.
    ''' </summary>
    Private readThread As Thread

    ''' <summary>
    ''' Opens Serial1 on the chosen port. Returns "" on success, else why it failed. Mono's
    ''' SerialPort never raises DataReceived, so under Mono readSerial1 calls its handler instead.
    ''' </summary>
    Private Function connectToRAC() As String
        Try
            ' If the port is already open, nothing changes and the call reports success.
            If Not Serial1.IsOpen Then
                Serial1.PortName = portStuff.parsePortName(cmbPorts.Text, False)
                Serial1.Open()
                ' A new polling thread is started only when none is alive, so reconnects from the
                ' timeout tick do not pile up readers.
                If Type.GetType("Mono.Runtime") IsNot Nothing AndAlso (readThread Is Nothing OrElse Not readThread.IsAlive) Then
                    readThread = New Thread(AddressOf readSerial1) With {.IsBackground = True}
                    readThread.Start()
                End If
            End If
            Return ""
        Catch ex As Exception
            debugLogWrite("Could not open port: " & ex.Message)
            ' The exception text goes back to the caller, and btnStartStop_Click shows it after
            ' the port name.
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' As .NET's port raises DataReceived from a worker thread, this calls its handler while
    ''' Serial1 is open and bytes wait; it ends once the port is closed.
    ''' </summary>
    Private Sub readSerial1()
        ' Closing the port ends this loop, so btnStop_Click and closeSerialPort also end the
        ' thread.
        Do While Serial1.IsOpen
            Try
                If Serial1.BytesToRead > 0 Then Serial1_DataReceived1(Serial1, Nothing)
            Catch ex As Exception When Not Serial1.IsOpen
            End Try
            ' A 5 ms pause between polls keeps the loop from spinning while no bytes are waiting.
            Thread.Sleep(5)
        Loop
    End Sub

    Private Sub btnRefreshPorts_Click(sender As Object, e As EventArgs) Handles btnRefreshPorts.Click
        cmbPorts.Items.Clear()
        cmbPorts.Items.AddRange(portStuff.getDetailedPorts(Nothing))
        ' The first port is preselected, and Start is enabled only when at least one port was
        ' found.
        If cmbPorts.Items.Count > 0 Then cmbPorts.SelectedIndex = 0
        btnStartPause.Enabled = cmbPorts.Items.Count > 0
    End Sub

    ''' <summary>
    ''' Start sends START_REAL_TIME (START_REAL_TIME_GPS with GPS), starts parseIncomingData on its
    ''' thread and the timers; Pause sends STOP_REAL_TIME and keeps the distance so far, so the
    ''' totals go on from it when the study starts again.
    ''' </summary>
    Private Sub btnStartStop_Click(sender As Object, e As EventArgs) Handles btnStartPause.Click
        If btnStartPause.Text = "Start" Then
            ' A non-empty result is the open error. The button stays on "Start" and nothing is
            ' sent.
            Dim reason As String = connectToRAC()
            If reason <> "" Then
                MsgBox("Could not open " & cmbPorts.Text & "." & vbCr & vbCr & reason)
                Exit Sub
            End If
            ' Resetting the timestamp before the timer starts keeps a stale value from triggering
            ' an immediate timeout.
            RTDataLastReceived = DateAndTime.Now
            serialWrite(New Byte() {If(rdoWithGPS.Checked, START_REAL_TIME_GPS, START_REAL_TIME)}, 0, 1)
            ' The parser thread is started once and keeps looping through pauses and stops.
            If parseThread Is Nothing Then
                parseThread = New Thread(AddressOf parseIncomingData) With {.IsBackground = True}
                parseThread.Start()
            End If
            grpSensorType.Enabled = False
            grpCommPort.Enabled = False
            btnStop.Enabled = True
            btnRtClearDistance.Enabled = True
            tmrSerialTimeoutCheck.Start()
            ' tmrAutoSave keeps running through pauses and is stopped only by btnStop_Click.
            tmrAutoSave.Start()
            btnStartPause.Text = "Pause"
        Else
            ' The timeout timer stops first, so it cannot fire again while the study is paused.
            tmrSerialTimeoutCheck.Stop()
            serialWrite(New Byte() {STOP_REAL_TIME}, 0, 1)
            ' New rows add the device counter to RTpausedDistance. If the last total was 5000 and
            ' the first packet after resuming carries 200, the new TotalDistRAW is 5200.
            If studyDataTable.Rows.Count > 0 Then RTpausedDistance = studyDataTable.Rows(studyDataTable.Rows.Count - 1)("TotalDistRAW")
            ' Zeroing the previous distance makes the first interval after resuming equal the
            ' packet's counter value, 200 in the example above.
            RTpreviousDistance = 0
            btnStartPause.Text = "Start"
        End If
    End Sub

    Private Sub btnStop_Click(sender As Object, e As EventArgs) Handles btnStop.Click
        ' Both timers stop, so neither a timeout nor an autosave runs after Stop.
        tmrSerialTimeoutCheck.Stop()
        tmrAutoSave.Stop()
        If Serial1.IsOpen Then
            serialWrite(New Byte() {STOP_REAL_TIME}, 0, 1)
            ' Closing the port also ends readSerial1's loop. parseIncomingData keeps looping,
            ' idle, until more bytes arrive.
            closeSerialPort()
        End If
        btnStartPause.Text = "Start"
        btnRtMarkEvent.Enabled = False
        btnRtClearDistance.Enabled = False
        grpSensorType.Enabled = True
        grpCommPort.Enabled = True
    End Sub

    ''' <summary>
    ''' The device answers EVENT_MARK with an event packet, which takes the code and comment typed;
    ''' the button comes back when that packet is in the grid.
    ''' </summary>
    Private Sub btnRtMarkEvent_Click(sender As Object, e As EventArgs) Handles btnRtMarkEvent.Click
        btnRtMarkEvent.Enabled = False
        serialWrite(New Byte() {EVENT_MARK}, 0, 1)
    End Sub

    Private Sub btnRtClearDistance_Click(sender As Object, e As EventArgs) Handles btnRtClearDistance.Click
        ' Both carried offsets are reset along with the command, so totals restart from the
        ' counter alone.
        serialWrite(New Byte() {CLEAR_DISTANCE}, 0, 1)
        RTpreviousDistance = 0
        RTpausedDistance = 0
    End Sub

    Private Sub btnClear_Click(sender As Object, e As EventArgs) Handles btnClear.Click
        clearEventText()
    End Sub

    Private Sub clearEventText()
        txtEventCode.Text = ""
        txtEventComments.Text = ""
    End Sub

    ''' <summary>
    ''' Shows the values of one study row in the real-time text boxes.
    ''' </summary>
    Private Sub updateRTTextBoxes(newItem As Integer)
        ' newItem is a studyDataTable row index. parseIncomingData passes the row count taken
        ' before its Add, which is the new row's index.
        Dim rtRow As DataRow = studyDataTable.Rows(newItem)
        txtCurrentDistance.Text = rtRow("TotalDist")
        txtSpeed.Text = rtRow("Speed")
        txtTime.Text = rtRow("DMIClock")
        txtLatitude.Text = rtRow("Latitude")
        txtLongitude.Text = rtRow("Longitude")
        txtHDOP.Text = rtRow("HDOP")
        txtFix.Text = rtRow("Fix")
    End Sub

    Private Sub refreshDataTable()
        dgvStudy.Refresh()
        showTrackingRows()
        ' Walks backwards so that the first visible row found is the newest one. If no row is
        ' visible, the grid is not scrolled.
        For rowIndex As Integer = dgvStudy.Rows.Count - 1 To 0 Step -1
            If dgvStudy.Rows(rowIndex).Visible Then
                dgvStudy.FirstDisplayedScrollingRowIndex = rowIndex
                Exit For
            End If
        Next
    End Sub

    Private Sub enableMarkEventButtonSub()
        btnRtMarkEvent.Enabled = True
    End Sub

    ''' <summary>
    ''' A real-time study saves itself every realTimeAutosaveInterval once it has a file.
    ''' </summary>
    Private Sub tmrAutoSave_Tick(sender As Object, e As EventArgs) Handles tmrAutoSave.Tick
        ' Saves only when the study already has a file path and unsaved changes. parseIncomingData
        ' sets needsToBeSaved for each new row.
        If fileOpenedFrom <> "" AndAlso needsToBeSaved Then saveNewRacFormat(fileOpenedFrom, True)
    End Sub

    Private Sub serialWrite(dataToWrite() As Byte, dataOffset As Short, dataLength As Short)
        ' Write data to DMI
        Dim outputString As String = ""
        Try
            ' The bytes are logged in hex before the write. A failed write, for example on a
            ' closed port, is logged and not raised, so callers carry on.
            outputString = bytesToHexString(dataToWrite)
            debugLogWrite("Out: " + outputString)
            Serial1.Write(dataToWrite, dataOffset, dataLength)
        Catch ex As Exception
            debugLogWrite("Error outputting: " + outputString +
                       ControlChars.NewLine + ex.Message)

        End Try
    End Sub

    Private Sub debugLogWrite(whatToWrite As String)

        ' Several threads log here (UI, serial and parser), so opening the file for append can
        ' fail while another writer holds it. Each attempt is retried until 250 ms have passed,
        ' after which the message is dropped.
        Dim whenStarted = DateAndTime.Now

        While DateAndTime.Now < whenStarted.AddMilliseconds(250)
            Try
                Using debugStream As New System.IO.StreamWriter(debugFilePath, True)
                    ' The time stamp shows hundredths of a second, enough to order the In, Parse
                    ' and Out lines.
                    debugStream.WriteLine(Format(DateAndTime.Now, "HH:mm:ss.ff") + " - " + whatToWrite)
                    debugStream.Close()
                End Using
            Catch ex As Exception
                Continue While
            End Try
            Exit While
        End While

    End Sub

    Private Sub closeSerialPort()
        Try
            Serial1.DiscardInBuffer()
            Serial1.DiscardOutBuffer()
        Catch ex As Exception
        End Try
        Serial1.Close()
    End Sub

    Private Sub MapItToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles MapItToolStripMenuItem1.Click
        mapIt()
    End Sub

    Private Sub txtEventCode_TextChanged(sender As Object, e As EventArgs)
    End Sub

    Private Function bytesToHexString(ByVal passedBytes() As Byte)
        ' Array elements are decimal values in the range 0-255
        ' They need to be converted to HEX values: 00-FF and then
        ' put back together as a string
        ' if only one numeral, we need to pad with zero to keep two numerals
        '   (e.g., "B" should be "0B")
        Try
            Dim counter As Short = 0
            Dim toReturn As String = ""
            For counter = 0 To (passedBytes.Count - 1)
                ' Hex gives "B" for 11, and PadLeft makes it "0B". The array {11, 255} becomes "0B
                ' FF", and an empty array becomes "".
                toReturn = toReturn & Hex(passedBytes(counter)).PadLeft(2, "0"c) & " "
            Next counter
            toReturn = toReturn.TrimEnd
            bytesToHexString = toReturn
        Catch ex As Exception
            bytesToHexString = "Unable to convert bytesToHexString"
        End Try
    End Function

    Private Sub parseIncomingData()
        ' Each pass does at most one step: it either turns one whole packet into a row or discards
        ' one to three bytes that cannot start a packet.
        Do
            ' As soon as we start parsing received data, we set a flag to true
            ' When we're done, we set the flag to false.
            parsingReceivedData = True
            ' A packet is 3 header bytes plus 34 data bytes, 37 in all. Waiting for 37 guarantees
            ' that every index read below, up to 33 after the header is removed, exists.
            If fromCounter.Count >= 37 Then
                ' at this point, first few bytes in fromCounter array should be
                ' the start of a new set of data. If not, remove them until
                ' it is available.

                ' print the current data buffer
                debugLogWrite("Parse: " & bytesToHexString(fromCounter.ToArray))
                ' A header is 83 followed by two type bytes, each 221 or 187 (DD or BB).
                If fromCounter(0) = 83 Then  'ASCII value for S
                    Dim packetTypeFirst As Byte = fromCounter(1)
                    Select Case packetTypeFirst
                        ' The two type bytes are checked separately, so a mixed pair such as DD BB
                        ' passes both tests. It matches neither case in the event Select below and
                        ' yields a row without event fields.
                        Case 221, 187
                            tempDouble = 0
                            Dim packetTypeSecond As Byte = fromCounter(2)
                            Select Case packetTypeSecond

                                Case 221, 187
                                    'If we get to this point, we have a valid set of data
                                    ' remove the three header bytes and process the rest of the set
                                    fromCounter.RemoveRange(0, 3)
                                    ' add to data table!
                                    If rdoWithGPS.Checked Then
                                        ' Any packet in a GPS study marks GPS as locked, which
                                        ' lets the timeout tick start checking.
                                        GPSLocked = True
                                    End If

                                    Dim s As DataRow = studyDataTable.NewRow
                                    ' tempCount becomes the new row's ID and the index given to
                                    ' updateRTTextBoxes. The next line reads bytes 10 to 12 as a
                                    ' 24-bit big-endian counter: 00 12 34 gives 18*256 + 52 =
                                    ' 4660, and subtracting RTpreviousDistance leaves the distance
                                    ' since the last packet.
                                    Dim tempCount As Long = studyDataTable.Rows.Count

                                    ' use temporary variable to make calculating the interval distance easier
                                    RTintervalDistance = fromCounter(10) * 256 * 256 + fromCounter(11) * 256 + fromCounter(12) - RTpreviousDistance

                                    s("ID") = tempCount
                                    ' EventNum counts all grid rows, hidden ones included, plus
                                    ' one.
                                    s("EventNum") = dgvStudy.Rows.Count + 1

                                    ' INSERT EVENT
                                    Select Case packetTypeFirst.ToString("X2") + packetTypeSecond.ToString("X2")

                                        ' BB BB packets get event code -9 with empty description
                                        ' and comment.
                                        Case "BBBB"
                                            ' ROW IND DMI .. click odometer button
                                            s("EventCode") = "-9"
                                            s("EventDesc") = ""
                                            s("Comment") = ""
                                        ' DD DD packets take the typed code and comment, and a
                                        ' blank code is stored as 0. The text boxes are then
                                        ' cleared through Invoke, since this runs off the UI
                                        ' thread.
                                        Case "DDDD"
                                            RTevents = RTevents + 1
                                            ' EVENT IND DMI .. click enter or any other event trigger
                                            If txtEventCode.Text <> "" Then
                                                ' If event code was entered, log it
                                                ' Otherwise, insert event code of zero
                                                s("EventCode") = txtEventCode.Text
                                                s("EventDesc") = getEventDesc(txtEventCode.Text)
                                            Else
                                                s("EventCode") = 0
                                                s("EventDesc") = ""
                                            End If
                                            s("Comment") = txtEventComments.Text
                                            ' this resets the event information text to default
                                            Invoke(New clearText(AddressOf clearEventText))

                                        Case Else
                                            ' unassigned event type
                                    End Select

                                    ' INSERT DISTANCE DATA
                                    s("IntDistRAW") = RTintervalDistance
                                    ' Only a positive interval is formatted. A zero or negative
                                    ' one is stored as 0.
                                    If RTintervalDistance > 0 Then
                                        s("IntDist") = formatDistance(RTintervalDistance, "", "")
                                    Else
                                        s("IntDist") = 0
                                    End If

                                    ' Distance TOTAL
                                    s("TotalDistRAW") = fromCounter(10) * 256 * 256 + fromCounter(11) * 256 + fromCounter(12) + RTpausedDistance
                                    ' Adding RTpausedDistance carries the total across pauses,
                                    ' while RTpreviousDistance holds the raw counter for the next
                                    ' interval.
                                    s("TotalDist") = formatDistance(fromCounter(10) * 256 * 256 + fromCounter(11) * 256 + fromCounter(12) + RTpausedDistance, "", "")

                                    ' Time in Stamp for the current event data set
                                    s("DMIClock") = fromCounter(4).ToString("X2") + ":" +
                                                    fromCounter(5).ToString("X2") + ":" +
                                                    fromCounter(6).ToString("X2")

                                    ' Elapsed Time on DMI - for the current event
                                    RtElapsedTimeNew = CInt(3600 * (CDbl(fromCounter(4).ToString("X2"))) +
                                                       60 * (CDbl(fromCounter(5).ToString("X2"))) +
                                                             CDbl(fromCounter(6).ToString("X2")) -
                                                       RtElapsedTimeOld)

                                    ' check to see if this is the first line of data being entered
                                    If studyDataTable.Rows.Count > 0 Then
                                        ' this saves the integer (in seconds) to the DB 
                                        s("ElapsedTimeRAW") = RtElapsedTimeNew
                                        ' this saves the formated string to "01:01:01"
                                        s("ElapsedTime") = secondsToTime(RtElapsedTimeNew)
                                    Else
                                        ' The clock bytes 4 to 6 are written as hex and parsed as
                                        ' decimal, so 01 30 15 shows 01:30:15 and counts 3600 +
                                        ' 1800 + 15 = 5415 seconds. The first row stores the
                                        ' computed value in RtElapsedTimeOld, and later rows
                                        ' subtract it, so ElapsedTimeRAW is seconds since the
                                        ' first row.
                                        RtElapsedTimeOld = RtElapsedTimeNew
                                        s("ElapsedTimeRAW") = 0
                                        s("ElapsedTime") = "00:00:00"
                                    End If

                                    ' Speed
                                    s("SpeedRAW") = fromCounter(0)
                                    ' Speed comes from data byte 0, stored both raw and formatted.
                                    s("Speed") = formatSpeed(fromCounter(0))

                                    ' remember distance for the next interval
                                    RTpreviousDistance = fromCounter(10) * 256 * 256 + fromCounter(11) * 256 + fromCounter(12)

                                    ' Latitude
                                    ' Convert data into global position and add character designator
                                    Dim tempLatDirVariable As String = Convert.ToChar(fromCounter(23))
                                    ' The direction letter is byte 23 read as a character. Bytes
                                    ' 18 to 22 are joined as hex digits around a point, so 00 45
                                    ' 30 . 12 34 becomes "004530.1234", which parses to 4530.1234.
                                    ' The invariant culture lets the point parse in any locale.
                                    s("LatDirRAW") = tempLatDirVariable
                                    If Double.TryParse(fromCounter(18).ToString("X2") +
                                                       fromCounter(19).ToString("X2") +
                                                       fromCounter(20).ToString("X2") + "." +
                                                       fromCounter(21).ToString("X2") +
                                                       fromCounter(22).ToString("X2"), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, tempDouble) Then
                                        s("LatRAW") = tempDouble
                                    Else
                                        ' When parsing fails, TryParse leaves tempDouble at 0 and
                                        ' the position counts as none.
                                        s("LatRAW") = "0"
                                    End If

                                    ' A zero position is stored as 0. The map handlers skip rows
                                    ' whose formatted value is "0".
                                    If s("LatRAW") <> 0 Then
                                        s("Latitude") = formatLat(tempDouble, newformatLocalPrefs.gpsFormat, tempLatDirVariable)
                                    Else
                                        s("Latitude") = 0
                                    End If

                                    ' Longitude
                                    ' Convert data into global position and add character designator
                                    Dim tempLongDirVariable As String = Convert.ToChar(fromCounter(29))
                                    ' Longitude follows the same scheme, from bytes 24 to 28, with
                                    ' its direction letter in byte 29.
                                    s("LongDirRAW") = tempLongDirVariable

                                    If Double.TryParse(fromCounter(24).ToString("X2") +
                                                       fromCounter(25).ToString("X2") +
                                                       fromCounter(26).ToString("X2") + "." +
                                                       fromCounter(27).ToString("X2") +
                                                       fromCounter(28).ToString("X2"), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, tempDouble) Then
                                        s("LongRAW") = tempDouble
                                    Else
                                        s("LongRAW") = "0"
                                    End If

                                    If s("LongRAW") <> 0 Then
                                        s("Longitude") = formatLong(tempDouble, newformatLocalPrefs.gpsFormat, tempLongDirVariable)
                                    Else
                                        s("Longitude") = 0
                                    End If

                                    ' HDOP joins bytes 32 and 33 as decimal text and inserts a
                                    ' point before the last digit. Bytes 12 and 3 give "123", then
                                    ' "12.3", and CInt rounds that to 12.
                                    Dim HDOPString As String = fromCounter(32).ToString() + fromCounter(33).ToString
                                    HDOPString = CInt(Val(HDOPString.Insert(HDOPString.Length - 1, ".")))
                                    s("HDOP") = HDOPString

                                    ' Fix and satellite count are stored as the raw byte values.
                                    s("Fix") = fromCounter(30)
                                    s("Sats") = fromCounter(31)

                                    ' Marks the study unsaved so tmrAutoSave_Tick writes it on its
                                    ' next tick.
                                    needsToBeSaved = True
                                    ' The grid is bound to the table, so the table changes on the
                                    ' UI thread.
                                    Invoke(New MethodInvoker(Sub() studyDataTable.Rows.Add(s)))
                                    Invoke(New MethodInvoker(AddressOf studyDataTable.AcceptChanges))

                                    ' UPDATE THE NUMBER OF EVENTS IN HEADER
                                    newFormatHeader.NumEvents = studyDataTable.Rows.Count
                                    ' update textboxes
                                    Try
                                        ' A failing UI call, such as one made while the form
                                        ' closes, is caught, and the pass goes on to the remaining
                                        ' updates.
                                        Invoke(New updateTextBoxes(AddressOf updateRTTextBoxes), CInt(tempCount))
                                    Catch ex As Exception
                                        parsingReceivedData = False
                                    End Try
                                    'Refresh table
                                    Try
                                        Invoke(New refreshTable(AddressOf refreshDataTable))
                                    Catch ex As Exception
                                        parsingReceivedData = False
                                    End Try
                                    'Update status bar
                                    Try
                                        Invoke(New statusBarUpdate(AddressOf updateStatusBar))
                                    Catch ex As Exception
                                        parsingReceivedData = False
                                    End Try

                                    Try
                                        ' Re-enables Mark Event, which btnRtMarkEvent_Click
                                        ' disabled when it sent EVENT_MARK.
                                        Invoke(New enableMarkEventsButton(AddressOf enableMarkEventButtonSub))
                                    Catch ex As Exception
                                        parsingReceivedData = False
                                    End Try

                                    ' remove the 34 bytes that were just parsed.
                                    fromCounter.RemoveRange(0, 34)
                                Case Else
                                    ' discard the bytes that were just tested to look for the beginning of the next data packet
                                    debugLogWrite("Removing byte(s): " & bytesToHexString(fromCounter.GetRange(0, 3).ToArray))
                                    fromCounter.RemoveRange(0, 3)
                            End Select
                        Case Else
                            ' discard the bytes that were just tested to look for the beginning of the next data packet
                            debugLogWrite("Removing byte(s): " & bytesToHexString(fromCounter.GetRange(0, 2).ToArray))
                            fromCounter.RemoveRange(0, 2)
                    End Select
                Else
                    ' discard the byte that was just tested to look for the beginning of the next data packet
                    debugLogWrite("Removing byte(s): " & bytesToHexString(fromCounter.GetRange(0, 1).ToArray))
                    fromCounter.RemoveAt(0)
                End If
            End If
            ' The flag is cleared at the end of every pass, whether or not a packet was handled.
            ' The 1 ms sleep keeps an idle loop from spinning.
            parsingReceivedData = False
            Thread.Sleep(1)
        Loop

    End Sub

    ''' <summary>
    ''' These delegate types match the UI-thread helpers that parseIncomingData calls through
    ''' Invoke.
    ''' </summary>
    Private Delegate Sub updateTextBoxes(newItem As Integer)
    Private Delegate Sub refreshTable()
    Private Delegate Sub statusBarUpdate()
    Private Delegate Sub enableMarkEventsButton()
    Private Delegate Sub clearText()

End Class
