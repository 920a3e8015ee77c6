''' <summary>
''' Loads one backup file into one database on the server. The database list comes from
''' frmMySqlBackUp.ListarBancos. The file is passed to the mysql or mariadb client through
''' frmBackup's helpers, together with the connection arguments and the chosen database. An empty
''' error string means the restore succeeded.
''' </summary>
Public Class frmMySqlRestore

    Private Sub frmMySqlRestore_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        frmMySqlBackUp.ListarBancos(cmbBanco.Items)
    End Sub

    Private Sub btRestaurar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btRestaurar.Click
        Dim strErro As String = ""

        If txtArquivoBackup.Text = "" Then
            MsgBox("Por favor, selecione o arquivo do backup!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' Index -1 means no listed database was picked, so typed text that matches no item is
        ' rejected.
        If cmbBanco.SelectedIndex = -1 Then
            MsgBox("Por favor, selecione o banco de dados!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim frmAguarde As New Apoio.UI.frmAguarde
        frmAguarde.Show(Me)

        'O mysql lê os comandos do arquivo (um backup do frmMySqlBackUp ou do frmBackup) no banco escolhido
        strErro = frmBackup.ExecutarClienteMySql(frmBackup.ProgramaMySql("mysql", "mariadb"), frmBackup.ArgumentosConexao() & " " & frmBackup.ArgumentoSeguro(cmbBanco.Text), txtArquivoBackup.Text)

        ' The wait window closes before either message, so it never stays open behind an error.
        frmAguarde.Close()
        If strErro <> "" Then
            MsgBox("Erro ao restaurar o backup no banco " & cmbBanco.Text & ":" & vbNewLine & vbNewLine & strErro, MsgBoxStyle.Critical)
        Else
            MsgBox("Backup restaurado com sucesso!", MsgBoxStyle.Information)
        End If
    End Sub

    Private Sub btProcurarArquivoBackup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btProcurarArquivoBackup.Click
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtArquivoBackup.Text = OpenFileDialog1.FileName
        End If
    End Sub

    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

End Class
