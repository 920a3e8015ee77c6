' Builds dynamic menus from database rows and sends actions on the selected grid row to other
' order-of-service forms. Most row actions read the "Protocolo" and "S" cells of dtgResultado's
' current row as protocol and sub-protocol, then open a dialog or a modeless child form. Filter
' menus are filled from classificacao_comercial by code prefix, and checking items or clicking
' them reruns Pesquisar. Selection changes enable or disable the conclusion and cancellation menus
' from the row's dates. Concluding dispatches on the dot-separated commercial classification code,
' and "30" codes need a conclusion type stored in the os table before ChamaConclusaoOS_30 picks a
' specific form.
Imports ADODB
Imports Cadastro.UI
Imports Relatorio.UI
Imports Apoio.UI
Imports GemBox.Spreadsheet
Imports Modulos.classPrincipal
Imports Modulos.classMySQL

Partial Public Class frmOrdemServico
    Inherits System.Windows.Forms.Form

#Region "Menus"

    ''' <summary>
    ''' Fills the "desalocar plantão" submenu with vehicle movements linked to the current row's
    ''' protocol and sub-protocol that have no arrival time yet. It needs a current row in
    ''' dtgResultado. Every generated item uses the same handler, PesquisaMovtoVeiculos.
    ''' </summary>
    Private Sub MontaMenusAtendimento_Desalocacao()
        'Atualiza menu conforme status do plantão...
        Dim strSQLMenu As String
        Dim rsMenu As Recordset
        Dim lngProtocolo As Long
        Dim intSubProtocolo As Integer

        lngProtocolo = dtgResultado.Item("Protocolo", dtgResultado.CurrentRow.Index).Value
        intSubProtocolo = dtgResultado.Item("S", dtgResultado.CurrentRow.Index).Value

        ' Both values are numeric variables, so they go straight into the text. strBD_Veiculos
        ' prefixes the database name, so both tables can sit in another schema.
        ' isnull(m.hora_chegada) keeps only movements that have no arrival recorded.
        strSQLMenu = "select os.id_movto_veiculo,indicativo,hora_saida" _
                   & " from " & strBD_Veiculos & ".movto_veiculo m, " & strBD_Veiculos & ".movto_veiculo_os os" _
                   & " where m.id=os.id_movto_veiculo and os.protocolo=" & lngProtocolo & " and os.sub_protocolo=" & intSubProtocolo & " and isnull(m.hora_chegada)"

        rsMenu = New Recordset
        ' The submenu is cleared before the query, so old entries disappear even when the query
        ' returns no rows or fails.
        DesalocarPlantãoToolStripMenuItem.DropDownItems.Clear()
        If Consultar(strSQLMenu, rsMenu, True, True) Then
            Do While Not rsMenu.EOF
                ' "00000" pads the id to five digits, so 42 becomes "00042". Ids above 99999 keep
                ' all their digits.
                Dim intCod As String = Format(rsMenu.Fields("id_movto_veiculo").Value, "00000")
                Dim strNomeMenu As String = intCod & " - " & rsMenu.Fields("indicativo").Value.ToString & " - " & Format(rsMenu.Fields("hora_saida").Value, "dd/MM/yyyy HH:mm:ss")
                Dim mnuNewItem As New ToolStripMenuItem(strNomeMenu)

                AddHandler mnuNewItem.Click, AddressOf PesquisaMovtoVeiculos
                Me.DesalocarPlantãoToolStripMenuItem.DropDownItems.Add(mnuNewItem)

                rsMenu.MoveNext()
            Loop

        End If
        ' ADO raises an error when you close a recordset that is not open, so it is closed only
        ' when its state is open.
        If rsMenu.State = ADODB.ObjectStateEnum.adStateOpen Then rsMenu.Close()
    End Sub

    ''' <summary>
    ''' Adds items to two submenus from classificacao_comercial, ordered by id. Service requests get
    ''' ids starting with "30." or "200.", and complaints get ids starting with "20.". Each list
    ''' ends with a separator and a "Fechar Menu" item. Nothing is cleared first, so calling this
    ''' again appends a second copy of every item.
    ''' </summary>
    Private Sub MontaMenusFiltro()

        Dim strSQL As String = ""
        Dim rs As New ADODB.Recordset
        ' Cria o menu dinamicamente -> Solicitação de Serviços
        strSQL = "SELECT `id`, `descricao` "
        strSQL &= "FROM `classificacao_comercial` "
        ' The trailing dot keeps prefixes apart. "300.01" fails LEFT(id,3)='30.' because its first
        ' three characters are "300".
        strSQL &= "WHERE (LEFT(`id`, 3) = '30.' OR LEFT(`id`, 4) = '200.') "
        strSQL &= "ORDER BY `id` "
        '  Neste caso é feito bind para recorer ao indivíduo 
        '   que clicou no menu (click em item) e não para que 
        '   tenha Checked pois está configurado em cada item 
        '   do menu em propriedade. 
        If Consultar(strSQL, rs, True, True) Then
            Do While Not rs.EOF

                Dim tsmItems As New ToolStripMenuItem(rs.Fields("id").Value.ToString & " - " & rs.Fields("descricao").Value.ToString)
                ' associando o click ao evento do menu
                AddHandler tsmItems.Click, AddressOf ProcessarClickMenuDinamico
                ' Items start checked and toggle on each click. The click itself only reruns
                ' Pesquisar through ProcessarClickMenuDinamico.
                tsmItems.Checked = True
                tsmItems.CheckOnClick = True
                mnuSolicitacaoServicos.DropDownItems.Add(tsmItems)

                rs.MoveNext()
            Loop
        End If
        ' The same recordset is reused for the complaint query, so it is closed first.
        If rs.State = ADODB.ObjectStateEnum.adStateOpen Then rs.Close()

        mnuSolicitacaoServicos.DropDownItems.Add(New ToolStripSeparator)

        ' The closing item is not checkable, and it is wired to FecharSubMenuSolServ instead of
        ' the search.
        Dim tsmExit As New ToolStripMenuItem("Fechar Menu")
        AddHandler tsmExit.Click, AddressOf FecharSubMenuSolServ
        mnuSolicitacaoServicos.DropDownItems.Add(tsmExit)

        ' Cria o menu dinamicamente -> Reclamação
        strSQL = "SELECT `id`, `descricao` "
        strSQL &= "FROM `classificacao_comercial` "
        strSQL &= "WHERE LEFT(`id`, 3) = '20.' "
        strSQL &= "ORDER BY `id` "
        ' The recordset closed above is reopened here by the second query.
        If Consultar(strSQL, rs, True, True) Then
            Do While Not rs.EOF
                Dim tsmItems As New ToolStripMenuItem(rs.Fields("id").Value.ToString & " - " & rs.Fields("descricao").Value.ToString)
                ' associando o click ao evento do menu
                AddHandler tsmItems.Click, AddressOf ProcessarClickMenuDinamico
                tsmItems.Checked = True
                tsmItems.CheckOnClick = True
                mnuReclamacao.DropDownItems.Add(tsmItems)

                rs.MoveNext()
            Loop
        End If
        If rs.State = ADODB.ObjectStateEnum.adStateOpen Then rs.Close()

        mnuReclamacao.DropDownItems.Add(New ToolStripSeparator)

        ' Mirrors the service-request closing item, but for the complaint submenu.
        Dim tsmBack As New ToolStripMenuItem("Fechar Menu")
        AddHandler tsmBack.Click, AddressOf FecharSubMenuReclamacao
        mnuReclamacao.DropDownItems.Add(tsmBack)

    End Sub
    ''' <summary>
    ''' The sender is ignored. Any dynamic filter item does the same thing, which is to rerun
    ''' Pesquisar.
    ''' </summary>
    Private Sub ProcessarClickMenuDinamico(ByVal sender As Object, _
    ByVal e As System.EventArgs)
        Call Pesquisar()
    End Sub

    ''' <summary>
    ''' The loop variable is Object, so Text and Checked are late-bound. Separators are skipped, and
    ''' only items whose text starts with a "30." or "200." id are checked, so "Fechar Menu" is left
    ''' alone. Pesquisar runs once after the loop, not once per item.
    ''' </summary>
    Private Sub mnuSolServCheckAll_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles mnuSolServCheckAll.Click
        Dim mnuSubMenu As Object

        'Select All
        For Each mnuSubMenu In Me.mnuSolicitacaoServicos.DropDownItems
            If Not TypeOf mnuSubMenu Is ToolStripSeparator Then
                If Strings.Left(mnuSubMenu.Text, 3) = "30." Or Strings.Left(mnuSubMenu.Text, 4) = "200." Then mnuSubMenu.Checked = True
            End If
        Next
        Call Me.Pesquisar()
    End Sub

    ''' <summary>
    ''' Works like the check-all handler but unchecks the same prefix-matched items, then searches
    ''' once.
    ''' </summary>
    Private Sub mnuSolServCheckNone_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles mnuSolServCheckNone.Click
        Dim mnuSubMenu As Object

        'Release ALL
        For Each mnuSubMenu In Me.mnuSolicitacaoServicos.DropDownItems
            If Not TypeOf mnuSubMenu Is ToolStripSeparator Then
                If Strings.Left(mnuSubMenu.Text, 3) = "30." Or Strings.Left(mnuSubMenu.Text, 4) = "200." Then mnuSubMenu.Checked = False
            End If
        Next
        Call Me.Pesquisar()
    End Sub

    ''' <summary>
    ''' Closes the open service-request dropdown when the pointer enters the origin menu, so the two
    ''' dropdowns are not shown at the same time.
    ''' </summary>
    Private Sub mnuOrigemSolicitacao_MouseEnter(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles mnuOrigemSolicitacao.MouseEnter
        If Me.mnuSolicitacaoServicos.DropDown.Visible Then Me.mnuSolicitacaoServicos.DropDown.Close()
    End Sub

    ''' <summary>
    ''' Acts only when exactly one row is selected. UC and consumer codes are read, but only
    ''' protocol and sub-protocol reach frmOrdemServicoProjeto, which opens modally with this form
    ''' passed to it.
    ''' </summary>
    Private Sub EnviarToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles EnviarToolStripMenuItem.Click

        Dim lngProtocolo As Long
        Dim lngSub_Protocolo As Integer
        Dim lngConsumidor As Integer
        Dim lngUC As Integer

        If dtgResultado.SelectedRows.Count = 1 Then

            lngProtocolo = dtgResultado.Item("Protocolo", dtgResultado.CurrentRow.Index).Value
            lngSub_Protocolo = dtgResultado.Item("S", dtgResultado.CurrentRow.Index).Value
            ' An empty or DBNull cell becomes "" through ToString, so IIf yields 0. "1234" yields
            ' 1234, and non-numeric text makes CInt throw.
            lngUC = CInt(IIf(String.IsNullOrEmpty(Me.dtgResultado.Item("Cód UC", Me.dtgResultado.CurrentRow.Index).Value.ToString), 0, Me.dtgResultado.Item("Cód UC", Me.dtgResultado.CurrentRow.Index).Value.ToString))
            lngConsumidor = CInt(IIf(String.IsNullOrEmpty(Me.dtgResultado.Item("Cód Cons.", Me.dtgResultado.CurrentRow.Index).Value.ToString), 0, Me.dtgResultado.Item("Cód Cons.", Me.dtgResultado.CurrentRow.Index).Value.ToString))

            Dim objfrmOSProjeto = New frmOrdemServicoProjeto(lngProtocolo, lngSub_Protocolo, Me)
            objfrmOSProjeto.ShowDialog(Me)

        End If

    End Sub

    ''' <summary>
    ''' Needs exactly one selected row. It passes this form, protocol, sub-protocol, consumer and UC
    ''' (0 when empty) to the cancellation dialog, which is shown modally.
    ''' </summary>
    Private Sub tspCancelamentoOS_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles tspCancelamentoOS.Click
        Dim lngProtocolo As Long
        Dim intSubProtocolo As Integer
        Dim lngConsumidor As Integer
        Dim lngUC As Integer

        If dtgResultado.SelectedRows.Count = 1 Then

            lngProtocolo = dtgResultado.Item("Protocolo", dtgResultado.CurrentRow.Index).Value
            intSubProtocolo = dtgResultado.Item("S", dtgResultado.CurrentRow.Index).Value
            lngConsumidor = CInt(IIf(String.IsNullOrEmpty(Me.dtgResultado.Item("Cód Cons.", Me.dtgResultado.CurrentRow.Index).Value.ToString), 0, Me.dtgResultado.Item("Cód Cons.", Me.dtgResultado.CurrentRow.Index).Value.ToString))
            lngUC = CInt(IIf(String.IsNullOrEmpty(Me.dtgResultado.Item("Cód UC", Me.dtgResultado.CurrentRow.Index).Value.ToString), 0, Me.dtgResultado.Item("Cód UC", Me.dtgResultado.CurrentRow.Index).Value.ToString))

            Dim objfrmOSCancelamento As frmOrdemServicoCancelamento

            objfrmOSCancelamento = New frmOrdemServicoCancelamento(Me, lngProtocolo, intSubProtocolo, lngConsumidor, lngUC)
            objfrmOSCancelamento.ShowDialog(Me)
        End If
    End Sub

    ''' <summary>
    ''' Unlike the other row actions, this one does not check the selection count. It converts
    ''' protocol and sub-protocol explicitly with CLng/CInt before opening the movement dialog
    ''' modally.
    ''' </summary>
    Private Sub MovtoDeVeículosEColaboradoresToolStripMenuItem_Click_1(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles MovtoDeVeículosEColaboradoresToolStripMenuItem.Click
        Dim lngProtocolo As Long
        Dim intSubProtocolo As Integer

        lngProtocolo = CLng(Me.dtgResultado.Item("Protocolo", Me.dtgResultado.CurrentRow.Index).Value)
        intSubProtocolo = CInt(Me.dtgResultado.Item("S", Me.dtgResultado.CurrentRow.Index).Value)

        Dim objfrmOSConsMovto As frmOrdemServicoConsMovto

        objfrmOSConsMovto = New frmOrdemServicoConsMovto(lngProtocolo, intSubProtocolo)
        objfrmOSConsMovto.ShowDialog(Me)
    End Sub
#End Region

#Region "Control"

    Private Sub btPesquisa_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles btPesquisa.Click
        Call Pesquisar()
    End Sub

    ''' <summary>
    ''' A click that leaves one row selected resets the window caption to "Ordens de Serviço".
    ''' </summary>
    Private Sub dtgResultado_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgResultado.CellClick
        If dtgResultado.SelectedRows.Count = 1 Then
            Text = "Ordens de Serviço"
        End If
    End Sub

    ''' <summary>
    ''' Picks the view form from the first five characters of the classification code. "20.08.01"
    ''' gives "20.08" and opens the electrical-damage view, while any other code opens the general
    ''' view. Both are modal.
    ''' </summary>
    Private Sub dtgResultado_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgResultado.CellDoubleClick
        Dim lngProtocolo As Long
        Dim intSubProtocolo As Integer

        If dtgResultado.SelectedRows.Count = 1 Then

            lngProtocolo = CLng(dtgResultado.Item("Protocolo", dtgResultado.CurrentRow.Index).Value)
            intSubProtocolo = CInt(dtgResultado.Item("S", dtgResultado.CurrentRow.Index).Value)
            Dim _id As String = Strings.Left(dtgResultado.Item("Cód Class. Comer.", dtgResultado.CurrentRow.Index).Value.ToString, 5)
            If _id <> "20.08" Then
                Dim objfrmOSVisualiza As frmOrdemServicoVisualizacao

                objfrmOSVisualiza = New frmOrdemServicoVisualizacao(lngProtocolo, intSubProtocolo)

                objfrmOSVisualiza.ShowDialog(Me)
            Else
                Dim objfrmOSVisualizaDanoEletrico As frmOrdemServicoVisualizacaoDanoEletrico
                objfrmOSVisualizaDanoEletrico = New frmOrdemServicoVisualizacaoDanoEletrico(lngProtocolo, intSubProtocolo)
                objfrmOSVisualizaDanoEletrico.ShowDialog(Me)
            End If

        End If

    End Sub

    ''' <summary>
    ''' With one row selected, a cancellation date or a conclusion date disables conclusion,
    ''' cancellation and the complaint "update information" menu. A row with neither date enables
    ''' them. The forwarding tab is shown only for matching codes. Any exception, such as reading a
    ''' cell when there is no current row, is swallowed, and the controls keep their previous state.
    ''' </summary>
    Private Sub dtgResultado_SelectionChanged(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles dtgResultado.SelectionChanged
        Dim _cancelamento As String, _conclusao As String, strCodigo As String
        Try
            _cancelamento = IIf(String.IsNullOrEmpty(dtgResultado.Item("Data Cancelamento", dtgResultado.CurrentRow.Index).Value.ToString), "", dtgResultado.Item("Data Cancelamento", dtgResultado.CurrentRow.Index).Value.ToString)
            _conclusao = IIf(String.IsNullOrEmpty(dtgResultado.Item("Data Conclusão", dtgResultado.CurrentRow.Index).Value.ToString), "", dtgResultado.Item("Data Conclusão", dtgResultado.CurrentRow.Index).Value.ToString)
            ' Eight characters are enough for the longest prefix tested below, "30.12.11".
            strCodigo = Strings.Left(dtgResultado.Item("Cód Class. Comer.", dtgResultado.CurrentRow.Index).Value.ToString, 8)
            If dtgResultado.SelectedRows.Count = 1 Then
                If _cancelamento <> "" Or _conclusao <> "" Then
                    tsdConclusao.Enabled = False
                    tsdCancelamento.Enabled = False
                    ctMenuReclamacaoAtualizarInformacoes.Enabled = False
                Else
                    tsdConclusao.Enabled = True
                    tsdCancelamento.Enabled = True
                    ctMenuReclamacaoAtualizarInformacoes.Enabled = True
                End If
                ' "200." needs its own test, because "200.05" starts with "200" and so fails the
                ' "20." check.
                If Strings.Left(strCodigo, 3) = "20." Or Strings.Left(strCodigo, 4) = "200." Or Strings.Left(strCodigo, 8) = "30.12.11" Then
                    tpEncaminhamento.Enabled = True
                    tpEncaminhamento.Visible = True
                Else
                    tpEncaminhamento.Enabled = False
                    tpEncaminhamento.Visible = False
                End If
            End If

        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Runs on tsdConclusao.Click with exactly one selected row. It splits the code on "." and
    ''' branches on the first segment: "20" opens the complaint conclusion, "30" goes through the
    ''' conclusion-type check, "200" opens the generic conclusion, and "10" and "40" to "70" only
    ''' show a message. Any other first segment does nothing. All forms open modeless with this form
    ''' as owner.
    ''' </summary>
    Private Sub tspConcluirOS_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles tsdConclusao.Click
        Dim strCod_Class_Comer As String
        Dim astrCodigos() As String
        Dim lngProtocolo As Long
        Dim intSubProtocolo As Integer

        If dtgResultado.SelectedRows.Count = 1 Then

            strCod_Class_Comer = dtgResultado.Item("Cód Class. Comer.", dtgResultado.CurrentRow.Index).Value.ToString

            'Extraindo os códigos
            astrCodigos = dtgResultado.Item("Cód Class. Comer.", dtgResultado.CurrentRow.Index).Value.ToString.Split(CChar("."))

            lngProtocolo = dtgResultado.Item("Protocolo", dtgResultado.CurrentRow.Index).Value
            intSubProtocolo = dtgResultado.Item("S", dtgResultado.CurrentRow.Index).Value

            Select Case astrCodigos(0)

                Case "10"
                    MsgBox("Código `" & astrCodigos(0) & ".` não tratado!", MsgBoxStyle.Exclamation)

                Case "20"
                    Dim _frmClass = New frmReclamacaoConclusao(lngProtocolo, intSubProtocolo)
                    _frmClass.Show(Me)
                Case "30"
                    ' When the os row for this protocol and sub-protocol has no positive
                    ' id_tipo_conclusao_os, the user must first pick a conclusion type in
                    ' frmOrdemServicoConclusaoTipo. Otherwise the concrete conclusion form is
                    ' chosen directly.
                    If Not VerificaRegistroTabela("`id`", "`os`", "`id` = " & lngProtocolo & " AND `id_sub` = " & intSubProtocolo & " AND `id_tipo_conclusao_os` > 0 ") Then
                        Dim objfrmOSTipoConc As frmOrdemServicoConclusaoTipo
                        objfrmOSTipoConc = New frmOrdemServicoConclusaoTipo(lngProtocolo, intSubProtocolo)
                        objfrmOSTipoConc.Show(Me)
                    Else
                        ChamaConclusaoOS_30()
                    End If

                Case "40"
                    MsgBox("Código `" & astrCodigos(0) & ".` não tratado!", MsgBoxStyle.Exclamation)

                Case "50"
                    MsgBox("Código `" & astrCodigos(0) & ".` não tratado!", MsgBoxStyle.Exclamation)

                Case "60"
                    MsgBox("Código `" & astrCodigos(0) & ".` não tratado!", MsgBoxStyle.Exclamation)

                Case "70"
                    MsgBox("Código `" & astrCodigos(0) & ".` não tratado!", MsgBoxStyle.Exclamation)
                Case "200"
                    Dim _objfrmOSConc As New frmOrdemServicoConclusao(lngProtocolo, intSubProtocolo)
                    _objfrmOSConc.Show(Me)

            End Select

        End If
    End Sub

    ''' <summary>
    ''' Public, and it rereads dtgResultado's current row, so that row must still be the order being
    ''' concluded when this runs. It checks the stored conclusion type again. It then dispatches on
    ''' the second code segment, and for "01" and "12" on the full code. Example: "30.12.05" splits
    ''' into "30","12","05" and opens the branch-line substitution form, while "30.12.99" falls to
    ''' the generic conclusion.
    ''' </summary>
    Public Sub ChamaConclusaoOS_30()
        Dim lngProtocolo As Long
        Dim intSubProtocolo As Integer
        Dim strCod_Class_Comer As String
        Dim astrCodigos() As String
        Dim strCodigoTipo As String

        strCod_Class_Comer = dtgResultado.Item("Cód Class. Comer.", dtgResultado.CurrentRow.Index).Value.ToString
        'Extraindo os códigos
        astrCodigos = dtgResultado.Item("Cód Class. Comer.", dtgResultado.CurrentRow.Index).Value.ToString.Split(CChar("."))

        lngProtocolo = dtgResultado.Item("Protocolo", dtgResultado.CurrentRow.Index).Value
        intSubProtocolo = dtgResultado.Item("S", dtgResultado.CurrentRow.Index).Value
        If VerificaRegistroTabela("`id`", "`os`", "`id` = " & lngProtocolo & " AND `id_sub` = " & intSubProtocolo & " AND `id_tipo_conclusao_os` > 0 ") Then

            ' The code needs at least two segments here, since "30" alone has no index 1. Inner
            ' Select blocks with no Case Else, such as "30.01.02" or "30.02.03", open nothing.
            strCodigoTipo = astrCodigos(1)
            Select Case strCodigoTipo
                Case "01"
                    Select Case strCod_Class_Comer

                        Case "30.01"
                            Dim _objfrmOSConcNovaLig = New frmOrdemServicoConclusaoNovaLigacao(lngProtocolo, intSubProtocolo)
                            _objfrmOSConcNovaLig.Show(Me)

                        Case "30.01.01"
                            Dim _objfrmOSConcVistoria As New frmOrdemServicoConclusaoVistoria(lngProtocolo, intSubProtocolo)
                            _objfrmOSConcVistoria.Show(Me)
                    End Select

                Case "02"
                    ' Case "02" reads a third segment, so codes like "30.02" need "30.02.01" or
                    ' "30.02.02" to open the reconnection form.
                    Select Case astrCodigos(2)
                        Case "01", "02"
                            Dim objfrmOSConcNovaLig = New frmOrdemServicoConclusaoReligacao(lngProtocolo, intSubProtocolo)
                            objfrmOSConcNovaLig.Show(Me)

                    End Select

                Case "03"
                    Dim objfrmDesligamento = New frmDesligamentoPedidoConclusao(lngProtocolo, intSubProtocolo)
                    objfrmDesligamento.Show(Me)

                Case "06"
                    Dim objfrmOSConcVerifLeitura = New frmOrdemServicoConclusaoVerifLeitura(lngProtocolo, intSubProtocolo)
                    objfrmOSConcVerifLeitura.Show(Me)

                Case "07"
                    Dim objfrmOSConcAfericao = New frmOrdemServicoConclusaoAfericao(lngProtocolo, intSubProtocolo)
                    objfrmOSConcAfericao.Show(Me)

                Case "08"
                    Dim objfrmOSConcAltCarga = New frmOrdemServicoConclusaoAltCarga(lngProtocolo, intSubProtocolo)
                    objfrmOSConcAltCarga.Show(Me)

                Case "10"
                    Dim objfrmOSConcTrocaMedidor = New frmOrdemServicoConclusaoTrocaMedidor(lngProtocolo, intSubProtocolo)
                    objfrmOSConcTrocaMedidor.Show(Me)

                Case "12"
                    Select Case strCod_Class_Comer
                        Case "30.12.04"
                            Dim objfrmOSConcRetRamal = New frmOrdemServicoConclusaoRetiradaRamal(lngProtocolo, intSubProtocolo)
                            objfrmOSConcRetRamal.Show(Me)

                        Case "30.12.05"
                            Dim objfrmOSConcSubstRamal = New frmOrdemServicoConclusaoSubstRamal(lngProtocolo, intSubProtocolo)
                            objfrmOSConcSubstRamal.Show(Me)

                        Case "30.12.06"
                            Dim _objfrmOSDesligProgramado As New frmOrdemServicoConclusaoDesligProgramado(lngProtocolo, intSubProtocolo)
                            _objfrmOSDesligProgramado.Show(Me)

                        Case "30.12.07"
                            Dim _objfrmOSDesligProgramado As New frmOrdemServicoConclusaoReligProgramada(lngProtocolo, intSubProtocolo)
                            _objfrmOSDesligProgramado.Show(Me)

                        Case "30.12.09"
                            Dim _objfrmOSConcParcelamento As New frmOrdemServicoConclusaoParcelamento(lngProtocolo, intSubProtocolo)
                            _objfrmOSConcParcelamento.Show(Me)

                        Case Else
                            Dim _objfrmOSConclusao As New frmOrdemServicoConclusao(lngProtocolo, intSubProtocolo)
                            _objfrmOSConclusao.Show(Me)
                    End Select

                Case Else
                    Dim _objfrmOSConclusao As New frmOrdemServicoConclusao(lngProtocolo, intSubProtocolo)
                    _objfrmOSConclusao.Show(Me)

            End Select

        Else
            ' Shown when no conclusion type has been stored yet. strTituloMensagem is used as the
            ' caption.
            MsgBox("Você não confirmou o tipo de conclusão da O.S.. Para poder concluir você precisar confirmar primeiro.", MsgBoxStyle.OkCancel, strTituloMensagem)
        End If

    End Sub

    ''' <summary>
    ''' Checks every item in lvFiltro. Unlike the menu check-all handlers, it does not rerun the
    ''' search.
    ''' </summary>
    Private Sub lnkMarcar_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lnkMarcar.LinkClicked

        For Each li As ListViewItem In Me.lvFiltro.Items
            li.Checked = True
        Next
    End Sub

    ''' <summary>
    ''' Unchecks every item in lvFiltro without searching again.
    ''' </summary>
    Private Sub lnkDesmarcar_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lnkDesmarcar.LinkClicked

        For Each li As ListViewItem In Me.lvFiltro.Items
            li.Checked = False
        Next
    End Sub

#End Region
End Class
