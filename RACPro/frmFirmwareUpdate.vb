Imports System.Threading

Public Class frmFirmwareUpdate
    Dim firmwareUpdate As New clsFirmwareUpdate
    Dim portStuff As New clsComPortStuff
    Dim cts As CancellationTokenSource    'cancellation token source so we can have timeouts to detect when the unit isn't responding or is disconnected

    Private Sub frmFirmwareUpdate_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'populate ports if not already done
        If cboPorts.Items.Count = 0 Then
            refreshPorts()
        End If
    End Sub

    Private Sub refreshPorts()
        Dim a As Short
        ' The selection is saved before Clear, because clearing drops it.
        Dim previousPort As String = cboPorts.SelectedItem

        cboPorts.Items.Clear()
        cboPorts.Items.AddRange(portStuff.getDetailedPorts(Nothing))

        If cboPorts.Items.Count = 0 Then
            ' The placeholder keeps the list non-empty, and it fails the COM check, so updating
            ' stays disabled.
            cboPorts.Items.Add("No Ports Found")
            cboPorts.SelectedItem = "No Ports Found"
        Else
            'reset to current port if it already exists after refresh
            For a = 0 To cboPorts.Items.Count - 1
                ' Restoring the previous port exits early. Otherwise the first port is selected,
                ' which raises SelectedIndexChanged and re-checks the button.
                If cboPorts.Items(a) = previousPort Then
                    cboPorts.SelectedItem = previousPort
                    Exit Sub
                End If
            Next a
            'ignore if the port is unavailable and just use the top port instead
            cboPorts.SelectedIndex = 0
        End If
    End Sub

    Private Sub btnBrowse_Click(sender As Object, e As EventArgs) Handles btnBrowse.Click
        Dim od As New OpenFileDialog
        od.Filter = "Firmware Files (*.bin)|*.bin|All files (*.*)|*.*"
        If od.ShowDialog() = DialogResult.OK Then
            txtFirmwarePath.Text = od.FileName
        End If
    End Sub

    Private Sub cboPorts_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboPorts.SelectedIndexChanged
        ' Items must have at least three characters for Substring. Anything not starting with
        ' "COM", including "No Ports Found", disables the update button.
        If UCase(cboPorts.SelectedItem.ToString.Substring(0, 3)) = "COM" Then
            btnUpdateFirmware.Enabled = True
        Else
            btnUpdateFirmware.Enabled = False
        End If
    End Sub

    Private Sub cboPorts_DropDown(sender As Object, e As EventArgs) Handles cboPorts.DropDown
        refreshPorts()
    End Sub

    ''' <summary>
    ''' Calling with no argument locks the controls, and False unlocks them. Every early exit must
    ''' call updateInProgress(False), or the dialog stays locked.
    ''' </summary>
    Private Sub updateInProgress(Optional setState As Boolean = True)
        grpPorts.Enabled = Not setState
        grpFirmware.Enabled = Not setState
        btnUpdateFirmware.Enabled = Not setState
        btnDebug.Enabled = Not setState
    End Sub

    Private Async Sub btnUpdateFirmware_Click(sender As Object, e As EventArgs) Handles btnUpdateFirmware.Click
        ' Unit Firmware (build) - Latest update file (build) - compatible
        '0.1 - 0.2 - Yes
        '0.1 - < 0.1 / Unknown - Yes *
        '0.2 - 0.2 - Yes
        '0.2- 0.1 / Unknown - No
        '0.2- 0.3 - Yes
        'NOTES:
        '0.x is assumed.  Not just 0.1, 0.2 indicates that revision 01/02 are incompatible.  A build of these firmware files is typically a quick tweak or fix in which older updates are not required
        'In cases of unknown, incompatible files, only 0.2 will stop the update and inform the user the file is incompatible.  0.1 is assumed for unknowns
        'The user will know which build is current before even starting so they can always cancel if the unit is very new and it's not desired.  It's also good to know which
        '  version RAC info Pro is compatible with on the firmware download page
        cts = New CancellationTokenSource()
        ' The token is passed to Task.Run for getFirmwareInfo, and a cancellation shows
        ' "Communication timed out".
        cts.CancelAfter(500) 'timeout before operation cancelled
        Dim unitInfo As clsFirmwareUpdate.firmwareInfo        'holds  version info of unit
        'Set(disable) gui controls and do other updating outside of threads
        updateInProgress()
        'check that a port was selected
        If cboPorts.Text <> "" Then
            firmwareUpdate.Port = portStuff.parsePortName(cboPorts.Text, False)
        Else
            MsgBox("Select a COM port")
            updateInProgress(False)
            Exit Sub
        End If
        'check that the file is compatible
        Dim fileFW_file As String       'firmware build of firmware file
        Dim fileFW_ver As Version       'firmware version of firmware file
        fileFW_file = firmwareUpdate.getFirmwareVersionFromFile(txtFirmwarePath.Text)
        Try
            ' An empty result and a string Version cannot parse (it needs two to four numeric
            ' parts) get the same message.
            If fileFW_file <> "" Then
                fileFW_ver = New Version(fileFW_file)
            Else
                MsgBox("Invalid firmware file")
                updateInProgress(False)
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox("Invalid firmware file")
            updateInProgress(False)
            Exit Sub
        End Try
        Try
            unitInfo = Await Task.Run(Function() firmwareUpdate.getFirmwareInfo, cts.Token)
        Catch ex As OperationCanceledException
            unitInfo = Nothing
            MsgBox("Communication timed out")
            updateInProgress(False)
            Exit Sub
        Catch ex As Exception
            MsgBox("Unknown error occured")
            updateInProgress(False)
            Exit Sub
        End Try
        'check for exceptions
        If IsNothing(unitInfo) Then
            MsgBox("Invalid response from unit")
            updateInProgress(False)
            Exit Sub
        End If
        'populate version text boxes if information in unit
        Dim unitFW_ver As Version = Nothing             'firmware version
        Dim extraInfo As String = ""        'extra info gained about versions
        Try
            ' An empty version, a missing image or an unparsable string all leave unitFW_ver as
            ' Nothing. The update is still offered, from an unknown version.
            If unitInfo.images(0).version <> "" Then
                unitFW_ver = New Version(unitInfo.images(0).version)
                If unitFW_ver.Revision <> fileFW_ver.Revision Then
                    MsgBox("Selected firmware file isn't compatible with the connected unit")
                    updateInProgress(False)
                    Exit Sub
                Else
                    ' Revisions are equal here, so the order comes from Major, Minor and Build. A
                    ' newer or equal unit only adds a warning, and the user may still go ahead.
                    If unitFW_ver > fileFW_ver Then
                        extraInfo = "The firmware version on the unit is newer than the version you're trying to update to." & vbCrLf & vbCrLf
                    ElseIf unitFW_ver = fileFW_ver Then
                        extraInfo = "The firmware version on the unit is the same as the version you're trying to update to." & vbCrLf & vbCrLf
                    End If
                End If
            Else
                extraInfo = "Unable to detect firmware version on unit. This could be due to a previously failed update or incompatible hardware." & vbCrLf & vbCrLf
            End If
        Catch ex As Exception
            extraInfo = "Unable to detect firmware version on unit. This could be due to a previously failed update or incompatible hardware." & vbCrLf & vbCrLf
        End Try
        'verify unit is going to be updated (show the user firmware versions)
        Dim ans As MsgBoxResult
        ' unitFW_ver is Nothing exactly when the unit's version could not be read.
        If Not IsNothing(unitFW_ver) Then
            ans = MsgBox(extraInfo &
                                     "Are you sure you want to update your unit firmware from " & unitFW_ver.ToString & " to " & fileFW_ver.ToString & "?",
                                     vbYesNo + vbExclamation)
        Else
            ans = MsgBox(extraInfo &
                                     "Are you sure you want to update your unit firmware from an unknown version to " & fileFW_ver.ToString & "?",
                                     vbYesNo + vbExclamation)
        End If
        If ans = vbNo Then
            updateInProgress(False)
            Exit Sub
        End If
        'Add ProgressMonitor task
        Task.Run(Sub()
                     'update when firmware update completes
                     'True once the progress bar (marquee) is animating
                     Dim state As Boolean = False
                     Do
                         Thread.Sleep(250)
                         If firmwareUpdate.updateInProgress Then
                             ' state makes the marquee reset run once, not on every poll.
                             If Not state Then
                                 'beginning of update operation
                                 Me.Invoke(Sub() lblUpdateInProgress.ForeColor = Color.Green)
                                 ' Worker-thread code reaches the progress bar and dialogs through
                                 ' Me.Invoke.
                                 Me.Invoke(Sub() ' Invoked on UI thread.
                                               ProgressBar1.Value = 0
                                               ProgressBar1.Style = ProgressBarStyle.Marquee
                                               ProgressBar1.MarqueeAnimationSpeed = 20
                                           End Sub)
                                 state = True
                             End If
                             'update control tasks
                             If firmwareUpdate.updateCompleted Then
                                 Me.Invoke(Sub() lblUpdateCompleted.ForeColor = Color.Green)
                                 Me.Invoke(Sub() ' Invoked on UI thread.
                                               ProgressBar1.Style = ProgressBarStyle.Blocks
                                               ProgressBar1.Value = 1
                                               MsgBox("Firmware update complete")
                                               ' All three flags are cleared here. Otherwise the
                                               ' next update's monitor would see updateCompleted or
                                               ' updateError still set and finish at once.
                                               firmwareUpdate.updateInProgress = False
                                               firmwareUpdate.updateCompleted = False
                                               firmwareUpdate.updateError = False
                                               lblUpdateInProgress.ForeColor = SystemColors.ControlText
                                               lblUpdateCompleted.ForeColor = SystemColors.ControlText
                                               updateInProgress(False)
                                           End Sub)
                                 ' This leaves the monitor, so the error block below runs only
                                 ' when the loop ended on updateError.
                                 Exit Sub
                             End If
                         End If
                     Loop Until firmwareUpdate.updateError = True
                     'if an error occured
                     Me.Invoke(Sub() ' Invoked on UI thread.
                                   ProgressBar1.Style = ProgressBarStyle.Blocks
                                   ProgressBar1.Value = 1
                                   MsgBox("Error updating firmware")
                                   firmwareUpdate.updateInProgress = False
                                   firmwareUpdate.updateCompleted = False
                                   firmwareUpdate.updateError = False
                                   lblUpdateInProgress.ForeColor = SystemColors.ControlText
                                   lblUpdateCompleted.ForeColor = SystemColors.ControlText
                                   updateInProgress(False)
                               End Sub)
                 End Sub)
        'update unit firmware 
        Try
            ' A new source with its own 500 ms is needed because the first one may already have
            ' been cancelled while the unit was being queried.
            cts = New CancellationTokenSource()
            cts.CancelAfter(500)
            ' Success is not reported here; the monitor task reports it. This block only reports
            ' failures from running updateFirmware.
            Dim fwPath As String = txtFirmwarePath.Text
            Await Task.Run(Sub() firmwareUpdate.updateFirmware(fwPath), cts.Token)
        Catch ex As OperationCanceledException
            unitInfo = Nothing
            MsgBox("Communication timed out")
            updateInProgress(False)
        Catch ex As Exception
            MsgBox("Unknown error occured")
            updateInProgress(False)
        End Try
    End Sub

    Private Async Sub btnDebug_Click(sender As Object, e As EventArgs) Handles btnDebug.Click
        Dim unitInfo As clsFirmwareUpdate.firmwareInfo
        cts = New CancellationTokenSource()
        cts.CancelAfter(500)
        Dim fileFW_ver As Version       'firmware version of firmware file
        Dim fileFW_file As String       'firmware build of firmware file
        Dim racFW_ver As Version       'firmware version of unit

        'Set(disable) gui controls and do other updating outside of threads
        updateInProgress()
        'check that a port was selected
        If cboPorts.Text <> "" Then
            firmwareUpdate.Port = portStuff.parsePortName(cboPorts.Text, False)
        Else
            MsgBox("Select a COM port")
            updateInProgress(False)
            Exit Sub
        End If
        Dim bootLoaderVersion As String = ""       'boot loader version of unit
        fileFW_file = firmwareUpdate.getFirmwareVersionFromFile(txtFirmwarePath.Text)
        Try
            If fileFW_file <> "" Then
                fileFW_ver = New Version(fileFW_file)
            Else
                MsgBox("Invalid firmware file")
                updateInProgress(False)
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox("Invalid firmware file")
            updateInProgress(False)
            Exit Sub
        End Try
        Try
            unitInfo = Await Task.Run(Function() firmwareUpdate.getFirmwareInfo(), cts.Token)
        Catch ex As OperationCanceledException
            unitInfo = Nothing
            MsgBox("Communication timed out")
            updateInProgress(False)
            Exit Sub
        Catch ex As Exception
            MsgBox("Unknown error occured")
            updateInProgress(False)
            Exit Sub
        End Try
        'check for exceptions
        If IsNothing(unitInfo) Then
            MsgBox("Invalid response from unit")
            updateInProgress(False)
        Else
            Try
                If unitInfo.images(0).version <> "" Then
                    racFW_ver = New Version(unitInfo.images(0).version)
                Else
                    MsgBox("Unknown unit firmware")
                    updateInProgress(False)
                    Exit Sub
                End If
            Catch ex As Exception
                MsgBox("Unknown unit firmware")
                updateInProgress(False)
                Exit Sub
            End Try
            ' Unlike the update path, debug stops when the unit's version is unknown, because
            ' there is nothing to compare.
            If racFW_ver.Revision <> fileFW_ver.Revision Then
                MsgBox("Selected firmware file isn't compatible with the connected unit")
                updateInProgress(False)
            Else
                'grab boot loader version (this doesn't matter in terms of compatibility)
                If unitInfo.boot_rev <> "" Then
                    bootLoaderVersion = unitInfo.boot_rev
                Else
                    bootLoaderVersion = "Unknown"
                End If
                MsgBox("Unit Firmware: " & unitInfo.images(0).version & vbCrLf &
                       "Unit Boot Loader: " & bootLoaderVersion & vbCrLf & vbCrLf &
                       "File Firmware: " & fileFW_file)
                updateInProgress(False)
            End If
        End If
    End Sub

End Class
