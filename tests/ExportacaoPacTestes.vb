Imports System.IO
Imports GemBox.Spreadsheet

''' <summary>
''' As planilhas do PAC (frmPacLigReligDeslig, frmPACReclamacoes), dos indicadores 30.01 e 30.02.02
''' (frmRelatorioIndicadores3001e300202) e dos sócios homônimos (frmConsumidorDePara), abertas como o menu principal (ou
''' frmTestes) as abre, exportadas para a pasta escolhida no FolderBrowserDialog e lidas de volta.
''' </summary>
<Collection("MelreLia")>
Public Class ExportacaoPacTestes
    Implements IDisposable

    ''' <summary>
    ''' Exercises four forms that export spreadsheets into a chosen folder, all through Exportar.
    ''' Exportar registers a handler that presses OK on the dialog shown, opens the form through
    ''' Tela.Mostrar and applies an optional preparation such as the period. It then points the
    ''' form's own FolderBrowserDialog at the temporary folder and clicks the export button.
    ''' Planilha loads the produced file by its expected name and turns sheet Plan1 into '|'-joined
    ''' rows. The constructor empties os, os_conclusao, uc and consumidor, while Dispose only
    ''' removes the folder, so rows stay until the next test's constructor.
    ''' </summary>
    Private ReadOnly amb As Ambiente
    ''' <summary>
    ''' One folder per process; every export in a test lands here and is looked up by its file name.
    ''' </summary>
    Private ReadOnly pasta As String = Path.Combine(Path.GetTempPath(), "exportacao_pac_t" & Process.GetCurrentProcess().Id)

    Public Sub New(amb As Ambiente)
        Me.amb = amb
        Directory.CreateDirectory(pasta)
        ' Runs before every test because xUnit creates a new instance per test, so the previous
        ' test's rows are gone.
        Ambiente.Sql("DELETE FROM `os`; DELETE FROM `os_conclusao`; DELETE FROM `uc`; DELETE FROM `consumidor`", amb.Esquema)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(pasta, True)
    End Sub

    '// Abre a tela com um dono, como o menu a abre, faz o preparo, clica no botão de exportar e escolhe a pasta no
    '// diálogo (OK); devolve as mensagens.
    Private Function Exportar(criar As Func(Of Form), dialogo As String, botao As String, Optional preparar As Action(Of Form) = Nothing) As List(Of String)
        Dim tela As New Tela
        ' Registered before Executar. The dialog it catches must contain exactly one button with
        ' text OK, found recursively through nested controls; Single throws if there are none or
        ' several.
        tela.AoAbrir("", Sub(f) Botoes(f).Single(Function(b) b.Text = "OK").PerformClick())
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          Dim frm = Tela.Mostrar(criar())
                          If preparar IsNot Nothing Then preparar(frm)
                          ' The path is set on the form's dialog component, found by field name,
                          ' before the click. Pressing OK then keeps that path.
                          CType(Tela.Campo(frm, dialogo), FolderBrowserDialog).SelectedPath = pasta
                          Tela.Clicar(frm, botao)
                      End Sub)
        ' This is the Tela's own message list, so callers can append to it, as the indicators test
        ' does with AddRange.
        Return tela.Mensagens
    End Function

    Private Shared Function Botoes(c As Control) As IEnumerable(Of Button)
        ' Returns the direct child buttons, then recursively the buttons inside every child
        ' control, in Controls order.
        Return c.Controls.OfType(Of Button).Concat(c.Controls.Cast(Of Control).SelectMany(Function(f) Botoes(f)))
    End Function

    '// As linhas da folha Plan1 do arquivo, cada uma com as células (a fórmula, se houver) separadas por "|"
    Private Function Planilha(arquivo As String) As String()
        Dim ef As New ExcelFile
        ' Names ending in .xls go to the binary loader; any other name is loaded as XLSX.
        If arquivo.EndsWith(".xls") Then ef.LoadXls(Path.Combine(pasta, arquivo)) Else ef.LoadXlsx(Path.Combine(pasta, arquivo))
        Dim ws = ef.Worksheets("Plan1")
        ' The widest row sets the column count, so shorter rows get trailing empty cells, which
        ' show as empty fields between '|'.
        Dim colunas = ws.CalculateMaxUsedColumns()
        Return Enumerable.Range(0, ws.Rows.Count).Select(
            Function(r) String.Join("|", Enumerable.Range(0, colunas).Select(
                Function(c) If(ws.Cells(r, c).Formula, Convert.ToString(ws.Cells(r, c).Value))))).ToArray()
    End Function

    Private Shared Sub Periodo(frm As Form, inicio As Date, fim As Date)
        CType(Tela.Campo(frm, "dtpInicio"), DateTimePicker).Value = inicio
        CType(Tela.Campo(frm, "dtpFim"), DateTimePicker).Value = fim
    End Sub

    <Fact>
    Public Sub PacLigacoesReligacoesEDesligamentosExportaAsOSConcluidasDoPeriodo()
        ' Of six orders, three are expected: 901 (30.02), 902 (30.01) and 906 (30.03, concluded 1
        ' March at 08:00). 903 has sub-code 30.01.01, 904 has no conclusion, and 905 concludes in
        ' April.
        amb.Valor("INSERT INTO `uc` (`id`, `nome`, `zlc`, `id_classe`, `unid_id_fatwin`, `grupo`) VALUES " &
                  "(801, 'ANA LIGADA', '12345678901', 91, '501', 'B'), (802, 'BRUNO RURAL', '98765432109', 612, '502', 'A');" &
                  "INSERT INTO `os` (`sequencia_os`, `id`, `id_sub`, `id_class_comercial`, `descr_class_comercial`, `ti`, `id_uc`, `data`, `data_conclusao`, `status`, `status_sub`, `tipo_fase`, `valor`) VALUES " &
                  "(901, 2024030001, 1, '30.02', 'RELIGACAO', 'U', 801, '2024-03-04 08:10:00', '2024-03-05 09:20:30', 'Concluída', 'Aprovada', 'MONO', 12.5), " &
                  "(902, 2024030002, 1, '30.01', 'LIGACAO NOVA', 'R', 802, '2024-03-10 10:00:00', '2024-03-12 11:00:00', 'Concluída', 'Aprovada', 'TRI', 80), " &
                  "(903, 2024030003, 1, '30.01.01', 'VISTORIA', 'U', 801, '2024-03-11 10:00:00', '2024-03-12 11:00:00', 'Concluída', 'Aprovada', 'MONO', 0), " &
                  "(904, 2024030004, 1, '30.03', 'DESLIGAMENTO', 'U', 801, '2024-03-11 10:00:00', NULL, 'Aberta', 'Aprovada', 'MONO', 0), " &
                  "(905, 2024030005, 1, '30.03', 'DESLIGAMENTO', 'U', 801, '2024-04-01 10:00:00', '2024-04-02 11:00:00', 'Concluída', 'Aprovada', 'MONO', 0), " &
                  "(906, 2024030006, 1, '30.03', 'DESLIGAMENTO', 'U', 801, '2024-03-01 00:00:00', '2024-03-01 08:00:00', 'Concluída', 'Aprovada', 'MONO', 0)")
        Dim mensagens = Exportar(Function() New frmPacLigReligDeslig, "FolderBrowserDialog1", "btExportar",
                                 Sub(f) Periodo(f, New Date(2024, 3, 1), New Date(2024, 3, 31)))
        Assert.Equal({"Concluído!"}, mensagens)
        ' Worked values: zlc '98765432109' gives Zona 987, Livro 65 and Conta 432109. ti R and U
        ' become Rural and Urbana, and Referência is the period start 01/03/2024. Valor 12.5 shows
        ' as 12,5. The file name carries the period as 032024-032024.
        Assert.Equal({"Tipo|Região|Nome|Seq|Protocolo|Zona|Livro|Conta|Solicitação|Data Conclusão|Referência|Classe|Fase|Situação|Valor (R$)|Unid_ID|Grupo|Hora Solicitação|Hora Conclusão",
                      "LIGACAO NOVA|Rural|BRUNO RURAL|902|2024030002|987|65|432109|10/03/2024|12/03/2024|01/03/2024|Poder Público Municipal|TRI|Finalizada|80|502|A|10:00:00|11:00:00",
                      "RELIGACAO|Urbana|ANA LIGADA|901|2024030001|123|45|678901|04/03/2024|05/03/2024|01/03/2024|Residencial|MONO|Finalizada|12,5|501|B|08:10:00|09:20:30",
                      "DESLIGAMENTO|Urbana|ANA LIGADA|906|2024030006|123|45|678901|01/03/2024|01/03/2024|01/03/2024|Residencial|MONO|Finalizada|0|501|B|00:00:00|08:00:00"},
                     Planilha("PAC_LIG.RELIG.DESLIG.-032024-032024.xlsx"))
    End Sub

    <Fact>
    Public Sub PacReclamacoesExportaAsReclamacoesConcluidasComOTipo()
        ' Orders 1001, 1002, 1003 and 1007 are expected; 1007 was requested at 00:00 on the first
        ' day. 1004 has no conclusion and 1005 is 30.01. 1006 was requested in February, so
        ' concluding inside the period is not enough.
        amb.Valor("INSERT INTO `os` (`id`, `id_sub`, `id_class_comercial`, `data`, `data_conclusao`, `prazo`) VALUES " &
                  "(2024031001, 1, '20.08', '2024-03-02 08:30:00', '2024-03-06 17:45:10', 30), " &
                  "(2024031002, 1, '200.01', '2024-03-03 09:00:00', '2024-03-04 10:00:00', 15), " &
                  "(2024031003, 1, '20.99', '2024-03-20 14:00:00', '2024-03-21 15:30:00', 5), " &
                  "(2024031004, 1, '20.02', '2024-03-05 09:00:00', NULL, 5), " &
                  "(2024031005, 1, '30.01', '2024-03-05 09:00:00', '2024-03-06 09:00:00', 5), " &
                  "(2024031006, 1, '20.08', '2024-02-28 09:00:00', '2024-03-01 09:00:00', 5), " &
                  "(2024031007, 1, '20.01', '2024-03-01 00:00:00', '2024-03-02 10:00:00', 5);" &
                  "INSERT INTO `os_conclusao` (`id`, `id_sub`, `procedente`) VALUES (2024031001, 1, 1), (2024031003, 1, 0)")
        Dim mensagens = Exportar(Function() New frmPACReclamacoes, "FolderBrowserDialog1", "btExportar",
                                 Sub(f) Periodo(f, New Date(2024, 3, 1), New Date(2024, 3, 31)))
        Assert.Equal({"Concluído!"}, mensagens)
        Dim linhas = Planilha("PAC_Reclamacoes-032024-032024.xlsx")
        Assert.Equal("Solicitação|Hora Sol|Conclusão|Hora Concl|Proc|Prazo|Gravidade|Resolvida|Tp Rec", linhas(0))
        ' Proc is S only for procedente = 1. Order 1003, with 0, and the orders with no
        ' os_conclusao row give N. The rows are sorted here because the test does not fix the
        ' file's row order.
        Assert.Equal({"2024-03-01|00:00:00|2024-03-02|10:00:00|N|5|0|1|4",
                      "2024-03-02|08:30:00|2024-03-06|17:45:10|S|30|0|1|3",
                      "2024-03-03|09:00:00|2024-03-04|10:00:00|N|15|0|1|1",
                      "2024-03-20|14:00:00|2024-03-21|15:30:00|N|5|0|1|17"}, linhas.Skip(1).OrderBy(Function(l) l))
    End Sub

    <Fact>
    Public Sub IndicadoresNovaLigacaoEReligacaoDeUrgenciaExportamAsOSConcluidasNoMes()
        ' For 30.01, order 2024032001 is expected with Data Ped. 05/03/2024, the conclusion of
        ' sub-order 2 (30.01.03); sub-order 3 has a reproval date and is skipped. 2024032002
        ' concludes in April and 2024032003 is reproved. For urgency only 30.02.02 counts, not
        ' plain 30.02.
        amb.Valor("INSERT INTO `uc` (`id`, `zlc`) VALUES (811, '12345678901'), (812, '55566777777');" &
                  "INSERT INTO `os` (`id`, `id_sub`, `id_sub_parent`, `id_class_comercial`, `nome`, `ti`, `id_uc`, `data`, `data_conclusao`, `data_reprovacao`) VALUES " &
                  "(2024032001, 1, NULL, '30.01', 'CARLA NOVA', 'U', 811, '2024-03-01 08:00:00', '2024-03-20 15:00:00', NULL), " &
                  "(2024032001, 2, 1, '30.01.03', 'CARLA NOVA', 'U', 811, '2024-03-01 08:00:00', '2024-03-05 10:00:00', NULL), " &
                  "(2024032001, 3, 1, '30.01.03', 'CARLA NOVA', 'U', 811, '2024-03-01 08:00:00', '2024-03-02 10:00:00', '2024-03-02 11:00:00'), " &
                  "(2024032002, 1, NULL, '30.01', 'LIGACAO DE ABRIL', 'U', 811, '2024-03-01 08:00:00', '2024-04-02 10:00:00', NULL), " &
                  "(2024032003, 1, NULL, '30.01', 'LIGACAO REPROVADA', 'U', 811, '2024-03-01 08:00:00', '2024-03-02 10:00:00', '2024-03-02 10:00:00'), " &
                  "(2024032101, 1, NULL, '30.02.02', 'DIEGO URGENTE', 'R', 812, '2024-03-10 08:15:00', '2024-03-10 12:45:30', NULL), " &
                  "(2024032102, 1, NULL, '30.02', 'RELIGACAO NORMAL', 'R', 812, '2024-03-10 08:15:00', '2024-03-11 12:45:30', NULL)")
        ' Any day of March selects the month; 15 March gives the 032024 in both file names.
        Dim mes = Sub(f As Form) CType(Tela.Campo(f, "DateTimePicker1"), DateTimePicker).Value = New Date(2024, 3, 15)
        Dim mensagens = Exportar(Function() New frmRelatorioIndicadores3001e300202(frmRelatorioIndicadores3001e300202.TipoOS.NovaLigacao),
                                 "FolderBrowserDialog1", "btExportar", mes)
        ' A second Exportar, with a new Tela, opens the other report kind. Both files go into the
        ' same folder under different names.
        mensagens.AddRange(Exportar(Function() New frmRelatorioIndicadores3001e300202(frmRelatorioIndicadores3001e300202.TipoOS.ReligacaoUrgencia),
                                    "FolderBrowserDialog1", "btExportar", mes))
        Assert.Equal({"Concluído!", "Concluído!"}, mensagens)
        ' Identificação is the zlc split as 123.45.678901. Situação is a formula, conclusion minus
        ' request date, read back as its text; the urgency sheet adds '=G2-F2' for the hours.
        Assert.Equal({"Identificação|Protocolo|Data Ped.|Consumidor|Data Conclusão|Região|Situação",
                      "123.45.678901|2024032001|05/03/2024|CARLA NOVA|20/03/2024|Urbana|=E2-C2"},
                     Planilha("Indicadores_30.01_032024.xlsx"))
        Assert.Equal({"Identificação|Protocolo|Data Ped.|Consumidor|Data Conclusão|Hora Solicitação|Hora Conclusão|Região|Período|Horário",
                      "555.66.777777|2024032101|10/03/2024|DIEGO URGENTE|10/03/2024|08:15:00|12:45:30|Rural|=E2-C2|=G2-F2"},
                     Planilha("Indicadores_30.02.02_032024.xlsx"))
    End Sub

    <Fact>
    Public Sub ConsumidorDeParaExportaOsHomonimos()
        ' Three rows share the name JOSE HOMONIMO and one name is unique. Only the three homonyms
        ' are expected, coming out in ascending id for this data, with NULL dates written as
        ' 01/01/1900 00:00:00.
        amb.Valor("INSERT INTO `consumidor` (`id`, `matricula`, `consreg_fatwin`, `nome`, `cpf_cnpj`, `rg`, `ie`, `data_nascimento`, `data_cadastro`) VALUES " &
                  "(9903, 0, 7003, 'JOSE HOMONIMO', '222.222.222-22', NULL, NULL, NULL, NULL), " &
                  "(9902, 11, 7002, 'JOSE HOMONIMO', '111.111.111-11', NULL, 'IE2', NULL, '2021-02-03'), " &
                  "(9901, 10, 7001, 'JOSE HOMONIMO', '111.111.111-11', 'RG1', NULL, '1980-05-17', '2020-01-02'), " &
                  "(9904, 12, 7004, 'MARIA UNICA', '333.333.333-33', NULL, NULL, NULL, NULL)")
        ' Como frmTestes (Button24) a abre: com dono.
        Dim mensagens = Exportar(Function() New frmConsumidorDePara, "fbdAux", "btnExporta")
        ' Unlike the other three forms, this one shows no message when the export ends.
        Assert.Empty(mensagens)
        Assert.Equal({"Matrícula|Código|Cd.Fatwin|Nome|Cpf/Cnpj|R.G.|I.E.|Nascto|Cadastro",
                      "10|9901|7001|JOSE HOMONIMO|111.111.111-11|RG1||17/05/1980 00:00:00|02/01/2020 00:00:00",
                      "11|9902|7002|JOSE HOMONIMO|111.111.111-11||IE2|01/01/1900 00:00:00|03/02/2021 00:00:00",
                      "0|9903|7003|JOSE HOMONIMO|222.222.222-22|||01/01/1900 00:00:00|01/01/1900 00:00:00"},
                     Planilha("Socios_Matricula_diferente.xls"))
    End Sub

End Class
