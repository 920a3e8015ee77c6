Imports System.IO
Imports Modulos

''' <summary>
''' 30.12.10 (frmOrdemServicoAlterarDataVencto) e as informações 10.xx (frmInformacao), abertos como o atendimento
''' comercial os abre (os textos das caixas da tela, ShowDialog), sobre um consumidor e uma unidade dos testes; o
''' faturamento é uma cópia própria da tabela de unidades do FatWin.
''' </summary>
<Collection("MelreLia")>
Public Class InformacaoVencimentoTestes
    Implements IDisposable

    ''' <summary>
    ''' Holds the shared test environment that each test uses for SQL, the company setup and event
    ''' checks.
    ''' </summary>
    Private ReadOnly amb As Ambiente
    ''' <summary>
    ''' The name of the separate schema that plays the FatWin billing database, returned by
    ''' amb.Integracao and used to qualify `unidb`.
    ''' </summary>
    Private ReadOnly fatwin As String
    ''' <summary>
    ''' The process id makes the temporary folder name unique for each process, so concurrent runs
    ''' do not delete each other's instruction files.
    ''' </summary>
    Private ReadOnly pasta As String = Path.Combine(Path.GetTempPath(), "instrucoes_v" & Process.GetCurrentProcess().Id)
    ''' <summary>
    ''' The four protocols used by the tests in this class, one each, so setup can delete any
    ''' leftovers from earlier runs in every table they touch.
    ''' </summary>
    Private Const Protocolos As String = "2024090101, 2024090102, 2024090103, 2024090104"

    ' O consumidor 7401 e a unidade 7402 (grupo B, vencimento no dia 10, zona 1, livro 2, conta 9 no FatWin, onde a
    ' conta 10 é outra unidade), os dias de vencimento cadastrados e o serviço 30.12.10.
    Public Sub New(amb As Ambiente)
        ' xUnit builds a new instance for each test, so this setup runs before every test and
        ' Dispose runs after it.
        Me.amb = amb
        fatwin = amb.Integracao("fatwin")
        ' Two billing accounts in the same zone and book share day 10. The second one, conta 10,
        ' is a control that must keep its day after the change.
        Ambiente.Sql("INSERT INTO `unidb` (`unid_id`, `zona`, `livro`, `conta`, `diavenc`) VALUES (1, '1', '2', '9', '10'), (2, '1', '2', '10', '10')", fatwin)
        ' Days are inserted as 20, 5 and 10 so the form's combo, expected as 5, 10 and 20, shows
        ' it sorts them. The two configuration rows are deleted so each test starts with them
        ' unset.
        Ambiente.Sql("DELETE FROM `classificacao_comercial` WHERE `id` = '30.12.10';" &
                     "INSERT INTO `classificacao_comercial` (`id`, `descricao`, `prazo_urbano`) VALUES ('30.12.10', 'TROCA DE DATA DE VENCIMENTO', 5);" &
                     "DELETE FROM `dia_vencimento`; INSERT INTO `dia_vencimento` (`dia`) VALUES (20), (5), (10);" &
                     "DELETE FROM `consumidor` WHERE `id` = 7401; DELETE FROM `uc` WHERE `id` = 7402;" &
                     "INSERT INTO `consumidor` (`id`, `nome`, `cpf_cnpj`, `email`) VALUES (7401, 'MARIA VENCIMENTO', '987.654.321-00', 'maria@t.com');" &
                     "INSERT INTO `uc` (`id`, `id_consumidor`, `nome`, `endereco`, `bairro`, `cidade`, `zlc`, `grupo`, `situacao`, `dia_vencimento`) VALUES " &
                     "(7402, 7401, 'MARIA VENCIMENTO', 'RUA DA FATURA', 'CENTRO', 'CIDADE DOS TESTES', '00102000009', 'B', 'L', '10');" &
                     "DELETE FROM `configuracoes` WHERE `nome` IN ('atendimento.ImprimeProtocolo', 'bd.utilizar.fatwin');" &
                     "DELETE FROM `os` WHERE `id` IN (" & Protocolos & "); DELETE FROM `os_historico` WHERE `id_atendimento` IN (" & Protocolos & ");" &
                     "DELETE FROM `os_conclusao` WHERE `id` IN (" & Protocolos & "); DELETE FROM `uc_auditoria` WHERE `protocolo` IN (" & Protocolos & ");" &
                     "DELETE FROM `atendimento_comercial` WHERE `protocolo` IN (" & Protocolos & ")", amb.Esquema)
        ' The folder holds the instruction files written by the information tests.
        Directory.CreateDirectory(pasta)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Removes the configuration rows a test may have enabled, so later tests see them unset
        ' again.
        Ambiente.Sql("DELETE FROM `configuracoes` WHERE `nome` IN ('atendimento.ImprimeProtocolo', 'bd.utilizar.fatwin')", amb.Esquema)
        ' Recursive delete, because the folder may still contain the HTML file a test wrote.
        Directory.Delete(pasta, True)
    End Sub

    '// linhas do SELECT lidas pela sessão do programa (o cliente mariadb dos testes lê como UTF-8 os acentos gravados
    '// em latin1), colunas separadas por tab, como em Valor
    Private Shared Function Lido(sql As String) As String
        ' Reads through the program's own classMySQL session instead of amb.Valor, so accented
        ' text comes back as the program itself decodes it.
        Dim rs As New ADODB.Recordset
        Dim linhas As New List(Of String)
        ' A failed query fails the test here instead of returning an empty string.
        Assert.True(classMySQL.Consultar(sql, rs, False, False))
        Do While Not rs.EOF
            ' Fields are joined by tab in column order. Convert.ToString turns a NULL (DBNull)
            ' into an empty string, so a row ("1", NULL) reads "1" followed by a tab.
            linhas.Add(String.Join(vbTab, Enumerable.Range(0, rs.Fields.Count).Select(Function(i) Convert.ToString(rs.Fields(i).Value))))
            rs.MoveNext()
        Loop
        ' Rows are joined by LF with no trailing separator, so two rows read as "a\tb\nc\td".
        Return String.Join(vbLf, linhas)
    End Function

    <Fact>
    Public Sub AlteracaoDataVencimentoGravaNaUnidadeENoFaturamentoEConcluiAOS()
        ' With both settings 'S', saving is expected to print the protocol report and to update
        ' the FatWin copy of the unit as well.
        amb.Valor("INSERT INTO `configuracoes` (`nome`, `valor`) VALUES ('atendimento.ImprimeProtocolo', 'S'), ('bd.utilizar.fatwin', 'S')")
        Dim tela As New Tela
        Dim confirmacoes As New List(Of String)
        Dim titulo As String = "", diaAtual As String = ""
        Dim dias As String() = Nothing
        Dim fechou As Boolean = False
        ' The handler runs once the form is open. It captures what the form loaded, picks day 20
        ' and an observation, answers the confirmation with yes, and saves.
        tela.AoAbrir("frmOrdemServicoAlterarDataVencto", Sub(f)
                                                             titulo = f.Text
                                                             diaAtual = CType(Tela.Campo(f, "txtDiaVencimento"), TextBox).Text
                                                             Dim combo As ComboBox = Tela.Campo(f, "cmbDiaVencimento")
                                                             dias = combo.Items.Cast(Of Object).Select(Function(i) i.ToString).ToArray()
                                                             combo.SelectedItem = "20"
                                                             CType(Tela.Campo(f, "txtObs"), TextBox).Text = "PREFERE DEPOIS DO SALARIO"
                                                             ' The confirmation question is answered yes, and its
                                                             ' text is collected in confirmacoes for the check
                                                             ' below.
                                                             Tela.ResponderSim(confirmacoes)
                                                             CType(Tela.Campo(f, "btSalvar"), ToolStripButton).PerformClick()
                                                         End Sub)
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          ' Como o item 30.12.10 do menu de serviços do atendimento comercial.
                          Dim frm = Tela.Mostrar(New frmOrdemServicoAlterarDataVencto("2024090101", "30.12.10", "00102000009", "7401", "7402", ""), True)
                          ' After the modal call returns, a disposed form shows that saving closed
                          ' the window by itself.
                          fechou = frm.IsDisposed
                      End Sub)
        Assert.Equal("30.12.10 - TROCA DE DATA DE VENCIMENTO", titulo)
        Assert.Equal("10", diaAtual)
        ' Proves the combo lists the days from `dia_vencimento` sorted, not in insert order.
        Assert.Equal({"5", "10", "20"}, dias)
        Assert.Equal({"Deseja salvar os dados?"}, confirmacoes)
        Assert.Equal({"ProtocoloAtendimento.rpt"}, tela.Relatorios.Select(Function(r) r.Name))
        Assert.Equal({"Alteração realizada com sucesso."}, tela.Mensagens)
        Assert.True(fechou)
        ' The opening (I) and closing (F) events of service 30.12.10 are both recorded for the
        ' protocol.
        Assert.Equal("30.12.10 I,30.12.10 F", amb.Eventos("2024090101"))
        ' A unidade (com a auditoria de antes e depois) e o faturamento, só na unidade dela.
        Assert.Equal("20", amb.Valor("SELECT `dia_vencimento` FROM `uc` WHERE `id` = 7402"))
        ' The sub number is generated on save, so it is read back and used in the checks that
        ' follow.
        Dim s = amb.Valor("SELECT `id_sub` FROM `os` WHERE `id` = 2024090101")
        ' The audit keeps an O row with the old day 10 and a U row with the new day 20, both under
        ' the same sub and in id_auditoria order.
        Assert.Equal("O" & vbTab & "10" & vbTab & s & vbLf & "U" & vbTab & "20" & vbTab & s,
                     amb.Valor("SELECT `evento_auditoria`, `dia_vencimento`, `sub_protocolo` FROM `uc_auditoria` WHERE `protocolo` = 2024090101 AND `id` = 7402 AND `id_class_comercial` = '30.12.10' ORDER BY `id_auditoria`"))
        ' Only account 9, the one matching the unit, gets day 20. Account 10 keeps 10, which
        ' proves the update is not applied to the whole zone and book.
        Assert.Equal("9" & vbTab & "20" & vbLf & "10" & vbTab & "10", Ambiente.Sql("SELECT `conta`, `diavenc` FROM `" & fatwin & "`.`unidb` ORDER BY `unid_id`"))
        ' A OS já concluída e aprovada, com o que as consultas e indicadores leem da conclusão.
        Assert.Equal("30.12.10" & vbTab & "7401" & vbTab & "7402" & vbTab & "MARIA VENCIMENTO" & vbTab & "PREFERE DEPOIS DO SALARIO" & vbTab & "Concluída" & vbTab & "Aprovada" & vbTab & "1" & vbTab & "5",
                     Lido("SELECT `id_class_comercial`, `id_consumidor`, `id_uc`, `solicitante`, `historico`, `status`, `status_sub`, `data_conclusao` IS NOT NULL, `prazo` FROM `os` WHERE `id` = 2024090101"))
        ' The conclusion text records the change as "10 PARA 20", the observation becomes the
        ' justification, and procedente is 1.
        Assert.Equal(s & vbTab & "30.12.10" & vbTab & "TROCA DE DATA DE VENCIMENTO" & vbTab & "DIA DE VENCIMENTO ALTERADO DE 10 PARA 20." & vbTab & "PREFERE DEPOIS DO SALARIO" & vbTab & "1",
                     amb.Valor("SELECT `id_sub`, `id_class_comercial`, `descr_class_comercial`, `historico`, `justificativa`, `procedente` FROM `os_conclusao` WHERE `id` = 2024090101"))
        ' Every history entry starts with "{protocol-sub} class-description: ".
        Dim prefixo = "{2024090101-" & s & "} 30.12.10-TROCA DE DATA DE VENCIMENTO: "
        ' Four entries in id order: inclusion, the change, the observation and the approved
        ' conclusion. Lido is used because the entries carry accents.
        Assert.Equal({prefixo & "INCLUÍDA", prefixo & "DIA DE VENCIMENTO ALTERADO DE 10 PARA 20.", prefixo & "PREFERE DEPOIS DO SALARIO", prefixo & "ORDEM DE SERVIÇO CONCLUÍDA C/ APROVAÇÃO"},
                     Lido("SELECT `historico` FROM `os_historico` WHERE `id_atendimento` = 2024090101 AND `id_sub` = " & s & " AND `id_uc` = 7402 ORDER BY `id`").Split(ControlChars.Lf))
    End Sub

    <Fact>
    Public Sub AlteracaoDataVencimentoRecusaSemDiaEMesmoDia()
        Dim tela As New Tela
        tela.AoAbrir("frmOrdemServicoAlterarDataVencto", Sub(f)
                                                             ' The first save, with no day chosen, must be
                                                             ' refused with a message that names the "Novo Dia de
                                                             ' Vencimento" field.
                                                             CType(Tela.Campo(f, "btSalvar"), ToolStripButton).PerformClick()
                                                             ' Choosing 10, the unit's current day, must also be
                                                             ' refused with its own message.
                                                             CType(Tela.Campo(f, "cmbDiaVencimento"), ComboBox).SelectedItem = "10"
                                                             CType(Tela.Campo(f, "btSalvar"), ToolStripButton).PerformClick()
                                                             ' Cancel closes the form without saving, so the
                                                             ' dialog returns and the test can check that nothing
                                                             ' was written.
                                                             CType(Tela.Campo(f, "btCancelar"), ToolStripButton).PerformClick()
                                                         End Sub)
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          Dim frm = New frmOrdemServicoAlterarDataVencto("2024090102", "30.12.10", "00102000009", "7401", "7402", "")
                          frm.ShowDialog()
                      End Sub)
        Assert.Equal(2, tela.Mensagens.Count)
        Assert.Contains("Novo Dia de Vencimento", tela.Mensagens(0))
        Assert.Equal("É necessário escolher um dia de vencimento diferente do atual.", tela.Mensagens(1))
        ' After both refusals, no OS exists for the protocol and the unit still has day 10.
        Assert.Equal("0", amb.Valor("SELECT COUNT(*) FROM `os` WHERE `id` = 2024090102"))
        Assert.Equal("10", amb.Valor("SELECT `dia_vencimento` FROM `uc` WHERE `id` = 7402"))
        Assert.Equal("30.12.10 I,30.12.10 F", amb.Eventos("2024090102"))
    End Sub

    <Fact>
    Public Sub InformacaoMostraOArquivoDeInstrucoesERegistraOAtendimento()
        ' The name has a space and an accent-free form, and the HTML carries a head title, a style
        ' block, an entity and a list. This tests how the file is turned into plain text.
        Dim arquivo = Path.Combine(pasta, "Ligacao Nova.html")
        File.WriteAllText(arquivo, "<html>" & vbLf & "<head><title>Instruções</title><style>p { color: red }</style></head>" & vbLf &
                          "<body><h1>Ligação Nova</h1>" & vbLf & "<p>Documentos: RG &amp; CPF</p>" & vbLf &
                          "<ul>" & vbLf & "  <li>Conta de luz</li>" & vbLf & "  <li>Comprovante</li>" & vbLf & "</ul></body></html>")
        Dim tela As New Tela
        Dim texto As String = ""
        tela.AoAbrir("frmInformacao", Sub(f)
                                          texto = CType(Tela.Campo(f, "rtbInformacao"), RichTextBox).Text
                                          CType(Tela.Campo(f, "btFechar"), ToolStripButton).PerformClick()
                                      End Sub)
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          ' Como o menu 10.xx do atendimento comercial, com o caminho gravado como no Windows.
                          Dim frm As New frmInformacao(arquivo.Replace("/", "\"), "2024090103", "10.01", 7401, "MARIA VENCIMENTO", 7402, "MARIA VENCIMENTO", 0, "")
                          frm.Text = "10.01 Informação: Ligação Nova"
                          Tela.Mostrar(frm, True)
                      End Sub)
        Assert.Empty(tela.Mensagens)
        ' Expected plain text: the head's title and style are dropped, the heading and the
        ' paragraph are each followed by a blank line, list items come one per line, and &amp;
        ' becomes &. CRs are removed so line endings do not matter.
        Assert.Equal("Ligação Nova" & vbLf & vbLf & "Documentos: RG & CPF" & vbLf & vbLf & "Conta de luz" & vbLf & "Comprovante", texto.Replace(vbCr, ""))
        Assert.Equal("10.01" & vbTab & "I" & vbTab & "7401" & vbTab & "MARIA VENCIMENTO" & vbLf & "10.01" & vbTab & "F" & vbTab & "0",
                     amb.Valor("SELECT `codigo_classificacao_comercial`, `evento`, `id_consumidor`, IFNULL(`nome_uc`, '') FROM `atendimento_comercial` WHERE `protocolo` = 2024090103 ORDER BY `sub_protocolo`"))
    End Sub

    <Fact>
    Public Sub InformacaoRecusaArquivoInexistente()
        Dim tela As New Tela
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          ' The file is never written, so the form must refuse it before anything
                          ' is recorded.
                          Dim frm As New frmInformacao(Path.Combine(pasta, "apagado.html"), "2024090104", "10.02", 7401, "MARIA VENCIMENTO", 0, "", 0, "")
                          frm.ShowDialog()
                      End Sub)
        Assert.Equal({"O arquivo de instruções não existe no local especificado!"}, tela.Mensagens)
        Assert.Equal("0", amb.Valor("SELECT COUNT(*) FROM `atendimento_comercial` WHERE `protocolo` = 2024090104"))
    End Sub

End Class
