Imports System.Reflection
Imports CrystalDecisions.CrystalReports.Engine
Imports Modulos

''' <summary>
''' A solicitação de medidores para as OS que esperam um (frmSolicitacaoMedidor, do menu Ferramentas), o laudo de aferição
''' do medidor e o ofício dele (frmAfericaoMedidor, do menu da lista de OS) e a transferência das unidades e dos
''' consumidores de um logradouro para outro (frmFerramentasTransferenciaEndereco, do menu Cadastro), abertos como o
''' programa os abre (New e Show com dono), sobre linhas dos testes.
''' </summary>
<Collection("MelreLia")>
Public Class MedicaoTestes

    ''' <summary>
    ''' Tests for the meter request screen, the meter aferição laudo with its ofício and the meter
    ''' swap it can open, and the transfer of units and people from one street to another. Each test
    ''' first deletes and seeds its own rows, then opens the form through Abrir, which selects the
    ''' test company before showing it. Controls are driven through Tela, and private members that a
    ''' search would normally call back are invoked with CallByName. Checks use the collected
    ''' tela.Mensagens and rows read with amb.Valor, where several rows come back joined by line
    ''' feeds. OSDeAfericao seeds the data shared by both aferição tests.
    ''' </summary>
    Private ReadOnly amb As Ambiente

    Public Sub New(amb As Ambiente)
        Me.amb = amb
    End Sub

    ''' <summary>
    ''' Generic, so callers keep the concrete form type and can call its own members without a cast.
    ''' </summary>
    Private Function Abrir(Of T As Form)(frm As T) As T
        amb.UsarEmpresa()
        Return Tela.Mostrar(frm)
    End Function

    '// Os itens da lista, cada um com as colunas pedidas separadas por "|".
    Private Shared Function Itens(lista As Object, ParamArray colunas() As Integer) As String()
        ' SubItems(0) is the item's own text. For example, columns 1, 2, 9 of a request give
        ' "000047|20240303000006-1|M".
        Return CType(lista, ListView).Items.Cast(Of ListViewItem).Select(Function(i) String.Join("|", colunas.Select(Function(c) i.SubItems(c).Text))).ToArray()
    End Function

    <Fact>
    Public Sub SolicitacaoDeMedidoresGravaUmPedidoPorOSMarcadaEOExcluiAoDuploClique()
        ' Only two OS qualify. OS 000042 is an open ligação nova (30.01) and OS 000043 an open
        ' troca (30.10). Others are left out for being concluded, cancelled, of class 20.01, or
        ' already in solicitacao_medidor (47). For unit 81 the new-connection phase (MONOFASICO)
        ' is used instead of the unit's BIFASICO.
        Ambiente.Sql("DELETE FROM `os`; DELETE FROM `uc`; DELETE FROM `uc_nova_ligacao`; DELETE FROM `solicitacao_medidor`;" &
                     "INSERT INTO `uc_nova_ligacao` (`id`, `tipo_fase`) VALUES (81, 'MONOFASICO');" &
                     "INSERT INTO `uc` (`id`, `tipo_fase`) VALUES (81, 'BIFASICO'), (82, 'trifasico');" &
                     "INSERT INTO `os` (`id`, `id_sub`, `sequencia_os`, `id_class_comercial`, `descr_class_comercial`, `data`, `solicitante`, `id_uc`, `data_conclusao`, `data_cancelamento`) VALUES " &
                     "(20240303000001, 1, 42, '30.01', 'LIGACAO NOVA', '2024-03-04 10:00:00', 'ANA', 81, NULL, NULL), " &
                     "(20240303000002, 2, 43, '30.10', 'TROCA DE MEDIDOR', '2024-03-05 11:00:00', 'BIA', 82, NULL, NULL), " &
                     "(20240303000003, 1, 44, '30.10', 'TROCA DE MEDIDOR', '2024-03-05 11:00:00', 'CAIO', 82, '2024-03-06 10:00:00', NULL), " &
                     "(20240303000004, 1, 45, '30.01', 'LIGACAO NOVA', '2024-03-05 11:00:00', 'DANI', 81, NULL, '2024-03-06 10:00:00'), " &
                     "(20240303000005, 1, 46, '20.01', 'FATURA ALTA', '2024-03-05 11:00:00', 'EVA', 82, NULL, NULL), " &
                     "(20240303000006, 1, 47, '30.01', 'LIGACAO NOVA', '2024-03-05 11:00:00', 'FABIO', 81, NULL, NULL);" &
                     "INSERT INTO `solicitacao_medidor` (`id`, `sequencia_os`, `protocolo`, `sub_protocolo`, `id_class_comercial`, `solicitante`, `data_solicitacao_medidor`, `numero_medidor`, `fase_medidor`) VALUES " &
                     "(900, 47, 20240303000006, 1, '30.01', 'FABIO', '2024-03-01 08:00:00', 'MED-47', 'M')", amb.Esquema)
        Dim tela As New Tela
        Dim ordens As String() = Nothing
        Dim depois As String() = Nothing
        Dim pedidos As String() = Nothing
        Dim devolvida As String() = Nothing
        tela.Executar(Sub()
                          Dim frm = Abrir(New frmSolicitacaoMedidor)
                          Dim lista As ListView = Tela.Campo(frm, "lvOrdensServico")
                          ordens = Itens(lista, 0, 1, 2, 3, 4, 5, 6)
                          ' Nenhuma marcada.
                          Tela.Clicar(frm, "btSolicitar")
                          For Each item As ListViewItem In lista.Items
                              item.Checked = True
                          Next
                          ' After checking every OS and requesting, the OS list empties. The
                          ' request list then holds the two new requests plus the existing one for
                          ' 47.
                          Tela.Clicar(frm, "btSolicitar")
                          depois = Itens(lista, 1)
                          Dim solicitados As ListView = Tela.Campo(frm, "lvMedidoresSolicitados")
                          pedidos = Itens(solicitados, 1, 2, 9)

                          ' Na aba dos pedidos, o duplo clique no pedido o exclui, e a OS volta à lista.
                          CType(Tela.Campo(frm, "TabControl1"), TabControl).SelectedTab = Tela.Campo(frm, "TabPage2")
                          ' OnDoubleClick is protected on Control, so it is called by reflection
                          ' to raise the DoubleClick handler on the selected request for 000043.
                          solicitados.Items.Cast(Of ListViewItem).Single(Function(i) i.SubItems(1).Text = "000043").Selected = True
                          GetType(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(solicitados, {EventArgs.Empty})
                          ' The deleted request's OS (protocol 20240303000002-2) returns to the OS
                          ' list, leaving requests 000042 and 000047.
                          devolvida = Itens(lista, 1).Concat(Itens(solicitados, 1)).ToArray()
                      End Sub)
        ' Só as OS de ligação nova e troca de medidor abertas e sem pedido; a fase da unidade nova numa ligação nova.
        Assert.Equal({"000042|20240303000001-1|30.01|LIGACAO NOVA|04/03/2024|ANA|Monofásico", "000043|20240303000002-2|30.10|TROCA DE MEDIDOR|05/03/2024|BIA|Trifásico"}, ordens)
        Assert.Equal({"Pelo menos uma ordem de serviço deve ser selecionada!", "Medidores solicitados com sucesso!"}, tela.Mensagens)
        Assert.Empty(depois)
        Assert.Equal(3, pedidos.Length)
        Assert.Equal("000047|20240303000006-1|M", pedidos(2))
        Assert.Equal({"20240303000002-2", "000042", "000047"}, devolvida)
        ' The row for 43 is gone. The row for 42 keeps its class description and was dated within
        ' the last hour (1). The seeded row for 47 has no description, which IFNULL turns into an
        ' empty field, and its old date gives 0.
        Assert.Equal("42 20240303000001 1 30.01 LIGACAO NOVA ANA M 1" & vbLf & "47 20240303000006 1 30.01  FABIO M 0",
                     amb.Valor("SELECT CONCAT_WS(' ', `sequencia_os`, `protocolo`, `sub_protocolo`, `id_class_comercial`, IFNULL(`descr_class_comercial`, ''), `solicitante`, `fase_medidor`, " &
                               "`data_solicitacao_medidor` > NOW() - INTERVAL 1 HOUR) FROM `solicitacao_medidor` ORDER BY `sequencia_os`"))
    End Sub

    '// A OS de aferição 20240304000001-1 da unidade 91 (medidor 9201), o colaborador 7, o fornecedor 9631 e um motivo.
    Private Sub OSDeAfericao()
        ' The colaborador, the fornecedor and the meter go into the vehicle, almoxarifado and
        ' medição databases, which the aferição screen reads for names and the meter number.
        Ambiente.Sql("INSERT INTO `colaborador` (`id`, `nome`) VALUES (7, 'JOAO TECNICO')", amb.Integracao("veiculos"))
        Ambiente.Sql("INSERT INTO `fornecedor` (`id`, `nome`) VALUES (9631, 'LABORATORIO DE METROLOGIA')", amb.Integracao("almox"))
        Ambiente.Sql("INSERT INTO `medidor` (`id`, `numero`) VALUES (9201, 'MED-9201')", amb.Integracao("medicao"))
        ' The OS carries the consumer 92, ti, phase, histórico and motivo that the comunicação and
        ' the troca OS copy.
        Ambiente.Sql("DELETE FROM `os`; DELETE FROM `uc`; DELETE FROM `comunicacao`; DELETE FROM `afericao_medidor_laudo`; DELETE FROM `os_historico`; DELETE FROM `medidor_motivo`;" &
                     "INSERT INTO `medidor_motivo` (`id`, `descricao`, `tipo`) VALUES (12, 'VISOR APAGADO', 'Aferição');" &
                     "INSERT INTO `uc` (`id`, `nome`, `endereco`, `id_medidor`) VALUES (91, 'RITA', 'RUA DO MEDIDOR', 9201);" &
                     "INSERT INTO `os` (`id`, `id_sub`, `id_class_comercial`, `descr_class_comercial`, `data`, `solicitante`, `id_uc`, `id_consumidor`, `nome`, `ti`, `tipo_fase`, `historico`, `descricao_motivo`) VALUES " &
                     "(20240304000001, 1, '30.07', 'AFERICAO DE MEDIDOR', '2024-03-04 10:00:00', 'RITA', 91, 92, 'RITA', 'U', 'M', 'MEDIDOR GIRANDO RAPIDO', 'CONTA ALTA')", amb.Esquema)
    End Sub

    <Fact>
    Public Sub AfericaoGravaOLaudoEAComunicacaoDeRetornoEImprimeOOficio()
        OSDeAfericao()
        ' The laudo records this user id in id_usuario.
        classPrincipal.usuario.id = 5
        Dim tela As New Tela
        Dim cabecalho As String = ""
        Dim aberta As Boolean = True
        Dim oficio As ReportDocument = Nothing
        tela.Executar(Sub()
                          ' Como o menu Aferição de Medidor da lista de OS: o protocolo e o sub da linha.
                          Dim frm = Abrir(New frmAfericaoMedidor(20240304000001, 1))
                          cabecalho = Tela.Texto(frm, "txtProtocolo", "txtCodigoComercial", "txtCodigoUC", "txtDescricaoUC", "txtCodigoMedidor", "txtNumeroMedidor")
                          ' Saving an empty laudo lists the missing fields and writes nothing.
                          Tela.Clicar(frm, "btSalvar")

                          CType(Tela.Campo(frm, "cmbResponsavel"), ComboBox).SelectedIndex = 0
                          CType(Tela.Campo(frm, "cmbEstadoPadrao"), ComboBox).SelectedIndex = 0
                          ' Index 1 of the tipo combo is stored as 'F' and index 0 as 'L'. Index 0
                          ' of estado padrão is stored as 'P'.
                          CType(Tela.Campo(frm, "cmbTipoAfericao"), ComboBox).SelectedIndex = 1
                          ' O fornecedor que a pesquisa devolve.
                          CallByName(frm, "LocalizarFornecedor", CallType.Method, 9631.0)
                          Tela.Campo(frm, "txtLacreRemovido").Text = "L-123"
                          Tela.Campo(frm, "txtDetalheLaudo").Text = "MEDIDOR FORA DA MARGEM"
                          CType(Tela.Campo(frm, "chkMedidorDefeito"), CheckBox).Checked = True
                          ' With a defect marked, the first procedência motive is stored as
                          ' "MEDIÇÃO A MAIOR", and procedente becomes 1.
                          CType(Tela.Campo(frm, "cmbMotivoProcedencia"), ComboBox).SelectedIndex = 0
                          Dim retorno As DateTimePicker = Tela.Campo(frm, "dtpDataRetorno")
                          ' The date is only saved when the picker is checked. A return date is
                          ' what makes the save write the retorno comunicação.
                          retorno.Checked = True
                          retorno.Value = New Date(2024, 3, 20, 15, 0, 0)
                          Tela.Clicar(frm, "btSalvar")
                          ' A successful save closes or hides the form, so Visible is False.
                          aberta = frm.Visible

                          ' O ofício, da tela aberta de novo para a OS.
                          Dim outra = Abrir(New frmAfericaoMedidor(20240304000001, 1))
                          Tela.Clicar(outra, "btImprimir")
                          ' Only one visible report window is expected, and its report document is
                          ' kept to check the ofício's data.
                          Dim janela = Application.OpenForms.OfType(Of Apoio.UI.frmRelatorio)().Single(Function(f) f.Visible)
                          oficio = janela.cryRpt
                          janela.Close()
                      End Sub)
        Assert.Equal("20240304000001|30.07|91|RITA|9201|MED-9201", cabecalho)
        Assert.Equal(2, tela.Mensagens.Count)
        Assert.StartsWith("Preencha o(s) campo(s) a seguir:", tela.Mensagens(0))
        Assert.Equal("Aferição gravada com sucesso.", tela.Mensagens(1))
        Assert.False(aberta)
        Dim laudo = amb.Valor("SELECT CONCAT_WS('|', `id`, `protocolo`, `sub_protocolo`, `id_colaborador_retirada`, `colaborador_retirada`, `lacre_removido`, `tipo_afericao`, `estado_padrao`, " &
                              "`id_fornecedor`, `descricao_fornecedor`, `data_retorno`, `procedente`, `medidor_defeito`, `medidor_substituido`, `motivo_procedencia`, `descricao`, `id_usuario`) FROM `afericao_medidor_laudo`")
        ' The laudo id is generated, so it is taken from the row itself and then used to check
        ' both the laudo and the comunicação's id_origem.
        Dim id = laudo.Split("|"c)(0)
        Assert.Equal(id & "|20240304000001|1|7|JOAO TECNICO|L-123|F|P|9631|LABORATORIO DE METROLOGIA|2024-03-20 15:00:00|1|1|0|MEDIÇÃO A MAIOR|MEDIDOR FORA DA MARGEM|5", laudo)
        ' A comunicação de retorno, com a OS e o colaborador, ligada ao laudo.
        Assert.Equal("20240304000001|1|" & id & "|RETORNO_AFERICAO|91|RITA|7|JOAO TECNICO|30.07|CONTA ALTA|MEDIDOR GIRANDO RAPIDO|2024-03-04 10:00:00",
                     amb.Valor("SELECT CONCAT_WS('|', `protocolo`, `protocolo_sub`, `id_origem`, `tipo_origem`, `id_uc`, `nome_uc`, `id_colaborador`, `nome_colaborador`, `id_class_comercial`, " &
                               "`descricao_motivo`, `historico`, `data_solicitacao`) FROM `comunicacao`"))
        ' The OS history line names the new comunicação by a five-digit number.
        Assert.Matches("^\{20240304000001-1\} 30\.07-AFERICAO DE MEDIDOR: Comunicação de Retorno de Aferição \d{5} incluída\.$", amb.Valor("SELECT `historico` FROM `os_historico`"))
        Assert.Equal("OficioAfericaoMedidor.rpt", oficio.Name)
        ' The ofício has exactly one data row, joining the laudo description with the unit's
        ' address and the meter number.
        Assert.Equal("MEDIDOR FORA DA MARGEM|RUA DO MEDIDOR|MED-9201",
                     String.Join("|", {"descricao", "endereco", "numero_medidor"}.Select(Function(c) oficio.Data.Tables(0).Rows.Cast(Of DataRow).Single()(c).ToString)))
    End Sub

    <Fact>
    Public Sub AfericaoComMedidorSubstituidoPedeOMotivoEAbreATrocaUmaSoVez()
        OSDeAfericao()
        ' Class 30.10 with prazo_urbano 7 is what the troca OS takes its description and deadline
        ' from.
        Ambiente.Sql("DELETE FROM `atendimento_comercial`; DELETE FROM `os_agenda`; DELETE FROM `classificacao_comercial` WHERE `id` = '30.10';" &
                     "INSERT INTO `classificacao_comercial` (`id`, `descricao`, `prazo_urbano`) VALUES ('30.10', 'TROCA DE MEDIDOR', 7)", amb.Esquema)
        Dim tela As New Tela
        Dim relido As String = ""
        tela.Executar(Sub()
                          Dim frm = Abrir(New frmAfericaoMedidor(20240304000001, 1))
                          CType(Tela.Campo(frm, "cmbResponsavel"), ComboBox).SelectedIndex = 0
                          CType(Tela.Campo(frm, "cmbEstadoPadrao"), ComboBox).SelectedIndex = 0
                          CType(Tela.Campo(frm, "cmbTipoAfericao"), ComboBox).SelectedIndex = 0
                          ' O medidor ainda não voltou da aferição: sem a data de retorno, sem comunicação.
                          CType(Tela.Campo(frm, "dtpDataRetorno"), DateTimePicker).Checked = False
                          CType(Tela.Campo(frm, "chkMedidorSubstituido"), CheckBox).Checked = True
                          ' Substituído o medidor, o motivo é exigido.
                          Tela.Clicar(frm, "btSalvar")
                          CType(Tela.Campo(frm, "cmbMotivo"), ComboBox).SelectedIndex = 0
                          Dim agenda As DateTimePicker = Tela.Campo(frm, "dtpDataAgendamentoInstalacao")
                          agenda.Checked = True
                          agenda.Value = New Date(2024, 3, 25, 9, 0, 0)
                          ' The scheduling date goes into the laudo, into os_agenda for the new
                          ' sub, into data_agendamento of the aferição OS and into its history.
                          Tela.Clicar(frm, "btSalvar")

                          ' O laudo escolhido na pesquisa volta à tela; gravado de novo, não abre outra troca.
                          Dim outra = Abrir(New frmAfericaoMedidor(20240304000001, 1))
                          ' Localizar reloads a saved laudo by id, as when the search returns it.
                          ' The combos are then refilled with the code-and-name texts.
                          CallByName(outra, "Localizar", CallType.Method, CDbl(amb.Valor("SELECT `id` FROM `afericao_medidor_laudo`")))
                          relido = Tela.Texto(outra, "cmbResponsavel", "cmbTipoAfericao", "cmbEstadoPadrao", "cmbMotivo", "txtProtocolo")
                          ' Saving the reloaded laudo succeeds again. The single-row results for
                          ' the 30.10 OS and for atendimento_comercial show no second swap was
                          ' opened.
                          Tela.Clicar(outra, "btSalvar")
                      End Sub)
        Assert.Equal(3, tela.Mensagens.Count)
        Assert.StartsWith("Preencha o(s) campo(s) a seguir:", tela.Mensagens(0))
        Assert.Equal({"Aferição gravada com sucesso.", "Aferição gravada com sucesso."}, tela.Mensagens.Skip(1))
        Assert.Equal("07 - JOAO TECNICO|LOCAL|PRÓPRIO|012 - VISOR APAGADO|20240304000001", relido)
        Assert.Equal("L|1|012 - VISOR APAGADO|2024-03-25 09:00:00", amb.Valor("SELECT CONCAT_WS('|', `tipo_afericao`, `medidor_substituido`, `motivo_substituicao`, `data_agendamento_instalacao`) FROM `afericao_medidor_laudo`"))
        ' A troca de medidor no protocolo, com o motivo e a unidade da aferição, e o agendamento da instalação.
        Assert.Equal("2|TROCA DE MEDIDOR|91|92|RITA|U|M|12|VISOR APAGADO|7|Incluída",
                     amb.Valor("SELECT CONCAT_WS('|', `id_sub`, `descr_class_comercial`, `id_uc`, `id_consumidor`, `solicitante`, `ti`, `tipo_fase`, `id_motivo`, `descricao_motivo`, `prazo`, `status`) " &
                               "FROM `os` WHERE `id` = 20240304000001 AND `id_class_comercial` = '30.10'"))
        Assert.Equal("30.10 F 1", amb.Valor("SELECT CONCAT_WS(' ', `codigo_classificacao_comercial`, `evento`, `sub_protocolo`) FROM `atendimento_comercial`"))
        Assert.Equal("2 2024-03-25 09:00:00", amb.Valor("SELECT CONCAT_WS(' ', `sub_protocolo`, `data_hora`) FROM `os_agenda`"))
        Assert.Equal("0", amb.Valor("SELECT COUNT(*) FROM `comunicacao`"))
        Assert.Equal("2024-03-25 09:00:00", amb.Valor("SELECT `data_agendamento` FROM `os` WHERE `id` = 20240304000001 AND `id_sub` = 1"))
        Assert.Equal("{20240304000001-1} 30.07-AFERICAO DE MEDIDOR: MEDIDOR SUBSTITUÍDO" & vbLf &
                     "{20240304000001-1} 30.07-AFERICAO DE MEDIDOR: SERVIÇO AGENDADO PARA O DIA 25/03/2024 ÀS 09:00:00",
                     amb.Valor("SELECT `historico` FROM `os_historico` ORDER BY `id`"))
    End Sub

    <Fact>
    Public Sub TransferenciaDeLogradouroMudaOsMarcadosParaODestinoEConfereOsCampos()
        ' Street 11 is the origin and street 12 the destination. LUCIA bills and receives at 11,
        ' MARCOS only bills there (entrega 0), NINA is a new connection, and OTAVIO and PAULA are
        ' a consumer and a reclamante on 11.
        Ambiente.Sql("DELETE FROM `logra_rua`; DELETE FROM `uc`; DELETE FROM `uc_nova_ligacao`; DELETE FROM `consumidor`; DELETE FROM `reclamante`;" &
                     "INSERT INTO `logra_rua` (`id`, `descricao`, `descricao_bairro`, `descricao_distrito`, `descricao_municipio`, `descricao_uf`, `cep`) VALUES " &
                     "(11, 'RUA DAS FLORES', 'CENTRO', 'SEDE', 'CIDADE', 'SP', '13000-000'), (12, 'AVENIDA BRASIL', 'JARDIM', 'SEDE', 'CIDADE NOVA', 'MG', '13000-100');" &
                     "INSERT INTO `uc` (`id`, `zlc`, `nome`, `id_endereco`, `endereco`, `id_endereco_entrega`, `endereco_entrega`) VALUES " &
                     "(801, '00101000801', 'LUCIA', 11, 'RUA DAS FLORES', 11, 'RUA DAS FLORES'), (802, '00101000802', 'MARCOS', 11, 'RUA DAS FLORES', 0, 'OUTRA');" &
                     "INSERT INTO `uc_nova_ligacao` (`id`, `zlc`, `nome`, `id_endereco`, `endereco`) VALUES (803, '00101000803', 'NINA', 11, 'RUA DAS FLORES');" &
                     "INSERT INTO `consumidor` (`id`, `nome`, `id_endereco`, `endereco`) VALUES (804, 'OTAVIO', 11, 'RUA DAS FLORES');" &
                     "INSERT INTO `reclamante` (`id`, `nome`, `id_endereco`, `endereco`) VALUES (805, 'PAULA', 11, 'RUA DAS FLORES')", amb.Esquema)
        Dim tela As New Tela
        Dim confirmacao As New List(Of String)
        Dim unidades As String() = Nothing
        Dim pessoas As String() = Nothing
        Dim limpa As String = ""
        tela.Executar(Sub()
                          Dim frm = Abrir(New frmFerramentasTransferenciaEndereco)
                          ' The checks run in order: no origin, then no destination, then
                          ' destination equal to origin, each producing its own message.
                          Tela.Clicar(frm, "btTransferir")
                          ' Como a pesquisa devolve o endereço escolhido.
                          CallByName(frm, "LocalizarEndereco", CallType.Method, 11, "Origem", False)
                          Tela.Clicar(frm, "btTransferir")
                          CallByName(frm, "LocalizarEndereco", CallType.Method, 11, "Destino", False)
                          Tela.Clicar(frm, "btTransferir")
                          CallByName(frm, "LocalizarEndereco", CallType.Method, 12, "Destino", False)
                          Dim lista As ListView = Tela.Campo(frm, "ListView1")
                          Dim lista2 As ListView = Tela.Campo(frm, "ListView2")
                          ' LUCIA appears twice because both her billing and delivery addresses
                          ' are 11. The zlc is shown grouped as 001.01.000801.
                          unidades = Itens(lista, 0, 1, 2, 4)
                          pessoas = Itens(lista2, 0, 1, 2)
                          ' Every check is cleared so the next click shows the "Selecione pelo
                          ' menos" message.
                          For Each item As ListViewItem In lista.Items.Cast(Of ListViewItem).Concat(lista2.Items.Cast(Of ListViewItem))
                              item.Checked = False
                          Next
                          Tela.Clicar(frm, "btTransferir")

                          ' Marcados a entrega de LUCIA, o faturamento de MARCOS e da unidade nova, e o reclamante.
                          lista.Items(1).Checked = True
                          lista.Items(2).Checked = True
                          lista.Items(3).Checked = True
                          lista2.Items(1).Checked = True
                          ' ResponderSim answers yes to the confirmation and records its text;
                          ' Assert.Single proves it is asked once.
                          Tela.ResponderSim(confirmacao)
                          Tela.Clicar(frm, "btTransferir")
                          ' After the transfer both address codes are cleared, so the joined text
                          ' is just the separator.
                          limpa = Tela.Texto(frm, "txtCodigoEnderecoOrigem", "txtCodigoEnderecoDestino")
                      End Sub)
        Assert.Equal({"801|001.01.000801|LUCIA|Faturamento", "801|001.01.000801|LUCIA|Entrega", "802|001.01.000802|MARCOS|Faturamento", "803|001.01.000803|NINA|Faturamento"}, unidades)
        Assert.Equal({"804|OTAVIO|consumidor", "805|PAULA|reclamante"}, pessoas)
        Assert.Equal({"Informe o endereço de origem!", "Informe o endereço de destino!", "O endereço de destino não pode ser igual ao endereço de origem!",
                      "Selecione pelo menos uma unidade consumidora ou um consumidor!", "Transferência concluída!"}, tela.Mensagens)
        Assert.Single(confirmacao)
        Assert.Equal("|", limpa)
        Dim colunas = "CONCAT_WS('|', `id`, IFNULL(`id_endereco`, ''), IFNULL(`endereco`, ''), IFNULL(`id_endereco_entrega`, ''), IFNULL(`endereco_entrega`, ''), " &
                      "IFNULL(`cep_entrega`, ''), IFNULL(`cidade_entrega`, ''), IFNULL(`uf_entrega`, ''))"
        ' Only the checked address of each unit moves. LUCIA's delivery takes street 12's CEP,
        ' municipality and UF, MARCOS's billing moves while his delivery stays put, and NINA's
        ' billing moves.
        Assert.Equal("801|11|RUA DAS FLORES|12|AVENIDA BRASIL|13000-100|CIDADE NOVA|MG" & vbLf & "802|12|AVENIDA BRASIL|0|OUTRA|||" & vbLf & "803|12|AVENIDA BRASIL|||||",
                     amb.Valor("SELECT " & colunas & " FROM `uc` UNION ALL SELECT " & colunas & " FROM `uc_nova_ligacao` ORDER BY 1"))
        ' OTAVIO was not checked and keeps street 11. PAULA receives street 12 with its CEP,
        ' bairro, distrito, municipality and UF.
        Assert.Equal("804|11|RUA DAS FLORES|||||" & vbLf & "805|12|AVENIDA BRASIL|13000-100|JARDIM|SEDE|CIDADE NOVA|MG",
                     amb.Valor("SELECT CONCAT_WS('|', `id`, `id_endereco`, `endereco`, IFNULL(`cep`, ''), IFNULL(`bairro`, ''), IFNULL(`distrito`, ''), IFNULL(`municipio`, ''), IFNULL(`uf`, '')) FROM " &
                               "(SELECT `id`, `id_endereco`, `endereco`, `cep`, `bairro`, `distrito`, `municipio`, `uf` FROM `consumidor` UNION ALL " &
                               "SELECT `id`, `id_endereco`, `endereco`, `cep`, `bairro`, `distrito`, `municipio`, `uf` FROM `reclamante`) AS p ORDER BY `id`"))
    End Sub

    <Fact>
    Public Sub TransferenciaDeLogradouroQueFalhaNumaLinhaNaoGravaNenhuma()
        ' The trigger makes every update of reclamante fail with "Reclamante recusado", after the
        ' unit's update has already run.
        Ambiente.Sql("DELETE FROM `logra_rua`; DELETE FROM `uc`; DELETE FROM `uc_nova_ligacao`; DELETE FROM `consumidor`; DELETE FROM `reclamante`;" &
                     "INSERT INTO `logra_rua` (`id`, `descricao`) VALUES (11, 'RUA DAS FLORES'), (12, 'AVENIDA BRASIL');" &
                     "INSERT INTO `uc` (`id`, `zlc`, `nome`, `id_endereco`, `endereco`) VALUES (801, '00101000801', 'LUCIA', 11, 'RUA DAS FLORES');" &
                     "INSERT INTO `reclamante` (`id`, `nome`, `id_endereco`, `endereco`) VALUES (805, 'PAULA', 11, 'RUA DAS FLORES');" &
                     "CREATE TRIGGER `t_reclamante_recusa` BEFORE UPDATE ON `reclamante` FOR EACH ROW SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'Reclamante recusado'", amb.Esquema)
        Dim tela As New Tela
        Dim confirmacao As New List(Of String)
        ' The trigger is dropped in Finally so later tests can update reclamante even when this
        ' one fails.
        Try
            tela.Executar(Sub()
                              Dim frm = Abrir(New frmFerramentasTransferenciaEndereco)
                              CallByName(frm, "LocalizarEndereco", CallType.Method, 11, "Origem", False)
                              CallByName(frm, "LocalizarEndereco", CallType.Method, 12, "Destino", False)
                              ' A unidade passa; o reclamante, depois dela, é recusado pelo banco.
                              CType(Tela.Campo(frm, "ListView1"), ListView).Items(0).Checked = True
                              CType(Tela.Campo(frm, "ListView2"), ListView).Items(0).Checked = True
                              Tela.ResponderSim(confirmacao)
                              Tela.Clicar(frm, "btTransferir")
                          End Sub)
        Finally
            Ambiente.Sql("DROP TRIGGER IF EXISTS `t_reclamante_recusa`", amb.Esquema)
        End Try
        Assert.Equal({"Erro: Reclamante recusado", "Problemas na transferência, nenhuma alteração foi gravada."}, tela.Mensagens)
        ' The unit also keeps street 11, so its update was undone together with the refused one.
        Assert.Equal("801|11" & vbLf & "805|11", amb.Valor("SELECT CONCAT_WS('|', `id`, `id_endereco`) FROM `uc` UNION ALL SELECT CONCAT_WS('|', `id`, `id_endereco`) FROM `reclamante` ORDER BY 1"))
    End Sub

End Class
