' A Windows form that hosts a MapPoint ActiveX control and plots pushpins for location records
' handed in by other code. Load creates a new map, trying the North America region and then
' Europe, and fills the map-style combo. Callers then either fill the public parallel pushpin
' arrays and call addPin2, or call addPin once per point. Both paths turn coordinate text that
' ends in a hemisphere letter into signed decimal text before asking the map for a location.
' Buttons pan, zoom and print the active map, and selecting one pushpin and then another shows the
' distance between them.
Imports System.IO
Imports Microsoft.VisualBasic
Imports System
Imports System.Drawing.Printing
Imports MapPoint
Imports Microsoft.VisualBasic.CallType

Public Class frmMapping
    ''' <summary>
    ''' Set only in Load, after NewMap succeeds, and stays Nothing if both regions fail. The pin
    ''' methods and the style combo dereference it without a check.
    ''' </summary>
    Dim objMap As Map
    ''' <summary>
    ''' Parallel arrays: index i in each describes the same pin. addPin2 loops to
    ''' UBound(pushpinArrayLat), so every other array must be at least that long. addPin2 rewrites
    ''' the coordinate entries in place into signed form.
    ''' </summary>
    Public pushpinArrayLat() As String
    Public pushpinArrayLong() As String
    Public pushpinArrayLabel() As String
    ''' <summary>
    ''' Compared with the number -9, so each entry must convert to a number. -9 selects the red
    ''' sphere and the first plotting pass.
    ''' </summary>
    Public pushpinArrayEventCode() As String
    Public pushpinArrayComment() As String
    Public pushpinArrayIsVisible() As Boolean
    ''' <summary>
    ''' Holds an icon file path, the marker "**EMBEDDED_RESOURCE**", or anything else, which falls
    ''' back to the blue sphere.
    ''' </summary>
    Public pushpinArrayIcons() As String
    Public testTextFile As String
    Dim eventToSearch As String
    Private Property PrinterSettings() As PrinterSettings

    Private Sub frmMapping_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If objMap IsNot Nothing Then
            ' Marks the map as having no unsaved changes before CloseMap, so the added pins are
            ' not treated as edits to keep.
            objMap.Saved = True
            AxMappointControl1.CloseMap()
        End If
    End Sub

    Private Sub frmMapping_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Size the map control once. Note the map is sized relative to the size of the
        ' parent form, so a loop that enlarges/shrinks the MapPoint control as well as the
        ' parent form will cause an explosive chain reaction of events out of control.
        AxMappointControl1.Location = New System.Drawing.Point(12, 12)
        AxMappointControl1.Height = 535
        AxMappointControl1.Width = 734
        Me.Text = "RACPro Map"
        Try
            ' If North America map data cannot be opened, Europe is tried. If both throw, the rest
            ' of Load is skipped, leaving objMap Nothing and the style combo empty.
            AxMappointControl1.NewMap(GeoMapRegion.geoMapNorthAmerica)
        Catch ex As Exception
            Try
                AxMappointControl1.NewMap(GeoMapRegion.geoMapEurope)
            Catch exx As Exception
                Exit Sub
            End Try
        End Try
        objMap = AxMappointControl1.ActiveMap
        objMap.MapStyle = GeoMapStyle.geoMapStyleTerrain
        objMap.MapFont = GeoMapFont.geoMapFontLargest
        'Load the MapStyle class list for the enumeration selection
        cmbMapStyle.Items.Add("Road")
        cmbMapStyle.Items.Add("Road and Data")
        cmbMapStyle.Items.Add("Data")
        cmbMapStyle.Items.Add("Terrain")
        cmbMapStyle.Items.Add("Political")
        cmbMapStyle.Items.Add("Road(Night")
        ' set initial values
        cmbMapStyle.SelectedItem = "Road and Data"

    End Sub

    ''' <summary>
    ''' Compares against the eventToSearch field, which must be set first. Because the return type
    ''' is String, the result is the text "True" or "False".
    ''' </summary>
    Private Function FindID(ByVal bk As eventCodeInfo) As String
        If bk.eventCode = eventToSearch Then
            Return True
        Else
            Return False
        End If
    End Function


    ''' <summary>
    ''' Plots every visible entry in two passes, first the -9 entries with red spheres, then all
    ''' others. It then centres the view on the last location it plotted.
    ''' </summary>
    Public Sub addPin2()
        Dim thisLocation As MapPoint.Location
        thisLocation = Nothing
        Me.Show()
        'load both the Blue and Red Sphere symbols into the current map
        'and create references to them
        Dim blueSphere As MapPoint.Symbol = objMap.Symbols.Add(BLUE_SPHERE)
        Dim redSphere As MapPoint.Symbol = objMap.Symbols.Add(RED_SPHERE)

        Dim symbolToUse As MapPoint.Symbol

        For i As Int16 = 0 To UBound(pushpinArrayLat)
            ' Example: "33.2S" is not numeric, so it becomes "-33.2S" and then "-33.2". "45.5N"
            ' only loses its last letter, giving "45.5". Numeric text is left as is.
            If pushpinArrayIsVisible(i) = True AndAlso pushpinArrayEventCode(i) = -9 Then
                If Not IsNumeric(pushpinArrayLat(i)) Then
                    If Strings.Right(pushpinArrayLat(i), 1) = "S" Then
                        pushpinArrayLat(i) = "-" & pushpinArrayLat(i)
                    End If
                    ' Assumes a non-numeric value ends in one hemisphere letter. An empty entry
                    ' gives Left a negative length and throws.
                    pushpinArrayLat(i) = Strings.Left(pushpinArrayLat(i), Len(pushpinArrayLat(i)) - 1)
                End If
                If Not IsNumeric(pushpinArrayLong(i)) Then
                    If Strings.Right(pushpinArrayLong(i), 1) = "W" Then
                        pushpinArrayLong(i) = "-" & pushpinArrayLong(i)
                    End If
                    pushpinArrayLong(i) = Strings.Left(pushpinArrayLong(i), Len(pushpinArrayLong(i)) - 1)
                End If
                'Remove any spaces from the longitude return string
                pushpinArrayLong(i) = Replace(pushpinArrayLong(i), " ", "")
                ' The strings convert to the latitude and longitude arguments, and 6 is passed as
                ' the altitude.
                thisLocation = objMap.GetLocation(pushpinArrayLat(i), pushpinArrayLong(i), 6)
                Dim p1 As MapPoint.Pushpin = objMap.AddPushpin(thisLocation, pushpinArrayLabel(i))
                p1.Symbol = redSphere.ID
                ' Chr(13) breaks the note into separate lines for coordinates and comments.
                p1.Note = "Latitude: " & pushpinArrayLat(i) & Chr(13) & "Longitude: " & pushpinArrayLong(i) & Chr(13) & "Comments: " & pushpinArrayComment(i)
            End If
        Next
        ' Second pass for all other codes. Running the -9 entries first means their pins are added
        ' before these.
        For i As Int16 = 0 To UBound(pushpinArrayLat)
            If pushpinArrayIsVisible(i) = True AndAlso pushpinArrayEventCode(i) <> -9 Then

                If Not IsNumeric(pushpinArrayLat(i)) Then
                    If Strings.Right(pushpinArrayLat(i), 1) = "S" Then
                        pushpinArrayLat(i) = "-" & pushpinArrayLat(i)
                    End If
                    pushpinArrayLat(i) = Strings.Left(pushpinArrayLat(i), Len(pushpinArrayLat(i)) - 1)
                End If
                If Not IsNumeric(pushpinArrayLong(i)) Then
                    If Strings.Right(pushpinArrayLong(i), 1) = "W" Then
                        pushpinArrayLong(i) = "-" & pushpinArrayLong(i)
                    End If
                    pushpinArrayLong(i) = Strings.Left(pushpinArrayLong(i), Len(pushpinArrayLong(i)) - 1)
                End If
                'Remove any spaces from the longitude return string
                pushpinArrayLong(i) = Replace(pushpinArrayLong(i), " ", "")

                thisLocation = objMap.GetLocation(pushpinArrayLat(i), pushpinArrayLong(i), 6)

                ' An icon file that exists on disk wins. The embedded marker maps only the listed
                ' event codes to "<code>.ico" under EVROREX_TEMP_PATH. Any other case falls back
                ' to the blue sphere.
                If pushpinArrayIcons(i) <> "" And System.IO.File.Exists(pushpinArrayIcons(i)) Then
                    ' Adds a new symbol to the map for every pin, even when several pins share one
                    ' icon file.
                    symbolToUse = objMap.Symbols.Add(pushpinArrayIcons(i))
                ElseIf pushpinArrayIcons(i) = "**EMBEDDED_RESOURCE**" Then
                    Select Case pushpinArrayEventCode(i)
                        Case Is = 1, 2, 3, 5, 6, 7, 8, 10, 15, 25, 30, 35, 40, 45, 50, 55, 60
                            ' Example: code 15 loads EVROREX_TEMP_PATH & "\15.ico", while code 4
                            ' is not listed and gets the blue sphere. The file must already exist
                            ' under that path.
                            symbolToUse = objMap.Symbols.Add(EVROREX_TEMP_PATH & "\" & pushpinArrayEventCode(i) & ".ico")
                        Case Else
                            symbolToUse = blueSphere
                    End Select
                Else
                    symbolToUse = blueSphere
                End If

                Dim p1 As MapPoint.Pushpin = objMap.AddPushpin(thisLocation, pushpinArrayLabel(i))
                p1.Symbol = symbolToUse.ID

                p1.Note = "Latitude: " & pushpinArrayLat(i) & Chr(13) & "Longitude: " & pushpinArrayLong(i) & Chr(13) & "Comments: " & pushpinArrayComment(i)
            End If
        Next
        ' Stays Nothing when no entry is visible, so the view does not move. Otherwise it jumps to
        ' the last pin added.
        If thisLocation IsNot Nothing Then
            thisLocation.GoTo()
        End If
    End Sub

    ''' <summary>
    ''' Single-pin variant with the same coordinate normalization. Unlike addPin2, its note holds
    ''' only the comments, and each call adds a fresh sphere symbol to the map.
    ''' </summary>
    Public Sub addPin(ByVal latitude As String, ByVal longitude As String, ByVal pinLabel As String, ByVal eventCode As String, ByVal comments As String)
        If Not IsNumeric(latitude) Then
            If Strings.Right(latitude, 1) = "S" Then
                latitude = "-" & latitude
            End If
            latitude = Strings.Left(latitude, Len(latitude) - 1)
        End If
        If Not IsNumeric(longitude) Then
            If Strings.Right(longitude, 1) = "W" Then
                longitude = "-" & longitude
            End If
            longitude = Strings.Left(longitude, Len(longitude) - 1)
        End If
        Me.Show()
        'Remove any spaces from the longitude return string
        longitude = Replace(longitude, " ", "")
        Dim pinLocation As Location = objMap.GetLocation(latitude, longitude, 6)
        Dim sym As MapPoint.Symbol
        ' eventCode is text, compared numerically with -9, so non-numeric text fails here.
        If eventCode = -9 Then
            sym = objMap.Symbols.Add(RED_SPHERE)
        Else
            sym = objMap.Symbols.Add(BLUE_SPHERE)
        End If
        Dim p1 As Pushpin = objMap.AddPushpin(pinLocation, pinLabel)
        p1.Symbol = sym.ID
        p1.Note = comments
    End Sub

    ''' <summary>
    ''' Returns the names of the resources embedded in the running assembly, as an array of strings.
    ''' </summary>
    Function GetListOfEmbeddedResources() As System.Array

        Dim thisAssembly As System.Reflection.Assembly
        thisAssembly = System.Reflection.Assembly.GetExecutingAssembly()
        Return thisAssembly.GetManifestResourceNames

    End Function

    Private Sub btnPrintMap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintMap.Click
        ' The wait cursor covers the delay while the print dialog opens.
        Me.Cursor = Cursors.WaitCursor
        Dim dgrtn As DialogResult = PrintDialog1.ShowDialog
        Me.Cursor = Cursors.Default
        ' Any result but OK skips printing.
        If dgrtn = DialogResult.OK Then
            Me.Cursor = Cursors.WaitCursor
            ' Lets the wait cursor repaint before the blocking print call.
            System.Windows.Forms.Application.DoEvents()
            AxMappointControl1.ActivePrinter = PrintDialog1.PrinterSettings.PrinterName
            ' Prints one copy of the map area only, in landscape at normal quality, on the printer
            ' chosen in the dialog.
            AxMappointControl1.ActiveMap.PrintOut("", "", 1, GeoPrintArea.geoPrintMap, GeoPrintQuality.geoPrintQualityNormal, GeoPrintOrientation.geoPrintLandscape, False, False, False, False)
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub btnZoomIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZoomIn.Click
        AxMappointControl1.ActiveMap.ZoomIn()
    End Sub

    Private Sub btnZoomOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZoomOut.Click
        AxMappointControl1.ActiveMap.ZoomOut()
    End Sub

    Private Sub btnPanNorth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPanNorth.Click
        AxMappointControl1.ActiveMap.Pan(GeoPanCmd.geoNorth)
    End Sub

    Private Sub btnPanNEast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPanNEast.Click
        AxMappointControl1.ActiveMap.Pan(GeoPanCmd.geoNorthEast)
    End Sub

    Private Sub btnPanEast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPanEast.Click
        AxMappointControl1.ActiveMap.Pan(GeoPanCmd.geoEast)
    End Sub

    Private Sub btnPanSEast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPanSEast.Click
        AxMappointControl1.ActiveMap.Pan(GeoPanCmd.geoSouthEast)
    End Sub

    Private Sub btnPanSouth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPanSouth.Click
        AxMappointControl1.ActiveMap.Pan(GeoPanCmd.geoSouth)
    End Sub

    Private Sub btnPanSWest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPanSWest.Click
        AxMappointControl1.ActiveMap.Pan(GeoPanCmd.geoSouthWest)
    End Sub

    Private Sub btnPanWest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPanWest.Click
        AxMappointControl1.ActiveMap.Pan(GeoPanCmd.geoWest)
    End Sub

    Private Sub btnPanNWest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPanNWest.Click
        AxMappointControl1.ActiveMap.Pan(GeoPanCmd.geoNorthWest)
    End Sub

    Private Sub cmbMapStyle_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMapStyle.SelectedIndexChanged
        ' The combo index is used directly as the GeoMapStyle value, for example 3 ("Terrain")
        ' sets terrain.
        objMap.MapStyle = cmbMapStyle.SelectedIndex
    End Sub

    Private Sub AxMappointControl1_MouseDownEvent(ByVal sender As Object, ByVal e As AxMapPoint._IMappointCtrlEvents_MouseDownEvent) Handles AxMappointControl1.MouseDownEvent
    End Sub

    Private Sub AxMappointControl1_SelectionChange(ByVal sender As Object, ByVal e As AxMapPoint._IMappointCtrlEvents_SelectionChangeEvent) Handles AxMappointControl1.SelectionChange

        ' Acts only when the selection moves directly from one pushpin to another. Any other
        ' change leaves the label showing the last distance.
        If Not (TypeOf e.pOldSelection Is Pushpin AndAlso TypeOf e.pNewSelection Is Pushpin) Then
            Exit Sub
        End If
        Dim pushpin1 As Pushpin = e.pOldSelection
        Dim loc1 As Location = pushpin1.Location
        Dim pushpin2 As Pushpin = e.pNewSelection
        ' Treats DistanceTo's result as miles: 0.5 gives 2640, shown as "2640FT".
        Dim DistanceInFeet As Double = loc1.DistanceTo(pushpin2.Location) * 5280

        lblPushpinDistance.Text = DistanceInFeet & "FT"
    End Sub

End Class
