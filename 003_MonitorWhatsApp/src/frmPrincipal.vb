''' <summary>
''' Sends queued WhatsApp messages for the registered CNPJ. On load, the CNPJ saved in the
''' MonitorWhatsApp settings decides the path: if none is saved, the login form opens; otherwise,
''' the status label is filled and the send timer starts. Each tick fetches every pending row
''' through frmLogarConta's web service and sends the rows whose sender is this CNPJ. It then marks
''' each sent row as sent. The enviando field links the two handlers by keeping ticks from
''' overlapping.
''' </summary>
Public Class frmPrincipal

    ''' <summary>
    ''' The tick is an Async Sub, so the timer regains control at the first Await; this flag stops a
    ''' second pass from starting meanwhile.
    ''' </summary>
    Private enviando As Boolean = False

    Private Sub frmPrincipal_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim cnpj As String = GetSetting("MonitorWhatsApp", "Dados", "cnpj")

        ' GetSetting returns an empty string for a missing key, so the timer stays off until an
        ' account is registered.
        If cnpj = "" Then
            frmLogarConta.Show()
        Else
            lblStatusCredeciamento.Text = "Registrado: " + cnpj + " (" + Mid(GetSetting("MonitorWhatsApp", "Dados", "cliente"), 1, 45) + ")"
            lblStatusCredeciamento.ForeColor = Color.Gray
            tmrEnvio.Enabled = True
        End If
    End Sub

    'Envia as mensagens pendentes do CNPJ registrado e marca cada uma como enviada
    Private Async Sub tmrEnvio_Tick(sender As Object, e As EventArgs) Handles tmrEnvio.Tick
        If enviando Then Exit Sub
        enviando = True

        Dim cnpj As String = GetSetting("MonitorWhatsApp", "Dados", "cnpj")
        Dim api As String = GetSetting("MonitorWhatsApp", "Dados", "api")

        Try
            ' Rows come ordered by id, and rows from other senders are skipped in the loop.
            Dim dt As DataTable = Await frmLogarConta.WebServiceMysqlJsonGenerico("", "SELECT * FROM envio_message_whatsapp WHERE status = 'Pendente' ORDER BY id", "Generica", var_server_mysql, var_user_mysql, var_banco_mysql, var_senha_mysql, api)

            For Each row As DataRow In dt.Rows
                If row("remetente").ToString = cnpj Then
                    ' Both values are percent-escaped, so an & or = inside them cannot split the
                    ' parameter string.
                    frmLogarConta.ApiEnviaWhatsApp("number=" + Uri.EscapeDataString(row("cel_destino").ToString) + "&message=" + Uri.EscapeDataString(row("mensagem").ToString), row("id").ToString, api)
                    Await frmLogarConta.WebServiceMysqlJsonGenerico("", "UPDATE envio_message_whatsapp SET status = 'Enviado', datahoraenvio = NOW() WHERE id = " & CLng(row("id")), "InsertUpdateDeleteGenerico", var_server_mysql, var_user_mysql, var_banco_mysql, var_senha_mysql, api)
                End If
            Next
        Catch ex As Exception
            GravarErro("Erro Envio WhatsApp: " + ex.Message)
        End Try

        ' The flag is cleared after the Catch, so a failed tick does not block later ones.
        enviando = False
    End Sub

End Class
