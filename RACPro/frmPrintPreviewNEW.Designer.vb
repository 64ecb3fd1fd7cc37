<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintPreviewNEW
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
        Me.C1PrintDocument1 = New C1.C1Preview.C1PrintDocument()
        Me.btnRTF = New System.Windows.Forms.Button()
        Me.btnPDF = New System.Windows.Forms.Button()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.C1PreviewPane1 = New C1.Win.C1Preview.C1PreviewPane()
        CType(Me.C1PrintDocument1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1PreviewPane1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnRTF
        '
        Me.btnRTF.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRTF.Location = New System.Drawing.Point(610, 12)
        Me.btnRTF.Name = "btnRTF"
        Me.btnRTF.Size = New System.Drawing.Size(71, 23)
        Me.btnRTF.TabIndex = 3
        Me.btnRTF.Text = "RTF"
        Me.btnRTF.UseVisualStyleBackColor = True
        '
        'btnPDF
        '
        Me.btnPDF.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPDF.Location = New System.Drawing.Point(533, 12)
        Me.btnPDF.Name = "btnPDF"
        Me.btnPDF.Size = New System.Drawing.Size(71, 23)
        Me.btnPDF.TabIndex = 2
        Me.btnPDF.Text = "PDF"
        Me.btnPDF.UseVisualStyleBackColor = True
        '
        'btnPrint
        '
        Me.btnPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPrint.Location = New System.Drawing.Point(456, 12)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(71, 23)
        Me.btnPrint.TabIndex = 1
        Me.btnPrint.Text = "Print"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'C1PreviewPane1
        '
        Me.C1PreviewPane1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.C1PreviewPane1.Location = New System.Drawing.Point(12, 41)
        Me.C1PreviewPane1.Name = "C1PreviewPane1"
        Me.C1PreviewPane1.Size = New System.Drawing.Size(669, 418)
        Me.C1PreviewPane1.TabIndex = 6
        '
        'frmPrintPreviewNEW
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(693, 471)
        Me.Controls.Add(Me.C1PreviewPane1)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.btnRTF)
        Me.Controls.Add(Me.btnPDF)
        Me.Name = "frmPrintPreviewNEW"
        Me.Text = "Print Preview"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.C1PrintDocument1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1PreviewPane1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents C1PrintDocument1 As C1.C1Preview.C1PrintDocument
    Friend WithEvents btnRTF As System.Windows.Forms.Button
    Friend WithEvents btnPDF As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents C1PreviewPane1 As C1.Win.C1Preview.C1PreviewPane
End Class
