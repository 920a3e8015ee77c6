Imports Modulos

Public Class frmOrdemServicoConclusaoAfericao
    ''' <summary>
    ''' Protocol number of the service order this form concludes; set once by the constructor and
    ''' used as the key by the lookups, updates and inserts below.
    ''' </summary>
    Private protocolo As String = ""
    ''' <summary>
    ''' Sub-protocol paired with protocolo; the two values together identify one row of `os`
    ''' (columns `id` and `id_sub`) and one row of `afericao_medidor_laudo`.
    ''' </summary>
    Private sub_protocolo As Integer = 0

    Public Sub New(ByVal pProtocolo As String, ByVal pSubProtocolo As Integer)

        ' Esta chamada é exigida pelo designer.
        InitializeComponent()

        ' Adicione qualquer inicialização após a chamada InitializeComponent().
        protocolo = pProtocolo
        sub_protocolo = pSubProtocolo
    End Sub

    ''' <summary>
    ''' Keyboard shortcuts: Escape closes the form and Ctrl+S acts as a click on btConcluir, so it
    ''' runs the same validation and conclusion path as the button.
    ''' </summary>
    Private Sub TratamentoTeclasDeAtalho(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.Control And e.KeyCode = Keys.S Then
            Me.btConcluir.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' On close, an owner named frmOrdemServico has its Pesquisar method called by name so its list
    ''' is reloaded after this order changes. The owner is then brought to the front and this form
    ''' is disposed.
    ''' </summary>
    Private Sub frmOrdemServicoAgenda_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        If Not Me.Owner Is Nothing Then
            ' The match is on the owner's Name string, so renaming that form or its Pesquisar
            ' method stops the refresh without a compile error.
            Select Case Me.Owner.Name
                Case "frmOrdemServico"
                    CallByName(Me.Owner, "Pesquisar", CallType.Method)
            End Select

            Me.Owner.BringToFront()
        End If

        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Loads the order header into the text boxes and sets the laudo status label. When the order's
    ''' UC has a meter, it also loads that meter through LocalizarMedidor.
    ''' </summary>
    Private Sub LocalizarOS(ByVal id_protocolo As String, ByVal id_sub As Integer)
        Dim strSQL As String
        Dim rstAux As ADODB.Recordset
        Dim data_prazo As Date
        Dim procedente As String

        ' The meter id is read by a subquery on `uc` through the order's id_uc, so it is NULL when
        ' the order has no UC or the UC has no meter.
        strSQL = "select data,id_class_comercial, descr_class_comercial descricao_class_comercial,(select id_medidor from uc where id=id_uc) as id_medidor," & _
                 "solicitante,descricao_motivo,prazo,ti,id_uc,id_reclamante,nome,historico " & _
                 "from os where id='" & TextoSql(id_protocolo) & "' and id_sub=" & id_sub

        rstAux = New ADODB.Recordset

        ' The fallback "-1" is returned when no laudo row exists, which gives three states below:
        ' "1" procedente, "0" improcedente, anything else means no laudo.
        procedente = classPrincipal.GetValorCampoTabela("`procedente`", "`afericao_medidor_laudo`", "`protocolo` = '" & TextoSql(protocolo) & "' AND `sub_protocolo` = " & sub_protocolo, "-1", True)

        If classMySQL.Consultar(strSQL, rstAux, True, True) Then
            If rstAux.RecordCount > 0 Then
                txtCodigo.Text = id_protocolo
                txtSubCodigo.Text = id_sub
                txtDataSolicitacao.Text = Format(rstAux.Fields("data").Value, "dd/MM/yyyy HH:mm:ss")
                txtCodigoComercial.Text = rstAux.Fields("id_class_comercial").Value & ""
                txtDescrCodComercial.Text = rstAux.Fields("descricao_class_comercial").Value.ToString
                txtNomeSolicitante.Text = rstAux.Fields("solicitante").Value.ToString
                txtMotivo.Text = rstAux.Fields("descricao_motivo").Value.ToString

                ' ConcluirOs later searches this label text for "IMPROCEDENTE" to decide whether
                ' to charge the service fee, so these wordings carry logic and must not be changed
                ' casually.
                If procedente = "1" Then
                    lblProcedente.Text = "Laudo de Aferição PROCEDENTE "

                ElseIf procedente = "0" Then
                    lblProcedente.Text = "Laudo de Aferição IMPROCEDENTE, será gerado taxa de aferição! "
                Else
                    lblProcedente.Text = "Não existe o Laudo da Aferição! Favor gerar a Comunicação de Aferição de Medidor "

                End If

                ' The label and code box show the UC when the order has one; otherwise they show
                ' the complainant id.
                If Not IsDBNull(rstAux.Fields("id_uc").Value) Then
                    lblVar.Text = "Código UC:"
                    txtCodigoVar.Text = rstAux.Fields("id_uc").Value
                Else
                    lblVar.Text = "Cód Recl.:"
                    txtCodigoVar.Text = rstAux.Fields("id_reclamante").Value
                End If

                txtDescricaoVar.Text = rstAux.Fields("nome").Value.ToString
                txtTI.Text = rstAux.Fields("ti").Value.ToString
                txtPrazo.Text = rstAux.Fields("prazo").Value & ""
                txtHistorico.Text = rstAux.Fields("historico").Value.ToString

                ' Due date is the request date plus prazo days. For example, a request opened on
                ' day 1 with prazo 10 gives day 11. A NULL or non-positive prazo shows "<Sem
                ' prazo>".
                If Not IsDBNull(rstAux.Fields("prazo").Value) Then
                    If rstAux.Fields("prazo").Value > 0 Then
                        data_prazo = rstAux.Fields("data").Value
                        txtDataVencto.Text = Format(data_prazo.AddDays(rstAux.Fields("prazo").Value), "dd/MM/yyyy")
                    Else
                        txtDataVencto.Text = "<Sem prazo>"
                    End If
                Else
                    txtDataVencto.Text = "<Sem prazo>"
                End If

                If Not IsDBNull(rstAux.Fields("id_medidor").Value) Then
                    LocalizarMedidor(rstAux.Fields("id_medidor").Value)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Order matters. The two combo boxes are filled first because LocalizarOS may call
    ''' LocalizarMedidor, which selects items in them by their "000 - " prefix. ListarHistorico runs
    ''' after LocalizarOS because it reads txtCodigo, which LocalizarOS fills.
    ''' </summary>
    Private Sub frmOrdemServicoConclusao_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CarregaDisjuntor()
        CarregaTipoPadraoMedicao()
        LocalizarOS(protocolo, sub_protocolo)
        ListarHistorico()
        modPrincipal.CarregarComboColaborador(Me.cmbResponsavel, 0)
    End Sub

    ''' <summary>
    ''' Lists the notes of this order's schedule entry, newest first, with columns for id, date,
    ''' time and description. The os_agenda lookup uses the form's protocolo and sub_protocolo
    ''' fields, and a result of 0 (no schedule entry) leaves the list empty.
    ''' </summary>
    Private Sub ListarNotasServico(ByVal pProtocolo As Long, ByVal pSubProtocolo As Integer)
        Dim strSQL As String = ""
        Dim rstAux As ADODB.Recordset = New ADODB.Recordset
        Dim idOsAgenda As Integer

        Me.lvNotasServico.Items.Clear()

        'Localiza o id do agendamento da OS
        idOsAgenda = classPrincipal.GetValorCampoTabela("`id`", "`os_agenda`", "`protocolo` = '" & TextoSql(protocolo) & "' AND `sub_protocolo` = " & sub_protocolo, 0, True)

        If idOsAgenda > 0 Then
            strSQL = "SELECT `id`, `data_hora`, `descricao` "
            strSQL &= "FROM `os_agenda_notas` "
            strSQL &= "WHERE `id_os_agenda` = " & idOsAgenda & " "
            strSQL &= "ORDER BY `data_hora` DESC "

            If classMySQL.Consultar(strSQL, rstAux, True, True) Then
                Do While Not rstAux.EOF
                    Me.lvNotasServico.Items.Add(rstAux.Fields("id").Value)
                    Me.lvNotasServico.Items(Me.lvNotasServico.Items.Count - 1).SubItems.Add(Format(rstAux.Fields("data_hora").Value, "dd/MM/yyyy"))
                    Me.lvNotasServico.Items(Me.lvNotasServico.Items.Count - 1).SubItems.Add(Format(rstAux.Fields("data_hora").Value, "HH:mm:ss"))
                    Me.lvNotasServico.Items(Me.lvNotasServico.Items.Count - 1).SubItems.Add(rstAux.Fields("descricao").Value.ToString)

                    rstAux.MoveNext()
                Loop
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills lvHistorico from `os_historico`, newest first, with one row per entry split into date,
    ''' time and text columns. It is keyed on txtCodigo.Text, so it shows nothing useful until
    ''' LocalizarOS has filled that box.
    ''' </summary>
    Private Sub ListarHistorico()
        Dim strSQL As String = ""
        Dim rstAux As ADODB.Recordset = New ADODB.Recordset

        Me.lvHistorico.Items.Clear()

        strSQL = "SELECT `data`, `historico` "
        strSQL &= "FROM `os_historico` "
        strSQL &= "WHERE `id_atendimento` = '" & TextoSql(Me.txtCodigo.Text) & "' "
        strSQL &= "ORDER BY `data` DESC "

        If classMySQL.Consultar(strSQL, rstAux, True, True) Then
            Do While Not rstAux.EOF
                Me.lvHistorico.Items.Add(Format(rstAux.Fields("data").Value, "dd/MM/yyyy"))
                Me.lvHistorico.Items(Me.lvHistorico.Items.Count - 1).SubItems.Add(Format(rstAux.Fields("data").Value, "HH:mm:ss"))
                Me.lvHistorico.Items(Me.lvHistorico.Items.Count - 1).SubItems.Add(rstAux.Fields("historico").Value.ToString)

                rstAux.MoveNext()
            Loop
        End If
    End Sub

    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub btConcluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btConcluir.Click
        ConcluirOs(True)
    End Sub

    ''' <summary>
    ''' Runs the same conclusion routine as btConcluir but passes False for aprovada.
    ''' </summary>
    Private Sub btReprovar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ConcluirOs(False)
    End Sub

    ''' <summary>
    ''' Escapes a value for a single-quoted MySQL literal by doubling backslashes and then single
    ''' quotes. For example, O'Neil\x becomes O''Neil\\x.
    ''' </summary>
    Private Function TextoSql(ByVal valor As String) As String
        Return Replace(Replace(valor, "\", "\\"), "'", "''")
    End Function

    ''' <summary>
    ''' Concludes the metering-check order. It validates the inputs, requires an existing laudo,
    ''' marks the order concluded, logs history, updates the meter, records the conclusion and the
    ''' installation data on the laudo, and charges the fee when the laudo is improcedente.
    ''' </summary>
    Private Sub ConcluirOs(ByVal aprovada As Boolean)
        Dim verificarUpdate As Integer
        Dim strSQL As String = ""
        Dim testeCampos As String
        Dim idUc As Integer
        Dim idConsumidor As Integer
        Dim idReclamante As Integer
        Dim agInspecao As Boolean

        ' TestarCampos returns a non-empty message when any of the responsible person, inserted
        ' seal or installed-meter reading is missing. The routine stops there and shows that
        ' message.
        testeCampos = classPrincipal.TestarCampos(New Control() {Me.cmbResponsavel, Me.txtLacreInserido, Me.txtLeituraMedidorInstalado})
        If testeCampos.Length > 0 Then
            MsgBox(testeCampos, MsgBoxStyle.Exclamation, "Informação requerida.")
            Exit Sub
        End If

        ' The request date is parsed back from the text box that LocalizarOS formatted as
        ' dd/MM/yyyy HH:mm:ss. A conclusion earlier than that is rejected.
        If Me.dtpConclusao.Value < Convert.ToDateTime(Me.txtDataSolicitacao.Text) Then
            MsgBox("A data e hora de conclusão deve ser maior do que a data e hora de abertura da OS!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Atenção")
            Exit Sub
        End If

        ' The laudo row's id is read with fallback 0, so agInspecao is True only when a laudo
        ' exists for this protocol/sub-protocol.
        agInspecao = classPrincipal.GetValorCampoTabela("`id`", "`afericao_medidor_laudo`", "`protocolo` = '" & TextoSql(protocolo) & "' AND `sub_protocolo` = " & sub_protocolo, 0, True) > 0

        If agInspecao Then

            'Realiza o update em OS
            strSQL = "UPDATE `os` SET "
            strSQL = strSQL & "`data_conclusao` = '" & Format(Me.dtpConclusao.Value, "yyyy-MM-dd HH:mm:ss") & "', "
            strSQL = strSQL & "`status` = 'Concluída' "
            strSQL = strSQL & "WHERE `id` = '" & TextoSql(protocolo) & "' "
            strSQL = strSQL & "AND `id_sub` = " & sub_protocolo & " "


            ' The later steps run only if this status update succeeds. Otherwise an error is
            ' shown, and the form closes in both cases.
            If classMySQL.Executar(strSQL, True, True, verificarUpdate) Then
                ' The UC, consumer and complainant ids are read back from `os` (0 when missing) so
                ' the history entry can be linked to them.
                idUc = classPrincipal.GetValorCampoTabela("`id_uc`", "`os`", "`id` = '" & TextoSql(protocolo) & "' AND `id_sub` = " & sub_protocolo, 0, True)
                idConsumidor = classPrincipal.GetValorCampoTabela("`id_consumidor`", "`os`", "`id` = '" & TextoSql(protocolo) & "' AND `id_sub` = " & sub_protocolo, 0, True)
                idReclamante = classPrincipal.GetValorCampoTabela("`id_reclamante`", "`os`", "`id` = '" & TextoSql(protocolo) & "' AND `id_sub` = " & sub_protocolo, 0, True)
                classPrincipal.GravarHistoricoOs("ORDEM DE SERVIÇO CONCLUÍDA", idUc, idConsumidor, idReclamante, protocolo, sub_protocolo, "0")

                ' Updates the meter record in the metering database. The WHERE clause picks the
                ' meter currently linked to the order's UC, not the code typed in
                ' txtCodigoMedidor, and sets its situacao to 'I'.
                strSQL = "UPDATE `" & classPrincipal.strBD_Medicao & "`.`medidor` `m` SET "

                If Me.cmbDisjuntor.SelectedIndex > -1 Then
                    ' The combo text is formatted as "000 - description", so its first three
                    ' characters are the zero-padded id. For example, "007 - Bipolar" gives 007,
                    ' which MySQL reads as 7.
                    strSQL = strSQL & "id_disjuntor=" & Mid(Me.cmbDisjuntor.Text, 1, 3) & ","
                    ' MySQL evaluates single-table UPDATE assignments left to right, so this
                    ' subquery sees the id_disjuntor just assigned. Keep this clause after the id
                    ' clause. The tipo_padrao_medicao pair below relies on the same order.
                    strSQL = strSQL & "descricao_disjuntor=(select descricao from " & classPrincipal.strBD_Medicao & ".disjuntor where disjuntor.id=id_disjuntor),"
                Else
                    ' With nothing selected, the circuit breaker is cleared to id 0 and an empty
                    ' description rather than left unchanged.
                    strSQL = strSQL & "id_disjuntor=0, descricao_disjuntor='',"

                End If

                If Me.cmbTipoPadraoMedicao.SelectedIndex > -1 Then
                    strSQL = strSQL & "id_tipo_padrao_medicao=" & Mid(Me.cmbTipoPadraoMedicao.Text, 1, 3) & ","
                    strSQL = strSQL & "descricao_tipo_padrao_medicao=(select descricao from " & classPrincipal.strBD_Medicao & ".tipo_padrao_medicao where tipo_padrao_medicao.id=id_tipo_padrao_medicao),"
                Else
                    strSQL = strSQL & "id_tipo_padrao_medicao=0,descricao_tipo_padrao_medicao='',"
                End If

                strSQL = strSQL & "`m`.`situacao` = 'I' "
                strSQL = strSQL & "WHERE `m`.`id` = (SELECT `uc`.`id_medidor` FROM `uc` WHERE `uc`.`id` = " & idUc & ") "


                If Not classMySQL.Executar(strSQL, True, True, verificarUpdate) Then
                    MsgBox("Ocorreu um erro ao gravar os campos do medidor!", MsgBoxStyle.Exclamation)
                End If

                ' Stores a snapshot of the classification and of the meter fields shown on screen,
                ' plus the user and a server timestamp, in `os_conclusao`.
                strSQL = "INSERT INTO `os_conclusao` SET "
                strSQL = strSQL & "`id` = '" & TextoSql(protocolo) & "', "
                strSQL = strSQL & "`id_sub` = " & sub_protocolo & ", "
                strSQL = strSQL & "`data` = '" & Format(Me.dtpConclusao.Value, "yyyy-MM-dd HH:mm:ss") & "', "
                strSQL = strSQL & "`id_class_comercial` = '" & TextoSql(txtCodigoComercial.Text) & "', "
                strSQL = strSQL & "`descr_class_comercial` = '" & TextoSql(txtDescrCodComercial.Text) & "', "
                strSQL = strSQL & "`id_medidor` = '" & TextoSql(txtCodigoMedidor.Text) & "', "
                strSQL = strSQL & "`medidor_marca` = '" & TextoSql(txtMarca.Text) & "', "
                strSQL = strSQL & "`medidor_modelo` = '" & TextoSql(txtModelo.Text) & "', "
                strSQL = strSQL & "`medidor_numero` = '" & TextoSql(txtNrMedidor.Text) & "', "
                ' An empty digit count is written as 0. Any other text goes into the SQL unquoted.
                strSQL = strSQL & "`medidor_num_digitos` = " & IIf(Trim(txtNrDigitos.Text).Length = 0, 0, txtNrDigitos.Text) & ", "
                strSQL = strSQL & "`medidor_tensao` = '" & TextoSql(txtTensao.Text) & "', "
                strSQL = strSQL & "`medidor_corrente` = '" & TextoSql(txtCorrente.Text) & "', "
                strSQL = strSQL & "`medidor_constante` = " & classPrincipal.SetDoubleMySql(txtConstante.Text) & ", "
                strSQL = strSQL & "`id_usuario` = " & classPrincipal.usuario.id & ", "
                strSQL = strSQL & "`data_hora_usuario` = CURRENT_TIMESTAMP() "

                classMySQL.Executar(strSQL, True, True, verificarUpdate)

                strSQL = "update afericao_medidor_laudo set "
                ' The responsible person's combo text is split by position: the first two
                ' characters become the id and the text from the sixth character on becomes the
                ' name. For example, "12 - Maria" gives 12 and "Maria".
                strSQL = strSQL & "id_colaborador_instalacao=" & Mid(Me.cmbResponsavel.Text, 1, 2) & ","
                strSQL = strSQL & "colaborador_instalacao='" & TextoSql(Mid(Me.cmbResponsavel.Text, 6)) & "',"
                strSQL = strSQL & "lacre_inserido='" & TextoSql(Me.txtLacreInserido.Text) & "', "
                strSQL = strSQL & "data_instalacao='" & Format(Me.dtpConclusao.Value, "yyyy-MM-dd HH:mm:ss") & "', "
                strSQL = strSQL & "id_medidor_instalado='" & TextoSql(txtCodigoMedidor.Text) & "', "
                strSQL = strSQL & "leitura_medidor_instalado='" & TextoSql(Me.txtLeituraMedidorInstalado.Text) & "', "
                strSQL = strSQL & "lacre_medidor_instalado='" & TextoSql(Me.txtLacreMedidorInstalado.Text) & "' "
                strSQL = strSQL & "where protocolo='" & TextoSql(protocolo) & "' "
                strSQL = strSQL & "and sub_protocolo=" & sub_protocolo

                classMySQL.Executar(strSQL, True, True, verificarUpdate)


                ' InStr returns the match position, and any non-zero position counts as True. The
                ' label "PROCEDENTE" alone does not contain "IMPROCEDENTE", so only the
                ' improcedente case triggers CobraServico for this protocol.
                If InStr(1, lblProcedente.Text, "IMPROCEDENTE", vbTextCompare) Then
                    modImpressaoFatwin.CobraServico(protocolo, sub_protocolo)

                End If


            Else
                MsgBox("Ocorreu um erro ao concluir a OS!", MsgBoxStyle.Critical)
            End If

            Me.Close()
        Else
            ' Without a laudo nothing is written and the form stays open.
            MsgBox("Você não pode concluir esta a aferição de medidor sem fazer antes uma comunicação de aferição.", MsgBoxStyle.Information, classPrincipal.strTituloMensagem)
            Exit Sub
        End If

    End Sub

    Private Sub btPesqMedidor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesqMedidor.Click
        ' Opens the meter search limited to meters with situacao 'V'. The callback method is
        ' handed over by its name as a string, so renaming LocalizarMedidor must be matched here
        ' and in the F3 handler.
        Call Medicao.UI.PesquisarMedidor(Me, "LocalizarMedidor", classPrincipal.strBD_Medicao, "`md`.`situacao` = 'V'")
    End Sub

    ''' <summary>
    ''' Fills the meter fields for one meter id. Only meters in situacao 'I' or 'V' are found;
    ''' others show a "not located" message, and a query failure shows an error.
    ''' </summary>
    Public Sub LocalizarMedidor(ByVal pIdMedidor As Integer)
        Dim strSQL As String = ""
        Dim rstAux As ADODB.Recordset = New ADODB.Recordset

        strSQL = "SELECT descricao_fabricante, modelo, numero, numero_digitos, id_tipo_padrao_medicao, id_disjuntor, id_transformador, descricao_tipo_medidor, descricao_tensao, descricao_corrente, const_kwh, ultima_leitura_kwh, lacre_medidor, lacre_caixa, outros_lacres "
        strSQL &= "FROM `" & classPrincipal.strBD_Medicao & "`.`medidor` "
        strSQL &= "WHERE `id` = " & pIdMedidor & " "
        strSQL &= "AND `situacao` IN ('I', 'V') "

        If classMySQL.Consultar(strSQL, rstAux, True, True) Then
            If rstAux.RecordCount > 0 Then
                Me.txtCodigoMedidor.Text = pIdMedidor
                Me.txtMarca.Text = rstAux.Fields("descricao_fabricante").Value.ToString
                Me.txtModelo.Text = rstAux.Fields("modelo").Value.ToString
                Me.txtNrMedidor.Text = rstAux.Fields("numero").Value.ToString
                Me.txtNrDigitos.Text = rstAux.Fields("numero_digitos").Value.ToString
                ' The asset number is always blanked, because the query does not return one.
                Me.txtNrPatrimonial.Text = ""
                Me.txtTipoMedidor.Text = rstAux.Fields("descricao_tipo_medidor").Value.ToString
                Me.txtTensao.Text = rstAux.Fields("descricao_tensao").Value.ToString
                Me.txtCorrente.Text = rstAux.Fields("descricao_corrente").Value.ToString
                Me.txtConstante.Text = rstAux.Fields("const_kwh").Value.ToString
                ' The inserted seal and installed reading are pre-filled from the meter's own seal
                ' and last kWh reading. The user can still overwrite both, and ConcluirOs requires
                ' both.
                Me.txtLacreInserido.Text = rstAux.Fields("lacre_medidor").Value.ToString
                Me.txtLeituraMedidorInstalado.Text = rstAux.Fields("ultima_leitura_kwh").Value.ToString
                Me.txtCodigoTransformador.Text = rstAux.Fields("id_transformador").Value.ToString

                If Not IsDBNull(rstAux.Fields("id_tipo_padrao_medicao").Value) Then
                    ' Selects the combo item whose text starts with the zero-padded id. For
                    ' example, id 5 searches for "005 - ". If no item matches, FindString returns
                    ' -1 and the selection is cleared.
                    Me.cmbTipoPadraoMedicao.SelectedIndex = Me.cmbTipoPadraoMedicao.FindString(Format(rstAux.Fields("id_tipo_padrao_medicao").Value, "000") & " - ")
                End If

                If Not IsDBNull(rstAux.Fields("id_disjuntor").Value) Then
                    Me.cmbDisjuntor.SelectedIndex = Me.cmbDisjuntor.FindString(Format(rstAux.Fields("id_disjuntor").Value, "000") & " - ")
                End If
            Else
                MsgBox("O medidor '" & pIdMedidor & "' não foi localizado!", MsgBoxStyle.Exclamation)
            End If
        Else
            MsgBox("Ocorreu um erro ao pesquisar o medidor " & pIdMedidor & "!", MsgBoxStyle.Critical)
        End If
    End Sub

    ''' <summary>
    ''' A single handler serves the installed reading and the transformer code boxes, passing each
    ''' typed character to SomenteInteger.
    ''' </summary>
    Private Sub SomenteInteger_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLeituraMedidorInstalado.KeyPress, txtCodigoTransformador.KeyPress
        Call modPrincipal.SomenteInteger(e.KeyChar)
    End Sub

    Private Sub txtCodigoMedidor_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoMedidor.GotFocus
        sender.SelectAll()
    End Sub

    ''' <summary>
    ''' Enter looks up the typed meter code, and its key press is suppressed so the Enter key does
    ''' nothing further in the text box. Enter with an empty box does nothing. F3 opens the same
    ''' filtered search as btPesqMedidor.
    ''' </summary>
    Private Sub txtCodigoMedidor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigoMedidor.KeyDown
        If e.KeyCode = Keys.Enter Then
            If sender.Text <> "" Then
                e.SuppressKeyPress = True
                ' The text is converted to Integer when passed, so the box must contain a valid
                ' number at this point.
                LocalizarMedidor(sender.Text)
            End If
        ElseIf e.KeyCode = Keys.F3 Then
            e.SuppressKeyPress = True
            Call Medicao.UI.PesquisarMedidor(Me, "LocalizarMedidor", classPrincipal.strBD_Medicao, "`md`.`situacao` = 'V'")
        End If
    End Sub

    Private Sub txtCodigoMedidor_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigoMedidor.KeyPress
        Call classPrincipal.SomenteInteger(e.KeyChar, sender, False)
    End Sub

    ''' <summary>
    ''' Loads the active circuit breakers as "000 - description". LocalizarMedidor relies on this
    ''' prefix for selection, and ConcluirOs relies on it to read the id back from the text.
    ''' </summary>
    Private Sub CarregaDisjuntor()
        Dim strSQL As String = ""
        Dim rstAux As ADODB.Recordset = New ADODB.Recordset

        Me.cmbDisjuntor.Items.Clear()

        strSQL = "SELECT `id`, `descricao` "
        strSQL &= "FROM `" & classPrincipal.strBD_Medicao & "`.`disjuntor` "
        strSQL &= "WHERE `ativo` = 1 "

        If classMySQL.Consultar(strSQL, rstAux, True, True) Then
            If rstAux.RecordCount > 0 Then
                Do While Not rstAux.EOF
                    Me.cmbDisjuntor.Items.Add(Format(rstAux.Fields("id").Value, "000") & " - " & rstAux.Fields("descricao").Value.ToString)
                    rstAux.MoveNext()
                Loop
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads the active measurement-standard types in the same "000 - description" format, which
    ''' LocalizarMedidor and ConcluirOs depend on in the same way as the breaker list.
    ''' </summary>
    Private Sub CarregaTipoPadraoMedicao()
        Dim strSql As String = "select id, descricao from " & classPrincipal.strBD_Medicao & ".tipo_padrao_medicao where ativo=1"
        Dim rstAux As New ADODB.Recordset

        Me.cmbTipoPadraoMedicao.Items.Clear()
        If classMySQL.Consultar(strSql, rstAux, True, True) Then
            If rstAux.RecordCount > 0 Then
                Do While Not rstAux.EOF
                    Me.cmbTipoPadraoMedicao.Items.Add(Format(rstAux.Fields("id").Value, "000") & " - " & rstAux.Fields("descricao").Value)
                    rstAux.MoveNext()
                Loop
            End If
        End If

    End Sub


End Class
