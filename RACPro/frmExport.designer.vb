<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExport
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
        Me.SaveFileDialog = New System.Windows.Forms.SaveFileDialog
        Me.progressBar = New System.Windows.Forms.ProgressBar
        Me.lblPercentProgress = New System.Windows.Forms.Label
        Me.btnOpen = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblCountProgress = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'SaveFileDialog
        '
        '
        'progressBar
        '
        Me.progressBar.Location = New System.Drawing.Point(12, 42)
        Me.progressBar.Name = "progressBar"
        Me.progressBar.Size = New System.Drawing.Size(344, 25)
        Me.progressBar.TabIndex = 0
        '
        'lblPercentProgress
        '
        Me.lblPercentProgress.Location = New System.Drawing.Point(12, 70)
        Me.lblPercentProgress.Name = "lblPercentProgress"
        Me.lblPercentProgress.Size = New System.Drawing.Size(344, 13)
        Me.lblPercentProgress.TabIndex = 1
        Me.lblPercentProgress.Text = "0%"
        Me.lblPercentProgress.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnOpen
        '
        Me.btnOpen.Location = New System.Drawing.Point(265, 12)
        Me.btnOpen.Name = "btnOpen"
        Me.btnOpen.Size = New System.Drawing.Size(91, 24)
        Me.btnOpen.TabIndex = 2
        Me.btnOpen.Text = "Open File"
        Me.btnOpen.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(15, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(55, 62)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "GroupBox1"
        Me.GroupBox1.Visible = False
        '
        'lblCountProgress
        '
        Me.lblCountProgress.Location = New System.Drawing.Point(12, 23)
        Me.lblCountProgress.Name = "lblCountProgress"
        Me.lblCountProgress.Size = New System.Drawing.Size(344, 18)
        Me.lblCountProgress.TabIndex = 4
        Me.lblCountProgress.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'frmExport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(368, 86)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnOpen)
        Me.Controls.Add(Me.lblPercentProgress)
        Me.Controls.Add(Me.progressBar)
        Me.Controls.Add(Me.lblCountProgress)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmExport"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmExport"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SaveFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents progressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents lblPercentProgress As System.Windows.Forms.Label
    Friend WithEvents btnOpen As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblCountProgress As System.Windows.Forms.Label
End Class
