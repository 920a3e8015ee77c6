Imports System.IO
Imports CrystalDecisions.CrystalReports.Engine
Imports Modulos

''' <summary>
''' Os relatórios do menu Relatórios de frmPrincipal (bancos, unidades consumidoras, adesão de convênios, OS/reclamação,
''' contribuições de associação, Anexo I, controle de atendimentos, ficha de matrícula), a exportação dos atendimentos
''' para a ANEEL e o histórico de atualizações, abertos como o menu os abre (New() e Show com dono), sobre linhas
''' dos testes.
''' </summary>
<Collection("MelreLia")>
Public Class RelatoriosTestes
    Implements IDisposable

    ''' <summary>
    ''' Collection fixture shared by the "MelreLia" tests; it gives the schema names for seeding and
    ''' selects the company.
    ''' </summary>
    Private ReadOnly amb As Ambiente
    ''' <summary>
    ''' Temporary folder named after the process id, so two test processes do not write into the
    ''' same folder.
    ''' </summary>
    Private ReadOnly pasta As String = Path.Combine(Path.GetTempPath(), "relatorios_t" & Process.GetCurrentProcess().Id)

    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test gets a freshly emptied folder.
    ''' Leftovers from an aborted run are deleted first.
    ''' </summary>
    Public Sub New(amb As Ambiente)
        Me.amb = amb
        If Directory.Exists(pasta) Then Directory.Delete(pasta, True)
        Directory.CreateDirectory(pasta)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Runs after each test and removes the folder with its contents.
        Directory.Delete(pasta, True)
    End Sub

    '// Abre a tela como o menu de frmPrincipal (New() e Show com dono), na empresa dos testes.
    Private Function Abrir(Of T As Form)(frm As T) As T
        ' The company is selected first, as the menu of frmPrincipal does before opening a report
        ' screen.
        amb.UsarEmpresa()
        Return Tela.Mostrar(frm)
    End Function

    '// Os relatórios abertos (Apoio.UI.frmRelatorio), que se fecham; na ordem em que se abriram.
    Private Shared Function Relatorios() As List(Of ReportDocument)
        ' Takes the visible report windows, closes them, and returns their cryRpt documents in
        ' Application.OpenForms order. Because they are closed, the next call sees only the
        ' reports opened after this one, so each print can be counted on its own with Single or
        ' Empty.
        Dim janelas = Application.OpenForms.OfType(Of Apoio.UI.frmRelatorio)().Where(Function(f) f.Visible).ToList()
        janelas.ForEach(Sub(f) f.Close())
        Return janelas.Select(Function(f) f.cryRpt).ToList()
    End Function

    '// As linhas dadas ao relatório, cada uma com as colunas pedidas separadas por "|".
    Private Shared Function Linhas(rpt As ReportDocument, ParamArray colunas() As String) As String()
        ' Reads the first table of the data handed to the report. Convert.ToString makes DBNull
        ' "", so a missing value still keeps its "|" slot.
        Return rpt.Data.Tables(0).Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", colunas.Select(Function(c) Convert.ToString(r(c))))).ToArray()
    End Function

    '// O título e o subtítulo do cabeçalho (GetCabecalhoRelatorio) dado ao sub-relatório.
    Private Shared Function Cabecalho(rpt As ReportDocument, subRelatorio As String) As String
        ' Row 0 of the subreport's first table holds the header; indexing throws if the header was
        ' never filled.
        Dim linha = rpt.Subreports(subRelatorio).Data.Tables(0).Rows(0)
        Return linha("titulo").ToString & "|" & linha("subtitulo").ToString
    End Function

    Private Shared Sub Escolher(combo As Object, indice As Integer)
        ' Tela.Campo returns Object, so the cast happens here. Setting SelectedIndex raises
        ' SelectedIndexChanged as a user choice would.
        CType(combo, ComboBox).SelectedIndex = indice
    End Sub

    <Fact>
    Public Sub BancosSaemNaOrdemEscolhidaOuAvisaQueNaoHa()
        ' Three banks inserted in neither code order nor name order. Descending by description
        ' must give GAMA, BETA, ALFA.
        Ambiente.Sql("DELETE FROM `banco`;" &
                     "INSERT INTO `banco` (`id`, `codigo_febraban`, `descricao`) VALUES (1, 341, 'BANCO BETA'), (2, 1, 'BANCO ALFA'), (3, 104, 'BANCO GAMA')", amb.Esquema)
        Dim tela As New Tela
        Dim rpt As ReportDocument = Nothing
        Dim vazio As List(Of ReportDocument) = Nothing
        tela.Executar(Sub()
                          Dim rel = Abrir(New frmRelatorioBanco)
                          ' Descrição, decrescente.
                          Escolher(Tela.Campo(rel, "cbxOrdem"), 1)
                          Escolher(Tela.Campo(rel, "cbxClassificacao"), 1)
                          Tela.Clicar(rel, "btImprimir")
                          rpt = Relatorios().Single()

                          ' With the table emptied, a second print must open no report and show
                          ' only the "Sem registros para imprimir!" message asserted further down.
                          Ambiente.Sql("DELETE FROM `banco`", amb.Esquema)
                          Tela.Clicar(rel, "btImprimir")
                          vazio = Relatorios()
                      End Sub)
        Assert.Equal("banco.rpt", rpt.Name)
        Assert.Equal({"BANCO GAMA|104", "BANCO BETA|341", "BANCO ALFA|1"}, Linhas(rpt, "descricao", "codigo_febraban"))
        ' The banks header has a title and an empty subtitle, hence the trailing "|".
        Assert.Equal("Relatório de Bancos|", Cabecalho(rpt, "cab_retrato.rpt"))
        Assert.Empty(vazio)
        Assert.Equal({"Sem registros para imprimir!"}, tela.Mensagens)
    End Sub

    <Fact>
    Public Sub UnidadesConsumidorasSaemPelaSituacaoEPelaRotaEscolhidas()
        ' CAIO is disconnected (D) and DORA is on route 7. Filtering on Ligado and route 0003 must
        ' leave ANA and BRUNO, and ordering by name puts ANA (502) before BRUNO (501).
        Ambiente.Sql("DELETE FROM `uc`;" &
                     "INSERT INTO `uc` (`id`, `nome`, `situacao`, `rota`) VALUES (501, 'BRUNO', 'L', 3), (502, 'ANA', 'L', 3), (503, 'CAIO', 'D', 3), (504, 'DORA', 'L', 7)", amb.Esquema)
        Dim tela As New Tela
        Dim rpt As ReportDocument = Nothing
        Dim rotas As String() = Nothing
        tela.Executar(Sub()
                          Dim rel = Abrir(New frmRelatorioUnidadeConsumidora)
                          Dim rota As ComboBox = Tela.Campo(rel, "cbxRota")
                          ' The route combo is read before any choice. The expected items show
                          ' "TODAS" first, then each route from uc zero-padded to four digits,
                          ' without duplicates.
                          rotas = rota.Items.Cast(Of Object).Select(Function(i) i.ToString).ToArray()
                          ' Ligado, rota 0003, por nome.
                          Escolher(Tela.Campo(rel, "cbxSituacao"), 1)
                          ' Index 1 is "0003", the first real route after "TODAS".
                          rota.SelectedIndex = 1
                          Escolher(Tela.Campo(rel, "cbxOrdem"), 1)
                          Tela.Clicar(rel, "btImprimir")
                          rpt = Relatorios().Single()
                      End Sub)
        Assert.Empty(tela.Mensagens)
        Assert.Equal({"TODAS", "0003", "0007"}, rotas)
        Assert.Equal("UnidadeConsumidora.rpt", rpt.Name)
        Assert.Equal({"502|ANA", "501|BRUNO"}, Linhas(rpt, "id", "nome"))
        ' The subtitle echoes each choice in bold, including the default ascending order that the
        ' test never touched.
        Assert.Equal("Relatório de Unidades Consumidoras|Situação: <b>Ligado</b> :: Rota: <b>0003</b> :: Ordenado por: <b>Nome do Consumidor</b> :: Ordem: <b>Crescente</b>",
                     Cabecalho(rpt, "cab_retrato.rpt"))
    End Sub

    <Fact>
    Public Sub AdesaoDeConvenioListaOsOptantesDoPeriodoEOsNovosSemConvenio()
        ' Schema of the integration database where codigos and convenios are seeded. The combo
        ' must list both 9030… codes but not 1010000010.
        Dim fatwin = amb.Integracao("fatwin")
        Ambiente.Sql("INSERT INTO `codigos` (`num`, `descri`) VALUES ('9030000010', 'CONVENIO ASSOCIACAO'), ('9030000020', 'CONVENIO FUNERARIO'), ('1010000010', 'OUTRO SERVICO');" &
                     "INSERT INTO `convenios` (`cons_id`, `unid_id`, `zona`, `livro`, `conta`, `convenio`, `valor`, `dt_cadastro`) VALUES " &
                     "(5001, 901, '001', '02', '000345', '9030000010', 15.5, '2024-03-10'), (5002, 902, '001', '02', '000346', '9030000010', 9, '2024-05-10'), " &
                     "(5001, 901, '001', '02', '000345', '9030000020', 7, '2024-03-11')", fatwin)
        ' ana lima joined in March through consumer 5001 and code 9030000010, and should print
        ' upper-cased with a trimmed phone. BRUNO has no link but was registered in March, so he
        ' shows as "Não". CAIO joined in May and must be left out.
        Ambiente.Sql("DELETE FROM `consumidor`; DELETE FROM `uc`; DELETE FROM `temp_convenio`;" &
                     "INSERT INTO `consumidor` (`id`, `consreg_fatwin`, `matricula`, `nome`, `telefone`, `data_cadastro`) VALUES " &
                     "(11, 5001, 77, 'ana lima', ' 3333-4444 ', '2020-01-02'), (12, NULL, 78, 'BRUNO COSTA', '', '2024-03-20'), (13, 5002, 79, 'CAIO', '', '2020-01-02');" &
                     "INSERT INTO `uc` (`id`, `id_consumidor`, `zlc`, `unid_id_fatwin`) VALUES (21, 11, '00102000345', 901), (22, 12, '00102000347', 903)", amb.Esquema)
        Dim tela As New Tela
        Dim rpt As ReportDocument = Nothing
        Dim convenios As String() = Nothing
        tela.Executar(Sub()
                          Dim rel = Abrir(New frmRelAdesaoConvenio)
                          Dim convenio As ComboBox = Tela.Campo(rel, "cbConvenio")
                          convenios = convenio.Items.Cast(Of Object).Select(Function(i) i.ToString).ToArray()
                          ' The first code is preselected when the form opens.
                          Assert.Equal(0, convenio.SelectedIndex)
                          Dim inicial As DateTimePicker = Tela.Campo(rel, "dtpDataInicial")
                          Dim final As DateTimePicker = Tela.Campo(rel, "dtpDataFinal")
                          ' Start after end must stop with the first message and no report.
                          inicial.Value = New Date(2024, 3, 31)
                          final.Value = New Date(2024, 3, 1)
                          Tela.Clicar(rel, "btImprimir")
                          inicial.Value = New Date(2024, 3, 1)
                          final.Value = New Date(2024, 3, 31)
                          ' With no convênio chosen, the second message appears and no report
                          ' opens.
                          convenio.SelectedIndex = -1
                          Tela.Clicar(rel, "btImprimir")
                          ' Only this third click passes validation, which is why
                          ' Relatorios().Single() succeeds.
                          convenio.SelectedIndex = 0
                          Tela.Clicar(rel, "btImprimir")
                          rpt = Relatorios().Single()
                      End Sub)
        ' The two validation messages must appear in click order. For the row comparison that
        ' follows, " 00:00:00" is cut from dates and commas become points so the value 15.5000
        ' compares the same under any culture.
        Assert.Equal({"A data inicial não pode ser maior do que a data final!", "Por favor, selecione o convênio!"}, tela.Mensagens)
        Assert.Equal({"9030000010 - CONVENIO ASSOCIACAO", "9030000020 - CONVENIO FUNERARIO"}, convenios)
        ' The zlc 00102000345 must print split 3.2.6 as 001.02.000345.
        Assert.Equal("repConvenio.rpt", rpt.Name)
        ' Ordenados pela data de adesão (ou de cadastro, sem convênio).
        Assert.Equal({"77|001.02.000345|10/03/2024|ANA LIMA|3333-4444|Sim|15.5000", "78|001.02.000347|20/03/2024|BRUNO COSTA||Não|"},
                     Linhas(rpt, "matricula", "zlc", "data_cadastro", "nome", "telefone", "convenio", "valor_convenio") _
                         .Select(Function(l) l.Replace(" 00:00:00", "").Replace(",", ".")))
        ' The subtitle names the chosen convênio as shown in the combo.
        Assert.Equal("Relatório de Convênio|Convênio: 9030000010 - CONVENIO ASSOCIACAO", Cabecalho(rpt, "cab_retrato.rpt"))
        ' temp_convenio must keep one row per listed person, with consumer, uc and integration
        ' unit ids: 11 21 901 for ANA and 12 22 903 for BRUNO. amb.Valor's rows are compared as
        ' one string joined by line feeds.
        Assert.Equal("11 21 901" & vbLf & "12 22 903", amb.Valor("SELECT CONCAT(`id_consumidor`, ' ', `id_uc`, ' ', `unid_id_fatwin`) FROM `temp_convenio` ORDER BY `id_consumidor`"))
    End Sub

    <Fact>
    Public Sub AdesaoDeConvenioNaoAceitaOutroCliqueEmImprimirEnquantoGera()
        ' Three March members, so generation writes several rows and the timer below has a moment
        ' to fire mid-run.
        Dim fatwin = amb.Integracao("fatwin")
        Ambiente.Sql("INSERT INTO `codigos` (`num`, `descri`) VALUES ('9030000010', 'CONVENIO ASSOCIACAO');" &
                     "INSERT INTO `convenios` (`cons_id`, `unid_id`, `zona`, `livro`, `conta`, `convenio`, `valor`, `dt_cadastro`) VALUES " &
                     "(5001, 901, '001', '02', '000345', '9030000010', 15.5, '2024-03-10'), (5002, 902, '001', '02', '000346', '9030000010', 9, '2024-03-12'), " &
                     "(5003, 903, '001', '02', '000347', '9030000010', 9, '2024-03-14')", fatwin)
        Ambiente.Sql("DELETE FROM `consumidor`; DELETE FROM `uc`; DELETE FROM `temp_convenio`;" &
                     "INSERT INTO `consumidor` (`id`, `consreg_fatwin`, `matricula`, `nome`, `telefone`, `data_cadastro`) VALUES " &
                     "(11, 5001, 77, 'ANA', '', '2020-01-02'), (12, 5002, 78, 'BRUNO', '', '2020-01-02'), (13, 5003, 79, 'CAIO', '', '2020-01-02')", amb.Esquema)
        Dim tela As New Tela
        Dim rpts As List(Of ReportDocument) = Nothing
        Dim clicou As Boolean = False, habilitada As Boolean = False
        tela.Executar(Sub()
                          Dim rel = Abrir(New frmRelAdesaoConvenio)
                          CType(Tela.Campo(rel, "dtpDataInicial"), DateTimePicker).Value = New Date(2024, 3, 1)
                          CType(Tela.Campo(rel, "dtpDataFinal"), DateTimePicker).Value = New Date(2024, 3, 31)
                          ' O segundo clique vem no DoEvents do laço, gravada a primeira linha da geração, pelo caminho do mouse
                          ' (o ToolStrip solta o botão sobre o item), que num item desabilitado não clica; PerformClick clicaria.
                          Dim soltar = GetType(ToolStripItem).GetMethod("FireEvent", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                          ' WinForms timer with a 1 ms interval. It can tick only while messages
                          ' are pumped, that is, inside the generation loop.
                          Dim clique As New Timer With {.Interval = 1}
                          AddHandler clique.Tick, Sub()
                                                      ' Until the first row exists in temp_convenio,
                                                      ' generation has not started, so the tick waits.
                                                      If amb.Valor("SELECT COUNT(*) FROM `temp_convenio`") = "0" Then Return
                                                      ' Stopped before clicking, so at most one extra
                                                      ' click is sent.
                                                      clique.Stop()
                                                      clicou = True
                                                      ' FireEvent is a non-public ToolStripItem method.
                                                      ' Its second parameter is a private enum, so the
                                                      ' "MouseUp" value is parsed from the parameter's own
                                                      ' type. This reproduces the mouse path on
                                                      ' btImprimir.
                                                      soltar.Invoke(Tela.Campo(rel, "btImprimir"), {New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0), [Enum].Parse(soltar.GetParameters()(1).ParameterType, "MouseUp")})
                                                  End Sub
                          clique.Start()
                          ' The real print; the call returns once generation ends, with the
                          ' timer's click delivered during it.
                          Tela.Clicar(rel, "btImprimir")
                          ' Disposing the timer stops further ticks from reaching a closed form.
                          clique.Dispose()
                          ' The form must be enabled again after generation.
                          habilitada = rel.Enabled
                          rpts = Relatorios()
                      End Sub)
        ' clicou shows the second click really landed mid-run. The single report and the three ids
        ' each written once show it started no second generation.
        Assert.True(clicou)
        Assert.True(habilitada)
        Assert.Empty(tela.Mensagens)
        Assert.Equal("11" & vbLf & "12" & vbLf & "13", amb.Valor("SELECT `id_consumidor` FROM `temp_convenio` ORDER BY `id_consumidor`"))
        Assert.Equal({"77|ANA", "78|BRUNO", "79|CAIO"}, Linhas(rpts.Single(), "matricula", "nome"))
    End Sub

    <Fact>
    Public Sub OSReclamacaoListaAsOSDosTiposMarcadosEResumePorTipo()
        ' Three 20.01 OS in March: concluded, cancelled, and open. The open one is on 03-31 at
        ' 18:00, so the end date must cover the whole day. There is also one 30.02, one 70.01 to
        ' be unchecked, and one in April. The UPDATE gives OS 2024030004 the user with the lowest
        ' id.
        Ambiente.Sql("DELETE FROM `classificacao_comercial`; DELETE FROM `os`; DELETE FROM `tmp_rel_os_det`;" &
                     "INSERT INTO `classificacao_comercial` (`id`, `descricao`) VALUES ('20', 'RECLAMACAO'), ('20.01', 'FATURA ALTA'), ('30.02', 'RELIGACAO'), ('70.01', 'OUTROS');" &
                     "INSERT INTO `os` (`id`, `id_sub`, `id_class_comercial`, `descr_class_comercial`, `data`, `data_conclusao`, `data_cancelamento`, `id_usuario`) VALUES " &
                     "(2024030001, 1, '20.01', 'FATURA ALTA', '2024-03-05 10:00:00', '2024-03-06 10:00:00', NULL, 0), " &
                     "(2024030002, 1, '20.01', 'FATURA ALTA', '2024-03-07 10:00:00', NULL, '2024-03-08 10:00:00', 0), " &
                     "(2024030003, 1, '20.01', 'FATURA ALTA', '2024-03-31 18:00:00', NULL, NULL, 0), " &
                     "(2024030004, 1, '30.02', 'RELIGACAO', '2024-03-01 09:00:00', NULL, NULL, 0), " &
                     "(2024030005, 1, '70.01', 'OUTROS', '2024-03-02 09:00:00', NULL, NULL, 0), " &
                     "(2024040006, 1, '20.01', 'FATURA ALTA', '2024-04-01 09:00:00', NULL, NULL, 0);" &
                     "UPDATE `os` SET `id_usuario` = (SELECT `id` FROM `nss`.`usuarios` ORDER BY `id` LIMIT 1) WHERE `id` = 2024030004", amb.Esquema)
        ' Name of that same user, expected in nome_usuario for that OS.
        Dim usuario = Ambiente.Sql("SELECT `nome` FROM `nss`.`usuarios` ORDER BY `id` LIMIT 1")
        Dim tela As New Tela
        Dim rpt As ReportDocument = Nothing
        Dim tipos As String() = Nothing
        tela.Executar(Sub()
                          Dim rel = Abrir(New frmRelOS)
                          Dim lista As ListView = Tela.Campo(rel, "lvAtend")
                          ' Snapshot before any change: each listed type is checked by default,
                          ' and the parent code "20" is not in the list.
                          tipos = lista.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & If(i.Checked, "+", "-")).ToArray()
                          ' Unchecking 70.01 must drop OS 2024030005 from the report and from the
                          ' totals.
                          lista.Items.Cast(Of ListViewItem).Single(Function(i) i.Text = "70.01").Checked = False
                          CType(Tela.Campo(rel, "dtpDataInicial"), DateTimePicker).Value = New Date(2024, 3, 1)
                          CType(Tela.Campo(rel, "dtpDataFinal"), DateTimePicker).Value = New Date(2024, 3, 31)
                          Tela.Clicar(rel, "btImprimir")
                          rpt = Relatorios().Single()
                      End Sub)
        Assert.Empty(tela.Mensagens)
        Assert.Equal({"20.01+", "30.02+", "70.01+"}, tipos)
        Assert.Equal("RelOSReclamacao.rpt", rpt.Name)
        ' Report rows are sorted here because their order is not under test. In tmp_rel_os_det,
        ' 20.01 counts 3 OS: one concluded, one cancelled, one open, each 1/3 = 33.3333%. Its
        ' share is 3 of the 4 selected OS, 75%. 30.02 has 1 open OS, 100% open and 1/4 = 25% of
        ' the total. Without the uncheck the total would be 5.
        Assert.Equal({"2024030001|", "2024030002|", "2024030003|", "2024030004|" & usuario}, Linhas(rpt, "id", "nome_usuario").OrderBy(Function(l) l))
        ' Aberta, concluída e cancelada por tipo, e a parte de cada tipo no total.
        Assert.Equal("20.01 3 1 1 1 33.3333 33.3333 33.3333 75.0000" & vbLf & "30.02 1 0 0 1 0.0000 0.0000 100.0000 25.0000",
                     amb.Valor("SELECT CONCAT_WS(' ', `id_class_comercial`, ROUND(`total`), ROUND(`concluida`), ROUND(`cancelada`), ROUND(`aberta`), `perc_concluida`, `perc_cancelada`, `perc_aberta`, `perc_total`) " &
                               "FROM `tmp_rel_os_det` ORDER BY `id_class_comercial`"))
    End Sub

    <Fact>
    Public Sub ContribuicoesDeAssociacaoMostramOConvenioSoDosContribuintes()
        ' ANA (31) pays 12.50 under 9030000010. BRUNO (32) pays under another code. The
        ' configuration makes 9030000010 the code shown, so BRUNO lists with an empty convênio and
        ' value 0. CAIO has matricula 0 and ANA's uc 44 is disconnected; neither may appear.
        Dim fatwin = amb.Integracao("fatwin")
        Ambiente.Sql("INSERT INTO `codigos` (`num`, `descri`) VALUES ('9030000010', 'CAPITAL SOCIAL'), ('9030000020', 'CONVENIO FUNERARIO');" &
                     "INSERT INTO `convenios` (`cons_id`, `convenio`, `valor`, `sit`, `dt_ini`, `dt_fim`) VALUES " &
                     "(31, '9030000010', 12.5, 'A', '2024-01-01', '2024-12-31'), (32, '9030000020', 8, 'A', '2024-01-01', '2024-12-31')", fatwin)
        Ambiente.Sql("DELETE FROM `consumidor`; DELETE FROM `uc`;" &
                     "DELETE FROM `configuracoes` WHERE `nome` = 'cooperativa.CapitalSocial.Convênio.Fatwin.codigo';" &
                     "INSERT INTO `configuracoes` (`nome`, `valor`) VALUES ('cooperativa.CapitalSocial.Convênio.Fatwin.codigo', '9030000010');" &
                     "INSERT INTO `consumidor` (`id`, `nome`, `matricula`) VALUES (31, 'ANA SOCIA', 101), (32, 'BRUNO SOCIO', 102), (33, 'CAIO SEM MATRICULA', 0);" &
                     "INSERT INTO `uc` (`id`, `id_consumidor`, `nome`, `zlc`, `situacao`) VALUES (41, 31, 'ANA SOCIA', '00101000041', 'L'), (42, 32, 'BRUNO SOCIO', '00101000042', 'L'), " &
                     "(43, 33, 'CAIO SEM MATRICULA', '00101000043', 'L'), (44, 31, 'ANA DESLIGADA', '00101000044', 'D')", amb.Esquema)
        Dim tela As New Tela
        Dim rpt As ReportDocument = Nothing
        tela.Executar(Sub()
                          Dim rel = Abrir(New frmRelConvenios)
                          CType(Tela.Campo(rel, "dtpMesAno"), DateTimePicker).Value = New Date(2024, 3, 1)
                          Tela.Clicar(rel, "btImprimir")
                          rpt = Relatorios().Single()
                          ' A tabela temporária da tela fica na sessão, com o nome da tabela de frmRelAdesaoConvenio.
                          classMySQL.Executar("DROP TEMPORARY TABLE IF EXISTS `temp_convenio`", True, True, 0)
                      End Sub)
        Assert.Empty(tela.Mensagens)
        Assert.Equal("Convenios.rpt", rpt.Name)
        ' The code parameter comes from the configuration row, not from the combo.
        Assert.Equal("9030000010", rpt.Parameters("pCodigoConvenio"))
        Assert.Equal({"ANA SOCIA|101|41|9030000010|CAPITAL SOCIAL|12.5", "BRUNO SOCIO|102|42|||0"},
                     Linhas(rpt, "nome", "matricula", "unid_id", "convenio", "descri", "valor").Select(Function(l) l.Replace(",", ".")).ToArray())
        ' dt_ini must reach the report as a Date, not as text.
        Assert.Equal(New Date(2024, 1, 1), rpt.Data.Tables(0).Rows(0)("dt_ini"))
        Assert.Equal("Relatório de Contribuições de Associação|TODOS", Cabecalho(rpt, "cab_retrato.rpt"))
    End Sub

    '// As classificações e OS de março de 2024 do Anexo I e do controle de atendimentos.
    Private Sub ReclamacoesDeMarco()
        ' Shared March seed. ANA's 20.01.01 OS runs from 03-04 08:00 to 03-05 14:30, which is 30.5
        ' h, and is procedente. BIA is open. CAIO was opened in February, concluded in March and
        ' is improcedente. DANI is 30.01, outside Anexo I. EVA is an open 20.02. The counter
        ' service 10.01 runs from 10:00 to 11:30, which is 1.5 h.
        Ambiente.Sql("DELETE FROM `classificacao_comercial`; DELETE FROM `os`; DELETE FROM `os_conclusao`; DELETE FROM `uc`; DELETE FROM `atendimento_comercial`; DELETE FROM `feriado`;" &
                     "DELETE FROM `anexoi_os`; DELETE FROM `anexoi_total`; DELETE FROM `anexoi_manifestacoes_total`;" &
                     "INSERT INTO `classificacao_comercial` (`id`, `descricao`, `anexoi`, `calc_der_fer`, `prazo_urbano`) VALUES " &
                     "('10', 'INFORMACAO', 0, 0, 0), ('10.01', 'PEDIDO DE INFORMACAO', 0, 0, 0), ('20', 'RECLAMACAO', 1, 0, 0), ('20.01', 'RECLAMACAO DE FATURA', 1, 0, 0), " &
                     "('20.01.01', 'FATURA ALTA', 1, 1, 5), ('20.02', 'ATENDIMENTO', 1, 0, 1), ('30', 'SERVICOS', 0, 0, 0), ('30.01', 'LIGACAO NOVA', 0, 0, 3);" &
                     "INSERT INTO `uc` (`id`, `zlc`, `grupo`) VALUES (901, '00102000345', 'A');" &
                     "INSERT INTO `os` (`id`, `id_sub`, `sequencia_os`, `id_uc`, `nome`, `id_class_comercial`, `descr_class_comercial`, `data`, `data_conclusao`) VALUES " &
                     "(2024030101, 1, 11, 901, 'ANA', '20.01.01', 'FATURA ALTA', '2024-03-04 08:00:00', '2024-03-05 14:30:00'), " &
                     "(2024030102, 1, 12, 0, 'BIA', '20.01.01', 'FATURA ALTA', '2024-03-10 09:00:00', NULL), " &
                     "(2024020103, 1, 13, 0, 'CAIO', '20.01.01', 'FATURA ALTA', '2024-02-20 09:00:00', '2024-03-02 10:00:00'), " &
                     "(2024030104, 1, 14, 0, 'DANI', '30.01', 'LIGACAO NOVA', '2024-03-06 09:00:00', '2024-03-07 09:00:00'), " &
                     "(2024030105, 1, 15, 0, 'EVA', '20.02', 'ATENDIMENTO', '2024-03-12 09:00:00', NULL);" &
                     "INSERT INTO `os_conclusao` (`id`, `id_sub`, `procedente`) VALUES (2024030101, 1, 1), (2024020103, 1, 0);" &
                     "INSERT INTO `atendimento_comercial` (`protocolo`, `sub_protocolo`, `codigo_classificacao_comercial`, `evento`, `data_hora`) VALUES " &
                     "(2024030106, 1, '10.01', 'I', '2024-03-05 10:00:00'), (2024030106, 2, '10.01', 'F', '2024-03-05 11:30:00')", amb.Esquema)
        ' Três faturas do mês no FatWin: a quantidade de unidades consumidoras.
        Ambiente.Sql("INSERT INTO `nf` (`mesano_ref`, `fatura_final`, `flgmedfat`) VALUES ('202403', 0, 'N'), ('202403', 0, 'N'), ('202403', 0, 'N'), ('202402', 0, 'N')", amb.Integracao("fatwin"))
    End Sub

    <Fact>
    Public Sub AnexoIProcessaAsReclamacoesDoMesImprimeEDepoisDoXmlSoCarrega()
        ReclamacoesDeMarco()
        Dim tela As New Tela
        Dim grade As String() = Nothing
        Dim totais As String = ""
        Dim rpt As ReportDocument = Nothing
        Dim recarregada As String() = Nothing
        tela.Executar(Sub()
                          Dim rel = Abrir(New frmRelatorioAnexo1Reclamacao)
                          CType(Tela.Campo(rel, "dtpMesAno"), DateTimePicker).Value = New Date(2024, 3, 1)
                          ' Processing fills the grid and the DER/FER boxes and writes anexoi_os
                          ' and anexoi_total.
                          Tela.Clicar(rel, "tsbProcessar")
                          Dim dwg As DataGridView = Tela.Campo(rel, "dwgResultado")
                          Dim ler = Function() dwg.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join("|", {"id_classificacao_comercial", "ds_classificacao_comercial", "recebida", "procedente", "prazo_medio", "improcedente"}.Select(Function(c) Convert.ToString(r.Cells(c).Value)))).ToArray()
                          grade = ler()
                          ' FER trace: 1 procedente divided by 3 units, times 1000, gives 333.33.
                          totais = Tela.Texto(rel, "Txt_valor_der", "Txt_valor_fer", "Txt_quantidade_unidade_consumidora")
                          Tela.Clicar(rel, "tsbImprimir")
                          rpt = Relatorios().Single()

                          ' Gerado o XML do mês, processar só recarrega os totais gravados.
                          Ambiente.Sql("UPDATE `anexoi_os` SET `xml_gerado` = 1 WHERE `ano_mes` = 202403; UPDATE `anexoi_total` SET `recebida` = 9 WHERE `ano_mes` = 202403", amb.Esquema)
                          Tela.Clicar(rel, "tsbProcessar")
                          recarregada = ler()
                      End Sub)
        ' 20.01: duas recebidas no mês, uma procedente em 30,5 h, a de fevereiro concluída improcedente; 20.02: uma recebida.
        Assert.Equal({"20.01|RECLAMACAO DE FATURA|2|1|30,5|1", "20.02|ATENDIMENTO|1|0|0|0"}, grade)
        ' DER e FER da 20.01.01 (calc_der_fer): 1 x 30,5 h e 1 procedente por 3 unidades x 1000.
        Assert.Equal("30,50|333,33|3", totais)
        ' Only ANA's OS has a real uc, so only it gets zona, livro, conta and grupo A from zlc and
        ' uc 901. The others have id_uc 0, blank fields and grupo B. DANI's 30.01 is absent, and
        ' each row carries the 3 units.
        Assert.Equal("2024030101 1 1 0 30.50 001 02 000345 A 3" & vbLf & "2024030102 1 0 0 0.00    B 3" & vbLf & "2024020103 0 0 1 0.00    B 3" & vbLf & "2024030105 1 0 0 0.00    B 3",
                     amb.Valor("SELECT CONCAT_WS(' ', `protocolo`, `recebida`, `procedente`, `improcedente`, `prazo_procedente`, `zona`, `livro`, `conta`, `grupo`, `quantidade_uc`) FROM `anexoi_os` WHERE `ano_mes` = 202403 ORDER BY `sequencia_os`"))
        ' As manifestações do mês: o pedido de informação aberto em atendimento_comercial.
        Assert.Equal("10 1" & vbLf & "40 0", amb.Valor("SELECT CONCAT_WS(' ', `id_classificacao_comercial`, `recebida`) FROM `anexoi_manifestacoes_total` WHERE `ano_mes` = 202403 ORDER BY 1"))
        ' valor_der and valor_fer repeat the month totals on every report row, hence 30.5 and
        ' 333.33 on the 20.02 line too.
        Assert.Equal("relatorio_reclamacao.rpt", rpt.Name)
        Assert.Equal({"RECLAMACAO DE FATURA|2|1|1|30.5|333.33", "ATENDIMENTO|1|0|0|30.5|333.33"},
                     Linhas(rpt, "descr_class_comercial", "qtd_reclamacao_recebidas", "qtd_reclamacao_procedente", "qtd_reclamacao_improcedente", "valor_der", "valor_fer").Select(Function(l) l.Replace(",", ".")))
        Assert.Equal("Relatório de Reclamações|Mês/Ano: 03/2024", Cabecalho(rpt, "cab_retrato.rpt"))
        Assert.Equal({"20.01|RECLAMACAO DE FATURA|9|1|30,5|1", "20.02|ATENDIMENTO|9|0|0|0"}, recarregada)
        ' The message is the only one in the test, so the first processing showed none.
        Assert.Equal({"A referência 03/2024 já foi gerado o XML, não será mais possível processar!" & vbNewLine & "Irei carregar os dados para você."}, tela.Mensagens)
    End Sub

    <Fact>
    Public Sub ControleDeAtendimentosContaPorClassificacaoMostraOGraficoEImprime()
        ' Same seed, but 20.01.01 appears as its own line instead of rolled up into 20.01, and
        ' 30.01 and the counter services 10.01 are counted too.
        ReclamacoesDeMarco()
        Dim tela As New Tela
        Dim resultado As String() = Nothing
        Dim estatistica As String() = Nothing
        Dim estatisticaDez As String() = Nothing
        Dim recebidas As Double() = Nothing
        Dim rpt As ReportDocument = Nothing
        Dim rptAnexo As ReportDocument = Nothing
        tela.Executar(Sub()
                          ' Como o menu Relatório de Controle de Atendimentos: sem a ouvidoria.
                          Dim rel = Abrir(New frmRelatorioControleAtendimentos(False))
                          ' Built with False, the ouvidoria filter cannot be chosen.
                          Assert.False(CType(Tela.Campo(rel, "rbtFiltroOuvidoria"), RadioButton).Enabled)
                          CType(Tela.Campo(rel, "dtpMesAno"), DateTimePicker).Value = New Date(2024, 3, 1)
                          CType(Tela.Campo(rel, "rbtFiltroAtendimentos"), RadioButton).Checked = True
                          Tela.Clicar(rel, "tsbProcessar")
                          Dim ler = Function(nome As String, colunas As String()) CType(Tela.Campo(rel, nome), DataGridView).Rows.Cast(Of DataGridViewRow) _
                                        .Select(Function(r) String.Join("|", colunas.Select(Function(c) Convert.ToString(r.Cells(c).Value)))).ToArray()
                          resultado = ler("dtgResultado", {"Código", "Descrição", "Recebidas", "Concluídas", "Procedente", "Improcedente", "Média"})
                          estatistica = ler("dtgEstatistica", {"Código", "Total", "Dentro Prazo", "P.D.P.", "Fora Prazo", "P.F.P.", "Abertas"})
                          Dim grafico As DataVisualization.Charting.Chart = Tela.Campo(rel, "chtGrafico")
                          ' One Y value per family column, read from the "Recebidas" series: 1 for
                          ' 10, 3 for 20 (2 + 1), 1 for 30.
                          recebidas = grafico.Series.Single(Function(x) x.Name = "Recebidas").Points.Select(Function(p) p.YValues(0)).ToArray()
                          Tela.Clicar(rel, "tsbImprimir")
                          ' With the atendimentos filter, printing uses the ouvidoria layout
                          ' asserted further down.
                          rpt = Relatorios().Single()

                          ' No Anexo I só as reclamações, no relatório de reclamações.
                          CType(Tela.Campo(rel, "rbtFiltroAnexoI"), RadioButton).Checked = True
                          Tela.Clicar(rel, "tsbProcessar")
                          Tela.Clicar(rel, "tsbImprimir")
                          rptAnexo = Relatorios().Single()

                          ' Só a família 10, que nenhuma OS tem: só os atendimentos do balcão.
                          CType(Tela.Campo(rel, "rbtFiltroAtendimentos"), RadioButton).Checked = True
                          CType(Tela.Campo(rel, "rbtFiltroIndividual"), RadioButton).Checked = True
                          ' The first item of the list is the family 10 named in the comment
                          ' above.
                          CType(Tela.Campo(rel, "lsvTiposAnexoI"), ListView).Items(0).Selected = True
                          Tela.Clicar(rel, "tsbProcessar")
                          ' The grid must shrink to 10.01, and its percentages must be taken over
                          ' that family's total of 1, not the 6 of the earlier run.
                          estatisticaDez = ler("dtgEstatistica", {"Código", "Total", "Dentro Prazo", "P.D.P.", "Fora Prazo", "P.F.P.", "Abertas"})
                      End Sub)
        Assert.Empty(tela.Mensagens)
        ' Estatistica trace: the totals sum to 1 + 3 + 1 + 1 = 6. 20.01.01 has 3 (ANA, BIA, CAIO):
        ' one on time, 1/6 = 16.67; one late, 16.67; one open.
        Assert.Equal({"10.01|PEDIDO DE INFORMACAO|1|1|0|0|1,50", "20.01.01|FATURA ALTA|2|2|1|1|30,50", "20.02|ATENDIMENTO|1|0|0|0|0,00", "30.01|LIGACAO NOVA|1|1|0|1|0,00"}, resultado)
        ' Os percentuais sobre o total de todas as classificações (6).
        Assert.Equal({"10.01|1|1|16,67|0|0,00|0", "20.01.01|3|1|16,67|1|16,67|1", "20.02|1|0|0,00|0|0,00|1", "30.01|1|1|16,67|0|0,00|0"}, estatistica)
        ' Sem OS, os percentuais sobre o total da família 10 (1).
        Assert.Equal({"10.01|1|1|100,00|0|0,00|0"}, estatisticaDez)
        ' Uma coluna por família: 10, 20, 30, 40, 50, 60, 70 e 200.
        Assert.Equal({1.0, 3, 1, 0, 0, 0, 0, 0}, recebidas)
        Assert.Equal("relatorio_reclamacao_ouvidoria.rpt", rpt.Name)
        Assert.Equal({"10.01 - PEDIDO DE INFORMACAO|1|1", "20.01.01 - FATURA ALTA|2|2", "20.02 - ATENDIMENTO|1|0", "30.01 - LIGACAO NOVA|1|1"},
                     Linhas(rpt, "descr_class_comercial", "qtd_reclamacao_recebidas", "qtd_reclamacao_concluidas"))
        ' The header gives the first and last day of the chosen month.
        Assert.Equal("Relatório de Atendimentos |Período: 01/03/2024 até 31/03/2024", Cabecalho(rpt, "cab_retrato.rpt"))
        Assert.Equal("relatorio_reclamacao.rpt", rptAnexo.Name)
        Assert.Equal({"20.01.01 - FATURA ALTA|2|1|1", "20.02 - ATENDIMENTO|1|0|0"},
                     Linhas(rptAnexo, "descr_class_comercial", "qtd_reclamacao_recebidas", "qtd_reclamacao_procedente", "qtd_reclamacao_improcedente"))
    End Sub

    <Fact>
    Public Sub ControleDeAtendimentosSomaAsHorasDeCadaClassificacaoSoNoDerDela()
        ' If hours were summed across classifications, each line would show 3.50.
        ReclamacoesDeMarco()
        ' Duas classificações com Der: 10.01 concluída em 1,5 hora e 10.02 em 2 horas.
        Ambiente.Sql("UPDATE `classificacao_comercial` SET `calc_der_fer` = 1 WHERE `id` = '10.01';" &
                     "INSERT INTO `classificacao_comercial` (`id`, `descricao`, `anexoi`, `calc_der_fer`, `prazo_urbano`) VALUES ('10.02', 'SEGUNDA VIA', 0, 1, 0);" &
                     "INSERT INTO `atendimento_comercial` (`protocolo`, `sub_protocolo`, `codigo_classificacao_comercial`, `evento`, `data_hora`) VALUES " &
                     "(2024030107, 1, '10.02', 'I', '2024-03-06 10:00:00'), (2024030107, 2, '10.02', 'F', '2024-03-06 12:00:00')", amb.Esquema)
        Dim tela As New Tela
        Dim resultado As String() = Nothing
        tela.Executar(Sub()
                          Dim rel = Abrir(New frmRelatorioControleAtendimentos(False))
                          CType(Tela.Campo(rel, "dtpMesAno"), DateTimePicker).Value = New Date(2024, 3, 1)
                          CType(Tela.Campo(rel, "rbtFiltroAtendimentos"), RadioButton).Checked = True
                          Tela.Clicar(rel, "tsbProcessar")
                          resultado = CType(Tela.Campo(rel, "dtgResultado"), DataGridView).Rows.Cast(Of DataGridViewRow) _
                                          .Where(Function(r) Convert.ToString(r.Cells("Código").Value).StartsWith("10.")) _
                                          .Select(Function(r) Convert.ToString(r.Cells("Código").Value) & "|" & Convert.ToString(r.Cells("Der").Value)).ToArray()
                      End Sub)
        Assert.Empty(tela.Mensagens)
        ' Each line's Der holds only its own hours, 1.50 and 2.00.
        Assert.Equal({"10.01|1,50", "10.02|2,00"}, resultado)
    End Sub

    <Fact>
    Public Sub ControleDeAtendimentosMostraNaMediaAMediaDasHorasDaClassificacao()
        ReclamacoesDeMarco()
        ' Uma segunda OS procedente da 20.01.01, concluída em 2,5 horas: com a de 30,5 horas, média de 16,5. Um segundo
        ' atendimento da 10.01, concluído em 2,5 horas: com o de 1,5 hora, média de 2.
        Ambiente.Sql("INSERT INTO `os` (`id`, `id_sub`, `sequencia_os`, `id_uc`, `nome`, `id_class_comercial`, `descr_class_comercial`, `data`, `data_conclusao`) VALUES " &
                     "(2024030108, 1, 16, 0, 'FABIO', '20.01.01', 'FATURA ALTA', '2024-03-11 08:00:00', '2024-03-11 10:30:00');" &
                     "INSERT INTO `os_conclusao` (`id`, `id_sub`, `procedente`) VALUES (2024030108, 1, 1);" &
                     "INSERT INTO `atendimento_comercial` (`protocolo`, `sub_protocolo`, `codigo_classificacao_comercial`, `evento`, `data_hora`) VALUES " &
                     "(2024030109, 1, '10.01', 'I', '2024-03-07 10:00:00'), (2024030109, 2, '10.01', 'F', '2024-03-07 12:30:00')", amb.Esquema)
        Dim tela As New Tela
        Dim resultado As String() = Nothing
        tela.Executar(Sub()
                          Dim rel = Abrir(New frmRelatorioControleAtendimentos(False))
                          CType(Tela.Campo(rel, "dtpMesAno"), DateTimePicker).Value = New Date(2024, 3, 1)
                          CType(Tela.Campo(rel, "rbtFiltroAtendimentos"), RadioButton).Checked = True
                          Tela.Clicar(rel, "tsbProcessar")
                          resultado = CType(Tela.Campo(rel, "dtgResultado"), DataGridView).Rows.Cast(Of DataGridViewRow) _
                                          .Select(Function(r) Convert.ToString(r.Cells("Código").Value) & "|" & Convert.ToString(r.Cells("Média").Value)).ToArray()
                      End Sub)
        Assert.Empty(tela.Mensagens)
        ' Every classification is read, so lines with no timed procedente, such as 20.02 and
        ' 30.01, must show 0,00.
        Assert.Equal({"10.01|2,00", "20.01.01|16,50", "20.02|0,00", "30.01|0,00"}, resultado)
    End Sub

    <Fact>
    Public Sub ControleDaOuvidoriaMostraNaMediaAMediaDasHorasDaClassificacao()
        ' The ouvidoria rows are deleted first so only these two enter the average.
        ReclamacoesDeMarco()
        ' Duas manifestações procedentes da 60.01, concluídas em 1 e em 3 horas: média de 2.
        Ambiente.Sql("INSERT INTO `classificacao_comercial` (`id`, `descricao`, `ouvidoria`) VALUES ('60', 'OUVIDORIA', 1), ('60.01', 'OUVIDORIA T', 1);" &
                     "DELETE FROM `ouvidoria` WHERE `id_classificacao_comercial` = '60.01';" &
                     "INSERT INTO `ouvidoria` (`id_classificacao_comercial`, `descricao_classificacao_comercial`, `data_inclusao`, `data_conclusao`, `data_prazo`, `procedente`) VALUES " &
                     "('60.01', 'OUVIDORIA T', '2024-03-04 08:00:00', '2024-03-04 09:00:00', '2024-03-20 00:00:00', 1), " &
                     "('60.01', 'OUVIDORIA T', '2024-03-05 08:00:00', '2024-03-05 11:00:00', '2024-03-20 00:00:00', 1)", amb.Esquema)
        Dim tela As New Tela
        Dim resultado As String() = Nothing
        tela.Executar(Sub()
                          ' Como o controle da ouvidoria o abre: com a ouvidoria escolhida.
                          Dim rel = Abrir(New frmRelatorioControleAtendimentos(True))
                          CType(Tela.Campo(rel, "dtpMesAno"), DateTimePicker).Value = New Date(2024, 3, 1)
                          Tela.Clicar(rel, "tsbProcessar")
                          resultado = CType(Tela.Campo(rel, "dtgResultado"), DataGridView).Rows.Cast(Of DataGridViewRow) _
                                          .Select(Function(r) String.Join("|", {"Código", "Concluídas", "Procedente", "Média"}.Select(Function(c) Convert.ToString(r.Cells(c).Value)))).ToArray()
                      End Sub)
        Assert.Empty(tela.Mensagens)
        ' Both manifestations count as concluded and procedente.
        Assert.Equal({"60.01|2|2|2,00"}, resultado)
    End Sub

    <Fact>
    Public Sub ExportacaoAneelGravaUmArquivoPorCodigoComOsAtendimentosDoAno()
        ' The municipality row lets the city name of uc 71 resolve to its IBGE code in each line.
        Dim fatwin = amb.Integracao("fatwin")
        Ambiente.Sql("INSERT INTO `munic` (`nome`, `ibge`) VALUES ('CIDADE DOS TESTES', 3550308)", fatwin)
        ' The distributor code 39 opens each line, and the abbreviation "exem" becomes the
        ' upper-case file prefix. OS 2024030202 is requested by consumer 61, not 60, the uc's
        ' owner. The cancelled OS and the 2023 OS are under 20.01.01 too, yet must not appear in
        ' the 201 file.
        Ambiente.Sql("DELETE FROM `os`; DELETE FROM `os_conclusao`; DELETE FROM `uc`; DELETE FROM `consumidor`; DELETE FROM `conjunto`;" &
                     "DELETE FROM `configuracoes` WHERE `nome` IN ('aneel.codigo_distribuidora', 'aneel.sigla_distribuidora');" &
                     "INSERT INTO `configuracoes` (`nome`, `valor`) VALUES ('aneel.codigo_distribuidora', '39'), ('aneel.sigla_distribuidora', 'exem');" &
                     "INSERT INTO `conjunto` (`id`, `codigo`, `nome`) VALUES (1, '5', 'CONJUNTO CENTRO');" &
                     "INSERT INTO `consumidor` (`id`, `nome`, `cpf_cnpj`) VALUES (61, 'JOSE REQUERENTE', '987.654.321-00');" &
                     "INSERT INTO `uc` (`id`, `id_consumidor`, `zlc`, `nome`, `cpf_cnpj`, `endereco`, `numero`, `bairro`, `cidade`, `id_classe`, `latitude`, `longitude`, `conjunto`) VALUES " &
                     "(71, 60, '00102000345', 'ANA LIMA', '123.456.789-09', 'RUA DAS FLORES', '10', 'CENTRO', 'CIDADE DOS TESTES', 912, '-12.5', '-45.25', '1');" &
                     "INSERT INTO `os` (`id`, `id_sub`, `id_uc`, `id_consumidor`, `id_class_comercial`, `data`, `data_conclusao`, `status`, `descricao_motivo`) VALUES " &
                     "(2024030201, 1, 71, 60, '20.01.01', '2024-03-04 08:00:00', '2024-03-05 14:30:00', 'Concluído', 'CONTA ALTA'), " &
                     "(2024030202, 1, 71, 61, '10.02', '2024-03-06 09:15:00', NULL, 'Aberto', 'SEGUNDA VIA'), " &
                     "(2024030203, 1, 71, 60, '20.01.01', '2024-03-07 09:00:00', NULL, 'Cancelamento', ''), " &
                     "(2024030204, 1, 71, 60, '30.01.01', '2024-03-08 09:00:00', NULL, 'Aberto', ''), " &
                     "(2023030205, 1, 71, 60, '20.01.01', '2023-03-08 09:00:00', NULL, 'Aberto', '');" &
                     "INSERT INTO `os_conclusao` (`id`, `id_sub`, `procedente`) VALUES (2024030201, 1, 1)", amb.Esquema)
        ' The remembered export folder is set to the test folder, so accepting the dialog writes
        ' files there.
        Microsoft.Win32.Registry.SetValue("HKEY_CURRENT_USER\Software\DDS", "CaminhoCsvQualidade", pasta)
        Dim tela As New Tela
        ' O usuário confirma a pasta lembrada.
        tela.AoAbrir("", Sub(f)
                             tela.Dialogos.Add(Tela.Textos(f))
                             f.DialogResult = DialogResult.OK
                         End Sub)
        tela.Executar(Sub()
                          Dim frm = Abrir(New frmAneelGerarAtendimentos)
                          CType(Tela.Campo(frm, "dtpMesAno"), DateTimePicker).Value = New Date(2024, 3, 1)
                          Tela.Clicar(frm, "tsbProcessar")
                          Tela.Clicar(frm, "tsbExportar")
                      End Sub)
        Assert.Empty(tela.Mensagens)
        ' Exactly one folder dialog opens for the export.
        Assert.Contains("Browse For Folder", Assert.Single(tela.Dialogos))
        ' Ordinal sort so the comparison does not depend on culture.
        Assert.Equal({"EXEM_atendimentos_102_2024.txt", "EXEM_atendimentos_201_2024.txt"}, Directory.GetFiles(pasta).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f, StringComparer.Ordinal))
        ' One line per OS. The CPF keeps digits only, coordinates use a comma, and dates and times
        ' are split into dd/MM/yyyy and HH:mm fields, ending with CRLF.
        Assert.Equal("39;1;REC;PAP;00102000345;ANA LIMA;12345678909;RUA DAS FLORES,10 - CENTRO;CIDADE DOS TESTES;3550308;RES;-12,5;-45,25;2024030201/1;04/03/2024;08:00;E;05/03/2024;14:30;CONTA ALTA;P;5;;" & vbCrLf,
                     File.ReadAllText(Path.Combine(pasta, "EXEM_atendimentos_201_2024.txt")))
        ' Pedido por outro consumidor: o nome e o documento do solicitante; em aberto, sem conclusão.
        Assert.Equal("39;1;INF;PAP;00102000345;JOSE REQUERENTE;98765432100;RUA DAS FLORES,10 - CENTRO;CIDADE DOS TESTES;3550308;RES;-12,5;-45,25;2024030202/1;06/03/2024;09:15;A;00/00/0000;00:00;SEGUNDA VIA;NA;5;;" & vbCrLf,
                     File.ReadAllText(Path.Combine(pasta, "EXEM_atendimentos_102_2024.txt")))
    End Sub

    <Fact>
    Public Sub ExportacoesAneelCanceladasNaEscolhaDaPastaNaoGravamNada()
        ' Em 2024 um pedido de ressarcimento de dano elétrico e uma fatura; a Tela cancela a escolha da pasta lembrada.
        Ambiente.Sql("INSERT INTO `nf` (`mesano_ref`, `fatura_final`, `flgmedfat`, `grupo`, `unid_id`) VALUES ('202403', 0, 'N', 'B', 81);" &
                     "INSERT INTO `unidade_consumidora` (`unid_id`, `grupo`, `cidade`) VALUES (81, 'B', 'CIDADE DOS TESTES')", amb.Integracao("fatwin"))
        Ambiente.Sql("DELETE FROM `os`; DELETE FROM `uc`; DELETE FROM `configuracoes` WHERE `nome` = 'aneel.codigo_distribuidora';" &
                     "INSERT INTO `configuracoes` (`nome`, `valor`) VALUES ('aneel.codigo_distribuidora', '39');" &
                     "INSERT INTO `uc` (`id`, `zlc`, `cidade`) VALUES (81, '00102000345', 'CIDADE DOS TESTES');" &
                     "INSERT INTO `os` (`id`, `id_sub`, `id_uc`, `id_class_comercial`, `data`, `status`) VALUES (2024030301, 1, 81, '20.08', '2024-03-04 08:00:00', 'Aberto')", amb.Esquema)
        Microsoft.Win32.Registry.SetValue("HKEY_CURRENT_USER\Software\DDS", "CaminhoCsvQualidade", pasta)
        Dim tela As New Tela
        tela.Executar(Sub()
                          Dim frm = Abrir(New frmAneelGerarAtendimentos)
                          CType(Tela.Campo(frm, "dtpMesAno"), DateTimePicker).Value = New Date(2024, 3, 1)
                          CType(Tela.Campo(frm, "dtpAnoIni"), DateTimePicker).Value = New Date(2024, 1, 1)
                          ' Start and end year are both 2024.
                          CType(Tela.Campo(frm, "dtpAnoFim"), DateTimePicker).Value = New Date(2024, 1, 1)
                          ' Os atendimentos, os danos elétricos e as unidades ativas.
                          For Each modo In {"", "chkDanoEletrico", "chkQtdUcAtivas"}
                              ' The boxes are never unchecked, so the third pass runs with both
                              ' damage claims and active units checked.
                              If modo <> "" Then CType(Tela.Campo(frm, modo), CheckBox).Checked = True
                              Tela.Clicar(frm, "tsbProcessar")
                              Tela.Clicar(frm, "tsbExportar")
                          Next
                      End Sub)
        Assert.Empty(tela.Mensagens)
        ' Each of the three exports asks for a folder once, and each cancellation leaves the
        ' folder empty.
        Assert.Equal(3, tela.Dialogos.Count)
        Assert.Empty(Directory.GetFiles(pasta))
    End Sub

    <Fact>
    Public Sub FichaDeMatriculaImprimeAsViasConfiguradasOuPedeOCodigo()
        ' Two copies with the proposal flag 'S', and consumer 42 with matricula 420.
        Ambiente.Sql("DELETE FROM `consumidor` WHERE `id` = 42;" &
                     "DELETE FROM `configuracoes` WHERE `nome` IN ('cooperativa.fichamatricula.quantidadevias', 'cooperativa.fichamatricula.proposta');" &
                     "INSERT INTO `configuracoes` (`nome`, `valor`) VALUES ('cooperativa.fichamatricula.quantidadevias', '2'), ('cooperativa.fichamatricula.proposta', 'S');" &
                     "INSERT INTO `consumidor` (`id`, `nome`, `matricula`) VALUES (42, 'JOSE DA SILVA', 420)", amb.Esquema)
        Dim tela As New Tela
        Dim fichas As List(Of ReportDocument) = Nothing
        tela.Executar(Sub()
                          Dim frm = Abrir(New frmRelFichaMatricula)
                          ' With no code typed, this click must show the message and open no
                          ' report.
                          Tela.Clicar(frm, "btImprimir")
                          Assert.Empty(Relatorios())
                          ' The zero-padded code must still find consumer 42.
                          Tela.Campo(frm, "txtCodigo").Text = "00042"
                          Tela.Clicar(frm, "btImprimir")
                          fichas = Relatorios()
                      End Sub)
        Assert.Equal({"Por favor, selecione um consumidor ou reclamante antes de imprimir a ficha!"}, tela.Mensagens)
        ' Uma ficha por via, da última à primeira, com a proposta.
        Assert.Equal({"relFichaMatricula.rpt 2 True JOSE DA SILVA", "relFichaMatricula.rpt 1 True JOSE DA SILVA"},
                     fichas.Select(Function(r) String.Join(" ", r.Name, r.Parameters("pVia"), r.Parameters("pProposta"), r.Data.Tables(0).Rows(0)("nome"))))
    End Sub

    <Fact>
    Public Sub HistoricoDeAtualizacoesMostraOArquivoDoPrograma()
        Dim historico = Path.Combine(Ambiente.PastaPrograma(), "historico.txt")
        ' The existing file's bytes are kept so the finally block can restore it, or delete the
        ' file if there was none.
        Dim antes = If(File.Exists(historico), File.ReadAllBytes(historico), Nothing)
        ' Written in the system default encoding, so the accented text must come back unchanged.
        File.WriteAllLines(historico, {"1.0.2 - Relatório de bancos", "1.0.1 - Primeira versão"}, Text.Encoding.Default)
        Dim texto As String = ""
        Dim tela As New Tela
        Try
            tela.Executar(Sub() texto = Tela.Campo(Abrir(New frmAjudaVisualizaHistoricoAtualizacao), "rtbHistorico").Text)
        Finally
            If antes Is Nothing Then File.Delete(historico) Else File.WriteAllBytes(historico, antes)
        End Try
        ' The header is centred with 49 spaces. The rich text box returns line feeds, so they are
        ' turned into CRLF and any doubled CR is collapsed before comparing.
        Assert.Equal(vbCrLf & New String(" "c, 49) & "HISTÓRICO DE ALTERAÇÕES" & vbCrLf & vbCrLf & "1.0.2 - Relatório de bancos" & vbCrLf & "1.0.1 - Primeira versão" & vbCrLf,
                     texto.Replace(vbLf, vbCrLf).Replace(vbCr & vbCrLf, vbCrLf))
    End Sub

End Class
