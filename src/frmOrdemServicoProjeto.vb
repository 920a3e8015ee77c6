' Shows one service-order sub-order with its history and, when no budget project exists for it
' yet, lets the user register one. Load runs LocalizarSolicitacao, which fills the fields from
' `os`, lists `os_historico` and then checks `orcamento_projeto` in the strBD_Almox schema. Saving
' through Salvar inserts the project and an observation, writes history and marks the order 'Em
' Projeto'. If an open 30.01.01 inspection sub-order hangs under this one, Salvar also closes it
' as rejected. The ids given to the constructor key every query, and the person ids loaded at Load
' are reused by Salvar, so Load must run before saving.
Imports Modulos.classPrincipal
Imports Modulos.classMySQL

Public Class frmOrdemServicoProjeto

    ''' <summary>
    ''' os_id is the protocol and os_id_sub the sub-protocol; together they pick one row of `os` and
    ''' one possible project.
    ''' </summary>
    Private os_id As Long, os_id_sub As Integer

    ''' <summary>
    ''' These stay 0 unless LocalizarSolicitacao finds them, and Salvar writes them into the history
    ''' rows as they stand.
    ''' </summary>
    Private id_uc As Integer = 0
    Private id_consumidor As Integer = 0
    Private id_reclamante As Integer = 0

    ''' <summary>
    ''' May be Nothing; when set, it is refreshed on close.
    ''' </summary>
    Private form_origem As Form

    ''' <summary>
    ''' Only stores the keys and the origin form; no data is read until the Load event.
    ''' </summary>
    Public Sub New(ByVal pId As Long, ByVal pIdSub As Integer, ByVal pForm_Origem As Form)
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        os_id = pId
        os_id_sub = pIdSub
        form_origem = pForm_Origem
    End Sub 'New

    Private Sub btCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancelar.Click
        Me.Close()
    End Sub

    Private Sub frmOrdemServicoVisualizacao_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' CallByName binds late, so the origin form needs a public parameterless method named
        ' Pesquisar, or a MissingMemberException is raised while closing.
        If form_origem IsNot Nothing Then CallByName(form_origem, "Pesquisar", Microsoft.VisualBasic.CallType.Method)
        Me.Owner.BringToFront()
        Me.Dispose()
    End Sub

    Private Sub frmOrdemServicoVisualizacao_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Suppressing the key press keeps the Escape from reaching the focused control after
            ' the form starts closing.
            e.SuppressKeyPress = True
            Me.Close()
        End If
    End Sub

    Private Sub frmOrdemServicoVisualizacao_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        LocalizarSolicitacao()
    End Sub

    Private Sub LocalizarSolicitacao()
        Dim sql As String = ""
        Dim rsOs As New ADODB.Recordset
        Dim rsHistorico As New ADODB.Recordset

        sql = "SELECT * "
        sql = sql & "FROM `os` "
        sql = sql & "WHERE `id` = " & os_id & " "
        sql = sql & "AND `id_sub` = " & os_id_sub & " "
        ' Consultar fills the recordset and its result gates the block; a failed query leaves
        ' every field blank.
        If Consultar(sql, rsOs) Then
            If rsOs.RecordCount > 0 Then
                txtProtocolo.Text = os_id
                txtSubProtocolo.Text = os_id_sub

                ' Joins code and description, e.g. "30.01.01 - Vistoria".
                txtDescrSolServico.Text = rsOs.Fields("id_class_comercial").Value & " - " & rsOs.Fields("descr_class_comercial").Value.ToString
                txtHistorico.Text = rsOs.Fields("historico").Value.ToString
                txtPrazo.Text = rsOs.Fields("prazo").Value.ToString
                txtSolicitante.Text = rsOs.Fields("solicitante").Value.ToString
                If IsDBNull(rsOs.Fields("data").Value) Then
                    txtDataOs.Text = ""
                Else
                    txtDataOs.Text = Format(rsOs.Fields("data").Value, "dd/MM/yyyy")
                End If
                ' An order carries either a consumer with its unit or only a claimant; in the
                ' claimant case id_consumidor and id_uc keep 0.
                If IsDBNull(rsOs.Fields("id_consumidor").Value) Then
                    txtCodigoReclamante.Text = rsOs.Fields("id_reclamante").Value
                    id_reclamante = rsOs.Fields("id_reclamante").Value

                Else
                    txtCodigoReclamante.Text = rsOs.Fields("id_consumidor").Value
                    id_consumidor = rsOs.Fields("id_consumidor").Value
                    id_uc = rsOs.Fields("id_uc").Value
                End If

                txtNomeReclamante.Text = rsOs.Fields("nome").Value.ToString

                sql = "SELECT `data`, `historico` "
                sql = sql & "FROM `os_historico` "
                ' Filtered by protocol only, so entries of every sub-order of this protocol are
                ' listed, newest first.
                sql = sql & "WHERE `id_atendimento` = " & os_id & " "
                sql = sql & "ORDER BY `data` DESC "
                If Consultar(sql, rsHistorico) Then
                    While Not rsHistorico.EOF
                        ' One row per entry: the date in the first column, then the time and the
                        ' text as subitems.
                        lvHistorico.Items.Add(Format(rsHistorico.Fields("data").Value, "dd/MM/yyyy"))
                        lvHistorico.Items(lvHistorico.Items.Count - 1).SubItems.Add(Format(rsHistorico.Fields("data").Value, "HH:mm:ss"))
                        lvHistorico.Items(lvHistorico.Items.Count - 1).SubItems.Add(rsHistorico.Fields("historico").Value.ToString)
                        rsHistorico.MoveNext()
                    End While
                End If
            End If
            ' Closed here so the same recordset can be reused by the project query below.
            rsOs.Close()
        End If

        ' Runs even when the order lookup found nothing, so the save state always follows whether
        ' a project exists.
        sql = "select id,beneficiado,descricao from " & strBD_Almox & ".orcamento_projeto where protocolo=" & os_id & " and protocolo_sub=" & os_id_sub
        If Consultar(sql, rsOs) Then
            If rsOs.RecordCount > 0 Then
                ' Zero-pads the id to five digits, e.g. 42 becomes "00042".
                txtCodigoProjeto.Text = Format(rsOs.Fields("id").Value, "00000")
                txtBeneficiado.Text = rsOs.Fields("beneficiado").Value & ""
                txtDescricaoProjeto.Text = rsOs.Fields("descricao").Value & ""
                ' An existing project makes the form read-only: the motive shows the project
                ' description and saving is off, which allows one project per protocol pair from
                ' this form.
                txtDescricaoMotivo.Enabled = False
                txtDescricaoMotivo.Text = txtDescricaoProjeto.Text & ""
                btSalvar.Enabled = False
            Else
                ' With no project yet, the typed motive becomes the project description when
                ' saving.
                txtDescricaoMotivo.Enabled = True
                btSalvar.Enabled = True
            End If
        End If
    End Sub

    Private Sub btSalvar_Click(sender As System.Object, e As System.EventArgs) Handles btSalvar.Click
        Salvar()
    End Sub

    Private Sub Salvar()
        Dim sql As String = ""
        Dim id_proj As Double = 0
        ' One server timestamp serves every date below, so all rows of one save share the same
        ' instant.
        Dim dataAtual As Date = GetDataHoraMySQL()
        ' Finds the open inspection sub-order ('30.01.01') hanging under this sub-order. It must
        ' not be concluded, cancelled or rejected. The value is 0 when no such sub-order is open,
        ' and then the rejection steps below are skipped.
        Dim SubUlt As Integer = CInt(GetValorCampoTabela("`id_sub`", "`os`", "`id` = " & os_id & " AND `id_sub_parent` = " & os_id_sub & " AND `id_class_comercial` = '30.01.01' AND `data_conclusao` IS NULL AND `data_cancelamento` IS NULL AND `data_reprovacao` IS NULL", 0))
        ' Read from the current sub-order and passed to both GravarHistoricoOs calls; it defaults
        ' to 0.
        Dim intUCNovaLigacao As Integer = GetValorCampoTabela("`uc_nova_ligacao`", "`os`", "`id` = " & os_id & " AND `id_sub` = " & os_id_sub, 0)
        Try
            Executar("START TRANSACTION", True, True)

            sql = "insert into " & strBD_Almox & ".orcamento_projeto set "
            sql = sql & "protocolo=" & os_id & ","
            sql = sql & "protocolo_sub=" & os_id_sub & ","
            sql = sql & "beneficiado='" & SetStringMySql(txtNomeReclamante.Text, False) & "',"
            sql = sql & "descricao='" & SetStringMySql(txtDescricaoMotivo.Text) & "',"
            sql = sql & "data_inicio='" & Format(dataAtual, "yyyy-MM-dd") & "',"
            sql = sql & "id_usuario=" & usuario.id & ","
            sql = sql & "nome_usuario='" & SetStringMySql(usuario.nome, False) & "'"
            ' Each Executar result gates the next step; a False result skips the rest, yet control
            ' still reaches the final COMMIT.
            If Executar(sql, True, True) Then
                ' The project row is committed before its id is read and a new transaction opens.
                ' A later rollback cannot remove it, which is why the Catch deletes it.
                Executar("COMMIT", True, True)

                ' The generated project id links the observation row below.
                id_proj = GetLastInsertID(strBD_Almox & ".orcamento_projeto")
                Executar("START TRANSACTION", True, True)

                sql = "insert into " & strBD_Almox & ".orcamento_proj_obs set "
                sql = sql & "id_projeto=" & id_proj & ","
                sql = sql & "data='" & Format(dataAtual, "yyyy-MM-dd HH:mm:ss") & "',"
                ' For order 1234 sub 2 the text ends in "N.º1234-2".
                sql = sql & "observacao='PROJETO CADASTRADO ATRAVÉS DA OS N.º" & os_id & "-" & os_id_sub & "',"
                sql = sql & "id_usuario=" & usuario.id & ","
                sql = sql & "descricao_usuario='" & SetStringMySql(usuario.nome, False) & "'"
                If Executar(sql, True, True) Then

                    'Insere observação na OS
                    sql = "insert into os_historico set "
                    sql = sql & "historico='OS ENVIADA PARA PROJETO',"
                    sql = sql & "data='" & Format(dataAtual, "yyyy-MM-dd HH:mm:ss") & "',"
                    ' These are the ids set by LocalizarSolicitacao.
                    sql = sql & "id_uc=" & id_uc & ","
                    sql = sql & "id_consumidor=" & id_consumidor & ","
                    sql = sql & "id_reclamante=" & id_reclamante & ","
                    sql = sql & "id_atendimento=" & os_id & ","
                    sql = sql & "id_usuario=" & usuario.id & ","
                    sql = sql & "data_hora_usuario='" & Format(dataAtual, "yyyy-MM-dd HH:mm:ss") & "'"
                    If Executar(sql, True, True) Then

                        sql = "update os set status='Em Projeto',data_projeto='" & Format(dataAtual, "yyyy-MM-dd HH:mm:ss") & "' where id=" & os_id & " and id_sub=" & os_id_sub
                        ' The rejection chain runs only when the status update succeeded and an
                        ' open inspection sub-order was found.
                        If Executar(sql, True, True) AndAlso SubUlt > 0 Then

                            '--- Verificar necessidade de inprovação 
                            sql = "INSERT INTO `os_reprovacao_motivo` SET "
                            sql = sql & "`protocolo` = " & os_id & ", "
                            sql = sql & "`sub_protocolo` = " & SubUlt & ", "
                            ' Fixed motive id and text for this automatic rejection.
                            sql = sql & "`id_motivo` = 15, "
                            sql = sql & "`descricao_motivo` = 'Outros' "
                            If Executar(sql, True, True) Then
                                sql = "UPDATE `os` SET "
                                ' Setting both dates takes the sub-order out of the SubUlt filter,
                                ' so a later save will not reject it again.
                                sql = sql & "`data_conclusao` = '" & Format(dataAtual, "yyyy-MM-dd HH:mm:ss") & "', "
                                sql = sql & "`data_reprovacao` = '" & Format(dataAtual, "yyyy-MM-dd HH:mm:ss") & "', "
                                sql = sql & "`status` = 'Concluída', "
                                sql = sql & "`status_sub` = 'Reprovada' "
                                sql = sql & "WHERE `id` = " & os_id & " "
                                sql = sql & "AND `id_sub` = " & SubUlt & " "
                                If Executar(sql, True, True) Then
                                    sql = "INSERT "
                                    sql = sql & "INTO `os_reprovacao` SET "
                                    sql = sql & "`protocolo` = " & os_id & ", "
                                    sql = sql & "`sub_protocolo` = " & SubUlt & ", "
                                    sql = sql & "`motivo` = 'ENVIADO PARA PROJETO', "
                                    sql = sql & "`data_hora` = '" & Format(dataAtual, "yyyy-MM-dd HH:mm:ss") & "', "
                                    ' MySQL lets a SET expression read a column assigned earlier
                                    ' in the same list, so this copies data_hora.
                                    sql = sql & "`data_hora_usuario` = `data_hora`, "
                                    sql = sql & "`id_usuario` = " & usuario.id & " "

                                    If Executar(sql, True, True) Then
                                        ' This history line is written against the inspection
                                        ' sub-order SubUlt, and its text is prefixed with
                                        ' "{protocol-sub}".
                                        GravarHistoricoOs("{" & os_id & "-" & SubUlt & "} 30.01.01-Vistoria: ORDEM DE SERVIÇO CONCLUÍDA C/ REPROVAÇÃO", id_uc, id_consumidor, id_reclamante, os_id, SubUlt, intUCNovaLigacao)

                                        '--- Cancelar a ordem de serviço
                                        sql = "INSERT INTO `os_conclusao` SET "
                                        sql = sql & "`id` = " & os_id & ", "
                                        sql = sql & "`id_sub` = " & SubUlt & ", "
                                        sql = sql & "`data` = '" & Format(dataAtual, "yyyy-MM-dd HH:mm:ss") & "', "
                                        sql = sql & "`id_class_comercial` = '30.01.01', "
                                        sql = sql & "`descr_class_comercial` = 'Vistoria', "
                                        sql = sql & "`historico` = 'ENVIADO PARA PROJETO', "
                                        sql = sql & "`justificativa` = 'ENVIADO PARA PROJETO', "
                                        sql = sql & "`procedente` =  0, "
                                        sql = sql & "`data_hora_usuario` = `data`, "
                                        sql = sql & "`id_usuario` = " & usuario.id & " "

                                        ' Its result is not checked because nothing follows it in
                                        ' the chain.
                                        Executar(sql, True, True)
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If

                '---Grava histórico interno da ordem de serviço
                GravarHistoricoOs("ENVIADO PARA PROJETO", id_uc, id_consumidor, id_reclamante, os_id, os_id_sub, intUCNovaLigacao)
            End If

            ' Commits whatever the second transaction wrote. Closing then triggers FormClosed,
            ' which refreshes the origin form.
            Executar("COMMIT", True, True)
            Me.Close()
        Catch ex As Exception
            MsgBox("Erro: " & ex.Message, vbExclamation, strTituloMensagem)
            ' The rollback only undoes work after the first COMMIT. The project row, already
            ' committed, is removed by the delete on the protocol pair.
            Executar("ROLLBACK", True, True)
            sql = "DELETE FROM " & strBD_Almox & ".orcamento_projeto WHERE protocolo = " & os_id & " AND protocolo_sub=" & os_id_sub
            Executar(sql, True, True)
        End Try
    End Sub
End Class
