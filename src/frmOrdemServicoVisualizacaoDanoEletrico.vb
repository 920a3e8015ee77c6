' Shows one electrical-damage service order, picked by the protocol and sub-protocol given to the
' constructor, and offers its reports. On load it reads three deadline settings in days, then
' LocalizarSolicitacao fills the header and history from the order row. It then runs four lookups,
' which read the protocol text boxes it has just filled and compute deadlines from the stored
' dates. Buttons open result grids over the same keys, and menu items print reports behind a wait
' form. btSalvar writes only the justification. An attached analysis document is written to the
' application folder and opened, and that file is deleted when the form is disposed.
Imports Modulos
Imports Relatorio.UI
Imports Apoio.UI
Imports ADODB
Imports System.IO

Public Class frmOrdemServicoVisualizacaoDanoEletrico

    ''' <summary>
    ''' Order key, set only in the constructor; with os_id_sub it selects the single row of `os`
    ''' that this screen shows.
    ''' </summary>
    Private os_id As Long
    Private os_id_sub As Integer
    ''' <summary>
    ''' Unit id taken from the order row; the print menus use it, and so does the protocol print,
    ''' which looks up the address, district and city.
    ''' </summary>
    Private id_uc As Integer
    ''' <summary>
    ''' Taken from the order row; several print calls pass "uc_nova_ligacao" when it is True and
    ''' "uc" otherwise.
    ''' </summary>
    Private uc_nova_ligacao As Boolean
    ''' <summary>
    ''' Starts at 0 and stays 0 if the order row is not found; the contact grid and the protocol
    ''' print look it up by this value.
    ''' </summary>
    Private id_consumidor As Integer = 0
    ''' <summary>
    ''' Number of days read in Load; LocalizarEncaminamentoAvaliacao adds it to the equipment
    ''' delivery date.
    ''' </summary>
    Private prazo_laudo_assistencia As Double
    ''' <summary>
    ''' Delivery date plus prazo_laudo_assistencia, shown as txtPrazoRespostaAssistencia.
    ''' </summary>
    Private dt_prazo_laudo_assistencia As Date
    ''' <summary>
    ''' Number of days read in Load; LocalizarLaudo adds it to the date the assistance report
    ''' arrived.
    ''' </summary>
    Private prazo_laudo_comunicacao As Double
    Private dt_prazo_laudo_comunicacao As Date
    ''' <summary>
    ''' Number of days read in Load; LocalizarLaudo also counts it from the report date, not from
    ''' the communication deadline.
    ''' </summary>
    Private prazo_conclusao As Double
    Private dt_prazo_conclusao As Date
    ''' <summary>
    ''' Path of the last document written by AbrirArquivoEletronico; processoTerminou deletes
    ''' whatever path this holds when the form is disposed.
    ''' </summary>
    Private pArquivoTemp As String = ""

    '*****************************************************************************************
    'PREENCHIMENTO DAS INFORMAÇÕES PARA VISUALISAÇÃO =============================================================
    '*****************************************************************************************
    Public Sub New(ByVal pId As Long, ByVal pIdSub As Integer)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Only stores the keys; nothing is queried until the Load event.
        os_id = pId
        os_id_sub = pIdSub

    End Sub

    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub frmOrdemServicoVisualizacao_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The form must be shown with an owner, because Owner is used here with no check.
        Me.Owner.BringToFront()
        ' Disposing raises Disposed, which runs processoTerminou and removes the temporary
        ' document.
        Me.Dispose()
    End Sub

    Private Sub frmOrdemServicoVisualizacao_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Stops the Escape key from also reaching the focused control before the form closes.
            e.SuppressKeyPress = True

            Me.Close()
        End If
    End Sub

    Private Sub frmOrdemServicoVisualizacao_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The settings come back as values that are converted to Double days. AddDays takes
        ' fractions, so 1.5 adds 36 hours, but the deadline boxes show only the date.
        prazo_laudo_assistencia = GetConfig("atendimento.20.08.Prazo.Laudo_da_Assistencia", Nothing, "", "")
        prazo_laudo_comunicacao = GetConfig("atendimento.20.08.Prazo.Laudo_de_Comunicacao", Nothing, "", "")
        prazo_conclusao = GetConfig("atendimento.20.08.Prazo.Laudo_ate_Conclusao", Nothing, "", "")
        ' Must come after the three reads, because the lookups that LocalizarSolicitacao calls add
        ' these day counts to dates.
        LocalizarSolicitacao()
    End Sub
    Private Sub LocalizarMovtoVeiculo()
        Dim strSql As String = ""

    End Sub
    '-------------------------------------
    Private Sub LocalizarEquipamento()
        Dim lsql As String
        Dim rst As Recordset
        Dim itm As ListViewItem


        ' Filters on the protocol text boxes, so this only works after LocalizarSolicitacao has
        ' filled them.
        lsql = "select id_equipamento, " &
                    "descricao_equipamento, " &
                    "descricao, " &
                    "marca, " &
                    "modelo, " &
                    "tipo_procedencia, " &
                    "valor_conserto " &
               "from reclamacao_equipamento " &
               "where protocolo=" & txtProtocolo.Text &
                 " and sub_protocolo=" & txtSubProtocolo.Text

        rst = New ADODB.Recordset
        itm = New ListViewItem
        ' Cleared so that a repeated call does not append the same equipment twice.
        lvEquipamento.Items.Clear()

        If classMySQL.Consultar(lsql, rst, True, True) Then
            If rst.RecordCount > 0 Then
                Do While Not rst.EOF

                    ' Image index 0 marks IMPROCEDENTE or a null status; any other status gets
                    ' index 1. The id is padded to five digits, so 42 becomes "00042".
                    If Not IsDBNull(rst.Fields("tipo_procedencia").Value) Then
                        If rst.Fields("tipo_procedencia").Value = "IMPROCEDENTE" Then
                            itm = lvEquipamento.Items.Add(Format(rst.Fields("id_equipamento").Value, "00000"), 0)
                        Else
                            itm = lvEquipamento.Items.Add(Format(rst.Fields("id_equipamento").Value, "00000"), 1)
                        End If
                    Else
                        itm = lvEquipamento.Items.Add(Format(rst.Fields("id_equipamento").Value, "00000"), 0)
                    End If


                    ' Appending "" turns a DBNull value into empty text, so missing columns show
                    ' as blank cells.
                    itm.SubItems.Add(rst.Fields("descricao_equipamento").Value & "")
                    itm.SubItems.Add(rst.Fields("descricao").Value & "")
                    itm.SubItems.Add(rst.Fields("marca").Value & "")
                    itm.SubItems.Add(rst.Fields("modelo").Value & "")
                    ' The "Standard" format shows two decimals with grouping in the current
                    ' culture. For example, 1234.5 shows as 1,234.50 in an en-US culture.
                    itm.SubItems.Add(Format(rst.Fields("valor_conserto").Value, "Standard"))
                    ' Keeps only the first letter of the status, so a cell shows "P", "I", or
                    ' nothing when the value is null.
                    itm.SubItems.Add(Mid(rst.Fields("tipo_procedencia").Value & "", 1, 1))

                    rst.MoveNext()
                Loop
            End If
        End If

    End Sub
    '----------------------------------------------------
    Private Sub LocalizarSolicitacao()

        Dim strSql As String = ""

        Dim rst As Recordset
        Dim rst_HistoricoOS As Recordset

        rst = New Recordset
        rst_HistoricoOS = New Recordset

        ' The subquery adds the commercial classification text. The left join keeps the order even
        ' with no conclusion row, and then justificativa and hist_conclusao are DBNull and their
        ' ToString gives "".
        strSql = "SELECT os.*,(select descricao from classificacao_comercial where id=os.id_class_comercial) as descricao_solicitacao, oc.justificativa, oc.historico as hist_conclusao "
        strSql = strSql + "FROM `os` LEFT OUTER JOIN `os_conclusao` oc ON (os.id = oc.id AND os.id_sub = oc.id_sub) "
        strSql = strSql + "WHERE os.id = " & os_id & " "
        strSql = strSql + "AND os.id_sub = " & os_id_sub & " "

        If classMySQL.Consultar(strSql, rst, True, True) Then
            ' If no row matches, every field stays empty and none of the four lookups below run.
            If rst.RecordCount > 0 Then

                ' These two boxes become the keys for every later query on this screen, including
                ' the history, the lookups, the grids and btSalvar.
                txtProtocolo.Text = os_id
                txtSubProtocolo.Text = os_id_sub

                If Not IsDBNull(rst.Fields("id_motivo").Value) Then
                    ' Padded to five digits, so motive 7 with its description shows as "00007 - "
                    ' followed by that description.
                    txtMotivo.Text = Format(rst.Fields("id_motivo").Value, "00000") & " - " & rst.Fields("descricao_motivo").Value.ToString
                End If

                txtHistorico.Text = rst.Fields("historico").Value.ToString
                txtPrazo.Text = rst.Fields("prazo").Value & ""
                txtSolicitante.Text = rst.Fields("solicitante").Value.ToString
                ' Unlike the text fields, these three values are assigned with no DBNull check, so
                ' the order row must carry a value in each.
                id_uc = rst.Fields("id_uc").Value
                id_consumidor = rst.Fields("id_consumidor").Value
                uc_nova_ligacao = rst.Fields("uc_nova_ligacao").Value

                txtDescrSolicitacao.Text = rst.Fields("id_class_comercial").Value & " - " & rst.Fields("descricao_solicitacao").Value & ""
                txtHistoricoConclusao.Text = rst.Fields("hist_conclusao").Value.ToString

                '*********************************************************************************************************
                txtMediacao.Text = rst.Fields("mediacao").Value.ToString

                '---Preenchendo Justificativa
                txtJustificativa.Text = rst.Fields("justificativa").Value.ToString
                ' Editing is allowed only when no justification is stored yet and the status is
                ' exactly "Concluída". Otherwise saving is switched off and the box is locked.
                If txtJustificativa.Text <> "" Or rst.Fields("status").Value.ToString <> "Concluída" Then
                    btSalvar.Enabled = False
                    txtJustificativa.ReadOnly = True
                End If
                '*********************************************************************************************************

                If IsDBNull(rst.Fields("data").Value) Then
                    txtDataSolicitacao.Text = ""
                Else
                    ' Each date shows as day/month/year with a 24-hour time. A null date leaves
                    ' its box empty, which later guards such as mnuConclusaoOs test.
                    txtDataSolicitacao.Text = Format(rst.Fields("data").Value, "dd/MM/yyyy HH:mm:ss")
                End If

                If IsDBNull(rst.Fields("data_ocorrencia").Value) Then
                    txtDataOcorrenciaEstimada.Text = ""
                Else
                    txtDataOcorrenciaEstimada.Text = Format(rst.Fields("data_ocorrencia").Value, "dd/MM/yyyy HH:mm:ss")

                End If


                'O campo Conclusão tem associado a ele a data que foi  informada
                If IsDBNull(rst.Fields("data_conclusao").Value) Then
                    txtConclusao.Text = ""
                Else
                    txtConclusao.Text = Format(rst.Fields("data_conclusao").Value, "dd/MM/yyyy HH:mm:ss")
                End If

                'O campo Cancelamento tem associado a ele a data que foi  informada na tela de conclusão
                If IsDBNull(rst.Fields("data_cancelamento").Value) Then
                    txtDataCancelamento.Text = ""
                Else
                    txtDataCancelamento.Text = Format(rst.Fields("data_cancelamento").Value, "dd/MM/yyyy HH:mm:ss")
                End If

                txtCodigoReclamante.Text = rst.Fields("id_consumidor").Value

                txtNomeReclamante.Text = rst.Fields("nome").Value.ToString

                ' IIf evaluates both branches, which causes no error here because & treats DBNull
                ' as empty text. The " \ " separator appears only when status_sub has a value,
                ' giving "A \ B".
                txtStatus.Text = rst.Fields("status").Value.ToString & IIf(Not IsDBNull(rst.Fields("status_sub").Value), " \ " & rst.Fields("status_sub").Value, "")


                ' History entries for this order and sub-order, newest first, with the user's name
                ' taken from the users table through a subquery.
                strSql = "SELECT `data`, `historico`,(select nome from nss.usuarios where nss.usuarios.id=id_usuario) as `nome_usuario` "
                strSql = strSql + "FROM `os_historico` "
                strSql = strSql + "WHERE `id_atendimento` = " & os_id & " and id_sub=" & txtSubProtocolo.Text
                strSql = strSql + " ORDER BY `data` DESC "


                ' There is no RecordCount check; with no rows the EOF loop never runs and the list
                ' stays empty.
                If classMySQL.Consultar(strSql, rst_HistoricoOS, True, True) Then
                    Do While rst_HistoricoOS.EOF = False
                        ' Each row adds an item and then fills its subitems through the last
                        ' index, so the columns read date, user and text.
                        lvHistorico.Items.Add(Format(rst_HistoricoOS.Fields("data").Value, "dd/MM/yyyy HH:mm:ss"))
                        lvHistorico.Items(lvHistorico.Items.Count - 1).SubItems.Add(rst_HistoricoOS.Fields("nome_usuario").Value.ToString)
                        lvHistorico.Items(lvHistorico.Items.Count - 1).SubItems.Add(rst_HistoricoOS.Fields("historico").Value.ToString)

                        rst_HistoricoOS.MoveNext()
                    Loop
                End If

                'localiza os equipamentos
                LocalizarEquipamento()
                ' All three calls, like LocalizarEquipamento above, read txtProtocolo and
                ' txtSubProtocolo, which were filled at the top of this block.
                LocalizarAnalisePerturbacao()
                LocalizarEncaminamentoAvaliacao()
                LocalizarLaudo()

            End If
        End If

    End Sub
    '----------------------------------------------------------------
    Private Sub LocalizarLaudo()

        Dim rst As Recordset
        Dim SQLcmd As String
        ' Only laudo rows whose data column is not null count, and only the first returned row is
        ' used.
        SQLcmd = "select data_laudo_assistencia" _
          & " from laudo_dano_eletrico" _
          & " where protocolo=" & txtProtocolo.Text _
          & " and sub_protocolo=" & txtSubProtocolo.Text _
          & " and not isnull(data)"

        rst = New Recordset

        If classMySQL.Consultar(SQLcmd, rst, True, True) Then
            If rst.RecordCount > 0 Then
                txtLaudoAvaliacao.Text = Format(rst.Fields("data_laudo_assistencia").Value, "dd/MM/yyyy HH:mm:ss")
                ' Both deadlines count from the assistance report date. For example, a report on
                ' day D with prazo_laudo_comunicacao 5 gives a communication deadline of D+5.
                dt_prazo_laudo_comunicacao = rst.Fields("data_laudo_assistencia").Value
                dt_prazo_laudo_comunicacao = dt_prazo_laudo_comunicacao.AddDays(prazo_laudo_comunicacao)
                txtPrazoLaudoComunicacao.Text = Format(dt_prazo_laudo_comunicacao, "dd/MM/yyyy")
                ' The colour changes only when the deadline is not later than the value from
                ' GetDataHoraMySQL; otherwise it keeps the designer colour.
                If dt_prazo_laudo_comunicacao <= GetDataHoraMySQL() Then
                    txtPrazoLaudoComunicacao.ForeColor = Color.Green
                End If
                ' Counted from the same report date, so with prazo_conclusao 30 the conclusion
                ' deadline is D+30, whatever the communication deadline is.
                dt_prazo_conclusao = rst.Fields("data_laudo_assistencia").Value
                dt_prazo_conclusao = dt_prazo_conclusao.AddDays(prazo_conclusao)
                txtPrazoConclusao.Text = Format(dt_prazo_conclusao, "dd/MM/yyyy")
            End If
        End If

    End Sub
    '----------------------------------------------------------------
    Private Sub LocalizarAnalisePerturbacao()
        Dim rst As Recordset
        Dim SQLcmd As String
        ' Any procedente value other than 1 is shown as IMPROCEDENTE, including NULL, because a
        ' NULL condition in MySQL IF takes the else branch.
        SQLcmd = "select id,data,if(procedente=1,'PROCEDENTE','IMPROCEDENTE') as status" _
          & " from analise_perturbacao" _
          & " where protocolo=" & txtProtocolo.Text _
          & " and sub_protocolo=" & txtSubProtocolo.Text

        rst = New Recordset

        If classMySQL.Consultar(SQLcmd, rst, True, True) Then
            If rst.RecordCount > 0 Then
                ' Only the first analysis row is used. Setting this text fires
                ' txtCodigoAnalise_TextChanged, which enables btnPdf.
                txtCodigoAnalise.Text = rst.Fields("id").Value
                txtDataAnalise.Text = Format(rst.Fields("data").Value, "dd/MM/yyyy HH:mm:ss")
                txtStatusAnalise.Text = rst.Fields("status").Value
            End If
        End If
    End Sub

    Private Sub mnuImpLigacaoNova_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Each print handler shows the wait form owned by this screen, runs the report call on the
        ' UI thread and closes the wait form when the call returns.
        Dim frmA As New frmAguarde
        frmA.Show(Me)

        ' The last argument names the unit table, chosen by uc_nova_ligacao as read from the
        ' order.
        ImprimeOS(os_id, id_uc, "SOLICITAÇÃO DE LIGAÇÃO DEFINITIVA DE ENERGIA ELÉTRICA", "30.01 LIGAÇÃO NOVA", Me, True, os_id_sub, IIf(uc_nova_ligacao, "uc_nova_ligacao", "uc"))

        frmA.Close()
    End Sub

    Private Sub mnuAcompTrocaMed_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim frmA As New frmAguarde
        frmA.Show(Me)

        ImprimirRegistroDeAcompanhamentoDeServicoDeTrocaDeMedidor(Me, id_uc, os_id, os_id_sub)

        frmA.Close()
    End Sub

    Private Sub mnuVistoria_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim frmA As New frmAguarde
        frmA.Show(Me)

        ImprimeOS(os_id, id_uc, "VISTORIA PARA TROCA LOCAL DO PADRÃO", "30.01.01 VISTORIA", Me, True, os_id_sub, IIf(uc_nova_ligacao, "uc_nova_ligacao", "uc"))

        frmA.Close()
    End Sub

    Private Sub mnuDesligamentoPedido_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim frmA As New frmAguarde
        frmA.Show(Me)

        ' Passes the complaint history text as the report title, and always uses the "uc" table.
        ImprimeOS(os_id, id_uc, txtHistorico.Text, "30.02 DESLIGAMENTO À PEDIDO SOLICITADO", Me, True, os_id_sub, "uc")

        frmA.Close()
    End Sub

    Private Sub mnuAnalisePerturbacaoPeriodo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAnalisePerturbacaoPeriodo.Click
        Dim frmA As New frmAguarde
        frmA.Show(Me)

        ' Passes the protocol values as displayed text rather than the numeric fields.
        ImprimeAnalisePerturbacao(Me, txtProtocolo.Text, txtSubProtocolo.Text, "ANALISE_PERTURBACAO")

        frmA.Close()
    End Sub

    Private Sub mnuReclamacaoTensaoFornec_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim frmA As New frmAguarde
        frmA.Show(Me)

        ImprimirReclamacao(Me, os_id, os_id_sub, False)

        frmA.Close()
    End Sub
    Private Sub mnuReclamacaoDanoEletrico_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim frmA As New frmAguarde
        frmA.Show(Me)

        ImprimirReclamacao(Me, os_id, os_id_sub, False)

        frmA.Close()
    End Sub

    Private Sub mnuOrdemCroqui_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim frmA As New frmAguarde
        frmA.Show(Me)

        ImprimeCroquiOS(os_id, os_id_sub, id_uc, Me, False, "uc")

        frmA.Close()
    End Sub

    Private Sub mnuCroquiVerifiLeit_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim frmA As New frmAguarde
        frmA.Show(Me)

        ImprimeCroquiOS(os_id, os_id_sub, id_uc, Me, False, "uc")

        frmA.Close()
    End Sub

    Private Sub mnuCroquiAfericaoMed_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim frmA As New frmAguarde
        frmA.Show(Me)

        ImprimeCroquiOS(os_id, os_id_sub, id_uc, Me, False, "uc")

        frmA.Close()
    End Sub

    Private Sub mnuCroquiTrocaMed_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim frmA As New frmAguarde
        frmA.Show(Me)

        ImprimeCroquiOS(os_id, os_id_sub, id_uc, Me, False, "uc")

        frmA.Close()
    End Sub

    Private Sub mnuVistoriaUnidadeConsumidora_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim frmA As New frmAguarde
        frmA.Show(Me)

        ImprimeReprovacaoVistoriaNovaLigacao(os_id, id_uc, "", "Formulário de Vistoria de Unidade Consumidora", Me, False, os_id_sub, IIf(uc_nova_ligacao, "uc_nova_ligacao", "uc"))

        frmA.Close()
    End Sub

    Private Sub btVerConclusao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btVerConclusao.Click
        ' The status box is filled only when the order row was found, so an empty status means
        ' there is nothing to show.
        If txtStatus.Text.Length > 0 Then

            Dim lSQL As String
            lSQL = "SELECT data AS `Data`," _
                & "historico AS `Histórico`, " _
                & "IF(procedente=1,'Sim','Não') as `Procedente`," _
                & "(SELECT nome FROM nss.usuarios WHERE nss.usuarios.id=id_usuario) AS `Usuário`" _
                & "FROM os_conclusao WHERE id=" & txtProtocolo.Text _
                & " AND id_sub=" & txtSubProtocolo.Text
            ' Gets one tab caption and one query, paired by position, for an 800 by 600 window.
            Dim Frm = New frmResultado("Informações de Conclusão", New String() {"Conclusão"}, New String() {lSQL}, 800, 600, FormWindowState.Normal)
            Frm.Show(Me)
        End If
    End Sub
    Private Sub btVerAnalise_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btVerAnalise.Click
        ' The analysis date is filled only when LocalizarAnalisePerturbacao found a row.
        If txtDataAnalise.Text.Length > 0 Then

            Dim lSQL As String
            lSQL = "select data as `Data`,id as `Código`,numero_ocorrencia as `Número Ocorrência`,data_inicio as `Data Início`, data_fim as `Data Fim`,descricao_causa as `Descrição da Causa`,descricao_motivo as `Descrição do Motivo`,historico as `Histórico`, documento_externo as `Documento Externo Vinculado`,(SELECT nome FROM nss.usuarios WHERE nss.usuarios.id=id_usuario) AS `Usuário`" _
                & "FROM analise_perturbacao WHERE protocolo=" & txtProtocolo.Text _
                & " AND sub_protocolo=" & txtSubProtocolo.Text
            Dim Frm = New frmResultado("Informações de Análise de Perturbação", New String() {"Info."}, New String() {lSQL}, 800, 600, FormWindowState.Normal)
            Frm.Show(Me)
        End If
    End Sub
    Private Sub btImpAnalise_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If txtDataAnalise.Text.Length > 0 Then

        End If
    End Sub
    Private Sub btVerDoctoExterno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If txtDataAnalise.Text.Length > 0 Then

        End If
    End Sub
    '-----------------------------------------------------------
    Private Sub LocalizarEncaminamentoAvaliacao()
        Dim rst As Recordset
        Dim SQLcmd As String
        ' Only equipment already forwarded is read, and the dates shown come from the first such
        ' row.
        SQLcmd = "select data_entrega,data_encaminhamento" _
          & " from reclamacao_equipamento" _
          & " where protocolo=" & txtProtocolo.Text _
          & " and sub_protocolo=" & txtSubProtocolo.Text _
          & " and not isnull(data_encaminhamento)"

        rst = New Recordset

        If classMySQL.Consultar(SQLcmd, rst, True, True) Then
            If rst.RecordCount > 0 Then
                If Not IsDBNull(rst.Fields("data_encaminhamento").Value) Then
                    txtDataEncaminhamento.Text = Format(rst.Fields("data_encaminhamento").Value, "dd/MM/yyyy HH:mm:ss")
                End If

                If Not IsDBNull(rst.Fields("data_entrega").Value) Then
                    txtDataEntregaEquip.Text = Format(rst.Fields("data_entrega").Value, "dd/MM/yyyy HH:mm:ss")
                End If
                If Not IsDBNull(rst.Fields("data_entrega").Value) Then
                    ' With delivery on day D and prazo_laudo_assistencia 10, the reply deadline is
                    ' D+10. With no delivery date, the box stays empty.
                    dt_prazo_laudo_assistencia = rst.Fields("data_entrega").Value
                    dt_prazo_laudo_assistencia = dt_prazo_laudo_assistencia.AddDays(prazo_laudo_assistencia)
                    txtPrazoRespostaAssistencia.Text = Format(dt_prazo_laudo_assistencia, "dd/MM/yyyy")
                End If
            End If
        End If
    End Sub
    '-----------------------------------------------------------------------
    Private Sub btVeEncaminhamento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btVeEncaminhamento.Click
        ' The grid lists every equipment row of the order, including rows not yet forwarded, even
        ' though the guard needs a forwarding date.
        If txtDataEncaminhamento.Text.Length > 0 Then

            Dim lSQL As String
            lSQL = "select id as `Código`,id_fornecedor as `Cód Assist.`,descricao_fornecedor as `Nome do Fornecedor`,descricao as `Histórico`,id_equipamento as `Cód Equipamento`,descricao_equipamento as `Descrição Equipamento`,data_encaminhamento as `Dt Encaminhamento`,data_entrega as `Dt Entrega`,(SELECT nome FROM nss.usuarios WHERE nss.usuarios.id=id_usuario_encaminhamento) AS `Usuário`" _
                & "FROM reclamacao_equipamento WHERE protocolo=" & txtProtocolo.Text _
                & " AND sub_protocolo=" & txtSubProtocolo.Text
            Dim Frm = New frmResultado("Informações do Encaminhamento para Avaliação", New String() {"Info."}, New String() {lSQL}, 800, 600, FormWindowState.Normal)
            Frm.Show(Me)

        End If
    End Sub
    '-----------------------------------------------------------------------------
    Private Sub btVerConsumidor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btVerConsumidor.Click
        ' txtCodigoReclamante is filled from the same id_consumidor used in the query, so the
        ' guard means the order was loaded.
        If txtCodigoReclamante.Text.Length > 0 Then

            Dim lSQL As String
            lSQL = "SELECT telefone, fax, celular, email " _
                & "FROM consumidor WHERE id = " & id_consumidor & " "
            Dim Frm = New frmResultado("Informações do Consumidor", New String() {"Contato"}, New String() {lSQL}, 800, 600, FormWindowState.Normal)
            Frm.Show(Me)

        End If
    End Sub
    '---------------------------------------------------------------------------------------------------------------
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Reuses the forwarding handler, so its empty-date guard applies here as well.
        btVeEncaminhamento.PerformClick()
    End Sub
    '---------------------------------------------------------------------------------------------------------------
    Private Sub mnuEnvioEquipAvalia_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEnvioEquipAvalia.Click
        ' The forwarding report is refused until a forwarding date is shown.
        If txtDataEncaminhamento.Text = "" Then
            MsgBox("Os equipamentos ainda não foram encaminhados para avaliação!", vbExclamation)
            Exit Sub
        End If

        Dim Frm As New frmAguarde
        Frm.Show(Me)

        ImprimirEncaminhamentoAvaliacao(Me, os_id, os_id_sub)

        Frm.Close()
    End Sub

    Private Sub mnuLaudo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuLaudo.Click
        Dim ffrmA As New frmAguarde
        ffrmA.Show(Me)

        ImprimeConclusaoEncaminhamento(Me, os_id, os_id_sub, "LAUDO_DANO_ELETRICO")

        ffrmA.Close()
    End Sub
    Private Sub mnuConclusaoOs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuConclusaoOs.Click
        ' The conclusion date box is empty until the order has a data_conclusao, so this stops
        ' printing an unfinished complaint.
        If txtConclusao.Text = "" Then
            MsgBox("A reclamação ainda não foi concluída!", vbExclamation)
            Exit Sub
        End If

        Dim Frm = New frmAguarde
        Frm.Show(Me)

        ImprimirReclamacao(Me, os_id, os_id_sub, False)

        Frm.Close()

    End Sub

    Private Sub btSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSalvar.Click
        Dim lSQL As String
        Dim ret As Integer

        lSQL = ""

        lSQL = "UPDATE `os_conclusao` SET "

        ' The justification text goes through SetStringMySql before it is placed between single
        ' quotes. Only this column of os_conclusao is updated.
        lSQL = lSQL + "`justificativa`='" & SetStringMySql(txtJustificativa.Text, True) & "'"
        lSQL = lSQL + " WHERE `id` = " & txtProtocolo.Text & " "
        lSQL = lSQL + " AND `id_sub` = " & txtSubProtocolo.Text & " "

        ' Varável que receber o retorno da execução
        ' Exibe uma mensagem o status da operação
        If classMySQL.Executar(lSQL, True, True, ret) Then
            MsgBox("OS salva com sucesso!", vbInformation, strTituloMensagem)
        End If

        ' Runs whether or not the update succeeded, so the box stays locked on this form instance.
        btSalvar.Enabled = False
        txtJustificativa.ReadOnly = True

    End Sub

    Private Sub btVerLaudo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btVerLaudo.Click
        If txtLaudoAvaliacao.Text.Length > 0 Then

            Dim lSQL As String
            ' Shows every laudo row of the order, without the non-null data filter that
            ' LocalizarLaudo uses.
            lSQL = "select data_laudo_assistencia as `Data Recebto Laudo`,responsavel_assistencia as `Responsável Assistência` " _
                 & "FROM laudo_dano_eletrico WHERE protocolo=" & txtProtocolo.Text _
                & " AND sub_protocolo=" & txtSubProtocolo.Text
            Dim Frm = New frmResultado("Informações do Laudo da Assistência", New String() {"Info."}, New String() {lSQL}, 800, 600, FormWindowState.Normal)
            Frm.Show(Me)

        End If
    End Sub

    Private Sub btnPdf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPdf.Click

        ' The analysis id is the key under which the document was filed.
        If txtCodigoAnalise.Text <> "" Then
            AbrirArquivoEletronico(txtCodigoAnalise.Text)
        End If
    End Sub

    ''' <summary>
    ''' Writes the stored document to a file named after the analysis id in the application folder.
    ''' The file is opened with its associated program and deleted when this screen is destroyed.
    ''' </summary>
    Private Sub AbrirArquivoEletronico(ByVal pIdRegistro)
        Dim lSQL As String = ""
        Dim rst As New ADODB.Recordset
        Dim fs As FileStream

        ' The document table lives in the database named by strBD_ArquivamentoEletronico and is
        ' matched by record id and by source table name.
        lSQL = "SELECT `id`, `imagem`, `tipo_documento` "
        lSQL = lSQL & "FROM `" & strBD_ArquivamentoEletronico & "`.`documento` "
        lSQL = lSQL & "WHERE `id_registro` = " & pIdRegistro & " "
        lSQL = lSQL & "AND `nome_tabela` = 'analise_perturbacao' "

        If classMySQL.Consultar(lSQL, rst, True, True) = True Then

            ' Exactly one document is required. With zero or several rows, the count is reported
            ' and nothing is written.
            If rst.RecordCount = 1 Then

                ' The stored type becomes the file extension. For example, id 12 of type pdf is
                ' written as 12.pdf in the application folder.
                pArquivoTemp = My.Application.Info.DirectoryPath & "\" & pIdRegistro & "." & rst.Fields("tipo_documento").Value

                Try
                    ' FileMode.Create replaces a file left by an earlier click for the same id.
                    fs = New FileStream(pArquivoTemp, FileMode.Create, FileAccess.Write)
                Catch ex As IOException
                    ' The viewer of an earlier click may still hold the file open; it is not this
                    ' screen's to delete.
                    pArquivoTemp = ""
                    MsgBox("Erro Abrir Anexo: " & ex.Message, MsgBoxStyle.Exclamation)
                    rst.Close()
                    Exit Sub
                End Try
                ' The imagem column is written as one byte array, all of its length at once.
                fs.Write(rst.Fields("imagem").Value, 0, rst.Fields("imagem").Value.Length)
                fs.Close()

                If (System.IO.File.Exists(pArquivoTemp)) Then
                    Dim p As New System.Diagnostics.Process()
                    p.StartInfo.FileName = pArquivoTemp
                    ' The started program may exit at once and hand the file to a viewer that
                    ' reads it later, so the file stays until the screen goes (processoTerminou).
                    Try
                        p.Start()
                    Catch ex As System.ComponentModel.Win32Exception
                        ' No program here opens this document type.
                        MsgBox("Erro Abrir Anexo: " & ex.Message, MsgBoxStyle.Exclamation)
                    End Try
                End If

            Else
                ' For example, two matching documents produce a message saying one row was
                ' expected but 2 came back.
                MsgBox("Houve um problema na consulta!" & vbNewLine & vbNewLine & "Era esperada uma linha de retorno, mas retornaram " & rst.RecordCount & " linhas.", MsgBoxStyle.Exclamation)
            End If

            ' Closes the recordset on both row-count paths. The IOException path closes it itself
            ' before leaving.
            rst.Close()
        Else
            ' Reached when Consultar itself returns False, as opposed to returning an unexpected
            ' number of rows.
            MsgBox("Ocorreu um erro ao consultar o registro!", MsgBoxStyle.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Only one path is tracked, so opening a document with another id replaces pArquivoTemp and
    ''' the earlier file stays in the folder.
    ''' </summary>
    Private Sub processoTerminou(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Disposed
        ' Deletes whatever path pArquivoTemp currently holds; a viewer that still has it open
        ' keeps it.
        If System.IO.File.Exists(pArquivoTemp) Then
            Try
                ' An IOException is ignored here, so closing the form is not blocked by a file
                ' that another program still holds.
                System.IO.File.Delete(pArquivoTemp)
            Catch ex As IOException
            End Try
        End If
    End Sub

    Private Sub txtCodigoAnalise_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoAnalise.TextChanged
        ' The button is usable exactly while an analysis code is shown, which is the only time
        ' btnPdf_Click has a key.
        btnPdf.Enabled = Not txtCodigoAnalise.Text = ""
    End Sub

    Private Sub HistóricoOSToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HistóricoOSToolStripMenuItem.Click
        Dim frmAguarde As New frmAguarde
        frmAguarde.Show(Me)

        ' The "DANO_ELETRICO" argument selects the kind of order for the full history report.
        HistoricoCompletoOS(Me, os_id, os_id_sub, "DANO_ELETRICO")

        frmAguarde.Close()

    End Sub

    Private Sub mnuOrdemServico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOrdemServico.Click
        Dim frmA As New frmAguarde
        frmA.Show(Me)

        ' Unlike the other print calls, this one passes the order key as text.
        ImprimeOS(os_id.ToString, id_uc, "DANOS ELÉTRICOS", "20.08 - Danos Elétricos", Me, False, os_id_sub, "uc")

        frmA.Close()
    End Sub

    Private Sub mnuReclamacao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuReclamacao.Click
        Dim frmA As New frmAguarde
        frmA.Show(Me)

        ImprimirReclamacao(Me, os_id, os_id_sub, False)

        frmA.Close()
    End Sub

    Private Sub mnuProcoloAtendimento_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuProcoloAtendimento.Click
        ' Only when the setting is "S" does anything happen; otherwise the click does nothing and
        ' shows no message.
        If GetConfig("atendimento.ImprimeProtocolo", Nothing, "", "") = "S" Then
            Dim frmA As New frmAguarde
            frmA.Show(Me)

            ' The solicitant's tax id is looked up by name, with backslashes and quotes doubled
            ' for the SQL literal. The consumer's tax id is looked up by id_consumidor, and the
            ' address, district and city by id_uc. The complaint history is added only when it is
            ' not empty, and the text ends with a period.
            AtendimentoProtocolo(Me, os_id, os_id_sub, "20.08", "Dano Elétrico", True, txtSolicitante.Text, GetValorCampoTabela("cpf_cnpj", "consumidor", "nome = '" & Replace(Replace(txtSolicitante.Text, "\", "\\"), "'", "''") & "'", "", True), "Unidade Consumidora: " & txtNomeReclamante.Text &
                                 " - CPF/CNPJ: " & GetValorCampoTabela("cpf_cnpj", "consumidor", "id = '" & id_consumidor & "'", "", True) &
                                 " - Endereço: " & GetValorCampoTabela("endereco", "uc", "id=" & id_uc, "", True) &
                                 " - " & GetValorCampoTabela("bairro", "uc", "id=" & id_uc, "", True) &
                                 " - " & GetValorCampoTabela("cidade", "uc", "id=" & id_uc, "", True) &
                                 " - Data Estimada da Ocorrência: " &
                                 txtDataOcorrenciaEstimada.Text & IIf(txtHistorico.Text <> "", " - Relato Consumidor: " & txtHistorico.Text, "") & ".")
            frmA.Close()
        End If
    End Sub
End Class
