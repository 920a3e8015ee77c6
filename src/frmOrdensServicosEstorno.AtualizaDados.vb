Imports ADODB
Imports Modulos

Partial Public Class frmOrdensServicosEstorno
    Inherits System.Windows.Forms.Form

#Region "Declarações"

#End Region

#Region "Funções Privadas"

    ''' <summary>
    ''' Deletes the uc_auditoria rows for one protocol, sub-protocol and class code. The protocol is
    ''' a Double formatted by SetDoubleMySql, and the class code is quoted as text.
    ''' </summary>
    Private Sub Exclui_Registro_uc_auditoria(adblProtocolo As Double, alngProtocolo_sub As Long, astrIdClassComercial As String)
        Dim lstrTabela As String
        Dim lstrCriterio As String

        lstrTabela = "`uc_auditoria`"
        lstrCriterio = "`protocolo` = " & classPrincipal.SetDoubleMySql(adblProtocolo) &
                       " AND `sub_protocolo` = " & alngProtocolo_sub &
                       " AND `id_class_comercial` = '" & astrIdClassComercial & "' "
        Me.Exclui_Registro(lstrTabela, lstrCriterio)

    End Sub

    ''' <summary>
    ''' Runs a DELETE with a caller-built criterion. An empty criterion leaves a bare WHERE, which
    ''' MySQL rejects with a syntax error.
    ''' </summary>
    Private Sub Exclui_Registro(astrTabela As String, astrCriterio As String)
        Dim lstrQuery As String

        lstrQuery = "DELETE " & _
                    "FROM " & astrTabela & _
                    " WHERE " & astrCriterio
        classMySQL.dbConnection.Execute(lstrQuery)

    End Sub

    ''' <summary>
    ''' The caller supplies the whole SET list as "col = value, ..." and the WHERE criterion as raw
    ''' SQL text.
    ''' </summary>
    Private Sub Estorna_Registro(astrTabela As String, astrCampos_Valores As String, astrCriterio As String)
        Dim lstrQuery As String

        lstrQuery = "UPDATE " & astrTabela &
                    " SET " & astrCampos_Valores &
                    " WHERE " & astrCriterio
        classMySQL.dbConnection.Execute(lstrQuery)

    End Sub

    ''' <summary>
    ''' Builds one comma-separated SET list for the uc row in txtIdUc. Each piece gets a leading
    ''' comma only when the list already has content. For example, situacao "A" with meter 12 "M1"
    ''' yields "`situacao` = 'A' , `id_medidor` = 12 , `numero_medidor` = 'M1'". It then inactivates
    ''' the given meter and service line, and mirrors the changes into the database named by
    ''' strBD_FatWin.
    ''' </summary>
    Private Sub AtualizaDadosUC(astrIdClasComercial As String,
                                astrGrupo As String,
                                alngUnidId As Long,
                                Optional ByVal astrSituacao As String = "",
                                Optional ByVal alngIdMedidor As Long = 0,
                                Optional ByVal astrNrMedidor As String = "",
                                Optional ByVal alngIdRamal As Long = 0)
        Dim lstrQuery As String
        Dim lstrQueryFields As String

        lstrQuery = ""
        lstrQueryFields = ""

        If astrSituacao.Trim <> "" Then
            lstrQueryFields = lstrQueryFields & IIf(lstrQueryFields.Trim <> "", ",", "") & " `situacao` = '" & astrSituacao & "' "
        End If

        If alngIdMedidor > 0 Then
            lstrQueryFields = lstrQueryFields & IIf(lstrQueryFields.Trim <> "", ",", "") & " `id_medidor` = " & alngIdMedidor & " "
            lstrQueryFields = lstrQueryFields & IIf(lstrQueryFields.Trim <> "", ",", "") & " `numero_medidor` = '" & astrNrMedidor & "' "
        End If

        If alngIdRamal > 0 Then
            lstrQueryFields = lstrQueryFields & IIf(lstrQueryFields.Trim <> "", ",", "") & " `id_ramal` = " & alngIdRamal & " "
        End If

        ' Only the first five characters are compared, so "30.03" and any sub-code that starts
        ' with it clear data_desligamento.
        If Microsoft.VisualBasic.Left(astrIdClasComercial, 5) = "30.03" Then
            lstrQueryFields = lstrQueryFields & IIf(lstrQueryFields.Trim <> "", ",", "") & " `data_desligamento` = NULL "
        End If

        ' Restores phase, connection phase and voltage from the form fields istrUc*Ant, so those
        ' fields must be loaded before this call.
        If Microsoft.VisualBasic.Left(astrIdClasComercial, 5) = "30.08" Then
            lstrQueryFields = lstrQueryFields & IIf(lstrQueryFields.Trim <> "", ",", "") & " `tipo_fase` = '" & istrUcTipoFaseAnt & "' "
            lstrQueryFields = lstrQueryFields & IIf(lstrQueryFields.Trim <> "", ",", "") & " `fase_ligacao` = '" & istrUcFaseLigacaoAnt & "' "
            lstrQueryFields = lstrQueryFields & IIf(lstrQueryFields.Trim <> "", ",", "") & " `tensao` = '" & istrUcTensaoAnt & "' "
        End If

        ' The UPDATE runs only when at least one column was added. Long.Parse throws if txtIdUc
        ' does not hold an integer.
        If lstrQueryFields.Trim <> "" Then
            lstrQuery = "UPDATE `uc` SET " & lstrQueryFields
            lstrQuery = lstrQuery & " WHERE `id` = " & Long.Parse(txtIdUc.Text.Trim)
            classMySQL.dbConnection.Execute(lstrQuery)
        End If


        'INATIVA O MEDIDOR

        If alngIdMedidor > 0 Then

            ' A positive meter id is also marked 'I' in the medidor table of the strBD_Medicao
            ' database.
            lstrQuery = "UPDATE `" & classPrincipal.strBD_Medicao & "`.`medidor` SET `situacao` = 'I' WHERE `id` = " & alngIdMedidor & " "
            classMySQL.dbConnection.Execute(lstrQuery)

        End If


        'INATIVA O RAMAL

        If alngIdRamal > 0 Then

            lstrQuery = "UPDATE `" & classPrincipal.strBD_Medicao & "`.`ramal` SET `situacao` = 'I' "

            ' Unlike the prefix tests above, this is an exact match on "30.03" or "30.12.04". Only
            ' then is data_desativacao of the service line cleared.
            If astrIdClasComercial = "30.03" Or _
               astrIdClasComercial = "30.12.04" Then

                lstrQuery = lstrQuery & ",`data_desativacao` = NULL"

            End If

            lstrQuery = lstrQuery & " WHERE `id` = " & alngIdRamal & " "
            classMySQL.dbConnection.Execute(lstrQuery)

        End If

        'ATUALIZA O FATWIN
        If astrGrupo.Trim <> "" And alngUnidId > 0 Then

            'Seta os campos do update
            lstrQueryFields = ""
            ' The field list is rebuilt for the second database with its own column names.
            ' id_ramal has no counterpart here, and this block runs only for a non-blank group and
            ' a positive unit id.
            If astrSituacao.Trim <> "" Then
                lstrQueryFields = lstrQueryFields & IIf(lstrQueryFields.Trim <> "", ",", "") & " `situacao` = '" & astrSituacao & "' "
            End If
            If alngIdMedidor > 0 Then
                lstrQueryFields = lstrQueryFields & IIf(lstrQueryFields.Trim <> "", ",", "") & " `idmedidor` = " & alngIdMedidor & " "
                lstrQueryFields = lstrQueryFields & IIf(lstrQueryFields.Trim <> "", ",", "") & " `num` = '" & astrNrMedidor & "' "
                lstrQueryFields = lstrQueryFields & IIf(lstrQueryFields.Trim <> "", ",", "") & " `eletr` = '" & astrNrMedidor & "' "
                ' The three meter columns receive the meter number when it is numeric and 0
                ' otherwise. A number such as "A12" stores 0.
                lstrQueryFields = lstrQueryFields & IIf(lstrQueryFields.Trim <> "", ",", "") & " `medkw` = '" & IIf(IsNumeric(astrNrMedidor), astrNrMedidor, 0) & "' "
                lstrQueryFields = lstrQueryFields & IIf(lstrQueryFields.Trim <> "", ",", "") & " `medkvarh` = '" & IIf(IsNumeric(astrNrMedidor), astrNrMedidor, 0) & "' "
                lstrQueryFields = lstrQueryFields & IIf(lstrQueryFields.Trim <> "", ",", "") & " `medkvark` = '" & IIf(IsNumeric(astrNrMedidor), astrNrMedidor, 0) & "' "
            End If

            If Microsoft.VisualBasic.Left(astrIdClasComercial, 5) = "30.03" Then
                lstrQueryFields = lstrQueryFields & IIf(lstrQueryFields.Trim <> "", ",", "") & " `data_desligamento` = NULL "
            End If

            If Microsoft.VisualBasic.Left(astrIdClasComercial, 5) = "30.08" Then
                lstrQueryFields = lstrQueryFields & IIf(lstrQueryFields.Trim <> "", ",", "") & " `fase` = '" & istrUcTipoFaseAnt & "' "
                lstrQueryFields = lstrQueryFields & IIf(lstrQueryFields.Trim <> "", ",", "") & " `faselig` = '" & istrUcFaseLigacaoAnt & "' "
                lstrQueryFields = lstrQueryFields & IIf(lstrQueryFields.Trim <> "", ",", "") & " `tensao` = '" & istrUcTensaoAnt & "' "
            End If

            If lstrQueryFields.Trim <> "" Then
                ' The table name comes from the lowercased group, so group "B" updates `unidb` by
                ' unid_id.
                lstrQuery = "UPDATE " & classPrincipal.strBD_FatWin & ".`unid" & astrGrupo.ToLower & "` SET " & lstrQueryFields
                lstrQuery = lstrQuery & " WHERE `unid_id` = " & alngUnidId
                classMySQL.dbConnection.Execute(lstrQuery)
            End If

            'INATIVA O MEDIDOR

            If alngIdMedidor > 0 Then

                ' The inactivated meter gets idsituacao 1, the same code AtualizaDadosMedidor uses
                ' for situation "I".
                lstrQuery = "UPDATE " & classPrincipal.strBD_FatWin & ".`medidores` SET `idsituacao` = 1 WHERE `id` = " & alngIdMedidor & " "
                classMySQL.dbConnection.Execute(lstrQuery)

            End If

        End If

    End Sub

    ''' <summary>
    ''' Writes the situation to the meter in both databases. "I" maps to idsituacao 1 and any other
    ''' value maps to 7.
    ''' </summary>
    Private Sub AtualizaDadosMedidor(alngIdMedidor As Long,
                                     astrSituacao As String)
        Dim lstrQuery As String

        lstrQuery = "UPDATE `" & classPrincipal.strBD_Medicao & "`.`medidor` SET `situacao` = '" & astrSituacao & "' WHERE `id` = " & alngIdMedidor & " "
        classMySQL.dbConnection.Execute(lstrQuery)


        'ATUALIZA NO DATABASE `fatwin`
        lstrQuery = ""
        lstrQuery = lstrQuery & "UPDATE " & classPrincipal.strBD_FatWin & ".medidores "
        lstrQuery = lstrQuery & "   SET idsituacao = " & IIf(astrSituacao = "I", 1, 7) & " "
        lstrQuery = lstrQuery & " WHERE id = " & alngIdMedidor & " "

        classMySQL.dbConnection.Execute(lstrQuery)


    End Sub

    ''' <summary>
    ''' Sets the service line situation. Only situation "D" also clears data_desativacao.
    ''' </summary>
    Private Sub AtualizaDadosRamal(alngIdRamal As Long,
                                   astrSituacao As String)
        Dim lstrQuery As String

        lstrQuery = "UPDATE `" & classPrincipal.strBD_Medicao & "`.`ramal` SET `situacao` = '" & astrSituacao & "' " & _
                    IIf(astrSituacao = "D", ", `data_desativacao` = NULL", "") & _
                    " WHERE `id` = " & alngIdRamal & " "
        classMySQL.dbConnection.Execute(lstrQuery)

    End Sub

    ''' <summary>
    ''' Copies the matching rows into the table named "e_" plus the table name without backticks, so
    ''' "`uc_auditoria`" goes to `e_uc_auditoria`. Each copied row gets the source columns followed
    ''' by the audit columns in this order, and the target table must match that layout. The copy
    ''' reflects the rows as they currently are, so it has to run before they are deleted or
    ''' changed. Backslashes and single quotes in the text values are escaped.
    ''' </summary>
    Private Sub SalvaRegistro_Estorno_Exclusao(astrTabela As String, astrCriterio As String)
        Dim lstrQuery As String

        lstrQuery = ""

        lstrQuery = "INSERT INTO `e_" & astrTabela.Replace("`", "") & "` " &
                    " (SELECT " & astrTabela & ".*, " &
                    "         0 `id_auditoria`, " &
                    "         CURRENT_TIMESTAMP() `data_auditoria`, " &
                    "         '" & istrEvento & "' `evento_auditoria`, " &
                    "          " & classPrincipal.GetValorComboBoxDDS(cmbMotivos, 0) & " `id_motivo_estorno_exclusao`, " &
                    "         '" & classPrincipal.GetValorComboBoxDDS(cmbMotivos, 1).ToString.Replace("\", "\\").Replace("'", "\'") & "' `ds_motivo_estorno_exclusao`, " &
                    "         '" & txtMotivo.Text.Replace("\", "\\").Replace("'", "\'") & "' `ds_motivo_estorno_exclusao_outros`, " &
                    "          " & classPrincipal.usuario.id & " `id_usuario_auditoria`, " &
                    "         '" & classPrincipal.usuario.nome.Replace("\", "\\").Replace("'", "\'") & "' `nome_usuario_auditoria` " &
                    "    FROM " & astrTabela &
                    "   WHERE " & astrCriterio & ") "
        classMySQL.dbConnection.Execute(lstrQuery)

    End Sub

    ''' <summary>
    ''' istrEvento is set before Estornar so SalvaRegistro_Estorno_Exclusao writes "Estornado" as
    ''' evento_auditoria.
    ''' </summary>
    Private Sub tsbEstornar_Click(sender As Object, e As EventArgs) Handles tsbEstornar.Click

        istrEvento = "Estornado"

        Estornar()

    End Sub

    ''' <summary>
    ''' Same path as reversal, recorded with event "Excluido".
    ''' </summary>
    Private Sub tsbExcluir_Click(sender As Object, e As EventArgs) Handles tsbExcluir.Click

        istrEvento = "Excluido"

        Estornar()

    End Sub

    ''' <summary>
    ''' Reloads cmbMotivos from motivo_estorno_exclusao using columns id and descricao, ordered by
    ''' id ascending. SalvaRegistro_Estorno_Exclusao reads columns 0 and 1 of this combo.
    ''' </summary>
    Private Sub btnRecarregaMotivos_Click(sender As Object, e As EventArgs) Handles btnRecarregaMotivos.Click

        classPrincipal.CarregaTabelaComboBox(Me.cmbMotivos, "motivo_estorno_exclusao", "id", "descricao", "", "id", "ASC", Nothing, True)

    End Sub

    ''' <summary>
    ''' Returns the id of a uc that uses the same meter, excluding the current uc when txtIdUc is
    ''' numeric. A non-positive meter id returns 0 without querying, and 0 is also the default
    ''' passed when no row is found.
    ''' </summary>
    Private Function GetIdUc_Medidor(alngIdMedidor As Long) As Long

        If alngIdMedidor > 0 Then
            Return classPrincipal.GetValorCampoTabela("id", "uc", "id_medidor=" & alngIdMedidor & IIf(IsNumeric(txtIdUc.Text), " AND `id` <> " & txtIdUc.Text, ""), 0, True)
        Else
            Return 0
        End If

    End Function

    ''' <summary>
    ''' Checks for a class "30.10" order with this protocol. The sub-protocol, status and sub-status
    ''' filters are added only when they are positive or non-blank, so empty values widen the
    ''' search. No return type is declared, so the result is an Object.
    ''' </summary>
    Private Function VerificaExiste_TrocaMedidor(adblProtocolo As Double, alngProtocoloSub As Long, astrStatus As String, astrStatusSub As String)

        Return classPrincipal.VerificaRegistroTabela("`id`", "`os`", "`id` = " & classPrincipal.SetDoubleMySql(adblProtocolo) & IIf(alngProtocoloSub > 0, " AND `id_sub` = " & alngProtocoloSub, "") &
                                                                     " AND `id_class_comercial` = '30.10' " & IIf(astrStatus.Trim <> "", " AND `status` = '" & astrStatus & "' ", "") & IIf(astrStatusSub.Trim <> "", " AND `status_sub` = '" & astrStatusSub & "'", ""))

    End Function

    ''' <summary>
    ''' Same check as VerificaExiste_TrocaMedidor, for class "30.07".
    ''' </summary>
    Private Function VerificaExiste_AfericaoMedidor(adblProtocolo As Double, alngProtocoloSub As Long, astrStatus As String, astrStatusSub As String)

        Return classPrincipal.VerificaRegistroTabela("`id`", "`os`", "`id` = " & classPrincipal.SetDoubleMySql(adblProtocolo) & IIf(alngProtocoloSub > 0, " AND `id_sub` = " & alngProtocoloSub, "") &
                                                                     " AND `id_class_comercial` = '30.07' " & IIf(astrStatus.Trim <> "", " AND `status` = '" & astrStatus & "' ", "") & IIf(astrStatusSub.Trim <> "", " AND `status_sub` = '" & astrStatusSub & "'", ""))

    End Function

#End Region

End Class
