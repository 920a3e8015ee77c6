' Builds a report form over classification codes for a chosen period. The user picks a source
' filter (Anexo I, ouvidoria or atendimentos) and either every top-level classification or one of
' them. Processar reads the matching records, groups them by classification code and writes one
' row per group into two MySQL temporary tables. CarregaGradeDados shows those tables in two
' grids, MontaGraficos charts their sums per top-level code, and Imprimir passes the same table to
' a Crystal Reports document. The temporary tables are the only state these steps share, so
' Processar must run before the grids, chart or print have anything to show.
Imports Apoio.UI
Imports CrystalDecisions.CrystalReports.Engine
Imports Modulos

Public Class frmRelatorioControleAtendimentos
    ''' <summary>
    ''' Set from the constructor; Load uses it both to enable the ouvidoria filter option and to
    ''' pre-check it, so a form built with False keeps that option unavailable.
    ''' </summary>
    Private iblnOuvidoria As Boolean = True
    ''' <summary>
    ''' The flag is stored here, before the form loads, because the Load handler reads it to decide
    ''' whether the ouvidoria filter can be chosen.
    ''' </summary>
    Public Sub New(ByVal ablnOuvidoria As Boolean)

        ' Esta chamada é exigida pelo designer.
        Me.InitializeComponent()

        ' Adicione qualquer inicialização após a chamada InitializeComponent().
        Me.iblnOuvidoria = ablnOuvidoria
    End Sub

    ''' <summary>
    ''' Drops the session's tmp_reclamacao table so its rows are gone after the form closes, then
    ''' re-enables the owner that Load disabled; without the second step the calling form would stay
    ''' locked after this one closes.
    ''' </summary>
    Private Sub frmRelatorioControleAnexoI_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dim lstrSql As String = ""
        lstrSql = "DROP TEMPORARY TABLE IF EXISTS `tmp_reclamacao` "
        Call classMySQL.Executar(lstrSql)

        If Not (Me.Owner Is Nothing) Then
            Me.Owner.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Takes the owner's icon and disables the owner, so the user works only in this form until
    ''' FormClosed gives control back.
    ''' </summary>
    Private Sub frmRelatorioControleAnexoI_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not (Me.Owner Is Nothing) Then
            Me.Icon = Me.Owner.Icon
            Me.Owner.Enabled = False
        End If
        ' The list is loaded before the ouvidoria option is set; if setting Checked below actually
        ' changes its state, rbtFiltroOuvidoria_CheckedChanged fires and reloads the list with the
        ' ouvidoria flag filter and also builds the tree view.
        CarregaListaTiposAtendimento()
        Me.rbtFiltroOuvidoria.Enabled = Me.iblnOuvidoria
        Me.rbtFiltroOuvidoria.Checked = Me.iblnOuvidoria

    End Sub
    ''' <summary>
    ''' With every classification included the selection list has no effect, so it is disabled;
    ''' GetFiltroLista is only read when the individual filter is on.
    ''' </summary>
    Private Sub rbtFiltroTodos_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtFiltroTodos.CheckedChanged
        If Me.rbtFiltroTodos.Checked Then
            Me.lsvTiposAnexoI.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Re-enables the list so one classification can be selected and later turned into a code
    ''' prefix by GetFiltroLista.
    ''' </summary>
    Private Sub rbtFiltroIndividual_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtFiltroIndividual.CheckedChanged
        If Me.rbtFiltroIndividual.Checked Then
            Me.lsvTiposAnexoI.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Columns are cleared before processing so that, when Processar returns False, the grids stay
    ''' empty instead of showing an earlier run. The grids and the chart are reloaded only when
    ''' Processar reports that its last insertion succeeded.
    ''' </summary>
    Private Sub tsbProcessar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbProcessar.Click
        ' The wait form is owned by this form and is closed once processing ends, whether or not
        ' Processar succeeded.
        Dim fAguarde = New frmAguarde()
        fAguarde.Show(Me)

        Me.dtgResultado.Columns.Clear()
        Me.dtgEstatistica.Columns.Clear()

        If Processar() Then
            CarregaGradeDados()
            MontaGraficos()
        End If

        fAguarde.Close()
    End Sub
    Private Sub CarregaListaTiposAtendimento()
        Dim lngCont As Integer = 0
        Dim lrstr As New ADODB.Recordset
        Dim lstrId As String = ""
        Dim lstrDescricao As String = ""
        Dim lstrSql As String = ""

        Dim fAguarde = New frmAguarde
        fAguarde.Show(Me)

        Me.lsvTiposAnexoI.Clear()

        ' The NOT LIKE condition keeps only codes without a dot, so subcodes such as 20.01 never
        ' appear in the list.
        lstrSql = "SELECT * "
        lstrSql += "  FROM `classificacao_comercial` "
        lstrSql += " WHERE `id` NOT LIKE '%.%' "
        ' With neither flag filter chosen, no extra condition is added and every top-level
        ' classification is listed.
        If Me.rbtFiltroOuvidoria.Checked Then
            lstrSql += "   AND `ouvidoria` = 1 "
        ElseIf Me.rbtFiltroAnexoI.Checked Then
            lstrSql += "   AND `anexoi` = 1 "
        End If
        lstrSql += " ORDER BY `id`+0 ASC "

        If classMySQL.Consultar(lstrSql, lrstr) Then
            With lrstr
                If .State = ADODB.ObjectStateEnum.adStateOpen Then
                    If .RecordCount > 0 Then

                        Do Until .EOF
                            lstrId = IIf(IsDBNull(.Fields("id").Value), "", .Fields("id").Value)
                            lstrDescricao = IIf(IsDBNull(.Fields("descricao").Value), "", .Fields("descricao").Value)
                            ' The image index comes from the first three characters with any dot
                            ' removed: an id of 40 gives 3 and 200 gives 7. An id outside this set
                            ' keeps the index chosen for the previous row, or 0 for the first row.
                            Select Case Strings.Left(lstrId, 3).Replace(".", "").Trim
                                Case "10"
                                    lngCont = 0
                                Case "20"
                                    lngCont = 1
                                Case "30"
                                    lngCont = 2
                                Case "40"
                                    lngCont = 3
                                Case "50"
                                    lngCont = 4
                                Case "60"
                                    lngCont = 5
                                Case "70"
                                    lngCont = 6
                                Case "200"
                                    lngCont = 7
                            End Select

                            ' Only the description is shown; the id is not stored on the item,
                            ' which is why GetFiltroLista has to map positions back to codes.
                            Me.lsvTiposAnexoI.Items.Add(lstrDescricao, lngCont)


                            .MoveNext()
                        Loop
                    End If
                    .Close()
                End If
            End With
        End If

        lrstr = Nothing

        fAguarde.Close()
    End Sub
    ''' <summary>
    ''' Mirrors each check onto the parent. Setting the parent's Checked from code raises AfterCheck
    ''' again with Action Unknown, so the change climbs to every ancestor, while the downward pass
    ''' below runs only for the node the user actually clicked.
    ''' </summary>
    Private Sub tvwTiposAnexoI_AfterCheck(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvwTiposAnexoI.AfterCheck
        If Not (e.Node.Parent Is Nothing) Then
            e.Node.Parent.Checked = e.Node.Checked
        End If

        ' The code only executes if the user caused the checked state to change.
        If e.Action <> TreeViewAction.Unknown Then
            ' Children are set from code, so their own AfterCheck runs with Action Unknown and
            ' does not recurse again; ChecaTodosNosFilhos performs the whole descent itself.
            If e.Node.Nodes.Count > 0 Then
                Call ChecaTodosNosFilhos(e.Node, e.Node.Checked)
            End If
        End If
    End Sub
    Private Sub ChecaNosPais(ByVal atndNode As TreeNode, ByVal CheckNoh As Boolean)
        Dim nodo As TreeNode
        For Each nodo In atndNode.Nodes
        Next
    End Sub
    ''' <summary>
    ''' Depth-first pass that gives every descendant the same checked state. Each assignment raises
    ''' AfterCheck with Action Unknown, which only copies the same value back onto that node's
    ''' parent.
    ''' </summary>
    Private Sub ChecaTodosNosFilhos(ByVal atndNode As TreeNode, ByVal CheckNoh As Boolean)
        Dim nodo As TreeNode
        For Each nodo In atndNode.Nodes
            nodo.Checked = CheckNoh
            If nodo.Nodes.Count > 0 Then
                ' If the current node has child nodes, call ChecaTodosNosFilhos recursively.
                ChecaTodosNosFilhos(nodo, CheckNoh)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Builds the classification tree from all rows, not just the top-level ones. The depth of a
    ''' node is the number of characters left after stripping digits and trimming, in practice its
    ''' dots: 10 is depth 0, 10.01 depth 1 and 10.01.02 depth 2. Sorting by `id` as text places each
    ''' parent before its children, so a depth-d row is attached under the node last added at depth
    ''' d-1.
    ''' </summary>
    Private Sub CarregaListaTiposAtendimentoTVW()
        Dim lngCont As Integer = 0
        Dim lrstr As New ADODB.Recordset
        Dim lstrId As String = ""
        Dim lstrDescricao As String = ""
        Dim lstrSql As String = ""
        ' Holds the most recent node added at each depth, indices 0 to 4, which limits the tree to
        ' five levels.
        Dim nodes(4) As TreeNode

        Dim fAguarde = New frmAguarde
        fAguarde.Show(Me)

        Me.tvwTiposAnexoI.Nodes.Clear()

        Try

            lstrSql = "SELECT * "
            lstrSql += "  FROM `classificacao_comercial` "
            ' The always-true condition lets each optional filter below start with AND.
            lstrSql += " WHERE 1 = 1 "
            If Me.rbtFiltroOuvidoria.Checked Then
                lstrSql += "   AND `ouvidoria` = 1 "
            ElseIf Me.rbtFiltroAnexoI.Checked Then
                lstrSql += "   AND `anexoi` = 1 "
            End If
            lstrSql += " ORDER BY `id` ASC "

            If classMySQL.Consultar(lstrSql, lrstr) Then
                With lrstr
                    If .State = ADODB.ObjectStateEnum.adStateOpen Then
                        If .RecordCount > 0 Then
                            Do Until .EOF
                                ' A null id becomes 0, which has no dots and is therefore added as
                                ' a root.
                                lstrId = IIf(IsDBNull(.Fields("id").Value), "0", .Fields("id").Value)
                                lstrDescricao = IIf(IsDBNull(.Fields("descricao").Value), "", .Fields("descricao").Value)
                                lngCont = lstrId.Replace("0", "").Replace("1", "").Replace("2", "").Replace("3", "") _
                                               .Replace("4", "").Replace("5", "").Replace("6", "").Replace("7", "") _
                                               .Replace("8", "").Replace("9", "").Trim.Length
                                If lngCont = 0 Then
                                    nodes(0) = Me.tvwTiposAnexoI.Nodes.Add(lstrId, lstrId & " - " & lstrDescricao)
                                Else
                                    nodes(lngCont) = nodes(lngCont - 1).Nodes.Add(lstrId, lstrId & " - " & lstrDescricao)
                                End If
                                .MoveNext()
                            Loop
                            ' Scrolls to the first root after loading; this is reached only when
                            ' the query returned rows.
                            Me.tvwTiposAnexoI.Nodes.Item(0).EnsureVisible()
                        End If
                        .Close()
                    End If
                End With
            End If

        Catch ex As Exception
            ' Any exception while querying or building is shown in a message box, the tree keeps
            ' the nodes added up to that point, and the wait form below is still closed.
            MsgBox(ex.Message)
        End Try

        lrstr = Nothing

        fAguarde.Close()
    End Sub
    ''' <summary>
    ''' Turns the selected list position into the code prefix used in the SQL filters: position 0
    ''' gives 10. and position 7 gives 200. The positions must follow the order
    ''' CarregaListaTiposAtendimento loaded them in. With nothing selected the result is the empty
    ''' string.
    ''' </summary>
    Private Function GetFiltroLista() As String
        Dim lngCont As Integer = 0
        Dim lstrFiltroList As String = ""

        With Me.lsvTiposAnexoI
            For lngCont = 0 To .Items.Count - 1
                If .Items(lngCont).Selected Then
                    Select Case lngCont
                        Case 0
                            lstrFiltroList = "10."
                        Case 1
                            lstrFiltroList = "20."
                        Case 2
                            lstrFiltroList = "30."
                        Case 3
                            lstrFiltroList = "40."
                        Case 4
                            lstrFiltroList = "50."
                        Case 5
                            lstrFiltroList = "60."
                        Case 6
                            lstrFiltroList = "70."
                        Case 7
                            lstrFiltroList = "200"
                    End Select

                    ' Moving the counter to the last index ends the For loop after this pass, so
                    ' only the first selected item is used.
                    lngCont = .Items.Count - 1
                End If
            Next lngCont
        End With

        Return lstrFiltroList
    End Function
    ''' <summary>
    ''' Fills the two temporary tables for the chosen period and filter. It returns the result of
    ''' the last InsereDados call, False when no group was written or the tables could not be
    ''' created. Up to three sources are read, each with the same control-break pattern. Rows come
    ''' sorted by classification code, counters accumulate while the code stays the same, and when
    ''' the code changes or the recordset ends one row is inserted and the counters are reset.
    ''' </summary>
    Private Function Processar() As Boolean
        Dim lteDataIni, lteDataFim As Date
        Dim lstr1040 As String = ""
        Dim lblnInseriu As Boolean = False
        Dim lstrSql As String = ""
        Dim lrstr As New ADODB.Recordset
        ' 01/01/1900 00:00:00 marks a missing date throughout: null fields are read as this value,
        ' and comparisons against it decide whether a record is still open.
        Dim lteDtCalculoIni As Date = Convert.ToDateTime("01/01/1900 00:00:00")
        Dim lteDtCalculoFim As Date = Convert.ToDateTime("01/01/1900 00:00:00")
        Dim lteDtCalculoCan As Date = Convert.ToDateTime("01/01/1900 00:00:00")
        Dim lteDtAge As Date = Convert.ToDateTime("01/01/1900 00:00:00")
        Dim lteDtPrazo As Date = Convert.ToDateTime("01/01/1900 00:00:00")
        Dim lstrChaveAtual As String = ""
        Dim lstrChaveBase As String = ""
        Dim lstrDsClassComercial As String = ""
        Dim lstrRegiao As String = ""
        Dim lintProcedente As Integer = 0
        Dim lngQtdeUcBase As Long

        Dim lngQtdRecebidos As Long = 0
        Dim lngQtdConcluidasDentroPrazoSomaTotal As Long = 0
        Dim lngQtdConcluidasDentroPrazoSoma As Long = 0
        Dim lngQtdConcluidasDentroPrazoSomaReq As Long = 0
        Dim lngPrazo As Long = 0
        Dim lngQtdAtendimentosRecebidos As Long = 0
        Dim lngQtdConcluidasDentroPrazo As Long = 0
        Dim lsngPrazoMedioProcedente As Double = 0
        Dim lsngPrazoMedioProcedenteTotal As Double = 0
        Dim lsngValorDer As Double = 0
        Dim lsngValorFer As Double = 0
        Dim ldteDtAuxCalc As Date = DateValue("01/01/1900").Date

        Dim lngDias As Long = 0
        Dim lngQtdConcluidasDentroPrazoSomaVtc As Long = 0
        Dim lngQtdForaPrazo As Long = 0
        Dim lngQtdAbertos As Long = 0
        Dim lngPrazoUrbano As Long = 0
        Dim lngPrazoRural As Long = 0

        Dim lsngPrazoMedioOs As Double = 0
        Dim lsngPrazoMedioProcedenteTotGeral As Double = 0
        Dim lblnPrazoProrrogado As Boolean = False
        Dim lsngPrazoMedioCalculado As Double = 0
        Dim lsngPercIndDentroPrazo As Double = 0

        'determinando periodos

        If rbtPeriodoReferencia.Checked Then
            ' The range runs from 00:00:00 on the first day to 23:59:59 on the last, so a record
            ' stamped exactly at midnight on the first day falls inside it. Day 0 of the
            ' following month is the last day of this month; for month 12, day 0 of month 13 rolls
            ' back to day 31 of month 12.
            lteDataIni = New Date(dtpMesAno.Value.Year, dtpMesAno.Value.Month, 1, 0, 0, 0)
            lteDataFim = Convert.ToDateTime(Format(DateSerial(dtpMesAno.Value.Year, dtpMesAno.Value.Month + 1, 0), "yyyy-MM-dd") & " 23:59:59")
        ElseIf rbtPeriodoPeriodoFaixa.Checked Then
            ' For a custom range the start is set to midnight of the first day and the end to
            ' 23:59:59 of the last day, so both days are fully included. If neither period option
            ' is checked, both bounds keep the default Date value.
            lteDataIni = New Date(dtpIni.Value.Year, dtpIni.Value.Month, dtpIni.Value.Day, 0, 0, 0)
            lteDataFim = New Date(dtpFim.Value.Year, dtpFim.Value.Month, dtpFim.Value.Day, 23, 59, 59)
        End If

        'buscando a qtde de unidades consumidora de rampa
        lngQtdeUcBase = BuscaQtdeUc(lteDataIni, lteDataFim)

        ' The selected prefix is only computed for the individual filter; otherwise it stays empty
        ' and the queries below use their fixed lists of prefixes.
        If Me.rbtFiltroIndividual.Checked Then
            lstr1040 = GetFiltroLista()
        Else
            lstr1040 = ""
        End If

        'cria tabela tmp
        If CriaTabelaTemporaria() Then

            ' First source: each opening event ('I') of a service record is paired with its
            ' closing event ('F') on the same protocol and classification. Without such a partner
            ' the conclusion falls back to the opening time, so that record still counts as
            ' concluded, with 0 hours. Codes 20 and 30 are left out here and are read from the os
            ' table by the next block instead.
            If Me.rbtFiltroAtendimentos.Checked Then
                'Query para calcular todos dbs periodos
                lstrSql = " SELECT `aci`.`id`, "
                lstrSql += "       `aci`.`protocolo`, "
                lstrSql += "       `aci`.`sub_protocolo`, "
                lstrSql += "       `aci`.`codigo_classificacao_comercial`, "
                lstrSql += "       `ccm`.`descricao`, "
                lstrSql += "       `aci`.`data_hora` `data_solicitacao`, "
                lstrSql += "       IFNULL(`acf`.`data_hora`,`aci`.`data_hora`) `data_conclusao`, "
                lstrSql += "       IFNULL(`ccm`.`calc_der_fer`,0) `calc_der_fer` "
                lstrSql += "  FROM `atendimento_comercial` `aci` "
                ' Pairing on sub_protocolo + 1 means only the event immediately after the opening
                ' one closes it; an F event with any other sub_protocolo is not matched.
                lstrSql += "  LEFT JOIN `atendimento_comercial` `acf` ON(`acf`.`protocolo` = `aci`.`protocolo` AND "
                lstrSql += "                                             `acf`.`codigo_classificacao_comercial` = `aci`.`codigo_classificacao_comercial` AND "
                lstrSql += "                                             `acf`.`evento` = 'F' AND "
                lstrSql += "                                             `acf`.`sub_protocolo` = (`aci`.`sub_protocolo` + 1)) "
                lstrSql += " INNER JOIN `classificacao_comercial` `ccm` ON(`ccm`.`id` = `aci`.`codigo_classificacao_comercial`) "
                lstrSql += " WHERE (`aci`.`data_hora` BETWEEN '" & Format(lteDataIni, "yyyy-MM-dd HH:mm:ss") & "' AND '" & Format(lteDataFim, "yyyy-MM-dd  HH:mm:ss") & "')"
                lstrSql += "   AND `aci`.`evento` = 'I'"
                If Me.rbtFiltroIndividual.Checked Then
                    ' For one classification the three-character prefix must match while 20 and 30
                    ' are still excluded, so choosing 20 or 30 yields no rows here and all of them
                    ' come from the os block.
                    lstrSql += "   AND LEFT(`aci`.`codigo_classificacao_comercial`, 3) = '" & lstr1040 & "' AND LEFT(`aci`.`codigo_classificacao_comercial`, 2) NOT IN('20','30') "
                Else
                    lstrSql += "   AND LEFT(`aci`.`codigo_classificacao_comercial`,2) IN('10','40','50','60','70') "
                End If
                ' Sorting by code first is what makes the control break below work, because rows
                ' with the same code must be adjacent.
                lstrSql += " ORDER BY `aci`.`codigo_classificacao_comercial` ASC, `aci`.`data_hora` ASC,  IFNULL(`acf`.`data_hora`,`aci`.`data_hora`) ASC "

                If classMySQL.Consultar(lstrSql, lrstr) Then
                    With lrstr
                        If .State = ADODB.ObjectStateEnum.adStateOpen Then
                            If .RecordCount > 0 Then

                                Do Until .EOF
                                    lstrChaveBase = IIf(IsDBNull(.Fields("codigo_classificacao_comercial").Value), "", .Fields("codigo_classificacao_comercial").Value)
                                    lstrDsClassComercial = IIf(IsDBNull(.Fields("descricao").Value), "", .Fields("descricao").Value)

                                    'pega o prazo de devolução da base
                                    lblnPrazoProrrogado = IIf(IIf(IsDBNull(.Fields("calc_der_fer").Value.ToString), 0, .Fields("calc_der_fer").Value.ToString) = "1", True, False)

                                    'datas
                                    lteDtCalculoIni = IIf(IsDBNull(.Fields("data_solicitacao").Value), "01/01/1900 00:00:00", .Fields("data_solicitacao").Value)
                                    ' Null dates become the 1900 marker; in this source the
                                    ' conclusion is never null, since the query's IFNULL already
                                    ' falls back to the opening time.
                                    lteDtCalculoFim = IIf(IsDBNull(.Fields("data_conclusao").Value), "01/01/1900 00:00:00", .Fields("data_conclusao").Value)

                                    'olha os recebidos
                                    If lteDtCalculoIni >= lteDataIni And lteDtCalculoIni <= lteDataFim Then
                                        ' A record counts as received only when its opening time
                                        ' lies inside the period, the same condition the query
                                        ' already filters on.
                                        lngQtdAtendimentosRecebidos += 1
                                    End If

                                    If lteDtCalculoFim <> Convert.ToDateTime("01/01/1900 00:00:00") Then
                                        'se foi concluido no periodo
                                        If lteDtCalculoFim >= lteDataIni And lteDtCalculoFim <= lteDataFim Then
                                            'Prazo médio = diferença entre a data/hora do atendimento final menos a data/hora do início do processamento
                                            lngQtdConcluidasDentroPrazo += 1
                                            ' Seconds between opening and closing divided by 3600
                                            ' and rounded to two decimals: 9000 seconds becomes
                                            ' 2.5 hours, which is added to the group's total.
                                            lsngPrazoMedioProcedente = Arredondar(DateDiff("S", lteDtCalculoIni, lteDtCalculoFim) / 3600, 2)
                                            lsngPrazoMedioProcedenteTotal += lsngPrazoMedioProcedente
                                        End If

                                    End If

                                    ' The next row's key is read after moving; at EOF the previous
                                    ' key is kept, which is why the flush test below also checks
                                    ' .EOF.
                                    .MoveNext()
                                    If Not .EOF Then
                                        lstrChaveAtual = IIf(IsDBNull(.Fields("codigo_classificacao_comercial").Value), "", .Fields("codigo_classificacao_comercial").Value)
                                    End If

                                    ' Control break: the group for lstrChaveBase is written once
                                    ' its last row has been handled. Example: three concluded rows
                                    ' of 2.5, 4 and 1.5 hours give a total of 8 and an average of
                                    ' 2.67. When calc_der_fer is 1 this yields a Der value of 8.00
                                    ' (count times average) and, with 1500 consumer units, a Fer
                                    ' value of 3 / 1500 * 1000 = 2.00. The flag comes from the
                                    ' group's last row, and every row in a group joins the same
                                    ' classification.
                                    If lstrChaveAtual <> lstrChaveBase Or .EOF Then
                                        'zera codigo
                                        If lngQtdConcluidasDentroPrazo <> 0 And lsngPrazoMedioProcedenteTotal <> 0 Then
                                            ' The average is the mean of the concluded rows' hours.
                                            lsngPrazoMedioProcedente = Arredondar(lsngPrazoMedioProcedenteTotal / lngQtdConcluidasDentroPrazo, 2)
                                            If lblnPrazoProrrogado Then
                                                lsngValorDer = Arredondar((lngQtdConcluidasDentroPrazo * (lsngPrazoMedioProcedenteTotal / lngQtdConcluidasDentroPrazo)), 2)
                                                lsngValorFer = Arredondar((lngQtdConcluidasDentroPrazo / lngQtdeUcBase * 1000), 2)
                                            Else
                                                lsngValorDer = 0
                                                lsngValorFer = 0
                                            End If
                                        Else
                                        End If

                                        ' In this source every concluded record is passed as
                                        ' within the deadline, and the upheld, not-upheld, late
                                        ' and open counts are passed as 0. Its tmp_estatistica row
                                        ' therefore totals the concluded count.
                                        lblnInseriu = InsereDados(lstrChaveBase, lstrDsClassComercial, lngQtdAtendimentosRecebidos, lngQtdConcluidasDentroPrazo, 0, 0, lngQtdeUcBase, _
                                                                  lsngPrazoMedioProcedente, lsngValorDer, lsngValorFer, lngQtdConcluidasDentroPrazo, 0, 0)

                                        ' Counters are reset before the next code begins;
                                        ' lstrChaveBase is reassigned from the current row at the
                                        ' top of the loop.
                                        lngQtdAtendimentosRecebidos = 0
                                        lngQtdConcluidasDentroPrazo = 0
                                        lsngValorDer = 0
                                        lsngValorFer = 0
                                        lsngPrazoMedioProcedente = 0
                                        lsngPrazoMedioProcedenteTotal = 0
                                    End If
                                Loop
                                'atualiza os percentuais da estatistica
                                Call CalculaPercentualEstatistico()
                            End If
                            .Close()
                        End If
                    End With
                End If
            End If

            If Me.rbtFiltroAnexoI.Checked Or Me.rbtFiltroAtendimentos.Checked Then
                'Query para calcular todos dbs periodos
                lstrSql = "SELECT `os`.`id`, "
                lstrSql += "       `os`.`id_sub`, "
                lstrSql += "       `os`.`id_class_comercial`, "
                lstrSql += "       `os`.`descr_class_comercial`, "
                lstrSql += "       `os`.`nome`, "
                lstrSql += "       IFNULL(`osc`.`procedente`, 0) `procedente`, "
                lstrSql += "       `os`.`data`, "
                lstrSql += "       `os`.`data_conclusao`, "
                lstrSql += "       `os`.`data_reprovacao`, "
                lstrSql += "       `os`.`data_cancelamento`, "
                lstrSql += "       `os`.`data_agendamento`, "
                lstrSql += "       `os`.`prazo`, "
                lstrSql += "       IFNULL(`os`.`ti`,'U') `regiao`, "
                lstrSql += "       `uc`.`zlc`, "
                lstrSql += "       `uc`.`grupo`, "
                lstrSql += "       IFNULL(`classificacao_comercial`.`calc_der_fer`,0) `calc_der_fer`, "
                lstrSql += "       IFNULL(`classificacao_comercial`.`prazo_urbano`,0) `prazo_urbano`, "
                lstrSql += "       IFNULL(`classificacao_comercial`.`prazo_rural`,0) `prazo_rural` "
                lstrSql += "  FROM `os` "
                lstrSql += "  LEFT JOIN `os_conclusao` `osc` ON ( `osc`.`id` = `os`.`id` AND `osc`.`id_sub` = `os`.`id_sub`) "
                lstrSql += "  LEFT JOIN `uc` ON (`uc`.`id` = `os`.`id_uc`) "
                lstrSql += "  INNER JOIN `classificacao_comercial` ON (`classificacao_comercial`.`id` = `os`.`id_class_comercial` " & IIf(Me.rbtFiltroAnexoI.Checked, " AND `classificacao_comercial`.`anexoi` = 1", "") & ") "
                lstrSql += " WHERE ((`os`.`data` BETWEEN '" & Format(lteDataIni, "yyyy-MM-dd HH:mm:ss") & "' AND '" & Format(lteDataFim, "yyyy-MM-dd HH:mm:ss") & "') OR "
                lstrSql += "        (`os`.`data_conclusao` BETWEEN '" & Format(lteDataIni, "yyyy-MM-dd") & "' AND '" & Format(lteDataFim, "yyyy-MM-dd HH:mm:ss") & "') OR "
                lstrSql += "        (`os`.`data_cancelamento` BETWEEN '" & Format(lteDataIni, "yyyy-MM-dd HH:mm:ss") & "' AND '" & Format(lteDataFim, "yyyy-MM-dd HH:mm:ss") & "')"
                lstrSql += "       ) "
                If Me.rbtFiltroAnexoI.Checked Then
                    If Me.rbtFiltroIndividual.Checked Then
                        If lstr1040 = "200" Then
                            lstr1040 = "200.01"
                        Else
                            lstr1040 = "20."
                        End If

                        lstrSql += "   AND LEFT(`os`.`id_class_comercial`, " & lstr1040.Trim.Length & ") = '" & lstr1040 & "' "
                    Else
                        lstrSql += "   AND (LEFT(`os`.`id_class_comercial`, 3) = '20.' OR LEFT(`os`.`id_class_comercial`, 6) = '200.01') "
                    End If
                Else
                    If Me.rbtFiltroIndividual.Checked Then
                        lstrSql += "   AND LEFT(`os`.`id_class_comercial`, " & lstr1040.Trim.Length & ") = '" & lstr1040 & "' "
                    Else
                        ' For atendimentos this block covers only codes 20 and 30, the ones the
                        ' first block skips.
                        lstrSql += "   AND LEFT(`os`.`id_class_comercial`, 2) IN('20','30') "
                    End If
                End If
                lstrSql += " ORDER BY `os`.`id_class_comercial` ASC, `os`.`data` ASC,  `os`.`data_conclusao` ASC "

                If classMySQL.Consultar(lstrSql, lrstr) Then
                    With lrstr
                        If .State = ADODB.ObjectStateEnum.adStateOpen Then
                            If .RecordCount > 0 Then

                                lstrChaveAtual = IIf(IsDBNull(.Fields("id_class_comercial").Value), "", .Fields("id_class_comercial").Value)

                                Do Until .EOF
                                    lstrChaveBase = IIf(IsDBNull(.Fields("id_class_comercial").Value), "", .Fields("id_class_comercial").Value)
                                    lstrDsClassComercial = IIf(IsDBNull(.Fields("descr_class_comercial").Value), "", .Fields("descr_class_comercial").Value)
                                    ' The region comes from `os`.`ti`, which the query reads as U
                                    ' when it is null; only R selects the rural deadline below.
                                    lstrRegiao = IIf(IsDBNull(.Fields("regiao").Value), "", .Fields("regiao").Value)

                                    'pega o prazo de devoluçao da base
                                    lblnPrazoProrrogado = IIf(IIf(IsDBNull(.Fields("calc_der_fer").Value.ToString), 0, .Fields("calc_der_fer").Value.ToString) = "1", True, False)

                                    'datas
                                    lteDtCalculoIni = IIf(IsDBNull(.Fields("data").Value), "01/01/1900 00:00:00", .Fields("data").Value)
                                    lteDtCalculoFim = IIf(IsDBNull(.Fields("data_conclusao").Value), "01/01/1900 00:00:00", .Fields("data_conclusao").Value)
                                    lteDtCalculoCan = IIf(IsDBNull(.Fields("data_cancelamento").Value), "01/01/1900 00:00:00", .Fields("data_cancelamento").Value)
                                    lteDtAge = IIf(IsDBNull(.Fields("data_agendamento").Value), "01/01/1900 00:00:00", .Fields("data_agendamento").Value)
                                    lintProcedente = IIf(IsDBNull(.Fields("procedente").Value), 0, .Fields("procedente").Value)

                                    lngPrazoUrbano = IIf(IsDBNull(.Fields("prazo_urbano").Value), 0, .Fields("prazo_urbano").Value)
                                    lngPrazoRural = IIf(IsDBNull(.Fields("prazo_rural").Value), 0, .Fields("prazo_rural").Value)
                                    lngPrazo = IIf(IsDBNull(.Fields("prazo").Value), 0, .Fields("prazo").Value)

                                    ' An order with no conclusion date but with a cancellation
                                    ' date is treated as closed on the cancellation date. With
                                    ' neither date, the end stays at the 1900 marker and the order
                                    ' counts as open.
                                    If lteDtCalculoFim = Convert.ToDateTime("01/01/1900 00:00:00") Then
                                        lteDtCalculoFim = lteDtCalculoCan
                                    End If

                                    ' A scheduled order gets 15 days when it has no deadline of
                                    ' its own. When the scheduling date lies between opening and
                                    ' closing, the clock starts at the scheduling date instead. An
                                    ' open order keeps its opening date, because no real date is
                                    ' earlier than the 1900 end marker.
                                    If lteDtAge <> Convert.ToDateTime("01/01/1900 00:00:00") Then
                                        If lngPrazo = 0 Then
                                            lngPrazo = 15
                                        End If

                                        If lteDtAge >= lteDtCalculoIni And lteDtAge <= lteDtCalculoFim Then
                                            lteDtCalculoIni = lteDtAge
                                        End If
                                    End If

                                    ' If there is still no deadline, rural (R) orders use the
                                    ' classification's prazo_rural and all others use
                                    ' prazo_urbano.
                                    If lngPrazo = 0 Then
                                        If lstrRegiao = "R" Then
                                            lngPrazo = lngPrazoRural
                                        Else
                                            lngPrazo = lngPrazoUrbano
                                        End If
                                    End If

                                    'query dois: olha para saber quantos foram recebidos e quantos estao abertos
                                    If lteDtCalculoIni >= lteDataIni And lteDtCalculoIni <= lteDataFim Then
                                        ' Received counts orders opened in the period; of those,
                                        ' the ones with no end date are also counted as open.
                                        lngQtdRecebidos += 1

                                        If lteDtCalculoFim = Convert.ToDateTime("01/01/1900 00:00:00") Then
                                            lngQtdAbertos += 1
                                        End If
                                    End If

                                    ' An order closed in the period is counted in the concluded
                                    ' total and then split by procedente. Only upheld orders
                                    ' contribute hours to the average. Everything else, including
                                    ' a missing conclusion row that the query reads as 0, is
                                    ' counted as not upheld.
                                    If lteDtCalculoFim <> Convert.ToDateTime("01/01/1900 00:00:00") Then

                                        If lteDtCalculoFim >= lteDataIni And lteDtCalculoFim <= lteDataFim Then
                                            lngQtdConcluidasDentroPrazoSomaTotal += 1

                                            If lintProcedente = 1 Then
                                                lsngPrazoMedioOs = Arredondar(DateDiff("S", lteDtCalculoIni, lteDtCalculoFim) / 3600, 2)
                                                lsngPrazoMedioProcedenteTotGeral += lsngPrazoMedioOs
                                                lngQtdConcluidasDentroPrazoSoma += 1
                                            Else
                                                lngQtdConcluidasDentroPrazoSomaReq += 1
                                            End If

                                            ' Counts business days from the opening day to the
                                            ' closing moment with both days included: the walker
                                            ' starts at midnight of the opening day and runs while
                                            ' it is not after the end time. Example: opened on a
                                            ' Friday at 10:00 and closed the next Monday at 09:00
                                            ' gives Friday and Monday, 2 days, when
                                            ' classPrincipal.VerificaFeriado marks neither as a
                                            ' holiday.
                                            lngDias = 0
                                            ldteDtAuxCalc = lteDtCalculoIni.Date
                                            Do While ldteDtAuxCalc <= lteDtCalculoFim
                                                'calculando dias
                                                If Not Weekday(ldteDtAuxCalc) = vbSaturday And Not Weekday(ldteDtAuxCalc) = vbSunday Then
                                                    If Not classPrincipal.VerificaFeriado(ldteDtAuxCalc) Then
                                                        lngDias += 1
                                                    End If
                                                End If

                                                ldteDtAuxCalc = DateAdd(DateInterval.Day, 1, ldteDtAuxCalc)
                                            Loop

                                            'atende o prazo
                                            If lngDias <= lngPrazo Then
                                                ' An order is on time when its business days do not
                                                ' exceed the deadline: 2 days against a 2-day
                                                ' deadline is on time, and 3 days is late.
                                                lngQtdConcluidasDentroPrazoSomaVtc += 1
                                            Else
                                                lngQtdForaPrazo += 1
                                            End If
                                        End If
                                    End If

                                    .MoveNext()
                                    If Not .EOF Then
                                        lstrChaveAtual = IIf(IsDBNull(.Fields("id_class_comercial").Value), "", .Fields("id_class_comercial").Value)
                                    End If

                                    ' Same control break as the first source, except that the
                                    ' average uses only upheld orders: total hours divided by the
                                    ' upheld count. When no upheld hours exist, Der and Fer are
                                    ' zeroed and the average passed on is 0, because nothing in
                                    ' this group assigned it after the last reset.
                                    If lstrChaveAtual <> lstrChaveBase Or .EOF Then
                                        'zera codigo
                                        If lngQtdConcluidasDentroPrazoSoma <> 0 And lsngPrazoMedioProcedenteTotGeral <> 0 Then
                                            ' The average is the mean of the upheld rows' hours.
                                            lsngPrazoMedioOs = Arredondar(lsngPrazoMedioProcedenteTotGeral / lngQtdConcluidasDentroPrazoSoma, 2)
                                            If lblnPrazoProrrogado Then
                                                lsngPrazoMedioCalculado = Arredondar((lngQtdConcluidasDentroPrazoSoma * (lsngPrazoMedioProcedenteTotGeral / lngQtdConcluidasDentroPrazoSoma)), 2)
                                                lsngPercIndDentroPrazo = Arredondar((lngQtdConcluidasDentroPrazoSoma / lngQtdeUcBase * 1000), 2)
                                            Else
                                                lsngPrazoMedioCalculado = 0
                                                lsngPercIndDentroPrazo = 0
                                            End If
                                        Else
                                            lsngPrazoMedioCalculado = 0
                                            lsngPercIndDentroPrazo = 0
                                        End If

                                        ' Received, concluded, upheld, not upheld, consumer units,
                                        ' average, Der, Fer, on time, late and open are passed in
                                        ' that order; the tmp_estatistica total becomes on time
                                        ' plus late plus open.
                                        lblnInseriu = InsereDados(lstrChaveBase, lstrDsClassComercial, lngQtdRecebidos, lngQtdConcluidasDentroPrazoSomaTotal, lngQtdConcluidasDentroPrazoSoma, lngQtdConcluidasDentroPrazoSomaReq, _
                                                                  lngQtdeUcBase, lsngPrazoMedioOs, lsngPrazoMedioCalculado, lsngPercIndDentroPrazo, lngQtdConcluidasDentroPrazoSomaVtc, lngQtdForaPrazo, lngQtdAbertos)

                                        ' Every per-group counter is reset. lngQtdeUcBase and the
                                        ' deadline values are not reset, since they are either
                                        ' fixed for the run or reread on every row.
                                        lngQtdConcluidasDentroPrazoSoma = 0
                                        lngQtdConcluidasDentroPrazoSomaTotal = 0
                                        lngQtdConcluidasDentroPrazoSomaReq = 0
                                        lsngPrazoMedioOs = 0
                                        lngQtdRecebidos = 0
                                        lsngPrazoMedioProcedenteTotGeral = 0
                                        lngDias = 0
                                        lngQtdConcluidasDentroPrazoSomaVtc = 0
                                        lngQtdForaPrazo = 0
                                        lngQtdAbertos = 0
                                    End If
                                Loop
                                'atualiza os percentuais da estatistica
                                Call CalculaPercentualEstatistico()
                            End If
                            .Close()
                        End If
                    End With
                End If
            End If


            ' Third source: the ouvidoria table, used only by the ouvidoria filter. A row is taken
            ' when its inclusion, conclusion or cancellation falls in the period and its
            ' classification is flagged for ouvidoria. The individual choice compares the code
            ' prefix using the full length of the selected prefix, 3 characters for both 10. and
            ' 200.
            If Me.rbtFiltroOuvidoria.Checked Then
                lstrSql = "SELECT * "
                lstrSql += "  FROM `ouvidoria` "
                lstrSql += " WHERE ((`ouvidoria`.`data_inclusao` BETWEEN '" & Format(lteDataIni, "yyyy-MM-dd HH:mm:ss") & "' AND '" & Format(lteDataFim, "yyyy-MM-dd HH:mm:ss") & "') OR "
                lstrSql += "        (`ouvidoria`.`data_conclusao` BETWEEN '" & Format(lteDataIni, "yyyy-MM-dd HH:mm:ss") & "' AND '" & Format(lteDataFim, "yyyy-MM-dd HH:mm:ss") & "') OR "
                lstrSql += "        (`ouvidoria`.`data_cancelamento` BETWEEN '" & Format(lteDataIni, "yyyy-MM-dd HH:mm:ss") & "' AND '" & Format(lteDataFim, "yyyy-MM-dd HH:mm:ss") & "')"
                lstrSql += "       ) "
                lstrSql += "   AND EXISTS (SELECT * FROM `classificacao_comercial` WHERE `classificacao_comercial`.`id` = `ouvidoria`.`id_classificacao_comercial` AND  `classificacao_comercial`.`ouvidoria` = 1) "
                If rbtFiltroIndividual.Checked Then
                    lstrSql += "   AND  LEFT(`ouvidoria`.`id_classificacao_comercial`," & lstr1040.Trim.Length & ") = '" & lstr1040 & "' "
                End If

                lstrSql += "ORDER BY `ouvidoria`.`id_classificacao_comercial` ASC "

                If classMySQL.Consultar(lstrSql, lrstr) Then
                    With lrstr
                        If .State = ADODB.ObjectStateEnum.adStateOpen Then
                            If .RecordCount > 0 Then

                                lstrChaveAtual = IIf(IsDBNull(.Fields("id_classificacao_comercial").Value), "", .Fields("id_classificacao_comercial").Value)

                                Do Until .EOF
                                    lstrChaveBase = IIf(IsDBNull(.Fields("id_classificacao_comercial").Value), "", .Fields("id_classificacao_comercial").Value)
                                    lstrDsClassComercial = IIf(IsDBNull(.Fields("descricao_classificacao_comercial").Value), "", .Fields("descricao_classificacao_comercial").Value)

                                    'datas
                                    lteDtCalculoIni = IIf(IsDBNull(.Fields("data_inclusao").Value), "01/01/1900 00:00:00", .Fields("data_inclusao").Value)
                                    lteDtCalculoFim = IIf(IsDBNull(.Fields("data_conclusao").Value), "01/01/1900 00:00:00", .Fields("data_conclusao").Value)
                                    lteDtCalculoCan = IIf(IsDBNull(.Fields("data_cancelamento").Value), "01/01/1900 00:00:00", .Fields("data_cancelamento").Value)

                                    ' The deadline here is a stored date, not a day count; a null
                                    ' date becomes the 1900 marker, so any concluded record is
                                    ' then late.
                                    lteDtPrazo = IIf(IsDBNull(.Fields("data_prazo").Value), "01/01/1900 00:00:00", .Fields("data_prazo").Value)

                                    'pega o resultado
                                    lintProcedente = IIf(IsDBNull(.Fields("procedente").Value), 2, .Fields("procedente").Value)


                                    ' A null procedente was read as 2, so only an explicit 1
                                    ' counts as upheld; as in the os block, cancellation stands in
                                    ' for a missing conclusion.
                                    If lteDtCalculoFim = Convert.ToDateTime("01/01/1900 00:00:00") Then
                                        lteDtCalculoFim = lteDtCalculoCan
                                    End If

                                    'query dois: olha para saber quantos foram recebidos e quantos estao abertos
                                    If lteDtCalculoIni >= lteDataIni And lteDtCalculoIni <= lteDataFim Then
                                        lngQtdRecebidos += 1

                                        If lteDtCalculoFim = Convert.ToDateTime("01/01/1900 00:00:00") Then
                                            lngQtdAbertos += 1
                                        End If
                                    End If

                                    If lteDtCalculoFim <> Convert.ToDateTime("01/01/1900 00:00:00") Then

                                        If lteDtCalculoFim >= lteDataIni And lteDtCalculoFim <= lteDataFim Then
                                            lngQtdConcluidasDentroPrazoSomaTotal += 1

                                            If lintProcedente = 1 Then
                                                lsngPrazoMedioOs = Arredondar(DateDiff("S", lteDtCalculoIni, lteDtCalculoFim) / 3600, 2)
                                                lsngPrazoMedioProcedenteTotGeral += lsngPrazoMedioOs
                                                lngQtdConcluidasDentroPrazoSoma += 1
                                            Else
                                                lngQtdConcluidasDentroPrazoSomaReq += 1
                                            End If

                                            'se o prazo foi cumprido
                                            If lteDtCalculoFim <= lteDtPrazo Then
                                                ' On time means closed no later than data_prazo,
                                                ' with the same instant still counting as on time.
                                                lngQtdConcluidasDentroPrazoSomaVtc += 1
                                            Else
                                                lngQtdForaPrazo += 1
                                            End If
                                        End If
                                    End If

                                    .MoveNext()
                                    If Not .EOF Then
                                        lstrChaveAtual = IIf(IsDBNull(.Fields("id_classificacao_comercial").Value), "", .Fields("id_classificacao_comercial").Value)
                                    End If

                                    ' This block never assigns lblnPrazoProrrogado, so Der and Fer
                                    ' here depend on the value earlier blocks left in it, which is
                                    ' False when neither of them ran.
                                    If lstrChaveAtual <> lstrChaveBase Or .EOF Then
                                        'zera codigo
                                        If lngQtdConcluidasDentroPrazoSoma <> 0 And lsngPrazoMedioProcedenteTotGeral <> 0 Then
                                            ' The average is the mean of the upheld rows' hours.
                                            lsngPrazoMedioOs = Arredondar(lsngPrazoMedioProcedenteTotGeral / lngQtdConcluidasDentroPrazoSoma, 2)
                                            If lblnPrazoProrrogado Then
                                                lsngPrazoMedioCalculado = Arredondar((lngQtdConcluidasDentroPrazoSoma * (lsngPrazoMedioProcedenteTotGeral / lngQtdConcluidasDentroPrazoSoma)), 2)
                                                lsngPercIndDentroPrazo = Arredondar((lngQtdConcluidasDentroPrazoSoma / lngQtdeUcBase * 1000), 2)
                                            Else
                                                lsngPrazoMedioCalculado = 0
                                                lsngPercIndDentroPrazo = 0
                                            End If
                                        Else
                                            lsngPrazoMedioCalculado = 0
                                            lsngPercIndDentroPrazo = 0
                                        End If

                                        lblnInseriu = InsereDados(lstrChaveBase, lstrDsClassComercial, lngQtdRecebidos, lngQtdConcluidasDentroPrazoSomaTotal, lngQtdConcluidasDentroPrazoSoma, lngQtdConcluidasDentroPrazoSomaReq, _
                                                                  lngQtdeUcBase, lsngPrazoMedioOs, lsngPrazoMedioCalculado, lsngPercIndDentroPrazo, lngQtdConcluidasDentroPrazoSomaVtc, lngQtdForaPrazo, lngQtdAbertos)

                                        lngQtdConcluidasDentroPrazoSoma = 0
                                        lngQtdConcluidasDentroPrazoSomaTotal = 0
                                        lngQtdConcluidasDentroPrazoSomaReq = 0
                                        lsngPrazoMedioOs = 0
                                        lngQtdRecebidos = 0
                                        lsngPrazoMedioProcedenteTotGeral = 0
                                        lngDias = 0
                                        lngQtdConcluidasDentroPrazoSomaVtc = 0
                                        lngQtdForaPrazo = 0
                                        lngQtdAbertos = 0
                                    End If
                                Loop
                                'atualiza os percentuais da estatistica
                                Call CalculaPercentualEstatistico()
                            End If

                            .Close()
                        End If
                    End With
                End If
            End If

        End If


        ' The result reflects only the last InsereDados call; it stays False when creating the
        ' tables failed or when no source produced a group.
        Return lblnInseriu
    End Function
    ''' <summary>
    ''' Recreates both session temporary tables so each run starts empty: each table is dropped,
    ''' then created. tmp_estatistica is built only after tmp_reclamacao was created, and the return
    ''' value is the outcome of that second creation, so a False result makes Processar skip every
    ''' source. The auto-increment id keeps insertion order, which the grids and the report use for
    ''' sorting.
    ''' </summary>
    Private Function CriaTabelaTemporaria() As Boolean
        Dim lblnRetorno As Boolean = False
        Dim lstrSql As String = ""

        'cria tabela principal
        lstrSql = "DROP TEMPORARY TABLE IF EXISTS `tmp_reclamacao` "
        Call classMySQL.Executar(lstrSql)

        lstrSql = "CREATE TEMPORARY TABLE IF NOT EXISTS `tmp_reclamacao` ( "
        lstrSql += "`id` int(11) AUTO_INCREMENT,"
        lstrSql += "`id_pri` int(11) DEFAULT NULL,"
        lstrSql += "`id_seg` int(11) DEFAULT NULL,"
        lstrSql += "`id_ter` int(11) DEFAULT NULL,"
        lstrSql += "`descr_class_comercial` varchar(255) DEFAULT NULL,"
        lstrSql += "`qtd_reclamacao_recebidas` double DEFAULT NULL,"
        lstrSql += "`qtd_reclamacao_concluidas` double DEFAULT NULL,"
        lstrSql += "`qtd_reclamacao_procedente` double DEFAULT NULL,"
        lstrSql += "`qtd_reclamacao_improcedente` double DEFAULT NULL,"
        lstrSql += "`prazo_med_proced` decimal(14, 2) DEFAULT 0.00,"
        lstrSql += "`valor_der` decimal(14, 2) DEFAULT 0.00,"
        lstrSql += "`valor_fer` decimal(14, 2) DEFAULT 0.00,"
        lstrSql += "`qtde_consumidores` int(11) DEFAULT NULL,"
        lstrSql += "`tipologia` int(11) DEFAULT NULL,"
        lstrSql += "PRIMARY KEY (`id`),"
        lstrSql += " KEY keytipologia(`tipologia`) )"
        If classMySQL.Executar(lstrSql) Then
            'cria tabela de estatistica
            lstrSql = "DROP TEMPORARY TABLE IF EXISTS `tmp_estatistica` "
            Call classMySQL.Executar(lstrSql)

            lstrSql = "CREATE TEMPORARY TABLE IF NOT EXISTS `tmp_estatistica` ( "
            lstrSql += "`id` int(11) AUTO_INCREMENT,"
            lstrSql += "`id_pri` int(11) DEFAULT NULL,"
            lstrSql += "`id_seg` int(11) DEFAULT NULL,"
            lstrSql += "`id_ter` int(11) DEFAULT NULL,"
            lstrSql += "`descr_class_comercial` varchar(255) DEFAULT NULL,"
            lstrSql += "`qtde_total` int(11) DEFAULT NULL,"
            lstrSql += "`qtde_dentro_prazo` int(11) DEFAULT NULL,"
            lstrSql += "`perc_dentro_prazo` decimal(14, 2) DEFAULT 0.00,"
            lstrSql += "`qtde_forado_prazo` int(11) DEFAULT NULL,"
            lstrSql += "`perc_forado_prazo` decimal(14, 2) DEFAULT 0.00,"
            lstrSql += "`qtde_abertas` int(11) DEFAULT NULL,"
            lstrSql += "`tipologia` int(11) DEFAULT NULL,"
            lstrSql += "PRIMARY KEY (`id`),"
            lstrSql += " KEY keytipologia(`tipologia`) )"
            lblnRetorno = classMySQL.Executar(lstrSql)
        End If

        Return lblnRetorno
    End Function
    ''' <summary>
    ''' Writes one group to both temporary tables. The code is split at its dots into numeric parts:
    ''' 20.03.07 gives 20, 3 and 7; 200.01 gives 200, 1 and 0; 40 gives 40, 0 and 0. The first part
    ''' also sets tipologia: 20 and 200 give 0; 10, 50, 60 and 70 give 1; 30 gives 2; 40 gives 3;
    ''' any other value gives 0. The statistics row is inserted only when the first insert
    ''' succeeded, and its result is returned.
    ''' </summary>
    Private Function InsereDados(ByVal astrIdClasComercial As String, ByVal astrDsClasComercial As String, ByVal alngQtdRecebidas As Long, ByVal alngQtdConcluidas As Long, ByVal alngQtdProcedente As Long, ByVal alngQtdImprocedentes As Long, ByVal alngQtdConsumidores As Long, _
                                        ByVal adblPrazoMedioProcedente As Double, ByVal adblValorDer As Double, ByVal adblValorFer As Double, ByVal alngQtdDentroPrazo As Long, ByVal alngQtdForadoPrazo As Long, ByVal alngQtdAbertas As Long) As Boolean
        Dim lblnRetorno As Boolean = False
        Dim lstrSql As String = ""
        Dim lngPrimBarra As Integer = 0
        Dim lngSegBarra As Integer = 0
        Dim lngPri As Integer = 0
        Dim lngSeg As Integer = 0
        Dim lngTer As Integer = 0
        Dim lngTip As Integer = 0

        lngPrimBarra = InStr(1, astrIdClasComercial, ".")
        ' Takes the text before the first dot, or the whole code when there is none; assigning it
        ' to an Integer converts the text to a number.
        lngPri = Strings.Left(astrIdClasComercial, IIf(lngPrimBarra > 0, lngPrimBarra - 1, Len(astrIdClasComercial)))
        lngSegBarra = InStr(lngPrimBarra + 1, astrIdClasComercial, ".")
        If lngSegBarra > 0 Then
            ' Takes two characters after each dot. With no second dot the third part is 0, and
            ' with no dot at all both the second and third parts are 0.
            lngSeg = Mid(astrIdClasComercial, lngPrimBarra + 1, 2)
            lngTer = Mid(astrIdClasComercial, lngSegBarra + 1, 2)
        Else
            If lngPrimBarra > 0 Then
                lngSeg = Val(Mid(astrIdClasComercial, lngPrimBarra + 1, 2))
            Else
                lngSeg = 0
            End If
            lngTer = 0
        End If

        Select Case lngPri
            Case 10
                lngTip = 1
            Case 20
                lngTip = 0
            Case 30
                lngTip = 2
            Case 40
                lngTip = 3
            Case 50
                lngTip = 1
            Case 60
                lngTip = 1
            Case 70
                lngTip = 1
            Case 200
                lngTip = 0
        End Select

        lstrSql = "INSERT INTO `tmp_reclamacao` (`id_pri`, `id_seg`, `id_ter`, `descr_class_comercial`, "
        lstrSql += "                              `qtd_reclamacao_recebidas`, `qtd_reclamacao_concluidas`, `qtd_reclamacao_procedente`, `qtd_reclamacao_improcedente`, `qtde_consumidores`, "
        lstrSql += "                              `prazo_med_proced`, `valor_der`, `valor_fer`, `tipologia`) VALUES "
        ' Backslashes are doubled before quotes are escaped, so the backslash added in front of
        ' each quote is not doubled again.
        lstrSql += "(" & lngPri & ", " & lngSeg & ", " & lngTer & ", '" & astrDsClasComercial.Replace("\", "\\").Replace("'", "\'") & "', "
        lstrSql += alngQtdRecebidas & ", " & alngQtdConcluidas & ", " & alngQtdProcedente & ", " & alngQtdImprocedentes & ", " & alngQtdConsumidores & ", "
        lstrSql += classPrincipal.SetDoubleMySql(adblPrazoMedioProcedente) & "," & classPrincipal.SetDoubleMySql(adblValorDer) & "," & classPrincipal.SetDoubleMySql(adblValorFer) & "," & lngTip
        lstrSql += ")"

        If classMySQL.Executar(lstrSql) Then
            lstrSql = "INSERT INTO `tmp_estatistica` (`id_pri`, `id_seg`, `id_ter`, `descr_class_comercial`, `qtde_total`, "
            lstrSql += "                              `qtde_dentro_prazo`, `perc_dentro_prazo`, `qtde_forado_prazo`, `perc_forado_prazo`, `qtde_abertas`, `tipologia`) VALUES "
            lstrSql += "(" & lngPri & ", " & lngSeg & ", " & lngTer & ", '" & astrDsClasComercial.Replace("\", "\\").Replace("'", "\'") & "', "
            ' Arithmetic + binds tighter than &, so the three counts are summed before being
            ' joined into the text: 5 on time, 2 late and 1 open give a total of 8.
            lstrSql += alngQtdDentroPrazo + alngQtdForadoPrazo + alngQtdAbertas & ", "
            ' Both percentages start at 0 and are filled in by CalculaPercentualEstatistico.
            lstrSql += alngQtdDentroPrazo & ", " & 0 & ", " & alngQtdForadoPrazo & ", " & 0 & ", " & alngQtdAbertas & "," & lngTip
            lstrSql += ")"
            lblnRetorno = classMySQL.Executar(lstrSql)
        End If

        Return lblnRetorno
    End Function
    ''' <summary>
    ''' Recomputes the percentages of every tmp_estatistica row against the sum of qtde_total over
    ''' the whole table, not against the row's own total. Example: with 200 in total, a row with 30
    ''' on time and 10 late gets 15.00 and 5.00. Processar calls it after each source, so rows
    ''' written by an earlier source are re-based on the new grand total.
    ''' </summary>
    Private Sub CalculaPercentualEstatistico()
        Dim llngId As Long = 0
        Dim llngDentroPrazo As Long = 0
        Dim llngForaPrazo As Long = 0
        Dim ldblPercDentroPrazo As Double = 0
        Dim ldblPercForaPrazo As Double = 0
        Dim llngTotal As Long = 0
        Dim lrstr As New ADODB.Recordset
        Dim lstrSql As String = ""

        lstrSql = "SELECT SUM(`qtde_total`) `qtde_total` "
        lstrSql += "  FROM `tmp_estatistica` "
        If classMySQL.Consultar(lstrSql, lrstr) Then
            With lrstr
                If .State = ADODB.ObjectStateEnum.adStateOpen Then
                    If .RecordCount > 0 Then llngTotal = IIf(IsDBNull(.Fields("qtde_total").Value), 0, .Fields("qtde_total").Value)

                    .Close()
                End If
            End With
        End If

        ' With an empty table or a zero total nothing is updated, which also avoids dividing by
        ' zero.
        If llngTotal > 0 Then
            lstrSql = "SELECT * "
            lstrSql += "  FROM `tmp_estatistica` "
            If classMySQL.Consultar(lstrSql, lrstr) Then
                With lrstr
                    If .State = ADODB.ObjectStateEnum.adStateOpen Then
                        If .RecordCount > 0 Then

                            Do Until .EOF
                                llngId = IIf(IsDBNull(.Fields("id").Value), 0, .Fields("id").Value)
                                llngDentroPrazo = IIf(IsDBNull(.Fields("qtde_dentro_prazo").Value), 0, .Fields("qtde_dentro_prazo").Value)
                                llngForaPrazo = IIf(IsDBNull(.Fields("qtde_forado_prazo").Value), 0, .Fields("qtde_forado_prazo").Value)
                                ldblPercDentroPrazo = 0
                                ldblPercForaPrazo = 0
                                ' A zero count keeps a 0 percentage without dividing.
                                If llngDentroPrazo > 0 Then
                                    ldblPercDentroPrazo = Arredondar((llngDentroPrazo / llngTotal) * 100, 2)
                                End If
                                If llngForaPrazo > 0 Then
                                    ldblPercForaPrazo = Arredondar((llngForaPrazo / llngTotal) * 100, 2)
                                End If

                                lstrSql = "UPDATE `tmp_estatistica` SET "
                                lstrSql += "       `perc_dentro_prazo` = " & classPrincipal.SetDoubleMySql(ldblPercDentroPrazo) & ", "
                                lstrSql += "       `perc_forado_prazo` = " & classPrincipal.SetDoubleMySql(ldblPercForaPrazo) & " "
                                lstrSql += " WHERE `id` = " & llngId
                                ' Each row is updated by its own id while the recordset that
                                ' listed it is still open.
                                classMySQL.Executar(lstrSql)

                                .MoveNext()
                            Loop
                        End If

                        .Close()
                    End If
                End With
            End If
        End If

        lrstr = Nothing
    End Sub
    ''' <summary>
    ''' Counts rows in the nf table of the classPrincipal.strBD_FatWin database whose mesano_ref
    ''' lies between the year-month numbers of the two dates. The bounds are written as yyyyMM
    ''' without quotes, so they compare as numbers; a range inside one month compares against the
    ''' same number twice. Processar divides group counts by this result to get Fer values.
    ''' </summary>
    Private Function BuscaQtdeUc(ByVal adteIni As Date, ByVal adteFim As Date) As Long
        Dim llngQtdeUc As Long = 0
        Dim lrstr As New ADODB.Recordset
        Dim lstrSql As String = "SELECT COUNT(*) `qtde` "

        lstrSql += "  FROM `" & classPrincipal.strBD_FatWin & "`.`nf` "
        lstrSql += " WHERE `mesano_ref` BETWEEN " & Format(adteIni, "yyyyMM") & " AND " & Format(adteFim, "yyyyMM") & " "

        If classMySQL.Consultar(lstrSql, lrstr) Then
            With lrstr
                If .State = ADODB.ObjectStateEnum.adStateOpen Then
                    If .RecordCount > 0 Then llngQtdeUc = IIf(IsDBNull(.Fields("qtde").Value), 0, .Fields("qtde").Value)

                    .Close()
                End If
            End With
        End If

        Return llngQtdeUc
    End Function
    ''' <summary>
    ''' Shows tmp_reclamacao in dtgResultado and tmp_estatistica in dtgEstatistica, both in
    ''' insertion order. The code column is rebuilt from its parts with two-digit padding: 20, 3, 7
    ''' becomes 20.03.07 and 200, 1, 0 becomes 200.01, because a zero part is omitted.
    ''' </summary>
    Private Sub CarregaGradeDados()
        Dim alignment_config As DataGridViewContentAlignment
        Dim lrstr As New ADODB.Recordset
        Dim lstrSql As String = ""

        lstrSql = "SELECT CONVERT(CONCAT(`id_pri`,IF(`id_seg`>0, CONCAT('.',LPAD(`id_seg`,2,'0')),''), IF(`id_ter`>0, CONCAT('.',LPAD(`id_ter`,2,'0')),'')) USING Latin1) `Código`, "
        lstrSql += "       `descr_class_comercial` `Descrição`, "
        lstrSql += "       `qtd_reclamacao_recebidas` `Recebidas`, "
        lstrSql += "       `qtd_reclamacao_concluidas` `Concluídas`, "
        lstrSql += "       `qtd_reclamacao_procedente` `Procedente`, "
        lstrSql += "       `qtd_reclamacao_improcedente` `Improcedente`, "
        lstrSql += "       `prazo_med_proced` `Média`, "
        lstrSql += "       `valor_der` `Der`, "
        lstrSql += "       `valor_fer` `Fer`, "
        lstrSql += "       `qtde_consumidores` `Qtd.U.C.` "
        lstrSql += "  FROM `tmp_reclamacao` "
        lstrSql += " ORDER BY `id` ASC"
        classMySQL.FillDataGrid(lstrSql, Me.dtgResultado)
        With Me.dtgResultado
            ' Columns size to their contents, and the frozen code column stays visible while
            ' scrolling sideways. The code is centred, the description left-aligned, and every
            ' number from the third column on right-aligned.
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells

            'trava a primeira coluna do codigo
            .Columns(0).Frozen = True

            For i As Integer = 0 To .ColumnCount - 1
                If i = 0 Then
                    alignment_config = DataGridViewContentAlignment.MiddleCenter
                Else
                    If i = 1 Then
                        alignment_config = DataGridViewContentAlignment.MiddleLeft
                    ElseIf i >= 2 Then
                        alignment_config = DataGridViewContentAlignment.MiddleRight
                    End If
                End If
                .Columns(i).DefaultCellStyle.Alignment = alignment_config
            Next
        End With

        'segunda aba
        lstrSql = "SELECT CONVERT(CONCAT(`id_pri`,IF(`id_seg`>0, CONCAT('.',LPAD(`id_seg`,2,'0')),''), IF(`id_ter`>0, CONCAT('.',LPAD(`id_ter`,2,'0')),'')) USING Latin1) `Código`, "
        lstrSql += "       `descr_class_comercial` `Descrição`, "
        lstrSql += "       `qtde_total` `Total`, "
        lstrSql += "       `qtde_dentro_prazo` `Dentro Prazo`, "
        lstrSql += "       `perc_dentro_prazo` `P.D.P.`, "
        lstrSql += "       `qtde_forado_prazo` `Fora Prazo`, "
        lstrSql += "       `perc_forado_prazo` `P.F.P.`, "
        lstrSql += "       `qtde_abertas` `Abertas` "
        lstrSql += "  FROM `tmp_estatistica` "
        lstrSql += " ORDER BY `id` ASC"
        ' The statistics tab uses the same code rebuild and alignment rules, showing the
        ' percentages that CalculaPercentualEstatistico filled in.
        classMySQL.FillDataGrid(lstrSql, Me.dtgEstatistica)
        With Me.dtgEstatistica
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells

            'trava a primeira coluna do codigo
            .Columns(0).Frozen = True

            For i As Integer = 0 To .ColumnCount - 1
                If i = 0 Then
                    alignment_config = DataGridViewContentAlignment.MiddleCenter
                Else
                    If i = 1 Then
                        alignment_config = DataGridViewContentAlignment.MiddleLeft
                    ElseIf i >= 2 Then
                        alignment_config = DataGridViewContentAlignment.MiddleRight
                    End If
                End If
                .Columns(i).DefaultCellStyle.Alignment = alignment_config
            Next
        End With


    End Sub
    ''' <summary>
    ''' Charts the sums of received, concluded, upheld and not-upheld counts per top-level code. The
    ''' eight categories are fixed in lvetDs, and each grouped id_pri is mapped to its slot, 10 to 0
    ''' through 200 to 7. Slots without data stay 0, so all eight categories appear on the X axis.
    ''' The chart is rebuilt only when the query returns rows.
    ''' </summary>
    Private Sub MontaGraficos()
        Dim lstrSql As String = ""
        Dim lvetDs(7) As String
        lvetDs(0) = "10"
        lvetDs(1) = "20"
        lvetDs(2) = "30"
        lvetDs(3) = "40"
        lvetDs(4) = "50"
        lvetDs(5) = "60"
        lvetDs(6) = "70"
        lvetDs(7) = "200"
        Dim lstrDs1040 As String = CStr(0)
        Dim lintIndice As Integer = 0
        Dim lvetQtdeReceb(7) As Long
        Dim lvetQtdeConc(7) As Long
        Dim lvetQtdeProc(7) As Long
        Dim lvetQtdeImpo(7) As Long
        Dim lrstr As New ADODB.Recordset
        Dim llng1040Base As Long

        lstrSql = "SELECT "
        lstrSql += "       `id_pri`, "
        lstrSql += "       SUM(`qtd_reclamacao_recebidas`) `qtdrec`, "
        lstrSql += "       SUM(`qtd_reclamacao_concluidas`) `qtdcon`, "
        lstrSql += "       SUM(`qtd_reclamacao_procedente`) `qtdpro`, "
        lstrSql += "       SUM(`qtd_reclamacao_improcedente`) `qtdimp` "
        lstrSql += "  FROM `tmp_reclamacao` "
        lstrSql += "GROUP BY `id_pri` "
        lstrSql += "ORDER BY `id_pri` ASC "
        If classMySQL.Consultar(lstrSql, lrstr) Then
            With lrstr
                If .State = ADODB.ObjectStateEnum.adStateOpen Then
                    If .RecordCount > 0 Then

                        ' Series are cleared and recreated on each run so that repeated processing
                        ' does not pile up duplicate series; indices 0 to 3 are used from here on.
                        With Me.chtGrafico
                            'limpando os dados
                            Me.chtGrafico.Series.Clear()
                            'adicionando series
                            With .Series
                                .Add("Recebidas")
                                .Add("Concluidas")
                                .Add("Procedentes")
                                .Add("Improcedentes")
                            End With
                            'setando o tipo das series
                            For lintIndice = 0 To 3
                                .Series(lintIndice).ChartType = DataVisualization.Charting.SeriesChartType.Column
                            Next
                            'formatacao
                            With .ChartAreas(0)
                                .BackColor = Color.Transparent

                                .Area3DStyle.LightStyle = DataVisualization.Charting.LightStyle.Simplistic

                                With .AxisY
                                    .Title = "Quantidades"
                                    .TitleFont = New System.Drawing.Font("Segoe UI", 8, FontStyle.Bold)
                                    .TitleForeColor = Color.Blue
                                    .MajorGrid.LineColor = Color.Gray
                                    .MajorGrid.LineDashStyle = DataVisualization.Charting.ChartDashStyle.Dot
                                End With

                                With .AxisX
                                    .Title = "Tipos de Atendimentos"
                                    .TitleFont = New System.Drawing.Font("Segoe UI", 8, FontStyle.Bold)
                                    .TitleForeColor = Color.Blue
                                    .MajorGrid.LineColor = Color.Gray
                                    .MajorGrid.LineDashStyle = DataVisualization.Charting.ChartDashStyle.Dot
                                End With
                            End With
                            'colocando a paleta do estilo chart
                            .Palette = DataVisualization.Charting.ChartColorPalette.Fire
                            'associando legenda, area e cor das series
                            For lintIndice = 0 To 3
                                .Series(lintIndice).Legend = Me.chtGrafico.Legends(0).Name
                                .Series(lintIndice).ChartArea = Me.chtGrafico.ChartAreas(0).Name
                                ' The nested IIf picks yellow, blue, green and red for series 0 to
                                ' 3, replacing the Fire palette colours for these series.
                                .Series(lintIndice).Color = IIf(lintIndice = 0, Color.Yellow, IIf(lintIndice = 1, Color.Blue, IIf(lintIndice = 2, Color.Green, Color.Red)))
                            Next
                        End With


                        Do Until .EOF
                            llng1040Base = IIf(IsDBNull(.Fields("id_pri").Value), 0, .Fields("id_pri").Value)

                            Select Case llng1040Base
                                Case 10
                                    lintIndice = 0
                                Case 20
                                    lintIndice = 1
                                Case 30
                                    lintIndice = 2
                                Case 40
                                    lintIndice = 3
                                Case 50
                                    lintIndice = 4
                                Case 60
                                    lintIndice = 5
                                Case 70
                                    lintIndice = 6
                                Case 200
                                    lintIndice = 7
                            End Select

                            lstrDs1040 = classPrincipal.GetValorCampoTabela("descricao", "classificacao_comercial", "id = " & Format(llng1040Base, "00") & " AND `id` NOT LIKE '%.%' ")

                            lvetQtdeReceb(lintIndice) = IIf(IsDBNull(.Fields("qtdrec").Value), 0, .Fields("qtdrec").Value)
                            lvetQtdeConc(lintIndice) = IIf(IsDBNull(.Fields("qtdcon").Value), 0, .Fields("qtdcon").Value)
                            lvetQtdeProc(lintIndice) = IIf(IsDBNull(.Fields("qtdpro").Value), 0, .Fields("qtdpro").Value)
                            lvetQtdeImpo(lintIndice) = IIf(IsDBNull(.Fields("qtdimp").Value), 0, .Fields("qtdimp").Value)

                            .MoveNext()
                        Loop

                        With Me.chtGrafico
                            ' Each series binds the eight labels to the eight values of its array;
                            ' the array is wrapped in a one-element IEnumerable array because
                            ' DataBindXY takes a list of Y value sets.
                            .Series(0).Points.DataBindXY(lvetDs, New System.Collections.IEnumerable() {lvetQtdeReceb})
                            .Series(1).Points.DataBindXY(lvetDs, New System.Collections.IEnumerable() {lvetQtdeConc})
                            .Series(2).Points.DataBindXY(lvetDs, New System.Collections.IEnumerable() {lvetQtdeProc})
                            .Series(3).Points.DataBindXY(lvetDs, New System.Collections.IEnumerable() {lvetQtdeImpo})

                            For lintIndice = 0 To 3
                                .Series(lintIndice).IsValueShownAsLabel = True
                                .Series(lintIndice).Font = New Font("Segoe UI", 8, FontStyle.Regular)
                            Next

                            .ChartAreas(0).Area3DStyle.Enable3D = False
                        End With
                    End If

                    .Close()
                End If
            End With
        End If

        lrstr = Nothing
    End Sub

    ''' <summary>
    ''' The list query depends on which flag filter is selected, so changing the selection reloads
    ''' the list.
    ''' </summary>
    Private Sub rbtFiltroAnexoI_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtFiltroAnexoI.CheckedChanged
        If Me.rbtFiltroAnexoI.Checked Then
            CarregaListaTiposAtendimento()
        End If
    End Sub

    ''' <summary>
    ''' Ouvidoria also rebuilds the tree view, which uses the same flag filter.
    ''' </summary>
    Private Sub rbtFiltroOuvidoria_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtFiltroOuvidoria.CheckedChanged
        If Me.rbtFiltroOuvidoria.Checked Then
            CarregaListaTiposAtendimento()
            CarregaListaTiposAtendimentoTVW()
        End If
    End Sub

    ''' <summary>
    ''' Enables the month picker used for the reference-month period.
    ''' </summary>
    Private Sub rbtPeriodoReferencia_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtPeriodoReferencia.CheckedChanged
        If Me.rbtPeriodoReferencia.Checked Then
            Me.dtpMesAno.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Enables both range pickers used for the custom period.
    ''' </summary>
    Private Sub rbtPeriodoPeriodoFaixa_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtPeriodoPeriodoFaixa.CheckedChanged
        If Me.rbtPeriodoPeriodoFaixa.Checked Then
            Me.dtpIni.Enabled = True
            Me.dtpFim.Enabled = True
        End If
    End Sub
    Private Sub tsbFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbFechar.Click
        Me.Close()
    End Sub

    Private Sub rbtFiltroAtendimentos_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtFiltroAtendimentos.CheckedChanged
        If Me.rbtFiltroAtendimentos.Checked Then
            CarregaListaTiposAtendimento()
        End If
    End Sub

    ''' <summary>
    ''' Vertical grid lines belong to the X axis.
    ''' </summary>
    Private Sub chkGraficaLinhaVertical_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkGraficoLinhaVertical.CheckedChanged
        Me.chtGrafico.ChartAreas(0).AxisX.MajorGrid.Enabled = Me.chkGraficoLinhaVertical.Checked
    End Sub

    ''' <summary>
    ''' Horizontal grid lines belong to the Y axis.
    ''' </summary>
    Private Sub chkGraficaLinhaHorizontal_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkGraficoLinhaHorizontal.CheckedChanged
        Me.chtGrafico.ChartAreas(0).AxisY.MajorGrid.Enabled = Me.chkGraficoLinhaHorizontal.Checked
    End Sub
    ''' <summary>
    ''' The wait form stays up while Imprimir loads and shows the report.
    ''' </summary>
    Private Sub tsbImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbImprimir.Click
        Dim fAguarde As frmAguarde = New frmAguarde()
        fAguarde.Show(Me)

        Call Imprimir()

        fAguarde.Close()
    End Sub
    Private Sub Imprimir()
        Dim lrptDoc As New ReportDocument
        Dim lfrmRelatorio As New frmRelatorio
        Dim lstrRptFile As String = ""
        Dim lstrSql As String = ""
        Dim lstrTitulo As String = "Reclamações"
        Dim lblnErro As Boolean = False
        Dim lrstr As New ADODB.Recordset
        Dim lteIni, lteFim As Date

        'determinando periodos
        If rbtPeriodoReferencia.Checked Then
            ' These bounds only appear in the title and header, formatted as dd/MM/yyyy, so the
            ' 00:00:01 start shows the same day Processar used.
            lteIni = New Date(dtpMesAno.Value.Year, dtpMesAno.Value.Month, 1, 0, 0, 1)
            lteFim = Convert.ToDateTime(Format(DateSerial(dtpMesAno.Value.Year, dtpMesAno.Value.Month + 1, 0), "yyyy-MM-dd") & " 23:59:59")
        ElseIf rbtPeriodoPeriodoFaixa.Checked Then
            lteIni = New Date(dtpIni.Value.Year, dtpIni.Value.Month, dtpIni.Value.Day, 0, 0, 1)
            lteFim = New Date(dtpFim.Value.Year, dtpFim.Value.Month, dtpFim.Value.Day, 23, 59, 59)
        End If

        If rbtFiltroAnexoI.Checked Then
            lstrTitulo = "Relatório de Reclamações "
            lstrRptFile = "relatorio_reclamacao.rpt"

            ' Code and description are merged into one text column, rebuilt as in
            ' CarregaGradeDados: 20, 3, 7 plus its description becomes 20.03.07 - description.
            lstrSql = "SELECT CONVERT(CONCAT(`id_pri`,IF(`id_seg`>0, CONCAT('.',LPAD(`id_seg`,2,'0')),''), IF(`id_ter`>0, CONCAT('.',LPAD(`id_ter`,2,'0')),''),' - ', `descr_class_comercial`) USING Latin1) `descr_class_comercial`, "
            lstrSql += "       `qtd_reclamacao_recebidas`, "
            lstrSql += "       `qtd_reclamacao_procedente`, "
            lstrSql += "       `prazo_med_proced`, "
            lstrSql += "       `qtd_reclamacao_improcedente`, "
            lstrSql += "       `valor_fer`, "
            lstrSql += "       `valor_der` "
            lstrSql += "  FROM `tmp_reclamacao` "
            lstrSql += " ORDER BY `id` ASC"
        ElseIf rbtFiltroOuvidoria.Checked Or Me.rbtFiltroAtendimentos.Checked Then
            lstrTitulo = "Relatório de " & IIf(Me.rbtFiltroOuvidoria.Checked, "Ouvidoria", "Atendimentos") & " "
            lstrRptFile = "relatorio_reclamacao_ouvidoria.rpt"
            lstrSql = "SELECT `id`, CONVERT(CONCAT(`id_pri`,IF(`id_seg`>0, CONCAT('.',LPAD(`id_seg`,2,'0')),''), IF(`id_ter`>0, CONCAT('.',LPAD(`id_ter`,2,'0')),''),' - ', `descr_class_comercial`) USING Latin1) `descr_class_comercial`, "
            lstrSql += "       `qtd_reclamacao_recebidas`, "
            lstrSql += "       `qtd_reclamacao_concluidas`, "
            lstrSql += "       `qtd_reclamacao_procedente`, "
            lstrSql += "       `qtd_reclamacao_improcedente`, "
            lstrSql += "       `prazo_med_proced`, "
            lstrSql += "       `tipologia`"
            lstrSql += "  FROM `tmp_reclamacao` "
            lstrSql += " ORDER BY `id` ASC"
        End If


        If classMySQL.Consultar(lstrSql, lrstr) Then
            With lrstr
                If .State = ADODB.ObjectStateEnum.adStateOpen Then
                    If .RecordCount > 0 Then
                        Try
                            ' lblnErro is set True only after the file has loaded, so the block
                            ' below runs only then; a file that cannot be loaded shows a message
                            ' and no report is displayed.
                            lrptDoc.Load(My.Application.Info.DirectoryPath & "\rel\" & lstrRptFile)
                            lblnErro = True
                        Catch ex As Exception
                            MsgBox("Não foi possível localizar o arquivo " & lstrRptFile & "!", MsgBoxStyle.Critical, classPrincipal.strTituloMensagem)
                            lblnErro = False
                        End Try

                        If lblnErro Then
                            With lrptDoc
                                ' The open ADO recordset is given to the report as its data
                                ' source.
                                .SetDataSource(lrstr)

                                lfrmRelatorio.Text = "Relatório de " & lstrTitulo & " - Período: " & Format(lteIni, "dd/MM/yyyy") & " até " & Format(lteFim, "dd/MM/yyyy")

                                'cabecalho
                                .Subreports("cab_retrato.rpt").SetDataSource(classPrincipal.GetCabecalhoRelatorio(lstrTitulo, "Período: " & Format(lteIni, "dd/MM/yyyy") & " até " & Format(lteFim, "dd/MM/yyyy"), ""))
                            End With

                            ' The viewer form receives the loaded document and is shown as owned
                            ' by this form.
                            lfrmRelatorio.cryRpt = lrptDoc
                            lfrmRelatorio.Show(Me)
                        End If
                    Else
                        ' No rows means the temporary table holds nothing from processing, so
                        ' there is nothing to print.
                        MsgBox("Sem registros para imprimir!", MsgBoxStyle.Exclamation, classPrincipal.strTituloMensagem)
                    End If

                    .Close()
                End If
            End With
        Else
            MsgBox("Erro ao consultar!", MsgBoxStyle.Critical, classPrincipal.strTituloMensagem)
        End If

        lrstr = Nothing
        lrptDoc = Nothing
        lfrmRelatorio = Nothing
    End Sub
End Class
