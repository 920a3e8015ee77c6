Imports Modulos

''' <summary>
''' A religação automática (frmReligacaoAutomatica, aberta pelo menu Auxiliares com Show e dono), sobre as unidades
''' cortadas do Fatwin; e o levantamento da carga instalada (frmLevantamentoCarga, aberto pelo menu Cadastro como
''' frmPrincipal o abre), sobre a unidade 12701.
''' </summary>
<Collection("MelreLia")>
Public Class ConclusaoOS2Testes

    Private ReadOnly amb As Ambiente
    Private ReadOnly fatwin As String

    ''' <summary>
    ''' Runs again for every test, because xUnit builds a new instance of the class for each test,
    ''' so each test starts from the same seed. The units are seeded so that each ZLC is the Fatwin
    ''' zona, livro and conta joined: 001 + 03 + 000001 gives 00103000001 (unit 12601, Fatwin 6001),
    ''' and 000002 gives 12602 (Fatwin 6003). Units 12601 and 12602 are seeded cut ('C'), and 12701
    ''' is seeded 'L'.
    ''' </summary>
    Public Sub New(amb As Ambiente)
        Me.amb = amb
        fatwin = amb.Banco("fatwin")
        ' Empties the three Fatwin tables completely, because the tests insert fixed unid_id
        ' values into them and leftovers would collide or join into the results.
        Ambiente.Sql("DELETE FROM `unidb`; DELETE FROM `unida`; DELETE FROM `nf`", fatwin)
        ' Deletes come before the inserts so a rerun does not hit duplicate keys. The OS and
        ' history rows of 12601 and 12602 are cleared so rows from an earlier run cannot change
        ' which units the religação search lists, or which history line the assertions find.
        amb.Valor("DELETE FROM `uc` WHERE `id` IN (12601, 12602, 12701); DELETE FROM `os` WHERE `id_uc` IN (12601, 12602); DELETE FROM `os_historico` WHERE `id_uc` IN (12601, 12602);" &
                  "DELETE FROM `consumidor` WHERE `id` = 12600; INSERT INTO `consumidor` (`id`, `nome`) VALUES (12600, 'ROSA RELIGADA');" &
                  "INSERT INTO `uc` (`id`, `id_consumidor`, `nome`, `endereco`, `zlc`, `grupo`, `situacao`) VALUES (12601, 12600, 'ROSA RELIGADA', 'RUA A', '00103000001', 'B', 'C'), " &
                  "(12602, 12600, 'ROSA RELIGADA', 'RUA B', '00103000002', 'B', 'C'), (12701, 12600, 'ROSA RELIGADA', 'RUA DA CARGA', '00103000003', 'B', 'L')")
    End Sub

    ''' <summary>
    ''' Queries the given database, or the test schema when none is passed. Columns come back
    ''' separated by tabs and are joined with "|" so a row can be compared with one string. A result
    ''' with several rows keeps its line feeds, which is why the carga detail query later splits on
    ''' ControlChars.Lf.
    ''' </summary>
    Private Function Valor(sql As String, Optional banco As String = Nothing) As String
        Return Ambiente.Sql(sql, If(banco, amb.Esquema)).Replace(ControlChars.Tab, "|")
    End Function

    ' ---- frmReligacaoAutomatica ----

    <Fact>
    Public Sub ReligacaoAutomaticaAbreAOSDasCortadasQuePagaram()
        ' Cortadas: 6001 pagou; 6002 tem fatura vencida; 6003 já tem religação aberta; 6004, do grupo A, pagou mas não tem unidade aqui.
        Ambiente.Sql("INSERT INTO `unidb` (`unid_id`, `zona`, `livro`, `conta`, `nome`, `situacao`, `data_corte`, `regiao`) VALUES " &
                     "(6001, '001', '03', '000001', 'ROSA RELIGADA', 'C', '2024-04-01', 'U'), (6002, '001', '03', '000009', 'DEVEDOR', 'C', '2024-04-01', 'U'), " &
                     "(6003, '001', '03', '000002', 'ROSA RELIGADA', 'C', NULL, 'U'), (6005, '001', '03', '000004', 'LIGADO', 'L', NULL, 'U');" &
                     "INSERT INTO `unida` (`unid_id`, `zona`, `livro`, `conta`, `nome`, `situacao`, `regiao`) VALUES (6004, '009', '01', '000001', 'INDUSTRIA', 'C', 'R');" &
                     "INSERT INTO `nf` (`unid_id`, `valortot`, `flgst`, `datavenc`) VALUES (6002, 80.5, '', '2024-01-10'), (6001, 50, 'P', '2024-01-10')", fatwin)
        ' This open OS of class 30.02.02 is seeded on 12602, the unit whose ZLC matches Fatwin
        ' 6003, which keeps that unit out of the list.
        amb.Valor("INSERT INTO `os` (`id`, `id_sub`, `data`, `id_uc`, `id_class_comercial`, `status`) VALUES (2024126001, 1, '2024-05-05 09:30:00', 12602, '30.02.02', 'Incluída')")
        Dim tela As New Tela
        Dim perguntas As New List(Of String)
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          Dim frm = Tela.Mostrar(New frmReligacaoAutomatica())
                          ' The search reads the Fatwin rows seeded above and fills the lv list.
                          ' 6002 has an unpaid note with a due date already passed, and 6005 is
                          ' 'L', so neither is listed either.
                          Tela.Clicar(frm, "btPesquisar")
                          ' Column 5 is left out of the comparison below. The last field is the
                          ' checkbox state, so the one row listed is expected to come in already
                          ' checked. The "-" and the cut date come from the unidb row of 6001.
                          Dim lista As ListView = Tela.Campo(frm, "lv")
                          ' A 6004, sem unidade aqui, não entra na lista (abriria a OS da unidade 0).
                          Assert.Equal({"12601|00103000001|ROSA RELIGADA|-|01/04/2024|6001|U|True"},
                                       lista.Items.Cast(Of ListViewItem).Select(Function(i) String.Join("|", {0, 1, 2, 3, 4, 6, 7}.Select(Function(c) i.SubItems(c).Text)) & "|" & i.Checked))
                          ' The counter matches the single listed row.
                          Assert.Equal("1", Tela.Campo(frm, "lblQuantidade").Text)
                          ' A impressão não é pedida.
                          Tela.ResponderSim(perguntas)
                          ' After the OS is generated, the list is expected to be empty.
                          Tela.Clicar(frm, "btGerarOS")
                          Assert.Empty(lista.Items)
                      End Sub)
        ' ResponderSim was set once, before btGerarOS. Only the confirmation question is in
        ' perguntas, while the print question is recorded in tela.Mensagens.
        Assert.Equal({"Atenção, deseja gerar OS de Religação Normal para os consumidores selecionados?"}, perguntas)
        Assert.Equal({"Deseja imprimir as OSs geradas?"}, tela.Mensagens)
        ' The split gives id at index 0 and id_sub at index 1; the rest is compared from index 2.
        Dim os = Valor("SELECT `id`, `id_sub`, `id_consumidor`, `solicitante`, `historico`, `ti`, `status` FROM `os` WHERE `id_uc` = 12601").Split("|"c)
        ' The generated protocol is not known in advance, so only its 14-character length is
        ' checked.
        Assert.Equal(14, os(0).Length)
        Assert.Equal({"12600", "ROSA RELIGADA", "Processo de Religação Automática", "U", "Incluída"}, os.Skip(2))
        ' The history line is built from the generated id and sub id, so it is compared after the
        ' OS is read. The LIKE filter picks out this one line among any other history lines of the
        ' unit.
        Assert.Equal("{" & os(0) & "-" & os(1) & "} 30.02.01-Religação Normal: Abertura através do processo de Religação Automática.",
                     Valor("SELECT `historico` FROM `os_historico` WHERE `id_uc` = 12601 AND `historico` LIKE '%Automática.'"))
    End Sub

    ' ---- frmLevantamentoCarga ----

    <Fact>
    Public Sub LevantamentoDeCargaGravaOsEquipamentosDaUnidadeEOsRelê()
        ' All equipment rows are replaced so the list holds exactly these three, with 250, 100 and
        ' 5400 W.
        amb.Valor("DELETE FROM `carga` WHERE `id_uc` = 12701; DELETE FROM `carga_equipamento`;" &
                  "INSERT INTO `carga_equipamento` (`id`, `descricao`, `potencia`) VALUES (1, 'GELADEIRA', 250), (2, 'TELEVISOR', 100), (3, 'CHUVEIRO', 5400)")
        Dim tela As New Tela
        ' Filled inside the UI lambda and checked only after Executar returns, so a failure in the
        ' list reload shows up as a plain assertion.
        Dim quantidades As String() = Nothing
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          ' Como o menu de cadastros (Show com frmPrincipal por dono).
                          Dim principal As New Form With {.Name = "frmPrincipal"}
                          Dim frm = Tela.Mostrar(New frmLevantamentoCarga(0, "U", Nothing, Nothing), dono:=principal)
                          ' Saving before any unit is chosen gives the single message checked at
                          ' the end, and the form stays open.
                          Tela.Clicar(frm, "btSalvar")
                          Tela.Clicar(frm, "btPesqUC")
                          ' The search result row holds the unit id and its ZLC.
                          Assert.Equal({"12701|00103000003"}, Tela.Pesquisar("00103000003", 0, 1))
                          Tela.Escolher(0)
                          Assert.Equal("12701|ROSA RELIGADA|RUA DA CARGA", Tela.Texto(frm, "txtCodUC", "txtNomeUC", "txtEndereco"))
                          ' As quantidades digitadas na lista: 2 geladeiras e 1 chuveiro.
                          Dim lista As ListView = Tela.Campo(frm, "lvEquip")
                          ' Selects exactly the row whose description (subitem 1) matches, after
                          ' clearing other selections so the keystroke applies to that one row. It
                          ' then calls the protected OnKeyDown through reflection, since it is not
                          ' public.
                          Dim teclar = Sub(descricao As String, tecla As Keys)
                                           Dim item = lista.Items.Cast(Of ListViewItem).Single(Function(i) i.SubItems(1).Text = descricao)
                                           lista.SelectedItems.Clear()
                                           item.Selected = True
                                           lista.GetType().GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lista, {New KeyEventArgs(tecla)})
                                       End Sub
                          ' The D2 key sets the quantity 2 on the selected row.
                          teclar("GELADEIRA", Keys.D2)
                          teclar("CHUVEIRO", Keys.D1)
                          ' 2 × 250 + 1 × 5400 = 5900; TELEVISOR stays at 0 and adds nothing.
                          Assert.Equal("5900", Tela.Campo(frm, "txtTotalW").Text)
                          Tela.Campo(frm, "txtResponsavel").Text = "JOSE DO LEVANTAMENTO"
                          ' A fixed date lets the stored carga.data be compared with a fixed value
                          ' at the end.
                          CType(Tela.Campo(frm, "txtData"), DateTimePicker).Value = #5/6/2024#
                          Tela.Clicar(frm, "btSalvar")
                          ' A successful save closes and disposes the form; a refused one leaves
                          ' it open.
                          Assert.True(frm.IsDisposed)
                          ' Reaberto, o levantamento da unidade volta com as quantidades.
                          frm = Tela.Mostrar(New frmLevantamentoCarga(0, "U", Nothing, Nothing), dono:=principal)
                          ' LocalizarUC is public and is called with 12701, as the unit search
                          ' would call it.
                          frm.GetType().GetMethod("LocalizarUC").Invoke(frm, {12701})
                          ' Subitem 1 is the description and subitem 2 the quantity; every
                          ' equipment is listed, including one with quantity 0.
                          quantidades = CType(Tela.Campo(frm, "lvEquip"), ListView).Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text & " " & i.SubItems(2).Text).ToArray()
                          Assert.Equal("JOSE DO LEVANTAMENTO|5900", Tela.Texto(frm, "txtResponsavel", "txtTotalW"))
                          ' Salvo de novo, altera o mesmo levantamento.
                          Tela.Clicar(frm, "btSalvar")
                          Assert.True(frm.IsDisposed)
                      End Sub)
        ' Only the first, unit-less save produced a message.
        Assert.Equal({"É necessário informar o código da unidade consumidora!"}, tela.Mensagens)
        Assert.Equal("2024-05-06|JOSE DO LEVANTAMENTO", Valor("SELECT `data`, `responsavel` FROM `carga` WHERE `id_uc` = 12701"))
        ' Only two detail rows are stored: the TELEVISOR with quantity 0 is not saved.
        Assert.Equal("2", Valor("SELECT COUNT(*) FROM `carga_det` `d` JOIN `carga` `c` ON `c`.`id` = `d`.`id` WHERE `c`.`id_uc` = 12701"))
        ' potencia_total is quantity times the unit power: GELADEIRA 2 × 250 = 500, CHUVEIRO 1 ×
        ' 5400 = 5400.
        Assert.Equal({"CHUVEIRO|1|5400.0000|5400.0000", "GELADEIRA|2|250.0000|500.0000"},
                     Valor("SELECT `d`.`descricao`, `quantidade`, `potencia_unitario`, `potencia_total` FROM `carga_det` `d` JOIN `carga` `c` ON `c`.`id` = `d`.`id` WHERE `c`.`id_uc` = 12701 ORDER BY `d`.`descricao`").Split(ControlChars.Lf))
        Assert.Equal({"CHUVEIRO 1", "GELADEIRA 2", "TELEVISOR 0"}, quantidades)
    End Sub

    <Fact>
    Public Sub LevantamentoNovoDeOutraUnidadeNaoFicaComADataDoVisto()
        ' The carga row for 12701 is seeded directly, and 12601 starts with none, so the second
        ' unit has no stored levantamento.
        amb.Valor("DELETE FROM `carga` WHERE `id_uc` IN (12601, 12701); DELETE FROM `carga_equipamento`;" &
                  "INSERT INTO `carga_equipamento` (`id`, `descricao`, `potencia`) VALUES (1, 'GELADEIRA', 250);" &
                  "INSERT INTO `carga` (`id_uc`, `data`, `responsavel`) VALUES (12701, '2024-05-06', 'JOSE DO LEVANTAMENTO')")
        Dim tela As New Tela
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          Dim frm = Tela.Mostrar(New frmLevantamentoCarga(0, "U", Nothing, Nothing), dono:=New Form With {.Name = "frmPrincipal"})
                          Dim codigo As TextBox = Tela.Campo(frm, "txtCodUC")
                          ' Types the code and sends Enter through the protected OnKeyDown, as a
                          ' user would in the field.
                          Dim enter = Sub(uc As String)
                                          codigo.Text = uc
                                          codigo.GetType().GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(codigo, {New KeyEventArgs(Keys.Enter)})
                                      End Sub
                          ' Visto o levantamento da 12701, um novo para a 12601.
                          enter("12701")
                          ' The stored date of 12701's levantamento is loaded into the picker.
                          Assert.Equal(#5/6/2024#, CType(Tela.Campo(frm, "txtData"), DateTimePicker).Value.Date)
                          enter("12601")
                          Tela.Campo(frm, "txtResponsavel").Text = "MARIA DO LEVANTAMENTO"
                          Tela.Clicar(frm, "btSalvar")
                      End Sub)
        ' No message means the save for 12601 went through.
        Assert.Empty(tela.Mensagens)
        ' The new levantamento carries the run date, not the date left in the picker from 12701.
        Assert.Equal(Date.Today.ToString("yyyy-MM-dd") & "|MARIA DO LEVANTAMENTO", Valor("SELECT `data`, `responsavel` FROM `carga` WHERE `id_uc` = 12601"))
    End Sub

    <Fact>
    Public Sub LimparAUnidadeESalvarOutraNaoTiraOLevantamentoDaPrimeira()
        ' 12701 has a stored levantamento and 12601 has none.
        amb.Valor("DELETE FROM `carga` WHERE `id_uc` IN (12601, 12701);" &
                  "INSERT INTO `carga` (`id_uc`, `data`, `responsavel`) VALUES (12701, '2024-05-06', 'JOSE DO LEVANTAMENTO')")
        Dim tela As New Tela
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          Dim frm = Tela.Mostrar(New frmLevantamentoCarga(0, "U", Nothing, Nothing), dono:=New Form With {.Name = "frmPrincipal"})
                          ' Loads 12701's levantamento first, so the form holds its record before
                          ' it is cleared.
                          frm.GetType().GetMethod("LocalizarUC").Invoke(frm, {12701})
                          Tela.Clicar(frm, "btLimparFormPesqUC")
                          ' The code is set directly, without Enter, so no lookup runs for 12601
                          ' before the save.
                          Tela.Campo(frm, "txtCodUC").Text = "12601"
                          Tela.Clicar(frm, "btSalvar")
                      End Sub)
        ' Both units have a row, so saving for 12601 added a record instead of overwriting or
        ' removing 12701's.
        Assert.Equal("12601,12701", Valor("SELECT GROUP_CONCAT(`id_uc` ORDER BY `id_uc`) FROM `carga` WHERE `id_uc` IN (12601, 12701)"))
    End Sub

End Class
