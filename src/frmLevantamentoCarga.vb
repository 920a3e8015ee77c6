' Records a load survey: a list of catalogued equipment, each with a quantity, a unit power and a
' row total, plus a grand total, linked to a uc, consumidor or reclamante record chosen by pTipo.
' On Load, the owner form's Name decides which controls are usable and whether the record given by
' pId is looked up. A lookup fills the header fields and calls LocalizarEquipamentos, which lists
' the whole catalogue, overlays any saved quantities and ends in SomarList. Salvar writes the
' carga row, then replaces its carga_det rows. Closing calls a method on the origin form by name.
Imports System.Data.OleDb
Imports ADODB
Imports Modulos

Public Class frmLevantamentoCarga

#Region "VARIÁVEIS GLOBAIS"

    ''' <summary>
    ''' Id of the record to load when the form opens. It is a Double, but the Localizar methods take
    ''' Integer, so VB converts it on each call.
    ''' </summary>
    Dim pId As Double = 0
    ''' <summary>
    ''' "U", "C" or "R" selects which table Load looks up, which radio button is checked and which
    ''' carga column Salvar writes. Any other value loads nothing and writes no id column.
    ''' </summary>
    Dim pTipo As String = ""
    ''' <summary>
    ''' form_origem and istr_Metodo_AtualizaCarga are used together in FormClosed. The method is
    ''' invoked only when both are set.
    ''' </summary>
    Dim form_origem As Form = Nothing
    Dim istr_Metodo_AtualizaCarga As String = ""
    ''' <summary>
    ''' Salvar resets this to False on entry and sets it to True only after the carga row is
    ''' written. btSalvar_Click closes the form only when it is True.
    ''' </summary>
    Dim salvou As Boolean = False

#End Region

#Region "CONTRUTOR"

    ''' <summary>
    ''' Only stores the arguments. The lookup waits until Load, because it depends on Owner, which
    ''' is only known once the form is shown.
    ''' </summary>
    Sub New(ByVal _pId As Double, ByVal _pTipo As String, Optional ByVal pFormOrigem As Form = Nothing, Optional ByVal pMetodo_AtualizaCarga As String = Nothing)

        InitializeComponent()

        pId = _pId
        pTipo = _pTipo

        form_origem = pFormOrigem
        istr_Metodo_AtualizaCarga = pMetodo_AtualizaCarga

    End Sub

#End Region

#Region "FORM"

    ''' <summary>
    ''' Runs on every close, whether or not anything was saved, so the origin form refreshes either
    ''' way. CallByName needs a public, parameterless method with exactly that name on form_origem,
    ''' or it raises a runtime error.
    ''' </summary>
    Private Sub frmLevantamentoCarga_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        If form_origem IsNot Nothing And istr_Metodo_AtualizaCarga IsNot Nothing Then
            CallByName(form_origem, istr_Metodo_AtualizaCarga, CallType.Method)
        End If

        If Me.Owner IsNot Nothing Then
            Me.Owner.BringToFront()
        End If
        Me.Dispose()

    End Sub

    ''' <summary>
    ''' Form-level shortcuts: Ctrl+N for new, Ctrl+S for save, and Esc to close through btFechar, so
    ''' FormClosed still runs. Keys typed into child controls reach this handler only if KeyPreview
    ''' is on.
    ''' </summary>
    Private Sub frmLevantamentoCarga_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.Control Then
            Select Case e.KeyCode
                Case Keys.N 'novo
                    e.SuppressKeyPress = True
                    Me.btNovo.PerformClick()
                Case Keys.S 'salvar
                    e.SuppressKeyPress = True
                    btSalvar.PerformClick()
            End Select
        Else
            Select Case e.KeyCode
                Case Keys.Escape
                    e.SuppressKeyPress = True
                    btFechar.PerformClick()
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Without an Owner, the form shows a warning and returns before clearing or configuring
    ''' anything, so the controls keep their designer state.
    ''' </summary>
    Private Sub frmLevamentoCarga_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        If Me.Owner Is Nothing Then
            MsgBox("O Owner do frmLevantamentoCarga não foi definido!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        LimparForm(Me)

        ' Three of the owner cases lock identification and load the record from pId. frmPrincipal
        ' leaves the code box and search enabled and performs no lookup. An owner with any other
        ' name changes nothing.
        Select Case Me.Owner.Name
            Case "frmAtendimentoNovaLigacao"
                Me.btNovo.Visible = False
                Me.btSalvar.Visible = True
                Me.ToolStripSeparator1.Visible = False
                rbConsumidor.Enabled = False
                rbReclamante.Enabled = False
                txtCodUC.Enabled = False
                btPesqUC.Enabled = False
                btLimparFormPesqUC.Enabled = False

                ' "U" and "C" both check rbConsumidor. The radio buttons are disabled above, so
                ' they only show the record type.
                Select Case pTipo
                    Case "U"
                        Call LocalizarUC(pId)
                        rbConsumidor.Checked = True
                    Case "C"
                        Call LocalizarConsumidor(pId)
                        rbConsumidor.Checked = True
                    Case "R"
                        Call LocalizarReclamante(pId)
                        rbReclamante.Checked = True
                End Select
            Case "frmAtendimentoAltCarga"
                Me.btNovo.Visible = False
                Me.btSalvar.Visible = True
                Me.ToolStripSeparator1.Visible = False
                rbConsumidor.Enabled = False
                rbReclamante.Enabled = False
                txtCodUC.Enabled = False
                btPesqUC.Enabled = False
                btLimparFormPesqUC.Enabled = False

                Select Case pTipo
                    Case "U"
                        Call LocalizarUC(pId)
                        rbConsumidor.Checked = True
                    Case "C"
                        Call LocalizarConsumidor(pId)
                        rbConsumidor.Checked = True
                    Case "R"
                        Call LocalizarReclamante(pId)
                        rbReclamante.Checked = True
                End Select
            Case "frmPrincipal"
                rbConsumidor.Enabled = False
                rbReclamante.Enabled = False
                Me.btNovo.Visible = True
                Me.btSalvar.Visible = True
                Me.ToolStripSeparator1.Visible = True
                txtCodUC.Enabled = True
                Me.btPesqUC.Enabled = True
                btLimparFormPesqUC.Enabled = True
            Case "frmTransfLigacao"
                Me.btNovo.Visible = False
                Me.btSalvar.Visible = True
                Me.ToolStripSeparator1.Visible = False
                rbConsumidor.Enabled = False
                rbReclamante.Enabled = False
                txtCodUC.Enabled = False
                btPesqUC.Enabled = False
                btLimparFormPesqUC.Enabled = False

                Select Case pTipo
                    Case "U"
                        Call LocalizarUC(pId)
                        rbConsumidor.Checked = True
                    Case "C"
                        Call LocalizarConsumidor(pId)
                        rbConsumidor.Checked = True
                    Case "R"
                        Call LocalizarReclamante(pId)
                        rbReclamante.Checked = True
                End Select

        End Select

        ' The current user becomes the default responsible person only when no saved carga filled
        ' the field.
        If txtResponsavel.Text = "" Then
            txtResponsavel.Text = usuario.nome
        End If

    End Sub

#End Region

#Region "LOCALIZAR"

    ''' <summary>
    ''' Uses a LEFT JOIN, so a consumidor without any carga still returns one row, with NULL carga
    ''' columns. txtCodUC receives the consumidor id, and Salvar later reads it back as the id to
    ''' store. If no row comes back, the form is left unchanged.
    ''' </summary>
    Sub LocalizarConsumidor(ByVal pIdConsumidor As Integer)

        Dim str_SQL As String = ""
        Dim rs As New ADODB.Recordset

        str_SQL = "SELECT "
        str_SQL &= "  `consumidor`.`nome`, "
        str_SQL &= "  `carga`.`id` as id_carga, "
        str_SQL &= "  `carga`.`id_uc`, "
        str_SQL &= "  `carga`.`data`, "
        str_SQL &= "  `carga`.`responsavel` "
        str_SQL &= "FROM `consumidor` "
        str_SQL &= "  LEFT JOIN `carga` "
        str_SQL &= "    ON `consumidor`.`id` = `carga`.`id_consumidor` "
        str_SQL &= "WHERE `consumidor`.`id` = " & pIdConsumidor & " "

        If classMySQL.Consultar(str_SQL, rs) Then
            If rs.RecordCount > 0 Then

                txtCodUC.Text = pIdConsumidor
                txtNomeUC.Text = rs.Fields("nome").Value.ToString
                ' The consumidor query returns no address, so any address left from an earlier
                ' lookup is cleared.
                txtEndereco.Clear()

                ' A missing carga gives DBNull. Its ToString is "", and Val("") is 0, so this
                ' branch loads the catalogue with zero quantities. A real carga id such as 17
                ' takes the Else branch.
                If Val(rs.Fields("id_carga").Value.ToString) = 0 Then
                    'Não existe levantamento deste consumidor ainda, mas vai executar
                    'desta forma para povoar o ListView com os equipamentos, evitando
                    'fazer mais uma consulta
                    Call LocalizarEquipamentos()
                Else
                    Me.txtCodigoCarga.Text = rs.Fields("id_carga").Value
                    Me.txtData.Value = CDate(rs.Fields("data").Value)
                    Me.txtResponsavel.Text = rs.Fields("responsavel").Value.ToString

                    ' Only the first joined row is used. Its carga id selects which carga_det rows
                    ' are overlaid.
                    Call LocalizarEquipamentos(rs.Fields("id_carga").Value)
                End If
            End If
            rs.Close()
        End If

    End Sub

    ''' <summary>
    ''' Follows the same pattern as LocalizarConsumidor, but matches carga.id_reclamante and also
    ''' fills the address.
    ''' </summary>
    Sub LocalizarReclamante(ByVal pIdReclamante As Integer)

        Dim str_SQL As String = ""
        Dim rs As New ADODB.Recordset

        str_SQL = "SELECT "
        str_SQL &= "  `reclamante`.`nome`, "
        str_SQL &= "  `reclamante`.`endereco`, "
        str_SQL &= "  `carga`.`id` as id_carga, "
        str_SQL &= "  `carga`.`id_uc`, "
        str_SQL &= "  `carga`.`data`, "
        str_SQL &= "  `carga`.`responsavel` "
        str_SQL &= "FROM `reclamante` "
        str_SQL &= "  LEFT JOIN `carga` "
        str_SQL &= "    ON `reclamante`.`id` = `carga`.`id_reclamante` "
        str_SQL &= "WHERE `reclamante`.`id` = " & pIdReclamante & " "

        If classMySQL.Consultar(str_SQL, rs) Then
            If rs.RecordCount > 0 Then

                txtCodUC.Text = pIdReclamante
                txtNomeUC.Text = rs.Fields("nome").Value.ToString
                txtEndereco.Text = rs.Fields("endereco").Value.ToString

                ' When no carga is joined, DBNull converts through Val("") to 0, so the catalogue
                ' is listed without saved quantities.
                If Val(rs.Fields("id_carga").Value.ToString) = 0 Then
                    'Não existe levantamento deste reclamante ainda, mas vai executar
                    'desta forma para povoar o ListView com os equipamentos, evitando
                    'fazer mais uma consulta
                    Call LocalizarEquipamentos()
                Else
                    Me.txtCodigoCarga.Text = rs.Fields("id_carga").Value
                    Me.txtData.Value = CDate(rs.Fields("data").Value)
                    Me.txtResponsavel.Text = rs.Fields("responsavel").Value.ToString

                    Call LocalizarEquipamentos(rs.Fields("id_carga").Value)
                End If
            End If
            rs.Close()
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds lvEquip from the whole catalogue, ordered by descricao. Each row has six columns: 0
    ''' is the id padded to five digits (42 becomes "00042"), 1 is the description, 2 is the
    ''' quantity "0", 3 is the catalogue power, 4 is the total "0", and 5 is the control flag "0".
    ''' The other lookups and InsereEquipamentoCadastrado rely on this layout.
    ''' </summary>
    Sub LocalizarEquipamentos(Optional ByVal pIdCarga As Integer = 0)

        Dim str_SQL As String = ""
        Dim rs As New ADODB.Recordset

        Me.lvEquip.Items.Clear()

        str_SQL = "SELECT `id`, `descricao`, `potencia` "
        str_SQL &= "FROM `carga_equipamento` "
        str_SQL &= "ORDER BY `descricao` "

        If classMySQL.Consultar(str_SQL, rs) Then
            Do While Not rs.EOF
                Me.lvEquip.Items.Add(Format(rs.Fields("id").Value, "00000"))
                Me.lvEquip.Items(Me.lvEquip.Items.Count - 1).SubItems.Add(rs.Fields("descricao").Value.ToString)
                Me.lvEquip.Items(Me.lvEquip.Items.Count - 1).SubItems.Add(0)
                Me.lvEquip.Items(Me.lvEquip.Items.Count - 1).SubItems.Add(rs.Fields("potencia").Value)
                Me.lvEquip.Items(Me.lvEquip.Items.Count - 1).SubItems.Add(0) 'potencia total
                Me.lvEquip.Items(Me.lvEquip.Items.Count - 1).SubItems.Add(0) 'coluna de controle

                rs.MoveNext()
            Loop
            rs.Close()
        End If

        ' When pIdCarga is zero or missing, the zero quantities stay. Otherwise each saved detail
        ' row overwrites its matching list row.
        If pIdCarga > 0 Then
            str_SQL = "SELECT `id_equipamento`, `quantidade`, `potencia_unitario`, `potencia_total` "
            str_SQL &= "FROM `carga_det` "
            str_SQL &= "WHERE `id` = " & pIdCarga & " "

            If classMySQL.Consultar(str_SQL, rs) Then

                Do While Not rs.EOF
                    For Each i As ListViewItem In Me.lvEquip.Items
                        ' Column 0 is parsed back to an integer ("00042" becomes 42) before
                        ' comparing with id_equipamento. Every list row is scanned for each detail
                        ' row. A saved equipment no longer in the catalogue has no row, so it is
                        ' not shown.
                        If rs.Fields("id_equipamento").Value = Convert.ToInt32(i.SubItems(0).Text) Then
                            i.SubItems(2).Text = rs.Fields("quantidade").Value
                            ' The saved unit power replaces the catalogue value, so later changes
                            ' to the catalogue do not alter an existing survey.
                            i.SubItems(3).Text = rs.Fields("potencia_unitario").Value
                            i.SubItems(4).Text = rs.Fields("potencia_total").Value
                        End If
                    Next
                    rs.MoveNext()
                Loop
                rs.Close()

            End If

        End If

        ' Always recomputes the grand total after the list is rebuilt.
        Call SomarList()

    End Sub

#End Region

#Region "MÉTODOS AUXULIARES"

    ''' <summary>
    ''' Checks run in this order: a responsible person must be given, no row total may read "Erro!",
    ''' and the code box must parse as an integer. The first failure shows a message and returns
    ''' with salvou still False.
    ''' </summary>
    Private Sub Salvar(ByVal pExibirMensagem As Boolean)

        salvou = False

        If Me.txtResponsavel.Text = "" Then
            MsgBox("Por favor, digite o nome do responsável pelo levantamento de carga!", MsgBoxStyle.Exclamation)
            Me.txtResponsavel.Select()
            Exit Sub
        End If

        For Each i As ListViewItem In Me.lvEquip.Items
            If i.SubItems(4).Text = "Erro!" Then
                MsgBox("Existe um ou mais equipamentos com erro na carga!" & vbCrLf & vbCrLf & "Por favor, verifique antes de salvar.", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        Next

        Dim idRegistro As Integer
        If Not Integer.TryParse(Me.txtCodUC.Text, idRegistro) Then
            MsgBox("O código informado não é válido!", MsgBoxStyle.Exclamation)
            Me.txtCodUC.Select()
            Exit Sub
        End If

        Dim str_SQL As String = ""
        Dim rs As New ADODB.Recordset

        ' An empty txtCodigoCarga means no carga exists yet, so an INSERT is built. Otherwise an
        ' UPDATE is built. Both use the SET column list syntax.
        If Me.txtCodigoCarga.Text = "" Then
            str_SQL = "INSERT INTO `carga` SET "
        Else
            str_SQL = "UPDATE `carga` SET "
        End If

        ' Writes the id to the column matching the record type. With pTipo outside U/C/R, no id
        ' column is written.
        Select Case pTipo
            Case "U"
                str_SQL &= "`id_uc` = " & idRegistro & ", "
            Case "C"
                str_SQL &= "`id_consumidor` = " & idRegistro & ", "
            Case "R"
                str_SQL &= "`id_reclamante` = " & idRegistro & ", "
        End Select

        ' Stores only the date part. The audit timestamp comes from
        ' classPrincipal.GetDataHoraMySQL, not from the local clock.
        str_SQL &= "`data` = '" & Format(txtData.Value, "yyyy-MM-dd") & "', "
        str_SQL &= "`responsavel` = '" & classPrincipal.SetStringMySql(txtResponsavel.Text) & "', "
        str_SQL &= "`data_hora_usuario` = '" & Format(classPrincipal.GetDataHoraMySQL, "yyyy-MM-dd HH:mm:ss") & "', "
        str_SQL &= "`id_usuario` = '" & usuario.id & "' "

        ' Only an UPDATE gets a WHERE clause, limiting it to the current carga.
        If Not Me.txtCodigoCarga.Text = "" Then
            str_SQL &= "WHERE `id` = " & txtCodigoCarga.Text & " "
        End If

        ' If the carga row fails to write, the method returns with salvou False, so no detail rows
        ' are touched and the form stays open.
        If classMySQL.Executar(str_SQL) Then

            salvou = True

            If Me.txtCodigoCarga.Text = "" Then
                ' After an INSERT, the new carga id is read back so the detail rows can reference
                ' it.
                Me.txtCodigoCarga.Text = classPrincipal.GetLastInsertID("`carga`")
            End If

            ' Deleting every detail row and reinserting the list replaces the whole set. For a new
            ' carga, the delete matches nothing.
            If Not Me.txtCodigoCarga.Text = "" Then
                str_SQL = "DELETE FROM `carga_det` WHERE `id` = " & Me.txtCodigoCarga.Text & " "
                classMySQL.Executar(str_SQL)
            End If

            For Each i As ListViewItem In Me.lvEquip.Items
                ' Rows with a zero quantity are not stored. On reload they come back from the
                ' catalogue as zero.
                If Convert.ToInt32(i.SubItems(2).Text) > 0 Then

                    str_SQL = "INSERT INTO `carga_det` SET "
                    str_SQL &= "`id` = " & Me.txtCodigoCarga.Text & ", "
                    str_SQL &= "`id_equipamento` = " & i.SubItems(0).Text & ", "
                    str_SQL &= "`descricao` = '" & classPrincipal.SetStringMySql(i.SubItems(1).Text) & "', "
                    str_SQL &= "`quantidade` = " & Convert.ToInt32(i.SubItems(2).Text) & ", "
                    str_SQL &= "`potencia_unitario` = " & classPrincipal.SetDoubleMySql(CDbl(i.SubItems(3).Text)) & ", "
                    str_SQL &= "`potencia_total` = " & classPrincipal.SetDoubleMySql(CDbl(i.SubItems(4).Text)) & " "

                    ' A failed detail insert is only reported. salvou stays True, so btSalvar
                    ' still closes the form.
                    If Not classMySQL.Executar(str_SQL) Then
                        MsgBox("Erro ao gravar o equipamento " & i.SubItems(0).Text & " - " & i.SubItems(1).Text & "!", MsgBoxStyle.Exclamation)
                    End If

                End If
            Next

        Else
            Exit Sub
        End If

        ' Reached only when the code box is still empty after a successful save. The list is then
        ' reloaded for the carga id read back.
        If Me.txtCodigoCarga.Text = "" Then
            Me.txtCodigoCarga.Text = classPrincipal.GetLastInsertID("carga")
            Call LocalizarEquipamentos(Me.txtCodigoCarga.Text)
        End If

        Me.txtCodUC.Select()
        Me.txtCodUC.SelectAll()

    End Sub

    Private Sub SomarList()

        Dim total As Double = 0

        For Each i As ListViewItem In Me.lvEquip.Items
            total += Convert.ToDouble(i.SubItems(4).Text)
        Next

        txtTotalW.Text = total

        ZebrarListView(Me.lvEquip)
    End Sub

#End Region

#Region "BOTÕES"

    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        ' Close raises FormClosed, which runs the origin callback and disposes the form.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Localiza a unidade consumidora com o código informado no parâmetro
    ''' </summary>
    ''' <param name="pIdUc">ID da unidade consumidora</param>
    ''' <remarks></remarks>
    Sub LocalizarUC(ByVal pIdUc As Integer)

        ' Unlike the consumidor and reclamante lookups, this first clears the whole form. Choosing
        ' another UC therefore discards typed quantities and the previous carga id. btPesqUC
        ' passes this method's name as a string, so renaming it requires changing that string too.
        Dim str_SQL As String = ""
        Dim rs As New ADODB.Recordset
        Call LimparForm(Me)

        str_SQL = "SELECT "
        str_SQL &= "  `uc`.`nome`, "
        str_SQL &= "  `uc`.`endereco`, "
        str_SQL &= "  `carga`.`id` as id_carga, "
        str_SQL &= "  `carga`.`id_uc`, "
        str_SQL &= "  `carga`.`data`, "
        str_SQL &= "  `carga`.`responsavel` "
        str_SQL &= "FROM `uc` "
        str_SQL &= "  LEFT JOIN `carga` "
        str_SQL &= "    ON `uc`.`id` = `carga`.`id_uc` "
        str_SQL &= "WHERE `uc`.`id` = " & pIdUc & " "

        If classMySQL.Consultar(str_SQL, rs) Then
            If rs.RecordCount > 0 Then

                Me.txtCodUC.Text = pIdUc
                Me.txtNomeUC.Text = rs.Fields("nome").Value.ToString
                Me.txtEndereco.Text = rs.Fields("endereco").Value.ToString

                ' No carga for this UC gives DBNull, which Val turns into 0. The catalogue is then
                ' loaded with zero quantities.
                If Val(rs.Fields("id_carga").Value.ToString) = 0 Then
                    'Não existe levantamento desta UC ainda, mas vai executar
                    'desta forma para povoar o ListView com os equipamentos, evitando
                    'fazer mais uma consulta
                    Call LocalizarEquipamentos()
                Else
                    Me.txtCodigoCarga.Text = rs.Fields("id_carga").Value
                    Me.txtData.Value = CDate(rs.Fields("data").Value)
                    Me.txtResponsavel.Text = rs.Fields("responsavel").Value.ToString

                    Call LocalizarEquipamentos(rs.Fields("id_carga").Value)
                End If

            End If
            rs.Close()
        End If

        ' Leaves the code selected, so the next typed code replaces it.
        txtCodUC.Select()
        txtCodUC.SelectAll()

    End Sub

    Private Sub txtCodUC_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodUC.KeyDown
        ' Enter looks up the typed code. The text is converted to the Integer parameter when
        ' LocalizarUC is called.
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            If Not txtCodUC.Text = "" Then
                Call LocalizarUC(txtCodUC.Text)
            End If
        End If
        ' F3 opens the same search as the button.
        If e.KeyCode = Keys.F3 Then
            e.SuppressKeyPress = True
            btPesqUC.PerformClick()
        End If
    End Sub

    Private Sub txtCodUC_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodUC.KeyPress
        SomenteInteger(e.KeyChar, txtCodUC)
    End Sub

    ''' <summary>
    ''' Opens the search modeless, with this form as owner. p2MetodoOrigem carries the literal name
    ''' of LocalizarUC, and p3Tabela restricts the search to the uc table.
    ''' </summary>
    Private Sub btPesqUC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesqUC.Click
        Dim frm As New Apoio.UI.frmPesquisaSimples
        frm.p0TituloJanelaPesquisa = "Pesquisar Unidade Consumidora"
        frm.p1FormOrigem = Me
        frm.p2MetodoOrigem = "LocalizarUC"
        frm.p3Tabela = "`uc`"
        frm.p4CriterioOpcional = ""
        frm.p5OrdemListagem = ""
        frm.p6Colunas = Cadastro.UI.modPesquisaSimples.p6_uc_colunas
        frm.p7ColunasLista = Cadastro.UI.modPesquisaSimples.p7_uc_colunasLista
        frm.p8ColunasFiltro = Cadastro.UI.modPesquisaSimples.p8_uc_colunasFiltro
        frm.Show(Me)
    End Sub

    ''' <summary>
    ''' Clears only the identification fields and txtCodigoCarga. The equipment list keeps its
    ''' values.
    ''' </summary>
    Private Sub btLimparFormPesqUC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btLimparFormPesqUC.Click
        Me.txtCodUC.Clear()
        ' With the carga code cleared, the next Salvar builds an INSERT, creating a new carga
        ' instead of updating the old one.
        Me.txtCodigoCarga.Clear()
        Me.txtNomeUC.Clear()
        Me.txtEndereco.Clear()
    End Sub

    Private Sub btNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNovo.Click
        LimparForm(Me)
        Me.txtCodUC.Select()
    End Sub

    Private Sub btSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSalvar.Click

        ' A code is required before saving. The message wording depends on pTipo. With any other
        ' pTipo, no message is shown, but the save is still refused.
        If txtCodUC.Text = "" Then

            Select Case pTipo
                Case "U"
                    MsgBox("É necessário informar o código da unidade consumidora!", MsgBoxStyle.Critical, "Erro ao salvar")
                Case "C"
                    MsgBox("É necessário informar o código do consumidor!", MsgBoxStyle.Critical, "Erro ao salvar")
                Case "R"
                    MsgBox("É necessário informar o código do reclamante!", MsgBoxStyle.Critical, "Erro ao salvar")
            End Select

            Exit Sub
        End If

        Call Salvar(True)
        ' The form closes only if the carga row was written. The close then triggers the origin
        ' callback.
        If salvou Then
            Me.Close()
        End If
    End Sub

#End Region

#Region "LISTVIEW"

    ''' <summary>
    ''' Acts only when exactly one row is selected. Digits edit the quantity in column 2. If the
    ''' quantity is "0", or the control column 5 is "0" (a fresh selection), a digit replaces the
    ''' quantity. Otherwise it is appended. Example: a selected row showing "12" becomes "3" on key
    ''' 3, then "35" on key 5.
    ''' </summary>
    Private Sub lvEquip_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles lvEquip.KeyDown

        Dim potTotal As Double = 0

        If lvEquip.SelectedItems.Count = 1 Then
            Select Case e.KeyCode
                Case Keys.NumPad0, Keys.D0
                    If lvEquip.SelectedItems(0).SubItems(2).Text = "0" Or lvEquip.SelectedItems(0).SubItems(5).Text = "0" Then
                        lvEquip.SelectedItems(0).SubItems(2).Text = "0"
                    Else
                        lvEquip.SelectedItems(0).SubItems(2).Text &= "0"
                    End If
                    lvEquip.SelectedItems(0).SubItems(5).Text = "1" 'coluna de controle
                Case Keys.NumPad1, Keys.D1
                    If lvEquip.SelectedItems(0).SubItems(2).Text = "0" Or lvEquip.SelectedItems(0).SubItems(5).Text = "0" Then
                        lvEquip.SelectedItems(0).SubItems(2).Text = "1"
                    Else
                        lvEquip.SelectedItems(0).SubItems(2).Text &= "1"
                    End If
                    lvEquip.SelectedItems(0).SubItems(5).Text = "1" 'coluna de controle
                Case Keys.NumPad2, Keys.D2
                    If lvEquip.SelectedItems(0).SubItems(2).Text = "0" Or lvEquip.SelectedItems(0).SubItems(5).Text = "0" Then
                        lvEquip.SelectedItems(0).SubItems(2).Text = "2"
                    Else
                        lvEquip.SelectedItems(0).SubItems(2).Text &= "2"
                    End If
                    lvEquip.SelectedItems(0).SubItems(5).Text = "1" 'coluna de controle
                Case Keys.NumPad3, Keys.D3
                    If lvEquip.SelectedItems(0).SubItems(2).Text = "0" Or lvEquip.SelectedItems(0).SubItems(5).Text = "0" Then
                        lvEquip.SelectedItems(0).SubItems(2).Text = "3"
                    Else
                        lvEquip.SelectedItems(0).SubItems(2).Text &= "3"
                    End If
                    lvEquip.SelectedItems(0).SubItems(5).Text = "1" 'coluna de controle
                Case Keys.NumPad4, Keys.D4
                    If lvEquip.SelectedItems(0).SubItems(2).Text = "0" Or lvEquip.SelectedItems(0).SubItems(5).Text = "0" Then
                        lvEquip.SelectedItems(0).SubItems(2).Text = "4"
                    Else
                        lvEquip.SelectedItems(0).SubItems(2).Text &= "4"
                    End If
                    lvEquip.SelectedItems(0).SubItems(5).Text = "1" 'coluna de controle
                Case Keys.NumPad5, Keys.D5
                    If lvEquip.SelectedItems(0).SubItems(2).Text = "0" Or lvEquip.SelectedItems(0).SubItems(5).Text = "0" Then
                        lvEquip.SelectedItems(0).SubItems(2).Text = "5"
                    Else
                        lvEquip.SelectedItems(0).SubItems(2).Text &= "5"
                    End If
                    lvEquip.SelectedItems(0).SubItems(5).Text = "1" 'coluna de controle
                Case Keys.NumPad6, Keys.D6
                    If lvEquip.SelectedItems(0).SubItems(2).Text = "0" Or lvEquip.SelectedItems(0).SubItems(5).Text = "0" Then
                        lvEquip.SelectedItems(0).SubItems(2).Text = "6"
                    Else
                        lvEquip.SelectedItems(0).SubItems(2).Text &= "6"
                    End If
                    lvEquip.SelectedItems(0).SubItems(5).Text = "1" 'coluna de controle
                Case Keys.NumPad7, Keys.D7
                    If lvEquip.SelectedItems(0).SubItems(2).Text = "0" Or lvEquip.SelectedItems(0).SubItems(5).Text = "0" Then
                        lvEquip.SelectedItems(0).SubItems(2).Text = "7"
                    Else
                        lvEquip.SelectedItems(0).SubItems(2).Text &= "7"
                    End If
                    lvEquip.SelectedItems(0).SubItems(5).Text = "1" 'coluna de controle
                Case Keys.NumPad8, Keys.D8
                    If lvEquip.SelectedItems(0).SubItems(2).Text = "0" Or lvEquip.SelectedItems(0).SubItems(5).Text = "0" Then
                        lvEquip.SelectedItems(0).SubItems(2).Text = "8"
                    Else
                        lvEquip.SelectedItems(0).SubItems(2).Text &= "8"
                    End If
                    lvEquip.SelectedItems(0).SubItems(5).Text = "1" 'coluna de controle
                Case Keys.NumPad9, Keys.D9
                    If lvEquip.SelectedItems(0).SubItems(2).Text = "0" Or lvEquip.SelectedItems(0).SubItems(5).Text = "0" Then
                        lvEquip.SelectedItems(0).SubItems(2).Text = "9"
                    Else
                        lvEquip.SelectedItems(0).SubItems(2).Text &= "9"
                    End If
                    lvEquip.SelectedItems(0).SubItems(5).Text = "1" 'coluna de controle
                ' Backspace drops the last digit, and a single digit becomes "0". Neither
                ' Backspace nor Delete changes the control column.
                Case Keys.Back
                    If lvEquip.SelectedItems(0).SubItems(2).Text.Length = 1 Then
                        lvEquip.SelectedItems(0).SubItems(2).Text = "0"
                    Else
                        lvEquip.SelectedItems(0).SubItems(2).Text = Microsoft.VisualBasic.Left(lvEquip.SelectedItems(0).SubItems(2).Text, lvEquip.SelectedItems(0).SubItems(2).Text.Length - 1)
                    End If
                Case Keys.Delete
                    lvEquip.SelectedItems(0).SubItems(2).Text = "0"
            End Select

            ' Every key except Up and Down is suppressed, so only the arrows move the selection
            ' and digits are not passed on to the ListView.
            Select Case e.KeyCode
                Case Keys.Up, Keys.Down
                Case Else
                    e.SuppressKeyPress = True
            End Select

            ' Runs for every key while one row is selected, arrows included. Example: quantity
            ' "35" times unit power "60" gives 2100 in column 4. A conversion failure marks the
            ' row and the total "Erro!" and logs the values. Salvar refuses to save while any row
            ' shows "Erro!".
            Try
                potTotal = Convert.ToDouble(lvEquip.SelectedItems(0).SubItems(2).Text) * Convert.ToDouble(lvEquip.SelectedItems(0).SubItems(3).Text)
                lvEquip.SelectedItems(0).SubItems(4).Text = potTotal
                Call SomarList()
            Catch ex As Exception
                lvEquip.SelectedItems(0).SubItems(4).Text = "Erro!"
                txtTotalW.Text = "Erro!"
                classPrincipal.GravaErro("Levantamento de Carga: " & lvEquip.SelectedItems(0).SubItems(2).Text & " * " & lvEquip.SelectedItems(0).SubItems(3).Text & " - UC: " & txtCodUC.Text, "")
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Resets the control flag of the newly selected row, so the first digit typed replaces its
    ''' quantity instead of appending. The count check matters because this event also fires when
    ''' the selection is cleared.
    ''' </summary>
    Private Sub lvEquip_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles lvEquip.SelectedIndexChanged
        If sender.SelectedItems.Count > 0 Then
            sender.SelectedItems(0).SubItems(5).Text = "0"
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Public entry that appends one catalogue equipment to the list, given its code as text. Empty
    ''' text returns silently, and non-numeric text shows a message. The new row uses the six-column
    ''' layout from LocalizarEquipamentos and is placed at the end, outside the description order.
    ''' An id already in the list gets a second row.
    ''' </summary>
    Public Sub InsereEquipamentoCadastrado(ByVal pCodigoEquipamento As String)

        If pCodigoEquipamento = "" Then
            Exit Sub
        End If

        Dim idEquipamento As Integer
        If Not Integer.TryParse(pCodigoEquipamento, idEquipamento) Then
            MsgBox("Ocorreu um problema ao adicionar o novo equipamento à lista!", vbExclamation)
            Exit Sub
        End If

        Dim str_SQL As String = ""
        Dim rs As New ADODB.Recordset

        str_SQL = "SELECT `descricao`, `potencia` "
        str_SQL &= "FROM `carga_equipamento` "
        str_SQL &= "WHERE `id` = " & idEquipamento & " "

        If classMySQL.Consultar(str_SQL, rs) Then

            ' Anything other than exactly one matching equipment adds nothing, with no message.
            ' The new row's total is 0, so SomarList is not needed.
            If rs.RecordCount = 1 Then
                'Adicionar na lista
                Me.lvEquip.Items.Add(Format(Convert.ToInt32(pCodigoEquipamento), "00000"))
                Me.lvEquip.Items(Me.lvEquip.Items.Count - 1).SubItems.Add(rs.Fields("descricao").Value.ToString)
                Me.lvEquip.Items(Me.lvEquip.Items.Count - 1).SubItems.Add(0)
                Me.lvEquip.Items(Me.lvEquip.Items.Count - 1).SubItems.Add(rs.Fields("potencia").Value)
                Me.lvEquip.Items(Me.lvEquip.Items.Count - 1).SubItems.Add(0) 'potencia total
                Me.lvEquip.Items(Me.lvEquip.Items.Count - 1).SubItems.Add(0) 'coluna de controle
            End If
            rs.Close()

        Else
            MsgBox("Ocorreu um problema ao adicionar o novo equipamento à lista!", vbExclamation)
        End If
    End Sub

    Private Sub btCadastrarEquipamento_Click(sender As System.Object, e As System.EventArgs) Handles btCadastrarEquipamento.Click
        ' Opens the equipment registration form modeless, with this form as owner, so the survey
        ' stays open and editable meanwhile.
        Dim frm As New Cadastro.UI.frmCadastroEquipamento()
        frm.Show(Me)
    End Sub

End Class
