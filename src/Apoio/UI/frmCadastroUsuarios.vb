Namespace Global.Apoio.UI

    ''' <summary>
    ''' Contas de usuário: `selteza`.`usuarios` (onde frmLogin procura o login e compara a senha guardada por Crypt) e as
    ''' empresas em que cada conta pode entrar neste sistema (`selteza`.`usuarios_empresas`, que frmSelecionarRegional
    ''' confere).
    ''' </summary>
    Public Class frmCadastroUsuarios

        '// banco dos perfis de menu (frmControleOuvidoria lê de lá o nome do perfil do usuário)
        Private Const strBD_Perfis As String = "nss"

        '// usuário em edição (0 = novo)
        Private intIdUsuario As Long = 0

        Private Sub frmCadastroUsuarios_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
            ' The profile list is filled before the users, and the company boxes before any user
            ' is loaded, because CarregarUsuario picks the profile by its value and ticks
            ' companies by matching their text.
            CarregaTabelaComboBox(cmbPerfilMenu, "`permissao_menu`", "`id_permissao`", "`descricao`", "", "`descricao`", "", "`" & strBD_Perfis & "`", False)
            CarregarEmpresas()
            CarregarUsuarios(0)
        End Sub

        ''' <summary>
        ''' As empresas são os bancos prefixo_empresa, com o nome em maiúsculas como frmSelecionarRegional as lista.
        ''' </summary>
        Private Sub CarregarEmpresas()
            Dim strSQL As String = "SELECT `SCHEMA_NAME` FROM `information_schema`.`SCHEMATA` WHERE LEFT(`SCHEMA_NAME`, ?) = ? ORDER BY `SCHEMA_NAME`"
            Dim rs As ADODB.Recordset

            clbEmpresas.Items.Clear()
            Try
                ' The two parameters make LEFT compare the first Len+1 characters with the prefix
                ' plus underscore. With prefix "abc", only schemas starting with "abc_" match.
                rs = classMySQL.ExecutarComParametros(strSQL, Len(strPrefixoTabelas) + 1, strPrefixoTabelas & "_")
                Do While Not rs.EOF
                    ' Mid from Len+2 drops the prefix and underscore, so "abc_norte" shows as
                    ' "NORTE". CarregarUsuario matches in upper case, and btSalvar writes LCase of
                    ' this text back.
                    clbEmpresas.Items.Add(UCase(Mid(rs.Fields(0).Value.ToString, Len(strPrefixoTabelas) + 2)))
                    rs.MoveNext()
                Loop
                rs.Close()
            Catch ex As Exception
                classMySQL.TratarErro("frmCadastroUsuarios", strSQL, ex, True, True)
            End Try
        End Sub

        ''' <summary>
        ''' Lista os usuários e deixa escolhido o de id pIdUsuario (0 = nenhum, campos para um novo).
        ''' </summary>
        Private Sub CarregarUsuarios(ByVal pIdUsuario As Long)
            ' Consultar fills the recordset it is given, so one is created here instead of
            ' received.
            Dim rs As New ADODB.Recordset

            lvUsuarios.Items.Clear()
            If classMySQL.Consultar("SELECT `id`, `login`, `nome`, `administrador`, `ultimo_acesso` FROM `selteza`.`usuarios` ORDER BY `login`", rs, True, True) Then
                Do While Not rs.EOF
                    Dim item As ListViewItem = lvUsuarios.Items.Add(ValidarCampo(rs.Fields("login"), "").ToString)
                    item.SubItems.Add(ValidarCampo(rs.Fields("nome"), "").ToString)
                    item.SubItems.Add(IIf(CBool(ValidarCampo(rs.Fields("administrador"), 0)), "Sim", "Não"))
                    item.SubItems.Add(If(IsDBNull(rs.Fields("ultimo_acesso").Value), "", Format(rs.Fields("ultimo_acesso").Value, "dd/MM/yyyy HH:mm")))
                    ' The Tag carries the row id that lvUsuarios_SelectedIndexChanged passes to
                    ' CarregarUsuario.
                    item.Tag = CLng(rs.Fields("id").Value)
                    ' Selecting the item raises SelectedIndexChanged, which loads that user into
                    ' the fields.
                    If item.Tag = pIdUsuario Then item.Selected = True
                    rs.MoveNext()
                Loop
                rs.Close()
            End If
            ZebrarListView(lvUsuarios)
            ' With no row selected, the fields are reset for a new account, and intIdUsuario goes
            ' back to 0.
            If lvUsuarios.SelectedItems.Count = 0 Then NovoUsuario()
        End Sub

        Private Sub NovoUsuario()
            ' Zero makes btSalvar insert instead of update.
            intIdUsuario = 0
            LimparForm(gbUsuario)
            For i As Integer = 0 To clbEmpresas.Items.Count - 1
                clbEmpresas.SetItemChecked(i, False)
            Next
        End Sub

        Private Sub CarregarUsuario(ByVal pIdUsuario As Long)
            Dim strSQL As String = "SELECT `login`, `nome`, `senha`, `administrador`, `perfil_menu` FROM `selteza`.`usuarios` WHERE `id` = ?"
            Dim rs As ADODB.Recordset
            Dim empresas As New List(Of String)

            ' The fields and company boxes are reset first. If the id is not found, the form stays
            ' as a new account with intIdUsuario at 0.
            NovoUsuario()
            Try
                rs = classMySQL.ExecutarComParametros(strSQL, pIdUsuario)
                If Not rs.EOF Then
                    intIdUsuario = pIdUsuario
                    txtLogin.Text = ValidarCampo(rs.Fields("login"), "").ToString
                    txtNome.Text = ValidarCampo(rs.Fields("nome"), "").ToString
                    ' The stored value goes through Crypt before it is shown. btSalvar sends the
                    ' box text through Crypt again and always rewrites the column, even if the
                    ' password was not touched.
                    txtSenha.Text = Crypt(ValidarCampo(rs.Fields("senha"), "").ToString)
                    chkAdministrador.Checked = CBool(ValidarCampo(rs.Fields("administrador"), 0))
                    cmbPerfilMenu.SelectedIndex = GetSelectedIndexComboBoxDDS(cmbPerfilMenu, ValidarCampo(rs.Fields("perfil_menu"), 0))
                End If
                rs.Close()

                ' Only permission-1 rows for this system's id count. Rows for other systems are
                ' ignored, just as btSalvar leaves them untouched.
                strSQL = "SELECT `empresa` FROM `selteza`.`usuarios_empresas` WHERE `id_usuario` = ? AND `id_sistema` = ? AND `id_permissao` = 1"
                rs = classMySQL.ExecutarComParametros(strSQL, pIdUsuario, GetIdSistema(strPrefixoTabelas & "_"))
                Do While Not rs.EOF
                    empresas.Add(UCase(ValidarCampo(rs.Fields("empresa"), "").ToString))
                    rs.MoveNext()
                Loop
                rs.Close()
            Catch ex As Exception
                classMySQL.TratarErro("frmCadastroUsuarios", strSQL, ex, True, True)
            End Try
            ' This runs outside the Try, so after a failure the boxes still reflect whatever was
            ' read. The stored names were upper-cased to match the list text.
            For i As Integer = 0 To clbEmpresas.Items.Count - 1
                clbEmpresas.SetItemChecked(i, empresas.Contains(clbEmpresas.Items(i).ToString))
            Next
        End Sub

        Private Sub lvUsuarios_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvUsuarios.SelectedIndexChanged
            ' Clearing the selection (btNovo, reloads) also raises this event. The zero count
            ' stops it so the fields are not reloaded.
            If lvUsuarios.SelectedItems.Count = 0 Then Exit Sub
            CarregarUsuario(CLng(lvUsuarios.SelectedItems(0).Tag))
        End Sub

        Private Sub cmbPerfilMenu_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbPerfilMenu.KeyDown
            ' Delete tira o perfil: o usuário fica sem perfil de menu (0).
            If e.KeyCode = Keys.Delete OrElse e.KeyCode = Keys.Back Then cmbPerfilMenu.SelectedIndex = -1
        End Sub

        Private Sub btNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNovo.Click
            ' Clearing first keeps a later click on the same row firing SelectedIndexChanged.
            lvUsuarios.SelectedItems.Clear()
            NovoUsuario()
            txtLogin.Select()
        End Sub

        Private Sub btSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSalvar.Click
            Dim strSQL As String = ""
            ' Computed once, so the delete and the inserts of company rows use the same system id.
            Dim intIdSistemaEmpresas As Integer = GetIdSistema(strPrefixoTabelas & "_")
            Dim idUsuario As Long = intIdUsuario
            Dim rs As ADODB.Recordset

            ' TestarCampos returns an empty string when all three boxes pass.
            Dim strMsg As String = TestarCampos(txtLogin, txtNome, txtSenha)
            If strMsg <> "" Then
                MsgBox(strMsg, MsgBoxStyle.Exclamation, strTituloMensagem)
                Exit Sub
            End If

            ' frmLogin procura a conta pelo login: com dois iguais, só a primeira entraria.
            Try
                ' Excluding the account's own id lets an edit keep its login. For a new account
                ' idUsuario is 0, so every row counts.
                strSQL = "SELECT COUNT(*) FROM `selteza`.`usuarios` WHERE `login` = ? AND `id` <> ?"
                rs = classMySQL.ExecutarComParametros(strSQL, txtLogin.Text.Trim, idUsuario)
                If CLng(rs.Fields(0).Value) > 0 Then
                    MsgBox("Já existe um usuário com o login `" & txtLogin.Text.Trim & "`.", MsgBoxStyle.Exclamation, strTituloMensagem)
                    txtLogin.Select()
                    Exit Sub
                End If

                ' The user row and its company rows commit together. Any failure below rolls both
                ' back.
                classMySQL.StartTransaction()
                If idUsuario = 0 Then
                    strSQL = "INSERT INTO `selteza`.`usuarios` (`login`, `nome`, `senha`, `administrador`, `perfil_menu`) VALUES (?, ?, ?, ?, ?)"
                    classMySQL.ExecutarComParametros(strSQL, txtLogin.Text.Trim, txtNome.Text.Trim, Crypt(txtSenha.Text), IIf(chkAdministrador.Checked, 1, 0), CLng(GetValorComboBoxDDS(cmbPerfilMenu, 0)))
                    strSQL = "SELECT LAST_INSERT_ID()"
                    ' LAST_INSERT_ID gives the id just generated. It is needed as id_usuario for
                    ' the company rows.
                    idUsuario = CLng(classMySQL.ExecutarComParametros(strSQL).Fields(0).Value)
                Else
                    strSQL = "UPDATE `selteza`.`usuarios` SET `login` = ?, `nome` = ?, `senha` = ?, `administrador` = ?, `perfil_menu` = ? WHERE `id` = ?"
                    classMySQL.ExecutarComParametros(strSQL, txtLogin.Text.Trim, txtNome.Text.Trim, Crypt(txtSenha.Text), IIf(chkAdministrador.Checked, 1, 0), CLng(GetValorComboBoxDDS(cmbPerfilMenu, 0)), idUsuario)
                End If

                ' As empresas marcadas, com permissão, neste sistema; as de outros sistemas ficam como estão.
                strSQL = "DELETE FROM `selteza`.`usuarios_empresas` WHERE `id_usuario` = ? AND `id_sistema` = ?"
                ' The company rows are replaced wholesale: delete this system's rows, then insert
                ' one per ticked box.
                classMySQL.ExecutarComParametros(strSQL, idUsuario, intIdSistemaEmpresas)
                strSQL = "INSERT INTO `selteza`.`usuarios_empresas` (`id_usuario`, `empresa`, `id_permissao`, `id_sistema`) VALUES (?, ?, 1, ?)"
                For Each empresa As Object In clbEmpresas.CheckedItems
                    classMySQL.ExecutarComParametros(strSQL, idUsuario, LCase(empresa.ToString), intIdSistemaEmpresas)
                Next
                classMySQL.Commit()
            Catch ex As Exception
                classMySQL.Rollback()
                classMySQL.TratarErro("frmCadastroUsuarios", strSQL, ex, True, True)
                ' Leaving here skips the reload, so the typed values stay on screen.
                Exit Sub
            End Try

            ' Reloading reselects the saved account by id. The selection event then refreshes the
            ' fields and sets intIdUsuario.
            CarregarUsuarios(idUsuario)
        End Sub

        Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
            Me.Close()
        End Sub

    End Class

End Namespace
