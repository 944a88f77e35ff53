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
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.lblStatusCredeciamento = New System.Windows.Forms.Label()
        Me.tmrEnvio = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'lblStatusCredeciamento
        '
        Me.lblStatusCredeciamento.AutoSize = True
        Me.lblStatusCredeciamento.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point)
        Me.lblStatusCredeciamento.ForeColor = System.Drawing.Color.Firebrick
        Me.lblStatusCredeciamento.Location = New System.Drawing.Point(12, 20)
        Me.lblStatusCredeciamento.Name = "lblStatusCredeciamento"
        Me.lblStatusCredeciamento.Size = New System.Drawing.Size(120, 19)
        Me.lblStatusCredeciamento.TabIndex = 0
        Me.lblStatusCredeciamento.Text = "Não registrado"
        '
        'tmrEnvio
        '
        Me.tmrEnvio.Interval = 10000
        '
        'frmPrincipal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(446, 60)
        Me.Controls.Add(Me.lblStatusCredeciamento)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmPrincipal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Monitor WhatsApp"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblStatusCredeciamento As System.Windows.Forms.Label
    Friend WithEvents tmrEnvio As System.Windows.Forms.Timer
End Class
