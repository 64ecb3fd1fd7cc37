''' <summary>
''' The Cancel button sets cancelOpen on sendingForm and closes this dialog.
''' </summary>
Public Class frmLoadingData

    Public sendingForm As frmStudy

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        sendingForm.cancelOpen = True
        Me.Close()
    End Sub
End Class
