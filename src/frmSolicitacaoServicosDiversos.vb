' Records a miscellaneous service request for one protocol. The constructor stores the caller's
' identifiers, looks up the classification description and calls InserirRegistro with "I". Load
' then fills the fields from a consumer unit (with its meter), an ex-consumer or a claimant,
' depending on the record type. Salvar checks the requester, calls InserirRegistro with "F", opens
' an order through AbrirOS and writes history entries; it may also update the consumer's contact
' data and print documents chosen by configuration and classification code. The salvo flag ties
' the save and cancel paths to FormClosing, and the ctrlContato fields keep the loaded contact
' values for comparison.
Imports Modulos
Imports Relatorio.UI

Public Class frmSolicitacaoServicosDiversos

    ''' <summary>
    ''' Protocol number from the caller; it is shown in txtProtocolo and passed to every registro,
    ''' order, history and print call.
    ''' </summary>
    Private protocolo As String = ""
    ''' <summary>
    ''' Stays 0 until Salvar stores the number returned by AbrirOS; after that it tags every history
    ''' entry and printout.
    ''' </summary>
    Private sub_protocolo As Integer = 0

    Private codigo_classificacao_comercial As String = ""
    Private descricao_classificacao_comercial As String = ""

    Private id_consumidor As Integer = 0
    Private id_uc As Integer = 0
    Private id_reclamante As Integer = 0
    ''' <summary>
    ''' "U" loads a consumer unit, "C" an ex-consumer, and any other value a claimant; it also
    ''' decides which id AbrirOS receives and whether contact data can be written back.
    ''' </summary>
    Private tipo_registro As String = ""
    Private tipo_instalacao As String = ""
    ''' <summary>
    ''' Set only by Salvar and btCancelar_Click; while it is False, FormClosing cancels every
    ''' attempt to close the form.
    ''' </summary>
    Private salvo As Boolean = False

    ''' <summary>
    ''' Baseline contact values read from the consumer row in LocalizarUC, with phone numbers passed
    ''' through GetNumericFromString and the email trimmed, so Salvar can compare them with the text
    ''' boxes in the same form.
    ''' </summary>
    Private ctrlContatoEmail As String = ""
    Private ctrlContatoTelefone As String = ""
    Private ctrlContatoFax As String = ""
    Private ctrlContatoCelular As String = ""

    Public Sub New(ByVal pProtocolo As String, _
                   ByVal pCodigoClassificacaoComercial As String, _
                   ByVal pIdConsumidor As Integer, _
                   ByVal pIdUc As Integer, _
                   ByVal pIdReclamante As Integer, _
                   ByVal pTipoRegistro As String, _
                   ByVal pTipoInstalacao As String)

        InitializeComponent()

        protocolo = pProtocolo
        codigo_classificacao_comercial = pCodigoClassificacaoComercial
        ' Fetched once and reused for the caption, every history text and the printouts.
        descricao_classificacao_comercial = GetValorCampoTabela("`descricao`", "`classificacao_comercial`", "`id` = '" & codigo_classificacao_comercial & "'")
        id_consumidor = pIdConsumidor
        id_uc = pIdUc
        id_reclamante = pIdReclamante
        tipo_registro = pTipoRegistro
        tipo_instalacao = pTipoInstalacao

        Me.Text = pCodigoClassificacaoComercial & " - " & descricao_classificacao_comercial

        ' Only ex-consumer and claimant records lock the contact group, which matches Salvar
        ' writing contacts back only for "U"; any other code keeps the designer's group title.
        Select Case tipo_registro
            Case "C"
                gpbDadosConsReclamante.Text = "Ex-Consumidor"
                gpbContato.Enabled = False
            Case "R"
                gpbDadosConsReclamante.Text = "Reclamante"
                gpbContato.Enabled = False
        End Select

        ' The "I" call made here is paired with an "F" call made by Salvar or by btCancelar_Click.
        Call InserirRegistro(protocolo, codigo_classificacao_comercial, "I")

    End Sub

    Private Sub frmAtendimentoMedidorAfericao_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Cancelling here blocks the window's close button and Me.Close alike until salvo is set;
        ' Escape still closes because it goes through btCancelar.
        If Not salvo Then
            MsgBox("Clique em Salvar ou Cancelar para encerar esse atendimento corretamente.", MsgBoxStyle.Exclamation, "Atenção")
            e.Cancel = True
        End If
    End Sub

    Private Sub frmAtendimentoMedidorAfericao_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Each loader starts with LimparForm, so the values loaded replace whatever the controls
        ' held.
        If tipo_registro = "U" Then
            'Carrega dados do consumidor e medidor
            LocalizarUC(id_uc)
        ElseIf tipo_registro = "C" Then
            'Carrega dados do consumidor
            LocalizarConsumidorReclamante(id_consumidor, "C")
        Else
            'Carrega dados do reclamante
            LocalizarConsumidorReclamante(id_reclamante, "R")
        End If
        ' Only this classification code shows the regularization term, prefilled with the
        ' configured default; Salvar refills it from the same setting if the user empties it.
        If codigo_classificacao_comercial = "30.13.05" Then
            lblPrazoReg.Visible = True
            txtPrazoReg.Visible = True
            txtPrazoReg.Text = GetConfig("atendimento.30.13.05.PrazoPadrao")
        End If
    End Sub

    ''' <summary>
    ''' Runs one query whose table depends on pTipoRegistro; the claimant query adds address
    ''' columns, which are read only for "R". Load calls it only with "C" or "R".
    ''' </summary>
    Private Sub LocalizarConsumidorReclamante(ByVal pIdConsumidorReclamante As Integer, ByVal pTipoRegistro As String)
        Dim SQL As String = ""
        Dim dr As New ADODB.Recordset

        LimparForm(Me)

        Select Case pTipoRegistro
            Case "C"
                SQL = "SELECT `nome`, `email`, `telefone`, `celular`, `fax` "
                SQL += "FROM `consumidor` "
                SQL += "WHERE `id` = " & pIdConsumidorReclamante & " "
            Case "R"
                SQL = "SELECT `nome`, `email`, `telefone`, `celular`, `fax`, `endereco`, `municipio`, `bairro` "
                SQL += "FROM `reclamante` "
                SQL += "WHERE `id` = " & pIdConsumidorReclamante & " "
        End Select

        ' A failed query or an empty result leaves the form cleared, with no message.
        If Consultar(SQL, dr) Then
            If dr.RecordCount > 0 Then
                txtProtocolo.Text = protocolo
                ' Here txtCodigoUC holds the consumer or claimant id, and txtCodigoConsumidor
                ' stays empty.
                txtCodigoUC.Text = pIdConsumidorReclamante
                txtNome.Text = dr.Fields("nome").Value.ToString
                txtSolicitante.Text = txtNome.Text
                txtEmail.Text = dr.Fields("email").Value.ToString
                txtTelefone.Text = dr.Fields("telefone").Value.ToString
                txtCelular.Text = dr.Fields("celular").Value.ToString
                txtFax.Text = dr.Fields("fax").Value.ToString
                If pTipoRegistro = "R" Then
                    txtEndereco.Text = dr.Fields("endereco").Value.ToString
                    txtBairro.Text = dr.Fields("bairro").Value.ToString
                    txtCidade.Text = dr.Fields("municipio").Value.ToString
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' The Double parameter hides the id_uc field inside this method. It loads the unit, loads the
    ''' meter when one is linked, and then reads the contact data from a second query on the unit's
    ''' consumer.
    ''' </summary>
    Private Sub LocalizarUC(ByVal id_uc As Double)
        Dim SQL As String = ""
        Dim dr As New ADODB.Recordset

        LimparForm(Me)

        SQL = "SELECT `id_consumidor`, `grupo`, `fase_ligacao`, `tipo_fase`, `grupo`, `nome`, `zlc`, `endereco`, `cidade`, `bairro`, `id_medidor` "
        SQL += "FROM `uc` "
        SQL += "WHERE `id` = " & id_uc & " "

        If Consultar(SQL, dr) Then
            If dr.RecordCount > 0 Then
                txtProtocolo.Text = protocolo
                ' This is the only place txtCodigoConsumidor is filled; Salvar needs it both as
                ' the gate for the contact update and as the id in its WHERE clause.
                txtCodigoConsumidor.Text = dr.Fields("id_consumidor").Value
                txtCodigoUC.Text = id_uc
                txtNome.Text = dr.Fields("nome").Value & ""
                txtSolicitante.Text = txtNome.Text
                txtEndereco.Text = dr.Fields("endereco").Value & ""
                txtBairro.Text = dr.Fields("bairro").Value & ""
                txtZLC.Text = dr.Fields("zlc").Value & ""
                txtCidade.Text = dr.Fields("cidade").Value & ""
                txtGrupo.Text = dr.Fields("grupo").Value & ""
                If Not IsDBNull(dr.Fields("id_medidor").Value) Then
                    LocalizarMedidor(dr.Fields("id_medidor").Value)
                End If
                'Buscando dados de contato no cadastro do consumidor
                Dim drx As New ADODB.Recordset
                SQL = "SELECT `email`, `telefone`, `fax`, `celular` "
                SQL += "FROM `consumidor` "
                SQL += "WHERE `id` = " & dr.Fields("id_consumidor").Value & " "
                ' The contact boxes are cleared only if the consumer query succeeds. Any row count
                ' other than exactly one resets the baseline to empty, so any contact typed later
                ' counts as a change.
                If Consultar(SQL, drx) Then
                    txtCelular.Clear()
                    txtEmail.Clear()
                    txtFax.Clear()
                    txtTelefone.Clear()
                    If drx.RecordCount = 1 Then
                        ctrlContatoCelular = GetNumericFromString(drx.Fields("celular").Value.ToString)
                        ctrlContatoEmail = Trim(drx.Fields("email").Value.ToString)
                        ctrlContatoFax = GetNumericFromString(drx.Fields("fax").Value.ToString)
                        ctrlContatoTelefone = GetNumericFromString(drx.Fields("telefone").Value.ToString)
                    Else
                        ctrlContatoCelular = ""
                        ctrlContatoEmail = ""
                        ctrlContatoFax = ""
                        ctrlContatoTelefone = ""
                    End If
                    txtCelular.Text = ctrlContatoCelular
                    txtEmail.Text = ctrlContatoEmail
                    txtFax.Text = ctrlContatoFax
                    txtTelefone.Text = ctrlContatoTelefone
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Clears only GroupBox2 and reads the meter from the database named by strBD_Medicao. A
    ''' message appears only when the query fails; a missing row leaves the group empty.
    ''' </summary>
    Public Sub LocalizarMedidor(ByVal pIdMedidor As Integer)
        Dim SQL As String = ""
        Dim dr As New ADODB.Recordset

        LimparForm(GroupBox2)

        SQL = "SELECT `numero`, `modelo`, `fase_ligacao`, `numero_digitos`, `descricao_tipo_fase` AS `tipo_fase`, `const_kwh`, `ultima_leitura_kwh` "
        SQL += "FROM `" & strBD_Medicao & "`.`medidor` "
        SQL += "WHERE `id` = " & pIdMedidor & " "

        If Consultar(SQL, dr) Then
            If dr.RecordCount > 0 Then
                txtNumeroMedidor.Text = dr.Fields("numero").Value.ToString
                txtModeloMedidor.Text = dr.Fields("modelo").Value.ToString
                txtFaseMedidor.Text = dr.Fields("fase_ligacao").Value.ToString
                ' The phase letter is turned into a label; any other letter, or an empty value,
                ' leaves the box blank.
                Select Case dr.Fields("tipo_fase").Value.ToString
                    Case "M" : txtTipoFaseMedidor.Text = "Monofásico"
                    Case "B" : txtTipoFaseMedidor.Text = "Bifásico"
                    Case "T" : txtTipoFaseMedidor.Text = "Trifásico"
                    Case Else : txtTipoFaseMedidor.Text = ""
                End Select
                txtConstanteKwh.Text = dr.Fields("const_kwh").Value.ToString
                txtLeituraKwh.Text = dr.Fields("ultima_leitura_kwh").Value.ToString
                ' Pads the reading with zeros to the meter's digit count: a reading of "1234" with
                ' numero_digitos 6 shows "001234". A longer reading is shown unchanged, since
                ' PadLeft never shortens.
                If Not IsDBNull(dr.Fields("numero_digitos").Value) Then
                    txtLeituraKwh.Text = txtLeituraKwh.Text.PadLeft(dr.Fields("numero_digitos").Value, "0")
                End If
            End If
        Else
            MsgBox("Ocorreu um erro ao carregar os dados do medidor!", MsgBoxStyle.Exclamation)
        End If

    End Sub

    Private Sub btSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSalvar.Click

        Call Salvar()

    End Sub

    ''' <summary>
    ''' Doubles backslashes and then single quotes, so O'Brien\A becomes O''Brien\\A before it is
    ''' put inside quotes.
    ''' </summary>
    Private Function EscaparSQL(ByVal valor As String) As String
        Return valor.Replace("\", "\\").Replace("'", "''")
    End Function

    Private Sub Salvar()
        ' Only the requester is required; if TestarCampos returns a message, nothing has been
        ' written yet.
        Dim msg As String = TestarCampos(New Control() {txtSolicitante})
        If msg.Length > 0 Then
            MsgBox(msg, MsgBoxStyle.Exclamation, "Informação requerida")
            Exit Sub
        End If
        If MsgBox("Deseja salvar os dados?", MsgBoxStyle.Question + vbYesNo) = vbNo Then Exit Sub

        Dim frmAguarde As New Apoio.UI.frmAguarde
        frmAguarde.Show(Me)

        ' The "F" call is made before the order is opened, so it takes place even if a later step
        ' fails.
        Call InserirRegistro(protocolo, codigo_classificacao_comercial, "F")

        'Salvando dados de solicitação
        Dim SQL As String = ""
        Dim msg_sucesso As Boolean

        ' Records of type "C" and "U" send the consumer id and claimants send their own id; the
        ' returned value becomes the sub-protocol used by everything that follows.
        sub_protocolo = AbrirOS(protocolo, _
                                (IIf(tipo_registro = "C" Or tipo_registro = "U", id_consumidor, id_reclamante)), _
                                codigo_classificacao_comercial, _
                                txtSolicitante.Text, _
                                txtObs.Text, _
                                id_uc, _
                                tipo_instalacao)

        ' For protocol 123 and sub-protocol 2, the entry starts with "{123-2} " followed by code,
        ' description and ": INCLUÍDA".
        Call GravarHistoricoOs("{" & protocolo & "-" & sub_protocolo & "} " & _
                               codigo_classificacao_comercial & "-" & _
                               descricao_classificacao_comercial & _
                               ": INCLUÍDA", id_uc, id_consumidor, id_reclamante, protocolo, sub_protocolo)
        ' Contact data is written back only for unit records that have a consumer code, and only
        ' when at least one of the four compared values differs from the baseline. The UPDATE
        ' stores the text boxes as typed, not their GetNumericFromString form.
        If tipo_registro = "U" Then
            If txtCodigoConsumidor.Text <> "" Then
                If ctrlContatoCelular <> GetNumericFromString(txtCelular.Text) Or ctrlContatoEmail <> Trim(txtEmail.Text) Or ctrlContatoFax <> GetNumericFromString(txtFax.Text) Or ctrlContatoTelefone <> GetNumericFromString(txtTelefone.Text) Then
                    SQL = "UPDATE `consumidor` SET "
                    SQL += "`email` = '" & EscaparSQL(Trim(txtEmail.Text)) & "', "
                    SQL += "`telefone` = '" & EscaparSQL(txtTelefone.Text) & "', "
                    SQL += "`celular` = '" & EscaparSQL(txtCelular.Text) & "', "
                    SQL += "`fax` = '" & EscaparSQL(txtFax.Text) & "' "
                    SQL += "WHERE `id` = " & txtCodigoConsumidor.Text & " "
                    ' On success, a history line with the server's date and time is written and
                    ' the baseline is refreshed. On failure, only a message appears and the save
                    ' goes on.
                    If Executar(SQL) Then
                        Call GravarHistoricoOs("{" & protocolo & "-" & sub_protocolo & "} " & _
                                               codigo_classificacao_comercial & "-" & _
                                               descricao_classificacao_comercial & _
                                               ": AS INFORMAÇÕES PARA CONTATO DO CONSUMIDOR FORAM ALTERADAS EM " & _
                                               Format(GetDataHoraMySQL, "dd/MM/yyyy") & _
                                               " ÀS " & Format(GetDataHoraMySQL, "HH:mm:ss") & ".", _
                                               id_uc, _
                                               id_consumidor, _
                                               id_reclamante, _
                                               protocolo, _
                                               sub_protocolo)
                        ctrlContatoCelular = GetNumericFromString(txtCelular.Text)
                        ctrlContatoEmail = Trim(txtEmail.Text)
                        ctrlContatoFax = GetNumericFromString(txtFax.Text)
                        ctrlContatoTelefone = GetNumericFromString(txtTelefone.Text)
                    Else
                        MsgBox("Ocorreu um erro ao realizar a alteração cadastral do consumidor " & txtCodigoConsumidor.Text & "!", MsgBoxStyle.Exclamation)
                    End If
                End If
            End If
        End If

        ' Set before printing, so the form can be closed even if it stays open after a printout.
        salvo = True
        frmAguarde.Close()
        MsgBox("Solicitação registrada com sucesso!", MsgBoxStyle.Information)

        ' Each print path clears this flag. The form closes by itself only when nothing was
        ' printed; otherwise it stays open with salvo already True.
        msg_sucesso = True

        frmAguarde = New Apoio.UI.frmAguarde()
        frmAguarde.Show(Me)

        ' The order document is printed only when the setting is on and a unit id is present.
        If GetConfig("os.abertura.imprimirDocumentos", False) Then
            If id_uc > 0 Then
                ImprimeOS(protocolo, _
                          id_uc, _
                          IIf(txtObs.Text.Length > 0, txtObs.Text, UCase(descricao_classificacao_comercial)), _
                          codigo_classificacao_comercial & " - " & descricao_classificacao_comercial, _
                          Me, _
                          True, _
                          sub_protocolo, _
                          "uc")
                msg_sucesso = False
            End If
        End If
        ' Codes starting with "200." print the claim and skip both the protocol printout and the
        ' regularization-term branch.
        If Strings.Left(codigo_classificacao_comercial, 4) = "200." Then
            Call ImprimirReclamacao(Me, protocolo, sub_protocolo, True)
            msg_sucesso = False
        Else
            If GetConfig("atendimento.ImprimeProtocolo") = "S" Then
                AtendimentoProtocolo(Me, _
                                     protocolo, _
                                     sub_protocolo, _
                                     IIf(codigo_classificacao_comercial = "30.13.02", Text & " - " & txtObs.Text, Text & ""), _
                                     "", _
                                     True, _
                                     txtSolicitante.Text, _
                                     GetValorCampoTabela("cpf_cnpj", "consumidor", "id = " & id_consumidor), _
                                     "Unidade Consumidora: " & txtNome.Text & _
                                     " - CPF/CNPJ: " & GetValorCampoTabela("cpf_cnpj", "uc", "id = " & id_uc) & _
                                     " - Endereço: " & txtEndereco.Text & _
                                     " - " & txtBairro.Text & _
                                     " - " & txtCidade.Text & _
                                     IIf(txtObs.Text <> "", " - Observação: " & txtObs.Text, "") & ".")
                msg_sucesso = False
            End If

            ' An empty term falls back to the configured default before it is printed and recorded
            ' in the history.
            If codigo_classificacao_comercial = "30.13.05" Then
                If txtPrazoReg.Text.Length < 1 Then
                    txtPrazoReg.Text = GetConfig("atendimento.30.13.05.PrazoPadrao")
                End If
                ImprimirPadronizacaoMedicao(id_uc, Me, txtPrazoReg.Text, protocolo, sub_protocolo, False)
                Call GravarHistoricoOs("{" & protocolo & "-" & sub_protocolo & "} " & _
                                   codigo_classificacao_comercial & "-" & _
                                   descricao_classificacao_comercial & _
                                   ": Informado prazo de regularização: " & txtPrazoReg.Text & " dias.", _
                                   id_uc, _
                                   id_consumidor, _
                                   id_reclamante, _
                                   protocolo, _
                                   sub_protocolo)
            End If
        End If

        frmAguarde.Close()

        If msg_sucesso Then
            Me.Close()
        End If

    End Sub

    Private Sub frmAtendimentoComercial_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' Disposing here releases the form once it has closed.
        Me.Dispose()

    End Sub

    Private Sub btCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancelar.Click

        ' Cancelling makes the same "F" call without opening an order, and sets salvo so
        ' FormClosing lets the form close.
        Call InserirRegistro(protocolo, codigo_classificacao_comercial, "F")
        salvo = True
        Me.Close()

    End Sub

    Private Sub frmSolicitacaoServicosDiversos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' With Ctrl held, Escape does nothing; otherwise it acts as the Cancel button.
        If e.Control Then Exit Sub
        If e.KeyCode = Keys.Escape Then
            e.SuppressKeyPress = True
            btCancelar.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Shared by the three phone boxes: on focus the text is shown in its GetNumericFromString form
    ''' and selected. On leaving, FormatTelefone with "48" rewrites it, so editing happens on the
    ''' unformatted value.
    ''' </summary>
    Private Sub txtTelefone_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTelefone.GotFocus, txtCelular.GotFocus, txtFax.GotFocus
        sender.Text = GetNumericFromString(sender.Text)
        sender.SelectAll()
    End Sub

    Private Sub txtTelefone_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTelefone.KeyPress, txtCelular.KeyPress, txtFax.KeyPress
        ' The phone boxes use the classPrincipal helper with the box, while the term box below
        ' uses the modPrincipal helper with the key alone.
        classPrincipal.SomenteInteger(e.KeyChar, sender)
    End Sub

    Private Sub txtTelefone_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTelefone.LostFocus, txtCelular.LostFocus, txtFax.LostFocus
        sender.Text = classPrincipal.FormatTelefone(sender.Text, "48")
    End Sub

    Private Sub txtPrazoReg_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPrazoReg.KeyPress
        modPrincipal.SomenteInteger(e.KeyChar)
    End Sub
End Class
