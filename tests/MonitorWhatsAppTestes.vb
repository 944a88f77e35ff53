Imports MonitorWhatsApp.My

Public Class MonitorWhatsAppTestes

    ''' <summary>
    ''' The only seeded CNPJ marked ATIVADO. It serves as the registration that succeeds and as the
    ''' remetente whose messages get sent.
    ''' </summary>
    Private Const Ativo As String = "11.111.111/0001-11"
    Private Const Api As String = "http://127.0.0.1/api/"

    Private Shared Function Banco(comando As String) As DataTable
        Return Sql("appdados", "appdados", "<DB_PASSWORD>", comando)
    End Function

    ''' <summary>
    ''' Runs once for the class and seeds one ATIVADO and one DESATIVADO client; REPLACE lets reruns
    ''' succeed. M1's third CNPJ has no row, which gives the unknown case.
    ''' </summary>
    Shared Sub New()
        Banco("REPLACE INTO clientes (cpfcgc, cliente, envio_whatsapp) VALUES ('" & Ativo & "', 'Padaria Ativa', 'ATIVADO'), ('22.222.222/0001-22', 'Loja Desativada', 'DESATIVADO')")
    End Sub

    ''' <summary>
    ''' Stops the default frmPrincipal's send timer on the UI thread and drops the whole
    ''' MonitorWhatsApp registry section, so the next test starts unregistered. GetSetting returns
    ''' "" when nothing is saved, and the check keeps DeleteSetting away from a missing section,
    ''' where it raises an error.
    ''' </summary>
    Private Shared Sub Limpar()
        Executar(Sub() MyProject.Forms.frmPrincipal.tmrEnvio.Enabled = False)
        If GetSetting("MonitorWhatsApp", "Dados", "cnpj") <> "" Then DeleteSetting("MonitorWhatsApp")
    End Sub

    ''' <summary>
    ''' Messages are cleared first so EsperarMensagem matches only this attempt's reply. The default
    ''' login form is filled and clicked in one UI-thread call.
    ''' </summary>
    Private Shared Sub Autorizar(cnpj As String)
        LimparMensagens()
        Executar(Sub()
                     MyProject.Forms.frmLogarConta.Show()
                     MyProject.Forms.frmLogarConta.txtapi.Text = Api
                     MyProject.Forms.frmLogarConta.txtcnpj.Text = cnpj
                     MyProject.Forms.frmLogarConta.btPegarInstancia.PerformClick()
                 End Sub)
    End Sub

    ''' <summary>
    ''' Login is hidden before a new frmPrincipal is shown, so any login visibility read afterwards
    ''' comes from this form's own opening.
    ''' </summary>
    Private Shared Function AbrirPrincipal() As MonitorWhatsApp.frmPrincipal
        Return Valor(Function()
                         MyProject.Forms.frmLogarConta.Hide()
                         Dim frm As New MonitorWhatsApp.frmPrincipal()
                         frm.Show()
                         Return frm
                     End Function)
    End Function

    <Fact>
    Public Sub Abertura_SemRegistroPedeORegistroComRegistroMostraEEnvia()
        Limpar()
        Dim frm = AbrirPrincipal()
        ' With no saved cnpj, opening the main form brings up the login and leaves the send timer
        ' off.
        Assert.True(Valor(Function() MyProject.Forms.frmLogarConta.Visible AndAlso Not frm.tmrEnvio.Enabled))
        Executar(Sub() frm.Dispose())

        SaveSetting("MonitorWhatsApp", "Dados", "cnpj", Ativo)
        SaveSetting("MonitorWhatsApp", "Dados", "cliente", "Padaria Ativa")
        frm = AbrirPrincipal()
        ' Label, timer state and login visibility are joined so one assertion checks all three.
        Assert.Equal("Registrado: " & Ativo & " (Padaria Ativa)|True|False", Valor(Function() frm.lblStatusCredeciamento.Text & "|" & frm.tmrEnvio.Enabled & "|" & MyProject.Forms.frmLogarConta.Visible))
        Executar(Sub() frm.Dispose())
    End Sub

    <Fact>
    Public Sub M1_AutorizaCnpjAtivadoDesativadoEDesconhecido()
        Limpar()
        Autorizar("22.222.222/0001-22")
        Assert.True(EsperarMensagem("Cliente Desativado."))
        Autorizar("33.333.333/0001-33")
        Assert.True(EsperarMensagem("Cliente não cadastrado."))
        ' Neither the disabled nor the unknown CNPJ leaves a registration behind.
        Assert.Equal("", GetSetting("MonitorWhatsApp", "Dados", "cnpj"))
        Autorizar(Ativo)
        Assert.True(EsperarMensagem("Cliente Registrado com sucesso!"))
        ' On success the login form hides; this is polled rather than read once.
        Assert.True(Esperar(Function() Not MyProject.Forms.frmLogarConta.Visible))
        ' Success saves the CNPJ, the client name taken from the clientes row, and the API address
        ' typed in the field.
        Assert.Equal(Ativo & "|Padaria Ativa|" & Api, String.Join("|", GetSetting("MonitorWhatsApp", "Dados", "cnpj"), GetSetting("MonitorWhatsApp", "Dados", "cliente"), GetSetting("MonitorWhatsApp", "Dados", "api")))
        ' Reads the default frmPrincipal, so a successful login updates that instance.
        Assert.Equal("Registrado: " & Ativo & " (Padaria Ativa)|True|False", Valor(Function() MyProject.Forms.frmPrincipal.lblStatusCredeciamento.Text & "|" & MyProject.Forms.frmPrincipal.tmrEnvio.Enabled & "|" & MyProject.Forms.frmLogarConta.Visible))
        Limpar()
    End Sub

    <Fact>
    Public Sub M2_TestarServidorNoEnderecoDoCampo()
        LimparMensagens()
        Executar(Sub()
                     MyProject.Forms.frmLogarConta.Show()
                     MyProject.Forms.frmLogarConta.txtapi.Text = Api
                     MyProject.Forms.frmLogarConta.btTeste.PerformClick()
                 End Sub)
        Assert.True(EsperarMensagem("Conexão bem-sucedida!"))
        Executar(Sub()
                     ' An address with nothing answering, so the same button must now report
                     ' failure.
                     MyProject.Forms.frmLogarConta.txtapi.Text = "http://127.0.0.1:9/api/"
                     MyProject.Forms.frmLogarConta.btTeste.PerformClick()
                 End Sub)
        Assert.True(EsperarMensagem("Falha na conexão!"))
    End Sub

    <Fact>
    Public Sub M3_MonitorEnviaAsPendentesDoCnpjRegistradoEMarca()
        Limpar()
        SaveSetting("MonitorWhatsApp", "Dados", "cnpj", Ativo)
        SaveSetting("MonitorWhatsApp", "Dados", "api", Api)
        ' A per-run marker. The LIKE patterns end in it, so queries see only this test's rows.
        Dim marca As String = Guid.NewGuid().ToString("N")
        ' Two pending rows from the registered CNPJ and one from another sender; only the first
        ' two may be sent.
        Banco("INSERT INTO envio_message_whatsapp (cel_destino, mensagem, status, remetente) VALUES ('5511911111111', 'Um " & marca & "', 'Pendente', '" & Ativo & "'), ('5511922222222', 'Dois " & marca & "', 'Pendente', '" & Ativo & "'), ('5511933333333', 'Outro " & marca & "', 'Pendente', '99.999.999/0001-99')")
        ' Files already in the whatsapp folder are counted so only the ones this run adds are
        ' inspected later.
        Dim enviados = IO.Directory.GetFiles(IO.Path.Combine(Dados, "whatsapp")).Length

        Executar(Sub()
                     ' A 300 ms interval shortens the wait; the timer reads the cnpj and api just
                     ' saved in the registry.
                     MyProject.Forms.frmPrincipal.tmrEnvio.Interval = 300
                     MyProject.Forms.frmPrincipal.tmrEnvio.Enabled = True
                 End Sub)
        Dim situacao = Function() String.Join(",", Banco("SELECT cel_destino, status FROM envio_message_whatsapp WHERE mensagem LIKE '%" & marca & "' ORDER BY cel_destino").Rows.Cast(Of DataRow)().Select(Function(r) r("cel_destino").ToString() & "=" & r("status").ToString()))
        ' situacao() is passed as the failure message, so a timeout shows each number's status.
        Assert.True(Esperar(Function() situacao().Contains("5511922222222=Enviado"), 60), situacao())
        ' The timer is stopped before the final read, so no status changes during the check.
        Limpar()
        Assert.Equal("5511911111111=Enviado,5511922222222=Enviado,5511933333333=Pendente", situacao())

        ' File names are sorted and the earlier count skipped, which relies on new names sorting
        ' after old ones.
        Dim corpos = IO.Directory.GetFiles(IO.Path.Combine(Dados, "whatsapp")).OrderBy(Function(f) f).Skip(enviados).Select(Function(f) IO.File.ReadAllText(f)).ToList()
        ' Each request body is form-encoded with number and message, with the space sent as %20.
        Assert.Contains("number=5511911111111&message=Um%20" & marca, corpos)
        Assert.Contains("number=5511922222222&message=Dois%20" & marca, corpos)
        ' Exactly two bodies: the other sender's row produced no request.
        Assert.Equal(2, corpos.Count)
    End Sub

End Class
