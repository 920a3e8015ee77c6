' Backs a screen that works on transfer-of-ownership records for consumer units: it searches those
' records, prints one by protocol, totals the current holder's overdue invoices per unit, fills
' combos and the delivery address, and lists the unit's registered load. Data is read with SQL
' built here and run through Consultar, then copied row by row into list views and text boxes. Two
' helper forms report back by calling public methods of this form named as strings, Localizar for
' the search and AtualizaCarga for the load survey. txtCodConsAtual and txtCodUC hold the holder
' and unit the queries key on, and txtCodUC must be filled before the form loads for the load list
' to appear.
Imports Apoio.UI     ' Referência global em Apoio.UI.dll
Imports Cadastro.UI  ' Referência global em Cadastro.UI.dll
Imports Modulos      ' Referência global em Modulos.dll
Imports Medicao      ' Referência global em Medicao.dll
Imports Relatorio.UI ' Referência global em Relatorio.UI.dll
Partial Public Class frmTransfLigacao
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens a non-modal search over uc_transf, limited to rows with tipo_reg 'D'; this handler
    ''' returns at once, and the chosen row comes back later through the method named in
    ''' p2MetodoOrigem on the form given in p1FormOrigem.
    ''' </summary>
    Private Sub btPesquisar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesquisar.Click
        Dim pesquisa As New frmPesquisaSimples
        pesquisa.p0TituloJanelaPesquisa = "Localizar Transferência de Titularidade"
        pesquisa.p1FormOrigem = Me
        pesquisa.p2MetodoOrigem = "Localizar"
        pesquisa.p3Tabela = "`uc_transf`"
        pesquisa.p4CriterioOpcional = "`tipo_reg` = 'D'"
        pesquisa.p5OrdemListagem = ""
        pesquisa.p6Colunas = Cadastro.UI.modPesquisaSimples.p6_uc_transf_colunas
        pesquisa.p7ColunasLista = Cadastro.UI.modPesquisaSimples.p7_uc_transf_colunasLista
        pesquisa.p8ColunasFiltro = Cadastro.UI.modPesquisaSimples.p8_uc_transf_colunasFiltro
        pesquisa.p9RetornarResultado = True
        pesquisa.Show(Me)
    End Sub

    ''' <summary>
    ''' Chamado pela pesquisa acima com o código da unidade consumidora escolhida (a primeira coluna de `uc_transf`):
    ''' a transferência passa a ser dessa unidade, carregada como na abertura da tela.
    ''' </summary>
    Public Sub Localizar(ByVal pIdUC As Integer)
        ' IdUC is set before LocalizarUC runs, so the form field already names the new unit while
        ' the load is under way.
        IdUC = pIdUC
        Call LocalizarUC(pIdUC)
    End Sub

    Private Sub btImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btImprimir.Click
        ' The printout is keyed only by the protocol text currently in txtProtocolo.
        ImprimirTranseferenciaTitularidade(txtProtocolo.Text, Me)
    End Sub

    Private Sub frmTransfLigacao_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Writes the closing record while protocolo and codigoClassificacaoComercial can still be
        ' read, before the owner is raised and the form is disposed.
        Call InserirRegistro(protocolo, codigoClassificacaoComercial, "F", 0, 0, "", 0, "", 0, "", "")
        Owner.BringToFront()
        Me.Dispose()
    End Sub

    Private Sub frmTransfLigacao_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Ctrl+N, Ctrl+S and Ctrl+L trigger the New, Save and Search buttons; SuppressKeyPress
        ' keeps the key from also reaching the focused control.
        If e.Control Then
            Select Case e.KeyCode
                Case Keys.N
                    e.SuppressKeyPress = True
                    btNovo.PerformClick()
                Case Keys.S
                    e.SuppressKeyPress = True
                    btSalvar.PerformClick()
                Case Keys.L
                    e.SuppressKeyPress = True
                    btPesquisar.PerformClick()
            End Select
        Else
            Select Case e.KeyCode
                ' Escape goes through btFechar, so it gets the same handling as clicking that
                ' button.
                Case Keys.Escape
                    e.SuppressKeyPress = True
                    btFechar.PerformClick()
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Sums overdue invoices per billing unit and adds one lvDivida row per unit that has a
    ''' matching uc record; the query criteria match btPesquisarFatura_Click, so the two should
    ''' change together.
    ''' </summary>
    Private Sub LocalizarUCsComDivida()
        Dim strSQL As String = ""
        Dim rst As New ADODB.Recordset
        Dim rstUnidade As New ADODB.Recordset
        Dim dVlrDivida As Double = 0.0
        Dim dContaQtdeDivida As Double = 0.0
        Dim lviUC As New ListViewItem

        strSQL = "SELECT sum(`valortot`) as total, count(*) as qtde, unid_id "
        strSQL &= "FROM `" & strBD_FatWin & "`.`nf` "
        ' The holder's Fatwin code (consreg_fatwin); a holder without one looks up cons_id 0.
        strSQL &= "WHERE `cons_id` = " & CLng(GetValorCampoTabela("`consreg_fatwin`", "`consumidor`", "`id` = " & CLng(Val(txtCodConsAtual.Text)), 0, True)) & " "
        ' An invoice counts when it has no status and its due date, compared as text, is before
        ' the date from BuscarDataAtual(2), or when its status is R or J and datapag is not the
        ' MySQL zero date.
        strSQL &= "AND ((`flgst` = '' AND `datavenc` < '" & BuscarDataAtual(2) & "') "
        strSQL &= "OR (`flgst` IN ('R', 'J') AND `datapag` <> '0000-00-00')) "
        strSQL &= "GROUP BY unid_id"
        If Consultar(strSQL, rst, True, True) Then
            If rst.RecordCount > 0 Then
                Do While Not rst.EOF

                    ' Maps the billing unit id to the local uc row through unid_id_fatwin; if
                    ' several rows match, only the first one is shown.
                    strSQL = "select id,zlc,rota,sequencia,descricao_classe,situacao,endereco from uc where unid_id_fatwin=" & rst.Fields.Item("unid_id").Value
                    If Consultar(strSQL, rstUnidade, True, True) Then
                        If rstUnidade.RecordCount > 0 Then
                            lviUC = lvDivida.Items.Add(rstUnidade.Fields.Item("id").Value)
                            lviUC.SubItems.Add(rstUnidade.Fields.Item("zlc").Value.ToString)
                            lviUC.SubItems.Add(rstUnidade.Fields.Item("rota").Value.ToString)
                            lviUC.SubItems.Add(rstUnidade.Fields.Item("sequencia").Value.ToString)
                            lviUC.SubItems.Add(rstUnidade.Fields.Item("descricao_classe").Value.ToString)
                            lviUC.SubItems.Add(rstUnidade.Fields.Item("situacao").Value.ToString)
                            lviUC.SubItems.Add(rstUnidade.Fields.Item("endereco").Value.ToString)
                            lviUC.SubItems.Add(rst.Fields.Item("qtde").Value)
                            lviUC.SubItems.Add(rst.Fields.Item("total").Value)
                        End If
                        ' Closing rstUnidade here allows the same recordset object to be reopened
                        ' on the next unit.
                        rstUnidade.Close()
                    End If
                    ' Totals include every grouped unit, even one with no matching uc row and so
                    ' no list entry. Example: units with 3 invoices totalling 150.00 and 2
                    ' totalling 80.50 give 5 and 230.50.
                    dVlrDivida += rst.Fields.Item("total").Value
                    dContaQtdeDivida += rst.Fields.Item("qtde").Value
                    rst.MoveNext()
                Loop
            End If
            rst.Close()
        End If
        txtQtdeDivida.Text = dContaQtdeDivida
        ' The Standard named format adds group separators and two decimals, for example 1234.5
        ' becomes 1,234.50 in an en-US culture.
        txtValorDivida.Text = Format(dVlrDivida, "Standard")
    End Sub

    Private Sub CarregaComboTensao()
        Dim strSQL As String = ""
        Dim rst As New ADODB.Recordset

        cmbTensao.Items.Clear()
        ' Voltages are listed in table id order, so the combo index follows that order, not the
        ' text.
        strSQL = "SELECT `tensao` "
        strSQL &= "FROM `tensao` "
        strSQL &= "ORDER BY `id` "

        If Consultar(strSQL, rst, True, True) Then
            Do While Not rst.EOF
                cmbTensao.Items.Add(rst.Fields.Item("tensao").Value.ToString)
                rst.MoveNext()
            Loop
        End If
    End Sub

    Private Sub CarregaComboConjunto()
        Dim strSQL As String = ""
        Dim rst As New ADODB.Recordset

        cmbConjunto.Items.Clear()
        strSQL = "SELECT `codigo`, `nome` "
        strSQL &= "FROM `conjunto` "
        strSQL &= "ORDER BY `codigo` "
        If Consultar(strSQL, rst, True, True) Then
            If rst.RecordCount > 0 Then
                Do While Not rst.EOF
                    ' Only the code is added as the item, though the name is also selected.
                    cmbConjunto.Items.Add(rst.Fields.Item("codigo").Value)
                    rst.MoveNext()
                Loop
                ' The first set is preselected only when at least one row exists; with no rows the
                ' combo stays empty and unselected.
                cmbConjunto.SelectedIndex = 0
            End If
        End If
    End Sub

    Public Sub LocalizarEnderecoEntrega(ByVal pIdEndereco As Integer)
        Dim strSQL As String = ""
        Dim rst As New ADODB.Recordset

        strSQL = "SELECT * "
        strSQL &= "FROM `logra_rua` "
        strSQL &= "WHERE `id` = " & pIdEndereco & " "
        If Consultar(strSQL, rst, True, True) Then
            If rst.RecordCount > 0 Then
                ' Fields are filled only when the address id exists; otherwise the current
                ' delivery address is left as it was.
                txtCodigoEnderecoEntrega.Text = pIdEndereco
                txtCodPrincipalEndEntrega.Text = txtCodigoEnderecoEntrega.Text
                txtEnderecoEntrega.Text = rst.Fields.Item("descricao").Value.ToString
                txtCepEntrega.Text = rst.Fields.Item("cep").Value.ToString
                txtBairroEntrega.Text = rst.Fields.Item("descricao_bairro").Value.ToString
                txtDistritoEntrega.Text = rst.Fields.Item("descricao_distrito").Value.ToString
                txtMunicipioEntrega.Text = rst.Fields.Item("descricao_municipio").Value.ToString
                txtUFentrega.Text = rst.Fields.Item("descricao_uf").Value.ToString
            End If
        End If
    End Sub

    Private Sub btCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancelar.Click
        Call Me.Close()
    End Sub

    Private Sub btNovoConsumidor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNovoConsumidor.Click
        Dim frmNovoConsumidor As New frmCadastroConsumidor(0, 0, "", "")
        frmNovoConsumidor.ShowDialog(Me)
    End Sub

    Private Sub cmbClasse_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbClasse.SelectedIndexChanged
        ' With this, a non-numeric class prefix is ignored and the tariff field is left empty.
        On Error Resume Next

        If cmbClasse.SelectedIndex < 0 Then
            txtClasseTarifaria.Clear()
        Else
            txtClasseTarifaria.Clear()
            ' A tariff class is looked up only when the selected group text ends in B; the first
            ' four characters of the class item are parsed as the class number, so an item
            ' starting 0101 looks up class 101.
            If cmbGrupo.SelectedIndex >= 0 AndAlso Microsoft.VisualBasic.Right(cmbGrupo.SelectedItem.ToString, 1) = "B" Then
                txtClasseTarifaria.Text = GetClasseTarifaria(CInt(Microsoft.VisualBasic.Left(cmbClasse.SelectedItem.ToString, 4)))
            End If
        End If
    End Sub

    Private Sub btPesquisarFatura_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesquisarFatura.Click
        ' With no debt rows listed, nothing opens.
        If lvDivida.Items.Count > 0 Then
            Dim strSQL As String
            Dim Resultado As frmResultado

            ' Unlike LocalizarUCsComDivida, this lists each invoice without grouping. The column
            ' aliases become the result headers, and zona, livro and conta are joined with dots,
            ' so 1, 23 and 456 show as 1.23.456.
            strSQL = "select CONCAT(zona,'.',livro,'.',conta) `ZLC`, mesano `Mês/Ano`,datavenc `Data Vencto`, valortot `Valor Total (R$)`, numnf `N.º NF` from " & strBD_FatWin & ".nf "
            strSQL &= "WHERE `cons_id` = " & CLng(GetValorCampoTabela("`consreg_fatwin`", "`consumidor`", "`id` = " & CLng(Val(txtCodConsAtual.Text)), 0, True)) & " "
            strSQL &= "AND ((`flgst` = '' AND `datavenc` < '" & BuscarDataAtual(2) & "') "
            strSQL &= "OR (`flgst` IN ('R', 'J') AND `datapag` <> '0000-00-00')) "
            ' The tab titles and query arrays are paired by index, here giving one tab.
            Resultado = New frmResultado("Informações de Faturas", New String() {"Faturas em Aberto"}, New String() {strSQL}, 800, 600, FormWindowState.Normal)
            Resultado.Show(Me)
        End If
    End Sub

    Private Sub frmTransfLigacao_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CarregaBanco(cmbBanco, "C")
        ' Depends on txtCodUC being set before the form is shown; an empty code skips the load
        ' list.
        If txtCodUC.Text.Length > 0 Then
            CarregarDadosCarga()
        End If
    End Sub

    Private Sub btCadastroCarga_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCadastroCarga.Click
        ' Passes this form and the name AtualizaCarga so the survey form can ask this form to
        ' refresh.
        Dim cargaUC As New frmLevantamentoCarga(txtCodUC.Text, "U", Me, "AtualizaCarga")
        cargaUC.Show(Me)
    End Sub

    ''' <summary>
    ''' Public so it can be reached by name from the load survey form; it simply reloads the list.
    ''' </summary>
    Public Sub AtualizaCarga()
        Call CarregarDadosCarga()
    End Sub

    Private Sub CarregarDadosCarga()
        Dim objRecordSet As New ADODB.Recordset
        Dim strSQL As String = ""
        Dim nTotalCarga As Integer = 0
        lvCarga.Items.Clear()

        strSQL = "SELECT `id_equipamento`, `descricao`, `quantidade`, `potencia_unitario`, `potencia_total` "
        strSQL &= "FROM `carga`, `carga_det` "
        strSQL &= "WHERE `carga`.`id` = `carga_det`.`id` "
        ' Only load rows with no id_reclamante are listed; an empty or non-numeric unit code
        ' becomes 0.
        strSQL &= "AND `carga`.`id_uc` = " & CLng(Val(txtCodUC.Text)) & " and isnull(id_reclamante)"
        If Consultar(strSQL, objRecordSet, True, True) Then
            If objRecordSet.RecordCount > 0 Then
                Try
                    Do While Not objRecordSet.EOF
                        ' Equipment ids are zero-padded to five digits, so 42 shows as 00042.
                        lvCarga.Items.Add(Format(objRecordSet.Fields.Item("id_equipamento").Value, "00000"))
                        lvCarga.Items(lvCarga.Items.Count - 1).SubItems.Add(objRecordSet.Fields.Item("descricao").Value.ToString)
                        lvCarga.Items(lvCarga.Items.Count - 1).SubItems.Add(objRecordSet.Fields.Item("quantidade").Value)
                        lvCarga.Items(lvCarga.Items.Count - 1).SubItems.Add(objRecordSet.Fields.Item("potencia_unitario").Value)
                        lvCarga.Items(lvCarga.Items.Count - 1).SubItems.Add(objRecordSet.Fields.Item("potencia_total").Value)
                        ' The total is an Integer, so fractional powers are rounded when stored
                        ' back: 10 plus 2.5 is stored as 12.
                        nTotalCarga += objRecordSet.Fields.Item("potencia_total").Value
                        objRecordSet.MoveNext()
                    Loop
                Catch ex As Exception
                    ' After an error, the rows already added stay in the list and the total below
                    ' reflects only those rows.
                    MsgBox("Erro na Sub `CarregarDadosCarga`!" & vbNewLine & vbNewLine & ex.Message, vbExclamation)
                End Try
                ' With no rows the list is cleared but txtTotalCarga keeps its previous text.
                txtTotalCarga.Text = nTotalCarga
            End If
        End If
    End Sub

End Class
