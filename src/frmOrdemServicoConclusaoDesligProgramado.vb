Imports ADODB
Imports Modulos

Public Class frmOrdemServicoConclusaoDesligProgramado
    Private protocolo As String = ""
    Private sub_protocolo As Integer = 0
    ''' <summary>
    ''' Stores only the order key; the controls are filled later in the Load handler, so both fields
    ''' are set before LocalizarOS reads them.
    ''' </summary>
    Public Sub New(ByVal pProtocolo As String, _
                   ByVal pSubProtocolo As Integer)
        InitializeComponent()
        protocolo = pProtocolo
        sub_protocolo = pSubProtocolo
    End Sub

    ''' <summary>
    ''' When the owner form is named frmOrdemServico, its Pesquisar method is called so its list
    ''' shows the new state; any other owner is only brought to the front. The form disposes itself
    ''' after either path.
    ''' </summary>
    Private Sub frmOrdemServicoAgenda_FormClosed(ByVal sender As Object, _
                                                 ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If Me.Owner IsNot Nothing Then
            Select Case Me.Owner.Name
                Case "frmOrdemServico"
                    ' CallByName finds Pesquisar by name at run time, so renaming that method on
                    ' the owner fails only when this form closes, not at build time.
                    CallByName(Me.Owner, "Pesquisar", CallType.Method)
            End Select
            Me.Owner.BringToFront()
        End If
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Reads one meter by id from the medidor table in the database named by strBD_Medicao and
    ''' copies its columns into the meter group. LocalizarOS calls it only when the order's UC has a
    ''' meter.
    ''' </summary>
    Public Sub LocalizarMedidor(ByVal pIdMedidor As Integer)
        Dim sqlBuffer As String = ""
        Dim rsTemp As New ADODB.Recordset
        sqlBuffer = "SELECT descricao_fabricante, modelo, numero, numero_digitos, descricao_tipo_medidor, descricao_tensao, descricao_corrente, const_kwh, ultima_leitura_kwh, lacre_medidor, lacre_caixa, outros_lacres "
        sqlBuffer &= "FROM `" & strBD_Medicao & "`.`medidor` "
        sqlBuffer &= "WHERE `id` = " & CStr(pIdMedidor) & " "
        ' A failed query shows a critical message and a missing row shows a warning. In both cases
        ' the meter boxes keep their previous text, which is empty on first load.
        If Consultar(sqlBuffer, rsTemp, True, True) Then
            If rsTemp.RecordCount > 0 Then
                txtCodigoMedidor.Text = CStr(pIdMedidor)
                txtMarca.Text = rsTemp.Fields("descricao_fabricante").Value.ToString
                txtModelo.Text = rsTemp.Fields("modelo").Value.ToString
                txtNrMedidor.Text = rsTemp.Fields("numero").Value.ToString
                txtNrDigitos.Text = rsTemp.Fields("numero_digitos").Value.ToString
                ' The query selects no patrimonial number, so this box is always cleared.
                txtNrPatrimonial.Text = ""
                txtTipoMedidor.Text = rsTemp.Fields("descricao_tipo_medidor").Value.ToString
                txtTensao.Text = rsTemp.Fields("descricao_tensao").Value.ToString
                txtCorrente.Text = rsTemp.Fields("descricao_corrente").Value.ToString
                txtConstante.Text = rsTemp.Fields("const_kwh").Value.ToString
                ' Prefilled with the stored reading. ConcluirOs requires this box when a meter
                ' swap is checked and writes its value back as ultima_leitura_kwh.
                txtMedidorLeitura.Text = rsTemp.Fields("ultima_leitura_kwh").Value.ToString
                txtLacreMedidor.Text = rsTemp.Fields("lacre_medidor").Value.ToString
                txtLacreCaixa.Text = rsTemp.Fields("lacre_caixa").Value.ToString
                txtLacreOutros.Text = rsTemp.Fields("outros_lacres").Value.ToString
            Else
                MsgBox("O medidor '" & CStr(pIdMedidor) & "' não foi localizado!", MsgBoxStyle.Exclamation)
            End If
        Else
            MsgBox("Ocorreu um erro ao pesquisar o medidor " & CStr(pIdMedidor) & "!", MsgBoxStyle.Critical)
        End If
    End Sub

    ''' <summary>
    ''' Loads the os row for the protocol and sub, fills the order boxes, computes the due date and,
    ''' when possible, loads the UC's meter through LocalizarMedidor.
    ''' </summary>
    Private Sub LocalizarOS(ByVal id_protocolo As String, _
                            ByVal id_sub As Integer)
        ' Two correlated subselects add the classification description and the meter id of the
        ' order's UC. When id_uc is null, id_medidor also comes back null.
        Dim sql_buffer As String = "select data,id_class_comercial,(select descricao from classificacao_comercial where id=id_class_comercial) as descricao_class_comercial,solicitante,descricao_motivo,prazo,ti,id_uc,id_reclamante,nome,historico, data_prevista_religamento,(select id_medidor from uc where uc.id=id_uc) as id_medidor from os where id=" & id_protocolo & " and id_sub=" & id_sub
        Dim rsTemp As New ADODB.Recordset
        ' Unlike LocalizarMedidor, a failed query or a missing row shows no message and leaves the
        ' form empty.
        If Consultar(sql_buffer, rsTemp, True, True) = True Then
            If rsTemp.RecordCount > 0 Then
                txtCodigo.Text = id_protocolo
                txtSubCodigo.Text = id_sub
                ' btConcluir and btReprovar parse this text back with Convert.ToDateTime to
                ' compare it with the completion date. Any new format must stay parseable under
                ' the current culture.
                txtDataSolicitacao.Text = Format(rsTemp.Fields("data").Value, "dd/MM/yyyy HH:mm:ss")
                ' Concatenating "" turns a DBNull value into an empty string instead of raising an
                ' error.
                txtCodigoComercial.Text = rsTemp.Fields("id_class_comercial").Value & ""
                txtDescrCodComercial.Text = rsTemp.Fields("descricao_class_comercial").Value.ToString
                txtNomeSolicitante.Text = rsTemp.Fields("solicitante").Value.ToString
                txtMotivo.Text = rsTemp.Fields("descricao_motivo").Value.ToString
                ' An order belongs either to a UC or to a claimant, so the label and the code box
                ' switch between them. The FW_ calls in ConcluirOs later send txtCodigoVar as the
                ' unit code.
                If Not IsDBNull(rsTemp.Fields("id_uc").Value) Then
                    lblVar.Text = "Código UC:"
                    txtCodigoVar.Text = rsTemp.Fields("id_uc").Value
                Else
                    lblVar.Text = "Cód Recl.:"
                    txtCodigoVar.Text = rsTemp.Fields("id_reclamante").Value
                End If
                txtDescricaoVar.Text = rsTemp.Fields("nome").Value.ToString
                txtTI.Text = rsTemp.Fields("ti").Value.ToString
                txtPrazo.Text = rsTemp.Fields("prazo").Value & ""
                txtHistorico.Text = rsTemp.Fields("historico").Value.ToString

                ' ConcluirOs writes the picker's value back to this sub and to the next one, so it
                ' starts from the stored forecast date.
                dtpReligamento.Value = rsTemp.Fields("data_prevista_religamento").Value
                dtpReligamento.Visible = True
                lbReligacao.Visible = True

                ' The due date is the opening date plus prazo days: an order opened on the 10th
                ' with prazo 5 shows the 15th. A null, zero or negative prazo shows "<Sem prazo>".
                If Not IsDBNull(rsTemp.Fields("prazo").Value) Then
                    If rsTemp.Fields("prazo").Value > 0 Then
                        Dim dt_abertura As Date = rsTemp.Fields("data").Value
                        txtDataVencto.Text = Format(dt_abertura.AddDays(rsTemp.Fields("prazo").Value), "dd/MM/yyyy")
                    Else
                        txtDataVencto.Text = "<Sem prazo>"
                    End If
                Else
                    txtDataVencto.Text = "<Sem prazo>"
                End If
                ' When the UC has no meter the meter boxes stay empty. A swap then fails the
                ' reading check in ConcluirOs unless the user types a reading.
                If Not IsDBNull(rsTemp.Fields("id_medidor").Value) Then
                    LocalizarMedidor(rsTemp.Fields("id_medidor").Value)
                End If
            End If
        End If
    End Sub

    Private Sub frmOrdemServicoConclusao_Load(ByVal sender As Object, _
                                              ByVal e As System.EventArgs) Handles MyBase.Load
        LocalizarOS(protocolo, sub_protocolo)
    End Sub

    Private Sub btFechar_Click(ByVal sender As System.Object, _
                               ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' A completion time earlier than the opening time is refused. An equal time passes the check.
    ''' </summary>
    Private Sub btConcluir_Click(ByVal sender As Object, _
                                 ByVal e As System.EventArgs) Handles btConcluir.Click
        If dtpConclusao.Value < Convert.ToDateTime(txtDataSolicitacao.Text) Then
            MsgBox("A data e hora de conclusão deve ser maior do que a data e hora de abertura da OS!", MsgBoxStyle.Exclamation, "Atenção")
        Else
            ConcluirOs(True)
        End If
    End Sub

    ''' <summary>
    ''' Asks for confirmation with No as the default button, then applies the same date check.
    ''' Classification "30.01.01" opens a separate reason form; every other classification completes
    ''' at once as reproved.
    ''' </summary>
    Private Sub btReprovar_Click(ByVal sender As Object, _
                                 ByVal e As System.EventArgs) Handles btReprovar.Click
        If MsgBox("Deseja concluir com Reprovação?", _
                  MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            If dtpConclusao.Value < Convert.ToDateTime(txtDataSolicitacao.Text) Then
                MsgBox("A data e hora de conclusão deve ser maior do que a data e hora de abertura da OS!", MsgBoxStyle.Exclamation, "Atenção")
            Else
                Dim id_consumidor As Integer
                Dim id_uc As Integer
                Dim id_reclamante As Integer
                ' Each id comes from its own lookup of the same os row and is passed on to the
                ' reason form.
                id_uc = GetValorCampoTabela("`id_uc`", "`os`", "`id` = " & protocolo & " AND `id_sub` = " & sub_protocolo, 0, True)
                id_consumidor = GetValorCampoTabela("`id_consumidor`", "`os`", "`id` = " & protocolo & " AND `id_sub` = " & sub_protocolo, 0, True)
                id_reclamante = GetValorCampoTabela("`id_reclamante`", "`os`", "`id` = " & protocolo & " AND `id_sub` = " & sub_protocolo, 0, True)
                Dim frmReprovacao As frmOrdemServicoConclusaoMotivoReprovacao
                If txtCodigoComercial.Text = "30.01.01" Then
                    frmReprovacao = New frmOrdemServicoConclusaoMotivoReprovacao(protocolo, _
                                                                                 sub_protocolo, _
                                                                                 txtCodigoComercial.Text, _
                                                                                 txtDescrCodComercial.Text, _
                                                                                 id_uc, _
                                                                                 id_consumidor, _
                                                                                 id_reclamante)
                    ' Show(Me) opens the reason form without blocking and makes this form its
                    ' owner, so this form stays open behind it.
                    frmReprovacao.Show(Me)
                Else
                    ConcluirOs(False)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Completes the order: it updates the os row first, and only if that succeeds it records
    ''' dates, the reproval reason, history and the conclusion row. Approved orders also update the
    ''' branch line, the meter, the UC and the external Fatwin history, and may open a reconnection
    ''' order. The form closes at the end in every case except a failed reading check.
    ''' </summary>
    Public Sub ConcluirOs(ByVal aprovada As Boolean)
        Dim sql_buffer As String = ""
        ' The required reading is checked before any write, so leaving here persists nothing.
        If chkTrocaMedidor.Checked And txtMedidorLeitura.Text.Length <= 0 Then
            MsgBox("É necessário informar a última leitura do medidor retirado.", MsgBoxStyle.Exclamation, "Informação requerida")
            txtMedidorLeitura.Focus()
            Exit Sub
        End If
        ' MySQL evaluates single-table UPDATE assignments from left to right, so the later
        ' data_reprovacao = data_conclusao already copies the new completion time.
        sql_buffer = "UPDATE `os` SET "
        sql_buffer &= "`data_conclusao` = '" & Format(dtpConclusao.Value, "yyyy-MM-dd HH:mm:ss") & "', "
        If Not aprovada Then
            sql_buffer &= "`data_reprovacao` = `data_conclusao`, "
        End If
        sql_buffer &= "`status` = 'Concluída', "
        If aprovada Then
            sql_buffer &= "`status_sub` = 'Aprovada' "
        Else
            sql_buffer &= "`status_sub` = 'Reprovada' "
        End If
        sql_buffer &= "WHERE `id` = " & protocolo & " "
        sql_buffer &= "AND `id_sub` = " & sub_protocolo & " "
        ' Every following step depends on this first update succeeding; otherwise only the error
        ' message is shown.
        If Executar(sql_buffer, True, True, 0) Then
            Dim id_consumidor As Integer
            Dim id_uc As Integer
            Dim id_reclamante As Integer
            Dim id_ramal As Integer
            Dim tipo_medidor As String

            '' Inicio Ordens de Serviço: 30.12.07 , 30.12.08
            Dim id_sub_parent As Integer
            Dim id_class_comercial_parent As String
            Dim nro_ti As String
            Dim sub_protocolo_new As Integer
            '' fim Ordens de Serviço: 30.12.07 , 30.12.08

            sql_buffer = "UPDATE `os` SET "
            ' Writes the disconnection and forecast reconnection dates to this sub and the next
            ' one: sub 3 updates subs 3 and 4. The result is not checked.
            sql_buffer &= "`data_desligamento` = '" & Format(dtpConclusao.Value, "yyyy-MM-dd HH:mm:ss") & "', "
            sql_buffer &= "`data_prevista_religamento` = '" & Format(dtpReligamento.Value, "yyyy-MM-dd HH:mm:ss") & "' "
            sql_buffer &= "WHERE `id` = " & protocolo & " "
            sql_buffer &= "AND `id_sub` IN ( " & sub_protocolo & "," & sub_protocolo + 1 & ") "
            Executar(sql_buffer, True, True, 0)

            ' The reproval reason is the txtOBS text. data_hora_usuario copies data_hora, which is
            ' set earlier in the same SET list.
            If Not aprovada Then
                sql_buffer = "INSERT "
                sql_buffer &= "INTO `os_reprovacao` SET "
                sql_buffer &= "`protocolo` = " & protocolo & ", "
                sql_buffer &= "`sub_protocolo` = " & sub_protocolo & ", "
                sql_buffer &= "`motivo` = '" & SetStringMySql(txtOBS.Text, False) & "', "
                sql_buffer &= "`data_hora` = '" & Format(dtpConclusao.Value, "yyyy-MM-dd HH:mm:ss") & "', "
                sql_buffer &= "`data_hora_usuario` = `data_hora`, "
                sql_buffer &= "`id_usuario` = " & usuario.id & " "
                If Not Executar(sql_buffer, True, True, 0) Then
                    MsgBox("Ocorreu um erro ao gravar o motivo da reprovação!", MsgBoxStyle.Exclamation)
                End If
            End If
            ' The ids are read again from the os row. id_ramal comes from the uc row found through
            ' id_uc.
            id_uc = GetValorCampoTabela("`id_uc`", "`os`", "`id` = " & protocolo & " AND `id_sub` = " & sub_protocolo, 0, True)
            id_consumidor = GetValorCampoTabela("`id_consumidor`", "`os`", "`id` = " & protocolo & " AND `id_sub` = " & sub_protocolo, 0, True)
            id_reclamante = GetValorCampoTabela("`id_reclamante`", "`os`", "`id` = " & protocolo & " AND `id_sub` = " & sub_protocolo, 0, True)
            id_ramal = GetValorCampoTabela("`id_ramal`", "`uc`", "`id` = " & id_uc, 0, True)

            ' Writes two history entries: a fixed text naming the outcome, then the user's free
            ' text from txtOBS.
            GravarHistoricoOs("ORDEM DE SERVIÇO CONCLUÍDA " & IIf(aprovada, "C/ APROVAÇÃO", "C/ REPROVAÇÃO"), id_uc, id_consumidor, id_reclamante, protocolo, sub_protocolo, "0")
            GravarHistoricoOs(txtOBS.Text, id_uc, id_consumidor, id_reclamante, protocolo, sub_protocolo, "0")

            ' The conclusion row stores the classification, the notes and the justification. IIf
            ' stores procedente as 1 for approved and 0 for reproved.
            sql_buffer = "INSERT INTO `os_conclusao` SET "
            sql_buffer &= "`id` = " & protocolo & ", "
            sql_buffer &= "`id_sub` = " & sub_protocolo & ", "
            sql_buffer &= "`data` = '" & Format(dtpConclusao.Value, "yyyy-MM-dd HH:mm:ss") & "', "
            sql_buffer &= "`id_class_comercial` = '" & SetStringMySql(txtCodigoComercial.Text, False) & "', "
            sql_buffer &= "`descr_class_comercial` = '" & SetStringMySql(txtDescrCodComercial.Text, False) & "', "
            sql_buffer &= "`historico` = '" & SetStringMySql(txtOBS.Text, False) & "', "
            sql_buffer &= "`justificativa` = '" & SetStringMySql(txtJustificativa.Text, True) & "', "
            sql_buffer &= "`procedente` = " & IIf(aprovada, 1, 0) & ", "
            sql_buffer &= "`data_hora_usuario` = `data`, "
            ' Seal and capacity columns are added only when their boxes have text. Each fragment
            ' ends in a comma because id_usuario always closes the SET list.
            If txtLacreCaixa.Text.Length > 0 Then _
                sql_buffer &= "`medidor_lacre_caixa` = '" & SetStringMySql(txtLacreCaixa.Text, False) & "', "
            If txtLacreMedidor.Text.Length > 0 Then _
                sql_buffer &= "`medidor_lacre` = '" & SetStringMySql(txtLacreMedidor.Text, False) & "', "
            If txtLacreOutros.Text.Length > 0 Then _
                sql_buffer &= "`medidor_outros_lacres` = '" & SetStringMySql(txtLacreOutros.Text, False) & "', "
            If txtCapacidade.Text.Length > 0 Then _
                sql_buffer &= "`medidor_capacidade` = '" & SetStringMySql(txtCapacidade.Text, False) & "', "
            sql_buffer &= "`id_usuario` = " & usuario.id & " "
            Executar(sql_buffer, True, True, 0)
            '' verificar qual operação será executada com o equipamento.
            If aprovada Then
                ' SalvarAuditoria is called with "O" before and "U" after the branch-line update.
                ' The meter and UC updates below use the same bracket.
                If chkRamalRetirado.Checked Then
                    '' Inserir auditoria de OS para o RAMAL
                    SalvarAuditoria("`" & strBD_Medicao & "`.ramal", id_ramal, "O", protocolo, sub_protocolo, txtCodigoComercial.Text)
                    '' Atualizar a situação do ramal
                    sql_buffer = "UPDATE `" & strBD_Medicao & "`.`ramal` SET "
                    sql_buffer &= "`situacao` = 'D', "
                    sql_buffer &= "`data_desativacao` = '" & Format(dtpConclusao.Value, "yyyy-MM-dd HH:mm:ss") & "' "
                    sql_buffer &= "WHERE `id` = " & id_ramal & " "
                    Call Executar(sql_buffer, True, True, 0)
                    SalvarAuditoria("`" & strBD_Medicao & "`.ramal", id_ramal, "U", protocolo, sub_protocolo, txtCodigoComercial.Text)
                End If

                If chkTrocaMedidor.Checked Then
                    '' Inserir auditoria de OS para o MEDIDOR
                    SalvarAuditoria("`" & strBD_Medicao & "`.medidor", txtCodigoMedidor.Text, "O", protocolo, sub_protocolo, txtCodigoComercial.Text)
                    '' Atualizar medidor para o estado vistoriado
                    sql_buffer = "update " & strBD_Medicao & ".medidor set "
                    sql_buffer &= "situacao='V', data_desativacao='" & Format(dtpConclusao.Value, "yyyy-MM-dd HH:mm:ss") & "', "
                    sql_buffer &= "ultima_leitura_kwh=" & SetDoubleMySql(txtMedidorLeitura.Text)
                    sql_buffer &= " where id=" & txtCodigoMedidor.Text
                    Call Executar(sql_buffer, True, True, 0)
                    '' Inserir auditoria de OS para o MEDIDOR
                    SalvarAuditoria("`" & strBD_Medicao & "`.medidor", txtCodigoMedidor.Text, "U", protocolo, sub_protocolo, txtCodigoComercial.Text)
                    ' tipo_medidor comes from descricao_tipo_fase and is passed with a sixth
                    ' argument of -1 and the completion date as picker text.
                    tipo_medidor = GetValorCampoTabela("descricao_tipo_fase", strBD_Medicao & ".`medidor`", "id = " & txtCodigoMedidor.Text, " ", True)
                    SalvarRelMedidores(protocolo, _
                                       sub_protocolo, _
                                       txtCodigoMedidor.Text, _
                                       id_uc, _
                                       id_consumidor, _
                                       CInt("-1"), _
                                       tipo_medidor, _
                                       txtTipoMedidor.Text, _
                                       txtCodigoComercial.Text, _
                                       txtDescrCodComercial.Text, _
                                       txtTI.Text, _
                                       dtpConclusao.Text)
                End If

                SalvarAuditoria("uc", id_uc, "O", protocolo, sub_protocolo, txtCodigoComercial.Text)
                ' Sets the UC to 'D' and stores the date without a time. The branch and meter
                ' links are zeroed only when their boxes are checked: with both checked the SET
                ' list gains ",id_ramal=0,id_medidor=0,numero_medidor=''".
                Call Executar("UPDATE `uc` SET `situacao` = 'D' " & _
                               IIf(chkRamalRetirado.Checked, ",id_ramal=0", "") & _
                              IIf(chkTrocaMedidor.Checked, ",id_medidor=0,numero_medidor=''", "") & _
                              ", data_desligamento='" & Format(dtpConclusao.Value, "yyyy-MM-dd") & "' " & _
                              "WHERE `id` = " & id_uc & " ", True, True, 0)
                SalvarAuditoria("uc", id_uc, "U", protocolo, sub_protocolo, txtCodigoComercial.Text)

                '' reabertura os nova...
                Dim rsTemp As New ADODB.Recordset

                ' Reads the parent sub and, through a correlated subselect on the same protocol,
                ' the parent's classification. A new "30.12.07" order is opened only when the
                ' parent's classification is "30.12.08".
                sql_buffer = "SELECT id_sub_parent, (SELECT id_class_comercial FROM os os2 WHERE os2.id = os.id AND os2.id_sub = os.id_sub_parent) AS id_class_comercial_parent, ti, data_prevista_religamento "
                sql_buffer &= "FROM os "
                sql_buffer &= "WHERE id = " & protocolo & " "
                sql_buffer &= "AND id_sub = " & sub_protocolo & " "
                sql_buffer &= "AND id_uc = " & id_uc & " "
                If Consultar(sql_buffer, rsTemp, True, True) Then
                    If rsTemp.RecordCount > 0 Then
                        ' Val over ToString turns a null or empty parent into 0, so orders with no
                        ' parent skip the reopening.
                        id_sub_parent = Val(rsTemp.Fields("id_sub_parent").Value.ToString)
                        If id_sub_parent > 0 Then
                            id_class_comercial_parent = rsTemp.Fields("id_class_comercial_parent").Value.ToString
                            If id_class_comercial_parent = "30.12.08" Then
                                nro_ti = rsTemp.Fields("ti").Value.ToString

                                ' InserirRegistro is called with "I" before AbrirOS and "F" after
                                ' it for the same classification.
                                InserirRegistro(protocolo, _
                                                "30.12.07", _
                                                "I", _
                                                0, 0, "", 0, "", 0, "", "")

                                ' AbrirOS returns the new sub number, which the history entry
                                ' below uses. The new order keeps the UC, TI and parent sub and
                                ' passes 0 as claimant.
                                sub_protocolo_new = AbrirOS(protocolo, _
                                                            id_consumidor, _
                                                            "30.12.07", _
                                                            txtNomeSolicitante.Text, _
                                                            txtOBS.Text, _
                                                            id_uc, _
                                                            nro_ti, _
                                                            0, _
                                                            "", _
                                                            0, _
                                                            "", _
                                                            id_sub_parent, _
                                                            0)
                                GravarHistoricoOs("30.12.07 RELIGAÇÃO PROGRAMADA", id_uc, id_consumidor, 0, protocolo, sub_protocolo_new, "0")

                                InserirRegistro(protocolo, _
                                                "30.12.07", _
                                                "F", _
                                                0, 0, "", 0, "", 0, "", "")

                                ' Writes the parent sub just read back to the current sub,
                                ' together with the forecast reconnection date again.
                                sql_buffer = "UPDATE `os` SET "
                                sql_buffer &= "`id_sub_parent` = " & id_sub_parent & ", "
                                sql_buffer &= "`data_prevista_religamento` = '" & Format(dtpReligamento.Value, "yyyy-MM-dd HH:mm:ss") & "' "
                                sql_buffer &= "WHERE `id` = " & protocolo & " "
                                sql_buffer &= "AND `id_sub` = " & sub_protocolo & " "
                                Executar(sql_buffer, True, True, 0)
                            End If
                        End If
                    End If
                End If

                '' Atualizar Histórico Fatwin
                FW_AtualizaHistoricoUnidade(txtCodigoVar.Text, _
                                            "[" & Format(dtpConclusao.Value, "dd/MM/yyyy") & "]: DESLIGADO: " & _
                                            protocolo & "/" & sub_protocolo)
                ' Only a meter swap updates the meter state and the meter-unit link in Fatwin.
                If chkTrocaMedidor.Checked Then
                    '' Situação do medidor para VISTORIADO  -> 7 = Medidor Vistoriado
                    Call FW_AtualizaMedidor(txtCodigoMedidor.Text, 7)
                    FW_AtualizaMedidorUnidadeConsumidora(txtCodigoMedidor.Text, _
                                                         txtCodigoVar.Text, _
                                                         4, _
                                                         protocolo, _
                                                         sub_protocolo, _
                                                         "[" & Format(dtpConclusao.Value, "dd/MM/yyyy") & "]: DESLIGADO: " & _
                                                         protocolo & "/" & sub_protocolo)
                End If

            End If
            ' The buttons are disabled only after the first update succeeds, although the form
            ' closes right after.
            btConcluir.Enabled = False
            btReprovar.Enabled = False
        Else
            MsgBox("Ocorreu um erro ao concluir a OS!", MsgBoxStyle.Critical)
        End If

        ' Closing raises FormClosed, which refreshes a frmOrdemServico owner and disposes this
        ' form. This also runs when the first update fails.
        Me.Close()
    End Sub

    Private Sub SomenteInteger_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCapacidade.KeyPress
        ' Every key typed into the capacity box is checked by SomenteInteger.
        SomenteInteger(e.KeyChar)
    End Sub

    Private Sub ExecutarGotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtCapacidade.GotFocus
        ' sender is typed as Object, so SelectAll is bound at run time. Selecting the whole text
        ' lets new typing replace the old value.
        sender.SelectAll()
    End Sub

    ''' <summary>
    ''' The meter group can be edited only while a meter swap is checked. ConcluirOs uses the same
    ''' box for the reading check and for the meter updates.
    ''' </summary>
    Private Sub chkTrocaMedidor_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTrocaMedidor.CheckedChanged
        If chkTrocaMedidor.Checked Then
            Me.grpMedidor.Enabled = True
        Else
            Me.grpMedidor.Enabled = False
        End If
    End Sub

End Class
