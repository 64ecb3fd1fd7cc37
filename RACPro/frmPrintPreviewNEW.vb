' Shows a C1PrintDocument supplied by the caller and lets the user print it or export it to PDF or
' RTF. The caller must set documentToPreview, and filename for exports, before the form loads,
' because Load binds the document to the preview pane. Both export buttons go through export with
' a base filename and a format tag.
Imports C1.C1Preview
Imports System.IO
Public Class frmPrintPreviewNEW
    Friend documentToPreview As C1PrintDocument
    ''' <summary>
    ''' Only the name without its extension is used, as the save dialog's suggested name:
    ''' "C:\r\sales.dat" gives "sales".
    ''' </summary>
    Friend filename As String
    Public reportHeader As String

    Private Sub C1PreviewPane1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles C1PreviewPane1.MouseClick
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            C1PreviewPane1.DoZoomOut()
        End If
    End Sub

    Private Sub frmPrintPreviewNEW_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Removing the context menu leaves the right click free for the zoom-out handler.
        C1PreviewPane1.ContextMenuStrip = Nothing
        C1PreviewPane1.Document = documentToPreview
    End Sub

    Private Sub btnPDF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPDF.Click
        export(Path.GetFileNameWithoutExtension(filename), "PDF")
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        C1PreviewPane1.ShowPrintProgressDialog = True
        C1PreviewPane1.Print()
    End Sub

    Private Sub export(ByVal defaultFilename As String, ByVal filter As String)

        Dim dlg As New SaveFileDialog
        dlg.FileName = defaultFilename
        dlg.Filter = _
            "Adobe PDF (*.pdf)|*.pdf|" & _
            "Rich Text Format (RTF) (*.rtf)|*.rtf|" & _
            "All Files (*.*)|*.*"
        ' Filter indexes start at 1, and UCase makes the match case-insensitive: "pdf" selects 1,
        ' "RTF" selects 2, and anything else selects "All Files" at 3.
        Select Case UCase(filter)
            Case "PDF"
                dlg.FilterIndex = 1
            Case "RTF"
                dlg.FilterIndex = 2
            Case Else
                dlg.FilterIndex = 3
        End Select
        If dlg.ShowDialog <> DialogResult.Cancel Then
            ' RTF uses its own exporter, with the options dialog turned off and pagination on.
            ' Every other format goes to the document's own Export.
            If UCase(filter) = "RTF" Then
                Dim rtfExp As New C1.C1Preview.Export.RtfExporter
                rtfExp.Document = documentToPreview
                rtfExp.ShowOptions = False
                rtfExp.Paginated = True
                rtfExp.Export(dlg.FileName)
            Else
                documentToPreview.Export(dlg.FileName, True)
            End If
        End If
    End Sub

    Private Sub btnRTF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRTF.Click
        export(Path.GetFileNameWithoutExtension(filename), "RTF")
    End Sub

End Class
