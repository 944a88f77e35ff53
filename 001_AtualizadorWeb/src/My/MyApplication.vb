Namespace My
    Partial Friend Class MyApplication
        ''' <summary>
        ''' The application framework calls this once at startup to choose its main form.
        ''' </summary>
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.AtualizadorWeb.frmPrincipal
        End Sub
    End Class
End Namespace
