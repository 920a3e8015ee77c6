Namespace Global.Relatorio.UI

    '// Impressões do laudo e da comunicação de tensão de fornecimento, do ofício de aferição de medidor, do contrato de
    '// fornecimento, da autorização de débito e dos documentos da transferência de titularidade. Cada uma lê as linhas
    '// do documento, carrega rel\<arquivo>.rpt, preenche o cabeçalho cab_retrato.rpt e mostra o relatório em
    '// Apoio.UI.frmRelatorio. O Boolean pModal vem True das impressões feitas logo após registrar o atendimento (uma
    '// janela depois da outra, ShowDialog) e False das telas de consulta (Show).
    Partial Public Module modImpressao

        '// Laudo de tensão de fornecimento n.º pCodigoLaudo ("00012"), uma linha por leitura (laudo_tensao_det) com a faixa
        '// do padrão de tensão lido
        Public Sub ImprimeLaudoTensaoFornecimento(ByVal pForm As Form, ByVal pProtocolo As Object, ByVal pSubProtocolo As Object, ByVal pCodigoLaudo As String)
            Dim rs As ADODB.Recordset = Nothing
            Dim strSQL As String

            strSQL = "SELECT l.*, d.`descricao` AS `descricao_tensao`, d.`intervalo` AS `intervalo_tensao`, d.`leitura` AS `leitura_tensao`,"
            strSQL &= " d.`eficiencia` AS `eficiencia_tensao`, p.`minimo`, p.`maximo`"
            strSQL &= " FROM `laudo_tensao` l LEFT JOIN `laudo_tensao_det` d ON (d.`id_laudo` = l.`id`)"
            strSQL &= " LEFT JOIN `laudo_tensao_padrao` p ON (p.`id` = d.`id_tipo_tensao`)"
            strSQL &= " WHERE l.`id` = ? ORDER BY d.`id`"

            If Not ConsultarImpressao(strSQL, rs, Val(pCodigoLaudo)) Then Exit Sub
            MostrarImpressao(rs, "LaudoTensaoFornecimento.rpt", "LAUDO DE TENSÃO DE FORNECIMENTO", "Protocolo: " & pProtocolo & " - " & pSubProtocolo, "", _
                             "Laudo de Tensão de Fornecimento N.º " & pCodigoLaudo, pForm, False, "pCodigoLaudo", pCodigoLaudo)
        End Sub

        '// Comunicação de tensão de fornecimento da OS ao consumidor, no endereço da unidade pIdUC; pNumero = "codigo/ano"
        Public Sub ImprimeComunicacaoTensaoFornecimento(ByVal pForm As Form, ByVal pProtocolo As String, ByVal pSubProtocolo As String, ByVal pNumero As String, ByVal pIdUC As Double)
            Dim rs As ADODB.Recordset = Nothing
            Dim strSQL As String

            strSQL = "SELECT c.*, uc.`endereco`, uc.`numero`, uc.`complemento`, uc.`bairro`, uc.`cidade`, uc.`uf`, uc.`cep`, uc.`zlc`"
            strSQL &= " FROM `comunicacao` c LEFT JOIN `uc` ON (uc.`id` = ?)"
            strSQL &= " WHERE c.`protocolo` = ? AND c.`protocolo_sub` = ?"

            If Not ConsultarImpressao(strSQL, rs, pIdUC, pProtocolo, pSubProtocolo) Then Exit Sub
            MostrarImpressao(rs, "ComunicacaoTensaoFornecimento.rpt", "COMUNICAÇÃO DE TENSÃO DE FORNECIMENTO", "N.º " & pNumero, "", _
                             "Comunicação de Tensão de Fornecimento N.º " & pNumero, pForm, False, "pNumero", pNumero)
        End Sub

        '// Ofício do retorno da aferição do medidor: a comunicação da OS com origem pTipoOrigem ("RETORNO_AFERICAO"), o
        '// laudo da aferição (id_origem), a unidade e o número do medidor aferido (o retirado, ou o da unidade)
        Public Sub ImprimeOficioAfericaoMedidor(ByVal pForm As Form, ByVal pProtocolo As String, ByVal pSubProtocolo As String, ByVal pTipoOrigem As String)
            Dim rs As ADODB.Recordset = Nothing
            Dim strSQL As String

            strSQL = "SELECT a.*, c.`id` AS `id_comunicacao`, c.`data` AS `data_comunicacao`, c.`id_uc`, c.`nome_uc`, c.`nome_solicitante`,"
            strSQL &= " c.`id_class_comercial`, c.`descricao_class_comercial`, uc.`endereco`, uc.`numero`, uc.`complemento`, uc.`bairro`,"
            strSQL &= " uc.`cidade`, uc.`uf`, uc.`cep`, uc.`zlc`, med.`numero` AS `numero_medidor`"
            strSQL &= " FROM `comunicacao` c INNER JOIN `afericao_medidor_laudo` a ON (a.`id` = c.`id_origem`)"
            strSQL &= " LEFT JOIN `uc` ON (uc.`id` = c.`id_uc`)"
            strSQL &= " LEFT JOIN `" & classPrincipal.strBD_Medicao & "`.`medidor` med ON (med.`id` = IFNULL(a.`id_medidor_retirado`, uc.`id_medidor`))"
            strSQL &= " WHERE c.`protocolo` = ? AND c.`protocolo_sub` = ? AND c.`tipo_origem` = ?"

            If Not ConsultarImpressao(strSQL, rs, pProtocolo, pSubProtocolo, pTipoOrigem) Then Exit Sub
            MostrarImpressao(rs, "OficioAfericaoMedidor.rpt", "OFÍCIO DE AFERIÇÃO DE MEDIDOR", "Protocolo: " & pProtocolo & " - " & pSubProtocolo, "", _
                             "Ofício de Aferição de Medidor - Protocolo " & pProtocolo, pForm, False)
        End Sub

        '// Contrato de fornecimento da unidade (pTabelaUC: "uc" ou "uc_nova_ligacao") com o titular, lido de
        '// pTabelaSolicitante ("consumidor" ou "reclamante") pelo id_consumidor da unidade, como a nova ligação os liga
        Public Sub ImprimirContratoNovaLigacao(ByVal pForm As Form, ByVal pModal As Boolean, ByVal pIdUC As Object, ByVal pTabelaUC As String, ByVal pTabelaSolicitante As String)
            Dim rs As ADODB.Recordset = Nothing
            Dim strSQL As String

            strSQL = "SELECT u.*, s.`nome` AS `nome_titular`, s.`cpf_cnpj` AS `cpf_cnpj_titular`, s.`rg` AS `rg_titular`,"
            strSQL &= " s.`orgao_expedicao` AS `orgao_expedicao_titular`, s.`descricao_nacionalidade` AS `nacionalidade_titular`,"
            strSQL &= " s.`estado_civil` AS `estado_civil_titular`, s.`profissao` AS `profissao_titular`"
            strSQL &= " FROM `" & pTabelaUC.Replace("`", "") & "` u LEFT JOIN `" & pTabelaSolicitante.Replace("`", "") & "` s ON (s.`id` = u.`id_consumidor`)"
            strSQL &= " WHERE u.`id` = ?"

            If Not ConsultarImpressao(strSQL, rs, pIdUC) Then Exit Sub
            MostrarImpressao(rs, "ContratoNovaLigacao.rpt", "CONTRATO DE FORNECIMENTO DE ENERGIA ELÉTRICA", "Unidade Consumidora: " & pIdUC, "", _
                             "Contrato de Fornecimento - UC " & pIdUC, pForm, pModal)
        End Sub

        '// Autorização de débito em conta corrente da unidade (pTabelaUC: "uc" ou "uc_nova_ligacao"), no relatório que a
        '// configuração sistema.rpt.AutorizacaoDebitoCC nomeia
        Public Sub ImprimirAutorizacaoDebito(ByVal pTabelaUC As String, ByVal pIdUC As Object, ByVal pForm As Form, ByVal pModal As Boolean)
            Dim rs As ADODB.Recordset = Nothing
            Dim strSQL As String

            strSQL = "SELECT `zlc`, `nome`, `endereco`, `numero`, `bairro`, `complemento`, `cidade`, `uf`, `cep`, `cpf_cnpj`, `rg`,"
            strSQL &= " `id_banco`, `descricao_banco`, `agencia`, `conta_corrente`"
            strSQL &= " FROM `" & pTabelaUC.Replace("`", "") & "` WHERE `id` = ?"

            If Not ConsultarImpressao(strSQL, rs, pIdUC) Then Exit Sub
            ImprimirAutorizacaoDebito(rs, CStr(classPrincipal.GetConfig("sistema.rpt.AutorizacaoDebitoCC", "", "", "")), "PEDIDO DE AUTORIZAÇÃO DE DÉBITO", pForm, pModal)
        End Sub

        '// Pedido de autorização (ou de cancelamento, pTitulo) de débito com as linhas de prs: a da unidade, ou a do
        '// convênio que frmConveniosTaxasDiversos monta em temp_convenios
        Public Sub ImprimirAutorizacaoDebito(ByVal prs As ADODB.Recordset, ByVal pArquivo As String, ByVal pTitulo As String, ByVal pForm As Form, ByVal pModal As Boolean)
            MostrarImpressao(prs, pArquivo, pTitulo, "", "", "PEDIDO DE AUTORIZAÇÃO", pForm, pModal, "pNomeEmpresa", Global.MelreLia.modPrincipal.BuscarDadosEmpresa("razao_social"))
        End Sub

        '// Autorização de transferência de titularidade da unidade: o titular atual e o anterior, o da auditoria da
        '// unidade gravada antes da alteração ("O") no protocolo da transferência
        Public Sub ImprimirAutorizacaoTransferencia(ByVal pIdUC As Object, ByVal pProtocolo As Object, ByVal pForm As Form)
            Dim rs As ADODB.Recordset = Nothing
            Dim strSQL As String

            strSQL = "SELECT uc.*, c.`nome` AS `nome_consumidor`, c.`cpf_cnpj` AS `cpf_cnpj_consumidor`, c.`rg` AS `rg_consumidor`,"
            strSQL &= " ca.`nome` AS `nome_consumidor_anterior`, ca.`cpf_cnpj` AS `cpf_cnpj_consumidor_anterior`, ca.`rg` AS `rg_consumidor_anterior`"
            strSQL &= " FROM `uc` LEFT JOIN `consumidor` c ON (c.`id` = uc.`id_consumidor`)"
            strSQL &= " LEFT JOIN `uc_auditoria` a ON (a.`id` = uc.`id` AND a.`protocolo` = ? AND a.`evento_auditoria` = 'O')"
            strSQL &= " LEFT JOIN `consumidor` ca ON (ca.`id` = a.`id_consumidor`)"
            strSQL &= " WHERE uc.`id` = ?"

            If Not ConsultarImpressao(strSQL, rs, pProtocolo, pIdUC) Then Exit Sub
            MostrarImpressao(rs, "AutorizacaoTransferencia.rpt", "AUTORIZAÇÃO DE TRANSFERÊNCIA DE TITULARIDADE", "Protocolo: " & pProtocolo, "", _
                             "Autorização de Transferência - Protocolo " & pProtocolo, pForm, False, "pProtocolo", pProtocolo)
        End Sub

        '// Demonstrativo de alteração cadastral da transferência de titularidade: a unidade antes ("O") e depois ("U") da
        '// alteração, da auditoria gravada no protocolo, com o consumidor de cada uma
        Public Sub ImprimirTranseferenciaTitularidade(ByVal pProtocolo As String, ByVal pForm As Form)
            Dim rs As ADODB.Recordset = Nothing
            Dim strSQL As String

            strSQL = "SELECT a.*, c.`nome` AS `nome_consumidor`, c.`cpf_cnpj` AS `cpf_cnpj_consumidor`"
            strSQL &= " FROM `uc_auditoria` a LEFT JOIN `consumidor` c ON (c.`id` = a.`id_consumidor`)"
            strSQL &= " WHERE a.`protocolo` = ? ORDER BY a.`id_auditoria`"

            If Not ConsultarImpressao(strSQL, rs, pProtocolo) Then Exit Sub
            MostrarImpressao(rs, "TransferenciaTitularidade.rpt", "DEMONSTRATIVO DE ALTERAÇÃO CADASTRAL", "Transferência de Titularidade - Protocolo: " & pProtocolo, "", _
                             "Demonstrativo de Alteração Cadastral - Protocolo " & pProtocolo, pForm, False, "pProtocolo", pProtocolo)
        End Sub

    End Module

End Namespace
