Namespace Global.Apoio.UI

    ''' <summary>
    ''' Rastreamento de erros: as linhas que GravaErro e GravaErroGeral gravaram em `log_erro` (no mesmo banco em que
    ''' gravam) entre as datas escolhidas, a mais nova primeiro; a linha escolhida mostra a mensagem e o SQL inteiros.
    ''' </summary>
    Public Class frmRelErro

        ''' <summary>
        ''' Both pickers start at today, so the listing that runs right away on load shows only the
        ''' current day's errors.
        ''' </summary>
        Private Sub frmRelErro_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
            dtpInicial.Value = Today
            dtpFinal.Value = Today
            Pesquisar()
        End Sub

        Private Sub Pesquisar()
            ' The name is read from strBD_MelreLia when it is set, otherwise from mySqlDataBase.
            ' It is pasted into the SQL text, not bound as a parameter, so its backticks are
            ' stripped there to keep it from ending the quoted identifier.
            Dim strBanco As String = IIf(strBD_MelreLia <> "", strBD_MelreLia, mySqlDataBase)
            Dim strSQL As String
            Dim rs As ADODB.Recordset

            ' Clearing first means a failed query leaves no rows and no detail from an earlier
            ' search.
            lvErros.Items.Clear()
            txtDetalhe.Clear()
            strSQL = "SELECT `data_hora`, `nome_usuario`, `mensagem`, `comando_sql` FROM `" & strBanco.Replace("`", "") & "`.`log_erro` "
            ' The range is half-open: with both pickers on day D, the bounds are D 00:00 and D+1
            ' 00:00, so every time on the final day is included. Descending id puts the latest
            ' recorded row first.
            strSQL &= "WHERE `data_hora` >= ? AND `data_hora` < ? ORDER BY `id` DESC"
            Try
                ' Values are bound in the order of the two ? marks: start of the first day, then
                ' start of the day after the last.
                rs = classMySQL.ExecutarComParametros(strSQL, dtpInicial.Value.Date, dtpFinal.Value.Date.AddDays(1))
                Do While Not rs.EOF
                    Dim item As ListViewItem = lvErros.Items.Add(Format(rs.Fields("data_hora").Value, "dd/MM/yyyy HH:mm:ss"))
                    ' ValidarCampo with "" as default turns a null user or message into an empty
                    ' cell.
                    item.SubItems.Add(ValidarCampo(rs.Fields("nome_usuario"), "").ToString)
                    item.SubItems.Add(ValidarCampo(rs.Fields("mensagem"), "").ToString)
                    ' The SQL has no column of its own; it rides in Tag until a row is selected.
                    item.Tag = ValidarCampo(rs.Fields("comando_sql"), "").ToString
                    rs.MoveNext()
                Loop
                rs.Close()
            Catch ex As Exception
                ' Rows already added before the failure stay in the list.
                classMySQL.TratarErro("frmRelErro", strSQL, ex, True, False)
            End Try
            ' Runs after the Try, so an empty or partly filled list is striped too.
            ZebrarListView(lvErros)
        End Sub

        Private Sub btPesquisar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesquisar.Click
            Pesquisar()
        End Sub

        Private Sub lvErros_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvErros.SelectedIndexChanged
            ' The event also fires when the selection is lost, such as when Items.Clear runs; with
            ' nothing selected the detail box is left alone.
            If lvErros.SelectedItems.Count = 0 Then Exit Sub
            With lvErros.SelectedItems(0)
                ' Subitem 2 is the message column (0 time, 1 user); a blank line separates it from
                ' the SQL kept in Tag.
                txtDetalhe.Text = .SubItems(2).Text & vbCrLf & vbCrLf & CStr(.Tag)
            End With
        End Sub

        Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
            Me.Close()
        End Sub

    End Class

End Namespace
