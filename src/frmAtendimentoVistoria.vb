' Windows form that shows the open service orders of one commercial classification for a consumer
' or a claimant, and lets the user open a new unit inspection under one of them. Load fills lvOS
' through ListarOS. Selecting exactly one row loads the unit data and that row's child
' inspections, and decides whether btNovaVistoria is enabled. The constructor's values drive the
' queries, while the selected lvOS row supplies, by fixed column index, the protocol, sub and ids
' for the inspection workflow. The Nova Vistoria click needs a selected row, since it reads
' lvOS.SelectedItems(0) throughout.
Imports ADODB
Imports Modulos
Imports Modulos.classPrincipal

Public Class frmAtendimentoVistoria
    ''' <summary>
    ''' Only passed on to frmAtendimentoNovaLigacao; the inspection workflow takes its protocol from
    ''' column 0 of the selected lvOS row instead.
    ''' </summary>
    Private protocolo As String = ""
    ''' <summary>
    ''' Filled in btNovaVistoria_Click with the next free sub_protocolo of the protocol, just before
    ''' the new atendimento_comercial row is inserted.
    ''' </summary>
    Private sub_protocolo As Integer = 0
    Private id_uc As Integer = 0
    ''' <summary>
    ''' When zero, ListarOS and ListarVistorias filter by id_reclamante instead; when not zero, it
    ''' is also the id used to look up the name and CPF/CNPJ for the protocol printout.
    ''' </summary>
    Private id_consumidor As Integer = 0
    Private id_reclamante As Integer = 0
    ''' <summary>
    ''' Read only when opening frmAtendimentoNovaLigacao, where "D" becomes False and any other
    ''' value becomes True.
    ''' </summary>
    Private situacao As String = ""
    Private tipo_registro As String = ""
    ''' <summary>
    ''' Chooses the table name handed to the print routines: "uc_nova_ligacao" when True, "uc" when
    ''' False.
    ''' </summary>
    Private nova_uc As Boolean
    ''' <summary>
    ''' Written to `tipo_atendimento` both in the update of the protocol's rows and in the new
    ''' sub_protocolo row.
    ''' </summary>
    Private tipo_atendimento As Integer = 0
    ''' <summary>
    ''' Filters ListarOS by `id_class_comercial`, so only orders of this classification are listed.
    ''' </summary>
    Private class_comercial As String = ""
    ''' <summary>
    ''' Text inserted into the confirmation message and, upper-cased, into the description of the
    ''' new inspection order.
    ''' </summary>
    Private descr_class_comercial As String = ""

    ''' <summary>
    ''' Construtor da Classe
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New(ByVal pProtocolo As String, ByVal pIdUc As Integer, ByVal pIdConsumidor As Integer, ByVal pIdReclamante As Integer, ByVal pSituacao As String, ByVal pTipoRegistro As String, ByVal pNovaUc As Boolean, ByVal pTipoAtendimento As Integer, ByVal pClassComercial As String, ByVal pDescrClassComercial As String)

        ' Esta chamada é requerida pelo Windows Form Designer.
        InitializeComponent()

        ' Adicione iniciar quaisquer instruções depois da chamada InitializeComponent().
        protocolo = pProtocolo
        ' The arguments are only stored; nothing is queried until the Load event calls ListarOS.
        id_uc = pIdUc
        id_consumidor = pIdConsumidor
        id_reclamante = pIdReclamante
        situacao = pSituacao
        tipo_registro = pTipoRegistro
        nova_uc = pNovaUc
        tipo_atendimento = pTipoAtendimento
        class_comercial = pClassComercial
        descr_class_comercial = pDescrClassComercial
    End Sub

    ''' <summary>
    ''' Tratamento do botão Fechar
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        ' Closing raises FormClosed, whose handler disposes the form.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Tratamento do botão Solicitar OS de Nova Ligação
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btNovaOS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNovaOS.Click
        ' Opens the new-connection form as a modal child with the values this form was built with;
        ' the final 0 is passed as is.
        Dim form As New frmAtendimentoNovaLigacao(protocolo, id_uc, id_consumidor, id_reclamante, tipo_registro, IIf(situacao = "D", False, True), 0)
        form.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Tratamento do botão Nova Vistoria
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btNovaVistoria_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNovaVistoria.Click
        If MsgBox("Tem certeza de que deseja abrir uma ordem de serviço de vistoria de unidade consumidora para a " & descr_class_comercial & " selecionada?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Dim sql As String = ""
            Dim resultado As Integer = 0
            Dim num_sub As Integer = 0

            ' Column 0 of the selected order is used as the protocol; this removes its finalizing
            ' event with an empty classification so the protocol can be reopened. If this delete
            ' reports failure, nothing else runs and the message in the Else branch is shown.
            sql = "DELETE FROM `atendimento_comercial` " & _
                  "WHERE `protocolo` = " & lvOS.SelectedItems(0).SubItems(0).Text & " " & _
                  "AND `codigo_classificacao_comercial` = '' " & _
                  "AND `evento` = 'F' "
            If classMySQL.Executar(sql, True, True) Then
                'Registra que o atendimento foi reaberto
                InserirRegistro(lvOS.SelectedItems(0).SubItems(0).Text, "30.01.01", "I")

                'Abre uma OS de vistoria no sub então aberto
                num_sub = AbrirOS(lvOS.SelectedItems(0).SubItems(0).Text, CInt(IIf(lvOS.SelectedItems(0).SubItems(6).Text = "0", lvOS.SelectedItems(0).SubItems(8).Text, lvOS.SelectedItems(0).SubItems(6).Text)), "30.01.01", lvOS.SelectedItems(0).SubItems(11).Text, "VISTORIA PARA " & UCase(descr_class_comercial), CInt(lvOS.SelectedItems(0).SubItems(7).Text), "", 0, "", 0, "", 0, 0)

                'Atualiza os dados da OS de vistoria criada em branco com os dados do protocolo reaberto
                sql = "UPDATE os SET "
                ' Copies the parent order's sub, ids, name, ti and requester into the blank order
                ' just created; the sub goes into id_sub_parent, which is how ListarVistorias
                ' later finds this inspection.
                sql &= "id_sub_parent=" & lvOS.SelectedItems(0).SubItems(1).Text & ", "
                sql &= "id_consumidor=" & lvOS.SelectedItems(0).SubItems(6).Text & ", "
                sql &= "id_uc=" & lvOS.SelectedItems(0).SubItems(7).Text & ", "
                sql &= "id_reclamante=" & lvOS.SelectedItems(0).SubItems(8).Text & ", "
                sql &= "ti='" & classPrincipal.SetStringMySql(lvOS.SelectedItems(0).SubItems(10).Text, True) & "', "
                sql &= "nome='" & classPrincipal.SetStringMySql(lvOS.SelectedItems(0).SubItems(9).Text, True) & "', "
                sql &= "solicitante='" & classPrincipal.SetStringMySql(lvOS.SelectedItems(0).SubItems(11).Text, True) & "', "
                ' The deadline comes from Prazo_Atendimento for classification "30.01.01" and the
                ' parent's ti value (column 10).
                sql &= "prazo=" & Prazo_Atendimento("30.01.01", lvOS.SelectedItems(0).SubItems(10).Text) & " "
                sql &= "WHERE id = " & lvOS.SelectedItems(0).SubItems(0).Text & " "
                ' Limits the update to the new order: same id as the protocol, with the sub number
                ' returned by AbrirOS.
                sql &= "AND id_sub = " & num_sub & " "
                If Not classMySQL.Executar(sql, True, True) Then
                    MsgBox("Erro ao atualizar a OS de vistoria de unidade consumidora!", MsgBoxStyle.Exclamation)
                    Return
                End If
                'Registra que o atendimento voltou a ser comercial (copiado do botão Finalizar Atendimento)
                InserirRegistro(lvOS.SelectedItems(0).SubItems(0).Text, "30.01.01", "F")

                'Atualiza o tipo de atendimento (icontrole)
                sql = "UPDATE `atendimento_comercial` SET "
                ' No sub_protocolo filter, so every atendimento_comercial row of the protocol gets
                ' the new service type; the result of this execution is not checked.
                sql &= "`tipo_atendimento` = " & tipo_atendimento & " "
                sql &= "WHERE `protocolo` = " & lvOS.SelectedItems(0).SubItems(0).Text & " "
                classMySQL.Executar(sql, True, True)

                'Insere um novo sub_protocolo comercial em atendimento_comercial
                sub_protocolo = CInt(classPrincipal.GetValorCampoTabela("MAX(`sub_protocolo`) + 1", "`atendimento_comercial`", "`protocolo` = " & lvOS.SelectedItems(0).SubItems(0).Text, 1, True))
                sql = "INSERT INTO `atendimento_comercial` SET "
                sql &= "`protocolo` = " & lvOS.SelectedItems(0).SubItems(0).Text & ", "
                sql &= "`sub_protocolo` = " & sub_protocolo & ", "
                sql &= "`codigo_classificacao_comercial` = '', "
                ' The timestamp is taken from GetDataHoraMySQL rather than from the local clock
                ' and formatted for MySQL as yyyy-MM-dd HH:mm:ss.
                sql &= "`data_hora` = '" & Format(classPrincipal.GetDataHoraMySQL, "yyyy-MM-dd HH:mm:ss") & "', "
                sql &= "`evento` = 'F', "
                sql &= "`tipo_atendimento` = " & tipo_atendimento & " "
                If Not classMySQL.Executar(sql, True, True) Then
                    MsgBox("Ocorreu um erro ao finalizar o protocolo de atendimento!", MsgBoxStyle.Critical)
                    Return
                End If
                ' Both print jobs run only if the user answers Yes. They reuse the protocol, the
                ' code in txtCodigoUC (converted with CInt) and num_sub as text.
                If MsgBox("Nova vistoria solicitada com sucesso!" & vbCrLf & vbCrLf & "Deseja imprimir?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    'Imprime a OS
                    Relatorio.UI.modImpressao.ImprimeOS(lvOS.SelectedItems(0).SubItems(0).Text, CInt(txtCodigoUC.Text), "VISTORIA PARA NOVA LIGAÇÃO", "30.01.01 Vistoria", Me, True, CStr(num_sub), IIf(nova_uc, "uc_nova_ligacao", "uc"))

                    'Imprime a reprovação das vistorias perdidas (novas uc)
                    Relatorio.UI.modImpressao.ImprimeReprovacaoVistoriaNovaLigacao(lvOS.SelectedItems(0).SubItems(0).Text, CInt(txtCodigoUC.Text), "Formulário de Vistoria de Unidade Consumidora", "30.01.01 Vistoria", Me, True, CStr(num_sub), IIf(nova_uc, "uc_nova_ligacao", "uc"))
                End If

                ' The protocol receipt is printed only when the setting
                ' "atendimento.ImprimeProtocolo" equals "S", whatever was chosen in the previous
                ' prompt.
                If classPrincipal.GetConfig("atendimento.ImprimeProtocolo", Nothing, "") = "S" Then
                    ' The wait form stays open for the duration of the receipt printing and is
                    ' closed right after it.
                    Dim Aguarde As New Apoio.UI.frmAguarde
                    Aguarde.Show(Me)
                    ' Name and CPF/CNPJ are looked up in consumidor by the requester's code.
                    Relatorio.UI.modImpressao.AtendimentoProtocolo(Me, lvOS.SelectedItems(0).SubItems(0).Text, CStr(num_sub), "30.01.01", "VISTORIA PARA NOVA LIGAÇÃO", True, CStr(classPrincipal.GetValorCampoTabela("nome", "consumidor", "id = " & id_consumidor, "", True)), CStr(classPrincipal.GetValorCampoTabela("cpf_cnpj", "consumidor", "id = " & id_consumidor, "", True)), "")
                    Aguarde.Close()
                End If

                ' Carrega as vistorias
                ListarVistorias()

                ' Desabilita o botão de nova vistoria
                btNovaVistoria.Enabled = False
            Else
                ' Reached only when the initial delete fails, so no order, event or sub_protocolo
                ' has been created at this point.
                MsgBox("Ocorreu um erro ao reabrir o protocolo de atendimento número " & lvOS.SelectedItems(0).SubItems(0).Text & "!", MsgBoxStyle.Exclamation)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Carrega os dados da unidade consumidora
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CarregarDadosUnidadeConsumidora()
        Dim sql As String = ""
        Dim rsUnidadeConsumidora As Recordset = New Recordset
        ' Cleared first, so when the unit is not found the boxes stay empty instead of showing the
        ' previous row's data.
        LimparForm(GroupBox3)
        sql = "SELECT `grupo`, `nome`, `zlc`, `endereco`, `cidade`, `bairro` "
        ' Column 6 holds "0" when the order has no consumer (ListarOS turns nulls into 0 with
        ' Val); such orders take the unit from uc_nova_ligacao, the others from uc, in both cases
        ' by the id in column 7.
        If lvOS.SelectedItems(0).SubItems(6).Text = "0" Then
            sql &= "FROM `uc_nova_ligacao` "
        Else
            sql &= "FROM `uc` "
        End If
        sql &= "WHERE `id` = " & lvOS.SelectedItems(0).SubItems(7).Text & " "

        ' The fields are filled only when the query succeeds and returns at least one row, and
        ' only the first row is read.
        If classMySQL.Consultar(sql, rsUnidadeConsumidora, True, True) Then
            If rsUnidadeConsumidora.RecordCount > 0 Then
                ' Shows the selected row's unit (column 7), whose data is loaded here. The print
                ' calls read this box back with CInt.
                txtCodigoUC.Text = lvOS.SelectedItems(0).SubItems(7).Text
                txtNome.Text = rsUnidadeConsumidora.Fields("nome").Value.ToString
                txtEndereco.Text = rsUnidadeConsumidora.Fields("endereco").Value.ToString
                txtBairro.Text = rsUnidadeConsumidora.Fields("bairro").Value.ToString
                txtZLC.Text = rsUnidadeConsumidora.Fields("zlc").Value.ToString
                txtCidade.Text = rsUnidadeConsumidora.Fields("cidade").Value.ToString
                txtGrupo.Text = rsUnidadeConsumidora.Fields("grupo").Value.ToString
            End If
        End If
    End Sub

    ''' <summary>
    ''' Disposes on close so that later use of this instance would find it released.
    ''' </summary>
    Private Sub frmAtendimentoNovaLigacaoVistoria_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub frmAtendimentoNovaLigacaoVistoria_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only the order list is loaded here; unit data and inspections wait for a row to be
        ' selected.
        ListarOS()
    End Sub
    ''' <summary>
    ''' Lista as solicitações de ordem de serviço
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ListarOS()
        Dim sql As String = ""
        Dim rsOS As Recordset = New Recordset

        ' Both lists are emptied, since any inspections shown belonged to a previously selected
        ' order.
        lvOS.Items.Clear()
        lvVistoria.Items.Clear()
        ' The order of the SubItems added below fixes the column indexes read elsewhere: 0 id, 1
        ' id_sub, 2 to 5 the four dates, 6 consumer, 7 unit, 8 claimant, 9 name, 10 ti, 11
        ' requester.
        sql = "SELECT `id`, `id_sub`, `data`, `data_conclusao`, `data_reprovacao`, `data_cancelamento`, `id_consumidor`, `id_uc`, `id_reclamante`, `nome`, `ti`, `solicitante` "
        sql &= "FROM `os` "
        sql &= "WHERE `id_class_comercial` = '" & classPrincipal.SetStringMySql(class_comercial, True) & "' "
        ' Only orders without a conclusion or cancellation date are listed, so columns 3 and 5 of
        ' lvOS always show "-".
        sql &= "AND `data_conclusao` IS NULL "
        sql &= "AND `data_cancelamento` IS NULL "

        ' Caso seja reclamante
        If id_consumidor = 0 Then
            sql &= "AND `id_reclamante` = " & id_reclamante & " "
        Else ' Caso contrário
            sql &= "AND `id_consumidor` = " & id_consumidor & " "
        End If
        If classMySQL.Consultar(sql, rsOS, True, True) Then
            Do While Not rsOS.EOF
                lvOS.Items.Add(rsOS.Fields("id").Value.ToString)
                lvOS.Items(lvOS.Items.Count - 1).SubItems.Add(rsOS.Fields("id_sub").Value.ToString)
                ' Missing dates are shown as "-", the marker the selection handler compares
                ' against.
                If IsDBNull(rsOS.Fields("data").Value) Then
                    lvOS.Items(lvOS.Items.Count - 1).SubItems.Add("-")
                Else
                    lvOS.Items(lvOS.Items.Count - 1).SubItems.Add(Format(rsOS.Fields("data").Value, "dd/MM/yyyy"))
                End If
                If IsDBNull(rsOS.Fields("data_conclusao").Value) Then
                    lvOS.Items(lvOS.Items.Count - 1).SubItems.Add("-")
                Else
                    lvOS.Items(lvOS.Items.Count - 1).SubItems.Add(Format(rsOS.Fields("data_conclusao").Value, "dd/MM/yyyy"))
                End If
                If IsDBNull(rsOS.Fields("data_reprovacao").Value) Then
                    lvOS.Items(lvOS.Items.Count - 1).SubItems.Add("-")
                Else
                    lvOS.Items(lvOS.Items.Count - 1).SubItems.Add(Format(rsOS.Fields("data_reprovacao").Value, "dd/MM/yyyy"))
                End If
                If IsDBNull(rsOS.Fields("data_cancelamento").Value) Then
                    lvOS.Items(lvOS.Items.Count - 1).SubItems.Add("-")
                Else
                    lvOS.Items(lvOS.Items.Count - 1).SubItems.Add(Format(rsOS.Fields("data_cancelamento").Value, "dd/MM/yyyy"))
                End If
                ' Val turns a null or empty id into 0, which is why "0" in column 6 marks an order
                ' without a consumer.
                lvOS.Items(lvOS.Items.Count - 1).SubItems.Add(Val(rsOS.Fields("id_consumidor").Value.ToString))
                lvOS.Items(lvOS.Items.Count - 1).SubItems.Add(Val(rsOS.Fields("id_uc").Value.ToString))
                lvOS.Items(lvOS.Items.Count - 1).SubItems.Add(Val(rsOS.Fields("id_reclamante").Value.ToString))
                lvOS.Items(lvOS.Items.Count - 1).SubItems.Add(rsOS.Fields("nome").Value.ToString)
                lvOS.Items(lvOS.Items.Count - 1).SubItems.Add(rsOS.Fields("ti").Value.ToString)
                lvOS.Items(lvOS.Items.Count - 1).SubItems.Add(rsOS.Fields("solicitante").Value.ToString)
                rsOS.MoveNext()
            Loop

            ' The recordset is closed only when the query succeeded.
            rsOS.Close()
        End If
    End Sub

    ''' <summary>
    ''' Lista as vistorias
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ListarVistorias()
        ' With no selection or several selected rows the list is left as it is; callers clear it
        ' themselves when needed.
        If lvOS.SelectedItems.Count = 1 Then
            Dim sql As String = ""
            Dim rsVistoria As Recordset = New Recordset

            ' Limpa a listview de vistorias
            lvVistoria.Items.Clear()

            ' Sql para buscar as vistorias
            sql = "SELECT `id`, `id_sub`, `data`, `data_conclusao`, `data_reprovacao`, `data_cancelamento`, `id_consumidor`, `id_uc`, `id_reclamante` " & _
                  "FROM `os` " & _
                  "WHERE `id` = " & lvOS.SelectedItems(0).SubItems(0).Text & " " & _
                  "AND `id_sub_parent` = " & lvOS.SelectedItems(0).SubItems(1).Text & " " & _
                  "AND `id_class_comercial` = '30.01.01' "

            ' Caso seja reclamante
            If id_consumidor = 0 Then
                sql &= "AND `id_reclamante` = " & id_reclamante & " "
            Else ' Caso contrário
                sql &= "AND `id_consumidor` = " & id_consumidor & " "
            End If

            ' Caso não ocorra erro na consulta
            If classMySQL.Consultar(sql, rsVistoria, True, True) Then
                Do While Not rsVistoria.EOF
                    ' Columns 0 to 8 follow the order list; columns 3, 4 and 5 (conclusion,
                    ' reproval and cancellation) decide whether a new inspection may be opened.
                    lvVistoria.Items.Add(rsVistoria.Fields("id").Value.ToString)
                    lvVistoria.Items(lvVistoria.Items.Count - 1).SubItems.Add(rsVistoria.Fields("id_sub").Value.ToString)
                    If IsDBNull(rsVistoria.Fields("data").Value) Then
                        lvVistoria.Items(lvVistoria.Items.Count - 1).SubItems.Add("-")
                    Else
                        lvVistoria.Items(lvVistoria.Items.Count - 1).SubItems.Add(Format(rsVistoria.Fields("data").Value, "dd/MM/yyyy"))
                    End If
                    If IsDBNull(rsVistoria.Fields("data_conclusao").Value) Then
                        lvVistoria.Items(lvVistoria.Items.Count - 1).SubItems.Add("-")
                    Else
                        lvVistoria.Items(lvVistoria.Items.Count - 1).SubItems.Add(Format(rsVistoria.Fields("data_conclusao").Value, "dd/MM/yyyy"))
                    End If
                    If IsDBNull(rsVistoria.Fields("data_reprovacao").Value) Then
                        lvVistoria.Items(lvVistoria.Items.Count - 1).SubItems.Add("-")
                    Else
                        lvVistoria.Items(lvVistoria.Items.Count - 1).SubItems.Add(Format(rsVistoria.Fields("data_reprovacao").Value, "dd/MM/yyyy"))
                    End If
                    If IsDBNull(rsVistoria.Fields("data_cancelamento").Value) Then
                        lvVistoria.Items(lvVistoria.Items.Count - 1).SubItems.Add("-")
                    Else
                        lvVistoria.Items(lvVistoria.Items.Count - 1).SubItems.Add(Format(rsVistoria.Fields("data_cancelamento").Value, "dd/MM/yyyy"))
                    End If
                    lvVistoria.Items(lvVistoria.Items.Count - 1).SubItems.Add(Val(rsVistoria.Fields("id_consumidor").Value.ToString))
                    lvVistoria.Items(lvVistoria.Items.Count - 1).SubItems.Add(Val(rsVistoria.Fields("id_uc").Value.ToString))
                    lvVistoria.Items(lvVistoria.Items.Count - 1).SubItems.Add(Val(rsVistoria.Fields("id_reclamante").Value.ToString))
                    rsVistoria.MoveNext()
                Loop

                ' Fecha o recordset de vistorias
                rsVistoria.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Tratamento da seleção da solicitação de ordem de serviço - ligação nova
    ''' </summary>
    ''' <param name="sender">Objeto</param>
    ''' <param name="e">Evento</param>
    ''' <remarks></remarks>
    Private Sub lvOS_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvOS.SelectedIndexChanged
        ' Any selection other than exactly one row clears the unit and the inspections and
        ' disables the button.
        If lvOS.SelectedItems.Count = 1 Then
            ' Exibe os dados da unidade consumidora
            CarregarDadosUnidadeConsumidora()

            ' Carrega as vistorias
            ListarVistorias()

            ' Se o último item da listview de vistorias já estiver concluído, verifica se uma nova vistoria pode ser aberta
            If lvVistoria.Items.Count > 0 AndAlso lvVistoria.Items(lvVistoria.Items.Count - 1).SubItems(3).Text <> "-" Then
                ' Se o último item da listview de vistorias não tiver data de reprovação e data de cancelamento
                If lvVistoria.Items(lvVistoria.Items.Count - 1).SubItems(4).Text = "-" And lvVistoria.Items(lvVistoria.Items.Count - 1).SubItems(5).Text = "-" Then
                    ' Desabilita o botão
                    btNovaVistoria.Enabled = False
                    ' Caso contrário, se tiver data de reprovação
                ElseIf lvVistoria.Items(lvVistoria.Items.Count - 1).SubItems(4).Text <> "-" Then
                    ' Habilita o botão
                    btNovaVistoria.Enabled = True
                    ' Caso contrário, se tiver data de cancelamento
                ElseIf lvVistoria.Items(lvVistoria.Items.Count - 1).SubItems(5).Text <> "-" Then
                    ' Habilita o botão
                    btNovaVistoria.Enabled = True
                Else
                    ' Desabilita o botão
                    btNovaVistoria.Enabled = False
                End If
            Else ' Caso contrário
                ' Desabilita o botão
                btNovaVistoria.Enabled = False
            End If
        Else
            ' Desabilita o botão
            btNovaVistoria.Enabled = False

            ' Limpa os dados da UC
            LimparForm(GroupBox3)

            ' Limpa as vistorias
            lvVistoria.Items.Clear()
        End If
    End Sub

End Class
