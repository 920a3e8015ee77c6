' Builds monthly service-queue indicators for one municipality from the FatWin solserv table and
' adds them into the indicator grid. ProcessaAtendimentosFatwin turns the "MM/yyyy" month into a
' start moment and an end moment, reads the matching requests through Consultar, and sorts each
' row by item code, unit type and zone. For each category it keeps a pair of counters: requests
' opened in the month, and requests solved in the month within a deadline measured from the
' request. After the loop it adds each counter to the grid cell whose row Nome is the indicator
' code and whose column is named after the month. LetReclamacaoEquipamento separately looks up the
' repair total of a protocol's complaints marked PROCEDENTE.
Imports Modulos.classMySQL
Imports Modulos.classPrincipal
Imports ADODB

Partial Public Class frmGeraIndicadoresGerenciais
    Inherits System.Windows.Forms.Form

#Region " Fila de servicos "
    ''' <summary>
    ''' Returns "PROCEDENTE" and writes the summed valor_conserto into adblValor when the protocol
    ''' has at least one complaint with that tipo_procedencia. Otherwise it returns "" and leaves
    ''' adblValor exactly as the caller passed it, so a caller that needs a zero must set it first.
    ''' A null sum is stored as 0.
    ''' </summary>
    Private Function LetReclamacaoEquipamento(ByVal adblProtocolo As Double, _
                                              ByRef adblValor As Double) As String

        Dim rsTra As ADODB.Recordset
        Dim strSQLWhr As String
        Dim strTipoProcedencia As String

        strTipoProcedencia = ""

        rsTra = New ADODB.Recordset

        ' The WHERE clause pins tipo_procedencia to a single value, so GROUP BY yields at most one
        ' row, and its SUM covers every matching complaint of the protocol. The Double protocol is
        ' joined into the SQL text as its string form.
        strSQLWhr = "SELECT `tipo_procedencia`, SUM(`valor_conserto`) `valor_conserto` FROM reclamacao_equipamento "
        strSQLWhr = strSQLWhr & " WHERE `protocolo` = " & adblProtocolo & " AND `tipo_procedencia` = 'PROCEDENTE' " _
                    & "GROUP BY `tipo_procedencia` "
        ' Nothing is read unless Consultar reports success and leaves the recordset open. On every
        ' other path the function gives back the defaults set above.
        If Consultar(strSQLWhr, rsTra, True, True) Then
            With rsTra
                If .State = ADODB.ObjectStateEnum.adStateOpen Then
                    If .RecordCount > 0 Then
                        strTipoProcedencia = IIf(IsDBNull(.Fields("tipo_procedencia").Value), _
                                            "", .Fields("tipo_procedencia").Value)
                        adblValor = IIf(IsDBNull(.Fields("valor_conserto").Value), _
                                    0, .Fields("valor_conserto").Value)
                    End If
                    ' The recordset is closed only on the path where it was found open, including
                    ' when it returned no rows.
                    .Close()
                End If
            End With
        End If


        Return strTipoProcedencia
    End Function
#End Region

    ''' <summary>
    ''' Counts the month's FatWin requests for the municipality chosen in cmbMunicipio and adds the
    ''' totals into the dgwTabelaColunas column named astrMesAno. Each category has a request
    ''' counter, raised when the request moment (data_soli/hora_soli) lies in the month. It also has
    ''' a deadline counter, raised when the solution moment lies in the month and the gap from
    ''' request to solution is within that category's limit. One row can raise both counters, or
    ''' only one when request and solution fall in different months.
    ''' </summary>
    Private Sub ProcessaAtendimentosFatwin(ByVal astrMesAno As String)
        Dim rowIndex As Integer

        Dim dblAtendimentosPrimario As Double = 0
        Dim dblAtendimentosSecundario As Double = 0
        Dim dblAtendimentosGarantia As Double = 0
        Dim dblAtendimentosPrimarioEmbarcados As Double = 0
        Dim dblAtendimentosSecundarioEmbarcados As Double = 0
        Dim dblAtendimentosGarantiaEmbarcados As Double = 0


        Dim dblAtendimentosSimPrimario As Double = 0
        Dim dblAtendimentosSimSecundario As Double = 0
        Dim dblAtendimentosSimEmbarcado As Double = 0
        Dim dblAtendimentosSimComunicacao As Double = 0


        Dim dblHorasNaoSimPrimario As Double = 0
        Dim dblHorasNaoSimSecundario As Double = 0
        Dim dblHorasNaoSimEmbarcadoAltaPrioridade As Double = 0
        Dim dblHorasNaoSimEmbarcadoPrimarioSecundario As Double = 0

        Dim dblHorasAteSimPrimario As Double = 0
        Dim dblHorasAteSimSecundario As Double = 0
        Dim dblHorasAteSimEmbarcadoAltaPrioridade As Double = 0
        Dim dblHorasAteSimEmbarcadoPrimarioSecundario As Double = 0


        Dim dblHorasAteNaoSimPrimario As Double = 0
        Dim dblHorasAteNaoSimSecundario As Double = 0
        Dim dblHorasAteNaoSimEmbarcadoAltaPrioridade As Double = 0
        Dim dblHorasAteNaoSimEmbarcadoPrimarioSecundario As Double = 0

        Dim dblCustoSimDE As Double = 0
        Dim dblCustoResidualDE As Double = 0

        Dim dblMinimoVC As Double = 0
        Dim dblMaximoVC As Double = 0

        Dim dblVMC As Double = 0
        Dim dblVTP As Double = 0

        Dim dblNSA As Double = 0
        Dim dblNEA As Double = 0

        Dim dblNSM As Double = 0

        Dim dtDataInicio As Date
        Dim dtDataFinal As Date

        Dim dtDataEncerramento As Date
        Dim dtDataSolicitacao As Date

        Dim strItemServico As String
        Dim strItem As String

        Dim strZonaSolicitacao As String
        Dim strTipoUnidade As String
        Dim rsFW As ADODB.Recordset
        Dim strSQL As String

        Dim lintMunicipio As String

        Dim adblAtendimento As Double

        ' The municipality code is padded to three digits so it can be compared with the first
        ' three characters of zlc; a numeric value of 7 becomes "007".
        lintMunicipio = Format(GetValorComboBoxDDS(cmbMunicipio, 0), "000")

        adblAtendimento = 0

        ' astrMesAno must be "MM/yyyy", and the text is parsed with the current culture, so
        ' day-first is assumed. For example, "03/2015" gives a window from 01/03/2015 00:00:00 to
        ' the GetUltimoDiaMes day of March 2015 at 23:59:59. The start is midnight, so a request
        ' stamped exactly 00:00:00 on the 1st falls inside the month. A null time on that day
        ' becomes 00:00:00 and is included the same way.
        dtDataInicio = "01/" & astrMesAno & " 00:00:00"
        dtDataFinal = GetUltimoDiaMes(dtDataInicio.Month, dtDataInicio.Year) & "/" & astrMesAno & " 23:59:59"

        dtDataEncerramento = "01/01/1900 00:00:00"

        dtDataSolicitacao = "01/01/1900 00:00:00"

        strItemServico = ""
        strZonaSolicitacao = "U"
        strTipoUnidade = "B"

        strItem = ""
        strSQL = ""

        rsFW = New ADODB.Recordset

        ' Selects every column of solserv in the database named by strBD_FatWin. Only the five
        ' item-code prefixes handled by the Select Case below are kept, so every row reaches one
        ' of its branches, although within 905000000 only some item codes are counted.
        strSQL = "SELECT * FROM " & strBD_FatWin & ".`solserv` "
        strSQL = strSQL & " WHERE (`itensserv` LIKE '905000000%' OR `itensserv` LIKE '904000001%' OR `itensserv` LIKE '904000005%' OR `itensserv` LIKE '904000006%' OR `itensserv` LIKE '904000002%') "
        ' Rows are further limited to the chosen municipality, to a sit other than 'C' and to a
        ' positive unid_id.
        strSQL = strSQL & "   AND LEFT(`zlc`,3) = '" & lintMunicipio & "' AND `sit` <> 'C' AND unid_id > 0 "
        ' The SQL keeps a row when either the request date or the solution date falls in the
        ' month, compared by date only. The loop then repeats the month test with full date and
        ' time for each counter separately. For "03/2015" both ranges run from '2015-03-01' to the
        ' last day of March.
        strSQL = strSQL & "   AND ((`data_soli` BETWEEN '" & _
                            Format(dtDataInicio.Date, "yyyy-MM-dd") & "' AND '" _
                                   & Format(dtDataFinal.Date, "yyyy-MM-dd") & "') OR"
        strSQL = strSQL & "        (`datasolu` BETWEEN '" & _
                            Format(dtDataInicio.Date, "yyyy-MM-dd") & "' AND '" _
                                   & Format(dtDataFinal.Date, "yyyy-MM-dd") & "')) "
        ' If the query fails or returns no rows, every counter stays 0 and the grid step below
        ' still runs, adding zeros.
        If Consultar(strSQL, rsFW, True, True) Then
            With rsFW
                If .State = ADODB.ObjectStateEnum.adStateOpen Then
                    If .RecordCount > 0 Then
                        ' txtAte shows the total row count, and DoEvents lets the form repaint
                        ' before the long loop starts.
                        txtAte.Text = .RecordCount
                        Application.DoEvents()

                        Do While Not .EOF
                            ' dtDataEncerramento is built from data_soli and hora_soli (the request),
                            ' and dtDataSolicitacao below from datasolu and horasolu (the solution).
                            ' Every month test below uses them in exactly that sense, and each deadline
                            ' runs from the first to the second. A null date becomes 01/01/1900 and a
                            ' null time becomes 00:00:00. The field value goes through text into
                            ' DateValue, TimeValue and CDate, so a day-first current culture is assumed
                            ' here too.
                            dtDataEncerramento = CDate(DateValue(IIf(IsDBNull(.Fields("data_soli").Value), _
                                                            "01/01/1900", _
                                                            .Fields("data_soli").Value)) & " " & _
                                                    TimeValue(IIf(IsDBNull(.Fields("hora_soli").Value), _
                                                            "00:00:00", _
                                                            .Fields("hora_soli").Value)))


                            dtDataSolicitacao = CDate(DateValue(IIf(IsDBNull(.Fields("datasolu").Value), _
                                                            "01/01/1900", _
                                                            .Fields("datasolu").Value)) & " " & _
                                                    TimeValue(IIf(IsDBNull(.Fields("horasolu").Value), _
                                                            "00:00:00", _
                                                            .Fields("horasolu").Value)))

                            ' A null zone becomes "U", so the row follows the non-"R" branches
                            ' everywhere below.
                            strZonaSolicitacao = IIf(IsDBNull(.Fields("zona_solic").Value), _
                                                    "U", _
                                                    .Fields("zona_solic").Value)
                            ' A null unit type becomes "B", which sends the row into the B
                            ' branches. Unit values other than "A" or "B" are counted only for the
                            ' 905000000 items that feed NSM and for the 904000002 family.
                            strTipoUnidade = IIf(IsDBNull(.Fields("unid").Value), _
                                                    "B", _
                                                    .Fields("unid").Value)

                            strItemServico = IIf(IsDBNull(.Fields("itensserv").Value), _
                                                        "", _
                                                        .Fields("itensserv").Value)

                            ' Only the first ten characters of itensserv identify the item, and a
                            ' shorter value is kept whole. The Select Case then switches on its
                            ' first nine.
                            strItem = Strings.Left(strItemServico, 10)

                            Select Case Strings.Left(strItem, 9)
                                Case "905000000"
                                    ' Within the 905000000 family, only 9050000002 feeds request
                                    ' and deadline counters. It is split by unit type: B by zone,
                                    ' and A regardless of zone. The limits are 5 days for B in
                                    ' zone "R", 2 days for B in other zones and 7 days for A.
                                    If strItem = "9050000002" Then 'HORAS TÉCNICAS ES PRIMÁRIO
                                        If strTipoUnidade = "B" Then
                                            If strZonaSolicitacao = "R" Then
                                                ' Request counter: the request moment must lie
                                                ' between the month's start and 23:59:59 on its last
                                                ' day, both ends included.
                                                If dtDataEncerramento >= dtDataInicio And _
                                                    dtDataEncerramento <= dtDataFinal Then

                                                    dblAtendimentosPrimario = dblAtendimentosPrimario + 1
                                                End If

                                                ' DateDiff subtracts dtDataEncerramento from
                                                ' dtDataSolicitacao and counts calendar-day
                                                ' boundaries, not 24-hour spans, so 23:00 on the 3rd
                                                ' to 01:00 on the 4th gives 1. A null datasolu
                                                ' (01/01/1900) gives a negative result that passes
                                                ' the test, but the month test then leaves it out.
                                                If DateDiff(DateInterval.Day, dtDataEncerramento, dtDataSolicitacao) <= 5 Then
                                                    ' Worked case for "04/2015": a request at 30/03
                                                    ' 10:00 solved at 02/04 09:00 is not counted as an
                                                    ' April request. Its day difference is at most 3,
                                                    ' within the limit of 5, and its solution lies in
                                                    ' April, so it raises only PrimarioEmbarcados.
                                                    If dtDataSolicitacao >= dtDataInicio And _
                                                                        dtDataSolicitacao <= dtDataFinal Then

                                                        dblAtendimentosPrimarioEmbarcados = dblAtendimentosPrimarioEmbarcados + 1
                                                    End If
                                                End If
                                            Else
                                                ' Any zone other than "R", including the null
                                                ' default "U", uses the 2-day limit below.
                                                If dtDataEncerramento >= dtDataInicio And _
                                                    dtDataEncerramento <= dtDataFinal Then

                                                    dblAtendimentosSecundario = dblAtendimentosSecundario + 1
                                                End If

                                                If DateDiff(DateInterval.Day, dtDataEncerramento, dtDataSolicitacao) <= 2 Then
                                                    If dtDataSolicitacao >= dtDataInicio And _
                                                                        dtDataSolicitacao <= dtDataFinal Then

                                                        dblAtendimentosSecundarioEmbarcados = dblAtendimentosSecundarioEmbarcados + 1
                                                    End If
                                                End If
                                            End If
                                        ElseIf strTipoUnidade = "A" Then
                                            ' Unit type A ignores the zone and allows 7 days
                                            ' between request and solution.
                                            If dtDataEncerramento >= dtDataInicio And _
                                                    dtDataEncerramento <= dtDataFinal Then

                                                dblAtendimentosGarantia = dblAtendimentosGarantia + 1
                                            End If

                                            If DateDiff(DateInterval.Day, dtDataEncerramento, dtDataSolicitacao) <= 7 Then
                                                If dtDataSolicitacao >= dtDataInicio And _
                                                                        dtDataSolicitacao <= dtDataFinal Then

                                                    dblAtendimentosGarantiaEmbarcados = dblAtendimentosGarantiaEmbarcados + 1
                                                End If
                                            End If
                                        End If

                                    Else
                                        ' Items 9050000005, 9050000011 and 9050000015 have no
                                        ' request counter and no deadline. NSM counts them once
                                        ' their solution moment falls in the month, whatever the
                                        ' unit or zone. Any other 905000000 item is not counted at
                                        ' all.
                                        If strItem = "9050000005" Or strItem = "9050000011" Or strItem = "9050000015" Then
                                            'GPS, COMUNICADOR E MONITORAMENTO
                                            If dtDataSolicitacao >= dtDataInicio And _
                                                dtDataSolicitacao <= dtDataFinal Then

                                                dblNSM = dblNSM + 1
                                            End If
                                        End If
                                    End If
                                Case "904000001"
                                    ' Family 904000001 is counted only for unit type B. Zone "R"
                                    ' uses a 5-day limit and other zones a 3-day limit, and each
                                    ' has its own pair of request and deadline counters.
                                    If strTipoUnidade = "B" Then
                                        If strZonaSolicitacao = "R" Then
                                            If dtDataEncerramento >= dtDataInicio And _
                                              dtDataEncerramento <= dtDataFinal Then

                                                ' For zone "R" the request counter reaches the grid
                                                ' as NVLBR and the deadline counter as NVLBRP. Other
                                                ' zones go to NVLBU and NVLBUP.
                                                dblAtendimentosSimPrimario = dblAtendimentosSimPrimario + 1
                                            End If

                                            If DateDiff(DateInterval.Day, dtDataEncerramento, dtDataSolicitacao) <= 5 Then
                                                If dtDataSolicitacao >= dtDataInicio And _
                                                                    dtDataSolicitacao <= dtDataFinal Then

                                                    dblAtendimentosSimComunicacao = dblAtendimentosSimComunicacao + 1
                                                End If
                                            End If
                                        Else
                                            If dtDataEncerramento >= dtDataInicio And _
                                                    dtDataEncerramento <= dtDataFinal Then

                                                dblAtendimentosSimEmbarcado = dblAtendimentosSimEmbarcado + 1
                                            End If

                                            If DateDiff(DateInterval.Day, dtDataEncerramento, dtDataSolicitacao) <= 3 Then
                                                If dtDataSolicitacao >= dtDataInicio And _
                                                                    dtDataSolicitacao <= dtDataFinal Then

                                                    dblAtendimentosSimSecundario = dblAtendimentosSimSecundario + 1
                                                End If
                                            End If
                                        End If

                                    End If
                                Case "904000005"
                                    ' Family 904000005, unit B only, measures the deadline in
                                    ' hours: 48 for zone "R" and 24 otherwise. Its counters reach
                                    ' the grid as NRNSAR/NRNEDPAR for "R" and as NRNSAU/NRNEDPAU
                                    ' for the rest.
                                    If strTipoUnidade = "B" Then
                                        If strZonaSolicitacao = "R" Then
                                            If dtDataEncerramento >= dtDataInicio And _
                                                dtDataEncerramento <= dtDataFinal Then

                                                dblHorasNaoSimEmbarcadoAltaPrioridade = dblHorasNaoSimEmbarcadoAltaPrioridade + 1
                                            End If

                                            ' With whole hours, a request at 01/04 08:00 solved at
                                            ' 03/04 08:00 gives 48 and is counted. Solved at 09:00
                                            ' that day, it gives 49 and is left out.
                                            If DateDiff(DateInterval.Hour, dtDataEncerramento, dtDataSolicitacao) <= 48 Then
                                                If dtDataSolicitacao >= dtDataInicio And _
                                                                    dtDataSolicitacao <= dtDataFinal Then

                                                    dblHorasAteNaoSimEmbarcadoAltaPrioridade = dblHorasAteNaoSimEmbarcadoAltaPrioridade + 1
                                                End If
                                            End If
                                        Else
                                            If dtDataEncerramento >= dtDataInicio And _
                                                dtDataEncerramento <= dtDataFinal Then

                                                dblHorasNaoSimEmbarcadoPrimarioSecundario = dblHorasNaoSimEmbarcadoPrimarioSecundario + 1
                                            End If

                                            If DateDiff(DateInterval.Hour, dtDataEncerramento, dtDataSolicitacao) <= 24 Then
                                                If dtDataSolicitacao >= dtDataInicio And _
                                                                    dtDataSolicitacao <= dtDataFinal Then

                                                    dblHorasAteNaoSimEmbarcadoPrimarioSecundario = dblHorasAteNaoSimEmbarcadoPrimarioSecundario + 1
                                                End If
                                            End If
                                        End If

                                    End If
                                Case "904000006"
                                    ' Family 904000006, unit B only, uses the tightest hour
                                    ' limits: 8 for zone "R" and 4 otherwise. These counters are
                                    ' reported as NRUSAR/NRUEDPAR and NRUSAU/NRUEDPAU.
                                    If strTipoUnidade = "B" Then
                                        If strZonaSolicitacao = "R" Then
                                            If dtDataEncerramento >= dtDataInicio And _
                                                    dtDataEncerramento <= dtDataFinal Then

                                                dblHorasNaoSimPrimario = dblHorasNaoSimPrimario + 1
                                            End If

                                            If DateDiff(DateInterval.Hour, dtDataEncerramento, dtDataSolicitacao) <= 8 Then
                                                If dtDataSolicitacao >= dtDataInicio And _
                                                            dtDataSolicitacao <= dtDataFinal Then

                                                    dblHorasAteNaoSimPrimario = dblHorasAteNaoSimPrimario + 1
                                                End If
                                            End If
                                        Else
                                            If dtDataEncerramento >= dtDataInicio And _
                                                dtDataEncerramento <= dtDataFinal Then

                                                dblHorasNaoSimSecundario = dblHorasNaoSimSecundario + 1
                                            End If

                                            If DateDiff(DateInterval.Hour, dtDataEncerramento, dtDataSolicitacao) <= 4 Then
                                                If dtDataSolicitacao >= dtDataInicio And _
                                                            dtDataSolicitacao <= dtDataFinal Then

                                                    dblHorasAteNaoSimSecundario = dblHorasAteNaoSimSecundario + 1
                                                End If
                                            End If
                                        End If
                                    End If
                                Case "904000002"

                                    ' Family 904000002 applies no unit or zone filter. NSA counts
                                    ' requests made in the month, and NEA counts those solved in
                                    ' the month within 30 hours of the request.
                                    If dtDataEncerramento >= dtDataInicio And _
                                        dtDataEncerramento <= dtDataFinal Then
                                        dblNSA = dblNSA + 1
                                    End If
                                    If DateDiff(DateInterval.Hour, dtDataEncerramento, dtDataSolicitacao) <= 30 Then
                                        If dtDataSolicitacao >= dtDataInicio And _
                                                    dtDataSolicitacao <= dtDataFinal Then
                                            dblNEA = dblNEA + 1
                                        End If
                                    End If
                            End Select

                            ' MoveNext comes before the progress update so the loop ends at EOF.
                            ' adblAtendimento counts every row processed, whichever branch it
                            ' took, and txtDe shows it against the total in txtAte.
                            .MoveNext()

                            adblAtendimento = adblAtendimento + 1

                            txtDe.Text = adblAtendimento

                            ' DoEvents on every row keeps the form responsive while a long month
                            ' is processed.
                            Application.DoEvents()
                        Loop

                    End If

                    ' Closed on the open path, also when the query returned no rows.
                    .Close()

                End If

            End With
        End If

        ' Each indicator row is found by its Nome cell, and the month's counter is added to the
        ' value already in column astrMesAno. Both columns must exist, and repeated calls for the
        ' same month keep adding to the same cells.
        With dgwTabelaColunas
            For rowIndex = 0 To .RowCount - 1
                ' NLSBR gets the 9050000002 B/"R" request count and NLEBR its deadline count. The
                ' BU pair covers other B zones and the GA pair covers unit type A. Rows whose Nome
                ' matches none of the codes are left unchanged.
                Select Case .Item("Nome", rowIndex).Value
                    Case "NLSBR"
                        .Item(astrMesAno, rowIndex).Value = _
                            .Item(astrMesAno, rowIndex).Value + dblAtendimentosPrimario
                    Case "NLEBR"
                        .Item(astrMesAno, rowIndex).Value = _
                           .Item(astrMesAno, rowIndex).Value + dblAtendimentosPrimarioEmbarcados
                    Case "NLSBU"
                        .Item(astrMesAno, rowIndex).Value = _
                           .Item(astrMesAno, rowIndex).Value + dblAtendimentosSecundario
                    Case "NLEBU"
                        .Item(astrMesAno, rowIndex).Value = _
                           .Item(astrMesAno, rowIndex).Value + dblAtendimentosSecundarioEmbarcados
                    Case "NLSGA"
                        .Item(astrMesAno, rowIndex).Value = _
                           .Item(astrMesAno, rowIndex).Value + dblAtendimentosGarantia
                    Case "NLEGA"
                        .Item(astrMesAno, rowIndex).Value = _
                           .Item(astrMesAno, rowIndex).Value + dblAtendimentosGarantiaEmbarcados
                    Case "NVLBU"
                        .Item(astrMesAno, rowIndex).Value = _
                           .Item(astrMesAno, rowIndex).Value + dblAtendimentosSimEmbarcado
                    Case "NVLBR"
                        .Item(astrMesAno, rowIndex).Value = _
                           .Item(astrMesAno, rowIndex).Value + dblAtendimentosSimPrimario
                    Case "NVLBUP"
                        .Item(astrMesAno, rowIndex).Value = _
                          .Item(astrMesAno, rowIndex).Value + dblAtendimentosSimSecundario
                    Case "NVLBRP"
                        .Item(astrMesAno, rowIndex).Value = _
                           .Item(astrMesAno, rowIndex).Value + dblAtendimentosSimComunicacao
                    Case "NRUSAR"
                        .Item(astrMesAno, rowIndex).Value = _
                           .Item(astrMesAno, rowIndex).Value + dblHorasNaoSimPrimario
                    Case "NRUEDPAR"
                        .Item(astrMesAno, rowIndex).Value = _
                           .Item(astrMesAno, rowIndex).Value + dblHorasAteNaoSimPrimario
                    Case "NRUSAU"
                        .Item(astrMesAno, rowIndex).Value = _
                           .Item(astrMesAno, rowIndex).Value + dblHorasNaoSimSecundario
                    Case "NRUEDPAU"
                        .Item(astrMesAno, rowIndex).Value = _
                           .Item(astrMesAno, rowIndex).Value + dblHorasAteNaoSimSecundario
                    Case "NRNSAR"
                        .Item(astrMesAno, rowIndex).Value = _
                           .Item(astrMesAno, rowIndex).Value + dblHorasNaoSimEmbarcadoAltaPrioridade
                    Case "NRNEDPAR"
                        .Item(astrMesAno, rowIndex).Value = _
                           .Item(astrMesAno, rowIndex).Value + dblHorasAteNaoSimEmbarcadoAltaPrioridade
                    Case "NRNSAU"
                        .Item(astrMesAno, rowIndex).Value = _
                           .Item(astrMesAno, rowIndex).Value + dblHorasNaoSimEmbarcadoPrimarioSecundario
                    Case "NRNEDPAU"
                        .Item(astrMesAno, rowIndex).Value = _
                           .Item(astrMesAno, rowIndex).Value + dblHorasAteNaoSimEmbarcadoPrimarioSecundario
                    Case "NCSDE"
                        .Item(astrMesAno, rowIndex).Value = _
                           .Item(astrMesAno, rowIndex).Value + dblCustoSimDE
                    Case "NCRDE"
                        .Item(astrMesAno, rowIndex).Value = _
                           .Item(astrMesAno, rowIndex).Value + dblCustoResidualDE
                    Case "MINVC"
                        .Item(astrMesAno, rowIndex).Value = _
                           .Item(astrMesAno, rowIndex).Value + dblMinimoVC
                    Case "MAXVC"
                        .Item(astrMesAno, rowIndex).Value = _
                           .Item(astrMesAno, rowIndex).Value + dblMaximoVC
                    Case "VMC" 'valor medio de 10 consertos completos
                        .Item(astrMesAno, rowIndex).Value = _
                            .Item(astrMesAno, rowIndex).Value + dblVMC
                    Case "VTP" 'valor total Pecas
                        .Item(astrMesAno, rowIndex).Value = _
                           .Item(astrMesAno, rowIndex).Value + dblVTP
                    Case "NSA"
                        .Item(astrMesAno, rowIndex).Value = _
                           .Item(astrMesAno, rowIndex).Value + dblNSA
                    Case "NEA"
                        .Item(astrMesAno, rowIndex).Value = _
                           .Item(astrMesAno, rowIndex).Value + dblNEA
                    Case "NSM"
                        .Item(astrMesAno, rowIndex).Value = _
                         .Item(astrMesAno, rowIndex).Value + dblNSM
                End Select
            Next
        End With
    End Sub

End Class
