Imports System.Reflection
Imports System.Text
Imports ClosedXML.Excel
Imports RACPro

''' <summary>
''' File › Export › Excel and File › Print: a study's visible columns and rows in an .xlsx, in the
''' print preview and in the RTF and PDF the preview exports. (File › Export › Access is not
''' tested: Mono's OleDbConnection throws and its finalizer then ends the process.)
''' </summary>
Public Class ExportPrintTests

    ''' <summary>
    ''' A study of two events opened from folder\survey.rac; the second's code has no icon.
    ''' </summary>
    Private Shared Function OpenStudy(ByVal folder As String) As frmStudy
        ' The first event has no clock set, yet the export rows show 10:00:00 for it; the second
        ' sets 10:01:00 and 60 elapsed seconds.
        Dim filePath As String = Path.Combine(folder, "survey.rac")
        WriteRac(filePath, {New SurveyEvent With {.Code = 5, .Comment = "first", .IntervalFeet = 100, .TotalFeet = 100, .Latitude = 4123.4567, .Longitude = 8712.3456},
                            New SurveyEvent With {.Code = 4, .IntervalFeet = 150, .TotalFeet = 250, .Clock = "10:01:00", .ElapsedSeconds = 60}})
        Return clsIoRoutines.openFiles(filePath)(0)
    End Function

    ''' <summary>
    ''' Runs action while a timer takes each modal form it opens, once: a save dialog gets the next
    ''' of paths typed into its name box and then Save; a message box is answered OK, its text kept
    ''' in messages; any other form goes to the step its type name picks, run from the form's
    ''' message queue so that the step may open modal forms too.
    ''' </summary>
    Private Shared Sub Driving(ByVal action As Action, ByVal paths As Queue(Of String), ByVal steps As Dictionary(Of String, Action(Of Form)), Optional ByVal messages As List(Of String) = Nothing)
        ' The timer ticks every 20 ms while a form stays open; taken makes sure each modal form is
        ' handled only once.
        Dim taken As New HashSet(Of Form)
        ' Exceptions thrown inside BeginInvoke callbacks would surface in the message loop instead
        ' of the test. They are held here and rethrown after the action returns.
        Dim failure As Exception = Nothing
        Dim driver As New Timer With {.Interval = 20}
        AddHandler driver.Tick,
            Sub()
                ' The list is copied because answering a form closes it, which changes
                ' Application.OpenForms during the loop.
                For Each modalForm As Form In Application.OpenForms.Cast(Of Form).ToList()
                    If Not modalForm.Modal OrElse Not modalForm.Visible OrElse Not taken.Add(modalForm) Then Continue For
                    Select Case modalForm.GetType().Name
                        Case "DialogForm"
                            ' In Mono's file dialog form, the file-name box is the one control of
                            ' exactly type ComboBox with DropDown style; the exact type check
                            ' leaves out derived combo boxes.
                            modalForm.Controls.OfType(Of ComboBox).Single(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = paths.Dequeue()
                            ' The Save click is deferred to the form's queue, so it happens after
                            ' the typed name has been set.
                            modalForm.BeginInvoke(New MethodInvoker(Sub() modalForm.AcceptButton.PerformClick()))
                        Case "MessageBoxForm"
                            messages.Add(MessageBoxText(modalForm))
                            ' Setting DialogResult on a modal form closes it and returns OK to the
                            ' caller of the message box.
                            modalForm.DialogResult = DialogResult.OK
                        Case Else
                            ' The step runs from the form's queue instead of inside the tick, so
                            ' it may itself show modal forms that this timer then answers. On
                            ' failure the form is closed so that the action can return, and only
                            ' the first failure is kept.
                            modalForm.BeginInvoke(New MethodInvoker(
                                Sub()
                                    Try
                                        steps(modalForm.GetType().Name)(modalForm)
                                    Catch ex As Exception
                                        If failure Is Nothing Then failure = ex
                                        modalForm.Close()
                                    End Try
                                End Sub))
                    End Select
                Next
            End Sub
        ' The action blocks inside ShowDialog; the timer keeps ticking from that modal message
        ' loop, and that is how each dialog gets answered.
        driver.Start()
        Try
            action()
        Finally
            driver.Stop()
            driver.Dispose()
        End Try
        ' ExceptionDispatchInfo rethrows the step's exception with its original stack trace.
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>
    ''' frmExport's step: closes the dialog once the export has written its file (the export runs
    ''' in Shown, which may still be under way), or after 30 seconds.
    ''' </summary>
    Private Shared Sub CloseWhenDone(ByVal form As Form)
        Dim export As frmExport = CType(form, frmExport)
        ' An enabled Open button shows that the export has finished; the 30-second deadline bounds
        ' the wait if it never does.
        Dim poll As New Timer With {.Interval = 20}
        Dim deadline As Date = Now.AddSeconds(30)
        ' The timer is disposed before the form is closed, so it stops ticking against the closed
        ' form.
        AddHandler poll.Tick, Sub() If export.btnOpen.Enabled OrElse Now > deadline Then poll.Dispose() : export.Close()
        poll.Start()
    End Sub

    Private Shared Function ExcelSteps() As Dictionary(Of String, Action(Of Form))
        ' frmExport is the only form besides the file dialogs and message boxes that the Excel
        ' export shows.
        Return New Dictionary(Of String, Action(Of Form)) From {{"frmExport", AddressOf CloseWhenDone}}
    End Function

    <Fact>
    Public Sub ExcelExportHoldsTheVisibleColumnsAndRows()
        OnUi(
            Sub()
                Dim folder As String = TempFolder()
                Dim study As frmStudy = OpenStudy(folder)
                Dim chosen As String = Path.Combine(folder, "chosen.xlsx")

                ' A cancelled save dialog leaves the next export to ask again.
                Answering(Sub() study.ExcelToolStripMenuItem1.PerformClick(), DialogResult.Cancel)
                ' The second click gets the save dialog answered with chosen, so the workbook must
                ' exist afterwards.
                Driving(Sub() study.ExcelToolStripMenuItem1.PerformClick(), New Queue(Of String)({chosen}), ExcelSteps())

                Using book As New XLWorkbook(chosen)
                    Dim sheet As IXLWorksheet = book.Worksheet("RACPro")
                    ' The first 15 cells of each used row are joined. Latitude 4123.4567 becomes
                    ' 41 + 23.4567/60 = 41.390945, and the west longitude 8712.3456 becomes −(87 +
                    ' 12.3456/60) = −87.205760.
                    Dim rows = sheet.RowsUsed().Select(Function(r) String.Join("|", r.Cells(1, 15).Select(Function(c) c.GetFormattedString()))).ToList()
                    Assert.Equal({"Event #|Event Code|Event Description|Icon|Comment|Interval Distance|Total Distance|DMI Clock|Elapsed Time|Speed|Latitude|Longitude|HDOP|Fix|Sats",
                                  "1|5|Event 5||first|100|100|10:00:00|00:00:00|0|41.390945°|-87.205760°|1.5|3|7",
                                  "2|4|Event 4|||150|250|10:01:00|00:01:00|0|0|0|1.5|3|7"}, rows)
                    Assert.Equal(15, sheet.LastColumnUsed().ColumnNumber())
                    ' Total distance is stored as a number, while the DMI clock beside it is
                    ' stored as text.
                    Assert.Equal(XLDataType.Number, sheet.Cell(2, 7).DataType)
                    Assert.Equal(XLDataType.Text, sheet.Cell(2, 8).DataType)
                End Using
                study.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub ExportWithoutPromptGoesBesideTheSourceUnderAnUnusedName()
        OnUi(
            Sub()
                Dim folder As String = TempFolder()
                Dim study As frmStudy = OpenStudy(folder)
                ' With prompting off, no save dialog appears, so no paths are queued. The Finally
                ' block restores the preference.
                progPrefs.promptFilenameDuringExport = False
                Try
                    Driving(Sub() study.ExcelToolStripMenuItem1.PerformClick(), Nothing, ExcelSteps())
                    Driving(Sub() study.ExcelToolStripMenuItem1.PerformClick(), Nothing, ExcelSteps())
                Finally
                    progPrefs.promptFilenameDuringExport = True
                End Try

                ' The first export takes survey.xlsx and the second, finding it taken, survey -
                ' 1.xlsx. After sorting, "survey - 1" comes first because a space sorts before a
                ' dot.
                Assert.Equal({"survey - 1.xlsx", "survey.xlsx"}, Directory.GetFiles(folder, "*.xlsx").Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f))
                Using book As New XLWorkbook(File.OpenRead(Path.Combine(folder, "survey - 1.xlsx")))
                    ' Row 3 is the second event, and column 3 holds its description.
                    Assert.Equal("Event 4", book.Worksheet("RACPro").Cell(3, 3).GetString())
                End Using
                study.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub PreviewShowsTheChosenColumnsAndExportsThemToRtfAndPdf()
        OnUi(
            Sub()
                Dim folder As String = TempFolder()
                Dim study As frmStudy = OpenStudy(folder)
                Dim pageText As String = Nothing

                ' The queue's order matches the clicks: the RTF save dialog takes out.rtf, and the
                ' PDF dialog then takes out.pdf.
                Driving(Sub() study.PrintToolStripMenuItem1.PerformClick(), New Queue(Of String)({Path.Combine(folder, "out.rtf"), Path.Combine(folder, "out.pdf")}),
                        New Dictionary(Of String, Action(Of Form)) From {
                            {"frmPrintSettings", Sub(form)
                                                     Dim settings As frmPrintSettings = CType(form, frmPrintSettings)
                                                     settings.rtfHeadings.Text = "Test Heading"
                                                     ' Unchecking Comment must keep the first event's
                                                     ' comment "first" out of the preview, the RTF and
                                                     ' the PDF, as checked at the end.
                                                     settings.lstPrintColumns.SetItemChecked(settings.lstPrintColumns.Items.IndexOf("Comment"), False)
                                                     ' A left margin of 1 inch appears in the RTF as
                                                     ' \margl1440, since RTF counts 1440 twips to the
                                                     ' inch.
                                                     settings.txtMarginLeft.Text = "1"
                                                     settings.btnPreview.PerformClick()
                                                     settings.Close()
                                                 End Sub},
                            {"frmPrintPreviewNEW", Sub(form)
                                                       Dim preview As frmPrintPreviewNEW = CType(form, frmPrintPreviewNEW)
                                                       ' The first page's text is kept so it can be checked
                                                       ' after Driving returns.
                                                       pageText = preview.C1PreviewPane1.Document.PageText(0)
                                                       preview.btnRTF.PerformClick()
                                                       preview.btnPDF.PerformClick()
                                                       preview.Close()
                                                   End Sub}})

                Dim row1 As String = "1|5|Event 5||100|100|10:00:00|00:00:00|0|41.390945°|-87.205760°|1.5|3|7"
                ' Tabs between cells become pipes, so the lines can be compared with the expected
                ' rows.
                Dim lines As String() = pageText.Replace(vbTab, "|").Split({vbCrLf}, StringSplitOptions.None)
                Assert.Equal("Test Heading", lines(0))
                ' The two event rows are the lines just before the last line, which is the page
                ' footer.
                Assert.Equal({row1, "2|4|Event 4||150|250|10:01:00|00:01:00|0|0|0|1.5|3|7"}, lines.Skip(lines.Length - 3).Take(2))
                Assert.Equal("Page 1 or 1", lines.Last())
                Dim rtf As String = File.ReadAllText(Path.Combine(folder, "out.rtf"))
                Assert.Contains("\margl1440", rtf)
                Assert.Contains("Test Heading", rtf)
                Assert.Contains(row1.Replace("°", "\u176?").Replace("|", "\cell \pard\intbl "), rtf)
                ' Code page 28591 maps each byte to one character, so the PDF's bytes can be
                ' searched as text.
                Dim pdf As String = Encoding.GetEncoding(28591).GetString(File.ReadAllBytes(Path.Combine(folder, "out.pdf")))
                Assert.StartsWith("%PDF-1.4", pdf)
                Assert.Contains("(Event 5) Tj", pdf)
                Assert.Contains("(-87.205760°) Tj", pdf)
                Assert.DoesNotContain("first", pdf & rtf & pageText)
                study.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub MarginThatIsNotANumberGetsItsValueBackWithAMessage()
        OnUi(
            Sub()
                Dim study As frmStudy = OpenStudy(TempFolder())
                Dim messages As New List(Of String)
                Dim marginAfter As String = Nothing
                ' −1 stays if the step never ran, so the later check for 0 would fail.
                Dim messagesOnClick As Integer = -1

                Driving(Sub() study.PrintToolStripMenuItem1.PerformClick(), Nothing,
                        New Dictionary(Of String, Action(Of Form)) From {
                            {"frmPrintSettings", Sub(form)
                                                     Dim settings As frmPrintSettings = CType(form, frmPrintSettings)
                                                     settings.txtMarginRight.Focus()
                                                     ' TextBox has no PerformClick, so the protected
                                                     ' OnMouseClick is invoked through reflection to
                                                     ' raise MouseClick as a real click would. The
                                                     ' message count taken next shows that the click
                                                     ' alone raised no message.
                                                     GetType(Control).GetMethod("OnMouseClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(settings.txtMarginRight, {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
                                                     messagesOnClick = messages.Count
                                                     settings.txtMarginRight.Text = "abc"
                                                     ' Moving the focus away from the invalid text is
                                                     ' what triggers the check and the message.
                                                     settings.txtMarginLeft.Focus()
                                                     marginAfter = settings.txtMarginRight.Text
                                                     settings.Close()
                                                 End Sub}}, messages)

                Assert.Equal(0, messagesOnClick)
                ' The margin falls back to 0.5, the value it had before the edit.
                Assert.Equal("0.5", marginAfter)
                Assert.Equal({"Invalid value."}, messages)
                study.Close()
            End Sub)
    End Sub
End Class
