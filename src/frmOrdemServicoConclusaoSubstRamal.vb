Imports System.ComponentModel
Imports Modulos

Public Class frmOrdemServicoConclusaoSubstRamal

    ''' <summary>
    ''' Protocol number of the service order, set by the constructor. It is placed as-is into every
    ''' query and update in this form as the `os` id.
    ''' </summary>
    Dim protocolo As String = ""
    ''' <summary>
    ''' Sub-protocol number, paired with the protocol above; together they identify the single `os`
    ''' row that this form loads and concludes.
    ''' </summary>
    Dim sub_protocolo As Integer = 0

    Sub New(ByVal pProtocolo As String, ByVal pSubProtocolo As Integer)

        ' Chamada necessária pelo Windows Form Designer.
        InitializeComponent()

        ' Adicione qualquer inicialização após a chamada InitializeComponent().
        protocolo = pProtocolo
        sub_protocolo = pSubProtocolo

    End Sub

    ''' <summary>
    ''' On close, an owner named frmOrdemServico has its Pesquisar method called late-bound so its
    ''' list refreshes with the new status. Any owner is brought to the front, and the form disposes
    ''' itself. ConcluirOs ends with Me.Close, so a conclusion also passes through here.
    ''' </summary>
    Private Sub frmOrdemServicoAgenda_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If Me.Owner IsNot Nothing Then
            Select Case Me.Owner.Name
                Case "frmOrdemServico"
                    ' Pesquisar is looked up by name at run time, so renaming that method on the
                    ' owner form only fails when this line runs.
                    CallByName(Me.Owner, "Pesquisar", CallType.Method)
            End Select
            Me.Owner.BringToFront()
        End If
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Loads the order's header fields into the form's text boxes with one query on `os`. The
    ''' commercial class description comes from a correlated subquery. When no row matches, the
    ''' boxes keep their previous contents, including txtCodigo, which ListarHistorico reads next.
    ''' </summary>
    Private Sub LocalizarOS(ByVal id_protocolo As String, ByVal id_sub As Integer)
        Dim strSQL As String
        Dim rst As ADODB.Recordset
        Dim prazo As Date

        strSQL = "select data,id_class_comercial,(select descricao from classificacao_comercial " & _
                 "where id=id_class_comercial) as descricao_class_comercial,solicitante,descricao_motivo,prazo,ti,id_uc,id_reclamante,nome,historico " & _
                 "from os " & _
                 "where id=" & id_protocolo & _
                 " and id_sub=" & id_sub
        rst = New ADODB.Recordset
        ' The recordset is filled only when Consultar returns True; a failed query leaves every
        ' field untouched.
        If classMySQL.Consultar(strSQL, rst, True, True) Then
            If rst.RecordCount > 0 Then
                txtCodigo.Text = id_protocolo
                txtSubCodigo.Text = id_sub
                ' This text is parsed back by ConcluirOs to check the conclusion date, so it holds
                ' the full date and time, not only the date.
                txtDataSolicitacao.Text = Format(rst.Fields("data").Value, "dd/MM/yyyy HH:mm:ss")
                ' Appending an empty string turns a DBNull value into "" instead of raising an
                ' error on conversion.
                txtCodigoComercial.Text = rst.Fields("id_class_comercial").Value & ""
                txtDescrCodComercial.Text = rst.Fields("descricao_class_comercial").Value.ToString
                txtNomeSolicitante.Text = rst.Fields("solicitante").Value.ToString
                txtMotivo.Text = rst.Fields("descricao_motivo").Value.ToString
                ' An order is tied either to a consumer unit or to a claimant. The label and code
                ' box switch so one pair of controls shows whichever exists, with the unit taking
                ' precedence.
                If Not IsDBNull(rst.Fields("id_uc").Value) Then
                    lblVar.Text = "Código UC:"
                    txtCodigoVar.Text = CStr(rst.Fields("id_uc").Value)
                Else
                    lblVar.Text = "Cód Recl.:"
                    txtCodigoVar.Text = CStr(rst.Fields("id_reclamante").Value)
                End If
                txtDescricaoVar.Text = rst.Fields("nome").Value.ToString
                txtTI.Text = rst.Fields("ti").Value.ToString
                txtPrazo.Text = rst.Fields("prazo").Value & ""
                txtHistorico.Text = rst.Fields("historico").Value.ToString
                ' The due date is the opening date plus prazo days. For example, opened 10/03/2024
                ' 14:00 with prazo 5 gives 15/03/2024. A null or non-positive prazo shows "<Sem
                ' prazo>" instead.
                If Not IsDBNull(rst.Fields("prazo").Value) Then
                    If rst.Fields("prazo").Value > 0 Then
                        prazo = rst.Fields("data").Value
                        txtDataVencto.Text = Format(prazo.AddDays(rst.Fields("prazo").Value), "dd/MM/yyyy")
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
    ''' LocalizarOS must run first because ListarHistorico builds its query from txtCodigo, which
    ''' LocalizarOS fills.
    ''' </summary>
    Private Sub frmOrdemServicoConclusao_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.LocalizarOS(protocolo, sub_protocolo)
        Me.ListarHistorico()
    End Sub

    ''' <summary>
    ''' Lists the service notes of the order's agenda entry, newest first. It first looks up the
    ''' `os_agenda` id for the form's protocol and sub-protocol, then reads that entry's notes.
    ''' </summary>
    Private Sub ListarNotasServico(ByVal pProtocolo As Long, ByVal pSubProtocolo As Integer)
        Dim strSQL As String = ""
        Dim rst As New ADODB.Recordset
        Dim idOsAgenda As Integer

        Me.lvNotasServico.Items.Clear()

        ' GetValorCampoTabela is given 0 as the fallback, so an order with no agenda entry yields
        ' 0 and the list stays empty.
        idOsAgenda = classPrincipal.GetValorCampoTabela("`id`", "`os_agenda`", "`protocolo` = " & protocolo & " AND `sub_protocolo` = " & sub_protocolo, 0, True)
        If idOsAgenda > 0 Then
            strSQL = "SELECT `id`, `data_hora`, `descricao` "
            strSQL &= "FROM `os_agenda_notas` "
            strSQL &= "WHERE `id_os_agenda` = " & idOsAgenda & " "
            strSQL &= "ORDER BY `data_hora` DESC "
            If classMySQL.Consultar(strSQL, rst, True, True) Then
                Do While Not rst.EOF
                    ' Each note becomes one row: its id in the first column, then date, time and
                    ' description as subitems. The subitems are attached to the last item added.
                    Me.lvNotasServico.Items.Add(rst.Fields("id").Value)
                    Me.lvNotasServico.Items(Me.lvNotasServico.Items.Count - 1).SubItems.Add(Format(rst.Fields("data_hora").Value, "dd/MM/yyyy"))
                    Me.lvNotasServico.Items(Me.lvNotasServico.Items.Count - 1).SubItems.Add(Format(rst.Fields("data_hora").Value, "HH:mm:ss"))
                    Me.lvNotasServico.Items(Me.lvNotasServico.Items.Count - 1).SubItems.Add(rst.Fields("descricao").Value.ToString)
                    rst.MoveNext()
                Loop
            End If
        End If

    End Sub

    ''' <summary>
    ''' Fills the history list with the `os_historico` entries whose `id_atendimento` is the order
    ''' code in txtCodigo, newest first. Date and time of each entry go in separate columns.
    ''' </summary>
    Private Sub ListarHistorico()
        Dim strSQL As String = ""
        Dim rst As New ADODB.Recordset

        Me.lvHistorico.Items.Clear()

        strSQL = "SELECT `data`, `historico` "
        strSQL &= "FROM `os_historico` "
        strSQL &= "WHERE `id_atendimento` = " & Me.txtCodigo.Text & " "
        strSQL &= "ORDER BY `data` DESC "

        If classMySQL.Consultar(strSQL, rst, True, True) Then
            Do While Not rst.EOF
                Me.lvHistorico.Items.Add(Format(rst.Fields("data").Value, "dd/MM/yyyy"))
                Me.lvHistorico.Items(Me.lvHistorico.Items.Count - 1).SubItems.Add(Format(rst.Fields("data").Value, "HH:mm:ss"))
                Me.lvHistorico.Items(Me.lvHistorico.Items.Count - 1).SubItems.Add(rst.Fields("historico").Value.ToString)
                rst.MoveNext()
            Loop
        End If

    End Sub

    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub btConcluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btConcluir.Click
        Me.ConcluirOs(True)
    End Sub

    Private Sub btReprovar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btReprovar.Click
        ' DefaultButton2 makes "No" the default answer, so pressing Enter does not conclude with
        ' rejection by accident.
        If MsgBox("Deseja concluir com Reprovação?", _
                  MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
            Me.ConcluirOs(False)
        End If
    End Sub

    ''' <summary>
    ''' Concludes the order as approved (a new service line is swapped in) or rejected. It validates
    ''' the input, then runs every database write inside one transaction. It commits only when the
    ''' tracked writes succeed, and closes the form either way.
    ''' </summary>
    Private Sub ConcluirOs(aprovada As Boolean)
        Dim strSQL As String
        Dim idUC, idRamal, idRamalAnterior As Integer
        Dim idConsumidor, idReclamante As Integer
        Dim retorno As Integer
        Dim ok As Boolean

        If Not aprovada Then

        Else
            ' Only an approval needs a new service line. The code must be a non-empty integer, and
            ' idRamal receives the parsed value used in the updates below.
            If Me.txtCodigoRamal.Text.Length <= 0 OrElse Not Integer.TryParse(Me.txtCodigoRamal.Text, idRamal) Then
                MsgBox("É necessário informar o novo ramal antes de concluir.", MsgBoxStyle.Exclamation, "Atenção")
                Me.txtCodigoRamal.Focus()
                Return
            End If
        End If


        ' The conclusion may not come before the opening date. That date is parsed from the text
        ' LocalizarOS wrote into txtDataSolicitacao.
        If Me.dtpConclusao.Value < Convert.ToDateTime(Me.txtDataSolicitacao.Text) Then
            MsgBox("A data e hora de conclusão deve ser maior do que a data e hora de abertura da OS!", _
                   MsgBoxStyle.Exclamation, "Atenção")
            Exit Sub
        End If

        strSQL = ""
        strSQL = "UPDATE `os` SET "
        strSQL &= "`data_conclusao` = '" & Format(Me.dtpConclusao.Value, "yyyy-MM-dd HH:mm:ss") & "', "
        If Not aprovada Then
            ' MySQL evaluates single-table UPDATE assignments left to right. `data_conclusao`
            ' already holds the new value here, so the rejection date copies it; this line must
            ' stay after the `data_conclusao` assignment.
            strSQL &= "`data_reprovacao` = `data_conclusao`, "
        End If
        strSQL &= "`status` = 'Concluída', "
        If aprovada Then
            strSQL &= "`status_sub` = 'Aprovada' "
        Else
            strSQL &= "`status_sub` = 'Reprovada' "
        End If
        strSQL &= "WHERE `id` = " & protocolo & " "
        strSQL &= "AND `id_sub` = " & sub_protocolo & " "
        ' The conclusion's writes run in one transaction; when one fails, all are rolled back below.
        classMySQL.Executar("START TRANSACTION", True, True, retorno)
        ' If this update fails, ok keeps its default False, so the block is skipped and the final
        ' check rolls back.
        If classMySQL.Executar(strSQL, True, True, retorno) Then

            If Not aprovada Then
                strSQL = "INSERT "
                strSQL &= "INTO `os_reprovacao` SET "
                strSQL &= "`protocolo` = " & Me.protocolo & ", "
                strSQL &= "`sub_protocolo` = " & Me.sub_protocolo & ", "
                strSQL &= "`motivo` = '" & classPrincipal.SetStringMySql(Me.txtOBS.Text, False) & "', "
                strSQL &= "`data_hora` = '" & Format(Me.dtpConclusao.Value, "yyyy-MM-dd HH:mm:ss") & "', "
                strSQL &= "`id_usuario` = " & classPrincipal.usuario.id & ", "
                strSQL &= "`data_hora_usuario` = CURRENT_TIMESTAMP() "
                ' A failure writing the rejection reason only shows a message. It does not change
                ' ok, so it does not by itself cause a rollback.
                If Not classMySQL.Executar(strSQL, True, True, retorno) Then
                    MsgBox("Ocorreu um erro ao gravar o motivo da reprovação!", _
                           MsgBoxStyle.Exclamation)
                End If
            End If

            ' The unit, consumer and claimant ids are re-read from `os` for the history entries,
            ' with 0 as the fallback when a value is absent.
            idUC = classPrincipal.GetValorCampoTabela("`id_uc`", "`os`", "`id` = " & Me.protocolo & " AND `id_sub` = " & Me.sub_protocolo, 0, True)
            idConsumidor = classPrincipal.GetValorCampoTabela("`id_consumidor`", "`os`", "`id` = " & Me.protocolo & " AND `id_sub` = " & Me.sub_protocolo, 0, True)
            idReclamante = classPrincipal.GetValorCampoTabela("`id_reclamante`", "`os`", "`id` = " & Me.protocolo & " AND `id_sub` = " & Me.sub_protocolo, 0, True)
            ' The unit's current service line is captured here, before the `uc` update below
            ' replaces it. That is how the previous line can later be recorded and deactivated.
            idRamalAnterior = classPrincipal.GetValorCampoTabela("`id_ramal`", "`uc`", "`id`=" & idUC, 0, True)
            ' Two history entries are written: a fixed text marking approval or rejection, then
            ' the user's observation text. Their results are not tracked in ok.
            classPrincipal.GravarHistoricoOs("ORDEM DE SERVIÇO CONCLUÍDA " & IIf(aprovada, "C/ APROVAÇÃO", " C/ REPROVAÇÃO"), idUC, idConsumidor, idReclamante, protocolo, sub_protocolo, "0")
            classPrincipal.GravarHistoricoOs(txtOBS.Text, idUC, idConsumidor, idReclamante, protocolo, sub_protocolo, "0")

            ' Each appended piece ends with a comma and the last one does not, so optional columns
            ' can be added or skipped without breaking the SET list.
            strSQL = "insert into `os_conclusao` set "
            strSQL &= "id=" & Me.protocolo & ", "
            strSQL &= "id_sub=" & Me.sub_protocolo & ", "
            strSQL &= "`data` = '" & Format(Me.dtpConclusao.Value, "yyyy-MM-dd HH:mm:ss") & "', "
            strSQL &= "id_class_comercial='" & classPrincipal.SetStringMySql(Me.txtCodigoComercial.Text, False) & "',"
            strSQL &= "descr_class_comercial='" & classPrincipal.SetStringMySql(Me.txtDescrCodComercial.Text, False) & "',"
            ' The new and previous service line ids are recorded only on approval. A rejection
            ' leaves those columns at their table defaults.
            If aprovada Then
                strSQL &= "id_ramal=" & idRamal & ","
                strSQL &= "id_ramal_anterior=" & idRamalAnterior & ","
            End If
            strSQL &= "`historico`='" & classPrincipal.SetStringMySql(Me.txtOBS.Text, False) & "',"
            strSQL &= "`justificativa`='" & classPrincipal.SetStringMySql(Me.txtJustificativa.Text, True) & "',"
            ' `procedente` stores approval as 1 and rejection as 0.
            strSQL &= "`procedente`=" & IIf(aprovada, 1, 0) & ","
            ' Seal columns are included only when their box has text, so empty boxes leave the
            ' columns at their defaults.
            If Me.txtLacreCaixa.Text.Length > 0 Then
                strSQL &= "medidor_lacre_caixa='" & classPrincipal.SetStringMySql(Me.txtLacreCaixa.Text, False) & "',"
            End If
            If Me.txtLacreMedidor.Text.Length > 0 Then
                strSQL &= "medidor_lacre='" & classPrincipal.SetStringMySql(Me.txtLacreMedidor.Text, False) & "',"
            End If
            If Me.txtLacreOutros.Text.Length > 0 Then
                strSQL &= "medidor_outros_lacres='" & classPrincipal.SetStringMySql(Me.txtLacreOutros.Text, False) & "',"
            End If
            strSQL &= "`id_usuario` = " & classPrincipal.usuario.id & ", "
            strSQL &= "`data_hora_usuario` = CURRENT_TIMESTAMP() "
            ok = classMySQL.Executar(strSQL, True, True, retorno)

            If aprovada Then
                ' AndAlso stops at the first failure. Once ok is False, the later tracked updates
                ' are not even sent, and the final check rolls back.
                ok = ok AndAlso classMySQL.Executar("update uc set id_ramal=" & idRamal & " where id=" & idUC, True, True, retorno)
            End If

            If aprovada Then
                ' Records that the new service line was linked to the unit, using the code typed
                ' in txtCodigoRamal.
                classPrincipal.GravarHistoricoRamal(CDbl(Me.protocolo), Me.sub_protocolo, Me.txtCodigoComercial.Text, CDbl(Me.txtCodigoRamal.Text), "LIGADO À UC", idUC)
            End If

            If aprovada Then
                ' Each service line update is bracketed by audit calls: "O" before the change and
                ' "U" after. The new line is marked situacao 'I' with the conclusion date as its
                ' service date.
                classPrincipal.SalvarAuditoria("`" & classPrincipal.strBD_Medicao & "`.ramal", CInt(Me.txtCodigoRamal.Text), "O", Me.protocolo, Me.sub_protocolo, Me.txtCodigoComercial.Text)
                strSQL = "UPDATE `" & classPrincipal.strBD_Medicao & "`.`ramal` SET "
                strSQL &= "`situacao` = 'I', "
                strSQL &= "`data_servico` = '" & Format(Me.dtpConclusao.Value, "yyyy-MM-dd HH:mm:ss") & "' "
                strSQL &= "WHERE `id` = " & CInt(Me.txtCodigoRamal.Text) & " "
                ok = ok AndAlso classMySQL.Executar(strSQL, True, True, retorno)
                classPrincipal.SalvarAuditoria("`" & classPrincipal.strBD_Medicao & "`.ramal", CInt(Me.txtCodigoRamal.Text), "U", Me.protocolo, Me.sub_protocolo, Me.txtCodigoComercial.Text)

                ' The previous line read from `uc` is marked 'D', with the conclusion date as its
                ' deactivation date, under the same audit bracketing.
                classPrincipal.SalvarAuditoria("`" & classPrincipal.strBD_Medicao & "`.ramal", idRamalAnterior, "O", Me.protocolo, Me.sub_protocolo, Me.txtCodigoComercial.Text)
                strSQL = "UPDATE `" & classPrincipal.strBD_Medicao & "`.`ramal` SET "
                strSQL &= "`situacao` = 'D', "
                strSQL &= "`data_desativacao` = '" & Format(Me.dtpConclusao.Value, "yyyy-MM-dd HH:mm:ss") & "' "
                strSQL &= "WHERE `id` = " & idRamalAnterior & " "
                ok = ok AndAlso classMySQL.Executar(strSQL, True, True, retorno)
                classPrincipal.SalvarAuditoria("`" & classPrincipal.strBD_Medicao & "`.ramal", idRamalAnterior, "U", Me.protocolo, Me.sub_protocolo, Me.txtCodigoComercial.Text)
            End If
        End If

        ' COMMIT is attempted only when ok is True. If any tracked write or the commit itself
        ' fails, the transaction is rolled back and an error message is shown.
        If Not (ok AndAlso classMySQL.Executar("COMMIT", True, True, retorno)) Then
            classMySQL.Executar("ROLLBACK", True, True, retorno)
            MsgBox("Ocorreu um erro ao concluir a OS!", MsgBoxStyle.Critical)
        End If

        ' The form closes whether the conclusion succeeded or not, which triggers the owner
        ' refresh in FormClosed.
        Me.Close()

    End Sub


#Region "Ramal"

    ''' <summary>
    ''' Clears the service line fields, so an approval cannot proceed until a line is chosen again.
    ''' </summary>
    Private Sub btLimparRamal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btLimparRamal.Click
        Me.txtCodigoRamal.Text = ""
        Me.txtFase.Text = ""
        Me.txtDescricaoRamal.Text = ""
        Me.txtFormacao.Text = ""
    End Sub

    ''' <summary>
    ''' Loads one service line from the `ramal` table in the measurement database into the form. It
    ''' is Public, and its name is passed as text to PesquisarRamal and PesquisarRamalAgrupado, so
    ''' renaming it breaks those searches.
    ''' </summary>
    Public Sub LocalizarRamal(ByVal id As Integer)
        Dim strSQL As String
        Dim rst As ADODB.Recordset

        strSQL = "SELECT * FROM `" & classPrincipal.strBD_Medicao & "`.`ramal` WHERE `id` = " & id & " "
        rst = New ADODB.Recordset
        ' The fields are cleared before the query, so an id with no row leaves the code box empty
        ' and ConcluirOs will ask for a line.
        Me.txtCodigoRamal.Text = ""
        Me.txtFase.Text = ""
        Me.txtDescricaoRamal.Text = ""
        Me.txtFormacao.Text = ""
        If classMySQL.Consultar(strSQL, rst, True, True) Then
            If rst.RecordCount > 0 Then
                ' The id is shown zero-padded. For example, 42 becomes "00042", which
                ' Integer.TryParse still reads back as 42 in ConcluirOs.
                Me.txtCodigoRamal.Text = Format(rst.Fields("id").Value, "00000")
                ' The phase text concatenates a letter for each flag equal to 1. For example,
                ' fase_a, fase_b and fase_n set gives "ABN".
                Me.txtFase.Text = IIf(rst.Fields("fase_a").Value = 1, "A", "")
                Me.txtFase.Text &= IIf(rst.Fields("fase_b").Value = 1, "B", "")
                Me.txtFase.Text &= IIf(rst.Fields("fase_c").Value = 1, "C", "")
                Me.txtFase.Text &= IIf(rst.Fields("fase_n").Value = 1, "N", "")
                ' Any connection type other than "A" is shown as underground.
                Me.txtTipoLigacao.Text = IIf(rst.Fields("tipo_ligacao").Value = "A", "Aérea", "Subterrânea")
                Me.txtFormacao.Text = rst.Fields("descricao_formacao").Value & ""
                Me.txtDescricaoRamal.Text = rst.Fields("descricao_almox").Value & ""
            End If
        End If
    End Sub

    Private Sub txtCodigoRamal_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigoRamal.KeyDown
        ' F3 opens the service line search; Enter looks up the typed code directly, but only when
        ' the box is not empty.
        If e.KeyCode = Keys.F3 Then
            Me.btPesqRamal.PerformClick()
        ElseIf e.KeyCode = Keys.Enter And txtCodigoRamal.Text.Length > 0 Then
            Me.LocalizarRamal(Me.txtCodigoRamal.Text)
        End If
    End Sub

    Private Sub txtCodigoRamal_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigoRamal.KeyPress
        SomenteInteger(e.KeyChar)
    End Sub

    Private Sub btPesqRamal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesqRamal.Click
        PesquisarRamal(Me, "LocalizarRamal", classPrincipal.strBD_Medicao, "")
    End Sub

    Private Sub btPesqRamalAgrupado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesqRamalAgrupado.Click

        ' The grouped search receives a filter that excludes rows whose `id_ramal` is 0.
        PesquisarRamalAgrupado(Me, "LocalizarRamal", "`id_ramal` <> 0 ")
    End Sub

    Private Sub btNovoRamal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNovoRamal.Click
        ' Opens the service line registration form with this form as owner, passing the database
        ' names it needs.
        Dim frm As New Medicao.UI.frmCadastroRamal(classPrincipal.strBD_Medicao, classPrincipal.strBD_Almox, classPrincipal.strBD_Vida, classPrincipal.strBancoDados, Me)
        frm.Show(Me)
    End Sub

#End Region

End Class
