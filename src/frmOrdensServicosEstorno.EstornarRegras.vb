' Decides whether the service order loaded on this form, or the sub-order selected in its grid,
' may be reversed or deleted, and then carries that out. The choice between the two depends on
' istrEvento ("Estornado" or "Excluido"). Estornar reads the header text boxes and asks Regras
' about the main order. It then either reverses the main order directly or checks the selected
' grid row through Regras a second time before calling EstornaTabela_Os. Regras returns an empty
' string to allow the action, or the message to display. Both methods also read form-level state
' set elsewhere: istrEvento, iintProcedente and the meter id and number fields.
Imports Modulos.classPrincipal

Partial Public Class frmOrdensServicosEstorno
  Inherits System.Windows.Forms.Form

#Region " Rotinas "
  ''' <summary>
  ''' Runs the rule check for the main order first; only if it passes does it choose a path from the
  ''' header status, sub status and class. The success message appears only when EstornaTabela_Os
  ''' returns True.
  ''' </summary>
  Private Sub Estornar()

    'variaveis a serem carregadas-----------------------------------------------------------------------------------------------------------------
    Dim dblProtocoloSel As Double = 0.0
    Dim lngProtocoloSubSel As Long = 0
    Dim strEstadoSel As String = ""
    Dim strSituacaoSel As String = ""
    Dim strIdClassComercialSel As String = ""
    ' Becomes True only when the header class is 30.12.08 and the selected row is 30.01.01 or
    ' 30.12.06. It lets those rows skip the rule that only the top grid row may be acted on.
    Dim blnPermiteEstorno As Boolean = False
    Dim strRetorno As String
    Dim blnExisteOsPrincipal As Boolean = False
    Dim blnTrocaPadraoReligadaOSP As Boolean = False
    Dim lngIdUc As Long

    ' The lookup runs only for header class 30.12.08: it checks whether table os holds the same
    ' protocol id with class 30.12.07. Non-numeric protocol text becomes 0. The result reaches
    ' Regras as its last argument.
    If txtIdClassComercial.Text = "30.12.08" Then
      blnExisteOsPrincipal = VerificaRegistroTabela("id", "os", "id = " & IIf(IsNumeric(txtProtocolo.Text), txtProtocolo.Text, 0) & " AND id_class_comercial = '30.12.07'")
    End If

    ' Checks the main order with ablnPrincipal True, passing the grid row count as the number of
    ' sub-orders.
    strRetorno = Regras(IIf(IsNumeric(txtProtocolo.Text), txtProtocolo.Text, 0), IIf(IsNumeric(txtProtocoloSub.Text), txtProtocoloSub.Text, 0), txtIdClassComercial.Text, txtStatus.Text, txtStatusSub.Text, dwgOrdensServicos.RowCount, True, blnExisteOsPrincipal)

    ' An empty result means no rule blocked the action; any other text is shown in the Else branch
    ' at the end.
    If strRetorno.Trim = "" Then
      ' A concluded and rejected main order is reversed or deleted directly, without looking at
      ' the grid selection.
      If (txtStatus.Text = "Concluída" And txtStatusSub.Text = "Reprovada") Then
        blnTrocaPadraoReligadaOSP = EstornaTabela_Os(IIf(IsNumeric(txtProtocolo.Text), txtProtocolo.Text, 0), IIf(IsNumeric(txtProtocoloSub.Text), txtProtocoloSub.Text, 0), _
                                                     txtStatus.Text, txtStatusSub.Text, _
                                                     0, True, txtIdClassComercial.Text)
        If blnTrocaPadraoReligadaOSP = True Then
          MsgBox("Ordem de serviço " & IIf(istrEvento = "Estornado", "estornada", "excluída") & " com sucesso!", MsgBoxStyle.Information, strTituloMensagem)
        End If
      Else
        ' A cancelled main order also goes straight to EstornaTabela_Os with the header values.
        If (txtStatus.Text = "Cancelamento") Then
          blnTrocaPadraoReligadaOSP = EstornaTabela_Os(IIf(IsNumeric(txtProtocolo.Text), txtProtocolo.Text, 0), IIf(IsNumeric(txtProtocoloSub.Text), txtProtocoloSub.Text, 0), _
                                                     txtStatus.Text, txtStatusSub.Text, _
                                                     0, True, txtIdClassComercial.Text)
          If blnTrocaPadraoReligadaOSP = True Then
            MsgBox("Ordem de serviço " & IIf(istrEvento = "Estornado", "estornada", "excluída") & " com sucesso!", MsgBoxStyle.Information, strTituloMensagem)
          End If
        Else
          ' A concluded, approved 30.12.08 order with no matching 30.12.07 record is handled on
          ' the main order too. When the 30.12.07 record exists, control falls through to the grid
          ' path instead.
          If (txtStatus.Text = "Concluída" And txtStatusSub.Text = "Aprovada" And txtIdClassComercial.Text = "30.12.08" And blnExisteOsPrincipal = False) Then
            blnTrocaPadraoReligadaOSP = EstornaTabela_Os(IIf(IsNumeric(txtProtocolo.Text), txtProtocolo.Text, 0), IIf(IsNumeric(txtProtocoloSub.Text), txtProtocoloSub.Text, 0), _
                                                       txtStatus.Text, txtStatusSub.Text, _
                                                       0, True, txtIdClassComercial.Text)
            If blnTrocaPadraoReligadaOSP = True Then
              MsgBox("Ordem de serviço " & IIf(istrEvento = "Estornado", "estornada", "excluída") & " com sucesso!", MsgBoxStyle.Information, strTituloMensagem)
            End If
          Else
            ' Every other case acts on the first selected grid row, using the Estado and Situação
            ' columns as status and sub status.
            If dwgOrdensServicos.RowCount > 0 Then
              'pegar a linha selecionada------------------------------------------------------------------------------------------
              With dwgOrdensServicos
                dblProtocoloSel = .Item("Protocolo", .SelectedRows(0).Index).Value
                lngProtocoloSubSel = .Item("Sub", .SelectedRows(0).Index).Value
                strEstadoSel = .Item("Estado", .SelectedRows(0).Index).Value.ToString
                strSituacaoSel = .Item("Situação", .SelectedRows(0).Index).Value.ToString
                strIdClassComercialSel = .Item("Classif.", .SelectedRows(0).Index).Value.ToString
                blnPermiteEstorno = False
                ' The exemption depends on both the header class and the selected row's class.
                If txtIdClassComercial.Text = "30.12.08" Then
                  If (strIdClassComercialSel = "30.01.01" Or strIdClassComercialSel = "30.12.06") Then
                    blnPermiteEstorno = True
                  End If
                End If

                ' Checks the sub-order with ablnPrincipal False. The 30.12.07 flag is passed on
                ' unless the row itself is 30.12.07. Example: header 30.12.08 with a 30.12.07
                ' record and selected row 30.12.06 gives True, and Regras then refuses the
                ' reversal.
                strRetorno = Regras(dblProtocoloSel, _
                                    lngProtocoloSubSel, _
                                    strIdClassComercialSel, _
                                    strEstadoSel, _
                                    strSituacaoSel, _
                                    .RowCount, _
                                    False, _
                                    IIf(strIdClassComercialSel <> "30.12.07", blnExisteOsPrincipal, False))
                If strRetorno.Trim = "" Then
                  ' Only the top row (index 0) may be acted on unless exempted. For any lower row,
                  ' the message names the protocol and sub of the row just above it; selecting row
                  ' 2, for example, quotes row 1.
                  If (.SelectedRows(0).Index <> 0 And Not blnPermiteEstorno) Then
                    MsgBox("Não será possível " & IIf(istrEvento = "Estornado", "estornar", "excluir") & " o protocolo " & dblProtocoloSel & " - " & lngProtocoloSubSel & vbNewLine & "Devido haver o protocolo " & .Item("Protocolo", .SelectedRows(0).Index - 1).Value & " - " & .Item("Sub", .SelectedRows(0).Index - 1).Value & "!", MsgBoxStyle.Information, strTituloMensagem)
                  Else
                    blnTrocaPadraoReligadaOSP = EstornaTabela_Os(dblProtocoloSel, _
                                                                 lngProtocoloSubSel, _
                                                                 strEstadoSel, _
                                                                 strSituacaoSel, _
                                                                 0, _
                                                                 False, _
                                                                 strIdClassComercialSel)
                    If blnTrocaPadraoReligadaOSP Then
                      MsgBox("Ordem de serviço " & IIf(istrEvento = "Estornado", "estornada", "excluída") & " com sucesso!", MsgBoxStyle.Information, strTituloMensagem)
                    End If
                  End If
                Else
                  MsgBox(strRetorno, MsgBoxStyle.Information, strTituloMensagem)
                End If

              End With
            Else
              ' With an empty grid, reversal proceeds on the main order. Deletion is refused,
              ' since the main order itself is not deleted here.
              If istrEvento <> "Excluido" Then
                blnTrocaPadraoReligadaOSP = EstornaTabela_Os(IIf(IsNumeric(txtProtocolo.Text), txtProtocolo.Text, 0), IIf(IsNumeric(txtProtocoloSub.Text), txtProtocoloSub.Text, 0), _
                                                          txtStatus.Text, txtStatusSub.Text, _
                                                          0, True, txtIdClassComercial.Text)
                If blnTrocaPadraoReligadaOSP = True Then
                  MsgBox("Ordem de serviço " & IIf(istrEvento = "Estornado", "estornada", "excluída") & " com sucesso!", MsgBoxStyle.Information, strTituloMensagem)
                End If
              Else
                MsgBox("Não é possível excluir a ordem de serviço principal! " & "Você pode cancelar ou reprovar a mesma.", MsgBoxStyle.Information, strTituloMensagem)
              End If
            End If
          End If
        End If
      End If

      ' The search is re-run whenever the main-order rules passed, even if the sub-order was then
      ' refused or EstornaTabela_Os returned False.
      btnLocalizar.PerformClick()
    Else
      MsgBox(strRetorno, MsgBoxStyle.Information, strTituloMensagem)
    End If

  End Sub
  ''' <summary>
  ''' Returns "" when the action is allowed, otherwise the reason. The class-based blocks apply
  ''' first, whatever the event, and then the rules for the current istrEvento. If istrEvento is
  ''' neither value, only the first two checks apply.
  ''' </summary>
  Private Function Regras(ByVal adblProtocolo As Double, _
                          ByVal alngProtocoloSub As Long, _
                          ByVal astrIdClassComercial As String, _
                          ByVal astrStatus As String, _
                          ByVal astrStatusSub As String, _
                          Optional ByVal alnQtdSubOrdens As Long = 0, _
                          Optional ByVal ablnPrincipal As Boolean = False, _
                          Optional ByVal ablnTrocaPadraoReligacao As Boolean = False) As String
    '[30.12.14	Aferição Fiscalização_Medidor]
    '[30.12.10	Aferição Fiscalização_Energia]
    '[30.12.03	Impugnação de Fatura]
    '[30.04	Regularização de Consumo]
    '[30.05	Restabelecimento de Serviço]
    '[30.12.01	Regularização de Sist. Medição]
    '[30.12.09	Atendimento Geral]
    Dim lngIdUc As Long = 0
    Dim strUc As String = ""
    Dim strRetorno As String = ""
    Dim blnPermiteEstorno As Boolean
    ' These are prefix comparisons of 8 or 5 characters, so any class starting with "30.04" or
    ' "30.05", such as "30.04.02", is blocked as well.
    If Strings.Left(astrIdClassComercial, 8) = "30.12.14" Or _
        Strings.Left(astrIdClassComercial, 8) = "30.12.10" Or _
        Strings.Left(astrIdClassComercial, 8) = "30.12.03" Or _
        Strings.Left(astrIdClassComercial, 5) = "30.04" Or _
        Strings.Left(astrIdClassComercial, 5) = "30.05" Or _
        Strings.Left(astrIdClassComercial, 8) = "30.12.01" Or _
        Strings.Left(astrIdClassComercial, 8) = "30.12.09" Then
      strRetorno = "Este tipo de protocolo não pode ser " & IIf(istrEvento = "Estornado", "estornado", "excluido") & "!"
      Return strRetorno
    End If
    ' Class prefix 20.06 is blocked only when iintProcedente equals 1.
    If Strings.Left(astrIdClassComercial, 5) = "20.06" And iintProcedente = 1 Then
      strRetorno = "Este tipo de protocolo não pode ser " & IIf(istrEvento = "Estornado", "estornado", "excluido") & "! Pois foi gerado 30.12.11 - Correção de Tensão de Fornecimento."
      Return strRetorno
    End If
    If istrEvento = "Estornado" Then
      ' An open order (Incluída with a blank sub status) cannot be reversed. A sub-order is
      ' blocked at once; a main order only when the grid showed zero sub-orders.
      If astrStatus = "Incluída" And astrStatusSub.Trim = "" And ablnPrincipal = False Then
        strRetorno = "Não é possível estornar esta sub O.S. pois ela esta em aberta!"
      Else
        If astrStatus = "Incluída" And astrStatusSub.Trim = "" And ablnPrincipal = True And alnQtdSubOrdens = 0 Then
          strRetorno = "Não é possível estornar esta O.S. pois ela esta em aberta!"
        Else
          ' Select Case compares the whole string, unlike the prefix checks above, so "30.01.01"
          ' reaches its own case and not "30.01".
          Select Case astrIdClassComercial
            Case "30.01"    '[30.01	Ligação Nova]
              If astrStatus = "Concluída" And astrStatusSub = "Aprovada" Then
                strRetorno = "Não é possível estornar essa O.S. por ser uma ligação nova (concluída e aprovada) e enviada para o faturamento!"
              End If
            Case "30.03"    '[30.03	Troca de Medidor de Energia]
              ' GetIdUc_Medidor returns a positive id when the meter is linked to a consumer unit,
              ' and that link blocks the reversal. Classes 30.03 and 30.12.12 check the current
              ' meter (ilngIdMedidorOS); 30.10 and 30.08 check the previous one
              ' (ilngIdMedidorOSAnt).
              lngIdUc = GetIdUc_Medidor(ilngIdMedidorOS)
              If lngIdUc > 0 Then
                strUc = GetValorCampoTabela("zlc", "uc", "id=" & lngIdUc, "", True)
                ' An 11-character unit code is shown as 3.2.6: for example "12345678901" becomes
                ' "123.45.678901". Other lengths are shown unchanged.
                If strUc.Length = 11 Then
                  strUc = Strings.Left(strUc, 3) & "." & Mid(strUc, 4, 2) & "." & Strings.Right(strUc, 6)
                End If
                strRetorno = "Não é possível estornar essa O.S., pois o medidor ( " & ilngIdMedidorOS & " - " & istrNrMedidorOS & " ) " & vbNewLine & "está sendo utilizado pela U.C. ( " & lngIdUc & " - " & strUc & " )!"
              End If
            Case "30.07"    ' [30.07	Aferição de Medidor]
              ' The reversal is blocked when VerificaExiste_TrocaMedidor returns True for this
              ' protocol with sub 0, status "Concluída" and sub status "Aprovada".
              blnPermiteEstorno = VerificaExiste_TrocaMedidor(adblProtocolo, 0, "Concluída", "Aprovada")
              If blnPermiteEstorno = True Then
                strRetorno = "Não é possível estornar essa O.S., pois existe um outro protocolo de troca de medidor para esta aferição de medidor."
              End If
            Case "30.10"    '[30.10	Programação de Medidor/Micro Usina]
              lngIdUc = GetIdUc_Medidor(ilngIdMedidorOSAnt)
              If lngIdUc > 0 Then
                strUc = GetValorCampoTabela("zlc", "uc", "id=" & lngIdUc, "", True)
                If strUc.Length = 11 Then
                  strUc = Strings.Left(strUc, 3) & "." & Mid(strUc, 4, 2) & "." & Strings.Right(strUc, 6)
                End If
                strRetorno = "Não é possível estornar essa O.S., pois o medidor ( " & ilngIdMedidorOSAnt & " - " & istrNrMedidorOSAnt & " ) " & vbNewLine & "está sendo utilizado pela U.C. ( " & lngIdUc & " - " & strUc & " )!"
              End If
            Case "30.08"    '[30.08	Retirada de Medidor/Micro Usina]
              lngIdUc = GetIdUc_Medidor(ilngIdMedidorOSAnt)
              If lngIdUc > 0 Then
                strUc = GetValorCampoTabela("zlc", "uc", "id=" & lngIdUc, "", True)
                If strUc.Length = 11 Then
                  strUc = Strings.Left(strUc, 3) & "." & Mid(strUc, 4, 2) & "." & Strings.Right(strUc, 6)
                End If
                strRetorno = "Não é possível estornar essa O.S., pois o medidor ( " & ilngIdMedidorOSAnt & " - " & istrNrMedidorOSAnt & " ) " & vbNewLine & "está sendo utilizado pela U.C. ( " & lngIdUc & " - " & strUc & " )!"
              End If
            Case "30.12.12"  '[30.12.12 - Instalação]
              lngIdUc = GetIdUc_Medidor(ilngIdMedidorOS)
              If lngIdUc > 0 Then
                strUc = GetValorCampoTabela("zlc", "uc", "id=" & lngIdUc, "", True)
                If strUc.Length = 11 Then
                  strUc = Strings.Left(strUc, 3) & "." & Mid(strUc, 4, 2) & "." & Strings.Right(strUc, 6)
                End If
                strRetorno = "Não é possível estornar essa O.S., pois o medidor ( " & ilngIdMedidorOS & " - " & istrNrMedidorOS & " ) " & vbNewLine & "está sendo utilizado pela U.C. ( " & lngIdUc & " - " & strUc & " )!"
              End If
            ' For 30.12.06 and 30.01.01, the block comes only from the flag passed in by the
            ' caller.
            Case Is = "30.12.06"
              If ablnTrocaPadraoReligacao Then
                strRetorno = "Não posso estornar este protocolo, por que existe um protocolo de religação programada!"
              End If
            Case Is = "30.01.01"
              If ablnTrocaPadraoReligacao Then
                strRetorno = "Não posso estornar este protocolo, por que existe um protocolo de religação programada!"
              End If
          End Select
        End If
      End If
    ElseIf istrEvento = "Excluido" Then
      ' Classes starting with 30.10 or 30.07 can never be deleted; they can only be rejected or
      ' cancelled.
      If Strings.Left(astrIdClassComercial, 5) = "30.10" Or Strings.Left(astrIdClassComercial, 5) = "30.07" Then
        strRetorno = "Este tipo de protocolo não pode ser excluido! Você poderá reprovar ou cancelar."
      Else
        'verificar se é sub ordem e se a ordem pai trocaPadraoReligacao=True
        If Not ablnPrincipal Then
          ' The ElseIf order matters here. The two class pairs are tested first, against the
          ' header text box and not a parameter. Next comes the minimum sub-order count, and only
          ' then the status.
          If astrIdClassComercial = "30.12.06" And txtIdClassComercial.Text = "30.12.08" Then
            strRetorno = "Não é possível excluir esta sub ordem de seviço pois é " & _
              "obrigatório que tenha a sub ordem Desligamento Programado para ordem principal!"
          ElseIf astrIdClassComercial = "30.01.01" And txtIdClassComercial.Text = "30.12.08" Then
            strRetorno = "Não é possível excluir esta sub ordem de seviço pois é " & _
              "obrigatório que tenha a sub ordem Vistoria para ordem principal!"
          ElseIf alnQtdSubOrdens <= 1 Then
            strRetorno = "Não é possível excluir esta sub ordem de seviço pois é " & _
              "obrigatório que neste tipo de caso tenha ao menos uma sub ordem para ordem principal!"
          ElseIf astrStatus <> "Incluída" And Not ablnTrocaPadraoReligacao Then
            strRetorno = "Não é possível excluir esta sub O.S. com a seguinte situação: " & vbNewLine & _
              astrStatus & IIf(Not astrStatusSub.Trim = "", " / " & astrStatusSub, "") & ""
          End If
        Else
          ' A main order can be deleted only while it is "Incluída", unless the flag is True.
          If astrStatus <> "Incluída" And Not ablnTrocaPadraoReligacao Then
            strRetorno = "Não é possível excluir esta O.S. com a seguinte situação: " & vbNewLine & _
              astrStatus & IIf(Not astrStatusSub.Trim = "", " / " & astrStatusSub, "") & ""
          End If
        End If
      End If
    End If
    Return strRetorno
  End Function
#End Region
End Class
