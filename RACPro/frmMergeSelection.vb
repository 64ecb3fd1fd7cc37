''' <summary>
''' Lets the user pick how to combine the study files whose paths the caller puts in selectedRows,
''' then opens one new frmStudy MDI child in the chosen mode. Load lists the file names in order and
''' in reverse, defaults to the append 2-to-1 option, and disables blending when more than two paths
''' are given. The Merge button sets successfulMerge to True before closing, so the caller can tell
''' a merge was started.
''' </summary>
Public Class frmMergeSelection
    Friend successfulMerge As Boolean = False
    ''' <summary>
    ''' Must be set before the form loads, because Load reads its Length.
    ''' </summary>
    Public selectedRows() As String

    Private Sub btnMerge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMerge.Click
        Dim frmStudy As New frmStudy
        frmStudy.MdiParent = frmMainMDI

        If rdoBlendByDistance.Checked Then 'COMPACT
            frmStudy.openForMergeCOMPACT(selectedRows)
        End If
        If rdoAppend2to1.Checked Then 'Append2to1
            ' The second argument tells openForAppend which order to use: 0 for this option, 1 for
            ' the other.
            frmStudy.openForAppend(selectedRows, 0)
        End If
        If rdoAppend1to2.Checked Then 'Append1to2
            frmStudy.openForAppend(selectedRows, 1)
        End If
        successfulMerge = True
        Me.Close()
    End Sub

    Private Sub rdoBlendByDistance_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoBlendByDistance.CheckedChanged

    End Sub

    Private Sub frmMergeSelection_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Three paths disable blending, while two leave it available.
        If selectedRows.Length > 2 Then
            rdoBlendByDistance.Enabled = False
        End If
        rdoAppend2to1.Checked = True
        For ix As Int16 = 0 To selectedRows.Length - 1
            ListBox1.Items.Add(System.IO.Path.GetFileNameWithoutExtension(selectedRows(ix)))
        Next

        ' ListBox2 shows the same names reversed, so A, B appears as B, A.
        For ix As Int16 = selectedRows.Length - 1 To 0 Step -1
            ListBox2.Items.Add(System.IO.Path.GetFileNameWithoutExtension(selectedRows(ix)))
        Next

    End Sub

    Private Sub rdoAppend2to1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoAppend2to1.CheckedChanged

    End Sub

    Private Sub rdoAppend1to2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoAppend1to2.CheckedChanged

    End Sub

    Private Sub Panel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MsgBox("Asdf")
    End Sub
End Class
