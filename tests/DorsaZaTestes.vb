''' <summary>
''' Opens the DorsaZa main form against a seeded client and checks the receipt fields and log, the
''' PIX QR code with its countdown, and what follows a recorded payment. Abrir comes first in every
''' test: it writes config.ini, resets the client row and shows a new form on Ui's shared UI thread,
''' and every later control read goes through Valor or Esperar on that thread. IdDoQrCode waits for
''' the QR image and reads the id from log_transactions_pg.txt. D3 then inserts a webhook row
''' carrying that id and waits for the paid panel, the access key and two queued messages. The tests
''' share state through the one clients row keyed by Cnpj.
''' </summary>
Public Class DorsaZaTestes

    ''' <summary>
    ''' Key of the seeded client: written into config.ini, used as cpfcgc in every clients query and
    ''' expected as the receipt's first field.
    ''' </summary>
    Private Const Cnpj As String = "12.345.678/0001-90"
    Private Shared ReadOnly Pasta As String = Application.StartupPath

    Private Shared Function Banco(comando As String) As DataTable
        Return Sql("YOUR_DB_NAME", "YOUR_DB_USER", "YOUR_DB_PASSWORD", comando)
    End Function

    ' A seeded client, its CNPJ in config.ini, the ping pointed at this machine; then the form as the program opens it.
    Private Shared Function Abrir(Optional mensalidade As String = "150.00") As DorsaZa.frmPrincipal
        DorsaZa.My.MySettings.Default("EnderecoTesteInternet") = "127.0.0.1"
        IO.File.WriteAllText(Pasta & "\config.ini", """SelvaRix"",""" & Cnpj & """,""1""" & vbCrLf)
        ' REPLACE INTO deletes any row with this CNPJ and inserts a new one, so listed values are
        ' reset each time and unlisted columns go back to their defaults. The fee is spliced in as
        ' an unquoted number: 150.00 plus the 2.50 operation fee gives the R$ 152,50 that D1
        ' expects.
        Banco("REPLACE INTO clientes (cpfcgc, cliente, endereco, bairro, cep, cidade, estado, fax, email, dia_vencimento, revenda_responsavel, contato_revenda, valor_manutencao, taxa_operacao_financeira) VALUES ('" & Cnpj & "', 'Mercado Exemplo Ltda', 'Rua das Flores, 100', 'Centro', '01001-000', 'São Paulo', 'SP', '11987654321', 'contato@mercado.example', 10, 'Revenda Exemplo', 'Maria', " & mensalidade & ", 2.50)")
        ' Built and shown inside Valor so the form belongs to the UI thread; only the reference
        ' comes back.
        Return Valor(Function()
                         Dim frm As New DorsaZa.frmPrincipal()
                         frm.Show()
                         Return frm
                     End Function)
    End Function

    ''' <summary>
    ''' The log file is read only after the QR image is set, so the read waits until the form has
    ''' produced its code.
    ''' </summary>
    Private Shared Function IdDoQrCode(frm As DorsaZa.frmPrincipal) As String
        Assert.True(Esperar(Function() frm.pcQRCode.Image IsNot Nothing))
        Return IO.File.ReadAllText(Pasta & "\log_transactions_pg.txt").Trim()
    End Function

    Private Shared Sub Fechar(frm As DorsaZa.frmPrincipal)
        Executar(Sub() frm.Close())
    End Sub

    <Fact>
    Public Sub D1_ReciboComDadosETotalDoCliente()
        Dim frm = Abrir()
        Assert.True(Esperar(Function() frm.txtTotalComTaxa.Text <> ""))
        ' The address field joins endereco and bairro with a comma, and money shows as R$ with a
        ' comma decimal.
        Assert.Equal(Cnpj & "|Mercado Exemplo Ltda|Rua das Flores, 100,Centro|11987654321|R$ 150,00|R$ 2,50|R$ 152,50",
                     Valor(Function() String.Join("|", frm.txtcnpj_cpf.Text, frm.txtnome.Text, frm.txtEndereco.Text, frm.txtcelular.Text, frm.txtValor.Text, frm.txtTaxaOperacional.Text, frm.txtTotalComTaxa.Text)))
        ' TrimEnd drops the trailing newline, so the receipt log must end with the total line
        ' followed by the dashed line.
        Assert.EndsWith("TOTAL:R$ 152,50" & vbCrLf & "---------------------", IO.File.ReadAllText(Pasta & "\log_transactions.txt").TrimEnd())
        Fechar(frm)
    End Sub

    <Fact>
    Public Sub D2_QrCodeComContagemESemPagamentoNadaLibera()
        Banco("UPDATE clientes SET chave_acesso = NULL WHERE cpfcgc = '" & Cnpj & "'")
        Dim frm = Abrir()
        Dim id As String = IdDoQrCode(frm)
        Assert.Matches("^[0-9a-f]{32}$", id)
        Assert.True(Esperar(Function() frm.lblConfirmacaoPG.Text.StartsWith("Tempo restante para efetuar o pagamento: 09:")))

        ' Two seconds pass with no webhook row: the paid panel must stay hidden and the key empty,
        ' since a NULL reads as "" through ToString.
        Threading.Thread.Sleep(2000)
        Assert.False(Valor(Function() frm.pnPago.Visible))
        Assert.Equal("", Banco("SELECT chave_acesso FROM clientes WHERE cpfcgc = '" & Cnpj & "'").Rows(0)("chave_acesso").ToString())

        LimparMensagens()
        Fechar(frm)
        ' Closing while unpaid asks for confirmation. Ui's watcher closes that box and keeps its
        ' text, and the messages were cleared just before so only this one counts.
        Assert.Contains(Mensagens(), Function(m) m.Contains("Deseja fechar o formulário mesmo assim?"))

        ' A total of a thousand reais or more (R$ 1.502,50) gets its QR code too.
        Dim caro = Abrir("1500.00")
        Assert.Matches("^[0-9a-f]{32}$", IdDoQrCode(caro))
        Fechar(caro)
    End Sub

    <Fact>
    Public Sub D3_PagamentoConfirmadoLiberaChaveEMensagens()
        Dim frm = Abrir()
        Dim id As String = IdDoQrCode(frm)
        Dim recibo As String = "https://www.asaas.com/comprovantes/" & id
        Banco("INSERT INTO pagamentos_webhook (event, pixQrCodeId, transactionReceiptUrl) VALUES ('PAYMENT_RECEIVED', '" & id & "', '" & recibo & "')")

        Assert.True(Esperar(Function() frm.pnPago.Visible))
        Assert.True(Esperar(Function() Banco("SELECT chave_acesso FROM clientes WHERE cpfcgc = '" & Cnpj & "'").Rows(0)("chave_acesso").ToString() <> ""))
        Dim cliente As DataRow = Banco("SELECT chave_acesso, data_expiracao FROM clientes WHERE cpfcgc = '" & Cnpj & "'").Rows(0)
        Assert.Equal(cliente("chave_acesso").ToString(), IO.File.ReadAllLines(Pasta & "\chave_ativacao_pago_pix.txt").Last())
        ' Day 10 matches the dia_vencimento that Abrir seeds.
        Assert.Matches("^10/\d\d/\d{4}$", cliente("data_expiracao").ToString())
        Assert.True(Esperar(Function() Banco("SELECT id FROM envio_message_whatsapp WHERE mensagem LIKE '%" & id & "%'").Rows.Count = 2))
        Dim destinos = Banco("SELECT cel_destino FROM envio_message_whatsapp WHERE mensagem LIKE '%" & id & "%' AND status = 'Pendente' ORDER BY cel_destino").Rows.Cast(Of DataRow)().Select(Function(r) r("cel_destino").ToString())
        ' Ordered by number so the comparison is stable; 5511987654321 is 55 put before the
        ' client's seeded fax 11987654321.
        Assert.Equal({"5511900000000", "5511987654321"}, destinos)
        Fechar(frm)
    End Sub

End Class
