' TheFlashBackup ends its process with End, so each test runs the built program as a child process.
Public Class TheFlashBackupTestes

    ''' <summary>
    ''' The built executable sits beside the test assembly.
    ''' </summary>
    Private Shared ReadOnly Programa As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "TheFlashBackup.exe")

    Private Shared Function Iniciar(argumentos As String) As Process
        ' The program path is quoted so a path with spaces stays one argument to mono.
        Dim inicio As New ProcessStartInfo("mono", """" & Programa & """ " & argumentos) With {.UseShellExecute = False}
        Return Process.Start(inicio)
    End Function

    ''' <summary>
    ''' Polls on the test thread every 200 ms until the condition holds, returning False once the
    ''' seconds run out. The program runs in another process, so Ui's UI-thread helpers are not
    ''' used.
    ''' </summary>
    Private Shared Function Aguardar(condicao As Func(Of Boolean), Optional segundos As Integer = 30) As Boolean
        Dim limite As Date = Now.AddSeconds(segundos)
        Do Until condicao()
            If Now > limite Then Return False
            Threading.Thread.Sleep(200)
        Loop
        Return True
    End Function

    Private Shared Sub Encerrar(processo As Process)
        ' Kill only while running, since killing an exited process throws.
        If Not processo.HasExited Then processo.Kill()
    End Sub

    <Fact>
    Public Sub Abertura_SemArgumentosMostraAJanelaVazia()
        Dim processo = Iniciar("")
        Try
            ' xdotool prints window ids whose name matches frmPrincipal exactly; any output means
            ' the window is up.
            Assert.True(Aguardar(Function() Process.Start(New ProcessStartInfo("xdotool", "search --name ^frmPrincipal$") With {.UseShellExecute = False, .RedirectStandardOutput = True}).StandardOutput.ReadToEnd().Trim() <> ""))
            Assert.False(processo.HasExited)
        Finally
            Encerrar(processo)
        End Try
    End Sub

    <Fact>
    Public Sub B1_EnviaOZipPorFtpEAnotaADataNoLog()
        Dim nome As String = "cliente_" & Guid.NewGuid().ToString("N") & ".zip"
        Dim zip As String = IO.Path.Combine("/tmp", nome)
        IO.File.WriteAllText(zip, "conteúdo do backup")
        Dim log As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "EnvioFTP", "LogBackup.ini")
        ' The log is reset to just its section header, so an UltimoBackup line must come from this
        ' run.
        IO.File.WriteAllText(log, "[DadosBackup]" & vbCrLf)

        ' -c is the local zip and -a the name it is sent under; the upload is checked under that
        ' name.
        Dim processo = Iniciar("-c=" & zip & " -a=" & nome)
        Try
            Dim enviado As String = IO.Path.Combine(Dados, "ftp", "BackupClientes", nome)
            Assert.True(Aguardar(Function() IO.File.ReadAllLines(log).Contains("UltimoBackup=" & Now.ToString("dd/MM/yyyy"))))
            Assert.Equal("conteúdo do backup", IO.File.ReadAllText(enviado))
        Finally
            Encerrar(processo)
        End Try
    End Sub

    <Fact>
    Public Sub B2_FalhaNoEnvioMandaEmailAoSuporte()
        Dim nome As String = "falta_" & Guid.NewGuid().ToString("N") & ".zip"
        Dim pasta As String = IO.Path.Combine(Dados, "emails")
        ' Existing mails are counted so a new file reveals the error mail.
        Dim antes = IO.Directory.GetFiles(pasta).Length
        ' The zip path is never created, so the send fails.
        Dim processo = Iniciar("-c=/tmp/" & nome & " -a=" & nome)
        Try
            Assert.True(Aguardar(Function() IO.Directory.GetFiles(pasta).Length > antes))
            ' The newest file by name is read; removing "=" before a line break joins
            ' quoted-printable soft line breaks so the long subject matches whole.
            Dim email As String = IO.File.ReadAllText(IO.Directory.GetFiles(pasta).OrderBy(Function(f) f).Last()).Replace("=" & vbCrLf, "")
            Assert.Contains("From: suporte@backupsuporte.example", email)
            Assert.Contains("To: suporte@backupsuporte.example", email)
            Assert.Contains("Subject: << The Flash Backup >> (frmBackup) |Erro ao efetuar Backup| -> ERRO:", email)
            Assert.Contains("Arquivo: ftp://ftp.backupsuporte.example/BackupClientes/" & nome, email)
        Finally
            Encerrar(processo)
        End Try
    End Sub

End Class
