Imports System.IO
Imports Modulos

''' <summary>
''' Os relatórios e ferramentas da medição que frmPrincipal abre pelo menu (New() e Show): saldo de medidores,
''' medidores ligados e desligados (frmRelMedidores), importação e relacionamento de ramais com a planilha do GIS
''' e o relacionamento das UCs com um ramal. Bancos de medição e de almoxarifado próprios.
''' </summary>
<Collection("MelreLia")>
Public Class MedicaoRelatoriosTestes
    Implements IDisposable

    ''' <summary>
    ''' Tests that open the medição reports and GIS tools the way the main menu does, drive them
    ''' through Tela, and then check the messages shown, the rows handed to the report, the database
    ''' rows and the spreadsheet written. The constructor and Dispose both empty `uc` and
    ''' `rel_medidores` in the test schema, so each test starts and ends without those rows. Dispose
    ''' also deletes either temporary spreadsheet. Each test seeds rows with Ambiente.Sql, runs all
    ''' screen work inside tela.Executar and asserts afterwards. Relatorio reads and closes the open
    ''' report window, so a later Tela.Aberto check only finds a report opened after that point.
    ''' </summary>
    Private ReadOnly amb As Ambiente
    ''' <summary>
    ''' The connection keys returned by amb.Integracao; passing them to Ambiente.Sql runs a
    ''' statement in that integration database instead of amb.Esquema.
    ''' </summary>
    Private ReadOnly medicao As String
    Private ReadOnly almox As String
    ''' <summary>
    ''' Base path with no extension, made distinct per test process by its id; tests append ".xls"
    ''' or ".xlsx", and Dispose deletes both.
    ''' </summary>
    Private ReadOnly planilha As String = Path.Combine(Path.GetTempPath(), "gis_m" & Process.GetCurrentProcess().Id)

    Public Sub New(amb As Ambiente)
        Me.amb = amb
        medicao = amb.Integracao("medicao")
        almox = amb.Integracao("almox")
        ' xUnit builds a new instance for every test, so this clears the two tables before each
        ' one; the expected row lists below assume no other unit or movement rows exist.
        Ambiente.Sql("DELETE FROM `uc`; DELETE FROM `rel_medidores`", amb.Esquema)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Runs after every test, even a failed one, so leftover units or movements do not reach
        ' the next test in the collection.
        Ambiente.Sql("DELETE FROM `uc`; DELETE FROM `rel_medidores`", amb.Esquema)
        For Each arquivo In {planilha & ".xls", planilha & ".xlsx"}
            If File.Exists(arquivo) Then File.Delete(arquivo)
        Next
    End Sub

    '// Abre a tela como o menu de frmPrincipal (New() e Show com dono), na empresa dos testes.
    Private Function Abrir(frm As Form) As Form
        ' The test company has to be selected before the form loads, because the screens read
        ' their data when they are shown.
        amb.UsarEmpresa()
        Return Tela.Mostrar(frm)
    End Function

    '// O relatório aberto: o nome do arquivo e as linhas dadas a ele, cada uma com as colunas pedidas separadas por "|".
    Private Shared Function Relatorio(ParamArray colunas() As String) As String()
        ' Returns the report file name first, then one line per row of the report's first data
        ' table. For example, the columns "numero", "zlc", "quantidade" give
        ' "A11|00112000345|1.0000". The window is closed so the next print can be checked again.
        Dim janela = CType(Tela.Aberto("frmRelatorio"), Apoio.UI.frmRelatorio)
        Assert.NotNull(janela)
        Dim linhas = janela.cryRpt.Data.Tables(0).Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", colunas.Select(Function(c) Convert.ToString(r(c)))))
        Dim resultado = {janela.cryRpt.Name}.Concat(linhas).ToArray()
        janela.Close()
        Return resultado
    End Function

    '// Grava a planilha do GIS: a linha de cabeçalho e as linhas dadas, uma célula por coluna a partir da A.
    Private Shared Sub GravarPlanilha(arquivo As String, ParamArray linhas As Object()())
        ' Only A1 and C1 get header text: column A holds the ramal code and column C the UC. Data
        ' starts on the second spreadsheet row, with value c of each array going to column c.
        Dim xls As New GemBox.Spreadsheet.ExcelFile
        Dim ws = xls.Worksheets.Add("GIS")
        ws.Cells(0, 0).Value = "RAMAL"
        ws.Cells(0, 2).Value = "UC"
        For i = 0 To linhas.Length - 1
            For c = 0 To linhas(i).Length - 1
                ws.Cells(i + 1, c).Value = linhas(i)(c)
            Next
        Next
        ' The extension selects the file format, so the same rows can feed the screen that reads
        ' .xls and the one that reads .xlsx.
        If arquivo.EndsWith(".xlsx") Then xls.SaveXlsx(arquivo) Else xls.SaveXls(arquivo)
    End Sub

    ''' <summary>
    ''' Active meters are counted per type and phase, split by situação. M1 and M2 ('V') are vagos,
    ''' M3 ('I') is instalado and T4 ('A') is outros. T5 has ativo 0 and is left out. This gives
    ''' MONOFASICO 2|1|0|3 and TRIFASICO 0|0|1|1.
    ''' </summary>
    <Fact>
    Public Sub SaldoDeMedidoresContaOsAtivosPorTipoEFaseOuAvisaQueNaoHa()
        Ambiente.Sql("INSERT INTO `medidor` (`id`, `numero`, `descricao_tipo_medidor`, `descricao_tipo_fase`, `situacao`, `ativo`) VALUES " &
                     "(1, 'M1', 'ELETRONICO', 'MONOFASICO', 'V', 1), (2, 'M2', 'ELETRONICO', 'MONOFASICO', 'V', 1), " &
                     "(3, 'M3', 'ELETRONICO', 'MONOFASICO', 'I', 1), (4, 'T4', 'ELETRONICO', 'TRIFASICO', 'A', 1), " &
                     "(5, 'T5', 'ELETRONICO', 'TRIFASICO', 'V', 0)", medicao)
        Dim tela As New Tela
        Dim linhas As String() = Nothing
        tela.Executar(Sub()
                          Dim rel = Abrir(New Medicao.UI.frmRelSaldoMedidor)
                          Tela.Clicar(rel, "btImprimir")
                          linhas = Relatorio("tipo_medidor", "tipo_fase", "vagos", "instalados", "outros", "total")

                          ' With no active meter left, printing again shows a message instead of
                          ' opening a report.
                          Ambiente.Sql("UPDATE `medidor` SET `ativo` = 0", medicao)
                          Tela.Clicar(rel, "btImprimir")
                          Assert.Null(Tela.Aberto("frmRelatorio"))
                      End Sub)
        Assert.Equal({"RelSaldoMedidor.rpt", "ELETRONICO|MONOFASICO|2|1|0|3", "ELETRONICO|TRIFASICO|0|0|1|1"}, linhas)
        Assert.Equal({"Nenhum medidor ativo cadastrado!"}, tela.Mensagens)
    End Sub

    <Fact>
    Public Sub MedidoresLigadosEDesligadosListaOsDoPeriodoOuAvisaQueNaoHa()
        ' The meters live in the medição database, while the units and movements live in the test
        ' schema that the report joins against.
        Ambiente.Sql("INSERT INTO `medidor` (`id`, `numero`) VALUES (11, 'A11'), (12, 'B12'), (13, 'C13')", medicao)
        ' A do primeiro dia à meia-noite, como a conclusão da OS a grava (só a data), entra no relatório.
        Ambiente.Sql("INSERT INTO `uc` (`id`, `nome`, `zlc`) VALUES (601, 'ANA', '00112000345'), (602, 'BIA', '00112000346');" &
                     "INSERT INTO `rel_medidores` (`id`, `id_sub`, `data`, `id_medidor`, `id_uc`, `id_consumidor`, `quantidade`, `tipo_fase`) VALUES " &
                     "(2024009901, 1, '2024-04-04 00:00:00', 11, 601, 1, 1, 'MONOFASICO'), " &
                     "(2024009902, 1, '2024-04-20 14:00:00', 12, 602, 2, -1, 'TRIFASICO'), " &
                     "(2024009903, 1, '2024-05-02 09:00:00', 13, 601, 1, 1, 'MONOFASICO')", amb.Esquema)
        Dim tela As New Tela
        Dim linhas As String() = Nothing
        tela.Executar(Sub()
                          ' Medidores Ligados e Desligados abre o relatório de medidores instalados e retirados.
                          Dim rel = Abrir(New frmRelMedidores)
                          ' Datas de dia igual ao mês: o aviso de início do relatório lê a data com CDate("dd/MM/yyyy").
                          CType(Tela.Campo(rel, "dtpDataInicial"), DateTimePicker).Value = New Date(2024, 4, 4)
                          ' The period from April 4 to April 30 takes the row at 2024-04-04 00:00
                          ' and the one on the 20th, and leaves out May 2. That gives quantities 1
                          ' and -1.
                          CType(Tela.Campo(rel, "dtpDataFinal"), DateTimePicker).Value = New Date(2024, 4, 30)
                          Tela.Clicar(rel, "btImprimir")
                          linhas = Relatorio("numero", "zlc", "quantidade")

                          ' December has no movements, so this print only adds "Sem registros para
                          ' imprimir!".
                          CType(Tela.Campo(rel, "dtpDataInicial"), DateTimePicker).Value = New Date(2024, 12, 12)
                          CType(Tela.Campo(rel, "dtpDataFinal"), DateTimePicker).Value = New Date(2024, 12, 31)
                          Tela.Clicar(rel, "btImprimir")
                          Assert.Null(Tela.Aberto("frmRelatorio"))
                      End Sub)
        ' Changing commas to dots makes the decimal quantity comparable whatever the current
        ' culture's separator is.
        Assert.Equal({"RelMedidores.rpt", "A11|00112000345|1.0000", "B12|00112000346|-1.0000"}, linhas.Select(Function(l) l.Replace(",", ".")))
        Assert.Equal({"Sem registros para imprimir!"}, tela.Mensagens)
    End Sub

    <Fact>
    Public Sub ImportacaoGISGravaOsRamaisNovosERelacionaAsUCs()
        ' Material 7001 supplies descricao_almox to imported ramais. Ramal 900 already exists,
        ' unit 601 has no ramal (0), and 602 and 603 are on 900.
        Ambiente.Sql("INSERT INTO `material` (`id`, `descricao`, `unidade`) VALUES (7001, 'RAMAL CONCENTRICO 2X10', 'M')", almox)
        Ambiente.Sql("INSERT INTO `ramal` (`id`, `id_almox`, `descricao_almox`, `tipo_ligacao`, `fase_a`, `fase_b`, `fase_c`, `fase_n`, `ativo`, `situacao`) VALUES " &
                     "(900, 7001, 'RAMAL CONCENTRICO 2X10', 'S', 1, 0, 0, 1, 1, 'I')", medicao)
        Ambiente.Sql("INSERT INTO `uc` (`id`, `nome`, `zlc`, `id_ramal`) VALUES (601, 'ANA', '00112000345', 0), (602, 'BIA', '00112000346', 900), (603, 'CAIO', '00112000347', 900)", amb.Esquema)
        Dim arquivo = planilha & ".xls"
        ' Columns are ramal, tipo, UC, fases, formação, almox id and service date. Row 801 appears
        ' twice (UCs 12345 and 12346). Row 802 has no UC, an unknown material and a non-date. Row
        ' 900 already exists, and row X1 has no numeric ramal code.
        GravarPlanilha(arquivo,
                       {801, "A", "12345", "ABN", "2X10 MM2", 7001, New Date(2024, 3, 5)},
                       {801, "A", "12346", "ABN", "2X10 MM2", 7001, New Date(2024, 3, 5)},
                       {802, "s", Nothing, "ABC", "3X16 MM2", 9999, "sem data"},
                       {900, "A", "99999", "AN", Nothing, 7001},
                       {"X1", "A", "12347", "AN"})
        Dim tela As New Tela
        tela.Executar(Sub()
                          Dim imp = Abrir(New Medicao.UI.frmImportaRamalSGD)
                          ' A path that does not exist only produces the "Arquivo não encontrado"
                          ' message, and nothing is imported.
                          Tela.Campo(imp, "txtArquivo").Text = planilha & ".nenhum.xls"
                          Tela.Clicar(imp, "btImportar")
                          Tela.Campo(imp, "txtArquivo").Text = arquivo
                          Tela.Clicar(imp, "btImportar")
                      End Sub)
        ' The counts come from the rows. The new ramais are 801 and 802. The already registered
        ' ones are the second 801 row and 900. X1 has no code. 12345 and 12346 are related, and
        ' 99999 is not found.
        Assert.Equal({"Arquivo não encontrado: " & planilha & ".nenhum.xls",
                      "Concluído!" & vbNewLine & vbNewLine & "Ramais importados: 2" & vbNewLine & "Ramais já cadastrados: 2" & vbNewLine &
                      "Linhas sem código de ramal: 1" & vbNewLine & "UCs relacionadas: 2" & vbNewLine & "UCs não encontradas: 1"}, tela.Mensagens)
        ' O 900 já existia e fica como estava; o 802 não liga UC e fica vago.
        Assert.Equal("801|7001|RAMAL CONCENTRICO 2X10|2X10 MM2|1|1|0|1|A|2024-03-05 00:00:00|1|I" & vbLf &
                     "802|9999|NULL|3X16 MM2|1|1|1|0|S|NULL|1|V" & vbLf &
                     "900|7001|RAMAL CONCENTRICO 2X10|NULL|1|0|0|1|S|NULL|1|I",
                     Ambiente.Sql("SELECT `id`, `id_almox`, `descricao_almox`, `descricao_formacao`, `fase_a`, `fase_b`, `fase_c`, `fase_n`, " &
                                  "`tipo_ligacao`, `data_servico`, `ativo`, `situacao` FROM `ramal` ORDER BY `id`", medicao).Replace(ControlChars.Tab, "|"))
        ' Units 601 and 602 move to 801. Unit 603 stays on 900 because the X1 row is skipped
        ' before its UC is read.
        Assert.Equal("601|801" & vbLf & "602|801" & vbLf & "603|900",
                     Ambiente.Sql("SELECT `id`, `id_ramal` FROM `uc` ORDER BY `id`", amb.Esquema).Replace(ControlChars.Tab, "|"))
    End Sub

    <Fact>
    Public Sub RelacionamentoGISGravaNaPlanilhaASituacaoORamalEODesligamentoDasUCs()
        ' Unit 601 is linked ('L') on ramal 801. Unit 602 is disconnected ('D') with no ramal and
        ' a disconnection date, so both situações and the date formatting can be checked.
        Ambiente.Sql("INSERT INTO `uc` (`id`, `nome`, `zlc`, `situacao`, `id_ramal`, `data_desligamento`) VALUES " &
                     "(601, 'ANA', '00112000345', 'L', 801, NULL), (602, 'BIA', '00112000346', 'D', 0, '2024-02-10')", amb.Esquema)
        Dim arquivo = planilha & ".xlsx"
        ' Only column C carries the UC. The last row has text in column A but no UC, so it must be
        ' left untouched.
        GravarPlanilha(arquivo, {Nothing, Nothing, "12345"}, {Nothing, Nothing, "12346"}, {Nothing, Nothing, "99999"}, {"SEM UC"})
        Dim tela As New Tela
        tela.Executar(Sub()
                          Dim rel = Abrir(New Medicao.UI.frmRelacionamentoSGD)
                          ' Clicking before any file is chosen only asks for the spreadsheet.
                          Tela.Clicar(rel, "btRelacionar")
                          Tela.Campo(rel, "txtArquivo").Text = arquivo
                          Tela.Clicar(rel, "btRelacionar")
                      End Sub)
        Assert.Equal({"Por favor, selecione a planilha do GIS!",
                      "Concluído!" & vbNewLine & vbNewLine & "UCs relacionadas: 2" & vbNewLine & "UCs não encontradas: 1"}, tela.Mensagens)
        ' The file is read back from disk so the check sees what the screen saved, not what it
        ' held in memory.
        Dim xls As New GemBox.Spreadsheet.ExcelFile
        xls.LoadXlsx(arquivo)
        Dim ws = xls.Worksheets(0)
        ' Spreadsheet rows 2 to 5 follow the header. Found UCs get situação, ramal and the
        ' disconnection date as dd/MM/yyyy in DR, DS and DT; the unknown UC 99999 and the row with
        ' no UC stay blank.
        Assert.Equal({"12345|L|801|", "12346|D|0|10/02/2024", "99999|||", "|||"},
                     Enumerable.Range(2, 4).Select(Function(i) String.Join("|", {"C", "DR", "DS", "DT"}.Select(Function(c) Convert.ToString(ws.Cells(c & i).Value)))))
    End Sub

    <Fact>
    Public Sub RelacionamentoRegistrosGravaAsUCsDoRamalERecusaRamalInativoEUCQueNaoExiste()
        ' Ramal 801 is active and 802 is inactive. Units 601 and 602 hang on 801, and 603 on 900,
        ' which is not registered here.
        Ambiente.Sql("INSERT INTO `ramal` (`id`, `id_almox`, `descricao_almox`, `tipo_ligacao`, `fase_a`, `fase_b`, `fase_c`, `fase_n`, `ativo`, `situacao`) VALUES " &
                     "(801, 7001, 'RAMAL CONCENTRICO 2X10', 'A', 1, 1, 0, 1, 1, 'I'), (802, 7001, 'RAMAL CONCENTRICO 2X10', 'A', 1, 0, 0, 1, 0, 'D')", medicao)
        Ambiente.Sql("INSERT INTO `uc` (`id`, `nome`, `zlc`, `id_ramal`) VALUES (601, 'ANA', '00112000345', 801), (602, 'BIA', '00112000346', 801), (603, 'CAIO', '00112000347', 900)", amb.Esquema)
        Dim listada As String() = Nothing
        Dim tela As New Tela
        tela.Executar(Sub()
                          Dim rel = CType(Abrir(New Medicao.UI.frmRelacionamentoRegistros), Medicao.UI.frmRelacionamentoRegistros)
                          Dim lista As ListView = Tela.Campo(rel, "lvUC")
                          ' Saving with no ramal chosen gives "Informe o ramal.".
                          Tela.Clicar(rel, "btSalvar")
                          ' An inactive ramal is refused with a message and the code box stays
                          ' empty.
                          rel.LocalizarRamal(802)
                          Assert.Equal("", Tela.Campo(rel, "txtCodigoRamal").Text)

                          ' O ramal vem da pesquisa de ramais ativos, que o devolve a LocalizarRamal.
                          CType(Tela.Campo(rel, "btPesqRamal"), Button).PerformClick()
                          Dim pesquisa = Tela.Aberto("frmPesquisaSimples")
                          ' The search lists active ramais only, so its single row is 801.
                          ' Choosing it fills the fases from fase_a, fase_b and fase_n (ABN) and
                          ' lists the units already on 801.
                          Tela.Campo(pesquisa, "btPesquisar").PerformClick()
                          Dim grade As DataGridView = Tela.Campo(pesquisa, "dtgResultado")
                          Assert.Equal(1, grade.Rows.Count)
                          grade.CurrentCell = grade.Rows(0).Cells(0)
                          Tela.Campo(pesquisa, "btSelecionar").PerformClick()
                          Assert.Equal("801", Tela.Campo(rel, "txtCodigoRamal").Text)
                          Assert.Equal("ABN", Tela.Campo(rel, "txtFases").Text)
                          Assert.Equal({"601", "602"}, lista.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))

                          ' Unit 603 exists and is added even though it sits on another ramal.
                          ' Unit 9999 is refused with a message.
                          For Each codigo In {"603", "9999"}
                              Tela.Campo(rel, "txtCodigoUC").Text = codigo
                              CType(Tela.Campo(rel, "btIncluir"), Button).PerformClick()
                          Next
                          ' Removing 601 before saving gives it id_ramal 0, while 602 and 603 are
                          ' stored on 801.
                          lista.Items(0).Selected = True
                          CType(Tela.Campo(rel, "btRetirar"), Button).PerformClick()
                          Tela.Clicar(rel, "btSalvar")
                          ' SubItems 2 and 4 hold the name and ramal as the list shows them after
                          ' the save reloads it.
                          listada = lista.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & " " & i.SubItems(2).Text & " " & i.SubItems(4).Text).ToArray()
                      End Sub)
        Assert.Equal({"Informe o ramal.", "Ramal 802 não encontrado ou inativo!", "Unidade consumidora 9999 não encontrada!", "Relacionamento salvo!"}, tela.Mensagens)
        Assert.Equal({"602 BIA 801", "603 CAIO 801"}, listada)
        Assert.Equal("601|0" & vbLf & "602|801" & vbLf & "603|801",
                     Ambiente.Sql("SELECT `id`, `id_ramal` FROM `uc` ORDER BY `id`", amb.Esquema).Replace(ControlChars.Tab, "|"))
    End Sub

End Class
