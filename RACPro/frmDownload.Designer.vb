<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDownload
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
        Me.components = New System.ComponentModel.Container()
        Me.cboPorts = New System.Windows.Forms.ComboBox()
        Me.btnDownload = New System.Windows.Forms.Button()
        Me.cmbBaudRate = New System.Windows.Forms.ComboBox()
        Me.Serial1 = New System.IO.Ports.SerialPort(Me.components)
        Me.btnBrowseTemp = New System.Windows.Forms.Button()
        Me.txtTempDir = New System.Windows.Forms.TextBox()
        Me.grpTempDir = New System.Windows.Forms.GroupBox()
        Me.FolderBrowser = New System.Windows.Forms.FolderBrowserDialog()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.grpConnectionSettings = New System.Windows.Forms.GroupBox()
        Me.lblComPortLabel = New System.Windows.Forms.Label()
        Me.lblBaudRateLabel = New System.Windows.Forms.Label()
        Me.grpTempDir.SuspendLayout()
        Me.grpConnectionSettings.SuspendLayout()
        Me.SuspendLayout()
        '
        'cboPorts
        '
        Me.cboPorts.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPorts.FormattingEnabled = True
        Me.cboPorts.Location = New System.Drawing.Point(65, 24)
        Me.cboPorts.Name = "cboPorts"
        Me.cboPorts.Size = New System.Drawing.Size(108, 21)
        Me.cboPorts.Sorted = True
        Me.cboPorts.TabIndex = 3
        '
        'btnDownload
        '
        Me.btnDownload.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnDownload.Location = New System.Drawing.Point(200, 20)
        Me.btnDownload.Name = "btnDownload"
        Me.btnDownload.Size = New System.Drawing.Size(91, 37)
        Me.btnDownload.TabIndex = 1
        Me.btnDownload.Text = "&Download"
        Me.btnDownload.UseVisualStyleBackColor = False
        '
        'cmbBaudRate
        '
        Me.cmbBaudRate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBaudRate.FormattingEnabled = True
        Me.cmbBaudRate.Location = New System.Drawing.Point(73, 51)
        Me.cmbBaudRate.Name = "cmbBaudRate"
        Me.cmbBaudRate.Size = New System.Drawing.Size(59, 21)
        Me.cmbBaudRate.TabIndex = 6
        '
        'Serial1
        '
        Me.Serial1.ReadBufferSize = 6000
        Me.Serial1.ReadTimeout = 3000
        Me.Serial1.WriteBufferSize = 512
        Me.Serial1.WriteTimeout = 6000
        '
        'btnBrowseTemp
        '
        Me.btnBrowseTemp.Location = New System.Drawing.Point(206, 13)
        Me.btnBrowseTemp.Name = "btnBrowseTemp"
        Me.btnBrowseTemp.Size = New System.Drawing.Size(65, 22)
        Me.btnBrowseTemp.TabIndex = 11
        Me.btnBrowseTemp.Text = "Browse"
        Me.btnBrowseTemp.UseVisualStyleBackColor = True
        '
        'txtTempDir
        '
        Me.txtTempDir.Location = New System.Drawing.Point(6, 15)
        Me.txtTempDir.Name = "txtTempDir"
        Me.txtTempDir.Size = New System.Drawing.Size(194, 20)
        Me.txtTempDir.TabIndex = 10
        '
        'grpTempDir
        '
        Me.grpTempDir.Controls.Add(Me.txtTempDir)
        Me.grpTempDir.Controls.Add(Me.btnBrowseTemp)
        Me.grpTempDir.Location = New System.Drawing.Point(12, 98)
        Me.grpTempDir.Name = "grpTempDir"
        Me.grpTempDir.Size = New System.Drawing.Size(279, 42)
        Me.grpTempDir.TabIndex = 9
        Me.grpTempDir.TabStop = False
        Me.grpTempDir.Text = "Temp File Directory"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(12, 153)
        Me.ProgressBar1.MarqueeAnimationSpeed = 0
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ProgressBar1.Size = New System.Drawing.Size(279, 25)
        Me.ProgressBar1.Step = 5
        Me.ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ProgressBar1.TabIndex = 10
        '
        'Timer1
        '
        '
        'grpConnectionSettings
        '
        Me.grpConnectionSettings.Controls.Add(Me.lblBaudRateLabel)
        Me.grpConnectionSettings.Controls.Add(Me.cmbBaudRate)
        Me.grpConnectionSettings.Controls.Add(Me.cboPorts)
        Me.grpConnectionSettings.Controls.Add(Me.lblComPortLabel)
        Me.grpConnectionSettings.Location = New System.Drawing.Point(12, 12)
        Me.grpConnectionSettings.Name = "grpConnectionSettings"
        Me.grpConnectionSettings.Size = New System.Drawing.Size(182, 80)
        Me.grpConnectionSettings.TabIndex = 11
        Me.grpConnectionSettings.TabStop = False
        Me.grpConnectionSettings.Text = "Connection Settings"
        '
        'lblComPortLabel
        '
        Me.lblComPortLabel.AutoSize = True
        Me.lblComPortLabel.Location = New System.Drawing.Point(6, 27)
        Me.lblComPortLabel.Name = "lblComPortLabel"
        Me.lblComPortLabel.Size = New System.Drawing.Size(56, 13)
        Me.lblComPortLabel.TabIndex = 0
        Me.lblComPortLabel.Text = "COM Port:"
        '
        'lblBaudRateLabel
        '
        Me.lblBaudRateLabel.AutoSize = True
        Me.lblBaudRateLabel.Location = New System.Drawing.Point(6, 54)
        Me.lblBaudRateLabel.Name = "lblBaudRateLabel"
        Me.lblBaudRateLabel.Size = New System.Drawing.Size(61, 13)
        Me.lblBaudRateLabel.TabIndex = 7
        Me.lblBaudRateLabel.Text = "Baud Rate:"
        '
        'frmDownload
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(299, 185)
        Me.Controls.Add(Me.grpConnectionSettings)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.grpTempDir)
        Me.Controls.Add(Me.btnDownload)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDownload"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Download"
        Me.grpTempDir.ResumeLayout(False)
        Me.grpTempDir.PerformLayout()
        Me.grpConnectionSettings.ResumeLayout(False)
        Me.grpConnectionSettings.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cboPorts As System.Windows.Forms.ComboBox
    Friend WithEvents btnDownload As System.Windows.Forms.Button
    Friend WithEvents cmbBaudRate As System.Windows.Forms.ComboBox
    Friend WithEvents Serial1 As System.IO.Ports.SerialPort
    Friend WithEvents btnBrowseTemp As System.Windows.Forms.Button
    Friend WithEvents txtTempDir As System.Windows.Forms.TextBox
    Friend WithEvents grpTempDir As System.Windows.Forms.GroupBox
    Friend WithEvents FolderBrowser As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents grpConnectionSettings As System.Windows.Forms.GroupBox
    Friend WithEvents lblComPortLabel As System.Windows.Forms.Label
    Friend WithEvents lblBaudRateLabel As System.Windows.Forms.Label

End Class
