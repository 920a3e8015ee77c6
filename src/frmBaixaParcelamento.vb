' Records payment of one instalment of a payment plan tied to a service order. Load disables the
' owner window, LocalizaOs reads the plan header and its order into the read-only boxes, and
' CarregaParcelas fills dtgResultado with one row per instalment. Double-clicking a row copies its
' number, amount, payment date and bank into the editing controls, and tsbSalvar_Click writes them
' back with an UPDATE and reloads the grid. Valida_Parcelas makes instalments be paid in order,
' blocking both actions while a lower-numbered row has no payment date. While this form is active
' a timer paints status icons through PintaPrazos, pnlLegendas_Paint draws the matching legend,
' and on close the owner is re-enabled and optionally notified.
Imports System.Runtime.InteropServices
Public Class frmBaixaParcelamento

    '// Sob o Mono não há user32: a janela ativa da thread é a do formulário ativo.
    Private Function GetActiveWindow() As IntPtr
        ' Returns IntPtr.Zero when no form of the application is active, which never equals this
        ' form's handle, so Timer1_Tick then skips painting.
        Return If(Form.ActiveForm Is Nothing, IntPtr.Zero, Form.ActiveForm.Handle)
    End Function
    '-----------------------------------------------------------------
    '   PROPRIEDADES
    '-----------------------------------------------------------------
    Private idbl_Protoclo As Double = 0
    ''' <summary>
    ''' The three identifiers are fixed by the constructor and read by every query in the form; the
    ''' parcel id alone keys both the detail grid and the UPDATE.
    ''' </summary>
    Private iint_Sub_Protocolo As Integer = 0
    Private idbl_Id_Parcela As Double = 0
    ''' <summary>
    ''' Name of a method on the owner form, invoked late-bound on close; an empty string means the
    ''' owner is not called back.
    ''' </summary>
    Private istr_Metodo_Pesquisa As String = ""
    '-----------------------------------------------------------------
    '-----------------------------------------------------------------
    '   MÉTODOS
    '-----------------------------------------------------------------
    Public Sub New(ByVal pProtocolo As Double, ByVal pSubProtocolo As Integer, _
                   ByVal pIdParcela As Double, Optional ByVal pPesquisar As String = "")
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        idbl_Protoclo = pProtocolo
        ' Only stores the keys; no query runs until Load, so the values must be set before the
        ' form is shown.
        iint_Sub_Protocolo = pSubProtocolo
        idbl_Id_Parcela = pIdParcela
        istr_Metodo_Pesquisa = pPesquisar
    End Sub
    '-----------------------------------------------------------------
    '-----------------------------------------------------------------
    '   EVENTOS
    '-----------------------------------------------------------------
    Private Sub frmBaixaParcelamento_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Undoes the Owner.Enabled = False done in Load; without it an owner-shown form would
        ' leave its owner unusable after this one closes.
        If Not Owner Is Nothing Then
            Owner.Enabled = True
            If Not istr_Metodo_Pesquisa = "" Then
                ' CallByName resolves the method by name at run time, so the name passed to the
                ' constructor must match a public parameterless method of the owner or the call
                ' fails here.
                CallByName(Owner, istr_Metodo_Pesquisa, CallType.Method)
            End If
        End If
        If Not Owner Is Nothing Then Owner.BringToFront()
        ' The form disposes itself on close, so an instance cannot be shown again after closing.
        Me.Dispose()
    End Sub

    Private Sub frmBaixaParcelamento_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Disabling the owner makes this form behave modally even when shown with Show; it is
        ' paired with the re-enable in FormClosing.
        If Not Me.Owner Is Nothing Then
            Me.Icon = Me.Owner.Icon
            Me.Owner.Enabled = False
        End If
        ' LocalizaOs runs before the bank list is loaded, so the grid exists first but the combo
        ' is still empty until the next line completes.
        LocalizaOs()
        ' Only banks matching the filter are offered; the combo's item 0 is the value column (id)
        ' and item 1 the description, as tsbSalvar_Click reads them.
        CarregaTabelaComboBox(Me.cmb_Banco, "`banco`", "`id`", "`descricao`", "`tipo_movimento` = 'N' AND `tipo` = 1", "`descricao`", "ASC", Nothing, False)
    End Sub
    Private Sub dtgResultado_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtgResultado.DoubleClick
        Dim strDtPgto As String = ""
        Dim strCodBco As String = ""
        ' Both counts must be positive, because CurrentRow is read below and the selection may be
        ' empty after a reload.
        If Me.dtgResultado.Rows.Count > 0 Then
            If Me.dtgResultado.SelectedRows.Count > 0 Then
                Me.txt_Numero_Pacela.Text = Me.dtgResultado.Item("Parcela", Me.dtgResultado.CurrentRow.Index).Value
                ' A non-numeric parcel number is treated as 1, so it has no earlier rows and
                ' always passes the ordering check.
                If Not Valida_Parcelas(CInt(IIf(IsNumeric(Me.txt_Numero_Pacela.Text), Me.txt_Numero_Pacela.Text, 1))) Then
                    Me.txt_Valor_Pago.Text = Format(CDbl(Me.dtgResultado.Item("Vlr.Parc.", Me.dtgResultado.CurrentRow.Index).Value.ToString), "#,##0.00")
                    ' Dt.Pgto and Cód.Bco.Baixa come back empty for unpaid rows; the empty string
                    ' then selects the defaults below.
                    strDtPgto = IIf(String.IsNullOrEmpty(Me.dtgResultado.Item("Dt.Pgto", Me.dtgResultado.CurrentRow.Index).Value.ToString), "", Me.dtgResultado.Item("Dt.Pgto", Me.dtgResultado.CurrentRow.Index).Value.ToString)
                    strCodBco = IIf(String.IsNullOrEmpty(Me.dtgResultado.Item("Cód.Bco.Baixa", Me.dtgResultado.CurrentRow.Index).Value.ToString), "", Me.dtgResultado.Item("Cód.Bco.Baixa", Me.dtgResultado.CurrentRow.Index).Value.ToString)
                    ' An already-paid row keeps its stored payment date, so re-saving it does not
                    ' move the date; an unpaid row starts at the database server's current time
                    ' rather than the local clock.
                    If IsDate(strDtPgto) Then
                        Me.dtp_Pagamento.Value = CDate(strDtPgto)
                    Else
                        Me.dtp_Pagamento.Value = GetDataHoraMySQL()
                    End If
                    If Me.cmb_Banco.Items.Count > 0 Then
                        If IsNumeric(strCodBco) Then
                            ' GetSelectedIndexComboBoxDDS maps the stored bank code to the
                            ' matching list position, so a row paid through bank 5 reselects bank
                            ' 5.
                            Me.cmb_Banco.SelectedIndex = GetSelectedIndexComboBoxDDS(Me.cmb_Banco, strCodBco)
                        Else
                            Me.cmb_Banco.SelectedIndex = 0
                        End If
                        Me.cmb_Banco.Focus()
                    Else
                        ' With no banks loaded there is nothing to select, so focus moves to the
                        ' amount box instead.
                        Me.cmb_Banco.SelectedIndex = -1
                        Me.txt_Valor_Pago.Focus()
                        Me.txt_Valor_Pago.SelectAll()
                    End If
                Else
                    MessageBox.Show("Baixe a(s) parcela(s) anterior(es) em aberto primeiro!", strTituloMensagem, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            End If
        End If
    End Sub

    Private Sub tsbFechar_Click(sender As System.Object, e As System.EventArgs) Handles tsbFechar.Click
        Me.Close()
    End Sub

    Private Sub tsbSalvar_Click(sender As System.Object, e As System.EventArgs) Handles tsbSalvar.Click
        Dim str_Sql As String = ""
        Dim bln_Existe As Boolean = False
        ' Defaults to True so an unpaid instalment is saved without a prompt; only an already-paid
        ' one asks for confirmation.
        Dim bln_Alterar As Boolean = True
        Try
            ' The ordering rule is checked again here because the number box can be edited by hand
            ' after the double-click.
            If Not Valida_Parcelas(CInt(IIf(IsNumeric(Me.txt_Numero_Pacela.Text), Me.txt_Numero_Pacela.Text, 1))) Then
                ' True only when this instalment already has a payment date, meaning the save
                ' would overwrite an earlier payment.
                bln_Existe = VerificaRegistroTabela("`id_parcela`", "`os_parcela_det`", "`id_parcela` = " & idbl_Id_Parcela & _
                                                                                                                     " AND `numero_parcela` = " & CInt(Me.txt_Numero_Pacela.Text) & _
                                                                                                                     " AND `data_pagamento` IS NOT NULL")
                If bln_Existe Then
                    ' Button2 makes No the default, so pressing Enter on the prompt leaves the
                    ' existing payment untouched.
                    bln_Alterar = MessageBox.Show("Esta parcela já foi baixada, deseja atualizar ela novamente?", strTituloMensagem, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes
                End If
                If bln_Alterar Then
                    ' The UPDATE writes bank id and description, amount, date, user and a
                    ' server-side timestamp in one statement; a non-numeric amount is saved as 0.
                    ' The parcel number goes through CInt, so non-numeric text throws and ends in
                    ' the generic error message below.
                    str_Sql = "UPDATE `os_parcela_det` SET " & _
                                "      `id_banco` = " & GetValorComboBoxDDS(Me.cmb_Banco, 0) & _
                                "     , `descricao_banco` = '" & SetStringMySql(GetValorComboBoxDDS(Me.cmb_Banco, 1), False) & "'" & _
                                "     , `valor_pago` = " & SetDoubleMySql(IIf(IsNumeric(Me.txt_Valor_Pago.Text), Me.txt_Valor_Pago.Text, 0)) & _
                                "     , `data_pagamento` = '" & Format(Me.dtp_Pagamento.Value, "yyyy-MM-dd") & "'" & _
                                "     , `id_usuario` = " & usuario.id & _
                                "     , `data_hora_usuario` = '" & Format(GetDataHoraMySQL, "yyyy-MM-dd HH:mm:ss") & "'" & _
                                " WHERE `id_parcela` = " & idbl_Id_Parcela & _
                                "   AND `numero_parcela` = " & CInt(Me.txt_Numero_Pacela.Text)
                    dbConnection.Execute(str_Sql)
                    MessageBox.Show("Baixado com sucesso.", strTituloMensagem, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
                ' Reloading rebuilds the grid columns, which clears the painted icons; the timer
                ' repaints them on its next tick.
                If Not Me.txt_Parcela_Id.Text.Trim = "" Then
                    CarregaParcelas()

                End If
            Else
                MessageBox.Show("Esta parcela não pode ser baixada, pois existe parcela(s) anterior(es) em aberto!", strTituloMensagem, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            MessageBox.Show("Erro Verifique.", strTituloMensagem, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

#Region "REGRA PARCELAMENTO POR ORDEM "

    ''' <summary>
    ''' Returns True when a blocking earlier instalment is open, so callers proceed only on False.
    ''' Example: rows 1 paid, 2 and 3 unpaid; for pParcela = 3 row 2 matches and the result is True,
    ''' while for pParcela = 2 only row 1 is lower and it is paid, so the result is False.
    ''' </summary>
    Private Function Valida_Parcelas(ByVal pParcela As Integer)
        Dim str_Data_Pgto As String = ""
        Dim int_Parcela As String = ""
        Dim bln_Parcela_Anterior_Aberto As Boolean = False
        For f As Integer = 0 To Me.dtgResultado.Rows.Count - 1
            str_Data_Pgto = IIf(String.IsNullOrEmpty(Me.dtgResultado.Item("Dt.Pgto", f).Value.ToString), "", Me.dtgResultado.Item("Dt.Pgto", f).Value.ToString)
            int_Parcela = IIf(String.IsNullOrEmpty(Me.dtgResultado.Item("Parcela", f).Value.ToString), "", Me.dtgResultado.Item("Parcela", f).Value.ToString)
            ' A row whose number is not numeric counts as instalment 1, so it blocks every higher
            ' number while unpaid; the comparison is late-bound between the string and the
            ' integer.
            If IIf(IsNumeric(int_Parcela), int_Parcela, 1) < pParcela And _
                   str_Data_Pgto.Trim = "" Then
                bln_Parcela_Anterior_Aberto = True
                ' Setting the counter past the last index ends the loop after the first match,
                ' since the Next step then exceeds the upper bound.
                f = Me.dtgResultado.Rows.Count
            End If
        Next
        Return bln_Parcela_Anterior_Aberto
    End Function

#End Region '  REGRA PARCELAMENTO POR ORDEM 

#Region "MÉTODOS DE TRATAMENTO DO FORMULÁRIO"

    ''' <summary>
    ''' Fills the read-only header boxes from one joined row of the plan and its service order, then
    ''' loads the instalment grid; errors are shown with their message instead of being raised.
    ''' </summary>
    Private Sub LocalizaOs()
        Dim str_Sql As String = ""
        Dim rst As ADODB.Recordset = New ADODB.Recordset
        Try
            ' The join also requires the order's commercial class to equal the literal below, so a
            ' plan belonging to an order of any other class returns no row and the header stays
            ' blank.
            str_Sql = "SELECT        " & _
                      "`os_parcela`.`id`     , `os_parcela`.`protocolo`     , `os_parcela`.`sub_protocolo`     , " & _
                      "`os_parcela`.`id_uc`     , `os_parcela`.`zlc`     , `os_parcela`.`nome`     , " & _
                      "`os_parcela`.`valor_total_divida`     , `os_parcela`.`valor_parcelado`     , " & _
                      "`os_parcela`.`valor_entrada`     , `os_parcela`.`quantidade_parcelas`     , `os_parcela`.`tipo_parcela`     , " & _
                      "`os`.`data` `os_data_solicitacao`     , `os`.`data_conclusao` `os_data_conclusao`     , " & _
                      "`os`.`solicitante` `os_solicitante`     , `os`.`status` `os_status`     , `os`.`status_sub` `os_status_sub` " & _
                      " FROM `os_parcela`, `os`" & _
                      " WHERE `os_parcela`.`protocolo` = " & idbl_Protoclo & _
                      "   AND `os_parcela`.`sub_protocolo` = " & iint_Sub_Protocolo & _
                      "   AND `os_parcela`.`id` = " & idbl_Id_Parcela & _
                      "   AND `os`.`id` = `os_parcela`.`protocolo`" & _
                      "   AND `os`.`id_sub` = `os_parcela`.`sub_protocolo`" & _
                      "   AND `os`.`id_class_comercial` = '30.12.09'"
            If Consultar(str_Sql, rst, True, True) Then
                With rst
                    If .State = ADODB.ObjectStateEnum.adStateOpen Then
                        ' With no matching row the recordset is still closed, but every text box
                        ' keeps its previous content.
                        If .RecordCount > 0 Then
                            Me.txt_OS_Protocolo.Text = IIf(IsDBNull(.Fields("protocolo").Value), 0, .Fields("protocolo").Value)
                            Me.txt_OS_Sub_Protocolo.Text = IIf(IsDBNull(.Fields("sub_protocolo").Value), 0, .Fields("sub_protocolo").Value)
                            Me.txt_OS_Data_Solicitacao.Text = Format(IIf(IsDBNull(.Fields("os_data_solicitacao").Value), "1900-01-01", .Fields("os_data_solicitacao").Value), "dd/MM/yyy HH:mm:ss")
                            Me.txt_OS_Data_Conclusao.Text = Format(IIf(IsDBNull(.Fields("os_data_conclusao").Value), "1900-01-01", .Fields("os_data_conclusao").Value), "dd/MM/yyy HH:mm:ss")
                            Me.txt_OS_Status.Text = IIf(IsDBNull(.Fields("os_status").Value), "", .Fields("os_status").Value)
                            Me.txt_OS_Status_Sub.Text = IIf(IsDBNull(.Fields("os_status_sub").Value), "", .Fields("os_status_sub").Value)
                            Me.txt_OS_Nome_Solicitante.Text = IIf(IsDBNull(.Fields("os_solicitante").Value), "", .Fields("os_solicitante").Value)
                            Me.txt_UC_Id.Text = IIf(IsDBNull(.Fields("id_uc").Value), "", .Fields("id_uc").Value)
                            Me.txt_UC_Nome.Text = IIf(IsDBNull(.Fields("nome").Value), "", .Fields("nome").Value)
                            ' A null location code falls back to eleven zeros so the mask below
                            ' still has enough characters.
                            Me.txt_UC_Zlc.Text = IIf(IsDBNull(.Fields("zlc").Value), "00000000000", .Fields("zlc").Value)
                            ' Splits the code as 3.2.6 characters: "12345678901" becomes
                            ' "123.45.678901" and the zero default becomes "000.00.000000".
                            Me.txt_UC_Zlc.Text = Microsoft.VisualBasic.Left(Me.txt_UC_Zlc.Text, 3) & "." & Mid(Me.txt_UC_Zlc.Text, 4, 2) & "." & Microsoft.VisualBasic.Right(Me.txt_UC_Zlc.Text, 6)
                            Me.txt_Parcela_Id.Text = IIf(IsDBNull(.Fields("id").Value), 0, .Fields("id").Value)
                            Me.txt_Parcela_Valor_Total_Divida.Text = IIf(IsDBNull(.Fields("valor_total_divida").Value), 0, .Fields("valor_total_divida").Value)
                            Me.txt_Parcela_Valor_Parcelado.Text = IIf(IsDBNull(.Fields("valor_parcelado").Value), 0, .Fields("valor_parcelado").Value)
                            Me.txt_Parcela_Valor_Entrada.Text = IIf(IsDBNull(.Fields("valor_entrada").Value), 0, .Fields("valor_entrada").Value)
                            Me.txt_Parcela_Quantidade_Parcelas.Text = IIf(IsDBNull(.Fields("quantidade_parcelas").Value), 0, .Fields("quantidade_parcelas").Value)
                            Me.txt_Parcela_Tipo_Parcela.Text = IIf(IsDBNull(.Fields("tipo_parcela").Value), "F", .Fields("tipo_parcela").Value)
                            ' A null type defaults to "F" and shows as "Fatur."; every other
                            ' stored value shows as "Cartão".
                            If Me.txt_Parcela_Tipo_Parcela.Text = "F" Then
                                Me.txt_Parcela_Tipo_Parcela.Text = "Fatur."
                            Else
                                Me.txt_Parcela_Tipo_Parcela.Text = "Cartão"
                            End If
                        End If
                        .Close()
                    End If
                End With
            End If
            ' The grid loads only when the parcel id box is non-blank, matching the same guard in
            ' tsbSalvar_Click.
            If Not Me.txt_Parcela_Id.Text.Trim = "" Then
                CarregaParcelas()
            End If
        Catch ex As Exception
            MessageBox.Show("Erro ao carregar os dados: " & ex.Message, strTituloMensagem, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub CarregaParcelas()
        Dim str_Sql As String = ""
        ' S, V and D all select img_ctrl only to create three leading placeholder columns that
        ' PintaPrazos fills with icons. The aliases here are the column names read by name
        ' throughout the form, so renaming one breaks Valida_Parcelas, the double-click,
        ' Alinhamento_Colunas and PintaPrazos.
        str_Sql = "SELECT        `os_parcela`.`img_ctrl` `S`     , `os_parcela`.`img_ctrl` `V`" & _
                    "     , `os_parcela`.`img_ctrl` `D`     , `os_parcela_det`.`id` 'Cód.Parc.Det.'" & _
                    "     , `os_parcela_det`.`id_parcela` 'Código Parcela'     , `os_parcela_det`.`numero_parcela` 'Parcela'" & _
                    "     , FORMAT(`os_parcela_det`.`valor`, 2, 'pt_BR') 'Vlr.Parc.'     , `os_parcela_det`.`data_referencia_faturamento` 'Referência'" & _
                    "     , `os_parcela_det`.`id_banco` 'Cód.Bco.Baixa'     , `os_parcela_det`.`descricao_banco` 'Des.Bco.Baixa'" & _
                    "     , FORMAT(`os_parcela_det`.`valor_pago`, 2, 'pt_BR') 'Vlr.Pago'     , `os_parcela_det`.`data_pagamento` 'Dt.Pgto' " & _
                    " FROM `os_parcela`, `os_parcela_det` " & _
                    "WHERE `os_parcela_det`.`id_parcela` = `os_parcela`.`id` " & _
                    "  AND `os_parcela`.`id` = " & idbl_Id_Parcela
        ' Clearing the columns first lets FillDataGrid rebuild them from the query's aliases
        ' instead of stacking onto the previous set.
        Me.dtgResultado.Columns.Clear()
        FillDataGrid(str_Sql, Me.dtgResultado)
        Alinhamento_Colunas()
    End Sub

    ''' <summary>
    ''' Needs the columns created by CarregaParcelas; a missing alias makes Columns(name) return
    ''' Nothing and the style access fail.
    ''' </summary>
    Private Sub Alinhamento_Colunas()
        With Me.dtgResultado
            .Columns("Cód.Parc.Det.").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("Código Parcela").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("Parcela").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("Vlr.Parc.").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("Referência").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("Cód.Bco.Baixa").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("Des.Bco.Baixa").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("Vlr.Pago").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("Dt.Pgto").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With
    End Sub

    ''' <summary>
    ''' Sets three icon cells per visible row from its payment date, reference month and amounts. On
    ''' Error Resume Next means any failing row or step is skipped silently instead of stopping the
    ''' timer.
    ''' </summary>
    Private Sub PintaPrazos()
        On Error Resume Next
        Dim Dt_Atual As DateTime = GetDataHoraMySQL()
        Dim strStatus_Pagto As String = ""
        Dim strValorParcela As String = ""
        Dim strValorPago As String = ""
        Dim strDataPagamento As String = ""
        Dim strReferencia As String = ""
        Dim Dt_Referencia As Date = Nothing
        Dim Dt_Pagto As Date = Nothing
        Dim dblValorParcela As Double = 0
        Dim dblValorPago As Double = 0

        With dtgResultado
            ' Freezing the first three columns keeps the S, V and D icons visible while the grid
            ' scrolls horizontally.
            .Columns(0).Frozen = True
            .Columns(1).Frozen = True
            .Columns(2).Frozen = True
        End With

        For Each linha As DataGridViewRow In dtgResultado.Rows
            ' Only visible rows whose S cell is still empty are processed; once S holds an image
            ' its text is no longer empty, so each row is painted once per grid load and newly
            ' scrolled-in rows are painted on later ticks.
            If (linha.Displayed) And String.IsNullOrEmpty(linha.Cells("S").Value.ToString) Then
                strValorParcela = IIf(String.IsNullOrEmpty(linha.Cells("Vlr.Parc.").Value.ToString), "", linha.Cells("Vlr.Parc.").Value.ToString)
                strValorPago = IIf(String.IsNullOrEmpty(linha.Cells("Vlr.Pago").Value.ToString), "", linha.Cells("Vlr.Pago").Value.ToString)
                strDataPagamento = IIf(String.IsNullOrEmpty(linha.Cells("Dt.Pgto").Value.ToString), "", linha.Cells("Dt.Pgto").Value.ToString)
                strReferencia = IIf(String.IsNullOrEmpty(linha.Cells("Referência").Value.ToString), "", linha.Cells("Referência").Value.ToString)
                ' Unparseable dates fall back to a year-1900 date, so a row without a reference
                ' month is always older than the current month.
                Dt_Referencia = IIf(IsDate(strReferencia), strReferencia, "1900-01-01")
                Dt_Pagto = IIf(IsDate(strDataPagamento), strDataPagamento, "1900-01-01")
                dblValorParcela = IIf(IsNumeric(strValorParcela), strValorParcela, 0)
                dblValorPago = IIf(IsNumeric(strValorPago), strValorPago, 0)
                If strDataPagamento = "" Then
                    linha.Cells("S").Value = imglistStatus.Images(1)
                    linha.Cells("S").ToolTipText = "Parcela em aberto"
                Else
                    linha.Cells("S").Value = imglistStatus.Images(2)
                    linha.Cells("S").ToolTipText = "Parcela quitada"
                End If
                If strDataPagamento = "" Then
                    ' An open instalment is overdue when its reference date falls before the first
                    ' day of the server's current month, so one referenced in the current month or
                    ' later still shows as to be due.
                    If Dt_Referencia < CDate("01/" & Format(Dt_Atual, "MM/yyyy")) Then
                        linha.Cells("V").Value = imglistStatus.Images(0)
                        linha.Cells("V").ToolTipText = "Parcela vencida"
                    Else
                        linha.Cells("V").Value = imglistStatus.Images(7)
                        linha.Cells("V").ToolTipText = "Parcela a vencer"
                    End If
                Else
                    ' A paid instalment is on time when paid by the end of its reference month.
                    If Dt_Pagto < Dt_Referencia.AddMonths(1) Then
                        linha.Cells("V").Value = imglistStatus.Images(3)
                        linha.Cells("V").ToolTipText = "Parcela paga no prazo"
                    Else
                        linha.Cells("V").Value = imglistStatus.Images(5)
                        linha.Cells("V").ToolTipText = "Parcela paga fora do prazo"
                    End If
                End If
                If strDataPagamento <> "" Then
                    ' Compares the two amounts parsed from the formatted text; any difference,
                    ' higher or lower, marks the row, and a value that does not parse counts as 0.
                    If dblValorParcela <> dblValorPago Then
                        linha.Cells("D").Value = imglistStatus.Images(0)
                        linha.Cells("D").ToolTipText = "Valor com diferença de pagamento"
                    Else
                        linha.Cells("D").Value = imglistStatus.Images(2)
                        linha.Cells("D").ToolTipText = "Valor sem diferença"
                    End If
                Else
                    linha.Cells("D").Value = imglistStatus.Images(4)
                    linha.Cells("D").ToolTipText = "Valor em aberto"
                End If
            End If
            ' Pumps pending window messages after each row so a long grid does not freeze the form
            ' while it is painted.
            Application.DoEvents()
        Next
    End Sub

#End Region

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        ' Painting runs only while this form is the active one, so a form left in the background
        ' does no grid work on each tick.
        If GetActiveWindow() = Me.Handle Then
            PintaPrazos()
        End If
    End Sub

    ''' <summary>
    ''' The legend uses the same image indexes as PintaPrazos; changing an icon there means changing
    ''' it here too, or the legend no longer matches the grid.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub pnlLegendas_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlLegendas.Paint

        Dim FonteNegrito As New Font("Segoe UI", 8, FontStyle.Bold)
        Dim FonteNormal As New Font("Segoe UI", 8)
        Dim iInicialX As Integer = 10
        Dim iInicialY As Integer = 20

        ' Clearing with the control colour first removes anything left from a previous paint
        ' before the text and icons are redrawn.
        e.Graphics.Clear(Color.FromKnownColor(KnownColor.Control))

        '### SITUAÇÃO

        e.Graphics.DrawString("S", FonteNegrito, Brushes.Black, iInicialX, iInicialY - 15)
        e.Graphics.DrawString("- Parcela:", FonteNegrito, Brushes.Black, iInicialX + 10, iInicialY - 15)

        e.Graphics.DrawImage(Me.imglistStatus.Images(1), iInicialX + 10, iInicialY)
        e.Graphics.DrawString("Em Aberto", FonteNormal, Brushes.Black, iInicialX + 30, iInicialY + 2)
        e.Graphics.DrawImage(Me.imglistStatus.Images(2), iInicialX + 10, iInicialY + 20)
        e.Graphics.DrawString("Quitada", FonteNormal, Brushes.Black, iInicialX + 30, iInicialY + 22)

        '### VENCIMENTOS

        e.Graphics.DrawString("V", FonteNegrito, Brushes.Black, iInicialX, iInicialY + 50)
        e.Graphics.DrawString("- Venctos:", FonteNegrito, Brushes.Black, iInicialX + 10, iInicialY + 50)

        ' Index 0 is shared by "Vencida" here and "Com Diferença" below, just as PintaPrazos uses
        ' it for both overdue and payment difference.
        e.Graphics.DrawImage(Me.imglistStatus.Images(0), iInicialX + 10, iInicialY + (50 + 15))
        e.Graphics.DrawString("Vencida", FonteNormal, Brushes.Black, 40, iInicialY + (50 + 17))
        e.Graphics.DrawImage(Me.imglistStatus.Images(7), iInicialX + 10, iInicialY + (50 + 35))
        e.Graphics.DrawString("A Vencer", FonteNormal, Brushes.Black, 40, iInicialY + (50 + 37))
        e.Graphics.DrawImage(Me.imglistStatus.Images(3), iInicialX + 10, iInicialY + (50 + 55))
        e.Graphics.DrawString("Paga no Prazo", FonteNormal, Brushes.Black, 40, iInicialY + (50 + 57))
        e.Graphics.DrawImage(Me.imglistStatus.Images(5), iInicialX + 10, iInicialY + (50 + 75))
        e.Graphics.DrawString("Paga Fora Prazo", FonteNormal, Brushes.Black, 40, iInicialY + (50 + 77))

        '###  DIFERENÇA PGTO.

        e.Graphics.DrawString("D", FonteNegrito, Brushes.Black, iInicialX, iInicialY + (50 + 105))
        e.Graphics.DrawString("- Diferença Pgto.:", FonteNegrito, Brushes.Black, iInicialX + 10, iInicialY + (50 + 105))

        e.Graphics.DrawImage(Me.imglistStatus.Images(0), iInicialX + 10, iInicialY + (50 + 120))
        e.Graphics.DrawString("Com Diferença", FonteNormal, Brushes.Black, iInicialX + 30, iInicialY + (50 + 122))
        e.Graphics.DrawImage(Me.imglistStatus.Images(2), iInicialX + 10, iInicialY + (50 + 140))
        e.Graphics.DrawString("Sem Diferença", FonteNormal, Brushes.Black, iInicialX + 30, iInicialY + (50 + 142))
        e.Graphics.DrawImage(Me.imglistStatus.Images(4), iInicialX + 10, iInicialY + (50 + 160))
        e.Graphics.DrawString("Em Aberto", FonteNormal, Brushes.Black, iInicialX + 30, iInicialY + (50 + 162))
        ' The fonts are created on every paint, so disposing them here releases their GDI handles
        ' each time.
        FonteNegrito.Dispose()
        FonteNormal.Dispose()
    End Sub
    '-----------------------------------------------------------------
End Class
