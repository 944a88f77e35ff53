Partial Class frmprincipal
    Inherits System.Windows.Forms.Form

    'Do not modify this code unless you can regenerate it with the designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmprincipal))
        Me.btGravar = New System.Windows.Forms.Button()
        Me.btMinimizar = New System.Windows.Forms.Button()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.tcConfigBanco = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.txtnomebancomysql = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtPorta = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtsenhamysql = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtusermysql = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtendmysql = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtendpoint = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.txtnomebancomysqlExt = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtPortaExt = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtsenhamysqlExt = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtusermysqlExt = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtendmysqlExt = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtendpointExt = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.btLocalizarPasta = New System.Windows.Forms.Button()
        Me.txtDiretorioArquivosEnvio = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ntyBandeja = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.imgList = New System.Windows.Forms.ImageList(Me.components)
        Me.tmrEnvio = New System.Windows.Forms.Timer(Me.components)
        Me.bgw_sync = New System.ComponentModel.BackgroundWorker()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage9 = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtidloja = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtrazao = New System.Windows.Forms.TextBox()
        Me.txtidpdv = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtapelidoloja = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtcnpj = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.txtnomebancomysql_filiais = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtPorta_filiais = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtsenhamysql_filiais = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtusermysql_filiais = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtendmysql_filiais = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtendpoint_filiais = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.btlocalizapasta_filiais_exportar = New System.Windows.Forms.Button()
        Me.btlocalizapasta_filiais = New System.Windows.Forms.Button()
        Me.txtDiretorioArquivosImportarSelvaRix = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtDiretorioArquivosEnvio_filiais = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.tcConfigBanco.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.SuspendLayout()
        '
        'btGravar
        '
        Me.btGravar.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.btGravar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btGravar.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.btGravar.Image = CType(resources.GetObject("btGravar.Image"), System.Drawing.Image)
        Me.btGravar.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btGravar.Location = New System.Drawing.Point(503, 417)
        Me.btGravar.Name = "btGravar"
        Me.btGravar.Size = New System.Drawing.Size(138, 52)
        Me.btGravar.TabIndex = 3
        Me.btGravar.Text = "&Gravar"
        Me.btGravar.UseVisualStyleBackColor = False
        '
        'btMinimizar
        '
        Me.btMinimizar.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.btMinimizar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btMinimizar.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.btMinimizar.Image = CType(resources.GetObject("btMinimizar.Image"), System.Drawing.Image)
        Me.btMinimizar.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btMinimizar.Location = New System.Drawing.Point(359, 417)
        Me.btMinimizar.Name = "btMinimizar"
        Me.btMinimizar.Size = New System.Drawing.Size(138, 52)
        Me.btMinimizar.TabIndex = 3
        Me.btMinimizar.Text = "&Minimizar"
        Me.btMinimizar.UseVisualStyleBackColor = False
        '
        'tcConfigBanco
        '
        Me.tcConfigBanco.Controls.Add(Me.TabPage1)
        Me.tcConfigBanco.Controls.Add(Me.TabPage2)
        Me.tcConfigBanco.Controls.Add(Me.TabPage3)
        Me.tcConfigBanco.Location = New System.Drawing.Point(6, 6)
        Me.tcConfigBanco.Name = "tcConfigBanco"
        Me.tcConfigBanco.SelectedIndex = 0
        Me.tcConfigBanco.Size = New System.Drawing.Size(617, 364)
        Me.tcConfigBanco.TabIndex = 4
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.txtnomebancomysql)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.txtPorta)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.txtsenhamysql)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.txtusermysql)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.txtendmysql)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.txtendpoint)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(609, 336)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Banco Local"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'txtnomebancomysql
        '
        Me.txtnomebancomysql.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtnomebancomysql.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.txtnomebancomysql.Location = New System.Drawing.Point(328, 95)
        Me.txtnomebancomysql.Name = "txtnomebancomysql"
        Me.txtnomebancomysql.Size = New System.Drawing.Size(184, 25)
        Me.txtnomebancomysql.TabIndex = 4
        Me.txtnomebancomysql.Text = "selvarix360db"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(329, 77)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(48, 15)
        Me.Label10.TabIndex = 11
        Me.Label10.Text = "BANCO"
        '
        'txtPorta
        '
        Me.txtPorta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPorta.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.txtPorta.Location = New System.Drawing.Point(518, 95)
        Me.txtPorta.Name = "txtPorta"
        Me.txtPorta.Size = New System.Drawing.Size(68, 25)
        Me.txtPorta.TabIndex = 5
        Me.txtPorta.Text = "3306"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(518, 77)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(42, 15)
        Me.Label12.TabIndex = 12
        Me.Label12.Text = "PORTA"
        '
        'txtsenhamysql
        '
        Me.txtsenhamysql.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtsenhamysql.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.txtsenhamysql.Location = New System.Drawing.Point(207, 95)
        Me.txtsenhamysql.Name = "txtsenhamysql"
        Me.txtsenhamysql.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtsenhamysql.Size = New System.Drawing.Size(115, 25)
        Me.txtsenhamysql.TabIndex = 6
        Me.txtsenhamysql.Text = "root"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(207, 77)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(45, 15)
        Me.Label9.TabIndex = 13
        Me.Label9.Text = "SENHA"
        '
        'txtusermysql
        '
        Me.txtusermysql.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtusermysql.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.txtusermysql.Location = New System.Drawing.Point(17, 95)
        Me.txtusermysql.Name = "txtusermysql"
        Me.txtusermysql.Size = New System.Drawing.Size(184, 25)
        Me.txtusermysql.TabIndex = 7
        Me.txtusermysql.Text = "root"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(17, 77)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(56, 15)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "USUÁRIO"
        '
        'txtendmysql
        '
        Me.txtendmysql.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtendmysql.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.txtendmysql.Location = New System.Drawing.Point(318, 42)
        Me.txtendmysql.Name = "txtendmysql"
        Me.txtendmysql.Size = New System.Drawing.Size(268, 25)
        Me.txtendmysql.TabIndex = 8
        Me.txtendmysql.Text = "mysql.nomebanco.com.br"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(319, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(88, 15)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "SERVER MYSQL"
        '
        'txtendpoint
        '
        Me.txtendpoint.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtendpoint.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.txtendpoint.Location = New System.Drawing.Point(17, 42)
        Me.txtendpoint.Name = "txtendpoint"
        Me.txtendpoint.Size = New System.Drawing.Size(296, 25)
        Me.txtendpoint.TabIndex = 10
        Me.txtendpoint.Text = "mysql"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(17, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(69, 15)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "END-POINT"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.txtnomebancomysqlExt)
        Me.TabPage2.Controls.Add(Me.Label13)
        Me.TabPage2.Controls.Add(Me.txtPortaExt)
        Me.TabPage2.Controls.Add(Me.Label14)
        Me.TabPage2.Controls.Add(Me.txtsenhamysqlExt)
        Me.TabPage2.Controls.Add(Me.Label15)
        Me.TabPage2.Controls.Add(Me.txtusermysqlExt)
        Me.TabPage2.Controls.Add(Me.Label16)
        Me.TabPage2.Controls.Add(Me.txtendmysqlExt)
        Me.TabPage2.Controls.Add(Me.Label17)
        Me.TabPage2.Controls.Add(Me.txtendpointExt)
        Me.TabPage2.Controls.Add(Me.Label19)
        Me.TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(609, 336)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Banco Externo"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'txtnomebancomysqlExt
        '
        Me.txtnomebancomysqlExt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtnomebancomysqlExt.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.txtnomebancomysqlExt.Location = New System.Drawing.Point(328, 95)
        Me.txtnomebancomysqlExt.Name = "txtnomebancomysqlExt"
        Me.txtnomebancomysqlExt.Size = New System.Drawing.Size(184, 25)
        Me.txtnomebancomysqlExt.TabIndex = 19
        Me.txtnomebancomysqlExt.Text = "selvarix360db"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(329, 77)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(48, 15)
        Me.Label13.TabIndex = 26
        Me.Label13.Text = "BANCO"
        '
        'txtPortaExt
        '
        Me.txtPortaExt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPortaExt.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.txtPortaExt.Location = New System.Drawing.Point(518, 95)
        Me.txtPortaExt.Name = "txtPortaExt"
        Me.txtPortaExt.Size = New System.Drawing.Size(68, 25)
        Me.txtPortaExt.TabIndex = 20
        Me.txtPortaExt.Text = "3306"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(518, 77)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(45, 15)
        Me.Label14.TabIndex = 27
        Me.Label14.Text = "SENHA"
        '
        'txtsenhamysqlExt
        '
        Me.txtsenhamysqlExt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtsenhamysqlExt.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.txtsenhamysqlExt.Location = New System.Drawing.Point(207, 95)
        Me.txtsenhamysqlExt.Name = "txtsenhamysqlExt"
        Me.txtsenhamysqlExt.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtsenhamysqlExt.Size = New System.Drawing.Size(115, 25)
        Me.txtsenhamysqlExt.TabIndex = 21
        Me.txtsenhamysqlExt.Text = "root"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(207, 77)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(45, 15)
        Me.Label15.TabIndex = 28
        Me.Label15.Text = "SENHA"
        '
        'txtusermysqlExt
        '
        Me.txtusermysqlExt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtusermysqlExt.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.txtusermysqlExt.Location = New System.Drawing.Point(17, 95)
        Me.txtusermysqlExt.Name = "txtusermysqlExt"
        Me.txtusermysqlExt.Size = New System.Drawing.Size(184, 25)
        Me.txtusermysqlExt.TabIndex = 22
        Me.txtusermysqlExt.Text = "root"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(17, 77)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(56, 15)
        Me.Label16.TabIndex = 29
        Me.Label16.Text = "USUÁRIO"
        '
        'txtendmysqlExt
        '
        Me.txtendmysqlExt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtendmysqlExt.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.txtendmysqlExt.Location = New System.Drawing.Point(318, 42)
        Me.txtendmysqlExt.Name = "txtendmysqlExt"
        Me.txtendmysqlExt.Size = New System.Drawing.Size(268, 25)
        Me.txtendmysqlExt.TabIndex = 23
        Me.txtendmysqlExt.Text = "mysql.nomebanco.com.br"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(319, 24)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(88, 15)
        Me.Label17.TabIndex = 30
        Me.Label17.Text = "SERVER MYSQL"
        '
        'txtendpointExt
        '
        Me.txtendpointExt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtendpointExt.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.txtendpointExt.Location = New System.Drawing.Point(17, 42)
        Me.txtendpointExt.Name = "txtendpointExt"
        Me.txtendpointExt.Size = New System.Drawing.Size(296, 25)
        Me.txtendpointExt.TabIndex = 25
        Me.txtendpointExt.Text = "http://servidor.example/retornos_json/"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(17, 24)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(69, 15)
        Me.Label19.TabIndex = 32
        Me.Label19.Text = "END-POINT"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.btLocalizarPasta)
        Me.TabPage3.Controls.Add(Me.txtDiretorioArquivosEnvio)
        Me.TabPage3.Controls.Add(Me.Label11)
        Me.TabPage3.Location = New System.Drawing.Point(4, 24)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(609, 336)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Caminho Arquivos"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'btLocalizarPasta
        '
        Me.btLocalizarPasta.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.btLocalizarPasta.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btLocalizarPasta.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.btLocalizarPasta.Image = CType(resources.GetObject("btLocalizarPasta.Image"), System.Drawing.Image)
        Me.btLocalizarPasta.Location = New System.Drawing.Point(553, 32)
        Me.btLocalizarPasta.Name = "btLocalizarPasta"
        Me.btLocalizarPasta.Size = New System.Drawing.Size(31, 25)
        Me.btLocalizarPasta.TabIndex = 21
        Me.btLocalizarPasta.UseVisualStyleBackColor = False
        '
        'txtDiretorioArquivosEnvio
        '
        Me.txtDiretorioArquivosEnvio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDiretorioArquivosEnvio.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.txtDiretorioArquivosEnvio.Location = New System.Drawing.Point(15, 32)
        Me.txtDiretorioArquivosEnvio.Name = "txtDiretorioArquivosEnvio"
        Me.txtDiretorioArquivosEnvio.Size = New System.Drawing.Size(539, 25)
        Me.txtDiretorioArquivosEnvio.TabIndex = 19
        Me.txtDiretorioArquivosEnvio.Text = "C:\SelvaRix\Envios\Selvarix360"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(15, 14)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(250, 15)
        Me.Label11.TabIndex = 20
        Me.Label11.Text = "CAMINHO ARQUIVOS VENDAS SELVARIX"
        '
        'ntyBandeja
        '
        Me.ntyBandeja.Text = "Sync360 - [ by SelvaRix Sistemas]"
        Me.ntyBandeja.Visible = True
        '
        'imgList
        '
        Me.imgList.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.imgList.ImageStream = CType(resources.GetObject("imgList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList.TransparentColor = System.Drawing.Color.Transparent
        Me.imgList.Images.SetKeyName(0, "Sync0.png")
        Me.imgList.Images.SetKeyName(1, "Sync1.png")
        Me.imgList.Images.SetKeyName(2, "Sync3.png")
        Me.imgList.Images.SetKeyName(3, "save.ico")
        Me.imgList.Images.SetKeyName(4, "search.ico")
        '
        'tmrEnvio
        '
        Me.tmrEnvio.Interval = 10000
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage9)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Location = New System.Drawing.Point(8, 7)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(637, 404)
        Me.TabControl1.TabIndex = 5
        '
        'TabPage9
        '
        Me.TabPage9.Controls.Add(Me.GroupBox1)
        Me.TabPage9.Location = New System.Drawing.Point(4, 24)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage9.Size = New System.Drawing.Size(629, 376)
        Me.TabPage9.TabIndex = 2
        Me.TabPage9.Text = "Dados Empresa"
        Me.TabPage9.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtidloja)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.txtrazao)
        Me.GroupBox1.Controls.Add(Me.txtidpdv)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtapelidoloja)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtcnpj)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(606, 170)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Dados da Empresa"
        '
        'txtidloja
        '
        Me.txtidloja.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtidloja.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.txtidloja.Location = New System.Drawing.Point(510, 128)
        Me.txtidloja.Name = "txtidloja"
        Me.txtidloja.Size = New System.Drawing.Size(89, 25)
        Me.txtidloja.TabIndex = 0
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(513, 110)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(48, 15)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "ID LOJA"
        '
        'txtrazao
        '
        Me.txtrazao.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtrazao.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.txtrazao.Location = New System.Drawing.Point(10, 82)
        Me.txtrazao.Name = "txtrazao"
        Me.txtrazao.Size = New System.Drawing.Size(589, 25)
        Me.txtrazao.TabIndex = 0
        '
        'txtidpdv
        '
        Me.txtidpdv.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtidpdv.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.txtidpdv.Location = New System.Drawing.Point(417, 128)
        Me.txtidpdv.Name = "txtidpdv"
        Me.txtidpdv.Size = New System.Drawing.Size(89, 25)
        Me.txtidpdv.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(89, 15)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "RAZÃO SOCIAL"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(417, 110)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(88, 15)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "ID PDV(term01)"
        '
        'txtapelidoloja
        '
        Me.txtapelidoloja.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtapelidoloja.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.txtapelidoloja.Location = New System.Drawing.Point(10, 128)
        Me.txtapelidoloja.Name = "txtapelidoloja"
        Me.txtapelidoloja.Size = New System.Drawing.Size(401, 25)
        Me.txtapelidoloja.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 110)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(84, 15)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "APELIDO LOJA"
        '
        'txtcnpj
        '
        Me.txtcnpj.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtcnpj.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.txtcnpj.Location = New System.Drawing.Point(10, 36)
        Me.txtcnpj.Name = "txtcnpj"
        Me.txtcnpj.Size = New System.Drawing.Size(201, 25)
        Me.txtcnpj.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(34, 15)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "CNPJ"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.tcConfigBanco)
        Me.TabPage4.Location = New System.Drawing.Point(4, 24)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(629, 376)
        Me.TabPage4.TabIndex = 0
        Me.TabPage4.Text = "Selvarix360"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.TabControl2)
        Me.TabPage5.Location = New System.Drawing.Point(4, 24)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(629, 376)
        Me.TabPage5.TabIndex = 1
        Me.TabPage5.Text = "Filiais SelvaRix"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage7)
        Me.TabControl2.Controls.Add(Me.TabPage8)
        Me.TabControl2.Location = New System.Drawing.Point(6, 6)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(610, 170)
        Me.TabControl2.TabIndex = 5
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.txtnomebancomysql_filiais)
        Me.TabPage7.Controls.Add(Me.Label25)
        Me.TabPage7.Controls.Add(Me.txtPorta_filiais)
        Me.TabPage7.Controls.Add(Me.Label26)
        Me.TabPage7.Controls.Add(Me.txtsenhamysql_filiais)
        Me.TabPage7.Controls.Add(Me.Label27)
        Me.TabPage7.Controls.Add(Me.txtusermysql_filiais)
        Me.TabPage7.Controls.Add(Me.Label28)
        Me.TabPage7.Controls.Add(Me.txtendmysql_filiais)
        Me.TabPage7.Controls.Add(Me.Label29)
        Me.TabPage7.Controls.Add(Me.txtendpoint_filiais)
        Me.TabPage7.Controls.Add(Me.Label30)
        Me.TabPage7.Location = New System.Drawing.Point(4, 24)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(602, 142)
        Me.TabPage7.TabIndex = 1
        Me.TabPage7.Text = "Banco Externo"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'txtnomebancomysql_filiais
        '
        Me.txtnomebancomysql_filiais.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtnomebancomysql_filiais.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.txtnomebancomysql_filiais.Location = New System.Drawing.Point(327, 82)
        Me.txtnomebancomysql_filiais.Name = "txtnomebancomysql_filiais"
        Me.txtnomebancomysql_filiais.Size = New System.Drawing.Size(184, 25)
        Me.txtnomebancomysql_filiais.TabIndex = 19
        Me.txtnomebancomysql_filiais.Text = "selvarix"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(331, 67)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(48, 15)
        Me.Label25.TabIndex = 26
        Me.Label25.Text = "BANCO"
        '
        'txtPorta_filiais
        '
        Me.txtPorta_filiais.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPorta_filiais.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.txtPorta_filiais.Location = New System.Drawing.Point(517, 82)
        Me.txtPorta_filiais.Name = "txtPorta_filiais"
        Me.txtPorta_filiais.Size = New System.Drawing.Size(68, 25)
        Me.txtPorta_filiais.TabIndex = 20
        Me.txtPorta_filiais.Text = "3306"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(520, 67)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(42, 15)
        Me.Label26.TabIndex = 27
        Me.Label26.Text = "PORTA"
        '
        'txtsenhamysql_filiais
        '
        Me.txtsenhamysql_filiais.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtsenhamysql_filiais.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.txtsenhamysql_filiais.Location = New System.Drawing.Point(206, 82)
        Me.txtsenhamysql_filiais.Name = "txtsenhamysql_filiais"
        Me.txtsenhamysql_filiais.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtsenhamysql_filiais.Size = New System.Drawing.Size(115, 25)
        Me.txtsenhamysql_filiais.TabIndex = 21
        Me.txtsenhamysql_filiais.Text = "root"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(209, 67)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(45, 15)
        Me.Label27.TabIndex = 28
        Me.Label27.Text = "SENHA"
        '
        'txtusermysql_filiais
        '
        Me.txtusermysql_filiais.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtusermysql_filiais.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.txtusermysql_filiais.Location = New System.Drawing.Point(16, 82)
        Me.txtusermysql_filiais.Name = "txtusermysql_filiais"
        Me.txtusermysql_filiais.Size = New System.Drawing.Size(184, 25)
        Me.txtusermysql_filiais.TabIndex = 22
        Me.txtusermysql_filiais.Text = "root"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(19, 67)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(56, 15)
        Me.Label28.TabIndex = 29
        Me.Label28.Text = "USUÁRIO"
        '
        'txtendmysql_filiais
        '
        Me.txtendmysql_filiais.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtendmysql_filiais.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.txtendmysql_filiais.Location = New System.Drawing.Point(317, 29)
        Me.txtendmysql_filiais.Name = "txtendmysql_filiais"
        Me.txtendmysql_filiais.Size = New System.Drawing.Size(268, 25)
        Me.txtendmysql_filiais.TabIndex = 23
        Me.txtendmysql_filiais.Text = "mysql.nomebanco.com.br"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(321, 14)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(88, 15)
        Me.Label29.TabIndex = 30
        Me.Label29.Text = "SERVER MYSQL"
        '
        'txtendpoint_filiais
        '
        Me.txtendpoint_filiais.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtendpoint_filiais.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.txtendpoint_filiais.Location = New System.Drawing.Point(16, 29)
        Me.txtendpoint_filiais.Name = "txtendpoint_filiais"
        Me.txtendpoint_filiais.Size = New System.Drawing.Size(296, 25)
        Me.txtendpoint_filiais.TabIndex = 25
        Me.txtendpoint_filiais.Text = "http://servidor.example/retornos_json/"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(19, 14)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(69, 15)
        Me.Label30.TabIndex = 32
        Me.Label30.Text = "END-POINT"
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.btlocalizapasta_filiais_exportar)
        Me.TabPage8.Controls.Add(Me.btlocalizapasta_filiais)
        Me.TabPage8.Controls.Add(Me.txtDiretorioArquivosImportarSelvaRix)
        Me.TabPage8.Controls.Add(Me.Label18)
        Me.TabPage8.Controls.Add(Me.txtDiretorioArquivosEnvio_filiais)
        Me.TabPage8.Controls.Add(Me.Label31)
        Me.TabPage8.Location = New System.Drawing.Point(4, 24)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage8.Size = New System.Drawing.Size(602, 142)
        Me.TabPage8.TabIndex = 2
        Me.TabPage8.Text = "Caminho Arquivos"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'btlocalizapasta_filiais_exportar
        '
        Me.btlocalizapasta_filiais_exportar.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.btlocalizapasta_filiais_exportar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btlocalizapasta_filiais_exportar.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.btlocalizapasta_filiais_exportar.Image = CType(resources.GetObject("btlocalizapasta_filiais_exportar.Image"), System.Drawing.Image)
        Me.btlocalizapasta_filiais_exportar.Location = New System.Drawing.Point(553, 85)
        Me.btlocalizapasta_filiais_exportar.Name = "btlocalizapasta_filiais_exportar"
        Me.btlocalizapasta_filiais_exportar.Size = New System.Drawing.Size(31, 25)
        Me.btlocalizapasta_filiais_exportar.TabIndex = 21
        Me.btlocalizapasta_filiais_exportar.UseVisualStyleBackColor = False
        '
        'btlocalizapasta_filiais
        '
        Me.btlocalizapasta_filiais.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.btlocalizapasta_filiais.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btlocalizapasta_filiais.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.btlocalizapasta_filiais.Image = CType(resources.GetObject("btlocalizapasta_filiais.Image"), System.Drawing.Image)
        Me.btlocalizapasta_filiais.Location = New System.Drawing.Point(553, 32)
        Me.btlocalizapasta_filiais.Name = "btlocalizapasta_filiais"
        Me.btlocalizapasta_filiais.Size = New System.Drawing.Size(31, 25)
        Me.btlocalizapasta_filiais.TabIndex = 21
        Me.btlocalizapasta_filiais.UseVisualStyleBackColor = False
        '
        'txtDiretorioArquivosImportarSelvaRix
        '
        Me.txtDiretorioArquivosImportarSelvaRix.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDiretorioArquivosImportarSelvaRix.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.txtDiretorioArquivosImportarSelvaRix.Location = New System.Drawing.Point(15, 85)
        Me.txtDiretorioArquivosImportarSelvaRix.Name = "txtDiretorioArquivosImportarSelvaRix"
        Me.txtDiretorioArquivosImportarSelvaRix.Size = New System.Drawing.Size(539, 25)
        Me.txtDiretorioArquivosImportarSelvaRix.TabIndex = 19
        Me.txtDiretorioArquivosImportarSelvaRix.Text = "C:\SelvaRix\Importar"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(14, 70)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(359, 15)
        Me.Label18.TabIndex = 20
        Me.Label18.Text = "CAMINHO ARQUIVOS SINCRONIZAÇÃO IMPORTAR SELVARIX"
        '
        'txtDiretorioArquivosEnvio_filiais
        '
        Me.txtDiretorioArquivosEnvio_filiais.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDiretorioArquivosEnvio_filiais.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.txtDiretorioArquivosEnvio_filiais.Location = New System.Drawing.Point(15, 32)
        Me.txtDiretorioArquivosEnvio_filiais.Name = "txtDiretorioArquivosEnvio_filiais"
        Me.txtDiretorioArquivosEnvio_filiais.Size = New System.Drawing.Size(539, 25)
        Me.txtDiretorioArquivosEnvio_filiais.TabIndex = 19
        Me.txtDiretorioArquivosEnvio_filiais.Text = "C:\SelvaRix\Envios\Filiais"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(14, 17)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(279, 15)
        Me.Label31.TabIndex = 20
        Me.Label31.Text = "CAMINHO ARQUIVOS SINCRONIZAÇÃO EXPORTAR"
        '
        'frmprincipal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(652, 477)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.btMinimizar)
        Me.Controls.Add(Me.btGravar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmprincipal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sync360 - Configurações [ by SelvaRix Sistemas]"
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
        Me.tcConfigBanco.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage9.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        Me.TabPage8.ResumeLayout(False)
        Me.TabPage8.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
