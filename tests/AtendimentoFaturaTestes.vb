Imports System.Reflection
Imports Modulos

''' <summary>
''' As faturas na mesa de atendimento (frmAtendimentoComercial): a informação 10.07 (faturas em aberto e pagas e o
''' gráfico de consumo) e a segunda via 30.05 (com a taxa cobrada, o código de barras e o demonstrativo; a da aba
''' Reserva/Júdice), abertas pelo atendente na linha da unidade, como em AtendimentoServicosTestes. A unidade 8302 (ZLC
''' 00103000456, unid_id 5802 no FatWin) é do consumidor 8301 (consreg 7801); as faturas ficam numa cópia própria do banco
''' do FatWin.
''' </summary>
<Collection("MelreLia")>
Public Class AtendimentoFaturaTestes
    Implements IDisposable

    ''' <summary>
    ''' Shared collection fixture. amb.Valor and Ambiente.Sql with amb.Esquema both run against the
    ''' main schema.
    ''' </summary>
    Private ReadOnly amb As Ambiente
    ''' <summary>
    ''' Schema name of this test's copy of the billing database. Invoice rows and charges are
    ''' written and read there.
    ''' </summary>
    Private ReadOnly fatwin As String
    ' O banco do FatWin que modFatwin leu das configurações ao ser usado pela primeira vez.
    Private ReadOnly bancoModFatwin As FieldInfo = GetType(frmLogin).Assembly.GetType("MelreLia.modFatwin").GetField("banco_de_dados", BindingFlags.NonPublic Or BindingFlags.Static)

    ''' <summary>
    ''' Runs before each test. It adds two invoices to the copy and rebuilds the classification,
    ''' consumer and unit rows in the main schema. In itensserv, each "code?value;" pair is read by
    ''' the form as a consumption item.
    ''' </summary>
    Public Sub New(amb As Ambiente)
        Me.amb = amb
        fatwin = amb.Integracao("fatwin")
        ' Uma em aberto (janeiro) e uma paga (fevereiro), com os itens de consumo (lido, faturado, leituras).
        Ambiente.Sql("INSERT INTO `nf` (`cons_id`, `unid_id`, `grupo`, `zona`, `livro`, `conta`, `numnf`, `mesano`, `mesano_ref`, `anomes_fat`, `datavenc`, `valorliq`, `valortot`, `flgst`, `datapag`, `banident`, `dataleit`, `dias`, `itensserv`) VALUES " &
                     "(7801, 5802, 'B', '001', '03', '000456', 1001, '01/2024', 202401, 202401, '2024-02-10', 100.5, 100.5, '', NULL, NULL, '2024-01-05', '30', '030201008?150;030201009?140;0302990039?1500;0302990040?1350;'), " &
                     "(7801, 5802, 'B', '001', '03', '000456', 1002, '02/2024', 202402, 202402, '2024-03-10', 80, 80, 'P', '2024-03-05', 'BANCO T', '2024-02-05', '31', '030201008?160;030201009?155;0302990039?1660;0302990040?1500;')", fatwin)
        Ambiente.Sql("DELETE FROM `classificacao_comercial` WHERE `id` IN ('10.07', '30.05');" &
                     "INSERT INTO `classificacao_comercial` (`id`, `descricao`, `consumidor`, `ligado`, `prazo_urbano`) VALUES ('10.07', 'FATURAS E CONSUMOS', 1, 1, 1), ('30.05', 'SEGUNDA VIA DE FATURA', 1, 1, 1);" &
                     "DELETE FROM `consumidor` WHERE `id` = 8301; DELETE FROM `uc` WHERE `id` = 8302;" &
                     "INSERT INTO `consumidor` (`id`, `nome`, `cpf_cnpj`, `tipo`, `consreg_fatwin`) VALUES (8301, 'CARLOS FATURA T', '111.444.777-35', 'F', 7801);" &
                     "INSERT INTO `uc` (`id`, `id_consumidor`, `nome`, `endereco`, `cidade`, `zlc`, `grupo`, `situacao`, `regiao`, `tipo_fase`, `unid_id_fatwin`) VALUES " &
                     "(8302, 8301, 'CARLOS FATURA T', 'RUA DA FATURA', 'CIDADE DOS TESTES', '00103000456', 'B', 'L', 'U', 'M', 5802)", amb.Esquema)
    End Sub

    ''' <summary>
    ''' Undoes the configuration changes some tests make through amb.Valor: it removes
    ''' 'bd.utilizar.fatwin' and points 'integracao.bd.fatwin' back at the copy.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Ambiente.Sql("DELETE FROM `configuracoes` WHERE `nome` = 'bd.utilizar.fatwin';" &
                     "UPDATE `configuracoes` SET `valor` = '" & fatwin & "' WHERE `nome` = 'integracao.bd.fatwin'", amb.Esquema)
    End Sub

    '// a mesa com a unidade 8302 escolhida, modFatwin lendo a cópia do FatWin; devolve o protocolo
    Private Function NaMesa(tela As Tela, acao As Action(Of Form)) As String
        ' A separate Tela for setup. It selects the company and writes the copy's name into the
        ' static field with reflection (Nothing as the target), before the form first reads it.
        Dim preparo As New Tela
        preparo.Executar(Sub()
                             amb.UsarEmpresa()
                             bancoModFatwin.SetValue(Nothing, fatwin)
                         End Sub)
        ' Shared flow that selects unit 8302 by its search text on the attendance desk, runs the
        ' action and returns the protocol.
        Return AtendimentoServicosTestes.NaMesa(amb, tela, acao, 8302, "CARLOS FATURA")
    End Function

    Private Shared Function Itens(lista As ListView, ParamArray colunas() As Integer) As String()
        ' For each list item, joins the requested subitem columns with "|". A column index beyond
        ' an item's subitems throws.
        Return lista.Items.Cast(Of ListViewItem).Select(Function(i) String.Join("|", colunas.Select(Function(c) i.SubItems(c).Text))).ToArray()
    End Function

    <Fact>
    Public Sub InformacaoDeFaturasMostraAsAbertasAsPagasEOGraficoDeConsumo()
        Dim tela As New Tela
        Dim abertas, pagas, consumos As String()
        Dim total As String = ""
        Dim grafico As String = ""
        abertas = Nothing : pagas = Nothing : consumos = Nothing
        ' Captures the lists, totals and chart, then closes the form so the menu click in NaMesa
        ' can return.
        tela.AoAbrir("frmAtendimentoFatura", Sub(f)
                                                 abertas = Itens(Tela.Campo(f, "lvFaturasAberto"), 0, 1, 2, 3)
                                                 pagas = Itens(Tela.Campo(f, "lvFaturasPagas"), 0)
                                                 total = Tela.Texto(f, "txtTotalAberto", "txtQuantFatAberto")
                                                 consumos = Itens(Tela.Campo(f, "lvConsumos"), 0, 2, 3)
                                                 ' Reached late-bound through Object, so the chart
                                                 ' type is not referenced here. Each point yields
                                                 ' "AxisLabel=first Y value".
                                                 Dim serie As Object = Tela.Campo(f, "chtConsumo").Series(0)
                                                 grafico = String.Join(",", CType(serie.Points, IEnumerable).Cast(Of Object).Select(Function(p) p.AxisLabel & "=" & p.YValues(0)))
                                                 f.Close()
                                             End Sub)
        Dim protocolo = NaMesa(tela, Sub(frm) Tela.Clicar(frm, "mnuInformacao1007"))
        Assert.Empty(tela.Mensagens)
        ' The amount is built with Format so the expectation follows the current culture's
        ' separators.
        Assert.Equal({"01/2024|10/02/2024|" & Format(100.5, "#,##0.00") & "|1.001"}, abertas)
        Assert.Equal({"02/2024"}, pagas)
        Assert.Equal(Format(100.5, "Standard") & "|1", total)
        ' Newest invoice first. The second and third columns are the first two item values of each
        ' invoice, 160 and 155, then 150 and 140.
        Assert.Equal({"02/2024|160|155", "01/2024|150|140"}, consumos)
        ' The chart plots the third-column value per month: 155 and 140.
        Assert.Equal("02/2024=155,01/2024=140", grafico)
        ' A informação grava o consumidor e a unidade no início; o fim vem ao fechar.
        Assert.Equal("1" & vbTab & "" & vbTab & "I" & vbLf & "2" & vbTab & "10.07" & vbTab & "I" & vbLf & "3" & vbTab & "10.07" & vbTab & "F" & vbLf & "4" & vbTab & "" & vbTab & "F",
                     amb.Valor("SELECT `sub_protocolo`, `codigo_classificacao_comercial`, `evento` FROM `atendimento_comercial` WHERE `protocolo` = " & protocolo & " ORDER BY `sub_protocolo`"))
        ' Sub-protocol 2, the 10.07 start, is the one that records the consumer and the unit name.
        Assert.Equal("8301" & vbTab & "CARLOS FATURA T", amb.Valor("SELECT `id_consumidor`, `nome_uc` FROM `atendimento_comercial` WHERE `protocolo` = " & protocolo & " AND `sub_protocolo` = 2"))
    End Sub

    <Fact>
    Public Sub SegundaViaCobraATaxaAbreAOSConcluidaEImprimeOCodigoDeBarras()
        ' Com o FatWin: a segunda via abre a OS 30.05 e, no banco de faturamento padrão, cobra a taxa e imprime.
        amb.Valor("INSERT INTO `configuracoes` (`nome`, `valor`) VALUES ('bd.utilizar.fatwin', 'S');" &
                  "UPDATE `configuracoes` SET `valor` = '' WHERE `nome` = 'integracao.bd.fatwin'")
        ' The charge code is worth 3.5. The taxas row below is expected to carry it as "3.50",
        ' with the invoice's reference month and its zone, book and account.
        Ambiente.Sql("INSERT INTO `codigos` (`num`, `descri`, `valor`, `datanova`) VALUES ('9040000061', 'SEGUNDA VIA', 3.5, '2024-01-01');" &
                     "INSERT INTO `unidade_consumidora` (`unid_id`, `cons_id`, `grupo`, `zona`, `livro`, `conta`) VALUES (5802, 7801, 'B', '001', '03', '000456');" &
                     "INSERT INTO `unidb` (`unid_id`, `zona`, `livro`, `conta`, `nome`, `end`, `historico`) VALUES (5802, '001', '03', '000456', 'CARLOS FATURA T', 'RUA DA FATURA', NULL);" &
                     "INSERT INTO `consum` (`consreg`, `nome`) VALUES (7801, 'CARLOS FATURA T'); INSERT INTO `classe` (`codigo`, `descricao`) VALUES ('101', 'RESIDENCIAL T');" &
                     "UPDATE `nf` SET `codclas` = '101'", fatwin)
        Dim tela As New Tela
        Dim cobrar As New List(Of String)
        Dim relatorios As New List(Of String)
        ' Order matters: the first click has nothing checked and only warns. The second runs after
        ' checking item 0 and arranging the "cobrar" answer. Then the item is selected for the
        ' barcode and statement buttons.
        tela.AoAbrir("frmAtendimentoFatura", Sub(f)
                                                 Dim abertas As ListView = Tela.Campo(f, "lvFaturasAberto")
                                                 ' Sem fatura marcada, avisa.
                                                 Tela.Clicar(f, "btSegundaVia")
                                                 abertas.Items(0).Checked = True
                                                 Tela.ResponderSim(cobrar)
                                                 Tela.Clicar(f, "btSegundaVia")
                                                 abertas.Items(0).Selected = True
                                                 Tela.Clicar(f, "btCodBarras")
                                                 Tela.Clicar(f, "btDemonstrativo")
                                                 ' Collected after all three clicks. Three visible
                                                 ' report forms are expected: the duplicate, the
                                                 ' barcode slip and the statement.
                                                 relatorios.AddRange(Application.OpenForms.OfType(Of Apoio.UI.frmRelatorio).Where(Function(r) r.Visible).Select(Function(r) r.cryRpt.Name & ": " & String.Join(",", r.cryRpt.Data.Tables(0).Rows.Cast(Of DataRow).Select(Function(l) l("numnf").ToString & " " & l("nomecons").ToString & " " & l("mesano").ToString))))
                                                 f.Close()
                                             End Sub)
        Dim protocolo = NaMesa(tela, Sub(frm) Tela.Clicar(frm, "mnuSolicitacaoServicos3005"))
        ' A segunda via, o boleto só com o código de barras da fatura marcada e o demonstrativo.
        Assert.Equal({"FaturaSelritraGrupoBvelha.rpt: 1001 CARLOS FATURA T 01/2024", "FaturaBarras.rpt: 1001 CARLOS FATURA T 01/2024", "FaturaSelritraGrupoBvelha.rpt: 1001 CARLOS FATURA T 01/2024"}, relatorios)
        Assert.Equal({"Por favor, selecione uma fatura para emitir a segunda via"}, tela.Mensagens)
        Assert.Equal({"Deseja cobrar a segunda via?"}, cobrar)
        ' The order created for the duplicate uses the protocol as its id.
        Assert.Equal("30.05" & vbTab & "8302" & vbTab & "CARLOS FATURA T" & vbTab & "Concluída" & vbTab & "Aprovada",
                     amb.Valor("SELECT `id_class_comercial`, `id_uc`, `solicitante`, `status`, `status_sub` FROM `os` WHERE `id` = " & protocolo))
        ' The order history formats the invoice number with a separator ("1.001"). The unit
        ' history checked below uses the plain "1001".
        Assert.StartsWith("GERADA 2ª VIA DA FATURA 1.001 - 01/2024 EM ", amb.Valor("SELECT `historico` FROM `os_historico` WHERE `id_atendimento` = " & protocolo))
        Assert.Equal("001" & vbTab & "03" & vbTab & "000456" & vbTab & "7801" & vbTab & "5802" & vbTab & "9040000061" & vbTab & "3.50" & vbTab & "01/2024",
                     Ambiente.Sql("SELECT `zona`, `livro`, `conta`, `cons_id`, `unid_id`, `codigo`, FORMAT(`valor`, 2), `ref` FROM `taxas`", fatwin))
        Assert.StartsWith("GERADA E COBRADA 2ª VIA DA FATURA 1001 - 01/2024 EM ", amb.Valor("SELECT `historico` FROM `uc` WHERE `id` = 8302"))
    End Sub

    <Fact>
    Public Sub SegundaViaDaReservaJudiceAbreAOSConcluidaEImprimeAFaturaEscolhida()
        ' Com o FatWin, na empresa que habilita a segunda via da aba Reserva/Júdice; a fatura de dezembro está em reserva.
        amb.Valor("INSERT INTO `configuracoes` (`nome`, `valor`) VALUES ('bd.utilizar.fatwin', 'S');" &
                  "UPDATE `configuracoes` SET `valor` = '' WHERE `nome` = 'integracao.bd.fatwin'; UPDATE `uc` SET `conjuge_fatura` = '0' WHERE `id` = 8302")
        ' Adds the company acronym configuration and an invoice flagged 'R', which is the only row
        ' in the reserve list.
        Ambiente.Sql("INSERT INTO `config` (`nomepar`, `valorpar`) VALUES ('EMPRESA_SIGLA', 'SELRITRA');" &
                     "INSERT INTO `unidb` (`unid_id`, `zona`, `livro`, `conta`, `nome`, `end`) VALUES (5802, '001', '03', '000456', 'CARLOS FATURA T', 'RUA DA FATURA');" &
                     "INSERT INTO `consum` (`consreg`, `nome`) VALUES (7801, 'CARLOS FATURA T');" &
                     "INSERT INTO `classe` (`codigo`, `descricao`) VALUES ('101', 'RESIDENCIAL T');" &
                     "INSERT INTO `nf` (`cons_id`, `unid_id`, `grupo`, `zona`, `livro`, `conta`, `numnf`, `mesano`, `mesano_ref`, `anomes_fat`, `datavenc`, `valorliq`, `valortot`, `flgst`, `dataleit`, `dias`, `itensserv`, `codclas`) VALUES " &
                     "(7801, 5802, 'B', '001', '03', '000456', 1000, '12/2023', 202312, 202312, '2024-01-10', 55, 55, 'R', '2023-12-05', '30', '', '101')", fatwin)
        Dim tela As New Tela
        Dim relatorios As New List(Of String)
        tela.AoAbrir("frmAtendimentoFatura", Sub(f)
                                                 Dim abas As TabControl = Tela.Campo(f, "TabFaturas")
                                                 ' The tab is switched first so btSegundaVia acts on
                                                 ' the reserve list, not the open one.
                                                 abas.SelectedTab = Tela.Campo(f, "tabReservaJudice")
                                                 CType(Tela.Campo(f, "lvFaturasReserva"), ListView).Items(0).Selected = True
                                                 Tela.Clicar(f, "btSegundaVia")
                                                 relatorios.AddRange(Application.OpenForms.OfType(Of Apoio.UI.frmRelatorio).Where(Function(r) r.Visible).Select(Function(r) r.cryRpt.Name & ": " & String.Join(",", r.cryRpt.Data.Tables(0).Rows.Cast(Of DataRow).Select(Function(l) l("numnf").ToString & " " & l("nomecons").ToString & " " & l("mesano").ToString))))
                                                 f.Close()
                                             End Sub)
        Dim protocolo = NaMesa(tela, Sub(frm) Tela.Clicar(frm, "mnuSolicitacaoServicos3005"))
        Assert.Empty(tela.Mensagens)
        Assert.Equal({"FaturaSelritraGrupoBvelha.rpt: 1000 CARLOS FATURA T 12/2023"}, relatorios)
        Assert.Equal("30.05" & vbTab & "8302" & vbTab & "CARLOS FATURA T" & vbTab & "Concluída" & vbTab & "Aprovada",
                     amb.Valor("SELECT `id_class_comercial`, `id_uc`, `solicitante`, `status`, `status_sub` FROM `os` WHERE `id` = " & protocolo))
    End Sub

    <Fact>
    Public Sub DemonstrativoDoGrupoAImprimeOHistoricoEOsItensDaFatura()
        ' No banco de faturamento padrão, a unidade no grupo A4, com os itens de consumo e de energia do grupo A; o
        ' leiaute é o da empresa 302.
        amb.Valor("UPDATE `configuracoes` SET `valor` = '' WHERE `nome` = 'integracao.bd.fatwin'; UPDATE `uc` SET `grupo` = 'A4' WHERE `id` = 8302")
        ' Invoice 1002 gets NSU 1234567. Seven digits padded to ten give "0001234567". The "12,5"
        ' item value uses a comma decimal.
        Ambiente.Sql("UPDATE `nf` SET `grupo` = 'A4', `itensserv` = '0302010009?140;' WHERE `numnf` = 1001;" &
                     "UPDATE `nf` SET `grupo` = 'A4', `itensserv` = '0302010009?155;0302020008?12,5;', `nsu` = 1234567 WHERE `numnf` = 1002;" &
                     "INSERT INTO `codigos` (`num`, `descri`) VALUES ('0302020008', 'ENERGIA T')", fatwin)
        Dim tela As New Tela
        ' Layout 302 picks the group A conventional report.
        Dim rpt = Demonstrativo(tela, 302)
        Assert.Empty(tela.Mensagens)
        Assert.Equal("FaturaSelritraGrupoAConvencionalVelha.rpt", rpt.Name)
        ' Linhas turns a DBNull into an empty string, so the unpaid invoice's missing payment date
        ' prints as nothing after the trailing space.
        Assert.Equal({"1002 02/2024 155.0000 2024-03-10 2024-03-05", "1002 01/2024 140.0000 2024-02-10 "},
                     Linhas(rpt.Subreports("repHistorico"), "{0} {1} {2} {3:yyyy-MM-dd} {4:yyyy-MM-dd}", "numnf", "mesano", "consumo", "datavenc", "datapag"))
        ' Only the 0302020008 item reaches the item subreport, and its "12,5" comes out as
        ' 12.5000.
        Assert.Equal({"0302020008 ENERGIA T 12.5000"}, Linhas(rpt.Subreports("repItem"), "{0} {1} {2}", "coditem", "descricao", "valor"))
        ' O NSU, com os dez dígitos, antes do título.
        Assert.Equal({"NSU: 0001234567" & vbCrLf & "DEMONSTRATIVO DA FATURA"}, Linhas(rpt, "{0}", "mensagem"))
    End Sub

    <Fact>
    Public Sub DemonstrativoDoGrupoAHorossazonalMostraOConsumoFaturadoForaDePonta()
        ' A unidade no grupo A horossazonal verde, com o consumo na ponta e fora de ponta; o leiaute é o da empresa 302.
        amb.Valor("UPDATE `configuracoes` SET `valor` = '' WHERE `nome` = 'integracao.bd.fatwin'; UPDATE `uc` SET `grupo` = 'AV' WHERE `id` = 8302")
        ' Applied to every invoice in the copy: group AV, tariff '01AV00' and peak and off-peak
        ' items.
        Ambiente.Sql("UPDATE `nf` SET `grupo` = 'AV', `ta` = '01AV00', `itensserv` = '0302010010?120;0302010011?380;0302020010?60,5;0302020011?95,2;'", fatwin)
        Dim tela As New Tela
        Dim rpt = Demonstrativo(tela, 302)
        Assert.Empty(tela.Mensagens)
        Assert.Equal("FaturaSelritraGrupoAHoroVelha.rpt", rpt.Name)
        ' O consumo faturado fora de ponta vem do item do consumo fora de ponta (0302010011).
        Assert.Equal({"380.0000 380.0000"}, Linhas(rpt, "{0} {1}", "consmedidofp", "consfaturadofp"))
    End Sub

    <Fact>
    Public Sub InformacaoDeFaturasContaAsDaReservaNaQuantidadeTotal()
        ' A fatura de dezembro está em reserva; a de janeiro, em aberto.
        Ambiente.Sql("INSERT INTO `nf` (`cons_id`, `unid_id`, `grupo`, `zona`, `livro`, `conta`, `numnf`, `mesano`, `mesano_ref`, `anomes_fat`, `datavenc`, `valorliq`, `valortot`, `flgst`, `dataleit`, `dias`, `itensserv`) VALUES " &
                     "(7801, 5802, 'B', '001', '03', '000456', 1000, '12/2023', 202312, 202312, '2024-01-10', 55, 55, 'R', '2023-12-05', '30', '')", fatwin)
        Dim tela As New Tela
        Dim quantidades As String = ""
        tela.AoAbrir("frmAtendimentoFatura", Sub(f)
                                                 quantidades = Tela.Texto(f, "txtQuantFatAberto", "txtQuantFatAbertoOutrasReserva")
                                                 f.Close()
                                             End Sub)
        NaMesa(tela, Sub(frm) Tela.Clicar(frm, "mnuInformacao1007"))
        Assert.Empty(tela.Mensagens)
        ' One open invoice, and 2 in the quantity that counts the reserve invoice too.
        Assert.Equal("1|2", quantidades)
    End Sub

    <Fact>
    Public Sub InformacaoDeFaturasDeUnidadeSemGrupoMostraAsAbertasDasOutrasUnidades()
        ' A unidade sem grupo no cadastro; o consumidor tem outra unidade, com uma fatura em aberto.
        amb.Valor("UPDATE `uc` SET `grupo` = NULL WHERE `id` = 8302")
        ' Invoice 1003 belongs to a different unit id (5803) and account of the same consumer.
        Ambiente.Sql("INSERT INTO `nf` (`cons_id`, `unid_id`, `grupo`, `zona`, `livro`, `conta`, `numnf`, `mesano`, `mesano_ref`, `anomes_fat`, `datavenc`, `valorliq`, `valortot`, `flgst`, `dataleit`, `dias`, `itensserv`) VALUES " &
                     "(7801, 5803, 'B', '001', '03', '000457', 1003, '01/2024', 202401, 202401, '2024-02-10', 40, 40, '', '2024-01-05', '30', '')", fatwin)
        Dim tela As New Tela
        Dim abertas, outras As String()
        abertas = Nothing : outras = Nothing
        tela.AoAbrir("frmAtendimentoFatura", Sub(f)
                                                 abertas = Itens(Tela.Campo(f, "lvFaturasAberto"), 0, 3)
                                                 outras = Itens(Tela.Campo(f, "lvFaturasAbertoOutrasUC"), 0, 3, 5)
                                                 f.Close()
                                             End Sub)
        NaMesa(tela, Sub(frm) Tela.Clicar(frm, "mnuInformacao1007"))
        Assert.Empty(tela.Mensagens)
        Assert.Equal({"01/2024|1.001"}, abertas)
        ' Column 5 shows zone, book and account joined by dots.
        Assert.Equal({"01/2024|1.003|001.03.000457"}, outras)
    End Sub

    <Fact>
    Public Sub ConsumosDoGrupoANaTarifaA4MostramOsItensDaA4()
        ' A unidade do grupo A, faturada na tarifa A4 (a modalidade é o 3º e o 4º caractere de `ta`).
        amb.Valor("UPDATE `uc` SET `grupo` = 'A' WHERE `id` = 8302")
        Ambiente.Sql("UPDATE `nf` SET `grupo` = 'A', `ta` = '01A400', `itensserv` = '0302010009?140;0302010017?300;0302010018?20;' WHERE `numnf` = 1001;" &
                     "UPDATE `nf` SET `grupo` = 'A', `ta` = '01A400', `itensserv` = '0302010009?155;0302010017?310;0302010018?25;' WHERE `numnf` = 1002", fatwin)
        Dim tela As New Tela
        Dim consumos As String() = Nothing
        tela.AoAbrir("frmAtendimentoFatura", Sub(f)
                                                 consumos = Itens(Tela.Campo(f, "lvConsumos"), 0, 1, 3)
                                                 f.Close()
                                             End Sub)
        NaMesa(tela, Sub(frm) Tela.Clicar(frm, "mnuInformacao1007"))
        Assert.Empty(tela.Mensagens)
        ' The third column sums the two A4 items: 310 + 25 = 335 and 300 + 20 = 320.
        Assert.Equal({"02/2024|155|335", "01/2024|140|320"}, consumos)
    End Sub

    <Fact>
    Public Sub DemonstrativoDaEmpresa204ComAsLeiturasNoMesmoDiaMostraAFatura()
        ' No leiaute da empresa 204, a fatura paga com a leitura anterior no mesmo dia da atual: zero dias; a média
        ' dos três meses, só com as duas faturas da unidade, é a das duas.
        amb.Valor("UPDATE `configuracoes` SET `valor` = '' WHERE `nome` = 'integracao.bd.fatwin'")
        Ambiente.Sql("INSERT INTO `config` (`nomepar`, `valorpar`) VALUES ('FATURA_MODELO_GRUPOB', 'FaturaSelritraGrupoB.rpt');" &
                     "INSERT INTO `unidb` (`unid_id`, `cons_id`, `zona`, `livro`, `conta`, `nome`, `end`) VALUES (5802, 7801, '001', '03', '000456', 'CARLOS FATURA T', 'RUA DA FATURA');" &
                     "INSERT INTO `consum` (`consreg`, `nome`) VALUES (7801, 'CARLOS FATURA T');" &
                     "UPDATE `nf` SET `ta` = '01B100', `dataleitant` = `dataleit`, `codbarra` = '83600000001002000000000000000000000000000', `dvcodbarra` = '1'", fatwin)
        Dim tela As New Tela
        Dim rpt = Demonstrativo(tela, 204)
        Assert.Empty(tela.Mensagens)
        ' The null-conditional makes a missing report fail as an inequality instead of throwing.
        Assert.Equal("FaturaSelritraGrupoB.rpt", rpt?.Name)
        ' mediaconsumo3meses is the mean of the first item values of the two invoices: (160 + 150)
        ' / 2 = 155. The pending value 100.5 and the count 1 come from the open invoice 1001.
        Assert.Equal({"1002 02/2024 0 0.0000 0.0000 155.0000 100.5000 1"}, Linhas(rpt, "{0} {1} {2} {3} {4} {5} {6} {7}", "numnf", "mesano", "diasconsumo", "vlrdiario", "mediaconsumodiario", "mediaconsumo3meses", "valorpend", "totalpend"))
    End Sub

    <Fact>
    Public Sub DemonstrativoDaUnidadeAindaSemCodigoNoFatwinImprimeAFatura()
        ' A unidade ainda sem unid_id_fatwin: a mesa lista as faturas do consumidor e o demonstrativo imprime, sem cônjuge.
        amb.Valor("UPDATE `configuracoes` SET `valor` = '' WHERE `nome` = 'integracao.bd.fatwin'; UPDATE `uc` SET `unid_id_fatwin` = NULL WHERE `id` = 8302")
        Ambiente.Sql("INSERT INTO `unidb` (`unid_id`, `zona`, `livro`, `conta`, `nome`, `end`) VALUES (5802, '001', '03', '000456', 'CARLOS FATURA T', 'RUA DA FATURA');" &
                     "INSERT INTO `consum` (`consreg`, `nome`) VALUES (7801, 'CARLOS FATURA T'); INSERT INTO `classe` (`codigo`, `descricao`) VALUES ('101', 'RESIDENCIAL T');" &
                     "UPDATE `nf` SET `codclas` = '101'", fatwin)
        Dim tela As New Tela
        Dim relatorios As New List(Of String)
        tela.AoAbrir("frmAtendimentoFatura", Sub(f)
                                                 CType(Tela.Campo(f, "lvFaturasAberto"), ListView).Items(0).Checked = True
                                                 Tela.Clicar(f, "btDemonstrativo")
                                                 ' The conjugal-invoice parameter is read as text and
                                                 ' expected to be "0".
                                                 relatorios.AddRange(Application.OpenForms.OfType(Of Apoio.UI.frmRelatorio).Where(Function(r) r.Visible).Select(Function(r) r.cryRpt.Name & ": " & r.cryRpt.Data.Tables(0).Rows(0)("numnf").ToString & " " & r.cryRpt.Parameters("pConjuge_fatura").ToString))
                                                 f.Close()
                                             End Sub)
        NaMesa(tela, Sub(frm) Tela.Clicar(frm, "mnuInformacao1007"))
        Assert.Empty(tela.Mensagens)
        Assert.Equal({"FaturaSelritraGrupoBvelha.rpt: 1001 0"}, relatorios)
    End Sub

    '// o demonstrativo da fatura paga de fevereiro, pela mesa, no leiaute da empresa dada; devolve o relatório mostrado
    Private Function Demonstrativo(tela As Tela, empresa As Integer) As CrystalDecisions.CrystalReports.Engine.ReportDocument
        ' Stays Nothing when no report form is visible.
        Dim rpt As CrystalDecisions.CrystalReports.Engine.ReportDocument = Nothing
        tela.AoAbrir("frmAtendimentoFatura", Sub(f)
                                                 ' Paid tab first, then its only item, the paid
                                                 ' invoice 1002.
                                                 CType(Tela.Campo(f, "TabFaturas"), TabControl).SelectedTab = Tela.Campo(f, "tabUltimasFaturasPagas")
                                                 CType(Tela.Campo(f, "lvFaturasPagas"), ListView).Items(0).Selected = True
                                                 Tela.Clicar(f, "btDemonstrativo")
                                                 ' SingleOrDefault yields Nothing when no visible
                                                 ' report exists and throws when more than one is
                                                 ' visible.
                                                 rpt = Application.OpenForms.OfType(Of Apoio.UI.frmRelatorio).SingleOrDefault(Function(r) r.Visible)?.cryRpt
                                                 f.Close()
                                             End Sub)
        ' The company id picks the report layout. It is restored in the Finally so a failure
        ' cannot change the company for later tests.
        Dim atual = classPrincipal.intIdEmpresa
        classPrincipal.intIdEmpresa = empresa
        Try
            NaMesa(tela, Sub(frm) Tela.Clicar(frm, "mnuInformacao1007"))
        Finally
            classPrincipal.intIdEmpresa = atual
        End Try
        Return rpt
    End Function

    '// As linhas dadas ao relatório, com as colunas no formato
    Private Shared Function Linhas(rpt As CrystalDecisions.CrystalReports.Engine.ReportDocument, formato As String, ParamArray colunas() As String) As String()
        ' Formats with InvariantCulture so decimals use '.' and dates follow the given pattern.
        ' DBNull becomes an empty string before formatting.
        Return rpt.Data.Tables(0).Rows.Cast(Of DataRow).Select(Function(r) String.Format(Globalization.CultureInfo.InvariantCulture, formato, colunas.Select(Function(c) If(IsDBNull(r(c)), "", r(c))).ToArray())).ToArray()
    End Function

End Class
