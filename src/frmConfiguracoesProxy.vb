''' <summary>
''' Configurações de proxy (menu Ferramentas): edita o que GetProxyHost/Port/User/Pass/Status de modPrincipal leem,
''' gravando pelos SetProxy* (a senha vai pela Crypt, lá dentro).
''' </summary>
Public Class frmConfiguracoesProxy

    Private Sub frmConfiguracoesProxy_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        chkAtivo.Checked = modPrincipal.GetProxyStatus()

        txtServidor.Text = modPrincipal.GetProxyHost()

        txtPorta.Text = modPrincipal.GetProxyPort()

        txtUsuario.Text = modPrincipal.GetProxyUser()

        txtSenha.Text = modPrincipal.GetProxyPass()

    End Sub

    Private Sub btSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSalvar.Click

        '// com o proxy ligado, o download precisa saber o servidor

        If (chkAtivo.Checked And txtServidor.Text.Trim = "") Then
            MsgBox("Por favor, informe o servidor do proxy.", MsgBoxStyle.Exclamation)
            txtServidor.Select()
            Exit Sub
        End If

        modPrincipal.SetProxyStatus(chkAtivo.Checked)

        modPrincipal.SetProxyHost(txtServidor.Text.Trim)

        modPrincipal.SetProxyPort(txtPorta.Text.Trim)

        modPrincipal.SetProxyUser(txtUsuario.Text.Trim)

        modPrincipal.SetProxyPass(txtSenha.Text)

        Me.Close()

    End Sub

    Private Sub btCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancelar.Click
        Me.Close()
    End Sub

End Class
