Namespace Global.Relatorio.UI

    '// Impressões do atendimento e da ordem de serviço: o protocolo de atendimento, a OS, o croqui (a configuração
    '// sistema.rpt.croqui.SubImpressao diz às telas qual das duas rotinas de croqui chamar), o levantamento de carga
    '// instalada e o histórico completo da OS. Cada uma lê as linhas do documento, carrega rel\<arquivo>.rpt, preenche o
    '// cabeçalho e mostra o relatório em Apoio.UI.frmRelatorio. O Boolean pModal vem True das impressões feitas logo após
    '// registrar o atendimento (uma janela depois da outra, ShowDialog) e False das telas de consulta (Show).
    Partial Public Module modImpressao

        '// Protocolo de atendimento entregue ao solicitante: o serviço (código ou nome) e a descrição, o solicitante e o
        '// CPF/CNPJ, e o texto que a tela monta (unidade, endereço, motivo...), com a data e a hora do servidor
        Public Sub AtendimentoProtocolo(ByVal pForm As Form, ByVal pProtocolo As Object, ByVal pSubProtocolo As Object, ByVal pServico As String, Optional ByVal pDescricao As String = "", Optional ByVal pModal As Boolean = True, Optional ByVal pSolicitante As String = "", Optional ByVal pCpfCnpj As String = "", Optional ByVal pObservacao As String = "")
            Dim rs As ADODB.Recordset = Nothing
            Dim strSQL As String

            strSQL = "SELECT ? AS `protocolo`, ? AS `sub_protocolo`, ? AS `servico`, ? AS `descricao`, ? AS `solicitante`, ? AS `cpf_cnpj`, ? AS `observacao`, ? AS `atendente`, NOW() AS `data_hora`"
            If Not ConsultarImpressao(strSQL, rs, pProtocolo, pSubProtocolo, pServico, pDescricao, pSolicitante, pCpfCnpj, pObservacao, classPrincipal.usuario.nome) Then Exit Sub
            MostrarImpressao(rs, "ProtocoloAtendimento.rpt", "PROTOCOLO DE ATENDIMENTO", pServico, "Protocolo: " & pProtocolo & " - " & pSubProtocolo, _
                             "Protocolo de Atendimento " & pProtocolo, pForm, pModal)
        End Sub

        '// Ordem de serviço para a equipe de campo: a OS e a unidade consumidora pIdUC (pTabelaUC: "uc" ou
        '// "uc_nova_ligacao"); pHistorico e pServico vão como parâmetros
        Public Sub ImprimeOS(ByVal pProtocolo As Object, ByVal pIdUC As Object, ByVal pHistorico As String, ByVal pServico As String, ByVal pForm As Form, Optional ByVal pModal As Boolean = False, Optional ByVal pSubProtocolo As Object = 0, Optional ByVal pTabelaUC As String = "uc")
            Dim rs As ADODB.Recordset = Nothing
            Dim strSQL As String

            strSQL = "SELECT os.`id` AS `protocolo`, os.`id_sub` AS `sub_protocolo`, os.`data`, os.`prazo`, os.`solicitante`, os.`id_class_comercial`, os.`descr_class_comercial`,"
            strSQL &= " os.`descricao_motivo`, os.`ti`, os.`tipo_fase`, os.`kw`, u.`id` AS `id_uc`, u.`nome`, u.`cpf_cnpj`, u.`rg`, u.`telefone`, u.`celular`, u.`endereco`, u.`numero`,"
            strSQL &= " u.`complemento`, u.`bairro`, u.`cidade`, u.`uf`, u.`cep`, u.`zlc`, u.`rota`, u.`numero_medidor`, u.`latitude`, u.`longitude`"
            strSQL &= " FROM `os` LEFT JOIN `" & pTabelaUC & "` u ON (u.`id` = ?)"
            strSQL &= " WHERE os.`id` = ? AND os.`id_sub` = ?"
            If Not ConsultarImpressao(strSQL, rs, pIdUC, pProtocolo, pSubProtocolo) Then Exit Sub
            MostrarImpressao(rs, "OrdemServico.rpt", "ORDEM DE SERVIÇO", pServico, "Protocolo: " & pProtocolo & " - " & pSubProtocolo, _
                             "Ordem de Serviço - Protocolo " & pProtocolo, pForm, pModal, "pHistorico", pHistorico, "pServico", pServico)
        End Sub

        '// Croqui da OS com os dados da unidade consumidora pIdUC (pTabelaUC: "uc" ou "uc_nova_ligacao")
        Public Sub ImprimeCroquiOS(ByVal pProtocolo As Object, ByVal pSubProtocolo As Object, ByVal pIdUC As Object, ByVal pForm As Form, Optional ByVal pModal As Boolean = False, Optional ByVal pTabelaUC As String = "uc")
            ImprimirCroqui(pProtocolo, pSubProtocolo, pIdUC, pTabelaUC, pForm, pModal)
        End Sub

        '// Croqui da OS só com as listas de marcação, sem a unidade consumidora
        Public Sub ImprimeCroquiOSSelritra(ByVal pProtocolo As Object, ByVal pSubProtocolo As Object, ByVal pForm As Form, Optional ByVal pModal As Boolean = False)
            ImprimirCroqui(pProtocolo, pSubProtocolo, 0, "uc", pForm, pModal)
        End Sub

        '// Levantamento de carga instalada: a OS, a unidade pIdUC, o solicitante (pTipoSolicitante: "Consumidor" ou
        '// "Reclamante", a tabela dele) e os equipamentos da carga. A carga de uma unidade já ligada é a da unidade; a de
        '// uma ligação nova (pTabelaUC = "uc_nova_ligacao"), ainda sem unidade, é a do solicitante
        Public Sub ImprimeCargaInstalada(ByVal pProtocolo As Object, ByVal pIdUC As Object, ByVal pTitulo As String, ByVal pServico As String, ByVal pForm As Form, ByVal pModal As Boolean, ByVal pSubProtocolo As Object, ByVal pTipoSolicitante As String, ByVal pTabelaUC As String)
            Dim rs As ADODB.Recordset = Nothing
            Dim strSolicitante As String = LCase(pTipoSolicitante)
            Dim strSQL As String

            strSQL = "SELECT os.`id` AS `protocolo`, os.`id_sub` AS `sub_protocolo`, os.`data`, s.`nome` AS `nome_solicitante`, s.`cpf_cnpj` AS `cpf_cnpj_solicitante`,"
            strSQL &= " s.`telefone` AS `telefone_solicitante`, u.`id` AS `id_uc`, u.`nome`, u.`endereco`, u.`numero`, u.`complemento`, u.`bairro`, u.`cidade`, u.`zlc`, u.`tipo_fase`,"
            strSQL &= " c.`id` AS `id_carga`, c.`data` AS `data_carga`, c.`responsavel`, d.`id_equipamento`, d.`descricao`, d.`quantidade`, d.`potencia_unitario`, d.`potencia_total`"
            strSQL &= " FROM `os` LEFT JOIN `" & pTabelaUC & "` u ON (u.`id` = ?)"
            strSQL &= " LEFT JOIN `" & strSolicitante & "` s ON (s.`id` = os.`id_" & strSolicitante & "`)"
            If pTabelaUC = "uc_nova_ligacao" Then
                strSQL &= " LEFT JOIN `carga` c ON (c.`id_" & strSolicitante & "` = s.`id`)"
            Else
                strSQL &= " LEFT JOIN `carga` c ON (c.`id_uc` = u.`id`)"
            End If
            strSQL &= " LEFT JOIN `carga_det` d ON (d.`id` = c.`id`)"
            strSQL &= " WHERE os.`id` = ? AND os.`id_sub` = ? ORDER BY d.`descricao`"
            If Not ConsultarImpressao(strSQL, rs, pIdUC, pProtocolo, pSubProtocolo) Then Exit Sub
            MostrarImpressao(rs, "CargaInstalada.rpt", "LEVANTAMENTO DE CARGA INSTALADA", pServico, "Protocolo: " & pProtocolo & " - " & pSubProtocolo, _
                             "Carga Instalada - Protocolo " & pProtocolo, pForm, pModal, "pTitulo", pTitulo, "pServico", pServico)
        End Sub

        '// Histórico completo da OS (os_historico, do mais antigo ao mais novo, com o usuário de cada linha); pTipo diz
        '// de que tela vem: "HISTORICO_OS" (visualização da OS) ou "DANO_ELETRICO" (a do dano elétrico)
        Public Sub HistoricoCompletoOS(ByVal pForm As Form, ByVal pProtocolo As Object, ByVal pSubProtocolo As Object, ByVal pTipo As String)
            Dim rs As ADODB.Recordset = Nothing
            Dim strSQL As String

            strSQL = "SELECT os.`id` AS `protocolo`, os.`id_sub` AS `sub_protocolo`, os.`id_class_comercial`, os.`descr_class_comercial`, os.`data` AS `data_abertura`,"
            strSQL &= " os.`solicitante`, os.`status`, os.`status_sub`, h.`data`, h.`historico`, us.`nome` AS `nome_usuario`"
            strSQL &= " FROM `os` LEFT JOIN `os_historico` h ON (h.`id_atendimento` = os.`id` AND h.`id_sub` = os.`id_sub`)"
            strSQL &= " LEFT JOIN `selteza`.`usuarios` us ON (us.`id` = h.`id_usuario`)"
            strSQL &= " WHERE os.`id` = ? AND os.`id_sub` = ? ORDER BY h.`data`, h.`id`"
            If Not ConsultarImpressao(strSQL, rs, pProtocolo, pSubProtocolo) Then Exit Sub
            MostrarImpressao(rs, "HistoricoCompletoOS.rpt", IIf(pTipo = "DANO_ELETRICO", "HISTÓRICO COMPLETO - DANO ELÉTRICO", "HISTÓRICO COMPLETO DA ORDEM DE SERVIÇO"), "", _
                             "Protocolo: " & pProtocolo & " - " & pSubProtocolo, "Histórico da OS - Protocolo " & pProtocolo, pForm, False)
        End Sub

        '// Croqui: uma linha de tmp_rel_croqui com as listas de marcação tiradas das tabelas da medição, junto à OS e à
        '// unidade pIdUC (nula quando pIdUC = 0), no layout da configuração sistema.rpt.croqui
        Private Sub ImprimirCroqui(ByVal pProtocolo As Object, ByVal pSubProtocolo As Object, ByVal pIdUC As Object, ByVal pTabelaUC As String, ByVal pForm As Form, ByVal pModal As Boolean)

            Dim repDoc As New CrystalDecisions.CrystalReports.Engine.ReportDocument()
            Dim rptCaminho As String
            Dim rs As ADODB.Recordset = Nothing
            Dim strSQL As String

            rptCaminho = GetConfig("sistema.rpt.croqui", "croquiOS.rpt.rpt", "", "")

            ' The table is emptied first so the INSERT below leaves exactly one row. The UPDATEs that
            ' follow have no WHERE clause, so any leftover rows would also receive every list.
            Executar("delete from tmp_rel_croqui", True, True, 0)


            'Atualiza as grandezas em uma tabela temporária
            '=========================================================================================
            Executar("INSERT INTO tmp_rel_croqui (tipo_fases) (SELECT GROUP_CONCAT(CONCAT('[  ] ',descricao) SEPARATOR '\r') FROM " & strBD_Medicao & ".tipo_fase )", True, True, 0)
            ' Each UPDATE fills one column of that single row with a checklist. Every item becomes "[
            ' ] description" and items are joined with a carriage return, so the report shows one item
            ' per line. MySQL cuts GROUP_CONCAT results at group_concat_max_len, so long lists can end
            ' early.
            Executar("UPDATE tmp_rel_croqui SET tipo_medidor = (SELECT GROUP_CONCAT(CONCAT('[  ] ',descricao) SEPARATOR '\r') FROM " & strBD_Medicao & ".tipo_medidor )", True, True, 0)
            Executar("UPDATE tmp_rel_croqui SET grandeza_medida = (SELECT GROUP_CONCAT(CONCAT('[  ] ',descricao) SEPARATOR '\r') FROM " & strBD_Medicao & ".grandeza_medida )", True, True, 0)
            ' A blank "[  ] ____" line is added after the items. If the source table is empty,
            ' GROUP_CONCAT gives NULL and CONCAT then gives NULL, so the blank line is lost too.
            Executar("UPDATE tmp_rel_croqui SET tipo_padrao_medicao = (SELECT concat(GROUP_CONCAT(CONCAT('[  ] ',descricao) SEPARATOR '\r'), '\r[  ] _____________________') FROM " & strBD_Medicao & ".tipo_padrao_medicao )", True, True, 0)
            Executar("UPDATE tmp_rel_croqui SET disjuntor = (SELECT concat( GROUP_CONCAT(CONCAT('[  ] ',descricao) SEPARATOR '\r'), '\r[  ] ____________') FROM " & strBD_Medicao & ".disjuntor )", True, True, 0)
            Executar("UPDATE tmp_rel_croqui SET bobina_corrente = (SELECT GROUP_CONCAT(CONCAT('[  ] ',descricao) SEPARATOR '\r') FROM " & strBD_Medicao & ".corrente )", True, True, 0)

            ' Manufacturers are split by id parity into two columns. For example, ids 1 to 5 put 2 and
            ' 4 in fabricante1 and 1, 3 and 5 in fabricante2. Only the second column gets the blank
            ' line.
            Executar("UPDATE tmp_rel_croqui SET fabricante1 = (SELECT GROUP_CONCAT(CONCAT('[  ] ',descricao) SEPARATOR '\r') FROM " & strBD_Medicao & ".fabricante where id MOD 2 = 0 )", True, True, 0)
            Executar("UPDATE tmp_rel_croqui SET fabricante2 = (SELECT concat(GROUP_CONCAT(CONCAT('[  ] ',descricao) SEPARATOR '\r'), '\r[  ] _____________________') FROM " & strBD_Medicao & ".fabricante where id MOD 2 <> 0 )", True, True, 0)
            Executar("UPDATE tmp_rel_croqui SET condutor1 = (SELECT GROUP_CONCAT(CONCAT('[  ] ',descricao) SEPARATOR '\r') FROM " & strBD_Medicao & ".condutor where id MOD 2 = 0 )", True, True, 0)
            Executar("UPDATE tmp_rel_croqui SET condutor2 = (SELECT concat(GROUP_CONCAT(CONCAT('[  ] ',descricao) SEPARATOR '\r'), '\r[  ] _____________________') FROM " & strBD_Medicao & ".condutor where id MOD 2 <> 0 )", True, True, 0)

            ' The lists go with the order and its unit: an order that does not exist gives no row.
            strSQL = "SELECT t.*, os.`id` AS `protocolo`, os.`id_sub` AS `sub_protocolo`, os.`id_class_comercial`, os.`descr_class_comercial`, u.`nome`, u.`endereco`, u.`numero`,"
            strSQL &= " u.`complemento`, u.`bairro`, u.`cidade`, u.`zlc`, u.`rota`, u.`numero_medidor`, u.`latitude`, u.`longitude`"
            strSQL &= " FROM `tmp_rel_croqui` t CROSS JOIN `os` LEFT JOIN `" & pTabelaUC & "` u ON (u.`id` = ?)"
            strSQL &= " WHERE os.`id` = ? AND os.`id_sub` = ?"

            If ConsultarImpressao(strSQL, rs, pIdUC, pProtocolo, pSubProtocolo) Then

                If rs.RecordCount > 0 Then

                    Try
                        ' If the report file cannot be loaded, the message is shown and nothing is
                        ' bound or displayed.
                        repDoc.Load(Global.MelreLia.My.Application.Info.DirectoryPath & "\rel\" & rptCaminho)
                    Catch ex As Exception
                        MsgBox("Não foi possível localizar o arquivo `" & rptCaminho & "`!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
                        Exit Sub
                    End Try

                    repDoc.Subreports.Item(0).SetDataSource(GetCabecalhoRelatorio("Croqui - Ordem de Serviço: " & rs.Fields("id_class_comercial").Value & " - " & rs.Fields("descr_class_comercial").Value, "Protocolo: " & pProtocolo & " - " & pSubProtocolo, ""))
                    repDoc.SetDataSource(rs)

                    Dim TelaImp As New Apoio.UI.frmRelatorio()
                    TelaImp.Text = "Croqui"
                    TelaImp.cryRpt = repDoc
                    If pModal Then
                        TelaImp.ShowDialog(pForm)
                    Else
                        TelaImp.Show(pForm)
                    End If


                Else
                    MsgBox("Sem registros para imprimir!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
                End If

            End If

        End Sub

        '// Abre prs com o resultado de pSql (marcadores ? preenchidos por pValores); na falha avisa como as telas ("Erro ao
        '// consultar!") e devolve False
        Private Function ConsultarImpressao(ByVal pSql As String, ByRef prs As ADODB.Recordset, ByVal ParamArray pValores() As Object) As Boolean
            Try
                prs = classMySQL.ExecutarComParametros(pSql, pValores)
                Return True
            Catch ex As Exception
                classMySQL.TratarErro("modImpressao", pSql, ex, False, True)
                MsgBox("Erro ao consultar!", MsgBoxStyle.Critical)
                Return False
            End Try
        End Function

        '// Sem linhas em prs, avisa e devolve False; senão carrega rel\pArquivo e liga a ele as linhas de prs
        Private Function CarregarImpressao(ByVal pRpt As CrystalDecisions.CrystalReports.Engine.ReportDocument, ByVal pArquivo As String, ByVal prs As ADODB.Recordset) As Boolean
            If prs.RecordCount = 0 Then
                MsgBox("Sem registros para imprimir!", MsgBoxStyle.Exclamation)
                Return False
            End If
            Try
                pRpt.Load(Global.MelreLia.My.Application.Info.DirectoryPath & "\rel\" & pArquivo)
            Catch ex As Exception
                MsgBox("Não foi possível localizar o arquivo `" & pArquivo & "`!", MsgBoxStyle.Critical)
                Return False
            End Try
            pRpt.SetDataSource(prs)
            Return True
        End Function

        '// Liga a pRpt o cabeçalho cab_retrato.rpt (pTitulo, pSubtitulo, pComplemento) e os parâmetros (nome, valor, nome,
        '// valor...) e o mostra em Apoio.UI.frmRelatorio com o título pTexto
        Private Sub MostrarImpressao(ByVal pRpt As CrystalDecisions.CrystalReports.Engine.ReportDocument, ByVal pTitulo As String, ByVal pSubtitulo As String, ByVal pComplemento As String, ByVal pTexto As String, ByVal pForm As Form, ByVal pModal As Boolean, ByVal ParamArray pParametros() As Object)
            '// o nome do sub-relatório do cabeçalho é o que cada arquivo .rpt traz embutido
            pRpt.Subreports.Item("cab_retrato.rpt").SetDataSource(classPrincipal.GetCabecalhoRelatorio(pTitulo, pSubtitulo, pComplemento))
            For i As Integer = 0 To pParametros.Length - 2 Step 2
                pRpt.SetParameterValue(CStr(pParametros(i)), pParametros(i + 1))
            Next

            Dim frmRel As New Apoio.UI.frmRelatorio
            frmRel.Text = pTexto
            frmRel.cryRpt = pRpt
            If pModal Then
                frmRel.ShowDialog(pForm)
            Else
                frmRel.Show(pForm)
            End If
        End Sub

        '// O documento de uma consulta só: carrega rel\pArquivo com as linhas de prs e o mostra como acima
        Private Sub MostrarImpressao(ByVal prs As ADODB.Recordset, ByVal pArquivo As String, ByVal pTitulo As String, ByVal pSubtitulo As String, ByVal pComplemento As String, ByVal pTexto As String, ByVal pForm As Form, ByVal pModal As Boolean, ByVal ParamArray pParametros() As Object)
            Dim rpt As New CrystalDecisions.CrystalReports.Engine.ReportDocument
            If CarregarImpressao(rpt, pArquivo, prs) Then MostrarImpressao(rpt, pTitulo, pSubtitulo, pComplemento, pTexto, pForm, pModal, pParametros)
        End Sub

    End Module

End Namespace
