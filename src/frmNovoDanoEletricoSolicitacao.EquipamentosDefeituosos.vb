' Manages the defective-equipment part of the electrical damage request form, plus brand lookup
' and checklist grids. The equipment handlers share the form fields idts_Eq_Dados and
' idtw_Eq_Registros, and PreparaDataGridViewEquipamentosDefeituosos must first build the column
' schema of idts_Eq_Dados.Tables(0), because btnEQ_Inclui_Click adds rows to that table. The
' duplicate check, removal and edit handlers work on dgwEQ_Equipamentos rather than on the table.
' Brands are loaded from MySQL into dgwMarcas, searched step by step through
' iintPosicaoPesquisaMarcas, and copied into the brand text boxes on double-click. Checklist items
' of a given type are loaded into a grid with one editable Boolean column.
Imports GemBox.Spreadsheet
Imports System.Data.OleDb
Imports Apoio
Imports Modulos


Partial Public Class frmNovoDanoEletricoSolicitacao
    Inherits System.Windows.Forms.Form

#Region " Rotinas Internas "


#End Region

#Region " Rotinas dos objetos "

    ''' <summary>
    ''' Rebuilds the schema of adtbTabela inside adtsDados, binds it to adgwAuxiliar, and then
    ''' styles the grid columns the grid generates for it.
    ''' </summary>
    Private Sub PreparaDataGridViewEquipamentosDefeituosos(ByRef adtsDados As DataSet, ByRef adtbTabela As DataTable, ByRef adgwAuxiliar As DataGridView)

        ' The grid is unbound and its columns cleared before rebinding, so columns from an earlier
        ' binding don't remain beside the new ones.
        With adgwAuxiliar
            .DataSource = Nothing
            .Columns.Clear()
        End With

        'preparando a tabela
        With adtsDados
            ' The DataSet ends up holding only adtbTabela, so later code can reach it as
            ' Tables(0). A DataTable can belong to only one DataSet, so passing one still owned by
            ' another DataSet makes Add throw.
            .Tables.Clear()
            .Tables.Add(adtbTabela)
            ' Any columns left on a reused table are dropped, so calling this again gives the same
            ' 15-column layout.
            If .Tables(0).Columns.Count > 0 Then .Tables(0).Columns.Clear()


            .Tables(0).Columns.Add("id_fx_dan_ele_equipamentos", GetType(System.Int32))
            .Tables(0).Columns.Add("ds_fx_dan_ele_equipamentos", GetType(System.String))

            .Tables(0).Columns.Add("id_fx_dan_ele_eq_familia", GetType(System.Int32))
            .Tables(0).Columns.Add("ds_fx_dan_ele_eq_familia", GetType(System.String))

            .Tables(0).Columns.Add("id_fx_dan_ele_eq_tipos", GetType(System.Int32))
            .Tables(0).Columns.Add("ds_fx_dan_ele_eq_tipos", GetType(System.String))

            .Tables(0).Columns.Add("id_fx_dan_ele_eq_marcas", GetType(System.Int32))
            .Tables(0).Columns.Add("ds_fx_dan_ele_eq_marcas", GetType(System.String))

            .Tables(0).Columns.Add("id_fx_dan_ele_eq_prazos", GetType(System.Int32))
            .Tables(0).Columns.Add("ds_fx_dan_ele_eq_prazos", GetType(System.String))
            .Tables(0).Columns.Add("sg_fx_dan_ele_eq_prazos", GetType(System.String))

            .Tables(0).Columns.Add("prazo", GetType(System.Int32))
            .Tables(0).Columns.Add("ds_eq_modelo", GetType(System.String))
            .Tables(0).Columns.Add("ds_eq_numero_serie", GetType(System.String))
            .Tables(0).Columns.Add("ds_eq_defeito", GetType(System.String))

            adgwAuxiliar.DataSource = .Tables(0)

        End With

        ' Grid columns are found by the DataTable column names, so renaming a column on one side
        ' alone breaks these lookups. Every column is read-only, and the id columns are hidden.
        With adgwAuxiliar
            .Columns("id_fx_dan_ele_equipamentos").HeaderText = "Cód.Eq."
            .Columns("id_fx_dan_ele_equipamentos").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("id_fx_dan_ele_equipamentos").ReadOnly = True
            .Columns("id_fx_dan_ele_equipamentos").Visible = False

            .Columns("ds_fx_dan_ele_equipamentos").HeaderText = "Equipamento"
            .Columns("ds_fx_dan_ele_equipamentos").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("ds_fx_dan_ele_equipamentos").ReadOnly = True

            .Columns("id_fx_dan_ele_eq_familia").HeaderText = "Cód.Eq.Familia"
            .Columns("id_fx_dan_ele_eq_familia").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("id_fx_dan_ele_eq_familia").ReadOnly = True
            .Columns("id_fx_dan_ele_eq_familia").Visible = False

            .Columns("ds_fx_dan_ele_eq_familia").HeaderText = "Família"
            .Columns("ds_fx_dan_ele_eq_familia").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("ds_fx_dan_ele_eq_familia").ReadOnly = True

            .Columns("id_fx_dan_ele_eq_tipos").HeaderText = "Cód.Eq.Tipos"
            .Columns("id_fx_dan_ele_eq_tipos").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("id_fx_dan_ele_eq_tipos").ReadOnly = True
            .Columns("id_fx_dan_ele_eq_tipos").Visible = False

            .Columns("ds_fx_dan_ele_eq_tipos").HeaderText = "Tipos"
            .Columns("ds_fx_dan_ele_eq_tipos").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("ds_fx_dan_ele_eq_tipos").ReadOnly = True

            .Columns("id_fx_dan_ele_eq_marcas").HeaderText = "Cód.Eq.Marca"
            .Columns("id_fx_dan_ele_eq_marcas").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("id_fx_dan_ele_eq_marcas").ReadOnly = True
            .Columns("id_fx_dan_ele_eq_marcas").Visible = False

            .Columns("ds_fx_dan_ele_eq_marcas").HeaderText = "Marca"
            .Columns("ds_fx_dan_ele_eq_marcas").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("ds_fx_dan_ele_eq_marcas").ReadOnly = True

            .Columns("id_fx_dan_ele_eq_prazos").HeaderText = "Cód.Eq.Prazo"
            .Columns("id_fx_dan_ele_eq_prazos").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("id_fx_dan_ele_eq_prazos").ReadOnly = True
            .Columns("id_fx_dan_ele_eq_prazos").Visible = False

            ' Only the short form of the deadline (sg_) is shown; the full description stays
            ' hidden.
            .Columns("ds_fx_dan_ele_eq_prazos").HeaderText = "Ds.Prazo"
            .Columns("ds_fx_dan_ele_eq_prazos").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("ds_fx_dan_ele_eq_prazos").ReadOnly = True
            .Columns("ds_fx_dan_ele_eq_prazos").Visible = False

            .Columns("sg_fx_dan_ele_eq_prazos").HeaderText = "T.Pr"
            .Columns("sg_fx_dan_ele_eq_prazos").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("sg_fx_dan_ele_eq_prazos").ReadOnly = True

            .Columns("prazo").HeaderText = "Prazo"
            .Columns("prazo").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("prazo").ReadOnly = True

            .Columns("ds_eq_modelo").HeaderText = "Modelo"
            .Columns("ds_eq_modelo").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("ds_eq_modelo").ReadOnly = True

            .Columns("ds_eq_numero_serie").HeaderText = "Núm.Série"
            .Columns("ds_eq_numero_serie").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("ds_eq_numero_serie").ReadOnly = True

            .Columns("ds_eq_defeito").HeaderText = "Defeito"
            .Columns("ds_eq_defeito").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("ds_eq_defeito").ReadOnly = True

        End With

    End Sub

    ''' <summary>
    ''' Checks the required fields, asks about duplicates, then copies the text boxes into a new row
    ''' of idts_Eq_Dados.Tables(0).
    ''' </summary>
    Private Sub btnEQ_Inclui_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEQ_Inclui.Click
        'Incluindo equipamento
        Dim strMensagem As String = ""
        Try

            ' Each line adds a line break first if the message already has text, then adds its own
            ' warning if its field is empty. With equipment and defect empty but brand filled, the
            ' second line adds only a break and the third adds another break plus its warning, so
            ' the two warnings end up separated by a blank line.
            strMensagem &= IIf(strMensagem.Trim.Length > 0, vbNewLine, "") & IIf(txtEQ_Id_Equipamento.Text.Length = 0, "Você precisa informar o equipamento.", "")
            strMensagem &= IIf(strMensagem.Trim.Length > 0, vbNewLine, "") & IIf(txtEQ_Id_Marca.Text.Length = 0, "Você precisa informar a marca.", "")
            strMensagem &= IIf(strMensagem.Trim.Length > 0, vbNewLine, "") & IIf(txtEQ_Defeito.Text.Length = 0, "Você precisa informar o defeito.", "")

            ' Only equipment, brand and defect are required, and only by Text.Length, so a field
            ' holding just spaces passes.
            If strMensagem.Trim.Length = 0 Then

                'se passou pela gama dos requisitos básicos, haja o teste de existencia de equipamentos
                If VerificaExisteDataGridViewEquipamentosDefeituosos(CLng(IIf(IsNumeric(txtEQ_Id_Equipamento.Text), txtEQ_Id_Equipamento.Text, 0)), CLng(IIf(IsNumeric(txtEQ_Id_Marca.Text), txtEQ_Id_Marca.Text, 0))) Then
                    ' Ids that aren't numeric reach the duplicate check as 0. The check returns
                    ' False only when a match exists and the user answers No.
                    idtw_Eq_Registros = idts_Eq_Dados.Tables(0).NewRow

                    ' Text values are converted to each column's type on assignment. If a
                    ' conversion fails, the exception goes to the Catch below and is shown to the
                    ' user.
                    idtw_Eq_Registros.Item("id_fx_dan_ele_equipamentos") = txtEQ_Id_Equipamento.Text
                    idtw_Eq_Registros.Item("ds_fx_dan_ele_equipamentos") = txtEQ_Ds_Equipamento.Text

                    idtw_Eq_Registros.Item("id_fx_dan_ele_eq_familia") = txtEQ_Id_Familia.Text
                    idtw_Eq_Registros.Item("ds_fx_dan_ele_eq_familia") = txtEQ_Ds_Familia.Text

                    idtw_Eq_Registros.Item("id_fx_dan_ele_eq_tipos") = txtEQ_Id_Tipo.Text
                    idtw_Eq_Registros.Item("ds_fx_dan_ele_eq_tipos") = txtEQ_Ds_Tipo.Text

                    idtw_Eq_Registros.Item("id_fx_dan_ele_eq_marcas") = txtEQ_Id_Marca.Text
                    idtw_Eq_Registros.Item("ds_fx_dan_ele_eq_marcas") = txtEQ_Ds_Marca.Text

                    idtw_Eq_Registros.Item("id_fx_dan_ele_eq_prazos") = txtEQ_Id_Prazo.Text
                    idtw_Eq_Registros.Item("ds_fx_dan_ele_eq_prazos") = txtEQ_Ds_Prazo.Text
                    idtw_Eq_Registros.Item("sg_fx_dan_ele_eq_prazos") = txtEQ_Sg_Prazo.Text

                    idtw_Eq_Registros.Item("prazo") = txtEQ_Prazo.Text

                    ' Model and serial number are optional; when left empty they are stored with a
                    ' fixed placeholder text.
                    idtw_Eq_Registros.Item("ds_eq_modelo") = IIf(txtEQ_Modelo.Text.Length > 0, txtEQ_Modelo.Text, "Não Informado/Não Sabe")
                    idtw_Eq_Registros.Item("ds_eq_numero_serie") = IIf(txtEQ_NumeroSerie.Text.Length > 0, txtEQ_NumeroSerie.Text, "Não Informado/Não Sabe")
                    idtw_Eq_Registros.Item("ds_eq_defeito") = txtEQ_Defeito.Text

                    ' AcceptChanges marks the new row as Unchanged, so the table holds no pending
                    ' changes.
                    idts_Eq_Dados.Tables(0).Rows.Add(idtw_Eq_Registros)
                    idts_Eq_Dados.AcceptChanges()

                End If

            Else

                MsgBox(strMensagem, vbExclamation, classPrincipal.pstrSistema)

            End If

        Catch ex As Exception
            MsgBox(ex.Message, vbExclamation, classPrincipal.pstrSistema)
        End Try
    End Sub

    ''' <summary>
    ''' Removes the current row of dgwEQ_Equipamentos. Selected rows are only used as a gate, and
    ''' the row removed is CurrentRow, not necessarily the selected one.
    ''' </summary>
    Private Sub btnEQ_Retira_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEQ_Retira.Click
        'Retirando equipamento
        With dgwEQ_Equipamentos
            If .Rows.Count > 0 Then
                If .SelectedRows.Count > 0 Then
                    .Rows.Remove(.Rows(.CurrentRow.Index))
                Else
                    MessageBox.Show("Para retirar um equipamento você deve seleciona-la primeiro!", classPrincipal.strTituloMensagem, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            Else
                MessageBox.Show("Não existe equipamentos a serem retirados!", classPrincipal.strTituloMensagem, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Returns True when no grid row has both the given equipment id and the given brand id, or
    ''' when such a row exists and the user confirms adding anyway.
    ''' </summary>
    Private Function VerificaExisteDataGridViewEquipamentosDefeituosos(ByVal alngIdEquipamento As Long, ByVal alngIdMarca As Long) As Boolean

        Dim strMensagem As String = ""
        Dim blnRetorno As Boolean = True

        With dgwEQ_Equipamentos

            ' On the first match, i is set to the last index so Next ends the loop, and only one
            ' prompt is shown.
            For i = 0 To .Rows.Count - 1
                ' The cell values are compared late-bound with the Long arguments. Because And is
                ' used, both comparisons are always evaluated.
                If .Item("id_fx_dan_ele_equipamentos", i).Value = alngIdEquipamento And .Item("id_fx_dan_ele_eq_marcas", i).Value = alngIdMarca Then
                    strMensagem = "Este equipamento já existe da lista!" & vbNewLine & "Deseja incluir mesmo assim?"
                    i = .Rows.Count - 1
                End If
            Next

        End With

        ' With no match the message stays empty, and the default True is returned without asking.
        If strMensagem.Trim.Length > 0 Then
            blnRetorno = MsgBox(strMensagem, vbYesNo, classPrincipal.pstrSistema) = MsgBoxResult.Yes
        End If


        Return blnRetorno

    End Function

    ''' <summary>
    ''' Copies the current row back into the text boxes and removes it from the grid, so editing
    ''' means changing the fields and including the row again. If it isn't included again, the row
    ''' stays removed.
    ''' </summary>
    Private Sub dgwEQ_Equipamentos_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgwEQ_Equipamentos.DoubleClick
        'Editando equipamentos
        With dgwEQ_Equipamentos
            If .Rows.Count > 0 Then
                ' With rows present but none selected, nothing happens and no message is shown.
                If .SelectedRows.Count > 0 Then

                    txtEQ_Id_Familia.Text = .Item("id_fx_dan_ele_eq_familia", .CurrentRow.Index).Value
                    txtEQ_Ds_Familia.Text = .Item("ds_fx_dan_ele_eq_familia", .CurrentRow.Index).Value

                    txtEQ_Id_Equipamento.Text = .Item("id_fx_dan_ele_equipamentos", .CurrentRow.Index).Value
                    txtEQ_Ds_Equipamento.Text = .Item("ds_fx_dan_ele_equipamentos", .CurrentRow.Index).Value

                    txtEQ_Id_Tipo.Text = .Item("id_fx_dan_ele_eq_tipos", .CurrentRow.Index).Value
                    txtEQ_Ds_Tipo.Text = .Item("ds_fx_dan_ele_eq_tipos", .CurrentRow.Index).Value

                    txtEQ_Id_Marca.Text = .Item("id_fx_dan_ele_eq_marcas", .CurrentRow.Index).Value
                    txtEQ_Ds_Marca.Text = .Item("ds_fx_dan_ele_eq_marcas", .CurrentRow.Index).Value

                    txtEQ_Id_Prazo.Text = .Item("id_fx_dan_ele_eq_prazos", .CurrentRow.Index).Value
                    txtEQ_Ds_Prazo.Text = .Item("ds_fx_dan_ele_eq_prazos", .CurrentRow.Index).Value
                    txtEQ_Sg_Prazo.Text = .Item("sg_fx_dan_ele_eq_prazos", .CurrentRow.Index).Value

                    txtEQ_Prazo.Text = .Item("prazo", .CurrentRow.Index).Value

                    txtEQ_Defeito.Text = .Item("ds_eq_defeito", .CurrentRow.Index).Value
                    txtEQ_Modelo.Text = .Item("ds_eq_modelo", .CurrentRow.Index).Value
                    txtEQ_NumeroSerie.Text = .Item("ds_eq_numero_serie", .CurrentRow.Index).Value

                    ' The row is removed after its values are copied. Because it is gone,
                    ' including the edited version again does not trigger the duplicate prompt
                    ' against itself.
                    .Rows.Remove(.Rows(.CurrentRow.Index))

                End If
            Else
                MessageBox.Show("Não existe equipamentos a serem editados!", classPrincipal.strTituloMensagem, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Loads only active brands, sorted by description. The alias makes the visible column read
    ''' "Marcas".
    ''' </summary>
    Private Sub CarregaMarcas()
        'rotina para carregar as marcas
        Dim strSQL As String = "SELECT `id`, `descricao` `Marcas` FROM `fx_dan_ele_eq_marcas` WHERE `ativo`= 1 ORDER BY `descricao` ASC"
        dgwMarcas.Columns.Clear()

        Try
            classMySQL.FillDataGrid(strSQL, dgwMarcas)
            ' Column 0 holds the brand id. It is hidden but still read by dgwMarcas_DoubleClick.
            dgwMarcas.Columns(0).Visible = False
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Looks for the next brand whose name contains the search text, starting at
    ''' iintPosicaoPesquisaMarcas, so repeated clicks step through successive matches.
    ''' </summary>
    Private Sub btnMarcas_Pesquisa_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMarcas_Pesquisa.Click
        'Rotina de busca da marca
        Dim lLimitePesquisa As Integer = dgwMarcas.Rows.Count - 1

        With dgwMarcas
            ' The search runs only when the grid has at least two rows.
            If .Rows.Count - 1 > 0 Then
                For X = iintPosicaoPesquisaMarcas To .Rows.Count - 1
                    ' CompareMethod.Text makes InStr case-insensitive on its own, so ToUpper does
                    ' not change the result.
                    If InStr(1, .Item(1, X).Value, txtMarcas_Pesquisa.Text.ToUpper, CompareMethod.Text) > 0 Then
                        .Rows(X).Selected = True
                        .CurrentCell = .Rows(X).Cells(1)

                        ' Setting X to the last index makes Next end the loop after this match.
                        ' The next search starts one row below it.
                        X = .Rows.Count - 1
                        iintPosicaoPesquisaMarcas = .CurrentCell.RowIndex + 1 'Variavel sendo alimentada mais um para a próxima vez dar um próximo item
                        lLimitePesquisa = iintPosicaoPesquisaMarcas
                        ' Example: with 5 rows, a match at row 4 gives a next start of 5, which is
                        ' past the last index 4, so it wraps to 0.
                        If iintPosicaoPesquisaMarcas > .Rows.Count - 1 Then iintPosicaoPesquisaMarcas = 0
                    End If
                    ' After a match the limit equals the start position and nothing changes. On a
                    ' row with no match the start is reset to 0, so when no later row matches, the
                    ' next click searches from the top.
                    If lLimitePesquisa <> iintPosicaoPesquisaMarcas Then iintPosicaoPesquisaMarcas = 0
                Next
            End If
        End With
    End Sub

    ''' <summary>
    ''' Selecting the whole text on focus lets a new search term replace the old one as it is typed.
    ''' </summary>
    Private Sub txtMarcas_Pesquisa_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMarcas_Pesquisa.GotFocus
        'Rotina de busca da marca
        sender.SelectAll()
    End Sub

    ''' <summary>
    ''' Any change to the term restarts the search from the first row.
    ''' </summary>
    Private Sub txtMarcas_Pesquisa_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMarcas_Pesquisa.TextChanged
        'Rotina de busca da marca
        iintPosicaoPesquisaMarcas = 0
    End Sub

    ''' <summary>
    ''' Reads the hidden id in column 0 of the current row and fills the brand fields from the
    ''' database.
    ''' </summary>
    Private Sub dgwMarcas_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgwMarcas.DoubleClick
        'Rotina de seleção da marca
        Dim strMarca As String = ""
        If sender.CurrentCell Is Nothing Then Exit Sub
        strMarca = sender.Item(0, sender.CurrentCell.RowIndex).Value

        ' The id string is passed to a Long parameter, so the IsNumeric guard keeps that
        ' conversion from failing.
        If IsNumeric(strMarca) Then
            PreencheDadosMarcas(strMarca)
        End If

    End Sub

    ''' <summary>
    ''' Queries one brand by id and copies its id and description into the brand text boxes. When
    ''' nothing is found, the boxes keep their previous values.
    ''' </summary>
    Private Sub PreencheDadosMarcas(ByVal alngId As Long)

        ' The id is a Long, so the concatenated SQL can only carry a number.
        Dim strSQL As String = "SELECT * FROM `fx_dan_ele_eq_marcas` WHERE `id` = " & alngId
        Dim rst As New ADODB.Recordset

        Try
            If classMySQL.Consultar(strSQL, rst, True, True) Then
                With rst
                    If .State = ADODB.ObjectStateEnum.adStateOpen Then
                        If .RecordCount > 0 Then
                            txtEQ_Id_Marca.Text = IIf(IsDBNull(.Fields("id").Value), 0, .Fields("id").Value)
                            ' A null description is shown as 0, the same default used for the id.
                            txtEQ_Ds_Marca.Text = IIf(IsDBNull(.Fields("descricao").Value), 0, .Fields("descricao").Value)
                        End If
                        .Close()
                    End If
                End With
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' The recordset is closed above only when it was open; here the reference is released
            ' whatever happened.
            rst = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Builds a new table for checklist items of type aintTipo, binds it to adgwChecagem, and fills
    ''' it with the active items, each starting unchecked.
    ''' </summary>
    Private Sub CarregaChecagem(ByRef adgwChecagem As DataGridView, aintTipo As Integer)
        'Carregando os itens de checagem da análise
        Dim dtbTabela As New DataTable
        Dim dtsDados As New DataSet
        Dim dtrRegistro As DataRow

        Dim strSQL As String = ""
        Dim rst As New ADODB.Recordset

        ' The DataSet was just created, so it has no tables and the grid is always prepared again
        ' on each call.
        If dtsDados.Tables.Count = 0 Then
            PreparaDataGridViewChecagem(dtsDados, dtbTabela, adgwChecagem)
        End If

        strSQL = "SELECT `id`, `descricao` FROM `fx_dan_ele_checagem` WHERE `ativo` = 1 AND `tipo`= " & aintTipo & " ORDER BY `id` ASC"
        Try

            If classMySQL.Consultar(strSQL, rst, True, True) Then
                With rst
                    If .State = ADODB.ObjectStateEnum.adStateOpen Then
                        If .RecordCount > 0 Then

                            ' The table is new, so clearing its rows here only guarantees the fill
                            ' starts empty.
                            dtrRegistro = dtsDados.Tables(0).NewRow
                            dtrRegistro.Table.Rows.Clear()

                            Do While Not .EOF
                                dtrRegistro = dtsDados.Tables(0).NewRow
                                dtrRegistro.Item("sim_nao") = False
                                ' A null id becomes 0 and a null description becomes an empty
                                ' string, so rows never hold DBNull.
                                dtrRegistro.Item("id") = IIf(IsDBNull(.Fields("id").Value), 0, .Fields("id").Value)
                                dtrRegistro.Item("descricao") = IIf(IsDBNull(.Fields("descricao").Value), "", .Fields("descricao").Value)
                                dtsDados.Tables(0).Rows.Add(dtrRegistro)
                                ' Each row is accepted as it is added, so the table holds no
                                ' pending changes. The checkbox state users set later is read from
                                ' the grid's bound table.
                                dtsDados.AcceptChanges()

                                .MoveNext()
                            Loop

                        End If
                        .Close()
                    End If

                End With
            End If

        Catch ex As Exception
            MsgBox(ex.Message, vbExclamation, classPrincipal.pstrSistema)
        Finally
            rst = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Same schema-and-binding pattern as the equipment grid, with three columns: a Boolean check,
    ''' the item id and its description.
    ''' </summary>
    Private Sub PreparaDataGridViewChecagem(ByRef adtsDados As DataSet, ByRef adtbTabela As DataTable, ByRef adgwChecagem As DataGridView)

        With adgwChecagem
            .DataSource = Nothing
            .Columns.Clear()
        End With

        'preparando a tabela
        With adtsDados
            .Tables.Clear()
            .Tables.Add(adtbTabela)
            If .Tables(0).Columns.Count > 0 Then .Tables(0).Columns.Clear()

            .Tables(0).Columns.Add("sim_nao", GetType(System.Boolean))
            .Tables(0).Columns.Add("id", GetType(System.Int32))
            .Tables(0).Columns.Add("descricao", GetType(System.String))

            adgwChecagem.DataSource = .Tables(0)

        End With

        With adgwChecagem
            ' Only the check column is editable. Freezing it keeps it in view when the grid is
            ' scrolled sideways.
            .Columns("sim_nao").HeaderText = ""
            .Columns("sim_nao").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("sim_nao").ReadOnly = False
            .Columns("sim_nao").Frozen = True


            .Columns("id").HeaderText = "Código"
            .Columns("id").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("id").ReadOnly = True
            .Columns("id").Visible = False

            .Columns("descricao").HeaderText = "Descrição"
            .Columns("descricao").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("descricao").ReadOnly = True


        End With
    End Sub

#End Region
End Class
