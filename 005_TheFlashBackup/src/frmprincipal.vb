' Uploads a backup file to an FTP folder when the program starts with command-line switches, then
' records the date or reports the failure. At load, the -c= switch supplies the local file path
' and the -a= switch the remote file name; both are passed to the five-argument EnviarFTP. On
' success it writes the short date to an INI file beside the executable and shows a message. On
' any exception it builds a subject and body in the shared fields, mails them through Enviaremail
' and shows an error. Either outcome then ends the process with End.
Imports System.Net

Imports System.Net.Mail
Imports System.Runtime.InteropServices

Public Class frmprincipal

    ''' <summary>
    ''' Subject and body are filled in by the failure handlers just before they call Enviaremail.
    ''' </summary>
    Public sAssuntoEmail, sConteudoEmail, sEmpresa As String
    Public EmailDestino
    ''' <summary>
    ''' Filled from the -c= and -a= switches in the Load handler, and left Nothing when a switch is
    ''' absent.
    ''' </summary>
    Private sArquivoCaminhoBKP, sArquivo, sFormAbrir As String

    ''' <summary>
    ''' Win32 call that writes key=value under a [section] of an INI file; Auto lets the runtime
    ''' choose the Unicode or ANSI entry point.
    ''' </summary>
    Declare Auto Function WritePrivateProfileString Lib "Kernel32" (ByVal lpAppName As String, _
    ByVal lpKeyName As String, ByVal lpString As String, _
     ByVal lpFileName As String) As Integer

    Private Sub EnviarFTP()

        Dim sZipOrigem = ""
        Dim sFtpEnd = ""
        Dim sUserFTP = ""
        Dim sSenhaFTP = ""

        Try
            My.Computer.Network.UploadFile(sZipOrigem, sFtpEnd, sUserFTP, sSenhaFTP, True, 500)

            MessageBox.Show("Arquivo enviado com segurança", "Ei!", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch erroftp As Exception
            sAssuntoEmail = "<< Email do The Flash Backup >>  |Erro ao efetuar Backup| -> ERRO:"
            sConteudoEmail = " o arquivo não foi enviado para o servidor FTP,"
            sConteudoEmail += " o erro retornado do sistema foi ->" & erroftp.Message
            sConteudoEmail += " Verifique com a empresa " & sEmpresa & " e faça os testes necessários."

            Enviaremail(sAssuntoEmail, sConteudoEmail)
            MessageBox.Show("Erro ao Conectar o Servidor FTP, Verifique com o Suporte.", "Ei!", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End
        End Try

    End Sub

    ''' <summary>
    ''' Builds an HTML message and sends it over SMTP on port 587 with SSL. Any send exception is
    ''' swallowed, so a mail failure never escapes into the caller's Catch block.
    ''' </summary>
    Function Enviaremail(ByVal strAssunto, ByVal strMensagem)

        EmailDestino = "suporte@backupsuporte.example"

        Dim aEmailDe = "suporte@backupsuporte.example"
        Dim aSenhaEmail = "<SENHA_SMTP>"
        Dim aEmailPara As String = EmailDestino
        Dim aSMTP = "smtp.backupsuporte.example"

        If strAssunto = "" Then
            strAssunto = "Email sem Assunto"
        ElseIf strAssunto = "" Then
            strAssunto = "Email Vazio"
        End If

        Dim oEmail As New MailMessage
        oEmail.From = New MailAddress("<" & aEmailDe & ">")
        oEmail.To.Add("<" & aEmailPara & ">")
        oEmail.Priority = MailPriority.Normal
        oEmail.IsBodyHtml = True
        oEmail.Subject = strAssunto
        oEmail.Body = strMensagem
        ' Latin-1 encoding covers the accented Portuguese text in the subject and body.
        oEmail.SubjectEncoding = System.Text.Encoding.GetEncoding("ISO-8859-1")
        oEmail.BodyEncoding = System.Text.Encoding.GetEncoding("ISO-8859-1")
        Dim oSmtp As New SmtpClient(aSMTP, 587)
        oSmtp.Credentials = New System.Net.NetworkCredential(aEmailDe, aSenhaEmail)
        oSmtp.Host = aSMTP
        oSmtp.Port = 587
        oSmtp.EnableSsl = True
        Try
            oSmtp.Send(oEmail)
            oEmail.Dispose()

        Catch ex As Exception
        End Try
        oEmail.Dispose()
        oSmtp.Dispose()

    End Function

    Private Sub frmprincipal_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' read command line arguments
        Dim args = Environment.GetCommandLineArgs()

        'The first one is application path

        ' Check if we have at least tow arguments

        If Environment.GetCommandLineArgs().Length > 1 Then

            ' Read all arguments
            For index = 0 To args.Length - 1

                Dim arg As String = args(index)
                ' Mid is 1-based and the argument is lowercased first, so "-C=D:\Bkp\X.zip" yields
                ' "d:\bkp\x.zip". If a switch repeats, the last one wins, and index 0 (the
                ' executable path) normally matches neither prefix.
                If Mid(arg.ToLower(), 1, 3) = "-c=" Then
                    sArquivoCaminhoBKP = Mid(arg.ToLower(), 4, arg.Length)
                ElseIf Mid(arg.ToLower(), 1, 3) = "-a=" Then
                    sArquivo = Mid(arg.ToLower(), 4, arg.Length)
                End If
            Next

            ' Five arguments select the EnviarFTP overload that takes parameters, not the
            ' parameterless one.
            EnviarFTP(sArquivoCaminhoBKP, "<FTP_USUARIO>", "<FTP_SENHA>", "ftp://ftp.backupsuporte.example/BackupClientes", sArquivo)
        End If

    End Sub

    Private Sub EnviarFTP(ByVal sZipOrigem As String, ByVal sUserFTP As String, ByVal sSenhaFTP As String, ByVal sFtpEnd As String, ByVal sZipDestino As String)

        Dim sArquivoDestino As String

        sArquivoDestino = sFtpEnd & "/" & sZipDestino

        Try
            ' The upload shows a progress dialog and uses a 100 s timeout.
            My.Computer.Network.UploadFile(sZipOrigem, sArquivoDestino, sUserFTP, sSenhaFTP, True, 100000)

            Dim DataHora As Date = DateTime.Now
            WritePrivateProfileString("DadosBackup", "UltimoBackup", FormatDateTime(DataHora, DateFormat.ShortDate), Application.StartupPath & "\EnvioFTP\LogBackup.ini")
            MessageBox.Show("Backup On-line Efetuado com sucesso!", "Ei!", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch erro As Exception
            ' The message body includes the full destination URL so support can see which file
            ' failed.
            sAssuntoEmail = "<< The Flash Backup >> (frmBackup) |Erro ao efetuar Backup| -> ERRO:"
            sConteudoEmail = " o arquivo não foi enviado para o servidor FTP,"
            sConteudoEmail += " o erro retornado do sistema foi ->" & erro.Message & " Arquivo: " & sArquivoDestino

            Enviaremail(sAssuntoEmail, sConteudoEmail)
            MessageBox.Show("Erro ao Conectar o Servidor FTP, Verifique com o Suporte.", "Ei!", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End
        End Try

        End

    End Sub

End Class
