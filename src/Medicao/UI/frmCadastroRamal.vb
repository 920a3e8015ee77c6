Namespace Global.Medicao.UI

    ''' <summary>
    ''' Ramais (`ramal` do banco da medição): o material do almoxarifado que cada um é (id_almox, com a descrição
    ''' copiada em descricao_almox), a formação, as fases, o tipo de ligação ('A' aérea, 'S' subterrânea) e se está
    ''' ativo. Um ramal novo fica vago (situacao 'V') até a conclusão de uma OS o instalar ('I').
    ''' Aberto pelo menu de cadastros e pelo botão de ramal novo das telas de conclusão de OS: quando o formulário de
    ''' origem tem LocalizarRamal(id), o ramal ativo salvo ou escolhido na lista é passado a ele e esta tela se fecha.
    ''' </summary>
    Public Class frmCadastroRamal

        Private strBD_Medicao As String = ""
        Private strBD_Almox As String = ""
        '// formulário que abriu esta tela (recebe o ramal em LocalizarRamal, quando o tem)
        Private formOrigem As Form
        '// o ramal mostrado estava ativo no banco
        Private ativoLido As Boolean = False

        ''' <summary>
        ''' Os bancos chegam como os chamadores os passam; os de vida e da empresa não são usados aqui.
        ''' </summary>
        Public Sub New(ByVal pStrBD_Medicao As String, ByVal pStrBD_Almox As String, ByVal pStrBD_Vida As String, ByVal pStrBancoDados As String, ByVal pFormOrigem As Form)

            ' Chamada necessária pelo Windows Form Designer.
            InitializeComponent()

            strBD_Medicao = pStrBD_Medicao
            strBD_Almox = pStrBD_Almox
            formOrigem = pFormOrigem

        End Sub

        '// o formulário de origem recebe o ramal
        Private Function DevolveRamal() As Boolean
            Return formOrigem IsNot Nothing AndAlso formOrigem.GetType.GetMethod("LocalizarRamal") IsNot Nothing
        End Function

        Private Function TabelaRamal() As String
            Return "`" & strBD_Medicao & "`.`ramal`"
        End Function

        Private Sub frmCadastroRamal_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
            If Me.Owner IsNot Nothing Then Me.Icon = Me.Owner.Icon
            btSelecionar.Visible = DevolveRamal()
            CarregaFormacao()
            Listar()
            Limpar()
        End Sub

        Private Sub frmCadastroRamal_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
            If Me.Owner IsNot Nothing Then Me.Owner.BringToFront()
        End Sub

        '// as formações cadastradas; o ramal guarda a descrição (descricao_formacao)
        Private Sub CarregaFormacao()
            Dim strSQL As String = "SELECT `descricao` FROM `" & strBD_Medicao & "`.`formacao` ORDER BY `descricao`"
            cmbFormacao.Items.Clear()
            Try
                Dim rs As ADODB.Recordset = classMySQL.ExecutarComParametros(strSQL)
                While Not rs.EOF
                    cmbFormacao.Items.Add(rs.Fields("descricao").Value.ToString)
                    rs.MoveNext()
                End While
            Catch ex As Exception
                classMySQL.TratarErro("CarregaFormacao", strSQL, ex, True, True)
            End Try
        End Sub

        ''' <summary>
        ''' Lista os ramais, os mais novos primeiro; o texto de pesquisa acha pelo código ou pelo material.
        ''' </summary>
        Private Sub Listar()
            Dim strSQL As String = "SELECT `id`, `descricao_almox`, `fase_a`, `fase_b`, `fase_c`, `fase_n`, `tipo_ligacao`, " &
                                   "`descricao_formacao`, `situacao`, `ativo` FROM " & TabelaRamal() & " "
            Dim valores As New List(Of Object)
            If txtPesquisa.Text.Trim <> "" Then
                strSQL &= "WHERE `id` = ? OR `descricao_almox` LIKE ? "
                valores.Add(Val(txtPesquisa.Text))
                valores.Add("%" & txtPesquisa.Text.Trim & "%")
            End If
            strSQL &= "ORDER BY `id` DESC"

            lvRamais.BeginUpdate()
            lvRamais.Items.Clear()
            Try
                Dim rs As ADODB.Recordset = classMySQL.ExecutarComParametros(strSQL, valores.ToArray)
                While Not rs.EOF
                    Dim item As New ListViewItem(rs.Fields("id").Value.ToString)
                    item.SubItems.Add(rs.Fields("descricao_almox").Value.ToString)
                    item.SubItems.Add(Fases(rs))
                    item.SubItems.Add(IIf(rs.Fields("tipo_ligacao").Value.ToString = "A", "Aérea", "Subterrânea"))
                    item.SubItems.Add(rs.Fields("descricao_formacao").Value.ToString)
                    item.SubItems.Add(rs.Fields("situacao").Value.ToString)
                    item.SubItems.Add(IIf(Val(rs.Fields("ativo").Value.ToString) <> 0, "Sim", "Não"))
                    item.Tag = rs.Fields("id").Value
                    lvRamais.Items.Add(item)
                    rs.MoveNext()
                End While
            Catch ex As Exception
                classMySQL.TratarErro("Listar", strSQL, ex, True, True)
            End Try
            lvRamais.EndUpdate()
            classPrincipal.ZebrarListView(lvRamais)
        End Sub

        '// as fases ligadas, na ordem A, B, C, N
        Private Function Fases(ByVal rs As ADODB.Recordset) As String
            Dim texto As String = ""
            For Each fase As String In {"a", "b", "c", "n"}
                If Val(rs.Fields("fase_" & fase).Value.ToString) <> 0 Then texto &= UCase(fase)
            Next
            Return texto
        End Function

        '// prepara um ramal novo
        Private Sub Limpar()
            txtCodigo.Clear()
            txtCodigoAlmox.Clear()
            txtDescricaoAlmox.Clear()
            cmbFormacao.SelectedIndex = -1
            cmbTipoLigacao.SelectedIndex = -1
            chkFaseA.Checked = False
            chkFaseB.Checked = False
            chkFaseC.Checked = False
            chkFaseN.Checked = False
            chkAtivo.Checked = True
            ativoLido = False
            txtCodigoAlmox.Select()
        End Sub

        Private Sub MostrarRamal(ByVal pIdRamal As Long)
            Dim strSQL As String = "SELECT * FROM " & TabelaRamal() & " WHERE `id` = ?"
            Limpar()
            Try
                Dim rs As ADODB.Recordset = classMySQL.ExecutarComParametros(strSQL, pIdRamal)
                If Not rs.EOF Then
                    txtCodigo.Text = rs.Fields("id").Value.ToString
                    txtCodigoAlmox.Text = rs.Fields("id_almox").Value.ToString
                    txtDescricaoAlmox.Text = rs.Fields("descricao_almox").Value.ToString
                    '// uma formação fora da lista (de um ramal importado) fica como está
                    Dim formacao As String = rs.Fields("descricao_formacao").Value.ToString
                    If formacao <> "" AndAlso cmbFormacao.FindStringExact(formacao) < 0 Then cmbFormacao.Items.Add(formacao)
                    cmbFormacao.SelectedIndex = cmbFormacao.FindStringExact(formacao)
                    Select Case rs.Fields("tipo_ligacao").Value.ToString
                        Case "A"
                            cmbTipoLigacao.SelectedIndex = 0
                        Case "S"
                            cmbTipoLigacao.SelectedIndex = 1
                    End Select
                    chkFaseA.Checked = Val(rs.Fields("fase_a").Value.ToString) <> 0
                    chkFaseB.Checked = Val(rs.Fields("fase_b").Value.ToString) <> 0
                    chkFaseC.Checked = Val(rs.Fields("fase_c").Value.ToString) <> 0
                    chkFaseN.Checked = Val(rs.Fields("fase_n").Value.ToString) <> 0
                    ativoLido = Val(rs.Fields("ativo").Value.ToString) <> 0
                    chkAtivo.Checked = ativoLido
                End If
            Catch ex As Exception
                classMySQL.TratarErro("MostrarRamal", strSQL, ex, True, True)
            End Try
        End Sub

        Private Sub lvRamais_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvRamais.SelectedIndexChanged
            If lvRamais.SelectedItems.Count = 0 Then Exit Sub
            MostrarRamal(CLng(lvRamais.SelectedItems(0).Tag))
        End Sub

        Private Sub lvRamais_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvRamais.DoubleClick
            If btSelecionar.Visible Then btSelecionar.PerformClick()
        End Sub

        Private Sub txtPesquisa_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPesquisa.KeyDown
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                Listar()
            End If
        End Sub

        ''' <summary>
        ''' Material do almoxarifado pelo código (chamado também pela pesquisa de materiais); código que não existe
        ''' deixa o material em branco.
        ''' </summary>
        Public Sub LocalizarMaterial(ByVal id As Double)
            Dim descricao As Object = Nothing
            Dim strSQL As String = "SELECT `descricao` FROM `" & strBD_Almox & "`.`material` WHERE `id` = ?"
            txtCodigoAlmox.Clear()
            txtDescricaoAlmox.Clear()
            Try
                Dim rs As ADODB.Recordset = classMySQL.ExecutarComParametros(strSQL, id)
                If Not rs.EOF Then descricao = rs.Fields("descricao").Value
            Catch ex As Exception
                classMySQL.TratarErro("LocalizarMaterial", strSQL, ex, True, True)
            End Try
            If descricao IsNot Nothing Then
                txtCodigoAlmox.Text = CStr(id)
                txtDescricaoAlmox.Text = descricao.ToString
                cmbFormacao.Select()
            Else
                txtCodigoAlmox.Select()
            End If
        End Sub

        Private Sub txtCodigoAlmox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigoAlmox.KeyDown
            If e.KeyCode = Keys.Enter And txtCodigoAlmox.Text.Length > 0 Then
                e.SuppressKeyPress = True
                LocalizarMaterial(CDbl(txtCodigoAlmox.Text))
            ElseIf e.KeyCode = Keys.F3 Then
                btPesqAlmox.PerformClick()
            End If
        End Sub

        Private Sub txtCodigoAlmox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigoAlmox.KeyPress
            classPrincipal.SomenteInteger(e.KeyChar)
        End Sub

        Private Sub txtCodigoAlmox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoAlmox.TextChanged
            '// o código digitado só vale depois de localizado
            txtDescricaoAlmox.Clear()
        End Sub

        Private Sub btPesqAlmox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesqAlmox.Click
            MelreLia.modPesquisa.PesquisarMaterialAlmox(Me, "LocalizarMaterial", "")
        End Sub

        Private Sub btNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNovo.Click
            lvRamais.SelectedItems.Clear()
            Limpar()
        End Sub

        ''' <summary>
        ''' Inclui o ramal novo ou altera o escolhido; material, tipo de ligação e ao menos uma fase são obrigatórios.
        ''' </summary>
        Private Sub btSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSalvar.Click
            If txtDescricaoAlmox.Text = "" Then
                MsgBox("Informe o material do almoxarifado do ramal.", MsgBoxStyle.Exclamation, "Atenção")
                txtCodigoAlmox.Select()
                Exit Sub
            End If
            If cmbTipoLigacao.SelectedIndex < 0 Then
                MsgBox("Informe o tipo de ligação do ramal.", MsgBoxStyle.Exclamation, "Atenção")
                cmbTipoLigacao.Select()
                Exit Sub
            End If
            If Not (chkFaseA.Checked Or chkFaseB.Checked Or chkFaseC.Checked Or chkFaseN.Checked) Then
                MsgBox("Informe as fases do ramal.", MsgBoxStyle.Exclamation, "Atenção")
                chkFaseA.Select()
                Exit Sub
            End If

            Dim valores As New List(Of Object) From {
                CLng(txtCodigoAlmox.Text), txtDescricaoAlmox.Text,
                IIf(cmbFormacao.SelectedIndex < 0, DBNull.Value, cmbFormacao.Text),
                IIf(chkFaseA.Checked, 1, 0), IIf(chkFaseB.Checked, 1, 0), IIf(chkFaseC.Checked, 1, 0), IIf(chkFaseN.Checked, 1, 0),
                Strings.Left(cmbTipoLigacao.Text, 1), IIf(chkAtivo.Checked, 1, 0)}
            Dim strSQL As String
            Dim idRamal As Long
            If txtCodigo.Text = "" Then
                strSQL = "INSERT INTO " & TabelaRamal() & " (`id_almox`, `descricao_almox`, `descricao_formacao`, `fase_a`, `fase_b`, " &
                         "`fase_c`, `fase_n`, `tipo_ligacao`, `ativo`, `situacao`) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, 'V')"
            Else
                idRamal = CLng(txtCodigo.Text)
                strSQL = "UPDATE " & TabelaRamal() & " SET `id_almox` = ?, `descricao_almox` = ?, `descricao_formacao` = ?, `fase_a` = ?, " &
                         "`fase_b` = ?, `fase_c` = ?, `fase_n` = ?, `tipo_ligacao` = ?, `ativo` = ? WHERE `id` = ?"
                valores.Add(idRamal)
            End If
            If Not classPrincipal.ExecutarParametros("Salvar", strSQL, valores.ToArray) Then Exit Sub
            If txtCodigo.Text = "" Then idRamal = classPrincipal.GetLastInsertID(TabelaRamal())

            If DevolveRamal() AndAlso chkAtivo.Checked Then
                Devolver(idRamal)
            Else
                Listar()
                MostrarRamal(idRamal)
            End If
        End Sub

        ''' <summary>
        ''' Passa o ramal escolhido na lista ao formulário de origem; os inativos não são oferecidos por ele.
        ''' </summary>
        Private Sub btSelecionar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSelecionar.Click
            If txtCodigo.Text = "" Then
                MsgBox("Selecione um ramal na lista.", MsgBoxStyle.Exclamation, "Atenção")
                lvRamais.Select()
                Exit Sub
            End If
            If Not ativoLido Then
                MsgBox("O ramal " & txtCodigo.Text & " não está ativo.", MsgBoxStyle.Exclamation, "Atenção")
                Exit Sub
            End If
            Devolver(CLng(txtCodigo.Text))
        End Sub

        Private Sub Devolver(ByVal pIdRamal As Long)
            CallByName(formOrigem, "LocalizarRamal", CallType.Method, CInt(pIdRamal))
            Me.Close()
        End Sub

        Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
            Me.Close()
        End Sub

    End Class

End Namespace
