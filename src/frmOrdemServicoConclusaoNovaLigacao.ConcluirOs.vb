' Finishes a service order from this form. Two helpers copy a pending `uc_nova_ligacao` or
' `reclamante` row into `uc` or `consumidor` and point the `os` rows at the copy. ConcluirOs
' records the approval or rejection, marks the order concluded and, on approval, writes the form's
' meter, route and connection data onto the `uc` row. Each method reads the ids it needs from the
' `os` row keyed by protocolo and sub_protocolo, then does its writes inside its own START
' TRANSACTION/COMMIT on the shared classMySQL connection, rolling back on any exception.
' ConcluirOs reads `id_uc` and `id_consumidor` afresh, so ids written by a helper that ran earlier
' are the ones it links.
Imports Modulos

Partial Public Class frmOrdemServicoConclusaoNovaLigacao
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Normalises a typed number for SQL text: it is parsed with NumberStyles.Float in the
    ''' invariant culture and printed back the same way. So "2.50" stays "2.50" and " 1e3 " becomes
    ''' "1000", while "1,5" throws a FormatException because thousands separators are not allowed.
    ''' In ConcluirOs that exception rolls the whole conclusion back.
    ''' </summary>
    Private Function NumeroSql(ByVal valor As String) As String
        Return Decimal.Parse(valor, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture).ToString(Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Copies the order's `uc_nova_ligacao` row into `uc` and points the `os` rows at the copy. It
    ''' returns an empty string on success, or the exception message after a rollback. When
    ''' uc_nova_ligacao is False nothing is written and the empty transaction is simply committed.
    ''' </summary>
    Private Function MoveUcNovaLigacaoParaUC() As String
        Dim id_uc_nova_ligacao As Int32 = 0
        Dim rst As New ADODB.Recordset
        Dim campos, sql_update, sql_delete, sql_insert_uc, sql_atualiza_os As String
        Dim id_uc As Int32 = 0

        campos = ""
        sql_update = ""

        Try
            id_uc_nova_ligacao = classPrincipal.GetValorCampoTabela("`id_uc`", "`os`", _
                                                            "`id` = " & Me.protocolo & " AND `id_sub` = " & Me.sub_protocolo, _
                                                         0, True)


            classMySQL.dbConnection.Execute("START TRANSACTION")
            ' move uc_nova_ligacao para uc

            If Me.uc_nova_ligacao Then
                campos = ""

                ' DESC returns one row per column of `uc`, with the column name in the first
                ' field. Every name except `id` is collected, so `id` is left to the insert and
                ' the other columns are copied by name. This requires `uc_nova_ligacao` to have
                ' columns with the same names.
                If classMySQL.Consultar("DESC `uc` ", rst, True, True) Then
                    With rst
                        If .State = ADODB.ObjectStateEnum.adStateOpen Then
                            If .RecordCount > 0 Then
                                Do While Not .EOF
                                    If .Fields(0).Value.ToString <> "id" Then
                                        campos &= "`" & .Fields(0).Value.ToString & "`"
                                        ' AbsolutePosition is 1-based, so only the last DESC row
                                        ' reaches RecordCount and gets no separator. Example with
                                        ' columns id, nome, cpf: id is skipped, nome at position 2
                                        ' gets ", " and cpf at position 3 does not, giving
                                        ' "`nome`, `cpf`".
                                        If .AbsolutePosition < .RecordCount Then
                                            campos &= ", "
                                        End If
                                    End If
                                    .MoveNext()
                                Loop
                            End If
                            .Close()
                        End If
                    End With
                End If


                ' INSERT ... SELECT uses the same list on both sides, so values land column for
                ' column.
                classMySQL.dbConnection.Execute("INSERT INTO `uc` (" & campos & ") " & _
                                                  "SELECT " & campos & _
                                                    " FROM `uc_nova_ligacao` " & _
                                                    "WHERE `id` = " & id_uc_nova_ligacao & " ")

                id_uc = classPrincipal.GetLastInsertID("`uc`")

                ' The source row is deleted only when a new `uc` id was obtained, so a zero id
                ' leaves the original row in place.
                If id_uc > 0 Then
                    classMySQL.dbConnection.Execute("DELETE FROM `uc_nova_ligacao` WHERE `id` = " & id_uc_nova_ligacao & " ")
                End If

                sql_update = "UPDATE `os` SET "

                sql_update &= " `id_uc` = " & id_uc & ", "
                sql_update &= " `uc_nova_ligacao` = 0 "


                sql_update &= "WHERE `id` = " & Me.protocolo & " "
                ' Covers the sub-order itself and any sub-orders whose `id_sub_parent` is this
                ' one, so child orders follow the moved record too. Setting `uc_nova_ligacao` to 0
                ' clears the pending flag.
                sql_update &= "  AND (`id_sub` = " & Me.sub_protocolo & " OR `id_sub_parent` = " & Me.sub_protocolo & ") "


                classMySQL.dbConnection.Execute(sql_update)

                ' auditoria da nova uc

                classPrincipal.SalvarAuditoria("uc", id_uc, "I", Me.protocolo, Me.sub_protocolo, txtCodigoComercial.Text)

            End If

            ' fim movimentacao da uc_nova_ligacao
            classMySQL.dbConnection.Execute("COMMIT")
            Return ""

        Catch ex As Exception
            ' Undoes the copy, delete and update together. The caller decides what to do with the
            ' returned message.
            classMySQL.dbConnection.Execute("ROLLBACK")
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Does the same copy-and-repoint as MoveUcNovaLigacaoParaUC, moving a `reclamante` row into
    ''' `consumidor`. It is triggered by a non-zero `id_reclamante` on the order rather than by a
    ''' form flag, and an empty string again means success.
    ''' </summary>
    Private Function MoveUcReclamanteParaConsumidor() As String
        Dim id_reclamante As Int32 = 0
        Dim rst As New ADODB.Recordset
        Dim campos, sql_update, sql_delete, sql_insert_consumidor, sql_atualiza_os As String
        Dim id_consumidor As Int32 = 0

        campos = ""
        sql_update = ""

        Try
            id_reclamante = classPrincipal.GetValorCampoTabela("`id_reclamante`", "`os`", _
                                                            "`id` = " & Me.protocolo & " AND `id_sub` = " & Me.sub_protocolo, _
                                                         0, True)


            classMySQL.dbConnection.Execute("START TRANSACTION")
            ' move reclamante para consumidor

            If id_reclamante <> 0 Then
                campos = ""

                ' The column list is built as in MoveUcNovaLigacaoParaUC, so `reclamante` must
                ' share `consumidor`'s column names.
                If classMySQL.Consultar("DESC `consumidor` ", rst, True, True) Then
                    With rst
                        If .State = ADODB.ObjectStateEnum.adStateOpen Then
                            If .RecordCount > 0 Then
                                Do While Not .EOF
                                    If .Fields(0).Value.ToString <> "id" Then
                                        campos &= "`" & .Fields(0).Value.ToString & "`"
                                        If .AbsolutePosition < .RecordCount Then
                                            campos &= ", "
                                        End If
                                    End If
                                    .MoveNext()
                                Loop
                            End If
                            .Close()
                        End If
                    End With
                End If

                classMySQL.dbConnection.Execute("INSERT INTO `consumidor` (" & campos & ") " & _
                                                  "SELECT " & campos & _
                                                    " FROM `reclamante` " & _
                                                    "WHERE `id` = " & id_reclamante & " ")

                id_consumidor = classPrincipal.GetLastInsertID("`consumidor`")

                If id_consumidor > 0 Then
                    classMySQL.dbConnection.Execute("DELETE FROM `reclamante` WHERE `id` = " & id_reclamante & " ")
                End If

                sql_update = "UPDATE `os` SET "

                sql_update &= " `id_consumidor` = " & id_consumidor & ", "
                sql_update &= " `id_reclamante` = 0 "

                sql_update &= "WHERE `id` = " & Me.protocolo & " "
                sql_update &= "  AND (`id_sub` = " & Me.sub_protocolo & " OR `id_sub_parent` = " & Me.sub_protocolo & ") "

                classMySQL.dbConnection.Execute(sql_update)

                ' Only when both cooperative settings are on are `eleicao_local` rows that still
                ' point at the old reclamante moved to the new consumidor, inside the same
                ' transaction. A negative id passes the outer non-zero test but skips this step.
                If classPrincipal.cooperativa And classPrincipal.cooperativa_localvotacao Then
                    If id_reclamante > 0 Then
                        classMySQL.dbConnection.Execute( _
                        "UPDATE `eleicao_local` SET `id_reclamante` = 0, `id_consumidor` = " & id_consumidor & " WHERE `id_reclamante` = " & id_reclamante & " ")
                    End If
                End If
            End If

            ' fim movimentacao da reclamante
            classMySQL.dbConnection.Execute("COMMIT")
            Return ""

        Catch ex As Exception
            classMySQL.dbConnection.Execute("ROLLBACK")
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Writes the conclusion of the order and returns True once committed, or False after rolling
    ''' back and showing the error. pAprovada chooses the approval path (os_conclusao plus the `uc`
    ''' update) or the rejection path (os_reprovacao only).
    ''' </summary>
    Private Function ConcluirOs(ByVal pAprovada As Boolean) As Boolean
        Dim id_uc As Int32 = 0
        Dim id_consumidor As Int32 = 0
        Dim id_reclamante As Int32 = 0
        Dim id_consumidor_novo_socio As Int32 = 0
        Dim socio As Boolean = False
        Dim sql As String = ""
        Dim sql_countador_troca As String

        Try

            ' The three ids and the new-member flag are read before the transaction starts, and
            ' only from the exact sub-order row.
            id_uc = classPrincipal.GetValorCampoTabela("`id_uc`", "`os`", _
                                                             "`id` = " & Me.protocolo & " AND `id_sub` = " & Me.sub_protocolo, _
                                                          0, True)


            id_consumidor = classPrincipal.GetValorCampoTabela("`id_consumidor`", "`os`", _
                                                             "`id` = " & Me.protocolo & " AND `id_sub` = " & Me.sub_protocolo, _
                                                          0, True)


            id_reclamante = classPrincipal.GetValorCampoTabela("`id_reclamante`", "`os`", _
                                                             "`id` = " & Me.protocolo & " AND `id_sub` = " & Me.sub_protocolo, _
                                                          0, True)

            Dim consumidor_novo_socio As Int32 = classPrincipal.GetValorCampoTabela("consumidor_novo_socio", "os", _
                                         "id=" & Me.protocolo & " and id_sub=" & Me.sub_protocolo, _
                                         0, True)


            ' The config value defaults to "S", so `zlc` is written unless the setting holds
            ' something else.
            socio = classPrincipal.GetConfig("atendimento.30.01.zlc.automatica", "S", "", "") = "S"

            Dim numero_digitos As Int64 = 0
            Dim id_medidor As Int64 = 0
            ' id_medidor stays 0 when the meter code is blank or not an integer, and that 0 is
            ' then stored in both os_conclusao and `uc`.
            Int64.TryParse(txtCodigoMedidor.Text, Globalization.NumberStyles.Integer, Globalization.CultureInfo.InvariantCulture, id_medidor)

            If IsNumeric(txtCodigoMedidor.Text) Then
                ' The digit count is looked up only for a numeric code. IFNULL and the lookup
                ' default both give 9 digits when the meter has none recorded.
                numero_digitos = classPrincipal.GetValorCampoTabela("IFNULL(numero_digitos,9) numero_digitos", _
                                                                    classPrincipal.strBD_Medicao & ".`medidor`", "`id` = " & txtCodigoMedidor.Text, 9, True)
            End If


            classMySQL.dbConnection.Execute("START TRANSACTION")

            ' grava OS conclusao
            If pAprovada Then
                ' The approval record is keyed by the order's id and sub id. Text fields pass
                ' through SetStringMySql, while the meter details come straight from the form.
                sql = "INSERT INTO `os_conclusao` SET "
                sql &= "`id` = " & protocolo & ", "
                sql &= "`id_sub` = " & sub_protocolo & ", "
                sql &= "`data` = '" & Format(dtpConclusao.Value, "yyyy-MM-dd HH:mm:ss") & "', "
                sql &= "`id_class_comercial` = '" & classPrincipal.SetStringMySql(txtCodigoComercial.Text, False) & "', "
                sql &= "`descr_class_comercial` = '" & classPrincipal.SetStringMySql(txtDescrCodComercial.Text, False) & "', "
                sql &= "`procedente` = " & IIf(pAprovada, 1, 0) & ", "

                sql &= "`historico` = '" & classPrincipal.SetStringMySql(txtOBS.Text, False) & "',"
                sql &= "`justificativa` = '" & classPrincipal.SetStringMySql(txtJustificativa.Text, False) & "',"

                sql &= "`id_medidor` = " & id_medidor & ", "

                sql &= "`medidor_marca` = '" & classPrincipal.SetStringMySql(txtFabricante.Text, False) & "', "
                sql &= "`medidor_modelo` = '" & classPrincipal.SetStringMySql(txtModelo.Text, False) & "', "
                sql &= "`medidor_numero` = '" & classPrincipal.SetStringMySql(txtNumeroMedidor.Text, False) & "', "
                ' Without a numeric meter code, the digit count column is left out of the insert
                ' entirely.
                If IsNumeric(txtCodigoMedidor.Text) Then
                    sql &= "`medidor_num_digitos` = " & numero_digitos & ", "
                End If
                sql &= "`medidor_tensao` = '" & classPrincipal.SetStringMySql(txtTensao.Text, False) & "', "
                sql &= "`medidor_corrente` = '" & classPrincipal.SetStringMySql(txtCorrente.Text, False) & "', "

                ' Fallbacks: the constant is 1 when not numeric, the reading is 0 when empty, and
                ' the ramal below is 0 when not numeric.
                sql &= "`medidor_constante` = " & classPrincipal.SetDoubleMySql(IIf(IsNumeric(txtConstanteKwh.Text), txtConstanteKwh.Text, 1)) & ", "
                sql &= "`medidor_leitura_kwh` = " & classPrincipal.SetDoubleMySql(IIf(txtUltimaLeitura.Text.Length > 0, txtUltimaLeitura.Text, 0)) & ", "

                sql &= "`medidor_lacre` = '" & classPrincipal.SetStringMySql(txtLacreMedidor.Text, False) & "', "
                sql &= "`medidor_lacre_caixa` = '" & classPrincipal.SetStringMySql(txtLacreCaixa.Text, False) & "', "
                sql &= "`medidor_outros_lacres` = '" & classPrincipal.SetStringMySql(txtOutrosLacres.Text, False) & "', "

                sql &= "`id_ramal` = " & classPrincipal.SetDoubleMySql(IIf(IsNumeric(txtCodigoRamal.Text), txtCodigoRamal.Text, 0)) & ","

                sql &= "`id_usuario` = " & classPrincipal.usuario.id & ", "
                sql &= "`data_hora_usuario` = CURRENT_TIMESTAMP() "

                classMySQL.dbConnection.Execute(sql)
            Else
                ' A rejection stores only the reason, date and user. No meter or `uc` data is
                ' touched on this path.
                sql = "INSERT INTO `os_reprovacao` SET "
                sql &= "`protocolo` = " & protocolo & ", "
                sql &= "`sub_protocolo` = " & sub_protocolo & ", "
                sql &= "`motivo` = '" & classPrincipal.SetStringMySql(txtMotivoReprova.Text, False) & "', "
                sql &= "`data_hora` = '" & Format(dtpConclusao.Value, "yyyy-MM-dd HH:mm:ss") & "', "
                sql &= "`id_usuario` = " & classPrincipal.usuario.id & ", "
                sql &= "`data_hora_usuario` = CURRENT_TIMESTAMP() "

                classMySQL.dbConnection.Execute(sql)
            End If

            ' atualiza a os
            sql = "UPDATE `os` SET "

            ' Both outcomes mark the order 'Concluída'; status_sub tells them apart, and
            ' data_reprovacao is set only on rejection. Unlike the helpers, only the exact
            ' sub-order row is updated.
            sql &= "`data_conclusao` = '" & Format(dtpConclusao.Value, "yyyy-MM-dd HH:mm:ss") & "', "
            If Not pAprovada Then
                sql &= "`data_reprovacao` = '" & Format(dtpConclusao.Value, "yyyy-MM-dd HH:mm:ss") & "', "
            End If
            sql &= "`status` = 'Concluída', "
            sql &= "`status_sub` = '" & IIf(pAprovada, "Aprovada", "Reprovada") & "' "
            sql &= "WHERE `id` = " & protocolo & " "
            sql &= "  AND `id_sub` = " & sub_protocolo & " "

            classMySQL.dbConnection.Execute(sql)

            If pAprovada Then
                '   Atualiza UC e cliente com as informacoes dos medidores
                sql = "UPDATE `uc` SET "
                ' Convert.ToInt32 throws on a blank or non-numeric zona, livro or conta, which
                ' rolls the whole conclusion back.
                If socio Then
                    ' Padded as the duplicate check pads it: zona "1", livro "2", conta "3" give
                    ' "00102000003".
                    sql &= "`zlc` = '" & classPrincipal.SetStringMySql(Format(Convert.ToInt32(txtZona.Text), "000") & Format(Convert.ToInt32(txtLivro.Text), "00") & Format(Convert.ToInt32(txtConta.Text), "000000"), False) & "', "
                End If
                ' An empty route or sequence is stored as NULL. Otherwise NumeroSql formats it, so
                ' a comma-decimal entry aborts the conclusion.
                sql &= "`rota` = " & If(txtRota.Text = "", "NULL", NumeroSql(txtRota.Text)) & ", "
                sql &= "`sequencia` = " & If(txtSequencia.Text = "", "NULL", NumeroSql(txtSequencia.Text)) & ", "
                sql &= "`id_medidor` = " & id_medidor & ", "
                ' The meter number is blanked when the meter code is not numeric.
                sql &= "`numero_medidor` = '" & IIf(IsNumeric(txtCodigoMedidor.Text), classPrincipal.SetStringMySql(txtNumeroMedidor.Text, False), "") & "', "
                sql &= "`data_ligacao` = '" & Format(dtpConclusao.Value, "yyyy-MM-dd HH:mm:ss") & "', "
                sql &= "`situacao` = 'L', "
                ' Only the first character of the selected phase text is stored.
                sql &= "`tipo_fase` = '" & classPrincipal.SetStringMySql(Microsoft.VisualBasic.Left(cmbFase.Text, 1), False) & "', "
                sql &= "`tensao` = '" & classPrincipal.SetStringMySql(cmbTensao.Text, False) & "', "

                ' Ramal and connection type change only when a ramal code is typed. A blank type
                ' defaults to "A", and only the first character is kept.
                If txtCodigoRamal.Text.Length > 0 Then
                    sql &= "`id_ramal` = " & NumeroSql(txtCodigoRamal.Text) & ", "
                    sql &= "`tipo_ligacao` = '" & classPrincipal.SetStringMySql(Microsoft.VisualBasic.Left(IIf(Trim(txtTipoLigacaoRamal.Text) <> "", txtTipoLigacaoRamal.Text, "A"), 1), False) & "', "
                End If

                sql &= "`id_consumidor` = " & id_consumidor & ", "
                ' `tipo` is copied from the consumer row, with "F" passed as the lookup's
                ' fallback.
                sql &= "`tipo` = '" & classPrincipal.GetValorCampoTabela("`tipo`", "`consumidor`", "`id` = " & id_consumidor, "F", True) & "'"
                sql &= "WHERE `id` = " & id_uc & " "

                classMySQL.dbConnection.Execute(sql)

                ' Both the cooperative setting and the order's new-member flag must be set. The
                ' fee is requested before the history entry and the COMMIT.
                If classPrincipal.cooperativa And consumidor_novo_socio = 1 Then
                    ' inclui uma taxa de ingresso no associado
                    modPrincipal.InserirTaxaSocio(id_uc, protocolo, sub_protocolo)
                End If
            End If

            ' grava historico da os
            classPrincipal.GravarHistoricoOs("ORDEM DE SERVIÇO CONCLUÍDA", id_uc, id_consumidor, id_reclamante, protocolo, sub_protocolo, "0")

            ' Reached only if every write above succeeded. The history entry is recorded on both
            ' the approval and rejection paths.
            classMySQL.dbConnection.Execute("COMMIT")

            ConcluirOs = True

        Catch ex As Exception

            ' Any failure after START TRANSACTION, including conversion errors from form fields,
            ' undoes every write of this call. The user sees the message and the caller gets
            ' False.
            classMySQL.Executar("ROLLBACK", True, True, 0)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, classPrincipal.strTituloMensagem)
            ConcluirOs = False

        End Try

    End Function

End Class
