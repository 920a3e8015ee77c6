' Saves an ombudsman complaint from this form into MySQL-style tables and switches the form's
' inputs as the protocol options change. The save button first checks the required fields and the
' deadline, then calls Salvar with the inclusion date. Salvar opens one transaction on
' dbConnection and writes up to three rows: the ouvidoria row found by protocol, an optional
' linked ouvidoria_os row, and the opening ouvidoria_controle row of type 1. It then commits, or
' rolls back on any exception. The code shares dbConnection, usuario, iblnNovo and the
' classPrincipal helpers with the rest of the class.
Imports System.Data.OleDb
Imports GemBox.Spreadsheet
Imports ADODB
Imports Modulos

Partial Public Class frmReclamacaoOuvidoria
    Inherits System.Windows.Forms.Form

#Region "Declarações"

#End Region

    ''' <summary>
    ''' Each of the three tables is handled the same way: look up an existing id, start an UPDATE if
    ''' one is found or an INSERT if not, add the same column list, and add a WHERE only for the
    ''' UPDATE. adteInclusao is written both as data_inclusao and as the opening movement's
    ''' data_movimento.
    ''' </summary>
    Private Sub Salvar(ByVal adteInclusao As DateTime)
        ' Server time is read once, so all three rows get the same data_hora_usuario.
        Dim dteDataHoraAtual As DateTime

        ' A result of 0 means no row has this protocol, which leads to an INSERT. SqlNumero turns
        ' a non-numeric protocol into NULL, so "= NULL" matches nothing and the lookup returns the
        ' default instead of failing in SQL.
        Dim lngOuvidoriaId As Long = GetValorCampoTabela("`id`", "`ouvidoria`", "`protocolo` = " & SqlNumero(txtProtocolo.Text), 0, True)
        Dim lngOuvidoriaProtocoloSub As Long = GetValorCampoTabela("`protocolo_sub`", "`ouvidoria`", "`protocolo` = " & SqlNumero(txtProtocolo.Text), 0, True)
        Dim lngOuvidoriaOsControleId As Long = 0
        Dim lngOuvidoriaOsId As Long = 0
        '============================================================================================
        '============================================================================================
        dteDataHoraAtual = Format(classPrincipal.GetDataHoraMySQL(), "dd/MM/yyyy HH:mm:ss")
        Dim strSQL As String = ""
        '============================================================================================
        '============================================================================================
        Try
            '-----------------------------------------------------------------------
            'inicia transação
            '-----------------------------------------------------------------------
            dbConnection.Execute("START TRANSACTION")
            ' The WHERE clause for the UPDATE case is added only after the full column list is
            ' built.
            If lngOuvidoriaId > 0 Then
                strSQL = "UPDATE `ouvidoria` SET " & vbNewLine
            Else
                strSQL = "INSERT INTO `ouvidoria` SET " & vbNewLine
            End If
            ' CLng throws on a non-numeric protocol. The Catch then rolls back, so no partial row
            ' is left.
            strSQL = strSQL & " `protocolo` = " & CLng(txtProtocolo.Text) & ", " & vbNewLine
            ' The sub-protocol starts at 1 and is never incremented here. Stored 0 or no row gives
            ' 0+1 = 1, and stored 3 gives 3+0 = 3.
            strSQL = strSQL & " `protocolo_sub` = " & (lngOuvidoriaProtocoloSub + IIf(lngOuvidoriaProtocoloSub = 0, 1, 0)) & ", " & vbNewLine
            ' Column 0 of the combo's selected item is saved as the id, and column 1 is saved as
            ' the description.
            strSQL = strSQL & " `id_ouvidoria_origem` = " & classPrincipal.GetValorComboBoxDDS(Me.cmbOrigem, 0) & ", " & vbNewLine
            ' Backslashes are doubled before quotes are escaped. In the reverse order, the
            ' backslash added for a quote would itself be doubled, giving \\' and ending the
            ' string early.
            strSQL = strSQL & " `descricao_ouvidoria_origem` = '" & classPrincipal.GetValorComboBoxDDS(Me.cmbOrigem, 1).ToString.Replace("\", "\\").Replace("'", "\'") & "', " & vbNewLine

            strSQL = strSQL & " `id_classificacao_comercial` = '" & Me.txtOSIdClassComercial.Text.Replace("\", "\\").Replace("'", "\'") & "', " & vbNewLine
            strSQL = strSQL & " `descricao_classificacao_comercial` = '" & Me.txtOSDescricaoClassComercial.Text.Replace("\", "\\").Replace("'", "\'") & "', " & vbNewLine

            strSQL = strSQL & " `id_consumidor` = '" & txtIdConsumidor.Text.Replace("\", "\\").Replace("'", "\'") & "', " & vbNewLine
            strSQL = strSQL & " `nome_consumidor` = '" & txtNomeConsumidor.Text.Replace("\", "\\").Replace("'", "\'") & "', " & vbNewLine
            strSQL = strSQL & " `data_prazo` = '" & Format(Me.dtpPrazo.Value, "yyyy-MM-dd HH:mm:ss") & "', " & vbNewLine
            strSQL = strSQL & " `data_inclusao` = '" & Format(adteInclusao, "yyyy-MM-dd HH:mm:ss") & "', " & vbNewLine
            ' Every save, including an update, clears conclusion, cancellation and procedente and
            ' sets the status fields back to their initial codes.
            strSQL = strSQL & " `data_conclusao` = null, " & vbNewLine
            strSQL = strSQL & " `data_cancelamento` = null, " & vbNewLine
            strSQL = strSQL & " `relato` = '" & Me.txtReclamacao.Text.Replace("\", "\\").Replace("'", "\'") & "', " & vbNewLine
            strSQL = strSQL & " `mediacao` = '" & Me.txtMediacao.Text.Replace("\", "\\").Replace("'", "\'") & "', " & vbNewLine
            strSQL = strSQL & " `acao` = '" & Me.txtComunicacaoAcao.Text.Replace("\", "\\").Replace("'", "\'") & "', " & vbNewLine
            strSQL = strSQL & " `procedente` = null, " & vbNewLine
            strSQL = strSQL & " `conclusao` = null, " & vbNewLine
            ' 1 means with protocol and 2 means without protocol but with tratativa. Anything
            ' else, including rbtSemProtocoloNivelUm, gives 0.
            strSQL = strSQL & " `protocolo_nivel_um` = " & IIf(Me.rbtComProtocolo.Checked, 1, IIf(Me.rbtSemProtocoloComTratativa.Checked, 2, 0)) & ", " & vbNewLine
            strSQL = strSQL & " `status` = 'Incluído', " & vbNewLine
            strSQL = strSQL & " `status_sub` = 'PE', " & vbNewLine
            strSQL = strSQL & " `status_enc` = 'ND', " & vbNewLine
            ' Only the columns for the checked form of contact are written. On an update, the
            ' columns of the other forms keep their earlier values, and if no option is checked no
            ' forma column is set.
            If Me.rbtFeitoPorOutros.Checked Then
                strSQL = strSQL & " `id_ouvidora_forma` = 1, " & vbNewLine
                strSQL = strSQL & " `descricao_ouvidoria_forma` = 'Outros', " & vbNewLine
                strSQL = strSQL & " `forma_outros` = '" & txtFeitoPorOutros.Text.Replace("\", "\\").Replace("'", "\'") & "', " & vbNewLine
            ElseIf Me.rbtFeitoPorPresencial.Checked Then
                strSQL = strSQL & " `id_ouvidora_forma` = 2, " & vbNewLine
                strSQL = strSQL & " `descricao_ouvidoria_forma` = 'Presencial', " & vbNewLine
                strSQL = strSQL & " `forma_nome` = '" & Me.txtFeitoPorNome.Text.Replace("\", "\\").Replace("'", "\'") & "', " & vbNewLine
            ElseIf Me.rbtFeitoPorTelefone.Checked Then
                strSQL = strSQL & " `id_ouvidora_forma` = 3, " & vbNewLine
                strSQL = strSQL & " `descricao_ouvidoria_forma` = 'Telefone', " & vbNewLine
                strSQL = strSQL & " `forma_telefone` = '" & Me.txtFeitoPorTelefone.Text.Replace("\", "\\").Replace("'", "\'") & "', " & vbNewLine
            ElseIf Me.rbtFeitoPorEmail.Checked Then
                strSQL = strSQL & " `id_ouvidora_forma` = 4, " & vbNewLine
                strSQL = strSQL & " `descricao_ouvidoria_forma` = 'Email', " & vbNewLine
                strSQL = strSQL & " `forma_email` = '" & Me.txtFeitoPorEmail.Text.Replace("\", "\\").Replace("'", "\'") & "', " & vbNewLine
                strSQL = strSQL & " `forma_email_data` = '" & Format(dtpFeitoPorEmail.Value.Date, "yyyy-MM-dd") & "', " & vbNewLine
                strSQL = strSQL & " `forma_email_assunto` = '" & txtFeitoPorEmailAssunto.Text.Replace("\", "\\").Replace("'", "\'") & "', " & vbNewLine
            End If
            '----------------------------------
            strSQL = strSQL & " `id_usuario` = " & usuario.id & ", "
            strSQL = strSQL & " `nome_usuario` = '" & usuario.nome.Replace("\", "\\").Replace("'", "\'") & "', " & vbNewLine
            ' This is the last column, so it has no trailing comma and the optional WHERE can
            ' follow it directly.
            strSQL = strSQL & " `data_hora_usuario` = '" & Format(dteDataHoraAtual, "yyyy-MM-dd HH:mm:ss") & "' "
            If lngOuvidoriaId > 0 Then
                strSQL = strSQL & vbNewLine & " WHERE `id` = " & lngOuvidoriaId & " "
            End If
            dbConnection.Execute(strSQL)

            'recupera o ID do laudo
            If lngOuvidoriaId = 0 Then lngOuvidoriaId = GetLastInsertID("`ouvidoria`")

            ' After an INSERT the id comes from GetLastInsertID. If it is still 0, the child rows
            ' are skipped and the transaction still commits.
            If lngOuvidoriaId > 0 Then
                'verifica se houve seleção da OS
                If Me.rbtComProtocolo.Checked AndAlso txtOSSequencia.Text <> "" Then
                    'recupera o ID do laudo
                    lngOuvidoriaOsId = GetValorCampoTabela("`id`", "`ouvidoria_os`", "`id_ouvidoria` = " & lngOuvidoriaId, 0, True)

                    ' The OS link is looked up by id_ouvidoria, so re-saving updates the single
                    ' linked row instead of adding another.
                    If lngOuvidoriaOsId > 0 Then
                        strSQL = "UPDATE `ouvidoria_os` SET "
                    Else
                        strSQL = "INSERT INTO `ouvidoria_os` SET "
                    End If
                    strSQL = strSQL & " `id_ouvidoria` = " & lngOuvidoriaId & ", "
                    ' CLng throws if any OS field is empty or non-numeric. The whole transaction
                    ' is then rolled back, including the ouvidoria row already written.
                    strSQL = strSQL & " `os_sequencia` = " & CLng(txtOSSequencia.Text) & ", "
                    strSQL = strSQL & " `os_protocolo` = " & CLng(txtOSProtocolo.Text) & ", "
                    strSQL = strSQL & " `os_protocolo_sub` = " & CLng(txtOSProtocoloSub.Text) & ", "

                    '----------------------------------
                    strSQL = strSQL & " `id_usuario` = " & usuario.id & ", "
                    strSQL = strSQL & " `nome_usuario` = '" & usuario.nome.Replace("\", "\\").Replace("'", "\'") & "', "
                    strSQL = strSQL & " `data_hora_usuario` = '" & Format(dteDataHoraAtual, "yyyy-MM-dd HH:mm:ss") & "' "
                    If lngOuvidoriaOsId > 0 Then
                        strSQL = strSQL & vbNewLine & " WHERE `id` = " & lngOuvidoriaOsId & " "
                        ' The WHERE also filters on id_ouvidoria, so the update only touches a row
                        ' that belongs to this complaint.
                        strSQL = strSQL & vbNewLine & "   AND `id_ouvidoria` = " & lngOuvidoriaId & " "
                    End If
                    dbConnection.Execute(strSQL)
                End If

                'verifica se existe um controle de abertura

                lngOuvidoriaOsControleId = GetValorCampoTabela("`id`", "`ouvidoria_controle`", "`id_ouvidoria_controle_tipos` = 1 AND `id_ouvidoria` = " & lngOuvidoriaId, 0, True)

                ' The opening movement of type 1 is an upsert, so saving the complaint again
                ' refreshes it rather than adding a second opening.
                If lngOuvidoriaOsControleId > 0 Then
                    strSQL = "UPDATE `ouvidoria_controle` SET "
                Else
                    strSQL = "INSERT INTO `ouvidoria_controle` SET "
                End If

                strSQL = strSQL & " `id_ouvidoria` = " & lngOuvidoriaId & ", "
                strSQL = strSQL & " `id_ouvidoria_controle_tipos` = 1, "
                ' The description is copied from ouvidoria_controle_tipos id 1, with an empty
                ' string if that row is missing.
                strSQL = strSQL & " `descricao_ouvidoria_controle_tipos` = '" & GetValorCampoTabela("`descricao`", "`ouvidoria_controle_tipos`", "`id` = 1", "", True).ToString.Replace("\", "\\").Replace("'", "\'") & "', "
                strSQL = strSQL & " `data_movimento` = '" & Format(adteInclusao, "yyyy-MM-dd HH:mm:ss") & "', "
                strSQL = strSQL & " `motivo` = 'INICIO DO PROCESSO DE OUVIDORIA', "

                '----------------------------------
                strSQL = strSQL & " `id_usuario` = " & usuario.id & ", "
                strSQL = strSQL & " `nome_usuario` = '" & usuario.nome.Replace("\", "\\").Replace("'", "\'") & "', "
                strSQL = strSQL & " `data_hora_usuario` = '" & Format(dteDataHoraAtual, "yyyy-MM-dd HH:mm:ss") & "' "
                If lngOuvidoriaOsControleId > 0 Then
                    strSQL = strSQL & vbNewLine & " WHERE `id` = " & lngOuvidoriaOsControleId & " "
                    strSQL = strSQL & vbNewLine & "   AND `id_ouvidoria` = " & lngOuvidoriaId & " "
                Else
                End If
                dbConnection.Execute(strSQL)

                'recupera o ID do controle de abertura
                lngOuvidoriaOsControleId = GetValorCampoTabela("`id`", "`ouvidoria_controle`", "`id_ouvidoria_controle_tipos` = 1 AND `id_ouvidoria` = " & lngOuvidoriaId, 0, True)
            End If
            '-----------------------------------------------------------------------
            'fecha transação
            '-----------------------------------------------------------------------
            dbConnection.Execute("COMMIT")

            ' This is shown only after COMMIT has run.
            MsgBox("O registro da Ouvidoria foi gravado com sucesso!", MsgBoxStyle.Information)

            ' An exception from here on lands in the Catch after the commit, so the ROLLBACK there
            ' has nothing to undo and the saved rows stay.
            If Me.rbtSemProtocoloNivelUm.Checked Then
                ' The forwarding form gets the saved id, the same PE/ND codes written above and an
                ' opening text. Show(Me) makes this form its owner.
                Dim fReclamacoesOuvidoriaEncaminhamento As New frmReclamacaoOuvidoriaEncaminhamento(CInt(lngOuvidoriaId), "PE", "ND", 1, "ABRIR RECLAMAÇÃO NÍVEL UM.")
                fReclamacoesOuvidoriaEncaminhamento.Show(Me)
            End If

            ' The form closes through the toolbar button's handler, which calls Close.
            Me.tsbFechar.PerformClick()
        Catch ex As Exception
            ' If ROLLBACK itself throws, the exception reaches the Catch in tsbSalvar_Click, which
            ' does nothing with it.
            MsgBox("Erro " & ex.Message.ToString, MsgBoxStyle.Critical, classPrincipal.strTituloMensagem)
            '-----------------------------------------------------------------------
            'rollback se houver erro
            '-----------------------------------------------------------------------
            dbConnection.Execute("ROLLBACK")
        End Try
    End Sub

    ''' <summary>
    ''' The elaboration panel and the OS protocol search are usable only while "with protocol" is
    ''' chosen.
    ''' </summary>
    Private Sub rbtComProtocolo_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rbtComProtocolo.CheckedChanged
        'libera o painel de elaboração
        Me.pnlEleboracao.Enabled = Me.rbtComProtocolo.Checked
        'libera o botão de protocolo
        Me.btnLocalizaProtocoloOs.Enabled = Me.rbtComProtocolo.Checked
    End Sub

    ''' <summary>
    ''' This runs both when the option is checked and when it is unchecked, so the OS text tabs are
    ''' cleared either way.
    ''' </summary>
    Private Sub rbtSemProtocoloNivelUm_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rbtSemProtocoloNivelUm.CheckedChanged
        cmbClassificacaoComercial.Enabled = rbtSemProtocoloNivelUm.Checked
        btnLocalizaConsumidor.Enabled = rbtSemProtocoloNivelUm.Checked

        classPrincipal.LimparForm(Me.tclOSTextos)
    End Sub

    ''' <summary>
    ''' The elaboration panel, the classification combo and the consumer search follow this option
    ''' together.
    ''' </summary>
    Private Sub rbtSemProtocoloComTratativa_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rbtSemProtocoloComTratativa.CheckedChanged
        pnlEleboracao.Enabled = rbtSemProtocoloComTratativa.Checked
        cmbClassificacaoComercial.Enabled = rbtSemProtocoloComTratativa.Checked
        btnLocalizaConsumidor.Enabled = rbtSemProtocoloComTratativa.Checked
    End Sub

    Private Sub tsbFechar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbFechar.Click
        Me.Close()
    End Sub

    Private Sub tsbSalvar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbSalvar.Click
        Dim dteDataUsuarioAtual As DateTime = Format(classPrincipal.GetDataHoraMySQL(), "dd/MM/yyyy HH:mm:ss")
        Dim dteAno15Dias As DateTime = dteDataUsuarioAtual
        ' Holds two controls (indexes 0 and 1). TestarCampos returns a non-empty message when any
        ' of them fails its check.
        Dim crlFormsTestar(1) As Control
        crlFormsTestar(0) = Me.txtIdConsumidor
        crlFormsTestar(1) = Me.txtOSIdClassComercial

        Dim strErros As String = classPrincipal.TestarCampos(crlFormsTestar)
        Try
            If strErros.Length > 0 Then
                MsgBox(strErros, MsgBoxStyle.Critical, "Erro ao salvar")
            Else
                ' The picker's date is kept and its time is replaced by the server time. For
                ' example, a date of 10/03 with a server time of 14:25:30 gives 10/03 14:25:30.
                dtpPrazo.Value = Convert.ToDateTime(DateSerial(Me.dtpPrazo.Value.Year, Me.dtpPrazo.Value.Month, Me.dtpPrazo.Value.Day) & " " & TimeSerial(dteDataUsuarioAtual.Hour, dteDataUsuarioAtual.Minute, dteDataUsuarioAtual.Second))


                ' Because the deadline now has the same time of day as the server clock, this
                ' check works by date. With a server time of 01/03 14:25:30 the limit is 16/03
                ' 14:25:30, so 16/03 is accepted and 17/03 is refused.
                dteAno15Dias = DateAdd(DateInterval.Day, 15, dteDataUsuarioAtual)

                If Me.dtpPrazo.Value > dteAno15Dias Then
                    MsgBox("A data do prazo de " & Format(dtpPrazo.Value, "dd/MM/yyyy HH:mm:ss") & " não pode ser superior a 15 dias!", MsgBoxStyle.Information, strTituloMensagem)
                Else
                    ' A new case takes the server time; an edit keeps its inclusion date. The same
                    ' value is used for data_inclusao and the opening movement, so the two match.
                    Me.Salvar(IIf(iblnNovo, dteDataUsuarioAtual, dtpInclusao.Value))
                End If
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Builds the numeric literal for a WHERE clause. "00123" gives "123", " 42 " gives "42"
    ''' because TryParse allows surrounding spaces, and "", "12a" or a value out of range for Long
    ''' give "NULL".
    ''' </summary>
    Private Function SqlNumero(ByVal strValor As String) As String
        Dim lngValor As Long
        If Long.TryParse(strValor, lngValor) Then Return lngValor.ToString()
        Return "NULL"
    End Function

End Class
