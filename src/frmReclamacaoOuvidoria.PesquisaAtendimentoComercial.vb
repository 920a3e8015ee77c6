Partial Public Class frmReclamacaoOuvidoria
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds a search window at runtime on each click and stores its controls and query parts in
    ''' the class's i-prefixed fields. It then wires the handlers below and shows the window with
    ''' this form as owner. The rest of this file reads whatever these fields hold, so a second
    ''' click replaces the references with the new window's controls.
    ''' </summary>
    Private Sub btnLocalizaProtocoloOs_Click(sender As System.Object, e As System.EventArgs) Handles btnLocalizaProtocoloOs.Click


        ' Sizes the control arrays to one button, two group boxes, one text box and two status
        ' labels, which are exactly the slots filled below.
        ReDim Preserve iBotao(0)
        ReDim Preserve iCaixaGrupo(1)
        ReDim Preserve iCaixaTexto(0)
        ReDim iBarraEstado_Rotulo(1)

        ' Table and query parts read by PesquisaAtendimentoComercial_Pesquisar. Empty strings mean
        ' no extra WHERE condition, no GROUP BY and no ORDER BY.
        i3Tabela = "os"
        i4CriterioOpcional = ""
        ' Thirteen rows of header text and alignment code. AjustarColunas maps "C" to centered,
        ' "D" to right-aligned and any other code, such as "E", to left-aligned. Row n labels the
        ' nth grid column, so it must line up with the nth entry of i7ColunasLista.
        i6Colunas = New String(12, 1) {}
        i6Colunas(0, 0) = "Sequência OS" : i6Colunas(0, 1) = "D"
        i6Colunas(1, 0) = "Protocolo" : i6Colunas(1, 1) = "D"
        i6Colunas(2, 0) = "S" : i6Colunas(2, 1) = "C"
        i6Colunas(3, 0) = "Cláss.Com." : i6Colunas(3, 1) = "E"
        i6Colunas(4, 0) = "Descr. Cláss. Comercial" : i6Colunas(4, 1) = "E"
        i6Colunas(5, 0) = "Situação" : i6Colunas(5, 1) = "C"
        i6Colunas(6, 0) = "Evento" : i6Colunas(6, 1) = "C"
        i6Colunas(7, 0) = "Solicitação" : i6Colunas(7, 1) = "C"
        i6Colunas(8, 0) = "Conclusão" : i6Colunas(8, 1) = "C"
        i6Colunas(9, 0) = "Cancelado" : i6Colunas(9, 1) = "C"
        i6Colunas(10, 0) = "Reprovado" : i6Colunas(10, 1) = "C"
        i6Colunas(11, 0) = "Nome" : i6Colunas(11, 1) = "E"
        i6Colunas(12, 0) = "Solicitante" : i6Colunas(12, 1) = "E"
        ' Selected columns, in display order. The first one, sequencia_os, becomes cell 0, which
        ' the double-click and Enter handlers convert to UInt64.
        i7ColunasLista = {"`sequencia_os` AS `sequencia_os`", "`id`", "`id_sub`", "`id_class_comercial`", "`descr_class_comercial`", _
                          "`status`", "`status_sub`", "`data`", "`data_conclusao`", "`data_cancelamento`", "`data_reprovacao`", _
                          "`nome`", "`solicitante`"}
        ' Each search term is matched with LIKE against every one of these columns.
        i8ColunasFiltro = {"`sequencia_os`", "`id`", "`id_sub`", "`id_class_comercial`", "`descr_class_comercial`", _
                           "`status`", "`status_sub`", "`data`", "`data_conclusao`", "`data_cancelamento`", "`data_reprovacao`", _
                           "`nome`", "`solicitante`"}
        i10GroupBy = ""
        i5OrdemListagem = ""
        ' Fresh instances on each click, so the handlers attached below belong to this window
        ' only.
        iFormulario = New Form
        iBarraEstado = New StatusStrip
        iGradeDados = New DataGridView
        iGradeDados_EstiloCelulas = New DataGridViewCellStyle
        iBotao(0) = New Button
        iCaixaTexto(0) = New TextBox

        For i As Integer = LBound(iBarraEstado_Rotulo) To UBound(iBarraEstado_Rotulo)
            iBarraEstado_Rotulo(i) = New ToolStripStatusLabel
        Next
        For i As Integer = LBound(iCaixaGrupo) To UBound(iCaixaGrupo)
            iCaixaGrupo(i) = New GroupBox
        Next

        With iCaixaTexto(0)
            .Anchor = (((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right)
            .Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            .Location = New System.Drawing.Point(1, 22)
            .Name = "txtCriterios"
            .Size = New System.Drawing.Size(115, 23)
            .TabIndex = 0
            .Text = ""
        End With
        With iBotao(0)
            .Anchor = System.Windows.Forms.AnchorStyles.Right
            .Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            .Location = New System.Drawing.Point(125, 44)
            .Name = "btnPesquisar"
            .Size = New System.Drawing.Size(75, 25)
            .TabIndex = 1
            .Text = "Pesquisar"
            .UseVisualStyleBackColor = True
        End With
        With iCaixaGrupo(0)
            .Anchor = ((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right)
            .Controls.Add(iBotao(0))
            .Controls.Add(iCaixaTexto(0))
            .Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            .Location = New System.Drawing.Point(12, 12)
            .Name = "gbxCriterioPesquisa"
            .Padding = New System.Windows.Forms.Padding(15, 3, 15, 7)
            .Size = New System.Drawing.Size(760, 55)
            .TabIndex = 0
            .TabStop = False
            .Text = "Critérios de Pesquisa"
        End With
        With iGradeDados_EstiloCelulas
            .BackColor = System.Drawing.SystemColors.Control
            .Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            .ForeColor = System.Drawing.SystemColors.WindowText
            .SelectionBackColor = System.Drawing.SystemColors.Highlight
            .SelectionForeColor = System.Drawing.SystemColors.HighlightText
        End With
        ' With MultiSelect off and whole-row selection, SelectedRows holds at most one row, which
        ' the double-click and Enter handlers rely on.
        With iGradeDados
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToResizeRows = False
            .Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left
            .AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
            .BackgroundColor = System.Drawing.SystemColors.Window
            .CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
            .ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
            .ColumnHeadersDefaultCellStyle = iGradeDados_EstiloCelulas
            .GridColor = System.Drawing.SystemColors.Window
            .Location = New System.Drawing.Point(5, 19)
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
        With iCaixaGrupo(1)
            .Anchor = (((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right)
            .Controls.Add(iGradeDados)
            With iGradeDados
                ' Docking fills the group box, so the Location and Size set above no longer decide
                ' the grid's bounds.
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
        ' Label 0 shows the row count and label 1 the search time; the search code rewrites both.
        With iBarraEstado_Rotulo(0)
            .Name = "ssplblQtdeRegistros"
            .Size = New System.Drawing.Size(384, 17)
            .Spring = True
            .Text = "0 registro(s) encontrado(s)."
        End With
        With iBarraEstado_Rotulo(1)
            .Name = "ssplblTempoPesquisa"
            .Size = New System.Drawing.Size(384, 17)
            .Spring = True
            .Text = "Tempo: 00:00:00:000"
        End With
        With iBarraEstado
            .Items.AddRange(New System.Windows.Forms.ToolStripItem() {iBarraEstado_Rotulo(0), iBarraEstado_Rotulo(1)})
            .Location = New System.Drawing.Point(0, 540)
            .Name = "sspBarraEstado"
            .Size = New System.Drawing.Size(784, 22)
            .TabIndex = 2
            .Text = "Barra de Estado"
        End With
        With iFormulario
            .AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
            .AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            .ClientSize = New System.Drawing.Size(784, 562)
            .Controls.Add(iBarraEstado)
            .Controls.Add(iCaixaGrupo(1))
            .Controls.Add(iCaixaGrupo(0))
            .Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            ' KeyPreview lets the form's KeyDown and KeyUp handlers see Escape before the focused
            ' control does.
            .KeyPreview = True
            ' The double-click and Enter handlers choose what to open by comparing against this
            ' exact name, so renaming it stops them from opening anything.
            .Name = "frmPesquisaSimples_AtendimentosComerciais"
            .StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
            .Text = "Pesquisar Atendimentos Comerciais"
            .MaximizeBox = False
            .MinimizeBox = False
            .BackColor = System.Drawing.SystemColors.Control
            .ForeColor = System.Drawing.SystemColors.WindowText
            .Size = New System.Drawing.Size(800, 600)
        End With

        AddHandler iFormulario.Activated, AddressOf EventoPesquisaAtendimentoComerical_Formulario_Ativado
        AddHandler iFormulario.FormClosed, AddressOf EventoPesquisaAtendimentoComerical_Formulario_Fechado
        AddHandler iFormulario.KeyDown, AddressOf EventoPesquisaAtendimentoComerical_Formulario_TeclaPressionadaBaixo
        AddHandler iFormulario.KeyUp, AddressOf EventoPesquisaAtendimentoComerical_Formulario_TeclaPressionadaCima
        AddHandler iFormulario.Load, AddressOf EventoPesquisaAtendimentoComerical_Formulario_Carregando

        ' Enter, Down and Escape in the search box are handled here.
        AddHandler iCaixaTexto(0).KeyDown, AddressOf EventoPesquisaAtendimentoComerical_CaixaTexto_TeclaPressionadaBaixo

        AddHandler iBotao(0).Click, AddressOf EventoPesquisaAtendimentoComerical_BotaoPesquisa

        AddHandler iGradeDados.DoubleClick, AddressOf EventoPesquisaAtendimentoComercial_GradeDados_DuploClique
        AddHandler iGradeDados.KeyDown, AddressOf EventoPesquisaAtendimentoComercial_GradeDados_TeclaPressionadaBaixo

        ' Showing with an owner sets Owner, which the Load and FormClosed handlers dereference.
        ' The window is modeless, but Load disables the owner.
        iFormulario.Show(Me)

    End Sub

    ''' <summary>
    ''' Escapes the typed text and splits it into space-separated terms. It then builds a SELECT in
    ''' which every term must appear in at least one filter column, fills the grid and reports the
    ''' elapsed time in the status bar.
    ''' </summary>
    Private Sub PesquisaAtendimentoComercial_Pesquisar(ByVal pCriterios As String, ByRef pDataGridView As DataGridView)

        Dim xInicio As Date = GetDataHoraMySQL()

        Dim xSQL As String = "", xTermos() As String, xTimeInicio As Date, xTimeTermino As Date
        Dim xTermo As String, xColuna As String
        ' The wait form is owned by the search window and is closed once the grid is filled and
        ' its columns adjusted.
        Dim xfAguarde As New frmAguarde

        xfAguarde.Show(iFormulario)

        ' SUBSTITUIR CARACTERES ESPECIAIS 
        pCriterios = Replace(pCriterios, "\", "\\")
        ' Backslashes are doubled before quotes, so the added escapes are not doubled again. Each
        ' quote becomes two quotes inside the literal.
        pCriterios = Replace(pCriterios, "'", "''")

        ' OBTER TERMOS DE PESQUISA 
        xTermos = Split(pCriterios, " ")

        ' Timing starts after escaping, so it measures building and running the query, read from
        ' the database server's clock.
        xTimeInicio = GetDataHoraMySQL()

        ' MONTAR CONSULTA DE PESQUISA 
        xSQL = "SELECT " : For Each xColuna In i7ColunasLista : xSQL += xColuna & ", " : Next : xSQL = Microsoft.VisualBasic.Left(xSQL, xSQL.Length - 2) & " "
        ' Example for "ab 12": WHERE (`sequencia_os` LIKE('%ab%') OR ... OR `solicitante`
        ' LIKE('%ab%')) AND (`sequencia_os` LIKE('%12%') OR ... ).
        xSQL += "FROM " & i3Tabela & " "
        xSQL += "WHERE "
        ' The optional fixed condition is ANDed in front of the term groups.
        If i4CriterioOpcional <> "" Then xSQL += i4CriterioOpcional & " AND "
        ' Split always yields at least one term. Empty text, or two spaces in a row, gives an
        ' empty term whose LIKE('%%') matches any row where one of the filter columns is not null.
        For Each xTermo In xTermos
            xSQL = xSQL & "("
            For Each xColuna In i8ColunasFiltro
                xSQL = xSQL & xColuna & " LIKE('%" & xTermo & "%') OR "
            Next
            ' Cuts the trailing " OR " (four characters) and closes the group; the final "AND " is
            ' cut after the loop.
            xSQL = Microsoft.VisualBasic.Left(xSQL, xSQL.Length - 4) & ") AND "
        Next
        xSQL = Microsoft.VisualBasic.Left(xSQL, xSQL.Length - 4) & " "
        If i10GroupBy <> "" Then xSQL += "GROUP BY " & i10GroupBy & " "
        If i5OrdemListagem <> "" Then xSQL += "ORDER BY " & i5OrdemListagem & " "

        ' Because the columns are cleared first, AjustarColunas recreates the thirteen header
        ' columns if the grid has none after the fill.
        pDataGridView.Columns.Clear()

        ' Executar pesquisa no banco de dados 
        FillDataGrid(xSQL, pDataGridView)
        ' Relabels and aligns the columns by index and updates the record count label.
        Call PesquisaAtendimentoComercial_AjustarColunas()

        xTimeTermino = GetDataHoraMySQL()
        Dim xDuracao As TimeSpan = New TimeSpan(xTimeTermino.Ticks - xTimeInicio.Ticks)
        ' Hours come from TotalHours, so a duration over a day does not wrap. Example: 62.5
        ' seconds shows "Tempo: 00:01:02:500".
        iBarraEstado_Rotulo(1).Text = "Tempo: " & String.Format("{0:00}:{1:00}:{2:00}:{3:000}", Math.Floor(xDuracao.TotalHours), xDuracao.Minutes, xDuracao.Seconds, xDuracao.Milliseconds)

        xfAguarde.Close()

        ' Focus moves to the grid only when there is a row to pick.
        If pDataGridView.RowCount > 0 Then
            pDataGridView.Select()
        End If

    End Sub

    ''' <summary>
    ''' Applies i6Colunas to the grid by position, creating the columns first when the grid has
    ''' none, and then writes the row count to status label 0.
    ''' </summary>
    Private Sub PesquisaAtendimentoComercial_AjustarColunas()

        Dim xColuna As Integer = 0

        Try
            If iGradeDados.Columns.Count = 0 Then
                ' i6Colunas has 26 elements, so Length / 2 - 1 gives 12 and the loop covers rows 0
                ' to 12.
                For xColuna = 0 To CInt(i6Colunas.Length / 2 - 1)
                    iGradeDados.Columns.Add(i6Colunas(xColuna, 0), i6Colunas(xColuna, 0))
                Next
            End If

            ' If the grid has fewer columns than i6Colunas has rows, Item throws. The empty Catch
            ' then ends the loop, the later columns keep their settings, and the count label is
            ' still updated.
            For xColuna = 0 To CInt(i6Colunas.Length / 2 - 1)
                iGradeDados.Columns.Item(xColuna).HeaderText = i6Colunas(xColuna, 0)

                ' Per-column alignment: "C" gives TopCenter, "D" gives TopRight and any other code
                ' gives TopLeft.
                iGradeDados.Columns.Item(xColuna).DefaultCellStyle.Alignment = _
                    IIf(i6Colunas(xColuna, 1) = "C", DataGridViewContentAlignment.TopCenter, _
                        IIf(i6Colunas(xColuna, 1) = "D", DataGridViewContentAlignment.TopRight, DataGridViewContentAlignment.TopLeft))
            Next
        Catch xException As Exception
        End Try

        ' Atualizar label de estado 
        iBarraEstado_Rotulo(0).Text = iGradeDados.RowCount & " registro(s) encontrado(s)."

    End Sub

    '***** PESQUISA DE ATENDIMENTOS COMERCIAIS ************************************************ 

    Private Sub EventoPesquisaAtendimentoComerical_Formulario_Ativado(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Each time the window is activated, focus returns to the search box.
        iCaixaTexto(0).Select()

    End Sub

    Private Sub EventoPesquisaAtendimentoComerical_Formulario_Fechado(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)

        ' Re-enables the owner that the Load handler disabled, then disposes the window so its
        ' controls are released.
        If Not iFormulario.Owner Is Nothing Then iFormulario.Owner.Enabled = True
        iFormulario.Owner.BringToFront()
        iFormulario.Dispose()

    End Sub

    Private Sub EventoPesquisaAtendimentoComerical_Formulario_TeclaPressionadaBaixo(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        ' Only Escape is handled. Its press is swallowed here, and the window closes on the
        ' matching KeyUp below.
        Select Case e.KeyCode
            Case Keys.Escape : e.SuppressKeyPress = True
        End Select

    End Sub

    Private Sub EventoPesquisaAtendimentoComerical_Formulario_TeclaPressionadaCima(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        Select Case e.KeyCode
            Case Keys.Escape : e.SuppressKeyPress = True : iFormulario.Close()
        End Select

    End Sub

    Private Sub EventoPesquisaAtendimentoComerical_Formulario_Carregando(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Owner must already be set, which Show(Me) in the click handler ensures.
        iFormulario.Icon = iFormulario.Owner.Icon
        ' The owner stays disabled until the FormClosed handler re-enables it.
        iFormulario.Owner.Enabled = False 'bloqueio da janela mater 
        ' Runs before any search, so the empty grid already shows its thirteen headers and the
        ' count label reads zero.
        PesquisaAtendimentoComercial_AjustarColunas()

    End Sub

    Private Sub EventoPesquisaAtendimentoComerical_BotaoPesquisa(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Runs the same search as pressing Enter in the text box.
        PesquisaAtendimentoComercial_Pesquisar(iCaixaTexto(0).Text, iGradeDados)

    End Sub

    Private Sub EventoPesquisaAtendimentoComerical_CaixaTexto_TeclaPressionadaBaixo(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        Select Case e.KeyCode
            ' Enter searches, and suppressing the key keeps the text box from receiving it.
            Case Keys.Enter : e.SuppressKeyPress = True : PesquisaAtendimentoComercial_Pesquisar(iCaixaTexto(0).Text, iGradeDados)
            ' Down moves focus into the results only when there are rows.
            Case Keys.Down : e.SuppressKeyPress = False : With iGradeDados : If .RowCount > 0 Then : .Select() : .Focus() : End If : End With
            Case Keys.Escape : e.SuppressKeyPress = True : iFormulario.Close()
        End Select

    End Sub

    '***** GRADE DE DADOS ********************************************************************* 

    Private Sub EventoPesquisaAtendimentoComercial_GradeDados_DuploClique(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Opens the record of the selected row when exactly one row is selected, and closes the
        ' window in either case.
        With iGradeDados
            If .SelectedRows.Count = 1 Then
                If iFormulario.Name = "frmPesquisaSimples_AtendimentosComerciais" Then
                    ' Cell 0 holds sequencia_os, passed on as UInt64.
                    LocalizarAtendimentoComercial(Convert.ToUInt64(.SelectedRows(0).Cells(0).Value))
                ElseIf iFormulario.Name = "frmPesquisaSimples_Consumidores" Then
                    LocalizarConsumidor(Convert.ToUInt64(.SelectedRows(0).Cells(0).Value))
                End If
            End If
            iFormulario.Close()
        End With

    End Sub

    ''' <summary>
    ''' Keeps typing working while the grid has focus: printable keys go to the search box, and
    ''' Enter acts like a double-click.
    ''' </summary>
    Private Sub EventoPesquisaAtendimentoComercial_GradeDados_TeclaPressionadaBaixo(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        With iCaixaTexto(0)
            Select Case e.KeyCode
                ' Keys.A to Keys.Z and Keys.D0 to Keys.D9 share their codes with the characters
                ' 'A' to 'Z' and '0' to '9', so Chr gives the character. LCase lowercases letters
                ' whatever the Shift state; for example, Keys.B (code 66) appends "b".
                Case Keys.A To Keys.Z, Keys.D0 To Keys.D9
                    ' Select moves focus to the text box, so the following keys go there directly;
                    ' the caret is then placed after the last character.
                    .Select()
                    .Text += LCase(Chr(e.KeyCode))
                    If .Text <> "" Then .SelectionStart = .Text.Length
                ' Numeric keypad codes are not the digit characters, so each key is mapped to its
                ' digit explicitly.
                Case Keys.NumPad0 To Keys.NumPad9
                    .Select()
                    Select Case e.KeyCode
                        Case Keys.NumPad0 : .Text += "0"
                        Case Keys.NumPad1 : .Text += "1"
                        Case Keys.NumPad2 : .Text += "2"
                        Case Keys.NumPad3 : .Text += "3"
                        Case Keys.NumPad4 : .Text += "4"
                        Case Keys.NumPad5 : .Text += "5"
                        Case Keys.NumPad6 : .Text += "6"
                        Case Keys.NumPad7 : .Text += "7"
                        Case Keys.NumPad8 : .Text += "8"
                        Case Keys.NumPad9 : .Text += "9"
                    End Select
                    If .Text <> "" Then .SelectionStart = .Text.Length
                Case Keys.Space
                    .Select()
                    .Text += " "
                    If .Text <> "" Then .SelectionStart = .Text.Length
                ' Backspace removes the last character; on empty text it only moves focus.
                Case Keys.Back
                    .Select()
                    If .Text <> "" Then
                        .Text = Microsoft.VisualBasic.Left(.Text, .Text.Length - 1)
                        .SelectionStart = .Text.Length
                    End If
                Case Keys.Enter
                    With iGradeDados
                        If .SelectedRows.Count = 1 Then
                            If iFormulario.Name = "frmPesquisaSimples_AtendimentosComerciais" Then
                                LocalizarAtendimentoComercial(Convert.ToUInt64(.SelectedRows(0).Cells(0).Value))
                            ElseIf iFormulario.Name = "frmPesquisaSimples_Consumidores" Then
                                LocalizarConsumidor(Convert.ToUInt64(.SelectedRows(0).Cells(0).Value))
                            End If
                        End If
                    End With
                    ' The window closes even when no row was selected.
                    e.SuppressKeyPress = True : iFormulario.Close()
                ' Escape is only suppressed here; the form's KeyUp handler closes the window.
                Case Keys.Escape
                    e.SuppressKeyPress = True
            End Select
        End With

    End Sub

End Class
