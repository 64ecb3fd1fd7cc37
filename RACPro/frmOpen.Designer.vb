<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOpen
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
        Me.dgvFiles = New System.Windows.Forms.DataGridView()
        Me.ShellTreeView1 = New Jam.Shell.ShellTreeView()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.lblDirLabel = New System.Windows.Forms.Label()
        Me.lblDir = New System.Windows.Forms.LinkLabel()
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.grpMerge = New System.Windows.Forms.GroupBox()
        Me.dgvMerge = New System.Windows.Forms.DataGridView()
        Me.chkOpenSourceFiles = New System.Windows.Forms.CheckBox()
        Me.btnExport = New C1.Win.C1Input.C1SplitButton()
        Me.drpDwnExportAccessWithTracking = New C1.Win.C1Input.DropDownItem()
        Me.drpDwnExportAccessWithoutTracking = New C1.Win.C1Input.DropDownItem()
        Me.drpDwnExportExcelWithTracking = New C1.Win.C1Input.DropDownItem()
        Me.drpDwnExportExcelWithoutTracking = New C1.Win.C1Input.DropDownItem()
        Me.btnSelect = New System.Windows.Forms.Button()
        Me.cboSelectFileType = New System.Windows.Forms.ComboBox()
        Me.btnOpenOrMerge = New System.Windows.Forms.Button()
        CType(Me.dgvFiles, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ShellTreeView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpMerge.SuspendLayout()
        CType(Me.dgvMerge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnExport, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvFiles
        '
        Me.dgvFiles.AllowUserToAddRows = False
        Me.dgvFiles.AllowUserToDeleteRows = False
        Me.dgvFiles.AllowUserToOrderColumns = True
        Me.dgvFiles.AllowUserToResizeRows = False
        Me.dgvFiles.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvFiles.Location = New System.Drawing.Point(269, 12)
        Me.dgvFiles.Name = "dgvFiles"
        Me.dgvFiles.ReadOnly = True
        Me.dgvFiles.RowHeadersVisible = False
        Me.dgvFiles.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvFiles.ShowEditingIcon = False
        Me.dgvFiles.Size = New System.Drawing.Size(720, 494)
        Me.dgvFiles.TabIndex = 0
        '
        'ShellTreeView1
        '
        Me.ShellTreeView1.AllowDrag = False
        Me.ShellTreeView1.AllowDrop = False
        Me.ShellTreeView1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ShellTreeView1.Indent = 19
        Me.ShellTreeView1.ItemHeight = 26
        Me.ShellTreeView1.LabelEdit = False
        Me.ShellTreeView1.Location = New System.Drawing.Point(12, 12)
        Me.ShellTreeView1.Name = "ShellTreeView1"
        Me.ShellTreeView1.NoFillOnStartup = True
        Me.ShellTreeView1.RootedAt = CType(255, Jam.Shell.ShellFolder)
        Me.ShellTreeView1.RootedAtFileSystemFolder = ""
        Me.ShellTreeView1.SelectedPath = ""
        Me.ShellTreeView1.ShellContextMenu = False
        Me.ShellTreeView1.ShellDragDrop = False
        Me.ShellTreeView1.ShowColorCompressed = System.Drawing.Color.Empty
        Me.ShellTreeView1.ShowColorEncrypted = System.Drawing.Color.Empty
        Me.ShellTreeView1.ShowContextMenu = False
        Me.ShellTreeView1.ShowRecycleBin = False
        Me.ShellTreeView1.ShowRootLines = True
        Me.ShellTreeView1.Size = New System.Drawing.Size(250, 494)
        Me.ShellTreeView1.SpecialFolder = CType(255, Jam.Shell.ShellFolder)
        Me.ShellTreeView1.TabIndex = 16
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(902, 512)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(87, 25)
        Me.btnClose.TabIndex = 3
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'lblDirLabel
        '
        Me.lblDirLabel.AutoSize = True
        Me.lblDirLabel.Location = New System.Drawing.Point(269, 516)
        Me.lblDirLabel.Name = "lblDirLabel"
        Me.lblDirLabel.Size = New System.Drawing.Size(32, 13)
        Me.lblDirLabel.TabIndex = 5
        Me.lblDirLabel.Text = "Path:"
        '
        'lblDir
        '
        Me.lblDir.BackColor = System.Drawing.SystemColors.Control
        Me.lblDir.Location = New System.Drawing.Point(299, 516)
        Me.lblDir.Name = "lblDir"
        Me.lblDir.Size = New System.Drawing.Size(392, 13)
        Me.lblDir.TabIndex = 6
        Me.lblDir.TabStop = True
        Me.lblDir.Text = "LinkLabel1"
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem2})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.Text = "Set as default &Data directory"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 1
        Me.MenuItem2.Text = "Set as default &Schemes directory"
        '
        'grpMerge
        '
        Me.grpMerge.Controls.Add(Me.dgvMerge)
        Me.grpMerge.Location = New System.Drawing.Point(268, 384)
        Me.grpMerge.Name = "grpMerge"
        Me.grpMerge.Size = New System.Drawing.Size(720, 122)
        Me.grpMerge.TabIndex = 9
        Me.grpMerge.TabStop = False
        Me.grpMerge.Text = "Files to Merge"
        Me.grpMerge.Visible = False
        '
        'dgvMerge
        '
        Me.dgvMerge.AllowUserToAddRows = False
        Me.dgvMerge.AllowUserToDeleteRows = False
        Me.dgvMerge.AllowUserToOrderColumns = True
        Me.dgvMerge.AllowUserToResizeRows = False
        Me.dgvMerge.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvMerge.Location = New System.Drawing.Point(6, 19)
        Me.dgvMerge.Name = "dgvMerge"
        Me.dgvMerge.ReadOnly = True
        Me.dgvMerge.RowHeadersVisible = False
        Me.dgvMerge.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvMerge.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvMerge.ShowEditingIcon = False
        Me.dgvMerge.Size = New System.Drawing.Size(708, 101)
        Me.dgvMerge.TabIndex = 1
        '
        'chkOpenSourceFiles
        '
        Me.chkOpenSourceFiles.AutoSize = True
        Me.chkOpenSourceFiles.Location = New System.Drawing.Point(597, 517)
        Me.chkOpenSourceFiles.Name = "chkOpenSourceFiles"
        Me.chkOpenSourceFiles.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkOpenSourceFiles.Size = New System.Drawing.Size(113, 17)
        Me.chkOpenSourceFiles.TabIndex = 12
        Me.chkOpenSourceFiles.Text = "Open Source Files"
        Me.chkOpenSourceFiles.UseVisualStyleBackColor = True
        Me.chkOpenSourceFiles.Visible = False
        '
        'btnExport
        '
        Me.btnExport.Enabled = False
        Me.btnExport.Items.Add(Me.drpDwnExportAccessWithTracking)
        Me.btnExport.Items.Add(Me.drpDwnExportAccessWithoutTracking)
        Me.btnExport.Items.Add(Me.drpDwnExportExcelWithTracking)
        Me.btnExport.Items.Add(Me.drpDwnExportExcelWithoutTracking)
        Me.btnExport.Location = New System.Drawing.Point(716, 512)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(87, 25)
        Me.btnExport.TabIndex = 2
        Me.btnExport.Text = "&Export"
        Me.btnExport.UseVisualStyleBackColor = True
        '
        'drpDwnExportAccessWithTracking
        '
        Me.drpDwnExportAccessWithTracking.Text = "Access with Tracking"
        '
        'drpDwnExportAccessWithoutTracking
        '
        Me.drpDwnExportAccessWithoutTracking.Text = "Access without Tracking"
        '
        'drpDwnExportExcelWithTracking
        '
        Me.drpDwnExportExcelWithTracking.Text = "Excel with Tracking"
        '
        'drpDwnExportExcelWithoutTracking
        '
        Me.drpDwnExportExcelWithoutTracking.Text = "Excel without Tracking"
        '
        'btnSelect
        '
        Me.btnSelect.Location = New System.Drawing.Point(504, 510)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.Size = New System.Drawing.Size(87, 25)
        Me.btnSelect.TabIndex = 14
        Me.btnSelect.Text = "&Select"
        Me.btnSelect.UseVisualStyleBackColor = True
        Me.btnSelect.Visible = False
        '
        'cboSelectFileType
        '
        Me.cboSelectFileType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSelectFileType.FormattingEnabled = True
        Me.cboSelectFileType.Location = New System.Drawing.Point(12, 512)
        Me.cboSelectFileType.Name = "cboSelectFileType"
        Me.cboSelectFileType.Size = New System.Drawing.Size(250, 21)
        Me.cboSelectFileType.TabIndex = 15
        '
        'btnOpenOrMerge
        '
        Me.btnOpenOrMerge.Location = New System.Drawing.Point(809, 512)
        Me.btnOpenOrMerge.Name = "btnOpenOrMerge"
        Me.btnOpenOrMerge.Size = New System.Drawing.Size(87, 25)
        Me.btnOpenOrMerge.TabIndex = 16
        Me.btnOpenOrMerge.Text = "&Open"
        Me.btnOpenOrMerge.UseVisualStyleBackColor = True
        '
        'frmOpen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1001, 543)
        Me.Controls.Add(Me.ShellTreeView1)
        Me.Controls.Add(Me.btnOpenOrMerge)
        Me.Controls.Add(Me.cboSelectFileType)
        Me.Controls.Add(Me.btnSelect)
        Me.Controls.Add(Me.btnExport)
        Me.Controls.Add(Me.chkOpenSourceFiles)
        Me.Controls.Add(Me.grpMerge)
        Me.Controls.Add(Me.lblDir)
        Me.Controls.Add(Me.lblDirLabel)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.dgvFiles)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOpen"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Open"
        CType(Me.dgvFiles, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ShellTreeView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpMerge.ResumeLayout(False)
        CType(Me.dgvMerge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnExport, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvFiles As System.Windows.Forms.DataGridView
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents lblDirLabel As System.Windows.Forms.Label
    Friend WithEvents lblDir As System.Windows.Forms.LinkLabel
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents grpMerge As System.Windows.Forms.GroupBox
    Friend WithEvents dgvMerge As System.Windows.Forms.DataGridView
    Friend WithEvents chkOpenSourceFiles As System.Windows.Forms.CheckBox
    Friend WithEvents btnExport As C1.Win.C1Input.C1SplitButton
    Friend WithEvents drpDwnExportAccessWithoutTracking As C1.Win.C1Input.DropDownItem
    Friend WithEvents drpDwnExportExcelWithoutTracking As C1.Win.C1Input.DropDownItem
    Friend WithEvents btnSelect As System.Windows.Forms.Button
    Friend WithEvents drpDwnExportExcelWithTracking As C1.Win.C1Input.DropDownItem
    Friend WithEvents drpDwnExportAccessWithTracking As C1.Win.C1Input.DropDownItem
    Friend WithEvents cboSelectFileType As System.Windows.Forms.ComboBox
    Friend WithEvents ShellTreeView1 As Jam.Shell.ShellTreeView
    Friend WithEvents btnOpenOrMerge As System.Windows.Forms.Button
End Class
