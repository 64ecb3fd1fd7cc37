Imports RACPro

''' <summary>
''' Download (frmDownload) and a real-time study (frmStudy) against the DMI stand-in
''' (stubs/dmi.c), which serves a pseudo-terminal linked as COM7 in the working folder.
''' </summary>
Public Class DeviceTests
    ''' <summary>
    ''' Port name passed to the device process on its command line and selected in the forms' port
    ''' lists, so both sides meet at the same name.
    ''' </summary>
    Private Const Port As String = "COM7"

    ''' <summary>
    ''' Starts the stand-in fed with survey; it serves the port until its input is closed.
    ''' </summary>
    Private Shared Function StartDevice(ByVal survey As String) As Process
        ' Fails at once with a pointed message when the shim library is not preloaded, rather than
        ' later as a port timeout.
        Assert.True(Environment.GetEnvironmentVariable("LD_PRELOAD").Contains("libptyshim.so"), "Mono opens the stand-in's port only with stubs/ptyshim.c preloaded: run tests/run.sh.")
        ' Each call writes the survey to a fresh temp folder, so concurrent or earlier runs never
        ' share a survey file.
        Dim surveyPath As String = Path.Combine(TempFolder(), "survey.txt")
        File.WriteAllText(surveyPath, survey)
        ' The survey path is quoted so that a folder with spaces stays one argument. Standard
        ' input is redirected because closing it is what ends the process, and standard output
        ' because the process reports readiness there.
        Dim device As Process = Process.Start(New ProcessStartInfo(Path.Combine(TestsFolder, "dmi"), """" & surveyPath & """ " & Port) With
                                              {.UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True})
        ' Blocks until the first output line, so the port exists before any form lists or opens
        ' it.
        Assert.StartsWith("ready", device.StandardOutput.ReadLine())
        Return device
    End Function

    ''' <summary>
    ''' Closing standard input asks the process to stop serving; waiting for exit makes sure it has
    ''' released the port before the next test starts its own.
    ''' </summary>
    Private Shared Sub StopDevice(ByVal device As Process)
        device.StandardInput.Close()
        device.WaitForExit()
    End Sub

    ''' <summary>
    ''' Opens Download, picks the stand-in's port, a rate and folder as a user does, clicks
    ''' Download and returns the messages shown.
    ''' </summary>
    Private Shared Function Download(ByVal form As frmDownload, ByVal folder As String) As List(Of String)
        ' The form is shown first so its Load code has filled the port and rate lists before items
        ' are selected from them.
        form.Show()
        form.cboPorts.SelectedItem = Port
        form.cmbBaudRate.SelectedItem = "19200"
        form.txtTempDir.Text = folder
        ' Answering returns the texts of the message boxes the click raised; an empty list means
        ' the download reported nothing.
        Return Answering(Sub() form.btnDownload.PerformClick())
    End Function

    <Fact>
    Public Sub DownloadOpensOneStudyPerCount()
        OnUi(
            Sub()
                ' Two counts: the first holds two marked events and one -9 tracking event, the
                ' second one event. The third number of an event becomes the speed column after
                ' scaling by 3600/5280 and rounding: 44 gives 30, and 10 gives 6.8, shown as 7.
                Dim device As Process = StartDevice("count 030425 SITE1" & vbLf &
                                                    "event 12 0 44 09:30:00 4123.4567 N 8712.3456 W 3 7 1.5" & vbLf &
                                                    "event -9 50 44 09:30:15 4123.4600 N 8712.3400 W 3 7 1.5" & vbLf &
                                                    "event 3 120 10 09:31:05 0 N 0 W 0 0 0" & vbLf &
                                                    "count 030525 SITE2" & vbLf &
                                                    "event 1 300 0 14:00:00 0 N 0 W 0 0 0" & vbLf)
                Try
                    Dim folder As String = TempFolder()
                    ' Snapshot of the MDI children, so that Except below picks out only the
                    ' windows this download opened.
                    Dim before() As Form = RACPro.My.MyProject.Forms.frmMainMDI.MdiChildren
                    Dim form As New frmDownload

                    Assert.Empty(Download(form, folder))

                    ' A successful download closes and disposes its own form.
                    Assert.True(form.IsDisposed)
                    ' Both counts come through a single temporary file in the chosen folder.
                    Assert.Single(Directory.GetFiles(folder, "*.tmp"))
                    ' Cast fails if any new child is not a study window; ordering by survey name
                    ' gives the two studies a fixed order for the index-based checks.
                    Dim studies As List(Of frmStudy) = RACPro.My.MyProject.Forms.frmMainMDI.MdiChildren.Except(before).Cast(Of frmStudy).OrderBy(Function(s) s.txtSurveyName.Text).ToList()
                    Assert.Equal(2, studies.Count)
                    ' The -9 tracking event is not among the visible rows. Latitude 4123.4567 N is
                    ' shown as 41° 23.4567' N; zero positions stay 0.
                    Assert.Equal({"12|0|09:30:00|30|41° 23.4567' N|87° 12.3456' W", "3|120|09:31:05|7|0|0"}, VisibleRows(studies(0), "EventCode", "TotalDist", "DMIClock", "Speed", "Latitude", "Longitude"))
                    Assert.Equal("SITE1", studies(0).txtOther.Text)
                    Assert.Equal({"1|300|14:00:00|0|0|0"}, VisibleRows(studies(1), "EventCode", "TotalDist", "DMIClock", "Speed", "Latitude", "Longitude"))
                    ' The studies are closed so that later tests' snapshots of the MDI children do
                    ' not include them.
                    studies.ForEach(Sub(s) s.Close())
                Finally
                    ' Runs even when an assertion fails, so no device process outlives the test.
                    StopDevice(device)
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub SilentDeviceEndsInTimeout()
        OnUi(
            Sub()
                Dim device As Process = StartDevice("count 030425 SITE1" & vbLf)
                ' SIGSTOP suspends the device: the port stays open but nothing answers, which is
                ' what drives the download into its timeout.
                Process.Start("kill", "-STOP " & device.Id).WaitForExit()
                Try
                    Dim before As Integer = RACPro.My.MyProject.Forms.frmMainMDI.MdiChildren.Length
                    ' The port an earlier download remembers is gone now.
                    progPrefs.dmiCommPort = "COM9"
                    Dim form As New frmDownload

                    ' Exactly one message, the timeout, is expected; a different or extra message
                    ' fails the test.
                    Assert.Equal({"Serial port timed out."}, Download(form, TempFolder()))

                    ' After the failure the form stays shown and enabled, ready to be retried.
                    Assert.True(form.Visible AndAlso form.Enabled)
                    ' A failed download adds no study window.
                    Assert.Equal(before, RACPro.My.MyProject.Forms.frmMainMDI.MdiChildren.Length)
                    form.Close()
                Finally
                    ' The process is resumed first; a stopped process cannot act on its closed
                    ' input, and WaitForExit in StopDevice would never return.
                    Process.Start("kill", "-CONT " & device.Id).WaitForExit()
                    StopDevice(device)
                End Try
            End Sub)
    End Sub

    ''' <summary>
    ''' Start, Mark Event, Clear Distance, Mark Event, Pause, Start, Mark Event, Stop and Save through
    ''' the program's own reading of the port: after Clear the device counts from 0, and after Pause
    ''' and Start it counts from 0 again while the totals go on from the paused one.
    ''' </summary>
    <Fact>
    Public Sub RealTimeSessionFillsTheGridAndSavesIt()
        OnUi(
            Sub()
                Dim device As Process = StartDevice("count 030425 RT" & vbLf &
                                                    "event -9 40 20 10:00:00 4123.4567 N 8712.3456 W 3 7 1.5" & vbLf &
                                                    "event 5 90 25 10:00:05 4123.4600 N 8712.3400 W 3 8 1.2" & vbLf &
                                                    "event 7 200 30 10:00:12 4123.4800 N 8712.3200 W 2 9 2.4" & vbLf &
                                                    "event -9 340 30 10:00:15 4123.4900 N 8712.3100 W 2 9 2.4" & vbLf &
                                                    "event 9 490 35 10:02:00 4123.5500 N 8712.2500 W 3 9 1.2" & vbLf)
                Try
                    Dim main As frmMainMDI = RACPro.My.MyProject.Forms.frmMainMDI
                    main.Show()
                    ' The real-time item is offered only while this preference is set; the Finally
                    ' block clears it again.
                    progPrefs.allowRealTime = True
                    main.RealTimeStudyToolStripMenuItem.PerformClick()
                    ' Last() takes the study window the menu click just added.
                    Dim study As frmStudy = main.MdiChildren.OfType(Of frmStudy).Last()
                    ' Refreshing fills the port list, so COM7 can be selected in the next step.
                    study.btnRefreshPorts.PerformClick()
                    study.cmbPorts.SelectedItem = Port
                    study.rdoWithGPS.Checked = True
                    ' Rows.Count also counts rows that VisibleRows leaves out, which is why the
                    ' waits reach 2, 4 and 5 while only three rows are checked. Waiting for the
                    ' mark button to be enabled again ensures the packet has been handled before
                    ' the next step.
                    Dim mark = Sub(code As String, comment As String, rows As Integer)
                                   study.txtEventCode.Text = code
                                   study.txtEventComments.Text = comment
                                   study.btnRtMarkEvent.PerformClick()
                                   WaitFor(Function() study.dgvStudy.Rows.Count = rows AndAlso study.btnRtMarkEvent.Enabled)
                               End Sub

                    ' The packets are read where the decimal mark is a comma; the grid shows it.
                    Globalization.CultureInfo.DefaultThreadCurrentCulture = New Globalization.CultureInfo("de-DE")
                    study.btnStartPause.PerformClick()
                    ' Marks are only possible once the program has started reading the port.
                    WaitFor(Function() study.btnRtMarkEvent.Enabled)
                    mark("5", "sign", 2)
                    study.btnRtClearDistance.PerformClick()
                    mark("7", "curb", 4)
                    ' While a session runs, the button reads Pause; two clicks pause it and start
                    ' it again.
                    Assert.Equal("Pause", study.btnStartPause.Text)
                    study.btnStartPause.PerformClick()
                    study.btnStartPause.PerformClick()
                    mark("9", "pole", 5)
                    study.btnStop.PerformClick()

                    ' From the survey: code 5 at 90 lies 50 past the tracking row at 40. After
                    ' Clear at 90, code 7 at 200 totals 200−90=110. Code 9 at 490 totals
                    ' 490−90=400, and its interval is 150 from the tracking row at 340. Speeds 25,
                    ' 30 and 35 scale to 17, 20 and 24.
                    Dim expected() As String = {"5|sign|50|90|10:00:05|17|41° 23,4600' N|87° 12,3400' W",
                                                "7|curb|110|110|10:00:12|20|41° 23,4800' N|87° 12,3200' W",
                                                "9|pole|150|400|10:02:00|24|41° 23,5500' N|87° 12,2500' W"}
                    Assert.Equal(expected, VisibleRows(study, "EventCode", "Comment", "IntDist", "TotalDist", "DMIClock", "Speed", "Latitude", "Longitude"))
                    ' The status boxes hold the last packet. HDOP 1.2 is shown rounded as 1, and
                    ' the fix is 3.
                    Assert.Equal({"400", "24", "10:02:00", "41° 23,5500' N", "87° 12,2500' W", "1", "3"},
                                 {study.txtCurrentDistance.Text, study.txtSpeed.Text, study.txtTime.Text, study.txtLatitude.Text, study.txtLongitude.Text, study.txtHDOP.Text, study.txtFix.Text})
                    ' Each mark empties the code and comment boxes.
                    Assert.Equal("", study.txtEventCode.Text & study.txtEventComments.Text)
                    Dim filePath As String = Path.Combine(TempFolder(), "realtime.rac")
                    Answering(Sub() study.SaveToolStripMenuItem1.PerformClick(), savePath:=filePath)
                    study.Close()

                    ' The reopened file must give back the same rows. The culture is still de-DE
                    ' here, so the decimal commas are expected again.
                    Dim reopened As frmStudy = Assert.Single(clsIoRoutines.openFiles(filePath))
                    Assert.Equal(expected, VisibleRows(reopened, "EventCode", "Comment", "IntDist", "TotalDist", "DMIClock", "Speed", "Latitude", "Longitude"))
                    reopened.Close()
                Finally
                    ' Global state is restored so that later tests start with real-time studies
                    ' disallowed and the default culture for new threads.
                    progPrefs.allowRealTime = False
                    Globalization.CultureInfo.DefaultThreadCurrentCulture = Nothing
                    StopDevice(device)
                End Try
            End Sub)
    End Sub
End Class
