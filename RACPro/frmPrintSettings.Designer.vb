<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintSettings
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
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.grpPrintColumns = New System.Windows.Forms.GroupBox()
        Me.lstPrintColumns = New System.Windows.Forms.CheckedListBox()
        Me.grpDefaultMargins = New System.Windows.Forms.GroupBox()
        Me.lblMarginBottom = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.txtMarginBottom = New System.Windows.Forms.TextBox()
        Me.txtMarginRight = New System.Windows.Forms.TextBox()
        Me.lblMarginRight = New System.Windows.Forms.Label()
        Me.lblMarginTop = New System.Windows.Forms.Label()
        Me.txtmarginTop = New System.Windows.Forms.TextBox()
        Me.lblMarginLeft = New System.Windows.Forms.Label()
        Me.txtMarginLeft = New System.Windows.Forms.TextBox()
        Me.grpReportHeading = New System.Windows.Forms.GroupBox()
        Me.btnRestoreDefault = New System.Windows.Forms.Button()
        Me.rtfHeadings = New System.Windows.Forms.RichTextBox()
        Me.grpHeader = New System.Windows.Forms.GroupBox()
        Me.chkDistanceUnits = New System.Windows.Forms.CheckBox()
        Me.chkEndLocation = New System.Windows.Forms.CheckBox()
        Me.chkStartLocation = New System.Windows.Forms.CheckBox()
        Me.chkOther = New System.Windows.Forms.CheckBox()
        Me.chkStartTime = New System.Windows.Forms.CheckBox()
        Me.chkStartDate = New System.Windows.Forms.CheckBox()
        Me.chkSurveyName = New System.Windows.Forms.CheckBox()
        Me.btnPreview = New System.Windows.Forms.Button()
        Me.grpPrintColumns.SuspendLayout()
        Me.grpDefaultMargins.SuspendLayout()
        Me.grpReportHeading.SuspendLayout()
        Me.grpHeader.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnPrint
        '
        Me.btnPrint.Location = New System.Drawing.Point(176, 442)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(83, 33)
        Me.btnPrint.TabIndex = 5
        Me.btnPrint.Text = "Print"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(354, 442)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(83, 33)
        Me.btnClose.TabIndex = 6
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'grpPrintColumns
        '
        Me.grpPrintColumns.Controls.Add(Me.lstPrintColumns)
        Me.grpPrintColumns.Location = New System.Drawing.Point(232, 179)
        Me.grpPrintColumns.Name = "grpPrintColumns"
        Me.grpPrintColumns.Size = New System.Drawing.Size(205, 257)
        Me.grpPrintColumns.TabIndex = 4
        Me.grpPrintColumns.TabStop = False
        Me.grpPrintColumns.Text = "Print Columns"
        '
        'lstPrintColumns
        '
        Me.lstPrintColumns.CheckOnClick = True
        Me.lstPrintColumns.FormattingEnabled = True
        Me.lstPrintColumns.Location = New System.Drawing.Point(6, 19)
        Me.lstPrintColumns.Name = "lstPrintColumns"
        Me.lstPrintColumns.Size = New System.Drawing.Size(188, 229)
        Me.lstPrintColumns.TabIndex = 15
        '
        'grpDefaultMargins
        '
        Me.grpDefaultMargins.Controls.Add(Me.lblMarginBottom)
        Me.grpDefaultMargins.Controls.Add(Me.Button1)
        Me.grpDefaultMargins.Controls.Add(Me.txtMarginBottom)
        Me.grpDefaultMargins.Controls.Add(Me.txtMarginRight)
        Me.grpDefaultMargins.Controls.Add(Me.lblMarginRight)
        Me.grpDefaultMargins.Controls.Add(Me.lblMarginTop)
        Me.grpDefaultMargins.Controls.Add(Me.txtmarginTop)
        Me.grpDefaultMargins.Controls.Add(Me.lblMarginLeft)
        Me.grpDefaultMargins.Controls.Add(Me.txtMarginLeft)
        Me.grpDefaultMargins.Location = New System.Drawing.Point(12, 179)
        Me.grpDefaultMargins.Name = "grpDefaultMargins"
        Me.grpDefaultMargins.Size = New System.Drawing.Size(183, 107)
        Me.grpDefaultMargins.TabIndex = 2
        Me.grpDefaultMargins.TabStop = False
        Me.grpDefaultMargins.Text = "Default Margins(inches)"
        '
        'lblMarginBottom
        '
        Me.lblMarginBottom.AutoSize = True
        Me.lblMarginBottom.Location = New System.Drawing.Point(89, 52)
        Me.lblMarginBottom.Name = "lblMarginBottom"
        Me.lblMarginBottom.Size = New System.Drawing.Size(43, 13)
        Me.lblMarginBottom.TabIndex = 7
        Me.lblMarginBottom.Text = "Bottom:"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(86, 75)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(91, 25)
        Me.Button1.TabIndex = 6
        Me.Button1.Text = "Use Defaults"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'txtMarginBottom
        '
        Me.txtMarginBottom.Location = New System.Drawing.Point(138, 49)
        Me.txtMarginBottom.Name = "txtMarginBottom"
        Me.txtMarginBottom.Size = New System.Drawing.Size(30, 20)
        Me.txtMarginBottom.TabIndex = 5
        Me.txtMarginBottom.Text = "0.00"
        Me.txtMarginBottom.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtMarginRight
        '
        Me.txtMarginRight.Location = New System.Drawing.Point(138, 23)
        Me.txtMarginRight.Name = "txtMarginRight"
        Me.txtMarginRight.Size = New System.Drawing.Size(30, 20)
        Me.txtMarginRight.TabIndex = 3
        Me.txtMarginRight.Text = "0.00"
        Me.txtMarginRight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblMarginRight
        '
        Me.lblMarginRight.AutoSize = True
        Me.lblMarginRight.Location = New System.Drawing.Point(89, 26)
        Me.lblMarginRight.Name = "lblMarginRight"
        Me.lblMarginRight.Size = New System.Drawing.Size(35, 13)
        Me.lblMarginRight.TabIndex = 5
        Me.lblMarginRight.Text = "Right:"
        '
        'lblMarginTop
        '
        Me.lblMarginTop.AutoSize = True
        Me.lblMarginTop.Location = New System.Drawing.Point(7, 52)
        Me.lblMarginTop.Name = "lblMarginTop"
        Me.lblMarginTop.Size = New System.Drawing.Size(29, 13)
        Me.lblMarginTop.TabIndex = 3
        Me.lblMarginTop.Text = "Top:"
        '
        'txtmarginTop
        '
        Me.txtmarginTop.Location = New System.Drawing.Point(42, 49)
        Me.txtmarginTop.Name = "txtmarginTop"
        Me.txtmarginTop.Size = New System.Drawing.Size(30, 20)
        Me.txtmarginTop.TabIndex = 4
        Me.txtmarginTop.Text = "0.00"
        Me.txtmarginTop.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblMarginLeft
        '
        Me.lblMarginLeft.AutoSize = True
        Me.lblMarginLeft.Location = New System.Drawing.Point(7, 26)
        Me.lblMarginLeft.Name = "lblMarginLeft"
        Me.lblMarginLeft.Size = New System.Drawing.Size(28, 13)
        Me.lblMarginLeft.TabIndex = 1
        Me.lblMarginLeft.Text = "Left:"
        '
        'txtMarginLeft
        '
        Me.txtMarginLeft.Location = New System.Drawing.Point(42, 23)
        Me.txtMarginLeft.Name = "txtMarginLeft"
        Me.txtMarginLeft.Size = New System.Drawing.Size(30, 20)
        Me.txtMarginLeft.TabIndex = 2
        Me.txtMarginLeft.Text = "0.00"
        Me.txtMarginLeft.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'grpReportHeading
        '
        Me.grpReportHeading.Controls.Add(Me.btnRestoreDefault)
        Me.grpReportHeading.Controls.Add(Me.rtfHeadings)
        Me.grpReportHeading.Location = New System.Drawing.Point(12, 12)
        Me.grpReportHeading.Name = "grpReportHeading"
        Me.grpReportHeading.Size = New System.Drawing.Size(394, 161)
        Me.grpReportHeading.TabIndex = 0
        Me.grpReportHeading.TabStop = False
        Me.grpReportHeading.Text = "Report Heading"
        '
        'btnRestoreDefault
        '
        Me.btnRestoreDefault.Location = New System.Drawing.Point(295, 126)
        Me.btnRestoreDefault.Name = "btnRestoreDefault"
        Me.btnRestoreDefault.Size = New System.Drawing.Size(93, 29)
        Me.btnRestoreDefault.TabIndex = 1
        Me.btnRestoreDefault.Text = "Restore Default"
        Me.btnRestoreDefault.UseVisualStyleBackColor = True
        '
        'rtfHeadings
        '
        Me.rtfHeadings.DetectUrls = False
        Me.rtfHeadings.Location = New System.Drawing.Point(6, 19)
        Me.rtfHeadings.Name = "rtfHeadings"
        Me.rtfHeadings.Size = New System.Drawing.Size(382, 101)
        Me.rtfHeadings.TabIndex = 0
        Me.rtfHeadings.Text = ""
        '
        'grpHeader
        '
        Me.grpHeader.Controls.Add(Me.chkDistanceUnits)
        Me.grpHeader.Controls.Add(Me.chkEndLocation)
        Me.grpHeader.Controls.Add(Me.chkStartLocation)
        Me.grpHeader.Controls.Add(Me.chkOther)
        Me.grpHeader.Controls.Add(Me.chkStartTime)
        Me.grpHeader.Controls.Add(Me.chkStartDate)
        Me.grpHeader.Controls.Add(Me.chkSurveyName)
        Me.grpHeader.Location = New System.Drawing.Point(12, 292)
        Me.grpHeader.Name = "grpHeader"
        Me.grpHeader.Size = New System.Drawing.Size(147, 185)
        Me.grpHeader.TabIndex = 3
        Me.grpHeader.TabStop = False
        Me.grpHeader.Text = "Header"
        '
        'chkDistanceUnits
        '
        Me.chkDistanceUnits.AutoSize = True
        Me.chkDistanceUnits.Checked = True
        Me.chkDistanceUnits.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDistanceUnits.Location = New System.Drawing.Point(11, 133)
        Me.chkDistanceUnits.Name = "chkDistanceUnits"
        Me.chkDistanceUnits.Size = New System.Drawing.Size(131, 17)
        Me.chkDistanceUnits.TabIndex = 13
        Me.chkDistanceUnits.Text = "Distance/Speed Units"
        Me.chkDistanceUnits.UseVisualStyleBackColor = True
        '
        'chkEndLocation
        '
        Me.chkEndLocation.AutoSize = True
        Me.chkEndLocation.Checked = True
        Me.chkEndLocation.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkEndLocation.Location = New System.Drawing.Point(11, 114)
        Me.chkEndLocation.Name = "chkEndLocation"
        Me.chkEndLocation.Size = New System.Drawing.Size(89, 17)
        Me.chkEndLocation.TabIndex = 12
        Me.chkEndLocation.Text = "End Location"
        Me.chkEndLocation.UseVisualStyleBackColor = True
        '
        'chkStartLocation
        '
        Me.chkStartLocation.AutoSize = True
        Me.chkStartLocation.Checked = True
        Me.chkStartLocation.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkStartLocation.Location = New System.Drawing.Point(11, 95)
        Me.chkStartLocation.Name = "chkStartLocation"
        Me.chkStartLocation.Size = New System.Drawing.Size(92, 17)
        Me.chkStartLocation.TabIndex = 11
        Me.chkStartLocation.Text = "Start Location"
        Me.chkStartLocation.UseVisualStyleBackColor = True
        '
        'chkOther
        '
        Me.chkOther.AutoSize = True
        Me.chkOther.Checked = True
        Me.chkOther.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkOther.Location = New System.Drawing.Point(11, 76)
        Me.chkOther.Name = "chkOther"
        Me.chkOther.Size = New System.Drawing.Size(62, 17)
        Me.chkOther.TabIndex = 10
        Me.chkOther.Text = """Other"""
        Me.chkOther.UseVisualStyleBackColor = True
        '
        'chkStartTime
        '
        Me.chkStartTime.AutoSize = True
        Me.chkStartTime.Checked = True
        Me.chkStartTime.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkStartTime.Location = New System.Drawing.Point(11, 57)
        Me.chkStartTime.Name = "chkStartTime"
        Me.chkStartTime.Size = New System.Drawing.Size(74, 17)
        Me.chkStartTime.TabIndex = 9
        Me.chkStartTime.Text = "Start Time"
        Me.chkStartTime.UseVisualStyleBackColor = True
        '
        'chkStartDate
        '
        Me.chkStartDate.AutoSize = True
        Me.chkStartDate.Checked = True
        Me.chkStartDate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkStartDate.Location = New System.Drawing.Point(11, 38)
        Me.chkStartDate.Name = "chkStartDate"
        Me.chkStartDate.Size = New System.Drawing.Size(74, 17)
        Me.chkStartDate.TabIndex = 8
        Me.chkStartDate.Text = "Start Date"
        Me.chkStartDate.UseVisualStyleBackColor = True
        '
        'chkSurveyName
        '
        Me.chkSurveyName.AutoSize = True
        Me.chkSurveyName.Checked = True
        Me.chkSurveyName.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSurveyName.Location = New System.Drawing.Point(11, 19)
        Me.chkSurveyName.Name = "chkSurveyName"
        Me.chkSurveyName.Size = New System.Drawing.Size(90, 17)
        Me.chkSurveyName.TabIndex = 7
        Me.chkSurveyName.Text = "Survey Name"
        Me.chkSurveyName.UseVisualStyleBackColor = True
        '
        'btnPreview
        '
        Me.btnPreview.Location = New System.Drawing.Point(265, 442)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(83, 33)
        Me.btnPreview.TabIndex = 15
        Me.btnPreview.Text = "Preview"
        Me.btnPreview.UseVisualStyleBackColor = True
        '
        'frmPrintSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(449, 486)
        Me.Controls.Add(Me.btnPreview)
        Me.Controls.Add(Me.grpHeader)
        Me.Controls.Add(Me.grpReportHeading)
        Me.Controls.Add(Me.grpDefaultMargins)
        Me.Controls.Add(Me.grpPrintColumns)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnPrint)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPrintSettings"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Print Settings"
        Me.grpPrintColumns.ResumeLayout(False)
        Me.grpDefaultMargins.ResumeLayout(False)
        Me.grpDefaultMargins.PerformLayout()
        Me.grpReportHeading.ResumeLayout(False)
        Me.grpHeader.ResumeLayout(False)
        Me.grpHeader.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents grpPrintColumns As System.Windows.Forms.GroupBox
    Friend WithEvents lstPrintColumns As System.Windows.Forms.CheckedListBox
    Friend WithEvents grpDefaultMargins As System.Windows.Forms.GroupBox
    Friend WithEvents lblMarginBottom As System.Windows.Forms.Label
    Friend WithEvents txtMarginBottom As System.Windows.Forms.TextBox
    Friend WithEvents txtMarginRight As System.Windows.Forms.TextBox
    Friend WithEvents lblMarginRight As System.Windows.Forms.Label
    Friend WithEvents lblMarginTop As System.Windows.Forms.Label
    Friend WithEvents txtmarginTop As System.Windows.Forms.TextBox
    Friend WithEvents lblMarginLeft As System.Windows.Forms.Label
    Friend WithEvents txtMarginLeft As System.Windows.Forms.TextBox
    Friend WithEvents grpReportHeading As System.Windows.Forms.GroupBox
    Friend WithEvents rtfHeadings As System.Windows.Forms.RichTextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents grpHeader As System.Windows.Forms.GroupBox
    Friend WithEvents chkSurveyName As System.Windows.Forms.CheckBox
    Friend WithEvents chkOther As System.Windows.Forms.CheckBox
    Friend WithEvents chkStartTime As System.Windows.Forms.CheckBox
    Friend WithEvents chkStartDate As System.Windows.Forms.CheckBox
    Friend WithEvents chkDistanceUnits As System.Windows.Forms.CheckBox
    Friend WithEvents chkEndLocation As System.Windows.Forms.CheckBox
    Friend WithEvents chkStartLocation As System.Windows.Forms.CheckBox
    Friend WithEvents btnRestoreDefault As System.Windows.Forms.Button
    Friend WithEvents btnPreview As Button
End Class
