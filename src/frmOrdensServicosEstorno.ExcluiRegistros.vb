' Reverses ("Estornado") or deletes ("Excluido") a service order, chosen by the form field
' istrEvento, together with the rows that hang off it. EstornaTabela_Os reads lookup data first,
' then opens a MySQL transaction on classMySQL.dbConnection. Inside it, it writes a history entry,
' clears the cancellation, rejection and conclusion tables and, for some classifications, the
' meter links. It then either rewinds the `os` row and the related unit, meter and branch data, or
' deletes the `os` row. Each Exclui_Registro_* helper builds one WHERE filter and passes it first
' to SalvaRegistro_Estorno_Exclusao and then to Exclui_Registro, so the matching rows are handed
' over before they are removed. Helpers that clear child tables build correlated EXISTS filters
' against the parent and must run before the parent is deleted.
Imports Modulos

Partial Public Class frmOrdensServicosEstorno
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True once every step has run and COMMIT was sent, and False after any exception,
    ''' which also triggers a ROLLBACK. The optional parent id narrows the `os` filter only when it
    ''' is above zero. A blank classification leaves the `os`, conclusion and meter filters without
    ''' a classification clause.
    ''' </summary>
    Private Function EstornaTabela_Os(ByVal adblProtocolo As Double, ByVal alngProtocoloSub As Long, ByVal astrStatus As String, ByVal astrStatusSub As String, _
                                      Optional ByVal alngProtocoloParent As Long = 0, Optional ByVal ablnPrincipal As Boolean = False, _
                                      Optional ByVal astrIdClassComercial As String = "") As Boolean

        ' Example: protocol 1234, sub 2, parent 0 gives "id=<1234 formatted by SetDoubleMySql> AND
        ' id_sub = 2". With parent 5 the filter also gets " AND id_sub_parent = 5".
        Dim strFiltro_OS_Sub_Parent As String = ""
        Dim strExtraFiltro As String = ""
        Dim strExtraUpdate As String = ""
        Dim lngIdUnid As Long = 0
        Dim strGrupo As String = ""
        Dim dblIdUC As Double = 0
        Dim strDsClassComercial As String = ""

        Try

            ' Runs before START TRANSACTION, so whatever it loads comes from the committed state.
            ' A non-numeric UC text box is passed as 0.
            CarregaDadosUCAuditoria(IIf(IsNumeric(txtIdUc.Text), txtIdUc.Text, 0), adblProtocolo, alngProtocoloSub, astrIdClassComercial)

            ' The description is used only in the history text written by
            ' Insere_Registro_os_historico.
            strDsClassComercial = classPrincipal.GetValorCampoTabela("descricao", "classificacao_comercial", "id='" & classPrincipal.SetStringMySql(astrIdClassComercial, True) & "'", "", True)

            ' The unit id and group select which FatWin unit table and row get the history note. A
            ' unit id of 0 skips that update.
            lngIdUnid = classPrincipal.GetValorCampoTabela("unid_id_fatwin", "uc", "id=" & CLng(IIf(IsNumeric(txtIdUc.Text), txtIdUc.Text, 0)), 0, True)
            strGrupo = classPrincipal.GetValorCampoTabela("grupo", "uc", "id=" & CLng(IIf(IsNumeric(txtIdUc.Text), txtIdUc.Text, 0)), "", True)

            'Monta filtro
            strFiltro_OS_Sub_Parent = "id=" & classPrincipal.SetDoubleMySql(adblProtocolo) & " AND id_sub = " & alngProtocoloSub & _
                IIf(alngProtocoloParent > 0, " AND id_sub_parent = " & alngProtocoloParent, "")

            ' Only the `os` update in the "Estornado" path uses strExtraUpdate. Statuses other
            ' than these three leave it empty. So does "Concluída" with a status_sub other than
            ' "Reprovada", "Aprovada" or "".
            If astrStatus = "Cancelamento" Then
                strExtraUpdate = "`data_conclusao` = NULL, `data_cancelamento` = NULL, `status` = 'Incluída', `status_sub` = NULL"
            ElseIf astrStatus = "Reprovada" Then
                strExtraUpdate = "`data_conclusao` = NULL, `data_reprovacao` = NULL, `status` = 'Incluída', `status_sub` = NULL"
            ElseIf astrStatus = "Concluída" Then
                If astrStatusSub = "Reprovada" Then
                    strExtraUpdate = "`data_conclusao` = NULL, `data_reprovacao` = NULL, `status` = 'Incluída', `status_sub` = NULL"
                ElseIf astrStatusSub = "Aprovada" Or astrStatusSub = "" Then
                    strExtraUpdate = "`data_conclusao` = NULL, `status` = 'Incluída', `status_sub` = NULL"
                End If
            End If


            'Inicia transaction
            classMySQL.dbConnection.Execute("START TRANSACTION")

            ' The history row is inserted inside the transaction, so a later failure rolls it back
            ' along with the deletions.
            Insere_Registro_os_historico(adblProtocolo, alngProtocoloSub, astrIdClassComercial, strDsClassComercial, strGrupo, lngIdUnid)

            ' These three deletions run for both events and for any other istrEvento value. They
            ' are committed even when neither branch below matches.
            Exclui_Registro_os_cancelamento(adblProtocolo, alngProtocoloSub)
            Exclui_Registro_os_reprovacao(adblProtocolo, alngProtocoloSub)
            Exclui_Registro_os_conclusao(adblProtocolo, alngProtocoloSub, astrIdClassComercial)

            ' Meter-link rows are cleared only for 30.03, 30.10, 30.08, 30.12.06 and 30.12.07.
            ' Strings.Left returns the whole string when it is shorter than the count, so a blank
            ' classification matches none of them.
            If Strings.Left(astrIdClassComercial, 5) = "30.03" Or Strings.Left(astrIdClassComercial, 5) = "30.10" Or _
                Strings.Left(astrIdClassComercial, 5) = "30.08" Or Strings.Left(astrIdClassComercial, 8) = "30.12.06" Or _
                Strings.Left(astrIdClassComercial, 8) = "30.12.07" Then Exclui_Registro_rel_medidores(adblProtocolo, alngProtocoloSub, astrIdClassComercial)

            ' "Estornado" rewrites the `os` row back to 'Incluída' and restores dependent data.
            ' "Excluido" removes the row instead.
            If istrEvento = "Estornado" Then

                ' Uses the same id/sub/parent filter as the deletion branch, narrowed by
                ' classification when one is given.
                Estorna_Registro("os", strExtraUpdate, strFiltro_OS_Sub_Parent & IIf(astrIdClassComercial.Trim <> "", " AND `id_class_comercial` = '" & classPrincipal.SetStringMySql(astrIdClassComercial, True) & "' ", ""))

                '30.02 - Inclusao Unid Consumidora
                If Strings.Left(astrIdClassComercial, 5) = "30.02" Then
                    ' 30.02 passes zero meter and branch ids with status "C". The AtualizaDadosUC
                    ' calls differ only in the status letter and the meter and branch values taken
                    ' from the form fields.
                    AtualizaDadosUC(astrIdClassComercial, strGrupo, lngIdUnid, "C", 0, "", 0)
                    '30.03 - Justaposição de Ramal
                ElseIf Strings.Left(astrIdClassComercial, 5) = "30.03" Then
                    ' 30.03 restores the OS meter (ilngIdMedidorOS / istrNrMedidorOS). 30.10 and
                    ' 30.08 below restore the previous meter (…Ant) and mark the OS meter "V"
                    ' through AtualizaDadosMedidor.
                    AtualizaDadosUC(astrIdClassComercial, strGrupo, lngIdUnid, "L", ilngIdMedidorOS, istrNrMedidorOS, 0)

                    '30.10 - Mudança de Ramal
                ElseIf Strings.Left(astrIdClassComercial, 5) = "30.10" Then
                    AtualizaDadosUC(astrIdClassComercial, strGrupo, lngIdUnid, "", ilngIdMedidorOSAnt, istrNrMedidorOSAnt, 0)
                    AtualizaDadosMedidor(ilngIdMedidorOS, "V")

                    '30.08 - Inclusao de Medidor
                ElseIf Strings.Left(astrIdClassComercial, 5) = "30.08" Then
                    AtualizaDadosUC(astrIdClassComercial, strGrupo, lngIdUnid, "", ilngIdMedidorOSAnt, istrNrMedidorOSAnt, 0)
                    AtualizaDadosMedidor(ilngIdMedidorOS, "V")
                ElseIf Strings.Left(astrIdClassComercial, 8) = "30.12.04" Then
                    If astrStatusSub = "Aprovada" Then
                        AtualizaDadosUC(astrIdClassComercial, strGrupo, lngIdUnid, "L", 0, "", ilngIdRamalOS)

                    End If
                ElseIf Strings.Left(astrIdClassComercial, 8) = "30.12.05" Then
                    If astrStatusSub = "Aprovada" Then
                        AtualizaDadosUC(astrIdClassComercial, strGrupo, lngIdUnid, "L", 0, "", ilngIdRamalOSAnt)

                        AtualizaDadosRamal(ilngIdRamalOS, "D")

                    End If
                ElseIf Strings.Left(astrIdClassComercial, 8) = "30.12.12" Then
                    If astrStatusSub = "Aprovada" Then
                        AtualizaDadosUC(astrIdClassComercial, strGrupo, lngIdUnid, "L", ilngIdMedidorOS, istrNrMedidorOS, ilngIdRamalOS)
                    End If
                ElseIf Strings.Left(astrIdClassComercial, 8) = "30.12.13" Then
                    AtualizaDadosUC(astrIdClassComercial, strGrupo, lngIdUnid, "L", 0, "", 0)

                ElseIf Strings.Left(astrIdClassComercial, 8) = "30.12.07" Then
                    ' 30.12.07 and 30.12.06 use the meter and branch ids held for the UC (…UC
                    ' fields), not the OS ones. They apply opposite flags: "D"/"V"/"D" here,
                    ' "L"/"I"/"I" for 30.12.06. Both then clear the UC audit rows.
                    If astrStatusSub = "Aprovada" Then
                        AtualizaDadosUC(astrIdClassComercial, strGrupo, lngIdUnid, "D", 0, "", 0)
                        AtualizaDadosMedidor(ilngIdMedidorUC, "V")
                        AtualizaDadosRamal(ilngIdRamalUC, "D")
                        '30.12.07 - Medição Auditada após laudo tensão
                        Exclui_Registro_uc_auditoria(adblProtocolo, alngProtocoloSub, astrIdClassComercial)

                    End If
                ElseIf Strings.Left(astrIdClassComercial, 8) = "30.12.06" Then
                    If astrStatusSub = "Aprovada" Then
                        AtualizaDadosUC(astrIdClassComercial, strGrupo, lngIdUnid, "L", ilngIdMedidorUC, istrNrMedidorUC, ilngIdRamalUC)
                        AtualizaDadosMedidor(ilngIdMedidorUC, "I")
                        AtualizaDadosRamal(ilngIdRamalUC, "I")
                        Exclui_Registro_uc_auditoria(adblProtocolo, alngProtocoloSub, astrIdClassComercial)
                    End If
                End If

            ElseIf istrEvento = "Excluido" Then

                ' Deletes the `os` row instead of updating it. The history entry inserted above
                ' stays, marked "EXCLUÍDA".
                Exclui_Registro("os", strFiltro_OS_Sub_Parent & IIf(astrIdClassComercial.Trim <> "", " AND `id_class_comercial` = '" & classPrincipal.SetStringMySql(astrIdClassComercial, True) & "' ", ""))

            End If
            ' Reached only if no step threw, so every change made since START TRANSACTION is
            ' committed together.
            classMySQL.dbConnection.Execute("COMMIT")

            EstornaTabela_Os = True

        Catch ex As Exception
            ' Any exception in the block lands here, including one from the lookups before START
            ' TRANSACTION. In that case a ROLLBACK is sent with no transaction opened by this
            ' method.
            classMySQL.dbConnection.Execute("ROLLBACK")

            EstornaTabela_Os = False
        End Try

    End Function

    ''' <summary>
    ''' For 30.06 and 30.07 only the newest history row of the protocol/sub is targeted, found by
    ''' MAX(`id`). For other classifications every history row of the protocol/sub matches.
    ''' </summary>
    Private Sub Exclui_Registro_os_historico(ByVal adblProtocolo As Double, ByVal alngProtocolo_Sub As Long, ByVal astrIdClassComercial As String)

        Dim strTabela As String = "`os_historico`"
        Dim strFiltro As String = "`id_atendimento` = " & classPrincipal.SetDoubleMySql(adblProtocolo) & " AND `id_sub` = " & alngProtocolo_Sub
        Dim dblIdHistorico As Double = 0

        If Strings.Left(astrIdClassComercial, 5) = "30.06" Or Strings.Left(astrIdClassComercial, 5) = "30.07" Then
            ' If no row exists, the lookup returns the default 0, and the `id` clause below is
            ' left off.
            dblIdHistorico = classPrincipal.GetValorCampoTabela("MAX(`id`) `id`", "`os_historico`", strFiltro, 0, True)
        End If

        ' The same filter string goes to both calls, so the rows handed to
        ' SalvaRegistro_Estorno_Exclusao are exactly the ones deleted next.
        SalvaRegistro_Estorno_Exclusao(strTabela, strFiltro & IIf(dblIdHistorico > 0, " AND `id` = " & classPrincipal.SetDoubleMySql(dblIdHistorico), ""))

        Exclui_Registro(strTabela, strFiltro & IIf(dblIdHistorico > 0, " AND `id` = " & classPrincipal.SetDoubleMySql(dblIdHistorico), ""))

    End Sub

    ''' <summary>
    ''' Writes one `os_historico` row for the protocol. When a FatWin unit id is known, it also
    ''' appends the same text to that unit's own history column.
    ''' </summary>
    Private Sub Insere_Registro_os_historico(ByVal adblProtocolo As Double, ByVal alngProtocolo_Sub As Long, ByVal astrIdClassComercial As String, _
                                             ByVal astrDsClassComercial As String, ByVal astrGrupo As String, ByVal alngUnidId As Long)

        Dim ins As String = ""
        Dim strHistorico As String

        ' Example: protocol 1234, sub 2, class "30.02", description "X", event "Estornado" gives
        ' "{1234-2} 30.02-X: O.S. ESTORNADA". A class starting with "20" gives ": RECLAMAÇÃO "
        ' instead.
        strHistorico = "{" & adblProtocolo & "-" & alngProtocolo_Sub & "} " & _
            astrIdClassComercial & "-" & astrDsClassComercial & _
            IIf(Strings.Left(astrIdClassComercial, 2) = "20", ": RECLAMAÇÃO ", ": O.S. ") & IIf(istrEvento = "Estornado", "ESTORNADA", "EXCLUÍDA")


        ' The escaped text is reused for both the insert and the FatWin update.
        strHistorico = classPrincipal.SetStringMySql(strHistorico, True)

        ins = "INSERT INTO `os_historico` SET "

        ins = ins & "`historico` = '" & strHistorico & "', "
        ins = ins & "`data` = CURRENT_TIMESTAMP(), "
        ' Non-numeric UC or consumer text boxes are stored as 0. The reclaimant id is always 0
        ' here.
        ins = ins & "`id_uc` = " & IIf(IsNumeric(txtIdUc.Text), txtIdUc.Text, 0) & ", "
        ins = ins & "`id_consumidor` = " & IIf(IsNumeric(txtIdConsumidor.Text), txtIdConsumidor.Text, 0) & ", "
        ins = ins & "`id_reclamante` = 0, "
        ins = ins & "`id_atendimento` = " & adblProtocolo & ", "
        ins = ins & "`id_sub` = " & alngProtocolo_Sub & ", "
        ins = ins & "`id_usuario` = " & classPrincipal.usuario.id & ", "
        ins = ins & "`data_hora_usuario` = CURRENT_TIMESTAMP() "

        classMySQL.dbConnection.Execute(ins)

        ' A unit id of 0, which is the lookup default, skips the FatWin update entirely.
        If alngUnidId > 0 Then

            ' The date-time prefix is added only when the text does not already start with "[", so
            ' the unit history gets "[dd/MM/yyyy HH:mm]: " in front.
            If Strings.Left(strHistorico, 1) <> "[" Then
                strHistorico = "[" & Format(classPrincipal.GetDataHoraMySQL, "dd/MM/yyyy HH:mm") & "]: " & strHistorico
            End If

            ' The table name is "unid" plus the lowercased group, in the database named by
            ' strBD_FatWin. For example, group "B" gives `unidb`.
            ins = "UPDATE `" & classPrincipal.strBD_FatWin & "`.`unid" & LCase(astrGrupo) & "` "
            ' The CRLF separator is inserted only when the existing history is non-empty after
            ' trimming. A NULL or blank history therefore becomes just the new text.
            ins = ins & "SET `historico` = CONCAT(IFNULL(`historico`, ''), IF(`historico` IS NULL OR LENGTH(TRIM(`historico`)) = 0, '', CONVERT(""" & _
                "\r\n" & """ USING latin1)), CONVERT(""" & strHistorico & """ USING latin1)) "

            ins = ins & "WHERE `unid_id` = " & alngUnidId & " "

            classMySQL.dbConnection.Execute(ins)

        End If

    End Sub

    ''' <summary>
    ''' Matches on protocol, sub and the exact classification. With a blank classification, only
    ''' rows whose `id_class_comercial` compares equal to the escaped blank value match.
    ''' </summary>
    Private Sub Exclui_Registro_comunicacao(ByVal adblProtocolo As Double, ByVal alngProtocolo_Sub As Long, ByVal astrIdClassComercial As String)

        Dim strTabela As String = "`comunicacao`"
        Dim strFiltro As String = "`protocolo` = " & classPrincipal.SetDoubleMySql(adblProtocolo) & " AND `protocolo_sub` = " & alngProtocolo_Sub & _
            " AND `id_class_comercial` = '" & classPrincipal.SetStringMySql(astrIdClassComercial, True) & "' "


        SalvaRegistro_Estorno_Exclusao(strTabela, strFiltro)

        Exclui_Registro(strTabela, strFiltro)

    End Sub

    ''' <summary>
    ''' Collaborator rows are cleared before the conclusion rows. The collaborator filter ignores
    ''' the classification, so every collaborator row of the protocol/sub is removed.
    ''' </summary>
    Private Sub Exclui_Registro_os_conclusao(ByVal adblProtocolo As Double, ByVal alngProtocolo_Sub As Long, ByVal astrIdClassComercial As String)

        Dim strFiltro As String
        Dim strTabela As String = ""

        strFiltro = "`id` = " & classPrincipal.SetDoubleMySql(adblProtocolo) & " AND `id_sub` = " & alngProtocolo_Sub

        strTabela = "`os_conclusao_colaborador`"
        SalvaRegistro_Estorno_Exclusao(strTabela, strFiltro)

        Exclui_Registro(strTabela, strFiltro)

        strTabela = "`os_conclusao`"
        ' The conclusion table gets the classification clause only when a non-blank one is given,
        ' matching how the `os` row is filtered.
        SalvaRegistro_Estorno_Exclusao(strTabela, strFiltro & IIf(astrIdClassComercial.Trim <> "", " AND `id_class_comercial` = '" & classPrincipal.SetStringMySql(astrIdClassComercial, True) & "' ", ""))

        Exclui_Registro(strTabela, strFiltro & IIf(astrIdClassComercial.Trim <> "", " AND `id_class_comercial` = '" & classPrincipal.SetStringMySql(astrIdClassComercial, True) & "' ", ""))

    End Sub

    ''' <summary>
    ''' Uses the `protocolo`/`sub_protocolo` column names of this table, not the `id`/`id_sub` pair
    ''' used for `os`.
    ''' </summary>
    Private Sub Exclui_Registro_os_cancelamento(ByVal adblProtocolo As Double, ByVal alngProtocolo_Sub As Long)

        Dim strTabela As String = "`os_cancelamento`"
        Dim strFiltro As String

        strFiltro = "`protocolo` = " & classPrincipal.SetDoubleMySql(adblProtocolo) & " AND `sub_protocolo` = " & alngProtocolo_Sub

        SalvaRegistro_Estorno_Exclusao(strTabela, strFiltro)

        Exclui_Registro(strTabela, strFiltro)

    End Sub

    ''' <summary>
    ''' The reason rows are cleared before the rejection rows themselves, both by protocol/sub.
    ''' </summary>
    Private Sub Exclui_Registro_os_reprovacao(ByVal adblProtocolo As Double, ByVal alngProtocolo_Sub As Long)

        Dim strFiltro As String
        Dim strTabela As String = ""

        strFiltro = "`protocolo` = " & classPrincipal.SetDoubleMySql(adblProtocolo) & " AND `sub_protocolo` = " & alngProtocolo_Sub

        strTabela = "`os_reprovacao_motivo`"
        SalvaRegistro_Estorno_Exclusao(strTabela, strFiltro)

        Exclui_Registro(strTabela, strFiltro)

        strTabela = "`os_reprovacao`"
        SalvaRegistro_Estorno_Exclusao(strTabela, strFiltro)

        Exclui_Registro(strTabela, strFiltro)

    End Sub

    ''' <summary>
    ''' The meter-link filter is narrowed by classification the same way as the conclusion filter.
    ''' </summary>
    Private Sub Exclui_Registro_rel_medidores(ByVal adblProtocolo As Double, ByVal alngProtocolo_Sub As Long, ByVal astrIdClassComercial As String)

        Dim strTabela As String = "`rel_medidores`"
        Dim strFiltro As String = "`id` = " & classPrincipal.SetDoubleMySql(adblProtocolo) & " AND `id_sub` = " & alngProtocolo_Sub & _
        IIf(astrIdClassComercial.Trim <> "", " AND `id_class_comercial` = '" & classPrincipal.SetStringMySql(astrIdClassComercial, True) & "' ", "")

        SalvaRegistro_Estorno_Exclusao(strTabela, strFiltro)

        Exclui_Registro(strTabela, strFiltro)

    End Sub

    ''' <summary>
    ''' Table-qualified column names keep the parent filter unambiguous when it is embedded in the
    ''' EXISTS subqueries below.
    ''' </summary>
    Private Sub Exclui_Registro_os_agenda(ByVal adblProtocolo As Double, ByVal alngProtocolo_sub As Long)

        Dim strTabela As String = "`os_agenda`"
        Dim strFiltro As String = strTabela & ".`protocolo` = " & classPrincipal.SetDoubleMySql(adblProtocolo) & " AND " & _
            strTabela & ".`sub_protocolo` = " & alngProtocolo_sub
        Dim strTabela_sub As String = ""
        Dim strFiltro_sub As String = ""

        strTabela_sub = "`os_agenda_veiculos`"

        ' Selects child rows whose `id_os_agenda` points at an agenda row of this protocol/sub.
        ' This only works while those agenda rows still exist.
        strFiltro_sub = "EXISTS(" & _
            "SELECT * FROM " & strTabela & " " & _
            "WHERE " & strTabela & ".`id` =  " & strTabela_sub & ".`id_os_agenda` AND " & strFiltro & _
            ") "

        SalvaRegistro_Estorno_Exclusao(strTabela_sub, strFiltro_sub)

        Exclui_Registro(strTabela_sub, strFiltro_sub)

        strTabela_sub = "`os_agenda_notas`"

        strFiltro_sub = "EXISTS(" & _
            "SELECT * FROM " & strTabela & " " & _
            "WHERE " & strTabela & ".`id` =  " & strTabela_sub & ".`id_os_agenda` AND " & strFiltro & _
            ") "

        SalvaRegistro_Estorno_Exclusao(strTabela_sub, strFiltro_sub)

        Exclui_Registro(strTabela_sub, strFiltro_sub)

        strTabela_sub = "`os_agenda_equipe`"

        strFiltro_sub = "EXISTS(" & _
            "SELECT * FROM " & strTabela & " " & _
            "WHERE " & strTabela & ".`id` =  " & strTabela_sub & ".`id_os_agenda` AND " & strFiltro & _
            ") "

        SalvaRegistro_Estorno_Exclusao(strTabela_sub, strFiltro_sub)

        Exclui_Registro(strTabela_sub, strFiltro_sub)



        ' The agenda rows go last. Deleting them first would leave the three EXISTS filters above
        ' matching nothing, and the child rows would remain.
        SalvaRegistro_Estorno_Exclusao(strTabela, strFiltro)

        Exclui_Registro(strTabela, strFiltro)

    End Sub

    ''' <summary>
    ''' Same save-then-delete pattern, keyed by protocol, sub and exact classification.
    ''' </summary>
    Private Sub Exclui_Registro_analise_perturbacao(ByVal adblProtocolo As Double, ByVal alngProtocolo_Sub As Long, ByVal astrIdClassComercial As String)

        Dim strTabela As String = "`analise_perturbacao`"
        Dim strFiltro As String = "`protocolo` = " & classPrincipal.SetDoubleMySql(adblProtocolo) & " AND `sub_protocolo` = " & alngProtocolo_Sub & _
            " AND `id_class_comercial` = '" & classPrincipal.SetStringMySql(astrIdClassComercial, True) & "' "

        SalvaRegistro_Estorno_Exclusao(strTabela, strFiltro)

        Exclui_Registro(strTabela, strFiltro)

    End Sub

    Private Sub Exclui_Registro_laudo_dano_eletrico(ByVal adblProtocolo As Double, ByVal alngProtocolo_Sub As Long, ByVal astrIdClassComercial As String)

        Dim strTabela As String = "`laudo_dano_eletrico`"
        Dim strFiltro As String = "`protocolo` = " & classPrincipal.SetDoubleMySql(adblProtocolo) & " AND `sub_protocolo` = " & alngProtocolo_Sub & _
            " AND `id_class_comercial` = '" & classPrincipal.SetStringMySql(astrIdClassComercial, True) & "' "

        SalvaRegistro_Estorno_Exclusao(strTabela, strFiltro)

        Exclui_Registro(strTabela, strFiltro)

    End Sub

    ''' <summary>
    ''' Matches every equipment row of the protocol/sub, with no classification clause.
    ''' </summary>
    Private Sub Exclui_Registro_reclamacao_equipamento(ByVal adblProtocolo As Double, ByVal alngProtocolo_Sub As Long)

        Dim strTabela As String = "`reclamacao_equipamento`"
        Dim strFiltro As String = "`protocolo` = " & classPrincipal.SetDoubleMySql(adblProtocolo) & " AND `sub_protocolo` = " & alngProtocolo_Sub

        SalvaRegistro_Estorno_Exclusao(strTabela, strFiltro)

        Exclui_Registro(strTabela, strFiltro)

    End Sub

    Private Sub Exclui_Registro_laudo_tensao(ByVal adblProtocolo As Double, ByVal alngProtocolo_Sub As Long, ByVal astrIdClassComercial As String)

        Dim strTabela As String = "`laudo_tensao`"
        ' The parent filter includes the classification, so only detail rows of reports with that
        ' classification are cleared below.
        Dim strFiltro As String = strTabela & ".`protocolo` = " & classPrincipal.SetDoubleMySql(adblProtocolo) & " AND " & _
            strTabela & ".`protocolo_sub` = " & alngProtocolo_Sub & " AND `id_class_comercial` = '" & classPrincipal.SetStringMySql(astrIdClassComercial, True) & "' "
        Dim strTabela_sub As String = ""
        Dim strFiltro_sub As String = ""

        strTabela_sub = "`laudo_tensao_det`"

        ' Detail rows link to the report through `id_laudo`. They are handled before the report
        ' for the same reason as the agenda children.
        strFiltro_sub = "EXISTS(" & _
            "SELECT * FROM " & strTabela & " " & _
            "WHERE " & strTabela & ".`id` =  " & strTabela_sub & ".`id_laudo` AND " & strFiltro & _
            ") "

        SalvaRegistro_Estorno_Exclusao(strTabela_sub, strFiltro_sub)

        Exclui_Registro(strTabela_sub, strFiltro_sub)

        SalvaRegistro_Estorno_Exclusao(strTabela, strFiltro)

        Exclui_Registro(strTabela, strFiltro)

    End Sub

    ''' <summary>
    ''' Matches every meter-check report of the protocol/sub.
    ''' </summary>
    Private Sub Exclui_Registro_afericao_medidor(ByVal adblProtocolo As Double, ByVal alngProtocolo_Sub As Long)

        Dim strTabela As String = "`afericao_medidor_laudo`"
        Dim strFiltro As String = "`protocolo` = " & classPrincipal.SetDoubleMySql(adblProtocolo) & " AND `sub_protocolo` = " & alngProtocolo_Sub

        SalvaRegistro_Estorno_Exclusao(strTabela, strFiltro)

        Exclui_Registro(strTabela, strFiltro)

    End Sub

    Private Sub Exclui_Registro_os_parcela(ByVal adblProtocolo As Double, ByVal alngProtocolo_sub As Long)

        Dim strTabela As String = "`os_parcela`"
        Dim strFiltro As String = strTabela & ".`protocolo` = " & classPrincipal.SetDoubleMySql(adblProtocolo) & " AND " & _
            strTabela & ".`sub_protocolo` = " & alngProtocolo_sub
        Dim strTabela_sub As String = ""
        Dim strFiltro_sub As String = ""

        strTabela_sub = "`os_parcela_nf`"

        ' Invoice and detail rows link through `id_parcela`. Both child tables are cleared while
        ' the instalment rows still exist, so the EXISTS filters can find them.
        strFiltro_sub = "EXISTS(" & _
            "SELECT * FROM " & strTabela & " " & _
            "WHERE " & strTabela & ".`id` =  " & strTabela_sub & ".`id_parcela` AND " & strFiltro & _
            ") "

        SalvaRegistro_Estorno_Exclusao(strTabela_sub, strFiltro_sub)

        Exclui_Registro(strTabela_sub, strFiltro_sub)

        strTabela_sub = "`os_parcela_det`"

        strFiltro_sub = "EXISTS(" & _
            "SELECT * FROM " & strTabela & " " & _
            "WHERE " & strTabela & ".`id` =  " & strTabela_sub & ".`id_parcela` AND " & strFiltro & _
            ") "

        SalvaRegistro_Estorno_Exclusao(strTabela_sub, strFiltro_sub)

        Exclui_Registro(strTabela_sub, strFiltro_sub)

        ' The instalment rows are removed last, after both child tables.
        SalvaRegistro_Estorno_Exclusao(strTabela, strFiltro)

        Exclui_Registro(strTabela, strFiltro)

    End Sub


End Class
