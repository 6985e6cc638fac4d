Namespace My

    ' Visual Basic's application framework: frmMaster's default instance is the main form.
    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.dbHelperCreator.frmMaster
        End Sub

    End Class

End Namespace
