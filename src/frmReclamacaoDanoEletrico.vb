Imports Modulos.classPrincipal
Imports Modulos.classMySQL
Imports Relatorio.UI
Imports ADODB

''' <summary>
''' Form that records an electrical-damage complaint for one protocol. The constructor stores the
''' identifiers, Load fills the equipment combo and the UC fields, each added equipment is written
''' to reclamacao_equipamento at once, and Salvar inserts the matching os row.
''' </summary>
Public Class frmReclamacaoDanoEletrico

    ''' <summary>
    ''' Spliced unquoted into the os and reclamacao_equipamento inserts (`id` =, protocolo=), so it
    ''' must hold a numeric value; only the atendimento_comercial lookups quote it.
    ''' </summary>
    Private protocolo As String = ""
    Private codigoClassificacaoComercial As String = ""
    ''' <summary>
    ''' Holds a consumer id when idUnidadeConsumidora is non-empty and a reclamante id otherwise;
    ''' Salvar branches on this to decide which column receives it.
    ''' </summary>
    Private idConsumidorReclamante As String = ""
    ''' <summary>
    ''' An empty string means no UC; Load then passes Val("") = 0 to LocalizarUC.
    ''' </summary>
    Private idUnidadeConsumidora As String = ""
    ''' <summary>
    ''' Goes into the os row unchanged and, together with the classification, into Prazo_Atendimento
    ''' to compute the deadline.
    ''' </summary>
    Private ti As String = ""
    Private zlc As String = ""

    ''' <summary>
    ''' The fields are set before the call below, so InserirRegistro sees the same protocol and
    ''' classification that FormClosed later passes with "F".
    ''' </summary>
    Public Sub New(ByVal pProtocolo As String, ByVal pCodigoClassificacaoComercial As String, ByVal pZLC As String, ByVal pIdConsumidor As String, ByVal pIdUnidadeConsumidora As String, ByVal pTI As String)
        InitializeComponent()
        protocolo = pProtocolo
        codigoClassificacaoComercial = pCodigoClassificacaoComercial
        idConsumidorReclamante = pIdConsumidor
        idUnidadeConsumidora = pIdUnidadeConsumidora
        ti = pTI
        zlc = pZLC
        ' The "I" call is paired with the "F" call in FormClosed, so every instance that is
        ' constructed and then closed makes both calls.
        InserirRegistro(protocolo, codigoClassificacaoComercial, "I")
    End Sub

    Private Sub frmReclamacao_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Any key combination with Ctrl is ignored, so Ctrl+Escape does not close the form.
        If e.Control Then Exit Sub

        Select Case e.KeyCode
            Case Keys.Escape : Me.Close()
        End Select
    End Sub

    ''' <summary>
    ''' Fills the header fields from the uc row. If the query fails or returns no row, the form
    ''' stays cleared, and that includes txtProtocolo.
    ''' </summary>
    Private Sub LocalizarUC(ByVal id_uc As Double)
        Dim SQL As String
        Dim RS As New ADODB.Recordset

        SQL = "select grupo,fase_ligacao,tipo_fase,grupo,nome, zlc,endereco,cidade,bairro from uc where id=" & id_uc

        ' Clearing first means a missing UC leaves blank fields. txtProtocolo is filled only on a
        ' hit, and btAddEquipamento reads it to decide whether the complaint must be saved first.
        LimparForm(Me)
        If Consultar(SQL, RS, , True) Then
            If RS.RecordCount > 0 Then
                txtProtocolo.Text = protocolo
                txtCodigoUC.Text = id_uc
                txtNome.Text = RS.Fields("nome").Value & ""
                ' The requester defaults to the UC holder's name and can be edited before saving.
                txtSolicitante.Text = txtNome.Text
                txtEndereco.Text = RS.Fields("endereco").Value & ""
                txtBairro.Text = RS.Fields("bairro").Value & ""
                txtZLC.Text = RS.Fields("zlc").Value & ""
                txtCidade.Text = RS.Fields("cidade").Value & ""
                txtGrupo.Text = RS.Fields("grupo").Value & ""
            End If
        End If
    End Sub

    Private Sub txtReclamacao_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.txtReclamacao.SelectAll()
    End Sub

    Private Sub btSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSalvar.Click
        ' Saving is confirmed because the os row cannot be edited afterwards; declining leaves the
        ' form open and unchanged.
        If MsgBox("Após salvar, não será possível alterar os dados da reclamação!" & vbCrLf & vbCrLf & "Tem certeza de que deseja salvar?", vbQuestion + vbYesNo) = vbYes Then
            Salvar()
        End If
    End Sub

    ''' <summary>
    ''' Returns True when the os row exists, whether inserted now or already present. Every early
    ''' Exit Function returns the default False, and btAddEquipamento relies on that to abort.
    ''' </summary>
    Private Function Salvar(Optional ByVal mostrar_msg As Boolean = True) As Boolean
        ' The database server clock is used both for the age check and for data_hora_usuario, so
        ' both agree.
        Dim dtAtendimento As Date = GetDataHoraMySQL()
        ' Occurrence minus now is negative for past dates. Example: occurrence 100 days ago gives
        ' Days = -100, negated to 100, which exceeds the default 90 and warns.
        Dim dateDiff As TimeSpan = dtpOcorrencia.Value.Subtract(dtAtendimento)
        ' The deadline is read from classification row '20.08' whatever
        ' codigoClassificacaoComercial holds, falling back to 90 days.
        Dim prazoUrbano As Integer = CInt(GetValorCampoTabela("prazo_urbano", "classificacao_comercial", "id='20.08'", 90))
        Dim msgErro As String
        Dim camposTela() As Control
        Dim RS1 As New ADODB.Recordset
        Dim SQL As String
        Dim subProtocolo As Integer
        Dim exito As Boolean
        Dim sucesso As Boolean = False

        If txtReclamacao.Text.Trim() = "" Then
            MsgBox("Por favor, informe o relato do consumidor!", MsgBoxStyle.Exclamation)
            txtReclamacao.Focus()
            Exit Function
        End If

        ' Only a warning; a late occurrence is still saved.
        If (dateDiff.Days * -1) > prazoUrbano Then
            MsgBox("Aviso: A ocorrência é de período superior à " & prazoUrbano & " dias." & vbCrLf & vbCrLf & "Fora do prazo há: " & (dateDiff.Days * -1) & " dias.", MsgBoxStyle.Information, "Atenção")
        End If

        ' With mostrar_msg False (the call from btAddEquipamento before the first item), this
        ' check is skipped, since the list is necessarily empty then.
        If mostrar_msg AndAlso Me.lvEquipamento.Items.Count <= 0 Then
            MsgBox("Pelo menos um equipamento deve ser adicionado antes de salvar.", vbExclamation, "Informação requerida")
            Exit Function
        End If

        camposTela = New Control() {txtReclamacao, txtSolicitante}

        ' A non-empty message means a required field among the two listed is missing; the save
        ' stops and returns False.
        msgErro = TestarCampos(camposTela)
        exito = False

        If msgErro.Length > 0 Then
            MsgBox(msgErro, MsgBoxStyle.Exclamation, "Informação requerida")
            Return False
        End If

        ' The sub-protocol is the highest sub_protocolo recorded for this protocol.
        ' btAddEquipamento repeats this lookup, so the os row and its equipment rows share the
        ' same id_sub. It stays 0 when no row is returned.
        SQL = "SELECT MAX(sub_protocolo) AS sub FROM atendimento_comercial WHERE protocolo = '" & protocolo & "' "

        If Consultar(SQL, RS1, , True) Then
            If RS1.RecordCount > 0 Then
                subProtocolo = RS1.Fields("sub").Value
            End If
        End If

        SQL = "INSERT INTO `os` SET "
        SQL &= "`id` = " & protocolo & ", "
        SQL &= "`id_sub` = " & subProtocolo & ", "
        SQL &= "`data` = '" & Format(GetDataHoraMySQL(), "yyyy-MM-dd HH:mm:ss") & "', "
        SQL &= "`data_ocorrencia` = '" & Format(Me.dtpOcorrencia.Value, "yyyy-MM-dd HH:mm:ss") & "', "

        ' With a UC, the consumer and UC ids are stored and reclamante is 0; without one, only the
        ' reclamante id is stored.
        If idUnidadeConsumidora.Length > 0 Then
            SQL &= "`id_consumidor` = " & idConsumidorReclamante & ", "
            SQL &= "`id_uc` = " & idUnidadeConsumidora & ", "
            SQL &= "`id_reclamante` = 0, "
        Else
            SQL &= "`id_consumidor` = 0, "
            SQL &= "`id_uc` = 0, "
            SQL &= "`id_reclamante` = " & idConsumidorReclamante & ", "
        End If

        ' Here Val makes a UC id of "0" count as absent as well, whereas the branch above checks
        ' only for an empty string.
        If Val(idUnidadeConsumidora) = 0 Then
            SQL &= "`nome` = (SELECT `nome` FROM `reclamante` WHERE `id` = " & idConsumidorReclamante & "), "
        Else
            SQL &= "`nome` = (SELECT `nome` FROM `uc` WHERE `id` = " & idUnidadeConsumidora & "), "
        End If

        ' If no radio button is checked, forma_abertura is left out of the insert entirely.
        If rbEmail.Checked = True Then
            SQL &= "forma_abertura='Email', "
        ElseIf rbOutros.Checked = True Then
            SQL &= "forma_abertura='Outros', "
        ElseIf rbPessoalmente.Checked = True Then
            SQL &= "forma_abertura='Pessoalmente', "
        ElseIf rbTelefone.Checked = True Then
            SQL &= "forma_abertura='Telefone', "
        End If

        SQL &= "`id_class_comercial` = '" & codigoClassificacaoComercial & "', "
        SQL &= "`descr_class_comercial` = (SELECT `descricao` FROM `classificacao_comercial` WHERE `id` = '" & codigoClassificacaoComercial & "'), "
        SQL &= "`ti` = '" & ti & "', "
        SQL &= "`solicitante` = '" & SetStringMySql(txtSolicitante.Text, True) & "', "
        SQL &= "`prazo` = " & modPrincipal.Prazo_Atendimento(codigoClassificacaoComercial, ti) & ", "
        SQL &= "`historico` = '" & SetStringMySql(txtReclamacao.Text, True) & "', "
        SQL &= "`id_usuario` = " & usuario.id & ", "
        SQL &= "`data_hora_usuario` = '" & Format(dtAtendimento, "yyyy-MM-dd HH:mm:ss") & "', "
        SQL &= "`status` = 'Incluída', "
        SQL &= "`mediacao` = '" & SetStringMySql(txtMediacao.Text, True) & "', "
        ' The last assignment has no trailing comma, so anything appended after it would need one.
        SQL &= "`acao` = '" & SetStringMySql(txtComunicacaoAcao.Text, True) & "' "

        ' Without a UC the first equipment added has already saved the complaint.
        Dim jaSalva As Boolean = VerificaRegistroTabela("`id`", "`os`", "`id` = " & protocolo & " AND `id_sub` = " & subProtocolo)
        ' OrElse skips Executar when the row already exists, so the history entry is written only
        ' for a fresh insert.
        If jaSalva OrElse Executar(SQL) Then
            If Not jaSalva Then GravarHistoricoOs("RECLAMAÇÃO DE DANO ELÉTRICO INCLUÍDA", txtCodigoUC.Text, 0, 0, protocolo, subProtocolo)

            sucesso = True
            If mostrar_msg Then
                MsgBox("Reclamação registrada com sucesso!", MsgBoxStyle.Information)
            End If

            ' Printing happens only for a positive UC code. exito marks that a document was
            ' produced, which keeps the form open at the end.
            If GetConfig("os.abertura.imprimirDocumentos", False) Then
                If Val(txtCodigoUC.Text) > 0 Then
                    Dim frmAguarde As New Apoio.UI.frmAguarde
                    frmAguarde.Show(Me)

                    ImprimirReclamacao(Me, protocolo, subProtocolo, True)

                    frmAguarde.Close()

                    exito = True
                End If
            End If

            ' Unlike the call above, this config value is compared with "S". When it is on, the
            ' protocol receipt is built from the on-screen fields and the stored CPF/CNPJ values.
            If GetConfig("atendimento.ImprimeProtocolo") = "S" Then
                Dim guarde As New Apoio.UI.frmAguarde
                guarde.Show(Me)
                AtendimentoProtocolo(Me, protocolo, subProtocolo, codigoClassificacaoComercial, "Dano Elétrico", True, txtSolicitante.Text, GetValorCampoTabela("cpf_cnpj", "consumidor", "id = " & idConsumidorReclamante, ""), _
                                     "Unidade Consumidora: " & Me.txtNome.Text & " - CPF/CNPJ: " & _
                                     GetValorCampoTabela("cpf_cnpj", "uc", "id = " & idUnidadeConsumidora, "") & " - " & _
                                     "Endereço: " & Me.txtEndereco.Text & " - " & _
                                      Me.txtBairro.Text & " - " & _
                                      Me.txtCidade.Text & " - " & _
                                     "Data Estimada da Ocorrência: " & Me.dtpOcorrencia.Text & _
                                     IIf(txtReclamacao.Text <> "", " - Relato Consumidor: " & txtReclamacao.Text, "") & ".")
                guarde.Close()

                exito = True
            End If
        Else
            MsgBox("Ocorreu um erro ao registrar a reclamação!", MsgBoxStyle.Critical)
            sucesso = False
        End If

        ' The form closes by itself only after a confirmed save that printed nothing. Calls from
        ' btAddEquipamento (mostrar_msg False) always leave it open.
        If Not exito AndAlso sucesso AndAlso mostrar_msg Then
            Me.Close()
        End If

        Return sucesso
    End Function

    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs on every close path (Escape, btFechar, auto-close after saving), so the "F" record is
    ''' always written.
    ''' </summary>
    Private Sub frmReclamacao_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        InserirRegistro(protocolo, codigoClassificacaoComercial, "F")
    End Sub

    Private Sub frmReclamacaoDanoEletrico_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The combo is loaded before LocalizarUC, which clears the form.
        CarregarEquipamento()
        LocalizarUC(Val(idUnidadeConsumidora))
    End Sub

    ''' <summary>
    ''' Each item starts with the id padded to three digits plus " - ". Example: id 5, "Geladeira",
    ''' 150 gives "005 - Geladeira - 150 W". Mid(text,1,3) yields "005" and Mid(text,7) yields
    ''' "Geladeira - 150 W"; this slicing holds for ids up to 999.
    ''' </summary>
    Private Sub CarregarEquipamento()
        Dim SQL As String
        Dim RS1 As New ADODB.Recordset

        SQL = "select id,descricao,potencia from carga_equipamento order by descricao"

        Me.cmbEquipamento.Items.Clear()

        If Consultar(SQL, RS1, , True) Then
            If RS1.RecordCount > 0 Then
                Do While Not RS1.EOF
                    Me.cmbEquipamento.Items.Add(Format(RS1.Fields("id").Value, "000") & " - " & RS1.Fields("descricao").Value & " - " & RS1.Fields("potencia").Value & " W")
                    RS1.MoveNext()
                Loop
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lets equipment registered through btNovoEquipamento appear without reopening the form.
    ''' </summary>
    Private Sub btReloadEquipamento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btReloadEquipamento.Click
        CarregarEquipamento()
    End Sub

    Private Sub btAddEquipamento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAddEquipamento.Click
        Dim familia As Integer
        Dim rs As New Recordset
        Dim SQL As String = ""
        Dim subProtocolo As Integer

        If cmbEquipamento.SelectedIndex = -1 Then
            MsgBox("Favor selecionar um equipamento.", MsgBoxStyle.Exclamation, "Informação requerida")
            Me.cmbEquipamento.DroppedDown = True
            Exit Sub
        End If

        ' The family id defaults to 0 and is used only to look up the perecivel flag below.
        familia = GetValorCampoTabela("id_familia", "carga_equipamento", "id=" & Mid(cmbEquipamento.Text, 1, 3), 0)

        ' An empty protocol box means the complaint has not been saved yet. Salvar(False) creates
        ' the os row first, then the box is filled because the insert below reads the protocol
        ' from it.
        If Me.txtProtocolo.Text.Length < 1 Then
            If Not Salvar(False) Then
                Exit Sub
            End If
            Me.txtProtocolo.Text = protocolo
        End If

        ' A non-empty code makes this add replace that existing row rather than duplicate it.
        If Me.txtCodigoEquipamento.Text.Length > 0 Then
            Executar("delete from reclamacao_equipamento where id=" & Me.txtCodigoEquipamento.Text)
        End If

        SQL = "SELECT MAX(sub_protocolo) AS sub FROM atendimento_comercial WHERE protocolo = '" & protocolo & "' "

        If Consultar(SQL, rs, , True) Then
            If rs.RecordCount > 0 Then
                subProtocolo = rs.Fields("sub").Value
            End If
        End If

        ' The equipment description comes from the combo text after the id prefix; perecivel falls
        ' back to 0 when the family is not found.
        SQL = "insert into reclamacao_equipamento set protocolo=" & Me.txtProtocolo.Text & "," & _
                                                      "sub_protocolo=" & subProtocolo & "," & _
                                                      "id_equipamento=" & Mid(cmbEquipamento.Text, 1, 3) & "," & _
                                                      "descricao_equipamento='" & SetStringMySql(Mid(cmbEquipamento.Text, 7), False) & "'," & _
                                                      "descricao='" & SetStringMySql(Me.txtDefeito.Text) & "'," & _
                                                      "marca='" & SetStringMySql(Me.txtMarca.Text) & "'," & _
                                                      "modelo='" & SetStringMySql(Me.txtModelo.Text) & "'," & _
                                                      "perecivel=" & GetValorCampoTabela("perecivel", "familia", "id=" & familia, 0)

        Dim LvItem As New ListViewItem
        ' On failure, nothing is added to the list, so the list mirrors only rows that were
        ' inserted.
        If Not Executar(SQL) Then
            MsgBox("Ocorreu um erro ao adicionar o equipamento!", MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' The list columns are description, defect, brand and model. SubItems(4) holds the new row
        ' id, which btDelEquipamento uses to delete it.
        LvItem = lvEquipamento.Items.Add(Mid(cmbEquipamento.Text, 7))
        LvItem.SubItems.Add(Me.txtDefeito.Text)
        LvItem.SubItems.Add(Me.txtMarca.Text)
        LvItem.SubItems.Add(Me.txtModelo.Text)
        LvItem.SubItems.Add(GetLastInsertID("reclamacao_equipamento"))

        ' With chkManterDados checked, the fields are kept so similar items can be entered
        ' quickly.
        If Not Me.chkManterDados.Checked Then
            cmbEquipamento.SelectedIndex = -1
            txtDefeito.Text = ""
            txtMarca.Text = ""
            txtModelo.Text = ""
        End If

        cmbEquipamento.Focus()
    End Sub

    Private Sub btDelEquipamento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btDelEquipamento.Click
        Dim lvItem As ListViewItem

        ' Each selected item gets its own confirmation; declining one leaves that row and its list
        ' entry in place.
        For Each lvItem In Me.lvEquipamento.SelectedItems
            If MsgBox("Deseja excluir o registro selecionado?", vbQuestion + vbYesNo, "Confirmação de exclusão") = vbYes Then
                Executar("delete from reclamacao_equipamento where id=" & lvItem.SubItems(4).Text)
                lvItem.Remove()
            End If
        Next
    End Sub

    Private Sub btNovoEquipamento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNovoEquipamento.Click
        ' The form opens non-modally; new equipment shows up in the combo only after
        ' btReloadEquipamento.
        Dim cad As New Cadastro.UI.frmCadastroEquipamento
        cad.Show(Me)
    End Sub

    Private Sub ToolTip1_Popup(sender As Object, e As System.Windows.Forms.PopupEventArgs)

    End Sub
End Class
