Imports Modulos.classPrincipal

Public Class frmMySqlConfig

    ''' <summary>
    ''' Nome do formulário que abriu esta tela (frmLogin); ele é aberto de novo depois de salvar.
    ''' </summary>
    Public formQueChamou As String = ""

    ''' <summary>
    ''' The same key is read on load and written on save, under the current user, so each Windows
    ''' user keeps separate connection settings.
    ''' </summary>
    Private chaveRegistro As String = "HKEY_CURRENT_USER\Software\CalvaBex\CallCenter.NET"

    Private Sub frmMySqlConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The "" default fills the box with empty text when the value has never been saved.
        txtServidor.Text = My.Computer.Registry.GetValue(chaveRegistro, "MySqlHostName", "")

        txtPorta.Text = My.Computer.Registry.GetValue(chaveRegistro, "MySqlPort", "")

        txtUsuario.Text = My.Computer.Registry.GetValue(chaveRegistro, "MySqlUserName", "")

        ' The password is saved as Crypt's output, so loading passes it through Crypt again before
        ' showing it.
        txtSenha.Text = Crypt(My.Computer.Registry.GetValue(chaveRegistro, "MySqlPassWord", ""))

    End Sub

    Private Sub btSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSalvar.Click

        ' All four fields are required; focus goes to the first empty one and nothing is written
        ' to the registry.
        For Each txt As TextBox In New TextBox() {txtServidor, txtPorta, txtUsuario, txtSenha}
            If (txt.Text.Trim = "") Then
                MsgBox("Por favor, preencha todas as informações do banco de dados MySQL.", MsgBoxStyle.Exclamation)
                txt.Select()
                Exit Sub
            End If
        Next

        ' Server, port and user are trimmed before saving, but the password is kept exactly as
        ' typed.
        My.Computer.Registry.SetValue(chaveRegistro, "MySqlHostName", txtServidor.Text.Trim)

        My.Computer.Registry.SetValue(chaveRegistro, "MySqlPort", txtPorta.Text.Trim)

        My.Computer.Registry.SetValue(chaveRegistro, "MySqlUserName", txtUsuario.Text.Trim)

        My.Computer.Registry.SetValue(chaveRegistro, "MySqlPassWord", Crypt(txtSenha.Text))

        '// reabre o formulário que chamou esta tela (o login lê as novas informações)

        If (formQueChamou <> "") Then CType(CallByName(My.Forms, formQueChamou, CallType.Get), Form).Show()

        ' By this point, the form named in formQueChamou has already been shown again so it can
        ' read the new values.
        Me.Close()

    End Sub

    Private Sub btCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancelar.Click
        Me.Close()
    End Sub

End Class
