Imports Modulos

''' <summary>
''' O parcelamento de débitos: a OS 30.12.09 montada com as faturas em aberto do FatWin (frmOrdemServicoParcelamento,
''' aberta como o item 30.12.09 do atendimento comercial a abre), a conclusão dela que lança as parcelas no FatWin
''' (frmOrdemServicoConclusaoParcelamento, aberta como a lista de OS a abre) e o controle dos parcelamentos em cartão
''' com a baixa das parcelas (frmControleParcelamento, do menu, e frmBaixaParcelamento). A unidade 61402 (unid_id 5140
''' no FatWin, grupo B) é do consumidor 61401; cada teste tem um banco FatWin próprio.
''' </summary>
<Collection("MelreLia")>
Public Class ParcelamentoTestes
    Implements IDisposable

    ''' <summary>
    ''' Environment shared by the whole collection. The tests use it for the main schema
    ''' (`Esquema`), for the FatWin connection, for `UsarEmpresa` before any form opens, and for
    ''' `amb.Valor` and `AbrirModal`.
    ''' </summary>
    Private ReadOnly amb As Ambiente
    ''' <summary>
    ''' FatWin database name from `amb.Integracao("fatwin")`. Every query against FatWin tables
    ''' (`nf`, `unidb`, `parcelamento`, `reserva`, `temp_fatura_a`) passes it to `Ambiente.Sql` or
    ''' `Valor`. Everything else goes to `amb.Esquema`.
    ''' </summary>
    Private ReadOnly fatwin As String
    ''' <summary>
    ''' Every protocol any test here creates. The constructor deletes their `os`,
    ''' `atendimento_comercial` and parcel rows before each test. The list is pasted straight into
    ''' `IN (...)`, so a protocol added to a test must also be added here or its rows survive into
    ''' the next run.
    ''' </summary>
    Private Const Protocolos As String = "2024614001, 2024614002, 2024614003, 2024614004, 2024614005"
    ''' <summary>
    ''' Already quoted and comma separated so it can go straight into `IN (...)`. The constructor
    ''' deletes all three names and reinserts only `parcelamento.Banco`, so the forms always run
    ''' with the other two absent. `Dispose` removes all three again.
    ''' </summary>
    Private Const Configuracoes As String = "'parcelamento.Banco', 'parcelamento.Banco.Cartao', 'parcelamento.DataConclusao.PrimeiroDia'"

    ''' <summary>
    ''' xUnit builds a new instance for each test, so this setup runs before every test. The FatWin
    ''' inserts have no DELETE before them, unlike the main schema statements below.
    ''' </summary>
    Public Sub New(amb As Ambiente)
        Me.amb = amb
        fatwin = amb.Integracao("fatwin")
        ' As faturas da unidade: duas vencidas em aberto (a de 02/2024 reservada e já com uma parcela de outro
        ' parcelamento) e uma paga.
        Ambiente.Sql("INSERT INTO `unidade_consumidora` (`unid_id`, `cons_id`, `grupo`, `zona`, `livro`, `conta`) VALUES (5140, 7140, 'B', '001', '03', '000041');" &
                     "INSERT INTO `unidb` (`unid_id`, `cons_id`, `nome`) VALUES (5140, 7140, 'LUIZ T614');" &
                     "INSERT INTO `nf` (`numnf`, `mesano`, `mesano_ref`, `datavenc`, `valortot`, `valorliq`, `itensserv`, `zona`, `livro`, `conta`, `unid_id`, `cons_id`, `grupo`, `flgst`) VALUES " &
                     "(8801, '01/2024', 202401, '2024-02-10', 100, 100, '0100?100;', '001', '03', '000041', 5140, 7140, 'B', '')," &
                     "(8802, '02/2024', 202402, '2024-03-10', 50, 50, '0100?40;0302990099?10;', '001', '03', '000041', 5140, 7140, 'B', 'R')," &
                     "(8800, '12/2023', 202312, '2024-01-10', 70, 70, '0100?70;', '001', '03', '000041', 5140, 7140, 'B', 'P');" &
                     "INSERT INTO `config` (`nomepar`, `valorpar`) VALUES ('MESANOFATURAMENTO', '03/2024')", fatwin)
        ' The main schema persists between tests, so each fixture row is deleted before it is
        ' inserted. Deletion order matters. `os_parcela_nf` and `os_parcela_det` are found through
        ' `os_parcela` by protocol, so they must go before `os_parcela`. Otherwise the subselects
        ' match nothing and the child rows remain. Classification 30.12.09 maps to FatWin code
        ' 0302990099, which also appears in the items of invoice 8802. Unit 61403 points to
        ' `unid_id` 5141, which has no `nf` rows.
        Ambiente.Sql("DELETE FROM `classificacao_comercial` WHERE `id` = '30.12.09';" &
                     "INSERT INTO `classificacao_comercial` (`id`, `descricao`, `id_fatwin`) VALUES ('30.12.09', 'PARCELAMENTO DE DEBITO', '0302990099');" &
                     "DELETE FROM `consumidor` WHERE `id` = 61401; DELETE FROM `uc` WHERE `id` IN (61402, 61403);" &
                     "INSERT INTO `consumidor` (`id`, `nome`, `consreg_fatwin`) VALUES (61401, 'LUIZ T614', 7140);" &
                     "INSERT INTO `uc` (`id`, `id_consumidor`, `nome`, `zlc`, `grupo`, `situacao`, `unid_id_fatwin`, `cpf_cnpj`) VALUES " &
                     "(61402, 61401, 'LUIZ T614', '00103000041', 'B', 'L', 5140, '98765432100'), (61403, 61401, 'LUIZ SEM DIVIDA', '00103000042', 'B', 'L', 5141, '');" &
                     "DELETE FROM `banco` WHERE `id_fatwin` = 614;" &
                     "INSERT INTO `banco` (`id_fatwin`, `descricao`, `tipo_movimento`, `tipo`) VALUES (614, 'BANCO T614', 'N', 1);" &
                     "DELETE FROM `configuracoes` WHERE `nome` IN (" & Configuracoes & ");" &
                     "INSERT INTO `configuracoes` (`nome`, `valor`) VALUES ('parcelamento.Banco', '614');" &
                     "DELETE FROM `os_parcela_nf` WHERE `id_parcela` IN (SELECT `id` FROM `os_parcela` WHERE `protocolo` IN (" & Protocolos & "));" &
                     "DELETE FROM `os_parcela_det` WHERE `id_parcela` IN (SELECT `id` FROM `os_parcela` WHERE `protocolo` IN (" & Protocolos & "));" &
                     "DELETE FROM `os_parcela` WHERE `protocolo` IN (" & Protocolos & ");" &
                     "DELETE FROM `os` WHERE `id` IN (" & Protocolos & "); DELETE FROM `atendimento_comercial` WHERE `protocolo` IN (" & Protocolos & ")", amb.Esquema)
    End Sub

    ''' <summary>
    ''' Runs after every test but clears only the configuration rows. OS and parcel rows created by
    ''' the test stay until the next constructor deletes them by protocol.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Ambiente.Sql("DELETE FROM `configuracoes` WHERE `nome` IN (" & Configuracoes & ")", amb.Esquema)
    End Sub

    ''' <summary>
    ''' Runs the query on the main schema unless a database is given, for example `fatwin`. The
    ''' result comes back with rows separated by line feeds and columns by tabs. Tabs are turned
    ''' into "|" so that two columns over two rows compare as "8801|01/2024" &amp; vbLf &amp;
    ''' "8802|02/2024". SQL NULLs arrive as the text "NULL", which several asserts strip.
    ''' </summary>
    Private Function Valor(sql As String, Optional banco As String = Nothing) As String
        Return Ambiente.Sql(sql, If(banco, amb.Esquema)).Replace(ControlChars.Tab, "|")
    End Function

    '// Digita o texto no campo e tecla Enter, como o usuário
    Private Shared Sub Digitar(frm As Form, campo As String, texto As String)
        ' Finds the control by name on the form. It is typed as `Control` so any text-bearing
        ' field works.
        Dim c As Control = Tela.Campo(frm, campo)
        c.Text = texto
        ' `OnKeyDown` is protected, so it is reached through reflection. Raising it with Enter
        ' runs the form's KeyDown handlers as a real key press would, which setting `Text` alone
        ' does not do.
        c.GetType().GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {New KeyEventArgs(Keys.Enter)})
    End Sub

    '// Clica duas vezes na linha da grade, como o usuário
    Private Shared Sub ClicarDuasVezes(grade As DataGridView, linha As Integer)
        ' A `DataGridView` refuses a hidden cell as `CurrentCell`, so the first visible cell of
        ' the row is used. Making the row current before the double click is what tells the grid's
        ' handler which row was chosen.
        grade.CurrentCell = grade.Rows(linha).Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible)
        ' `OnDoubleClick` is protected as well. Invoking it raises `DoubleClick` with the row
        ' selected just above.
        grade.GetType().GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grade, {EventArgs.Empty})
    End Sub

    '// As linhas da lista, cada uma com as colunas pedidas separadas por "|"
    Private Shared Function Linhas(frm As Form, lista As String, ParamArray colunas() As Integer) As String()
        ' Casts the named control to `ListView` and joins the requested sub-item texts of each
        ' item with "|". Index 0 is the item's own text. Columns 0 and 1 of an open invoice give
        ' "8802|02/2024". An empty list returns an empty array, which `Assert.Empty` relies on.
        Return CType(Tela.Campo(frm, lista), ListView).Items.Cast(Of ListViewItem).Select(Function(i) String.Join("|", colunas.Select(Function(c) i.SubItems(c).Text))).ToArray()
    End Function

    ''' <summary>
    ''' Drives the debt-plan form from the service menu through every recalculation, then checks
    ''' what saving writes. Debt 150 is the two overdue open invoices (50 + 100). Paid invoice 8800
    ''' is never listed.
    ''' </summary>
    <Fact>
    Public Sub ParcelamentoParcelaAsFaturasMarcadasGravaEImprimeOContrato()
        Dim tela As New Tela
        Dim salvarHabilitado As Boolean = True
        Dim abertas As String() = Nothing, avisos As String() = Nothing, totais As String = "", repetida As String = ""
        Dim parcelas As New List(Of String())
        Dim confirmacoes As New List(Of String)
        tela.AoAbrir("frmOrdemServicoParcelamento", Sub(f)
                                                        ' Captures the open invoices before any change,
                                                        ' listed newest first: 8802 then 8801.
                                                        abertas = Linhas(f, "lvAberto", 0, 1, 2, 3, 4, 5)
                                                        avisos = CType(Tela.Campo(f, "lbMensagem"), ListBox).Items.Cast(Of Object).Select(Function(o) o.ToString).ToArray()
                                                        ' `Tela.Texto` joins the named fields with "|" in
                                                        ' the given order, after the window title.
                                                        totais = f.Text & "|" & Tela.Texto(f, "lblTotalAberto", "lblTotalParcelar", "txtSolicitante")
                                                        ' A própria unidade, incluída de novo como vinculada, não repete as faturas.
                                                        Tela.Campo(f, "txtCodigoUCVinculada").Text = "61402"
                                                        Tela.Clicar(f, "btn_Vincular_Inclui_Unidade_Consumidora")
                                                        ' Still two rows and 150,00 after the same unit is
                                                        ' linked again, so duplicates are filtered out.
                                                        repetida = Linhas(f, "lvAberto", 0).Length & "|" & Tela.Texto(f, "lblTotalAberto")
                                                        ' Entrada maior que a dívida: fica a dívida toda de entrada e nenhuma parcela.
                                                        Digitar(f, "txtValorEntrada", "200")
                                                        parcelas.Add(Linhas(f, "lvParcela", 0, 1))
                                                        Tela.Clicar(f, "tsb_Salvar")
                                                        Digitar(f, "txtValorEntrada", "30")
                                                        Digitar(f, "txtQuantParcela", "3")
                                                        ' Entry 30 over three installments: (150 − 30) / 3 =
                                                        ' 40,00 each.
                                                        parcelas.Add(Linhas(f, "lvParcela", 0, 1))
                                                        ' Sem a fatura já parcelada: a parcela maior passa a ser a primeira.
                                                        CType(Tela.Campo(f, "lvAberto"), ListView).Items(0).Checked = False
                                                        ' Item 0 is 8802 (50), so the debt drops to 100.
                                                        ' Splitting 100 − 30 = 70 by 3 gives 23,333…; two
                                                        ' installments of 23,33 leave 23,34 for the first,
                                                        ' so the three still sum to 70,00.
                                                        parcelas.Add(Linhas(f, "lvParcela", 0, 1))
                                                        ' Salvar e imprimir: as duas perguntas recebem Sim.
                                                        Tela.ResponderSim(confirmacoes, 2)
                                                        Tela.Clicar(f, "tsb_Salvar")
                                                        ' Read after the save succeeds. The assert expects
                                                        ' the save button disabled, so the same plan cannot
                                                        ' be saved twice.
                                                        salvarHabilitado = CType(Tela.Campo(f, "tsb_Salvar"), ToolStripButton).Enabled
                                                        ' Guarded because the form may already be gone after
                                                        ' saving and printing.
                                                        If Not f.IsDisposed Then f.Close()
                                                    End Sub)
        ' With `True`, `Tela.Mostrar` hands the form to the handler registered through `AoAbrir`,
        ' which performs all the interaction. The asserts below run only after that handler
        ' finishes.
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          ' Como o item 30.12.09 do menu de serviços do atendimento comercial.
                          Tela.Mostrar(New frmOrdemServicoParcelamento("2024614001", "61402"), True)
                      End Sub)
        Assert.Equal({"8802|02/2024|10/03/2024|50,00|61402|001.03.000041", "8801|01/2024|10/02/2024|100,00|61402|001.03.000041"}, abertas)
        Assert.StartsWith("A NF 8802 de 02/2024 possui parcelamento no código 0302990099. Conf. Res. ANEEL 414/10 Art.118", Assert.Single(avisos))
        Assert.Equal("30.12.09 - Ordem de Serviço: Parcelamento de Dívidas|150,00|150,00|LUIZ T614", totais)
        Assert.Equal("2|150,00", repetida)
        Assert.Empty(parcelas(0))
        Assert.Equal({"1|40,00", "2|40,00", "3|40,00"}, parcelas(1))
        Assert.Equal({"1|23,34", "2|23,33", "3|23,33"}, parcelas(2))
        Assert.Equal({"Deseja salvar os dados do parcelamento atual?", "Deseja imprimir o contrato de Parcelamento, e as faturas?"}, confirmacoes)
        Assert.Equal({"É necessário que exista parcelas informadas, favor analise a quantidade de parcelas!"}, tela.Mensagens)
        Assert.False(salvarHabilitado)
        Assert.Equal("relParcelamentoContrato.rpt", tela.Relatorios(0).Name)
        ' Saving creates sub-OS 1 of the protocol with status Incluída, linked to consumer 61401
        ' and unit 61402.
        Assert.Equal("30.12.09|61401|61402|LUIZ T614|OS DE PARCELAMENTO DE DÍVIDA|Incluída", Valor("SELECT `id_class_comercial`, `id_consumidor`, `id_uc`, `solicitante`, `historico`, `status` FROM `os` WHERE `id` = 2024614001 AND `id_sub` = 1"))
        Dim id = Valor("SELECT `id` FROM `os_parcela` WHERE `protocolo` = 2024614001")
        ' `valor_total_divida` keeps the full 150 even though only invoice 8801 was kept.
        ' `valor_parcelado` is 100 − 30 = 70, and plain installments are stored as type F.
        Assert.Equal("61402|1|00103000041|LUIZ T614|150.0000|70.0000|3.0000|30.0000|F",
                     Valor("SELECT `id_uc`, `sub_protocolo`, `zlc`, `nome`, `valor_total_divida`, `valor_parcelado`, `quantidade_parcelas`, `valor_entrada`, `tipo_parcela`, `titular_cartao` FROM `os_parcela` WHERE `id` = " & id))
        ' Only the checked invoice is linked, with origin FW and its own value.
        Assert.Equal("FW|61402|8801|01/2024|100.0000", Valor("SELECT `origem_nf`, `id_uc`, `numero_nf`, `mesano`, `valor` FROM `os_parcela_nf` WHERE `id_parcela` = " & id))
        ' Stored installments match the on-screen split exactly, with the extra cent on number 1.
        Assert.Equal("1.0000|23.3400" & vbLf & "2.0000|23.3300" & vbLf & "3.0000|23.3300", Valor("SELECT `numero_parcela`, `valor` FROM `os_parcela_det` WHERE `id_parcela` = " & id & " ORDER BY `numero_parcela`"))

        ' A unidade sem faturas vencidas em aberto.
        Assert.Equal({"Não existe dívidas em aberto!"}, amb.AbrirModal(Function() New frmOrdemServicoParcelamento("2024614004", "61403"), Sub(f) f.Close()))
    End Sub

    ''' <summary>
    ''' Saving and printing with both invoices checked. Besides the contract, the printout includes
    ''' one invoice report whose data is read back from the open report windows.
    ''' </summary>
    <Fact>
    Public Sub ParcelamentoDeDuasFaturasImprimeAsFaturasDoFatwin()
        ' As faturas no FatWin com o titular, a classe e a unidade que a impressão junta.
        Ambiente.Sql("UPDATE `unidb` SET `zona` = '001', `livro` = '03', `conta` = '000041'; UPDATE `nf` SET `codclas` = '101';" &
                     "INSERT INTO `consum` (`consreg`, `nome`) VALUES (7140, 'LUIZ T614'); INSERT INTO `classe` (`codigo`, `descricao`) VALUES ('101', 'RESIDENCIAL T')", fatwin)
        Dim tela As New Tela
        Dim confirmacoes As New List(Of String)
        Dim faturas As String() = Nothing, historico As String() = Nothing
        tela.AoAbrir("frmOrdemServicoParcelamento", Sub(f)
                                                        Digitar(f, "txtValorEntrada", "30")
                                                        Digitar(f, "txtQuantParcela", "3")
                                                        ' Salvar e imprimir: as duas perguntas recebem Sim.
                                                        Tela.ResponderSim(confirmacoes, 2)
                                                        Tela.Clicar(f, "tsb_Salvar")
                                                        ' Collects the report objects of every visible
                                                        ' report window opened by printing.
                                                        Dim rpts = Application.OpenForms.OfType(Of Apoio.UI.frmRelatorio)().Where(Function(r) r.Visible).Select(Function(r) r.cryRpt).ToList()
                                                        ' One line per invoice row of each report, giving
                                                        ' the report file, invoice number, month and
                                                        ' consumer name. Both 8801 and 8802 are printed.
                                                        faturas = rpts.SelectMany(Function(rpt) rpt.Data.Tables(0).Rows.Cast(Of DataRow).Select(Function(r) rpt.Name & " " & r("numnf").ToString & " " & r("mesano").ToString & " " & r("nomecons").ToString)).ToArray()
                                                        ' History subreport rows, identified by zone, book
                                                        ' and account plus three months going back from
                                                        ' 02/2024. The third month, 12/2023, is the paid
                                                        ' invoice 8800, so paid invoices count in the
                                                        ' history.
                                                        historico = rpts.SelectMany(Function(rpt) rpt.Subreports("repHistorico").Data.Tables(0).Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", {"zona", "livro", "conta", "mesano1", "mesano2", "mesano3"}.Select(Function(c) r(c).ToString)))).ToArray()
                                                        If Not f.IsDisposed Then f.Close()
                                                    End Sub)
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          Tela.Mostrar(New frmOrdemServicoParcelamento("2024614005", "61402"), True)
                      End Sub)
        Assert.Equal({"Deseja salvar os dados do parcelamento atual?", "Deseja imprimir o contrato de Parcelamento, e as faturas?"}, confirmacoes)
        Assert.Empty(tela.Mensagens)
        Assert.Equal({"FaturaSelritraGrupoBvelha.rpt 8801 01/2024 LUIZ T614", "FaturaSelritraGrupoBvelha.rpt 8802 02/2024 LUIZ T614"}, faturas)
        ' O histórico da unidade a partir da última fatura impressa.
        Assert.Equal({"001|03|000041|02/2024|01/2024|12/2023"}, historico)
    End Sub

    ''' <summary>
    ''' Same flow for a group A unit. The assert checks the FatWin staging table the group A print
    ''' fills instead of reading report windows.
    ''' </summary>
    <Fact>
    Public Sub ParcelamentoDeDuasFaturasDoGrupoAImprimeSemErro()
        ' A unidade e as duas faturas no grupo A: a impressão vai por critério, sem mês.
        Ambiente.Sql("UPDATE `nf` SET `grupo` = 'A4', `ta` = '01A4'", fatwin)
        ' `amb.Valor` on the environment, not the private `Valor` above. It runs on the main
        ' schema.
        amb.Valor("UPDATE `uc` SET `grupo` = 'A4' WHERE `id` = 61402")
        Dim tela As New Tela
        Dim confirmacoes As New List(Of String)
        tela.AoAbrir("frmOrdemServicoParcelamento", Sub(f)
                                                        Digitar(f, "txtValorEntrada", "30")
                                                        Digitar(f, "txtQuantParcela", "3")
                                                        Tela.ResponderSim(confirmacoes, 2)
                                                        Tela.Clicar(f, "tsb_Salvar")
                                                        If Not f.IsDisposed Then f.Close()
                                                    End Sub)
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          Tela.Mostrar(New frmOrdemServicoParcelamento("2024614005", "61402"), True)
                      End Sub)
        ' Both the save and print questions must have been asked for the print path to be reached.
        Assert.Equal(2, confirmacoes.Count)
        Assert.Empty(tela.Mensagens)
        ' Group A printing leaves the chosen invoices in `temp_fatura_a` on FatWin, one row per
        ' invoice, both months present.
        Assert.Equal("8801|01/2024" & vbLf & "8802|02/2024", Valor("SELECT `numnf`, `mesano` FROM `temp_fatura_a` ORDER BY `numnf`", fatwin))
    End Sub

    '// Um parcelamento gravado (como frmOrdemServicoParcelamento grava) na OS aberta do protocolo, com as faturas do
    '// FatWin e três parcelas; devolve o id
    Private Function Parcelamento(protocolo As Long, tipo As String, Optional status As String = "Incluída", Optional referencia As String = "NULL") As String
        ' Statement order matters. The `os` insert uses an explicit id, so `LAST_INSERT_ID()` read
        ' right after the `os_parcela` insert is the new parcel id. Moving the SET elsewhere would
        ' link the children to the wrong row. `referencia` is pasted unquoted, so callers pass
        ' either the literal NULL or a quoted date such as "'2024-03-01'". Three installments of
        ' 50 with no entry add up to the 150 debt, and the final `SELECT @p` becomes the return
        ' value.
        Return amb.Valor("INSERT INTO `os` (`id`, `id_sub`, `data`, `id_class_comercial`, `descr_class_comercial`, `id_consumidor`, `id_uc`, `nome`, `solicitante`, `status`, `status_sub`) VALUES " &
                           "(" & protocolo & ", 1, '2024-03-05 10:00:00', '30.12.09', 'PARCELAMENTO DE DEBITO', 61401, 61402, 'LUIZ T614', 'LUIZ', '" & status & "', NULL);" &
                           "INSERT INTO `os_parcela` (`id_uc`, `protocolo`, `sub_protocolo`, `zlc`, `nome`, `valor_total_divida`, `valor_parcelado`, `quantidade_parcelas`, `valor_entrada`, `tipo_parcela`, `titular_cartao`) VALUES " &
                           "(61402, " & protocolo & ", 1, '00103000041', 'LUIZ T614', 150, 150, 3, 0, '" & tipo & "', 'LUIZ TITULAR');" &
                           "SET @p = LAST_INSERT_ID();" &
                           "INSERT INTO `os_parcela_nf` (`id_parcela`, `origem_nf`, `id_uc`, `numero_nf`, `mesano`, `valor`) VALUES (@p, 'FW', 61402, 8802, '02/2024', 50), (@p, 'FW', 61402, 8801, '01/2024', 100);" &
                           "INSERT INTO `os_parcela_det` (`id_parcela`, `numero_parcela`, `valor`, `data_referencia_faturamento`) VALUES " &
                           "(@p, 1, 50, " & referencia & "), (@p, 2, 50, " & referencia & "), (@p, 3, 50, " & referencia & ");" &
                           "SELECT @p")
    End Function

    <Fact>
    Public Sub ConclusaoLancaAsParcelasNoFatwinEBaixaAsFaturasQueDepoisSoAceitamAReprovacao()
        ' A type F plan in status Incluída, as the debt-plan form would have saved it.
        Dim id = Parcelamento(2024614002, "F")
        Dim tela As New Tela
        Dim campos As String = "", parcelas As String() = Nothing, faturas As String() = Nothing, concluir As Boolean = True
        Dim confirmacoes As New List(Of String), relatorios As String() = Nothing
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          ' Como a lista de OS abre a conclusão da 30.12.09.
                          Dim frm = Tela.Mostrar(New frmOrdemServicoConclusaoParcelamento(2024614002, 1))
                          ' The bank fields come from `parcelamento.Banco` = 614 set in the
                          ' constructor, resolved through the `banco` table to its description.
                          campos = Tela.Texto(frm, "txtCodigo", "txtCodigoComercial", "txtCodigoUC", "txtUnidIdFatwin", "txtGrupo", "txtValorTotal", "txtCodigoBanco", "txtDescricaoBanco")
                          ' Installments list number, value and reference month, starting at
                          ' 03/2024 and stepping one month each.
                          parcelas = Linhas(frm, "lvParcela", 0, 1, 2)
                          faturas = Linhas(frm, "lvAberto", 0, 1, 2)
                          ' A conclusão não pode ser anterior à abertura.
                          CType(Tela.Campo(frm, "dtpConclusao"), DateTimePicker).Value = New Date(2024, 3, 1)
                          Tela.ResponderSim(confirmacoes)
                          Tela.Clicar(frm, "btConcluir")
                          ' 10/03 is after the opening, so this second attempt concludes and
                          ' prints the conclusion report.
                          CType(Tela.Campo(frm, "dtpConclusao"), DateTimePicker).Value = New Date(2024, 3, 10)
                          Tela.ResponderSim(confirmacoes)
                          Tela.Clicar(frm, "btConcluir")
                          relatorios = Application.OpenForms.OfType(Of Apoio.UI.frmRelatorio)().Where(Function(r) r.Visible).Select(Function(r) r.cryRpt.Name).ToArray()
                          frm.Close()
                          ' Aberta de novo, as faturas já pagas só deixam reprovar.
                          frm = Tela.Mostrar(New frmOrdemServicoConclusaoParcelamento(2024614002, 1))
                          concluir = CType(Tela.Campo(frm, "btConcluir"), ToolStripButton).Enabled
                          Tela.ResponderSim(confirmacoes)
                          ' The third Yes answers the rejection question.
                          Tela.Clicar(frm, "btReprovar")
                      End Sub)
        Assert.Equal("2024614002|30.12.09|61402|5140|B|150,00|614|BANCO T614", campos)
        Assert.Equal({"1|50,00|03/2024", "2|50,00|04/2024", "3|50,00|05/2024"}, parcelas)
        Assert.Equal({"8802|02/2024|50,00", "8801|01/2024|100,00"}, faturas)
        Assert.Equal({"Deseja concluir a OS?", "Deseja concluir a OS?", "Deseja concluir com Reprovação?"}, confirmacoes)
        Assert.Equal({"A data e hora de conclusão deve ser maior do que a data e hora de abertura da OS!" & vbNewLine & vbNewLine & "Abertura: 05/03/2024 10:00:00" & vbNewLine & "Conclusão: 01/03/2024",
                      "Ordem de serviço concluída com sucesso.",
                      "Existem faturas que já foram pagas." & vbNewLine & vbNewLine & "Reprove a OS e refaça o processo."}, tela.Mensagens)
        Assert.Equal({"relParcelamentoConclusao.rpt"}, relatorios)
        Assert.False(concluir)
        ' One FatWin `parcelamento` row per installment, under the classification's FatWin code.
        ' `data_referencia` is the last day of each month from March, `referencia` counts n/03,
        ' and `dt_cadastro` is the conclusion date.
        Assert.Equal("5140|7140|001|03|000041|0302990099|50.0000|2024-03-31|1|01/03|2024-03-10|1" & vbLf &
                     "5140|7140|001|03|000041|0302990099|50.0000|2024-04-30|2|02/03|2024-03-10|1" & vbLf &
                     "5140|7140|001|03|000041|0302990099|50.0000|2024-05-31|3|03/03|2024-03-10|1",
                     Valor("SELECT `unid_id`, `cons_id`, `zona`, `livro`, `conta`, `codigo`, `valor`, `data_referencia`, `numero_parcela`, `referencia`, `dt_cadastro`, `flg` = '' FROM `parcelamento` WHERE `id_parcela` = " & id & " ORDER BY `numero_parcela`", fatwin))
        ' The two plan invoices are marked paid on the conclusion date with bank 614. Invoice
        ' 8800, already paid before, keeps empty payment fields.
        Assert.Equal("8800|P|||" & vbLf & "8801|P|2024-03-10|614|BANCO T614" & vbLf & "8802|P|2024-03-10|614|BANCO T614",
                     Valor("SELECT `numnf`, `flgst`, `datapag`, `banarrec`, `banident` FROM `nf` ORDER BY `numnf`", fatwin).Replace("NULL", ""))
        ' 8802, reserved before, now also has a row in FatWin `reserva` with flag R, while its
        ' `nf` row reads P.
        Assert.Equal("8802|02/2024|R", Valor("SELECT `numnf`, `mesano`, `flgst` FROM `reserva`", fatwin))
        ' Conclusion fills the first day of each installment's month, which the helper had left
        ' NULL.
        Assert.Equal("2024-03-01" & vbLf & "2024-04-01" & vbLf & "2024-05-01", Valor("SELECT `data_referencia_faturamento` FROM `os_parcela_det` WHERE `id_parcela` = " & id & " ORDER BY `numero_parcela`"))
        ' Both invoice links record the payment date and bank used for the write-off.
        Assert.Equal("2024-03-10|614|BANCO T614" & vbLf & "2024-03-10|614|BANCO T614", Valor("SELECT `data_pagamento`, `id_banco`, `descricao_banco` FROM `os_parcela_nf` WHERE `id_parcela` = " & id))
        ' The holder inserted by the helper is gone for type F. The appended "|" makes an empty
        ' second column compare as "F|".
        Assert.Equal("F|", Valor("SELECT `tipo_parcela`, `titular_cartao` FROM `os_parcela` WHERE `id` = " & id) & "|")
        ' Rejection leaves the main status Concluída, sets the sub-status to Reprovada and stamps
        ' a rejection date.
        Assert.Equal("Concluída|Reprovada|1", Valor("SELECT `status`, `status_sub`, `data_reprovacao` IS NOT NULL FROM `os` WHERE `id` = 2024614002"))
    End Sub

    ''' <summary>
    ''' Two concluded plans for the same unit. Only the card one (type C) is listed. All three of
    ''' its installments share reference 2024-03-01, so all count as overdue.
    ''' </summary>
    <Fact>
    Public Sub ControleMostraOsParcelamentosEmCartaoEBaixaAsParcelasEmOrdem()
        Dim cartao = Parcelamento(2024614003, "C", "Concluída", "'2024-03-01'")
        Parcelamento(2024614004, "F", "Concluída", "'2024-03-01'")
        Dim tela As New Tela
        Dim lista As String() = Nothing, depois As String() = Nothing, dono As Boolean = True, baixa As String = ""
        Dim parcelas As String() = Nothing, encerradas As String() = Nothing
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          ' Como o menu Atendimento Comercial > Controle de Parcelamentos.
                          Dim frm = Tela.Mostrar(New frmControleParcelamento)
                          Tela.Campo(frm, "txtCriterios").Text = "T614"
                          Tela.Clicar(frm, "tsbPesquisa")
                          Dim grade As DataGridView = Tela.Campo(frm, "dtgResultado")
                          ' Lambda so the grid can be reread after the payment without repeating
                          ' the column list.
                          Dim linhas = Function() grade.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join("|", {"Protocolo", "Nome", "Tipo", "Qtd.Parc.", "Qtd. Vencidas", "Qtd. A Vencer"}.Select(Function(c) Convert.ToString(r.Cells(c).Value)))).ToArray()
                          lista = linhas()
                          ' The first visible cell again, because a hidden cell cannot be current.
                          grade.CurrentCell = grade.Rows(0).Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible)
                          Tela.Clicar(frm, "tsbBaixar")
                          ' Finds the payment form that `tsbBaixar` opened, which keeps the
                          ' control form disabled while it is open.
                          Dim bx = Tela.Aberto("frmBaixaParcelamento")
                          dono = frm.Enabled
                          baixa = Tela.Texto(bx, "txt_OS_Protocolo", "txt_UC_Id", "txt_UC_Zlc", "txt_Parcela_Tipo_Parcela", "txt_Parcela_Quantidade_Parcelas")
                          Dim det As DataGridView = Tela.Campo(bx, "dtgResultado")
                          ' A segunda não se baixa antes da primeira.
                          ClicarDuasVezes(det, 1)
                          ClicarDuasVezes(det, 0)
                          Dim bancos As ComboBox = Tela.Campo(bx, "cmb_Banco")
                          ' Picks the bank by the suffix of its combo text rather than by
                          ' position.
                          bancos.SelectedIndex = bancos.Items.Cast(Of Object).ToList().FindIndex(Function(b) b.ToString.EndsWith(" - BANCO T614"))
                          ' 45,00 is less than the 50,00 installment and is still accepted as the
                          ' payment.
                          Tela.Campo(bx, "txt_Valor_Pago").Text = "45,00"
                          Tela.Clicar(bx, "tsbSalvar")
                          ' Já baixada, pede confirmação para baixar de novo (não dada).
                          Tela.Clicar(bx, "tsbSalvar")
                          parcelas = det.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join("|", {"Parcela", "Vlr.Parc.", "Des.Bco.Baixa", "Vlr.Pago"}.Select(Function(c) Convert.ToString(r.Cells(c).Value)))).ToArray()
                          Tela.Clicar(bx, "tsbFechar")
                          ' Reread after closing. Overdue drops from 3 to 2 because one
                          ' installment now has a payment.
                          depois = linhas()
                          ' Com uma parcela paga de três, o cartão ainda não está entre os encerrados.
                          For Each item As ListViewItem In CType(Tela.Campo(frm, "lvFiltro"), ListView).Items
                              ' Leaves only the "Cartão encerradas" filter checked. A card plan
                              ' with unpaid installments does not match it.
                              item.Checked = item.Text = "Cartão encerradas"
                          Next
                          Tela.Clicar(frm, "tsbPesquisa")
                          encerradas = linhas()
                      End Sub)
        Assert.Equal({"2024614003|LUIZ T614|Cartão|3,0000|3|0"}, lista)
        Assert.False(dono)
        Assert.Equal("2024614003|61402|001.03.000041|Cartão|3,0000", baixa)
        Assert.Equal({"Baixe a(s) parcela(s) anterior(es) em aberto primeiro!", "Baixado com sucesso.", "Esta parcela já foi baixada, deseja atualizar ela novamente?"}, tela.Mensagens)
        Assert.Equal({"1,0000|50,00|BANCO T614|45,00", "2,0000|50,00||", "3,0000|50,00||"}, parcelas)
        Assert.Equal({"2024614003|LUIZ T614|Cartão|3,0000|2|0"}, depois)
        Assert.Empty(encerradas)
        Dim banco = Valor("SELECT `id` FROM `banco` WHERE `id_fatwin` = 614")
        ' The installment stores the bank's own `id`, not its FatWin code, plus today's date as
        ' the payment date. The other two stay empty.
        Assert.Equal("1.0000|" & banco & "|BANCO T614|45.0000|" & Date.Today.ToString("yyyy-MM-dd") & vbLf & "2.0000||||" & vbLf & "3.0000||||",
                     Valor("SELECT `numero_parcela`, `id_banco`, `descricao_banco`, `valor_pago`, `data_pagamento` FROM `os_parcela_det` WHERE `id_parcela` = " & cartao & " ORDER BY `numero_parcela`").Replace("NULL", ""))
    End Sub

    ''' <summary>
    ''' Payment status is judged against each installment's reference month.
    ''' </summary>
    <Fact>
    Public Sub BaixaMostraComoNoPrazoAParcelaPagaAteOMesDaReferenciaEComoForaDoPrazoAPagaDepois()
        Dim cartao = Parcelamento(2024614003, "C", "Concluída", "'2024-03-01'")
        ' A primeira paga antes do mês da referência, a segunda dois meses depois e a terceira dentro do mês.
        Ambiente.Sql("UPDATE `os_parcela_det` SET `valor_pago` = 50, `data_referencia_faturamento` = CASE `numero_parcela` WHEN 1 THEN '2024-03-01' WHEN 2 THEN '2024-04-01' ELSE '2024-05-01' END," &
                     " `data_pagamento` = CASE `numero_parcela` WHEN 1 THEN '2024-02-20' WHEN 2 THEN '2024-06-15' ELSE '2024-05-10' END WHERE `id_parcela` = " & cartao, amb.Esquema)
        Dim tela As New Tela
        Dim situacoes As String() = Nothing
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          Dim frm = Tela.Mostrar(New frmControleParcelamento)
                          Tela.Campo(frm, "txtCriterios").Text = "T614"
                          For Each item As ListViewItem In CType(Tela.Campo(frm, "lvFiltro"), ListView).Items
                              item.Checked = item.Text = "Cartão encerradas"
                          Next
                          Tela.Clicar(frm, "tsbPesquisa")
                          Dim grade As DataGridView = Tela.Campo(frm, "dtgResultado")
                          grade.CurrentCell = grade.Rows(0).Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible)
                          Tela.Clicar(frm, "tsbBaixar")
                          Dim bx = Tela.Aberto("frmBaixaParcelamento")
                          ' Como o timer da tela, que só pinta com ela ativa e as linhas já à vista.
                          Application.DoEvents()
                          bx.GetType().GetMethod("PintaPrazos", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(bx, Nothing)
                          Dim det As DataGridView = Tela.Campo(bx, "dtgResultado")
                          ' The status is read from the tooltip of each row's V cell, in
                          ' installment order.
                          situacoes = det.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("V").ToolTipText).ToArray()
                          Tela.Clicar(bx, "tsbFechar")
                      End Sub)
        Assert.Equal({"Parcela paga no prazo", "Parcela paga fora do prazo", "Parcela paga no prazo"}, situacoes)
    End Sub

End Class
