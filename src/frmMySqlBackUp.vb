Imports Modulos.classPrincipal
''' <summary>
''' Lists the server's databases in a checklist, and a click writes one .sql file for each checked
''' database into the chosen folder, stopping at the first failure.
''' </summary>
Public Class frmMySqlBackUp

    Private Sub frmMySqlBackUp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ListarBancos(clbBancos.Items)
    End Sub

    'Lista os bancos do servidor em pItens, para o usuário escolher os do backup (e, no frmMySqlRestore, onde carregar um)
    Friend Shared Sub ListarBancos(ByVal pItens As IList)
        Dim objRecordset As New ADODB.Recordset

        ' Rows are read only when Consultar returns True; otherwise pItens is left as it was, and
        ' no message is shown.
        If classMySQL.Consultar("SHOW DATABASES", objRecordset, True, True) Then
            Do While Not objRecordset.EOF
                ' SHOW DATABASES returns one database name per row in its first field.
                pItens.Add(objRecordset.Fields(0).Value)
                objRecordset.MoveNext()
            Loop
            objRecordset.Close()
        End If
    End Sub

    Private Sub btBackUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btBackUp.Click
        Dim strErro As String = ""

        ' Both inputs are checked before the wait window opens, so a rejected click leaves nothing
        ' to close.
        If clbBancos.CheckedItems.Count = 0 Then
            MsgBox("Por favor, selecione os bancos de dados do backup!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If txtCaminhoBackup.Text = "" Then
            MsgBox("Por favor, selecione o local do backup!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim frmAguarde As New Apoio.UI.frmAguarde
        frmAguarde.Show(Me)

        'Um arquivo por banco (banco_data_hora.sql), que o frmMySqlRestore carrega em qualquer banco
        Dim strDataHora As String = Format(GetDataHoraMySQL, "yyyyMMdd_HHmmss")
        For Each strBanco As String In clbBancos.CheckedItems
            ' An empty return from BackupBanco means success, and any other text is the error to
            ' show.
            strErro = frmBackup.BackupBanco(strBanco, txtCaminhoBackup.Text, strBanco & "_" & strDataHora & ".sql")
            If strErro <> "" Then
                ' The first failure ends the run: files already written stay in the folder and the
                ' remaining checked databases are skipped.
                frmAguarde.Close()
                MsgBox("Erro no backup do banco " & strBanco & ":" & vbNewLine & vbNewLine & strErro, MsgBoxStyle.Critical)
                Exit Sub
            End If
        Next

        frmAguarde.Close()
        MsgBox("Backup concluído com sucesso!", MsgBoxStyle.Information)
    End Sub

    Private Sub btProcurarCaminhoBackup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btProcurarCaminhoBackup.Click
        ' Cancelling the dialog keeps the path already in the box.
        If FolderBrowserDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtCaminhoBackup.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub

    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

End Class
