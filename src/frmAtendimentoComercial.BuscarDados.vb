' Loads records from the MySQL database through ADODB recordsets and copies their fields into the
' attendance form's consumer-unit and consumer tabs, and runs the free-text search that fills the
' results grid. Each loader builds a SELECT by concatenating its id into the SQL, runs it through
' Consultar, and then turns stored single-letter codes into display text. The consumer loader can
' also check debts and instalment plans and, for one company id, calls the voting-place lookup,
' which writes into the same observation box. Pesquisar assembles its SQL from the form's column
' lists and the chosen filter, fills the grid, and adds a status image to each row.
Imports Modulos.classPrincipal
Imports Modulos.classMySQL

Imports ADODB

Partial Public Class frmAtendimentoComercial
    Inherits System.Windows.Forms.Form


#Region " Buscar Dados da UC "

    ''' <summary>
    ''' Fills the consumer-unit tab from the `uc` row whose id is pIdUc. The tab is emptied with
    ''' LimparForm first, and any id of zero or less stops there, so the tab is left emptied and no
    ''' query runs.
    ''' </summary>
    Private Sub LocalizarUnidade(ByVal pIdUc As Integer)

        Dim strSql As String = ""
        Dim objRs As New Recordset
        Dim strSituacao As String
        Dim strTipo As String
        Dim strRegiao As String

        LimparForm(TabPageUnidadeConsumidora)

        If pIdUc > 0 Then

            strSql = "SELECT * "
            strSql &= "FROM `uc` "
            strSql &= "WHERE `id` = " & pIdUc & " "

            ' Consultar returning False is reported as a query error, while a successful query
            ' with no rows is reported as "not found", so the two messages tell different failures
            ' apart.
            If Consultar(strSql, objRs, True, True) Then
                If objRs.RecordCount > 0 Then
                    ' UC
                    txtCodigoUc.Text = pIdUc
                    txtNomeUc.Text = objRs.Fields("nome").Value.ToString
                    txtEndereco.Text = objRs.Fields("endereco").Value.ToString
                    txtNumero.Text = objRs.Fields("numero").Value.ToString
                    txtComplemento.Text = objRs.Fields("complemento").Value.ToString
                    txtCep.Text = objRs.Fields("cep").Value.ToString
                    txtBairro.Text = objRs.Fields("bairro").Value.ToString
                    txtDistrito.Text = objRs.Fields("distrito").Value.ToString
                    txtMunicipio.Text = objRs.Fields("cidade").Value.ToString
                    txtUf.Text = objRs.Fields("uf").Value.ToString

                    txtClasse.Text = objRs.Fields("descricao_classe").Value.ToString
                    txtDiaVencto.Text = objRs.Fields("dia_vencimento").Value.ToString

                    txtTensao.Text = objRs.Fields("tensao").Value.ToString
                    txtFaseLigacao.Text = objRs.Fields("fase_ligacao").Value.ToString
                    ' The meter number and metering pattern come from a second database named by
                    ' strBD_Medicao, looked up by id_medidor. The lookup is skipped when
                    ' id_medidor is NULL, so a unit without a meter leaves both boxes untouched.
                    If Not IsDBNull(objRs.Fields("id_medidor").Value) Then
                        txtNumeroMedidor.Text = GetValorCampoTabela("numero", strBD_Medicao & ".medidor", "id=" & objRs.Fields("id_medidor").Value, "", True)
                        txtTipoPadraoMedicao.Text = GetValorCampoTabela("descricao_tipo_padrao_medicao", strBD_Medicao & ".medidor", "id=" & objRs.Fields("id_medidor").Value, "", True)
                    End If

                    ' Phase codes M, B and T map to display text; any other code leaves txtFase as
                    ' it was after the tab was cleared.
                    strTipo = objRs.Fields("tipo_fase").Value.ToString
                    If strTipo = "M" Then
                        txtFase.Text = "MONOFÁSICO"
                    ElseIf strTipo = "B" Then
                        txtFase.Text = "BIFÁSICO"
                    ElseIf strTipo = "T" Then
                        txtFase.Text = "TRIFÁSICO"
                    End If

                    strSituacao = objRs.Fields("situacao").Value.ToString
                    If strSituacao = "L" Then
                        txtSitucaoUc.Text = "Ligado"
                    ElseIf strSituacao = "D" Then
                        txtSitucaoUc.Text = "Desligado"
                    ElseIf strSituacao = "C" Then
                        txtSitucaoUc.Text = "Cortado"
                    ElseIf strSituacao = "I" Then
                        txtSitucaoUc.Text = "Inativado"
                    ElseIf strSituacao = "N" Then
                        txtSitucaoUc.Text = "Não Cortado"
                    End If

                    ' Splits the zlc code into 3-2-6 character groups, for example "12345678901"
                    ' becomes "123-45-678901". Mid returns an empty string past the end, so a
                    ' short or empty value still yields the dashes.
                    txtZlc.Text = Mid(objRs.Fields("zlc").Value.ToString, 1, 3) & "-" & Mid(objRs.Fields("zlc").Value.ToString, 4, 2) & "-" & Mid(objRs.Fields("zlc").Value.ToString, 6, 6)
                    strRegiao = objRs.Fields("regiao").Value.ToString
                    If strRegiao = "U" Then
                        txtTipoInstalacao.Text = "Urbano"
                    ElseIf strRegiao = "R" Then
                        txtTipoInstalacao.Text = "Rural"
                    End If

                    ' When id_banco is NULL only the bank description is shown. Otherwise the id
                    ' is zero-padded to five digits, so id 1 becomes "00001 - " followed by the
                    ' description.
                    If IsDBNull(objRs.Fields("id_banco").Value) Then
                        txtBanco.Text = objRs.Fields("descricao_banco").Value.ToString
                    Else
                        txtBanco.Text = Format(objRs.Fields("id_banco").Value, "00000") & " - " & objRs.Fields("descricao_banco").Value.ToString
                    End If

                    txtAgencia.Text = objRs.Fields("agencia").Value.ToString
                    txtContaCorrente.Text = objRs.Fields("conta_corrente").Value.ToString
                Else
                    MsgBox("A unidade consumidora especificada não foi encontrada!", MsgBoxStyle.Exclamation)
                End If
            Else
                MsgBox("Ocorreu um erro ao consultar a unidade consumidora!", MsgBoxStyle.Critical)
            End If
            ' The recordset is closed only if it is open, which also covers the path where
            ' Consultar failed.
            If objRs.State = ADODB.ObjectStateEnum.adStateOpen Then objRs.Close()
        End If

    End Sub

#End Region

#Region " Buscar Dados do Consumidor "

    ''' <summary>
    ''' Fills the consumer tab for consumer pId, with a LEFT JOIN to tarifa_social so the NIS
    ''' columns come back NULL when there is no social-tariff row. pTipoPesquisa "C" shows the NIS,
    ''' and "R" skips the debt and instalment checks.
    ''' </summary>
    Private Sub LocalizarConsumidorReclamante(ByVal pId As Integer, ByVal pTipoPesquisa As String)
        ' The server's current date and time is read up front; it becomes the birth-date picker's
        ' value when data_nascimento is NULL.
        Dim dtmData As DateTime = GetDataHoraMySQL()

        Dim strSql As String = ""
        Dim objRs As New Recordset
        Dim strTipo As String

        LimparForm(TabPageConsumidor)

        strSql = "SELECT c.*, ts.numero AS numero_nis, ts.tipo AS tipo_nis "
        strSql &= "FROM consumidor c LEFT JOIN tarifa_social ts ON (c.id = ts.id_consumidor) "
        strSql &= "WHERE c.id = " & pId & " "

        If Consultar(strSql, objRs, True, True) Then
            If objRs.RecordCount > 0 Then
                ' Dados do Consumidor
                If Not IsDBNull(objRs.Fields("consreg_fatwin").Value) Then txtConsReg.Text = objRs.Fields("consreg_fatwin").Value Else txtConsReg.Text = ""

                txtCodigoConsumidor.Text = pId
                txtNomeConsumidor.Text = objRs.Fields("nome").Value.ToString
                txtCpfCnpjConsumidor.Text = objRs.Fields("cpf_cnpj").Value.ToString
                txtRgConsumidor.Text = objRs.Fields("rg").Value.ToString
                txtIeConsumidor.Text = objRs.Fields("ie").Value.ToString
                strTipo = objRs.Fields("tipo").Value.ToString
                If strTipo = "F" Then
                    rbPessoaFisica.Checked = True
                ElseIf strTipo = "J" Then
                    rbPessoaJuridica.Checked = True
                End If

                ' The NIS is shown in red as "type - number" only for search type "C" and only
                ' when a tipo_nis exists; every other case empties the box.
                If pTipoPesquisa = "C" Then
                    If objRs.Fields("tipo_nis").Value.ToString <> "" Then
                        txtNis.Text = objRs.Fields("tipo_nis").Value.ToString & " - " & objRs.Fields("numero_nis").Value.ToString
                        txtNis.ForeColor = Color.Red
                    Else
                        txtNis.Clear()
                    End If
                Else
                    txtNis.Clear()
                End If

                txtMatricula.Text = objRs.Fields("matricula").Value.ToString
                txtProfissao.Text = objRs.Fields("profissao").Value.ToString
                ' FindStringExact returns -1 when the stored marital status is not in the list,
                ' which leaves the combo with no selection.
                cmbEstadoCivil.SelectedIndex = cmbEstadoCivil.FindStringExact(objRs.Fields("estado_civil").Value.ToString)
                dtpDataNascto.Value = IIf(IsDBNull(objRs.Fields("data_nascimento").Value), dtmData, objRs.Fields("data_nascimento").Value)
                txtUfNascto.Text = objRs.Fields("uf_nascimento").Value.ToString

                txtEmail.Text = objRs.Fields("email").Value.ToString
                txtTelefone.Text = objRs.Fields("telefone").Value.ToString
                txtCelular.Text = objRs.Fields("celular").Value.ToString
                txtFax.Text = objRs.Fields("fax").Value.ToString

                txtCodigoEnderecoC.Text = objRs.Fields("id_endereco").Value.ToString
                txtEnderecoC.Text = objRs.Fields("endereco").Value.ToString
                txtNumeroC.Text = objRs.Fields("numero").Value.ToString
                txtComplementoC.Text = objRs.Fields("complemento").Value.ToString
                txtCepC.Text = objRs.Fields("cep").Value.ToString
                txtBairroC.Text = objRs.Fields("bairro").Value.ToString
                txtDistritoC.Text = objRs.Fields("distrito").Value.ToString
                txtMunicipioC.Text = objRs.Fields("municipio").Value.ToString
                txtUfC.Text = objRs.Fields("uf").Value.ToString

                If pTipoPesquisa <> "R" Then
                    If txtConsReg.Text.Length > 0 Then
                        ' A non-numeric consreg is passed as 0. A negative result means the lookup
                        ' failed, zero clears the message, and a positive value flags debts.
                        Dim dblDivida As Double = GetDividaAtivaConsumidor(IIf(IsNumeric(txtConsReg.Text), txtConsReg.Text, 0))
                        If dblDivida < 0 Then
                            lblMsg.Text = "ERRO AO CONSULTAR DÍVIDAS"
                        ElseIf dblDivida = 0 Then
                            lblMsg.Text = ""
                        ElseIf dblDivida > 0 Then
                            lblMsg.Text = "CONSUMIDOR POSSUI DÍVIDAS"
                        End If

                        If GetParcelamentoEmAberto(IIf(IsNumeric(txtConsReg.Text), txtConsReg.Text, 0)) Then
                            lblMsg_Parcelamento.Text = "CONSUMIDOR POSSUI PARCELAMENTO"
                        Else
                            lblMsg_Parcelamento.Text = ""
                        End If
                    End If
                End If

                ' The box is cleared before LocalizaLocalVotacao because that method assigns
                ' rather than appends. The stored observation is then appended after any
                ' voting-place line, so this order must be kept.
                txtObservacao.Text = ""
                If intIdEmpresa = 302 Then LocalizaLocalVotacao(pId, pTipoPesquisa)
                txtObservacao.Text += objRs.Fields("observacao").Value.ToString
            End If
        End If
        If objRs.State = ADODB.ObjectStateEnum.adStateOpen Then objRs.Close()

    End Sub

#End Region

#Region " Localizar Local de Votação "

    ''' <summary>
    ''' Reads the first eleicao_local row for pId and puts its voting place into txtObservacao,
    ''' replacing the box's text. The key column is id_consumidor when pTipoPesquisa is "C" and
    ''' id_reclamante for any other value.
    ''' </summary>
    Private Sub LocalizaLocalVotacao(ByVal pId As Integer, ByVal pTipoPesquisa As String)

        Dim objRs As Recordset

        Dim strSql As String = "SELECT * FROM `eleicao_local` WHERE " &
                               IIf(pTipoPesquisa = "C", "`id_consumidor`", "`id_reclamante`") &
                               " = " & pId

        objRs = New Recordset

        If Consultar(strSql, objRs, True, True) Then
            With objRs
                If .State = ADODB.ObjectStateEnum.adStateOpen Then
                    If .RecordCount > 0 Then
                        txtObservacao.Text = "Local Votação: " _
                                           & IIf(
                                                IsDBNull(.Fields("descricao_local_votacao").Value),
                                                "",
                                                .Fields("descricao_local_votacao").Value
                                                )
                    End If
                    .Close()
                End If
            End With
        End If

        objRs = Nothing

    End Sub

#End Region

    ''' <summary>
    ''' Builds a SELECT from p7ColunasLista and p3Tabela, applies the optional fixed criterion and
    ''' the user's text, fills pDataGridView through FillDataGrid, and then marks each row's first
    ''' cell with a status image. A wait form stays open during the query and is closed in Finally
    ''' even if something throws.
    ''' </summary>
    Private Sub Pesquisar(ByVal pCriterios As String,
                          ByRef pDataGridView As DataGridView)

        Dim strSql As String
        Dim strCampoComparar As String

        Dim objForm As Apoio.UI.frmAguarde = New Apoio.UI.frmAguarde
        objForm.Show(Me)
        Try

        ' Dots, slashes and dashes are removed before splitting on spaces, so "123.456.789-00
        ' joao" becomes the two terms "12345678900" and "joao".
        pCriterios = SetStringMySql(pCriterios.Replace(".", "").Replace("/", "").Replace("-", ""), False)

        Dim arrCriterios() As String

        arrCriterios = Split(pCriterios, " ")
        strCampoComparar = CType(cmbFiltrarPor.SelectedItem, clsMeuItemData).pobjValor

        ' --- MONTAGEM DA INSTRUÇÃO SQL INICIO
        strSql = "SELECT "
        For Each strColuna In p7ColunasLista
            strSql += strColuna & ", "
        Next
        ' Removes the trailing ", " left by the column loop.
        strSql = Strings.Left(strSql, strSql.Length - 2) & " "
        strSql += "FROM " & p3Tabela & " "
        strSql += "WHERE "
        If p4CriterioOpcional <> "" Then strSql += p4CriterioOpcional & " AND "
        ' With a specific filter chosen (index above 0), the raw box text, not the stripped terms,
        ' is matched against that single column, with backslashes and quotes doubled. Index 0
        ' instead requires every term to match at least one column in p8ColunasFiltro, using an OR
        ' group per term joined by AND.
        If cmbFiltrarPor.SelectedIndex > 0 Then
            strSql += strCampoComparar & " LIKE('%" & txtCriterios.Text.Replace("\", "\\").Replace("'", "''") & "%') OR "
        Else
            For Each strItemCriterio In arrCriterios
                strSql += "("
                For Each campo As String In p8ColunasFiltro
                    strSql += campo & " LIKE('%" & strItemCriterio & "%') OR "
                Next
                strSql = Strings.Left(strSql, strSql.Length - 4) & ") AND "
            Next
        End If
        ' Both builders leave a four-character tail, either " OR " or "AND ", so one cut of four
        ' characters closes the WHERE for either path and for the case where only
        ' p4CriterioOpcional is present.
        strSql = Strings.Left(strSql, strSql.Length - 4) & " "
        If p10GroupBy <> "" Then strSql += "GROUP BY " & p10GroupBy & " "
        If p5OrdemListagem <> "" Then strSql += "ORDER BY " & p5OrdemListagem & " "

        pDataGridView.Columns.Clear()

        FillDataGrid(strSql, pDataGridView)

        ' --- MONTAGEM DA INSTRUÇÃO SQL FIM

        Try
            ' Freezing column 0 is wrapped in an empty Catch so that a grid with no columns does
            ' not abort the search.
            pDataGridView.Columns(0).Frozen = True
        Catch ex As Exception

        End Try

        Dim strSituacao As String

        For Each dgr As DataGridViewRow In pDataGridView.Rows
            strSituacao = dgr.Cells("situacao").Value.ToString
            If strSituacao = "L" Then
                dgr.Cells(0).Value = ImageList1.Images(0)
            ElseIf strSituacao = "D" Then
                dgr.Cells(0).Value = ImageList1.Images(1)
            ElseIf strSituacao = "C" Then
                dgr.Cells(0).Value = ImageList1.Images(2)
            ElseIf strSituacao = "I" Then
                dgr.Cells(0).Value = ImageList1.Images(3)
            ElseIf strSituacao = "N" Then
                If dgr.Cells("tipo_c").Value.ToString = "C" Then
                    dgr.Cells(0).Value = ImageList1.Images(0)
                Else
                    dgr.Cells(0).Value = ImageList1.Images(4)
                End If
            End If
        Next

        Finally
            objForm.Close()
        End Try

        ' This part runs only when the search completed without an exception. No rows clears both
        ' tabs and sets the columns for the empty case; otherwise the columns are adjusted for
        ' results and focus moves to the grid. The lower menu is enabled in both cases.
        If pDataGridView.RowCount = 0 Then
            ' --- LIMPAR FORMULÁRIO
            LimparForm(TabPageConsumidor)
            LimparForm(TabPageUnidadeConsumidora)
            AjustarColunas(True)
            tsMenuInferior.Enabled = True
        Else
            ' --- AJUSTE DE COLUNAS DO DATAGRIDVIEW
            AjustarColunas(False)
            tsMenuInferior.Enabled = True

            pDataGridView.Select()
        End If

        ' The column resize always applies to dtgResultado, whichever grid was passed in.
        dtgResultado.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.DisplayedCells)

        Me.BringToFront()

    End Sub

    ''' <summary>
    ''' Enter is swallowed so the text box gets no keystroke, and it searches only while the search
    ''' button is enabled. The down arrow moves focus to the results when there are any.
    ''' </summary>
    Private Sub txtCriterios_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCriterios.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                e.SuppressKeyPress = True
                If btPesquisar.Enabled Then Pesquisar(txtCriterios.Text, dtgResultado)
            Case Keys.Down
                e.SuppressKeyPress = True
                If dtgResultado.RowCount > 0 Then dtgResultado.Select()
        End Select
    End Sub

End Class
