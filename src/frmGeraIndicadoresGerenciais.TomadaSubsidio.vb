' Counts service orders of a fixed set of commercial classes for one municipality and one month,
' then adds those counts to the form's indicator grid. The municipality prefix and a month window
' are built first. The window drives both the SQL filter on the joined `os`/`uc` rows and the
' in-memory date checks that decide which counter a row feeds. Each row triggers one extra lookup
' in `os_conclusao` and one `Valid_Micro_Gerador` call before it is sorted into per-class
' counters. A second pass over `dgwTabelaColunas` adds each counter to the row whose `Nome`
' matches a `recl_0xx` code, in the column named by the month argument, while `txtAte`/`txtDe`
' show progress during the record loop.
Imports ADODB
Imports Modulos.classPrincipal
Imports Modulos.classMySQL

Partial Public Class frmGeraIndicadoresGerenciais
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' astrMesAno must be month and year text that becomes a parseable date once "01/" is put in
    ''' front, as in "03/2024". The same string is used unchanged as the grid column name in the
    ''' second pass, so that column must exist in `dgwTabelaColunas`.
    ''' </summary>
    Private Sub Processa_Indger_Tom_Sub(ByVal astrMesAno As String)
        ' Most classes get three counters. Atend counts orders whose `data` falls in the month.
        ' Conc counts orders whose `data_conclusao` falls in the month. Proc is a subset of Conc:
        ' those orders must also have status "Aprovada" and `procedente` = 1.
        Dim lintCodImpAtend As Integer = 0
        Dim lintCodImpConc As Integer = 0
        Dim lintCodImpProc As Integer = 0
        Dim lintCodProAtend As Integer = 0
        Dim lintCodProConc As Integer = 0
        Dim lintCodProProc As Integer = 0
        Dim lintCodEnePosAtend As Integer = 0
        Dim lintCodEnePosConc As Integer = 0
        Dim lintCodEnePosProc As Integer = 0
        Dim lintCodParcSerAtend As Integer = 0
        Dim lintCodParcSerConc As Integer = 0
        Dim lintCodParcSerProc As Integer = 0
        Dim lintCodCortAtend As Integer = 0
        Dim lintCodCortConc As Integer = 0
        Dim lintCodCortProc As Integer = 0
        Dim lintCodOutrsAtend As Integer = 0
        Dim lintCodOutrsConc As Integer = 0
        Dim lintCodOutrsProc As Integer = 0
        ' The SubGr1, SubGr2, SubGr3 and Rep counters are only ever set to 0 in this method, so
        ' the grid rows they feed always receive 0.
        Dim lintCodSubGr1Atend As Integer = 0
        Dim lintCodSubGr1Conc As Integer = 0
        Dim lintCodSubGr1Proc As Integer = 0
        Dim lintCodSubGr2Atend As Integer = 0
        Dim lintCodSubGr2Conc As Integer = 0
        Dim lintCodSubGr2Proc As Integer = 0
        Dim lintCodSubGr3Atend As Integer = 0
        Dim lintCodSubGr3Conc As Integer = 0
        Dim lintCodSubGr3Proc As Integer = 0
        Dim lintCodAtnAtend As Integer = 0
        Dim lintCodAtnConc As Integer = 0
        Dim lintCodAtnProc As Integer = 0
        Dim lintCodFraudAtend As Integer = 0
        Dim lintCodFraudConc As Integer = 0
        Dim lintCodFraudProc As Integer = 0
        Dim lintCodAjPozAtend As Integer = 0
        Dim lintCodAjPozConc As Integer = 0
        Dim lintCodAjPozProc As Integer = 0
        Dim lintCodAjNegAtend As Integer = 0
        Dim lintCodAjNegConc As Integer = 0
        Dim lintCodAjNegProc As Integer = 0
        Dim lintCodRepAtend As Integer = 0
        Dim lintCodRepConc As Integer = 0
        Dim lintCodRepProc As Integer = 0
        Dim lintCodAjPozMcroGerAtend As Integer = 0
        Dim lintCodAjPozMcroGerConc As Integer = 0
        Dim lintCodAjPozMcroGerProc As Integer = 0
        Dim lintCodDevolAtend As Integer = 0
        Dim lintCodDevolConc As Integer = 0
        Dim lintCodDevolProc As Integer = 0
        ' Only one counter exists for class 200.01, with no conclusion or approval split.
        Dim lintCodAuditCmAvindAtend As Integer = 0
        ' The locals below hold the current record's values and are overwritten on every loop pass
        ' before use.
        Dim llngIdFatwinUc As Long
        Dim llngIdFatwinUnid As Long
        Dim lintPrazo As Integer
        Dim lstrGrupo As String
        Dim lstrClasseComercial As String
        Dim lblnMicroGerador As Boolean
        Dim lintProcedente As Integer
        Dim ldatAtendIndGer As Date
        Dim ldatConcIndGer As Date
        Dim lstrStatusSubIndGer As String
        Dim lstrMunCompl As String
        Dim ldatPrimeiroDiaMes As Date
        Dim ldatUltimoDiaMes As Date
        Dim ldblCont As Double
        Dim ldblId As Double
        Dim ldblSubId As Double
        Dim lstrqry As String
        Dim ladoqry As Recordset

        ' The value from column 0 of the municipality combo is padded to three digits, so 7
        ' becomes "007". It is compared against the first three characters of `uc`.`zlc` in the
        ' query.
        lstrMunCompl = Format(GetValorComboBoxDDS(cmbMunicipio, 0), "000")

        ' CDate reads the text with the current culture, so day-first order is needed for "01" to
        ' be taken as the day. For "03/2024" this gives 1 March 2024 at midnight.
        ldatPrimeiroDiaMes = CDate("01/" & astrMesAno & " 00:00:00")
        ' The window closes at 23:59:59 on the day number GetUltimoDiaMes returns. For a 30-day
        ' month it runs from day 1 at 00:00:00 to day 30 at 23:59:59, inclusive at both ends, in
        ' both the query and the in-memory checks.
        ldatUltimoDiaMes = CDate(CStr(GetUltimoDiaMes(ldatPrimeiroDiaMes.Month, ldatPrimeiroDiaMes.Year)) & "/" & astrMesAno & " 23:59:59")

        ' The 1900 dates are the fallback used when a record has no date. They lie outside any
        ' real month window, so a missing date never counts as Atend or Conc.
        ldblId = 0
        ldblSubId = 0
        lstrClasseComercial = ""
        llngIdFatwinUc = 0
        llngIdFatwinUnid = 0
        lstrGrupo = ""
        lblnMicroGerador = False
        lintPrazo = 0
        ldatAtendIndGer = CDate("01/01/1900 00:00:00")
        ldatConcIndGer = CDate("01/01/1900 00:00:00")
        lstrStatusSubIndGer = ""
        lintProcedente = 0
        ldblCont = 0

        lstrqry = ""
        ' The recordset is created before the Try block so the Finally block can always test its
        ' State, even when the query fails.
        ladoqry = New ADODB.Recordset

        Try
            ' The `os` and `uc` tables are joined in the WHERE clause. Only `uc`.`unid_id_fatwin`
            ' and `uc`.`grupo` are taken from `uc`, and they are aliased so they cannot clash with
            ' same-named columns from `os`.*.
            lstrqry = "SELECT `uc`.`unid_id_fatwin` `uc_unid_id_fatwin`, `uc`.`grupo` `uc_grupo`, `os`.* FROM `os`, `uc` "
            ' This is the full list of classes fetched. Class 20.13 has no Case below, so it only
            ' reaches the micro-generator counters.
            lstrqry = lstrqry & " WHERE `id_class_comercial` IN('20.01', '20.02', '20.04', '20.05', '20.08', '20.09', '20.11', '20.12', '20.13', '20.14', '20.15', '20.16', '20.17', '200.01') "
            lstrqry = lstrqry & "   AND `uc`.`id` = `os`.`id_uc` AND LEFT(`uc`.`zlc`,3) = '" & lstrMunCompl & "' "
            ' A row qualifies when either its opening date or its conclusion date lies in the
            ' window. One record can therefore count as Atend without Conc, or the reverse, which
            ' is why each Case checks the two dates separately.
            lstrqry = lstrqry & "   AND ((`data` BETWEEN '" & Format(ldatPrimeiroDiaMes, "yyyy-MM-dd HH:mm:ss") & "' AND '" & Format(ldatUltimoDiaMes, "yyyy-MM-dd HH:mm:ss") & "') OR"
            lstrqry = lstrqry & "        (`data_conclusao` BETWEEN '" & Format(ldatPrimeiroDiaMes, "yyyy-MM-dd HH:mm:ss") & "' AND '" & Format(ldatUltimoDiaMes, "yyyy-MM-dd HH:mm:ss") & "')) "
            ' Counting only happens when Consultar returns True. Otherwise every counter stays 0
            ' and the grid pass below still runs, adding zeros.
            If Consultar(lstrqry, ladoqry, True, True) Then
                With ladoqry
                    If (.State = ADODB.ObjectStateEnum.adStateOpen) Then ' If Objeto aberto, fechado = 0 ou Aberto = 1
                        If (.RecordCount > 0) Then
                            ' The total row count is shown as the progress target. DoEvents lets
                            ' the form repaint before the long loop starts.
                            txtAte.Text = .RecordCount
                            Application.DoEvents()
                            Do While (Not (.EOF))
                                ' The `id`/`id_sub` pair is the key used to find the matching
                                ' `os_conclusao` row. A null part becomes 0.
                                ldblId = CDbl(IIf(IsDBNull(.Fields("id").Value), 0, .Fields("id").Value))
                                ldblSubId = CDbl(IIf(IsDBNull(.Fields("id_sub").Value), 0, .Fields("id_sub").Value))
                                ' This runs one lookup per record. The returned `procedente` value
                                ' only matters where it equals 1, in the Proc checks.
                                lintProcedente = CInt(GetValorCampoTabela("`procedente`",
                                                                            "`os_conclusao`",
                                                                            "`id` = " & CStr(ldblId) & " AND `id_sub` = " & CStr(ldblSubId),
                                                                            2,
                                                                            False))

                                llngIdFatwinUc = CLng(IIf(IsDBNull(.Fields("id_uc").Value), 0, .Fields("id_uc").Value))
                                llngIdFatwinUnid = CLng(IIf(IsDBNull(.Fields("uc_unid_id_fatwin").Value), 0, .Fields("uc_unid_id_fatwin").Value))
                                ' When the unit has no group, "B" is passed on to the
                                ' micro-generator check.
                                lstrGrupo = CStr(IIf(IsDBNull(.Fields("uc_grupo").Value), "B", .Fields("uc_grupo").Value))
                                lintPrazo = CInt(IIf(IsDBNull(.Fields("prazo").Value), 0, .Fields("prazo").Value))
                                ' A null opening or conclusion date becomes the 1900 fallback, so
                                ' that date check fails for this record.
                                ldatAtendIndGer = CDate(IIf(IsDBNull(.Fields("data").Value), "01/01/1900 00:00:00", .Fields("data").Value))
                                ldatConcIndGer = CDate(IIf(IsDBNull(.Fields("data_conclusao").Value), "01/01/1900 00:00:00", .Fields("data_conclusao").Value))
                                lstrClasseComercial = CStr(IIf(IsDBNull(.Fields("id_class_comercial").Value), "", .Fields("id_class_comercial").Value))
                                lstrStatusSubIndGer = CStr(IIf(IsDBNull(.Fields("status_sub").Value), "", .Fields("status_sub").Value))

                                ' The reference month is passed as a yyyyMM number, so March 2024
                                ' becomes 202403. The result decides both the micro-generator
                                ' counters and whether class 20.17 is counted.
                                lblnMicroGerador = Valid_Micro_Gerador(CInt(CLng(Format(ldatPrimeiroDiaMes, "yyyyMM"))), llngIdFatwinUnid, lstrGrupo)

                                ' For micro generators, these three classes raise all three
                                ' counters together, with no date, status or `procedente` test. A
                                ' 20.02 or 20.11 record is then also counted again in its own Case
                                ' below.
                                If lblnMicroGerador Then
                                    If lstrClasseComercial = "20.02" Or lstrClasseComercial = "20.11" Or lstrClasseComercial = "20.13" Then
                                        lintCodAjPozMcroGerAtend += 1
                                        lintCodAjPozMcroGerConc += 1
                                        lintCodAjPozMcroGerProc += 1
                                    End If
                                End If

                                ' Every Case except 20.05, 20.17 and 200.01 follows the same
                                ' pattern. For example, take an order opened on 28 February and
                                ' concluded on 3 March, with status "Aprovada" and `procedente` 1.
                                ' When processing March it adds 1 to Conc and 1 to Proc but
                                ' nothing to Atend.
                                Select Case lstrClasseComercial
                                    Case "20.01"
                                        ' Both bounds are inclusive, matching the SQL BETWEEN. An
                                        ' order opened exactly at 00:00:00 on day 1 counts.
                                        If ((ldatAtendIndGer >= ldatPrimeiroDiaMes) And (ldatAtendIndGer <= ldatUltimoDiaMes)) Then
                                            lintCodImpAtend += 1
                                        End If
                                        If ((ldatConcIndGer >= ldatPrimeiroDiaMes) And (ldatConcIndGer <= ldatUltimoDiaMes)) Then
                                            lintCodImpConc += 1
                                            ' Approval is only tested inside the conclusion
                                            ' branch, so Proc can never exceed Conc for the same
                                            ' class.
                                            If (lstrStatusSubIndGer = "Aprovada" And lintProcedente = 1) Then
                                                lintCodImpProc += 1
                                            End If
                                        End If
                                    Case "20.02"
                                        If ((ldatAtendIndGer >= ldatPrimeiroDiaMes) And (ldatAtendIndGer <= ldatUltimoDiaMes)) Then
                                            lintCodProAtend += 1
                                        End If
                                        If ((ldatConcIndGer >= ldatPrimeiroDiaMes) And (ldatConcIndGer <= ldatUltimoDiaMes)) Then
                                            lintCodProConc += 1
                                            If (lstrStatusSubIndGer = "Aprovada" And lintProcedente = 1) Then
                                                lintCodProProc += 1
                                            End If
                                        End If

                                    Case "20.11"
                                        If ((ldatAtendIndGer >= ldatPrimeiroDiaMes) And (ldatAtendIndGer <= ldatUltimoDiaMes)) Then
                                            lintCodEnePosAtend += 1
                                        End If
                                        If ((ldatConcIndGer >= ldatPrimeiroDiaMes) And (ldatConcIndGer <= ldatUltimoDiaMes)) Then
                                            lintCodEnePosConc += 1
                                            If (lstrStatusSubIndGer = "Aprovada" And lintProcedente = 1) Then
                                                lintCodEnePosProc += 1
                                            End If
                                        End If

                                    Case "20.12"
                                        If ((ldatAtendIndGer >= ldatPrimeiroDiaMes) And (ldatAtendIndGer <= ldatUltimoDiaMes)) Then
                                            lintCodParcSerAtend += 1
                                        End If
                                        If ((ldatConcIndGer >= ldatPrimeiroDiaMes) And (ldatConcIndGer <= ldatUltimoDiaMes)) Then
                                            lintCodParcSerConc += 1
                                            If (lstrStatusSubIndGer = "Aprovada" And lintProcedente = 1) Then
                                                lintCodParcSerProc += 1
                                            End If
                                        End If

                                    Case "20.14"
                                        If ((ldatAtendIndGer >= ldatPrimeiroDiaMes) And (ldatAtendIndGer <= ldatUltimoDiaMes)) Then
                                            lintCodCortAtend += 1
                                        End If
                                        If ((ldatConcIndGer >= ldatPrimeiroDiaMes) And (ldatConcIndGer <= ldatUltimoDiaMes)) Then
                                            lintCodCortConc += 1
                                            If (lstrStatusSubIndGer = "Aprovada" And lintProcedente = 1) Then
                                                lintCodCortProc += 1
                                            End If
                                        End If

                                    Case "20.16"
                                        If ((ldatAtendIndGer >= ldatPrimeiroDiaMes) And (ldatAtendIndGer <= ldatUltimoDiaMes)) Then
                                            lintCodOutrsAtend += 1
                                        End If
                                        If ((ldatConcIndGer >= ldatPrimeiroDiaMes) And (ldatConcIndGer <= ldatUltimoDiaMes)) Then
                                            lintCodOutrsConc += 1
                                            If (lstrStatusSubIndGer = "Aprovada" And lintProcedente = 1) Then
                                                lintCodOutrsProc += 1
                                            End If
                                        End If

                                    ' A 20.05 record adds nothing to any counter. It only resets
                                    ' counters that nothing else increments.
                                    Case "20.05"
                                        'Não há códigos para os subgrupos da classe comercial 20.05.
                                        'Foi determinado que a contagem de códigos de impedimentos não fosse zerada
                                        'e sim não contabilizada para os subgrupos
                                        lintCodSubGr1Atend = 0
                                        lintCodSubGr1Conc = 0
                                        lintCodSubGr1Proc = 0
                                        lintCodSubGr2Atend = 0
                                        lintCodSubGr2Conc = 0
                                        lintCodSubGr2Proc = 0
                                        lintCodSubGr3Atend = 0
                                        lintCodSubGr3Conc = 0
                                        lintCodSubGr3Proc = 0
                                        lintCodRepAtend = 0
                                        lintCodRepConc = 0
                                        lintCodRepProc = 0

                                    ' Class 20.08 feeds the Atn counters, which go to grid rows
                                    ' recl_032 to recl_034.
                                    Case "20.08"
                                        If ((ldatAtendIndGer >= ldatPrimeiroDiaMes) And (ldatAtendIndGer <= ldatUltimoDiaMes)) Then
                                            lintCodAtnAtend += 1
                                        End If
                                        If ((ldatConcIndGer >= ldatPrimeiroDiaMes) And (ldatConcIndGer <= ldatUltimoDiaMes)) Then
                                            lintCodAtnConc += 1
                                            If (lstrStatusSubIndGer = "Aprovada" And lintProcedente = 1) Then
                                                lintCodAtnProc += 1
                                            End If
                                        End If

                                    ' Class 20.04 feeds the Fraud counters, which go to recl_035
                                    ' to recl_037.
                                    Case "20.04"
                                        If ((ldatAtendIndGer >= ldatPrimeiroDiaMes) And (ldatAtendIndGer <= ldatUltimoDiaMes)) Then
                                            lintCodFraudAtend += 1
                                        End If
                                        If ((ldatConcIndGer >= ldatPrimeiroDiaMes) And (ldatConcIndGer <= ldatUltimoDiaMes)) Then
                                            lintCodFraudConc += 1
                                            If (lstrStatusSubIndGer = "Aprovada" And lintProcedente = 1) Then
                                                lintCodFraudProc += 1
                                            End If
                                        End If

                                    ' Class 20.09 feeds the AjPoz counters. These are separate
                                    ' from the micro-generator AjPozMcroGer counters filled above.
                                    Case "20.09"
                                        If ((ldatAtendIndGer >= ldatPrimeiroDiaMes) And (ldatAtendIndGer <= ldatUltimoDiaMes)) Then
                                            lintCodAjPozAtend += 1
                                        End If
                                        If ((ldatConcIndGer >= ldatPrimeiroDiaMes) And (ldatConcIndGer <= ldatUltimoDiaMes)) Then
                                            lintCodAjPozConc += 1
                                            If (lstrStatusSubIndGer = "Aprovada" And lintProcedente = 1) Then
                                                lintCodAjPozProc += 1
                                            End If
                                        End If

                                    ' Class 20.15 feeds the AjNeg counters, which go to recl_041
                                    ' to recl_043.
                                    Case "20.15"
                                        If ((ldatAtendIndGer >= ldatPrimeiroDiaMes) And (ldatAtendIndGer <= ldatUltimoDiaMes)) Then
                                            lintCodAjNegAtend += 1
                                        End If
                                        If ((ldatConcIndGer >= ldatPrimeiroDiaMes) And (ldatConcIndGer <= ldatUltimoDiaMes)) Then
                                            lintCodAjNegConc += 1
                                            If (lstrStatusSubIndGer = "Aprovada" And lintProcedente = 1) Then
                                                lintCodAjNegProc += 1
                                            End If
                                        End If

                                    ' Class 20.17 is only counted when the unit passed the
                                    ' micro-generator check. Records from other units of this
                                    ' class are fetched but add nothing.
                                    Case "20.17"
                                        If lblnMicroGerador Then
                                            If ((ldatAtendIndGer >= ldatPrimeiroDiaMes) And (ldatAtendIndGer <= ldatUltimoDiaMes)) Then
                                                lintCodDevolAtend += 1
                                            End If
                                            If ((ldatConcIndGer >= ldatPrimeiroDiaMes) And (ldatConcIndGer <= ldatUltimoDiaMes)) Then
                                                lintCodDevolConc += 1
                                                If (lstrStatusSubIndGer = "Aprovada" And lintProcedente = 1) Then
                                                    lintCodDevolProc += 1
                                                End If
                                            End If
                                        End If

                                    ' Class 200.01 is counted once per fetched record, with no
                                    ' date test. The query has already required one of its two
                                    ' dates to fall in the month.
                                    Case "200.01"
                                        lintCodAuditCmAvindAtend += 1

                                End Select

                                ' MoveNext must run on every pass or EOF is never reached. The
                                ' progress counter is raised after it, so txtDe ends equal to
                                ' txtAte.
                                ladoqry.MoveNext()
                                ldblCont += 1
                                txtDe.Text = ldblCont
                                Application.DoEvents()
                            Loop
                        End If
                    End If
                End With
            End If

            ' Rows are matched by the text in their `Nome` cell, and rows with other names are
            ' left untouched. Each match uses +=, so the cell keeps its earlier value and gains
            ' this run's count. Running the method twice for the same month and municipality
            ' therefore adds the counts twice.
            With dgwTabelaColunas
                For lintCont0 As Integer = 0 To (.RowCount - 1)
                    Select Case .Item("Nome", lintCont0).Value
                        ' The codes recl_005 to recl_052 map in order to the Atend, Conc and Proc
                        ' triples of each counter group. For example, recl_005, recl_006 and
                        ' recl_007 take the 20.01 counters.
                        Case "recl_005"
                            .Item(astrMesAno, lintCont0).Value += lintCodImpAtend
                        Case "recl_006"
                            .Item(astrMesAno, lintCont0).Value += lintCodImpConc
                        Case "recl_007"
                            .Item(astrMesAno, lintCont0).Value += lintCodImpProc

                        Case "recl_008"
                            .Item(astrMesAno, lintCont0).Value += lintCodProAtend
                        Case "recl_009"
                            .Item(astrMesAno, lintCont0).Value += lintCodProConc
                        Case "recl_010"
                            .Item(astrMesAno, lintCont0).Value += lintCodProProc

                        Case "recl_011"
                            .Item(astrMesAno, lintCont0).Value += lintCodEnePosAtend
                        Case "recl_012"
                            .Item(astrMesAno, lintCont0).Value += lintCodEnePosConc
                        Case "recl_013"
                            .Item(astrMesAno, lintCont0).Value += lintCodEnePosProc

                        Case "recl_014"
                            .Item(astrMesAno, lintCont0).Value += lintCodParcSerAtend
                        Case "recl_015"
                            .Item(astrMesAno, lintCont0).Value += lintCodParcSerConc
                        Case "recl_016"
                            .Item(astrMesAno, lintCont0).Value += lintCodParcSerProc

                        Case "recl_017"
                            .Item(astrMesAno, lintCont0).Value += lintCodCortAtend
                        Case "recl_018"
                            .Item(astrMesAno, lintCont0).Value += lintCodCortConc
                        Case "recl_019"
                            .Item(astrMesAno, lintCont0).Value += lintCodCortProc

                        Case "recl_020"
                            .Item(astrMesAno, lintCont0).Value += lintCodOutrsAtend
                        Case "recl_021"
                            .Item(astrMesAno, lintCont0).Value += lintCodOutrsConc
                        Case "recl_022"
                            .Item(astrMesAno, lintCont0).Value += lintCodOutrsProc

                        ' recl_023 to recl_031 always receive 0, because the SubGr counters are
                        ' only ever set to 0.
                        Case "recl_023"
                            .Item(astrMesAno, lintCont0).Value += lintCodSubGr1Atend
                        Case "recl_024"
                            .Item(astrMesAno, lintCont0).Value += lintCodSubGr1Conc
                        Case "recl_025"
                            .Item(astrMesAno, lintCont0).Value += lintCodSubGr1Proc

                        Case "recl_026"
                            .Item(astrMesAno, lintCont0).Value += lintCodSubGr2Atend
                        Case "recl_027"
                            .Item(astrMesAno, lintCont0).Value += lintCodSubGr2Conc
                        Case "recl_028"
                            .Item(astrMesAno, lintCont0).Value += lintCodSubGr2Proc

                        Case "recl_029"
                            .Item(astrMesAno, lintCont0).Value += lintCodSubGr3Atend
                        Case "recl_030"
                            .Item(astrMesAno, lintCont0).Value += lintCodSubGr3Conc
                        Case "recl_031"
                            .Item(astrMesAno, lintCont0).Value += lintCodSubGr3Proc

                        Case "recl_032"
                            .Item(astrMesAno, lintCont0).Value += lintCodAtnAtend
                        Case "recl_033"
                            .Item(astrMesAno, lintCont0).Value += lintCodAtnConc
                        Case "recl_034"
                            .Item(astrMesAno, lintCont0).Value += lintCodAtnProc

                        Case "recl_035"
                            .Item(astrMesAno, lintCont0).Value += lintCodFraudAtend
                        Case "recl_036"
                            .Item(astrMesAno, lintCont0).Value += lintCodFraudConc
                        Case "recl_037"
                            .Item(astrMesAno, lintCont0).Value += lintCodFraudProc

                        Case "recl_038"
                            .Item(astrMesAno, lintCont0).Value += lintCodAjPozAtend
                        Case "recl_039"
                            .Item(astrMesAno, lintCont0).Value += lintCodAjPozConc
                        Case "recl_040"
                            .Item(astrMesAno, lintCont0).Value += lintCodAjPozProc

                        Case "recl_041"
                            .Item(astrMesAno, lintCont0).Value += lintCodAjNegAtend
                        Case "recl_042"
                            .Item(astrMesAno, lintCont0).Value += lintCodAjNegConc
                        Case "recl_043"
                            .Item(astrMesAno, lintCont0).Value += lintCodAjNegProc

                        ' recl_044 to recl_046 likewise always receive 0 from the Rep counters.
                        Case "recl_044"
                            .Item(astrMesAno, lintCont0).Value += lintCodRepAtend
                        Case "recl_045"
                            .Item(astrMesAno, lintCont0).Value += lintCodRepConc
                        Case "recl_046"
                            .Item(astrMesAno, lintCont0).Value += lintCodRepProc

                        ' These rows take the micro-generator counters. Their Atend, Conc and Proc
                        ' values are always equal, since all three are raised together.
                        Case "recl_047"
                            .Item(astrMesAno, lintCont0).Value += lintCodAjPozMcroGerAtend
                        Case "recl_048"
                            .Item(astrMesAno, lintCont0).Value += lintCodAjPozMcroGerConc
                        Case "recl_049"
                            .Item(astrMesAno, lintCont0).Value += lintCodAjPozMcroGerProc

                        Case "recl_050"
                            .Item(astrMesAno, lintCont0).Value += lintCodDevolAtend
                        Case "recl_051"
                            .Item(astrMesAno, lintCont0).Value += lintCodDevolConc
                        Case "recl_052"
                            .Item(astrMesAno, lintCont0).Value += lintCodDevolProc

                        ' recl_053 is the only row fed by class 200.01.
                        Case "recl_053"
                            .Item(astrMesAno, lintCont0).Value += lintCodAuditCmAvindAtend

                    End Select
                Next
            End With
        Catch ex As Exception
            ' Any error in the query, the loop or the grid pass shows a message box and ends the
            ' method. If the error happens during the record loop, the grid pass is skipped and
            ' nothing is added. If it happens during the grid pass, rows already updated keep
            ' their new values.
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        Finally
            ' The recordset is closed here on success and on failure alike, but only when it is
            ' open, since Close on a closed recordset raises an error.
            If ladoqry.State = ADODB.ObjectStateEnum.adStateOpen Then ladoqry.Close()
        End Try


    End Sub

End Class
