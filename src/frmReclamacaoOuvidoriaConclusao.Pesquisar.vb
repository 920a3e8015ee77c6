' Fills the complaint conclusion form for the record whose id is held in ilngIdOuvidoria, reading
' MySQL tables through classMySQL.Consultar into ADODB recordsets. The main record sets the
' verdict radio buttons, the protocol and text boxes and the closing text, and decides whether the
' closing text can be edited. The linked service order's sequence is then shown and passed to
' LocalizarOS. Finally, the control rows of types 1 and 6 are paired with their forwarding records
' to build running forwarding and analysis histories.
Imports Modulos

Partial Public Class frmReclamacaoOuvidoriaConclusao
    Inherits System.Windows.Forms.Form

#Region "Variáveis"
#End Region

#Region "Rotinas"
    ''' <summary>
    ''' Runs three queries in a fixed order against one recordset and closes it after each read so
    ''' the next Consultar call can reuse it. The nested fourth query uses a second recordset so the
    ''' outer control rows stay open while forwarding records are read.
    ''' </summary>
    Private Sub Pesquisar()
        '=== Carregar os dados referentes ao objeto selecionado ===================================
        Dim lngCodigo As Integer = 1
        ' Reset to 0 for every control row, so a value above zero means a forwarding record was
        ' found in the current pass.
        Dim lngOuvidoriaControle As Integer = 0
        Dim lngOuvidoriaEncaminhamento As Integer = 0
        ' Null dates fall back to 01/01/1900 00:00:00, and that value is what the history lines
        ' print when a date is missing.
        Dim datOuvidoriaSequencia As DateTime = CDate("01/01/1900 00:00:00")
        Dim strOuvidoriaControleTipo As String = ""
        Dim strOuvidoriaText As String = ""
        Dim datOuvidoriaEncaminhamentoDataInicio As DateTime = CDate("01/01/1900 00:00:00")
        Dim datLimite As DateTime = CDate("01/01/1900 00:00:00")
        Dim datOuvidoriaEncaminhamentoDataTermino As DateTime = CDate("01/01/1900 00:00:00")
        Dim strOuvidoriaSetor As String = ""
        Dim strOuvidoriaUsuario As String = ""
        Dim strOuvidoriaObservacao As String = ""
        Dim lngOuvidoriaMudancaInterrupcao As Integer = 0
        Dim datOuvidoriaMudancaData As DateTime = CDate("01/01/1900 00:00:00")
        Dim strSQL As String = ""
        Dim rstOuvidoria As ADODB.Recordset
        Dim rstOuvidoriaEncaminhamento As ADODB.Recordset

        rstOuvidoria = New ADODB.Recordset
        rstOuvidoriaEncaminhamento = New ADODB.Recordset


        '=== Definir a instrução SQL ==============================================================
        strSQL = "SELECT * "
        strSQL += "  FROM `ouvidoria` "
        ' The id is concatenated directly into the SQL text, so ilngIdOuvidoria must already hold
        ' the wanted record's id before this routine runs.
        strSQL += " WHERE `id` = " & ilngIdOuvidoria & " "

        '=== Definir o Recordset conforme a instrução SQL ========================================
        If classMySQL.Consultar(strSQL, rstOuvidoria, True, True) Then
            With rstOuvidoria
                '=== Percorrer todas as linhas da tabela =====================================
                If .State = ADODB.ObjectStateEnum.adStateOpen Then
                    If .RecordCount > 0 Then
                        ' A null verdict counts as 0, which selects rbtImprocedente. A value other
                        ' than 0, 1 or 2 matches no Case and leaves the radio buttons as they
                        ' were.
                        lngCodigo = IIf(IsDBNull(.Fields("procedente").Value), 0, .Fields("procedente").Value)
                        Select Case lngCodigo
                            Case 0
                                rbtImprocedente.Checked = True
                            Case 1
                                rbtProcedente.Checked = True
                            Case 2
                                rbtScript.Checked = True
                        End Select

                        ' A null protocol becomes the number 0, so the box shows "0" instead of
                        ' staying empty.
                        txtProtocolo.Text = IIf(IsDBNull(.Fields("protocolo").Value), 0, .Fields("protocolo").Value)
                        txtProtocoloSub.Text = IIf(IsDBNull(.Fields("protocolo_sub").Value), 0, .Fields("protocolo_sub").Value)
                        txtReclamacao.Text = IIf(IsDBNull(.Fields("relato").Value), "", .Fields("relato").Value)
                        txtMediacao.Text = IIf(IsDBNull(.Fields("mediacao").Value), "", .Fields("mediacao").Value)
                        txtComunicacaoAcao.Text = IIf(IsDBNull(.Fields("acao").Value), "", .Fields("acao").Value)
                        txtOuvidoriaUsuario.Text = IIf(IsDBNull(.Fields("nome_usuario").Value), "", .Fields("nome_usuario").Value)

                        '--- Carregar o conteúdo do texto do encerramento -------------------------
                        If InStr(IIf(IsDBNull(.Fields("conclusao").Value), "", .Fields("conclusao").Value), "{\rtf") > 0 Then
                            ' Text that contains the RTF header is loaded as formatted content.
                            ' Anything else is loaded as plain text.
                            richtbTextoEncerramento.Rtf = IIf(IsDBNull(.Fields("conclusao").Value), "", .Fields("conclusao").Value)
                        Else
                            richtbTextoEncerramento.Text = IIf(IsDBNull(.Fields("conclusao").Value), "", .Fields("conclusao").Value)

                            ' When the conclude button is already disabled, the save button, the
                            ' editor and the whole toolbar are locked, so the closing text is view
                            ' only.
                            If Not tsbConcluir.Enabled Then
                                tsbSalvarTextoEncerramento.Enabled = False
                                richtbTextoEncerramento.ReadOnly = True
                                tspBarraFerramentas.Enabled = False
                            End If
                        End If
                    End If

                    .Close()
                End If
            End With
        End If

        '=== Carregar a OS da ouvidoria ==========================================================
        strSQL = "SELECT * "
        strSQL += "  FROM `ouvidoria_os` "
        strSQL += " WHERE `id_ouvidoria` = " & ilngIdOuvidoria
        ' Reuses rstOuvidoria, which was closed above. Only the first matching service-order row
        ' is read.
        If classMySQL.Consultar(strSQL, rstOuvidoria, True, True) Then
            With rstOuvidoria
                '=== Percorrer todas as linhas da tabela =====================================
                If .State = ADODB.ObjectStateEnum.adStateOpen Then
                    If .RecordCount > 0 Then
                        '--- Carregar o objeto com os valores lidos do banco --------------
                        txtOSSequencia.Text = IIf(IsDBNull(.Fields("os_sequencia").Value), 0, .Fields("os_sequencia").Value)
                    End If

                    .Close()
                End If
            End With
        End If
        ' If no service-order row exists, the box keeps its earlier contents. A null os_sequencia
        ' writes "0", which is not empty and is still passed to LocalizarOS.
        If txtOSSequencia.Text <> "" Then
            Call LocalizarOS(txtOSSequencia.Text)
        End If

        '=== Definir a instrução SQL ==============================================================
        strSQL = "SELECT * "
        strSQL += "  FROM `ouvidoria_controle` "
        strSQL += " WHERE `id_ouvidoria` = " & ilngIdOuvidoria & " "
        ' Only control rows of types 1 and 6 are read. Ordering by id keeps each row next to the
        ' one that follows it, and the pairing below depends on that order.
        strSQL += "   AND `id_ouvidoria_controle_tipos` IN(1, 6) "
        strSQL += " ORDER BY `id` ASC "

        '=== Definir o Recordset conforme a instrução SQL ========================================
        If classMySQL.Consultar(strSQL, rstOuvidoria, True, True) Then
            With rstOuvidoria
                '=== Percorrer todas as linhas da tabela =====================================
                If .State = ADODB.ObjectStateEnum.adStateOpen Then
                    If .RecordCount > 0 Then
                        ' The loop advances with MoveNext in both branches, so each control row is
                        ' visited and none is skipped.
                        Do While Not .EOF
                            '--- Carregar o objeto com os valores lidos do banco --------------
                            lngOuvidoriaControle = IIf(IsDBNull(.Fields("id").Value), 0, .Fields("id").Value)

                            '=== Definir a instrução SQL ==========================================
                            lngOuvidoriaEncaminhamento = 0
                            ' Both the control row id and the complaint id must match. If several
                            ' forwarding records match, only the first by id is used.
                            strSQL = "SELECT * "
                            strSQL += "  FROM `ouvidoria_encaminhamento` "
                            strSQL += " WHERE `id_ouvidoria_controle` = " & lngOuvidoriaControle & " "
                            strSQL += "   AND `id_ouvidoria_controle_ouvidoria` = " & ilngIdOuvidoria & " "
                            strSQL += " ORDER BY `id` ASC "

                            '=== Definir o Recordset conforme a instrução SQL ====================
                            If classMySQL.Consultar(strSQL, rstOuvidoriaEncaminhamento, True, True) Then
                                With rstOuvidoriaEncaminhamento
                                    '=== Percorrer todas as linhas da tabela ====================
                                    If .State = ADODB.ObjectStateEnum.adStateOpen Then
                                        If .RecordCount > 0 Then
                                            lngOuvidoriaEncaminhamento = IIf(IsDBNull(.Fields("id").Value), 0, .Fields("id").Value)
                                            ' The default string is converted to DateTime on
                                            ' assignment, so a null column gives the same
                                            ' 01/01/1900 date as the initial values.
                                            datOuvidoriaEncaminhamentoDataInicio = IIf(IsDBNull(.Fields("data_inicio").Value), "01/01/1900 00:00:00", .Fields("data_inicio").Value)
                                            datLimite = IIf(IsDBNull(.Fields("data_limite").Value), "01/01/1900 00:00:00", .Fields("data_limite").Value)
                                            datOuvidoriaEncaminhamentoDataTermino = IIf(IsDBNull(.Fields("data_termino").Value), "01/01/1900 00:00:00", .Fields("data_termino").Value)
                                            strOuvidoriaSetor = IIf(IsDBNull(.Fields("descricao_ouvidoria_setor").Value), "", .Fields("descricao_ouvidoria_setor").Value)
                                            strOuvidoriaUsuario = IIf(IsDBNull(.Fields("descricao_ouvidoria_usuario").Value), "", .Fields("descricao_ouvidoria_usuario").Value)
                                            strOuvidoriaObservacao = IIf(IsDBNull(.Fields("observacao").Value), "", .Fields("observacao").Value)
                                        End If

                                        .Close()
                                    End If
                                End With
                            End If

                            ' A control row that has a forwarding record takes the row after it as
                            ' its analysis, so rows are read in pairs. At the end of the data, the
                            ' analysis has an empty type and text and the null date.
                            If lngOuvidoriaEncaminhamento > 0 Then
                                ' This moves onto the analysis row, but the loop does not advance
                                ' again afterwards, so the next pass treats that same row as a
                                ' control row and looks up its own forwarding record. For example,
                                ' with rows A, B and C and a forwarding record only for A, A pairs
                                ' with B. B then finds nothing and moves on to C, and C is checked
                                ' next. If this MoveNext reaches EOF, the loop ends after writing
                                ' this entry.
                                .MoveNext()
                                If Not .EOF Then
                                    strOuvidoriaControleTipo = IIf(IsDBNull(.Fields("descricao_ouvidoria_controle_tipos").Value), "", .Fields("descricao_ouvidoria_controle_tipos").Value)
                                    datOuvidoriaSequencia = IIf(IsDBNull(.Fields("data_movimento").Value), "01/01/1900 00:00:00", .Fields("data_movimento").Value)
                                    strOuvidoriaText = IIf(IsDBNull(.Fields("motivo").Value), "", .Fields("motivo").Value)
                                Else
                                    strOuvidoriaControleTipo = ""
                                    datOuvidoriaSequencia = CDate("01/01/1900 00:00:00")
                                    strOuvidoriaText = ""
                                End If

                                '=== Encaminhamentos =================================================
                                If txtEncaminhamento.Text.Trim <> "" Then
                                    ' Entries are appended to whatever the boxes already hold, and
                                    ' the boxes are not cleared here. The separator is added only
                                    ' when earlier non-blank text exists, so the first entry
                                    ' starts without one.
                                    txtEncaminhamento.Text &= vbCrLf & "=============" & vbCrLf
                                End If

                                ' Dates are written as dd/MM/yyyy HH:mm:ss. A missing start date
                                ' prints as 01/01/1900 00:00:00.
                                txtEncaminhamento.Text &= "Encaminhado: " & Format(datOuvidoriaEncaminhamentoDataInicio, "dd/MM/yyyy HH:mm:ss") & _
                                                          ". Setor: " & strOuvidoriaSetor & _
                                                          ". Usuário: " & strOuvidoriaUsuario & "." & vbCrLf
                                txtEncaminhamento.Text &= "Observação: " & strOuvidoriaObservacao

                                '--- Análises ---------------------------------------------------------------------------
                                If txtAnalise.Text.Trim <> "" Then
                                    txtAnalise.Text &= vbCrLf & "=============" & vbCrLf
                                End If

                                ' The deadline and finish date come from the forwarding record.
                                ' The type and text come from the paired analysis row, or are
                                ' empty when no row followed.
                                txtAnalise.Text &= "Prazo: " & Format(datLimite, "dd/MM/yyyy HH:mm:ss") & _
                                                   ". Finalizado: " & Format(datOuvidoriaEncaminhamentoDataTermino, "dd/MM/yyyy HH:mm:ss") & _
                                                   ". Tipo: " & strOuvidoriaControleTipo & "." & vbCrLf
                                txtAnalise.Text &= "Texto: " & strOuvidoriaText
                            Else
                                ' Without a forwarding record, the row adds nothing to either
                                ' history.
                                .MoveNext()
                            End If
                        Loop
                    End If

                    .Close()
                End If
            End With
        End If
        ' Releases both recordsets. Each was closed after every read that opened it above.
        rstOuvidoria = Nothing
        rstOuvidoriaEncaminhamento = Nothing


    End Sub
#End Region

End Class
