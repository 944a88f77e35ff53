Namespace My
    Partial Friend Class MyApplication
        ''' <summary>
        ''' The application starts with frmSenha as its main form.
        ''' </summary>
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.UteisFTP.frmSenha
        End Sub
    End Class
End Namespace
