<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmLogarConta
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

    ' OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    ' Ele pode ser modificado usando o Windows Form Designer.  
    ' Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLogarConta))
        Me.lblCnpj = New System.Windows.Forms.Label()
        Me.txtcnpj = New System.Windows.Forms.TextBox()
        Me.btPesquisarCnpj = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.btPegarInstancia = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtapi = New System.Windows.Forms.TextBox()
        Me.btTeste = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblCnpj
        '
        Me.lblCnpj.AutoSize = True
        Me.lblCnpj.Location = New System.Drawing.Point(24, 76)
        Me.lblCnpj.Name = "lblCnpj"
        Me.lblCnpj.Size = New System.Drawing.Size(60, 15)
        Me.lblCnpj.TabIndex = 0
        Me.lblCnpj.Text = "CNPJ/CPF"
        '
        'txtcnpj
        '
        Me.txtcnpj.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.txtcnpj.Location = New System.Drawing.Point(24, 94)
        Me.txtcnpj.Name = "txtcnpj"
        Me.txtcnpj.Size = New System.Drawing.Size(242, 25)
        Me.txtcnpj.TabIndex = 1
        '
        'btPesquisarCnpj
        '
        Me.btPesquisarCnpj.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btPesquisarCnpj.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point)
        Me.btPesquisarCnpj.Image = CType(resources.GetObject("btPesquisarCnpj.Image"), System.Drawing.Image)
        Me.btPesquisarCnpj.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btPesquisarCnpj.Location = New System.Drawing.Point(41, 445)
        Me.btPesquisarCnpj.Name = "btPesquisarCnpj"
        Me.btPesquisarCnpj.Size = New System.Drawing.Size(226, 35)
        Me.btPesquisarCnpj.TabIndex = 2
        Me.btPesquisarCnpj.Text = "&Gravar"
        Me.btPesquisarCnpj.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(397, 637)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(132, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "INSTANCIA WHATSAPP"
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.TextBox1.Location = New System.Drawing.Point(397, 655)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(242, 25)
        Me.TextBox1.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.MediumSeaGreen
        Me.Panel1.Controls.Add(Me.PictureBox3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(446, 64)
        Me.Panel1.TabIndex = 3
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(47, 11)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox3.TabIndex = 1
        Me.PictureBox3.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point)
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(92, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(158, 21)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "WhatsApp Conector"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.White
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.GroupBox1.Location = New System.Drawing.Point(743, 227)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(649, 151)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Conecte o seu número ao whatsapp"
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(838, 159)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(229, 236)
        Me.PictureBox2.TabIndex = 1
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(772, 401)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(378, 236)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'btPegarInstancia
        '
        Me.btPegarInstancia.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btPegarInstancia.Image = CType(resources.GetObject("btPegarInstancia.Image"), System.Drawing.Image)
        Me.btPegarInstancia.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btPegarInstancia.Location = New System.Drawing.Point(272, 94)
        Me.btPegarInstancia.Name = "btPegarInstancia"
        Me.btPegarInstancia.Size = New System.Drawing.Size(151, 26)
        Me.btPegarInstancia.TabIndex = 2
        Me.btPegarInstancia.Text = "Autoriza CNPJ"
        Me.btPegarInstancia.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btPegarInstancia.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(24, 135)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(25, 15)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "API"
        '
        'txtapi
        '
        Me.txtapi.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.txtapi.Location = New System.Drawing.Point(24, 153)
        Me.txtapi.Name = "txtapi"
        Me.txtapi.Size = New System.Drawing.Size(242, 25)
        Me.txtapi.TabIndex = 1
        Me.txtapi.Text = "http://203.0.113.10/api/"
        '
        'btTeste
        '
        Me.btTeste.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btTeste.Image = CType(resources.GetObject("btTeste.Image"), System.Drawing.Image)
        Me.btTeste.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btTeste.Location = New System.Drawing.Point(272, 153)
        Me.btTeste.Name = "btTeste"
        Me.btTeste.Size = New System.Drawing.Size(151, 26)
        Me.btTeste.TabIndex = 4
        Me.btTeste.Text = "Testar Servidor"
        Me.btTeste.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btTeste.UseVisualStyleBackColor = True
        '
        'frmLogarConta
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(446, 199)
        Me.Controls.Add(Me.btTeste)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btPegarInstancia)
        Me.Controls.Add(Me.btPesquisarCnpj)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtapi)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtcnpj)
        Me.Controls.Add(Me.lblCnpj)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLogarConta"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Registrar Instância"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblCnpj As Label
    Friend WithEvents txtcnpj As TextBox
    Friend WithEvents btPesquisarCnpj As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents PictureBox3 As PictureBox
    Friend WithEvents Label2 As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents btPegarInstancia As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents txtapi As TextBox
    Friend WithEvents btTeste As System.Windows.Forms.Button
End Class
