Imports System.Reflection
Imports RACPro

''' <summary>
''' The study window's editing: formats, cell edits and Undo, rows, schemes, the header, saving and
''' closing, each on a study opened from a .rac made for it.
''' </summary>
Public Class StudyEditTests

    ''' <summary>
    ''' Takes the interval and elapsed seconds separately from the total, so the rows can carry gaps
    ''' that differ from their totals.
    ''' </summary>
    Private Shared Function Ev(code As Integer, total As Single, interval As Single, clock As String, elapsed As Integer, Optional lat As Double = 0, Optional lon As Double = 0) As SurveyEvent
        Return New SurveyEvent With {.Code = code, .TotalFeet = total, .IntervalFeet = interval, .Clock = clock, .ElapsedSeconds = elapsed, .Latitude = lat, .Longitude = lon, .Speed = 44}
    End Function

    ''' <summary>
    ''' Opens study.rac in folder (in the shown main window): events 5 and 7 with a tracking entry
    ''' (-9) between them.
    ''' </summary>
    Private Shared Function OpenStudy(folder As String, Optional units As String = FEET_MPH, Optional gpsFormat As String = DECIMAL_DEGREES) As frmStudy
        RACPro.My.MyProject.Forms.frmMainMDI.Show()
        Dim filePath As String = Path.Combine(folder, "study.rac")
        ' Totals are 100, 150 and 5280, with intervals 100, 50 and 5130. Each interval is the gap
        ' from the row before, counting the tracking row. Only event 5 has a position.
        WriteRac(filePath, {Ev(5, 100, 100, "10:00:00", 0, 4123.4567, 8712.3456), Ev(-9, 150, 50, "10:00:30", 30), Ev(7, 5280, 5130, "10:01:00", 60)}, units:=units, gpsFormat:=gpsFormat)
        ' A .rac yields a single study, so element 0 is that study.
        Return clsIoRoutines.openFiles(filePath)(0)
    End Function

    ''' <summary>
    ''' Types text into a grid cell as a user does; returns the messages the edit shows.
    ''' </summary>
    Private Shared Function EditCell(study As frmStudy, row As Integer, column As String, text As String) As List(Of String)
        Return Answering(
            Sub()
                ' Making the cell current lets BeginEdit open it. Passing True selects its text,
                ' so the new text replaces the old.
                study.dgvStudy.CurrentCell = study.dgvStudy.Rows(row).Cells(column)
                study.dgvStudy.BeginEdit(True)
                study.dgvStudy.EditingControl.Text = text
                ' EndEdit commits the value through the grid's validation, where a rejected value
                ' raises a message. DoEvents then runs anything posted afterwards, so its messages
                ' are captured too.
                study.dgvStudy.EndEdit()
                Application.DoEvents()
            End Sub)
    End Function

    ''' <summary>
    ''' Picks a combo's item as a user does, which raises SelectionChangeCommitted.
    ''' </summary>
    Private Shared Sub Choose(combo As ComboBox, item As Object)
        ' Setting SelectedItem from code does not raise SelectionChangeCommitted, which is why the
        ' protected raiser is invoked through reflection.
        combo.SelectedItem = item
        GetType(ComboBox).GetMethod("OnSelectionChangeCommitted", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(combo, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Every displayed column, used to compare a study before saving with the same study after
    ''' reopening.
    ''' </summary>
    Private Shared ReadOnly Shown As String() = {"EventNum", "EventCode", "EventDesc", "Comment", "IntDist", "TotalDist", "DMIClock", "ElapsedTime", "Speed", "Latitude", "Longitude"}

    <Fact>
    Public Sub SavedEditsOpenAgain()
        OnUi(
            Sub()
                Dim study As frmStudy = OpenStudy(TempFolder())
                EditCell(study, 0, "Comment", "checked")
                study.MilesMPHToolStripMenuItem1.PerformClick()
                study.txtSurveyName.Text = "Main Street"
                study.txtNotes.Text = "wet"
                study.dtTime.Value = New Date(2025, 3, 4, 14, 30, 5)
                ' btnAdd appends a row, so four rows are saved, one of them the hidden tracking
                ' row.
                study.btnAdd.PerformClick()
                Dim before As List(Of String) = VisibleRows(study, Shown)

                Dim filePath As String = Path.Combine(TempFolder(), "copy.rac")
                ' Save As writes to the path Answering puts into the save dialog, and the window
                ' title then ends with that path.
                Answering(Sub() study.SaveAsToolStripMenuItem1.PerformClick(), savePath:=filePath)
                Assert.EndsWith(" - " & filePath, study.Text)
                study.Close()
                Dim reopened As frmStudy = clsIoRoutines.openFiles(filePath)(0)

                Assert.Equal(before, VisibleRows(reopened, Shown))
                ' Rows.Count includes the hidden tracking row, so it is one more than the visible
                ' rows.
                Assert.Equal(4, reopened.dgvStudy.Rows.Count)
                Assert.Equal({"Main Street", "wet", "14:30:05", MILES_MPH}, {reopened.txtSurveyName.Text, reopened.txtNotes.Text, reopened.dtTime.Value.ToString("HH:mm:ss"), reopened.cmbUnits.Text})
                reopened.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub UnitsAndGpsFormatsRedisplayTheGrid()
        OnUi(
            Sub()
                ' The file is written in the old feet and feet-per-second units with degrees,
                ' minutes and seconds, and the grid first shows it that way.
                Dim study As frmStudy = OpenStudy(TempFolder(), OLD_FEET_FEET_PER_SECOND, OLD_DEGREES_MINUTES_SECONDS)
                Dim columns() As String = {"TotalDist", "Speed", "Latitude", "Longitude"}
                ' Visible row 1 is event 7, because the tracking row is hidden.
                Assert.Equal("5280|44|0|0", VisibleRows(study, columns)(1))
                ' 4123.4567 is 41° 23.4567', and 0.4567 × 60 = 27.402 seconds. The latitude is
                ' marked N and the longitude W.
                Assert.Equal("100|44|41° 23' 27.402"" N|87° 12' 20.736"" W", VisibleRows(study, columns)(0))

                study.KilometersKPHToolStripMenuItem1.PerformClick()
                study.DecimalDegreesToolStripMenuItem1.PerformClick()
                ' 100 feet is 0.03048 km, shown as 0.030, and 5280 feet is 1.609 km. 44 feet per
                ' second is about 48.28 km/h, shown as 48.
                Assert.Equal({"0.030|48|41.390945°|-87.205760°", "1.609|48|0|0"}, VisibleRows(study, columns))

                ' The combos give the same conversions as the menus. 100 / 5280 = 0.0189 miles,
                ' shown as 0.019, and 44 feet per second is 30 mph. The minutes show the file's
                ' 23.4567'.
                Choose(study.cmbUnits, MILES_MPH)
                Choose(study.cmbGPS, DEGREES_DECIMAL_MINUTES)
                Assert.Equal({"0.019|30|41° 23.4567' N|87° 12.3456' W", "1.000|30|0|0"}, VisibleRows(study, columns))
                ' Changing the units or GPS format counts as a change, so closing asks to save,
                ' and No discards it.
                Assert.Equal({"Save changes?"}, Answering(Sub() study.Close(), DialogResult.No))
            End Sub)
    End Sub

    <Fact>
    Public Sub CellEditsFollowTheRules()
        OnUi(
            Sub()
                Dim study As frmStudy = OpenStudy(TempFolder())
                Dim columns() As String = {"EventCode", "EventDesc", "Comment", "IntDist", "TotalDist", "DMIClock", "ElapsedTime"}

                ' An accepted edit shows no message.
                Assert.Empty(EditCell(study, 0, "EventCode", "12"))
                Assert.Empty(EditCell(study, 0, "Comment", ""))
                ' Setting event 5's interval to 130 raises its total from 100 to 130 and shifts
                ' every later total by the same 30. The tracking row moves to 180 and event 7 to
                ' 5310, while event 7's interval stays 5130.
                Assert.Empty(EditCell(study, 0, "IntDist", "130"))
                ' Grid row 2 is event 7, because the hidden tracking row sits at index 1.
                Assert.Empty(EditCell(study, 2, "DMIClock", "10:2:0"))
                ' An elapsed time of three minutes sets the clock to 10:03:00, three minutes after
                ' the first event's 10:00:00. This replaces the 10:02:00 typed just before.
                Assert.Empty(EditCell(study, 2, "ElapsedTime", "00:03:00"))
                Assert.Equal({"12|Event 12||130|130|10:00:00|00:00:00", "7|Event 7||5130|5310|10:03:00|00:03:00"}, VisibleRows(study, columns))

                ' 170 is below the tracking row's total of 180, so it is rejected with this
                ' message.
                Assert.Equal({"Invalid value in field: Total Distance" & vbCr & vbCr & "Total Distance must be: " & vbCr &
                              "- Less than the Total Distance of the next event" & vbCr & "- Greater than the Total Distance of the previous event"},
                             EditCell(study, 2, "TotalDist", "170"))
                ' The rejected value leaves the cell at 5310.
                Assert.Equal("5310", study.dgvStudy.Rows(2).Cells("TotalDist").Value)

                ' 5000 is above the previous total of 180, so it is accepted, and the interval is
                ' recomputed as 5000 - 180 = 4820.
                Assert.Empty(EditCell(study, 2, "TotalDist", "5000"))
                Assert.Equal("4820|5000", VisibleRows(study, "IntDist", "TotalDist")(1))
                ' Undo restores the total and the interval derived from it. DoEvents lets the
                ' change reach the grid before it is read.
                study.UndoToolStripMenuItem.PerformClick()
                Application.DoEvents()
                Assert.Equal("5130|5310", VisibleRows(study, "IntDist", "TotalDist")(1))

                ' With a text box focused, Undo undoes that box's typing, back to the value loaded
                ' from the file, rather than the last grid edit.
                study.txtOther.Focus()
                study.txtOther.Text = "changed"
                study.UndoToolStripMenuItem.PerformClick()
                Assert.Equal("other", study.txtOther.Text)
                Answering(Sub() study.Close(), DialogResult.No)
            End Sub)
    End Sub

    <Fact>
    Public Sub RowsFollowAddInsertDeleteAndClear()
        OnUi(
            Sub()
                Dim study As frmStudy = OpenStudy(TempFolder())
                Dim columns() As String = {"EventNum", "EventCode", "IntDist", "TotalDist", "DMIClock", "ElapsedTime"}
                ' Makes the given row current when row is 0 or more, then clicks the button. A
                ' value of -1 leaves the current cell as it is.
                Dim clickOn = Sub(button As Button, row As Integer)
                                  If row >= 0 Then study.dgvStudy.CurrentCell = study.dgvStudy.Rows(row).Cells("EventCode")
                                  button.PerformClick()
                              End Sub

                ' Inserting at event 7 adds a code-0 row before it. The new row copies the
                ' previous row's total, clock and elapsed time with a zero interval and is
                ' numbered 3, so event 7 becomes 4.
                clickOn(study.btnInsert, 2)
                ' Add appends a row in the same way, copying the last row, which gives 5|0|0|5280.
                clickOn(study.btnAdd, -1)
                Assert.Equal({"1|5|100|100|10:00:00|00:00:00", "3|0|0|150|10:00:30|00:00:30", "4|7|5130|5280|10:01:00|00:01:00", "5|0|0|5280|10:01:00|00:01:00"}, VisibleRows(study, columns))
                ' Deleting event 5 and then clearing tracking events leaves three rows, renumbered
                ' from 1. The inserted row's interval becomes its whole total, 150, since no row
                ' comes before it.
                clickOn(study.btnDelete, 0)
                study.drpDwnClearTrackingEvents.PerformClick()
                Dim expected() As String = {"1|0|150|150|10:00:30|00:00:30", "2|7|5130|5280|10:01:00|00:01:00", "3|0|0|5280|10:01:00|00:01:00"}
                Assert.Equal(expected, VisibleRows(study, columns))

                ' The study already has a path, so Save writes to it with no dialog. That path is
                ' read back from the window title after " - ".
                study.SaveToolStripMenuItem1.PerformClick()
                Dim filePath As String = study.Text.Substring(study.Text.IndexOf(" - ") + 3)
                study.Close()
                study = clsIoRoutines.openFiles(filePath)(0)
                Assert.Equal(expected, VisibleRows(study, columns))
                ' A count of three rows shows the tracking row was removed, not just hidden.
                Assert.Equal(3, study.dgvStudy.Rows.Count)

                ' Clear All leaves no rows, and the empty study saves and reopens empty.
                clickOn(study.btnClearAll, -1)
                study.SaveToolStripMenuItem1.PerformClick()
                study.Close()
                study = clsIoRoutines.openFiles(filePath)(0)
                Assert.Equal(0, study.dgvStudy.Rows.Count)
                study.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub SchemesRedescribeTheEvents()
        OnUi(
            Sub()
                Dim schemesDir As String = progPrefs.schemesDir
                progPrefs.schemesDir = TempFolder()
                ' A scheme file written with BinaryWriter, whose strings carry a length prefix.
                ' After the version, name, description and a Short come the entries, each a Short
                ' code, a description and an empty string, for codes 0, 5 and 7.
                Using w As New BinaryWriter(File.Open(Path.Combine(progPrefs.schemesDir, "highway.scm2"), FileMode.Create))
                    w.Write("2.0.0.0") : w.Write("Highway") : w.Write("test scheme") : w.Write(CShort(2))
                    For Each entry In {(0, "Start"), (5, "Stop sign"), (7, "Bridge")}
                        w.Write(CShort(entry.Item1)) : w.Write(entry.Item2) : w.Write("")
                    Next
                End Using
                ' The schemes folder is switched back only after the study has opened, so it opens
                ' while the temporary folder holds highway.scm2.
                Dim study As frmStudy = OpenStudy(TempFolder())
                progPrefs.schemesDir = schemesDir
                ' Adds a code-0 row so the description of event 0 can be checked.
                study.btnAdd.PerformClick()

                Choose(study.cmbSchemes, "Highway")
                ' The scheme names each row by its code: 5, 7 and the new 0. The tracking row
                ' stays hidden.
                Assert.Equal({"Stop sign", "Bridge", "Start"}, VisibleRows(study, "EventDesc"))
                ' Choosing an entry for the zero event relabels only the code-0 row.
                Choose(study.cmbDefine0Event, "Bridge")
                Assert.Equal({"Stop sign", "Bridge", "Bridge"}, VisibleRows(study, "EventDesc"))
                ' *Presets goes back to the plain Event n descriptions.
                Choose(study.cmbSchemes, "*Presets")
                Assert.Equal({"Event 5", "Event 7", "Event 0"}, VisibleRows(study, "EventDesc"))
                Answering(Sub() study.Close(), DialogResult.No)
            End Sub)
    End Sub

    <Fact>
    Public Sub CloseAsksToSaveAChangedStudy()
        OnUi(
            Sub()
                Dim folder As String = TempFolder()
                Dim study As frmStudy = OpenStudy(folder)
                ' A study with no edits closes with no message.
                Assert.Empty(Answering(Sub() study.CloseToolStripMenuItem.PerformClick()))
                Assert.True(study.IsDisposed)

                study = OpenStudy(folder)
                EditCell(study, 0, "Comment", "first")
                ' Cancel on the save prompt keeps the window open.
                Assert.Equal({"Save changes?"}, Answering(Sub() study.CloseToolStripMenuItem.PerformClick(), DialogResult.Cancel))
                Assert.False(study.IsDisposed)
                ' No closes without saving, so the reopened file still has an empty comment.
                Answering(Sub() study.Close(), DialogResult.No)
                Dim filePath As String = Path.Combine(folder, "study.rac")
                study = clsIoRoutines.openFiles(filePath)(0)
                Assert.Equal("", VisibleRows(study, "Comment")(0))

                EditCell(study, 0, "Comment", "second")
                ' Yes saves to the study's own file with no save dialog, and the reopened study
                ' shows the edit.
                Assert.Equal({"Save changes?"}, Answering(Sub() study.Close(), DialogResult.Yes))
                study = clsIoRoutines.openFiles(filePath)(0)
                Assert.Equal("second", VisibleRows(study, "Comment")(0))
                study.Close()
            End Sub)
    End Sub

End Class
