' Opens a service protocol for an ombudsman case, lists a consumer's units and, if the chosen
' complaint form produces a matching service order, closes the case. On load it builds the grid
' headers, inserts the opening `atendimento_comercial` row, fills the unit grid and loads the
' latest control and forwarding ids of the case. Changing the grid selection routes through
' VerificaAlteracaoLinha to LocalizarUnidade, which fills the detail panel. tsbProcessar opens a
' complaint form chosen by the classification code, then checks the protocol with
' ValidaRegistroAtendimento and may conclude the case with SalvaAnaliseConcluiOuvidoria.
' txtProtocolo holds the protocol every later statement uses, and closing the form always writes
' the closing row through FinalizarAtendimento.
Imports System.Data.OleDb
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data
Imports System.Drawing.Printing
Imports System.Drawing
Imports ADODB
Imports Modulos

Public Class frmReclamacaoOuvidoriaAbreAtendimento
    ''' <summary>
    ''' Header text and alignment code for each grid column: "E" left, "C" centre, "D" right. Any
    ''' other code, such as "U", keeps the default alignment. Its 26 rows must stay in the same
    ''' order as p7ColunasLista, because AjustarColunas styles the grid columns by position.
    ''' </summary>
    Private p6Colunas(,) As String
    ''' <summary>
    ''' SELECT expressions for Pesquisar, in grid column order. The aliases `id_uc`, `situacao` and
    ''' `tipo_c` are read back by name elsewhere in this form, so renaming them breaks those
    ''' lookups.
    ''' </summary>
    Private p7ColunasLista() As String
    Private p8ColunasFiltro() As String

    ''' <summary>
    ''' Case id received by the constructor. It keys every `ouvidoria*` query and update.
    ''' </summary>
    Private iintIdOuvidoria As Integer
    ''' <summary>
    ''' Id of the newest `ouvidoria_controle` row of the case. PesquisaAnalise sets it, and it stays
    ''' 0 when no row exists.
    ''' </summary>
    Private iintIdOuvidoriaControle As Integer
    ''' <summary>
    ''' Id of the newest forwarding row under that control row. PesquisaAnalise sets it and
    ''' SalvaAnaliseConcluiOuvidoria closes that row.
    ''' </summary>
    Private iintIdOuvidoriaEncaminhamento As Integer
    ''' <summary>
    ''' Id of the opening row written by IniciarAtendimento. ValidaRegistroAtendimento uses it as a
    ''' lower bound so that only rows from this session count.
    ''' </summary>
    Private ilngIdAtendimento As Long

    ''' <summary>
    ''' Builds the column arrays before InitializeComponent and copies the caller's consumer and
    ''' classification into read-only fields. Pesquisar later puts txtIdConsumidor straight into its
    ''' WHERE clause.
    ''' </summary>
    Public Sub New(ByVal pintIdOuvidoria As Integer, ByVal plngIdConsumidor As Long, ByVal pstrDsConsumidor As String, _
ByVal pstrIdClasComercial As String, ByVal pstrDsClassComercial As String)
        p6Colunas = {{"", "C"}, _
                 {"Consumidor", "D"}, _
                {"Nome Consumidor", "E"}, _
                {"CPF/CNPJ", "E"}, _
                {"RG", "E"}, _
                {"Data Nascimento", "C"}, _
                {"Unidade", "D"}, _
                {"Zona/Livro/Conta", "E"}, _
                {"Nome Unidade Consumidora", "E"}, _
                {"Medidor", "E"}, _
                {"CPF/CNPJ", "E"}, _
                {"RG", "E"}, _
                {"Endereço", "E"}, _
                {"Número", "D"}, _
                {"CEP", "C"}, _
                {"Complemento", "E"}, _
                {"Bairro", "E"}, _
                {"Distrito", "E"}, _
                {"Cidade", "E"}, _
                {"UF", "C"}, _
                {"Situação", "C"}, _
                {"Tipo Reg.", "U"}, _
                {"Rota", "D"}, _
                {"Seq", "D"}, _
                {"Matricula", "D"}, _
                {"Data Ligação", "C"}}
        ' The zlc expression splits an 11-character value with dots: for example '12345678901'
        ' becomes LEFT 3 '123', MID(4,2) '45' and RIGHT 6 '678901', giving '123.45.678901'. The
        ' meter number comes from a subquery into the database named by
        ' classPrincipal.strBD_Medicao.
        p7ColunasLista = {"`img_situacao`", _
                          "`c`.`id` AS `id_consumidor`", _
                          "`c`.`nome` AS `nome_consumidor`", _
                          "`c`.`cpf_cnpj` AS `cpf_cnpj_consumidor`", _
                          "`c`.`rg` AS `rg_consumidor`", _
                          "`c`.`data_nascimento`", _
                          "`u`.`id` AS `id_uc`", _
                          "CONVERT(CONCAT(LEFT(`u`.`zlc`, 3), '.', MID(`u`.`zlc`, 4, 2), '.', RIGHT(`u`.`zlc`, 6)) USING utf8) AS `zlc`", _
                          "`u`.`nome` AS `nome_uc`", _
                          "(SELECT `numero` FROM `" & classPrincipal.strBD_Medicao & "`.`medidor` `m` WHERE `m`.`id` = `id_medidor`) AS `numero_medidor`", _
                          "`u`.`cpf_cnpj` AS `cpf_cnpj_uc`", _
                          "`u`.`rg` AS `rg_uc`", _
                          "`u`.`endereco`", _
                          "`u`.`numero`", _
                          "`u`.`cep`", _
                          "`u`.`complemento`", _
                          "`u`.`bairro`", _
                          "`u`.`distrito`", _
                          "`u`.`cidade`", _
                          "`u`.`uf`", _
                          "`u`.`situacao`", _
                          "'U' AS `tipo_c`", _
                          "`u`.`rota`", _
                          "`u`.`sequencia`", _
                          "`matricula`", _
                          "`u`.`data_ligacao`"}

        p8ColunasFiltro = {"`c`.`id`", _
                           "`c`.`nome`", _
                           "`c`.`cpf_cnpj`", _
                           "`c`.`rg`", _
                           "`c`.`data_nascimento`", _
                           "`u`.`id`", _
                           "CONVERT(CONCAT(LEFT(`u`.`zlc`, 3), '.', MID(`u`.`zlc`, 4, 2), '.', RIGHT(`u`.`zlc`, 6)) USING utf8)", _
                           "`u`.`nome`", _
                           "(SELECT `numero` FROM `" & classPrincipal.strBD_Medicao & "`.`medidor` `m` WHERE `m`.`id` = `id_medidor`)", _
                           "`u`.`cpf_cnpj`", _
                           "`u`.`rg`", _
                           "`u`.`endereco`", _
                           "`u`.`numero`", _
                           "`u`.`cep`", _
                           "`u`.`complemento`", _
                           "`u`.`bairro`", _
                           "`u`.`distrito`", _
                           "`u`.`cidade`", _
                           "`u`.`uf`", _
                           "`u`.`situacao`", _
                           "'C'", _
                           "`rota`", _
                           "`sequencia`", _
                           "`matricula`"}

        InitializeComponent()

        txtIdConsumidor.Text = plngIdConsumidor
        txtNomeConsumidor.Text = pstrDsConsumidor
        txtIdClassComercial.Text = pstrIdClasComercial
        txtDescricaoClassComercial.Text = pstrDsClassComercial

        iintIdOuvidoria = pintIdOuvidoria

        ' Header cells use the regular style of the grid's own header font instead of the default.
        dtgResultado.ColumnHeadersDefaultCellStyle.Font = New Font(dtgResultado.ColumnHeadersDefaultCellStyle.Font, FontStyle.Regular)
    End Sub

    ''' <summary>
    ''' Inserts the opening row (sub_protocolo 1, evento 'I') of a new protocol. On success it
    ''' remembers the row id and shows the protocol. On failure only a message appears, and
    ''' txtProtocolo keeps its earlier text.
    ''' </summary>
    Private Sub IniciarAtendimento(ByVal pProtocoloSequencial As Boolean)
        Dim strMySQL As String
        Dim lngProtocoloNovo As String = ""

        If pProtocoloSequencial = True Then
            ' Sequential mode takes the highest existing protocol plus one and pads it to 14
            ' digits, so 57 becomes '00000000000057'.
            lngProtocoloNovo = Format(GetValorCampoTabela("MAX(`protocolo`) + 1", "`atendimento_comercial`", "", 1, True), "00000000000000")
        Else
            ' Time-based mode uses yyyyMMddHHmmss, which is also 14 digits. The load event always
            ' chooses this mode.
            lngProtocoloNovo = Format(GetDataHoraMySQL(), "yyyyMMddHHmmss")
        End If

        strMySQL = ""
        strMySQL = "INSERT INTO `atendimento_comercial` SET "
        ' The protocol is written unquoted, so it must stay purely numeric in both modes.
        strMySQL &= "`protocolo` = " & lngProtocoloNovo & ", "
        strMySQL &= "`sub_protocolo` = 1, "
        strMySQL &= "`codigo_classificacao_comercial` = '', "
        strMySQL &= "`data_hora` = '" & Format(GetDataHoraMySQL(), "yyyy-MM-dd HH:mm:ss") & "', "
        strMySQL &= "`evento` = 'I' "

        ' The protocol appears in txtProtocolo only when the insert succeeds.
        If classMySQL.Executar(strMySQL, True, True, 0) Then
            ' The id is read right after the insert so that it belongs to this opening row.
            ilngIdAtendimento = GetLastInsertID("`atendimento_comercial`")

            txtProtocolo.Text = lngProtocoloNovo
        Else
            MsgBox("Ocorreu um erro ao inicial o protocolo de atendimento!", MsgBoxStyle.Critical)
        End If
    End Sub

    ''' <summary>
    ''' Writes the closing row (evento 'F') of the current protocol and then resets the screen. The
    ''' form's FormClosed handler calls it.
    ''' </summary>
    Private Sub FinalizarAtendimento()
        Dim strMySQL As String
        ' The next sub-protocol number is the current maximum plus one. Right after an opening row
        ' with 1, it is 2.
        Dim intSubProtocolo As Integer = GetValorCampoTabela("MAX(`sub_protocolo`) + 1", "`atendimento_comercial`", "`protocolo` = " & txtProtocolo.Text, 1, True)

        strMySQL = ""
        strMySQL = "INSERT INTO `atendimento_comercial` SET "
        strMySQL &= "`protocolo` = " & txtProtocolo.Text & ", "
        strMySQL &= "`sub_protocolo` = " & intSubProtocolo & ", "
        strMySQL &= "`codigo_classificacao_comercial` = '', "
        strMySQL &= "`data_hora` = '" & Format(GetDataHoraMySQL(), "yyyy-MM-dd HH:mm:ss") & "', "
        strMySQL &= "`evento` = 'F' "

        If classMySQL.Executar(strMySQL, True, True, 0) Then
            ' Runs only after the closing insert succeeds and tags every row of this protocol, not
            ' just the new one.
            strMySQL = "UPDATE atendimento_comercial SET "
            strMySQL &= " tipo_atendimento = '2' "
            strMySQL &= " WHERE protocolo = " & txtProtocolo.Text & " "
            classMySQL.Executar(strMySQL, True, True, 0)

            txtProtocolo.Clear()
            txtCodigoUc.Clear()

            ' Unbinding the grid empties it, and AjustarColunas(True) then re-adds the header-only
            ' columns so the grid keeps its layout.
            dtgResultado.DataSource = Nothing
            LimparForm(pnlDadosUnidadeConsumidora)

            AjustarColunas(True)
        Else
            MsgBox("Ocorreu um erro ao finalizar o protocolo de atendimento!", MsgBoxStyle.Critical)
        End If
    End Sub

    ''' <summary>
    ''' Lists every unit linked to the consumer in txtIdConsumidor, with a wait dialog shown until
    ''' the grid is filled. The query joins `consumidor` `c` to `uc` `u` on `u`.`id_consumidor`.
    ''' Column 0 gets a status icon, and the first selected row loads into the detail panel.
    ''' </summary>
    Private Sub Pesquisar(ByRef pDataGridView As DataGridView)
        Dim strMySQL As String

        Dim frm As New Apoio.UI.frmAguarde
        frm.Show(Me)

        strMySQL = ""
        strMySQL = "SELECT "
        For Each strColuna As String In p7ColunasLista
            strMySQL &= strColuna & ", "
        Next
        ' Drops the trailing ", " left by the loop: "SELECT a, b, " becomes "SELECT a, b ".
        strMySQL = Microsoft.VisualBasic.Left(strMySQL, strMySQL.Length - 2) & " "

        strMySQL &= " FROM `consumidor` `c`, `uc` `u` "

        strMySQL &= "WHERE `c`.`id` = " & txtIdConsumidor.Text
        strMySQL &= "  AND `u`.`id_consumidor` = `c`.`id` "

        ' Existing columns are removed so that FillDataGrid can build its own columns from the
        ' result set.
        pDataGridView.Columns.Clear()

        classMySQL.FillDataGrid(strMySQL, pDataGridView)

        ' Freezing column 0 keeps the icon visible when scrolling. The Try absorbs the case where
        ' the query produced no columns.
        Try
            pDataGridView.Columns(0).Frozen = True
        Catch ex As Exception

        End Try

        ' Replaces column 0 with an ImageList1 icon chosen by status: L=0, D=1, C=2, I=3, N=4.
        ' Rows with any other status keep their value.
        For Each row As DataGridViewRow In pDataGridView.Rows
            Dim strSit As String = row.Cells("situacao").Value.ToString()
            If strSit = "L" Then
                row.Cells(0).Value = ImageList1.Images(0)
            ElseIf strSit = "D" Then
                row.Cells(0).Value = ImageList1.Images(1)
            ElseIf strSit = "C" Then
                row.Cells(0).Value = ImageList1.Images(2)
            ElseIf strSit = "I" Then
                row.Cells(0).Value = ImageList1.Images(3)
            ElseIf strSit = "N" Then
                row.Cells(0).Value = ImageList1.Images(4)
            Else

            End If
        Next

        frm.Close()

        ' With no rows, the panel is cleared and the header columns are rebuilt. Otherwise the
        ' fetched columns are styled and the selected row is loaded at once, because no selection
        ' event is guaranteed here.
        If pDataGridView.RowCount = 0 Then
            LimparForm(pnlDadosUnidadeConsumidora)
            AjustarColunas(True)
        Else
            AjustarColunas(False)
            pDataGridView.Select()

            VerificaAlteracaoLinha()
        End If

        ' Sizes columns to the rows now visible. BringToFront brings this form forward again once
        ' the wait dialog has closed.
        dtgResultado.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.DisplayedCells)
        Me.BringToFront()
    End Sub

    ''' <summary>
    ''' Creates the header columns when the grid has none, then applies the header text and
    ''' alignment from p6Colunas to the first 26 columns by position. Any exception in that part is
    ''' swallowed. The group-box caption is updated in every case.
    ''' </summary>
    Private Sub AjustarColunas(ByVal pAjustarLarguras As Boolean)
        Try
            If dtgResultado.Columns.Count = 0 Then
                ' GetUpperBound(0) is 25, so all 26 rows become columns.
                For iintIndex As Integer = 0 To p6Colunas.GetUpperBound(0) Step 1
                    dtgResultado.Columns.Add(p6Colunas(iintIndex, 0), p6Colunas(iintIndex, 0))
                Next
            End If

            ' Length counts both dimensions (26 × 2 = 52), so 52 / 2 - 1 gives the last index, 25.
            For intColuna As Integer = 0 To p6Colunas.Length / 2 - 1 Step 1
                dtgResultado.Columns.Item(intColuna).HeaderText = p6Colunas(intColuna, 0)
                Select Case p6Colunas(intColuna, 1)
                    Case "E"
                        dtgResultado.Columns(intColuna).DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft
                    Case "C"
                        dtgResultado.Columns(intColuna).DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopCenter
                    Case "D"
                        dtgResultado.Columns(intColuna).DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopRight
                    Case Else
                End Select
            Next

            If pAjustarLarguras Then
                dtgResultado.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.DisplayedCells)
            End If
        Catch ex As Exception
        End Try

        ' This sits outside the Try, so the count caption updates even if styling failed. For
        ' example, 1 row gives "(1 registro encontrado)" and 3 rows give "(3 registros
        ' encontrados)".
        Select Case dtgResultado.RowCount
            Case 0
                gbxResultadoPesquisa.Text = "Unidades Consumidoras (Nenhum registro encontrado)"
            Case 1
                gbxResultadoPesquisa.Text = "Unidades Consumidoras (" & dtgResultado.RowCount & " registro encontrado)"
            Case Else
                gbxResultadoPesquisa.Text = "Unidades Consumidoras (" & dtgResultado.RowCount & " registros encontrados)"
        End Select
    End Sub

    ''' <summary>
    ''' Acts only when exactly one row is selected. It copies that row's `id_uc` into txtCodigoUc
    ''' and reloads the detail panel from the database.
    ''' </summary>
    Private Sub VerificaAlteracaoLinha()
        If dtgResultado.SelectedRows.Count = 1 Then
            txtCodigoUc.Text = dtgResultado.SelectedRows(0).Cells("id_uc").Value
            LocalizarUnidade(txtCodigoUc.Text)
        End If
    End Sub

    Private Sub dtgResultado_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtgResultado.SelectionChanged
        VerificaAlteracaoLinha()
    End Sub

    ''' <summary>
    ''' A header click can re-sort the rows, so the details are reloaded for the row that is now
    ''' selected.
    ''' </summary>
    Private Sub dtgResultado_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles dtgResultado.ColumnHeaderMouseClick
        VerificaAlteracaoLinha()
    End Sub

    ''' <summary>
    ''' Writes the closing protocol row first, then asks the owner to refresh and disposes this
    ''' form.
    ''' </summary>
    Private Sub frmReclamacaoOuvidoriaAbreAtendimento_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        FinalizarAtendimento()
        ' CallByName binds late, so the owner must expose a public parameterless method named
        ' Pesquisar, or a runtime error follows.
        If Me.Owner IsNot Nothing Then CallByName(Me.Owner, "Pesquisar", CallType.Method)
        Me.Owner.BringToFront()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Me.Owner must be set, so the form has to be shown with an owner. The headers are built
    ''' first, and the protocol must exist before the search because later actions read
    ''' txtProtocolo. PesquisaAnalise comes last to load the case ids.
    ''' </summary>
    Private Sub frmAtendimentoComercial_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = Me.Owner.Icon

        AjustarColunas(True)

        IniciarAtendimento(False)

        Pesquisar(dtgResultado)

        PesquisaAnalise()
    End Sub

    ''' <summary>
    ''' Clears the panel, reads one `uc` row by id and copies its fields into the text boxes, using
    ''' an empty string for NULL. Coded fields are turned into labels. The recordset is closed at
    ''' the end whatever the outcome.
    ''' </summary>
    Private Sub LocalizarUnidade(ByVal pIdUc As Integer)
        Dim db As ADODB.Recordset

        Dim strSituacao As String = ""
        Dim strSMySQL As String = ""
        Dim strTemp As String = ""
        Dim lngTemp As Long = 0

        db = New ADODB.Recordset

        LimparForm(pnlDadosUnidadeConsumidora)

        strSMySQL = "SELECT * "
        strSMySQL &= " FROM `uc` "
        strSMySQL &= "WHERE `id` = " & pIdUc & " "
        If classMySQL.Consultar(strSMySQL, db, True, True) Then
            With db
                If .RecordCount > 0 Then
                    txtCodigoUc.Text = pIdUc
                    txtNomeUc.Text = IIf(IsDBNull(.Fields("nome").Value), "", .Fields("nome").Value)
                    txtUf.Text = IIf(IsDBNull(.Fields("uf").Value), "", .Fields("uf").Value)
                    txtCep.Text = IIf(IsDBNull(.Fields("cep").Value), "", .Fields("cep").Value)
                    txtMunicipio.Text = IIf(IsDBNull(.Fields("cidade").Value), "", .Fields("cidade").Value)
                    txtDistrito.Text = IIf(IsDBNull(.Fields("distrito").Value), "", .Fields("distrito").Value)
                    txtBairro.Text = IIf(IsDBNull(.Fields("bairro").Value), "", .Fields("bairro").Value)
                    txtEndereco.Text = IIf(IsDBNull(.Fields("endereco").Value), "", .Fields("endereco").Value)
                    txtNumero.Text = IIf(IsDBNull(.Fields("numero").Value), "", .Fields("numero").Value)
                    txtComplemento.Text = IIf(IsDBNull(.Fields("complemento").Value), "", .Fields("complemento").Value)
                    txtClasse.Text = IIf(IsDBNull(.Fields("descricao_classe").Value), "", .Fields("descricao_classe").Value)
                    txtDiaVencto.Text = IIf(IsDBNull(.Fields("dia_vencimento").Value), "", .Fields("dia_vencimento").Value)
                    txtTensao.Text = IIf(IsDBNull(.Fields("tensao").Value), "", .Fields("tensao").Value)
                    txtFaseLigacao.Text = IIf(IsDBNull(.Fields("fase_ligacao").Value), "", .Fields("fase_ligacao").Value)

                    ' A missing or zero meter id skips both lookups, so the meter fields stay as
                    ' LimparForm left them.
                    lngTemp = IIf(IsDBNull(.Fields("id_medidor").Value), 0, .Fields("id_medidor").Value)
                    If lngTemp > 0 Then
                        txtNumeroMedidor.Text = GetValorCampoTabela("numero", strBD_Medicao & ".medidor", "id=" & lngTemp, "", True)
                        txtTipoPadraoMedicao.Text = GetValorCampoTabela("descricao_tipo_padrao_medicao", strBD_Medicao & ".medidor", "id=" & lngTemp, "", True)
                    End If

                    ' A NULL phase type counts as "M" (MONOFÁSICO). Unknown codes leave txtFase
                    ' empty.
                    strTemp = IIf(IsDBNull(.Fields("tipo_fase").Value), "M", .Fields("tipo_fase").Value)
                    Select Case strTemp
                        Case "M"
                            txtFase.Text = "MONOFÁSICO"
                        Case "B"
                            txtFase.Text = "BIFÁSICO"
                        Case "T"
                            txtFase.Text = "TRIFÁSICO"
                        Case Else

                    End Select

                    ' A NULL status counts as "N" (Não Ligado). The same letters drive the grid
                    ' icons in Pesquisar.
                    strTemp = IIf(IsDBNull(.Fields("situacao").Value), "N", .Fields("situacao").Value)
                    strSituacao = strTemp
                    If strSituacao = "L" Then
                        txtSitucaoUc.Text = "Ligado"
                    ElseIf strSituacao = "D" Then
                        txtSitucaoUc.Text = "Desligado"
                    ElseIf strSituacao = "C" Then
                        txtSitucaoUc.Text = "Cortado"
                    ElseIf strSituacao = "I" Then
                        txtSitucaoUc.Text = "Inativado"
                    ElseIf strSituacao = "N" Then
                        txtSitucaoUc.Text = "Não Ligado"
                    Else

                    End If

                    ' Dots are removed and the value is re-cut as 3.2.6 characters. A stored
                    ' "123.45.678901" shows again as "123.45.678901", and a blank value becomes
                    ' "000.00.000000".
                    strTemp = IIf(IsDBNull(.Fields("zlc").Value), "", .Fields("zlc").Value).ToString().Replace(".", "")
                    If strTemp.Trim() = "" Then strTemp = "00000000000"
                    txtZlc.Text = Mid(strTemp, 1, 3) & "." & Mid(strTemp, 4, 2) & "." & Mid(strTemp, 6, 6)

                    ' A NULL region counts as "U". tsbProcessar later passes only the first letter
                    ' of this label ("U", "R", or empty for unknown codes) to the complaint forms.
                    strTemp = IIf(IsDBNull(.Fields("regiao").Value), "U", .Fields("regiao").Value)
                    Select Case strTemp
                        Case "U"
                            txtTipoInstalacao.Text = "Urbano"
                        Case "R"
                            txtTipoInstalacao.Text = "Rural"
                        Case Else

                    End Select

                    ' A NULL bank id becomes 0. Ids are padded to five digits, so 1 shows as
                    ' "00001 - " followed by the bank description.
                    lngTemp = IIf(IsDBNull(.Fields("id_banco").Value), 0, .Fields("id_banco").Value)
                    txtBanco.Text = Format(lngTemp, "00000") & " - " & IIf(IsDBNull(.Fields("descricao_banco").Value), "", .Fields("descricao_banco").Value)
                    txtAgencia.Text = IIf(IsDBNull(.Fields("agencia").Value), "", .Fields("agencia").Value)
                    txtContaCorrente.Text = IIf(IsDBNull(.Fields("conta_corrente").Value), "", .Fields("conta_corrente").Value)
                Else
                    MsgBox("Não existe unidade consumidora para este consumidor!", MsgBoxStyle.Exclamation, strTituloMensagem)
                End If
            End With
        Else
            MsgBox("Ocorreu um erro ao consultar a unidade consumidora!", MsgBoxStyle.Critical, strTituloMensagem)
        End If

        ' Closes only an open recordset, because a failed query can leave it closed.
        If db.State = ADODB.ObjectStateEnum.adStateOpen Then db.Close()
        db = Nothing
    End Sub

    Private Sub tsbFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbFechar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens, modally, the complaint form matching the classification code for the selected unit.
    ''' After it closes, the case is concluded and this form closed when ValidaRegistroAtendimento
    ''' finds a service order for the protocol.
    ''' </summary>
    Private Sub tsbProcessar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbProcessar.Click
        Dim frm As Windows.Forms.Form = Nothing

        If dtgResultado.SelectedRows.Count = 0 Then
            MsgBox("Selecione uma unidade consumidora!", MsgBoxStyle.Exclamation, strTituloMensagem)
            Exit Sub
        End If
        ' Four codes have dedicated forms. For example, "30.01" falls back to the generic form as
        ' "20.04", while "20.05" opens the generic form with its own code. Only the damage form
        ' receives txtZlc instead of the row's `tipo_c` and the 0 argument.
        Select Case txtIdClassComercial.Text
            Case "20.03" '---> SUSPENSÃO INDEVIDA
                frm = New frmReclamacaoSuspensaoIndevida(txtProtocolo.Text, txtIdClassComercial.Text, txtIdConsumidor.Text, txtCodigoUc.Text, 0, dtgResultado.SelectedRows(0).Cells("tipo_c").Value, Microsoft.VisualBasic.Left(txtTipoInstalacao.Text, 1))
                frm.Text = txtIdClassComercial.Text & " Reclamação: " & txtDescricaoClassComercial.Text
            Case "20.06" '---> TENSÃO FORNECIMENTO
                frm = New frmReclamacaoTensaoFornec(txtProtocolo.Text, txtIdClassComercial.Text, txtIdConsumidor.Text, txtCodigoUc.Text, 0, dtgResultado.SelectedRows(0).Cells("tipo_c").Value, Microsoft.VisualBasic.Left(txtTipoInstalacao.Text, 1))
                frm.Text = txtIdClassComercial.Text & " Reclamação: " & txtDescricaoClassComercial.Text
            Case "20.08" '---> DANOS ELÉTRICOS
                frm = New frmReclamacaoDanoEletrico(txtProtocolo.Text, txtIdClassComercial.Text, txtZlc.Text, txtIdConsumidor.Text, txtCodigoUc.Text, Microsoft.VisualBasic.Left(txtTipoInstalacao.Text, 1))
                frm.Text = txtIdClassComercial.Text & " Reclamação: " & txtDescricaoClassComercial.Text
            Case "20.11" '---> VARIAÇÕES DO CONSUMO
                frm = New frmReclamacaoVariacaoConsumo(txtProtocolo.Text, txtIdClassComercial.Text, txtIdConsumidor.Text, txtCodigoUc.Text, 0, dtgResultado.SelectedRows(0).Cells("tipo_c").Value, Microsoft.VisualBasic.Left(txtTipoInstalacao.Text, 1))
                frm.Text = txtIdClassComercial.Text & " Reclamação: " & txtDescricaoClassComercial.Text
            Case Else
                If Microsoft.VisualBasic.Left(txtIdClassComercial.Text.Trim(), 2) <> "20" Then
                    frm = New frmReclamacao(txtProtocolo.Text, "20.04", txtIdConsumidor.Text, txtCodigoUc.Text, 0, dtgResultado.SelectedRows(0).Cells("tipo_c").Value, Microsoft.VisualBasic.Left(txtTipoInstalacao.Text, 1))
                    ' The window title takes its description from `classificacao_comercial` for id
                    ' '20.04'.
                    frm.Text = "20.04 Reclamação: " & GetValorCampoTabela("descricao", "classificacao_comercial", "id = '20.04'", "Atendimento", True)
                Else
                    frm = New frmReclamacao(txtProtocolo.Text, txtIdClassComercial.Text, txtIdConsumidor.Text, txtCodigoUc.Text, 0, dtgResultado.SelectedRows(0).Cells("tipo_c").Value, Microsoft.VisualBasic.Left(txtTipoInstalacao.Text, 1))
                    frm.Text = txtIdClassComercial.Text & " Reclamação: " & txtDescricaoClassComercial.Text
                End If
        End Select

        ' ShowDialog blocks, so the service-order check below sees whatever the complaint form
        ' saved.
        frm.ShowDialog(Me)

        '' ENCERRAR OUVIDORIA
        Dim blnExisteOs As Boolean = ValidaRegistroAtendimento()
        If blnExisteOs Then
            If SalvaAnaliseConcluiOuvidoria() Then
                ' Closing through the button raises FormClosed, which still writes the closing
                ' protocol row.
                tsbFechar.PerformClick()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True when at least one `atendimento_comercial` row of this protocol, from this
    ''' session's opening row onward, has an `os` row whose id equals the protocol. A failed query
    ''' returns False.
    ''' </summary>
    Private Function ValidaRegistroAtendimento() As Boolean
        Dim db As ADODB.Recordset

        Dim strSMySQL As String = ""
        Dim strMySQL As String = ""
        Dim blnRet As Boolean = False

        db = New ADODB.Recordset

        strSMySQL = "SELECT * "
        strSMySQL &= "  FROM `atendimento_comercial` "
        strSMySQL &= " WHERE `id` >= " & ilngIdAtendimento & " "
        strSMySQL &= "   AND `protocolo` = " & txtProtocolo.Text & " "
        strSMySQL &= "   AND EXISTS(SELECT * FROM `os` WHERE `os`.`id` = `atendimento_comercial`.`protocolo` AND `os`.`id` = " & txtProtocolo.Text & ")"
        strSMySQL &= " ORDER BY `id` ASC, `protocolo` ASC, `sub_protocolo` ASC "
        If classMySQL.Consultar(strSMySQL, db, True, True) Then
            With db
                If .State = ADODB.ObjectStateEnum.adStateOpen Then
                    If .RecordCount > 0 Then
                        blnRet = True
                    End If
                    .Close()
                End If
            End With
        End If

        db = Nothing

        Return blnRet
    End Function

    ''' <summary>
    ''' Loads the newest control row of the case, then the newest forwarding row under it, keeping
    ''' both ids for SalvaAnaliseConcluiOuvidoria. The second query depends on the first, and both
    ''' ids stay 0 when nothing is found. One recordset object serves both queries, closed in
    ''' between.
    ''' </summary>
    Private Sub PesquisaAnalise()
        Dim db As ADODB.Recordset
        Dim strMySQL As String = ""

        db = New ADODB.Recordset

        strMySQL = "SELECT * "
        strMySQL &= "  FROM `ouvidoria_controle` "
        strMySQL &= " WHERE `id_ouvidoria` = " & iintIdOuvidoria & " "
        strMySQL &= " ORDER BY `id` DESC LIMIT 0, 1 "
        If classMySQL.Consultar(strMySQL, db, True, True) Then
            With db
                If .State = ADODB.ObjectStateEnum.adStateOpen Then
                    If .RecordCount > 0 Then
                        ' Formatting to 11 digits yields a string that converts back to the same
                        ' Integer, so 42 is still stored as 42.
                        iintIdOuvidoriaControle = Format(IIf(IsDBNull(.Fields("id").Value), 0, .Fields("id").Value), StrDup(11, "0"))
                    End If
                    .Close()
                End If
            End With
        End If

        strMySQL = "SELECT * "
        strMySQL &= "  FROM `ouvidoria_encaminhamento` "
        strMySQL &= " WHERE `id_ouvidoria_controle` = " & iintIdOuvidoriaControle & " "
        strMySQL &= "   AND `id_ouvidoria_controle_ouvidoria` = " & iintIdOuvidoria & " "
        strMySQL &= " ORDER BY `id` DESC LIMIT 0, 1 "
        If classMySQL.Consultar(strMySQL, db, True, True) Then
            With db
                If .State = ADODB.ObjectStateEnum.adStateOpen Then
                    If .RecordCount > 0 Then
                        iintIdOuvidoriaEncaminhamento = Format(IIf(IsDBNull(.Fields("id").Value), 0, .Fields("id").Value), StrDup(11, "0"))

                        With tslObservacaoOuvidoria
                            ' The observation is appended to the label's existing text, not put in
                            ' its place.
                            .Text &= IIf(IsDBNull(db.Fields("observacao").Value), "", db.Fields("observacao").Value)
                        End With
                    End If
                    .Close()
                End If
            End With
        End If

        db = Nothing
    End Sub

    ''' <summary>
    ''' Concludes the case in one transaction. It ends the current forwarding, logs control type 6
    ''' with a motive that names the new protocol, marks the case concluded and not upheld, inserts
    ''' a conclusion row, and logs control type 2. Any exception shows the message, rolls back and
    ''' returns False.
    ''' </summary>
    Private Function SalvaAnaliseConcluiOuvidoria() As Boolean
        ' One timestamp is taken once so that every row of the transaction carries the same time.
        Dim dtmAgora As Date = Format(GetDataHoraMySQL(), "dd/MM/yyyy HH:mm:ss")
        Dim strMySQL As String = ""
        ' With protocol 00000000000057, this reads "FOI ABERTO O PROTOCOLO: 00000000000057 DE
        ' NÍVEL UM.".
        Dim strMotivo As String = "FOI ABERTO O PROTOCOLO: " & txtProtocolo.Text & " DE NÍVEL UM."

        Try
            ' All statements run on the same dbConnection, so START TRANSACTION, COMMIT and
            ' ROLLBACK cover them together.
            classMySQL.dbConnection.Execute("START TRANSACTION")

            '' FINALIZAR ENCAMINHAMENTO ATUAL
            strMySQL = "UPDATE `ouvidoria_encaminhamento` SET " & vbNewLine
            strMySQL &= " `data_termino` = '" & Format(dtmAgora, "yyyy-MM-dd HH:mm:ss") & "' " & vbNewLine
            ' All three ids must match, so only the forwarding row found by PesquisaAnalise gets
            ' an end time.
            strMySQL &= " WHERE `id` = " & iintIdOuvidoriaEncaminhamento & " " & vbNewLine
            strMySQL &= "   AND `id_ouvidoria_controle` = " & iintIdOuvidoriaControle & " " & vbNewLine
            strMySQL &= "   AND `id_ouvidoria_controle_ouvidoria` = " & iintIdOuvidoria & " "
            classMySQL.dbConnection.Execute(strMySQL)

            '' INSERIR MOVIMENTO NO CONTROLE DE OUVIDORIA
            strMySQL = "INSERT INTO `ouvidoria_controle` SET " & vbNewLine
            strMySQL &= " `id_ouvidoria` = " & iintIdOuvidoria & ", " & vbNewLine
            strMySQL &= " `id_ouvidoria_controle_tipos` = 6, " & vbNewLine
            ' The type description is read from `ouvidoria_controle_tipos`, with its quotes
            ' escaped for the literal.
            strMySQL &= " `descricao_ouvidoria_controle_tipos` = '" & GetValorCampoTabela("`descricao`", "`ouvidoria_controle_tipos`", "`id` = 6", "", True).ToString().Replace("'", "\'") & "', " & vbNewLine
            strMySQL &= " `data_movimento` = '" & Format(dtmAgora, "yyyy-MM-dd HH:mm:ss") & "', " & vbNewLine
            strMySQL &= " `motivo` = '" & strMotivo & "', " & vbNewLine
            strMySQL &= " `id_usuario` = " & usuario.id & ", " & vbNewLine
            strMySQL &= " `nome_usuario` = '" & usuario.nome.Replace("'", "\'") & "', " & vbNewLine
            strMySQL &= " `data_hora_usuario` = '" & Format(dtmAgora, "yyyy-MM-dd HH:mm:ss") & "' "
            classMySQL.dbConnection.Execute(strMySQL)

            '' ATUALIZAR SITUAÇÃO DA OUVIDORIA
            strMySQL = "UPDATE `ouvidoria` SET " & vbNewLine
            strMySQL &= " `data_conclusao` = '" & Format(dtmAgora, "yyyy-MM-dd HH:mm:ss") & "', " & vbNewLine
            strMySQL &= " `procedente` = 0, " & vbNewLine
            ' Backslashes are escaped before quotes, so the quote escapes added next are not
            ' doubled.
            strMySQL &= " `conclusao` = '" & strMotivo.Replace("\", "\\").Replace("'", "\'") & "', " & vbNewLine
            strMySQL &= " `status` = 'Concluído', " & vbNewLine
            strMySQL &= " `status_sub` = 'EC', " & vbNewLine '--- ENCERRAMENTO DO PROCESSO DE OUVIDORIA
            strMySQL &= " `status_enc` = 'EC' " & vbNewLine '--- ENCERRAMENTO DO PROCESSO DE OUVIDORIA
            strMySQL &= " WHERE `id` = " & iintIdOuvidoria & " "
            classMySQL.dbConnection.Execute(strMySQL)

            '' INSERIR CONCLUSÃO
            strMySQL = "INSERT INTO `ouvidoria_conclusao` SET " & vbNewLine
            strMySQL &= " `id_ouvidoria` = " & iintIdOuvidoria & ", " & vbNewLine
            strMySQL &= " `data_movimento` = '" & Format(dtmAgora, "yyyy-MM-dd HH:mm:ss") & "', " & vbNewLine
            strMySQL &= " `conclusao` = '" & strMotivo.Replace("\", "\\").Replace("'", "\'") & "', " & vbNewLine
            strMySQL &= " `id_usuario` = " & usuario.id & ", " & vbNewLine
            strMySQL &= " `nome_usuario` = '" & usuario.nome.Replace("'", "\'") & "', " & vbNewLine
            strMySQL &= " `data_hora_usuario` = '" & Format(dtmAgora, "yyyy-MM-dd HH:mm:ss") & "' "
            classMySQL.dbConnection.Execute(strMySQL)

            '' INSERIR MOVIMENTO NO CONTROLE DE OUVIDORIA
            strMySQL = "INSERT INTO `ouvidoria_controle` SET " & vbNewLine
            strMySQL &= " `id_ouvidoria` = " & iintIdOuvidoria & ", " & vbNewLine
            strMySQL &= " `id_ouvidoria_controle_tipos` = 2, " & vbNewLine
            strMySQL &= " `descricao_ouvidoria_controle_tipos` = '" & GetValorCampoTabela("`descricao`", "`ouvidoria_controle_tipos`", "`id` = 2", "", True).ToString().Replace("'", "\'") & "', " & vbNewLine
            strMySQL &= " `data_movimento` = '" & Format(dtmAgora, "yyyy-MM-dd HH:mm:ss") & "', " & vbNewLine
            strMySQL &= " `motivo` = 'TÉRMINO DO PROCESSO DE OUVIDORIA', " & vbNewLine
            strMySQL &= " `id_usuario` = " & usuario.id & ", " & vbNewLine
            strMySQL &= " `nome_usuario` = '" & usuario.nome.Replace("'", "\'") & "', " & vbNewLine
            strMySQL &= " `data_hora_usuario` = '" & Format(dtmAgora, "yyyy-MM-dd HH:mm:ss") & "' "
            classMySQL.dbConnection.Execute(strMySQL)

            ' Nothing is made permanent until all five statements have run without an exception.
            classMySQL.dbConnection.Execute("COMMIT")
            Return True
        Catch ex As Exception
            MsgBox("Erro " & ex.Message.ToString, MsgBoxStyle.Critical, strTituloMensagem)
            classMySQL.dbConnection.Execute("ROLLBACK")
            Return False
        End Try
    End Function

End Class
