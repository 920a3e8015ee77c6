Imports Modulos

''' <summary>
''' As telas do menu Ferramentas: configurações de proxy (frmConfiguracoesProxy, sobre os GetProxy*/SetProxy* de
''' modPrincipal) e pesquisa de alterações e auditoria (frmPesquisaAuditoria, sobre o que SalvarAuditoria grava).
''' </summary>
<Collection("MelreLia")>
Public Class ConfiguracaoAuditoriaTestes

    ''' <summary>
    ''' Environment shared across the "MelreLia" collection. Here it supplies the schema for the
    ''' direct insert and the UsarEmpresa call made before the audit form opens.
    ''' </summary>
    Private ReadOnly amb As Ambiente
    ''' <summary>
    ''' Appended to the audit user's name, so the user filter in the search matches only rows this
    ''' process wrote, e.g. "AUDITOR 4321".
    ''' </summary>
    Private ReadOnly pid As Integer = Process.GetCurrentProcess().Id

    ''' <summary>
    ''' xUnit builds a new instance for each test, so the system name is set before every test. The
    ''' registry path read in ProxySalvoEOQueGetProxyDevolve contains the same "CallCenter.NET"
    ''' segment.
    ''' </summary>
    Public Sub New(amb As Ambiente)
        Me.amb = amb
        ' frmLogin.Load dá o nome do sistema, que faz parte da chave do proxy no registro.
        classPrincipal.strNomeSistema = "CallCenter.NET"
    End Sub

    '// modPrincipal é Friend no programa: os GetProxy*/SetProxy* dele, pelo nome
    Private Shared Function Proxy(metodo As String, ParamArray argumentos() As Object) As Object
        ' Finds the type by its full name and the public method by its name, then invokes it with
        ' no target, as a shared method. A misspelled name fails at run time, not at compile time.
        ' The result comes back as Object and is asserted as it is.
        Return GetType(frmLogin).Assembly.GetType("MelreLia.modPrincipal").GetMethod(metodo).Invoke(Nothing, argumentos)
    End Function

    ''' <summary>
    ''' Builds a new instance on each call and shows it non-modally under a throwaway owner, so the
    ''' calling code keeps running. Each reopening therefore loads the form again from what is
    ''' stored.
    ''' </summary>
    Private Shared Function AbrirProxy() As Form
        Dim frm As New frmConfiguracoesProxy()
        frm.Show(New Form)
        Return frm
    End Function

    ''' <summary>
    ''' Round trip: the values typed and saved come back from the Get functions, the password is
    ''' stored through Crypt, and a reopened form shows the values again. With the proxy switched
    ''' off, an empty server is accepted.
    ''' </summary>
    <Fact>
    Public Sub ProxySalvoEOQueGetProxyDevolve()
        Dim tela As New Tela
        tela.Executar(Sub()
                          Dim frm = AbrirProxy()
                          Tela.Campo(frm, "chkAtivo").Checked = True
                          Tela.Campo(frm, "txtServidor").Text = "proxy.teste.local"
                          Tela.Campo(frm, "txtPorta").Text = "3128"
                          Tela.Campo(frm, "txtUsuario").Text = "usuario.proxy"
                          Tela.Campo(frm, "txtSenha").Text = "senha proxy"
                          Tela.Campo(frm, "btSalvar").PerformClick()
                          ' A successful save hides the form. In ProxyLigadoSemServidorNaoSalva
                          ' the refused save leaves it visible.
                          Assert.False(frm.Visible)

                          Assert.True(Proxy("GetProxyStatus"))
                          Assert.Equal("proxy.teste.local", Proxy("GetProxyHost"))
                          Assert.Equal("3128", Proxy("GetProxyPort"))
                          Assert.Equal("usuario.proxy", Proxy("GetProxyUser"))
                          Assert.Equal("senha proxy", Proxy("GetProxyPass"))
                          ' No registro a senha fica pela Crypt.
                          Assert.Equal(classPrincipal.Crypt("senha proxy"), Microsoft.Win32.Registry.GetValue(
                                       "HKEY_CURRENT_USER\Software\Exemplo Software\CallCenter.NET\Proxy", "ProxyPassword", ""))

                          ' Aberta de novo, mostra o que está gravado; desligado, o proxy pode ficar sem servidor.
                          frm = AbrirProxy()
                          ' The reopened form shows the password as plain text, not the encrypted
                          ' value held in the registry.
                          Assert.True(Tela.Campo(frm, "chkAtivo").Checked)
                          Assert.Equal("senha proxy", Tela.Campo(frm, "txtSenha").Text)
                          Tela.Campo(frm, "chkAtivo").Checked = False
                          Tela.Campo(frm, "txtServidor").Text = ""
                          Tela.Campo(frm, "btSalvar").PerformClick()
                          ' Both values are overwritten, status off and host empty, so nothing
                          ' from the first save survives.
                          Assert.False(Proxy("GetProxyStatus"))
                          Assert.Equal("", Proxy("GetProxyHost"))
                      End Sub)
        ' Tela collects the text of every message box raised inside Executar. An empty list means
        ' neither save hit a validation.
        Assert.Empty(tela.Mensagens)
    End Sub

    <Fact>
    Public Sub ProxyLigadoSemServidorNaoSalva()
        Dim tela As New Tela
        tela.Executar(Sub()
                          ' A known earlier state, so the final assertions prove the refused save
                          ' wrote neither the status nor the host.
                          Proxy("SetProxyStatus", False)
                          Proxy("SetProxyHost", "anterior.teste.local")
                          Dim frm = AbrirProxy()
                          Tela.Campo(frm, "chkAtivo").Checked = True
                          ' Only spaces: the form treats this like an empty server.
                          Tela.Campo(frm, "txtServidor").Text = "  "
                          Tela.Campo(frm, "btSalvar").PerformClick()
                          Assert.True(frm.Visible)
                          Assert.False(Proxy("GetProxyStatus"))
                          Assert.Equal("anterior.teste.local", Proxy("GetProxyHost"))
                      End Sub)
        ' The whole test raised exactly this one message.
        Assert.Equal({"Por favor, informe o servidor do proxy."}, tela.Mensagens)
    End Sub

    <Fact>
    Public Sub AlteracaoAuditadaApareceNaPesquisa()
        Dim nomeUsuario = "AUDITOR " & pid
        ' Inserts straight into the schema and reads the new id in the same batch with
        ' LAST_INSERT_ID. The unit starts with situacao 'L'.
        Dim idUC = CLng(Ambiente.Sql("INSERT INTO `uc` (`nome`, `situacao`) VALUES ('UC AUDITADA', 'L'); SELECT LAST_INSERT_ID()", amb.Esquema))
        Dim tela As New Tela
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          ' SalvarAuditoria stamps the current user, which the search filters on
                          ' and shows in nome_usuario_auditoria.
                          classPrincipal.usuario.id = 77
                          classPrincipal.usuario.nome = nomeUsuario

                          ' Como frmOrdemServicoConclusao grava a religação (30.12.06): a linha antes e depois do UPDATE.
                          Dim protocolo As Double = 2024000123
                          Dim sub_protocolo As Integer = 2
                          ' "O" snapshots the row before the change and "U" after it, which gives
                          ' an ANTES row with 'L' and a DEPOIS row with 'D'.
                          classPrincipal.SalvarAuditoria("uc", idUC, "O", protocolo, sub_protocolo, "30.12.06")
                          classMySQL.Executar("UPDATE `uc` SET `situacao` = 'D' WHERE `id` = " & idUC & " ", True, True, 0)
                          classPrincipal.SalvarAuditoria("uc", idUC, "U", protocolo, sub_protocolo, "30.12.06")

                          Dim frm As New frmPesquisaAuditoria()
                          frm.Show(New Form)
                          Dim grade As DataGridView = Tela.Campo(frm, "dgvAuditoria")
                          Dim usuario As TextBox = Tela.Campo(frm, "txtUsuario")
                          Dim inicial As DateTimePicker = Tela.Campo(frm, "dtpDataInicial")
                          Dim final As DateTimePicker = Tela.Campo(frm, "dtpDataFinal")
                          Dim pesquisar As ToolStripItem = Tela.Campo(frm, "btPesquisar")
                          ' The searches below run with the table combo left at its first entry.
                          Assert.Equal(0, CType(Tela.Campo(frm, "cmbTabela"), ComboBox).SelectedIndex)

                          ' Typed in lower case, yet the search still finds the upper-case name,
                          ' so the user filter ignores case.
                          usuario.Text = "auditor " & pid
                          pesquisar.PerformClick()
                          ' Newest first: the DEPOIS row with 'D' comes before the ANTES row with
                          ' 'L'.
                          Assert.Equal({"DEPOIS|D", "ANTES|L"}, Linhas(grade))
                          ' Row 1 is the ANTES snapshot. Every cell holds text, so ids and numbers
                          ' are compared as strings.
                          Dim linha = grade.Rows(1)
                          Assert.Equal(CStr(idUC), linha.Cells("id").Value)
                          Assert.Equal("UC AUDITADA", linha.Cells("nome").Value)
                          ' The Double protocol shows as its whole digits, with no decimals or
                          ' exponent.
                          Assert.Equal("2024000123", linha.Cells("protocolo").Value)
                          Assert.Equal("2", linha.Cells("sub_protocolo").Value)
                          Assert.Equal("30.12.06", linha.Cells("id_class_comercial").Value)
                          Assert.Equal(nomeUsuario, linha.Cells("nome_usuario_auditoria").Value)

                          ' Outro usuário, ou um período que termina antes de hoje, não as traz.
                          usuario.Text = "OUTRO " & pid
                          ' A name matching no audit row empties the grid.
                          pesquisar.PerformClick()
                          Assert.Empty(Linhas(grade))
                          usuario.Text = nomeUsuario
                          ' Dates come from the database server clock, the same clock that stamped
                          ' the audit rows. A six-day window ending yesterday leaves out today's
                          ' rows.
                          final.Value = classPrincipal.GetDataHoraMySQL.Date.AddDays(-1)
                          inicial.Value = final.Value.AddDays(-5)
                          pesquisar.PerformClick()
                          Assert.Empty(Linhas(grade))

                          ' Início depois do fim: avisa e não pesquisa.
                          final.Value = classPrincipal.GetDataHoraMySQL.Date
                          pesquisar.PerformClick()
                          ' The end date is back to today and the start is still six days back, so
                          ' both rows return.
                          Assert.Equal(2, Linhas(grade).Count)
                          ' Start tomorrow, end today: the search is refused and the grid keeps
                          ' its two rows, although "OUTRO" would have matched none.
                          inicial.Value = final.Value.AddDays(1)
                          usuario.Text = "OUTRO " & pid
                          pesquisar.PerformClick()
                          Assert.Equal(2, Linhas(grade).Count)
                      End Sub)
        Assert.Equal({"A data inicial não pode ser maior do que a data final!"}, tela.Mensagens)
    End Sub

    '// evento e situação de cada linha da grade, na ordem mostrada
    Private Shared Function Linhas(grade As DataGridView) As List(Of String)
        ' One "evento|situacao" string per row, in display order, so a whole grid compares in one
        ' assertion.
        Return grade.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("evento_auditoria").Value) & "|" & CStr(r.Cells("situacao").Value)).ToList()
    End Function

End Class
