' Runs the "Ações" menu of the commercial attendance form. Each click handler first calls
' VerificaAcessoMenu with the service code cut from the start of the item's caption and with the
' UC and consumer codes, using 0 when a box is not numeric. If access is refused it returns, and
' if granted it calls BloquearPesquisa. It then opens the matching request form modally, passing
' the protocol, service code and values read from the form's text boxes and the selected row of
' dtgResultado. The 30.08 handler can send the user to an inspection form when an open 30.08 order
' exists, and one shared handler dispatches every 30.12 subitem by its eight-character code.
Imports Veiculos.Movto
Imports Medicao.Movto
Imports Microsoft.VisualBasic.Compatibility
Imports Cadastro.UI
Imports GemBox.Spreadsheet
Imports System.IO.File
Imports ADODB
Imports System.Windows.Forms.DataVisualization
Imports System.Windows.Forms.DataVisualization.Charting
Imports Modulos


Partial Public Class frmAtendimentoComercial
    Inherits System.Windows.Forms.Form

#Region "Menu Ações"

#Region "30.08 - Alteração de Carga"
    ''' <summary>
    ''' Opens a load-change (30.08) request. When config "atendimento.30.08.AbrirVistoria" is "S",
    ''' it looks for an unfinished 30.08 service order on the UC and opens the inspection form if
    ''' one is found. Otherwise, and also when the config is off, it may first require a voting
    ''' location and then opens frmAtendimentoAltCarga.
    ''' </summary>
    Private Sub mnuSolicitacaoServicos3008_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSolicitacaoServicos3008.Click
        Dim idTipoUC As Integer
        Dim idConsumidor As Integer
        Dim idResidencial As Integer
        Dim StrSql As String
        Dim objRec As ADODB.Recordset
        Dim existisOS As Boolean
        'Valida Acesso

        If VerificaAcessoMenu(Strings.Left(sender.Text, 5), IIf(IsNumeric(txtCodigoUc.Text), True, False), IIf(IsNumeric(txtCodigoUc.Text), txtCodigoUc.Text, 0), IIf(IsNumeric(txtCodigoConsumidor.Text), txtCodigoConsumidor.Text, 0)) = True Then
            ' Reached only after access is granted. Every handler here passes these same four
            ' flags.
            BloquearPesquisa(True, False, True, True)
        Else
            Exit Sub
        End If


        ' Only an exact "S" enables the open-order search. Any other value goes straight to the
        ' voting-location step and the load-change form.
        If classPrincipal.GetConfig("atendimento.30.08.AbrirVistoria", Nothing, "", "") = "S" Then

            ' The three ids are reset so that any id the row type does not set reaches the
            ' inspection form as 0.
            idConsumidor = 0
            idTipoUC = 0
            idResidencial = 0

            ' Requires a selected row in dtgResultado, because SelectedRows(0) is read directly. A
            ' "tipo_c" value other than U, C or R leaves all three ids at 0.
            Select Case dtgResultado.SelectedRows(0).Cells("tipo_c").Value

                Case "U"   ' É Unidade Consumidora
                    ' The text boxes are converted implicitly to Integer here, so for a "U" row
                    ' both must hold numbers.
                    idConsumidor = txtCodigoConsumidor.Text
                    idTipoUC = txtCodigoUc.Text

                Case "C"
                    idConsumidor = txtCodigoConsumidor.Text

                Case "R"
                    ' For an "R" row the consumer box holds the residential id, so idConsumidor
                    ' stays 0.
                    idResidencial = txtCodigoConsumidor.Text

            End Select


            StrSql = ""
            objRec = New ADODB.RecordsetClass
            existisOS = False

            ' Selects 30.08 orders that are neither concluded nor cancelled. The integer UC id is
            ' concatenated into the SQL at the end.
            StrSql = "SELECT `id` "
            StrSql &= "FROM `os` "
            StrSql &= "WHERE `id_class_comercial` = '30.08' "
            StrSql &= "AND `data_conclusao` IS NULL "
            StrSql &= "AND `data_cancelamento` IS NULL "
            ' For "C" and "R" rows idTipoUC stays 0, so this search is not run and the load-change
            ' form opens.
            StrSql &= "AND `id_uc` = " & idTipoUC & " "

            ' AndAlso skips Consultar entirely when idTipoUC is 0 or less. The recordset is closed
            ' only when Consultar returns True.
            If idTipoUC > 0 AndAlso classMySQL.Consultar(StrSql, objRec, True, True) Then
                ' One matching row is enough to count as an open order, and so is more than one.
                If objRec.RecordCount > 0 Then existisOS = True
                objRec.Close()
            End If

            If existisOS Then
                ' The unit is an existing one (uc), not a new connection. A telephone attendance
                ' passes 1, any other passes 2.
                Dim frmVist As New frmAtendimentoVistoria(txtProtocolo.Text, idTipoUC, idConsumidor, idResidencial, Strings.Left(txtSitucaoUc.Text, 1), dtgResultado.SelectedRows(0).Cells("tipo_c").Value, False, IIf(rbTipoTelefonico.Checked, 1, 2), "30.08", "Alteração de Carga")
                frmVist.ShowDialog(Me)
            Else
                ' `And` evaluates both flags. A consumer code that is not numeric, or is 0, skips
                ' the check.
                If classPrincipal.cooperativa And classPrincipal.cooperativa_localvotacao Then
                    If IIf(IsNumeric(txtCodigoConsumidor.Text), txtCodigoConsumidor.Text, 0) > 0 Then
                        ' VerificaRegistroTabela receives a column, a table and a WHERE condition
                        ' built from the consumer code.
                        Dim verifica As Boolean = classPrincipal.VerificaRegistroTabela("`id_consumidor`", "`eleicao_local`", "`id_consumidor` = " & IIf(IsNumeric(txtCodigoConsumidor.Text), txtCodigoConsumidor.Text, 0) & " ")
                        If Not verifica Then
                            Dim frm = New frmCadastroLocalVotacao(IIf(IsNumeric(txtCodigoConsumidor.Text), txtCodigoConsumidor.Text, 0), 0)
                            ' The load-change form below opens whether or not a voting location
                            ' was saved in this dialog.
                            frm.ShowDialog(Me)
                        End If
                    End If
                End If
                ' The service code comes from mnuSolicitacaoServicos3008's own caption. That
                ' matches sender, since this is the only item the handler handles. The consumer
                ' and UC codes are passed as raw text.
                Dim OS = New frmAtendimentoAltCarga(txtProtocolo.Text, Strings.Left(mnuSolicitacaoServicos3008.Text, 5), txtZlc.Text, txtCodigoConsumidor.Text, txtCodigoUc.Text, Strings.Left(txtTipoInstalacao.Text, 1))
                OS.ShowDialog(Me)
            End If
        Else
            ' This is the same voting-location step as in the other branch. It is repeated here
            ' because this path never runs the open-order search.
            If classPrincipal.cooperativa And classPrincipal.cooperativa_localvotacao Then
                If IIf(IsNumeric(txtCodigoConsumidor.Text), txtCodigoConsumidor.Text, 0) > 0 Then
                    Dim verifica As Boolean = classPrincipal.VerificaRegistroTabela("`id_consumidor`", "`eleicao_local`", "`id_consumidor` = " & IIf(IsNumeric(txtCodigoConsumidor.Text), txtCodigoConsumidor.Text, 0) & " ")
                    If Not verifica Then
                        Dim frm = New frmCadastroLocalVotacao(IIf(IsNumeric(txtCodigoConsumidor.Text), txtCodigoConsumidor.Text, 0), 0)
                        frm.ShowDialog(Me)
                    End If
                End If
            End If
            Dim OS2 = New frmAtendimentoAltCarga(txtProtocolo.Text, Strings.Left(mnuSolicitacaoServicos3008.Text, 5), txtZlc.Text, txtCodigoConsumidor.Text, txtCodigoUc.Text, Strings.Left(txtTipoInstalacao.Text, 1))
            OS2.ShowDialog(Me)
        End If
    End Sub

#End Region

#Region "30.09 - Desligamento e Religação"
    ''' <summary>
    ''' Shared by the 30.09 and 30.11 items. Because the code is read from sender, each item opens
    ''' frmSolicitacaoServicosDiversos with its own code.
    ''' </summary>
    Private Sub mnuSolicitacaoServicos3009_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSolicitacaoServicos3009.Click, mnuSolicitacaoServicos3011.Click
        If VerificaAcessoMenu(Strings.Left(sender.Text, 5), IIf(IsNumeric(txtCodigoUc.Text), True, False), IIf(IsNumeric(txtCodigoUc.Text), txtCodigoUc.Text, 0), IIf(IsNumeric(txtCodigoConsumidor.Text), txtCodigoConsumidor.Text, 0)) = True Then
            BloquearPesquisa(True, False, True, True)
        Else
            Exit Sub
        End If

        ' Non-numeric consumer or UC codes are passed as 0. The row type again comes from the
        ' first selected grid row.
        Dim OS = New frmSolicitacaoServicosDiversos(txtProtocolo.Text, Strings.Left(sender.Text, 5), IIf(IsNumeric(txtCodigoConsumidor.Text), txtCodigoConsumidor.Text, 0), IIf(IsNumeric(txtCodigoUc.Text), txtCodigoUc.Text, 0), 0, dtgResultado.SelectedRows(0).Cells("tipo_c").Value, Strings.Left(txtTipoInstalacao.Text, 1))
        ' Mid(sender.Text, 9) drops the first eight characters. For example, "30.09 - Desligamento
        ' e Religação" gives the title "30.09 Solicitação de Serviços: Desligamento e Religação".
        OS.Text = Strings.Left(sender.Text, 5) & " Solicitação de Serviços: " & Mid(sender.Text, 9)
        OS.ShowDialog(Me)
    End Sub

#End Region


#Region "30.10 - Vistoria"
    ''' <summary>
    ''' Opens the 30.10 inspection request in frmAtendimentoMedidor. The access check is its only
    ''' precondition.
    ''' </summary>
    Private Sub mnuSolicitacaoServicos3010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSolicitacaoServicos3010.Click
        'Valida Acesso

        If VerificaAcessoMenu(Strings.Left(sender.Text, 5), IIf(IsNumeric(txtCodigoUc.Text), True, False), IIf(IsNumeric(txtCodigoUc.Text), txtCodigoUc.Text, 0), IIf(IsNumeric(txtCodigoConsumidor.Text), txtCodigoConsumidor.Text, 0)) = True Then
            BloquearPesquisa(True, False, True, True)
        Else
            Exit Sub
        End If


        ' The consumer and UC codes are passed as raw text, with no numeric guard.
        Dim OS = New frmAtendimentoMedidor(txtProtocolo.Text, Strings.Left(mnuSolicitacaoServicos3010.Text, 5), txtZlc.Text, txtCodigoConsumidor.Text, txtCodigoUc.Text, Strings.Left(txtTipoInstalacao.Text, 1))
        OS.ShowDialog(Me)
    End Sub

#End Region

#Region "30.12 - Menu de serviços"
    ''' <summary>
    ''' One handler serves all fifteen 30.12 subitems and branches on the code taken from the
    ''' caption.
    ''' </summary>
    Private Sub mnuSolicitacaoServicos3012_XX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSolicitacaoServicos301201.Click, mnuSolicitacaoServicos301202.Click, mnuSolicitacaoServicos301205.Click, mnuSolicitacaoServicos301203.Click, mnuSolicitacaoServicos301206.Click, mnuSolicitacaoServicos301207.Click, mnuSolicitacaoServicos301208.Click, mnuSolicitacaoServicos301204.Click, mnuSolicitacaoServicos301209.Click, mnuSolicitacaoServicos301210.Click, mnuSolicitacaoServicos301211.Click, mnuSolicitacaoServicos301212.Click, mnuSolicitacaoServicos301213.Click, mnuSolicitacaoServicos301214.Click, mnuSolicitacaoServicos301215.Click
        ' The captions are expected in the form "30.12.01 - Label". Left(…, 8) gives "30.12.01",
        ' and Mid(…, 12) skips the 11 characters of "30.12.01 - " to leave the label.
        Dim idClass As String = Strings.Left(sender.Text, 8)
        Dim idClassLabel As String = Mid(sender.Text, 12)


#Region "Valida Acesso"
        'Valida Acesso
        If VerificaAcessoMenu(idClass, IIf(IsNumeric(txtCodigoUc.Text), True, False), IIf(IsNumeric(txtCodigoUc.Text), txtCodigoUc.Text, 0), IIf(IsNumeric(txtCodigoConsumidor.Text), txtCodigoConsumidor.Text, 0)) = True Then
            BloquearPesquisa(True, False, True, True)
        Else
            Exit Sub
        End If
#End Region

        ' A code with no Case does nothing more, although the search has already been locked.
        Select Case idClass

            Case "30.12.01"     ' 1 - Transferência de Ligação

#Region "1 - Transferência de Ligação"

                ' A transfer needs a numeric UC code greater than 0. Otherwise the user only sees
                ' an informational message.
                If IIf(IsNumeric(txtCodigoUc.Text), txtCodigoUc.Text, 0) > 0 Then
                    Dim frm = New frmTransfLigacao(txtProtocolo.Text, idClass, IIf(IsNumeric(txtCodigoUc.Text), txtCodigoUc.Text, 0))
                    frm.ShowDialog(Me)
                Else
                    MsgBox("Não existe unidade consumidora para este consumidor.", MsgBoxStyle.Information, classPrincipal.strTituloMensagem)
                End If

#End Region

            Case "30.12.02"     ' 2 - Convênio Taxas Diversos

#Region "2 - Convênio Taxas Diversos"

                Dim frm = New frmConveniosTaxasDiversos(txtProtocolo.Text, idClass, txtCodigoConsumidor.Text, txtCodigoUc.Text)
                frm.Text = idClass & " Solicitação de Serviços: " & idClassLabel
                frm.ShowDialog(Me)

#End Region

            Case "30.12.03"     ' 3 - Cadastro do NIS   

                Dim frm = New frmCadastroNis(txtProtocolo.Text, idClass, txtZlc.Text, txtCodigoConsumidor.Text, txtCodigoUc.Text, Strings.Left(txtTipoInstalacao.Text, 1))
                frm.Text = idClass & " Solicitação de Serviços: " & idClassLabel
                frm.ShowDialog(Me)

            Case "30.12.04"     ' 4 - Atendimento de Ramal   

                ' When Valida_Ramal returns False, neither the form nor FinalizarAtendimento runs.
                ' When it returns True, FinalizarAtendimento runs after the dialog closes,
                ' whatever the user did in it.
                If Valida_Ramal() Then
                    Dim frm = New frmSolicitacaoServicosDiversos(txtProtocolo.Text, idClass, IIf(IsNumeric(txtCodigoConsumidor.Text), txtCodigoConsumidor.Text, 0), IIf(IsNumeric(txtCodigoUc.Text), txtCodigoUc.Text, 0), 0, dtgResultado.SelectedRows(0).Cells("tipo_c").Value, Strings.Left(txtTipoInstalacao.Text, 1))
                    frm.Text = idClass & " Solicitação de Serviços: " & idClassLabel

                    frm.ShowDialog(Me)

                    'Só Finalizar o atendimento caso preenchimento dos ramais.
                    FinalizarAtendimento()
                End If

            Case "30.12.05"     ' 5 - Atendimento de Poste

                ' Like 30.12.04, this guards the consumer and UC codes with IIf, so non-numeric
                ' text becomes 0.
                Dim frm = New frmSolicitacaoServicosDiversos(txtProtocolo.Text, idClass, IIf(IsNumeric(txtCodigoConsumidor.Text), txtCodigoConsumidor.Text, 0), IIf(IsNumeric(txtCodigoUc.Text), txtCodigoUc.Text, 0), 0, dtgResultado.SelectedRows(0).Cells("tipo_c").Value, Strings.Left(txtTipoInstalacao.Text, 1))
                frm.Text = idClass & " Solicitação de Serviços: " & idClassLabel

                frm.ShowDialog(Me)

            Case "30.12.06"     ' 6 - Atendimento Desligamento Programado      
                Dim frm = New frmDesligamentoProgramado(txtProtocolo.Text, idClass, txtZlc.Text, txtCodigoConsumidor.Text, txtCodigoUc.Text, Strings.Left(txtTipoInstalacao.Text, 1))
                frm.ShowDialog(Me)
            Case "30.12.07"     ' 7 - Atendimento Religação Programada

                Dim frm = New frmReligacaoProgramada(txtProtocolo.Text, idClass, txtZlc.Text, txtCodigoConsumidor.Text, txtCodigoUc.Text, Strings.Left(txtTipoInstalacao.Text, 1))
                frm.ShowDialog(Me)
            Case "30.12.08"     ' 8 - Ordem de Serviço de Troca de Aparelhos/Conversãoes Bifásicas/Monofásicas

                ' AbrirVistoria receives the code and label, and the order form opens only when it
                ' returns True.
                If AbrirVistoria(idClass, idClassLabel) Then
                    Dim OS = New frmOrdemServicoTrocaLocalPadrao(txtProtocolo.Text, idClass, txtZlc.Text, txtCodigoConsumidor.Text, txtCodigoUc.Text, Strings.Left(txtTipoInstalacao.Text, 1))
                    OS.ShowDialog(Me)
                End If

            Case "30.12.09"     ' 9 - Ordem de Serviço de Parcelamento                
                ' The installment order form receives only the protocol and the UC text.
                Dim OS = New frmOrdemServicoParcelamento(txtProtocolo.Text, txtCodigoUc.Text)
                OS.ShowDialog(Me)
            Case "30.12.10"     ' 10 - Troca de Data de Vencimento               

                ' An empty string is passed in the position that the other forms fill with the
                ' installation type.
                Dim frm = New frmOrdemServicoAlterarDataVencto(txtProtocolo.Text, idClass, txtZlc.Text, txtCodigoConsumidor.Text, txtCodigoUc.Text, "")
                frm.ShowDialog(Me)

            Case "30.12.11"
                ' From 30.12.11 on, the consumer and UC codes are passed as raw text, without the
                ' IIf guards used in 30.12.04 and 30.12.05.
                Dim frm = New frmSolicitacaoServicosDiversos(txtProtocolo.Text, idClass, txtCodigoConsumidor.Text, txtCodigoUc.Text, 0, dtgResultado.SelectedRows(0).Cells("tipo_c").Value, Strings.Left(txtTipoInstalacao.Text, 1))
                frm.Text = idClass & " Solicitação de Serviços: " & idClassLabel
                frm.ShowDialog(Me)


            Case "30.12.12"
                Dim frm = New frmSolicitacaoServicosDiversos(txtProtocolo.Text, idClass, txtCodigoConsumidor.Text, txtCodigoUc.Text, 0, dtgResultado.SelectedRows(0).Cells("tipo_c").Value, Strings.Left(txtTipoInstalacao.Text, 1))
                frm.Text = idClass & " Solicitação de Serviços: " & idClassLabel
                frm.ShowDialog(Me)


            Case "30.12.13"
                Dim frm = New frmSolicitacaoServicosDiversos(txtProtocolo.Text, idClass, txtCodigoConsumidor.Text, txtCodigoUc.Text, 0, dtgResultado.SelectedRows(0).Cells("tipo_c").Value, Strings.Left(txtTipoInstalacao.Text, 1))
                frm.Text = idClass & " Solicitação de Serviços: " & idClassLabel
                frm.ShowDialog(Me)

            Case "30.12.14"
                ' Takes the same arguments as the 30.12.11 to 30.12.13 calls, but its title is
                ' left as the form's own.
                Dim frm = New frmOrdemServicoTrocaSituacao(txtProtocolo.Text, idClass, txtCodigoConsumidor.Text, txtCodigoUc.Text, 0, dtgResultado.SelectedRows(0).Cells("tipo_c").Value, Strings.Left(txtTipoInstalacao.Text, 1))
                frm.ShowDialog(Me)
            Case "30.12.15"
                Dim frm = New frmSolicitacaoServicosDiversos(txtProtocolo.Text, idClass, txtCodigoConsumidor.Text, txtCodigoUc.Text, 0, dtgResultado.SelectedRows(0).Cells("tipo_c").Value, Strings.Left(txtTipoInstalacao.Text, 1))
                frm.Text = idClass & " Solicitação de Serviços: " & idClassLabel
                frm.ShowDialog(Me)


        End Select

    End Sub


#End Region

#End Region

End Class
