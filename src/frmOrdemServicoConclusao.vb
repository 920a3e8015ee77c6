Imports System.Data.SqlClient
Imports GemBox.Spreadsheet
Imports System.Drawing.Drawing2D
Imports System.IO.File
Imports System.Data.OleDb
Imports System.Data.Common
Imports Modulos

''' <summary>
''' Shows one service order, identified by the protocol and sub-protocol passed to the constructor,
''' and records its conclusion as approved or rejected. On load, LocalizarOS fills the fields from
''' table os, ListarHistorico lists the order's history, and CarregaDisjuntor fills the breaker list
''' only for code 30.09. The Concluir and Reprovar buttons check the conclusion date against the
''' opening date and call ConcluirOs. ConcluirOs updates os, writes the conclusion, rejection and
''' history records, and then applies side effects for each code to the consumer unit, its meter or
''' new follow-up orders. Closing the form refreshes an owning frmOrdemServico through its Pesquisar
''' method.
''' </summary>
Public Class frmOrdemServicoConclusao

    ''' <summary>
    ''' Together with sub_protocolo, this is the composite key (`id`, `id_sub`) of the order in
    ''' table os. It is concatenated into SQL without quotes, so it must hold numeric text.
    ''' </summary>
    Dim protocolo As String = ""
    ''' <summary>
    ''' The sub-protocol number of the order. It is also used as the `id_sub_parent` that child
    ''' orders point to when ConcluirOs looks for pending children.
    ''' </summary>
    Dim sub_protocolo As Integer = 0

    ''' <summary>
    ''' Stores the key before Load fires. The Load handler depends on both fields being set, because
    ''' LocalizarOS and ConcluirOs read them rather than taking the key from controls.
    ''' </summary>
    Public Sub New(ByVal pProtocolo As String, ByVal pSubProtocolo As Integer)
        ' This call is required by the designer.
        Me.InitializeComponent()

        ' Add any initialization after the InitializeComponent() call if necessary
        Me.protocolo = pProtocolo
        Me.sub_protocolo = pSubProtocolo

    End Sub

    ''' <summary>
    ''' Runs on every close, whether the close comes from btFechar or from the end of ConcluirOs, so
    ''' the owner's list is refreshed after a conclusion.
    ''' </summary>
    Private Sub frmOrdemServicoAgenda_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        If Not Me.Owner Is Nothing Then
            ' The owner is matched by its Name string, so only an owner named frmOrdemServico gets
            ' the refresh. Any other owner is just brought to the front.
            Select Case Owner.Name
                Case "frmOrdemServico"
                    ' Late-bound call, so the owner must expose a public method called Pesquisar.
                    ' Without it, the call fails at run time rather than at compile time.
                    CallByName(Owner, "Pesquisar", CallType.Method)
            End Select
            Me.Owner.BringToFront()
        End If

        ' Disposing here releases the form once it has closed, so each instance is used for a
        ' single order.
        Me.Dispose()

    End Sub

    ''' <summary>
    ''' Reads one row of os for the given key and copies its values into the controls. Nothing is
    ''' filled when the query fails or returns no row. Later steps read these controls back,
    ''' txtCodigo and txtCodigoComercial in particular, so this must run first.
    ''' </summary>
    Private Sub LocalizarOS(ByVal id_protocolo As String, ByVal id_sub As Integer)
        Dim rs As New ADODB.Recordset
        Dim strSql As String = ""
        Dim dataPrev As DateTime

        ' The class description comes from a correlated subquery on classificacao_comercial. It is
        ' NULL when no class matches, and ToString then yields an empty text.
        strSql = "SELECT data, id_class_comercial, (SELECT descricao FROM classificacao_comercial WHERE id = id_class_comercial) AS descricao_class_comercial, solicitante, descricao_motivo, prazo, ti, id_uc, id_reclamante, nome, historico, data_prevista_religamento, id_tipo_conclusao_os "
        strSql &= "FROM os "
        strSql &= "WHERE id = " & id_protocolo & " "
        strSql &= "AND id_sub = " & id_sub & " "
        If classMySQL.Consultar(strSql, rs, True, True) Then
            If rs.RecordCount > 0 Then
                txtCodigo.Text = id_protocolo
                txtSubCodigo.Text = id_sub
                ' Stored with seconds in this format, so btConcluir_Click and btReprovar_Click can
                ' parse it back with Convert.ToDateTime for the date check.
                txtDataSolicitacao.Text = Format(rs.Fields("data").Value, "dd/MM/yyyy HH:mm:ss")
                txtCodigoComercial.Text = rs.Fields("id_class_comercial").Value & ""
                txtDescrCodComercial.Text = rs.Fields("descricao_class_comercial").Value.ToString
                txtNomeSolicitante.Text = rs.Fields("solicitante").Value.ToString
                txtMotivo.Text = rs.Fields("descricao_motivo").Value.ToString
                ' An order refers either to a consumer unit or to a claimant. The label and value
                ' switch so that a single pair of controls shows whichever one is present.
                If Not IsDBNull(rs.Fields("id_uc").Value) Then
                    lblVar.Text = "Código UC:"
                    txtCodigoVar.Text = rs.Fields("id_uc").Value
                Else
                    lblVar.Text = "Cód Recl.:"
                    txtCodigoVar.Text = rs.Fields("id_reclamante").Value
                End If
                txtDescricaoVar.Text = rs.Fields("nome").Value.ToString
                txtTI.Text = rs.Fields("ti").Value.ToString
                txtPrazo.Text = rs.Fields("prazo").Value & ""
                txtHistorico.Text = rs.Fields("historico").Value.ToString

                'Mostra se for religação
                If txtCodigoComercial.Text = "30.12.06" Then
                    dtpReligamento.Value = rs.Fields("data_prevista_religamento").Value
                    dtpReligamento.Visible = True
                    lbReligacao.Visible = True
                Else
                    dtpReligamento.Enabled = False
                    dtpReligamento.Visible = False
                    lbReligacao.Visible = False
                End If

                ' The due date is the opening date plus prazo days. For example, an opening of
                ' 10/03/2024 14:00 with prazo 5 shows 15/03/2024. A NULL, zero or negative prazo
                ' shows "<Sem prazo>" instead.
                If Not IsDBNull(rs.Fields("prazo").Value) Then
                    If rs.Fields("prazo").Value > 0 Then
                        dataPrev = rs.Fields("data").Value
                        txtDataVencto.Text = Format(dataPrev.AddDays(rs.Fields("prazo").Value), "dd/MM/yyyy")
                    Else
                        txtDataVencto.Text = "<Sem prazo>"
                    End If
                Else
                    txtDataVencto.Text = "<Sem prazo>"
                End If

            End If
        End If

    End Sub

    ''' <summary>
    ''' The order of calls matters. ListarHistorico filters on txtCodigo.Text, and the 30.09 check
    ''' reads txtCodigoComercial.Text, and LocalizarOS sets both.
    ''' </summary>
    Private Sub frmOrdemServicoConclusao_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        LocalizarOS(protocolo, sub_protocolo)
        ListarHistorico()
        ' The breaker selector exists only for class 30.09, matching the 30.09 branch in
        ' ConcluirOs, which updates the meter's breaker from cmbDisjuntor.
        If txtCodigoComercial.Text = "30.09" Then
            Me.cmbDisjuntor.Enabled = True
            Me.cmbDisjuntor.Visible = True
            Me.CarregaDisjuntor()
        Else
            Me.cmbDisjuntor.Enabled = False
            Me.cmbDisjuntor.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Lists the notes of the schedule entry in os_agenda that belongs to this order, newest first.
    ''' Each row becomes id, date, time and description. When no schedule entry is found, the lookup
    ''' returns the default 0 and the list is left empty.
    ''' </summary>
    Private Sub ListarNotasServico(ByVal pProtocolo As Long, ByVal pSubProtocolo As Integer)
        Dim idAgendamento As Integer

        Dim rs As New ADODB.Recordset
        Dim strSql As String = ""

        lvNotasServico.Items.Clear()

        ' The filter is built from the form fields protocolo and sub_protocolo, not from the
        ' method parameters.
        idAgendamento = GetValorCampoTabela("`id`", "`os_agenda`", "`protocolo` = " & protocolo & " AND `sub_protocolo` = " & sub_protocolo, 0, True)

        If idAgendamento > 0 Then

            strSql = "SELECT `id`, `data_hora`, `descricao` "
            strSql &= "FROM `os_agenda_notas` "
            strSql &= "WHERE `id_os_agenda` = " & idAgendamento & " "
            strSql &= "ORDER BY `data_hora` DESC "
            If classMySQL.Consultar(strSql, rs, True, True) Then
                While Not rs.EOF
                    lvNotasServico.Items.Add(rs.Fields("id").Value)
                    lvNotasServico.Items(lvNotasServico.Items.Count - 1).SubItems.Add(Format(rs.Fields("data_hora").Value, "dd/MM/yyyy"))
                    lvNotasServico.Items(lvNotasServico.Items.Count - 1).SubItems.Add(Format(rs.Fields("data_hora").Value, "HH:mm:ss"))
                    lvNotasServico.Items(lvNotasServico.Items.Count - 1).SubItems.Add(rs.Fields("descricao").Value.ToString)

                    rs.MoveNext()
                End While
            End If

        End If

    End Sub

    ''' <summary>
    ''' Fills lvHistorico with all history rows whose `id_atendimento` equals the protocol, newest
    ''' first. The date and the time go into separate columns.
    ''' </summary>
    Private Sub ListarHistorico()
        Dim rs As New ADODB.Recordset
        Dim strSql As String = ""

        lvHistorico.Items.Clear()

        strSql = "SELECT `data`, `historico` "
        strSql &= "FROM `os_historico` "
        ' The filter uses the protocol alone, without the sub-protocol, so history from every
        ' sub-order of the same protocol appears together.
        strSql &= "WHERE `id_atendimento` = " & txtCodigo.Text & " "
        strSql &= "ORDER BY `data` DESC "
        If classMySQL.Consultar(strSql, rs, True, True) Then
            While Not rs.EOF
                lvHistorico.Items.Add(Format(rs.Fields("data").Value, "dd/MM/yyyy"))
                lvHistorico.Items(lvHistorico.Items.Count - 1).SubItems.Add(Format(rs.Fields("data").Value, "HH:mm:ss"))
                lvHistorico.Items(lvHistorico.Items.Count - 1).SubItems.Add(rs.Fields("historico").Value.ToString)
                rs.MoveNext()
            End While
        End If

    End Sub

    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub btConcluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btConcluir.Click

        ' Only a conclusion strictly earlier than the opening is rejected, so a conclusion equal
        ' to the opening time passes this check.
        If dtpConclusao.Value < Convert.ToDateTime(txtDataSolicitacao.Text) Then
            MsgBox("A data e hora de conclusão deve ser maior do que a data e hora de abertura da OS!", MsgBoxStyle.Exclamation, "Atenção")
        Else
            ConcluirOs(True)
        End If

    End Sub

    ''' <summary>
    ''' Rejection asks for confirmation first, with No as the default button, and then applies the
    ''' same date rule as btConcluir_Click.
    ''' </summary>
    Private Sub btReprovar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btReprovar.Click
        Dim frmMotivo As frmOrdemServicoConclusaoMotivoReprovacao
        Dim idUC As Integer, idConsumidor As Integer, idReclamante As Integer

        If MsgBox("Deseja concluir com Reprovação?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then

            If dtpConclusao.Value < Convert.ToDateTime(txtDataSolicitacao.Text) Then
                MsgBox("A data e hora de conclusão deve ser maior do que a data e hora de abertura da OS!", MsgBoxStyle.Exclamation, "Atenção")
                Exit Sub
            End If

            ' These identifiers are read only to hand them to the rejection-reason form in the
            ' 30.01.01 branch. ConcluirOs reads them again itself.
            idUC = GetValorCampoTabela("`id_uc`", "`os`", "`id` = " & protocolo & " AND `id_sub` = " & sub_protocolo, 0, True)
            idConsumidor = GetValorCampoTabela("`id_consumidor`", "`os`", "`id` = " & protocolo & " AND `id_sub` = " & sub_protocolo, 0, True)
            idReclamante = GetValorCampoTabela("`id_reclamante`", "`os`", "`id` = " & protocolo & " AND `id_sub` = " & sub_protocolo, 0, True)

            ' For code 30.01.01, rejection goes through frmOrdemServicoConclusaoMotivoReprovacao,
            ' shown non-modally with this form as its owner. Every other code is concluded as
            ' rejected right away.
            If txtCodigoComercial.Text = "30.01.01" Then '30.01.01-FORNECIMENTO FORA DA CONCESSÃO

                frmMotivo = New frmOrdemServicoConclusaoMotivoReprovacao(protocolo, sub_protocolo, txtCodigoComercial.Text, txtDescrCodComercial.Text, idUC, idConsumidor, idReclamante)
                frmMotivo.Show(Me)

            Else

                Call ConcluirOs(False)

            End If

        End If

    End Sub

    ''' <summary>
    ''' Concludes the order as approved (True) or rejected (False). The steps run in a fixed order:
    ''' a pending-child check for 30.12.08, the os update, rejection and history records, the
    ''' os_conclusion row, and finally the side effects of approval for each code. The form closes
    ''' at the end, except when the pending check aborts.
    ''' </summary>
    Public Sub ConcluirOs(ByVal aprovada As Boolean)
        Dim rs As New ADODB.Recordset
        Dim strSql As String = "", concluir_pendentes As String
        Dim idUC As Integer, idConsumidor As Integer, idReclamante As Integer

        Dim liga_up As Integer
        Dim desliga_up As String
        Dim ti_os As String
        Dim novo_protocolo As Integer

        Select Case txtCodigoComercial.Text
            ' A 30.12.08 order cannot be concluded while its child orders of class 30.12.06 are
            ' still open. Class 30.01.01 children are checked as well when the setting
            ' atendimento.30.12.08.AbrirVistoria is "S".
            Case "30.12.08"
                'Verifica se existem OS em aberto
                strSql = "SELECT `id_sub`, `descr_class_comercial` "
                strSql &= "FROM `os` "
                strSql &= "WHERE `id` = " & protocolo & " "
                strSql &= "AND `id_sub_parent` = " & sub_protocolo & " "
                ' The IIf closes the parenthesis of the class condition in both cases. With the
                ' setting at "S", the clause becomes (`id_class_comercial` = '30.12.06' or
                ' `id_class_comercial`='30.01.01').
                strSql &= "AND (`id_class_comercial` = '30.12.06' " & IIf(classPrincipal.GetConfig("atendimento.30.12.08.AbrirVistoria", Nothing, "", "") = "S", " or `id_class_comercial`='30.01.01')", ")") & " "
                strSql &= "AND `data_conclusao` IS NULL "
                strSql &= "AND `data_cancelamento` IS NULL "
                If classMySQL.Consultar(strSql, rs, True, True) Then
                    If rs.RecordCount > 0 Then
                        'Pega as OS Pendentes
                        concluir_pendentes = ""
                        While Not rs.EOF
                            ' Each pending child is listed as protocol-sub : description, for
                            ' example "123-3 : RELIGAÇÃO", one per line.
                            concluir_pendentes = concluir_pendentes & protocolo & "-" & rs.Fields("id_sub").Value.ToString & " : " & rs.Fields("descr_class_comercial").Value.ToString & vbNewLine
                            rs.MoveNext()
                        End While
                        MsgBox("Existe(m) ordem(ns) de serviço em aberto para o protocolo de atendimento " & protocolo & "!" & vbNewLine & vbNewLine & concluir_pendentes & vbNewLine & "É necessário encerrá-las antes de concluir a ordem de serviço de Troca de Local de Padrão.", MsgBoxStyle.Exclamation)
                        rs.Close()
                        ' Leaving here skips Me.Close at the end, so the form stays open for the
                        ' user after the pending orders are listed.
                        Exit Sub
                    End If
                    rs.Close()
                End If
        End Select

        strSql = "UPDATE `os` SET "
        strSql &= "`data_conclusao` = '" & Format(dtpConclusao.Value, "yyyy-MM-dd HH:mm:ss") & "', "
        If aprovada = False Then
            ' MySQL evaluates single-table UPDATE assignments left to right, so `data_reprovacao`
            ' receives the conclusion date set just before it.
            strSql &= "`data_reprovacao` = `data_conclusao`, "
        End If
        strSql &= "`status` = 'Concluída', "
        If aprovada = True Then
            strSql &= "`status_sub` = 'Aprovada' "
        Else
            strSql &= "`status_sub` = 'Reprovada' "
        End If
        strSql &= "WHERE `id` = " & protocolo & " "
        strSql &= "AND `id_sub` = " & sub_protocolo & " "
        Select Case txtCodigoComercial.Text
            ' For 30.13.02 the update also requires the stored class to match, so a row whose
            ' class differs is not updated.
            Case "30.13.02" 'Extração de padrão
                strSql &= "AND `id_class_comercial` = '" & SetStringMySql(txtCodigoComercial.Text, True) & "' "
        End Select
        ' Every record and side effect below depends on the os update succeeding. When it fails,
        ' only the error message is shown before the form closes.
        If classMySQL.Executar(strSql, True, True, 0) Then
            'Insere um registro de devolução em uma tabela em separado
            If aprovada = False Then
                'So insere se estiver reprovado
                strSql = "INSERT "
                strSql &= "INTO `os_reprovacao` SET "
                strSql &= "`protocolo` = " & protocolo & ", "
                strSql &= "`sub_protocolo` = " & sub_protocolo & ", "
                ' The rejection reason is the observation text. Its timestamp is the chosen
                ' conclusion date, and `data_hora_usuario` copies that value through the column
                ' reference.
                strSql &= "`motivo` = '" & SetStringMySql(txtOBS.Text, False) & "', "
                strSql &= "`data_hora` = '" & Format(dtpConclusao.Value, "yyyy-MM-dd HH:mm:ss") & "', "
                strSql &= "`data_hora_usuario` = `data_hora`, "
                strSql &= "`id_usuario` = " & usuario.id & " "
                If Not classMySQL.Executar(strSql, True, True, 0) Then
                    MsgBox("Ocorreu um erro ao gravar o motivo da reprovação!", MsgBoxStyle.Exclamation)
                End If
            End If

            'LANÇA O HISTÓRICO DA OS
            idUC = GetValorCampoTabela("`id_uc`", "`os`", "`id` = " & protocolo & " AND `id_sub` = " & sub_protocolo, 0, True)
            idConsumidor = GetValorCampoTabela("`id_consumidor`", "`os`", "`id` = " & protocolo & " AND `id_sub` = " & sub_protocolo, 0, True)
            idReclamante = GetValorCampoTabela("`id_reclamante`", "`os`", "`id` = " & protocolo & " AND `id_sub` = " & sub_protocolo, 0, True)

            ' The first history line always records the outcome, for example "{123-2}
            ' 30.12.06-RELIGAÇÃO: ORDEM DE SERVIÇO CONCLUÍDA C/ APROVAÇÃO". A second line is added
            ' only when there is an observation.
            GravarHistoricoOs("{" & protocolo & "-" & sub_protocolo & "} " & txtCodigoComercial.Text & "-" & txtDescrCodComercial.Text & ": ORDEM DE SERVIÇO CONCLUÍDA " & IIf(aprovada = True, "C/ APROVAÇÃO", "C/ REPROVAÇÃO"), idUC, idConsumidor, idReclamante, protocolo, sub_protocolo, "0")
            If txtOBS.Text.Length > 0 Then
                GravarHistoricoOs("{" & protocolo & "-" & sub_protocolo & "} " & txtCodigoComercial.Text & "-" & txtDescrCodComercial.Text & ": " & txtOBS.Text, idUC, idConsumidor, idReclamante, protocolo, sub_protocolo, "0")
            End If

            'Grava o registro da conclusão
            strSql = "INSERT INTO `os_conclusao` SET "
            strSql &= "`id` = " & protocolo & ", "
            strSql &= "`id_sub` = " & sub_protocolo & ", "
            strSql &= "`data` = '" & Format(dtpConclusao.Value, "yyyy-MM-dd HH:mm:ss") & "', "
            strSql &= "`id_class_comercial` = '" & SetStringMySql(txtCodigoComercial.Text, True) & "', "
            strSql &= "`descr_class_comercial` = '" & SetStringMySql(txtDescrCodComercial.Text, True) & "', "
            strSql &= "`historico` = '" & SetStringMySql(txtOBS.Text, True) & "', "
            strSql &= "`justificativa` = '" & SetStringMySql(txtJustificativa.Text, True) & "', "
            strSql &= "`procedente` = " & IIf(aprovada = True, 1, 0) & ", "
            strSql &= "`data_hora_usuario` = `data`, "
            ' The optional seal and capacity columns are added only when filled. Each one ends
            ' with a comma, and `id_usuario` always comes last, so the SET list never ends with a
            ' trailing comma.
            If txtLacreCaixa.Text.Length > 0 Then
                strSql &= "`medidor_lacre_caixa` = '" & SetStringMySql(txtLacreCaixa.Text, True) & "', "
            End If
            If txtLacreMedidor.Text.Length > 0 Then
                strSql &= "`medidor_lacre` = '" & SetStringMySql(txtLacreMedidor.Text, True) & "', "
            End If
            If txtLacreOutros.Text.Length > 0 Then
                strSql &= "`medidor_outros_lacres` = '" & SetStringMySql(txtLacreOutros.Text, True) & "', "
            End If
            If txtCapacidade.Text.Length > 0 Then
                strSql &= "`medidor_capacidade` = '" & SetStringMySql(txtCapacidade.Text, True) & "', "
            End If
            strSql &= "`id_usuario` = " & usuario.id & " "
            classMySQL.Executar(strSql, True, True, 0)

            ' The side effects that alter the consumer unit, the meter or follow-up orders run
            ' only for approved conclusions.
            If aprovada = True Then
                'EXTRA A CORREÇÃO DO DISJUNTOR QDO FOR SITUAÇÃO ESPECIAL
                Select Case txtCodigoComercial.Text
                    Case "30.09"
                        ' Without a selected breaker, nothing is changed.
                        If cmbDisjuntor.SelectedIndex > -1 Then
                            strSql = "UPDATE `" & classPrincipal.strBD_Medicao & "`.`medidor` `m` SET "
                            ' Relies on the zero-padded three-digit prefix written by
                            ' CarregaDisjuntor. For example, "007 - 40A" yields 007, which the SQL
                            ' reads as 7.
                            strSql &= "`id_disjuntor` = " & Strings.Left(cmbDisjuntor.Text, 3) & ", "
                            ' The subquery reads `id_disjuntor` after its assignment in the same
                            ' UPDATE, so the description matches the new breaker. The meter is the
                            ' one linked to the order's consumer unit.
                            strSql &= "`descricao_disjuntor` = (SELECT `descricao` FROM `" & classPrincipal.strBD_Medicao & "`.`disjuntor` WHERE `disjuntor`.`id` = `id_disjuntor`) "
                            strSql &= "WHERE `m`.`id` = (SELECT `uc`.`id_medidor` FROM `uc` WHERE `uc`.`id` = " & idUC & ") "

                            If Not classMySQL.Executar(strSql, True, True, 0) Then
                                MsgBox("Ocorreu um erro ao gravar os dados do disjuntor!", MsgBoxStyle.Exclamation)
                            End If
                        End If

                    Case "30.12.06" '30.12.06-RELIGAÇÃO
                        ' Each change to uc in this method is bracketed by SalvarAuditoria calls
                        ' with "O" before it and "U" after it, for the same unit and order.
                        SalvarAuditoria("uc", idUC, "O", protocolo, sub_protocolo, txtCodigoComercial.Text)
                        strSql = "UPDATE `uc` SET `situacao` = 'D' WHERE `id` = " & idUC & " "
                        classMySQL.Executar(strSql, True, True, 0)
                        SalvarAuditoria("uc", idUC, "U", protocolo, sub_protocolo, txtCodigoComercial.Text)

                        'Formata query para obter os dados
                        strSql = "SELECT id_sub_parent, "
                        strSql &= "(SELECT id_class_comercial FROM os os2 WHERE os2.id = os.id AND os2.id_sub = os.id_sub_parent) AS id_class_comercial_parent, "
                        strSql &= "ti, data_prevista_religamento "
                        strSql &= "FROM os "
                        strSql &= "WHERE id = " & protocolo & " "
                        strSql &= "AND id_sub = " & sub_protocolo & " "
                        strSql &= "AND id_uc = " & idUC & " "

                        ' Reads the parent sub-order and its class. A follow-up 30.12.07 order is
                        ' opened only when this order has a parent and that parent is a 30.12.08.
                        If classMySQL.Consultar(strSql, rs, True, True) Then
                            If rs.RecordCount > 0 Then
                                'Obtem dados usados para abrir OS de relacionada
                                liga_up = Val(rs.Fields("id_sub_parent").Value.ToString)
                                If liga_up > 0 Then
                                    desliga_up = rs.Fields("id_class_comercial_parent").Value.ToString
                                    If desliga_up = "30.12.08" Then
                                        'Obtem o TI da ordem de serviço
                                        ti_os = rs.Fields("ti").Value.ToString

                                        'Insere registro de abertura de ligação
                                        InserirRegistro(protocolo, "30.12.07", "I", 0, 0, "", 0, "", 0, "", "")

                                        'Obtem o numero da nova OS
                                        novo_protocolo = AbrirOS(protocolo, idConsumidor, "30.12.07", txtNomeSolicitante.Text, txtOBS.Text, idUC, ti_os, 0, "", 0, "", 0, 0)
                                        GravarHistoricoOs("{" & protocolo & "-" & novo_protocolo & "} 30.12.07-RELIGAÇÃO PROGRAMADA: INCLUÍDA", idUC, idConsumidor, 0, protocolo, novo_protocolo, "0")

                                        'Insere registro de conclusão de ligação
                                        InserirRegistro(protocolo, "30.12.07", "F", 0, 0, "", 0, "", 0, "", "")

                                        'Formata o comando SQL de update na os que chama a religação programada
                                        strSql = "UPDATE `os` SET "
                                        ' Writes back the parent sub-order that was just read,
                                        ' together with the reconnection date from dtpReligamento,
                                        ' the picker shown only for 30.12.06.
                                        strSql &= "`id_sub_parent` = " & liga_up & ", "
                                        strSql &= "`data_prevista_religamento` = '" & Format(dtpReligamento.Value, "yyyy-MM-dd HH:mm:ss") & "' "
                                        strSql &= "WHERE `id` = " & protocolo & " "
                                        strSql &= "AND `id_sub` = " & sub_protocolo & " "

                                        'Atualiza a OS de religação
                                        classMySQL.Executar(strSql, True, True, 0)
                                    End If
                                End If
                            End If
                        End If

                    Case "30.12.07"
                        'Na correção do check-list não havia a opção 30-RELIGAÇÃO,
                        'por isto o operador errava na hora de consultar a situação
                        'da unidade consumidora.

                        'Desta forma, é setado a situação L-LIGADO para esta imprevidência
                        SalvarAuditoria("uc", idUC, "O", protocolo, sub_protocolo, txtCodigoComercial.Text)
                        strSql = "UPDATE `uc` SET `situacao` = 'L' WHERE `id` = " & idUC & " "
                        classMySQL.Executar(strSql, True, True, 0)
                        SalvarAuditoria("uc", idUC, "U", protocolo, sub_protocolo, txtCodigoComercial.Text)

                    ' A definitive disconnection detaches the meter and the branch line when
                    ' present, and then sets the unit's situation to 'I'. The variable liga_up is
                    ' reused, first for the meter id and then for the branch line id.
                    Case "30.12.12" '30.12.12-DESLIGAMENTO DEFINITIVO
                        'Faz o desligamento do medidor
                        liga_up = GetValorCampoTabela("id_medidor", "uc", "id = " & idUC, 0, True)
                        If liga_up > 0 Then
                            SalvarAuditoria("uc", idUC, "O", protocolo, sub_protocolo, txtCodigoComercial.Text)
                            strSql = "UPDATE `uc` SET "
                            strSql &= "`id_medidor` = NULL, "
                            strSql &= "`numero_medidor` = NULL "
                            strSql &= "WHERE `id` = " & idUC & " "
                            If Not classMySQL.Executar(strSql, True, True, 0) Then
                                MsgBox("Ocorreu um erro ao remover o medidor da unidade consumidora!", MsgBoxStyle.Exclamation)
                            End If
                            SalvarAuditoria("uc", idUC, "U", protocolo, sub_protocolo, txtCodigoComercial.Text)

                            ' The detached meter is updated in the measurement database named by
                            ' classPrincipal.strBD_Medicao.
                            strSql = "UPDATE `" & classPrincipal.strBD_Medicao & "`.`medidor` SET "
                            strSql &= "`situacao` = 'V' "
                            strSql &= "WHERE `id` = " & liga_up & " "
                            If Not classMySQL.Executar(strSql, True, True, 0) Then
                                MsgBox("Ocorreu um erro ao alterar a situação do medidor de código " & liga_up & "!", MsgBoxStyle.Exclamation)
                            End If

                            ' Phase and meter type are read after the meter has been detached from
                            ' the unit, and passed on to SalvarRelMedidores with the order's data
                            ' and the conclusion date.
                            Dim fase As String = GetValorCampoTabela("descricao_tipo_fase", classPrincipal.strBD_Medicao & ".`medidor`", "id = " & liga_up, "", True)
                            Dim tipo As String = GetValorCampoTabela("descricao_tipo_medidor", classPrincipal.strBD_Medicao & ".`medidor`", "id = " & liga_up, "", True)

                            Call modPrincipal.SalvarRelMedidores(protocolo, sub_protocolo, liga_up, idUC, idConsumidor, -1, fase, tipo, txtCodigoComercial.Text, txtDescrCodComercial.Text, txtTI.Text, dtpConclusao.Text)
                        End If

                        'Faz o desligamento do ramal
                        liga_up = GetValorCampoTabela("id_ramal", "uc", "id = " & idUC, 0, True)
                        If liga_up > 0 Then
                            SalvarAuditoria("uc", idUC, "O", protocolo, sub_protocolo, txtCodigoComercial.Text)
                            strSql = "UPDATE `uc` SET "
                            strSql &= "`id_ramal` = NULL "
                            strSql &= "WHERE `id` = " & idUC & " "
                            If Not classMySQL.Executar(strSql, True, True, 0) Then
                                MsgBox("Ocorreu um erro ao remover o ramal da unidade consumidora!", MsgBoxStyle.Exclamation)
                            End If
                            SalvarAuditoria("uc", idUC, "U", protocolo, sub_protocolo, txtCodigoComercial.Text)

                        End If

                        'Faz a alteração da situação da UC para DESLIGADO DEFINITIVAMENTE
                        SalvarAuditoria("uc", idUC, "O", protocolo, sub_protocolo, txtCodigoComercial.Text)
                        strSql = "UPDATE `uc` SET `situacao` = 'I' WHERE `id` = " & idUC & " "
                        classMySQL.Executar(strSql, True, True, 0)
                        SalvarAuditoria("uc", idUC, "U", protocolo, sub_protocolo, txtCodigoComercial.Text)

                    Case "30.13.06" '30.13.06-DESLACRAR MEDIÇÃO
                        ' The follow-up order is opened only when the description text matches
                        ' exactly. Unlike the 30.12.07 call, AbrirOS receives sub_protocolo where
                        ' that call passes 0.
                        If txtDescrCodComercial.Text = "Deslacrar medição" Then
                            'Abre a OS de lacrar medição
                            InserirRegistro(protocolo, "30.13.04", "I", 0, 0, "", 0, "", 0, "", "")

                            'Obtem o protocolo da nova OS
                            novo_protocolo = AbrirOS(protocolo, idConsumidor, "30.13.04", txtNomeSolicitante.Text, txtOBS.Text, idUC, txtTI.Text, 0, "", 0, "", sub_protocolo, 0)
                            GravarHistoricoOs("{" & protocolo & "-" & novo_protocolo & "} 30.13.04-LACRAR MEDIÇÃO: INCLUÍDA", idUC, idConsumidor, 0, protocolo, novo_protocolo, "0")

                            'Insere registro de conclusão
                            InserirRegistro(protocolo, "30.13.04", "F", 0, 0, "", 0, "", 0, "", "")
                        End If

                    ' Besides setting the situation to 'C', a cut writes its own history line and
                    ' informs modFatwin with the same letter and the conclusion date.
                    Case "30.12.13" 'CORTE
                        'Tratamento de corte
                        SalvarAuditoria("uc", idUC, "O", protocolo, sub_protocolo, txtCodigoComercial.Text)
                        strSql = "UPDATE `uc` SET `situacao` = 'C' WHERE `id` = " & idUC & " "
                        classMySQL.Executar(strSql, True, True, 0)
                        SalvarAuditoria("uc", idUC, "U", protocolo, sub_protocolo, txtCodigoComercial.Text)
                        GravarHistoricoOs("{" & protocolo & "-" & sub_protocolo & "} " & txtCodigoComercial.Text & "-" & txtDescrCodComercial.Text & ": Situação alterada para CORTADO", idUC, idConsumidor, 0, protocolo, sub_protocolo, "0")
                        'ATUALIZA A SITUAÇÃO DO FAT NA TABELA
                        modFatwin.FW_AtualizaSituacaoUnidade(idUC, "C", dtpConclusao.Value, "OS", "N", -1)

                End Select
            End If
        Else
            MsgBox("Ocorreu um erro ao concluir a ordem de serviço!", MsgBoxStyle.Critical)
        End If

        ' Reached after a success or a failure of the os update, which triggers the FormClosed
        ' refresh of the owner.
        Me.Close()

    End Sub

    ''' <summary>
    ''' The character filter for the capacity field is applied by modPrincipal.SomenteInteger.
    ''' </summary>
    Private Sub SomenteInteger_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCapacidade.KeyPress
        modPrincipal.SomenteInteger(e.KeyChar)
    End Sub

    Private Sub ExecutarGotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCapacidade.GotFocus
        ' Late-bound call on sender, so the whole capacity text is selected on focus and typing
        ' replaces it.
        sender.SelectAll()
    End Sub

    ''' <summary>
    ''' Lists the active breakers as "id - description", with the id formatted as "000", for example
    ''' "007 - 40A". ConcluirOs parses that prefix back, so the format must stay aligned with it.
    ''' </summary>
    Private Sub CarregaDisjuntor()
        Dim rs As New ADODB.Recordset
        Dim strSql As String = ""

        cmbDisjuntor.Items.Clear()
        strSql = "SELECT `id`, `descricao` "
        strSql &= "FROM `" & classPrincipal.strBD_Medicao & "`.`disjuntor` "
        strSql &= "WHERE `ativo` = 1 "
        If classMySQL.Consultar(strSql, rs, True, True) Then
            If rs.RecordCount > 0 Then
                While Not rs.EOF
                    cmbDisjuntor.Items.Add(Format(rs.Fields("id").Value, "000") & " - " & rs.Fields("descricao").Value.ToString)
                    rs.MoveNext()
                End While
            End If
        End If
    End Sub

End Class
