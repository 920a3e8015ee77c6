' Records an electrical-damage laudo for one service order, identified by protocolo and
' sub_protocolo. On load the header fields come from the `os` row, and then any saved
' laudo_dano_eletrico row overwrites them. The supplier combo is built from
' reclamacao_equipamento, and selecting a supplier fills the equipment grid. If those rows point
' to a laudo, that laudo is reloaded. Saving writes the laudo row, then updates every grid row and
' optionally attaches a PDF, all inside one explicit transaction on the shared connection. The
' data_entrega value gathered while the grid fills decides whether a save is allowed.
Imports System.IO
Imports Modulos
Imports Relatorio.UI

Public Class frmDanoEletricoLaudo
    ''' <summary>
    ''' Kept as text; every query passes it through NumeroSql, so a non-numeric value matches id 0
    ''' instead of breaking the SQL.
    ''' </summary>
    Private protocolo As String = ""
    Private sub_protocolo As Integer = 0
    Private id_uc As Integer = 0
    Private id_consumidor As Integer = 0
    Private id_reclamante As Integer = 0
    ''' <summary>
    ''' Left at the Date default until LocalizarEquipamentosFornecedor resets it, so the check in
    ''' btSalvar_Click passes any receipt date before a supplier's grid is loaded.
    ''' </summary>
    Private data_encaminhamento As Date = Nothing
    Private data_entrega As Date = Nothing
    ''' <summary>
    ''' Icons for the grid's first column; a row shows pimgProcedente only when its tipo is
    ''' PROCEDENTE.
    ''' </summary>
    Dim pimgProcedente As Image = My.Resources.ok_min
    Dim pimgImprocedente As Image = My.Resources.remove_min
    ''' <summary>
    ''' Origin key handed to the print routine together with the protocol fields.
    ''' </summary>
    Dim pTipoOrigem As String = "LAUDO_DANO_ELETRICO"
    Dim pCaminhoAnexos As String = classPrincipal.GetConfig("integracao.anexos", "", "", "")
    Private pDocumentoExterno As String = ""
    ''' <summary>
    ''' Path of the last attachment written by AbrirArquivoEletronico; each open overwrites it, so
    ''' only the most recent file is removed in processoTerminou.
    ''' </summary>
    Private pArquivoTemp As String = ""


    ''' <summary>
    ''' Each of the three lookups reads the same `os` row, keyed the same way as LocalizarOS, and
    ''' passes 0 as the fallback argument.
    ''' </summary>
    Public Sub New(pProtocolo As String, pSubProtocolo As Integer)
        InitializeComponent()
        Me.protocolo = pProtocolo
        Me.sub_protocolo = pSubProtocolo
        Me.id_uc = classPrincipal.GetValorCampoTabela("`id_uc`", "`os`", "`id` = " & NumeroSql(Me.protocolo) & " AND `id_sub` = " & Me.sub_protocolo, 0, True)
        Me.id_consumidor = classPrincipal.GetValorCampoTabela("`id_consumidor`", "`os`", "`id` = " & NumeroSql(Me.protocolo) & " AND `id_sub` = " & Me.sub_protocolo, 0, True)
        Me.id_reclamante = classPrincipal.GetValorCampoTabela("`id_reclamante`", "`os`", "`id` = " & NumeroSql(Me.protocolo) & " AND `id_sub` = " & Me.sub_protocolo, 0, True)
    End Sub

    ''' <summary>
    ''' Turns the protocol text into a culture-neutral numeric SQL literal, e.g. "123" gives "123"
    ''' and "12,5" under a comma-decimal culture gives "12.5"; empty or non-numeric text gives "0".
    ''' </summary>
    Private Shared Function NumeroSql(ByVal valor As String) As String
        If IsNumeric(valor) Then
            Return CDec(valor).ToString(System.Globalization.CultureInfo.InvariantCulture)
        End If
        Return "0"
    End Function

    ''' <summary>
    ''' When the owner's Name is frmOrdemServico, its Pesquisar method is invoked by name so its
    ''' list refreshes, and the owner is brought forward.
    ''' </summary>
    Private Sub frmOrdemServicoAgenda_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        If Not Me.Owner Is Nothing Then
            Select Case Me.Owner.Name
                Case "frmOrdemServico"
                    CallByName(Me.Owner, "Pesquisar", CallType.Method)
            End Select
            Me.Owner.BringToFront()
        End If
        ' Disposing here raises Disposed, which runs processoTerminou and deletes the temporary
        ' attachment.
        Dispose()
    End Sub

    ''' <summary>
    ''' Keyed on the txtCodigo text rather than the protocolo field and not filtered by
    ''' sub-protocol; answering No cancels the close, so FormClosed and the cleanup do not run.
    ''' </summary>
    Private Sub frmDanoEletricoLaudo_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If classPrincipal.VerificaRegistroTabela("tipo_procedencia", "reclamacao_equipamento", "protocolo='" & classPrincipal.SetStringMySql(txtCodigo.Text, False) & "' AND `tipo_procedencia` IS NULL") Then
            If MsgBox("Existem equipamentos sem procedência informada." & Chr(13) & Chr(10) & "Deseja continuar?", vbQuestion + vbYesNo) = vbNo Then
                e.Cancel = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Order matters: LocalizarOS fills the header from `os`, the collaborator combo must be filled
    ''' before Localizar selects the responsible in it, and Localizar then overwrites the header
    ''' with any saved laudo and builds the supplier combo.
    ''' </summary>
    Private Sub frmOrdemServicoConclusao_Load(sender As Object, e As EventArgs) Handles Me.Load
        LocalizarOS(Me.protocolo, Me.sub_protocolo)
        Call CarregarComboColaborador(cmbResponsavel, 0)
        Call Localizar()
    End Sub

    Private Sub TudoMaiusculo(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' ToUpper yields a one-character string that is converted back to Char, so each typed
        ' letter arrives in upper case.
        e.KeyChar = e.KeyChar.ToString.ToUpper
    End Sub


    ''' <summary>
    ''' Fills the read-only header from the `os` row. All failures are swallowed, which leaves
    ''' whatever the controls already held.
    ''' </summary>
    Private Sub LocalizarOS(ByVal id_protocolo As String, ByVal id_sub As Integer)
        Dim dtDataHora As Date = classPrincipal.GetDataHoraMySQL()

        Dim rstConsulta As ADODB.Recordset
        Dim strSQLConsulta As String = _
            "SELECT `data`, `id_class_comercial`, `solicitante`, `descricao_motivo`, `prazo`, `ti`," & _
            "        `id_uc`, `id_reclamante`, `nome`, `historico`, `forma_contato`, `data_encaminhamento` " & _
            "  FROM `os` WHERE `id` = " & NumeroSql(id_protocolo) & " AND `id_sub` = " & id_sub & " "
        rstConsulta = New ADODB.Recordset

        Try
            If classMySQL.Consultar(strSQLConsulta, rstConsulta, True, True) Then
                With rstConsulta
                    If .State = ADODB.ObjectStateEnum.adStateOpen Then
                        If .RecordCount > 0 Then
                            txtCodigo.Text = id_protocolo
                            txtSubCodigo.Text = id_sub
                            ' A null `data` falls back to the server's current date and time, so
                            ' the due-date calculation below always has a parseable date.
                            txtDataSolicitacao.Text = Format(IIf(IsDBNull(.Fields("data").Value), dtDataHora, .Fields("data").Value), "dd/MM/yyyy HH:mm:ss")
                            txtCodigoComercial.Text = IIf(IsDBNull(.Fields("id_class_comercial").Value), "", .Fields("id_class_comercial").Value) & ""
                            If txtCodigoComercial.Text.Trim <> "" Then
                                ' The commercial code's description is looked up separately and is
                                ' cleared when there is no code.
                                txtDescrCodComercial.Text = classPrincipal.GetValorCampoTabela("descricao", "classificacao_comercial", "id='" & classPrincipal.SetStringMySql(txtCodigoComercial.Text.Trim, False) & "' ", "", True)
                            Else
                                txtDescrCodComercial.Text = ""
                            End If
                            txtNomeSolicitante.Text = IIf(IsDBNull(.Fields("solicitante").Value), "", .Fields("solicitante").Value)
                            txtMotivo.Text = IIf(IsDBNull(.Fields("descricao_motivo").Value), "", .Fields("descricao_motivo").Value)
                            ' The same text box shows either the UC id or, when the order has
                            ' none, the reclamante id; the label tells the two apart.
                            If Not IsDBNull(.Fields("id_uc").Value) Then
                                lblVar.Text = "Código UC:"
                                txtCodigoVar.Text = .Fields("id_uc").Value.ToString
                            Else
                                lblVar.Text = "Cód Recl.:"
                                txtCodigoVar.Text = IIf(IsDBNull(.Fields("id_reclamante").Value), "", .Fields("id_reclamante").Value)
                            End If

                            txtDescricaoVar.Text = IIf(IsDBNull(.Fields("nome").Value), "", .Fields("nome").Value)
                            txtTI.Text = IIf(IsDBNull(.Fields("ti").Value), "U", .Fields("ti").Value)
                            txtPrazo.Text = IIf(IsDBNull(.Fields("prazo").Value), 0, .Fields("prazo").Value)
                            txtHistorico.Text = IIf(IsDBNull(.Fields("historico").Value), "", .Fields("historico").Value)
                            ' Due date = solicitation date (time dropped by DateValue) plus prazo
                            ' days, e.g. a request on day 10 with prazo 5 shows day 15; a prazo of
                            ' 0, null or non-numeric shows "<Sem prazo>".
                            If IIf(IsNumeric(txtPrazo.Text), txtPrazo.Text, 0) > 0 Then
                                txtDataVencto.Text = Format(DateValue(txtDataSolicitacao.Text).AddDays(txtPrazo.Text), "dd/MM/yyyy")
                            Else
                                txtDataVencto.Text = "<Sem prazo>"
                            End If

                        End If
                        .Close()
                    End If
                End With
            End If
        Catch ex As Exception
        Finally
            rstConsulta = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' With 0 it loads the laudo of this protocol and sub-protocol; ORDER BY id ASC plus reading a
    ''' single record means the lowest id wins. With an id it loads exactly that laudo. It is Public
    ''' because the search form and LocalizarEquipamentosFornecedor call it back.
    ''' </summary>
    Public Sub Localizar(Optional ByVal adblIdLaudo As Double = 0)
        Dim dtDataHora As Date = classPrincipal.GetDataHoraMySQL()

        Dim rstConsulta As ADODB.Recordset
        Dim strSQLConsulta As String = "SELECT * FROM `laudo_dano_eletrico` WHERE " &
                                       IIf(adblIdLaudo = 0, "`protocolo` = " & NumeroSql(Me.protocolo) & " AND `sub_protocolo` = " & Me.sub_protocolo, "`id`=" & adblIdLaudo) &
                                       " ORDER BY `id` ASC "
        rstConsulta = New ADODB.Recordset

        Try
            ' Reset first so that, when no laudo is found, Salvar sees 0 and issues an INSERT.
            txtCodigoLaudo.Text = "0"
            If classMySQL.Consultar(strSQLConsulta, rstConsulta, True, True) Then
                With rstConsulta
                    If .State = ADODB.ObjectStateEnum.adStateOpen Then
                        If .RecordCount > 0 Then
                            txtCodigoLaudo.Text = IIf(IsDBNull(.Fields("id").Value), 0, .Fields("id").Value)
                            txtCodigo.Text = Me.protocolo
                            txtSubCodigo.Text = Me.sub_protocolo
                            txtDataSolicitacao.Text = Format(IIf(IsDBNull(.Fields("data_solicitacao").Value), "01/01/1900", .Fields("data_solicitacao").Value), "dd/MM/yyyy HH:mm:ss")
                            txtNomeSolicitante.Text = IIf(IsDBNull(.Fields("nome_solicitante").Value), "", .Fields("nome_solicitante").Value) & ""
                            txtMotivo.Text = IIf(IsDBNull(.Fields("descricao_motivo").Value), "", .Fields("descricao_motivo").Value) & ""
                            txtCodigoVar.Text = IIf(IsDBNull(.Fields("id_uc").Value), 0, .Fields("id_uc").Value)
                            txtDescricaoVar.Text = IIf(IsDBNull(.Fields("nome_uc").Value), "", .Fields("nome_uc").Value) & ""
                            txtCodigoComercial.Text = IIf(IsDBNull(.Fields("id_class_comercial").Value), "", .Fields("id_class_comercial").Value) & ""
                            txtDescrCodComercial.Text = IIf(IsDBNull(.Fields("descricao_class_comercial").Value), "", .Fields("descricao_class_comercial").Value) & ""
                            txtTI.Text = IIf(IsDBNull(.Fields("ti").Value), "U", .Fields("ti").Value) & ""
                            txtHistorico.Text = IIf(IsDBNull(.Fields("historico").Value), "", .Fields("historico").Value) & ""
                            ' Matches the responsible by prefix: id 7 becomes "07 - " and picks
                            ' the item starting with it. FindString returns -1 when there is none,
                            ' which clears the selection.
                            cmbResponsavel.SelectedIndex = cmbResponsavel.FindString(Format(IIf(IsDBNull(.Fields("id_colaborador").Value), 0, .Fields("id_colaborador").Value), "00") & " - ")
                            txtOBS.Text = IIf(IsDBNull(.Fields("observacao_laudo").Value), "", .Fields("observacao_laudo").Value) & ""
                            dtpLimiteRetiradaEquip.Value = Format(IIf(IsDBNull(.Fields("data_limite_retirada_equipamento").Value), dtDataHora, .Fields("data_limite_retirada_equipamento").Value), "dd/MM/yyyy")
                            txtResponsavelAssistencia.Text = IIf(IsDBNull(.Fields("responsavel_assistencia").Value), "", .Fields("responsavel_assistencia").Value) & ""
                            dtpDataRecebimento.Value = Format(IIf(IsDBNull(.Fields("data_laudo_assistencia").Value), dtDataHora, .Fields("data_laudo_assistencia").Value), "dd/MM/yyyy HH:mm:ss")
                            ' Only "A" selects the assistance option; null or any other value
                            ' selects the consumer option.
                            If IIf(IsDBNull(.Fields("tipo_ressarcimento").Value), "C", .Fields("tipo_ressarcimento").Value) = "A" Then
                                rbAssistencia.Checked = True
                            Else
                                rbConsumidor.Checked = True
                            End If
                            ' The reimbursement picker is checked only when a date exists;
                            ' otherwise its previous checked state is left untouched.
                            If Not IsDBNull(.Fields("data_ressarcimento").Value) Then
                                dtpRessarcimento.Checked = True
                                dtpRessarcimento.Value = Format(IIf(IsDBNull(.Fields("data_ressarcimento").Value), dtDataHora, .Fields("data_ressarcimento").Value), "dd/MM/yyyy")

                            End If
                        End If
                        .Close()
                    End If
                End With
            End If
            ' The supplier combo is rebuilt only for protocol lookups, with the found laudo id
            ' used for preselection. Rebuilding fires SelectedIndexChanged, which loads the grid
            ' and may call Localizar with an id; skipping the rebuild in that case stops the
            ' cycle.
            If adblIdLaudo = 0 Then CarregarComboFornecedor(cmbFornecedor, IIf(IsNumeric(txtCodigoLaudo.Text), txtCodigoLaudo.Text, 0))
        Catch ex As Exception
            MsgBox("Erro ao pesquisar  (Localizar): " & ex.ToString, MsgBoxStyle.Exclamation, "Atenção")
            classPrincipal.GravaErro(ex.ToString, strSQLConsulta & " | " & strSQLConsulta)
        Finally
            rstConsulta = Nothing

        End Try


    End Sub

    ''' <summary>
    ''' Adds one entry per supplier of this order (GROUP BY id_fornecedor) in the form "00000 -
    ''' description", e.g. id 42 becomes "00042 - ...". It preselects the supplier whose grouped row
    ''' carries the given laudo id, otherwise the first supplier.
    ''' </summary>
    Private Sub CarregarComboFornecedor(ByRef cmb As ComboBox, Optional ByVal adblIdLaudo As Double = 0)
        Dim rstConsulta As ADODB.Recordset
        Dim strSQLConsulta As String
        Dim dblIdLaudoAtivo As Double = 0
        Dim strFornecedor As String = ""
        Dim strFornecedorAtivo As String = ""

        strSQLConsulta = "SELECT `id_fornecedor`, `descricao_fornecedor`, `id_laudo` FROM `reclamacao_equipamento` WHERE `protocolo` = '" & NumeroSql(Me.protocolo) & "' AND `sub_protocolo` = '" & Me.sub_protocolo & "' GROUP BY `id_fornecedor` "
        rstConsulta = New ADODB.Recordset

        Try
            cmb.Items.Clear()
            If classMySQL.Consultar(strSQLConsulta, rstConsulta, True, True) Then
                With rstConsulta
                    If .State = ADODB.ObjectStateEnum.adStateOpen Then
                        If .RecordCount > 0 Then
                            ' The blank first entry puts the first real supplier at index 1, which
                            ' is the default selection below.
                            cmb.Items.Add("")

                            While Not .EOF
                                dblIdLaudoAtivo = IIf(IsDBNull(.Fields("id_laudo").Value), 0, .Fields("id_laudo").Value)
                                strFornecedor = Format(IIf(IsDBNull(.Fields("id_fornecedor").Value), 0, .Fields("id_fornecedor").Value), "00000") & " - " & IIf(IsDBNull(.Fields("descricao_fornecedor").Value), "", .Fields("descricao_fornecedor").Value)
                                ' A zero id on either side never matches, so an order without a
                                ' laudo falls through to the default selection.
                                If dblIdLaudoAtivo <> 0 And adblIdLaudo <> 0 Then
                                    If dblIdLaudoAtivo = adblIdLaudo Then
                                        strFornecedorAtivo = strFornecedor
                                    End If
                                End If
                                cmb.Items.Add(strFornecedor)
                                .MoveNext()
                            End While

                        End If
                        .Close()
                    End If
                End With
            End If

            ' With no supplier rows the list stays empty, index 1 raises, and the empty Catch
            ' leaves the combo without a selection.
            If strFornecedorAtivo.Trim <> "" Then
                cmb.SelectedIndex = cmb.FindString(strFornecedorAtivo)
            Else
                cmb.SelectedIndex = 1
            End If

        Catch ex As Exception
        Finally
            rstConsulta = Nothing

        End Try
    End Sub

    Private Sub btSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSalvar.Click
        ' Moving focus off the grid ends any open cell edit, so Salvar reads committed cell
        ' values.
        txtCodigo.Focus()
        txtCodigo.SelectAll()
        ' data_entrega is the latest delivery date among the loaded equipment, or the 1900
        ' sentinel when none was delivered, so with no delivered equipment any receipt date
        ' passes.
        If dtpDataRecebimento.Value >= data_entrega Then
            Salvar()
        Else
            MsgBox("A data do recebimento do laudo não pode ser menor que a data de entrega na assistência", MsgBoxStyle.OkOnly, classPrincipal.strTituloMensagem)
        End If
    End Sub

    ''' <summary>
    ''' Validates the required controls, checks every grid row's procedência and asks about blanks,
    ''' then writes the laudo and each equipment row between START TRANSACTION and COMMIT. Any
    ''' exception triggers ROLLBACK.
    ''' </summary>
    Private Sub Salvar()
        Dim ctlControles() As Control = {txtCodigo, txtOBS, cmbFornecedor, cmbResponsavel}
        Dim dblIdReclamacaoEquipamento As Double = 0
        Dim dblValorConserto As Double = 0
        Dim strTipo As String = ""
        Dim strMotivo As String = ""
        Dim sqlLaudo As String = ""
        Dim ErrorMessage As String = ""
        Dim blnFazerLaudo As Boolean = True
        Dim blnTemReclProcedente As Boolean = False
        Dim lngIdFornecedor As Long = 0
        Dim strNomeFornecedor As String = ""
        Dim lngIdResponsavel As Long = 0
        Dim strNomeResponsavel As String = ""

        Try
            ' TestarCampos returns a non-empty message when any listed control is missing a value;
            ' nothing is written in that case.
            ErrorMessage = classPrincipal.TestarCampos(ctlControles)

            If ErrorMessage.Length > 0 Then
                MsgBox(ErrorMessage, vbExclamation + vbOKOnly, "Informação requerida.")
            Else
                blnTemReclProcedente = False
                ' One row whose tipo is neither PROCEDENTE nor IMPROCEDENTE is enough to ask for
                ' confirmation; one PROCEDENTE row is enough to mark the whole laudo procedente.
                ' An empty grid saves as not procedente without asking.
                For i As Integer = 0 To dtgEquipamento.Rows.Count - 1

                    If Not (dtgEquipamento.Item("tipo", i).Value.ToString = "PROCEDENTE" Or dtgEquipamento.Item("tipo", i).Value.ToString = "IMPROCEDENTE") Then
                        blnFazerLaudo = False
                    End If

                    If dtgEquipamento.Item("tipo", i).Value.ToString = "PROCEDENTE" Then
                        blnTemReclProcedente = True
                    End If
                Next
                If Not blnFazerLaudo Then
                    If MsgBox("Existem equipamentos sem procedência informada." & Chr(13) & Chr(10) & "Deseja continuar?", vbQuestion + vbYesNo) = vbYes Then
                        blnFazerLaudo = True
                    End If
                End If

                If blnFazerLaudo Then


                    ' Both laudo statements, the equipment updates and the document writes run on
                    ' this same connection, so the COMMIT or the ROLLBACK in the Catch covers them
                    ' together.
                    classMySQL.dbConnection.Execute("START TRANSACTION")

                    ' Splits at the first hyphen: "00042 - NAME" gives Left 6 chars "00042 " → 42,
                    ' and Mid from position 8 → "NAME". The blank entry has no hyphen, Left gets
                    ' -1 and throws, and the save rolls back.
                    lngIdFornecedor = Strings.Left(cmbFornecedor.Text, InStr(cmbFornecedor.Text, "-", CompareMethod.Text) - 1).Trim
                    strNomeFornecedor = Mid(cmbFornecedor.Text, InStr(cmbFornecedor.Text, "-", CompareMethod.Text) + 1).Trim

                    lngIdResponsavel = Strings.Left(cmbResponsavel.Text, InStr(cmbResponsavel.Text, "-", CompareMethod.Text) - 1).Trim
                    strNomeResponsavel = Mid(cmbResponsavel.Text, InStr(cmbResponsavel.Text, "-", CompareMethod.Text) + 1).Trim

                    ' INSERT and UPDATE share the MySQL SET column list below, so only the verb
                    ' and the WHERE clause differ.
                    If CDbl(IIf(IsNumeric(txtCodigoLaudo.Text), txtCodigoLaudo.Text, 0)) > 0 Then
                        sqlLaudo = "UPDATE "
                    Else
                        sqlLaudo = "INSERT INTO "
                    End If
                    sqlLaudo &= "`laudo_dano_eletrico` SET 
`protocolo`                        =  " & classPrincipal.SetDoubleMySql(IIf(IsNumeric(txtCodigo.Text), txtCodigo.Text, 0)) & ", 
`sub_protocolo`                    =  " & CInt(IIf(IsNumeric(txtSubCodigo.Text), txtSubCodigo.Text, 0)) & ", 
`data_solicitacao`                 = '" & Format(Convert.ToDateTime(txtDataSolicitacao.Text), "yyyy-MM-dd HH:mm:ss") & "', 
`descricao_motivo`                 = '" & classPrincipal.SetStringMySql(txtMotivo.Text, True) & "', 
`id_uc`                            =  " & classPrincipal.SetDoubleMySql(IIf(IsNumeric(txtCodigoVar.Text), txtCodigoVar.Text, 0)) & ", 
`nome_uc`                          = '" & classPrincipal.SetStringMySql(txtDescricaoVar.Text, True) & "', 
`ti`                               = '" & classPrincipal.SetStringMySql(txtTI.Text, True) & "', 
`historico`                        = '" & classPrincipal.SetStringMySql(txtHistorico.Text, True) & "', 
`nome_solicitante`                 = '" & classPrincipal.SetStringMySql(txtNomeSolicitante.Text, True) & "', 
`id_colaborador`                   =  " & lngIdResponsavel & ", 
`nome_colaborador`                 = '" & classPrincipal.SetStringMySql(strNomeResponsavel, True) & "', 
`id_class_comercial`               = '" & classPrincipal.SetStringMySql(txtCodigoComercial.Text, True) & "', 
`descricao_class_comercial`        = '" & classPrincipal.SetStringMySql(txtDescrCodComercial.Text, True) & "', 
`observacao_laudo`                 = '" & classPrincipal.SetStringMySql(txtOBS.Text, True) & "', 
`data`                             = '" & Format(dtpConclusao.Value, "yyyy-MM-dd HH:mm:ss") & "', 
`data_limite_retirada_equipamento` ='" & Format(dtpLimiteRetiradaEquip.Value, "yyyy-MM-dd") & "', 
`data_hora_usuario`                = CURRENT_DATE(), 
`id_usuario`                       = " & classPrincipal.usuario.id & ", 
`responsavel_assistencia`          = '" & classPrincipal.SetStringMySql(txtResponsavelAssistencia.Text, True) & "', 
`data_laudo_assistencia`           = '" & Format(dtpDataRecebimento.Value, "yyy-MM-dd HH:mm:ss") & "', 
`id_fornecedor`                    = " & lngIdFornecedor & ", 
`descricao_fornecedor`             = '" & classPrincipal.SetStringMySql(strNomeFornecedor, True) & "', 
"
                    ' A procedente laudo stores the reimbursement date only when the picker is
                    ' checked (NULL otherwise) and A or C by the radio choice. Otherwise both are
                    ' reset. The last assignment has no trailing comma, so the WHERE appended next
                    ' follows cleanly.
                    If blnTemReclProcedente Then
                        sqlLaudo &= "`procedente`         = 1, " & vbCrLf
                        sqlLaudo &= "`data_ressarcimento` = " & IIf(dtpRessarcimento.Checked, "'" & Format(dtpRessarcimento.Value, "yyyy-MM-dd") & "'", "NULL") & ", " & vbCrLf
                        sqlLaudo &= "`tipo_ressarcimento` = '" & IIf(rbAssistencia.Checked, "A", "C") & "' " & vbCrLf
                    Else
                        sqlLaudo &= "`procedente`         = 0, " & vbCrLf
                        sqlLaudo &= "`data_ressarcimento` = NULL, " & vbCrLf
                        sqlLaudo &= "`tipo_ressarcimento` = 'A' " & vbCrLf
                    End If

                    If CDbl(IIf(IsNumeric(txtCodigoLaudo.Text), txtCodigoLaudo.Text, 0)) > 0 Then
                        sqlLaudo &= " WHERE `id` = " & CDbl(IIf(IsNumeric(txtCodigoLaudo.Text), txtCodigoLaudo.Text, 0)) & " "
                    End If

                    classMySQL.dbConnection.Execute(sqlLaudo)
                    ' After an INSERT, the new id goes into txtCodigoLaudo so the equipment rows
                    ' below link to it and a later save on this screen updates instead of
                    ' inserting.
                    If CDbl(IIf(IsNumeric(txtCodigoLaudo.Text), txtCodigoLaudo.Text, 0)) = 0 Then txtCodigoLaudo.Text = classPrincipal.GetLastInsertID("laudo_dano_eletrico")


                    For i As Integer = 0 To dtgEquipamento.Rows.Count - 1

                        dblIdReclamacaoEquipamento = IIf(IsNumeric(dtgEquipamento.Item("id_reclamacao", i).Value), dtgEquipamento.Item("id_reclamacao", i).Value, 0)
                        dblValorConserto = IIf(IsNumeric(dtgEquipamento.Item("valor", i).Value), dtgEquipamento.Item("valor", i).Value, 0)
                        strTipo = dtgEquipamento.Item("tipo", i).Value
                        strMotivo = dtgEquipamento.Item("MotivoIndeferimento", i).Value

                        ' motivo_indeferimento keeps the grid text only for IMPROCEDENTE rows and
                        ' stores "-" otherwise. descricao_motivo comes from the single
                        ' txtObsEquipamento box, so every row gets the same text.
                        sqlLaudo = "UPDATE `reclamacao_equipamento` SET " & _
                                   "       `tipo_procedencia`     = '" & classPrincipal.SetStringMySql(strTipo, False) & "', " &
                                   "       `motivo_indeferimento` = '" & classPrincipal.SetStringMySql(IIf(strTipo = "IMPROCEDENTE", strMotivo, "-"), False) & "', " &
                                   "       `descricao_motivo`     = '" & classPrincipal.SetStringMySql(txtObsEquipamento.Text, False) & "', " &
                                   "       `valor_conserto`       = " & classPrincipal.SetDoubleMySql(dblValorConserto) & ", " &
                                   "       `id_laudo`             = " & classPrincipal.SetDoubleMySql(IIf(IsNumeric(txtCodigoLaudo.Text), txtCodigoLaudo.Text, 0)) & "  " &
                                   " WHERE `id` = " & dblIdReclamacaoEquipamento
                        classMySQL.dbConnection.Execute(sqlLaudo)

                        ' The same PDF is stored once per equipment row. Whether a document
                        ' already exists for each row picks UPDATE or INSERT for that row.
                        If txtArquivo.Text <> "" Then
                            GravaArquivoEletronico(dblIdReclamacaoEquipamento, "reclamacao_equipamento", "PDF", IIf(classPrincipal.VerificaRegistroTabela("`id`", classPrincipal.strBD_ArquivamentoEletronico & ".`documento` ", "`id_registro` = " & dblIdReclamacaoEquipamento & " AND `nome_tabela` = 'reclamacao_equipamento'"), "U", "I"))
                        End If
                    Next

                    ' Committed only after every equipment row and attachment has been written.
                    classMySQL.dbConnection.Execute("COMMIT")
                    MsgBox("Laudo número: " & CDbl(IIf(IsNumeric(txtCodigoLaudo.Text), txtCodigoLaudo.Text, 0)) & ",  gravado com sucesso.", vbInformation, classPrincipal.pstrSistema)

                End If


            End If

        Catch ex As Exception
            MsgBox("Erro Salvar: " & ex.Message, vbExclamation, classPrincipal.strTituloMensagem)
            classMySQL.dbConnection.Execute("ROLLBACK")
        End Try
    End Sub

    ''' <summary>
    ''' Also fires when CarregarComboFornecedor sets SelectedIndex, so the grid loads as part of
    ''' Localizar during form load.
    ''' </summary>
    Private Sub cmbFornecedor_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbFornecedor.SelectedIndexChanged
        LocalizarEquipamentosFornecedor()
    End Sub

    ''' <summary>
    ''' Reloads the grid with this order's equipment for the selected supplier, sorted by
    ''' description. It recomputes data_entrega, applies per-row edit locks, clears the laudo,
    ''' reclamação and file fields, and reloads the laudo the rows point to.
    ''' </summary>
    Public Sub LocalizarEquipamentosFornecedor()
        Dim sqlConsulta As String = ""
        Dim rstConsulta As New ADODB.Recordset
        Dim lngIdFornecedor As Long = 0
        Dim dblId As Double = 0
        Dim lngIdEquipamento As Long = 0
        Dim strTipoProcedencia As String = ""
        Dim strMotivoIndeferimento As String = ""
        Dim strDescricaoEquipamento As String = ""
        Dim strMarca As String = ""
        Dim strModelo As String = ""
        Dim strDescricao As String = ""
        Dim dblValor As Double = 0
        Dim dblLaudo As Double = 0
        Dim dtEntrega As Date = Nothing

        Try
            ' Parsed before the grid is cleared, so the blank supplier entry (no hyphen) throws
            ' here and the silent Catch leaves the previous rows in place.
            lngIdFornecedor = Strings.Left(cmbFornecedor.Text, InStr(cmbFornecedor.Text, "-", CompareMethod.Text) - 1).Trim
            dtgEquipamento.Rows.Clear()
            ' Sentinel lower bound; the loop raises it to the latest non-null data_entrega.
            data_entrega = "01/01/1900 00:00:01"
            sqlConsulta = "SELECT `id`, `id_equipamento`, `descricao_equipamento`, `marca`, `modelo`, `descricao`," & _
                          "        `tipo_procedencia`, `valor_conserto`, `data_entrega`, `motivo_indeferimento`, `descricao_motivo`, `id_laudo` " & _
                          "  FROM `reclamacao_equipamento` " & _
                          " WHERE `protocolo` = '" & NumeroSql(Me.protocolo) & "' " & _
                          "  AND `sub_protocolo` = '" & Me.sub_protocolo & "' " & _
                          "  AND `id_fornecedor` = '" & lngIdFornecedor & "' " & _
                          " ORDER BY `descricao_equipamento` ASC"
            If classMySQL.Consultar(sqlConsulta, rstConsulta, True, True) Then
                With rstConsulta
                    If .State = ADODB.ObjectStateEnum.adStateOpen Then
                        If .RecordCount > 0 Then

                            While Not .EOF
                                dblId = IIf(IsDBNull(.Fields("id").Value), 0, .Fields("id").Value)
                                ' Overwritten on every row, so the box ends up with the last row's
                                ' text in description order.
                                txtObsEquipamento.Text = IIf(IsDBNull(.Fields("descricao_motivo").Value), "", .Fields("descricao_motivo").Value)
                                lngIdEquipamento = IIf(IsDBNull(.Fields("id_equipamento").Value), 0, .Fields("id_equipamento").Value)
                                strTipoProcedencia = IIf(IsDBNull(.Fields("tipo_procedencia").Value), "", .Fields("tipo_procedencia").Value)
                                strMotivoIndeferimento = IIf(IsDBNull(.Fields("motivo_indeferimento").Value), "-", .Fields("motivo_indeferimento").Value)
                                strDescricaoEquipamento = IIf(IsDBNull(.Fields("descricao_equipamento").Value), "", .Fields("descricao_equipamento").Value)
                                strMarca = IIf(IsDBNull(.Fields("marca").Value), "", .Fields("marca").Value)
                                strModelo = IIf(IsDBNull(.Fields("modelo").Value), "", .Fields("modelo").Value)
                                strDescricao = IIf(IsDBNull(.Fields("descricao").Value), "", .Fields("descricao").Value)
                                dblValor = IIf(IsDBNull(.Fields("valor_conserto").Value), 0, .Fields("valor_conserto").Value)
                                ' Also overwritten per row: the last row's id_laudo, or 0 when it
                                ' is null, decides the reload below.
                                dblLaudo = IIf(IsDBNull(.Fields("id_laudo").Value), 0, .Fields("id_laudo").Value)
                                If Not IsDBNull(.Fields("data_entrega").Value) Then
                                    dtEntrega = .Fields("data_entrega").Value
                                    If dtEntrega > data_entrega Then
                                        data_entrega = dtEntrega
                                    End If
                                Else
                                    dtEntrega = Nothing
                                End If

                                ' Values must follow the grid's column order; valor is the eighth
                                ' value (index 7), which txtEdit_Keypress and dtgItens_CellEndEdit
                                ' address by number. An undelivered item shows "Não Entregue".
                                dtgEquipamento.Rows.Add(IIf(strTipoProcedencia = "PROCEDENTE", pimgProcedente, pimgImprocedente), lngIdEquipamento, strDescricaoEquipamento,
                                                        strMarca, strModelo, strDescricao,
                                                        strTipoProcedencia, dblValor, dblId,
                                                        IIf(dtEntrega <> Nothing, Format(dtEntrega, "dd/MM/yyyy HH:mm:ss"), "Não Entregue"),
                                                        IIf(strTipoProcedencia = "PROCEDENTE", "-", strMotivoIndeferimento))


                                ' AbsolutePosition is 1-based and the grid was just cleared, so
                                ' position minus 1 is the new row's index. PROCEDENTE rows may
                                ' edit valor but not the motivo; other rows the reverse.
                                dtgEquipamento.Item("valor", (.AbsolutePosition - 1)).ReadOnly = IIf(strTipoProcedencia = "PROCEDENTE", False, True)
                                dtgEquipamento.Item("MotivoIndeferimento", (.AbsolutePosition - 1)).ReadOnly = IIf(strTipoProcedencia = "PROCEDENTE", True, False)
                                .MoveNext()
                            End While

                        End If
                        .Close()
                    End If
                End With
            End If

            ' Resetting txtCodigoReclamacao raises its TextChanged, which refreshes btnPdf. With
            ' no linked laudo, the zero id makes the next save an INSERT.
            txtCodigoLaudo.Text = "0"
            txtCodigoReclamacao.Text = "0"
            txtArquivo.Text = ""
            If dblLaudo > 0 Then
                ' Passing the id keeps Localizar from rebuilding this combo.
                Localizar(dblLaudo)
            End If

        Catch ex As Exception
        Finally
            rstConsulta = Nothing
        End Try

    End Sub

    Private Sub dtgEquipamento_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgEquipamento.CellClick
        If e.RowIndex < 0 Then Exit Sub
        ' The stored id drives the PDF button via txtCodigoReclamacao_TextChanged.
        txtCodigoReclamacao.Text = dtgEquipamento.Item("id_reclamacao", e.RowIndex).Value
    End Sub

    Private Sub dtgEquipamento_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs) Handles dtgEquipamento.EditingControlShowing
        Try
            ' Cells whose editor is not a TextBox make the cast throw, and the empty Catch skips
            ' them. Removing before adding keeps the reused editing TextBox from getting the
            ' handler twice.
            Dim vTextBox As TextBox = CType(e.Control, TextBox)
            RemoveHandler vTextBox.KeyPress, AddressOf txtEdit_Keypress
            AddHandler vTextBox.KeyPress, AddressOf txtEdit_Keypress
        Catch ex As Exception
        End Try
    End Sub

    Private Sub txtEdit_Keypress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        ' Only the valor column (index 7) is filtered: digits, backspace (Chr(8)) and the comma
        ' decimal separator pass, and any other key is discarded.
        If dtgEquipamento.CurrentCell.ColumnIndex = 7 Then
            If IsNumeric(e.KeyChar.ToString()) Or e.KeyChar = Chr(8) Or CStr(e.KeyChar) = "," Then
                e.Handled = False
            Else
                e.Handled = True
            End If
        End If

    End Sub

    Private Sub dtgItens_CellEndEdit(ByVal sender As System.Object, _
         ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
         Handles dtgEquipamento.CellEndEdit
        Try
            ' Prefixing "0" makes an empty cell parse as 0, while "12,5" becomes "012,5" → 12.5
            ' under a comma-decimal culture. Text that cannot parse lands in the Catch and resets
            ' the cell to "0,00".
            Dim vrCustoUnitario As Double = 0 & dtgEquipamento.Item(7, e.RowIndex).Value
            dtgEquipamento.Item("valor", e.RowIndex).Value = Format(vrCustoUnitario, "standard")
        Catch ex As Exception
            dtgEquipamento.Item("valor", e.RowIndex).Value = "0,00"
        End Try

    End Sub

    ''' <summary>
    ''' Any cell change in a row re-applies the tipo rules. IMPROCEDENTE zeroes and locks valor and
    ''' unlocks the motivo; any other value, including blank, unlocks valor and locks the motivo at
    ''' "-".
    ''' </summary>
    Private Sub dtgEquipamento_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgEquipamento.CellValueChanged
        ' Mono raises this event while Rows.Add fills the row, before the tipo cell has a value.
        If dtgEquipamento.Rows.Count > 0 AndAlso dtgEquipamento.Item("tipo", e.RowIndex).Value IsNot Nothing Then
            If dtgEquipamento.Item(dtgEquipamento.Columns("tipo").Index, e.RowIndex).Value.ToString = "IMPROCEDENTE" Then
                dtgEquipamento.Item(0, e.RowIndex).Value = pimgImprocedente
                dtgEquipamento.Item("valor", e.RowIndex).ReadOnly = True
                dtgEquipamento.Item("valor", e.RowIndex).Value = "0,00"
                dtgEquipamento.Item("MotivoIndeferimento", e.RowIndex).ReadOnly = False
            Else
                dtgEquipamento.Item(0, e.RowIndex).Value = pimgProcedente
                dtgEquipamento.Item("valor", e.RowIndex).ReadOnly = False
                dtgEquipamento.Item("MotivoIndeferimento", e.RowIndex).Value = "-"
                dtgEquipamento.Item("MotivoIndeferimento", e.RowIndex).ReadOnly = True
            End If
        End If
    End Sub

    Private Sub btPesquisar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The search form receives this form and the method name "Localizar" as text, so that
        ' method's name and Public access are part of the contract.
        Dim pesquisa As New Apoio.UI.frmPesquisaSimples
        pesquisa.p1FormOrigem = Me
        pesquisa.p2MetodoOrigem = "Localizar"
        pesquisa.p3Tabela = "laudo_dano_eletrico"
        pesquisa.p4CriterioOpcional = ""
        pesquisa.p5OrdemListagem = "id"
        pesquisa.p6Colunas = p6LaudoDanoEletrico
        pesquisa.p7ColunasLista = p7LaudoDanoEletrico
        pesquisa.p8ColunasFiltro = p8LaudoDanoEletrico
        pesquisa.p9RetornarResultado = True
        pesquisa.p13ParamConsultaPreenchida = True
        pesquisa.Show(Me)
    End Sub

    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub btNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNovo.Click
        ' Only the controls are cleared; protocolo and sub_protocolo keep their values, so later
        ' queries and printing still target the original order.
        classPrincipal.LimparForm(Me)
    End Sub

    Private Sub btImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btImprimir.Click
        ' Prints from the protocol fields, not from the text boxes, so edits or a cleared form do
        ' not change what is printed.
        ImprimeConclusaoEncaminhamento(Me, Me.protocolo, Me.sub_protocolo, pTipoOrigem)
    End Sub

    Private Sub btnLocalizarBD_Click(sender As System.Object, e As System.EventArgs) Handles btnLocalizarBD.Click
        dlgAbrir.Title = "Selecione o arquivo PDF"
        dlgAbrir.Filter = "Banco de dados (*.PDF;)|*.PDF"

        ' VERIFICA SE O ARQUIVO INFORMADO EXISTE
        dlgAbrir.CheckFileExists = True
        ' VERIFICA SE O CAMINHO INFORMADO EXISTE
        dlgAbrir.CheckPathExists = True

        dlgAbrir.FilterIndex = 2
        dlgAbrir.RestoreDirectory = True
        dlgAbrir.ReadOnlyChecked = True
        dlgAbrir.ShowReadOnly = True
        Dim retorno As DialogResult = dlgAbrir.ShowDialog(Me)
        If retorno = Windows.Forms.DialogResult.OK Then
            ' Only the path is kept here; the file is read later, when GravaArquivoEletronico runs
            ' during Salvar.
            txtArquivo.Text = dlgAbrir.FileName
        End If
        ' Written after every dialog, so a cancel stores whatever txtArquivo already held,
        ' possibly empty.
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\WELDAVIK\MelreLia\", "caminho_anexo", txtArquivo.Text)
    End Sub

    Private Sub btnPdf_Click(sender As System.Object, e As System.EventArgs) Handles btnPdf.Click
        ' A zero or non-numeric reclamação id (nothing clicked yet) does nothing.
        If IIf(IsNumeric(txtCodigoReclamacao.Text), txtCodigoReclamacao.Text, 0) > 0 Then
            AbrirArquivoEletronico(txtCodigoReclamacao.Text)
        End If
    End Sub

    ''' <summary>
    ''' Expects exactly one document per id_registro. The blob is written next to the executable as
    ''' "&lt;id&gt;.&lt;type&gt;", e.g. 15 and PDF give "15.PDF". It opens with the program
    ''' registered for that type and is deleted when this screen is destroyed.
    ''' </summary>
    Private Sub AbrirArquivoEletronico(ByVal pIdRegistro)
        Dim sqlConsulta As String = "SELECT `id`, `imagem`, `tipo_documento` FROM `" & classPrincipal.strBD_ArquivamentoEletronico & "`.`documento` WHERE `id_registro` = " & pIdRegistro & " AND `nome_tabela` = 'reclamacao_equipamento' "
        Dim rstConsulta As New ADODB.Recordset

        Try
            If classMySQL.Consultar(sqlConsulta, rstConsulta, True, True) Then
                With rstConsulta
                    If .State = ADODB.ObjectStateEnum.adStateOpen Then
                        If .RecordCount = 1 Then
                            ' The file of the last click is deleted when the screen goes
                            ' (processoTerminou).
                            pArquivoTemp = My.Application.Info.DirectoryPath & "\" & pIdRegistro & "." & IIf(IsDBNull(.Fields("tipo_documento").Value), "", .Fields("tipo_documento").Value)
                            Using saida As New FileStream(pArquivoTemp, FileMode.Create, FileAccess.Write)
                                ' The blob field's value is written as a byte array in one call,
                                ' overwriting any earlier file with the same id and type.
                                saida.Write(.Fields("imagem").Value, 0, .Fields("imagem").Value.Length)
                            End Using

                            If File.Exists(pArquivoTemp) Then
                                Dim p As New Process
                                p.StartInfo.FileName = pArquivoTemp
                                ' The started program may exit at once and hand the file to a
                                ' viewer that reads it later, so it is not deleted then.
                                p.Start()
                            End If
                        Else
                            MsgBox("Houve um problema na consulta!" & Chr(13) & Chr(10) & Chr(13) & Chr(10) & _
                                   "Era esperada uma linha de retorno, mas retornaram " & .RecordCount & " linhas.", vbExclamation)
                        End If
                    End If
                    .Close()
                End With
            End If
        Catch ex As Exception
            MsgBox("Erro Abrir Anexo: " & ex.Message, vbExclamation, classPrincipal.strTituloMensagem)
        Finally
            rstConsulta = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Runs when the screen is destroyed; a viewer that still has the file open keeps it.
    ''' </summary>
    Private Sub processoTerminou(sender As Object, e As EventArgs) Handles Me.Disposed
        Dim strArquivo As String = pArquivoTemp
        If File.Exists(strArquivo) Then
            Try
                File.Delete(strArquivo)
            Catch ex As IOException
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Writes in two steps: the metadata row through SQL, then the file bytes through a recordset.
    ''' "U" updates every documento row with this id_registro and table. Exceptions are passed to
    ''' the caller, so Salvar rolls back if the file write fails.
    ''' </summary>
    Public Sub GravaArquivoEletronico(ByVal pIdRegistro As Integer, ByVal pNomeTabela As String, ByVal pTipoDocumento As String, ByVal pTipoUpdate As String)
        Dim lngIdDocumento As Long = 0
        Dim sqlArquivar As String = ""
        Dim rstConsulta As New ADODB.Recordset

        Try
            If pTipoUpdate = "U" Then
                sqlArquivar = "UPDATE "
            Else
                sqlArquivar = "INSERT INTO "
            End If
            sqlArquivar = sqlArquivar & " `" & classPrincipal.strBD_ArquivamentoEletronico & "`.`documento` SET `id_sistema`        =  " & classPrincipal.intIdSistema & ", " & _
                          "`nome_sistema`      = 'MelreLia', " & _
                          "`nome_tabela`       = '" & pNomeTabela & "', " & _
                          "`id_registro`       =  " & pIdRegistro & ", " & _
                          "`tipo_documento`    = '" & pTipoDocumento & "', " & _
                          "`id_usuario`        =  " & classPrincipal.usuario.id & ", " & _
                          "`nome_usuario`      = '" & classPrincipal.SetStringMySql(classPrincipal.usuario.nome, True) & "', " & _
                          "`data_hora_usuario` = '" & Format(classPrincipal.GetDataHoraMySQL(), "yyyy-MM-dd HH:mm:ss") & "' "
            If pTipoUpdate = "U" Then
                sqlArquivar = sqlArquivar & "WHERE `id_registro` = " & pIdRegistro & " AND `nome_tabela` = '" & pNomeTabela & "'"
            End If
            classMySQL.dbConnection.Execute(sqlArquivar)

            If pTipoUpdate = "I" Then
                ' The new document's id is taken right after the INSERT so the blob step below
                ' selects exactly that row.
                lngIdDocumento = classPrincipal.GetLastInsertID("`" & classPrincipal.strBD_ArquivamentoEletronico & "`.`documento`")
            End If

            sqlArquivar = "SELECT `id`, `imagem`, `miniatura` FROM `" & classPrincipal.strBD_ArquivamentoEletronico & "`.`documento` WHERE "
            If pTipoUpdate = "I" Then
                sqlArquivar = sqlArquivar & "`id` = " & lngIdDocumento & " "
            Else
                sqlArquivar = sqlArquivar & "`id_registro` = " & pIdRegistro & " AND `nome_tabela` = '" & pNomeTabela & "' "
            End If

            ' The blob goes through a recordset edit instead of the SQL text above, so the binary
            ' content is never built into a string.
            If classMySQL.Consultar(sqlArquivar, rstConsulta, False, True) Then
                With rstConsulta
                    If .State = ADODB.ObjectStateEnum.adStateOpen Then
                        ' With "U" and several documento rows for the same id_registro, the
                        ' metadata is updated on all of them but the bytes are written to none.
                        If .RecordCount = 1 Then
                            Dim streamEletr As New ADODB.Stream
                            Try
                                streamEletr.Type = ADODB.StreamTypeEnum.adTypeBinary
                                streamEletr.Open()
                                ' Reads the file at the path currently in txtArquivo, so each
                                ' equipment row in one save gets the same bytes.
                                streamEletr.LoadFromFile(Me.txtArquivo.Text)

                                .Fields("imagem").Value = streamEletr.Read()
                                .Update()
                            Finally
                                If streamEletr.State = ADODB.ObjectStateEnum.adStateOpen Then streamEletr.Close()
                            End Try
                        End If

                        .Close()
                    End If
                End With
            End If


        Catch ex As Exception
            ' Rethrowing keeps the original stack, and Salvar's Catch then rolls back the whole
            ' laudo.
            Throw
        Finally
            rstConsulta = Nothing
        End Try


    End Sub

    Private Sub txtCodigoReclamacao_TextChanged(sender As Object, e As EventArgs) Handles txtCodigoReclamacao.TextChanged
        ' Enabled only when a documento row exists for this reclamação id in the archive table;
        ' non-numeric text is looked up as 0.
        btnPdf.Enabled = classPrincipal.VerificaRegistroTabela("`id`", classPrincipal.strBD_ArquivamentoEletronico & ".`documento` ", "`id_registro` = " & CDbl(IIf(IsNumeric(txtCodigoReclamacao.Text), txtCodigoReclamacao.Text, 0)) & " AND `nome_tabela` = 'reclamacao_equipamento'")
    End Sub

End Class
