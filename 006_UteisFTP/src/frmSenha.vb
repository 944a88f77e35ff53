''' <summary>
''' Gates the program behind a password typed into txtSenha. The Entrar button and the Enter key
''' both run the same check, which either opens frmPrincipal or clears the box for another try.
''' </summary>
Public Class frmSenha
    ''' <summary>
    ''' End stops the whole application at once, not just this form.
    ''' </summary>
    Private Sub cmdSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSair.Click
        End
    End Sub

    Private Sub frmSenha_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        txtSenha.Focus()
        Activate()
    End Sub

    Private Sub cmdEntrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEntrar.Click
        Entrar()
    End Sub

    Private Sub txtSenha_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSenha.KeyPress

        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            Entrar()
        End If

    End Sub

    Private Function Entrar()

        Dim dataAtual As Date
        Dim mesAtual As String
        Dim senha As String

        dataAtual = Date.Now
        ' "MM" yields the two-digit month, so in March "03" is appended and the expected password
        ' changes monthly.
        mesAtual = Format(dataAtual, "MM")

        senha = "1234" & mesAtual

        ' The comparison is exact and case-sensitive.
        If txtSenha.Text = senha Then
            Me.Hide()
            frmPrincipal.Show()
        Else
            MessageBox.Show("Senha incorreta!", "Senha", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Clears the wrong entry and refocuses so the user can retype at once.
            txtSenha.Text = ""
            txtSenha.Focus()
        End If
    End Function

    Private Sub txtSenha_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSenha.TextChanged
    End Sub
End Class
