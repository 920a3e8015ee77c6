Imports Modulos.classPrincipal
Public Class frmBackup

    'Variáveis de contole do gráfico..:
    Dim strBancoArquiv As String = "Arquivamento Eletrônico"
    Dim strBancoMelreLia As String = "MelreLia"
    Dim strBancoMedicao As String = "Medicão"
    Dim intBancoAtual As Integer = 0
    Dim myFont As System.Drawing.Font = New System.Drawing.Font("Segoe UI", 20, FontStyle.Italic Or FontStyle.Bold)
    Private Sub btBackUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btBackUp.Click

        If txtCaminhoBackup.Text = "" Then 'Valida se foi selecionado um caminho para salvar o back
            MsgBox("Por faavor, selecione o local do backup!", MsgBoxStyle.Exclamation)
            ' Only opens the folder picker; the user must press Back-Up again afterwards.
            btProcurarCaminhoBackup.PerformClick()
            Exit Sub
        End If

        If System.IO.Directory.Exists(txtCaminhoBackup.Text) = False Then 'Valida se o caminho existe
            MsgBox("O caminho selecionado para backup não existe!" & vbNewLine & vbNewLine & "Por favor, selecione um caminho válido.", MsgBoxStyle.Exclamation)
            btProcurarCaminhoBackup.PerformClick()
            Exit Sub
        End If


        ' Shell starts "mysqldump.exe" without a path; Windows searches the application folder
        ' first, which is the folder checked here.
        If System.IO.File.Exists(My.Application.Info.DirectoryPath & "\mysqldump.exe") = False Then  'Procura se existe o arquivo mysqldump no sistema...
            MsgBox("O arquivo ""mysqldump.exe"" não foi encontrado na pasta do sistema!" & vbNewLine & vbNewLine & "Sem esse arquivo é impossível realizar o back-up do banco de dados.", MsgBoxStyle.Exclamation)
            Exit Sub
        Else
            ' The folder is remembered only after every check has passed, before any dump runs.
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\New Service System\" & strNomeSistema, "sistema.backUp.ultimoCaminhoUtilizado", txtCaminhoBackup.Text)
        End If

        Dim frmAguarde As New Apoio.UI.frmAguarde
        frmAguarde.Show(Me)
        frmAguarde.Top -= 75

        Dim strMySql As String = ""

        'Banco Arquivamento Eletrônico
        intBancoAtual = 1
        ' Shell below blocks the UI thread until mysqldump exits, so without this forced paint the
        ' icons would not update until the end.
        Me.Refresh()
        ' The password must follow -p with no space; with a space mysqldump would prompt for it
        ' and read the next word as the database name.
        strMySql = "mysqldump.exe -h " & ArgumentoSeguro(mySqlHostName) & " -P " & ArgumentoSeguro(mySqlPort) & " -u " & ArgumentoSeguro(mySqlUserName) & " -p" & ArgumentoSeguro(mySqlPassWord) & " -R --skip-lock-tables " & ArgumentoSeguro(strBD_ArquivamentoEletronico) & " --result-file=" & ArgumentoSeguro(txtCaminhoBackup.Text & "\ae_" & LCase(strNomeEmpresa) & "_" & Format(GetDataHoraMySQL, "yyyyMMdd") & "_" & Format(GetDataHoraMySQL, "HHmmss") & ".sql")
        Shell(strMySql, AppWinStyle.Hide, True)

        'Banco MelreLia
        intBancoAtual = 2
        Me.Refresh()
        ' GetDataHoraMySQL is read separately for date, time and each database, so the three files
        ' can carry different timestamps.
        strMySql = "mysqldump.exe -h " & ArgumentoSeguro(mySqlHostName) & " -P " & ArgumentoSeguro(mySqlPort) & " -u " & ArgumentoSeguro(mySqlUserName) & " -p" & ArgumentoSeguro(mySqlPassWord) & " -R --skip-lock-tables " & ArgumentoSeguro(mySqlDataBase) & " --result-file=" & ArgumentoSeguro(txtCaminhoBackup.Text & "\fatd_" & LCase(strNomeEmpresa) & "_" & Format(GetDataHoraMySQL, "yyyyMMdd") & "_" & Format(GetDataHoraMySQL, "HHmmss") & ".sql")
        Shell(strMySql, AppWinStyle.Hide, True)

        'Banco Medição
        intBancoAtual = 3
        Me.Refresh()
        strMySql = "mysqldump.exe -h " & ArgumentoSeguro(mySqlHostName) & " -P " & ArgumentoSeguro(mySqlPort) & " -u " & ArgumentoSeguro(mySqlUserName) & " -p" & ArgumentoSeguro(mySqlPassWord) & " -R --skip-lock-tables " & ArgumentoSeguro(strBD_Medicao) & " --result-file=" & ArgumentoSeguro(txtCaminhoBackup.Text & "\medicao_" & LCase(strNomeEmpresa) & "_" & Format(GetDataHoraMySQL, "yyyyMMdd") & "_" & Format(GetDataHoraMySQL, "HHmmss") & ".sql")
        Shell(strMySql, AppWinStyle.Hide, True)
        intBancoAtual = 4
        Me.Refresh()

        frmAguarde.Close()
        MsgBox("Backup concluído com sucesso!", MsgBoxStyle.Information)

    End Sub

    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub frmBackup_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Owner is used without a check, so this form must be shown with an owner.
        Me.Owner.BringToFront()
        Me.Dispose()
    End Sub

    Private Sub frmBackup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A missing value yields ""; a missing key makes GetValue return Nothing, which the
        ' TextBox shows as empty, so the empty-path check in btBackUp_Click covers both.
        txtCaminhoBackup.Text = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\New Service System\" & strNomeSistema, "sistema.backUp.ultimoCaminhoUtilizado", "")
    End Sub

    Private Sub frmBackup_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' intBancoAtual runs 0 to 4: earlier databases get image 2, the current one image 1, later
        ' ones image 0; 4 means all three are done.
        Select Case intBancoAtual
            Case 0
                e.Graphics.DrawImage(ImageList1.Images(0), 40, 130)
                e.Graphics.DrawImage(ImageList1.Images(0), 40, 180)
                e.Graphics.DrawImage(ImageList1.Images(0), 40, 230)
            Case 1
                e.Graphics.DrawImage(ImageList1.Images(1), 40, 130)
                e.Graphics.DrawImage(ImageList1.Images(0), 40, 180)
                e.Graphics.DrawImage(ImageList1.Images(0), 40, 230)
            Case 2
                e.Graphics.DrawImage(ImageList1.Images(2), 40, 130)
                e.Graphics.DrawImage(ImageList1.Images(1), 40, 180)
                e.Graphics.DrawImage(ImageList1.Images(0), 40, 230)
            Case 3
                e.Graphics.DrawImage(ImageList1.Images(2), 40, 130)
                e.Graphics.DrawImage(ImageList1.Images(2), 40, 180)
                e.Graphics.DrawImage(ImageList1.Images(1), 40, 230)
            Case 4
                e.Graphics.DrawImage(ImageList1.Images(2), 40, 130)
                e.Graphics.DrawImage(ImageList1.Images(2), 40, 180)
                e.Graphics.DrawImage(ImageList1.Images(2), 40, 230)
        End Select

        e.Graphics.DrawString(strBancoArquiv, myFont, Brushes.Black, 80, 125)
        e.Graphics.DrawString(strBancoMelreLia, myFont, Brushes.Black, 80, 175)
        e.Graphics.DrawString(strBancoMedicao, myFont, Brushes.Black, 80, 225)



    End Sub

    Private Sub frmBackup_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

    End Sub

    Private Sub btProcurarCaminhoBackup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btProcurarCaminhoBackup.Click
        If FolderBrowserDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtCaminhoBackup.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub

    'Coloca o valor entre aspas como um único argumento da linha de comando
    Private Function ArgumentoSeguro(ByVal valor As String) As String
        If valor Is Nothing Then valor = ""
        ' Each quote becomes \" and the backslashes right before it are doubled, so a\"b becomes
        ' a\\\"b and the quote stays literal inside the argument.
        valor = System.Text.RegularExpressions.Regex.Replace(valor, "(\\*)""", "$1$1\""")
        ' Trailing backslashes are doubled so they don't escape the closing quote added below;
        ' C:\bk\ comes out as "C:\bk\\".
        valor = System.Text.RegularExpressions.Regex.Replace(valor, "(\\+)$", "$1$1")
        Return """" & valor & """"
    End Function
End Class
