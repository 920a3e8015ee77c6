Imports Modulos.classPrincipal
Imports Modulos.classMySQL

Namespace Global.Relatorio.UI

    '// Impressões do termo de doação de materiais, da ficha de matrícula, do contrato e da conclusão do parcelamento de
    '// dívidas, do acompanhamento da troca de medidor, da padronização em medição e da requisição de materiais do
    '// almoxarifado. Cada uma lê as linhas do documento, carrega rel\<arquivo>.rpt, preenche o cabeçalho cab_retrato.rpt
    '// e mostra o relatório em Apoio.UI.frmRelatorio. O Boolean pModal vem True das impressões feitas logo após registrar
    '// o atendimento (uma janela depois da outra, ShowDialog) e False das telas de consulta (Show).
    Partial Public Module modImpressao

        '// Termo de doação de materiais da ligação nova, no layout pArquivoRpt (configuração sistema.rpt.TermoDoacao): a OS
        '// e a unidade consumidora, lida de uc_nova_ligacao quando a OS marca a unidade como nova, senão de uc
        Public Sub ImprimirTermoDoacaoDeMateriais(ByVal pForm As Form, ByVal pProtocolo As String, ByVal pSubProtocolo As String, ByVal pIdUc As Double, ByVal pArquivoRpt As String)
            Dim rs As ADODB.Recordset = Nothing
            Dim strTabela As String = "uc"
            Dim strSQL As String = ""

            If Not ConsultarImpressao("SELECT `uc_nova_ligacao` FROM `os` WHERE `id` = ? AND `id_sub` = ?", rs, pProtocolo, pSubProtocolo) Then Exit Sub
            If rs.RecordCount > 0 AndAlso Not IsDBNull(rs.Fields("uc_nova_ligacao").Value) AndAlso CDbl(rs.Fields("uc_nova_ligacao").Value) <> 0 Then
                strTabela = "uc_nova_ligacao"
            End If

            strSQL = "SELECT os.`id` AS protocolo, os.`id_sub` AS sub_protocolo, os.`data`, os.`solicitante`, u.* "
            strSQL &= "FROM `os` INNER JOIN `" & strTabela & "` u ON (u.`id` = ?) "
            strSQL &= "WHERE os.`id` = ? AND os.`id_sub` = ?"
            If Not ConsultarImpressao(strSQL, rs, pIdUc, pProtocolo, pSubProtocolo) Then Exit Sub
            MostrarImpressao(rs, pArquivoRpt, "TERMO DE DOAÇÃO DE MATERIAIS", "Protocolo: " & pProtocolo & "-" & pSubProtocolo, "", _
                             "Termo de Doação de Materiais - Protocolo " & pProtocolo, pForm, False)
        End Sub

        '// Ficha de matrícula (cooperativa) do consumidor, ou do reclamante quando pReclamante; quem chama imprime uma vez
        '// por via, contando pVia para baixo. pImprimirProposta (cooperativa.fichamatricula.proposta) traz a proposta.
        Public Sub ImprimirFichaMatricula(ByVal pForm As Form, ByVal pId As Integer, ByVal pReclamante As Boolean, ByVal pVia As Integer, ByVal pModal As Boolean, ByVal pImprimirProposta As Boolean)
            Dim rs As ADODB.Recordset = Nothing
            Dim cryRpt As New CrystalDecisions.CrystalReports.Engine.ReportDocument
            Dim strSQL As String = "SELECT * FROM `" & IIf(pReclamante, "reclamante", "consumidor") & "` WHERE `id` = ?"

            If Not ConsultarImpressao(strSQL, rs, pId) Then Exit Sub
            If Not CarregarImpressao(cryRpt, "relFichaMatricula.rpt", rs) Then Exit Sub
            MostrarImpressao(cryRpt, "FICHA DE MATRÍCULA", "Matrícula: " & rs.Fields("matricula").Value.ToString, "", _
                             "Ficha de Matrícula - " & pVia & "ª via", pForm, pModal, "pVia", pVia, "pProposta", pImprimirProposta)
        End Sub

        '// Contrato do parcelamento de dívidas (30.12.09): o parcelamento com a unidade consumidora; as faturas parceladas
        '// e as parcelas vão para os sub-relatórios
        Public Sub ImprimirContratoParcelamento(ByVal pIdParcela As Double, ByVal pForm As Form, ByVal pModal As Boolean)
            Dim rs As ADODB.Recordset = Nothing
            Dim rsNF As ADODB.Recordset = Nothing
            Dim rsParc As ADODB.Recordset = Nothing
            Dim cryRpt As New CrystalDecisions.CrystalReports.Engine.ReportDocument
            Dim strSQL As String = ""

            strSQL = "SELECT p.*, uc.`cpf_cnpj`, uc.`endereco`, uc.`numero`, uc.`complemento`, uc.`bairro`, uc.`cidade` "
            strSQL &= "FROM `os_parcela` p LEFT JOIN `uc` ON (uc.`id` = p.`id_uc`) "
            strSQL &= "WHERE p.`id` = ?"
            If Not ConsultarImpressao(strSQL, rs, pIdParcela) Then Exit Sub
            If Not CarregarImpressao(cryRpt, "relParcelamentoContrato.rpt", rs) Then Exit Sub

            If ConsultarImpressao("SELECT * FROM `os_parcela_nf` WHERE `id_parcela` = ?", rsNF, pIdParcela) Then
                cryRpt.Subreports.Item("relParcelamentoContratoNF").SetDataSource(rsNF)
            End If
            If ConsultarImpressao("SELECT `numero_parcela` AS parcela, `valor` FROM `os_parcela_det` WHERE `id_parcela` = ? ORDER BY `numero_parcela`", rsParc, pIdParcela) Then
                cryRpt.Subreports.Item("relParcelamentoContratoParc").SetDataSource(rsParc)
            End If
            MostrarImpressao(cryRpt, "30.12.09 - Parcelamento de Dívidas", "Protocolo: " & rs.Fields("protocolo").Value.ToString & "-" & rs.Fields("sub_protocolo").Value.ToString, "", _
                             "Contrato de Parcelamento de Dívidas", pForm, pModal)
        End Sub

        ''' <summary>
        ''' Shows the instalment completion report for one instalment plan, together with its invoice and instalment
        ''' subreports.
        ''' </summary>
        Public Sub ImprimirConclusaoParcelamento(ByVal pForm As Form, ByVal pIdParcela As Double, ByVal pModal As Boolean)
            Dim strSQL As String = ""
            Dim rptDoc As New CrystalDecisions.CrystalReports.Engine.ReportDocument()
            Dim rsPrev As ADODB.Recordset

            rsPrev = New ADODB.Recordset
            Dim rsPrevNF As New ADODB.Recordset
            Dim rsPrevParc As New ADODB.Recordset

            strSQL = "SELECT"
            strSQL = strSQL & " protocolo,"
            strSQL = strSQL & " sub_protocolo,"
            strSQL = strSQL & " os.id_uc,"
            strSQL = strSQL & " zlc,"
            strSQL = strSQL & " os.nome,"
            strSQL = strSQL & " valor_total_divida,"
            strSQL = strSQL & " valor_parcelado,"
            strSQL = strSQL & " quantidade_parcelas,"
            strSQL = strSQL & " os.id_usuario,"
            strSQL = strSQL & " os.data_hora_usuario,"
            strSQL = strSQL & " (SELECT"
            strSQL = strSQL & " nome"
            strSQL = strSQL & " FROM nss.usuarios"
            strSQL = strSQL & " WHERE nss.usuarios.id = os.id_usuario) AS nome_usuario,"
            strSQL = strSQL & " DATA                AS data_solicitacao,"
            strSQL = strSQL & " data_conclusao"
            ' The instalment plan is joined to its service order on protocol and sub-protocol.
            strSQL = strSQL & " FROM os_parcela, os"
            strSQL = strSQL & " WHERE"
            strSQL = strSQL & " protocolo=os.id AND"
            strSQL = strSQL & " sub_protocolo=os.id_sub AND"
            strSQL = strSQL & " os_parcela.id = " & pIdParcela

            If classMySQL.Consultar(strSQL, rsPrev, True, True) Then
                If rsPrev.RecordCount > 0 Then
                    Try
                        ' Without the .rpt file nothing can be shown, so the method stops here.
                        rptDoc.Load(Global.MelreLia.My.Application.Info.DirectoryPath & "\rel\relParcelamentoConclusao.rpt")
                    Catch ex As Exception
                        MsgBox("Não foi possível localizar o arquivo `relParcelamentoConclusao.rpt`!", MsgBoxStyle.Critical)
                        Exit Sub
                    End Try

                    ' The header subreport gets its data from a generated table, not from the queries
                    ' here.
                    rptDoc.Subreports.Item("cab_retrato.rpt").SetDataSource(classPrincipal.GetCabecalhoRelatorio("30.12.09 - Parcelamento de Dívidas", "Protocolo: " & rsPrev.Fields("protocolo").Value.ToString & "-" & rsPrev.Fields("sub_protocolo").Value.ToString, ""))

                    If classMySQL.Consultar("select * from os_parcela_nf where id_parcela=" & pIdParcela, rsPrevNF, True, True) Then
                        ' Subreport names must match those inside the .rpt exactly. If a query fails,
                        ' that subreport is left without data.
                        rptDoc.Subreports.Item("relParcelamentoConclusaoNF").SetDataSource(rsPrevNF)
                    End If

                    If classMySQL.Consultar("select numero_parcela parcela,valor from os_parcela_det where id_parcela=" & pIdParcela, rsPrevParc, True, True) Then
                        rptDoc.Subreports.Item("relParcalementoConclusaoParc").SetDataSource(rsPrevParc)
                    End If

                    rptDoc.SetDataSource(rsPrev)

                    Dim rpt As New Apoio.UI.frmRelatorio
                    rpt.Text = "Conclusão de Parcelamento de Dívidas"
                    rpt.cryRpt = rptDoc
                    If pModal Then
                        rpt.ShowDialog(pForm)
                    Else
                        rpt.Show(pForm)
                    End If
                Else
                    MsgBox("Sem registros para imprimir!", MsgBoxStyle.Exclamation)
                End If
            Else
                MsgBox("Erro ao consultar!", MsgBoxStyle.Critical)
            End If

        End Sub

        '// Registro de acompanhamento do serviço de troca de medidor (30.10), para a equipe preencher em campo: a OS, a
        '// unidade consumidora e o número do medidor instalado nela (banco de medição)
        Public Sub ImprimirRegistroDeAcompanhamentoDeServicoDeTrocaDeMedidor(ByVal pForm As Form, ByVal pIdUc As Double, ByVal pProtocolo As String, ByVal pSubProtocolo As String)
            Dim rs As ADODB.Recordset = Nothing
            Dim strSQL As String = ""

            strSQL = "SELECT os.`id` AS protocolo, os.`id_sub` AS sub_protocolo, os.`data`, os.`solicitante`, os.`historico`, os.`descricao_motivo`, "
            strSQL &= "uc.`id` AS id_uc, uc.`nome`, uc.`zlc`, uc.`endereco`, uc.`numero`, uc.`complemento`, uc.`bairro`, uc.`cidade`, uc.`rota`, uc.`sequencia`, uc.`tipo_fase`, "
            strSQL &= "(SELECT m.`numero` FROM `" & strBD_Medicao & "`.`medidor` m WHERE m.`id` = uc.`id_medidor`) AS numero_medidor "
            strSQL &= "FROM `os` INNER JOIN `uc` ON (uc.`id` = ?) "
            strSQL &= "WHERE os.`id` = ? AND os.`id_sub` = ?"
            If Not ConsultarImpressao(strSQL, rs, pIdUc, pProtocolo, pSubProtocolo) Then Exit Sub
            MostrarImpressao(rs, "relAcompanhamentoTrocaMedidor.rpt", "REGISTRO DE ACOMPANHAMENTO DE SERVIÇO DE TROCA DE MEDIDOR", "Protocolo: " & pProtocolo & "-" & pSubProtocolo, "", _
                             "Acompanhamento de Troca de Medidor - Protocolo " & pProtocolo, pForm, False)
        End Sub

        '// Aviso de padronização em medição (30.13.05) da unidade consumidora, com o prazo de regularização em dias
        Public Sub ImprimirPadronizacaoMedicao(ByVal pIdUc As Double, ByVal pForm As Form, ByVal pPrazo As String, ByVal pProtocolo As String, ByVal pSubProtocolo As String, ByVal pModal As Boolean)

            'Chamada SCD 998
            Dim oRelatorio As New CrystalDecisions.CrystalReports.Engine.ReportDocument
            Dim strSQLuc As String = ""
            Dim rstUC As New ADODB.Recordset

            strSQLuc = "SELECT nome,id AS id_uc,zlc,endereco,bairro,cidade,id_classe AS classe,descricao_classe,rota,sequencia,"
            ' The meter number comes from the company's measurement schema, matched by
            ' uc.id_medidor.
            strSQLuc &= "(SELECT numero FROM `" & strBD_Medicao & "`.`medidor` m WHERE m.id=uc.id_medidor) AS numero_medidor FROM uc WHERE id=" & pIdUc
            If classMySQL.Consultar(strSQLuc, rstUC, True, True) Then
                If rstUC.RecordCount > 0 Then
                    Try
                        oRelatorio.Load(Global.MelreLia.My.Application.Info.DirectoryPath & "\rel\repPadronizacaoMedicao.rpt")
                    Catch ex As Exception
                        ' If the report file cannot be loaded, nothing is shown.
                        MsgBox("Não foi possível localizar o arquivo `repPadronizacaoMedicao.rpt`!", MsgBoxStyle.Critical)
                        Exit Sub
                    End Try

                    ' Subreport 0 takes the standard header and the main report takes the uc
                    ' recordset, so the .rpt layout must keep that order.
                    oRelatorio.Subreports(0).SetDataSource(classPrincipal.GetCabecalhoRelatorio("30.13.05 - Padronização em Medição", "Protocolo: " & pProtocolo & "-" & pSubProtocolo, ""))
                    oRelatorio.SetDataSource(rstUC)

                    oRelatorio.SetParameterValue("pPrazo", pPrazo)

                    Dim f As New Apoio.UI.frmRelatorio
                    f.Text = "Padronização em Medição"
                    f.cryRpt = oRelatorio
                    If pModal Then
                        f.ShowDialog(pForm)
                    Else
                        f.Show(pForm)
                    End If

                Else
                    MsgBox("Sem registros para imprimir!", MsgBoxStyle.Exclamation)
                End If
            Else
                MsgBox("Erro ao consultar!", MsgBoxStyle.Critical)
            End If
        End Sub

        '// Requisição de materiais do almoxarifado (saída pId), montada por RelatorioRequisicaoMaterialAlmox. A impressora
        '// e as cópias (pCopias, pImpressora) não têm uso: o relatório é sempre visualizado em frmRelatorio.
        Public Sub ImprimirRequisicaoMaterialAlmox(ByVal pId As Double, ByVal pModal As Boolean, ByVal pForm As Form, ByVal pCopias As Integer, ByVal pImpressora As String)
            Dim rpt As CrystalDecisions.CrystalReports.Engine.ReportDocument = RelatorioRequisicaoMaterialAlmox(pId)

            If rpt Is Nothing Then Exit Sub

            Dim frm As New Apoio.UI.frmRelatorio
            frm.Text = "Requisição de Materiais N.º " & pId
            frm.cryRpt = rpt
            If pModal Then
                frm.ShowDialog(pForm)
            Else
                frm.Show(pForm)
            End If
        End Sub

        ''' <summary>
        ''' The material request report of saida id (repRequisicao.rpt with its items and the standard header), shown by
        ''' ImprimirRequisicaoMaterialAlmox and exported to PDF by frmRequisicaoMaterial. Returns Nothing when the report
        ''' file cannot be loaded or when the request or its items are missing. A request with no items therefore
        ''' produces no report.
        ''' </summary>
        Public Function RelatorioRequisicaoMaterialAlmox(ByVal id As Double) As CrystalDecisions.CrystalReports.Engine.ReportDocument
            Dim rpt As New CrystalDecisions.CrystalReports.Engine.ReportDocument
            Dim sProtocolo As String
            Dim rs As ADODB.Recordset, rsDet As ADODB.Recordset
            Dim sSql As String = ""
            Dim sSqlDet As String = ""
            rs = New ADODB.Recordset
            rsDet = New ADODB.Recordset
            sProtocolo = ""

            ' Sector and cost-centre descriptions are read first and embedded as literal columns,
            ' because the report receives only the saida row.
            sSql = "SELECT setor.descricao as sDescr,centro_custo.descricao as cDescr FROM " & strBD_Almox & ".saida," & strBD_Almox & ".setor," & strBD_Almox & _
                ".centro_custo WHERE saida.id=" & id & " AND setor.id=saida.id_setor  AND centro_custo.id=saida.id_centro_custo"
            If Not Consultar(sSql, rs, True, True) Then Return Nothing
            If rs.RecordCount = 0 Then
                MsgBox("Sem registros para imprimir!", MsgBoxStyle.Exclamation)
                Return Nothing
            End If
            sSql = "SELECT `id`, protocolo,sub_protocolo,sequencia_os,`data_requisicao`, `almox`, `natureza`, '" & SetStringMySql(Convert.ToString(rs.Fields("sDescr").Value), False) & "' AS `setor`, `id_orcamento`, `ordem`, `subordem`," & _
                   " `conta_deb`, '" & SetStringMySql(Convert.ToString(rs.Fields("cDescr").Value), False) & "' AS `descr_centrocusto`, `beneficiado`, `endereco`, `descricao`, `numero_circuito`, " & _
                   "`chave`, `numero_ligacao`, `requisitante`, `recebedor`, '" & SetStringMySql(Convert.ToString(GetConfig("empresa.Almoxarife", Nothing, "", "")), False) & "' AS `almoxarife`, `posto_transformador`," & _
                   "`ponto_orcamento` "
            sSql = sSql & "FROM " & strBD_Almox & ".`saida` "
            sSql = sSql & "WHERE `id` = " & id & " "
            rs.Close()

            sSqlDet = "SELECT * "
            sSqlDet = sSqlDet & "FROM " & strBD_Almox & ".`saida_det` "
            sSqlDet = sSqlDet & "WHERE `id_saida` = " & id & " "
            sSqlDet &= " order by `descricao`"

            ' Both queries are always run, because And does not short-circuit; both must succeed.
            If Consultar(sSql, rs, True, True) And Consultar(sSqlDet, rsDet, True, True) Then
                If rs.RecordCount > 0 And rsDet.RecordCount > 0 Then
                    Try
                        rpt.Load(Global.MelreLia.My.Application.Info.DirectoryPath & "\rel\repRequisicao.rpt")
                    Catch ex As Exception
                        MsgBox("Não foi possível localizar o arquivo `repRequisicao.rpt`!", MsgBoxStyle.Critical)
                        Return Nothing
                    End Try
                    ' The protocol label appears only for protocol numbers above 0, as
                    ' protocolo-sub/sequencia, such as 120-1/45.
                    If rs.Fields("protocolo").Value > 0 Then
                        sProtocolo = rs.Fields("protocolo").Value.ToString & "-" & rs.Fields("sub_protocolo").Value.ToString & "/" & rs.Fields("sequencia_os").Value.ToString
                    End If
                    rpt.SetDataSource(rs)
                    ' These subreport names must match the ones inside repRequisicao.rpt.
                    rpt.Subreports("repRequisicaoDet").SetDataSource(rsDet)
                    rpt.Subreports("cab_retrato.rpt").SetDataSource(GetCabecalhoRelatorio("Requisição de Materiais", "Regional: " & GetRegional(1, False, strBD_Almox) & "", ""))
                    rpt.SetParameterValue("pProtocolo", sProtocolo)
                    Return rpt
                Else
                    MsgBox("Sem registros para imprimir!", MsgBoxStyle.Exclamation)
                End If
            End If
            Return Nothing
        End Function

    End Module

End Namespace

Namespace Global.Relatorio.UI.dsLeituraTableAdapters

    '// Gerenciador dos TableAdapters do DataSet dsLeitura, que frmRelFichaMatricula traz no designer sem usar
    Public Class TableAdapterManager
        Inherits System.ComponentModel.Component

        Public Enum UpdateOrderOption
            UpdateInsertDelete = 1
        End Enum

        Public Property BackupDataSetBeforeUpdate As Boolean
        Public Property Connection As System.Data.IDbConnection
        Public Property UpdateOrder As UpdateOrderOption

    End Class

End Namespace
