' Menu click handlers on the commercial service form open the dialog for each information,
' complaint and service-request code. Each handler first calls VerificaAcessoMenu with the code
' cut from the start of the clicked item's text, plus the unit and consumer codes read from the
' text boxes. If that returns False, the handler stops; otherwise it calls BloquearPesquisa and
' then builds the dialog. The tipo_c column of the selected grid row decides which identifiers are
' passed on. Handlers for 30.01 to 30.04 call FinalizarAtendimento once their modal dialog closes,
' while the others leave the attendance open.
Imports ADODB
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports Modulos
Imports Modulos.classPrincipal

Partial Public Class frmAtendimentoComercial
    Inherits System.Windows.Forms.Form

#Region "Atendimento Comercial"

    ''' <summary>
    ''' Unlike most handlers here, this one passes True as the second access argument
    ''' unconditionally, even when the unit box holds no number.
    ''' </summary>
    Private Sub mnuInformacao1007_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuInformacao1007.Click
        ' Left(sender.Text, 5) relies on the menu caption starting with its code, such as "10.07".
        ' Any non-numeric text box is turned into 0 before the check.
        Dim bPermiteAceso As Boolean = VerificaAcessoMenu(Microsoft.VisualBasic.Left(sender.Text, 5), True, IIf(IsNumeric(txtCodigoUc.Text), txtCodigoUc.Text, 0), IIf(IsNumeric(txtCodigoConsumidor.Text), txtCodigoConsumidor.Text, 0))

        If bPermiteAceso = True Then
            ' BloquearPesquisa runs only after access is granted, so a refused click returns
            ' without touching the search controls.
            BloquearPesquisa(True, False, True, True)
        Else
            Exit Sub
        End If

        Dim codigoConsumidor As Integer = 0
        Dim nomeConsumidor As String = ""

        Dim codigoUc As Integer = 0
        Dim nomeUc As String = ""

        ' This needs at least one selected grid row, because Item(0) throws when there is none. A
        ' "U" row sends both consumer and unit data. Any other type sends only the consumer,
        ' leaving the unit code at 0 and its name empty.
        If dtgResultado.SelectedRows.Item(0).Cells("tipo_c").Value = "U" Then
            codigoConsumidor = IIf(IsNumeric(txtCodigoConsumidor.Text), txtCodigoConsumidor.Text, 0)
            nomeConsumidor = txtNomeConsumidor.Text

            codigoUc = IIf(IsNumeric(txtCodigoUc.Text), txtCodigoUc.Text, 0)
            nomeUc = txtNomeUc.Text
        Else
            codigoConsumidor = IIf(IsNumeric(txtCodigoConsumidor.Text), txtCodigoConsumidor.Text, 0)
            nomeConsumidor = txtNomeConsumidor.Text
        End If

        ' The code is fixed as "10.07" here rather than taken from the caption.
        Dim frmInformacao As New frmAtendimentoFatura(txtProtocolo.Text, "10.07", txtZlc.Text, codigoConsumidor, nomeConsumidor, codigoUc, nomeUc)
        frmInformacao.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' One handler serves fifteen complaint items, 20.01 through 20.16, all except 20.08, which has
    ''' its own handler below.
    ''' </summary>
    Private Sub mnuReclamacao20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuReclamacao2001.Click, mnuReclamacao2002.Click, mnuReclamacao2003.Click, mnuReclamacao2004.Click, mnuReclamacao2005.Click, mnuReclamacao2006.Click, mnuReclamacao2007.Click, mnuReclamacao2009.Click, mnuReclamacao2010.Click, mnuReclamacao2011.Click, mnuReclamacao2012.Click, mnuReclamacao2013.Click, mnuReclamacao2014.Click, mnuReclamacao2015.Click, mnuReclamacao2016.Click

        ' nomeConsumidor is an Integer and receives the consumer code, which is passed third to
        ' every complaint form. codigoConsumidor and nomeUc are never assigned after this, so they
        ' stay 0.
        Dim nomeConsumidor As Integer = 0
        Dim codigoUc As Integer = 0
        Dim nomeUc As Integer = 0
        Dim codigoConsumidor As Integer = 0

        'Seleciona dados comercial e industrial
        If dtgResultado.SelectedRows.Item(0).Cells("tipo_c").Value = "U" Then
            nomeConsumidor = IIf(IsNumeric(txtCodigoConsumidor.Text), txtCodigoConsumidor.Text, 0)
            codigoUc = IIf(IsNumeric(txtCodigoUc.Text), txtCodigoUc.Text, 0)
        Else
            nomeConsumidor = IIf(IsNumeric(txtCodigoConsumidor.Text), txtCodigoConsumidor.Text, 0)
        End If

        ' Here the grid row is read before the access check, so a selected row is needed even when
        ' access ends up refused. The second argument is True only when the unit box is numeric.
        Dim bPermiteAceso As Boolean = VerificaAcessoMenu(Microsoft.VisualBasic.Left(sender.Text, 5), IIf(IsNumeric(txtCodigoUc.Text), True, False), IIf(IsNumeric(txtCodigoUc.Text), txtCodigoUc.Text, 0), IIf(IsNumeric(txtCodigoConsumidor.Text), txtCodigoConsumidor.Text, 0))

        If bPermiteAceso = True Then
            BloquearPesquisa(True, False, True, True)
        Else
            Exit Sub
        End If

        Dim frmNovoAtendimento As Form = Nothing

        ' Codes 20.03, 20.06 and 20.11 get their own complaint forms, and every other code falls
        ' to the generic frmReclamacao. All four receive the same argument list, ending with the
        ' first character of the installation type.
        Select Case Microsoft.VisualBasic.Left(sender.Text, 5)
            Case "20.03"
                'Suspensao do fornecimento indevidamente
                frmNovoAtendimento = New frmReclamacaoSuspensaoIndevida(txtProtocolo.Text, Microsoft.VisualBasic.Left(sender.Text, 5), nomeConsumidor, codigoUc, codigoConsumidor, dtgResultado.SelectedRows.Item(0).Cells("tipo_c").Value, Microsoft.VisualBasic.Left(txtTipoInstalacao.Text, 1))
            Case "20.06"
                'Tensao inadequada do fornecimento
                frmNovoAtendimento = New frmReclamacaoTensaoFornec(txtProtocolo.Text, Microsoft.VisualBasic.Left(sender.Text, 5), nomeConsumidor, codigoUc, codigoConsumidor, dtgResultado.SelectedRows.Item(0).Cells("tipo_c").Value, Microsoft.VisualBasic.Left(txtTipoInstalacao.Text, 1))
            Case "20.11"
                'Variacoes no consumo
                frmNovoAtendimento = New frmReclamacaoVariacaoConsumo(txtProtocolo.Text, Microsoft.VisualBasic.Left(sender.Text, 5), nomeConsumidor, codigoUc, codigoConsumidor, dtgResultado.SelectedRows.Item(0).Cells("tipo_c").Value, Microsoft.VisualBasic.Left(txtTipoInstalacao.Text, 1))
            Case Else
                frmNovoAtendimento = New frmReclamacao(txtProtocolo.Text, Microsoft.VisualBasic.Left(sender.Text, 5), nomeConsumidor, codigoUc, codigoConsumidor, dtgResultado.SelectedRows.Item(0).Cells("tipo_c").Value, Microsoft.VisualBasic.Left(txtTipoInstalacao.Text, 1))
        End Select

        ' Mid(sender.Text, 9) drops the first eight characters of the caption. For a caption like
        ' "20.01 - X", the title becomes "20.01 Reclamação: X".
        frmNovoAtendimento.Text = Microsoft.VisualBasic.Left(sender.Text, 5) & " Reclamação: " & Mid(sender.Text, 9)
        frmNovoAtendimento.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Complaint 20.08 gets its own form with the fixed code "20.08". It receives the raw consumer
    ''' and unit text, not values passed through IsNumeric.
    ''' </summary>
    Private Sub mnuReclamacao2008_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuReclamacao2008.Click
        Dim bPermiteAceso As Boolean = VerificaAcessoMenu(Microsoft.VisualBasic.Left(sender.Text, 5), IIf(IsNumeric(txtCodigoUc.Text), True, False), IIf(IsNumeric(txtCodigoUc.Text), txtCodigoUc.Text, 0), IIf(IsNumeric(txtCodigoConsumidor.Text), txtCodigoConsumidor.Text, 0))

        If bPermiteAceso = True Then
            BloquearPesquisa(True, False, True, True)
        Else
            Exit Sub
        End If

        Dim frmDanoEletrico As New frmReclamacaoDanoEletrico(txtProtocolo.Text, "20.08", txtZlc.Text, txtCodigoConsumidor.Text, txtCodigoUc.Text, Microsoft.VisualBasic.Left(txtTipoInstalacao.Text, 1))
        frmDanoEletrico.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' This handles the 30.01 request. It checks for an open 30.01 order and, if one exists, opens
    ''' the inspection form instead of a new connection form.
    ''' </summary>
    Private Sub mnuSolicitacaoServicos3001_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSolicitacaoServicos3001.Click
        Dim nConsReg As Integer = 0
        Dim nCodigoConsumidor As Integer = 0
        Dim nCodigoUc As Integer = 0
        Dim nReclamante As Integer = 0

        'Seleciona dados comercial e industrial
        If dtgResultado.SelectedRows.Item(0).Cells("tipo_c").Value = "U" Then
            nCodigoConsumidor = IIf(IsNumeric(txtCodigoConsumidor.Text), txtCodigoConsumidor.Text, 0)
            ' CInt has no IsNumeric guard, so a "U" row with a non-numeric unit box throws here.
            nCodigoUc = CInt(txtCodigoUc.Text)
            nConsReg = IIf(IsNumeric(txtConsReg.Text), txtConsReg.Text, 0)
        ElseIf dtgResultado.SelectedRows.Item(0).Cells("tipo_c").Value = "C" Then
            nCodigoConsumidor = IIf(IsNumeric(txtCodigoConsumidor.Text), txtCodigoConsumidor.Text, 0)
            nConsReg = IIf(IsNumeric(txtConsReg.Text), txtConsReg.Text, 0)
        ElseIf dtgResultado.SelectedRows.Item(0).Cells("tipo_c").Value = "R" Then
            nReclamante = IIf(IsNumeric(txtCodigoConsumidor.Text), txtCodigoConsumidor.Text, 0)
            nConsReg = 0
        End If

        ' The unit argument is the grid-derived nCodigoUc, so "C" and "R" rows are checked with
        ' unit 0.
        Dim bPermiteAceso As Boolean = VerificaAcessoMenu(Microsoft.VisualBasic.Left(sender.Text, 5), True, nCodigoUc, IIf(IsNumeric(txtCodigoConsumidor.Text), txtCodigoConsumidor.Text, 0))

        If bPermiteAceso = True Then
            BloquearPesquisa(True, False, True, True)
        Else
            Exit Sub
        End If

        Dim sql As String = "", dados As New ADODB.Recordset, vistoria As Boolean = False

        ' The query finds 30.01 orders that are neither concluded nor cancelled.
        sql = "SELECT `id` "
        sql = sql & "FROM `os` "
        sql = sql & "WHERE `id_class_comercial` = '30.01' "
        sql = sql & "AND `data_conclusao` IS NULL "
        sql = sql & "AND `data_cancelamento` IS NULL "

        ' The filter is by consumer when one is known, otherwise by claimant. An "R" row therefore
        ' filters on id_reclamante. A "U" or "C" row with a non-numeric consumer box filters on
        ' id_reclamante = 0.
        If nCodigoConsumidor = 0 Then
            sql = sql & "AND `id_reclamante` = " & nReclamante & " "
        Else
            sql = sql & "AND `id_consumidor` = " & nCodigoConsumidor & " "
        End If

        ' RecordCount is read, and the recordset closed, only when Consultar returns True. On a
        ' failed query, vistoria stays False and the new connection path is taken.
        If classMySQL.Consultar(sql, dados, True, True) Then
            If dados.RecordCount > 0 Then
                vistoria = True
            End If

            dados.Close()
        End If

        If vistoria Then
            Dim frmNovoAtendimento As Form = Nothing

            ' A situation starting with "D" passes False and anything else True. The phone radio
            ' button maps to 1, and any other choice maps to 2.
            frmNovoAtendimento = New frmAtendimentoNovaLigacaoVistoria(txtProtocolo.Text, nCodigoUc, nCodigoConsumidor, nReclamante, Microsoft.VisualBasic.Left(txtSitucaoUc.Text, 1), dtgResultado.SelectedRows.Item(0).Cells("tipo_c").Value, IIf(Microsoft.VisualBasic.Left(txtSitucaoUc.Text, 1) = "D", False, True), IIf(rbTipoTelefonico.Checked, 1, 2), nConsReg)
            frmNovoAtendimento.ShowDialog(Me)

            Call FinalizarAtendimento()
        Else
            ' When both cooperative flags are set and a positive code is entered, the code looks
            ' for a row in eleicao_local. Both the column and the condition switch to
            ' id_reclamante when the caller is a claimant.
            If cooperativa And cooperativa_localvotacao Then
                If IIf(IsNumeric(txtCodigoConsumidor.Text), txtCodigoConsumidor.Text, 0) > 0 Then
                    Dim blnExisteConsumidor As Boolean = VerificaRegistroTabela(IIf(nReclamante > 0, "`id_reclamante`", "`id_consumidor`"), "`eleicao_local`", IIf(nReclamante > 0, "`id_reclamante` = ", "`id_consumidor` = ") & IIf(IsNumeric(txtCodigoConsumidor.Text), txtCodigoConsumidor.Text, 0) & " ")

                    If blnExisteConsumidor = False Then
                        ' The first argument is the consumer code, or 0 for a claimant. The second
                        ' is the claimant code, or 0 for a consumer, so only one is ever non-zero.
                        Dim frmLocalVotacao As New Cadastro.UI.frmCadastroLocalVotacao(IIf(nReclamante > 0, 0, IIf(IsNumeric(txtCodigoConsumidor.Text), txtCodigoConsumidor.Text, 0)), IIf(nReclamante > 0, IIf(IsNumeric(txtCodigoConsumidor.Text), txtCodigoConsumidor.Text, 0), 0))
                        frmLocalVotacao.ShowDialog(Me)
                    End If
                End If
            End If

            ' This form opens whether or not the voting-place dialog was shown or completed.
            Dim frmNovoAtendimento As New frmAtendimentoNovaLigacao(txtProtocolo.Text, nCodigoUc, nCodigoConsumidor, nReclamante, dtgResultado.SelectedRows.Item(0).Cells("tipo_c").Value, IIf(Microsoft.VisualBasic.Left(txtSitucaoUc.Text, 1) = "D", False, True), nConsReg)
            frmNovoAtendimento.ShowDialog(Me)

            Call FinalizarAtendimento()
        End If
    End Sub

    ''' <summary>
    ''' Both 30.02 sub-items share this handler. Left(…, 8) keeps the full sub-code, such as
    ''' "30.02.01", and the whole caption goes to frmReligacao.
    ''' </summary>
    Private Sub mnuSolicitacaoServicos3002_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSolicitacaoServicos300201.Click, mnuSolicitacaoServicos300202.Click
        Dim bPermiteAceso As Boolean = VerificaAcessoMenu(Microsoft.VisualBasic.Left(sender.Text, 8), IIf(IsNumeric(txtCodigoUc.Text), True, False), IIf(IsNumeric(txtCodigoUc.Text), txtCodigoUc.Text, 0), IIf(IsNumeric(txtCodigoConsumidor.Text), txtCodigoConsumidor.Text, 0))

        If bPermiteAceso = True Then
            BloquearPesquisa(True, False, True, True)
        Else
            Exit Sub
        End If

        Dim frmAtendimentoReligacao As New frmReligacao(txtProtocolo.Text, sender.Text, txtZlc.Text, txtCodigoConsumidor.Text, txtCodigoUc.Text, Microsoft.VisualBasic.Left(txtTipoInstalacao.Text, 1))
        frmAtendimentoReligacao.ShowDialog(Me)

        Call FinalizarAtendimento()
    End Sub

    Private Sub mnuSolicitacaoServicos3003_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSolicitacaoServicos3003.Click
        Dim bPermiteAceso As Boolean = VerificaAcessoMenu(Microsoft.VisualBasic.Left(sender.Text, 5), IIf(IsNumeric(txtCodigoUc.Text), True, False), IIf(IsNumeric(txtCodigoUc.Text), txtCodigoUc.Text, 0), IIf(IsNumeric(txtCodigoConsumidor.Text), txtCodigoConsumidor.Text, 0))

        If bPermiteAceso = True Then
            BloquearPesquisa(True, False, True, True)
        Else
            Exit Sub
        End If

        ' The code is read from the menu item itself rather than sender; for this single-item
        ' handler the two give the same text.
        Dim frmAtendimentoDesligamento As New frmDesligamentoPedido(txtProtocolo.Text, Microsoft.VisualBasic.Left(mnuSolicitacaoServicos3003.Text, 5), txtZlc.Text, txtCodigoConsumidor.Text, txtCodigoUc.Text, Microsoft.VisualBasic.Left(txtTipoInstalacao.Text, 1))
        frmAtendimentoDesligamento.ShowDialog(Me)

        Call FinalizarAtendimento()
    End Sub

    'Mudar Titular
    Private Sub mnuSolicitacaoServicos3004_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSolicitacaoServicos3004.Click
        Dim bPermiteAceso As Boolean = VerificaAcessoMenu(Microsoft.VisualBasic.Left(sender.Text, 5), True, IIf(IsNumeric(txtCodigoUc.Text), txtCodigoUc.Text, 0), IIf(IsNumeric(txtCodigoConsumidor.Text), txtCodigoConsumidor.Text, 0))

        If bPermiteAceso = True Then
            BloquearPesquisa(True, False, True, True)
        Else
            Exit Sub
        End If

        ' Val turns the unit text into a number, and the request code is fixed as "30.04".
        Dim frmAtendimentoTitular As New Cadastro.UI.frmCadastroConsumidor(txtCodigoConsumidor.Text, Val(IIf(IsNumeric(txtCodigoUc.Text), txtCodigoUc.Text, 0)), "30.04", txtProtocolo.Text)
        frmAtendimentoTitular.ShowDialog(Me)

        Call FinalizarAtendimento()
    End Sub

    Private Sub mnuSolicitacaoServicos3005_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSolicitacaoServicos3005.Click
        Dim bPermiteAceso As Boolean = VerificaAcessoMenu(Microsoft.VisualBasic.Left(sender.Text, 5), IIf(IsNumeric(txtCodigoUc.Text), True, False), IIf(IsNumeric(txtCodigoUc.Text), txtCodigoUc.Text, 0), IIf(IsNumeric(txtCodigoConsumidor.Text), txtCodigoConsumidor.Text, 0))

        If bPermiteAceso = True Then
            BloquearPesquisa(True, False, True, True)
        Else
            Exit Sub
        End If

        ' frmAtendimentoFatura is reused for 30.05. Code and name pairs are passed, non-numeric
        ' codes become 0, and no FinalizarAtendimento follows.
        Dim frmDesvio As New frmAtendimentoFatura(txtProtocolo.Text, "30.05", txtZlc.Text, IIf(IsNumeric(txtCodigoConsumidor.Text), txtCodigoConsumidor.Text, 0), txtNomeConsumidor.Text, IIf(IsNumeric(txtCodigoUc.Text), txtCodigoUc.Text, 0), txtNomeUc.Text)
        frmDesvio.ShowDialog(Me)
    End Sub

    'Aferir Medidor
    Private Sub mnuSolicitacaoServicos3006_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSolicitacaoServicos3006.Click
        ' Requests 30.06 and 30.07 open the same frmAtendimentoMedidor, told apart only by the
        ' five-character code cut from their menu item.
        Dim bPermiteAceso As Boolean = VerificaAcessoMenu(Microsoft.VisualBasic.Left(sender.Text, 5), IIf(IsNumeric(txtCodigoUc.Text), True, False), IIf(IsNumeric(txtCodigoUc.Text), txtCodigoUc.Text, 0), IIf(IsNumeric(txtCodigoConsumidor.Text), txtCodigoConsumidor.Text, 0))

        If bPermiteAceso = True Then
            BloquearPesquisa(True, False, True, True)
        Else
            Exit Sub
        End If

        'AFERIR
        Dim frmAtendimentoMedidor As New frmAtendimentoMedidor(txtProtocolo.Text, Microsoft.VisualBasic.Left(mnuSolicitacaoServicos3006.Text, 5), txtZlc.Text, txtCodigoConsumidor.Text, txtCodigoUc.Text, Microsoft.VisualBasic.Left(txtTipoInstalacao.Text, 1))
        frmAtendimentoMedidor.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' This handler differs from the 30.06 one only in the menu item whose code reaches
    ''' frmAtendimentoMedidor. As with 30.06, the attendance is left open afterwards.
    ''' </summary>
    Private Sub mnuSolicitacaoServicos3007_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSolicitacaoServicos3007.Click
        Dim bPermiteAceso As Boolean = VerificaAcessoMenu(Microsoft.VisualBasic.Left(sender.Text, 5), IIf(IsNumeric(txtCodigoUc.Text), True, False), IIf(IsNumeric(txtCodigoUc.Text), txtCodigoUc.Text, 0), IIf(IsNumeric(txtCodigoConsumidor.Text), txtCodigoConsumidor.Text, 0))

        If bPermiteAceso = True Then
            BloquearPesquisa(True, False, True, True)
        Else
            Exit Sub
        End If

        'TROCAR
        Dim frmAtendimentoMedidorTroca As New frmAtendimentoMedidor(txtProtocolo.Text, Microsoft.VisualBasic.Left(mnuSolicitacaoServicos3007.Text, 5), txtZlc.Text, txtCodigoConsumidor.Text, txtCodigoUc.Text, Microsoft.VisualBasic.Left(txtTipoInstalacao.Text, 1))
        frmAtendimentoMedidorTroca.ShowDialog(Me)
    End Sub

#End Region

End Class
