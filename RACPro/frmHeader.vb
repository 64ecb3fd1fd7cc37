' Edits four survey header strings: the caller sets the public fields before showing the form,
' Load copies them into the text boxes, OK writes the edits back and Close leaves them unchanged.
Option Strict Off
Option Explicit On

Public Class frmHeader
    Public surveyName As String
    Public startDate As String
    Public startTime As String
    Public notes As String

    ''' <summary>
    ''' Load fires only before the first display, so field changes made after that do not refresh
    ''' the boxes on later showings.
    ''' </summary>
    Private Sub Header_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtSurveyName.Text = surveyName
        txtStartDate.Text = startDate
        txtStartTime.Text = startTime
        txtNotes.Text = notes
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Hiding rather than closing keeps the form and its fields readable after it returns.
        Me.Hide()
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        surveyName = txtSurveyName.Text
        startDate = txtStartDate.Text
        startTime = txtStartTime.Text
        notes = txtNotes.Text
        Me.Hide()
    End Sub
End Class
