' Shows an About dialog with the program name, version and an editable serial box whose text is
' re-checked on every change. The TextChanged handler calls validateSerial and, when it returns
' true, reads licenseType, expired and expirationDate from serialNumberInfo to colour the labels
' and indicator shape and to enable OK. OK, or Enter while OK is enabled, copies the box text into
' serialNumberInfo.bc, calls XMLSerialNumberWriteAll and closes with DialogResult.OK. Escape
' closes without writing anything.
Imports VB = Microsoft.VisualBasic
Public Class frmAbout
    Private Sub frmAbout_FormClosing _
            (ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) _
            Handles Me.FormClosing
    End Sub

    Private Sub frmAbout_KeyDown(ByVal sender As Object, _
                                 ByVal e As System.Windows.Forms.KeyEventArgs) _
                                 Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub frmAbout_KeyPress(ByVal sender As Object, _
                                  ByVal e As System.Windows.Forms.KeyPressEventArgs) _
                                  Handles Me.KeyPress
    End Sub

    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "About RACPro"
        lblProgramName.Text = "RACPro"
        lblVersion.Text = modModule1.getAppVersion()

        ' Assigning a different value to txtSerial.Text raises TextChanged, so the stored value is
        ' validated and the labels are filled as the form loads.
        txtSerial.Text = serialNumberInfo.bc
    End Sub

    Private Sub lnkSolnolia_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSolnolia.LinkClicked
        Process.Start("http://www.solnolia.com")
    End Sub

    Private Sub txtSerial_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSerial.Enter
        ' Selecting everything on entry means typing replaces the whole serial instead of
        ' inserting into it.
        txtSerial.Focus()
        txtSerial.SelectAll()
    End Sub

    Private Sub txtSerial_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSerial.KeyDown
        ' Enter submits only while OK is enabled, which the last TextChanged sets only for a valid
        ' serial. Both arguments are passed as Nothing because btnOk_Click does not read them.
        If btnOk.Enabled Then
            If e.KeyCode = Keys.Enter Then
                btnOk_Click(Nothing, Nothing)
            End If
        End If
    End Sub

    Private Sub txtSerial_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSerial.TextChanged
        If validateSerial(txtSerial.Text) Then
            lblRegistrationType2.ForeColor = Color.Black
            lblRegistrationType2.Text = serialNumberInfo.licenseType

            If serialNumberInfo.expired Then
                btnOk.Enabled = False
                shpValidSerial.FillColor = Color.Red
                lblExpirationDate.ForeColor = Color.Red
            Else
                btnOk.Enabled = True
                shpValidSerial.FillColor = Color.Green
                lblExpirationDate.ForeColor = Color.Black
            End If

            ' This check runs after the expiry check and overrides it. With expired True and
            ' licenseType "Fully Licensed", OK is first disabled, then re-enabled. The shape ends
            ' green.
            If serialNumberInfo.licenseType = "Fully Licensed" Then
                lblExpirationDate.Text = "Fully Licensed"
                btnOk.Enabled = True
                shpValidSerial.FillColor = Color.Green
                lblExpirationDate.ForeColor = Color.Black
            Else
                lblExpirationDate.Text = serialNumberInfo.expirationDate
            End If

        Else
            ' Failed validation disables OK, so neither the button nor Enter can store this text.
            btnOk.Enabled = False
            shpValidSerial.FillColor = Color.Red
            lblRegistrationType2.ForeColor = Color.Red
            lblExpirationDate.ForeColor = Color.Red
            lblRegistrationType2.Text = "Invalid"
            lblExpirationDate.Text = "Invalid"
        End If

    End Sub

    Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' The text is stored before XMLSerialNumberWriteAll is called, so that call runs with the
        ' new value in place.
        serialNumberInfo.bc = txtSerial.Text

        modModule1.XMLSerialNumberWriteAll()
        ' OK lets the caller tell a save apart from an Escape close.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub txtSerial_MaskInputRejected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles txtSerial.MaskInputRejected

    End Sub

    Private Sub DrawACircle(ByRef g As System.Drawing.Graphics, ByRef center As System.Drawing.Point, ByVal radius As Integer)
        Dim pen As New Pen(Color.Red)
        ' Draw an ellipse that exactly fits the
        ' rectangular region.
        Dim rectangle As New Rectangle(center.X / 2, center.Y / 2, radius * 2, radius * 2)
        ' The ellipse fits a square of side twice the radius, so radius 10 gives a 20 by 20
        ' circle.
        g.DrawEllipse(pen, rectangle)
        ' Fill the ellipse with a brush.
        g.FillEllipse(Brushes.Red, rectangle)
    End Sub

End Class
