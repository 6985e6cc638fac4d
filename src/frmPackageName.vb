''' <summary>
''' Edits the shared package name: on load the box shows the current value, and OK stores the
''' trimmed text and closes with an OK result.
''' </summary>
Public Class frmPackageName

    Private Sub frmPackageName_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtPackageName.Text = packageName
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        packageName = txtPackageName.Text.Trim
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

End Class
