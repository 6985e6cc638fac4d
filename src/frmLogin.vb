' frmLogin is a plain stand-in for the sign-in service, which is not known and cannot be reached
' here: it checks nothing, keeps the e-mail and password entered and saves them for the next start.
Public Class frmLogin

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        SaveCredentials(txtEmail.Text.Trim, txtPassword.Text)
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

End Class
