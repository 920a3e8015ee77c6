Imports Modulos

''' <summary>frmLogin e frmMySqlConfig, como o programa os abre ao iniciar.</summary>
<Collection("MelreLia")>
Public Class LoginTestes

    Private ReadOnly amb As Ambiente

    Public Sub New(amb As Ambiente)
        Me.amb = amb
    End Sub

    Private Shared Sub Entrar(frm As Form, login As String, senha As String)
        Tela.Campo(frm, "txtUsuario").Text = login
        Tela.Campo(frm, "txtSenha").Text = senha
        Tela.Campo(frm, "btEntrar").PerformClick()
    End Sub

    <Fact>
    Public Sub UsuarioCadastradoEntraEAJanelaPrincipalAbre()
        Dim login = amb.NovoUsuario("segredo")
        Dim tela As New Tela
        ' O Load de frmPrincipal abre frmSelecionarRegional.
        tela.AoAbrir("frmSelecionarRegional", AddressOf amb.EscolherEmpresa)
        tela.Executar(Sub()
                          Dim frm = Tela.Padrao("frmLogin")
                          frm.Show()
                          Entrar(frm, login, "segredo")
                          Assert.NotNull(Tela.Aberto("frmPrincipal"))
                          Assert.Equal(login, classPrincipal.usuario.login)
                      End Sub)
        Assert.Empty(tela.Mensagens)
        Assert.NotEqual("NULL", Ambiente.Sql("SELECT IFNULL(`ultimo_acesso`, 'NULL') FROM `selteza`.`usuarios` WHERE `login` = '" & login & "'"))
    End Sub

    <Fact>
    Public Sub SenhaErradaOuUsuarioVazioAvisamENaoAbremAJanelaPrincipal()
        Dim login = amb.NovoUsuario("segredo")
        Dim tela As New Tela
        tela.Executar(Sub()
                          Dim frm = Tela.Padrao("frmLogin")
                          frm.Show()
                          Entrar(frm, login, "errada")
                          Entrar(frm, "", "segredo")
                          Assert.Null(Tela.Aberto("frmPrincipal"))
                      End Sub)
        Assert.Equal({"A senha digitada está incorreta!", "Por favor, digite o nome do usuário."}, tela.Mensagens)
    End Sub

    <Fact>
    Public Sub MySqlConfigSalvaOQueOLoginUsaParaConectar()
        Dim tela As New Tela
        Try
            Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("Software\CalvaBex\CallCenter.NET", False)
            tela.Executar(Sub()
                              Tela.Padrao("frmLogin").Show()
                              Dim cfg = Tela.Aberto("frmMySqlConfig")
                              Tela.Campo(cfg, "txtServidor").Text = Ambiente.Host
                              Tela.Campo(cfg, "txtPorta").Text = Ambiente.Porta
                              Tela.Campo(cfg, "txtUsuario").Text = Ambiente.Usuario
                              Tela.Campo(cfg, "txtSenha").Text = Ambiente.Senha
                              Tela.Campo(cfg, "btSalvar").PerformClick()
                              Assert.Null(Tela.Aberto("frmMySqlConfig"))
                              Assert.NotNull(Tela.Aberto("frmLogin"))
                              Assert.Equal(Ambiente.Host, classPrincipal.mySqlHostName)
                              Assert.Equal(Ambiente.Senha, classPrincipal.mySqlPassWord)
                          End Sub)
            Assert.Equal(classPrincipal.Crypt(Ambiente.Senha), Microsoft.Win32.Registry.GetValue(Ambiente.ChaveRegistro, "MySqlPassWord", ""))
            ' Só o aviso das informações ausentes; nenhum de falha ao conectar.
            Assert.Equal(1, tela.Mensagens.Count)
            Assert.StartsWith("Uma ou mais informações", tela.Mensagens(0))
        Finally
            amb.GravarRegistro()
        End Try
    End Sub

End Class
