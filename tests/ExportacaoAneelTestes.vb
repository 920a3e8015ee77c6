Imports System.IO
Imports Modulos

''' <summary>
''' As exportações em CSV e XML dos relatórios da ANEEL (Anexo I de reclamações, Anexo III da qualidade do atendimento,
''' indicadores gerenciais), abertos como o menu de frmPrincipal os abre (New() e Show com dono). Cada tela pergunta a
''' pasta num FolderBrowserDialog já posto na pasta que ela lembra no registro e só exporta com OK: o teste confirma a
''' pasta gravada no registro por ele; cancelada, nada é gravado.
''' </summary>
<Collection("MelreLia")>
Public Class ExportacaoAneelTestes
    Implements IDisposable

    ''' <summary>
    ''' Registry key under which the export screens keep their last folders. Lembrar writes to it
    ''' and the first Anexo1 test reads it back.
    ''' </summary>
    Private Const ChaveWeldavik As String = "HKEY_CURRENT_USER\Software\WELDAVIK"
    Private ReadOnly amb As Ambiente
    ''' <summary>
    ''' The name ends with the process id, so separate test runs on one machine don't share the
    ''' folder.
    ''' </summary>
    Private ReadOnly pasta As String = Path.Combine(Path.GetTempPath(), "aneel_t" & Process.GetCurrentProcess().Id)

    Public Sub New(amb As Ambiente)
        Me.amb = amb
        ' xUnit builds a new instance for each test, so every test starts with this folder empty,
        ' and leftovers from a run that died are removed first.
        If Directory.Exists(pasta) Then Directory.Delete(pasta, True)
        Directory.CreateDirectory(pasta)
    End Sub

    ''' <summary>
    ''' Removes the whole folder, with any exported files, after each test.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(pasta, True)
    End Sub

    ''' <summary>As exportações só gravam com OK: o usuário confirma a pasta lembrada (o texto do diálogo fica em Dialogos).</summary>
    Private Shared Sub ConfirmarPasta(tela As Tela)
        ' The handler puts the opened form's texts into Dialogos and closes it with OK. The export
        ' tests count those entries to know how many folder prompts appeared.
        tela.AoAbrir("", Sub(f)
                             tela.Dialogos.Add(Tela.Textos(f))
                             f.DialogResult = DialogResult.OK
                         End Sub)
    End Sub

    ''' <summary>Cria uma subpasta e a deixa no valor do registro onde a tela lembra a pasta da exportação; devolve-a.</summary>
    Private Function Lembrar(valor As String) As String
        ' The subfolder has the same name as the registry value. Lembrar("CaminhoCsv") creates
        ' <pasta>\CaminhoCsv and stores that path in value CaminhoCsv, so the screen's dialog
        ' starts there and OK exports into it.
        Dim destino = Path.Combine(pasta, valor)
        Directory.CreateDirectory(destino)
        Microsoft.Win32.Registry.SetValue(ChaveWeldavik, valor, destino)
        Return destino
    End Function

    ''' <summary>O único arquivo da pasta: o nome e, em linhas separadas por LF, o texto (lido pela marca de ordem dos bytes).</summary>
    Private Shared Function Lido(destino As String, ByRef bytes As Byte()) As String
        ' Single throws unless the folder holds exactly one file, so every call also checks that
        ' one export, and only one, was written there.
        Dim arquivo = Directory.GetFiles(destino).Single()
        bytes = File.ReadAllBytes(arquivo)
        ' Returns the file name, then LF, then the text. The raw bytes come back through ByRef so
        ' callers can check the byte order mark.
        Return Path.GetFileName(arquivo) & vbLf & Texto(arquivo)
    End Function

    Private Shared Function Texto(arquivo As String) As String
        ' ReadAllText picks the encoding from the byte order mark. CRLF is turned into LF so the
        ' expected strings can be written with vbLf alone.
        Return File.ReadAllText(arquivo).Replace(vbCrLf, vbLf)
    End Function

    <Fact>
    Public Sub Anexo1ExportaAsReclamacoesDoMesEOIascResumidoDoPeriodo()
        ' Only the 202403 rows of anexoi_os go into the monthly CSV (ANA and BIA), so CAIO's
        ' 202402 row shows the month filter. The 202412 and 202501 totals feed the IASC period,
        ' and the 202403 total supplies the 1500 consumers.
        Ambiente.Sql("DELETE FROM `anexoi_os`; DELETE FROM `anexoi_total`; DELETE FROM `anexoi_manifestacoes_total`; DELETE FROM `iasc_tabela_1`;" &
                     "DELETE FROM `configuracoes` WHERE `nome` = 'aneel.codigo_distribuidora';" &
                     "INSERT INTO `configuracoes` (`nome`, `valor`) VALUES ('aneel.codigo_distribuidora', '00123');" &
                     "UPDATE `empresa` SET `cod_cidade` = 3550308 WHERE `id_empresa` = 1;" &
                     "INSERT INTO `anexoi_os` (`id`, `ano_mes`, `id_classificacao_comercial`, `ds_classificacao_comercial`, `id_classificacao_aneel`, `sequencia_os`, `protocolo`, `protocolo_sub`, " &
                     "`data_inicial`, `data_termino`, `nome`, `zona`, `livro`, `conta`, `grupo`, `recebida`, `procedente`, `improcedente`, `prazo_procedente`) VALUES " &
                     "(1, 202403, '20.01.01', 'TARIFA ALTA', '20.01', 11, 2024000701, 1, '2024-03-04 08:00:00', '2024-03-05 10:30:00', 'ANA', '001', '01', '000123', 'B', 1, 1, 0, 26.5), " &
                     "(2, 202403, '20.02.01', 'FATURA', '20.02', 12, 2024000702, 2, '2024-03-10 09:00:00', '1900-01-01 00:00:00', 'BIA', '002', '02', '000456', 'A', 1, 0, 1, 0), " &
                     "(1, 202402, '20.01.01', 'TARIFA ALTA', '20.01', 13, 2024000601, 1, '2024-02-04 08:00:00', '2024-02-05 08:00:00', 'CAIO', '003', '03', '000789', 'B', 1, 1, 0, 24);" &
                     "INSERT INTO `anexoi_total` (`ano_mes`, `id_classificacao_comercial`, `recebida`, `procedente`, `improcedente`, `prazo_medio`, `quantidade_uc`) VALUES " &
                     "(202403, '20.01', 2, 1, 1, 26.5, 1500), (202412, '20.01', 3, 2, 1, 12.5, 1400), (202412, '20.02', 9, 9, 0, 1, 1400), (202501, '20.01', 4, 4, 0, 7.25, 1400);" &
                     "INSERT INTO `anexoi_manifestacoes_total` (`ano_mes`, `id_classificacao_comercial`, `recebida`, `encerrada`, `prazo_medio`) VALUES (202412, '10', 5, 5, 2);" &
                     "INSERT INTO `iasc_tabela_1` (`id`, `anexo1`, `id_classificacao_comercial`) VALUES (1, '1', '20.01'), (2, '0', '20.02'), (3, '1', '10')", amb.Esquema)
        ' Each export keeps its own registry value, so the CSV and the IASC file land in different
        ' subfolders and Lido can expect one file in each.
        Dim pastaCsv = Lembrar("CaminhoCsv")
        Dim pastaIasc = Lembrar("CaminhoCsvIASC")
        Dim tela As New Tela
        ConfirmarPasta(tela)
        Try
            tela.Executar(Sub()
                              amb.UsarEmpresa()
                              ' The same id_empresa whose cod_city the seed set to 3550308, which
                              ' becomes the IBGE column of the IASC file.
                              classPrincipal.intIdEmpresa = 1
                              Dim rel = Tela.Mostrar(New frmRelatorioAnexo1Reclamacao())
                              CType(Tela.Campo(rel, "dtpMesAno"), DateTimePicker).Value = New Date(2024, 3, 1)
                              ' Pesquisar traz os totais do mês, com a quantidade de consumidores que a exportação escreve.
                              Tela.Clicar(rel, "tsbPesquisar")
                              Tela.Clicar(rel, "tsbExportarCsv")

                              ' Checking chk_IASC lets the period pickers apply. Together they
                              ' choose 12/2024 to 01/2025, which gives the file name suffix
                              ' _202412_202501.
                              CType(Tela.Campo(rel, "chk_IASC"), CheckBox).Checked = True
                              CType(Tela.Campo(rel, "dtp_IASC_MesAno_Ini"), DateTimePicker).Value = New Date(2024, 12, 1)
                              CType(Tela.Campo(rel, "dtp_IASC_MesAno_Fim"), DateTimePicker).Value = New Date(2025, 1, 1)
                              Tela.Clicar(rel, "IASCResumidoToolStripMenuItem")
                          End Sub)
        Finally
            ' Puts cod_cidade back to NULL even when the screen or an assertion fails, so the
            ' change does not leak into other tests on the same schema.
            Ambiente.Sql("UPDATE `empresa` SET `cod_cidade` = NULL WHERE `id_empresa` = 1", amb.Esquema)
        End Try
        ' Only one message, although two files are written, so the IASC export reports no success
        ' message of its own here.
        Assert.Equal({"Arquivo CSV gerado com sucesso!"}, tela.Mensagens)
        Assert.Equal(2, tela.Dialogos.Count)
        Assert.All(tela.Dialogos, Sub(d) Assert.Contains("Informe o caminho de exportação", d))
        ' A pasta devolvida pelo diálogo volta ao registro.
        Assert.Equal(pastaCsv, Microsoft.Win32.Registry.GetValue(ChaveWeldavik, "CaminhoCsv", ""))

        Dim bytes As Byte() = Nothing
        Dim csv = Lido(pastaCsv, bytes)
        ' Reescrito em UTF-16 com a marca de ordem dos bytes.
        Assert.Equal({&HFF, &HFE}, bytes.Take(2).Select(Function(b) CInt(b)))
        Assert.Matches("^Reclamacao_\d{14}\.csv\n", csv)
        ' 1500 is written as "1.500" with the pt-BR group separator, and the header date is the
        ' chosen month. Dates print as dd/MM/yyyy HH:mm:ss and the last column has two decimals
        ' (26.5 becomes "26,50"). BIA's 1900-01-01 end date is printed as is.
        Assert.Equal("Número de Consumidores;1.500;01/03/2024;;;;;;;;;;;;" & vbLf &
                     "Código;Descrição;Nome;Sequência;Protocolo;Zona;Livro;Conta;Grupo;Solicitação;Conclusão;Recebida;Procedente;Improcedente;Prazo" & vbLf &
                     "20.01.01;TARIFA ALTA;ANA;11;2024000701;001;01;000123;B;04/03/2024 08:00:00;05/03/2024 10:30:00;1;1;0;26,50" & vbLf &
                     "20.02.01;FATURA;BIA;12;2024000702;002;02;000456;A;10/03/2024 09:00:00;01/01/1900 00:00:00;1;0;1;0,00" & vbLf, csv.Substring(csv.IndexOf(vbLf) + 1))

        ' The bytes are reused. This file starts with the UTF-8 byte order mark instead of UTF-16.
        Dim iasc = Lido(pastaIasc, bytes)
        Assert.Equal({&HEF, &HBB, &HBF}, bytes.Take(3).Select(Function(b) CInt(b)))
        ' Uma linha por tipologia a cada mês do período, que passa de 12/2024 a 01/2025; a tipologia sem anexo1 sai zerada.
        Assert.Equal("IASC-ANEXOI_202412_202501.csv" & vbLf &
                     "Código Empresa;Ano;Mes;Municipio;IBGE;Tipologia;QtdRcaRec;QtdRcaPcd;QtdRcaIpc;PzMedSolRcaPcd" & vbLf &
                     "123;2024;12;CIDADE DOS TESTES;3550308;1;3;2;1;12,50" & vbLf &
                     "123;2024;12;CIDADE DOS TESTES;3550308;2;0;0;0;0,00" & vbLf &
                     "123;2024;12;CIDADE DOS TESTES;3550308;3;5;5;0;2,00" & vbLf &
                     "123;2025;1;CIDADE DOS TESTES;3550308;1;4;4;0;7,25" & vbLf &
                     "123;2025;1;CIDADE DOS TESTES;3550308;2;0;0;0;0,00" & vbLf &
                     "123;2025;1;CIDADE DOS TESTES;3550308;3;0;0;0;0,00" & vbLf, iasc)
    End Sub

    <Fact>
    Public Sub Anexo1ExportacoesCanceladasNaEscolhaDaPastaNaoGravamNada()
        Dim pastaCsv = Lembrar("CaminhoCsv")
        Dim pastaIasc = Lembrar("CaminhoCsvIASC")
        ' A Tela cancela a escolha da pasta lembrada.
        Dim tela As New Tela
        ' No ConfirmarPasta here, so neither folder prompt is answered with OK.
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          Dim rel = Tela.Mostrar(New frmRelatorioAnexo1Reclamacao())
                          Tela.Clicar(rel, "tsbExportarCsv")
                          Tela.Clicar(rel, "IASCResumidoToolStripMenuItem")
                      End Sub)
        ' Both prompts still opened, so each button asked for a folder before giving up.
        Assert.Equal(2, tela.Dialogos.Count)
        Assert.Empty(tela.Mensagens)
        ' Besides the empty folders, the empty Mensagens shows that neither export claimed
        ' success.
        Assert.Empty(Directory.GetFiles(pastaCsv))
        Assert.Empty(Directory.GetFiles(pastaIasc))
    End Sub

    <Fact>
    Public Sub Anexo1XmlDaEmpresaNovaTrazAsReclamacoesDeCadaClasse()
        ' Os totais do mês de duas classes; as tags das classes são as que a empresa criada de db/empresa.sql já traz.
        Ambiente.Sql("DELETE FROM `anexoi_os`; DELETE FROM `anexoi_total`; DELETE FROM `anexoi_manifestacoes_total`;" &
                     "INSERT INTO `anexoi_total` (`ano_mes`, `id_classificacao_comercial`, `recebida`, `procedente`, `improcedente`, `prazo_medio`) VALUES " &
                     "(202403, '20.01', 2, 1, 1, 26.5), (202403, '20.08', 1, 0, 1, 0)", amb.Esquema)
        Dim destino = Lembrar("CaminhoCsvQualidade")
        Dim tela As New Tela
        Dim confirmacao As New List(Of String)
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          Dim rel = Tela.Mostrar(New frmRelatorioAnexo1Reclamacao())
                          CType(Tela.Campo(rel, "dtpMesAno"), DateTimePicker).Value = New Date(2024, 3, 1)
                          ' Cancelada a pasta, nada é gravado; com OK, o XML vai para a pasta lembrada.
                          Tela.ResponderSim(confirmacao)
                          ' No OK handler is registered yet, so this first click must not write
                          ' any file, as checked next.
                          Tela.Clicar(rel, "tsbExportarXml")
                          Assert.Empty(Directory.GetFiles(destino))
                          ' From here on the folder prompt closes with OK, and the second click
                          ' writes the XML into the remembered folder.
                          tela.AoAbrir("", Sub(f) f.DialogResult = DialogResult.OK)
                          Tela.ResponderSim(confirmacao)
                          Tela.Clicar(rel, "tsbExportarXml")
                      End Sub)
        ' One confirmation per click, so the question is asked even on the click whose folder
        ' prompt was not confirmed.
        Assert.Equal(2, confirmacao.Count)
        Dim xml = XDocument.Load(Directory.GetFiles(destino).Single())
        ' Turns each child of the single element named nome into "Tag=value". Single throws if
        ' that element is missing or repeated in the file.
        Dim medida = Function(nome As String) xml.Descendants(nome).Single().Elements().Select(Function(e) e.Name.LocalName & "=" & e.Value).ToArray()
        ' Eighteen class tags, so the list covers the classes the new company brings even though
        ' only two have totals.
        Assert.Equal(18, medida("Quantidade_recebidas").Length)
        Assert.Equal({"Tarifas=2", "Faturas=0"}, medida("Quantidade_recebidas").Take(2))
        ' 20.08's rejected count lands in Danos_eletricos, and a class with no row (interruption
        ' complaints) gives 0.
        Assert.Equal({"Danos_eletricos=1", "Reclamacao_de_interrupcao=0"}, medida("Quantidade_improcedentes").Where(Function(t) t.StartsWith("Danos") OrElse t.StartsWith("Reclamacao_de_int")))
        ' Format follows the current culture, so the expectation tracks the same decimal and group
        ' separators the screen uses.
        Assert.Equal("Tarifas=" & Format(26.5, "#,##0.00"), medida("Prazo_tratamento")(0))
    End Sub

    <Fact>
    Public Sub Anexo3ExportaAsOsDoMesNaOrdemDoModelo()
        ' Two OS in 202403 and one in 202402, which must stay out. BIA's data_termino is NULL, to
        ' show how a missing end date is printed.
        Ambiente.Sql("DELETE FROM `uc`; DELETE FROM `anexoiii`; DELETE FROM `anexoiii_os`; DELETE FROM `anexoiii_ressarcimento`;" &
                     "INSERT INTO `uc` (`id`, `cidade`) VALUES (1, 'CIDADE A'), (2, 'CIDADE B');" &
                     "INSERT INTO `anexoiii_os` (`ano_mes`, `id_classificacao_comercial`, `descricao`, `pp`, `ti`, `nome`, `id_uc`, `protocolo_sub`, `protocolo`, `zona`, `livro`, `conta`, `grupo`, " &
                     "`data_inicial`, `data_termino`, `eusd`, `pv`, `valor`, `ordem_a`, `ordem_b`) VALUES " &
                     "(202403, '30.07', 'AFERICAO', 30, 'U', 'ANA', 1, 1, 2024000601, '001', '01', '000123', 'B', '2024-03-01 08:00:00', '2024-03-11 08:00:00', 1234.5, 10, 0, 16, 11), " &
                     "(202403, '30.10', 'TROCA DE MEDIDOR', 30, 'R', 'BIA', 2, 2, 2024000602, '002', '02', '000456', 'A', '2024-01-20 08:00:00', NULL, 730, 45, 200, 14, 12), " &
                     "(202402, '30.07', 'AFERICAO', 30, 'U', 'CAIO', 1, 1, 2024000501, '003', '03', '000789', 'B', '2024-02-01 08:00:00', '2024-02-02 08:00:00', 1, 1, 0, 16, 11)", amb.Esquema)
        Dim destino = Lembrar("CaminhoCsvQualidade")
        Dim tela As New Tela
        ConfirmarPasta(tela)
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          Dim rel = Tela.Mostrar(New frmRelatorioAnexo3QualidadeAtendimento())
                          ' The same picker is kept so the month can be changed between the two
                          ' clicks.
                          Dim mes As DateTimePicker = Tela.Campo(rel, "dtpMesAno")
                          ' Um mês sem OS não abre o diálogo.
                          mes.Value = New Date(2024, 5, 1)
                          Tela.Clicar(rel, "tsbExportar")
                          mes.Value = New Date(2024, 3, 1)
                          CType(Tela.Campo(rel, "chkModAneel"), CheckBox).Checked = True
                          ' chkModAneel switches the column order to the ANEEL model, which the
                          ' expected CSV below reflects.
                          Tela.Clicar(rel, "tsbExportar")
                      End Sub)
        ' The May click only shows the no-data message and opens no prompt. That is why Dialogos
        ' holds a single entry, from the March export.
        Assert.Equal({"Sem dados para exportar, tente outros filtros, ou clique em processar!", "Arquivo CSV gerado com sucesso!"}, tela.Mensagens)
        Assert.Contains("Informe o caminho de exportação", tela.Dialogos.Single())
        Dim bytes As Byte() = Nothing
        Dim csv = Lido(destino, bytes)
        Assert.Equal({&HEF, &HBB, &HBF}, bytes.Take(3).Select(Function(b) CInt(b)))
        Assert.Matches("^QualidadeAtendimento_\d{14}\.csv\n", csv)
        ' No modelo da ANEEL, na ordem_b: a OS de ordem_a maior vem primeiro.
        Assert.Equal("Código;Tipo;Prazo;Região;Nome;Cidade;Sequência;Protocolo;Zona;Livro;Conta;Grupo;Solicitação;Conclusão;Dia Rea;Pri Vis;Seg Vis;EUSD;PP;PV;((EUSD / 730) * (PV / PP)) * 100" & vbLf &
                     "30.07;AFERICAO;30,00;U;ANA;CIDADE A;1;2024000601;001;01;000123;B;01/03/2024 08:00:00;11/03/2024 08:00:00;0;0;0;1.234,50;30,00;10,00;0,00" & vbLf &
                     "30.10;TROCA DE MEDIDOR;30,00;R;BIA;CIDADE B;2;2024000602;002;02;000456;A;20/01/2024 08:00:00;01/01/1900 00:00:01;0;0;0;730,00;30,00;45,00;200,00" & vbLf, csv.Substring(csv.IndexOf(vbLf) + 1))
    End Sub

    <Fact>
    Public Sub IndicadoresGerenciaisExportaIndgerETomadaDeSubsidio()
        ' tdist has two distributors, so the configured code 39 decides which one names the file.
        ' Indger has rows of another year and distributor, to show what the plain export carries.
        Ambiente.Sql("DELETE FROM `tdist`; DELETE FROM `indger`; DELETE FROM `indger_tom_sub`;" &
                     "DELETE FROM `configuracoes` WHERE `nome` = 'bdgd.codigo_distribuidora';" &
                     "INSERT INTO `configuracoes` (`nome`, `valor`) VALUES ('bdgd.codigo_distribuidora', '39');" &
                     "INSERT INTO `tdist` (`COD_SIG_R`, `SIGLA`) VALUES (38, 'OUTRA'), (39, 'EXEMPLO');" &
                     "INSERT INTO `indger` (`ano`, `cod_id`, `mes`) VALUES (2024, 39, 2), (2024, 39, 1), (2023, 40, 12);" &
                     "INSERT INTO `indger_tom_sub` (`ano_mes`, `recl_001`, `recl_002`, `recl_003`, `recl_004`, `recl_005`, `recl_053`) VALUES " &
                     "(202402, 39, '3550308', 2, 2024, 7, 1), (202401, 39, '3550308', 1, 2024, 3, NULL)", amb.Esquema)
        Dim destino = Lembrar("CaminhoCsvQualidade")
        Dim tela As New Tela
        ConfirmarPasta(tela)
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          Dim frm = Tela.Mostrar(New frmGeraIndicadoresGerenciais())
                          CType(Tela.Campo(frm, "dtpDataInicial"), DateTimePicker).Value = New Date(2024, 1, 1)
                          CType(Tela.Campo(frm, "dtpDataFinal"), DateTimePicker).Value = New Date(2024, 3, 1)
                          CType(Tela.Campo(frm, "Rbt_Indger"), RadioButton).Checked = True
                          Tela.Clicar(frm, "tsbExportar")
                          CType(Tela.Campo(frm, "Rbt_Tom_Sub"), RadioButton).Checked = True
                          Tela.Clicar(frm, "tsbExportar")
                      End Sub)
        ' Exactly two messages, one per export, each starting with the success text.
        Assert.Equal(2, tela.Mensagens.Count)
        Assert.All(tela.Mensagens, Sub(m) Assert.StartsWith("Dados exportados com  sucesso!", m))
        Assert.Equal(2, tela.Dialogos.Count)
        ' Sorted by name so the indexes are fixed: RECLAMA.csv at 0, the Indger file at 1.
        Dim arquivos = Directory.GetFiles(destino).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f).ToArray()
        ' O Indger tem no nome a distribuidora escolhida (a da configuração) e o período.
        Assert.Equal({"RECLAMA.csv", "ZENLATRO_INDGER_39202401_202403.txt"}, arquivos)
        ' Sem cabeçalho, por distribuidora, ano e mês.
        Assert.Equal("2024;39;1" & vbLf & "2024;39;2" & vbLf & "2023;40;12" & vbLf, Texto(Path.Combine(destino, arquivos(1))))
        ' Splitting on LF gives one more element than there are lines, because the file ends with
        ' LF. Four elements means a header and two data rows.
        Dim reclama = Texto(Path.Combine(destino, arquivos(0))).Split(ControlChars.Lf)
        ' Com os nomes dos campos na primeira linha, na ordem de recl_005.
        Assert.Equal(4, reclama.Length)
        ' 54 columns: ano_mes plus recl_001 to recl_053, named with three digits.
        Assert.Equal("ano_mes;" & String.Join(";", Enumerable.Range(1, 53).Select(Function(i) "recl_" & i.ToString("000"))), reclama(0))
        ' Six filled values (ano_mes to recl_005) leave 48 columns, recl_006 to recl_053, each
        ' adding one ";". recl_053 is NULL here, so the line ends with ";".
        Assert.Equal("202401;39;3550308;1;2024;3" & New String(";"c, 48), reclama(1))
        ' Same layout, but recl_053 = 1 fills the last column. 202401 sorts before 202402 although
        ' it was inserted second.
        Assert.Equal("202402;39;3550308;2;2024;7" & New String(";"c, 48) & "1", reclama(2))
    End Sub

    <Fact>
    Public Sub IndicadoresGerenciaisContaAsReclamacoesDoMunicipioComOCabecalhoEmCadaColuna()
        ' The munic row in the fatwin integration database has IBGE 3550308, the value expected in
        ' recl_002 below.
        Ambiente.Sql("INSERT INTO `munic` (`nome`, `ibge`, `zona`) VALUES ('CIDADE DOS TESTES', 3550308, 48)", amb.Integracao("fatwin"))
        ' Only this test's own uc, os and os_conclusao ids are removed, so a rerun can insert them
        ' again. The OS is concluded, approved and marked upheld, which the counts below depend
        ' on.
        Ambiente.Sql("DELETE FROM `tdist`; DELETE FROM `uc` WHERE `id` = 14801; DELETE FROM `os` WHERE `id` = 2024148001; DELETE FROM `os_conclusao` WHERE `id` = 2024148001;" &
                     "DELETE FROM `configuracoes` WHERE `nome` = 'bdgd.codigo_distribuidora';" &
                     "INSERT INTO `configuracoes` (`nome`, `valor`) VALUES ('bdgd.codigo_distribuidora', '39');" &
                     "INSERT INTO `tdist` (`COD_SIG_R`, `SIGLA`) VALUES (39, 'EXEMPLO');" &
                     "INSERT INTO `uc` (`id`, `zlc`, `grupo`) VALUES (14801, '04801000001', 'B');" &
                     "INSERT INTO `os` (`id`, `id_sub`, `id_uc`, `id_class_comercial`, `data`, `data_conclusao`, `status`, `status_sub`) VALUES " &
                     "(2024148001, 1, 14801, '20.01', '2024-03-04 08:00:00', '2024-03-05 14:30:00', 'Concluída', 'Aprovada');" &
                     "INSERT INTO `os_conclusao` (`id`, `id_sub`, `procedente`) VALUES (2024148001, 1, 1)", amb.Esquema)
        Dim tela As New Tela
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          Dim frm = Tela.Mostrar(New frmGeraIndicadoresGerenciais())
                          CType(Tela.Campo(frm, "dtpDataInicial"), DateTimePicker).Value = New Date(2024, 3, 1)
                          CType(Tela.Campo(frm, "dtpDataFinal"), DateTimePicker).Value = New Date(2024, 3, 1)
                          CType(Tela.Campo(frm, "Rbt_Tom_Sub"), RadioButton).Checked = True
                          Tela.Clicar(frm, "tsbProcessar")
                      End Sub)
        ' Processing writes to the table and shows no message, unlike the export.
        Assert.Empty(tela.Mensagens)
        ' Ano/mês, distribuidora, IBGE, mês e ano; a reclamação 20.01 recebida, encerrada e procedente.
        Assert.Equal("202403" & vbTab & "39" & vbTab & "3550308" & vbTab & "3" & vbTab & "2024" & vbTab & "1" & vbTab & "1" & vbTab & "1",
                     Ambiente.Sql("SELECT `ano_mes`, `recl_001`, `recl_002`, `recl_003`, `recl_004`, `recl_005`, `recl_006`, `recl_007` FROM `indger_tom_sub`", amb.Esquema))
        ' Processado de novo na mesma tela, de 15/02 a 01/03: cada mês tem a sua coluna, e o mês final também conta.
        tela = New Tela
        ' A new Tela, so the messages checked afterwards belong only to this second run.
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          Dim frm = Tela.Mostrar(New frmGeraIndicadoresGerenciais())
                          CType(Tela.Campo(frm, "dtpDataInicial"), DateTimePicker).Value = New Date(2024, 1, 1)
                          CType(Tela.Campo(frm, "dtpDataFinal"), DateTimePicker).Value = New Date(2024, 1, 1)
                          Tela.Clicar(frm, "tsbProcessar")
                          CType(Tela.Campo(frm, "dtpDataInicial"), DateTimePicker).Value = New Date(2024, 2, 15)
                          CType(Tela.Campo(frm, "dtpDataFinal"), DateTimePicker).Value = New Date(2024, 3, 1)
                          Tela.Clicar(frm, "tsbProcessar")
                      End Sub)
        Assert.Empty(tela.Mensagens)
        ' Only 202402 and 202403 remain, so the January run leaves no row in the final table.
        ' February has its own row with 0, and March 1, the end month, counts the OS.
        Assert.Equal("202402:0,202403:1", Ambiente.Sql("SELECT GROUP_CONCAT(`ano_mes`, ':', `recl_005` ORDER BY `ano_mes`) FROM `indger_tom_sub`", amb.Esquema))
    End Sub

    <Fact>
    Public Sub IndicadoresGerenciaisContaNoPrazoSoOsServicosDoFatwinSolucionadosDentroDele()
        ' Name of the fatwin integration database where the municipality and the services are
        ' seeded.
        Dim fatwin = amb.Integracao("fatwin")
        ' Dois serviços 904000002 (prazo de 30 horas) pedidos em 04/03: um solucionado em 26 horas, o outro em 4 dias.
        Ambiente.Sql("INSERT INTO `munic` (`nome`, `ibge`, `zona`) VALUES ('CIDADE DOS TESTES', 3550308, 48);" &
                     "INSERT INTO `solserv` (`itensserv`, `zlc`, `sit`, `unid_id`, `unid`, `zona_solic`, `data_soli`, `hora_soli`, `datasolu`, `horasolu`) VALUES " &
                     "('9040000020', '04801000001', 'F', 1, 'B', 'U', '2024-03-04', '08:00:00', '2024-03-05', '10:00:00')," &
                     "('9040000020', '04801000002', 'F', 2, 'B', 'U', '2024-03-04', '08:00:00', '2024-03-08', '08:00:00')", fatwin)
        ' Os indicadores NSA (solicitados) e NEA (executados no prazo) como colunas do Indger, entre as cinco que a tela
        ' preenche e uma última, que a grade do Mono não mostra.
        Ambiente.Sql("DELETE FROM `indger`; ALTER TABLE `indger` ADD `MUN` bigint, ADD `DIST` bigint, ADD `NSA` bigint, ADD `NEA` bigint, ADD `FIM` bigint", amb.Esquema)
        ' The added columns must be dropped in the Finally, or indger would keep them and change
        ' what the other Indger tests read and export.
        Try
            Dim tela As New Tela
            tela.Executar(Sub()
                              amb.UsarEmpresa()
                              Dim frm = Tela.Mostrar(New frmGeraIndicadoresGerenciais())
                              CType(Tela.Campo(frm, "dtpDataInicial"), DateTimePicker).Value = New Date(2024, 3, 1)
                              CType(Tela.Campo(frm, "dtpDataFinal"), DateTimePicker).Value = New Date(2024, 3, 1)
                              CType(Tela.Campo(frm, "Rbt_Indger"), RadioButton).Checked = True
                              Tela.Clicar(frm, "tsbProcessar")
                          End Sub)
            Assert.Empty(tela.Mensagens)
            ' NSA 2 counts both requested services and NEA 1 only the one solved within the
            ' deadline.
            Assert.Equal("2" & vbTab & "1", Ambiente.Sql("SELECT `NSA`, `NEA` FROM `indger`", amb.Esquema))
        Finally
            Ambiente.Sql("DELETE FROM `indger`; ALTER TABLE `indger` DROP `MUN`, DROP `DIST`, DROP `NSA`, DROP `NEA`, DROP `FIM`", amb.Esquema)
        End Try
    End Sub

    ''' <summary>As linhas 1 e 11 do modelo da ANEEL (e a 16 do outro) e as OS que o processamento gravou em 12/2024 e 01/2025.</summary>
    Private Sub Anexo3Processado()
        Ambiente.Sql("DELETE FROM `uc`; DELETE FROM `anexoiii`; DELETE FROM `anexoiii_os`; DELETE FROM `anexoiii_ressarcimento`;" &
                     "DELETE FROM `configuracoes` WHERE `nome` = 'aneel.codigo_distribuidora';" &
                     "INSERT INTO `configuracoes` (`nome`, `valor`) VALUES ('aneel.codigo_distribuidora', '00123');" &
                     "INSERT INTO `anexoiii` (`id_classificacao_comercial`, `id_modelo`, `ordem`, `descricao`) VALUES " &
                     "('', 1, 1, 'Análise de Projeto'), ('30.07', 1, 11, 'Aferição'), ('30.07', 414, 16, 'Aferição dos medidores');" &
                     "INSERT INTO `anexoiii_os` (`ano_mes`, `id_classificacao_comercial`, `protocolo`, `pv`, `valor`, `ordem_a`, `ordem_b`) VALUES " &
                     "(202412, '30.07', 2024000601, 10, 0, 16, 11), (202412, '30.07', 2024000602, 45, 12.5, 16, 11), (202501, '30.07', 2025000101, 3, 0, 16, 11)", amb.Esquema)
    End Sub

    <Fact>
    Public Sub Anexo3GeraOXmlDoMesPerguntandoSoNoPrimeiroEDepoisNaoProcessaMais()
        ' Seeds the table rows these two tests start from.
        Anexo3Processado()
        Dim destino = Lembrar("CaminhoCsvQualidade")
        Dim perguntas As New List(Of String)
        Dim tela As New Tela
        ConfirmarPasta(tela)
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          Dim rel = Tela.Mostrar(New frmRelatorioAnexo3QualidadeAtendimento())
                          CType(Tela.Campo(rel, "dtpMesAno"), DateTimePicker).Value = New Date(2024, 12, 1)
                          ' Sequence 2 shows up as "S002" in the file name.
                          Tela.Campo(rel, "txtSequencia").Text = "2"
                          ' Checked, the XML marks the submission as a change with
                          ' <alteracao>S</alteracao>.
                          CType(Tela.Campo(rel, "chkXmlAlteracao"), CheckBox).Checked = True
                          Tela.ResponderSim(perguntas)
                          ' Only this first click is answered by ResponderSim and records its
                          ' question.
                          Tela.Clicar(rel, "tsbExportarXml")
                          ' Gerado o do mês, o seguinte não pergunta, e o mês não se processa mais.
                          Tela.Clicar(rel, "tsbExportarXml")
                          ' Processing the month after its XML was generated is refused with a
                          ' message instead of running.
                          Tela.Clicar(rel, "tsbProcessar")
                      End Sub)
        Assert.Equal(1, perguntas.Count)
        Assert.StartsWith("Você está preste a gerar o arquivo XML.", perguntas(0))
        ' Three messages: two successes, one per XML click, then the refusal from tsbProcessar.
        Assert.Equal(3, tela.Mensagens.Count)
        ' Both successes are the same text, so Distinct yields one. Since both exports use the
        ' same name, the folder still holds a single file for Lido.
        Assert.Equal({"Gerado arquivo APLSCR00123_QAC_122024_S002.XML com sucesso em " & vbNewLine & destino}, tela.Mensagens.Take(2).Distinct())
        ' The refusal names the month that already has an XML.
        Assert.StartsWith("O Mês/Ano: 12/2024 já foi gerado o arquivo XML.", tela.Mensagens(2))
        Dim bytes As Byte() = Nothing
        ' Agent "00123" keeps its leading zeros here, unlike the IASC CSV.
        Dim xml = Lido(destino, bytes)
        Assert.Equal({&HEF, &HBB, &HBF}, bytes.Take(3).Select(Function(b) CInt(b)))
        Assert.Equal("APLSCR00123_QAC_122024_S002.XML" & vbLf & "<?xml version=""1.0"" encoding=""utf-8"" standalone=""yes""?>" & vbLf & "<servicoSCR>" & vbLf &
                     vbTab & "<referencia>" & vbLf & vbTab & vbTab & "<agente>00123</agente>" & vbLf & vbTab & vbTab & "<mes_referencia>12</mes_referencia>" & vbLf &
                     vbTab & vbTab & "<ano_referencia>2024</ano_referencia>" & vbLf & vbTab & vbTab & "<alteracao>S</alteracao>" & vbLf & vbTab & "</referencia>" & vbLf & vbTab,
                     xml.Substring(0, xml.IndexOf("<Qualidade_Atendimento_Comercial>")))
        ' Uma linha por item do modelo da ANEEL: quantidade, prazo médio, quantidade fora do prazo e compensação.
        Assert.Equal("<Qualidade_Atendimento_Comercial>" &
                     "<Indicador><Item>1</Item><Quantidade>0</Quantidade><Prazo_medio>0,00</Prazo_medio><Quantidade_fora_prazo>0</Quantidade_fora_prazo><Valor_compensacao>0,00</Valor_compensacao></Indicador>" &
                     "<Indicador><Item>11</Item><Quantidade>2</Quantidade><Prazo_medio>27,50</Prazo_medio><Quantidade_fora_prazo>1</Quantidade_fora_prazo><Valor_compensacao>12,50</Valor_compensacao></Indicador>" &
                     "</Qualidade_Atendimento_Comercial></servicoSCR>",
                     xml.Substring(xml.IndexOf("<Qualidade_Atendimento_Comercial>")).Replace(vbTab, "").Replace(vbLf, ""))
        ' DISTINCT collapses the two 202412 rows. They now have xml_gerado = 1, while the 202501
        ' row keeps NULL, shown as empty by IFNULL.
        Assert.Equal("202412|1" & vbLf & "202501|", Ambiente.Sql("SELECT DISTINCT CONCAT_WS('|', `ano_mes`, IFNULL(`xml_gerado`, '')) FROM `anexoiii_os` ORDER BY 1", amb.Esquema))
    End Sub

    <Fact>
    Public Sub Anexo3ExportaOIascDoPeriodoMarcado()
        Anexo3Processado()
        ' Needed for the IBGE column. It is reset in the Finally so other tests see cod_cidade
        ' NULL again.
        Ambiente.Sql("UPDATE `empresa` SET `cod_cidade` = 3550308 WHERE `id_empresa` = 1", amb.Esquema)
        Dim destino = Lembrar("CaminhoCsvIASC")
        ' Holds the Enabled state of both pickers before and after the checkbox is checked.
        Dim habilitados As New List(Of Boolean)
        Dim tela As New Tela
        ConfirmarPasta(tela)
        Try
            tela.Executar(Sub()
                              amb.UsarEmpresa()
                              classPrincipal.intIdEmpresa = 1
                              Dim rel = Tela.Mostrar(New frmRelatorioAnexo3QualidadeAtendimento())
                              Dim ini As DateTimePicker = Tela.Campo(rel, "dtp_IASC_MesAno_Ini")
                              Dim fim As DateTimePicker = Tela.Campo(rel, "dtp_IASC_MesAno_Fim")
                              habilitados.AddRange({ini.Enabled, fim.Enabled})
                              ' Marcado, o período das datas vale no lugar do mês.
                              CType(Tela.Campo(rel, "chk_IASC"), CheckBox).Checked = True
                              habilitados.AddRange({ini.Enabled, fim.Enabled})
                              ini.Value = New Date(2024, 12, 1)
                              fim.Value = New Date(2025, 1, 1)
                              ' btIasc exports for the whole period chosen by the pickers, not for
                              ' dtpMesAno.
                              Tela.Clicar(rel, "btIasc")
                          End Sub)
        Finally
            Ambiente.Sql("UPDATE `empresa` SET `cod_cidade` = NULL WHERE `id_empresa` = 1", amb.Esquema)
        End Try
        ' The pickers start disabled and become enabled once chk_IASC is checked.
        Assert.Equal({False, False, True, True}, habilitados)
        Assert.Equal({"Arquivo CSV gerado com sucesso!"}, tela.Mensagens)
        Dim bytes As Byte() = Nothing
        ' Items 1 and 11 for each month. 12/2024 repeats the XML figures (2;27,50;1;12,50).
        ' 01/2025 has the single OS with pv 3, giving 1;3,00;0;0,00. Code 00123 prints as 123.
        Assert.Equal("IASC-ANEXOIII_202412_202501.csv" & vbLf &
                     "Código Empresa;Ano;Mes;Municipio;IBGE;Indicador;QtdSrv;PzMedSrv;QtdSrvFpz;VlrCmp" & vbLf &
                     "123;2024;12;CIDADE DOS TESTES;3550308;1;0;0,00;0;0,00" & vbLf &
                     "123;2024;12;CIDADE DOS TESTES;3550308;11;2;27,50;1;12,50" & vbLf &
                     "123;2025;1;CIDADE DOS TESTES;3550308;1;0;0,00;0;0,00" & vbLf &
                     "123;2025;1;CIDADE DOS TESTES;3550308;11;1;3,00;0;0,00" & vbLf, Lido(destino, bytes))
    End Sub

End Class
