Imports System.Windows.Forms
Imports Modulos.ISO.ManutencaoPrevisaoCorte
Imports System.ComponentModel
Imports Modulos
Imports Modulos.cls
Imports Cadastro.SELTEZA
Imports Modulos.classPrincipal
Imports ADODB
Imports System
Imports System.Drawing.Printing
Imports GemBox.Spreadsheet
Imports Cadastro.UI.Administrador
Imports Apoio
Imports Apoio.UI
Imports Modulos.classMySQL
Imports Modulos.classFuncoesABNT
Imports Relatorio.UI
Imports Relatorio.UI.modImpressaoLaudo


Partial Public Class frmOrdemServicoVisualizacao
    Inherits System.Windows.Forms.Form
    
#Region " Localizar Solicitação "
    ''' <summary>
    ''' Loads the service order identified by the form fields os_id and os_id_sub and fills every
    ''' read-only field, the print buttons and the history list from it. Other members read the
    ''' form-level fields id_uc, id_consumidor and uc_nova_ligacao that are set here. If the query
    ''' fails or returns no row, the form is left unchanged.
    ''' </summary>
    Private Sub LocalizarSolicitacao()
        Dim sSQL As String = ""
        Dim rsOs As New Recordset
        Dim rsx As New Recordset
        Dim codClassComercial As String = ""

        ' Read once before the query, with False as the default, so the installed-load print
        ' button later depends only on this setting and not on the order's class.
        Dim blnCargaInstalada As Boolean = CBool(Modulos.classPrincipal.GetConfig("sistema.rpt.os.imprimirCargaInstalada", False, "", ""))

        ' The three subselects pull the class description, ISO deadline and ISO priority from
        ' classificacao_comercial by id_class_comercial. The LEFT OUTER JOIN keeps orders that
        ' have no os_conclusao row; justificativa and hist_conclusao are then null, and ToString
        ' turns them into empty text.
        sSQL = "SELECT os.*,(select descricao from classificacao_comercial where id=os.id_class_comercial) as descricao_solicitacao, " &
                "(select prazo_iso from classificacao_comercial where id=os.id_class_comercial) as prazo_iso, " &
                "(select prioridade_iso from classificacao_comercial where id=os.id_class_comercial) as prioridade_iso, " &
                "oc.justificativa, oc.historico as hist_conclusao " &
                "FROM `os` LEFT OUTER JOIN `os_conclusao` oc ON (os.id = oc.id AND os.id_sub = oc.id_sub) " &
                "WHERE os.id = " & os_id & " " &
                "AND os.id_sub = " & os_id_sub & " "
        If classMySQL.Consultar(sSQL, rsOs, True, True) Then

            If rsOs.RecordCount > 0 Then
                ' Kept as a string so the later class checks can compare it with literal codes
                ' such as "30.01".
                codClassComercial = rsOs.Fields("id_class_comercial").Value.ToString

                txtProtocolo.Text = os_id
                txtSubProtocolo.Text = os_id_sub

                ' The motive id is zero-padded to five digits, so id 42 with description D shows
                ' "00042 - D". When id_motivo is null the field keeps whatever it held before.
                If Not IsDBNull(rsOs.Fields("id_motivo").Value) Then txtMotivo.Text = Format(rsOs.Fields("id_motivo").Value, "00000") & " - " & rsOs.Fields("descricao_motivo").Value.ToString

                ' Only priorities 0 to 3 are mapped. Any other value leaves txtPrioridadeISO
                ' unchanged.
                Select Case rsOs.Fields("prioridade_iso").Value
                    Case 0
                        txtPrioridadeISO.Text = "-"
                    Case 1
                        txtPrioridadeISO.Text = "1 - Pouco Urgente"
                    Case 2
                        txtPrioridadeISO.Text = "2 - Urgente"
                    Case 3
                        txtPrioridadeISO.Text = "3 - Muito Urgente"
                End Select

                ' A zero deadline shows "-". Otherwise the number of days is appended, so 5
                ' becomes "5 dia(s)".
                If rsOs.Fields("prazo_iso").Value = 0 Then
                    txtPrazoISO.Text = "-"
                Else
                    txtPrazoISO.Text = rsOs.Fields("prazo_iso").Value & " dia(s)"
                End If

                txtHistoricoConclusao.Text = rsOs.Fields("hist_conclusao").Value.ToString

                txtHistorico.Text = rsOs.Fields("historico").Value.ToString
                txtPrazo.Text = rsOs.Fields("prazo").Value & ""
                txtSolicitante.Text = rsOs.Fields("solicitante").Value.ToString
                txtJustificativa.Text = rsOs.Fields("justificativa").Value.ToString
                id_uc = classPrincipal.ValidarCampo(rsOs.Fields("id_uc"), "")
                id_consumidor = classPrincipal.ValidarCampo(rsOs.Fields("id_consumidor"), "")
                uc_nova_ligacao = classPrincipal.ValidarCampo(rsOs.Fields("uc_nova_ligacao"), "")

                txtDescrSolicitacao.Text = rsOs.Fields("id_class_comercial").Value & " - " & rsOs.Fields("descricao_solicitacao").Value & ""
                txtMediacao.Text = rsOs.Fields("mediacao").Value.ToString

                txtDataAgendamento.Text = GetValorCampoTabela("data_hora", "os_agenda", "protocolo=" & os_id & " and sub_protocolo=" & os_id_sub, "", True)

                ' Each date below follows the same pattern: null gives an empty box and a value is
                ' shown as day/month/year with 24-hour time, for example "07/03/2021 14:05:09".
                ' The btVer*_Click handlers test these boxes for non-empty text before they open
                ' their detail windows.
                If IsDBNull(rsOs.Fields("data").Value) Then
                    txtDataSolicitacao.Text = ""
                Else
                    txtDataSolicitacao.Text = Format(rsOs.Fields("data").Value, "dd/MM/yyyy HH:mm:ss")
                End If

                If IsDBNull(rsOs.Fields("data_agendamento").Value) Then
                    txtDataAgendamento.Text = ""
                Else
                    txtDataAgendamento.Text = Format(rsOs.Fields("data_agendamento").Value, "dd/MM/yyyy HH:mm:ss")
                End If

                If IsDBNull(rsOs.Fields("data_atend_alocacao").Value) Then
                    txtDataAlocacao.Text = ""
                Else
                    txtDataAlocacao.Text = Format(rsOs.Fields("data_atend_alocacao").Value, "dd/MM/yyyy HH:mm:ss")
                End If

                If IsDBNull(rsOs.Fields("data_atend_chegada").Value) Then
                    txtDataChegada.Text = ""
                Else
                    txtDataChegada.Text = Format(rsOs.Fields("data_atend_chegada").Value, "dd/MM/yyyy HH:mm:ss")
                End If

                If IsDBNull(rsOs.Fields("data_atend_localizacao").Value) Then
                    txtLocalizacao.Text = ""
                Else
                    txtLocalizacao.Text = Format(rsOs.Fields("data_atend_localizacao").Value, "dd/MM/yyyy HH:mm:ss")
                End If

                If IsDBNull(rsOs.Fields("data_atend_desalocacao").Value) Then
                    txtDesalocacao.Text = ""
                Else
                    txtDesalocacao.Text = Format(rsOs.Fields("data_atend_desalocacao").Value, "dd/MM/yyyy HH:mm:ss")
                End If

                If IsDBNull(rsOs.Fields("data_atend_fim_previsto").Value) Then
                    txtPrevisao.Text = ""
                Else
                    txtPrevisao.Text = Format(rsOs.Fields("data_atend_fim_previsto").Value, "dd/MM/yyyy HH:mm:ss")
                End If

                If IsDBNull(rsOs.Fields("data_conclusao").Value) Then
                    txtConclusao.Text = ""
                Else
                    txtConclusao.Text = Format(rsOs.Fields("data_conclusao").Value, "dd/MM/yyyy HH:mm:ss")
                End If

                If IsDBNull(rsOs.Fields("data_reprovacao").Value) Then
                    txtReprovacao.Text = ""
                Else
                    txtReprovacao.Text = Format(rsOs.Fields("data_reprovacao").Value, "dd/MM/yyyy HH:mm:ss")
                End If

                ' Save stays enabled and the justification stays editable only when the status is
                ' exactly "Concluída" and no justification has been saved yet. Nothing in this
                ' method enables them again, so their starting state comes from the designer.
                If txtJustificativa.Text <> "" Or rsOs.Fields("status").Value.ToString <> "Concluída" Then
                    btSalvar.Enabled = False
                    txtJustificativa.ReadOnly = True
                End If

                If IsDBNull(rsOs.Fields("data_cancelamento").Value) Then
                    txtCancelamento.Text = ""
                Else
                    txtCancelamento.Text = Format(rsOs.Fields("data_cancelamento").Value, "dd/MM/yyyy HH:mm:ss")
                End If

                ' OrElse stops the comparison with 0 when the value is DBNull. A null or zero
                ' consumer id marks the requester as a reclamante instead of a consumidor.
                If IsDBNull(rsOs.Fields("id_consumidor").Value) OrElse rsOs.Fields("id_consumidor").Value = 0 Then
                    rbConsumidor.Checked = False
                    rbReclamante.Checked = True
                Else
                    rbConsumidor.Checked = True
                    rbReclamante.Checked = False
                End If
                ' The code box shows id_consumidor or id_reclamante depending on which radio
                ' button was checked just above.
                If rbConsumidor.Checked Then
                    txtCodigoReclamante.Text = rsOs.Fields("id_consumidor").Value
                Else
                    txtCodigoReclamante.Text = rsOs.Fields("id_reclamante").Value
                End If

                txtNomeReclamante.Text = rsOs.Fields("nome").Value.ToString
                ' The sub-status is appended after " \ " only when it is not null, so status A
                ' with sub-status B shows "A \ B" and status A alone shows "A".
                txtStatus.Text = rsOs.Fields("status").Value.ToString & IIf(Not IsDBNull(rsOs.Fields("status_sub").Value), " \ " & rsOs.Fields("status_sub").Value, "")

                'Veririca o campo  "imprimir" nas tabelas de classificacao comercial
                Dim rsClassComercial As New Recordset
                ' Per-class print flags. Each flag sets both Enabled and Visible of its button. If
                ' the class has no row, the buttons keep their designer state.
                sSQL = "SELECT imprimir_reclamacao, imprimir_servico, imprimir_croqui "
                sSQL &= "FROM classificacao_comercial "
                sSQL &= "WHERE id = '" & rsOs.Fields("id_class_comercial").Value.ToString & "' "
                If classMySQL.Consultar(sSQL, rsClassComercial, True, True) Then
                    If rsClassComercial.RecordCount > 0 Then
                        btImpReclamacao.Enabled = rsClassComercial.Fields("imprimir_reclamacao").Value
                        btImpReclamacao.Visible = rsClassComercial.Fields("imprimir_reclamacao").Value
                        btImpSolicitacao.Enabled = rsClassComercial.Fields("imprimir_servico").Value
                        btImpSolicitacao.Visible = rsClassComercial.Fields("imprimir_servico").Value
                        btImpCroqui.Enabled = rsClassComercial.Fields("imprimir_croqui").Value
                        btImpCroqui.Visible = rsClassComercial.Fields("imprimir_croqui").Value
                    End If
                    rsClassComercial.Close()
                End If

                ' The perturbation-analysis and electrical-damage report buttons appear only for
                ' class "20.08". Transfer appears only for "30.12.01". These are exact string
                ' matches on the class id.
                btImpAnalisePerturbacaoPeriodo.Enabled = (rsOs.Fields("id_class_comercial").Value.ToString = "20.08")
                btImpAnalisePerturbacaoPeriodo.Visible = (rsOs.Fields("id_class_comercial").Value.ToString = "20.08")
                btImpLaudoDanoEletrico.Enabled = (rsOs.Fields("id_class_comercial").Value.ToString = "20.08")
                btImpLaudoDanoEletrico.Visible = (rsOs.Fields("id_class_comercial").Value.ToString = "20.08")
                btImpTransferencia.Enabled = (rsOs.Fields("id_class_comercial").Value.ToString = "30.12.01")
                btImpTransferencia.Visible = (rsOs.Fields("id_class_comercial").Value.ToString = "30.12.01")

                ' Enables the reprove-pruning button only when the class equals the form field
                ' istr_Codigo_Poda. It is never hidden here, so it keeps its designer state for
                ' other classes.
                If codClassComercial = istr_Codigo_Poda Then
                    btFormulaReprovaPoda.Enabled = True
                    btFormulaReprovaPoda.Visible = True
                End If


                ' The new-connection contract is offered for two classes and explicitly hidden for
                ' every other class.
                If codClassComercial = "30.12.01" Or codClassComercial = "30.01" Then
                    btImpContratoNovaLigacao.Enabled = True
                    btImpContratoNovaLigacao.Visible = True
                Else
                    btImpContratoNovaLigacao.Enabled = False
                    btImpContratoNovaLigacao.Visible = False
                End If

                btImpVistoria.Enabled = (rsOs.Fields("id_class_comercial").Value.ToString = "30.01.01")
                btImpVistoria.Visible = (rsOs.Fields("id_class_comercial").Value.ToString = "30.01.01")

                btImpCargaInstalada.Enabled = blnCargaInstalada
                btImpCargaInstalada.Visible = blnCargaInstalada

                ' Runs after the flag from classificacao_comercial was applied, so for these three
                ' classes the sketch button is shown even when imprimir_croqui is off.
                If codClassComercial = "30.01" Or codClassComercial = "30.12.08" Or codClassComercial = "30.08" Then

                    btImpCroqui.Enabled = True
                    btImpCroqui.Visible = True
                End If

                ' For the installment class, the installment date box reuses the order's own
                ' "data" field in the same date format. For other classes both installment buttons
                ' are hidden.
                If codClassComercial = "30.12.09" Then
                    btImpParcelamento.Visible = True
                    btImpParcelamentoDet.Visible = True
                    If IsDBNull(rsOs.Fields("data").Value) Then
                        txtDataParcelamento.Text = ""
                    Else
                        txtDataParcelamento.Text = Format(rsOs.Fields("data").Value, "dd/MM/yyyy HH:mm:ss")
                    End If
                Else
                    btImpParcelamento.Visible = False
                    btImpParcelamentoDet.Visible = False
                End If


                ' The follow-up report button is tied to class "30.10" by exact match.
                btImpAcompanhamento.Enabled = (rsOs.Fields("id_class_comercial").Value.ToString = "30.10")
                btImpAcompanhamento.Visible = (rsOs.Fields("id_class_comercial").Value.ToString = "30.10")

                'Historico da OS
                sSQL = "SELECT `data`, `historico` "
                sSQL &= "FROM `os_historico` "
                ' Loads history rows for this order and sub-order, newest first.
                sSQL &= "WHERE `id_atendimento` = " & os_id & " AND id_sub=" & os_id_sub & " "
                sSQL &= "ORDER BY `data` DESC "
                If classMySQL.Consultar(sSQL, rsx, True, True) Then
                    Do Until rsx.EOF
                        ' Each row becomes one list item: the date in the first column, then the
                        ' time and the text as sub-items added to the item just appended, which is
                        ' always the last index.
                        lvHistorico.Items.Add(Format(rsx.Fields("data").Value, "dd/MM/yyyy"))
                        lvHistorico.Items(lvHistorico.Items.Count - 1).SubItems.Add(Format(rsx.Fields("data").Value, "HH:mm:ss"))
                        lvHistorico.Items(lvHistorico.Items.Count - 1).SubItems.Add(rsx.Fields("historico").Value.ToString)
                        rsx.MoveNext()
                    Loop
                    rsx.Close()
                End If
            End If
            rsOs.Close()
        End If

    End Sub
#End Region

#Region " Visualização de Históricos "
    'Informações de Cancelamento
    Private Sub btVerCancelamento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btVerCancelamento.Click
        ' Opens a detail window only when LocalizarSolicitacao filled a cancellation date. The
        ' query is keyed by the protocol and sub-protocol shown on the form. The user name is
        ' looked up from the users table by id_usuario.
        If txtCancelamento.Text.Length > 0 Then
            Dim frmInfos As New frmResultado("Informações do Cancelamento", New String() {"Cancelamento"}, New String() {"SELECT data_hora AS `Data`," &
                "motivo AS `Motivo`,solicitante AS `Solicitante`, (SELECT nome FROM selteza.usuarios WHERE selteza.usuarios.id=id_usuario) AS `Usuário`" &
                "FROM os_cancelamento WHERE protocolo=" & txtProtocolo.Text & " AND sub_protocolo=" & txtSubProtocolo.Text},
                800, 600, FormWindowState.Normal)
            frmInfos.Show(Me)
        End If
    End Sub
    'Informações de Reprovações
    Private Sub btVerReprovação_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btVerReprovação.Click
        ' Same pattern as the cancellation viewer, reading os_reprovacao. It has no requester
        ' column.
        If txtReprovacao.Text.Length > 0 Then
            Dim frmInfos As New frmResultado("Informações de Reprovação", New String() {"Reprovação"}, New String() {"SELECT data_hora AS `Data`," &
                "motivo AS `Motivo`, (SELECT nome FROM selteza.usuarios WHERE selteza.usuarios.id=id_usuario) AS `Usuário`" &
                "FROM os_reprovacao WHERE protocolo=" & txtProtocolo.Text & " AND sub_protocolo=" & txtSubProtocolo.Text},
                800, 600, FormWindowState.Normal)
            frmInfos.Show(Me)
        End If
    End Sub
    'Informações de Agendamento
    Private Sub btVerAgendamento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btVerAgendamento.Click
        ' Each query joins its detail table to os_agenda through id_os_agenda and filters by the
        ' order's protocol and sub-protocol.
        If txtDataAgendamento.Text.Length > 0 Then
            Dim strSQLAgenda As String, strSQLEquipe As String, strSQLNotas As String, strSQLVeiculos As String

            strSQLAgenda = "select data_hora as `Data`,tempo as `Tempo Previsto (H)` from os_agenda where protocolo=" & txtProtocolo.Text & _
                " and sub_protocolo=" & txtSubProtocolo.Text
            strSQLEquipe = "select id_colaborador as `Cód Colab.`,nome_colaborador as `Nome` from os_agenda_equipe,os_agenda where " & _
                "os_agenda.id=os_agenda_equipe.id_os_agenda and protocolo=" & txtProtocolo.Text & " and sub_protocolo=" & txtSubProtocolo.Text
            strSQLNotas = "select os_agenda_notas.data_hora as `Data`,descricao as `Descrição` from os_agenda_notas,os_agenda where " & _
                "os_agenda.id=os_agenda_notas.id_os_agenda and protocolo=" & txtProtocolo.Text & " and sub_protocolo=" & txtSubProtocolo.Text
            strSQLVeiculos = "select indicativo as `Indicativo`,placa as `Placa`,descricao as `Descrição` from os_agenda_veiculo,os_agenda where " & _
                "os_agenda.id=os_agenda_veiculo.id_os_agenda and protocolo=" & txtProtocolo.Text & " and sub_protocolo=" & txtSubProtocolo.Text

            ' The query array is written in the same order as the tab titles (Agenda, Equipe,
            ' Veículos, Notas), not in the order the strings were declared. Swapping entries would
            ' put a result under the wrong title.
            Dim frmInfos As New frmResultado("Informações de Agendamento", New String() {"Agenda", "Equipe", "Veículos", "Notas"}, _
                                            New String() {strSQLAgenda, strSQLEquipe, strSQLVeiculos, strSQLNotas}, 800, 600, FormWindowState.Normal)
            frmInfos.Show(Me)

        End If
    End Sub
    'Informações de Alocação, Chegada
    Private Sub btVerAlocacao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btVerAlocacao.Click
        If txtDataAlocacao.Text.Length > 0 Then
            Dim strSQLAlocacao As String, strSQLAlocEquipe As String
            ' Lists vehicle movements linked to this order through movto_veiculo_os in the
            ' database named by strBD_Veiculos. Movements that have a cancellation date are left
            ' out.
            strSQLAlocacao = "SELECT id AS `Cód Movto`,descricao AS `Descrição`,id_veiculo AS `Cód Veículo`,indicativo AS `Indicativo`, " & _
                "placa AS `Placa`,descricao_veiculo AS `Descrição Veículo`,ordem AS `Ordem`, subordem AS `Subordem`, " & _
                "descricao_ordem AS `Descrição Ordem`,hora_saida AS `Data/Hora Saída`, " & _
                "hora_chegada AS `Data/Hora Chegada`, (SELECT selteza.usuarios.nome FROM selteza.usuarios WHERE selteza.usuarios.id=id_usuario) AS `Usuário`" & _
                "FROM " & strBD_Veiculos & ".movto_veiculo " & _
                "WHERE ISNULL(data_cancelamento) AND id IN (SELECT id_movto_veiculo from " & strBD_Veiculos & ".movto_veiculo_os WHERE " & _
                "protocolo=" & txtProtocolo.Text & " and sub_protocolo=" & txtSubProtocolo.Text & ")"
            ' Team members of every movement linked to the order are listed, keyed by
            ' id_movto_veiculo. This query has no cancellation condition.
            strSQLAlocEquipe = "select id_movto_veiculo as `Cód Movto`,id_colaborador as `Cód. Colab.`,nome_colaborador as `Nome` " & _
                "from " & strBD_Veiculos & ".movto_veiculo_det where id_movto_veiculo in (SELECT os.id_movto_veiculo from " & _
                strBD_Veiculos & ".movto_veiculo_os as os WHERE protocolo=" & txtProtocolo.Text & " and sub_protocolo=" & txtSubProtocolo.Text & ")"

            Dim frmInfos As New frmResultado("Informações de Veículos", New String() {"Movimento de Veículos", "Equipe"}, _
                                            New String() {strSQLAlocacao, strSQLAlocEquipe}, 800, 600, FormWindowState.Normal)
            frmInfos.Show(Me)
        End If
    End Sub
    'Informações de Conclusão
    Private Sub btVerConclusao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btVerConclusao.Click
        ' Opens whenever a status is shown, unlike the other viewers, which depend on a date box.
        ' procedente = 1 is rendered as "Sim" and any other value as "Não".
        If txtStatus.Text.Length > 0 Then
            Dim strSQLConclusao As String
            strSQLConclusao = "SELECT data AS `Data`,historico AS `Histórico`, IF(procedente=1,'Sim','Não') as `Procedente`,(SELECT nome FROM selteza.usuarios WHERE selteza.usuarios.id=id_usuario) AS `Usuário`" & _
                "FROM os_conclusao WHERE id=" & txtProtocolo.Text & " AND id_sub=" & txtSubProtocolo.Text
            Dim frmInfos As New frmResultado("Informações de Conclusão", New String() {"Conclusão"}, New String() {strSQLConclusao}, 800, 600, FormWindowState.Normal)
            frmInfos.Show(Me)
        End If
    End Sub
#End Region

#Region " Impressões "
    'Imprimir Reclamação
    Private Sub mnuReclamacaoTensaoFornec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuReclamacaoTensaoFornec.Click
        ' The waiting window is owned by this form and shown without blocking. The Finally block
        ' closes it even if printing throws.
        Dim fAguarde As New frmAguarde
        fAguarde.Show(Me)

        Try
            modImpressao.ImprimirReclamacao(Me, os_id, os_id_sub, False)
        Finally
            fAguarde.Close()
        End Try
    End Sub
    'Imprimir Reclamação
    Private Sub mnuReclamacaoDanoEletrico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuReclamacaoDanoEletrico.Click
        ' Makes the same ImprimirReclamacao call with the same arguments as the supply-voltage
        ' menu item. Here the waiting window is closed only when printing returns normally.
        Dim fAguarde As New frmAguarde
        fAguarde.Show(Me)

        modImpressao.ImprimirReclamacao(Me, os_id, os_id_sub, False)
        fAguarde.Close()
    End Sub
#End Region

End Class
