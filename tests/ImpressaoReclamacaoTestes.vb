Imports CrystalDecisions.CrystalReports.Engine
Imports Modulos
Imports Relatorio.UI

''' <summary>As impressões de Relatorio.UI.modImpressao das reclamações, vistorias e podas reprovadas e danos elétricos,
''' chamadas como as telas chamam.</summary>
<Collection("MelreLia")>
Public Class ImpressaoReclamacaoTestes
    Inherits TestesDeImpressao

    Public Sub New(amb As Ambiente)
        MyBase.New(amb)
    End Sub

    ''' <summary>
    ''' Reads the first row of the table behind the "cab_retrato.rpt" header subreport and compares
    ''' its four fields in order, so a call such as Cabecalho(rpt, "RECLAMAÇÃO", "20.08 - Danos
    ''' Eletricos", "Protocolo: 2024000401 - 3") checks the company name, title, subtitle and
    ''' complement together, and an empty complement must also match exactly.
    ''' </summary>
    Private Shared Sub Cabecalho(rpt As ReportDocument, titulo As String, subtitulo As String, complemento As String)
        Dim cab = rpt.Subreports("cab_retrato.rpt").Data.Tables(0).Rows(0)
        Assert.Equal({"EMPRESA DOS TESTES", titulo, subtitulo, complemento}, Campos(cab, "razao_social", "titulo", "subtitulo", "complemento"))
    End Sub

    <Fact>
    Public Sub VistoriaDaNovaLigacaoLeAUnidadeDaTabelaDadaEMarcaOsMotivosDaReprovacao()
        ' Unit 31 exists in both `uc` and `uc_nova_ligacao` with different names, so the expected
        ' "MARIA DA LIGACAO NOVA" proves the table name argument decides where the unit is read.
        ' The OS has subs 1 and 2, and motive 3 is inactive, so the report must pick sub 2 and
        ' leave motive 3 out.
        Ambiente.Sql("DELETE FROM `os`; DELETE FROM `uc`; DELETE FROM `uc_nova_ligacao`; DELETE FROM `motivo_reprovacao`; DELETE FROM `os_reprovacao_motivo`;" &
                     "INSERT INTO `uc` (`id`, `nome`) VALUES (31, 'JOAO DA UC ANTIGA');" &
                     "INSERT INTO `uc_nova_ligacao` (`id`, `nome`, `endereco`) VALUES (31, 'MARIA DA LIGACAO NOVA', 'RUA NOVA');" &
                     "INSERT INTO `os` (`id`, `id_sub`, `solicitante`) VALUES (2024000201, 1, 'OUTRA SUB'), (2024000201, 2, 'MARIA');" &
                     "INSERT INTO `motivo_reprovacao` (`id`, `descricao`, `ativo`) VALUES (1, 'PADRAO FORA DA NORMA', 1), (2, 'SEM ATERRAMENTO', 1), (3, 'MOTIVO INATIVO', 0);" &
                     "INSERT INTO `os_reprovacao_motivo` (`protocolo`, `sub_protocolo`, `id_motivo`) VALUES (2024000201, 2, 2), (2024000201, 1, 1)", amb.Esquema)
        ' Como frmAtendimentoNovaLigacao.Salvar, logo após abrir o atendimento de uma unidade nova.
        Dim rpt = Mostrado(Sub(dono) modImpressao.ImprimeReprovacaoVistoriaNovaLigacao(2024000201L, "31", "Formulário de Vistoria de Unidade Consumidora", "30.01.01 Vistoria", dono, True, 2, "uc_nova_ligacao"))
        ' No message may be raised on the success path; the base class collects them in mensagens.
        Assert.Empty(mensagens)
        Assert.Equal("ReprovacaoVistoriaNovaLigacao.rpt", rpt.Name)
        ' The boolean True passed before the sub number is expected to make the report open
        ' modally; the poda test passes False and expects the opposite.
        Assert.True(modal)
        ' Assert.Single fails if the sub 1 row of the same protocol also came through.
        Dim os = Assert.Single(rpt.Data.Tables(0).Rows.Cast(Of DataRow))
        Assert.Equal({"2024000201", "2", "MARIA", "MARIA DA LIGACAO NOVA", "RUA NOVA"},
                     Campos(os, "id", "id_sub", "solicitante", "nome", "endereco"))
        ' Each motive becomes "descricao=flag", with the reprovado column converted to an integer,
        ' so the whole subreport is compared as one ordered list of strings.
        Dim motivos = rpt.Subreports("motivos").Data.Tables(0).Rows.Cast(Of DataRow).Select(Function(r) r("descricao") & "=" & CInt(r("reprovado")))
        ' Only motive 2 is linked to sub 2, so it alone is marked 1. Motive 1 is linked only to
        ' sub 1 and stays 0 but is still listed, and the inactive motive 3 does not appear at all.
        Assert.Equal({"PADRAO FORA DA NORMA=0", "SEM ATERRAMENTO=1"}, motivos)
        ' The complement joins protocol and sub as "Protocolo: 2024000201 - 2", the same pair
        ' passed to the print call.
        Cabecalho(rpt, "Formulário de Vistoria de Unidade Consumidora", "30.01.01 Vistoria", "Protocolo: 2024000201 - 2")
    End Sub

    <Fact>
    Public Sub IndeferimentoDePodaTrazOMotivoDaReprovacaoDaOS()
        ' A second `os_reprovacao` row for sub 2 exists so that the motive must be matched on both
        ' protocol and sub, not on the protocol alone.
        Ambiente.Sql("DELETE FROM `os`; DELETE FROM `uc`; DELETE FROM `os_reprovacao`;" &
                     "INSERT INTO `uc` (`id`, `nome`, `endereco`) VALUES (41, 'PEDRO DA PODA', 'RUA DAS ARVORES');" &
                     "INSERT INTO `os` (`id`, `id_sub`, `id_uc`) VALUES (2024000301, 1, 41);" &
                     "INSERT INTO `os_reprovacao` (`protocolo`, `sub_protocolo`, `motivo`) VALUES (2024000301, 1, 'ARVORE EM AREA DE PRESERVACAO'), (2024000301, 2, 'OUTRA SUB')", amb.Esquema)
        ' Como o botão Reprova Poda de frmOrdemServicoVisualizacao.
        Dim rpt = Mostrado(Sub(dono) modImpressao.ImprimeRepovacaoPoda(2024000301L, 41, "INDEFERIMENTO DE SOLICITAÇÃO DE CORTE DE ÁRVORE OU PODA", "PODA DE ARVORE NA CALCADA", dono, False, 1, "uc"))
        Assert.Empty(mensagens)
        Assert.Equal("ReprovacaoPoda.rpt", rpt.Name)
        ' The False argument is expected to produce a non-modal display.
        Assert.False(modal)
        Dim os = Assert.Single(rpt.Data.Tables(0).Rows.Cast(Of DataRow))
        ' The name and address come from unit 41 through the OS's id_uc, and motivo_reprovacao
        ' comes from the sub 1 row of `os_reprovacao`.
        Assert.Equal({"PEDRO DA PODA", "RUA DAS ARVORES", "ARVORE EM AREA DE PRESERVACAO"}, Campos(os, "nome", "endereco", "motivo_reprovacao"))
        Cabecalho(rpt, "INDEFERIMENTO DE SOLICITAÇÃO DE CORTE DE ÁRVORE OU PODA", "PODA DE ARVORE NA CALCADA", "Protocolo: 2024000301 - 1")
    End Sub

    <Fact>
    Public Sub ReclamacaoTrazConsumidorReclamanteEEquipamentosOuAvisaQueNaoHaRegistro()
        ' The OS points to unit 53, consumer 51 and reclamante 52 in three separate tables, so one
        ' report row must join all of them. The equipment row for sub 4 must not reach the
        ' subreport.
        Ambiente.Sql("DELETE FROM `os`; DELETE FROM `uc`; DELETE FROM `consumidor`; DELETE FROM `reclamante`; DELETE FROM `reclamacao_equipamento`;" &
                     "INSERT INTO `consumidor` (`id`, `nome`, `cpf_cnpj`) VALUES (51, 'ANA CONSUMIDORA', '11122233344');" &
                     "INSERT INTO `reclamante` (`id`, `nome`) VALUES (52, 'RUI RECLAMANTE');" &
                     "INSERT INTO `uc` (`id`, `nome`, `endereco`) VALUES (53, 'UC DA ANA', 'RUA UM');" &
                     "INSERT INTO `os` (`id`, `id_sub`, `id_class_comercial`, `descr_class_comercial`, `id_uc`, `id_consumidor`, `id_reclamante`, `historico`) " &
                     "VALUES (2024000401, 3, '20.08', 'Danos Eletricos', 53, 51, 52, 'QUEIMOU A GELADEIRA');" &
                     "INSERT INTO `reclamacao_equipamento` (`protocolo`, `sub_protocolo`, `descricao_equipamento`, `marca`) VALUES " &
                     "(2024000401, 3, 'GELADEIRA', 'MARCA X'), (2024000401, 4, 'OUTRA SUB', '')", amb.Esquema)
        ' Como frmOrdemServicoVisualizacao.LocalizarSolicitacao (botão de impressão da reclamação).
        Dim rpt = Mostrado(Sub(dono) modImpressao.ImprimirReclamacao(dono, 2024000401L, 3, False))
        Assert.Empty(mensagens)
        Assert.Equal("Reclamacao.rpt", rpt.Name)
        Dim os = Assert.Single(rpt.Data.Tables(0).Rows.Cast(Of DataRow))
        ' nome_uc and nome_reclamante are distinct columns, so the unit name and the reclamante
        ' name must not be mixed up.
        Assert.Equal({"UC DA ANA", "RUA UM", "ANA CONSUMIDORA", "11122233344", "RUI RECLAMANTE", "QUEIMOU A GELADEIRA"},
                     Campos(os, "nome_uc", "endereco", "nome_consumidor", "cpf_cnpj_consumidor", "nome_reclamante", "historico"))
        ' Only the sub 3 equipment (GELADEIRA) is expected; the sub 4 row is filtered out by
        ' sub_protocolo.
        Assert.Equal("GELADEIRA", Assert.Single(rpt.Subreports("equipamentos").Data.Tables(0).Rows.Cast(Of DataRow))("descricao_equipamento"))
        ' The title is fixed as "RECLAMAÇÃO", and the subtitle joins the OS's classification id
        ' and description as "20.08 - Danos Eletricos".
        Cabecalho(rpt, "RECLAMAÇÃO", "20.08 - Danos Eletricos", "Protocolo: 2024000401 - 3")

        ' Protocolo sem OS: avisa e não abre relatório.
        Assert.Null(Mostrado(Sub(dono) modImpressao.ImprimirReclamacao(dono, "2024000499", 1, True)))
        ' A protocol with no OS row must produce no report, only this single warning.
        Assert.Equal({"Sem registros para imprimir!"}, mensagens)
    End Sub

    <Fact>
    Public Sub ReclamacaoDeOuvidoriaTrazORegistroEOConsumidor()
        ' Two ouvidoria records share the same consumer, so the single expected row proves that
        ' selection is by ouvidoria id 71 and not by consumer.
        Ambiente.Sql("DELETE FROM `ouvidoria`; DELETE FROM `consumidor`;" &
                     "INSERT INTO `consumidor` (`id`, `nome`, `cpf_cnpj`) VALUES (61, 'CARLA', '55566677788');" &
                     "INSERT INTO `ouvidoria` (`id`, `id_consumidor`, `nome_consumidor`, `relato`, `protocolo`, `protocolo_sub`, `id_classificacao_comercial`, `descricao_classificacao_comercial`) " &
                     "VALUES (71, 61, 'CARLA', 'DEMORA NO ATENDIMENTO', 2024000501, 1, '50.01', 'Ouvidoria'), (72, 61, 'CARLA', 'OUTRA', 2024000502, 1, '50.01', 'Ouvidoria')", amb.Esquema)
        ' Como frmReclamacaoOuvidoriaConclusao.TextoEncerramento (ilngIdOuvidoria As Long).
        Dim rpt = Mostrado(Sub(dono) modImpressao.ImprimirReclamacaoOuvidoria(dono, 71L, False))
        Assert.Empty(mensagens)
        Assert.Equal("ReclamacaoOuvidoria.rpt", rpt.Name)
        Dim o = Assert.Single(rpt.Data.Tables(0).Rows.Cast(Of DataRow))
        ' The cpf_cnpj comes from the consumer table through id_consumidor, because the ouvidoria
        ' row stores only the name.
        Assert.Equal({"CARLA", "DEMORA NO ATENDIMENTO", "55566677788"}, Campos(o, "nome_consumidor", "relato", "cpf_cnpj"))
        ' The complement carries both identifiers: "Ouvidoria: 71 - Protocolo: 2024000501 - 1",
        ' taken from the record's protocolo and protocolo_sub.
        Cabecalho(rpt, "RECLAMAÇÃO DE OUVIDORIA", "50.01 - Ouvidoria", "Ouvidoria: 71 - Protocolo: 2024000501 - 1")
    End Sub

    <Fact>
    Public Sub ConclusaoDoEncaminhamentoTrazOLaudoAComunicacaoDaOrigemEOsEquipamentosComLaudo()
        ' The equipment with id_laudo 0 belongs to the same protocol and sub but to no report, and
        ' two comunicacao rows share id_origem 91. This forces the report to filter equipment by
        ' report id and communications by the type argument.
        Ambiente.Sql("DELETE FROM `uc`; DELETE FROM `laudo_dano_eletrico`; DELETE FROM `reclamacao_equipamento`; DELETE FROM `comunicacao`;" &
                     "INSERT INTO `uc` (`id`, `endereco`) VALUES (81, 'RUA DO LAUDO');" &
                     "INSERT INTO `laudo_dano_eletrico` (`id`, `protocolo`, `sub_protocolo`, `id_uc`, `nome_uc`, `procedente`) VALUES (91, 2024000601, 1, 81, 'JOSE DO LAUDO', 1);" &
                     "INSERT INTO `reclamacao_equipamento` (`protocolo`, `sub_protocolo`, `id_laudo`, `descricao_equipamento`, `tipo_procedencia`, `valor_conserto`) VALUES " &
                     "(2024000601, 1, 91, 'GELADEIRA', 'PROCEDENTE', 350), (2024000601, 1, 91, 'TELEVISOR', 'IMPROCEDENTE', 0), (2024000601, 1, 0, 'SEM LAUDO', NULL, 0);" &
                     "INSERT INTO `comunicacao` (`id`, `id_origem`, `tipo_origem`, `protocolo`, `protocolo_sub`) VALUES " &
                     "(101, 91, 'LAUDO_DANO_ELETRICO', 2024000601, 1), (102, 91, 'ANALISE_PERTURBACAO', 2024000601, 1)", amb.Esquema)
        ' Como frmOrdemServicoVisualizacao.Impressoes (botão do laudo de dano elétrico).
        Dim rpt = Mostrado(Sub(dono) modImpressao.ImprimeConclusaoEncaminhamento(dono, 2024000601L, 1, "LAUDO_DANO_ELETRICO"))
        Assert.Empty(mensagens)
        Assert.Equal("ConclusaoEncaminhamento.rpt", rpt.Name)
        Dim laudo = Assert.Single(rpt.Data.Tables(0).Rows.Cast(Of DataRow))
        ' id_comunicacao 101 is the row whose tipo_origem matches "LAUDO_DANO_ELETRICO"; the
        ' 'ANALISE_PERTURBACAO' row 102 must be ignored.
        Assert.Equal({"JOSE DO LAUDO", "RUA DO LAUDO", "101"}, Campos(laudo, "nome_uc", "endereco", "id_comunicacao"))
        ' Each equipment is rendered as "descricao tipo_procedencia". Both entries of report 91
        ' are listed, whatever the procedência, and "SEM LAUDO" is left out.
        Assert.Equal({"GELADEIRA PROCEDENTE", "TELEVISOR IMPROCEDENTE"},
                     rpt.Subreports("equipamentos").Data.Tables(0).Rows.Cast(Of DataRow).Select(Function(r) r("descricao_equipamento") & " " & r("tipo_procedencia")))
        ' This header puts the protocol in the subtitle and leaves the complement empty.
        Cabecalho(rpt, "LAUDO DE DANO ELÉTRICO", "Protocolo: 2024000601 - 1", "")
    End Sub

    <Fact>
    Public Sub EncaminhamentoParaAvaliacaoListaSoOsEquipamentosEncaminhados()
        ' VENTILADOR has id_fornecedor 0 and an empty supplier, so it counts as not forwarded and
        ' must be left out of the report.
        Ambiente.Sql("DELETE FROM `os`; DELETE FROM `uc`; DELETE FROM `reclamacao_equipamento`; DELETE FROM `comunicacao`;" &
                     "INSERT INTO `uc` (`id`, `nome`) VALUES (82, 'LUIS DA UC');" &
                     "INSERT INTO `os` (`id`, `id_sub`, `id_uc`, `solicitante`) VALUES (2024000701, 2, 82, 'LUIS');" &
                     "INSERT INTO `reclamacao_equipamento` (`protocolo`, `sub_protocolo`, `id_fornecedor`, `descricao_fornecedor`, `descricao_equipamento`) VALUES " &
                     "(2024000701, 2, 5, 'ASSISTENCIA TECNICA LTDA', 'MICROONDAS'), (2024000701, 2, 0, '', 'VENTILADOR');" &
                     "INSERT INTO `comunicacao` (`protocolo`, `protocolo_sub`, `tipo_origem`, `nome_colaborador`) VALUES (2024000701, 2, 'ENCAMINHAMENTO_AVALIACAO', 'BETO')", amb.Esquema)
        ' Como frmDanoEletricoEncAssistencia (os_id As Long, os_id_sub As Integer).
        Dim rpt = Mostrado(Sub(dono) modImpressao.ImprimirEncaminhamentoAvaliacao(dono, 2024000701L, 2))
        Assert.Empty(mensagens)
        Assert.Equal("EncaminhamentoAvaliacao.rpt", rpt.Name)
        Dim e = Assert.Single(rpt.Data.Tables(0).Rows.Cast(Of DataRow))
        ' One row carries the equipment and supplier from `reclamacao_equipamento`, the
        ' solicitante from `os`, the unit name through id_uc, and the collaborator from the
        ' 'ENCAMINHAMENTO_AVALIACAO' communication.
        Assert.Equal({"MICROONDAS", "ASSISTENCIA TECNICA LTDA", "LUIS", "LUIS DA UC", "BETO"},
                     Campos(e, "descricao_equipamento", "descricao_fornecedor", "solicitante", "nome_uc", "nome_colaborador"))
        Cabecalho(rpt, "ENCAMINHAMENTO DE EQUIPAMENTOS PARA AVALIAÇÃO", "Protocolo: 2024000701 - 2", "")
    End Sub

    <Fact>
    Public Sub AnaliseDePerturbacaoTrazAAnaliseEAComunicacaoDaOrigem()
        ' Analysis 112 belongs to sub 2, and communication 122 has the other origin type, so each
        ' must be rejected by its own filter.
        Ambiente.Sql("DELETE FROM `uc`; DELETE FROM `analise_perturbacao`; DELETE FROM `comunicacao`;" &
                     "INSERT INTO `uc` (`id`, `endereco`) VALUES (83, 'RUA DA REDE');" &
                     "INSERT INTO `analise_perturbacao` (`id`, `protocolo`, `sub_protocolo`, `id_uc`, `numero_ocorrencia`, `descricao_causa`) VALUES " &
                     "(111, 2024000801, 1, 83, 'OC-77', 'DESCARGA ATMOSFERICA'), (112, 2024000801, 2, 83, 'OUTRA SUB', '');" &
                     "INSERT INTO `comunicacao` (`id`, `id_origem`, `tipo_origem`) VALUES (121, 111, 'ANALISE_PERTURBACAO'), (122, 111, 'LAUDO_DANO_ELETRICO')", amb.Esquema)
        ' Como frmOrdemServicoVisualizacaoDanoEletrico, com o protocolo e o sub das caixas de texto.
        Dim rpt = Mostrado(Sub(dono) modImpressao.ImprimeAnalisePerturbacao(dono, "2024000801", "1", "ANALISE_PERTURBACAO"))
        ' Protocol and sub go in as strings here, as read from the text boxes, yet the result must
        ' equal a numeric lookup.
        Assert.Empty(mensagens)
        Assert.Equal("AnalisePerturbacao.rpt", rpt.Name)
        Dim a = Assert.Single(rpt.Data.Tables(0).Rows.Cast(Of DataRow))
        ' id_comunicacao 121 is the communication whose origin is analysis 111 and whose type
        ' matches the argument.
        Assert.Equal({"OC-77", "DESCARGA ATMOSFERICA", "RUA DA REDE", "121"}, Campos(a, "numero_ocorrencia", "descricao_causa", "endereco", "id_comunicacao"))
        Cabecalho(rpt, "ANÁLISE DE PERTURBAÇÃO", "Protocolo: 2024000801 - 1", "")
    End Sub

End Class
