''' <summary>
''' Shows a dialog that lists available versions for two regions as radio buttons and reports the
''' path of the chosen one. The caller fills the parallel version and path arrays before the form
''' loads. Load builds one button per version, stores the matching path in its Tag, then stacks the
''' two group boxes, the checkbox and the Ok button to fit. Ok copies the checked button's Tag into
''' selectedPath and closes the form.
''' </summary>
Public Class frmMapPointVersions
    ''' <summary>
    ''' Parallel to pathUSA, so the path for versionsUSA(i) is pathUSA(i); the EUR pair follows the
    ''' same rule.
    ''' </summary>
    Public versionsUSA() As String
    Public pathUSA() As String
    Public versionsEUR() As String
    Public pathEUR() As String
    ''' <summary>The path of the version checked when Ok was pressed, for the caller to read.</summary>
    Public selectedPath As String
    Private WithEvents rdoMapPointUSA As New RadioButton()
    Private WithEvents rdoMapPointEUR As New RadioButton()

    Private Sub frmMapPointVersions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim leftPos As Int16 = 18
        Dim topStep As Int16 = 16
        For Each version As String In versionsUSA
            rdoMapPointUSA = New RadioButton()
            rdoMapPointUSA.Location = New Point(leftPos, grpNorthAmerica.Location.Y + topStep)
            rdoMapPointUSA.Text = getMapPointName(version)
            ' Array.IndexOf returns the first match, so duplicate version strings all get the path
            ' of the first one.
            rdoMapPointUSA.Tag = pathUSA(Array.IndexOf(versionsUSA, version))
            Me.Controls.Add(rdoMapPointUSA)
            rdoMapPointUSA.BringToFront()
            ' Buttons start 16 below the group top and sit 23 apart, so three versions land at
            ' +16, +39 and +62.
            topStep += 23
        Next

        grpNorthAmerica.Location = New System.Drawing.Point(12, 29)
        ' Sizes the group to end 36 below the last button created.
        grpNorthAmerica.Height = rdoMapPointUSA.Location.Y - grpNorthAmerica.Location.Y + 36

        grpEurope.Location = New System.Drawing.Point(12, grpNorthAmerica.Height + grpNorthAmerica.Location.Y + 6)

        topStep = 16
        For Each version As String In versionsEUR
            rdoMapPointEUR = New RadioButton()
            rdoMapPointEUR.Location = New Point(leftPos, grpEurope.Location.Y + topStep)
            rdoMapPointEUR.Text = getMapPointName(version)
            rdoMapPointEUR.Tag = pathEUR(Array.IndexOf(versionsEUR, version))
            Me.Controls.Add(rdoMapPointEUR)
            rdoMapPointEUR.BringToFront()
            topStep += 23
        Next

        grpEurope.Height = rdoMapPointEUR.Location.Y - grpEurope.Location.Y + 36

        chkDontAskAgain.Location = New System.Drawing.Point(15, grpEurope.Location.Y + grpEurope.Height + 6)

        btnOk.Top = chkDontAskAgain.Top

        Me.Height = btnOk.Location.Y + btnOk.Height + 36
    End Sub

    ''' <summary>
    ''' Known version strings get a display name; any other string gets a placeholder instead of an
    ''' error.
    ''' </summary>
    Private Function getMapPointName(ByVal version As String) As String
        Select Case version
            Case "11.0"
                Return "MapPoint 2004"
            Case "13.0"
                Return "MapPoint 2006"
            Case "16.0"
                Return "MapPoint 2009"
            Case "17.0"
                Return "MapPoint 2010"
            Case "18.0"
                Return "MapPoint 2011"
            Case "19.0"
                Return "MapPoint 2013"
            Case Else
                Return "MapPoint ????"
        End Select
    End Function

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' All buttons share the form as their container, so at most one is checked; if none is,
        ' selectedPath keeps its previous value.
        For Each choice As RadioButton In Me.Controls.OfType(Of RadioButton)()
            If choice.Checked Then selectedPath = CStr(choice.Tag)
        Next
        Me.Close()
    End Sub
End Class
