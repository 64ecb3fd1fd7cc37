Imports System.Net
Imports System.IO
Imports System.Xml

Public Class frmCheckForUpdates

    ''' <summary>
    ''' Holds the filesize text read from the update XML; it is the expected byte count, used as the
    ''' progress base and to decide whether a saved installer is complete.
    ''' </summary>
    Private xmlFileSize As String
    Public Const xmlDownloadURL As String = "http://www.updates.example/Files/RACPro.xml"
    ''' <summary>
    ''' GetTempFileName creates an empty temp file when the form is constructed, and the XML
    ''' download later overwrites it.
    ''' </summary>
    Public xmlSavePath As String = Path.GetTempFileName()
    Public exeUpdateURL As String
    Public exeSavePath As String
    Delegate Sub updateText(percent As Integer)
    Delegate Sub downloadDone(cancelled As Boolean)
    Dim safedelegate As New updateText(AddressOf ChangeTexts)
    Dim downloadDelegate As New downloadDone(AddressOf fileDoneDownloading)
    Dim startSecond, endSecond As Date

    ''' <summary>
    ''' Runs on the UI thread through Invoke from the worker. On success it launches the downloaded
    ''' installer and exits, unless the main form reports open child forms. In every branch the
    ''' button and progress bar are reset so another attempt can start.
    ''' </summary>
    Public Sub fileDoneDownloading(cancelled As Boolean)
        If cancelled Then
            MsgBox("Download aborted.")
        Else 'complete and ready to install
            If frmMainMDI.m_ChildFormNumber > 0 Then
                MsgBox("Please close any open studies before updating.")
            Else
                Process.Start(exeSavePath)
                Application.Exit()
            End If
        End If
        btnDownload.Text = "Update"
        ProgressBar1.Value = 0
    End Sub

    ''' <summary>
    ''' Called through Invoke so that control updates happen on the UI thread, not the worker
    ''' thread.
    ''' </summary>
    Public Sub ChangeTexts(percent As Integer)
        lblDownloadPercent.Text = ProgressBar1.Value & "%"
        ProgressBar1.Value = percent
        Application.DoEvents()
    End Sub

    Private Sub BackgroundWorker1_DoWork(sender As System.Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork

        Dim COPY_FILE_TO_INFO As New FileInfo(exeSavePath)

        'create directory if it doesn't exist
        If Directory.Exists(UPDATES_FOLDER_PATH) Then
            ' A saved file whose length equals the advertised size is treated as already complete,
            ' so it goes straight to install without a network request.
            If File.Exists(exeSavePath) AndAlso COPY_FILE_TO_INFO.Length = CLng(xmlFileSize) Then 'don't re-download if it has already been downloaded whole
                Invoke(downloadDelegate, False)
                Exit Sub
            End If
        Else
            Directory.CreateDirectory(UPDATES_FOLDER_PATH)
        End If

        Dim ConfirmResponse As HttpWebResponse
        Dim totalFileSize As Long
        Dim updateFile As FileStream
        Dim totalDownloadedByte As Integer

        Try
            ConfirmResponse = DirectCast(HttpWebRequest.Create(exeUpdateURL).GetResponse(), HttpWebResponse)
        Catch ex As Exception
            MsgBox("There was an error downloading the update.  Please try again later.")
            Invoke(downloadDelegate, True)
            Exit Sub
        End Try

        ' The percentage base is the size from the XML, not the length reported by the HTTP
        ' response.
        totalFileSize = xmlFileSize
        Invoke(safedelegate, 0)

        ' FileMode.Create truncates any partial file left by an earlier attempt.
        updateFile = New FileStream(exeSavePath, FileMode.Create)
        totalDownloadedByte = 0

        startSecond = Now
        endSecond = startSecond.AddSeconds(1)

        Do
            'check if Cancel was pressed, if yes, stop
            If BackgroundWorker1.CancellationPending Then
                Exit Do
            End If
            Dim downBuffer(4095) As Byte
            Dim byteSize As Integer = ConfirmResponse.GetResponseStream().Read(downBuffer, 0, downBuffer.Length)
            totalDownloadedByte = byteSize + totalDownloadedByte
            ' The / operator yields a Double that is rounded into Int16; for example, 4096 bytes
            ' of 8192 gives 4096*100/8192 = 50.
            Dim percentage As Int16 = totalDownloadedByte * 100 / totalFileSize
            startSecond = Now
            Invoke(safedelegate, percentage)
            ' A zero-byte read marks the end of the stream; it is tested before Write, so an empty
            ' buffer is never written.
            If byteSize = 0 Then Exit Do
            updateFile.Write(downBuffer, 0, byteSize)
        Loop

        ConfirmResponse.GetResponseStream.Close()
        updateFile.Close()

        'check if Cancel was pressed, if yes stop
        If BackgroundWorker1.CancellationPending Then
            ' A cancelled download leaves a partial file, which is removed before reporting the
            ' abort.
            File.Delete(exeSavePath)
            Invoke(downloadDelegate, True)
        Else
            Invoke(downloadDelegate, False)
        End If

    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles btnDownload.Click
        ' The button caption doubles as the state flag, so it must stay exactly "Update" or
        ' "Cancel".
        Select Case btnDownload.Text
            Case "Update"
                BackgroundWorker1.RunWorkerAsync()
                btnDownload.Text = "Cancel"
            Case "Cancel"
                BackgroundWorker1.CancelAsync()
                btnDownload.Text = "Update"
        End Select
    End Sub

    Private Sub txtDescription_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtDescription.KeyPress
        e.KeyChar = ""
    End Sub

    Private Sub frmCheckForUpdates_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Text = "RACPro Update"
        btnDownload.Text = "Update"
        BackgroundWorker1.WorkerSupportsCancellation = True
        ' If this returns False, there is no newer version, so the form closes right after
        ' loading.
        If checkForUpdates() = False Then
            MsgBox("RACPro is up to date.")
            Me.Close()
        End If
    End Sub

    Private Function checkForUpdates() As Boolean
        Dim major As String, minor As String, buildNum As String, revision As String
        ' The form stays disabled while the XML is downloaded synchronously. The call passes no
        ' credentials, shows no progress UI, uses a 10000 ms timeout and overwrites the temp file.
        Me.Enabled = False

        Try
            My.Computer.Network.DownloadFile(xmlDownloadURL, xmlSavePath, "", "", False, 10000, True)
        Catch ex As Exception
            MsgBox("There was an error contacting the update server.  Please try again later.")
            Me.Enabled = True
            ' Not known to be up to date: the form closes here, and True keeps Load from saying so.
            Me.Close()
            Return True
        End Try

        Dim reader As New XmlTextReader(xmlSavePath)
        reader.WhitespaceHandling = WhitespaceHandling.None

        ' The reader walks fixed positions, and each ReadElementString requires the named element
        ' to come next, so the XML must list its elements in exactly this order.
        reader.Read()
        reader.Read()
        Dim name = reader.GetAttribute("version")

        reader.Read()
        major = reader.ReadElementString("major")
        minor = reader.ReadElementString("minor")
        buildNum = reader.ReadElementString("build")
        revision = reader.ReadElementString("revision")

        reader.Read()
        Dim program = reader.GetAttribute("info")

        reader.Read()
        Dim programDate = reader.ReadElementString("date")
        xmlFileSize = reader.ReadElementString("filesize")
        Dim description = reader.ReadElementString("description")
        exeUpdateURL = reader.ReadElementString("updateURL")
        ' The installer is saved under the updates folder, using the last segment of the update
        ' URL as its file name.
        exeSavePath = UPDATES_FOLDER_PATH & "\" & Path.GetFileName(exeUpdateURL)
        reader.Close()

        Dim newAvalible As Boolean = isANewerVersionAvailable(major & "." & minor & "." & buildNum & "." & revision)

        lblDateValue.Text = programDate
        ' The byte count is converted to megabytes; for example, 1572864 / 1024 / 1024 = 1.5,
        ' which displays as "1.5 MB".
        lblFileSizeValue.Text = Format(CDbl(xmlFileSize) / 1024 / 1024, "#.##") & " MB"
        txtDescription.Text = description
        lblVersionValue.Text = major & "." & minor & "." & buildNum & " Build " & revision
        btnDownload.Enabled = True

        ' Assigning to the function name sets the return value, and the lines below still run.
        checkForUpdates = newAvalible

        ' This repeats the completeness test from DoWork so the user sees that an install can
        ' start at once.
        If File.Exists(exeSavePath) AndAlso New FileInfo(exeSavePath).Length = CLng(xmlFileSize) Then
            lblDownloadPercent.Text = "Update previously downloaded and ready to install."
        End If

        Me.Enabled = True
    End Function

End Class
