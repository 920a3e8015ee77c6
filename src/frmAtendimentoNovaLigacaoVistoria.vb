' Shows a customer's open new-connection service orders (class 30.01) and, for the one selected,
' its inspection orders (class 30.01.01). From here the user can open a new inspection order or
' move on to the new-connection form. The constructor only stores the protocol, unit, consumer and
' claimant identifiers that drive every query. Load fills the request list, and selecting exactly
' one row loads the unit's details, lists its inspections and decides whether the new-inspection
' button is enabled. Every action reads its keys from the selected row's sub-items by position, so
' the column order built in ListarServicosLigacaoNova must match the indexes used by the other
' methods.
Imports Modulos.classMySQL
Imports Modulos.classPrincipal
Imports Relatorio.UI.modImpressao

Public Class frmAtendimentoNovaLigacaoVistoria

    Dim protocolo As String = ""
    ''' <summary>
    ''' Never assigned by the code here: btNovaVistoria_Click declares a local of the same name,
    ''' which hides this field.
    ''' </summary>
    Dim sub_protocolo As Integer = 0
    Dim id_uc As Integer = 0
    ''' <summary>
    ''' When this is 0, both list queries filter by id_reclamante instead, so one of the two ids
    ''' must identify the customer.
    ''' </summary>
    Dim id_consumidor As Integer = 0
    Dim id_reclamante As Integer = 0
    ''' <summary>
    ''' Only passed on, unchanged, to frmAtendimentoNovaLigacao.
    ''' </summary>
    Dim ConsReg_Fatwin As Integer = 0
    ''' <summary>
    ''' Only compared with "D" when building the flag for the new-connection form.
    ''' </summary>
    Dim situacao As String = ""
    Dim tipo_registro As String = ""
    ''' <summary>
    ''' Sets both the value written to os.uc_nova_ligacao and the table name ("uc_nova_ligacao" or
    ''' "uc") given to the print routines.
    ''' </summary>
    Dim nova_uc As Boolean
    ''' <summary>
    ''' Written to every atendimento_comercial row of the reopened protocol and to its new closing
    ''' row.
    ''' </summary>
    Dim tipo_atendimento As Integer = 0

    ''' <summary>
    ''' Only stores the arguments; no query runs until the Load event, so the fields are set before
    ''' any list is filled.
    ''' </summary>
    Sub New(ByVal pProtocolo As String, ByVal pIdUc As Integer, ByVal pIdConsumidor As Integer, ByVal pIdReclamante As Integer, ByVal pSituacao As String, ByVal pTipoRegistro As String, ByVal pNovaUc As Boolean, ByVal pTipoAtendimento As Integer, ByVal pConsRegFatwin As Integer)

        InitializeComponent()

        protocolo = pProtocolo
        id_uc = pIdUc
        id_consumidor = pIdConsumidor
        id_reclamante = pIdReclamante
        ConsReg_Fatwin = pConsRegFatwin
        situacao = pSituacao
        tipo_registro = pTipoRegistro
        nova_uc = pNovaUc
        tipo_atendimento = pTipoAtendimento

    End Sub

    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub btLigacaoNova_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btLigacaoNova.Click

        ' A situation of "D" passes False as the flag and any other value passes True; ShowDialog
        ' makes this handler wait until the new-connection form closes.
        Dim frmNovaLigacao As New frmAtendimentoNovaLigacao(protocolo, id_uc, id_consumidor, id_reclamante, tipo_registro, IIf(situacao = "D", False, True), ConsReg_Fatwin)
        frmNovaLigacao.ShowDialog(Me)

        Exit Sub

    End Sub

    ''' <summary>
    ''' Needs one selected request; the button is enabled only by the selection rule in
    ''' lvLigacaoNova_SelectedIndexChanged. The steps run in a fixed order: reopen the protocol, log
    ''' the start event, open and fill the order, log the finish event, then close the protocol with
    ''' a new sub-protocol, print and refresh.
    ''' </summary>
    Private Sub btNovaVistoria_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNovaVistoria.Click

        Dim matricula As Double
        Dim cSQL As String = ""
        Dim sub_protocolo As Integer = 0
        Dim resSoli As Boolean = False
        If MsgBox("Tem certeza de que deseja abrir uma ordem de serviço de vistoria de unidade consumidora para a ligação nova selecionada?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

            ' Read once, up front, only for the printed title: a value of 1234 gives "30.01.01
            ' Vistoria - Matrícula: 1234", while 0 or less leaves the title bare.
            matricula = GetValorCampoTabela("matricula", "consumidor", "id=" & id_consumidor, 0, True)

            '-----------------------------------------------------------
            ' Reabre o protocolo de atendimento da ligação nova
            'selecionada, removendo o evento de finalização.
            '-----------------------------------------------------------
            cSQL = ""
            ' Column 0 holds os.id, which serves as the service protocol number. Deleting its
            ' finish row (evento F with an empty classification) reopens the protocol; the same
            ' kind of row is inserted again near the end.
            cSQL = cSQL & "DELETE FROM `atendimento_comercial` "
            cSQL = cSQL & "WHERE `protocolo` = " & lvLigacaoNova.SelectedItems(0).SubItems(0).Text & " "
            cSQL = cSQL & "AND `codigo_classificacao_comercial` = '' "
            cSQL = cSQL & "AND `evento` = 'F' "


            '-----------------------------------------------------------
            ' Adiciona o acionamento da solicitação e abre ordem de serviço.
            '-----------------------------------------------------------
            resSoli = Executar(cSQL, True, True, 0)
            ' Nothing else runs unless the reopening statement succeeds.
            If resSoli = True Then


                ' Logs the start ("I") of a 30.01.01 inspection on the reopened protocol; the
                ' matching "F" is logged only after the order has been filled in.
                InserirRegistro(lvLigacaoNova.SelectedItems(0).SubItems(0).Text, "30.01.01", "I", 0, 0, "", 0, "", 0, "", "")

                '-----------------------------------------------------------
                ' Abre a ordem de serviço.
                '-----------------------------------------------------------
                Dim intNumeroOS As Integer = AbrirOS(lvLigacaoNova.SelectedItems(0).SubItems(0).Text, IIf(lvLigacaoNova.SelectedItems(0).SubItems(6).Text = "0", lvLigacaoNova.SelectedItems(0).SubItems(8).Text, lvLigacaoNova.SelectedItems(0).SubItems(6).Text), "30.01.01", lvLigacaoNova.SelectedItems(0).SubItems(11).Text, "VISTORIA PARA NOVA LIGAÇÃO", lvLigacaoNova.SelectedItems(0).SubItems(7).Text, "", 0, "", 0, "", 0, 0)

                '-----------------------------------------------------------
                ' Atualiza dados da ordem de serviço com dados da ligação nova.
                '-----------------------------------------------------------
                cSQL = "UPDATE os SET "
                ' AbrirOS returned the new order's id_sub under the same id. Here the order is
                ' linked to its parent request through id_sub_parent (column 1) and copies the
                ' request's consumer, unit, claimant, name, type and requester. If column 6 is
                ' "0", the consumer argument given to AbrirOS was the claimant in column 8.
                cSQL &= "id_sub_parent=" & lvLigacaoNova.SelectedItems(0).SubItems(1).Text & ", "
                ' CStr gives "True" or "False", which MySQL reads as 1 or 0.
                cSQL &= "uc_nova_ligacao=" & CStr(nova_uc) & ", "
                cSQL &= "id_consumidor=" & lvLigacaoNova.SelectedItems(0).SubItems(6).Text & ", "
                cSQL &= "id_uc=" & lvLigacaoNova.SelectedItems(0).SubItems(7).Text & ", "
                cSQL &= "id_reclamante=" & lvLigacaoNova.SelectedItems(0).SubItems(8).Text & ", "
                cSQL &= "ti='" & SetStringMySql(lvLigacaoNova.SelectedItems(0).SubItems(10).Text, True) & "', "
                cSQL &= "nome='" & SetStringMySql(lvLigacaoNova.SelectedItems(0).SubItems(9).Text, True) & "', "
                cSQL &= "solicitante='" & SetStringMySql(lvLigacaoNova.SelectedItems(0).SubItems(11).Text, True) & "', "
                ' The deadline is computed by Prazo_Atendimento from the inspection code and the
                ' request type in column 10.
                cSQL &= "prazo=" & Prazo_Atendimento("30.01.01", lvLigacaoNova.SelectedItems(0).SubItems(10).Text) & " "
                ' The parent request and its inspections share the same id, so id_sub is what
                ' limits the update to the order just opened.
                cSQL &= "WHERE id = " & lvLigacaoNova.SelectedItems(0).SubItems(0).Text & " "
                cSQL &= "AND id_sub = " & intNumeroOS & " "
                ' On failure the handler stops here, so the protocol stays reopened with only the
                ' start event logged.
                If Executar(cSQL, True, True, 0) = False Then

                    MsgBox("Erro ao atualizar a OS de vistoria de unidade consumidora!", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly)
                    Exit Sub
                Else

                    '-----------------------------------------------------------
                    ' Finaliza o acionamento.
                    '-----------------------------------------------------------
                    InserirRegistro(lvLigacaoNova.SelectedItems(0).SubItems(0).Text, "30.01.01", "F", 0, 0, "", 0, "", 0, "", "")

                    '-----------------------------------------------------------
                    ' Atualiza o tipo do atendimento.
                    '-----------------------------------------------------------

                    cSQL = ""
                    ' There is no sub-protocol filter, so every row of the protocol gets this
                    ' form's tipo_atendimento; the result of this statement is not checked.
                    cSQL &= "UPDATE `atendimento_comercial` SET "
                    cSQL &= "`tipo_atendimento` = " & tipo_atendimento & " "
                    cSQL &= "WHERE `protocolo` = " & lvLigacaoNova.SelectedItems(0).SubItems(0).Text & " "
                    Executar(cSQL, True, True, 0)

                    '-----------------------------------------------------------
                    ' Obtém o último sub-protocolo de atendimento.
                    '-----------------------------------------------------------
                    sub_protocolo = GetValorCampoTabela("MAX(`sub_protocolo`) + 1", "`atendimento_comercial`", "`protocolo` = " & lvLigacaoNova.SelectedItems(0).SubItems(0).Text, 1, True)

                    '-----------------------------------------------------------
                    ' Finaliza o protocolo de atendimento que registrou a solicitação de nova ligação.
                    '-----------------------------------------------------------
                    cSQL = "INSERT INTO `atendimento_comercial` SET "
                    ' sub_protocolo was read as MAX(sub_protocolo) + 1 after the events above were
                    ' written, so the closing row comes last; for example, existing sub-protocols
                    ' 1 to 3 give 4.
                    cSQL &= "`protocolo` = " & lvLigacaoNova.SelectedItems(0).SubItems(0).Text & ", "
                    cSQL &= "`sub_protocolo` = " & sub_protocolo & ", "
                    cSQL &= "`codigo_classificacao_comercial` = '', "
                    ' The timestamp comes from GetDataHoraMySQL and is formatted as a MySQL
                    ' datetime literal.
                    cSQL &= "`data_hora` = '" & Format(GetDataHoraMySQL(), "yyyy-MM-dd HH:mm:ss") & "', "
                    ' An F row with an empty classification is exactly what the opening DELETE
                    ' removed, so this returns the protocol to its closed state.
                    cSQL &= "`evento` = 'F', "
                    cSQL &= "`tipo_atendimento` = " & tipo_atendimento & " "
                    If Executar(cSQL, True, True, 0) = False Then

                        MsgBox("Ocorreu um erro ao finalizar o protocolo de atendimento!", MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly)
                        Exit Sub

                    Else

                        '-----------------------------------------------------------
                        ' Informa ao usuário que acionamento foi criado com sucesso.
                        '-----------------------------------------------------------
                        MsgBox("Nova vistoria solicitada com sucesso!", MsgBoxStyle.Information Or MsgBoxStyle.OkOnly)

                        ' The form is disabled and the wait form is shown non-modally during
                        ' printing; both are undone after the prints.
                        Dim frmAguarde As New Apoio.UI.frmAguarde

                        Me.Enabled = False
                        frmAguarde.Show(Me)

                        ' Prints from uc_nova_ligacao when nova_uc is set, otherwise from uc. The
                        ' unit code comes from the text box filled by
                        ' CarregarDadosUnidadeConsumidora.
                        ImprimeOS(lvLigacaoNova.SelectedItems(0).SubItems(0).Text, txtCodigoUC.Text, "VISTORIA PARA NOVA LIGAÇÃO", "30.01.01 Vistoria" & IIf(matricula > 0, " - Matrícula: " & matricula, ""), Me, True, intNumeroOS, IIf(nova_uc = True, "uc_nova_ligacao", "uc"))
                        ImprimeReprovacaoVistoriaNovaLigacao(lvLigacaoNova.SelectedItems(0).SubItems(0).Text, txtCodigoUC.Text, "Formulário de Vistoria de Unidade Consumidora", "30.01.01 Vistoria", Me, True, intNumeroOS, IIf(nova_uc = True, "uc_nova_ligacao", "uc"))

                        ' The receipt is printed only when the setting is exactly "S". Its
                        ' CPF/CNPJ is always looked up in uc_nova_ligacao by column 7, whatever
                        ' nova_uc is.
                        If GetConfig("atendimento.ImprimeProtocolo", Nothing, "", "") = "S" Then
                            AtendimentoProtocolo(Me, lvLigacaoNova.SelectedItems(0).SubItems(0).Text, intNumeroOS, "30.01.01", "VISTORIA PARA NOVA LIGAÇÃO", True, txtNome.Text, GetValorCampoTabela("cpf_cnpj", "uc_nova_ligacao", "`id` = " & lvLigacaoNova.SelectedItems(0).SubItems(7).Text, "", True), "Endereço: " & txtEndereco.Text & " - " & txtBairro.Text & " - " & txtCidade.Text & ".")
                        End If
                        Me.Enabled = True
                        frmAguarde.Close()

                        '-----------------------------------------------------------
                        ' Atualiza o grid de vistorias, recarregando a grid.
                        '-----------------------------------------------------------
                        ListarVistorias()

                        ' The new inspection has no conclusion or cancellation date, and the
                        ' selection rule disables the button in that case too, so the button is
                        ' turned off directly.
                        btNovaVistoria.Enabled = False

                    End If
                End If

            Else
                ' Reached when the reopening statement fails; at that point nothing has been
                ' written.
                MsgBox("Ocorreu um erro ao reabrir o protocolo de atendimento número " & lvLigacaoNova.SelectedItems(0).SubItems(0).Text & "!", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Needs exactly one selected row; column 7 (id_uc) is the key for the uc_nova_ligacao lookup.
    ''' </summary>
    Private Sub CarregarDadosUnidadeConsumidora()

        Dim cSQL As String = ""
        Dim rs As New ADODB.Recordset

        ' Clearing first means a failed query or a missing unit leaves the group box empty instead
        ' of showing the previous unit.
        LimparForm(GroupBox3)

        cSQL = "SELECT `grupo`, `nome`, `zlc`, `endereco`, `cidade`, `bairro` "
        cSQL &= "FROM `uc_nova_ligacao` "
        cSQL &= "WHERE `id` = " & lvLigacaoNova.SelectedItems(0).SubItems(7).Text & " "
        If Consultar(cSQL, rs, True, True) Then

            If rs.RecordCount > 0 Then

                ' The code shown is the selected row's unit id, not a column returned by the
                ' query.
                txtCodigoUC.Text = lvLigacaoNova.SelectedItems(0).SubItems(7).Text
                txtNome.Text = rs.Fields("nome").Value.ToString()
                txtEndereco.Text = rs.Fields("endereco").Value.ToString()
                txtBairro.Text = rs.Fields("bairro").Value.ToString()
                txtZLC.Text = rs.Fields("zlc").Value.ToString()
                txtCidade.Text = rs.Fields("cidade").Value.ToString()
                txtGrupo.Text = rs.Fields("grupo").Value.ToString()


            End If

        End If

    End Sub

    Private Sub frmAtendimentoNovaLigacaoVistoria_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' Disposing on close means this instance cannot be shown again once it has closed.
        Me.Dispose()

    End Sub

    Private Sub frmAtendimentoNovaLigacaoVistoria_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ListarServicosLigacaoNova()

    End Sub

    ''' <summary>
    ''' Fills lvLigacaoNova with class 30.01 orders that have no conclusion or cancellation date.
    ''' Sub-items are 0 id, 1 id_sub, 2 data, 3 conclusão, 4 reprovação, 5 cancelamento, 6 consumer,
    ''' 7 unit, 8 claimant, 9 nome, 10 ti, 11 solicitante; other methods read these indexes.
    ''' </summary>
    Private Sub ListarServicosLigacaoNova()

        Dim cSQL As String = ""
        Dim rs As New ADODB.Recordset

        lvLigacaoNova.Items.Clear()
        ' The inspection list describes only a selected request, and any selection is lost when
        ' the list is reloaded, so it is cleared as well.
        lvVistoria.Items.Clear()


        cSQL = "SELECT `id`, `id_sub`, `data`, `data_conclusao`, `data_reprovacao`, `data_cancelamento`, `id_consumidor`, `id_uc`, `id_reclamante`, `nome`, `ti`, `solicitante` "
        cSQL &= "FROM `os` "
        cSQL &= "WHERE `id_class_comercial` = '30.01' "
        cSQL &= "AND `data_conclusao` IS NULL "
        cSQL &= "AND `data_cancelamento` IS NULL "

        ' A consumer id of 0 means the request is tied only to a claimant, so the claimant id
        ' becomes the filter.
        If id_consumidor = 0 Then
            cSQL &= "AND `id_reclamante` = " & id_reclamante & " "
        Else
            cSQL &= "AND `id_consumidor` = " & id_consumidor & " "

        End If

        If Consultar(cSQL, rs, True, True) Then

            Do While Not rs.EOF

                lvLigacaoNova.Items.Add(rs.Fields("id").Value.ToString())
                lvLigacaoNova.Items(lvLigacaoNova.Items.Count - 1).SubItems.Add(rs.Fields("id_sub").Value.ToString())

                ' A null date becomes "-", the marker the selection handler checks to tell whether
                ' a date is set.
                If IsDBNull(rs.Fields("data").Value) Then
                    lvLigacaoNova.Items(lvLigacaoNova.Items.Count - 1).SubItems.Add("-")
                Else
                    lvLigacaoNova.Items(lvLigacaoNova.Items.Count - 1).SubItems.Add(Format(rs.Fields("data").Value, "dd/MM/yyyy"))
                End If
                If IsDBNull(rs.Fields("data_conclusao").Value) Then
                    lvLigacaoNova.Items(lvLigacaoNova.Items.Count - 1).SubItems.Add("-")
                Else
                    lvLigacaoNova.Items(lvLigacaoNova.Items.Count - 1).SubItems.Add(Format(rs.Fields("data_conclusao").Value, "dd/MM/yyyy"))
                End If
                If IsDBNull(rs.Fields("data_reprovacao").Value) Then
                    lvLigacaoNova.Items(lvLigacaoNova.Items.Count - 1).SubItems.Add("-")
                Else
                    lvLigacaoNova.Items(lvLigacaoNova.Items.Count - 1).SubItems.Add(Format(rs.Fields("data_reprovacao").Value, "dd/MM/yyyy"))
                End If
                If IsDBNull(rs.Fields("data_cancelamento").Value) Then
                    lvLigacaoNova.Items(lvLigacaoNova.Items.Count - 1).SubItems.Add("-")
                Else
                    lvLigacaoNova.Items(lvLigacaoNova.Items.Count - 1).SubItems.Add(Format(rs.Fields("data_cancelamento").Value, "dd/MM/yyyy"))
                End If

                ' Val turns a null id (an empty string) into 0, so a request with no consumer
                ' shows "0" in column 6, which is the case the new-inspection handler checks.
                lvLigacaoNova.Items(lvLigacaoNova.Items.Count - 1).SubItems.Add(Val(rs.Fields("id_consumidor").Value.ToString()))
                lvLigacaoNova.Items(lvLigacaoNova.Items.Count - 1).SubItems.Add(Val(rs.Fields("id_uc").Value.ToString()))
                lvLigacaoNova.Items(lvLigacaoNova.Items.Count - 1).SubItems.Add(Val(rs.Fields("id_reclamante").Value.ToString()))
                lvLigacaoNova.Items(lvLigacaoNova.Items.Count - 1).SubItems.Add(rs.Fields("nome").Value.ToString())
                lvLigacaoNova.Items(lvLigacaoNova.Items.Count - 1).SubItems.Add(rs.Fields("ti").Value.ToString())
                lvLigacaoNova.Items(lvLigacaoNova.Items.Count - 1).SubItems.Add(rs.Fields("solicitante").Value.ToString())

                rs.MoveNext()

            Loop

            ' The recordset is closed only when the query succeeded.
            rs.Close()


        End If

    End Sub

    ''' <summary>
    ''' Lists the 30.01.01 orders that share the selected request's id and point to its id_sub
    ''' through id_sub_parent. With anything other than one selected row it does nothing, not even
    ''' clear the list.
    ''' </summary>
    Private Sub ListarVistorias()

        If lvLigacaoNova.SelectedItems.Count = 1 Then

            Dim cSQL As String = ""
            Dim rs As New ADODB.Recordset

            lvVistoria.Items.Clear()

            cSQL = "SELECT `id`, `id_sub`, `data`, `data_conclusao`, `data_reprovacao`, `data_cancelamento`, `id_consumidor`, `id_uc`, `id_reclamante` "
            cSQL &= "FROM `os` "
            cSQL &= "WHERE `id` = " & lvLigacaoNova.SelectedItems(0).SubItems(0).Text & " "
            cSQL &= "AND `id_sub_parent` = " & lvLigacaoNova.SelectedItems(0).SubItems(1).Text & " "
            ' Sub-items follow the first nine columns of the request list, so indexes 3, 4 and 5
            ' are the conclusion, rejection and cancellation dates.
            cSQL &= "AND `id_class_comercial` = '30.01.01' "

            If id_consumidor = 0 Then
                cSQL &= "AND `id_reclamante` = " & id_reclamante & " "
            Else
                cSQL &= "AND `id_consumidor` = " & id_consumidor & " "

            End If

            If Consultar(cSQL, rs, True, True) Then

                Do While Not rs.EOF

                    lvVistoria.Items.Add(rs.Fields("id").Value.ToString())
                    lvVistoria.Items(lvVistoria.Items.Count - 1).SubItems.Add(rs.Fields("id_sub").Value.ToString())

                    If IsDBNull(rs.Fields("data").Value) Then
                        lvVistoria.Items(lvVistoria.Items.Count - 1).SubItems.Add("-")
                    Else
                        lvVistoria.Items(lvVistoria.Items.Count - 1).SubItems.Add(Format(rs.Fields("data").Value, "dd/MM/yyyy"))
                    End If
                    If IsDBNull(rs.Fields("data_conclusao").Value) Then
                        lvVistoria.Items(lvVistoria.Items.Count - 1).SubItems.Add("-")
                    Else
                        lvVistoria.Items(lvVistoria.Items.Count - 1).SubItems.Add(Format(rs.Fields("data_conclusao").Value, "dd/MM/yyyy"))
                    End If
                    If IsDBNull(rs.Fields("data_reprovacao").Value) Then
                        lvVistoria.Items(lvVistoria.Items.Count - 1).SubItems.Add("-")
                    Else
                        lvVistoria.Items(lvVistoria.Items.Count - 1).SubItems.Add(Format(rs.Fields("data_reprovacao").Value, "dd/MM/yyyy"))
                    End If
                    If IsDBNull(rs.Fields("data_cancelamento").Value) Then
                        lvVistoria.Items(lvVistoria.Items.Count - 1).SubItems.Add("-")
                    Else
                        lvVistoria.Items(lvVistoria.Items.Count - 1).SubItems.Add(Format(rs.Fields("data_cancelamento").Value, "dd/MM/yyyy"))
                    End If

                    ' As in the request list, Val turns null ids into 0.
                    lvVistoria.Items(lvVistoria.Items.Count - 1).SubItems.Add(Val(rs.Fields("id_consumidor").Value.ToString()))
                    lvVistoria.Items(lvVistoria.Items.Count - 1).SubItems.Add(Val(rs.Fields("id_uc").Value.ToString()))
                    lvVistoria.Items(lvVistoria.Items.Count - 1).SubItems.Add(Val(rs.Fields("id_reclamante").Value.ToString()))

                    rs.MoveNext()

                Loop

                rs.Close()

            End If

        End If

    End Sub

    ''' <summary>
    ''' Only the last inspection row (in query order) decides the button. It is enabled only when
    ''' that inspection has a conclusion or cancellation date and also has a rejection or
    ''' cancellation date. For example, concluded with a rejection date gives enabled, cancelled
    ''' gives enabled, and concluded with neither gives disabled.
    ''' </summary>
    Private Sub lvLigacaoNova_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvLigacaoNova.SelectedIndexChanged

        If lvLigacaoNova.SelectedItems.Count = 1 Then

            CarregarDadosUnidadeConsumidora()
            ListarVistorias()

            ' A request with no inspection yet cannot get one from this button.
            If lvVistoria.Items.Count = 0 Then
                btNovaVistoria.Enabled = False
            ElseIf lvVistoria.Items(lvVistoria.Items.Count - 1).SubItems(3).Text <> "-" Or lvVistoria.Items(lvVistoria.Items.Count - 1).SubItems(5).Text <> "-" Then

                ' Reached only when the last inspection has a conclusion or a cancellation date.
                If lvVistoria.Items(lvVistoria.Items.Count - 1).SubItems(4).Text = "-" And lvVistoria.Items(lvVistoria.Items.Count - 1).SubItems(5).Text = "-" Then
                    btNovaVistoria.Enabled = False
                Else
                    If lvVistoria.Items(lvVistoria.Items.Count - 1).SubItems(4).Text <> "-" Then
                        btNovaVistoria.Enabled = True
                    ElseIf lvVistoria.Items(lvVistoria.Items.Count - 1).SubItems(5).Text <> "-" Then
                        btNovaVistoria.Enabled = True
                    Else
                        btNovaVistoria.Enabled = False
                    End If
                End If

            Else
                ' The last inspection is still open (no conclusion and no cancellation date), even
                ' if it already has a rejection date.
                btNovaVistoria.Enabled = False
            End If

        Else
            ' With zero or several rows selected, the unit details and the inspection list are
            ' cleared, since they describe a single request.
            btNovaVistoria.Enabled = False
            LimparForm(GroupBox3)
            lvVistoria.Items.Clear()
        End If

    End Sub

End Class
