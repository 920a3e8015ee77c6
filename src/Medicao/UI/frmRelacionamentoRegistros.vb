Namespace Global.Medicao.UI

    ''' <summary>
    ''' Relacionamento Registros (Ferramentas › Ramal): as UCs ligadas num ramal ativo (uc.id_ramal). UCs se incluem
    ''' ou se retiram da lista e a lista se grava ao salvar: a incluída passa a usar o ramal (deixando o que usava),
    ''' a retirada fica sem ramal (id_ramal 0, como nas retiradas de ramal das OS).
    ''' </summary>
    Public Class frmRelacionamentoRegistros

        '// o ramal mostrado (0 = nenhum)
        Private idRamal As Long = 0
        '// as UCs que estavam no ramal quando ele foi localizado
        Private ucsLidas As New List(Of Long)

        Private Sub frmRelacionamentoRegistros_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
            If e.KeyCode = Keys.Escape Then Me.Close()
        End Sub

        ''' <summary>
        ''' Resets idRamal to 0, which makes LocalizarUC and Salvar refuse to work. It also empties
        ''' ucsLidas, so a list read for one ramal can never clear UCs when another ramal is saved.
        ''' </summary>
        Private Sub Limpar()
            idRamal = 0
            ucsLidas.Clear()
            txtCodigoRamal.Clear()
            txtTipoLigacao.Clear()
            txtFases.Clear()
            txtDescricaoAlmox.Clear()
            txtCodigoUC.Clear()
            lvUC.Items.Clear()
        End Sub

        ''' <summary>
        ''' Mostra o ramal ativo e lista as UCs ligadas nele (chamado também pela pesquisa de ramais); um código que não
        ''' existe ou de ramal inativo deixa a tela vazia.
        ''' </summary>
        Public Sub LocalizarRamal(ByVal pIdRamal As Integer)
            Dim strSQL As String = "SELECT * FROM `" & classPrincipal.strBD_Medicao & "`.`ramal` WHERE `id` = ? AND `ativo` = 1"
            ' Clearing first means a failed lookup leaves an empty screen with idRamal 0, not the
            ' previous ramal.
            Limpar()
            Try
                Dim rs As ADODB.Recordset = classMySQL.ExecutarComParametros(strSQL, pIdRamal)
                If rs.EOF Then
                    MsgBox("Ramal " & pIdRamal & " não encontrado ou inativo!", MsgBoxStyle.Exclamation)
                    txtCodigoRamal.Select()
                    Exit Sub
                End If
                ' idRamal is set only once the ramal is found active, and Salvar writes to this
                ' value.
                idRamal = pIdRamal
                txtCodigoRamal.Text = CStr(pIdRamal)
                ' The letters follow the order a, b, c, n. For example, flags 1, 0, 1, 1 give
                ' "ACN". A null flag reads as "" and Val makes it 0.
                For Each fase As String In {"a", "b", "c", "n"}
                    If Val(rs.Fields("fase_" & fase).Value.ToString) <> 0 Then txtFases.Text &= UCase(fase)
                Next
                ' Any other tipo_ligacao, or a null one, leaves the field blank.
                Select Case rs.Fields("tipo_ligacao").Value.ToString
                    Case "A"
                        txtTipoLigacao.Text = "Aérea"
                    Case "S"
                        txtTipoLigacao.Text = "Subterrânea"
                End Select
                txtDescricaoAlmox.Text = rs.Fields("descricao_almox").Value.ToString

                ' Each UC read here goes both to the list and to ucsLidas, the baseline that
                ' Salvar compares with to find the UCs that were removed.
                strSQL = "SELECT `id`, `zlc`, `nome`, `endereco`, `id_ramal` FROM `uc` WHERE `id_ramal` = ? ORDER BY `id`"
                rs = classMySQL.ExecutarComParametros(strSQL, pIdRamal)
                While Not rs.EOF
                    AdicionarUC(rs)
                    ucsLidas.Add(CLng(rs.Fields("id").Value))
                    rs.MoveNext()
                End While
            Catch ex As Exception
                classMySQL.TratarErro("LocalizarRamal", strSQL, ex, True, True)
            End Try
            txtCodigoUC.Select()
        End Sub

        ''' <summary>
        ''' Reads the recordset's current row. The Tag holds the id as a Long, which the duplicate
        ''' check and Salvar use. The last column shows the UC's current id_ramal, so a UC included
        ''' from another ramal shows that ramal until it is saved.
        ''' </summary>
        Private Sub AdicionarUC(ByVal rs As ADODB.Recordset)
            Dim item As New ListViewItem(rs.Fields("id").Value.ToString)
            item.SubItems.Add(rs.Fields("zlc").Value.ToString)
            item.SubItems.Add(rs.Fields("nome").Value.ToString)
            item.SubItems.Add(rs.Fields("endereco").Value.ToString)
            item.SubItems.Add(rs.Fields("id_ramal").Value.ToString)
            item.Tag = CLng(rs.Fields("id").Value)
            lvUC.Items.Add(item)
        End Sub

        ''' <summary>Inclui a UC na lista do ramal (chamado também pela pesquisa de UCs).</summary>
        Public Sub LocalizarUC(ByVal pIdUC As Integer)
            If idRamal = 0 Then
                MsgBox("Informe o ramal.", MsgBoxStyle.Exclamation, "Atenção")
                txtCodigoRamal.Select()
                Exit Sub
            End If
            txtCodigoUC.Clear()
            ' A UC already in the list is ignored without a message.
            If lvUC.Items.Cast(Of ListViewItem).Any(Function(i) CLng(i.Tag) = pIdUC) Then Exit Sub

            Dim strSQL As String = "SELECT `id`, `zlc`, `nome`, `endereco`, `id_ramal` FROM `uc` WHERE `id` = ?"
            Try
                Dim rs As ADODB.Recordset = classMySQL.ExecutarComParametros(strSQL, pIdUC)
                If rs.EOF Then
                    MsgBox("Unidade consumidora " & pIdUC & " não encontrada!", MsgBoxStyle.Exclamation)
                Else
                    AdicionarUC(rs)
                End If
            Catch ex As Exception
                classMySQL.TratarErro("LocalizarUC", strSQL, ex, True, True)
            End Try
            txtCodigoUC.Select()
        End Sub

        Private Sub txtCodigoRamal_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigoRamal.KeyDown
            ' SuppressKeyPress keeps the Enter from reaching the text box. The typed code is
            ' converted with CInt.
            If e.KeyCode = Keys.Enter And txtCodigoRamal.Text.Length > 0 Then
                e.SuppressKeyPress = True
                LocalizarRamal(CInt(txtCodigoRamal.Text))
            ElseIf e.KeyCode = Keys.F3 Then
                btPesqRamal.PerformClick()
            End If
        End Sub

        Private Sub txtCodigoUC_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigoUC.KeyDown
            ' Enter goes through btIncluir, so typing and clicking take the same path.
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                btIncluir.PerformClick()
            ElseIf e.KeyCode = Keys.F3 Then
                btPesqUC.PerformClick()
            End If
        End Sub

        Private Sub txtCodigo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigoRamal.KeyPress, txtCodigoUC.KeyPress
            classPrincipal.SomenteInteger(e.KeyChar)
        End Sub

        Private Sub btPesqRamal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesqRamal.Click
            ' The callback is passed by name as a string, with the filter ativo=1, so the search
            ' offers only active ramais.
            modPesquisa.PesquisarRamal(Me, "LocalizarRamal", classPrincipal.strBD_Medicao, "ativo=1")
        End Sub

        Private Sub btPesqUC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesqUC.Click
            Global.MelreLia.modPesquisa.PesquisarUC(Me, "LocalizarUC")
        End Sub

        Private Sub btIncluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btIncluir.Click
            If txtCodigoUC.Text.Length > 0 Then LocalizarUC(CInt(txtCodigoUC.Text))
        End Sub

        Private Sub btRetirar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btRetirar.Click
            ' ToList copies the selection first, because removing items changes SelectedItems
            ' during the loop. Nothing is written until Salvar.
            For Each item As ListViewItem In lvUC.SelectedItems.Cast(Of ListViewItem).ToList
                item.Remove()
            Next
        End Sub

        ''' <summary>Grava a lista: as UCs dela no ramal, as que saíram dela sem ramal.</summary>
        Private Sub btSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSalvar.Click
            If idRamal = 0 Then
                MsgBox("Informe o ramal.", MsgBoxStyle.Exclamation, "Atenção")
                txtCodigoRamal.Select()
                Exit Sub
            End If

            Dim lista As List(Of Long) = lvUC.Items.Cast(Of ListViewItem).Select(Function(i) CLng(i.Tag)).ToList
            Dim strSQL As String = "UPDATE `uc` SET `id_ramal` = ? WHERE `id` = ?"
            Try
                ' Every UC in the list is written, including those already on this ramal. Included
                ' UCs leave whatever ramal they used before.
                For Each idUC As Long In lista
                    classMySQL.ExecutarComParametros(strSQL, idRamal, idUC)
                Next
                ' The condition id_ramal = ? clears a removed UC only if it still points to this
                ' ramal. For example, with ucsLidas {10, 11, 12} and list {11, 12, 20}, UC 20 gets
                ' the ramal and only UC 10 is set to 0.
                strSQL = "UPDATE `uc` SET `id_ramal` = 0 WHERE `id` = ? AND `id_ramal` = ?"
                For Each idUC As Long In ucsLidas.Except(lista)
                    classMySQL.ExecutarComParametros(strSQL, idUC, idRamal)
                Next
            Catch ex As Exception
                ' Updates made before the failing one stay written, and the screen is not
                ' reloaded.
                classMySQL.TratarErro("Salvar", strSQL, ex, True, True)
                Exit Sub
            End Try

            ' Reloading rebuilds ucsLidas and the id_ramal column from the database, so the next
            ' save compares with what was actually stored.
            LocalizarRamal(CInt(idRamal))
            MsgBox("Relacionamento salvo!", MsgBoxStyle.Information)
        End Sub

        Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
            Me.Close()
        End Sub

    End Class

End Namespace
