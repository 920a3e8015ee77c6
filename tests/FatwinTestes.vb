Imports Modulos

''' <summary>
''' O que se lança no FatWin (e nas tabelas da empresa) fora do parcelamento: convênios, taxas, diversos e devoluções
''' da unidade (frmConveniosTaxasDiversos, aberto como o item 30.12.02 do atendimento comercial o abre) com a
''' autorização de débito; o registro do corte pelo reaviso (frmRegistraCorte, do menu Suspende Fornecimento) e a
''' consulta dos cortes; o ressarcimento por atraso no atendimento (frmCalculoRessarcimentoAtendimento, do menu
''' Cálculo); e a requisição de material da OS (frmRequisicaoMaterial, aberta da lista de OS), impressa e enviada por
''' e-mail em PDF (frmEnvioEmail, a um servidor SMTP do próprio teste). A unidade 61302 (ZLC
''' 00102000034, unid_id 5130 no FatWin) é da consumidora 61301 (consreg 7130); cada teste tem um banco FatWin vazio.
''' </summary>
<Collection("MelreLia")>
Public Class FatwinTestes
    Implements IDisposable

    ''' <summary>
    ''' Environment shared by the tests of the xUnit collection. Its Esquema is the company schema
    ''' that Valor reads by default, and UsarEmpresa points the forms at that schema before each
    ''' form is built.
    ''' </summary>
    Private ReadOnly amb As Ambiente
    ''' <summary>
    ''' Name of the FatWin database from amb.Integracao. Every Ambiente.Sql and Valor call that
    ''' seeds or reads FatWin tables passes it, while calls without it go to the company schema.
    ''' </summary>
    Private ReadOnly fatwin As String
    ''' <summary>
    ''' Protocols the tests use, pasted as-is into an IN (...) list in the constructor. Their
    ''' atendimento_comercial rows are cleared before each test, so a new test protocol should be
    ''' added here to get the same cleanup.
    ''' </summary>
    Private Const Protocolos As String = "2024613001, 2024613002, 2024613003, 2024613004"
    ''' <summary>
    ''' Codes the tests pick in the combos, pasted into an IN (...) list. The constructor deletes
    ''' and re-creates the codigo rows before each test, so values a test changes never carry over.
    ''' </summary>
    Private Const Codigos As String = "9030006131, 9040006131, 9080006131, 9070006131, 9070000041"

    ''' <summary>
    ''' xUnit builds a new instance for each test, so this seeding runs before every test. FatWin
    ''' gets unit 5130 and two codes. The company schema is cleaned first and then refilled,
    ''' because, unlike FatWin, it keeps rows between tests.
    ''' </summary>
    Public Sub New(amb As Ambiente)
        Me.amb = amb
        ' The class summary says each test starts with an empty FatWin database. That is why the
        ' FatWin inserts below have no DELETE in front of them, unlike the company-schema block.
        fatwin = amb.Integracao("fatwin")
        ' FatWin codes for the first tests. The value of 9030006131 is 0, so the convênio value
        ' must be typed by the user. Taxa 9040006131 has 25.5, which the form takes over with its
        ' value box disabled; the asserts read it back as 25,50 and 25.5000.
        Ambiente.Sql("INSERT INTO `unidade_consumidora` (`unid_id`, `cons_id`, `grupo`, `zona`, `livro`, `conta`) VALUES (5130, 7130, 'B', '001', '02', '000034');" &
                     "INSERT INTO `codigos` (`num`, `descri`, `valor`) VALUES ('9030006131', 'DEBITO EM CONTA AGUA', 0), ('9040006131', 'TAXA DE RELIGACAO', 25.5)", fatwin)
        ' Unit 61302 carries unid_id_fatwin 5130 and so counts as exported. Unit 61303 has NULL
        ' there, which the not-exported case relies on. Deleting bd.utilizar.fatwin makes FatWin
        ' mode off by default; each test that wants it inserts the flag itself.
        Ambiente.Sql("DELETE FROM `consumidor` WHERE `id` = 61301; DELETE FROM `uc` WHERE `id` IN (61302, 61303);" &
                     "INSERT INTO `consumidor` (`id`, `nome`, `cpf_cnpj`, `consreg_fatwin`) VALUES (61301, 'LUIZA CONVENIADA', '12345678909', 7130);" &
                     "INSERT INTO `uc` (`id`, `id_consumidor`, `nome`, `cpf_cnpj`, `endereco`, `numero`, `bairro`, `cidade`, `uf`, `zlc`, `grupo`, `situacao`, `tipo_fase`, `unid_id_fatwin`) VALUES " &
                     "(61302, 61301, 'LUIZA CONVENIADA', '12345678909', 'RUA DO CONVENIO', '13', 'CENTRO', 'CIDADE DOS TESTES', 'SP', '00102000034', 'B', 'L', 'M', 5130)," &
                     "(61303, 61301, 'LUIZA NOVA', '12345678909', 'RUA NOVA', '14', 'CENTRO', 'CIDADE DOS TESTES', 'SP', '00102000035', 'B', 'L', 'M', NULL);" &
                     "DELETE FROM `codigo` WHERE `id` IN (" & Codigos & ");" &
                     "INSERT INTO `codigo` (`id`, `descricao`, `valor`, `alterar_valor`, `ativo`, `fase`) VALUES " &
                     "(9030006131, 'DEBITO EM CONTA AGUA', 0, 1, 1, NULL), (9080006131, 'SERVICO DIVERSO T', 0, 1, 1, NULL), (9070006131, 'DEVOLUCAO T', 0, 1, 1, NULL)," &
                     "(9070000041, 'RESSARCIMENTO POR ATRASO', 0, 1, 1, NULL);" &
                     "DELETE FROM `convenios_taxas_diversos` WHERE `id_uc` IN (61302, 61303);" &
                     "DELETE FROM `configuracoes` WHERE `nome` = 'bd.utilizar.fatwin';" &
                     "DELETE FROM `atendimento_comercial` WHERE `protocolo` IN (" & Protocolos & ")", amb.Esquema)
    End Sub

    ''' <summary>
    ''' Removes the FatWin flag a test may have inserted. Together with the delete in the
    ''' constructor, this keeps tests that never set the flag running in company-only mode whatever
    ''' order xUnit picks.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Ambiente.Sql("DELETE FROM `configuracoes` WHERE `nome` = 'bd.utilizar.fatwin'", amb.Esquema)
    End Sub

    ''' <summary>
    ''' Runs a query and returns its text with tab separators turned into "|". A row of id, code and
    ''' situation therefore reads "1|9030006131|Novo". Several rows come back separated by line
    ''' feeds, as the multi-row asserts show. When no database is passed, the query goes to the
    ''' company schema.
    ''' </summary>
    Private Function Valor(sql As String, Optional banco As String = Nothing) As String
        Return Ambiente.Sql(sql, If(banco, amb.Esquema)).Replace(ControlChars.Tab, "|")
    End Function

    '// Escolhe no combo o item que começa pelo código
    Private Shared Sub Escolher(frm As Form, combo As String, codigo As String)
        ' The control is found by its designer name, so renaming a control on the form breaks
        ' these tests at run time, not at compile time.
        Dim cmb As ComboBox = Tela.Campo(frm, combo)
        ' Appending " - " stops FindString, which matches the start of an item, from picking an
        ' item whose code merely begins with the same digits. When nothing matches, FindString
        ' gives -1, which clears the selection, and the assert below then fails.
        cmb.SelectedIndex = cmb.FindString(codigo & " - ")
        Assert.NotEqual(-1, cmb.SelectedIndex)
    End Sub

    '// Seleciona a única linha da lista, como o clique do usuário
    Private Shared Sub SelecionarUnica(frm As Form, lista As String)
        ' Asserting one item first makes a test fail loudly if a save added an extra row or none
        ' at all, instead of quietly acting on the wrong row.
        Dim lv As ListView = Tela.Campo(frm, lista)
        Assert.Equal(1, lv.Items.Count)
        ' Setting Selected raises the ListView selection events, the same way a user's click does.
        ' The form's edit and delete buttons then act on this row.
        lv.Items(0).Selected = True
    End Sub

    '// Clica em Imprimir e devolve o pedido de débito que se abriu (não modal), fechando-o
    Private Shared Function ImprimirAutorizacao(frm As Form) As CrystalDecisions.CrystalReports.Engine.ReportDocument
        ' The report window opens non-modal, so the click returns at once while the window stays
        ' open.
        Tela.Clicar(frm, "btImprimir")
        ' Single throws when no visible report window exists or when more than one does. This is
        ' why each window is closed before this helper returns: otherwise the second print in a
        ' test would find two windows.
        Dim rel = Application.OpenForms.OfType(Of Apoio.UI.frmRelatorio)().Single(Function(f) f.Visible)
        rel.Close()
        ' The report document is read after Close. Only its data is used afterwards: the row
        ' values and the header title.
        Return rel.cryRpt
    End Function

    Private Shared Function Linha(rpt As CrystalDecisions.CrystalReports.Engine.ReportDocument, ParamArray campos() As String) As String
        ' The report data must hold exactly one row, or Single throws. Convert.ToString formats
        ' with the current culture, so the decimal 35.9 comes out as "35,9" in the expected
        ' strings, not as the FatWin text "35.9000".
        Dim r = rpt.Data.Tables(0).Rows.Cast(Of DataRow).Single()
        Return String.Join("|", campos.Select(Function(c) Convert.ToString(r(c))))
    End Function

    Private Shared Function Titulo(rpt As CrystalDecisions.CrystalReports.Engine.ReportDocument) As String
        ' The title sits in the first row of the header subreport "cab_retrato.rpt". It is the
        ' only thing that tells the authorization printout apart from the cancellation printout.
        Return Convert.ToString(rpt.Subreports("cab_retrato.rpt").Data.Tables(0).Rows(0)("titulo"))
    End Function

    <Fact>
    Public Sub ConveniosNoFatwinLancaOConvenioEATaxaImprimeEAoRemoverPedeOCancelamento()
        ' Turns FatWin mode on for this test only. Dispose deletes the row again.
        amb.Valor("INSERT INTO `configuracoes` (`nome`, `valor`) VALUES ('bd.utilizar.fatwin', 'S')")
        Dim tela As New Tela
        ' The handler runs while the form is up, but the asserts run after Executar returns. So
        ' everything read from controls is copied into these outer variables.
        Dim titulos As New List(Of String), linhas As New List(Of String)
        ' The flag starts as True, so Assert.False below proves that the tax value box was
        ' actually read and found disabled.
        Dim lista As String = "", taxa As String = "", valorTaxaLivre As Boolean = True
        ' The handler is keyed by form name. It drives the form that Executar shows below with
        ' Tela.Mostrar(frm, True), and it ends with btFechar so that the show call returns.
        tela.AoAbrir("frmConveniosTaxasDiversos", Sub(f)
                                                      Escolher(f, "cmbConvenios", "9030006131")
                                                      ' Sem valor no FatWin, o valor é do usuário; zero não se aceita.
                                                      Tela.Clicar(f, "btSalvarConvenio")
                                                      ' The value is typed with a comma decimal. FatWin
                                                      ' keeps it as 35.9000, and the report prints it as
                                                      ' 35,9.
                                                      Tela.Campo(f, "txtValorConvenio").Text = "35,90"
                                                      Tela.Campo(f, "txtReferenciaConvenio").Text = "CONTA DE AGUA"
                                                      Tela.Clicar(f, "btSalvarConvenio")
                                                      SelecionarUnica(f, "lvConvenios")
                                                      ' The first printout comes from the new convênio.
                                                      ' Its row reads situacao "Novo" under the
                                                      ' authorization title.
                                                      Dim rpt = ImprimirAutorizacao(f)
                                                      titulos.Add(Titulo(rpt))
                                                      linhas.Add(Linha(rpt, "zlc", "nome", "codigo", "descricao", "valor", "referencia", "situacao"))
                                                      ' Excluir does not drop the row. The list still
                                                      ' holds one row, now tagged "(Removido)" and painted
                                                      ' OrangeRed. The FatWin row switches to sit
                                                      ' "Removido" with today as dt_removido.
                                                      Tela.Clicar(f, "btExcluirConvenio")
                                                      SelecionarUnica(f, "lvConvenios")
                                                      Dim item = CType(Tela.Campo(f, "lvConvenios"), ListView).Items(0)
                                                      ' Captures the description cell and whether the row
                                                      ' has the OrangeRed back color. The assert then
                                                      ' expects "DEBITO EM CONTA AGUA (Removido)|True".
                                                      lista = item.SubItems(2).Text & "|" & (item.BackColor = Drawing.Color.OrangeRed).ToString
                                                      ' Printing the removed convênio produces the
                                                      ' cancellation request. The same helper works
                                                      ' because the previous report window was closed.
                                                      rpt = ImprimirAutorizacao(f)
                                                      titulos.Add(Titulo(rpt))
                                                      linhas.Add(Linha(rpt, "descricao", "situacao"))
                                                      ' A taxa tem valor no FatWin, que o usuário não muda.
                                                      CType(Tela.Campo(f, "tabPrincipal"), TabControl).SelectedIndex = 1
                                                      Escolher(f, "cmbTaxas", "9040006131")
                                                      valorTaxaLivre = CType(Tela.Campo(f, "txtValorTaxa"), TextBox).Enabled
                                                      ' No value is typed before saving. The list and the
                                                      ' FatWin taxas row still get 25,50 / 25.5000, taken
                                                      ' from the code.
                                                      Tela.Clicar(f, "btSalvarTaxa")
                                                      Dim taxas As ListView = Tela.Campo(f, "lvTaxas")
                                                      ' Code, description and value of each listed tax,
                                                      ' joined with "|". The assert expects exactly one
                                                      ' entry.
                                                      taxa = String.Join("|", taxas.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text & " " & i.SubItems(2).Text & " " & i.SubItems(3).Text))
                                                      ' Closing the form ends the modal show started in
                                                      ' Executar, so the test moves on to its asserts.
                                                      Tela.Clicar(f, "btFechar")
                                                  End Sub)
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          ' Como o item 30.12.02 do menu de serviços do atendimento comercial.
                          Dim frm = New frmConveniosTaxasDiversos("2024613001", "30.12.02", "61301", "61302")
                          ' Sets the caption that the service item gives the window when the
                          ' atendimento comercial opens it.
                          frm.Text = "30.12.02 Solicitação de Serviços: CONVÊNIOS"
                          Tela.Mostrar(frm, True)
                      End Sub)
        Assert.Equal({"O valor do convênio não pode ser igual a zero!"}, tela.Mensagens)
        ' dt_ini is expected to be the first day of the current month. Whatever today's day is,
        ' the convênio starts at day 1.
        Dim inicio = New Date(Date.Today.Year, Date.Today.Month, 1)
        ' zona, livro and conta come from the FatWin unit. cons_id 7130 is
        ' consumidor.consreg_fatwin, and unid_id 5130 is uc.unid_id_fatwin. dt_fim is a fixed
        ' far-off date, and both dt_cadastro and dt_removido are today.
        Assert.Equal("001|02|000034|7130|5130|9030006131|35.9000|" & inicio.ToString("yyyy-MM-dd") & "|2050-12-31|CONTA DE AGUA|Removido|" & Date.Today.ToString("yyyy-MM-dd") & "|" & Date.Today.ToString("yyyy-MM-dd"),
                     Valor("SELECT `zona`, `livro`, `conta`, `cons_id`, `unid_id`, `convenio`, `valor`, `dt_ini`, `dt_fim`, `ref`, `sit`, `dt_cadastro`, `dt_removido` FROM `convenios`", fatwin))
        Assert.Equal({"PEDIDO DE AUTORIZAÇÃO DE DÉBITO", "PEDIDO DE CANCELAMENTO DE DÉBITO"}, titulos)
        ' The second printout lists only description and situation, now "Removido". The first also
        ' checks that the ZLC, the name and the value formatted for the culture reach the report.
        Assert.Equal({"00102000034|LUIZA CONVENIADA|9030006131|DEBITO EM CONTA AGUA|35,9|CONTA DE AGUA|Novo", "DEBITO EM CONTA AGUA|Removido"}, linhas)
        Assert.Equal("DEBITO EM CONTA AGUA (Removido)|True", lista)
        ' The value box was disabled once the taxa was chosen, because its value comes from
        ' FatWin.
        Assert.False(valorTaxaLivre)
        Assert.Equal("9040006131 TAXA DE RELIGACAO 25,50", taxa)
        ' The taxas row is written with the same unit keys as the convênio row, and it stays
        ' "Novo" because this tax was not removed.
        Assert.Equal("001|02|000034|7130|5130|9040006131|25.5000|Novo", Valor("SELECT `zona`, `livro`, `conta`, `cons_id`, `unid_id`, `codigo`, `valor`, `sit` FROM `taxas`", fatwin))
        ' With FatWin on, the company table convenios_taxas_diversos gets nothing for the unit.
        ' The FatWin convenios and taxas tables hold everything.
        Assert.Equal("0", Valor("SELECT COUNT(*) FROM `convenios_taxas_diversos` WHERE `id_uc` = 61302"))
        ' The protocol ends up with a single event tagged with the service item, even though the
        ' form saved, removed and printed several times.
        Assert.Equal("30.12.02 I", amb.Eventos("2024613001"))
    End Sub

    <Fact>
    Public Sub ExcluirTaxaNoFatwinRemoveATaxaENaoOConvenioDeMesmoId()
        ' FatWin mode is on, so both saves go to the FatWin convenios and taxas tables. Both
        ' tables start empty and so both new rows get id 1.
        amb.Valor("INSERT INTO `configuracoes` (`nome`, `valor`) VALUES ('bd.utilizar.fatwin', 'S')")
        Dim tela As New Tela
        Dim taxas As Integer = -1
        tela.AoAbrir("frmConveniosTaxasDiversos", Sub(f)
                                                      Escolher(f, "cmbConvenios", "9030006131")
                                                      Tela.Campo(f, "txtValorConvenio").Text = "35,90"
                                                      Tela.Clicar(f, "btSalvarConvenio")
                                                      CType(Tela.Campo(f, "tabPrincipal"), TabControl).SelectedIndex = 1
                                                      Escolher(f, "cmbTaxas", "9040006131")
                                                      Tela.Clicar(f, "btSalvarTaxa")
                                                      SelecionarUnica(f, "lvTaxas")
                                                      Tela.Clicar(f, "btExcluirTaxa")
                                                      ' The removed tax leaves the list entirely, unlike a
                                                      ' removed convênio, which stays listed in OrangeRed.
                                                      taxas = CType(Tela.Campo(f, "lvTaxas"), ListView).Items.Count
                                                      Tela.Clicar(f, "btFechar")
                                                  End Sub)
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          Tela.Mostrar(New frmConveniosTaxasDiversos("2024613004", "30.12.02", "61301", "61302"), True)
                      End Sub)
        ' Nonzero values and a code-priced tax, so no save here raises a warning.
        Assert.Empty(tela.Mensagens)
        Assert.Equal(0, taxas)
        ' A taxa e o convênio têm o mesmo id (1): só a taxa sai.
        Assert.Equal("1|9040006131|Removido|" & Date.Today.ToString("yyyy-MM-dd"), Valor("SELECT `id`, `codigo`, `sit`, `dt_removido` FROM `taxas`", fatwin))
        Assert.Equal("1|9030006131|Novo", Valor("SELECT `id`, `convenio`, `sit` FROM `convenios`", fatwin))
    End Sub

    <Fact>
    Public Sub ConveniosSemFatwinGravamNaEmpresaEUnidadeNaoExportadaNaoAbre()
        ' No flag is inserted, and the constructor deleted it, so this test runs in company-only
        ' mode. The saves go to convenios_taxas_diversos, not to FatWin.
        Dim tela As New Tela
        Dim listas As New List(Of String), totais As String = ""
        tela.AoAbrir("frmConveniosTaxasDiversos", Sub(f)
                                                      Escolher(f, "cmbConvenios", "9030006131")
                                                      Tela.Campo(f, "txtValorConvenio").Text = "10,00"
                                                      Tela.Clicar(f, "btSalvarConvenio")
                                                      ' Tab 2 holds the diversos. Their first save, with
                                                      ' no value typed, gives the zero-value message; the
                                                      ' second, after typing 7,50, succeeds.
                                                      CType(Tela.Campo(f, "tabPrincipal"), TabControl).SelectedIndex = 2
                                                      Escolher(f, "cmbDiversos", "9080006131")
                                                      Tela.Clicar(f, "btSalvarDiverso")
                                                      Tela.Campo(f, "txtValorDiverso").Text = "7,50"
                                                      Tela.Clicar(f, "btSalvarDiverso")
                                                      ' Tab 3 holds the devoluções. Saving with nothing
                                                      ' chosen in the combo gives the "Preencha o(s)
                                                      ' campo(s)" message instead of the zero-value one.
                                                      CType(Tela.Campo(f, "tabPrincipal"), TabControl).SelectedIndex = 3
                                                      ' Sem devolução escolhida, o campo é pedido.
                                                      Tela.Clicar(f, "btSalvarDevolucao")
                                                      Escolher(f, "cmbDevolucoes", "9070006131")
                                                      Tela.Campo(f, "txtValorDevolucao").Text = "3,00"
                                                      Tela.Clicar(f, "btSalvarDevolucao")
                                                      For Each nome In {"lvConvenios", "lvDiversos", "lvDevolucoes"}
                                                          ' Code and value columns of each list, one string
                                                          ' per list. Each list is expected to hold a single
                                                          ' item.
                                                          listas.Add(String.Join(",", CType(Tela.Campo(f, nome), ListView).Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text & " " & i.SubItems(3).Text)))
                                                      Next
                                                      ' The total boxes of the three tabs, joined with
                                                      ' "|". Each total equals its single item: 10,00,
                                                      ' 7,50 and 3,00.
                                                      totais = Tela.Texto(f, "txtValorTotalConvenios", "txtValorTotalDiverso", "txtValorTotalDevolucoes")
                                                      SelecionarUnica(f, "lvDevolucoes")
                                                      ' The devolução is deleted outright. Only the
                                                      ' convênio and diverso rows stay in the table.
                                                      Tela.Clicar(f, "btExcluirDevolucao")
                                                      Tela.Clicar(f, "btFechar")
                                                  End Sub)
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          Tela.Mostrar(New frmConveniosTaxasDiversos("2024613002", "30.12.02", "61301", "61302"), True)
                      End Sub)
        Assert.Equal(2, tela.Mensagens.Count)
        Assert.Equal("O valor do diverso não pode ser igual a zero!", tela.Mensagens(0))
        Assert.StartsWith("Preencha o(s) campo(s) a seguir:", tela.Mensagens(1))
        Assert.Equal({"9030006131 10,00", "9080006131 7,50", "9070006131 3,00"}, listas)
        Assert.Equal("10,00|7,50|3,00", totais)
        ' The convênio ends on the fixed far date. The diverso ends on the last day of the current
        ' month: the first of the month, one month added, one day taken away. In a 30-day month
        ' that gives the 30th. Both rows carry consumer 61301 from the constructor.
        Assert.Equal("9030006131|DEBITO EM CONTA AGUA|61301|10.0000|2050-12-31" & vbLf & "9080006131|SERVICO DIVERSO T|61301|7.5000|" & New Date(Date.Today.Year, Date.Today.Month, 1).AddMonths(1).AddDays(-1).ToString("yyyy-MM-dd"),
                     Valor("SELECT `id_codigo`, `descricao`, `id_consumidor`, `valor`, `data_termino` FROM `convenios_taxas_diversos` WHERE `id_uc` = 61302 ORDER BY `id_codigo`"))
        ' FatWin convenios stays empty, which proves the flag really switched the target.
        Assert.Equal("0", Valor("SELECT COUNT(*) FROM `convenios`", fatwin))

        ' A unidade que o FatWin ainda não tem: o aviso, e a tela se fecha já ao ser criada.
        Dim fechada As Boolean = False
        ' A second Tela, so that its messages are checked apart from those of the first form.
        Dim nova As New Tela
        nova.Executar(Sub()
                          amb.UsarEmpresa()
                          ' Unit 61303 has no unid_id_fatwin. The constructor itself shows the
                          ' warning and disposes the form, even with the FatWin flag off, so
                          ' IsDisposed is true before any show.
                          fechada = New frmConveniosTaxasDiversos("2024613003", "30.12.02", "61301", "61303").IsDisposed
                      End Sub)
        Assert.True(fechada)
        Assert.Equal({"A unidade consumidora selecionada ainda não foi exportada para o Fatwin!" & vbCrLf & vbCrLf & "Faça a exportação das ligações novas para o Fatwin e tente novamente."}, nova.Mensagens)
    End Sub

    '// Clica na célula da grade, como o usuário (o evento Click da grade)
    Private Shared Sub ClicarLinha(grade As DataGridView, linha As Integer)
        ' The first visible cell is used because a DataGridView refuses a hidden cell as
        ' CurrentCell.
        grade.CurrentCell = grade.Rows(linha).Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible)
        ' The form reacts to the grid's Click event, not to a change of selection. So the
        ' protected OnClick is invoked through reflection to raise it.
        grade.GetType().GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grade, {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub CorteRegistradoPeloReavisoVencidoSuspendeAUnidadeEApareceNaConsulta()
        ' One reminder already overdue (ten days ago) and one due tomorrow. The cut must be
        ' refused for the second and accepted for the first.
        Dim vencido = Date.Today.AddDays(-10), aVencer = Date.Today.AddDays(1)
        ' Reminders 901 and 902 have sit 'E' and show up in the grid. 903 has 'P' and stays out of
        ' the grid and untouched. FatWin unidb starts as 'L', which the cut changes to 'C'.
        Ambiente.Sql("INSERT INTO `concorte` (`regnum`, `cons_id`, `unid_id`, `zona`, `livro`, `conta`, `nome`, `sit`, `mesano`, `numnf`, `datareav`, `dataentrega`, `prazoreav`) VALUES " &
                     "(901, 7130, 5130, '001', '02', '000034', 'LUIZA CONVENIADA', 'E', '03/2024', 4455, '2024-04-01', '2024-04-03', '" & vencido.ToString("yyyy-MM-dd") & "')," &
                     "(902, 7130, 5130, '001', '02', '000034', 'LUIZA CONVENIADA', 'E', '04/2024', 4456, '2024-05-01', '2024-05-03', '" & aVencer.ToString("yyyy-MM-dd") & "')," &
                     "(903, 7130, 5130, '001', '02', '000034', 'LUIZA CONVENIADA', 'P', '02/2024', 4454, '2024-03-01', '2024-03-03', '2024-03-20');" &
                     "INSERT INTO `unidb` (`unid_id`, `situacao`, `historico`) VALUES (5130, 'L', NULL)", fatwin)
        ' The user name is written into the unit history text after "Executado por:".
        classPrincipal.usuario.nome = "ATENDENTE T613"
        Dim tela As New Tela
        Dim reavisos As String() = Nothing, dados As String = "", consulta As String() = Nothing, qtde As String = ""
        Dim confirmacoes As New List(Of String)
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          ' Como o menu Atendimento Comercial > Suspende Fornecimento.
                          Dim frm = Tela.Mostrar(New frmRegistraCorte())
                          ' Localizar with empty Zona, Livro and Conta gives the first message,
                          ' about fields not filled in correctly.
                          Tela.Clicar(frm, "btnLocalizar")
                          ' The values are typed without padding. The form pads them on search,
                          ' since txtZona, txtLivro and txtConta read back as "001", "02" and
                          ' "000034".
                          Tela.Campo(frm, "txtZona").Text = "1"
                          Tela.Campo(frm, "txtLivro").Text = "2"
                          Tela.Campo(frm, "txtConta").Text = "34"
                          Tela.Clicar(frm, "btnLocalizar")
                          dados = Tela.Texto(frm, "txtId", "txtZona", "txtLivro", "txtConta", "txtGrupo", "txtSituacao", "txtNome", "txtApSaude")
                          Dim grade As DataGridView = Tela.Campo(frm, "dwgReavisos")
                          ' The grid shows Seq. with four decimals, "901,0000", so the assert
                          ' compares that text and not the integer.
                          reavisos = grade.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("Seq.").Value.ToString & " " & r.Cells("Fatura").Value.ToString).ToArray()
                          ' Saving with no row clicked gives "Obrigatório selecionar um reaviso!".
                          Tela.Clicar(frm, "tsbSalvar")
                          ' O reaviso que ainda não venceu não permite o corte.
                          ClicarLinha(grade, 1)
                          Tela.Campo(frm, "txtLeitura").Text = "4321"
                          Tela.Clicar(frm, "tsbSalvar")
                          ' Row 0 is the overdue reminder 901. The first save with an empty
                          ' reading asks for the reading, and only then does a save go ahead.
                          ClicarLinha(grade, 0)
                          Tela.Campo(frm, "txtLeitura").Text = ""
                          Tela.Clicar(frm, "tsbSalvar")
                          Tela.Campo(frm, "txtLeitura").Text = "4321"
                          ' Answers Yes to the next confirmation and stores its text. There is
                          ' exactly one confirmation, with the padded ZLC and today's date.
                          Tela.ResponderSim(confirmacoes)
                          ' The save confirms and cuts. Reminder 901 becomes 'C' with reading and
                          ' date. Both FatWin unidb and company uc go to 'C' with the same history
                          ' line.
                          Tela.Clicar(frm, "tsbSalvar")
                          ' Suspensa, a unidade não se localiza de novo.
                          Tela.Campo(frm, "txtZona").Text = "001"
                          Tela.Campo(frm, "txtLivro").Text = "02"
                          Tela.Campo(frm, "txtConta").Text = "000034"
                          ' The unit is now suspended, so Localizar refuses it with the
                          ' "Suspendido" message rather than loading it again.
                          Tela.Clicar(frm, "btnLocalizar")
                          ' A consulta dos cortes, do botão da tela.
                          Tela.Clicar(frm, "ToolStripButton1")
                          Dim cons = Tela.Aberto("frmRegistraCorteConsulta")
                          CType(Tela.Campo(cons, "dtpIni"), DateTimePicker).Value = Date.Today.AddDays(1)
                          CType(Tela.Campo(cons, "dtpFim"), DateTimePicker).Value = Date.Today
                          ' A start date after the end date gives the range message and does no
                          ' search.
                          Tela.Clicar(cons, "tsbPesquisar")
                          CType(Tela.Campo(cons, "dtpIni"), DateTimePicker).Value = Date.Today
                          ' A single-day range of today finds the cut just made. txtQtde then
                          ' reads 1.
                          Tela.Clicar(cons, "tsbPesquisar")
                          Dim cortes As DataGridView = Tela.Campo(cons, "dwgReavisos")
                          consulta = cortes.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("Z.L.C.").Value.ToString & " " & r.Cells("Nome").Value.ToString & " " & r.Cells("Leitura").Value.ToString).ToArray()
                          qtde = Tela.Texto(cons, "txtQtde")
                      End Sub)
        Assert.Equal("61302|001|02|000034|B|Ligado|LUIZA CONVENIADA|Não", dados)
        Assert.Equal({"901,0000 4455", "902,0000 4456"}, reavisos)
        Dim hoje = Date.Today.ToString("dd/MM/yyyy")
        Assert.Equal({"Deseja efetivar o corte da U.C. (001.02.000034) com a seguinte data informada: " & hoje & "?"}, confirmacoes)
        Assert.Equal({"Não foi informado corretamente os campos Zona, Livro, Conta!" & vbNewLine & "Preencha corretamente e tente novamente.",
                      "Obrigatório selecionar um reaviso!",
                      "A data do corte (" & hoje & ") não pode ser inferior ou igual a data do vencimento do reaviso (" & aVencer.ToString("dd/MM/yyyy") & ")!",
                      "Obrigatório preencher o campo leitura do corte!",
                      "Cortado a UC001.02.000034, com sucesso.",
                      "Esta unidade consumidora (001.02.000034) esta com a situação (Suspendido)." & vbNewLine & "Não será possível registrar a suspensão.",
                      "Data inicial não pode ser maior que a data final!"}, tela.Mensagens)
        ' The history line records the reminder's invoice number and month, the cut date, the
        ' reading and the user set above.
        Dim historico = "CORTADO PELA FATURA: 4455 03/2024 EM: " & hoje & " LEITURA: 4321 Executado por: ATENDENTE T613"
        ' regnum is cast so it reads 901, not a decimal. "NULL" is stripped so that reminders
        ' never cut compare with empty reading and date fields.
        Assert.Equal("901|C|4321.0000|" & Date.Today.ToString("yyyy-MM-dd") & vbLf & "902|E||" & vbLf & "903|P||",
                     Valor("SELECT CAST(`regnum` AS UNSIGNED), `sit`, `leitura`, DATE(`datacorte`) FROM `concorte` ORDER BY `regnum`", fatwin).Replace("NULL", ""))
        Assert.Equal("C|" & Date.Today.ToString("yyyy-MM-dd") & "|4321.0000|" & historico, Valor("SELECT `situacao`, `data_corte`, `ult_leit_corte`, `historico` FROM `unidb`", fatwin))
        Assert.Equal("C|" & Date.Today.ToString("yyyy-MM-dd") & "|" & historico, Valor("SELECT `situacao`, `data_corte`, `historico` FROM `uc` WHERE `id` = 61302"))
        Assert.Equal({"001.02.000034 LUIZA CONVENIADA 4321,0000"}, consulta)
        Assert.Equal("1", qtde)
    End Sub

    <Fact>
    Public Sub ConsultaDosCortesTrazOCorteDaMeiaNoiteDoDiaInicial()
        ' A cut stamped exactly at midnight today. A search from today to today must still find
        ' it, so the start of the range has to include 00:00:00.
        Ambiente.Sql("INSERT INTO `concorte` (`regnum`, `zona`, `livro`, `conta`, `nome`, `sit`, `mesano`, `numnf`, `datacorte`, `leitura`) VALUES " &
                     "(911, '001', '02', '000035', 'CORTE DA MEIA-NOITE', 'C', '03/2024', 4460, '" & Date.Today.ToString("yyyy-MM-dd") & " 00:00:00', 1234)", fatwin)
        Dim tela As New Tela
        Dim nomes As String() = Nothing
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          Dim cons = Tela.Mostrar(New frmRegistraCorteConsulta())
                          CType(Tela.Campo(cons, "dtpIni"), DateTimePicker).Value = Date.Today
                          CType(Tela.Campo(cons, "dtpFim"), DateTimePicker).Value = Date.Today
                          Tela.Clicar(cons, "tsbPesquisar")
                          nomes = CType(Tela.Campo(cons, "dwgReavisos"), DataGridView).Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("Nome").Value.ToString).ToArray()
                      End Sub)
        ' Contains, not Equal, because other cuts on today's date would also be listed.
        Assert.Contains("CORTE DA MEIA-NOITE", nomes)
    End Sub

    <Fact>
    Public Sub RessarcimentoCalculaOAtrasoDoMesELancaOCreditoNoFatwin()
        ' Uma troca de medidor (prazo de 30 dias corridos) concluída 60 dias depois de pedida, em 04/2019; o
        ' custo mínimo da unidade: 73 kWh (item 030201009 da fatura) à tarifa 01B31012 de R$ 2.000,00 o MWh.
        Ambiente.Sql("INSERT INTO `nf` (`numnf`, `mesano`, `mesano_ref`, `zona`, `livro`, `conta`, `grupo`, `flgmedfat`, `fatura_final`, `codclas`, `ta`, `itensserv`, `dataleit`, `dataleitant`) VALUES " &
                     "(7701, '04/2019', 201904, '001', '02', '000034', 'B', 'N', '0', '1100', '01B100', '030201009?73;', '2019-04-10', '2019-03-10');" &
                     "INSERT INTO `tarifa` (`num`, `descri`, `datanova`, `referencia`, `limitkwh`, `valor`) VALUES ('01B3101201', 'RESIDENCIAL', '01/01/2019', '2019-01-01', 1000, 2000)", fatwin)
        ' The OS is dated and concluded 60 days apart against a 30-day deadline. The line
        ' therefore reports 30, 60 and -30 corridos days: deadline minus elapsed.
        amb.Valor("DELETE FROM `os` WHERE `id` = 2024613010; INSERT INTO `os` (`id`, `id_sub`, `data`, `data_conclusao`, `id_class_comercial`, `descr_class_comercial`, `id_uc`, `id_consumidor`, `nome`, `prazo`, `ti`, `uc_nova_ligacao`, `status`) VALUES " &
                  "(2024613010, 1, '2019-02-01 10:00:00', '2019-04-02 10:00:00', '30.10', 'TROCA DE MEDIDOR', 61302, 61301, 'LUIZA CONVENIADA', 30, 'U', 0, 'Concluída')")
        Dim tela As New Tela
        Dim linhas As String() = Nothing, processar As Boolean = False
        Dim confirmacoes As New List(Of String)
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          ' Como o menu Cálculo > Ressarcimento de Ind. de Atend. Comercial.
                          Dim frm = Tela.Mostrar(New frmCalculoRessarcimentoAtendimento)
                          ' Only the month and year of this picker are used. The launched credit
                          ' spans the first to the last day of that month and is referenced as
                          ' MM/yyyy.
                          CType(Tela.Campo(frm, "dtpMesAno"), DateTimePicker).Value = New Date(2019, 4, 15)
                          Tela.Clicar(frm, "btPesquisar")
                          ' Read right after the search. The processing button is expected to be
                          ' enabled once results exist.
                          processar = CType(Tela.Campo(frm, "btProcessar"), ToolStripButton).Enabled
                          Dim lv As ListView = Tela.Campo(frm, "lvResultado")
                          linhas = Tela.Linhas(frm, "lvResultado")
                          ' Processing with nothing checked gives "É necessário selecionar pelo
                          ' menos uma OS!" and launches nothing.
                          Tela.Clicar(frm, "btProcessar")
                          lv.Items(0).Checked = True
                          Tela.ResponderSim(confirmacoes)
                          ' After the confirmation, the checked OS is launched and "Concluído!" is
                          ' shown. The check is then cleared (asserted next), so a second click
                          ' would not launch it twice.
                          Tela.Clicar(frm, "btProcessar")
                          Assert.False(lv.Items(0).Checked)
                      End Sub)
        Assert.True(processar)
        ' The last columns hold the minimum cost 146,00, the reimbursement 40,00, the class, and
        ' the FatWin unit id and group that the FatWin row needs.
        Assert.Equal({"61302|LUIZA CONVENIADA|2024613010|30.10|TROCA DE MEDIDOR|01/02/2019, às 10:00hs|02/04/2019, às 10:00hs|30 dias corridos|60 dias corridos|-30 dias corridos|146,00|40,00|30.10|5130|B"}, linhas)
        Assert.Equal({"É necessário selecionar pelo menos uma OS!", "Concluído!"}, tela.Mensagens)
        Assert.Equal({"Tem certeza de que deseja lançar o valor do ressarcimento para as OSs selecionadas?"}, confirmacoes)
        ' The credit is written to FatWin convenios with code 9070000041, covering the first to
        ' the last day of the month. This happens even though the FatWin flag is not set in this
        ' test.
        Assert.Equal("001|02|000034|7130|5130|9070000041|40.0000|2019-04-01|2019-04-30|04/2019|Novo",
                     Valor("SELECT `zona`, `livro`, `conta`, `cons_id`, `unid_id`, `convenio`, `valor`, `dt_ini`, `dt_fim`, `ref`, `sit` FROM `convenios`", fatwin))
        ' A matching row also goes to the company table. It keeps the OS's commercial class, which
        ' ties the credit back to the service.
        Assert.Equal("61301|9070000041|RESSARCIMENTO POR ATRASO|04/2019|40.0000|2019-04-01|2019-04-30|30.10",
                     Valor("SELECT `id_consumidor`, `id_codigo`, `descricao`, `referencia`, `valor`, `data_inicio`, `data_termino`, `id_class_comercial` FROM `convenios_taxas_diversos` WHERE `id_uc` = 61302"))
    End Sub

    <Fact>
    Public Sub RequisicaoDeMaterialDaOSGravaAReqisicaoComOMaterialEImprime()
        ' The almox database name. The seeding below and the final reads of saida and saida_det go
        ' there.
        Dim almox = amb.Integracao("almox")
        ' The ordem as the "vida" database knows it. The almox ordem 61342 points back to it
        ' through id_vida 61341, and the saved requisição ends up with 61342.
        Ambiente.Sql("INSERT INTO `cad_ordem` (`id_ordem`, `cod_ordem`, `sub_ordem`, `descricao`, `modelo_ordem`) VALUES (61341, 4613, '02', 'REDE NOVA T613', 'ODI')", amb.Integracao("vida"))
        ' Cost center 8 hangs off setor 61351, and the saida is expected with both. natureza 61361
        ' supplies the debit and credit accounts 1.3 and 2.4.
        Ambiente.Sql("INSERT INTO `setor` (`id`, `descricao`) VALUES (61351, 'OBRAS T613');" &
                     "INSERT INTO `centro_custo` (`id`, `descricao`, `id_setor`) VALUES (8, 'OBRAS RURAIS', 61351);" &
                     "INSERT INTO `natureza` (`id`, `almox`, `regional`, `tipo`, `conta_deb`, `conta_cred`) VALUES (61361, 'OB', 1, 'Normal', '1.3', '2.4');" &
                     "INSERT INTO `material` (`id`, `almox`, `regional`, `descricao`, `saldo_fisico`, `uc`, `unidade`) VALUES (61371, 'OB', 1, 'POSTE 9M', 40, 2, 'UN');" &
                     "INSERT INTO `material_detalhe` (`id`) VALUES (61371);" &
                     "INSERT INTO `ordem` (`id`, `id_vida`, `ordem`, `subordem`, `tipo`, `descricao`) VALUES (61342, 61341, 4613, '02', 'ODI', 'REDE NOVA T613')", almox)
        ' The value that amb.Inserir returns is expected later in saida.sequencia_os, which ties
        ' the requisição to this OS.
        Dim sequencia = amb.Inserir("DELETE FROM `os` WHERE `id` = 2024613020; DELETE FROM `classificacao_comercial` WHERE `id` = '30.96';" &
                                    "INSERT INTO `classificacao_comercial` (`id`, `descricao`) VALUES ('30.96', 'EXTENSAO T613');" &
                                    "INSERT INTO `os` (`id`, `id_sub`, `data`, `id_class_comercial`, `descr_class_comercial`, `id_consumidor`, `id_uc`, `nome`, `solicitante`, `prazo`, `status`, `id_sub_parent`) VALUES " &
                                    "(2024613020, 1, '2024-06-10 09:00:00', '30.96', 'EXTENSAO T613', 61301, 61302, 'LUIZA T613', 'LUIZA', 5, 'Incluída', 0)")
        ' The user name fills both txtRequisitante and txtRecebedor.
        classPrincipal.usuario.nome = "ATENDENTE T613"
        Dim tela As New Tela
        Dim campos As String = "", itens As String() = Nothing, rpt As CrystalDecisions.CrystalReports.Engine.ReportDocument = Nothing
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          ' A lista de OS, como o menu a abre, com a OS escolhida; Req. Material.
                          Dim lista = Tela.Mostrar(New frmOrdemServico)
                          Tela.Campo(lista, "txtCriterios").Text = "T613"
                          Tela.Clicar(lista, "btPesquisa")
                          Dim grade As DataGridView = Tela.Campo(lista, "dtgResultado")
                          ' The result row is picked by protocol, using the first visible cell,
                          ' because a hidden cell cannot become CurrentCell.
                          grade.CurrentCell = grade.Rows.Cast(Of DataGridViewRow).Single(Function(r) CLng(r.Cells("Protocolo").Value) = 2024613020).Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible)
                          ' Opens the requisição for the chosen OS, non-modal. It comes prefilled
                          ' with protocol, sub-protocol and solicitante.
                          Tela.Clicar(lista, "tsbRequisitar")
                          Dim req = Tela.Aberto("frmRequisicaoMaterial")
                          campos = Tela.Texto(req, "txtProtocolo", "txtSubProtocolo", "txtSolicitante", "txtRequisitante", "txtRecebedor")
                          ' Sem ordem nem setor, não se salva.
                          Tela.Clicar(req, "btSalvar")
                          ' A ordem, o setor e o material, como as pesquisas os devolvem.
                          req.GetType().GetMethod("LocalizarOrdem").Invoke(req, {61341.0})
                          req.GetType().GetMethod("LocalizarSetor").Invoke(req, {61351.0})
                          ' This save succeeds ("Dados salvos com sucesso."). Materials can only
                          ' be added after it, as the next test shows.
                          Tela.Clicar(req, "btSalvar")
                          req.GetType().GetMethod("LocalizarMaterial").Invoke(req, {61371.0})
                          ' Typed with a comma decimal. It is listed as 12,50 and stored as
                          ' 12.5000, while quantidade_saida stays 0.
                          Tela.Campo(req, "txtQuantRequisitada").Text = "12,5"
                          Tela.Clicar(req, "btAddMaterial")
                          itens = Tela.Linhas(req, "lvMaterial")
                          Tela.Clicar(req, "btImprimir")
                          rpt = Application.OpenForms.OfType(Of Apoio.UI.frmRelatorio)().Single(Function(f) f.Visible).cryRpt
                      End Sub)
        Assert.Equal("2024613020|1|LUIZA|ATENDENTE T613|ATENDENTE T613", campos)
        Assert.Equal(2, tela.Mensagens.Count)
        Assert.StartsWith("Preencha o(s) campo(s) a seguir:", tela.Mensagens(0))
        Assert.Equal("Dados salvos com sucesso.", tela.Mensagens(1))
        ' The first column, the generated saida id, is set aside with Skip(1). It is then checked
        ' as id_saida of the detail row.
        Dim saida = Valor("SELECT `id`, `almox`, `id_ordem`, `ordem`, `subordem`, `tipo_ordem`, `id_setor`, `id_centro_custo`, `id_natureza`, `conta_deb`, `conta_cred`, `beneficiado`, `descricao`, `endereco`, `protocolo`, `sub_protocolo`, `sequencia_os` FROM `saida`", almox).Split("|"c)
        ' beneficiado is the OS solicitante, descricao is the commercial class, and endereco is
        ' built from the unit as street, " - ", district, ", " and number.
        Assert.Equal({"OB", "61342", "4613", "02", "ODI", "61351", "8", "61361", "1.3", "2.4", "LUIZA", "EXTENSAO T613", "RUA DO CONVENIO - CENTRO, 13", "2024613020", "1", sequencia.ToString}, saida.Skip(1))
        Assert.Equal({"61371|POSTE 9M|UN|12,50|2"}, itens)
        ' The detail row is written when the material is added, with quantidade_saida still zero.
        Assert.Equal(saida(0) & "|61371|POSTE 9M|UN|12.5000|0.0000", Valor("SELECT `id_saida`, `id_material`, `descricao`, `unidade`, `quantidade_requisitada`, `quantidade_saida` FROM `saida_det`", almox))
        Assert.Equal("repRequisicao.rpt", rpt.Name)
    End Sub

    <Fact>
    Public Sub MaterialNumaRequisicaoNaoSalvaSemOSimNaoGravaNada()
        Dim almox = amb.Integracao("almox")
        ' Only the material is seeded. No saida exists, and none may be created.
        Ambiente.Sql("INSERT INTO `material` (`id`, `almox`, `regional`, `descricao`, `saldo_fisico`, `uc`, `unidade`) VALUES (61371, 'OB', 1, 'POSTE 9M', 40, 2, 'UN');" &
                     "INSERT INTO `material_detalhe` (`id`) VALUES (61371)", almox)
        Dim sequencia = amb.Inserir("DELETE FROM `os` WHERE `id` = 2024613022;" &
                                    "INSERT INTO `os` (`id`, `id_sub`, `data`, `id_class_comercial`, `id_consumidor`, `id_uc`, `nome`, `solicitante`, `prazo`, `status`, `id_sub_parent`) VALUES " &
                                    "(2024613022, 1, '2024-06-10 09:00:00', '30.96', 61301, 61302, 'LUIZA T613', 'LUIZA', 5, 'Incluída', 0)")
        Dim tela As New Tela
        Dim itens As Integer = -1
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          ' A pergunta de salvar a requisição antes do material, respondida sem Sim.
                          Dim req = Tela.Mostrar(New frmRequisicaoMaterial(sequencia))
                          req.LocalizarMaterial(61371)
                          Tela.Campo(req, "txtQuantRequisitada").Text = "3"
                          ' Adding asks whether to save first. No Yes answer is set up, so nothing
                          ' is saved and the material is not listed.
                          Tela.Clicar(req, "btAddMaterial")
                          itens = CType(Tela.Campo(req, "lvMaterial"), ListView).Items.Count
                      End Sub)
        Assert.Equal({"É necessário salvar a Requisição antes de inserir os materiais." & vbCrLf & vbCrLf & "Deseja salvar agora?"}, tela.Mensagens)
        Assert.Equal(0, itens)
        ' Both almox tables stay empty, which proves that declining the question saves nothing.
        Assert.Equal("0|0", Valor("SELECT (SELECT COUNT(*) FROM `saida`), (SELECT COUNT(*) FROM `saida_det`)", almox))
    End Sub

    <Fact>
    Public Sub OrdemAindaSemLinhaNoAlmoxSeEscolheComOCodigoDoVida()
        amb.Integracao("almox")
        ' The ordem exists only in vida. Almox has no ordem line for it.
        Ambiente.Sql("INSERT INTO `cad_ordem` (`id_ordem`, `cod_ordem`, `sub_ordem`, `descricao`, `modelo_ordem`) VALUES (61641, 4616, '01', 'REDE NOVA T616', 'ODI')", amb.Integracao("vida"))
        Dim tela As New Tela
        Dim ordem As String = ""
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          ' A ordem que a pesquisa devolve, ainda sem linha no almoxarifado.
                          Dim req = Tela.Mostrar(New frmRequisicaoMaterial(0))
                          ' LocalizarOrdem still fills the ordem fields from vida. The code shown
                          ' is the vida id 61641, not an almox id.
                          req.LocalizarOrdem(61641)
                          ordem = Tela.Texto(req, "txtCodigoOrdem", "txtOrdem", "txtSubOrdem", "txtDescrOrdem")
                      End Sub)
        Assert.Equal("61641|4616|01|REDE NOVA T616", ordem)
    End Sub

    <Fact>
    Public Sub RequisicaoDeOrdemSemLinhaNoAlmoxCriaAOrdemNoAlmox()
        Dim almox = amb.Integracao("almox")
        ' 61641 has no almox line. 61741 has one (seeded next), but under subordem '01' while vida
        ' says '02'. Each save must create an almox ordem carrying vida's tipo_instalacao, 3 or 4.
        Ambiente.Sql("INSERT INTO `cad_ordem` (`id_ordem`, `cod_ordem`, `sub_ordem`, `descricao`, `modelo_ordem`, `id_tipo_instalacao`) VALUES (61641, 4616, '01', 'REDE NOVA T616', 'ODI', 3), (61741, 4617, '02', 'REDE NOVA T617', 'ODI', 4)", amb.Integracao("vida"))
        Ambiente.Sql("INSERT INTO `setor` (`id`, `descricao`) VALUES (61651, 'OBRAS T616'); INSERT INTO `centro_custo` (`id`, `descricao`, `id_setor`) VALUES (8, 'OBRAS RURAIS', 61651);" &
                     "INSERT INTO `natureza` (`id`, `almox`, `regional`, `tipo`, `conta_deb`, `conta_cred`) VALUES (61661, 'OB', 1, 'Normal', '1.3', '2.4');" &
                     "INSERT INTO `ordem` (`id`, `id_vida`, `ordem`, `subordem`, `tipo`, `tipo_instalacao`, `descricao`) VALUES (61742, 61741, 4617, '01', 'ODI', '4', 'REDE NOVA T617')", almox)
        Dim sequencia = amb.Inserir("DELETE FROM `os` WHERE `id` = 2024613024;" &
                                    "INSERT INTO `os` (`id`, `id_sub`, `data`, `id_class_comercial`, `id_consumidor`, `id_uc`, `nome`, `solicitante`, `prazo`, `status`, `id_sub_parent`) VALUES " &
                                    "(2024613024, 1, '2024-06-10 09:00:00', '30.96', 61301, 61302, 'LUIZA T616', 'LUIZA', 5, 'Incluída', 0)")
        classPrincipal.usuario.nome = "ATENDENTE T616"
        Dim tela As New Tela
        Dim ordem As String = ""
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          ' A ordem ainda sem linha no almoxarifado, que o salvar cria; relida a requisição, Enter no código da ordem.
                          Dim req = Tela.Mostrar(New frmRequisicaoMaterial(sequencia))
                          req.LocalizarOrdem(61641)
                          req.LocalizarSetor(61651)
                          ' The save creates the almox ordem for 61641 and points saida.id_ordem
                          ' at that new row.
                          Tela.Clicar(req, "btSalvar")
                          ' Reloads the saved requisição from its own code box. This checks that
                          ' the reloaded form shows the ordem by its vida id.
                          req.LocalizarRequisicao(CDbl(Tela.Campo(req, "txtCodigoPrincipal").Text))
                          Dim codigo As TextBox = Tela.Campo(req, "txtCodigoOrdem")
                          ' Enter is raised through the protected OnKeyDown, because the lookup on
                          ' the ordem code runs on that key and not on text changes.
                          codigo.GetType().GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(codigo, {New KeyEventArgs(Keys.Enter)})
                          ordem = Tela.Texto(req, "txtCodigoOrdem", "txtOrdem", "txtSubOrdem", "txtDescrOrdem")
                          ' A ordem 61741, cuja linha no almoxarifado (achada pelo id_vida) é de outra subordem: o salvar cria a desta.
                          req = Tela.Mostrar(New frmRequisicaoMaterial(sequencia))
                          req.LocalizarOrdem(61741)
                          req.LocalizarSetor(61651)
                          ' Saving with 61741 must not reuse its almox line of another subordem. A
                          ' new row with subordem '02' and tipo_instalacao 4 is expected.
                          Tela.Clicar(req, "btSalvar")
                      End Sub)
        Assert.Equal({"Dados salvos com sucesso.", "Dados salvos com sucesso."}, tela.Mensagens)
        Dim linha = Valor("SELECT `id`, `id_vida`, `ordem`, `subordem`, `tipo`, `tipo_instalacao`, `descricao` FROM `ordem` WHERE `id_vida` = 61641", almox).Split("|"c)
        ' The new almox row takes ordem, subordem, tipo, tipo_instalacao and descricao from vida.
        ' Its own id is checked against saida.id_ordem next.
        Assert.Equal({"61641", "4616", "01", "ODI", "3", "REDE NOVA T616"}, linha.Skip(1))
        Assert.Equal(linha(0), Valor("SELECT `id_ordem` FROM `saida` WHERE `ordem` = 4616", almox))
        Assert.Equal("61641|4616|01|REDE NOVA T616", ordem)
        Assert.Equal("61741|ODI|4|REDE NOVA T617", Valor("SELECT `id_vida`, `tipo`, `tipo_instalacao`, `descricao` FROM `ordem` WHERE `ordem` = 4617 AND `subordem` = '02'", almox))
    End Sub

    <Fact>
    Public Sub MaterialJaGravadoSoSeTrocaLocalizadoENumaSoLinha()
        Dim almox = amb.Integracao("almox")
        ' Requisição 6151 already holds material 61371 with quantity 4. The test changes that
        ' quantity instead of adding a second line.
        Ambiente.Sql("INSERT INTO `material` (`id`, `almox`, `regional`, `descricao`, `saldo_fisico`, `uc`, `unidade`) VALUES (61371, 'OB', 1, 'POSTE 9M', 40, 2, 'UN');" &
                     "INSERT INTO `material_detalhe` (`id`) VALUES (61371);" &
                     "INSERT INTO `saida` (`id`, `protocolo`, `sub_protocolo`, `beneficiado`, `data_requisicao`) VALUES (6151, 2024613023, 1, 'LUIZA', NOW());" &
                     "INSERT INTO `saida_det` (`id_saida`, `id_material`, `descricao`, `unidade`, `quantidade_requisitada`, `uc`) VALUES (6151, 61371, 'POSTE 9M', 'UN', 4, '2')", almox)
        Dim sequencia = amb.Inserir("DELETE FROM `os` WHERE `id` = 2024613023;" &
                                    "INSERT INTO `os` (`id`, `id_sub`, `data`, `id_class_comercial`, `id_consumidor`, `id_uc`, `nome`, `solicitante`, `prazo`, `status`, `id_sub_parent`) VALUES " &
                                    "(2024613023, 1, '2024-06-10 09:00:00', '30.96', 61301, 61302, 'LUIZA T615', 'LUIZA', 5, 'Incluída', 0)")
        Dim tela As New Tela
        Dim gravado As String = "", itens As String() = Nothing, total As String = ""
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          Dim req = Tela.Mostrar(New frmRequisicaoMaterial(sequencia))
                          ' Loads the existing requisição so that material edits apply to saida
                          ' 6151.
                          req.LocalizarRequisicao(6151)
                          ' O código do material já pedido, digitado sem Enter, e a nova quantidade.
                          Tela.Campo(req, "txtCodigoMat").Text = "61371"
                          Tela.Campo(req, "txtQuantRequisitada").Text = "6"
                          ' The code was typed without a lookup, so the add is refused with
                          ' "Código do material inválido ou não localizado." and the stored
                          ' quantity stays 4.
                          Tela.Clicar(req, "btAddMaterial")
                          ' Read inside Executar, between the two adds, to capture the state after
                          ' the refused add.
                          gravado = Valor("SELECT `descricao`, `quantidade_requisitada` FROM `saida_det` WHERE `id_saida` = 6151", almox)
                          ' Localizado, a nova quantidade troca a linha gravada e a da lista.
                          req.LocalizarMaterial(61371)
                          Tela.Campo(req, "txtQuantRequisitada").Text = "6"
                          Tela.Clicar(req, "btAddMaterial")
                          itens = Tela.Linhas(req, "lvMaterial")
                          total = Tela.Texto(req, "txtTotalItens")
                      End Sub)
        Assert.Equal({"Código do material inválido ou não localizado."}, tela.Mensagens)
        Assert.Equal("POSTE 9M|4.0000", gravado)
        Assert.Equal("POSTE 9M|6.0000", Valor("SELECT `descricao`, `quantidade_requisitada` FROM `saida_det` WHERE `id_saida` = 6151", almox))
        Assert.Equal({"61371|POSTE 9M|UN|6,00|2"}, itens)
        Assert.Equal("6", total)
    End Sub

    <Fact>
    Public Sub SolicitarEnviaARequisicaoEmPdfAosColaboradoresPeloServidorSmtpDaEmpresa()
        ' Requisição 6141 has a material and 6142 has none. Both share the OS protocol, setor and
        ' ordem that fill the e-mail body.
        Ambiente.Sql("INSERT INTO `setor` (`id`, `descricao`) VALUES (61451, 'OBRAS T614'); INSERT INTO `centro_custo` (`id`, `descricao`, `id_setor`) VALUES (9, 'REDES', 61451);" &
                     "INSERT INTO `saida` (`id`, `protocolo`, `sub_protocolo`, `id_setor`, `id_centro_custo`, `beneficiado`, `ordem`, `subordem`, `data_requisicao`) VALUES " &
                     "(6141, 2024613021, 1, 61451, 9, 'LUIZA', 4614, '03', NOW()), (6142, 2024613021, 1, 61451, 9, 'LUIZA', 4614, '03', NOW());" &
                     "INSERT INTO `saida_det` (`id_saida`, `id_material`, `descricao`, `quantidade_requisitada`) VALUES (6141, 61471, 'CABO T614', 3)", amb.Integracao("almox"))
        ' Collaborators 391 and 392 have e-mail addresses and are listed. 393 has an empty address
        ' and is expected to stay off the list.
        Ambiente.Sql("INSERT INTO `colaborador` (`id`, `nome`, `email`) VALUES (391, 'JOAO ELETRICISTA', 'joao@exemplo.com'), (392, 'MARIA ALMOXARIFE', 'maria@exemplo.com'), (393, 'SEM EMAIL', '')", amb.Integracao("veiculos"))
        ' The local SMTP stub starts first, because its port is needed for the e-mail settings
        ' written next.
        Dim smtp As New ServidorSmtp
        ' Points the company e-mail settings at the local stub on its chosen port with SSL off, so
        ' the mail arrives in plain text and can be parsed.
        amb.Inserir("DELETE FROM `configuracoes` WHERE `nome` LIKE 'email.%'; INSERT INTO `configuracoes` (`nome`, `valor`) VALUES ('email.ServidorSMTP', '127.0.0.1'), " &
                    "('email.ServidorPorta', '" & smtp.Porta & "'), ('email.Endereco', 'requisicao@exemplo.com'), ('email.Senha', 'segredo'), ('email.enableSsl', 'N');" &
                    "DELETE FROM `os` WHERE `id` = 2024613021; DELETE FROM `classificacao_comercial` WHERE `id` = '30.96'; INSERT INTO `classificacao_comercial` (`id`, `descricao`) VALUES ('30.96', 'EXTENSAO T613');" &
                    "INSERT INTO `os` (`id`, `id_sub`, `data`, `id_class_comercial`, `descr_class_comercial`, `id_consumidor`, `id_uc`, `nome`, `solicitante`, `prazo`, `status`, `id_sub_parent`) VALUES " &
                    "(2024613021, 1, '2024-06-10 09:00:00', '30.96', 'EXTENSAO T613', 61301, 61302, 'LUIZA T614', 'LUIZA', 5, 'Incluída', 0)")
        ' The user id appears zero-padded as "007" in the subject and as "_7" in the attachment
        ' name.
        classPrincipal.usuario.id = 7
        classPrincipal.usuario.nome = "ATENDENTE T614"
        Dim tela As New Tela
        Dim abertos As New List(Of Boolean), colaboradores As String() = Nothing, mensagem As String = ""
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          Dim lista = Tela.Mostrar(New frmOrdemServico)
                          Tela.Campo(lista, "txtCriterios").Text = "T614"
                          Tela.Clicar(lista, "btPesquisa")
                          Dim grade As DataGridView = Tela.Campo(lista, "dtgResultado")
                          grade.CurrentCell = grade.Rows.Cast(Of DataGridViewRow).Single(Function(r) CLng(r.Cells("Protocolo").Value) = 2024613021).Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible)
                          Tela.Clicar(lista, "tsbRequisitar")
                          Dim req = CType(Tela.Aberto("frmRequisicaoMaterial"), frmRequisicaoMaterial)
                          ' Sem requisição salva, e com uma sem material, Solicitar não abre o envio.
                          Tela.Clicar(req, "btEmail")
                          abertos.Add(Tela.Aberto("frmEnvioEmail") IsNot Nothing)
                          req.LocalizarRequisicao(6142)
                          Tela.Clicar(req, "btEmail")
                          abertos.Add(Tela.Aberto("frmEnvioEmail") IsNot Nothing)
                          req.LocalizarRequisicao(6141)
                          Tela.Clicar(req, "btEmail")
                          Dim envio = Tela.Aberto("frmEnvioEmail")
                          Dim lv As ListView = Tela.Campo(envio, "lvColaborador")
                          ' Collaborator ids are padded to five digits, "00391". Only the two with
                          ' e-mail addresses are listed.
                          colaboradores = Tela.Linhas(envio, "lvColaborador")
                          ' The body is prefilled with the protocol-sub, the beneficiary and the
                          ' ODI ordem/subordem.
                          mensagem = Tela.Campo(envio, "txtMensagem").Text
                          ' Sem destinatário marcado, não envia.
                          Tela.Clicar(envio, "btEnviar")
                          For Each i As ListViewItem In lv.Items : i.Checked = True : Next
                          Tela.Clicar(envio, "btEnviar")
                      End Sub)
        ' Waits up to five seconds for the stub to finish the session, then returns the text
        ' received after DATA.
        Dim dados = smtp.Recebido()
        Assert.Equal({False, False}, abertos)
        Assert.Equal({"Sem registros para imprimir!", "Nenhum endereço foi selecionado para o envio."}, tela.Mensagens)
        Assert.Equal({"00391|JOAO ELETRICISTA|joao@exemplo.com", "00392|MARIA ALMOXARIFE|maria@exemplo.com"}, colaboradores)
        Dim corpo = "OS: 2024613021-1" & vbCrLf & vbCrLf & "Beneficiado: LUIZA" & vbCrLf & "ODI: 4614 - 03" & vbCrLf
        Assert.Equal(corpo, mensagem)
        ' O remetente e a senha da empresa, os colaboradores marcados; o assunto, o texto da tela e o PDF da requisição.
        Assert.Equal(vbNullChar & "requisicao@exemplo.com" & vbNullChar & "segredo", Text.Encoding.ASCII.GetString(Convert.FromBase64String(smtp.Comandos(1).Substring(11))))
        ' After AUTH come the sender, one RCPT for each checked collaborator in list order, DATA
        ' and QUIT.
        Assert.Equal({"MAIL FROM:<requisicao@exemplo.com>", "RCPT TO:<joao@exemplo.com>", "RCPT TO:<maria@exemplo.com>", "DATA", "QUIT"}, smtp.Comandos.Skip(2))
        ' The subject is sent as RFC 2047 Q-encoded UTF-8. Turning "=" into "%" lets
        ' Uri.UnescapeDataString decode the byte escapes back to text.
        Dim assunto = Text.RegularExpressions.Regex.Match(dados, "Subject: =\?utf-8\?Q\?(.*)\?=").Groups(1).Value
        Assert.Equal("LC [007-ATENDENTE T614] - Requisição de Materiais N.º 06141", Uri.UnescapeDataString(assunto.Replace("=", "%")))
        Assert.Contains("To: joao@exemplo.com, maria@exemplo.com" & vbCrLf, dados)
        Assert.Contains(vbCrLf & corpo, dados)
        ' The attachment is named with the requisição number padded to five digits and the user
        ' id. Its base64 lines run up to the next blank line.
        Dim anexo = Text.RegularExpressions.Regex.Match(dados, "filename=RM_06141_7\.pdf\r\n\r\n([A-Za-z0-9+/=\r\n]+)").Groups(1).Value
        ' ISO-8859-1 maps every byte to one character, so the PDF bytes can be searched as text
        ' without loss.
        Dim pdf = Text.Encoding.GetEncoding("ISO-8859-1").GetString(Convert.FromBase64String(anexo))
        Assert.StartsWith("%PDF", pdf)
        Assert.Contains("CABO T614", pdf)
    End Sub

    '// Um servidor SMTP mínimo em 127.0.0.1 numa thread: aceita uma conexão, dá as respostas do protocolo e guarda os
    '// comandos e o texto do DATA
    Private Class ServidorSmtp
        ''' <summary>
        ''' Port 0 lets the operating system choose a free port on loopback. Porta reads the chosen
        ''' port once the listener has started.
        ''' </summary>
        Private ReadOnly ouvinte As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        ''' <summary>
        ''' A background thread does not keep the test process alive if no client ever connects.
        ''' </summary>
        Private ReadOnly thread As New Threading.Thread(AddressOf Atender) With {.IsBackground = True}
        ''' <summary>
        ''' Filled by the server thread. It is read only after Recebido's Join, which orders those
        ''' writes before the reads.
        ''' </summary>
        Public ReadOnly Comandos As New List(Of String)
        Private dados As String = ""

        Public Sub New()
            ' The listener starts before the thread, so Porta is valid at once and connections are
            ' queued even before AcceptTcpClient runs.
            ouvinte.Start()
            thread.Start()
        End Sub

        Public ReadOnly Property Porta As Integer
            Get
                Return CType(ouvinte.LocalEndpoint, Net.IPEndPoint).Port
            End Get
        End Property

        Public Function Recebido() As String
            ' Join returns False if the session has not ended within five seconds. The assert then
            ' fails with the message instead of reading partial data.
            Assert.True(thread.Join(5000), "O SMTP não recebeu a mensagem.")
            Return dados
        End Function

        Private Sub Atender()
            ' Serves exactly one connection. AutoFlush sends each reply at once, and NewLine CRLF
            ' gives SMTP line endings.
            Using cliente = ouvinte.AcceptTcpClient(), fluxo = cliente.GetStream(), leitor As New IO.StreamReader(fluxo),
                  escritor As New IO.StreamWriter(fluxo) With {.AutoFlush = True, .NewLine = vbCrLf}
                escritor.WriteLine("220 localhost")
                Dim linha = leitor.ReadLine()
                While linha IsNot Nothing
                    Comandos.Add(linha)
                    ' Commands are told apart by their first four letters, in upper case. "AUTH
                    ' PLAIN ..." falls under AUTH, while MAIL and RCPT get the generic 250.
                    Select Case Left(linha, 4).ToUpper
                        ' WriteLine writes the embedded CRLF, so these are two lines. The "250-"
                        ' continuation is followed by a final "250 AUTH PLAIN", which makes the
                        ' client log in with PLAIN.
                        Case "EHLO" : escritor.WriteLine("250-localhost" & vbCrLf & "250 AUTH PLAIN")
                        Case "AUTH" : escritor.WriteLine("235 OK")
                        ' After 354, lines are collected with CRLF until a lone "." ends the
                        ' message. Commands are not stored for these lines, so Comandos holds only
                        ' the envelope.
                        Case "DATA"
                            escritor.WriteLine("354 OK")
                            linha = leitor.ReadLine()
                            While linha <> "."
                                dados &= linha & vbCrLf
                                linha = leitor.ReadLine()
                            End While
                            escritor.WriteLine("250 OK")
                        Case "QUIT"
                            escritor.WriteLine("221 OK")
                            ' QUIT leaves the loop after 221. The Using block then closes the
                            ' connection.
                            Exit While
                        Case Else : escritor.WriteLine("250 OK")
                    End Select
                    ' ReadLine returns Nothing when the client closes the connection, which also
                    ' ends the loop.
                    linha = leitor.ReadLine()
                End While
            End Using
            ' Stopping the listener frees the port once the single session is done.
            ouvinte.Stop()
        End Sub
    End Class

End Class
