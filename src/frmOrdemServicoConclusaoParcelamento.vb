Imports System.Windows.Forms.Form
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports Relatorio.UI.modImpressao
Imports ADODB
Imports Modulos

Public Class frmOrdemServicoConclusaoParcelamento

#Region "[ DECLARAÇÕES ]"

    ''' <summary>
    ''' Protocol number of the service order (OS) being concluded; together with iint_Sub_Protocolo
    ''' it keys the `os` row and the `os_parcela` lookups. It is set only by the constructor.
    ''' </summary>
    Private idbl_Protocolo As Double = 0
    ''' <summary>
    ''' Sub-protocol paired with idbl_Protocolo in every WHERE clause on `os` and `os_parcela`; the
    ''' constructor receives it as a Double and VB converts it implicitly on assignment.
    ''' </summary>
    Private iint_Sub_Protocolo As Integer = 0
    ''' <summary>
    ''' First day of the month read from the MESANOFATURAMENTO setting in the Load handler. It is
    ''' the lowest month dtpFaturamento may hold and the month LocalizarOS gives to the first
    ''' installment row.
    ''' </summary>
    Private idte_Inicial_Parcela As Date = Nothing
    ''' <summary>
    ''' Id of the `os_parcela` row for this OS, looked up in LocalizarOS with 0 as the fallback.
    ''' Every detail, invoice and update query that filters by `id_parcela` uses this value.
    ''' </summary>
    Private idbl_Id_Parcela As Double = 0
    ''' <summary>
    ''' Number of installments in the plan, with 1 as the fallback when no row is found; Concluir
    ''' uses it as the denominator of the "NN/NN" `referencia` text.
    ''' </summary>
    Private iint_Quantidade_Parcelas As Integer = 0

#End Region

#Region "[ CONSTRUTORES ]"

    ''' <summary>
    ''' Only stores the keys. Nothing is read from the database until the Load handler runs, so the
    ''' form must be shown before its fields hold data.
    ''' </summary>
    Public Sub New(ByVal pProtocolo As Double _
                       , ByVal pSubProtoclo As Double)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        idbl_Protocolo = pProtocolo
        iint_Sub_Protocolo = pSubProtoclo

    End Sub

#End Region

#Region "[ SOBRECARGA DE MÉTODOS ]"

#End Region

#Region "[ EVENTOS HANDLES ]"
    ''' <summary>
    ''' Runs for both the Close button and the Reprovar path. When the owner is the OS list form, it
    ''' reruns that form's search so the new status shows there, then brings the owner forward and
    ''' disposes this form.
    ''' </summary>
    Private Sub frmOrdemServicoConclusaoParcelamento_FormClosing(ByVal sender As Object _
                                            , ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' A form shown without an owner skips the refresh and the BringToFront call entirely.
        If Not Me.Owner Is Nothing Then
            Select Case Me.Owner.Name
                Case "frmOrdemServico"
                    ' Late-bound call by method name: renaming Pesquisar on the owner form would
                    ' only fail at run time, when this form closes.
                    CallByName(Me.Owner, "Pesquisar", CallType.Method)
            End Select

            Me.Owner.BringToFront()
        End If

        Me.Dispose()

    End Sub
    ''' <summary>
    ''' The order matters. The start month must exist before LocalizarOS, because LocalizarOS
    ''' numbers the reference months of the installments from it. The picker is set afterwards.
    ''' </summary>
    Private Sub frmOrdemServicoConclusaoParcelamento_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The setting is appended to "01/" and parsed with the current culture, so a month/year
        ' value becomes the first day of that month.
        idte_Inicial_Parcela = Convert.ToDateTime("01/" & classFatWin.FW_GetConfig("MESANOFATURAMENTO"))

        ' LocalizarOS can check one of the type radio buttons, which raises their CheckedChanged
        ' handlers and loads bank fields before the lines below run.
        Call LocalizarOS(idbl_Protocolo, iint_Sub_Protocolo)

        ' If this changes the value, ValueChanged calls AtualizarReferencia. It rewrites the
        ' reference column from this same month, so the months LocalizarOS put in the list do not
        ' change.
        dtpFaturamento.Value = idte_Inicial_Parcela

        ' Runs after LocalizarOS, so the bank shown on opening comes from the general
        ' parcelamento.Banco setting even when LocalizarOS picked the card bank.
        txtCodigoBanco.Text = classPrincipal.GetConfig("parcelamento.Banco", Nothing, "", "")
        ' The bank code is appended without quotes as a numeric comparison against `id_fatwin`.
        txtDescricaoBanco.Text = classPrincipal.GetValorCampoTabela("`descricao`", "`banco`", "`id_fatwin` = " & txtCodigoBanco.Text, "", True)

    End Sub
    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click

        Me.Close()

    End Sub
    ''' <summary>
    ''' Snaps the dates to the first of the month, asks for confirmation, checks that the conclusion
    ''' date is not before the request date, and only then calls Concluir.
    ''' </summary>
    Private Sub btConcluir_Click(sender As Object, e As EventArgs) Handles btConcluir.Click

        Dim bln_PrimeiroDiaMes As Boolean

        ' CType of a String to Boolean accepts "True"/"False" or numeric text (non-zero is True);
        ' any other text in the setting throws here.
        bln_PrimeiroDiaMes = CType(classPrincipal.GetConfig("parcelamento.DataConclusao.PrimeiroDia", Nothing, "", ""), Boolean)

        If bln_PrimeiroDiaMes Then
            ' Rebuilds the date as day 1 of the same month and year, for example the 17th becomes
            ' the 1st. The parse expects a day-first culture.
            dtpConclusao.Value = CType("01/" & Month(dtpConclusao.Value) & "/" & Year(dtpConclusao.Value), Date)
        End If

        ' The billing month is always snapped to day 1. Concluir relies on this when it computes
        ' the last day of each month by adding a month and subtracting a day.
        dtpFaturamento.Value = CType("01/" & Month(dtpFaturamento.Value) & "/" & Year(dtpFaturamento.Value), Date)

        If MessageBox.Show("Deseja concluir a OS?" _
                         , classPrincipal.strTituloMensagem _
                         , MessageBoxButtons.YesNo _
                         , MessageBoxIcon.Question _
                         , MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then

            ' Only the date parts are compared, so a conclusion on the same day as the request
            ' passes whatever the time. When the request date was null, LocalizarOS shows an early
            ' placeholder date, so any conclusion date passes.
            If dtpConclusao.Value.Date >= Convert.ToDateTime(txtDataSolicitacao.Text).Date _
                Then
                Concluir()
            Else
                MessageBox.Show("A data e hora de conclusão deve ser maior do que a data e hora de abertura da OS!" & vbNewLine & vbNewLine _
                              & "Abertura: " & txtDataSolicitacao.Text & vbNewLine _
                              & "Conclusão: " & Format(dtpConclusao.Value, "dd/MM/yyyy") _
                              , classPrincipal.strTituloMensagem _
                              , MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Marks the OS as concluded and rejected with server timestamps in a single UPDATE. It leaves
    ''' the installment and invoice tables untouched, then closes the form, which triggers the owner
    ''' refresh.
    ''' </summary>
    Private Sub btReprovar_Click(sender As Object, e As EventArgs) Handles btReprovar.Click

        Dim str_SQL As String = ""

        If MessageBox.Show("Deseja concluir com Reprovação?" _
                         , classPrincipal.strTituloMensagem _
                         , MessageBoxButtons.YesNo _
                         , MessageBoxIcon.Question _
                         , MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then

            ' Same keys as the approval UPDATE in Concluir, but it also sets `data_reprovacao` and
            ' writes 'Reprovada' instead of 'Aprovada'.
            str_SQL = "UPDATE `os`" _
                    & " SET" _
                    & "        `data_conclusao` = CURRENT_TIMESTAMP() " _
                    & "    , `data_reprovacao` = CURRENT_TIMESTAMP() " _
                    & "    , `status` = 'Concluída' " _
                    & "     , `status_sub` = 'Reprovada' " _
                    & " WHERE `id` = " & idbl_Protocolo _
                    & "   AND `id_sub` = " & iint_Sub_Protocolo

            classMySQL.dbConnection.Execute(str_SQL)

            Me.Close()

        End If

    End Sub
    ''' <summary>
    ''' The handler does not test Checked, so it also runs when this option is being cleared. It
    ''' loads the general bank and locks the card holder and card number fields.
    ''' </summary>
    Private Sub rbTipo_Parcela_Fatura_CheckedChanged(sender As Object, e As EventArgs) Handles rbTipo_Parcela_Fatura.CheckedChanged

        txtCodigoBanco.Text = classPrincipal.GetConfig("parcelamento.Banco", Nothing, "", "")
        txtDescricaoBanco.Text = classPrincipal.GetValorCampoTabela("descricao", "banco", "id_fatwin=" & txtCodigoBanco.Text, "", True)
        txt_Nome_Titular_Cartao.ReadOnly = True
        txt_Numero_Cartao.ReadOnly = True

    End Sub
    ''' <summary>
    ''' Chooses the card bank setting and unlocks the card fields so the holder name and number can
    ''' be typed.
    ''' </summary>
    Private Sub rbTipo_Parcela_Cartao_CheckedChanged(sender As Object, e As EventArgs) Handles rbTipo_Parcela_Cartao.CheckedChanged

        txtCodigoBanco.Text = classPrincipal.GetConfig("parcelamento.Banco.Cartao", Nothing, "", "")

        ' A card bank setting of "00" or blank falls back to the general parcelamento.Banco
        ' setting; LocalizarOS applies the same rule.
        If txtCodigoBanco.Text = "00" Or txtCodigoBanco.Text.Trim = "" Then
            txtCodigoBanco.Text = classPrincipal.GetConfig("parcelamento.Banco", Nothing, "", "")
        End If

        txtDescricaoBanco.Text = classPrincipal.GetValorCampoTabela("descricao", "banco", "id_fatwin=" & txtCodigoBanco.Text, "", True)
        txt_Nome_Titular_Cartao.ReadOnly = False
        txt_Numero_Cartao.ReadOnly = False

    End Sub
    ''' <summary>
    ''' Rejects a billing month earlier than the configured start month. It shows the limit as
    ''' MM/yyyy, resets the picker (which refreshes the reference column through ValueChanged) and
    ''' returns focus to it.
    ''' </summary>
    Private Sub dtpFaturamento_LostFocus(sender As Object, e As EventArgs) Handles dtpFaturamento.LostFocus

        If dtpFaturamento.Value < idte_Inicial_Parcela Then
            MessageBox.Show("A referência inicial para cobrança em Fatura, deve ser igual ou superior à " & Format(idte_Inicial_Parcela, "MM/yyyy") & "." _
        , classPrincipal.strTituloMensagem, MessageBoxButtons.OK, MessageBoxIcon.Information)

            dtpFaturamento.Value = idte_Inicial_Parcela
            dtpFaturamento.Focus()
        End If

    End Sub
    ''' <summary>
    ''' Keeps the reference column of lvParcela in step with the picker each time its value changes.
    ''' </summary>
    Private Sub dtpFaturamento_ValueChanged(sender As Object, e As EventArgs) Handles dtpFaturamento.ValueChanged

        Call AtualizarReferencia()

    End Sub
    Private Sub txt_Numero_Cartao_GotFocus(sender As Object, e As EventArgs) Handles txt_Numero_Cartao.GotFocus

        ' sender is typed Object, so SelectAll is bound at run time against the text box that
        ' raised the event.
        sender.SelectAll()

    End Sub
    Private Sub txt_Numero_Cartao_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_Numero_Cartao.KeyPress

        classPrincipal.SomenteInteger(e.KeyChar, sender, False)

    End Sub
    Private Sub txt_Nome_Titular_Cartao_GotFocus(sender As Object, e As EventArgs) Handles txt_Nome_Titular_Cartao.GotFocus

        sender.SelectAll()

    End Sub

#End Region

#Region "[ FUNÇÕES E PROCEDIMENTOS ]"

    ''' <summary>
    ''' Overwrites the reference column of every installment row with consecutive months, in list
    ''' order, starting at the picker month: a picker at month M gives three rows M, M+1 and M+2.
    ''' Concluir reads this column back as each installment's billing month, so it is the value that
    ''' gets saved.
    ''' </summary>
    Private Sub AtualizarReferencia()

        Dim dte_DataReferencia As Date = dtpFaturamento.Value
        Dim lvi_Item As ListViewItem

        If lvParcela.Items.Count > 0 _
            Then

            For Each lvi_Item In lvParcela.Items
                lvi_Item.SubItems(lvP_ch_Referencia.Index).Text = Format(dte_DataReferencia, "MM/yyyy")
                dte_DataReferencia = dte_DataReferencia.AddMonths(1)
            Next

        End If

    End Sub
    ''' <summary>
    ''' Fills the header fields from `os`, loads the installment plan and its detail rows into
    ''' lvParcela, and loads the linked invoices into lvAberto. One recordset is reused for the
    ''' three queries and closed after each. If any linked invoice is already paid, concluding is
    ''' blocked.
    ''' </summary>
    Private Sub LocalizarOS(ByVal pdbl_Id_Protocolo As Double _
                          , ByVal pint_Id_Sub_Protocolo As Integer)

        Dim str_SQL As String = ""
        Dim bln_CobrancaFaturaPaga As Boolean = False
        Dim rst_Recordset As New ADODB.Recordset
        Dim lvi_Item As New ListViewItem
        Dim dbl_NumNf As Double = 0
        Dim str_MesAno As String = ""
        Dim str_FlgSt As String = ""
        Dim str_DtPgto As String = ""
        Dim dbl_Valor As Double = 0
        Dim dbl_Cod_Uc As Double = 0
        Dim dbl_Cod_Reclamante As Double = 0
        Dim str_ZLC As String = ""
        Dim str_Rota As String = ""
        Dim str_Sequencia As String = ""
        Dim str_Nome As String = ""
        Dim dbl_id_Parcela_det As Double = 0
        Dim int_numero_Parcela As Integer = 0
        Dim dbl_Valor_Parcela As Double = 0
        ' Working copy of the start month, advanced one month per detail row so that each row gets
        ' its own reference.
        Dim dte_ReferenciaInicial As Date = idte_Inicial_Parcela
        Dim dbl_Total As Double = 0
        Dim str_TipoParcela As String = ""

        str_SQL = "SELECT" _
        & "         `os`.`data`" _
        & "      , `os`.`solicitante`" _
        & "      , `os`.`id_uc`" _
        & "      , `os`.`id_reclamante`" _
        & "      , `os`.`nome`" _
        & "      , `os`.`id_class_comercial`" _
        & "      , `classificacao_comercial`.`descricao` `descricao_class_comercial` " _
        & " FROM `os`  " _
        & " LEFT JOIN `classificacao_comercial` ON(`classificacao_comercial`.`id` = `os`.`id_class_comercial`)" _
        & " WHERE `os`.`id` = " & pdbl_Id_Protocolo _
        & "   AND `os`.`id_sub` = " & pint_Id_Sub_Protocolo

        ' When this first query does not succeed, nothing below runs: no installments or invoices
        ' are loaded, and idbl_Id_Parcela stays 0.
        If classMySQL.Consultar(str_SQL, rst_Recordset, True, True) _
            Then
            With rst_Recordset
                If (.State = ADODB.ObjectStateEnum.adStateOpen) Then
                    If (.RecordCount > 0) Then
                        txtCodigo.Text = pdbl_Id_Protocolo
                        txtSubCodigo.Text = pint_Id_Sub_Protocolo
                        ' A null `data` is replaced by an early placeholder date. The field is
                        ' shown with time, and btConcluir_Click parses it back.
                        txtDataSolicitacao.Text = Format(IIf(IsDBNull(.Fields("data").Value) _
                                                        , "1900-01-01" _
                                                        , .Fields("data").Value) _
                                                        , "dd/MM/yyyy HH:mm:ss")
                        txtNomeSolicitante.Text = IIf(IsDBNull(.Fields("solicitante").Value) _
                                                        , "" _
                                                        , .Fields("solicitante").Value)
                        dbl_Cod_Uc = IIf(IsDBNull(.Fields("id_uc").Value) _
                                                        , 0 _
                                                        , .Fields("id_uc").Value)
                        dbl_Cod_Reclamante = IIf(IsDBNull(.Fields("id_reclamante").Value) _
                                                        , 0 _
                                                        , .Fields("id_reclamante").Value)
                        ' An OS with a UC shows the UC code; otherwise it shows the complainant
                        ' code and changes the label to match.
                        If dbl_Cod_Uc > 0 Then
                            lblVar.Text = "Código UC:"
                            txtCodigoUC.Text = dbl_Cod_Uc.ToString
                        Else
                            lblVar.Text = "Cód Recl.:"
                            txtCodigoUC.Text = dbl_Cod_Reclamante.ToString
                        End If
                        txtDescricaoUC.Text = IIf(IsDBNull(.Fields("nome").Value) _
                                                        , "" _
                                                        , .Fields("nome").Value)
                        txtCodigoComercial.Text = IIf(IsDBNull(.Fields("id_class_comercial").Value) _
                                                        , "" _
                                                        , .Fields("id_class_comercial").Value)
                        txtDescrCodComercial.Text = IIf(IsDBNull(.Fields("descricao_class_comercial").Value) _
                                                        , "" _
                                                        , .Fields("descricao_class_comercial").Value)

                        If dbl_Cod_Uc > 0 Then
                            ' These two values are the keys Concluir uses to read zona, livro,
                            ' conta and ids from `unidade_consumidora`. They are left blank
                            ' without a UC, and Concluir then skips that lookup.
                            txtUnidIdFatwin.Text = classPrincipal.GetValorCampoTabela("`unid_id_fatwin`", "`uc`", "`id` = " & dbl_Cod_Uc, 0, True)
                            txtGrupo.Text = classPrincipal.GetValorCampoTabela("`grupo`", "`uc`", "`id` = " & dbl_Cod_Uc, "", True)
                        Else
                            txtUnidIdFatwin.Text = ""
                            txtGrupo.Text = ""
                        End If

                    End If

                    .Close()

                End If
            End With

            ' With no `os_parcela` row the id is 0, so the detail and invoice queries below filter
            ' on `id_parcela` = 0.
            idbl_Id_Parcela = CType(classPrincipal.GetValorCampoTabela("id", "os_parcela", "protocolo=" & idbl_Protocolo & " and sub_protocolo=" & iint_Sub_Protocolo, 0, True), Double)
            iint_Quantidade_Parcelas = CType(classPrincipal.GetValorCampoTabela("quantidade_parcelas", "os_parcela", "id=" & idbl_Id_Parcela, 1, True), Integer)

            ' Only "C" selects the card type; any other value, including the 0 fallback, selects
            ' the invoice type.
            str_TipoParcela = classPrincipal.GetValorCampoTabela("tipo_parcela", "os_parcela", "protocolo=" & idbl_Protocolo & " and sub_protocolo=" & iint_Sub_Protocolo, 0, True)

            txt_Nome_Titular_Cartao.Text = classPrincipal.GetValorCampoTabela("titular_cartao", "os_parcela", "protocolo=" & idbl_Protocolo & " and sub_protocolo=" & iint_Sub_Protocolo, 0, True)

            If str_TipoParcela = "C" Then
                ' Checking the option raises its CheckedChanged handler, which already sets the
                ' card bank. The lines below set it again with the same fallback rule.
                rbTipo_Parcela_Cartao.Checked = True
                txtCodigoBanco.Text = classPrincipal.GetConfig("parcelamento.Banco.Cartao", Nothing, "", "")

                If txtCodigoBanco.Text = "00" Or txtCodigoBanco.Text.Trim = "" Then
                    txtCodigoBanco.Text = classPrincipal.GetConfig("parcelamento.Banco", Nothing, "", "")
                End If

                txtDescricaoBanco.Text = classPrincipal.GetValorCampoTabela("descricao", "banco", "id_fatwin=" & txtCodigoBanco.Text, "", True)
            Else
                rbTipo_Parcela_Fatura.Checked = True
                txtCodigoBanco.Text = classPrincipal.GetConfig("parcelamento.Banco", Nothing, "", "")
                txtDescricaoBanco.Text = classPrincipal.GetValorCampoTabela("descricao", "banco", "id_fatwin=" & txtCodigoBanco.Text, "", True)
            End If

            dbl_Total = 0

            str_SQL = "SELECT " _
                    & "`id`" _
                    & ", `numero_parcela`" _
                    & ", `valor`" _
                    & " FROM `os_parcela_det`" _
                    & " WHERE `id_parcela` = " & idbl_Id_Parcela

            If classMySQL.Consultar(str_SQL, rst_Recordset, True, True) _
                Then
                With rst_Recordset
                    If (.State = ADODB.ObjectStateEnum.adStateOpen) Then
                        If (.RecordCount > 0) Then
                            While Not .EOF
                                dbl_id_Parcela_det = CType(IIf(IsDBNull(.Fields("id").Value) _
                                                             , 0 _
                                                             , .Fields("id").Value), Double)
                                int_numero_Parcela = CType(IIf(IsDBNull(.Fields("numero_parcela").Value) _
                                                             , 0 _
                                                             , .Fields("numero_parcela").Value), Integer)
                                dbl_Valor_Parcela = CType(IIf(IsDBNull(.Fields("valor").Value) _
                                                             , 0 _
                                                             , .Fields("valor").Value), Double)
                                ' Subitems are added in column order: number, value, reference,
                                ' detail id. Concluir reads them back through the column header
                                ' indexes (lvP_ch_*), so this order must match the column order.
                                lvi_Item = lvParcela.Items.Add(int_numero_Parcela.ToString)
                                ' The value is stored as grouped text with two decimals; Concluir
                                ' turns it back into a number through IsNumeric and an implicit
                                ' conversion under the current culture.
                                lvi_Item.SubItems.Add(Format(dbl_Valor_Parcela, "#,##0.00"))
                                lvi_Item.SubItems.Add(Format(dte_ReferenciaInicial, "MM/yyyy"))
                                lvi_Item.SubItems.Add(dbl_id_Parcela_det.ToString)
                                ' Months are assigned in the order the query returns the rows,
                                ' since the query has no ORDER BY. AtualizarReferencia renumbers
                                ' them the same way later.
                                dte_ReferenciaInicial = dte_ReferenciaInicial.AddMonths(1)
                                dbl_Total += dbl_Valor_Parcela

                                .MoveNext()
                            End While
                        End If

                        .Close()

                    End If
                End With
            End If

            txtValorTotal.Text = Format(dbl_Total, "#,##0.00")

            ' Latched below: it stays True once any linked invoice has status 'P'.
            bln_CobrancaFaturaPaga = False
            ' Implicit inner join: invoices whose `id_uc` has no `uc` row are not listed.
            str_SQL = "SELECT" _
                    & " `os_parcela_nf`.`numero_nf`" _
                    & "     , `os_parcela_nf`.`mesano`" _
                    & "     , `os_parcela_nf`.`valor`" _
                    & "     , `uc`.`zlc`" _
                    & "     , `uc`.`rota`" _
                    & "     , `uc`.`sequencia`" _
                    & "     , `uc`.`nome` " _
                    & " FROM `os_parcela_nf`, `uc` " _
                    & " WHERE `id_parcela` = " & idbl_Id_Parcela _
                    & "   AND `os_parcela_nf`.`id_uc` = `uc`.`id`"

            If classMySQL.Consultar(str_SQL, rst_Recordset, True, True) _
             Then
                With rst_Recordset
                    If (.State = ADODB.ObjectStateEnum.adStateOpen) Then
                        If (.RecordCount > 0) Then
                            While Not .EOF
                                dbl_NumNf = IIf(IsDBNull(.Fields("numero_nf").Value) _
                                            , 0 _
                                            , .Fields("numero_nf").Value)
                                str_MesAno = IIf(IsDBNull(.Fields("mesano").Value) _
                                            , "" _
                                            , .Fields("mesano").Value)
                                ' Status and payment date come from the `nf` table in the database
                                ' named by strBD_FatWin. When that name is empty, both stay blank,
                                ' no invoice counts as paid, and Concluir later skips every
                                ' invoice update.
                                If Not classPrincipal.strBD_FatWin = "" Then
                                    str_FlgSt = classPrincipal.GetValorCampoTabela("`flgst`", classPrincipal.strBD_FatWin & ".`nf`", "`numnf` = " & dbl_NumNf & " AND `mesano` = '" & classPrincipal.SetStringMySql(str_MesAno, False) & "'", "", True)
                                    str_DtPgto = classPrincipal.GetValorCampoTabela("`datapag`", classPrincipal.strBD_FatWin & ".`nf`", "`numnf` = " & dbl_NumNf & " AND `mesano` = '" & classPrincipal.SetStringMySql(str_MesAno, False) & "'", "", True)
                                Else
                                    str_FlgSt = ""
                                    str_DtPgto = ""
                                End If
                                dbl_Valor = IIf(IsDBNull(.Fields("valor").Value) _
                                              , 0 _
                                              , .Fields("valor").Value)
                                str_ZLC = IIf(IsDBNull(.Fields("zlc").Value) _
                                      , "" _
                                      , .Fields("zlc").Value)
                                str_Rota = IIf(IsDBNull(.Fields("rota").Value) _
                                      , "" _
                                      , .Fields("rota").Value)
                                str_Sequencia = IIf(IsDBNull(.Fields("sequencia").Value) _
                                                  , "" _
                                                  , .Fields("sequencia").Value)
                                str_Nome = IIf(IsDBNull(.Fields("nome").Value) _
                                                  , "" _
                                                  , .Fields("nome").Value)
                                ' The flag is only set while it is still False, so one paid
                                ' invoice is enough to block concluding.
                                If Not bln_CobrancaFaturaPaga _
                                    Then
                                    bln_CobrancaFaturaPaga = (str_FlgSt.Trim = "P")
                                End If
                                ' Image index 1 marks a paid invoice and 0 marks every other
                                ' status.
                                lvi_Item = lvAberto.Items.Add(dbl_NumNf.ToString _
                                                        , IIf(str_FlgSt.Trim = "P" _
                                                        , 1 _
                                                        , 0))
                                lvi_Item.SubItems.Add(str_MesAno)
                                lvi_Item.SubItems.Add(Format(dbl_Valor, "#,##0.00"))
                                ' This column shows the OS header's UC code (dbl_Cod_Uc), not the
                                ' `id_uc` of the invoice row.
                                lvi_Item.SubItems.Add(dbl_Cod_Uc.ToString)
                                lvi_Item.SubItems.Add(str_ZLC)
                                lvi_Item.SubItems.Add(str_Rota)
                                lvi_Item.SubItems.Add(str_Sequencia)
                                lvi_Item.SubItems.Add(str_Nome)
                                ' A payment date is shown only when the invoice is paid and the
                                ' looked-up text parses as a date; otherwise the column is left
                                ' blank.
                                If (IsDate(str_DtPgto) And str_FlgSt.Trim = "P") Then
                                    lvi_Item.SubItems.Add(Format(CType(str_DtPgto, Date), "dd/MM/yyyy").ToString)
                                Else
                                    lvi_Item.SubItems.Add("")
                                End If
                                ' The last column holds the raw status. Concluir reads it through
                                ' lvA_ch_FlgSt to decide whether to copy the invoice into
                                ' `reserva` first.
                                lvi_Item.SubItems.Add(str_FlgSt)

                                .MoveNext()
                            End While
                        End If

                        .Close()

                    End If
                End With
            End If

            ' Only the Conclude button is disabled; Reprovar stays available, as the message asks.
            If bln_CobrancaFaturaPaga Then
                MessageBox.Show("Existem faturas que já foram pagas." & vbNewLine & vbNewLine _
                        & "Reprove a OS e refaça o processo." _
                        , classPrincipal.strTituloMensagem _
                        , MessageBoxButtons.OK _
                        , MessageBoxIcon.Information)
                btConcluir.Enabled = False
            End If

        End If

    End Sub
    ''' <summary>
    ''' Reads the customer's zona/livro/conta, then in one transaction: approves the OS, marks the
    ''' listed invoices paid, stamps each installment's billing month, inserts one billing row per
    ''' installment for the invoice type, and saves bank and type. It then commits and prints. Any
    ''' failure inside the transaction rolls everything back.
    ''' </summary>
    Private Sub Concluir()

        Dim dbl_nf As Double = 0
        Dim dbl_idParcela_Det As Double = 0
        Dim rst_Recordset As New ADODB.Recordset
        Dim str_MesAno As String = ""
        Dim str_FlgSt As String = ""
        Dim str_Erro As String = ""
        ' When the lookup finds nothing, this code is blank and no `parcelamento` rows are
        ' inserted, although every other step still runs.
        Dim str_Codigo As String = classPrincipal.GetValorCampoTabela("`id_fatwin`", "`classificacao_comercial`", "`id` = '30.12.09'", "", True)
        Dim dbl_Valor_Parcela As Double = 0
        Dim int_Numero_Parcela As Integer = 0
        Dim dte_MesAnoGerar As Date
        Dim dte_Vencimento As Date
        Dim dte_UltimoDiaMes As Date

        ' diretos
        Dim dbl_Cons_Id As Double = 0
        Dim dbl_Unid_Id As Double = 0
        Dim str_Zona As String = ""
        Dim str_Livro As String = ""
        Dim str_Conta As String = ""
        Dim str_sql As String = ""

        Try

            ' The lookup needs both the external database name and a UC; without them the five
            ' values stay blank or 0 and are written that way into `parcelamento`.
            If Not classPrincipal.strBD_FatWin = "" AndAlso txtUnidIdFatwin.Text.Trim <> "" Then
                ' The row is matched on both unit id and group, the two values LocalizarOS read
                ' from `uc`.
                str_sql = "SELECT `zona`, `livro`, `conta`, `cons_id`, `unid_id` " _
                        & "  FROM " & classPrincipal.strBD_FatWin & ".`unidade_consumidora` " _
                        & " WHERE `unid_id` = " & txtUnidIdFatwin.Text _
                        & "   AND `grupo` = '" & classPrincipal.SetStringMySql(txtGrupo.Text, False) & "'"
                If classMySQL.Consultar(str_sql, rst_Recordset, True, True) Then
                    With rst_Recordset
                        If (.State = ADODB.ObjectStateEnum.adStateOpen) Then
                            If (.RecordCount > 0) Then

                                str_Zona = IIf(IsDBNull(.Fields("zona").Value), "", .Fields("zona").Value)
                                str_Livro = IIf(IsDBNull(.Fields("livro").Value), "", .Fields("livro").Value)
                                str_Conta = IIf(IsDBNull(.Fields("conta").Value), "", .Fields("conta").Value)
                                dbl_Cons_Id = IIf(IsDBNull(.Fields("cons_id").Value), 0, .Fields("cons_id").Value)
                                dbl_Unid_Id = IIf(IsDBNull(.Fields("unid_id").Value), 0, .Fields("unid_id").Value)

                            End If
                            .Close()
                        End If
                    End With
                End If
            Else
                str_Zona = ""
                str_Livro = ""
                str_Conta = ""
                dbl_Cons_Id = 0
                dbl_Unid_Id = 0
            End If

            ' The inner Try covers only the transaction; errors from the lookup above go to the
            ' outer Catch, where no transaction is open yet.
            Try
                ' iniciar transação
                classMySQL.Executar("START TRANSACTION", True, True, 0)
                ' concluir OS
                str_sql = "UPDATE `os`" _
                        & " SET" _
                        & "        `data_conclusao` = CURRENT_TIMESTAMP() " _
                        & "    , `status` = 'Concluída' " _
                        & "     , `status_sub` = 'Aprovada' " _
                        & " WHERE `id` = " & idbl_Protocolo _
                        & "   AND `id_sub` = " & iint_Sub_Protocolo
                ' First write of the transaction; every statement until COMMIT runs on
                ' classMySQL.dbConnection.
                classMySQL.dbConnection.Execute(str_sql)
                ' atualizar faturas
                If Not classPrincipal.strBD_FatWin = "" Then
                    ' ler as faturas da tela
                    For Each lvi_Item As ListViewItem In lvAberto.Items
                        ' numero da fatura
                        dbl_nf = CType(IIf(IsNumeric(lvi_Item.SubItems(lvA_ch_NumNf.Index).Text), lvi_Item.SubItems(lvA_ch_NumNf.Index).Text, 0), Double)
                        ' extrai o mês/ano da fatura
                        str_MesAno = lvi_Item.SubItems(lvA_ch_MesAno.Index).Text
                        ' extrai a situação da fatura
                        str_FlgSt = lvi_Item.SubItems(lvA_ch_FlgSt.Index).Text
                        ' caso esteja como reservada, copiar para a reserva
                        If str_FlgSt = "R" Then
                            ' Inclui fatura na reserva
                            str_sql = "INSERT INTO " & classPrincipal.strBD_FatWin & ".`reserva` (`numnf`, `mesano`, `zona`, `livro`, `conta`, `flgst`, `banarrec`, `datares`, `valortot`, `valorliq`)" _
                                    & "(SELECT `numnf`, `mesano`, `zona`, `livro`, `conta`, `flgst`, `banarrec`, `datapag`, `valortot`, `valorliq`" _
                                    & "    FROM " & classPrincipal.strBD_FatWin & ".`nf` WHERE `numnf` = " & dbl_nf _
                                    & " AND `mesano` = '" & classPrincipal.SetStringMySql(str_MesAno, False) & "')"
                            ' The copy runs before the UPDATE below changes the status, so the
                            ' `reserva` row keeps status 'R' and takes `datapag` as `datares`.
                            classMySQL.dbConnection.Execute(str_sql)
                        End If
                        ' atualiza as faturas como recebidas 'P'
                        str_sql = "UPDATE " & classPrincipal.strBD_FatWin & ".`nf`" _
                                & " SET" _
                                & "        `datapag` = '" & Format(dtpConclusao.Value, "yyyy-MM-dd") & "'" _
                                & "     , `flgst` = 'P'" _
                                & "     , `banarrec` = '" & Format(Convert.ToDouble(txtCodigoBanco.Text), "000") & "'" _
                                & "     , `banident` = '" & classPrincipal.SetStringMySql(txtDescricaoBanco.Text, False) & "'" _
                                & " WHERE `numnf` = " & dbl_nf _
                                & "   AND `mesano` = '" & classPrincipal.SetStringMySql(str_MesAno, False) & "'"
                        classMySQL.dbConnection.Execute(str_sql)
                    Next
                End If
                ' marcar o vencimento da próxima conta como a data inicial
                dte_MesAnoGerar = dtpFaturamento.Value
                ' The picker holds day 1, so adding a month and subtracting a day gives the last
                ' day of the month, for example the 30th for a 30-day month.
                dte_UltimoDiaMes = dte_MesAnoGerar.AddMonths(1).AddDays(-1)

                ' gerar faturamento dos parcelamento para o SIG
                For Each lvi_Itens As ListViewItem In lvParcela.Items

                    ' Subitem text that is not numeric becomes 0. Numeric text is converted
                    ' implicitly from the String that IIf returns.
                    dbl_idParcela_Det = IIf(IsNumeric(lvi_Itens.SubItems(lvP_ch_Id.Index).Text), lvi_Itens.SubItems(lvP_ch_Id.Index).Text, 0)

                    dbl_Valor_Parcela = IIf(IsNumeric(lvi_Itens.SubItems(lvP_ch_Valor.Index).Text), lvi_Itens.SubItems(lvP_ch_Valor.Index).Text, 0)

                    int_Numero_Parcela = IIf(IsNumeric(lvi_Itens.SubItems(lvP_ch_Parcela.Index).Text), lvi_Itens.SubItems(lvP_ch_Parcela.Index).Text, 0)

                    ' The reference column holds "MM/yyyy"; prefixing "01/" gives day 1 of that
                    ' month, which is saved on the detail row.
                    dte_Vencimento = CType("01/" & lvi_Itens.SubItems(lvP_ch_Referencia.Index).Text, DateTime)

                    ' atualiza os detalhes das parcelas
                    str_sql = "UPDATE `os_parcela_det` SET " _
                            & "       `data_referencia_faturamento` = '" & Format(dte_Vencimento, "yyyy-MM-dd") & "'" _
                            & " WHERE `id` = " & dbl_idParcela_Det _
                            & "   AND `id_parcela` = " & idbl_Id_Parcela
                    ' Runs for every installment, whether the type is invoice or card.
                    classMySQL.dbConnection.Execute(str_sql)

                    ' gerar faturas caso seja o tipo faturamento
                    If rbTipo_Parcela_Fatura.Checked _
                                Then

                        ' caso o código esteja definido
                        If str_Codigo <> "" _
                            Then

                            ' tratativas com diretos
                            If Not classPrincipal.strBD_FatWin = "" Then

                                ' The three conditions above do not change inside the loop, so
                                ' either every installment gets a row here or none does. Example
                                ' for `referencia`: installment 2 of 12 becomes "02/12".
                                str_sql = "INSERT INTO " & classPrincipal.strBD_FatWin & ".`parcelamento` SET " _
                                        & "  `zona` = '" & classPrincipal.SetStringMySql(str_Zona, False) & "', " _
                                        & "`livro` = '" & classPrincipal.SetStringMySql(str_Livro, False) & "', " _
                                        & "`conta` = '" & classPrincipal.SetStringMySql(str_Conta, False) & "', " _
                                        & "`cons_id` = " & classPrincipal.SetDoubleMySql(dbl_Cons_Id) & ", " _
                                        & "`unid_id` = " & classPrincipal.SetDoubleMySql(dbl_Unid_Id) & ", " _
                                        & "`codigo` = '" & classPrincipal.SetStringMySql(str_Codigo, False) & "', " _
                                        & "`valor` = " & classPrincipal.SetDoubleMySql(dbl_Valor_Parcela) & ", " _
                                        & "`data_referencia` = '" & Format(dte_UltimoDiaMes, "yyyy-MM-dd") & "', " _
                                        & "`id_parcela` = " & idbl_Id_Parcela & ", " _
                                        & "`numero_parcela` = " & int_Numero_Parcela & ", " _
                                        & "`dt_cadastro` = '" & Format(dtpConclusao.Value, "yyyy-MM-dd") & "', " _
                                        & "`referencia` = '" & Format(int_Numero_Parcela, "00") & "/" & Format(iint_Quantidade_Parcelas, "00") & "', " _
                                        & "`anomes_fat` = null, " _
                                        & "`flg` = ''"
                                ' `data_referencia` is the month-end kept in dte_UltimoDiaMes. It
                                ' starts at the picker month and moves one month per row, so it
                                ' matches the reference column while that column is in sync with
                                ' the picker.
                                classMySQL.dbConnection.Execute(str_sql)

                                ' próxima referência
                                dte_MesAnoGerar = dte_MesAnoGerar.AddMonths(1)
                                ' These dates advance only when a row is inserted; they are unused
                                ' otherwise.
                                dte_UltimoDiaMes = dte_MesAnoGerar.AddMonths(1).AddDays(-1)

                            End If
                        End If
                    End If

                Next

                ' salvar a conclusão da parcela de pagamento
                str_sql = "UPDATE `os_parcela_nf` SET" _
                        & "        `data_pagamento` = '" & Format(dtpConclusao.Value, "yyyy-MM-dd") & "'" _
                        & "     , `id_banco` = " & txtCodigoBanco.Text _
                        & "     , `descricao_banco` = '" & classPrincipal.SetStringMySql(txtDescricaoBanco.Text, False) & "'" _
                        & " WHERE `id_parcela` = " & idbl_Id_Parcela
                ' Every invoice link of the plan receives the same payment date and bank.
                ' `id_banco` is written unquoted, as numeric text.
                classMySQL.dbConnection.Execute(str_sql)

                ' The type is saved as "F" or "C"; for the invoice type the card holder and number
                ' are stored as empty text.
                str_sql = "UPDATE `os_parcela` SET" _
                        & "        `tipo_parcela` = '" & IIf(rbTipo_Parcela_Fatura.Checked, "F", "C") & "'" _
                        & "     , `titular_cartao` = '" & classPrincipal.SetStringMySql(IIf(rbTipo_Parcela_Cartao.Checked, txt_Nome_Titular_Cartao.Text, ""), False) & "'" _
                        & "     , `numero_cartao` = '" & classPrincipal.SetStringMySql(IIf(rbTipo_Parcela_Cartao.Checked, txt_Numero_Cartao.Text, ""), False) & "'" _
                        & " WHERE `id` = " & idbl_Id_Parcela
                classMySQL.dbConnection.Execute(str_sql)

                ' Once committed, both action buttons are disabled so the same OS cannot be
                ' concluded or rejected again from this form.
                classMySQL.dbConnection.Execute("COMMIT")
                btConcluir.Enabled = False
                btReprovar.Enabled = False
                MessageBox.Show("Ordem de serviço concluída com sucesso." _
                , classPrincipal.strTituloMensagem _
                , MessageBoxButtons.OK _
                , MessageBoxIcon.Information _
                )

                ' imprimir a conclusão
                Relatorio.UI.modImpressao.ImprimirConclusaoParcelamento(Me, idbl_Id_Parcela, False)

            Catch ex As Exception

                ' Connection errors are reported and logged together with the last SQL text; any
                ' other exception is logged as a general error. The ROLLBACK runs in both cases.
                With classMySQL.dbConnection
                    If .Errors.Count > 0 Then
                        MessageBox.Show("Erro: " & .Errors.ToString _
                            , classPrincipal.strTituloMensagem _
                            , MessageBoxButtons.OK _
                            , MessageBoxIcon.Error _
                            )
                        str_Erro = "Erro na função " & "Executar(" & classPrincipal.strBD_MelreLia & "): " & .Errors.ToString
                    Else
                        MessageBox.Show("Erro: " & ex.Message _
                            , classPrincipal.strTituloMensagem _
                            , MessageBoxButtons.OK _
                            , MessageBoxIcon.Error _
                            )
                        str_Erro = "Erro Geral: " & ex.Message
                    End If
                    classMySQL.dbConnection.Execute("ROLLBACK")
                    ' The 14-character prefix "Erro na função" marks the connection-error branch
                    ' and picks GravaErro, which also receives str_sql.
                    If Microsoft.VisualBasic.Left(str_Erro, 14) = "Erro na função" Then
                        classPrincipal.GravaErro(str_Erro, str_sql)
                    Else
                        classPrincipal.GravaErroGeral(str_Erro)
                    End If
                End With

            End Try

        Catch ex As Exception

            ' Reached by failures outside the inner Try, such as the UC lookup, and by exceptions
            ' thrown inside the inner Catch itself.
            MessageBox.Show("Erro: " & ex.Message _
                , classPrincipal.strTituloMensagem _
                , MessageBoxButtons.OK _
                , MessageBoxIcon.Error _
                )
            classPrincipal.GravaErroGeral("Erro: " & ex.Message)

        Finally
            ' Drops the reference to the recordset shared by the lookup above.
            rst_Recordset = Nothing

        End Try


    End Sub

#End Region

End Class
