''' <summary>A janela principal, aberta pelo login como o programa a abre: cada item do menu abre a sua tela.</summary>
<Collection("MelreLia")>
Public Class PrincipalTestes

    ''' <summary>
    ''' The environment arrives through the constructor; it creates users, picks the company, and
    ''' runs SQL against its Esquema.
    ''' </summary>
    Private ReadOnly amb As Ambiente

    Public Sub New(amb As Ambiente)
        Me.amb = amb
    End Sub

    '// Os itens que o teste não clica, e por quê. Os que a janela esconde de um usuário comum (Manutenção, Banco de
    '// dados, Solicitação de medidores) e o controle de ouvidoria, à mostra só com a opção da ouvidoria, ficam de fora.
    Private Shared ReadOnly NaoClicar As New Dictionary(Of String, String) From {
        {"MenuCadastrosSair", "End encerra o programa"},
        {"MenuFerramentasTrocarUsuario", "desconecta o programa e volta ao login"},
        {"MenuAjudaVerificarAtualizacoes", "precisa do repositório de atualização, fora do programa"},
        {"MenuAjudaVerificarAtualizacoesRedeLocal", "precisa do repositório de atualização, fora do programa"},
        {"MenuCadastrosMotivoReprovacaoPoda", "o programa não trata o clique"},
        {"MenuFerramentasRamalExportacaoGis", "o programa não trata o clique"},
        {"INDGERToolStripMenuItem", "o clique do programa não faz nada"},
        {"EQTRMToolStripMenuItem", "o clique do programa não faz nada"}}

    '// Os itens à mostra que não abrem um submenu, na ordem do menu.
    Private Shared Function Itens(lista As ToolStripItemCollection) As IEnumerable(Of ToolStripMenuItem)
        ' A visible item with a dropdown is replaced, recursively, by its own visible leaves, so
        ' the result is one flat list in menu order; items that are not Available are dropped
        ' together with their subitems.
        Return lista.OfType(Of ToolStripMenuItem)().Where(Function(i) i.Available) _
            .SelectMany(Function(i) If(i.HasDropDownItems, Itens(i.DropDownItems), {i}))
    End Function

    <Fact>
    Public Sub CadaItemDoMenuAbreASuaTelaSemErro()
        ' O relatório de unidades consumidoras abre com as rotas das unidades (as de outros testes, sem rota, saem).
        Ambiente.Sql("DELETE FROM `uc`; INSERT INTO `uc` (`id`, `nome`, `rota`) VALUES (9801, 'UNIDADE DO MENU', 3)", amb.Esquema)
        ' A fresh user whose password, "segredo", is typed on the login form.
        Dim login = amb.NovoUsuario("segredo")
        Dim falhas As New List(Of String), abertas As New List(Of String)
        Dim tela As New Tela
        ' Each time frmSelecionarRegional opens, EscolherEmpresa answers it, so the login reaches
        ' the main window without user input.
        tela.AoAbrir("frmSelecionarRegional", AddressOf amb.EscolherEmpresa)
        Try
            tela.Executar(Sub()
                              Dim frm = Tela.Padrao("frmLogin")
                              frm.Show()
                              Tela.Campo(frm, "txtUsuario").Text = login
                              Tela.Campo(frm, "txtSenha").Text = "segredo"
                              Tela.Campo(frm, "btEntrar").PerformClick()
                              Dim principal = Tela.Aberto("frmPrincipal")
                              ' A escolha da empresa, modal, devolve a janela principal habilitada ao usuário.
                              Assert.True(principal.Enabled)
                              ' ToList evaluates the item sequence once, before any click runs.
                              For Each item In Itens(CType(Tela.Campo(principal, "MenuPrincipal"), MenuStrip).Items).ToList()
                                  If NaoClicar.ContainsKey(item.Name) Then Continue For
                                  ' The open forms and the message and dialog counts are recorded
                                  ' before the click, so what the click produced is the difference
                                  ' afterwards.
                                  Dim antes = Application.OpenForms.Cast(Of Form)().ToList()
                                  Dim mensagens = tela.Mensagens.Count, dialogos = tela.Dialogos.Count
                                  Try
                                      item.PerformClick()
                                      Application.DoEvents()
                                  Catch ex As Exception
                                      ' An exception thrown by the click is recorded as a failure,
                                      ' and the loop moves on to the next item.
                                      falhas.Add(item.Name & ": " & ex.Message)
                                  End Try
                                  Dim novas = Application.OpenForms.Cast(Of Form)().Except(antes).ToList()
                                  ' New messages count as a failure; otherwise, if neither a new
                                  ' form nor a new dialog appeared, the item opened nothing; a
                                  ' click that only shows a dialog passes.
                                  If tela.Mensagens.Count > mensagens Then
                                      falhas.Add(item.Name & ": " & String.Join(" / ", tela.Mensagens.Skip(mensagens)))
                                  ElseIf novas.Count = 0 AndAlso tela.Dialogos.Count = dialogos Then
                                      falhas.Add(item.Name & ": nenhuma tela abriu")
                                  End If
                                  ' The names of newly opened forms accumulate, and two core
                                  ' screens among them are checked at the end.
                                  abertas.AddRange(novas.Select(Function(f) f.Name))
                              Next
                              ' As telas ficam abertas um pouco: os timers delas (cores dos prazos...) correm sem erro.
                              Dim mensagensAntes = tela.Mensagens.Count
                              ' Messages are pumped for one second in 20 ms steps, so the timers
                              ' of the open forms fire.
                              Dim ate = Date.Now.AddSeconds(1)
                              While Date.Now < ate
                                  Application.DoEvents()
                                  Threading.Thread.Sleep(20)
                              End While
                              falhas.AddRange(tela.Mensagens.Skip(mensagensAntes).Select(Function(m) "telas abertas: " & m))
                          End Sub)
        Finally
            ' Inside Finally, so the unit inserted for the menu is removed even when the run
            ' fails.
            Ambiente.Sql("DELETE FROM `uc` WHERE `id` = 9801", amb.Esquema)
        End Try
        Assert.Empty(falhas)
        Assert.Contains("frmAtendimentoComercial", abertas)
        Assert.Contains("frmOrdemServico", abertas)
    End Sub

    <Fact>
    Public Sub ArquivoDaLigacaoNaPastaDoProgramaAbreUmAtendimentoTelefonicoEESomeDaPasta()
        ' The file lives in the program folder with the company in its name, while the
        ' configuration stores only the bare file name.
        Dim arquivo = IO.Path.Combine(Ambiente.PastaPrograma(), "ligacao_" & amb.Empresa & ".txt")
        Ambiente.Sql("REPLACE INTO `configuracoes` (`nome`, `valor`) VALUES ('atendimento.telefonico.arquivo', '" & IO.Path.GetFileName(arquivo) & "')", amb.Esquema)
        Dim login = amb.NovoUsuario("segredo")
        Dim tela As New Tela
        tela.AoAbrir("frmSelecionarRegional", AddressOf amb.EscolherEmpresa)
        Try
            tela.Executar(Sub()
                              Dim frm = Tela.Padrao("frmLogin")
                              frm.Show()
                              Tela.Campo(frm, "txtUsuario").Text = login
                              Tela.Campo(frm, "txtSenha").Text = "segredo"
                              Tela.Campo(frm, "btEntrar").PerformClick()
                              ' The file is written empty and only after login.
                              IO.File.WriteAllText(arquivo, "")
                              ' O timer olha a pasta a cada 3 segundos.
                              Dim ate = Date.Now.AddSeconds(10)
                              ' Polls every 20 ms, for at most ten seconds, until
                              ' frmAtendimentoComercial opens.
                              While Tela.Aberto("frmAtendimentoComercial") Is Nothing AndAlso Date.Now < ate
                                  Application.DoEvents()
                                  Threading.Thread.Sleep(20)
                              End While
                              Dim atendimento = Tela.Aberto("frmAtendimentoComercial")
                              Assert.NotNull(atendimento)
                              Assert.True(CType(Tela.Campo(atendimento, "rbTipoTelefonico"), RadioButton).Checked)
                              Assert.NotEqual("", Tela.Campo(atendimento, "txtProtocolo").Text)
                          End Sub)
            ' This is checked after Executar returns: by then the program must have removed the
            ' file.
            Assert.False(IO.File.Exists(arquivo))
        Finally
            ' File.Delete does not throw when the file is already gone, so this cleanup is
            ' harmless once the program has removed it.
            IO.File.Delete(arquivo)
            Ambiente.Sql("DELETE FROM `configuracoes` WHERE `nome` = 'atendimento.telefonico.arquivo'", amb.Esquema)
        End Try
    End Sub

End Class
