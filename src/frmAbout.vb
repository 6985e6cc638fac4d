''' <summary>
''' Shows the program's product name and assembly version in its label when the form loads.
''' </summary>
Public Class frmAbout

    Private Sub frmAbout_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblAbout.Text = My.Application.Info.ProductName & vbNewLine & "Version " & My.Application.Info.Version.ToString
    End Sub

End Class
