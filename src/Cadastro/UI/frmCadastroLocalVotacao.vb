Namespace Global.Cadastro.UI

    ''' <summary>
    ''' Local de votação do associado da cooperativa, em `eleicao_local` pelo `id_consumidor` ou pelo `id_reclamante` (o
    ''' outro fica 0, como a conclusão da ligação nova o deixa). A ligação nova, a alteração de carga e a transferência
    ''' abrem com o código de quem ainda não tem local (consumidor no primeiro argumento, reclamante no segundo); o menu
    ''' abre com (0, 0) e o código é digitado.
    ''' </summary>
    Public Class frmCadastroLocalVotacao

        Private id_consumidor As Integer = 0
        Private id_reclamante As Integer = 0

        Public Sub New(ByVal pIdConsumidor As Integer, ByVal pIdReclamante As Integer)

            InitializeComponent()

            id_consumidor = pIdConsumidor
            id_reclamante = pIdReclamante

        End Sub

        Private Sub frmCadastroLocalVotacao_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
            If Me.Owner IsNot Nothing Then Me.Icon = Me.Owner.Icon

            CarregarLocais()

            ' Aberto para um consumidor ou reclamante: só o local se altera.
            If id_consumidor > 0 OrElse id_reclamante > 0 Then
                rbReclamante.Checked = (id_consumidor = 0)
                txtCodigo.Text = IIf(id_consumidor > 0, id_consumidor, id_reclamante)
                gpbConsumidor.Enabled = False
                Localizar()
            End If
        End Sub

        '// os locais já cadastrados, para escolher (ou digitar um novo)
        Private Sub CarregarLocais()
            Dim rs As New ADODB.Recordset

            cmbLocalVotacao.Items.Clear()
            If classMySQL.Consultar("SELECT DISTINCT `descricao_local_votacao` FROM `eleicao_local` WHERE `descricao_local_votacao` <> '' ORDER BY 1", rs, True, True) Then
                Do While Not rs.EOF
                    cmbLocalVotacao.Items.Add(rs.Fields(0).Value.ToString)
                    rs.MoveNext()
                Loop
                rs.Close()
            End If
        End Sub

        '// tabela de quem é o código: `consumidor` ou `reclamante` (e a coluna dele em `eleicao_local`)
        Private Function Tabela() As String
            Return IIf(rbReclamante.Checked, "reclamante", "consumidor")
        End Function

        ''' <summary>
        ''' Mostra o nome do consumidor/reclamante do código e o local que ele já tem.
        ''' </summary>
        Private Sub Localizar()
            txtNome.Clear()
            cmbLocalVotacao.Text = ""
            If Not IsNumeric(txtCodigo.Text) Then Exit Sub

            txtNome.Text = Convert.ToString(classPrincipal.LerValor(Me.Name, "SELECT `nome` FROM `" & Tabela() & "` WHERE `id` = ?", Nothing, CLng(txtCodigo.Text)))
            cmbLocalVotacao.Text = Convert.ToString(classPrincipal.LerValor(Me.Name, "SELECT `descricao_local_votacao` FROM `eleicao_local` WHERE `id_" & Tabela() & "` = ? LIMIT 1", Nothing, CLng(txtCodigo.Text)))
        End Sub

        Private Sub txtCodigo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigo.KeyDown
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                Localizar()
            End If
        End Sub

        Private Sub txtCodigo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo.KeyPress
            classPrincipal.SomenteInteger(e.KeyChar, txtCodigo, False)
        End Sub

        Private Sub rbReclamante_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbReclamante.CheckedChanged
            If txtCodigo.Text <> "" Then Localizar()
        End Sub

        Private Sub btSalvar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btSalvar.Click
            Salvar()
        End Sub

        Private Sub Salvar()
            Dim msg As String = classPrincipal.TestarCampos(txtCodigo, cmbLocalVotacao)
            Dim codigo As Long
            Dim strSQL As String = ""

            If msg.Length > 0 Then
                MsgBox(msg, MsgBoxStyle.Exclamation, "Informação requerida")
                Exit Sub
            End If

            codigo = CLng(Val(txtCodigo.Text))
            If CInt(classPrincipal.LerValor(Me.Name, "SELECT COUNT(*) FROM `" & Tabela() & "` WHERE `id` = ?", Nothing, codigo)) = 0 Then
                MsgBox(IIf(rbReclamante.Checked, "O reclamante ", "O consumidor ") & codigo & " não foi encontrado!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            Try
                If CInt(classPrincipal.LerValor(Me.Name, "SELECT COUNT(*) FROM `eleicao_local` WHERE `id_" & Tabela() & "` = ?", Nothing, codigo)) > 0 Then
                    strSQL = "UPDATE `eleicao_local` SET `descricao_local_votacao` = ? WHERE `id_" & Tabela() & "` = ?"
                    classMySQL.ExecutarComParametros(strSQL, cmbLocalVotacao.Text.Trim, codigo)
                Else
                    strSQL = "INSERT INTO `eleicao_local` (`descricao_local_votacao`, `id_consumidor`, `id_reclamante`) VALUES (?, ?, ?)"
                    classMySQL.ExecutarComParametros(strSQL, cmbLocalVotacao.Text.Trim, IIf(rbReclamante.Checked, 0, codigo), IIf(rbReclamante.Checked, codigo, 0))
                End If
            Catch ex As Exception
                classMySQL.TratarErro("frmCadastroLocalVotacao", strSQL, ex, True, True)
                Exit Sub
            End Try

            MsgBox("Local de votação gravado com sucesso!", MsgBoxStyle.Information)

            ' Do menu a tela continua aberta para o próximo código.
            If gpbConsumidor.Enabled Then
                txtCodigo.Clear()
                txtNome.Clear()
                CarregarLocais()
                cmbLocalVotacao.Text = ""
                txtCodigo.Select()
            Else
                Close()
            End If
        End Sub

        Private Sub btCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btCancelar.Click
            Close()
        End Sub

    End Class

End Namespace
