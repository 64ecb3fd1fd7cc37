Imports System.Net
Imports Microsoft.VisualBasic.PowerPacks
Imports RACPro

''' <summary>
''' Tools › Firmware Update against the mcumgr-client stand-in, Help › Check for Updates against the
''' update-server stand-in, and Help › About's serial check.
''' </summary>
Public Class SupportTests

    ''' <summary>
    ''' Clicks item and, once the dialog it opens shows with no message box over it, runs drive on
    ''' it and closes it; answers each message box meanwhile with answer and returns their texts.
    ''' </summary>
    Private Shared Function FromMenu(Of T As Form)(ByVal item As ToolStripMenuItem, ByVal drive As Action(Of T), Optional ByVal answer As DialogResult = DialogResult.Yes) As List(Of String)
        ' The message texts, in the order their boxes were seen.
        Dim messages As New List(Of String)
        ' Set once the dialog has been handed to drive, so drive runs only once even though the
        ' timer keeps ticking.
        Dim driven As Boolean
        ' The click below may not return until the dialog closes. The timer's ticks still run
        ' while it is open, every 50 ms, so they do the driving.
        Dim ticker As New Timer With {.Interval = 50}
        AddHandler ticker.Tick,
            Sub()
                ' Message boxes are found among the visible open forms by the type name
                ' MessageBoxForm. Setting DialogResult closes each one with the given answer.
                Dim boxes As List(Of Form) = Application.OpenForms.Cast(Of Form).Where(Function(f) f.Visible AndAlso f.GetType().Name = "MessageBoxForm").ToList()
                For Each box As Form In boxes
                    messages.Add(MessageBoxText(box))
                    box.DialogResult = answer
                Next
                Dim dialog As T = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(f) f.Visible)
                ' The dialog is driven only when no message box is over it.
                If boxes.Count = 0 AndAlso dialog IsNot Nothing AndAlso Not driven Then
                    driven = True
                    ' Posted, not run in the tick: the timer does not tick again while its handler runs.
                    dialog.BeginInvoke(New MethodInvoker(Sub()
                                                            drive(dialog)
                                                            ' Closing the dialog after drive lets PerformClick
                                                            ' return.
                                                            dialog.Close()
                                                        End Sub))
                End If
            End Sub
        ticker.Start()
        Try
            item.PerformClick()
        Finally
            ' Disposing the timer in Finally stops its ticks even if the click throws.
            ticker.Dispose()
        End Try
        Return messages
    End Function

    Private Shared Function Main() As frmMainMDI
        Dim mdi As frmMainMDI = RACPro.My.MyProject.Forms.frmMainMDI
        mdi.Show()
        Return mdi
    End Function

    ''' <summary>
    ''' An MCUboot image of the given version (header magic, version at bytes 20-22) and some code.
    ''' </summary>
    Private Shared Function Firmware(ByVal major As Byte, ByVal minor As Byte, ByVal revision As Byte) As Byte()
        ' 300 bytes, all zero apart from the four header bytes and the three version bytes, so
        ' Firmware(1, 4, 11) is read as version 1.4.11.
        Dim image(299) As Byte
        image(0) = &H3D : image(1) = &HB8 : image(2) = &HF3 : image(3) = &H96
        image(20) = major : image(21) = minor : image(22) = revision
        Return image
    End Function

    ''' <summary>
    ''' Runs body with the stand-in tool beside the running program (Application.StartupPath; under
    ''' the test runner that is the runner's folder, so it stays there only while body runs) and a
    ''' stand-in unit folder where units maps each port that has a unit to the unit's image.
    ''' </summary>
    Private Shared Sub WithUnits(ByVal units As Dictionary(Of String, Byte()), ByVal body As Action(Of String))
        Dim tool As String = Path.Combine(Application.StartupPath, "mcumgr-client.exe")
        ' Records whether the tool had to be copied, so that afterwards only a copy made here is
        ' deleted and a tool already present is kept.
        Dim placed As Boolean = Not File.Exists(tool)
        If placed Then File.Copy(Path.Combine(TestsFolder, "mcumgr-client.exe"), tool)
        Dim unitFolder As String = TempFolder()
        For Each unit In units
            ' Each unit is a file named after its port, such as COM3.bin, holding that unit's
            ' image.
            File.WriteAllBytes(Path.Combine(unitFolder, unit.Key & ".bin"), unit.Value)
        Next
        ' The tool is pointed at the unit folder through this process environment variable, which
        ' processes started from here inherit.
        Environment.SetEnvironmentVariable("MCUMGR_DEVICE_DIR", unitFolder)
        Try
            body(unitFolder)
        Finally
            If placed Then File.Delete(tool)
        End Try
    End Sub

    ''' <summary>
    ''' Picks port (as listed on a machine with COM ports) and the firmware file.
    ''' </summary>
    Private Shared Sub Choose(ByVal form As frmFirmwareUpdate, ByVal port As String, ByVal firmwarePath As String)
        ' The port is added when the machine's list lacks it, so the test does not need real
        ' serial ports.
        If Not form.cboPorts.Items.Contains(port) Then form.cboPorts.Items.Add(port)
        form.cboPorts.SelectedItem = port
        form.txtFirmwarePath.Text = firmwarePath
    End Sub

    Private Shared Sub Click(ByVal form As frmFirmwareUpdate, ByVal button As Button)
        button.PerformClick()
        ' btnDebug being enabled again is taken as the end of an operation, so each step finishes
        ' before the next begins.
        WaitFor(Function() form.btnDebug.Enabled)
    End Sub

    ''' <summary>
    ''' Runs body with the update-server stand-in serving files (name, bytes) under /Files/ on
    ''' 127.0.0.1, set as the proxy the program's web requests go through.
    ''' </summary>
    Private Shared Sub WithUpdateServer(ByVal files As Dictionary(Of String, Byte()), ByVal body As Action)
        Dim root As String = TempFolder()
        Directory.CreateDirectory(Path.Combine(root, "Files"))
        For Each served In files
            File.WriteAllBytes(Path.Combine(root, "Files", served.Key), served.Value)
        Next
        ' Listening on port 0 lets the system choose a free port. The probe is then stopped so the
        ' server can bind that port.
        Dim probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim port As Integer = DirectCast(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        Dim server As Process = Process.Start(New ProcessStartInfo(Path.Combine(TestsFolder, "update-server.exe"), Chr(34) & root & Chr(34) & " " & port) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim proxy As IWebProxy = WebRequest.DefaultWebProxy
        Try
            ' The server's first line of output is awaited before any request, so no request is
            ' sent before it is ready.
            server.StandardOutput.ReadLine()
            ' The program's web requests, including those to the host named in the XML, go through
            ' this proxy to the local server, which serves the files under /Files/.
            WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:" & port)
            body()
        Finally
            ' The proxy is restored and the server killed even if body fails.
            WebRequest.DefaultWebProxy = proxy
            server.Kill()
        End Try
    End Sub

    Private Shared Function VersionXml(ByVal version As String, ByVal size As Integer, ByVal installer As String) As Byte()
        Dim parts() As String = version.Split("."c)
        Return Text.Encoding.UTF8.GetBytes(
            "<RACPro><version version=""" & version & """><major>" & parts(0) & "</major><minor>" & parts(1) & "</minor><build>" & parts(2) & "</build><revision>" & parts(3) & "</revision></version>" &
            "<program info=""RACPro""><date>3/4/2025</date><filesize>" & size & "</filesize><description>Faster downloads.</description>" &
            "<updateURL>http://www.updates.example/Files/" & installer & "</updateURL></program></RACPro>")
    End Function

    <Fact>
    Public Sub FirmwareUpdateUploadsTheFileThenDebugShowsTheVersions()
        OnUi(
            Sub()
                WithUnits(New Dictionary(Of String, Byte()) From {{"COM3", Firmware(1, 4, 11)}},
                    Sub(unitFolder)
                        ' The file name carries a version, but the messages report the version
                        ' bytes inside the image.
                        Dim binPath As String = Path.Combine(TempFolder(), "RAC 1.4.12.bin")
                        File.WriteAllBytes(binPath, Firmware(1, 4, 12))

                        Dim messages As List(Of String) = FromMenu(Of frmFirmwareUpdate)(Main().FirmwareUpdateToolStripMenuItem,
                            Sub(form)
                                Choose(form, "COM3", binPath)
                                Click(form, form.btnUpdateFirmware)
                                Click(form, form.btnDebug)
                            End Sub)

                        ' Update asks for confirmation and completes with Yes. Debug then shows
                        ' the unit's new version, its boot loader and the file's version.
                        Assert.Equal({"Are you sure you want to update your unit firmware from 1.4.11 to 1.4.12?",
                                      "Firmware update complete",
                                      "Unit Firmware: 1.4.12" & vbCrLf & "Unit Boot Loader: 1.0.0" & vbCrLf & vbCrLf & "File Firmware: 1.4.12"}, messages)
                        ' The unit file now holds exactly the uploaded image.
                        Assert.Equal(File.ReadAllBytes(binPath), File.ReadAllBytes(Path.Combine(unitFolder, "COM3.bin")))
                    End Sub)
            End Sub)
    End Sub

    <Fact>
    Public Sub FirmwareUpdateStopsOnABadFileNoUnitOrAnUnknownVersion()
        OnUi(
            Sub()
                ' COM5 holds 100 zero bytes with no header: a unit whose version cannot be read.
                WithUnits(New Dictionary(Of String, Byte()) From {{"COM3", Firmware(1, 4, 11)}, {"COM5", New Byte(99) {}}},
                    Sub(unitFolder)
                        Dim notFirmware As String = Path.Combine(TempFolder(), "notes.bin")
                        File.WriteAllText(notFirmware, "These are not the firmware you are looking for.")
                        Dim binPath As String = Path.Combine(TempFolder(), "RAC.bin")
                        File.WriteAllBytes(binPath, Firmware(1, 4, 12))

                        Dim messages As List(Of String) = FromMenu(Of frmFirmwareUpdate)(Main().FirmwareUpdateToolStripMenuItem,
                            Sub(form)
                                ' Plain text is not a firmware image, so both Update and Debug
                                ' stop at the file check.
                                Choose(form, "COM3", notFirmware)
                                Click(form, form.btnUpdateFirmware)
                                Click(form, form.btnDebug)
                                ' No unit answers on COM4, so its response is rejected.
                                Choose(form, "COM4", binPath)
                                Click(form, form.btnUpdateFirmware)
                                ' On COM5 the program asks about the unknown version, and
                                ' answering No stops the update.
                                Choose(form, "COM5", binPath)
                                Click(form, form.btnUpdateFirmware)
                                Click(form, form.btnDebug)
                            End Sub, DialogResult.No)

                        Assert.Equal({"Invalid firmware file", "Invalid firmware file", "Invalid response from unit",
                                      "Unable to detect firmware version on unit. This could be due to a previously failed update or incompatible hardware." & vbCrLf & vbCrLf &
                                      "Are you sure you want to update your unit firmware from an unknown version to 1.4.12?",
                                      "Unknown unit firmware"}, messages)
                        ' Nothing was uploaded to COM3.
                        Assert.Equal(Firmware(1, 4, 11), File.ReadAllBytes(Path.Combine(unitFolder, "COM3.bin")))
                    End Sub)
            End Sub)
    End Sub

    <Fact>
    Public Sub CheckForUpdatesFindsTheSameVersionUpToDate()
        OnUi(
            Sub()
                WithUpdateServer(New Dictionary(Of String, Byte()) From {{"RACPro.xml", VersionXml("2.0.0.0", 1000, "RACProSetup.exe")}},
                    Sub()
                        Dim shown As Boolean
                        Dim messages As List(Of String) = FromMenu(Of frmCheckForUpdates)(Main().CheckForUpdatesToolStripMenuItem, Sub(form) shown = True)

                        Assert.Equal({"RACPro is up to date."}, messages)
                        Assert.False(shown)
                    End Sub)
                ' A server without the version file is not taken to mean up to date.
                WithUpdateServer(New Dictionary(Of String, Byte()),
                    Sub()
                        Dim shown As Boolean
                        ' Without RACPro.xml the check ends in an error message and no dialog.
                        Assert.Equal({"There was an error contacting the update server.  Please try again later."}, FromMenu(Of frmCheckForUpdates)(Main().CheckForUpdatesToolStripMenuItem, Sub(form) shown = True))
                        Assert.False(shown)
                    End Sub)
            End Sub)
    End Sub

    <Fact>
    Public Sub CheckForUpdatesShowsANewerVersionAndDownloadsIt()
        OnUi(
            Sub()
                ' A fresh installer name on each run, so no file left by an earlier run can match
                ' it.
                Dim installer As String = "RACProSetup-" & Guid.NewGuid().ToString("N") & ".exe"
                ' 1310720 bytes, which is 1310720 / 1048576 = 1.25 MB as the dialog shows. Seed 7
                ' makes the content the same every run.
                Dim installerBytes(1310719) As Byte
                Call New Random(7).NextBytes(installerBytes)
                Dim surveyPath As String = Path.Combine(TempFolder(), "open.rac")
                ' A study is kept open for the whole download, so the program's request to close
                ' open studies appears.
                WriteRac(surveyPath, {New SurveyEvent With {.Code = 5, .TotalFeet = 100}})
                Dim study As frmStudy = clsIoRoutines.openFiles(surveyPath).Single()
                WithUpdateServer(New Dictionary(Of String, Byte()) From {{"RACPro.xml", VersionXml("2.0.0.1", installerBytes.Length, installer)}, {installer, installerBytes}},
                    Sub()
                        ' What an earlier download cut short left behind is fetched again, not run.
                        Directory.CreateDirectory(UPDATES_FOLDER_PATH)
                        File.WriteAllBytes(Path.Combine(UPDATES_FOLDER_PATH, installer), installerBytes.Take(4096).ToArray())
                        Dim shownInfo As String = "", again As String = ""
                        Dim messages As List(Of String) = FromMenu(Of frmCheckForUpdates)(Main().CheckForUpdatesToolStripMenuItem,
                            Sub(form)
                                shownInfo = String.Join("|", form.lblDateValue.Text, form.lblFileSizeValue.Text, form.txtDescription.Text, form.lblVersionValue.Text, form.lblDownloadPercent.Text)
                                form.btnDownload.PerformClick()
                                ' The button reads Update once the download has finished.
                                WaitFor(Function() form.btnDownload.Text = "Update")
                            End Sub)
                        ' A second check finds the complete file already in the updates folder.
                        FromMenu(Of frmCheckForUpdates)(Main().CheckForUpdatesToolStripMenuItem, Sub(form) again = form.lblDownloadPercent.Text)

                        Assert.Equal("3/4/2025|1.25 MB|Faster downloads.|2.0.0 Build 1|0%", shownInfo)
                        Assert.Equal({"Please close any open studies before updating."}, messages)
                        ' The 4096-byte leftover was replaced by the whole download.
                        Assert.Equal(installerBytes, File.ReadAllBytes(Path.Combine(UPDATES_FOLDER_PATH, installer)))
                        Assert.Equal("Update previously downloaded and ready to install.", again)
                    End Sub)
                study.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub AboutChecksTheSerialAsTypedAndOkStoresIt()
        OnUi(
            Sub()
                Dim serialPath As String = SERIAL_NUMBER_FILE_PATH
                ' The serial file is redirected to a temporary folder for the test, and the old
                ' path is restored in Finally.
                SERIAL_NUMBER_FILE_PATH = Path.Combine(TempFolder(), "Serial.prefs")
                Try
                    Dim states As New List(Of String)
                    ' Records the typed text, the registration type, the expiration, whether Ok is
                    ' enabled and the oval's colour, joined by "|".
                    Dim state = Sub(form As frmAbout) states.Add(String.Join("|", form.txtSerial.Text, form.lblRegistrationType2.Text, form.lblExpirationDate.Text, form.btnOk.Enabled,
                                                                            form.GroupBox1.Controls.OfType(Of ShapeContainer)().Single().Shapes.OfType(Of OvalShape)().Single().FillColor.Name))
                    FromMenu(Of frmAbout)(Main().AboutToolStripMenuItem,
                        Sub(form)
                            ' The typed text shows in upper case, with the groups not yet typed
                            ' left blank in the mask.
                            form.txtSerial.Text = "abc7-1234"
                            state(form)
                            form.txtSerial.Text = "abc7-1234-5678-9abc-def0"
                            state(form)
                            ' Ok stays disabled for an invalid serial; its handler runs as Enter in the box runs it.
                            form.btnOk_Click(Nothing, Nothing)
                        End Sub)
                    ' Opening About again shows the serial that the Ok handler stored.
                    FromMenu(Of frmAbout)(Main().AboutToolStripMenuItem, state)

                    ' Even the complete serial reads as Invalid, with Ok disabled and a red oval.
                    Assert.Equal({"ABC7-1234-    -    -|Invalid|Invalid|False|Red", "ABC7-1234-5678-9ABC-DEF0|Invalid|Invalid|False|Red", "ABC7-1234-5678-9ABC-DEF0|Invalid|Invalid|False|Red"}, states)
                    ' The Ok handler stored the typed serial although it did not validate.
                    Assert.Equal("ABC7-1234-5678-9ABC-DEF0", XMLSerialNumberReadAll())
                    ' validateSerial reports False for the stored serial.
                    Assert.False(validateSerial())
                Finally
                    SERIAL_NUMBER_FILE_PATH = serialPath
                    ' The path is restored and serialNumberInfo.bc emptied whatever happened
                    ' inside the Try.
                    serialNumberInfo.bc = ""
                End Try
            End Sub)
    End Sub
End Class
