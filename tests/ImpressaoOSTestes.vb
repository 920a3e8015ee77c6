Imports CrystalDecisions.CrystalReports.Engine
Imports Modulos
Imports Relatorio.UI

''' <summary>As impressões de Relatorio.UI.modImpressao do protocolo de atendimento, da ordem de serviço, dos croquis, da
''' carga instalada e do histórico da OS, chamadas como as telas chamam.</summary>
<Collection("MelreLia")>
Public Class ImpressaoOSTestes
    Inherits TestesDeImpressao

    ' Uma OS de ligação nova (2024071001-1) da unidade 7102 do consumidor 7101.
    Public Sub New(amb As Ambiente)
        MyBase.New(amb)
        ' Each test instance reseeds this OS, unit and consumidor after deleting them by id. Every
        ' test therefore starts from the same rows, even on a second run against the same
        ' database.
        Ambiente.Sql("DELETE FROM `consumidor` WHERE `id` = 7101; DELETE FROM `uc` WHERE `id` = 7102; DELETE FROM `os` WHERE `id` = 2024071001;" &
                     "INSERT INTO `consumidor` (`id`, `nome`, `cpf_cnpj`) VALUES (7101, 'MARIA DAS DORES', '123.456.789-00');" &
                     "INSERT INTO `uc` (`id`, `id_consumidor`, `nome`, `endereco`, `numero`, `bairro`, `cidade`, `zlc`) VALUES " &
                     "(7102, 7101, 'MARIA DAS DORES', 'RUA DO CROQUI', '45', 'CENTRO', 'CIDADE DOS TESTES', '01.002.0003');" &
                     "INSERT INTO `os` (`id`, `id_sub`, `id_uc`, `id_consumidor`, `id_class_comercial`, `descr_class_comercial`, `solicitante`) VALUES " &
                     "(2024071001, 1, 7102, 7101, '30.01', 'LIGACAO NOVA', 'JOSE SOLICITANTE')", amb.Esquema)
    End Sub

    ''' <summary>
    ''' In these prints the header has a fourth field, complemento, which holds the protocol, while
    ''' subtitulo holds the service.
    ''' </summary>
    Private Shared Sub Cabecalho(cab As ReportDocument, titulo As String, subtitulo As String, complemento As String)
        Assert.Equal({"EMPRESA DOS TESTES", titulo, subtitulo, complemento}, Campos(cab.Data.Tables(0).Rows(0), "razao_social", "titulo", "subtitulo", "complemento"))
    End Sub

    '// As listas do croqui: as tabelas do banco da medição dos testes, com um item marcado de cada
    Private Sub MedicaoDoCroqui()
        ' These are the eight list tables that the croqui reads from the medição schema.
        Dim tabelas = {"tipo_fase", "tipo_medidor", "grandeza_medida", "tipo_padrao_medicao", "disjuntor", "corrente", "fabricante", "condutor"}
        ' One statement per table is joined into a single SQL string. For "disjuntor" it becomes
        ' INSERT INTO `disjuntor` (`descricao`) VALUES ('DISJUNTOR T71');, which is the text the
        ' croqui checks search for.
        Ambiente.Sql(String.Concat(tabelas.Select(Function(t) "INSERT INTO `" & t & "` (`descricao`) VALUES ('" & UCase(t) & " T71');")), amb.Integracao("medicao"))
    End Sub

    <Fact>
    Public Sub AtendimentoProtocoloMostraOComprovanteComOQueATelaPassa()
        ' The atendente comes from the shared classPrincipal.usuario.nome and not from an
        ' argument, so it is set before the print.
        classPrincipal.usuario.nome = "ATENDENTE DOS TESTES"
        ' Como frmAtendimentoNovaLigacao.Salvar depois de registrar a ligação nova.
        Dim rpt = Mostrado(Sub(dono) modImpressao.AtendimentoProtocolo(dono, 2024071001, 1, "30.01", "SOLICITAÇÃO DE LIGAÇÃO DEFINITIVA DE ENERGIA ELÉTRICA", True,
                                                                      "JOSE SOLICITANTE", "123.456.789-00", "Unidade Consumidora: MARIA DAS DORES - Endereço: RUA DO CROQUI."))
        Assert.Empty(mensagens)
        Assert.True(modal)
        Assert.Equal("ProtocoloAtendimento.rpt", rpt.Name)
        Dim linha = Assert.Single(Linhas(rpt))
        ' Every text field repeats one of the arguments, and the atendente is the name set above.
        Assert.Equal({"2024071001", "1", "30.01", "SOLICITAÇÃO DE LIGAÇÃO DEFINITIVA DE ENERGIA ELÉTRICA", "JOSE SOLICITANTE", "123.456.789-00",
                      "Unidade Consumidora: MARIA DAS DORES - Endereço: RUA DO CROQUI.", "ATENDENTE DOS TESTES"},
                     Campos(linha, "protocolo", "sub_protocolo", "servico", "descricao", "solicitante", "cpf_cnpj", "observacao", "atendente"))
        ' Only the type of data_hora is checked, because it is not taken from any seeded value.
        Assert.IsType(Of DateTime)(linha("data_hora"))
        Cabecalho(rpt.Subreports("cab_retrato.rpt"), "PROTOCOLO DE ATENDIMENTO", "30.01", "Protocolo: 2024071001 - 1")
    End Sub

    <Fact>
    Public Sub ImprimeOSMostraAOrdemComAUnidadePedida()
        ' Como frmAtendimentoVistoria: o código da unidade convertido, o sub-protocolo em texto.
        Dim rpt = Mostrado(Sub(dono) modImpressao.ImprimeOS("2024071001", CInt("7102"), "VISTORIA PARA NOVA LIGAÇÃO", "30.01.01 Vistoria", dono, True, CStr(1), "uc"))
        Assert.Empty(mensagens)
        Assert.True(modal)
        Assert.Equal("OrdemServico.rpt", rpt.Name)
        ' The history text and the service go into the pHistorico and pServico parameters rather
        ' than into the row.
        Assert.Equal({"VISTORIA PARA NOVA LIGAÇÃO", "30.01.01 Vistoria"}, {rpt.Parameters("pHistorico"), rpt.Parameters("pServico")})
        ' The row combines os 2024071001 (solicitante, commercial class) with unit 7102 (name,
        ' address, number, zlc), and the sub is "1" as passed in.
        Assert.Equal({"2024071001", "1", "JOSE SOLICITANTE", "30.01", "7102", "MARIA DAS DORES", "RUA DO CROQUI", "45", "01.002.0003"},
                     Campos(Assert.Single(Linhas(rpt)), "protocolo", "sub_protocolo", "solicitante", "id_class_comercial", "id_uc", "nome", "endereco", "numero", "zlc"))
        Cabecalho(rpt.Subreports("cab_retrato.rpt"), "ORDEM DE SERVIÇO", "30.01.01 Vistoria", "Protocolo: 2024071001 - 1")
    End Sub

    <Fact>
    Public Sub ImprimeCroquiOSJuntaAsListasDaMedicaoAOSEAUnidade()
        MedicaoDoCroqui()
        ' Como o botão de croqui de frmOrdemServicoVisualizacao (configuração sistema.rpt.croqui ausente: o layout padrão).
        Dim rpt = Mostrado(Sub(dono) modImpressao.ImprimeCroquiOS(2024071001, 1, 7102, dono, False, "uc"))
        Assert.Empty(mensagens)
        Assert.False(modal)
        Assert.Equal("croquiOS.rpt.rpt", rpt.Name)
        Dim linha = Assert.Single(Linhas(rpt))
        ' Each list item prints as "[  ] " followed by its description.
        Assert.Contains("[  ] TIPO_FASE T71", linha("tipo_fases").ToString)
        ' The disjuntor list must have the seeded item followed by a blank "[  ] ____________"
        ' line, separated by vbCr.
        Assert.Contains("[  ] DISJUNTOR T71" & vbCr & "[  ] ____________", linha("disjuntor").ToString)
        ' The fabricante list is spread over two columns, so joining them checks that the item
        ' appears in either one.
        Assert.Contains("[  ] FABRICANTE T71", linha("fabricante1").ToString & linha("fabricante2").ToString)
        Assert.Equal({"2024071001", "RUA DO CROQUI", "01.002.0003"}, Campos(linha, "protocolo", "endereco", "zlc"))
        Cabecalho(rpt.Subreports(0), "Croqui - Ordem de Serviço: 30.01 - LIGACAO NOVA", "Protocolo: 2024071001 - 1", "")
        ' After the print, tmp_rel_croqui holds exactly one row.
        Assert.Equal("1", Ambiente.Sql("SELECT COUNT(*) FROM `tmp_rel_croqui`", amb.Esquema))
    End Sub

    <Fact>
    Public Sub ImprimeCroquiOSSelritraMostraAsListasSemAUnidade()
        MedicaoDoCroqui()
        ' Como frmOrdemServicoVisualizacao com sistema.rpt.croqui.SubImpressao = "ImprimeCroquiOSSelritra".
        Dim rpt = Mostrado(Sub(dono) modImpressao.ImprimeCroquiOSSelritra(2024071001, 1, dono, False))
        Assert.Empty(mensagens)
        Assert.Equal("croquiOS.rpt.rpt", rpt.Name)
        Dim linha = Assert.Single(Linhas(rpt))
        Assert.Contains("[  ] CONDUTOR T71", linha("condutor1").ToString & linha("condutor2").ToString)
        ' With no unit, endereco comes out empty while the protocol is still filled in.
        Assert.Equal({"2024071001", ""}, Campos(linha, "protocolo", "endereco"))
        Cabecalho(rpt.Subreports(0), "Croqui - Ordem de Serviço: 30.01 - LIGACAO NOVA", "Protocolo: 2024071001 - 1", "")
    End Sub

    <Fact>
    Public Sub ImprimeCargaInstaladaDaLigacaoNovaLevaACargaDoSolicitante()
        ' Carga 7104 belongs to consumidor 7101 and carga 7105 to unit 7103. Only GELADEIRA and
        ' CHUVEIRO under "RESPONSAVEL T71" are expected, so with "Consumidor" the print reads the
        ' carga by consumer and not by unit.
        Ambiente.Sql("DELETE FROM `uc_nova_ligacao` WHERE `id` = 7103; DELETE FROM `os` WHERE `id` = 2024071002; DELETE FROM `carga` WHERE `id` IN (7104, 7105);" &
                     "DELETE FROM `carga_det` WHERE `id` IN (7104, 7105);" &
                     "INSERT INTO `uc_nova_ligacao` (`id`, `id_consumidor`, `nome`, `endereco`) VALUES (7103, 7101, 'MARIA DAS DORES', 'RUA NOVA');" &
                     "INSERT INTO `os` (`id`, `id_sub`, `id_uc`, `id_consumidor`, `uc_nova_ligacao`) VALUES (2024071002, 1, 7103, 7101, 1);" &
                     "INSERT INTO `carga` (`id`, `id_consumidor`, `responsavel`) VALUES (7104, 7101, 'RESPONSAVEL T71');" &
                     "INSERT INTO `carga` (`id`, `id_uc`, `responsavel`) VALUES (7105, 7103, 'CARGA DE OUTRA UNIDADE');" &
                     "INSERT INTO `carga_det` (`id`, `descricao`, `quantidade`, `potencia_unitario`, `potencia_total`) VALUES " &
                     "(7104, 'GELADEIRA', 1, 250, 250), (7104, 'CHUVEIRO', 2, 4400, 8800), (7105, 'FORNO', 1, 2000, 2000)", amb.Esquema)
        ' Como frmAtendimentoNovaLigacao.Salvar (txtTipoSolicitante = "Consumidor", unidade ainda em uc_nova_ligacao).
        Dim rpt = Mostrado(Sub(dono) modImpressao.ImprimeCargaInstalada("2024071002", "7103", "SOLICITAÇÃO DE LIGAÇÃO DEFINITIVA DE ENERGIA ELÉTRICA",
                                                                        "30.01 - Ligação Nova", dono, True, "1", "Consumidor", "uc_nova_ligacao"))
        Assert.Empty(mensagens)
        Assert.True(modal)
        Assert.Equal("CargaInstalada.rpt", rpt.Name)
        Assert.Equal({"SOLICITAÇÃO DE LIGAÇÃO DEFINITIVA DE ENERGIA ELÉTRICA", "30.01 - Ligação Nova"}, {rpt.Parameters("pTitulo"), rpt.Parameters("pServico")})
        Dim det = Linhas(rpt)
        ' The detail comes back as CHUVEIRO before GELADEIRA, the reverse of the insertion order.
        Assert.Equal({"CHUVEIRO", "GELADEIRA"}, det.Select(Function(r) r("descricao").ToString))
        ' The solicitante's name and CPF come from consumidor 7101, while endereco comes from
        ' uc_nova_ligacao 7103.
        Assert.Equal({"MARIA DAS DORES", "123.456.789-00", "RUA NOVA", "RESPONSAVEL T71"},
                     Campos(det(0), "nome_solicitante", "cpf_cnpj_solicitante", "endereco", "responsavel"))
        ' The stored potencia_total is 2 × 4400 = 8800, compared as a Decimal.
        Assert.Equal(8800D, CDec(det(0)("potencia_total")))
        Cabecalho(rpt.Subreports("cab_retrato.rpt"), "LEVANTAMENTO DE CARGA INSTALADA", "30.01 - Ligação Nova", "Protocolo: 2024071002 - 1")
    End Sub

    <Fact>
    Public Sub HistoricoCompletoOSListaOHistoricoEmOrdemComOUsuario()
        Dim login = amb.NovoUsuario("x")
        ' VISITA REALIZADA is inserted first but dated later, and it must come second, so the rows
        ' follow the dates. ABERTURA has id_usuario 0 and expects an empty user name. The sub 2
        ' row must not appear at all.
        Ambiente.Sql("DELETE FROM `os_historico` WHERE `id_atendimento` = 2024071001;" &
                     "INSERT INTO `os_historico` (`data`, `historico`, `id_atendimento`, `id_sub`, `id_usuario`) SELECT '2024-01-03 11:00:00', 'VISITA REALIZADA', 2024071001, 1, `id` " &
                     "FROM `selteza`.`usuarios` WHERE `login` = '" & login & "';" &
                     "INSERT INTO `os_historico` (`data`, `historico`, `id_atendimento`, `id_sub`, `id_usuario`) VALUES ('2024-01-02 10:00:00', 'ABERTURA DA OS', 2024071001, 1, 0)," &
                     "('2024-01-04 09:00:00', 'DE OUTRA SUB', 2024071001, 2, 0)", amb.Esquema)
        ' Como o menu Histórico OS de frmOrdemServicoVisualizacaoDanoEletrico.
        Dim rpt = Mostrado(Sub(dono) modImpressao.HistoricoCompletoOS(dono, 2024071001, 1, "DANO_ELETRICO"))
        Assert.Empty(mensagens)
        Assert.False(modal)
        Assert.Equal("HistoricoCompletoOS.rpt", rpt.Name)
        Dim det = Linhas(rpt)
        Assert.Equal({"ABERTURA DA OS", "VISITA REALIZADA"}, det.Select(Function(r) r("historico").ToString))
        Assert.Equal({"", "USUARIO " & login}, det.Select(Function(r) r("nome_usuario").ToString))
        ' The type "DANO_ELETRICO" shows up in the title, the subtitle is empty, and the protocol
        ' goes into complemento.
        Cabecalho(rpt.Subreports("cab_retrato.rpt"), "HISTÓRICO COMPLETO - DANO ELÉTRICO", "", "Protocolo: 2024071001 - 1")
    End Sub

    <Fact>
    Public Sub OSInexistenteAvisaSemRegistrosEMostraNada()
        ' The croqui lists are seeded, so the only reason for an empty print is the missing OS.
        MedicaoDoCroqui()
        Dim rpt = Mostrado(Sub(dono)
                               ' OS 2024079999 does not exist. This time the protocol and sub are
                               ' passed as numbers rather than text.
                               modImpressao.ImprimeOS(2024079999, 7102, "", "30.01 LIGAÇÃO NOVA", dono, True, 1, "uc")
                               ' Only three arguments are passed here, leaving the modal flag at
                               ' its default.
                               modImpressao.ImprimeCroquiOSSelritra(2024079999, 1, dono)
                           End Sub)
        Assert.Null(rpt)
        ' Each missing OS adds one warning, and no report is returned.
        Assert.Equal({"Sem registros para imprimir!", "Sem registros para imprimir!"}, mensagens)
    End Sub

End Class
