Imports System.IO
Imports System.Reflection
Imports Modulos

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

<CollectionDefinition("MelreLia")>
Public Class ColecaoMelreLia
    Implements ICollectionFixture(Of Ambiente)
End Class

''' <summary>
''' Ajuda dos testes: um registro do Mono na pasta dos testes com as informações do banco de testes
''' (MELRELIA_DB_*), os Modulos do programa conectados como o login conecta, e uma empresa própria
''' (fatd_t&lt;pid&gt;, criada de db/empresa.sql) que se apaga ao fim, com os usuários criados.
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

        Sql("DROP DATABASE IF EXISTS `" & Esquema & "`; CREATE DATABASE `" & Esquema & "`")
        Sql(File.ReadAllText(Path.Combine(Raiz(), "db", "empresa.sql")), Esquema)
        Sql("INSERT INTO `empresa` (`id_empresa`, `razao_social`, `fone`, `cidade`, `logotipo`) VALUES " &
            "(1, 'EMPRESA DOS TESTES', '(11) 2222-3333', 'CIDADE DOS TESTES', FROM_BASE64('" & Convert.ToBase64String(Logotipo()) & "'));" &
            "INSERT INTO `configuracoes` (`nome`, `valor`) VALUES ('integracao.bd.fatwin', 'fatwin_t'), " &
            "('integracao.bd.medicao', 'medicao_t'), ('integracao.bd.almox', 'almox_t'), ('integracao.bd.veiculos', 'veiculos_t'), " &
            "('integracao.bd.vida', 'vida_t'), ('integracao.bd.arquivamento_eletronico', 'arquivamento_t'), " &
            "('integracao.bd.contab', 'contab_t'), ('integracao.bd.imob', 'imob_t')", Esquema)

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

    ''' <summary>Em frmSelecionarRegional aberto, escolhe a empresa dos testes e clica em Selecionar.</summary>
    Public Sub EscolherEmpresa(frm As Form)
        Dim lista As ListView = Tela.Campo(frm, "lvEmpresas")
        For Each item As ListViewItem In lista.Items
            item.Selected = (item.Text = UCase(Empresa))
        Next
        Tela.Campo(frm, "btSelecionar").PerformClick()
    End Sub

    ''' <summary>Roda SQL no banco de testes pelo cliente mariadb (fora da conexão do programa); devolve a saída.</summary>
    Public Shared Function Sql(comandos As String, Optional banco As String = "") As String
        Dim info As New ProcessStartInfo("mariadb", "--no-defaults -h " & Host & " -P " & Porta & " -u " & Usuario &
                                         " --default-character-set=latin1 -N -B " & banco) With {
            .UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True, .RedirectStandardError = True}
        info.EnvironmentVariables("MYSQL_PWD") = Senha
        Using p = Process.Start(info)
            Dim saida = p.StandardOutput.ReadToEndAsync()
            Dim erros = p.StandardError.ReadToEndAsync()
            p.StandardInput.Write(comandos)
            p.StandardInput.Close()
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
            "DROP DATABASE IF EXISTS `" & Esquema & "`")
    End Sub

End Class
