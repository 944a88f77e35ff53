''' <summary>
''' Runs the Sync360 form against a written sync360.ini and per-test temp folders. The tests cover
''' its defaults, saving and reloading settings with encrypted passwords, the CNPJ/CPF mask, and the
''' timer's sync jobs: branch export files go to the branch database, pending scripts for this
''' terminal go to the import folder, malformed branch files become .err, and sale files go to the
''' external database and become .old. Abrir builds the form, writes the ini, then shows it, so
''' whatever the form reads when shown comes from that file. Passwords in the ini are the output of
''' the form's own CriptografarTexto with 125, so the tests compute them the same way.
''' </summary>
Public Class Sync360Testes

    ''' <summary>
    ''' One path shared by all tests; each test overwrites or deletes it.
    ''' </summary>
    Private Shared ReadOnly Ini As String = Application.StartupPath & "\sync360.ini"
    ''' <summary>
    ''' An instance field: xUnit creates a new class instance per test, so each test gets its own
    ''' GUID folder.
    ''' </summary>
    Private ReadOnly pasta As String = IO.Path.Combine(IO.Path.GetTempPath(), "sync360-" & Guid.NewGuid().ToString("N"))

    Private Shared Function Banco(comando As String) As DataTable
        Return Sql("SelvarixDB", "selvarix", "Protegid@", comando)
    End Function

    ' A form whose sync360.ini points the three connections at this machine (or the branch one elsewhere) and the folders at the test's own.
    Private Function Abrir(Optional intervalo As Integer = 0, Optional filiais As String = "http://127.0.0.1/api/") As Sync360.frmprincipal
        ' The form is built first so its CriptografarTexto can produce the encrypted password
        ' written below.
        Dim frm = Valor(Function() New Sync360.frmprincipal())
        Dim senha As String = frm.CriptografarTexto("Protegid@", 125)
        ' Abrir always creates the three folders the ini points to.
        For Each sub_pasta In {"Filiais", "Vendas", "Importar"}
            IO.Directory.CreateDirectory(IO.Path.Combine(pasta, sub_pasta))
        Next
        ' The branch endpoint comes from the parameter, so S4 can send branch traffic elsewhere
        ' while the local and external entries stay on this machine.
        IO.File.WriteAllText(Ini, String.Join(vbCrLf, "[Dados Loja]", "CNPJ=12.345.678/0001-90", "Id PDV=Term01",
            "Pasta Vendas=" & pasta & "/Vendas", "Pasta Sincronizacao filiais=" & pasta & "/Filiais", "Pasta Sincronizacao importar SelvaRix=" & pasta & "/Importar",
            "[Dados_MYSQL_local]", "SenhaMYSQL=" & senha, "[Dados_MYSQL_Ext]", "SenhaMYSQLExt=" & senha, "EndPointExt=http://127.0.0.1/api/",
            "[Dados_MYSQL_filiais]", "SenhaMYSQL_filiais=" & senha, "EndPoint_filiais=" & filiais) & vbCrLf)
        Executar(Sub()
                     frm.Show()
                     ' Zero leaves the form's own interval.
                     If intervalo > 0 Then frm.tmrEnvio.Interval = intervalo
                 End Sub)
        Return frm
    End Function

    <Fact>
    Public Sub S1_SemIniCarregaOsPadroesLigaOTimerEABandejaEGravaSemRedigitar()
        ' With no ini the form falls back to its built-in defaults.
        If IO.File.Exists(Ini) Then IO.File.Delete(Ini)
        Dim frm = Valor(Function()
                            Dim novo As New Sync360.frmprincipal()
                            novo.Show()
                            Return novo
                        End Function)
        Assert.Equal("00.000.000/0000-00|localhost|SelvarixDB|c:\Selvarix\Importar|True|True", Valor(Function() String.Join("|", frm.txtcnpj.Text, frm.txtendmysql_filiais.Text, frm.txtnomebancomysqlExt.Text, frm.txtDiretorioArquivosImportarSelvaRix.Text, frm.tmrEnvio.Enabled, frm.ntyBandeja.Visible)))
        ' Default passwords appear in plain text in all three boxes.
        Assert.Equal("Protegid@|Protegid@|Protegid@", Valor(Function() String.Join("|", frm.txtsenhamysql.Text, frm.txtsenhamysqlExt.Text, frm.txtsenhamysql_filiais.Text)))

        ' Saving untouched defaults writes 26 key=value lines, each password encrypted, with no
        ' plain copy anywhere in the file.
        Executar(Sub() frm.btGravar.PerformClick())
        Dim linhas = IO.File.ReadAllLines(Ini)
        Assert.Equal(26, linhas.Count(Function(l) l.Contains("=")))
        For Each chave In {"SenhaMYSQL=", "SenhaMYSQLExt=", "SenhaMYSQL_filiais="}
            Assert.Contains(chave & frm.CriptografarTexto("Protegid@", 125), linhas)
        Next
        Assert.DoesNotContain(linhas, Function(l) l.Contains("Protegid@"))
        Executar(Sub() frm.Dispose())
    End Sub

    <Fact>
    Public Sub S1_GravaOIniComSenhaCifradaEReleOQueGravou()
        Dim frm = Abrir()
        Executar(Sub()
                     frm.Show()
                     frm.WindowState = FormWindowState.Normal
                     ' A non-ASCII character checks that encryption and decryption round-trip.
                     frm.txtsenhamysql.Text = "s3gr€do"
                     frm.txtendpoint_filiais.Text = "http://127.0.0.1/api/"
                     frm.txtDiretorioArquivosImportarSelvaRix.Text = pasta & "/Outra"
                     frm.btGravar.PerformClick()
                 End Sub)
        Dim linhas = IO.File.ReadAllLines(Ini)
        Assert.Contains("SenhaMYSQL=" & frm.CriptografarTexto("s3gr€do", 125), linhas)
        Assert.DoesNotContain(linhas, Function(l) l.Contains("s3gr€do"))
        Assert.Contains("Pasta Sincronizacao importar SelvaRix=" & pasta & "/Outra", linhas)
        Executar(Sub() frm.Dispose())

        ' A fresh form reading the just-saved ini must show the plain password again, so
        ' decryption mirrors what was written.
        Dim relido = Valor(Function()
                               Dim novo As New Sync360.frmprincipal()
                               novo.Show()
                               Return novo
                           End Function)
        Assert.Equal("s3gr€do|" & pasta & "/Outra|http://127.0.0.1/api/", Valor(Function() String.Join("|", relido.txtsenhamysql.Text, relido.txtDiretorioArquivosImportarSelvaRix.Text, relido.txtendpoint_filiais.Text)))
        Executar(Sub() relido.Dispose())
    End Sub

    <Fact>
    Public Sub S2_MascaraDeCnpjECpfAoSairDoCampoDuasVezes()
        Dim frm = Abrir()
        ' Sets the text and raises the protected OnLostFocus twice through reflection. The second
        ' pass must leave a masked value as it is: 14 digits become 12.345.678/0001-90, 11 become
        ' 123.456.789-01, and 4 digits stay untouched.
        Dim sair = Function(texto As String) Valor(Function()
                                                       frm.txtcnpj.Text = texto
                                                       For vez = 1 To 2
                                                           GetType(Control).GetMethod("OnLostFocus", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm.txtcnpj, {EventArgs.Empty})
                                                       Next
                                                       Return frm.txtcnpj.Text
                                                   End Function)
        Assert.Equal("12.345.678/0001-90", sair("12345678000190"))
        Assert.Equal("123.456.789-01", sair("12345678901"))
        Assert.Equal("1234", sair("1234"))
        Executar(Sub() frm.Dispose())
    End Sub

    <Fact>
    Public Sub S3_EnviaAsFiliaisEBaixaAsPendentesDesteTerminal()
        Dim marca As String = Guid.NewGuid().ToString("N")
        ' The doubled quotes store single quotes in the script. Terminal Term01 matches the ini's
        ' Id PDV and the CNPJ is the ini's digits, so this form picks the row up. Its 1--5 must
        ' come back as 1,5 in the Importar folder.
        Banco("INSERT INTO sincronizacao_filiais_pdvcontrol (script, terminal, filial_cnpj, status) VALUES ('UPDATE produtos SET preco = 1--5 WHERE obs = ''" & marca & "''', 'Term01', '12345678000190', 'Pendente')")
        Dim frm = Abrir()
        ' The file name carries the branch CNPJ and terminal, which the sent row must show.
        Dim exportacao As String = IO.Path.Combine(pasta, "Filiais", "Exporta_Filiais_CNPJ98765432000155_Term02.txt")
        ' Comma-separated, so the last two fields 25 and 90 are expected to join as the price
        ' 25.90.
        IO.File.WriteAllText(exportacao, "1,tabmerc-1,ARROZ " & marca & ",UN,25,90" & vbCrLf)
        Executar(Sub() frm.tmrEnvio.Interval = 300)

        ' Done once the export file is gone and the Term01 row is removed from the table, not just
        ' marked.
        Assert.True(Esperar(Function() Not IO.File.Exists(exportacao) AndAlso Banco("SELECT id FROM sincronizacao_filiais_pdvcontrol WHERE script LIKE '%" & marca & "%' AND terminal = 'Term01'").Rows.Count = 0, 60))
        Dim enviada As DataRow = Banco("SELECT * FROM sincronizacao_filiais_pdvcontrol WHERE codun = 'ARROZ " & marca & "'").Rows(0)
        Assert.Equal("Term02|98765432000155|UN|25.90|Pendente", String.Join("|", enviada("terminal"), enviada("filial_cnpj"), enviada("nomeun"), enviada("vendaun"), enviada("status")))
        ' All files in Importar are concatenated because the written file's name is not fixed
        ' here.
        Dim importado As String = String.Concat(IO.Directory.GetFiles(IO.Path.Combine(pasta, "Importar")).Select(Function(f) IO.File.ReadAllText(f)))
        Assert.Contains("UPDATE produtos SET preco = 1,5 WHERE obs = '" & marca & "'", importado)
        Executar(Sub() frm.Dispose())
    End Sub

    <Fact>
    Public Sub S3_LinhaDeFilialMalformadaViraErr()
        Dim frm = Abrir()
        Dim exportacao As String = IO.Path.Combine(pasta, "Filiais", "Exporta_Filiais_CNPJ98765432000155_Term03.txt")
        ' Only two fields: the file must be renamed to .err and the original removed.
        IO.File.WriteAllText(exportacao, "1,tabmerc-1" & vbCrLf)
        Executar(Sub() frm.tmrEnvio.Interval = 300)

        Assert.True(Esperar(Function() IO.File.Exists(IO.Path.ChangeExtension(exportacao, ".err")) AndAlso Not IO.File.Exists(exportacao), 60))
        Executar(Sub() frm.Dispose())
    End Sub

    <Fact>
    Public Sub S4_EnviaOsArquivosDeVendasAoBancoExterno()
        ' A random six-digit sale id keeps this run's rows apart from earlier ones.
        Dim venda As String = CStr(New Random().Next(100000, 999999))
        ' The external database's own endpoint, with the branch one pointed at a closed port.
        Dim frm = Abrir(filiais:="http://127.0.0.1:9/api/")
        Dim itens As String = IO.Path.Combine(pasta, "Vendas", "ITENS_VENDIDOS_" & venda & ".txt")
        Dim totais As String = IO.Path.Combine(pasta, "Vendas", "TOTALIZADORES_" & venda & ".txt")
        ' A second totals file whose sale id is the first id with 2 appended.
        Dim totais2 As String = IO.Path.Combine(pasta, "Vendas", "TOTALIZADORES_" & venda & "_2.txt")
        ' Semicolon-separated with comma decimals. id_pdv and id_loja_cnpj are expected from the
        ' ini, not the file, and the item's N is expected as NAO in cancelado.
        IO.File.WriteAllText(itens, venda & ";2026-12-15;789;1;25,90;ARROZ;5,00;MERCEARIA;25,90;20,90;UN;0;10;N;1" & vbCrLf)
        IO.File.WriteAllText(totais, venda & ";DINHEIRO;25,90;2026-12-15;10:00;CAIXA1;01;1;0;N;N;10" & vbCrLf)
        IO.File.WriteAllText(totais2, venda & "2;PIX;9,90;2026-12-15;10:05;CAIXA1;01;1;0;N;N;11" & vbCrLf)
        ' One sync cycle sends every file.
        Executar(Sub()
                     ' Disabling the timer when the background worker completes limits the test to
                     ' one sync cycle.
                     AddHandler frm.bgw_sync.RunWorkerCompleted, Sub() frm.tmrEnvio.Enabled = False
                     frm.tmrEnvio.Interval = 300
                 End Sub)

        ' Each sent file is renamed to .old.
        Assert.True(Esperar(Function() {itens, totais, totais2}.All(Function(f) IO.File.Exists(IO.Path.ChangeExtension(f, ".old"))), 60))
        Assert.Equal({"DINHEIRO", "PIX"}, Banco("SELECT formapg FROM totalizadores WHERE idvenda IN ('" & venda & "', '" & venda & "2') ORDER BY formapg").Rows.Cast(Of DataRow)().Select(Function(r) r("formapg").ToString()))
        Dim item As DataRow = Banco("SELECT * FROM itens_vendidos WHERE idVenda = '" & venda & "'").Rows(0)
        Assert.Equal("ARROZ|Term01|12.345.678/0001-90|10|NAO", String.Join("|", item("descricao"), item("id_pdv"), item("id_loja_cnpj"), item("id_cliente"), item("cancelado")))
        Dim total As DataRow = Banco("SELECT * FROM totalizadores WHERE idvenda = '" & venda & "'").Rows(0)
        ' The value keeps its comma decimal, 25,90, in the totalizadores row.
        Assert.Equal("DINHEIRO|25,90|10|N", String.Join("|", total("formapg"), total("valor"), total("id_cliente"), total("delivery")))
        Executar(Sub() frm.Dispose())
    End Sub

End Class
