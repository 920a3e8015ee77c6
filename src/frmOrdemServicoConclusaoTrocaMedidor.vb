Imports ADODB
Imports Modulos
Imports Medicao.UI
Public Class frmOrdemServicoConclusaoTrocaMedidor
    Dim protocolo As String = ""
    Dim sub_protocolo As Integer = 0

    Sub New(ByVal pProtocolo As String, pSubProtocolo As Integer)
        InitializeComponent()
        protocolo = pProtocolo
        sub_protocolo = pSubProtocolo
    End Sub

    ''' <summary>
    ''' When the form closes, an owner named frmOrdemServico has its Pesquisar method invoked by
    ''' name through late binding, so that form must keep a public method with that exact name. Any
    ''' owner is brought back to the front either way.
    ''' </summary>
    Private Sub frmOrdemServicoAgenda_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        If Me.Owner IsNot Nothing Then
            Select Case Me.Owner.Name
                Case "frmOrdemServico"
                    CallByName(Me.Owner, "Pesquisar", CallType.Method)
            End Select
            Me.Owner.BringToFront()
        End If
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Loads the order header from os, resolving the commercial class description and the unit's
    ''' meter through correlated subqueries. It copies the single matching row into the header
    ''' fields. If the query fails or finds no row, the fields are left as they were.
    ''' </summary>
    Private Sub LocalizarOS(id_protocolo As String, ByVal id_sub As Integer)
        Dim strS As String
        Dim RsS As Recordset
        Dim Data_Vencto As Date

        strS = "select data,id_class_comercial,(select descricao from classificacao_comercial where id=id_class_comercial) as descricao_class_comercial," & _
                "(select id_medidor from uc where id=id_uc) as id_medidor," & _
                "solicitante,descricao_motivo,prazo,ti,id_uc,id_reclamante,nome,historico " & _
                "from os where id=" & id_protocolo & " and id_sub=" & id_sub
        RsS = New ADODB.Recordset
        If classMySQL.Consultar(strS, RsS, True, True) Then
            ' txtCodigo is only filled inside this branch. ListarHistorico reads it right after
            ' this method, so an order that is not found leaves it empty.
            If RsS.RecordCount > 0 Then
                txtCodigo.Text = id_protocolo
                txtSubCodigo.Text = id_sub
                txtDataSolicitacao.Text = Format(RsS.Fields("data").Value, "dd/MM/yyyy HH:mm:ss")
                ' Appending "" turns a DBNull class code into an empty string instead of raising
                ' an error.
                txtCodigoComercial.Text = RsS.Fields("id_class_comercial").Value & ""
                txtDescrCodComercial.Text = RsS.Fields("descricao_class_comercial").Value.ToString
                txtNomeSolicitante.Text = RsS.Fields("solicitante").Value.ToString
                txtMotivo.Text = RsS.Fields("descricao_motivo").Value.ToString
                ' An order is tied either to a consumer unit or to a complainant. The label and
                ' code box switch to whichever applies, and id_uc wins when present.
                If Not IsDBNull(RsS.Fields("id_uc").Value) Then
                    lblVar.Text = "Código UC:"
                    txtCodigoVar.Text = RsS.Fields("id_uc").Value
                Else
                    lblVar.Text = "Cód Recl.:"
                    txtCodigoVar.Text = RsS.Fields("id_reclamante").Value
                End If
                txtDescricaoVar.Text = RsS.Fields("nome").Value.ToString
                txtTI.Text = RsS.Fields("ti").Value.ToString
                txtPrazo.Text = RsS.Fields("prazo").Value
                txtHistorico.Text = RsS.Fields("historico").Value.ToString
                ' A positive term gives the due date as opening date plus that many days. For
                ' example, an order opened on day 10 of a month with prazo 5 shows day 15. Zero or
                ' a negative term shows the no-term text instead.
                If RsS.Fields("prazo").Value > 0 Then
                    Data_Vencto = RsS.Fields("data").Value
                    txtDataVencto.Text = Format(Data_Vencto.AddDays(RsS.Fields("prazo").Value), "dd/MM/yyyy")
                Else
                    txtDataVencto.Text = "<Sem prazo>"
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Order matters here. LocalizarOS fills txtCodigo, which ListarHistorico reads. The two combo
    ''' lists are filled before any meter can be looked up, because LocalizarMedidor selects their
    ''' items by text.
    ''' </summary>
    Private Sub frmOrdemServicoConclusao_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        LocalizarOS(protocolo, sub_protocolo)
        ListarHistorico()
        CarregaDisjuntor()
        CarregaTipoPadraoMedicao()
    End Sub

    ''' <summary>
    ''' Lists the notes of this order's service agenda, newest first, with date and time in separate
    ''' columns. The agenda id is looked up first in os_agenda by protocol and sub-protocol.
    ''' </summary>
    Private Sub ListarNotasServico(pProtocolo As Long, ByVal pSubProtocolo As Integer)
        Dim strS As String = ""
        Dim RsS As Recordset = New ADODB.Recordset
        Dim idReg As Integer

        lvNotasServico.Items.Clear()

        'Busca o ID da Agenda referente ao Protocolo
        idReg = classPrincipal.GetValorCampoTabela("`id`", "`os_agenda`", "`protocolo` = " & protocolo & " AND `sub_protocolo` = " & sub_protocolo, 0, True)

        ' A zero id means no agenda row was found (0 is the default passed to the lookup), so no
        ' notes query runs and the list stays cleared.
        If idReg > 0 Then
            'Agora sim, selecionamos cada nota para listar
            strS = "SELECT `id`, `data_hora`, `descricao` "
            strS &= "FROM `os_agenda_notas` "
            strS &= "WHERE `id_os_agenda` = " & idReg & " "
            strS &= "ORDER BY `data_hora` DESC "
            If classMySQL.Consultar(strS, RsS, True, True) Then
                Do While Not RsS.EOF
                    lvNotasServico.Items.Add(RsS.Fields("id").Value)
                    lvNotasServico.Items(lvNotasServico.Items.Count - 1).SubItems.Add(Format(RsS.Fields("data_hora").Value, "dd/MM/yyyy"))
                    lvNotasServico.Items(lvNotasServico.Items.Count - 1).SubItems.Add(Format(RsS.Fields("data_hora").Value, "HH:mm:ss"))
                    lvNotasServico.Items(lvNotasServico.Items.Count - 1).SubItems.Add(RsS.Fields("descricao").Value.ToString)
                    RsS.MoveNext()
                Loop
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills the history list from os_historico for the order number in txtCodigo, newest first,
    ''' splitting each timestamp into a date column and a time subitem. Only the main protocol is
    ''' filtered, so entries for every sub-protocol of the order appear.
    ''' </summary>
    Private Sub ListarHistorico()
        Dim strS As String = ""
        Dim RsS As Recordset = New ADODB.Recordset

        lvHistorico.Items.Clear()

        strS = "SELECT `data`, `historico` "
        strS &= "FROM `os_historico` "
        strS &= "WHERE `id_atendimento` = " & txtCodigo.Text & " "
        strS &= "ORDER BY `data` DESC "
        If classMySQL.Consultar(strS, RsS, True, True) Then
            Do While Not RsS.EOF
                lvHistorico.Items.Add(Format(RsS.Fields("data").Value, "dd/MM/yyyy"))
                lvHistorico.Items(lvHistorico.Items.Count - 1).SubItems.Add(Format(RsS.Fields("data").Value, "HH:mm:ss"))
                lvHistorico.Items(lvHistorico.Items.Count - 1).SubItems.Add(RsS.Fields("historico").Value.ToString)
                RsS.MoveNext()
            Loop
        End If
    End Sub

    Private Sub btFechar_Click(sender As System.Object, e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub btConcluir_Click(sender As System.Object, e As System.EventArgs) Handles btConcluir.Click
        ConcluirOs(True)
    End Sub

    Private Sub btReprovar_Click(sender As System.Object, e As System.EventArgs) Handles btReprovar.Click
        ' DefaultButton2 makes No the preselected answer, so pressing Enter does not reject the
        ' order.
        If MsgBox("Deseja concluir com Reprovação?", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ConcluirOs(False)
        End If
    End Sub

    ''' <summary>
    ''' Concludes the order as approved or rejected. Approval needs a chosen meter with its constant
    ''' and both readings; rejection needs a typed reason. After checking that the conclusion time
    ''' is not earlier than the opening, it updates os and inserts os_conclusao. It then either
    ''' swaps the meters (new one installed, old one returned) or records the rejection, and writes
    ''' history. Once validation passes, the form closes at the end whatever the outcome of the
    ''' writes.
    ''' </summary>
    Private Sub ConcluirOs(ByVal aprovada As Boolean)
        If aprovada Then
            ' These checks stop before any database work. The constant and both readings are later
            ' converted with CDbl, so they must not be empty.
            If txtCodigoMedidor.Text = "" Or txtConstante.Text = "" Then
                MsgBox("Por favor, selecione o medidor instalado!", MsgBoxStyle.Exclamation)
                txtCodigoMedidor.Select()
                Exit Sub
            ElseIf txtMedidorLeitura.Text = "" Then
                MsgBox("Por favor, informe a leitura do medidor instalado!", MsgBoxStyle.Exclamation)
                txtMedidorLeitura.Select()
                Exit Sub
            ElseIf txtUltimaLeitura.Text = "" Then
                MsgBox("Por favor, informe a leitura do medidor retirado!", MsgBoxStyle.Exclamation)
                txtUltimaLeitura.Select()
                Exit Sub
            End If
        End If
        ' The digit count is concatenated unquoted into the os_conclusao insert, so an empty box
        ' would leave a bare comma in the SQL. Zero is written instead.
        If txtNrDigitos.Text = "" Then
            txtNrDigitos.Text = "0"
        End If
        ' The opening date is parsed back from txtDataSolicitacao as LocalizarOS formatted it
        ' (dd/MM/yyyy HH:mm:ss). A conclusion earlier than the opening only shows a warning and
        ' keeps the form open.
        If dtpConclusao.Value < Convert.ToDateTime(txtDataSolicitacao.Text) Then
            MsgBox("A data e hora de conclusão deve ser maior do que a data e hora de abertura da OS!", MsgBoxStyle.Exclamation, "Atenção")
        Else
            Dim strS As String = ""
            Dim motivo As String = ""
            Dim id_consumidor As Integer = 0
            Dim id_uc As Integer = 0
            Dim id_reclamante As Integer = 0
            Dim id_medidor As Integer = 0

            If aprovada Then
                ' Repeats the reading check above but also rejects text made only of spaces.
                If Trim(txtMedidorLeitura.Text) = "" Then
                    MsgBox("Por favor, digite a leitura do medidor!", MsgBoxStyle.Exclamation)
                    txtMedidorLeitura.Select()
                    Exit Sub
                End If
            Else
                ' An empty answer, including Cancel, or a reason made only of spaces aborts before
                ' anything is written.
                motivo = InputBox("Por favor, digite o motivo da reprovação:", "Motivo da Reprovação")
                If Trim(motivo) = "" Then
                    MsgBox("O motivo da reprovação não pode ficar em branco!", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
            End If
            strS = ""
            ' Unit, consumer and complainant ids are read from the os row with 0 passed as the
            ' lookup default.
            id_uc = classPrincipal.GetValorCampoTabela("`id_uc`", "`os`", "`id` = " & protocolo & " AND `id_sub` = " & sub_protocolo, 0, True)
            id_consumidor = classPrincipal.GetValorCampoTabela("`id_consumidor`", "`os`", "`id` = " & protocolo & " AND `id_sub` = " & sub_protocolo, 0, True)
            id_reclamante = classPrincipal.GetValorCampoTabela("`id_reclamante`", "`os`", "`id` = " & protocolo & " AND `id_sub` = " & sub_protocolo, 0, True)
            ' The unit's current meter is read now, before the uc update further down replaces it.
            ' That makes id_medidor the meter being removed: it is stored as id_medidor_anterior,
            ' logged with "-1" and returned to situacao 'V'.
            id_medidor = classPrincipal.GetValorCampoTabela("`id_medidor`", "`uc`", "`id`=" & id_uc, 0, True)

            'Atualiza dados básicos da OS
            strS = "UPDATE `os` SET "
            ' The os row is marked Concluída with a sub-status chosen by the outcome. Every later
            ' step depends on this update succeeding.
            strS &= "`data_conclusao` = '" & Format(dtpConclusao.Value, "yyyy-MM-dd HH:mm:ss") & "', "
            If Not aprovada Then
                ' MySQL applies SET assignments left to right in a single-table UPDATE, so
                ' data_reprovacao receives the new data_conclusao written just before it.
                strS &= "`data_reprovacao` = `data_conclusao`, "
            End If
            strS &= "`status` = 'Concluída', "
            If aprovada Then
                strS &= "`status_sub` = 'Aprovada' "
            Else
                strS &= "`status_sub` = 'Reprovada' "
            End If
            strS &= "WHERE `id` = " & protocolo & " "
            strS &= "AND `id_sub` = " & sub_protocolo & " "
            ' If this update fails, nothing else is written: the else branch reports the error and
            ' the form closes.
            If classMySQL.Executar(strS, True, True, 0) Then
                strS = "INSERT INTO `os_conclusao` SET "
                strS &= "id = " & protocolo & ", "
                strS &= "id_sub = " & sub_protocolo & ", "
                strS &= "data = '" & Format(dtpConclusao.Value, "yyyy-MM-dd HH:mm:ss") & "', "
                ' The commercial class code written here is the literal '30.10'. The description
                ' beside it is taken from the form.
                strS &= "id_class_comercial = '30.10', "
                strS &= "descr_class_comercial = '" & classPrincipal.SetStringMySql(txtDescrCodComercial.Text, True) & "', "
                strS &= "historico = '" & classPrincipal.SetStringMySql(txtOBS.Text, True) & "', "
                strS &= "procedente = 1, "
                If aprovada Then
                    ' Meter fields go into os_conclusao only on approval, so a rejected conclusion
                    ' stores neither meter.
                    strS &= "id_medidor = " & CInt(txtCodigoMedidor.Text) & ", "
                    strS &= "medidor_marca = '" & classPrincipal.SetStringMySql(txtMarca.Text, True) & "', "
                    strS &= "medidor_modelo = '" & classPrincipal.SetStringMySql(txtModelo.Text, True) & "', "
                    strS &= "medidor_numero = '" & classPrincipal.SetStringMySql(txtNrMedidor.Text, True) & "', "
                    strS &= "medidor_num_digitos = " & txtNrDigitos.Text & ", "
                    strS &= "medidor_tensao = '" & classPrincipal.SetStringMySql(txtTensao.Text, True) & "', "
                    strS &= "medidor_corrente = '" & classPrincipal.SetStringMySql(txtCorrente.Text, True) & "', "
                    strS &= "medidor_constante = " & classPrincipal.SetDoubleMySql(CDbl(txtConstante.Text)) & ", "
                    strS &= "medidor_leitura_kwh = " & classPrincipal.SetDoubleMySql(CDbl(txtMedidorLeitura.Text)) & ", "
                    strS &= "medidor_lacre = '" & classPrincipal.SetStringMySql(txtLacreMedidor.Text, True) & "', "
                    strS &= "medidor_lacre_caixa = '" & classPrincipal.SetStringMySql(txtLacreCaixa.Text, True) & "', "
                    strS &= "medidor_outros_lacres = '" & classPrincipal.SetStringMySql(txtOutrosLacres.Text, True) & "', "
                    ' The previous meter is the one read from the unit before any update, and its
                    ' reading is the value typed in txtUltimaLeitura.
                    strS &= "id_medidor_anterior=" & id_medidor & ","
                    strS &= "medidor_anterior_leitura_kwh=" & classPrincipal.SetDoubleMySql(CDbl(txtUltimaLeitura.Text)) & ","
                End If
                strS &= "justificativa = '" & classPrincipal.SetStringMySql(txtJustificativa.Text, True) & "', "
                strS &= "id_usuario = " & classPrincipal.usuario.id & ", "
                strS &= "data_hora_usuario = CURRENT_TIMESTAMP() "
                ' A failed conclusion insert stops here, after the os row was already set to
                ' Concluída. No meter, unit or history change follows.
                If Not classMySQL.Executar(strS, True, True, 0) Then
                    MsgBox("Ocorreu um erro ao gravar a conclusão da OS!", MsgBoxStyle.Critical)
                    Me.Close()
                    Exit Sub
                End If

                ' Each meter update below is bracketed by SalvarAuditoria calls, "O" before the
                ' UPDATE and "U" after it. Keep that order when editing these blocks.
                If aprovada Then
                    '*-*-*-* medidor *-*-*-*
                    'selecionando o registro para auditoria
                    classPrincipal.SalvarAuditoria("`" & classPrincipal.strBD_Medicao & "`.medidor", txtCodigoMedidor.Text, "O", protocolo, CStr(sub_protocolo), txtCodigoComercial.Text)
                    ' The new meter gets the installation reading, seals and installation date
                    ' from the form, plus breaker, metering standard and transformer. Their
                    ' descriptions are copied from their own tables through subqueries.
                    strS = "UPDATE `" & classPrincipal.strBD_Medicao & "`.`medidor` SET "
                    strS &= "`ultima_leitura_kwh` = " & classPrincipal.SetDoubleMySql(CDbl(txtMedidorLeitura.Text)) & ", "
                    strS &= "`lacre_medidor` = '" & classPrincipal.SetStringMySql(txtLacreMedidor.Text, True) & "', "
                    strS &= "`lacre_caixa` = '" & classPrincipal.SetStringMySql(txtLacreCaixa.Text, True) & "', "
                    strS &= "`outros_lacres` = '" & classPrincipal.SetStringMySql(txtOutrosLacres.Text, True) & "', "
                    strS &= "`data_instalacao` = '" & Format(dtpConclusao.Value, "yyyy-MM-dd HH:mm:ss") & "', "
                    If cmbDisjuntor.SelectedIndex > -1 Then
                        ' Combo items are built as a three-digit id, " - ", then the description,
                        ' so the first three characters are the id. For an item beginning "007 -
                        ' ", Mid returns "007", which MySQL reads as 7.
                        strS &= "id_disjuntor=" & Mid(cmbDisjuntor.Text, 1, 3) & ","
                        strS &= "descricao_disjuntor=(select descricao from " & classPrincipal.strBD_Medicao & ".disjuntor where disjuntor.id=id_disjuntor),"
                    Else
                        strS &= "id_disjuntor=0, descricao_disjuntor='',"
                    End If
                    If cmbTipoPadraoMedicao.SelectedIndex > -1 Then
                        strS &= "id_tipo_padrao_medicao=" & Mid(cmbTipoPadraoMedicao.Text, 1, 3) & ","
                        strS &= "descricao_tipo_padrao_medicao=(select descricao from " & classPrincipal.strBD_Medicao & ".tipo_padrao_medicao where tipo_padrao_medicao.id=id_tipo_padrao_medicao),"
                    Else
                        strS &= "id_tipo_padrao_medicao=0,descricao_tipo_padrao_medicao='',"
                    End If
                    ' An empty transformer code stores 0 and an empty description. Otherwise CLng
                    ' converts the typed digits.
                    If txtCodigoTransformador.Text.Length > 0 Then
                        strS &= "id_transformador=" & CLng(txtCodigoTransformador.Text) & ","
                        strS &= "descricao_transformador=(select descricao_almox from " & classPrincipal.strBD_Medicao & ".transformador where transformador.id=id_transformador),"
                    Else
                        strS &= "id_transformador=0,descricao_transformador='',"
                    End If
                    ' The phase string is built from the checked boxes in the fixed order A, B, C,
                    ' N. For example, A and N checked give 'AN', and no boxes give an empty
                    ' string. The same string is written to the unit further down.
                    strS &= "fase_ligacao='"
                    If chkFaseA.Checked Then strS &= "A"
                    If chkFaseB.Checked Then strS &= "B"
                    If chkFaseC.Checked Then strS &= "C"
                    If chkFaseN.Checked Then strS &= "N"
                    strS &= "',"
                    ' Moving the new meter out of situacao 'V' means the search filter (situacao =
                    ' 'V') no longer offers it.
                    strS &= "`situacao`= 'I' "
                    strS &= "WHERE `id` = " & CInt(txtCodigoMedidor.Text) & " "
                    ' A failed meter update only warns; the remaining steps still run.
                    If Not classMySQL.Executar(strS, True, True, 0) Then
                        MsgBox("Ocorreu um erro ao atualizar as informações do medidor!", MsgBoxStyle.Exclamation)
                    End If
                    classPrincipal.SalvarAuditoria("`" & classPrincipal.strBD_Medicao & "`.medidor", txtCodigoMedidor.Text, "U", protocolo, CStr(sub_protocolo), txtCodigoComercial.Text)

                    '**-*-*-* Atualizando o Log da OS *-*-*-**
                    Dim fase_ligacao As String
                    ' The removal log takes the phase and type descriptions from the old meter's
                    ' row (id_medidor). SalvarRelMedidores is then called with "-1" for the
                    ' removed meter and "1" for the installed one.
                    Dim descricao_tipo_medidor As String

                    fase_ligacao = classPrincipal.GetValorCampoTabela("descricao_tipo_fase", (classPrincipal.strBD_Medicao & ".`medidor`"), "id = " & id_medidor, " ", True)
                    descricao_tipo_medidor = classPrincipal.GetValorCampoTabela("descricao_tipo_medidor", (classPrincipal.strBD_Medicao & ".`medidor`"), "id = " & id_medidor, " ", True)
                    SalvarRelMedidores(protocolo, sub_protocolo, id_medidor, id_uc, id_consumidor, "-1", fase_ligacao, descricao_tipo_medidor, txtCodigoComercial.Text, txtDescrCodComercial.Text, txtTI.Text, dtpConclusao.Text)
                    fase_ligacao = classPrincipal.GetValorCampoTabela("descricao_tipo_fase", (classPrincipal.strBD_Medicao & ".`medidor`"), "id = " & CInt(txtCodigoMedidor.Text), " ", True)
                    ' For the installed meter, the type comes from txtTipoMedidor as filled by
                    ' LocalizarMedidor, and the phase description comes from that meter's row.
                    SalvarRelMedidores(protocolo, sub_protocolo, txtCodigoMedidor.Text, id_uc, id_consumidor, "1", fase_ligacao, txtTipoMedidor.Text, txtCodigoComercial.Text, txtDescrCodComercial.Text, txtTI.Text, dtpConclusao.Text)

                    'Salva o número do medidor na UC
                    strS = "UPDATE uc SET "
                    ' The unit now points to the new meter, with its number and the phase string
                    ' rebuilt from the check boxes. A failure here only warns.
                    strS &= "id_medidor = " & CInt(txtCodigoMedidor.Text) & ","
                    strS &= "`numero_medidor` = '" & classPrincipal.SetStringMySql(txtNrMedidor.Text, True) & "', "
                    strS &= "fase_ligacao='"
                    If chkFaseA.Checked Then strS &= "A"
                    If chkFaseB.Checked Then strS &= "B"
                    If chkFaseC.Checked Then strS &= "C"
                    If chkFaseN.Checked Then strS &= "N"
                    strS &= "' "
                    strS &= "WHERE id = " & id_uc & " "
                    If Not classMySQL.Executar(strS, True, True, 0) Then
                        MsgBox("Ocorreu um erro ao vincular o novo medidor à unidade consumidora!", MsgBoxStyle.Exclamation)
                    End If

                    '*-*-*-* medidor *-*-*-*
                    'selecionando o registro para auditoria
                    classPrincipal.SalvarAuditoria("`" & classPrincipal.strBD_Medicao & "`.medidor", id_medidor, "O", protocolo, CStr(sub_protocolo), txtCodigoComercial.Text)
                    ' The removed meter stores the reading typed for it and returns to situacao
                    ' 'V', the value the search filter requires, so it can be picked again later.
                    ' Its audit calls pass id_medidor, the old meter.
                    strS = "UPDATE `" & classPrincipal.strBD_Medicao & "`.`medidor` SET "
                    strS &= "`ultima_leitura_kwh` = " & classPrincipal.SetDoubleMySql(CDbl(txtUltimaLeitura.Text)) & ","
                    strS &= "`situacao`='V' "
                    strS &= "WHERE `id` = " & id_medidor
                    If Not classMySQL.Executar(strS, True, True, 0) Then
                        MsgBox("Ocorreu um erro ao atualizar as informações do medidor anterior!", MsgBoxStyle.Exclamation)
                    End If
                    classPrincipal.SalvarAuditoria("`" & classPrincipal.strBD_Medicao & "`.medidor", id_medidor, "U", protocolo, CStr(sub_protocolo), txtCodigoComercial.Text)

                    ' This approval history line records the new meter number and reading. The
                    ' generic concluded line after the branch is written for both outcomes.
                    classPrincipal.GravarHistoricoOs("{" & protocolo & "-" & sub_protocolo & "} " & txtCodigoComercial.Text & "-" & txtDescrCodComercial.Text & ": Novo Medidor: " & txtNrMedidor.Text & " Leitura Kwh: " & txtMedidorLeitura.Text & ".", id_uc, id_consumidor, 0, protocolo, sub_protocolo, "0")
                Else
                    ' On rejection, the typed reason is stored with the conclusion time and the
                    ' current user. A failure only warns.
                    strS = "INSERT "
                    strS &= "INTO `os_reprovacao` SET "
                    strS &= "`protocolo` = " & protocolo & ", "
                    strS &= "`sub_protocolo` = " & sub_protocolo & ", "
                    strS &= "`motivo` = '" & classPrincipal.SetStringMySql(motivo, False) & "', "
                    strS &= "`data_hora` = '" & Format(dtpConclusao.Value, "yyyy-MM-dd HH:mm:ss") & "', "
                    strS &= "`data_hora_usuario` = CURRENT_TIMESTAMP(), "
                    strS &= "`id_usuario` = " & classPrincipal.usuario.id & " "
                    If Not classMySQL.Executar(strS, True, True, 0) Then
                        MsgBox("Ocorreu um erro ao gravar o motivo da reprovação!", MsgBoxStyle.Exclamation)
                    End If
                End If
                'HISTÓRICO
                classPrincipal.GravarHistoricoOs("{" & protocolo & "-" & sub_protocolo & "} " & txtCodigoComercial.Text & "-" & txtDescrCodComercial.Text & ": CONLUÍDA.", id_uc, id_consumidor, 0, protocolo, sub_protocolo, "0")
            Else
                ' Reached only when the os update fails. The form still closes below.
                MsgBox("Ocorreu um erro ao concluir a OS!", MsgBoxStyle.Critical)
            End If
            ' Closing raises FormClosed, which asks a frmOrdemServico owner to run Pesquisar and
            ' then disposes this form.
            Me.Close()
        End If
    End Sub

    Private Sub txtMedidorLeitura_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtMedidorLeitura.GotFocus
        Me.txtMedidorLeitura.SelectAll()
    End Sub

    ''' <summary>
    ''' One handler serves both the new-meter reading and the transformer code boxes through its
    ''' Handles clause, passing each key to SomenteInteger.
    ''' </summary>
    Private Sub txtMedidorLeitura_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtMedidorLeitura.KeyPress, txtCodigoTransformador.KeyPress
        classPrincipal.SomenteInteger(e.KeyChar, sender, False)
    End Sub

    Private Sub btPesqMedidor_Click(sender As System.Object, e As System.EventArgs) Handles btPesqMedidor.Click
        ' The search offers only meters whose situacao is 'V'. The chosen id comes back through
        ' LocalizarMedidor, whose name is passed as text along with the form.
        Call Medicao.UI.modPesquisa.PesquisarMedidor(Me, "LocalizarMedidor", classPrincipal.strBD_Medicao, "`md`.`situacao` = 'V'")
    End Sub

    ''' <summary>
    ''' Fills the new-meter panel from the medidor table in the metering database. The query also
    ''' requires situacao = 'V', so typing the id of a meter in any other state reports it as not
    ''' found. Its name is passed as text to PesquisarMedidor, so renaming it or changing its
    ''' signature affects that call.
    ''' </summary>
    Sub LocalizarMedidor(ByVal pIdMedidor As Integer)
        Dim strS As String = ""
        Dim RsS As Recordset = New ADODB.Recordset

        'Função de Pesquisa
        strS = "SELECT descricao_fabricante, modelo, numero, numero_digitos, descricao_tipo_medidor, id_disjuntor, id_transformador, "
        strS &= "id_tipo_padrao_medicao, descricao_tensao, descricao_corrente, const_kwh, ultima_leitura_kwh, lacre_medidor, lacre_caixa, outros_lacres, fase_ligacao "
        strS &= "FROM `" & classPrincipal.strBD_Medicao & "`.`medidor` "
        strS &= "WHERE `id` = " & pIdMedidor & " "
        strS &= "AND `situacao` = 'V' "
        If classMySQL.Consultar(strS, RsS, True, True) Then
            If RsS.RecordCount > 0 Then
                txtCodigoMedidor.Text = pIdMedidor
                txtMarca.Text = RsS.Fields("descricao_fabricante").Value.ToString
                txtModelo.Text = RsS.Fields("modelo").Value.ToString
                txtNrMedidor.Text = RsS.Fields("numero").Value.ToString
                txtNrDigitos.Text = RsS.Fields("numero_digitos").Value.ToString
                ' The patrimonial number is always cleared because the query returns none.
                txtNrPatrimonial.Text = ""
                txtTipoMedidor.Text = RsS.Fields("descricao_tipo_medidor").Value.ToString
                txtTensao.Text = RsS.Fields("descricao_tensao").Value.ToString
                txtCorrente.Text = RsS.Fields("descricao_corrente").Value.ToString
                txtConstante.Text = RsS.Fields("const_kwh").Value.ToString
                ' The meter's last stored reading is proposed as its installation reading, and the
                ' user can overwrite it.
                txtMedidorLeitura.Text = RsS.Fields("ultima_leitura_kwh").Value.ToString
                txtLacreMedidor.Text = RsS.Fields("lacre_medidor").Value.ToString
                txtLacreCaixa.Text = RsS.Fields("lacre_caixa").Value.ToString
                txtOutrosLacres.Text = RsS.Fields("outros_lacres").Value.ToString
                txtCodigoTransformador.Text = RsS.Fields("id_transformador").Value.ToString
                Dim fase As String
                ' All phase boxes are reset first, so phases from a previously chosen meter do not
                ' remain checked.
                chkFaseA.Checked = False
                chkFaseB.Checked = False
                chkFaseC.Checked = False
                chkFaseN.Checked = False
                ' Each character of fase_ligacao checks its matching box. For example, 'ABN'
                ' checks A, B and N and leaves C clear. Any other character is ignored.
                For i As Integer = 1 To RsS.Fields("fase_ligacao").Value.ToString.Length + 1
                    fase = Mid(RsS.Fields("fase_ligacao").Value.ToString, i, 1)
                    If fase = "A" Then
                        chkFaseA.Checked = True
                    ElseIf fase = "B" Then
                        chkFaseB.Checked = True
                    ElseIf fase = "C" Then
                        chkFaseC.Checked = True
                    ElseIf fase = "N" Then
                        chkFaseN.Checked = True
                    End If
                Next
                ' Stored ids are matched to combo items by their "000 - " prefix; for example, id
                ' 12 searches for "012 - ". FindString returns -1 when no item matches, which
                ' clears the selection. A NULL id leaves the current selection untouched.
                If Not IsDBNull(RsS.Fields("id_tipo_padrao_medicao").Value) Then
                    cmbTipoPadraoMedicao.SelectedIndex = cmbTipoPadraoMedicao.FindString(Format(RsS.Fields("id_tipo_padrao_medicao").Value, "000") & " - ")
                End If
                If Not IsDBNull(RsS.Fields("id_disjuntor").Value) Then
                    cmbDisjuntor.SelectedIndex = cmbDisjuntor.FindString(Format(RsS.Fields("id_disjuntor").Value, "000") & " - ")
                End If
            Else
                MsgBox("O medidor '" & pIdMedidor & "' não foi localizado!", MsgBoxStyle.Exclamation)
            End If
        Else
            MsgBox("Ocorreu um erro ao pesquisar o medidor " & pIdMedidor & "!", MsgBoxStyle.Critical)
        End If
        ' Focus returns to the code box with its text selected in every outcome, so a new id can
        ' be typed straight away.
        txtCodigoMedidor.Select()
        txtCodigoMedidor.SelectAll()
    End Sub

    Private Sub btLimparMedidor_Click(sender As System.Object, e As System.EventArgs) Handles btLimparMedidor.Click
        classPrincipal.LimparForm(Me.GroupBox2)
        txtCodigoMedidor.Select()
    End Sub

    ''' <summary>
    ''' Selecting all text on focus lets a typed value replace the old one; txtUltimaLeitura does
    ''' the same.
    ''' </summary>
    Private Sub txtCodigoMedidor_GotFocus(sender As Object, e As System.EventArgs) Handles txtCodigoMedidor.GotFocus
        sender.SelectAll()
    End Sub

    ''' <summary>
    ''' Enter looks up the typed id, converting the text to Integer as it is passed, and does
    ''' nothing on an empty box. F3 opens the same search as the button. SuppressKeyPress keeps the
    ''' key from reaching the text box.
    ''' </summary>
    Private Sub txtCodigoMedidor_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtCodigoMedidor.KeyDown
        If e.KeyCode = Keys.Enter Then
            If sender.Text <> "" Then
                e.SuppressKeyPress = True
                Call LocalizarMedidor(sender.Text)
            End If
        ElseIf e.KeyCode = Keys.F3 Then
            e.SuppressKeyPress = True
            Call Medicao.UI.modPesquisa.PesquisarMedidor(Me, "LocalizarMedidor", classPrincipal.strBD_Medicao, "`md`.`situacao` = 'V'")
        End If
    End Sub

    Private Sub txtCodigoMedidor_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigoMedidor.KeyPress
        classPrincipal.SomenteInteger(e.KeyChar, sender, False)
    End Sub

    Private Sub txtUltimaLeitura_GotFocus(sender As Object, e As System.EventArgs) Handles txtUltimaLeitura.GotFocus
        sender.SelectAll()
    End Sub

    Private Sub txtUltimaLeitura_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtUltimaLeitura.KeyPress
        classPrincipal.SomenteInteger(e.KeyChar, sender, False)
    End Sub

    ''' <summary>
    ''' Fills the breaker combo with active rows from disjuntor as "000 - description". ConcluirOs
    ''' cuts that prefix with Mid(..., 1, 3) and LocalizarMedidor finds it with FindString, so both
    ''' depend on this format.
    ''' </summary>
    Private Sub CarregaDisjuntor()
        Dim strS As String = ""
        Dim RsS As Recordset = New ADODB.Recordset

        'Função de Pesquisa
        strS = "select id, descricao from " & classPrincipal.strBD_Medicao & ".disjuntor " & _
                "where ativo=1"
        cmbDisjuntor.Items.Clear()
        If classMySQL.Consultar(strS, RsS, True, True) Then
            If RsS.RecordCount > 0 Then
                Do While Not RsS.EOF
                    Me.cmbDisjuntor.Items.Add(Format(RsS.Fields("id").Value, "000") & " - " & RsS.Fields("descricao").Value)
                    RsS.MoveNext()
                Loop
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills the metering standard combo the same way, from active tipo_padrao_medicao rows. The
    ''' "000 - " item format is relied on by ConcluirOs and LocalizarMedidor.
    ''' </summary>
    Private Sub CarregaTipoPadraoMedicao()
        Dim strS As String = ""
        Dim RsS As Recordset = New ADODB.Recordset

        'Função de Pesquisa
        strS = "select id, descricao from " & classPrincipal.strBD_Medicao & ".tipo_padrao_medicao " & _
                "where ativo=1"
        cmbTipoPadraoMedicao.Items.Clear()
        If classMySQL.Consultar(strS, RsS, True, True) Then
            If RsS.RecordCount > 0 Then
                Do While Not RsS.EOF
                    Me.cmbTipoPadraoMedicao.Items.Add(Format(RsS.Fields("id").Value, "000") & " - " & RsS.Fields("descricao").Value)
                    RsS.MoveNext()
                Loop
            End If
        End If
    End Sub
End Class
