Imports Modulos.classPrincipal
Imports Modulos.classMySQL

''' <summary>
''' Login form that controls entry to the main window. On load it checks prerequisites, reads the
''' MySQL connection settings from the current user's registry key and connects, then either signs
''' in from a "/u:…/s:…" command line or prepares the login fields. Both the command-line path and
''' the Entrar button resolve a user the same way: two built-in logins are matched against
''' senha_admin and senha_selteza, and any other login is looked up in the usuarios table of the
''' tabelaConfig schema, with its password compared through Crypt. A successful sign-in fills the
''' shared usuario record and then shows frmPrincipal. Missing or failing settings hand control to
''' frmMySqlConfig, which receives this form's name through formQueChamou.
''' </summary>
Public Class frmLogin

    ''' <summary>
    ''' Schema name placed in front of every usuarios query and update in this form.
    ''' </summary>
    Private tabelaConfig As String = "selteza"

    ''' <summary>
    ''' End stops the whole process at once, without running FormClosed or closing other forms
    ''' first.
    ''' </summary>
    Private Sub btCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancelar.Click
        End
    End Sub

    Private Sub frmLogin_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Every close path, whether a connection hand-off, the settings button or the user,
        ' releases the form here.
        Me.Dispose()
    End Sub

    Private Sub frmLogin_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        '// Verificando pré-requisitos

        If (Not IsDotNet35Installed(True)) Then End

        ' The wait form stays up while the registry and connection work runs, and each branch
        ' below closes it before a message box or the login fields appear.
        Dim frm As New Apoio.UI.frmAguarde

        frm.Show(Me)

        strNomeSistema = "CallCenter.NET"
        strPrefixoTabelas = "fatd"

        '//carrega informacoes de conexao

        If (frmMySqlConfig.Visible = True) Then frmMySqlConfig.Close()

        ' If the key is missing, Registry.GetValue returns Nothing instead of the "" default; VB
        ' string equality treats Nothing and "" alike, so the check below catches both cases.
        mySqlHostName = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CalvaBex\CallCenter.NET", "MySqlHostName", "")

        mySqlUserName = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CalvaBex\CallCenter.NET", "MySqlUserName", "")

        ' The stored password goes through Crypt before use, and typed passwords later go through
        ' the same routine.
        mySqlPassWord = Crypt(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CalvaBex\CallCenter.NET", "MySqlPassWord", ""))

        mySqlPort = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CalvaBex\CallCenter.NET", "MySqlPort", "")

        ' No database is passed to Conectar, so the queries below qualify usuarios with
        ' tabelaConfig.
        mySqlDataBase = ""

        ' Or, unlike OrElse, evaluates all four tests; any single empty value sends the user to
        ' the settings form.
        If (mySqlHostName = Nothing Or mySqlUserName = Nothing Or mySqlPassWord = Nothing Or mySqlPort = Nothing) Then

            If (frm.Visible) Then frm.Close()

            MsgBox("Uma ou mais informações referentes ao banco de dados MySQL estão ausentes." & vbCrLf & vbCrLf & "Por favor, preencha corretamente as informações a seguir.", MsgBoxStyle.Information)

            frmMySqlConfig.Show()

            Me.Close()

            ' Execution continues after Me.Close() inside Load, so the settings form still learns
            ' by name which form opened it.
            frmMySqlConfig.formQueChamou = Me.Name

        Else

            If (Not Conectar(mySqlHostName, mySqlPort, mySqlDataBase, mySqlUserName, mySqlPassWord)) Then

                If (frm.Visible) Then frm.Close()

                MsgBox("Não foi possível conectar ao banco de dados MySQL selecionado." & vbCrLf & vbCrLf & "Por favor, verifique se as informações a seguir estão corretas.", MsgBoxStyle.Information)

                frmMySqlConfig.Show()

                Me.Close()

                frmMySqlConfig.formQueChamou = Me.Name

                ' Leaves before the login fields are prepared, because this form is already
                ' closing.
                Exit Sub

            End If

            labelServidor.Text = mySqlHostName

            ' The server name is shown only while a debugger is attached.
            labelServidor.Visible = System.Diagnostics.Debugger.IsAttached

            If (frm.Visible) Then frm.Close()

            Dim cmdLineArgs As String = Command()

            ' Automatic sign-in happens only when the arguments start exactly with "/u:"; any
            ' other command line falls through to the normal form.
            If Strings.Left(cmdLineArgs, 3) = "/u:" Then

                Dim sql As String = ""

                Dim rsUsuarios As New ADODB.Recordset

                Dim rsUsuariosSenha As New ADODB.Recordset

                Dim rsUsuariosAcesso As New ADODB.Recordset

                Dim strLogin As String = ""

                Dim strSenha As String = ""

                Dim strConfig As String = ""

                Dim intPos0 As Integer = 0

                Dim intPos2 As Integer = 0

                Dim intPos4 As Integer = 0

                intPos0 = cmdLineArgs.IndexOf("/u:")

                intPos2 = cmdLineArgs.IndexOf("/s:")

                ' Without "/s:" the end marker is placed one past the string. For "/u:joao"
                ' (length 7) intPos2 becomes 8, so the login is Mid(…,4,4) = "joao" and the
                ' password Mid(…,12) is "".
                If (intPos2 < 0) Then intPos2 = cmdLineArgs.Length + 1

                ' Mid is 1-based. For "/u:joao /s:123", intPos0 = 0 and intPos2 = 8, so the login
                ' is Mid(…,4,4) = "joao", which excludes the space, and the password is Mid(…,12)
                ' = "123".
                strLogin = Mid(cmdLineArgs, intPos0 + 4, intPos2 - (intPos0 + 4))

                strSenha = Mid(cmdLineArgs, intPos2 + 4)

                'usuário administrador
                If (LCase(strLogin) = "admin" And strSenha = senha_admin) Then

                    ' Built-in login that never touches the database: id 0, full access and menu
                    ' profile 0.
                    usuario.id = 0
                    usuario.login = "admin"
                    usuario.senha = senha_admin
                    usuario.nome = "Administrador"
                    usuario.tipoAcesso = "Administrador"
                    usuario.perfil_menus = 0

                    frmPrincipal.Show()

                    Exit Sub

                ElseIf (LCase(strLogin) = "selteza" And strSenha = senha_selteza) Then

                    ' Second built-in login, also outside the database: id 999 with Limitado
                    ' access.
                    usuario.id = 999
                    usuario.login = "selteza"
                    usuario.senha = senha_selteza
                    usuario.nome = "Usuário SELTEZA"
                    usuario.tipoAcesso = "Limitado"
                    usuario.perfil_menus = 0

                    frmPrincipal.Show()

                    Exit Sub

                End If

                'outros usuários
                sql = "SELECT `id`, `login`, `nome`, `administrador`, `perfil_menu` "
                sql += "FROM `" & tabelaConfig & "`.`usuarios` "
                ' Backslashes and single quotes are doubled so the typed login stays inside the
                ' quoted literal.
                sql += "WHERE `login` = '" & strLogin.Replace("\", "\\").Replace("'", "''") & "' "

                ' If several rows share the login, only the first one is read below.
                Consultar(sql, rsUsuarios, True, True)

                If (rsUsuarios.RecordCount > 0) Then

                    ' The password is fetched by a second query keyed on the id that the first
                    ' query found.
                    sql = "SELECT `senha` "
                    sql += "FROM `" & tabelaConfig & "`.`usuarios` "
                    sql += "WHERE `id` = '" & rsUsuarios.Fields("id").Value & "' "

                    Consultar(sql, rsUsuariosSenha, True, True)

                    ' When this query returns no row, no message is shown and the code falls
                    ' through to the normal form setup.
                    If (rsUsuariosSenha.RecordCount > 0) Then
                        ' The stored value must equal Crypt of the typed password exactly; case
                        ' and spaces count.
                        If (rsUsuariosSenha.Fields("senha").Value = Crypt(strSenha)) Then

                            usuario.id = rsUsuarios.Fields("id").Value
                            usuario.login = rsUsuarios.Fields("login").Value
                            ' usuario.senha holds Crypt applied to the stored value, not the typed
                            ' text.
                            usuario.senha = Crypt(rsUsuariosSenha.Fields("senha").Value)
                            usuario.nome = rsUsuarios.Fields("nome").Value
                            ' Any true or nonzero administrador value gives Administrador;
                            ' everything else gives Limitado.
                            usuario.tipoAcesso = IIf(rsUsuarios.Fields("administrador").Value, "Administrador", "Limitado")
                            ' A NULL perfil_menu becomes -1, which is distinct from the 0 given to
                            ' the built-in logins.
                            If (IsDBNull(rsUsuarios.Fields("perfil_menu").Value)) Then
                                usuario.perfil_menus = -1
                            Else
                                usuario.perfil_menus = rsUsuarios.Fields("perfil_menu").Value
                            End If

                            ' This path stamps ultimo_acesso with GetDataHoraMySQL(), while the
                            ' button path uses the local clock; both use the MySQL DATETIME text
                            ' layout.
                            sql = "UPDATE `" & tabelaConfig & "`.`usuarios` SET `ultimo_acesso` = '" & Format(GetDataHoraMySQL(), "yyyy-MM-dd HH:mm:ss") & "' WHERE `id` = " & rsUsuarios.Fields("id").Value & " "

                            Executar(sql, True, True, 0)

                            ' The remembered login prefills txtUsuario on the next start.
                            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CalvaBex\CallCenter.NET", "UltimoLoginUtilizado", rsUsuarios.Fields("login").Value)

                            frmPrincipal.Show()

                            Exit Sub

                        Else
                            ' A failed command-line sign-in ends the process instead of leaving
                            ' the form open.
                            MsgBox("A senha digitada está incorreta!", MsgBoxStyle.Exclamation)
                            End
                        End If
                    End If
                Else
                    MsgBox("Usuário não encontrado!", MsgBoxStyle.Exclamation)
                    End
                End If
            End If

            ' With a debugger attached the admin credentials are prefilled; otherwise the last
            ' remembered login is used, with "admin" as the default.
            If System.Diagnostics.Debugger.IsAttached Then
                txtUsuario.Text = "admin"
                txtSenha.Text = senha_admin
            Else
                txtUsuario.Text = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CalvaBex\CallCenter.NET", "UltimoLoginUtilizado", "admin")
            End If

            Try
                ' On the first run the current version is written, so no update notice appears.
                If Not System.IO.File.Exists(My.Application.Info.DirectoryPath & "\version.dat") Then
                    System.IO.File.WriteAllText(My.Application.Info.DirectoryPath & "\version.dat", Application.ProductVersion)
                End If

                ' Both versions must parse as Double; any failure in this block lands in the empty
                ' Catch and skips the notice.
                Dim versaoAnterior As Double = System.IO.File.ReadAllText(My.Application.Info.DirectoryPath & "\version.dat")

                Dim versaoAtual As Double = Application.ProductVersion

                If versaoAtual > versaoAnterior Then

                    ' The new version is saved before the message so the notice shows only once
                    ' per upgrade.
                    System.IO.File.WriteAllText(My.Application.Info.DirectoryPath & "\version.dat", Application.ProductVersion)

                    Dim msg As String

                    msg = "O sistema foi atualizado para a versão " & Application.ProductVersion & "."

                    '// pegando ultimo historico de update

                    Dim historico() As String

                    ' historico.txt is read with the system default encoding, and its first line
                    ' carries a version header.
                    historico = System.IO.File.ReadAllLines(My.Application.Info.DirectoryPath & "\historico.txt", System.Text.Encoding.Default)

                    '// se o historico for da mesma versao desta atualizacao

                    If (Replace(Strings.Left(historico(0), 7), ".", "") = versaoAtual) Then

                        ' Reached only when the first line's leading seven characters, with dots
                        ' removed, equal the current version.
                        msg &= vbCrLf & vbCrLf

                        msg &= "____________________________________________________________" & vbCrLf

                        msg &= "Histórico de Alterações" & vbCrLf

                        For i As Integer = 0 To historico.Length - 1

                            If i > 0 Then

                                If (historico(i) = "") Then Exit For

                                ' Entries starting with " - " get an extra line break before them,
                                ' so each item is separated in the message.
                                If (Strings.Left(historico(i), 3) = " - ") Then msg &= vbCrLf

                                msg &= historico(i) & vbCrLf

                            End If

                        Next

                    End If

                    MsgBox(msg, MsgBoxStyle.Information)

                End If
            Catch ex As Exception

                '// caso alguma coisa falhe, não exibir o histórico de alterações

            End Try

            ' When a user name is already filled in, focus goes straight to the password.
            If txtUsuario.Text.Trim <> "" Then txtSenha.Select()

            Try
                ' Leftovers of a previous update are removed; each delete has its own Try so that
                ' one failure does not stop the others.
                System.IO.Directory.Delete(My.Application.Info.DirectoryPath & "\UPDATE", True)
            Catch ex As Exception
            End Try

            Try
                System.IO.File.Delete(My.Application.Info.DirectoryPath & "\update.bat")
            Catch ex As Exception
            End Try

            Try
                System.IO.File.Delete(My.Application.Info.DirectoryPath & "\update.dat")
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same sign-in rules as the command-line path, but failures keep the form open and reselect
    ''' the offending field.
    ''' </summary>
    Private Sub btEntrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btEntrar.Click

        Dim sql As String = ""

        Dim rsUsuarios As New ADODB.Recordset

        Dim rsUsuariosSenha As New ADODB.Recordset

        Dim rsUsuariosAcesso As New ADODB.Recordset

        ' Trim is used only for this emptiness check; the untrimmed text goes into the comparisons
        ' and the query.
        If (txtUsuario.Text.Trim = "") Then

            MsgBox("Por favor, digite o nome do usuário.", MsgBoxStyle.Exclamation)

            txtUsuario.Select()

        ElseIf (txtSenha.Text.Trim = "") Then

            MsgBox("Por favor, digite a senha.", MsgBoxStyle.Exclamation)

            txtSenha.Select()

        ElseIf (LCase(txtUsuario.Text) = "admin" And txtSenha.Text = senha_admin) Then

            usuario.id = 0
            usuario.login = "admin"
            usuario.senha = senha_admin
            usuario.nome = "Administrador"
            usuario.tipoAcesso = "Administrador"
            usuario.perfil_menus = 0

            frmPrincipal.Show()

        ElseIf (LCase(txtUsuario.Text) = "selteza" And txtSenha.Text = senha_selteza) Then

            usuario.id = 999
            usuario.login = "selteza"
            usuario.senha = senha_selteza
            usuario.nome = "Usuário SELTEZA"
            usuario.tipoAcesso = "Limitado"
            usuario.perfil_menus = 0

            frmPrincipal.Show()

        Else

            sql = "SELECT `id`, `login`, `nome`, `administrador`, `perfil_menu` "
            sql += "FROM `" & tabelaConfig & "`.`usuarios` "
            ' Same doubling of backslashes and quotes as in the command-line query.
            sql += "WHERE `login` = '" & txtUsuario.Text.Replace("\", "\\").Replace("'", "''") & "' "

            Consultar(sql, rsUsuarios, True, True)

            If (rsUsuarios.RecordCount > 0) Then

                sql = "SELECT `senha` "
                sql += "FROM `" & tabelaConfig & "`.`usuarios` "
                sql += "WHERE `id` = '" & rsUsuarios.Fields("id").Value & "' "

                Consultar(sql, rsUsuariosSenha, True, True)

                ' As in Load, a missing password row produces no message, and nothing happens.
                If (rsUsuariosSenha.RecordCount > 0) Then

                    If (rsUsuariosSenha.Fields("senha").Value = Crypt(txtSenha.Text)) Then

                        usuario.id = rsUsuarios.Fields("id").Value
                        usuario.login = rsUsuarios.Fields("login").Value
                        usuario.senha = Crypt(rsUsuariosSenha.Fields("senha").Value)
                        usuario.nome = rsUsuarios.Fields("nome").Value
                        usuario.tipoAcesso = IIf(rsUsuarios.Fields("administrador").Value, "Administrador", "Limitado")
                        If (IsDBNull(rsUsuarios.Fields("perfil_menu").Value)) Then
                            usuario.perfil_menus = -1
                        Else
                            usuario.perfil_menus = rsUsuarios.Fields("perfil_menu").Value
                        End If

                        sql = "UPDATE `" & tabelaConfig & "`.`usuarios` SET "
                        ' Uses the local clock (Now), not the server time used by the command-line
                        ' path.
                        sql += "`ultimo_acesso` = '" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "' "
                        sql += "WHERE `id` = " & rsUsuarios.Fields("id").Value & " "

                        Executar(sql, True, True, 0)

                        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CalvaBex\CallCenter.NET", "UltimoLoginUtilizado", rsUsuarios.Fields("login").Value)

                        frmPrincipal.Show()

                    Else

                        MsgBox("A senha digitada está incorreta!", MsgBoxStyle.Exclamation)

                        txtSenha.Select()
                        txtSenha.SelectAll()

                    End If

                End If

            Else

                MsgBox("Usuário não encontrado!", MsgBoxStyle.Exclamation)

                txtUsuario.Select()
                txtUsuario.SelectAll()

            End If

        End If

    End Sub

    ''' <summary>
    ''' Selecting everything on focus makes typing replace the old text.
    ''' </summary>
    Private Sub txtUsuario_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUsuario.GotFocus
        txtUsuario.SelectAll()
    End Sub

    Private Sub txtSenha_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSenha.GotFocus
        txtSenha.SelectAll()
    End Sub

    Private Sub btMySqlConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btMySqlConfig.Click

        ' The current connection is dropped before new settings are entered.
        Desconectar()

        frmMySqlConfig.Show()

        Me.Close()

        ' As in Load, this is assigned after Close so the settings form knows to return to this
        ' one.
        frmMySqlConfig.formQueChamou = Me.Name

    End Sub

    Private Sub PictureBox1_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox1.Click
        ' Saves whatever text is in txtUsuario as the default login, without checking that the
        ' user exists.
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CalvaBex\CallCenter.NET", "UltimoLoginUtilizado", txtUsuario.Text)
        MsgBox("O usuário padrão foi alterado para `" & txtUsuario.Text & "`.", MsgBoxStyle.Information)
    End Sub

End Class
