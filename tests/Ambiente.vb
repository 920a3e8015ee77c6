Imports System.IO
Imports System.Reflection
Imports CrystalDecisions.CrystalReports.Engine
Imports Modulos

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

<CollectionDefinition("MelreLia")>
Public Class ColecaoMelreLia
    Implements ICollectionFixture(Of Ambiente)
End Class

''' <summary>A entrada do projeto dos testes, que nada faz: ver Ambiente.New.</summary>
Module Entrada
    Sub Main()
    End Sub
End Module

''' <summary>
''' Ajuda dos testes: um registro do Mono na pasta dos testes com as informações do banco de testes
''' (MELRELIA_DB_*), os Modulos do programa conectados como o login conecta, e uma empresa própria
''' (fatd_t&lt;pid&gt;, criada de db/empresa.sql) com os seus bancos de integração (medicao_t&lt;pid&gt;, …), que se
''' apagam ao fim, com os usuários criados.
''' </summary>
Public Class Ambiente
    Implements IDisposable

    Public Shared ReadOnly Host As String = Variavel("MELRELIA_DB_HOST", "127.0.0.1")
    Public Shared ReadOnly Porta As String = Variavel("MELRELIA_DB_PORT", "3306")
    Public Shared ReadOnly Usuario As String = Variavel("MELRELIA_DB_USER", "melrelia")
    Public Shared ReadOnly Senha As String = Variavel("MELRELIA_DB_PASS", "melrelia")
    Public Const ChaveRegistro As String = "HKEY_CURRENT_USER\Software\CalvaBex\CallCenter.NET"

    ''' <summary>Nome da empresa dos testes (o esquema é fatd_ mais ele).</summary>
    Public ReadOnly Empresa As String = "t" & Process.GetCurrentProcess().Id
    Public ReadOnly Esquema As String = "fatd_" & Empresa

    Private usuarios As Integer = 0
    Private ReadOnly integracoes As New HashSet(Of String)

    Public Sub New()
        ' O Mono guarda HKEY_CURRENT_USER em ~/.mono/registry; os testes usam um registro novo na pasta deles.
        Dim registro = Path.Combine(PastaPrograma(), "registro")
        If Directory.Exists(registro) Then Directory.Delete(registro, True)
        Dim chaves = GetType(Microsoft.Win32.Registry).Assembly.GetType("Microsoft.Win32.KeyHandler")
        chaves.GetField("user_store", BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, registro)
        GravarRegistro()

        ' Rodando como programa, My.Application.Info descreve MelreLia.exe (o assembly de entrada); aqui o de
        ' entrada é o do xunit.
        Dim projeto = GetType(frmLogin).Assembly.GetType("MelreLia.My.MyProject")
        Dim app = projeto.GetProperty("Application", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        GetType(ApplicationServices.ApplicationBase).GetField("m_AssemblyInfo", BindingFlags.NonPublic Or BindingFlags.Instance) _
            .SetValue(app, New ApplicationServices.AssemblyInfo(GetType(frmLogin).Assembly))
        ' E o domínio dos testes não tem assembly de entrada (frmPrincipal lê o nome dele): executado aqui, com o seu
        ' Main vazio, o deste projeto passa a sê-lo.
        If Assembly.GetEntryAssembly() Is Nothing Then AppDomain.CurrentDomain.ExecuteAssembly(GetType(Ambiente).Assembly.Location)

        Sql("DROP DATABASE IF EXISTS `" & Esquema & "`; CREATE DATABASE `" & Esquema & "`")
        Sql(File.ReadAllText(Path.Combine(Raiz(), "db", "empresa.sql")), Esquema)
        Sql("INSERT INTO `empresa` (`id_empresa`, `razao_social`, `fone`, `cidade`, `logotipo`) VALUES " &
            "(1, 'EMPRESA DOS TESTES', '(11) 2222-3333', 'CIDADE DOS TESTES', FROM_BASE64('" & Convert.ToBase64String(Logotipo()) & "'));" &
            "INSERT INTO `configuracoes` (`nome`, `valor`) VALUES ('integracao.bd.fatwin', '" & Banco("fatwin") & "'), " &
            "('integracao.bd.medicao', '" & Banco("medicao") & "'), ('integracao.bd.almox', '" & Banco("almox") & "'), " &
            "('integracao.bd.veiculos', '" & Banco("veiculos") & "'), ('integracao.bd.vida', '" & Banco("vida") & "'), " &
            "('integracao.bd.arquivamento_eletronico', '" & Banco("arquivamento") & "'), ('integracao.bd.contab', '" & Banco("contab") & "'), " &
            "('integracao.bd.imob', '" & Banco("imob") & "')", Esquema)

        For Each modelo In {"fatwin", "medicao", "almox", "veiculos", "vida", "arquivamento"}
            Integracao(modelo)
        Next
        classPrincipal.strPrefixoTabelas = "fatd"
        Dim tela As New Tela
        tela.Executar(Sub() Assert.True(classMySQL.Conectar(Host, Porta, "", Usuario, Senha)))
    End Sub

    ''' <summary>Grava no registro as informações do banco de testes, como frmMySqlConfig grava.</summary>
    Public Sub GravarRegistro()
        Microsoft.Win32.Registry.SetValue(ChaveRegistro, "MySqlHostName", Host)
        Microsoft.Win32.Registry.SetValue(ChaveRegistro, "MySqlPort", Porta)
        Microsoft.Win32.Registry.SetValue(ChaveRegistro, "MySqlUserName", Usuario)
        Microsoft.Win32.Registry.SetValue(ChaveRegistro, "MySqlPassWord", classPrincipal.Crypt(Senha))
    End Sub

    ''' <summary>Cria em selteza.usuarios um usuário com esta senha, com acesso à empresa dos testes; devolve o login.</summary>
    Public Function NovoUsuario(senhaUsuario As String) As String
        usuarios += 1
        Dim login = "tst" & Process.GetCurrentProcess().Id & "_" & usuarios
        Sql("INSERT INTO `selteza`.`usuarios` (`login`, `nome`, `administrador`, `perfil_menu`, `senha`) VALUES " &
            "('" & login & "', 'USUARIO " & login & "', 0, NULL, '" & classPrincipal.Crypt(senhaUsuario) & "');" &
            "INSERT INTO `selteza`.`usuarios_empresas` (`id_usuario`, `empresa`, `id_permissao`, `id_sistema`) " &
            "SELECT `id`, '" & Empresa & "', 1, 7 FROM `selteza`.`usuarios` WHERE `login` = '" & login & "'")
        Return login
    End Function

    ''' <summary>
    ''' Em frmSelecionarRegional aberto, escolhe a empresa dos testes e clica em Selecionar. Recusada a empresa, a
    ''' escolha avisa e fica aberta: fecha-se, para o teste falhar em vez de esperar.
    ''' </summary>
    Public Sub EscolherEmpresa(frm As Form)
        Dim lista As ListView = Tela.Campo(frm, "lvEmpresas")
        For Each item As ListViewItem In lista.Items
            item.Selected = (item.Text = UCase(Empresa))
        Next
        Tela.Campo(frm, "btSelecionar").PerformClick()
        If Not frm.IsDisposed Then frm.Close()
    End Sub

    ''' <summary>A sessão do programa na empresa dos testes, como a escolha da empresa a deixa (na thread de interface).</summary>
    Public Sub UsarEmpresa()
        classMySQL.Executar("USE `" & Esquema & "`", True, True, 0)
        classPrincipal.mySqlDataBase = Esquema
        classPrincipal.strBD_MelreLia = Esquema
    End Sub

    ''' <summary>Roda SQL na empresa dos testes (ver Sql); devolve a saída.</summary>
    Public Function Valor(comandos As String) As String
        Return Sql(comandos, Esquema)
    End Function

    ''' <summary>Inclui uma linha na empresa dos testes; devolve o id dela.</summary>
    Public Function Inserir(comando As String) As Integer
        Return CInt(Sql(comando & "; SELECT LAST_INSERT_ID()", Esquema))
    End Function

    ''' <summary>Os eventos do protocolo em atendimento_comercial, na ordem ("30.03 I,30.03 F").</summary>
    Public Function Eventos(protocolo As String) As String
        Return Valor("SELECT GROUP_CONCAT(`codigo_classificacao_comercial`, ' ', `evento` ORDER BY `sub_protocolo`, `data_hora`) " &
                     "FROM `atendimento_comercial` WHERE `protocolo` = " & protocolo)
    End Function

    ''' <summary>
    ''' Na empresa dos testes, cria a tela e a abre modal (ShowDialog), fazendo nela a ação (sem ação, nada se faz: a tela
    ''' que se recusa fecha sozinha); devolve as mensagens.
    ''' </summary>
    Public Function AbrirModal(criar As Func(Of Form), Optional acao As Action(Of Form) = Nothing) As List(Of String)
        Dim tela As New Tela
        tela.Executar(Sub()
                          UsarEmpresa()
                          Dim frm = criar()
                          tela.AoAbrir(frm.Name, If(acao, Sub(f) Return))
                          frm.ShowDialog()
                      End Sub)
        Return tela.Mensagens
    End Function

    ''' <summary>O banco de integração dos testes no lugar do banco entregue (fatwin, medicao, almox, veiculos, vida, arquivamento…).</summary>
    Public Function Banco(modelo As String) As String
        Return modelo & "_" & Empresa
    End Function

    ''' <summary>
    ''' Cria de novo, vazio, o banco de integração dos testes com as tabelas e as rotinas do banco entregue e o dá ao
    ''' programa, como a escolha da empresa dá (classPrincipal.strBD_*); devolve o nome.
    ''' </summary>
    Public Function Integracao(modelo As String) As String
        Dim nome = Banco(modelo)
        Dim tabelas = Sql("SELECT `table_name` FROM `information_schema`.`tables` WHERE `table_schema` = '" & modelo & "'").Split({ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
        Sql("SET SESSION innodb_strict_mode = OFF; DROP DATABASE IF EXISTS `" & nome & "`; CREATE DATABASE `" & nome & "`;" &
            String.Concat(tabelas.Select(Function(t) "CREATE TABLE `" & nome & "`.`" & t & "` LIKE `" & modelo & "`.`" & t & "`;")))
        If Sql("SELECT COUNT(*) FROM `information_schema`.`routines` WHERE `routine_schema` = '" & modelo & "'").Trim() <> "0" Then
            Dim info As New ProcessStartInfo("mariadb-dump", "--no-defaults -h " & Host & " -P " & Porta & " -u " & Usuario &
                                             " --no-data --no-create-info --routines --skip-triggers --skip-comments " & modelo) With {
                .UseShellExecute = False, .RedirectStandardOutput = True, .StandardOutputEncoding = New Text.UTF8Encoding(False)}
            info.EnvironmentVariables("MYSQL_PWD") = Senha
            Using p = Process.Start(info)
                Dim rotinas = p.StandardOutput.ReadToEnd()
                p.WaitForExit()
                Sql(Text.RegularExpressions.Regex.Replace(rotinas, "DEFINER=`[^`]*`@`[^`]*`", ""), nome)
            End Using
        End If
        integracoes.Add(nome)
        Select Case modelo
            Case "fatwin" : classPrincipal.strBD_FatWin = nome
            Case "medicao" : classPrincipal.strBD_Medicao = nome
            Case "almox" : classPrincipal.strBD_Almox = nome
            Case "veiculos" : classPrincipal.strBD_Veiculos = nome
            Case "vida" : classPrincipal.strBD_Vida = nome
            Case "arquivamento" : classPrincipal.strBD_ArquivamentoEletronico = nome
        End Select
        Return nome
    End Function

    ''' <summary>Roda SQL no banco de testes pelo cliente mariadb (fora da conexão do programa); devolve a saída.</summary>
    Public Shared Function Sql(comandos As String, Optional banco As String = "") As String
        Dim info As New ProcessStartInfo("mariadb", "--no-defaults -h " & Host & " -P " & Porta & " -u " & Usuario &
                                         " --default-character-set=utf8mb4 -N -B " & banco) With {
            .UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True, .RedirectStandardError = True}
        info.EnvironmentVariables("MYSQL_PWD") = Senha
        ' Em UTF-8, o que o cliente espera, qualquer que seja o conjunto de caracteres do sistema.
        info.StandardOutputEncoding = New Text.UTF8Encoding(False)
        info.StandardErrorEncoding = info.StandardOutputEncoding
        Using p = Process.Start(info)
            Dim saida = p.StandardOutput.ReadToEndAsync()
            Dim erros = p.StandardError.ReadToEndAsync()
            Using entrada As New StreamWriter(p.StandardInput.BaseStream, info.StandardOutputEncoding)
                entrada.Write(comandos)
            End Using
            p.WaitForExit()
            If p.ExitCode <> 0 Then Throw New Exception("mariadb: " & erros.Result)
            Return saida.Result.Trim()
        End Using
    End Function

    ''' <summary>A pasta do programa (My.Application.Info.DirectoryPath dele), onde fica rel\.</summary>
    Public Shared Function PastaPrograma() As String
        Return Path.GetDirectoryName(GetType(frmLogin).Assembly.Location)
    End Function

    Private Shared Function Raiz() As String
        Dim d As New DirectoryInfo(Path.GetDirectoryName(GetType(Ambiente).Assembly.Location))
        While Not Directory.Exists(Path.Combine(d.FullName, "db"))
            d = d.Parent
        End While
        Return d.FullName
    End Function

    Private Shared Function Logotipo() As Byte()
        Using bmp As New Drawing.Bitmap(60, 20), ms As New MemoryStream()
            bmp.Save(ms, Drawing.Imaging.ImageFormat.Png)
            Return ms.ToArray()
        End Using
    End Function

    Private Shared Function Variavel(nome As String, padrao As String) As String
        Dim v = Environment.GetEnvironmentVariable(nome)
        Return If(String.IsNullOrEmpty(v), padrao, v)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Dim logins = "SELECT `id` FROM `selteza`.`usuarios` WHERE `login` LIKE 'tst" & Process.GetCurrentProcess().Id & "\_%'"
        Sql("DELETE FROM `selteza`.`usuarios_empresas` WHERE `id_usuario` IN (" & logins & ");" &
            "DELETE FROM `selteza`.`usuarios` WHERE `id` IN (SELECT `id` FROM (" & logins & ") AS u);" &
            "DROP DATABASE IF EXISTS `" & Esquema & "`;" & String.Concat(integracoes.Select(Function(b) "DROP DATABASE IF EXISTS `" & b & "`;")))
    End Sub

End Class

''' <summary>
''' Base dos testes das impressões de Relatorio.UI.modImpressao: roda a impressão como as telas a chamam, com um
''' formulário dono, e lê os relatórios que Apoio.UI.frmRelatorio mostrou.
''' </summary>
Public MustInherit Class TestesDeImpressao

    Protected ReadOnly amb As Ambiente
    ''' <summary>Se algum relatório da última impressão abriu com ShowDialog.</summary>
    Protected modal As Boolean
    ''' <summary>As mensagens da última impressão.</summary>
    Protected mensagens As List(Of String)

    Protected Sub New(amb As Ambiente)
        Me.amb = amb
    End Sub

    ''' <summary>Roda a impressão na empresa dos testes; devolve os relatórios mostrados, na ordem.</summary>
    Protected Function Mostrados(imprimir As Action(Of Form)) As List(Of ReportDocument)
        Dim tela As New Tela
        Dim abertos As New List(Of ReportDocument)
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          Dim dono As New Form
                          dono.Show()
                          imprimir(dono)
                          abertos.AddRange(Application.OpenForms.OfType(Of Apoio.UI.frmRelatorio)().Where(Function(f) f.Visible).Select(Function(f) f.cryRpt))
                      End Sub)
        modal = tela.Relatorios.Count > 0
        mensagens = tela.Mensagens
        Return tela.Relatorios.Concat(abertos).ToList()
    End Function

    ''' <summary>O relatório que a impressão mostrou (Nothing se nenhum).</summary>
    Protected Function Mostrado(imprimir As Action(Of Form)) As ReportDocument
        Return Mostrados(imprimir).SingleOrDefault()
    End Function

    Protected Shared Function Linhas(rpt As ReportDocument) As DataRow()
        Return rpt.Data.Tables(0).Rows.Cast(Of DataRow).ToArray()
    End Function

    Protected Shared Function Campos(r As DataRow, ParamArray nomes() As String) As String()
        Return nomes.Select(Function(n) Convert.ToString(r(n))).ToArray()
    End Function

End Class
