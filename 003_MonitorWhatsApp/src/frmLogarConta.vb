''' <summary>
''' Looks up a client by CNPJ through an HTTP endpoint that runs SQL and returns JSON rows, then
''' registers the client locally when its WhatsApp sending flag is active. The lookup result decides
''' everything: an active first row saves the CNPJ, name and API address as user settings, updates
''' the main form's status label, starts its send timer and hides this form. The connection test and
''' the generic query both go through WebServiceMysqlJsonGenerico, which turns the endpoint's JSON
''' into a DataTable and answers failures with an empty table, so callers check rows rather than
''' catch errors. ApiEnviaWhatsApp separately posts a raw message body to a given endpoint.
''' </summary>
Public Class frmLogarConta


    Private Sub btPesquisarCnpj_Click(sender As Object, e As EventArgs)


        LocalizarCredenciais("Select * from clientes where cpfcgc = '" + txtcnpj.Text.Replace("\", "\\").Replace("'", "''") + "'")


    End Sub


    ''' <summary>
    ''' Filled from txtapi by TestarConexaoBanco just before each test, so it holds the address last
    ''' tested.
    ''' </summary>
    Public varEndPoint As String


    Public Sub ApiEnviaWhatsApp(ByVal mensagem As String, ByVal id As String, var_endpoint As String, Optional ByVal instancia As String = "")


        Dim encoding As New System.Text.UTF8Encoding()
        ' ContentLength below uses this byte count, not the character count; "ação" is 4
        ' characters but 6 UTF-8 bytes.
        Dim bytes As Byte() = encoding.GetBytes(mensagem)

        Dim request As System.Net.HttpWebRequest = System.Net.HttpWebRequest.Create(var_endpoint)

        MessageBox.Show(var_endpoint + instancia)

        request.Method = "POST"
        request.KeepAlive = True
        request.ContentType = "application/x-www-form-urlencoded"
        request.ContentLength = bytes.Length


        Try
            Using newStream As System.IO.Stream = request.GetRequestStream()
                newStream.Write(bytes, 0, bytes.Length)
                newStream.Close()
            End Using

            ' The response body is not read; the response is only kept open while Esperar(2400)
            ' runs, then disposed.
            Using response As System.Net.HttpWebResponse = request.GetResponse()
                Esperar(2400)
            End Using

        Catch ex As Exception

            ' Throw without an argument rethrows with the original stack trace, so callers see the
            ' underlying network error.
            Throw

        End Try

    End Sub


    Private Sub btPegarInstancia_Click(sender As Object, e As EventArgs) Handles btPegarInstancia.Click


        ' Backslashes and single quotes are doubled before the typed CNPJ is placed between the
        ' quotes of the SQL literal.
        LocalizarCredenciais("Select * from clientes where cpfcgc = '" + txtcnpj.Text.Replace("\", "\\").Replace("'", "''") + "'")


    End Sub



    Private Async Sub LocalizarCredenciais(ByVal query As String)

        Dim dt As DataTable = Await WebServiceMysqlJsonGenericoSelectPublic(query, "")

        Dim row As DataRow
        Dim strRetorno As String

        Try

            ' Only the first row is ever examined, because every path in the loop body reaches
            ' Exit Sub; an empty result falls through to the "not registered" message, and a
            ' status other than the two known values ends with no message.
            For Each row In dt.Rows

                strRetorno = row("envio_whatsapp").ToString

                If strRetorno = "ATIVADO" Then

                    MessageBox.Show("Cliente Registrado com sucesso!" + vbNewLine + vbNewLine + "CNPJ: " + row("cpfcgc").ToString + vbNewLine + "NOME: " + row("cliente").ToString, "Monitor WhatsApp", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    ' SaveSetting stores these under the MonitorWhatsApp/Dados section, so the
                    ' CNPJ, name and API address persist between runs.
                    SaveSetting("MonitorWhatsApp", "Dados", "cnpj", row("cpfcgc").ToString)
                    SaveSetting("MonitorWhatsApp", "Dados", "cliente", row("cliente").ToString)
                    SaveSetting("MonitorWhatsApp", "Dados", "api", txtapi.Text)

                    ' Mid keeps at most the first 45 characters of the name: a 60-character name
                    ' shows its first 45, a 20-character one shows whole.
                    frmPrincipal.lblStatusCredeciamento.Text = "Registrado: " + row("cpfcgc").ToString + " (" + Mid(row("cliente").ToString, 1, 45) + ")"
                    frmPrincipal.tmrEnvio.Enabled = True
                    frmPrincipal.lblStatusCredeciamento.ForeColor = Color.Gray
                    Me.Hide()


                ElseIf strRetorno = "DESATIVADO" Then

                    MessageBox.Show("Cliente Desativado.", "Monitor WhatsApp", MessageBoxButtons.OK, MessageBoxIcon.Information)

                End If

                Exit Sub

            Next

        Catch ex As Exception

            ' Errors while reading rows, such as a missing envio_whatsapp column, are only logged
            ' and no message box appears.
            GravarErro("Erro Retorno API: " + ex.Message)
            Exit Sub

        End Try

        MessageBox.Show("Cliente não cadastrado.", "Monitor WhatsApp", MessageBoxButtons.OK, MessageBoxIcon.Information)



    End Sub

    Public Async Sub btTeste_Click(sender As Object, e As EventArgs) Handles btTeste.Click

        Dim conexaoOk As Boolean = Await TestarConexaoBanco()

        If conexaoOk Then

            MessageBox.Show("Conexão bem-sucedida!")

        Else

            MessageBox.Show("Falha na conexão!")

        End If

    End Sub

    Async Function TestarConexaoBanco() As Task(Of Boolean)

        Dim query As String = "SELECT 1"
        Dim resultadoPesquisa As DataTable

        varEndPoint = txtapi.Text

        Try

            resultadoPesquisa = Await WebServiceMysqlJsonGenerico("", query, "Generica", var_server_mysql, var_user_mysql, var_banco_mysql, var_senha_mysql, varEndPoint)

            ' Because the query helper answers errors with an empty table, zero rows is the usual
            ' failure signal here; SELECT 1 returns one row on success.
            If resultadoPesquisa IsNot Nothing AndAlso resultadoPesquisa.Rows.Count > 0 Then

                Return True 'Conexão bem-sucedida

            Else

                Return False 'Falha na conexão

            End If

        Catch ex As NullReferenceException

            GravarErro("Erro Teste Conexão: NullReferenceException - O objeto xRetorno é nulo.")

            Return False

        Catch ex As Exception

            GravarErro("Erro Teste Conexão: " + ex.Message)

            Return False

        End Try

    End Function

    Public Shared Async Function WebServiceMysqlJsonGenerico(ByVal NomeArquivo As String, ByVal _sql As String, Optional ByVal _TipoConsulta As String = "Generica", Optional ByVal var_server_mysql As String = "localhost", Optional ByVal var_user_mysql As String = "appdados", Optional ByVal var_banco_mysql As String = "appdados", Optional ByVal var_senha_mysql As String = "<DB_PASSWORD>", Optional ByVal var_end_point As String = "http://203.0.113.10/api/") As Task(Of DataTable)

        Dim parametros As New List(Of KeyValuePair(Of String, String))
        parametros.Add(New KeyValuePair(Of String, String)("Host", var_server_mysql))
        parametros.Add(New KeyValuePair(Of String, String)("User", var_user_mysql))
        parametros.Add(New KeyValuePair(Of String, String)("Database", var_banco_mysql))
        parametros.Add(New KeyValuePair(Of String, String)("Pass", var_senha_mysql))
        parametros.Add(New KeyValuePair(Of String, String)("TipoConsulta", _TipoConsulta))
        parametros.Add(New KeyValuePair(Of String, String)("Query", _sql))

        ' The file name is appended directly, so the endpoint must end with a slash to form a path
        ' under it.
        Dim url As String = var_end_point + "ConsultasGenericasRetornoJson.php"

        System.Net.ServicePointManager.Expect100Continue = True

        Dim jsonRetorno As String = ""

        Try

            Using client As New System.Net.Http.HttpClient()
                client.DefaultRequestHeaders.Accept.Clear()
                client.DefaultRequestHeaders.Accept.Add(New System.Net.Http.Headers.MediaTypeWithQualityHeaderValue("application/json"))

                Dim conteudo As New System.Net.Http.FormUrlEncodedContent(parametros)

                Using response As System.Net.Http.HttpResponseMessage = Await client.PostAsync(url, conteudo)

                    ' A non-success status skips this block and leaves both Using blocks, reaching
                    ' the second Try below with jsonRetorno still at its initial value.
                    If response.IsSuccessStatusCode Then

                        Dim json As String = response.Content.ReadAsStringAsync().Result

                        Dim dtResultado As DataTable = Newtonsoft.Json.JsonConvert.DeserializeObject(Of DataTable)(json)

                        Return dtResultado

                    End If
                End Using
            End Using

        Catch ex As Exception

            ' Any network or JSON error reaches callers as an empty table, never as an exception.
            Return New DataTable()

        End Try

        Try

            ' If this deserialization throws, the catch again returns an empty table.
            Dim dtVazio As DataTable = Newtonsoft.Json.JsonConvert.DeserializeObject(Of DataTable)(jsonRetorno)

            Return dtVazio

        Catch ex As Exception

            Return New DataTable()

        End Try

    End Function

End Class
