' Handles the invoice screen's second-copy, barcode slip, statement and extract actions. A search
' first fills and charts consumption, then loads the open, paid, reserve and other-unit invoice
' lists. Each print handler reads the invoice number, month and group from a checked or selected
' row of one of those lists. When Utilizar_fatwin is "S", the second-copy handlers also insert two
' records, open a service order with code "30.05", write its history and conclude it, in that
' order. Printing runs only when banco_dados_faturamento is blank or "fatwin", and the selected
' tab decides which buttons are enabled and which menu handler each button triggers.
Imports Apoio.UI
Imports Modulos.classPrincipal

Partial Public Class frmAtendimentoFatura
    Inherits System.Windows.Forms.Form

#Region " Variaveis "

    'Usadas em BuscarFaturas
#End Region

#Region " Fatura "
    ' BuscarFaturas está no outro Partial

    ''' <summary>
    ''' Ao clicar, verifica os meses com consumo e localiza as faturas
    ''' </summary>
    Private Sub btPesquisar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btPesquisar.Click
        ' Consumption is loaded first, so the chart and the consumption list are filled before the
        ' invoice lists. The name passed to LocalizarFaturas is nome_uc, unless it is blank after
        ' trimming; in that case nome_consumidor is used.
        Call BuscarConsumos()
        Call LocalizarFaturas(zlc, cons_id, unid_id, grupo, _
                               IIf(nome_uc.Trim = "", nome_consumidor, nome_uc), _
                               lvFaturasAberto, lvFaturasPagas, lvFaturasReserva, lvFaturasAbertoOutrasUC, _
                               txtTotalAberto.Text, _
                               txtQuantFatAberto.Text, _
                               txtVencimentoAntigo.Text, _
                               txtTotalAbertoOutras.Text, _
                               txtQuantFatAbertoOutras.Text, _
                               txtVencimentoAntigoOutras.Text, _
                               nudMesesConsumo.Value, _
                               txtTotalReserva.Text)
    End Sub

    ''' <summary>
    ''' Localizar consumos, montando o gráfico
    ''' </summary>
    Private Sub BuscarConsumos()

        ' Fills lvConsumos and the highest, lowest and average text boxes for the unit and
        ' consumer. The number of months comes from the spinner that LocalizarFaturas also
        ' receives.
        Call LocalizarConsumos(zlc, lvConsumos, grupo, _
                                txtConsumoMaior.Text, _
                                txtConsumoMenor.Text, _
                                txtConsumoMedia.Text, _
                                id_uc, id_consumidor, nudMesesConsumo.Value)

        'Montar o grafico se tem itens.
        If lvConsumos.Items.Count > -1 Then
            ' The arrays are sized Count - 1, so every row has a slot. With zero rows, Dim (-1)
            ' gives empty arrays, and the chart is bound to no points.
            Dim Datas(lvConsumos.Items.Count - 1) As String
            Dim Consumos(lvConsumos.Items.Count - 1) As Double
            Dim Demandas(lvConsumos.Items.Count - 1) As Double

            Dim dblIndice As Double = 0
            For Each lv As ListViewItem In lvConsumos.Items
                ' Column 0 gives the X label for both series, column 3 feeds the first series and
                ' column 2 the second. The cell text is converted implicitly to Double, so a
                ' non-numeric cell raises a conversion error.
                Datas(dblIndice) = lv.SubItems(0).Text
                Consumos(dblIndice) = lv.SubItems(3).Text
                Demandas(dblIndice) = lv.SubItems(2).Text
                dblIndice += 1
            Next

            ' Both series use the same Datas array, so each consumption point and demand point
            ' share one X label per row.
            chtConsumo.Series(0).Points.DataBindXY(Datas, Consumos)
            chtConsumo.Series(1).Points.DataBindXY(Datas, Demandas)
        End If
    End Sub

    ''' <summary>
    ''' Chamar a impressao da fatura em report
    ''' </summary>
    Private Sub SegundaVia_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuSegundaVia.Click
        Try
            ' Only the first checked row is printed, even when several are checked. A row that is
            ' selected but not checked does not count here.
            If lvFaturasAberto.CheckedItems.Count > 0 Then
                ' pergunta o solicitante e defini se dá cobrança ou não
                If Me.txtSolicitante.Text.Length <= 0 Then
                    MsgBox("Para segunda via com cobrança, é necessário informar o solicitante.", MsgBoxStyle.Exclamation, "Atenção")
                    Me.txtSolicitante.Focus()
                    Exit Sub
                End If

                Dim complemento As String = ""
                Dim Aguarde As New frmAguarde
                Dim CodBarras As Boolean = False
                If lvFaturasAberto.CheckedItems.Count > 0 Then
                    Dim zzFat As String = lvFaturasAberto.CheckedItems(0).SubItems(colAbertoFatura.Index).Text
                    Dim zzMesAno As String = lvFaturasAberto.CheckedItems(0).SubItems(colAbertoMesAno.Index).Text
                    Dim zzMesAnoFat As String = lvFaturasAberto.CheckedItems(0).SubItems(colAbertoMesAnoFat.Index).Text
                    Dim zzGrupo As String = lvFaturasAberto.CheckedItems(0).SubItems(colAbertoGrupo.Index).Text

                    ' The barcode flag passed to ImprimirFaturas is True only when the sender's
                    ' Name equals MenuCodigoBarras's Name.
                    If sender.Name = MenuCodigoBarras.Name Then
                        CodBarras = True
                    End If

                    ' The wait form is shown owned by this form. The inner Finally closes it even
                    ' if a step throws, and the outer Catch then shows the message.
                    Aguarde.Show(Me)
                    Try

                    If Utilizar_fatwin = "S" Then
                        ' Two records are inserted under "30.05", "I" before "F", before the
                        ' service order is opened.
                        InserirRegistro(protocolo, "30.05", "I")
                        InserirRegistro(protocolo, "30.05", "F")

                        If Not CodBarras Then
                            ' The complement text is built before AbrirOS, so the same text
                            ' reaches the order and its history. It holds the invoice, billing
                            ' month, server date and time, and requester. The date and the time
                            ' come from two separate GetDataHoraMySQL calls.
                            complemento = "GERADA 2ª VIA DA FATURA " & zzFat & " - " & zzMesAnoFat & " EM " & Format(GetDataHoraMySQL(), _
                                          "dd/MM/yyyy") & " " & Format(GetDataHoraMySQL(), "HH:mm:ss") & ", SOLICITANTE: " & Me.txtSolicitante.Text
                            ' The charge is offered only on the plain second copy. Answering No
                            ' still opens and concludes the service order.
                            If MsgBox("Deseja cobrar a segunda via?", _
                                      MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Mensagem do Sistema") = MsgBoxResult.Yes Then
                                If banco_dados_faturamento <> "" And banco_dados_faturamento <> "fatwin" Then
                                Else
                                    ' The charge receives the invoice number without dots, e.g.
                                    ' "12.345" becomes "12345". It runs only when
                                    ' banco_dados_faturamento is blank or "fatwin".
                                    CobraSegundaVia(zzFat.Replace(".", ""), zzMesAno, zlc, grupo, tipo_fase, CStr(id_consumidor), CStr(id_uc), _
                                                    complemento, unid_id, zzMesAnoFat)
                                End If
                            End If
                        End If

                        ' AbrirOS returns the sub-protocol that the history and the conclusion
                        ' both need, so these three calls must stay in this order.
                        subProtocolo = AbrirOS(protocolo, id_consumidor, "30.05", Me.txtSolicitante.Text, _
                                                      complemento, id_uc, ti)
                        Call GravarHistoricoOs(complemento, id_uc, id_consumidor, 0, protocolo, subProtocolo, "0")
                        ' The order is concluded at once with the statuses "Concluída" and
                        ' "Aprovada".
                        Call ConcluirOS(protocolo, "Concluída", "Aprovada", subProtocolo)
                    End If

                    ' Printing runs whether or not the service-order steps ran, but only when
                    ' banco_dados_faturamento is blank or "fatwin".
                    If banco_dados_faturamento <> "" And banco_dados_faturamento <> "fatwin" Then
                    Else
                        ImprimirFaturas(1, zzFat.Replace(".", ""), zzMesAno, zzGrupo, Me, CodBarras, , zzMesAnoFat)
                    End If
                    Finally
                        Aguarde.Close()
                    End Try
                End If
            Else
                MsgBox("Por favor, selecione uma fatura para emitir a segunda via", MsgBoxStyle.Exclamation, "Mensagem do Sistema")
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, strTituloMensagem)
        End Try
    End Sub

    ''' <summary>
    ''' Chamar a impressao da fatura em report da aba "Faturas de outras Unidades Consumidoras em Aberto"
    ''' </summary>
    Private Sub SegundaViaOutras_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuSegundaViaOutras.Click
        Try
            ' Same flow as SegundaVia_Click, for the other units' open invoices. There is no
            ' charge prompt, and the service order is opened with an empty complement. The form's
            ' grupo is passed instead of a group read from the row.
            If lvFaturasAbertoOutrasUC.CheckedItems.Count > 0 Then
                ' pergunta o solicitante e defini se dá cobrança ou não
                If Me.txtSolicitante.Text.Length <= 0 Then
                    MsgBox("Para segunda via com cobrança, é necessário informar o solicitante.", MsgBoxStyle.Exclamation, "Atenção")
                    Me.txtSolicitante.Focus()
                    Exit Sub
                End If


                Dim complemento As String = ""
                Dim Aguarde As New frmAguarde
                Dim CodBarras As Boolean = False
                If lvFaturasAbertoOutrasUC.CheckedItems.Count > 0 Then
                    Dim zzFat As String = lvFaturasAbertoOutrasUC.CheckedItems(0).SubItems(colOutrosAbertoFatura.Index).Text
                    Dim zzMesAno As String = lvFaturasAbertoOutrasUC.CheckedItems(0).SubItems(colOutrosAbertoMesano.Index).Text
                    Dim zzMesAnoFat As String = lvFaturasAbertoOutrasUC.CheckedItems(0).SubItems(colAbertoMesAnoFat.Index).Text
                    If sender.Name = MenuCodigoBarras.Name Then
                        CodBarras = True
                    End If

                    ' The Finally below closes the wait form even when the service-order steps or
                    ' printing throw.
                    Aguarde.Show(Me)
                    Try

                    If Utilizar_fatwin = "S" Then
                        InserirRegistro(protocolo, "30.05", "I")
                        InserirRegistro(protocolo, "30.05", "F")

                        subProtocolo = AbrirOS(protocolo, id_consumidor, "30.05", Me.txtSolicitante.Text, _
                                                      complemento, id_uc, ti)
                        Call GravarHistoricoOs(complemento, id_uc, id_consumidor, 0, protocolo, subProtocolo, "0")
                        Call ConcluirOS(protocolo, "Concluída", "Aprovada", subProtocolo)
                    End If

                    If banco_dados_faturamento <> "" And banco_dados_faturamento <> "fatwin" Then
                    Else
                        ' The invoice number without dots, the month and the form's grupo go to
                        ' ImprimirFaturas with the same first argument, 1, as the open-invoice
                        ' second copy.
                        ImprimirFaturas(1, zzFat.Replace(".", ""), zzMesAno, grupo, Me, CodBarras, , zzMesAnoFat)
                    End If
                    Finally
                        Aguarde.Close()
                    End Try
                End If
            Else
                MsgBox("Por favor, selecione uma fatura para emitir a segunda via", MsgBoxStyle.Exclamation, "Mensagem do Sistema")
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, strTituloMensagem)
        End Try
    End Sub

    ''' <summary>
    ''' Chamar a impressao da fatura em report da aba "Reserva/Júdice"
    ''' </summary>
    Private Sub MenuReservaJudice_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuReservaJudice.Click
        Try
            ' The reserve list is read from its selected row, not a checked one. Only the first
            ' selected row is printed.
            If lvFaturasReserva.SelectedItems.Count > 0 Then
                ' pergunta o solicitante e defini se dá cobrança ou não
                If Me.txtSolicitante.Text.Length <= 0 Then
                    MsgBox("Para segunda via com cobrança, é necessário informar o solicitante.", MsgBoxStyle.Exclamation, "Atenção")
                    Me.txtSolicitante.Focus()
                    Exit Sub
                End If

                Dim complemento As String = ""
                Dim Aguarde As New frmAguarde
                Dim zzFat As String = lvFaturasReserva.SelectedItems(0).SubItems(colReservaFatura.Index).Text
                Dim zzMesAno As String = lvFaturasReserva.SelectedItems(0).SubItems(colReservaMesAno.Index).Text
                Dim zzMesAnoFat As String = lvFaturasReserva.SelectedItems(0).SubItems(colReservaMesAnoFat.Index).Text
                Dim zzGrupo As String = lvFaturasReserva.SelectedItems(0).SubItems(colReservaGrupo.Index).Text

                ' The wait form is closed after printing. Unlike the other second-copy handlers,
                ' there is no Finally here.
                Aguarde.Show(Me)

                If Utilizar_fatwin = "S" Then
                    InserirRegistro(protocolo, "30.05", "I")
                    InserirRegistro(protocolo, "30.05", "F")

                    subProtocolo = AbrirOS(protocolo, id_consumidor, "30.05", Me.txtSolicitante.Text, _
                                                  complemento, id_uc, ti)
                    Call GravarHistoricoOs(complemento, id_uc, id_consumidor, 0, protocolo, subProtocolo, "0")
                    Call ConcluirOS(protocolo, "Concluída", "Aprovada", subProtocolo)
                End If

                If banco_dados_faturamento <> "" And banco_dados_faturamento <> "fatwin" Then
                Else
                    ' The barcode flag is always False for a reserve second copy. The group comes
                    ' from the row's own group column.
                    ImprimirFaturas(1, zzFat.Replace(".", ""), zzMesAno, zzGrupo, Me, False, , zzMesAnoFat)
                End If
                Aguarde.Close()
            Else
                MsgBox("Por favor, selecione uma fatura para emitir a segunda via", MsgBoxStyle.Exclamation, "Mensagem do Sistema")
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, strTituloMensagem)
        End Try
    End Sub

    ''' <summary>
    ''' Mandar imprimir as faturas com codigo de barras
    ''' </summary>
    Private Sub MenuCodigoBarras_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuCodigoBarras.Click, btCodBarras.Click
        ' This handler serves both the menu item and the toolbar button. The open list takes
        ' precedence: the reserve list is consulted only when nothing is selected or checked in
        ' the open list.
        If lvFaturasAberto.SelectedItems.Count > 0 Or lvFaturasAberto.CheckedItems.Count > 0 Then
            ' pergunta o solicitante e defini se dá cobrança ou não
            If Me.txtSolicitante.Text.Length <= 0 Then
                MsgBox("Para segunda via com cobrança, é necessário informar o solicitante.", MsgBoxStyle.Exclamation, "Atenção")
                Me.txtSolicitante.Focus()
                Exit Sub
            End If
            Dim complemento As String = ""
            Dim Aguarde As New frmAguarde
            Dim CodBarras As Boolean = False
            ' With two or more checked rows, or one checked row and no selected row, all checked
            ' rows go to one batch. Otherwise only the selected rows print, one slip each.
            If lvFaturasAberto.CheckedItems.Count > 1 Or (lvFaturasAberto.CheckedItems.Count = 1 And lvFaturasAberto.SelectedItems.Count = 0) Then
                ' ReDim Preserve grows the array by one for each checked row. For example, three
                ' checked rows end as Faturas(0) to Faturas(2).
                Dim Faturas(0) As String
                Dim Cont As Integer = 0
                For Each ct As ListViewItem In lvFaturasAberto.CheckedItems
                    ReDim Preserve Faturas(Cont)
                    ' Each entry is the invoice number without dots followed directly by the month
                    ' text. For example, "12.345" with month text M gives "12345" & M.
                    Faturas(Cont) = ct.SubItems(colAbertoFatura.Index).Text.Replace(".", "") & ct.SubItems(colAbertoMesAno.Index).Text
                    Cont += 1
                Next
                If banco_dados_faturamento <> "" And banco_dados_faturamento <> "fatwin" Then
                Else
                    ' The whole batch goes to ImprimirFaturaBarra in a single call with the form's
                    ' grupo and zlc.
                    ImprimirFaturaBarra(Faturas, Me, grupo, zlc)
                End If
            Else
                ' Example: one checked row and one selected row take this branch, so only the
                ' selected row prints.
                For Each ct As ListViewItem In lvFaturasAberto.SelectedItems
                    If banco_dados_faturamento <> "" And banco_dados_faturamento <> "fatwin" Then
                    Else
                        Dim Faturas(0) As String
                        Faturas(0) = ct.SubItems(colAbertoFatura.Index).Text.Replace(".", "") & ct.SubItems(colAbertoMesAno.Index).Text
                        ImprimirFaturaBarra(Faturas, Me, grupo, zlc)
                    End If
                Next
            End If
        Else
            If lvFaturasReserva.SelectedItems.Count > 0 Then
                ' pergunta o solicitante e defini se dá cobrança ou não
                If Me.txtSolicitante.Text.Length <= 0 Then
                    MsgBox("Para segunda via com cobrança, é necessário informar o solicitante.", MsgBoxStyle.Exclamation, "Atenção")
                    Me.txtSolicitante.Focus()
                    Exit Sub
                End If
                ' Each selected reserve row is printed by its own ImprimirFaturaBarra call, each
                ' subject to the banco_dados_faturamento check.
                For Each ct As ListViewItem In lvFaturasReserva.SelectedItems
                    If banco_dados_faturamento <> "" And banco_dados_faturamento <> "fatwin" Then
                    Else
                        Dim Faturas(0) As String
                        Faturas(0) = ct.SubItems(colAbertoFatura.Index).Text.Replace(".", "") & ct.SubItems(colAbertoMesAno.Index).Text
                        ImprimirFaturaBarra(Faturas, Me, grupo, zlc)
                    End If
                Next
            Else
                MsgBox("Por favor, selecione uma fatura para emitir a segunda via", MsgBoxStyle.Exclamation, "Mensagem do Sistema")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Chamar a impressao da fatura em report
    ''' </summary>
    Private Sub MenuDemonstrativo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuDemonstrativo.Click
        ' Uses the first checked open row and passes 2 as the first argument, where the
        ' second-copy handlers pass 1. No requester is needed and no service order is opened.
        If lvFaturasAberto.CheckedItems.Count > 0 Then
            Dim zzFat As String = lvFaturasAberto.CheckedItems(0).SubItems(colAbertoFatura.Index).Text
            Dim zzMesAno As String = lvFaturasAberto.CheckedItems(0).SubItems(colAbertoMesAno.Index).Text
            Dim zzMesAnoFat As String = lvFaturasAberto.CheckedItems(0).SubItems(colAbertoMesAnoFat.Index).Text
            Dim Aguarde As New frmAguarde
            Aguarde.Show(Me)
            ' This handler catches its own errors because it has no outer Try. Finally closes the
            ' wait form either way.
            Try
            If banco_dados_faturamento <> "" And banco_dados_faturamento <> "fatwin" Then
            Else
                ImprimirFaturas(2, zzFat.Replace(".", ""), zzMesAno, grupo, Me, , , zzMesAnoFat)
            End If
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, strTituloMensagem)
            Finally
                Aguarde.Close()
            End Try
        Else
            MsgBox("Por favor, selecione uma fatura para emitir o demonstrativo", MsgBoxStyle.Exclamation, "Mensagem do Sistema")
        End If
    End Sub

    ''' <summary>
    ''' Chamar a impressao da fatura em report
    ''' </summary>
    Private Sub MenuDemonstrativPagas_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuDemonstrativoPagas.Click
        ' Paid invoices are read from the first selected row rather than a checked one, with the
        ' same call as the open-list statement.
        If lvFaturasPagas.SelectedItems.Count > 0 Then
            Dim zzFat As String = lvFaturasPagas.SelectedItems(0).SubItems(colPagasFatura.Index).Text
            Dim zzMesAno As String = lvFaturasPagas.SelectedItems(0).SubItems(colPagasMesAno.Index).Text
            Dim zzMesAnoFat As String = lvFaturasPagas.SelectedItems(0).SubItems(colPagasMesAnoFat.Index).Text
            Dim Aguarde As New frmAguarde
            Aguarde.Show(Me)
            If banco_dados_faturamento <> "" And banco_dados_faturamento <> "fatwin" Then
            Else
                ImprimirFaturas(2, zzFat.Replace(".", ""), zzMesAno, grupo, Me, , , zzMesAnoFat)
            End If
            Aguarde.Close()
        Else
            MsgBox("Por favor, selecione uma fatura para emitir o demonstrativo", MsgBoxStyle.Exclamation, "Mensagem do Sistema")
        End If
    End Sub

#End Region

#Region " Menu "

    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub btSegundaVia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSegundaVia.Click
        ' Routing through PerformClick makes the button run the same validation as the menu item.
        ' The paid tab is not listed, so the button does nothing there.
        Select Case TabFaturas.SelectedTab.Name
            Case tabFaturasEmAberto.Name
                MenuSegundaVia.PerformClick()
            Case tabFaturasEmAbertoOutros.Name
                MenuSegundaViaOutras.PerformClick()
            Case tabReservaJudice.Name
                MenuReservaJudice.PerformClick()
        End Select
    End Sub

    Private Sub btDemonstrativo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btDemonstrativo.Click
        ' The button follows the tab: open invoices use the checked row, paid invoices the
        ' selected row; other tabs do nothing.
        Select Case TabFaturas.SelectedTab.Name
            Case tabFaturasEmAberto.Name
                MenuDemonstrativo.PerformClick()
            Case tabUltimasFaturasPagas.Name
                MenuDemonstrativoPagas.PerformClick()
        End Select
    End Sub

    Private Sub TabFaturas_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabFaturas.SelectedIndexChanged

        ' Each tab enables only the buttons whose handlers cover that tab's list. This keeps the
        ' button routing and the enabled state in step.
        Select Case TabFaturas.SelectedTab.Name
            Case tabFaturasEmAberto.Name
                btSegundaVia.Enabled = True
                btCodBarras.Enabled = True
                btDemonstrativo.Enabled = True
            Case tabFaturasEmAbertoOutros.Name
                btSegundaVia.Enabled = True
                btCodBarras.Enabled = False
                btDemonstrativo.Enabled = False
            Case tabUltimasFaturasPagas.Name
                btSegundaVia.Enabled = False
                btCodBarras.Enabled = False
                btDemonstrativo.Enabled = True
            Case tabReservaJudice.Name
                ' Second copy and barcode on the reserve tab are enabled only for one configured
                ' company acronym. Every other company gets all three buttons disabled there.
                If gstrEmpresa_Sigla = "SELRITRA" Then
                    btSegundaVia.Enabled = True
                    btCodBarras.Enabled = True
                    btDemonstrativo.Enabled = False
                Else
                    btSegundaVia.Enabled = False
                    btCodBarras.Enabled = False
                    btDemonstrativo.Enabled = False
                End If
            Case Else
                btSegundaVia.Enabled = False
                btCodBarras.Enabled = False
                btDemonstrativo.Enabled = False
        End Select
    End Sub

    Private Sub btExtrato_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExtrato.Click

        Dim Aguarde As New frmAguarde
        ' With Utilizar_fatwin set to "S", the extract comes from modFatwin.ImprimirExtrato for
        ' the unit, group and sub_classe.
        If Utilizar_fatwin = "S" Then
            ' Button2 is the default, so pressing Enter picks No. The message text says Yes prints
            ' every invoice and No only the last 12 months; these are sent as "1" and "0".
            If MessageBox.Show("Deseja imprimir um extrato completo?" & vbNewLine & vbNewLine & _
                                "Clique no botão Sim para imprimir todas as NFs; " & _
                                "Clique no botão Não para imprimir somente as NFs dos últimos 12 meses.", strTituloMensagem, MessageBoxButtons.YesNo, _
                                MessageBoxIcon.Question, _
                                MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                Aguarde.Show(Me)
                modFatwin.ImprimirExtrato(unid_id, grupo, sub_classe, "1", Me)
            Else
                Aguarde.Show(Me)
                modFatwin.ImprimirExtrato(unid_id, grupo, sub_classe, "0", Me)
            End If
            Aguarde.Close()
        Else
            ' Without FatWin, the extract is built from this screen's lists, so it shows only what
            ' the last search loaded.
            Aguarde.Show(Me)
            ImprimirExtrato()
            Aguarde.Close()
        End If
    End Sub

    ''' <summary>
    ''' Extrato sem o FatWin: os dados da unidade na `uc` e as faturas e consumos que a tela mostra, no relatório do
    ''' extrato do FatWin (modFatwin.MostrarExtrato).
    ''' </summary>
    Private Sub ImprimirExtrato()
        ' The "?" is bound to id_uc. The zlc code is split by position: "ABCDEFGH" gives zona
        ' "ABC", livro "DE" and conta "FGH".
        Dim strSQL As String = "SELECT `nome`, `id` AS `id_uc`, `rota`, `sequencia`, `descricao_classe` AS `classe`, `cpf_cnpj`, `rg`, `ie`, `situacao`, " &
                               "`endereco`, `bairro`, `numero`, `cep`, `uf`, `complemento`, `cidade`, `tipo_fase`, " &
                               "LEFT(`zlc`, 3) AS `zona`, SUBSTRING(`zlc`, 4, 2) AS `livro`, SUBSTRING(`zlc`, 6) AS `conta`, `descricao_banco` AS `descricao_banco_pagamento` " &
                               "FROM `uc` WHERE `id` = ?"
        Dim rs As ADODB.Recordset
        Try
            ' On failure, the error is logged through TratarErro, a message is shown, and the
            ' method stops before any report is built.
            rs = Modulos.classMySQL.ExecutarComParametros(strSQL, id_uc)
        Catch ex As Exception
            Modulos.classMySQL.TratarErro("ImprimirExtrato", strSQL, ex, True, True)
            MsgBox("Erro ao consultar!", MsgBoxStyle.Critical)
            Exit Sub
        End Try
        ' If no uc row matches the unit, nothing is printed and no message is shown.
        If rs.RecordCount > 0 Then
            Dim consumos(,) As Object
            ' Each pair maps a report field to a lvConsumos column. Group A takes both consumption
            ' amounts from column 1 and the readings from columns 6 and 7. Other groups use
            ' columns 2, 3, 5 and 6.
            If grupo = "A" Then
                consumos = {{"ano_mes", 0}, {"consumo_faturado_qtdade", 1}, {"consumo_lido_qtdade", 1}, {"leitura_atual", 6}, {"leitura_anterior", 7}}
            Else
                consumos = {{"ano_mes", 0}, {"consumo_lido_qtdade", 2}, {"consumo_faturado_qtdade", 3}, {"leitura_atual", 5}, {"leitura_anterior", 6}}
            End If
            ' Four tables reach the report in this order: open, paid, reserve and consumption.
            ' Each row in every table is tagged with the screen's unit.
            modFatwin.MostrarExtrato(rs,
                TabelaExtrato(lvFaturasAberto, {{"ano_mes", colAbertoMesAno.Index}, {"data_vencimento", colAbertoVencimento.Index}, {"valor_total", colAbertoValor.Index}, {"id_nf", colAbertoFatura.Index}}),
                TabelaExtrato(lvFaturasPagas, {{"ano_mes", colPagasMesAno.Index}, {"data_vencimento", colPagasVencimento.Index}, {"valor_total", colPagasValor.Index}, {"id_nf", colPagasFatura.Index}, {"data_pagamento", colPagasPagamento.Index}, {"descricao_banco_pagamento", colPagasDescricaoBanco.Index}}),
                TabelaExtrato(lvFaturasReserva, {{"ano_mes", colReservaMesAno.Index}, {"data_vencimento", colReservaVencimento.Index}, {"valor_total", colReservaValor.Index}, {"id_nf", colReservaFatura.Index}}),
                TabelaExtrato(lvConsumos, consumos), id_uc, Me)
        End If
    End Sub

    ''' <summary>
    ''' As linhas de uma lista da tela para um sub-relatório do extrato: cada campo {nome, índice da coluna na lista}
    ''' recebe o texto daquela coluna; id_uc é a unidade da tela.
    ''' </summary>
    Private Function TabelaExtrato(ByVal lista As ListView, ByVal campos(,) As Object) As DataTable
        Dim tabela As New DataTable
        For i As Integer = 0 To campos.GetUpperBound(0)
            ' Every field becomes a String column, so the values keep the list's display
            ' formatting.
            tabela.Columns.Add(CStr(campos(i, 0)), GetType(String))
        Next
        ' id_uc is added after the listed fields, so the columns 0 to n-1 line up with the rows of
        ' campos and linha(i) can fill them by position.
        tabela.Columns.Add("id_uc", GetType(Integer))
        ' An empty list still gives a table with all its columns but no rows.
        For Each item As ListViewItem In lista.Items
            Dim linha As DataRow = tabela.NewRow
            For i As Integer = 0 To campos.GetUpperBound(0)
                ' Example: campos with 4 rows has GetUpperBound(0) = 3, so columns 0 to 3 are
                ' filled from the listed subitem indexes and id_uc sits at column 4.
                linha(i) = item.SubItems(campos(i, 1)).Text
            Next
            ' Every row carries the screen's id_uc, whichever list it came from.
            linha("id_uc") = id_uc
            tabela.Rows.Add(linha)
        Next
        Return tabela
    End Function

#End Region

End Class
