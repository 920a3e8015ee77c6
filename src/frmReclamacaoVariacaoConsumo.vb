' Records a complaint as a new row in the `os` table under an existing protocol, with the
' complainant, unit and commercial classification handed to the constructor. The constructor looks
' up the classification description, fills the contact fields and requester name from the consumer
' or claimant table, and calls InserirRegistro with "I"; closing the form calls it again with "F".
' Saving inserts the order and, when conditions hold, a schedule row. It then writes back any
' non-blank contact fields, appends history and, for two classifications under one company id,
' opens a linked order on the same protocol. The record type ("C", "U" or "R") decides which table
' supplies names and contacts in each of these steps.
Imports ADODB
Imports Modulos
Imports Modulos.classPrincipal
Imports Relatorio.UI
Imports Apoio.UI

Public Class frmReclamacaoVariacaoConsumo

    '@desc: Essa é a classe utilizada para cadastro e visualização de dados de reclamação

    Dim protocolo As String = ""
    Dim sub_protocolo As Integer = 0
    ''' <summary>
    ''' Classification code given by the caller; it goes into the window title, the
    ''' `id_class_comercial` column and the history text.
    ''' </summary>
    Dim codigo_classificacao_comercial As String = ""
    ''' <summary>
    ''' Description read once in the constructor and stored as `descr_class_comercial` on the main
    ''' order.
    ''' </summary>
    Dim descricao_classificacao_comercial As String = ""
    Dim id_consumidor As Integer = 0
    ''' <summary>
    ''' A value of 0 is written as `id_uc` = NULL rather than as the number 0.
    ''' </summary>
    Dim id_uc As Integer = 0
    Dim id_reclamante As Integer = 0
    ''' <summary>
    ''' "C" and "U" read and update contacts in `consumidor` and "R" in `reclamante`. Any other
    ''' value skips the contact prefill and write-back and leaves `nome` out of the insert.
    ''' </summary>
    Dim tipo_registro As String = ""
    ''' <summary>
    ''' An empty string is stored as a NULL `ti`; the value is also passed to Prazo_Atendimento to
    ''' get the deadline.
    ''' </summary>
    Dim tipo_instalacao As String = ""

    Public Sub New(ByVal pProtocolo As String, ByVal pCodigoClassificacaoComercial As String, ByVal pIdConsumidor As Integer, ByVal pIdUc As Integer, ByVal pIdReclamante As Integer, ByVal pTipoRegistro As String, ByVal pTipoInstalacao As String)
        ' Esta chamada é exigida pela Designer.
        InitializeComponent()
        Me.protocolo = pProtocolo
        Me.codigo_classificacao_comercial = pCodigoClassificacaoComercial
        ' The code is escaped before going into the quoted literal; if no row matches, the title
        ' ends in " - " plus whatever GetValorCampoTabela returns for that case.
        Me.descricao_classificacao_comercial = GetValorCampoTabela("`descricao`", "`classificacao_comercial`", "`id` = '" & EscaparMySql(codigo_classificacao_comercial) & "'", "", True)
        Me.id_consumidor = pIdConsumidor
        Me.id_uc = pIdUc
        Me.id_reclamante = pIdReclamante
        Me.tipo_registro = pTipoRegistro
        Me.tipo_instalacao = pTipoInstalacao
        ' For example, code "20.11" gives the title "20.11 - " followed by its description.
        Me.Text = pCodigoClassificacaoComercial & " - " & descricao_classificacao_comercial
        ' Selecting the first entry means cmbForma.Text already holds a value when the user saves
        ' without touching the combo.
        cmbForma.SelectedIndex = 0
        '---------------------------------------
        Dim rs As New Recordset
        'Carregar email, telefone, fax, celular, solicitante e reclamado de acordo com id
        Dim SQL As String
        Select Case tipo_registro
            Case "C", "R", "U"
                ' "U" records take their contact data from the consumer, not from the unit.
                If tipo_registro = "C" Or tipo_registro = "U" Then
                    'Dados do cadastro do consumidor
                    SQL = "SELECT `email`, `telefone`, `fax`, `celular` "
                    SQL &= "FROM `consumidor` "
                    SQL &= "WHERE `id` = " & pIdConsumidor
                Else
                    'Dados do cadastro da variação de consumo
                    SQL = "SELECT `email`, `telefone`, `fax`, `celular` "
                    SQL &= "FROM `reclamante` "
                    SQL &= "WHERE `id` = " & pIdReclamante
                End If
                ' Only the first row is read; an empty result or a failed query leaves the four
                ' contact fields blank.
                If classMySQL.Consultar(SQL, rs, True, True) Then
                    If rs.RecordCount > 0 Then
                        ' ValidarCampo receives "" as its fallback for each column.
                        txtEmail.Text = ValidarCampo(rs!email, "")
                        txtTelefone.Text = ValidarCampo(rs!telefone, "")
                        txtFax.Text = ValidarCampo(rs!fax, "")
                        txtCelular.Text = ValidarCampo(rs!celular, "")
                    End If
                End If
                ' The recordset is closed only when the query left it open.
                If rs.State = ADODB.ObjectStateEnum.adStateOpen Then
                    rs.Close()
                End If
        End Select
        ' For "U" the requester name comes from `consumidor`, while the `nome` column of the order
        ' later comes from `uc`.
        Select Case tipo_registro
            Case "U", "C"
                'consumidor
                txtSolicitante.Text = GetValorCampoTabela("`nome`", "`consumidor`", "`id` = " & id_consumidor, "", True)
            Case "R"
                'reclamante
                txtSolicitante.Text = GetValorCampoTabela("`nome`", "`reclamante`", "`id` = " & id_reclamante, "", True)
        End Select
        ' Paired with the "F" call in FormClosed, so each opened form produces both calls with the
        ' same protocol and code.
        InserirRegistro(protocolo, codigo_classificacao_comercial, "I", 0, 0, "", 0, "", 0, "", "")
    End Sub

    Private Sub frmReclamacao_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Key combinations with Ctrl are ignored, so only a plain Escape closes the form.
        If e.Control = True Then Exit Sub
        Select Case e.KeyCode
            Case Keys.Escape
                Me.Close()
        End Select
    End Sub

    Private Sub TextBox_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtReclamacao.GotFocus, txtSolicitante.GotFocus, txtMediacao.GotFocus, txtEmail.GotFocus
        ' Late-bound call on sender; every handled control is a text box, so SelectAll resolves at
        ' run time.
        sender.SelectAll()
    End Sub

    Private Sub btSalvar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btSalvar.Click
        'Variáveis
        Dim SQL As String
        Dim sub_atendimento As Integer = 0
        ' The deadline is computed before validation and stored through SetDoubleMySql in the
        ' `prazo` column.
        Dim prazo As Integer = modPrincipal.Prazo_Atendimento(codigo_classificacao_comercial, tipo_instalacao)

        'Checagem de erro
        If txtReclamacao.Text.Trim = "" Then
            MsgBox("Por favor, digite a reclamação!", vbExclamation)
            txtReclamacao.Focus()
        Else
            'Desabilitar o botão salvar
            btSalvar.Enabled = False
            'Pesquisar um sub protocolo
            ' The next number follows both the protocol's events and its orders, as AbrirOS takes it,
            ' so an order already on the protocol is not given the same sub number; 0 when the query fails.
            sub_atendimento = ProximoSubProtocolo(protocolo)
            ' MySQL's INSERT ... SET form is used; every fragment ends in ", " except the final
            ' `forma_abertura` assignment.
            SQL = "INSERT INTO `os` SET "
            SQL &= "`id` = '" & EscaparMySql(protocolo) & "', "
            SQL &= "`id_sub` = " & sub_atendimento & ", "
            ' Both timestamps on the main order come from the database server clock, not the
            ' client.
            SQL &= "`data` = CURRENT_TIMESTAMP(), "
            SQL &= "`id_consumidor` = " & id_consumidor & ", "
            SQL &= "`id_reclamante` = " & id_reclamante & ", "
            ' The schedule date is written only while the date picker's check box is ticked, in
            ' 24-hour format.
            If dtpAgenda.Checked Then
                SQL &= "data_agendamento='" & Format(dtpAgenda.Value, "yyyy-MM-dd HH:mm:ss") & "', "
            End If
            If id_uc = 0 Then
                SQL &= "`id_uc` = NULL, "
            Else
                SQL &= "`id_uc` = " & id_uc & ", "
            End If
            SQL &= "`id_class_comercial` = '" & EscaparMySql(codigo_classificacao_comercial) & "', "
            SQL &= "`descr_class_comercial` = '" & EscaparMySql(descricao_classificacao_comercial) & "', "
            ' For example, "" gives `ti` = NULL and "B" gives `ti` = 'B'.
            SQL &= "`ti` = " & IIf(tipo_instalacao.Length > 0, "'" & EscaparMySql(tipo_instalacao) & "'", "NULL") & ", "
            SQL &= "`mediacao` = '" & SetStringMySql(txtMediacao.Text, True) & "', "
            SQL &= "`acao` = '" & SetStringMySql(txtComunicacaoAcao.Text, True) & "', "
            SQL &= "`prazo` = " & SetDoubleMySql(prazo) & ", "
            ' `nome` is filled by a subquery, so it stores the name as it is in the source table
            ' at insert time; "U" reads it from `uc`.
            Select Case tipo_registro
                Case "U"
                    SQL &= "`nome` = (SELECT `nome` FROM `uc` WHERE `id` = " & id_uc & "), "
                Case "C"
                    SQL &= "`nome` = (SELECT `nome` FROM `consumidor` WHERE `id` = " & id_consumidor & "), "
                Case "R"
                    SQL &= "`nome` = (SELECT `nome` FROM `reclamante` WHERE `id` = " & id_reclamante & "), "
            End Select
            SQL &= "`solicitante` = '" & SetStringMySql(txtSolicitante.Text, True) & "', "
            SQL &= "`historico` = '" & SetStringMySql(txtReclamacao.Text, True) & "', "
            SQL &= "`status` = 'Incluída', "
            SQL &= "`id_usuario` = " & usuario.id & ", "
            SQL &= "`data_hora_usuario` = CURRENT_TIMESTAMP(), "
            SQL &= "`forma_contato` = '" & EscaparMySql(cmbForma.Text) & "', "
            ' The first checked option in this order decides `forma_abertura`.
            If rbEmail.Checked Then
                SQL &= "forma_abertura='Email' "
            ElseIf rbOutros.Checked Then
                SQL &= "forma_abertura='Outros' "
            ElseIf rbPessoalmente.Checked Then
                SQL &= "forma_abertura='Pessoalmente' "
            ElseIf rbTelefone.Checked Then
                SQL &= "forma_abertura='Telefone' "
            End If
            ' Everything after this point, including history and the linked order, runs only when
            ' the main insert succeeded.
            If classMySQL.Executar(SQL, True, True, 0) Then
                ' Here the schedule row and its history are written only for company 302;
                ' AbrirOSViculada writes its schedule row for any company.
                If intIdEmpresa = 302 And dtpAgenda.Checked Then
                    SQL = "INSERT INTO `os_agenda` SET "
                    SQL &= "`protocolo` = '" & EscaparMySql(protocolo) & "', "
                    SQL &= "`sub_protocolo` = " & sub_atendimento & ", "
                    SQL &= "`data_hora` = '" & Format(dtpAgenda.Value, "yyyy-MM-dd HH:mm:ss") & "', "
                    SQL &= "`tempo` = 0 "
                    If classMySQL.Executar(SQL, True, True, 0) Then
                        GravarHistoricoOs("RECLAMAÇÃO " & codigo_classificacao_comercial & " AGENDAMENTO COM O CONSUMIDOR PARA " & Format(dtpAgenda.Value, "dd/MM/yyyy HH:mm:ss") & ".", id_uc, id_consumidor, id_reclamante, protocolo, sub_atendimento, "0")
                    End If
                End If
                'Gravar Email
                Dim filtro As String = ""
                Select Case tipo_registro
                    Case "C", "R", "U"
                        'Dados do cadastro do consumidor
                        SQL = "UPDATE " & IIf(tipo_registro = "C" Or tipo_registro = "U", "`consumidor`", "`reclamante`") & " SET "
                        If txtEmail.Text.Trim.Length > 0 Then
                            ' The email is trimmed while the phone fields are written as typed;
                            ' backslashes are doubled and single quotes doubled, as EscaparMySql
                            ' does.
                            filtro &= "`email` = '" & Trim(txtEmail.Text).Replace("\", "\\").Replace("'", "''") & "' "
                        End If
                        If txtTelefone.Text.Trim.Length > 0 Then
                            ' A comma is prepended only when a field was already added. For
                            ' example, email and mobile filled with id 5 give "`email` = 'a'
                            ' ,`celular` = '9' WHERE `id` = 5".
                            filtro &= IIf(filtro.Trim.Length > 0, ",", "") & "`telefone` = '" & txtTelefone.Text.Replace("\", "\\").Replace("'", "''") & "' "
                        End If
                        If txtCelular.Text.Trim.Length > 0 Then
                            filtro &= IIf(filtro.Trim.Length > 0, ",", "") & "`celular` = '" & txtCelular.Text.Replace("\", "\\").Replace("'", "''") & "' "
                        End If
                        If txtFax.Text.Trim.Length > 0 Then
                            filtro &= IIf(filtro.Trim.Length > 0, ",", "") & "`fax` = '" & txtFax.Text.Replace("\", "\\").Replace("'", "''") & "' "
                        End If
                        ' With all four fields blank no UPDATE runs, so blank fields never erase
                        ' contacts already stored.
                        If filtro.Trim.Length > 0 Then
                            filtro &= "WHERE `id` = " & IIf(tipo_registro = "C" Or tipo_registro = "U", id_consumidor, id_reclamante) & " "
                            ' The result is not checked; a failed update does not stop the history
                            ' entry or the linked order.
                            classMySQL.Executar(SQL & filtro, True, True, 0)
                        End If
                End Select
                GravarHistoricoOs("RECLAMAÇÃO " & codigo_classificacao_comercial & " INCLUÍDA.", id_uc, id_consumidor, id_reclamante, protocolo, sub_atendimento, "0")
                ' Classifications 20.11 and 20.12 under company 204 also open an order with
                ' classification 30.06 on the same protocol, timestamped by GetDataHoraMySQL.
                If (codigo_classificacao_comercial = "20.11" Or codigo_classificacao_comercial = "20.12") And intIdEmpresa = 204 Then
                    AbrirOSViculada("30.06", GetDataHoraMySQL)
                End If
                If MsgBox("Reclamação registrada com sucesso." & vbCrLf & vbCrLf & "Deseja imprimir?", vbYesNo + vbQuestion, "Salvo") = vbYes Then
                    ' The wait form is owned by this form and is closed once ImprimirReclamacao
                    ' returns.
                    Dim frmAguarde As New Apoio.UI.frmAguarde("Aguarde! Imprimindo...")
                    frmAguarde.Show(Me)
                    ImprimirReclamacao(Me, protocolo, sub_atendimento, True)
                    frmAguarde.Close()
                End If
            Else
                MsgBox("Ocorreu um erro ao registrar a reclamação!", vbCritical)
            End If
            'Habilitar o botão salvar
            btSalvar.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Inserts a second order under the current protocol for the given classification, copying the
    ''' requester, history, mediation and contact form from this form. Unlike the main insert, it
    ''' sets no `acao` and no `forma_abertura`, and its description comes from a subquery.
    ''' </summary>
    Private Sub AbrirOSViculada(ByVal pCodigo_atendimento_comercial As String, ByVal data As DateTime)
        Dim SQL As String
        Dim rs As New Recordset
        Dim sub_atendimento As Integer = 0
        Dim prazo As Integer = modPrincipal.Prazo_Atendimento(pCodigo_atendimento_comercial, tipo_instalacao)
        ' The next sub number is the largest `id_sub` in `os` plus one. For example, rows 1 and 2
        ' give 3. It is only called after the main insert succeeded, so the protocol has at least
        ' one row.
        SQL = "SELECT MAX(id_sub)+1 AS sub FROM os WHERE id = '" & EscaparMySql(protocolo) & "' "
        If classMySQL.Consultar(SQL, rs, True, True) Then
            If rs.RecordCount > 0 Then
                sub_atendimento = rs!sub.Value
            End If
        End If
        If rs.State = ADODB.ObjectStateEnum.adStateOpen Then
            rs.Close()
        End If
        SQL = "insert into os set "
        SQL &= "id = '" & EscaparMySql(protocolo) & "', "
        SQL &= "id_sub = " & sub_atendimento & ", "
        ' The passed time is used for both `data` and `data_hora_usuario`, so the two columns
        ' always match on the linked order.
        SQL &= "data = '" & Format(data, "yyyy-MM-dd HH:mm:ss") & "', "
        SQL &= "id_consumidor = " & id_consumidor & ", "
        SQL &= "id_reclamante = " & id_reclamante & ", "
        If id_uc = 0 Then
            SQL &= "id_uc = NULL, "
        Else
            SQL &= "id_uc = " & id_uc & ", "
        End If
        SQL &= "id_class_comercial = '" & EscaparMySql(pCodigo_atendimento_comercial) & "', "
        SQL &= "descr_class_comercial = (select descricao from classificacao_comercial where classificacao_comercial.id = '" & EscaparMySql(pCodigo_atendimento_comercial) & "'), "
        SQL &= "ti = " & IIf(tipo_instalacao.Length > 0, "'" & EscaparMySql(tipo_instalacao) & "'", "NULL") & ", "
        SQL &= "mediacao = '" & SetStringMySql(txtMediacao.Text, True) & "', "
        SQL &= "prazo = " & SetDoubleMySql(prazo) & ", "
        If dtpAgenda.Checked Then SQL &= "data_agendamento = '" & Format(dtpAgenda.Value, "yyyy-MM-dd HH:mm:ss") & "', "
        Select Case tipo_registro
            Case "U"
                SQL &= "nome = (select nome from uc where id = " & id_uc & "), "
            Case "C"
                SQL &= "nome = (select nome from consumidor where id = " & id_consumidor & "), "
            Case "R"
                SQL &= "nome = (select nome from reclamante where id = " & id_reclamante & "), "
        End Select
        SQL &= "solicitante = '" & SetStringMySql(txtSolicitante.Text, True) & "', "
        SQL &= "historico = '" & SetStringMySql(txtReclamacao.Text, True) & "', "
        SQL &= "status = 'Incluída', "
        SQL &= "id_usuario = " & usuario.id & ", "
        SQL &= "data_hora_usuario = '" & Format(data, "yyyy-MM-dd HH:mm:ss") & "', "
        SQL &= "forma_contato = '" & EscaparMySql(cmbForma.Text) & "' "
        ' A failed insert ends here, with no schedule row and no history.
        If Not classMySQL.Executar(SQL, True, True, 0) Then Exit Sub
        If dtpAgenda.Checked Then
            SQL = "insert into os_agenda set "
            SQL &= "protocolo = '" & EscaparMySql(protocolo) & "', "
            SQL &= "sub_protocolo = " & sub_atendimento & ", "
            SQL &= "data_hora = '" & Format(dtpAgenda.Value, "yyyy-MM-dd HH:mm:ss") & "', "
            SQL &= "tempo = 0 "
            If classMySQL.Executar(SQL, True, True, 0) Then
                ' The history text names the main complaint's classification, not the linked one
                ' passed in.
                GravarHistoricoOs("RECLAMAÇÃO " & codigo_classificacao_comercial & " AGENDAMENTO COM O CONSUMIDOR PARA " & Format(dtpAgenda.Value, "dd/MM/yyyy HH:mm:ss") & ".", id_uc, id_consumidor, id_reclamante, protocolo, sub_atendimento, "0")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Prepares text for a single-quoted MySQL literal. Nothing becomes "", and each backslash and
    ''' single quote is doubled, so O'Neil\ becomes O''Neil\\.
    ''' </summary>
    Private Function EscaparMySql(ByVal valor As String) As String
        If valor Is Nothing Then Return ""
        Return valor.Replace("\", "\\").Replace("'", "''")
    End Function

    Private Sub btFechar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs for Escape, the close button and the window's own close. It needs an Owner, so the form
    ''' is expected to be shown with one.
    ''' </summary>
    Private Sub frmReclamacao_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        InserirRegistro(protocolo, codigo_classificacao_comercial, "F", 0, 0, "", 0, "", 0, "", "")
        Owner.BringToFront()
        Me.Dispose()
    End Sub

    Private Sub txtTelefone_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTelefone.GotFocus, txtCelular.GotFocus, txtFax.GotFocus
        ' On entry the field is reduced to its digits so the user edits the raw number; LostFocus
        ' formats it again.
        sender.Text = GetNumericFromString(sender.Text)
        sender.SelectAll()
    End Sub

    Private Sub txtTelefone_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTelefone.KeyPress, txtCelular.KeyPress, txtFax.KeyPress
        ' SomenteInteger receives each typed character with the sender and False, to filter what
        ' the phone fields accept.
        SomenteInteger(e.KeyChar, sender, False)
    End Sub

    Private Sub txtTelefone_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTelefone.LostFocus, txtCelular.LostFocus, txtFax.LostFocus
        ' The formatted text replaces the digits on exit, using "48" as FormatTelefone's second
        ' argument.
        sender.Text = FormatTelefone(sender.Text, "48")
    End Sub

End Class
