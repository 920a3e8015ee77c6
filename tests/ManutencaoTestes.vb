Imports System.IO
Imports System.Reflection
Imports Modulos
Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' A tela de testes (frmTestes, do menu Manutenção > Testes, aberta com dono): as impressões da ordem de teste
''' (protocolo 20130815163134-1, unidade 4201), as importações e conversões do FatWin, a listagem das matrículas
''' livres, a taxa de sócio, o caderno de leitura em XML, a junção de consumidores duplicados (frmConsumidorDePara) e a
''' tabela dos medidores das unidades ("medidores vs uc"). Os botões que o designer deixa desabilitados são
''' habilitados pelo teste antes do clique.
''' </summary>
<Collection("MelreLia")>
Public Class ManutencaoTestes
    Implements IDisposable

    Private ReadOnly amb As Ambiente
    ''' <summary>
    ''' The folder name carries the process id, so runs in different processes use different
    ''' folders. The constructor recreates it empty and Dispose deletes it.
    ''' </summary>
    Private ReadOnly pasta As String = Path.Combine(Path.GetTempPath(), "manutencao_t" & Process.GetCurrentProcess().Id)

    Public Sub New(amb As Ambiente)
        Me.amb = amb
        ' xUnit builds a new class instance for each test, and all of them use this path, so any
        ' folder left behind is removed before being created empty again.
        If Directory.Exists(pasta) Then Directory.Delete(pasta, True)
        Directory.CreateDirectory(pasta)
        ' Clears the fixed ids the tests insert (the order, units, consumers, taxes, and the
        ' donation-term and capital-share settings), so each INSERT below starts on free keys
        ' whatever an earlier test left.
        Ambiente.Sql("DELETE FROM `os` WHERE `id` IN (20130815163134, 2016000001); DELETE FROM `uc` WHERE `id` IN (4201, 73011, 73021, 74011);" &
                     "DELETE FROM `consumidor` WHERE `id` IN (4201, 42011, 42012); DELETE FROM `convenios_taxas_diversos` WHERE `id_uc` = 4201;" &
                     "DELETE FROM `configuracoes` WHERE `nome` = 'sistema.rpt.TermoDoacao' OR `nome` LIKE 'cooperativa.CapitalSocial.%'", amb.Esquema)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Only the settings rows are removed here. Rows keyed by fixed ids are cleared by the next
        ' constructor's deletes.
        Ambiente.Sql("DELETE FROM `configuracoes` WHERE `nome` = 'sistema.rpt.TermoDoacao' OR `nome` LIKE 'cooperativa.CapitalSocial.%'", amb.Esquema)
        Directory.Delete(pasta, True)
    End Sub

    '// Abre a tela com dono, como o menu a abre, faz o preparo, habilita o botão e clica nele
    Private Function Clicar(botao As String, Optional preparar As Action(Of Form) = Nothing, Optional tela As Tela = Nothing) As Tela
        ' A caller can pass a Tela that already has dialog handlers set; otherwise a plain one is
        ' made.
        tela = If(tela, New Tela)
        tela.Executar(Sub()
                          ' The test company is selected before the form is created and shown with
                          ' its owner.
                          amb.UsarEmpresa()
                          Dim frm = Tela.Mostrar(New frmTestes)
                          If preparar IsNot Nothing Then preparar(frm)
                          ' Buttons the designer leaves disabled are enabled first, so that the
                          ' click reaches their handler.
                          CType(Tela.Campo(frm, botao), Button).Enabled = True
                          Tela.Clicar(frm, botao)
                      End Sub)
        Return tela
    End Function

    '// Uma Tela em que o usuário escolhe a pasta dos testes no diálogo
    Private Function EscolhendoAPasta() As Tela
        Dim tela As New Tela
        ' The handler is registered with an empty form name, and Tela.Escolher picks the test
        ' folder in the dialog it is given.
        tela.AoAbrir("", Sub(f) Tela.Escolher(f, pasta))
        Return tela
    End Function

    Private Shared Function Botoes(c As Control) As IEnumerable(Of Button)
        ' Recursive: returns the buttons placed directly on c, then those inside each nested
        ' control, to any depth. It is used to find the OK button of a dialog.
        Return c.Controls.OfType(Of Button).Concat(c.Controls.Cast(Of Control).SelectMany(Function(f) Botoes(f)))
    End Function

    Private Function Valor(sql As String, Optional banco As String = Nothing) As String
        ' Ambiente.Sql returns columns separated by tabs. Replacing them with | lets expected rows
        ' be written as a|b|c, with rows separated by line feeds. The default schema is
        ' amb.Esquema.
        Return Ambiente.Sql(sql, If(banco, amb.Esquema)).Replace(ControlChars.Tab, "|")
    End Function

    <Fact>
    Public Sub CargaInstaladaETermoDeDoacaoImprimemAOrdemDeTeste()
        ' The TermoDoacao setting names the report file that the second button must open, and its
        ' name is checked below.
        Ambiente.Sql("INSERT INTO `configuracoes` (`nome`, `valor`) VALUES ('sistema.rpt.TermoDoacao', 'TermoDoacao_PRITAVEX.rpt');" &
                     "INSERT INTO `consumidor` (`id`, `nome`) VALUES (4201, 'MARIA DE TESTE');" &
                     "INSERT INTO `uc` (`id`, `nome`, `id_consumidor`, `endereco`) VALUES (4201, 'MARIA DE TESTE', 4201, 'RUA DO TESTE');" &
                     "INSERT INTO `os` (`id`, `id_sub`, `id_uc`, `id_consumidor`, `solicitante`, `uc_nova_ligacao`) VALUES (20130815163134, 1, 4201, 4201, 'MARIA', 0)", amb.Esquema)
        Dim relatorios As New List(Of ReportDocument)
        Dim tela As New Tela
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          Dim frm = Tela.Mostrar(New frmTestes)
                          ' Button12 and Button13 are clicked in turn on the same form, and each
                          ' must leave a visible report window.
                          For Each botao In {"Button12", "Button13"}
                              CType(Tela.Campo(frm, botao), Button).Enabled = True
                              Tela.Clicar(frm, botao)
                          Next
                          ' Collects the report of every visible report window, in the order
                          ' Application.OpenForms lists them.
                          relatorios.AddRange(Application.OpenForms.OfType(Of Apoio.UI.frmRelatorio)().Where(Function(f) f.Visible).Select(Function(f) f.cryRpt))
                      End Sub)
        Assert.Empty(tela.Mensagens)
        ' Order matters: the installed-load report comes from the first button and the donation
        ' term from the second.
        Assert.Equal({"CargaInstalada.rpt", "TermoDoacao_PRITAVEX.rpt"}, relatorios.Select(Function(r) r.Name))
        Assert.Equal("ALTERAÇÃO DE CARGA INSTALADA", relatorios(0).Parameters("pTitulo"))
        For Each rpt In relatorios
            Dim linha = rpt.Data.Tables(0).Rows.Cast(Of DataRow).First()
            ' Both reports must be filled from order 20130815163134, sub 1, and the consumer's
            ' name. Convert.ToString turns each value into text so it can be joined and compared.
            Assert.Equal("20130815163134|1|MARIA DE TESTE", String.Join("|", {"protocolo", "sub_protocolo", "nome"}.Select(Function(c) Convert.ToString(linha(c)))))
        Next
    End Sub

    <Fact>
    Public Sub ImportarEnderecosCopiaOEnderecoDoConsumidorDoFatwin()
        ' The fatwin consumer row 7201 whose address fields must be copied.
        Ambiente.Sql("INSERT INTO `consum` (`consreg`, `end`, `numero`, `complement`, `bairro`, `distrito`, `cidade`, `uf`, `cep`, `quadra`, `lote`) VALUES " &
                     "(7201, 'RUA DO FATWIN', '12', 'CASA 2', 'CENTRO F', 'SEDE F', 'CIDADE F', 'SC', '88000-001', 'Q1', 'L2')", amb.Integracao("fatwin"))
        ' 42011 is linked to fatwin consumer 7201. 42012 points to 7202, which has no fatwin row,
        ' so its address must stay as it is.
        Ambiente.Sql("INSERT INTO `consumidor` (`id`, `nome`, `consreg_fatwin`, `endereco`) VALUES (42011, 'ANA DO FATWIN', 7201, 'RUA ANTIGA'), (42012, 'BIA SEM FATWIN', 7202, 'RUA DA BIA')", amb.Esquema)
        Dim tela = Clicar("Button14")
        Assert.Equal({"Concluído!"}, tela.Mensagens)
        ' 42011 takes every field from fatwin, with cidade landing in municipio and complement in
        ' complemento. 42012 keeps RUA DA BIA, and its other fields stay NULL.
        Assert.Equal("RUA DO FATWIN|12|CASA 2|CENTRO F|SEDE F|CIDADE F|SC|88000-001|Q1|L2" & vbLf & "RUA DA BIA|NULL|NULL|NULL|NULL|NULL|NULL|NULL|NULL|NULL",
                     Valor("SELECT `endereco`, `numero`, `complemento`, `bairro`, `distrito`, `municipio`, `uf`, `cep`, `quadra`, `lote` FROM `consumidor` WHERE `id` IN (42011, 42012) ORDER BY `id`"))
    End Sub

    <Fact>
    Public Sub MatriculasLivresVaoParaOCsvNaPastaEscolhida()
        ' Como GetMatricula (ativo 1) e Arruma Matricula (ativo 0) gravam os números.
        Ambiente.Sql("DELETE FROM `matricula`; DELETE FROM `consumidor` WHERE `id` = 99002; DELETE FROM `reclamante` WHERE `id` = 99004;" &
                     "INSERT INTO `matricula` (`id`, `id_consumidor`, `ativo`) VALUES (990001, 0, 0), (990002, 0, 1), (990003, 0, 0), (990004, 0, 1), (990005, 0, 1);" &
                     "INSERT INTO `consumidor` (`id`, `nome`, `matricula`) VALUES (99002, 'SOCIO CONSUMIDOR', 990002);" &
                     "INSERT INTO `reclamante` (`id`, `nome`, `matricula`) VALUES (99004, 'SOCIO RECLAMANTE', 990004)", amb.Esquema)
        Dim tela As New Tela
        ' Every dialog that opens gets its OK button clicked. The button is found by its text
        ' among all nested buttons, and Single fails unless there is exactly one.
        tela.AoAbrir("", Sub(f) Botoes(f).Single(Function(b) b.Text = "OK").PerformClick())
        ' The folder dialog's SelectedPath is set before the click, as if the user had picked the
        ' test folder.
        Clicar("Button15", Sub(frm) CType(Tela.Campo(frm, "sfd"), FolderBrowserDialog).SelectedPath = pasta, tela)
        Assert.Equal({"Gerado arquivo matriculas_livres.csv em " & vbCrLf & pasta}, tela.Mensagens)
        ' The header line comes first, then the free numbers: 990001 and 990003 (ativo 0), and
        ' 990005, which is active but held by neither a consumer nor a claimant. 990002 and 990004
        ' are in use and left out.
        Assert.Equal({"Matrícula", "990001", "990003", "990005"}, File.ReadAllLines(Path.Combine(pasta, "matriculas_livres.csv")))
    End Sub

    '// A referência do faturamento no FatWin (11/2024), as taxas de capital social e a unidade 4201 de pessoa física
    Private Sub TaxaDeSocio()
        ' The fatwin billing reference is 11/2024, and both tests below expect taxes for 12/2024,
        ' the following month.
        Ambiente.Sql("INSERT INTO `config` (`nomepar`, `valorpar`) VALUES ('MESANOFATURAMENTO', '11/2024');" &
                     "INSERT INTO `codigos` (`num`, `descri`, `valor`) VALUES ('9030000001', 'CAPITAL DISTRIBUICAO', 0), ('9030000002', 'CAPITAL GERACAO', 0)", amb.Integracao("fatwin"))
        ' Capital-share amounts differ by kind of person: PF gets 10 and 5, PJ gets 20 and 8. Unit
        ' 4201 has type F, and the expected amounts 10 and 5 show the PF rows were used.
        Ambiente.Sql("INSERT INTO `configuracoes` (`nome`, `valor`) VALUES ('cooperativa.CapitalSocial.Distribuição.Fatwin.codigo', '9030000001'), " &
                     "('cooperativa.CapitalSocial.Geração.Fatwin.codigo', '9030000002'), ('cooperativa.CapitalSocial.Distribuição.PF', '10'), " &
                     "('cooperativa.CapitalSocial.Geração.PF', '5'), ('cooperativa.CapitalSocial.Distribuição.PJ', '20'), ('cooperativa.CapitalSocial.Geração.PJ', '8');" &
                     "INSERT INTO `consumidor` (`id`, `nome`, `matricula`, `data_cadastro`) VALUES (4201, 'MARIA SOCIA', 4201, '2016-05-02');" &
                     "INSERT INTO `uc` (`id`, `nome`, `id_consumidor`, `tipo`) VALUES (4201, 'MARIA SOCIA', 4201, 'F')", amb.Esquema)
    End Sub

    <Fact>
    Public Sub TaxaDeSocioTesteLancaAsDuasTaxasDaUnidadeDeTeste()
        TaxaDeSocio()
        Clicar("Button16")
        ' Two rows, one per code, in insertion order. Each has reference 12/2024, the PF amount,
        ' class 30.01 and order 20130815163134 sub 1.
        Assert.Equal("9030000001|CAPITAL DISTRIBUICAO|4201|12/2024|10.0000|30.01|20130815163134|1" & vbLf & "9030000002|CAPITAL GERACAO|4201|12/2024|5.0000|30.01|20130815163134|1",
                     Valor("SELECT `id_codigo`, `descricao`, `id_consumidor`, `referencia`, `valor`, `id_class_comercial`, `protocolo`, `sub_protocolo` FROM `convenios_taxas_diversos` WHERE `id_uc` = 4201 ORDER BY `id`"))
    End Sub

    <Fact>
    Public Sub CapitalSocialCobraOMesSeguinteAteOUltimoDia()
        TaxaDeSocio()
        ' A concluded and approved order for the unit. Its id 2016000001 must become the protocol
        ' of both taxes.
        Ambiente.Sql("INSERT INTO `os` (`id`, `id_sub`, `id_uc`, `id_consumidor`, `data_conclusao`, `status`, `status_sub`, `id_class_comercial`) VALUES " &
                     "(2016000001, 1, 4201, 4201, '2016-05-10 10:00:00', 'Concluída', 'Aprovada', '30.12.01')", amb.Esquema)
        Clicar("btnInsereCapitalSocial")
        ' Faturamento em 11/2024: a taxa cobre dezembro inteiro.
        Assert.Equal("2016000001|2024-12-01|2024-12-31" & vbLf & "2016000001|2024-12-01|2024-12-31",
                     Valor("SELECT `protocolo`, `data_inicio`, `data_termino` FROM `convenios_taxas_diversos` WHERE `id_uc` = 4201 ORDER BY `id`"))
    End Sub

    <Fact>
    Public Sub ConverterMedidoresDoGrupoALevaOMedidorDeCadaUnidadeParaASuaUc()
        ' Como o FatWin guarda o grupo A: o medidor em idmedidor e medkw, num vazio (é o campo do grupo B).
        Ambiente.Sql("INSERT INTO `unida` (`unid_id`, `num`, `idmedidor`, `medkw`, `const_consumo`, `const_cons_p`, `const_cons_fp`, `const_demanda`, `const_demanda_fp`, `const_kvarh`, `const_kvarh_p`, `const_kvarh_fp`) VALUES " &
                     "(7301, '', 73001, 5507301, 40, 41, 42, 80, 81, 60, 61, 62), (7302, '', 73002, 5507302, 1, 1, 1, 1, 1, 1, 1, 1), (7303, '', 0, 0, 1, 1, 1, 1, 1, 1, 1, 1)", amb.Integracao("fatwin"))
        ' Name of the medicao integration schema, used for both the setup and the check.
        Dim medicao = amb.Integracao("medicao")
        ' O medidor da 7302 já está no cadastro; o da 7301 não.
        Ambiente.Sql("INSERT INTO `medidor` (`id`, `numero`) VALUES (73002, '5507302')", medicao)
        ' 73011 and 73021 point to fatwin units 7301 and 7302 through unid_id_fatwin. Fatwin unit
        ' 7303 has no uc and no meter.
        Ambiente.Sql("INSERT INTO `uc` (`id`, `nome`, `grupo`, `unid_id_fatwin`) VALUES (73011, 'INDUSTRIA DO GRUPO A', 'A', '7301'), (73021, 'FRIGORIFICO DO GRUPO A', 'A', '7302')", amb.Esquema)
        Dim tela = Clicar("Button17")
        Assert.Equal({"Concluído!"}, tela.Mensagens)
        Assert.Equal("73001|5507301|40.0000|41.0000|42.0000|80.0000|81.0000|60.0000|61.0000|62.0000|I|1" & vbLf & "73002|5507302|NULL|NULL|NULL|NULL|NULL|NULL|NULL|NULL|NULL|NULL",
                     Valor("SELECT `id`, `numero`, `const_kwh`, `const_kwh_p`, `const_kwh_fp`, `const_kw`, `const_kw_fp`, `const_kvarh`, `const_kvarh_p`, `const_kvarh_fp`, `situacao`, `ativo` FROM `medidor` ORDER BY `id`", medicao))
        ' Each uc gets id_medidor from idmedidor and numero_medidor from medkw.
        Assert.Equal("73011|73001|5507301" & vbLf & "73021|73002|5507302", Valor("SELECT `id`, `id_medidor`, `numero_medidor` FROM `uc` WHERE `id` IN (73011, 73021) ORDER BY `id`"))
    End Sub

    <Fact>
    Public Sub ConverterEnderecoDeEntregaLevaALogradouroDoCodigoDeEntrega()
        ' codend_entrega holds the whole 15-digit code, which must match logra_rua.id_fatwin.
        Ambiente.Sql("INSERT INTO `unidb` (`unid_id`, `codend_entrega`, `num_entrega`, `compl_entrega`) VALUES (7401, '123456789012345', 55, 'FUNDOS')", amb.Integracao("fatwin"))
        ' Como Converter Logradouros grava a rua: id_fatwin é o código inteiro do FatWin.
        Ambiente.Sql("DELETE FROM `logra_rua` WHERE `id` = 74001;" &
                     "INSERT INTO `logra_rua` (`id`, `descricao`, `cep`, `descricao_bairro`, `descricao_distrito`, `descricao_municipio`, `descricao_uf`, `id_fatwin`) VALUES " &
                     "(74001, 'RUA DA ENTREGA', '88000-100', 'BAIRRO E', 'DISTRITO E', 'CIDADE E', 'SC', 123456789012345);" &
                     "INSERT INTO `uc` (`id`, `nome`, `grupo`, `unid_id_fatwin`, `endereco_entrega`) VALUES (74011, 'JOAO DA ENTREGA', 'B', '7401', 'RUA ANTIGA')", amb.Esquema)
        Dim tela = Clicar("Button18")
        Assert.Equal({"Concluído!"}, tela.Mensagens)
        ' Street id 74001 and its street, district, town, state and CEP come from logra_rua. The
        ' number 55 and FUNDOS come from the fatwin row.
        Assert.Equal("74001|RUA DA ENTREGA|BAIRRO E|DISTRITO E|CIDADE E|SC|88000-100|55|FUNDOS",
                     Valor("SELECT `id_endereco_entrega`, `endereco_entrega`, `bairro_entrega`, `distrito_entrega`, `cidade_entrega`, `uf_entrega`, `cep_entrega`, `numero_entrega`, `complemento_entrega` FROM `uc` WHERE `id` = 74011"))
    End Sub

    <Fact>
    Public Sub XmlAppLeituraLevaOPercentualDaMediaConfigurado()
        ' The configured 30 is what every percentual_media element must carry, followed by a
        ' percent sign.
        Ambiente.Sql("INSERT INTO `config` (`nomepar`, `valorpar`) VALUES ('PERCENTUALMEDIA', '30')", amb.Integracao("fatwin"))
        Ambiente.Sql("INSERT INTO `medidor` (`id`, `numero`) VALUES (75001, 'M-75001')", amb.Integracao("medicao"))
        Ambiente.Sql("DELETE FROM `uc` WHERE `id` = 75011;" &
                     "INSERT INTO `uc` (`id`, `nome`, `grupo`, `situacao`, `id_medidor`, `rota`, `sequencia`, `zlc`) VALUES (75011, 'LEITURA DE TESTE', 'B', 'L', 75001, 40, 1, '00101000123')", amb.Esquema)
        ' A tela lembra a pasta no registro e a põe no diálogo, onde o usuário a escolhe.
        Microsoft.Win32.Registry.SetValue("HKEY_CURRENT_USER\Software\WELDAVIK", "CaminhoCsvQualidade", pasta)
        ' EscolhendoAPasta answers the folder dialog with the test folder, so the file is written
        ' there.
        Dim tela = Clicar("btn_xml_app_leitura", tela:=EscolhendoAPasta())
        Assert.Equal({"Gerado arquivo TESTE_LEITURA_10_2020.XML com sucesso em " & vbCrLf & pasta}, tela.Mensagens)
        ' Reads the file as plain text and keeps only the percentual_media lines. NotEmpty stops
        ' All from passing on an empty set.
        Dim xml = File.ReadAllLines(Path.Combine(pasta, "TESTE_LEITURA_10_2020.XML")).Where(Function(l) l.Contains("<percentual_media>"))
        Assert.NotEmpty(xml)
        ' Each line must be exactly three tabs followed by the element, so the indentation is
        ' checked too.
        Assert.All(xml, Sub(l) Assert.Equal(vbTab & vbTab & vbTab & "<percentual_media>30%</percentual_media>", l))
    End Sub

    <Fact>
    Public Sub XmlAppLeituraComEComercialNoNomeEscreveXmlQueSeLe()
        Ambiente.Sql("INSERT INTO `medidor` (`id`, `numero`) VALUES (75002, 'M-75002')", amb.Integracao("medicao"))
        Ambiente.Sql("INSERT INTO `config` (`nomepar`, `valorpar`) VALUES ('PERCENTUALMEDIA', '30')", amb.Integracao("fatwin"))
        Ambiente.Sql("DELETE FROM `uc` WHERE `id` = 75012;" &
                     "INSERT INTO `uc` (`id`, `nome`, `endereco`, `grupo`, `situacao`, `id_medidor`, `rota`, `sequencia`, `zlc`) VALUES (75012, 'SILVA & FILHOS', 'RUA DO COMERCIO', 'B', 'L', 75002, 40, 2, '00101000124')", amb.Esquema)
        Microsoft.Win32.Registry.SetValue("HKEY_CURRENT_USER\Software\WELDAVIK", "CaminhoCsvQualidade", pasta)
        Dim tela = Clicar("btn_xml_app_leitura", tela:=EscolhendoAPasta())
        Assert.Equal({"Gerado arquivo TESTE_LEITURA_10_2020.XML com sucesso em " & vbCrLf & pasta}, tela.Mensagens)
        ' XDocument.Load throws on XML that is not well formed, so loading at all shows the
        ' ampersand was escaped. The parsed value must give back the original name.
        Dim xml = System.Xml.Linq.XDocument.Load(Path.Combine(pasta, "TESTE_LEITURA_10_2020.XML"))
        Assert.Contains("SILVA & FILHOS", xml.Descendants("nome").Select(Function(n) n.Value))
        ' In the raw text the ampersand must appear as &amp;, on a line indented by two tabs.
        Assert.Contains(vbTab & vbTab & "<nome>SILVA &amp; FILHOS</nome>", File.ReadAllLines(Path.Combine(pasta, "TESTE_LEITURA_10_2020.XML")))
    End Sub

    <Fact>
    Public Sub XmlAppLeituraCanceladoNaEscolhaDaPastaNaoGravaNada()
        Ambiente.Sql("INSERT INTO `medidor` (`id`, `numero`) VALUES (75003, 'M-75003')", amb.Integracao("medicao"))
        Ambiente.Sql("DELETE FROM `uc` WHERE `id` = 75013;" &
                     "INSERT INTO `uc` (`id`, `nome`, `grupo`, `situacao`, `id_medidor`, `rota`, `sequencia`, `zlc`) VALUES (75013, 'LEITURA CANCELADA', 'B', 'L', 75003, 40, 3, '00101000125')", amb.Esquema)
        ' A tela lembra a pasta no registro e a põe no diálogo, que a Tela cancela.
        Microsoft.Win32.Registry.SetValue("HKEY_CURRENT_USER\Software\WELDAVIK", "CaminhoCsvQualidade", pasta)
        Dim tela = Clicar("btn_xml_app_leitura")
        ' Cancelling must show no message and leave no file in the folder.
        Assert.Empty(tela.Mensagens)
        Assert.Empty(Directory.GetFiles(pasta))
    End Sub

    '// Digita o texto no campo e sai dele, como o usuário
    Private Shared Sub Digitar(frm As Form, campo As String, texto As String)
        Dim c As Control = Tela.Campo(frm, campo)
        c.Text = texto
        ' OnLostFocus is protected, so it is invoked by reflection to raise LostFocus after the
        ' text is set, as leaving the box would.
        GetType(Control).GetMethod("OnLostFocus", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub ConsumidorDeParaPassaAsLinhasDoFatwinParaOConsumidorQueFica()
        Dim fatwin = amb.Integracao("fatwin")
        ' 9911 and 9912 are duplicates linked to fatwin codes 7011 and 7012. 9911 is the consumer
        ' that leaves.
        amb.Valor("DELETE FROM `consumidor` WHERE `id` IN (9911, 9912);" &
                  "INSERT INTO `consumidor` (`id`, `nome`, `consreg_fatwin`) VALUES (9911, 'PEDRO DUPLICADO', 7011), (9912, 'PEDRO DUPLICADO', 7012)")
        ' One consum row per code, and one nf invoice for 7011, the consumer that leaves.
        Ambiente.Sql("INSERT INTO `consum` (`consreg`, `nome`) VALUES (7011, 'PEDRO DUPLICADO'), (7012, 'PEDRO DUPLICADO');" &
                     "INSERT INTO `nf` (`cons_id`, `unid_id`, `numnf`, `mesano`) VALUES (7011, 5911, 1911, '01/2024')", fatwin)
        Dim tela As New Tela
        Dim tabelas As String() = Nothing
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          Dim frm = Tela.Mostrar(New frmConsumidorDePara)
                          ' Typing each consumer id and leaving the box fills the form.
                          ' dgvFatWinDe then lists, for each fatwin table, how many rows belong to
                          ' the source consumer.
                          Digitar(frm, "txtConsumidorDe", "9911")
                          Digitar(frm, "txtConsumidorPara", "9912")
                          ' Reads each grid row as tabela|qtde before the transfer runs.
                          tabelas = CType(Tela.Campo(frm, "dgvFatWinDe"), DataGridView).Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("tabela").Value & "|" & r.Cells("qtde").Value)).ToArray()
                          Tela.Clicar(frm, "btnConsumidorDePara")
                      End Sub)
        Assert.Equal({"Transferido com sucesso."}, tela.Mensagens)
        ' The source consumer has one invoice and one consum row, with nf listed first.
        Assert.Equal({"nf|1", "consum|1"}, tabelas)
        ' As linhas passam ao consumidor que fica; o que sai é apagado.
        Assert.Equal("7012|7012", Ambiente.Sql("SELECT CONCAT_WS('|', (SELECT `cons_id` FROM `nf`), (SELECT GROUP_CONCAT(`consreg`) FROM `consum`))", fatwin))
        ' Of the two ids, only the consumer that stays remains.
        Assert.Equal("9912", amb.Valor("SELECT GROUP_CONCAT(`id`) FROM `consumidor` WHERE `id` IN (9911, 9912)"))
    End Sub

    <Fact>
    Public Sub ConsumidorDeParaSemCodigoDoFatwinNaoMexeNoFatwin()
        Dim fatwin = amb.Integracao("fatwin")
        ' 9913 has no fatwin code (NULL) and is the consumer that leaves.
        amb.Valor("DELETE FROM `consumidor` WHERE `id` IN (9913, 9914);" &
                  "INSERT INTO `consumidor` (`id`, `nome`, `consreg_fatwin`) VALUES (9913, 'ANA DUPLICADA', NULL), (9914, 'ANA DUPLICADA', 7014)")
        ' Uma fatura de outra unidade, sem consumidor.
        Ambiente.Sql("INSERT INTO `nf` (`cons_id`, `unid_id`, `numnf`, `mesano`) VALUES (0, 5913, 1913, '01/2024')", fatwin)
        Dim tela As New Tela
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          Dim frm = Tela.Mostrar(New frmConsumidorDePara)
                          Digitar(frm, "txtConsumidorDe", "9913")
                          Digitar(frm, "txtConsumidorPara", "9914")
                          Tela.Clicar(frm, "btnConsumidorDePara")
                      End Sub)
        Assert.Equal({"Transferido com sucesso."}, tela.Mensagens)
        ' The unrelated invoice with cons_id 0 must still have cons_id 0 afterwards.
        Assert.Equal("0", Ambiente.Sql("SELECT `cons_id` FROM `nf` WHERE `numnf` = 1913", fatwin))
        ' Consumer 9913 is still deleted, even though fatwin was not touched.
        Assert.Equal("9914", amb.Valor("SELECT GROUP_CONCAT(`id`) FROM `consumidor` WHERE `id` IN (9913, 9914)"))
    End Sub

    <Fact>
    Public Sub MedidoresVsUcGravaOMedidorDeCadaUnidadeDoBancoDeMedicao()
        ' medicao_pritavex, o banco que a rotina lê pelo nome, mostra os medidores do banco medicao entregue. A
        ' segunda unidade não tem data de ligação.
        Ambiente.Sql("DELETE FROM `medicao`.`medidor` WHERE `id` IN (9962, 9972);" &
                     "INSERT INTO `medicao`.`medidor` (`id`, `numero`, `data_instalacao`, `descricao_fabricante`, `tipo_medicao`, `situacao`) VALUES (9962, 'MED-T', '2018-05-01', 'FABRICANTE T', 'E', 'I'), (9972, 'MED-S', '2018-05-01', NULL, NULL, 'I')")
        ' Empties uc on the schema that amb.Valor uses, so the routine only sees these two units.
        amb.Valor("DELETE FROM `uc`; INSERT INTO `uc` (`id`, `zlc`, `nome`, `data_ligacao`, `situacao`, `id_medidor`, `tipo_fase`) VALUES " &
                  "(9961, '00107000961', 'UNIDADE MEDIDA T', '2018-05-10', 'L', 9962, 'T'), (9971, '00107000971', 'UNIDADE SEM LIGACAO', NULL, 'L', 9972, NULL)")
        Dim tela As New Tela
        Try
            tela.Executar(Sub()
                              amb.UsarEmpresa()
                              Dim frm = Tela.Mostrar(New frmTestes)
                              ' This button is not forced on, so it must already be enabled on the
                              ' form.
                              Tela.Clicar(frm, "btnMedidoresUnidadesConsumidoras")
                          End Sub)
        Finally
            ' The meters added to the shared medicao schema are removed even if the click fails.
            Ambiente.Sql("DELETE FROM `medicao`.`medidor` WHERE `id` IN (9962, 9972)")
        End Try
        Assert.Equal({"OK"}, tela.Mensagens)
        Assert.Equal("9961|Trifásico|Ligado|9962|MED-T|2018-05-01|FABRICANTE T|Eletrônica|Imobilizado",
                     amb.Valor("SELECT CONCAT_WS('|', `u_id`, `u_tipo_fase`, `u_situacao`, `m_id`, `m_numero`, `m_data_instalacao`, `m_descricao_fabricante`, `m_tipo_medicao`, `m_situacao`) FROM `medidor_marcos` WHERE `u_id` = 9961"))
        ' Sem data de ligação, a data de instalação do medidor fica.
        Assert.Equal("9972|2018-05-01", amb.Valor("SELECT CONCAT_WS('|', `u_data_ligacao`, `m_id`, `m_data_instalacao`) FROM `medidor_marcos` WHERE `u_id` = 9971"))
    End Sub

    '// Imprime a fatura 20 de 06/2012 (Button2, a segunda via do grupo B) e devolve a linha do relatório mostrado
    Private Function FaturaGrupoB() As DataRow
        Dim tela As New Tela
        Dim linhas As DataRow() = Nothing
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          Dim frm = Tela.Mostrar(New frmTestes)
                          ' Button2 is enabled first so that its click reaches the handler.
                          CType(Tela.Campo(frm, "Button2"), Button).Enabled = True
                          Tela.Clicar(frm, "Button2")
                          ' Exactly one visible report window must exist. Its first table's rows
                          ' are read inside Executar.
                          linhas = Application.OpenForms.OfType(Of Apoio.UI.frmRelatorio)().Where(Function(f) f.Visible).Single().cryRpt.Data.Tables(0).Rows.Cast(Of DataRow).ToArray()
                      End Sub)
        Assert.Empty(tela.Mensagens)
        ' The report must hold exactly one row, the invoice.
        Return linhas.Single()
    End Function

    <Fact>
    Public Sub FaturaGrupoBReimpressaTiraAMediaEOMaiorConsumoDosMesesAnteriores()
        ' A fatura de 06/2012 com só dois meses antes dela e um depois, já faturado.
        amb.Valor("DELETE FROM `nf` WHERE `id_uc` = 7601 OR `numero_nf` = 20; DELETE FROM `nf_itens` WHERE `id_nf` BETWEEN 7601 AND 7604;" &
                  "INSERT INTO `nf` (`id`, `numero_nf`, `ano_mes`, `id_uc`, `nome`, `data_leitura_anterior`, `data_leitura_atual`, `data_vencimento`, `valor_total`) VALUES " &
                  "(7601, 20, 201206, 7601, 'CLIENTE DA FATURA', '2012-05-10', '2012-06-09', '2012-06-25', 150), (7602, 18, 201204, 7601, 'CLIENTE DA FATURA', '2012-03-10', '2012-04-09', '2012-04-25', 150), " &
                  "(7603, 19, 201205, 7601, 'CLIENTE DA FATURA', '2012-04-09', '2012-05-10', '2012-05-25', 120), (7604, 21, 201207, 7601, 'CLIENTE DA FATURA', '2012-06-09', '2012-07-10', '2012-07-25', 450);" &
                  "INSERT INTO `nf_itens` (`id_nf`, `consumo_faturado_qtdade`, `consumo_faturado_valor`) VALUES (7601, 300, 150), (7602, 300, 150), (7603, 240, 120), (7604, 900, 450)")
        ' Worked example: before 201206 come 201204 with 300 and 201205 with 240, while 201207
        ' with 900 comes after. The mean (300 + 240) / 2 = 270 and the largest value 300 show that
        ' the later month was left out.
        Dim linha = FaturaGrupoB()
        Assert.Equal({"CLIENTE DA FATURA", "270", "300"}, {Convert.ToString(linha("nome")), Convert.ToString(linha("media_consumo_3_meses")), Convert.ToString(linha("maior_consumo"))})
    End Sub

    <Fact>
    Public Sub FaturaGrupoBComLeiturasNoMesmoDiaSaiSemMediasDiarias()
        amb.Valor("DELETE FROM `nf` WHERE `id_uc` = 7611 OR `numero_nf` = 20; DELETE FROM `nf_itens` WHERE `id_nf` = 7611;" &
                  "INSERT INTO `nf` (`id`, `numero_nf`, `ano_mes`, `id_uc`, `nome`, `data_leitura_anterior`, `data_leitura_atual`, `data_vencimento`, `valor_total`) VALUES " &
                  "(7611, 20, 201206, 7611, 'CLIENTE DO MESMO DIA', '2012-06-09', '2012-06-09', '2012-06-25', 150);" &
                  "INSERT INTO `nf_itens` (`id_nf`, `consumo_faturado_qtdade`, `consumo_faturado_valor`) VALUES (7611, 300, 150)")
        ' Both reading dates are 2012-06-09, so dias_consumo is 0, and the daily average and the
        ' daily value must come out empty.
        Dim linha = FaturaGrupoB()
        Assert.Equal({"CLIENTE DO MESMO DIA", "0", "", ""}, {Convert.ToString(linha("nome")), Convert.ToString(linha("dias_consumo")), Convert.ToString(linha("media_consumo_diario")), Convert.ToString(linha("valor_diario"))})
    End Sub

    <Fact>
    Public Sub PlanilhaDeUnidadesCanceladaNaoAbreNada()
        ' A Tela cancela o diálogo de abrir arquivo.
        Dim tela = Clicar("Button22")
        ' Cancelling the open-file dialog must end with no message.
        Assert.Empty(tela.Mensagens)
    End Sub

    <Fact>
    Public Sub ImportarMedidoresParaNaUltimaLinhaSemFim()
        ' A planilha com o cabeçalho e um medidor, sem a linha "FIM".
        Dim arquivo = Path.Combine(pasta, "medidores.xlsx")
        Dim xls As New GemBox.Spreadsheet.ExcelFile
        Dim ws = xls.Worksheets.Add("Medidores")
        ws.Cells(0, 0).Value = "ID"
        ws.Cells(0, 2).Value = "NUMERO"
        ws.Cells(1, 0).Value = "1"
        ws.Cells(1, 2).Value = "IMP-7701"
        ws.Cells(1, 30).Value = "I"
        xls.SaveXlsx(arquivo)
        Dim tela As New Tela
        ' The open-file dialog is answered with the new workbook's path.
        tela.AoAbrir("", Sub(f) Tela.Escolher(f, arquivo))
        Clicar("Button23", Nothing, tela)
        ' One row imported and none skipped: reading stops after the last filled row even without
        ' a FIM line.
        Assert.Equal({"Concluído!" & vbCrLf & vbCrLf & "Importados: 1" & vbCrLf & "Ignorados: 0"}, tela.Mensagens)
        ' modelo Importado marks the meters the import created, in the schema amb.Banco("medicao")
        ' names.
        Assert.Equal("IMP-7701|I", Valor("SELECT CONCAT_WS('|', `numero`, `situacao`) FROM `medidor` WHERE `modelo` = 'Importado'", amb.Banco("medicao")))
    End Sub

    <Fact>
    Public Sub ImpUcNaoLevaOBancoDaLinhaAnteriorDoFatwin()
        ' Duas linhas da unidade 7501 no FatWin entregue (o banco que a rotina lê pelo nome): a segunda com um banco sem cadastro.
        Ambiente.Sql("DELETE FROM `unidb` WHERE `unid_id` = 7501; DELETE FROM `unidade_consumidora` WHERE `unid_id` = 7501;" &
                     "INSERT INTO `unidb` (`unid_id`, `nome`, `zona`, `livro`, `conta`, `rota`, `banco`, `agenc`, `cc`, `clas`, `ta`) VALUES " &
                     "(7501, 'UNIDADE DO BANCO', '001', '07', '501', '01070001', '1', '0001', '123', '9000', 'B1B'), (7501, 'UNIDADE DO BANCO', '001', '07', '501', '01070001', '999', '', '', '9000', 'B1B');" &
                     "INSERT INTO `unidade_consumidora` (`unid_id`, `zona`, `livro`, `conta`, `grupo`) VALUES (7501, '001', '07', '501', 'B')", "fatwin")
        ' Bank 75 maps fatwin bank 1, so the first line's bank is found. Bank 999 has no mapping.
        amb.Valor("DELETE FROM `uc` WHERE `unid_id_fatwin` = '7501'; DELETE FROM `banco` WHERE `id` = 75; INSERT INTO `banco` (`id`, `id_fatwin`, `descricao`) VALUES (75, 1, 'BANCO DO TESTE')")
        Dim tela As Tela
        Try
            ' The unit code 7501 is typed into txtCodigoUC before the click.
            tela = Clicar("Button11", Sub(frm) CType(Tela.Campo(frm, "txtCodigoUC"), TextBox).Text = "7501")
        Finally
            ' The rows went into the schema named literally fatwin, so they are removed from there
            ' even when the click fails.
            Ambiente.Sql("DELETE FROM `unidb` WHERE `unid_id` = 7501; DELETE FROM `unidade_consumidora` WHERE `unid_id` = 7501", "fatwin")
        End Try
        Assert.Equal({"Fim!"}, tela.Mensagens)
        ' Two uc rows: the first has bank 75 and its description, the second has 0 and an empty
        ' description, so the second line did not inherit the first line's bank.
        Assert.Equal("75|BANCO DO TESTE" & vbLf & "0|", amb.Valor("SELECT CONCAT_WS('|', `id_banco`, `descricao_banco`) FROM `uc` WHERE `unid_id_fatwin` = '7501' ORDER BY `id`"))
    End Sub

End Class
