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


        If ProgramaMySql("mysqldump", "mariadb-dump") = "" Then  'Procura se existe o arquivo mysqldump no sistema...
            MsgBox("O arquivo ""mysqldump.exe"" não foi encontrado na pasta do sistema!" & vbNewLine & vbNewLine & "Sem esse arquivo é impossível realizar o back-up do banco de dados.", MsgBoxStyle.Exclamation)
            Exit Sub
        Else
            ' The folder is remembered only after every check has passed, before any dump runs.
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\New Service System\" & strNomeSistema, "sistema.backUp.ultimoCaminhoUtilizado", txtCaminhoBackup.Text)
        End If

        Dim frmAguarde As New Apoio.UI.frmAguarde
        frmAguarde.Show(Me)
        frmAguarde.Top -= 75

        'Banco Arquivamento Eletrônico
        intBancoAtual = 1
        ' BackupBanco below blocks the UI thread until mysqldump exits, so without this forced paint the
        ' icons would not update until the end.
        Me.Refresh()
        BackupBanco(strBD_ArquivamentoEletronico, txtCaminhoBackup.Text, "ae_" & LCase(strNomeEmpresa) & "_" & Format(GetDataHoraMySQL, "yyyyMMdd") & "_" & Format(GetDataHoraMySQL, "HHmmss") & ".sql")

        'Banco MelreLia
        intBancoAtual = 2
        Me.Refresh()
        ' GetDataHoraMySQL is read separately for date, time and each database, so the three files
        ' can carry different timestamps.
        BackupBanco(mySqlDataBase, txtCaminhoBackup.Text, "fatd_" & LCase(strNomeEmpresa) & "_" & Format(GetDataHoraMySQL, "yyyyMMdd") & "_" & Format(GetDataHoraMySQL, "HHmmss") & ".sql")

        'Banco Medição
        intBancoAtual = 3
        Me.Refresh()
        BackupBanco(strBD_Medicao, txtCaminhoBackup.Text, "medicao_" & LCase(strNomeEmpresa) & "_" & Format(GetDataHoraMySQL, "yyyyMMdd") & "_" & Format(GetDataHoraMySQL, "HHmmss") & ".sql")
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

    'Grava o backup de um banco (mysqldump, com as rotinas) num arquivo da pasta; devolve o erro do mysqldump, "" quando deu certo
    Friend Shared Function BackupBanco(ByVal banco As String, ByVal pasta As String, ByVal nomeArquivo As String) As String
        Return ExecutarClienteMySql(ProgramaMySql("mysqldump", "mariadb-dump"), ArgumentosConexao() & " -R --skip-lock-tables " & ArgumentoSeguro(banco) & " --result-file=" & ArgumentoSeguro(System.IO.Path.Combine(pasta, nomeArquivo)))
    End Function

    'Argumentos de conexão dos programas do cliente MySQL: o servidor e o usuário lidos pelo login
    Friend Shared Function ArgumentosConexao() As String
        ' The password must follow -p with no space; with a space mysqldump would prompt for it
        ' and read the next word as the database name.
        Return "-h " & ArgumentoSeguro(mySqlHostName) & " -P " & ArgumentoSeguro(mySqlPort) & " -u " & ArgumentoSeguro(mySqlUserName) & " -p" & ArgumentoSeguro(mySqlPassWord)
    End Function

    'Caminho de um programa do cliente MySQL: o primeiro dos nomes achado na pasta do sistema ou nas pastas do PATH,
    'como .exe (Windows) ou sem extensão (Linux: mysqldump ou mariadb-dump, mysql ou mariadb); "" quando não há
    Friend Shared Function ProgramaMySql(ByVal ParamArray nomes() As String) As String
        For Each nome As String In nomes
            For Each pasta As String In (My.Application.Info.DirectoryPath & System.IO.Path.PathSeparator & Environment.GetEnvironmentVariable("PATH")).Split(System.IO.Path.PathSeparator)
                For Each arquivo As String In New String() {nome & ".exe", nome}
                    If pasta <> "" AndAlso System.IO.File.Exists(System.IO.Path.Combine(pasta, arquivo)) Then Return System.IO.Path.Combine(pasta, arquivo)
                Next
            Next
        Next
        Return ""
    End Function

    'Roda um programa do cliente MySQL até o fim, sem janela; o arquivoEntrada, quando dado, é a entrada dele
    '(o mysql lê dela os comandos do backup). Devolve o que ele escreveu como erro, "" quando terminou bem
    Friend Shared Function ExecutarClienteMySql(ByVal programa As String, ByVal argumentos As String, Optional ByVal arquivoEntrada As String = "") As String
        If programa = "" Then Return "O programa do cliente MySQL (mysqldump, mysql) não foi encontrado na pasta do sistema nem no PATH."
        Dim entrada As System.IO.FileStream = Nothing
        If arquivoEntrada <> "" Then entrada = System.IO.File.OpenRead(arquivoEntrada)
        Dim info As New ProcessStartInfo(programa, argumentos)
        info.UseShellExecute = False
        info.CreateNoWindow = True
        info.RedirectStandardError = True
        info.RedirectStandardInput = (entrada IsNot Nothing)
        Using processo As Process = Process.Start(info)
            Dim erro = processo.StandardError.ReadToEndAsync()
            If entrada IsNot Nothing Then
                Using entrada
                    Try
                        entrada.CopyTo(processo.StandardInput.BaseStream)
                        processo.StandardInput.Close()
                    Catch ex As System.IO.IOException
                        'O programa parou de ler (erro no arquivo); o código de saída dele diz o erro
                    End Try
                End Using
            End If
            processo.WaitForExit()
            If processo.ExitCode = 0 Then Return ""
            Return IIf(erro.Result.Trim = "", programa & ": código " & processo.ExitCode, erro.Result.Trim)
        End Using
    End Function

    'Coloca o valor entre aspas como um único argumento da linha de comando
    Friend Shared Function ArgumentoSeguro(ByVal valor As String) As String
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
