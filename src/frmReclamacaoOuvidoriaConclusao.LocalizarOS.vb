' Loads one service order by its sequence number into the form's text boxes, then uses the dates
' it has just shown to decide which follow-up record to show: a conclusion, a cancellation or a
' reprovation. A second path records the conclusion or cancellation of an ombudsman entry. It
' updates the entry and inserts a conclusion row and a control-log row, all inside one MySQL
' transaction. Free text reaches those statements through ExecutarComando, which binds values to
' the `?` placeholders in the order they are passed. LocalizarOS's first query must fill the
' protocol and date boxes before its later blocks read them.
Imports Modulos

Partial Public Class frmReclamacaoOuvidoriaConclusao
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' pId is concatenated straight into the SQL. If the query fails or finds no row, every text
    ''' box keeps its previous contents, and the later blocks then work from those old values.
    ''' </summary>
    Public Sub LocalizarOS(ByVal pId As Integer)

        Dim lngUC As Integer = 0
        Dim lngUCNovaLigacao As Integer = 0
        Dim rsOuvidoria As ADODB.Recordset
        Dim strProcede As String = ""
        Dim strSQL As String = ""

        ' A single recordset serves all four queries, so each block closes it before the next
        ' Consultar reopens it.
        rsOuvidoria = New ADODB.Recordset

        strSQL = "SELECT * "
        strSQL &= "  FROM `os` "
        strSQL &= " WHERE `sequencia_os` = " & pId

        If classMySQL.Consultar(strSQL, rsOuvidoria, True, True) Then
            With rsOuvidoria
                If .State = ADODB.ObjectStateEnum.adStateOpen Then
                    If .RecordCount > 0 Then
                        ' A null numeric column shows as 0 and a null text column as an empty
                        ' string, so a missing value never reaches a Text property.
                        txtOSSequencia.Text = IIf(IsDBNull(.Fields("sequencia_os").Value), 0, .Fields("sequencia_os").Value)
                        txtOSProtocolo.Text = IIf(IsDBNull(.Fields("id").Value), 0, .Fields("id").Value)
                        txtOSProtocoloSub.Text = IIf(IsDBNull(.Fields("id_sub").Value), 0, .Fields("id_sub").Value)
                        txtOSStatus.Text = IIf(IsDBNull(.Fields("status").Value), "", .Fields("status").Value)
                        txtOSStatusSub.Text = IIf(IsDBNull(.Fields("status_sub").Value), "", .Fields("status_sub").Value)
                        txtOSPrazo.Text = IIf(IsDBNull(.Fields("prazo").Value), "", .Fields("prazo").Value)


                        txtOSIdClassComercial.Text = IIf(IsDBNull(.Fields("id_class_comercial").Value), 0, .Fields("id_class_comercial").Value)
                        txtOSDescricaoClassComercial.Text = IIf(IsDBNull(.Fields("descr_class_comercial").Value), "", .Fields("descr_class_comercial").Value)

                        ' A null date is replaced by 1 Jan 1900, and the next line blanks any
                        ' value whose date part is that day. A stored 1900-01-01 10:00 or any text
                        ' that IsDate rejects is blanked too. A blank box later makes IsDate
                        ' false, which skips the matching follow-up query.
                        txtOSDataSolicitacao.Text = IIf(IsDBNull(.Fields("data").Value), "01/01/1900 00:00:00", .Fields("data").Value)
                        If Convert.ToDateTime(IIf(IsDate(txtOSDataSolicitacao.Text), txtOSDataSolicitacao.Text, "01/01/1900")).Date = Convert.ToDateTime("01/01/1900").Date Then txtOSDataSolicitacao.Text = ""

                        txtOSDataConclusao.Text = IIf(IsDBNull(.Fields("data_conclusao").Value), "01/01/1900 00:00:00", .Fields("data_conclusao").Value)
                        If Convert.ToDateTime(IIf(IsDate(txtOSDataConclusao.Text), txtOSDataConclusao.Text, "01/01/1900")).Date = Convert.ToDateTime("01/01/1900").Date Then txtOSDataConclusao.Text = ""

                        txtOSDataCancelada.Text = IIf(IsDBNull(.Fields("data_cancelamento").Value), "01/01/1900 00:00:00", .Fields("data_cancelamento").Value)
                        If Convert.ToDateTime(IIf(IsDate(txtOSDataCancelada.Text), txtOSDataCancelada.Text, "01/01/1900")).Date = Convert.ToDateTime("01/01/1900").Date Then txtOSDataCancelada.Text = ""

                        txtOSDataReprovada.Text = IIf(IsDBNull(.Fields("data_reprovacao").Value), "01/01/1900 00:00:00", .Fields("data_reprovacao").Value)
                        If Convert.ToDateTime(IIf(IsDate(txtOSDataReprovada.Text), txtOSDataReprovada.Text, "01/01/1900")).Date = Convert.ToDateTime("01/01/1900").Date Then txtOSDataReprovada.Text = ""

                        txtIdConsumidor.Text = IIf(IsDBNull(.Fields("id_consumidor").Value), 0, .Fields("id_consumidor").Value)
                        ' The consumer id falls back to id_reclamante when id_consumidor is null
                        ' or stored as 0.
                        If txtIdConsumidor.Text = "0" Then
                            txtIdConsumidor.Text = IIf(IsDBNull(.Fields("id_reclamante").Value), 0, .Fields("id_reclamante").Value)
                        End If

                        txtNomeConsumidor.Text = IIf(IsDBNull(.Fields("nome").Value), "", .Fields("nome").Value)
                        ' The name falls back to solicitante when nome is null or only spaces.
                        If txtNomeConsumidor.Text.Trim = "" Then
                            txtNomeConsumidor.Text = IIf(IsDBNull(.Fields("solicitante").Value), "", .Fields("solicitante").Value)
                        End If

                        lngUC = IIf(IsDBNull(.Fields("id_uc").Value), 0, .Fields("id_uc").Value)
                        lngUCNovaLigacao = IIf(IsDBNull(.Fields("uc_nova_ligacao").Value), 0, .Fields("uc_nova_ligacao").Value)
                        ' When uc_nova_ligacao is non-zero, the zlc value is read from the
                        ' uc_nova_ligacao table instead of uc. Both branches filter by id = lngUC
                        ' (the id_uc column), so only the table differs. The raw value is
                        ' formatted by FormatZonaLivroConta.
                        If lngUCNovaLigacao = 0 Then
                            txtZLC.Text = classPrincipal.FormatZonaLivroConta(classPrincipal.GetValorCampoTabela("zlc", "uc", "id = " & lngUC, "           ", True))
                        Else
                            txtZLC.Text = classPrincipal.FormatZonaLivroConta(classPrincipal.GetValorCampoTabela("zlc", "uc_nova_ligacao", "id = " & lngUC, "           ", True))
                        End If

                        txtOSReclamacao.Text = IIf(IsDBNull(.Fields("historico").Value), "", .Fields("historico").Value)
                        txtOSMediacao.Text = IIf(IsDBNull(.Fields("mediacao").Value), "", .Fields("mediacao").Value)
                        txtOSAcao.Text = IIf(IsDBNull(.Fields("acao").Value), "", .Fields("acao").Value)

                        ' A null id_usuario is passed as 0 to the name lookup.
                        txtOSUsuarioSolicitacao.Text = "Usuário: " & classPrincipal.GetNomeCompletoUsuario(IIf(IsDBNull(.Fields("id_usuario").Value), 0, .Fields("id_usuario").Value))


                    End If

                    ' The recordset is closed only when it is open and the row has been read,
                    ' leaving it free for reuse.
                    .Close()

                End If
            End With

        End If

        ' The conclusion details are fetched only when the conclusion date box still holds a date
        ' after the blanking above. The protocol and sub-protocol come from the boxes' text, so
        ' they are whatever the first query left there.
        If IsDate(txtOSDataConclusao.Text) Then
            strSQL = "SELECT * "
            strSQL &= "  FROM `os_conclusao` "
            strSQL &= " WHERE `id` = " & txtOSProtocolo.Text & " "
            strSQL &= "   AND `id_sub` = " & txtOSProtocoloSub.Text & " "
            strSQL &= "ORDER BY `id` DESC "

            If classMySQL.Consultar(strSQL, rsOuvidoria, True, True) Then
                With rsOuvidoria
                    If .State = ADODB.ObjectStateEnum.adStateOpen Then
                        If .RecordCount > 0 Then
                            If IsDBNull(.Fields("procedente").Value) Then
                                strProcede = ""
                            Else
                                ' A procedente value of 1 shows PROCEDENTE. Any other non-null
                                ' value, for example 0 or 2, shows IMPROCEDENTE, and a null shows
                                ' nothing.
                                strProcede = IIf(IIf(IsDBNull(.Fields("procedente").Value), 0, .Fields("procedente").Value) = 1, "PROCEDENTE", "IMPROCEDENTE")
                            End If
                            txtOsConclusaoSituacao.Text = strProcede
                            txtOSConclusaoHistorico.Text = IIf(IsDBNull(.Fields("historico").Value), "", .Fields("historico").Value)
                            txtOSConclusaoJusitificativa.Text = IIf(IsDBNull(.Fields("justificativa").Value), "", .Fields("justificativa").Value)
                            txtOSUsuarioConclusao.Text = "Usuário: " & classPrincipal.GetNomeCompletoUsuario(IIf(IsDBNull(.Fields("id_usuario").Value), 0, .Fields("id_usuario").Value))
                        End If

                        .Close()
                    End If

                End With
            End If
        End If

        ' Cancellation takes precedence over reprovation. If the cancellation date is a date,
        ' os_reprovacao is never queried, even when a reprovation date also exists. Both branches
        ' write the same two boxes. Rows are ordered by id descending, so the one read is the
        ' highest id.
        If IsDate(txtOSDataCancelada.Text) Then
            strSQL = "SELECT * "
            strSQL &= "  FROM `os_cancelamento` "
            strSQL &= " WHERE `protocolo` = " & txtOSProtocolo.Text & " "
            strSQL &= "   AND `sub_protocolo` = " & txtOSProtocoloSub.Text & " "
            strSQL &= "ORDER BY `id` DESC "

            If classMySQL.Consultar(strSQL, rsOuvidoria, True, True) Then
                With rsOuvidoria
                    If .State = ADODB.ObjectStateEnum.adStateOpen Then
                        If .RecordCount > 0 Then
                            txtOSMotivoCanceladoReprovado.Text = IIf(IsDBNull(.Fields("motivo").Value), "", .Fields("motivo").Value)
                            txtOSUsuarioCanceladoReprovado.Text = "Usuário: " & classPrincipal.GetNomeCompletoUsuario(IIf(IsDBNull(.Fields("id_usuario").Value), 0, .Fields("id_usuario").Value))
                        End If

                        .Close()
                    End If

                End With
            End If
        Else
            If IsDate(txtOSDataReprovada.Text) Then
                strSQL = "SELECT * "
                strSQL &= "  FROM `os_reprovacao` "
                strSQL &= " WHERE `protocolo` = " & txtOSProtocolo.Text & " "
                strSQL &= "   AND `sub_protocolo` = " & txtOSProtocoloSub.Text & " "
                strSQL &= "ORDER BY `id` DESC "

                If classMySQL.Consultar(strSQL, rsOuvidoria, True, True) Then
                    With rsOuvidoria
                        If .State = ADODB.ObjectStateEnum.adStateOpen Then
                            If .RecordCount > 0 Then
                                txtOSMotivoCanceladoReprovado.Text = IIf(IsDBNull(.Fields("motivo").Value), "", .Fields("motivo").Value)
                                txtOSUsuarioCanceladoReprovado.Text = "Usuário: " & classPrincipal.GetNomeCompletoUsuario(IIf(IsDBNull(.Fields("id_usuario").Value), 0, .Fields("id_usuario").Value))
                            End If

                            .Close()
                        End If

                    End With
                End If
            End If
        End If

        ' Drops the reference to the reused recordset once all queries are done.
        rsOuvidoria = Nothing

    End Sub

    ''' <summary>
    ''' Any astrTipo other than the text of tsbConcluir is treated as a cancellation. The MySQL
    ''' timestamp is read once, so every audit column written here gets the same value. The entry
    ''' and conclusion dates use the user's dtpConclusao instead.
    ''' </summary>
    Private Sub Salvar(ByVal astrTipo As String)
        Dim dtmDataHoraMysql As DateTime = classPrincipal.GetDataHoraMySQL
        Dim strComando As String = ""
        Dim strDescricaoTipo As String = ""

        Try
            ' The transaction is started on the shared connection. ExecutarComando runs on that
            ' same connection, so all three statements commit or roll back together.
            classMySQL.dbConnection.Execute("START TRANSACTION")

            strComando = "UPDATE `ouvidoria` SET " & vbNewLine
            If astrTipo = tsbConcluir.Text Then
                strComando &= " `data_conclusao` = '" & Format(dtpConclusao.Value, "yyyy-MM-dd HH:mm:ss") & "', " & vbNewLine
                strComando &= " `status` = 'Concluído', " & vbNewLine
                strComando &= " `status_sub` = 'EC', " & vbNewLine
                strComando &= " `status_enc` = 'EC', " & vbNewLine
                ' Writes 1 when rbtProcedente is checked, 2 when rbtScript is checked, and 0
                ' otherwise.
                strComando &= " `procedente` = " & IIf(rbtProcedente.Checked, 1, IIf(rbtScript.Checked, 2, 0)) & ", " & vbNewLine
            Else
                ' The cancellation path sets the entry's status and status_sub but leaves
                ' status_enc unchanged.
                strComando &= " `data_cancelamento` = '" & Format(dtpConclusao.Value, "yyyy-MM-dd HH:mm:ss") & "', " & vbNewLine
                strComando &= " `status` = 'Cancelado', " & vbNewLine
                strComando &= " `status_sub` = 'CA', " & vbNewLine
                strComando &= " `procedente` = 0, " & vbNewLine
            End If
            ' This placeholder is filled by the first extra argument to ExecutarComando, the RTF
            ' text of the closing note.
            strComando &= " `conclusao` = ? " & vbNewLine
            strComando &= "WHERE `id` = " & ilngIdOuvidoria & " "

            ExecutarComando(strComando, richtbTextoEncerramento.Rtf)

            strComando = "INSERT INTO `ouvidoria_conclusao` SET " & vbNewLine
            strComando &= " `id_ouvidoria` = " & ilngIdOuvidoria & ", " & vbNewLine
            strComando &= " `data_movimento` = '" & Format(dtpConclusao.Value, "yyyy-MM-dd HH:mm:ss") & "', " & vbNewLine
            strComando &= " `conclusao` = ?, " & vbNewLine
            strComando &= " `id_usuario` = " & classPrincipal.usuario.id & ", " & vbNewLine
            strComando &= " `nome_usuario` = ?, " & vbNewLine
            strComando &= " `data_hora_usuario` = '" & Format(dtmDataHoraMysql, "yyyy-MM-dd HH:mm:ss") & "' "

            ' There are two placeholders, so the argument order must be the RTF text for conclusao
            ' and then the user name for nome_usuario.
            ExecutarComando(strComando, richtbTextoEncerramento.Rtf, classPrincipal.usuario.nome)

            strComando = "INSERT INTO `ouvidoria_controle` SET " & vbNewLine
            strComando &= " `id_ouvidoria` = " & ilngIdOuvidoria & ", " & vbNewLine
            If astrTipo = tsbConcluir.Text Then
                ' Control type 2 marks a conclusion and type 3 a cancellation. The matching
                ' description is read from ouvidoria_controle_tipos and stored in the same row.
                strComando &= " `id_ouvidoria_controle_tipos` = 2, " & vbNewLine
                strDescricaoTipo = classPrincipal.GetValorCampoTabela("`descricao`", "`ouvidoria_controle_tipos`", "`id` = 2", "", True).ToString()
            Else
                strComando &= " `id_ouvidoria_controle_tipos` = 3, " & vbNewLine
                strDescricaoTipo = classPrincipal.GetValorCampoTabela("`descricao`", "`ouvidoria_controle_tipos`", "`id` = 3", "", True).ToString()
            End If
            strComando &= " `descricao_ouvidoria_controle_tipos` = ?, " & vbNewLine

            strComando &= " `data_movimento` = '" & Format(dtmDataHoraMysql, "yyyy-MM-dd HH:mm:ss") & "', " & vbNewLine
            ' The motivo text is fixed and is the same for both conclusion and cancellation.
            strComando &= " `motivo` = 'TÉRMINO DO PROCESSO DE OUVIDORIA', " & vbNewLine
            strComando &= " `id_usuario` = " & classPrincipal.usuario.id & ", " & vbNewLine
            strComando &= " `nome_usuario` = ?, " & vbNewLine
            strComando &= " `data_hora_usuario` = '" & Format(dtmDataHoraMysql, "yyyy-MM-dd HH:mm:ss") & "' "

            ' Arguments follow placeholder order: the type description first, then the user name.
            ExecutarComando(strComando, strDescricaoTipo, classPrincipal.usuario.nome)

            ' COMMIT is reached only after the update and both inserts have run without raising an
            ' exception.
            classMySQL.dbConnection.Execute("COMMIT")

            MsgBox("O registro da Conclusão foi gravado com sucesso!", MsgBoxStyle.Information)

            ' Both buttons are disabled only after a successful commit. After an error they stay
            ' enabled, so the user can retry.
            tsbConcluir.Enabled = False
            tsbCancelar.Enabled = False


        Catch ex As Exception
            ' Any exception from the three statements or the description lookups lands here, and
            ' the transaction is rolled back.
            MsgBox("Erro " & ex.Message.ToString, MsgBoxStyle.Critical, classPrincipal.strTituloMensagem)
            classMySQL.dbConnection.Execute("ROLLBACK")
        End Try


    End Sub

    ''' <summary>
    ''' Each value is appended as an unnamed input parameter, so ADODB binds them to the `?` marks
    ''' strictly by position. The parameter count must therefore match the placeholders in
    ''' astrComando.
    ''' </summary>
    Private Sub ExecutarComando(ByVal astrComando As String, ByVal ParamArray astrValores() As String)
        Dim cmd As New ADODB.Command
        cmd.ActiveConnection = classMySQL.dbConnection
        cmd.CommandType = ADODB.CommandTypeEnum.adCmdText
        cmd.CommandText = astrComando
        For Each strValor As String In astrValores
            ' The size is the string length with a floor of 1, so "" gets size 1 and "abc" gets 3.
            ' A Nothing value throws at .Length, and that exception reaches the caller's Catch.
            cmd.Parameters.Append(cmd.CreateParameter("", ADODB.DataTypeEnum.adLongVarWChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(strValor.Length, 1), strValor))
        Next
        ' The command runs on classMySQL.dbConnection, so it joins any transaction opened on that
        ' connection.
        cmd.Execute()
    End Sub

End Class
