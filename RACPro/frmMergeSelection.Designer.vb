<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMergeSelection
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
        Me.rdoBlendByDistance = New System.Windows.Forms.RadioButton()
        Me.rdoAppend1to2 = New System.Windows.Forms.RadioButton()
        Me.rdoAppend2to1 = New System.Windows.Forms.RadioButton()
        Me.btnMerge = New System.Windows.Forms.Button()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.ListBox2 = New System.Windows.Forms.ListBox()
        Me.SuspendLayout()
        '
        'rdoBlendByDistance
        '
        Me.rdoBlendByDistance.AutoSize = True
        Me.rdoBlendByDistance.Location = New System.Drawing.Point(79, 147)
        Me.rdoBlendByDistance.Name = "rdoBlendByDistance"
        Me.rdoBlendByDistance.Size = New System.Drawing.Size(111, 17)
        Me.rdoBlendByDistance.TabIndex = 3
        Me.rdoBlendByDistance.TabStop = True
        Me.rdoBlendByDistance.Text = "Blend by Distance"
        Me.rdoBlendByDistance.UseVisualStyleBackColor = True
        '
        'rdoAppend1to2
        '
        Me.rdoAppend1to2.AutoSize = True
        Me.rdoAppend1to2.Location = New System.Drawing.Point(149, 113)
        Me.rdoAppend1to2.Name = "rdoAppend1to2"
        Me.rdoAppend1to2.Size = New System.Drawing.Size(79, 17)
        Me.rdoAppend1to2.TabIndex = 2
        Me.rdoAppend1to2.TabStop = True
        Me.rdoAppend1to2.Text = "Last to First"
        Me.rdoAppend1to2.UseVisualStyleBackColor = True
        '
        'rdoAppend2to1
        '
        Me.rdoAppend2to1.AutoSize = True
        Me.rdoAppend2to1.Checked = True
        Me.rdoAppend2to1.Location = New System.Drawing.Point(12, 113)
        Me.rdoAppend2to1.Name = "rdoAppend2to1"
        Me.rdoAppend2to1.Size = New System.Drawing.Size(79, 17)
        Me.rdoAppend2to1.TabIndex = 1
        Me.rdoAppend2to1.TabStop = True
        Me.rdoAppend2to1.Text = "First to Last"
        Me.rdoAppend2to1.UseVisualStyleBackColor = True
        '
        'btnMerge
        '
        Me.btnMerge.Location = New System.Drawing.Point(97, 170)
        Me.btnMerge.Name = "btnMerge"
        Me.btnMerge.Size = New System.Drawing.Size(75, 23)
        Me.btnMerge.TabIndex = 0
        Me.btnMerge.Text = "&Merge"
        Me.btnMerge.UseVisualStyleBackColor = True
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(12, 12)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.SelectionMode = System.Windows.Forms.SelectionMode.None
        Me.ListBox1.Size = New System.Drawing.Size(120, 95)
        Me.ListBox1.TabIndex = 4
        Me.ListBox1.TabStop = False
        '
        'ListBox2
        '
        Me.ListBox2.FormattingEnabled = True
        Me.ListBox2.Location = New System.Drawing.Point(149, 12)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.SelectionMode = System.Windows.Forms.SelectionMode.None
        Me.ListBox2.Size = New System.Drawing.Size(120, 95)
        Me.ListBox2.TabIndex = 5
        Me.ListBox2.TabStop = False
        '
        'frmMergeSelection
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(281, 206)
        Me.Controls.Add(Me.ListBox2)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.btnMerge)
        Me.Controls.Add(Me.rdoAppend2to1)
        Me.Controls.Add(Me.rdoAppend1to2)
        Me.Controls.Add(Me.rdoBlendByDistance)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMergeSelection"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Merge Style"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rdoBlendByDistance As System.Windows.Forms.RadioButton
    Friend WithEvents rdoAppend1to2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoAppend2to1 As System.Windows.Forms.RadioButton
    Friend WithEvents btnMerge As System.Windows.Forms.Button
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents ListBox2 As System.Windows.Forms.ListBox
End Class
