' Backs the closing-text editor of an ouvidoria form. It formats the selected text in
' richtbTextoEncerramento, loads letter templates from modelos_cartas into it, and saves its RTF
' into both ouvidoria and ouvidoria_conclusao in one transaction. The fields isngFonte and
' isngTamanhoFonte hold the style and size being built. They are refreshed on selection, font and
' style changes and read by RichTextBoxFormataTexto. When the selection moves,
' RichTextBoxPegaFormato syncs the Bold, Italic, Underline and Strikeout buttons to it, and
' clicking those buttons reapplies their Checked states to the selection.
Imports Modulos
Imports Relatorio.UI

Partial Public Class frmReclamacaoOuvidoriaConclusao
    Inherits System.Windows.Forms.Form

#Region "Variáveis"

#End Region 'Variáveis

#Region "Métodos"

#Region "ToolBar"

    ''' <summary>
    ''' Rebuilds the selection's font from the Checked state of the four style buttons and the size
    ''' in isngTamanhoFonte. The family is taken from the selection's font.
    ''' When the selection spans several fonts, SelectionFont is Nothing and the empty Catch leaves
    ''' the text unchanged.
    ''' </summary>
    Private Sub RichTextBoxFormataTexto()
        Dim styleFonte As FontStyle = Nothing

        Try
            ' The build starts from the selection's own style, so any value isngFonte held before
            ' is overwritten here and only the four buttons change the result.
            isngFonte = richtbTextoEncerramento.SelectionFont.Style
            With richtbTextoEncerramento.SelectionFont

                'Negrito
                If .Bold Then
                    ' Each flag is subtracted only when present and added only when absent, so the
                    ' arithmetic behaves like clearing or setting that single bit. Example: a
                    ' Bold+Italic selection (1+2=3) with Italic unchecked gives 3-2=1, which is
                    ' Bold only.
                    If Not tspbBarraFerramentasNegrito.Checked Then
                        isngFonte -= FontStyle.Bold 'Sutrai seleção valor para aplicar o estilo.
                    End If
                Else
                    If tspbBarraFerramentasNegrito.Checked Then
                        isngFonte += FontStyle.Bold 'Acrescenta seleção valor para aplicar o estilo.
                    End If
                End If

                'Italic
                If .Italic Then
                    If Not tspbBarraFerramentasItalico.Checked Then
                        isngFonte -= FontStyle.Italic 'Sutrai seleção valor para aplicar o estilo.
                    End If
                Else
                    If tspbBarraFerramentasItalico.Checked Then
                        isngFonte += FontStyle.Italic 'Acrescenta seleção valor para aplicar o estilo.
                    End If
                End If

                'Sublinhado
                If .Underline Then
                    If Not tspbBarraFerramentasSublinhado.Checked Then
                        isngFonte -= FontStyle.Underline 'Sutrai seleção valor para aplicar o estilo.
                    End If
                Else
                    If tspbBarraFerramentasSublinhado.Checked Then
                        isngFonte += FontStyle.Underline 'Acrescenta seleção valor para aplicar o estilo.
                    End If
                End If

                'Tachado
                If .Strikeout Then
                    If Not tspbBarraFerramentasTachado.Checked Then
                        isngFonte -= FontStyle.Strikeout 'Sutrai seleção valor para aplicar o estilo.
                    End If
                Else
                    If tspbBarraFerramentasTachado.Checked Then
                        isngFonte += FontStyle.Strikeout 'Acrescenta seleção valor para aplicar o estilo.
                    End If
                End If
            End With

            ' Example: Bold+Underline with Strikeout newly checked gives 1+4+8=13, which converts
            ' to that three-style FontStyle.
            styleFonte = isngFonte 'Conversão numérica para styled para aplicar o estilo do texto.

            'Formata o texto selecionado.
            richtbTextoEncerramento.SelectionFont = New Font( _
                richtbTextoEncerramento.SelectionFont.Name, _
                isngTamanhoFonte, _
                styleFonte _
            )

            ' Shows the size actually applied to the selection, which is isngTamanhoFonte as the
            ' new Font rounded it.
            tsplBarraFerramentasTamanhoFonte.Text = richtbTextoEncerramento.SelectionFont.SizeInPoints
        Catch exError As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Reads the selection's style and sets the four style buttons to match, then shows its size. A
    ''' mixed-font selection leaves SelectionFont as Nothing, and the empty Catch leaves the buttons
    ''' and size label as they were.
    ''' </summary>
    Private Sub RichTextBoxPegaFormato()
        Dim fntStyle As FontStyle

        Try
            ' Each Case passes the Bold, Italic, Underline and Strikeout flags in that order.
            fntStyle = richtbTextoEncerramento.SelectionFont.Style
            ' All 16 style combinations are listed.
            Select Case fntStyle
                Case FontStyle.Bold 'Negrito
                    Call RichTextBoxMarcaDesmarcaBotoesBarraFerramentas(True, False, False, False)
                Case FontStyle.Bold Or FontStyle.Underline
                    Call RichTextBoxMarcaDesmarcaBotoesBarraFerramentas(True, False, True, False)
                Case FontStyle.Bold Or FontStyle.Strikeout
                    Call RichTextBoxMarcaDesmarcaBotoesBarraFerramentas(True, False, False, True)
                Case FontStyle.Bold Or FontStyle.Underline Or FontStyle.Strikeout
                    Call RichTextBoxMarcaDesmarcaBotoesBarraFerramentas(True, False, True, True)
                Case FontStyle.Bold Or FontStyle.Italic 'Itálico
                    Call RichTextBoxMarcaDesmarcaBotoesBarraFerramentas(True, True, False, False)
                Case FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline 'Sublinhado
                    Call RichTextBoxMarcaDesmarcaBotoesBarraFerramentas(True, True, True, False)
                Case FontStyle.Bold Or FontStyle.Italic Or FontStyle.Strikeout 'Tachado
                    Call RichTextBoxMarcaDesmarcaBotoesBarraFerramentas(True, True, False, True)
                Case FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline Or FontStyle.Strikeout
                    Call RichTextBoxMarcaDesmarcaBotoesBarraFerramentas(True, True, True, True)
                Case FontStyle.Italic 'Itálico
                    Call RichTextBoxMarcaDesmarcaBotoesBarraFerramentas(False, True, False, False)
                Case FontStyle.Italic Or FontStyle.Underline 'Itálico e Sublinhado
                    Call RichTextBoxMarcaDesmarcaBotoesBarraFerramentas(False, True, True, False)
                Case FontStyle.Italic Or FontStyle.Strikeout
                    Call RichTextBoxMarcaDesmarcaBotoesBarraFerramentas(False, True, False, True)
                Case FontStyle.Italic Or FontStyle.Underline Or FontStyle.Strikeout
                    Call RichTextBoxMarcaDesmarcaBotoesBarraFerramentas(False, True, True, True)
                Case FontStyle.Underline 'Sublinhado
                    Call RichTextBoxMarcaDesmarcaBotoesBarraFerramentas(False, False, True, False)
                Case FontStyle.Underline Or FontStyle.Strikeout 'Sublinhado e Tachado 
                    Call RichTextBoxMarcaDesmarcaBotoesBarraFerramentas(False, False, True, True)
                Case FontStyle.Strikeout 'Tachado
                    Call RichTextBoxMarcaDesmarcaBotoesBarraFerramentas(False, False, False, True)
                Case FontStyle.Regular 'Normal
                    Call RichTextBoxMarcaDesmarcaBotoesBarraFerramentas(False, False, False, False)
            End Select

            'Tamanho Fonte
            tsplBarraFerramentasTamanhoFonte.Text = richtbTextoEncerramento.SelectionFont.Size.ToString
        Catch exError As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Sets each style button's Checked state to the matching argument. A button is written only
    ''' when its state differs from the target or the target is False.
    ''' </summary>
    Private Sub RichTextBoxMarcaDesmarcaBotoesBarraFerramentas(ByVal ablnNegrito As Boolean, ByVal ablnItalico As Boolean, _
                                                               ByVal ablnSublinhado As Boolean, ByVal ablnTachado As Boolean)

        'Negrito
        If ablnNegrito Then
            If Not tspbBarraFerramentasNegrito.Checked Then
                tspbBarraFerramentasNegrito.Checked = ablnNegrito
            End If
        Else
            tspbBarraFerramentasNegrito.Checked = False
        End If

        'Itálico
        If ablnItalico Then
            If Not tspbBarraFerramentasItalico.Checked Then
                tspbBarraFerramentasItalico.Checked = ablnItalico
            End If
        Else
            tspbBarraFerramentasItalico.Checked = False
        End If

        'Sublinhado
        If ablnSublinhado Then
            If Not tspbBarraFerramentasSublinhado.Checked Then
                tspbBarraFerramentasSublinhado.Checked = ablnSublinhado
            End If
        Else
            tspbBarraFerramentasSublinhado.Checked = False
        End If

        'Tachado
        If ablnTachado Then
            If Not tspbBarraFerramentasTachado.Checked Then
                tspbBarraFerramentasTachado.Checked = ablnTachado
            End If
        Else
            tspbBarraFerramentasTachado.Checked = False
        End If
    End Sub

#End Region 'ToolBar

#End Region 'Métodos


#Region "Eventos"

    ''' <summary>
    ''' Hands the button's caption to Salvar; the Cancelar handler below does the same with its own
    ''' caption.
    ''' </summary>
    Private Sub tsbConcluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbConcluir.Click
        Salvar(tsbConcluir.Text)
    End Sub

    Private Sub tsbCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCancelar.Click
        Salvar(tsbCancelar.Text)
    End Sub

    Private Sub tsbFechar_Click(sender As Object, e As EventArgs) Handles tsbFechar.Click
        Me.Close()
    End Sub

#Region "Comandos de Modelos de Cartas"

    ''' <summary>
    ''' Opens the template editor without blocking, owned by this form. A template created there
    ''' appears in cmbModelos only after the reload button is used.
    ''' </summary>
    Private Sub btnNovoModelosCartas_Click(sender As Object, e As EventArgs) Handles btnNovoModelosCartas.Click
        Dim objfrmCadastroModeloCarta As New Cadastro.UI.frmCadastroModeloCarta

        objfrmCadastroModeloCarta.Show(Me)
    End Sub

    Private Sub btnRecarregaModelosCartas_Click(sender As Object, e As EventArgs) Handles btnRecarregaModelosCartas.Click
        ' Refills cmbModelos from modelos_cartas. It passes id and descricao as the columns,
        ' limits rows to those whose type description contains "Ouvidoria" and orders them by
        ' descricao ascending.
        classPrincipal.CarregaTabelaComboBox(cmbModelos, "modelos_cartas", "id", "descricao", "descricao_modelos_cartas_tipos LIKE '%Ouvidoria%'", "descricao", "ASC", Nothing, False)
    End Sub

    Private Sub btnLimpaModelosCartas_Click(sender As Object, e As EventArgs) Handles btnLimpaModelosCartas.Click
        ' An index of -1 leaves the combo with no selected template.
        cmbModelos.SelectedIndex = -1
    End Sub

    ''' <summary>
    ''' Replaces the whole editor content with the selected template's RTF. Formatting comes with
    ''' the text because the value goes to Rtf, not Text.
    ''' </summary>
    Private Sub btnInsereModelosCartas_Click(sender As Object, e As EventArgs) Handles btnInsereModelosCartas.Click
        Dim strSQL As String = ""
        Dim rsConsulta As New ADODB.Recordset

        strSQL = "SELECT * "
        strSQL += "  FROM `modelos_cartas` "
        ' The id is the value GetValorComboBoxDDS returns for cmbModelos, appended as text to the
        ' query.
        strSQL &= " WHERE `id` = " & classPrincipal.GetValorComboBoxDDS(cmbModelos, 0)

        If classMySQL.Consultar(strSQL, rsConsulta, True, True) Then
            With rsConsulta
                ' The editor is changed only when the recordset opened and returned a row. A NULL
                ' modelo_rtf clears the editor instead of loading a template.
                If .State = ADODB.ObjectStateEnum.adStateOpen Then
                    If .RecordCount > 0 Then
                        richtbTextoEncerramento.Rtf = IIf( _
                                                IsDBNull(.Fields("modelo_rtf").Value), _
                                                "", _
                                                .Fields("modelo_rtf").Value _
                                            )
                    End If
                    ' Closes the recordset inside the open-state check, so a recordset that never
                    ' opened is not closed.
                    .Close()
                End If
            End With
        End If

        rsConsulta = Nothing
    End Sub


#End Region 'Comandos de Modelos de Cartas


    Private Sub tspbBarraFerramentasRefazer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspbBarraFerramentasRefazer.Click
        ' Redo and Undo run only when the control reports something to redo or undo, so the click
        ' does nothing otherwise.
        If richtbTextoEncerramento.CanRedo Then
            richtbTextoEncerramento.Redo()
        End If
    End Sub

    Private Sub tspbBarraFerramentasDesfazer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspbBarraFerramentasDesfazer.Click
        If richtbTextoEncerramento.CanUndo Then
            richtbTextoEncerramento.Undo()
        End If
    End Sub

    Private Sub tspbBarraFerramentasNegrito_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspbBarraFerramentasNegrito.Click
        ' The four style handlers all call the same routine, which reads the current Checked state
        ' of every button. A click therefore reapplies all four styles, not just the one clicked.
        If richtbTextoEncerramento.CanSelect() Then
            Call RichTextBoxFormataTexto()
        End If
    End Sub

    Private Sub tspbBarraFerramentasItalico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspbBarraFerramentasItalico.Click
        If richtbTextoEncerramento.CanSelect() Then
            Call RichTextBoxFormataTexto()
        End If
    End Sub

    Private Sub tspbBarraFerramentasSublinhado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspbBarraFerramentasSublinhado.Click
        If richtbTextoEncerramento.CanSelect() Then
            Call RichTextBoxFormataTexto()
        End If
    End Sub

    Private Sub tspbBarraFerramentasTachado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspbBarraFerramentasTachado.Click
        If richtbTextoEncerramento.CanSelect() Then
            Call RichTextBoxFormataTexto()
        End If
    End Sub

    Private Sub tspbBarraFerramentasAlinharEsquerda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspbBarraFerramentasAlinharEsquerda.Click
        If richtbTextoEncerramento.CanSelect Then
            ' SelectionAlignment acts on whole paragraphs touched by the selection, or on the
            ' caret's paragraph when nothing is selected.
            richtbTextoEncerramento.SelectionAlignment = HorizontalAlignment.Left
        End If
    End Sub

    Private Sub tspbBarraFerramentasCentralizar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspbBarraFerramentasCentralizar.Click
        If richtbTextoEncerramento.CanSelect Then
            richtbTextoEncerramento.SelectionAlignment = HorizontalAlignment.Center
        End If
    End Sub

    Private Sub tspbBarraFerramentasAlinharDireita_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspbBarraFerramentasAlinharDireita.Click
        If richtbTextoEncerramento.CanSelect Then
            richtbTextoEncerramento.SelectionAlignment = HorizontalAlignment.Right
        End If
    End Sub

    Private Sub tspbBarraFerramentasSubscrito_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspbBarraFerramentasSubscrito.Click
        If richtbTextoEncerramento.CanSelect Then
            ' Toggles between -10 and 0. From superscript (10) a click goes straight to -10, since
            ' only -10 counts as already subscripted.
            If richtbTextoEncerramento.SelectionCharOffset = -10 Then
                richtbTextoEncerramento.SelectionCharOffset = 0
            Else
                richtbTextoEncerramento.SelectionCharOffset = -10
            End If
        End If
    End Sub

    Private Sub tspbBarraFerramentasSobrescrito_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspbBarraFerramentasSobrescrito.Click
        If richtbTextoEncerramento.CanSelect Then
            ' Mirror of the subscript toggle using +10. Example: offset -10 goes to 10, and offset
            ' 10 goes back to 0.
            If richtbTextoEncerramento.SelectionCharOffset = 10 Then
                richtbTextoEncerramento.SelectionCharOffset = 0
            Else
                richtbTextoEncerramento.SelectionCharOffset = 10
            End If
        End If
    End Sub

    Private Sub tspbBarraFerramentasAumentarFonte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspbBarraFerramentasAumentarFonte.Click
        If richtbTextoEncerramento.CanSelect() Then
            ' Sets the pending size one point above the selection's size, for example 10 to 11,
            ' and then rebuilds the font with the current button styles.
            isngTamanhoFonte = (richtbTextoEncerramento.SelectionFont.SizeInPoints + 1)
            Call RichTextBoxFormataTexto()
        End If
    End Sub

    Private Sub tspbBarraFerramentasReduzirFonte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspbBarraFerramentasReduzirFonte.Click
        If richtbTextoEncerramento.CanSelect() Then
            ' Example: 10 becomes 9. At 1 point the new size is 0, the Font constructor inside
            ' RichTextBoxFormataTexto throws, and its empty Catch leaves the text unchanged.
            isngTamanhoFonte = (richtbTextoEncerramento.SelectionFont.SizeInPoints - 1)
            Call RichTextBoxFormataTexto()
        End If
    End Sub

    Private Sub tspbBarraFerramentasTextoRealce_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspbBarraFerramentasTextoRealce.Click
        Dim lngCor As System.Drawing.Color
        If richtbTextoEncerramento.CanSelect Then
            ' Both color buttons share cdgCores, so the dialog opens on the last color chosen in
            ' either one. Cancel leaves the selection unchanged.
            If cdgCores.ShowDialog() = DialogResult.OK Then
                ' SelectionBackColor sets the highlight behind the text, while the next handler
                ' sets the text color itself.
                richtbTextoEncerramento.SelectionBackColor = cdgCores.Color
            End If
        End If
    End Sub

    Private Sub tspbBarraFerramentasTextoCor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspbBarraFerramentasTextoCor.Click
        Dim lngCor As System.Drawing.Color
        If richtbTextoEncerramento.CanSelect Then
            If cdgCores.ShowDialog() = DialogResult.OK Then
                richtbTextoEncerramento.SelectionColor = cdgCores.Color
            End If
        End If
    End Sub

    Private Sub tsbImprimir_Click(sender As Object, e As EventArgs) Handles tsbImprimir.Click
        Dim frm As New Apoio.UI.frmAguarde

        ' The wait form is shown non-modally and closed right after the print call returns, so it
        ' stays up exactly while ImprimirReclamacaoOuvidoria runs on this thread.
        frm.Show(Me)
        ImprimirReclamacaoOuvidoria(Me, ilngIdOuvidoria, False)
        frm.Close()
    End Sub

    Private Sub richtbTextoEncerramento_FontChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles richtbTextoEncerramento.FontChanged
        ' Resets the pending style and size to the control's base Font. This handler and the
        ' StyleChanged handler below read Font, not SelectionFont.
        isngFonte = richtbTextoEncerramento.Font.Style
        isngTamanhoFonte = richtbTextoEncerramento.Font.SizeInPoints
    End Sub

    Private Sub richtbTextoEncerramento_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles richtbTextoEncerramento.SelectionChanged
        ' A mixed-font selection gives Nothing here, so the last known style and size are kept.
        ' The size kept here is what style-button clicks apply until the selection moves again.
        If richtbTextoEncerramento.SelectionFont IsNot Nothing Then
            isngFonte = richtbTextoEncerramento.SelectionFont.Style
            isngTamanhoFonte = richtbTextoEncerramento.SelectionFont.SizeInPoints
            tsplBarraFerramentasTamanhoFonte.Text = richtbTextoEncerramento.SelectionFont.SizeInPoints
        End If
        ' Called even when SelectionFont is Nothing; its Catch then leaves the buttons as they
        ' were.
        Call RichTextBoxPegaFormato()
    End Sub

    Private Sub richtbTextoEncerramento_StyleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles richtbTextoEncerramento.StyleChanged
        isngFonte = richtbTextoEncerramento.Font.Style
        isngTamanhoFonte = richtbTextoEncerramento.Font.SizeInPoints
    End Sub

    Private Sub richtbTextoEncerramento_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles richtbTextoEncerramento.TextChanged
        ' Recomputed on every edit so the Undo and Redo buttons match what the control can
        ' currently do.
        tspbBarraFerramentasDesfazer.Enabled = richtbTextoEncerramento.CanUndo
        tspbBarraFerramentasRefazer.Enabled = richtbTextoEncerramento.CanRedo
    End Sub

    ''' <summary>
    ''' Writes the same RTF to both tables between START TRANSACTION and COMMIT on the shared
    ''' connection. Either both updates are committed or, after an error, a ROLLBACK is sent.
    ''' </summary>
    Private Sub tsbSalvarTextoEncerramento_Click(sender As Object, e As EventArgs) Handles tsbSalvarTextoEncerramento.Click
        Dim dtmDataHora As DateTime = classPrincipal.GetDataHoraMySQL()
        Dim strSQL As String = ""

        Try
            classMySQL.dbConnection.Execute("START TRANSACTION")

            strSQL = "UPDATE `ouvidoria` SET " & vbCrLf
            strSQL = strSQL & " `conclusao` = ? " & vbCrLf
            strSQL = strSQL & "WHERE `id` = " & ilngIdOuvidoria & " "
            ' The ? placeholder is filled by the parameter ExecutaAtualizacaoConclusao appends, so
            ' the RTF itself is never joined into the SQL text.
            ExecutaAtualizacaoConclusao(strSQL, richtbTextoEncerramento.Rtf)

            strSQL = "UPDATE `ouvidoria_conclusao` SET " & vbCrLf
            strSQL = strSQL & " `conclusao` = ? " & vbCrLf
            strSQL = strSQL & "WHERE `id_ouvidoria` = " & ilngIdOuvidoria & " " & vbCrLf
            ExecutaAtualizacaoConclusao(strSQL, richtbTextoEncerramento.Rtf)

            classMySQL.dbConnection.Execute("COMMIT")

            MsgBox("Alterado texto da Conclusão com sucesso!", MsgBoxStyle.Information)

            ' After a successful save, Concluir and Cancelar are disabled for this form instance.
            tsbConcluir.Enabled = False
            tsbCancelar.Enabled = False
        Catch exError As Exception
            ' The message is shown before ROLLBACK is sent, so the transaction stays open while
            ' the box is up.
            MsgBox("Erro " & exError.Message.ToString, MsgBoxStyle.Critical, classPrincipal.strTituloMensagem)
            classMySQL.dbConnection.Execute("ROLLBACK")
        End Try
    End Sub

    ''' <summary>
    ''' Runs one UPDATE with a single text parameter on classMySQL.dbConnection. Because it uses the
    ''' same connection, it takes part in any transaction the caller has started.
    ''' </summary>
    Private Sub ExecutaAtualizacaoConclusao(ByVal astrSQL As String, ByVal astrConclusao As String)
        Dim cmdAtualiza As New ADODB.Command
        ' A Nothing argument becomes an empty string, so Length below can be read safely.
        Dim strConclusao As String = If(astrConclusao, "")

        cmdAtualiza.ActiveConnection = classMySQL.dbConnection
        cmdAtualiza.CommandType = ADODB.CommandTypeEnum.adCmdText
        cmdAtualiza.CommandText = astrSQL
        ' The declared size is kept at least 1 so an empty text still gets a positive length.
        ' Example: empty RTF gives size 1, and a 5000-character RTF gives 5000.
        cmdAtualiza.Parameters.Append(cmdAtualiza.CreateParameter("conclusao", ADODB.DataTypeEnum.adLongVarChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(strConclusao.Length, 1), strConclusao))
        cmdAtualiza.Execute()
    End Sub

#End Region 'Eventos

   
End Class
