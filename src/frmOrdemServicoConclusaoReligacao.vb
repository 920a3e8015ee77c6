Imports Modulos.classPrincipal
Imports Modulos.classMySQL

''' <summary>
''' Screen for concluding a service order, identified by the protocol and sub-protocol given to the
''' constructor. On load it fills the two lookup combos, then the order and its meter, then the
''' history list. Concluding either approves the order, which marks the unit and meter, writes the
''' conclusion row and charges the service, or rejects it with a reason. In both cases the form
''' closes afterwards.
''' </summary>
Public Class frmOrdemServicoConclusaoReligacao

    ''' <summary>
    ''' Kept as text and pasted directly into every SQL WHERE clause below. It is set only by the
    ''' constructor.
    ''' </summary>
    Dim protocolo As String = ""
    ''' <summary>
    ''' Assigning Nothing to an Integer gives 0, so the field is 0 until the constructor runs.
    ''' </summary>
    Dim sub_protocolo As Integer = Nothing
    ''' <summary>
    ''' Both keys must be stored here before Load fires, because the Load handler and every database
    ''' method read these fields rather than taking parameters.
    ''' </summary>
    Public Sub New(ByVal pProtocolo As String, ByVal pSubProtocolo As Integer)
        ' Esta chamada é exigida pelo designer.
        InitializeComponent()

        ' Adicione qualquer inicialização após a chamada a InitializeComponent().
        Me.protocolo = pProtocolo
        Me.sub_protocolo = pSubProtocolo

    End Sub


    ''' <summary>
    ''' Runs after every close, including the Me.Close at the end of ConcluirOs, so the owner's list
    ''' is refreshed after each conclusion attempt.
    ''' </summary>
    Private Sub frmOrdemServicoAgenda_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If Not Me.Owner Is Nothing Then
            Select Case Me.Owner.Name
                Case "frmOrdemServico"
                    ' CallByName binds late at runtime. The owner's name must match exactly, and
                    ' that form must expose a public Pesquisar method or this call throws.
                    CallByName(Me.Owner, "Pesquisar", CallType.Method)
            End Select

            Me.Owner.BringToFront()
        End If

        ' Disposing here releases the controls, so the same instance cannot be shown again after
        ' closing.
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Public so callers outside the form can reload the meter panel. GroupBox2 is cleared first,
    ''' so an id with no matching row leaves every meter field empty.
    ''' </summary>
    Public Sub LocalizarDadosMedidor(ByVal pIdMedidor As Integer)
        ''buscar dados do medidor
        Dim sSQL As String = ""
        Dim rstMedidor As ADODB.Recordset = New ADODB.Recordset

        Modulos.classPrincipal.LimparForm(GroupBox2)
        sSQL = "SELECT id, numero,id_tipo_padrao_medicao, " &
                "modelo, id_transformador, numero_digitos, fase_ligacao, numero_digitos, id_disjuntor, " &
                "descricao_tipo_medidor AS tipo_medidor, " &
                "descricao_transformador AS transformador, " &
                "descricao_tipo_fase AS tipo_fase, " &
                "descricao_tipo_grandeza_medida AS grandeza_medida, " &
                "descricao_tipo_padrao_medicao AS tipo_padrao_medicao, " &
                "descricao_fabricante AS fabricante, " &
                "descricao_disjuntor AS disjuntor, " &
                "descricao_tensao AS tensao, " &
                "descricao_corrente AS corrente, " &
                "const_kwh, ultima_leitura_kwh "
        sSQL = sSQL & "FROM `" & strBD_Medicao & "`.`medidor` "
        sSQL = sSQL & "WHERE `id` = " & pIdMedidor & " "

        ' Consultar reports whether the query ran. When it fails, nothing is filled and the
        ' recordset is not closed.
        If Consultar(sSQL, rstMedidor) Then
            If rstMedidor.RecordCount > 0 Then
                ' The code is zero-padded to five digits, for example 42 becomes "00042".
                txtCodigoMedidor.Text = pIdMedidor.ToString("00000")
                txtNumeroMedidor.Text = rstMedidor.Fields("numero").Value.ToString
                txtModelo.Text = rstMedidor.Fields("modelo").Value.ToString
                txtFaseLigacao.Text = rstMedidor.Fields("fase_ligacao").Value.ToString
                txtTipoMedidor.Text = rstMedidor.Fields("tipo_medidor").Value.ToString
                txtTipoFase.Text = rstMedidor.Fields("tipo_fase").Value.ToString
                txtGrandezaMedida.Text = rstMedidor.Fields("grandeza_medida").Value.ToString
                txtFabricante.Text = rstMedidor.Fields("fabricante").Value.ToString
                txtTensao.Text = rstMedidor.Fields("tensao").Value.ToString
                txtCorrente.Text = rstMedidor.Fields("corrente").Value.ToString
                txtConstanteKwh.Text = rstMedidor.Fields("const_kwh").Value.ToString
                txtUltimaLeitura.Text = rstMedidor.Fields("ultima_leitura_kwh").Value.ToString
                txtCodigoTransformador.Text = rstMedidor.Fields("id_transformador").Value.ToString

                If Not IsDBNull(rstMedidor.Fields("id_tipo_padrao_medicao").Value) Then
                    ' Combo items have the form "NNN - descricao", so the id is padded to three
                    ' digits and searched as a prefix, for example 7 becomes "007 - ". If no item
                    ' matches, FindString returns -1, which clears the selection. This needs the
                    ' combos to be filled first, which the Load order ensures.
                    cmbTipoPadraoMedicao.SelectedIndex = cmbTipoPadraoMedicao.FindString(Format(rstMedidor.Fields("id_tipo_padrao_medicao").Value, "000") & " - ")
                End If

                If Not IsDBNull(rstMedidor.Fields("id_disjuntor").Value) Then
                    cmbDisjuntor.SelectedIndex = cmbDisjuntor.FindString(Format(rstMedidor.Fields("id_disjuntor").Value, "000") & " - ")
                End If

                If Not IsDBNull(rstMedidor.Fields("numero_digitos").Value) Then
                    ' The last reading is padded to the meter's digit count, for example "1234"
                    ' with 6 digits becomes "001234". PadLeft never truncates a longer value.
                    txtUltimaLeitura.Text = txtUltimaLeitura.Text.PadLeft(CInt(rstMedidor.Fields("numero_digitos").Value), "0"c)
                End If
            End If

            If rstMedidor.State = ADODB.ObjectStateEnum.adStateOpen Then rstMedidor.Close()
        End If

        ' Focus ends on the meter code with its text selected, whether or not a row was found.
        txtCodigoMedidor.Select()
        txtCodigoMedidor.SelectAll()

    End Sub
    ''' <summary>
    ''' Reads one order row. Correlated subqueries pull the commercial class description and the
    ''' meter linked to the order's unit in the same query.
    ''' </summary>
    Private Sub LocalizarOS(ByVal id_protocolo As String, ByVal id_sub As Integer)
        Dim nData As Date
        Dim sSQL As String = "select data,id_class_comercial,(select descricao from classificacao_comercial where id=id_class_comercial) as descricao_class_comercial,(select id_medidor from uc where id=id_uc) as id_medidor,solicitante,descricao_motivo,prazo,ti,id_uc,id_reclamante,nome,historico from os where id=" & id_protocolo & " and id_sub=" & id_sub
        Dim rst As ADODB.Recordset = New ADODB.Recordset

        If Modulos.classMySQL.Consultar(sSQL, rst) Then
            If rst.RecordCount > 0 Then
                txtCodigo.Text = id_protocolo
                txtSubCodigo.Text = id_sub
                txtDataSolicitacao.Text = Format(rst.Fields("data").Value, "dd/MM/yyyy HH:mm:ss")
                ' Appending an empty string turns a DBNull value into "" instead of failing.
                txtCodigoComercial.Text = rst.Fields("id_class_comercial").Value & ""
                txtDescrCodComercial.Text = rst.Fields("descricao_class_comercial").Value.ToString
                txtNomeSolicitante.Text = rst.Fields("solicitante").Value.ToString
                txtMotivo.Text = rst.Fields("descricao_motivo").Value.ToString

                ' An order belongs either to a unit or to a claimant. The label and code field
                ' switch to show whichever id is present.
                If Not IsDBNull(rst.Fields("id_uc").Value) Then
                    lblVar.Text = "Código UC:"
                    txtCodigoVar.Text = rst.Fields("id_uc").Value
                Else
                    lblVar.Text = "Cód Recl.:"
                    txtCodigoVar.Text = rst.Fields("id_reclamante").Value
                End If

                txtDescricaoVar.Text = rst.Fields("nome").Value.ToString
                txtTI.Text = ValidarCampo(rst.Fields("ti"), "")
                txtPrazo.Text = ValidarCampo(rst.Fields("prazo"), "")
                txtHistorico.Text = rst.Fields("historico").Value.ToString

                ' The deadline is a number of days added to the request date, for example request
                ' day 10 with prazo 5 gives day 15. An empty value or "0" shows no deadline.
                ' AddDays converts the text implicitly, so non-numeric text would throw.
                If txtPrazo.Text.Length > 0 And (txtPrazo.Text <> "0") Then
                    nData = rst.Fields("data").Value
                    txtDataVencto.Text = Format(nData.AddDays(txtPrazo.Text), "dd/MM/yyyy")
                Else
                    txtDataVencto.Text = "<Sem prazo>"
                End If

                ' The meter panel is loaded only when the order's unit has a meter.
                If Not IsDBNull(rst.Fields("id_medidor").Value) Then
                    txtCodigoMedidor.Text = Format(rst.Fields("id_medidor").Value, "00000")
                    LocalizarDadosMedidor(rst.Fields("id_medidor").Value)
                End If
            End If

            If rst.State = ADODB.ObjectStateEnum.adStateOpen Then rst.Close()
        End If
        rst = Nothing
    End Sub

    ''' <summary>
    ''' The order of these calls matters. The combos must exist before LocalizarDadosMedidor selects
    ''' items in them, and ListarHistorico reads txtCodigo.Text, which LocalizarOS fills.
    ''' </summary>
    Private Sub frmOrdemServicoConclusao_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CarregaDisjuntor()
        CarregaTipoPadraoMedicao()
        LocalizarOS(protocolo, sub_protocolo)
        ListarHistorico()

    End Sub
    ''' <summary>
    ''' Finds the agenda row for this order through GetValorCampoTabela, which defaults to 0. The
    ''' filter is built from the form's protocolo and sub_protocolo fields.
    ''' </summary>
    Private Sub ListarNotasServico(ByVal pProtocolo As Long, ByVal pSubProtocolo As Integer)
        Dim id_os_agenda As Integer = Nothing
        Dim sSQL As String = ""
        Dim rst As ADODB.Recordset = New ADODB.Recordset

        lvNotasServico.Items.Clear()

        id_os_agenda = CInt(GetValorCampoTabela("`id`", "`os_agenda`", "`protocolo` = " & protocolo & " AND `sub_protocolo` = " & sub_protocolo, 0))

        ' A value of 0 means the order has no agenda entry, so the list is left empty.
        If id_os_agenda > 0 Then
            sSQL = "SELECT `id`, `data_hora`, `descricao` "
            sSQL = sSQL & "FROM `os_agenda_notas` "
            sSQL = sSQL & "WHERE `id_os_agenda` = " & id_os_agenda & " "
            sSQL = sSQL & "ORDER BY `data_hora` DESC "

            If Consultar(sSQL, rst) Then
                While Not rst.EOF
                    ' Each note becomes one row: its id as the item text, then date, time and
                    ' description. Items.Count - 1 addresses the item just added.
                    lvNotasServico.Items.Add(rst.Fields("id").Value)
                    lvNotasServico.Items.Item(lvNotasServico.Items.Count - 1).SubItems.Add(Format(rst.Fields("data_hora").Value, "dd/MM/yyyy"))
                    lvNotasServico.Items.Item(lvNotasServico.Items.Count - 1).SubItems.Add(Format(rst.Fields("data_hora").Value, "HH:mm:ss"))
                    lvNotasServico.Items.Item(lvNotasServico.Items.Count - 1).SubItems.Add(rst.Fields("descricao").Value.ToString)

                    rst.MoveNext()
                End While
            End If
        End If
    End Sub
    ''' <summary>
    ''' Lists the history rows for the order code shown in txtCodigo, newest first. It must
    ''' therefore run after LocalizarOS has set that field.
    ''' </summary>
    Private Sub ListarHistorico()
        Dim sSQL As String = ""
        Dim rst As ADODB.Recordset = New ADODB.Recordset

        lvHistorico.Items.Clear()

        sSQL = "SELECT `data`, `historico` "
        sSQL = sSQL & "FROM `os_historico` "
        sSQL = sSQL & "WHERE `id_atendimento` = " & txtCodigo.Text & " "
        sSQL = sSQL & "ORDER BY `data` DESC "

        If Consultar(sSQL, rst) Then
            While Not rst.EOF
                lvHistorico.Items.Add(Format(rst.Fields("data").Value, "dd/MM/yyyy"))
                lvHistorico.Items.Item(lvHistorico.Items.Count - 1).SubItems.Add(Format(rst.Fields("data").Value, "HH:mm:ss"))
                lvHistorico.Items.Item(lvHistorico.Items.Count - 1).SubItems.Add(rst.Fields("historico").Value.ToString)

                rst.MoveNext()
            End While

            If rst.State = ADODB.ObjectStateEnum.adStateOpen Then rst.Close()
        End If

    End Sub

    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Approval goes straight to ConcluirOs. Its own checks decide whether anything is written.
    ''' </summary>
    Private Sub btConcluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btConcluir.Click
        ConcluirOs(True)
    End Sub

    Private Sub btReprovar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btReprovar.Click
        ' DefaultButton2 makes "No" the default, so pressing Enter does not reject the order.
        If MsgBox("Deseja concluir com Reprovação?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
            ConcluirOs(False)
        End If
    End Sub
    ''' <summary>
    ''' Shared path for approval and rejection. It validates first, then updates the os row. Only if
    ''' that update succeeds does it write the unit, meter and conclusion data or the rejection
    ''' record. The form closes at the end unless a validation check exits early.
    ''' </summary>
    Private Sub ConcluirOs(ByVal aprovada As Boolean)
        Dim motivo As String = ""
        Dim sSQL As String = ""
        Dim cod_uc As Integer = Nothing
        Dim id_consumidor As Integer = Nothing
        Dim id_reclamante As Integer = Nothing


        If aprovada Then
            ' Approval requires a meter reading, because it is written to the meter below.
            If Trim(txtUltimaLeitura.Text) = "" Then
                MsgBox("Por favor, digite a leitura do medidor!", MsgBoxStyle.Exclamation)
                txtUltimaLeitura.Select()
                Exit Sub
            End If
        Else
            ' Cancelling the InputBox returns "", so it is rejected by the same blank check.
            motivo = InputBox("Por favor, digite o motivo da reprovação:", "Motivo da Reprovação")
            If Trim(motivo) = "" Then
                MsgBox("O motivo da reprovação não pode ficar em branco!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        End If
        ' The conclusion time may equal the request time but not precede it. Convert.ToDateTime
        ' throws if txtDataSolicitacao is empty or unparseable, for example when the order was not
        ' found.
        If dtpConclusao.Value < Convert.ToDateTime(txtDataSolicitacao.Text) Then
            MsgBox("A data e hora de conclusão deve ser maior do que a data e hora de abertura da OS!", MsgBoxStyle.Exclamation, "Atenção")
            Exit Sub
        End If

        sSQL = ""
        ' These are three separate lookups on the same os row. Each yields 0 when the column is
        ' null or the row is missing, and later branches test for that 0.
        cod_uc = GetValorCampoTabela("`id_uc`", "`os`", "`id` = " & protocolo & " AND `id_sub` = " & sub_protocolo, 0)
        id_consumidor = GetValorCampoTabela("`id_consumidor`", "`os`", "`id` = " & protocolo & " AND `id_sub` = " & sub_protocolo, 0)
        id_reclamante = GetValorCampoTabela("`id_reclamante`", "`os`", "`id` = " & protocolo & " AND `id_sub` = " & sub_protocolo, 0)

        sSQL = "UPDATE `os` SET "
        sSQL = sSQL & "`data_conclusao` = '" & Format(dtpConclusao.Value, "yyyy-MM-dd HH:mm:ss") & "', "
        If Not aprovada Then
            ' MySQL applies single-table UPDATE assignments left to right, so data_conclusao
            ' already holds the new time here. The rejection date therefore gets the same
            ' timestamp.
            sSQL = sSQL & "`data_reprovacao` = `data_conclusao`, "
        End If
        sSQL = sSQL & "`status` = 'Concluída', "
        If aprovada Then
            sSQL = sSQL & "`status_sub` = 'Aprovada' "
        Else
            sSQL = sSQL & "`status_sub` = 'Reprovada' "
        End If

        sSQL = sSQL & "WHERE `id` = " & protocolo & " "
        sSQL = sSQL & "AND `id_sub` = " & sub_protocolo & " "

        ' All further writes depend on this update succeeding. If it fails, only the critical
        ' message is shown and the form still closes.
        If Executar(sSQL, True, True) Then
            If aprovada Then
                ' Unit and meter changes apply only when the order has a unit. Claimant-only
                ' orders skip straight to the conclusion insert.
                If cod_uc <> 0 Then
                    sSQL = "UPDATE `uc` SET "
                    sSQL = sSQL & "`situacao` = 'L' "
                    sSQL = sSQL & "WHERE `id` = " & cod_uc & " "

                    ' Failures in these follow-up updates only show a message. Processing
                    ' continues and earlier writes are not undone.
                    If Not Executar(sSQL, True, True) Then
                        MsgBox("Ocorreu um erro ao mudar o status da UC para Ligada!", MsgBoxStyle.Exclamation)
                    End If


                    ' The meter to update is found through the unit's id_medidor subquery, not
                    ' from the code displayed on the form.
                    sSQL = "UPDATE `" & strBD_Medicao & "`.`medidor` `m` SET "
                    sSQL = sSQL & "`m`.`ultima_leitura_kwh` = " & SetDoubleMySql(txtUltimaLeitura.Text) & ", "
                    sSQL = sSQL & "`m`.`lacre_medidor` = '" & SetStringMySql(txtLacreMedidor.Text, True) & "', "
                    sSQL = sSQL & "`m`.`lacre_caixa` = '" & SetStringMySql(txtLacreCaixa.Text, True) & "', "
                    sSQL = sSQL & "`m`.`outros_lacres` = '" & SetStringMySql(txtOutrosLacres.Text, True) & "', "

                    If (cmbDisjuntor.SelectedIndex > -1) Then
                        ' Mid takes the three-digit prefix of "NNN - descricao", for example "007
                        ' - X" gives "007". The description subquery reads id_disjuntor after it
                        ' was just assigned in this same statement, so it picks up the new
                        ' description.
                        sSQL = sSQL & "id_disjuntor=" & Mid(cmbDisjuntor.Text, 1, 3) & ","
                        sSQL = sSQL & "descricao_disjuntor=(select descricao from " & strBD_Medicao & ".disjuntor where disjuntor.id=id_disjuntor),"
                    Else
                        ' With no selection, the meter is saved with id 0 and an empty
                        ' description.
                        sSQL = sSQL & "id_disjuntor=0, descricao_disjuntor='',"
                    End If
                    If (cmbTipoPadraoMedicao.SelectedIndex > -1) Then
                        sSQL = sSQL & "id_tipo_padrao_medicao=" & Mid(cmbTipoPadraoMedicao.Text, 1, 3) & ","
                        sSQL = sSQL & "descricao_tipo_padrao_medicao=(select descricao from " & strBD_Medicao & ".tipo_padrao_medicao where tipo_padrao_medicao.id=id_tipo_padrao_medicao),"
                    Else
                        sSQL = sSQL & "id_tipo_padrao_medicao=0,descricao_tipo_padrao_medicao='',"
                    End If

                    sSQL = sSQL & "`m`.`situacao` = 'I' "

                    sSQL = sSQL & "WHERE `m`.`id` = (SELECT `uc`.`id_medidor` FROM `uc` WHERE `uc`.`id` = " & cod_uc & ") "

                    If Not Executar(sSQL, True, True) Then
                        MsgBox("Ocorreu um erro ao gravar os campos do medidor!", MsgBoxStyle.Exclamation)
                    End If
                End If


                ' The conclusion row is inserted for every approved order, with or without a unit.
                sSQL = "INSERT INTO `os_conclusao` SET "
                sSQL = sSQL & "`id` = " & protocolo & ", "
                sSQL = sSQL & "`id_sub` = " & sub_protocolo & ", "
                sSQL = sSQL & "`data` = '" & Format(dtpConclusao.Value, "yyyy-MM-dd HH:mm:ss") & "', "
                sSQL = sSQL & "`id_class_comercial` = '" & txtCodigoComercial.Text & "', "
                sSQL = sSQL & "`descr_class_comercial` = '" & SetStringMySql(txtDescrCodComercial.Text) & "', "
                sSQL = sSQL & "`historico` = '" & SetStringMySql(txtOBS.Text) & "', "
                sSQL = sSQL & "`justificativa` = '" & SetStringMySql(txtJustificativa.Text, True) & "', "
                ' Inside this branch aprovada is True, so this always writes 1.
                sSQL = sSQL & "`procedente` = " & IIf(aprovada, 1, 0) & ", "
                ' In an INSERT ... SET, MySQL lets a later column read one set earlier, so this
                ' copies the conclusion time.
                sSQL = sSQL & "`data_hora_usuario` = `data`, "
                sSQL = sSQL & "`id_usuario` = " & usuario.id & " "

                If Not Executar(sSQL, True, True) Then
                    MsgBox("Ocorreu um erro ao gravar a aprovação da OS!", MsgBoxStyle.Exclamation)
                Else
                    ' Builds the text "[dd/MM/yyyy]: RELIGADO: protocolo/sub", for example
                    ' protocol "123" and sub 2 give "...: RELIGADO: 123/2".
                    Dim historicoNovo As String = "[" & Format(dtpConclusao.Value, "dd/MM/yyyy") & "]: RELIGADO: " & protocolo & "/" & sub_protocolo
                    ' These steps run only when the conclusion row was saved. They pass cod_uc as
                    ' read above, including 0, and the charge is made last.
                    FW_AtualizaSituacaoUnidade(cod_uc, "L", dtpConclusao.Value, "OS", "N", txtUltimaLeitura.Text)
                    Modulos.classFatWin.FW_AtualizaHistoricoUnidade(cod_uc, historicoNovo)

                    CobraServico(protocolo, sub_protocolo)
                End If

            Else

                ' The rejection record stores the reason typed earlier. Its user timestamp copies
                ' data_hora in the same way as in the approval insert.
                sSQL = "INSERT "
                sSQL = sSQL & "INTO `os_reprovacao` SET "
                sSQL = sSQL & "`protocolo` = " & protocolo & ", "
                sSQL = sSQL & "`sub_protocolo` = " & sub_protocolo & ", "
                sSQL = sSQL & "`motivo` = '" & SetStringMySql(motivo) & "', "
                sSQL = sSQL & "`data_hora` = '" & Format(dtpConclusao.Value, "yyyy-MM-dd HH:mm:ss") & "', "
                sSQL = sSQL & "`data_hora_usuario` = `data_hora`, "
                sSQL = sSQL & "`id_usuario` = " & usuario.id & " "

                If Not Executar(sSQL, True, True) Then
                    MsgBox("Ocorreu um erro ao gravar a reprovação da OS!", MsgBoxStyle.Exclamation)
                End If

            End If

            ' A history entry is written only when the order has no claimant, and this applies to
            ' both approval and rejection.
            If id_reclamante = 0 Then
                GravarHistoricoOs("ORDEM DE SERVIÇO CONCLUÍDA", cod_uc, id_consumidor, id_reclamante, protocolo, sub_protocolo, "0")
            End If
        Else
            MsgBox("Ocorreu um erro ao concluir a OS!", MsgBoxStyle.Critical)
        End If

        ' Closing fires the FormClosed handler, which refreshes the owner form.
        Me.Close()


    End Sub

    Private Sub txtUltimaLeitura_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtUltimaLeitura.KeyPress
        ' Filters keystrokes so the reading field accepts numeric input only.
        SomenteDouble(e.KeyChar, txtUltimaLeitura)
    End Sub

    Private Sub SomenteInteiro_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigoTransformador.KeyPress
        ' Restricts the transformer code field to integer keystrokes.
        Modulos.classPrincipal.SomenteInteger(e.KeyChar, sender)
    End Sub
    ''' <summary>
    ''' Loads only active breakers. Items use the "NNN - descricao" format that
    ''' LocalizarDadosMedidor searches for and ConcluirOs slices with Mid.
    ''' </summary>
    Private Sub CarregaDisjuntor()
        Dim sSQL As String = "select id, descricao from " & strBD_Medicao & ".disjuntor where ativo=1"
        Dim rstDisjuntor As ADODB.Recordset = New ADODB.Recordset

        cmbDisjuntor.Items.Clear()

        If Consultar(sSQL, rstDisjuntor) Then
            If rstDisjuntor.RecordCount > 0 Then
                While Not rstDisjuntor.EOF
                    cmbDisjuntor.Items.Add(Format(rstDisjuntor.Fields("id").Value, "000") & " - " & rstDisjuntor.Fields("descricao").Value)

                    rstDisjuntor.MoveNext()

                End While
            End If

            If rstDisjuntor.State = ADODB.ObjectStateEnum.adStateOpen Then rstDisjuntor.Close()

        End If

        rstDisjuntor = Nothing
    End Sub
    ''' <summary>
    ''' Loads active measurement standard types in the same "NNN - descricao" format as the breaker
    ''' combo, for the same search and slicing.
    ''' </summary>
    Private Sub CarregaTipoPadraoMedicao()
        Dim sSQL As String = "select id, descricao from " & strBD_Medicao & ".tipo_padrao_medicao where ativo=1"
        Dim rstTipoPadraoMedicao As ADODB.Recordset = New ADODB.Recordset

        cmbTipoPadraoMedicao.Items.Clear()

        If Consultar(sSQL, rstTipoPadraoMedicao) Then
            If rstTipoPadraoMedicao.RecordCount > 0 Then
                While Not rstTipoPadraoMedicao.EOF
                    cmbTipoPadraoMedicao.Items.Add(Format(rstTipoPadraoMedicao.Fields("id").Value, "000") & " - " & rstTipoPadraoMedicao.Fields("descricao").Value)
                    rstTipoPadraoMedicao.MoveNext()
                End While
            End If
            If rstTipoPadraoMedicao.State = ADODB.ObjectStateEnum.adStateOpen Then rstTipoPadraoMedicao.Close()
        End If
        rstTipoPadraoMedicao = Nothing
    End Sub

    Private Sub btLimparColaborador_Click(sender As System.Object, e As System.EventArgs) Handles btLimparColaborador.Click
        ' Clears only the input fields. Rows already saved for the order are not touched.
        txtNomeColaborador.Text = ""
        txtCodigoColaborador.Text = ""
    End Sub

    Private Sub btDelColaborador_Click(sender As System.Object, e As System.EventArgs) Handles btDelColaborador.Click
        ExcluirColaborador()
    End Sub
    ''' <summary>
    ''' For each selected row, deletes the database link using the code in the first column, then
    ''' removes the row. For example "00012" becomes 12 through CLng. The delete result is not
    ''' checked.
    ''' </summary>
    Private Sub ExcluirColaborador()
        For Each v As System.Windows.Forms.ListViewItem In lvColaborador.SelectedItems
            Modulos.classMySQL.Executar("delete from os_conclusao_colaborador where id_colaborador=" & CLng(v.SubItems(0).Text) & " and id=" & protocolo & " and id_sub=" & sub_protocolo, True, True)
            v.Remove()
        Next
    End Sub

    ''' <summary>
    ''' Public so PesquisarColaborador can call it back by name. Both fields are cleared first, so
    ''' an unknown id leaves them empty.
    ''' </summary>
    Public Sub LocalizarColaborador(ByVal id As Double)
        Dim sSQL As String = "select nome from " & strBD_Veiculos & ".colaborador where id=" & id
        Dim rst As ADODB.Recordset = New ADODB.Recordset

        txtCodigoColaborador.Text = ""
        txtNomeColaborador.Text = ""

        If Consultar(sSQL, rst) Then
            If rst.RecordCount > 0 Then
                txtCodigoColaborador.Text = Format(id, "00000")
                txtNomeColaborador.Text = rst.Fields("nome").Value.ToString

            End If
        End If
    End Sub

    Private Sub txtCodigoColaborador_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtCodigoColaborador.KeyDown
        ' Enter looks up the typed code. F3 opens the search, passing this form, the callback
        ' method name and an active-only filter.
        If e.KeyCode = Keys.Enter And txtCodigoColaborador.Text.Length > 0 Then
            LocalizarColaborador(CDbl(txtCodigoColaborador.Text))

        ElseIf e.KeyCode = Keys.F3 Then
            PesquisarColaborador(Me, "LocalizarColaborador", "ativo=1")
        End If
    End Sub

    Private Sub txtCodigoColaborador_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigoColaborador.KeyPress
        ' Passes only the key character to the integer filter.
        modPrincipal.SomenteInteger(e.KeyChar)
    End Sub

    Private Sub btPesqColaborador_Click(sender As System.Object, e As System.EventArgs) Handles btPesqColaborador.Click
        PesquisarColaborador(Me, "LocalizarColaborador", "ativo=1")
    End Sub

    Private Sub btAddColaborador_Click(sender As System.Object, e As System.EventArgs) Handles btAddColaborador.Click
        SalvarColaborador()
    End Sub
    ''' <summary>
    ''' Requires both code and name. It deletes any existing link before inserting, so the database
    ''' holds one row per worker per order.
    ''' </summary>
    Private Sub SalvarColaborador()
        Dim v() As System.Windows.Forms.Control = {txtCodigoColaborador, txtNomeColaborador}
        Dim strOBS As String = TestarCampos(v)

        If strOBS.Length > 0 Then
            MsgBox(strOBS, MsgBoxStyle.Exclamation, "Informação Requerida")

        Else
            Dim id_colaborador As Long
            If Not Long.TryParse(Trim(txtCodigoColaborador.Text), id_colaborador) Then
                MsgBox("Código do colaborador inválido.", MsgBoxStyle.Exclamation, "Atenção")
                txtCodigoColaborador.Focus()
                Exit Sub
            End If

            ''se o colaborador já estiver na lista, exlcuir.
            Modulos.classMySQL.Executar("delete from os_conclusao_colaborador where id_colaborador=" & id_colaborador & " and id=" & protocolo & " and id_sub=" & sub_protocolo, True, True)


            If Modulos.classMySQL.Executar("insert into os_conclusao_colaborador set id=" & protocolo & ", id_sub=" & sub_protocolo & ", id_colaborador=" & id_colaborador & ", nome='" & SetStringMySql(txtNomeColaborador.Text) & "'", True, True) Then
                Dim itmX As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem

                ' The list shows the code padded to five digits. Other methods parse that text
                ' back into a number.
                itmX = lvColaborador.Items.Add(Format(id_colaborador, "00000"))
                itmX.SubItems.Add(txtNomeColaborador.Text)

                txtCodigoColaborador.Text = ""
                txtNomeColaborador.Text = ""

                txtCodigoColaborador.Focus()

            Else
                MsgBox("Erro ao incluir o colaborador.", MsgBoxStyle.Exclamation, "Atenção")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads the selected worker back into the inputs, then deletes them from the database and list
    ''' so they can be edited and added again.
    ''' </summary>
    Private Sub lvColaborador_Click(sender As System.Object, e As System.EventArgs) Handles lvColaborador.DoubleClick
        For Each item As System.Windows.Forms.ListViewItem In lvColaborador.SelectedItems
            LocalizarColaborador(CDbl(item.SubItems(0).Text))
            ExcluirColaborador()
        Next
    End Sub
End Class
