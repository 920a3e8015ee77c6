Imports Modulos

''' <summary>
''' As telas de administração que o menu principal abre: configurações (frmConfiguracoes), contas de usuário
''' (frmCadastroUsuarios), perfis de menu (frmCadastroPermissaoMenu) e rastreamento de erros (frmRelErro).
''' </summary>
<Collection("MelreLia")>
Public Class AdministracaoTestes

    ''' <summary>
    ''' xUnit passes this in through the constructor because the class belongs to the "MelreLia"
    ''' collection. Tests in one collection run one after another, so they can share it without
    ''' racing.
    ''' </summary>
    Private ReadOnly amb As Ambiente
    ''' <summary>
    ''' Rows that this file leaves behind carry this process id in their names. A run in another
    ''' process therefore uses new names, logins and descriptions. For example, a pid of 4120 gives
    ''' the login tst4120_cadastro.
    ''' </summary>
    Private ReadOnly pid As Integer = Process.GetCurrentProcess().Id

    Public Sub New(amb As Ambiente)
        Me.amb = amb
    End Sub

    <Fact>
    Public Sub ConfiguracaoSalvaEOQueGetConfigDevolve()
        Dim nome = "testes.administracao." & pid
        Dim tela As New Tela
        ' Mensagens is checked only after Executar returns. Any message that the forms raise
        ' inside the lambda therefore fails the test at the final Assert.Empty.
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          Dim frm As New Apoio.UI.frmConfiguracoes
                          frm.Show()
                          Tela.Clicar(frm, "btNovo")
                          Tela.Campo(frm, "txtNome").Text = nome
                          Tela.Campo(frm, "txtValor").Text = "primeiro"
                          Tela.Clicar(frm, "btSalvar")
                          ' The second argument is the default, and these asserts show that its
                          ' type sets the result's type. With Nothing the stored text comes back
                          ' as is. With False, the stored "S" comes back as True (see below).
                          Assert.Equal("primeiro", classPrincipal.GetConfig(nome, Nothing, "", ""))

                          ' Alterada depois, escolhida na lista.
                          Tela.Clicar(frm, "btNovo")
                          Dim lista As ListView = Tela.Campo(frm, "lvConfiguracoes")
                          ' Single throws unless exactly one item has this name. So this step also
                          ' proves that the first save added one row and no duplicate.
                          lista.Items.Cast(Of ListViewItem).Single(Function(i) i.Text = nome).Selected = True
                          Tela.Campo(frm, "txtValor").Text = "S"
                          Tela.Clicar(frm, "btSalvar")
                          Assert.Equal("S", classPrincipal.GetConfig(nome, Nothing, "", ""))
                          Assert.Equal(True, classPrincipal.GetConfig(nome, False, "", ""))
                      End Sub)
        Assert.Empty(tela.Mensagens)
    End Sub

    <Fact>
    Public Sub UsuarioCadastradoEntraPeloLoginNaEmpresaMarcada()
        Dim login = "tst" & pid & "_cadastro"
        Dim tela As New Tela
        ' This is registered before Executar because frmSelecionarRegional opens as a modal dialog
        ' inside it, both from frmPrincipal's Load and at the ShowDialog below. Without the
        ' handler, ShowDialog would wait for a user.
        tela.AoAbrir("frmSelecionarRegional", AddressOf amb.EscolherEmpresa)
        tela.Executar(Sub()
                          Dim cad As New Apoio.UI.frmCadastroUsuarios
                          cad.Show()
                          Tela.Clicar(cad, "btNovo")
                          Tela.Campo(cad, "txtLogin").Text = login
                          Tela.Campo(cad, "txtNome").Text = "USUARIO CADASTRADO"
                          Tela.Campo(cad, "txtSenha").Text = "nova senha"
                          Dim empresas As CheckedListBox = Tela.Campo(cad, "clbEmpresas")
                          ' The list shows company names in upper case, so the fixture's company
                          ' is upper-cased before the lookup. If the name is missing, IndexOf
                          ' gives -1 and SetItemChecked throws ArgumentOutOfRangeException.
                          empresas.SetItemChecked(empresas.Items.IndexOf(UCase(amb.Empresa)), True)
                          Tela.Clicar(cad, "btSalvar")
                          cad.Close()

                          Dim frm = Tela.Padrao("frmLogin")
                          frm.Show()
                          Tela.Campo(frm, "txtUsuario").Text = login
                          Tela.Campo(frm, "txtSenha").Text = "nova senha"
                          Tela.Campo(frm, "btEntrar").PerformClick()
                          ' The login counts as successful only if both hold: the main form is
                          ' open and the session user is the new login.
                          Assert.NotNull(Tela.Aberto("frmPrincipal"))
                          Assert.Equal(login, classPrincipal.usuario.login)

                          ' A escolha da empresa que o Load de frmPrincipal abre: sem permissão, avisaria e não carregaria a empresa.
                          classPrincipal.strRazaoSocial = ""
                          Tela.Padrao("frmSelecionarRegional").ShowDialog()
                          Assert.Equal("EMPRESA DOS TESTES", classPrincipal.strRazaoSocial)
                      End Sub)
        Assert.Empty(tela.Mensagens)
        ' A linha que frmSelecionarRegional confere (ela só confere usuários de id 1 a 998).
        Assert.Equal("1", Ambiente.Sql("SELECT COUNT(*) FROM `selteza`.`usuarios_empresas` e JOIN `selteza`.`usuarios` u ON u.`id` = e.`id_usuario` " &
                                       "WHERE u.`login` = '" & login & "' AND e.`empresa` = '" & amb.Empresa & "' AND e.`id_permissao` = 1 AND e.`id_sistema` = 7"))
    End Sub

    <Fact>
    Public Sub PerfilSalvoDaAsLinhasQueConfMenusAplica()
        Dim descricao = "PERFIL TESTE " & pid
        Dim tela As New Tela
        ' This is the only test here that removes what it created. The Finally runs the cleanup
        ' even when an assert inside fails.
        Try
            tela.Executar(Sub()
                              ' frmPrincipal.Load põe o id do sistema antes de confMenus.
                              classPrincipal.intIdSistema = 7
                              Dim menu As MenuStrip = Tela.Campo(Tela.Padrao("frmPrincipal"), "MenuPrincipal")
                              Dim frm As New Apoio.UI.frmCadastroPermissaoMenu(menu)
                              frm.Show()
                              Tela.Clicar(frm, "btNovo")
                              Tela.Campo(frm, "txtDescricao").Text = descricao
                              Dim arvore As TreeView = Tela.Campo(frm, "tvMenus")
                              ' Nodes.Find matches on the node's Name. Single needs exactly one
                              ' match, so the tree must carry each menu item's Name once.
                              arvore.Nodes.Find("MenuCadastrosContasUsuario", True).Single().Checked = False
                              arvore.Nodes.Find("MenuFerramentasConfiguracoes", True).Single().Checked = False
                              Tela.Clicar(frm, "btSalvar")
                              ' Unchecking children leaves their parent node MenuCadastros still
                              ' checked.
                              Assert.True(arvore.Nodes.Find("MenuCadastros", True).Single().Checked)
                              Assert.False(arvore.Nodes.Find("MenuCadastrosContasUsuario", True).Single().Checked)

                              ' O perfil como frmControleOuvidoria lê o nome dele.
                              classPrincipal.usuario.perfil_menus = CInt(Ambiente.Sql("SELECT `id_permissao` FROM `nss`.`permissao_menu` WHERE `descricao` = '" & descricao & "'"))
                              Assert.Equal(descricao, classPrincipal.GetValorCampoTabela("`descricao`", "nss.`permissao_menu`", "`id_permissao` = " & classPrincipal.usuario.perfil_menus, "", True))

                              ' A consulta de confMenus: uma linha por item desmarcado, pelo Name, na ordem do menu.
                              Assert.Equal({"MenuCadastrosContasUsuario=0", "MenuFerramentasConfiguracoes=0"}, LinhasConfMenus())

                              ' Gravado de novo com um item remarcado: as linhas antigas do perfil saem.
                              arvore.Nodes.Find("MenuCadastrosContasUsuario", True).Single().Checked = True
                              Tela.Clicar(frm, "btSalvar")
                              Assert.Equal({"MenuFerramentasConfiguracoes=0"}, LinhasConfMenus())
                          End Sub)
            Assert.Empty(tela.Mensagens)
        Finally
            ' The detail rows are deleted first because their subquery finds the ids through the
            ' profile's description. Once the nss row is gone, that subquery would match nothing
            ' and the detail rows would stay.
            Ambiente.Sql("DELETE FROM `selteza`.`permissao_menu_det` WHERE `id_permissao` IN (SELECT `id_permissao` FROM `nss`.`permissao_menu` WHERE `descricao` = '" & descricao & "');" &
                         "DELETE FROM `nss`.`permissao_menu` WHERE `descricao` = '" & descricao & "'")
        End Try
    End Sub

    '// as linhas que frmPrincipal.confMenus lê para o perfil do usuário (a consulta dele), como name=habilitado
    Private Shared Function LinhasConfMenus() As List(Of String)
        Dim strSQL As String = "SELECT * "
        strSQL += "FROM `selteza`.`permissao_menu_det` "
        strSQL += "WHERE `id_sistema` = " & classPrincipal.intIdSistema & " "
        strSQL += "AND `id_permissao` = " & classPrincipal.usuario.perfil_menus & " "
        strSQL += "ORDER BY `id_detalhe` "
        Dim rs As New ADODB.Recordset
        Dim linhas As New List(Of String)
        ' Consultar returns False when the query fails, as ErroGravadoApareceNoRastreamentoDeErros
        ' shows. Asserting True makes a failed query fail the test instead of returning an empty
        ' list.
        Assert.True(classMySQL.Consultar(strSQL, rs, True, True))
        Do While Not rs.EOF
            ' The & operator turns both field values into text, for example
            ' "MenuFerramentasConfiguracoes=0". This is the form the expected arrays use.
            linhas.Add(rs.Fields.Item("name").Value & "=" & rs.Fields.Item("habilitado").Value)
            rs.MoveNext()
        Loop
        Return linhas
    End Function

    <Fact>
    Public Sub ErroGravadoApareceNoRastreamentoDeErros()
        ' The pid in the table name lets the search below pick this error out from the errors
        ' recorded by earlier runs.
        Dim tabela = "tabela_inexistente_" & pid
        Dim tela As New Tela
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          ' Uma consulta que falha grava o erro (GravaErro) sem mostrar mensagem.
                          Dim rs As New ADODB.Recordset
                          ' The query must fail. The empty Mensagens at the end confirms that
                          ' recording the error showed no message.
                          Assert.False(classMySQL.Consultar("SELECT * FROM `" & tabela & "`", rs, False, True))

                          Dim frm As New Apoio.UI.frmRelErro
                          frm.Show()
                          Dim lista As ListView = Tela.Campo(frm, "lvErros")
                          ' The third column holds the error text. Single fails if this table's
                          ' error was recorded zero times or more than once.
                          Dim item = lista.Items.Cast(Of ListViewItem).Single(Function(i) i.SubItems(2).Text.Contains(tabela))
                          Assert.StartsWith("Erro na função Consultar", item.SubItems(2).Text)
                          item.Selected = True
                          ' The full SQL appears in the detail box only after the item is
                          ' selected, so the selection must come first.
                          Assert.Contains("SELECT * FROM `" & tabela & "`", Tela.Campo(frm, "txtDetalhe").Text)
                      End Sub)
        Assert.Empty(tela.Mensagens)
    End Sub

    <Fact>
    Public Sub CamposVaziosELoginRepetidoAvisamENaoGravam()
        ' The user is created before Executar, so the later attempt to register the same login
        ' meets an existing row.
        Dim existente = amb.NovoUsuario("segredo")
        Dim tela As New Tela
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          Dim cad As New Apoio.UI.frmCadastroUsuarios
                          cad.Show()
                          Tela.Clicar(cad, "btNovo")
                          ' Saving straight after btNovo, with every field empty, produces the
                          ' first expected message, which lists Login, Nome and Senha.
                          Tela.Clicar(cad, "btSalvar")
                          Tela.Campo(cad, "txtLogin").Text = existente
                          Tela.Campo(cad, "txtNome").Text = "OUTRO USUARIO"
                          Tela.Campo(cad, "txtSenha").Text = "outra"
                          ' The same login with the other fields filled in produces the second
                          ' expected message, the duplicate warning.
                          Tela.Clicar(cad, "btSalvar")

                          Dim cfg As New Apoio.UI.frmConfiguracoes
                          cfg.Show()
                          Tela.Clicar(cfg, "btNovo")
                          Tela.Campo(cfg, "txtValor").Text = "sem nome"
                          Tela.Clicar(cfg, "btSalvar")

                          ' An empty MenuStrip is enough here: only the save with an empty
                          ' description is exercised, which produces the fourth message.
                          Dim perfil As New Apoio.UI.frmCadastroPermissaoMenu(New MenuStrip)
                          perfil.Show()
                          Tela.Clicar(perfil, "btNovo")
                          Tela.Clicar(perfil, "btSalvar")
                      End Sub)
        Dim aviso = "Preencha o(s) campo(s) a seguir:" & vbCrLf & vbCrLf
        ' Assert.Equal compares the sequences element by element, so the number of messages and
        ' their order must match the order of the four saves above. Any extra message fails the
        ' test.
        Assert.Equal({aviso & "- Login" & vbCrLf & "- Nome" & vbCrLf & "- Senha" & vbCrLf,
                      "Já existe um usuário com o login `" & existente & "`.",
                      aviso & "- Nome" & vbCrLf,
                      aviso & "- Descrição" & vbCrLf}, tela.Mensagens)
        ' The count staying at 1 shows that the rejected duplicate was not written.
        Assert.Equal("1", Ambiente.Sql("SELECT COUNT(*) FROM `selteza`.`usuarios` WHERE `login` = '" & existente & "'"))
        ' The count of 0 shows that the configuration with no name was not saved. Unlike the other
        ' counts, the table is named without a schema and amb.Esquema is passed.
        Assert.Equal("0", Ambiente.Sql("SELECT COUNT(*) FROM `configuracoes` WHERE `valor` = 'sem nome'", amb.Esquema))
    End Sub

End Class
