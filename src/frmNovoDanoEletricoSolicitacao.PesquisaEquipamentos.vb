' Builds the equipment-lookup side of the electrical-damage request form. On load it fills a
' family/equipment/type tree, an alphabetical equipment grid, the communication-means list, brands
' and two checklists, then prepares the defective-equipment grid. Double-clicking a tree leaf or a
' grid row passes the equipment id to PreencheDadosEquipamentos, which reads that row again from
' the database and copies its family, type, deadline and description into the EQ text boxes. A
' search button walks the alphabetical grid from a remembered row position, and that position is
' reset whenever the search text changes. Queries go through classMySQL into ADODB recordsets,
' which each loader closes when open and releases in Finally.
Option Explicit On

Imports ADODB
Imports Modulos

Partial Public Class frmNovoDanoEletricoSolicitacao
    Inherits System.Windows.Forms.Form

    Private protocolo As String = ""
    Private sub_protocolo As Integer = 0

    ''' <summary>
    ''' Row index where the next alphabetical search starts; TextChanged resets it to 0 so a new
    ''' term is searched from the top.
    ''' </summary>
    Private iintPosicaoPesquisaEquipamentoAlfabetico As Integer = 0
    Private iintPosicaoPesquisaMarcas As Integer = 0
    ''' <summary>
    ''' This DataTable and the DataSet below are passed to
    ''' PreparaDataGridViewEquipamentosDefeituosos, and the DataSet's table count decides whether
    ''' that preparation runs on load.
    ''' </summary>
    Private idtb_Eq_Tabela As New System.Data.DataTable
    Private idts_Eq_Dados As New System.Data.DataSet

    Public Sub New()

        InitializeComponent()

    End Sub

    Public Sub InicializaValores(ByVal pArray As System.Array)

    End Sub

    Private Sub frmNovoDanoEletricoSolicitacao_Load( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs _
    ) Handles MyBase.Load

        Call CarregaEquipamentosPorFamilia()

        Call CarregaMeiosComunicacao()

        Call CarregaMarcas()

        Call CarregaChecagem(dgwChecagemSistema, 0)

        Call CarregaChecagem(dgwChecagemEmpresa, 1)

        ' Preparation runs only while the DataSet holds no table, so a repeated load does not redo
        ' it.
        If (idts_Eq_Dados.Tables.Count = 0) Then
            Call PreparaDataGridViewEquipamentosDefeituosos(idts_Eq_Dados, idtb_Eq_Tabela, dgwEQ_Equipamentos)
        End If

    End Sub

    Private Sub rbnDR_Reclamante_Representante_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbnDR_Reclamante_Representante.CheckedChanged

        Call LigaDesligaCamposRepresentante( _
            rbnDR_Reclamante_Representante.Checked _
        )

    End Sub

    ''' <summary>
    ''' Enables or disables the representative inputs and buttons as one group; the callers pass
    ''' True exactly when the Representative option is checked.
    ''' </summary>
    Private Sub LigaDesligaCamposRepresentante(ByVal ablnModo As Boolean)

        txtDR_Representante_Arquivo.Enabled = ablnModo
        txtDR_Representante_Celular.Enabled = ablnModo
        txtDR_Representante_Cpf.Enabled = ablnModo
        txtDR_Representante_Email.Enabled = ablnModo
        txtDR_Representante_EmissorRG.Enabled = ablnModo
        txtDR_Representante_Fax.Enabled = ablnModo
        txtDR_Representante_Id.Enabled = ablnModo
        txtDR_Representante_Nome.Enabled = ablnModo
        txtDR_Representante_Rg.Enabled = ablnModo
        txtDR_Representante_Telefone.Enabled = ablnModo
        btnDR_Representante_Inclui.Enabled = ablnModo
        btnDR_Representante_Limpar.Enabled = ablnModo
        btnDR_Representante_Localiza.Enabled = ablnModo
        btnDR_Representante_LocalizarBD.Enabled = ablnModo
        chkDR_Representante_ApresentouProcuracao.Enabled = ablnModo

    End Sub

    ''' <summary>
    ''' Passes the Representative button's state, not Titular's, so whichever button raises the
    ''' event the fields follow whether Representative is checked.
    ''' </summary>
    Private Sub rbnDR_Reclamante_Titular_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbnDR_Reclamante_Titular.CheckedChanged

        Call LigaDesligaCamposRepresentante( _
            rbnDR_Reclamante_Representante.Checked _
        )

    End Sub

    ''' <summary>
    ''' Fills the claimant communication list with active means in id order; each item shows the
    ''' description and carries the id as its first subitem.
    ''' </summary>
    Private Sub CarregaMeiosComunicacao()

        Const cstrSQL_CarregaMeiosComunicacao As String = "SELECT `id`, `descricao` FROM `fx_dan_ele_comunicacao` WHERE `ativo` = 1 ORDER BY `id` ASC"

        Dim llngId As Long = 0
        Dim rsConsulta As ADODB.Recordset
        Dim lstrDescricao As String = ""
        Dim lstrSQL_Consulta As String = ""

        rsConsulta = New ADODB.Recordset

        lsvMeiosComunicacaoReclamante.Items.Clear()

        lstrSQL_Consulta = cstrSQL_CarregaMeiosComunicacao

        Try

            If (classMySQL.Consultar(lstrSQL_Consulta, rsConsulta, True, True)) Then

                With rsConsulta

                    If (.State = ADODB.ObjectStateEnum.adStateOpen) Then

                        If (.RecordCount > 0) Then

                            Do Until .EOF

                                ' IIf evaluates both branches, and the IsDBNull test turns a NULL
                                ' id into 0 and a NULL description into an empty string.
                                llngId = IIf(IsDBNull(.Fields("id").Value), 0, .Fields("id").Value)
                                lstrDescricao = IIf(IsDBNull(.Fields("descricao").Value), "", .Fields("descricao").Value)

                                lsvMeiosComunicacaoReclamante.Items.Add(lstrDescricao)
                                ' The id is attached to the item just added (the last index),
                                ' which keeps each visible text paired with its id.
                                lsvMeiosComunicacaoReclamante.Items.Item(lsvMeiosComunicacaoReclamante.Items.Count - 1).SubItems.Add(llngId)

                                .MoveNext()

                            Loop

                        End If

                        .Close()

                    End If

                End With

            End If

        Catch excExcecao As Exception

            MsgBox(excExcecao.Message, _
                   MsgBoxStyle.Exclamation, _
                   classPrincipal.pstrSistema)

        Finally

            ' Runs after success or exception; the recordset was closed above only if it had
            ' opened.
            rsConsulta = Nothing

        End Try

    End Sub

    ''' <summary>
    ''' Loads the equipment twice: once into the grid as id plus "description type" text, and once
    ''' into a three-level tree of family, equipment description and type.
    ''' </summary>
    Private Sub CarregaEquipamentosPorFamilia()

        ' ORDER BY 2 sorts on the concatenated Equipamentos column, so a row with description X
        ' and type Y shows as "X Y" and the grid is alphabetical by that text.
        Const cstrSQL_CarregaTAbelaDominio_EquipamentosPorFamilia As String = "SELECT `id`, CONCAT(`descricao`, ' ', `ds_fx_dan_ele_eq_tipos`) `Equipamentos` FROM `fx_dan_ele_equipamentos` WHERE `ativo` = 1 ORDER BY 2 ASC"
        Const cstrSQL_CarregaEquipamentosPorFamilia As String = "SELECT * FROM `fx_dan_ele_equipamentos` WHERE `ativo` = 1 ORDER BY `id_fx_dan_ele_eq_familia` ASC, `descricao` ASC, `id_fx_dan_ele_eq_tipos` ASC"

        Dim rsConsulta As ADODB.Recordset

        Dim llngId_Equipamento As Long = 0
        Dim lstrDs_Equipamento As String = ""
        Dim llngId_Familia As Long = 0
        Dim lstrDs_Familia As String = ""
        Dim llngId_TipoEquipamento As Long = 0
        Dim lstrDs_TipoEquipamento As String = ""
        Dim llngId_Familia_Ant As Long = 0
        Dim llngId_Equipamento_Ant As Long = 0
        Dim lstrDs_Equipamento_Ant As String = ""

        ' Holds the current node per level: index 0 family, 1 equipment description, 2 type.
        Dim tnPai(3) As TreeNode
        Dim lstrSQL_Consulta As String = ""

        rsConsulta = New ADODB.Recordset

        tvwEquipamentosPorFamilia.Nodes.Clear()
        dgwEquipamentosAlfabetico.Columns.Clear()

        Try

            lstrSQL_Consulta = cstrSQL_CarregaTAbelaDominio_EquipamentosPorFamilia

            Call classMySQL.FillDataGrid(lstrSQL_Consulta, dgwEquipamentosAlfabetico)

            ' Hides the id column; the grid double-click still reads the id from column 0.
            dgwEquipamentosAlfabetico.Columns(0).Visible = False

            lstrSQL_Consulta = cstrSQL_CarregaEquipamentosPorFamilia

            If (classMySQL.Consultar(lstrSQL_Consulta, rsConsulta, True, True)) Then

                With rsConsulta

                    If (.State = ADODB.ObjectStateEnum.adStateOpen) Then

                        If (.RecordCount > 0) Then

                            Do Until .EOF

                                llngId_Equipamento = IIf(IsDBNull(.Fields("id").Value), 0, .Fields("id").Value)
                                lstrDs_Equipamento = IIf(IsDBNull(.Fields("descricao").Value), "", .Fields("descricao").Value)
                                llngId_Familia = IIf(IsDBNull(.Fields("id_fx_dan_ele_eq_familia").Value), 0, .Fields("id_fx_dan_ele_eq_familia").Value)
                                lstrDs_Familia = IIf(IsDBNull(.Fields("ds_fx_dan_ele_eq_familia").Value), "", .Fields("ds_fx_dan_ele_eq_familia").Value)
                                llngId_TipoEquipamento = IIf(IsDBNull(.Fields("id_fx_dan_ele_eq_tipos").Value), 0, .Fields("id_fx_dan_ele_eq_tipos").Value)
                                lstrDs_TipoEquipamento = IIf(IsDBNull(.Fields("ds_fx_dan_ele_eq_tipos").Value), "", .Fields("ds_fx_dan_ele_eq_tipos").Value)

                                ' A new family node is created whenever the family id differs from
                                ' the previous row's, which groups correctly only because rows
                                ' arrive sorted by family id; the family id becomes the node key.
                                If (llngId_Familia_Ant <> llngId_Familia) Then
                                    tnPai(0) = tvwEquipamentosPorFamilia.Nodes.Add(llngId_Familia, lstrDs_Familia)
                                End If

                                ' Equipment nodes are keyed by description and compared by family
                                ' and description, so rows of one family with the same description
                                ' and different types fall under one node. This works only because
                                ' the query sorts by family, then description, then type.
                                If (llngId_Familia_Ant <> llngId_Familia) OrElse (lstrDs_Equipamento_Ant <> lstrDs_Equipamento) Then
                                    tnPai(1) = tnPai(0).Nodes.Add(lstrDs_Equipamento, lstrDs_Equipamento)
                                End If

                                ' The leaf is keyed by the equipment id, which the tree
                                ' double-click reads back from Name, and shows only the type
                                ' description. Example: two rows of family 3 described "Motor"
                                ' with ids 10 and 11 give one Motor node with leaves named "10"
                                ' and "11".
                                tnPai(2) = tnPai(1).Nodes.Add(llngId_Equipamento, lstrDs_TipoEquipamento)

                                .MoveNext()

                                ' The previous-row values are taken from this row's locals after
                                ' MoveNext, ready for comparison on the next pass.
                                llngId_Familia_Ant = llngId_Familia
                                llngId_Equipamento_Ant = llngId_Equipamento
                                lstrDs_Equipamento_Ant = lstrDs_Equipamento

                            Loop

                            ' Scrolls to the first family node; this runs only when at least one
                            ' row was read.
                            tvwEquipamentosPorFamilia.Nodes(0).EnsureVisible()

                        End If

                        .Close()

                    End If

                End With

            End If

        Catch excExcecao As Exception

            MsgBox(excExcecao.Message)

        Finally

            rsConsulta = Nothing

        End Try

    End Sub

    ''' <summary>
    ''' Searches the grid's text column for the typed text, starting at the stored position, selects
    ''' the first match and stores the row after it as the next starting point.
    ''' </summary>
    Private Sub btnAL_Pesquisa_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAL_Pesquisa.Click

        Dim iint_Aux_Rows As Integer = dgwEquipamentosAlfabetico.Rows.Count - 1
        Dim iint_Aux_Indice As Integer

        With dgwEquipamentosAlfabetico

            If (.Rows.Count - 1) > 0 Then

                For iint_Aux_Indice = Me.iintPosicaoPesquisaEquipamentoAlfabetico To .Rows.Count - 1
                    ' InStr with CompareMethod.Text compares without regard to case, so a match
                    ' does not depend on the ToUpper call.
                    If (InStr(1, CStr(.Item(1, iint_Aux_Indice).Value), txtAL_Pesquisa.Text.ToUpper, CompareMethod.Text) > 0) Then
                        .Rows(iint_Aux_Indice).Selected = True
                        .CurrentCell = .Rows(iint_Aux_Indice).Cells(1)
                        ' Moving the loop variable to the last index ends the loop after this
                        ' pass, so only one match is selected per click.
                        iint_Aux_Indice = .Rows.Count - 1
                        iintPosicaoPesquisaEquipamentoAlfabetico = .CurrentCell.RowIndex + 1

                        iint_Aux_Rows = iintPosicaoPesquisaEquipamentoAlfabetico
                        ' Wraps to row 0 past the end. Example: with Rows.Count 10, a match on row
                        ' 9 gives position 10, which exceeds 9 and becomes 0, so the next click
                        ' restarts at the top.
                        If (iintPosicaoPesquisaEquipamentoAlfabetico > .Rows.Count - 1) Then
                            iintPosicaoPesquisaEquipamentoAlfabetico = 0
                        End If

                    End If

                    If (iint_Aux_Rows <> iintPosicaoPesquisaEquipamentoAlfabetico) Then
                        iintPosicaoPesquisaEquipamentoAlfabetico = 0
                    End If

                Next
            End If
        End With

    End Sub

    Private Sub txtAL_Pesquisa_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAL_Pesquisa.GotFocus

        ' Selects all text on focus so typing replaces the previous term; sender is used
        ' late-bound.
        sender.SelectAll()

    End Sub

    Private Sub txtAL_Pesquisa_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAL_Pesquisa.TextChanged

        Me.iintPosicaoPesquisaEquipamentoAlfabetico = 0

    End Sub

    Private Sub tvwEquipamentosPorFamilia_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tvwEquipamentosPorFamilia.DoubleClick

        Dim lstrId As String = ""

        With sender

            If Not (.SelectedNode Is Nothing) Then
                ' Level above 1 means a type leaf, whose Name holds the equipment id; family and
                ' description nodes are ignored.
                If (.SelectedNode.Level > 1) Then
                    lstrId = .SelectedNode.Name

                    ' The numeric check comes before the string is passed to the Long parameter,
                    ' where it is converted implicitly.
                    If IsNumeric(lstrId) Then

                        Call PreencheDadosEquipamentos(lstrId)

                    End If
                End If
            End If

        End With

    End Sub

    Private Sub dgwEquipamentosAlfabetico_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgwEquipamentosAlfabetico.DoubleClick

        Dim lstrId As String = ""

        If sender.CurrentCell Is Nothing Then Exit Sub
        ' Column 0 is the hidden id column of the current row.
        lstrId = sender.Item(0, sender.CurrentCell.RowIndex).Value

        If IsNumeric(lstrId) Then

            Call PreencheDadosEquipamentos(lstrId)

        End If

    End Sub

    ''' <summary>
    ''' Reads one equipment row by id and copies its ids and descriptions into the EQ boxes; NULL
    ''' ids show as "0" and NULL texts as empty, and if no row is found the boxes keep their values.
    ''' </summary>
    Private Sub PreencheDadosEquipamentos(ByVal alngId As Long)

        Const cstrSQL_DadosEquipamentos As String = "SELECT * FROM `fx_dan_ele_equipamentos` WHERE `id` = "

        Dim rsConsulta As ADODB.Recordset
        ' The id is appended to the SQL text; because the parameter is a Long, the appended text
        ' is always an integer.
        Dim lstrSQL_Consulta As String = cstrSQL_DadosEquipamentos & CStr(alngId)

        rsConsulta = New ADODB.Recordset

        Try

            If (classMySQL.Consultar(lstrSQL_Consulta, rsConsulta, True, True)) Then

                With rsConsulta

                    If (.State = ADODB.ObjectStateEnum.adStateOpen) Then

                        If (.RecordCount > 0) Then

                            txtEQ_Id_Familia.Text = CStr(IIf(IsDBNull(.Fields("id_fx_dan_ele_eq_familia").Value), 0, .Fields("id_fx_dan_ele_eq_familia").Value))
                            txtEQ_Ds_Familia.Text = CStr(IIf(IsDBNull(.Fields("ds_fx_dan_ele_eq_familia").Value), "", .Fields("ds_fx_dan_ele_eq_familia").Value))
                            txtEQ_Id_Tipo.Text = CStr(IIf(IsDBNull(.Fields("id_fx_dan_ele_eq_tipos").Value), 0, .Fields("id_fx_dan_ele_eq_tipos").Value))
                            txtEQ_Ds_Tipo.Text = CStr(IIf(IsDBNull(.Fields("ds_fx_dan_ele_eq_tipos").Value), "", .Fields("ds_fx_dan_ele_eq_tipos").Value))
                            txtEQ_Id_Equipamento.Text = CStr(IIf(IsDBNull(.Fields("id").Value), 0, .Fields("id").Value))
                            txtEQ_Ds_Equipamento.Text = CStr(IIf(IsDBNull(.Fields("descricao").Value), "", .Fields("descricao").Value))
                            txtEQ_Id_Prazo.Text = CStr(IIf(IsDBNull(.Fields("id_fx_dan_ele_eq_prazos").Value), 0, .Fields("id_fx_dan_ele_eq_prazos").Value))
                            txtEQ_Ds_Prazo.Text = CStr(IIf(IsDBNull(.Fields("ds_fx_dan_ele_eq_prazos").Value), "", .Fields("ds_fx_dan_ele_eq_prazos").Value))
                            txtEQ_Sg_Prazo.Text = CStr(IIf(IsDBNull(.Fields("sg_fx_dan_ele_eq_prazos").Value), "", .Fields("sg_fx_dan_ele_eq_prazos").Value))
                            txtEQ_Prazo.Text = CStr(IIf(IsDBNull(.Fields("prazo").Value), "", .Fields("prazo").Value))

                        End If

                        .Close()

                    End If

                End With

            End If

        Catch excErro As Exception

            MsgBox(excErro.Message)

        Finally

            rsConsulta = Nothing

        End Try

    End Sub

End Class
