' Stand-in for My.Computer.Network.UploadFile, compiled into TheFlashBackup: Mono's VB runtime throws
' inside its progress dialog when showUI is True, so this member uploads through the same runtime
' call without the dialog. The call in frmprincipal.vb stays as written.
Namespace My

    Partial Friend Class MyComputer
        Public Shadows ReadOnly Property Network As RedeSemDialogo = New RedeSemDialogo()
    End Class

    Friend Class RedeSemDialogo
        Inherits Global.Microsoft.VisualBasic.Devices.Network

        Public Shadows Sub UploadFile(ByVal sourceFileName As String, ByVal address As String, ByVal userName As String, ByVal password As String, ByVal showUI As Boolean, ByVal connectionTimeout As Integer)
            MyBase.UploadFile(sourceFileName, address, userName, password, False, connectionTimeout)
        End Sub
    End Class

End Namespace
