Imports System.IO
Imports System.Net
Imports System.Threading
Imports Modulos
Imports AutoUpdate.modPrincipal

''' <summary>
''' A atualização automática (AutoUpdate): a verificação que frmPrincipal inicia, o update.dat que MontaUpdateDat
''' gera e a atualização de frmAtualizacaoAutomatica, cujas sobras o login apaga.
''' </summary>
<Collection("MelreLia")>
Public Class AtualizacaoTestes
    Implements IDisposable

    ''' <summary>
    ''' Environment handed in by the test collection. Each test uses it to switch to the test
    ''' company, and Configurar uses its schema name when writing settings.
    ''' </summary>
    Private ReadOnly amb As Ambiente
    ''' <summary>
    ''' The process id makes the folder name unique per test process. The constructor creates the
    ''' folder and Dispose deletes it with everything below it.
    ''' </summary>
    Private ReadOnly repositorio As String = Path.Combine(Path.GetTempPath(), "repositorio_t" & Process.GetCurrentProcess().Id)
    Private ReadOnly pastaPrograma As String = Ambiente.PastaPrograma()

    Public Sub New(amb As Ambiente)
        Me.amb = amb
        ' Creating the rel subfolder also creates the repository root. The manifest later lists
        ' this file by its relative path, rel\Novo.rpt.
        Directory.CreateDirectory(Path.Combine(repositorio, "rel"))
        ' The download into UPDATE is checked against this exact text, so changing it means
        ' changing that assertion too.
        File.WriteAllText(Path.Combine(repositorio, "historico.txt"), "99.0.0.0 - versão do repositório")
        File.WriteAllText(Path.Combine(repositorio, "rel", "Novo.rpt"), "relatório novo")
        ' Igual ao da pasta do programa: não precisa vir.
        File.Copy(Path.Combine(pastaPrograma, "xunit.runner.json"), Path.Combine(repositorio, "xunit.runner.json"))
    End Sub

    Private Sub Configurar(nome As String, valor As String)
        ' REPLACE INTO overwrites any row with the same key, so the last value written for a name
        ' is the one the program reads.
        Ambiente.Sql("REPLACE INTO `configuracoes` (`nome`, `valor`) VALUES ('" & nome & "', '" & valor & "')", amb.Esquema)
    End Sub

    ''' <summary>A verificação como o menu Ajuda de frmPrincipal a inicia; espera o resultado.</summary>
    Private Shared Function Verificar(tipo As TipoUpdate) As String
        ' Resets the module state that a previous check left behind. Without clearing
        ' strAtualizacaoDisponivel, the polling loop below would return the earlier result at
        ' once.
        AutoUpdate.modPrincipal.strAssemblyName = "melrelia"
        AutoUpdate.modUpdate.strAtualizacaoDisponivel = ""
        AutoUpdate.modUpdate.bolVerificacaoInicial = False
        If tipo = TipoUpdate.tpINTERNET Then
            AutoUpdate.modUpdate.IniciaVerificacao("S", TipoUpdate.tpINTERNET)
        Else
            ' The local-network check reads the repository path from the setting the test has just
            ' written, so Configurar must run before this.
            AutoUpdate.modPrincipal.strRemotePath = classPrincipal.GetConfig("autoUpdate.caminhoRepositorio", "", "", "")
            AutoUpdate.modUpdate.IniciaVerificacao("N", TipoUpdate.tpREDE_LOCAL)
        End If
        ' The check finishes asynchronously. The loop pumps window messages every 50 ms until the
        ' result is filled, or returns an empty string after 30 seconds. The tests expect N for no
        ' update, S for an update and E for an error.
        Dim limite = Now.AddSeconds(30)
        While AutoUpdate.modUpdate.strAtualizacaoDisponivel = "" AndAlso Now < limite
            Application.DoEvents()
            Thread.Sleep(50)
        End While
        Return AutoUpdate.modUpdate.strAtualizacaoDisponivel
    End Function

    '// a versão publicada no repositório passa a ser 99.0.0.0, como MontaUpdateDat grava numa versão nova
    Private Sub PublicarVersaoNova()
        Dim linhas = File.ReadAllLines(Path.Combine(repositorio, "update.dat"))
        linhas(0) = "99.0.0.0"
        File.WriteAllLines(Path.Combine(repositorio, "update.dat"), linhas)
        File.WriteAllText(Path.Combine(repositorio, "version.dat"), "99.0.0.0")
    End Sub

    <Fact>
    Public Sub RepositorioDaRedeLocalComAMesmaVersaoOuUmaMaisNova()
        Dim tela As New Tela
        Dim resultados As New List(Of String)
        Dim validas As New List(Of Boolean)
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          Configurar("autoUpdate.redeLocal", "1")
                          Configurar("autoUpdate.caminhoRepositorio", repositorio)
                          ' The first argument lists names left out of the manifest: the assertion
                          ' below finds neither update.dat nor version.dat among the listed files.
                          ' The call also shows the one message the test expects.
                          AutoUpdate.modUpdate.MontaUpdateDat("update.dat;version.dat", repositorio)
                          ' Right after generation the check answers N and validaVersaoExecutavel
                          ' returns True. Once PublicarVersaoNova raises the version, the answers
                          ' become S and False.
                          resultados.Add(Verificar(TipoUpdate.tpREDE_LOCAL))
                          validas.Add(classPrincipal.validaVersaoExecutavel())
                          PublicarVersaoNova()
                          resultados.Add(Verificar(TipoUpdate.tpREDE_LOCAL))
                          validas.Add(classPrincipal.validaVersaoExecutavel())
                      End Sub)
        Assert.Equal({"N", "S"}, resultados)
        Assert.Equal({True, False}, validas)
        ' Single proves that the two checks showed no message of their own.
        Assert.StartsWith("Arquivo update.dat gerado", tela.Mensagens.Single())
        Dim manifesto = File.ReadAllLines(Path.Combine(repositorio, "update.dat"))
        ' File entries come in this order, with subfolder paths joined by a backslash. Each entry
        ' carries a 32-character lowercase hexadecimal hash after the semicolon.
        Assert.Equal({"historico.txt", "rel\Novo.rpt", "xunit.runner.json"}, manifesto.Skip(1).Select(Function(l) l.Split(";"c)(0)))
        Assert.Matches("^rel\\Novo\.rpt;[0-9a-f]{32}$", manifesto(2))
    End Sub

    <Fact>
    Public Sub RepositorioInacessivelOuSemEnderecoDaErro()
        Dim tela As New Tela
        Dim resultados As New List(Of String)
        Dim mensagens As New List(Of String)
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          ' The local path points at a folder that doesn't exist and the URL is
                          ' blank, so both kinds of check end in E. The internet error names the
                          ' missing setting.
                          Configurar("autoUpdate.caminhoRepositorio", Path.Combine(repositorio, "nao_existe"))
                          Configurar("autoUpdate.urlRepositorio", "")
                          resultados.Add(Verificar(TipoUpdate.tpREDE_LOCAL))
                          mensagens.Add(AutoUpdate.modUpdate.strMensagemErro)
                          resultados.Add(Verificar(TipoUpdate.tpINTERNET))
                          mensagens.Add(AutoUpdate.modUpdate.strMensagemErro)
                      End Sub)
        Assert.Equal({"E", "E"}, resultados)
        Assert.NotEqual("", mensagens(0))
        Assert.Contains("autoUpdate.urlRepositorio", mensagens(1))
    End Sub

    <Fact>
    Public Sub AtualizacaoPelaInternetBaixaParaUPDATEEOLoginApagaAsSobras()
        ' Serves the repository on a free localhost port; its prefix becomes the update URL.
        Dim servidor = IniciarServidor()

        Dim pastaUpdate = Path.Combine(pastaPrograma, "UPDATE")
        Dim tela As New Tela
        Dim resultado As String = ""
        Dim bat As String = ""
        Dim sobras As New List(Of Boolean)
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          Configurar("autoUpdate.urlRepositorio", servidor.Prefixes.First())
                          AutoUpdate.modUpdate.MontaUpdateDat("update.dat;version.dat", repositorio)
                          PublicarVersaoNova()
                          resultado = Verificar(TipoUpdate.tpINTERNET)

                          ' The form is shown with a throwaway owner and then run directly. It
                          ' downloads into UPDATE only what differs, which is why
                          ' xunit.runner.json, copied identical in the constructor, is absent. It
                          ' also copies the manifest and writes update.bat beside the program.
                          Dim frm As New AutoUpdate.frmAtualizacaoAutomatica
                          frm.Show(New Form)
                          frm.ExecutarAtualizacao()
                          Assert.Equal("99.0.0.0 - versão do repositório", File.ReadAllText(Path.Combine(pastaUpdate, "historico.txt")))
                          Assert.Equal("relatório novo", File.ReadAllText(Path.Combine(pastaUpdate, "rel", "Novo.rpt")))
                          Assert.False(File.Exists(Path.Combine(pastaUpdate, "xunit.runner.json")))
                          Assert.Equal(File.ReadAllText(Path.Combine(repositorio, "update.dat")), File.ReadAllText(Path.Combine(pastaPrograma, "update.dat")))
                          bat = File.ReadAllText(Path.Combine(pastaPrograma, "update.bat"))

                          ' Ao entrar de novo no sistema, o login apaga o que a atualização deixou.
                          Tela.Padrao("frmLogin").Show()
                          ' Each flag is read right after the login form opens, and all three must
                          ' be False.
                          sobras.Add(Directory.Exists(pastaUpdate))
                          sobras.Add(File.Exists(Path.Combine(pastaPrograma, "update.bat")))
                          sobras.Add(File.Exists(Path.Combine(pastaPrograma, "update.dat")))
                      End Sub)
        servidor.Stop()
        Assert.Equal("S", resultado)
        ' update.bat copies UPDATE over the program folder, recursively and without prompting,
        ' then starts the executable again.
        Assert.Contains("xcopy ""UPDATE\*"" . /e /y /q", bat)
        Assert.Contains("start """" ""melrelia.exe""", bat)
        ' Aqui não há cmd.exe para rodar update.bat: a atualização avisa e o sistema não fecha.
        Assert.StartsWith("Ocorreu um erro ao executar a atualização!", tela.Mensagens.Last())
        Assert.Equal({False, False, False}, sobras)
    End Sub

    <Fact>
    Public Sub VerificacaoPelaInternetLeOUpdateDatServidoSemTamanho()
        ' O servidor manda os arquivos em partes (chunked), sem Content-Length.
        Dim servidor = IniciarServidor(True)

        Dim tela As New Tela
        Dim resultado As String = ""
        Dim erro As String = ""
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          Configurar("autoUpdate.urlRepositorio", servidor.Prefixes.First())
                          AutoUpdate.modUpdate.MontaUpdateDat("update.dat;version.dat", repositorio)
                          PublicarVersaoNova()
                          resultado = Verificar(TipoUpdate.tpINTERNET)
                          erro = AutoUpdate.modUpdate.strMensagemErro
                      End Sub)
        servidor.Stop()
        Assert.Equal("", erro)
        Assert.Equal("S", resultado)
    End Sub

    '// um servidor HTTP dos arquivos do repositório, numa porta livre; em partes (chunked), sem Content-Length, se pedido
    Private Function IniciarServidor(Optional emPartes As Boolean = False) As HttpListener
        ' Port 0 lets the system pick a free port. It is released at once so HttpListener can bind
        ' the same number.
        Dim livre As New Sockets.TcpListener(IPAddress.Loopback, 0)
        livre.Start()
        Dim porta = CType(livre.LocalEndpoint, IPEndPoint).Port
        livre.Stop()
        Dim servidor As New HttpListener
        servidor.Prefixes.Add("http://localhost:" & porta & "/")
        servidor.Start()
        ' A background thread keeps a blocked GetContext from holding the process open. Stop on
        ' the listener makes GetContext throw, and the empty Catch ends the loop.
        Dim atendimento As New Thread(Sub() Servir(servidor, emPartes)) With {.IsBackground = True}
        atendimento.Start()
        Return servidor
    End Function

    '// serve os arquivos do repositório por HTTP
    Private Sub Servir(servidor As HttpListener, Optional emPartes As Boolean = False)
        Try
            While servidor.IsListening
                Dim contexto = servidor.GetContext()
                ' The URL path, unescaped and without its leading slash, is resolved under the
                ' repository, so /rel/Novo.rpt maps to repositorio\rel\Novo.rpt.
                Dim arquivo = Path.Combine(repositorio, Uri.UnescapeDataString(contexto.Request.Url.AbsolutePath.TrimStart("/"c)))
                If File.Exists(arquivo) Then
                    Dim dados = File.ReadAllBytes(arquivo)
                    ' Chunked mode sends no Content-Length, the case the chunked-server test
                    ' needs. Otherwise the length is set before the body is written, as
                    ' HttpListener requires.
                    If emPartes Then contexto.Response.SendChunked = True Else contexto.Response.ContentLength64 = dados.Length
                    contexto.Response.OutputStream.Write(dados, 0, dados.Length)
                Else
                    ' A missing file gets a 404 with an empty body, and the response is still
                    ' closed below.
                    contexto.Response.StatusCode = 404
                End If
                contexto.Response.Close()
            End While
        Catch ex As Exception
        End Try
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Also clears what the update left in the program folder, in case a test failed before the
        ' login removed it. Directory.Delete throws on a missing folder, hence the check, while
        ' File.Delete does not throw on a missing file.
        Directory.Delete(repositorio, True)
        If Directory.Exists(Path.Combine(pastaPrograma, "UPDATE")) Then Directory.Delete(Path.Combine(pastaPrograma, "UPDATE"), True)
        File.Delete(Path.Combine(pastaPrograma, "update.bat"))
        File.Delete(Path.Combine(pastaPrograma, "update.dat"))
    End Sub

End Class
