Imports Modulos.classPrincipal
Imports Modulos.classMySQL
Partial Public Class frmOrdemServico
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds one SQL text from the search box, the Consumidor/Reclamante menu checks, the status
    ''' list, the date range and the checked category menus, then loads it into dtgResultado. The
    ''' query is two SELECTs joined by UNION ALL: rows with uc_nova_ligacao=0 joined to uc, and rows
    ''' with uc_nova_ligacao=1 joined to uc_nova_ligacao. Both halves must keep the same columns in
    ''' the same order, and the same filtro text is appended to each.
    ''' </summary>
    Public Sub Pesquisar()
        Dim criterio As String = txtCriterios.Text
        Dim f As New Apoio.UI.frmAguarde
        f.Show(Me)

        criterio = SetStringMySql(criterio, False)
        ' Each space-separated word becomes a term: every term must match at least one filter
        ' column (AND between terms, OR between columns), so "maria centro" needs both words
        ' somewhere in the row. An empty box or a doubled space yields an empty term, whose LIKE
        ' '%%' matches any non-null column.
        Dim crit() As String = Split(criterio, " ")

        Dim filtro As String = ""
        Dim sql As String = "SELECT os.img_prazo as `P`,os.`img_agendamento` as `A`, os.`img_reprovacao` as `R`, os.`img_projeto` as `J`, os.`img_veiculo` as `V`, os.`img_atend_liberado` as `O`, os.sequencia_os as `Seq.`, os.id AS `Protocolo`,os.`id_sub` as `S`,"
        sql &= " os.data AS `Data/Hora`, os.id_consumidor AS `Cód Cons.`, os.id_uc AS `Cód UC`, CONCAT(LEFT(uc.zlc, 3), '.', MID(uc.zlc, 4, 2), '.', RIGHT(uc.zlc, 6)) AS `ZLC`,os.nome as `Nome`,"
        sql &= " os.id_class_comercial AS `Cód Class. Comer.`, (SELECT descricao FROM classificacao_comercial WHERE id=os.id_class_comercial) AS `Descrição Sol. Serviço`,"
        sql &= " os.ti AS `TI`,os.solicitante AS `Solicitante`, os.descricao_motivo AS `Motivo`, os.prazo AS `Prazo`, IF(`os`.`unidade` IS NULL, 'dias', `os`.`unidade`) AS `Unidade`, "
        sql &= " os.`data_agendamento` as `Data Agendamento`,os.`data_conclusao` as `Data Conclusão`,os.`data_reprovacao` as `Data Reprovação`,os.`data_cancelamento` as `Data Cancelamento`, "
        sql &= " os.`data_projeto` as `Data Projeto`, os.data_atend_alocacao as `Data Alocação`, os.data_atend_fim as `Data Final Atend`, os.data_atend_liberado_inicio as `Data Lib Operação`, "
        sql &= " u.nome AS `Usuário` ,os.data_hora_usuario AS `Usuário Data/Hora`, NULL AS `Doação`"
        sql &= " FROM os "
        sql &= " LEFT OUTER JOIN uc ON (os.id_uc = uc.id AND os.uc_nova_ligacao=0)"
        sql &= " LEFT OUTER JOIN `nss`.`usuarios` AS u ON (u.id = os.id_usuario)"
        ' The WHERE clause ends with "AND " so the term loop can append its groups directly; os.id
        ' = os.id holds for every row with an id and only anchors the chain.
        sql &= " WHERE os.id = os.id AND os.`uc_nova_ligacao`=0 AND `os`.`status` <> 'Em Projeto' AND "

        For Each c As String In crit
            sql &= "("
            For Each k As String In p8ColunasFiltro
                sql &= k & " LIKE('%" & c & "%') OR "
            Next
            ' Cutting 4 characters removes the trailing " OR " left by the column loop before the
            ' group is closed. This needs p8ColunasFiltro to hold at least one column.
            sql = Microsoft.VisualBasic.Left(sql, sql.Length - 4) & ") AND "
        Next

        ' Removes the last "AND ". Split always returns at least one term, so there is always one
        ' to drop.
        sql = Microsoft.VisualBasic.Left(sql, sql.Length - 4) & " "

        ' The three blocks cover three of the four combinations of the two party checks; with
        ' neither checked, no party condition is added. Every filtro fragment starts with AND
        ' because it follows the search terms.
        If mnuConsumidor.Checked And mnuReclamante.Checked Then
            filtro &= "AND ((os.id_consumidor IS NOT NULL "
            filtro &= "AND os.id_uc IS NOT NULL) "
            filtro &= "OR os.id_reclamante IS NOT NULL) "
        End If

        If mnuConsumidor.Checked And mnuReclamante.Checked = False Then
            filtro &= "AND (os.id_consumidor IS NOT NULL "
            filtro &= "AND os.id_uc IS NOT NULL) "
        End If

        If mnuConsumidor.Checked = False And mnuReclamante.Checked Then
            filtro &= "AND (os.id_reclamante IS NOT NULL) "
        End If

        ' A checked "Todas" ends the loop, so only items listed before it add conditions; if it is
        ' first, no status condition is added. An unchecked "Todas" matches no Case and adds
        ' nothing.
        For Each l As ListViewItem In lvFiltro.Items
            If l.Text = "Todas" And l.Checked = True Then
                Exit For
            Else
                ' Concluídas and Canceladas filter both ways: checked requires the date, unchecked
                ' requires it empty. For example, Concluídas checked and Canceladas unchecked give
                ' concluded, non-cancelled rows. The two category items add a prefix test only
                ' when checked, and both tests apply to the same column.
                Select Case l.Text
                    Case "Concluídas"
                        If l.Checked Then
                            filtro &= "AND NOT ISNULL(os.data_conclusao) "
                        Else
                            filtro &= "AND ISNULL(os.data_conclusao) "
                        End If
                    Case "Canceladas"
                        If l.Checked Then
                            filtro &= "AND NOT ISNULL(os.data_cancelamento) "
                        Else
                            filtro &= "AND ISNULL(os.data_cancelamento) "
                        End If
                    Case "Ordens Serviços"
                        If l.Checked Then
                            filtro &= "AND LEFT(os.id_class_comercial, 3) = '30.'  "
                        End If
                    Case "Reclamações"
                        If l.Checked Then
                            filtro &= "AND LEFT(os.id_class_comercial, 2) = '20'  "
                        End If
                End Select
            End If
        Next
        ' Dates are formatted as yyyy-MM-dd with fixed times 00:00:00 and 23:59:59, so the range
        ' covers both picked days whole. Both radio options share the same two pickers. If
        ' DateTimePicker1 is later than DateTimePicker2, BETWEEN matches nothing.
        If chkFiltrarData.Checked = True Then
            If rbDataSolicitacao.Checked = True Then
                filtro &= "AND `data` " & _
                    "BETWEEN '" & Format(DateTimePicker1.Value, "yyyy-MM-dd") & " 00:00:00' " & _
                    "AND '" & Format(DateTimePicker2.Value, "yyyy-MM-dd") & " 23:59:59' "
            End If

            If rbDataConclusao.Checked = True Then
                filtro &= "AND `data_conclusao` " & _
                    "BETWEEN '" & Format(DateTimePicker1.Value, "yyyy-MM-dd") & " 00:00:00' " & _
                    "AND '" & Format(DateTimePicker2.Value, "yyyy-MM-dd") & " 23:59:59' "
            End If
        End If
        ' cont counts checked category items in both menus, skipping separators. O is untyped
        ' here, so .Checked is resolved at run time.
        Dim cont As Integer = 0

        For Each O In mnuSolicitacaoServicos.DropDownItems
            If Not TypeOf O Is ToolStripSeparator Then
                If O.Checked Then cont += 1
            End If
        Next
        For Each O In mnuReclamacao.DropDownItems
            If Not TypeOf O Is ToolStripSeparator Then
                If O.Checked Then cont += 1
            End If
        Next

        ' With no category checked, comparing with = NULL is never true in SQL, so the query
        ' returns no rows.
        If cont = 0 Then
            filtro &= "AND os.`id_class_comercial` = NULL "
        Else
            ' For each checked item, the text up to its first space is used as the category code,
            ' and the codes are ORed together. For example, an item reading "30.01 ..." adds
            ' os.`id_class_comercial` = '30.01'.
            filtro &= " AND ("
            Dim crit2() As String
            For Each O In mnuSolicitacaoServicos.DropDownItems
                If Not TypeOf O Is ToolStripSeparator Then
                    If O.Checked Then
                        crit2 = Split(O.Text, " ")
                        filtro &= "os.`id_class_comercial` = '" & crit2(0) & "' OR "
                    End If
                End If
            Next
            For Each O In mnuReclamacao.DropDownItems
                If Not TypeOf O Is ToolStripSeparator Then
                    If O.Checked Then
                        crit2 = Split(O.Text, " ")
                        filtro &= "os.`id_class_comercial` = '" & crit2(0) & "' OR "
                    End If
                End If
            Next

            ' Drops the final " OR ". Here cont > 0, so at least one code was added.
            filtro = Microsoft.VisualBasic.Left(filtro, filtro.Length - 4)
            filtro &= ") "

        End If
        sql &= filtro
        ' The second half repeats the column list. Doação is taken from
        ' uc_nova_ligacao.doacao_material ('A' gives 'S', anything else 'N'), while the first half
        ' returns NULL in that column.
        sql &= " UNION ALL "
        sql &= "SELECT os.img_prazo as `P`,os.`img_agendamento` as `A`, os.`img_reprovacao` as `R`, os.`img_projeto` as `J`, os.`img_veiculo` as `V`, os.`img_atend_liberado` as `O`, os.sequencia_os as `Seq.`, os.id AS `Protocolo`,os.`id_sub` as `S`,"
        sql &= " os.data AS `Data/Hora`, os.id_consumidor AS `Cód Cons.`, os.id_uc AS `Cód UC`, CONCAT(LEFT(uc_nova_ligacao.zlc, 3), '.', MID(uc_nova_ligacao.zlc, 4, 2), '.', RIGHT(uc_nova_ligacao.zlc, 6)) AS `ZLC`,os.nome as `Nome`,"
        sql &= " os.id_class_comercial AS `Cód Class. Comer.`, (SELECT descricao FROM classificacao_comercial WHERE id=os.id_class_comercial) AS `Descrição Sol. Serviço`,"
        sql &= " os.ti AS `TI`,os.solicitante AS `Solicitante`,os.descricao_motivo AS `Motivo`, `os`.`prazo` AS `Prazo`, IF(`os`.`unidade` IS NULL, 'dias', `os`.`unidade`) AS `Unidade`, "
        sql &= " os.`data_agendamento` as `Data Agendamento`,os.`data_conclusao` as `Data Conclusão`,os.`data_reprovacao` as `Data Reprovação`,os.`data_cancelamento` as `Data Cancelamento`, "
        sql &= " os.`data_projeto` as `Data Projeto`, os.data_atend_alocacao as `Data Alocação`, os.data_atend_fim as `Data Final Atend`, os.data_atend_liberado_inicio as `Data Lib Operação`, "
        sql &= " u.nome AS `Usuário` ,os.data_hora_usuario AS `Usuário Data/Hora`, IF(uc_nova_ligacao.doacao_material = 'A', 'S', 'N') AS `Doação`"
        sql &= " FROM os "
        sql &= " LEFT OUTER JOIN uc_nova_ligacao ON (os.id_uc = uc_nova_ligacao.id AND os.uc_nova_ligacao=1)"
        sql &= " LEFT OUTER JOIN `nss`.`usuarios` AS u ON (u.id = os.id_usuario)"
        sql &= " WHERE os.id = os.id AND os.`uc_nova_ligacao`=1 AND `os`.`status` <> 'Em Projeto' AND "

        For Each c As String In crit
            sql &= "("
            ' This half searches the columns in p8ColunasFiltroUCNovaLigacao and trims each group
            ' the same way as the first half.
            For Each k As String In p8ColunasFiltroUCNovaLigacao
                sql &= k & " LIKE('%" & c & "%') OR "
            Next
            sql = Microsoft.VisualBasic.Left(sql, sql.Length - 4) & ") AND "
        Next
        sql = Microsoft.VisualBasic.Left(sql, sql.Length - 4) & " "

        ' The same filtro is reused here, so every column it names must be valid in both halves;
        ' it refers only to os.
        sql &= filtro
        ' The grid is rebuilt from the query's aliases. PintaPrazos reads cells by these aliases,
        ' so renaming one in either SELECT affects it.
        dtgResultado.Columns.Clear()
        FillDataGrid(sql, dtgResultado)
        f.Close()
    End Sub

    ''' <summary>
    ''' Fills the six icon columns P, A, R, J, V and O with images from imglistStatus chosen by
    ''' index, based on the row's dates and deadline. It runs under On Error Resume Next, so any
    ''' failing statement is skipped and the next one runs.
    ''' </summary>
    Private Sub PintaPrazos()
        On Error Resume Next
        Dim prazo As Integer
        Dim data_inicio_prazo As Date
        Dim contDiasSemana As Integer = 0
        Dim somaDiasParados As Integer = 0
        Dim data As New Date
        Dim dataAtual As Date = GetDataHoraMySQL()
        ' nDias is read from configuration with a default of 0. It is added to the inspection date
        ' of donation rows of class 30.01.
        Dim nDias As Integer = GetConfig("atendimento.30.01.AcrescimoPrazo488", 0, "", "")

        ' Freezing the first six columns keeps the icon columns in view during horizontal
        ' scrolling; this relies on them being first in the SELECT order.
        dtgResultado.Columns(0).Frozen = True
        dtgResultado.Columns(1).Frozen = True
        dtgResultado.Columns(2).Frozen = True
        dtgResultado.Columns(3).Frozen = True
        dtgResultado.Columns(4).Frozen = True
        dtgResultado.Columns(5).Frozen = True

        For Each l As DataGridViewRow In dtgResultado.Rows
            ' Only rows on screen whose P cell is still empty are processed. Rows already painted
            ' are skipped on later calls, and rows off screen wait for a later call.
            If l.Displayed = True And String.IsNullOrEmpty(l.Cells("P").Value.ToString) Then
                ' A DBNull cell gives "", so the Length > 0 tests below mean "this date is set".
                Dim dataConclusao As String = IIf(String.IsNullOrEmpty(l.Cells("Data Conclusão").Value.ToString), "", l.Cells("Data Conclusão").Value.ToString)
                Dim dataCancelamento As String = IIf(String.IsNullOrEmpty(l.Cells("Data Cancelamento").Value.ToString), "", l.Cells("Data Cancelamento").Value.ToString)
                Dim dataReprovacao As String = IIf(String.IsNullOrEmpty(l.Cells("Data Reprovação").Value.ToString), "", l.Cells("Data Reprovação").Value.ToString)
                Dim dataAgendamento As String = IIf(String.IsNullOrEmpty(l.Cells("Data Agendamento").Value.ToString), "", l.Cells("Data Agendamento").Value.ToString)
                Dim dataProjeto As String = IIf(String.IsNullOrEmpty(l.Cells("Data Projeto").Value.ToString), "", l.Cells("Data Projeto").Value.ToString)
                Dim dataAlocacao As String = IIf(String.IsNullOrEmpty(l.Cells("Data Alocação").Value.ToString), "", l.Cells("Data Alocação").Value.ToString)
                Dim dataFinalAtend As String = IIf(String.IsNullOrEmpty(l.Cells("Data Final Atend").Value.ToString), "", l.Cells("Data Final Atend").Value.ToString)
                Dim dataLibOperacao As String = IIf(String.IsNullOrEmpty(l.Cells("Data Lib Operação").Value.ToString), "", l.Cells("Data Lib Operação").Value.ToString)

                Dim id_class_comer As String = IIf(String.IsNullOrEmpty(l.Cells("Cód Class. Comer.").Value.ToString), "", l.Cells("Cód Class. Comer.").Value.ToString)

                Dim nOs As String = IIf(String.IsNullOrEmpty(l.Cells("Protocolo").Value.ToString), "", l.Cells("Protocolo").Value.ToString)
                Dim sOs As String = IIf(String.IsNullOrEmpty(l.Cells("S").Value.ToString), "", l.Cells("S").Value.ToString)
                Dim idUC As String = IIf(String.IsNullOrEmpty(l.Cells("Cód UC").Value.ToString), "", l.Cells("Cód UC").Value.ToString)
                Dim indDoacao As String = IIf(String.IsNullOrEmpty(l.Cells("Doação").Value.ToString), "", l.Cells("Doação").Value.ToString)

                ' A null Prazo becomes 0, which sends open rows to the branch that sets P to image
                ' 2.
                If IsDBNull(l.Cells("Prazo").Value) Then prazo = 0 Else prazo = CInt(l.Cells("Prazo").Value)


                ' The start date begins as the request date and time; for class 30.01 it may be
                ' replaced below.
                data = l.Cells("Data/Hora").Value

                ' For concluded rows, no deadline is computed: A, P, V and O get image 3; R gets 0
                ' when a reprovação date exists, else 3; J gets 5 when a projeto date exists, else
                ' 3.
                If dataConclusao.Length > 0 Then
                    l.Cells("A").Value = imglistStatus.Images.Item(3)
                    l.Cells("P").Value = imglistStatus.Images.Item(3)
                    If dataReprovacao.Length > 0 Then
                        l.Cells("R").Value = imglistStatus.Images.Item(0)
                    Else
                        l.Cells("R").Value = imglistStatus.Images.Item(3)
                    End If

                    If dataProjeto.Length > 0 Then
                        l.Cells("J").Value = imglistStatus.Images.Item(5)
                    Else
                        l.Cells("J").Value = imglistStatus.Images.Item(3)
                    End If
                    l.Cells("V").Value = imglistStatus.Images.Item(3)
                    l.Cells("O").Value = imglistStatus.Images.Item(3)
                Else
                    ' With a scheduling date, prazo is converted by GetQuantidadeHorasOuDias over
                    ' agendamento to agendamento+prazo ("DU" for unit dias, "HS" otherwise), and
                    ' the converted value carries into the deadline below. A gets 1 when scheduled
                    ' for today, 0 while agendamento+prazo is still ahead, 2 after that, and 4
                    ' with no schedule.
                    If dataAgendamento.Length > 0 Then
                        data_inicio_prazo = dataAgendamento
                        prazo = GetQuantidadeHorasOuDias(data_inicio_prazo, data_inicio_prazo.AddDays(prazo), IIf(l.Cells("Unidade").Value.ToString = "dias", "DU", "HS"))
                        If DateDiff("d", data_inicio_prazo, dataAtual) = 0 Then
                            l.Cells("A").Value = imglistStatus.Images.Item(1)
                        Else
                            If data_inicio_prazo.AddDays(prazo) > dataAtual Then
                                l.Cells("A").Value = imglistStatus.Images.Item(0)
                            Else
                                l.Cells("A").Value = imglistStatus.Images.Item(2)
                            End If
                        End If
                    Else
                        l.Cells("A").Value = imglistStatus.Images.Item(4)
                    End If
                    If prazo > 0 Then
                        Dim atrasoFinal As Boolean = False

                        ' For class 30.01, the start date becomes the inspection conclusion date,
                        ' moved forward nDias when Doação is "S". Without a conclusion date, the
                        ' count starts today and atrasoFinal is set, so an expired deadline shows
                        ' image 5 instead of 2.
                        If id_class_comer = "30.01" Then
                            data = GetDataConclusaoVistoria(nOs, sOs, idUC)
                            If indDoacao = "S" And data <> Nothing Then
                                data = data.AddDays(nDias)
                            End If
                            If data = Nothing Then
                                data = dataAtual
                                atrasoFinal = True
                            End If
                        End If

                        If prazo > 0 Then

                            ' For unit dias, Sundays, Saturdays and holidays from data to
                            ' data+prazo inclusive are counted and added to prazo. Example: data
                            ' on a Friday with prazo 3 covers Friday through Monday, counts
                            ' Saturday and Sunday, and gives prazo 5.
                            If l.Cells("Unidade").Value.ToString = "dias" Then
                                Dim peso As Date
                                contDiasSemana = 0
                                somaDiasParados = 0
                                peso = data
                                While (peso <= data.AddDays(prazo))
                                    If Weekday(peso.Date, vbSunday) = 1 Then
                                        contDiasSemana += 1
                                        somaDiasParados += 1
                                    ElseIf Weekday(peso.Date, vbSunday) = 7 Then
                                        contDiasSemana += 1
                                        somaDiasParados += 1
                                    ElseIf VerificaFeriado(peso) Then
                                        contDiasSemana += 1
                                        somaDiasParados += 1
                                    End If
                                    peso = peso.AddDays(1)
                                End While

                                prazo += contDiasSemana
                            End If
                        End If
                        ' The day count is recomputed from the start date, and the expiry date
                        ' used below is data + prazo + somaDiasParados.
                        prazo = GetQuantidadeHorasOuDias(data, data.AddDays(prazo), IIf(l.Cells("Unidade").Value.ToString = "dias", "DU", "HS"))

                        ' DateDiff "d" counts calendar-day boundaries. Expiry on the 10th with
                        ' today the 11th gives 1 and image 1; an expiry still ahead gives 0;
                        ' anything older gives 5 when atrasoFinal is set, else 2.
                        If DateDiff("d", data.AddDays(prazo + somaDiasParados), dataAtual) = 1 Then
                            l.Cells("P").Value = imglistStatus.Images.Item(1)
                        Else
                            If data.AddDays(prazo + somaDiasParados) > dataAtual Then
                                l.Cells("P").Value = imglistStatus.Images.Item(0)
                            Else
                                If atrasoFinal Then
                                    l.Cells("P").Value = imglistStatus.Images.Item(5)
                                Else
                                    l.Cells("P").Value = imglistStatus.Images.Item(2)
                                End If
                            End If
                        End If
                    Else
                        ' Without a positive deadline, P is set to image 2.
                        l.Cells("P").Value = imglistStatus.Images.Item(2)
                    End If
                    ' For open rows, each missing date gives image 4. V distinguishes three cases:
                    ' allocated and finished gives 3, allocated only gives 2, not allocated gives
                    ' 4.
                    If dataReprovacao.Length > 0 Then
                        l.Cells("R").Value = imglistStatus.Images.Item(0)
                    Else
                        l.Cells("R").Value = imglistStatus.Images.Item(4)
                    End If
                    If dataProjeto.Length > 0 Then
                        l.Cells("J").Value = imglistStatus.Images.Item(5)
                    Else
                        l.Cells("J").Value = imglistStatus.Images.Item(4)
                    End If
                    If dataLibOperacao.Length > 0 Then
                        l.Cells("O").Value = imglistStatus.Images.Item(5)
                    Else
                        l.Cells("O").Value = imglistStatus.Images.Item(4)
                    End If
                    If dataAlocacao.Length > 0 Then
                        If dataFinalAtend.Length > 0 Then
                            l.Cells("V").Value = imglistStatus.Images.Item(3)
                        Else
                            l.Cells("V").Value = imglistStatus.Images.Item(2)
                        End If
                    Else
                        l.Cells("V").Value = imglistStatus.Images.Item(4)
                    End If
                    ' Cancellation runs last and overrides all six icons with image 5.
                    If dataCancelamento.Length > 0 Then
                        l.Cells("P").Value = imglistStatus.Images.Item(5)
                        l.Cells("A").Value = imglistStatus.Images.Item(5)
                        l.Cells("R").Value = imglistStatus.Images.Item(5)
                        l.Cells("J").Value = imglistStatus.Images.Item(5)
                        l.Cells("V").Value = imglistStatus.Images.Item(5)
                        l.Cells("O").Value = imglistStatus.Images.Item(5)
                    End If
                End If
            End If
            ' Calling DoEvents on every row keeps the form responsive, but it also lets other
            ' events run in the middle of the loop, such as scrolling that changes which rows are
            ' Displayed.
            Application.DoEvents()
        Next
    End Sub

    Private Sub AgendarExecuçãoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AgendarExecuçãoToolStripMenuItem.Click
        ' The agenda form opens only when exactly one row is selected. Protocolo and S are read
        ' from CurrentRow, not from SelectedRows.
        If dtgResultado.SelectedRows.Count = 1 Then
            Dim id As Long = dtgResultado.Item("Protocolo", dtgResultado.CurrentRow.Index).Value
            Dim sub_item As Integer = dtgResultado.Item("S", dtgResultado.CurrentRow.Index).Value
            Dim f As New frmOrdemServicoAgenda(id, sub_item)
            f.Show(Me)
        End If
    End Sub

    Private Sub mnuConsumidor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuConsumidor.Click
        ' Toggling either party menu reruns the whole search at once.
        Pesquisar()
    End Sub

    Private Sub mnuReclamante_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuReclamante.Click
        Pesquisar()
    End Sub

    ''' <summary>
    ''' permite que o submenu possa ser lido pelo screen reader
    ''' </summary>
    Private Sub FecharSubMenuSolServ(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Closes the open dropdown of mnuSolicitacaoServicos. It has no Handles clause, so it runs
        ' only when attached with AddHandler.
        Me.mnuSolicitacaoServicos.DropDown.Close()
    End Sub

    ''' <summary>
    ''' permite que o submenu possa ser lido pelo screen reader
    ''' </summary>
    Private Sub FecharSubMenuReclamacao(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.mnuReclamacao.DropDown.Close()
    End Sub
End Class
