Option Compare Text
Imports System.Drawing.Imaging
Imports System.Globalization
Imports System.IO
Imports System.Net
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports System.Threading
Imports Criptografia
Imports Newtonsoft.Json
Imports RestSharp


Public Class frmPrincipal

    Private var_caregou_dados As Integer = 0
    Private var_resultadoFormatado As String
    Private datatime As DateTime = Date.Now.ToString
    Private minutosRestantes As Integer = 600
    Public cnpj As String
    Private pausa_executa_funcoes As Boolean = True

    'Declaração do DLL - Infelizmente Codigo APP, que Abre pagina web Local.htm
    Private Declare Auto Function ShellExecute Lib "shell32.dll" (ByVal hwnd As IntPtr,
        ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String,
        ByVal lpDirectory As String, ByVal nShowCmd As Int32) As Boolean


    Private Sub Gravar_chave_ativacao(Memo As String)

        Dim texto As String
        Dim datatime As Date

        datatime = Date.Now
        Dim filelog As New System.IO.StreamWriter(Application.StartupPath + "\chave_ativacao_pago_pix.txt", True)

        Try
            filelog.WriteLine(Memo)
            filelog.Close()

        Catch ex As Exception
            filelog.Close()
            filelog.WriteLine(Memo)

            Exit Sub
        End Try

    End Sub

    Private Sub Gravar_transactions_pg(Memo As String)

        Dim texto As String
        Dim datatime As Date

        datatime = Date.Now
        Dim filelog As New System.IO.StreamWriter(Application.StartupPath + "\log_transactions_pg.txt", True)

        Try
            filelog.WriteLine(Memo)
            filelog.Close()

        Catch ex As Exception
            filelog.Close()
            filelog.WriteLine(Memo)

            Exit Sub
        End Try

    End Sub


    Private Sub Gravar_transactions(Memo As String)

        Dim texto As String
        Dim datatime As Date

        datatime = Date.Now
        Dim filelog As New System.IO.StreamWriter(Application.StartupPath + "\log_transactions.txt", True)

        Try

            filelog.WriteLine("[" + datatime + "] - " + Memo)
            filelog.Close()

        Catch ex As Exception
            filelog.Close()
            filelog.WriteLine(Memo)

            Exit Sub
        End Try

    End Sub

    'Dobra as aspas simples de um valor colocado em texto SQL
    Private Function EscaparSql(valor As String) As String
        If valor Is Nothing Then
            Return ""
        End If
        Return valor.Replace("'", "''")
    End Function

    'Monta modelos de Body's para APIs que fazem solicitações
    ' Asaas
    Private Function MontaBodyAsaas(var_addressKey As String, var_description As String, var_value As String) As String
        'Remove caracteres iniciais de R$
        var_value = var_value.Substring(3)
        ' Remove o ponto (.) de milhar e substitui a vírgula (,) pelo ponto (.)
        var_value = var_value.Replace(".", "").Replace(",", ".")
        MontaBodyAsaas = "{" + vbCrLf +
            "" + Chr(34) + "addressKey" + Chr(34) + ": " + Chr(34) + var_addressKey + Chr(34) + "," + vbCrLf +
            "" + Chr(34) + "description" + Chr(34) + ": " + Chr(34) + var_description + Chr(34) + "," + vbCrLf +
            "" + Chr(34) + "value" + Chr(34) + ": " + var_value +
            "" + vbCrLf + "}"

        Return MontaBodyAsaas

    End Function

    Private Function MontaBody(var_nome As String, var_email As String, var_cpf_cnpj As String, var_endereco As String, var_cep As String, var_cidade As String, var_uf As String, var_area_code As String, var_celular As String, var_valor As String) As String
        ' Extrai os dois primeiros dígitos de var_celular
        var_area_code = Mid(var_celular, 1, 2)

        'Remove caracteres iniciais de R$
        var_valor = var_valor.Substring(3)
        ' Remove os dois primeiros dígitos de var_celular
        var_celular = var_celular.Substring(2)

        ' Remove os pontos (.) e a vírgula (,)
        var_valor = var_valor.Replace(".", "").Replace(",", "")
        var_valor = CInt(var_valor)  ' Sem os separadores o valor já está em centavos.

        MontaBody = "{" + vbCrLf +
    " " + Chr(34) + "closed" + Chr(34) + ": true," + vbCrLf +
    " " + Chr(34) + "customer" + Chr(34) + ": {" + vbCrLf +
    " " + Chr(34) + "name" + Chr(34) + ": " + Chr(34) + var_nome + Chr(34) + "," + vbCrLf +
    " " + Chr(34) + "type" + Chr(34) + ": " + Chr(34) + "individual" + Chr(34) + "," + vbCrLf +
    " " + Chr(34) + "email" + Chr(34) + ": " + Chr(34) + var_email + Chr(34) + "," + vbCrLf +
    " " + Chr(34) + "document" + Chr(34) + ": " + Chr(34) + var_cpf_cnpj + Chr(34) + "," + vbCrLf +
    " " + Chr(34) + "address" + Chr(34) + ": {" + vbCrLf +
    " " + Chr(34) + "line_1" + Chr(34) + ": " + Chr(34) + var_endereco + Chr(34) + "," + vbCrLf +
    " " + Chr(34) + "line_2" + Chr(34) + ": " + Chr(34) + Chr(34) + "," + vbCrLf +
    " " + Chr(34) + "zip_code" + Chr(34) + ": " + Chr(34) + var_cep + Chr(34) + "," + vbCrLf +
    " " + Chr(34) + "city" + Chr(34) + ": " + Chr(34) + var_cidade + Chr(34) + "," + vbCrLf +
    " " + Chr(34) + "state" + Chr(34) + ": " + Chr(34) + var_uf + Chr(34) + "," + vbCrLf +
    " " + Chr(34) + "country" + Chr(34) + ": " + Chr(34) + "BR" + Chr(34) + vbCrLf +
    " }," + vbCrLf +
    " " + Chr(34) + "phones" + Chr(34) + ": {" + vbCrLf +
    " " + Chr(34) + "home_phone" + Chr(34) + ": {" + vbCrLf +
    " " + Chr(34) + "country_code" + Chr(34) + ": " + Chr(34) + "55" + Chr(34) + "," + vbCrLf +
    " " + Chr(34) + "area_code" + Chr(34) + ": " + Chr(34) + var_area_code + Chr(34) + "," + vbCrLf +
    " " + Chr(34) + "number" + Chr(34) + ": " + Chr(34) + var_celular + Chr(34) + vbCrLf +
    " }," + vbCrLf +
    " " + Chr(34) + "mobile_phone" + Chr(34) + ": {" + vbCrLf +
    " " + Chr(34) + "country_code" + Chr(34) + ": " + Chr(34) + "55" + Chr(34) + "," + vbCrLf +
    " " + Chr(34) + "area_code" + Chr(34) + ": " + Chr(34) + var_area_code + Chr(34) + "," + vbCrLf +
    " " + Chr(34) + "number" + Chr(34) + ": " + Chr(34) + var_celular + Chr(34) + vbCrLf +
    " }" + vbCrLf +
    " }" + vbCrLf +
    " }," + vbCrLf +
    " " + Chr(34) + "items" + Chr(34) + ": [" + vbCrLf +
    " {" + vbCrLf +
    " " + Chr(34) + "amount" + Chr(34) + ": " + var_valor + "," + vbCrLf +
    " " + Chr(34) + "description" + Chr(34) + ": " + Chr(34) + "Manutencao Mensal" + Chr(34) + "," + vbCrLf +
    " " + Chr(34) + "quantity" + Chr(34) + ": 1," + vbCrLf +
    " " + Chr(34) + "code" + Chr(34) + ": 100" + vbCrLf +
    " }" + vbCrLf +
    " ]," + vbCrLf +
    " " + Chr(34) + "payments" + Chr(34) + ": [" + vbCrLf +
    " {" + vbCrLf +
    " " + Chr(34) + "payment_method" + Chr(34) + ": " + Chr(34) + "pix" + Chr(34) + "," + vbCrLf +
    " " + Chr(34) + "pix" + Chr(34) + ": {" + vbCrLf +
    " " + Chr(34) + "expires_in" + Chr(34) + ": " + Chr(34) + "7200" + Chr(34) + "," + vbCrLf +
    " " + Chr(34) + "additional_information" + Chr(34) + ": [" + vbCrLf +
    " {" + vbCrLf +
    " " + Chr(34) + "name" + Chr(34) + ": " + Chr(34) + "information" + Chr(34) + "," + vbCrLf +
    " " + Chr(34) + "value" + Chr(34) + ": " + Chr(34) + "number" + Chr(34) + vbCrLf +
    " }" + vbCrLf +
    " ]" + vbCrLf +
    " }" + vbCrLf +
    " }" + vbCrLf +
    " ]" + vbCrLf +
    "}"

        Return MontaBody

    End Function
    Private Sub ApiGerarPIXMensalidadeAsaas()

        Dim var_Endpoint_asaas As String = "https://www.asaas.com/api/v3/pix/qrCodes/static"

        Dim var_body As String


        Dim clientea As New RestClient(var_Endpoint_asaas)

        Try

            Dim request As New RestRequest() With {
                .Method = Method.Post,
                .Timeout = -1
        }
            'Validação de envio para gerar QRCODE
            If txtTotalComTaxa.Text = "R$ 0,00" Or txtTotalComTaxa.Text = "" Then
                MessageBox.Show("Não foi possível gerar o QRCode, clique em gerar novamente!", "Erro ao gerar qrCode", MessageBoxButtons.OK, MessageBoxIcon.Error)
                tmrTempoEspera.Stop()
                Exit Sub
            End If

            var_body = MontaBodyAsaas("YOUR_PIX_ADDRESS_KEY", "Mensalidade SelvaRix", txtTotalComTaxa.Text)

            'asaas producao
            request.AddHeader("access_token", "YOUR_ASAAS_ACCESS_TOKEN")
            request.AddHeader("Content-Type", "application/json")

            request.AddParameter("application/json", var_body, ParameterType.RequestBody)

            Dim response As RestResponse = clientea.Execute(request)

            ' Verifica o status da resposta
            If response.StatusCode = HttpStatusCode.OK Then
                ' A solicitação foi bem-sucedida, você pode acessar response.Content para obter o conteúdo da resposta

                'Somente captura dado imagem
                Dim conteudoJSON As String = response.Content

                ' Converte o JSON em um objeto dinâmico ou em um modelo de classe
                Dim resultado As Object = JsonConvert.DeserializeObject(conteudoJSON)

                ' Obtem o valor da chave desejada
                Dim encodedImage As String = resultado("encodedImage").ToString
                Dim var_transaction_id As String = resultado("id").ToString()

                'Salva transactions ID no arquivo log_transactions_pg
                Gravar_transactions_pg(var_transaction_id)

                '
                'Converte Base64 em Imagem
                '
                Call ConverterBase64Image(encodedImage)
                '
                ' Verifica se o arquivo pcQRCode.jpg foi gerado e Carrega
                '
                If File.Exists(Application.StartupPath + "pcQRCode.jpg") Then

                    pcQRCode.ImageLocation = Application.StartupPath + "pcQRCode.jpg"
                    pcQRCode.Refresh()

                    tmrTempoEspera.Interval = 1000
                    tmrTempoEspera.Start()

                    pausa_executa_funcoes = False


                Else
                    Console.WriteLine("O arquivo não existe.")
                End If

            Else
                ' Houve um erro na solicitação, você pode acessar response.StatusCode e response.ErrorMessage para obter informações sobre o erro
                Call Gravar_transactions(response.Content + Chr(13) + Chr(10) + var_body)
                MessageBox.Show("Não foi possível gerar o QRCode, ERRO: " & IIf(response.StatusCode = Net.HttpStatusCode.InternalServerError, "500 Internal Server Error", "Not Found") & vbCrLf & "Verifique sua conexão e tente novamente.", "Erro de Conexão", MessageBoxButtons.OK, MessageBoxIcon.Error)
                tmrTempoEspera.Stop()
                Exit Sub

            End If
        Catch ex As Exception
            Gravar_transactions(ex.Message + Chr(13) + Chr(10) + var_body.ToString)
            tmrTempoEspera.Stop()
            Exit Sub
        End Try
    End Sub

    '
    'CONVERTE BASE64 EM IMAGEM SALVA-a com nome pcQRCode.JPG
    Private Sub ConverterBase64Image(var_code As String)
        Dim img_string As String = var_code
        'Converte de base64 para imagem
        Dim array() As Byte = Convert.FromBase64String(img_string)
        Dim ms As MemoryStream = New MemoryStream(array)
        Dim image As Image = Image.FromStream(ms)
        '
        ' Salvando a imagem no disco
        image.Save(Application.StartupPath + "pcQRCode.jpg", ImageFormat.Png)
        image.Dispose()
        ms.Dispose()


    End Sub

    'Baixar Imagem
    Private Sub BaixarImagem(var_url As String)
        Dim httpClient As New HttpClient()

        Dim url As String = var_url
        Dim caminhoArquivo As String = Application.StartupPath + "pcQRCode.jpg"

        ServicePointManager.Expect100Continue = True

        Dim response As HttpResponseMessage = httpClient.GetAsync(url).Result

        If response.IsSuccessStatusCode Then
            Dim conteudo As HttpContent = response.Content

            Using stream As Stream = conteudo.ReadAsStreamAsync().Result
                Using fileStream As Stream = File.Create(caminhoArquivo)
                    stream.CopyTo(fileStream)
                End Using
            End Using
        End If
    End Sub

    '
    '
    'Verifica se arquivo existe, se sim, será deletado para nao gerar erro.
    Private Sub KillFile(caminho As String)

        ' Verifica se o arquivo existe antes de tentar deletar
        If File.Exists(caminho) Then
            File.Delete(caminho)

        Else
            Console.WriteLine("O arquivo não existe.")
        End If

    End Sub

    'Função Testa se Tem Internet
    Function IsInternetAvailable() As Boolean

        Dim ping As New Net.NetworkInformation.Ping()

        Try
            Dim reply As Net.NetworkInformation.PingReply = ping.Send(My.Settings.EnderecoTesteInternet) ' Padrão: servidor DNS do Google

            If reply.Status = Net.NetworkInformation.IPStatus.Success Then
                Return True
            End If
        Catch ex As Exception
            ' Erro ao pingar o servidor DNS
            Return False

        End Try

        Return False
    End Function
    'Delay para tempo de espera
    Public Sub Esperar(ByVal Milesegundos As Double)
        Dim Inicio, Final As Date
        Dim Intervalo As TimeSpan
        Dim dt_IntervaloMiliSegundos As Double

        Inicio = Now
        Do
            Final = Now
            Intervalo = Final.Subtract(Inicio)
            dt_IntervaloMiliSegundos = Intervalo.TotalMilliseconds
        Loop Until dt_IntervaloMiliSegundos >= Milesegundos
    End Sub
    Private Sub cmdValidarCodigo_Click(sender As Object, e As EventArgs)

        'Verifica se tem internet primeiro
        If IsInternetAvailable() = False Then
            MessageBox.Show("Não foi possível se conectar à Internet." + Chr(13) + Chr(10) + "Verifique sua conexão e tente novamente.", "Erro de Conexão", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub 'Envia codigo invalido
        Else

        End If

    End Sub

    Function GetCNPJFromIni(iniFilePath As String) As String
        Dim iniContents As String = System.IO.File.ReadAllText(iniFilePath)
        Dim lines() As String = iniContents.Split(Environment.NewLine, StringSplitOptions.None)
        '
        ' PEGAR CNPJ DO CONFIG.INI
        '
        Dim data() As String = lines(0).Split(",", StringSplitOptions.None)
        Dim pcnpj As String = Replace(data(1).Trim(), Chr(34), "")
        '
        Return pcnpj


    End Function

    Private Sub LiberarSistema()

        Try

            Dim objEnc As New Criptografia.clsCriptografia
            Dim txtEncripta As String
            Dim datatime As Date = Date.Now

            ' Obter a data atual
            Dim dataAtual As Date = DateTime.Now

            ' Obter o dia do vencimento
            Dim diaVencimento As Integer = Integer.Parse(txtvencimento.Text)

            ' Obter o número de dias no mês seguinte ao mês atual
            Dim diasNoMesSeguinte As Integer = DateTime.DaysInMonth(dataAtual.AddMonths(1).Year, dataAtual.AddMonths(1).Month)

            ' Calcular a data de vencimento para renovação (mês seguinte)
            Dim proximoVencimento As Date = New Date(dataAtual.AddMonths(1).Year, dataAtual.AddMonths(1).Month, Math.Min(diaVencimento, diasNoMesSeguinte))

            ' Formatar a próxima data de vencimento para exibição
            Dim dataLicencianova As String = proximoVencimento.ToString("dd/MM/yyyy")

            Dim dataDiferenca As Integer = (proximoVencimento - dataAtual).Days

            ' Verificar se a data de renovação ultrapassa 30 dias no futuro
            If dataDiferenca > 30 Then
                ' Retroceder para o dia 29 se a renovação ultrapassar 30 dias no futuro
                dataLicencianova = New Date(DateTime.Now.Year, DateTime.Now.Month, 29).ToString("yyyy-MM-dd")
            End If
            '
            txtEncripta = objEnc.Encriptar(dataLicencianova, txtcnpj_cpf.Text)

            Call Gravar_chave_ativacao(txtEncripta)
            GravarAtivacaoRenovada("UPDATE clientes SET chave_acesso = '" + EscaparSql(txtEncripta) + "',data_expiracao = '" + EscaparSql(dataLicencianova) + "' WHERE cpfcgc = '" + EscaparSql(txtcnpj_cpf.Text) + "'")

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
    End Sub


    Private Sub AtualizarLabelConfirmacaoPG()
        ' Verifique se o controle requer invocar
        If pnPago.InvokeRequired Then
            ' Chame a mesma função novamente na thread principal
            pnPago.Invoke(New Action(AddressOf AtualizarLabelConfirmacaoPG))
        Else
            pnPago.Width = 522

            pnPago.Visible = True
            pnPago.Refresh()
        End If
    End Sub
    Function dtMysql(dados As Date, Tipo As Integer) As String
        If Tipo = 0 Then '"YYYY-MM-DD HH:mm:ss"
            dtMysql = Mid(dados, 7, 4) + "-" + Mid(dados, 4, 2) + "-" + Mid(dados, 1, 2) + Mid(dados, 11)
            Return dtMysql
        ElseIf Tipo = 1 Then '"YYYY-MM-DD HH:mm:ss"
            dtMysql = Mid(dados, 7, 4) + "-" + Mid(dados, 4, 2) + "-" + Mid(dados, 1, 2) + Mid(dados, 11)
            Return dtMysql
        ElseIf Tipo = 2 Then '"YYYY-MM-DD HH:mm:ss"
            dtMysql = Mid(dados, 7, 4) + "-" + Mid(dados, 4, 2) + "-" + Mid(dados, 1, 2) + Mid(dados, 11)
            Return dtMysql
        Else
            dtMysql = ""
        End If

    End Function

    Private Sub CarregarQrCode()

        If IsInternetAvailable() = False Then
            MessageBox.Show("Não foi possível gerar o QRCode." + Chr(13) + Chr(10) + "Verifique sua conexão e tente novamente.", "Erro de Conexão", MessageBoxButtons.OK, MessageBoxIcon.Error)
            tmrTempoEspera.Stop()
            Exit Sub 'Envia codigo invalido
        End If

        If txtcnpj_cpf.Text = "" Then
            ExecutaQueryDadosCliente("SELECT * FROM clientes where cpfcgc=" + cnpj)

        End If

        If txtcnpj_cpf.Text = "" Then
            Exit Sub
        End If


        Call ApiGerarPIXMensalidadeAsaas()

    End Sub

    Private Sub CarregarDadosClientes()

        Dim configfile As String

        Try
            'Buscando dados do config
            '
            configfile = Application.StartupPath + "\config.ini"
            'Separando cnpj do cliente do config.ini
            cnpj = GetCNPJFromIni(configfile)
            '
            cnpj = "'" + EscaparSql(cnpj) + "'"
            txtcnpj_cpf.Text = cnpj

            'Iniciando sessão
            pnPago.Visible = False
            '
            'Teste Internet
            If IsInternetAvailable() = False Then
                MessageBox.Show("Não foi possível se conectar a internet e é necessario para ativação do sistema." + Chr(13) + Chr(10) + "Verifique sua conexão e tente novamente.", "Erro de Conexão", MessageBoxButtons.OK, MessageBoxIcon.Error)
                tmrTempoEspera.Stop()
                Exit Sub 'Envia codigo invalido
            Else
                'Executa SQL dos dados do cliente no servidor
                ExecutaQueryDadosCliente("SELECT * FROM clientes where cpfcgc=" + cnpj)

                Esperar(500)

            End If
            'Apaga arquivos salvos
            KillFile(Application.StartupPath + "pcQRCode.jpg")
            KillFile(Application.StartupPath + "\log_transactions_pg.txt")

            Me.WindowState = FormWindowState.Normal
            '
        Catch ex As Exception
            MessageBox.Show("Não foi possível encontrar o arquivo config.ini." + vbCrLf + "certifique-se que o programa está na mesma pasta do SelvaRix", "Erro CobSelvaRix", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End
        End Try


    End Sub

    Private Sub pcQRCode_Click(sender As Object, e As EventArgs)
        tmrTempoEspera.Stop()
        var_caregou_dados = 0
        Call CarregarDadosClientes()
    End Sub

    Private Sub tmrRetorno_Tick_1(sender As Object, e As EventArgs)

        If pausa_executa_funcoes = True Then
            Exit Sub
        Else
            pausa_executa_funcoes = False
        End If


        Try
            bgVerificarRetorno.RunWorkerAsync()
            '
        Catch ex As Exception
            ' se der erro não faz nada
            pausa_executa_funcoes = False
            bgVerificarRetorno.Dispose()
            Exit Sub
        End Try
        '
    End Sub

    Private Sub bgVerificarRetorno_DoWork_1(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        '
        Dim arquivoPath As String = Application.StartupPath + "log_transactions_pg.txt"

        If File.Exists(arquivoPath) Then

            Dim textoCompleto As String = File.ReadAllText(arquivoPath)
            textoCompleto = textoCompleto.TrimEnd(vbCrLf.ToCharArray)
            ReceberRetornoPagamento("SELECT * FROM pagamentos_webhook WHERE pixQrCodeId = '" + EscaparSql(textoCompleto) + "'")
        Else
            Exit Sub
        End If

    End Sub

    Private Sub tmrTempoEspera_Tick_1(sender As Object, e As EventArgs)

        ' Reduz 1 segundo de espera
        minutosRestantes -= 1
        ' Verifica se o tempo de espera terminou
        If minutosRestantes >= 0 Then
            ' Calcula o tempo restante em minutos e segundos
            Dim minutos As Integer = minutosRestantes \ 60
            Dim segundos As Integer = minutosRestantes Mod 60
            ' Atualiza a label com o tempo restante
            lblConfirmacaoPG.Text = "Tempo restante para efetuar o pagamento: " + minutos.ToString("D2") + ":" + segundos.ToString("D2")

        Else
            tmrTempoEspera.Stop()
            lblConfirmacaoPG.Text = "00:00"
            lblConfirmacaoPG.Text = ""
            pcQRCode.Refresh()
            MessageBox.Show("Tempo esgotado! Gere outro QRCode clicando em renovar assinatura.", "Tempo esgotado", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Reinicie o contador de minutos
            minutosRestantes = 600
        End If
    End Sub

    Private Sub txtClose_Click(sender As Object, e As EventArgs) Handles txtClose.Click
        End
    End Sub

    Private Sub frmPrincipal_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call CarregarDadosClientes()
        Me.Visible = True
    End Sub

    Private Sub tmrRetorno_Tick(sender As Object, e As EventArgs) Handles tmrRetorno.Tick

        If pausa_executa_funcoes = True Then
            Exit Sub
        Else
            pausa_executa_funcoes = False
        End If


        Try
            bgVerificarRetorno.RunWorkerAsync()
        Catch ex As Exception
            ' se der erro não faz nada
            pausa_executa_funcoes = False
            bgVerificarRetorno.Dispose()
            Exit Sub
        End Try
        '
    End Sub

    Private Sub bgVerificarRetorno_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bgVerificarRetorno.DoWork
        '
        Dim arquivoPath As String = Application.StartupPath + "\log_transactions_pg.txt"

        If File.Exists(arquivoPath) Then

            Dim textoCompleto As String = File.ReadAllText(arquivoPath)
            textoCompleto = textoCompleto.TrimEnd(vbCrLf.ToCharArray)
            ReceberRetornoPagamento("SELECT * FROM pagamentos_webhook WHERE pixQrCodeId = '" + EscaparSql(textoCompleto) + "'")
        Else
            Exit Sub
        End If

    End Sub
    Private Sub tmrTempoEspera_Tick(sender As Object, e As EventArgs) Handles tmrTempoEspera.Tick

        ' Reduz 1 segundo de espera
        minutosRestantes -= 1
        ' Verifica se o tempo de espera terminou
        If minutosRestantes >= 0 Then
            ' Calcula o tempo restante em minutos e segundos
            Dim minutos As Integer = minutosRestantes \ 60
            Dim segundos As Integer = minutosRestantes Mod 60
            ' Atualiza a label com o tempo restante
            lblConfirmacaoPG.Text = "Tempo restante para efetuar o pagamento: " + minutos.ToString("D2") + ":" + segundos.ToString("D2")

        Else
            tmrTempoEspera.Stop()
            lblConfirmacaoPG.Text = "00:00"
            lblConfirmacaoPG.Text = ""
            pcQRCode.Refresh()
            MessageBox.Show("Tempo esgotado! Gere outro QRCode clicando em renovar assinatura.", "Tempo esgotado", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Reinicie o contador de minutos
            minutosRestantes = 600
        End If
    End Sub

    Private Sub frmPrincipal_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Dim resposta As DialogResult
        Dim mensagem As String

        ' Verifica se pnPago está invisível
        If pnPago.Visible = False Then
            ' Configura a mensagem informando que o processo está sendo resolvido
            mensagem = "Se você fez o pagamento existem pendências que requerem confirmação via PIX." & vbCrLf
            mensagem &= "A confirmação pode levar alguns segundos para ser processada." & vbCrLf

            ' Se pnPago está invisível, adiciona informação sobre o fechamento
            If pnPago.Visible = False Then
                mensagem &= vbCrLf & "Caso o sistema seja fechado antes da confirmação, o procedimento de liberação do código de ativação pode não ser concluído." & vbCrLf & vbCrLf
            Else
                ' pnPago está visível, mensagem muda
                mensagem &= vbCrLf & "Caso o sistema seja fechado antes de receber a confirmação do pagamento já realizado, o procedimento de liberação do código de ativação pode não ser concluído." & vbCrLf & vbCrLf

            End If

            ' Adiciona a pergunta final à mensagem
            mensagem &= "Deseja fechar o formulário mesmo assim?"

            ' Exibe a mensagem de confirmação, incluindo o ícone de aviso
            resposta = MessageBox.Show(mensagem, "Confirmação", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)

            ' Verifica a resposta do usuário
            If resposta = DialogResult.No Then
                ' Cancela o fechamento do formulário
                e.Cancel = True
            End If
        End If
    End Sub
    Public Async Sub GravarAtivacaoRenovada(query As String)
        Dim dataTable = Await WebServiceMysqlJsonGenerico("", query, "InsertUpdateDeleteGenerico")
        '
        Try
            ' Loop pelas linhas do DataTable
            For Each row As DataRow In dataTable.Rows
                ' Aqui você pode acessar os valores das colunas usando o nome da coluna como chave
                Dim valorColunaRegistroAfetados As String = row("registros_afetados").ToString()

                If valorColunaRegistroAfetados > 0 Then
                    Gravar_transactions("Ativação gravada com sucesso. " + query)
                Else
                    Gravar_transactions("Erro ao gravar Ativação. " + query)
                End If

            Next
        Catch ex As Exception
            Dim erroRetorno = ex

            Gravar_transactions("Erro Retorno API: " + erroRetorno.Message)

        End Try

    End Sub

    Public Shared Async Function WebServiceMysqlJsonGenerico(NomeArquivo As String, _sql As String, Optional _TipoConsulta As String = "Generica") As Task(Of DataTable)

        ' CONEXÃO - WEBSERVICE MYSQL com PHP GENÉRICO
        '
        Dim var_host As String = "http://webservice.example/retornos_json/"
        '
        Dim dbHost As String = "mysql01.example"
        '
        Dim dbUser As String = "YOUR_DB_USER"
        Dim dbPass As String = "YOUR_DB_PASSWORD"
        Dim dbName As String = "YOUR_DB_NAME"
        '
        Dim parameters As New List(Of KeyValuePair(Of String, String))()
        parameters.Add(New KeyValuePair(Of String, String)("Host", dbHost))
        parameters.Add(New KeyValuePair(Of String, String)("User", dbUser))
        parameters.Add(New KeyValuePair(Of String, String)("Database", dbName))
        parameters.Add(New KeyValuePair(Of String, String)("Pass", dbPass))
        parameters.Add(New KeyValuePair(Of String, String)("TipoConsulta", _TipoConsulta))
        parameters.Add(New KeyValuePair(Of String, String)("Query", _sql))

        '
        Dim var_url As String = var_host + "ConsultasGenericasRetornoJson.php"

        ServicePointManager.Expect100Continue = True

        Dim respostaAtualizada As String = ""
        '
        '
        Try
            ' Faça uma solicitação POST para a API
            Using client As New HttpClient()
                client.DefaultRequestHeaders.Accept.Clear()
                client.DefaultRequestHeaders.Accept.Add(New System.Net.Http.Headers.MediaTypeWithQualityHeaderValue("application/json"))

                ' Codifique os parâmetros como FormUrlEncodedContent
                Dim formContent = New FormUrlEncodedContent(parameters)

                ' Faça uma requisição POST com parâmetros codificados
                Dim response As HttpResponseMessage = Await client.PostAsync(var_url, formContent)

                ' Verifique o código de status da resposta
                If response.IsSuccessStatusCode Then
                    respostaAtualizada = response.Content.ReadAsStringAsync().Result
                    ' Processar o resultado de acordo com o tipo de consulta
                    Dim dataTable = JsonConvert.DeserializeObject(Of DataTable)(respostaAtualizada)
                    Return dataTable
                End If
            End Using
        Catch ex As Exception
            Dim erroRetorno = ex

            ' Sem LOG Erro Return DataTable vazio.
            Dim dataTable2 = New DataTable()
            Return dataTable2
        End Try
        ' Processar o resultado de acordo com o tipo de consulta
        Try

            Dim dataTable2 = JsonConvert.DeserializeObject(Of DataTable)(respostaAtualizada)

            Return dataTable2

        Catch ex As Exception
            Dim erroRetorno = ex

            ' Sem LOG Erro Return DataTable vazio.
            Dim dataTable2 = New DataTable()
            Return dataTable2
        End Try

    End Function

    Private Async Sub ExecutaQueryDadosCliente(query As String)
        Dim dataTable = Await WebServiceMysqlJsonGenerico("", query)
        '
        Try
            ' Loop pelas linhas do DataTable
            For Each row As DataRow In dataTable.Rows
                ' Aqui você pode acessar os valores das colunas usando o nome da coluna como chave
                txtcnpj_cpf.Text = row("cpfcgc").ToString()
                txtnome.Text = row("cliente").ToString()
                txtEndereco.Text = row("endereco").ToString() + "," + row("bairro").ToString()
                txtcep.Text = row("cep").ToString()
                txtcidade.Text = row("cidade").ToString()
                txtuf.Text = row("estado").ToString()
                txtcelular.Text = row("fax").ToString() 'ou telefone.
                txtemail.Text = row("email").ToString()
                txtvencimento.Text = row("dia_vencimento").ToString()
                txtRevendaResponsavel.Text = row("revenda_responsavel").ToString()
                txtcnpjRevenda.Text = row("contato_revenda").ToString()
                'Strings de valor + signigicativo
                Dim valor_manutencao_string As String = Decimal.Parse(row("valor_manutencao").ToString(), CultureInfo.InvariantCulture).ToString("C2", CultureInfo.CreateSpecificCulture("pt-BR"))
                txtValor.Text = valor_manutencao_string
                Dim taxa_operacao_string As String = Decimal.Parse(row("taxa_operacao_financeira").ToString(), CultureInfo.InvariantCulture).ToString("C2", CultureInfo.CreateSpecificCulture("pt-BR"))
                txtTaxaOperacional.Text = taxa_operacao_string
                'Total c/ taxa
                Dim valor_manutencao_decimal As Decimal = Decimal.Parse(row("valor_manutencao").ToString(), CultureInfo.InvariantCulture)
                Dim taxa_operacao_decimal As Decimal = Decimal.Parse(row("taxa_operacao_financeira").ToString(), CultureInfo.InvariantCulture)
                '
                'Somando
                Dim resultado As Decimal = valor_manutencao_decimal + taxa_operacao_decimal
                'Formatando para string moeda
                Dim resultadoFormatado As String = resultado.ToString("C2", CultureInfo.CreateSpecificCulture("pt-BR"))
                txtTotalComTaxa.Text = resultadoFormatado
                var_resultadoFormatado = resultadoFormatado
                '
                'Gravar log_transactions
                Call Gravar_transactions(vbCrLf + "-------RECIBO--------" + vbCrLf + "NOME:" + txtnome.Text + vbCrLf + "CNPJ:" + txtcnpj_cpf.Text + vbCrLf + "CELULAR:" + txtcelular.Text + vbCrLf + "---------------------" + vbCrLf + "SUB-TOTAL:" + txtValor.Text + vbCrLf + "TAXA:" + txtTaxaOperacional.Text + vbCrLf + "TOTAL:" + txtTotalComTaxa.Text + vbCrLf + "---------------------")

                Refresh()
                '
                If var_caregou_dados = 0 Then
                    var_caregou_dados = 1
                    '
                    ' Inicia Carregamento QrCode PIX do pagamento.
                    minutosRestantes = 600
                    tmrTempoEspera.Start()
                    Call CarregarQrCode()
                End If
            Next
        Catch ex As Exception
            Dim erroRetorno = ex
            MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub


    Private Async Sub ReceberRetornoPagamento(query As String)
        '
        Dim dataTable = Await WebServiceMysqlJsonGenerico("", query)
        '
        'Verificando retorno do pagamento
        '
        Try
            For Each row As DataRow In dataTable.Rows
                ' Aqui você pode acessar os valores das colunas usando o nome da coluna como chave
                Dim valorColunaReciboUrl As String = row("transactionReceiptUrl").ToString()
                Dim valorColunaEvento As String = row("event").ToString()
                Dim valorColunaId As String = row("id").ToString()
                '
                ' Verificar se o arquivo existe
                Dim caminhoArquivo As String = Application.StartupPath + "\log_transactions_pg.txt"

                ' Interrompe loop
                pausa_executa_funcoes = True
                tmrTempoEspera.Stop() 'Parando contagem regressiva tempo QR_pix
                tmrRetorno.Stop()

                If File.Exists(caminhoArquivo) Then
                    ' Gerar um novo arquivo com a data no nome
                    Dim nomeNovoArquivo As String = DateTime.Now.ToString("yyyyMMdd")

                    Dim novoCaminho As String = Application.StartupPath + "\log_transactions_pg_" + nomeNovoArquivo + "_" + valorColunaId + ".txt"
                    If File.Exists(novoCaminho) = True Then
                        File.Delete(novoCaminho)
                    End If
                    File.Move(caminhoArquivo, novoCaminho)
                End If


                '
                ' URL do recibo
                '
                Dim receiptUrl As String = valorColunaReciboUrl
                '
                '
                ' Abrir o site no navegador padrão
                ShellExecute(IntPtr.Zero, "open", receiptUrl, "", "", 1)

                Call GravarMensagemAPI(txtcelular.Text, "Pagamento Confirmado" + "\n" + "Recibo: " + valorColunaReciboUrl + "\n" + "ID:" + valorColunaId + "\n" + "\n" + "Mensagem Automática" + "\n" + "SelvaRix Sistemas" + "\n" + "Obrigado!")
                Call GravarMensagemAPI("5511900000000", "Pagamento Confirmado" + "\n" + "Recibo: " + valorColunaReciboUrl + "\n" + "ID:" + valorColunaId + "\n" + "\n" + "Mensagem Automática" + "\n" + "SelvaRix Sistemas" + "\n" + "Obrigado!")

                Call LiberarSistema()

                ' Criar uma nova instância de Thread
                Dim threadNovo As New Thread(AddressOf AtualizarLabelConfirmacaoPG)
                threadNovo.Start()
                '
                bgVerificarRetorno.Dispose() 'limpa memoria
                bgVerificarRetorno.CancelAsync() 'cancela thread	

            Next
        Catch ex As Exception
            Dim erroRetorno = ex
            pausa_executa_funcoes = False
        End Try

    End Sub
    '
    ' Gravar mensagem para api enviar
    '
    Public Async Sub GravarMensagemAPI(celular As String, mensagem As String)
        Dim datatime As Date = Date.Now
        If Not celular.StartsWith("55") Then
            celular = "55" & celular
        End If

        Dim var_sql As String = "INSERT INTO envio_message_whatsapp (`id`, `cel_destino`, `mensagem`,`data`, `hora`, `status`, `datahoraenvio`,`remetente`) VALUES  (NULL, '" + EscaparSql(celular) + "','" + EscaparSql(mensagem) + "', '" + dtMysql(datatime, 0) + "', '" + dtMysql(datatime, 1) + "', " & "'Pendente', '" & dtMysql(datatime, 2) & "','00.000.000/0000-00')"
        '
        Dim dataTable = Await WebServiceMysqlJsonGenerico("", var_sql, "InsertUpdateDeleteGenerico")



    End Sub
End Class
