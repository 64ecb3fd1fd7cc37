Imports System.IO

''' <summary>
''' The program's start: shows itself, does the start-up work (folders, preferences, licence, icon
''' files, recent files) and then hands over to frmMainMDI. Closing frmMainMDI closes this form,
''' which ends the program.
''' </summary>
Public Class frmSplash

    Private Sub frmSplash_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        picLogo.Image = My.Resources.evrorex_logo
        lblVersion.Text = getAppVersion()
        Me.Refresh()

        Directory.CreateDirectory(MY_DOCUMENTS_RACPRO)
        Directory.CreateDirectory(Path.GetDirectoryName(SERIAL_NUMBER_FILE_PATH))
        Directory.CreateDirectory(EVROREX_TEMP_PATH)

        setDefaultPreferences()
        If File.Exists(PREFS_FILE_PATH) Then XMLSettingsReadAll()
        updateOldRacProPreferences(progPrefs)

        ' No stored serial leaves the serial text empty (Mono's masked box refuses Nothing).
        serialNumberInfo.bc = ""
        ' The licence: a stored serial that is valid, and not expired unless fully licensed, as
        ' frmAbout's Ok rule. Otherwise frmAbout must return OK or the program ends.
        If Not (validateSerial() AndAlso (Not serialNumberInfo.expired OrElse serialNumberInfo.licenseType = "Fully Licensed")) Then
            If frmAbout.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                Me.Close()
                Exit Sub
            End If
        End If

        writeIconFiles()
        If File.Exists(LAST8_FILE_PATH) Then recentFiles = XMLLast8ReadAll()

        AddHandler frmMainMDI.FormClosed, Sub() Me.Close()
        frmMainMDI.Show()
        Me.Hide()
    End Sub

    ''' <summary>
    ''' The preferences a first run starts with; Prefs.prefs overrides them where it exists.
    ''' </summary>
    Friend Shared Sub setDefaultPreferences()
        With progPrefs
            .tempDir = EVROREX_TEMP_PATH
            .dataDir = MY_DOCUMENTS_RACPRO
            .schemesDir = MY_DOCUMENTS_RACPRO & "Schemes"
            .defaultScheme = "*Presets"
            .defaultUnits = FEET_MPH
            .defaultGpsFormat = DEGREES_DECIMAL_MINUTES
            .elapsedTimeFormat = ""
            .dmiCommPort = ""
            .dmiBaudrate = 0
            .realTimeWithGPS = False
            .defaultMappingProgram = "Google Maps"
            .defaultHeading = ""
            .marginTop = "0.5"
            .marginBottom = "0.5"
            .marginLeft = "0.5"
            .marginRight = "0.5"
            .allowRealTime = False
            .eventNumberPosition = 0
            .eventCodePosition = 1
            .eventDescPosition = 2
            .commentPosition = 3
            .intDistPosition = 4
            .totalDistPosition = 5
            .DMIClockPosition = 6
            .elapsedTimePosition = 7
            .speedPosition = 8
            .latitudePosition = 9
            .longitudePosition = 10
            .HDOPPosition = 11
            .fixPosition = 12
            .satsPosition = 13
            .promptFilenameDuringExport = True
            .showNewRACProVersionPrompt = True
            .realTimeAutosaveInterval = _1_MIN
        End With
    End Sub

    ''' <summary>
    ''' The event icons (named by code) and the two spheres go into the temp folder, where the
    ''' study window and the maps read them.
    ''' </summary>
    Friend Shared Sub writeIconFiles()
        Directory.CreateDirectory(EVROREX_TEMP_PATH)
        For Each code As String In defaultIcons
            writeIcon(My.Resources.ResourceManager.GetObject("_" & code), EVROREX_TEMP_PATH & "\" & code & ".ico")
        Next
        writeIcon(My.Resources.BlueSphere, BLUE_SPHERE)
        writeIcon(My.Resources.RedSphere, RED_SPHERE)
    End Sub

    Private Shared Sub writeIcon(ByVal resourceIcon As Icon, ByVal filePath As String)
        Using iconFile As New FileStream(filePath, FileMode.Create)
            resourceIcon.Save(iconFile)
        End Using
    End Sub

End Class
