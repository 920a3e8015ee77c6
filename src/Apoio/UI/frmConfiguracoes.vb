Namespace Global.Apoio.UI

    ''' <summary>
    ''' Configurações da empresa em uso (tabela `configuracoes`, lida por GetConfig): lista as linhas, altera o valor,
    ''' o tipo e a descrição de uma delas ou inclui uma nova.
    ''' </summary>
    Public Class frmConfiguracoes

        Private Sub frmConfiguracoes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
            CarregarConfiguracoes("")
        End Sub

        ''' <summary>
        ''' Lista as configurações e deixa escolhida a de nome pNome (vazio = nenhuma, campos para uma nova).
        ''' </summary>
        Private Sub CarregarConfiguracoes(ByVal pNome As String)
            Dim rs As New ADODB.Recordset

            lvConfiguracoes.Items.Clear()
            If classMySQL.Consultar("SELECT `nome`, `valor`, `tipo`, `descricao` FROM `configuracoes` ORDER BY `nome`", rs, True, True) Then
                Do While Not rs.EOF
                    Dim item As ListViewItem = lvConfiguracoes.Items.Add(rs.Fields("nome").Value.ToString)
                    item.SubItems.Add(ValidarCampo(rs.Fields("valor"), "").ToString)
                    item.SubItems.Add(ValidarCampo(rs.Fields("tipo"), "").ToString)
                    item.SubItems.Add(ValidarCampo(rs.Fields("descricao"), "").ToString)
                    If item.Text = pNome Then item.Selected = True
                    rs.MoveNext()
                Loop
                rs.Close()
            End If
            ZebrarListView(lvConfiguracoes)
            If lvConfiguracoes.SelectedItems.Count = 0 Then NovaConfiguracao()
        End Sub

        Private Sub NovaConfiguracao()
            LimparForm(gbConfiguracao)
            txtNome.ReadOnly = False
        End Sub

        Private Sub lvConfiguracoes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvConfiguracoes.SelectedIndexChanged
            If lvConfiguracoes.SelectedItems.Count = 0 Then Exit Sub
            With lvConfiguracoes.SelectedItems(0)
                txtNome.Text = .Text
                txtValor.Text = .SubItems(1).Text
                txtTipo.Text = .SubItems(2).Text
                txtDescricao.Text = .SubItems(3).Text
            End With
            ' O nome é a chave que GetConfig procura: mudar o nome seria outra configuração.
            txtNome.ReadOnly = True
        End Sub

        Private Sub btNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNovo.Click
            lvConfiguracoes.SelectedItems.Clear()
            NovaConfiguracao()
            txtNome.Select()
        End Sub

        Private Sub btSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSalvar.Click
            Dim strMsg As String = TestarCampos(txtNome)
            If strMsg <> "" Then
                MsgBox(strMsg, MsgBoxStyle.Exclamation, strTituloMensagem)
                txtNome.Select()
                Exit Sub
            End If

            SetConfig(txtNome.Text.Trim, txtTipo.Text.Trim, txtValor.Text, False, txtDescricao.Text, 0, "", "")
            CarregarConfiguracoes(txtNome.Text.Trim)
        End Sub

        Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
            Me.Close()
        End Sub

    End Class

End Namespace
