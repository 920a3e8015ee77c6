Imports System.IO
Imports System.Reflection

''' <summary>
''' As exportações para planilha que frmPrincipal abre pelo menu (New() e Show com dono): o espelho da tabela de
''' medidores (CSV com ponto e vírgula num arquivo .xls, na pasta escolhida) e a pesquisa das taxas não cobradas no
''' Fatwin (.xls, no arquivo escolhido). Os diálogos do Mono são respondidos como o usuário responde.
''' </summary>
<Collection("MelreLia")>
Public Class ExportacaoMedicaoTestes
    Implements IDisposable

    ''' <summary>
    ''' Drives two spreadsheet exports end to end. Each test seeds rows with SQL and runs the form
    ''' inside Tela.Executar. It answers the file or folder dialog through a handler registered with
    ''' tela.AoAbrir before the click that opens it, then checks tela.Mensagens and reads the
    ''' written file back. The meter mirror is read as UTF-8 text lines and the fee export through
    ''' GemBox.Spreadsheet. Tables uc, os and consumidor are emptied on construction and disposal;
    ''' rows put into the fatwin schema are outside that cleanup, so the test that adds them removes
    ''' them in a Finally.
    ''' </summary>
    Private ReadOnly amb As Ambiente
    ''' <summary>
    ''' The process id in the name gives each test process its own folder, which Dispose deletes
    ''' recursively with everything exported into it.
    ''' </summary>
    Private ReadOnly pasta As String = Path.Combine(Path.GetTempPath(), "exportacao_m" & Process.GetCurrentProcess().Id)

    ''' <summary>
    ''' xUnit builds a new instance for every test, so this runs before each one. The folder must
    ''' exist before a dialog is pointed at it.
    ''' </summary>
    Public Sub New(amb As Ambiente)
        Me.amb = amb
        Directory.CreateDirectory(pasta)
        Ambiente.Sql("DELETE FROM `uc`; DELETE FROM `os`; DELETE FROM `consumidor`", amb.Esquema)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Repeats the cleanup after the test so its uc, os and consumidor rows do not reach the
        ' next test using the schema.
        Ambiente.Sql("DELETE FROM `uc`; DELETE FROM `os`; DELETE FROM `consumidor`", amb.Esquema)
        Directory.Delete(pasta, True)
    End Sub

    <Fact>
    Public Sub EspelhoDaTabelaMedidorGravaOsMedidoresDasUCsNaPastaEscolhida()
        ' The meters go into the database returned by amb.Integracao("medicao"), not into
        ' amb.Esquema, so the uc/os/consumidor cleanup does not touch them.
        Dim medicao = amb.Integracao("medicao")
        ' Meter 1 carries every kind of value the CSV must format: a date, decimals, an accented
        ' maker name and an observation containing the separator. No UC points at meter 2.
        Ambiente.Sql("INSERT INTO `medidor` (`id`, `id_almox`, `numero`, `modelo`, `data_instalacao`, `descricao_fabricante`, `situacao`, " &
                     "`const_kwh`, `ultima_leitura_kwh`, `observacoes`, `ativo`) VALUES " &
                     "(1, 501, 'M-1001', 'ELO 2113', '2024-03-15', 'FÁBRICA DE MEDIÇÃO', 'I', 1, 12345.6, 'troca; lacre novo', 1), " &
                     "(2, 502, 'M-1002', 'ELO 2113', NULL, NULL, 'V', 1, 0, NULL, 1)", medicao)
        ' UC 10 points at meter 1 and UC 11 at meter 99, which is not inserted. The expected file
        ' therefore has a single data line, for UC 10 with meter 1.
        amb.Valor("INSERT INTO `uc` (`id`, `situacao`, `regiao`, `grupo`, `id_medidor`) VALUES " &
                  "(10, 'LIGADA', 'NORTE', 'B', 1), (11, 'DESLIGADA', 'SUL', 'B', 99)")
        Dim tela As New Tela
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          Dim espelho = Tela.Mostrar(New frmEspelhoTabelaMedidor)
                          ' Registered after the form is shown but before the click that opens the
                          ' folder dialog, so the dialog is answered with the temporary folder.
                          tela.AoAbrir("", Sub(f) Tela.Escolher(f, pasta))
                          Tela.Clicar(espelho, "tsbExportar")
                      End Sub)
        Assert.Equal({"Arquivo XLS gerado com sucesso!"}, tela.Mensagens)
        ' A pasta fica guardada para a próxima exportação.
        Assert.Equal(pasta, Microsoft.Win32.Registry.GetValue("HKEY_CURRENT_USER\Software\WELDAVIK", "CaminhoCsvIASC", ""))

        ' Single also proves nothing else was written into the folder. The name must carry exactly
        ' 14 digits between Espelho_MEDIDOR_ and .xls.
        Dim arquivo = Assert.Single(Directory.GetFiles(pasta))
        Assert.Matches("^Espelho_MEDIDOR_\d{14}\.xls$", Path.GetFileName(arquivo))
        Dim linhas = File.ReadAllLines(arquivo, Text.Encoding.UTF8)
        Assert.Equal(2, linhas.Length)
        ' The header is the UC's situation, region and group, followed by the meter columns in
        ' table order.
        Assert.Equal("SITUACAO_UC;regiao;grupo;id;id_almox;numero;modelo;data_aquisicao;data_instalacao;data_fabricacao;data_desativacao;" &
                     "fase_ligacao;id_tipo_medidor_almox;descricao_tipo_medidor_almox;id_tipo_medidor;descricao_tipo_medidor;" &
                     "id_transformador;descricao_transformador;id_tipo_fase;descricao_tipo_fase;id_tipo_grandeza_medida;" &
                     "descricao_tipo_grandeza_medida;id_tipo_padrao_medicao;descricao_tipo_padrao_medicao;id_fabricante;" &
                     "descricao_fabricante;id_disjuntor;descricao_disjuntor;id_tensao;descricao_tensao;id_corrente;descricao_corrente;" &
                     "situacao;tipo_medicao;const_kwh;const_kwh_p;const_kwh_fp;const_kw;const_kw_p;const_kw_fp;const_kvarh;" &
                     "const_kvarh_p;const_kvarh_fp;ultima_leitura_kwh;ultima_leitura_kwh_ponta;ultima_leitura_kwh_intermediaria;" &
                     "ultima_leitura_kwh_fora_ponta;lacre_medidor;lacre_caixa;outros_lacres;observacoes;observacoes_rtf;ativo", linhas(0))
        ' Worked values: '2024-03-15' becomes 15/03/2024 00:00:00, and const_kwh 1 becomes 1,0000.
        ' 12345.6 becomes 12345,6000, with a comma decimal and four places. NULL columns stay
        ' empty between separators. The observation containing ';' is wrapped in double quotes, so
        ' the line keeps as many fields as the header.
        Assert.Equal("LIGADA;NORTE;B;1;501;M-1001;ELO 2113;;15/03/2024 00:00:00;;;;;;;;;;;;;;;;;FÁBRICA DE MEDIÇÃO;;;;;;;" &
                     "I;;1,0000;;;;;;;;;12345,6000;;;;;;;""troca; lacre novo"";;1", linhas(1))
    End Sub

    <Fact>
    Public Sub PesquisaDeTaxasFatwinExportaAsTaxasListadasNoArquivoEscolhido()
        ' amb.Inserir returns the new id, which the next rows use as id_consumidor and id_uc.
        Dim consumidor = amb.Inserir("INSERT INTO `consumidor` (`nome`, `consreg_fatwin`) VALUES ('JOSÉ DA SILVA', 777)")
        Dim uc = amb.Inserir("INSERT INTO `uc` (`id_consumidor`, `tipo_fase`, `grupo`, `unid_id_fatwin`, `zlc`, `nome`) VALUES " &
                             "(" & consumidor & ", 'M', 'B', '888', '12345123456', 'JOSÉ DA SILVA')")
        ' Aprovada no período, com a taxa do código do Fatwin; a pendente não entra.
        amb.Valor("INSERT INTO `os` (`id`, `id_class_comercial`, `descr_class_comercial`, `data_conclusao`, `status_sub`, `id_consumidor`, `id_uc`) VALUES " &
                  "(1001, '30.07', 'AFERIÇÃO DE MEDIDOR', '2024-03-15 10:30:00', 'Aprovada', " & consumidor & ", " & uc & "), " &
                  "(1002, '30.07', 'AFERIÇÃO DE MEDIDOR', '2024-03-20 09:00:00', 'Pendente', " & consumidor & ", " & uc & ")")
        ' A tela lê os códigos do banco fatwin pelo nome.
        Ambiente.Sql("INSERT INTO `fatwin`.`codigos` (`num`, `descri`, `valor`) VALUES ('9040000021', 'AFERICAO', 45.5)")
        ' This export's dialog takes a full file path, unlike the meter mirror, which takes a
        ' folder.
        Dim arquivo = Path.Combine(pasta, "taxas.xls")
        Dim tela As New Tela
        Try
            tela.Executar(Sub()
                              amb.UsarEmpresa()
                              Dim pesquisa = Tela.Mostrar(New frmPesquisaTaxasFatwin)
                              ' The period is set before btPesquisa. Both orders fall inside it,
                              ' so the pending one is left out by its status alone.
                              CType(Tela.Campo(pesquisa, "dtpDataInicial"), DateTimePicker).Value = #3/1/2024#
                              CType(Tela.Campo(pesquisa, "dtpDataFinal"), DateTimePicker).Value = #3/31/2024#
                              Tela.Clicar(pesquisa, "btPesquisa")
                              tela.AoAbrir("", Sub(f) Tela.Escolher(f, arquivo))
                              Tela.Clicar(pesquisa, "btExportar")
                              ' Checked inside Executar, after the export returns, so it shows the
                              ' form is enabled again once the export ends.
                              Assert.True(pesquisa.Enabled)
                          End Sub)
        Finally
            ' Runs even when Executar throws, because nothing else in this class cleans the fatwin
            ' schema. The WHERE matches only the row this test inserted.
            Ambiente.Sql("DELETE FROM `fatwin`.`codigos` WHERE `num` = '9040000021' AND `descri` = 'AFERICAO'")
        End Try
        Assert.Equal({"Arquivo gerado com sucesso!"}, tela.Mensagens)

        ' Read back as binary XLS; only sheet Plan1 is checked, and it must hold the header plus
        ' one row.
        Dim xls As New GemBox.Spreadsheet.ExcelFile
        xls.LoadXls(arquivo)
        Dim plan = xls.Worksheets("Plan1")
        Assert.Equal(2, plan.Rows.Count)
        ' Joins the 14 cells of row r with '|' so a whole row compares as one string; empty cells
        ' become empty text.
        Dim linha = Function(r As Integer) String.Join("|", Enumerable.Range(0, 14).Select(Function(c) Convert.ToString(plan.Cells(r, c).Value)))
        Assert.Equal("COD_COMERCIAL|DESC_COD_COMERCIAL|FASE|COD_FATWIN|DESC_COD_FATWIN|VALOR|REF|ZONA|LIVRO|CONTA|NOME|COD_UC|DATA_CONCLUSAO|PROTOCOLO", linha(0))
        ' Worked row: zlc '12345123456' splits as ZONA 123, LIVRO 45 and CONTA 123456. VALOR 45,5
        ' comes from codigos.valor, while DESC_COD_FATWIN repeats the order's description rather
        ' than codigos.descri. PROTOCOLO is the order id 1001, and COD_UC is the inserted UC id.
        Assert.Equal("30.07|AFERIÇÃO DE MEDIDOR|M|9040000021|AFERIÇÃO DE MEDIDOR|45,5|03/2024|123|45|123456|JOSÉ DA SILVA|" & uc & "|15/03/2024|1001", linha(1))
    End Sub

    <Fact>
    Public Sub PesquisaDeTaxasFatwinCanceladaNaSegundaExportacaoNaoGravaOArquivo()
        ' No search runs first, so the first export writes a file from an empty list and still
        ' shows the success message.
        Dim arquivo = Path.Combine(pasta, "taxas.xls")
        Dim tela As New Tela
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          Dim pesquisa = Tela.Mostrar(New frmPesquisaTaxasFatwin)
                          tela.AoAbrir("", Sub(f) Tela.Escolher(f, arquivo))
                          Tela.Clicar(pesquisa, "btExportar")
                          ' Deleted so that any file found at the end can only come from the
                          ' cancelled second export.
                          File.Delete(arquivo)
                          ' Na segunda exportação, o usuário cancela o diálogo.
                          tela.AoAbrir("", Sub(f) f.DialogResult = DialogResult.Cancel)
                          Tela.Clicar(pesquisa, "btExportar")
                      End Sub)
        ' A single message shows the cancelled dialog produced neither a success message nor an
        ' error message.
        Assert.Equal({"Arquivo gerado com sucesso!"}, tela.Mensagens)
        Assert.False(File.Exists(arquivo))
    End Sub

    <Fact>
    Public Sub PesquisaDeTaxasFatwinNoArquivoAbertoAvisaEDevolveATela()
        Dim arquivo = Path.Combine(pasta, "taxas.xls")
        Dim tela As New Tela
        Dim habilitada As Boolean = False, aguarde As Boolean = True
        ' O arquivo escolhido está aberto noutro programa.
        Using aberto As New FileStream(arquivo, FileMode.Create, FileAccess.Write, FileShare.None)
            ' The stream is still open with FileShare.None while the export runs, so writing to
            ' the chosen file fails.
            tela.Executar(Sub()
                              amb.UsarEmpresa()
                              Dim pesquisa = Tela.Mostrar(New frmPesquisaTaxasFatwin)
                              tela.AoAbrir("", Sub(f) Tela.Escolher(f, arquivo))
                              Tela.Clicar(pesquisa, "btExportar")
                              ' Both values are read inside Executar, right after the failed
                              ' export. The error path must leave the form enabled and frmAguarde
                              ' closed.
                              habilitada = pesquisa.Enabled
                              aguarde = Tela.Aberto("frmAguarde") IsNot Nothing
                          End Sub)
        End Using
        ' A primeira mensagem é a do diálogo, que pergunta se substitui o arquivo.
        Assert.Equal(2, tela.Mensagens.Count)
        ' Only the prefix is fixed; the rest of the text is the exception's own message.
        Assert.StartsWith("Erro ao gerar o arquivo: ", tela.Mensagens(1))
        Assert.True(habilitada)
        Assert.False(aguarde)
    End Sub

    <Fact>
    Public Sub PesquisaDeTaxasFatwinDeixaDeForaATaxaJaCobradaNoFatwin()
        ' consreg_fatwin 779 and unid_id_fatwin '889' match the cons_id and unid_id of the
        ' fatwin.taxas row inserted below.
        Dim consumidor = amb.Inserir("INSERT INTO `consumidor` (`nome`, `consreg_fatwin`) VALUES ('MARIA COBRADA', 779)")
        Dim uc = amb.Inserir("INSERT INTO `uc` (`id_consumidor`, `tipo_fase`, `grupo`, `unid_id_fatwin`, `zlc`, `nome`) VALUES " &
                             "(" & consumidor & ", 'M', 'B', '889', '12345123457', 'MARIA COBRADA')")
        ' Order 1003 gets the fee already present in fatwin.taxas. Order 1004 concludes on 31
        ' March at 10:30, after midnight of the final date, so its presence shows the whole last
        ' day counts.
        amb.Valor("INSERT INTO `os` (`id`, `id_class_comercial`, `descr_class_comercial`, `data_conclusao`, `status_sub`, `id_consumidor`, `id_uc`) VALUES " &
                  "(1003, '30.07', 'AFERIÇÃO DE MEDIDOR', '2024-03-15 10:30:00', 'Aprovada', " & consumidor & ", " & uc & "), " &
                  "(1004, '20.06', 'NÍVEL DE TENSÃO', '2024-03-31 10:30:00', 'Aprovada', " & consumidor & ", " & uc & ")")
        ' A taxa da aferição já lançada no Fatwin (como frmConveniosTaxasDiversos a grava); a da tensão, concluída no último dia
        ' do período, não.
        Ambiente.Sql("INSERT INTO `fatwin`.`codigos` (`num`, `descri`, `valor`) VALUES ('9040000021', 'AFERICAO', 45.5), ('9040000031', 'TENSAO', 30);" &
                     "INSERT INTO `fatwin`.`taxas` (`zona`, `livro`, `conta`, `cons_id`, `unid_id`, `codigo`, `valor`, `dt_ini`, `dt_fim`, `ref`, `sit`) VALUES " &
                     "('123', '45', '123457', 779, 889, '9040000021', 45.5, '2024-03-01', '2024-03-31', '03/2024', 'Novo')")
        Dim tela As New Tela
        ' Filled inside Executar and read after it returns.
        Dim linhas As String() = Nothing
        Try
            tela.Executar(Sub()
                              amb.UsarEmpresa()
                              Dim pesquisa = Tela.Mostrar(New frmPesquisaTaxasFatwin)
                              CType(Tela.Campo(pesquisa, "dtpDataInicial"), DateTimePicker).Value = #3/1/2024#
                              CType(Tela.Campo(pesquisa, "dtpDataFinal"), DateTimePicker).Value = #3/31/2024#
                              Tela.Clicar(pesquisa, "btPesquisa")
                              ' The item text is COD_COMERCIAL and subitem 13 is the protocol,
                              ' matching the export's column order.
                              linhas = CType(Tela.Campo(pesquisa, "lvDevTaxas"), ListView).Items.Cast(Of ListViewItem).Select(Function(i) i.Text & "|" & i.SubItems(13).Text).ToArray()
                          End Sub)
        Finally
            ' Removes both codes and the fatwin.taxas row even when the test fails; the WHERE
            ' clauses match only what this test inserted.
            Ambiente.Sql("DELETE FROM `fatwin`.`codigos` WHERE `num` IN ('9040000021', '9040000031') AND `descri` IN ('AFERICAO', 'TENSAO');" &
                         "DELETE FROM `fatwin`.`taxas` WHERE `cons_id` = 779 AND `unid_id` = 889")
        End Try
        ' No message, because only the search runs and nothing is exported.
        Assert.Empty(tela.Mensagens)
        ' Only 20.06 with order 1004 remains. 30.07 with order 1003 is dropped because
        ' fatwin.taxas already holds its code for consumer 779 and unit 889 with ref 03/2024.
        Assert.Equal({"20.06|1004"}, linhas)
    End Sub

End Class
