' Saves devolução, diverso and taxa entries for a consumer unit, and fills the combo boxes that
' list the codes to choose from. Each save handler first checks the required fields. It then
' either looks the unit up in the FatWin database and inserts into that database's convenios or
' taxas table, or inserts into the local convenios_taxas_diversos table, depending on
' integracao_fatwin. The loaders build items as "code - description", and the save and selection
' handlers read the code back as the first 10 characters, so both sides must keep that layout.
' After a successful insert the matching list is refreshed and the form's "new" button is clicked.
Imports Modulos

Partial Public Class frmConveniosTaxasDiversos
    Inherits System.Windows.Forms.Form

#Region "Eventos"
    ''' <summary>
    ''' Saves a devolução. The required fields are the unit id, the chosen devolução and its value.
    ''' The SQL is built into vSql in one of two branches and run once at the end, so every early
    ''' Exit Sub leaves the database untouched.
    ''' </summary>
    Private Sub btSalvarDevolucao_Click(sender As Object, e As EventArgs) Handles btSalvarDevolucao.Click
        Dim vControles() As Control = {txtIdUc, _
                                      cmbDevolucoes, _
                                      txtValorDevolucao}

        ' An empty message from TestarCampos means every listed control passed; any other text is
        ' shown as the error and nothing is saved.
        Dim vMsg As String = classPrincipal.TestarCampos(vControles)
        If vMsg.Length > 0 Then
            MsgBox(vMsg, MsgBoxStyle.Critical, "Erro ao salvar")
        Else
            Dim vSql As String = ""
            ' Filled only by the FatWin lookup below; the local branch does not read it.
            Dim rsConsumidor As ADODB.Recordset = New ADODB.Recordset

            ' "S" routes the entry to the FatWin database named by classPrincipal.strBD_FatWin;
            ' any other value writes to the local table.
            If integracao_fatwin = "S" Then
                vSql = "SELECT `cons_id`, `zona`, `livro`, `conta` "
                vSql &= "FROM `" & classPrincipal.strBD_FatWin & "`.`unidade_consumidora` "
                ' The lookup uses txtUnidIdFatwin, not txtIdUc, even though only txtIdUc is in the
                ' required list checked above.
                vSql &= "WHERE `unid_id` = '" & classPrincipal.SetStringMySql(txtUnidIdFatwin.Text, False) & "' "
                ' The alternative is wrapped in parentheses so the OR stays inside the group test.
                ' With group A unchecked the clause becomes AND (`grupo` = 'B' OR `grupo` = ''),
                ' which matches units in group B or with no group.
                vSql &= "AND (`grupo` = " & IIf(rbGrupoA.Checked, "'A'", "'B' OR `grupo` = ''") & ") "
                If classMySQL.Consultar(vSql, rsConsumidor, True, True) Then
                    ' Exactly one matching unit is required. Zero matches and several matches both
                    ' end in the error below, so nothing is attached to an ambiguous unit.
                    If rsConsumidor.RecordCount = 1 Then
                        vSql = "INSERT INTO `" & classPrincipal.strBD_FatWin & "`.`convenios` SET "
                        ' zona, livro, conta and cons_id are copied from the looked-up unit rather
                        ' than typed in, which keeps the row consistent with unidade_consumidora.
                        ' cons_id is inserted unquoted, as a number.
                        vSql &= "`zona` = '" & classPrincipal.SetStringMySql(rsConsumidor("zona").Value.ToString, False) & "', "
                        vSql &= "`livro` = '" & classPrincipal.SetStringMySql(rsConsumidor("livro").Value.ToString, False) & "', "
                        vSql &= "`conta` = '" & classPrincipal.SetStringMySql(rsConsumidor("conta").Value.ToString, False) & "', "
                        vSql &= "`cons_id` = " & rsConsumidor("cons_id").Value & ", "
                        vSql &= "`unid_id` = '" & classPrincipal.SetStringMySql(txtUnidIdFatwin.Text, False) & "', "
                        ' Only the code part of the item is stored: for an item "9070000001 - Some
                        ' text", Strings.Left(…, 10) yields "9070000001".
                        vSql &= "`convenio` = '" & classPrincipal.SetStringMySql(Strings.Left(cmbDevolucoes.SelectedItem.ToString(), 10), False) & "', "
                        vSql &= "`valor` = " & classPrincipal.SetDoubleMySql(txtValorDevolucao.Text) & ", "
                        vSql &= "`dt_ini` = '" & Format(dtpInicioDevolucao.Value, "yyyy-MM-dd") & "', "
                        vSql &= "`dt_fim` = '" & Format(dtpTerminoDevolucao.Value, "yyyy-MM-dd") & "', "
                        vSql &= "`ref` = '" & classPrincipal.SetStringMySql(txtReferenciaDevolucao.Text.Trim(), False) & "', "
                        ' New rows start in situation 'Novo' and are registered on the database's
                        ' current date. The alteration, cancellation and removal dates are written
                        ' as '0000-00-00' and motivo as an empty string, rather than being left
                        ' out.
                        vSql &= "`sit` = 'Novo', "
                        vSql &= "`dt_cadastro` = CURRENT_DATE(), "
                        vSql &= "`dt_alteracao` = '0000-00-00', "
                        vSql &= "`dt_cancelado` = '0000-00-00', "
                        vSql &= "`dt_removido` = '0000-00-00', "
                        vSql &= "`motivo` = '' "
                    Else
                        MsgBox("Não foi possível identificar a unidade consumidora!", MsgBoxStyle.Critical, "Erro ao salvar")
                        Exit Sub
                    End If
                Else
                    ' A failed query ends the save with no message from this handler.
                    Exit Sub
                End If
            Else
                vSql = "INSERT INTO `convenios_taxas_diversos` SET "
                ' A blank consumer id is stored as SQL NULL; otherwise the escaped text is quoted.
                vSql &= "`id_consumidor` = " & IIf(txtIdConsumidor.Text = "", "NULL", "'" & classPrincipal.SetStringMySql(txtIdConsumidor.Text, False) & "'") & ", "
                vSql &= "`id_uc` = '" & classPrincipal.SetStringMySql(txtIdUc.Text, False) & "', "
                ' id_codigo is written unquoted as the 10-character code. Mid from position 14
                ' skips the code plus " - " (10 + 3 characters), so "9070000001 - Some text" gives
                ' descricao "Some text".
                vSql &= "`id_codigo` = " & Strings.Left(cmbDevolucoes.SelectedItem, 10) & ", "
                vSql &= "`descricao` = '" & classPrincipal.SetStringMySql(Mid(cmbDevolucoes.SelectedItem, 14), False) & "', "
                vSql &= "`referencia` = '" & classPrincipal.SetStringMySql(txtReferenciaDevolucao.Text.Trim(), False) & "', "
                vSql &= "`valor` = " & classPrincipal.SetDoubleMySql(txtValorDevolucao.Text) & ", "
                vSql &= "`data_inicio` = '" & Format(dtpInicioDevolucao.Value, "yyyy-MM-dd") & "', "
                vSql &= "`data_termino` = '" & Format(dtpTerminoDevolucao.Value, "yyyy-MM-dd") & "', "
                ' The entry is stamped with the value returned by classPrincipal.GetDataHoraMySQL,
                ' formatted as a MySQL datetime, and with the logged-in user's id.
                vSql &= "`data_hora_usuario` = '" & Format(classPrincipal.GetDataHoraMySQL(), "yyyy-MM-dd HH:mm:ss") & "',"
                vSql &= "`id_usuario` = '" & classPrincipal.usuario.id & "' "
            End If

            ' The refresh and the form reset run only when Executar reports success, so after a
            ' failed insert the typed values stay on screen for another attempt.
            If classMySQL.Executar(vSql, True, True, 0) Then
                If integracao_fatwin = "S" Then
                    ' The list that is refreshed matches the table written: FatWin convênios here,
                    ' the local details otherwise.
                    ListarDetalhesFatWinConvenios()
                Else
                    ListarDetalhes()
                End If
                ' Clicking the new-devolução button through code runs its Click handler to start
                ' the next entry.
                btNovaDevolucao.PerformClick()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Saves a diverso with the same two-branch flow as the devolução handler, reading cmbDiversos,
    ''' txtValorDiverso, txtReferenciaDiverso and the Diverso date pickers, and also refusing a zero
    ''' value. In FatWin mode it writes to the convenios table as well.
    ''' </summary>
    Private Sub btSalvarDiverso_Click(sender As Object, e As EventArgs) Handles btSalvarDiverso.Click
        Dim vControles() As Control = {txtIdUc, _
                                      cmbDiversos, _
                                      txtValorDiverso}

        Dim vMsg As String = classPrincipal.TestarCampos(vControles)
        If vMsg.Length > 0 Then
            MsgBox(vMsg, MsgBoxStyle.Critical, "Erro ao salvar")
        Else
            If Convert.ToDouble(txtValorDiverso.Text) = 0 Then
                MsgBox("O valor do diverso não pode ser igual a zero!", MsgBoxStyle.Exclamation)
                txtValorDiverso.Select()
                txtValorDiverso.SelectAll()
                Exit Sub
            End If

            Dim vSql As String = ""
            Dim rsConsumidor As ADODB.Recordset = New ADODB.Recordset

            If integracao_fatwin = "S" Then
                vSql = "SELECT `cons_id`, `zona`, `livro`, `conta` "
                vSql &= "FROM `" & classPrincipal.strBD_FatWin & "`.`unidade_consumidora` "
                vSql &= "WHERE `unid_id` = '" & classPrincipal.SetStringMySql(txtUnidIdFatwin.Text, False) & "' "
                ' Same group filter as the devolução save: group A only, or else group B together
                ' with units whose group is empty.
                vSql &= "AND (`grupo` = " & IIf(rbGrupoA.Checked, "'A'", "'B' OR `grupo` = ''") & ") "
                If classMySQL.Consultar(vSql, rsConsumidor, True, True) Then
                    If rsConsumidor.RecordCount = 1 Then
                        vSql = "INSERT INTO `" & classPrincipal.strBD_FatWin & "`.`convenios` SET "
                        vSql &= "`zona` = '" & classPrincipal.SetStringMySql(rsConsumidor("zona").Value.ToString, False) & "', "
                        vSql &= "`livro` = '" & classPrincipal.SetStringMySql(rsConsumidor("livro").Value.ToString, False) & "', "
                        vSql &= "`conta` = '" & classPrincipal.SetStringMySql(rsConsumidor("conta").Value.ToString, False) & "', "
                        vSql &= "`cons_id` = " & rsConsumidor("cons_id").Value & ", "
                        vSql &= "`unid_id` = '" & classPrincipal.SetStringMySql(txtUnidIdFatwin.Text, False) & "', "
                        ' Stored in the convenio column, the same column the devolução save uses;
                        ' only the first 10 characters of the item, the code, are kept.
                        vSql &= "`convenio` = '" & classPrincipal.SetStringMySql(Strings.Left(cmbDiversos.SelectedItem.ToString(), 10), False) & "', "
                        vSql &= "`valor` = " & classPrincipal.SetDoubleMySql(txtValorDiverso.Text) & ", "
                        vSql &= "`dt_ini` = '" & Format(dtpInicioDiverso.Value, "yyyy-MM-dd") & "', "
                        vSql &= "`dt_fim` = '" & Format(dtpTerminoDiverso.Value, "yyyy-MM-dd") & "', "
                        vSql &= "`ref` = '" & classPrincipal.SetStringMySql(txtReferenciaDiverso.Text.Trim(), False) & "', "
                        vSql &= "`sit` = 'Novo', "
                        vSql &= "`dt_cadastro` = CURRENT_DATE(), "
                        vSql &= "`dt_alteracao` = '0000-00-00', "
                        vSql &= "`dt_cancelado` = '0000-00-00', "
                        vSql &= "`dt_removido` = '0000-00-00', "
                        vSql &= "`motivo` = '' "
                    Else
                        MsgBox("Não foi possível identificar a unidade consumidora!", MsgBoxStyle.Critical, "Erro ao salvar")
                        Exit Sub
                    End If
                Else
                    Exit Sub
                End If
            Else
                vSql = "INSERT INTO `convenios_taxas_diversos` SET "
                vSql &= "`id_consumidor` = " & IIf(txtIdConsumidor.Text = "", "NULL", "'" & classPrincipal.SetStringMySql(txtIdConsumidor.Text, False) & "'") & ", "
                vSql &= "`id_uc` = '" & classPrincipal.SetStringMySql(txtIdUc.Text, False) & "', "
                ' Unlike the devolução handler, SelectedItem is converted with ToString before
                ' slicing; the split into code (first 10 characters) and description (from
                ' position 14) is the same.
                vSql &= "`id_codigo` = " & Strings.Left(cmbDiversos.SelectedItem.ToString(), 10) & ", "
                vSql &= "`descricao` = '" & classPrincipal.SetStringMySql(Mid(cmbDiversos.SelectedItem.ToString(), 14), False) & "', "
                vSql &= "`referencia` = '" & classPrincipal.SetStringMySql(txtReferenciaDiverso.Text.Trim(), False) & "', "
                vSql &= "`valor` = " & classPrincipal.SetDoubleMySql(txtValorDiverso.Text) & ", "
                vSql &= "`data_inicio` = '" & Format(dtpInicioDiverso.Value, "yyyy-MM-dd") & "', "
                vSql &= "`data_termino` = '" & Format(dtpTerminoDiverso.Value, "yyyy-MM-dd") & "', "
                vSql &= "`data_hora_usuario` = '" & Format(classPrincipal.GetDataHoraMySQL(), "yyyy-MM-dd HH:mm:ss") & "',"
                vSql &= "`id_usuario` = '" & classPrincipal.usuario.id & "' "
            End If

            If classMySQL.Executar(vSql, True, True, 0) Then
                If integracao_fatwin = "S" Then
                    ListarDetalhesFatWinConvenios()
                Else
                    ListarDetalhes()
                End If
                btNovoDiverso.PerformClick()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Saves a taxa. The flow matches the diverso handler, but in FatWin mode the row goes to the
    ''' taxas table, the code goes in the codigo column, and the taxas list is refreshed afterwards.
    ''' </summary>
    Private Sub btSalvarTaxa_Click(sender As Object, e As EventArgs) Handles btSalvarTaxa.Click
        Dim vControles() As Control = {txtIdUc, _
                                      cmbTaxas, _
                                      txtValorTaxa}

        Dim vMsg As String = classPrincipal.TestarCampos(vControles)
        If vMsg.Length > 0 Then
            MsgBox(vMsg, MsgBoxStyle.Critical, "Erro ao salvar")
        Else
            If txtValorTaxa.Text = 0 Then
                MsgBox("O valor da taxa não pode ser igual a zero!", MsgBoxStyle.Exclamation)
                txtValorTaxa.Select()
                txtValorTaxa.SelectAll()
                Exit Sub
            End If

            Dim vSql As String = ""
            Dim rsConsumidor As ADODB.Recordset = New ADODB.Recordset

            If integracao_fatwin = "S" Then
                vSql = "SELECT `cons_id`, `zona`, `livro`, `conta` "
                vSql &= "FROM `" & classPrincipal.strBD_FatWin & "`.`unidade_consumidora` "
                vSql &= "WHERE `unid_id` = '" & classPrincipal.SetStringMySql(txtUnidIdFatwin.Text, False) & "' "
                vSql &= "AND (`grupo` = " & IIf(rbGrupoA.Checked, "'A'", "'B' OR `grupo` = ''") & ") "
                If classMySQL.Consultar(vSql, rsConsumidor, True, True) Then
                    If rsConsumidor.RecordCount = 1 Then
                        vSql = "INSERT INTO `" & classPrincipal.strBD_FatWin & "`.`taxas` SET "
                        vSql &= "`zona` = '" & classPrincipal.SetStringMySql(rsConsumidor("zona").Value.ToString, False) & "', "
                        vSql &= "`livro` = '" & classPrincipal.SetStringMySql(rsConsumidor("livro").Value.ToString, False) & "', "
                        vSql &= "`conta` = '" & classPrincipal.SetStringMySql(rsConsumidor("conta").Value.ToString, False) & "', "
                        vSql &= "`cons_id` = " & rsConsumidor("cons_id").Value & ", "
                        vSql &= "`unid_id` = '" & classPrincipal.SetStringMySql(txtUnidIdFatwin.Text, False) & "', "
                        ' FatWin taxa items may end with " - R$ value" (see CarregaTaxasFatWin),
                        ' but Left(…, 10) still takes only the code.
                        vSql &= "`codigo` = '" & classPrincipal.SetStringMySql(Strings.Left(cmbTaxas.SelectedItem.ToString(), 10), False) & "', "
                        vSql &= "`valor` = " & classPrincipal.SetDoubleMySql(txtValorTaxa.Text) & ", "
                        vSql &= "`dt_ini` = '" & Format(dtpInicioTaxa.Value, "yyyy-MM-dd") & "', "
                        vSql &= "`dt_fim` = '" & Format(dtpTerminoTaxa.Value, "yyyy-MM-dd") & "', "
                        vSql &= "`ref` = '" & classPrincipal.SetStringMySql(txtReferenciaTaxa.Text.Trim(), False) & "', "
                        vSql &= "`sit` = 'Novo', "
                        vSql &= "`dt_cadastro` = CURRENT_DATE(), "
                        vSql &= "`dt_alteracao` = '0000-00-00', "
                        vSql &= "`dt_cancelado` = '0000-00-00', "
                        vSql &= "`dt_removido` = '0000-00-00', "
                        vSql &= "`motivo` = '' "
                    Else
                        MsgBox("Não foi possível identificar a unidade consumidora!", MsgBoxStyle.Critical, "Erro ao salvar")
                        Exit Sub
                    End If
                Else
                    Exit Sub
                End If
            Else
                vSql = "INSERT INTO `convenios_taxas_diversos` SET "
                vSql &= "`id_consumidor` = " & IIf(txtIdConsumidor.Text = "", "NULL", "'" & classPrincipal.SetStringMySql(txtIdConsumidor.Text, False) & "'") & ", "
                vSql &= "`id_uc` = '" & classPrincipal.SetStringMySql(txtIdUc.Text, False) & "', "
                vSql &= "`id_codigo` = " & Strings.Left(cmbTaxas.SelectedItem.ToString(), 10) & ", "
                vSql &= "`descricao` = '" & classPrincipal.SetStringMySql(Mid(cmbTaxas.SelectedItem.ToString(), 14), False) & "', "
                vSql &= "`referencia` = '" & classPrincipal.SetStringMySql(txtReferenciaTaxa.Text.Trim(), False) & "', "
                vSql &= "`valor` = " & classPrincipal.SetDoubleMySql(txtValorTaxa.Text) & ", "
                vSql &= "`data_inicio` = '" & Format(dtpInicioTaxa.Value, "yyyy-MM-dd") & "', "
                vSql &= "`data_termino` = '" & Format(dtpTerminoTaxa.Value, "yyyy-MM-dd") & "', "
                vSql &= "`data_hora_usuario` = '" & Format(classPrincipal.GetDataHoraMySQL(), "yyyy-MM-dd HH:mm:ss") & "',"
                vSql &= "`id_usuario` = '" & classPrincipal.usuario.id & "' "
            End If

            If classMySQL.Executar(vSql, True, True, 0) Then
                If integracao_fatwin = "S" Then
                    ListarDetalhesFatWinTaxas()
                Else
                    ListarDetalhes()
                End If
                btNovaTaxa.PerformClick()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Acts only when the list has items and something is selected (SelectedIndex above -1). The
    ''' code, the first 10 characters of the item, is passed to GetInfoConvenio.
    ''' </summary>
    Private Sub cmbConvenios_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbConvenios.SelectedIndexChanged
        If cmbConvenios.Items.Count > 0 And cmbConvenios.SelectedIndex > -1 Then
            GetInfoConvenio(Strings.Left(cmbConvenios.SelectedItem, 10))
            ' Focus moves to the value box with its text selected for overwriting, but only when
            ' the box is enabled.
            If txtValorConvenio.Enabled Then
                txtValorConvenio.Select()
                txtValorConvenio.SelectAll()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same as the convênio selection: the 10-character code goes to GetInfoDevolucao, then the
    ''' value box gets focus if it is enabled.
    ''' </summary>
    Private Sub cmbDevolucoes_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbDevolucoes.SelectedIndexChanged
        If cmbDevolucoes.Items.Count > 0 And cmbDevolucoes.SelectedIndex > -1 Then
            GetInfoDevolucao(Strings.Left(cmbDevolucoes.SelectedItem, 10))
            If txtValorDevolucao.Enabled Then
                txtValorDevolucao.Select()
                txtValorDevolucao.SelectAll()
            End If
        End If
    End Sub
#End Region

#Region "Métodos"

    ''' <summary>
    ''' Fills cmbConvenios from the local codigo table with active codes whose id lies between
    ''' 9030000001 and 9030999999, ordered by id. Each item reads "id - descricao", and the save and
    ''' selection handlers depend on the id being the first 10 characters. The list is cleared
    ''' first, so it stays empty if the query fails.
    ''' </summary>
    Private Sub CarregaConvenios()
        Dim vSql As String = ""
        Dim rsConvenio As ADODB.Recordset = New ADODB.Recordset

        cmbConvenios.Items.Clear()
        vSql = "SELECT `id`, `descricao` "
        vSql &= "FROM `codigo` "
        vSql &= "WHERE `id` BETWEEN 9030000001 AND 9030999999 "
        vSql &= "AND `ativo` = 1 "
        vSql &= "ORDER BY `id` "
        If classMySQL.Consultar(vSql, rsConvenio, True, True) Then
            Do While Not rsConvenio.EOF
                ' The & operator turns the numeric id into text before " - " and the description
                ' are appended.
                cmbConvenios.Items.Add(rsConvenio("id").Value & " - " & rsConvenio("descricao").Value.ToString())
                rsConvenio.MoveNext()
            Loop
        End If
    End Sub

    ''' <summary>
    ''' FatWin counterpart of CarregaConvenios. Codes come from the codigos table of the FatWin
    ''' database and are matched by the text prefix '9030' of num rather than a numeric range, with
    ''' no active-flag filter.
    ''' </summary>
    Private Sub CarregaConveniosFatWin()
        Dim vSql As String = ""
        Dim rsConvenio As ADODB.Recordset = New ADODB.Recordset

        cmbConvenios.Items.Clear()
        vSql = "SELECT `num`, `descri` "
        vSql &= "FROM `" & classPrincipal.strBD_FatWin & "`.`codigos` "
        vSql &= "WHERE LEFT(`num`, 4) = '9030' "
        vSql &= "ORDER BY `num` "
        If classMySQL.Consultar(vSql, rsConvenio, True, True) Then
            Do While Not rsConvenio.EOF
                cmbConvenios.Items.Add(rsConvenio("num").Value.ToString() & " - " & rsConvenio("descri").Value.ToString())
                rsConvenio.MoveNext()
            Loop
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as CarregaConvenios, for active devolução ids from 9070000001 to 9070999999.
    ''' </summary>
    Private Sub CarregaDevolucoes()
        Dim vSql As String = ""
        Dim rsDevolucao As ADODB.Recordset = New ADODB.Recordset

        cmbDevolucoes.Items.Clear()
        vSql = "SELECT `id`, `descricao` "
        vSql &= "FROM `codigo` "
        vSql &= "WHERE `id` BETWEEN 9070000001 AND 9070999999 "
        vSql &= "AND `ativo` = 1 "
        vSql &= "ORDER BY `id` "
        If classMySQL.Consultar(vSql, rsDevolucao, True, True) Then
            Do While Not rsDevolucao.EOF
                cmbDevolucoes.Items.Add(rsDevolucao("id").Value & " - " & rsDevolucao("descricao").Value.ToString())
                rsDevolucao.MoveNext()
            Loop
        End If
    End Sub

    ''' <summary>
    ''' FatWin devolução codes, chosen by the '9070' prefix of num, with the same "num - descri"
    ''' item layout.
    ''' </summary>
    Private Sub CarregaDevolucoesFatWin()
        Dim vSql As String = ""
        Dim rsDevolucao As ADODB.Recordset = New ADODB.Recordset

        cmbDevolucoes.Items.Clear()
        vSql = "SELECT `num`, `descri` "
        vSql &= "FROM `" & classPrincipal.strBD_FatWin & "`.`codigos` "
        vSql &= "WHERE LEFT(`num`, 4) = '9070' "
        vSql &= "ORDER BY `num` "
        If classMySQL.Consultar(vSql, rsDevolucao, True, True) Then
            Do While Not rsDevolucao.EOF
                cmbDevolucoes.Items.Add(rsDevolucao("num").Value.ToString() & " - " & rsDevolucao("descri").Value.ToString())
                rsDevolucao.MoveNext()
            Loop
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for active diverso ids from 9080000001 to 9080999999.
    ''' </summary>
    Private Sub CarregaDiversos()
        Dim vSql As String = ""
        Dim rsDiverso As ADODB.Recordset = New ADODB.Recordset

        cmbDiversos.Items.Clear()
        vSql = "SELECT `id`, `descricao` "
        vSql &= "FROM `codigo` "
        vSql &= "WHERE `id` BETWEEN 9080000001 AND 9080999999 "
        vSql &= "AND `ativo` = 1 "
        vSql &= "ORDER BY `id` "
        If classMySQL.Consultar(vSql, rsDiverso, True, True) Then
            Do While Not rsDiverso.EOF
                cmbDiversos.Items.Add(rsDiverso("id").Value & " - " & rsDiverso("descricao").Value.ToString())
                rsDiverso.MoveNext()
            Loop
        End If
    End Sub

    ''' <summary>
    ''' FatWin diverso codes, chosen by the '9080' prefix of num.
    ''' </summary>
    Private Sub CarregaDiversosFatWin()
        Dim vSql As String = ""
        Dim rsDiverso As ADODB.Recordset = New ADODB.Recordset

        cmbDiversos.Items.Clear()
        vSql = "SELECT `num`, `descri` "
        vSql &= "FROM `" & classPrincipal.strBD_FatWin & "`.`codigos` "
        vSql &= "WHERE LEFT(`num`, 4) = '9080' "
        vSql &= "ORDER BY `num` "
        If classMySQL.Consultar(vSql, rsDiverso, True, True) Then
            Do While Not rsDiverso.EOF
                cmbDiversos.Items.Add(rsDiverso("num").Value.ToString() & " - " & rsDiverso("descri").Value.ToString())
                rsDiverso.MoveNext()
            Loop
        End If
    End Sub

    ''' <summary>
    ''' Taxas are also filtered by phase: only codes whose fase equals the text of txtFaseLigacao at
    ''' call time appear, so the list has to be reloaded whenever that text changes.
    ''' </summary>
    Private Sub CarregaTaxas()
        Dim vSql As String = ""
        Dim rsTaxa As ADODB.Recordset = New ADODB.Recordset

        cmbTaxas.Items.Clear()
        vSql = "SELECT `id`, `descricao` "
        vSql &= "FROM `codigo` "
        vSql &= "WHERE `id` BETWEEN 9040000001 AND 9040999999 "
        vSql &= "AND `fase` = '" & classPrincipal.SetStringMySql(txtFaseLigacao.Text, False) & "' "
        vSql &= "AND `ativo` = 1 "
        vSql &= "ORDER BY `id` "
        If classMySQL.Consultar(vSql, rsTaxa, True, True) Then
            Do While Not rsTaxa.EOF
                cmbTaxas.Items.Add(rsTaxa("id").Value & " - " & rsTaxa("descricao").Value.ToString())
                rsTaxa.MoveNext()
            Loop
        End If
    End Sub

    ''' <summary>
    ''' The FatWin taxa query also reads valor, which is used only in the item text.
    ''' </summary>
    Private Sub CarregaTaxasFatWin()
        Dim vSql As String = ""
        Dim rsTaxa As ADODB.Recordset = New ADODB.Recordset

        cmbTaxas.Items.Clear()
        vSql = "SELECT `num`, `descri`, `valor` "
        vSql &= "FROM `" & classPrincipal.strBD_FatWin & "`.`codigos` "
        vSql &= "WHERE LEFT(`num`, 4) = '9040' "
        vSql &= "ORDER BY `num` "
        If classMySQL.Consultar(vSql, rsTaxa, True, True) Then
            Do While Not rsTaxa.EOF
                ' When valor's text is anything other than "0,00", " - R$ " and the value are
                ' appended, giving for example "9040000001 - Some text - R$ 12,50"; a value of
                ' "0,00" gives just "9040000001 - Some text". Either way the code still occupies
                ' the first 10 characters, which the taxa save relies on.
                cmbTaxas.Items.Add(rsTaxa("num").Value.ToString() & " - " & rsTaxa("descri").Value.ToString() & IIf(rsTaxa("valor").Value.ToString() <> "0,00", " - R$ " & rsTaxa("valor").Value.ToString(), ""))
                rsTaxa.MoveNext()
            Loop
        End If
    End Sub

#End Region

End Class
