' Downloads a device's memory over a serial port into a timestamped temp file, then splits that
' file into counts and opens each count in its own study window. On load, the port list, baud
' choice and temp folder are filled in from progPrefs, and settings from a successful download are
' written back and persisted when the form closes. The download first sends the chosen speed code
' at 9600 baud, then reopens the port at that speed. It then reads 4096-byte blocks through
' readSerial into the shared fromCounter buffer until a block ends with the end marker. A second
' pass scans the file for count headers and gives each byte range to frmStudy.
Imports System.IO
Imports System.IO.Ports


Public Class frmDownload

    Private portStuff As New clsComPortStuff
    Private Const NO_PORTS_FOUND As String = "No Ports Found"
    Private Const INVALID_COM_PORT As String = "Invalid COM port"
    ''' <summary>
    ''' Single block buffer that readSerial fills. btnDownload_Click writes it to the temp file
    ''' after each read, so each block must be written out before the next read overwrites it.
    ''' </summary>
    Private fromCounter(4095) As Byte
    Private ports() As String


    Private Sub frmDownload_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'save the user's preferences 
        XMLSettingsWriteAll()
    End Sub

    ''' <summary>
    ''' Escape closes the form, which also saves preferences through FormClosing.
    ''' </summary>
    Private Sub frmDownload_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub Download_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'set the initial progress to 0
        ProgressBar1.Value = 0

        ' Ports are listed here only when the combo is empty. After that, the list is refreshed
        ' each time it drops down.
        If cboPorts.Items.Count = 0 Then refreshPorts()

        'set the initial baud rate at maximum
        cmbBaudRate.Items.Clear()
        cmbBaudRate.Items.Add("57600")
        cmbBaudRate.Items.Add("38400")
        cmbBaudRate.Items.Add("19200")
        cmbBaudRate.Items.Add("9600")
        cmbBaudRate.Items.Add("4800")

        ' An empty saved port means no preference. refreshPorts always leaves at least one item,
        ' so index 0 exists.
        If progPrefs.dmiCommPort = "" Then
            cboPorts.SelectedIndex = 0
        ElseIf cboPorts.Items.Contains(progPrefs.dmiCommPort) Then
            ' A port no longer listed keeps the first one selected (Mono would clear the selection).
            cboPorts.SelectedItem = progPrefs.dmiCommPort
        End If
        ' A saved rate of 0 means none is stored, so the first entry, 57600, is chosen.
        If progPrefs.dmiBaudrate = 0 Then
            cmbBaudRate.SelectedIndex = 0
        Else
            cmbBaudRate.SelectedItem = CStr(progPrefs.dmiBaudrate)
        End If
        txtTempDir.Text = progPrefs.tempDir

    End Sub

    ''' <summary>
    ''' Rebuilds the port list and keeps the previous selection if that port still exists. With no
    ''' ports it shows a placeholder, which lacks the COM prefix, so cmbPorts_SelectedIndexChanged
    ''' disables downloading.
    ''' </summary>
    Private Sub refreshPorts()
        Dim i As Short, port As String
        port = cboPorts.SelectedItem
        cboPorts.Items.Clear()

        cboPorts.Items.AddRange(portStuff.getDetailedPorts(Nothing))
        If cboPorts.Items.Count = 0 Then
            cboPorts.Items.Add(NO_PORTS_FOUND)
            cboPorts.SelectedItem = NO_PORTS_FOUND
        Else
            For i = 0 To cboPorts.Items.Count - 1
                If cboPorts.Items(i) = port Then
                    cboPorts.SelectedItem = port
                    Exit Sub
                End If
            Next i
            cboPorts.SelectedIndex = 0
        End If
    End Sub

    Private Sub btnDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDownload.Click
        Dim info(5) As Byte
        Dim inData(36) As Byte
        Dim tmpDir As String
        Dim failed As Boolean
        Dim tmpFilename As String

        Dim countStarts() As Integer
        Dim countEnds() As Integer
        Dim countsFound As Short
        Dim i As Short

        tmpDir = txtTempDir.Text & "\"
        tmpFilename = getFilename(tmpDir)

        ' The file is opened before the port so each block can be appended as it arrives. It is
        ' closed after the Try block whether or not the download failed.
        Dim bw As New BinaryWriter(File.Open(tmpDir & tmpFilename, FileMode.OpenOrCreate))

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        Try

            'disable the form until the download is complete
            Me.Enabled = False

            'initialize the transaction with the PC10R
            Serial1.BaudRate = 9600
            ' The speed request is always sent at 9600 baud, before either side switches to the
            ' chosen rate.
            Serial1.PortName = portStuff.parsePortName(cboPorts.Text, False)
            Serial1.Open()
            Serial1.DiscardInBuffer()
            Serial1.DiscardOutBuffer()

            'set the new communication speed
            Select Case cmbBaudRate.Text

                Case "57600"
                    info(0) = BAUD_57600

                Case "38400"
                    info(0) = BAUD_38400

                Case "19200"
                    info(0) = BAUD_19200

                Case "9600"
                    info(0) = BAUD_9600

                Case "4800"
                    info(0) = BAUD_4800

            End Select


            ' One byte carrying the speed code tells the device which rate to use next. This side
            ' then reopens the port at the same rate so both ends match.
            Serial1.Write(info, 0, 1)

            ProgressBar1.Value = 0


            'shift PC10 and PC Baudrate
            Serial1.Close()
            Serial1.BaudRate = CInt(cmbBaudRate.Text)
            Serial1.Open()

            ' The first block arrives without a request. Each later block is requested with
            ' SEND_NEXT_BLOCK.
            readSerial(4096)
            bw.Write(fromCounter, 0, 4096)

            'start timer to update status bar
            Timer1.Enabled = True

            'Download data until the memory is empty
            Do
                'stop when the last four bytes of the block are all &HFF
                If (CInt(fromCounter(4092)) + fromCounter(4093) + fromCounter(4094) + fromCounter(4095)) = END_OF_DOWNLOAD Then Exit Do

                info(0) = SEND_NEXT_BLOCK
                Serial1.Write(info, 0, 1)

                readSerial(4096)
                bw.Write(fromCounter, 0, 4096)

            Loop

        Catch TimeOutEx As TimeoutException

            ' The failed flag makes the code after the Try skip parsing and preference saving.
            ' Whatever blocks were written stay in the temp file.
            failed = True
            Timer1.Stop()
            MsgBox("Serial port timed out.")

        Catch NullEx As System.ArgumentNullException

            failed = True
            MsgBox(INVALID_COM_PORT)

        Catch PortEx As Exception When TypeOf PortEx Is UnauthorizedAccessException OrElse TypeOf PortEx Is IOException

            failed = True
            Timer1.Stop()
            MsgBox("Serial port could not be used: " & PortEx.Message)

        End Try

        Serial1.Close()

        bw.Close()

        If failed Then
            Me.Cursor = Cursors.Default
            Me.Enabled = True
            Return
        End If

        ProgressBar1.Value = 100

        ' Preferences are updated only after a complete download, and XMLSettingsWriteAll writes
        ' them to disk when the form closes.
        progPrefs.dmiCommPort = cboPorts.SelectedItem
        progPrefs.dmiBaudrate = cmbBaudRate.SelectedItem
        progPrefs.tempDir = txtTempDir.Text

        Timer1.Enabled = False

        Dim br As New BinaryReader(File.Open(tmpDir & tmpFilename, FileMode.Open))

        ReDim countStarts(255)
        ReDim countEnds(255)
        countsFound = 0
        ' Scans the file for headers made of two &HAA bytes followed by the next count number.
        ' Example: a header at offset 100 leaves Position at 103, so countStarts is 100. If the
        ' next header starts at 4000, the previous count ends at 3998.
        Do
            If CByte(br.BaseStream.ReadByte()) = &HAA Then
                If CByte(br.BaseStream.ReadByte()) = &HAA Then
                    ' Count numbers must run 1, 2, 3 in order; a header with any other number is
                    ' skipped. Since this is a byte, countsFound stops at 255, which fits the
                    ' 256-entry arrays.
                    If CByte(br.BaseStream.ReadByte()) = countsFound + 1 Then  'may or may not need this
                        countStarts(countsFound) = br.BaseStream.Position - 3
                        If countsFound > 0 Then
                            countEnds(countsFound - 1) = countStarts(countsFound) - 2
                        End If
                        countsFound = countsFound + 1
                    End If
                End If
            End If
        Loop While br.BaseStream.Position <> br.BaseStream.Length
        If countsFound > 0 Then
            ' The last count runs to the end of the file.
            countEnds(countsFound - 1) = br.BaseStream.Length
        Else
            ProgressBar1.Value = 0
            MsgBox("No counts found.")
        End If
        br.Close()

        ' Each count opens its own MDI study window over its byte range of the same temp file.
        For i = 0 To countsFound - 1
            Dim compactForm As New frmStudy
            compactForm.MdiParent = frmMainMDI
            compactForm.openTMPCompact(tmpDir & tmpFilename, countStarts(i), countEnds(i))
            compactForm.Show()
        Next i
        Me.Cursor = Cursors.Default
        Me.Enabled = True

        ' With no counts found, the form stays open and enabled so the user can try again.
        If countsFound > 0 Then
            Me.Close()
        End If

    End Sub


    Private Sub btnBrowseTemp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseTemp.Click

        ' If the dialog returns an empty path, the setting is left unchanged.
        FolderBrowser.SelectedPath = txtTempDir.Text
        FolderBrowser.ShowDialog()
        If FolderBrowser.SelectedPath = "" Then
            'do nothing
        Else
            progPrefs.tempDir = FolderBrowser.SelectedPath
            txtTempDir.Text = progPrefs.tempDir
        End If

    End Sub

    ''' <summary>
    ''' Cycles the bar as an activity indicator, since the total download size is not known in
    ''' advance. It only ticks during the download because readSerial calls DoEvents.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If ProgressBar1.Value = ProgressBar1.Maximum Then
            ProgressBar1.Value = 0
        Else
            ProgressBar1.PerformStep()
            Me.Cursor = Cursors.WaitCursor
        End If

    End Sub

    ''' <summary>
    ''' Builds a timestamped .tmp name and appends a counter while the name already exists. The
    ''' suffixes accumulate, so a name taken twice becomes name.tmp-2-3.
    ''' </summary>
    Private Function getFilename(ByVal folder As String)
        Dim filename As String
        Dim counter As Int16
        counter = 2
        filename = Format(Date.Now, "yyyyMMdd-HHmmss") + ".tmp"
        Do Until File.Exists(folder & filename) = False
            filename = filename + "-" + CStr(counter)
            counter = counter + 1
        Loop
        Return filename
    End Function

    ''' <summary>
    ''' Each ReadByte blocks until a byte arrives or the read timeout raises TimeoutException, which
    ''' btnDownload_Click catches. numbytes must not exceed 4096, the buffer size. DoEvents after
    ''' each byte keeps the form repainting and Timer1 ticking.
    ''' </summary>
    Public Sub readSerial(ByVal numbytes As Short)
        Dim i As Short
        For i = 0 To numbytes - 1
            fromCounter(i) = Serial1.ReadByte()
            Application.DoEvents()
        Next i
    End Sub

    Private Sub cmbPorts_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPorts.DropDown

        refreshPorts()

    End Sub
    Private Sub cmbPorts_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPorts.SelectedIndexChanged

        ' Download is enabled only for items whose first three characters are COM, in any case.
        If UCase(cboPorts.SelectedItem.ToString.Substring(0, 3)) = "COM" Then
            btnDownload.Enabled = True
        Else
            btnDownload.Enabled = False
        End If

    End Sub

End Class
