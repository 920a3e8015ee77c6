' Implements a Windows form that releases a service order, identified by protocol and
' sub-protocol, from its project stage. On load it makes sure the
' `atendimento.Projeto.LiberarProjeto` setting exists and reads it to decide whether Save is
' enabled. It then runs a two-branch UNION query to fill the screen from the order and its
' `orcamento_projeto` row, and lists that project's history. `LocalizarProjeto` caches the unit,
' consumer and reclamante ids in form fields that `Salvar` later reuses. `Salvar` sets the order
' back to 'Incluída', removes its commercial closing event and can open a 30.01.01 vistoria
' sub-protocol with commercial events and printouts; closing the form calls `Pesquisar` on the
' form that opened it.
Imports Apoio.UI
Imports Relatorio.UI
Imports Modulos
Imports Modulos.classPrincipal
Imports Modulos.classMySQL

Public Class frmOrdemServicoProjetoLiberar
    ''' <summary>
    ''' Protocol and sub-protocol of the order being released; both are concatenated as bare numbers
    ''' into the SQL in LocalizarProjeto.
    ''' </summary>
    Dim os_id As Long
    Dim os_id_sub As Integer
    ''' <summary>
    ''' Project situation passed in by the caller; when the release setting is on, only "EX" or "PF"
    ''' allow saving.
    ''' </summary>
    Dim projeto_situacao As String = "PE"
    ''' <summary>
    ''' Order status from the caller; shown in txtOsSituacao only when the release setting is on,
    ''' and it must be "Em Projeto" for Save to be enabled.
    ''' </summary>
    Dim os_status As String = "Em Projeto"
    Dim form_origem As Form
    ''' <summary>
    ''' Unit, consumer and reclamante ids and the new-connection flag are filled from the first
    ''' query row in LocalizarProjeto; they stay 0 when no row is found, and Salvar reads them to
    ''' build the vistoria.
    ''' </summary>
    Dim os_id_uc As Long
    Dim os_id_consumidor As Long
    Dim os_id_reclamante As Long
    Dim os_uc_nova_ligacao As Integer
    ''' <summary>
    ''' Cached value of the release setting, read once in Load.
    ''' </summary>
    Dim iblnLiberarProjeto As Boolean

    ''' <summary>
    ''' Only stores the arguments; nothing is queried until Load runs.
    ''' </summary>
    Public Sub New( _
                ByVal pId As Long, ByVal pIdSub As Integer, ByVal pProjetoSituacao As String, ByVal pOsStatus As String _
                , ByVal pForm_Origem As Form _
            )
        InitializeComponent()
        os_id = pId
        os_id_sub = pIdSub
        projeto_situacao = pProjetoSituacao
        os_status = pOsStatus
        form_origem = pForm_Origem
    End Sub

    ''' <summary>
    ''' CallByName binds late, so the origin form needs a public parameterless Pesquisar or the call
    ''' fails at run time; the form also expects to have been shown with an owner, because Owner is
    ''' used without a check.
    ''' </summary>
    Private Sub frmOrdemServicoProjetoLiberar_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        'Pesquisar
        If Not form_origem Is Nothing Then
            CallByName(form_origem, "Pesquisar", CallType.Method)
        End If
        Me.Owner.BringToFront()
        Me.Dispose()
    End Sub

    Private Sub frmOrdemServicoProjetoLiberar_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Suppressing the key press keeps Escape from also reaching the focused control before
            ' the form closes.
            e.SuppressKeyPress = True
            Me.Close()
        End If
    End Sub

    Private Sub frmOrdemServicoProjetoLiberar_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Dim oblnCriar As Boolean
        ' When this check returns True, SetConfig writes the setting as a Boolean defaulting to
        ' False, so GetConfig below reads an existing entry.
        oblnCriar = VerificaRegistroTabela("nome", "configuracoes", "nome = 'atendimento.Projeto.LiberarProjeto'")
        If oblnCriar Then
            SetConfig("atendimento.Projeto.LiberarProjeto", "Boolean", False, True, "Indica se O.S. que foi enviada para projeto, tem que estar com o projeto finalizado ou não", 0, "", "")
        End If
        iblnLiberarProjeto = GetConfig("atendimento.Projeto.LiberarProjeto", False, "", "")

        ' With the setting on, Save needs both a finished project state and the "Em Projeto"
        ' status; for example "PE" with "Em Projeto" leaves it disabled. With the setting off,
        ' Save is always enabled.
        If iblnLiberarProjeto Then
            txtOsSituacao.Text = os_status
            btSalvar.Enabled = ((projeto_situacao = "EX") Or (projeto_situacao = "PF")) And os_status = "Em Projeto"
        Else
            'liberar encerramento
            btSalvar.Enabled = True
        End If
        ' The lookup runs after the button state is set and does not change it.
        LocalizarProjeto()
    End Sub

    Private Sub btCancelar_Click(sender As Object, e As EventArgs) Handles btCancelar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Builds one query from shared fragments. Both halves select the same columns and share the
    ''' project join and filter. They differ only in where zlc comes from: `uc` when uc_nova_ligacao
    ''' is 0, or `uc_nova_ligacao` when it is 1. Only the first returned row is read.
    ''' </summary>
    Private Sub LocalizarProjeto()
        Dim fAguarde As New frmAguarde
        fAguarde.Show(Me)

        Dim rsAux As New ADODB.Recordset
        Dim sSQL As String = ""
        Dim sSQL_Fields As String = ""
        Dim sSQL_Fields_Uc As String = ""
        Dim sSQL_Fields_UcNova As String = ""
        Dim sSQL_Fields2 As String = ""
        Dim sSQL_Join As String = ""
        Dim sSQL_Join2 As String = ""
        Dim sSQL_Join_Where As String = ""

        Dim sSQL_Where As String = ""
        Dim sSQL_Where2 As String = ""
        Dim sSQL_Order As String = ""
        Dim sSQL_Order2 As String = ""

        sSQL_Fields = "SELECT " & vbNewLine
        sSQL_Fields += " `os`.`sequencia_os`, " & vbNewLine
        sSQL_Fields += " `os`.`id`, " & vbNewLine
        sSQL_Fields += " `os`.`id_sub`, " & vbNewLine
        sSQL_Fields += " `os`.`data`, " & vbNewLine
        sSQL_Fields += " `os`.`id_consumidor`, " & vbNewLine
        sSQL_Fields += " `os`.`id_reclamante`, " & vbNewLine
        sSQL_Fields += " `os`.`id_uc`, " & vbNewLine

        ' zlc is shown as first 3 characters, the 2 at positions 4–5, then the last 6; an
        ' 11-character value 12345123456 becomes 123.45.123456.
        sSQL_Fields_Uc += " CONCAT(LEFT(`uc`.`zlc`, 3), '.', MID(`uc`.`zlc`, 4, 2), '.', RIGHT(`uc`.`zlc`, 6)) `zlc`, " & vbNewLine

        sSQL_Fields_UcNova += " CONCAT(LEFT(`uc_nova_ligacao`.`zlc`, 3), '.', MID(`uc_nova_ligacao`.`zlc`, 4, 2), '.', RIGHT(`uc_nova_ligacao`.`zlc`, 6)) AS `zlc`, " & vbNewLine

        sSQL_Fields2 += " `os`.`nome`, " & vbNewLine
        sSQL_Fields2 += " `os`.`id_class_comercial`, " & vbNewLine
        sSQL_Fields2 += " `os`.`descr_class_comercial`, " & vbNewLine
        sSQL_Fields2 += " `os`.`ti`, " & vbNewLine
        sSQL_Fields2 += " `os`.`uc_nova_ligacao`, " & vbNewLine
        sSQL_Fields2 += " `orcamento_projeto`.`id` `id_projeto`, " & vbNewLine
        sSQL_Fields2 += " `orcamento_projeto`.`beneficiado`, " & vbNewLine
        sSQL_Fields2 += " `orcamento_projeto`.`data_inicio`, " & vbNewLine
        sSQL_Fields2 += " `orcamento_projeto`.`data_limite`, " & vbNewLine
        sSQL_Fields2 += " `orcamento_projeto`.`data_conclusao`, " & vbNewLine
        sSQL_Fields2 += " `orcamento_projeto`.`data_cancelamento`, " & vbNewLine
        sSQL_Fields2 += " `orcamento_projeto`.`descricao`, " & vbNewLine
        sSQL_Fields2 += " `orcamento_projeto`.`descricao_cancelamento`, " & vbNewLine
        sSQL_Fields2 += " `orcamento_projeto`.`id_motivo`, " & vbNewLine
        sSQL_Fields2 += " `orcamento_projeto`.`descricao_motivo`, " & vbNewLine
        sSQL_Fields2 += " `orcamento_projeto`.`id_obra`, " & vbNewLine
        sSQL_Fields2 += " `orcamento_projeto`.`descricao_obra`, " & vbNewLine
        sSQL_Fields2 += " `orcamento_projeto`.`id_sistema`, " & vbNewLine
        sSQL_Fields2 += " `orcamento_projeto`.`descricao_sistema`, " & vbNewLine
        sSQL_Fields2 += " `orcamento_projeto`.`id_modulo`, " & vbNewLine
        sSQL_Fields2 += " `orcamento_projeto`.`descricao_modulo`, " & vbNewLine
        sSQL_Fields2 += " `orcamento_projeto`.`id_rede`, " & vbNewLine
        sSQL_Fields2 += " `orcamento_projeto`.`descricao_rede`, " & vbNewLine
        sSQL_Fields2 += " `orcamento_projeto`.`status` " & vbNewLine

        sSQL_Fields2 += " FROM " & classPrincipal.mySqlDataBase & ".`os` " & vbNewLine

        sSQL_Join += " LEFT OUTER JOIN " & classPrincipal.mySqlDataBase & ".`uc` ON (`os`.`id_uc` = `uc`.`id` AND `os`.`uc_nova_ligacao` = 0) " & vbNewLine

        sSQL_Join2 += " LEFT OUTER JOIN " & classPrincipal.mySqlDataBase & ".`uc_nova_ligacao` ON (`os`.`id_uc` = `uc_nova_ligacao`.`id` AND `os`.`uc_nova_ligacao` = 1)" & vbNewLine

        sSQL_Join_Where += " LEFT OUTER JOIN `nss`.`usuarios` ON (`usuarios`.`id` = `os`.`id_usuario`) " & vbNewLine
        ' The comma join plus the WHERE match on protocolo/protocolo_sub make orcamento_projeto an
        ' inner join. An order with no project row returns nothing, and the text boxes keep their
        ' previous contents.
        sSQL_Join_Where += " , " & classPrincipal.strBD_Almox & ".`orcamento_projeto` " & vbNewLine
        sSQL_Join_Where += " WHERE `os`.`id` = `orcamento_projeto`.`protocolo` " & vbNewLine
        sSQL_Join_Where += "   AND `os`.`id_sub` = `orcamento_projeto`.`protocolo_sub` " & vbNewLine

        ' os_id and os_id_sub are numeric fields, so only digits reach the SQL text here.
        sSQL_Join_Where += "   AND `os`.`id` = " & os_id & " " & vbNewLine
        sSQL_Join_Where += "   AND `os`.`id_sub` = " & os_id_sub & " " & vbNewLine

        ' These filters match the join conditions, so each order falls into exactly one half of
        ' the UNION.
        sSQL_Where += "   AND `os`.`uc_nova_ligacao` = 0 " & vbNewLine
        sSQL_Where2 += "   AND `os`.`uc_nova_ligacao` = 1 " & vbNewLine

        ' The order fragments are empty, so neither half is sorted and the row read below is
        ' whichever comes first.
        sSQL = sSQL_Fields & sSQL_Fields_Uc & sSQL_Fields2 & sSQL_Join & sSQL_Join_Where & sSQL_Where & sSQL_Order

        sSQL += " UNION ALL "
        sSQL = sSQL & sSQL_Fields & sSQL_Fields_UcNova & sSQL_Fields2 & sSQL_Join2 & sSQL_Join_Where & sSQL_Where2 & sSQL_Order2

        ' The state and row-count checks guard against a recordset that did not open or is empty;
        ' nothing is filled in either case.
        If Consultar(sSQL, rsAux, True, True) Then
            With rsAux
                If .State = ADODB.ObjectStateEnum.adStateOpen Then
                    If .RecordCount > 0 Then
                        txtProtocolo.Text = IIf(IsDBNull(.Fields("id").Value) = True, 0, .Fields("id").Value)
                        txtSubProtocolo.Text = IIf(IsDBNull(.Fields("id_sub").Value) = True, 0, .Fields("id_sub").Value)
                        txtSequenciaOS.Text = IIf(IsDBNull(.Fields("sequencia_os").Value) = True, 0, .Fields("sequencia_os").Value)
                        ' A null order date is shown as 01/01/1900 here, while the project dates
                        ' below are blanked instead.
                        txtDataOs.Text = Format(IIf(IsDBNull(.Fields("data").Value) = True, "01/01/1900", .Fields("data").Value), "dd/MM/yyyy")
                        txtIdClassComercial.Text = IIf(IsDBNull(.Fields("id_class_comercial").Value) = True, "", .Fields("id_class_comercial").Value)
                        txtDescrClassComercial.Text = IIf(IsDBNull(.Fields("descr_class_comercial").Value) = True, "", .Fields("descr_class_comercial").Value)
                        txtRegiao.Text = IIf(IsDBNull(.Fields("ti").Value) = True, "U", .Fields("ti").Value)
                        ' This box is filled from id_consumidor, not id_reclamante.
                        txtCodigoReclamante.Text = IIf(IsDBNull(.Fields("id_consumidor").Value) = True, 0, .Fields("id_consumidor").Value)
                        txtNomeReclamante.Text = IIf(IsDBNull(.Fields("nome").Value) = True, "", .Fields("nome").Value)
                        txtZLC.Text = IIf(IsDBNull(.Fields("zlc").Value) = True, "", .Fields("zlc").Value)


                        txtCodigoProjeto.Text = IIf(IsDBNull(.Fields("id_projeto").Value) = True, 0, .Fields("id_projeto").Value)
                        txtBeneficiado.Text = IIf(IsDBNull(.Fields("beneficiado").Value) = True, "", .Fields("beneficiado").Value)
                        txtDescricaoProjeto.Text = IIf(IsDBNull(.Fields("descricao").Value) = True, "", .Fields("descricao").Value)

                        txtIdMotivo.Text = IIf(IsDBNull(.Fields("id_motivo").Value) = True, 0, .Fields("id_motivo").Value)
                        txtIdObra.Text = IIf(IsDBNull(.Fields("id_obra").Value) = True, 0, .Fields("id_obra").Value)
                        txtIdSistema.Text = IIf(IsDBNull(.Fields("id_sistema").Value) = True, 0, .Fields("id_sistema").Value)
                        txtIdModulo.Text = IIf(IsDBNull(.Fields("id_modulo").Value) = True, 0, .Fields("id_modulo").Value)
                        txtIdRede.Text = IIf(IsDBNull(.Fields("id_rede").Value) = True, 0, .Fields("id_rede").Value)

                        txtDescricaoMotivo.Text = IIf(IsDBNull(.Fields("descricao_motivo").Value) = True, "", .Fields("descricao_motivo").Value)
                        txtDescricaoObra.Text = IIf(IsDBNull(.Fields("descricao_obra").Value) = True, "", .Fields("descricao_obra").Value)
                        txtDescricaoSistema.Text = IIf(IsDBNull(.Fields("descricao_sistema").Value) = True, "", .Fields("descricao_sistema").Value)
                        txtDescricaoModulo.Text = IIf(IsDBNull(.Fields("descricao_modulo").Value) = True, "", .Fields("descricao_modulo").Value)
                        txtDescricaoRede.Text = IIf(IsDBNull(.Fields("descricao_rede").Value) = True, "", .Fields("descricao_rede").Value)

                        ' Null dates become the sentinel string, which the next line turns into an
                        ' empty box; real dates show in the default text conversion of the field
                        ' value.
                        txtInicio.Text = IIf(IsDBNull(.Fields("data_inicio").Value) = True, "01/01/1900", .Fields("data_inicio").Value)
                        If txtInicio.Text = "01/01/1900" Then txtInicio.Text = ""

                        txtLimite.Text = IIf(IsDBNull(.Fields("data_limite").Value) = True, "01/01/1900", .Fields("data_limite").Value)
                        If txtLimite.Text = "01/01/1900" Then txtLimite.Text = ""

                        txtCancelamento.Text = IIf(IsDBNull(.Fields("data_cancelamento").Value) = True, "01/01/1900", .Fields("data_cancelamento").Value)
                        If txtCancelamento.Text = "01/01/1900" Then txtCancelamento.Text = ""

                        txtConclusao.Text = IIf(IsDBNull(.Fields("data_conclusao").Value) = True, "01/01/1900", .Fields("data_conclusao").Value)
                        If txtConclusao.Text = "01/01/1900" Then txtConclusao.Text = ""

                        ' Cached for Salvar; nulls become 0, which Salvar treats as "no consumer"
                        ' and falls back to the reclamante.
                        os_id_uc = IIf(IsDBNull(.Fields("id_uc").Value) = True, 0, .Fields("id_uc").Value)
                        os_id_consumidor = IIf(IsDBNull(.Fields("id_consumidor").Value) = True, 0, .Fields("id_consumidor").Value)
                        os_id_reclamante = IIf(IsDBNull(.Fields("id_reclamante").Value) = True, 0, .Fields("id_reclamante").Value)
                        os_uc_nova_ligacao = IIf(IsDBNull(.Fields("uc_nova_ligacao").Value) = True, 0, .Fields("uc_nova_ligacao").Value)

                        ' The project id comes back out of the text box; a null id was written as
                        ' 0, so the history query then looks for project 0.
                        MontaHistoricoProjeto(CLng(txtCodigoProjeto.Text))
                    End If

                    .Close()
                End If
            End With
        End If

        rsAux = Nothing
        ' The wait form shown at the start is closed only here, after the recordset is released.
        fAguarde.Close()
    End Sub

    ''' <summary>
    ''' Appends one ListView row per orcamento_proj_obs entry of the project: user, date/time, then
    ''' observation. The list is not cleared first; it is called only once per load from
    ''' LocalizarProjeto.
    ''' </summary>
    Private Sub MontaHistoricoProjeto(alngCodigoProjeto As Long)
        ' Sentinel date meaning "no date"; it is compared below in dd/MM/yyyy form to print an
        ' empty column.
        Dim dDataHora As Date = DateValue("01/01/1900 00:00:00")
        Dim rsAux As New ADODB.Recordset
        Dim sSQL As String = ""
        Dim sHistorico As String = ""
        Dim sUsuario As String = ""

        sSQL = "SELECT * "
        sSQL += "  FROM " & classPrincipal.strBD_Almox & ".`orcamento_proj_obs` "
        sSQL += " WHERE `id_projeto` = " & alngCodigoProjeto & " "

        If Consultar(sSQL, rsAux, True, True) Then
            With rsAux
                If .State = ADODB.ObjectStateEnum.adStateOpen Then
                    If .RecordCount > 0 Then
                        Do While Not .EOF
                            ' A null date takes the sentinel value, so that row gets an empty date
                            ' column.
                            dDataHora = IIf(IsDBNull(.Fields("data").Value) = True, "01/01/1900 00:00:00", .Fields("data").Value)
                            sHistorico = IIf(IsDBNull(.Fields("observacao").Value) = True, "", .Fields("observacao").Value)
                            sUsuario = IIf(IsDBNull(.Fields("descricao_usuario").Value) = True, "", .Fields("descricao_usuario").Value)

                            With lvHistorico
                                ' Adding the user creates the row's first column; the next
                                ' SubItems.Add calls target the last item, so their order sets the
                                ' column order.
                                .Items.Add(sUsuario)
                                ' Data/hora
                                If Format(dDataHora, "dd/MM/yyyy") = "01/01/1900" Then
                                    .Items(.Items.Count - 1).SubItems.Add("")
                                Else
                                    ' Real timestamps are shown as day/month/year and 24-hour time
                                    ' without seconds.
                                    .Items(.Items.Count - 1).SubItems.Add(Format(dDataHora, "dd/MM/yyyy HH:mm"))
                                End If
                                ' Historico
                                .Items(.Items.Count - 1).SubItems.Add(sHistorico)
                            End With

                            ' Without MoveNext the loop would never reach EOF.
                            .MoveNext()
                        Loop
                    End If

                    .Close()
                End If
            End With
        End If

        rsAux = Nothing
    End Sub

    Private Sub btSalvar_Click(sender As Object, e As EventArgs) Handles btSalvar.Click
        Salvar()
    End Sub

    Private Sub Salvar()
        Dim oblnImprimirVistoria As Boolean = False
        Dim osSQL As String = ""
        ' The matricula is looked up by consumer id, or by reclamante id in reclamante when the
        ' consumer id is 0. It only feeds the printed label.
        Dim dblMatricula As Double = GetValorCampoTabela("matricula", IIf(os_id_consumidor > 0, "consumidor", "reclamante"), "id=" & IIf(os_id_consumidor > 0, os_id_consumidor, os_id_reclamante), 0, True)
        Dim integerSubProtocolo As Integer = 0
        Dim hSubProtocolo As Integer
        Dim oForm As Apoio.UI.frmAguarde = Nothing

        ' Asked before any write so the answer decides the whole flow; the default button is No.
        oblnImprimirVistoria = MessageBox.Show("Deseja gerar uma vistoria?" & vbNewLine & "Protocolo: " & txtProtocolo.Text & vbNewLine & "Serviço: " & txtIdClassComercial.Text & " - " & txtDescrClassComercial.Text, strTituloMensagem, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes

        Try
            ' Puts the order back to 'Incluída' and clears status_sub, using the protocol numbers
            ' shown in the text boxes.
            osSQL = "UPDATE `os` SET `status` = 'Incluída', `status_sub` = NULL WHERE `id` = " & txtProtocolo.Text & " AND `id_sub` = " & txtSubProtocolo.Text & " "
            Executar(osSQL, True, True, 0)

            ' Excluir o encerramento comercial, note que o sub protocolo foi cancelado
            osSQL = "DELETE FROM `atendimento_comercial` WHERE `protocolo` = " & txtProtocolo.Text & " AND `codigo_classificacao_comercial` = '' AND `evento` = 'F' "
            ' Removes every closing ('F') commercial event with an empty classification for the
            ' whole protocol, not only this sub-protocol.
            Executar(osSQL, True, True, 0)
            ' Excluir o encerramento comercial, note que o sub protocolo foi cancelado

            If oblnImprimirVistoria Then
                ' Inclusão do 30.01.01 - Vistoria
                InserirRegistro(txtProtocolo.Text, "30.01.01", "I", 0, 0, "", 0, "", 0, "", "")
                ' Inclusão do 30.01.01 - Vistoria

                ' Localizar o ultimo sub protocolo
                hSubProtocolo = AbrirOS(txtProtocolo.Text, IIf(os_id_consumidor > 0, os_id_consumidor, os_id_reclamante), "30.01.01", txtNomeReclamante.Text, "VISTORIA PARA " & txtDescrClassComercial.Text.ToUpper(), os_id_uc, "", 0, "", 0, "", 0, 0)
                ' Localizar o ultimo sub protocolo

                ' Alterar o sub protocolo para permitir imprimir corretamente
                osSQL = "UPDATE `os` SET "
                ' Copies the current order's unit, customer and region onto the new sub-protocol
                ' and links it back through id_sub_parent.
                osSQL += "id_sub_parent=" & txtSubProtocolo.Text & ", "
                osSQL += "uc_nova_ligacao=" & os_uc_nova_ligacao & ", "
                osSQL += "id_consumidor=" & os_id_consumidor & ", "
                osSQL += "id_uc=" & os_id_uc & ", "
                osSQL += "id_reclamante=" & os_id_reclamante & ", "
                ' Backslashes are doubled, then single quotes, for MySQL string literals; a'b\c is
                ' written as 'a''b\\c'.
                osSQL += "ti='" & Replace(Replace(txtRegiao.Text, "\", "\\"), "'", "''") & "', "
                osSQL += "nome='" & Replace(Replace(txtNomeReclamante.Text, "\", "\\"), "'", "''") & "', "
                osSQL += "solicitante='SOLICITADO PELA LIBERAÇÃO DO PROJETO', "
                ' The deadline comes from Prazo_Atendimento for service 30.01.01 in the order's
                ' region.
                osSQL += "prazo=" & Prazo_Atendimento("30.01.01", txtRegiao.Text) & " "
                osSQL += "WHERE id = " & txtProtocolo.Text & " "
                osSQL += "AND id_sub = " & hSubProtocolo & " "
                Executar(osSQL, True, True, 0)
                ' Alterar o sub protocolo para permitir imprimir corretamente

                ' Fechamento do atendimento comercial
                InserirRegistro(txtProtocolo.Text, "30.01.01", "F", 0, 0, "", 0, "", 0, "", "")
                ' Fechamento do atendimento comercial

                osSQL = "UPDATE `atendimento_comercial` SET `tipo_atendimento` = 2 WHERE `protocolo` = " & txtProtocolo.Text & " "
                Executar(osSQL, True, True, 0)

                ' Abertura do atendimento comercial
                integerSubProtocolo = GetValorCampoTabela("MAX(`sub_protocolo`) + 1", "`atendimento_comercial`", "`protocolo` = " & txtProtocolo.Text, 1, True)
                ' Uses MySQL's INSERT … SET form; data_hora comes from GetDataHoraMySQL formatted
                ' as yyyy-MM-dd HH:mm:ss.
                osSQL = "INSERT INTO `atendimento_comercial` SET "
                osSQL += "`protocolo` = " & txtProtocolo.Text & ", "
                osSQL += "`sub_protocolo` = " & integerSubProtocolo & ", "
                osSQL += "`codigo_classificacao_comercial` = '30.01.01', "
                osSQL += "`data_hora` = '" & Format(GetDataHoraMySQL, "yyyy-MM-dd HH:mm:ss") & "', "
                osSQL += "`evento` = 'F', "
                osSQL += "`tipo_atendimento` = 2 "
                Executar(osSQL, True, True, 0)
                ' Abertura do atendimento comercial

                ' Imprimir
                If vbYes = MsgBox("Nova vistoria solicitada com sucesso!" & vbNewLine & vbNewLine & "Deseja imprimir?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, strTituloMensagem) Then
                    ' The matrícula is added to the label only when positive; the table name tells
                    ' the report which unit table id_uc refers to.
                    ImprimeOS(txtProtocolo.Text, os_id_uc, "VISTORIA PARA NOVA LIGAÇÃO", "30.01.01 Vistoria" & IIf(dblMatricula > 0, " - Matrícula: " & dblMatricula, ""), Me, True, hSubProtocolo, IIf(os_uc_nova_ligacao > 0, "uc_nova_ligacao", "uc"))
                    ImprimeReprovacaoVistoriaNovaLigacao(txtProtocolo.Text, os_id_uc, "Formulário de Vistoria de Unidade Consumidora", "30.01.01 Vistoria", Me, True, hSubProtocolo, IIf(os_uc_nova_ligacao > 0, "uc_nova_ligacao", "uc"))
                End If
                ' Imprimir

                If GetConfig("atendimento.ImprimeProtocolo", Nothing, "", "") = "S" Then
                    oForm = New Apoio.UI.frmAguarde
                    oForm.Show(Me)
                    ' Both branches of the new-connection test make the same call; the only choice
                    ' that matters is consumer versus reclamante as the source of name and
                    ' CPF/CNPJ.
                    If os_uc_nova_ligacao > 0 Then
                        ' Codigo de Consumidor
                        If os_id_consumidor > 0 Then
                            Relatorio.UI.modImpressao.AtendimentoProtocolo(Me, txtProtocolo.Text, hSubProtocolo, "30.01.01", "VISTORIA PARA " & txtDescrClassComercial.Text.ToUpper(), True,
                                                                            GetValorCampoTabela("nome", "consumidor", "id = " & os_id_consumidor, "", True),
                                                                            GetValorCampoTabela("cpf_cnpj", "consumidor", "id = " & os_id_consumidor, "", True), "")
                        Else
                            Relatorio.UI.modImpressao.AtendimentoProtocolo(Me, txtProtocolo.Text, hSubProtocolo, "30.01.01", "VISTORIA PARA " & txtDescrClassComercial.Text.ToUpper(), True,
                                                                            GetValorCampoTabela("nome", "reclamante", "id = " & os_id_reclamante, "", True),
                                                                            GetValorCampoTabela("cpf_cnpj", "reclamante", "id = " & os_id_reclamante, "", True), "")
                        End If
                        ' Codigo de Consumidor
                    Else
                        ' Codigo de Consumidor
                        If os_id_consumidor > 0 Then
                            Relatorio.UI.modImpressao.AtendimentoProtocolo(Me, txtProtocolo.Text, hSubProtocolo, "30.01.01", "VISTORIA PARA " & txtDescrClassComercial.Text.ToUpper(), True,
                                                                           GetValorCampoTabela("nome", "consumidor", "id = " & os_id_consumidor, "", True),
                                                                           GetValorCampoTabela("cpf_cnpj", "consumidor", "id = " & os_id_consumidor, "", True), "")
                        Else
                            Relatorio.UI.modImpressao.AtendimentoProtocolo(Me, txtProtocolo.Text, hSubProtocolo, "30.01.01", "VISTORIA PARA " & txtDescrClassComercial.Text.ToUpper(), True,
                                                                            GetValorCampoTabela("nome", "reclamante", "id = " & os_id_reclamante, "", True),
                                                                            GetValorCampoTabela("cpf_cnpj", "reclamante", "id = " & os_id_reclamante, "", True), "")
                        End If
                        ' Codigo de Consumidor
                    End If
                    oForm.Close()
                End If
            End If

            ' Reached only if no step threw. Save is disabled so the release cannot run twice, and
            ' Cancel becomes Fechar.
            MessageBox.Show("Protocolo liberado do projeto com sucesso!", strTituloMensagem, MessageBoxButtons.OK, MessageBoxIcon.Information)
            btSalvar.Enabled = False
            btCancelar.Text = "&Fechar"

        Catch ex As Exception
            ' Closes the receipt wait form if it was opened. No rollback is issued here, so
            ' statements already executed stay applied as far as this method is concerned.
            If oForm IsNot Nothing Then oForm.Close()
            MessageBox.Show("Erro: " & ex.Message, strTituloMensagem, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
End Class
