<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrincipal
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrincipal))
        Me.pgProgresso = New System.Windows.Forms.ProgressBar()
        Me.lstArquivos = New System.Windows.Forms.ListBox()
        Me.cmdBaixar = New System.Windows.Forms.Button()
        Me.cmdSair = New System.Windows.Forms.Button()
        Me.lblCount = New System.Windows.Forms.Label()
        Me.lblTamanho = New System.Windows.Forms.Label()
        Me.lblBaixados = New System.Windows.Forms.Label()
        Me.lblProgresso = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rbwindows = New System.Windows.Forms.RadioButton()
        Me.rbAutomacao = New System.Windows.Forms.RadioButton()
        Me.rbInstaladores = New System.Windows.Forms.RadioButton()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        'pgProgresso
        Me.pgProgresso.Location = New System.Drawing.Point(5, 451)
        Me.pgProgresso.Name = "pgProgresso"
        Me.pgProgresso.Size = New System.Drawing.Size(711, 23)
        Me.pgProgresso.TabIndex = 10
        'lstArquivos
        Me.lstArquivos.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstArquivos.FormattingEnabled = True
        Me.lstArquivos.ItemHeight = 19
        Me.lstArquivos.Location = New System.Drawing.Point(5, 131)
        Me.lstArquivos.Name = "lstArquivos"
        Me.lstArquivos.Size = New System.Drawing.Size(711, 308)
        Me.lstArquivos.TabIndex = 9
        'cmdBaixar
        Me.cmdBaixar.BackColor = System.Drawing.SystemColors.Highlight
        Me.cmdBaixar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBaixar.ForeColor = System.Drawing.Color.White
        Me.cmdBaixar.Image = CType(resources.GetObject("cmdBaixar.Image"), System.Drawing.Image)
        Me.cmdBaixar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdBaixar.Location = New System.Drawing.Point(601, 480)
        Me.cmdBaixar.Name = "cmdBaixar"
        Me.cmdBaixar.Size = New System.Drawing.Size(115, 43)
        Me.cmdBaixar.TabIndex = 11
        Me.cmdBaixar.Text = "Download"
        Me.cmdBaixar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdBaixar.UseVisualStyleBackColor = False
        'cmdSair
        Me.cmdSair.BackColor = System.Drawing.SystemColors.Highlight
        Me.cmdSair.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSair.ForeColor = System.Drawing.Color.White
        Me.cmdSair.Image = CType(resources.GetObject("cmdSair.Image"), System.Drawing.Image)
        Me.cmdSair.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSair.Location = New System.Drawing.Point(480, 480)
        Me.cmdSair.Name = "cmdSair"
        Me.cmdSair.Size = New System.Drawing.Size(115, 43)
        Me.cmdSair.TabIndex = 12
        Me.cmdSair.Text = "Sair"
        Me.cmdSair.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdSair.UseVisualStyleBackColor = False
        'lblCount
        Me.lblCount.AutoSize = True
        Me.lblCount.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCount.Location = New System.Drawing.Point(10, 498)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(0, 16)
        Me.lblCount.TabIndex = 13
        'lblTamanho
        Me.lblTamanho.AutoSize = True
        Me.lblTamanho.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTamanho.Location = New System.Drawing.Point(10, 501)
        Me.lblTamanho.Name = "lblTamanho"
        Me.lblTamanho.Size = New System.Drawing.Size(0, 16)
        Me.lblTamanho.TabIndex = 15
        'lblBaixados
        Me.lblBaixados.AutoSize = True
        Me.lblBaixados.Location = New System.Drawing.Point(12, 483)
        Me.lblBaixados.Name = "lblBaixados"
        Me.lblBaixados.Size = New System.Drawing.Size(0, 13)
        Me.lblBaixados.TabIndex = 14
        'lblProgresso
        Me.lblProgresso.AutoSize = True
        Me.lblProgresso.Location = New System.Drawing.Point(167, 483)
        Me.lblProgresso.Name = "lblProgresso"
        Me.lblProgresso.Size = New System.Drawing.Size(0, 13)
        Me.lblProgresso.TabIndex = 16
        'Panel1
        Me.Panel1.BackColor = System.Drawing.SystemColors.Highlight
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(720, 63)
        Me.Panel1.TabIndex = 17
        'Label2
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(54, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(118, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "By Selvarix Sistemas"
        'Label1
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(44, -1)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(406, 42)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Instalador de Sistema"
        'GroupBox1
        Me.GroupBox1.Controls.Add(Me.rbwindows)
        Me.GroupBox1.Controls.Add(Me.rbAutomacao)
        Me.GroupBox1.Controls.Add(Me.rbInstaladores)
        Me.GroupBox1.Location = New System.Drawing.Point(5, 69)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(711, 56)
        Me.GroupBox1.TabIndex = 18
        Me.GroupBox1.TabStop = False
        'rbwindows
        Me.rbwindows.AutoSize = True
        Me.rbwindows.Font = New System.Drawing.Font("Tahoma", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbwindows.ForeColor = System.Drawing.SystemColors.Highlight
        Me.rbwindows.Location = New System.Drawing.Point(535, 11)
        Me.rbwindows.Name = "rbwindows"
        Me.rbwindows.Size = New System.Drawing.Size(158, 37)
        Me.rbwindows.TabIndex = 2
        Me.rbwindows.TabStop = True
        Me.rbwindows.Text = "Windows"
        Me.rbwindows.UseVisualStyleBackColor = True
        'rbAutomacao
        Me.rbAutomacao.AutoSize = True
        Me.rbAutomacao.Font = New System.Drawing.Font("Tahoma", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbAutomacao.ForeColor = System.Drawing.SystemColors.Highlight
        Me.rbAutomacao.Location = New System.Drawing.Point(277, 11)
        Me.rbAutomacao.Name = "rbAutomacao"
        Me.rbAutomacao.Size = New System.Drawing.Size(185, 37)
        Me.rbAutomacao.TabIndex = 1
        Me.rbAutomacao.TabStop = True
        Me.rbAutomacao.Text = "Automação"
        Me.rbAutomacao.UseVisualStyleBackColor = True
        'rbInstaladores
        Me.rbInstaladores.AutoSize = True
        Me.rbInstaladores.Font = New System.Drawing.Font("Tahoma", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbInstaladores.ForeColor = System.Drawing.SystemColors.Highlight
        Me.rbInstaladores.Location = New System.Drawing.Point(11, 11)
        Me.rbInstaladores.Name = "rbInstaladores"
        Me.rbInstaladores.Size = New System.Drawing.Size(204, 37)
        Me.rbInstaladores.TabIndex = 0
        Me.rbInstaladores.TabStop = True
        Me.rbInstaladores.Text = "Instaladores"
        Me.rbInstaladores.UseVisualStyleBackColor = True
        'frmPrincipal
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(720, 527)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lblProgresso)
        Me.Controls.Add(Me.lblTamanho)
        Me.Controls.Add(Me.lblBaixados)
        Me.Controls.Add(Me.lblCount)
        Me.Controls.Add(Me.cmdSair)
        Me.Controls.Add(Me.cmdBaixar)
        Me.Controls.Add(Me.pgProgresso)
        Me.Controls.Add(Me.lstArquivos)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPrincipal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SelvaRix Instalador - 09/2023"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pgProgresso As System.Windows.Forms.ProgressBar
    Friend WithEvents lstArquivos As System.Windows.Forms.ListBox
    Friend WithEvents cmdBaixar As System.Windows.Forms.Button
    Friend WithEvents cmdSair As System.Windows.Forms.Button
    Friend WithEvents lblCount As System.Windows.Forms.Label
    Friend WithEvents lblTamanho As System.Windows.Forms.Label
    Friend WithEvents lblBaixados As System.Windows.Forms.Label
    Friend WithEvents lblProgresso As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbAutomacao As System.Windows.Forms.RadioButton
    Friend WithEvents rbInstaladores As System.Windows.Forms.RadioButton
    Friend WithEvents rbwindows As System.Windows.Forms.RadioButton

End Class
