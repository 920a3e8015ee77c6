' Builds a debt installment agreement for a consumer unit and saves it as a service order. On load
' it reads the main unit and lists its overdue invoices from the billing database in lvAberto, all
' checked. More units can be linked through lvUC, and their invoices join the same list. The
' checked invoice values feed lblTotalParcelar, and Parcelar splits that total, less the down
' payment, into the rows of lvParcela, so almost every input change ends with SomarTotal and/or
' Parcelar. Salvar opens the order and writes a header row, the chosen invoices and the
' installments, and can then print the contract and the invoices.
Option Explicit On

Imports System.Math
Imports MelreLia.modPesquisa
Imports MelreLia.modFatwin
Imports Relatorio.UI.modImpressao
Imports MelreLia.modImpressaoFatwin
Imports Modulos.classPrincipal
Imports Modulos.classMySQL

Public Class frmOrdemServicoParcelamento
    ''' <summary>
    ''' Database id of the main consumer unit, set by the constructor. Localizar loads it,
    ''' UCJaIncluida treats it as already included, and Salvar stores it on the order and on the
    ''' header row.
    ''' </summary>
    Private idbl_Id_Unidade_Consumidora As Double = 0
    ''' <summary>
    ''' Billing-system item code for installments, read on Load before any invoice is listed.
    ''' LocalizarDivida uses it to find invoices that already carry an installment item and names it
    ''' in the warning message.
    ''' </summary>
    Private istr_Codigo_Parcelamento_Faturamento As String = ""
    ''' <summary>
    ''' Protocol number given by the caller; it is passed to AbrirOS and written to the header row.
    ''' </summary>
    Private idbl_Protocolo As Double = 0
    ''' <summary>
    ''' Only stores the two ids; nothing is queried until Load, so the form must be shown before any
    ''' data appears.
    ''' </summary>
    Public Sub New(ByVal pProtocolo As Double, ByVal pCodigoUC As Double)
        ' This call is required by the Windows Form Designer.
        Call InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        idbl_Protocolo = pProtocolo
        idbl_Id_Unidade_Consumidora = pCodigoUC
    End Sub
    Private Sub frmOrdemServicoParcelamento_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Must run before Localizar, because LocalizarDivida reads this code for each invoice it
        ' lists. The lookup key is the same classification that Salvar passes to AbrirOS.
        istr_Codigo_Parcelamento_Faturamento = GetValorCampoTabela("`id_fatwin`", "`classificacao_comercial`", "`id` = '30.12.09'", "", True)
        Call Localizar()
    End Sub
    Private Sub tsb_Salvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsb_Salvar.Click
        Call Salvar()
    End Sub
    Private Sub tsb_Cancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsb_Cancelar.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Empties the linked-unit search fields. The include button and LocalizarUC also run it
    ''' through PerformClick, so old values never mix with a new lookup.
    ''' </summary>
    Private Sub btn_Vincular_Limpar_Pesquisa_Unidade_Consumidora_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Vincular_Limpar_Pesquisa_Unidade_Consumidora.Click
        txtCodigoUCVinculada.Clear()
        Me.txtZLCUCVinculada.Clear()
        Me.txtDescricaoUCVinculada.Clear()
    End Sub
    ''' <summary>
    ''' Links another unit to the agreement. The code must be numeric, above zero and not yet used,
    ''' either as the main unit or as a listed unit. Its group, route and sequence are then read, a
    ''' row is added to lvUC (code, ZLC, route, sequence, name) and its overdue invoices are
    ''' appended to lvAberto. Totals and installments are recomputed at the end.
    ''' </summary>
    Private Sub btn_Vincular_Inclui_Unidade_Consumidora_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Vincular_Inclui_Unidade_Consumidora.Click
        Dim objLvi As New ListViewItem
        Dim rsResultado As ADODB.Recordset
        Dim strRota As String = "", strSequencia As String = "", strGrupo As String = "", strAdicional As String = ""
        rsResultado = New ADODB.Recordset
        Try
            'Inclui a UC
            If IIf(IsNumeric(Me.txtCodigoUCVinculada.Text), Me.txtCodigoUCVinculada.Text, 0) > 0 AndAlso Not UCJaIncluida(CDbl(IIf(IsNumeric(Me.txtCodigoUCVinculada.Text), Me.txtCodigoUCVinculada.Text, 0))) Then
                strAdicional = "SELECT `grupo`, `rota`, `sequencia` FROM `uc` WHERE `id` = " & IIf(IsNumeric(Me.txtCodigoUCVinculada.Text), Me.txtCodigoUCVinculada.Text, 0)

                If Consultar(strAdicional, rsResultado, True, True) Then
                    With rsResultado
                        If .State = ADODB.ObjectStateEnum.adStateOpen Then
                            If .RecordCount > 0 Then
                                ' A null group falls back to "B", the same default Localizar uses.
                                ' If the unit is not found, strGrupo stays empty and is passed as
                                ' it is to LocalizarDivida.
                                strGrupo = IIf(IsDBNull(.Fields("grupo").Value), "B", .Fields("grupo").Value)
                                strRota = IIf(IsDBNull(.Fields("rota").Value), "", .Fields("rota").Value)
                                strSequencia = IIf(IsDBNull(.Fields("sequencia").Value), "", .Fields("sequencia").Value)

                                objLvi = lvUC.Items.Add(Me.txtCodigoUCVinculada.Text.ToString)
                                With objLvi
                                    .SubItems.Add(Me.txtZLCUCVinculada.Text.ToString)
                                    .SubItems.Add(strRota.ToString)
                                    .SubItems.Add(strSequencia.ToString)
                                    .SubItems.Add(Me.txtDescricaoUCVinculada.Text.ToString)
                                End With
                            End If
                            .Close()
                        End If
                    End With
                End If
                ' Runs even when the unit query returned no row, so invoices are looked up for any
                ' code that passed the check above.
                Call LocalizarDivida(IIf(IsNumeric(Me.txtCodigoUCVinculada.Text), Me.txtCodigoUCVinculada.Text, 0), strGrupo)

                ' The search fields are cleared only after the code text has been read for the
                ' invoice lookup. SomarTotal must come before Parcelar, because Parcelar reads the
                ' amount from lblTotalParcelar.
                Call btn_Vincular_Limpar_Pesquisa_Unidade_Consumidora.PerformClick()
                Call SomarTotal()
                Call Parcelar(IIf(IsNumeric(Me.txtValorEntrada.Text), Me.txtValorEntrada.Text, 0))
            End If
        Catch ex As Exception
            MessageBox.Show("Erro: " & ex.Message, strTituloMensagem, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            rsResultado = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Unlinks the listed units. For each row in lvUC, every invoice in lvAberto whose unit column
    ''' (subitem 4) equals that unit's code is removed, then the unit row itself, and the totals and
    ''' installments are recomputed. Invoices of the main unit stay, since UCJaIncluida keeps that
    ''' unit out of lvUC.
    ''' </summary>
    Private Sub btn_Vincular_Remove_Unidade_Consumidora_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Vincular_Remove_Unidade_Consumidora.Click
        Try
            If Me.lvUC.Items.Count > 0 Then
                Dim lviUC As ListViewItem, lviAberto As ListViewItem
                For Each lviUC In lvUC.Items
                    'remove os Montantes da UC
                    If Me.lvAberto.Items.Count > 0 Then
                        For Each lviAberto In Me.lvAberto.Items
                            ' Both codes must be numeric and above zero before they are compared.
                            ' A non-numeric cell counts as 0 and is skipped.
                            If IIf(IsNumeric(lviAberto.SubItems(4).Text), lviAberto.SubItems(4).Text, 0) > 0 And IIf(IsNumeric(lviUC.SubItems(0).Text), lviUC.SubItems(0).Text, 0) > 0 Then
                                If IIf(IsNumeric(lviAberto.SubItems(4).Text), lviAberto.SubItems(4).Text, 0) = IIf(IsNumeric(lviUC.SubItems(0).Text), lviUC.SubItems(0).Text, 0) Then
                                    Call lviAberto.Remove()
                                End If
                            End If
                        Next
                    End If

                    Call lviUC.Remove()
                Next
                Call SomarTotal()
                Call Parcelar(IIf(IsNumeric(Me.txtValorEntrada.Text), Me.txtValorEntrada.Text, 0))
            Else
                MessageBox.Show("Não existe unidades consumidoras vinculas a serem removidas!", strTituloMensagem, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show("Erro: " & ex.Message, strTituloMensagem, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Opens the unit search. When the form's consumer code maps to a billing-system consumer id,
    ''' the search is limited to units with at least one invoice of that consumer in status '', 'R'
    ''' or 'J'; otherwise it has no filter. With no numeric consumer code above zero, nothing opens.
    ''' </summary>
    Private Sub btn_Vincular_Pesquisa_Unidade_Consumidora_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Vincular_Pesquisa_Unidade_Consumidora.Click
        Dim dblID_Consumidor As Double = 0
        Try
            If IIf(IsNumeric(Me.txtCodigoC.Text), Me.txtCodigoC.Text, 0) > 0 Then
                dblID_Consumidor = CDbl(GetValorCampoTabela("`consreg_fatwin`", "`consumidor`", "`id` = " & IIf(IsNumeric(Me.txtCodigoC.Text), Me.txtCodigoC.Text, 0), "", True))
                If dblID_Consumidor > 0 Then
                    ' The name "LocalizarUC" matches this form's public method that fills the
                    ' linked-unit fields from a code.
                    PesquisarUC(Me, "LocalizarUC", "EXISTS (SELECT * " & _
                         "         FROM " & strBD_FatWin & ".`nf`" & _
                         "         WHERE `nf`.`flgst` IN('','R', 'J') " & _
                         "           AND `nf`.`grupo` = `uc`.`grupo` " & _
                         "           AND `nf`.`unid_id` = `uc`.`unid_id_fatwin` " & _
                         "           AND `nf`.`cons_id` = " & CStr(dblID_Consumidor) & _
                         ")")
                Else
                    PesquisarUC(Me, "LocalizarUC", "")
                End If

            End If
        Catch ex As Exception
            MessageBox.Show("Erro: " & ex.Message, strTituloMensagem, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' True when the code is the main unit or already appears as the text of a row in lvUC.
    ''' Non-numeric row text compares as 0. Example: with main unit 1234, asking for 1234 returns
    ''' True and the include button adds nothing.
    ''' </summary>
    Private Function UCJaIncluida(ByVal pCodigo As Double) As Boolean
        If pCodigo = idbl_Id_Unidade_Consumidora Then Return True
        For Each lviUC As ListViewItem In lvUC.Items
            If CDbl(IIf(IsNumeric(lviUC.Text), lviUC.Text, 0)) = pCodigo Then Return True
        Next
        Return False
    End Function
    Private Sub txtQuantParcela_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQuantParcela.GotFocus
        sender.SelectAll()
    End Sub
    Private Sub txtQuantParcela_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtQuantParcela.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' At least two installments are enforced. A value below 2, or non-numeric text,
            ' becomes 2, so the check on the next line always holds and the plan is rebuilt.
            If CInt(IIf(IsNumeric(sender.Text), sender.Text, 0)) < 2 Then
                txtQuantParcela.Text = 2
            End If
            If CDbl(IIf(IsNumeric(txtQuantParcela.Text), txtQuantParcela.Text, 0)) > 1 Then Call Parcelar(IIf(IsNumeric(Me.txtValorEntrada.Text), Me.txtValorEntrada.Text, 0))
            sender.SelectAll()
        End If
    End Sub
    Private Sub txtQuantParcela_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtQuantParcela.KeyPress
        Call SomenteInteger(e.KeyChar, sender, False)
    End Sub
    Private Sub txtQuantParcela_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQuantParcela.LostFocus
        ' Same rule as on Enter, applied when leaving the field, so the count is never left below
        ' 2.
        If CInt(IIf(IsNumeric(sender.Text), sender.Text, 0)) < 2 Then
            txtQuantParcela.Text = 2
        End If
        If CDbl(IIf(IsNumeric(txtQuantParcela.Text), txtQuantParcela.Text, 0)) > 1 Then Call Parcelar(IIf(IsNumeric(Me.txtValorEntrada.Text), Me.txtValorEntrada.Text, 0))
    End Sub
    ''' <summary>
    ''' Handles ItemCheck, which fires before the check state changes, so CheckedItems does not yet
    ''' include this change. The label is therefore adjusted by the row's own value. Example: with
    ''' 300.00 to split, unchecking a 120.00 row gives 180.00. A negative result is set to zero, and
    ''' Parcelar then reads the new label.
    ''' </summary>
    Private Sub lvAberto_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lvAberto.ItemCheck
        Dim dblValor As Double = 0
        ' Column 3 holds the invoice's net value, formatted with group separators; non-numeric
        ' text counts as 0.
        dblValor = CDbl(IIf(IsNumeric(lvAberto.Items(e.Index).SubItems(3).Text), lvAberto.Items(e.Index).SubItems(3).Text, 0))
        If e.NewValue = CheckState.Checked Then
            lblTotalParcelar.Text = Format(CDbl(IIf(IsNumeric(Me.lblTotalParcelar.Text), Me.lblTotalParcelar.Text, 0)) + dblValor, "#,##0.00")
        Else
            lblTotalParcelar.Text = Format(CDbl(IIf(IsNumeric(Me.lblTotalParcelar.Text), Me.lblTotalParcelar.Text, 0)) - dblValor, "#,##0.00")
            If CDbl(Me.lblTotalParcelar.Text) < 0 Then Me.lblTotalParcelar.Text = "0,00"
        End If
        Call Parcelar(IIf(IsNumeric(Me.txtValorEntrada.Text), Me.txtValorEntrada.Text, 0))

    End Sub
    Private Sub txtCodigoUCVinculada_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoUCVinculada.GotFocus
        sender.SelectAll()
    End Sub
    Private Sub txtCodigoUCVinculada_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigoUCVinculada.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter with a code above zero loads the unit into the linked-unit fields. The key is
            ' suppressed so the Enter does not go on to KeyPress; linking still needs the include
            ' button.
            If CDbl(IIf(IsNumeric(sender.Text), sender.Text, 0)) > 0 Then
                e.SuppressKeyPress = True
                Call LocalizarUC(CDbl(IIf(IsNumeric(sender.Text), sender.Text, 0)))
            End If
        End If

        ' F3 opens the unit search with no filter.
        If e.KeyCode = Keys.F3 Then
            ' F3 works whatever the field holds and uses no consumer filter, unlike the search
            ' button.
            e.SuppressKeyPress = True
            PesquisarUC(Me, "LocalizarUC", "")
        End If

    End Sub
    Private Sub txtCodigoUCVinculada_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigoUCVinculada.KeyPress
        Call SomenteInteger(e.KeyChar, sender, False)
    End Sub
    Private Sub txtValorEntrada_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValorEntrada.GotFocus
        sender.SelectAll()
    End Sub
    Private Sub txtValorEntrada_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtValorEntrada.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter normalises the down payment to two decimals and rebuilds the plan. If the
            ' amount exceeds the total, Parcelar overwrites it with the total.
            e.SuppressKeyPress = True
            Me.txtValorEntrada.Text = Format(CDbl(IIf(IsNumeric(Me.txtValorEntrada.Text), Me.txtValorEntrada.Text, 0)), "#,##0.00")
            Call Parcelar(IIf(IsNumeric(Me.txtValorEntrada.Text), Me.txtValorEntrada.Text, 0))
            sender.SelectAll()
        End If
    End Sub
    Private Sub txtValorEntrada_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtValorEntrada.KeyPress
        Call SomenteDouble(e.KeyChar, sender, False)
    End Sub
    Private Sub txtValorEntrada_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValorEntrada.LostFocus
        ' Only reformats the text. The plan is not rebuilt here, so a value typed and left without
        ' Enter takes effect at the next recalculation.
        If CDbl(IIf(IsNumeric(sender.Text), sender.Text, 0)) = 0 Then
            Me.txtValorEntrada.Text = "0,00"
        Else
            Me.txtValorEntrada.Text = Format(CDbl(IIf(IsNumeric(sender.Text), sender.Text, 0)), "#,##0.00")
        End If
    End Sub
    Private Sub chk_Parcelmamento_Cartao_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_Parcelmamento_Cartao.CheckedChanged
        ' The holder name is editable only while card payment is checked. When it is blank, it is
        ' filled with the applicant's name in either state.
        Me.txt_Nome_Titular_Cartao.ReadOnly = Not (sender.Checked)

        If Me.txt_Nome_Titular_Cartao.Text.Trim = "" Then
            Me.txt_Nome_Titular_Cartao.Text = Me.txtSolicitante.Text
        End If
        Me.txt_Nome_Titular_Cartao.SelectAll()
    End Sub
    ''' <summary>
    ''' Loads the main unit: fills its code, name, ZLC and consumer code, uses the unit's name as
    ''' the default applicant, and lists its overdue invoices with the unit's group (null becomes
    ''' "B"). If the unit is not found, the fields stay empty and no invoice is listed.
    ''' </summary>
    Private Sub Localizar()
        Dim rsLocaliza As ADODB.Recordset
        Dim strSQL As String = "", strGrupo As String = "B"
        rsLocaliza = New ADODB.Recordset

        Try
            strSQL = "SELECT `zlc`, `nome`, `grupo`, `id_consumidor` FROM `uc` WHERE `id` = " & idbl_Id_Unidade_Consumidora
            If Consultar(strSQL, rsLocaliza, True, True) Then
                With rsLocaliza
                    If .State = ADODB.ObjectStateEnum.adStateOpen Then
                        If .RecordCount > 0 Then
                            Me.txtCodigoUC.Text = idbl_Id_Unidade_Consumidora
                            Me.txtDescricaoUC.Text = IIf(IsDBNull(.Fields("nome").Value), "", .Fields("nome").Value)
                            Me.txtSolicitante.Text = Me.txtDescricaoUC.Text
                            Me.txtZLC.Text = IIf(IsDBNull(.Fields("zlc").Value), "", .Fields("zlc").Value)
                            ' A null consumer id becomes 0, and with 0 the unit search button
                            ' opens nothing.
                            Me.txtCodigoC.Text = IIf(IsDBNull(.Fields("id_consumidor").Value), 0, .Fields("id_consumidor").Value)
                            strGrupo = IIf(IsDBNull(.Fields("grupo").Value), "B", .Fields("grupo").Value)
                            Call LocalizarDivida(idbl_Id_Unidade_Consumidora, strGrupo)
                        End If
                        .Close()
                    End If
                End With
            End If
        Catch ex As Exception
            MessageBox.Show("Erro: " & ex.Message, strTituloMensagem, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            rsLocaliza = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Appends to lvAberto every invoice of the given unit in the billing database that falls due
    ''' before today and has status '', 'R' or 'J', newest reference first. The unit's billing id
    ''' comes from the `uc` table, and the group must equal pGrupo. Nothing is cleared first, so
    ''' calls for several units add their invoices to the same list.
    ''' </summary>
    Public Sub LocalizarDivida(ByVal pCodigo_Unidade_Consumidora As Double, ByVal pGrupo As String)
        Dim dblNFImpressa As Double = 0, dblUC_id As Double, dblValorItensSovis As Double, dblValorGeral As Double, dblValorLiquido As Double
        Dim dtmDataAtual As DateTime, dtmDataVencimento As DateTime, strSQL As String = "", rsExecutarSQL As ADODB.Recordset, strItensServFatWin As String, strZona As String, strLivro As String, strConta As String, strCaderno As String, strCaderno_Sequencia As String
        Dim strNome As String, strMesAnoReferencia As String
        Dim lviAux As ListViewItem

        rsExecutarSQL = New ADODB.Recordset
        lviAux = New ListViewItem
        ' Today's date comes from the database server, not the local clock, so the overdue cut-off
        ' does not depend on the workstation.
        dtmDataAtual = GetDataHoraMySQL.Date
        dblValorItensSovis = 0
        dblUC_id = 0
        strItensServFatWin = ""
        dblNFImpressa = 0
        strMesAnoReferencia = ""
        dtmDataVencimento = Date.MinValue
        dblValorGeral = 0
        dblValorLiquido = 0
        strZona = ""
        strLivro = ""
        strConta = ""
        strCaderno = ""
        strCaderno_Sequencia = ""
        strNome = ""
        Try
            ' Without a configured billing database name, no query is built and only a message is
            ' shown.
            If strBD_FatWin.Trim.Length > 0 Then

                dblUC_id = CDbl(GetValorCampoTabela("`unid_id_fatwin`", "`uc`", "`id` = " & pCodigo_Unidade_Consumidora, "", True))

                ' The displayed name falls back from unida to unidb to the consumer's own name,
                ' whichever is set first.
                strSQL = "SELECT `nf`.`numnf` " & _
                    "    , `nf`.`mesano` " & _
                    "    , `nf`.`datavenc` " & _
                    "    , `nf`.`valortot` " & _
                    "    , `nf`.`valorliq` " & _
                    "    , `nf`.`itensserv` " & _
                    "    , `nf`.`zona` " & _
                    "    , `nf`.`livro` " & _
                    "    , `nf`.`conta` " & _
                    "    , `nf`.`caderno` " & _
                    "    , `nf`.`caderno_sequencia` " & _
                    "    , IFNULL(IFNULL(`unida`.`nome`,`unidb`.`nome`),`consum`.`nome`) `nome` " & _
                    " FROM " & strBD_FatWin & ".`nf` " & _
                    "  LEFT JOIN " & strBD_FatWin & ".`consum` ON (`consum`.`consreg` = `nf`.`cons_id`)" & _
                    "  LEFT JOIN " & strBD_FatWin & ".`unida` ON (`unida`.`unid_id` = `nf`.`unid_id`)" & _
                    "  LEFT JOIN " & strBD_FatWin & ".`unidb` ON (`unidb`.`unid_id` = `nf`.`unid_id`)" & _
                    " WHERE `nf`.`unid_id` = " & dblUC_id & _
                    "   AND `nf`.`grupo` = '" & pGrupo & "'" & _
                    "    AND `nf`.`datavenc` < '" & Format(dtmDataAtual.Date, "yyyy-MM-dd") & "'" & _
                    "   AND ( (`nf`.`flgst` = '') OR (`nf`.`flgst` IN ('R', 'J')) )" & _
                    " ORDER BY `nf`.`mesano_ref` DESC "

                If Consultar(strSQL, rsExecutarSQL, True, True) Then
                    With rsExecutarSQL
                        If .State = ADODB.ObjectStateEnum.adStateOpen Then
                            If .RecordCount > 0 Then
                                While Not .EOF
                                    strItensServFatWin = IIf(IsDBNull(.Fields("itensserv").Value), "", .Fields("itensserv").Value)
                                    dblNFImpressa = IIf(IsDBNull(.Fields("numnf").Value), 0, .Fields("numnf").Value)
                                    strMesAnoReferencia = IIf(IsDBNull(.Fields("mesano").Value), "", .Fields("mesano").Value)
                                    ' A null due date becomes 1900-01-01, so CDate never receives
                                    ' DBNull.
                                    dtmDataVencimento = CDate(IIf(IsDBNull(.Fields("datavenc").Value), "1900-01-01", .Fields("datavenc").Value))
                                    dblValorGeral = CDbl(IIf(IsDBNull(.Fields("valortot").Value), 0, .Fields("valortot").Value))
                                    dblValorLiquido = CDbl(IIf(IsDBNull(.Fields("valorliq").Value), 0, .Fields("valorliq").Value))
                                    strZona = IIf(IsDBNull(.Fields("zona").Value), "", .Fields("zona").Value)
                                    strLivro = IIf(IsDBNull(.Fields("livro").Value), "", .Fields("livro").Value)
                                    strConta = IIf(IsDBNull(.Fields("conta").Value), "", .Fields("conta").Value)
                                    strCaderno = IIf(IsDBNull(.Fields("caderno").Value), "", .Fields("caderno").Value)
                                    strCaderno_Sequencia = IIf(IsDBNull(.Fields("caderno_sequencia").Value), "", .Fields("caderno_sequencia").Value)
                                    strNome = IIf(IsDBNull(.Fields("nome").Value), "", .Fields("nome").Value)

                                    ''/// Pegar o Montante da Fatura, Itens de Serviço
                                    dblValorItensSovis = modFatwin.BuscaValorItem(strItensServFatWin, istr_Codigo_Parcelamento_Faturamento)

                                    ' Columns are invoice number, reference month, due date, net
                                    ' value, unit code, zone.book.account, notebook, notebook
                                    ' sequence and name. SomarTotal, the remove button and Salvar
                                    ' read them by position (value at 3, unit at 4).
                                    lviAux = lvAberto.Items.Add(dblNFImpressa.ToString)
                                    With lviAux
                                        .SubItems.Add(strMesAnoReferencia.ToString)
                                        .SubItems.Add(Format(dtmDataVencimento, "dd/MM/yyyy"))
                                        .SubItems.Add(Format(dblValorLiquido, "#,##0.00"))
                                        .SubItems.Add(CStr(pCodigo_Unidade_Consumidora))
                                        .SubItems.Add(strZona.ToString & "." & strLivro.ToString & "." & strConta.ToString)
                                        .SubItems.Add(strCaderno.ToString)

                                        .SubItems.Add(strCaderno_Sequencia.ToString)
                                        .SubItems.Add(strNome.ToString)

                                        ' Checked by default, so every listed invoice counts
                                        ' toward the amount to split until the user unchecks it.
                                        .Checked = True
                                    End With

                                    ' A positive amount from BuscaValorItem means the invoice
                                    ' already carries an installment item under
                                    ' istr_Codigo_Parcelamento_Faturamento. The row is still
                                    ' listed and checked; it is only shown in red and described in
                                    ' lbMensagem.
                                    If dblValorItensSovis > 0 Then
                                        lbMensagem.Items.Add("A NF " & dblNFImpressa.ToString & " de " & strMesAnoReferencia.ToString & " possui parcelamento no código " & istr_Codigo_Parcelamento_Faturamento & ". Conf. Res. ANEEL 414/10 Art.118 - O débito pode ser parcelado ou reparcelado, mediante solicitação expressa do consumidor e consentimento da distribuidora")

                                        lviAux.ForeColor = Drawing.Color.Red
                                    Else
                                        lviAux.ForeColor = System.Drawing.SystemColors.WindowText
                                    End If

                                    .MoveNext()

                                End While
                                ' Both totals are recomputed from all rows after the loop, so the
                                ' labels come out right however item checks were raised while rows
                                ' were added.
                                Call SomarTotal()
                                Call Parcelar(IIf(IsNumeric(Me.txtValorEntrada.Text), Me.txtValorEntrada.Text, 0))
                            Else
                                ' For a linked unit this can appear after its row was already
                                ' added to lvUC, since the include button adds the row first.
                                MessageBox.Show("Não existe dívidas em aberto!", strTituloMensagem, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End If
                            .Close()
                        End If
                    End With
                End If

            Else
                MessageBox.Show("Não foi definido o local do sistema de faturamento, entre em contato com a " & Application.CompanyName.ToString & ".", strTituloMensagem, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show("Erro: " & ex.Message, strTituloMensagem, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            rsExecutarSQL = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Recomputes both labels from the net-value column. lblTotalParcelar sums only checked rows,
    ''' and lblTotalAberto sums all rows. Example: a checked row of 100.00 and an unchecked row of
    ''' 50.00 give 100.00 to split and 150.00 open.
    ''' </summary>
    Private Sub SomarTotal()
        Dim lviAux As ListViewItem
        Dim dblTotal_Aberto As Double = 0
        Dim dblTotal_Parcelar As Double = 0

        'Somar os selecionados
        For Each lviAux In lvAberto.CheckedItems
            dblTotal_Parcelar = dblTotal_Parcelar + CDbl(IIf(IsNumeric(lviAux.SubItems(3).Text), lviAux.SubItems(3).Text, 0))
        Next

        'somar em Aberto

        For Each lviAux In lvAberto.Items
            dblTotal_Aberto = dblTotal_Aberto + CDbl(IIf(IsNumeric(lviAux.SubItems(3).Text), lviAux.SubItems(3).Text, 0))
        Next

        Me.lblTotalParcelar.Text = Format(dblTotal_Parcelar, "#,##0.00")
        Me.lblTotalAberto.Text = Format(dblTotal_Aberto, "#,##0.00")
    End Sub
    ''' <summary>
    ''' Rebuilds lvParcela from lblTotalParcelar, the down payment and txtQuantParcela. Every
    ''' installment but the last gets the rounded even share, and the last takes the remainder, so
    ''' the rows add up to the total minus the down payment. Example: 100.00 with no down payment in
    ''' 3 installments gives 33.33, 33.33 and a remainder of 33.34; the swap below then shows 33.34
    ''' first and 33.33 last.
    ''' </summary>
    Private Sub Parcelar(ByVal pValorEntrada As Double)
        ' Fewer than two installments are never used: the count is reset to 2 before it is read.
        If CDbl(IIf(IsNumeric(Me.txtQuantParcela.Text), Me.txtQuantParcela.Text, 0)) < 2 Then
            txtQuantParcela.Text = 2
        End If
        Dim lviAux As New ListViewItem
        Dim dblTotalParcelar As Double = CDbl(IIf(IsNumeric(Me.lblTotalParcelar.Text), Me.lblTotalParcelar.Text, 0))
        Dim dblValorParcela As Double = 0, dblValorParcelas As Double = 0
        Dim lngNumeroParcelaInicial As Integer = 0, lngNumeroParcelas As Integer = CInt(IIf(IsNumeric(Me.txtQuantParcela.Text), Me.txtQuantParcela.Text, 2)), lngiParcelas As Integer
        ' The array is sized from the count read above, before any change the down-payment check
        ' makes to the text box.
        Dim arrdblValoresParcelas(lngNumeroParcelas - 1) As Double
        Dim dblAuxParcelas As Double = 0, dblValorSomaParcelas As Double = 0

        lvParcela.Items.Clear()

        ' A down payment above the total becomes the whole total, and the count box shows 1. The
        ' share is then zero and no row is added, so Salvar, which needs more than one row,
        ' refuses to save.
        If pValorEntrada > CDbl(lblTotalParcelar.Text) Then
            txtQuantParcela.Text = 1
            txtValorEntrada.Text = lblTotalParcelar.Text
            pValorEntrada = CDbl(lblTotalParcelar.Text)
        End If

        'calcula o Montante da Prestação
        dblValorParcela = Round((dblTotalParcelar - pValorEntrada) / lngNumeroParcelas, 2)
        'Parcelas acumuladas
        For lngiParcelas = lngNumeroParcelaInicial To UBound(arrdblValoresParcelas)
            'Pegar todas as parcelas menos a ultima
            If lngiParcelas <> UBound(arrdblValoresParcelas) Then
                arrdblValoresParcelas(lngiParcelas) = dblValorParcela
                dblValorParcelas = dblValorParcelas + dblValorParcela
            Else
                'Ultima parcela
                arrdblValoresParcelas(lngiParcelas) = dblTotalParcelar - pValorEntrada - dblValorParcelas
            End If
            ' Only positive amounts get a row, so a zero share leaves the list empty.
            If arrdblValoresParcelas(lngiParcelas) > 0 Then
                lviAux = lvParcela.Items.Add(CStr(lngiParcelas + 1))
                lviAux.SubItems.Add(Format(arrdblValoresParcelas(lngiParcelas), "#,##0.00"))
            End If
        Next

        ''////  Manter mais vencedora que a primeira
        With lvParcela
            ' When the last installment carries the larger rounding remainder, it is swapped with
            ' the first, so the first payment is never smaller than the last.
            If .Items.Count > 0 Then
                dblAuxParcelas = CDbl(IIf(IsNumeric(.Items(0).SubItems(1).Text), .Items(0).SubItems(1).Text, 0))
                dblValorSomaParcelas = CDbl(IIf(IsNumeric(.Items(.Items.Count - 1).SubItems(1).Text), lvParcela.Items(.Items.Count - 1).SubItems(1).Text, 0))

                If dblValorSomaParcelas > dblAuxParcelas Then
                    .Items(0).SubItems(1).Text = Format(dblValorSomaParcelas, "#,##0.00")
                    .Items(.Items.Count - 1).SubItems(1).Text = Format(dblAuxParcelas, "#,##0.00")
                End If
            End If
        End With

    End Sub
    ''' <summary>
    ''' Fills the linked-unit fields for a code after clearing them. The code box is set only when
    ''' the unit exists, so an unknown code leaves all three fields empty.
    ''' </summary>
    Public Sub LocalizarUC(ByVal pCodigo_Unidade_Consumidora As Double)
        Dim strSQL As String = "", rsExecutarSQL As ADODB.Recordset
        rsExecutarSQL = New ADODB.Recordset
        Try
            Call btn_Vincular_Limpar_Pesquisa_Unidade_Consumidora.PerformClick()
            strSQL = "SELECT `zlc`, `nome`, `grupo` FROM `uc` WHERE `id` = " & pCodigo_Unidade_Consumidora
            If Consultar(strSQL, rsExecutarSQL, True, True) Then
                With rsExecutarSQL
                    If .State = ADODB.ObjectStateEnum.adStateOpen Then
                        If .RecordCount > 0 Then
                            Me.txtCodigoUCVinculada.Text = pCodigo_Unidade_Consumidora
                            Me.txtZLCUCVinculada.Text = IIf(IsDBNull(.Fields("zlc").Value), "", .Fields("zlc").Value)
                            Me.txtDescricaoUCVinculada.Text = IIf(IsDBNull(.Fields("nome").Value), "", .Fields("nome").Value)
                        End If
                        .Close()
                    End If
                End With
            End If
        Catch ex As Exception
            MessageBox.Show("Erro: " & ex.Message, strTituloMensagem, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            rsExecutarSQL = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Saves the plan in an order that matters. After confirmation it opens the service order
    ''' through AbrirOS to get a sub-protocol and inserts the header into os_parcela in its own
    ''' committed transaction. It then reads the header's id and, in a second transaction, inserts
    ''' one os_parcela_nf row per checked invoice and one os_parcela_det row per installment. More
    ''' than one installment row is required.
    ''' </summary>
    Private Sub Salvar()
        Dim dtmData_Hora_Atual As DateTime = Nothing
        Dim dblIdUCParcelamento As Double = 0, intSub_Protocolo As Integer = 0, lngID_Os_Parcela As Double = 0, dblValorEntrada As Double = 0
        Dim strSql As String = "", strErro As String = ""
        Dim lviAux As ListViewItem
        Dim blnGravado As Boolean = False

        Try
            dtmData_Hora_Atual = GetDataHoraMySQL()

            If Me.lvParcela.Items.Count > 1 Then

                If MessageBox.Show("Deseja salvar os dados do parcelamento atual?", strTituloMensagem, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                    ' The consumer id of the main unit is passed to AbrirOS together with the unit
                    ' and the classification code.
                    dblIdUCParcelamento = CDbl(GetValorCampoTabela("`id_consumidor`", "`uc`", "`id` = " & idbl_Id_Unidade_Consumidora, "", True))

                    intSub_Protocolo = AbrirOS(idbl_Protocolo, dblIdUCParcelamento, "30.12.09", Me.txtSolicitante.Text, "OS DE PARCELAMENTO DE DÍVIDA", idbl_Id_Unidade_Consumidora, "", 0, "", 0, "", 0, 0)

                    ' A sub-protocol of zero or less means the order was not opened, and nothing
                    ' is written.
                    If intSub_Protocolo > 0 Then
                        ' Despite its name, this holds the amount being financed: the total to
                        ' split minus the down payment. Example: 1,000.00 minus 200.00 gives
                        ' 800.00, which is stored as valor_parcelado, while the down payment goes
                        ' to valor_entrada.
                        dblValorEntrada = CDbl(IIf(IsNumeric(Me.lblTotalParcelar.Text), Me.lblTotalParcelar.Text, 0)) - CDbl(IIf(IsNumeric(Me.txtValorEntrada.Text), Me.txtValorEntrada.Text, 0))
                        Executar("START TRANSACTION", True, True, 0)
                        strSql = "INSERT INTO `os_parcela` SET " & _
                            "  `id_uc` = " & CStr(idbl_Id_Unidade_Consumidora) & _
                            ", `protocolo` = " & SetDoubleMySql(idbl_Protocolo) & _
                            ", `sub_protocolo` = " & CStr(intSub_Protocolo) & _
                            ", `zlc` = '" & SetStringMySql(Me.txtZLC.Text, False) & "'" & _
                            ", `nome` = '" & SetStringMySql(txtDescricaoUC.Text, False) & "'" & _
                            ", `valor_total_divida` = " & SetDoubleMySql(CDbl(IIf(IsNumeric(Me.lblTotalAberto.Text), Me.lblTotalAberto.Text, 0))) & _
                            ", `valor_parcelado` = " & SetDoubleMySql(dblValorEntrada) & _
                            ", `quantidade_parcelas` = " & CStr(CInt(IIf(IsNumeric(Me.txtQuantParcela.Text), Me.txtQuantParcela.Text, 0))) & _
                            ", `valor_entrada` = " & SetDoubleMySql(CDbl(IIf(IsNumeric(Me.txtValorEntrada.Text), Me.txtValorEntrada.Text, 0))) & _
                            ", `tipo_parcela` = '" & IIf(Me.chk_Parcelmamento_Cartao.Checked, "C", "F") & "'" & _
                            ", `titular_cartao` = '" & SetStringMySql(IIf(Me.chk_Parcelmamento_Cartao.Checked, Me.txt_Nome_Titular_Cartao.Text, ""), False) & "'" & _
                            ", `id_usuario` = " & usuario.id & _
                            ", `data_hora_usuario` = '" & Format(dtmData_Hora_Atual, "yyyy-MM-dd HH:mm:ss") & "'"
                        dbConnection.Execute(strSql)
                        Executar("COMMIT", True, True, 0)

                        ' Read right after the header's commit, then used as id_parcela for every
                        ' detail row and as the key for printing.
                        lngID_Os_Parcela = GetLastInsertID("`os_parcela`")

                        Executar("START TRANSACTION", True, True, 0)
                        ' Only checked invoices are recorded, each with the unit from column 4, so
                        ' invoices of linked units are saved under their own unit.
                        For Each lviAux In lvAberto.CheckedItems
                            strSql = "INSERT INTO `os_parcela_nf` SET " & _
                                " `id_parcela` = " & SetDoubleMySql(lngID_Os_Parcela) & _
                                ", `origem_nf` = 'FW'" & _
                                ", `id_uc` = " & SetDoubleMySql(CDbl(IIf(IsNumeric(lviAux.SubItems(4).Text), lviAux.SubItems(4).Text, 0))) & _
                                ", `numero_nf` = " & SetDoubleMySql(CDbl(IIf(IsNumeric(lviAux.SubItems(0).Text), lviAux.SubItems(0).Text, 0))) & _
                                ", `mesano` = '" & SetStringMySql(lviAux.SubItems(1).Text, False) & "'" & _
                                ", `valor` = " & SetDoubleMySql(CDbl(IIf(IsNumeric(lviAux.SubItems(3).Text), lviAux.SubItems(3).Text, 0))) & _
                                ", `id_usuario` = " & usuario.id & _
                                ", `data_hora_usuario` = '" & Format(dtmData_Hora_Atual, "yyyy-MM-dd HH:mm:ss") & "'"
                            dbConnection.Execute(strSql)
                        Next
                        ' Installments are saved as displayed, after Parcelar's swap, each with
                        ' its number and value.
                        For Each lviAux In lvParcela.Items
                            strSql = "INSERT INTO `os_parcela_det` SET " & _
                                " `id_parcela` = " & SetDoubleMySql(lngID_Os_Parcela) & _
                                ", `numero_parcela` = " & CStr(CInt(IIf(IsNumeric(lviAux.SubItems(0).Text), lviAux.SubItems(0).Text, 0))) & _
                                ", `valor` = " & SetDoubleMySql(CDbl(IIf(IsNumeric(lviAux.SubItems(1).Text), lviAux.SubItems(1).Text, 0)))
                            dbConnection.Execute(strSql)
                        Next
                        Executar("COMMIT", True, True, 0)
                        ' Set only after the second commit; the error handler reads this flag.
                        blnGravado = True

                        If MessageBox.Show("Deseja imprimir o contrato de Parcelamento, e as faturas?", strTituloMensagem, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                            ' Disabling save keeps a second click from writing another plan while
                            ' the form stays open for printing.
                            Me.tsb_Salvar.Enabled = False
                            Relatorio.UI.modImpressao.ImprimirContratoParcelamento(lngID_Os_Parcela, Me, True)
                            Call Imprimir(lngID_Os_Parcela)
                        Else
                            Me.Close()
                        End If
                        'grava no campo código do protocolo
                        Me.txtCodigoPrincipal.Text = lngID_Os_Parcela
                    Else
                        MessageBox.Show("Ocorreu um erro no número do protocolo, favor tente novamente!" & vbNewLine & "Se o problema persistir feche o sistema e refaça o atendimento.", strTituloMensagem, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If
                End If

            Else
                MessageBox.Show("É necessário que exista parcelas informadas, favor analise a quantidade de parcelas!", strTituloMensagem, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            ' Errors reported by the connection are logged together with the last SQL through
            ' GravaErro, and any other error through GravaErroGeral. The prefix test below picks
            ' between the two by the message text built here.
            With dbConnection
                If .Errors.Count > 0 Then
                    MessageBox.Show("Erro: " & .Errors.ToString, strTituloMensagem, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    strErro = "Erro na função Executar(" & strBD_MelreLia & "): " & .Errors.ToString
                Else
                    MessageBox.Show("Erro: " & ex.Message, strTituloMensagem, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    strErro = "Erro Geral: " & ex.Message
                End If
                ' Undoes whatever transaction is still open on the connection.
                .Execute("ROLLBACK")

                If Strings.Left(strErro, 14) = "Erro na função" Then
                    Call GravaErro(strErro, strSql)
                Else
                    Call GravaErroGeral(strErro)
                End If
            End With

            'Apagar
            If Not strErro.Trim = "" Then
                ' Only a failure after the header was committed leaves an id here. Unless the whole
                ' plan was committed too, the header row is then deleted by hand, because the ROLLBACK
                ' above only undoes the second transaction.
                If lngID_Os_Parcela > 0 And Not blnGravado Then
                    dbConnection.Execute("DELETE FROM `os_parcela` WHERE `id` = " & lngID_Os_Parcela)
                    dbConnection.Execute("ALTER TABLE `os_parcela` AUTO_INCREMENT = 1")
                End If
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Prints the invoices recorded for a saved plan. With several rows, each invoice's group is
    ''' looked up in the billing nf table (default "B"). The invoices are collected into two OR
    ''' filters, one for group B and one for all others, and each filter is printed in a single
    ''' call, the second with group "A". With one row, that invoice is printed by number, month and
    ''' group; with none, a message is shown.
    ''' </summary>
    Private Sub Imprimir(ByVal pId_Os_Parcela As Double)
        Dim rsLocaliza As ADODB.Recordset, strSQL As String = "", strGrupo As String = "", strSqlInCodigoNFAvulsa As String = "", strSqlInCodigoNFServico As String = "", dblNumeroNF As Double = 0, strMesano As String = ""
        rsLocaliza = New ADODB.Recordset

        Try
            strSQL = "SELECT * FROM `os_parcela_nf` WHERE `id_parcela` = " & CStr(pId_Os_Parcela)
            If Consultar(strSQL, rsLocaliza, True, True) Then
                With rsLocaliza
                    If .State = ADODB.ObjectStateEnum.adStateOpen Then
                        If .RecordCount > 1 Then
                            While Not .EOF
                                dblNumeroNF = CDbl(IIf(IsDBNull(.Fields("numero_nf").Value), 0, .Fields("numero_nf").Value))
                                strMesano = IIf(IsDBNull(.Fields("mesano").Value), "", .Fields("mesano").Value)
                                ' Looked up by invoice number and reference month; "B" is used
                                ' when no invoice matches.
                                strGrupo = GetValorCampoTabela("`grupo`", strBD_FatWin & ".`nf`", "`numnf` = " & dblNumeroNF & " AND `mesano` = '" & strMesano & "'", "B", True)

                                ' Any group other than "B" goes into the filter that is printed
                                ' with group "A".
                                If strGrupo = "B" Then
                                    strSqlInCodigoNFAvulsa = strSqlInCodigoNFAvulsa & IIf(strSqlInCodigoNFAvulsa.Trim <> "", " OR ", "") & "(`numnf` = " & dblNumeroNF & " AND `mesano` = '" & strMesano & "'" & ")"
                                Else
                                    strSqlInCodigoNFServico = strSqlInCodigoNFServico & IIf(strSqlInCodigoNFServico.Trim <> "", " OR ", "") & "(`numnf` = " & dblNumeroNF & " AND `mesano` = '" & strMesano & "'" & ")"
                                End If
                                .MoveNext()
                            End While
                        ElseIf .RecordCount = 1 Then
                            dblNumeroNF = CDbl(IIf(IsDBNull(.Fields("numero_nf").Value), 0, .Fields("numero_nf").Value))
                            strMesano = IIf(IsDBNull(.Fields("mesano").Value), "", .Fields("mesano").Value)
                            strGrupo = GetValorCampoTabela("`grupo`", strBD_FatWin & ".`nf`", "`numnf` = " & dblNumeroNF & " AND `mesano` = '" & strMesano & "'", "B", True)
                        Else
                            MessageBox.Show("Não existe faturas a serem impressas!", strTituloMensagem, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                        .Close()
                    End If
                End With
            End If

            If strSqlInCodigoNFAvulsa.Trim <> "" Then
                ImprimirFaturas(0, 0, "", "B", Me, False, "AND (" & strSqlInCodigoNFAvulsa & ")", "")
            End If

            If strSqlInCodigoNFServico.Trim <> "" Then
                ImprimirFaturas(0, 0, "", "A", Me, False, "AND (" & strSqlInCodigoNFServico & ")", "")
            End If

            ' Reached only in the single-row case, where neither filter was built; dblNumeroNF
            ' above zero confirms that an invoice was read.
            If (strSqlInCodigoNFAvulsa.Trim = "") And (strSqlInCodigoNFServico.Trim = "") And (dblNumeroNF > 0) Then
                ImprimirFaturas(2, dblNumeroNF, strMesano, strGrupo, Me, False, "", "")
            End If

        Catch ex As Exception
            MessageBox.Show("Erro: " & ex.Message, strTituloMensagem, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
