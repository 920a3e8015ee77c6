' Handles the toolbar, context-menu and grid events of the service-order form's complaint section.
' Most handlers first check that exactly one row of dtgResultado is selected. They then read that
' row's Protocolo and S cells and open a dedicated child form keyed by that pair. Others reset the
' search filters, print an inspection report built from two MySQL queries bound to a Crystal
' Reports document, release an order for operation, or tick and untick complaint menu items, and
' several of these end by calling Pesquisar so the grid is reloaded. A timer repaints deadline
' colours only while this form is the active window.
Imports Modulos.classPrincipal
Imports Modulos.classMySQL
Imports System.Data.OleDb
Imports ADODB

Partial Public Class frmOrdemServico
    Inherits System.Windows.Forms.Form

    Private Sub btLimparPesquisa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btLimparPesquisa.Click
        ' The server clock, not the local one, sets the default period, so every workstation
        ' resets to the same month.
        Dim dhServer As Date = GetDataHoraMySQL()

        txtCriterios.Clear()
        chkFiltrarData.Checked = False
        ' The range becomes the whole current month: day 1, then one month later minus one day.
        ' For a 30-day month that gives day 1 to day 30, and for a 31-day month day 1 to day 31.
        DateTimePicker1.Value = DateSerial(dhServer.Year, dhServer.Month, 1)
        DateTimePicker2.Value = DateTimePicker1.Value.AddMonths(1).AddDays(-1)
        ' Clearing the DataSource empties the grid, so the row-based handlers below do nothing
        ' until a new search fills it again.
        dtgResultado.DataSource = Nothing

    End Sub

    Private Sub txtCriterios_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCriterios.KeyDown
        ' Pressing Enter in the criteria box runs the search.
        If e.KeyCode = Keys.Enter Then
            Pesquisar()
        End If
    End Sub

    ''' <summary>
    ''' Builds the TOI report for the current row. It loads the consumer unit record, binds the load
    ''' survey to a subreport, sets the protocol parameter and shows the result in frmRelatorio. The
    ''' wait form frmA is closed on every path that follows its Show call.
    ''' </summary>
    Private Sub btImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btImprimir.Click
        Dim rel As New CrystalDecisions.CrystalReports.Engine.ReportDocument
        Dim frmA As Apoio.UI.frmAguarde
        Dim idUC As Integer
        Dim Sql As String = ""
        Dim protocolo As Long
        Dim rs As New Recordset
        Dim rsCarga As New Recordset

        ' Without a current row there are no keys to read, so the handler leaves before the wait
        ' form is shown.
        If dtgResultado.CurrentRow Is Nothing Then Exit Sub
        protocolo = dtgResultado("Protocolo", dtgResultado.CurrentRow.Index).Value
        ' An empty Cód UC cell becomes 0. Otherwise the cell text is implicitly converted to
        ' Integer when assigned to idUC.
        idUC = IIf(String.IsNullOrEmpty(dtgResultado("Cód UC", dtgResultado.CurrentRow.Index).Value.ToString), 0, dtgResultado("Cód UC", dtgResultado.CurrentRow.Index).Value.ToString)

        frmA = New Apoio.UI.frmAguarde
        frmA.Show(Me)
        Sql = "SELECT uc.id_consumidor, uc.grupo, uc.situacao, uc.nome, uc.cpf_cnpj, uc.endereco, uc.cep, uc.bairro, uc.cidade, "
        Sql &= " uc.uf, uc.tipo_fase, uc.zlc, uc.complemento, uc.rg, uc.numero,"
        ' The class label comes from the first character of id_classe. Adding +0 makes MySQL
        ' compare it as a number. For example, '3' gives INDUSTRIAL, '4' gives COMERCIAL, '6'
        ' gives PODER PÚBLICO, '9' gives RESIDENCIAL, '5' gives RURAL, and '7' falls through to OUTROS.
        Sql &= " if(left(uc.id_classe,1)+0<4,'INDUSTRIAL', "
        Sql &= " if(left(uc.id_classe,1)+0=4,'COMERCIAL', "
        Sql &= " if(left(uc.id_classe,1)+0=6,'PODER PÚBLICO', "
        Sql &= " if(left(uc.id_classe,1)+0=9,'RESIDENCIAL', "
        Sql &= " if(left(uc.id_classe,1)+0=5,'RURAL', 'OUTROS'))))) as classe,"
        Sql &= "logotipo, id"
        ' The FROM clause has no join condition between uc and empresa, so the selected uc row is
        ' combined with each empresa row in the recordset sent to the report.
        Sql &= " FROM uc, empresa"
        Sql &= " WHERE `id` = " & idUC & " "

        ' When Consultar returns False, the error box is shown. When the query succeeds with no
        ' rows, nothing is shown and only the wait form is closed.
        If Consultar(Sql, rs, True, True) Then
            If rs.RecordCount > 0 Then
                Try
                    ' The .rpt file is expected in a rel folder beside the executable. If Load
                    ' throws, the recordset, the report and the wait form are released before
                    ' leaving, and no data is bound.
                    rel.Load(My.Application.Info.DirectoryPath & "\rel\RelTermoOcorrenciaInspecao.rpt")
                Catch ex As Exception
                    MsgBox("Não foi possível localizar o arquivo `RelTermoOcorrenciaInspecao.rpt`!", MsgBoxStyle.Critical)
                    rs.Close()
                    rel.Dispose()
                    frmA.Close()
                    Exit Sub
                End Try
                rel.SetDataSource(rs)

                'Carga
                Sql = "SELECT nome,descricao,quantidade,potencia_unitario,potencia_total FROM uc "
                Sql &= " LEFT JOIN carga ON carga.id_uc=uc.id"
                Sql &= " LEFT JOIN carga_det ON carga_det.id=carga.id"
                Sql &= " WHERE uc.id=" & idUC
                If Consultar(Sql, rsCarga, True, True) Then
                    If rsCarga.RecordCount > 0 Then
                        ' The subreport name must match the one defined inside the .rpt file, or
                        ' this lookup fails.
                        rel.Subreports("subLevantamentoCarga").SetDataSource(rsCarga)
                    End If
                    rsCarga.Close()
                End If

                ' The report must declare a pProtocolo parameter, which receives the Protocolo
                ' cell of the current row.
                rel.SetParameterValue("pProtocolo", protocolo)

                Dim frm As New Apoio.UI.frmRelatorio
                frm.Text = "Termo de Ocorrência e Inspeção - TOI"
                ' rel is handed to the viewer and not disposed here, because the non-modal viewer
                ' keeps using it after this handler returns.
                frm.cryRpt = rel
                frm.Show(Me)
            End If
            ' rs is closed on both the empty and the non-empty path of a successful query.
            rs.Close()
        Else
            MsgBox("Erro ao consultar!", MsgBoxStyle.Critical)
        End If


        frmA.Close()
    End Sub

    ''' <summary>
    ''' Ticks the drop-down items whose text begins with "20." and leaves every other item
    ''' unchanged. It then calls Pesquisar so the grid is reloaded right after the change.
    ''' </summary>
    Private Sub mnuReclamacaoCheckAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuReclamacaoCheckAll.Click
        Dim obj As Object
        For Each obj In mnuReclamacao.DropDownItems
            ' Separators are skipped before their Text is read, so only ordinary items reach the
            ' prefix test.
            If (Not TypeOf obj Is ToolStripSeparator) Then
                ' obj is declared as Object, so Text and Checked are resolved by late binding at
                ' run time.
                If Strings.Left(obj.Text, 3) = "20." Then
                    obj.Checked = True
                End If
            End If
        Next
        Pesquisar()
    End Sub

    ''' <summary>
    ''' Mirror of the check-all handler. It clears the Checked flag on the same "20." items, then
    ''' reloads the grid with Pesquisar.
    ''' </summary>
    Private Sub mnuReclamacaoCheckNone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuReclamacaoCheckNone.Click
        Dim obj As Object
        For Each obj In mnuReclamacao.DropDownItems
            If (Not TypeOf obj Is ToolStripSeparator) Then
                If Strings.Left(obj.Text, 3) = "20." Then
                    obj.Checked = False
                End If
            End If
        Next
        Pesquisar()

    End Sub

    Private Sub mnuReclamacao_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuReclamacao.MouseHover
        ' Hovering one menu closes the other's drop-down, so at most one of the two lists stays
        ' open.
        mnuSolicitacaoServicos.DropDown.Close()
    End Sub

    Private Sub mnuSolicitacaoServicos_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSolicitacaoServicos.MouseHover
        mnuReclamacao.DropDown.Close()
    End Sub

    Private Sub MediçãoDeNívelDeTensãoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim frm As frmComunicacaoTensaoFornecimento

        ' Only the selected-row count is checked. The keys are then read from CurrentRow, which is
        ' taken to be that selected row.
        If dtgResultado.SelectedRows.Count = 1 Then
            Dim protocolo As Long = dtgResultado("Protocolo", dtgResultado.CurrentRow.Index).Value
            Dim seq As Integer = dtgResultado("S", dtgResultado.CurrentRow.Index).Value
            frm = New frmComunicacaoTensaoFornecimento(protocolo, seq)
            frm.Show(Me)
        End If
    End Sub

    Private Sub AlocarPlantãoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlocarPlantãoToolStripMenuItem.Click
        Dim frm As Veiculos.Movto.frmMovtoVeiculo

        If dtgResultado.SelectedRows.Count = 1 Then
            ' The Protocolo and S cells together identify the order for the opened form.
            Dim protocolo As Long = dtgResultado("Protocolo", dtgResultado.CurrentRow.Index).Value
            Dim seq As Integer = dtgResultado("S", dtgResultado.CurrentRow.Index).Value

            frm = New Veiculos.Movto.frmMovtoVeiculo(protocolo, seq)
            frm.Show(Me)
        End If
    End Sub

    Private Sub InformaçõesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InformaçõesToolStripMenuItem.Click
        Dim frm As Veiculos.Movto.frmMovtoVeiculoInfo

        If dtgResultado.SelectedRows.Count = 1 Then
            Dim protocolo As Long = dtgResultado("Protocolo", dtgResultado.CurrentRow.Index).Value
            Dim seq As Integer = dtgResultado("S", dtgResultado.CurrentRow.Index).Value
            ' Besides the Protocolo and S keys, this form also receives the strBD_Veiculos and
            ' strBancoDados values.
            frm = New Veiculos.Movto.frmMovtoVeiculoInfo(protocolo, seq, strBD_Veiculos, strBancoDados)

            frm.Show(Me)
        End If
    End Sub


    Private Sub tbAtender_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbAtender.Click
        ' With no current row there is no order to attend, so the attendance menus are not built.
        If dtgResultado.CurrentRow Is Nothing Then Exit Sub
        MontaMenusAtendimento_Desalocacao()
    End Sub


    ''' <summary>
    ''' Reads the keys straight from CurrentRow without a selection check. It passes them to the
    ''' frmMovtoVeiculo constructor as Double.
    ''' </summary>
    Private Sub PesquisaMovtoVeiculos(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim frm As Veiculos.Movto.frmMovtoVeiculo

        Dim protocolo As Long = dtgResultado("Protocolo", dtgResultado.CurrentRow.Index).Value
        Dim seq As Integer = dtgResultado("S", dtgResultado.CurrentRow.Index).Value

        frm = New Veiculos.Movto.frmMovtoVeiculo(CDbl(protocolo), CDbl(seq))

        frm.Show(Me)
    End Sub

    Private Sub LaudoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LaudoToolStripMenuItem.Click
        Dim frm As frmDanoEletricoLaudo
        If dtgResultado.SelectedRows.Count = 1 Then
            Dim protocolo As Long = dtgResultado("Protocolo", dtgResultado.CurrentRow.Index).Value
            Dim seq As Integer = dtgResultado("S", dtgResultado.CurrentRow.Index).Value

            frm = New frmDanoEletricoLaudo(protocolo, seq)
            frm.Show(Me)
        End If
    End Sub

    Private Sub AnáliseDePerturbaçãoNoPeríodoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnáliseDePerturbaçãoNoPeríodoToolStripMenuItem.Click
        Dim frm As frmDanoEletricoAnalisePerturbacaoPeriodo
        If dtgResultado.SelectedRows.Count = 1 Then
            Dim protocolo As Long = dtgResultado("Protocolo", dtgResultado.CurrentRow.Index).Value
            Dim seq As Integer = dtgResultado("S", dtgResultado.CurrentRow.Index).Value

            frm = New frmDanoEletricoAnalisePerturbacaoPeriodo(protocolo, seq)
            frm.Show(Me)
        End If
    End Sub


    Private Sub EnvioDeEquipParaAvaliaçãoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnvioDeEquipParaAvaliaçãoToolStripMenuItem.Click
        Dim frm As frmDanoEletricoEncAssistencia
        If dtgResultado.SelectedRows.Count = 1 Then
            Dim protocolo As Long = dtgResultado("Protocolo", dtgResultado.CurrentRow.Index).Value
            Dim seq As Integer = dtgResultado("S", dtgResultado.CurrentRow.Index).Value
            ' Empty Cód Cons. and Cód UC cells become 0. The form also receives this form as its
            ' first argument.
            Dim idCons As Integer = (IIf(String.IsNullOrEmpty(dtgResultado("Cód Cons.", dtgResultado.CurrentRow.Index).Value.ToString), 0, dtgResultado("Cód Cons.", dtgResultado.CurrentRow.Index).Value.ToString))
            Dim idUC As Integer = (IIf(String.IsNullOrEmpty(dtgResultado("Cód UC", dtgResultado.CurrentRow.Index).Value.ToString), 0, dtgResultado("Cód UC", dtgResultado.CurrentRow.Index).Value.ToString))

            frm = New frmDanoEletricoEncAssistencia(Me, protocolo, seq, idCons, idUC)
            ' ShowDialog blocks this form until the equipment-dispatch form is closed.
            frm.ShowDialog(Me)
        End If
    End Sub

    Private Sub InfoRecebtoDeEquipPelaAssistênciaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InfoRecebtoDeEquipPelaAssistênciaToolStripMenuItem.Click
        Dim frm As frmDanoEletricoInfoEntrega
        If dtgResultado.SelectedRows.Count = 1 Then
            Dim protocolo As Long = dtgResultado("Protocolo", dtgResultado.CurrentRow.Index).Value
            Dim seq As Integer = dtgResultado("S", dtgResultado.CurrentRow.Index).Value


            frm = New frmDanoEletricoInfoEntrega(protocolo, seq)
            ' Modal, like the dispatch form, so the grid cannot change while the receipt details
            ' are entered.
            frm.ShowDialog(Me)
        End If
    End Sub

    Private Sub LaudoDeNívelDeTensãoToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim frm As frmReclamacaoTensaoFornecLaudo
        If dtgResultado.SelectedRows.Count = 1 Then
            Dim protocolo As Long = dtgResultado("Protocolo", dtgResultado.CurrentRow.Index).Value
            Dim seq As Integer = dtgResultado("S", dtgResultado.CurrentRow.Index).Value


            frm = New frmReclamacaoTensaoFornecLaudo(protocolo, seq)
            ' Opens the same voltage-level report form as mnuLaudoNivelTensao_Click, with the same
            ' keys.
            frm.ShowDialog(Me)
        End If
    End Sub

    Private Sub mnuAfericaoMedidor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAfericaoMedidor.Click
        Dim frm As frmAfericaoMedidor
        If dtgResultado.SelectedRows.Count = 1 Then
            Dim protocolo As Long = dtgResultado("Protocolo", dtgResultado.CurrentRow.Index).Value
            Dim seq As Integer = dtgResultado("S", dtgResultado.CurrentRow.Index).Value


            frm = New frmAfericaoMedidor(protocolo, seq)
            frm.Show(Me)
        End If
    End Sub

    Private Sub btAjuda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAjuda.Click
        Dim frm As New frmOrdemServicoAjuda
        frm.ShowDialog(Me)
    End Sub

    Private Sub LiberarParaAtendimentoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' This details form is keyed by the text of the Seq. column, not by the Protocolo and S pair.
    ''' </summary>
    Private Sub DetalhesDaOSToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DetalhesDaOSToolStripMenuItem.Click
        If dtgResultado.SelectedRows.Count = 1 Then
            Dim frm As New frmOrdemServicoVisualizacaoDet(dtgResultado("Seq.", dtgResultado.CurrentRow.Index).Value.ToString)
            frm.Show(Me)
        End If
    End Sub

    Private Sub mnuLaudoNivelTensao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLaudoNivelTensao.Click
        Dim frm As frmReclamacaoTensaoFornecLaudo
        If dtgResultado.SelectedRows.Count = 1 Then
            Dim protocolo As Long = dtgResultado("Protocolo", dtgResultado.CurrentRow.Index).Value
            Dim seq As Integer = dtgResultado("S", dtgResultado.CurrentRow.Index).Value


            frm = New frmReclamacaoTensaoFornecLaudo(protocolo, seq)
            frm.ShowDialog(Me)
        End If
    End Sub


    Private Sub mnuComunicacaoNivelTensao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuComunicacaoNivelTensao.Click
        Dim frm As frmComunicacaoTensaoFornecimento

        If dtgResultado.SelectedRows.Count = 1 Then
            Dim protocolo As Long = dtgResultado("Protocolo", dtgResultado.CurrentRow.Index).Value
            Dim seq As Integer = dtgResultado("S", dtgResultado.CurrentRow.Index).Value
            ' Opens the same voltage communication form, with the same keys, as
            ' MediçãoDeNívelDeTensãoToolStripMenuItem_Click.
            frm = New frmComunicacaoTensaoFornecimento(protocolo, seq)
            frm.Show(Me)
        End If
    End Sub

    Private Sub tsbRequisitar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbRequisitar.Click
        Dim frm As frmRequisicaoMaterial
        If dtgResultado.SelectedRows.Count = 1 Then
            Dim protocolo As Double = dtgResultado("Protocolo", dtgResultado.CurrentRow.Index).Value
            Dim seq As Integer = dtgResultado("S", dtgResultado.CurrentRow.Index).Value
            Dim idUC As Integer = (IIf(String.IsNullOrEmpty(dtgResultado("Cód UC", dtgResultado.CurrentRow.Index).Value.ToString), 0, dtgResultado("Cód UC", dtgResultado.CurrentRow.Index).Value.ToString))

            ' The material request form is opened with the text of the Seq. column as its only
            ' argument.
            frm = New frmRequisicaoMaterial(dtgResultado("Seq.", dtgResultado.CurrentRow.Index).Value.ToString)
            frm.Show(Me)
        End If

    End Sub

    '------------------------------------------------------------
    '---- Colorir o DataGrid em alguns casos --------------------
    '------------------------------------------------------------
    <System.Diagnostics.DebuggerStepThrough()> _
       Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Deadline colours are repainted only while this form is the active window, so ticks do no
        ' painting while another window is in front.
        If (ActiveForm Is Me) Then
            PintaPrazos()
        End If
    End Sub

    Private Sub ctMenuReclamacaoAtualizarInformacoes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctMenuReclamacaoAtualizarInformacoes.Click
        Dim frm As frmReclamacaoEdit

        If dtgResultado.SelectedRows.Count = 1 Then
            frm = New frmReclamacaoEdit(dtgResultado("Protocolo", dtgResultado.CurrentRow.Index).Value, dtgResultado("S", dtgResultado.CurrentRow.Index).Value)
            frm.Show(Me)
        End If
    End Sub

    ''' <summary>
    ''' Releases the selected order for operation. If Data Lib Operação already has a value, it only
    ''' reports that. Otherwise, after a Yes answer, it records a history entry, stamps the release
    ''' time and status on the os row, and reloads the grid.
    ''' </summary>
    Private Sub ToolStripDropDownButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDropDownButton5.Click
        If dtgResultado.SelectedRows.Count = 1 Then
            ' Empty Cód UC and Cód Cons. cells become 0 before they are passed to the history
            ' call.
            Dim idUC As Integer = (IIf(String.IsNullOrEmpty(dtgResultado("Cód UC", dtgResultado.CurrentRow.Index).Value.ToString), 0, dtgResultado("Cód UC", dtgResultado.CurrentRow.Index).Value.ToString))
            Dim protocolo As Long = dtgResultado("Protocolo", dtgResultado.CurrentRow.Index).Value
            Dim seq As Integer = dtgResultado("S", dtgResultado.CurrentRow.Index).Value
            Dim idCons As Integer = (IIf(String.IsNullOrEmpty(dtgResultado("Cód Cons.", dtgResultado.CurrentRow.Index).Value.ToString), 0, dtgResultado("Cód Cons.", dtgResultado.CurrentRow.Index).Value.ToString))

            If dtgResultado.SelectedRows.Count = 1 Then
                ' A DBNull cell becomes an empty string, so the length test treats any non-empty
                ' value as already released.
                Dim sDataLibOperacao As String = IIf(IsDBNull(dtgResultado("Data Lib Operação", dtgResultado.CurrentRow.Index).Value), "", dtgResultado("Data Lib Operação", dtgResultado.CurrentRow.Index).Value)
                If sDataLibOperacao.Length > 0 Then
                    MsgBox("Essa OS já foi Liberada para Operação.", MsgBoxStyle.Information, "Atenção.")
                Else
                    If MsgBox("Deseja liberar a OS selecionada para Operação?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Atenção") = MsgBoxResult.Yes Then
                        ' The release time comes from the server clock. The SQL uses the
                        ' yyyy-MM-dd HH:mm:ss form that MySQL accepts as a DATETIME literal, while
                        ' the message shows dd/MM/yyyy.
                        Dim DataLibOperacao As Date = GetDataHoraMySQL()
                        ' The history entry is written before the update, so it is recorded even
                        ' if the following update statement fails.
                        GravarHistoricoOs("LIBERADO PARA OPERAÇÃO POR " & usuario.nome, idUC, idCons, idCons, protocolo, seq, "0")
                        Dim sSql As String = "update os set data_atend_liberado_inicio='" & Format(DataLibOperacao, "yyyy-MM-dd HH:mm:ss")
                        ' The update targets the os row whose sequencia_os equals the Seq. cell of
                        ' the current row.
                        sSql &= "',status='Em Operação' where sequencia_os=" & dtgResultado("Seq.", dtgResultado.CurrentRow.Index).Value

                        Executar(sSql, True, True, 0)
                        MsgBox("Informado data de Liberação para Operação em " & Format(DataLibOperacao, "dd/MM/yyyy HH:mm:ss") & ".", MsgBoxStyle.Information, "Salvo.")

                        ' Reloading the grid lets the release column and status be read again from
                        ' the database.
                        Pesquisar()
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub chkFiltrarData_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFiltrarData.CheckedChanged
        ' The date pickers in GroupBox2 take effect only while date filtering is ticked. Unticking
        ' it, as the reset button does, also disables them.
        GroupBox2.Enabled = chkFiltrarData.Checked
    End Sub

    Private Sub MotivoIndeferimentoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MotivoIndeferimentoToolStripMenuItem.Click
        Dim frm As frmDanoEletricoMotivosIndeferimento
        If dtgResultado.SelectedRows.Count = 1 Then
            Dim protocolo As Long = dtgResultado("Protocolo", dtgResultado.CurrentRow.Index).Value
            Dim seq As Integer = dtgResultado("S", dtgResultado.CurrentRow.Index).Value

            frm = New frmDanoEletricoMotivosIndeferimento(protocolo, seq)
            frm.Show(Me)
        End If
    End Sub

    Private Sub dtgResultado_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgResultado.CellContentClick

    End Sub
End Class
