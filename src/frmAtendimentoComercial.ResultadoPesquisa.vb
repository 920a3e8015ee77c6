' Runs the consumer search on the commercial service form. The constructor fills the p-prefixed
' search settings (source view, ordering, display columns and filter expressions) before
' InitializeComponent. The search button hands the typed criteria and dtgResultado to Pesquisar,
' and AjustarColunas applies the p6Colunas headers and alignments and writes a record count into
' the caption. A selection change or a header click in the grid runs VerificaAlteracaoLinha, which
' copies the row's consumer and unit ids into the code boxes and loads their details. Starting a
' service unlocks the search area through BloquearPesquisa and clears the previous search.
Imports Modulos.ConversaoFormatos.ConversaoCPF_CNPJ
Imports O = Modulos.classBancoDados
Imports F = Modulos.classConversaoFormatos
Imports Modulos.Conversores
Imports Modulos.classPrincipal
Imports Modulos.ConversaoFormatos
Imports Modulos.classTratamentoCampos
Imports Modulos

Partial Public Class frmAtendimentoComercial
    Inherits System.Windows.Forms.Form

#Region " Código gerado pelo Windows Form Designer "

#End Region

    Public Sub New()
        MyBase.New()

        'Cria ambiente para uso da Biblioteca de Me.Pesquisar
        p1FormOrigem = Me
        ' The method name is stored as plain text, so renaming that method does not update this
        ' value.
        p2MetodoOrigem = "LocalizarConsumidor"
        ' Backtick quoting is the MySQL identifier style, used for the view and every column name
        ' in these settings.
        p3Tabela = "`vwpesquisa_consumidores`"
        p4CriterioOpcional = ""

        p5OrdemListagem = "`nome_consumidor`"

        ' Each row is {header text, alignment code}: E is left, C is centre, D is right and U
        ' keeps the default. The 26 rows match p7ColunasLista by position, because AjustarColunas
        ' styles grid columns by index.
        p6Colunas = New String(,) {{"", "C"}, _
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

        ' This is the same order as p6Colunas, so inserting a column here needs a matching row
        ' there at the same index.
        p7ColunasLista = New String() {"`img_situacao`", _
                                        "`id_consumidor`", _
                                        "`nome_consumidor`", _
                                        "`cpf_cnpj_consumidor`", _
                                        "`rg_consumidor`", _
                                        "`data_nascimento`", _
                                        "`id_uc`", _
                                        "`zlc`", _
                                        "`nome_uc`", _
                                        "`numero_medidor`", _
                                        "`cpf_cnpj_uc`", _
                                        "`rg_uc`", _
                                        "`endereco`", _
                                        "`numero`", _
                                        "`cep`", _
                                        "`complemento`", _
                                        "`bairro`", _
                                        "`distrito`", _
                                        "`cidade`", _
                                        "`uf`", _
                                        "`situacao`", _
                                        "`tipo_c`", _
                                        "`rota`", _
                                        "`sequencia`", _
                                        "`matricula`", _
                                        "`data_ligacao`"}

        ' This list has 24 entries, with no image or connection date column. For CPF/CNPJ, dots,
        ' slashes and hyphens are stripped before comparison, so a digits-only entry such as
        ' 12345678901 can match a stored 123.456.789-01. The same holds for zlc with its dots
        ' removed.
        p8ColunasFiltro = New String() { _
                                        "`id_consumidor`", _
                                        "`nome_consumidor`", _
                                        "replace(replace(replace(`cpf_cnpj_consumidor`,'.',''),'/',''),'-','')", _
                                        "`rg_consumidor`", _
                                        "`data_nascimento`", _
                                        "`id_uc`", _
                                        "replace(`zlc`,'.','')", _
                                        "`nome_uc`", _
                                        "`numero_medidor`", _
                                        "replace(replace(replace(`cpf_cnpj_uc`,'.',''),'/',''),'-','')", _
                                        "`rg_uc`", _
                                        "`endereco`", _
                                        "`numero`", _
                                        "`cep`", _
                                        "`complemento`", _
                                        "`bairro`", _
                                        "`distrito`", _
                                        "`cidade`", _
                                        "`uf`", _
                                        "`situacao`", _
                                        "tipo_c", _
                                        "`rota`", _
                                        "`sequencia`", _
                                        "`matricula`"}

        ' VerificaAlteracaoLinha loads consumer and unit details only while this is True.
        p9RetornarResultado = True
        p10GroupBy = ""

        pAtendimentoTelefonico = ""

        'Chamada necessária para InitializeComponent
        InitializeComponent()
        ' This must run after InitializeComponent, when the grid exists. It builds a new font from
        ' the current header font with Regular style, which removes any bold from the headers.
        dtgResultado.ColumnHeadersDefaultCellStyle.Font = New Font(dtgResultado.ColumnHeadersDefaultCellStyle.Font, FontStyle.Regular)

    End Sub

    ''' <summary>
    ''' If the grid has no columns, for example after DataSource is set to Nothing, one column is
    ''' created per p6Colunas row, with the header used as both name and text. Every column is then
    ''' given its header and alignment by index.
    ''' </summary>
    Private Sub AjustarColunas(ByVal pAjustarLarguras As Boolean)

        Try

            'Se ainda não adicionou as colunas ao Grid
            If dtgResultado.Columns.Count = 0 Then
                For ContColunas As Int32 = 0 To p6Colunas.GetUpperBound(0)
                    dtgResultado.Columns.Add(p6Colunas(ContColunas, 0), p6Colunas(ContColunas, 0))
                Next
            End If

            'Ajusta Headers e alinhamentos do Grid (as colunas foram adicionadas no Designer)
            For ContColunas As Int32 = 0 To CInt(p6Colunas.Length / 2 - 1)
                dtgResultado.Columns(ContColunas).HeaderText = p6Colunas(ContColunas, 0)
                Select Case p6Colunas(ContColunas, 1)
                    Case "E" 'Esquerda
                        dtgResultado.Columns(ContColunas).DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft
                    Case "C" 'Centralizada
                        dtgResultado.Columns(ContColunas).DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopCenter
                    Case "D" 'Direita
                        dtgResultado.Columns(ContColunas).DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopRight
                    Case "U" '<outros>
                End Select

            Next

            ' DisplayedCells measures only the rows currently visible, so widths can be too narrow
            ' for rows further down.
            If pAjustarLarguras Then dtgResultado.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.DisplayedCells)

        Catch ex As Exception

        End Try

        ' The caption gets the count in Portuguese: 0 gives "Nenhum registro encontrado", 1 is
        ' singular, and 37 gives "37 registros encontrados".
        Select Case dtgResultado.RowCount
            Case 0
                GroupBox2.Text = "Resultado da Pesquisa (Nenhum registro encontrado)"
            Case 1
                GroupBox2.Text = "Resultado da Pesquisa (" & dtgResultado.RowCount & " registro encontrado)"
            Case Else
                GroupBox2.Text = "Resultado da Pesquisa (" & dtgResultado.RowCount & " registros encontrados)"
        End Select

    End Sub

    ''' <summary>
    ''' The two button flags are applied directly. pBloquear disables the type-of-service group,
    ''' both group boxes and both detail tabs together.
    ''' </summary>
    Private Sub BloquearPesquisa(ByVal pBloquear As Boolean, ByVal pBotaoIniciarEnabled As Boolean, ByVal pBotaoFinalizarEnabled As Boolean, ByVal pMenuInferiorEnabled As Boolean)

        btIniciarAtendimento.Enabled = pBotaoIniciarEnabled
        btFinalizarAtendimento.Enabled = pBotaoFinalizarEnabled
        gpbTipoAtendimento.Enabled = Not pBloquear
        GroupBox1.Enabled = Not pBloquear
        GroupBox2.Enabled = Not pBloquear
        TabPageConsumidor.Enabled = Not pBloquear
        TabPageUnidadeConsumidora.Enabled = Not pBloquear

    End Sub

    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click

        Me.Close()

    End Sub

    Private Sub btIniciarAtendimento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btIniciarAtendimento.Click

        ' Order: the service is started first, then the search is unlocked with only Finalizar
        ' enabled, and the fields are set before the search is cleared.
        IniciarAtendimento(False)
        BloquearPesquisa(False, False, True, True)
        BloquearCampos(True, True)
        txtCriterios.Select()
        ' Running the clear handler means every new service starts with empty criteria, an empty
        ' grid and empty tabs.
        btLimparPesquisa.PerformClick()

    End Sub

    Private Sub btLimparPesquisa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btLimparPesquisa.Click

        txtCriterios.Clear()
        txtCodigoConsumidor.Clear()
        txtCodigoUc.Clear()
        ' Dropping the data source empties the grid. AjustarColunas then recreates the columns if
        ' none remain and sets the caption to "Nenhum registro encontrado".
        dtgResultado.DataSource = Nothing
        LimparForm(Me.TabPageConsumidor)
        LimparForm(Me.TabPageUnidadeConsumidora)
        AjustarColunas(True)
        ' The filter combo is refilled every time the search is cleared.
        PreencheComboFiltro(Me.cmbFiltrarPor)

    End Sub

    Private Sub btPesquisar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesquisar.Click

        Pesquisar(txtCriterios.Text, Me.dtgResultado)

    End Sub

    Private Sub dtgResultado_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtgResultado.KeyDown

        ' And binds tighter than Or, so this reads as (A to Z) Or (D0 to D9). Those Keys values
        ' equal their ASCII codes (A=65, D0=48), so Chr works directly: Keys.B = 66, which becomes
        ' "B" and then LCase gives "b".
        If (e.KeyCode >= Keys.A And e.KeyCode <= Keys.Z) Or e.KeyCode >= Keys.D0 And e.KeyCode <= Keys.D9 Then
            txtCriterios.Select()
            txtCriterios.Text &= LCase(Chr(e.KeyCode))
            ' The caret moves to the end so that the next forwarded key is appended.
            If txtCriterios.Text <> "" Then txtCriterios.SelectionStart = txtCriterios.Text.Length
        ElseIf e.KeyCode >= Keys.NumPad0 And e.KeyCode <= Keys.NumPad9 Then
            txtCriterios.Select()
            Select Case e.KeyCode
                Case Keys.NumPad0
                    txtCriterios.Text &= "0"
                Case Keys.NumPad1
                    txtCriterios.Text &= "1"
                Case Keys.NumPad2
                    txtCriterios.Text &= "2"
                Case Keys.NumPad3
                    txtCriterios.Text &= "3"
                Case Keys.NumPad4
                    txtCriterios.Text &= "4"
                Case Keys.NumPad5
                    txtCriterios.Text &= "5"
                Case Keys.NumPad6
                    txtCriterios.Text &= "6"
                Case Keys.NumPad7
                    txtCriterios.Text &= "7"
                Case Keys.NumPad8
                    txtCriterios.Text &= "8"
                Case Keys.NumPad9
                    txtCriterios.Text &= "9"
            End Select
            If txtCriterios.Text <> "" Then txtCriterios.SelectionStart = txtCriterios.Text.Length
        ElseIf (e.KeyCode = Keys.Space) Then
            txtCriterios.Select()
            txtCriterios.Text &= " "
            If txtCriterios.Text <> "" Then txtCriterios.SelectionStart = txtCriterios.Text.Length
        ElseIf (e.KeyCode = Keys.Back) Then
            txtCriterios.Select()
            ' The empty check keeps Left from being given a length of -1, which would throw.
            If txtCriterios.Text <> "" Then
                txtCriterios.Text = Microsoft.VisualBasic.Left(txtCriterios.Text, txtCriterios.Text.Length - 1)
                txtCriterios.SelectionStart = txtCriterios.Text.Length
            End If
        End If

    End Sub

    Private Sub VerificaAlteracaoLinha()
        ' Details load only for a single selected row. The ids are read by the column names
        ' id_consumidor and id_uc, so those grid columns must keep these names. CInt fails on an
        ' empty or non-numeric id.
        If dtgResultado.SelectedRows.Count = 1 And p9RetornarResultado Then
            txtCodigoConsumidor.Text = dtgResultado.SelectedRows(0).Cells("id_consumidor").Value
            txtCodigoUc.Text = dtgResultado.SelectedRows(0).Cells("id_uc").Value
            LocalizarConsumidorReclamante(CInt(txtCodigoConsumidor.Text), "C")
            LocalizarUnidade(CInt(txtCodigoUc.Text))
        End If

        ' With more than one row selected, neither case matches and tsMenuInferior keeps its
        ' previous state.
        Select Case dtgResultado.SelectedRows.Count
            Case 0
                tsMenuInferior.Enabled = False
            Case 1
                tsMenuInferior.Enabled = True
        End Select
    End Sub

    Private Sub dtgResultado_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtgResultado.SelectionChanged
        ' Each selection change reloads the consumer and unit details for the new row.
        VerificaAlteracaoLinha()
    End Sub

    ''' <summary>
    ''' Sorting by a header can change which row is selected without a SelectionChanged for it, so details
    ''' are reloaded here too.
    ''' </summary>
    Private Sub dtgResultado_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dtgResultado.ColumnHeaderMouseClick
        VerificaAlteracaoLinha()
    End Sub

    Private Sub frmAtendimentoComercial_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' This expects the form to have been shown with an Owner. Owner is used without a check,
        ' and the form is disposed after it closes.
        Owner.BringToFront()
        Me.Dispose()

    End Sub

End Class
