Imports UteisFTP.My

Public Class UteisFTPTestes

    ''' <summary>
    ''' Runs once for the class and seeds three server files. grande.iso is padded to 100 * 1024 *
    ''' 1024 = 104857600 bytes so its download lasts long enough to cancel, and removido.txt is
    ''' deleted later while still listed.
    ''' </summary>
    Shared Sub New()
        ArquivoNoServidor("Web/XD_Uteis/Uteis/teamviewer.exe", "acesso remoto")
        ArquivoNoServidor("Web/XD_Uteis/Uteis/grande.iso", "iso", 100L * 1024 * 1024)
        ArquivoNoServidor("Web/XD_Uteis/Uteis/removido.txt", "listado e depois removido")
    End Sub

    ' The program starts at frmSenha; the right password opens frmPrincipal, whose Load lists the Uteis folder.
    Private Shared Sub Abrir()
        ' Forms are the shared default instances, so the password step runs only if frmPrincipal
        ' is not already showing.
        If Not Valor(Function() MyProject.Forms.frmPrincipal.Visible) Then
            Executar(Sub()
                         MyProject.Forms.frmSenha.Show()
                         ' The password is 1234 plus the current month as two digits, for example
                         ' 123407 in July.
                         MyProject.Forms.frmSenha.txtSenha.Text = "1234" & Format(Now, "MM")
                         MyProject.Forms.frmSenha.cmdEntrar.PerformClick()
                     End Sub)
        End If
    End Sub

    <Fact>
    Public Sub U1_SenhaErradaAvisaECertaAbreALista()
        LimparMensagens()
        Executar(Sub()
                     MyProject.Forms.frmSenha.Show()
                     ' Next month's digits give a wrong password; in December that is 123401.
                     MyProject.Forms.frmSenha.txtSenha.Text = "1234" & Format(Now.AddMonths(1), "MM")
                     MyProject.Forms.frmSenha.cmdEntrar.PerformClick()
                 End Sub)
        Assert.Contains("Senha incorreta!", Mensagens())
        ' A wrong password clears the field and leaves the password form open.
        Assert.Equal("", Valor(Function() MyProject.Forms.frmSenha.txtSenha.Text))
        Assert.True(Valor(Function() MyProject.Forms.frmSenha.Visible))

        Executar(Sub()
                     MyProject.Forms.frmSenha.txtSenha.Text = "1234" & Format(Now, "MM")
                     MyProject.Forms.frmSenha.cmdEntrar.PerformClick()
                 End Sub)
        Assert.True(Valor(Function() MyProject.Forms.frmPrincipal.Visible AndAlso Not MyProject.Forms.frmSenha.Visible))
    End Sub

    <Fact>
    Public Sub U2_AberturaListaAPastaUteis()
        Abrir()
        Dim itens = Valor(Function() MyProject.Forms.frmPrincipal.lstArquivos.Items.Cast(Of String)().ToList())
        Assert.Contains("teamviewer.exe", itens)
        Assert.Contains("grande.iso", itens)
        ' The count label counts every listed item.
        Assert.Equal(itens.Count & " Arquivos encontrados", Valor(Function() MyProject.Forms.frmPrincipal.lblCount.Text))
    End Sub

    <Fact>
    Public Sub U3_CopiaOSelecionadoCancelaENadaSelecionadoNaoFazNada()
        Abrir()
        Dim frm = Valor(Function() MyProject.Forms.frmPrincipal)
        Dim destino As String = Downloads
        ' A stale copy is removed so the file afterwards proves this download.
        If IO.File.Exists(destino & "teamviewer.exe") Then IO.File.Delete(destino & "teamviewer.exe")
        Executar(Sub()
                     frm.lstArquivos.ClearSelected()
                     frm.cmdBaixar.PerformClick()
                 End Sub)
        ' With nothing selected the click does nothing: the caption stays as it is.
        Assert.Equal("Copiar Arquivo", Valor(Function() frm.cmdBaixar.Text))

        Executar(Sub()
                     frm.lstArquivos.SelectedItem = "teamviewer.exe"
                     frm.cmdBaixar.PerformClick()
                 End Sub)
        ' Finished means progress at 100 with the caption back to its idle text.
        Assert.True(Esperar(Function() frm.pgProgresso.Value = 100 AndAlso frm.cmdBaixar.Text = "Copiar Arquivo"))
        Assert.Equal("acesso remoto", IO.File.ReadAllText(destino & "teamviewer.exe"))

        ' The finished download leaves nothing pending: a second one stays on disk.
        IO.File.Delete(destino & "teamviewer.exe")
        ' The item is still selected, so this click copies it again.
        Executar(Sub() frm.cmdBaixar.PerformClick())
        Assert.True(Esperar(Function() frm.cmdBaixar.Text = "Copiar Arquivo" AndAlso IO.File.Exists(destino & "teamviewer.exe")))
        Assert.Equal("acesso remoto", IO.File.ReadAllText(destino & "teamviewer.exe"))

        LimparMensagens()
        ' Installed before the click, so the first progress update clicks the button again, which
        ' cancels.
        CancelarNoPrimeiroProgresso(frm.lblProgresso, frm.cmdBaixar)
        Executar(Sub()
                     frm.lstArquivos.SelectedItem = "grande.iso"
                     frm.cmdBaixar.PerformClick()
                 End Sub)
        Assert.True(EsperarMensagem("Download Cancelado!"))
        ' A cancelled download leaves no file behind.
        Assert.False(IO.File.Exists(destino & "grande.iso"))

        ' A listed file that the server no longer has is reported as an error, not as copied.
        IO.File.Delete(IO.Path.Combine(Dados, "ftp", "Web/XD_Uteis/Uteis/removido.txt"))
        LimparMensagens()
        Executar(Sub()
                     frm.lstArquivos.SelectedItem = "removido.txt"
                     frm.cmdBaixar.PerformClick()
                 End Sub)
        ' The missing file is reported with a message containing 404, and the button returns to
        ' its idle caption.
        Assert.True(EsperarMensagem("404"))
        Assert.True(Esperar(Function() frm.cmdBaixar.Text = "Copiar Arquivo"))
    End Sub

End Class
