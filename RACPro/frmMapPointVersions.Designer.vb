<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMapPointVersions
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.grpNorthAmerica = New System.Windows.Forms.GroupBox
        Me.grpEurope = New System.Windows.Forms.GroupBox
        Me.btnOk = New System.Windows.Forms.Button
        Me.chkDontAskAgain = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(250, 17)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Which verion of MapPoint you would like to use?"
        '
        'grpNorthAmerica
        '
        Me.grpNorthAmerica.Location = New System.Drawing.Point(12, 29)
        Me.grpNorthAmerica.Name = "grpNorthAmerica"
        Me.grpNorthAmerica.Size = New System.Drawing.Size(250, 85)
        Me.grpNorthAmerica.TabIndex = 2
        Me.grpNorthAmerica.TabStop = False
        Me.grpNorthAmerica.Text = "North America"
        '
        'grpEurope
        '
        Me.grpEurope.Location = New System.Drawing.Point(12, 146)
        Me.grpEurope.Name = "grpEurope"
        Me.grpEurope.Size = New System.Drawing.Size(250, 85)
        Me.grpEurope.TabIndex = 3
        Me.grpEurope.TabStop = False
        Me.grpEurope.Text = "Europe"
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(187, 237)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 23)
        Me.btnOk.TabIndex = 4
        Me.btnOk.Text = "Ok"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'chkDontAskAgain
        '
        Me.chkDontAskAgain.AutoSize = True
        Me.chkDontAskAgain.Location = New System.Drawing.Point(15, 237)
        Me.chkDontAskAgain.Name = "chkDontAskAgain"
        Me.chkDontAskAgain.Size = New System.Drawing.Size(108, 17)
        Me.chkDontAskAgain.TabIndex = 5
        Me.chkDontAskAgain.Text = "Don't show again"
        Me.chkDontAskAgain.UseVisualStyleBackColor = True
        '
        'frmMapPointVersions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(269, 269)
        Me.ControlBox = False
        Me.Controls.Add(Me.chkDontAskAgain)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.grpNorthAmerica)
        Me.Controls.Add(Me.grpEurope)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMapPointVersions"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmMapPointVersions"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents grpNorthAmerica As System.Windows.Forms.GroupBox
    Friend WithEvents grpEurope As System.Windows.Forms.GroupBox
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents chkDontAskAgain As System.Windows.Forms.CheckBox
End Class
