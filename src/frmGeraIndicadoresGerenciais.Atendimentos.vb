' Computes one month of service-order indicators for the municipality chosen in cmbMunicipio and
' adds them into that month's column of dgwTabelaColunas. ProcessaAtendimentos first reads orders
' joined with their consumer units, sorts each one by commercial class code, consumer-unit group
' and rural/urban code, and counts orders that started in the month and orders concluded in the
' month, for most classes only when concluded within their deadline. It then reads a second
' complaint table that feeds the same complaint counters and the minimum, maximum, total and
' average of the complaint values. All counters are local to one call, and the grid is the only
' state the method changes. Results are added to the grid's cells, not written over them.
Imports Modulos

Partial Public Class frmGeraIndicadoresGerenciais
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' astrMesAno is the month/year text used both to build the date window and as the name of the
    ''' grid column that receives the results. Every counter restarts at zero on each call.
    ''' </summary>
    Private Sub ProcessaAtendimentos(ByVal astrMesAno As String)
        ' NL counters belong to class 30.01, split by group B rural (BR), group B other (BU) and
        ' group A (GA). S marks orders started in the month and E marks orders ended in the month
        ' within the deadline.
        Dim lngNLSBR As Double = 0
        Dim lngNLEBR As Double = 0
        Dim lngNLSBU As Double = 0
        Dim lngNLEBU As Double = 0
        Dim lngNLSGA As Double = 0
        Dim lngNLEGA As Double = 0

        ' NV counters belong to class 30.01.01, group B only. The P variants count orders
        ' concluded in the month within the deadline, and the others count orders started in the
        ' month.
        Dim dblNVLBR As Double = 0
        Dim dblNVLBU As Double = 0
        Dim dblNVLBRP As Double = 0
        Dim dblNVLBUP As Double = 0

        ' NRU counters belong to class 30.02.02 and NRN counters to class 30.02.01, both group B
        ' only and both measured in hours. NCSDE and NCRDE count complaints started and resolved
        ' in the month, fed by class 20.08 and by the second query.
        Dim lngNRUSAR As Double = 0
        Dim lngNRUEDPAR As Double = 0
        Dim lngNRUSAU As Double = 0
        Dim lngNRUEDPAU As Double = 0
        Dim lngNRNSAR As Double = 0
        Dim lngNRNEDPAR As Double = 0
        Dim lngNRNSAU As Double = 0
        Dim lngNRNEDPAU As Double = 0
        Dim lngNCSDE As Double = 0
        Dim lngNCRDE As Double = 0

        Dim lngMINVC As Double = 9999999999
        Dim lngMAXVC As Double = 0
        Dim dblVMC As Double = 0
        Dim dblVTP As Double = 0

        ' NSA and NEA count class 30.07 orders started and concluded within the hour deadline. NSM
        ' counts class 30.10 orders concluded in the month, with no deadline check.
        Dim lngNSA As Double = 0
        Dim lngNEA As Double = 0
        Dim lngNSM As Double = 0
        Dim lngVBA As Double = 0

        Dim datAtendimento As Date
        Dim datConclusao As Date
        Dim datInicioAno As Date
        Dim datInicioApto As Date

        Dim dblValorReclamacao As Double
        Dim intPrazoApto As Integer
        Dim lngIdUC As Long
        Dim rst As ADODB.Recordset
        Dim strSQL As String
        Dim strIdClassComercial As String
        Dim strTratamentoInformado As String
        Dim strRegiaoUnidadeConsumidora As String
        Dim strGrupoUnidadeConsumidora As String
        Dim strReclamacaoResolvida As String
        Dim strProcedente As String
        Dim dblIdReclamacao As Double
        Dim strZona As String
        ' Count of records already read, shown in txtDe against the total shown in txtAte.
        Dim intTotalRegistrosExibido As Double

        ' The selected value is padded to three digits (a numeric 7 becomes 007). Both queries
        ' filter on it, one through the first three characters of uc.zlc and the other through the
        ' zona column.
        strZona = Format(classPrincipal.GetValorComboBoxDDS(Me.cmbMunicipio, 0), "000")
        strProcedente = ""
        dblIdReclamacao = 0
        dblValorReclamacao = 0
        intPrazoApto = 0
        lngIdUC = 0
        strIdClassComercial = ""
        strRegiaoUnidadeConsumidora = ""
        strGrupoUnidadeConsumidora = ""
        ' Dates that are missing fall back to this far-past value, so they always fail the window
        ' tests below.
        datInicioApto = CDate("01/01/1900 00:00:00")
        datConclusao = CDate("01/01/1900 00:00:00")
        strReclamacaoResolvida = ""
        ' astrMesAno is expected as month/year; the text built here is day first, so the month is
        ' read in a day/month date culture. The window starts at 00:00:00 on day 1.
        datInicioAno = CDate("01/" & astrMesAno & " 00:00:00")
        ' The window ends at 23:59:59 on the last day of the same month, which GetUltimoDiaMes
        ' supplies as the day part. For a 30-day month, the window covers day 1 at 00:00:00
        ' through day 30 at 23:59:59.
        datAtendimento = CDate(classPrincipal.GetUltimoDiaMes(datInicioAno.Month, datInicioAno.Year) & "/" & astrMesAno & " 23:59:59")

        intTotalRegistrosExibido = 0
        'OS de energia
        strSQL = ""
        ' Orders are joined to their consumer unit, limited to the seven class codes handled in
        ' the Select Case below, and kept if either the start or the conclusion falls in the
        ' window.
        strSQL = "SELECT * FROM `os`, `uc` "
        strSQL = strSQL & " WHERE `id_class_comercial` IN('20.08','30.01','30.01.01','30.02.01','30.02.02','30.07','30.10') "
        strSQL = strSQL & "   AND `uc`.`id` = `os`.`id_uc` AND LEFT(`uc`.`zlc`,3) = '" & strZona & "' "
        ' The OR lets an order opened in an earlier month but concluded in this one through. The
        ' loop then tests each date separately, so that order counts only as a conclusion.
        strSQL = strSQL & "   AND ((`data` BETWEEN '" & Format(datInicioAno, "yyyy-MM-dd HH:mm:ss") & "' AND '" & Format(datAtendimento, "yyyy-MM-dd HH:mm:ss") & "') OR"
        strSQL = strSQL & "        (`data_conclusao` BETWEEN '" & Format(datInicioAno, "yyyy-MM-dd HH:mm:ss") & "' AND '" & Format(datAtendimento, "yyyy-MM-dd HH:mm:ss") & "')) "

        rst = New ADODB.Recordset
        ' If the query fails or returns no rows, all order counters stay at zero and processing
        ' moves on to the second query.
        If classMySQL.Consultar(strSQL, rst, True, True) = True Then
            With rst
                If .State = ADODB.ObjectStateEnum.adStateOpen Then
                    If .RecordCount > 0 Then
                        ' Total row count for the progress display. DoEvents lets the form repaint
                        ' during the long loop.
                        txtAte.Text = CStr(.RecordCount)
                        Application.DoEvents()
                        Do Until .EOF
                            ' Each nullable column takes a neutral default: 0 for numbers, an
                            ' empty string for text, and the far-past date for dates.
                            dblIdReclamacao = IIf(IsDBNull(.Fields("id").Value), 0, .Fields("id").Value)
                            lngIdUC = IIf(IsDBNull(.Fields("id_uc").Value), 0, .Fields("id_uc").Value)
                            intPrazoApto = IIf(IsDBNull(.Fields("prazo").Value), 0, .Fields("prazo").Value)
                            datInicioApto = IIf(IsDBNull(.Fields("data").Value), "01/01/1900 00:00:00", .Fields("data").Value)
                            datConclusao = IIf(IsDBNull(.Fields("data_conclusao").Value), "01/01/1900 00:00:00", .Fields("data_conclusao").Value)
                            strIdClassComercial = IIf(IsDBNull(.Fields("id_class_comercial").Value), "", .Fields("id_class_comercial").Value)
                            strTratamentoInformado = IIf(IsDBNull(.Fields("ti").Value), "", .Fields("ti").Value)
                            strReclamacaoResolvida = IIf(IsDBNull(.Fields("status_sub").Value), "", .Fields("status_sub").Value)

                            ' When the order has no ti value, the value returned by
                            ' BuscaRegiaoUnidadeConsumidora for the unit takes its place and goes
                            ' through the same "R" test.
                            If strTratamentoInformado = "" Then
                                strTratamentoInformado = BuscaRegiaoUnidadeConsumidora("", 0, lngIdUC)
                            End If
                            ' The group letter decides which branch counts the order. Orders whose
                            ' group matches no branch of their class are read but not counted.
                            strGrupoUnidadeConsumidora = BuscaGrupoUnidadeConsumidora("", 0, lngIdUC)

                            Select Case strIdClassComercial
                                Case "20.08"
                                    'Atendimento de energia em emergencia iminente
                                    'Iniciaram 
                                    If datInicioApto >= datInicioAno And datInicioApto <= datAtendimento Then
                                        lngNCSDE = lngNCSDE + 1
                                    End If
                                    'Encerradas
                                    If strReclamacaoResolvida = "Aprovada" And datConclusao >= datInicioAno And datConclusao <= datAtendimento Then
                                        lngNCRDE = lngNCRDE + 1
                                        ' Only when the returned text is "PROCEDENTE" does
                                        ' dblValorReclamacao, as it stands after this call, feed
                                        ' the minimum, maximum and total.
                                        strProcedente = LetReclamacaoEquipamento(dblIdReclamacao, dblValorReclamacao)
                                        If strProcedente = "PROCEDENTE" Then
                                            If lngMINVC > dblValorReclamacao Then
                                                lngMINVC = dblValorReclamacao
                                            End If

                                            If lngMAXVC < dblValorReclamacao Then
                                                lngMAXVC = dblValorReclamacao
                                            End If

                                            dblVTP = dblVTP + dblValorReclamacao
                                        End If
                                    End If
                                Case "30.01"
                                    'Atendimento de energia a serem atendidas em prazo regulatorio
                                    If strGrupoUnidadeConsumidora = "B" Then
                                        If strTratamentoInformado = "R" Then
                                            'rural
                                            'Iniciaram
                                            If datInicioApto >= datInicioAno And datInicioApto <= datAtendimento Then
                                                lngNLSBR = lngNLSBR + 1
                                            End If
                                            'Encerrados
                                            If DateDiff(DateInterval.Day, datInicioApto, datConclusao) <= intPrazoApto Then
                                                If datConclusao >= datInicioAno And datConclusao <= datAtendimento Then
                                                    lngNLEBR = lngNLEBR + 1
                                                End If
                                            End If
                                        Else
                                            'Atendimento de energia a serem atendidas em prazo regulatorio
                                            'iniciaram

                                            If datInicioApto >= datInicioAno And datInicioApto <= datAtendimento Then
                                                lngNLSBU = lngNLSBU + 1
                                            End If
                                            'Encerrados
                                            If DateDiff(DateInterval.Day, datInicioApto, datConclusao) <= intPrazoApto Then
                                                If datConclusao >= datInicioAno And datConclusao <= datAtendimento Then
                                                    lngNLEBU = lngNLEBU + 1
                                                End If
                                            End If
                                        End If
                                    Else
                                        ' Groups other than A and B get no count for class 30.01.
                                        If strGrupoUnidadeConsumidora = "A" Then
                                            'iniciaram
                                            If datInicioApto >= datInicioAno And datInicioApto <= datAtendimento Then
                                                lngNLSGA = lngNLSGA + 1
                                            End If
                                            'Encerrados
                                            If DateDiff(DateInterval.Day, datInicioApto, datConclusao) <= intPrazoApto Then
                                                If datConclusao >= datInicioAno And datConclusao <= datAtendimento Then
                                                    lngNLEGA = lngNLEGA + 1
                                                End If
                                            End If
                                        End If
                                    End If
                                Case "30.01.01"
                                    'Atendimento de energia a serem atendidas em prazo regulatorio
                                    If strGrupoUnidadeConsumidora = "B" Then
                                        If strTratamentoInformado = "R" Then
                                            'rural
                                            'Iniciaram
                                            If datInicioApto >= datInicioAno And datInicioApto <= datAtendimento Then
                                                dblNVLBR = dblNVLBR + 1
                                            End If
                                            'Encerrados
                                            If DateDiff(DateInterval.Day, datInicioApto, datConclusao) <= intPrazoApto Then
                                                If datConclusao >= datInicioAno And datConclusao <= datAtendimento Then
                                                    dblNVLBRP = dblNVLBRP + 1
                                                End If
                                            End If
                                        Else
                                            'Atendimento de energia a serem atendidas em prazo regulatorio
                                            'iniciaram
                                            If datInicioApto >= datInicioAno And datInicioApto <= datAtendimento Then
                                                dblNVLBU = dblNVLBU + 1
                                            End If
                                            'Encerrados
                                            If DateDiff(DateInterval.Day, datInicioApto, datConclusao) <= intPrazoApto Then
                                                If datConclusao >= datInicioAno And datConclusao <= datAtendimento Then
                                                    dblNVLBUP = dblNVLBUP + 1
                                                End If
                                            End If
                                        End If
                                    End If
                                Case "30.02.01"
                                    'Atendimento de energia a serem atendidas em prazo regulatorio
                                    If strGrupoUnidadeConsumidora = "B" Then
                                        If strTratamentoInformado = "R" Then
                                            'rural
                                            'Iniciaram
                                            If datInicioApto >= datInicioAno And datInicioApto <= datAtendimento Then
                                                lngNRNSAR = lngNRNSAR + 1
                                            End If
                                            'Encerrados
                                            'Verifica se esta dentro do prazo regulamentar
                                            If DateDiff(DateInterval.Hour, datInicioApto, datConclusao) <= intPrazoApto Then
                                                If datConclusao >= datInicioAno And datConclusao <= datAtendimento Then
                                                    lngNRNEDPAR = lngNRNEDPAR + 1
                                                End If
                                            End If
                                        Else
                                            'Atendimento de energia a serem atendidas em prazo regulatorio
                                            'iniciaram
                                            If datInicioApto >= datInicioAno And datInicioApto <= datAtendimento Then
                                                lngNRNSAU = lngNRNSAU + 1
                                            End If
                                            'Encerrados
                                            If DateDiff(DateInterval.Hour, datInicioApto, datConclusao) <= intPrazoApto Then
                                                If datConclusao >= datInicioAno And datConclusao <= datAtendimento Then
                                                    lngNRNEDPAU = lngNRNEDPAU + 1
                                                End If
                                            End If

                                        End If
                                    End If
                                Case "30.02.02"
                                    'Atendimento de energia a serem atendidas em prazo regulatorio
                                    If strGrupoUnidadeConsumidora = "B" Then
                                        If strTratamentoInformado = "R" Then
                                            'rural
                                            'Iniciaram
                                            If datInicioApto >= datInicioAno And datInicioApto <= datAtendimento Then
                                                lngNRUSAR = lngNRUSAR + 1
                                            End If
                                            'Encerrados
                                            'Verifica se esta dentro do prazo regulamentar
                                            If DateDiff(DateInterval.Hour, datInicioApto, datConclusao) <= intPrazoApto Then
                                                If datConclusao >= datInicioAno And datConclusao <= datAtendimento Then
                                                    lngNRUEDPAR = lngNRUEDPAR + 1
                                                End If
                                            End If
                                        Else
                                            'Atendimento de energia a serem atendidas em prazo regulatorio
                                            'iniciaram
                                            If datInicioApto >= datInicioAno And datInicioApto <= datAtendimento Then
                                                lngNRUSAU = lngNRUSAU + 1
                                            End If
                                            'Encerrados
                                            If DateDiff(DateInterval.Hour, datInicioApto, datConclusao) <= intPrazoApto Then
                                                If datConclusao >= datInicioAno And datConclusao <= datAtendimento Then
                                                    lngNRUEDPAU = lngNRUEDPAU + 1
                                                End If
                                            End If
                                        End If
                                    End If
                                ' Class 30.07 counts every group, with no split by group or
                                ' rural/urban.
                                Case "30.07"
                                    'iniciou
                                    If datInicioApto >= datInicioAno And datInicioApto <= datAtendimento Then
                                        lngNSA = lngNSA + 1
                                    End If
                                    'Verifica se esta dentro do prazo regulamentar
                                    If DateDiff(DateInterval.Hour, datInicioApto, datConclusao) <= intPrazoApto Then
                                        'se a data de conclusao do apto estiver dentro do ano
                                        If datConclusao >= datInicioAno And datConclusao <= datAtendimento Then
                                            'encerrou
                                            lngNEA = lngNEA + 1
                                        End If
                                    End If
                                ' Class 30.10 counts only conclusions in the window. Start date
                                ' and deadline are ignored.
                                Case "30.10"
                                    If datConclusao >= datInicioAno And datConclusao <= datAtendimento Then
                                        'Encerrados
                                        lngNSM = lngNSM + 1
                                    End If
                            End Select
                            ' The progress count moves after each record, whichever case matched.
                            .MoveNext()
                            intTotalRegistrosExibido = intTotalRegistrosExibido + 1
                            txtDe.Text = CStr(intTotalRegistrosExibido)
                            Application.DoEvents()
                        Loop
                    End If
                    ' Closing here is needed because the same Recordset object is passed to the
                    ' second query below without being recreated.
                    .Close()
                End If
            End With
        End If

        ' Second source for the complaint counters. tipo_reclamacao 3 and the same three-digit
        ' zone are selected, and rows with resolvida equal to 2 are left out at the query.
        strSQL = "SELECT * FROM `reclamacao_fatwin` WHERE `tipo_reclamacao` = 3 AND `resolvida` <> 2 AND `zona` = '" & strZona & "' "
        ' The bounds here are date-only text (yyyy-MM-dd), unlike the first query, which also
        ' sends the time of day.
        strSQL = strSQL & "   AND ((`dt_solicitacao` BETWEEN '" & Format(datInicioAno.Date, "yyyy-MM-dd") & "' AND '" & Format(datAtendimento.Date, "yyyy-MM-dd") & "') OR"
        strSQL = strSQL & "        (`dt_conclusao` BETWEEN '" & Format(datInicioAno.Date, "yyyy-MM-dd") & "' AND '" & Format(datAtendimento.Date, "yyyy-MM-dd") & "')) "

        If classMySQL.Consultar(strSQL, rst, True, True) = True Then
            With rst
                If .State = ADODB.ObjectStateEnum.adStateOpen Then
                    If .RecordCount > 0 Then
                        ' The total shown is replaced with this query's count. txtDe is not
                        ' updated inside this loop.
                        txtAte.Text = CStr(.RecordCount)
                        Application.DoEvents()
                        Do Until .EOF
                            ' Missing dates default to the far-past day, so they never fall in the
                            ' window.
                            datInicioApto = IIf(IsDBNull(.Fields("dt_solicitacao").Value), "01/01/1900", .Fields("dt_solicitacao").Value)
                            datConclusao = IIf(IsDBNull(.Fields("dt_conclusao").Value), "01/01/1900", .Fields("dt_conclusao").Value)
                            ' resolvida is compared as text, and only "1" counts as resolved. A
                            ' missing procedente becomes "N" and is never treated as procedente.
                            strReclamacaoResolvida = IIf(IsDBNull(.Fields("resolvida").Value), "0", .Fields("resolvida").Value)
                            strProcedente = IIf(IsDBNull(.Fields("procedente").Value), "N", .Fields("procedente").Value)
                            dblValorReclamacao = IIf(IsDBNull(.Fields("valor").Value), 0, .Fields("valor").Value)

                            'Iniciaram
                            If datInicioApto >= datInicioAno And datInicioApto <= datAtendimento Then
                                lngNCSDE = lngNCSDE + 1
                            End If
                            ' Resolved complaints add to NCRDE whether or not they are procedente.
                            ' Only those marked "S" feed the minimum, maximum and total.
                            If strReclamacaoResolvida = "1" And datConclusao >= datInicioAno And datConclusao <= datAtendimento Then
                                lngNCRDE = lngNCRDE + 1
                                If strProcedente = "S" Then
                                    If lngMINVC > dblValorReclamacao Then
                                        lngMINVC = dblValorReclamacao
                                    End If

                                    If lngMAXVC < dblValorReclamacao Then
                                        lngMAXVC = dblValorReclamacao
                                    End If
                                    dblVTP = dblVTP + dblValorReclamacao
                                End If
                            End If

                            .MoveNext()
                        Loop
                    End If
                    .Close()
                End If
            End With
        End If
        ' The average divides the procedente total by all resolved complaints, not just the
        ' procedente ones. For example, 4 resolved with two procedentes of 100 and 300 gives VTP
        ' 400 and VMC 100.
        If lngNCRDE <> 0 Then
            dblVMC = dblVTP / lngNCRDE
        Else
            ' With no resolved complaints, the sentinel minimum and the maximum are reset so that
            ' zeros reach the grid.
            lngMINVC = 0
            lngMAXVC = 0
            dblVMC = 0
        End If
        ' Each grid row whose Nome matches an indicator code gets its value added into the column
        ' named by astrMesAno. Rows with other names are left unchanged.
        With dgwTabelaColunas
            For intContador As Integer = 0 To .RowCount - 1
                Select Case .Item("Nome", intContador).Value
                    Case "NLSBR"
                        ' The += adds to the cell's current value, so calling this twice for the
                        ' same month and municipality doubles the figures.
                        .Item(astrMesAno, intContador).Value += lngNLSBR
                    Case "NLEBR"
                        .Item(astrMesAno, intContador).Value += lngNLEBR
                    Case "NLSBU"
                        .Item(astrMesAno, intContador).Value += lngNLSBU
                    Case "NLEBU"
                        .Item(astrMesAno, intContador).Value += lngNLEBU
                    Case "NLSGA"
                        .Item(astrMesAno, intContador).Value += lngNLSGA
                    Case "NLEGA"
                        .Item(astrMesAno, intContador).Value += lngNLEGA
                    Case "NVLBU"
                        .Item(astrMesAno, intContador).Value += dblNVLBU
                    Case "NVLBR"
                        .Item(astrMesAno, intContador).Value += dblNVLBR
                    Case "NVLBUP"
                        .Item(astrMesAno, intContador).Value += dblNVLBUP
                    Case "NVLBRP"
                        .Item(astrMesAno, intContador).Value += dblNVLBRP
                    Case "NRUSAR"
                        .Item(astrMesAno, intContador).Value += lngNRUSAR
                    Case "NRUEDPAR"
                        .Item(astrMesAno, intContador).Value += lngNRUEDPAR
                    Case "NRUSAU"
                        .Item(astrMesAno, intContador).Value += lngNRUSAU
                    Case "NRUEDPAU"
                        .Item(astrMesAno, intContador).Value += lngNRUEDPAU
                    Case "NRNSAR"
                        .Item(astrMesAno, intContador).Value += lngNRNSAR
                    Case "NRNEDPAR"
                        .Item(astrMesAno, intContador).Value += lngNRNEDPAR
                    Case "NRNSAU"
                        .Item(astrMesAno, intContador).Value += lngNRNSAU
                    Case "NRNEDPAU"
                        .Item(astrMesAno, intContador).Value += lngNRNEDPAU
                    Case "NCSDE"
                        .Item(astrMesAno, intContador).Value += lngNCSDE
                    Case "NCRDE"
                        .Item(astrMesAno, intContador).Value += lngNCRDE
                    Case "MINVC"
                        ' If there were resolved complaints but none was procedente, MINVC still
                        ' holds the sentinel, so 0 is added instead.
                        .Item(astrMesAno, intContador).Value += IIf(lngMINVC = 9999999999, 0, lngMINVC)
                    Case "MAXVC"
                        .Item(astrMesAno, intContador).Value += lngMAXVC
                    Case "VMC"
                        ' VMC and VTP are added like the counts. A second call for the same column
                        ' therefore sums averages rather than recomputing one.
                        .Item(astrMesAno, intContador).Value += dblVMC
                    Case "VTP"
                        .Item(astrMesAno, intContador).Value += dblVTP
                    Case "NSA"
                        .Item(astrMesAno, intContador).Value += lngNSA
                    Case "NEA"
                        .Item(astrMesAno, intContador).Value += lngNEA
                    Case "NSM"
                        .Item(astrMesAno, intContador).Value += lngNSM
                End Select
            Next
        End With

    End Sub


End Class
