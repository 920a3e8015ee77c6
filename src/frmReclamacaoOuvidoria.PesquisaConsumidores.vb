' Builds a consumer search window at run time for the complaint form, and handles a few input
' events on that form. The search button's handler fills shared class-level fields (source table,
' column captions with a D/E code, SQL column lists, filter columns and sort order), creates fresh
' controls, lays them out, wires the class's event handlers and shows the window.
' LocalizarConsumidor loads one consumer by id into the id and name boxes. The remaining handlers
' enable or disable the "feito por" inputs and split or copy combo box selections into text boxes.
Imports Modulos

Partial Class frmReclamacaoOuvidoria
    Inherits System.Windows.Forms.Form

#Region " Designer - Pesquisar Consumidores "
#End Region
    ''''''''''''''''''''' GERAL '''''''''''''''''''''
    Private Sub btnLocalizaConsumidor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLocalizaConsumidor.Click

        '' Formulário designer
        ReDim Preserve iBotao(0)
        ' Two group boxes are needed: index 0 holds the criteria, index 1 holds the results grid;
        ' every slot of these arrays is replaced by a New control below, so each click builds a
        ' fresh set.
        ReDim Preserve iCaixaGrupo(1)
        ReDim Preserve iCaixaTexto(0)
        ' Without Preserve this array is cleared and resized to two labels, one for the record
        ' count and one for the search time.
        ReDim iBarraEstado_Rotulo(1)
        i3Tabela = "consumidor"
        i4CriterioOpcional = ""
        ' Row i of i6Colunas, element i of i7ColunasLista and element i of i8ColunasFiltro all
        ' describe the same column, 0 through 10. When adding or removing a column, change all
        ' three together and keep the indexes aligned.
        ReDim i6Colunas(10, 1)
        i6Colunas(0, 0) = "Código" : i6Colunas(0, 1) = "D"
        i6Colunas(1, 0) = "Nome" : i6Colunas(1, 1) = "E"
        i6Colunas(2, 0) = "CPF/CNPJ" : i6Colunas(2, 1) = "E"
        i6Colunas(3, 0) = "Matrícula" : i6Colunas(3, 1) = "D"
        i6Colunas(4, 0) = "Endereço" : i6Colunas(4, 1) = "E"
        i6Colunas(5, 0) = "Número" : i6Colunas(5, 1) = "D"
        i6Colunas(6, 0) = "CEP" : i6Colunas(6, 1) = "E"
        i6Colunas(7, 0) = "Bairro" : i6Colunas(7, 1) = "E"
        i6Colunas(8, 0) = "Distrito" : i6Colunas(8, 1) = "E"
        i6Colunas(9, 0) = "Município" : i6Colunas(9, 1) = "E"
        i6Colunas(10, 0) = "UF" : i6Colunas(10, 1) = "E"
        ReDim i7ColunasLista(10)
        ' Only the id column carries an explicit alias; the other list entries are bare quoted
        ' column names.
        i7ColunasLista(0) = "`id` AS `id`"
        i7ColunasLista(1) = "`nome`"
        i7ColunasLista(2) = "`cpf_cnpj`"
        i7ColunasLista(3) = "`matricula`"
        i7ColunasLista(4) = "`endereco`"
        i7ColunasLista(5) = "`numero`"
        i7ColunasLista(6) = "`cep`"
        i7ColunasLista(7) = "`bairro`"
        i7ColunasLista(8) = "`distrito`"
        i7ColunasLista(9) = "`municipio`"
        i7ColunasLista(10) = "`uf`"
        ReDim i8ColunasFiltro(10)
        i8ColunasFiltro(0) = "`id`"
        i8ColunasFiltro(1) = "`nome`"
        i8ColunasFiltro(2) = "`cpf_cnpj`"
        i8ColunasFiltro(3) = "`matricula`"
        i8ColunasFiltro(4) = "`endereco`"
        i8ColunasFiltro(5) = "`numero`"
        i8ColunasFiltro(6) = "`cep`"
        i8ColunasFiltro(7) = "`bairro`"
        i8ColunasFiltro(8) = "`distrito`"
        i8ColunasFiltro(9) = "`municipio`"
        i8ColunasFiltro(10) = "`uf`"
        i10GroupBy = ""
        ' Sorts by name, then by id, so two consumers with the same name always come out in a
        ' stable order.
        i5OrdemListagem = "`nome` ASC, `id` ASC"
        ' A brand new Form and new controls are created on every click rather than reusing an
        ' earlier window.
        Me.iFormulario = New System.Windows.Forms.Form
        Me.iBarraEstado = New System.Windows.Forms.StatusStrip
        Me.iGradeDados = New System.Windows.Forms.DataGridView
        Me.iGradeDados_EstiloCelulas = New System.Windows.Forms.DataGridViewCellStyle
        Me.iBotao(0) = New System.Windows.Forms.Button
        Me.iCaixaTexto(0) = New System.Windows.Forms.TextBox
        ' LBound and UBound give 0 and 1 here, so exactly two status labels are instantiated.
        For pos_iBarraEstado_Rotulo As Integer = LBound(Me.iBarraEstado_Rotulo) To UBound(Me.iBarraEstado_Rotulo)
            Me.iBarraEstado_Rotulo(pos_iBarraEstado_Rotulo) = New System.Windows.Forms.ToolStripStatusLabel
        Next
        For pos_iCaixaGrupo As Integer = LBound(Me.iCaixaGrupo) To UBound(Me.iCaixaGrupo)
            Me.iCaixaGrupo(pos_iCaixaGrupo) = New System.Windows.Forms.GroupBox
        Next
        '
        'txtCriterios
        '
        With Me.iCaixaTexto(0)
            ' Anchored on all four sides, so the text box stretches with its group box; the
            ' criteria group itself is anchored only to top, left and right.
            .Anchor = (((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right)
            .Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            .Location = New System.Drawing.Point(1, 22)
            .Name = "txtCriterios"
            .Size = New System.Drawing.Size(115, 23)
            .TabIndex = 0
            .Text = ""
        End With
        '
        'btnPesquisar
        '
        With Me.iBotao(0)
            .Anchor = System.Windows.Forms.AnchorStyles.Right
            .Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            .Location = New System.Drawing.Point(125, 44)
            .Name = "btnPesquisar"
            .Size = New System.Drawing.Size(75, 25)
            .TabIndex = 1
            .Text = "Pesquisar"
            .UseVisualStyleBackColor = True
        End With
        '
        'gbxCriterioPesquisa
        '
        With Me.iCaixaGrupo(0)
            .Anchor = ((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right)
            ' The button and text box become children of the criteria group box, so their Location
            ' values are relative to that box, not to the window.
            .Controls.Add(Me.iBotao(0))
            .Controls.Add(Me.iCaixaTexto(0))
            .Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            .Location = New System.Drawing.Point(12, 12)
            .Name = "gbxCriterioPesquisa"
            .Padding = New System.Windows.Forms.Padding(15, 3, 15, 7)
            .Size = New System.Drawing.Size(760, 55)
            .TabIndex = 0
            .TabStop = False
            .Text = "Critérios de Pesquisa"
        End With
        '
        'Aparencia_Grade_Estilo_Celula
        '
        With Me.iGradeDados_EstiloCelulas
            .BackColor = System.Drawing.SystemColors.Control
            .Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            .ForeColor = System.Drawing.SystemColors.WindowText
            .SelectionBackColor = System.Drawing.SystemColors.Highlight
            .SelectionForeColor = System.Drawing.SystemColors.HighlightText
        End With
        '
        'dgvResultadoPesquisa
        '
        With Me.iGradeDados
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToResizeRows = False
            ' This anchor, location and size are effectively replaced when the grid is docked with
            ' Fill inside the results group box below.
            .Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left)
            .AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
            .BackgroundColor = System.Drawing.SystemColors.Window
            .CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
            .ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
            ' The shared cell style is applied only to the column headers; rows get their font
            ' from RowTemplate instead.
            .ColumnHeadersDefaultCellStyle = Me.iGradeDados_EstiloCelulas
            .GridColor = System.Drawing.SystemColors.Window
            .Location = New System.Drawing.Point(15, 19)
            .Margin = New System.Windows.Forms.Padding(0)
            .MultiSelect = False
            .Name = "dgvResultadoPesquisa"
            .ReadOnly = True
            .RowHeadersVisible = False
            .RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            .RowTemplate.Height = 18
            .RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
            .SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
            .Size = New System.Drawing.Size(300, 300)
            .TabIndex = 0
        End With
        '
        'gbxResultadoPesquisa
        '
        With Me.iCaixaGrupo(1)
            .Anchor = ((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                                   Or System.Windows.Forms.AnchorStyles.Left) _
                                   Or System.Windows.Forms.AnchorStyles.Right))
            .Controls.Add(Me.iGradeDados)
            With Me.iGradeDados
                ' Dock Fill makes the grid occupy the group box's client area minus its 15, 3, 15,
                ' 7 padding, so it resizes together with the results box.
                .Dock = System.Windows.Forms.DockStyle.Fill
            End With
            .Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            .Location = New System.Drawing.Point(12, 73)
            .Name = "gbxResultadoPesquisa"
            .Padding = New System.Windows.Forms.Padding(15, 3, 15, 7)
            .Size = New System.Drawing.Size(760, 457)
            .TabIndex = 1
            .TabStop = False
            .Text = "Resultado da Pesquisa"
        End With
        '
        'ssplblQtdeRegistros
        '
        With Me.iBarraEstado_Rotulo(0)
            .Name = "ssplblQtdeRegistros"
            .Size = New System.Drawing.Size(384, 17)
            .Spring = True
            .Text = "0 registro(s) encontrado(s)."
        End With
        '
        'ssplblTempoPesquisa
        '
        With Me.iBarraEstado_Rotulo(1)
            .Name = "ssplblTempoPesquisa"
            .Size = New System.Drawing.Size(384, 17)
            .Spring = True
            .Text = "Tempo: 00:00:00:000"
        End With
        '
        'sspBarraEstado
        '
        With Me.iBarraEstado
            ' Label 0 starts as "0 registro(s) encontrado(s)." and label 1 as "Tempo:
            ' 00:00:00:000"; both have Spring set, so they split the strip width between them.
            .Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.iBarraEstado_Rotulo(0), Me.iBarraEstado_Rotulo(1)})
            .Location = New System.Drawing.Point(0, 540)
            .Name = "sspBarraEstado"
            .Size = New System.Drawing.Size(784, 22)
            .TabIndex = 2
            .Text = "Barra de Estado"
        End With
        '
        'iFormulario
        '
        With Me.iFormulario
            .AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
            .AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            .ClientSize = New System.Drawing.Size(784, 562)
            .Controls.Add(Me.iBarraEstado)
            .Controls.Add(Me.iCaixaGrupo(1))
            .Controls.Add(Me.iCaixaGrupo(0))
            .Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            ' KeyPreview lets the form's KeyDown and KeyUp handlers see keystrokes before the
            ' focused control does.
            .KeyPreview = True
            .Name = "frmPesquisaSimples_Consumidores"
            .StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
            .Text = "Pesquisar Consumidores"
            .MaximizeBox = False
            .MinimizeBox = False
            .BackColor = SystemColors.Control
            .ForeColor = SystemColors.WindowText
            .Size = New System.Drawing.Size(800, 600)
        End With
        ' Handlers are attached only after every control exists, because they are bound to the
        ' specific instances created above; handler names are used exactly as declared.
        AddHandler Me.iFormulario.Activated, AddressOf EventoPesquisaAtendimentoComerical_Formulario_Ativado
        AddHandler Me.iFormulario.FormClosed, AddressOf EventoPesquisaAtendimentoComerical_Formulario_Fechado
        AddHandler Me.iFormulario.KeyDown, AddressOf EventoPesquisaAtendimentoComerical_Formulario_TeclaPressionadaBaixo
        AddHandler Me.iFormulario.KeyUp, AddressOf EventoPesquisaAtendimentoComerical_Formulario_TeclaPressionadaCima
        AddHandler Me.iFormulario.Load, AddressOf EventoPesquisaAtendimentoComerical_Formulario_Carregando
        AddHandler Me.iCaixaTexto(0).KeyDown, AddressOf EventoPesquisaAtendimentoComerical_CaixaTexto_TeclaPressionadaBaixo
        AddHandler Me.iBotao(0).Click, AddressOf EventoPesquisaAtendimentoComerical_BotaoPesquisa
        AddHandler Me.iGradeDados.DoubleClick, AddressOf EventoPesquisaAtendimentoComercial_GradeDados_DuploClique
        AddHandler Me.iGradeDados.KeyDown, AddressOf EventoPesquisaAtendimentoComercial_GradeDados_TeclaPressionadaBaixo
        ' Show with Me as owner opens the window modelessly on top of the complaint form and
        ' returns at once, so this method ends before any search runs.
        Me.iFormulario.Show(Me)
    End Sub

    ''' <summary>
    ''' Loads one consumer by id into txtIdConsumidor and txtNomeConsumidor, after first passing
    ''' tclOSTextos to classPrincipal.LimparForm. For id 42 the SQL is "SELECT *   FROM `consumidor`
    ''' WHERE `id` = 42 ". Because the id is an Integer, only digits reach the query text.
    ''' </summary>
    Public Sub LocalizarConsumidor(ByVal pIdConsumidor As Integer)
        Dim rsConsumidor As ADODB.Recordset
        Dim strSQL As String = ""
        rsConsumidor = New ADODB.Recordset
        Call classPrincipal.LimparForm(tclOSTextos)
        strSQL = "SELECT * "
        strSQL &= "  FROM `consumidor` "
        strSQL = strSQL & " WHERE `id` = " & pIdConsumidor & " "
        ' When Consultar returns False nothing is shown or filled here and the recordset is simply
        ' released.
        If classMySQL.Consultar(strSQL, rsConsumidor, True, True) Then
            With rsConsumidor
                ' A count of zero means the id does not exist, so the user is warned and the boxes
                ' keep whatever state LimparForm left them in.
                If .RecordCount > 0 Then
                    txtIdConsumidor.Text = pIdConsumidor
                    ' IIf evaluates both branches, so the field is read twice; a DBNull name
                    ' becomes an empty string instead of raising a conversion error.
                    txtNomeConsumidor.Text = IIf(IsDBNull(.Fields("nome").Value), "", .Fields("nome").Value)
                Else
                    MsgBox("Consumidor não cadastrado!", MsgBoxStyle.Exclamation, classPrincipal.strTituloMensagem)
                End If
                ' The recordset is closed inside the success branch only, since it is opened only
                ' when the query succeeds.
                .Close()
            End With
        End If
        rsConsumidor = Nothing
    End Sub

    Private Sub cmbClassificacaoComercial_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbClassificacaoComercial.SelectedIndexChanged
        ' Splits a combo item of the form "code - description" at the first " - ". For "12 -
        ' Ligação nova", InStr returns 3, Left takes 2 characters giving "12", and Mid starts at
        ' 3+3=6 giving "Ligação nova". With no " - " in the item, InStr returns 0 and Left
        ' receives -1, which raises an exception.
        txtOSIdClassComercial.Text = Strings.Left(cmbClassificacaoComercial.SelectedItem.ToString(), InStr(cmbClassificacaoComercial.SelectedItem.ToString(), " - ") - 1).Trim
        txtOSDescricaoClassComercial.Text = Mid(cmbClassificacaoComercial.SelectedItem.ToString(), InStr(cmbClassificacaoComercial.SelectedItem.ToString(), " - ") + 3).Trim
    End Sub

    Private Sub rbtFeitoPorOutros_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtFeitoPorOutros.CheckedChanged
        ' sender is late-bound, so Checked is resolved at run time. CheckedChanged fires both when
        ' the button gains and when it loses its check, so the box is enabled only while this
        ' option is selected.
        txtFeitoPorOutros.Enabled = sender.Checked
    End Sub

    Private Sub rbtFeitoPorTelefone_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtFeitoPorTelefone.CheckedChanged
        txtFeitoPorTelefone.Enabled = sender.Checked
    End Sub

    Private Sub rbtFeitoPorEmail_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtFeitoPorEmail.CheckedChanged
        txtFeitoPorEmail.Enabled = sender.Checked
        ' The lower-case "checked" still works because late-bound member lookup in Visual Basic is
        ' case-insensitive; the date picker and subject box follow the e-mail option together with
        ' the address box.
        dtpFeitoPorEmail.Enabled = sender.checked
        txtFeitoPorEmailAssunto.Enabled = sender.checked
    End Sub

    Private Sub rbtFeitoPorPresencial_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtFeitoPorPresencial.CheckedChanged
        txtFeitoPorNome.Enabled = sender.Checked
    End Sub

    Private Sub cmbOrigem_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbOrigem.SelectedIndexChanged
        ' Each time the origin selection changes, txtFeitoPorOutros is overwritten with the value
        ' classPrincipal.GetValorComboBoxDDS returns for cmbOrigem with argument 1, replacing
        ' anything the user typed.
        txtFeitoPorOutros.Text = classPrincipal.GetValorComboBoxDDS(cmbOrigem, 1).ToString
    End Sub
End Class
