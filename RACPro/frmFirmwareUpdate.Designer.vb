<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFirmwareUpdate
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cboPorts = New System.Windows.Forms.ComboBox()
        Me.btnUpdateFirmware = New System.Windows.Forms.Button()
        Me.lblUpdateInProgress = New System.Windows.Forms.Label()
        Me.lblUpdateCompleted = New System.Windows.Forms.Label()
        Me.txtFirmwarePath = New System.Windows.Forms.TextBox()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.grpPorts = New System.Windows.Forms.GroupBox()
        Me.grpFirmware = New System.Windows.Forms.GroupBox()
        Me.grpUpdateInfo = New System.Windows.Forms.GroupBox()
        Me.btnDebug = New System.Windows.Forms.Button()
        Me.grpPorts.SuspendLayout()
        Me.grpFirmware.SuspendLayout()
        Me.grpUpdateInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'cboPorts
        '
        Me.cboPorts.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPorts.FormattingEnabled = True
        Me.cboPorts.Location = New System.Drawing.Point(6, 19)
        Me.cboPorts.Name = "cboPorts"
        Me.cboPorts.Size = New System.Drawing.Size(108, 21)
        Me.cboPorts.TabIndex = 0
        '
        'btnUpdateFirmware
        '
        Me.btnUpdateFirmware.Location = New System.Drawing.Point(28, 52)
        Me.btnUpdateFirmware.Name = "btnUpdateFirmware"
        Me.btnUpdateFirmware.Size = New System.Drawing.Size(75, 23)
        Me.btnUpdateFirmware.TabIndex = 2
        Me.btnUpdateFirmware.Text = "Update Firmware"
        Me.btnUpdateFirmware.UseVisualStyleBackColor = True
        '
        'lblUpdateInProgress
        '
        Me.lblUpdateInProgress.AutoSize = True
        Me.lblUpdateInProgress.Location = New System.Drawing.Point(19, 16)
        Me.lblUpdateInProgress.Name = "lblUpdateInProgress"
        Me.lblUpdateInProgress.Size = New System.Drawing.Size(97, 13)
        Me.lblUpdateInProgress.TabIndex = 7
        Me.lblUpdateInProgress.Text = "Update in Progress"
        '
        'lblUpdateCompleted
        '
        Me.lblUpdateCompleted.AutoSize = True
        Me.lblUpdateCompleted.Location = New System.Drawing.Point(19, 31)
        Me.lblUpdateCompleted.Name = "lblUpdateCompleted"
        Me.lblUpdateCompleted.Size = New System.Drawing.Size(95, 13)
        Me.lblUpdateCompleted.TabIndex = 8
        Me.lblUpdateCompleted.Text = "Update Completed"
        '
        'txtFirmwarePath
        '
        Me.txtFirmwarePath.Location = New System.Drawing.Point(6, 19)
        Me.txtFirmwarePath.Name = "txtFirmwarePath"
        Me.txtFirmwarePath.Size = New System.Drawing.Size(228, 20)
        Me.txtFirmwarePath.TabIndex = 10
        '
        'btnBrowse
        '
        Me.btnBrowse.Location = New System.Drawing.Point(240, 17)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(75, 23)
        Me.btnBrowse.TabIndex = 11
        Me.btnBrowse.Text = "Browse"
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(12, 254)
        Me.ProgressBar1.MarqueeAnimationSpeed = 0
        Me.ProgressBar1.Maximum = 1
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(326, 23)
        Me.ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.ProgressBar1.TabIndex = 14
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(243, 26)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Hold CH and DH keys when powering the unit on." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "   ""boot"" shou" & _
            "ld be shown on the bottom display."
        '
        'grpPorts
        '
        Me.grpPorts.Controls.Add(Me.cboPorts)
        Me.grpPorts.Location = New System.Drawing.Point(12, 55)
        Me.grpPorts.Name = "grpPorts"
        Me.grpPorts.Size = New System.Drawing.Size(123, 52)
        Me.grpPorts.TabIndex = 18
        Me.grpPorts.TabStop = False
        Me.grpPorts.Text = "COM Port"
        '
        'grpFirmware
        '
        Me.grpFirmware.Controls.Add(Me.txtFirmwarePath)
        Me.grpFirmware.Controls.Add(Me.btnBrowse)
        Me.grpFirmware.Location = New System.Drawing.Point(12, 113)
        Me.grpFirmware.Name = "grpFirmware"
        Me.grpFirmware.Size = New System.Drawing.Size(326, 48)
        Me.grpFirmware.TabIndex = 19
        Me.grpFirmware.TabStop = False
        Me.grpFirmware.Text = "Firmware File"
        '
        'grpUpdateInfo
        '
        Me.grpUpdateInfo.Controls.Add(Me.lblUpdateInProgress)
        Me.grpUpdateInfo.Controls.Add(Me.lblUpdateCompleted)
        Me.grpUpdateInfo.Controls.Add(Me.btnUpdateFirmware)
        Me.grpUpdateInfo.Location = New System.Drawing.Point(12, 167)
        Me.grpUpdateInfo.Name = "grpUpdateInfo"
        Me.grpUpdateInfo.Size = New System.Drawing.Size(134, 81)
        Me.grpUpdateInfo.TabIndex = 21
        Me.grpUpdateInfo.TabStop = False
        Me.grpUpdateInfo.Text = "Update Info"
        '
        'btnDebug
        '
        Me.btnDebug.Location = New System.Drawing.Point(263, 225)
        Me.btnDebug.Name = "btnDebug"
        Me.btnDebug.Size = New System.Drawing.Size(75, 23)
        Me.btnDebug.TabIndex = 23
        Me.btnDebug.Text = "Debug"
        Me.btnDebug.UseVisualStyleBackColor = True
        '
        'frmFirmwareUpdate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(350, 282)
        Me.Controls.Add(Me.btnDebug)
        Me.Controls.Add(Me.grpUpdateInfo)
        Me.Controls.Add(Me.grpFirmware)
        Me.Controls.Add(Me.grpPorts)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ProgressBar1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFirmwareUpdate"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Update Firmware"
        Me.grpPorts.ResumeLayout(False)
        Me.grpFirmware.ResumeLayout(False)
        Me.grpFirmware.PerformLayout()
        Me.grpUpdateInfo.ResumeLayout(False)
        Me.grpUpdateInfo.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cboPorts As System.Windows.Forms.ComboBox
    Friend WithEvents btnUpdateFirmware As System.Windows.Forms.Button
    Friend WithEvents lblUpdateInProgress As System.Windows.Forms.Label
    Friend WithEvents lblUpdateCompleted As System.Windows.Forms.Label
    Friend WithEvents txtFirmwarePath As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents grpPorts As System.Windows.Forms.GroupBox
    Friend WithEvents grpFirmware As System.Windows.Forms.GroupBox
    Friend WithEvents grpUpdateInfo As System.Windows.Forms.GroupBox
    Friend WithEvents btnDebug As System.Windows.Forms.Button
End Class
