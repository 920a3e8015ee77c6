Imports CrystalDecisions.CrystalReports.Engine
Imports Modulos
Imports Relatorio.UI

''' <summary>As impressões de Relatorio.UI.modImpressao do termo de doação, da ficha de matrícula, do parcelamento, da
''' troca de medidor, da padronização em medição e da requisição do almoxarifado, chamadas como as telas chamam.</summary>
<Collection("MelreLia")>
Public Class ImpressaoDiversosTestes
    Inherits TestesDeImpressao

    Public Sub New(amb As Ambiente)
        MyBase.New(amb)
    End Sub

    ''' <summary>
    ''' Unlike the other test files, this helper receives the header subreport itself. That lets
    ''' tests pass it either by name ("cab_retrato.rpt") or by index 0.
    ''' </summary>
    Private Shared Sub Cabecalho(cab As ReportDocument, titulo As String, subtitulo As String)
        Assert.Equal({"EMPRESA DOS TESTES", titulo, subtitulo}, Campos(cab.Data.Tables(0).Rows(0), "razao_social", "titulo", "subtitulo"))
    End Sub

    <Fact>
    Public Sub TermoDeDoacaoLeAUnidadeDaLigacaoNovaQuandoAOSAMarca()
        ' Each DELETE removes only the ids this test uses. OS 2024000401 has sub 1 with
        ' uc_nova_ligacao 0 and sub 2 with 1. The test prints sub 2 and expects the name from
        ' uc_nova_ligacao, not "UC ANTIGA" from uc, so the OS flag decides which table is read.
        Ambiente.Sql("DELETE FROM `os` WHERE `id` = 2024000401; DELETE FROM `uc` WHERE `id` = 244; DELETE FROM `uc_nova_ligacao` WHERE `id` = 244;" &
                     "INSERT INTO `uc` (`id`, `nome`) VALUES (244, 'UC ANTIGA');" &
                     "INSERT INTO `uc_nova_ligacao` (`id`, `nome`, `rg`, `doacao_material`, `doacao_material_kit`) VALUES (244, 'ROSA DA LIGACAO NOVA', '1234567', 'A', 1);" &
                     "INSERT INTO `os` (`id`, `id_sub`, `uc_nova_ligacao`, `solicitante`) VALUES (2024000401, 1, 0, 'OUTRA SUB'), (2024000401, 2, 1, 'ROSA')", amb.Esquema)
        ' Como frmAtendimentoNovaLigacao.Salvar, com o layout de sistema.rpt.TermoDoacao.
        Dim rpt = Mostrado(Sub(dono) modImpressao.ImprimirTermoDoacaoDeMateriais(dono, "2024000401", 2, "244", "TermoDoacao_PRITAVEX.rpt"))
        Assert.Empty(mensagens)
        ' The layout file passed as the last argument becomes the report's name, so any layout
        ' configured on the screen is used as given.
        Assert.Equal("TermoDoacao_PRITAVEX.rpt", rpt.Name)
        Dim uc = Assert.Single(Linhas(rpt))
        ' The protocol and sub come from the arguments and the OS, solicitante "ROSA" comes from
        ' sub 2 rather than sub 1, and the rest comes from uc_nova_ligacao 244.
        Assert.Equal({"2024000401", "2", "ROSA", "ROSA DA LIGACAO NOVA", "1234567", "A", "1"},
                     Campos(uc, "protocolo", "sub_protocolo", "solicitante", "nome", "rg", "doacao_material", "doacao_material_kit"))
        ' The subtitle joins protocol and sub with "-" and no spaces.
        Cabecalho(rpt.Subreports("cab_retrato.rpt"), "TERMO DE DOAÇÃO DE MATERIAIS", "Protocolo: 2024000401-2")
    End Sub

    <Fact>
    Public Sub FichaDeMatriculaDoReclamanteLevaAViaEAProposta()
        ' Consumidor 31 and reclamante 31 share an id but differ in name and matrícula. Expecting
        ' "LUCIA SOCIA" and matrícula 555 shows that the arguments make the print read the
        ' reclamante.
        Ambiente.Sql("DELETE FROM `consumidor` WHERE `id` = 31; DELETE FROM `reclamante` WHERE `id` = 31;" &
                     "INSERT INTO `consumidor` (`id`, `nome`, `matricula`) VALUES (31, 'CONSUMIDOR DE MESMO CODIGO', 1);" &
                     "INSERT INTO `reclamante` (`id`, `nome`, `cpf_cnpj`, `matricula`) VALUES (31, 'LUCIA SOCIA', '55566677788', 555)", amb.Esquema)
        ' Como frmRelFichaMatricula: a 2ª via, com a proposta, do código "00031" de um reclamante.
        Dim rpt = Mostrado(Sub(dono) modImpressao.ImprimirFichaMatricula(dono, CInt("00031"), True, 2, False, True))
        Assert.Empty(mensagens)
        Assert.Equal("relFichaMatricula.rpt", rpt.Name)
        Assert.False(modal)
        ' The via number 2 and the proposal flag pass straight into the pVia and pProposta
        ' parameters.
        Assert.Equal(2, rpt.Parameters("pVia"))
        Assert.Equal(True, rpt.Parameters("pProposta"))
        Assert.Equal({"LUCIA SOCIA", "55566677788"}, Campos(Assert.Single(Linhas(rpt)), "nome", "cpf_cnpj"))
        ' The subtitle uses the reclamante's matrícula 555, not the code 31 and not the
        ' consumidor's matrícula 1.
        Cabecalho(rpt.Subreports("cab_retrato.rpt"), "FICHA DE MATRÍCULA", "Matrícula: 555")
    End Sub

    ''' <summary>
    ''' Shared setup for both parcelamento tests. It creates a user and returns that user's login,
    ''' so the conclusion test can expect "USUARIO " followed by the login as the user's name.
    ''' </summary>
    Private Function Parcelamento() As String
        Dim login = amb.NovoUsuario("parcela")
        ' The os row is written with INSERT ... SELECT from selteza.usuarios so that id_usuario is
        ' the new user's id. Parcelamento 41 parcels 200 of a 300 debt into 2 instalments of 100.
        ' The instalments are inserted as 2 then 1 so that the sort order can be checked, and
        ' there is one invoice, 7001.
        Ambiente.Sql("DELETE FROM `os` WHERE `id` = 2024000402; DELETE FROM `uc` WHERE `id` = 88; DELETE FROM `os_parcela` WHERE `id` = 41;" &
                     "DELETE FROM `os_parcela_det` WHERE `id_parcela` = 41; DELETE FROM `os_parcela_nf` WHERE `id_parcela` = 41;" &
                     "INSERT INTO `uc` (`id`, `nome`, `cpf_cnpj`, `endereco`) VALUES (88, 'CARLOS DEVEDOR', '99988877766', 'RUA DAS DIVIDAS');" &
                     "INSERT INTO `os` (`id`, `id_sub`, `id_uc`, `nome`, `data`, `data_conclusao`, `id_usuario`) SELECT 2024000402, 1, 88, 'CARLOS DEVEDOR', " &
                     "'2024-03-01 10:00:00', '2024-03-05 11:00:00', `id` FROM `selteza`.`usuarios` WHERE `login` = '" & login & "';" &
                     "INSERT INTO `os_parcela` (`id`, `protocolo`, `sub_protocolo`, `id_uc`, `zlc`, `nome`, `valor_total_divida`, `valor_parcelado`, `quantidade_parcelas`) " &
                     "VALUES (41, 2024000402, 1, 88, '010203', 'CARLOS DEVEDOR', 300, 200, 2);" &
                     "INSERT INTO `os_parcela_det` (`id_parcela`, `numero_parcela`, `valor`) VALUES (41, 2, 100), (41, 1, 100);" &
                     "INSERT INTO `os_parcela_nf` (`id_parcela`, `numero_nf`, `mesano`, `valor`) VALUES (41, 7001, '01/2024', 300)", amb.Esquema)
        Return login
    End Function

    <Fact>
    Public Sub ContratoDeParcelamentoTrazAUnidadeAsParcelasEAsFaturas()
        ' Only the seeded rows matter here, so the returned login is not used.
        Parcelamento()
        ' Como frmOrdemServicoParcelamento logo após gravar o parcelamento.
        Dim rpt = Mostrado(Sub(dono) modImpressao.ImprimirContratoParcelamento(41.0, dono, True))
        Assert.Empty(mensagens)
        Assert.Equal("relParcelamentoContrato.rpt", rpt.Name)
        Assert.True(modal)
        Assert.Equal({"2024000402", "CARLOS DEVEDOR", "99988877766", "RUA DAS DIVIDAS"},
                     Campos(Assert.Single(Linhas(rpt)), "protocolo", "nome", "cpf_cnpj", "endereco"))
        ' The instalments must come back as 1, 2 even though they were inserted as 2, 1.
        Assert.Equal({"1", "2"}, Linhas(rpt.Subreports("relParcelamentoContratoParc")).Select(Function(r) CInt(r("parcela")).ToString))
        ' numero_nf is numeric, so Convert.ToString turns it into text before comparing it with
        ' "7001".
        Assert.Equal("7001", Convert.ToString(Assert.Single(Linhas(rpt.Subreports("relParcelamentoContratoNF")))("numero_nf")))
        ' The header title carries the service code in front of the description, and the subtitle
        ' is "protocol-sub".
        Cabecalho(rpt.Subreports("cab_retrato.rpt"), "30.12.09 - Parcelamento de Dívidas", "Protocolo: 2024000402-1")
    End Sub

    <Fact>
    Public Sub ConclusaoDeParcelamentoTrazAOSOUsuarioAsParcelasEAsFaturas()
        Dim login = Parcelamento()
        ' Como frmOrdemServicoConclusaoParcelamento depois de concluir.
        Dim rpt = Mostrado(Sub(dono) modImpressao.ImprimirConclusaoParcelamento(dono, 41.0, False))
        Assert.Empty(mensagens)
        Assert.Equal("relParcelamentoConclusao.rpt", rpt.Name)
        Assert.False(modal)
        Dim parcela = Assert.Single(Linhas(rpt))
        ' The zlc "010203" comes from os_parcela, while nome_usuario comes from the user linked
        ' through os.id_usuario.
        Assert.Equal({"2024000402", "010203", "CARLOS DEVEDOR", "USUARIO " & login}, Campos(parcela, "protocolo", "zlc", "nome", "nome_usuario"))
        ' data_conclusao is the os row's '2024-03-05 11:00:00', compared as a Date.
        Assert.Equal(#3/5/2024 11:00:00 AM#, parcela("data_conclusao"))
        ' Both seeded instalments appear here. The subreport name is used exactly as the report
        ' defines it.
        Assert.Equal(2, Linhas(rpt.Subreports("relParcalementoConclusaoParc")).Length)
        Assert.Single(Linhas(rpt.Subreports("relParcelamentoConclusaoNF")))
        Cabecalho(rpt.Subreports("cab_retrato.rpt"), "30.12.09 - Parcelamento de Dívidas", "Protocolo: 2024000402-1")
    End Sub

    <Fact>
    Public Sub AcompanhamentoDaTrocaDeMedidorTrazOMedidorDaUnidade()
        ' The medidor goes into the medição integration schema, and unit 4722 points to it through
        ' id_medidor.
        Ambiente.Sql("INSERT INTO `medidor` (`id`, `numero`) VALUES (9401, 'MED-9401')", amb.Integracao("medicao"))
        Ambiente.Sql("DELETE FROM `os` WHERE `id` = 2024000403; DELETE FROM `uc` WHERE `id` = 4722;" &
                     "INSERT INTO `uc` (`id`, `nome`, `zlc`, `id_medidor`) VALUES (4722, 'PAULO DO MEDIDOR', '040506', 9401);" &
                     "INSERT INTO `os` (`id`, `id_sub`, `id_uc`, `solicitante`) VALUES (2024000403, 1, 4722, 'PAULO')", amb.Esquema)
        ' Como o menu de frmPrincipal.MenuCadastros, que passa protocolo e sub como texto.
        Dim rpt = Mostrado(Sub(dono) modImpressao.ImprimirRegistroDeAcompanhamentoDeServicoDeTrocaDeMedidor(dono, 4722, "2024000403", "1"))
        ' As on the screen menu, the protocol and sub are passed as text.
        Assert.Empty(mensagens)
        Assert.Equal("relAcompanhamentoTrocaMedidor.rpt", rpt.Name)
        ' numero_medidor "MED-9401" can only come from the medição schema. The other fields come
        ' from the os row and unit 4722.
        Assert.Equal({"2024000403", "PAULO", "PAULO DO MEDIDOR", "040506", "MED-9401"},
                     Campos(Assert.Single(Linhas(rpt)), "protocolo", "solicitante", "nome", "zlc", "numero_medidor"))
        Cabecalho(rpt.Subreports("cab_retrato.rpt"), "REGISTRO DE ACOMPANHAMENTO DE SERVIÇO DE TROCA DE MEDIDOR", "Protocolo: 2024000403-1")
    End Sub

    <Fact>
    Public Sub PadronizacaoEmMedicaoLevaOPrazoEOMedidorDaUnidade()
        Ambiente.Sql("INSERT INTO `medidor` (`id`, `numero`) VALUES (9402, 'MED-9402')", amb.Integracao("medicao"))
        ' Unit 145 refers to class 9100 and medidor 9402, which the report shows as "classe" and
        ' numero_medidor.
        Ambiente.Sql("DELETE FROM `uc` WHERE `id` = 145;" &
                     "INSERT INTO `uc` (`id`, `nome`, `id_classe`, `id_medidor`) VALUES (145, 'SONIA DO PADRAO', 9100, 9402)", amb.Esquema)
        ' Como frmSolicitacaoServicosDiversos no serviço 30.13.05, com o prazo digitado.
        Dim rpt = Mostrado(Sub(dono) modImpressao.ImprimirPadronizacaoMedicao(145, dono, "15", "2024000404", 3, False))
        Assert.Empty(mensagens)
        Assert.Equal("repPadronizacaoMedicao.rpt", rpt.Name)
        Assert.False(modal)
        ' The prazo typed as "15" reaches the pPrazo parameter as that same text.
        Assert.Equal("15", rpt.Parameters("pPrazo"))
        Assert.Equal({"145", "SONIA DO PADRAO", "9100", "MED-9402"}, Campos(Assert.Single(Linhas(rpt)), "id_uc", "nome", "classe", "numero_medidor"))
        ' Here the header is found by index 0. The subtitle is built only from the protocol and
        ' sub arguments, so no os row is needed.
        Cabecalho(rpt.Subreports(0), "30.13.05 - Padronização em Medição", "Protocolo: 2024000404-3")
    End Sub

    <Fact>
    Public Sub RequisicaoDeMateriaisTrazSetorCentroDeCustoItensEAlmoxarife()
        ' These rows go into the almoxarifado integration schema and are not deleted first. Saída
        ' 77 has protocol 120, sub 1 and OS sequence 45, and its setor, centro de custo and
        ' regional rows are inserted with it.
        Ambiente.Sql("INSERT INTO `saida` (`id`, `protocolo`, `sub_protocolo`, `sequencia_os`, `id_setor`, `id_centro_custo`, `beneficiado`) VALUES (77, 120, 1, 45, 5, 6, 'OBRA DA RUA A');" &
                     "INSERT INTO `saida_det` (`id_saida`, `descricao`, `quantidade_requisitada`) VALUES (77, 'POSTE', 1), (77, 'CABO', 30);" &
                     "INSERT INTO `setor` (`id`, `descricao`) VALUES (5, 'SETOR DE OBRAS');" &
                     "INSERT INTO `centro_custo` (`id`, `descricao`) VALUES (6, 'CENTRO DE REDES');" &
                     "INSERT INTO `regional` (`id`, `descricao`) VALUES (1, 'REGIONAL NORTE')", amb.Integracao("almox"))
        ' The almoxarife's name is read from configuracoes in the main schema, so the key is
        ' replaced before the print.
        Ambiente.Sql("DELETE FROM `configuracoes` WHERE `nome` = 'empresa.Almoxarife'; INSERT INTO `configuracoes` (`nome`, `valor`) VALUES ('empresa.Almoxarife', 'ALMOXARIFE JOSE')", amb.Esquema)
        ' Como o botão Imprimir de frmRequisicaoMaterial.
        Dim rpt = Mostrado(Sub(dono) modImpressao.ImprimirRequisicaoMaterialAlmox(CDbl("77"), False, dono, 1, ""))
        Assert.Empty(mensagens)
        Assert.Equal("repRequisicao.rpt", rpt.Name)
        Assert.False(modal)
        ' pProtocolo is built as protocol-sub/sequence: 120, 1 and 45 give "120-1/45".
        Assert.Equal("120-1/45", rpt.Parameters("pProtocolo"))
        Assert.Equal({"OBRA DA RUA A", "SETOR DE OBRAS", "CENTRO DE REDES", "ALMOXARIFE JOSE"},
                     Campos(Assert.Single(Linhas(rpt)), "beneficiado", "setor", "descr_centrocusto", "almoxarife"))
        ' The detail comes back as CABO, POSTE, the reverse of the order in which the items were
        ' inserted.
        Assert.Equal({"CABO", "POSTE"}, Linhas(rpt.Subreports("repRequisicaoDet")).Select(Function(r) CStr(r("descricao"))))
        ' The subtitle names the description of regional 1.
        Cabecalho(rpt.Subreports("cab_retrato.rpt"), "Requisição de Materiais", "Regional: REGIONAL NORTE")
    End Sub

    <Fact>
    Public Sub RegistroInexistenteAvisaQueNaoHaOQueImprimir()
        ' This call is made only for its effect, so the almoxarifado schema is ready even though
        ' no saída 78 is inserted.
        amb.Integracao("almox")
        ' Removing reclamante 32 leaves the matrícula print with no row to find.
        Ambiente.Sql("DELETE FROM `reclamante` WHERE `id` = 32", amb.Esquema)
        ' Neither call opens a report, so Mostrado returns Nothing.
        Dim rpt = Mostrado(Sub(dono)
                               modImpressao.ImprimirFichaMatricula(dono, 32, True, 1, False, False)
                               modImpressao.ImprimirRequisicaoMaterialAlmox(78, False, dono, 1, "")
                           End Sub)
        Assert.Null(rpt)
        ' Each call with no rows adds its own warning, so there are two identical messages in call
        ' order.
        Assert.Equal({"Sem registros para imprimir!", "Sem registros para imprimir!"}, mensagens)
    End Sub

End Class
