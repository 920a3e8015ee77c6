' Builds a grid of monthly management indicators for a chosen distributor and municipality, and
' drives their processing. Loading the form fills both combo boxes. The Process button rebuilds
' the grid with one row per column of the indger or indger_tom_sub table, read from the column
' catalog, and one editable column per month between the two date pickers. For each month it
' writes identifying values into the first five rows, calls that month's processing routines, and
' saves at the end. PreparaDataGridView must run before CarregaColunas, because the rows added
' there need every month column to exist.
Imports Modulos

Partial Public Class frmGeraIndicadoresGerenciais
    Inherits System.Windows.Forms.Form

    ' Eventos do formulário
    '------------------------------------------------------------------------------------
    Private Sub frmGeraIndicadoresGerenciais_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        '---------------------------
        ' Evento do fechamento do Form
        '---------------------------
        If Me.Owner IsNot Nothing Then
        Else
        End If
    End Sub

    ''' <summary>
    ''' Copies the owner's icon when an owner is set, then fills both combo boxes.
    ''' </summary>
    Private Sub frmGeraIndicadoresGerenciais_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Dim mlngItem As Long = 0
        If Me.Owner IsNot Nothing Then
            Me.Icon = Me.Owner.Icon
        Else
        End If

        ' The distributor combo lists the tdist table's COD_SIG_R and SIGLA columns, ordered by
        ' SIGLA ascending.
        Call classPrincipal.CarregaTabelaComboBox(Me.cmbTDist, "tdist", "COD_SIG_R", "SIGLA", "", "SIGLA", "ASC", Nothing, True)
        mlngItem = classPrincipal.GetSelectedIndexComboBoxDDS(Me.cmbTDist, classPrincipal.GetConfig("bdgd.codigo_distribuidora", 0, "", ""))
        ' The preselected distributor is the entry matching the configured
        ' "bdgd.codigo_distribuidora" value.
        Me.cmbTDist.SelectedIndex = classPrincipal.GetSelectedIndexComboBoxDDS(Me.cmbTDist, classPrincipal.GetConfig("bdgd.codigo_distribuidora", 0, "", ""))

        ' Municipalities come from the munic table of the FatWin database, and rows whose zona is
        ' null or empty are skipped.
        Call classPrincipal.CarregaTabelaComboBox(Me.cmbMunicipio, "munic", "zona", "nome", "zona IS NOT NULL AND zona <> ''", "nome", "ASC", classPrincipal.strBD_FatWin, True)

    End Sub

    ''' <summary>
    ''' Runs the whole generation on the UI thread. Controls are turned off with LigDes(False) and
    ''' turned back on with LigDes(True) only after saving. DoEvents after each status change lets
    ''' the label repaint during the long loop.
    ''' </summary>
    Private Sub tsbProcessar_Click(sender As System.Object, e As System.EventArgs) Handles tsbProcessar.Click
        Dim ldtmDataAux As System.DateTime

        If Me.Rbt_Tom_Sub.Checked = True Then
            ' This runs before CarregaColunas, so the catalog query below can find that table's
            ' columns.
            Call Create_Table_Indger_Tom_Sub()                '- Será criado, caso ela não exista
        End If
        Call LigDes(False)
        Me.txtStatus.Text = " Preparando a tabela, aguarde..."
        Application.DoEvents()

        ' The grid is rebuilt on every run, so its month columns come from the date range
        ' chosen now and contain every key the loop below writes to.
        Call PreparaDataGridView()
        ' The checked radio button chooses whose columns become the grid rows: indger for
        ' Rbt_Indger, otherwise indger_tom_sub.
        Call CarregaColunas(classPrincipal.mySqlDataBase, IIf(Me.Rbt_Indger.Checked = True, "indger", "indger_tom_sub"))
        Application.DoEvents()

        ' Example: an initial value on the 15th and a final value on the 10th two months later
        ' still yields three months, because the third month's first day falls on or before the
        ' final date.
        ldtmDataAux = New Date(Me.dtpDataInicial.Value.Year, Me.dtpDataInicial.Value.Month, 1)

        ' The month keys here must match those made in PreparaDataGridView, so all three loops
        ' start on the same day and step by DateAdd. Each starts on the first day of the initial
        ' month, so the final month of the range is always reached.
        Do While ldtmDataAux <= Me.dtpDataFinal.Value.Date
            ' Cells are addressed by month column name and row index, so rows 0 to 4 must already
            ' exist. They are the first five rows CarregaColunas added, in the order the catalog
            ' returned them. Row 0 gets the municipality's zona value in the Indger branch and
            ' yyyyMM text in the other branch. In both branches, rows 1 to 4 get the distributor
            ' code, IBGE code, month number and year.
            With Me.dgwTabelaColunas
                If Me.Rbt_Indger.Checked = True Then
                    .Item(Format(ldtmDataAux.Date, "MM/yyyy"), 0).Value = classPrincipal.GetValorComboBoxDDS(Me.cmbMunicipio, 0)
                    .Item(Format(ldtmDataAux.Date, "MM/yyyy"), 1).Value = classPrincipal.GetValorComboBoxDDS(Me.cmbTDist, 0)
                    .Item(Format(ldtmDataAux.Date, "MM/yyyy"), 2).Value = BuscaCodigoIbgeMunicipio(classPrincipal.GetValorComboBoxDDS(Me.cmbMunicipio, 0))
                    .Item(Format(ldtmDataAux.Date, "MM/yyyy"), 3).Value = ldtmDataAux.Date.Month
                    .Item(Format(ldtmDataAux.Date, "MM/yyyy"), 4).Value = ldtmDataAux.Date.Year
                Else
                    .Item(Format(ldtmDataAux.Date, "MM/yyyy"), 0).Value = Format(ldtmDataAux.Date, "yyyyMM")
                    .Item(Format(ldtmDataAux.Date, "MM/yyyy"), 1).Value = classPrincipal.GetValorComboBoxDDS(Me.cmbTDist, 0)
                    .Item(Format(ldtmDataAux.Date, "MM/yyyy"), 2).Value = BuscaCodigoIbgeMunicipio(classPrincipal.GetValorComboBoxDDS(Me.cmbMunicipio, 0))
                    .Item(Format(ldtmDataAux.Date, "MM/yyyy"), 3).Value = ldtmDataAux.Date.Month
                    .Item(Format(ldtmDataAux.Date, "MM/yyyy"), 4).Value = ldtmDataAux.Date.Year
                End If
            End With
            ' Indger mode runs four routines per month and Tom_Sub mode runs one, each receiving
            ' the same MM/yyyy key that names the grid column.
            If Me.Rbt_Indger.Checked = True Then

                Me.txtStatus.Text = " Processando faturamento " & Format(ldtmDataAux.Date, "MM/yyyy") & ", aguarde..."
                Application.DoEvents()
                Call ProcessaFaturamento(Format(ldtmDataAux.Date, "MM/yyyy"))

                Me.txtStatus.Text = " Processando atendimento " & Format(ldtmDataAux.Date, "MM/yyyy") & ", aguarde..."
                Application.DoEvents()
                Call ProcessaAtendimentos(Format(ldtmDataAux.Date, "MM/yyyy"))

                Me.txtStatus.Text = " Processando atendimento fatwin " & Format(ldtmDataAux.Date, "MM/yyyy") & ", aguarde..."
                Application.DoEvents()
                Call ProcessaAtendimentosFatwin(Format(ldtmDataAux.Date, "MM/yyyy"))

                Me.txtStatus.Text = " Processando acidentes " & Format(ldtmDataAux.Date, "MM/yyyy") & ", aguarde..."
                Application.DoEvents()
                Call ProcessaAcidentes(Format(ldtmDataAux.Date, "MM/yyyy"))

            Else

                Me.txtStatus.Text = " Processando reclamações " & Format(ldtmDataAux.Date, "MM/yyyy") & ", aguarde..."
                Application.DoEvents()
                Call Processa_Indger_Tom_Sub(Format(ldtmDataAux.Date, "MM/yyyy"))

            End If

            ldtmDataAux = DateAdd(DateInterval.Month, 1, ldtmDataAux)
        Loop
        Me.txtStatus.Text = " Finalizado"
        Application.DoEvents()
        ' Saving happens once, after every month has been processed, and before the controls are
        ' turned back on.
        Call Salvar_Indger()
        Call LigDes(True)
    End Sub

    ''' <summary>
    ''' Recreates dtbTabela inside dtsDados with three fixed columns plus one string column per
    ''' month named MM/yyyy, binds it to the grid and styles it. Unbinding and clearing the grid
    ''' columns first keeps columns from an earlier range from lingering.
    ''' </summary>
    Private Sub PreparaDataGridView()
        Dim ldtmDataAux As Date

        Me.dgwTabelaColunas.DataSource = Nothing
        Me.dgwTabelaColunas.Columns.Clear()

        With Me.dtsDados
            .Tables.Clear()
            .Tables.Add(Me.dtbTabela)
            ' Dropping columns from an earlier run makes the month columns always match the
            ' current date range.
            If .Tables(0).Columns.Count > 0 Then
                .Tables(0).Columns.Clear()
            End If
            .Tables(0).Columns.Add("Descricao", GetType(System.String))
            .Tables(0).Columns.Add("Posicao", GetType(System.Int32))
            .Tables(0).Columns.Add("Nome", GetType(System.String))

            ldtmDataAux = New Date(Me.dtpDataInicial.Value.Year, Me.dtpDataInicial.Value.Month, 1)
            Do While ldtmDataAux <= Me.dtpDataFinal.Value.Date
                .Tables(0).Columns.Add(Format(ldtmDataAux.Date, "MM/yyyy"), GetType(System.String))
                ldtmDataAux = DateAdd(DateInterval.Month, 1, ldtmDataAux)
            Loop

            ' The styling below looks columns up by the table's column names, so it must follow
            ' this binding.
            Me.dgwTabelaColunas.DataSource = .Tables(0)
        End With

        With Me.dgwTabelaColunas
            .Columns("Descricao").HeaderText = "Descrição"
            .Columns("Descricao").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("Descricao").ReadOnly = True
            .Columns("Descricao").Width = 500

            .Columns("Posicao").HeaderText = "#"
            .Columns("Posicao").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("Posicao").ReadOnly = True
            .Columns("Posicao").Width = 30
            .Columns("Posicao").Resizable = DataGridViewTriState.NotSet
            .Columns("Posicao").Frozen = False

            .Columns("Nome").HeaderText = "Nome"
            .Columns("Nome").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("Nome").ReadOnly = True
            .Columns("Nome").Width = 80
            .Columns("Nome").Resizable = DataGridViewTriState.NotSet

            ldtmDataAux = New Date(Me.dtpDataInicial.Value.Year, Me.dtpDataInicial.Value.Month, 1)
            Do While ldtmDataAux <= Me.dtpDataFinal.Value.Date
                .Columns(Format(ldtmDataAux.Date, "MM/yyyy")).HeaderText = Format(ldtmDataAux.Date, "MM/yyyy")
                .Columns(Format(ldtmDataAux.Date, "MM/yyyy")).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                ' Only month cells are editable; description, position and name stay read-only.
                .Columns(Format(ldtmDataAux.Date, "MM/yyyy")).ReadOnly = False
                ldtmDataAux = DateAdd(DateInterval.Month, 1, ldtmDataAux)
            Loop
        End With
    End Sub

    ''' <summary>
    ''' Adds one grid row per column of table Sql_Descricao_Tabela in schema Sql_DB_Esquema, holding
    ''' its comment, ordinal position and name. The query has no ORDER BY, so row order is whatever
    ''' the server returns. When the query fails or finds nothing, the table's rows are left
    ''' untouched.
    ''' </summary>
    Private Sub CarregaColunas(Sql_DB_Esquema As String,
                               Sql_Descricao_Tabela As String)
        Dim rs1 As ADODB.Recordset
        Dim Sql_Aux As String
        Dim strNomeColuna As String
        Dim strComentario As String
        Dim dblPosicao As Double = 0
        Dim ldtmDataAux As Date

        Sql_Aux = ""
        strComentario = ""
        strNomeColuna = ""

        rs1 = New ADODB.Recordset

        Sql_Aux = Sql_Aux & "SELECT `ORDINAL_POSITION`, `COLUMN_NAME`, `COLUMN_COMMENT` "
        Sql_Aux = Sql_Aux & "  FROM " & mySqlDataBaseEsquema & ".`COLUMNS` "
        ' Backslashes and single quotes are doubled so each name stays inside its quoted literal;
        ' for example, O'x is written as 'O''x'.
        Sql_Aux = Sql_Aux & " WHERE `TABLE_SCHEMA` = '" & Replace(Replace(Sql_DB_Esquema, "\", "\\"), "'", "''") & "' "
        Sql_Aux = Sql_Aux & "   AND `TABLE_NAME` = '" & Replace(Replace(Sql_Descricao_Tabela, "\", "\\"), "'", "''") & "' "

        If classMySQL.Consultar(Sql_Aux, rs1, True, True) = True Then
            With rs1
                If .State = ADODB.ObjectStateEnum.adStateOpen Then
                    If .RecordCount > 0 Then
                        ' Earlier rows are cleared through a fresh row's Table before any catalog
                        ' row is added, so rows from a previous run never mix with the new ones.
                        dtwRegistros = dtsDados.Tables(0).NewRow
                        dtwRegistros.Table.Rows.Clear()
                        Do While Not .EOF
                            strNomeColuna = IIf(IsDBNull(.Fields("COLUMN_NAME").Value) = True, "", .Fields("COLUMN_NAME").Value).ToString.Replace("_", " ")

                            dtwRegistros = dtsDados.Tables(0).NewRow()
                            dtwRegistros.Item("Descricao") = IIf(IsDBNull(.Fields("COLUMN_COMMENT").Value) = True, "", .Fields("COLUMN_COMMENT").Value)
                            dtwRegistros.Item("Posicao") = IIf(IsDBNull(.Fields("ORDINAL_POSITION").Value) = True, 0, .Fields("ORDINAL_POSITION").Value)
                            dtwRegistros.Item("Nome") = IIf(IsDBNull(.Fields("COLUMN_NAME").Value) = True, "", .Fields("COLUMN_NAME").Value)
                            ldtmDataAux = New Date(Me.dtpDataInicial.Value.Year, Me.dtpDataInicial.Value.Month, 1)
                            Do While ldtmDataAux <= Me.dtpDataFinal.Value.Date
                                ' Assigning by month name needs PreparaDataGridView to have
                                ' created the columns for this same date range. Every month cell
                                ' starts as "0".
                                dtwRegistros.Item(Format(ldtmDataAux.Date, "MM/yyyy")) = "0"
                                ldtmDataAux = DateAdd(DateInterval.Month, 1, ldtmDataAux)
                            Loop
                            dtsDados.Tables(0).Rows.Add(dtwRegistros)
                            ' AcceptChanges after each add leaves every new row in the Unchanged
                            ' state.
                            dtsDados.AcceptChanges()
                            .MoveNext()
                        Loop
                    End If

                    .Close()
                End If

            End With
        End If
        rs1 = Nothing
    End Sub

    ''' <summary>
    ''' Returns the ibge value of the munic row whose zona equals alngId padded to three digits: 7
    ''' is looked up as "007", while 123 and 1234 keep their own digits. With several matches the
    ''' first row is used. The result is 0 when the query fails, no row matches, or ibge is null.
    ''' </summary>
    Private Function BuscaCodigoIbgeMunicipio(alngId As Long) As Long
        Dim rs1 As ADODB.Recordset
        Dim strSQL As String

        BuscaCodigoIbgeMunicipio = 0

        strSQL = ""

        rs1 = New ADODB.Recordset

        strSQL = "SELECT * FROM " & classPrincipal.strBD_FatWin & ".`munic`" & " WHERE `zona` = '" & Format(alngId, "000") & "' "

        If classMySQL.Consultar(strSQL, rs1, True, True) = True Then
            With rs1
                If .State = ADODB.ObjectStateEnum.adStateOpen Then
                    If .RecordCount > 0 Then
                        BuscaCodigoIbgeMunicipio = IIf(IsDBNull(.Fields("ibge").Value) = True, 0, .Fields("ibge").Value)
                    End If
                    .Close()
                End If
            End With
        End If
    End Function

End Class
