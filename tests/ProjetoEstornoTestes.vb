Imports System.Reflection

''' <summary>
''' O controle de projetos (frmControleProjeto, a instância padrão que o menu abre) com a liberação de uma OS do projeto
''' (frmOrdemServicoProjetoLiberar), o estorno e a exclusão de OS (frmOrdensServicosEstorno), as OS de um protocolo com a
''' reimpressão do protocolo (frmRelOSAtendimentoComercial) e as unidades desligadas ainda com ramal
''' (frmRelUCDesligadaRamal), abertos como o menu principal os abre (Show com dono), sobre o consumidor 7701 e a unidade
''' 7702.
''' </summary>
<Collection("MelreLia")>
Public Class ProjetoEstornoTestes

    Private ReadOnly amb As Ambiente
    ''' <summary>
    ''' Comma-separated protocols used by this class. The constructor splices the list into IN (...)
    ''' clauses so that rows left in os, os_conclusao, os_historico and atendimento_comercial by an
    ''' earlier run are removed before new ones are seeded.
    ''' </summary>
    Private Const Protocolos As String = "2024770101, 2024770102, 2024770103, 2024770201, 2024770202, 2024770203, 2024770301, 2024770401"

    ''' <summary>
    ''' Runs before every test, because xUnit builds a new instance for each one. It resets the
    ''' project rows in the almox bank, the ramal rows in the medicao bank and the company rows
    ''' through amb.Valor. Each group deletes before it inserts, so reruns do not collide on the
    ''' fixed keys.
    ''' </summary>
    Public Sub New(amb As Ambiente)
        Me.amb = amb
        ' Projects 771, 772 and 773 hang on protocols 2024770101, 2024770102 and 2024770103 with
        ' statuses EX, PE and AP. Only 771 gets an observation, and the liberation test reads it
        ' back as the history line "PROJETISTA|REDE EXECUTADA".
        Ambiente.Sql("DELETE FROM `orcamento_projeto`; DELETE FROM `orcamento_proj_obs`;" &
                     "INSERT INTO `orcamento_projeto` (`id`, `protocolo`, `protocolo_sub`, `status`, `descricao`, `beneficiado`, `descricao_obra`) VALUES " &
                     "(771, 2024770101, 1, 'EX', 'REDE NOVA DA RUA', 'JOANA PROJETO', 'OBRA 771'), (772, 2024770102, 1, 'PE', 'POSTE NOVO', 'JOANA PROJETO', 'OBRA 772')," &
                     "(773, 2024770103, 1, 'AP', 'EXTENSAO', 'JOANA PROJETO', 'OBRA 773');" &
                     "INSERT INTO `orcamento_proj_obs` (`id_projeto`, `data`, `descricao_usuario`, `observacao`) VALUES (771, '2024-07-01 09:00:00', 'PROJETISTA', 'REDE EXECUTADA')", amb.Banco("almox"))
        ' Ramal 7730 starts as 'D' and 7731 as 'I'. The seeded exchange conclusion of 2024770201
        ' names 7731 as current and 7730 as previous, so the estorno test expects the two
        ' situations to come back swapped.
        Ambiente.Sql("DELETE FROM `ramal`; INSERT INTO `ramal` (`id`, `situacao`) VALUES (7730, 'D'), (7731, 'I')", amb.Banco("medicao"))
        ' Units 7703 to 7706 each cover one case of the disconnected-with-ramal report: 7703
        ' disconnected with ramal 7733, 7704 inactive with ramal 7734, 7705 disconnected with
        ' id_ramal 0, and 7706 disconnected today. Protocols 101 and 102 are sent to project, 103
        ' is only included, 201 is a concluded ramal exchange, 202 has subs 1 to 3 and 203 is a
        ' concluded transfer. Both configuration keys are deleted, so a test turns one on only by
        ' inserting it.
        amb.Valor("DELETE FROM `classificacao_comercial` WHERE `id` IN ('30.01', '30.01.01', '30.12.01', '30.12.04', '30.12.05');" &
                  "INSERT INTO `classificacao_comercial` (`id`, `descricao`, `prazo_urbano`, `prazo_rural`) VALUES ('30.01', 'LIGACAO NOVA', 5, 7), " &
                  "('30.01.01', 'VISTORIA', 3, 5), ('30.12.01', 'TRANSFERENCIA', 2, 2), ('30.12.04', 'RETIRADA DE RAMAL', 4, 6), ('30.12.05', 'TROCA DE RAMAL', 4, 6);" &
                  "DELETE FROM `consumidor` WHERE `id` = 7701; DELETE FROM `uc` WHERE `id` BETWEEN 7702 AND 7706;" &
                  "INSERT INTO `consumidor` (`id`, `nome`, `cpf_cnpj`) VALUES (7701, 'JOANA PROJETO', '555.666.777-88');" &
                  "INSERT INTO `uc` (`id`, `id_consumidor`, `nome`, `zlc`, `grupo`, `situacao`, `regiao`, `id_ramal`, `data_desligamento`) VALUES " &
                  "(7702, 7701, 'JOANA PROJETO', '01002007702', 'B', 'L', 'U', 7731, NULL), (7703, 7701, 'JOANA DESLIGADA', '01002007703', 'B', 'D', 'U', 7733, '2024-01-10'), " &
                  "(7704, 7701, 'JOANA INATIVA', '01002007704', 'B', 'I', 'U', 7734, '2024-01-10'), (7705, 7701, 'JOANA SEM RAMAL', '01002007705', 'B', 'D', 'U', 0, '2024-01-10'), " &
                  "(7706, 7701, 'JOANA RECENTE', '01002007706', 'B', 'D', 'U', 7736, CURDATE());" &
                  "DELETE FROM `os` WHERE `id` IN (" & Protocolos & ") OR `id_uc` BETWEEN 7702 AND 7706; DELETE FROM `os_conclusao` WHERE `id` IN (" & Protocolos & ");" &
                  "DELETE FROM `os_historico` WHERE `id_atendimento` IN (" & Protocolos & "); DELETE FROM `atendimento_comercial` WHERE `protocolo` IN (" & Protocolos & ");" &
                  "DELETE FROM `e_os`; DELETE FROM `e_os_conclusao`; DELETE FROM `motivo_estorno_exclusao`;" &
                  "DELETE FROM `configuracoes` WHERE `nome` IN ('atendimento.ImprimeProtocolo', 'atendimento.Projeto.LiberarProjeto');" &
                  "INSERT INTO `motivo_estorno_exclusao` (`id`, `descricao`) VALUES (1, 'LANCADO ERRADO');" &
                  "INSERT INTO `os` (`id`, `id_sub`, `id_sub_parent`, `data`, `id_consumidor`, `id_uc`, `id_reclamante`, `nome`, `id_class_comercial`, `descr_class_comercial`, `ti`, " &
                  "`status`, `status_sub`, `data_conclusao`, `uc_nova_ligacao`, `solicitante`) VALUES " &
                  "(2024770101, 1, NULL, '2024-06-20 10:00:00', 7701, 7702, 0, 'JOANA PROJETO', '30.01', 'LIGACAO NOVA', 'U', 'Em Projeto', NULL, NULL, 0, 'JOANA')," &
                  "(2024770102, 1, NULL, '2024-06-21 10:00:00', 7701, 7702, 0, 'JOANA PROJETO', '30.01', 'LIGACAO NOVA', 'U', 'Em Projeto', NULL, NULL, 0, 'JOANA')," &
                  "(2024770103, 1, NULL, '2024-06-22 10:00:00', 7701, 7702, 0, 'JOANA PROJETO', '30.01', 'LIGACAO NOVA', 'U', 'Incluída', NULL, NULL, 0, 'JOANA')," &
                  "(2024770201, 1, NULL, '2024-06-23 10:00:00', 7701, 7702, 0, 'JOANA PROJETO', '30.12.05', 'TROCA DE RAMAL', 'U', 'Concluída', 'Aprovada', '2024-06-25 10:00:00', 0, 'JOANA')," &
                  "(2024770202, 1, NULL, '2024-06-24 10:00:00', 7701, 7702, 0, 'JOANA PROJETO', '30.01', 'LIGACAO NOVA', 'U', 'Incluída', NULL, NULL, 0, 'JOANA')," &
                  "(2024770202, 2, 1, '2024-06-24 11:00:00', 7701, 7702, 0, 'JOANA PROJETO', '30.01.01', 'VISTORIA', 'U', 'Concluída', 'Aprovada', '2024-06-26 10:00:00', 0, 'JOANA')," &
                  "(2024770202, 3, 1, '2024-06-24 12:00:00', 7701, 7702, 0, 'JOANA PROJETO', '30.12.04', 'RETIRADA DE RAMAL', 'U', 'Incluída', NULL, NULL, 0, 'JOANA')," &
                  "(2024770203, 1, NULL, '2024-06-24 13:00:00', 7701, 7702, 0, 'JOANA PROJETO', '30.12.01', 'TRANSFERENCIA', 'U', 'Concluída', 'Aprovada', '2024-06-26 10:00:00', 0, 'JOANA');" &
                  "INSERT INTO `os_conclusao` (`id`, `id_sub`, `data`, `id_class_comercial`, `id_ramal`, `id_ramal_anterior`, `procedente`) VALUES " &
                  "(2024770201, 1, '2024-06-25 10:00:00', '30.12.05', 7731, 7730, 1)")
    End Sub

    '// o painel como o menu Controle de Projetos o abre (a instância padrão, Show com dono)
    Private Shared Function AbrirPainel() As Form
        ' Shows the default instance owned by a throwaway Form, in the way the menu opens it.
        Dim painel = Tela.Padrao("frmControleProjeto")
        painel.Show(New Form)
        Return painel
    End Function

    ''' <summary>
    ''' Keeps only rows whose Protocolo starts with 2024770, which ignores rows other classes leave
    ''' in the shared bank. It joins the asked columns with "|"; asking for Protocolo and Situação
    ''' on project 771 gives "2024770101|EX".
    ''' </summary>
    Private Shared Function Linhas(grade As DataGridView, ParamArray colunas() As String) As String()
        Return grade.Rows.Cast(Of DataGridViewRow).Where(Function(r) Convert.ToString(r.Cells("Protocolo").Value).StartsWith("2024770")) _
            .Select(Function(r) String.Join("|", colunas.Select(Function(c) Convert.ToString(r.Cells(c).Value)))).ToArray()
    End Function

    ''' <summary>
    ''' First throws when no row has the protocol. Setting CurrentCell and Selected makes the row
    ''' both current and selected before a button or a double-click acts on it.
    ''' </summary>
    Private Shared Sub Selecionar(grade As DataGridView, protocolo As Long)
        Dim linha = grade.Rows.Cast(Of DataGridViewRow).First(Function(r) Convert.ToInt64(r.Cells("Protocolo").Value) = protocolo)
        grade.CurrentCell = linha.Cells("Protocolo")
        linha.Selected = True
    End Sub

    <Fact>
    Public Sub PainelListaAsOSEnviadasParaProjetoEFiltraPelaSituacao()
        ' On opening, the grid holds only 101 and 102, the OS with status 'Em Projeto'. It leaves
        ' out 103 ('Incluída') even though project 773 exists. A search on one protocol narrows
        ' the list, and the situation filter then decides which projects appear.
        Dim tela As New Tela
        Dim enviadas As String() = Nothing, pesquisadas As String() = Nothing, todas As String() = Nothing, duas As String() = Nothing
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          Dim painel = AbrirPainel()
                          Dim grade As DataGridView = Tela.Campo(painel, "dtgResultado")
                          ' The ZLC column is expected formatted: the stored '01002007702' shows
                          ' as "010.02.007702".
                          enviadas = Linhas(grade, "Protocolo", "Sub", "Cód UC", "ZLC", "Sit.O.S.", "Cód.Proj.", "Descrição", "Situação")
                          Tela.Campo(painel, "txtCriterios").Text = "2024770102"
                          Tela.Clicar(painel, "btPesquisa")
                          pesquisadas = Linhas(grade, "Protocolo")
                          Tela.Campo(painel, "txtCriterios").Text = "2024770"
                          ' With the first filter item checked and the partial criterion
                          ' "2024770", the expected result holds all three projects (EX, PE and
                          ' AP).
                          CType(Tela.Campo(painel, "lvFiltro"), ListView).Items(0).Checked = True
                          Tela.Clicar(painel, "btPesquisa")
                          todas = Linhas(grade, "Protocolo", "Situação")
                          ' Duas situações marcadas trazem as OS de uma e de outra.
                          For Each item As ListViewItem In CType(Tela.Campo(painel, "lvFiltro"), ListView).Items
                              ' Assigning the comparison unchecks every other item, including the
                              ' first one checked above, so only the two named situations remain:
                              ' PE and AP, which is 102 and 103.
                              item.Checked = item.Text = "Aprovados" OrElse item.Text = "Pendentes"
                          Next
                          Tela.Clicar(painel, "btPesquisa")
                          duas = Linhas(grade, "Protocolo", "Situação")
                          painel.Close()
                      End Sub)
        ' No message box may appear on any of these searches.
        Assert.Empty(tela.Mensagens)
        Assert.Equal({"2024770101|1|7702|010.02.007702|Em Projeto|771|REDE NOVA DA RUA|EX", "2024770102|1|7702|010.02.007702|Em Projeto|772|POSTE NOVO|PE"}, enviadas.OrderBy(Function(l) l))
        Assert.Equal({"2024770102"}, pesquisadas)
        Assert.Equal({"2024770101|EX", "2024770102|PE", "2024770103|AP"}, todas.OrderBy(Function(l) l))
        Assert.Equal({"2024770102|PE", "2024770103|AP"}, duas.OrderBy(Function(l) l))
    End Sub

    '// roda a ação depois do Load da tela: o frmAguarde que o Load mostra deixa a Tela responder antes de ele terminar
    Private Shared Sub DepoisDoLoad(f As Form, acao As Action)
        ' Polls every 100 ms until txtProtocolo has text, which shows the Load has filled the
        ' form, and then runs acao. Each tick disposes its own timer before it re-enters, so only
        ' one timer waits at a time.
        If Tela.Texto(f, "txtProtocolo") = "" Then
            ' Num timer, que o DoEvents do Load não roda antes de ele voltar.
            Dim espera As New Timer With {.Interval = 100}
            ' A Windows Forms timer raises Tick from the message loop, so the check runs on the UI
            ' thread after the Load's DoEvents has returned control.
            AddHandler espera.Tick, Sub()
                                        espera.Dispose()
                                        DepoisDoLoad(f, acao)
                                    End Sub
            espera.Start()
        Else
            acao()
        End If
    End Sub

    <Fact>
    Public Sub LiberacaoDoProjetoDevolveAOSAbreAVistoriaEImprimeOProtocolo()
        ' Turns on protocol printing for this test only, since the constructor deletes the key.
        ' This is what produces the "Deseja imprimir?" prompt and the ProtocoloAtendimento.rpt
        ' report asserted below.
        amb.Valor("INSERT INTO `configuracoes` (`nome`, `valor`) VALUES ('atendimento.ImprimeProtocolo', 'S')")
        Dim tela As New Tela
        Dim confirmacoes As New List(Of String)
        Dim campos As String() = Nothing, historico As String = "", restantes As String() = Nothing, salvarPendente As Boolean = True
        ' The handler fires each time the liberation form opens, and it opens twice: for 101
        ' through the button and for 102 through the double-click. The protocol in the field tells
        ' the two openings apart.
        tela.AoAbrir("frmOrdemServicoProjetoLiberar", Sub(f) DepoisDoLoad(f, Sub()
                                                          If Tela.Texto(f, "txtProtocolo") = "2024770102" Then
                                                              ' Project 772 is PE, not EX. With LiberarProjeto
                                                              ' set, its Save button is expected to be disabled,
                                                              ' which the test asserts as false.
                                                              salvarPendente = Tela.Campo(f, "btSalvar").Enabled
                                                              Tela.Clicar(f, "btCancelar")
                                                              Return
                                                          End If
                                                          campos = {"txtProtocolo", "txtIdClassComercial", "txtNomeReclamante", "txtZLC", "txtCodigoProjeto", "txtBeneficiado", "txtDescricaoProjeto", "txtDescricaoObra"}.Select(Function(n) Tela.Texto(f, n)).ToArray()
                                                          Dim lv As ListView = Tela.Campo(f, "lvHistorico")
                                                          ' The first history item gives the user in its text
                                                          ' and the observation in SubItems(2).
                                                          historico = lv.Items(0).Text & "|" & lv.Items(0).SubItems(2).Text
                                                          ' Collects the confirmation texts into the list and
                                                          ' answers Yes, which accepts the "Deseja gerar uma
                                                          ' vistoria?" question.
                                                          Tela.ResponderSim(confirmacoes)
                                                          Tela.Clicar(f, "btSalvar")
                                                          Tela.Clicar(f, "btCancelar")
                                                      End Sub))
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          Dim painel = AbrirPainel()
                          Dim grade As DataGridView = Tela.Campo(painel, "dtgResultado")
                          Selecionar(grade, 2024770101)
                          ' After liberation, 101 leaves the panel and only 102 stays, because
                          ' closing the form makes the panel search again.
                          Tela.Clicar(painel, "btLiberarProjeto")
                          ' Ao fechar, a liberação pesquisa de novo no painel.
                          restantes = Linhas(grade, "Protocolo")
                          ' Com a liberação só de projeto executado, a de um projeto pendente não se salva (duplo clique).
                          amb.Valor("INSERT INTO `configuracoes` (`nome`, `valor`) VALUES ('atendimento.Projeto.LiberarProjeto', 'S')")
                          Selecionar(grade, 2024770102)
                          ' OnCellDoubleClick is protected, so reflection calls it with the
                          ' current cell's coordinates to raise CellDoubleClick as a user
                          ' double-click would.
                          GetType(DataGridView).GetMethod("OnCellDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance) _
                              .Invoke(grade, {New DataGridViewCellEventArgs(grade.CurrentCell.ColumnIndex, grade.CurrentCell.RowIndex)})
                          painel.Close()
                      End Sub)
        Assert.Equal({"Deseja gerar uma vistoria?" & vbNewLine & "Protocolo: 2024770101" & vbNewLine & "Serviço: 30.01 - LIGACAO NOVA"}, confirmacoes)
        Assert.Equal({"Nova vistoria solicitada com sucesso!" & vbNewLine & vbNewLine & "Deseja imprimir?", "Protocolo liberado do projeto com sucesso!"}, tela.Mensagens)
        Assert.Equal({"ProtocoloAtendimento.rpt"}, tela.Relatorios.Select(Function(r) r.Name))
        Assert.Equal({"2024770101", "30.01", "JOANA PROJETO", "010.02.007702", "771", "JOANA PROJETO", "REDE NOVA DA RUA", "OBRA 771"}, campos)
        Assert.Equal("PROJETISTA|REDE EXECUTADA", historico)
        Assert.Equal({"2024770102"}, restantes)
        Assert.False(salvarPendente)
        ' Sub 1 keeps LIGACAO NOVA and stays 'Incluída'. The new sub 2 is the inspection 30.01.01,
        ' pointing to parent 1.
        Assert.Equal("1" & vbTab & "30.01" & vbTab & "Incluída" & vbTab & "NULL" & vbTab & "NULL" & vbLf &
                     "2" & vbTab & "30.01.01" & vbTab & "Incluída" & vbTab & "NULL" & vbTab & "1",
                     amb.Valor("SELECT `id_sub`, `id_class_comercial`, `status`, `status_sub`, `id_sub_parent` FROM `os` WHERE `id` = 2024770101 ORDER BY `id_sub`"))
        ' Prazo 3 is the prazo_urbano seeded for 30.01.01; the OS has ti 'U', and the rural value
        ' would have been 5.
        Assert.Equal("7702" & vbTab & "7701" & vbTab & "U" & vbTab & "JOANA PROJETO" & vbTab & "SOLICITADO PELA LIBERAÇÃO DO PROJETO" & vbTab & "3" & vbTab & "VISTORIA PARA LIGACAO NOVA",
                     amb.Valor("SELECT `id_uc`, `id_consumidor`, `ti`, `nome`, `solicitante`, `prazo`, `historico` FROM `os` WHERE `id` = 2024770101 AND `id_sub` = 2"))
        ' The commercial attendance log gets one 'I' event and two 'F' events, all for 30.01.01
        ' with type 2, ordered by sub and time.
        Assert.Equal("30.01.01 I 2,30.01.01 F 2,30.01.01 F 2", amb.Valor("SELECT GROUP_CONCAT(`codigo_classificacao_comercial`, ' ', `evento`, ' ', `tipo_atendimento` ORDER BY `sub_protocolo`, `data_hora`) FROM `atendimento_comercial` WHERE `protocolo` = 2024770101"))
    End Sub

    '// a tela de estorno como o menu Auxiliares a abre, com o protocolo localizado e o motivo escolhido
    Private Function AbrirEstorno(protocolo As String) As Form
        ' Opens the estorno form and locates the protocol. It then picks the last motive, which
        ' the audit row asserted later shows to be the seeded motive 1, and fills the free-text
        ' reason.
        Dim frm = Tela.Mostrar(New frmOrdensServicosEstorno)
        Tela.Campo(frm, "txtProtocolo").Text = protocolo
        Tela.Clicar(frm, "btnLocalizar")
        CType(Tela.Campo(frm, "cmbMotivos"), ComboBox).SelectedIndex = CType(Tela.Campo(frm, "cmbMotivos"), ComboBox).Items.Count - 1
        Tela.Campo(frm, "txtMotivo").Text = "DIGITADO NA UC ERRADA"
        Return frm
    End Function

    <Fact>
    Public Sub EstornoDaTrocaDeRamalReabreAOSEDevolveORamalAnteriorAUnidade()
        ' Estorno of the concluded exchange 201 reopens the OS and removes its conclusion, copying
        ' the conclusion into e_os_conclusao as 'Estornado' with both motives. It gives unit 7702
        ' back ramal 7730 and swaps the situations of the two ramais.
        Dim tela As New Tela
        Dim campos As String() = Nothing
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          Dim frm = AbrirEstorno("2024770201")
                          campos = {"txtProtocoloSub", "txtIdClassComercial", "txtStatus", "txtStatusSub", "txtIdUc", "txtNomeUC", "txtZLC", "txtNomeConsumidor"}.Select(Function(n) Tela.Texto(frm, n)).ToArray()
                          Tela.Clicar(frm, "tsbEstornar")
                          ' Reaberta, a OS não se estorna de novo; e a transferência não se estorna.
                          Tela.Clicar(frm, "tsbEstornar")
                          frm.Close()
                          frm = AbrirEstorno("2024770203")
                          Tela.Clicar(frm, "tsbEstornar")
                          frm.Close()
                      End Sub)
        Assert.Equal({"Ordem de serviço estornada com sucesso!", "Não é possível estornar esta O.S. pois ela esta em aberta!", "Este tipo de protocolo não pode ser estornado!"}, tela.Mensagens)
        Assert.Equal({"1", "30.12.05", "Concluída", "Aprovada", "7702", "JOANA PROJETO", "010.02.007702", "JOANA PROJETO"}, campos)
        Assert.Equal("Incluída" & vbTab & "NULL" & vbTab & "NULL", amb.Valor("SELECT `status`, `status_sub`, `data_conclusao` FROM `os` WHERE `id` = 2024770201"))
        Assert.Equal("0", amb.Valor("SELECT COUNT(*) FROM `os_conclusao` WHERE `id` = 2024770201"))
        Assert.Equal("7731" & vbTab & "7730" & vbTab & "Estornado" & vbTab & "1" & vbTab & "LANCADO ERRADO" & vbTab & "DIGITADO NA UC ERRADA",
                     amb.Valor("SELECT `id_ramal`, `id_ramal_anterior`, `evento_auditoria`, `id_motivo_estorno_exclusao`, `ds_motivo_estorno_exclusao`, `ds_motivo_estorno_exclusao_outros` FROM `e_os_conclusao` WHERE `id` = 2024770201"))
        Assert.Equal("L" & vbTab & "7730", amb.Valor("SELECT `situacao`, `id_ramal` FROM `uc` WHERE `id` = 7702"))
        Assert.Equal("7730" & vbTab & "I" & vbLf & "7731" & vbTab & "D", Ambiente.Sql("SELECT `id`, `situacao` FROM `ramal` ORDER BY `id`", amb.Banco("medicao")))
        Assert.Equal("{2024770201-1} 30.12.05-TROCA DE RAMAL: O.S. ESTORNADA", amb.Valor("SELECT `historico` FROM `os_historico` WHERE `id_atendimento` = 2024770201"))
        Assert.Equal("Concluída", amb.Valor("SELECT `status` FROM `os` WHERE `id` = 2024770203"))
    End Sub

    <Fact>
    Public Sub EstornoAchaAOSQueOProgramaAbriuSemOSPrincipal()
        ' The OS is opened and concluded through classPrincipal, with no parent/sub structure. The
        ' estorno form must still locate it, show sub 1 and list no sub-orders.
        Dim tela As New Tela
        Dim campos As String() = Nothing, subOrdens As Integer = -1
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          ' Aberta e concluída pelas rotinas do programa.
                          Dim s = Modulos.classPrincipal.AbrirOS(2024770501, 7701, "30.12.04", "JOANA", "RETIRAR O RAMAL", 7702, "U")
                          Modulos.classPrincipal.ConcluirOS(2024770501, "Concluída", "Aprovada", s)
                          Dim frm = AbrirEstorno("2024770501")
                          campos = {"txtProtocoloSub", "txtIdClassComercial", "txtStatus", "txtStatusSub", "txtIdUc"}.Select(Function(n) Tela.Texto(frm, n)).ToArray()
                          subOrdens = CType(Tela.Campo(frm, "dwgOrdensServicos"), DataGridView).RowCount
                          Tela.Clicar(frm, "tsbEstornar")
                          frm.Close()
                      End Sub)
        Assert.Equal({"1", "30.12.04", "Concluída", "Aprovada", "7702"}, campos)
        Assert.Equal(0, subOrdens)
        Assert.Equal({"Ordem de serviço estornada com sucesso!"}, tela.Mensagens)
        Assert.Equal("Incluída" & vbTab & "NULL", amb.Valor("SELECT `status`, `status_sub` FROM `os` WHERE `id` = 2024770501"))
    End Sub

    <Fact>
    Public Sub ExclusaoApagaASubOSMaisNovaMasNaoAUltimaSubOS()
        ' The grid lists the subs newest first and leaves out sub 1: "3|30.12.04|Incluída" and
        ' then "2|30.01.01|Concluída".
        Dim tela As New Tela
        Dim subOrdens As String() = Nothing
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          Dim frm = AbrirEstorno("2024770202")
                          Dim grade As DataGridView = Tela.Campo(frm, "dwgOrdensServicos")
                          subOrdens = grade.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("Sub").Value & "|" & r.Cells("Classif.").Value & "|" & r.Cells("Estado").Value).Select(Function(x) CStr(x)).ToArray()
                          grade.Rows(0).Selected = True
                          ' The first delete removes sub 3 and writes an 'EXCLUÍDA' history line
                          ' for it.
                          Tela.Clicar(frm, "tsbExcluir")
                          ' After the first delete, row 0 is sub 2, as the final "1,2" shows.
                          ' Deleting it is refused because the principal OS must keep at least one
                          ' sub-order.
                          grade.Rows(0).Selected = True
                          Tela.Clicar(frm, "tsbExcluir")
                          frm.Close()
                      End Sub)
        Assert.Equal({"3|30.12.04|Incluída", "2|30.01.01|Concluída"}, subOrdens)
        Assert.Equal({"Ordem de serviço excluída com sucesso!",
                      "Não é possível excluir esta sub ordem de seviço pois é obrigatório que neste tipo de caso tenha ao menos uma sub ordem para ordem principal!"}, tela.Mensagens)
        Assert.Equal("1,2", amb.Valor("SELECT GROUP_CONCAT(`id_sub` ORDER BY `id_sub`) FROM `os` WHERE `id` = 2024770202"))
        Assert.Equal("{2024770202-3} 30.12.04-RETIRADA DE RAMAL: O.S. EXCLUÍDA", amb.Valor("SELECT `historico` FROM `os_historico` WHERE `id_atendimento` = 2024770202"))
    End Sub

    <Fact>
    Public Sub OSDoAtendimentoListaOsProtocolosComObservacaoEReimprimeOProtocolo()
        ' Seeds sub 1 as the 'I' event with an observation and sub 2 as the 'F' event with empty
        ' texts. Only the sub 1 line is expected in the grid.
        amb.Valor("INSERT INTO `atendimento_comercial` (`protocolo`, `sub_protocolo`, `codigo_classificacao_comercial`, `data_hora`, `evento`, `nome_uc`, `observacao`) VALUES " &
                  "(2024770301, 1, '30.01', '2024-07-02 10:00:00', 'I', 'JOANA PROJETO', 'PEDIU LIGACAO NOVA'), (2024770301, 2, '30.01', '2024-07-02 10:05:00', 'F', '', '')")
        Dim tela As New Tela
        Dim linhas As String() = Nothing
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          ' Como o item OS Atendimento Comercial (Protocolo) do menu Auxiliares.
                          Dim frm = Tela.Mostrar(New frmRelOSAtendimentoComercial)
                          Dim grade As DataGridView = Tela.Campo(frm, "dtgResultado")
                          ' This grid's column names are lowercase database names, unlike the
                          ' panel grid.
                          Dim minhas = grade.Rows.Cast(Of DataGridViewRow).Where(Function(r) Convert.ToString(r.Cells("protocolo").Value) = "2024770301").ToList()
                          linhas = minhas.Select(Function(r) CStr(r.Cells("sub_protocolo").Value & "|" & r.Cells("nome_uc").Value & "|" & r.Cells("observacao").Value)).ToArray()
                          grade.CurrentCell = minhas(0).Cells("protocolo")
                          minhas(0).Selected = True
                          ' The reflected double-click reprints the protocol of the selected row
                          ' as ProtocoloAtendimento.rpt. No message box appears.
                          GetType(DataGridView).GetMethod("OnCellDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance) _
                              .Invoke(grade, {New DataGridViewCellEventArgs(grade.CurrentCell.ColumnIndex, grade.CurrentCell.RowIndex)})
                          frm.Close()
                      End Sub)
        Assert.Empty(tela.Mensagens)
        Assert.Equal({"1|JOANA PROJETO|PEDIU LIGACAO NOVA"}, linhas)
        Dim rpt = Assert.Single(tela.Relatorios)
        Assert.Equal("ProtocoloAtendimento.rpt", rpt.Name)
        Dim r0 = rpt.Data.Tables(0).Rows(0)
        ' In the report's first data row, solicitante carries the seeded nome_uc and servico
        ' carries the classification code.
        Assert.Equal({"2024770301", "1", "30.01", "JOANA PROJETO", "PEDIU LIGACAO NOVA"}, {"protocolo", "sub_protocolo", "servico", "solicitante", "observacao"}.Select(Function(c) Convert.ToString(r0(c))))
    End Sub

    <Fact>
    Public Sub UCsDesligadasComRamalGeramARetiradaDeRamalDasQueNaoTem()
        ' Gives unit 7704 an open retirada OS already, so generation must not add a second one;
        ' the count stays 1.
        amb.Valor("INSERT INTO `os` (`id`, `id_sub`, `data`, `id_uc`, `id_class_comercial`, `status`) VALUES (2024770401, 1, '2024-02-01 10:00:00', 7704, '30.12.04', 'Incluída')")
        Dim tela As New Tela
        Dim confirmacoes As New List(Of String)
        Dim antes As String() = Nothing, depois As String() = Nothing
        ' Item text is the unit code padded to five digits, such as "07703". Filtering on "0770"
        ' keeps only this class's units.
        Dim minhas = Function(lv As ListView, f As Func(Of ListViewItem, String)) lv.Items.Cast(Of ListViewItem).Where(Function(i) i.Text.StartsWith("0770")).Select(f).ToArray()
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          ' Como o item UCs Desligadas com Ramal do menu Relatórios.
                          Dim frm = Tela.Mostrar(New frmRelUCDesligadaRamal)
                          Dim lv As ListView = Tela.Campo(frm, "lvResultado")
                          ' With 30 days, only 7703 and 7704 are expected. 7705 has id_ramal 0,
                          ' and 7706 was disconnected today, inside the 30 days.
                          Tela.Campo(frm, "txtDias").Text = "30"
                          Tela.Clicar(frm, "btPesquisar")
                          ' Captures unit, ramal (SubItems 4), situation (SubItems 7), checked
                          ' state, and whether SubItems(6) differs from "00000". That value is
                          ' True for 7704, which already has an OS, and that unit comes unchecked.
                          antes = minhas(lv, Function(i) i.Text & "|" & i.SubItems(4).Text & "|" & i.SubItems(7).Text & "|" & i.Checked & "|" & (i.SubItems(6).Text <> "00000"))
                          ' Só as unidades dos testes.
                          For Each i As ListViewItem In lv.Items
                              ' Unchecks every unit outside this class, so the confirmation counts
                              ' 1 UC and only 7703 gets an OS.
                              If Not i.Text.StartsWith("0770") Then i.Checked = False
                          Next
                          Tela.ResponderSim(confirmacoes)
                          Tela.Clicar(frm, "btGerarOS")
                          ' After generation, 7703 has an OS (no longer "00000") and is unchecked,
                          ' like 7704.
                          depois = minhas(lv, Function(i) i.Text & "|" & i.Checked & "|" & (i.SubItems(6).Text <> "00000"))
                          frm.Close()
                      End Sub)
        Assert.Equal({"Deseja gerar OS 30.12.04 - Retirada de Ramal para todos as 1 UCs selecionadas?"}, confirmacoes)
        Assert.Equal({"OS de Retirada de Ramal gerada(s) com sucesso."}, tela.Mensagens)
        Assert.Equal({"07703|7733|D|True|False", "07704|7734|I|False|True"}, antes.OrderBy(Function(l) l))
        Assert.Equal({"07703|False|True", "07704|False|True"}, depois.OrderBy(Function(l) l))
        Assert.Equal("30.12.04" & vbTab & "RETIRADA DE RAMAL" & vbTab & "7701" & vbTab & "JOANA DESLIGADA" & vbTab & "RETIRADA DE RAMAL GERADA PELO SISTEMA" & vbTab & "Incluída",
                     amb.Valor("SELECT `id_class_comercial`, `descr_class_comercial`, `id_consumidor`, `nome`, `historico`, `status` FROM `os` WHERE `id_uc` = 7703"))
        Assert.Equal("1", amb.Valor("SELECT COUNT(*) FROM `os` WHERE `id_uc` = 7704"))
    End Sub

End Class
