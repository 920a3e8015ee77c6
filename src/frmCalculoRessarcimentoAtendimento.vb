' Finds the service orders concluded in the chosen month that took longer than their deadline,
' computes a compensation amount for each one, lists them, and posts the checked ones as charges.
' Imprimir clears the list and calls GravaQuantidadesProtocolo once per deadline rule. Each call
' queries one commercial class, picks start and end dates according to the article, measures the
' time taken in the rule's unit and appends a row when a compensation results. btProcessar_Click
' reads the class code, unid_id and group back from subitems 12 to 14, so the subitem order in
' GravaQuantidadesProtocolo and the indices in btProcessar_Click must change together. It writes
' each checked row to the convenios table in the database named by strBD_FatWin and to the local
' convenios_taxas_diversos table.
Imports Modulos

Public Class frmCalculoRessarcimentoAtendimento

    Private Sub btFechar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub btPesquisar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btPesquisar.Click
        ' Searching rebuilds the whole result list for the month currently in dtpMesAno.
        Imprimir()
    End Sub

    Private Sub Imprimir()
        Dim strQuery As String = ""
        Dim dtInicio As Date = New Date(dtpMesAno.Value.Year, dtpMesAno.Value.Month, 1, 0, 0, 0)
        Dim dtFim As Date = Convert.ToDateTime(Format(DateSerial(dtpMesAno.Value.Year, dtpMesAno.Value.Month + 1, 0), "yyyy-MM-dd") & " 23:59:59")

        ' The wait form is shown modeless with this form as owner, so the calculation runs on the
        ' UI thread while it is visible. It is closed at the end of Imprimir.
        Dim frm As New Apoio.UI.frmAguarde("Aguarde! Calculando ressarcimentos...")
        frm.Show(Me)

        ' Cleared first so each search replaces earlier results instead of appending to them. Rows
        ' then accumulate in the order of the calls below.
        lvResultado.Items.Clear()

        ' Arguments are the class code, description, article, display text, unit code (DU, DC or
        ' HS), numeric limit, and optionally ti (U or R) and group. The article and the numeric
        ' limit also change the query and the date rules inside GravaQuantidadesProtocolo, so they
        ' are not display-only.
        GravaQuantidadesProtocolo("30.01.01", "Prazo máximo de vistoria de unidade consumidora, localizada em área urbana.", "art. 30", "3 dias úteis", "DU", "3", "U")
        GravaQuantidadesProtocolo("30.01.01", "Prazo máximo de vistoria de unidade consumidora, localizada em área rural.", "art. 30", "5 dias úteis", "DU", "5", "R")

        ' The 30.01 rules pass a group, which adds the group filter and the non-null id_uc filter.
        ' They also take their start time from GetDataConclusaoVistoria instead of os.data.
        GravaQuantidadesProtocolo("30.01", "Prazo máximo de ligação de unidade consumidora do grupo B, localizada em área urbana, a partir da data da aprovação das instalações.", "art. 31", "2 dias úteis", "DU", "2", "U", "B")
        GravaQuantidadesProtocolo("30.01", "Prazo máximo de ligação de unidade consumidora do grupo B, localizada em área rural, a partir da data da aprovação das instalações.", "art. 31", "5 dias úteis", "DU", "5", "R", "B")
        GravaQuantidadesProtocolo("30.01", "Prazo máximo de ligação de unidade consumidora do grupo A, a partir da data da aprovação das instalações.", "art. 31", "7 dias úteis", "DU", "7", "", "A")

        GravaQuantidadesProtocolo("30.10", "Prazo máximo para substituição do medidor e demais equipamentos de medição após a data de constatação da deficiência, com exceção para os casos previstos no art. 72.", "art. 115", "30 dias", "DC", "30")

        GravaQuantidadesProtocolo("30.07", "Prazo máximo para o atendimento de solicitações de aferição dos medidores e demais equipamentos de medição.", "art. 137", "30 dias", "DC", "30")

        GravaQuantidadesProtocolo("30.02.01", "Prazo máximo de atendimento a pedidos de religação para unidade consumidora localizada em área urbana, quando cessado o motivo da suspensão.", "art. 176", "24 horas", "HS", "24", "U")
        GravaQuantidadesProtocolo("30.02.01", "Prazo máximo de atendimento a pedidos de religação para unidade consumidora localizada em área rural, quando cessado o motivo da suspensão.", "art. 176", "48 horas", "HS", "48", "R")

        GravaQuantidadesProtocolo("30.02.02", "Prazo máximo de atendimento a pedidos de religação de urgência em área urbana, quando cessado o motivo da suspensão.", "art. 176", "4 horas", "HS", "4", "U")
        GravaQuantidadesProtocolo("30.02.02", "Prazo máximo de atendimento a pedidos de religação de urgência em área rural, quando cessado o motivo da suspensão.", "art. 176", "8 horas", "HS", "8", "R")

        ' These two art. 197 calls are told apart only by pPrazo "5" versus "15".
        ' GravaQuantidadesProtocolo uses that text to choose orders without or with
        ' data_agendamento, so changing either string changes which orders are selected.
        GravaQuantidadesProtocolo("20", "Prazo máximo para solução de reclamação do consumidor, observando-se as condições específicas e os prazos de execução de cada situação, sempre que previstos em normas e regulamentos editados pelo Poder Concedente e pela ANEEL, com exceção das reclamações que implicarem realização de visita técnica ao consumidor ou avaliação referente à danos não elétricos reclamados.", "art. 197", "5 dias úteis", "DU", "5")
        GravaQuantidadesProtocolo("20", "Prazo máximo para solução de reclamação, nas situações onde seja necessária a realização de visita técnica ao consumidor.", "art. 197", "15 dias", "DC", "15")

        ' For the four 20.08 rules, Prazo stays at the value passed here instead of os.prazo. The
        ' article selects the start/end date logic (206, 207, 208).
        GravaQuantidadesProtocolo("20.08", "Prazo máximo para verificação de equipamento em processo de ressarcimento de dano elétrico.", "art. 206", "10 dias", "DC", "10")
        GravaQuantidadesProtocolo("20.08", "Prazo máximo para verificação de equipamento utilizado no acondicionamento de alimentos perecíveis ou de medicamentos em processo de ressarcimento de dano elétrico.", "art. 206", "1 dia útil", "DU", "1")
        GravaQuantidadesProtocolo("20.08", "Prazo máximo para informar ao consumidor o resultado da solicitação de ressarcimento por meio de documento padronizado e do meio de comunicação escolhido, contados a partir da data da verificação ou, na falta desta, a partir da data da solicitação de ressarcimento.", "art. 207", "15 dias", "DC", "15")
        GravaQuantidadesProtocolo("20.08", "Prazo máximo para efetuar o ressarcimento por meio do pagamento em moeda corrente, conserto ou substituição do equipamento danificado, contados do vencimento do prazo disposto no art. 207 ou da resposta, o que ocorrer primeiro.", "art. 208", "20 dias", "DC", "20")

        ' A width of -1 makes WinForms size the column to its longest item. Only columns 0 to 6
        ' are resized, and the others keep their designer widths.
        For i As Integer = 0 To lvResultado.Columns.Count - 1
            Select Case i
                Case 0, 1, 2, 3, 4, 5, 6
                    Me.lvResultado.Columns(i).Width = -1
            End Select
        Next

        ' Posting is allowed only when at least one late order was listed.
        If lvResultado.Items.Count = 0 Then
            btProcessar.Enabled = False
        Else
            btProcessar.Enabled = True
        End If

        frm.Close()
    End Sub

    ''' <summary>
    ''' Runs one deadline rule. It queries non-cancelled orders of the class concluded within the
    ''' selected month, derives start and end times per row and converts the gap to the unit in
    ''' pTipoPadrao. For orders on an existing UC, it looks up the UC to get a base value from
    ''' CalcCM and a compensation when the time taken exceeds Prazo. Only rows with a positive
    ''' compensation are added to lvResultado.
    ''' </summary>
    Private Sub GravaQuantidadesProtocolo(ByVal pClassComercial As String, _
                                          ByVal pDescricao As String, _
                                          ByVal pArtigo As String, _
                                          ByVal pPadrao As String, _
                                          ByVal pTipoPadrao As String, _
                                          Optional ByVal pPrazo As String = "0", _
                                          Optional ByVal pTi As String = "", _
                                          Optional ByVal pGrupo As String = "")

        Dim rc As New ADODB.Recordset
        Dim Query As String = ""
        Dim dt_Execucao As Date = Nothing
        Dim dt_Conclusao As Date = Nothing
        Dim dt_Encaminhamento As Date = Nothing
        Dim dt_Entrega As Date = Nothing
        Dim dt_Laudo As Date = Nothing
        Dim dt_Ressarcimento As Date = Nothing
        Dim Gasto As Double
        ' Implicit conversion from the text limit. For a non-20.08 class, this is only the
        ' fallback used when a row's os.prazo is 0.
        Dim Prazo As Double = pPrazo
        Dim ValorUC As Double = 0
        Dim ValorRessarcimento As Double = 0
        Dim perecivel As Boolean = False
        Dim UnidIdFatwin As Integer
        Dim QuantidadeOSAtraso As Integer
        Dim Percentual As Double = 0

        Dim dtInicio As Date = New Date(dtpMesAno.Value.Year, dtpMesAno.Value.Month, 1, 0, 0, 0)
        ' DateSerial with day 0 of the next month rolls back to the last day of the selected
        ' month. For a 30-day month this gives day 30 at 23:59:59, so the inclusive BETWEEN below
        ' covers the whole last day.
        Dim dtFim As Date = Convert.ToDateTime(Format(DateSerial(dtpMesAno.Value.Year, dtpMesAno.Value.Month + 1, 0), "yyyy-MM-dd") & " 23:59:59")
        Dim EUS As Double = 0
        Dim EUSD As Integer = 0
        Dim Media As Double

        ' The LEFT JOINs match on protocol and sub-protocol and can return several rows for one
        ' order when a joined table has several matches. DISTINCT only merges rows identical in
        ' every selected column.
        Query = "SELECT DISTINCT `os`.`id`, `os`.`id_sub`, `os`.`data`, `os`.`data_conclusao`, `os`.`uc_nova_ligacao`, `os`.`id_uc`, IF(NOT ISNULL(`os`.`id_uc`) AND NOT `uc_nova_ligacao`, (SELECT `grupo` FROM `uc` WHERE `uc`.`id` = `os`.`id_uc`), '') AS `grupo`, `os`.`prazo`, `re`.`data_encaminhamento`,  " & _
                "`re`.`data_entrega`, `lde`.`data` AS `data_laudo`, `lde`.`data_ressarcimento`, `re`.`perecivel`, `ctd`.`valor`, `os`.`descr_class_comercial`, `os`.`ti`, `os`.`nome`, `os`.`id`, `os`.`id_sub`, `cc`.`prazo_urbano`, `cc`.`prazo_rural`,zlc "
        Query &= "FROM `os` "
        Query &= "LEFT JOIN uc ON (os.id_uc = uc.id) "
        Query &= "LEFT JOIN `reclamacao_equipamento` AS `re` ON (`os`.`id` = `re`.`protocolo` AND `os`.`id_sub` = `re`.`sub_protocolo`) "
        Query &= "LEFT JOIN `laudo_dano_eletrico` AS `lde` ON (`os`.`id` = `lde`.`protocolo` AND `os`.`id_sub` = `lde`.`sub_protocolo`) "
        Query &= "LEFT JOIN `convenios_taxas_diversos` AS `ctd` ON (`os`.`id` = `ctd`.`protocolo` AND `os`.`id_sub` = `ctd`.`sub_protocolo`) "
        Query &= "LEFT JOIN `classificacao_comercial` AS `cc`  ON (`os`.`id_class_comercial` = `cc`.`id`) "

        ' For art. 197, LEFT(...,2) = '20' matches every class starting with 20. That includes
        ' '200.01', which is why it is excluded explicitly alongside 20.06 and 20.08.
        If pArtigo = "art. 197" Then
            Query &= "WHERE LEFT(`os`.`id_class_comercial`, 2) = '" & pClassComercial & "' "
            Query &= "AND `os`.`id_class_comercial` NOT IN ('20.06', '20.08', '200.01') "
        Else
            Query &= "WHERE `os`.`id_class_comercial` = '" & pClassComercial & "' "
        End If

        Query &= "AND `os`.`id_class_comercial` <> '20.06' "

        ' Class 20.08 is excluded for every rule except the three 20.08 articles, which query it
        ' by exact match.
        If pArtigo <> "art. 206" And pArtigo <> "art. 207" And pArtigo <> "art. 208" Then
            Query &= "AND `os`.`id_class_comercial` <> '20.08' "
        End If

        Query &= "AND `os`.`id_class_comercial` <> '200.01' "

        Query &= "AND `os`.`data_conclusao` BETWEEN '" & Format(dtInicio, "yyyy-MM-dd HH:mm:ss") & "' AND '" & Format(dtFim, "yyyy-MM-dd HH:mm:ss") & "' "

        If pTi <> "" Then
            Query &= "AND `os`.`ti` = '" & pTi & "' "
        End If

        If pGrupo <> "" Then
            ' Repeats the grupo expression from the SELECT so the filter applies to the same
            ' computed value. The IS NOT NULL condition drops orders without a UC, whose grupo
            ' would be ''.
            Query &= "AND IF(NOT ISNULL(`os`.`id_uc`) AND NOT `uc_nova_ligacao`, (SELECT `grupo` FROM `uc` WHERE `uc`.`id` = `os`.`id_uc`), '') = '" & pGrupo & "' "
            Query &= "AND `os`.`id_uc` IS NOT NULL "
        End If

        If pClassComercial = "30.01" Then
            Query &= "AND `os`.`data_reprovacao` IS NULL "
        End If

        Query &= "AND `os`.`data_cancelamento` IS NULL "

        If pClassComercial = "20" Then
            If pArtigo = "art. 197" And pPrazo = "5" Then
                Query &= "AND `os`.`data_agendamento` IS NULL "
            ElseIf pArtigo = "art. 197" And pPrazo = "15" Then
                Query &= "AND `os`.`data_agendamento` IS NOT NULL "
            End If
        End If

        If pClassComercial = "30.02.02" Then
            ' When id_uc is NULL, the subquery yields NULL and NULL <> 'A' is not true, so urgent
            ' reconnections without a UC are also excluded.
            Query &= "AND (SELECT `grupo` FROM `uc` WHERE `uc`.`id` = `os`.`id_uc`) <> 'A' "
        End If

        ' Fixes the list order within a rule by order id and sub-order.
        Query &= "ORDER BY `os`.`id`, `os`.`id_sub` "

        If Consultar(Query, rc, True, True) Then

            If rc.RecordCount > 0 Then
                While Not rc.EOF
                    ' The dates are reset per row so values from a previous order never leak into
                    ' this one. dt_Execucao is not reset because the next branch always assigns
                    ' it.
                    dt_Conclusao = Nothing
                    dt_Encaminhamento = Nothing
                    dt_Entrega = Nothing
                    dt_Laudo = Nothing
                    dt_Ressarcimento = Nothing

                    ' Prazo is overwritten per row except for 20.08, where it keeps pPrazo. The
                    ' 206 tests below rely on that fixed 10 or 1.
                    If pClassComercial <> "20.08" Then Prazo = rc.Fields("prazo").Value
                    If Prazo = 0 Then Prazo = pPrazo

                    If pClassComercial = "30.01" Then
                        dt_Execucao = GetDataConclusaoVistoria(rc.Fields("id").Value, rc.Fields("id_sub").Value, rc.Fields("id_uc").Value)
                    Else
                        dt_Execucao = ValidarCampo(rc.Fields("data"), "")
                    End If

                    perecivel = ValidarCampo(rc.Fields("perecivel"), "")
                    ' For 20.08 the end date is not taken from data_conclusao here. A 20.08 row
                    ' with no end date set by the article rules below keeps dt_Conclusao at
                    ' Nothing and is skipped.
                    If pClassComercial <> "20.08" Then dt_Conclusao = ValidarCampo(rc.Fields("data_conclusao"), "")
                    If Not IsDBNull(rc.Fields("data_encaminhamento").Value) Then dt_Encaminhamento = ValidarCampo(rc.Fields("data_encaminhamento"), "")
                    If Not IsDBNull(rc.Fields("data_entrega").Value) Then dt_Entrega = ValidarCampo(rc.Fields("data_entrega"), "")
                    If Not IsDBNull(rc.Fields("data_laudo").Value) Then dt_Laudo = ValidarCampo(rc.Fields("data_laudo"), "")
                    If Not IsDBNull(rc.Fields("data_ressarcimento").Value) Then dt_Ressarcimento = ValidarCampo(rc.Fields("data_ressarcimento"), "")

                    '#Regras 206, 207 e 208

                    If pArtigo = "art. 206" And Not dt_Encaminhamento = Nothing Then
                        If Prazo = 10 And Not perecivel Then dt_Conclusao = dt_Encaminhamento
                        If Prazo = 1 And perecivel Then dt_Conclusao = dt_Encaminhamento
                    End If

                    ' Art. 207 starts at the delivery date when present, otherwise os.data. It
                    ' ends at the report date, or at data_conclusao when there is no report.
                    If pArtigo = "art. 207" And Not dt_Laudo = Nothing Then
                        If Not dt_Entrega = Nothing Then dt_Execucao = dt_Entrega
                        dt_Conclusao = dt_Laudo
                    ElseIf pArtigo = "art. 207" And dt_Laudo = Nothing Then
                        If Not dt_Entrega = Nothing Then dt_Execucao = dt_Entrega
                        dt_Conclusao = ValidarCampo(rc.Fields("data_conclusao"), "")
                    End If

                    ' Art. 208 needs a compensation date, or the row is skipped. DateValue drops
                    ' the time part, so the count starts at the report day's midnight.
                    If pArtigo = "art. 208" And Not dt_Ressarcimento = Nothing Then
                        If Not dt_Laudo = Nothing Then dt_Execucao = DateValue(dt_Laudo)
                        dt_Conclusao = dt_Ressarcimento
                    End If

                    ' Rows without an end date contribute nothing, not even to EUS.
                    If Not dt_Conclusao = Nothing Then
                        Gasto = GetQuantidadeHorasOuDias(dt_Execucao, dt_Conclusao, pTipoPadrao)

                        ValorUC = 0
                        Percentual = 0
                        UnidIdFatwin = 0

                        ' Orders flagged as a new connection skip the UC lookup. Their Percentual
                        ' stays 0, so they never reach the list.
                        If Not rc.Fields("uc_nova_ligacao").Value Then

                            Dim rcUC As New ADODB.Recordset
                            Dim QueryUC As String = ""

                            QueryUC = ""
                            QueryUC &= "SELECT `zlc`, `grupo`, `unid_id_fatwin` "
                            QueryUC &= "FROM `uc` "
                            QueryUC &= "WHERE `id` = " & rc.Fields("id_uc").Value & " "

                            If Consultar(QueryUC, rcUC, True, True) Then

                                If rcUC.RecordCount > 0 Then
                                    If IsDBNull(rcUC.Fields("unid_id_fatwin").Value) Then
                                        UnidIdFatwin = 0
                                    Else
                                        ' btProcessar later uses this as the FatWin unid_id.
                                        UnidIdFatwin = rcUC.Fields("unid_id_fatwin").Value
                                    End If

                                    ' zlc is split into its first 3 characters, characters 4 to 5
                                    ' and its last 6 characters. The month of data_conclusao,
                                    ' formatted as MMyyyy, is passed with the UC group to CalcCM
                                    ' for the base value.
                                    ValorUC = CalcCM(Format(ValidarCampo(rc.Fields("data_conclusao"), ""), "MMyyyy"), Strings.Left(ValidarCampo(rcUC.Fields("zlc"), ""), 3), Mid(ValidarCampo(rcUC.Fields("zlc"), ""), 4, 2), Strings.Right(ValidarCampo(rcUC.Fields("zlc"), ""), 6), ValidarCampo(rcUC.Fields("grupo"), ""), 1, 6, 12, 1, 0, 0)

                                    If Prazo < Gasto Then
                                        QuantidadeOSAtraso += 1
                                        ' Example: ValorUC 100, Prazo 3, Gasto 6 gives (100 / 730)
                                        ' * (6 / 3) * 100 ≈ 27.40. The cap is ValorUC * 10 = 1000,
                                        ' so the result stands. This figure is what
                                        ' btProcessar_Click later posts as valor.
                                        Percentual = ((ValorUC / 730) * (IIf(Gasto = 0, 1, Gasto) / Prazo)) * 100
                                        If Percentual > ValorUC * 10 Then Percentual = ValorUC * 10

                                        ValorRessarcimento += Percentual
                                    End If

                                End If
                                rcUC.Close()

                            End If

                        End If

                        ' EUS and EUSD count every row with an end date, late or not, whether or
                        ' not a UC was found.
                        EUS += Gasto
                        EUSD += 1

                        If Percentual > 0 Then

                            ' The item text is id_uc. The image index is 0 when Prazo - Gasto is
                            ' above -1 (e.g. Prazo 3, Gasto 3.5) and 1 from a full unit late
                            ' onward.
                            lvResultado.Items.Add(rc.Fields("id_uc").Value.ToString, IIf((Prazo - Gasto) > -1, 0, 1))
                            lvResultado.Items(lvResultado.Items.Count - 1).SubItems.Add(rc.Fields("nome").Value.ToString)
                            lvResultado.Items(lvResultado.Items.Count - 1).SubItems.Add(rc.Fields("id").Value)
                            lvResultado.Items(lvResultado.Items.Count - 1).SubItems.Add(pClassComercial)
                            lvResultado.Items(lvResultado.Items.Count - 1).SubItems.Add(rc.Fields("descr_class_comercial").Value.ToString)
                            lvResultado.Items(lvResultado.Items.Count - 1).SubItems.Add(Format(dt_Execucao, "dd/MM/yyyy") & ", às " & Format(dt_Execucao, "HH:mm") & "hs")
                            lvResultado.Items(lvResultado.Items.Count - 1).SubItems.Add(Format(dt_Conclusao, "dd/MM/yyyy") & ", às " & Format(dt_Conclusao, "HH:mm") & "hs")
                            lvResultado.Items(lvResultado.Items.Count - 1).SubItems.Add(Prazo & " " & IIf(pTipoPadrao = "HS", "horas", IIf(pTipoPadrao = "DU", "dias úteis", "dias corridos")))
                            lvResultado.Items(lvResultado.Items.Count - 1).SubItems.Add(Gasto & " " & IIf(pTipoPadrao = "HS", "horas", IIf(pTipoPadrao = "DU", "dias úteis", "dias corridos")))
                            lvResultado.Items(lvResultado.Items.Count - 1).SubItems.Add(Prazo - Gasto & " " & IIf(pTipoPadrao = "HS", "horas", IIf(pTipoPadrao = "DU", "dias úteis", "dias corridos")))
                            ' Columns 10 and 11 hold "Standard"-formatted text. btProcessar_Click
                            ' passes column 11 back through SetDoubleMySql.
                            lvResultado.Items(lvResultado.Items.Count - 1).SubItems.Add(Format(ValorUC, "Standard"))
                            lvResultado.Items(lvResultado.Items.Count - 1).SubItems.Add(Format(Percentual, "Standard"))
                            ' Count is read after the add, so the 1st, 3rd, … rows are white and
                            ' the others light grey.
                            lvResultado.Items(lvResultado.Items.Count - 1).BackColor = IIf(lvResultado.Items.Count Mod 2 = 1, Color.White, Color.FromArgb(240, 240, 240))
                            ' Subitems 12 to 14 (class code, unid_id, group) are read back by
                            ' index in btProcessar_Click.
                            lvResultado.Items(lvResultado.Items.Count - 1).SubItems.Add(pClassComercial)
                            lvResultado.Items(lvResultado.Items.Count - 1).SubItems.Add(UnidIdFatwin)
                            lvResultado.Items(lvResultado.Items.Count - 1).SubItems.Add(rc.Fields("grupo").Value)
                        End If
                    End If

                    rc.MoveNext()
                End While

                If EUS > 0 Then
                    ' Media is the mean time taken over the rows with an end date. For example,
                    ' EUS 12 over EUSD 4 gives 3.
                    Media = EUS / EUSD
                End If
            End If
            rc.Close()
        End If
    End Sub

    Private Function TextoSql(ByVal valor As Object) As String
        ' Backslashes are doubled and single quotes doubled so the text can sit inside a
        ' single-quoted MySQL literal. Example: O'Brien becomes O''Brien, and a\b becomes a\\b.
        Return Convert.ToString(valor).Replace("\", "\\").Replace("'", "''")
    End Function

    Private Sub btProcessar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btProcessar.Click
        ' Posting needs at least one checked row and an explicit Yes.
        If lvResultado.CheckedItems.Count = 0 Then
            MsgBox("É necessário selecionar pelo menos uma OS!", MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf MsgBox("Tem certeza de que deseja lançar o valor do ressarcimento para as OSs selecionadas?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then
            Exit Sub
        Else
            Dim Query As String = ""

            Dim rc As New ADODB.Recordset

            Dim frm As New Apoio.UI.frmAguarde("Aguarde! Lançando ressarcimentos...")
            frm.Show(Me)

            Dim dtInicio As Date = DateSerial(dtpMesAno.Value.Year, dtpMesAno.Value.Month, 1)
            ' Date-only month bounds. For a 31-day month, the first day plus one month minus one
            ' day gives day 31.
            Dim dtFim As Date = dtInicio.AddMonths(1).AddDays(-1)
            For Each item As ListViewItem In lvResultado.CheckedItems
                Query = ""
                Query &= "SELECT `cons_id`, `zona`, `livro`, `conta` "
                Query &= "FROM `" & strBD_FatWin & "`.`unidade_consumidora` "
                ' The external UC is matched on the unid_id and group stored in subitems 13 and
                ' 14.
                Query &= "WHERE `unid_id` = " & item.SubItems(13).Text & " "
                Query &= "AND `grupo` = '" & TextoSql(item.SubItems(14).Text) & "' "

                If Consultar(Query, rc, True, True) Then
                    ' The external charge is written only when exactly one UC matches. With zero
                    ' or several matches, nothing is inserted there and no message is shown.
                    If rc.RecordCount = 1 Then
                        Query = "INSERT INTO `" & strBD_FatWin & "`.`convenios` SET "
                        Query &= "`zona` = '" & TextoSql(rc.Fields("zona").Value.ToString) & "', "
                        Query &= "`livro` = '" & TextoSql(rc.Fields("livro").Value.ToString) & "', "
                        Query &= "`conta` = '" & TextoSql(rc.Fields("conta").Value.ToString) & "', "
                        Query &= "`cons_id` = " & rc.Fields("cons_id").Value & ", "
                        Query &= "`unid_id` = " & item.SubItems(13).Text & ", "
                        Query &= "`convenio` = '9070000041', "
                        ' The amount is the capped compensation from subitem 11, not the UC base
                        ' value in subitem 10.
                        Query &= "`valor` = " & SetDoubleMySql(item.SubItems(11).Text) & ", "
                        Query &= "`dt_ini` = '" & Format(dtInicio, "yyyy-MM-dd") & "', "
                        Query &= "`dt_fim` = '" & Format(dtFim, "yyyy-MM-dd") & "', "
                        Query &= "`ref` = '" & Format(dtpMesAno.Value, "MM/yyyy") & "', "
                        Query &= "`sit` = 'Novo' "

                        If Not Executar(Query, True, True, 0) Then
                            MsgBox("Ocorreu um erro ao gravar o ressarcimento da UC """ & item.SubItems(0).Text & """ no banco de dados do FatWin!", MsgBoxStyle.Exclamation)
                        End If
                    End If
                    rc.Close()

                Else
                    MsgBox("Ocorreu um erro ao consultar os dados da UC """ & item.SubItems(0).Text & """ no banco de dados do FatWin!", MsgBoxStyle.Exclamation)
                End If


                ' This local insert runs for every checked row, whatever happened with the
                ' external lookup and insert above. Any failure is only reported by message box.
                Query = "INSERT INTO `convenios_taxas_diversos` SET "
                ' "NULL" is passed as the fallback. If it is returned, it goes into the statement
                ' unquoted and becomes SQL NULL.
                Query &= "`id_consumidor` = " & GetValorCampoTabela("id_consumidor", "uc", "id = " & item.SubItems(0).Text, "NULL", True) & ", "
                Query &= "`id_uc` = " & item.SubItems(0).Text & ", "
                Query &= "`id_codigo` = 9070000041, "
                ' The description is read from the codigo table for the same code used as
                ' id_codigo and as convenio in the external insert.
                Query &= "`descricao` = '" & TextoSql(GetValorCampoTabela("`descricao`", "`codigo`", "`id` = 9070000041", "<DESCRIÇÃO NÃO LOCALIZADA>", True)) & "', "
                Query &= "`referencia` = '" & Format(dtpMesAno.Value, "MM/yyyy") & "', "
                Query &= "`valor` = " & SetDoubleMySql(item.SubItems(11).Text) & ", "
                Query &= "`data_inicio` = '" & Format(dtInicio, "yyyy-MM-dd") & "', "
                Query &= "`data_termino` = '" & Format(dtFim, "yyyy-MM-dd") & "', "
                Query &= "`data_pagamento` = NULL, "
                Query &= "`id_usuario` = " & usuario.id & ", "
                Query &= "`data_hora_usuario` = CURRENT_TIMESTAMP(), "
                Query &= "`situacao` = '', "
                Query &= "`id_class_comercial`='" & TextoSql(item.SubItems(12).Text) & "'"

                If Not Executar(Query, True, True, 0) Then
                    MsgBox("Ocorreu um erro ao gravar o ressarcimento da UC """ & item.SubItems(0).Text & """!", MsgBoxStyle.Exclamation)
                End If
            Next

            frm.Close()
            MsgBox("Concluído!", MsgBoxStyle.Information)
            ' Rows stay listed but are unchecked, so posting again requires selecting them again.
            unCheckAllListViewItens(lvResultado)
        End If
    End Sub

    Private Sub llMarcarTodas_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llMarcarTodas.LinkClicked
        Call checkAllListViewItens(lvResultado)
    End Sub

    Private Sub llMarcarNenhuma_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llMarcarNenhuma.LinkClicked
        Call unCheckAllListViewItens(lvResultado)
    End Sub


    Private Sub frmCalculoRessarcimentoAtendimento_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The default month comes from GetDataHoraMySQL instead of the local clock.
        dtpMesAno.Value = GetDataHoraMySQL()
    End Sub
End Class
