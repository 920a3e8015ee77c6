Imports CrystalDecisions.CrystalReports.Engine
Imports Modulos
Imports Relatorio.UI

''' <summary>As impressões de Relatorio.UI.modImpressao da tensão de fornecimento, da aferição de medidor, do contrato,
''' da autorização de débito e da transferência de titularidade, chamadas como as telas chamam.</summary>
<Collection("MelreLia")>
Public Class ImpressaoContratoTestes
    Inherits TestesDeImpressao

    Public Sub New(amb As Ambiente)
        MyBase.New(amb)
    End Sub

    ''' <summary>
    ''' Reads the first row of the table behind the "cab_retrato.rpt" subreport and checks the
    ''' company name, title and subtitle in that order. The company is always expected as "EMPRESA
    ''' DOS TESTES", and each print supplies its own title and subtitle. Rows(0) throws if the
    ''' header subreport has no row at all.
    ''' </summary>
    Private Shared Sub Cabecalho(rpt As ReportDocument, titulo As String, subtitulo As String)
        Dim cab = rpt.Subreports("cab_retrato.rpt").Data.Tables(0).Rows(0)
        Assert.Equal({"EMPRESA DOS TESTES", titulo, subtitulo}, Campos(cab, "razao_social", "titulo", "subtitulo"))
    End Sub

    <Fact>
    Public Sub LaudoDeTensaoTrazAsLeiturasDoLaudoComAFaixaDoPadrao()
        ' Clears all three laudo tables so that only these rows exist. Laudo 13 shares the padrão
        ' and has its own reading of 5, but the expected rows hold only the readings 1000 and 8 of
        ' laudo 12. That proves the print filters by protocol 2024000601 and sub 1.
        Ambiente.Sql("DELETE FROM `laudo_tensao`; DELETE FROM `laudo_tensao_det`; DELETE FROM `laudo_tensao_padrao`;" &
                     "INSERT INTO `laudo_tensao_padrao` (`id`, `descricao`, `minimo`, `maximo`) VALUES (1, 'ADEQUADA', 202, 231);" &
                     "INSERT INTO `laudo_tensao` (`id`, `protocolo`, `protocolo_sub`, `nome_uc`, `procedente`) VALUES (12, 2024000601, 1, 'UC DA TENSAO', 1), (13, 2024000602, 1, 'OUTRO', 0);" &
                     "INSERT INTO `laudo_tensao_det` (`id_laudo`, `id_tipo_tensao`, `descricao`, `leitura`) VALUES (12, 1, 'ADEQUADA', 1000), (12, 1, 'ADEQUADA', 8), (13, 1, 'ADEQUADA', 5)", amb.Esquema)
        ' Como frmReclamacaoTensaoFornecLaudo: protocolo e sub Double, o código do laudo como está na caixa.
        Dim rpt = Mostrado(Sub(dono) modImpressao.ImprimeLaudoTensaoFornecimento(dono, 2024000601.0, 1.0, "00012"))
        ' mensagens holds the warnings shown during the call. None is expected when the laudo
        ' exists.
        Assert.Empty(mensagens)
        Assert.Equal("LaudoTensaoFornecimento.rpt", rpt.Name)
        ' The comparison is ordered, so the rows must come back as 1000 and then 8, the order they
        ' were inserted. CInt turns the numeric columns into whole numbers before they are joined
        ' into text. Each row carries minimo 202 from the single padrão row.
        Assert.Equal({"UC DA TENSAO|1000|202", "UC DA TENSAO|8|202"},
                     Linhas(rpt).Select(Function(r) r("nome_uc") & "|" & CInt(r("leitura_tensao")) & "|" & CInt(r("minimo"))))
        ' The laudo code reaches the pCodigoLaudo parameter exactly as typed, "00012" with its
        ' leading zeros, and not as the number 12.
        Assert.Equal("00012", rpt.Parameters("pCodigoLaudo"))
        ' The Double protocol 2024000601.0 and sub 1.0 must print as whole numbers, giving
        ' "Protocolo: 2024000601 - 1".
        Cabecalho(rpt, "LAUDO DE TENSÃO DE FORNECIMENTO", "Protocolo: 2024000601 - 1")
    End Sub

    <Fact>
    Public Sub ComunicacaoDeTensaoVaiParaOEnderecoDaUnidadeComONumeroDado()
        ' Comunicação 6 has the same protocol as comunicação 5 but sub 2, so the single row
        ' expected below shows that the sub passed in filters the rows. Unit 81 supplies the
        ' address and the number.
        Ambiente.Sql("DELETE FROM `comunicacao`; DELETE FROM `uc`;" &
                     "INSERT INTO `uc` (`id`, `endereco`, `numero`, `cidade`) VALUES (81, 'RUA DA TENSAO', '45', 'CIDADE DOS TESTES');" &
                     "INSERT INTO `comunicacao` (`id`, `protocolo`, `protocolo_sub`, `id_uc`, `nome_uc`, `data_variavel`) VALUES " &
                     "(5, 2024000701, 1, 81, 'LUIZ DA TENSAO', '2024-03-10 09:00:00'), (6, 2024000701, 2, 81, 'OUTRA SUB', NULL)", amb.Esquema)
        ' Como frmComunicacaoTensaoFornecimento: CStr do protocolo e do sub, "código/ano" e CDbl do código da unidade.
        Dim rpt = Mostrado(Sub(dono) modImpressao.ImprimeComunicacaoTensaoFornecimento(dono, CStr(2024000701.0), CStr(1.0), "00005/2024", CDbl("81")))
        Assert.Empty(mensagens)
        Assert.Equal("ComunicacaoTensaoFornecimento.rpt", rpt.Name)
        ' Only comunicação 5 matches. Its nome_uc comes from the comunicação itself, while
        ' endereco and numero come from unit 81 through id_uc.
        Dim c = Assert.Single(Linhas(rpt))
        Assert.Equal({"LUIZ DA TENSAO", "RUA DA TENSAO", "45"}, Campos(c, "nome_uc", "endereco", "numero"))
        ' data_variavel must come back as a DateTime equal to the stored 2024-03-10 09:00, not as
        ' text.
        Assert.Equal(New DateTime(2024, 3, 10, 9, 0, 0), c("data_variavel"))
        ' The "código/ano" text passes unchanged into the pNumero parameter. The same text appears
        ' again in the header subtitle.
        Assert.Equal("00005/2024", rpt.Parameters("pNumero"))
        Cabecalho(rpt, "COMUNICAÇÃO DE TENSÃO DE FORNECIMENTO", "N.º 00005/2024")
    End Sub

    <Fact>
    Public Sub OficioDeAfericaoTrazOLaudoDaComunicacaoDaOrigemEOMedidorDaUnidade()
        ' The medidor lives in the separate medição integration schema, so numero_medidor
        ' "MED-9201" can only appear if the print reads that schema through uc.id_medidor.
        Ambiente.Sql("INSERT INTO `medidor` (`id`, `numero`) VALUES (9201, 'MED-9201')", amb.Integracao("medicao"))
        ' Comunicações 7 and 8 share protocol, sub, unit and origin 93 and differ only in
        ' tipo_origem. The single expected row, id 7, shows that the print filters on the origin
        ' passed in.
        Ambiente.Sql("DELETE FROM `comunicacao`; DELETE FROM `afericao_medidor_laudo`; DELETE FROM `uc`;" &
                     "INSERT INTO `uc` (`id`, `endereco`, `id_medidor`) VALUES (91, 'RUA DO MEDIDOR', 9201);" &
                     "INSERT INTO `afericao_medidor_laudo` (`id`, `protocolo`, `sub_protocolo`, `descricao`, `procedente`) VALUES (93, 2024000801, 1, 'MEDIDOR DENTRO DA MARGEM', 0);" &
                     "INSERT INTO `comunicacao` (`id`, `protocolo`, `protocolo_sub`, `id_uc`, `id_origem`, `tipo_origem`) VALUES " &
                     "(7, 2024000801, 1, 91, 93, 'RETORNO_AFERICAO'), (8, 2024000801, 1, 91, 93, 'OUTRA_ORIGEM')", amb.Esquema)
        ' Como frmAfericaoMedidor: CStr do protocolo (Long) e do sub (Integer) e a origem das comunicações da tela.
        Dim rpt = Mostrado(Sub(dono) modImpressao.ImprimeOficioAfericaoMedidor(dono, CStr(2024000801L), CStr(1), "RETORNO_AFERICAO"))
        Assert.Empty(mensagens)
        Assert.Equal("OficioAfericaoMedidor.rpt", rpt.Name)
        Dim c = Assert.Single(Linhas(rpt))
        ' Each field comes from a different table: descricao from afericao_medidor_laudo 93
        ' through id_origem, endereco from unit 30, and numero_medidor from medidor 9201.
        Assert.Equal({"7", "MEDIDOR DENTRO DA MARGEM", "RUA DO MEDIDOR", "MED-9201"}, Campos(c, "id_comunicacao", "descricao", "endereco", "numero_medidor"))
        ' The Long protocol and Integer sub were passed as text, and they still print as
        ' "2024000801 - 1".
        Cabecalho(rpt, "OFÍCIO DE AFERIÇÃO DE MEDIDOR", "Protocolo: 2024000801 - 1")
    End Sub

    <Fact>
    Public Sub ContratoLeAUnidadeEOTitularDasTabelasDadasOuAvisaQueNaoHaRegistro()
        ' Both uc and uc_nova_ligacao hold id 30, and both consumidor and reclamante hold id 33,
        ' each with a different name. The expected "UC DA LIGACAO NOVA" and "RITA RECLAMANTE" show
        ' that the table names passed in decide where the unit and the holder are read.
        Ambiente.Sql("DELETE FROM `uc`; DELETE FROM `uc_nova_ligacao`; DELETE FROM `consumidor`; DELETE FROM `reclamante`;" &
                     "INSERT INTO `uc` (`id`, `nome`, `id_consumidor`) VALUES (30, 'UC ANTIGA', 33);" &
                     "INSERT INTO `uc_nova_ligacao` (`id`, `nome`, `grupo`, `id_consumidor`) VALUES (30, 'UC DA LIGACAO NOVA', 'B', 33);" &
                     "INSERT INTO `consumidor` (`id`, `nome`) VALUES (33, 'CONSUMIDOR ERRADO');" &
                     "INSERT INTO `reclamante` (`id`, `nome`, `cpf_cnpj`, `estado_civil`) VALUES (33, 'RITA RECLAMANTE', '99988877766', 'CASADA')", amb.Esquema)
        ' Como frmAtendimentoNovaLigacao.Salvar ao fim do atendimento de uma unidade nova pedida por um reclamante.
        Dim rpt = Mostrado(Sub(dono) modImpressao.ImprimirContratoNovaLigacao(dono, True, "30", "uc_nova_ligacao", LCase("Reclamante")))
        Assert.Empty(mensagens)
        ' This call passes True as its second argument, and the report is expected to open
        ' modally.
        Assert.True(modal)
        Assert.Equal("ContratoNovaLigacao.rpt", rpt.Name)
        Dim u = Assert.Single(Linhas(rpt))
        Assert.Equal({"UC DA LIGACAO NOVA", "B", "RITA RECLAMANTE", "99988877766", "CASADA"},
                     Campos(u, "nome", "grupo", "nome_titular", "cpf_cnpj_titular", "estado_civil_titular"))
        ' The subtitle shows the unit code exactly as it was passed, "30".
        Cabecalho(rpt, "CONTRATO DE FORNECIMENTO DE ENERGIA ELÉTRICA", "Unidade Consumidora: 30")

        ' Unidade que não existe: avisa e não abre relatório.
        Assert.Empty(Mostrados(Sub(dono) modImpressao.ImprimirContratoNovaLigacao(dono, False, 31, "uc", "consumidor")))
        ' Unit 31 is in neither uc nor uc_nova_ligacao, so no report opens. The only message is
        ' the no-records warning. Here the code is passed as the Integer 31 rather than as text.
        Assert.Equal({"Sem registros para imprimir!"}, mensagens)
    End Sub

    <Fact>
    Public Sub AutorizacaoDeDebitoUsaORelatorioDaConfiguracaoComAContaDaUnidade()
        ' REPLACE INTO sets the configuration key whatever was there before. The report name
        ' checked below is taken from this row. Unit 34 carries the bank, branch and account
        ' fields that the authorization prints.
        Ambiente.Sql("DELETE FROM `uc`; REPLACE INTO `configuracoes` (`nome`, `valor`) VALUES ('sistema.rpt.AutorizacaoDebitoCC', 'AutorizacaoDebito.rpt');" &
                     "INSERT INTO `uc` (`id`, `nome`, `zlc`, `descricao_banco`, `agencia`, `conta_corrente`) VALUES (34, 'BETO DEBITO', '001.02.000003', 'BANCO X', '1234', '56789-0')", amb.Esquema)
        ' Como frmTransfLigacao.Salvar ao concluir a transferência de uma unidade com agência e conta.
        Dim rpt = Mostrado(Sub(dono) modImpressao.ImprimirAutorizacaoDebito("uc", 34, dono, False))
        Assert.Empty(mensagens)
        ' The last argument False goes with a report that is not modal.
        Assert.False(modal)
        Assert.Equal("AutorizacaoDebito.rpt", rpt.Name)
        Assert.Equal({"BETO DEBITO", "001.02.000003", "BANCO X", "1234", "56789-0"},
                     Campos(Assert.Single(Linhas(rpt)), "nome", "zlc", "descricao_banco", "agencia", "conta_corrente"))
        ' The pNomeEmpresa parameter holds the same company name that the header shows.
        Assert.Equal("EMPRESA DOS TESTES", rpt.Parameters("pNomeEmpresa"))
        ' This print leaves the header subtitle empty.
        Cabecalho(rpt, "PEDIDO DE AUTORIZAÇÃO DE DÉBITO", "")
    End Sub

    <Fact>
    Public Sub TransferenciaImprimeODemonstrativoEAAutorizacaoComOTitularAnteriorEONovo()
        ' The protocol is kept as text because it is spliced into the SQL, compared with
        ' pProtocolo and appended to both subtitles.
        Const protocolo As String = "2024000901"
        ' The os row links the protocol to unit 35. At the start, that unit's holder is consumidor
        ' 36.
        Ambiente.Sql("DELETE FROM `uc`; DELETE FROM `consumidor`; DELETE FROM `os`;" &
                     "INSERT INTO `consumidor` (`id`, `nome`) VALUES (36, 'ANTIGO TITULAR'), (37, 'NOVO TITULAR');" &
                     "INSERT INTO `uc` (`id`, `zlc`, `id_consumidor`) VALUES (35, '001.02.000035', 36);" &
                     "INSERT INTO `os` (`id`, `id_sub`, `id_uc`) VALUES (" & protocolo & ", 1, 35)", amb.Esquema)
        ' A unidade muda de titular entre as auditorias antes ("O") e depois ("U"), como em frmTransfLigacao.Salvar.
        Dim tela As New Tela
        ' The audit steps run inside Tela.Executar after amb.UsarEmpresa. Any messages they raise
        ' are collected in tela.Mensagens, which must be empty afterwards.
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          classPrincipal.AtualizaBancoDeDados()
                          ' The order of the next three calls is what the demonstrativo checks.
                          ' The "O" audit is saved while unit 35 still points to consumidor 36.
                          ' The UPDATE then moves it to 37, and the "U" audit is saved after that.
                          classPrincipal.SalvarAuditoria("uc", 35, "O", protocolo, 0, "30.11")
                          ' The holder is changed directly in the database between the two audits,
                          ' which is where the test expects the change of holder.
                          classMySQL.Executar("UPDATE `uc` SET `id_consumidor` = 37 WHERE `id` = 35", True, True, 0)
                          classPrincipal.SalvarAuditoria("uc", 35, "U", protocolo, 0, "30.11")
                      End Sub)
        Assert.Empty(tela.Mensagens)

        ' Como o botão de impressão da transferência de frmOrdemServicoVisualizacao.Impressoes.
        Dim rpts = Mostrados(Sub(dono)
                                 ' Both prints run in one callback, so Mostrados returns both
                                 ' reports. The name check below expects them in the order they
                                 ' were called.
                                 modImpressao.ImprimirTranseferenciaTitularidade(protocolo, dono)
                                 ' The unit id is read back from the os row by its protocol, which
                                 ' gives 35 here, and is then handed to the authorization.
                                 modImpressao.ImprimirAutorizacaoTransferencia(classPrincipal.GetValorCampoTabela("id_uc", "os", "id='" & protocolo & "'", 0, True), protocolo, dono)
                             End Sub)
        Assert.Empty(mensagens)
        Assert.Equal({"TransferenciaTitularidade.rpt", "AutorizacaoTransferencia.rpt"}, rpts.Select(Function(r) r.Name))
        ' There is one audit row per event, in the order O then U. Each row carries the holder's
        ' name as it stood at that audit.
        Assert.Equal({"O|ANTIGO TITULAR", "U|NOVO TITULAR"}, Linhas(rpts(0)).Select(Function(r) String.Join("|", Campos(r, "evento_auditoria", "nome_consumidor"))))
        Assert.Equal(protocolo, rpts(0).Parameters("pProtocolo"))
        Cabecalho(rpts(0), "DEMONSTRATIVO DE ALTERAÇÃO CADASTRAL", "Transferência de Titularidade - Protocolo: " & protocolo)
        ' The authorization has a single row that holds the current holder (37) and the previous
        ' one (36) side by side.
        Assert.Equal({"001.02.000035", "NOVO TITULAR", "ANTIGO TITULAR"},
                     Campos(Assert.Single(Linhas(rpts(1))), "zlc", "nome_consumidor", "nome_consumidor_anterior"))
        Cabecalho(rpts(1), "AUTORIZAÇÃO DE TRANSFERÊNCIA DE TITULARIDADE", "Protocolo: " & protocolo)
    End Sub

End Class
