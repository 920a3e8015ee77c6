Imports Modulos

Partial Public Class frmConveniosTaxasDiversos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Resets the working fields before the controls are built. CStr(0) gives "0", so every later
    ''' test for "S" takes the local-table path until the setting is read.
    ''' </summary>
    Public Sub New()
        protocolo = ""
        codigoClassificacaoComercial = ""
        idUnidadeConsumidora = ""
        integracao_fatwin = CStr(0)
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Builds the form bound to one unit. LocalizarUC runs before integracao_fatwin is read from
    ''' configuration at the end, so during that first lookup the field still holds "0" and the
    ''' listing takes the local branch. Only the handlers that run afterwards see the configured
    ''' value.
    ''' </summary>
    Public Sub New(ByVal pProtocolo As String, ByVal pCodigoClassificacaoComercial As String, ByVal pIdConsumidor As String, ByVal pIdUnidadeConsumidora As String)
        protocolo = ""
        codigoClassificacaoComercial = ""
        idUnidadeConsumidora = ""
        integracao_fatwin = CStr(0)
        InitializeComponent()

        protocolo = pProtocolo
        codigoClassificacaoComercial = pCodigoClassificacaoComercial
        idUnidadeConsumidora = pIdUnidadeConsumidora
        ' An empty id becomes 0. Otherwise the text is converted to LocalizarUC's Integer
        ' parameter. LocalizarUC may close the form when the unit has no FatWin id.
        LocalizarUC(IIf(idUnidadeConsumidora = "", 0, idUnidadeConsumidora))
        ' The unit was fixed by the caller, so the controls for typing, searching or clearing a
        ' different unit are switched off.
        txtIdUc.Enabled = False
        btPesquisarUC.Enabled = False
        btLimparFormUC.Enabled = False
        ' Called once per construction with the protocol, the classification code and "I", after
        ' the unit lookup.
        classPrincipal.InserirRegistro(protocolo, codigoClassificacaoComercial, "I", 0, 0, "", 0, "", 0, "", "")
        ' Every handler compares this value with exactly "S". Any other text selects the local
        ' table convenios_taxas_diversos.
        integracao_fatwin = classPrincipal.GetConfig("bd.utilizar.fatwin", "N", "", "")
    End Sub

    ''' <summary>
    ''' Validates the entry fields, then builds a single INSERT or UPDATE. An empty
    ''' txtCodigoConvenio means insert, and otherwise the row with that id is updated. The statement
    ''' targets the FatWin convenios table or the local table, depending on integracao_fatwin. On
    ''' success it refreshes the list and resets the entry fields.
    ''' </summary>
    Private Sub btSalvarConvenio_Click(sender As System.Object, e As System.EventArgs) Handles btSalvarConvenio.Click
        Dim vControles(2) As Control
        Dim vTestarCampos As String
        Dim vSql As String
        Dim rsUC As ADODB.Recordset
        Dim vErro As Integer
        Dim vIdUc As Long
        Dim vUnidIdFatwin As Long
        Dim vIdConsumidor As Long
        Dim vIdConvenio As Long

        vControles(0) = txtIdUc
        vControles(1) = cmbConvenios
        vControles(2) = txtValorConvenio
        ' TestarCampos returns an empty string when the three controls pass, and otherwise a
        ' message that is shown before the handler stops.
        vTestarCampos = classPrincipal.TestarCampos(vControles)

        If vTestarCampos.Length > 0 Then
            MsgBox(vTestarCampos, vbCritical, "Erro ao salvar")
            Exit Sub
        End If

        ' The text is read in the current culture, so the default "0,00" converts to 0 under a
        ' comma-decimal culture and is rejected here.
        If Convert.ToDouble(txtValorConvenio.Text) = 0 Then
            MsgBox("O valor do convênio não pode ser igual a zero!", vbExclamation)
            txtValorConvenio.Select()
            txtValorConvenio.SelectAll()
            Exit Sub
        End If

        ' An empty code leaves vIdConvenio at 0 and marks a new record. A non-empty code must
        ' parse as a Long, because it becomes the WHERE id of the update.
        If txtCodigoConvenio.Text <> "" AndAlso Not Long.TryParse(txtCodigoConvenio.Text, vIdConvenio) Then
            MsgBox("Código do convênio inválido!", vbCritical, "Erro ao salvar")
            Exit Sub
        End If

        ' The FatWin path needs only the FatWin unit id. The local path needs txtIdUc plus an
        ' optional consumer id.
        If integracao_fatwin = "S" Then
            If Not Long.TryParse(txtUnidIdFatwin.Text, vUnidIdFatwin) Then
                MsgBox("Unidade consumidora inválida!", vbCritical, "Erro ao salvar")
                Exit Sub
            End If
        Else
            If Not Long.TryParse(txtIdUc.Text, vIdUc) Then
                MsgBox("Unidade consumidora inválida!", vbCritical, "Erro ao salvar")
                txtIdUc.Select()
                Exit Sub
            End If
            ' An empty consumer is allowed and is written as NULL further down.
            If txtIdConsumidor.Text <> "" AndAlso Not Long.TryParse(txtIdConsumidor.Text, vIdConsumidor) Then
                MsgBox("Consumidor inválido!", vbCritical, "Erro ao salvar")
                Exit Sub
            End If
        End If

        ' An empty vSql after the branch below signals that no unique unit was found, and the
        ' check before execution relies on it.
        vSql = ""
        rsUC = New ADODB.Recordset
        If integracao_fatwin = "S" Then
            vSql = "SELECT `cons_id`, `zona`, `livro`, `conta` "
            vSql &= "FROM `" & classPrincipal.strBD_FatWin & "`.`unidade_consumidora` "
            vSql &= "WHERE `unid_id` = " & vUnidIdFatwin.ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
            ' Group A gives "AND (`grupo` = 'A')". Anything else gives "AND (`grupo` = 'B' OR
            ' `grupo` = '')", and the parentheses keep the OR from escaping the unit-id condition.
            vSql &= "AND (`grupo` = " & IIf(rbGrupoA.Checked, "'A'", "'B' OR `grupo` = ''") & ") "
            Dim vSqlUC As String = vSql
            vSql = ""
            If classMySQL.Consultar(vSqlUC, rsUC, True, True) Then
                ' The statement is built only when exactly one unit row matches. Zero or several
                ' matches leave vSql empty, which produces the "not located" message.
                If rsUC.RecordCount = 1 Then
                    If txtCodigoConvenio.Text = "" Then
                        vSql = "INSERT INTO `" & classPrincipal.strBD_FatWin & "`.`convenios` SET "
                    Else
                        vSql = "UPDATE `" & classPrincipal.strBD_FatWin & "`.`convenios` SET "
                    End If
                    ' zona, livro, conta and cons_id are copied from the FatWin unit row, so the
                    ' agreement carries that unit's values.
                    vSql &= "`zona` = '" & rsUC.Fields("zona").Value.ToString & "', "
                    vSql &= "`livro` = '" & rsUC.Fields("livro").Value.ToString & "', "
                    vSql &= "`conta` = '" & rsUC.Fields("conta").Value.ToString & "', "
                    vSql &= "`cons_id` = " & rsUC.Fields("cons_id").Value & ", "
                    vSql &= "`unid_id` = " & vUnidIdFatwin.ToString(System.Globalization.CultureInfo.InvariantCulture) & ", "
                    ' Left 10 here, and Mid from 14 in the local branch, split an item laid out as
                    ' a ten-character code, three separator characters, then the description.
                    vSql &= "`convenio` = '" & Microsoft.VisualBasic.Strings.Left(cmbConvenios.SelectedItem.ToString(), 10) & "', "
                    vSql &= "`valor` = " & classPrincipal.SetDoubleMySql(txtValorConvenio.Text) & ", "
                    ' Dates are written as yyyy-MM-dd whatever the user's culture is.
                    vSql &= "`dt_ini` = '" & Format(dtpInicioConvenio.Value, "yyyy-MM-dd") & "', "
                    vSql &= "`dt_fim` = '" & Format(dtpTerminoConvenio.Value, "yyyy-MM-dd") & "', "
                    vSql &= "`ref` = '" & classPrincipal.SetStringMySql(txtReferenciaConvenio.Text.Trim, False) & "', "
                    ' A new row gets sit "Novo" and today's registration date. An edit gets
                    ' "Alterado" and today's change date, leaving the registration date untouched.
                    ' Both paths clear the cancellation and removal fields, so saving over a
                    ' removed agreement makes it active again.
                    If txtCodigoConvenio.Text = "" Then
                        vSql &= "`sit` = '" & "Novo" & "', "
                        vSql &= "`dt_cadastro` = CURRENT_DATE(), "
                        vSql &= "`dt_alteracao` = '0000-00-00', "
                    Else
                        vSql &= "`sit` = '" & "Alterado" & "', "
                        vSql &= "`dt_alteracao` = CURRENT_DATE(), "
                    End If
                    vSql &= "`dt_cancelado` = '0000-00-00', "
                    vSql &= "`dt_removido` = '0000-00-00', "
                    vSql &= "`motivo` = '' "
                    If Not txtCodigoConvenio.Text = "" Then
                        vSql &= "WHERE `id` = " & vIdConvenio.ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                    End If
                End If
            End If
            ' The recordset is closed only after its fields have been copied into the statement
            ' text.
            If rsUC.State = ADODB.ObjectStateEnum.adStateOpen Then rsUC.Close()
        Else
            ' The local path runs no lookup and always produces a statement, so the empty-vSql
            ' message can only come from the FatWin path.
            If txtCodigoConvenio.Text = "" Then
                vSql = "INSERT INTO `convenios_taxas_diversos` SET "
            Else
                vSql = "UPDATE `convenios_taxas_diversos` SET "
            End If
            vSql &= "`id_consumidor` = " & IIf(txtIdConsumidor.Text = "", "NULL", vIdConsumidor.ToString(System.Globalization.CultureInfo.InvariantCulture)) & ", "
            vSql &= "`id_uc` = " & vIdUc.ToString(System.Globalization.CultureInfo.InvariantCulture) & ", "
            ' The code is written without quotes, so the first ten characters of the item must be
            ' numeric text.
            vSql &= "`id_codigo` = " & (Microsoft.VisualBasic.Left(cmbConvenios.SelectedItem, 10)) & ", "
            vSql &= "`descricao` = '" & classPrincipal.SetStringMySql(Mid(cmbConvenios.SelectedItem, 14), False) & "', "
            vSql &= "`referencia` = '" & classPrincipal.SetStringMySql(txtReferenciaConvenio.Text.Trim, False) & "', "
            vSql &= "`valor` = " & classPrincipal.SetDoubleMySql(txtValorConvenio.Text) & ", "
            vSql &= "`data_inicio` = '" & Format(dtpInicioConvenio.Value, "yyyy-MM-dd") & "', "
            vSql &= "`data_termino` = '" & Format(dtpTerminoConvenio.Value, "yyyy-MM-dd") & "', "
            ' The audit timestamp comes from GetDataHoraMySQL rather than the local clock.
            vSql &= "`data_hora_usuario` = '" & Format(classPrincipal.GetDataHoraMySQL, "yyyy-MM-dd HH:mm:ss") & "',"
            vSql &= "`id_usuario` = '" & classPrincipal.usuario.id & "' "
            If Not txtCodigoConvenio.Text = "" Then
                vSql &= "WHERE `id` = " & vIdConvenio.ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
            End If
        End If

        If vSql = "" Then
            MsgBox("Unidade consumidora não localizada!", vbCritical, "Erro ao salvar")
            Exit Sub
        End If

        ' The list refresh and the field reset happen only on success. On failure the typed values
        ' stay in place and vErro is not examined here.
        If classMySQL.Executar(vSql, True, True, vErro) Then
            If integracao_fatwin = "S" Then
                ListarDetalhesFatWinConvenios()
            Else
                ListarDetalhes()
            End If
            ' Reuses the new-agreement handler to reload the combo box and restore the default
            ' value and dates.
            btNovoConvenio.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Prepares a blank agreement entry. The start date is the first day of the current month, for
    ''' example 17 March gives 1 March, and the end date is always 31 December 2050.
    ''' </summary>
    Private Sub btNovoConvenio_Click(sender As System.Object, e As System.EventArgs) Handles btNovoConvenio.Click
        Dim vAgora As Date = classPrincipal.GetDataHoraMySQL

        If integracao_fatwin = "S" Then
            CarregaConveniosFatWin()
        Else
            CarregaConvenios()
        End If
        txtCodigoConvenio.Clear()
        ' "0,00" assumes a comma-decimal culture, matching the parsing in the save handler and in
        ' the LostFocus handlers.
        txtValorConvenio.Text = "0,00"
        txtReferenciaConvenio.Clear()
        dtpInicioConvenio.Value = DateSerial(vAgora.Year, vAgora.Month, 1)
        dtpTerminoConvenio.Value = DateSerial(2050, 12, 31)
        cmbConvenios.Select()
    End Sub

    Private Sub btNovaDevolucao_Click(sender As System.Object, e As System.EventArgs) Handles btNovaDevolucao.Click
        Dim vAgora As Date = classPrincipal.GetDataHoraMySQL

        If integracao_fatwin = "S" Then
            CarregaDevolucoesFatWin()
        Else
            CarregaDevolucoes()
        End If
        txtValorDevolucao.Text = "0,00"
        txtReferenciaDevolucao.Clear()
        dtpInicioDevolucao.Value = DateSerial(vAgora.Year, vAgora.Month, 1)
        ' The end date is the last day of the start month: 1 February plus one month is 1 March,
        ' and minus one day gives 28 or 29 February.
        dtpTerminoDevolucao.Value = dtpInicioDevolucao.Value.AddMonths(1).AddDays(-1)
        cmbDevolucoes.Select()
    End Sub

    Private Sub btNovoDiverso_Click(sender As System.Object, e As System.EventArgs) Handles btNovoDiverso.Click
        Dim vAgora As Date = classPrincipal.GetDataHoraMySQL

        If integracao_fatwin = "S" Then
            CarregaDiversosFatWin()
        Else
            CarregaDiversos()
        End If

        txtValorDiverso.Text = "0,00"
        txtReferenciaDiverso.Clear()
        dtpInicioDiverso.Value = DateSerial(vAgora.Year, vAgora.Month, 1)
        dtpTerminoDiverso.Value = dtpInicioDiverso.Value.AddMonths(1).AddDays(-1)
        cmbDiversos.Select()
    End Sub

    Private Sub btNovaTaxa_Click(sender As System.Object, e As System.EventArgs) Handles btNovaTaxa.Click
        Dim vAgora As Date = classPrincipal.GetDataHoraMySQL

        If integracao_fatwin = "S" Then
            CarregaTaxasFatWin()
        Else
            CarregaTaxas()
        End If
        txtValorTaxa.Text = "0,00"
        txtReferenciaTaxa.Clear()
        dtpInicioTaxa.Value = DateSerial(vAgora.Year, vAgora.Month, 1)
        dtpTerminoTaxa.Value = dtpInicioTaxa.Value.AddMonths(1).AddDays(-1)
        cmbTaxas.Select()
    End Sub

    ''' <summary>
    ''' Acts only when exactly one row is selected, and takes the id from the row's first column.
    ''' FatWin rows are not deleted but marked Removido with today's date. The FatWin agreement
    ''' listing still shows removed agreements, painted OrangeRed. The local table loses the row
    ''' outright.
    ''' </summary>
    Private Sub btExcluirConvenio_Click(sender As System.Object, e As System.EventArgs) Handles btExcluirConvenio.Click
        Dim vSql As String
        Dim rsUC As ADODB.Recordset
        Dim vErro As Integer
        If lvConvenios.SelectedItems.Count = 1 Then
            vSql = ""
            rsUC = New ADODB.Recordset
            If integracao_fatwin = "S" Then
                vSql = "UPDATE `" & classPrincipal.strBD_FatWin & "`.`convenios` SET `sit` = '" & "Removido" & "', `dt_removido` = CURRENT_DATE() "
                vSql &= "WHERE `id` = " & lvConvenios.SelectedItems(0).SubItems(0).Text & " "
            Else
                vSql = "DELETE FROM `convenios_taxas_diversos` "
                vSql &= "WHERE `id` = " & lvConvenios.SelectedItems(0).SubItems(0).Text & " "
            End If
            If classMySQL.Executar(vSql, True, True, vErro) Then
                If integracao_fatwin = "S" Then
                    ListarDetalhesFatWinConvenios()
                Else
                    ListarDetalhes()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Under FatWin, refunds live in the same convenios table as agreements and are told apart by
    ''' the 9070 code prefix. That is why this updates convenios and refreshes the listing that
    ''' rebuilds all three lists.
    ''' </summary>
    Private Sub btExcluirDevolucao_Click(sender As System.Object, e As System.EventArgs) Handles btExcluirDevolucao.Click
        Dim vSql As String
        Dim rsUC As ADODB.Recordset
        Dim vErro As Integer
        If lvDevolucoes.SelectedItems.Count = 1 Then
            vSql = ""
            rsUC = New ADODB.Recordset
            If integracao_fatwin = "S" Then
                vSql = "UPDATE `" & classPrincipal.strBD_FatWin & "`.`convenios` SET `sit` = '" & "Removido" & "', `dt_removido` = CURRENT_DATE() "
                vSql &= "WHERE `id` = " & lvDevolucoes.SelectedItems(0).SubItems(0).Text & " "
            Else
                vSql = "DELETE FROM `convenios_taxas_diversos` "
                vSql &= "WHERE `id` = " & lvDevolucoes.SelectedItems(0).SubItems(0).Text & " "
            End If
            If classMySQL.Executar(vSql, True, True, vErro) Then
                If integracao_fatwin = "S" Then
                    ListarDetalhesFatWinConvenios()
                Else
                    ListarDetalhes()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Miscellaneous services are also rows of FatWin convenios, told apart by the 9080 prefix, so
    ''' the same update and refresh as for agreements apply.
    ''' </summary>
    Private Sub btExcluirDiverso_Click(sender As System.Object, e As System.EventArgs) Handles btExcluirDiverso.Click
        Dim vSql As String
        Dim rsUC As ADODB.Recordset
        Dim vErro As Integer
        If lvDiversos.SelectedItems.Count = 1 Then
            vSql = ""
            rsUC = New ADODB.Recordset
            If integracao_fatwin = "S" Then
                vSql = "UPDATE `" & classPrincipal.strBD_FatWin & "`.`convenios` SET sit = '" & "Removido" & "', `dt_removido` = CURRENT_DATE() "
                vSql &= "WHERE `id` = " & lvDiversos.SelectedItems(0).SubItems(0).Text & " "
            Else
                vSql = "DELETE FROM `convenios_taxas_diversos` "
                vSql &= "WHERE `id` = " & lvDiversos.SelectedItems(0).SubItems(0).Text & " "
            End If
            If classMySQL.Executar(vSql, True, True, vErro) Then
                If integracao_fatwin = "S" Then
                    ListarDetalhesFatWinConvenios()
                Else
                    ListarDetalhes()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' FatWin fees are kept in a separate taxas table, so only the fee listing is rebuilt. The
    ''' local path deletes from the shared table and refreshes everything.
    ''' </summary>
    Private Sub btExcluirTaxa_Click(sender As System.Object, e As System.EventArgs) Handles btExcluirTaxa.Click
        Dim vSql As String
        Dim rsUC As ADODB.Recordset
        Dim vErro As Integer

        If lvTaxas.SelectedItems.Count = 1 Then
            vSql = ""
            rsUC = New ADODB.Recordset
            If integracao_fatwin = "S" Then
                vSql = "UPDATE `" & classPrincipal.strBD_FatWin & "`.`taxas` SET `sit` = '" & "Removido" & "', `dt_removido` = CURRENT_DATE() "
                vSql &= "WHERE `id` = " & lvTaxas.SelectedItems(0).SubItems(0).Text & " "
            Else
                vSql = "DELETE FROM `convenios_taxas_diversos` "
                vSql &= "WHERE `id` = " & lvTaxas.SelectedItems(0).SubItems(0).Text & " "
            End If
            If classMySQL.Executar(vSql, True, True, vErro) Then
                If integracao_fatwin = "S" Then
                    ListarDetalhesFatWinTaxas()
                Else
                    ListarDetalhes()
                End If
            End If
        End If
    End Sub

    Private Sub btFechar_Click(sender As System.Object, e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens a unit search that is given this form, the method name "LocalizarUC" and
    ''' p9RetornarResultado True. Show(Me) opens it modeless and owned by this form, so this handler
    ''' returns at once.
    ''' </summary>
    Private Sub btPesquisarUC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesquisarUC.Click
        Dim vPesquisa As New Apoio.UI.frmPesquisaSimples

        vPesquisa.p0TituloJanelaPesquisa = "Pesquisar Unidades Consumidoras"
        vPesquisa.p1FormOrigem = Me
        vPesquisa.p2MetodoOrigem = "LocalizarUC"
        vPesquisa.p3Tabela = "`uc`"
        vPesquisa.p4CriterioOpcional = ""
        vPesquisa.p5OrdemListagem = ""
        vPesquisa.p6Colunas = Cadastro.UI.modPesquisaSimples.p6_uc_colunas
        vPesquisa.p7ColunasLista = Cadastro.UI.modPesquisaSimples.p7_uc_colunasLista
        vPesquisa.p8ColunasFiltro = Cadastro.UI.modPesquisaSimples.p8_uc_colunasFiltro
        vPesquisa.p9RetornarResultado = True
        vPesquisa.p10GroupBy = ""
        vPesquisa.Show(Me)
    End Sub

    ''' <summary>
    ''' Clears the whole form, reloads all four combo boxes for the current mode and restores the
    ''' defaults. Unlike the new-entry buttons for refunds, miscellaneous services and fees, this
    ''' handler sets every end date to 31 December 2050.
    ''' </summary>
    Private Sub btLimparFormUC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btLimparFormUC.Click
        Dim vAgora As Date = classPrincipal.GetDataHoraMySQL

        ' LimparForm runs first so that the defaults written after it are not wiped.
        classPrincipal.LimparForm(Me)
        If integracao_fatwin = "S" Then
            CarregaConveniosFatWin()
            CarregaDevolucoesFatWin()
            CarregaDiversosFatWin()
            CarregaTaxasFatWin()
        Else
            CarregaConvenios()
            CarregaDevolucoes()
            CarregaDiversos()
            CarregaTaxas()
        End If
        ' The four value boxes return to "0,00", the same default the LostFocus handlers put into
        ' an empty box.
        txtValorConvenio.Text = "0,00"
        txtValorDiverso.Text = "0,00"
        txtValorDevolucao.Text = "0,00"
        txtValorTaxa.Text = "0,00"
        dtpInicioConvenio.Value = DateSerial(vAgora.Year, vAgora.Month, 1)
        dtpTerminoConvenio.Value = DateSerial(2050, 12, 31)
        dtpInicioDiverso.Value = DateSerial(vAgora.Year, vAgora.Month, 1)
        dtpTerminoDiverso.Value = DateSerial(2050, 12, 31)
        dtpInicioDevolucao.Value = DateSerial(vAgora.Year, vAgora.Month, 1)
        dtpTerminoDevolucao.Value = DateSerial(2050, 12, 31)
        dtpInicioTaxa.Value = DateSerial(vAgora.Year, vAgora.Month, 1)
        dtpTerminoTaxa.Value = DateSerial(2050, 12, 31)
        txtIdUc.Select()
    End Sub

    ''' <summary>
    ''' The refresh buttons reload only the combo box choices for the current mode. The listed
    ''' records are not re-queried.
    ''' </summary>
    Private Sub btRefreshConvenios_Click(sender As System.Object, e As System.EventArgs) Handles btRefreshConvenios.Click
        If integracao_fatwin = "S" Then
            CarregaConveniosFatWin()
        Else
            CarregaConvenios()
        End If
    End Sub

    Private Sub btRefreshDevolucoes_Click(sender As System.Object, e As System.EventArgs) Handles btRefreshDevolucoes.Click
        If integracao_fatwin = "S" Then
            CarregaDevolucoesFatWin()
        Else
            CarregaDevolucoes()
        End If
    End Sub

    Private Sub btRefreshDiversos_Click(sender As System.Object, e As System.EventArgs) Handles btRefreshDiversos.Click
        If integracao_fatwin = "S" Then
            CarregaDiversosFatWin()
        Else
            CarregaDiversos()
        End If
    End Sub

    Private Sub btRefreshTaxas_Click(sender As System.Object, e As System.EventArgs) Handles btRefreshTaxas.Click
        If integracao_fatwin = "S" Then
            CarregaTaxasFatWin()
        Else
            CarregaTaxas()
        End If
    End Sub
End Class
