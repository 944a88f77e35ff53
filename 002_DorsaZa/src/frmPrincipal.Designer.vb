<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmPrincipal
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Ele pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        components = New ComponentModel.Container()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(frmPrincipal))
        pcQRCode = New PictureBox()
        tmrRetorno = New Timer(components)
        bgVerificarRetorno = New ComponentModel.BackgroundWorker()
        lblConfirmacaoPG = New Label()
        tmrTempoEspera = New Timer(components)
        GroupBox2 = New GroupBox()
        txtnome = New Label()
        Label15 = New Label()
        txtvencimento = New Label()
        txtuf = New Label()
        txtTotalComTaxa = New Label()
        txtTaxaOperacional = New Label()
        txtValor = New Label()
        Label7 = New Label()
        txtcnpjRevenda = New Label()
        txtemail = New Label()
        Label5 = New Label()
        Label6 = New Label()
        txtcelular = New Label()
        txtcep = New Label()
        txtcidade = New Label()
        Label4 = New Label()
        txtcnpj_cpf = New Label()
        txtRevendaResponsavel = New Label()
        Label3 = New Label()
        Label2 = New Label()
        Label12 = New Label()
        Label16 = New Label()
        Label14 = New Label()
        Label13 = New Label()
        Label1 = New Label()
        Label8 = New Label()
        txtEndereco = New Label()
        pnPago = New Panel()
        Label17 = New Label()
        txtClose = New TextBox()
        CType(pcQRCode, ComponentModel.ISupportInitialize).BeginInit()
        GroupBox2.SuspendLayout()
        pnPago.SuspendLayout()
        SuspendLayout()
        ' 
        ' pcQRCode
        ' 
        pcQRCode.BackColor = Color.Transparent
        pcQRCode.BorderStyle = BorderStyle.FixedSingle
        pcQRCode.Location = New Point(146, 244)
        pcQRCode.Name = "pcQRCode"
        pcQRCode.Size = New Size(213, 198)
        pcQRCode.SizeMode = PictureBoxSizeMode.Zoom
        pcQRCode.TabIndex = 1
        pcQRCode.TabStop = False
        ' 
        ' tmrRetorno
        ' 
        tmrRetorno.Enabled = True
        tmrRetorno.Interval = 500
        ' 
        ' bgVerificarRetorno
        ' 
        ' 
        ' lblConfirmacaoPG
        ' 
        lblConfirmacaoPG.BackColor = Color.Transparent
        lblConfirmacaoPG.Font = New Font("Segoe UI", 9.75F, FontStyle.Bold, GraphicsUnit.Point)
        lblConfirmacaoPG.ForeColor = Color.Firebrick
        lblConfirmacaoPG.Location = New Point(18, 219)
        lblConfirmacaoPG.Name = "lblConfirmacaoPG"
        lblConfirmacaoPG.Size = New Size(470, 21)
        lblConfirmacaoPG.TabIndex = 6
        lblConfirmacaoPG.TextAlign = ContentAlignment.MiddleCenter
        ' 
        ' tmrTempoEspera
        ' 
        ' 
        ' GroupBox2
        ' 
        GroupBox2.Controls.Add(txtnome)
        GroupBox2.Controls.Add(Label15)
        GroupBox2.Controls.Add(txtvencimento)
        GroupBox2.Controls.Add(txtuf)
        GroupBox2.Controls.Add(txtTotalComTaxa)
        GroupBox2.Controls.Add(txtTaxaOperacional)
        GroupBox2.Controls.Add(txtValor)
        GroupBox2.Controls.Add(Label7)
        GroupBox2.Controls.Add(txtcnpjRevenda)
        GroupBox2.Controls.Add(txtemail)
        GroupBox2.Controls.Add(Label5)
        GroupBox2.Controls.Add(Label6)
        GroupBox2.Controls.Add(txtcelular)
        GroupBox2.Controls.Add(txtcep)
        GroupBox2.Controls.Add(txtcidade)
        GroupBox2.Controls.Add(Label4)
        GroupBox2.Controls.Add(txtcnpj_cpf)
        GroupBox2.Controls.Add(txtRevendaResponsavel)
        GroupBox2.Controls.Add(Label3)
        GroupBox2.Controls.Add(Label2)
        GroupBox2.Controls.Add(Label12)
        GroupBox2.Controls.Add(Label16)
        GroupBox2.Controls.Add(lblConfirmacaoPG)
        GroupBox2.Controls.Add(pcQRCode)
        GroupBox2.Controls.Add(Label14)
        GroupBox2.Controls.Add(Label13)
        GroupBox2.Controls.Add(Label1)
        GroupBox2.Controls.Add(Label8)
        GroupBox2.Controls.Add(txtEndereco)
        GroupBox2.Location = New Point(11, 7)
        GroupBox2.Name = "GroupBox2"
        GroupBox2.Size = New Size(513, 635)
        GroupBox2.TabIndex = 8
        GroupBox2.TabStop = False
        ' 
        ' txtnome
        ' 
        txtnome.BackColor = Color.Transparent
        txtnome.Font = New Font("Segoe UI", 14.25F, FontStyle.Bold, GraphicsUnit.Point)
        txtnome.ImageAlign = ContentAlignment.MiddleLeft
        txtnome.Location = New Point(20, 494)
        txtnome.Name = "txtnome"
        txtnome.Size = New Size(467, 23)
        txtnome.TabIndex = 9
        txtnome.Text = "NOME CLIENTE"
        txtnome.TextAlign = ContentAlignment.MiddleLeft
        ' 
        ' Label15
        ' 
        Label15.AutoSize = True
        Label15.BackColor = Color.Transparent
        Label15.Location = New Point(20, 482)
        Label15.Name = "Label15"
        Label15.Size = New Size(474, 15)
        Label15.TabIndex = 3
        Label15.Text = " - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - "
        ' 
        ' txtvencimento
        ' 
        txtvencimento.BackColor = Color.Transparent
        txtvencimento.Font = New Font("Segoe UI", 14.25F, FontStyle.Bold, GraphicsUnit.Point)
        txtvencimento.ImageAlign = ContentAlignment.MiddleRight
        txtvencimento.Location = New Point(442, 518)
        txtvencimento.Name = "txtvencimento"
        txtvencimento.Size = New Size(44, 23)
        txtvencimento.TabIndex = 9
        txtvencimento.Text = "00"
        txtvencimento.TextAlign = ContentAlignment.MiddleRight
        ' 
        ' txtuf
        ' 
        txtuf.BackColor = Color.Transparent
        txtuf.Font = New Font("Segoe UI", 11.25F, FontStyle.Regular, GraphicsUnit.Point)
        txtuf.ImageAlign = ContentAlignment.MiddleRight
        txtuf.Location = New Point(445, 576)
        txtuf.Name = "txtuf"
        txtuf.Size = New Size(41, 23)
        txtuf.TabIndex = 9
        txtuf.Text = "UF"
        txtuf.TextAlign = ContentAlignment.MiddleRight
        ' 
        ' txtTotalComTaxa
        ' 
        txtTotalComTaxa.BackColor = Color.Transparent
        txtTotalComTaxa.Font = New Font("Segoe UI", 14.25F, FontStyle.Regular, GraphicsUnit.Point)
        txtTotalComTaxa.ForeColor = Color.Firebrick
        txtTotalComTaxa.Location = New Point(390, 178)
        txtTotalComTaxa.Name = "txtTotalComTaxa"
        txtTotalComTaxa.Size = New Size(116, 26)
        txtTotalComTaxa.TabIndex = 9
        txtTotalComTaxa.Text = "R$ 0,00"
        ' 
        ' txtTaxaOperacional
        ' 
        txtTaxaOperacional.BackColor = Color.Transparent
        txtTaxaOperacional.Font = New Font("Segoe UI", 14.25F, FontStyle.Regular, GraphicsUnit.Point)
        txtTaxaOperacional.ForeColor = Color.Firebrick
        txtTaxaOperacional.Location = New Point(390, 137)
        txtTaxaOperacional.Name = "txtTaxaOperacional"
        txtTaxaOperacional.Size = New Size(116, 26)
        txtTaxaOperacional.TabIndex = 9
        txtTaxaOperacional.Text = "R$ 0,00"
        ' 
        ' txtValor
        ' 
        txtValor.BackColor = Color.Transparent
        txtValor.Font = New Font("Segoe UI", 14.25F, FontStyle.Regular, GraphicsUnit.Point)
        txtValor.ForeColor = Color.Firebrick
        txtValor.Location = New Point(390, 110)
        txtValor.Name = "txtValor"
        txtValor.Size = New Size(116, 26)
        txtValor.TabIndex = 9
        txtValor.Text = "R$ 0,00"
        ' 
        ' Label7
        ' 
        Label7.BackColor = Color.Transparent
        Label7.Font = New Font("Segoe UI", 14.25F, FontStyle.Regular, GraphicsUnit.Point)
        Label7.Location = New Point(41, 174)
        Label7.Name = "Label7"
        Label7.Size = New Size(413, 23)
        Label7.TabIndex = 9
        Label7.Text = "Total c/ Taxa: ............................................................."
        ' 
        ' txtcnpjRevenda
        ' 
        txtcnpjRevenda.BackColor = Color.Transparent
        txtcnpjRevenda.Font = New Font("Segoe UI", 14.25F, FontStyle.Regular, GraphicsUnit.Point)
        txtcnpjRevenda.Location = New Point(20, 49)
        txtcnpjRevenda.Name = "txtcnpjRevenda"
        txtcnpjRevenda.Size = New Size(467, 23)
        txtcnpjRevenda.TabIndex = 9
        txtcnpjRevenda.TextAlign = ContentAlignment.MiddleCenter
        ' 
        ' txtemail
        ' 
        txtemail.BackColor = Color.Transparent
        txtemail.Font = New Font("Segoe UI", 11.25F, FontStyle.Regular, GraphicsUnit.Point)
        txtemail.ImageAlign = ContentAlignment.MiddleRight
        txtemail.Location = New Point(241, 605)
        txtemail.Name = "txtemail"
        txtemail.Size = New Size(245, 23)
        txtemail.TabIndex = 9
        txtemail.Text = "E-MAIL"
        txtemail.TextAlign = ContentAlignment.MiddleRight
        ' 
        ' Label5
        ' 
        Label5.BackColor = Color.Transparent
        Label5.Font = New Font("Segoe UI", 14.25F, FontStyle.Regular, GraphicsUnit.Point)
        Label5.Location = New Point(41, 110)
        Label5.Name = "Label5"
        Label5.Size = New Size(385, 24)
        Label5.TabIndex = 9
        Label5.Text = "1- Manutenção do Sistema ..............................."
        ' 
        ' Label6
        ' 
        Label6.BackColor = Color.Transparent
        Label6.Font = New Font("Segoe UI", 14.25F, FontStyle.Regular, GraphicsUnit.Point)
        Label6.Location = New Point(41, 137)
        Label6.Name = "Label6"
        Label6.Size = New Size(366, 26)
        Label6.TabIndex = 9
        Label6.Text = "2- Taxa de Serviço PIX ........................................."
        ' 
        ' txtcelular
        ' 
        txtcelular.BackColor = Color.Transparent
        txtcelular.Font = New Font("Segoe UI", 11.25F, FontStyle.Regular, GraphicsUnit.Point)
        txtcelular.ImageAlign = ContentAlignment.MiddleLeft
        txtcelular.Location = New Point(20, 605)
        txtcelular.Name = "txtcelular"
        txtcelular.Size = New Size(229, 23)
        txtcelular.TabIndex = 9
        txtcelular.Text = "CELULAR"
        txtcelular.TextAlign = ContentAlignment.MiddleLeft
        ' 
        ' txtcep
        ' 
        txtcep.BackColor = Color.Transparent
        txtcep.Font = New Font("Segoe UI", 11.25F, FontStyle.Regular, GraphicsUnit.Point)
        txtcep.Location = New Point(339, 576)
        txtcep.Name = "txtcep"
        txtcep.Size = New Size(94, 23)
        txtcep.TabIndex = 9
        txtcep.Text = "CEP"
        ' 
        ' txtcidade
        ' 
        txtcidade.BackColor = Color.Transparent
        txtcidade.Font = New Font("Segoe UI", 11.25F, FontStyle.Regular, GraphicsUnit.Point)
        txtcidade.ImageAlign = ContentAlignment.MiddleLeft
        txtcidade.Location = New Point(20, 576)
        txtcidade.Name = "txtcidade"
        txtcidade.Size = New Size(319, 23)
        txtcidade.TabIndex = 9
        txtcidade.Text = "CIDADE"
        txtcidade.TextAlign = ContentAlignment.MiddleLeft
        ' 
        ' Label4
        ' 
        Label4.BackColor = Color.Transparent
        Label4.Font = New Font("Segoe UI", 14.25F, FontStyle.Regular, GraphicsUnit.Point)
        Label4.Location = New Point(252, 518)
        Label4.Name = "Label4"
        Label4.Size = New Size(181, 23)
        Label4.TabIndex = 9
        Label4.Text = "DIA VENCIMENTO:"
        ' 
        ' txtcnpj_cpf
        ' 
        txtcnpj_cpf.BackColor = Color.Transparent
        txtcnpj_cpf.Font = New Font("Segoe UI", 14.25F, FontStyle.Regular, GraphicsUnit.Point)
        txtcnpj_cpf.ImageAlign = ContentAlignment.MiddleLeft
        txtcnpj_cpf.Location = New Point(20, 518)
        txtcnpj_cpf.Name = "txtcnpj_cpf"
        txtcnpj_cpf.Size = New Size(227, 23)
        txtcnpj_cpf.TabIndex = 9
        txtcnpj_cpf.Text = "CNPJ"
        txtcnpj_cpf.TextAlign = ContentAlignment.MiddleLeft
        ' 
        ' txtRevendaResponsavel
        ' 
        txtRevendaResponsavel.BackColor = Color.Transparent
        txtRevendaResponsavel.Font = New Font("Segoe UI", 14.25F, FontStyle.Bold, GraphicsUnit.Point)
        txtRevendaResponsavel.Location = New Point(23, 28)
        txtRevendaResponsavel.Name = "txtRevendaResponsavel"
        txtRevendaResponsavel.Size = New Size(463, 23)
        txtRevendaResponsavel.TabIndex = 8
        txtRevendaResponsavel.TextAlign = ContentAlignment.MiddleCenter
        ' 
        ' Label3
        ' 
        Label3.BackColor = Color.Transparent
        Label3.Font = New Font("Segoe UI", 12.0F, FontStyle.Bold, GraphicsUnit.Point)
        Label3.Location = New Point(22, 80)
        Label3.Name = "Label3"
        Label3.Size = New Size(464, 23)
        Label3.TabIndex = 7
        Label3.Text = "RECIBO DE PAGAMENTO"
        Label3.TextAlign = ContentAlignment.MiddleCenter
        ' 
        ' Label2
        ' 
        Label2.AutoSize = True
        Label2.BackColor = Color.Transparent
        Label2.Location = New Point(19, 16)
        Label2.Name = "Label2"
        Label2.Size = New Size(474, 15)
        Label2.TabIndex = 3
        Label2.Text = " - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - "
        ' 
        ' Label12
        ' 
        Label12.AutoSize = True
        Label12.BackColor = Color.Transparent
        Label12.Location = New Point(18, 68)
        Label12.Name = "Label12"
        Label12.Size = New Size(474, 15)
        Label12.TabIndex = 3
        Label12.Text = " - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - "
        ' 
        ' Label16
        ' 
        Label16.BackColor = Color.Transparent
        Label16.Font = New Font("Segoe UI", 9.75F, FontStyle.Bold, GraphicsUnit.Point)
        Label16.Location = New Point(11, 445)
        Label16.Name = "Label16"
        Label16.Size = New Size(470, 21)
        Label16.TabIndex = 6
        Label16.Text = "QRCode PIX para pagamento"
        Label16.TextAlign = ContentAlignment.MiddleCenter
        ' 
        ' Label14
        ' 
        Label14.AutoSize = True
        Label14.BackColor = Color.Transparent
        Label14.Location = New Point(389, 159)
        Label14.Name = "Label14"
        Label14.Size = New Size(72, 15)
        Label14.TabIndex = 3
        Label14.Text = "_____________"
        ' 
        ' Label13
        ' 
        Label13.AutoSize = True
        Label13.BackColor = Color.Transparent
        Label13.Location = New Point(18, 202)
        Label13.Name = "Label13"
        Label13.Size = New Size(474, 15)
        Label13.TabIndex = 3
        Label13.Text = " - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - "
        ' 
        ' Label1
        ' 
        Label1.AutoSize = True
        Label1.BackColor = Color.Transparent
        Label1.Location = New Point(18, 97)
        Label1.Name = "Label1"
        Label1.Size = New Size(474, 15)
        Label1.TabIndex = 3
        Label1.Text = " - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - "
        ' 
        ' Label8
        ' 
        Label8.BackColor = Color.Transparent
        Label8.Font = New Font("Segoe UI", 14.25F, FontStyle.Regular, GraphicsUnit.Point)
        Label8.Location = New Point(20, 460)
        Label8.Name = "Label8"
        Label8.Size = New Size(360, 23)
        Label8.TabIndex = 9
        Label8.Text = "Cliente:"
        ' 
        ' txtEndereco
        ' 
        txtEndereco.BackColor = Color.Transparent
        txtEndereco.Font = New Font("Segoe UI", 11.25F, FontStyle.Regular, GraphicsUnit.Point)
        txtEndereco.ImageAlign = ContentAlignment.MiddleLeft
        txtEndereco.Location = New Point(20, 549)
        txtEndereco.Name = "txtEndereco"
        txtEndereco.Size = New Size(464, 23)
        txtEndereco.TabIndex = 9
        txtEndereco.Text = "ENDEREÇO"
        txtEndereco.TextAlign = ContentAlignment.MiddleLeft
        ' 
        ' pnPago
        ' 
        pnPago.BackColor = Color.Firebrick
        pnPago.Controls.Add(Label17)
        pnPago.Controls.Add(txtClose)
        pnPago.Location = New Point(-3, 288)
        pnPago.Name = "pnPago"
        pnPago.Size = New Size(2, 100)
        pnPago.TabIndex = 9
        ' 
        ' Label17
        ' 
        Label17.Font = New Font("Segoe UI", 36.0F, FontStyle.Bold, GraphicsUnit.Point)
        Label17.ForeColor = Color.White
        Label17.Location = New Point(-25, 10)
        Label17.Name = "Label17"
        Label17.Size = New Size(605, 61)
        Label17.TabIndex = 0
        Label17.Text = "PAGO PAGO PAGO PAGO "
        ' 
        ' txtClose
        ' 
        txtClose.BackColor = Color.Firebrick
        txtClose.BorderStyle = BorderStyle.None
        txtClose.Cursor = Cursors.Hand
        txtClose.Font = New Font("Segoe UI", 14.25F, FontStyle.Bold, GraphicsUnit.Point)
        txtClose.ForeColor = Color.White
        txtClose.Location = New Point(24, 68)
        txtClose.Name = "txtClose"
        txtClose.Size = New Size(467, 26)
        txtClose.TabIndex = 1
        txtClose.Text = "( Clique aqui para Fechar)"
        txtClose.TextAlign = HorizontalAlignment.Center
        ' 
        ' frmPrincipal
        ' 
        AutoScaleDimensions = New SizeF(7.0F, 15.0F)
        AutoScaleMode = AutoScaleMode.Font
        BackColor = Color.White
        ClientSize = New Size(532, 652)
        Controls.Add(pnPago)
        Controls.Add(GroupBox2)
        FormBorderStyle = FormBorderStyle.FixedSingle
        Icon = CType(resources.GetObject("$this.Icon"), Icon)
        MaximizeBox = False
        MinimizeBox = False
        Name = "frmPrincipal"
        StartPosition = FormStartPosition.CenterScreen
        Text = "Pagamento Manutenção - CobSelvaRix"
        CType(pcQRCode, ComponentModel.ISupportInitialize).EndInit()
        GroupBox2.ResumeLayout(False)
        GroupBox2.PerformLayout()
        pnPago.ResumeLayout(False)
        pnPago.PerformLayout()
        ResumeLayout(False)

    End Sub
    Friend WithEvents pcQRCode As PictureBox
    Friend WithEvents tmrRetorno As Timer
    Friend WithEvents bgVerificarRetorno As ComponentModel.BackgroundWorker
    Friend WithEvents lblConfirmacaoPG As Label
    Friend WithEvents tmrTempoEspera As Timer
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents Label12 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents pnPago As Panel
    Friend WithEvents Label17 As Label
    Friend WithEvents txtClose As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents txtRevendaResponsavel As Label
    Friend WithEvents txtcnpj_cpf As Label
    Friend WithEvents txtnome As Label
    Friend WithEvents txtvencimento As Label
    Friend WithEvents txtuf As Label
    Friend WithEvents txtemail As Label
    Friend WithEvents txtcelular As Label
    Friend WithEvents txtcep As Label
    Friend WithEvents txtcidade As Label
    Friend WithEvents txtEndereco As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents txtcnpjRevenda As Label
    Friend WithEvents txtTotalComTaxa As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents txtTaxaOperacional As Label
    Friend WithEvents txtValor As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
End Class
