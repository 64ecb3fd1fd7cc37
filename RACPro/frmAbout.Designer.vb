<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAbout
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.lblRegistrationType2 = New System.Windows.Forms.Label()
        Me.lblRegistrationType = New System.Windows.Forms.Label()
        Me.lblExpirationDate = New System.Windows.Forms.Label()
        Me.txtExpires = New System.Windows.Forms.Label()
        Me.txtSerial = New System.Windows.Forms.MaskedTextBox()
        Me.lblSerialNumber = New System.Windows.Forms.Label()
        Me.ShapeContainer2 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.shpValidSerial = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.lblProgramName = New System.Windows.Forms.Label()
        Me.lnkSolnolia = New System.Windows.Forms.LinkLabel()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnOk)
        Me.GroupBox1.Controls.Add(Me.lblRegistrationType2)
        Me.GroupBox1.Controls.Add(Me.lblRegistrationType)
        Me.GroupBox1.Controls.Add(Me.lblExpirationDate)
        Me.GroupBox1.Controls.Add(Me.txtExpires)
        Me.GroupBox1.Controls.Add(Me.txtSerial)
        Me.GroupBox1.Controls.Add(Me.lblSerialNumber)
        Me.GroupBox1.Controls.Add(Me.ShapeContainer2)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 77)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(301, 77)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(234, 44)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(64, 27)
        Me.btnOk.TabIndex = 9
        Me.btnOk.Text = "Ok"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'lblRegistrationType2
        '
        Me.lblRegistrationType2.Location = New System.Drawing.Point(96, 43)
        Me.lblRegistrationType2.Name = "lblRegistrationType2"
        Me.lblRegistrationType2.Size = New System.Drawing.Size(88, 13)
        Me.lblRegistrationType2.TabIndex = 13
        Me.lblRegistrationType2.Text = "Fully Licensed2"
        '
        'lblRegistrationType
        '
        Me.lblRegistrationType.AutoSize = True
        Me.lblRegistrationType.Location = New System.Drawing.Point(6, 43)
        Me.lblRegistrationType.Name = "lblRegistrationType"
        Me.lblRegistrationType.Size = New System.Drawing.Size(93, 13)
        Me.lblRegistrationType.TabIndex = 12
        Me.lblRegistrationType.Text = "Registration Type:"
        '
        'lblExpirationDate
        '
        Me.lblExpirationDate.Location = New System.Drawing.Point(96, 61)
        Me.lblExpirationDate.Name = "lblExpirationDate"
        Me.lblExpirationDate.Size = New System.Drawing.Size(88, 13)
        Me.lblExpirationDate.TabIndex = 10
        Me.lblExpirationDate.Text = "99/99/9999"
        '
        'txtExpires
        '
        Me.txtExpires.AutoSize = True
        Me.txtExpires.Location = New System.Drawing.Point(55, 61)
        Me.txtExpires.Name = "txtExpires"
        Me.txtExpires.Size = New System.Drawing.Size(44, 13)
        Me.txtExpires.TabIndex = 9
        Me.txtExpires.Text = "Expires:"
        '
        'txtSerial
        '
        Me.txtSerial.AsciiOnly = True
        Me.txtSerial.Location = New System.Drawing.Point(88, 13)
        Me.txtSerial.Mask = ">AAAA-AAAA-AAAA-AAAA-AAAA"
        Me.txtSerial.Name = "txtSerial"
        Me.txtSerial.Size = New System.Drawing.Size(190, 20)
        Me.txtSerial.TabIndex = 7
        '
        'lblSerialNumber
        '
        Me.lblSerialNumber.AutoSize = True
        Me.lblSerialNumber.Location = New System.Drawing.Point(6, 16)
        Me.lblSerialNumber.Name = "lblSerialNumber"
        Me.lblSerialNumber.Size = New System.Drawing.Size(76, 13)
        Me.lblSerialNumber.TabIndex = 6
        Me.lblSerialNumber.Text = "Serial Number:"
        '
        'ShapeContainer2
        '
        Me.ShapeContainer2.Location = New System.Drawing.Point(3, 16)
        Me.ShapeContainer2.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer2.Name = "ShapeContainer2"
        Me.ShapeContainer2.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.shpValidSerial})
        Me.ShapeContainer2.Size = New System.Drawing.Size(295, 58)
        Me.ShapeContainer2.TabIndex = 14
        Me.ShapeContainer2.TabStop = False
        '
        'shpValidSerial
        '
        Me.shpValidSerial.FillColor = System.Drawing.Color.Green
        Me.shpValidSerial.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpValidSerial.Location = New System.Drawing.Point(278, 1)
        Me.shpValidSerial.Name = "shpValidSerial"
        Me.shpValidSerial.Size = New System.Drawing.Size(10, 10)
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lblVersion)
        Me.GroupBox2.Controls.Add(Me.lblProgramName)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 5)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(301, 66)
        Me.GroupBox2.TabIndex = 7
        Me.GroupBox2.TabStop = False
        '
        'lblVersion
        '
        Me.lblVersion.Location = New System.Drawing.Point(6, 48)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(286, 15)
        Me.lblVersion.TabIndex = 2
        Me.lblVersion.Text = "v1.1.1"
        Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblProgramName
        '
        Me.lblProgramName.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgramName.Location = New System.Drawing.Point(6, 16)
        Me.lblProgramName.Name = "lblProgramName"
        Me.lblProgramName.Size = New System.Drawing.Size(286, 32)
        Me.lblProgramName.TabIndex = 0
        Me.lblProgramName.Text = "PROGRAM_NAME"
        Me.lblProgramName.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lnkSolnolia
        '
        Me.lnkSolnolia.Location = New System.Drawing.Point(12, 157)
        Me.lnkSolnolia.Name = "lnkSolnolia"
        Me.lnkSolnolia.Size = New System.Drawing.Size(298, 14)
        Me.lnkSolnolia.TabIndex = 8
        Me.lnkSolnolia.TabStop = True
        Me.lnkSolnolia.Text = "www.solnolia.com"
        Me.lnkSolnolia.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'frmAbout
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(322, 175)
        Me.Controls.Add(Me.lnkSolnolia)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAbout"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "About PROGRAM_NAME"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblExpirationDate As System.Windows.Forms.Label
    Friend WithEvents txtExpires As System.Windows.Forms.Label
    Friend WithEvents txtSerial As System.Windows.Forms.MaskedTextBox
    Friend WithEvents lblSerialNumber As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lblProgramName As System.Windows.Forms.Label
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents lnkSolnolia As System.Windows.Forms.LinkLabel
    Friend WithEvents lblRegistrationType As System.Windows.Forms.Label
    Friend WithEvents lblRegistrationType2 As System.Windows.Forms.Label
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Private WithEvents ShapeContainer2 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Private WithEvents shpValidSerial As Microsoft.VisualBasic.PowerPacks.OvalShape
End Class
