Imports Modulos.classPrincipal
Imports Modulos.classMySQL
Imports Relatorio.UI.modImpressao

''' <summary>
''' A form that records one complaint of a given commercial classification under an existing
''' protocol. The constructor stores the identifiers and preloads contact data and the requester
''' name. btSalvar_Click then inserts a new row into `os` under the next sub-protocol and writes
''' back any contact fields that were filled in.
''' </summary>
Public Class frmReclamacaoTensaoFornec

    ''' <summary>
    ''' This value is concatenated unquoted into the `os` insert as its `id`, so it must hold
    ''' numeric text.
    ''' </summary>
    Private protocolo As String = ""
    Private sub_protocolo As Integer = 0
    Private codigo_classificacao_comercial As String = ""
    Private descricao_classificacao_comercial As String = ""
    Private id_consumidor As Integer = 0
    Private id_uc As Integer = 0
    Private id_reclamante As Integer = 0
    Private tipo_registro As String = ""
    Private tipo_instalacao As String = ""

    Public Sub New(ByVal pProtocolo As String, _
                   ByVal pCodigoClassificacaoComercial As String, _
                   ByVal pIdConsumidor As Integer, _
                   ByVal pIdUc As Integer, _
                   ByVal pIdReclamante As Integer, _
                   ByVal pTipoRegistro As String, _
                   ByVal pTipoInstalacao As String)

        ' This call is required by the designer.
        InitializeComponent()

        protocolo = pProtocolo
        codigo_classificacao_comercial = pCodigoClassificacaoComercial
        ' The description is looked up once here. It is reused both in the window title and in the
        ' `descr_class_comercial` column of the insert.
        descricao_classificacao_comercial = GetValorCampoTabela("`descricao`", "`classificacao_comercial`", "`id` = '" & codigo_classificacao_comercial & "'", "", True)
        id_consumidor = pIdConsumidor
        id_uc = pIdUc
        id_reclamante = pIdReclamante
        tipo_registro = pTipoRegistro
        tipo_instalacao = pTipoInstalacao

        ' The title reads as the code, a hyphen, then the description, for example "X -
        ' description text".
        Me.Text = pCodigoClassificacaoComercial & " - " & descricao_classificacao_comercial

        ' The first entry is the default. Its displayed text is what gets saved to
        ' `forma_contato`.
        cmbForma.SelectedIndex = 0

        'CARREGAR CONTATO

        Dim rsReclamante As New ADODB.Recordset
        Dim strSqlContato As String

        ' Types "C" and "U" read contacts from `consumidor` by consumer id, and "R" reads them
        ' from `reclamante` by claimant id. Any other type skips contact loading, leaving the four
        ' boxes empty.
        Select Case tipo_registro
            Case "C", "R", "U"
                If tipo_registro = "C" Or tipo_registro = "U" Then
                    strSqlContato = "SELECT `email`, `telefone`, `fax`, `celular` "
                    strSqlContato &= "FROM `consumidor` "
                    strSqlContato &= "WHERE `id` = " & pIdConsumidor
                Else
                    strSqlContato = "SELECT `email`, `telefone`, `fax`, `celular` "
                    strSqlContato &= "FROM `reclamante` "
                    strSqlContato &= "WHERE `id` = " & pIdReclamante
                End If

                ' The boxes are filled only when the query succeeds and returns at least one row.
                ' Otherwise they stay blank.
                If Consultar(strSqlContato, rsReclamante, True, True) Then

                    If rsReclamante.RecordCount > 0 Then
                        Me.txtEmail.Text = ValidarCampo(rsReclamante.Fields("email"), "")
                        Me.txtTelefone.Text = ValidarCampo(rsReclamante.Fields("telefone"), "")
                        Me.txtFax.Text = ValidarCampo(rsReclamante.Fields("fax"), "")
                        Me.txtCelular.Text = ValidarCampo(rsReclamante.Fields("celular"), "")
                    End If

                End If

                ' The recordset is closed whenever it ended up open, whether or not the query
                ' reported success.
                If rsReclamante.State = ADODB.ObjectStateEnum.adStateOpen Then
                    rsReclamante.Close()
                End If

        End Select

        ' The requester name comes from the same table chosen for contacts. Other record types
        ' leave `txtSolicitante` empty for the user to type.
        Select Case tipo_registro
            Case "U", "C"

                Me.txtSolicitante.Text = GetValorCampoTabela("`nome`", "`consumidor`", "`id` = " & id_consumidor, "", True)

            Case "R"

                Me.txtSolicitante.Text = GetValorCampoTabela("`nome`", "`reclamante`", "`id` = " & id_reclamante, "", True)

        End Select

        ' This logs an "I" entry for this protocol and classification when the form opens.
        ' FormClosed logs the matching "F" entry.
        InserirRegistro(protocolo, codigo_classificacao_comercial, "I", 0, 0, "", 0, "", 0, "", "")

    End Sub

    ''' <summary>
    ''' Ctrl combinations are ignored, so only a plain Escape closes the form.
    ''' </summary>
    Private Sub frmReclamacao_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.Control Then
            Exit Sub
        End If

        Select Case e.KeyCode
            Case Keys.Escape
                Me.Close()
        End Select
    End Sub

    ''' <summary>
    ''' Selecting all text on focus lets typing replace the whole field.
    ''' </summary>
    Private Sub TextBox_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMediacao.GotFocus, txtSolicitante.GotFocus, txtReclamacao.GotFocus
        sender.SelectAll()
    End Sub

    Private Sub btSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSalvar.Click

        Dim sql As String
        Dim subProtocolo As Integer = 0
        ' The deadline depends only on the classification and installation type, so it is computed
        ' before the report text is checked.
        Dim prazoAtendimento As Integer = Prazo_Atendimento(codigo_classificacao_comercial, tipo_instalacao)

        ' A report made only of spaces counts as empty and stops the save before any sub-protocol
        ' is taken.
        If Me.txtReclamacao.Text.Trim = "" Then
            MsgBox("Por favor, informe o relato do consumidor!", vbExclamation)
            Me.txtReclamacao.Focus()
            Exit Sub
        End If

        ' The next number follows both the protocol's events and its orders, as AbrirOS takes it.
        subProtocolo = ProximoSubProtocolo(protocolo)

        ' The row is built with the `INSERT ... SET column = value` form. Each assignment ends
        ' with ", " except the final `forma_abertura` one.
        sql = "insert into os set "
        sql &= "id = " & protocolo & ", "
        sql &= "id_sub = " & subProtocolo & ", "
        sql &= "data = CURRENT_TIMESTAMP(), "
        sql &= "data_ocorrencia = '" & Format(dtpOcorrencia.Value, "yyyy-MM-dd HH:mm:ss") & "', "
        sql &= "id_consumidor = " & id_consumidor & ", "
        sql &= "id_reclamante = " & id_reclamante & ", "
        ' A unit id of 0 means there is no unit, so it is stored as NULL rather than 0.
        If id_uc = 0 Then
            sql &= "id_uc = NULL, "
        Else
            sql &= "id_uc = " & id_uc & ", "
        End If
        sql &= "id_class_comercial = '" & codigo_classificacao_comercial & "', "
        sql &= "descr_class_comercial = '" & descricao_classificacao_comercial & "', "
        ' An empty installation type is stored as NULL, and any other value is stored quoted.
        sql &= "ti = " & IIf(tipo_instalacao.Length > 0, "'" & tipo_instalacao & "'", "NULL") & ", "
        sql &= "mediacao = '" & SetStringMySql(txtMediacao.Text, True) & "', "
        sql &= "`acao` = '" & SetStringMySql(Me.txtComunicacaoAcao.Text, True) & "', "
        sql &= "prazo = " & SetDoubleMySql(prazoAtendimento) & ", "


        ' `nome` is copied by subquery from the record's source table, and only "U" also copies
        ' `tipo_fase` from `uc`. Other types leave both columns unset.
        Select Case tipo_registro
            Case "U"
                sql &= "nome = (select nome from uc where id = " & id_uc & "), "
                sql &= "tipo_fase = (select tipo_fase from uc where id = " & id_uc & "), "
            Case "C"
                sql &= "nome = (select nome from consumidor where id = " & id_consumidor & "), "
            Case "R"
                sql &= "nome = (select nome from reclamante where id = " & id_reclamante & "), "
        End Select

        sql &= "solicitante = '" & SetStringMySql(txtSolicitante.Text, True) & "', "
        sql &= "historico = '" & SetStringMySql(txtReclamacao.Text, True) & "', "
        sql &= "status = 'Incluída', "
        sql &= "id_usuario = " & usuario.id & ", "
        sql &= "data_hora_usuario = CURRENT_TIMESTAMP(), "

        'Forma de contatos
        sql &= "forma_contato = '" & cmbForma.Text & "', "
        If rbEmail.Checked Then
            sql &= "forma_abertura='Email' "
        ElseIf rbOutros.Checked Then
            sql &= "forma_abertura='Outros' "
        ElseIf rbPessoalmente.Checked Then
            sql &= "forma_abertura='Pessoalmente' "
        ElseIf rbTelefone.Checked Then
            sql &= "forma_abertura='Telefone' "
        End If

        ' Contact updates, history, printing and the button change happen only if the insert
        ' succeeds.
        If Executar(sql, True, True, 0) Then

            'Atualizar dados para contato (Email, Telefone, Fax e Celular).
            Dim strUpd As String = ""

            Select Case tipo_registro
                Case "C", "R", "U"
                    ' The same table rule as the constructor applies: "C" or "U" writes to
                    ' `consumidor`, and "R" writes to `reclamante`.
                    sql = "UPDATE " & IIf(tipo_registro = "C" Or tipo_registro = "U", "`consumidor`", "`reclamante`") & " SET "

                    ' Only non-blank boxes become assignments, and a comma is prefixed once
                    ' something is already present. For example, with email blank and phone and
                    ' fax filled, the result is "`telefone` = '…' ,`fax` = '…' ".
                    If txtEmail.Text.Trim.Length > 0 Then
                        strUpd &= "`email` = '" & SetStringMySql(Trim(txtEmail.Text), True) & "' "
                    End If

                    If txtTelefone.Text.Trim.Length > 0 Then
                        strUpd &= IIf(strUpd.Trim.Length > 0, ",", "") & "`telefone` = '" & SetStringMySql(txtTelefone.Text, True) & "' "
                    End If

                    If txtCelular.Text.Trim.Length > 0 Then
                        strUpd &= IIf(strUpd.Trim.Length > 0, ",", "") & "`celular` = '" & SetStringMySql(txtCelular.Text, True) & "' "
                    End If

                    If txtFax.Text.Trim.Length > 0 Then
                        strUpd &= IIf(strUpd.Trim.Length > 0, ",", "") & "`fax` = '" & SetStringMySql(txtFax.Text, True) & "' "
                    End If

                    ' If all four boxes are blank, no UPDATE runs, so stored contact data is never
                    ' cleared from this form.
                    If strUpd.Trim.Length > 0 Then
                        strUpd &= "WHERE `id` = " & IIf(tipo_registro = "C" Or tipo_registro = "U", id_consumidor, id_reclamante) & " "
                        Executar(sql & strUpd, True, True, 0)
                    End If
            End Select

            ' The history line is tied to the same protocol and sub-protocol as the new `os` row.
            GravarHistoricoOs("RECLAMAÇÃO " & codigo_classificacao_comercial & " INCLUÍDA.", id_uc, id_consumidor, id_reclamante, protocolo, subProtocolo, "0")

            ' Answering Yes prints and leaves the form open. Answering No closes it immediately.
            If MsgBox("Reclamação registrada com sucesso." & vbNewLine & vbNewLine & "Deseja imprimir?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Salvo") = MsgBoxResult.Yes Then

                Dim frm As New Apoio.UI.frmAguarde("Aguarde! Imprimindo...")
                frm.Show(Me)

                ' Printing uses the sub-protocol just inserted, so it prints this complaint rather
                ' than an earlier one under the protocol.
                ImprimirReclamacao(Me, protocolo, subProtocolo, True)

                frm.Close()

            Else

                Me.Close()

            End If

            ' The relabel matters only on the print path, where the form stays open after saving.
            btFechar.Text = "&Fechar"

        Else
            ' On failure the form stays open with its input intact so the user can retry.
            MsgBox("Ocorreu um erro ao registrar a reclamação!", vbCritical)
        End If

    End Sub

    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' This runs on every close, whether by Escape, the button or after saving, and logs the
    ''' closing "F" entry.
    ''' </summary>
    Private Sub frmReclamacao_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        InserirRegistro(protocolo, codigo_classificacao_comercial, "F", 0, 0, "", 0, "", 0, "", "")

        ' This needs the form to have been shown with an Owner, since Owner is dereferenced
        ' directly.
        Me.Owner.BringToFront()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Formatting is stripped on entry so the user edits bare digits. LostFocus formats the value
    ''' again.
    ''' </summary>
    Private Sub txtTelefone_GotFocus(sender As Object, e As System.EventArgs) Handles txtTelefone.GotFocus, txtFax.GotFocus, txtCelular.GotFocus
        sender.Text = GetNumericFromString(sender.Text)

        sender.SelectAll()
    End Sub

    Private Sub txtTelefone_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtTelefone.KeyPress, txtFax.KeyPress, txtCelular.KeyPress
        With e
            ' Each key press in the phone, fax and mobile boxes is passed with its box to
            ' SomenteInteger.
            SomenteInteger(.KeyChar, sender, False)
        End With
    End Sub

    Private Sub txtTelefone_LostFocus(sender As Object, e As System.EventArgs) Handles txtTelefone.LostFocus, txtFax.LostFocus, txtCelular.LostFocus
        ' The digits are formatted again through FormatTelefone, with "48" as the second argument.
        sender.Text = FormatTelefone(sender.Text, "48")
    End Sub

End Class
