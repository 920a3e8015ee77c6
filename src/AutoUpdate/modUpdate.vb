Imports System.IO
Imports System.Security.Cryptography
Imports System.Threading

Namespace Global.AutoUpdate

    ''' <summary>
    ''' Verificação de atualizações. O repositório publica update.dat (na 1ª linha a versão do sistema, nas outras
    ''' "arquivo;md5" de cada arquivo da pasta do programa) e version.dat (a versão, que validaVersaoExecutavel lê);
    ''' MontaUpdateDat gera os dois.
    ''' </summary>
    Public Module modUpdate

        ''' <summary>Resultado da verificação: "" em andamento, "S" há atualização, "N" não há, "E" erro (strMensagemErro).</summary>
        Public strAtualizacaoDisponivel As String = ""
        ''' <summary>True na verificação da entrada no sistema.</summary>
        Public bolVerificacaoInicial As Boolean = False
        Public strMensagemErro As String = ""
        Public threadAutoUpdate As Thread

        '// repositório da última verificação, de onde frmAtualizacaoAutomatica traz os arquivos
        Friend tipoRepositorio As TipoUpdate = TipoUpdate.tpINTERNET
        Friend bolUsarProxy As Boolean = False

        ''' <summary>
        ''' Compara, numa thread à parte, a versão deste sistema com a do repositório e deixa o resultado em
        ''' strAtualizacaoDisponivel. pUsarProxy "S": pela internet, passa pelo proxy das configurações de proxy,
        ''' quando ativo.
        ''' </summary>
        Public Sub IniciaVerificacao(ByVal pUsarProxy As String, ByVal pTipo As TipoUpdate)
            tipoRepositorio = pTipo
            bolUsarProxy = False
            If pTipo = TipoUpdate.tpINTERNET Then
                strRemotePath = Modulos.classPrincipal.GetConfig("autoUpdate.urlRepositorio", "", "", "")
                bolUsarProxy = (pUsarProxy = "S") AndAlso Global.MelreLia.modPrincipal.GetProxyStatus()
            End If
            strMensagemErro = ""

            threadAutoUpdate = New Thread(AddressOf Verificar)
            threadAutoUpdate.IsBackground = True
            threadAutoUpdate.Start()
        End Sub

        Private Sub Verificar()
            Dim strManifesto As String = Path.GetTempFileName()
            Try
                ObterArquivo("update.dat", strManifesto)
                Dim publicada As Version = Version.Parse(File.ReadAllLines(strManifesto)(0).Trim)
                strAtualizacaoDisponivel = IIf(publicada > Version.Parse(VersaoSistema()), "S", "N")
            Catch ex As Exception
                strMensagemErro = ex.Message
                strAtualizacaoDisponivel = "E"
            Finally
                File.Delete(strManifesto)
            End Try
        End Sub

        ''' <summary>
        ''' Traz do repositório o arquivo pArquivo (nome como no update.dat) para pDestino: pela internet com
        ''' DownloadFile, que mostra o andamento nos controles dados; da rede local, copiando.
        ''' </summary>
        Friend Sub ObterArquivo(ByVal pArquivo As String, ByVal pDestino As String, Optional ByVal pProgresso As ProgressBar = Nothing, Optional ByVal pLabelArquivo As Label = Nothing, Optional ByVal pLabelProgresso As Label = Nothing)
            If tipoRepositorio = TipoUpdate.tpINTERNET Then
                If strRemotePath.Trim = "" Then Throw New Exception("O endereço do repositório de atualização (autoUpdate.urlRepositorio) não foi configurado.")
                Dim strProxyHost As String = ""
                If bolUsarProxy Then
                    strProxyHost = Global.MelreLia.modPrincipal.GetProxyHost()
                    If Global.MelreLia.modPrincipal.GetProxyPort() <> "" Then strProxyHost &= ":" & Global.MelreLia.modPrincipal.GetProxyPort()
                End If
                Dim strErro As String = Global.MelreLia.modPrincipal.DownloadFile(strRemotePath.TrimEnd("/"c) & "/" & pArquivo.Replace("\", "/"), pDestino,
                                                                               pProgresso, pLabelArquivo, pLabelProgresso, bolUsarProxy, strProxyHost,
                                                                               IIf(bolUsarProxy, Global.MelreLia.modPrincipal.GetProxyUser(), ""),
                                                                               IIf(bolUsarProxy, Global.MelreLia.modPrincipal.GetProxyPass(), ""))
                If strErro <> "" Then Throw New Exception(strErro)
            Else
                If strRemotePath.Trim = "" Then Throw New Exception("O caminho do repositório de atualização (autoUpdate.caminhoRepositorio) não foi configurado.")
                If pLabelArquivo IsNot Nothing Then pLabelArquivo.Text = "Copiando arquivo '" & pArquivo & "'..."
                File.Copy(strRemotePath & "\" & pArquivo, pDestino, True)
            End If
        End Sub

        ''' <summary>
        ''' Gera, na pasta pCaminho (vazio = a do programa), update.dat com a versão deste sistema e o md5 de cada
        ''' arquivo da pasta e das subpastas, menos os de pArquivosExcluidos (separados por ";"), e version.dat com a versão.
        ''' </summary>
        Public Sub MontaUpdateDat(ByVal pArquivosExcluidos As String, ByVal pCaminho As String)
            Dim strPasta As String = IIf(pCaminho.Trim = "", Global.MelreLia.My.Application.Info.DirectoryPath, pCaminho)
            Dim excluidos As New List(Of String)(pArquivosExcluidos.ToLower.Split(";"c))
            Dim linhas As New List(Of String) From {VersaoSistema()}

            Try
                strPasta = Path.GetFullPath(strPasta).TrimEnd(Path.DirectorySeparatorChar)
                For Each strArquivo As String In Directory.GetFiles(strPasta, "*", SearchOption.AllDirectories).OrderBy(Function(a) a)
                    Dim strNome As String = strArquivo.Substring(strPasta.Length + 1).Replace(Path.DirectorySeparatorChar, "\"c)
                    If Not excluidos.Contains(strNome.ToLower) Then linhas.Add(strNome & ";" & HashArquivo(strArquivo))
                Next
                File.WriteAllLines(strPasta & "\update.dat", linhas)
                File.WriteAllText(strPasta & "\version.dat", linhas(0))

                MsgBox("Arquivo update.dat gerado: versão " & linhas(0) & ", " & linhas.Count - 1 & " arquivo(s)." & vbNewLine & vbNewLine & strPasta,
                       MsgBoxStyle.Information, "Atualização Automática")
            Catch ex As Exception
                MsgBox("Ocorreu um erro ao gerar o arquivo update.dat!" & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Exclamation, "Atualização Automática")
            End Try
        End Sub

        Friend Function HashArquivo(ByVal pArquivo As String) As String
            Using md5 As MD5 = MD5.Create(), arquivo As FileStream = File.OpenRead(pArquivo)
                Return BitConverter.ToString(md5.ComputeHash(arquivo)).Replace("-", "").ToLower
            End Using
        End Function

        '// a versão que frmLogin grava em version.dat (sem "+<commit>": ver Directory.Build.props)
        Private Function VersaoSistema() As String
            Return Application.ProductVersion.Split("+"c)(0)
        End Function

    End Module

End Namespace
