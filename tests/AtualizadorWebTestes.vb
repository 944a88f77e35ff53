Imports AtualizadorWeb.My

Public Class AtualizadorWebTestes

    ''' <summary>
    ''' Runs once, before the class is first used, so each test sees the same five files. They land
    ''' in three folders, which is where A2's counts of 1, 2 and 2 come from. The iso entry gets an
    ''' extra argument of 100 MiB (104,857,600).
    ''' </summary>
    Shared Sub New()
        ArquivoNoServidor("Web/Arquivos_Uteis/SelvaRix/instalador.exe", "instalador")
        ArquivoNoServidor("Web/Arquivos_Uteis/Automacao_comercial/pdv.zip", "pdv")
        ArquivoNoServidor("Web/Arquivos_Uteis/Automacao_comercial/leia.txt", "leia")
        ArquivoNoServidor("Web/Arquivos_Uteis/Windows/grande.iso", "iso", 100L * 1024 * 1024)
        ArquivoNoServidor("Web/Arquivos_Uteis/Windows/driver.zip", "conteúdo do driver")
    End Sub

    ' Opens frmPrincipal as the program does (its Load asks frmSenha) or, once open, asks frmSenha again.
    Private Shared Sub Entrar(senha As String)
        ' If frmPrincipal is already up, frmSenha is opened again as a modal dialog.
        If Valor(Function() MyProject.Forms.frmPrincipal.Visible) Then
            Iniciar(Sub() MyProject.Forms.frmSenha.ShowDialog())
        Else
            Iniciar(Sub() MyProject.Forms.frmPrincipal.Show())
        End If
        ' The password is typed only after frmSenha is visible.
        Assert.True(Esperar(Function() MyProject.Forms.frmSenha.Visible))
        Executar(Sub()
                     MyProject.Forms.frmSenha.txtSenha.Text = senha
                     MyProject.Forms.frmSenha.cmdEntrar.PerformClick()
                 End Sub)
    End Sub

    Private Shared Sub Abrir()
        If Not Valor(Function() MyProject.Forms.frmPrincipal.Visible AndAlso MyProject.Forms.frmPrincipal.Enabled) Then
            ' The valid password is "1234" plus the current minute as two digits. For example, at
            ' 14:07 it is "123407".
            Entrar("1234" & Format(Now, "mm"))
            Assert.True(Esperar(Function() MyProject.Forms.frmPrincipal.Visible AndAlso MyProject.Forms.frmPrincipal.Enabled))
        End If
    End Sub

    <Fact>
    Public Sub A1_SenhaErradaAvisaECertaAbreALista()
        LimparMensagens()
        ' Adding one minute gives a password that does not match the current minute. For example,
        ' at 14:59 it gives "123400".
        Entrar("1234" & Format(Now.AddMinutes(1), "mm"))
        Assert.True(EsperarMensagem("Senha incorreta!"))
        ' A rejected password clears the text box and leaves frmSenha open for another try.
        Assert.True(Esperar(Function() MyProject.Forms.frmSenha.txtSenha.Text = ""))
        Assert.True(Valor(Function() MyProject.Forms.frmSenha.Visible))

        Executar(Sub()
                     MyProject.Forms.frmSenha.txtSenha.Text = "1234" & Format(Now, "mm")
                     MyProject.Forms.frmSenha.cmdEntrar.PerformClick()
                 End Sub)
        Assert.True(Esperar(Function() MyProject.Forms.frmPrincipal.Visible AndAlso MyProject.Forms.frmPrincipal.Enabled AndAlso Not MyProject.Forms.frmSenha.Visible))
        ' A successful login fills the list right away, before any category is clicked.
        Assert.NotEqual(0, Valor(Function() MyProject.Forms.frmPrincipal.lstArquivos.Items.Count))
    End Sub

    <Fact>
    Public Sub A2_CadaCategoriaListaSuaPastaComAContagem()
        Abrir()
        Dim frm = Valor(Function() MyProject.Forms.frmPrincipal)
        ' Clicks the category button and returns the file names, sorted so the server's order
        ' doesn't matter, then "|" and the count label's text.
        Dim listar = Function(botao As RadioButton) Valor(Function()
                                                              botao.PerformClick()
                                                              Return String.Join(",", frm.lstArquivos.Items.Cast(Of String)().OrderBy(Function(s) s)) & "|" & frm.lblCount.Text
                                                          End Function)
        ' The count label uses the singular for one file and the plural for two.
        Assert.Equal("instalador.exe|1 Arquivo encontrado", listar(frm.rbInstaladores))
        Assert.Equal("driver.zip,grande.iso|2 Arquivos encontrados", listar(frm.rbwindows))
        Assert.Equal("leia.txt,pdv.zip|2 Arquivos encontrados", listar(frm.rbAutomacao))

        ' A folder that the server lacks shows the server's error and leaves the list empty.
        Dim pasta As String = IO.Path.Combine(Dados, "ftp", "Web", "Arquivos_Uteis", "SelvaRix")
        ' The folder is moved aside to make it missing on the server, and Finally moves it back so
        ' later tests still find it.
        IO.Directory.Move(pasta, pasta & ".fora")
        Try
            LimparMensagens()
            ' A leading "|" means no names were listed.
            Assert.StartsWith("|", listar(frm.rbInstaladores))
            ' 550 is the FTP reply for a file or folder that is not available.
            Assert.True(EsperarMensagem("550"))
        Finally
            IO.Directory.Move(pasta & ".fora", pasta)
        End Try
    End Sub

    <Fact>
    Public Sub A3_BaixaOSelecionadoCancelaENadaSelecionadoNaoFazNada()
        Abrir()
        Dim frm = Valor(Function() MyProject.Forms.frmPrincipal)
        Dim destino As String = Downloads
        ' An old copy is deleted first, so the content check below reads only this run's download.
        If IO.File.Exists(destino & "driver.zip") Then IO.File.Delete(destino & "driver.zip")
        Executar(Sub()
                     frm.rbwindows.PerformClick()
                     frm.lstArquivos.ClearSelected()
                     frm.cmdBaixar.PerformClick()
                 End Sub)
        ' With nothing selected, the button text stays "Download", showing that no download
        ' started.
        Assert.Equal("Download", Valor(Function() frm.cmdBaixar.Text))

        Executar(Sub()
                     frm.lstArquivos.SelectedItem = "driver.zip"
                     frm.cmdBaixar.PerformClick()
                 End Sub)
        Assert.True(Esperar(Function() frm.cmdBaixar.Text = "Download" AndAlso frm.pgProgresso.Value = 100))
        Assert.Equal("conteúdo do driver", IO.File.ReadAllText(destino & "driver.zip"))
        Assert.Equal("Progresso: 100%", Valor(Function() frm.lblProgresso.Text))

        LimparMensagens()
        ' This is set up before the click so it is in place when the download reports its first
        ' progress.
        CancelarNoPrimeiroProgresso(frm.lblProgresso, frm.cmdBaixar)
        Executar(Sub()
                     frm.lstArquivos.SelectedItem = "grande.iso"
                     frm.cmdBaixar.PerformClick()
                 End Sub)
        Assert.True(EsperarMensagem("Download Cancelado!"))
        ' A cancelled download leaves no file in the destination folder.
        Assert.False(IO.File.Exists(destino & "grande.iso"))
        Assert.True(Esperar(Function() frm.cmdBaixar.Text = "Download"))
    End Sub

End Class
