Namespace Global.Apoio.UI

    ''' <summary>
    ''' Perfis de menu: o nome do perfil fica em `permissao_menu` (banco nss, onde frmControleOuvidoria o lê) e, para
    ''' este sistema, os itens do menu recebido (pelo Name) que o perfil desabilita ficam em
    ''' `selteza`.`permissao_menu_det`, as linhas que frmPrincipal.confMenus aplica, em ordem de id_detalhe, ao usuário
    ''' do perfil.
    ''' </summary>
    Public Class frmCadastroPermissaoMenu

        '// banco dos perfis de menu (frmControleOuvidoria lê de lá o nome do perfil do usuário)
        Private Const strBD_Perfis As String = "nss"

        Private pMenu As MenuStrip

        Public Sub New(ByVal pMenuPrincipal As MenuStrip)
            InitializeComponent()
            pMenu = pMenuPrincipal
        End Sub

        Private Sub frmCadastroPermissaoMenu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
            tvMenus.Nodes.Clear()
            AdicionarItens(pMenu.Items, tvMenus.Nodes)
            tvMenus.ExpandAll()
            CarregarPerfis(0)
        End Sub

        ''' <summary>
        ''' Um nó (chave = Name do item) para cada item com nome, separadores inclusive, como setMenuEnabled os percorre.
        ''' </summary>
        Private Sub AdicionarItens(ByVal pItens As ToolStripItemCollection, ByVal pNos As TreeNodeCollection)
            For Each item As ToolStripItem In pItens
                Dim nos As TreeNodeCollection = pNos
                If item.Name <> "" Then
                    Dim no As TreeNode = pNos.Add(item.Name, IIf(TypeOf item Is ToolStripSeparator, "――――――――", item.Text.Replace("&", "")))
                    no.Checked = True
                    nos = no.Nodes
                End If
                If TypeOf item Is ToolStripDropDownItem Then AdicionarItens(CType(item, ToolStripDropDownItem).DropDownItems, nos)
            Next
        End Sub

        '// todos os nós, na ordem da árvore (a ordem em que as linhas são gravadas)
        Private Function TodosNos(ByVal pNos As TreeNodeCollection) As List(Of TreeNode)
            Dim lista As New List(Of TreeNode)
            For Each no As TreeNode In pNos
                lista.Add(no)
                lista.AddRange(TodosNos(no.Nodes))
            Next
            Return lista
        End Function

        ''' <summary>
        ''' Lista os perfis e deixa escolhido o de id pIdPermissao (0 = nenhum, campos para um novo).
        ''' </summary>
        Private Sub CarregarPerfis(ByVal pIdPermissao As Long)
            CarregaTabelaComboBox(cmbPerfil, "`permissao_menu`", "`id_permissao`", "`descricao`", "", "`descricao`", "", "`" & strBD_Perfis & "`", False)
            cmbPerfil.SelectedIndex = GetSelectedIndexComboBoxDDS(cmbPerfil, pIdPermissao)
            If cmbPerfil.SelectedIndex = -1 Then NovoPerfil()
        End Sub

        Private Sub NovoPerfil()
            txtDescricao.Clear()
            For Each no As TreeNode In TodosNos(tvMenus.Nodes)
                no.Checked = True
            Next
        End Sub

        Private Sub cmbPerfil_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPerfil.SelectedIndexChanged
            Dim strSQL As String = "SELECT `name`, `habilitado` FROM `selteza`.`permissao_menu_det` WHERE `id_sistema` = ? AND `id_permissao` = ? ORDER BY `id_detalhe`"
            Dim habilitados As New Dictionary(Of String, Boolean)
            Dim rs As ADODB.Recordset

            If cmbPerfil.SelectedIndex = -1 Then Exit Sub
            txtDescricao.Text = GetValorComboBoxDDS(cmbPerfil, 1)
            Try
                rs = classMySQL.ExecutarComParametros(strSQL, intIdSistema, GetValorComboBoxDDS(cmbPerfil, 0))
                Do While Not rs.EOF
                    ' Como em confMenus, a última linha de um mesmo nome é a que vale.
                    habilitados(ValidarCampo(rs.Fields("name"), "").ToString) = CBool(ValidarCampo(rs.Fields("habilitado"), 0))
                    rs.MoveNext()
                Loop
                rs.Close()
            Catch ex As Exception
                classMySQL.TratarErro("frmCadastroPermissaoMenu", strSQL, ex, True, True)
            End Try
            For Each no As TreeNode In TodosNos(tvMenus.Nodes)
                no.Checked = Not habilitados.ContainsKey(no.Name) OrElse habilitados(no.Name)
            Next
        End Sub

        Private Sub btNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNovo.Click
            cmbPerfil.SelectedIndex = -1
            NovoPerfil()
            txtDescricao.Select()
        End Sub

        ''' <summary>
        ''' Grava o nome do perfil e, no lugar das linhas que ele tinha neste sistema, uma linha por item desmarcado.
        ''' </summary>
        Private Sub btSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSalvar.Click
            Dim strPerfis As String = "`" & strBD_Perfis & "`.`permissao_menu`"
            Dim idPermissao As Long = CLng(GetValorComboBoxDDS(cmbPerfil, 0))
            Dim strSQL As String = ""
            Dim idDetalhe As Long
            Dim valores As New List(Of Object)
            Dim marcadores As New List(Of String)

            Dim strMsg As String = TestarCampos(txtDescricao)
            If strMsg <> "" Then
                MsgBox(strMsg, MsgBoxStyle.Exclamation, strTituloMensagem)
                txtDescricao.Select()
                Exit Sub
            End If

            Try
                classMySQL.StartTransaction()
                If idPermissao = 0 Then
                    strSQL = "SELECT IFNULL(MAX(`id_permissao`), 0) + 1 FROM " & strPerfis
                    idPermissao = CLng(classMySQL.ExecutarComParametros(strSQL).Fields(0).Value)
                    strSQL = "INSERT INTO " & strPerfis & " (`id_permissao`, `descricao`) VALUES (?, ?)"
                    classMySQL.ExecutarComParametros(strSQL, idPermissao, txtDescricao.Text.Trim)
                Else
                    strSQL = "UPDATE " & strPerfis & " SET `descricao` = ? WHERE `id_permissao` = ?"
                    classMySQL.ExecutarComParametros(strSQL, txtDescricao.Text.Trim, idPermissao)
                End If

                strSQL = "DELETE FROM `selteza`.`permissao_menu_det` WHERE `id_sistema` = ? AND `id_permissao` = ?"
                classMySQL.ExecutarComParametros(strSQL, intIdSistema, idPermissao)

                ' Só os itens desmarcados ganham linha (habilitado = 0): um item marcado fica como frmPrincipal o deixa,
                ' pois confMenus roda depois de o Load esconder os menus de administração de quem não é admin, e uma
                ' linha habilitado = 1 os mostraria. id_detalhe segue o último da tabela, na ordem dos itens no menu.
                strSQL = "SELECT IFNULL(MAX(`id_detalhe`), 0) FROM `selteza`.`permissao_menu_det`"
                idDetalhe = CLng(classMySQL.ExecutarComParametros(strSQL).Fields(0).Value)
                For Each no As TreeNode In TodosNos(tvMenus.Nodes)
                    If no.Checked Then Continue For
                    idDetalhe += 1
                    marcadores.Add("(?, ?, ?, ?, 0)")
                    valores.AddRange(New Object() {intIdSistema, idPermissao, idDetalhe, no.Name})
                Next
                If marcadores.Count > 0 Then
                    strSQL = "INSERT INTO `selteza`.`permissao_menu_det` (`id_sistema`, `id_permissao`, `id_detalhe`, `name`, `habilitado`) VALUES " & String.Join(", ", marcadores)
                    classMySQL.ExecutarComParametros(strSQL, valores.ToArray)
                End If
                classMySQL.Commit()
            Catch ex As Exception
                classMySQL.Rollback()
                classMySQL.TratarErro("frmCadastroPermissaoMenu", strSQL, ex, True, True)
                Exit Sub
            End Try

            CarregarPerfis(idPermissao)
        End Sub

        Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
            Me.Close()
        End Sub

    End Class

End Namespace
