' Drives the mcumgr-client tool in the application folder against Port, either to list device
' images or to upload a firmware file. runCommand blocks until the tool exits. Meanwhile its
' stdout and stderr lines are appended to receivedData and mcumgrLog, and marker text sets the
' progress flags. getFirmwareInfo pulls JSON out of the captured text, and
' getFirmwareVersionFromFile reads a version straight from a firmware file after checking its
' signature. Port must be set before either command runs.
Imports System.Diagnostics
Imports Newtonsoft.Json

Class clsFirmwareUpdate
    Friend Property Port As String
    Friend Property updateInProgress As Boolean
    Friend Property updateCompleted As Boolean
    Friend Property updateError As Boolean
    Private receivedData As String
    Friend mcumgrLog As String
    ''' <summary>
    ''' Stdout and stderr handlers can run on different threads at once; the lock keeps their
    ''' appends and flag updates from interleaving.
    ''' </summary>
    Private ReadOnly outputLock As New Object()
    Private Const MCUMGR_PATH As String = "mcumgr-client.exe"
    ''' <summary>
    ''' Passed to the tool as its -t argument on every command.
    ''' </summary>
    Private Const MCUMGR_TIMEOUT As Int16 = 2

    ''' <summary>
    ''' Blocks until the tool exits. Any exception sets updateError, and a tool that fails to start
    ''' leaves receivedData empty.
    ''' </summary>
    Private Sub runCommand(ByVal programToRun As String, ByVal argumentsToPass As String)
        Try
            receivedData = ""
            Dim myProcess As New Process()
            Dim myProcessStartInfo As New ProcessStartInfo()
            myProcessStartInfo.FileName = programToRun
            myProcessStartInfo.Arguments = argumentsToPass
            myProcessStartInfo.UseShellExecute = False
            myProcessStartInfo.RedirectStandardOutput = True
            myProcessStartInfo.RedirectStandardError = True
            myProcessStartInfo.CreateNoWindow = True
            myProcess.StartInfo = myProcessStartInfo
            myProcess.Start()

            ' Handlers are attached before BeginOutputReadLine/BeginErrorReadLine start reading,
            ' so no line is missed even though Start ran first.
            AddHandler myProcess.OutputDataReceived, AddressOf Process_OutputDataReceived
            AddHandler myProcess.ErrorDataReceived, AddressOf Process_OutputDataReceived
            myProcess.BeginOutputReadLine()
            myProcess.BeginErrorReadLine()

            ' With asynchronous reads, the parameterless WaitForExit also waits for the redirected
            ' streams to finish, so receivedData is complete when this returns.
            myProcess.WaitForExit()

            myProcess.Close()
        Catch ex As Exception
            Me.updateError = True
        End Try
    End Sub

    Private Sub Process_OutputDataReceived(ByVal sender As Object, ByVal e As DataReceivedEventArgs)
        If Not String.IsNullOrEmpty(e.Data) Then
            SyncLock outputLock
                ' Lines are joined with no separator, so receivedData is one run-on string and
                ' JSON spread over several lines arrives contiguous.
                receivedData &= e.Data
                mcumgrLog &= e.Data
                ' Flags are set from the output threads while runCommand is still blocked. Once
                ' set, they stay true until updateFirmware resets them.
                If e.Data.Contains("bytes to transfer") Then
                    Me.updateInProgress = True
                End If
                If e.Data.Contains("upload took") Then
                    Me.updateCompleted = True
                End If
                If e.Data.Contains("Error:") Then
                    Me.updateError = True
                End If
            End SyncLock

        End If
    End Sub

    ''' <summary>
    ''' Target for Json.NET binding of the list response; property names match the JSON keys, and
    ''' images holds one entry per image slot reported.
    ''' </summary>
    Class firmwareInfo
        Public Property board_id As String
        Public Property boot_rev As String
        Public Property images As firmwareInfoImage()
    End Class

    Class firmwareInfoImage
        Public Property image As Integer
        Public Property slot As Integer
        Public Property version As String
        Public Property hash As String
        Public Property bootable As Boolean
        Public Property pending As Boolean
        Public Property confirmed As Boolean
        Public Property active As Boolean
        Public Property permanent As Boolean
    End Class

    Friend Function getFirmwareInfo() As firmwareInfo
        Dim responseStartIndex As Int16
        Dim returnedData As String
        runCommand(Application.StartupPath & "\" & MCUMGR_PATH, "-t " & MCUMGR_TIMEOUT & " -d " & Me.Port & " list")
        returnedData = receivedData
        If returnedData.Contains("response: {") Then
            ' Adding 10 skips "response: " and lands on the "{". If the match starts at index 5,
            ' parsing starts at index 15.
            responseStartIndex = returnedData.IndexOf("response: {") + 10
        Else
            getFirmwareInfo = Nothing
            Exit Function
        End If
        Return JsonConvert.DeserializeObject(Of firmwareInfo)(returnedData.Substring(responseStartIndex))
    End Function

    ''' <summary>
    ''' Log and flags are cleared first, so they describe only this upload. The path is wrapped in
    ''' quotes so that spaces survive as a single argument.
    ''' </summary>
    Friend Sub updateFirmware(firmwarePath As String)
        mcumgrLog = ""
        Me.updateInProgress = False
        Me.updateCompleted = False
        Me.updateError = False
        runCommand(Application.StartupPath & "\" & MCUMGR_PATH, "-t " & MCUMGR_TIMEOUT & " -d " & Me.Port & " upload " & Chr(34) & firmwarePath & Chr(34))
    End Sub

    Friend Function getFirmwareVersionFromFile(firmwareFile As String) As String
        Dim firmwareVersion As String = ""
        If Not IO.File.Exists(firmwareFile) Then
            Return ""
        End If
        Dim FileInfo As System.IO.FileInfo
        FileInfo = New System.IO.FileInfo(firmwareFile)
        ' Files under 25 bytes are rejected before reading, which ensures the 23 header bytes read
        ' below exist.
        If CInt(FileInfo.Length) < 25 Then
            Return ""
        End If

        If verifyGoodFirmwareFile(firmwareFile) <> True Then
            Return ""
        End If

        Using fs As New IO.FileStream(firmwareFile, IO.FileMode.Open, IO.FileAccess.Read)
            Using rawDataReader As New System.IO.BinaryReader(fs)
                Dim rawData(0 To 22) As Byte
                rawDataReader.Read(rawData, 0, 22 - 0 + 1)
                ' Bytes 20 to 22 are written in decimal and joined with dots, so bytes 1, 2 and 15
                ' give "1.2.15".
                firmwareVersion = rawData(20) & "." & rawData(21) & "." & rawData(22)
            End Using
        End Using

        Return firmwareVersion
    End Function

    ''' <summary>
    ''' Returns True only when the first four bytes equal the fixed signature; any differing byte
    ''' returns False at once.
    ''' </summary>
    Private Function verifyGoodFirmwareFile(firmwareFile As String)
        Using fs As New IO.FileStream(firmwareFile, IO.FileMode.Open, IO.FileAccess.Read)
            Using rawDataReader As New System.IO.BinaryReader(fs)
                Dim goodFileSignature(0 To 3) As Byte
                goodFileSignature(0) = &H3D
                goodFileSignature(1) = &HB8
                goodFileSignature(2) = &HF3
                goodFileSignature(3) = &H96

                Dim rawData(0 To 3) As Byte
                rawDataReader.Read(rawData, 0, 3 - 0 + 1)

                For i As Integer = 0 To goodFileSignature.Length - 1
                    If rawData(i) <> goodFileSignature(i) Then
                        Return False
                    End If
                Next
            End Using
        End Using

        Return True
    End Function
End Class
