Imports System.Reflection
Imports RACPro

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What the tests share: the start-up work frmSplash does once the licence check has passed,
''' answering the message boxes a job shows, and survey files made for the tests.
''' </summary>
Friend Module TestSupport
    Private started As Boolean
    Private uiControl As Control

    ''' <summary>
    ''' Runs a test's body on the one thread that owns every form the tests make, with its own
    ''' message loop, behind the start-up work; the body's failure is rethrown here.
    ''' </summary>
    Friend Sub OnUi(ByVal body As Action)
        If uiControl Is Nothing Then
            Dim ready As New Threading.ManualResetEvent(False)
            Dim uiThread As New Threading.Thread(
                Sub()
                    uiControl = New Control()
                    uiControl.CreateControl()
                    ready.Set()
                    Application.Run()
                End Sub) With {.IsBackground = True}
            uiThread.SetApartmentState(Threading.ApartmentState.STA)
            uiThread.Start()
            ready.WaitOne()
        End If
        Dim failure As Exception = Nothing
        uiControl.Invoke(New MethodInvoker(
            Sub()
                Try
                    StartBehindLicence()
                    body()
                Catch ex As Exception
                    failure = ex
                End Try
            End Sub))
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    Private Sub StartBehindLicence()
        If started Then Return
        started = True
        frmSplash.setDefaultPreferences()
        serialNumberInfo.bc = ""
        Directory.CreateDirectory(MY_DOCUMENTS_RACPRO)
        frmSplash.writeIconFiles()
    End Sub

    ''' <summary>The text Mono's message box shows.</summary>
    Friend Function MessageBoxText(ByVal box As Form) As String
        Return CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box))
    End Function

    ''' <summary>
    ''' Runs action on this thread, answering each modal box it shows with answer, and returns
    ''' in order each message box's text or each other modal form's type name. With savePath, a
    ''' save dialog is answered as a user does: the path typed into Mono's dialog, then Save.
    ''' </summary>
    Friend Function Answering(ByVal action As Action, Optional ByVal answer As DialogResult = DialogResult.OK, Optional ByVal savePath As String = Nothing) As List(Of String)
        Dim messages As New List(Of String)
        Dim closer As New Timer With {.Interval = 50}
        AddHandler closer.Tick,
            Sub()
                For Each openForm As Form In Application.OpenForms.Cast(Of Form).ToList()
                    If openForm.Modal AndAlso openForm.Visible Then
                        If openForm.GetType().Name = "MessageBoxForm" Then
                            messages.Add(MessageBoxText(openForm))
                        Else
                            messages.Add(openForm.GetType().Name)
                            If savePath IsNot Nothing Then
                                openForm.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = savePath
                                openForm.AcceptButton.PerformClick()
                                Continue For
                            End If
                        End If
                        openForm.DialogResult = answer
                    End If
                Next
            End Sub
        closer.Start()
        Try
            action()
        Finally
            closer.Stop()
            closer.Dispose()
        End Try
        Return messages
    End Function

    ''' <summary>
    ''' Lets the message loop run until condition holds, failing after 30 seconds.
    ''' </summary>
    Friend Sub WaitFor(ByVal condition As Func(Of Boolean))
        Dim deadline As Date = Now.AddSeconds(30)
        Do Until condition() OrElse Now > deadline
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        Loop
        Assert.True(condition())
    End Sub

    ''' <summary>
    ''' The folder the test assembly and the stand-in programs are built into.
    ''' </summary>
    Friend ReadOnly TestsFolder As String = Path.GetDirectoryName(GetType(TestSupport).Assembly.Location)

    Friend Function TempFolder() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "racpro-tests", Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    ''' <summary>
    ''' One event of a survey file made for a test.
    ''' </summary>
    Friend Class SurveyEvent
        Public Code As Integer
        Public Comment As String = ""
        Public TotalFeet As Single
        Public IntervalFeet As Single
        Public Clock As String = "10:00:00"
        Public ElapsedSeconds As Integer
        Public Speed As Short
        Public Latitude As Double
        Public LatDir As Char = "N"c
        Public Longitude As Double
        Public LongDir As Char = "W"c
    End Class

    ''' <summary>
    ''' Writes a .rac as saveNewRacFormat lays it out; extraTag adds a header field this version
    ''' does not know, and eventCount overrides the count the header gives.
    ''' </summary>
    Friend Sub WriteRac(ByVal filePath As String, ByVal events As IList(Of SurveyEvent), Optional ByVal extraTag As Boolean = False, Optional ByVal eventCount As Integer = -1, Optional ByVal units As String = FEET_MPH, Optional ByVal gpsFormat As String = DECIMAL_DEGREES)
        Using w As New BinaryWriter(File.Open(filePath, FileMode.Create))
            Dim tag = Sub(id As Short, type As Short, value As Object)
                          w.Write(id) : w.Write(type) : w.Write(value)
                      End Sub
            tag(1000, 0, "2.0.0.0") : tag(1001, 4, False)
            tag(5000, 0, gpsFormat) : tag(5001, 0, "") : tag(5002, 0, units)
            tag(5003, 0, "0.5") : tag(5004, 0, "0.5") : tag(5005, 0, "0.5") : tag(5006, 0, "0.5")
            If extraTag Then tag(5500, 0, "from a newer version")
            tag(6000, 0, Path.GetFileNameWithoutExtension(filePath))
            tag(6001, 2, If(eventCount < 0, events.Count, eventCount))
            tag(6002, 0, "3/4/2025") : tag(6003, 0, "10:00:00")
            tag(6004, 0, "other") : tag(6005, 0, "start") : tag(6006, 0, "end") : tag(6007, 0, "3/4/2025")
            tag(6008, 4, True)
            tag(6009, 5, "N"c) : tag(6010, 7, 0.0R) : tag(6011, 5, "W"c) : tag(6012, 7, 0.0R)
            tag(6013, 5, "N"c) : tag(6014, 7, 0.0R) : tag(6015, 5, "W"c) : tag(6016, 7, 0.0R)
            tag(6017, 4, True) : tag(6018, 0, "notes") : tag(9000, 4, True)
            For Each ev As SurveyEvent In events
                w.Write(ev.Code) : w.Write(ev.Comment) : w.Write(ev.IntervalFeet) : w.Write(ev.TotalFeet)
                w.Write(ev.Clock) : w.Write(ev.ElapsedSeconds) : w.Write(ev.Speed)
                w.Write(ev.Latitude) : w.Write(ev.LatDir) : w.Write(ev.Longitude) : w.Write(ev.LongDir)
                w.Write(1.5F) : w.Write("3") : w.Write(CShort(7))
            Next
        End Using
    End Sub

    ''' <summary>
    ''' The grid's visible rows, each as its cells' shown values by column name.
    ''' </summary>
    Friend Function VisibleRows(ByVal study As frmStudy, ParamArray columns() As String) As List(Of String)
        Dim rows As New List(Of String)
        For Each gridRow As DataGridViewRow In study.dgvStudy.Rows
            If gridRow.Visible Then rows.Add(String.Join("|", columns.Select(Function(c) CStr(gridRow.Cells(c).Value))))
        Next
        Return rows
    End Function
End Module

Friend Module DeviceFiles
    ''' <summary>
    ''' BCD of a number's decimal digits, two a byte: 4123 gives 41 23.
    ''' </summary>
    Friend Function Bcd(ByVal value As Integer, ByVal byteCount As Integer) As Byte()
        Dim digits As String = value.ToString().PadLeft(byteCount * 2, "0"c)
        Return Enumerable.Range(0, byteCount).Select(Function(i) Convert.ToByte(digits.Substring(i * 2, 2), 16)).ToArray()
    End Function

    ''' <summary>
    ''' One 36-byte record of a device memory count; code -9 is a tracking entry (BB BB).
    ''' Coordinates are ddmm.mmmm with four decimals.
    ''' </summary>
    Friend Function TmpRecord(ByVal code As Integer, ByVal speed As Byte, ByVal totalFeet As Integer, ByVal hh As Integer, ByVal mm As Integer, ByVal ss As Integer, ByVal latitude As Double, ByVal latDir As Char, ByVal longitude As Double, ByVal longDir As Char) As Byte()
        Dim record(35) As Byte
        If code = -9 Then
            record(0) = &HBB : record(1) = &HBB
        Else
            Bcd(code, 2).CopyTo(record, 0)
        End If
        record(2) = speed
        record(3) = CByte(totalFeet >> 16) : record(4) = CByte((totalFeet >> 8) And 255) : record(5) = CByte(totalFeet And 255)
        Bcd(hh, 1).CopyTo(record, 6) : Bcd(mm, 1).CopyTo(record, 7) : Bcd(ss, 1).CopyTo(record, 8)
        Bcd(CInt(Math.Round(latitude * 10000)), 5).CopyTo(record, 20)
        record(25) = AscW(latDir)
        Bcd(CInt(Math.Round(longitude * 10000)), 5).CopyTo(record, 26)
        record(31) = AscW(longDir)
        Return record
    End Function

    ''' <summary>
    ''' A device memory dump: each count an 18-byte header (AA AA n, revision, entry length, GPS,
    ''' date MMDDYY, other), its records and FF FF FF FF.
    ''' </summary>
    Friend Function TmpDump(ByVal counts As IList(Of IList(Of Byte()))) As Byte()
        Dim dump As New List(Of Byte)
        For n As Integer = 0 To counts.Count - 1
            dump.AddRange(New Byte() {&HAA, &HAA, CByte(n + 1), 2, 36, 1})
            dump.AddRange(Text.Encoding.ASCII.GetBytes("030425OTHER" & (n + 1)))
            For Each record As Byte() In counts(n)
                dump.AddRange(record)
            Next
            dump.AddRange(New Byte() {255, 255, 255, 255})
        Next
        Return dump.ToArray()
    End Function
End Module
