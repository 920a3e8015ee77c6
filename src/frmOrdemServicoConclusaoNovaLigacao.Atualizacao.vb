' Validates and saves the conclusion of a new-connection service order, using the form's controls
' as input. OutrasVerificacoesAprovadaConcluirOs checks the fields in a fixed order and returns a
' message for the first failure, or an empty string when every check passes. The three Atualiza
' functions each open their own MySQL transaction, build UPDATE statements by concatenating
' control values, then commit and return an empty string, or roll back and return the exception
' text. All of them rely on the form-level protocolo, sub_protocolo and uc_nova_ligacao values,
' and they locate the UC through the `id_uc` of the matching `os` row.
Imports MelreLia.modPrincipal
Imports Modulos
Imports Relatorio.UI

Partial Public Class frmOrdemServicoConclusaoNovaLigacao
    Inherits Form

#Region "Funções Auxiliares"
    ''' <summary>
    ''' Each failed check appends its message, moves focus to the offending control and leaves
    ''' through Exit Try. Exit Try goes straight to Return msgRetorno, so the result holds at most
    ''' one message and the newline prefix never takes effect.
    ''' </summary>
    Private Function OutrasVerificacoesAprovadaConcluirOs() As String
        Dim idUcOs As Integer = 0
        Dim ZLC_automatica As Boolean = False
        Dim informarRotaSequencia As Boolean = False
        ' This placeholder is always overwritten by the database clock before any comparison uses
        ' it.
        Dim dataHoraAtual As DateTime = CDate("01/01/1900")
        Dim msgRetorno As String = ""
        ' Only the first character of the class id is inspected later, so the value is kept as
        ' text.
        Dim idClasse As String = "0"

        Try

            ' Identifies the UC linked to this service order; the later duplicate checks use it to
            ' exclude the UC's own record.
            idUcOs = classPrincipal.GetValorCampoTabela("`id_uc`", "`os`", "`id` = " & protocolo & " AND `id_sub` = " & sub_protocolo, 0, True)

            ' The default "S" means Zona-Livro-Conta is treated as required unless the setting
            ' says otherwise.
            ZLC_automatica = (classPrincipal.GetConfig("atendimento.30.01.zlc.automatica", "S", "", "") = "S")

            informarRotaSequencia = CBool(classPrincipal.GetConfig("atendimento.30.01.informarRotaSequencia", False, "", ""))

            ' Future-date checks compare against the MySQL server's clock, not the workstation's.
            dataHoraAtual = classPrincipal.GetDataHoraMySQL()

            ' The class is read from `uc_nova_ligacao` or `uc`, depending on which table holds
            ' this UC.
            idClasse = classPrincipal.GetValorCampoTabela("`id_classe`", IIf(uc_nova_ligacao, "`uc_nova_ligacao`", "`uc`"), "`id` = " & idUcOs, 0, True)

            'Medidor
            If txtCodigoMedidor.Text = "" And Strings.Left(idClasse, 1) <> "6" Then
                ' Classes whose id starts with "6" may conclude without a meter or ramal. For
                ' example, "601" passes with an empty meter code, but "101" does not.
                msgRetorno &= IIf(Trim(msgRetorno) <> "", vbNewLine, "") & "Por favor, selecione o medidor instalado na unidade consumidora!"
                ' Switches to the tab that holds the meter field so the selected control is
                ' visible.
                TabControl2.SelectedTab = TabPage3
                txtCodigoMedidor.Select()
                Exit Try
            End If

            'Ramal
            If txtCodigoRamal.Text = "" And Strings.Left(idClasse, 1) <> "6" Then
                msgRetorno &= IIf(Trim(msgRetorno) <> "", vbNewLine, "") & "Por favor, selecione o ramal!"
                TabControl2.SelectedTab = TabPage4
                txtCodigoRamal.Select()
                Exit Try
            End If

            'Conclusão
            If dtpConclusao.Value < Convert.ToDateTime(txtDataSolicitacao.Text) Then
                ' Because the comparison is strict, a conclusion equal to the opening time passes.
                ' If the opening text cannot be parsed, Convert.ToDateTime throws, and the Catch
                ' returns that error as the message.
                msgRetorno &= IIf(Trim(msgRetorno) <> "", vbNewLine, "") & "A data e hora de conclusão deve ser maior do que a data e hora de abertura da OS!"
                Exit Try
            End If
            ' The year, month and day checks together reject any conclusion date after the
            ' server's current date. Only date parts are compared, so a later time on the current
            ' day is accepted.
            If dtpConclusao.Value.Date.Year > dataHoraAtual.Year Then
                msgRetorno &= IIf(Trim(msgRetorno) <> "", vbNewLine, "") & "O ano da conclusão não pode ser maior do que ano corrente!"
                Exit Try
            End If
            If dtpConclusao.Value.Date.Year = dataHoraAtual.Year And dtpConclusao.Value.Date.Month > dataHoraAtual.Month Then
                msgRetorno &= IIf(Trim(msgRetorno) <> "", vbNewLine, "") & "O mês da conclusão não pode ser maior do que mês corrente!"
                Exit Try
            End If
            If dtpConclusao.Value.Date.Year = dataHoraAtual.Year And dtpConclusao.Value.Date.Month = dataHoraAtual.Month _
                And dtpConclusao.Value.Date.Day > dataHoraAtual.Day Then
                msgRetorno &= IIf(Trim(msgRetorno) <> "", vbNewLine, "") & "O dia da conclusão não pode ser maior do que dia corrente!"
                Exit Try
            End If

            'Fase e Tensao
            If cmbFase.Text = "" Then
                ' Phase and voltage are required for every class, unlike the meter and ramal.
                msgRetorno &= IIf(Trim(msgRetorno) <> "", vbNewLine, "") & "Por favor, selecione a fase da unidade consumidora!"
                cmbFase.Select()
                Exit Try
            End If
            If cmbTensao.Text = "" Then
                msgRetorno &= IIf(Trim(msgRetorno) <> "", vbNewLine, "") & "Por favor, selecione a tensão da unidade consumidora!"
                cmbTensao.Select()
                Exit Try
            End If

            'Zona-Livro-Conta
            If ZLC_automatica = True Then
                ' These presence checks run before the duplicate checks below, which depend on the
                ' fields being non-empty.
                If txtZona.Text = "" Then
                    msgRetorno &= IIf(Trim(msgRetorno) <> "", vbNewLine, "") & "Por favor, preencha o campo `Zona`!"
                    txtZona.Select()
                    Exit Try
                End If
                If txtLivro.Text = "" Then
                    msgRetorno &= IIf(Trim(msgRetorno) <> "", vbNewLine, "") & "Por favor, preencha o campo `Livro`!"
                    txtLivro.Select()
                    Exit Try
                End If
                If txtConta.Text = "" Then
                    msgRetorno &= IIf(Trim(msgRetorno) <> "", vbNewLine, "") & "Por favor, preencha o campo `Conta`!"
                    txtConta.Select()
                    Exit Try
                End If
            End If
            ' The key is the fields zero-padded to 3+2+6 digits, so zona 1, livro 2, conta 345
            ' becomes "00102000345". Each table excludes this UC's own id only when it is the
            ' table the UC lives in. A non-numeric field makes Convert.ToInt32 throw, and that
            ' error becomes the returned message.
            If ZLC_automatica = True Then
                'Verificar TB UC
                If classPrincipal.GetValorCampoTabela("`id`", "`uc`", "`zlc` = '" & Format(Convert.ToInt32(txtZona.Text), "000") &
                                          Format(Convert.ToInt32(txtLivro.Text), "00") &
                                          Format(Convert.ToInt32(txtConta.Text), "000000") & "' " &
                                          IIf(uc_nova_ligacao = False, "AND `id` <> " & idUcOs, ""), 0, True) > 0 Then
                    msgRetorno &= IIf(Trim(msgRetorno) <> "", vbNewLine, "") & "O Zona-Livro-Conta informado já está em uso por outra UC." & vbNewLine & vbNewLine &
                           "Verifique antes de continuar."
                    Exit Try
                End If

                'Verificar TB UC_NOVA_LIGACAO
                If classPrincipal.GetValorCampoTabela("`id`", "`uc_nova_ligacao`", "`zlc` = '" & Format(Convert.ToInt32(txtZona.Text), "000") &
                                          Format(Convert.ToInt32(txtLivro.Text), "00") &
                                          Format(Convert.ToInt32(txtConta.Text), "000000") & "' " &
                                          IIf(uc_nova_ligacao = True, "AND `id` <> " & idUcOs, ""), 0, True) > 0 Then
                    msgRetorno &= IIf(Trim(msgRetorno) <> "", vbNewLine, "") & "O Zona-Livro-Conta informado já está em uso por outra UC, em processo de Nova Ligação." & vbNewLine & vbNewLine &
                           "Verifique antes de continuar."
                    Exit Try
                End If
            End If

            'Rota-Sequência
            If informarRotaSequencia = True Then

                ' Route and sequence are required only when the configuration asks for them.
                If txtRota.Text = "" Then
                    msgRetorno &= IIf(Trim(msgRetorno) <> "", vbNewLine, "") & "Por favor, informe a rota!"
                    txtRota.Select()
                    Exit Try
                End If

                If txtSequencia.Text = "" Then
                    msgRetorno &= IIf(Trim(msgRetorno) <> "", vbNewLine, "") & "Por favor, informe a sequência!"
                    txtSequencia.Select()
                    Exit Try
                End If

            End If

            ' This clearing runs only after every check has passed. Cleared route fields are later
            ' saved as NULL by AtualizaUcNovaLigacao. Because of the ElseIf, route and sequence
            ' are cleared only when ZLC is automatic and route entry is off.
            If ZLC_automatica = False Then
                txtZona.Clear()
                txtLivro.Clear()
                txtConta.Clear()
            ElseIf informarRotaSequencia = False Then
                txtRota.Clear()
                txtSequencia.Clear()
            End If

        Catch ex As Exception

            ' Any runtime error is reported to the caller in the same form as a validation
            ' message.
            Return ex.Message

        End Try

        Return msgRetorno

    End Function

    ''' <summary>
    ''' Prepares a value for placement inside a single-quoted MySQL literal by doubling backslashes
    ''' and quotes. For example, "caixa d'água" becomes "caixa d''água". It is not meant for
    ''' unquoted numeric positions.
    ''' </summary>
    Private Shared Function EscapaTextoSql(ByVal valor As String) As String
        Return Replace(Replace(valor, "\", "\\"), "'", "''")
    End Function

#End Region

#Region "Funções de Atualização"
    ''' <summary>
    ''' Função para concluir NL
    ''' </summary>
    Private Function AtualizaUcNovaLigacao() As String
        ' The UPDATE runs only when the UC is in `uc_nova_ligacao`. Otherwise an empty transaction
        ' is committed and the function still returns success.
        Dim strSQL As String
        Dim idUcOs As Integer = 0
        Dim ZLC_automatica As Boolean = False
        Dim faseUcNovaLig As String

        ZLC_automatica = False
        strSQL = ""
        faseUcNovaLig = ""

        Try

            ' This is the same lookup the validation performs; its result is the WHERE key of the
            ' UPDATE.
            idUcOs = classPrincipal.GetValorCampoTabela("`id_uc`", "`os`", "`id` = " & protocolo & " AND `id_sub` = " & sub_protocolo, 0, True)
            ZLC_automatica = (classPrincipal.GetConfig("atendimento.30.01.zlc.automatica", "S", "", "") = "S")

            'Iniciando uma Transação MySQL
            classMySQL.dbConnection.Execute("START TRANSACTION")

            If uc_nova_ligacao = True Then
                strSQL = "UPDATE `uc_nova_ligacao` SET "
                If ZLC_automatica = True Then
                    ' The ZLC is built with the same padding the validation used for its
                    ' uniqueness check, so the stored value matches what was checked.
                    strSQL &= "`zlc` = '" & EscapaTextoSql(Format(Convert.ToInt32(txtZona.Text), "000")) & EscapaTextoSql(Format(Convert.ToInt32(txtLivro.Text), "00")) & EscapaTextoSql(Format(Convert.ToInt32(txtConta.Text), "000000")) & "', "
                End If
                ' An empty route or sequence is stored as NULL. Non-numeric text makes CLng throw,
                ' which rolls the transaction back.
                strSQL &= "`rota` = " & If(txtRota.Text = "", "NULL", CStr(CLng(txtRota.Text))) & ", "
                strSQL &= "`sequencia` = " & If(txtSequencia.Text = "", "NULL", CStr(CLng(txtSequencia.Text))) & ", "
                ' A non-numeric meter code stores meter id 0 with an empty meter number.
                strSQL &= "`id_medidor` = " & If(IsNumeric(txtCodigoMedidor.Text), CStr(CLng(txtCodigoMedidor.Text)), "0") & ", "
                strSQL &= "`numero_medidor` = '" & IIf(IsNumeric(txtCodigoMedidor.Text), EscapaTextoSql(txtNumeroMedidor.Text), "") & "', "
                ' Ramal columns are left untouched when no ramal was chosen. The connection type
                ' is the first character of the ramal's type, defaulting to "A" when blank.
                If txtCodigoRamal.Text.Length > 0 Then
                    strSQL &= "`id_ramal` = " & CLng(txtCodigoRamal.Text) & ", "
                    strSQL &= "`tipo_ligacao` = '" & EscapaTextoSql(Strings.Left(IIf(Trim(txtTipoLigacaoRamal.Text) <> "", txtTipoLigacaoRamal.Text, "A"), 1)) & "', "
                End If
                'Monta Fase da Ligação - Nova Ligação
                faseUcNovaLig = ""
                ' Checked phases are concatenated in A, B, C, N order. For example, A and N
                ' checked gives "AN"; with none checked, an empty string is stored.
                If chkFaseA.Checked = True Then faseUcNovaLig = "A"
                If chkFaseB.Checked = True Then faseUcNovaLig &= "B"
                If chkFaseC.Checked = True Then faseUcNovaLig &= "C"
                If chkFaseN.Checked = True Then faseUcNovaLig &= "N"
                strSQL &= "`fase_ligacao` = '" & faseUcNovaLig & "',"
                strSQL &= "`data_ligacao` = '" & Format(dtpConclusao.Value, "yyyy-MM-dd HH:mm:ss") & "', "
                ' Marks the new-connection UC as connected and records the conclusion time as the
                ' connection date.
                strSQL &= "`situacao` = 'L', "
                ' Only the first character of the selected phase text is stored.
                strSQL &= "`tipo_fase` = '" & EscapaTextoSql(Strings.Left(cmbFase.Text, 1)) & "', "
                strSQL &= "`tensao` = '" & EscapaTextoSql(cmbTensao.Text) & "'"
                strSQL &= "WHERE `id` = " & idUcOs & " "

                classMySQL.dbConnection.Execute(strSQL)

            End If

            'Finalizando Transação MySQL
            classMySQL.dbConnection.Execute("COMMIT")

            ' An empty string is the success signal for callers.
            Return ""

        Catch ex As Exception

            'Desfazendo Transação MySQL
            classMySQL.dbConnection.Execute("ROLLBACK")

            ' The rollback runs before the message is returned, so none of this function's
            ' statements stay applied.
            Return ex.Message

        End Try

    End Function

    ''' <summary>
    ''' When the meter code is numeric, this updates the meter's installation data and records the
    ''' meter's link to the UC. A non-numeric code commits an empty transaction and returns success.
    ''' </summary>
    Private Function AtualizaDadosMedidor() As String
        Dim strSQL As String = ""
        Dim faseMedidor As String = ""

        Try

            'Iniciando uma Transação MySQL
            classMySQL.dbConnection.Execute("START TRANSACTION")

            'Se foi informado medidor
            If IsNumeric(txtCodigoMedidor.Text) = True Then

                ' Auditing is called with "O" before the UPDATE and "U" after it, bracketing the
                ' change with the same order and meter ids.
                classPrincipal.SalvarAuditoria("`" & classPrincipal.strBD_Medicao & "`.medidor", CInt(txtCodigoMedidor.Text), "O", protocolo, CStr(sub_protocolo), txtCodigoComercial.Text)
                strSQL = "UPDATE `" & classPrincipal.strBD_Medicao & "`.`medidor` SET "
                strSQL &= "`data_instalacao` = '" & Format(dtpConclusao.Value, "yyyy-MM-dd HH:mm:ss") & "', "
                strSQL &= "`lacre_medidor` = '" & EscapaTextoSql(txtLacreMedidor.Text) & "', "
                strSQL &= "`lacre_caixa` = '" & EscapaTextoSql(txtLacreCaixa.Text) & "', "
                strSQL &= "`outros_lacres` = '" & EscapaTextoSql(txtOutrosLacres.Text) & "', "
                If cmbDisjuntor.SelectedIndex > -1 Then
                    ' The id is parsed from the first three characters of the combo text, so "012
                    ' - ..." gives 12. MySQL applies SET assignments left to right, so the
                    ' description subquery sees the id just assigned.
                    strSQL &= " `id_disjuntor` = " & CLng(Mid(cmbDisjuntor.Text, 1, 3)) & ","
                    strSQL &= " `descricao_disjuntor` = (select `descricao` from " & classPrincipal.strBD_Medicao & ".`disjuntor` where `disjuntor`.`id` = `id_disjuntor`),"
                Else
                    strSQL &= " `id_disjuntor` = 0, `descricao_disjuntor` = '',"
                End If
                If cmbTipoPadraoMedicao.SelectedIndex > -1 Then
                    ' The same three-character id parsing and description lookup applies to the
                    ' measurement standard type.
                    strSQL &= " `id_tipo_padrao_medicao` = " & CLng(Mid(cmbTipoPadraoMedicao.Text, 1, 3)) & ","
                    strSQL &= " `descricao_tipo_padrao_medicao` = (select `descricao` from " & classPrincipal.strBD_Medicao & ".`tipo_padrao_medicao` where `tipo_padrao_medicao`.`id` = `id_tipo_padrao_medicao`),"
                Else
                    strSQL &= " `id_tipo_padrao_medicao` = 0, `descricao_tipo_padrao_medicao` = '',"
                End If
                If txtCodigoTransformador.Text.Length > 0 Then
                    ' The transformer description comes from the `descricao_almox` column of the
                    ' transformer table.
                    strSQL &= " `id_transformador` = " & CLng(txtCodigoTransformador.Text) & ","
                    strSQL &= " `descricao_transformador` = (select `descricao_almox` from " & classPrincipal.strBD_Medicao & ".`transformador` where `transformador`.`id` = `id_transformador`),"
                Else
                    strSQL &= " `id_transformador` = 0, `descricao_transformador` = '',"
                End If
                ' An empty or non-numeric last reading makes CDbl throw, which rolls back the
                ' whole meter update.
                strSQL &= " `ultima_leitura_kwh` = " & classPrincipal.SetDoubleMySql(CDbl(txtUltimaLeitura.Text)) & ","
                'Monta Fase do Medidor - Nova Ligação
                faseMedidor = ""
                If chkFaseA.Checked = True Then faseMedidor = "A"
                If chkFaseB.Checked = True Then faseMedidor &= "B"
                If chkFaseC.Checked = True Then faseMedidor &= "C"
                If chkFaseN.Checked = True Then faseMedidor &= "N"
                strSQL &= " `fase_ligacao` = '" & faseMedidor & "',"
                ' Marks the meter as installed.
                strSQL &= " `situacao` = 'I' "
                strSQL &= "WHERE `id` = " & CLng(txtCodigoMedidor.Text) & " "

                classMySQL.dbConnection.Execute(strSQL)

                classPrincipal.SalvarAuditoria("`" & classPrincipal.strBD_Medicao & "`.medidor", CInt(txtCodigoMedidor.Text), "U", protocolo, CStr(sub_protocolo), txtCodigoComercial.Text)

                'Salvar rel_medidor
                SalvarRelMedidores(protocolo, CStr(sub_protocolo), txtCodigoMedidor.Text, IdUC, idConsumidor, "1", txtTipoFase.Text, txtTipoMedidor.Text, txtCodigoComercial.Text, txtDescrCodComercial.Text, txtTI.Text, CDate(dtpConclusao.Text))

            End If

            'Finalizando Transação MySQL
            classMySQL.dbConnection.Execute("COMMIT")

            ' Success also covers the case where no meter was informed.
            Return ""

        Catch ex As Exception

            'Desfazendo Transação MySQL
            classMySQL.dbConnection.Execute("ROLLBACK")

            Return ex.Message

        End Try

    End Function

    ''' <summary>
    ''' When a ramal code is present, marks that ramal as installed with the conclusion time,
    ''' between the before and after audit records. Without a code, an empty transaction is
    ''' committed.
    ''' </summary>
    Private Function AtualizaDadosRamal() As String
        Dim strSQL As String = ""

        Try

            'Iniciando uma Transação MySQL
            classMySQL.dbConnection.Execute("START TRANSACTION")

            ' The length test only checks for presence. Non-numeric text makes CInt or CLng throw,
            ' and the Catch rolls back.
            If txtCodigoRamal.Text.Length > 0 Then

                'Atualizando registro de Ramal
                classPrincipal.SalvarAuditoria("`" & classPrincipal.strBD_Medicao & "`.ramal", CInt(txtCodigoRamal.Text), "O", protocolo, CStr(sub_protocolo), txtCodigoComercial.Text)
                strSQL = "UPDATE `" & classPrincipal.strBD_Medicao & "`.`ramal` SET "
                ' The service date uses the same format as the other updates, so all rows get the
                ' same conclusion timestamp.
                strSQL &= "`situacao` = 'I', "
                strSQL &= "`data_servico` = '" & Format(dtpConclusao.Value, "yyyy-MM-dd HH:mm:ss") & "' "
                strSQL &= "WHERE `id` = " & CLng(txtCodigoRamal.Text) & " "

                classMySQL.dbConnection.Execute(strSQL)

                classPrincipal.SalvarAuditoria("`" & classPrincipal.strBD_Medicao & "`.ramal", CInt(txtCodigoRamal.Text), "U", protocolo, CStr(sub_protocolo), txtCodigoComercial.Text)

            End If

            'Finalizando Transação MySQL
            classMySQL.dbConnection.Execute("COMMIT")

            ' An empty string means success, matching the other update functions.
            Return ""

        Catch ex As Exception

            'Desfazendo Transação MySQL
            classMySQL.dbConnection.Execute("ROLLBACK")

            ' The message is returned after the rollback, so the ramal and its audit calls are not
            ' left half-applied within this transaction.
            Return ex.Message

        End Try

    End Function

#End Region


End Class
