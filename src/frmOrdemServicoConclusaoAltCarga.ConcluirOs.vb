Imports ADODB
Imports Modulos

Partial Public Class frmOrdemServicoConclusaoAltCarga
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Concludes the work order identified by the form's protocolo and sub_protocolo fields as
    ''' approved or rejected. Values are read first, then the inspection and date rules are checked,
    ''' and all writes run inside one MySQL transaction. When rejected, Motivo_Reprovacao is stored
    ''' in os_reprovacao; on the approved path it is not used. The form closes at the end unless a
    ''' validation rule cleared ok.
    ''' </summary>
    Private Sub ConcluirOs(ByVal Aprovada As Boolean, Optional ByVal Motivo_Reprovacao As String = "")

        ' The UC, consumer and complainant ids are read outside the transaction, so they reflect
        ' the order as it stood when the button was pressed.
        Dim CodigoUC As Integer = 0
        Dim CodigoConsumidor As Integer = 0
        Dim CodigoReclamante As Integer = 0
        Dim CodigoMedidor As Integer = 0
        Dim CodigoRamal As Integer = 0
        ' Long, because the typed meter code is parsed with Long.TryParse and compared against the
        ' stored meter id further down.
        Dim CodigoMedidorInformado As Long = 0
        Dim FaseMedidorAnterior As String = ""
        Dim TipoMedidorAnterior As String = ""
        Dim FaseMedidor As String = ""
        Dim UCJaTemMedidor As Boolean = False
        Dim RamalUsadoPorOutra As Boolean = False
        ' Filled from the database server clock, not the workstation clock, and used as the upper
        ' limit for the conclusion date.
        Dim DataAtual As Date = Nothing
        ' Cleared by any failed validation rule. It blocks the transaction and also keeps the form
        ' open in the Finally block, so the user can correct the input.
        Dim ok As Boolean = True
        Dim tsql As String = ""

        Try

            'pega a data e hora atual no formato do mysql
            DataAtual = classPrincipal.GetDataHoraMySQL

            '#################################################################################################################################################
            'consulta a UC da ordem de serviço.
            CodigoUC = classPrincipal.GetValorCampoTabela("`id_uc`", "`os`",
                                                          "`id` = " & protocolo &
                                                          " AND `id_sub` = " & sub_protocolo, 0, True)

            ' Consumer id is only passed on to the meter report and to the order history; it is
            ' never written to the os tables here.
            CodigoConsumidor = classPrincipal.GetValorCampoTabela("`id_consumidor`", "`os`",
                                                                  "`id` = " & protocolo &
                                                                  " AND `id_sub` = " & sub_protocolo, 0, True)

            ' A complainant id of 0 is the condition that makes the order history entry be written
            ' near the end.
            CodigoReclamante = classPrincipal.GetValorCampoTabela("`id_reclamante`", "`os`",
                                                                  "`id` = " & protocolo &
                                                                  " AND `id_sub` = " & sub_protocolo, 0, True)

            ' Current meter and service drop of the UC, before any change. They are compared with
            ' the typed codes to detect a swap, and stored as the previous ids in os_conclusao.
            CodigoMedidor = classPrincipal.GetValorCampoTabela("`id_medidor`", "`uc`",
                                                               "`id`=" & CodigoUC, 0, True)

            CodigoRamal = classPrincipal.GetValorCampoTabela("`id_ramal`", "`uc`",
                                                             "`id`=" & CodigoUC, 0, True)

            ' Phase and type of the meter being replaced are captured before any update, so the
            ' removal row of the meter report gets the values from before the swap.
            FaseMedidorAnterior = classPrincipal.GetValorCampoTabela("descricao_tipo_fase",
                                                   classPrincipal.strBD_Medicao & ".`medidor`",
                                                   "id = " & CodigoMedidor, "", True)

            TipoMedidorAnterior = classPrincipal.GetValorCampoTabela("descricao_tipo_medidor",
                                                   classPrincipal.strBD_Medicao & ".`medidor`",
                                                   "id = " & CodigoMedidor, "", True)

            ' Non-numeric text becomes 0, so the lookups below run against id 0 instead of
            ' failing.
            If Not Long.TryParse(txtCodigoMedidor.Text, CodigoMedidorInformado) Then CodigoMedidorInformado = 0

            ' Phase of the typed meter, used for the installation row of the meter report.
            FaseMedidor = classPrincipal.GetValorCampoTabela("descricao_tipo_fase",
                                                  classPrincipal.strBD_Medicao & ".`medidor`",
                                                  "id = " & CodigoMedidorInformado, "", True)

            ' True only when a meter row with the typed id exists in the metering database. This
            ' gates the UC and meter updates on the approved path.
            UCJaTemMedidor = classPrincipal.VerificaRegistroTabela("id", classPrincipal.strBD_Medicao & ".`medidor`",
                                                               "`id` = " & CodigoMedidorInformado)

            ' True when some other UC points at the same service drop. In that case the old drop
            ' is not deactivated when the drop is replaced.
            RamalUsadoPorOutra = classPrincipal.VerificaRegistroTabela("id", "uc",
                                                               "`id_ramal` = " & CodigoRamal &
                                                               " AND `id` <> " & CodigoUC)

            '==================================================================================================

            If classPrincipal.GetConfig("atendimento.30.08.AbrirVistoria", Nothing, "", "") = "S" Then

                ' The first check asks for an inspection that is still open. Such an inspection
                ' blocks both approval and rejection.
                Dim Possui As Boolean = VerificaVistoria(CDbl(protocolo), sub_protocolo, True)

                If Possui Then

                    ' ok is cleared after the message, so the later checks and the transaction are
                    ' skipped and the form stays open.
                    MsgBox("Existe uma ordem de serviço de vistoria de unidade consumidora em aberto para o protocolo de atendimento " & protocolo & "!" & vbNewLine & vbNewLine &
                           "É necessário encerrar a ordem de serviço de vistoria de unidade consumidora antes de concluir a ordem de serviço de alteração de carga.", MsgBoxStyle.Exclamation, classPrincipal.strTituloMensagem)
                    ok = False

                End If

                ' The second check runs only when approving and when no open inspection was found.
                ' A rejection does not need a concluded inspection.
                If Aprovada And ok Then

                    ' With pEmAberto False, VerificaVistoria returns True when no concluded
                    ' inspection date exists, so True here means that approval is blocked.
                    Possui = VerificaVistoria(CDbl(protocolo), sub_protocolo, False)

                    If Possui Then

                        MsgBox("É necessário haver uma vistoria de unidade consumidora concluída e aprovada no protocolo " & protocolo & " para que a ordem de serviço de alteração de carga possa ser concluída!", MsgBoxStyle.Exclamation, classPrincipal.strTituloMensagem)
                        ok = False

                    End If

                End If

            End If

            '##################################################
            If ok Then

                '##################################################
                'Validando datas na conclusão da OS.

                'Nova validação:
                'Data & hora de conclusão não pode ser anterior a data da solicitação!
                If dtpConclusao.Value < Convert.ToDateTime(txtDataSolicitacao.Text) Then

                    'Data de conclusão de OS menor que a data de abertura
                    MsgBox("A data e hora de conclusão deve ser maior do que a data e hora de abertura da OS!",
                           MsgBoxStyle.Exclamation, classPrincipal.strTituloMensagem)
                    ' Conversion of the request date text can throw. That exception goes to the
                    ' outer handler with ok still True, so the form closes.
                    ok = False

                ElseIf dtpConclusao.Value > DataAtual Then

                    ' The conclusion date is compared with the server time read at the start, so a
                    ' workstation clock that runs ahead cannot allow a future date.
                    MsgBox("Você não pode concluir ou reprovar com data maior que a data atual!",
                           MsgBoxStyle.Exclamation, classPrincipal.strTituloMensagem)

                    ok = False

                End If

                If ok Then

                    ' Every statement from START TRANSACTION to COMMIT goes through
                    ' classMySQL.Executar. A thrown exception reaches the Catch, which issues
                    ' ROLLBACK, so the os, os_conclusao, uc, meter and drop updates are kept or
                    ' discarded together.
                    Try

                        ' Iniciando tranzação
                        classMySQL.Executar("START TRANSACTION", True, True, 0)

                        ' status is always 'Concluída', and status_sub tells approval from
                        ' rejection. data_reprovacao is appended only when rejected. For example,
                        ' Aprovada False yields status_sub 'Reprovada' plus data_reprovacao set to
                        ' the conclusion timestamp.
                        tsql = "UPDATE `os` SET " &
                            "  `data_conclusao` = '" & Format(dtpConclusao.Value, "yyyy-MM-dd HH:mm:ss") & "'" &
                            ", `status` = 'Concluída'" &
                            ", `status_sub` = '" & IIf(Aprovada, "Aprovada", "Reprovada") & "'" &
                            IIf(Not Aprovada, ", `data_reprovacao` = '" & Format(dtpConclusao.Value, "yyyy-MM-dd HH:mm:ss") & "'", "") &
                            " WHERE `id` = " & protocolo & " " &
                            "   AND `id_sub` = " & sub_protocolo & " "

                        ' The os row is updated before the os_conclusao insert. Both run in the
                        ' same transaction, so a failure in either undoes both.
                        classMySQL.Executar(tsql, True, True, 0)

                        ' Optional columns are appended only when the text is non-blank or parses
                        ' to a number above zero. For example, "abc" in the meter code gives 0,
                        ' and id_medidor is left out. Backslashes are doubled before quotes are
                        ' escaped, so "a'b\" becomes "a\'b\\". When the meter swap box is checked,
                        ' the fixed pair "30.10"/"TROCA DE MEDIDOR" replaces the order's own
                        ' classification.
                        tsql = "INSERT INTO `os_conclusao` SET " &
                            "  `id` = " & protocolo &
                            ", `id_sub` = " & sub_protocolo &
                            ", `data` = '" & Format(dtpConclusao.Value, "yyyy-MM-dd HH:mm:ss") & "'" &
                            ", `historico` = '" & txtOBS.Text.Replace("\", "\\").Replace("'", "\'") & "'" &
                            ", `procedente` = 1 " &
                            IIf(CLng(IIf(IsNumeric(txtCodigoMedidor.Text), txtCodigoMedidor.Text, 0)) > 0, ", `id_medidor` = " & txtCodigoMedidor.Text & "", "") &
                               IIf(txtMarca.Text.Trim <> "", ", `medidor_marca` = '" & txtMarca.Text.Replace("\", "\\").Replace("'", "\'") & "'", "") &
                               IIf(txtModelo.Text.Trim <> "", ", `medidor_modelo` = '" & txtModelo.Text.Replace("\", "\\").Replace("'", "\'") & "'", "") &
                               IIf(txtNrMedidor.Text.Trim <> "", ", `medidor_numero` = '" & txtNrMedidor.Text.Replace("\", "\\").Replace("'", "\'") & "'", "") &
                               IIf(CLng(IIf(IsNumeric(txtNrDigitos.Text), txtNrDigitos.Text, 0)) > 0, ", `medidor_num_digitos` = " & txtNrDigitos.Text & "", "") &
                               IIf(txtTensao.Text.Trim <> "", ", `medidor_tensao` = '" & txtTensao.Text.Replace("\", "\\").Replace("'", "\'") & "'", "") &
                               IIf(txtCorrente.Text.Trim <> "", ", `medidor_corrente` = '" & txtCorrente.Text.Replace("\", "\\").Replace("'", "\'") & "'", "") &
                                ", `medidor_constante` = " & classPrincipal.SetDoubleMySql(CDbl(IIf(IsNumeric(txtConstante.Text), txtConstante.Text, 0))) &
                                ", `medidor_leitura_kwh` = " & classPrincipal.SetDoubleMySql(CDbl(IIf(IsNumeric(txtMedidorLeitura.Text), txtMedidorLeitura.Text, 0))) &
                               IIf(txtLacreMedidor.Text.Trim <> "", ", `medidor_lacre` = '" & txtLacreMedidor.Text.Replace("\", "\\").Replace("'", "\'") & "'", "") &
                               IIf(txtLacreCaixa.Text.Trim <> "", ", `medidor_lacre_caixa` = '" & txtLacreCaixa.Text.Replace("\", "\\").Replace("'", "\'") & "'", "") &
                               IIf(txtOutrosLacres.Text.Trim <> "", ", `medidor_outros_lacres` = '" & txtOutrosLacres.Text.Replace("\", "\\").Replace("'", "\'") & "'", "") &
                                ", `id_medidor_anterior` = " & CodigoMedidor &
                                ", `medidor_anterior_leitura_kwh` = " & classPrincipal.SetDoubleMySql(CDbl(IIf(IsNumeric(txtUltimaLeitura.Text), txtUltimaLeitura.Text, 0))) &
                           IIf(CLng(IIf(IsNumeric(txtCodigoRamal.Text), txtCodigoRamal.Text, 0)) > 0, ", `id_ramal` = " & txtCodigoRamal.Text & "", "") &
                                ", `id_ramal_anterior` = " & CodigoRamal &
                               IIf(txtJustificativa.Text.Trim <> "", ", `justificativa` = '" & txtJustificativa.Text.Replace("\", "\\").Replace("'", "\'") & "'", "") &
                                ", `id_usuario` = " & classPrincipal.usuario.id &
                                ", `data_hora_usuario` = CURRENT_TIMESTAMP() " &
                                ", `id_class_comercial` = '" & IIf(chkTrocaMedidor.Checked, "30.10", txtCodigoComercial.Text.Replace("\", "\\").Replace("'", "\'")) & "'" &
                                ", `descr_class_comercial` = '" & IIf(chkTrocaMedidor.Checked, "TROCA DE MEDIDOR", txtDescrCodComercial.Text.Replace("\", "\\").Replace("'", "\'")) & "'"

                        ' Readings and the constant always go in: any non-numeric text is sent as
                        ' 0 through SetDoubleMySql. procedente is written as 1 for both outcomes.
                        classMySQL.Executar(tsql, True, True, 0)

                        ' A rejection only adds the os_reprovacao row. The meter, UC and drop
                        ' updates in the Else branch happen only on approval.
                        If Not Aprovada Then

                            ' The reason goes through SetStringMySql instead of the inline Replace
                            ' chain used elsewhere, and is stamped with the conclusion date, not
                            ' the server time.
                            tsql = "INSERT INTO `os_reprovacao` SET " &
                                "  `protocolo` = " & protocolo &
                                ", `sub_protocolo` = " & sub_protocolo &
                                ", `motivo` = '" & classPrincipal.SetStringMySql(Motivo_Reprovacao, False) & "'" &
                                ", `data_hora` = '" & Format(dtpConclusao.Value, "yyyy-MM-dd HH:mm:ss") & "'" &
                                ", `id_usuario` = " & classPrincipal.usuario.id &
                                ", `data_hora_usuario` = CURRENT_TIMESTAMP() "

                            classMySQL.Executar(tsql, True, True, 0)

                        Else

                            '================================================
                            'atualiza o medidor informado

                            If IsNumeric(txtCodigoMedidor.Text) Then

                                ' A code of zero or below skips the UC and meter update. It does
                                ' not skip the swap and drop blocks further down, which have their
                                ' own checks.
                                If CLng(txtCodigoMedidor.Text) > 0 Then

                                    ' Each update is bracketed by SalvarAuditoria calls, with "O"
                                    ' before the UPDATE and "U" after it, for the same table and
                                    ' id. The order of these calls must be kept.
                                    If UCJaTemMedidor Then

                                        classPrincipal.SalvarAuditoria("`uc`", CodigoUC, "O", protocolo, sub_protocolo, txtCodigoComercial.Text)

                                        ' fase_ligacao joins the checked phases in A, B, C, N
                                        ' order, so A and N checked gives "AN". tipo_fase is the
                                        ' first character of the combo text. The meter id and
                                        ' number are written only when the typed meter differs
                                        ' from the current one.
                                        tsql = "UPDATE `uc` SET " &
                                               "  `fase_ligacao` = '" & IIf(chkFaseA.Checked, "A", "") & IIf(chkFaseB.Checked, "B", "") & IIf(chkFaseC.Checked, "C", "") & IIf(chkFaseN.Checked, "N", "") & "'" &
                                               ", `tipo_fase` = '" & Mid(cmbFaseUC.Text, 1, 1) & "'" &
                                               ", `tensao` = '" & classPrincipal.GetValorComboBoxDDS(cmbTensaoUC, 1).ToString.Replace("\", "\\").Replace("'", "\'") & "'" &
                                               IIf(CodigoMedidor <> CLng(txtCodigoMedidor.Text), ", `id_medidor` = " & txtCodigoMedidor.Text, "") &
                                               IIf(CodigoMedidor <> CLng(txtCodigoMedidor.Text), ", `numero_medidor` = '" & txtNrMedidor.Text.Replace("\", "\\").Replace("'", "\'") & "'", "") &
                                               " WHERE id = " & CodigoUC

                                        ' The UC is updated before the meter, inside the same
                                        ' transaction.
                                        classMySQL.Executar(tsql, True, True, 0)

                                        classPrincipal.SalvarAuditoria("`uc`", CodigoUC, "U", protocolo, sub_protocolo, txtCodigoComercial.Text)

                                        '----------------------------------

                                        classPrincipal.SalvarAuditoria("`" & classPrincipal.strBD_Medicao & "`.`medidor`", CInt(txtCodigoMedidor.Text), "O", protocolo, sub_protocolo, txtCodigoComercial.Text)

                                        ' fase_ligacao is the only column always set. Everything
                                        ' in the single-line If below is appended only when the
                                        ' meter changes.
                                        tsql = "UPDATE `" & classPrincipal.strBD_Medicao & "`.`medidor` SET " &
                                               "  `fase_ligacao` = '" & IIf(chkFaseA.Checked, "A", "") & IIf(chkFaseB.Checked, "B", "") & IIf(chkFaseC.Checked, "C", "") & IIf(chkFaseN.Checked, "N", "") & "'"

                                        ' The whole concatenation up to situacao 'I' belongs to
                                        ' this one-line If. Re-confirming the same meter therefore
                                        ' updates only the phases and any combo selections, and
                                        ' does not touch the reading, the seals or the
                                        ' transformer.
                                        If CodigoMedidor <> CLng(txtCodigoMedidor.Text) Then tsql &= ", `ultima_leitura_kwh` = " & classPrincipal.SetDoubleMySql(CDbl(IIf(IsNumeric(txtMedidorLeitura.Text), txtMedidorLeitura.Text, 0))) &
                                               IIf(txtLacreMedidor.Text.Trim <> "", ", `lacre_medidor` = '" & txtLacreMedidor.Text.Replace("\", "\\").Replace("'", "\'") & "'", "") &
                                               IIf(txtLacreCaixa.Text.Trim <> "", ", `lacre_caixa` = '" & txtLacreCaixa.Text.Replace("\", "\\").Replace("'", "\'") & "'", "") &
                                               IIf(txtOutrosLacres.Text.Trim <> "", ", `outros_lacres` = '" & txtOutrosLacres.Text.Replace("\", "\\").Replace("'", "\'") & "'", "") &
                                               ", `id_transformador` = " & IIf(IsNumeric(txtCodigoTransformador.Text), txtCodigoTransformador.Text, 0) & "" &
                                               ", `descricao_transformador` = '" & txtDescricao_Transformador.Text.Replace("\", "\\").Replace("'", "\'") & "'" &
                                                 ", `situacao` = 'I' "

                                        ' Column 0 of the combo feeds the id and column 1 feeds
                                        ' the description. With nothing selected, both stored
                                        ' values stay as they were.
                                        If cmbDisjuntor.SelectedIndex > -1 Then

                                            tsql &= ", `id_disjuntor` = " & classPrincipal.GetValorComboBoxDDS(cmbDisjuntor, 0) &
                                             ", `descricao_disjuntor` = '" & classPrincipal.GetValorComboBoxDDS(cmbDisjuntor, 1).ToString.Replace("\", "\\").Replace("'", "\'") & "'"

                                        End If

                                        ' Same rule as the breaker: the pattern applies only when
                                        ' a row is selected.
                                        If cmbTipoPadraoMedicao.SelectedIndex > -1 Then

                                            tsql &= ", `id_tipo_padrao_medicao` = " & classPrincipal.GetValorComboBoxDDS(cmbTipoPadraoMedicao, 0) &
                                             ", `descricao_tipo_padrao_medicao` = '" & classPrincipal.GetValorComboBoxDDS(cmbTipoPadraoMedicao, 1).ToString.Replace("\", "\\").Replace("'", "\'") & "'"

                                        End If

                                        ' The WHERE clause is appended last, after the optional
                                        ' SET parts, so the SET list stays contiguous whichever
                                        ' branches ran.
                                        tsql += " WHERE `id` = " & txtCodigoMedidor.Text & " "

                                        ' The typed code was checked as numeric and positive
                                        ' above, so it goes into the WHERE clause as is.
                                        classMySQL.Executar(tsql, True, True, 0)

                                        classPrincipal.SalvarAuditoria("`" & classPrincipal.strBD_Medicao & "`.`medidor`", CInt(txtCodigoMedidor.Text), "U", protocolo, sub_protocolo, txtCodigoComercial.Text)

                                    End If

                                End If

                            End If

                            'troca de medidor
                            If chkTrocaMedidor.Checked Then

                                'troca o medidor
                                If IsNumeric(txtCodigoMedidor.Text) Then

                                    ' The swap block is independent of the UCJaTemMedidor gate
                                    ' above. It needs only a positive, numeric code that differs
                                    ' from the current meter.
                                    If CLng(txtCodigoMedidor.Text) > 0 Then

                                        ' Two report rows are written: "-1" for the meter taken
                                        ' out, with its pre-swap phase and type, and "1" for the
                                        ' meter put in, with the typed meter's phase and the type
                                        ' from the form.
                                        If CodigoMedidor <> CLng(txtCodigoMedidor.Text) Then

                                            'salvando para o relatorio de medidores, medidor que está sendo substituido
                                            SalvarRelMedidores(protocolo, sub_protocolo, CodigoMedidor, CodigoUC, CodigoConsumidor, "-1", FaseMedidorAnterior, TipoMedidorAnterior, txtCodigoComercial.Text, txtDescrCodComercial.Text, txtTI.Text, dtpConclusao.Value)

                                            'salvando para o relatorio de medidores, medidor que está sendo instalado
                                            SalvarRelMedidores(protocolo, sub_protocolo, txtCodigoMedidor.Text, CodigoUC, CodigoConsumidor, "1", FaseMedidor, txtTipoMedidor.Text, txtCodigoComercial.Text, txtDescrCodComercial.Text, txtTI.Text, dtpConclusao.Value)

                                        End If

                                        'desativa medidor antigo
                                        If CodigoMedidor <> CLng(txtCodigoMedidor.Text) Then

                                            ' The old meter is set to situacao 'V' with the last
                                            ' reading typed on the form. Empty text is sent as 0,
                                            ' and any other non-numeric text makes CDbl throw,
                                            ' which rolls back the whole conclusion.
                                            classPrincipal.SalvarAuditoria("`" & classPrincipal.strBD_Medicao & "`.`medidor`", CodigoMedidor, "O", protocolo, sub_protocolo, txtCodigoComercial.Text)

                                            tsql = "UPDATE `" & classPrincipal.strBD_Medicao & "`.`medidor` SET " &
                                                   "  `ultima_leitura_kwh` = " & classPrincipal.SetDoubleMySql(CDbl(IIf(txtUltimaLeitura.Text.Length = 0, "0", txtUltimaLeitura.Text))) &
                                                   ", `situacao`= 'V' " &
                                                   " WHERE `id` = " & CodigoMedidor

                                            ' Runs after the UC already points at the new meter,
                                            ' so the old meter is retired last.
                                            classMySQL.Executar(tsql, True, True, 0)

                                            classPrincipal.SalvarAuditoria("`" & classPrincipal.strBD_Medicao & "`.`medidor`", CodigoMedidor, "U", protocolo, sub_protocolo, txtCodigoComercial.Text)

                                        End If

                                    End If

                                End If

                            End If

                            'retirada de ramal
                            If chkRetiradaRamal.Checked Then

                                'desativa o ramal antigo e ativa o novo
                                If IsNumeric(txtCodigoRamal.Text) Then

                                    ' As with the meter, a drop change needs the box checked, a
                                    ' numeric positive code and a code that differs from the UC's
                                    ' current drop.
                                    If CLng(txtCodigoRamal.Text) > 0 Then

                                        If CodigoRamal <> CDbl(txtCodigoRamal.Text) Then

                                            ' The old drop is marked 'D' with the conclusion date
                                            ' only when no other UC uses it. The UC itself is
                                            ' moved to the new drop either way.
                                            If Not RamalUsadoPorOutra Then

                                                'só desativar o ramal antigo se não estiver em uso por outras ucs
                                                classPrincipal.SalvarAuditoria("`" & classPrincipal.strBD_Medicao & "`.`ramal`", CodigoRamal, "O", protocolo, sub_protocolo, txtCodigoComercial.Text)

                                                tsql = "UPDATE `" & classPrincipal.strBD_Medicao & "`.`ramal` SET " &
                                                       "  `situacao` = 'D', `data_desativacao` = '" & Format(dtpConclusao.Value, "yyyy-MM-dd HH:mm:ss") & "'" &
                                                       " WHERE `id` = " & CodigoRamal

                                                classMySQL.Executar(tsql, True, True, 0)

                                                classPrincipal.SalvarAuditoria("`" & classPrincipal.strBD_Medicao & "`.`ramal`", CodigoRamal, "U", protocolo, sub_protocolo, txtCodigoComercial.Text)

                                            End If

                                            ' Audit pair around the UC drop change, following the
                                            ' same "O" before and "U" after order.
                                            classPrincipal.SalvarAuditoria("`uc`", CodigoUC, "O", protocolo, sub_protocolo, txtCodigoComercial.Text)

                                            tsql = "UPDATE `uc` SET " &
                                                   "`id_ramal` = " & txtCodigoRamal.Text &
                                                   " WHERE `id` = " & CodigoUC

                                            classMySQL.Executar(tsql, True, True, 0)

                                            classPrincipal.SalvarAuditoria("`uc`", CodigoUC, "U", protocolo, sub_protocolo, txtCodigoComercial.Text)

                                            '##########################################

                                            classPrincipal.SalvarAuditoria("`" & classPrincipal.strBD_Medicao & "`.`ramal`", CInt(txtCodigoRamal.Text), "O", protocolo, sub_protocolo, txtCodigoComercial.Text)

                                            ' The new drop becomes active ('I'), takes the
                                            ' conclusion date as its service date and gets one 1/0
                                            ' flag per checked phase. For example, A and N checked
                                            ' gives fase_a 1, fase_b 0, fase_c 0, fase_n 1.
                                            tsql = "UPDATE `" & classPrincipal.strBD_Medicao & "`.`ramal` SET " &
                                                   "  `situacao` = 'I'" &
                                                   ", `data_servico` = '" & Format(dtpConclusao.Value, "yyyy-MM-dd HH:mm:ss") & "'" &
                                                   ", `fase_a` = " & IIf(chkFaseA.Checked, 1, 0) &
                                                   ", `fase_b` = " & IIf(chkFaseB.Checked, 1, 0) &
                                                   ", `fase_c` = " & IIf(chkFaseC.Checked, 1, 0) &
                                                   ", `fase_n` = " & IIf(chkFaseN.Checked, 1, 0) &
                                                   " WHERE `id` = " & txtCodigoRamal.Text

                                            ' This is the last write on the approved path before
                                            ' the history entry and the COMMIT.
                                            classMySQL.Executar(tsql, True, True, 0)

                                            classPrincipal.SalvarAuditoria("`" & classPrincipal.strBD_Medicao & "`.`ramal`", CInt(txtCodigoRamal.Text), "U", protocolo, sub_protocolo, txtCodigoComercial.Text)

                                        End If

                                    End If

                                End If

                            End If

                        End If


                        ' The history entry is written only for orders without a complainant. On
                        ' rejection, " C/ REPROVAÇÃO" is appended to the text.
                        If CodigoReclamante = 0 Then
                            classPrincipal.GravarHistoricoOs("ORDEM DE SERVIÇO CONCLUÍDA" & IIf((Not Aprovada), " C/ REPROVAÇÃO", ""),
                                                             CodigoUC, CodigoConsumidor, CodigoReclamante, protocolo, sub_protocolo,
                                                             "0")
                        End If

                        ' Consolidando tranzação
                        classMySQL.Executar("COMMIT", True, True, 0)


                        ' Shown only after COMMIT has run, so the message never appears for a
                        ' rolled-back conclusion.
                        MsgBox("Ordem de serviço " & IIf(Aprovada, "concluída", "reprovada") & " com sucesso!",
                           MsgBoxStyle.Information, classPrincipal.strTituloMensagem)


                    Catch ex As Exception

                        ' The message comes before ROLLBACK. ok is still True, so the Finally
                        ' block closes the form even though nothing was saved.
                        MsgBox("Erro: " & ex.Message, MsgBoxStyle.Critical, classPrincipal.strTituloMensagem)

                        ' desfazendo as alterações
                        classMySQL.Executar("ROLLBACK", True, True, 0)

                    End Try

                End If

            End If

        Catch ex As Exception

            ' Catches failures before the transaction, such as the initial reads or the date
            ' conversion. ok keeps whatever value it had, so in most such cases the form closes.
            MsgBox("Erro: " & ex.Message, MsgBoxStyle.Exclamation, classPrincipal.strTituloMensagem)

        Finally

            ' The form stays open only when a validation rule cleared ok. Success, a rolled-back
            ' transaction and an early exception all close it.
            If ok Then Me.Close()

        End Try

    End Sub

    ''' <summary>
    ''' A vistoria (30.01.01) aberta para esta OS (id_sub_parent, como frmAtendimentoAltCarga a abre). pEmAberto:
    ''' verdadeiro quando ela segue em aberto; senão, verdadeiro quando não há vistoria concluída e aprovada.
    ''' </summary>
    Private Function VerificaVistoria(ByVal pProtocolo As Double, ByVal pSubProtocolo As Integer, ByVal pEmAberto As Boolean) As Boolean
        ' Checks for a concluded inspection through GetDataConclusaoVistoria; a result equal to
        ' Nothing counts as not concluded and returns True.
        If Not pEmAberto Then Return classPrincipal.GetDataConclusaoVistoria(pProtocolo, pSubProtocolo, 0) = Nothing
        ' A parameterized query looks for a child order of class 30.01.01 with no conclusion and
        ' no cancellation date. Any row, meaning the recordset is not at EOF, returns True.
        Return Not classMySQL.ExecutarComParametros("SELECT `id_sub` FROM `os` WHERE `id` = ? AND `id_sub_parent` = ? AND `id_class_comercial` = '30.01.01' " &
                                                    "AND `data_conclusao` IS NULL AND `data_cancelamento` IS NULL", pProtocolo, pSubProtocolo).EOF
    End Function

End Class
