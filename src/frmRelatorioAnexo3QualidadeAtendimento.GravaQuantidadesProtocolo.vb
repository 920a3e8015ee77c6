' Builds one line of a monthly service-quality report (the form's "Anexo III" report) from the
' service orders (`os`) concluded in the month picked in dtpMesAno. GravaQuantidadesProtocolo
' filters the orders by commercial class, article, TI and group. For each order it picks a start
' and an end date, measures the elapsed time with GetQuantidadeHorasOuDias and checks it against
' the deadline. When the deadline is exceeded it derives a compensation value from CalcCM.
' Depending on the form flag booExportar, each order either becomes a compensation row in
' `anexoiii_ressarcimento` or a spreadsheet row in exc_arq, and at the end a summary row is always
' added to `tmp_relatorio_atendimento`. TextoLiteralSql escapes every text value spliced into
' these SQL strings.
Imports Modulos.classMySQL
Imports Modulos.classPrincipal
Imports Modulos.modErros
Imports Cadastro.UI.frmConsumidor
Imports Medicao.modFuncoes
Imports Modulos.Validacoes
Imports GemBox.Spreadsheet
Imports Modulos.modPlanilha
Imports CrystalDecisions.CrystalReports.Engine
Imports Microsoft.VisualBasic.FileIO

Partial Public Class frmRelatorioAnexo3QualidadeAtendimento
    Inherits Form

    ''' <summary>
    ''' Relies on form state set elsewhere: dtpMesAno, booExportar, exc_arq with sheet "Plan1", the
    ''' row cursor pintLinha, tsbRessarcir and usuario. pPrazo is the fallback deadline, pTipoPadrao
    ''' is passed through to GetQuantidadeHorasOuDias, and pOrdem sets the summary row's position.
    ''' </summary>
    Private Sub GravaQuantidadesProtocolo(ByVal pClassComercial As String, ByVal pDescricao As String, ByVal pArtigo As String, ByVal pPadrao As String, ByVal pTipoPadrao As String, _
                                          Optional ByVal pPrazo As String = "0", Optional ByVal pTi As String = "", Optional ByVal pGrupo As String = "", Optional ByVal pOrdem As Integer = 1)

        ' recUc is reused twice per order, first for the UC lookup and then for the duplicate
        ' check, and is closed after each use so it can be reopened.
        Dim recOs, recUc As New ADODB.Recordset
        Dim strSql As String = "", dtmSolicitacao, dtmConclusao, dtmDataEncaminhamento, dtmDataEntrega, dtmDataLaudo, dtmDataRessarcimento As Date
        Dim dtmInicial, dtmFinal As Date
        ' dblSoma, intPassou, intErro and dblValorIndenizado add up across all orders and feed the
        ' summary insert at the end.
        Dim dblHoras, dblSoma, dblMedia, dblPrazo, dblIndenizado, dblCm As Double
        Dim dblPrazoIndenizacao As Double = 0, dblValorIndenizado As Double = 0
        Dim dblValorEnviado As Double
        Dim intPassou As Integer = 0, intErro As Integer = 0
        Dim booPerecivel As Boolean = False
        Dim intEnviado As Integer

        ' The string is converted implicitly to Double. With the default "0" the order's own
        ' `prazo` must supply the deadline.
        dblPrazo = pPrazo

        ' dtmFinal is set to the first instant of the selected month and becomes the lower bound
        ' of the BETWEEN filter.
        dtmFinal = New Date(dtpMesAno.Value.Year, dtpMesAno.Value.Month, 1, 0, 0, 0)

        ' DateSerial with day 0 of the next month gives the last day of this month, e.g. March
        ' 2024 gives DateSerial(2024, 4, 0) = 2024-03-31, stored as 23:59:59 and used as the upper
        ' bound.
        dtmInicial = Convert.ToDateTime(Format(DateSerial(dtpMesAno.Value.Year, dtpMesAno.Value.Month + 1, 0), "yyyy-MM-dd") & " 23:59:59")

        'SELECT DE TODOS OS ITENS QUE DEVEM SER EXIBIDOS NO RELATÓRIO
        strSql = "SELECT DISTINCT "
        strSql &= "               `os`.`id`, "
        strSql &= "               `os`.`id_sub`, "
        strSql &= "               `os`.`sequencia_os`, "
        strSql &= "               `os`.`data`, "
        strSql &= "               `os`.`data_conclusao`, "
        strSql &= "               `os`.`uc_nova_ligacao`, "
        strSql &= "               `os`.`id_uc`, "
        strSql &= "               `os`.`id_consumidor`, "
        strSql &= "               IFNULL(`uc`.`grupo`, '') `grupo`, "
        strSql &= "               `os`.`prazo`, "
        strSql &= "               `re`.`data_encaminhamento`, "
        strSql &= "               `re`.`data_entrega`, "
        strSql &= "               `lde`.`data` `data_laudo`, "
        strSql &= "               `lde`.`data_ressarcimento`, "
        strSql &= "               `re`.`perecivel`, "
        strSql &= "               `ctd`.`valor`, "
        strSql &= "               `os`.`descr_class_comercial`, "
        strSql &= "               `os`.`ti`, "
        strSql &= "               `os`.`nome`, "
        strSql &= "               `os`.`id`, "
        strSql &= "               `os`.`id_sub`, "
        strSql &= "               `cc`.`prazo_urbano`, "
        strSql &= "               `cc`.`prazo_rural`,"
        strSql &= "               IFNULL(`uc`.`unid_id_fatwin`,0) `unid_id`, "
        strSql &= "               IFNULL(`consumidor`.`consreg_fatwin`,0) `cons_id`, "
        strSql &= "               IFNULL(`uc`.`zlc`,'') `zlc` "
        strSql &= "FROM `os` "
        strSql &= "LEFT JOIN `uc` ON (`os`.`id_uc` = `uc`.`id`) "
        strSql &= "LEFT JOIN `consumidor` ON (`os`.`id_consumidor` = `consumidor`.`id`) "
        strSql &= "LEFT JOIN `reclamacao_equipamento` AS `re` ON (`os`.`id` = `re`.`protocolo` AND `os`.`id_sub` = `re`.`sub_protocolo`) "
        strSql &= "LEFT JOIN `laudo_dano_eletrico` AS `lde` ON (`os`.`id` = `lde`.`protocolo` AND `os`.`id_sub` = `lde`.`sub_protocolo`) "
        strSql &= "LEFT JOIN `convenios_taxas_diversos` AS `ctd` ON (`os`.`id` = `ctd`.`protocolo` AND `os`.`id_sub` = `ctd`.`sub_protocolo`) "
        strSql &= "LEFT JOIN `classificacao_comercial` AS `cc`  ON (`os`.`id_class_comercial` = `cc`.`id`) "
        ' For art. 197, pClassComercial is a two-character prefix, so "20" matches every "20.xx"
        ' code. LEFT also makes '200.01' match "20", which the NOT IN list removes.
        If pArtigo = "art. 197" Then
            strSql &= "WHERE LEFT(`os`.`id_class_comercial`, 2) = '" & TextoLiteralSql(pClassComercial) & "' "
            strSql &= "AND `os`.`id_class_comercial` NOT IN ('20.06', '20.08', '200.01') "
        Else
            strSql &= "WHERE `os`.`id_class_comercial` = '" & TextoLiteralSql(pClassComercial) & "' "
        End If
        strSql &= "AND `os`.`id_class_comercial` <> '20.06' "
        ' Class 20.08 is excluded for every article except 206, 207 and 208, the only ones whose
        ' branches below can give it a conclusion date.
        If pArtigo <> "art. 206" And pArtigo <> "art. 207" And pArtigo <> "art. 208" Then strSql &= "AND `os`.`id_class_comercial` <> '20.08' "
        strSql &= "AND `os`.`id_class_comercial` <> '200.01' "
        ' Orders are selected by conclusion time inside the month, bounds included, e.g.
        ' '2024-03-01 00:00:00' to '2024-03-31 23:59:59'.
        strSql &= "AND `os`.`data_conclusao` BETWEEN '" & Format(dtmFinal, "yyyy-MM-dd HH:mm:ss") & "' AND '" & Format(dtmInicial, "yyyy-MM-dd HH:mm:ss") & "' "
        If pTi <> "" Then strSql &= "AND `os`.`ti` = '" & TextoLiteralSql(pTi) & "' "
        If pGrupo <> "" Then
            ' The group is taken from the UC only when the order has a UC and is not a new
            ' connection. Otherwise it compares '' with pGrupo, and the next line also requires a
            ' UC.
            strSql &= "AND IF(NOT ISNULL(`os`.`id_uc`) AND NOT `uc_nova_ligacao`, (SELECT `grupo` FROM `uc` WHERE `uc`.`id` = `os`.`id_uc`), '') = '" & TextoLiteralSql(pGrupo) & "' "
            strSql &= "AND `os`.`id_uc` IS NOT NULL "
        End If
        ' For class 30.01, orders with a rejection date are left out.
        If pClassComercial = "30.01" Then strSql &= "AND `os`.`data_reprovacao` IS NULL "
        strSql &= "AND `os`.`data_cancelamento` IS NULL "
        If pClassComercial = "20" Then
            ' For class "20" under art. 197, the 5-unit deadline covers unscheduled orders and the
            ' 15-unit deadline covers scheduled ones. pPrazo is compared as text, so "5.0" would
            ' match neither.
            If pArtigo = "art. 197" And pPrazo = "5" Then
                strSql &= "AND `os`.`data_agendamento` IS NULL "
            ElseIf pArtigo = "art. 197" And pPrazo = "15" Then
                strSql &= "AND `os`.`data_agendamento` IS NOT NULL "
            End If
        End If
        ' For class 30.02.02, orders whose UC is in group 'A' are dropped.
        If pClassComercial = "30.02.02" Then strSql &= "AND (SELECT `grupo` FROM `uc` WHERE `uc`.`id` = `os`.`id_uc`) <> 'A' "
        strSql &= "ORDER BY `os`.`id` ASC, `os`.`id_sub` ASC "
        If Consultar(strSql, recOs, True, True) Then
            If recOs.RecordCount > 0 Then
                Do While Not recOs.EOF
                    ' Every date is reset for each order, because the checks below test `<>
                    ' Nothing` and would otherwise see the previous order's values.
                    dtmSolicitacao = Nothing
                    dtmConclusao = Nothing
                    dtmDataEncaminhamento = Nothing
                    dtmDataEntrega = Nothing
                    dtmDataLaudo = Nothing
                    dtmDataRessarcimento = Nothing
                    ' The order's own deadline wins, except for class 20.08, which keeps the
                    ' current dblPrazo. A zero deadline falls back to pPrazo.
                    If pClassComercial <> "20.08" Then dblPrazo = CDbl(recOs.Fields("prazo").Value)
                    If dblPrazo = 0 Then dblPrazo = pPrazo
                    If pClassComercial = "30.01" Then
                        ' For class 30.01, the start time comes from GetDataConclusaoVistoria for
                        ' this order and UC instead of the order's `data`.
                        dtmSolicitacao = GetDataConclusaoVistoria(recOs.Fields("id").Value, recOs.Fields("id_sub").Value, recOs.Fields("id_uc").Value)
                    Else
                        dtmSolicitacao = ValidarCampo(recOs.Fields("data"), "")
                    End If
                    booPerecivel = ValidarCampo(recOs.Fields("perecivel"), "")
                    ' For 20.08 the conclusion stays empty here, so such an order is counted only
                    ' if an article branch below assigns one.
                    If pClassComercial <> "20.08" Then dtmConclusao = ValidarCampo(recOs.Fields("data_conclusao"), "")
                    If Not IsDBNull(recOs.Fields("data_encaminhamento").Value) Then dtmDataEncaminhamento = ValidarCampo(recOs.Fields("data_encaminhamento"), "")
                    If Not IsDBNull(recOs.Fields("data_entrega").Value) Then dtmDataEntrega = ValidarCampo(recOs.Fields("data_entrega"), "")
                    If Not IsDBNull(recOs.Fields("data_laudo").Value) Then dtmDataLaudo = ValidarCampo(recOs.Fields("data_laudo"), "")
                    If Not IsDBNull(recOs.Fields("data_ressarcimento").Value) Then dtmDataRessarcimento = ValidarCampo(recOs.Fields("data_ressarcimento"), "")
                    ' Under art. 206, the forwarding date replaces the conclusion only for a
                    ' 10-unit deadline on non-perishable goods or a 1-unit deadline on perishable
                    ' goods. Other combinations keep the order's conclusion.
                    If pArtigo = "art. 206" And dtmDataEncaminhamento <> Nothing Then
                        If dblPrazo = 10 And booPerecivel = False Then dtmConclusao = dtmDataEncaminhamento
                        If dblPrazo = 1 And booPerecivel = True Then dtmConclusao = dtmDataEncaminhamento
                    End If
                    ' Under art. 207, the clock starts at equipment delivery when known and stops
                    ' at the report (laudo) date.
                    If pArtigo = "art. 207" And dtmDataLaudo <> Nothing Then
                        If dtmDataEntrega <> Nothing Then dtmSolicitacao = dtmDataEntrega
                        dtmConclusao = dtmDataLaudo
                    End If
                    ' Without a report date, art. 207 falls back to the order's conclusion. This
                    ' is also what gives class 20.08 an end date here.
                    If pArtigo = "art. 207" And dtmDataLaudo = Nothing Then
                        If dtmDataEntrega <> Nothing Then dtmSolicitacao = dtmDataEntrega
                        dtmConclusao = ValidarCampo(recOs.Fields("data_conclusao"), "")
                    End If
                    ' Under art. 208, the period runs from the report day, with its time cut off
                    ' by DateValue, to the reimbursement date.
                    If pArtigo = "art. 208" And dtmDataRessarcimento <> Nothing Then
                        If dtmDataLaudo <> Nothing Then dtmSolicitacao = DateValue(dtmDataLaudo)
                        dtmConclusao = dtmDataRessarcimento
                    End If
                    ' Orders still without a conclusion date are skipped entirely. They are not
                    ' counted, averaged, stored or exported.
                    If dtmConclusao <> Nothing Then
                        ' A conclusion earlier than the start triggers a warning and counts as 0
                        ' elapsed time, but the order is still counted in intPassou.
                        If dtmConclusao < dtmSolicitacao Then
                            MsgBox("A data de conclusão da OS """ & recOs.Fields("id").Value.ToString & "-" & recOs.Fields("id_sub").Value.ToString & """ é menor do que a data de solicitação!", MsgBoxStyle.Exclamation)
                            dblHoras = 0
                        Else
                            dblHoras = GetQuantidadeHorasOuDias(dtmSolicitacao, dtmConclusao, pTipoPadrao)
                        End If
                        '*****************************************************************************
                        dblCm = 0
                        dblIndenizado = 0
                        ' Compensation is computed only for existing UCs. For new connections
                        ' dblCm and dblIndenizado stay 0.
                        If Not recOs.Fields("uc_nova_ligacao").Value Then
                            'Carrega o consumidor da OS
                            strSql = "SELECT `zlc`, `grupo`, `unid_id_fatwin`, `id_consumidor` "
                            strSql &= "FROM `uc` "
                            strSql &= "WHERE `id` = " & recOs.Fields("id_uc").Value & " "
                            If Consultar(strSql, recUc, True, True) Then
                                With recUc
                                    If .State = ADODB.ObjectStateEnum.adStateOpen Then
                                        If .RecordCount > 0 Then
                                            'Calcula o CM
                                            dblCm = CalcCM(Format(ValidarCampo(recOs.Fields("data_conclusao"), ""), "MMyyyy"), Strings.Left(ValidarCampo(recUc.Fields("zlc"), ""), 3), Mid(ValidarCampo(recUc.Fields("zlc"), ""), 4, 2), Strings.Right(ValidarCampo(recUc.Fields("zlc"), ""), 6), ValidarCampo(recUc.Fields("grupo"), ""), 1, 6, 12, 1, ValidarCampo(recUc.Fields("unid_id_fatwin"), ""), GetValorCampoTabela("consreg_fatwin", "consumidor", "id = " & ValidarCampo(recUc.Fields("id_consumidor"), ""), 0, True))
                                            ' Only orders with a UC record can be counted as late,
                                            ' so intErro ignores new connections.
                                            If dblPrazo < dblHoras Then
                                                intErro += 1
                                                'Calcula o valor indenizado
                                                dblIndenizado = ((dblCm / 730) * (IIf(dblHoras = 0, 1, dblHoras) / dblPrazo)) * 100
                                                If dblIndenizado > (dblCm * 10) Then dblIndenizado = (dblCm * 10)
                                                dblValorIndenizado += dblIndenizado
                                            End If
                                        End If
                                        .Close()
                                    End If
                                End With
                            End If
                        End If
                        '*****************************************************************************
                        dblSoma += dblHoras
                        ' Every order with a conclusion date is counted and its time summed,
                        ' whether or not it was late.
                        intPassou += 1
                        ' In report mode, a compensation row is inserted only when none exists for
                        ' the same month, consumer, UC and order sequence, and the value rounded
                        ' to cents is positive. Repeated runs therefore do not duplicate rows.
                        If Not booExportar Then
                            strSql = "SELECT * FROM `anexoiii_ressarcimento` "
                            strSql &= " WHERE `anomes`        = " & Format(dtpMesAno.Value, "yyyyMM") & " "
                            strSql &= "   AND `id_consumidor` = " & ValidarCampo(recOs.Fields("id_consumidor"), "") & " "
                            strSql &= "   AND `id_uc`         = " & ValidarCampo(recOs.Fields("id_uc"), "") & " "
                            strSql &= "   AND `sequencia_os`  = " & ValidarCampo(recOs.Fields("sequencia_os"), "") & " "
                            strSql &= "LIMIT 0, 1 "
                            If Consultar(strSql, recUc, True, True) Then
                                With recUc
                                    If .State = ADODB.ObjectStateEnum.adStateOpen Then
                                        If .RecordCount = 0 Then
                                            If Arredondar(dblIndenizado, 2) > 0 Then
                                                strSql = "INSERT INTO `anexoiii_ressarcimento` SET "
                                                strSql &= "  `anomes`             = " & Format(dtpMesAno.Value, "yyyyMM") & ", "
                                                strSql &= "  `id_consumidor`      = " & ValidarCampo(recOs.Fields("id_consumidor"), "") & ", "
                                                strSql &= "  `id_uc`              = " & ValidarCampo(recOs.Fields("id_uc"), "") & ", "
                                                strSql &= "  `sequencia_os`       = " & ValidarCampo(recOs.Fields("sequencia_os"), "") & ", "
                                                strSql &= "  `cons_id`            = " & ValidarCampo(recOs.Fields("cons_id"), "") & ", "
                                                strSql &= "  `unid_id`            = " & ValidarCampo(recOs.Fields("unid_id"), "") & ", "
                                                ' Zone, book and account are cut from zlc at the
                                                ' same positions used for CalcCM.
                                                strSql &= "  `zona`               = '" & TextoLiteralSql(Strings.Left(IIf(IsDBNull(recOs.Fields("zlc").Value), "00000000000", recOs.Fields("zlc").Value), 3)) & "', "
                                                strSql &= "  `livro`              = '" & TextoLiteralSql(Mid(IIf(IsDBNull(recOs.Fields("zlc").Value), "00000000000", recOs.Fields("zlc").Value), 4, 2)) & "', "
                                                strSql &= "  `conta`              = '" & TextoLiteralSql(Strings.Right(IIf(IsDBNull(recOs.Fields("zlc").Value), "00000000000", recOs.Fields("zlc").Value), 6)) & "', "
                                                strSql &= "  `id_codigo`          = 9070000041, "
                                                strSql &= "  `descricao`          = '" & TextoLiteralSql(GetValorCampoTabela("`descricao`", "`codigo`", "`id` = 9070000041", "<DESCRIÇÃO NÃO LOCALIZADA>", True)) & "', "
                                                strSql &= "  `valor`              = " & SetDoubleMySql(Arredondar(dblIndenizado, 2)) & ", "
                                                strSql &= "  `referencia`         = '" & Format(dtpMesAno.Value, "MM/yyyy") & "', "
                                                strSql &= "  `id_usuario`         = " & usuario.id & ", "
                                                strSql &= "  `data_hora_usuario`  = CURRENT_TIMESTAMP(), "
                                                strSql &= "  `id_class_comercial` = '" & TextoLiteralSql(pClassComercial) & "', "
                                                strSql &= "  `descr_class_comercial` = '" & TextoLiteralSql(ValidarCampo(recOs.Fields("descr_class_comercial"), "")) & "', "
                                                strSql &= "  `protocolo`          = " & ValidarCampo(recOs.Fields("id"), "") & ", "
                                                strSql &= "  `sub_protocolo`      = " & ValidarCampo(recOs.Fields("id_sub"), "") & ", "
                                                ' The row is inserted as not yet sent. Inserting one
                                                ' enables the tsbRessarcir button.
                                                strSql &= "  `enviado`            = 0 "
                                                Executar(strSql, True, True, 0)
                                                tsbRessarcir.Enabled = True
                                            End If
                                        End If
                                        .Close()
                                    End If
                                End With
                            End If
                        End If
                        ' In export mode, one sheet row is written per order at pintLinha, which
                        ' is then advanced. The shared cursor lets successive calls append below
                        ' each other.
                        If booExportar Then
                            intEnviado = 0
                            dblValorEnviado = 0
                            '*****************************************************************************
                            exc_arq.Worksheets("Plan1").Cells(pintLinha, 0).Value = pClassComercial
                            exc_arq.Worksheets("Plan1").Cells(pintLinha, 1).Value = ValidarCampo(recOs.Fields("descr_class_comercial"), "")
                            exc_arq.Worksheets("Plan1").Cells(pintLinha, 2).Value = dblHoras
                            exc_arq.Worksheets("Plan1").Cells(pintLinha, 3).Value = ValidarCampo(recOs.Fields("ti"), "")
                            exc_arq.Worksheets("Plan1").Cells(pintLinha, 4).Value = ValidarCampo(recOs.Fields("nome"), "")
                            exc_arq.Worksheets("Plan1").Cells(pintLinha, 5).Value = ValidarCampo(recOs.Fields("id_sub"), "")
                            exc_arq.Worksheets("Plan1").Cells(pintLinha, 6).Value = ValidarCampo(recOs.Fields("id"), "")
                            exc_arq.Worksheets("Plan1").Cells(pintLinha, 7).Value = Strings.Left(ValidarCampo(recOs.Fields("zlc"), ""), 3)
                            exc_arq.Worksheets("Plan1").Cells(pintLinha, 8).Value = Mid(ValidarCampo(recOs.Fields("zlc"), ""), 4, 2)
                            exc_arq.Worksheets("Plan1").Cells(pintLinha, 9).Value = Strings.Right(ValidarCampo(recOs.Fields("zlc"), ""), 6)
                            exc_arq.Worksheets("Plan1").Cells(pintLinha, 10).Value = ValidarCampo(recOs.Fields("grupo"), "")
                            exc_arq.Worksheets("Plan1").Cells(pintLinha, 11).Value = Format(dtmSolicitacao, "dd/MM/yyyy HH:mm:ss")
                            ' This column shows the order's stored conclusion, not the
                            ' article-adjusted end date used for the hours.
                            exc_arq.Worksheets("Plan1").Cells(pintLinha, 12).Value = Format(ValidarCampo(recOs.Fields("data_conclusao"), ""), "dd/MM/yyyy HH:mm:ss")
                            ' Columns 13 to 15 are always written as 0.
                            exc_arq.Worksheets("Plan1").Cells(pintLinha, 13).Value = 0
                            exc_arq.Worksheets("Plan1").Cells(pintLinha, 14).Value = 0
                            exc_arq.Worksheets("Plan1").Cells(pintLinha, 15).Value = 0
                            'Cm
                            exc_arq.Worksheets("Plan1").Cells(pintLinha, 16).Value = Format(dblCm, "standard")
                            'Prazo SMRC
                            exc_arq.Worksheets("Plan1").Cells(pintLinha, 17).Value = Format(dblPrazo, "standard")
                            'Horas
                            exc_arq.Worksheets("Plan1").Cells(pintLinha, 18).Value = Format(IIf(dblHoras = 0, 1, dblHoras), "standard")
                            'Valor Indenizado calculado
                            exc_arq.Worksheets("Plan1").Cells(pintLinha, 19).Value = Format(dblIndenizado, "standard")
                            pintLinha += 1
                        End If
                    End If
                    recOs.MoveNext()
                Loop
                ' The average is taken over every counted order, zero-time ones included, e.g. 10,
                ' 20 and 30 hours give 60/3 = 20. When the sum is 0 the average stays 0, which
                ' also avoids dividing by zero.
                If dblSoma > 0 Then dblMedia = dblSoma / intPassou
            End If
            recOs.Close()
        End If
        ' The summary row is inserted even if the query failed or found nothing, in which case it
        ' holds zeros.
        strSql = "INSERT INTO `tmp_relatorio_atendimento` SET "
        strSql &= "`ordem`            =  " & pOrdem & ", "
        strSql &= "`descricao`        = '" & TextoLiteralSql(pDescricao) & "', "
        strSql &= "`artigo`           = '" & TextoLiteralSql(pArtigo) & "', "
        strSql &= "`padrao`           = '" & TextoLiteralSql(pPadrao) & "', "
        strSql &= "`quantidade`       = '" & intPassou & "', "
        ' Doubles are turned into text using the current culture. A comma decimal separator is
        ' swapped for a dot so MySQL reads 12,5 as 12.5.
        strSql &= "`prazo_medio`      = '" & Replace(dblMedia, ",", ".") & "', "
        strSql &= "`quantidade_maior` = '" & intErro & "', "
        strSql &= "`valor`            = '" & Replace(dblValorIndenizado, ",", ".") & "'  "
        Executar(strSql, True, True, 0)

    End Sub

    ''' <summary>
    ''' Doubles backslashes and single quotes so the value can sit inside a single-quoted MySQL
    ''' literal, e.g. O'Neil becomes O''Neil and a\b becomes a\\b. A Nothing value yields an empty
    ''' string through Convert.ToString.
    ''' </summary>
    Private Shared Function TextoLiteralSql(ByVal pValor As Object) As String
        Return Convert.ToString(pValor).Replace("\", "\\").Replace("'", "''")
    End Function

End Class
