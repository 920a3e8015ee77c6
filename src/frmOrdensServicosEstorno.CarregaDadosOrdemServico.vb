' Loads one top-level service order into the form for reversal, keyed by protocol and optional
' sub-protocol. CarregaDadosOrdemServico reads the `os` row and fills the header. It then looks up
' the consumer name and the UC name and ZLC in other tables, and calls CarregaDadosConclusao,
' which stores the completion's meter, service connection and procedente values in form-level
' fields for other routines to read. CarregaDadosUCAuditoria fills a similar set of form-level
' fields from the earliest matching UC audit row. Every routine shows errors in a message box and
' drops its recordset in Finally.
Imports Modulos.classWelmeren
Imports Modulos.classPrincipal
Imports Modulos.classMySQL
Imports ADODB

Partial Public Class frmOrdensServicosEstorno
    Inherits System.Windows.Forms.Form

#Region "Declaracao de Variaves Privadas"

#End Region

#Region "Carregar Ordem de Servicos"

    ''' <summary>
    ''' Rotina de carregamento das ordens de serviços
    ''' </summary>
    ''' <param name="adblProtocolo">Código do protocolo vinculado a OS</param>
    ''' <param name="alngSubProtocolo">Código do subprotocolo vinculado a OS</param>
    ''' <param name="ablnCarregaSubOrdens">[OPC] Flag que indica se deverá carregar as subordens do serviço</param>
    Public Sub CarregaDadosOrdemServico(ByVal adblProtocolo As Double, ByVal alngSubProtocolo As Long, Optional ByVal ablnCarregaSubOrdens As Boolean = True)

        ' Each routine creates its own recordset and releases it in Finally, so no recordset is
        ' shared between calls.
        Dim rst As ADODB.Recordset
        Dim lngIdConsumidor As Long
        Dim lngIdUC As Long
        Dim intUCNovaLigacao As Integer
        Dim strSQL As String = ""

        ' Zero means "absent". The checks below use > 0, so a NULL column and an order with no
        ' consumer or UC end up on the same branch.
        lngIdConsumidor = 0
        lngIdUC = 0
        intUCNovaLigacao = 0

        rst = New ADODB.Recordset
        Try
            ' The sub-protocol filter is added only when alngSubProtocolo > 0. For protocol 123
            ' and sub 0 the query is WHERE `id` = 123 AND `id_sub_parent` IS NULL. With sub 2, AND
            ' `id_sub` = 2 is added as well. `id_sub_parent` IS NULL keeps child orders out, and
            ' only the current (first) row is read.
            strSQL = "SELECT `sequencia_os`, `id`, `id_sub`, `id_class_comercial`, `descr_class_comercial`, `status`, `status_sub`, " & _
                     "       `data`, `data_conclusao`, `data_reprovacao`, `data_cancelamento`, `solicitante`, `id_uc`, `id_consumidor`, `uc_nova_ligacao` " & _
                     "  FROM `os` " & _
                     " WHERE `id` = " & adblProtocolo & " " & _
                           IIf(alngSubProtocolo > 0, " AND `id_sub` = " & alngSubProtocolo, "") & _
                     "   AND `id_sub_parent` IS NULL "

            ' Consultar's Boolean result gates everything. When it returns False the form is left
            ' untouched.
            If Consultar(strSQL, rst, True, True) Then
                With rst
                    ' When the recordset is not open nothing on the form is filled or cleared,
                    ' and the previous order stays on screen.
                    If .State = ADODB.ObjectStateEnum.adStateOpen Then

                        ' With no matching row the main order group box is cleared through
                        ' LimparForm instead of keeping stale values.
                        If .RecordCount > 0 Then

                            'Cabeçalho OS
                            txtProtocolo.Text = adblProtocolo
                            ' A NULL `id_sub` is shown as 0. That text is then passed on as the
                            ' sub-protocol for the completion lookup.
                            txtProtocoloSub.Text = IIf(IsDBNull(.Fields("id_sub").Value), 0, .Fields("id_sub").Value)
                            txtSeqOs.Text = IIf(IsDBNull(.Fields("sequencia_os").Value), 0, .Fields("sequencia_os").Value)
                            txtStatus.Text = IIf(IsDBNull(.Fields("status").Value), "", .Fields("status").Value)
                            txtStatusSub.Text = IIf(IsDBNull(.Fields("status_sub").Value), "", .Fields("status_sub").Value)
                            txtIdClassComercial.Text = IIf(IsDBNull(.Fields("id_class_comercial").Value), "", .Fields("id_class_comercial").Value)
                            txtClassificacaoComercial.Text = IIf(IsDBNull(.Fields("descr_class_comercial").Value), "", .Fields("descr_class_comercial").Value)
                            txtSolicitante.Text = IIf(IsDBNull(.Fields("solicitante").Value), "", .Fields("solicitante").Value)
                            ' Dates are shown as day/month/year with 24-hour time, for example
                            ' 05/03/2021 14:07:09. A NULL date leaves the box empty.
                            If Not IsDBNull(.Fields("data").Value) Then
                                txtDtSolicitacao.Text = Format(IIf(IsDBNull(.Fields("data").Value), "1900-01-01", .Fields("data").Value), "dd/MM/yyyy HH:mm:ss")
                            Else
                                txtDtSolicitacao.Text = ""
                            End If
                            If Not IsDBNull(.Fields("data_conclusao").Value) Then
                                txtDtConclusao.Text = Format(IIf(IsDBNull(.Fields("data_conclusao").Value), "1900-01-01", .Fields("data_conclusao").Value), "dd/MM/yyyy HH:mm:ss")
                            Else
                                txtDtConclusao.Text = ""
                            End If
                            If Not IsDBNull(.Fields("data_reprovacao").Value) Then
                                txtDtReprovacao.Text = Format(IIf(IsDBNull(.Fields("data_reprovacao").Value), "1900-01-01", .Fields("data_reprovacao").Value), "dd/MM/yyyy HH:mm:ss")
                            Else
                                txtDtReprovacao.Text = ""
                            End If
                            If Not IsDBNull(.Fields("data_cancelamento").Value) Then
                                txtDtCancelada.Text = Format(IIf(IsDBNull(.Fields("data_cancelamento").Value), "1900-01-01", .Fields("data_cancelamento").Value), "dd/MM/yyyy HH:mm:ss")
                            Else
                                txtDtCancelada.Text = ""
                            End If

                            ' These IDs come from the order row and drive the name lookups below.
                            ' NULL becomes 0 so the lookups are skipped.
                            lngIdConsumidor = IIf(IsDBNull(.Fields("id_consumidor").Value), 0, .Fields("id_consumidor").Value)
                            lngIdUC = IIf(IsDBNull(.Fields("id_uc").Value), 0, .Fields("id_uc").Value)
                            intUCNovaLigacao = IIf(IsDBNull(.Fields("uc_nova_ligacao").Value), 0, .Fields("uc_nova_ligacao").Value)

                            'Consumidor
                            If lngIdConsumidor > 0 Then
                                txtIdConsumidor.Text = lngIdConsumidor
                                txtNomeConsumidor.Text = GetValorCampoTabela("nome", "consumidor", "id=" & lngIdConsumidor, "", True)
                            Else
                                txtIdConsumidor.Text = ""
                                txtNomeConsumidor.Text = ""
                            End If

                            'UC
                            If lngIdUC > 0 Then
                                txtIdUc.Text = lngIdUC
                                ' The uc_nova_ligacao flag selects the source table. 0 reads `uc`,
                                ' and any other value reads `uc_nova_ligacao`. The same choice is
                                ' made for the ZLC lookup on the next line.
                                txtNomeUC.Text = GetValorCampoTabela("nome", IIf(intUCNovaLigacao = 0, "uc", "uc_nova_ligacao"), "id=" & lngIdUC, "", True)
                                txtZLC.Text = GetValorCampoTabela("zlc", IIf(intUCNovaLigacao = 0, "uc", "uc_nova_ligacao"), "id=" & lngIdUC, "", True)
                            Else
                                txtIdUc.Text = ""
                                txtNomeUC.Text = ""
                                txtZLC.Text = ""
                            End If

                            ' Only an 11-character ZLC is masked, in a 3.2.6 pattern. For example
                            ' "12345678901" becomes "123.45.678901" from Left 3, Mid(4, 2) and
                            ' Right 6. Any other length is shown as stored.
                            If txtZLC.Text.Length = 11 Then
                                txtZLC.Text = Microsoft.VisualBasic.Left(txtZLC.Text, 3) & "." & Mid(txtZLC.Text, 4, 2) & "." & Microsoft.VisualBasic.Right(txtZLC.Text, 6)
                            End If

                            'Carrega os dados da conclusão
                            CarregaDadosConclusao(adblProtocolo, IIf(IsNumeric(txtProtocoloSub.Text), txtProtocoloSub.Text, 0))

                            'Carrega as Ordens de Servico
                            If ablnCarregaSubOrdens Then CarregaOrdensServicos(adblProtocolo, alngSubProtocolo)

                        Else
                            'Limpa o formulário
                            LimparForm(gbxDadosOrdemServicoPrincipal)
                        End If

                        ' The recordset is closed only after the completion and sub-order loads
                        ' have run. If an exception is raised before this point, only the Finally
                        ' block releases it.
                        .Close()

                    End If
                End With
            End If

        Catch ex As Exception : MsgBox(ex.Message, MsgBoxStyle.Exclamation, strTituloMensagem) : Finally : rst = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Rotina de carregamento dos dados da conclusão da OS
    ''' </summary>
    ''' <param name="adblProcotolo">Número do Protocolo</param>
    ''' <param name="alngProtocoloSub">Sub Protocolo</param>
    Private Sub CarregaDadosConclusao(ByVal adblProcotolo As Double, _
                                      ByVal alngProtocoloSub As Long)

        ' `id_sub` is always part of the filter, so callers pass 0 for an order without a
        ' sub-protocol. The protocol goes through SetDoubleMySql while the sub-protocol is
        ' concatenated directly.
        Dim strSQL As String = "SELECT * FROM `os_conclusao` WHERE `id` = " & SetDoubleMySql(adblProcotolo) & " AND `id_sub` = " & alngProtocoloSub
        Dim rst As ADODB.Recordset

        rst = New ADODB.Recordset
        Try

            ' The meter, service connection and procedente fields are reset before the query so
            ' that a missing completion row leaves 0 and "" instead of the previously loaded
            ' order's values.
            ilngIdMedidorOS = 0
            istrNrMedidorOS = ""
            ilngIdMedidorOSAnt = 0
            istrNrMedidorOSAnt = ""
            ilngIdRamalOS = 0
            ilngIdRamalOSAnt = 0
            iintProcedente = 0

            If Consultar(strSQL, rst, True, True) Then
                With rst
                    If .State = ADODB.ObjectStateEnum.adStateOpen Then
                        If .RecordCount > 0 Then

                            ' Only the first row's values are copied. The form-level fields keep
                            ' the reset values when no completion row exists.
                            ilngIdMedidorOS = IIf(IsDBNull(.Fields("id_medidor").Value), 0, .Fields("id_medidor").Value)
                            istrNrMedidorOS = IIf(IsDBNull(.Fields("medidor_numero").Value), "", .Fields("medidor_numero").Value)

                            ilngIdMedidorOSAnt = IIf(IsDBNull(.Fields("id_medidor_anterior").Value), 0, .Fields("id_medidor_anterior").Value)
                            ' The previous meter's number is looked up by id in the `medidor`
                            ' table of the strBD_Medicao database. A NULL previous meter id is
                            ' looked up as id=0.
                            istrNrMedidorOSAnt = GetValorCampoTabela("numero", strBD_Medicao & ".`medidor`", "id=" & ilngIdMedidorOSAnt, "", True)

                            ilngIdRamalOS = IIf(IsDBNull(.Fields("id_ramal").Value), 0, .Fields("id_ramal").Value)
                            ilngIdRamalOSAnt = IIf(IsDBNull(.Fields("id_ramal_anterior").Value), 0, .Fields("id_ramal_anterior").Value)

                            iintProcedente = IIf(IsDBNull(.Fields("procedente").Value), 0, .Fields("procedente").Value)

                        End If
                        ' Close runs only when the recordset is open, whether or not a row was
                        ' found.
                        .Close()
                    End If
                End With
            End If

        Catch ex As Exception : MsgBox(ex.Message, MsgBoxStyle.Information, strTituloMensagem) : Finally : rst = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Rotina de carregamento dos dados da UC da ordem de serviço
    ''' </summary>
    ''' <param name="alngIdUc">ID da UC</param>
    ''' <param name="adblProtocolo">Número de Protocolo</param>
    ''' <param name="alngProtocoloSub">Sub Protocolo</param>
    ''' <param name="astrIdClassComercial">Classificação Comercial</param>
    Private Sub CarregaDadosUCAuditoria(ByVal alngIdUc As Long, _
                                        ByVal adblProtocolo As Double, _
                                        ByVal alngProtocoloSub As Long, _
                                        ByVal astrIdClassComercial As String)

        Dim strSQL As String = ""
        Dim rst As ADODB.Recordset

        rst = New ADODB.Recordset
        Try

            ' The audit fields are reset before querying so that a missing audit row cannot leave
            ' values from an earlier UC behind.
            istrUcFaseLigacaoAnt = ""
            istrUcTensaoAnt = ""
            istrUcTipoFaseAnt = ""
            ilngIdMedidorUC = 0
            istrNrMedidorUC = ""
            ilngIdRamalUC = 0

            ' Backslashes are doubled before single quotes, so a trailing backslash in the
            ' classification cannot escape the closing quote. For example O'B\ becomes O''B\\.
            ' ORDER BY `id_auditoria` ASC with LIMIT 0, 1 picks the earliest audit row with event
            ' 'O' for this UC, protocol, sub-protocol and classification.
            strSQL = "SELECT * FROM `uc_auditoria` " & _
                        " WHERE `id` = " & alngIdUc & _
                        "   AND `protocolo` = " & SetDoubleMySql(adblProtocolo) & _
                        "   AND `sub_protocolo` = " & alngProtocoloSub & _
                        "   AND `id_class_comercial` = '" & Replace(Replace(astrIdClassComercial, "\", "\\"), "'", "''") & "' " & _
                        "   AND `evento_auditoria` = 'O' " & _
                    " ORDER BY `id_auditoria` ASC LIMIT 0, 1"

            If Consultar(strSQL, rst, True, True) Then
                With rst
                    If .State = ADODB.ObjectStateEnum.adStateOpen Then
                        If .RecordCount > 0 Then

                            istrUcFaseLigacaoAnt = IIf(IsDBNull(.Fields("fase_ligacao").Value), "", .Fields("fase_ligacao").Value)
                            istrUcTensaoAnt = IIf(IsDBNull(.Fields("tensao").Value), "", .Fields("tensao").Value)
                            istrUcTipoFaseAnt = IIf(IsDBNull(.Fields("tipo_fase").Value), "", .Fields("tipo_fase").Value)
                            ilngIdMedidorUC = IIf(IsDBNull(.Fields("id_medidor").Value), 0, .Fields("id_medidor").Value)
                            ' The meter number comes from the `medidor` table of strBD_Medicao
                            ' using the audited meter id. That id is 0 when the audit column is
                            ' NULL.
                            istrNrMedidorUC = GetValorCampoTabela("numero", strBD_Medicao & ".`medidor`", "id=" & ilngIdMedidorUC, "", True)
                            ilngIdRamalUC = IIf(IsDBNull(.Fields("id_ramal").Value), 0, .Fields("id_ramal").Value)

                        End If
                        .Close()
                    End If
                End With
            End If

        Catch ex As Exception : MsgBox(ex.Message, MsgBoxStyle.Information, strTituloMensagem) : Finally : rst = Nothing
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Searches only when the protocol text is numeric. The header is loaded with sub-orders
    ''' disabled, and the grid is then loaded here explicitly. A non-numeric sub-protocol becomes 0,
    ''' which drops the `id_sub` filter.
    ''' </summary>
    Private Sub btnLocalizar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLocalizar.Click

        If IsNumeric(txtProtocolo.Text) Then
            CarregaDadosOrdemServico(CDbl(txtProtocolo.Text), IIf(IsNumeric(txtProtocoloSub.Text), txtProtocoloSub.Text, 0), False)

            ' The protocol box is checked again because the load may have changed it, for instance
            ' by clearing the form when nothing was found. The sub-protocol is also read back
            ' after the load, so it may now hold the loaded `id_sub`.
            If IsNumeric(txtProtocolo.Text) Then
                CarregaOrdensServicos(CDbl(txtProtocolo.Text), IIf(IsNumeric(txtProtocoloSub.Text), txtProtocoloSub.Text, 0))
            Else
                ' Removing the grid's columns empties it when there is no protocol left to list
                ' sub-orders for.
                dwgOrdensServicos.Columns.Clear()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Closes the form; no state is saved beforehand.
    ''' </summary>
    Private Sub tsbFechar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbFechar.Click
        Close()
    End Sub

End Class
