Imports Modulos

''' <summary>
''' Os diálogos de Apoio.UI que as telas abrem: a pesquisa (frmPesquisaSimples), aberta pelos botões de
''' frmDanoEletricoMotivosIndeferimento, e frmResultado com as consultas de frmOrdemServicoVisualizacao.
''' </summary>
<Collection("MelreLia")>
Public Class PesquisaTestes

    ''' <summary>
    ''' The environment arrives through the constructor, and the setup SQL runs against its Esquema.
    ''' </summary>
    Private ReadOnly amb As Ambiente

    Public Sub New(amb As Ambiente)
        Me.amb = amb
    End Sub

    ''' <summary>Uma reclamação improcedente (2024000777/1) com o motivo 1 gravado, e outra OS com o motivo 2.</summary>
    Private Sub PrepararReclamacao()
        ' Every OS table is emptied, then one OS is inserted with a conclusion marked not
        ' procedente, three reasons, and two link rows: 2024000777/1 to reason 1 and 2024000888/1
        ' to reason 2.
        Ambiente.Sql("DELETE FROM `os`; DELETE FROM `os_conclusao`; DELETE FROM `os_cancelamento`; DELETE FROM `motivo_indeferimento`;" &
                     "DELETE FROM `dano_eletrico_motivo_indeferimento`;" &
                     "INSERT INTO `os` (`id`, `id_sub`, `data`, `id_uc`, `nome`, `solicitante`) VALUES (2024000777, 1, '2024-05-02 10:00:00', 5, 'MARIA DAS DORES', 'MARIA');" &
                     "INSERT INTO `os_conclusao` (`id`, `id_sub`, `data`, `procedente`, `historico`) VALUES (2024000777, 1, '2024-05-09 16:30:00', 0, 'SEM NEXO COM A REDE');" &
                     "INSERT INTO `motivo_indeferimento` (`id`, `descricao`, `id_aneel`) VALUES (1, 'FORA DO PRAZO', 11), (2, 'SEM NEXO CAUSAL', 22), (3, 'NEXO NAO COMPROVADO', 33);" &
                     "INSERT INTO `dano_eletrico_motivo_indeferimento` (`id`, `id_sub`, `id_motivo_indeferimento`, `id_aneel_motivo_indeferimento`, `descricao_motivo_indeferimento`) " &
                     "VALUES (2024000777, 1, 1, 11, 'FORA DO PRAZO'), (2024000888, 1, 2, 22, 'SEM NEXO CAUSAL')", amb.Esquema)
    End Sub

    ''' <summary>Abre a tela dos motivos da reclamação como frmOrdemServico a abre (Show com dono).</summary>
    Private Function AbrirMotivos() As Form
        ' UsarEmpresa runs before the form is built; the tests call this helper from inside
        ' Executar.
        amb.UsarEmpresa()
        ' The protocol is passed as the text "2024000777" with sub 1, and the form opens showing
        ' the saved reason 1.
        Return Tela.Mostrar(New frmDanoEletricoMotivosIndeferimento("2024000777", 1))
    End Function

    ''' <summary>Clica no botão que abre a pesquisa e, nela, pesquisa o texto (Nothing: a que já abre pesquisada).</summary>
    Private Shared Function Pesquisar(frm As Form, botao As String, texto As String) As Form
        ' After the click the dialog is looked up by name among the open forms, and NotNull fails
        ' the test if the button did not open it.
        Tela.Campo(frm, botao).PerformClick()
        Dim pesquisa = Tela.Aberto("frmPesquisaSimples")
        Assert.NotNull(pesquisa)
        ' With Nothing, the dialog keeps the rows it opened with; otherwise the text goes into
        ' txtCriterios and btPesquisar runs the search.
        If texto IsNot Nothing Then
            Tela.Campo(pesquisa, "txtCriterios").Text = texto
            Tela.Campo(pesquisa, "btPesquisar").PerformClick()
        End If
        Return pesquisa
    End Function

    Private Shared Function Motivo(frm As Form) As String()
        ' The order is id, ANEEL id, description, matching arrays such as {"1", "11", "FORA DO
        ' PRAZO"}.
        Return {Tela.Campo(frm, "txtIdMotivoIndeferimento").Text, Tela.Campo(frm, "txtIdAneelMotivoIndeferimento").Text,
                Tela.Campo(frm, "txtDescricaoMotivoIndeferimento").Text}
    End Function

    <Fact>
    Public Sub PesquisaDevolveALinhaEscolhidaAoMetodoDaTela()
        PrepararReclamacao()
        Dim tela As New Tela
        tela.Executar(Sub()
                          Dim frm = AbrirMotivos()
                          ' Before any search, the form shows the reason saved for this complaint.
                          Assert.Equal({"1", "11", "FORA DO PRAZO"}, Motivo(frm))

                          ' O motivo escolhido entre os achados por parte da descrição volta a LocalizarMotivoIndeferimento.
                          Dim pesquisa = Pesquisar(frm, "btPesquisarMotivoIndeferimentor", "nexo")
                          Dim grade As DataGridView = Tela.Campo(pesquisa, "dtgResultado")
                          Assert.Equal({"Código", "Aneel", "Descricao"}, grade.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.HeaderText))
                          ' "nexo" matches reasons 2 and 3 by part of their description but not
                          ' reason 1 ("FORA DO PRAZO").
                          Assert.Equal({"SEM NEXO CAUSAL", "NEXO NAO COMPROVADO"}, grade.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(2).Value))
                          ' A row is chosen by setting CurrentCell and then pressing btSelecionar;
                          ' the dialog must close afterwards.
                          grade.CurrentCell = grade.Rows(1).Cells(0)
                          Tela.Campo(pesquisa, "btSelecionar").PerformClick()
                          Assert.Null(Tela.Aberto("frmPesquisaSimples"))
                          ' The fields now hold reason 3 with ANEEL 33, taken from the chosen row.
                          Assert.Equal({"3", "33", "NEXO NAO COMPROVADO"}, Motivo(frm))

                          ' A dos motivos gravados já abre pesquisada, só com os desta reclamação (p4), e devolve
                          ' protocolo e sub (p11 = 2) a Localizar, que relê o motivo gravado.
                          pesquisa = Pesquisar(frm, "btPesquisar", Nothing)
                          grade = Tela.Campo(pesquisa, "dtgResultado")
                          ' Only the link row of 2024000777/1 appears; the one for 2024000888 is
                          ' left out.
                          Assert.Equal(1, grade.RowCount)
                          ' The group box text carries the row count, in the singular for one row.
                          Assert.Equal("Resultado da Pesquisa (1 registro encontrado)", Tela.Campo(pesquisa, "gbxResultadoPesquisa").Text)
                          grade.CurrentCell = grade.Rows(0).Cells(0)
                          Tela.Campo(pesquisa, "btSelecionar").PerformClick()
                          ' The reread brings back reason 1, replacing the 3 shown earlier, since
                          ' that choice was never saved.
                          Assert.Equal({"1", "11", "FORA DO PRAZO"}, Motivo(frm))
                          frm.Close()
                      End Sub)
        Assert.Empty(tela.Mensagens)
    End Sub

    <Fact>
    Public Sub PesquisaSemResultadoAvisaENaoDevolveNada()
        PrepararReclamacao()
        Dim tela As New Tela
        tela.Executar(Sub()
                          Dim frm = AbrirMotivos()
                          ' O texto digitado vai como valor: o apóstrofo não quebra a consulta.
                          Dim pesquisa = Pesquisar(frm, "btPesquisarMotivoIndeferimentor", "d'água")
                          ' No reason contains "d'água", so the grid stays empty.
                          Assert.Equal(0, CType(Tela.Campo(pesquisa, "dtgResultado"), DataGridView).RowCount)
                          ' With zero rows the caption reads "Nenhum registro encontrado" instead
                          ' of a count.
                          Assert.Equal("Resultado da Pesquisa (Nenhum registro encontrado)", Tela.Campo(pesquisa, "gbxResultadoPesquisa").Text)
                          ' Pressing select with no row still closes the dialog and leaves the
                          ' three fields unchanged.
                          Tela.Campo(pesquisa, "btSelecionar").PerformClick()
                          Assert.Null(Tela.Aberto("frmPesquisaSimples"))
                          Assert.Equal({"1", "11", "FORA DO PRAZO"}, Motivo(frm))
                          frm.Close()
                      End Sub)
        Assert.Empty(tela.Mensagens)
    End Sub

    <Fact>
    Public Sub ResultadoMostraUmaAbaComAsLinhasDeCadaConsulta()
        PrepararReclamacao()
        ' NovoUsuario returns the login used below, and the expected user name is "USUARIO "
        ' followed by that login.
        Dim atendente = amb.NovoUsuario("x")
        ' The cancellation and the conclusion get the new user's id, looked up by login in
        ' selteza.usuarios, so the Usuário column can be checked.
        Ambiente.Sql("INSERT INTO `os_cancelamento` (`protocolo`, `sub_protocolo`, `data_hora`, `motivo`, `solicitante`, `id_usuario`) " &
                     "SELECT 2024000777, 1, '2024-05-03 08:00:00', 'DESISTIU DO PEDIDO', 'JOAO', `id` FROM `selteza`.`usuarios` WHERE `login` = '" & atendente & "';" &
                     "UPDATE `os_conclusao` SET `id_usuario` = (SELECT `id` FROM `selteza`.`usuarios` WHERE `login` = '" & atendente & "')", amb.Esquema)
        ' As consultas de frmOrdemServicoVisualizacao (btVerCancelamento, btVerConclusao).
        Dim cancelamento = "SELECT data_hora AS `Data`," & "motivo AS `Motivo`,solicitante AS `Solicitante`, (SELECT nome FROM selteza.usuarios WHERE selteza.usuarios.id=id_usuario) AS `Usuário`" &
                           "FROM os_cancelamento WHERE protocolo=2024000777 AND sub_protocolo=1"
        ' The subselect turns id_usuario into the user's name, and IF maps procedente 0 to 'Não',
        ' which matches the conclusion inserted with procedente 0.
        Dim conclusao = "SELECT data AS `Data`,historico AS `Histórico`, IF(procedente=1,'Sim','Não') as `Procedente`,(SELECT nome FROM selteza.usuarios WHERE selteza.usuarios.id=id_usuario) AS `Usuário`" &
                        "FROM os_conclusao WHERE id=2024000777 AND id_sub=1"
        Dim tela As New Tela
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          ' Tab names and queries are parallel arrays: the first tab runs the
                          ' first query and the second tab the second.
                          Dim frm As New Apoio.UI.frmResultado("Informações da OS", New String() {"Cancelamento", "Conclusão"},
                                                               New String() {cancelamento, conclusao}, 800, 600, FormWindowState.Normal)
                          Tela.Mostrar(frm)
                          ' DoEvents lets the form finish loading before its title and tabs are
                          ' read.
                          Application.DoEvents()
                          Assert.Equal("Informações da OS", frm.Text)
                          Dim abas As TabControl = Tela.Campo(frm, "tabResultado")
                          Assert.Equal({"Cancelamento", "Conclusão"}, abas.TabPages.Cast(Of TabPage).Select(Function(p) p.Text))
                          ' Each tab's first control is taken as its grid, and every row becomes
                          ' "Header=value" pairs joined by "|".
                          Dim linhas = abas.TabPages.Cast(Of TabPage).Select(
                              Function(p) CType(p.Controls(0), DataGridView).Rows.Cast(Of DataGridViewRow).Select(
                                  Function(r) String.Join("|", r.Cells.Cast(Of DataGridViewCell).Select(
                                      Function(c) CType(p.Controls(0), DataGridView).Columns(c.ColumnIndex).HeaderText & "=" & c.Value.ToString))).ToList()).ToList()
                          ' The expected date is built with DateTime.ToString, so it follows the
                          ' same current-culture format as the cell value.
                          Assert.Equal({"Data=" & New DateTime(2024, 5, 3, 8, 0, 0).ToString() & "|Motivo=DESISTIU DO PEDIDO|Solicitante=JOAO|Usuário=USUARIO " & atendente}, linhas(0))
                          Assert.Equal({"Data=" & New DateTime(2024, 5, 9, 16, 30, 0).ToString() & "|Histórico=SEM NEXO COM A REDE|Procedente=Não|Usuário=USUARIO " & atendente}, linhas(1))
                      End Sub)
        Assert.Empty(tela.Mensagens)
    End Sub

End Class
