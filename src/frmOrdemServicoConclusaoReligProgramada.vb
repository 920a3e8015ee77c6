Imports Modulos
Imports ADODB

''' <summary>
''' Form for concluding one service order, identified by a protocol and sub-protocol pair, as
''' approved or rejected. On approval it can install a replacement meter and a new service branch
''' ("ramal"), then marks the consumer unit's `situacao` as 'L'. Every database write is built as
''' literal SQL text and run through `classMySQL`.
''' </summary>
Public Class frmOrdemServicoConclusaoReligProgramada
    ''' <summary>
    ''' Protocol key of the order being concluded. It is concatenated unquoted into every `os`
    ''' query, so it must hold a numeric id.
    ''' </summary>
    Private protocolo As String = ""
    ''' <summary>
    ''' Sub-protocol key. Together with `protocolo` it selects exactly one `os` row in each WHERE
    ''' clause of this form.
    ''' </summary>
    Private sub_protocolo As Integer = 0

    ''' <summary>
    ''' Only stores the key pair. The `Load` handler reads it later to fill the screen, so nothing
    ''' is queried until the form is shown.
    ''' </summary>
    Public Sub New(ByVal pProtocolo As String, ByVal pSubProtocolo As Integer)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        protocolo = pProtocolo
        sub_protocolo = pSubProtocolo
    End Sub

    ''' <summary>
    ''' When the form owner is named "frmOrdemServico", its `Pesquisar` method is called late-bound
    ''' by name so the owner's list shows the new status. Any other owner is only brought to the
    ''' front. The form then disposes itself, so each conclusion needs a new instance.
    ''' </summary>
    Private Sub frmOrdemServicoAgenda_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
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
    ''' Fills the read-only header from the `os` row. Scalar subqueries in the same SELECT pull the
    ''' commercial classification description and the unit's current meter and branch ids. If no row
    ''' is found, every field stays blank and no message is shown.
    ''' </summary>
    Private Sub LocalizarOS(ByVal id_protocolo As String, ByVal id_sub As Integer)
        Dim str_sql As String
        Dim rst As Recordset
        Dim dataProtocolo As Date

        ' The two `uc` subqueries return NULL when the order has no unit. The NULL checks further
        ' down rely on that to leave both checkboxes unchecked.
        str_sql = "select data,id_class_comercial,(select descricao from " & _
                  "classificacao_comercial where id=id_class_comercial) as descricao_class_comercial," & _
                  "(select id_medidor from uc where id=id_uc) as id_medidor, " & _
                  "(select id_ramal from uc where id=id_uc) as id_ramal," & _
                  "solicitante,descricao_motivo,prazo,ti,id_uc,id_reclamante,nome,historico" & _
                  " from os where id=" & id_protocolo & " and id_sub=" & id_sub
        rst = New Recordset()
        If classMySQL.Consultar(str_sql, rst, True, True) Then
            If rst.RecordCount > 0 Then
                txtCodigo.Text = id_protocolo
                txtSubCodigo.Text = id_sub
                txtDataSolicitacao.Text = Format(rst.Fields("data").Value, "dd/MM/yyyy HH:mm:ss")
                ' Appending an empty string turns a NULL classification into "" instead of failing
                ' the assignment.
                txtCodigoComercial.Text = rst.Fields("id_class_comercial").Value & ""
                txtDescrCodComercial.Text = rst.Fields("descricao_class_comercial").Value.ToString
                txtNomeSolicitante.Text = rst.Fields("solicitante").Value.ToString
                txtMotivo.Text = rst.Fields("descricao_motivo").Value.ToString

                ' The shared code field shows the unit id when the order has one. Otherwise it
                ' shows the complainant id, and the label changes to match. Later steps read this
                ' field back as the unit code.
                If Not IsDBNull(rst.Fields("id_uc").Value) Then
                    lblVar.Text = "Código UC:"
                    txtCodigoVar.Text = CStr(rst.Fields("id_uc").Value)
                Else
                    lblVar.Text = "Cód Recl.:"
                    txtCodigoVar.Text = CStr(rst.Fields("id_reclamante").Value)
                End If

                txtDescricaoVar.Text = rst.Fields("nome").Value.ToString
                txtTI.Text = rst.Fields("ti").Value.ToString
                txtPrazo.Text = CStr(rst.Fields("prazo").Value)

                txtHistorico.Text = rst.Fields("historico").Value.ToString

                ' The due date is the opening timestamp plus `prazo` days. For example, an order
                ' opened at 14:30 with `prazo` 3 shows the calendar date three days later. A
                ' `prazo` of 0 or less shows the "no deadline" text instead.
                If rst.Fields("prazo").Value > 0 Then
                    dataProtocolo = CDate(rst.Fields("data").Value)
                    txtDataVencto.Text = Format(dataProtocolo.AddDays(CDbl(rst.Fields("prazo").Value)), "dd/MM/yyyy")
                Else
                    txtDataVencto.Text = "<Sem prazo>"
                End If

                ' A unit whose `id_medidor` is 0 gets meter replacement pre-checked. That in turn
                ' enables the meter group through its CheckedChanged handler.
                If Not IsDBNull(rst.Fields("id_medidor").Value) Then
                    If rst.Fields("id_medidor").Value = 0 Then
                        chkTrocaMedidor.Checked = True
                    End If
                End If

                ' Same rule for the branch: an `id_ramal` of 0 pre-checks branch replacement and
                ' enables the branch group.
                If Not IsDBNull(rst.Fields("id_ramal").Value) Then
                    If rst.Fields("id_ramal").Value = 0 Then
                        chkRetiradaRamal.Checked = True
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The combo boxes must be filled before any meter is loaded. `LocalizarMedidor` selects their
    ''' entries by searching for the "000 - " prefix text built by the loaders.
    ''' </summary>
    Private Sub frmOrdemServicoConclusao_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call CarregaDisjuntor()
        Call CarregaTipoPadraoMedicao()
        Call LocalizarOS(protocolo, sub_protocolo)
    End Sub

    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub btConcluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btConcluir.Click
        ' Approval goes straight to the conclusion routine. Only rejection asks for confirmation
        ' first.
        Call ConcluirOs(True)
    End Sub

    Private Sub btReprovar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btReprovar.Click
        ' DefaultButton2 makes "No" the default, so pressing Enter does not reject by accident.
        If MsgBox("Deseja concluir com Reprovação?", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
            Call ConcluirOs(False)
        End If
    End Sub

    ''' <summary>
    ''' Validates the inputs, then writes the conclusion. The `os` row is updated first, then an
    ''' `os_conclusion` record is inserted. On approval, the meter, unit and branch are updated; on
    ''' rejection, a reason row is inserted. A failed validation exits with the form still open.
    ''' Past validation, the form always closes, even when an individual write fails; those failures
    ''' only show a message.
    ''' </summary>
    Private Sub ConcluirOs(ByVal aprovada As Boolean)
        Dim id_consumidor As Integer
        Dim id_reclamante As Integer
        Dim id_uc As Integer
        Dim id_sub_parent As Integer
        Dim str_sql As String
        Dim MotReprovacao As String
        Dim grupo As String
        Dim idTransformador As Integer = 0

        ' Reads `grupo` from the `uc` row whose id is the text in the shared code field. This
        ' value decides whether branch replacement is allowed.
        grupo = CStr(classPrincipal.GetValorCampoTabela("grupo", "uc", "id=" & txtCodigoVar.Text, "", True))

        If chkTrocaMedidor.Checked Then
            If txtCodigoMedidor.Text = "" Then
                MsgBox("Por favor, selecione o medidor instalado!", MsgBoxStyle.Exclamation)
                txtCodigoMedidor.Select()
                Exit Sub
            End If

            If txtMedidorLeitura.Text = "" Then
                MsgBox("Por favor, informe a leitura do medidor!", MsgBoxStyle.Exclamation)
                txtMedidorLeitura.Select()
                Exit Sub
            End If

            ' An empty transformer code is accepted. Text that is not an integer blocks the
            ' conclusion; a valid value is parsed into `idTransformador` for the meter update.
            If txtCodigoTransformador.Text.Length > 0 AndAlso Not Integer.TryParse(txtCodigoTransformador.Text, idTransformador) Then
                MsgBox("Por favor, informe um código de transformador válido!", MsgBoxStyle.Exclamation)
                txtCodigoTransformador.Select()
                Exit Sub
            End If
        End If

        ' Branch replacement only survives for an approved order with `grupo` "B". In every other
        ' case the checkbox is cleared here, which skips both the `os_conclusao` branch columns
        ' and the later branch updates.
        If grupo = "B" And aprovada = True Then
            If chkRetiradaRamal.Checked Then
                If txtCodigoRamal.Text = "" Then
                    MsgBox("Por favor, informe o ramal instalado!", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "Atenção")
                    txtCodigoRamal.Select()
                    Exit Sub
                End If
            End If
        Else
            chkRetiradaRamal.Checked = False
        End If

        ' The conclusion timestamp must not be earlier than the opening timestamp shown in the
        ' header. An equal value passes.
        If dtpConclusao.Value < Convert.ToDateTime(txtDataSolicitacao.Text) Then
            MsgBox("A data e hora de conclusão deve ser maior do que a data e hora de abertura da OS!", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "Atenção")
            Exit Sub
        End If

        MotReprovacao = ""

        If aprovada = True Then
            If chkTrocaMedidor.Checked Then
                If Trim(txtMedidorLeitura.Text) = "" Then
                    MsgBox("Por favor, digite a leitura do medidor!", MsgBoxStyle.Exclamation)
                    Call Me.txtMedidorLeitura.Select()
                    Exit Sub
                End If
            End If
        Else
            ' On rejection the reason is collected here, after every other check, so cancelling or
            ' leaving the box blank exits without writing anything.
            MotReprovacao = InputBox("Por favor, digite o motivo da reprovação:", "Motivo da Reprovação")
            If Trim(MotReprovacao) = "" Then
                MsgBox("O motivo da reprovação não pode ficar em branco!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        End If

        ' An `id_sub_parent` of 0 or less means there is no parent sub-order to check, and the
        ' block below is skipped.
        id_sub_parent = CInt(classPrincipal.GetValorCampoTabela("`id_sub_parent`", "`os`", "`id` = " & protocolo & " AND `id_sub` = " & sub_protocolo, 0, True))

        If id_sub_parent > 0 Then
            'Verifica se tem alguma ordem de serviço de Troca de Local de Padrão pendurada em excesso de carga por falta de infra-estrutura
            str_sql = "SELECT `id_sub` "
            str_sql = str_sql & "FROM `os` "
            str_sql = str_sql & "WHERE `id` = " & protocolo & " "
            str_sql = str_sql & "AND `id_sub` = " & id_sub_parent & " "
            ' The parent sub-order only blocks conclusion when it has this commercial
            ' classification code and is neither concluded nor cancelled.
            str_sql = str_sql & "AND `id_class_comercial` = '30.12.08' "
            str_sql = str_sql & "AND `data_conclusao` IS NULL "
            str_sql = str_sql & "AND `data_cancelamento` IS NULL "

            Dim rst As Recordset
            rst = New Recordset

            If classMySQL.Consultar(str_sql, rst, True, True) Then
                If rst.RecordCount > 0 Then
                    MsgBox("Existe uma ordem de serviço de Troca de Local de Padrão em aberto para o protocolo de atendimento " & protocolo & "!" & vbNewLine & vbNewLine & "É necessário encerrar a ordem de serviço de Troca de Local de Padrão antes de concluir a ordem de serviço de Religação Programada.", MsgBoxStyle.Exclamation)
                    Exit Sub
                Else
                    rst.Close()
                End If
            End If
        End If

        ' These three keys are read from the `os` row with separate lookups. They are used by the
        ' unit updates, the meter relation and the history call.
        id_uc = CInt(classPrincipal.GetValorCampoTabela("`id_uc`", "`os`", "`id` = " & protocolo & " AND `id_sub` = " & sub_protocolo, 0, True))
        id_consumidor = CInt(classPrincipal.GetValorCampoTabela("`id_consumidor`", "`os`", "`id` = " & protocolo & " AND `id_sub` = " & sub_protocolo, 0, True))
        id_reclamante = CInt(classPrincipal.GetValorCampoTabela("`id_reclamante`", "`os`", "`id` = " & protocolo & " AND `id_sub` = " & sub_protocolo, 0, True))

        'atualiza os dados da conclusão
        str_sql = "UPDATE `os` SET "
        ' Both outcomes set `data_conclusao` and `status`. Only `status_sub` distinguishes
        ' approval from rejection.
        str_sql &= "`data_conclusao` = '" & Format(dtpConclusao.Value, "yyyy-MM-dd HH:mm:ss") & "', "

        If aprovada = False Then
            ' MySQL evaluates SET assignments left to right, so `data_reprovacao` receives the new
            ' `data_conclusao` just assigned above. This line must stay after that assignment.
            str_sql &= "`data_reprovacao` = `data_conclusao`, "
        End If

        str_sql &= "`status` = 'Concluída', "

        If aprovada = True Then
            str_sql = str_sql & "`status_sub` = 'Aprovada' "
        Else
            str_sql = str_sql & "`status_sub` = 'Reprovada' "
        End If

        'faz o update
        str_sql = str_sql & "WHERE `id` = " & protocolo & " "
        str_sql = str_sql & "AND `id_sub` = " & sub_protocolo & " "

        ' All later writes depend on this update succeeding. If it fails, only the critical
        ' message is shown before the form closes.
        If classMySQL.Executar(str_sql, True, True, 0) Then
            str_sql = "INSERT INTO `os_conclusao` SET "
            str_sql = str_sql & "id = " & protocolo & ", "
            str_sql = str_sql & "id_sub = " & sub_protocolo & ", "
            str_sql = str_sql & "data = '" & Format(dtpConclusao.Value, "yyyy-MM-dd HH:mm:ss") & "', "
            str_sql = str_sql & "`id_class_comercial` = '" & classPrincipal.SetStringMySql(txtCodigoComercial.Text, True) & "', "
            str_sql = str_sql & "`descr_class_comercial` = '" & classPrincipal.SetStringMySql(txtDescrCodComercial.Text, True) & "', "
            str_sql = str_sql & "historico = '" & classPrincipal.SetStringMySql(txtOBS.Text, True) & "', "
            ' The conclusion record is always stored with `procedente` 1, whether the order was
            ' approved or rejected.
            str_sql = str_sql & "procedente = 1, "

            If chkTrocaMedidor.Checked = True Then
                ' The meter code and digit count are written unquoted, so they must be numeric.
                ' The earlier validation only guarantees the code field is not empty.
                str_sql = str_sql & "id_medidor = " & txtCodigoMedidor.Text & ", "
                str_sql = str_sql & "medidor_marca = '" & classPrincipal.SetStringMySql(txtMarca.Text, True) & "', "
                str_sql = str_sql & "medidor_modelo = '" & classPrincipal.SetStringMySql(txtModelo.Text, True) & "', "
                str_sql = str_sql & "medidor_numero = '" & classPrincipal.SetStringMySql(txtNrMedidor.Text, True) & "', "
                str_sql = str_sql & "medidor_num_digitos = " & txtNrDigitos.Text & ", "
                str_sql = str_sql & "medidor_tensao = '" & classPrincipal.SetStringMySql(txtTensao.Text, True) & "', "
                str_sql = str_sql & "medidor_corrente = '" & classPrincipal.SetStringMySql(txtCorrente.Text, True) & "', "
                ' A meter without a constant is recorded with 1, as the new connection does.
                str_sql = str_sql & "medidor_constante = " & classPrincipal.SetDoubleMySql(IIf(IsNumeric(txtConstante.Text), txtConstante.Text, 1)) & ", "
                ' The reading is converted with `CDbl` before formatting. The key filter on that
                ' field lets only integer keystrokes through.
                str_sql = str_sql & "medidor_leitura_kwh = " & classPrincipal.SetDoubleMySql(CDbl(txtMedidorLeitura.Text)) & ", "
                str_sql = str_sql & "medidor_lacre = '" & classPrincipal.SetStringMySql(txtLacreMedidor.Text, True) & "', "
                str_sql = str_sql & "medidor_lacre_caixa = '" & classPrincipal.SetStringMySql(txtLacreCaixa.Text, True) & "', "
                str_sql = str_sql & "medidor_outros_lacres = '" & classPrincipal.SetStringMySql(txtOutrosLacres.Text, True) & "', "
            End If

            If chkRetiradaRamal.Checked = True Then
                str_sql &= "id_ramal=" & classPrincipal.SetDoubleMySql(CDbl(txtCodigoRamal.Text)) & ","
                str_sql &= "id_ramal_anterior=" & CLng(classPrincipal.LerValor(Me.Name, "SELECT `id_ramal` FROM `uc` WHERE `id` = ?", 0, id_uc)) & ","
            End If

            str_sql = str_sql & "justificativa = '" & classPrincipal.SetStringMySql(txtJustificativa.Text, True) & "', "

            str_sql = str_sql & "id_usuario = " & classPrincipal.usuario.id & ", "
            ' In an INSERT ... SET, MySQL lets an expression use a column assigned earlier in the
            ' list. `data_hora_usuario` therefore copies the conclusion timestamp written to
            ' `data`.
            str_sql = str_sql & "data_hora_usuario = data "

            ' A failure here is only reported. Execution continues to the meter, unit and branch
            ' updates.
            If classMySQL.Executar(str_sql, True, True, 0) = False Then
                MsgBox("Ocorreu um erro ao gravar os dados da conclusão da OS!", MsgBoxStyle.Exclamation)
            End If

            If aprovada = True Then
                If chkTrocaMedidor.Checked = True Then
                    ' Each audited table update is bracketed the same way: one `SalvarAuditoria`
                    ' call with "O" before the UPDATE and one with "U" after it, both with the
                    ' same table and id.
                    classPrincipal.SalvarAuditoria("`" & classPrincipal.strBD_Medicao & "`.medidor", CInt(txtCodigoMedidor.Text), "O", protocolo, sub_protocolo, txtCodigoComercial.Text)

                    str_sql = "UPDATE `" & classPrincipal.strBD_Medicao & "`.`medidor` SET "
                    str_sql = str_sql & "`ultima_leitura_kwh` = " & classPrincipal.SetDoubleMySql(CDbl(txtMedidorLeitura.Text)) & ", "
                    str_sql = str_sql & "`lacre_medidor` = '" & classPrincipal.SetStringMySql(txtLacreMedidor.Text, True) & "', "
                    str_sql = str_sql & "`lacre_caixa` = '" & classPrincipal.SetStringMySql(txtLacreCaixa.Text, True) & "', "
                    str_sql = str_sql & "`outros_lacres` = '" & classPrincipal.SetStringMySql(txtOutrosLacres.Text, True) & "', "

                    If cmbDisjuntor.SelectedIndex > -1 Then
                        ' Entries look like "007 - description", so the first three characters are
                        ' the id, for example "007" → 7. With no selection, both the id and the
                        ' description are reset.
                        str_sql &= "id_disjuntor=" & Mid(cmbDisjuntor.Text, 1, 3) & ","
                        ' The subquery reads `id_disjuntor` after it was assigned earlier in this
                        ' same SET, so the description matches the new id. The same applies to the
                        ' pattern type and transformer below.
                        str_sql &= "descricao_disjuntor=(select descricao from " & classPrincipal.strBD_Medicao & ".disjuntor where disjuntor.id=id_disjuntor),"
                    Else
                        str_sql &= "id_disjuntor=0, descricao_disjuntor='',"
                    End If

                    If cmbTipoPadraoMedicao.SelectedIndex > -1 Then
                        str_sql &= "id_tipo_padrao_medicao=" & Mid(cmbTipoPadraoMedicao.Text, 1, 3) & ","
                        str_sql &= "descricao_tipo_padrao_medicao=(select descricao from " & classPrincipal.strBD_Medicao & ".tipo_padrao_medicao where tipo_padrao_medicao.id=id_tipo_padrao_medicao),"
                    Else
                        str_sql &= "id_tipo_padrao_medicao=0,descricao_tipo_padrao_medicao='',"
                    End If

                    If txtCodigoTransformador.Text.Length > 0 Then
                        ' Uses the value parsed during validation rather than the raw text, so the
                        ' SQL receives the integer form.
                        str_sql &= "id_transformador=" & idTransformador & ","
                        str_sql &= "descricao_transformador=(select descricao_almox from " & classPrincipal.strBD_Medicao & ".transformador where transformador.id=id_transformador),"
                    Else
                        str_sql &= "id_transformador=0,descricao_transformador='',"
                    End If

                    ' Only the date part of the conclusion is stored as the installation date. The
                    ' meter's `situacao` becomes 'I'.
                    str_sql = str_sql & "data_instalacao = '" & Format(dtpConclusao.Value, "yyyy-MM-dd") & "', "
                    str_sql = str_sql & "`situacao`= 'I' "
                    str_sql = str_sql & "WHERE `id` = " & txtCodigoMedidor.Text & " "

                    If classMySQL.Executar(str_sql, True, True, 0) = False Then
                        MsgBox("Ocorreu um erro ao atualizar as informações do medidor!", MsgBoxStyle.Exclamation)
                    End If

                    classPrincipal.SalvarAuditoria("`" & classPrincipal.strBD_Medicao & "`.medidor", CInt(txtCodigoMedidor.Text), "U", protocolo, sub_protocolo, txtCodigoComercial.Text)

                    str_sql = "UPDATE uc SET "
                    ' Links the unit to the new meter and copies its number, so the unit row
                    ' matches what `os_conclusao` recorded.
                    str_sql = str_sql & "id_medidor = " & txtCodigoMedidor.Text & ", "
                    str_sql = str_sql & "`numero_medidor` = '" & classPrincipal.SetStringMySql(txtNrMedidor.Text, True) & "' "
                    str_sql = str_sql & "WHERE id = " & id_uc & " "

                    If classMySQL.Executar(str_sql, True, True, 0) = False Then
                        MsgBox("Ocorreu um erro ao vincular o novo medidor à unidade consumidora!", MsgBoxStyle.Exclamation)
                    End If

                    'Criação do relacionamento do medidor com OS
                    Dim Fase As String
                    ' The phase description is read back from the meter row just updated, with a
                    ' single space as the fallback. It is then passed into the meter-to-order
                    ' relation record.
                    Fase = CStr(classPrincipal.GetValorCampoTabela("descricao_tipo_fase", classPrincipal.strBD_Medicao & ".`medidor`", "id = " & txtCodigoMedidor.Text, " ", True))
                    modPrincipal.SalvarRelMedidores(protocolo, sub_protocolo, txtCodigoMedidor.Text, id_uc, id_consumidor, CInt("1"), Fase, txtTipoMedidor.Text, txtCodigoComercial.Text, txtDescrCodComercial.Text, txtTI.Text, CDate(dtpConclusao.Text))
                End If

                If chkRetiradaRamal.Checked Then
                    classPrincipal.SalvarAuditoria("uc", id_uc, "O", protocolo, sub_protocolo, txtCodigoComercial.Text)

                    'atualiza a UC, inserindo o seu novo ramal
                    str_sql = "UPDATE uc SET "
                    ' The branch code is written unquoted. It comes from a field whose key filter
                    ' admits only integer keystrokes.
                    str_sql = str_sql & "id_ramal = " & txtCodigoRamal.Text & " "
                    str_sql = str_sql & "WHERE id = " & id_uc & " "

                    If classMySQL.Executar(str_sql, True, True, 0) = False Then
                        MsgBox("Ocorreu um erro ao vincular o novo ramal à unidade consumidora!", MsgBoxStyle.Exclamation)
                    End If

                    classPrincipal.SalvarAuditoria("uc", id_uc, "U", protocolo, sub_protocolo, txtCodigoComercial.Text)

                    classPrincipal.SalvarAuditoria("`" & classPrincipal.strBD_Medicao & "`.ramal", CInt(txtCodigoRamal.Text), "O", protocolo, sub_protocolo, txtCodigoComercial.Text)

                    str_sql = "UPDATE `" & classPrincipal.strBD_Medicao & "`.`ramal` SET "
                    str_sql = str_sql & "`situacao` = 'I', "
                    str_sql = str_sql & "`data_servico` = '" & Format(dtpConclusao.Value, "yyyy-MM-dd HH:mm:ss") & "'"

                    ' Only checked phases are set to 1. Unchecked phases keep whatever the branch
                    ' row already had, so this update never clears a phase.
                    If chkFaseA.Checked Then
                        str_sql = str_sql & ", `fase_a` = 1"
                    End If

                    If chkFaseB.Checked Then
                        str_sql = str_sql & ", `fase_b` = 1"
                    End If

                    If chkFaseC.Checked Then
                        str_sql = str_sql & ", `fase_c` = 1"
                    End If

                    If chkFaseN.Checked Then
                        str_sql = str_sql & ", `fase_n` = 1"
                    End If

                    str_sql = str_sql & " WHERE `id` = " & txtCodigoRamal.Text & " "

                    If classMySQL.Executar(str_sql, True, True, 0) = False Then
                        MsgBox("Ocorreu um erro ao atualizar as informações do ramal!", MsgBoxStyle.Exclamation)
                    End If

                    classPrincipal.SalvarAuditoria("`" & classPrincipal.strBD_Medicao & "`.ramal", CInt(txtCodigoRamal.Text), "U", protocolo, sub_protocolo, txtCodigoComercial.Text)
                End If

                '//atualiza o status da uc
                classPrincipal.SalvarAuditoria("uc", id_uc, "O", protocolo, CStr(sub_protocolo), txtCodigoComercial.Text)

                ' Runs for every approval, with or without meter or branch changes. The audit pair
                ' again surrounds the unit update.
                str_sql = "UPDATE `uc` SET "
                str_sql = str_sql & "`situacao` = 'L' "
                str_sql = str_sql & "WHERE `id` = " & id_uc & " "

                If classMySQL.Executar(str_sql, True, True, 0) = False Then
                    MsgBox("Ocorreu um erro ao religar a unidade consumidora!", MsgBoxStyle.Exclamation)
                End If

                classPrincipal.SalvarAuditoria("uc", id_uc, "U", protocolo, sub_protocolo, txtCodigoComercial.Text)

                ' Appends a line such as "[dd/MM/yyyy]: RELIGADO: 123/2" to the unit history,
                ' keyed by the value in the shared code field.
                classFatWin.FW_AtualizaHistoricoUnidade(CLng(txtCodigoVar.Text), "[" & Format(dtpConclusao.Value, "dd/MM/yyyy") & "]: RELIGADO: " & protocolo & "/" & CStr(sub_protocolo))

                If chkTrocaMedidor.Checked = True Then
                    ' The two external meter updates run only when a meter was installed in this
                    ' conclusion.
                    modFatwin.FW_AtualizaMedidor(CLng(txtCodigoMedidor.Text), 1)
                    modFatwin.FW_AtualizaMedidorUnidadeConsumidora(CLng(txtCodigoMedidor.Text), CLng(txtCodigoVar.Text), 1, protocolo, sub_protocolo, "[" & Format(dtpConclusao.Value, "dd/MM/yyyy") & "]: RELIGADO: " & protocolo & "/" & CStr(sub_protocolo))
                End If
            Else 'mostrar motivo da reprovacao
                ' Rejection writes only this reason row. Meter, unit and branch records are left
                ' untouched.
                str_sql = "INSERT "
                str_sql &= "INTO `os_reprovacao` SET "
                str_sql &= "`protocolo` = " & protocolo & ", "
                str_sql &= "`sub_protocolo` = " & sub_protocolo & ", "
                str_sql &= "`motivo` = '" & classPrincipal.SetStringMySql(MotReprovacao, False) & "', "
                str_sql &= "`data_hora` = '" & Format(dtpConclusao.Value, "yyyy-MM-dd HH:mm:ss") & "', "
                ' Same left-to-right rule as the conclusion insert: `data_hora_usuario` copies the
                ' `data_hora` assigned just above it.
                str_sql &= "`data_hora_usuario` = `data_hora`, "
                str_sql &= "`id_usuario` = " & classPrincipal.usuario.id & " "

                If classMySQL.Executar(str_sql, True, True, 0) = False Then
                    MsgBox("Ocorreu um erro ao gravar o motivo da reprovação!", MsgBoxStyle.Exclamation)
                End If
            End If

            ' The "concluded" history entry is recorded only for orders without a complainant,
            ' after either outcome.
            If id_reclamante = 0 Then
                classPrincipal.GravarHistoricoOs("ORDEM DE SERVIÇO CONCLUÍDA", id_uc, id_consumidor, id_reclamante, protocolo, sub_protocolo, "0")
            End If
        Else
            MsgBox("Ocorreu um erro ao concluir a OS!", MsgBoxStyle.Critical)
        End If

        ' Closing triggers the FormClosed handler, which refreshes the owner and disposes this
        ' form.
        Me.Close()
    End Sub

    Private Sub txtMedidorLeitura_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMedidorLeitura.GotFocus
        ' Selecting all text on focus lets a new reading replace the prefilled last reading by
        ' simply typing.
        txtMedidorLeitura.SelectAll()
    End Sub

    Private Sub txtMedidorLeitura_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMedidorLeitura.KeyPress
        classPrincipal.SomenteInteger(e.KeyChar, txtMedidorLeitura, False)
    End Sub

    Private Sub btPesqMedidor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesqMedidor.Click
        ' Opens the meter search restricted to meters with `situacao` 'V'. The search receives the
        ' name of `LocalizarMedidor` as text to report the chosen id.
        Medicao.UI.modPesquisa.PesquisarMedidor(Me, "LocalizarMedidor", classPrincipal.strBD_Medicao, "`md`.`situacao` = 'V'")
    End Sub

    ''' <summary>
    ''' Public, and called both by the meter search (by name) and by Enter in the code field. It
    ''' fills the meter group from the meter row and also the transformer, pattern and breaker
    ''' controls. It only loads meters whose `situacao` is 'V', so a code typed for a meter in any
    ''' other state reports "not found".
    ''' </summary>
    Public Sub LocalizarMedidor(ByVal pIdMedidor As Integer)
        Dim str_sql As String = ""
        Dim rst As Recordset = New Recordset()

        str_sql = "SELECT descricao_fabricante, modelo, numero, numero_digitos, descricao_tipo_medidor, descricao_tensao, id_transformador, " & _
                  " id_tipo_padrao_medicao, id_disjuntor, descricao_corrente, const_kwh, ultima_leitura_kwh, lacre_medidor, lacre_caixa, outros_lacres " & _
                  "FROM `" & classPrincipal.strBD_Medicao & "`.`medidor` " & _
                  "WHERE `id` = " & pIdMedidor & " " & _
                  "AND `situacao` = 'V' "

        If classMySQL.Consultar(str_sql, rst, True, True) Then
            If rst.RecordCount > 0 Then
                txtCodigoMedidor.Text = CStr(pIdMedidor)

                txtMarca.Text = rst.Fields("descricao_fabricante").Value.ToString
                txtModelo.Text = rst.Fields("modelo").Value.ToString
                txtNrMedidor.Text = rst.Fields("numero").Value.ToString
                txtNrDigitos.Text = rst.Fields("numero_digitos").Value.ToString

                ' The asset number is always cleared, since this query does not read it.
                txtNrPatrimonial.Text = ""
                txtTipoMedidor.Text = rst.Fields("descricao_tipo_medidor").Value.ToString
                txtTensao.Text = rst.Fields("descricao_tensao").Value.ToString
                txtCorrente.Text = rst.Fields("descricao_corrente").Value.ToString
                txtConstante.Text = rst.Fields("const_kwh").Value.ToString

                ' The reading is prefilled with the meter's last stored reading. The user may
                ' overwrite it before concluding.
                txtMedidorLeitura.Text = rst.Fields("ultima_leitura_kwh").Value.ToString

                txtLacreMedidor.Text = rst.Fields("lacre_medidor").Value.ToString
                txtLacreCaixa.Text = rst.Fields("lacre_caixa").Value.ToString
                txtOutrosLacres.Text = rst.Fields("outros_lacres").Value.ToString


                txtCodigoTransformador.Text = rst.Fields("id_transformador").Value.ToString

                If Not IsDBNull(rst.Fields("id_tipo_padrao_medicao").Value) Then
                    ' Selects the combo entry whose text starts with the zero-padded id, for
                    ' example id 7 → "007 - ". If no entry matches, `FindString` returns -1 and
                    ' the combo is left with no selection.
                    cmbTipoPadraoMedicao.SelectedIndex = cmbTipoPadraoMedicao.FindString(Format(rst.Fields("id_tipo_padrao_medicao").Value, "000") & " - ")
                End If

                If Not IsDBNull(rst.Fields("id_disjuntor").Value) Then
                    cmbDisjuntor.SelectedIndex = cmbDisjuntor.FindString(Format(rst.Fields("id_disjuntor").Value, "000") & " - ")
                End If
            Else
                MsgBox("O medidor '" & pIdMedidor & "' não foi localizado!", MsgBoxStyle.Exclamation)
            End If
        Else
            MsgBox("Ocorreu um erro ao pesquisar o medidor " & CStr(pIdMedidor) & "!", MsgBoxStyle.Critical)
        End If

        ' Focus returns to the code field in every outcome, with its text selected, ready for
        ' another lookup.
        txtCodigoMedidor.Select()
        txtCodigoMedidor.SelectAll()
    End Sub

    Private Sub btLimparMedidor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btLimparMedidor.Click
        ' Clears every control inside the meter group, including the fields that `ConcluirOs`
        ' validates.
        classPrincipal.LimparForm(grpMedidor)
        txtCodigoMedidor.Select()
    End Sub

    Private Sub txtCodigoMedidor_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoMedidor.GotFocus
        txtCodigoMedidor.SelectAll()
    End Sub

    Private Sub txtCodigoMedidor_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigoMedidor.KeyDown
        If e.KeyCode = Keys.Return Then
            ' Suppressing the key keeps Enter from reaching the text box, so it only triggers the
            ' lookup.
            e.SuppressKeyPress = True
            If txtCodigoMedidor.Text <> "" Then
                ' An empty field is ignored. The key filter keeps the text numeric for `CInt`.
                Call LocalizarMedidor(CInt(txtCodigoMedidor.Text))
            End If
        End If
    End Sub

    Private Sub txtCodigoMedidor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigoMedidor.KeyPress
        classPrincipal.SomenteInteger(e.KeyChar, txtCodigoMedidor, False)
    End Sub

    Private Sub btNovoRamal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNovoRamal.Click
        ' The new-branch form receives this form and the database names, and is shown owned by
        ' this form.
        Dim frm As New Medicao.UI.frmCadastroRamal(classPrincipal.strBD_Medicao, classPrincipal.strBD_Almox, classPrincipal.strBD_Vida, classPrincipal.strBancoDados, Me)
        frm.Show(Me)
    End Sub

    Private Sub btPesqRamal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesqRamal.Click
        ' The branch search only lists rows with `ativo` 1, matching the filter `LocalizarRamal`
        ' applies.
        Medicao.UI.modPesquisa.PesquisarRamal(Me, "LocalizarRamal", classPrincipal.strBD_Medicao, "ativo=1")
    End Sub

    ''' <summary>
    ''' Loads an active branch into the branch group and lists every unit currently linked to it.
    ''' The phase letters are appended in A, B, C, N order; for example, only `fase_a` and `fase_n`
    ''' set gives "AN". If no active branch matches, the group stays cleared.
    ''' </summary>
    Public Sub LocalizarRamal(ByVal pIdRamal As Integer)
        Dim str_sql As String = ""
        Dim rst As Recordset = New Recordset()

        ' The clear must run first because the phase letters are appended to the existing text.
        ' Without it, a second lookup would produce "ANAN".
        btLimparRamal.PerformClick()
        ' The grouped-units list is cleared separately because the clear button does not touch it.
        lvRamalAgrupado.Items.Clear()

        str_sql = "SELECT * "
        str_sql = str_sql & "FROM `" & classPrincipal.strBD_Medicao & "`.`ramal` "
        str_sql = str_sql & "WHERE `id` = " & pIdRamal & " "
        str_sql = str_sql & "AND `ativo` = 1 "

        If classMySQL.Consultar(str_sql, rst, True, True) Then
            If rst.RecordCount > 0 Then
                txtCodigoRamal.Text = CStr(pIdRamal)

                If CBool(rst.Fields("fase_a").Value.ToString) Then
                    txtFaseLigacaoRamal.Text = txtFaseLigacaoRamal.Text & "A"
                End If

                If CBool(rst.Fields("fase_b").Value.ToString) = True Then
                    txtFaseLigacaoRamal.Text = txtFaseLigacaoRamal.Text & "B"
                End If

                If CBool(rst.Fields("fase_c").Value.ToString) Then
                    txtFaseLigacaoRamal.Text = txtFaseLigacaoRamal.Text & "C"
                End If

                If CBool(rst.Fields("fase_n").Value.ToString) Then
                    txtFaseLigacaoRamal.Text = txtFaseLigacaoRamal.Text & "N"
                End If

                ' Only 'A' maps to aerial. Any other value, including empty, is shown as
                ' underground.
                If rst.Fields("tipo_ligacao").Value.ToString = "A" Then
                    txtTipoLigacaoRamal.Text = "Aérea"
                Else
                    txtTipoLigacaoRamal.Text = "Subterrânea"
                End If

                txtCodigoAlmoxRamal.Text = CStr(rst.Fields("id_almox").Value)
                txtDescricaoAlmoxRamal.Text = rst.Fields("descricao_almox").Value.ToString

                Dim rstUc As Recordset
                rstUc = New Recordset()

                str_sql = "SELECT `id`, `nome` "
                str_sql = str_sql & "FROM `uc` "
                str_sql = str_sql & "WHERE `id_ramal` = " & pIdRamal & " "

                If classMySQL.Consultar(str_sql, rstUc, True, True) Then
                    If rstUc.RecordCount > 0 Then
                        While Not rstUc.EOF()
                            ' Each unit becomes one list item, with its id as the item text and
                            ' its name as the first subitem.
                            lvRamalAgrupado.Items.Add(rstUc.Fields("id").Value)
                            lvRamalAgrupado.Items(lvRamalAgrupado.Items.Count - 1).SubItems.Add(rstUc.Fields("nome").Value.ToString)
                            rstUc.MoveNext()
                        End While
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub btPesqRamalAgrupado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesqRamalAgrupado.Click
        ' Searches units with a non-zero `id_ramal` and reports the chosen branch id back through
        ' `LocalizarRamal`.
        modPesquisa.PesquisarRamalAgrupado(Me, "LocalizarRamal", "`id_ramal` <> 0 ")
    End Sub

    Private Sub btLimparRamal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btLimparRamal.Click
        txtCodigoRamal.Clear()
        txtTipoLigacaoRamal.Clear()
        txtFaseLigacaoRamal.Clear()
        txtDescricaoAlmoxRamal.Clear()
        txtCodigoAlmoxRamal.Clear()
        txtFormacaoRamal.Clear()
    End Sub

    Private Sub chkTrocaMedidor_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTrocaMedidor.CheckedChanged

        ' The meter group is usable only while replacement is checked. Unchecking it disables the
        ' inputs but keeps their values.
        If chkTrocaMedidor.Checked Then
            grpMedidor.Enabled = True
        Else
            grpMedidor.Enabled = False
        End If
    End Sub

    Private Sub chkRetiradaRamal_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkRetiradaRamal.CheckedChanged

        ' Same rule for the branch group. `ConcluirOs` may uncheck this box itself, which disables
        ' the group through this handler.
        If chkRetiradaRamal.Checked Then
            grpRamal.Enabled = True
        Else
            grpRamal.Enabled = False
        End If
    End Sub

    Private Sub txtCodigoRamal_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigoRamal.KeyDown
        ' F3 opens the branch search. Enter with a non-empty code loads that branch directly.
        If e.KeyCode = Keys.F3 Then
            Medicao.UI.modPesquisa.PesquisarRamal(Me, "LocalizarRamal", classPrincipal.strBD_Medicao, "ativo=1")
        ElseIf e.KeyCode = Keys.Enter And txtCodigoRamal.Text.Length > 0 Then
            LocalizarRamal(CInt(txtCodigoRamal.Text))
        End If
    End Sub

    Private Sub txtCodigoRamal_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigoRamal.KeyPress
        ' Restricts keystrokes in the branch code to integers, so the `CInt` and `CDbl`
        ' conversions of this field get numeric text.
        modPrincipal.SomenteInteger(e.KeyChar)
    End Sub

    ''' <summary>
    ''' Fills the breaker combo with active breakers as "000 - description" entries.
    ''' `LocalizarMedidor` and `ConcluirOs` depend on that exact format.
    ''' </summary>
    Private Sub CarregaDisjuntor()
        Dim sql As String
        Dim rst As Recordset

        sql = "select id, descricao from " & classPrincipal.strBD_Medicao
        sql = sql & ".disjuntor where ativo=1"

        rst = New Recordset
        cmbDisjuntor.Items.Clear()

        If classMySQL.Consultar(sql, rst, True, True) Then
            If rst.RecordCount > 0 Then
                While Not rst.EOF
                    ' The id is zero-padded to three digits, for example 12 → "012 - description".
                    ' `ConcluirOs` reads the id back from the first three characters.
                    cmbDisjuntor.Items.Add(Format(rst.Fields("id").Value, "000") & " - " & rst.Fields("descricao").Value)
                    rst.MoveNext()
                End While
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills the measurement-pattern combo the same way, with active rows in the same "000 -
    ''' description" format.
    ''' </summary>
    Private Sub CarregaTipoPadraoMedicao()
        Dim sql As String
        Dim rst As Recordset

        sql = "select id, descricao from " & classPrincipal.strBD_Medicao
        sql = sql & ".tipo_padrao_medicao where ativo=1"

        rst = New Recordset
        cmbTipoPadraoMedicao.Items.Clear()

        If classMySQL.Consultar(sql, rst, True, True) Then
            If rst.RecordCount > 0 Then
                While Not rst.EOF
                    cmbTipoPadraoMedicao.Items.Add(Format(rst.Fields("id").Value, "000") & " - " & rst.Fields("descricao").Value)
                    rst.MoveNext()
                End While
            End If
        End If
    End Sub

End Class
