Imports System.Globalization
Imports Modulos

''' <summary>
''' O relatório do Anexo III da ANEEL (frmRelatorioAnexo3QualidadeAtendimento), aberto como o menu de frmPrincipal o
''' abre (New() e Show com dono): a lista de cidades, o aviso dos ressarcimentos não enviados, o processamento do mês, a
''' pesquisa do mês já processado e o envio dos ressarcimentos ao Fatwin.
''' </summary>
<Collection("MelreLia")>
Public Class Anexo3Testes

    Private ReadOnly amb As Ambiente

    ''' <summary>
    ''' xunit creates a new instance for every test, so this runs before each one. It rebuilds the
    ''' fatwin integration database empty, clearing the config and convenios rows an earlier test
    ''' wrote. It then empties the company tables these tests fill, so each test sees only its own
    ''' rows.
    ''' </summary>
    Public Sub New(amb As Ambiente)
        Me.amb = amb
        amb.Integracao("fatwin")
        Ambiente.Sql("DELETE FROM `os`; DELETE FROM `uc`; DELETE FROM `anexoiii`; DELETE FROM `anexoiii_os`; DELETE FROM `anexoiii_ressarcimento`; DELETE FROM `convenios_taxas_diversos`", amb.Esquema)
    End Sub

    ''' <summary>
    ''' Puts the program's session on the test company first, because the form reads through that
    ''' connection. It returns what Tela.Mostrar gives for the new form.
    ''' </summary>
    Private Function Abrir() As Form
        amb.UsarEmpresa()
        Return Tela.Mostrar(New frmRelatorioAnexo3QualidadeAtendimento())
    End Function

    ''' <summary>
    ''' linha is late-bound, so this works on a DataRow and on a column-name dictionary alike.
    ''' Invariant culture keeps decimals with a dot. For example, descricao, quantidade and
    ''' prazo_medio give "Aferição dos medidores|2|27.5".
    ''' </summary>
    Private Shared Function Texto(linha As Object, ParamArray colunas() As String) As String
        Return String.Join("|", colunas.Select(Function(c) Convert.ToString(linha(c), CultureInfo.InvariantCulture)))
    End Function

    <Fact>
    Public Sub ProcessaOMesDaCidadeEscolhidaEImprimeOsIndicadores()
        ' UCs 4 and 5 have a NULL and an empty city, and must not reach the city list.
        ' Classification 30.07 has two anexoiii rows: model 414 with ordem 16 and model 1 with
        ' ordem 11. For CIDADE A, OS 601 runs 10 days and OS 602 runs from Jan 20 to Mar 5 2024,
        ' which is 45 days in a leap year. OS 603 (CIDADE B) runs 1 day. OS 604 is cancelled and
        ' OS 605 ends in April.
        Ambiente.Sql("INSERT INTO `uc` (`id`, `cidade`, `grupo`, `zlc`) VALUES (1, 'CIDADE B', 'B', '00101000001'), " &
                     "(2, 'CIDADE A', 'B', '00101000002'), (3, 'CIDADE A', 'B', '00101000003'), (4, NULL, 'B', ''), (5, '', 'B', '');" &
                     "DELETE FROM `classificacao_comercial` WHERE `id` = '30.07';" &
                     "INSERT INTO `classificacao_comercial` (`id`, `descricao`, `anexoiii`, `prazo_urbano`, `prazo_rural`) VALUES ('30.07', 'AFERICAO', '1', 30, 30);" &
                     "INSERT INTO `anexoiii` (`id_classificacao_comercial`, `id_modelo`, `ordem`, `descricao`, `artigo`, `padrao`, `tipo_padrao`, `prazo`) VALUES " &
                     "('30.07', 414, 16, 'Aferição dos medidores', 'art. 137', '30 dias', 'DC', 30), ('30.07', 1, 11, 'Aferição', 'art. 137', '30 dias', 'DC', 30);" &
                     "INSERT INTO `os` (`id`, `id_sub`, `id_class_comercial`, `descr_class_comercial`, `ti`, `nome`, `id_uc`, `uc_nova_ligacao`, `prazo`, `data`, `data_conclusao`, `data_cancelamento`) VALUES " &
                     "(2024000601, 1, '30.07', 'AFERICAO', 'U', 'ANA', 2, 0, 30, '2024-03-01 08:00:00', '2024-03-11 08:00:00', NULL), " &
                     "(2024000602, 1, '30.07', 'AFERICAO', 'U', 'BIA', 3, 0, 30, '2024-01-20 08:00:00', '2024-03-05 08:00:00', NULL), " &
                     "(2024000603, 1, '30.07', 'AFERICAO', 'U', 'CAIO', 1, 0, 30, '2024-03-01 08:00:00', '2024-03-02 08:00:00', NULL), " &
                     "(2024000604, 1, '30.07', 'AFERICAO', 'U', 'DANI', 2, 0, 30, '2024-03-01 08:00:00', '2024-03-20 08:00:00', '2024-03-21 08:00:00'), " &
                     "(2024000605, 1, '30.07', 'AFERICAO', 'U', 'EVA', 3, 0, 30, '2024-03-01 08:00:00', '2024-04-02 08:00:00', NULL)", amb.Esquema)
        ' The lambdas fill these inside Executar, and they are checked only after it returns.
        Dim cidades As String() = Nothing
        Dim grade As String() = Nothing
        Dim relatorio As String() = Nothing
        Dim osDaLinha As String() = Nothing
        Dim tela As New Tela
        ' Registered before Executar. When the modal OS list opens, the handler reads its Nome
        ' column and closes it, so the double-click returns.
        tela.AoAbrir("frmRelatorioAnexo3OS", Sub(f)
                                                  osDaLinha = CType(Tela.Campo(f, "dtgResultado"), DataGridView).Rows.Cast(Of DataGridViewRow) _
                                                      .Select(Function(r) Convert.ToString(r.Cells("Nome").Value)).ToArray()
                                                  f.Close()
                                              End Sub)
        tela.Executar(Sub()
                          Dim rel = Abrir()
                          Dim cmbCidade As ComboBox = Tela.Campo(rel, "cmbCidade")
                          cidades = cmbCidade.Items.Cast(Of Object).Select(Function(i) CStr(i)).ToArray()
                          Assert.Equal(0, cmbCidade.SelectedIndex)

                          CType(Tela.Campo(rel, "dtpMesAno"), DateTimePicker).Value = New Date(2024, 3, 1)
                          cmbCidade.SelectedIndex = Array.IndexOf(cidades, "CIDADE A")
                          CType(Tela.Campo(rel, "tsbProcessar"), ToolStripItem).PerformClick()
                          ' Each row becomes a dictionary keyed by column name, so Texto can pick
                          ' columns by name.
                          grade = CType(Tela.Campo(rel, "dwgResultado"), DataGridView).Rows.Cast(Of DataGridViewRow) _
                              .Select(Function(r) Texto(r.Cells.Cast(Of DataGridViewCell).ToDictionary(Function(c) c.OwningColumn.Name, Function(c) c.Value), "descricao", "quantidade", "prazo_medio")).ToArray()

                          ' O duplo clique na linha abre as OS dela (frmRelatorioAnexo3OS, modal), de todas as cidades.
                          Dim dwg As DataGridView = Tela.Campo(rel, "dwgResultado")
                          ' The current cell and the row selection are set to match what a real
                          ' double-click leaves. The event itself is raised through reflection,
                          ' because OnCellDoubleClick is protected.
                          dwg.CurrentCell = dwg.Rows(0).Cells("descricao")
                          dwg.Rows(0).Selected = True
                          GetType(DataGridView).GetMethod("OnCellDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
                              .Invoke(dwg, {New DataGridViewCellEventArgs(1, 0)})

                          CType(Tela.Campo(rel, "tsbImprimir"), ToolStripItem).PerformClick()
                          ' The report window is looked up by name. Its report name and the rows
                          ' of its first data table are what gets compared.
                          Dim janela = CType(Tela.Aberto("frmRelatorio"), Apoio.UI.frmRelatorio)
                          relatorio = {janela.cryRpt.Name}.Concat(janela.cryRpt.Data.Tables(0).Rows.Cast(Of DataRow) _
                              .Select(Function(r) Texto(r, "artigo", "padrao", "quantidade", "prazo_medio"))).ToArray()
                      End Sub)
        Assert.Empty(tela.Mensagens)
        Assert.Equal({"TODAS", "CIDADE A", "CIDADE B"}, cidades)
        ' Da CIDADE A, concluídas em 03/2024 e não canceladas: 10 e 45 dias corridos.
        Assert.Equal({"Aferição dos medidores|2|27.5"}, grade)
        ' Sorted because the order is not part of the check. CAIO of CIDADE B appears, while DANI
        ' (cancelled) and EVA (concluded in April) do not.
        Assert.Equal({"ANA", "BIA", "CAIO"}, osDaLinha.OrderBy(Function(n) n).ToArray())
        ' The printed row takes artigo and padrao from anexoiii and repeats the grid's 2 and 27.5.
        Assert.Equal({"RelQualidadeAtendimento.rpt", "art. 137|30 dias|2|27.5"}, relatorio)
        ' Processing records every concluded OS of the month, including CIDADE B's 603 with 1 day,
        ' even though the grid was filtered to CIDADE A. pv holds the day count, and 16 and 11 are
        ' the ordem of the two anexoiii rows.
        Assert.Equal("202403|2024000601|10.0000|16|11" & vbLf & "202403|2024000602|45.0000|16|11" & vbLf & "202403|2024000603|1.0000|16|11",
                     Ambiente.Sql("SELECT CONCAT_WS('|', `ano_mes`, `protocolo`, `pv`, `ordem_a`, `ordem_b`) FROM `anexoiii_os` ORDER BY `protocolo`", amb.Esquema))
    End Sub

    <Fact>
    Public Sub AvisaAoAbrirEAoFecharOsMesesComRessarcimentosNaoEnviados()
        ' March has two unsent rows and January one. February's only row is already sent, so it
        ' must not be reported.
        Ambiente.Sql("INSERT INTO `anexoiii_ressarcimento` (`anomes`, `id_consumidor`, `id_uc`, `sequencia_os`, `valor`, `referencia`, `enviado`, `data_envio`) VALUES " &
                     "(202403, 1, 1, 11, 10.5, '03/2024', 0, NULL), (202403, 2, 2, 12, 4.5, '03/2024', 0, NULL), " &
                     "(202401, 3, 3, 13, 7, '01/2024', 0, NULL), (202402, 4, 4, 14, 99, '02/2024', 1, '2024-03-01 10:00:00')", amb.Esquema)
        Dim tela As New Tela
        tela.Executar(Sub() Abrir().Close())
        ' One message comes on opening and one on closing.
        Assert.Equal(2, tela.Mensagens.Count)
        Dim aviso = tela.Mensagens(0)
        Assert.Contains("01/2024: 1 ressarcimento(s)", aviso)
        Assert.Contains("03/2024: 2 ressarcimento(s)", aviso)
        ' Months are listed in ascending order.
        Assert.True(aviso.IndexOf("01/2024") < aviso.IndexOf("03/2024"))
        Assert.DoesNotContain("02/2024", aviso)
        Assert.Contains("Clique em ressarcir", aviso)
        ' The closing message must equal the opening one up to its first blank line.
        Assert.Equal(aviso.Split({vbCrLf & vbCrLf}, StringSplitOptions.None)(0), tela.Mensagens(1))
    End Sub

    <Fact>
    Public Sub RessarcirLancaNoFatwinOsRessarcimentosDoMesEAvisaQuandoNaoHaOQueEnviar()
        ' As a impressão ou o processamento do mês as gravam (o valor vem de CalcCM, sobre nf e tarifa do Fatwin).
        Ambiente.Sql("INSERT INTO `anexoiii_ressarcimento` (`anomes`, `id_consumidor`, `id_uc`, `sequencia_os`, `cons_id`, `unid_id`, `zona`, `livro`, `conta`, `id_codigo`, `descricao`, `valor`, `referencia`, `id_class_comercial`, `enviado`) VALUES " &
                     "(202403, 11, 21, 1, 31, 41, '001', '01', '000001', 9070000041, 'RESSARCIMENTO ANEXO III', 12.34, '03/2024', '30.07', 0), " &
                     "(202403, 12, 22, 2, 32, 42, '001', '01', '000002', 9070000041, 'RESSARCIMENTO ANEXO III', 5.5, '03/2024', '30.07', 0)", amb.Esquema)
        ' The billing month is 03/2024 in the integration database. The charges are expected to
        ' run from 2024-04-01 to 2024-04-30, the following month.
        Ambiente.Sql("INSERT INTO `config` (`nomepar`, `valorpar`) VALUES ('MESANOFATURAMENTO', '03/2024')", amb.Banco("fatwin"))
        Dim tela As New Tela
        Dim usuario As Long
        tela.Executar(Sub()
                          Dim rel = Abrir()
                          ' Read inside Executar so it can be compared later with id_usuario in
                          ' convenios_taxas_diversos.
                          usuario = classPrincipal.usuario.id
                          Dim dtpMesAno As DateTimePicker = Tela.Campo(rel, "dtpMesAno")
                          Dim ressarcir As ToolStripItem = Tela.Campo(rel, "tsbRessarcir")
                          ' O botão, desabilitado ao abrir, habilita-se quando a impressão ou o processamento grava um ressarcimento.
                          ressarcir.Enabled = True
                          dtpMesAno.Value = New Date(2024, 3, 1)
                          ' The first click sends March. The second finds it already sent, which
                          ' produces the second message instead of a second set of rows.
                          ressarcir.PerformClick()
                          ressarcir.PerformClick()
                          dtpMesAno.Value = New Date(2024, 1, 1)
                          ' January has no ressarcimento rows at all, which produces the third
                          ' message.
                          ressarcir.PerformClick()
                      End Sub)
        ' A primeira é o aviso, ao abrir, dos ressarcimentos de 03/2024 não enviados.
        Assert.Equal({"Gravado no faturamento com sucesso.",
                      "Os ressarcimentos de 03/2024 já foram enviados para o faturamento!",
                      "Não existe ressarcimento de 01/2024 para ser enviado para o faturamento! Favor verificar o relatório do anexo III."},
                     tela.Mensagens.Skip(1))
        ' O faturamento de 03/2024 cobra em abril.
        Assert.Equal("001|01|000001|31|41|9070000041|12.3400|2024-04-01|2024-04-30|03/2024|Novo" & vbLf &
                     "001|01|000002|32|42|9070000041|5.5000|2024-04-01|2024-04-30|03/2024|Novo",
                     Ambiente.Sql("SELECT CONCAT_WS('|', `zona`, `livro`, `conta`, `cons_id`, `unid_id`, `convenio`, `valor`, `dt_ini`, `dt_fim`, `ref`, `sit`) FROM `convenios` ORDER BY `conta`", amb.Banco("fatwin")))
        Assert.Equal("11|21|9070000041|RESSARCIMENTO ANEXO III|03/2024|12.3400|2024-04-01|2024-04-30|" & usuario & "|30.07" & vbLf &
                     "12|22|9070000041|RESSARCIMENTO ANEXO III|03/2024|5.5000|2024-04-01|2024-04-30|" & usuario & "|30.07",
                     amb.Valor("SELECT CONCAT_WS('|', `id_consumidor`, `id_uc`, `id_codigo`, `descricao`, `referencia`, `valor`, `data_inicio`, `data_termino`, `id_usuario`, `id_class_comercial`) FROM `convenios_taxas_diversos` ORDER BY `id_consumidor`"))
        ' Both rows are marked sent with a date. Together with the two convenios rows, this shows
        ' the repeated click wrote nothing twice.
        Assert.Equal("2", amb.Valor("SELECT COUNT(*) FROM `anexoiii_ressarcimento` WHERE `enviado` = 1 AND `data_envio` IS NOT NULL"))
    End Sub

    <Fact>
    Public Sub PesquisarCarregaOMesJaProcessadoSemProcessarDeNovo()
        ' Março processado, com o XML gerado: as OS que o processamento gravou, sem OS de onde processá-las de novo.
        Ambiente.Sql("INSERT INTO `anexoiii` (`id_classificacao_comercial`, `id_modelo`, `ordem`, `descricao`, `artigo`, `padrao`, `tipo_padrao`, `prazo`) VALUES " &
                     "('30.07', 414, 16, 'Aferição dos medidores', 'art. 137', '30 dias', 'DC', 30), ('30.07', 1, 11, 'Aferição', 'art. 137', '30 dias', 'DC', 30);" &
                     "INSERT INTO `anexoiii_os` (`ano_mes`, `id_classificacao_comercial`, `protocolo`, `pp`, `pv`, `valor`, `ordem_a`, `ordem_b`, `xml_gerado`) VALUES " &
                     "(202403, '30.07', 2024000601, 30, 10, 0, 16, 11, 1), (202403, '30.07', 2024000602, 30, 45, 12.5, 16, 11, 1), (202402, '30.07', 2024000501, 30, 1, 0, 16, 11, 1)", amb.Esquema)
        Dim grades As New List(Of String)
        Dim ressarcir As Boolean
        Dim tela As New Tela
        tela.Executar(Sub()
                          Dim rel = Abrir()
                          Dim dwg As DataGridView = Tela.Campo(rel, "dwgResultado")
                          CType(Tela.Campo(rel, "dtpMesAno"), DateTimePicker).Value = New Date(2024, 3, 1)
                          Tela.Clicar(rel, "tsbPesquisar")
                          grades.Add(Texto(dwg.Rows(0).Cells.Cast(Of DataGridViewCell).ToDictionary(Function(c) c.OwningColumn.Name, Function(c) c.Value), "descricao", "quantidade", "prazo_medio", "quantidade_maior", "valor"))
                          ' O modelo da ANEEL já vem totalizado.
                          CType(Tela.Campo(rel, "chkModAneel"), CheckBox).Checked = True
                          grades.Add(Texto(dwg.Rows(0).Cells.Cast(Of DataGridViewCell).ToDictionary(Function(c) c.OwningColumn.Name, Function(c) c.Value), "descricao", "quantidade", "prazo_medio", "quantidade_maior", "valor"))
                          ressarcir = CType(Tela.Campo(rel, "tsbRessarcir"), ToolStripItem).Enabled
                      End Sub)
        Assert.Empty(tela.Mensagens)
        Assert.Equal({"Aferição dos medidores|2|27.5|1|12.5", "Aferição|2|27.5|1|12.5"}, grades)
        ' Os ressarcimentos do mês pesquisado podem ser enviados, como pede o aviso ao abrir.
        Assert.True(ressarcir)
        ' Still two March rows with xml_gerado 1, so searching did not reprocess the month.
        Assert.Equal("2|1", Ambiente.Sql("SELECT CONCAT_WS('|', COUNT(*), MIN(`xml_gerado`)) FROM `anexoiii_os` WHERE `ano_mes` = 202403", amb.Esquema))
    End Sub

    <Fact>
    Public Sub ExportacoesCanceladasNaEscolhaDaPastaNaoGravamNada()
        ' O mês com uma OS gravada; a última pasta de exportação guardada é a do teste. A Tela cancela a escolha da pasta.
        Dim pasta = IO.Path.Combine(IO.Path.GetTempPath(), "anexo3_t" & Process.GetCurrentProcess().Id)
        IO.Directory.CreateDirectory(pasta)
        Microsoft.Win32.Registry.SetValue("HKEY_CURRENT_USER\Software\WELDAVIK", "CaminhoCsvQualidade", pasta)
        Microsoft.Win32.Registry.SetValue("HKEY_CURRENT_USER\Software\WELDAVIK", "CaminhoCsvIASC", pasta)
        Ambiente.Sql("INSERT INTO `uc` (`id`, `cidade`, `grupo`, `zlc`) VALUES (1, 'CIDADE A', 'B', '00101000001');" &
                     "INSERT INTO `anexoiii_os` (`ano_mes`, `id_classificacao_comercial`, `id_uc`, `protocolo`, `pp`, `pv`, `valor`, `ordem_a`, `ordem_b`, `xml_gerado`) VALUES " &
                     "(202403, '30.07', 1, 2024000601, 30, 10, 0, 16, 11, 0)", amb.Esquema)
        Dim tela As New Tela
        Try
            tela.Executar(Sub()
                              Dim rel = Abrir()
                              CType(Tela.Campo(rel, "dtpMesAno"), DateTimePicker).Value = New Date(2024, 3, 1)
                              Tela.Clicar(rel, "tsbExportar")
                              ' O XML, confirmado na pergunta.
                              Tela.ResponderSim(New List(Of String))
                              Tela.Clicar(rel, "tsbExportarXml")
                              Tela.Clicar(rel, "btIasc")
                          End Sub)
            Assert.Empty(tela.Mensagens)
            ' Every export was cancelled at the folder choice, so the folder must stay empty.
            Assert.Empty(IO.Directory.GetFiles(pasta))
            ' O mês ainda pode ser processado.
            Assert.Equal("0", amb.Valor("SELECT `xml_gerado` FROM `anexoiii_os` WHERE `ano_mes` = 202403"))
        Finally
            ' Runs even when an assertion fails, so the temporary folder is always removed.
            IO.Directory.Delete(pasta, True)
        End Try
    End Sub

End Class
