<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMapping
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMapping))
        Me.btnPrintMap = New System.Windows.Forms.Button()
        Me.grpMovementControls = New System.Windows.Forms.GroupBox()
        Me.btnPanSouth = New System.Windows.Forms.Button()
        Me.btnPanSWest = New System.Windows.Forms.Button()
        Me.btnPanNEast = New System.Windows.Forms.Button()
        Me.btnPanNWest = New System.Windows.Forms.Button()
        Me.btnZoomOut = New System.Windows.Forms.Button()
        Me.btnZoomIn = New System.Windows.Forms.Button()
        Me.btnPanSEast = New System.Windows.Forms.Button()
        Me.btnPanNorth = New System.Windows.Forms.Button()
        Me.btnPanWest = New System.Windows.Forms.Button()
        Me.btnPanEast = New System.Windows.Forms.Button()
        Me.grpMapStyle = New System.Windows.Forms.GroupBox()
        Me.cmbMapStyle = New System.Windows.Forms.ComboBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.lblPushpinDistance = New System.Windows.Forms.Label()
        Me.AxMappointControl1 = New AxMapPoint.AxMappointControl()
        Me.grpMovementControls.SuspendLayout()
        Me.grpMapStyle.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxMappointControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnPrintMap
        '
        Me.btnPrintMap.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPrintMap.Location = New System.Drawing.Point(640, 553)
        Me.btnPrintMap.Name = "btnPrintMap"
        Me.btnPrintMap.Size = New System.Drawing.Size(106, 22)
        Me.btnPrintMap.TabIndex = 2
        Me.btnPrintMap.Text = "Print Map"
        Me.btnPrintMap.UseVisualStyleBackColor = True
        '
        'grpMovementControls
        '
        Me.grpMovementControls.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grpMovementControls.Controls.Add(Me.btnPanSouth)
        Me.grpMovementControls.Controls.Add(Me.btnPanSWest)
        Me.grpMovementControls.Controls.Add(Me.btnPanNEast)
        Me.grpMovementControls.Controls.Add(Me.btnPanNWest)
        Me.grpMovementControls.Controls.Add(Me.btnZoomOut)
        Me.grpMovementControls.Controls.Add(Me.btnZoomIn)
        Me.grpMovementControls.Controls.Add(Me.btnPanSEast)
        Me.grpMovementControls.Controls.Add(Me.btnPanNorth)
        Me.grpMovementControls.Controls.Add(Me.btnPanWest)
        Me.grpMovementControls.Controls.Add(Me.btnPanEast)
        Me.grpMovementControls.Location = New System.Drawing.Point(12, 553)
        Me.grpMovementControls.Name = "grpMovementControls"
        Me.grpMovementControls.Size = New System.Drawing.Size(380, 102)
        Me.grpMovementControls.TabIndex = 9
        Me.grpMovementControls.TabStop = False
        Me.grpMovementControls.Text = "Movement Controls"
        '
        'btnPanSouth
        '
        Me.btnPanSouth.Location = New System.Drawing.Point(65, 73)
        Me.btnPanSouth.Name = "btnPanSouth"
        Me.btnPanSouth.Size = New System.Drawing.Size(53, 23)
        Me.btnPanSouth.TabIndex = 18
        Me.btnPanSouth.Text = "South"
        Me.btnPanSouth.UseVisualStyleBackColor = True
        '
        'btnPanSWest
        '
        Me.btnPanSWest.Location = New System.Drawing.Point(6, 73)
        Me.btnPanSWest.Name = "btnPanSWest"
        Me.btnPanSWest.Size = New System.Drawing.Size(53, 23)
        Me.btnPanSWest.TabIndex = 17
        Me.btnPanSWest.Text = "S-West"
        Me.btnPanSWest.UseVisualStyleBackColor = True
        '
        'btnPanNEast
        '
        Me.btnPanNEast.Location = New System.Drawing.Point(124, 18)
        Me.btnPanNEast.Name = "btnPanNEast"
        Me.btnPanNEast.Size = New System.Drawing.Size(53, 23)
        Me.btnPanNEast.TabIndex = 16
        Me.btnPanNEast.Text = "N-East"
        Me.btnPanNEast.UseVisualStyleBackColor = True
        '
        'btnPanNWest
        '
        Me.btnPanNWest.Location = New System.Drawing.Point(6, 18)
        Me.btnPanNWest.Name = "btnPanNWest"
        Me.btnPanNWest.Size = New System.Drawing.Size(53, 23)
        Me.btnPanNWest.TabIndex = 15
        Me.btnPanNWest.Text = "N-West"
        Me.btnPanNWest.UseVisualStyleBackColor = True
        '
        'btnZoomOut
        '
        Me.btnZoomOut.Location = New System.Drawing.Point(299, 15)
        Me.btnZoomOut.Name = "btnZoomOut"
        Me.btnZoomOut.Size = New System.Drawing.Size(75, 23)
        Me.btnZoomOut.TabIndex = 14
        Me.btnZoomOut.Text = "Zoom Out"
        Me.btnZoomOut.UseVisualStyleBackColor = True
        '
        'btnZoomIn
        '
        Me.btnZoomIn.Location = New System.Drawing.Point(218, 15)
        Me.btnZoomIn.Name = "btnZoomIn"
        Me.btnZoomIn.Size = New System.Drawing.Size(75, 23)
        Me.btnZoomIn.TabIndex = 13
        Me.btnZoomIn.Text = "Zoom In"
        Me.btnZoomIn.UseVisualStyleBackColor = True
        '
        'btnPanSEast
        '
        Me.btnPanSEast.Location = New System.Drawing.Point(124, 73)
        Me.btnPanSEast.Name = "btnPanSEast"
        Me.btnPanSEast.Size = New System.Drawing.Size(53, 23)
        Me.btnPanSEast.TabIndex = 12
        Me.btnPanSEast.Text = "S-East"
        Me.btnPanSEast.UseVisualStyleBackColor = True
        '
        'btnPanNorth
        '
        Me.btnPanNorth.Location = New System.Drawing.Point(65, 18)
        Me.btnPanNorth.Name = "btnPanNorth"
        Me.btnPanNorth.Size = New System.Drawing.Size(53, 23)
        Me.btnPanNorth.TabIndex = 11
        Me.btnPanNorth.Text = "North"
        Me.btnPanNorth.UseVisualStyleBackColor = True
        '
        'btnPanWest
        '
        Me.btnPanWest.Location = New System.Drawing.Point(6, 47)
        Me.btnPanWest.Name = "btnPanWest"
        Me.btnPanWest.Size = New System.Drawing.Size(53, 23)
        Me.btnPanWest.TabIndex = 10
        Me.btnPanWest.Text = "West"
        Me.btnPanWest.UseVisualStyleBackColor = True
        '
        'btnPanEast
        '
        Me.btnPanEast.Location = New System.Drawing.Point(124, 47)
        Me.btnPanEast.Name = "btnPanEast"
        Me.btnPanEast.Size = New System.Drawing.Size(53, 23)
        Me.btnPanEast.TabIndex = 9
        Me.btnPanEast.Text = "East"
        Me.btnPanEast.UseVisualStyleBackColor = True
        '
        'grpMapStyle
        '
        Me.grpMapStyle.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grpMapStyle.Controls.Add(Me.cmbMapStyle)
        Me.grpMapStyle.Location = New System.Drawing.Point(398, 553)
        Me.grpMapStyle.Name = "grpMapStyle"
        Me.grpMapStyle.Size = New System.Drawing.Size(159, 45)
        Me.grpMapStyle.TabIndex = 10
        Me.grpMapStyle.TabStop = False
        Me.grpMapStyle.Text = "Map Style"
        '
        'cmbMapStyle
        '
        Me.cmbMapStyle.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmbMapStyle.FormattingEnabled = True
        Me.cmbMapStyle.Location = New System.Drawing.Point(6, 18)
        Me.cmbMapStyle.Name = "cmbMapStyle"
        Me.cmbMapStyle.Size = New System.Drawing.Size(145, 21)
        Me.cmbMapStyle.TabIndex = 2
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.Location = New System.Drawing.Point(679, 581)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(37, 24)
        Me.PictureBox1.TabIndex = 11
        Me.PictureBox1.TabStop = False
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "BlueSphere.ico")
        Me.ImageList1.Images.SetKeyName(1, "RedSphere.ico")
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'lblPushpinDistance
        '
        Me.lblPushpinDistance.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPushpinDistance.Location = New System.Drawing.Point(552, 626)
        Me.lblPushpinDistance.Name = "lblPushpinDistance"
        Me.lblPushpinDistance.Size = New System.Drawing.Size(194, 29)
        Me.lblPushpinDistance.TabIndex = 13
        Me.lblPushpinDistance.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'AxMappointControl1
        '
        Me.AxMappointControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AxMappointControl1.Enabled = True
        Me.AxMappointControl1.Location = New System.Drawing.Point(0, 0)
        Me.AxMappointControl1.Name = "AxMappointControl1"
        Me.AxMappointControl1.OcxState = CType(resources.GetObject("AxMappointControl1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxMappointControl1.Size = New System.Drawing.Size(0, 0)
        Me.AxMappointControl1.TabIndex = 12
        '
        'frmMapping
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(758, 663)
        Me.Controls.Add(Me.lblPushpinDistance)
        Me.Controls.Add(Me.AxMappointControl1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.grpMapStyle)
        Me.Controls.Add(Me.grpMovementControls)
        Me.Controls.Add(Me.btnPrintMap)
        Me.Name = "frmMapping"
        Me.ShowIcon = False
        Me.Text = "frmMapping"
        Me.grpMovementControls.ResumeLayout(False)
        Me.grpMapStyle.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxMappointControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnPrintMap As System.Windows.Forms.Button
    Friend WithEvents grpMovementControls As System.Windows.Forms.GroupBox
    Friend WithEvents btnPanSEast As System.Windows.Forms.Button
    Friend WithEvents btnPanNorth As System.Windows.Forms.Button
    Friend WithEvents btnPanWest As System.Windows.Forms.Button
    Friend WithEvents btnPanEast As System.Windows.Forms.Button
    Friend WithEvents grpMapStyle As System.Windows.Forms.GroupBox
    Friend WithEvents cmbMapStyle As System.Windows.Forms.ComboBox
    Friend WithEvents btnZoomOut As System.Windows.Forms.Button
    Friend WithEvents btnZoomIn As System.Windows.Forms.Button
    Friend WithEvents btnPanNWest As System.Windows.Forms.Button
    Friend WithEvents btnPanNEast As System.Windows.Forms.Button
    Friend WithEvents btnPanSouth As System.Windows.Forms.Button
    Friend WithEvents btnPanSWest As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents AxMappointControl1 As AxMapPoint.AxMappointControl
    Friend WithEvents lblPushpinDistance As System.Windows.Forms.Label
End Class
