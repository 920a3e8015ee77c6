' Loads one service order, picked by its sequence number, into the form's text boxes, then reads
' one follow-up record for the same protocol and sub-protocol: its conclusion, and either its
' cancellation or its rejection. The follow-up queries take their keys from txtOSProtocolo and
' txtOSProtocoloSub and are gated by which date boxes hold a date, so the first block must fill
' those boxes first. One recordset object is reused for every query and closed after each read.
' The deadline picker's focus handler suggests, once and only for a new case, a date fifteen days
' after the server's current time.
Imports ADODB
Imports Modulos

Partial Public Class frmReclamacaoOuvidoria
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' pId is matched against sequencia_os, not against the protocol id; the protocol and
    ''' sub-protocol used later come from the row found here.
    ''' </summary>
    Public Sub LocalizarAtendimentoComercial(ByVal pId As Long)
        Dim intIdUC As Integer = 0
        Dim intIdUCNovaLigacao As Integer = 0
        Dim objRst As ADODB.Recordset
        Dim strResultado As String = ""
        Dim strSQL As String = ""

        objRst = New ADODB.Recordset
        strSQL = "SELECT * "
        strSQL += "  FROM `os` "
        strSQL += " WHERE `sequencia_os` = " & pId
        ' Consultar reports success as a Boolean and fills objRst; when it returns False the whole
        ' first block is skipped.
        If classMySQL.Consultar(strSQL, objRst, True, True) Then
            With objRst
                ' A recordset that did not open is skipped.
                If .State = ADODB.ObjectStateEnum.adStateOpen Then
                    If .RecordCount > 0 Then
                        ' Null numeric columns are shown as 0 and null text columns as an empty
                        ' string, so later code can treat these boxes as always filled.
                        txtOSSequencia.Text = IIf(IsDBNull(.Fields("sequencia_os").Value), 0, .Fields("sequencia_os").Value)
                        txtOSProtocolo.Text = IIf(IsDBNull(.Fields("id").Value), 0, .Fields("id").Value)
                        txtOSProtocoloSub.Text = IIf(IsDBNull(.Fields("id_sub").Value), 0, .Fields("id_sub").Value)
                        txtOSStatus.Text = IIf(IsDBNull(.Fields("status").Value), "", .Fields("status").Value)
                        txtOSStatusSub.Text = IIf(IsDBNull(.Fields("status_sub").Value), "", .Fields("status_sub").Value)
                        txtOSPrazo.Text = IIf(IsDBNull(.Fields("prazo").Value), "", .Fields("prazo").Value)
                        txtOSIdClassComercial.Text = IIf(IsDBNull(.Fields("id_class_comercial").Value), 0, .Fields("id_class_comercial").Value)
                        txtOSDescricaoClassComercial.Text = IIf(IsDBNull(.Fields("descr_class_comercial").Value), "", .Fields("descr_class_comercial").Value)
                        ' A null date is first written as the 1900 placeholder so the next line
                        ' can test it as a date; for example, a null data gives "01/01/1900
                        ' 00:00:00", its date equals 1900-01-01, and the box is cleared.
                        txtOSDataSolicitacao.Text = IIf(IsDBNull(.Fields("data").Value), "01/01/1900 00:00:00", .Fields("data").Value)
                        ' Text that is not a date also maps to 1900 and is cleared. The blanking
                        ' matters because the IsDate tests further down choose which follow-up
                        ' queries run.
                        If Convert.ToDateTime(IIf(IsDate(txtOSDataSolicitacao.Text), txtOSDataSolicitacao.Text, "01/01/1900")).Date = Convert.ToDateTime("01/01/1900").Date Then txtOSDataSolicitacao.Text = ""
                        txtOSDataConclusao.Text = IIf(IsDBNull(.Fields("data_conclusao").Value), "01/01/1900 00:00:00", .Fields("data_conclusao").Value)
                        If Convert.ToDateTime(IIf(IsDate(txtOSDataConclusao.Text), txtOSDataConclusao.Text, "01/01/1900")).Date = Convert.ToDateTime("01/01/1900").Date Then txtOSDataConclusao.Text = ""
                        txtOSDataCancelada.Text = IIf(IsDBNull(.Fields("data_cancelamento").Value), "01/01/1900 00:00:00", .Fields("data_cancelamento").Value)
                        If Convert.ToDateTime(IIf(IsDate(txtOSDataCancelada.Text), txtOSDataCancelada.Text, "01/01/1900")).Date = Convert.ToDateTime("01/01/1900").Date Then txtOSDataCancelada.Text = ""
                        txtOSDataReprovada.Text = IIf(IsDBNull(.Fields("data_reprovacao").Value), "01/01/1900 00:00:00", .Fields("data_reprovacao").Value)
                        If Convert.ToDateTime(IIf(IsDate(txtOSDataReprovada.Text), txtOSDataReprovada.Text, "01/01/1900")).Date = Convert.ToDateTime("01/01/1900").Date Then txtOSDataReprovada.Text = ""
                        txtIdConsumidor.Text = IIf(IsDBNull(.Fields("id_consumidor").Value), 0, .Fields("id_consumidor").Value)
                        ' When id_consumidor is null or 0, the complainant id in id_reclamante is
                        ' used instead.
                        If txtIdConsumidor.Text = "0" Then txtIdConsumidor.Text = IIf(IsDBNull(.Fields("id_reclamante").Value), 0, .Fields("id_reclamante").Value)
                        txtNomeConsumidor.Text = IIf(IsDBNull(.Fields("nome").Value), "", .Fields("nome").Value)
                        ' A blank name falls back to the solicitante column.
                        If txtNomeConsumidor.Text.Trim = "" Then txtNomeConsumidor.Text = IIf(IsDBNull(.Fields("solicitante").Value), "", .Fields("solicitante").Value)
                        If IsNumeric(txtIdConsumidor.Text) Then
                            If Convert.ToInt64(txtIdConsumidor.Text) > 0 Then
                                ' For a positive id, the name is read from the consumidor table,
                                ' and the name already in the box is passed as the default.
                                txtNomeConsumidor.Text = classPrincipal.GetValorCampoTabela("`nome`", "`consumidor`", "`id` = " & txtIdConsumidor.Text, txtNomeConsumidor.Text, True)
                            End If
                        End If
                        ' IIf returns Object, so these assignments rely on implicit conversion to
                        ' Integer.
                        intIdUC = IIf(IsDBNull(.Fields("id_uc").Value), 0, .Fields("id_uc").Value)
                        intIdUCNovaLigacao = IIf(IsDBNull(.Fields("uc_nova_ligacao").Value), 0, .Fields("uc_nova_ligacao").Value)
                        ' The zlc value comes from the uc table when uc_nova_ligacao is 0 and from
                        ' the uc_nova_ligacao table otherwise. A blank default is formatted when
                        ' no row matches.
                        If intIdUCNovaLigacao = 0 Then
                            txtZLC.Text = classPrincipal.FormatZonaLivroConta(classPrincipal.GetValorCampoTabela("zlc", "uc", "id = " & intIdUC, "           ", True))
                        Else
                            txtZLC.Text = classPrincipal.FormatZonaLivroConta(classPrincipal.GetValorCampoTabela("zlc", "uc_nova_ligacao", "id = " & intIdUC, "           ", True))

                        End If
                        txtOSReclamacao.Text = IIf(IsDBNull(.Fields("historico").Value), "", .Fields("historico").Value)
                        txtOSMediacao.Text = IIf(IsDBNull(.Fields("mediacao").Value), "", .Fields("mediacao").Value)
                        txtOSAcao.Text = IIf(IsDBNull(.Fields("acao").Value), "", .Fields("acao").Value)
                        ' A null user id is passed as 0 to the name lookup.
                        txtOSUsuarioSolicitacao.Text = "Usuário: " & classPrincipal.GetNomeCompletoUsuario(IIf(IsDBNull(.Fields("id_usuario").Value), 0, .Fields("id_usuario").Value))
                    End If
                    .Close()
                End If
            End With
        End If
        ' A conclusion is looked up only when the conclusion date survived the placeholder
        ' blanking above.
        If IsDate(txtOSDataConclusao.Text) Then
            strSQL = "SELECT * "
            strSQL += "  FROM `os_conclusao` "
            strSQL += " WHERE `id` = " & txtOSProtocolo.Text & " "
            strSQL += "   AND `id_sub` = " & txtOSProtocoloSub.Text & " "
            strSQL += "ORDER BY `id` DESC "
            ' Only the first row of the result is read.
            If classMySQL.Consultar(strSQL, objRst, True, True) Then
                With objRst
                    If .State = ADODB.ObjectStateEnum.adStateOpen Then
                        If .RecordCount > 0 Then
                            ' A null procedente leaves the result blank, 1 gives PROCEDENTE, and
                            ' any other value, for example 0, gives IMPROCEDENTE.
                            If IsDBNull(.Fields("procedente").Value) Then
                                strResultado = ""
                            Else
                                strResultado = IIf(IIf(IsDBNull(.Fields("procedente").Value), 0, .Fields("procedente").Value) = 1, "PROCEDENTE", "IMPROCEDENTE")
                            End If
                            txtOsConclusaoSituacao.Text = strResultado
                            txtOSConclusaoHistorico.Text = IIf(IsDBNull(.Fields("historico").Value), "", .Fields("historico").Value)
                            txtOSConclusaoJusitificativa.Text = IIf(IsDBNull(.Fields("justificativa").Value), "", .Fields("justificativa").Value)
                            txtOSUsuarioConclusao.Text = "Usuário: " & classPrincipal.GetNomeCompletoUsuario(IIf(IsDBNull(.Fields("id_usuario").Value), 0, .Fields("id_usuario").Value))

                        End If
                        .Close()
                    End If
                End With
            End If
        End If
        ' Cancellation is checked before rejection, and both write the same two boxes, so a
        ' rejection is loaded only when no cancellation date is shown.
        If IsDate(txtOSDataCancelada.Text) Then
            strSQL = "SELECT * "
            strSQL += "  FROM `os_cancelamento` "
            strSQL += " WHERE `protocolo` = " & txtOSProtocolo.Text & " "
            strSQL += "   AND `sub_protocolo` = " & txtOSProtocoloSub.Text & " "
            ' Descending id order puts the newest cancellation first, and only that row is read.
            strSQL += "ORDER BY `id` DESC "
            If classMySQL.Consultar(strSQL, objRst, True, True) Then
                With objRst
                    If .State = ADODB.ObjectStateEnum.adStateOpen Then
                        If .RecordCount > 0 Then
                            txtOSMotivoCanceladoReprovado.Text = IIf(IsDBNull(.Fields("motivo").Value), "", .Fields("motivo").Value)
                            txtOSUsuarioCanceladoReprovado.Text = "Usuário: " & classPrincipal.GetNomeCompletoUsuario(IIf(IsDBNull(.Fields("id_usuario").Value), 0, .Fields("id_usuario").Value))
                        End If
                        .Close()
                    End If
                End With
            End If
        ElseIf IsDate(txtOSDataReprovada.Text) Then
            strSQL = "SELECT * "
            strSQL += "  FROM `os_reprovacao` "
            strSQL += " WHERE `protocolo` = " & txtOSProtocolo.Text & " "
            strSQL += "   AND `sub_protocolo` = " & txtOSProtocoloSub.Text & " "
            ' As with cancellation, only the newest rejection row is read.
            strSQL += "ORDER BY `id` DESC "
            If classMySQL.Consultar(strSQL, objRst, True, True) Then
                With objRst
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
        ' Releases the form's reference to the recordset that all the queries shared.
        objRst = Nothing
    End Sub
    ''' <summary>
    ''' Suggests a deadline on the first focus of the deadline picker; the suggestion is a plain
    ''' value that the user can still change.
    ''' </summary>
    Private Sub dtpPrazo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpPrazo.GotFocus
        ' Only a new case takes the suggestion; an existing case keeps the deadline read from it.
        If Not iblnNovo Then Exit Sub
        ' The server's clock is used rather than the local machine's, so the suggestion does not
        ' depend on the workstation's date.
        Dim dtmDataAtual As DateTime = classPrincipal.GetDataHoraMySQL
        ' This runs only on the first focus, before any date is picked, so a date picked later is
        ' kept. For example, a server date on day 20 of a 30-day month gives day 5 of the next month.
        RemoveHandler dtpPrazo.GotFocus, AddressOf dtpPrazo_GotFocus
        ' DateAdd keeps the time of day from the server value and moves only the date forward by
        ' fifteen days.
        dtpPrazo.Value = DateAdd(DateInterval.Day, 15, dtmDataAtual)
    End Sub

End Class
