' A Windows Forms screen that records a meter calibration report in afericao_medidor_laudo for one
' service order, identified by protocol and sub-protocol. On load it fills the
' responsible-collaborator combo, reads the order's header from the os table and then loads the
' motive list filtered by the order's commercial code. Saving builds a single INSERT or UPDATE by
' concatenating text. When a return date is set, saving also writes a comunicacao row. When the
' meter is marked as substituted, saving may open a new "30.10" order, schedule it and log
' history. The lookup dialogs receive the names "Localizar", "LocalizarFornecedor" and
' "LocalizarMedidor" as strings, so renaming those public methods breaks the callback without any
' compile error.
Imports Cadastro.UI.modPesquisaSimples
Imports Cadastro.UI.classCadastro
Imports ADODB
Imports Modulos
Imports Modulos.classPrincipal

Public Class frmAfericaoMedidor
    ''' <summary>
    ''' Set only by the constructor and read by btImprimir. Salvar later overwrites SubProtocolo
    ''' with the sub-protocol that AbrirOS returns, while the text boxes keep the original values.
    ''' </summary>
    Private Protocolo As Long
    Private SubProtocolo As Integer

    Dim banco_almox As String
    ''' <summary>
    ''' Filled from the os row by the private Localizar overload and reused by SalvarComunicacao,
    ''' AbrirOS and the history calls. If the order lookup fails or throws before reaching them,
    ''' they stay 0 or empty.
    ''' </summary>
    Dim pIdUc As Integer = 0
    Dim pIdConsumidor As Integer = 0
    Dim pTipoFase As String = ""
    ''' <summary>
    ''' Written to comunicacao.tipo_origem. Together with id_origem it identifies this screen's
    ''' comunicacao row on update, and it is also passed to the print routine.
    ''' </summary>
    Dim pTipoOrigem As String = "RETORNO_AFERICAO"

    Public Sub New(ByVal pProtocolo As Long, ByVal pSubProtocolo As Integer)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Only stores the keys; no query runs until the Load event.
        Me.Protocolo = pProtocolo
        Me.SubProtocolo = pSubProtocolo

        ' Add any initialization after the InitializeComponent() call.
    End Sub

    ''' <summary>
    ''' Shortcuts go through PerformClick so they run exactly the same handlers as the buttons.
    ''' Ctrl+E fires btCancelar, which deletes the loaded report after confirmation rather than just
    ''' discarding edits.
    ''' </summary>
    Private Sub TratamentoTeclasDeAtalho(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        If e.KeyCode = Keys.Escape Then
            Me.Close()

        ElseIf e.Control And e.KeyCode = Keys.N Then
            btNovo.PerformClick()

        ElseIf e.Control And e.KeyCode = Keys.S Then
            btSalvar.PerformClick()

        ElseIf e.Control And e.KeyCode = Keys.E Then
            btCancelar.PerformClick()

        ElseIf e.Control And e.KeyCode = Keys.L Then
            btPesquisar.PerformClick()

        ElseIf e.Control And e.KeyCode = Keys.P Then
            btImprimir.PerformClick()

        End If
    End Sub

    Private Sub txtIdFornecedor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtIdFornecedor.KeyDown
        ' Enter looks the supplier up, and an empty box clears the name. SuppressKeyPress keeps
        ' the Enter from reaching the text box.
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            If txtIdFornecedor.Text <> "" Then
                LocalizarFornecedor(txtIdFornecedor.Text)
            Else
                txtDescricaoFornecedor.Clear()
            End If
        End If

        ' F3 opens the supplier search dialog, which answers through LocalizarFornecedor.
        If e.KeyCode = Keys.F3 Then   'Botão localizar
            e.SuppressKeyPress = True
            btLocalizarFornecedor.PerformClick()
        End If
    End Sub

    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub btNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNovo.Click
        ' Only the controls are reset. The private fields loaded when the form opened (Protocolo,
        ' pIdUc, pIdConsumidor, pTipoFase) keep their values.
        Call LimparForm(Me)
    End Sub

    ''' <summary>
    ''' The call order matters. The collaborator combo must hold items before Localizar(id) later
    ''' selects one. CarregaMotivoAfericacao runs after Localizar because it filters on the
    ''' txtCodigoComercial value that Localizar sets.
    ''' </summary>
    Private Sub frmComunicacaoTensaoFornecimento_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        modPrincipal.CarregarComboColaborador(cmbResponsavel, 0)
        Call Localizar(Protocolo, SubProtocolo)
        Call CarregaMotivoAfericacao()

        ' When the order itself has code "30.10", the installation scheduling date is locked.
        If txtCodigoComercial.Text = "30.10" Then
            dtpDataAgendamentoInstalacao.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Takes Doubles so it accepts both the Long/Integer fields and the raw recordset values. The
    ''' comunicacao rows are never read; only the success of that query gates the os lookup.
    ''' </summary>
    Private Sub Localizar(ByVal pProtocolo As Double, ByVal pSubProtocolo As Double)
        Dim Sql As String = "select id_origem from comunicacao where protocolo=" & pProtocolo & " and protocolo_sub=" & pSubProtocolo

        Dim rsComunicacao As New ADODB.Recordset
        Dim rsStatusOS As New ADODB.Recordset

        If classMySQL.Consultar(Sql, rsComunicacao, True, True) Then
            ' The correlated subquery brings the unit's current meter id as id_medidor_uc
            ' alongside all the os columns.
            Sql = "select *,(SELECT id_medidor FROM uc WHERE uc.id=os.id_uc) as id_medidor_uc from os where id=" & pProtocolo & " and id_sub=" & pSubProtocolo
            txtProtocolo.Text = pProtocolo
            txtSubProtocolo.Text = pSubProtocolo
            If classMySQL.Consultar(Sql, rsStatusOS, True, True) Then
                If rsStatusOS.RecordCount > 0 Then
                    Try
                        ' SalvarComunicacao parses this text back with Convert.ToDateTime, so the
                        ' pattern must stay readable under the current culture.
                        txtDataSolicitacao.Text = Format(rsStatusOS.Fields("data").Value, "dd/MM/yyyy HH:mm:ss")
                        txtCodigoComercial.Text = rsStatusOS.Fields("id_class_comercial").Value
                        ' Appending "" turns a DBNull into an empty string. Lines without it, such
                        ' as id_class_comercial and id_uc, raise on null, and the Catch then skips
                        ' every assignment after that point.
                        txtDescrCodComercial.Text = rsStatusOS.Fields("descr_class_comercial").Value & ""
                        txtNomeSolicitante.Text = rsStatusOS.Fields("solicitante").Value & ""
                        txtMotivo.Text = rsStatusOS.Fields("descricao_motivo").Value & ""

                        txtCodigoUC.Text = rsStatusOS.Fields("id_uc").Value
                        txtDescricaoUC.Text = rsStatusOS.Fields("nome").Value & ""
                        txtTI.Text = rsStatusOS.Fields("ti").Value & ""

                        ' A null id_consumidor gives "" from ToString, and CInt("") throws,
                        ' leaving pTipoFase, the history and the meter fields unset.
                        pIdUc = CInt(rsStatusOS.Fields("id_uc").Value.ToString)
                        pIdConsumidor = CInt(rsStatusOS.Fields("id_consumidor").Value.ToString)
                        pTipoFase = rsStatusOS.Fields("tipo_fase").Value.ToString
                        txtHistorico.Text = rsStatusOS.Fields("historico").Value.ToString

                        ' The meter fields are filled only when the unit has a meter. Its number
                        ' comes from the medidor table in the measurement database.
                        If Not IsDBNull(rsStatusOS.Fields("id_medidor_uc").Value) Then
                            txtCodigoMedidor.Text = rsStatusOS.Fields("id_medidor_uc").Value
                            txtNumeroMedidor.Text = GetValorCampoTabela("numero", strBD_Medicao & ".medidor", "id=" & txtCodigoMedidor.Text, "", True)
                        End If
                    Catch ex As Exception
                        MsgBox("Erro ao selecionar dados da OS: " & ex.ToString, vbExclamation, "Atenção")
                        Exit Try
                    End Try
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Public callback used by the report search dialog with the chosen report id. It clears the
    ''' form, then reloads the order header from the stored protocolo and sub_protocolo before
    ''' filling the report fields. The Protocolo and SubProtocolo fields are not changed here, so
    ''' printing still uses the constructor's values.
    ''' </summary>
    Public Sub Localizar(ByVal id As Double)
        Dim Sql As String = "select * from afericao_medidor_laudo where id=" & id

        Dim rsLaudo As New ADODB.Recordset
        Dim rsStatus As New ADODB.Recordset

        Call LimparForm(Me)

        If classMySQL.Consultar(Sql, rsLaudo, True, True) Then
            If rsLaudo.RecordCount > 0 Then
                Try
                    Localizar(rsLaudo.Fields("protocolo").Value, rsLaudo.Fields("sub_protocolo").Value)
                    txtCodigo.Text = rsLaudo.Fields("id").Value.ToString
                    ' Combo items are matched by a two-digit id prefix. For example, id 7 searches
                    ' for "07 - ". If nothing matches, FindString returns -1 and the selection is
                    ' cleared.
                    cmbResponsavel.SelectedIndex = cmbResponsavel.FindString(Format(rsLaudo.Fields("id_colaborador_retirada").Value, "00") & " - ")
                    txtLacreRemovido.Text = rsLaudo.Fields("lacre_removido").Value.ToString

                    txtLeituraMedidorRetirado.Text = rsLaudo.Fields("leitura_medidor_retirado").Value.ToString
                    ' Salvar stores only the first letter of each display text. FORNECEDOR becomes
                    ' F and LOCAL becomes L; PRÓPRIO becomes P and IMPRÓPRIO becomes I. On reading
                    ' back, any letter other than F or P maps to the second option.
                    If rsLaudo.Fields("tipo_afericao").Value.ToString = "F" Then
                        cmbTipoAfericao.Text = "FORNECEDOR"
                    Else
                        cmbTipoAfericao.Text = "LOCAL"
                    End If

                    If rsLaudo.Fields("estado_padrao").Value.ToString = "P" Then
                        cmbEstadoPadrao.Text = "PRÓPRIO"
                    Else
                        cmbEstadoPadrao.Text = "IMPRÓPRIO"
                    End If

                    txtDetalheLaudo.Text = rsLaudo.Fields("descricao").Value.ToString
                    ' Format returns a string, which is converted back to Date when assigned to
                    ' Value. This relies on the current culture reading dd/MM/yyyy.
                    dtpDataRetirada.Value = Format(rsLaudo.Fields("data_retirada").Value, "dd/MM/yyyy HH:mm:ss")

                    txtIdFornecedor.Text = rsLaudo.Fields("id_fornecedor").Value.ToString
                    txtDescricaoFornecedor.Text = rsLaudo.Fields("descricao_fornecedor").Value.ToString

                    ''''''''''''''''''''''datas
                    dtpDataEnvio.Value = Format(rsLaudo.Fields("data_envio").Value, "dd/MM/yyyy HH:mm:ss")

                    ' A null date gives "" from ToString and leaves the picker unchecked. Salvar
                    ' then writes data_retorno=NULL again and skips the comunicacao step.
                    If String.IsNullOrEmpty(rsLaudo.Fields("data_retorno").Value.ToString()) Then
                        dtpDataRetorno.Checked = False
                    Else
                        dtpDataRetorno.Checked = True
                        dtpDataRetorno.Value = Format(rsLaudo.Fields("data_retorno").Value, "dd/MM/yyyy HH:mm:ss")
                    End If

                    dtpDataInstalacao.Value = Format(rsLaudo.Fields("data_instalacao").Value, "dd/MM/yyyy HH:mm:ss")

                    If rsLaudo.Fields("procedente").Value Then
                        chkMedidorDefeito.Checked = True
                    Else
                        chkMedidorDefeito.Checked = False
                    End If

                    ' The column holds 0 or 1. Any text other than "0", including "" from a null,
                    ' ticks the box, and its CheckedChanged handler enables cmbMotivoProcedencia.
                    chkMedidorDefeito.Checked = IIf(rsLaudo.Fields("medidor_defeito").Value.ToString = "0", False, True)

                    chkMedidorSubstituido.Checked = IIf(rsLaudo.Fields("medidor_substituido").Value.ToString = "0", False, True)

                    ' The same null-to-unchecked rule applies to the scheduling date; Salvar
                    ' writes NULL back for an unchecked picker.
                    If String.IsNullOrEmpty(rsLaudo.Fields("data_agendamento_instalacao").Value.ToString()) Then
                        dtpDataAgendamentoInstalacao.Checked = False
                    Else
                        dtpDataAgendamentoInstalacao.Checked = True
                        dtpDataAgendamentoInstalacao.Value = Format(rsLaudo.Fields("data_agendamento_instalacao").Value, "dd/MM/yyyy HH:mm:ss")
                    End If

                    txtCodigoMedidorRetirado.Text = rsLaudo.Fields("id_medidor_retirado").Value.ToString

                    ' A stored removed-meter id ticks the divergence box, which enables its group
                    ' through CheckedChanged, and the meter number is then looked up.
                    If txtCodigoMedidorRetirado.Text.Length > 0 Then
                        chkMedidorDivergente.Checked = True
                        txtNumeroMedidorRetirado.Text = GetValorCampoTabela("numero", strBD_Medicao & ".medidor", "id=" & txtCodigoMedidorRetirado.Text, "", True)
                    End If

                    txtLacreMedidorRetirado.Text = rsLaudo.Fields("lacre_medidor_retirado").Value.ToString
                    ' Setting Text only matches an item if CarregaMotivoAfericacao, run during
                    ' Load, produced the same "NNN - descricao" string for the current commercial
                    ' code.
                    cmbMotivo.Text = rsLaudo.Fields("motivo_substituicao").Value.ToString


                    cmbMotivoProcedencia.Text = rsLaudo.Fields("motivo_procedencia").Value.ToString

                Catch ex As Exception
                    MsgBox("Erro ao pesquisar: " & ex.ToString, vbExclamation, "Atenção")
                    classPrincipal.GravaErro(ex.ToString, Sql)
                    Exit Try
                End Try
            End If
        End If
    End Sub

    Private Sub btSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSalvar.Click
        ' The Boolean returned by Salvar is not used here.
        Call Salvar()
    End Sub

    ''' <summary>
    ''' Runs in a fixed order: check required fields, write the report, optionally write the
    ''' comunicacao row, optionally start the meter replacement order, then report success and close
    ''' the form. Any early Exit Function leaves the form open with its data.
    ''' </summary>
    Private Function Salvar() As Boolean
        Dim Sql As String
        Dim Msg As String
        ' A substitution also makes cmbMotivo required, because its text feeds the new order's
        ' motive. Any non-empty message from TestarCampos blocks the save.
        Dim listaDeControleFornecedor() As Control = {cmbResponsavel, cmbEstadoPadrao, cmbTipoAfericao}
        Dim listaDeControle As Control()
        ' Read once, so data_hora_usuario uses a single value for the whole save.
        Dim agora As DateTime = classPrincipal.GetDataHoraMySQL()

        If chkMedidorSubstituido.Checked = True Then
            listaDeControle = {cmbResponsavel, cmbEstadoPadrao, cmbTipoAfericao, cmbMotivo}
        Else
            listaDeControle = listaDeControleFornecedor
        End If

        Msg = TestarCampos(listaDeControle)

        If Msg.Length > 0 Then
            MsgBox(Msg, vbExclamation, "Informação requerida.")
            Exit Function
        End If

        Sql = ""

        ' MySQL's INSERT ... SET syntax lets both branches share the column list built below; only
        ' the WHERE clause appended later differs.
        If txtCodigo.Text.Length > 0 Then      '0 para INSERT
            Sql = "update afericao_medidor_laudo set "
        Else
            Sql = "insert into afericao_medidor_laudo set "
        End If

        ' The CLng conversions below throw on non-numeric text. The Catch then shows a message and
        ' returns before anything is written.
        Try
            Sql &= "protocolo=" & txtProtocolo.Text & ","
            Sql &= "sub_protocolo=" & txtSubProtocolo.Text & ","
            ' Splits the combo text by position. For "07 - NAME", Mid(1,2) gives "07", and Mid(6)
            ' starts after "07 - " and gives "NAME". This assumes two-digit ids.
            Sql &= "id_colaborador_retirada=" & Mid(cmbResponsavel.Text, 1, 2) & ","
            Sql &= "colaborador_retirada='" & classPrincipal.SetStringMySql(Mid(cmbResponsavel.Text, 6), False) & "',"
            Sql &= "lacre_removido='" & classPrincipal.SetStringMySql(txtLacreRemovido.Text, False) & "',"
            Sql &= "tipo_afericao='" & Microsoft.VisualBasic.Left(cmbTipoAfericao.Text, 1) & "',"
            Sql &= "estado_padrao='" & Microsoft.VisualBasic.Left(cmbEstadoPadrao.Text, 1) & "',"
            Sql &= "data_retirada='" & Format(dtpDataRetirada.Value, "yyyy-MM-dd HH:mm:ss") & "',"
            ' An empty box becomes SQL NULL. Otherwise CLng normalises the digits, so "0042" is
            ' written as 42.
            Sql &= "id_fornecedor=" & If(txtIdFornecedor.Text.Length = 0, "NULL", CLng(txtIdFornecedor.Text).ToString()) & ","
            Sql &= "descricao_fornecedor='" & classPrincipal.SetStringMySql(txtDescricaoFornecedor.Text, False) & "',"
            Sql &= "data_envio='" & Format(dtpDataEnvio.Value, "yyyy-MM-dd HH:mm:ss") & "',"

            If dtpDataRetorno.Checked = True Then
                Sql &= "data_retorno='" & Format(dtpDataRetorno.Value, "yyyy-MM-dd HH:mm:ss") & "',"
            Else
                Sql &= "data_retorno=NULL,"
            End If

            Sql &= "data_instalacao='" & Format(dtpDataInstalacao.Value, "yyyy-MM-dd HH:mm:ss") & "',"
            Sql &= "procedente=" & IIf(chkMedidorDefeito.Checked, 1, 0) & ","
            Sql &= "medidor_defeito=" & IIf(chkMedidorDefeito.Checked, 1, 0) & ","
            Sql &= "medidor_substituido=" & IIf(chkMedidorSubstituido.Checked, 1, 0) & ","

            If dtpDataAgendamentoInstalacao.Checked = True Then
                Sql &= "data_agendamento_instalacao='" & Format(dtpDataAgendamentoInstalacao.Value, "yyyy-MM-dd HH:mm:ss") & "',"
            Else
                Sql &= "data_agendamento_instalacao=NULL,"
            End If

            Sql &= "descricao='" & classPrincipal.SetStringMySql(txtDetalheLaudo.Text, False) & "',"
            Sql &= "id_medidor_retirado=" & If(txtCodigoMedidorRetirado.Text.Length = 0, "NULL", CLng(txtCodigoMedidorRetirado.Text).ToString()) & ","
            Sql &= "leitura_medidor_retirado=" & If(txtLeituraMedidorRetirado.Text.Length = 0, "NULL", CLng(txtLeituraMedidorRetirado.Text).ToString()) & ","
            Sql &= "lacre_medidor_retirado='" & classPrincipal.SetStringMySql(txtLacreMedidorRetirado.Text, False) & "',"
            Sql &= "motivo_substituicao='" & classPrincipal.SetStringMySql(cmbMotivo.Text, False) & "',"
            Sql &= "motivo_procedencia='" & classPrincipal.SetStringMySql(cmbMotivoProcedencia.Text, False) & "',"
            Sql &= "id_usuario=" & usuario.id & ","
            ' This last column has no trailing comma, so the WHERE can be appended directly for
            ' updates.
            Sql &= "data_hora_usuario='" & Format(agora, "yyyy-MM-dd HH:mm:ss") & "'"
        Catch ex As Exception
            MsgBox("Erro ao Salvar a Comunicação: " & ex.ToString, vbExclamation, "Atenção")
            Exit Function
        End Try

        If txtCodigo.Text.Length > 0 Then
            Sql &= " where id=" & txtCodigo.Text
        End If

        ' If the write fails, nothing after this point runs and the form stays open.
        If Not classMySQL.Executar(Sql, True, True, 0) Then Exit Function

        ' The comunicacao row is tied to the report id. A new report takes its id from
        ' GetLastInsertID; an edited report reuses txtCodigo. SalvarComunicacao chooses insert or
        ' update on the same txtCodigo test.
        If dtpDataRetorno.Checked = True Then
            Dim id As Integer = 0

            If txtCodigo.Text = "" Then  'Inclusão
                id = GetLastInsertID("afericao_medidor_laudo")
            Else
                id = txtCodigo.Text
            End If
            Call SalvarComunicacao(id)
        End If

        ' Replacement flow. It runs only if no os row under this protocol already carries code
        ' "30.10". It registers and opens the new order, logs history, puts the new sub-protocol
        ' on the agenda, logs the scheduled time, and stamps data_agendamento on the current
        ' order.
        If chkMedidorSubstituido.Checked = True Then 'medidor foi removido e deve ser substituido

            Dim rsOrdemServico As New ADODB.Recordset

            Dim codigoComercial As String = "30.10"
            Sql = "SELECT id FROM os WHERE id = " & txtProtocolo.Text & " AND id_class_comercial = '" & codigoComercial & "'"

            If classMySQL.Consultar(Sql, rsOrdemServico, True, True) Then
                If rsOrdemServico.RecordCount() = 0 Then  'verifica se a UC ja possui OS em aberto com a classificação comercial "troca de medidor"

                    Call InserirRegistro(txtProtocolo.Text, codigoComercial, "F", 0, 0, "", 0, "", 0, "", "")

                    ' AbrirOS returns the new sub-protocol, which replaces the SubProtocolo field.
                    ' The motive text is split by position. For "012 - DESC", Mid(1,3) gives
                    ' "012", and Mid(7) skips "012 - " to give "DESC".
                    SubProtocolo = AbrirOS(txtProtocolo.Text, pIdConsumidor, codigoComercial, txtNomeSolicitante.Text, txtHistorico.Text, txtCodigoUC.Text, txtTI.Text, 0, pTipoFase, Mid(cmbMotivo.Text, 1, 3), Mid(cmbMotivo.Text, 7), 0, 0)

                    'registra uma aterações nO HISTORICO DA OS

                    Call GravarHistoricoOs("{" & txtProtocolo.Text & "-" & txtSubProtocolo.Text & "} " & txtCodigoComercial.Text & "-" & txtDescrCodComercial.Text & ": MEDIDOR SUBSTITUÍDO", pIdUc, pIdConsumidor, 0, txtProtocolo.Text, txtSubProtocolo.Text, "0")

                    ' The agenda row uses the new sub-protocol, while both history entries and the
                    ' os update below use txtSubProtocolo, the order being edited.
                    Sql = "INSERT INTO `os_agenda` SET "
                    Sql &= "`protocolo` = " & txtProtocolo.Text & ", "
                    Sql &= "`sub_protocolo` = " & SubProtocolo & ", "
                    Sql &= "`data_hora` = '" & Format(dtpDataAgendamentoInstalacao.Value, "yyyy-MM-dd HH:mm:ss") & "', "
                    Sql &= "`tempo` = 0 "

                    Call classMySQL.Executar(Sql, True, True, 0)

                    Call GravarHistoricoOs("{" & txtProtocolo.Text & "-" & txtSubProtocolo.Text & "} " & txtCodigoComercial.Text & "-" & txtDescrCodComercial.Text & ": SERVIÇO AGENDADO PARA O DIA " & Format(dtpDataAgendamentoInstalacao.Value, "dd/MM/yyyy") & " ÀS " & Format(dtpDataAgendamentoInstalacao.Value, "HH:mm:ss"), pIdUc, pIdConsumidor, 0, txtProtocolo.Text.ToString, txtSubProtocolo.Text, "0")

                    Sql = "UPDATE `os` SET "
                    Sql &= "`data_agendamento` = '" & Format(dtpDataAgendamentoInstalacao.Value, "yyyy-MM-dd HH:mm:ss") & "' "
                    Sql &= "WHERE `id` = " & txtProtocolo.Text & " "
                    Sql &= "AND `id_sub` = " & txtSubProtocolo.Text & " "

                    ' The results of the agenda insert and this update are not checked; the
                    ' success message appears regardless.
                    Call classMySQL.Executar(Sql, True, True, 0)

                End If
            End If
            rsOrdemServico.Close()
        End If
        MsgBox("Aferição gravada com sucesso.", vbInformation, classPrincipal.pstrSistema)
        Me.Close()
    End Function


    ''' <summary>
    ''' Writes the order header and responsible collaborator into comunicacao. An update finds the
    ''' row by id_origem plus tipo_origem rather than by its own id. Only an insert logs a history
    ''' line carrying the new comunicacao id, padded to five digits, so 42 prints as "00042".
    ''' </summary>
    Private Sub SalvarComunicacao(ByVal pidOrigem As Integer)
        Dim Sql As String = ""
        Dim idComunicacao As Integer
        Dim agora As DateTime = classPrincipal.GetDataHoraMySQL()
        Dim idBanco As Double = 0

        If txtCodigo.Text = "" Then  'Inclusão
            Sql = "insert into comunicacao set "
        Else
            Sql = "update comunicacao set "
        End If

        Sql &= " protocolo=" & txtProtocolo.Text & ","
        Sql &= " protocolo_sub=" & txtSubProtocolo.Text & ","
        ' Parses the text that Localizar formatted as dd/MM/yyyy HH:mm:ss, so it depends on the
        ' current culture. An empty field throws here.
        Sql &= " data_solicitacao='" & Format(Convert.ToDateTime(txtDataSolicitacao.Text), "yyyy-MM-dd HH:mm:ss") & "',"
        Sql &= " descricao_motivo='" & classPrincipal.SetStringMySql(txtMotivo.Text, False) & "',"
        Sql &= " id_uc=" & pIdUc & ","
        Sql &= " nome_uc='" & classPrincipal.SetStringMySql(txtDescricaoUC.Text, False) & "',"
        Sql &= " ti='" & classPrincipal.SetStringMySql(txtTI.Text, False) & "',"
        Sql &= " historico='" & classPrincipal.SetStringMySql(txtHistorico.Text, False) & "',"
        Sql &= " nome_solicitante='" & classPrincipal.SetStringMySql(txtNomeSolicitante.Text, False) & "',"
        Sql &= " data='" & Format(agora, "yyyy-MM-dd HH:mm:ss") & "',"
        Sql &= " id_colaborador=" & Mid(cmbResponsavel.Text, 1, 2) & ","
        Sql &= " nome_colaborador='" & classPrincipal.SetStringMySql(Mid(cmbResponsavel.Text, 6), False) & "',"

        Sql &= " id_class_comercial='" & classPrincipal.SetStringMySql(txtCodigoComercial.Text, False) & "',"
        Sql &= " descricao_class_comercial='" & classPrincipal.SetStringMySql(txtDescrCodComercial.Text, False) & "',"
        Sql &= " data_variavel='" & Format(agora, "yyyy-MM-dd HH:mm:ss") & "',"
        Sql &= " observacao='" & classPrincipal.SetStringMySql(txtHistorico.Text, False) & "',"
        ' agendamento has no trailing comma. The insert branch therefore opens with a comma and
        ' separates id_origem from tipo_origem itself, while the update branch appends the WHERE
        ' directly.
        Sql &= " agendamento=0 "

        If Not txtCodigo.Text = "" Then
            Sql &= " where id_origem = " & pidOrigem & " "
            Sql &= " and tipo_origem = '" & pTipoOrigem & "' "
        Else
            Sql &= " ,id_origem='" & pidOrigem & "',"
            Sql &= " tipo_origem='" & pTipoOrigem & "'"
        End If

        ' The history line is written only when the execute succeeds and the row was an insert.
        If classMySQL.Executar(Sql, True, True, idComunicacao) AndAlso txtCodigo.Text = "" Then
            'pega o id do banco inserido
            idBanco = GetLastInsertID("comunicacao")

            Call GravarHistoricoOs("{" & txtProtocolo.Text & "-" & txtSubProtocolo.Text & "} " & txtCodigoComercial.Text & "-" & txtDescrCodComercial.Text & ": Comunicação de Retorno de Aferição " & Format(idBanco, "00000") & " incluída.", pIdUc, pIdConsumidor, 0, txtProtocolo.Text, txtSubProtocolo.Text, "0")
        End If
    End Sub

    Private Sub btCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancelar.Click
        ' Deletes only the afericao_medidor_laudo row and logs it; the comunicacao row and any
        ' order opened by Salvar are left in place. The unit id comes from txtCodigoUC, and the
        ' consumer is passed as 0.
        If txtCodigo.Text.Length > 0 Then
            If MsgBox("Deseja excluir o registro selecionado?", vbQuestion + vbYesNo, "Exclusão") = vbYes Then
                Call classMySQL.Executar("delete from afericao_medidor_laudo where id=" & txtCodigo.Text, True, True, 0)
                Call GravarHistoricoOs("{" & txtProtocolo.Text & "-" & txtSubProtocolo.Text & "} " & txtCodigoComercial.Text & "-" & txtDescrCodComercial.Text & ": AFERIÇÃO N.º " & txtCodigo.Text & " EXCLUÍDA.", txtCodigoUC.Text, 0, 0, txtProtocolo.Text, txtSubProtocolo.Text, "0")
                Call LimparForm(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the report search without blocking. The chosen id returns through the method named
    ''' "Localizar", which matches the public single-argument overload.
    ''' </summary>
    Private Sub btPesquisar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesquisar.Click
        Dim fPesq As New Apoio.UI.frmPesquisaSimples

        fPesq.p1FormOrigem = Me
        fPesq.p2MetodoOrigem = "Localizar"
        fPesq.p3Tabela = "afericao_medidor_laudo"
        fPesq.p4CriterioOpcional = ""
        fPesq.p5OrdemListagem = "id"
        fPesq.p6Colunas = p6Afericao
        fPesq.p7ColunasLista = p7Afericao
        fPesq.p8ColunasFiltro = p8Afericao
        fPesq.p9RetornarResultado = True
        fPesq.p13ParamConsultaPreenchida = True

        fPesq.Show(Me)
    End Sub

    Private Sub btLocalizarFornecedor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btLocalizarFornecedor.Click
        Dim pFrm As New Apoio.UI.frmPesquisaSimples

        ' An empty almox database name would produce an unqualified table reference, so the dialog
        ' is not opened.
        If strBD_Almox <> "" Then
            With pFrm
                .p1FormOrigem = Me
                .p2MetodoOrigem = "LocalizarFornecedor"
                .p3Tabela = strBD_Almox & ".`fornecedor` "
                .p4CriterioOpcional = ""
                .p5OrdemListagem = ""
                .p6Colunas = p6_fornecedor_colunas
                .p7ColunasLista = p7_fornecedor_colunasLista
                .p8ColunasFiltro = p8_fornecedor_colunasFiltro
                .p9RetornarResultado = True
                .Show(Me)
            End With
        Else
            MsgBox("Banco de dados do Almox não encontrado!", vbExclamation)
        End If
    End Sub

    ''' <summary>
    ''' Public callback from the supplier search and from the id box. If no row matches, both boxes
    ''' keep their current text. On a match, the id is rewritten from the Double, so a typed "007"
    ''' becomes "7".
    ''' </summary>
    Public Sub LocalizarFornecedor(ByVal id As Double)
        Dim Sql As String = "select id, nome from " & strBD_Almox & ".`fornecedor` where id=" & id
        Dim rsFornecedor As New ADODB.Recordset

        ' The query's success flag is ignored; only RecordCount decides whether the fields are
        ' filled.
        Call classMySQL.Consultar(Sql, rsFornecedor, True, True)
        If rsFornecedor.RecordCount > 0 Then
            txtIdFornecedor.Text = id
            txtDescricaoFornecedor.Text = rsFornecedor.Fields("nome").Value.ToString
        End If
    End Sub

    Private Sub txtCodigoMedidorRetirado_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigoMedidorRetirado.KeyDown
        ' Enter looks up a typed id. F3 opens the meter search, which answers through
        ' LocalizarMedidor. Unlike the supplier box, the key press is not suppressed.
        If e.KeyCode = Keys.Enter And txtCodigoMedidorRetirado.Text <> "" Then   'Codigo do Equipamento
            LocalizarMedidor(txtCodigoMedidorRetirado.Text)
        ElseIf e.KeyCode = Keys.F3 Then  'Botão localizar
            Medicao.UI.modPesquisa.PesquisarMedidor(Me, "LocalizarMedidor", strBD_Medicao, "")
        End If
    End Sub

    ''' <summary>
    ''' One handler restricts the keystrokes of all three numeric boxes, whose text Salvar passes to
    ''' CLng.
    ''' </summary>
    Private Sub SomenteInteger_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLeituraMedidorRetirado.KeyPress, txtCodigoMedidorRetirado.KeyPress, txtIdFornecedor.KeyPress
        modPrincipal.SomenteInteger(e.KeyChar)
    End Sub

    Private Sub cmbEstadoPadrao_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbEstadoPadrao.SelectedIndexChanged
        ' Selecting the second item clears and locks the calibration type; any other index unlocks
        ' it.
        If cmbEstadoPadrao.SelectedIndex = 1 Then
            cmbTipoAfericao.Enabled = False
            cmbTipoAfericao.Text = ""
        Else
            cmbTipoAfericao.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Fills cmbMotivo from medidor_motivo, filtered by commercial code: "30.06", "30.07" and
    ''' "30.10" each map to one tipo, and any other code lists every motive. Items read "NNN -
    ''' descricao", so id 5 becomes "005 - ...". This must run after Localizar has set
    ''' txtCodigoComercial.
    ''' </summary>
    Private Sub CarregaMotivoAfericacao()
        Dim Sql As String

        Sql = "select * from medidor_motivo "
        If txtCodigoComercial.Text = "30.06" Then  ''Comercial de verificação leitura
            Sql &= " where tipo='Verificação de Leitura'"
        ElseIf txtCodigoComercial.Text = "30.07" Then  'Comercial de verificação afericação
            Sql &= " where tipo='Aferição'"
        ElseIf txtCodigoComercial.Text = "30.10" Then
            Sql &= " where tipo='Troca'"
        End If
        Sql &= " order by id"

        Dim rsMotivo As New ADODB.Recordset

        ' Clearing first prevents duplicates if this runs again.
        cmbMotivo.Items.Clear()

        If classMySQL.Consultar(Sql, rsMotivo, True, True) Then
            If rsMotivo.RecordCount > 0 Then

                While Not rsMotivo.EOF
                    cmbMotivo.Items.Add(Format(rsMotivo.Fields("id").Value, "000") & " - " & rsMotivo.Fields("descricao").Value)

                    rsMotivo.MoveNext()

                End While

            End If
        End If

    End Sub

    ''' <summary>
    ''' Public callback from the meter search and the Enter key. Both fields are cleared before the
    ''' query, so an unknown id leaves them empty, unlike the supplier lookup, which keeps the old
    ''' text.
    ''' </summary>
    Public Sub LocalizarMedidor(ByVal id As Double)
        Dim Sql As String
        Sql = "select numero from " & strBD_Medicao & ".medidor where id=" & id

        Dim rsMedidor As New ADODB.Recordset

        txtCodigoMedidorRetirado.Text = ""
        txtNumeroMedidorRetirado.Text = ""

        If classMySQL.Consultar(Sql, rsMedidor, True, True) Then
            If rsMedidor.RecordCount > 0 Then
                txtCodigoMedidorRetirado.Text = id
                txtNumeroMedidorRetirado.Text = rsMedidor.Fields("numero").Value.ToString
            End If
        End If
    End Sub

    Private Sub chkMedidorSubstituido_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMedidorSubstituido.CheckedChanged
        If chkMedidorSubstituido.Checked = True Then
            cmbMotivo.Enabled = True
        Else
            ' Unchecking clears the selection, so the next save stores an empty
            ' motivo_substituicao.
            cmbMotivo.Enabled = False
            cmbMotivo.SelectedIndex = -1
        End If
    End Sub

    Private Sub cmbProcedente_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub btImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btImprimir.Click
        ' Uses the fields passed to the constructor, not the protocol text boxes.
        Call Relatorio.UI.modImpressao.ImprimeOficioAfericaoMedidor(Me, CStr(Protocolo), CStr(SubProtocolo), pTipoOrigem)
    End Sub

    ''' <summary>
    ''' Leaving the box repeats the lookup, so an id typed without pressing Enter is still resolved
    ''' or the name cleared.
    ''' </summary>
    Private Sub txtIdFornecedor_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIdFornecedor.LostFocus
        If txtIdFornecedor.Text = "" Then
            txtDescricaoFornecedor.Clear()
        Else
            Call LocalizarFornecedor(txtIdFornecedor.Text)
        End If
    End Sub

    Private Sub btLimparFormFornecedor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btLimparFormFornecedor.Click
        ' Clearing both boxes makes Salvar write id_fornecedor=NULL and an empty description.
        txtIdFornecedor.Text = ""
        txtDescricaoFornecedor.Text = ""
    End Sub

    Private Sub chkMedidorDefeito_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMedidorDefeito.CheckedChanged
        ' Unchecking clears the procedência motive, so the next save stores it empty.
        If chkMedidorDefeito.Checked = False Then
            cmbMotivoProcedencia.SelectedIndex = -1
            cmbMotivoProcedencia.Enabled = False
        Else
            cmbMotivoProcedencia.Enabled = True
        End If
    End Sub

    Private Sub btLimparMedidor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btLimparMedidor.Click
        ' An empty code makes Salvar write id_medidor_retirado=NULL, and Localizar will not tick
        ' the divergence box on reload.
        txtCodigoMedidorRetirado.Text = ""
        txtNumeroMedidorRetirado.Text = ""
    End Sub

    Private Sub btPesqMedidor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesqMedidor.Click
        Medicao.UI.modPesquisa.PesquisarMedidor(Me, "LocalizarMedidor", strBD_Medicao, "")
    End Sub

    Private Sub chkMedidorDivergente_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMedidorDivergente.CheckedChanged
        ' Only enables or disables the group. Unchecking does not clear txtCodigoMedidorRetirado,
        ' so Salvar still writes any id left in it.
        If chkMedidorDivergente.Checked = True Then
            grpMedidorDivergente.Enabled = True
        Else
            grpMedidorDivergente.Enabled = False
        End If
    End Sub
End Class
