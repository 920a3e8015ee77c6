' Changes a consumer unit's status (`situacao`) by opening a service order, writing its history,
' updating the `uc` row and concluding the order. The constructor writes an "I" record for the
' protocol, and Load either fills the form from the unit, consumer or claimant tables or, when
' other orders are open, posts a refusal that writes the "F" record and closes. Salvar validates
' the fields, writes "F", then runs the order opening, the status change and the conclusion row
' inside a transaction that it commits or rolls back. The `salvo` flag is shared by every exit
' path: FormClosing refuses to close until Save, Cancel or the refusal has set it.
Imports Modulos
Imports Modulos.classPrincipal

Public Class frmOrdemServicoTrocaSituacao
    Private protocolo As String = ""
    ''' <summary>
    ''' Filled by AbrirOS in Salvar and passed to every history, conclusion and `os_conclusao`
    ''' write; a value above zero counts as a successful opening.
    ''' </summary>
    Private sub_protocolo As Integer = 0
    Private codigo_classificacao_comercial As String = ""
    ''' <summary>
    ''' Looked up once in the constructor from the code and reused in the title, the refusal
    ''' message, the history texts and the conclusion row.
    ''' </summary>
    Private descricao_classificacao_comercial As String = ""
    Private id_consumidor As Integer = 0
    Private id_uc As Integer = 0
    Private id_reclamante As Integer = 0
    ''' <summary>
    ''' Expected "U", "C" or "R"; it picks which lookup Load runs, which id AbrirOS receives and
    ''' whether the contact box stays editable.
    ''' </summary>
    Private tipo_registro As String = ""
    Private tipo_instalacao As String = ""
    ''' <summary>
    ''' Set only on the Save path that reaches the database, by Cancel and by Load's refusal, so it
    ''' is the single switch FormClosing checks.
    ''' </summary>
    Private salvo As Boolean = False
    ''' <summary>
    ''' The four ctrlContato fields hold the contact data as loaded by LocalizarUC, used at Save to
    ''' detect whether the user edited any of them.
    ''' </summary>
    Private ctrlContatoEmail As String = ""
    Private ctrlContatoTelefone As String = ""
    Private ctrlContatoFax As String = ""
    Private ctrlContatoCelular As String = ""

    Public Sub New(ByVal pProtocolo As String, ByVal pCodigoClassificacaoComercial As String, _
                   ByVal pIdConsumidor As Integer, ByVal pIdUc As Integer, ByVal pIdReclamante As Integer, _
                   ByVal pTipoRegistro As String, ByVal pTipoInstalacao As String)
        InitializeComponent()
        protocolo = pProtocolo
        codigo_classificacao_comercial = pCodigoClassificacaoComercial
        ' The code is escaped with SetStringMySql and compared as a quoted string against `id`.
        descricao_classificacao_comercial = GetValorCampoTabela("`descricao`", "`classificacao_comercial`", "`id` = '" & SetStringMySql(codigo_classificacao_comercial, False) & "'", "", True)
        id_consumidor = pIdConsumidor
        id_uc = pIdUc
        id_reclamante = pIdReclamante
        tipo_registro = pTipoRegistro
        tipo_instalacao = pTipoInstalacao

        Me.Text = pCodigoClassificacaoComercial & " - " & descricao_classificacao_comercial
        ' For "U" neither case matches, so the group box keeps its designer text and only unit
        ' records leave the contact box enabled.
        Select Case tipo_registro
            Case "C"
                gpbDadosConsReclamante.Text = "Ex-Consumidor"
                gpbContato.Enabled = False
            Case "R"
                gpbDadosConsReclamante.Text = "Reclamante"
                gpbContato.Enabled = False
        End Select

        ' Writes the "I" record for this protocol as soon as the form is built. Save, Cancel and
        ' Load's refusal write the matching "F" record for the same protocol and classification.
        InserirRegistro(protocolo, codigo_classificacao_comercial, "I", 0, 0, "", 0, "", 0, "", "")
    End Sub

    Private Sub frmAtendimentoComercial_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' Blocks the window's close button and Alt+F4 until a path has set `salvo`; Escape goes
        ' through Cancel, which sets it first.
        If Not salvo Then
            MsgBox("Clique em Salvar ou Cancelar para encerar esse atendimento corretamente.", MsgBoxStyle.Exclamation, "Atenção")
            e.Cancel = True
        End If
    End Sub

    Private Sub frmAtendimentoComercial_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A True result leads to the refusal branch, whose message states that other orders are
        ' open for this unit.
        If Not ValidaOrdemServicoAberta(id_uc, "") Then
            ' The final Else covers "R" and any other value, loading the claimant by
            ' id_reclamante.
            If tipo_registro = "U" Then
                LocalizarUC(id_uc)
            ElseIf tipo_registro = "C" Then
                LocalizarConsumidorReclamante(id_consumidor, "C")
            Else
                LocalizarConsumidorReclamante(id_reclamante, "R")
            End If
        Else
            ' Posted to run in ShowDialog's loop: closed during Load, the form would be disposed before that loop (Mono).
            BeginInvoke(New MethodInvoker(Sub()
                                              MsgBox("Não pode ser executado a " & descricao_classificacao_comercial & ", há outras O.S. abertas para esta unidade consumidora.", MsgBoxStyle.Exclamation, strTituloMensagem)
                                              InserirRegistro(protocolo, codigo_classificacao_comercial, "F", 0, 0, "", 0, "", 0, "", "")
                                              ' Set before Close so the FormClosing check lets
                                              ' this close through.
                                              salvo = True
                                              Me.Close()
                                          End Sub))
        End If
    End Sub

    Private Sub LocalizarConsumidorReclamante(ByVal pIdConsumidorReclamante As Integer, ByVal pTipoRegistro As String)
        Dim sql As String = ""
        Dim rst As New ADODB.Recordset

        ' Clears the whole form before filling it, so fields the query does not return stay empty.
        LimparForm(Me)
        ' Only "C" and "R" produce a query; Load passes nothing else here.
        Select Case pTipoRegistro
            Case "C"
                sql = "SELECT `nome`, `email`, `telefone`, `celular`, `fax` "
                sql &= "FROM `consumidor` "
                sql &= "WHERE `id` = " & pIdConsumidorReclamante & " "
            Case "R"
                sql = "SELECT `nome`, `email`, `telefone`, `celular`, `fax`, `endereco`, `municipio`, `bairro` "
                sql &= "FROM `reclamante` "
                sql &= "WHERE `id` = " & pIdConsumidorReclamante & " "
        End Select

        If classMySQL.Consultar(sql, rst, True, True) Then
            If rst.RecordCount > 0 Then
                txtProtocolo.Text = protocolo
                ' On these paths the UC code box shows the consumer or claimant id, not a unit id.
                txtCodigoUC.Text = pIdConsumidorReclamante
                ' ToString on the field value turns a DBNull into an empty string instead of
                ' throwing.
                txtNome.Text = rst("nome").Value.ToString()
                txtSolicitante.Text = txtNome.Text
                txtEmail.Text = rst("email").Value.ToString()
                txtTelefone.Text = rst("telefone").Value.ToString()
                txtCelular.Text = rst("celular").Value.ToString()
                txtFax.Text = rst("fax").Value.ToString()
                ' Only the claimant query selects address columns, so reading them for a consumer
                ' would fail.
                If pTipoRegistro = "R" Then
                    txtEndereco.Text = rst("endereco").Value.ToString()
                    txtBairro.Text = rst("bairro").Value.ToString()
                    txtCidade.Text = rst("municipio").Value.ToString()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The parameter shadows the id_uc field inside this method.
    ''' </summary>
    Private Sub LocalizarUC(ByVal id_uc As Double)
        Dim sql As String = ""
        Dim rst As New ADODB.Recordset
        Dim rst_secundario As ADODB.Recordset
        Dim situacao As String

        LimparForm(Me)
        sql = "SELECT `id_consumidor`, `grupo`, `fase_ligacao`, `tipo_fase`, `grupo`, `nome`, `zlc`, `endereco`, `cidade`, `bairro`, `id_medidor`,`situacao` "
        sql &= "FROM `uc` "
        sql &= "WHERE `id` = " & id_uc & " "


        If classMySQL.Consultar(sql, rst, True, True) Then
            If rst.RecordCount > 0 Then
                'PESSOAIS
                txtProtocolo.Text = protocolo
                ' Salvar later checks this box for non-empty text and uses it in the consumer
                ' UPDATE's WHERE clause.
                txtCodigoConsumidor.Text = rst("id_consumidor").Value
                txtCodigoUC.Text = id_uc
                ' Concatenating with "" turns a DBNull value into an empty string.
                txtNome.Text = rst("nome").Value & ""
                txtSolicitante.Text = txtNome.Text
                'ENDEREÇO
                txtEndereco.Text = rst("endereco").Value & ""
                txtBairro.Text = rst("bairro").Value & ""
                txtZLC.Text = rst("zlc").Value & ""
                txtCidade.Text = rst("cidade").Value & ""
                ' DADOS UC SERVIÇO
                txtGrupo.Text = rst("grupo").Value & ""
                situacao = rst("situacao").Value.ToString
                ' Each label starts with the code letter because Salvar compares the first
                ' character of this box with the chosen combo entry; codes not listed leave the
                ' box untouched here.
                Select Case situacao
                    Case "L"
                        txtSituacao.Text = "L - Ligado"
                    Case "D"
                        txtSituacao.Text = "D - Desligado"
                    Case "I"
                        txtSituacao.Text = "I - Inativado"
                    Case "C"
                        txtSituacao.Text = "C - Cortado"
                End Select

                ' The meter lookup runs only when the unit has a meter id.
                If Not IsDBNull(rst("id_medidor").Value) Then LocalizarMedidor(rst("id_medidor").Value)
                rst_secundario = New ADODB.Recordset
                ' CONTATO
                sql = "SELECT `email`, `telefone`, `fax`, `celular` "
                sql &= "FROM `consumidor` "
                sql &= "WHERE `id` = " & rst("id_consumidor").Value & " "
                ' The boxes are cleared only when the query succeeds; on a failed query they keep
                ' what LimparForm left.
                If classMySQL.Consultar(sql, rst_secundario, True, True) Then
                    txtCelular.Clear()
                    txtEmail.Clear()
                    txtFax.Clear()
                    txtTelefone.Clear()
                    ' Exactly one row fills the snapshot; zero or several rows leave it empty, so
                    ' any text typed later counts as a change at Save.
                    If rst_secundario.RecordCount = 1 Then
                        ' Phone numbers go through GetNumericFromString, the same function Salvar
                        ' applies to the boxes, so both sides of the comparison are normalized
                        ' alike.
                        ctrlContatoCelular = GetNumericFromString(rst_secundario("celular").Value.ToString)
                        ctrlContatoEmail = Trim(rst_secundario("email").Value.ToString)
                        ctrlContatoFax = GetNumericFromString(rst_secundario("fax").Value.ToString)
                        ctrlContatoTelefone = GetNumericFromString(rst_secundario("telefone").Value.ToString)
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

    Public Sub LocalizarMedidor(ByVal pIdMedidor As Integer)
        Dim sql As String = ""
        Dim rst As New ADODB.Recordset
        Dim fase As String

        ' Clears only the meter group box, leaving the unit data just loaded intact.
        LimparForm(GroupBox2)
        sql = "SELECT `numero`, `modelo`, `fase_ligacao`, `numero_digitos`, `descricao_tipo_fase` AS `tipo_fase`, `const_kwh`, `ultima_leitura_kwh` "
        ' The meter table lives in the database named by strBD_Medicao, not the current one.
        sql &= "FROM `" & strBD_Medicao & "`.`medidor` "
        sql &= "WHERE `id` = " & pIdMedidor & " "
        If classMySQL.Consultar(sql, rst, True, True) Then
            If rst.RecordCount > 0 Then
                txtNumeroMedidor.Text = rst("numero").Value.ToString
                txtModeloMedidor.Text = rst("modelo").Value.ToString
                txtFaseMedidor.Text = rst("fase_ligacao").Value.ToString
                fase = rst("tipo_fase").Value.ToString
                Select Case fase
                    Case "M"
                        txtTipoFaseMedidor.Text = "Monofásico"
                    Case "B"
                        txtTipoFaseMedidor.Text = "Bifásico"
                    Case "T"
                        txtTipoFaseMedidor.Text = "Trifásico"
                    Case Else
                        txtTipoFaseMedidor.Text = ""
                End Select
                txtConstanteKwh.Text = rst("const_kwh").Value.ToString
                txtLeituraKwh.Text = rst("ultima_leitura_kwh").Value.ToString
                ' Left-pads the reading with zeros to the meter's digit count, e.g. reading "123"
                ' with 5 digits becomes "00123".
                If Not IsDBNull(rst("numero_digitos").Value) Then txtLeituraKwh.Text = txtLeituraKwh.Text.PadLeft(rst("numero_digitos").Value, "0"c)
            End If
        Else
            ' Shown only when the query itself fails; a missing meter row leaves the boxes empty
            ' silently.
            MsgBox("Ocorreu um erro ao carregar os dados do medidor!", MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub btSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSalvar.Click
        Salvar()
    End Sub

    Private Sub Salvar()
        Dim controles(2) As Control
        Dim msg As String
        Dim texto As String
        Dim agora As Date
        Dim frmAguarde As Apoio.UI.frmAguarde
        Dim ok As Boolean

        controles(0) = txtSolicitante
        controles(1) = cmbSituacao
        controles(2) = txtObs
        ' TestarCampos returns a message; any non-empty text means a required control among the
        ' three is unfilled.
        msg = TestarCampos(controles)
        If msg.Length > 0 Then
            MsgBox(msg, MsgBoxStyle.Exclamation, "Informação requerida")
        ElseIf MsgBox("Deseja salvar os dados?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.No Then
            Exit Sub
        ElseIf Mid(txtSituacao.Text, 1, 1) = Mid(cmbSituacao.Text, 1, 1) Then
            MsgBox("É necessário escolher uma situação diferente da atual.", MsgBoxStyle.Exclamation, "Atenção")
        Else
            ' Taken once from the server so both timestamps in the conclusion row match.
            agora = GetDataHoraMySQL()
            frmAguarde = New Apoio.UI.frmAguarde
            frmAguarde.Show(Me)

            ' The "F" record is written before START TRANSACTION is issued.
            InserirRegistro(protocolo, codigo_classificacao_comercial, "F", 0, 0, "", 0, "", 0, "", "")

            ' The order and everything written for it below run in one transaction; when the
            ' order's opening, the unit's change or the conclusion record fails, all of it is
            ' rolled back at the end.
            ok = classMySQL.Executar("START TRANSACTION", True, True, 0)
            texto = ""
            'ABERTURA
            sub_protocolo = AbrirOS(protocolo, IIf(tipo_registro = "C" Or tipo_registro = "U", id_consumidor, id_reclamante), codigo_classificacao_comercial, txtSolicitante.Text, txtObs.Text, id_uc, tipo_instalacao, 0.0, "", 0, "", 0, 0.0)
            ' Once ok is False, later statements written as `ok AndAlso Executar` are skipped, but
            ' calls not guarded this way still run.
            ok = ok AndAlso sub_protocolo > 0
            ' History writes are not folded into ok, so their failure alone does not roll back.
            GravarHistoricoOs("OS de " & descricao_classificacao_comercial & " incluída.", id_uc, id_consumidor, id_reclamante, protocolo, sub_protocolo, "0")
            ' Mid(…, 4) drops the "X - " prefix, e.g. "D - Desligado" becomes "Desligado" in the
            ' history text.
            GravarHistoricoOs("OS de " & descricao_classificacao_comercial & " - Alterado de " & txtSituacao.Text & " para " & Mid(cmbSituacao.Text, 4), id_uc, id_consumidor, id_reclamante, protocolo, sub_protocolo, "0")
            ' 1) Se for UC : Verifica se houve alteração no Telefone, Celular, Fax ou E-mail
            If tipo_registro = "U" Then
                ' Contact data is corrected only for unit records whose consumer code was loaded.
                If txtCodigoConsumidor.Text <> "" Then
                    If ctrlContatoCelular <> GetNumericFromString(txtCelular.Text) Or _
                    ctrlContatoEmail <> Trim(txtEmail.Text) Or _
                    ctrlContatoFax <> GetNumericFromString(txtFax.Text) Or _
                    ctrlContatoTelefone <> GetNumericFromString(txtTelefone.Text) Then
                        'CORRIGE CADASTRO DO CONSUMIDOR
                        texto = "UPDATE `consumidor` SET "
                        texto &= "`email` = '" & SetStringMySql(Trim(txtEmail.Text), False) & "', "
                        texto &= "`telefone` = '" & SetStringMySql(txtTelefone.Text, False) & "', "
                        texto &= "`celular` = '" & SetStringMySql(txtCelular.Text, False) & "', "
                        texto &= "`fax` = '" & SetStringMySql(txtFax.Text, False) & "' "
                        texto &= "WHERE `id` = " & txtCodigoConsumidor.Text & " "
                        ' A failed contact update shows a message but leaves ok unchanged, so the
                        ' status change can still commit.
                        If classMySQL.Executar(texto, True, True, 0) Then
                            GravarHistoricoOs("AS INFORMAÇÕES PARA CONTATO DO CONSUMIDOR FORAM ALTERADAS EM " & Format(GetDataHoraMySQL(), "dd/MM/yyyy") & " ÀS " & Format(GetDataHoraMySQL(), "HH:mm:ss") & ".", id_uc, id_consumidor, id_reclamante, protocolo, sub_protocolo, "0")
                            ' Refreshes the snapshot so a second comparison would see the saved
                            ' values as unchanged.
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

            ' 2) Alteração da situação
            texto = "update uc set situacao='" & Mid(cmbSituacao.Text, 1, 1) & "' where id=" & id_uc
            ok = ok AndAlso classMySQL.Executar(texto, True, True, 0)

            ' 3) Conclusão O.S.
            ConcluirOS(protocolo, "Concluída", "Aprovada", sub_protocolo)
            GravarHistoricoOs("OS de " & descricao_classificacao_comercial & " concluída.", id_uc, id_consumidor, id_reclamante, protocolo, sub_protocolo, "0")
            texto = "insert into os_conclusao set "
            ' The protocol is inserted unquoted, as a numeric value.
            texto &= "id                      =" & protocolo & ","
            texto &= "id_sub                  =" & sub_protocolo & ","
            texto &= "data                    ='" & Format(agora, "yyyy-MM-dd HH:mm:ss") & "',"
            texto &= "id_class_comercial      ='" & SetStringMySql(codigo_classificacao_comercial, False) & "',"
            texto &= "descr_class_comercial   ='" & SetStringMySql(descricao_classificacao_comercial, False) & "',"
            texto &= "historico               ='" & SetStringMySql("Alterado de " & txtSituacao.Text & " para " & Mid(cmbSituacao.Text, 4), False) & "',"
            texto &= "procedente              =1,"
            texto &= "id_usuario              =" & usuario.id & ","
            texto &= "data_hora_usuario       ='" & Format(agora, "yyyy-MM-dd HH:mm:ss") & "',"
            texto &= "justificativa           ='" & SetStringMySql(txtObs.Text, False) & "'"

            ok = ok AndAlso classMySQL.Executar(texto, True, True, 0)

            ' Set before the commit outcome is known, so the form closes after both success and
            ' rollback.
            salvo = True
            ' COMMIT is attempted only when every guarded step succeeded; if ok is False or COMMIT
            ' fails, ROLLBACK runs.
            If ok AndAlso classMySQL.Executar("COMMIT", True, True, 0) Then
                MsgBox("Alteração realizada com sucesso.", MsgBoxStyle.Information, "Salvo")
            Else
                classMySQL.Executar("ROLLBACK", True, True, 0)
                MsgBox("Ocorreu um erro ao realizar a alteração, nenhuma alteração foi gravada.", MsgBoxStyle.Exclamation)
            End If
            frmAguarde.Close()
            Me.Close()
        End If
    End Sub

    Private Sub frmAtendimentoComercial_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Disposes the form once closed, releasing its controls after ShowDialog returns.
        Me.Dispose()
    End Sub

    Private Sub btCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancelar.Click
        ' Writes the same "F" record as Save and the refusal, without opening any order.
        InserirRegistro(protocolo, codigo_classificacao_comercial, "F", 0, 0, "", 0, "", 0, "", "")
        salvo = True
        Me.Close()
    End Sub

    Private Sub frmAtendimentoComercial_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Key combinations with Ctrl are ignored; only a plain Escape triggers Cancel.
        If e.Control = True Then
            Exit Sub
        End If
        If e.KeyCode = Keys.Escape Then
            e.SuppressKeyPress = True
            btCancelar.PerformClick()
        End If
    End Sub

    Private Sub txtTelefone_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTelefone.GotFocus, txtCelular.GotFocus, txtFax.GotFocus
        ' Strips formatting when the box gains focus so the user edits plain digits; sender is
        ' late-bound, which needs Option Strict Off.
        sender.Text = GetNumericFromString(CStr(sender.Text))
        sender.SelectAll()
    End Sub

    Private Sub txtTelefone_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTelefone.KeyPress, txtCelular.KeyPress, txtFax.KeyPress
        ' The three phone boxes share this filter, which restricts typed characters through
        ' SomenteInteger.
        classPrincipal.SomenteInteger(e.KeyChar, sender, False)
    End Sub

    Private Sub txtTelefone_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTelefone.LostFocus, txtCelular.LostFocus, txtFax.LostFocus
        ' Reformats the digits on leaving the box, passing "48" to FormatTelefone.
        sender.Text = FormatTelefone(CStr(sender.Text), "48")
    End Sub

    Private Sub txtPrazoReg_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        modPrincipal.SomenteInteger(e.KeyChar)
    End Sub
End Class
