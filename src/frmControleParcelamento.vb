''' <summary>
''' Lists installment agreements ("parcelamentos") in a grid, filtered by search words, a
''' single-choice status list and an optional date range, and opens the payoff form for the chosen
''' row. Pesquisar builds one SQL string from GetFiltrosCampoPesquisa, GetFiltrosCampoFiltros and
''' the date controls, then fills dtgResultado. The three icon columns S, P and V come back as
''' placeholders; PintaPrazos fills them in later from Timer1_Tick, and pnlLegendas_Paint draws the
''' matching legend. The column aliases in the query are shared by the alignment, painting and
''' payoff code, so renaming one means changing it in all of them, and the form must be shown with
''' an Owner.
''' </summary>
Public Class frmControleParcelamento

    ''' <summary>
    ''' Columns each search word is matched against with LIKE, fifteen in all; every entry must be a
    ''' valid qualified column of the tables joined in Pesquisar, since it is pasted into the WHERE
    ''' clause as it stands.
    ''' </summary>
    Private istrColunasFiltro() As String = New String() {"os_parcela.id", "os_parcela.protocolo", "os_parcela.id_uc", "os_parcela.zlc", "os_parcela.nome", "os_parcela.valor_total_divida", "os_parcela.valor_parcelado", "os_parcela.valor_entrada", "os_parcela.quantidade_parcelas", "os_parcela.tipo_parcela", "os.data", "os.data_conclusao", "os.data_reprovacao", "uc.cpf_cnpj", "consumidor.cpf_cnpj"}


    Private Sub frmControleParcelamento_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Runs on every activation, not only the first, so returning from the payoff form puts the
        ' cursor back in the search box.
        Me.txtCriterios.Select()
    End Sub

    Private Sub frmControleParcelamento_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Owner is read without a check, so the form must be opened with Show(owner) or this line
        ' throws.
        Me.Icon = Owner.Icon
        Me.WindowState = FormWindowState.Maximized

        ' Order matters: the date pickers and the default filter tick must exist before Pesquisar
        ' reads them for the first search.
        InicializaDatas()
        MontarFiltroOS()
        Pesquisar()

        txtCriterios.Focus()
        txtCriterios.SelectAll()

    End Sub

    Private Sub frmControleProjeto_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' Raises the calling form again before this one is released.
        Owner.BringToFront()
        Me.Dispose()

    End Sub

    Private Sub tsbPesquisa_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbPesquisa.Click

        Pesquisar()

    End Sub

    Private Sub tsbLimparPesquisa_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbLimparPesquisa.Click

        ' Resets the criteria, hides the date filter and empties the grid, but leaves the status
        ' filter tick as it was and runs no new search.
        Me.txtCriterios.Clear()
        Me.chkFiltrarData.Checked = False
        dtgResultado.DataSource = Nothing
        InicializaDatas()

    End Sub

    Private Sub tsbFechar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbFechar.Click

        Me.Close()

    End Sub

    Private Sub txtCriterios_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCriterios.KeyDown

        ' Enter in the search box runs the same search as the toolbar button.
        If e.KeyCode = Keys.Enter Then Pesquisar()

    End Sub

    Private Sub chkFiltrarData_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFiltrarData.CheckedChanged

        ' Only enables the date controls; Pesquisar looks at the check box itself, not at the
        ' group box.
        gbx_Filtro_Data.Enabled = chkFiltrarData.Checked

    End Sub

    Private Sub tsbBaixar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbBaixar.Click
        ' An empty grid does nothing silently; a filled grid with no selected row shows a prompt
        ' instead.
        If Me.dtgResultado.Rows.Count > 0 Then

            If dtgResultado.SelectedRows.Count > 0 Then
                ' Reads the protocol, sub-protocol and installment code of the current row by
                ' their SQL aliases, so those three aliases in Pesquisar must stay as they are.
                Dim frmBaixaParcelamento As New frmBaixaParcelamento(dtgResultado.Item("Protocolo", dtgResultado.CurrentRow.Index).Value, dtgResultado.Item("Sub.", dtgResultado.CurrentRow.Index).Value, dtgResultado.Item("Código Parcela", dtgResultado.CurrentRow.Index).Value, "Pesquisar")
                frmBaixaParcelamento.Show(Me)
            Else
                MessageBox.Show("Selecione um parcelamento!", Modulos.classPrincipal.strTituloMensagem, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        End If

    End Sub

    Private Sub lvFiltro_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lvFiltro.ItemCheck

        If lvFiltro.CheckedItems.Count > 0 Then
            ' Makes the list single-choice: when an item is about to become checked and another is
            ' already checked, every other item is unchecked. Unchecking them raises ItemCheck
            ' again with CurrentValue Checked, so the loop does not recurse.
            If e.CurrentValue = CheckState.Unchecked Then
                For Each itmMarcar As ListViewItem In lvFiltro.Items
                    If itmMarcar.Index <> e.Index Then
                        itmMarcar.Checked = False
                    End If
                Next
            End If
        End If

    End Sub

    Private Sub lvFiltro_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvFiltro.SelectedIndexChanged

        ' Clicking an item's text also checks it, which through lvFiltro_ItemCheck clears the
        ' other ticks.
        For Each itmSelecao As ListViewItem In lvFiltro.SelectedItems
            itmSelecao.Checked = True
        Next

    End Sub

    Private Sub dtgResultado_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtgResultado.DoubleClick
        ' Double-clicking a row does the same as the payoff button, including its checks.
        Me.tsbBaixar.PerformClick()
    End Sub

#Region "Sub's"

    Private Sub InicializaDatas()

        ' Sets the range to the whole month of the date returned by GetDataHoraMySQL: day 1, then
        ' one month ahead minus one day, so any day of a 31-day month gives day 1 to day 31.
        Dim dtmHoraAtual As Date = Modulos.classPrincipal.GetDataHoraMySQL()

        dtp_Inicio.Value = DateSerial(dtmHoraAtual.Year, dtmHoraAtual.Month, 1)
        dtp_Termino.Value = dtp_Inicio.Value.AddMonths(1).AddDays(-1)

    End Sub

    Private Sub MontarFiltroOS()

        ' The item texts are matched literally in GetFiltrosCampoFiltros and below, so changing a
        ' label here means changing it there too.
        lvFiltro.Items.Add("Todas cartão")
        lvFiltro.Items.Add("Todas faturamento")
        lvFiltro.Items.Add("Cartão em aberto")
        lvFiltro.Items.Add("Cartão encerradas")
        lvFiltro.Items.Add("Fatur. em aberto")
        lvFiltro.Items.Add("Fatur. encerradas")
        lvFiltro.Items.Add("Reprovadas")

        For Each objItem As ListViewItem In lvFiltro.Items

            ' "Cartão em aberto" is the default filter the first search runs with.
            If objItem.Text = "Cartão em aberto" Then
                objItem.Checked = True
            Else
                objItem.Checked = False
            End If

        Next

    End Sub

    Public Sub Pesquisar()

        ' The wait window is closed in the Finally block, so it goes away on success and on error
        ' alike.
        Dim frmAguarde As New Apoio.UI.frmAguarde() 'Mostra mensagem de aguarde!
        frmAguarde.Show(Me)

        Dim strQuery As String = ""
        Dim dtmHoraAtual_DataServidor As Date = Modulos.classPrincipal.GetDataHoraMySQL()

        Try

            ' The three `img_ctrl` columns S, P and V hold places for the status icons that
            ' PintaPrazos writes. The two subqueries count unpaid detail rows, split at the first
            ' day of the current month: the server month is formatted as MM/yyyy, prefixed with
            ' "01/" and reformatted, so a server date in month 07 gives yyyy-07-01. Rows before
            ' that day count as overdue, and rows on or after it count as still to fall due. The
            ' fixed commercial class limits rows to one kind of service order. The search group
            ' comes right after the last AND, followed by the status filter's own AND clause.
            strQuery = _
                    "SELECT " & _
                    "       `os_parcela`.`img_ctrl` `S` " & _
                    "     , `os_parcela`.`img_ctrl` `P` " & _
                    "     , `os_parcela`.`img_ctrl` `V` " & _
                    "     , `os_parcela`.`id` 'Código Parcela'" & _
                    "     , `os_parcela`.`protocolo` 'Protocolo'" & _
                    "     , `os_parcela`.`sub_protocolo` 'Sub.'" & _
                    "     , `os_parcela`.`id_uc` 'Código U.C.'" & _
                    "     , `os_parcela`.`zlc` 'Identificador'" & _
                    "     , `os_parcela`.`nome` 'Nome'" & _
                    "     , FORMAT(`os_parcela`.`valor_total_divida`, 2, 'pt_BR') 'Vlr.Tot.Dívida'" & _
                    "     , FORMAT(`os_parcela`.`valor_parcelado`, 2, 'pt_BR') 'Vlr.Parc.'" & _
                    "     , FORMAT(`os_parcela`.`valor_entrada`, 2, 'pt_BR') 'Vlr.Entrada'" & _
                    "     , `os_parcela`.`quantidade_parcelas` 'Qtd.Parc.'" & _
                    "     , (CASE WHEN `os_parcela`.`tipo_parcela` = 'F' THEN 'Fatura' ELSE 'Cartão' END) 'Tipo'" & _
                    "     , `os`.`data` 'Dt.Solicitação'" & _
                    "     , `os`.`data_conclusao` 'Dt.Conclusão'" & _
                    "     , `os`.`data_reprovacao` 'Dt.Reprovação'" & _
                    "     , `os`.`status` 'Sit.O.S.'" & _
                    "     , `os`.`status_sub` 'Sub.Sit.O.S.'" & _
                    "     , (CASE WHEN `uc`.`situacao` = 'L' THEN 'Ligado' WHEN `uc`.`situacao` = 'C' THEN 'Suspenso' ELSE 'Desligado' END)  'Sit.U.C.'" & _
                    "     , `uc`.`cpf_cnpj` 'Cpf/Cnpj U.C.'" & _
                    "     , `consumidor`.`cpf_cnpj` 'Cpf/Cnpj Consumidor'" & _
                    "     , (SELECT COUNT(*) FROM `os_parcela_det` " & _
                    "         WHERE `os_parcela_det`.`id_parcela` = `os_parcela`.`id` " & _
                    "           AND `os_parcela_det`.`data_pagamento` IS NULL" & _
                    "           AND `os_parcela_det`.`data_referencia_faturamento` < '" & Format(CDate("01/" & Format(dtmHoraAtual_DataServidor, "MM/yyyy")), "yyyy-MM-dd") & "'" & _
                    "       ) 'Qtd. Vencidas'" & _
                    "     , (SELECT COUNT(*) FROM `os_parcela_det` " & _
                    "         WHERE `os_parcela_det`.`id_parcela` = `os_parcela`.`id` " & _
                    "           AND `os_parcela_det`.`data_pagamento` IS NULL" & _
                    "           AND `os_parcela_det`.`data_referencia_faturamento` >= '" & Format(CDate("01/" & Format(dtmHoraAtual_DataServidor, "MM/yyyy")), "yyyy-MM-dd") & "'" & _
                    "       ) 'Qtd. A Vencer' " & _
                    " FROM `os_parcela`, `os`, `uc` " & _
                    " LEFT JOIN `consumidor` ON(`consumidor`.`id` = `uc`.`id_consumidor`)" & _
                    " WHERE `os`.`id` = `os_parcela`.`protocolo`" & _
                    "   AND `os`.`id_sub` = `os_parcela`.`sub_protocolo`" & _
                    "   AND `os`.`id_class_comercial` = '30.12.09'" & _
                    "   AND `uc`.`id` = `os_parcela`.`id_uc`" & _
                    "   AND " & GetFiltrosCampoPesquisa(istrColunasFiltro) & GetFiltrosCampoFiltros()

            'Filtro por data:
            If chkFiltrarData.Checked Then
                ' BETWEEN from 00:00:00 on the start day to 23:59:59 on the end day includes both
                ' whole days. The query is never empty here, so the IIf always adds a line break
                ' first.
                If rbDataSolicitacao.Checked Then
                    strQuery &= IIf(strQuery.Trim <> "", vbCrLf, "") & " AND `os`.`data` BETWEEN '" & Format(dtp_Inicio.Value, "yyyy-MM-dd") & " 00:00:00' AND '" & Format(dtp_Termino.Value, "yyyy-MM-dd") & " 23:59:59' "
                ElseIf rbDataConclusao.Checked Then
                    strQuery &= IIf(strQuery.Trim <> "", vbCrLf, "") & " AND `os`.`data_conclusao` BETWEEN '" & Format(dtp_Inicio.Value, "yyyy-MM-dd") & " 00:00:00' AND '" & Format(dtp_Termino.Value, "yyyy-MM-dd") & " 23:59:59' "
                End If
            End If

            ' Clears the old columns so the grid is rebuilt from the aliases of this query.
            dtgResultado.Columns.Clear()
            Modulos.classMySQL.FillDataGrid(strQuery, dtgResultado)

            ' Runs only after the fill succeeds; if any aliased column is missing it throws and
            ' the Catch shows the message.
            Alinhamento_Colunas()

        Catch ex As Exception

            MessageBox.Show("Erro: " & ex.Message, Modulos.classPrincipal.strTituloMensagem, MessageBoxButtons.OK, MessageBoxIcon.Error)

        Finally

            frmAguarde.Close()

        End Try

    End Sub

    ''' <summary>
    ''' Splits the criteria text on spaces and, for each word, builds a parenthesised group testing
    ''' every column with LIKE('%word%') joined by OR. Cutting 4 characters removes the trailing "
    ''' OR ", and the final cut removes the four spaces after the last group. For the word "ana"
    ''' this gives "(os_parcela.id LIKE('%ana%') OR ... OR consumidor.cpf_cnpj LIKE('%ana%')) ".
    ''' With an empty box, Split yields one empty word, so the group tests LIKE('%%'), which every
    ''' non-NULL value matches.
    ''' </summary>
    Private Function GetFiltrosCampoPesquisa(ByVal astrColunasFiltro As Object) As String

        Dim strRetorno As String = ""
        Dim strCriterio As String

        strCriterio = txtCriterios.Text
        ' The text goes through SetStringMySql before it is split and pasted into the LIKE
        ' patterns.
        strCriterio = Modulos.classPrincipal.SetStringMySql(strCriterio, False)

        For Each strCriterioIsolado As String In Split(strCriterio)
            strRetorno &= "("
            For Each strColuna As String In astrColunasFiltro
                strRetorno &= strColuna & " LIKE('%" & strCriterioIsolado & "%') OR "
            Next
            strRetorno = Strings.Left(strRetorno, strRetorno.Length - 4) & ")    "
        Next

        strRetorno = Strings.Left(strRetorno, strRetorno.Length - 4) & " "

        Return strRetorno

    End Function

    Private Function GetFiltrosCampoFiltros() As String

        Dim strRetorno As String = ""
        Dim strNomeFiltro As String

        ' Because the list is kept single-choice, normally at most one clause is returned. With
        ' nothing checked the result is empty and no status condition is added.
        For Each objItem As ListViewItem In lvFiltro.Items

            If objItem.Checked Then

                strNomeFiltro = objItem.Text

                If strNomeFiltro = "Todas cartão" Then
                    strRetorno &= "AND (`os_parcela`.`tipo_parcela` = 'C') "
                ElseIf strNomeFiltro = "Todas faturamento" Then
                    strRetorno &= "AND (`os_parcela`.`tipo_parcela` = 'F') "
                ElseIf strNomeFiltro = "Cartão em aberto" Then
                    ' Open and closed are told apart only by whether any detail row of the
                    ' installment still has no payment date (count > 0 versus = 0).
                    strRetorno &= "AND (`os_parcela`.`tipo_parcela` = 'C' AND (SELECT COUNT(*) FROM `os_parcela_det` WHERE `os_parcela_det`.`id_parcela` = `os_parcela`.`id` AND `os_parcela_det`.`data_pagamento` IS NULL)>0) "
                ElseIf strNomeFiltro = "Cartão encerradas" Then
                    strRetorno &= "AND (`os_parcela`.`tipo_parcela` = 'C' AND (SELECT COUNT(*) FROM `os_parcela_det` WHERE `os_parcela_det`.`id_parcela` = `os_parcela`.`id` AND `os_parcela_det`.`data_pagamento` IS NULL)=0) "
                ElseIf strNomeFiltro = "Fatur. em aberto" Then
                    strRetorno &= "AND (`os_parcela`.`tipo_parcela` = 'F' AND (SELECT COUNT(*) FROM `os_parcela_det` WHERE `os_parcela_det`.`id_parcela` = `os_parcela`.`id` AND `os_parcela_det`.`data_pagamento` IS NULL)>0) "
                ElseIf strNomeFiltro = "Fatur. encerradas" Then
                    strRetorno &= "AND (`os_parcela`.`tipo_parcela` = 'F' AND (SELECT COUNT(*) FROM `os_parcela_det` WHERE `os_parcela_det`.`id_parcela` = `os_parcela`.`id` AND `os_parcela_det`.`data_pagamento` IS NULL)=0) "
                ElseIf strNomeFiltro = "Reprovadas" Then
                    strRetorno &= "AND (`os`.`status_sub` = 'Reprovada')"
                End If

            End If

        Next

        Return strRetorno

    End Function

    Private Sub Alinhamento_Colunas()

        With dtgResultado
            ' Looks up columns by the aliases in Pesquisar; a missing alias throws here.
            .Columns("Código Parcela").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("Protocolo").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("Sub.").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("Código U.C.").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("Identificador").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("Nome").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("Vlr.Tot.Dívida").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("Vlr.Parc.").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("Vlr.Entrada").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("Qtd.Parc.").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("Tipo").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("Dt.Solicitação").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("Dt.Conclusão").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("Dt.Reprovação").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("Sit.O.S.").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("Sub.Sit.O.S.").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("Sit.U.C.").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("Cpf/Cnpj U.C.").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("Cpf/Cnpj Consumidor").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("Qtd. Vencidas").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("Qtd. A Vencer").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End With

    End Sub

    Private Sub PintaPrazos()
        ' Any error in this routine, such as a cell whose Value is Nothing, skips that statement
        ' and carries on with the next.
        On Error Resume Next

        Dim strQtdPrazo As String = ""
        Dim strSituacaoOS As String = ""
        Dim strSubSituacaoOS As String = ""
        Dim intQtdVencidas As Integer = 0
        Dim intQtdVencer As Integer = 0

        With dtgResultado
            ' Keeps the three icon columns S, P and V in view when the grid scrolls sideways.
            .Columns(0).Frozen = True
            .Columns(1).Frozen = True
            .Columns(2).Frozen = True
        End With

        For Each dgrLinha As DataGridViewRow In dtgResultado.Rows

            ' Only rows on screen whose S cell still has no text are painted. Once an Image is
            ' stored, its ToString is no longer empty, so each row is painted once, and rows
            ' scrolled into view are painted on later timer ticks.
            If dgrLinha.Displayed And String.IsNullOrEmpty(dgrLinha.Cells("S").Value.ToString()) Then

                strSituacaoOS = IIf(String.IsNullOrEmpty(dgrLinha.Cells("Sit.O.S.").Value.ToString()), "", dgrLinha.Cells("Sit.O.S.").Value.ToString())
                strSubSituacaoOS = IIf(String.IsNullOrEmpty(dgrLinha.Cells("Sub.Sit.O.S.").Value.ToString()), "", dgrLinha.Cells("Sub.Sit.O.S.").Value.ToString())

                ' Any status other than "Concluída" counts as unfinished. A finished order is
                ' either rejected (sub-status "Reprovada") or approved. The image indexes must
                ' match the legend in pnlLegendas_Paint.
                If strSituacaoOS <> "Concluída" Then
                    dgrLinha.Cells("S").Value = Me.imglistStatus.Images(5)
                    dgrLinha.Cells("S").ToolTipText = "Falta Concluir Ordem de Serviço"
                Else
                    If strSubSituacaoOS = "Reprovada" Then
                        dgrLinha.Cells("S").Value = Me.imglistStatus.Images(7)
                        dgrLinha.Cells("S").ToolTipText = "Ordem de Serviço Reprovada"
                    Else
                        dgrLinha.Cells("S").Value = Me.imglistStatus.Images(3)
                        dgrLinha.Cells("S").ToolTipText = "Ordem de Serviço Aprovada"
                    End If
                End If

                strQtdPrazo = IIf(String.IsNullOrEmpty(dgrLinha.Cells("Qtd. Vencidas").Value.ToString()), "", dgrLinha.Cells("Qtd. Vencidas").Value.ToString())
                ' Non-numeric or empty counts are taken as 0.
                intQtdVencidas = IIf(IsNumeric(strQtdPrazo), strQtdPrazo, 0)

                strQtdPrazo = IIf(String.IsNullOrEmpty(dgrLinha.Cells("Qtd. A Vencer").Value.ToString()), "", dgrLinha.Cells("Qtd. A Vencer").Value.ToString())
                intQtdVencer = IIf(IsNumeric(strQtdPrazo), strQtdPrazo, 0)

                ' With 2 overdue and 3 to fall due, P shows "open" (image 1) and V shows overdue
                ' (image 0). With 0 and 0, P shows "closed" (image 3) and V shows all paid (image
                ' 2).
                If intQtdVencidas + intQtdVencer > 0 Then
                    dgrLinha.Cells("P").Value = Me.imglistStatus.Images(1)
                    dgrLinha.Cells("P").ToolTipText = "Parcelamento em aberto"
                Else
                    dgrLinha.Cells("P").Value = Me.imglistStatus.Images(3)
                    dgrLinha.Cells("P").ToolTipText = "Parcelamento encerrado"
                End If

                'Parcela Aberta
                If intQtdVencidas > 0 Then
                    dgrLinha.Cells("V").Value = Me.imglistStatus.Images(0)
                    dgrLinha.Cells("V").ToolTipText = "Há parcelas vencidas"

                ElseIf intQtdVencer > 0 Then
                    dgrLinha.Cells("V").Value = Me.imglistStatus.Images(6)
                    dgrLinha.Cells("V").ToolTipText = "Há parcelas a vencer"

                Else
                    dgrLinha.Cells("V").Value = Me.imglistStatus.Images(2)
                    dgrLinha.Cells("V").ToolTipText = "Todas as Parcelas Pagas"
                End If

            End If

            ' Lets the UI handle pending messages after each row, so painting a long grid does not
            ' freeze the window.
            System.Windows.Forms.Application.DoEvents()

        Next

    End Sub

#End Region

#Region "imports user32.dll"

    '// Sob o Mono não há user32: a janela ativa da thread é a do formulário ativo.
    Private Function GetActiveWindow() As IntPtr
        ' Returns IntPtr.Zero when no form of the application is active, and that never equals
        ' this form's handle.
        Return If(Form.ActiveForm Is Nothing, IntPtr.Zero, Form.ActiveForm.Handle)
    End Function

#End Region

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        ' Paints icons only while this form is the active window, so timer ticks do no work while
        ' the payoff form or another window is in front.
        If GetActiveWindow = Me.Handle Then
            PintaPrazos()
        End If

    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub pnlLegendas_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlLegendas.Paint

        ' Both fonts are created on every paint and disposed at the end of the handler.
        Dim fntTitulo As New Font("Segoe UI", 8, FontStyle.Bold)
        Dim fntTexto As New Font("Segoe UI", 8)

        ' Three legend blocks start at x = 180, 400 and 620. Titles sit at y = 5, icon rows at y =
        ' 20, 40 and 60, with icons at block+10 and text at block+25, two pixels lower.
        Dim intPosicao_Coluna_1 As Integer = 180
        Dim intPosicao_Coluna_2 As Integer = intPosicao_Coluna_1 + 220
        Dim intPosicao_Coluna_3 As Integer = intPosicao_Coluna_2 + 220

        Dim intPosicao_Linha_1 As Integer = 20
        Dim intPosicao_Linha_2 As Integer = intPosicao_Linha_1 + 20
        Dim intPosicao_Linha_3 As Integer = intPosicao_Linha_2 + 20
        Dim intPosicao_Linha_4 As Integer = intPosicao_Linha_3 + 20

        'Apaga tudo atual do Panel:
        e.Graphics.Clear(Color.FromKnownColor(KnownColor.Control))

        'Linha 1:
        e.Graphics.DrawString("S", fntTitulo, Brushes.Black, intPosicao_Coluna_1, intPosicao_Linha_1 - 15)
        e.Graphics.DrawString("- Situação Ordem de Serviço:", fntTitulo, Brushes.Black, intPosicao_Coluna_1 + 10, intPosicao_Linha_1 - 15)

        e.Graphics.DrawImage(Me.imglistStatus.Images(5), intPosicao_Coluna_1 + 10, intPosicao_Linha_1)
        e.Graphics.DrawString("Falta Concluir Ordem de Serviço", fntTexto, Brushes.Black, intPosicao_Coluna_1 + 25, intPosicao_Linha_1 + 2)

        e.Graphics.DrawImage(Me.imglistStatus.Images(7), intPosicao_Coluna_1 + 10, intPosicao_Linha_2)
        e.Graphics.DrawString("Ordem de Serviço Reprovada", fntTexto, Brushes.Black, intPosicao_Coluna_1 + 25, intPosicao_Linha_2 + 2)

        e.Graphics.DrawImage(Me.imglistStatus.Images(3), intPosicao_Coluna_1 + 10, intPosicao_Linha_3)
        e.Graphics.DrawString("Ordem de Serviço Aprovada", fntTexto, Brushes.Black, intPosicao_Coluna_1 + 25, intPosicao_Linha_3 + 2)

        ' Separator left of the second block at x = 375, from y = 0 down to y = 75; the next one
        ' sits at x = 595.
        e.Graphics.DrawLine(Pens.Black, intPosicao_Coluna_2 - 25, intPosicao_Linha_1 - 20, intPosicao_Coluna_2 - 25, intPosicao_Linha_1 + 55)

        'Linha 2:
        e.Graphics.DrawString("P", fntTitulo, Brushes.Black, intPosicao_Coluna_2, intPosicao_Linha_1 - 15)
        e.Graphics.DrawString("- Situação do Parcelamento:", fntTitulo, Brushes.Black, intPosicao_Coluna_2 + 10, intPosicao_Linha_1 - 15)

        e.Graphics.DrawImage(Me.imglistStatus.Images(1), intPosicao_Coluna_2 + 10, intPosicao_Linha_1)
        e.Graphics.DrawString("Parcelamento em aberto", fntTexto, Brushes.Black, intPosicao_Coluna_2 + 25, intPosicao_Linha_1 + 2)

        e.Graphics.DrawImage(Me.imglistStatus.Images(3), intPosicao_Coluna_2 + 10, intPosicao_Linha_2)
        e.Graphics.DrawString("Parcelamento encerrado", fntTexto, Brushes.Black, intPosicao_Coluna_2 + 25, intPosicao_Linha_2 + 2)

        e.Graphics.DrawLine(Pens.Black, intPosicao_Coluna_3 - 25, intPosicao_Linha_1 - 20, intPosicao_Coluna_3 - 25, intPosicao_Linha_1 + 55)

        'Linha 3:
        e.Graphics.DrawString("V", fntTitulo, Brushes.Black, intPosicao_Coluna_3, intPosicao_Linha_1 - 15)
        e.Graphics.DrawString("- Situação das Parcelas:", fntTitulo, Brushes.Black, intPosicao_Coluna_3 + 10, intPosicao_Linha_1 - 15)

        ' The icons and captions here must stay in step with the ones PintaPrazos assigns to the V
        ' column.
        e.Graphics.DrawImage(Me.imglistStatus.Images(0), intPosicao_Coluna_3 + 10, intPosicao_Linha_1)
        e.Graphics.DrawString("Há parcelas vencidas", fntTexto, Brushes.Black, intPosicao_Coluna_3 + 25, intPosicao_Linha_1 + 2)

        e.Graphics.DrawImage(Me.imglistStatus.Images(6), intPosicao_Coluna_3 + 10, intPosicao_Linha_2)
        e.Graphics.DrawString("Há parcelas a vencer", fntTexto, Brushes.Black, intPosicao_Coluna_3 + 25, intPosicao_Linha_2 + 2)

        e.Graphics.DrawImage(Me.imglistStatus.Images(2), intPosicao_Coluna_3 + 10, intPosicao_Linha_3)
        e.Graphics.DrawString("Todas as Parcelas Pagas", fntTexto, Brushes.Black, intPosicao_Coluna_3 + 25, intPosicao_Linha_3 + 2)

        fntTitulo.Dispose()
        fntTexto.Dispose()

    End Sub

End Class
