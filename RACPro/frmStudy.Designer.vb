Partial Class frmStudy
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStudy))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AccessToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExcelToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CloseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.EditToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.UndoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.MapItToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FormatToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UnitsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FeetMPHToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MilesMPHToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.KilometersKPHToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FeetFeetPerSecondToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GPSFormatToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DecimalDegreesToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DegreesDecimalMinutesToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DegreesMinutesSecondsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TestToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AccessToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExcelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.TestingMDIMergeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditHeaderToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UnitsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GPSFormatToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GPSMapToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TESTINGToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HideColsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowColsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveFileDialog = New System.Windows.Forms.SaveFileDialog()
        Me.rightClickMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ViewGPSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.grpDataEditor = New System.Windows.Forms.GroupBox()
        Me.btnClearAll = New C1.Win.C1Input.C1SplitButton()
        Me.drpDwnClearAll = New C1.Win.C1Input.DropDownItem()
        Me.drpDwnClearTrackingEvents = New C1.Win.C1Input.DropDownItem()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnInsert = New System.Windows.Forms.Button()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnClearAll3 = New System.Windows.Forms.Button()
        Me.grpFileInfo = New System.Windows.Forms.GroupBox()
        Me.txtOther = New System.Windows.Forms.TextBox()
        Me.lblOther = New System.Windows.Forms.Label()
        Me.dtTime = New System.Windows.Forms.DateTimePicker()
        Me.dtDate = New System.Windows.Forms.DateTimePicker()
        Me.txtEndLocation = New System.Windows.Forms.TextBox()
        Me.txtStartLocation = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.lblEndLocation = New System.Windows.Forms.Label()
        Me.lblStartLocation = New System.Windows.Forms.Label()
        Me.txtNotes = New System.Windows.Forms.TextBox()
        Me.txtSurveyName = New System.Windows.Forms.TextBox()
        Me.lblNotes = New System.Windows.Forms.Label()
        Me.lblSurveyName = New System.Windows.Forms.Label()
        Me.lblStartTime = New System.Windows.Forms.Label()
        Me.lblStartDate = New System.Windows.Forms.Label()
        Me.grpMapping = New System.Windows.Forms.GroupBox()
        Me.btnMapIt = New C1.Win.C1Input.C1SplitButton()
        Me.drpDwnGoogleMaps = New C1.Win.C1Input.DropDownItem()
        Me.drpDwnGoogleEarth = New C1.Win.C1Input.DropDownItem()
        Me.dgvStudy = New System.Windows.Forms.DataGridView()
        Me.chkShowGPSEvents = New System.Windows.Forms.CheckBox()
        Me.grpSchemes = New System.Windows.Forms.GroupBox()
        Me.cmbSchemes = New System.Windows.Forms.ComboBox()
        Me.grpRealTime = New System.Windows.Forms.GroupBox()
        Me.btnRtMarkEvent = New System.Windows.Forms.Button()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.txtEventComments = New System.Windows.Forms.TextBox()
        Me.grpRACdata = New System.Windows.Forms.GroupBox()
        Me.lblRTSpeedUnits = New System.Windows.Forms.Label()
        Me.lblRTDistanceUnits = New System.Windows.Forms.Label()
        Me.lblCurrentDistance = New System.Windows.Forms.Label()
        Me.btnRtClearDistance = New System.Windows.Forms.Button()
        Me.txtCurrentDistance = New System.Windows.Forms.TextBox()
        Me.lblSpeed = New System.Windows.Forms.Label()
        Me.txtSpeed = New System.Windows.Forms.TextBox()
        Me.grpGPSdata = New System.Windows.Forms.GroupBox()
        Me.lblFix = New System.Windows.Forms.Label()
        Me.txtFix = New System.Windows.Forms.TextBox()
        Me.lblHDOP = New System.Windows.Forms.Label()
        Me.txtHDOP = New System.Windows.Forms.TextBox()
        Me.lblLongitude = New System.Windows.Forms.Label()
        Me.txtLongitude = New System.Windows.Forms.TextBox()
        Me.lblLatitude = New System.Windows.Forms.Label()
        Me.txtLatitude = New System.Windows.Forms.TextBox()
        Me.lblTime = New System.Windows.Forms.Label()
        Me.txtTime = New System.Windows.Forms.TextBox()
        Me.lblEventComments = New System.Windows.Forms.Label()
        Me.lblEventCode = New System.Windows.Forms.Label()
        Me.txtEventCode = New System.Windows.Forms.TextBox()
        Me.grpDefine0Event = New System.Windows.Forms.GroupBox()
        Me.cmbDefine0Event = New System.Windows.Forms.ComboBox()
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.PrintToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.tmrAutoSave = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.grpUnits = New System.Windows.Forms.GroupBox()
        Me.cmbUnits = New System.Windows.Forms.ComboBox()
        Me.grpGPS = New System.Windows.Forms.GroupBox()
        Me.cmbGPS = New System.Windows.Forms.ComboBox()
        Me.showHideColumns = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EventToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EventCodeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EventDescriptionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CommentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IntervalDistanceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TotalDistanceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DMIClockToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ElapsedTimeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SpeedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LatitudeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LongitudeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HDOPToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FixToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SatsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmrSerialTimeoutCheck = New System.Windows.Forms.Timer(Me.components)
        Me.Serial1 = New System.IO.Ports.SerialPort(Me.components)
        Me.btnStop = New System.Windows.Forms.Button()
        Me.btnStartPause = New System.Windows.Forms.Button()
        Me.grpCommPort = New System.Windows.Forms.GroupBox()
        Me.btnRefreshPorts = New System.Windows.Forms.Button()
        Me.cmbPorts = New System.Windows.Forms.ComboBox()
        Me.grpSensorType = New System.Windows.Forms.GroupBox()
        Me.rdoWithoutGPS = New System.Windows.Forms.RadioButton()
        Me.rdoWithGPS = New System.Windows.Forms.RadioButton()
        Me.pnlRealTimeControls = New System.Windows.Forms.Panel()
        Me.MenuStrip1.SuspendLayout()
        Me.rightClickMenu.SuspendLayout()
        Me.grpDataEditor.SuspendLayout()
        CType(Me.btnClearAll, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpFileInfo.SuspendLayout()
        Me.grpMapping.SuspendLayout()
        CType(Me.btnMapIt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvStudy, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpSchemes.SuspendLayout()
        Me.grpRealTime.SuspendLayout()
        Me.grpRACdata.SuspendLayout()
        Me.grpGPSdata.SuspendLayout()
        Me.grpDefine0Event.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        Me.grpUnits.SuspendLayout()
        Me.grpGPS.SuspendLayout()
        Me.showHideColumns.SuspendLayout()
        Me.grpCommPort.SuspendLayout()
        Me.grpSensorType.SuspendLayout()
        Me.pnlRealTimeControls.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem1, Me.EditToolStripMenuItem1, Me.ViewToolStripMenuItem1, Me.FormatToolStripMenuItem, Me.TestToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1146, 24)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        Me.MenuStrip1.Visible = False
        '
        'FileToolStripMenuItem1
        '
        Me.FileToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExportToolStripMenuItem1, Me.SaveToolStripMenuItem1, Me.SaveAsToolStripMenuItem1, Me.PrintToolStripMenuItem1, Me.CloseToolStripMenuItem, Me.ToolStripSeparator8, Me.ToolStripSeparator5})
        Me.FileToolStripMenuItem1.MergeAction = System.Windows.Forms.MergeAction.MatchOnly
        Me.FileToolStripMenuItem1.Name = "FileToolStripMenuItem1"
        Me.FileToolStripMenuItem1.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem1.Text = "&File"
        '
        'ExportToolStripMenuItem1
        '
        Me.ExportToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AccessToolStripMenuItem1, Me.ExcelToolStripMenuItem1})
        Me.ExportToolStripMenuItem1.MergeAction = System.Windows.Forms.MergeAction.Replace
        Me.ExportToolStripMenuItem1.Name = "ExportToolStripMenuItem1"
        Me.ExportToolStripMenuItem1.Size = New System.Drawing.Size(148, 22)
        Me.ExportToolStripMenuItem1.Text = "E&xport"
        '
        'AccessToolStripMenuItem1
        '
        Me.AccessToolStripMenuItem1.Name = "AccessToolStripMenuItem1"
        Me.AccessToolStripMenuItem1.Size = New System.Drawing.Size(110, 22)
        Me.AccessToolStripMenuItem1.Text = "Access"
        '
        'ExcelToolStripMenuItem1
        '
        Me.ExcelToolStripMenuItem1.Name = "ExcelToolStripMenuItem1"
        Me.ExcelToolStripMenuItem1.Size = New System.Drawing.Size(110, 22)
        Me.ExcelToolStripMenuItem1.Text = "Excel"
        '
        'SaveToolStripMenuItem1
        '
        Me.SaveToolStripMenuItem1.MergeAction = System.Windows.Forms.MergeAction.Replace
        Me.SaveToolStripMenuItem1.Name = "SaveToolStripMenuItem1"
        Me.SaveToolStripMenuItem1.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveToolStripMenuItem1.Size = New System.Drawing.Size(148, 22)
        Me.SaveToolStripMenuItem1.Text = "&Save"
        '
        'SaveAsToolStripMenuItem1
        '
        Me.SaveAsToolStripMenuItem1.MergeAction = System.Windows.Forms.MergeAction.Replace
        Me.SaveAsToolStripMenuItem1.Name = "SaveAsToolStripMenuItem1"
        Me.SaveAsToolStripMenuItem1.Size = New System.Drawing.Size(148, 22)
        Me.SaveAsToolStripMenuItem1.Text = "S&ave as..."
        '
        'PrintToolStripMenuItem1
        '
        Me.PrintToolStripMenuItem1.MergeAction = System.Windows.Forms.MergeAction.Replace
        Me.PrintToolStripMenuItem1.Name = "PrintToolStripMenuItem1"
        Me.PrintToolStripMenuItem1.Size = New System.Drawing.Size(148, 22)
        Me.PrintToolStripMenuItem1.Text = "&Print..."
        '
        'CloseToolStripMenuItem
        '
        Me.CloseToolStripMenuItem.MergeAction = System.Windows.Forms.MergeAction.Replace
        Me.CloseToolStripMenuItem.Name = "CloseToolStripMenuItem"
        Me.CloseToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.W), System.Windows.Forms.Keys)
        Me.CloseToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.CloseToolStripMenuItem.Text = "&Close"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.ToolStripSeparator8.MergeIndex = 6
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(145, 6)
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.ToolStripSeparator5.MergeIndex = 9
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(145, 6)
        '
        'EditToolStripMenuItem1
        '
        Me.EditToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UndoToolStripMenuItem})
        Me.EditToolStripMenuItem1.MergeAction = System.Windows.Forms.MergeAction.MatchOnly
        Me.EditToolStripMenuItem1.Name = "EditToolStripMenuItem1"
        Me.EditToolStripMenuItem1.Size = New System.Drawing.Size(39, 20)
        Me.EditToolStripMenuItem1.Text = "&Edit"
        Me.EditToolStripMenuItem1.Visible = False
        '
        'UndoToolStripMenuItem
        '
        Me.UndoToolStripMenuItem.MergeAction = System.Windows.Forms.MergeAction.Replace
        Me.UndoToolStripMenuItem.Name = "UndoToolStripMenuItem"
        Me.UndoToolStripMenuItem.Size = New System.Drawing.Size(103, 22)
        Me.UndoToolStripMenuItem.Text = "&Undo"
        Me.UndoToolStripMenuItem.Visible = False
        '
        'ViewToolStripMenuItem1
        '
        Me.ViewToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator6, Me.MapItToolStripMenuItem1})
        Me.ViewToolStripMenuItem1.MergeAction = System.Windows.Forms.MergeAction.MatchOnly
        Me.ViewToolStripMenuItem1.Name = "ViewToolStripMenuItem1"
        Me.ViewToolStripMenuItem1.Size = New System.Drawing.Size(44, 20)
        Me.ViewToolStripMenuItem1.Text = "&View"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.ToolStripSeparator6.MergeIndex = 1
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(105, 6)
        '
        'MapItToolStripMenuItem1
        '
        Me.MapItToolStripMenuItem1.MergeAction = System.Windows.Forms.MergeAction.Replace
        Me.MapItToolStripMenuItem1.Name = "MapItToolStripMenuItem1"
        Me.MapItToolStripMenuItem1.Size = New System.Drawing.Size(108, 22)
        Me.MapItToolStripMenuItem1.Text = "Map It"
        '
        'FormatToolStripMenuItem
        '
        Me.FormatToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UnitsToolStripMenuItem1, Me.GPSFormatToolStripMenuItem1})
        Me.FormatToolStripMenuItem.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.FormatToolStripMenuItem.MergeIndex = 3
        Me.FormatToolStripMenuItem.Name = "FormatToolStripMenuItem"
        Me.FormatToolStripMenuItem.Size = New System.Drawing.Size(57, 20)
        Me.FormatToolStripMenuItem.Text = "F&ormat"
        '
        'UnitsToolStripMenuItem1
        '
        Me.UnitsToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FeetMPHToolStripMenuItem1, Me.MilesMPHToolStripMenuItem1, Me.KilometersKPHToolStripMenuItem1, Me.FeetFeetPerSecondToolStripMenuItem1})
        Me.UnitsToolStripMenuItem1.MergeAction = System.Windows.Forms.MergeAction.Replace
        Me.UnitsToolStripMenuItem1.Name = "UnitsToolStripMenuItem1"
        Me.UnitsToolStripMenuItem1.Size = New System.Drawing.Size(136, 22)
        Me.UnitsToolStripMenuItem1.Text = "&Units"
        '
        'FeetMPHToolStripMenuItem1
        '
        Me.FeetMPHToolStripMenuItem1.Name = "FeetMPHToolStripMenuItem1"
        Me.FeetMPHToolStripMenuItem1.Size = New System.Drawing.Size(191, 22)
        Me.FeetMPHToolStripMenuItem1.Text = "Feet - MPH"
        '
        'MilesMPHToolStripMenuItem1
        '
        Me.MilesMPHToolStripMenuItem1.Name = "MilesMPHToolStripMenuItem1"
        Me.MilesMPHToolStripMenuItem1.Size = New System.Drawing.Size(191, 22)
        Me.MilesMPHToolStripMenuItem1.Text = "Miles - MPH"
        '
        'KilometersKPHToolStripMenuItem1
        '
        Me.KilometersKPHToolStripMenuItem1.Name = "KilometersKPHToolStripMenuItem1"
        Me.KilometersKPHToolStripMenuItem1.Size = New System.Drawing.Size(191, 22)
        Me.KilometersKPHToolStripMenuItem1.Text = "Kilometers - KPH"
        '
        'FeetFeetPerSecondToolStripMenuItem1
        '
        Me.FeetFeetPerSecondToolStripMenuItem1.Name = "FeetFeetPerSecondToolStripMenuItem1"
        Me.FeetFeetPerSecondToolStripMenuItem1.Size = New System.Drawing.Size(191, 22)
        Me.FeetFeetPerSecondToolStripMenuItem1.Text = "Feet - Feet per Second"
        '
        'GPSFormatToolStripMenuItem1
        '
        Me.GPSFormatToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DecimalDegreesToolStripMenuItem1, Me.DegreesDecimalMinutesToolStripMenuItem1, Me.DegreesMinutesSecondsToolStripMenuItem1})
        Me.GPSFormatToolStripMenuItem1.MergeAction = System.Windows.Forms.MergeAction.Replace
        Me.GPSFormatToolStripMenuItem1.Name = "GPSFormatToolStripMenuItem1"
        Me.GPSFormatToolStripMenuItem1.Size = New System.Drawing.Size(136, 22)
        Me.GPSFormatToolStripMenuItem1.Text = "&GPS Format"
        '
        'DecimalDegreesToolStripMenuItem1
        '
        Me.DecimalDegreesToolStripMenuItem1.Name = "DecimalDegreesToolStripMenuItem1"
        Me.DecimalDegreesToolStripMenuItem1.Size = New System.Drawing.Size(215, 22)
        Me.DecimalDegreesToolStripMenuItem1.Text = "Decimal Degrees"
        '
        'DegreesDecimalMinutesToolStripMenuItem1
        '
        Me.DegreesDecimalMinutesToolStripMenuItem1.Name = "DegreesDecimalMinutesToolStripMenuItem1"
        Me.DegreesDecimalMinutesToolStripMenuItem1.Size = New System.Drawing.Size(215, 22)
        Me.DegreesDecimalMinutesToolStripMenuItem1.Text = "Degrees, Decimal Minutes"
        '
        'DegreesMinutesSecondsToolStripMenuItem1
        '
        Me.DegreesMinutesSecondsToolStripMenuItem1.Name = "DegreesMinutesSecondsToolStripMenuItem1"
        Me.DegreesMinutesSecondsToolStripMenuItem1.Size = New System.Drawing.Size(215, 22)
        Me.DegreesMinutesSecondsToolStripMenuItem1.Text = "Degrees, Minutes, Seconds"
        '
        'TestToolStripMenuItem
        '
        Me.TestToolStripMenuItem.Name = "TestToolStripMenuItem"
        Me.TestToolStripMenuItem.Size = New System.Drawing.Size(40, 20)
        Me.TestToolStripMenuItem.Text = "Test"
        Me.TestToolStripMenuItem.Visible = False
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExportToolStripMenuItem, Me.ToolStripSeparator4, Me.SaveToolStripMenuItem, Me.SaveAsToolStripMenuItem, Me.ToolStripSeparator2, Me.PrintToolStripMenuItem, Me.ToolStripSeparator3, Me.TestingMDIMergeToolStripMenuItem})
        Me.FileToolStripMenuItem.MergeAction = System.Windows.Forms.MergeAction.MatchOnly
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'ExportToolStripMenuItem
        '
        Me.ExportToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AccessToolStripMenuItem, Me.ExcelToolStripMenuItem})
        Me.ExportToolStripMenuItem.Name = "ExportToolStripMenuItem"
        Me.ExportToolStripMenuItem.Size = New System.Drawing.Size(123, 22)
        Me.ExportToolStripMenuItem.Text = "Export"
        '
        'AccessToolStripMenuItem
        '
        Me.AccessToolStripMenuItem.Name = "AccessToolStripMenuItem"
        Me.AccessToolStripMenuItem.Size = New System.Drawing.Size(110, 22)
        Me.AccessToolStripMenuItem.Text = "Access"
        '
        'ExcelToolStripMenuItem
        '
        Me.ExcelToolStripMenuItem.Name = "ExcelToolStripMenuItem"
        Me.ExcelToolStripMenuItem.Size = New System.Drawing.Size(110, 22)
        Me.ExcelToolStripMenuItem.Text = "Excel"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(120, 6)
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.MergeAction = System.Windows.Forms.MergeAction.Replace
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(123, 22)
        Me.SaveToolStripMenuItem.Text = "&Save"
        '
        'SaveAsToolStripMenuItem
        '
        Me.SaveAsToolStripMenuItem.MergeAction = System.Windows.Forms.MergeAction.Replace
        Me.SaveAsToolStripMenuItem.Name = "SaveAsToolStripMenuItem"
        Me.SaveAsToolStripMenuItem.Size = New System.Drawing.Size(123, 22)
        Me.SaveAsToolStripMenuItem.Text = "S&ave As..."
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.ToolStripSeparator2.MergeIndex = 5
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(120, 6)
        '
        'PrintToolStripMenuItem
        '
        Me.PrintToolStripMenuItem.MergeAction = System.Windows.Forms.MergeAction.Replace
        Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
        Me.PrintToolStripMenuItem.Size = New System.Drawing.Size(123, 22)
        Me.PrintToolStripMenuItem.Text = "&Print"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.MergeIndex = 7
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(120, 6)
        '
        'TestingMDIMergeToolStripMenuItem
        '
        Me.TestingMDIMergeToolStripMenuItem.MergeAction = System.Windows.Forms.MergeAction.Replace
        Me.TestingMDIMergeToolStripMenuItem.Name = "TestingMDIMergeToolStripMenuItem"
        Me.TestingMDIMergeToolStripMenuItem.Size = New System.Drawing.Size(123, 22)
        Me.TestingMDIMergeToolStripMenuItem.Text = "&Close"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditHeaderToolStripMenuItem1, Me.ToolStripSeparator1})
        Me.EditToolStripMenuItem.MergeAction = System.Windows.Forms.MergeAction.MatchOnly
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.EditToolStripMenuItem.Text = "&Edit"
        '
        'EditHeaderToolStripMenuItem1
        '
        Me.EditHeaderToolStripMenuItem1.MergeAction = System.Windows.Forms.MergeAction.Replace
        Me.EditHeaderToolStripMenuItem1.Name = "EditHeaderToolStripMenuItem1"
        Me.EditHeaderToolStripMenuItem1.Size = New System.Drawing.Size(135, 22)
        Me.EditHeaderToolStripMenuItem1.Text = "&Edit Header"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.MergeAction = System.Windows.Forms.MergeAction.Replace
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(132, 6)
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UnitsToolStripMenuItem, Me.GPSFormatToolStripMenuItem})
        Me.ToolsToolStripMenuItem.MergeAction = System.Windows.Forms.MergeAction.Replace
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(53, 20)
        Me.ToolsToolStripMenuItem.Text = "F&ormat"
        '
        'UnitsToolStripMenuItem
        '
        Me.UnitsToolStripMenuItem.Name = "UnitsToolStripMenuItem"
        Me.UnitsToolStripMenuItem.Size = New System.Drawing.Size(67, 22)
        '
        'GPSFormatToolStripMenuItem
        '
        Me.GPSFormatToolStripMenuItem.Name = "GPSFormatToolStripMenuItem"
        Me.GPSFormatToolStripMenuItem.Size = New System.Drawing.Size(67, 22)
        '
        'ViewToolStripMenuItem
        '
        Me.ViewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GPSMapToolStripMenuItem})
        Me.ViewToolStripMenuItem.MergeAction = System.Windows.Forms.MergeAction.Replace
        Me.ViewToolStripMenuItem.Name = "ViewToolStripMenuItem"
        Me.ViewToolStripMenuItem.Size = New System.Drawing.Size(41, 20)
        Me.ViewToolStripMenuItem.Text = "&View"
        '
        'GPSMapToolStripMenuItem
        '
        Me.GPSMapToolStripMenuItem.Name = "GPSMapToolStripMenuItem"
        Me.GPSMapToolStripMenuItem.Size = New System.Drawing.Size(122, 22)
        Me.GPSMapToolStripMenuItem.Text = "GPS Map"
        '
        'TESTINGToolStripMenuItem
        '
        Me.TESTINGToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HideColsToolStripMenuItem, Me.ShowColsToolStripMenuItem})
        Me.TESTINGToolStripMenuItem.Name = "TESTINGToolStripMenuItem"
        Me.TESTINGToolStripMenuItem.Size = New System.Drawing.Size(61, 20)
        Me.TESTINGToolStripMenuItem.Text = "TESTING"
        '
        'HideColsToolStripMenuItem
        '
        Me.HideColsToolStripMenuItem.Name = "HideColsToolStripMenuItem"
        Me.HideColsToolStripMenuItem.Size = New System.Drawing.Size(129, 22)
        Me.HideColsToolStripMenuItem.Text = "Hide Cols"
        '
        'ShowColsToolStripMenuItem
        '
        Me.ShowColsToolStripMenuItem.Name = "ShowColsToolStripMenuItem"
        Me.ShowColsToolStripMenuItem.Size = New System.Drawing.Size(129, 22)
        Me.ShowColsToolStripMenuItem.Text = "Show Cols"
        '
        'rightClickMenu
        '
        Me.rightClickMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ViewGPSToolStripMenuItem})
        Me.rightClickMenu.Name = "rightClickMenu"
        Me.rightClickMenu.Size = New System.Drawing.Size(124, 26)
        '
        'ViewGPSToolStripMenuItem
        '
        Me.ViewGPSToolStripMenuItem.Name = "ViewGPSToolStripMenuItem"
        Me.ViewGPSToolStripMenuItem.Size = New System.Drawing.Size(123, 22)
        Me.ViewGPSToolStripMenuItem.Text = "View GPS"
        '
        'grpDataEditor
        '
        Me.grpDataEditor.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grpDataEditor.Controls.Add(Me.btnClearAll)
        Me.grpDataEditor.Controls.Add(Me.btnDelete)
        Me.grpDataEditor.Controls.Add(Me.btnInsert)
        Me.grpDataEditor.Controls.Add(Me.btnAdd)
        Me.grpDataEditor.Location = New System.Drawing.Point(12, 557)
        Me.grpDataEditor.Name = "grpDataEditor"
        Me.grpDataEditor.Size = New System.Drawing.Size(334, 52)
        Me.grpDataEditor.TabIndex = 13
        Me.grpDataEditor.TabStop = False
        Me.grpDataEditor.Text = "Data Editor"
        '
        'btnClearAll
        '
        Me.btnClearAll.Items.Add(Me.drpDwnClearAll)
        Me.btnClearAll.Items.Add(Me.drpDwnClearTrackingEvents)
        Me.btnClearAll.Location = New System.Drawing.Point(253, 20)
        Me.btnClearAll.Name = "btnClearAll"
        Me.btnClearAll.Size = New System.Drawing.Size(75, 21)
        Me.btnClearAll.TabIndex = 38
        Me.btnClearAll.Text = "Clear All"
        Me.btnClearAll.UseVisualStyleBackColor = True
        '
        'drpDwnClearAll
        '
        Me.drpDwnClearAll.Text = "Clear All"
        '
        'drpDwnClearTrackingEvents
        '
        Me.drpDwnClearTrackingEvents.Text = "Clear Tracking Events"
        '
        'btnDelete
        '
        Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnDelete.Location = New System.Drawing.Point(173, 19)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(75, 23)
        Me.btnDelete.TabIndex = 16
        Me.btnDelete.Text = "Delete"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnInsert
        '
        Me.btnInsert.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnInsert.Location = New System.Drawing.Point(85, 19)
        Me.btnInsert.Name = "btnInsert"
        Me.btnInsert.Size = New System.Drawing.Size(75, 23)
        Me.btnInsert.TabIndex = 15
        Me.btnInsert.Text = "Insert"
        Me.btnInsert.UseVisualStyleBackColor = True
        '
        'btnAdd
        '
        Me.btnAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnAdd.Location = New System.Drawing.Point(6, 19)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(75, 23)
        Me.btnAdd.TabIndex = 14
        Me.btnAdd.Text = "Add"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'btnClearAll3
        '
        Me.btnClearAll3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnClearAll3.Location = New System.Drawing.Point(562, 34)
        Me.btnClearAll3.Name = "btnClearAll3"
        Me.btnClearAll3.Size = New System.Drawing.Size(75, 23)
        Me.btnClearAll3.TabIndex = 17
        Me.btnClearAll3.Text = "Clear All"
        Me.btnClearAll3.UseVisualStyleBackColor = True
        Me.btnClearAll3.Visible = False
        '
        'grpFileInfo
        '
        Me.grpFileInfo.Controls.Add(Me.txtOther)
        Me.grpFileInfo.Controls.Add(Me.lblOther)
        Me.grpFileInfo.Controls.Add(Me.dtTime)
        Me.grpFileInfo.Controls.Add(Me.dtDate)
        Me.grpFileInfo.Controls.Add(Me.txtEndLocation)
        Me.grpFileInfo.Controls.Add(Me.txtStartLocation)
        Me.grpFileInfo.Controls.Add(Me.Button1)
        Me.grpFileInfo.Controls.Add(Me.lblEndLocation)
        Me.grpFileInfo.Controls.Add(Me.btnClearAll3)
        Me.grpFileInfo.Controls.Add(Me.lblStartLocation)
        Me.grpFileInfo.Controls.Add(Me.txtNotes)
        Me.grpFileInfo.Controls.Add(Me.txtSurveyName)
        Me.grpFileInfo.Controls.Add(Me.lblNotes)
        Me.grpFileInfo.Controls.Add(Me.lblSurveyName)
        Me.grpFileInfo.Controls.Add(Me.lblStartTime)
        Me.grpFileInfo.Controls.Add(Me.lblStartDate)
        Me.grpFileInfo.Location = New System.Drawing.Point(335, 6)
        Me.grpFileInfo.Name = "grpFileInfo"
        Me.grpFileInfo.Size = New System.Drawing.Size(687, 107)
        Me.grpFileInfo.TabIndex = 1
        Me.grpFileInfo.TabStop = False
        Me.grpFileInfo.Text = "File Info"
        '
        'txtOther
        '
        Me.txtOther.Location = New System.Drawing.Point(263, 16)
        Me.txtOther.Name = "txtOther"
        Me.txtOther.Size = New System.Drawing.Size(136, 20)
        Me.txtOther.TabIndex = 5
        '
        'lblOther
        '
        Me.lblOther.AutoSize = True
        Me.lblOther.Location = New System.Drawing.Point(211, 19)
        Me.lblOther.Name = "lblOther"
        Me.lblOther.Size = New System.Drawing.Size(46, 13)
        Me.lblOther.TabIndex = 34
        Me.lblOther.Text = """Other"":"
        '
        'dtTime
        '
        Me.dtTime.CustomFormat = "HH:mm:ss"
        Me.dtTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtTime.Location = New System.Drawing.Point(86, 68)
        Me.dtTime.Name = "dtTime"
        Me.dtTime.ShowUpDown = True
        Me.dtTime.Size = New System.Drawing.Size(91, 20)
        Me.dtTime.TabIndex = 4
        '
        'dtDate
        '
        Me.dtDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtDate.Location = New System.Drawing.Point(87, 42)
        Me.dtDate.Name = "dtDate"
        Me.dtDate.Size = New System.Drawing.Size(91, 20)
        Me.dtDate.TabIndex = 3
        '
        'txtEndLocation
        '
        Me.txtEndLocation.Location = New System.Drawing.Point(263, 68)
        Me.txtEndLocation.Name = "txtEndLocation"
        Me.txtEndLocation.Size = New System.Drawing.Size(136, 20)
        Me.txtEndLocation.TabIndex = 7
        '
        'txtStartLocation
        '
        Me.txtStartLocation.Location = New System.Drawing.Point(263, 42)
        Me.txtStartLocation.Name = "txtStartLocation"
        Me.txtStartLocation.Size = New System.Drawing.Size(136, 20)
        Me.txtStartLocation.TabIndex = 6
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(567, 61)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(114, 23)
        Me.Button1.TabIndex = 31
        Me.Button1.Text = "Google Earth"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'lblEndLocation
        '
        Me.lblEndLocation.AutoSize = True
        Me.lblEndLocation.Location = New System.Drawing.Point(184, 71)
        Me.lblEndLocation.Name = "lblEndLocation"
        Me.lblEndLocation.Size = New System.Drawing.Size(73, 13)
        Me.lblEndLocation.TabIndex = 29
        Me.lblEndLocation.Text = "End Location:"
        '
        'lblStartLocation
        '
        Me.lblStartLocation.AutoSize = True
        Me.lblStartLocation.Location = New System.Drawing.Point(181, 45)
        Me.lblStartLocation.Name = "lblStartLocation"
        Me.lblStartLocation.Size = New System.Drawing.Size(76, 13)
        Me.lblStartLocation.TabIndex = 28
        Me.lblStartLocation.Text = "Start Location:"
        '
        'txtNotes
        '
        Me.txtNotes.Location = New System.Drawing.Point(451, 16)
        Me.txtNotes.Multiline = True
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.Size = New System.Drawing.Size(230, 72)
        Me.txtNotes.TabIndex = 8
        '
        'txtSurveyName
        '
        Me.txtSurveyName.Location = New System.Drawing.Point(87, 16)
        Me.txtSurveyName.Name = "txtSurveyName"
        Me.txtSurveyName.Size = New System.Drawing.Size(119, 20)
        Me.txtSurveyName.TabIndex = 2
        '
        'lblNotes
        '
        Me.lblNotes.AutoSize = True
        Me.lblNotes.Location = New System.Drawing.Point(407, 19)
        Me.lblNotes.Name = "lblNotes"
        Me.lblNotes.Size = New System.Drawing.Size(38, 13)
        Me.lblNotes.TabIndex = 23
        Me.lblNotes.Text = "Notes:"
        '
        'lblSurveyName
        '
        Me.lblSurveyName.AutoSize = True
        Me.lblSurveyName.Location = New System.Drawing.Point(6, 19)
        Me.lblSurveyName.Name = "lblSurveyName"
        Me.lblSurveyName.Size = New System.Drawing.Size(74, 13)
        Me.lblSurveyName.TabIndex = 22
        Me.lblSurveyName.Text = "Survey Name:"
        '
        'lblStartTime
        '
        Me.lblStartTime.AutoSize = True
        Me.lblStartTime.Location = New System.Drawing.Point(22, 71)
        Me.lblStartTime.Name = "lblStartTime"
        Me.lblStartTime.Size = New System.Drawing.Size(58, 13)
        Me.lblStartTime.TabIndex = 21
        Me.lblStartTime.Text = "Start Time:"
        '
        'lblStartDate
        '
        Me.lblStartDate.AutoSize = True
        Me.lblStartDate.Location = New System.Drawing.Point(22, 45)
        Me.lblStartDate.Name = "lblStartDate"
        Me.lblStartDate.Size = New System.Drawing.Size(58, 13)
        Me.lblStartDate.TabIndex = 20
        Me.lblStartDate.Text = "Start Date:"
        '
        'grpMapping
        '
        Me.grpMapping.Controls.Add(Me.btnMapIt)
        Me.grpMapping.Location = New System.Drawing.Point(649, 6)
        Me.grpMapping.Name = "grpMapping"
        Me.grpMapping.Size = New System.Drawing.Size(93, 52)
        Me.grpMapping.TabIndex = 9
        Me.grpMapping.TabStop = False
        Me.grpMapping.Text = "Mapping"
        '
        'btnMapIt
        '
        Me.btnMapIt.Items.Add(Me.drpDwnGoogleMaps)
        Me.btnMapIt.Items.Add(Me.drpDwnGoogleEarth)
        Me.btnMapIt.Location = New System.Drawing.Point(6, 19)
        Me.btnMapIt.Name = "btnMapIt"
        Me.btnMapIt.Size = New System.Drawing.Size(78, 23)
        Me.btnMapIt.TabIndex = 38
        Me.btnMapIt.Text = "Map It"
        Me.btnMapIt.UseVisualStyleBackColor = True
        '
        'drpDwnGoogleMaps
        '
        Me.drpDwnGoogleMaps.Text = "Google Maps"
        '
        'drpDwnGoogleEarth
        '
        Me.drpDwnGoogleEarth.Text = "Google Earth"
        '
        'dgvStudy
        '
        Me.dgvStudy.AllowUserToAddRows = False
        Me.dgvStudy.AllowUserToDeleteRows = False
        Me.dgvStudy.AllowUserToOrderColumns = True
        Me.dgvStudy.AllowUserToResizeRows = False
        Me.dgvStudy.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dgvStudy.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvStudy.Location = New System.Drawing.Point(12, 217)
        Me.dgvStudy.MultiSelect = False
        Me.dgvStudy.Name = "dgvStudy"
        Me.dgvStudy.RowHeadersVisible = False
        Me.dgvStudy.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvStudy.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvStudy.Size = New System.Drawing.Size(1010, 334)
        Me.dgvStudy.TabIndex = 12
        '
        'chkShowGPSEvents
        '
        Me.chkShowGPSEvents.AutoSize = True
        Me.chkShowGPSEvents.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.chkShowGPSEvents.Location = New System.Drawing.Point(968, 576)
        Me.chkShowGPSEvents.Name = "chkShowGPSEvents"
        Me.chkShowGPSEvents.Size = New System.Drawing.Size(134, 17)
        Me.chkShowGPSEvents.TabIndex = 11
        Me.chkShowGPSEvents.Text = "Show Tracking Events"
        Me.chkShowGPSEvents.UseVisualStyleBackColor = True
        '
        'grpSchemes
        '
        Me.grpSchemes.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grpSchemes.Controls.Add(Me.cmbSchemes)
        Me.grpSchemes.Location = New System.Drawing.Point(664, 557)
        Me.grpSchemes.Name = "grpSchemes"
        Me.grpSchemes.Size = New System.Drawing.Size(140, 52)
        Me.grpSchemes.TabIndex = 24
        Me.grpSchemes.TabStop = False
        Me.grpSchemes.Text = "Schemes"
        '
        'cmbSchemes
        '
        Me.cmbSchemes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSchemes.FormattingEnabled = True
        Me.cmbSchemes.Location = New System.Drawing.Point(6, 20)
        Me.cmbSchemes.Name = "cmbSchemes"
        Me.cmbSchemes.Size = New System.Drawing.Size(128, 21)
        Me.cmbSchemes.TabIndex = 0
        '
        'grpRealTime
        '
        Me.grpRealTime.Controls.Add(Me.btnRtMarkEvent)
        Me.grpRealTime.Controls.Add(Me.btnClear)
        Me.grpRealTime.Controls.Add(Me.txtEventComments)
        Me.grpRealTime.Controls.Add(Me.grpRACdata)
        Me.grpRealTime.Controls.Add(Me.grpGPSdata)
        Me.grpRealTime.Controls.Add(Me.lblEventComments)
        Me.grpRealTime.Controls.Add(Me.lblEventCode)
        Me.grpRealTime.Controls.Add(Me.txtEventCode)
        Me.grpRealTime.Location = New System.Drawing.Point(12, 119)
        Me.grpRealTime.Name = "grpRealTime"
        Me.grpRealTime.Size = New System.Drawing.Size(1010, 92)
        Me.grpRealTime.TabIndex = 25
        Me.grpRealTime.TabStop = False
        Me.grpRealTime.Text = "Real Time"
        '
        'btnRtMarkEvent
        '
        Me.btnRtMarkEvent.Enabled = False
        Me.btnRtMarkEvent.Location = New System.Drawing.Point(44, 45)
        Me.btnRtMarkEvent.Name = "btnRtMarkEvent"
        Me.btnRtMarkEvent.Size = New System.Drawing.Size(71, 23)
        Me.btnRtMarkEvent.TabIndex = 31
        Me.btnRtMarkEvent.Text = "Mark Event"
        Me.btnRtMarkEvent.UseVisualStyleBackColor = True
        '
        'btnClear
        '
        Me.btnClear.Location = New System.Drawing.Point(249, 13)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(58, 22)
        Me.btnClear.TabIndex = 10
        Me.btnClear.Text = "Clear"
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'txtEventComments
        '
        Me.txtEventComments.Location = New System.Drawing.Point(124, 38)
        Me.txtEventComments.Multiline = True
        Me.txtEventComments.Name = "txtEventComments"
        Me.txtEventComments.Size = New System.Drawing.Size(183, 46)
        Me.txtEventComments.TabIndex = 9
        '
        'grpRACdata
        '
        Me.grpRACdata.Controls.Add(Me.lblRTSpeedUnits)
        Me.grpRACdata.Controls.Add(Me.lblRTDistanceUnits)
        Me.grpRACdata.Controls.Add(Me.lblCurrentDistance)
        Me.grpRACdata.Controls.Add(Me.btnRtClearDistance)
        Me.grpRACdata.Controls.Add(Me.txtCurrentDistance)
        Me.grpRACdata.Controls.Add(Me.lblSpeed)
        Me.grpRACdata.Controls.Add(Me.txtSpeed)
        Me.grpRACdata.Location = New System.Drawing.Point(323, 14)
        Me.grpRACdata.Name = "grpRACdata"
        Me.grpRACdata.Size = New System.Drawing.Size(215, 70)
        Me.grpRACdata.TabIndex = 6
        Me.grpRACdata.TabStop = False
        Me.grpRACdata.Text = "RAC Data"
        '
        'lblRTSpeedUnits
        '
        Me.lblRTSpeedUnits.AutoSize = True
        Me.lblRTSpeedUnits.Location = New System.Drawing.Point(101, 18)
        Me.lblRTSpeedUnits.Name = "lblRTSpeedUnits"
        Me.lblRTSpeedUnits.Size = New System.Drawing.Size(45, 13)
        Me.lblRTSpeedUnits.TabIndex = 6
        Me.lblRTSpeedUnits.Text = "FT /sec"
        '
        'lblRTDistanceUnits
        '
        Me.lblRTDistanceUnits.AutoSize = True
        Me.lblRTDistanceUnits.Location = New System.Drawing.Point(149, 44)
        Me.lblRTDistanceUnits.Name = "lblRTDistanceUnits"
        Me.lblRTDistanceUnits.Size = New System.Drawing.Size(45, 13)
        Me.lblRTDistanceUnits.TabIndex = 7
        Me.lblRTDistanceUnits.Text = "FT /sec"
        '
        'lblCurrentDistance
        '
        Me.lblCurrentDistance.AutoSize = True
        Me.lblCurrentDistance.Location = New System.Drawing.Point(6, 44)
        Me.lblCurrentDistance.Name = "lblCurrentDistance"
        Me.lblCurrentDistance.Size = New System.Drawing.Size(77, 13)
        Me.lblCurrentDistance.TabIndex = 5
        Me.lblCurrentDistance.Text = "Start Distance:"
        '
        'btnRtClearDistance
        '
        Me.btnRtClearDistance.Enabled = False
        Me.btnRtClearDistance.Location = New System.Drawing.Point(148, 12)
        Me.btnRtClearDistance.Name = "btnRtClearDistance"
        Me.btnRtClearDistance.Size = New System.Drawing.Size(61, 23)
        Me.btnRtClearDistance.TabIndex = 32
        Me.btnRtClearDistance.Text = "Clear"
        Me.btnRtClearDistance.UseVisualStyleBackColor = True
        '
        'txtCurrentDistance
        '
        Me.txtCurrentDistance.Location = New System.Drawing.Point(101, 41)
        Me.txtCurrentDistance.Name = "txtCurrentDistance"
        Me.txtCurrentDistance.Size = New System.Drawing.Size(42, 20)
        Me.txtCurrentDistance.TabIndex = 4
        Me.txtCurrentDistance.Text = "0"
        '
        'lblSpeed
        '
        Me.lblSpeed.AutoSize = True
        Me.lblSpeed.Location = New System.Drawing.Point(6, 18)
        Me.lblSpeed.Name = "lblSpeed"
        Me.lblSpeed.Size = New System.Drawing.Size(41, 13)
        Me.lblSpeed.TabIndex = 3
        Me.lblSpeed.Text = "Speed:"
        '
        'txtSpeed
        '
        Me.txtSpeed.Enabled = False
        Me.txtSpeed.Location = New System.Drawing.Point(53, 15)
        Me.txtSpeed.Name = "txtSpeed"
        Me.txtSpeed.Size = New System.Drawing.Size(42, 20)
        Me.txtSpeed.TabIndex = 2
        '
        'grpGPSdata
        '
        Me.grpGPSdata.Controls.Add(Me.lblFix)
        Me.grpGPSdata.Controls.Add(Me.txtFix)
        Me.grpGPSdata.Controls.Add(Me.lblHDOP)
        Me.grpGPSdata.Controls.Add(Me.txtHDOP)
        Me.grpGPSdata.Controls.Add(Me.lblLongitude)
        Me.grpGPSdata.Controls.Add(Me.txtLongitude)
        Me.grpGPSdata.Controls.Add(Me.lblLatitude)
        Me.grpGPSdata.Controls.Add(Me.txtLatitude)
        Me.grpGPSdata.Controls.Add(Me.lblTime)
        Me.grpGPSdata.Controls.Add(Me.txtTime)
        Me.grpGPSdata.Location = New System.Drawing.Point(544, 14)
        Me.grpGPSdata.Name = "grpGPSdata"
        Me.grpGPSdata.Size = New System.Drawing.Size(460, 70)
        Me.grpGPSdata.TabIndex = 5
        Me.grpGPSdata.TabStop = False
        Me.grpGPSdata.Text = "GPS Data"
        '
        'lblFix
        '
        Me.lblFix.AutoSize = True
        Me.lblFix.Location = New System.Drawing.Point(212, 17)
        Me.lblFix.Name = "lblFix"
        Me.lblFix.Size = New System.Drawing.Size(23, 13)
        Me.lblFix.TabIndex = 11
        Me.lblFix.Text = "Fix:"
        '
        'txtFix
        '
        Me.txtFix.Enabled = False
        Me.txtFix.Location = New System.Drawing.Point(241, 14)
        Me.txtFix.Name = "txtFix"
        Me.txtFix.Size = New System.Drawing.Size(42, 20)
        Me.txtFix.TabIndex = 10
        '
        'lblHDOP
        '
        Me.lblHDOP.AutoSize = True
        Me.lblHDOP.Location = New System.Drawing.Point(119, 18)
        Me.lblHDOP.Name = "lblHDOP"
        Me.lblHDOP.Size = New System.Drawing.Size(41, 13)
        Me.lblHDOP.TabIndex = 9
        Me.lblHDOP.Text = "HDOP:"
        '
        'txtHDOP
        '
        Me.txtHDOP.Enabled = False
        Me.txtHDOP.Location = New System.Drawing.Point(166, 15)
        Me.txtHDOP.Name = "txtHDOP"
        Me.txtHDOP.Size = New System.Drawing.Size(40, 20)
        Me.txtHDOP.TabIndex = 8
        '
        'lblLongitude
        '
        Me.lblLongitude.AutoSize = True
        Me.lblLongitude.Location = New System.Drawing.Point(199, 44)
        Me.lblLongitude.Name = "lblLongitude"
        Me.lblLongitude.Size = New System.Drawing.Size(57, 13)
        Me.lblLongitude.TabIndex = 7
        Me.lblLongitude.Text = "Longitude:"
        '
        'txtLongitude
        '
        Me.txtLongitude.Enabled = False
        Me.txtLongitude.Location = New System.Drawing.Point(262, 41)
        Me.txtLongitude.Name = "txtLongitude"
        Me.txtLongitude.Size = New System.Drawing.Size(120, 20)
        Me.txtLongitude.TabIndex = 6
        '
        'lblLatitude
        '
        Me.lblLatitude.AutoSize = True
        Me.lblLatitude.Location = New System.Drawing.Point(19, 44)
        Me.lblLatitude.Name = "lblLatitude"
        Me.lblLatitude.Size = New System.Drawing.Size(48, 13)
        Me.lblLatitude.TabIndex = 5
        Me.lblLatitude.Text = "Latitude:"
        '
        'txtLatitude
        '
        Me.txtLatitude.Enabled = False
        Me.txtLatitude.Location = New System.Drawing.Point(73, 41)
        Me.txtLatitude.Name = "txtLatitude"
        Me.txtLatitude.Size = New System.Drawing.Size(120, 20)
        Me.txtLatitude.TabIndex = 4
        '
        'lblTime
        '
        Me.lblTime.AutoSize = True
        Me.lblTime.Location = New System.Drawing.Point(17, 18)
        Me.lblTime.Name = "lblTime"
        Me.lblTime.Size = New System.Drawing.Size(33, 13)
        Me.lblTime.TabIndex = 3
        Me.lblTime.Text = "Time:"
        '
        'txtTime
        '
        Me.txtTime.Enabled = False
        Me.txtTime.Location = New System.Drawing.Point(56, 15)
        Me.txtTime.Name = "txtTime"
        Me.txtTime.Size = New System.Drawing.Size(57, 20)
        Me.txtTime.TabIndex = 2
        '
        'lblEventComments
        '
        Me.lblEventComments.Location = New System.Drawing.Point(121, 22)
        Me.lblEventComments.Name = "lblEventComments"
        Me.lblEventComments.Size = New System.Drawing.Size(91, 13)
        Me.lblEventComments.TabIndex = 3
        Me.lblEventComments.Text = "Event Comments:"
        '
        'lblEventCode
        '
        Me.lblEventCode.AutoSize = True
        Me.lblEventCode.Location = New System.Drawing.Point(6, 22)
        Me.lblEventCode.Name = "lblEventCode"
        Me.lblEventCode.Size = New System.Drawing.Size(65, 13)
        Me.lblEventCode.TabIndex = 1
        Me.lblEventCode.Text = "Event code:"
        '
        'txtEventCode
        '
        Me.txtEventCode.Location = New System.Drawing.Point(77, 19)
        Me.txtEventCode.Name = "txtEventCode"
        Me.txtEventCode.Size = New System.Drawing.Size(38, 20)
        Me.txtEventCode.TabIndex = 0
        '
        'grpDefine0Event
        '
        Me.grpDefine0Event.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grpDefine0Event.Controls.Add(Me.cmbDefine0Event)
        Me.grpDefine0Event.Location = New System.Drawing.Point(810, 557)
        Me.grpDefine0Event.Name = "grpDefine0Event"
        Me.grpDefine0Event.Size = New System.Drawing.Size(152, 52)
        Me.grpDefine0Event.TabIndex = 27
        Me.grpDefine0Event.TabStop = False
        Me.grpDefine0Event.Text = "Define ""0"" Event"
        '
        'cmbDefine0Event
        '
        Me.cmbDefine0Event.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDefine0Event.FormattingEnabled = True
        Me.cmbDefine0Event.Location = New System.Drawing.Point(6, 21)
        Me.cmbDefine0Event.Name = "cmbDefine0Event"
        Me.cmbDefine0Event.Size = New System.Drawing.Size(140, 21)
        Me.cmbDefine0Event.TabIndex = 27
        '
        'SaveToolStripButton
        '
        Me.SaveToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SaveToolStripButton.Image = CType(resources.GetObject("SaveToolStripButton.Image"), System.Drawing.Image)
        Me.SaveToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SaveToolStripButton.Name = "SaveToolStripButton"
        Me.SaveToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.SaveToolStripButton.Text = "&Save"
        '
        'PrintToolStripButton
        '
        Me.PrintToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PrintToolStripButton.Image = CType(resources.GetObject("PrintToolStripButton.Image"), System.Drawing.Image)
        Me.PrintToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PrintToolStripButton.Name = "PrintToolStripButton"
        Me.PrintToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.PrintToolStripButton.Text = "&Print"
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaveToolStripButton, Me.PrintToolStripButton})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(1146, 25)
        Me.ToolStrip.TabIndex = 28
        Me.ToolStrip.Text = "ToolStrip1"
        Me.ToolStrip.Visible = False
        '
        'tmrAutoSave
        '
        Me.tmrAutoSave.Interval = 60000
        '
        'grpUnits
        '
        Me.grpUnits.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grpUnits.Controls.Add(Me.cmbUnits)
        Me.grpUnits.Location = New System.Drawing.Point(352, 557)
        Me.grpUnits.Name = "grpUnits"
        Me.grpUnits.Size = New System.Drawing.Size(152, 52)
        Me.grpUnits.TabIndex = 29
        Me.grpUnits.TabStop = False
        Me.grpUnits.Text = "Units"
        '
        'cmbUnits
        '
        Me.cmbUnits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUnits.FormattingEnabled = True
        Me.cmbUnits.Location = New System.Drawing.Point(6, 21)
        Me.cmbUnits.Name = "cmbUnits"
        Me.cmbUnits.Size = New System.Drawing.Size(140, 21)
        Me.cmbUnits.TabIndex = 27
        '
        'grpGPS
        '
        Me.grpGPS.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grpGPS.Controls.Add(Me.cmbGPS)
        Me.grpGPS.Location = New System.Drawing.Point(510, 557)
        Me.grpGPS.Name = "grpGPS"
        Me.grpGPS.Size = New System.Drawing.Size(148, 52)
        Me.grpGPS.TabIndex = 30
        Me.grpGPS.TabStop = False
        Me.grpGPS.Text = "GPS Format"
        '
        'cmbGPS
        '
        Me.cmbGPS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGPS.FormattingEnabled = True
        Me.cmbGPS.Location = New System.Drawing.Point(6, 21)
        Me.cmbGPS.Name = "cmbGPS"
        Me.cmbGPS.Size = New System.Drawing.Size(136, 21)
        Me.cmbGPS.TabIndex = 27
        '
        'showHideColumns
        '
        Me.showHideColumns.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EventToolStripMenuItem, Me.EventCodeToolStripMenuItem, Me.EventDescriptionToolStripMenuItem, Me.CommentToolStripMenuItem, Me.IntervalDistanceToolStripMenuItem, Me.TotalDistanceToolStripMenuItem, Me.DMIClockToolStripMenuItem, Me.ElapsedTimeToolStripMenuItem, Me.SpeedToolStripMenuItem, Me.LatitudeToolStripMenuItem, Me.LongitudeToolStripMenuItem, Me.HDOPToolStripMenuItem, Me.FixToolStripMenuItem, Me.SatsToolStripMenuItem})
        Me.showHideColumns.Name = "showHideColumns"
        Me.showHideColumns.Size = New System.Drawing.Size(167, 312)
        '
        'EventToolStripMenuItem
        '
        Me.EventToolStripMenuItem.CheckOnClick = True
        Me.EventToolStripMenuItem.Name = "EventToolStripMenuItem"
        Me.EventToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.EventToolStripMenuItem.Text = "Event #"
        '
        'EventCodeToolStripMenuItem
        '
        Me.EventCodeToolStripMenuItem.CheckOnClick = True
        Me.EventCodeToolStripMenuItem.Name = "EventCodeToolStripMenuItem"
        Me.EventCodeToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.EventCodeToolStripMenuItem.Text = "Event Code"
        '
        'EventDescriptionToolStripMenuItem
        '
        Me.EventDescriptionToolStripMenuItem.CheckOnClick = True
        Me.EventDescriptionToolStripMenuItem.Name = "EventDescriptionToolStripMenuItem"
        Me.EventDescriptionToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.EventDescriptionToolStripMenuItem.Text = "Event Description"
        '
        'CommentToolStripMenuItem
        '
        Me.CommentToolStripMenuItem.CheckOnClick = True
        Me.CommentToolStripMenuItem.Name = "CommentToolStripMenuItem"
        Me.CommentToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.CommentToolStripMenuItem.Text = "Comment"
        '
        'IntervalDistanceToolStripMenuItem
        '
        Me.IntervalDistanceToolStripMenuItem.CheckOnClick = True
        Me.IntervalDistanceToolStripMenuItem.Name = "IntervalDistanceToolStripMenuItem"
        Me.IntervalDistanceToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.IntervalDistanceToolStripMenuItem.Text = "Interval Distance"
        '
        'TotalDistanceToolStripMenuItem
        '
        Me.TotalDistanceToolStripMenuItem.CheckOnClick = True
        Me.TotalDistanceToolStripMenuItem.Name = "TotalDistanceToolStripMenuItem"
        Me.TotalDistanceToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.TotalDistanceToolStripMenuItem.Text = "Total Distance"
        '
        'DMIClockToolStripMenuItem
        '
        Me.DMIClockToolStripMenuItem.CheckOnClick = True
        Me.DMIClockToolStripMenuItem.Name = "DMIClockToolStripMenuItem"
        Me.DMIClockToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.DMIClockToolStripMenuItem.Text = "DMI Clock"
        '
        'ElapsedTimeToolStripMenuItem
        '
        Me.ElapsedTimeToolStripMenuItem.CheckOnClick = True
        Me.ElapsedTimeToolStripMenuItem.Name = "ElapsedTimeToolStripMenuItem"
        Me.ElapsedTimeToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.ElapsedTimeToolStripMenuItem.Text = "Elapsed Time"
        '
        'SpeedToolStripMenuItem
        '
        Me.SpeedToolStripMenuItem.CheckOnClick = True
        Me.SpeedToolStripMenuItem.Name = "SpeedToolStripMenuItem"
        Me.SpeedToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.SpeedToolStripMenuItem.Text = "Speed"
        '
        'LatitudeToolStripMenuItem
        '
        Me.LatitudeToolStripMenuItem.CheckOnClick = True
        Me.LatitudeToolStripMenuItem.Name = "LatitudeToolStripMenuItem"
        Me.LatitudeToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.LatitudeToolStripMenuItem.Text = "Latitude"
        '
        'LongitudeToolStripMenuItem
        '
        Me.LongitudeToolStripMenuItem.CheckOnClick = True
        Me.LongitudeToolStripMenuItem.Name = "LongitudeToolStripMenuItem"
        Me.LongitudeToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.LongitudeToolStripMenuItem.Text = "Longitude"
        '
        'HDOPToolStripMenuItem
        '
        Me.HDOPToolStripMenuItem.CheckOnClick = True
        Me.HDOPToolStripMenuItem.Name = "HDOPToolStripMenuItem"
        Me.HDOPToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.HDOPToolStripMenuItem.Text = "HDOP"
        Me.HDOPToolStripMenuItem.Visible = False
        '
        'FixToolStripMenuItem
        '
        Me.FixToolStripMenuItem.CheckOnClick = True
        Me.FixToolStripMenuItem.Name = "FixToolStripMenuItem"
        Me.FixToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.FixToolStripMenuItem.Text = "Fix"
        '
        'SatsToolStripMenuItem
        '
        Me.SatsToolStripMenuItem.CheckOnClick = True
        Me.SatsToolStripMenuItem.Name = "SatsToolStripMenuItem"
        Me.SatsToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.SatsToolStripMenuItem.Text = "Sats"
        '
        'tmrSerialTimeoutCheck
        '
        Me.tmrSerialTimeoutCheck.Interval = 1000
        '
        'btnStop
        '
        Me.btnStop.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnStop.Location = New System.Drawing.Point(218, 59)
        Me.btnStop.Name = "btnStop"
        Me.btnStop.Size = New System.Drawing.Size(90, 38)
        Me.btnStop.TabIndex = 38
        Me.btnStop.Text = "Stop"
        Me.btnStop.UseVisualStyleBackColor = False
        '
        'btnStartPause
        '
        Me.btnStartPause.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnStartPause.Location = New System.Drawing.Point(118, 59)
        Me.btnStartPause.Name = "btnStartPause"
        Me.btnStartPause.Size = New System.Drawing.Size(90, 38)
        Me.btnStartPause.TabIndex = 39
        Me.btnStartPause.Text = "Start"
        Me.btnStartPause.UseVisualStyleBackColor = False
        '
        'grpCommPort
        '
        Me.grpCommPort.Controls.Add(Me.btnRefreshPorts)
        Me.grpCommPort.Controls.Add(Me.cmbPorts)
        Me.grpCommPort.Location = New System.Drawing.Point(112, 0)
        Me.grpCommPort.Name = "grpCommPort"
        Me.grpCommPort.Size = New System.Drawing.Size(202, 45)
        Me.grpCommPort.TabIndex = 37
        Me.grpCommPort.TabStop = False
        Me.grpCommPort.Text = "Comm Port"
        '
        'btnRefreshPorts
        '
        Me.btnRefreshPorts.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnRefreshPorts.Location = New System.Drawing.Point(121, 16)
        Me.btnRefreshPorts.Name = "btnRefreshPorts"
        Me.btnRefreshPorts.Size = New System.Drawing.Size(75, 23)
        Me.btnRefreshPorts.TabIndex = 20
        Me.btnRefreshPorts.Text = "Refresh"
        Me.btnRefreshPorts.UseVisualStyleBackColor = True
        '
        'cmbPorts
        '
        Me.cmbPorts.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmbPorts.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPorts.FormattingEnabled = True
        Me.cmbPorts.Location = New System.Drawing.Point(6, 18)
        Me.cmbPorts.Name = "cmbPorts"
        Me.cmbPorts.Size = New System.Drawing.Size(109, 21)
        Me.cmbPorts.TabIndex = 19
        '
        'grpSensorType
        '
        Me.grpSensorType.Controls.Add(Me.rdoWithoutGPS)
        Me.grpSensorType.Controls.Add(Me.rdoWithGPS)
        Me.grpSensorType.Location = New System.Drawing.Point(0, 0)
        Me.grpSensorType.Name = "grpSensorType"
        Me.grpSensorType.Size = New System.Drawing.Size(106, 107)
        Me.grpSensorType.TabIndex = 38
        Me.grpSensorType.TabStop = False
        Me.grpSensorType.Text = "Sensor Type"
        '
        'rdoWithoutGPS
        '
        Me.rdoWithoutGPS.AutoSize = True
        Me.rdoWithoutGPS.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.rdoWithoutGPS.Location = New System.Drawing.Point(14, 49)
        Me.rdoWithoutGPS.Name = "rdoWithoutGPS"
        Me.rdoWithoutGPS.Size = New System.Drawing.Size(69, 43)
        Me.rdoWithoutGPS.TabIndex = 42
        Me.rdoWithoutGPS.Text = "Magnetic" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Modular" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "OBD2" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.rdoWithoutGPS.UseVisualStyleBackColor = True
        '
        'rdoWithGPS
        '
        Me.rdoWithGPS.AutoSize = True
        Me.rdoWithGPS.Checked = True
        Me.rdoWithGPS.Location = New System.Drawing.Point(14, 24)
        Me.rdoWithGPS.Name = "rdoWithGPS"
        Me.rdoWithGPS.Size = New System.Drawing.Size(47, 17)
        Me.rdoWithGPS.TabIndex = 41
        Me.rdoWithGPS.TabStop = True
        Me.rdoWithGPS.Text = "GPS"
        Me.rdoWithGPS.UseVisualStyleBackColor = True
        '
        'pnlRealTimeControls
        '
        Me.pnlRealTimeControls.Controls.Add(Me.grpSensorType)
        Me.pnlRealTimeControls.Controls.Add(Me.grpCommPort)
        Me.pnlRealTimeControls.Controls.Add(Me.btnStop)
        Me.pnlRealTimeControls.Controls.Add(Me.btnStartPause)
        Me.pnlRealTimeControls.Location = New System.Drawing.Point(11, 6)
        Me.pnlRealTimeControls.Name = "pnlRealTimeControls"
        Me.pnlRealTimeControls.Size = New System.Drawing.Size(318, 107)
        Me.pnlRealTimeControls.TabIndex = 40
        '
        'frmStudy
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1146, 611)
        Me.Controls.Add(Me.pnlRealTimeControls)
        Me.Controls.Add(Me.chkShowGPSEvents)
        Me.Controls.Add(Me.grpGPS)
        Me.Controls.Add(Me.grpMapping)
        Me.Controls.Add(Me.grpUnits)
        Me.Controls.Add(Me.dgvStudy)
        Me.Controls.Add(Me.grpRealTime)
        Me.Controls.Add(Me.grpDataEditor)
        Me.Controls.Add(Me.grpSchemes)
        Me.Controls.Add(Me.grpDefine0Event)
        Me.Controls.Add(Me.grpFileInfo)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.ToolStrip)
        Me.Name = "frmStudy"
        Me.ShowIcon = False
        Me.Text = "Study Data"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.rightClickMenu.ResumeLayout(False)
        Me.grpDataEditor.ResumeLayout(False)
        CType(Me.btnClearAll, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpFileInfo.ResumeLayout(False)
        Me.grpFileInfo.PerformLayout()
        Me.grpMapping.ResumeLayout(False)
        CType(Me.btnMapIt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvStudy, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpSchemes.ResumeLayout(False)
        Me.grpRealTime.ResumeLayout(False)
        Me.grpRealTime.PerformLayout()
        Me.grpRACdata.ResumeLayout(False)
        Me.grpRACdata.PerformLayout()
        Me.grpGPSdata.ResumeLayout(False)
        Me.grpGPSdata.PerformLayout()
        Me.grpDefine0Event.ResumeLayout(False)
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.grpUnits.ResumeLayout(False)
        Me.grpGPS.ResumeLayout(False)
        Me.showHideColumns.ResumeLayout(False)
        Me.grpCommPort.ResumeLayout(False)
        Me.grpSensorType.ResumeLayout(False)
        Me.grpSensorType.PerformLayout()
        Me.pnlRealTimeControls.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
