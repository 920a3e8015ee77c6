Namespace Global.Relatorio.UI

    '// Impressões das reclamações (e da ouvidoria), das vistorias e podas reprovadas e dos documentos de danos elétricos.
    '// Cada uma lê as linhas do documento, carrega rel\<arquivo>.rpt, preenche o cabeçalho cab_retrato.rpt e mostra o
    '// relatório em Apoio.UI.frmRelatorio. O Boolean pModal vem True das impressões feitas logo após registrar o
    '// atendimento (uma janela depois da outra, ShowDialog) e False das telas de consulta (Show).
    Partial Public Module modImpressao

        '// Formulário de vistoria da unidade consumidora: a OS, a unidade (pTabelaUC: "uc" ou "uc_nova_ligacao") e os
        '// motivos de reprovação, marcados os já gravados para a OS
        Public Sub ImprimeReprovacaoVistoriaNovaLigacao(ByVal pProtocolo As Object, ByVal pIdUC As Object, ByVal pTitulo As String, ByVal pServico As String, ByVal pForm As Form, ByVal pModal As Boolean, ByVal pSubProtocolo As Object, ByVal pTabelaUC As String)
            Dim rs As ADODB.Recordset = Nothing
            Dim rsMotivos As ADODB.Recordset = Nothing
            Dim rpt As New CrystalDecisions.CrystalReports.Engine.ReportDocument
            Dim strSQL As String = SqlOSUnidadeReclamacao(pTabelaUC, "")

            If Not ConsultarImpressao(strSQL, rs, pIdUC, pProtocolo, pSubProtocolo) Then Exit Sub
            If Not CarregarImpressao(rpt, "ReprovacaoVistoriaNovaLigacao.rpt", rs) Then Exit Sub

            strSQL = "SELECT m.`id`, m.`descricao`, (r.`id_motivo` IS NOT NULL) AS `reprovado` FROM `motivo_reprovacao` m"
            strSQL &= " LEFT JOIN `os_reprovacao_motivo` r ON (r.`id_motivo` = m.`id` AND r.`protocolo` = ? AND r.`sub_protocolo` = ?)"
            strSQL &= " WHERE m.`ativo` ORDER BY m.`descricao`"
            If Not ConsultarImpressao(strSQL, rsMotivos, pProtocolo, pSubProtocolo) Then Exit Sub
            rpt.Subreports.Item("motivos").SetDataSource(rsMotivos)

            MostrarImpressao(rpt, pTitulo, pServico, "Protocolo: " & pProtocolo & " - " & pSubProtocolo, _
                             "Vistoria - Protocolo " & pProtocolo, pForm, pModal)
        End Sub

        '// Indeferimento da solicitação de corte de árvore ou poda: a OS, a unidade e o motivo da reprovação
        Public Sub ImprimeRepovacaoPoda(ByVal pProtocolo As Object, ByVal pIdUC As Object, ByVal pTitulo As String, ByVal pDescricao As String, ByVal pForm As Form, ByVal pModal As Boolean, ByVal pSubProtocolo As Object, ByVal pTabelaUC As String)
            Dim rs As ADODB.Recordset = Nothing
            Dim strSQL As String = SqlOSUnidadeReclamacao(pTabelaUC, ", (SELECT rp.`motivo` FROM `os_reprovacao` rp WHERE rp.`protocolo` = os.`id` AND rp.`sub_protocolo` = os.`id_sub`" & _
                                                                     " ORDER BY rp.`id` DESC LIMIT 1) AS `motivo_reprovacao`")

            If Not ConsultarImpressao(strSQL, rs, pIdUC, pProtocolo, pSubProtocolo) Then Exit Sub
            MostrarImpressao(rs, "ReprovacaoPoda.rpt", pTitulo, pDescricao, "Protocolo: " & pProtocolo & " - " & pSubProtocolo, _
                             "Indeferimento de Poda - Protocolo " & pProtocolo, pForm, pModal)
        End Sub

        '// Formulário da reclamação (20.xx): a OS com a unidade, o consumidor e o reclamante; os equipamentos
        '// reclamados (danos elétricos) vão para o sub-relatório "equipamentos"
        Public Sub ImprimirReclamacao(ByVal pForm As Form, ByVal pProtocolo As Object, ByVal pSubProtocolo As Object, ByVal pModal As Boolean)
            Dim rs As ADODB.Recordset = Nothing
            Dim rsEquipamentos As ADODB.Recordset = Nothing
            Dim rpt As New CrystalDecisions.CrystalReports.Engine.ReportDocument
            Dim strSQL As String

            strSQL = "SELECT os.`id`, os.`id_sub`, os.`data`, os.`prazo`, os.`id_class_comercial`, os.`descr_class_comercial`, os.`solicitante`,"
            strSQL &= " os.`historico`, os.`mediacao`, os.`acao`, os.`ti`, os.`status`, os.`id_uc`, uc.`nome` AS `nome_uc`, uc.`endereco`, uc.`numero`,"
            strSQL &= " uc.`complemento`, uc.`bairro`, uc.`cidade`, uc.`zlc`, c.`nome` AS `nome_consumidor`, c.`cpf_cnpj` AS `cpf_cnpj_consumidor`,"
            strSQL &= " c.`telefone` AS `telefone_consumidor`, c.`celular` AS `celular_consumidor`, r.`nome` AS `nome_reclamante`,"
            strSQL &= " r.`cpf_cnpj` AS `cpf_cnpj_reclamante`, r.`telefone` AS `telefone_reclamante`, r.`celular` AS `celular_reclamante`"
            strSQL &= " FROM `os` LEFT JOIN `uc` ON (uc.`id` = os.`id_uc`)"
            strSQL &= " LEFT JOIN `consumidor` c ON (c.`id` = os.`id_consumidor`)"
            strSQL &= " LEFT JOIN `reclamante` r ON (r.`id` = os.`id_reclamante`)"
            strSQL &= " WHERE os.`id` = ? AND os.`id_sub` = ?"

            If Not ConsultarImpressao(strSQL, rs, pProtocolo, pSubProtocolo) Then Exit Sub
            If Not CarregarImpressao(rpt, "Reclamacao.rpt", rs) Then Exit Sub

            strSQL = "SELECT `descricao_equipamento`, `marca`, `modelo`, `descricao`, `perecivel` FROM `reclamacao_equipamento`"
            strSQL &= " WHERE `protocolo` = ? AND `sub_protocolo` = ? ORDER BY `id`"
            If Not ConsultarImpressao(strSQL, rsEquipamentos, pProtocolo, pSubProtocolo) Then Exit Sub
            rpt.Subreports.Item("equipamentos").SetDataSource(rsEquipamentos)

            Dim strServico As String = Convert.ToString(rs.Fields("id_class_comercial").Value) & " - " & Convert.ToString(rs.Fields("descr_class_comercial").Value)
            MostrarImpressao(rpt, "RECLAMAÇÃO", strServico, "Protocolo: " & pProtocolo & " - " & pSubProtocolo, _
                             "Reclamação - Protocolo " & pProtocolo, pForm, pModal)
        End Sub

        '// Reclamação de ouvidoria: o registro da ouvidoria com os dados do consumidor
        Public Sub ImprimirReclamacaoOuvidoria(ByVal pForm As Form, ByVal pIdOuvidoria As Object, ByVal pModal As Boolean)
            Dim rs As ADODB.Recordset = Nothing
            Dim rpt As New CrystalDecisions.CrystalReports.Engine.ReportDocument
            Dim strSQL As String

            strSQL = "SELECT o.*, c.`cpf_cnpj`, c.`endereco`, c.`numero`, c.`complemento`, c.`bairro`, c.`municipio`, c.`telefone`, c.`celular`, c.`email`"
            strSQL &= " FROM `ouvidoria` o LEFT JOIN `consumidor` c ON (c.`id` = o.`id_consumidor`)"
            strSQL &= " WHERE o.`id` = ?"

            If Not ConsultarImpressao(strSQL, rs, pIdOuvidoria) Then Exit Sub
            If Not CarregarImpressao(rpt, "ReclamacaoOuvidoria.rpt", rs) Then Exit Sub

            Dim strServico As String = Convert.ToString(rs.Fields("id_classificacao_comercial").Value) & " - " & Convert.ToString(rs.Fields("descricao_classificacao_comercial").Value)
            Dim strProtocolo As String = Convert.ToString(rs.Fields("protocolo").Value) & " - " & Convert.ToString(rs.Fields("protocolo_sub").Value)
            MostrarImpressao(rpt, "RECLAMAÇÃO DE OUVIDORIA", strServico, "Ouvidoria: " & pIdOuvidoria & " - Protocolo: " & strProtocolo, _
                             "Ouvidoria - " & pIdOuvidoria, pForm, pModal)
        End Sub

        '// Conclusão do encaminhamento (laudo de dano elétrico): os laudos da OS com a comunicação da origem pTipoOrigem;
        '// os equipamentos com laudo, a procedência e o valor vão para o sub-relatório "equipamentos"
        Public Sub ImprimeConclusaoEncaminhamento(ByVal pForm As Form, ByVal pProtocolo As Object, ByVal pSubProtocolo As Object, ByVal pTipoOrigem As String)
            Dim rs As ADODB.Recordset = Nothing
            Dim rsEquipamentos As ADODB.Recordset = Nothing
            Dim rpt As New CrystalDecisions.CrystalReports.Engine.ReportDocument
            Dim strSQL As String

            strSQL = "SELECT l.*, uc.`endereco`, uc.`numero`, uc.`complemento`, uc.`bairro`, uc.`cidade`, cm.`id` AS `id_comunicacao`, cm.`data` AS `data_comunicacao`"
            strSQL &= " FROM `laudo_dano_eletrico` l LEFT JOIN `uc` ON (uc.`id` = l.`id_uc`)"
            strSQL &= " LEFT JOIN `comunicacao` cm ON (cm.`id` = (SELECT MAX(`id`) FROM `comunicacao` WHERE `id_origem` = l.`id` AND `tipo_origem` = ?))"
            strSQL &= " WHERE l.`protocolo` = ? AND l.`sub_protocolo` = ? ORDER BY l.`id`"

            If Not ConsultarImpressao(strSQL, rs, pTipoOrigem, pProtocolo, pSubProtocolo) Then Exit Sub
            If Not CarregarImpressao(rpt, "ConclusaoEncaminhamento.rpt", rs) Then Exit Sub

            strSQL = "SELECT `id_laudo`, `descricao_equipamento`, `marca`, `modelo`, `descricao_fornecedor`, `tipo_procedencia`, `valor_conserto`, `motivo_indeferimento`"
            strSQL &= " FROM `reclamacao_equipamento` WHERE `protocolo` = ? AND `sub_protocolo` = ? AND `id_laudo` > 0 ORDER BY `id_laudo`, `id`"
            If Not ConsultarImpressao(strSQL, rsEquipamentos, pProtocolo, pSubProtocolo) Then Exit Sub
            rpt.Subreports.Item("equipamentos").SetDataSource(rsEquipamentos)

            MostrarImpressao(rpt, "LAUDO DE DANO ELÉTRICO", "Protocolo: " & pProtocolo & " - " & pSubProtocolo, "", _
                             "Laudo de Dano Elétrico - Protocolo " & pProtocolo, pForm, False)
        End Sub

        '// Encaminhamento dos equipamentos para avaliação: os equipamentos da OS já encaminhados a uma assistência, com a OS,
        '// a unidade e a comunicação do encaminhamento
        Public Sub ImprimirEncaminhamentoAvaliacao(ByVal pForm As Form, ByVal pProtocolo As Object, ByVal pSubProtocolo As Object)
            Dim rs As ADODB.Recordset = Nothing
            Dim strSQL As String

            strSQL = "SELECT e.`descricao_equipamento`, e.`marca`, e.`modelo`, e.`descricao`, e.`id_fornecedor`, e.`descricao_fornecedor`, e.`data_encaminhamento`,"
            strSQL &= " os.`id`, os.`id_sub`, os.`data`, os.`solicitante`, os.`historico`, os.`id_uc`, uc.`nome` AS `nome_uc`, uc.`endereco`, uc.`numero`,"
            strSQL &= " uc.`complemento`, uc.`bairro`, uc.`cidade`, cm.`id` AS `id_comunicacao`, cm.`nome_colaborador`"
            strSQL &= " FROM `reclamacao_equipamento` e INNER JOIN `os` ON (os.`id` = e.`protocolo` AND os.`id_sub` = e.`sub_protocolo`)"
            strSQL &= " LEFT JOIN `uc` ON (uc.`id` = os.`id_uc`)"
            strSQL &= " LEFT JOIN `comunicacao` cm ON (cm.`id` = (SELECT MAX(`id`) FROM `comunicacao` WHERE `protocolo` = os.`id` AND `protocolo_sub` = os.`id_sub` AND `tipo_origem` = 'ENCAMINHAMENTO_AVALIACAO'))"
            strSQL &= " WHERE e.`protocolo` = ? AND e.`sub_protocolo` = ? AND e.`id_fornecedor` > 0 ORDER BY e.`descricao_fornecedor`, e.`id`"

            If Not ConsultarImpressao(strSQL, rs, pProtocolo, pSubProtocolo) Then Exit Sub
            MostrarImpressao(rs, "EncaminhamentoAvaliacao.rpt", "ENCAMINHAMENTO DE EQUIPAMENTOS PARA AVALIAÇÃO", "Protocolo: " & pProtocolo & " - " & pSubProtocolo, "", _
                             "Encaminhamento para Avaliação - Protocolo " & pProtocolo, pForm, False)
        End Sub

        '// Análise de perturbação no período: as análises da OS com a unidade e a comunicação da origem pTipoOrigem
        Public Sub ImprimeAnalisePerturbacao(ByVal pForm As Form, ByVal pProtocolo As Object, ByVal pSubProtocolo As Object, ByVal pTipoOrigem As String)
            Dim rs As ADODB.Recordset = Nothing
            Dim strSQL As String

            strSQL = "SELECT a.*, uc.`endereco`, uc.`numero`, uc.`complemento`, uc.`bairro`, uc.`cidade`, cm.`id` AS `id_comunicacao`, cm.`data` AS `data_comunicacao`"
            strSQL &= " FROM `analise_perturbacao` a LEFT JOIN `uc` ON (uc.`id` = a.`id_uc`)"
            strSQL &= " LEFT JOIN `comunicacao` cm ON (cm.`id` = (SELECT MAX(`id`) FROM `comunicacao` WHERE `id_origem` = a.`id` AND `tipo_origem` = ?))"
            strSQL &= " WHERE a.`protocolo` = ? AND a.`sub_protocolo` = ? ORDER BY a.`id`"

            If Not ConsultarImpressao(strSQL, rs, pTipoOrigem, pProtocolo, pSubProtocolo) Then Exit Sub
            MostrarImpressao(rs, "AnalisePerturbacao.rpt", "ANÁLISE DE PERTURBAÇÃO", "Protocolo: " & pProtocolo & " - " & pSubProtocolo, "", _
                             "Análise de Perturbação - Protocolo " & pProtocolo, pForm, False)
        End Sub

        '// A OS (protocolo e sub nos dois últimos marcadores) com a unidade de pTabelaUC cujo id vai no primeiro
        Private Function SqlOSUnidadeReclamacao(ByVal pTabelaUC As String, ByVal pCamposExtras As String) As String
            Dim strSQL As String = "SELECT os.`id`, os.`id_sub`, os.`data`, os.`solicitante`, os.`historico`, os.`id_class_comercial`, os.`descr_class_comercial`,"
            strSQL &= " u.`id` AS `id_uc`, u.`nome`, u.`cpf_cnpj`, u.`endereco`, u.`numero`, u.`complemento`, u.`bairro`, u.`cidade`, u.`zlc`, u.`tipo_fase`" & pCamposExtras
            strSQL &= " FROM `os` INNER JOIN `" & pTabelaUC.Replace("`", "") & "` u ON (u.`id` = ?)"
            strSQL &= " WHERE os.`id` = ? AND os.`id_sub` = ?"
            Return strSQL
        End Function

    End Module

End Namespace
