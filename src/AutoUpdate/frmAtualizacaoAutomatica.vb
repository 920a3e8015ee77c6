Imports System.IO

Namespace Global.AutoUpdate

    ''' <summary>
    ''' Atualização do sistema a partir do repositório da última verificação (modUpdate): traz o update.dat para a pasta
    ''' do programa e, para a pasta UPDATE, os arquivos cujo md5 difere dos da pasta; grava update.bat, que espera o
    ''' sistema fechar, copia UPDATE sobre a pasta e reinicia o sistema (ao entrar, frmLogin apaga UPDATE, update.bat
    ''' e update.dat).
    ''' </summary>
    Public Class frmAtualizacaoAutomatica

        Public Sub ExecutarAtualizacao()
            Dim strPasta As String = Global.MelreLia.My.Application.Info.DirectoryPath
            Dim strPastaUpdate As String = strPasta & "\UPDATE"

            Try
                Me.Cursor = Cursors.WaitCursor
                ObterArquivo("update.dat", strPasta & "\update.dat", pgbProgresso, labelArquivo, labelProgresso)
                Dim linhas() As String = File.ReadAllLines(strPasta & "\update.dat")

                If Directory.Exists(strPastaUpdate) Then Directory.Delete(strPastaUpdate, True)
                Directory.CreateDirectory(strPastaUpdate)

                For i As Integer = 1 To linhas.Length - 1
                    Dim partes() As String = linhas(i).Split(";"c)
                    If partes.Length < 2 Then Continue For
                    labelProgresso.Text = "Arquivo " & i & " de " & linhas.Length - 1
                    If File.Exists(strPasta & "\" & partes(0)) AndAlso HashArquivo(strPasta & "\" & partes(0)) = partes(1) Then Continue For

                    If partes(0).Contains("\") Then Directory.CreateDirectory(strPastaUpdate & "\" & partes(0).Substring(0, partes(0).LastIndexOf("\")))
                    ObterArquivo(partes(0), strPastaUpdate & "\" & partes(0), pgbProgresso, labelArquivo, labelProgresso)
                    Application.DoEvents()
                Next

                File.WriteAllText(strPasta & "\update.bat", ArquivoBat(strPasta), System.Text.Encoding.Default)
                labelArquivo.Text = "Reiniciando o sistema..."
                Application.DoEvents()
                Process.Start(New ProcessStartInfo("cmd.exe", "/c """ & strPasta & "\update.bat""") With {.UseShellExecute = False, .CreateNoWindow = True, .WorkingDirectory = strPasta})
                Application.Exit()

            Catch ex As Exception
                Me.Cursor = Cursors.Default
                MsgBox("Ocorreu um erro ao executar a atualização!" & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Exclamation, "Atualização Automática")
                Me.Close()
            End Try
        End Sub

        '// espera este processo terminar, copia a pasta UPDATE sobre a do programa e inicia o sistema de novo
        Private Function ArquivoBat(ByVal pPasta As String) As String
            Dim intProcesso As Integer = Process.GetCurrentProcess().Id
            Return "@echo off" & vbCrLf &
                   "cd /d """ & pPasta & """" & vbCrLf &
                   ":espera" & vbCrLf &
                   "tasklist /fi ""PID eq " & intProcesso & """ | find """ & intProcesso & """ > nul" & vbCrLf &
                   "if not errorlevel 1 (" & vbCrLf &
                   "    timeout /t 1 /nobreak > nul" & vbCrLf &
                   "    goto espera" & vbCrLf &
                   ")" & vbCrLf &
                   "xcopy ""UPDATE\*"" . /e /y /q > nul" & vbCrLf &
                   "start """" """ & strAssemblyName & ".exe""" & vbCrLf
        End Function

    End Class

End Namespace
