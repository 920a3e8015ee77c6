Imports Modulos

''' <summary>frmLogin e frmMySqlConfig, como o programa os abre ao iniciar (e a troca de usuário, de volta ao login).</summary>
<Collection("MelreLia")>
Public Class LoginTestes

    Private ReadOnly amb As Ambiente

    Public Sub New(amb As Ambiente)
        Me.amb = amb
    End Sub

    ''' <summary>
    ''' Fills the login form's user and password boxes and clicks the enter button, as a user would.
    ''' The caller must show the form first so that the controls exist.
    ''' </summary>
    Private Shared Sub Entrar(frm As Form, login As String, senha As String)
        Tela.Campo(frm, "txtUsuario").Text = login
        Tela.Campo(frm, "txtSenha").Text = senha
        Tela.Campo(frm, "btEntrar").PerformClick()
    End Sub

    <Fact>
    Public Sub UsuarioCadastradoEntraEAJanelaPrincipalAbre()
        ' NovoUsuario returns the login of a fresh user whose password is the text passed in, and
        ' the test then signs in with that same password.
        Dim login = amb.NovoUsuario("segredo")
        Dim tela As New Tela
        ' O Load de frmPrincipal abre frmSelecionarRegional.
        tela.AoAbrir("frmSelecionarRegional", AddressOf amb.EscolherEmpresa)
        ' Everything that touches forms runs inside Executar. The messages shown there are
        ' collected in tela.Mensagens, which is checked after the block returns.
        tela.Executar(Sub()
                          Dim frm = Tela.Padrao("frmLogin")
                          frm.Show()
                          Entrar(frm, login, "segredo")
                          Assert.NotNull(Tela.Aberto("frmPrincipal"))
                          ' classPrincipal.usuario holds the signed-in user, so a matching login
                          ' shows that the typed user, and not another one, was accepted.
                          Assert.Equal(login, classPrincipal.usuario.login)
                      End Sub)
        ' An empty message list means no warning or error box came up during the whole sign-in.
        Assert.Empty(tela.Mensagens)
        ' IFNULL turns a missing last-access time into the text NULL, so any other result shows
        ' that signing in wrote ultimo_acesso for this user.
        Assert.NotEqual("NULL", Ambiente.Sql("SELECT IFNULL(`ultimo_acesso`, 'NULL') FROM `selteza`.`usuarios` WHERE `login` = '" & login & "'"))
    End Sub

    <Fact>
    Public Sub SenhaErradaOuUsuarioVazioAvisamENaoAbremAJanelaPrincipal()
        Dim login = amb.NovoUsuario("segredo")
        Dim tela As New Tela
        tela.Executar(Sub()
                          Dim frm = Tela.Padrao("frmLogin")
                          frm.Show()
                          ' Two attempts on the same form: first the wrong password, then an empty
                          ' user name with the right password. Each attempt must only show its own
                          ' warning.
                          Entrar(frm, login, "errada")
                          Entrar(frm, "", "segredo")
                          Assert.Null(Tela.Aberto("frmPrincipal"))
                      End Sub)
        ' The messages are compared in the order they were shown, so this checks both warnings and
        ' that nothing else appeared.
        Assert.Equal({"A senha digitada está incorreta!", "Por favor, digite o nome do usuário."}, tela.Mensagens)
    End Sub

    <Fact>
    Public Sub VersaoAnteriorEmVersionDatMostraOAvisoDeAtualizacaoEOHistorico()
        ' version.dat beside the program holds a version text. Writing an older one makes the
        ' login show the update notice when it opens.
        Dim versao = IO.Path.Combine(Ambiente.PastaPrograma(), "version.dat")
        IO.File.WriteAllText(versao, "0.9.0.0")
        Dim tela As New Tela
        Try
            tela.Executar(Sub() Tela.Padrao("frmLogin").Show())
            ' After the form is shown, the file must hold the running ProductVersion, which the
            ' login writes back.
            Assert.Equal(Application.ProductVersion, IO.File.ReadAllText(versao))
        Finally
            ' The file is deleted even when an assertion fails, so later tests start without a
            ' stored version.
            IO.File.Delete(versao)
        End Try
        ' O histórico é o historico.txt entregue ao lado do programa.
        Assert.StartsWith("O sistema foi atualizado para a versão 1.0.0.0.", tela.Mensagens.Single())
        ' Single() also asserts that the update notice and the change history arrive as one
        ' message.
        Assert.Contains("Histórico de Alterações" & vbCrLf & vbCrLf & " - Primeira entrega do sistema.", tela.Mensagens.Single())
    End Sub

    <Fact>
    Public Sub ComUmaSoEmpresaElaEEscolhidaSozinhaEAJanelaPrincipalAbre()
        ' Um usuário do MySQL que só vê a empresa dos testes (e os bancos de integração dela e o selteza): uma empresa na lista.
        Dim login = amb.NovoUsuario("segredo")
        ' The MySQL account is named after the company. It gets rights on selteza and on every
        ' schema ending in an underscore plus the company name; the backslash makes the underscore
        ' literal in the GRANT pattern.
        Dim banco = "um_" & amb.Empresa
        Ambiente.Sql("CREATE USER '" & banco & "'@'%' IDENTIFIED BY 'um'; GRANT ALL ON `selteza`.* TO '" & banco & "'@'%';" &
                     "GRANT ALL ON `%\_" & amb.Empresa & "`.* TO '" & banco & "'@'%'")
        Dim tela As New Tela
        ' Escolhida a empresa, nada resta a fazer; ainda aberta, fecha-se, para o teste falhar em vez de esperar.
        tela.AoAbrir("frmSelecionarRegional", Sub(f) If Not f.IsDisposed Then f.Close())
        Try
            ' The login reads its MySQL credentials from these registry values, so signing in
            ' connects as the restricted account. The password is stored in the form
            ' classPrincipal.Crypt gives.
            Microsoft.Win32.Registry.SetValue(Ambiente.ChaveRegistro, "MySqlUserName", banco)
            Microsoft.Win32.Registry.SetValue(Ambiente.ChaveRegistro, "MySqlPassWord", classPrincipal.Crypt("um"))
            tela.Executar(Sub()
                              Dim frm = Tela.Padrao("frmLogin")
                              frm.Show()
                              Entrar(frm, login, "segredo")
                              Dim principal = Tela.Aberto("frmPrincipal")
                              Assert.NotNull(principal)
                              ' With only one company visible, mySqlDataBase must already be the
                              ' test schema, although the handler above never picks one.
                              Assert.Equal(amb.Esquema, classPrincipal.mySqlDataBase)
                              Assert.Equal("EMPRESA DOS TESTES", Tela.Campo(principal, "labelNomeEmpresa").Text)
                          End Sub)
        Finally
            ' Restores the registry values and reconnects with the fixture's own account and no
            ' database. Only then is the restricted account dropped, so it is no longer the
            ' current connection.
            amb.GravarRegistro()
            tela = New Tela
            tela.Executar(Sub() classMySQL.Conectar(Ambiente.Host, Ambiente.Porta, "", Ambiente.Usuario, Ambiente.Senha))
            Ambiente.Sql("DROP USER '" & banco & "'@'%'")
        End Try
    End Sub

    '// Os argumentos do processo, que Command() lê (o Mono os guarda no runtime, fora do código gerenciado).
    <Runtime.InteropServices.DllImport("__Internal")>
    Private Shared Function mono_runtime_set_main_args(argc As Integer, argv As String()) As Integer
    End Function

    <Fact>
    Public Sub LoginESenhaNaLinhaDeComandoEntramSemDigitar()
        Dim login = amb.NovoUsuario("segredo")
        ' Keeps the real process arguments so the finally block can put them back.
        Dim argumentos = Environment.GetCommandLineArgs()
        Dim tela As New Tela
        tela.AoAbrir("frmSelecionarRegional", AddressOf amb.EscolherEmpresa)
        Try
            ' Three arguments: the program path, then the /u: and /s: switches carrying the login
            ' and the password, which the login form uses to sign in without any typing.
            mono_runtime_set_main_args(3, {argumentos(0), "/u:" & login, "/s:segredo"})
            tela.Executar(Sub()
                              Tela.Padrao("frmLogin").Show()
                              Assert.NotNull(Tela.Aberto("frmPrincipal"))
                              ' After a command-line sign-in, Aberto must find no login form.
                              Assert.Null(Tela.Aberto("frmLogin"))
                              Assert.Equal(login, classPrincipal.usuario.login)
                          End Sub)
        Finally
            ' Puts the original arguments back even if an assertion fails. They are held by the
            ' runtime and would otherwise stay in place for every later test.
            mono_runtime_set_main_args(argumentos.Length, argumentos)
        End Try
        Assert.Empty(tela.Mensagens)
        ' The command-line sign-in must also store the login as UltimoLoginUtilizado. The empty
        ' string is only the default in case the value is missing.
        Assert.Equal(login, Microsoft.Win32.Registry.GetValue(Ambiente.ChaveRegistro, "UltimoLoginUtilizado", ""))
        Assert.NotEqual("NULL", Ambiente.Sql("SELECT IFNULL(`ultimo_acesso`, 'NULL') FROM `selteza`.`usuarios` WHERE `login` = '" & login & "'"))
    End Sub

    <Fact>
    Public Sub CliqueNoLogotipoFazDoLoginDigitadoOPadraoDaProximaEntrada()
        ' The process id makes the login text differ between runs. No user is created, because
        ' only the typed text is stored.
        Dim login = "padrao" & Process.GetCurrentProcess().Id
        Dim proximo As String = Nothing
        Dim tela As New Tela
        tela.Executar(Sub()
                          Dim frm = Tela.Padrao("frmLogin")
                          frm.Show()
                          Tela.Campo(frm, "txtUsuario").Text = login
                          ' OnClick is protected, so it is invoked by reflection on PictureBox1 to
                          ' raise its Click event as a mouse click would.
                          GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
                              .Invoke(Tela.Campo(frm, "PictureBox1"), {EventArgs.Empty})
                          frm.Close()
                          ' Once the first form is closed, Padrao must return a new instance, so
                          ' the box read below shows what a fresh form loads as its default.
                          Dim novo = Tela.Padrao("frmLogin")
                          Assert.NotSame(frm, novo)
                          novo.Show()
                          proximo = Tela.Campo(novo, "txtUsuario").Text
                      End Sub)
        ' Exactly one message is expected, and it names the login between backquotes.
        Assert.Equal({"O usuário padrão foi alterado para `" & login & "`."}, tela.Mensagens)
        Assert.Equal(login, proximo)
    End Sub

    <Fact>
    Public Sub TrocarUsuarioFechaAJanelaPrincipalEVoltaAoLogin()
        ' The two users have different passwords, so signing in as the second cannot succeed with
        ' the first user's password.
        Dim primeiro = amb.NovoUsuario("segredo")
        Dim segundo = amb.NovoUsuario("outra")
        Dim tela As New Tela
        tela.AoAbrir("frmSelecionarRegional", AddressOf amb.EscolherEmpresa)
        tela.Executar(Sub()
                          Dim frm = Tela.Padrao("frmLogin")
                          frm.Show()
                          Entrar(frm, primeiro, "segredo")
                          Dim principal = Tela.Aberto("frmPrincipal")
                          Tela.Clicar(principal, "MenuFerramentasTrocarUsuario")
                          ' The menu item may either dispose the main window or only hide it; the
                          ' test accepts both.
                          Assert.True(principal.IsDisposed OrElse Not principal.Visible)
                          Dim login = Tela.Aberto("frmLogin")
                          Assert.NotNull(login)
                          ' O login reconecta pelo registro, sem banco escolhido, e propõe o último usuário.
                          Assert.Equal("", classPrincipal.mySqlDataBase)
                          Assert.Equal(primeiro, Tela.Campo(login, "txtUsuario").Text)
                          ' Signs in again on the reopened login form. The main window must open
                          ' again for the second user.
                          Entrar(login, segundo, "outra")
                          Assert.NotNull(Tela.Aberto("frmPrincipal"))
                          Assert.Equal(segundo, classPrincipal.usuario.login)
                      End Sub)
        Assert.Empty(tela.Mensagens)
    End Sub

    <Fact>
    Public Sub MySqlConfigSalvaOQueOLoginUsaParaConectar()
        Dim tela As New Tela
        Try
            ' Deletes the program's registry key, with no error if it is absent. The login then
            ' has no connection data and opens frmMySqlConfig.
            Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("Software\CalvaBex\CallCenter.NET", False)
            tela.Executar(Sub()
                              Tela.Padrao("frmLogin").Show()
                              Dim cfg = Tela.Aberto("frmMySqlConfig")
                              Tela.Campo(cfg, "txtServidor").Text = Ambiente.Host
                              Tela.Campo(cfg, "txtPorta").Text = Ambiente.Porta
                              Tela.Campo(cfg, "txtUsuario").Text = Ambiente.Usuario
                              Tela.Campo(cfg, "txtSenha").Text = Ambiente.Senha
                              ' Saving must close the configuration form, leave the login open and
                              ' load the host and the password into classPrincipal.
                              Tela.Campo(cfg, "btSalvar").PerformClick()
                              Assert.Null(Tela.Aberto("frmMySqlConfig"))
                              Assert.NotNull(Tela.Aberto("frmLogin"))
                              Assert.Equal(Ambiente.Host, classPrincipal.mySqlHostName)
                              Assert.Equal(Ambiente.Senha, classPrincipal.mySqlPassWord)
                          End Sub)
            ' The registry keeps the password in the form Crypt produces, not as it was typed.
            Assert.Equal(classPrincipal.Crypt(Ambiente.Senha), Microsoft.Win32.Registry.GetValue(Ambiente.ChaveRegistro, "MySqlPassWord", ""))
            ' Só o aviso das informações ausentes; nenhum de falha ao conectar.
            Assert.Equal(1, tela.Mensagens.Count)
            Assert.StartsWith("Uma ou mais informações", tela.Mensagens(0))
        Finally
            ' Writes back the registry values the fixture uses, since the key was deleted above.
            amb.GravarRegistro()
        End Try
    End Sub

End Class
