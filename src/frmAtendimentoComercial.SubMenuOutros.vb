' Keeps the commercial attendance form open while an attendance is in progress, starts one from
' the Enter key, and on load fills four submenus from the classificacao_comercial table. Every
' item created this way shares AbrirFormSubMenu as its click handler. That handler splits the
' item's "id - descricao" label into code segments, checks access through VerificaAcessoMenu and
' opens a dialog chosen by the first segment. IniciarAtendimento inserts an opening row and writes
' the new protocol into txtProtocolo, and every dialog opened from the menus receives that
' protocol.
Imports ADODB
Imports System.IO
Imports Modulos
Partial Public Class frmAtendimentoComercial
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Closing is cancelled while btFinalizarAtendimento is enabled, so that button's enabled state
    ''' marks an attendance that is still open.
    ''' </summary>
    Private Sub frmAtendimentoComercial_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If btFinalizarAtendimento.Enabled = True Then
            MsgBox("Finalize o atendimento antes de fechar!", MsgBoxStyle.Exclamation, classPrincipal.pstrSistema)
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' PerformClick raises Click only when the button can be selected, so Enter does nothing while
    ''' btIniciarAtendimento is disabled.
    ''' </summary>
    Private Sub TratamentoTeclasDeAtalho(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            btIniciarAtendimento.PerformClick()
        End If
    End Sub

    Private Sub frmAtendimentoComercial_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not Me.Owner Is Nothing Then Me.Icon = Me.Owner.Icon
        BloquearPesquisa(True, True, False, False)
        AjustarColunas(True)
        ' Each call adds the child classifications of one prefix under its matching menu.
        CarregaSubMenuOutros("10.12")
        CarregaSubMenuOutros("20.17")
        CarregaSubMenuOutros("30.13")
        CarregaSubMenuOutros("200.05")

        ' When pAtendimentoTelefonico is "1", the telephone type is selected and the attendance
        ' starts without user action.
        If pAtendimentoTelefonico = "1" Then
            rbTipoTelefonico.Checked = True
            btIniciarAtendimento.PerformClick()
        End If
    End Sub
    ''' <summary>
    ''' The query matches ids whose first 5 or 6 characters equal the prefix, excluding the prefix
    ''' row itself and rows without flg_empresa. For example, "10.12" matches "10.12.01" through
    ''' LEFT(id, 5), while "200.05" needs LEFT(id, 6) to match "200.05.01". Each row becomes an item
    ''' labelled "id - descricao".
    ''' </summary>
    Private Sub CarregaSubMenuOutros(ByRef strId As String)
        Dim rSubMenu As New ADODB.Recordset
        Dim strSql As String = ""
        Dim submenu As ToolStripMenuItem
        Dim strDescricaoElemento As String
        Dim strIdElemento As String
        ' Backslashes and single quotes are doubled so the prefix is read literally inside the
        ' quoted MySQL literals.
        Dim strIdSql As String = Replace(Replace(strId, "\", "\\"), "'", "''")

        strSql = "SELECT id, descricao " & _
                     " FROM classificacao_comercial " & _
                     " WHERE (LEFT(id, 5) = '" & strIdSql & "' OR LEFT(id, 6) = '" & strIdSql & "') AND id <> '" & strIdSql & "'" & _
                     " AND flg_empresa IS NOT NULL "
        If classMySQL.Consultar(strSql, rSubMenu, True, True) Then
            If rSubMenu.RecordCount > 0 Then
                Do While Not rSubMenu.EOF
                    ' A null ADO field holds DBNull, whose ToString is empty, so a missing id or
                    ' description becomes an empty part of the label.
                    strIdElemento = IIf(String.IsNullOrEmpty(rSubMenu.Fields("id").Value.ToString), "", rSubMenu.Fields("id").Value.ToString)
                    strDescricaoElemento = IIf(String.IsNullOrEmpty(rSubMenu.Fields("descricao").Value.ToString), "", rSubMenu.Fields("descricao").Value.ToString)

                    submenu = New ToolStripMenuItem(strIdElemento & " - " & strDescricaoElemento)
                    AddHandler submenu.Click, AddressOf AbrirFormSubMenu
                    ' The prefix passed in, not the row's id, chooses the parent menu. A prefix
                    ' matching no branch leaves the item wired but attached nowhere.
                    If strId = "10.12" Then

                        mnuInformacao1012.DropDownItems.Add(submenu)
                    ElseIf strId = "20.17" Then

                        mnuReclamacao2017.DropDownItems.Add(submenu)
                    ElseIf strId = "30.12" Then
                        ' If the fixed 30.12.05 item's text already starts with this id, that item
                        ' takes the full label instead of a duplicate being added.
                        If Strings.Left(Me.mnuSolicitacaoServicos301205.Text, Len(strIdElemento)) = strIdElemento Then
                            mnuSolicitacaoServicos301205.Text = submenu.Text
                        Else
                            mnuSolicitacaoServicos3012.DropDownItems.Add(submenu)
                        End If

                    ElseIf strId = "30.13" Then
                        mnuSolicitacaoServicos3013.DropDownItems.Add(submenu)
                    ElseIf strId = "200.05" Then
                        mnuUrgenciaEmergencia20005.DropDownItems.Add(submenu)

                    End If

                    rSubMenu.MoveNext()
                Loop
            End If

            ' Closing only an open recordset avoids an error on a closed one.
            If rSubMenu.State = ADODB.ObjectStateEnum.adStateOpen Then rSubMenu.Close()
        End If
    End Sub
    Private Sub AbrirFormSubMenu(sender As Object, e As EventArgs)
        Dim intConsumidor As Integer = 0
        Dim strNomeRamal As String = ""
        Dim intCodigoUc As Integer = 0
        Dim strNomeUc As String = ""
        Dim intCodigoRamal As Integer = 0
        Dim strRamal As String = ""
        ' A label such as "10.12.03 - Desc" splits on " - " into "10.12.03", and then on "." into
        ' {"10", "12", "03"}.
        Dim strMenu() As String = Split(CStr(sender.Text), " - ")
        strMenu = Split(strMenu(0), ".")

        ' With no selected row in the grid, VerificaAcessoMenu below asks for one.
        If dtgResultado.SelectedRows.Count > 0 AndAlso dtgResultado.SelectedRows(0).Cells("tipo_c").Value = "U" Then
            ' Non-numeric code text becomes 0, so the dialogs get 0 instead of a conversion error.
            intConsumidor = IIf(IsNumeric(txtCodigoConsumidor.Text), txtCodigoConsumidor.Text, 0)
            strRamal = txtNomeConsumidor.Text
            intCodigoUc = IIf(IsNumeric(txtCodigoUc.Text), txtCodigoUc.Text, 0)
            strNomeUc = txtNomeUc.Text
        Else
            intConsumidor = IIf(IsNumeric(txtCodigoConsumidor.Text), txtCodigoConsumidor.Text, 0)
            strRamal = txtNomeConsumidor.Text
        End If
        ' Access is checked with the full three-part code. UC and consumer codes are passed as 0
        ' when their text is not numeric.
        If VerificaAcessoMenu(strMenu(0) & "." & strMenu(1) & "." & strMenu(2), True, IIf(IsNumeric(txtCodigoUc.Text), txtCodigoUc.Text, 0), IIf(IsNumeric(txtCodigoConsumidor.Text), txtCodigoConsumidor.Text, 0)) Then
            BloquearPesquisa(True, False, True, True)
            ' The first segment selects the dialog family: 10 information, 20 complaint, 30
            ' service request, anything else (for example 200) the general service form.
            Select Case strMenu(0)
                Case Is = "10"
                    ' The first 8 label characters are the id, for example "10.12.03". That id is
                    ' used to look up the instruction file path stored for it.
                    Dim strArquivo As String = classPrincipal.GetValorCampoTabela("`caminho_html`", "`classificacao_comercial`", "`id` = '" & Replace(Replace(Strings.Left(CStr(sender.Text), 8), "\", "\\"), "'", "''") & "'", "", True)
                    If File.Exists(strArquivo) Then
                        ' The information dialog opens first. The follow-up dialog then receives
                        ' "10.12" from Left(5) and ".03 - Desc" from Mid(6), and the attendance is
                        ' finalized after both close.
                        Dim frm As New frmInformacao(strArquivo, Me.txtProtocolo.Text, Strings.Left(CStr(sender.Text), 8), intConsumidor, strRamal, intCodigoUc, strNomeUc, 0, "")
                        ' Mid from position 12 skips the 11 characters of "10.12.03 - ", leaving
                        ' only the description.
                        frm.Text = Strings.Left(CStr(sender.Text), 8) & " Informação: " & Mid(CStr(sender.Text), 12)
                        frm.ShowDialog(Me)
                        Dim frm2 As New frmAtendimentoComercialOutros(Me.txtProtocolo.Text, Strings.Left(CStr(sender.Text), 5), Mid(CStr(sender.Text), 6), intConsumidor, strRamal, intCodigoUc, strNomeUc, intCodigoRamal, strNomeRamal)
                        frm2.ShowDialog(Me)
                        FinalizarAtendimento()

                    Else
                        MsgBox("O arquivo de instruções não existe no local especificado!", MsgBoxStyle.Exclamation)
                    End If
                Case Is = "20"
                    ' Access is checked again here with the flag true only when the UC code is
                    ' numeric.
                    If VerificaAcessoMenu(strMenu(0) & "." & strMenu(1) & "." & strMenu(2), IIf(IsNumeric(txtCodigoUc.Text), True, False), IIf(IsNumeric(txtCodigoUc.Text), txtCodigoUc.Text, 0), IIf(IsNumeric(txtCodigoConsumidor.Text), txtCodigoConsumidor.Text, 0)) Then
                        If Strings.Left(CStr(sender.text), 5) = "20.11" Then
                            ' This form reads tipo_c from the first selected grid row, so a row
                            ' must be selected before a complaint item is used.
                            Dim frm As New frmReclamacaoVariacaoConsumo(Me.txtProtocolo.Text, Strings.Left(CStr(sender.Text), 8), intConsumidor, intCodigoUc, intCodigoRamal, dtgResultado.SelectedRows(0).Cells("tipo_c").Value, Strings.Left(txtTipoInstalacao.Text, 1))
                            frm.Text = Strings.Left(CStr(sender.Text), 8) & " Reclamação: " & Mid(CStr(sender.Text), 12)
                            frm.ShowDialog(Me)
                        Else
                            Dim frm As New frmReclamacao(Me.txtProtocolo.Text, Strings.Left(CStr(sender.Text), 8), intConsumidor, intCodigoUc, intCodigoRamal, dtgResultado.SelectedRows(0).Cells("tipo_c").Value, Strings.Left(txtTipoInstalacao.Text, 1))
                            frm.Text = Strings.Left(CStr(sender.Text), 8) & " Reclamação: " & Mid(CStr(sender.Text), 12)
                            frm.ShowDialog(Me)
                        End If
                    End If


                Case Is = "30"
                    If VerificaAcessoMenu(strMenu(0) & "." & strMenu(1) & "." & strMenu(2), IIf(IsNumeric(txtCodigoUc.Text), True, False), IIf(IsNumeric(txtCodigoUc.Text), txtCodigoUc.Text, 0), IIf(IsNumeric(txtCodigoConsumidor.Text), txtCodigoConsumidor.Text, 0)) Then
                        If Strings.Left(CStr(sender.Text), 8) = "30.12.03" Then
                            ' CDbl is applied to the consumer and UC texts without a numeric test,
                            ' so both must hold numbers for this item.
                            Dim frm As New Cadastro.UI.frmCadastroNis(Me.txtProtocolo.Text, Strings.Left(CStr(sender.Text), 8), txtZlc.Text, CDbl(txtCodigoConsumidor.Text), CDbl(txtCodigoUc.Text), Strings.Left(txtTipoInstalacao.Text, 1))
                            frm.Text = Strings.Left(CStr(sender.Text), 8) & " Solicitação de Serviços: " & Mid(CStr(sender.Text), 12)
                            frm.ShowDialog(Me)
                        Else
                            Dim frm As New frmSolicitacaoServicosDiversos(Me.txtProtocolo.Text, Strings.Left(CStr(sender.Text), 8), intConsumidor, intCodigoUc, intCodigoRamal, dtgResultado.SelectedRows(0).Cells("tipo_c").Value, Strings.Left(txtTipoInstalacao.Text, 1))
                            frm.Text = Strings.Left(CStr(sender.Text), 8) & " Solicitação de Serviços: " & Mid(CStr(sender.Text), 12)
                            frm.ShowDialog(Me)
                        End If
                    End If
                Case Else
                    ' Three-digit prefixes give 9-character ids, for example "200.05.01". That is
                    ' why Left uses 9 and Mid starts at 13, past "200.05.01 - ".
                    Dim frm As New frmSolicitacaoServicosDiversos(Me.txtProtocolo.Text, Strings.Left(CStr(sender.Text), 9), CInt(txtCodigoConsumidor.Text), CInt(txtCodigoUc.Text), 0, dtgResultado.SelectedRows(0).Cells("tipo_c").Value, Strings.Left(txtTipoInstalacao.Text, 1))
                    frm.Text = Strings.Left(CStr(sender.Text), 9) & " Solicitação de Serviços: " & Mid(CStr(sender.Text), 13)
                    frm.ShowDialog(Me)
            End Select

        End If
    End Sub


    ''' <summary>
    ''' Both protocol forms have 14 digits. The sequential form is MAX(protocolo) + 1 zero-padded,
    ''' so 41 + 1 gives "00000000000042". The other form is the MySQL server time as yyyyMMddHHmmss.
    ''' </summary>
    Private Sub IniciarAtendimento(ByVal pProtocoloSequencial As Boolean)
        Dim strProtocolo As String = ""
        ' The CPF/CNPJ box is reset to the eleven-digit CPF mask at every start.
        Me.txtCpfCnpjConsumidor.Mask = "000,000,000-00"
        If pProtocoloSequencial Then
            strProtocolo = Format(classPrincipal.GetValorCampoTabela("MAX(`protocolo`) + 1", "`atendimento_comercial`", "", 1, True), "00000000000000")
        Else
            strProtocolo = Format(classPrincipal.GetDataHoraMySQL, "yyyyMMddHHmmss")
        End If

        Dim strSql As String = ""
        ' The protocol is written unquoted as a number. The row opens with sub-protocol 1, an
        ' empty classification and event 'I'.
        strSql = "INSERT INTO `atendimento_comercial` SET "
        strSql &= "`protocolo` = " & strProtocolo & ", "
        strSql &= "`sub_protocolo` = 1, "
        strSql &= "`codigo_classificacao_comercial` = '', "
        strSql &= "`data_hora` = '" & Format(classPrincipal.GetDataHoraMySQL, "yyyy-MM-dd HH:mm:ss") & "', "
        strSql &= "`evento` = 'I' "

        ' txtProtocolo changes only when the insert succeeds; on failure it keeps its previous
        ' value.
        If classMySQL.Executar(strSql, True, True, 0) Then
            Me.txtProtocolo.Text = strProtocolo
        Else
            MsgBox("Ocorreu um erro ao inicial o protocolo de atendimento!", MsgBoxStyle.Critical)
        End If
    End Sub
End Class
