Imports Modulos
Imports Modulos.classPrincipal
Imports Modulos.classMySQL
Imports Relatorio.UI

''' <summary>
''' Form for one complaint on an existing protocol. The constructor loads the contact data and the
''' name of the person the complaint concerns. Salvar inserts an `os` row and may open a linked one,
''' and closing the form logs the exit.
''' </summary>
Public Class frmReclamacao
    Private protocolo As String = ""
    Private sub_protocolo As Integer = 0
    Private codigo_classificacao_comercial As String = ""
    Private descricao_classificacao_comercial As String = ""
    Private id_consumidor As Integer = 0
    Private id_uc As Integer = 0
    Private id_reclamante As Integer = 0
    ''' <summary>
    ''' Chooses whose data is used: "C" and "U" read `consumidor` and "R" reads `reclamante`. Any
    ''' other value skips contact loading and leaves the `nome` column unset on save.
    ''' </summary>
    Private tipo_registro As String = ""
    ''' <summary>
    ''' Passed to Prazo_Atendimento and written to `ti`, where an empty value is stored as NULL.
    ''' </summary>
    Private tipo_instalacao As String = ""

    Public Sub New(ByVal pProtocolo As String, ByVal pCodigoClassificacaoComercial As String, ByVal pIdConsumidor As Integer, ByVal pIdUc As Integer, ByVal pIdReclamante As Integer, ByVal pTipoRegistro As String, ByVal pTipoInstalacao As String)
        InitializeComponent()

        protocolo = pProtocolo
        codigo_classificacao_comercial = pCodigoClassificacaoComercial
        ' Looked up once and reused for the window title and for the descr_class_comercial column
        ' on save.
        descricao_classificacao_comercial = GetValorCampoTabela("`descricao`", "`classificacao_comercial`", "`id` = '" & codigo_classificacao_comercial & "'", "", True)
        id_consumidor = pIdConsumidor
        id_uc = pIdUc
        id_reclamante = pIdReclamante
        tipo_registro = pTipoRegistro
        tipo_instalacao = pTipoInstalacao

        Me.Text = pCodigoClassificacaoComercial & " - " & descricao_classificacao_comercial

        ' Preselects the first contact form so that cmbForma.Text holds an item when forma_contato
        ' is written.
        cmbForma.SelectedIndex = 0

        Dim Sql As String, rs As New ADODB.Recordset
        If tipo_registro = "C" OrElse tipo_registro = "R" OrElse tipo_registro = "U" Then
            ' "U" reads the consumer's contact fields, although on save the `nome` column for "U"
            ' comes from the `uc` table.
            If tipo_registro = "C" Or tipo_registro = "U" Then
                Sql = "SELECT `email`, `telefone`, `fax`, `celular` "
                Sql &= "FROM `consumidor` "
                Sql &= "WHERE `id` = " & pIdConsumidor
            Else
                Sql = "SELECT `email`, `telefone`, `fax`, `celular` "
                Sql &= "FROM `reclamante` "
                Sql &= "WHERE `id` = " & pIdReclamante
            End If
            ' Only the first row is read. If the query fails or finds nothing, the four boxes keep
            ' their current text.
            If Consultar(Sql, rs, True, True) Then
                If rs.RecordCount > 0 Then
                    txtEmail.Text = ValidarCampo(rs!email, "")
                    txtTelefone.Text = ValidarCampo(rs!telefone, "")
                    txtFax.Text = ValidarCampo(rs!fax, "")
                    txtCelular.Text = ValidarCampo(rs!celular, "")
                End If
            End If
            ' Closes the recordset only if Consultar left it open.
            If rs.State = ADODB.ObjectStateEnum.adStateOpen Then rs.Close()
        End If
        ' The name uses the same table choice. The user may edit it, and the edited text is what
        ' gets stored in `solicitante`.
        If tipo_registro = "U" OrElse tipo_registro = "C" Then
            txtSolicitante.Text = GetValorCampoTabela("`nome`", "`consumidor`", "`id` = " & id_consumidor, "", True)
        ElseIf tipo_registro = "R" Then
            txtSolicitante.Text = GetValorCampoTabela("`nome`", "`reclamante`", "`id` = " & id_reclamante, "", True)
        End If

        ' Logs the opening with "I". FormClosed logs the matching "F", so each opened form
        ' produces a pair of entries.
        InserirRegistro(protocolo, codigo_classificacao_comercial, "I", 0, 0, "", 0, "", 0, "", "")
    End Sub
    ''' <summary>
    ''' Ctrl combinations are ignored. A plain Escape closes the form, which runs FormClosed.
    ''' </summary>
    Private Sub frmReclamacao_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.Control Then Exit Sub
        Select Case e.KeyCode
            Case Keys.Escape : Me.Close()
        End Select
    End Sub
    Private Sub TextBox_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSolicitante.GotFocus, txtReclamacao.GotFocus, txtMediacao.GotFocus, txtEmail.GotFocus
        ' Late-bound call on an Object sender, which needs Option Strict Off.
        sender.SelectAll()
    End Sub
    Private Sub btSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSalvar.Click
        ' Read before validation. A non-blank value is a classification code used to open a second
        ' `os` row once the save succeeds.
        Dim aberturaOS As String = GetValorCampoTabela("`abre_os_vinculada`", "`classificacao_comercial`", "`id` = '" & codigo_classificacao_comercial & "' ", "", True)
        Dim Sql As String, sub_os As Integer = 0, prazo As Integer = 0

        prazo = Prazo_Atendimento(codigo_classificacao_comercial, tipo_instalacao)

        ' The relato is the only mandatory field, and an empty or whitespace-only one stops the
        ' save before anything is written.
        If txtReclamacao.Text.Trim = "" Then
            MsgBox("Por favor, informe o relato do consumidor!", MsgBoxStyle.Exclamation)
            txtReclamacao.Focus()
            Exit Sub
        End If

        ' The next number follows both the protocol's events and its orders, as AbrirOS takes it.
        sub_os = ProximoSubProtocolo(protocolo)

        ' Builds a MySQL INSERT … SET statement. Every free-text value passes through
        ' SetStringMySql before being quoted.
        Sql = "insert into os set "
        Sql &= "id = " & protocolo & ", "
        Sql &= "id_sub = " & sub_os & ", "
        Sql &= "data = CURRENT_TIMESTAMP(), "
        Sql &= "id_consumidor = " & id_consumidor & ", "
        Sql &= "id_reclamante = " & id_reclamante & ", "
        ' Zero means no consumer unit, so NULL is stored instead of 0.
        If id_uc = 0 Then
            Sql &= "id_uc = NULL, "
        Else
            Sql &= "id_uc = " & id_uc & ", "
        End If
        Sql &= "`id_class_comercial` = '" & codigo_classificacao_comercial & "', "
        Sql &= "`descr_class_comercial` = '" & SetStringMySql(descricao_classificacao_comercial, True) & "', "
        Sql &= "`ti` = " & IIf(Len(tipo_instalacao) > 0, "'" & tipo_instalacao & "'", "NULL") & ", "
        Sql &= "`mediacao` = '" & SetStringMySql(txtMediacao.Text, True) & "', "
        Sql &= "`acao` = '" & SetStringMySql(txtComunicacaoAcao.Text, True) & "', "
        Sql &= "`prazo` = " & SetDoubleMySql(prazo) & ", "
        Select Case tipo_registro
            ' `nome` is copied by a subquery at insert time, so later edits to the source table do
            ' not change this row.
            Case "U" : Sql &= "nome = (SELECT `nome` FROM `uc` WHERE `id` = " & id_uc & "), "
            Case "C" : Sql &= "nome = (SELECT `nome` FROM `consumidor` WHERE `id` = " & id_consumidor & "), "
            Case "R" : Sql &= "nome = (SELECT `nome` FROM `reclamante` WHERE `id` = " & id_reclamante & "), "
        End Select
        Sql &= "solicitante = '" & SetStringMySql(txtSolicitante.Text, True) & "', "
        Sql &= "historico = '" & SetStringMySql(txtReclamacao.Text, True) & "', "
        Sql &= "status = 'Incluída', "
        Sql &= "id_usuario = " & usuario.id & ", "
        Sql &= "data_hora_usuario = CURRENT_TIMESTAMP(), "
        ' The comma here expects one of the four radio buttons below to supply the closing
        ' forma_abertura clause.
        Sql &= "forma_contato = '" & cmbForma.Text & "',"
        If rbEmail.Checked Then
            Sql &= "forma_abertura='Email' "
        ElseIf rbOutros.Checked Then
            Sql &= "forma_abertura='Outros' "
        ElseIf rbPessoalmente.Checked Then
            Sql &= "forma_abertura='Pessoalmente' "
        ElseIf rbTelefone.Checked Then
            Sql &= "forma_abertura='Telefone' "
        End If
        ' Disabling Salvar keeps a second click from inserting another row for the same protocol.
        If Executar(Sql, True, True, 0) Then
            btSalvar.Enabled = False
            Dim where As String = ""
            Select Case tipo_registro
                Case "C", "R", "U"
                    ' Writes back only the non-blank contact boxes, so a cleared box never erases
                    ' a stored value. Despite its name, `where` holds the SET list followed by the
                    ' WHERE clause. For example, with only email and fax filled it becomes
                    ' "`email` = 'a' ,`fax` = 'b' WHERE `id` = 7".
                    Sql = "UPDATE " & IIf(tipo_registro = "C" Or tipo_registro = "U", "`consumidor`", "`reclamante`") & " SET "
                    If txtEmail.Text.Trim.Length > 0 Then where &= "`email` = '" & SetStringMySql(Trim(txtEmail.Text), True) & "' "
                    ' A comma is prefixed only when an earlier field was already appended.
                    If txtTelefone.Text.Trim.Length > 0 Then where &= IIf(where.Trim.Length > 0, ",", "") & "`telefone` = '" & SetStringMySql(txtTelefone.Text, True) & "' "
                    If txtCelular.Text.Trim.Length > 0 Then where &= IIf(where.Trim.Length > 0, ",", "") & "`celular` = '" & SetStringMySql(txtCelular.Text, True) & "' "
                    If txtFax.Text.Trim.Length > 0 Then where &= IIf(where.Trim.Length > 0, ",", "") & "`fax` = '" & SetStringMySql(txtFax.Text, True) & "' "

                    If where.Trim.Length > 0 Then
                        where &= "WHERE `id` = " & IIf(tipo_registro = "C" Or tipo_registro = "U", id_consumidor, id_reclamante) & " "

                        ' The result is ignored, so a failed contact update does not undo the
                        ' saved complaint.
                        Executar(Sql & where, True, True, 0)
                    End If
            End Select

            ' The history entry is tied to the sub number just inserted.
            GravarHistoricoOs("RECLAMAÇÃO " & codigo_classificacao_comercial & " INCLUÍDA.", id_uc, id_consumidor, id_reclamante, protocolo, sub_os, "0")

            '' consultar a classificação comercial que possua aberturaOS vinculada
            If aberturaOS.Trim <> "" Then
                ' The linked row takes its own classification and prazo but shares this form's
                ' texts and contact form.
                AbrirOSViculada(aberturaOS, GetDataHoraMySQL)
            End If

            If MsgBox("Reclamação registrada com sucesso." & vbCrLf & vbCrLf & _
                      "Deseja imprimir?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Salvo") = MsgBoxResult.Yes Then
                ' The wait window is owned by this form and stays up only while ImprimirReclamacao
                ' prints this protocol and sub number.
                Dim espere As New Apoio.UI.frmAguarde("Aguarde! Imprimindo...")
                espere.Show(Me)
                ImprimirReclamacao(Me, protocolo, sub_os, True)
                espere.Close()
            Else
                ' Declining to print closes the form through the Fechar handler.
                btFechar.PerformClick()
            End If
        Else
            ' On failure, all typed text stays in place so the user can retry.
            btSalvar.Enabled = True
            MsgBox("Ocorreu um erro ao registrar a reclamação!", MsgBoxStyle.Critical)
        End If
    End Sub

    ''' <summary>
    ''' Inserts a second `os` row for the same protocol under the given classification. Unlike the
    ''' main insert, it writes no `acao` and no forma_abertura, and it fetches the description
    ''' through a subquery.
    ''' </summary>
    Private Sub AbrirOSViculada(ByVal pCodigo_atendimento_comercial As String, ByVal data As Date)
        Dim Sql As String, _rs As New ADODB.Recordset, sub_os As Integer = 0

        Dim prazo As Integer = Prazo_Atendimento(pCodigo_atendimento_comercial, tipo_instalacao)

        ' MAX+1 over the protocol's rows, taken after the main insert. If the main row got sub 3
        ' and is the highest, the linked row gets 4. If the query fails, sub_os stays 0.
        Sql = "SELECT MAX(id_sub)+1 AS sub FROM os WHERE id = '" & protocolo & "' "
        If Consultar(Sql, _rs, True, True) Then
            If _rs.RecordCount > 0 Then sub_os = _rs!sub
        End If

        Sql = "insert into os set "
        Sql &= "id=" & protocolo & ","
        Sql &= "id_sub=" & sub_os & ","
        ' The same supplied date fills both data and data_hora_usuario, formatted as a MySQL
        ' datetime literal.
        Sql &= "data='" & Format(data, "yyyy-MM-dd HH:mm:ss") & "',"
        Sql &= "id_consumidor=" & id_consumidor & ","
        Sql &= "id_reclamante=" & id_reclamante & ","

        If id_uc = 0 Then
            Sql &= "id_uc=NULL,"
        Else
            Sql &= "id_uc = " & id_uc & ", "
        End If

        Sql &= "id_class_comercial='" & pCodigo_atendimento_comercial & "',"
        Sql &= "descr_class_comercial=(select descricao from classificacao_comercial where classificacao_comercial.id='" & pCodigo_atendimento_comercial & "'),"
        Sql &= "ti=" & IIf(tipo_instalacao.Length > 0, "'" & tipo_instalacao & "'", "NULL") & ","
        Sql &= "mediacao='" & SetStringMySql(txtMediacao.Text, True) & "',"
        Sql &= "prazo=" & SetDoubleMySql(prazo) & ","

        Select Case tipo_registro
            Case "U" : Sql &= "nome=(select nome from uc where id=" & id_uc & "),"
            Case "C" : Sql &= "nome=(select nome from consumidor where id=" & id_consumidor & "),"
            Case "R" : Sql &= "nome=(select nome from reclamante where id=" & id_reclamante & "),"
        End Select

        Sql &= "solicitante='" & SetStringMySql(txtSolicitante.Text, True) & "',"
        Sql &= "historico='" & SetStringMySql(txtReclamacao.Text, True) & "',"
        Sql &= "status='Incluída',"
        Sql &= "id_usuario=" & usuario.id & ","
        Sql &= "data_hora_usuario='" & Format(data, "yyyy-MM-dd HH:mm:ss") & "',"
        Sql &= "forma_contato='" & cmbForma.Text & "'"

        ' The result is unchecked. The caller goes on to the success message either way.
        Executar(Sql, True, True, 0)
    End Sub


    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub frmReclamacao_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Logs the "F" counterpart of the constructor's "I" entry.
        InserirRegistro(protocolo, codigo_classificacao_comercial, "F", 0, 0, "", 0, "", 0, "", "")
        ' Assumes the form was shown with an owner, because a Nothing Owner would fail here.
        Me.Owner.BringToFront()
        Me.Dispose()
    End Sub

    Private Sub txtTelefone_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTelefone.GotFocus, txtCelular.GotFocus, txtFax.GotFocus
        ' Entering the box strips the formatting to bare digits for editing, and LostFocus
        ' reformats the value.
        sender.Text = GetNumericFromString(sender.Text)
        sender.SelectAll()
    End Sub

    Private Sub txtTelefone_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTelefone.KeyPress, txtCelular.KeyPress, txtFax.KeyPress
        ' SomenteInteger receives each keystroke, so only digit entry is expected in the phone
        ' boxes.
        SomenteInteger(e.KeyChar, sender, False)
    End Sub

    Private Sub txtTelefone_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTelefone.LostFocus, txtCelular.LostFocus, txtFax.LostFocus
        ' Reformats the digits left by GotFocus for display, using FormatTelefone with "48".
        sender.Text = FormatTelefone(sender.Text, "48")
    End Sub
End Class
