Imports RACPro

''' <summary>
''' File › Merge (frmOpen in merge mode, then frmMergeSelection) and Map It's Google Maps page and
''' Google Earth file.
''' </summary>
Public Class MergeMapTests

    Private Shared Function Ev(code As Integer, total As Single, Optional lat As Double = 0, Optional lon As Double = 0, Optional comment As String = "") As SurveyEvent
        Return New SurveyEvent With {.Code = code, .TotalFeet = total, .IntervalFeet = total, .ElapsedSeconds = CInt(total), .Latitude = lat, .Longitude = lon, .Comment = comment}
    End Function

    ''' <summary>
    ''' File › Merge as a user does it: frmOpen lists the folder, Select takes first.rac and then
    ''' second.rac, Merge shows frmMergeSelection, where style is checked and Merge clicked.
    ''' Returns the study window the merge opened; mergeEnabled holds whether Merge was enabled
    ''' before each Select and after the last.
    ''' </summary>
    Private Shared Function MergeAsUser(style As String, Optional mergeEnabled As List(Of Boolean) = Nothing) As frmStudy
        Dim folder As String = TempFolder()
        WriteRac(Path.Combine(folder, "first.rac"), {Ev(1, 0), Ev(2, 100), Ev(3, 200)})
        WriteRac(Path.Combine(folder, "second.rac"), {Ev(4, 0), Ev(5, 50)})
        Dim main As frmMainMDI = RACPro.My.MyProject.Forms.frmMainMDI
        main.Show()
        Dim before As List(Of Form) = main.MdiChildren.ToList()
        lastOpenDirectory = folder
        Dim handled As New List(Of Form)
        Dim steps As New Timer With {.Interval = 50}
        AddHandler steps.Tick,
            Sub()
                For Each shown As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal AndAlso f.Visible AndAlso Not handled.Contains(f)).ToList()
                    handled.Add(shown)
                    Dim picker = TryCast(shown, frmOpen)
                    If picker IsNot Nothing Then
                        For Each name As String In {"first.rac", "second.rac"}
                            mergeEnabled?.Add(picker.btnOpenOrMerge.Enabled)
                            picker.dgvFiles.CurrentCell = picker.dgvFiles.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("Filename").Value) = name).Cells("Filename")
                            picker.btnSelect.PerformClick()
                        Next
                        mergeEnabled?.Add(picker.btnOpenOrMerge.Enabled)
                        picker.BeginInvoke(New MethodInvoker(AddressOf picker.btnOpenOrMerge.PerformClick))
                    End If
                    Dim chooser = TryCast(shown, frmMergeSelection)
                    If chooser IsNot Nothing Then
                        CType(chooser.Controls(style), RadioButton).Checked = True
                        chooser.BeginInvoke(New MethodInvoker(AddressOf chooser.btnMerge.PerformClick))
                    End If
                Next
            End Sub
        steps.Start()
        Try
            main.MergeToolStripMenuItem.PerformClick()
        Finally
            steps.Dispose()
        End Try
        Return Assert.Single(main.MdiChildren.Except(before).OfType(Of frmStudy))
    End Function

    <Fact>
    Public Sub AppendFirstToLast()
        OnUi(
            Sub()
                Dim mergeEnabled As New List(Of Boolean)
                Dim study As frmStudy = MergeAsUser("rdoAppend2to1", mergeEnabled)
                Assert.Equal({False, False, True}, mergeEnabled)
                Assert.True(study.isMerged)
                Assert.Equal({"1|0|00:00:00", "2|100|00:01:40", "3|200|00:03:20", "4|200|00:03:20", "5|250|00:04:10"}, VisibleRows(study, "EventCode", "TotalDist", "ElapsedTime"))
                study.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub AppendLastToFirst()
        OnUi(
            Sub()
                Dim study As frmStudy = MergeAsUser("rdoAppend1to2")
                Assert.Equal({"4|0", "5|50", "1|50", "2|150", "3|250"}, VisibleRows(study, "EventCode", "TotalDist"))
                study.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub BlendByDistance()
        OnUi(
            Sub()
                Dim study As frmStudy = MergeAsUser("rdoBlendByDistance")
                Assert.True(study.isMerged)
                Assert.Equal({"1|0", "4|0", "5|50", "2|100", "3|200"}, VisibleRows(study, "EventCode", "TotalDist"))

                Dim saved As String = Path.Combine(TempFolder(), "merged.rac")
                study.saveNewRacFormat(saved)
                Dim reopened As frmStudy = clsIoRoutines.openFiles(saved)(0)
                Assert.Equal(VisibleRows(study, "EventCode", "TotalDist", "DMIClock"), VisibleRows(reopened, "EventCode", "TotalDist", "DMIClock"))
                Assert.Equal("MERGED", reopened.txtSurveyName.Text)
                reopened.Close()
                study.Close()

                ' The older blend, with the shorter survey first so that nothing is swapped.
                Dim folder As String = TempFolder()
                WriteRac(Path.Combine(folder, "short.rac"), {Ev(4, 0), Ev(5, 50)})
                WriteRac(Path.Combine(folder, "long.rac"), {Ev(1, 0), Ev(2, 100), Ev(3, 200)})
                Assert.Equal({"Done."}, Answering(Sub() openForMerge({Path.Combine(folder, "short.rac"), Path.Combine(folder, "long.rac")})))
            End Sub)
    End Sub

    ''' <summary>
    ''' A study with a position north-west, a tracking row, a row without position and one south-east
    ''' (code 99 has no icon), shown in degrees, minutes and seconds.
    ''' </summary>
    Private Shared Function GpsStudy() As frmStudy
        Dim filePath As String = Path.Combine(TempFolder(), "gps.rac")
        WriteRac(filePath, {Ev(5, 100, 4123.4567, 8712.3456, "a & b"), Ev(-9, 150, 4124.0, 8713.0),
                            Ev(7, 200), New SurveyEvent With {.Code = 99, .TotalFeet = 250, .Latitude = 3330.0, .LatDir = "S"c, .Longitude = 15112.0, .LongDir = "E"c}},
                 gpsFormat:=DEGREES_MINUTES_SECONDS)
        RACPro.My.MyProject.Forms.frmMainMDI.Show()
        Return clsIoRoutines.openFiles(filePath)(0)
    End Function

    ''' <summary>
    ''' Runs check on a GpsStudy opened where the decimal mark is a comma, then closes it.
    ''' </summary>
    Private Shared Sub WithCommaCulture(check As Action(Of frmStudy))
        Dim culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Dim study As frmStudy = Nothing
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        Try
            study = GpsStudy()
            check(study)
        Finally
            study?.Close()
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
    End Sub

    ''' <summary>
    ''' Runs a map click and returns the one file with that extension it wrote in the temp folder.
    ''' Under Mono nothing opens a document: Process.Start throws once the file is written.
    ''' </summary>
    Private Shared Function WrittenBy(click As Action, extension As String) As String
        Dim before As String() = Directory.GetFiles(Path.GetTempPath(), "*" & extension)
        Dim thrown As Exception = Record.Exception(click)
        If thrown IsNot Nothing Then Assert.IsType(Of ComponentModel.Win32Exception)(thrown)
        Return File.ReadAllText(Assert.Single(Directory.GetFiles(Path.GetTempPath(), "*" & extension).Except(before)))
    End Function

    Private Shared Function Found(page As String, pattern As String) As IEnumerable(Of String)
        Return Text.RegularExpressions.Regex.Matches(page, pattern).Cast(Of Text.RegularExpressions.Match).Select(Function(m) m.Groups(1).Value & "|" & m.Groups(2).Value)
    End Function

    <Fact>
    Public Sub MapItWritesGoogleMapsMarkersOfShownEvents()
        OnUi(
            Sub()
                Dim study As frmStudy = GpsStudy()
                progPrefs.defaultMappingProgram = "Google Maps"
                Dim page As String = WrittenBy(AddressOf study.btnMapIt.PerformClick, ".htm")
                Assert.Equal({"41.390945, -87.205760|5", "-33.500000, 151.200000|99"}, Found(page, "LatLng\(([^)]*)\),\s*type: '([^']*)'"))
                Assert.Equal({"5|" & New Uri(EVROREX_TEMP_PATH & "\5.ico").AbsoluteUri, "7|" & New Uri(EVROREX_TEMP_PATH & "\7.ico").AbsoluteUri, "99|" & New Uri(BLUE_SPHERE).AbsoluteUri},
                             Found(page, "'(\w+)': \{\s*icon: '([^']*)'"))
                study.Close()
                ' Where the decimal mark is a comma, the page still gets points.
                WithCommaCulture(Sub(gps) Assert.Equal({"41.390945, -87.205760|5", "-33.500000, 151.200000|99"}, Found(WrittenBy(AddressOf gps.btnMapIt.PerformClick, ".htm"), "LatLng\(([^)]*)\),\s*type: '([^']*)'")))
            End Sub)
    End Sub

    <Fact>
    Public Sub GoogleEarthFileHasAPlacemarkPerShownEvent()
        OnUi(
            Sub()
                Dim study As frmStudy = GpsStudy()
                study.chkShowGPSEvents.Checked = True
                Dim kml As New Xml.XmlDocument()
                kml.LoadXml(WrittenBy(AddressOf study.drpDwnGoogleEarth.PerformClick, ".kml"))
                Dim placemarks = kml.GetElementsByTagName("Placemark").Cast(Of Xml.XmlElement)
                Assert.Equal({"Event 5|a & b|-87.205760,41.390945,0", "||-87.216667,41.400000,0", "||151.200000,-33.500000,0"},
                             placemarks.Select(Function(p) p("name").InnerText & "|" & p("description").InnerText & "|" & p("Point").InnerText))
                Dim sphere As String = New Uri(BLUE_SPHERE).AbsoluteUri
                Assert.Equal({New Uri(EVROREX_TEMP_PATH & "\5.ico").AbsoluteUri, sphere, sphere}, placemarks.Select(Function(p) p("Style").InnerText))
                study.Close()
                ' Where the decimal mark is a comma, the file still gets points.
                WithCommaCulture(Sub(gps) Assert.Contains("<coordinates>-87.205760,41.390945,0</coordinates>", WrittenBy(AddressOf gps.drpDwnGoogleEarth.PerformClick, ".kml")))
            End Sub)
    End Sub

End Class
