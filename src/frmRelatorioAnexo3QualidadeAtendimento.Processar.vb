' Builds the monthly attendance-quality data for the month chosen in dtpMesAno. It first clears
' that month's rows from anexoiii_os and the unsent rows from anexoiii_ressarcimento. It then
' reads the completed, non-cancelled service orders whose commercial classification has anexoiii =
' 1. For each order it works out a deadline, a start date, an end date and a classification
' filter, and hands them to InsereDados. Classification 20.08 is split into up to three separate
' phases, each with its own call. Once the loop ends, TotalizaGrade runs, then
' CarregaDataGridView, and all progress and status text goes to the form's status-strip controls.
Imports Modulos.classPrincipal
Imports Modulos.classMySQL
Imports ADODB

Partial Public Class frmRelatorioAnexo3QualidadeAtendimento
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs entirely on the UI thread against the shared dbConnection, so that connection must
    ''' already be open. dtpMesAno must hold the month to process.
    ''' </summary>
    Private Sub Processar()

        Dim strSQL, strSQLMG, strIdSubClassificaoComercialCOMPOSTA, strTiposRessarcimento, strTipoDefinidoGrupoA, sIdUF As String
        Dim strIdClassificacaoComercial, strDescClassificacaoComercial As String
        Dim strGrupo, strTipodeServico As String
        Dim lngPrazoNetoDU As Long
        Dim idOS As Double ' identificador da OS no sistema
        Dim subOS As Integer ' identificador da Sub-OS no sistema
        Dim intSequenciaOS As Double ' sequencia da OS. Será utilizada para exclusão dos dados.
        Dim dtData As Date '  Data de abertura da OS
        Dim dtDataConclusao As Date '  Data de Conclusão da OS na execução do relatório
        Dim dtDataAgendamento As Date '  Data da OS agendada
        Dim dtDataReprovacao As Date '  Data que foi paga a Verba Ind. caso seja Reprovada
        Dim strNomeFornecedor As String
        Dim lngPrazoPadraoNeto As Long 'prazo Padrão neto
        Dim lngPrazoLegal, lngPrazoLegalUrbano, lngPrazoLegalRural, lngPrazoLegalGrupoA As Long
        Dim dtDataEncaminhamentoEquip As Date ' Encaminhamento do equipamento, concordando ou não com o Laudo DE
        Dim dtDataEntregaEquip As Date
        Dim dtDataLaudoEquip As Date ' Laudo Equipamento
        Dim dtDataRessarcimento As Date '  Preencher quando o ressarcimento ocorreu
        Dim blnUCNovaLigacao As Boolean 'Se for a UC informada nesta coluna foi identificada que é nova ligação atendida no padrão do medidor
        Dim lngIdUC As Long ' identificador da UC no sistema
        Dim lngIdConsumidor As Long ' identificador do consumidor no sistema
        Dim lngPrazoSoma As Long
        Dim blnPerecivel As Boolean
        Dim strTipoProcedencia As String 'Se for Fornecedor ou PRILERA/PRÓPRIO
        Dim dblValor As Double ' Valor do equipamento, caso seja necessário ressarci-lo
        Dim strTipoServicoNovaLigacao As String
        Dim lngPrazoUrbanoNL As Long
        Dim lngPrazoRuralNL As Long
        Dim lngPrazoGrupoA As Long
        Dim lngIDUnidadeConsumidora As Long
        Dim lngIDconsreg_fatwin As Long
        ' Zona Leste-Sul-Norte-Oeste-Centro - chamado 5.1
        Dim strZlc As String
        Dim lngIdFornecedor As Long
        Dim dtDataDevidoDU_SolAcesso As Date
        Dim dtDataEfetivo_SolAcesso As Date
        Dim dtDataDevidoPOSTE_SolAcesso As Date
        Dim dtDataEfetivoPOSTE_SolAcesso As Date
        Dim dtDataDevidoPADRAO_SolAcesso As Date
        Dim dtDataEfetivoPADRAO_SolAcesso As Date
        Dim dtDataDevidoTR_SolAcesso As Date
        Dim dtDataEfetivoTR_SolAcesso As Date
        ' These hold the fixed deadlines of the 20.08 phases. They are zeroed again for every
        ' order, so a phase that does not apply in an order keeps 0.
        Dim lngPrazoDU_SolAcesso, lngPrazoPadrao_SolAcesso, lngPrazoPOSTE_SolAcesso, lngPrazoTR_SolAcesso As Long ' somatórios de prazos dependedo do serviço prestados
        Dim dtDataDevidoPADRAO_MUDEND, dtDataDevidoPOSTE_MUDEND, dtDataEfetivaPADRAO_MUDEND, dtDataEfetivaPOSTE_MUDEND As Date
        Dim lngPrazoMUDEND As Long
        Dim lngPrazoAuxiliar As Long
        Dim blnValidarLaudo As Boolean
        Dim dtDataReferencia As Date
        Dim dtDataFinal As Date
        Dim dblContador As Double

        strTipoProcedencia = ""
        sIdUF = ""
        strIdSubClassificaoComercialCOMPOSTA = ""
        strIdClassificacaoComercial = ""
        strDescClassificacaoComercial = ""

        idOS = 0
        subOS = 0
        intSequenciaOS = 0
        dtDataConclusao = DateValue("01/01/1900 00:00:00")

        ' The 1900-01-01 date stands for "no date" throughout the method. The later checks test it
        ' by comparing .Date, so any time part is ignored.
        dtData = DateValue("01/01/1900 00:00:00")
        dtDataConclusao = DateValue("01/01/1900 00:00:00")
        dtDataAgendamento = DateValue("01/01/1900 00:00:00")
        dtDataReprovacao = DateValue("01/01/1900 00:00:00")
        dtDataEncaminhamentoEquip = DateValue("01/01/1900 00:00:00")
        dtDataEntregaEquip = DateValue("01/01/1900 00:00:00")
        dtDataLaudoEquip = DateValue("01/01/1900 00:00:00")
        dtDataRessarcimento = DateValue("01/01/1900 00:00:00")
        dtDataDevidoDU_SolAcesso = DateValue("01/01/1900 00:00:00")
        dtDataEfetivo_SolAcesso = DateValue("01/01/1900 00:00:00")
        dtDataDevidoPOSTE_SolAcesso = DateValue("01/01/1900 00:00:00")
        dtDataEfetivoPOSTE_SolAcesso = DateValue("01/01/1900 00:00:00")
        dtDataDevidoPADRAO_SolAcesso = DateValue("01/01/1900 00:00:00")
        dtDataEfetivoPADRAO_SolAcesso = DateValue("01/01/1900 00:00:00")
        dtDataDevidoTR_SolAcesso = DateValue("01/01/1900 00:00:00")
        dtDataEfetivoTR_SolAcesso = DateValue("01/01/1900 00:00:00")

        dtDataDevidoPOSTE_MUDEND = DateValue("01/01/1900 00:00:00")
        dtDataDevidoPADRAO_MUDEND = DateValue("01/01/1900 00:00:00")
        dtDataEfetivaPADRAO_MUDEND = DateValue("01/01/1900 00:00:00")
        dtDataEfetivaPOSTE_MUDEND = DateValue("01/01/1900 00:00:00")

        blnUCNovaLigacao = False
        lngIdConsumidor = 0
        lngIdUC = 0
        lngPrazoLegal = 0
        blnPerecivel = False
        strTipoProcedencia = ""
        dblValor = 0
        strNomeFornecedor = ""
        lngPrazoLegalUrbano = 0
        lngPrazoLegalRural = 0
        lngPrazoLegalGrupoA = 0
        lngIDUnidadeConsumidora = 0
        lngIDconsreg_fatwin = 0
        strZlc = ""
        lngIdFornecedor = 0

        lngPrazoSoma = 0
        lngPrazoNetoDU = 0
        lngPrazoDU_SolAcesso = 0
        lngPrazoPadrao_SolAcesso = 0
        lngPrazoPOSTE_SolAcesso = 0
        lngPrazoTR_SolAcesso = 0
        lngPrazoMUDEND = 0
        strIdSubClassificaoComercialCOMPOSTA = ""
        lngPrazoAuxiliar = 0
        strTipoServicoNovaLigacao = ""

        blnValidarLaudo = False

        ' Filled by Consultar. It is closed only if Consultar reports success and the recordset
        ' comes back open.
        Dim objRs As New Recordset

        ' First instant of the selected month. DateSerial takes the picker's year and month with
        ' day 1, and the time is forced to midnight.
        dtDataReferencia = Convert.ToDateTime(Format(DateSerial(dtpMesAno.Value.Year, dtpMesAno.Value.Month, 1), "yyyy-MM-dd 00:00:00")) ' chamado 184
        ' Day 0 of the next month is the last day of the selected month. For February of a leap
        ' year this gives the 29th. For December, month 13 rolls into the next year, so day 0
        ' gives 31 December. Appending 23:59:59 lets the inclusive BETWEEN cover the whole last
        ' day.
        dtDataFinal = Convert.ToDateTime(Format(DateSerial(dtpMesAno.Value.Year, dtpMesAno.Value.Month + 1, 0), "yyyy-MM-dd") & " 23:59:59") ' chamado 184
        '*************************************************************************************************************
        ' CHAMADO 20150220
        '*************************************************************'
        ' CHAMADO 20161202
        '*************************************************************'

        Try

            '************************************
            '*** Obtém os dados a processar
            '************************************

            tsslblInfo.Text = "Buscando os atendimentos, aguarde..."
            ' Lets the status label repaint before the deletes and the long query block the
            ' thread.
            System.Windows.Forms.Application.DoEvents()

            ' Removes every row already generated for this yyyyMM month. Running the same month
            ' again therefore rebuilds its rows instead of adding duplicates.
            dbConnection.Execute("DELETE FROM anexoiii_os WHERE `ano_mes` = " & Format(dtpMesAno.Value, "yyyyMM")) ' chamado 184

            ' Only reimbursement rows with enviado = 0 are removed, so rows already marked as sent
            ' survive a rerun of the month.
            dbConnection.Execute("DELETE FROM `anexoiii_ressarcimento` WHERE `enviado` = 0 AND `anomes` = " & Format(dtpMesAno.Value, "yyyyMM")) ' chamado 20170806

            ' DISTINCT removes only fully identical rows. If an order matches several equipment,
            ' report or fee rows through the LEFT JOINs, it can still appear more than once.
            strSQL = "SELECT DISTINCT "
            strSQL &= "               `os`.`id`, "
            strSQL &= "               `os`.`id_sub`, "
            strSQL &= "               `os`.`sequencia_os`, "
            strSQL &= "               `os`.`data`, "
            strSQL &= "               `os`.`data_conclusao`, "
            strSQL &= "               `os`.`data_reprovacao`, "
            strSQL &= "               `os`.`data_agendamento`, "
            strSQL &= "               `os`.`uc_nova_ligacao`, "
            strSQL &= "               `os`.`id_uc`, "
            strSQL &= "               `os`.`id_consumidor`, "
            ' A missing uc row becomes '' rather than NULL. So strGrupo ends up '' for such
            ' orders, and the grupo = '' branch of the filter built later applies.
            strSQL &= "               IFNULL(`uc`.`grupo`, '') `grupo`, " ' chamado 20170906
            strSQL &= "               `os`.`prazo`, "
            strSQL &= "               `re`.`data_encaminhamento`, "
            strSQL &= "               `re`.`data_entrega`, "
            strSQL &= "               `lde`.`data` `data_laudo`, "
            strSQL &= "               `lde`.`data_ressarcimento`, "
            strSQL &= "               `re`.`id` `id_re_equip`, "
            strSQL &= "               `re`.`perecivel`, "
            strSQL &= "               `re`.`tipo_procedencia`, "
            strSQL &= "               `re`.`id_fornecedor`, "
            strSQL &= "               `ctd`.`valor`, "
            strSQL &= "               `os`.`id_class_comercial`, "
            strSQL &= "               `os`.`descr_class_comercial`, "
            strSQL &= "               `os`.`ti`, "
            strSQL &= "               `os`.`nome`, "
            strSQL &= "               `cc`.`prazo_urbano`, "
            strSQL &= "               `cc`.`prazo_rural`,"
            strSQL &= "               `cc`.`prazo_grupo_a`,"

            ' Missing uc or consumidor rows give 0 and '' here, so these columns reach the loop
            ' without NULLs.
            strSQL &= "               IFNULL(`uc`.`unid_id_fatwin`,0) `unid_id`, "
            strSQL &= "               IFNULL(`consumidor`.`consreg_fatwin`,0) `cons_id`, "

            strSQL &= "               IFNULL(`uc`.`zlc`,'') `zlc` "
            ' The comma join with classificacao_comercial acts as an inner join through the
            ' os.id_class_comercial = cc.id condition in the WHERE clause. Orders without a
            ' matching classification are therefore dropped.
            strSQL &= "     FROM `classificacao_comercial` `cc`, `os` "
            strSQL &= "LEFT JOIN `uc` ON (`os`.`id_uc` = `uc`.`id`) "
            strSQL &= "LEFT JOIN `consumidor` ON (`os`.`id_consumidor` = `consumidor`.`id`) "

            ' Equipment complaints are matched to the order by protocolo = os.id and sub_protocolo
            ' = os.id_sub.
            strSQL &= "LEFT JOIN `reclamacao_equipamento` AS `re` ON (`re`.`protocolo` = `os`.`id` AND `re`.`sub_protocolo` = `os`.`id_sub`) "

            strSQL &= "LEFT JOIN `laudo_dano_eletrico` AS `lde` ON (`lde`.`protocolo` = `os`.`id` AND `lde`.`sub_protocolo` = `os`.`id_sub` AND `lde`.`id` = IFNULL(`re`.`id_laudo`,`lde`.`id`)) "

            strSQL &= "LEFT JOIN `convenios_taxas_diversos` AS `ctd` ON (`ctd`.`protocolo` = `os`.`id` AND `ctd`.`sub_protocolo` = `os`.`id_sub`) "

            strSQL &= "    WHERE `os`.`id_class_comercial` = `cc`.`id` "
            ' BETWEEN is inclusive at both ends. The range runs from midnight of the first day to
            ' 23:59:59 of the last day of the month.
            strSQL &= "      AND `os`.`data_conclusao` BETWEEN '" & Format(dtDataReferencia, "yyyy-MM-dd HH:mm:ss") & "' AND '" & Format(dtDataFinal, "yyyy-MM-dd HH:mm:ss") & "' " 'chamado 184
            strSQL &= "      AND `os`.`data_cancelamento` IS NULL "
            strSQL &= "      AND `cc`.`anexoiii` = 1 "
            ' Rows arrive grouped by classification, then by order and sub-order. The loop depends
            ' on no state carried between rows, so this order only affects the sequence of
            ' InsereDados calls.
            strSQL &= " ORDER BY `cc`.`id` ASC, `os`.`id` ASC, `os`.`id_sub` ASC "

            If Consultar(strSQL, objRs, True, True) Then

                With objRs
                    If .State = ADODB.ObjectStateEnum.adStateOpen Then

                        If .RecordCount > 0 Then

                            ' Called once with 0 and the row count before the loop, and once with
                            ' 1 and 0 after each processed row.
                            Call BarraProgresso(pgb, tsslblPerc, tsslblInfo, 0, objRs.RecordCount)

                            dblContador = 0

                            Do While .EOF = False

                                '*****************************************
                                '*** Identifica os identificadores deste
                                '*** atendimento
                                '*****************************************

                                strIdClassificacaoComercial = IIf(IsDBNull(objRs.Fields("id_class_comercial").Value), "", objRs.Fields("id_class_comercial").Value)
                                strDescClassificacaoComercial = IIf(IsDBNull(objRs.Fields("descr_class_comercial").Value), "", objRs.Fields("descr_class_comercial").Value)
                                ' These fallbacks are used only on DBNull. For grupo, IFNULL in
                                ' the query already turns NULL into '', so "B" is reached only if
                                ' the column itself arrives as DBNull.
                                strGrupo = IIf(IsDBNull(objRs.Fields("grupo").Value), "B", objRs.Fields("grupo").Value)
                                strTipodeServico = IIf(IsDBNull(objRs.Fields("ti").Value), "U", objRs.Fields("ti").Value)

                                idOS = IIf(IsDBNull(objRs.Fields("id").Value), 0, objRs.Fields("id").Value)
                                subOS = IIf(IsDBNull(objRs.Fields("id_sub").Value), 0, objRs.Fields("id_sub").Value)
                                intSequenciaOS = IIf(IsDBNull(objRs.Fields("sequencia_os").Value), 0, objRs.Fields("sequencia_os").Value)

                                ' A missing date becomes the 1900 sentinel, so the 20.08 branch
                                ' can test whether each date exists.
                                dtData = IIf(IsDBNull(objRs.Fields("data").Value), "01/01/1900", objRs.Fields("data").Value)
                                dtDataConclusao = IIf(IsDBNull(objRs.Fields("data_conclusao").Value), "01/01/1900", objRs.Fields("data_conclusao").Value)
                                dtDataAgendamento = IIf(IsDBNull(objRs.Fields("data_agendamento").Value), "01/01/1900", objRs.Fields("data_agendamento").Value)
                                dtDataReprovacao = IIf(IsDBNull(objRs.Fields("data_reprovacao").Value), "01/01/1900", objRs.Fields("data_reprovacao").Value)

                                dtDataEncaminhamentoEquip = IIf(IsDBNull(objRs.Fields("data_encaminhamento").Value), "01/01/1900", objRs.Fields("data_encaminhamento").Value)
                                dtDataEntregaEquip = IIf(IsDBNull(objRs.Fields("data_entrega").Value), "01/01/1900", objRs.Fields("data_entrega").Value)
                                dtDataLaudoEquip = IIf(IsDBNull(objRs.Fields("data_laudo").Value), "01/01/1900", objRs.Fields("data_laudo").Value)
                                dtDataRessarcimento = IIf(IsDBNull(objRs.Fields("data_ressarcimento").Value), "01/01/1900", objRs.Fields("data_ressarcimento").Value)

                                blnUCNovaLigacao = IIf(IsDBNull(objRs.Fields("uc_nova_ligacao").Value), False, objRs.Fields("uc_nova_ligacao").Value)

                                lngIdUC = IIf(IsDBNull(objRs.Fields("id_uc").Value), 0, objRs.Fields("id_uc").Value)
                                lngIdConsumidor = IIf(IsDBNull(objRs.Fields("id_consumidor").Value), 0, objRs.Fields("id_consumidor").Value)

                                lngPrazoLegal = IIf(IsDBNull(objRs.Fields("prazo").Value), 0, objRs.Fields("prazo").Value)

                                blnPerecivel = IIf(IsDBNull(objRs.Fields("perecivel").Value), False, objRs.Fields("perecivel").Value)

                                strTipoProcedencia = IIf(IsDBNull(objRs.Fields("tipo_procedencia").Value), False, objRs.Fields("tipo_procedencia").Value)

                                dblValor = IIf(IsDBNull(objRs.Fields("valor").Value), 0, objRs.Fields("valor").Value)

                                strNomeFornecedor = IIf(IsDBNull(objRs.Fields("nome").Value), "", objRs.Fields("nome").Value)

                                ' Classification deadlines used to pick lngPrazoAuxiliar below. A
                                ' NULL deadline becomes 0.
                                lngPrazoLegalUrbano = IIf(IsDBNull(objRs.Fields("prazo_urbano").Value), 0, objRs.Fields("prazo_urbano").Value)
                                lngPrazoLegalRural = IIf(IsDBNull(objRs.Fields("prazo_rural").Value), 0, objRs.Fields("prazo_rural").Value)
                                lngPrazoLegalGrupoA = IIf(IsDBNull(objRs.Fields("prazo_grupo_a").Value), 0, objRs.Fields("prazo_grupo_a").Value)

                                lngIDUnidadeConsumidora = IIf(IsDBNull(objRs.Fields("unid_id").Value), 0, objRs.Fields("unid_id").Value)

                                lngIDconsreg_fatwin = IIf(IsDBNull(objRs.Fields("cons_id").Value), 0, objRs.Fields("cons_id").Value)

                                strZlc = IIf(IsDBNull(objRs.Fields("zlc").Value), "", objRs.Fields("zlc").Value)

                                lngIdFornecedor = IIf(IsDBNull(objRs.Fields("id_fornecedor").Value), 0, objRs.Fields("id_fornecedor").Value)

                                '
                                ' Cálculo do prazo Legal
                                '
                                If strGrupo = "A" And lngPrazoLegalGrupoA > 0 Then
                                    ' Group A uses its own deadline only when that deadline is
                                    ' positive. Otherwise ti "U" selects the urban deadline and
                                    ' any other ti the rural one. For example, grupo "A" with
                                    ' prazo_grupo_a 0 and ti "R" falls through to prazo_rural.
                                    lngPrazoAuxiliar = lngPrazoLegalGrupoA
                                Else
                                    lngPrazoAuxiliar = IIf(strTipodeServico = "U", lngPrazoLegalUrbano, lngPrazoLegalRural)
                                End If

                                ' The looked-up value is passed unchanged as the last argument of
                                ' every InsereDados call for this order.
                                strTipoServicoNovaLigacao = GetValorCampoTabela("tipo_padrao", "anexoiii", "id_classificacao_comercial = '" & strIdClassificacaoComercial & "' ", "DU", True)

                                lngPrazoMUDEND = GetValorCampoTabela("prazo", "anexoiii", "id_classificacao_comercial = '" & strIdClassificacaoComercial & "' ", 0, True)

                                ' IDs starting with "20." or "200", other than "20.08", are
                                ' filtered by their first two characters. For example, "20.03"
                                ' becomes id_classificacao_comercial = '20'. If no classification
                                ' deadline applied, these orders take 5 days when no scheduling
                                ' date exists and 15 when one does.
                                If (Microsoft.VisualBasic.Left(strIdClassificacaoComercial, 3) = "20." Or Microsoft.VisualBasic.Left(strIdClassificacaoComercial, 3) = "200") And strIdClassificacaoComercial <> "20.08" Then
                                    strIdSubClassificaoComercialCOMPOSTA = "`id_classificacao_comercial` = '" & Microsoft.VisualBasic.Left(strIdClassificacaoComercial, 2) & "' "
                                    If lngPrazoAuxiliar = 0 Then
                                        If dtDataAgendamento.Date = DateValue("01/01/1900").Date Then
                                            lngPrazoAuxiliar = 5
                                        Else
                                            lngPrazoAuxiliar = 15
                                        End If
                                    End If
                                Else
                                    ' All other classifications, including 20.08, filter on their
                                    ' full ID. Both branches reassign the string with "=", so
                                    ' nothing carries over from the previous row.
                                    strIdSubClassificaoComercialCOMPOSTA = "`id_classificacao_comercial` = '" & strIdClassificacaoComercial & "' "
                                End If

                                ' Rows with a blank grupo or ti match any order. For grupo "A" and
                                ' ti "U" the filter gains AND (grupo ='' OR grupo = 'A') AND (ti
                                ' ='' OR ti = 'U').
                                strIdSubClassificaoComercialCOMPOSTA &= "AND (`grupo` ='' OR `grupo` = '" & strGrupo & "') "
                                strIdSubClassificaoComercialCOMPOSTA &= "AND (`ti` ='' OR `ti` = '" & strTipodeServico & "') "

                                ' The phase deadlines and dates are reset for each order, so a
                                ' 20.08 order never reuses values left by the previous row.
                                lngPrazoDU_SolAcesso = 0
                                lngPrazoPadrao_SolAcesso = 0
                                lngPrazoPOSTE_SolAcesso = 0
                                lngPrazoTR_SolAcesso = 0

                                dtDataDevidoDU_SolAcesso = DateValue("01/01/1900 00:00:00")
                                dtDataEfetivo_SolAcesso = DateValue("01/01/1900 00:00:00")
                                dtDataDevidoPOSTE_SolAcesso = DateValue("01/01/1900 00:00:00")
                                dtDataEfetivoPOSTE_SolAcesso = DateValue("01/01/1900 00:00:00")
                                dtDataDevidoPADRAO_SolAcesso = DateValue("01/01/1900 00:00:00")
                                dtDataEfetivoPADRAO_SolAcesso = DateValue("01/01/1900 00:00:00")
                                dtDataDevidoTR_SolAcesso = DateValue("01/01/1900 00:00:00")
                                dtDataEfetivoTR_SolAcesso = DateValue("01/01/1900 00:00:00")

                                ' Reset per row like the phase values. Nothing below reads it.
                                blnValidarLaudo = False

                                Select Case strIdClassificacaoComercial

                                    Case "30.01"
                                        ' For this classification, the start date passed on is the
                                        ' one returned by GetDataConclusaoVistoria, not the
                                        ' order's opening date.
                                        dtData = GetDataConclusaoVistoria(idOS, subOS, lngIdUC) ' Prazo Legal = Data de solicitação + prazo legal (se não for cadastrista ou Dom.Agend.)
                                        strIdSubClassificaoComercialCOMPOSTA &= "AND (`prazo` = " & lngPrazoAuxiliar & ") "
                                        InsereDados(strIdClassificacaoComercial, strDescClassificacaoComercial, idOS, subOS, intSequenciaOS, dtData, dtDataConclusao, strNomeFornecedor, strTipodeServico, lngIdUC, lngIdConsumidor, strZlc, strGrupo, lngPrazoAuxiliar, strIdSubClassificaoComercialCOMPOSTA, lngIDUnidadeConsumidora, lngIDconsreg_fatwin, strTipoServicoNovaLigacao)

                                    ' Each of the three blocks below is tested on its own. One
                                    ' order can call InsereDados zero, one, two or three times.
                                    ' Each call passes its phase deadline both as a number and
                                    ' inside the prazo filter, so the two always agree.
                                    Case "20.08"

                                        ' Grava na grade os dados da solicitação de acesso (Nova Ligação no Padrão do Medidor)
                                        ' com valores transcritos na tabela de MG

                                        If lngIdFornecedor > 0 Then
                                            ' This phase needs both a supplier (id_fornecedor > 0)
                                            ' and a forwarding date. It runs from the opening date
                                            ' to that forwarding date.
                                            If Not dtDataEncaminhamentoEquip.Date = DateValue("01/01/1900").Date Then

                                                ' Non-perishable equipment gets a 10-day phase.
                                                If blnPerecivel = False Then

                                                    lngPrazoDU_SolAcesso = 10
                                                    dtDataDevidoDU_SolAcesso = dtData
                                                    dtDataEfetivo_SolAcesso = dtDataEncaminhamentoEquip

                                                    Call InsereDados(strIdClassificacaoComercial, strDescClassificacaoComercial, idOS, subOS, intSequenciaOS, dtDataDevidoDU_SolAcesso, dtDataEfetivo_SolAcesso, strNomeFornecedor, strTipodeServico, lngIdUC, lngIdConsumidor, strZlc, strGrupo, lngPrazoDU_SolAcesso, strIdSubClassificaoComercialCOMPOSTA & "AND (`prazo` = " & lngPrazoDU_SolAcesso & ") ", lngIDUnidadeConsumidora, lngIDconsreg_fatwin, strTipoServicoNovaLigacao)

                                                Else
                                                    ' Perishable equipment gets a 1-day phase over the
                                                    ' same opening-to-forwarding interval.
                                                    lngPrazoPOSTE_SolAcesso = 1
                                                    dtDataDevidoPOSTE_SolAcesso = dtData
                                                    dtDataEfetivoPOSTE_SolAcesso = dtDataEncaminhamentoEquip

                                                    Call InsereDados(strIdClassificacaoComercial, strDescClassificacaoComercial, idOS, subOS, intSequenciaOS, dtDataDevidoPOSTE_SolAcesso, dtDataEfetivoPOSTE_SolAcesso, strNomeFornecedor, strTipodeServico, lngIdUC, lngIdConsumidor, strZlc, strGrupo, lngPrazoPOSTE_SolAcesso, strIdSubClassificaoComercialCOMPOSTA & "AND (`prazo` = " & lngPrazoPOSTE_SolAcesso & ") ", lngIDUnidadeConsumidora, lngIDconsreg_fatwin, strTipoServicoNovaLigacao)

                                                End If

                                            End If
                                        End If


                                        ' Runs when either a delivery date or a report date
                                        ' exists.
                                        If Not dtDataEntregaEquip.Date = DateValue("01/01/1900").Date Or Not dtDataLaudoEquip.Date = DateValue("01/01/1900").Date Then

                                            ' With a report date, the phase gets 15 days and ends
                                            ' at the report date. It starts at the delivery date,
                                            ' or at the opening date when there is no delivery.
                                            If Not dtDataLaudoEquip.Date = DateValue("01/01/1900").Date Then
                                                lngPrazoPadrao_SolAcesso = 15 '  Obrigatório, somente quando a Data Show DLE Devido estiver entre D+15
                                                If Not dtDataEntregaEquip.Date = DateValue("01/01/1900").Date Then
                                                    dtDataDevidoPADRAO_SolAcesso = dtDataEntregaEquip
                                                Else
                                                    dtDataDevidoPADRAO_SolAcesso = dtData
                                                End If
                                                dtDataEfetivoPADRAO_SolAcesso = dtDataLaudoEquip
                                            Else
                                                ' Without a report date, the phase ends at the
                                                ' order's conclusion date and keeps the deadline
                                                ' reset to 0 above. A delivered but unreported item
                                                ' is therefore passed with prazo 0 and the filter
                                                ' AND (prazo = 0).
                                                If Not dtDataEntregaEquip.Date = DateValue("01/01/1900").Date Then
                                                    dtDataDevidoPADRAO_SolAcesso = dtDataEntregaEquip
                                                Else
                                                    dtDataDevidoPADRAO_SolAcesso = dtData
                                                End If
                                                dtDataEfetivoPADRAO_SolAcesso = dtDataConclusao

                                            End If

                                            Call InsereDados(strIdClassificacaoComercial, strDescClassificacaoComercial, idOS, subOS, intSequenciaOS, dtDataDevidoPADRAO_SolAcesso, dtDataEfetivoPADRAO_SolAcesso, strNomeFornecedor, strTipodeServico, lngIdUC, lngIdConsumidor, strZlc, strGrupo, lngPrazoPadrao_SolAcesso, strIdSubClassificaoComercialCOMPOSTA & "AND (`prazo` = " & lngPrazoPadrao_SolAcesso & ") ", lngIDUnidadeConsumidora, lngIDconsreg_fatwin, strTipoServicoNovaLigacao)

                                        End If


                                        If lngIdFornecedor > 0 Then

                                            ' Requires a report date, a tipo_procedencia starting
                                            ' with "P" and no reprovação date. All three must hold
                                            ' together, and a supplier must also exist from the
                                            ' enclosing check.
                                            If Not dtDataLaudoEquip.Date = DateValue("01/01/1900").Date And Microsoft.VisualBasic.Left(strTipoProcedencia, 1) = "P" And dtDataReprovacao.Date = DateValue("01/01/1900").Date Then

                                                ' The reimbursement phase has 20 days and is
                                                ' measured from the report date.
                                                lngPrazoTR_SolAcesso = 20
                                                dtDataDevidoTR_SolAcesso = dtDataLaudoEquip

                                                ' When a reimbursement date exists, it ends the
                                                ' phase. Without one, the phase ends at the report
                                                ' date itself, giving zero elapsed time.
                                                If Not dtDataRessarcimento.Date = DateValue("01/01/1900").Date Then

                                                    dtDataEfetivoTR_SolAcesso = dtDataRessarcimento

                                                    ' Only on the same calendar day can the
                                                    ' reimbursement fall before the report by less than
                                                    ' a day, and this check catches that case.
                                                    If dtDataEfetivoTR_SolAcesso.Date = dtDataDevidoTR_SolAcesso.Date Then
                                                        ' The minute difference divided by 60 and by 24
                                                        ' gives days. For a report at 14:00 and a
                                                        ' reimbursement at 09:00 the same day, it is -300
                                                        ' minutes, which is about -0.2083 days. Because the
                                                        ' result is negative, the end is moved up to the
                                                        ' start. The New Date copies keep everything up to
                                                        ' seconds only.
                                                        If Math.Round(DateDiff(DateInterval.Minute, New Date(dtDataDevidoTR_SolAcesso.Year, dtDataDevidoTR_SolAcesso.Month, dtDataDevidoTR_SolAcesso.Day, dtDataDevidoTR_SolAcesso.Hour, dtDataDevidoTR_SolAcesso.Minute, dtDataDevidoTR_SolAcesso.Second), New Date(dtDataEfetivoTR_SolAcesso.Year, dtDataEfetivoTR_SolAcesso.Month, dtDataEfetivoTR_SolAcesso.Day, dtDataEfetivoTR_SolAcesso.Hour, dtDataEfetivoTR_SolAcesso.Minute, dtDataEfetivoTR_SolAcesso.Second)) / 60 / 24, 4) < 0 Then
                                                            dtDataEfetivoTR_SolAcesso = dtDataDevidoTR_SolAcesso
                                                        End If
                                                    End If

                                                Else

                                                    dtDataEfetivoTR_SolAcesso = dtDataLaudoEquip

                                                End If

                                                Call InsereDados(strIdClassificacaoComercial, strDescClassificacaoComercial, idOS, subOS, intSequenciaOS, dtDataDevidoTR_SolAcesso, dtDataEfetivoTR_SolAcesso, strNomeFornecedor, strTipodeServico, lngIdUC, lngIdConsumidor, strZlc, strGrupo, lngPrazoTR_SolAcesso, strIdSubClassificaoComercialCOMPOSTA & "AND (`prazo` = " & lngPrazoTR_SolAcesso & ") ", lngIDUnidadeConsumidora, lngIDconsreg_fatwin, strTipoServicoNovaLigacao)

                                            Else
                                                dtDataDevidoTR_SolAcesso = dtDataLaudoEquip
                                                dtDataEfetivoTR_SolAcesso = dtDataRessarcimento
                                            End If

                                        End If


                                    ' Every other classification measures from the opening date to
                                    ' the conclusion date. It uses the deadline chosen above,
                                    ' which is also added to the filter.
                                    Case Else

                                        strIdSubClassificaoComercialCOMPOSTA &= "AND (`prazo` = " & lngPrazoAuxiliar & ") "
                                        Call InsereDados(strIdClassificacaoComercial, strDescClassificacaoComercial, idOS, subOS, intSequenciaOS, dtData, dtDataConclusao, strNomeFornecedor, strTipodeServico, lngIdUC, lngIdConsumidor, strZlc, strGrupo, lngPrazoAuxiliar, strIdSubClassificaoComercialCOMPOSTA, lngIDUnidadeConsumidora, lngIDconsreg_fatwin, strTipoServicoNovaLigacao)


                                End Select


                                ' Advancing before the progress call is what ends the loop.
                                ' Without MoveNext the same row would be processed forever.
                                .MoveNext()

                                Call BarraProgresso(pgb, tsslblPerc, tsslblInfo, 1, 0)


                            Loop

                        End If

                        ' Closes the recordset whether or not it had rows, as long as it was open.
                        .Close()

                    End If
                End With

            End If

            ' Runs even when Consultar failed or returned no rows, so the grid is totalled and
            ' reloaded from whatever the month now holds.
            Call TotalizaGrade()

            ' The checkbox chooses which of the two arguments, 1 or 414, CarregaDataGridView
            ' receives.
            If chkModAneel.Checked = True Then
                Call CarregaDataGridView(1)
            Else
                Call CarregaDataGridView(414)
            End If

            ' Appends to the text last written to the status label, instead of replacing it.
            tsslblInfo.Text &= ". Finalizado"

        Catch ex As Exception

            ' Any exception stops the remaining rows and skips the totalling and reloading steps.
            ' This method opens no transaction, so the deletes and any rows already passed to
            ' InsereDados are not undone here.
            MessageBox.Show("Erro: " & ex.Message, strTituloMensagem, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub


End Class
