Imports Modulos.classPrincipal
Imports Modulos.classMySQL
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Module modFatwin

    ''' <summary>
    ''' Schema name read once for the module from configuration. Every query in this module except
    ''' the two FW_ update routines and the local uc lookup prefixes its tables with it, as in
    ''' banco_de_dados &amp; ".`nf`", so changing the key moves all these reads to another schema.
    ''' </summary>
    Dim banco_de_dados As String = GetConfig("integracao.bd.fatwin", "", "", "")

    ''' <summary>
    ''' Fills four ListViews with one consumer's invoices by status and returns totals through ByRef
    ''' arguments. The four lists are open invoices of the chosen unit, open invoices of the
    ''' consumer's other units, paid invoices, and invoices flagged R or J. Each list is emptied
    ''' first and the queries only append, so the counts returned at the end are exactly the rows
    ''' added in this call. pintLimiteFaturas caps only the paid list.
    ''' </summary>
    Public Sub LocalizarFaturas(pstrZonaLivroConta As String, pintConsId As Integer, pintUnidId As Integer, pstrGrupo As String, pstrNome As String, ByRef plsvFaturasAberto As ListView, ByRef plsvFaturasPagas As ListView, ByRef plsvFaturasReserva As ListView, ByRef plsvFaturasAbertasOutrasUC As ListView, ByRef pdblValorAberto As Double, ByRef pintQtdeAberto As Integer, ByRef pstrVencMaior As String, ByRef pdblValorAbertoOutras As Double, ByRef pintQtdeAbertoOutras As Integer, ByRef pstrVencMaiorOutras As String, Optional ByRef pintLimiteFaturas As Integer = 12, Optional ByRef pdblValorAbertoReserva As Double = 0, Optional ByRef pintQtdeAbertoReserva As Integer = 0)

        'LC-138
        Dim dtmReserva As Date = GetDataHoraMySQL()

        ' All days-late figures and colour rules below compare against dtmReserva, the single
        ' value taken from GetDataHoraMySQL at entry, so every row of one call is judged against
        ' the same instant.
        Dim strSQL As String = ""
        Dim strZona, strLivro, strConta, strGrupo, strBanco As String
        Dim lngAnomes, lngBanco As Long
        Dim dtmVencimento, dtmPagamento, dtmPrazo, dtmMaxVenc, dtmMaxVencOutras As Date
        Dim dblQtdeDias, dblValor, dblValorTotal, dblNF, dblValorAberto, dblValorAbertoOutras As Double
        Dim rsFaturas As ADODB.Recordset
        Dim strMesano As String = ""

        dblQtdeDias = 0
        lngAnomes = 0
        ' 01/01/1900 is the placeholder for NULL dates throughout. Day and month are equal, so the
        ' literal parses to the same date under day-first or month-first culture settings.
        dtmVencimento = DateValue("01/01/1900")
        dtmPagamento = DateValue("01/01/1900")
        dtmPrazo = DateValue("01/01/1900")

        dblValorTotal = 0
        dblValor = 0
        lngBanco = 0
        strBanco = ""
        dblNF = 0
        strGrupo = ""

        ' ---------------------------
        ' Faturas em aberto
        ' ---------------------------
        rsFaturas = New ADODB.Recordset
        ' These accumulators belong to the two open-invoice passes. The 1900 start value lets the
        ' first real due date win the "greater than" test for the latest due date.
        dblValorAberto = 0
        dblValorAbertoOutras = 0
        dtmMaxVenc = DateValue("01/01/1900")
        dtmMaxVencOutras = DateValue("01/01/1900")

        If pstrZonaLivroConta IsNot Nothing Then pstrZonaLivroConta = pstrZonaLivroConta.Replace(".", "").Replace("-", "").Replace(" ", "").Trim

        ' The lists are cleared before any query runs. If a query fails, its list is left empty
        ' rather than holding rows from an earlier call.
        plsvFaturasAberto.Items.Clear()
        plsvFaturasPagas.Items.Clear()
        plsvFaturasReserva.Items.Clear()
        plsvFaturasAbertasOutrasUC.Items.Clear()

        ' Open invoices are the rows whose flgst is the empty string. A blank pstrGrupo drops the
        ' group filter, and a unit id of 0 or less drops the unit filter, so the list then spans
        ' every group or unit of the consumer. pstrGrupo must not be Nothing, because .Trim is
        ' called on it.
        strSQL = "SELECT `flgst`, `mesano_ref`, `mesano`, `datavenc`, `valortot`, `valorliq`, `datapag`, `banarrec`, `banident`, `numnf`, `cons_id`, `dataprazo`, `zona`, `livro`, `conta`, `grupo`, `anomes_fat` "
        strSQL = strSQL & "  FROM " & banco_de_dados & ".`nf` "
        strSQL = strSQL & " WHERE `cons_id` = " & pintConsId
        If Not pstrGrupo.Trim = "" Then strSQL = strSQL & "   AND `grupo` = '" & TratarTextoSql(pstrGrupo.Trim) & "' "
        If pintUnidId > 0 Then strSQL = strSQL & "   AND `unid_id` = " & pintUnidId
        strSQL = strSQL & "   AND `flgst` = '' "
        ' The sort puts the newest billing month first, then the newest reference month, then
        ' ascending unit id. Rows therefore reach the ListView in that display order.
        strSQL = strSQL & "ORDER BY `anomes_fat` DESC, `mesano_ref` DESC, `unid_id` ASC "

        ' Rows are read only when Consultar reports success, the Recordset is open and it holds at
        ' least one row. Any other outcome leaves this list empty and its totals at zero.
        If Consultar(strSQL, rsFaturas, True, True) Then
            With rsFaturas
                If .State = ADODB.ObjectStateEnum.adStateOpen Then
                    If .RecordCount > 0 Then
                        Do While Not .EOF
                            ' Each column is read with a default for NULL: empty text, 0, the 1900
                            ' date, or "B" for a missing group. The formatting below then never
                            ' receives DBNull.
                            strMesano = IIf(IsDBNull(.Fields("mesano").Value), "", .Fields("mesano").Value)
                            lngAnomes = IIf(IsDBNull(.Fields("anomes_fat").Value), 0, .Fields("anomes_fat").Value)
                            ' Only this first pass falls back to mesano_ref when anomes_fat is
                            ' NULL or 0. The other passes label such a row from anomes_fat alone.
                            If lngAnomes = 0 Then lngAnomes = IIf(IsDBNull(.Fields("mesano_ref").Value), 0, .Fields("mesano_ref").Value)
                            strZona = IIf(IsDBNull(.Fields("zona").Value), "", .Fields("zona").Value)
                            strLivro = IIf(IsDBNull(.Fields("livro").Value), "", .Fields("livro").Value)
                            strConta = IIf(IsDBNull(.Fields("conta").Value), "", .Fields("conta").Value)
                            dtmVencimento = IIf(IsDBNull(.Fields("datavenc").Value), CDate("01/01/1900"), .Fields("datavenc").Value)
                            dtmPagamento = IIf(IsDBNull(.Fields("datapag").Value), CDate("01/01/1900"), .Fields("datapag").Value)
                            dtmPrazo = IIf(IsDBNull(.Fields("dataprazo").Value), CDate("01/01/1900"), .Fields("dataprazo").Value)
                            dblNF = IIf(IsDBNull(.Fields("numnf").Value), 0, .Fields("numnf").Value)
                            dblValorTotal = IIf(IsDBNull(.Fields("valortot").Value), 0, .Fields("valortot").Value)
                            dblValor = IIf(IsDBNull(.Fields("valorliq").Value), 0, .Fields("valorliq").Value)
                            lngBanco = IIf(IsDBNull(.Fields("banarrec").Value), 0, .Fields("banarrec").Value)
                            strBanco = IIf(IsDBNull(.Fields("banident").Value), "", .Fields("banident").Value)
                            strGrupo = IIf(IsDBNull(.Fields("grupo").Value), "B", .Fields("grupo").Value)

                            '***************************************************************************************************
                            'CALCULAR ATRASO:

                            dblQtdeDias = DateDiff(DateInterval.Day, dtmVencimento, dtmReserva)

                            ' Days late is the count of whole days from the due date to
                            ' dtmReserva. A due date of 10/03/2024 checked on 25/03/2024 gives 15,
                            ' and a due date still in the future gives a negative number. The
                            ' amount summed is valorliq, not valortot.
                            dblValorAberto += dblValor

                            With plsvFaturasAberto.Items
                                ' The label turns a yyyymm number into mm/yyyy: 202403 gives
                                ' "03/2024" through Right(…,2) and Left(…,4) on its text form. A
                                ' value of 0 yields "0/0".
                                .Add(Microsoft.VisualBasic.Right(lngAnomes, 2) & "/" & Microsoft.VisualBasic.Left(lngAnomes, 4))
                                ' The nine sub-items are added in a fixed order: due date, value,
                                ' invoice number, days late, zona.livro.conta, name, group and
                                ' mesano. The caller's column layout has to follow the same order.
                                With .Item(.Count - 1).SubItems
                                    .Add(Format(dtmVencimento, "dd/MM/yyyy"))
                                    .Add(Format(dblValor, "#,##0.00"))
                                    .Add(Format(dblNF, "###,###0"))
                                    .Add(Format(dblQtdeDias, "###,###0"))
                                    .Add(strZona & "." & strLivro & "." & strConta)
                                    .Add(pstrNome)
                                    .Add(strGrupo)
                                    .Add(strMesano)
                                End With

                                ' SubItems(0) is the row's own first cell. A dataprazo on or after
                                ' dtmReserva paints it blue even when the due date has passed.
                                ' Otherwise a due date before dtmReserva paints it red. For
                                ' example, dataprazo 05/04 with now 01/04 gives blue, while a NULL
                                ' dataprazo (1900) and due date 10/03 give red. A future due date
                                ' with no dataprazo leaves the cell uncoloured.
                                If dtmPrazo >= dtmReserva Then
                                    .Item(.Count - 1).SubItems(0).BackColor = Color.Blue
                                ElseIf dtmVencimento < dtmReserva Then
                                    .Item(.Count - 1).SubItems(0).BackColor = Color.Red
                                End If
                            End With

                            ' This tracks the latest due date among the listed rows. It is
                            ' reported as pstrVencMaior at the end.
                            If dtmVencimento > dtmMaxVenc Then dtmMaxVenc = dtmVencimento

                            .MoveNext()
                        Loop
                    End If
                    ' The Recordset is closed at the end of each block, so the same rsFaturas
                    ' object can be handed to the next Consultar call.
                    .Close()
                End If
            End With
        End If

        ' This pass runs only when a specific unit was requested; it queries the same consumer's
        ' other units through unid_id <>. With no unit given, the first pass already covered every
        ' unit, so this list stays empty and its outputs come back as 0 and an empty date.
        If pintUnidId > 0 Then
            strSQL = "SELECT `flgst`, `mesano_ref`, `mesano`, `datavenc`, `valortot`, `valorliq`, `datapag`, `banarrec`, `banident`, `numnf`, `cons_id`, `dataprazo`, `zona`, `livro`, `conta`, `grupo`, `anomes_fat` "
            strSQL = strSQL & "  FROM " & banco_de_dados & ".`nf` "
            strSQL = strSQL & " WHERE `cons_id` = " & pintConsId
            If Not pstrGrupo.Trim = "" Then strSQL = strSQL & "   AND `grupo` = '" & TratarTextoSql(pstrGrupo.Trim) & "' "

            strSQL = strSQL & "   AND `unid_id` <> " & pintUnidId
            strSQL = strSQL & "   AND `flgst` = '' "
            strSQL = strSQL & "ORDER BY `anomes_fat` DESC, `mesano_ref` DESC, `unid_id` ASC "

            If Consultar(strSQL, rsFaturas, True, True) Then
                With rsFaturas
                    If .State = ADODB.ObjectStateEnum.adStateOpen Then
                        If .RecordCount > 0 Then
                            Do While Not .EOF
                                strMesano = IIf(IsDBNull(.Fields("mesano").Value), "", .Fields("mesano").Value)
                                ' Unlike the first pass, there is no fallback to mesano_ref here.
                                ' A NULL anomes_fat is read as 0 and labelled "0/0".
                                lngAnomes = IIf(IsDBNull(.Fields("anomes_fat").Value), 0, .Fields("anomes_fat").Value)
                                strZona = IIf(IsDBNull(.Fields("zona").Value), "", .Fields("zona").Value)
                                strLivro = IIf(IsDBNull(.Fields("livro").Value), "", .Fields("livro").Value)
                                strConta = IIf(IsDBNull(.Fields("conta").Value), "", .Fields("conta").Value)
                                dtmVencimento = IIf(IsDBNull(.Fields("datavenc").Value), CDate("01/01/1900"), .Fields("datavenc").Value)
                                dtmPagamento = IIf(IsDBNull(.Fields("datapag").Value), CDate("01/01/1900"), .Fields("datapag").Value)
                                dtmPrazo = IIf(IsDBNull(.Fields("dataprazo").Value), CDate("01/01/1900"), .Fields("dataprazo").Value)
                                dblNF = IIf(IsDBNull(.Fields("numnf").Value), 0, .Fields("numnf").Value)
                                dblValorTotal = IIf(IsDBNull(.Fields("valortot").Value), 0, .Fields("valortot").Value)
                                dblValor = IIf(IsDBNull(.Fields("valorliq").Value), 0, .Fields("valorliq").Value)
                                lngBanco = IIf(IsDBNull(.Fields("banarrec").Value), 0, .Fields("banarrec").Value)
                                strBanco = IIf(IsDBNull(.Fields("banident").Value), "", .Fields("banident").Value)
                                strGrupo = IIf(IsDBNull(.Fields("grupo").Value), "B", .Fields("grupo").Value)

                                '***************************************************************************************************
                                'CALCULAR ATRASO:

                                dblQtdeDias = DateDiff(DateInterval.Day, dtmVencimento, dtmReserva)

                                ' This has its own accumulator, kept separate from the requested
                                ' unit's total. It is returned through pdblValorAbertoOutras.
                                dblValorAbertoOutras += dblValor

                                With plsvFaturasAbertasOutrasUC.Items
                                    .Add(Microsoft.VisualBasic.Right(lngAnomes, 2) & "/" & Microsoft.VisualBasic.Left(lngAnomes, 4))
                                    With .Item(.Count - 1).SubItems
                                        .Add(Format(dtmVencimento, "dd/MM/yyyy"))
                                        .Add(Format(dblValor, "#,##0.00"))
                                        .Add(Format(dblNF, "###,###0"))
                                        .Add(Format(dblQtdeDias, "###,###0"))
                                        .Add(strZona & "." & strLivro & "." & strConta)
                                        .Add(pstrNome)
                                        .Add(strGrupo)
                                        .Add(strMesano)
                                    End With

                                    'LC-165: Se data limite maior que hoje, exibe em azul, se menor, exibe em vermelho
                                    If dtmPrazo >= dtmReserva Then
                                        .Item(.Count - 1).SubItems(0).BackColor = Color.Blue
                                    ElseIf dtmVencimento < dtmReserva Then
                                        .Item(.Count - 1).SubItems(0).BackColor = Color.Red
                                    End If
                                End With

                                ' The latest due date among the other units' open rows is tracked
                                ' separately and returned as pstrVencMaiorOutras.
                                If dtmVencimento > dtmMaxVencOutras Then dtmMaxVencOutras = dtmVencimento

                                .MoveNext()
                            Loop
                        End If
                        .Close()
                    End If
                End With
            End If
        End If

        ' ---------------------------
        ' Faturas Pagas
        ' ---------------------------
        strSQL = "SELECT `flgst`, `mesano_ref`, `mesano`, `datavenc`, `valortot`, `valorliq`, `datapag`, `banarrec`, `banident`, `numnf`, `cons_id`, `dataprazo`, `zona`, `livro`, `conta`, `grupo`, `anomes_fat` "
        strSQL = strSQL & "  FROM " & banco_de_dados & ".`nf` "
        strSQL = strSQL & " WHERE `grupo` = '" & IIf(pstrGrupo.Trim = "", "B", TratarTextoSql(pstrGrupo.Trim)) & "' "
        strSQL = strSQL & "   AND `cons_id` = " & pintConsId
        If pintUnidId > 0 Then strSQL = strSQL & "   AND `unid_id` = " & pintUnidId
        strSQL = strSQL & "   AND `flgst` = 'P' "
        strSQL = strSQL & "ORDER BY `mesano_ref` DESC "

        ' A positive limit keeps only the most recent paid invoices by mesano_ref; the default of
        ' 12 gives a year of monthly bills. A limit of 0 or less sends the query with no LIMIT
        ' clause.
        If pintLimiteFaturas > 0 Then
            strSQL = strSQL & " LIMIT " & pintLimiteFaturas
        End If

        If Consultar(strSQL, rsFaturas, True, True) Then
            With rsFaturas
                If .State = ADODB.ObjectStateEnum.adStateOpen Then
                    If .RecordCount > 0 Then
                        Do While Not .EOF
                            strMesano = IIf(IsDBNull(.Fields("mesano").Value), "", .Fields("mesano").Value)
                            lngAnomes = IIf(IsDBNull(.Fields("anomes_fat").Value), 0, .Fields("anomes_fat").Value)
                            strZona = IIf(IsDBNull(.Fields("zona").Value), "", .Fields("zona").Value)
                            strLivro = IIf(IsDBNull(.Fields("livro").Value), "", .Fields("livro").Value)
                            strConta = IIf(IsDBNull(.Fields("conta").Value), "", .Fields("conta").Value)
                            dtmVencimento = IIf(IsDBNull(.Fields("datavenc").Value), CDate("01/01/1900"), .Fields("datavenc").Value)
                            dtmPagamento = IIf(IsDBNull(.Fields("datapag").Value), CDate("01/01/1900"), .Fields("datapag").Value)
                            dtmPrazo = IIf(IsDBNull(.Fields("dataprazo").Value), CDate("01/01/1900"), .Fields("dataprazo").Value)
                            dblNF = IIf(IsDBNull(.Fields("numnf").Value), 0, .Fields("numnf").Value)
                            dblValorTotal = IIf(IsDBNull(.Fields("valortot").Value), 0, .Fields("valortot").Value)
                            dblValor = IIf(IsDBNull(.Fields("valorliq").Value), 0, .Fields("valorliq").Value)
                            lngBanco = IIf(IsDBNull(.Fields("banarrec").Value), 0, .Fields("banarrec").Value)
                            strBanco = IIf(IsDBNull(.Fields("banident").Value), "", .Fields("banident").Value)
                            strGrupo = IIf(IsDBNull(.Fields("grupo").Value), "B", .Fields("grupo").Value)

                            ' Paid rows use a different column set from the open lists. The
                            ' payment date takes the place of days late, and banarrec (formatted
                            ' as a number) plus banident take the place of the consumer name.
                            With plsvFaturasPagas.Items
                                .Add(Microsoft.VisualBasic.Right(lngAnomes, 2) & "/" & Microsoft.VisualBasic.Left(lngAnomes, 4))
                                With .Item(.Count - 1).SubItems
                                    .Add(Format(dtmVencimento, "dd/MM/yyyy"))
                                    .Add(Format(dblValor, "#,##0.00"))
                                    .Add(Format(dblNF, "###,###0"))
                                    .Add(Format(dtmPagamento, "dd/MM/yyyy"))
                                    .Add(strZona & "." & strLivro & "." & strConta)
                                    .Add(Format(lngBanco, "###,###0"))
                                    .Add(strBanco)
                                    .Add(strGrupo)
                                    .Add(strMesano)
                                End With
                            End With

                            .MoveNext()
                        Loop
                    End If
                    .Close()
                End If
            End With
        End If

        ' ---------------------------
        ' Faturas em reserva/judice
        ' ---------------------------
        pdblValorAbertoReserva = 0
        ' This pass selects invoices with flgst R or J. It has no unit filter and no LIMIT, so the
        ' list covers every unit of the consumer, and of every group when pstrGrupo is blank.
        strSQL = "SELECT `flgst`, `mesano_ref`, `mesano`, `datavenc`, `valortot`, `valorliq`, `datapag`, `banarrec`, `banident`, `numnf`, `cons_id`, `dataprazo`, `zona`, `livro`, `conta`, `grupo`, `anomes_fat` "
        strSQL = strSQL & "  FROM " & banco_de_dados & ".`nf` "
        strSQL = strSQL & " WHERE `cons_id` = " & pintConsId
        If Not pstrGrupo.Trim = "" Then strSQL = strSQL & "   AND `grupo` = '" & TratarTextoSql(pstrGrupo.Trim) & "' "
        strSQL = strSQL & "   AND `flgst` IN('R','J') "
        strSQL = strSQL & "ORDER BY `mesano_ref` DESC "

        If Consultar(strSQL, rsFaturas, True, True) Then
            With rsFaturas
                If .State = ADODB.ObjectStateEnum.adStateOpen Then
                    If .RecordCount > 0 Then
                        Do While Not .EOF
                            strMesano = IIf(IsDBNull(.Fields("mesano").Value), "", .Fields("mesano").Value)
                            lngAnomes = IIf(IsDBNull(.Fields("anomes_fat").Value), 0, .Fields("anomes_fat").Value)
                            strZona = IIf(IsDBNull(.Fields("zona").Value), "", .Fields("zona").Value)
                            strLivro = IIf(IsDBNull(.Fields("livro").Value), "", .Fields("livro").Value)
                            strConta = IIf(IsDBNull(.Fields("conta").Value), "", .Fields("conta").Value)
                            dtmVencimento = IIf(IsDBNull(.Fields("datavenc").Value), CDate("01/01/1900"), .Fields("datavenc").Value)
                            dtmPagamento = IIf(IsDBNull(.Fields("datapag").Value), CDate("01/01/1900"), .Fields("datapag").Value)
                            dtmPrazo = IIf(IsDBNull(.Fields("dataprazo").Value), CDate("01/01/1900"), .Fields("dataprazo").Value)
                            dblNF = IIf(IsDBNull(.Fields("numnf").Value), 0, .Fields("numnf").Value)
                            dblValorTotal = IIf(IsDBNull(.Fields("valortot").Value), 0, .Fields("valortot").Value)
                            dblValor = IIf(IsDBNull(.Fields("valorliq").Value), 0, .Fields("valorliq").Value)
                            lngBanco = IIf(IsDBNull(.Fields("banarrec").Value), 0, .Fields("banarrec").Value)
                            strBanco = IIf(IsDBNull(.Fields("banident").Value), "", .Fields("banident").Value)
                            strGrupo = IIf(IsDBNull(.Fields("grupo").Value), "B", .Fields("grupo").Value)

                            '***************************************************************************************************
                            'CALCULAR ATRASO:

                            dblQtdeDias = DateDiff(DateInterval.Day, dtmVencimento, dtmReserva)

                            ' The running total goes straight into the ByRef argument, which was
                            ' reset to 0 just before the query. Its starting value from the caller
                            ' is therefore discarded.
                            pdblValorAbertoReserva = pdblValorAbertoReserva + dblValor

                            ' PREENCHER DADOS
                            With plsvFaturasReserva.Items
                                .Add(Microsoft.VisualBasic.Right(lngAnomes, 2) & "/" & Microsoft.VisualBasic.Left(lngAnomes, 4))
                                With .Item(.Count - 1).SubItems
                                    .Add(Format(dtmVencimento, "dd/MM/yyyy"))
                                    .Add(Format(dblValor, "#,##0.00"))
                                    .Add(Format(dblNF, "###,###0"))
                                    .Add(Format(dblQtdeDias, "###,###0"))
                                    .Add(strZona & "." & strLivro & "." & strConta)
                                    .Add(pstrNome)
                                    .Add(strGrupo)
                                    .Add(strMesano)
                                End With

                                If dtmPrazo >= dtmReserva Then
                                    .Item(.Count - 1).SubItems(0).BackColor = Color.Blue
                                ElseIf dtmVencimento < dtmReserva Then
                                    .Item(.Count - 1).SubItems(0).BackColor = Color.Red
                                End If
                            End With

                            ' Due dates from this R/J list are compared against dtmMaxVenc as
                            ' well. The value returned as pstrVencMaior can therefore come from an
                            ' R/J row whenever the open list is not empty.
                            If dtmVencimento > dtmMaxVenc Then dtmMaxVenc = dtmVencimento

                            .MoveNext()
                        Loop
                    End If
                    .Close()
                End If
            End With
        End If

        ' The open count is taken from the ListView itself, so it always matches the rows shown.
        pintQtdeAberto = plsvFaturasAberto.Items.Count
        ' Format produces text that is converted implicitly back to Double, rounding the total to
        ' two decimals. For example, 1234.567 becomes "1.234,57" under a comma-decimal culture and
        ' reads back as 1234.57. The round trip relies on the current culture accepting its own
        ' group separator.
        pdblValorAberto = Format(dblValorAberto, "#,##0.00")
        ' An empty open list returns an empty string rather than the 1900 placeholder or a date
        ' contributed only by R/J rows.
        If plsvFaturasAberto.Items.Count = 0 Then pstrVencMaior = "" Else pstrVencMaior = Format(dtmMaxVenc, "dd/MM/yyyy")

        pintQtdeAbertoOutras = plsvFaturasAbertasOutrasUC.Items.Count
        pdblValorAbertoOutras = Format(dblValorAbertoOutras, "#,##0.00")
        ' This applies the same rule to the other-units list.
        If plsvFaturasAbertasOutrasUC.Items.Count = 0 Then pstrVencMaiorOutras = "" Else pstrVencMaiorOutras = Format(dtmMaxVencOutras, "dd/MM/yyyy")

        ' Only the count is set here. pdblValorAbertoReserva already holds the raw sum, which is
        ' not passed through Format.
        pintQtdeAbertoReserva = plsvFaturasReserva.Items.Count

    End Sub

    ' *****************************************************************************************************************
    ' LOCALIZAR CONSUMOS
    ' Rotina de localização dos consumos
    ' *****************************************************************************************************************
    Public Sub LocalizarConsumos(ByVal zonalivroconta As String, ByRef plvconsumos As ListView, ByVal grupo As String, ByRef consumoMaior As String, ByRef consumoMenor As String, ByRef consumoMedia As String, ByVal codigouc As String, ByVal codConsumidor As String, ByVal numero_meses As String)
        ' Lists the most recent invoices of one unit and group as consumption rows, skipping flgst
        ' 'C', and builds the ListView columns itself. It returns the maximum, minimum and rounded
        ' mean of one quantity as strings. The values are pulled from the itensserv text of each
        ' invoice through BuscaValorItem.
        Dim strSQL As String = ""
        Dim strServicos, strZona, strLivro, strConta, strModalidade As String
        ' Despite their prefixes these locals are Strings. The numbers assigned to them are stored
        ' as text and converted back implicitly in the comparisons and sums below.
        Dim dblConsumoGrandeza_P, dblConsumoNGrandeza_P, dblConsumoGrandeza_FP, dblConsumoNGrandeza_FP As String
        Dim dblLeituraAtual, dblLeituraAnterior As String
        Dim lngIdConsumidor, lngUnidId As Long
        Dim rsFaturas As New ADODB.Recordset
        Dim dblSomaGeral, dblSomaGrand, dblMinimoTA As Double

        ' An empty month count becomes "12". A non-numeric value gives Val = 0, producing LIMIT 0
        ' and no rows. numero_meses must not be Nothing, because .Length is read.
        If numero_meses.Length < 1 Then numero_meses = "12"

        dblConsumoGrandeza_P = 0
        dblConsumoNGrandeza_P = 0
        dblConsumoGrandeza_FP = 0
        dblConsumoNGrandeza_FP = 0

        dblLeituraAnterior = 0
        dblLeituraAtual = 0

        ' This is a large starting minimum, so the first row's value always replaces it. When no
        ' rows arrive, the result is forced to "0" at the end instead.
        dblMinimoTA = 200000000000
        dblSomaGrand = 0
        dblSomaGeral = 0
        lngIdConsumidor = 0
        lngUnidId = 0

        ' The code is split by fixed widths of 3, 2 and 6: "12345678901" gives zona "123", livro
        ' "45" and conta "678901". Punctuated input would therefore shift the pieces.
        strZona = Mid(zonalivroconta, 1, 3)
        strLivro = Mid(zonalivroconta, 4, 2)
        strConta = Mid(zonalivroconta, 6, 6)

        plvconsumos.Items.Clear()
        ' Columns are removed as well as items because the column set depends on grupo and is
        ' rebuilt on every call.
        plvconsumos.Columns.Clear()

        ' Each id is translated through the table lookup only when it is numeric. Otherwise it
        ' stays 0, and the matching filter below falls back or is omitted.
        If IsNumeric(codConsumidor) Then lngIdConsumidor = GetValorCampoTabela("`consreg_fatwin`", "`consumidor`", "`id` = " & codConsumidor, 0, True)

        If IsNumeric(codigouc) Then lngUnidId = GetValorCampoTabela("`unid_id_fatwin`", "`uc`", "`id` = " & codigouc, 0, True)

        ' Group A gets nine columns and group B gets eight. Any other grupo value adds no columns,
        ' although its rows are still built by the B branches below.
        Select Case grupo
            Case "A"
                plvconsumos.Columns.Add("Mês/Ano", 70, HorizontalAlignment.Left)
                plvconsumos.Columns.Add("Consumo P", 60, HorizontalAlignment.Right)
                plvconsumos.Columns.Add("Consumo FP", 70, HorizontalAlignment.Right)
                plvconsumos.Columns.Add("Demanda P", 70, HorizontalAlignment.Right)
                plvconsumos.Columns.Add("Demanda FP", 85, HorizontalAlignment.Center)
                plvconsumos.Columns.Add("Data Leitura", 85, HorizontalAlignment.Center)
                plvconsumos.Columns.Add("Leitura P", 65, HorizontalAlignment.Right)
                plvconsumos.Columns.Add("Leit.Ant.P ", 65, HorizontalAlignment.Right)
                plvconsumos.Columns.Add("Dias", 60, HorizontalAlignment.Right)
            Case "B"
                plvconsumos.Columns.Add("Mês/Ano", 70, HorizontalAlignment.Left)
                plvconsumos.Columns.Add("Fatura", 60, HorizontalAlignment.Right)
                plvconsumos.Columns.Add("kWh Lido", 70, HorizontalAlignment.Right)
                plvconsumos.Columns.Add("kWh Fat.", 70, HorizontalAlignment.Right)
                plvconsumos.Columns.Add("Data Leitura", 85, HorizontalAlignment.Center)
                plvconsumos.Columns.Add("Leitura", 65, HorizontalAlignment.Right)
                plvconsumos.Columns.Add("Leit. Ant.", 65, HorizontalAlignment.Right)
                plvconsumos.Columns.Add("Dias", 60, HorizontalAlignment.Right)
        End Select

        ' NOVO SISTEMA PARA LEITURA DO CONSUMO GRUPO "B"
        strSQL = "SELECT `numnf`, `itensserv`, `dataleitant`, `dataleit`, `mesano_ref`, `mesano`, `ta`, `dias`, `zona`, `livro`, `conta`, `flgst`, `grupo`, `unid_id`, `cons_id` "
        strSQL = strSQL & "  FROM  " & banco_de_dados & ".`nf` "
        strSQL = strSQL & " WHERE `flgst` <> 'C' "
        strSQL = strSQL & "   AND `grupo` = '" & TratarTextoSql(grupo) & "' "
        If lngUnidId = 0 Then
            strSQL = strSQL & "   AND `zona` = '" & TratarTextoSql(strZona) & "' "
            strSQL = strSQL & "   AND `livro` = '" & TratarTextoSql(strLivro) & "' "
            strSQL = strSQL & "   AND `conta` = '" & TratarTextoSql(strConta) & "' "
        Else
            strSQL = strSQL & "   AND `nf`.`unid_id` = " & lngUnidId
        End If
        If lngIdConsumidor > 0 Then strSQL = strSQL & "   AND `nf`.`cons_id` = " & lngIdConsumidor

        strSQL = strSQL & " ORDER BY `mesano_ref` DESC "
        ' Val turns the month count into the number of invoices returned, newest mesano_ref first.
        strSQL = strSQL & " LIMIT " & Val(numero_meses) & " "

        If Consultar(strSQL, rsFaturas, True, True) Then
            If rsFaturas.RecordCount > 0 Then
                Do While Not rsFaturas.EOF
                    ' itensserv is the item text parsed by BuscaValorItem. Characters 3 and 4 of
                    ' ta pick the group A branch below.
                    strServicos = rsFaturas.Fields("itensserv").Value.ToString
                    strModalidade = Mid(rsFaturas.Fields("ta").Value.ToString, 3, 2)

                    Select Case grupo
                        Case "A"   ' Parte usada para leitura do grupo "A"
                            ' Readings and quantities are looked up by item code in the invoice
                            ' text. Each lookup sums every item whose code starts with the given
                            ' code.
                            dblLeituraAtual = BuscaValorItem(strServicos, "0302040008")
                            dblLeituraAnterior = BuscaValorItem(strServicos, "0302040007")

                            ' The "A4" value uses one set of item codes and fills only one of the
                            ' four quantities per period pair, leaving the second quantity 0 or
                            ' empty. Every other value fills all four from different codes.
                            If strModalidade = "A4" Then
                                ' FormatNumber(…, 0) rounds to a whole number as text and CDbl
                                ' reads it back. For example, 1234.6 becomes 1235 under a culture
                                ' whose group separator CDbl accepts.
                                dblConsumoGrandeza_P = CDbl(FormatNumber(BuscaValorItem(strServicos, "0302010009"), 0))
                                dblConsumoNGrandeza_P = 0
                                dblConsumoGrandeza_FP = CDbl(FormatNumber((BuscaValorItem(strServicos, "0302010017") + BuscaValorItem(strServicos, "0302010018")), 0))
                                dblConsumoNGrandeza_FP = ""
                            Else
                                dblConsumoGrandeza_P = CDbl(FormatNumber(BuscaValorItem(strServicos, "0302010010"), 0))
                                dblConsumoNGrandeza_P = CDbl(FormatNumber(BuscaValorItem(strServicos, "0302010011"), 0))
                                dblConsumoGrandeza_FP = CDbl(FormatNumber((BuscaValorItem(strServicos, "0302010021") + BuscaValorItem(strServicos, "0302010022")), 0))
                                dblConsumoNGrandeza_FP = CDbl(FormatNumber((BuscaValorItem(strServicos, "0302010025") + BuscaValorItem(strServicos, "0302010026")), 0))
                            End If
                        ' Every grupo other than "A" takes this branch. It reads readings and two
                        ' quantities from 9- and 10-character item codes. A 9-character code such
                        ' as "030201008" also sums any item whose longer code begins with it.
                        Case Else
                            dblLeituraAtual = BuscaValorItem(strServicos, "0302990039")
                            dblLeituraAnterior = BuscaValorItem(strServicos, "0302990040")

                            dblConsumoGrandeza_P = BuscaValorItem(strServicos, "030201008")
                            dblConsumoNGrandeza_P = BuscaValorItem(strServicos, "030201009")
                    End Select

                    ' The row label comes from mesano_ref in mm/yyyy form, for example 202403 to
                    ' "03/2024". The sub-item order must follow the columns added above for the
                    ' same group.
                    If grupo = "A" Then     '************** GRUPO "A"
                        ' ====================================================================================================
                        plvconsumos.Items.Add(Microsoft.VisualBasic.Right(rsFaturas.Fields("mesano_ref").Value.ToString, 2) & "/" & Microsoft.VisualBasic.Left(CStr(rsFaturas.Fields("mesano_ref").Value), 4))
                        plvconsumos.Items(plvconsumos.Items.Count - 1).SubItems.Add(dblConsumoGrandeza_P)
                        plvconsumos.Items(plvconsumos.Items.Count - 1).SubItems.Add(dblConsumoNGrandeza_P)
                        plvconsumos.Items(plvconsumos.Items.Count - 1).SubItems.Add(dblConsumoGrandeza_FP)
                        plvconsumos.Items(plvconsumos.Items.Count - 1).SubItems.Add(dblConsumoNGrandeza_FP)
                        plvconsumos.Items(plvconsumos.Items.Count - 1).SubItems.Add(rsFaturas.Fields("dataleit").Value)
                        plvconsumos.Items(plvconsumos.Items.Count - 1).SubItems.Add(dblLeituraAtual)
                        plvconsumos.Items(plvconsumos.Items.Count - 1).SubItems.Add(dblLeituraAnterior)
                        plvconsumos.Items(plvconsumos.Items.Count - 1).SubItems.Add(rsFaturas.Fields("dias").Value)

                        ' Both groups feed the statistics from dblConsumoNGrandeza_P, the second
                        ' quantity. For A4 rows this is 0, which pulls the minimum down to 0.
                        If dblConsumoNGrandeza_P < dblMinimoTA Then
                            dblMinimoTA = dblConsumoNGrandeza_P
                        End If
                        If dblConsumoNGrandeza_P > dblSomaGrand Then
                            dblSomaGrand = dblConsumoNGrandeza_P
                        End If
                        ' The sum is kept for the mean. The String value is converted to Double by
                        ' the compound addition.
                        dblSomaGeral += dblConsumoNGrandeza_P
                    Else   '************** GRUPO "B"
                        ' ====================================================================================================
                        plvconsumos.Items.Add(Microsoft.VisualBasic.Right(rsFaturas.Fields("mesano_ref").Value.ToString, 2) & "/" & Microsoft.VisualBasic.Left(CStr(rsFaturas.Fields("mesano_ref").Value), 4))
                        plvconsumos.Items(plvconsumos.Items.Count - 1).SubItems.Add(rsFaturas.Fields("numnf").Value)
                        plvconsumos.Items(plvconsumos.Items.Count - 1).SubItems.Add(dblConsumoGrandeza_P)
                        plvconsumos.Items(plvconsumos.Items.Count - 1).SubItems.Add(dblConsumoNGrandeza_P)
                        plvconsumos.Items(plvconsumos.Items.Count - 1).SubItems.Add(rsFaturas.Fields("dataleit").Value)
                        plvconsumos.Items(plvconsumos.Items.Count - 1).SubItems.Add(dblLeituraAtual)
                        plvconsumos.Items(plvconsumos.Items.Count - 1).SubItems.Add(dblLeituraAnterior)
                        ' In this group B branch, dias is added as text, whereas the group A
                        ' branch adds the raw field value.
                        plvconsumos.Items(plvconsumos.Items.Count - 1).SubItems.Add(rsFaturas.Fields("dias").Value.ToString)

                        If dblConsumoNGrandeza_P < dblMinimoTA Then
                            dblMinimoTA = dblConsumoNGrandeza_P
                        End If
                        If dblConsumoNGrandeza_P > dblSomaGrand Then
                            dblSomaGrand = dblConsumoNGrandeza_P
                        End If
                        dblSomaGeral += dblConsumoNGrandeza_P
                    End If

                    rsFaturas.MoveNext()
                Loop 'Fim do Loop for faturas
            End If
            rsFaturas.Close()
        End If

        ' The results are computed from the rows actually listed. With quantities 100, 150 and 200
        ' they give mean "150", maximum "200" and minimum "100". An empty list returns "0" for all
        ' three, which also hides the starting sentinel.
        consumoMedia = IIf(plvconsumos.Items.Count = 0, CStr(0), CStr(System.Math.Round(dblSomaGeral / plvconsumos.Items.Count)))
        consumoMaior = IIf(plvconsumos.Items.Count = 0, CStr(0), CStr(dblSomaGrand))
        consumoMenor = IIf(plvconsumos.Items.Count = 0, CStr(0), CStr(dblMinimoTA))

    End Sub

    ' *****************************************************************************************************************
    ' *****************************************************************************************************************
    Public Function BuscaValorItem(ByVal astrTexto As String, ByVal astrBusca As String) As Double
        ' Sums the numeric values of every item in astrTexto whose code starts with astrBusca.
        ' Items are separated by ";" and each looks like code?value or code?value$rest. Scanning
        ' starts at the first place astrBusca appears and then checks each later item in turn.
        Dim lngPosIni, lngPosFim, lngPosDol, lngPosInt As Integer
        Dim dblValor, dblSoma As Double
        Dim strItem, strValor As String

        dblSoma = 0
        lngPosIni = 1

        ' When the code does not occur anywhere, the loop is skipped and the function returns 0.
        lngPosIni = InStr(lngPosIni, astrTexto, astrBusca) ' INICIO
        If lngPosIni > 0 Then
            ' After the first match, every remaining item is examined, including items with other
            ' codes. Only the prefix test further down decides which values are added.
            Do While lngPosIni <= Len(astrTexto)
                ' An item runs from the current position up to the next ";". The text is therefore
                ' expected to end each item, the last one included, with a semicolon.
                lngPosFim = InStr(lngPosIni, astrTexto, ";") ' FIM
                strItem = Trim(Mid(astrTexto, lngPosIni, lngPosFim - lngPosIni))

                ' "?" separates the code from the value, and an optional "$" ends the value. The
                ' code is everything before "?".
                lngPosInt = InStr(1, strItem, "?")
                lngPosDol = InStr(1, strItem, "$")
                strValor = Left(strItem, lngPosInt - 1)
                If lngPosDol > 0 Then
                    If strValor <> "0302080099" Then
                        ' With "$" present, the value is the text between "?" and "$", and "?$"
                        ' gives 0. Dots become commas before the implicit Double conversion, which
                        ' reads them with the current culture. For example, "150.5" becomes
                        ' "150,5" and gives 150.5 under a comma-decimal culture. Items whose code
                        ' equals the excluded literal skip this parse and keep dblValor as it was.
                        If lngPosInt + 1 = lngPosDol Then dblValor = 0 Else dblValor = Replace(Mid(strItem, lngPosInt + 1, IIf((lngPosDol - 1 - lngPosInt) <= 0, 1, lngPosDol - 1 - lngPosInt)), ".", ",")
                    End If
                Else
                    If strValor <> "0302080099" Then
                        ' Without "$", the value is everything after "?", and a trailing "?" gives
                        ' 0. The same dot-to-comma replacement applies.
                        If lngPosInt + 1 > Len(strItem) Then dblValor = 0 Else dblValor = Replace(Mid(strItem, lngPosInt + 1, IIf((Len(strItem) - lngPosInt) <= 0, 1, Len(strItem) - lngPosInt)), ".", ",")
                    End If
                End If
                ' The match is by prefix of the item's code. For example, searching "0302010009"
                ' in "0302010009?150.5$x;0302010010?20;" adds 150.5 and ignores the second item.
                If Left(strValor, Len(astrBusca)) = astrBusca Then
                    dblSoma = dblSoma + dblValor
                End If
                ' Scanning resumes just past the semicolon that ended the current item.
                lngPosIni = lngPosFim + 1
            Loop
        End If

        Return dblSoma
    End Function

    ' ****************************************************************************************************************
    ' *****************************************************************************************************************
    Public Sub ImprimirExtrato(ByVal codUc As String, ByVal grupo As String, ByVal Subclasse As String, ByVal extrato_completo As String, ByVal pFormOrigem As Form)
        ' Builds and shows the unit statement report. One query fetches the unit header, then
        ' three invoice lists (open, paid, R/J) and a consumption list are queried for the same
        ' unit and group and handed to MostrarExtrato. Nothing is shown when the unit query
        ' returns no row.
        Dim strSQL As String = ""
        Dim rs As New ADODB.Recordset
        Dim rsFaturasPagas As New ADODB.Recordset
        Dim RsFaturasAberto As New ADODB.Recordset
        Dim rsFaturasReservaJudice As New ADODB.Recordset
        Dim rsConsumos As New ADODB.Recordset

        ' Only the first character of grupo and the first two of Subclasse are used. grupo selects
        ' the table suffix, and Subclasse selects the consumption item codes.
        grupo = Microsoft.VisualBasic.Left(grupo, 1)
        Subclasse = Mid(Subclasse, 1, 2)

        ' Unit data comes from the group's unid table. The bank name is looked up through a
        ' subquery on the bancos table using uc.banco.
        strSQL = "SELECT uc.nome, uc.unid_id AS id_uc, LEFT(uc.rota, 4) AS rota, RIGHT(uc.rota, 4) AS sequencia, uc.clas AS classe, uc.cpf_cnpj, uc.rg, uc.insc AS ie, uc.situacao, "
        strSQL = strSQL & "uc.end AS endereco, uc.bairro, uc.numero, uc.cep, uc.uf, uc.complement AS complemento, uc.cidade, "
        strSQL = strSQL & "uc.fase AS tipo_fase, uc.zona, uc.livro, uc.conta, (SELECT nmbco FROM " & banco_de_dados & ".bancos bc WHERE bc.ban_id = uc.banco) AS descricao_banco_pagamento, "
        strSQL = strSQL & "nf.valortot AS valor_total, CONVERT(CONCAT(RIGHT(nf.mesano_ref, 2), '/', LEFT(nf.mesano_ref, 4)) USING utf8) AS ano_mes, "
        strSQL = strSQL & "nf.numnf AS id_nf, nf.datapag AS data_pagamento, nf.datast AS data_reserva, nf.datavenc AS data_vencimento, uc.banco AS descricao_banco_faturamento, "
        strSQL = strSQL & "nf.unid_id AS id_uc_nf "

        ' The table name is "unid" plus the lowercase group, for example "A" becomes unida. The
        ' LEFT JOIN keeps the unit even when it has no invoice in that group, and LIMIT 1 keeps a
        ' single header row for the report.
        strSQL = strSQL & "FROM " & banco_de_dados & ".unid" & grupo.ToLower & " uc LEFT JOIN " & banco_de_dados & ".nf nf ON (uc.unid_id = nf.unid_id AND `nf`.`grupo` = '" & grupo.ToUpper & "') "

        ' Val turns a non-numeric codUc into 0, which selects unid_id 0.
        strSQL = strSQL & "WHERE uc.unid_id = " & Val(codUc) & " "

        strSQL = strSQL & "LIMIT 1 "

        ' The error message appears only when Consultar returns False. A successful query with
        ' zero rows ends silently without a report.
        If Consultar(strSQL, rs, True, True) Then
            If rs.RecordCount > 0 Then

                ' --------------------------------------------------------------------------------------------
                ' Faturas em aberto (aguardando reserva ou pagamento)
                ' --------------------------------------------------------------------------------------------
                strSQL = "SELECT nf.banident AS descricao_banco_pagamento, "
                strSQL = strSQL & "nf.valortot AS valor_total, CONVERT(CONCAT(RIGHT(nf.mesano_ref, 2), '/', LEFT(nf.mesano_ref, 4)) USING utf8) AS ano_mes, "
                strSQL = strSQL & "nf.datapag AS data_pagamento, nf.datast AS data_reserva, nf.datavenc AS data_vencimento, '-' AS descricao_banco_faturamento, "
                strSQL = strSQL & "nf.numnf AS id_nf, uc.unid_id AS id_uc "

                strSQL = strSQL & "FROM " & banco_de_dados & ".nf, " & banco_de_dados & ".unid" & grupo.ToLower & " AS uc "
                strSQL = strSQL & "WHERE nf.unid_id = uc.unid_id "
                strSQL = strSQL & "AND nf.cons_id = uc.cons_id "
                strSQL = strSQL & "AND uc.unid_id = " & Val(codUc) & " "
                ' Open invoices are joined on both unid_id and cons_id, so only invoices whose
                ' consumer matches the unit's current cons_id are listed. The paid, R/J and
                ' consumption queries below use the same join.
                strSQL = strSQL & "AND nf.flgst = '' "
                strSQL = strSQL & "AND nf.grupo = '" & grupo.ToUpper & "' "

                strSQL = strSQL & "ORDER BY nf.mesano_ref DESC "
                ' Any extrato_completo other than "0" removes the 12-row cap, listing the full
                ' history of that status. The paid and R/J queries follow the same rule.
                If extrato_completo = "0" Then strSQL = strSQL & "LIMIT 12 "

                ' The boolean result is ignored. A failed query leaves the Recordset as it is, and
                ' MostrarExtrato then treats the section by its row count.
                Consultar(strSQL, RsFaturasAberto, True, True)

                ' --------------------------------------------------------------------------------------------
                ' Faturas Pagas
                ' --------------------------------------------------------------------------------------------
                strSQL = "SELECT nf.banident AS descricao_banco_pagamento, "
                strSQL = strSQL & "nf.valortot AS valor_total, CONVERT(CONCAT(RIGHT(nf.mesano_ref, 2), '/', LEFT(nf.mesano_ref, 4)) USING utf8) AS ano_mes, "
                strSQL = strSQL & "nf.datapag AS data_pagamento, nf.datast AS data_reserva, nf.datavenc AS data_vencimento, uc.banco AS descricao_banco_faturamento, "
                strSQL = strSQL & "nf.numnf AS id_nf, uc.unid_id AS id_uc "

                strSQL = strSQL & "FROM " & banco_de_dados & ".nf, " & banco_de_dados & ".unid" & grupo.ToLower & " AS uc "
                strSQL = strSQL & "WHERE nf.unid_id = uc.unid_id "
                strSQL = strSQL & "AND nf.cons_id = uc.cons_id "
                strSQL = strSQL & "AND uc.unid_id = " & Val(codUc) & " "
                strSQL = strSQL & "AND nf.grupo = '" & grupo.ToUpper & "' "
                strSQL = strSQL & "AND nf.flgst = 'P' "
                strSQL = strSQL & "ORDER BY nf.mesano_ref DESC "
                If extrato_completo = "0" Then strSQL = strSQL & "LIMIT 12 "

                Consultar(strSQL, rsFaturasPagas, True, True)

                ' --------------------------------------------------------------------------------------------
                ' Faturas em reserva/judice
                ' --------------------------------------------------------------------------------------------
                strSQL = "SELECT nf.banident AS descricao_banco_pagamento, "
                strSQL = strSQL & "nf.valortot AS valor_total, CONVERT(CONCAT(RIGHT(nf.mesano_ref, 2), '/', LEFT(nf.mesano_ref, 4)) USING utf8) AS ano_mes, "
                strSQL = strSQL & "nf.datapag AS data_pagamento, nf.datast AS data_reserva, nf.datavenc AS data_vencimento, uc.banco AS descricao_banco_faturamento, "
                strSQL = strSQL & "nf.numnf AS id_nf, uc.unid_id AS id_uc "

                strSQL = strSQL & "FROM " & banco_de_dados & ".nf, " & banco_de_dados & ".unid" & grupo.ToLower & " AS uc "
                strSQL = strSQL & "WHERE nf.unid_id = uc.unid_id "
                strSQL = strSQL & "AND nf.cons_id = uc.cons_id "
                strSQL = strSQL & "AND uc.unid_id = " & Val(codUc) & " "
                strSQL = strSQL & "AND nf.grupo = '" & grupo.ToUpper & "' "
                strSQL = strSQL & "AND nf.flgst IN('R','J') "
                strSQL = strSQL & "ORDER BY nf.mesano_ref DESC "
                If extrato_completo = "0" Then strSQL = strSQL & "LIMIT 12 "

                Consultar(strSQL, rsFaturasReservaJudice, True, True)

                ' --------------------------------------------------------------------------------------------
                ' Consumo
                ' --------------------------------------------------------------------------------------------
                strSQL = "SELECT nf.unid_id AS id_uc, CONVERT(CONCAT(RIGHT(nf.mesano_ref, 2), '/', LEFT(nf.mesano_ref, 4)) USING utf8) AS ano_mes, "

                '***************************************************************************

                If grupo = "A" Then
                    ' Group A picks different item codes for A4 than for other subclasses. The
                    ' values are computed inside MySQL by the schema's buscavaloritem function,
                    ' not by BuscaValorItem in this module.
                    If Subclasse = "A4" Then
                        strSQL = strSQL & banco_de_dados & ".buscavaloritem(nf.itensserv,'0302020009') consumo_faturado_valor,"
                        strSQL = strSQL & banco_de_dados & ".buscavaloritem(nf.itensserv,'0302010009') consumo_faturado_qtdade, "
                        strSQL = strSQL & banco_de_dados & ".buscavaloritem(nf.itensserv,'0302020009') consumo_lido_valor,"
                        strSQL = strSQL & banco_de_dados & ".buscavaloritem(nf.itensserv,'0302010009') consumo_lido_qtdade, "
                    Else
                        strSQL = strSQL & banco_de_dados & ".buscavaloritem(nf.itensserv,'0302020010') consumo_faturado_valor,"
                        strSQL = strSQL & banco_de_dados & ".buscavaloritem(nf.itensserv,'0302010010') consumo_faturado_qtdade, "
                        strSQL = strSQL & banco_de_dados & ".buscavaloritem(nf.itensserv,'0302020010') consumo_lido_valor,"
                        strSQL = strSQL & banco_de_dados & ".buscavaloritem(nf.itensserv,'0302010010') consumo_lido_qtdade, "
                    End If
                    strSQL = strSQL & banco_de_dados & ".buscavaloritem(nf.itensserv,'0302040008') leitura_atual, "
                    strSQL = strSQL & banco_de_dados & ".buscavaloritem(nf.itensserv,'0302040007') leitura_anterior, "
                Else
                    strSQL = strSQL & banco_de_dados & ".buscavaloritem(nf.itensserv,'030202009') consumo_faturado_valor,"
                    strSQL = strSQL & banco_de_dados & ".buscavaloritem(nf.itensserv,'030201009') consumo_faturado_qtdade, "
                    strSQL = strSQL & banco_de_dados & ".buscavaloritem(nf.itensserv,'030202008') consumo_lido_valor,"
                    strSQL = strSQL & banco_de_dados & ".buscavaloritem(nf.itensserv,'030201008') consumo_lido_qtdade, "
                    strSQL = strSQL & banco_de_dados & ".buscavaloritem(nf.itensserv,'0302990039') leitura_atual, "
                    strSQL = strSQL & banco_de_dados & ".buscavaloritem(nf.itensserv,'0302990040') leitura_anterior, "
                End If
                ' The schema function buscarefitem is applied to itensserv with a fixed reference
                ' code, and its result is returned as the column ocorrencia.
                strSQL = strSQL & banco_de_dados & ".buscarefitem(nf.itensserv,'90410000') " & " ocorrencia "

                '***************************************************************************

                strSQL = strSQL & "FROM " & banco_de_dados & ".nf, " & banco_de_dados & ".unid" & grupo.ToLower & " AS uc "
                strSQL = strSQL & "WHERE nf.unid_id = uc.unid_id "
                strSQL = strSQL & "AND nf.cons_id = uc.cons_id "
                strSQL = strSQL & "AND uc.unid_id = " & Val(codUc) & " "
                strSQL = strSQL & "AND nf.grupo = '" & grupo.ToUpper & "' "

                strSQL = strSQL & "ORDER BY nf.mesano_ref DESC  "
                ' Consumption is always limited to the 12 most recent invoices, regardless of
                ' extrato_completo.
                strSQL = strSQL & "LIMIT 12 "

                Consultar(strSQL, rsConsumos, True, True)
                ' Recordsets are passed as they came back from Consultar. MostrarExtrato decides
                ' from their row counts which subreports receive data.
                MostrarExtrato(rs, RsFaturasAberto, rsFaturasPagas, rsFaturasReservaJudice, rsConsumos, codUc, pFormOrigem)
            End If
        Else
            MsgBox("Erro ao consultar!", MsgBoxStyle.Critical)
        End If

    End Sub

    ' *****************************************************************************************************************
    ' Mostra o extrato (rel\ExtratoUC.rpt): os dados da unidade (com zona, livro e conta) e, nos sub-relatórios, as
    ' faturas em aberto, pagas, em reserva/júdice e os consumos, como Recordset (FatWin) ou DataTable (as listas de
    ' frmAtendimentoFatura); as listas sem linhas ficam ocultas.
    ' *****************************************************************************************************************
    Public Sub MostrarExtrato(ByVal rs As ADODB.Recordset, ByVal RsFaturasAberto As Object, ByVal rsFaturasPagas As Object, ByVal rsFaturasReservaJudice As Object, ByVal rsConsumos As Object, ByVal codUc As String, ByVal pFormOrigem As Form)
        ' Abrir relatório
        Dim rpt As New CrystalDecisions.CrystalReports.Engine.ReportDocument
        ' This header text is built from the unit query's zona, livro and conta and shown in the
        ' report heading. A NULL field becomes empty text through ToString.
        Dim dadosFatwinTratados As String = rs.Fields("zona").Value.ToString & "." & rs.Fields("livro").Value.ToString & "." & rs.Fields("conta").Value.ToString

        Try
            ' The report file is expected in a rel folder under the application directory. If it
            ' fails to load, the user sees a message and no window opens.
            rpt.Load(My.Application.Info.DirectoryPath & "\rel\ExtratoUC.rpt")
        Catch ex As Exception
            MsgBox("Não foi possível localizar o arquivo `ExtratoUC.rpt`!", MsgBoxStyle.Critical)
            Exit Sub
        End Try
        ' The unit Recordset feeds the main report. Its single row supplies the header fields.
        rpt.SetDataSource(rs)

        ' A subreport receives data only when its source has rows, so an empty or failed query
        ' never reaches SetDataSource.
        If QuantidadeLinhas(RsFaturasAberto) > 0 Then rpt.Subreports("FaturasAberto").SetDataSource(RsFaturasAberto)
        If QuantidadeLinhas(rsFaturasPagas) > 0 Then rpt.Subreports("FaturasPagas").SetDataSource(rsFaturasPagas)
        If QuantidadeLinhas(rsFaturasReservaJudice) > 0 Then rpt.Subreports("FaturasReservaJudice").SetDataSource(rsFaturasReservaJudice)
        If QuantidadeLinhas(rsConsumos) > 0 Then rpt.Subreports("consumos").SetDataSource(rsConsumos)
        ' The page-header subreport gets its data from GetCabecalhoRelatorio, called with the
        ' title "Extrato" and the zona.livro.conta line.
        rpt.Subreports("cab_retrato.rpt").SetDataSource(GetCabecalhoRelatorio("Extrato", "Zona, Livro e Conta: " & dadosFatwinTratados, ""))

        ' Each invoice section is hidden when its source has no rows. Consumption has no such
        ' parameter, so its subreport stays visible even when empty.
        rpt.SetParameterValue("pOcultarFaturasAberto", IIf(QuantidadeLinhas(RsFaturasAberto) = 0, True, False))
        rpt.SetParameterValue("pOcultarFaturasPagas", IIf(QuantidadeLinhas(rsFaturasPagas) = 0, True, False))
        rpt.SetParameterValue("pOcultarFaturasReservaJudice", IIf(QuantidadeLinhas(rsFaturasReservaJudice) = 0, True, False))

        Dim frm As New Apoio.UI.frmRelatorio
        ' The unit id is zero-padded to five digits, so "42" becomes "00042". Convert.ToInt32
        ' throws on a non-numeric codUc.
        frm.Text = "Extrato - Unidade Consumidora " & Format(Convert.ToInt32(codUc), "00000")
        frm.cryRpt = rpt
        ' The report window is shown modeless and owned by pFormOrigem, so it stays above that
        ' form while both remain usable.
        frm.Show(pFormOrigem)
    End Sub

    ''' <summary>
    ''' Counts rows for either source type the statement accepts. A DataTable gives Rows.Count.
    ''' Anything else is cast to a Recordset, so another type throws InvalidCastException, and a
    ''' RecordCount of -1 counts as empty in the "&gt; 0" tests.
    ''' </summary>
    Private Function QuantidadeLinhas(ByVal pDados As Object) As Integer
        If TypeOf pDados Is DataTable Then Return CType(pDados, DataTable).Rows.Count
        Return CType(pDados, ADODB.Recordset).RecordCount
    End Function

    ''' <summary>
    ''' Returns the historico text of a unit through the ByRef argument. When the query fails or
    ''' finds no row, Historico keeps whatever value the caller passed in.
    ''' </summary>
    Public Sub BuscaHistorico(ByVal grupo As String, ByVal codUc As String, ByRef Historico As String)
        Dim rs As New ADODB.Recordset
        Dim strSQL As String = ""

        strSQL = " SELECT  unid_id,historico "
        ' The table is "unid" plus the first character of grupo exactly as given, with no case
        ' change.
        strSQL = strSQL & "FROM " & banco_de_dados & ".unid" & Left(grupo, 1) & " "
        strSQL = strSQL & "WHERE unid_id = " & Val(codUc) & " "
        If Consultar(strSQL, rs, True, True) Then
            If rs.RecordCount > 0 Then
                ' With several matching rows the loop keeps the last one's value. A NULL historico
                ' is returned as an empty string.
                Do While Not rs.EOF
                    Historico = IIf(IsDBNull(rs.Fields("historico").Value), "", rs.Fields("historico").Value)
                    rs.MoveNext()
                Loop
            End If
            rs.Close()
        End If

    End Sub

    ' *****************************************************************************************************************
    ' *****************************************************************************************************************
    ' SITUAÇÃO DA UNIDADE CONSUMIDORA
    ' Alterar a situação e a data auxiliar
    ' Este método é o FW_AtualizaSituacao, utilizando o id_uc
    ' *****************************************************************************************************************
    ' *****************************************************************************************************************
    Public Sub FW_AtualizaSituacaoUnidade( _
                ByVal pIdUc As Integer, _
                ByVal pSituacao As String, _
                ByVal pDataAuxiliar As Date, _
               Optional ByVal pTipo As String = "OS", _
               Optional ByVal pRetiraMedidor As String = "N", _
               Optional ByRef pUltimaLeitura As Double = -1 _
               )

        ' strMsg is passed to GravaErro and later becomes the UPDATE text. The UPDATE is built
        ' only when a uc row was found, since the not-found path exits first.
        Dim strMsg, strGrupo, strZona, strLivro, strConta As String
        Dim rsPonto As New ADODB.Recordset
        strGrupo = ""
        strMsg = ""
        strZona = ""
        strLivro = ""
        strConta = ""

        ' Obtém a Zona.Livro.Conta do id_uc fornecido
        If Consultar("select zlc,grupo from uc where id=" & pIdUc, rsPonto, True, True) Then
            If rsPonto.RecordCount > 0 Then
                ' zlc is split as 3, 2 and the last 6 characters: "12345678901" gives zona "123",
                ' livro "45" and conta "678901". grupo chooses the unid table to update.
                strGrupo = rsPonto.Fields("grupo").Value.ToString
                strZona = Microsoft.VisualBasic.Left(rsPonto.Fields("zlc").Value, 3)
                strLivro = Mid(rsPonto.Fields("zlc").Value, 4, 2)
                strConta = Microsoft.VisualBasic.Right(rsPonto.Fields("zlc").Value, 6)
            Else
                ' A missing uc id is logged with the id padded to five digits, and the method
                ' returns without touching the database.
                GravaErro("[FW_ATUALIZARSITUACAOUNIDADE] Não encontrado dados para atualização do Fatwin. ID UC: " & Microsoft.VisualBasic.Format(pIdUc, "00000"), strMsg)
                Exit Sub
            End If
            rsPonto.Close()
        End If

        ' The target table is "unid" plus the lowercase group, in the schema named by
        ' strBD_FatWin. The situation is always written, and the date columns change only for the
        ' cases below.
        strMsg = strMsg & "UPDATE `" & strBD_FatWin & "`.`unid" & LCase(strGrupo) & "` "
        strMsg = strMsg & "SET `situacao` = '" & TratarTextoSql(pSituacao) & "' "

        ' Situation "L" stores pDataAuxiliar as the religação date and clears data_corte.
        If pSituacao = "L" Then ' Religação normal
            strMsg = strMsg & ", `data_religacao` = '" & Format(pDataAuxiliar, "yyyy-MM-dd") & "' "
            strMsg = strMsg & ", `data_corte` = NULL "
        ElseIf pSituacao = "D" Or pSituacao = "I" Then ' Desligamento normal
            strMsg = strMsg & ", `data_desligamento` = '" & Format(pDataAuxiliar, "yyyy-MM-dd") & "' "
            ' The last reading is written only when it is above -1, so the default -1 leaves the
            ' column alone. A reading of 0 is still stored.
            If pUltimaLeitura > -1 Then strMsg = strMsg & ", `ultleit_desligamento` = " & SetDoubleMySql(pUltimaLeitura)

            ' Removing the meter clears different columns per group. A group other than A or B
            ' leaves them as they are.
            If pRetiraMedidor = "S" Then
                If UCase(strGrupo) = "B" Then
                    strMsg = strMsg & ", num = ''"
                    strMsg = strMsg & ", idmedidor = 0"
                    strMsg = strMsg & ", medkvarh = 0"
                ElseIf UCase(strGrupo) = "A" Then
                    strMsg = strMsg & ", eletr = ''"
                    strMsg = strMsg & ", idmedidor = 0"
                    strMsg = strMsg & ", medkw = 0"
                    strMsg = strMsg & ", medkvark = 0"
                End If
            End If
        End If

        ' The zona, livro and conta values are placed without quotes, so the WHERE compares them
        ' as numbers.
        strMsg = strMsg & " WHERE zona=" & strZona & " and livro=" & strLivro & " and conta=" & strConta

        ' No check follows the Executar call. The method returns the same way whether or not a row
        ' was changed.
        Executar(strMsg, True, True)

    End Sub

    ''' <summary>
    ''' Only situations 1 and 7 are acted on, and the value written to idsituacao is
    ''' alngMedidorSituacao itself. Any other situation returns without a query.
    ''' </summary>
    Public Sub FW_AtualizaMedidor(ByVal alngIdMedidor As Long, ByVal alngMedidorSituacao As Long)
        Dim rsFW As New ADODB.Recordset

        ' O medidor só tem permissão para realizar a alteração de sua situação de 1, 6 e 7. A situação 1 e 7 são alterados para 
        ' os valores 2 e 4, respectivamente, a situação 6 pode ser alterada somente no caso de estorno, não sendo o caso aqui...
        If alngMedidorSituacao = 1 Or alngMedidorSituacao = 7 Then
            Dim strInsert As String = ""

            ' The meter row is selected by its id. The update goes to the medidores table of the
            ' schema named by strBD_FatWin.
            strInsert = strInsert & "UPDATE " & strBD_FatWin & ".medidores "
            ' Troca da situação de "aguardando aferição" (2) ou retirada (4)
            strInsert = strInsert & "   SET idsituacao = " & alngMedidorSituacao & " "
            strInsert = strInsert & " WHERE id = " & alngIdMedidor & " "

            Executar(strInsert, True, True)
        End If
    End Sub

    Public Sub FW_AtualizaMedidorUnidadeConsumidora( _
                    ByVal alngIdMedidor As Long, _
                    ByVal alngIdUnidadeConsumidora As Long, _
                    ByVal alngUnidadeConsumidoraSituacao As Long, _
                    ByVal astrProtocolo As String, _
                    ByVal alngSequencia As Long, _
                    ByVal astrObservacao As String _
    )
        Dim rsFW As New ADODB.Recordset

        Dim strInsert As String = ""
        ' This uses MySQL's INSERT … SET form, which names each column beside its value instead of
        ' using separate column and value lists.
        strInsert = strInsert & "INSERT INTO " & strBD_FatWin & ".medidores_unidade_consumidora "
        strInsert = strInsert & "   SET idsituacao = " & alngUnidadeConsumidoraSituacao & ", "
        strInsert = strInsert & "       idmedidor = " & alngIdMedidor & ", "
        strInsert = strInsert & "       idunidade_consumidora = " & alngIdUnidadeConsumidora & ", "
        ' The lancamento timestamp comes from GetDataHoraMySQL, formatted as yyyy-MM-dd HH:mm:ss.
        strInsert = strInsert & "       lancamento = '" & Format(GetDataHoraMySQL(), "yyyy-MM-dd HH:mm:ss") & "', "
        strInsert = strInsert & "       situacao = 'Ativo', "
        ' Every inserted link gets the fixed situacao 'Ativo' and the fixed idusuarios value
        ' shown. alngSequencia is stored as os_id and astrProtocolo as os_protocolo.
        strInsert = strInsert & "       idusuarios = 21, "
        strInsert = strInsert & "       os_id = " & alngSequencia & ", "
        strInsert = strInsert & "       os_protocolo = '" & TratarTextoSql(astrProtocolo) & "', "
        strInsert = strInsert & "       observacao = '" & TratarTextoSql(Trim(astrObservacao)) & "' "

        ' Each call inserts a new row; nothing here looks for an existing link for the same meter
        ' and unit.
        Executar(strInsert, True, True)
    End Sub

    ''' <summary>
    ''' Escapes backslashes first and then single quotes, so "it's a\b" becomes "it\'s a\\b".
    ''' Reversing the order would double the backslash added before each quote.
    ''' </summary>
    Private Function TratarTextoSql(ByVal valor As String) As String
        Return Replace(Replace(valor, "\", "\\"), "'", "\'")
    End Function

End Module
