Imports RACPro

''' <summary>
''' File › Open's path: clsIoRoutines.openFiles turns a .rac, .wrp or .tmp into study windows.
''' </summary>
Public Class OpenFileTests

    ''' <summary>
    ''' Builds an event whose interval equals its total and whose speed is 44. That speed shows as
    ''' 30 in the grid, since 44 feet per second is 44 × 3600 / 5280 = 30 miles per hour.
    ''' </summary>
    Private Shared Function Ev(code As Integer, total As Single, clock As String, Optional lat As Double = 0, Optional lon As Double = 0, Optional comment As String = "") As SurveyEvent
        Return New SurveyEvent With {.Code = code, .TotalFeet = total, .IntervalFeet = total, .Clock = clock, .Latitude = lat, .Longitude = lon, .Comment = comment, .Speed = 44}
    End Function

    <Fact>
    Public Sub RacOpensWithItsValues()
        OnUi(
            Sub()
                Dim filePath As String = Path.Combine(TempFolder(), "survey.rac")
                ' Positions are written as degrees and minutes packed into one number. 4123.4567
                ' is 41° 23.4567', shown as 41 + 23.4567 / 60 = 41.390945°. 30.0 is 0° 30', shown
                ' as 0.500000°. The -9 entry is a tracking event that the grid hides by default.
                WriteRac(filePath, {Ev(5, 100, "10:00:00", 4123.4567, 8712.3456, "first"), Ev(-9, 150, "10:00:30"), Ev(7, 200, "10:01:00"), Ev(8, 250, "10:01:30", 30.0, 7.668)})

                ' openFiles returns one study window per survey it finds in the file, so this .rac
                ' yields exactly one.
                Dim studies() As frmStudy = clsIoRoutines.openFiles(filePath)

                Dim study As frmStudy = Assert.Single(studies)
                Assert.Same(RACPro.My.MyProject.Forms.frmMainMDI, study.MdiParent)
                ' Each visible row comes back as its cells joined by "|". EventNum runs 1, 3, 4
                ' because the hidden tracking row keeps number 2. The positive longitudes written
                ' read back as negative. Events with no position show a plain 0.
                Assert.Equal({"1|5|Event 5|first|100|10:00:00|30|41.390945°|-87.205760°", "3|7|Event 7||200|10:01:00|30|0|0", "4|8|Event 8||250|10:01:30|30|0.500000°|-0.127800°"},
                             VisibleRows(study, "EventNum", "EventCode", "EventDesc", "Comment", "TotalDist", "DMIClock", "Speed", "Latitude", "Longitude"))
                ' Only the formatted latitude is visible; the raw column stays hidden.
                Assert.False(study.dgvStudy.Columns("LatRAW").Visible)
                ' Opening puts the path at the head of the recent-files list.
                Assert.Equal(filePath, recentFiles(0))

                ' Showing tracking events brings back the hidden -9 row, making four visible rows.
                study.chkShowGPSEvents.Checked = True
                Assert.Equal(4, VisibleRows(study, "EventNum").Count)
                study.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub TmpOpensOneStudyPerCount()
        OnUi(
            Sub()
                Dim filePath As String = Path.Combine(TempFolder(), "dump.tmp")
                ' Each inner list becomes one count in the dump, and each count becomes its own
                ' survey. The -9 record in the first count is a tracking record and stays hidden.
                File.WriteAllBytes(filePath, TmpDump({
                    New List(Of Byte()) From {TmpRecord(12, 44, 0, 9, 30, 0, 4123.4567, "N"c, 8712.3456, "W"c), TmpRecord(-9, 44, 50, 9, 30, 15, 0, "N"c, 0, "W"c), TmpRecord(3, 10, 120, 9, 31, 5, 0, "N"c, 0, "W"c)},
                    New List(Of Byte()) From {TmpRecord(1, 0, 300, 14, 0, 0, 0, "N"c, 0, "W"c)}}))

                Dim studies() As frmStudy = clsIoRoutines.openFiles(filePath)

                ' Two counts give two windows, in the order they appear in the dump.
                Assert.Equal(2, studies.Length)
                ' ElapsedTime is measured from the count's first record, so 09:30:00 to 09:31:05
                ' gives 00:01:05. It starts again at 00:00:00 for the second count at 14:00:00.
                Assert.Equal({"12|0|09:30:00|00:00:00", "3|120|09:31:05|00:01:05"}, VisibleRows(studies(0), "EventCode", "TotalDist", "DMIClock", "ElapsedTime"))
                Assert.Equal({"1|300|14:00:00|00:00:00"}, VisibleRows(studies(1), "EventCode", "TotalDist", "DMIClock", "ElapsedTime"))
                ' The version 1.05 reader takes the same records; a clock past 9:06 is more seconds than a Short holds.
                Dim main As frmMainMDI = RACPro.My.MyProject.Forms.frmMainMDI
                ' The children are captured first so the window opened by the older reader can be
                ' found as the one new child.
                Dim before() As Form = main.MdiChildren
                openTMP1(filePath)
                ' Exactly one new window must appear. Answering closes it and answers any message
                ' the close raises.
                Answering(AddressOf Assert.Single(main.MdiChildren.Except(before)).Close)
                For Each study As frmStudy In studies
                    study.Close()
                Next
            End Sub)
    End Sub

    <Fact>
    Public Sub TmpCountKeepsItsStartTimeAndIsSavedAsANewRac()
        OnUi(
            Sub()
                Dim folder As String = TempFolder()
                Dim filePath As String = Path.Combine(folder, "dump.tmp")
                ' A single count starting at 15:30:00, so the study's start time can be checked
                ' against it.
                File.WriteAllBytes(filePath, TmpDump({New List(Of Byte()) From {TmpRecord(12, 44, 0, 15, 30, 0, 0, "N"c, 0, "W"c), TmpRecord(3, 10, 120, 15, 31, 5, 0, "N"c, 0, "W"c)}}))
                ' The dump's bytes are kept to show that both saves below leave the .tmp
                ' unchanged.
                Dim dump() As Byte = File.ReadAllBytes(filePath)
                RACPro.My.MyProject.Forms.frmMainMDI.Show()

                Dim study As frmStudy = Assert.Single(clsIoRoutines.openFiles(filePath))
                ' The study's start time is taken from the first record's clock.
                Assert.Equal("15:30:00", study.dtTime.Value.ToString("HH:mm:ss"))
                study.txtNotes.Text = "dry"
                Dim racPath As String = Path.Combine(folder, "count.rac")
                ' A study opened from a .tmp has no .rac of its own, so Save goes through the save
                ' dialog, which Answering fills with racPath.
                Answering(Sub() study.SaveToolStripMenuItem1.PerformClick(), savePath:=racPath)
                study.Close()
                ' Reopening the saved .rac checks that the start time, notes and rows survive the
                ' round trip.
                Dim reopened As frmStudy = Assert.Single(clsIoRoutines.openFiles(racPath))
                Assert.Equal({"15:30:00", "dry"}, {reopened.dtTime.Value.ToString("HH:mm:ss"), reopened.txtNotes.Text})
                Assert.Equal({"12|0|15:30:00", "3|120|15:31:05"}, VisibleRows(reopened, "EventCode", "TotalDist", "DMIClock"))
                reopened.Close()

                ' A second study from the same dump, saved this time only by answering the prompt
                ' raised on closing.
                study = Assert.Single(clsIoRoutines.openFiles(filePath))
                study.txtNotes.Text = "wet"
                Dim closedPath As String = Path.Combine(folder, "closed.rac")
                ' The first message is the save prompt. Yes leads on to a save dialog, answered
                ' with closedPath.
                Assert.Equal("Save changes?", Answering(Sub() study.Close(), DialogResult.Yes, closedPath)(0))
                ' Neither save wrote to the .tmp.
                Assert.Equal(dump, File.ReadAllBytes(filePath))
                reopened = Assert.Single(clsIoRoutines.openFiles(closedPath))
                Assert.Equal("wet", reopened.txtNotes.Text)
                reopened.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub WrpOpensWithItsValues()
        OnUi(
            Sub()
                ' Writes a legacy .wrp: 16 and then 632 blank bytes, then a 383-byte header that
                ' begins with the Int32 event count and two OLE Automation doubles, then one
                ' fixed-size record per event.
                Dim writeWrp = Sub(wrpPath As String, events As Integer)
                                   Using w As New BinaryWriter(File.Open(wrpPath, FileMode.Create))
                                       w.Write(New Byte(15) {})
                                       w.Write(New Byte(631) {})
                                       w.Write(events) : w.Write(New Date(2025, 3, 4).ToOADate()) : w.Write(New Date(1899, 12, 30, 10, 0, 0).ToOADate())
                                       ' 383 - 4 - 16 = 363 bytes pad the header after the 4-byte
                                       ' count and the two 8-byte doubles.
                                       w.Write(New Byte(383 - 4 - 16) {})
                                       For i As Integer = 1 To events
                                           ' Each record is 256 bytes. It holds an Int32 code and
                                           ' an Int32 number (8), a 120-character comment in
                                           ' single-byte characters (120), and a Single total and
                                           ' interval (8). Then come the clock and elapsed time as
                                           ' doubles (16), a Short, three doubles and a Single
                                           ' (30), and two characters, a Short and 70 padding
                                           ' bytes (74). The code is i × 5, so the records carry
                                           ' codes 5 and 10.
                                           w.Write(i * 5) : w.Write(i) : w.Write(New String("x"c, 5).PadRight(120).ToCharArray())
                                           w.Write(CSng(i * 100)) : w.Write(CSng(i * 100))
                                           ' Both times fall on day zero of the OLE Automation
                                           ' calendar, so each is only a fraction of a day. An
                                           ' elapsed time of i × 10 seconds reads back as 00:00:10
                                           ' and 00:00:20.
                                           w.Write(New Date(1899, 12, 30, 10, i, 0).ToOADate()) : w.Write(New Date(1899, 12, 30, 0, 0, i * 10).ToOADate())
                                           w.Write(CShort(22)) : w.Write(0.0R) : w.Write(0.0R) : w.Write(0.0R) : w.Write(0.0F)
                                           w.Write(New Char() {ChrW(0), ChrW(0)}) : w.Write(CShort(0)) : w.Write(New Byte(69) {})
                                       Next
                                   End Using
                               End Sub
                Dim filePath As String = Path.Combine(TempFolder(), "old.wrp")
                writeWrp(filePath, 2)

                Dim study As frmStudy = Assert.Single(clsIoRoutines.openFiles(filePath))

                ' The comment, padded to 120 characters, reads back trimmed to xxxxx.
                Assert.Equal({"5|xxxxx|100|00:00:10", "10|xxxxx|200|00:00:20"}, VisibleRows(study, "EventCode", "Comment", "TotalDist", "ElapsedTime"))
                study.Close()

                ' A legacy survey without events opens as an empty study.
                writeWrp(filePath, 0)
                ' With a count of zero the header is followed by no records at all.
                study = Assert.Single(clsIoRoutines.openFiles(filePath))
                Assert.Empty(VisibleRows(study, "EventCode"))
                study.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub WrongFilesEndInTheCodesOwnMessage()
        OnUi(
            Sub()
                Dim folder As String = TempFolder()
                Dim badTmp As String = Path.Combine(folder, "bad.tmp")
                ' Four bytes are too few to be a .tmp dump.
                File.WriteAllBytes(badTmp, {1, 2, 3, 4})
                Dim badCount As String = Path.Combine(folder, "count.rac")
                ' The header claims 500000 events, though only one is written.
                WriteRac(badCount, {Ev(1, 10, "10:00:00")}, eventCount:=500000)
                Dim newer As String = Path.Combine(folder, "newer.rac")
                ' extraTag adds a tag this reader does not know, as a newer program would write.
                WriteRac(newer, {Ev(1, 10, "10:00:00")}, extraTag:=True)
                Dim opened() As frmStudy = Nothing

                ' A rejected file shows only its own message, and openFiles returns Nothing rather
                ' than an array.
                Assert.Equal({"Invalid TMP file."}, Answering(Sub() opened = clsIoRoutines.openFiles(badTmp)))
                Assert.Null(opened)
                Assert.Equal({"The survey file contains an invalid event count."}, Answering(Sub() opened = clsIoRoutines.openFiles(badCount)))
                Assert.Null(opened)
                ' The newer-version file shows a warning but still opens with its one event.
                Dim messages As List(Of String) = Answering(Sub() opened = clsIoRoutines.openFiles(newer))
                Assert.StartsWith("This file appears to have been created with a newer version of RACPro.", Assert.Single(messages))
                Assert.Equal({"1"}, VisibleRows(Assert.Single(opened), "EventCode"))
                opened(0).Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub OpenDialogListsTheFolderAndOpensTheChosenFile()
        OnUi(
            Sub()
                ' A folder whose name alone is wider than the path label above the list.
                Dim folder As String = Path.Combine(TempFolder(), "Surveys of County Road 17 from the north bridge to the south county line")
                Directory.CreateDirectory(folder)
                WriteRac(Path.Combine(folder, "a.rac"), {Ev(1, 10, "10:00:00")})
                WriteRac(Path.Combine(folder, "b.rac"), {Ev(2, 20, "10:00:00"), Ev(3, 30, "10:00:09")})
                ' The .tmp in the same folder stays out of the list until the last file type is
                ' picked.
                File.WriteAllBytes(Path.Combine(folder, "c.tmp"), TmpDump({New List(Of Byte()) From {TmpRecord(4, 0, 5, 9, 0, 0, 0, "N"c, 0, "W"c)}}))
                lastOpenDirectory = folder
                Dim main As frmMainMDI = RACPro.My.MyProject.Forms.frmMainMDI
                main.Show()
                Dim openForm As New frmOpen()
                openForm.Show(main)

                ' The label holds the whole path, even though the path is wider than the label.
                Assert.Equal(folder, openForm.lblDir.Text)
                ' The default file type lists just the two .rac files. The names are sorted before
                ' comparing, because the grid's order is not what is being checked.
                Assert.Equal({"a.rac", "b.rac"}, openForm.dgvFiles.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("Filename").Value)).OrderBy(Function(n) n))
                ' The last entry of the file-type box lists every kind, which adds c.tmp and makes
                ' three rows.
                openForm.cboSelectFileType.SelectedIndex = openForm.cboSelectFileType.Items.Count - 1
                Assert.Equal(3, openForm.dgvFiles.Rows.Count)

                ' These two items store the listed folder as the data and the schemes folder.
                ' Clearing both and rereading the settings shows they were written to the settings
                ' file, not only set in memory.
                openForm.MenuItem1.PerformClick()
                openForm.MenuItem2.PerformClick()
                progPrefs.dataDir = "" : progPrefs.schemesDir = ""
                XMLSettingsReadAll()
                Assert.Equal({folder, folder}, {progPrefs.dataDir, progPrefs.schemesDir})

                Dim before As Integer = main.MdiChildren.Length
                Dim row As DataGridViewRow = openForm.dgvFiles.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("Filename").Value) = "b.rac")
                openForm.dgvFiles.ClearSelection()
                row.Selected = True
                ' Open disposes the dialog and adds exactly one study, holding b.rac's two events.
                openForm.btnOpenOrMerge.PerformClick()

                Assert.True(openForm.IsDisposed)
                Dim study As frmStudy = main.MdiChildren.OfType(Of frmStudy).Last()
                Assert.Equal(before + 1, main.MdiChildren.Length)
                Assert.Equal({"2", "3"}, VisibleRows(study, "EventCode"))
                study.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub DroppedFilesOpenAndTheRecentListReopensThem()
        OnUi(
            Sub()
                Dim filePath As String = Path.Combine(TempFolder(), "dropped.rac")
                WriteRac(filePath, {Ev(9, 10, "10:00:00")})
                Dim main As frmMainMDI = RACPro.My.MyProject.Forms.frmMainMDI
                main.Show()
                Dim before As Integer = main.MdiChildren.Length

                ' The drop carries two paths. Only the .rac exists, and exactly one study is
                ' added.
                openWithDragDrop(New DragEventArgs(New DataObject(DataFormats.FileDrop, New String() {filePath, filePath & ".txt"}), 0, 0, 0, DragDropEffects.All, DragDropEffects.All))

                Assert.Equal(before + 1, main.MdiChildren.Length)
                main.MdiChildren.Last().Close()
                ' The first recent entry, read while the File menu is open, is the dropped path,
                ' so a drop records the file as recent.
                main.FileMenu.ShowDropDown()
                Dim recent As ToolStripItem = main.RecentFilesToolStripMenuItem.DropDownItems(0)
                main.FileMenu.HideDropDown()
                Assert.Equal(filePath, recent.Text)
                ' Clicking that entry opens the survey again.
                recent.PerformClick()
                Dim study As frmStudy = main.MdiChildren.OfType(Of frmStudy).Last()
                Assert.Equal({"9"}, VisibleRows(study, "EventCode"))
                study.Close()
            End Sub)
    End Sub
End Class
