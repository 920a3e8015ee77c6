Imports Modulos

''' <summary>
''' frmAtendimentoNovaLigacao (30.01, pedido de ligação nova), aberta como frmAtendimentoComercial a abre
''' (ShowDialog com os sete argumentos: protocolo, UC, consumidor, reclamante, tipo da linha, UC nova, consumidor
''' do FatWin), sobre a empresa dos testes e uma cópia própria do banco do FatWin (classe, nf); o pedido salvo pela mesa.
''' </summary>
<Collection("MelreLia")>
Public Class AtendimentoNovaLigacaoTestes
    Implements IDisposable

    ''' <summary>
    ''' Shared environment fixture from the "MelreLia" collection: it runs SQL on the test schema,
    ''' inserts rows and returns their ids, and selects the test company before a form is opened.
    ''' </summary>
    Private ReadOnly amb As Ambiente
    ''' <summary>
    ''' Name of the FatWin integration database for this environment. It is passed as the second
    ''' argument of Ambiente.Sql so that classe and nf rows land there instead of in amb.Esquema.
    ''' </summary>
    Private ReadOnly fatwin As String

    ''' <summary>
    ''' xUnit builds a new instance of the class for each test and disposes it afterwards, so this
    ''' seed runs before every test. The reference rows use fixed ids from 9501 up so Dispose can
    ''' remove them by id. The two FatWin classes 101 and 902 reach cbClasse zero-padded to four
    ''' digits, as "0101 - RESIDENCIAL T".
    ''' </summary>
    Public Sub New(amb As Ambiente)
        Me.amb = amb
        fatwin = amb.Integracao("fatwin")
        Ambiente.Sql("INSERT INTO `classe` (`codigo`, `descricao`) VALUES ('101', 'RESIDENCIAL T'), ('902', 'PODER PUBLICO T')", fatwin)
        ' As listas que o Load carrega: só os agrupamentos de ligação nova, os bancos de consumidores (o da
        ' conta padrão escolhido), conjuntos, tensões, dias de vencimento e nacionalidades.
        Ambiente.Sql("INSERT INTO `nacionalidade` (`id`, `descricao`) VALUES (9501, 'BRASILEIRA T');" &
                     "INSERT INTO `agrupamento` (`id`, `agrupamento`, `descricao`, `ligacao_nova`) VALUES (9501, 'A1', 'ROTA T', 1), (9502, 'A2', 'CORREIO T', 0);" &
                     "INSERT INTO `banco` (`id`, `descricao`, `codigo_febraban`, `grupo`, `conta_padrao`) VALUES (9501, 'BANCO T', 1, 'C', 0), (9502, 'BANCO PADRAO T', 341, 'C', 1), (9503, 'BANCO EMPRESA T', 2, 'E', 1);" &
                     "INSERT INTO `conjunto` (`id`, `codigo`) VALUES (9501, 'CJT');" &
                     "INSERT INTO `tensao` (`id`, `tensao`) VALUES (9501, '127/220 T'), (9502, '220/380 T');" &
                     "INSERT INTO `dia_vencimento` (`id`, `dia`) VALUES (9501, 10), (9502, 20);" &
                     "INSERT INTO `tarifa_classe` (`id`, `codigo_sub_classe`, `descricao_sub_classe`, `id_classe`) VALUES (9501, 'B1', 'RESIDENCIAL T', 101);" &
                     "INSERT INTO `logra_rua` (`id`, `descricao`, `cep`, `descricao_bairro`, `descricao_distrito`, `descricao_municipio`, `descricao_uf`, `regiao_urbana`, `regiao_rural`) " &
                     "VALUES (9501, 'RUA DAS FLORES T', '88000000', 'CENTRO T', 'SEDE T', 'MUNICIPIO T', 'SC', '0', '1')", amb.Esquema)
    End Sub

    ''' <summary>
    ''' Removes the seeded rows by id, plus everything the tests themselves create: tensao 9503 and
    ''' cnae 9501 from DadosComuns, the four configuration keys, the 30.01 and 30.01.01
    ''' classifications only when verificar_divida is set, and the ucs and pending hookups
    ''' identified by their test names. carga_det must be deleted before carga because its subquery
    ''' finds the detail rows through the carga rows marked 'TESTE NOVA LIGACAO'.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Ambiente.Sql("DELETE FROM `nacionalidade` WHERE `id` = 9501; DELETE FROM `agrupamento` WHERE `id` IN (9501, 9502);" &
                     "DELETE FROM `banco` WHERE `id` IN (9501, 9502, 9503); DELETE FROM `conjunto` WHERE `id` = 9501;" &
                     "DELETE FROM `tensao` WHERE `id` IN (9501, 9502); DELETE FROM `dia_vencimento` WHERE `id` IN (9501, 9502);" &
                     "DELETE FROM `tarifa_classe` WHERE `id` = 9501; DELETE FROM `logra_rua` WHERE `id` = 9501; DELETE FROM `tensao` WHERE `id` = 9503; DELETE FROM `cnae` WHERE `id` = 9501;" &
                     "DELETE FROM `configuracoes` WHERE `nome` IN ('atendimento.ImprimeProtocolo', 'os.abertura.imprimirDocumentos', 'sistema.rpt.TermoDoacao', 'sistema.rpt.AutorizacaoDebitoCC');" &
                     "DELETE FROM `classificacao_comercial` WHERE `id` IN ('30.01', '30.01.01') AND `verificar_divida` IS NOT NULL; DELETE FROM `uc` WHERE `nome` = 'OUTRA UC T';" &
                     "DELETE FROM `uc_nova_ligacao` WHERE `nome` IN ('OUTRA LIGACAO T', 'ROSA COOPERADA T', 'PEDRO SEM DADOS T');" &
                     "DELETE FROM `carga_det` WHERE `id` IN (SELECT `id` FROM `carga` WHERE `responsavel` = 'TESTE NOVA LIGACAO');" &
                     "DELETE FROM `carga` WHERE `responsavel` = 'TESTE NOVA LIGACAO'", amb.Esquema)
    End Sub

    ''' <summary>Uma carga com dois equipamentos (250 W e 2 x 100 W) do consumidor, da UC ou do reclamante.</summary>
    Private Sub InserirCarga(dono As String, id As Integer)
        ' dono is concatenated as a column name, so it must be id_consumidor, id_uc or
        ' id_reclamante. The 'TESTE NOVA LIGACAO' responsible is the marker that Dispose uses to
        ' delete these rows, and carga receives the new id that Inserir returns.
        Dim carga = amb.Inserir("INSERT INTO `carga` (`" & dono & "`, `responsavel`) VALUES (" & id & ", 'TESTE NOVA LIGACAO')")
        ' Each detail row reuses the carga id as its own id. Totals are 250 + 2 × 100 = 450, the
        ' value shown in txtTotalCarga, and equipment ids 42 and 7 appear in lvCarga as "00042"
        ' and "00007".
        Ambiente.Sql("INSERT INTO `carga_det` (`id`, `id_equipamento`, `descricao`, `quantidade`, `potencia_unitario`, `potencia_total`) " &
                     "VALUES (" & carga & ", 42, 'GELADEIRA', 1, 250, 250), (" & carga & ", 7, 'TELEVISOR', 2, 100, 200)", amb.Esquema)
    End Sub

    ''' <summary>
    ''' Abre a tela como o atendimento comercial abre (ShowDialog com dono), roda a conferência com ela aberta
    ''' (depois do Load) e a fecha. O tipo é criado pelo nome: o projeto de testes compila mesmo com a tela fora do build.
    ''' </summary>
    Private Function Abrir(conferir As Action(Of Form), ParamArray argumentos() As Object) As Tela
        ' Registers the check for when the form with this name opens, then runs the code that
        ' creates and shows it. Closing the form inside the handler ends the modal display, so
        ' Executar can return. The returned Tela exposes Mensagens, the messages recorded while
        ' the form was open.
        Dim tela As New Tela
        tela.AoAbrir("frmAtendimentoNovaLigacao", Sub(f)
                                                      conferir(f)
                                                      f.Close()
                                                  End Sub)
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          ' The form type is looked up in the assembly that contains frmLogin. The
                          ' True argument makes GetType throw when the name is wrong, so a renamed
                          ' form fails the test instead of yielding Nothing.
                          Dim tipo = GetType(frmLogin).Assembly.GetType("MelreLia.frmAtendimentoNovaLigacao", True)
                          ' CreateInstance chooses the constructor whose parameters match
                          ' argumentos. Every caller passes seven values in this order: protocol,
                          ' UC, consumer, complainant, kind ("C", "U" or "R"), new-UC flag, and
                          ' FatWin consumer code.
                          Tela.Mostrar(DirectCast(Activator.CreateInstance(tipo, argumentos), Form), True)
                      End Sub)
        Return tela
    End Function

    ''' <summary>Tela.Campo, para os lambdas em que a variável tela encobre a classe Tela.</summary>
    Private Shared Function Campo(frm As Form, nome As String) As Object
        ' Returns Object, so callers can read .Text, .Visible or .Enabled through late binding, or
        ' assign the result to a typed variable such as ListView.
        Return Tela.Campo(frm, nome)
    End Function

    Private Shared Function Textos(combo As ComboBox) As String()
        ' Returns the ToString of each item in list order, for use with Equal, Contains and
        ' DoesNotContain on the combo's contents.
        Return combo.Items.Cast(Of Object).Select(Function(i) i.ToString).ToArray()
    End Function

    ''' <summary>O contêiner (aba ou grupo) com este nome acima do controle.</summary>
    Private Shared Function Dentro(ctl As Control, nome As String) As Boolean
        ' The walk starts at the parent, not at the control itself, and climbs to the top. Any
        ' ancestor with a matching name passes, so a text box inside a group inside a tab page
        ' counts as being in both.
        Dim p = ctl.Parent
        While p IsNot Nothing
            If p.Name = nome Then Return True
            p = p.Parent
        End While
        Return False
    End Function

    ''' <summary>
    ''' Cada controle cabe na área do seu contêiner e não cobre outro do mesmo contêiner: todos à vista e
    ''' alcançáveis. Devolve os que falham.
    ''' </summary>
    Private Shared Function ForaDoLugar(pai As Control) As List(Of String)
        ' Runs recursively over the whole control tree. For each container other than a
        ' TabControl, every child is checked against the container's inner area, and each pair of
        ' children is checked for overlap, so n children cost n(n-1)/2 pair tests. ToolStrips are
        ' excluded from both checks and are not descended into.
        Dim erros As New List(Of String)
        Dim filhos = pai.Controls.Cast(Of Control).Where(Function(c) Not TypeOf c Is ToolStrip).ToList()
        ' DisplayRectangle is the area the container offers its children; for a group box this
        ' excludes the frame and caption, so a child drawn over the caption counts as outside.
        Dim area = pai.DisplayRectangle
        For i = 0 To filhos.Count - 1
            ' As abas ocupam, uma de cada vez, o mesmo lugar no TabControl.
            If Not TypeOf pai Is TabControl Then
                ' The form is skipped for containment and checked only for overlap among its
                ' direct children; any other container must fully hold each child's Bounds.
                If Not TypeOf pai Is Form AndAlso Not area.Contains(filhos(i).Bounds) Then erros.Add(filhos(i).Name & " fora de " & pai.Name)
                For j = i + 1 To filhos.Count - 1
                    ' Rectangle.IntersectsWith requires a shared area, so controls that only touch
                    ' do not count. A child at X 0 with width 100 and a sibling starting at X 100
                    ' are not reported.
                    If filhos(i).Bounds.IntersectsWith(filhos(j).Bounds) Then erros.Add(filhos(i).Name & " sobre " & filhos(j).Name)
                Next
            End If
            ' Recursion also runs when the parent is a TabControl, so each tab page's contents are
            ' checked even though the pages themselves are not compared with each other.
            erros.AddRange(ForaDoLugar(filhos(i)))
        Next
        Return erros
    End Function

    ''' <summary>
    ''' Opens as a consumer without a UC (UC 0, kind "C", new-UC True, FatWin consumer 777) and
    ''' checks the personal data, the open-invoice panel, the debt search, the load, the combos, and
    ''' where each control sits.
    ''' </summary>
    <Fact>
    Public Sub ConsumidorSemUcAbreComSeusDadosFaturasEmAbertoECargaEControlesNasAbas()
        ' A CPF-format document, which the checks below tie to a visible RG and a hidden IE.
        Dim consumidor = amb.Inserir("INSERT INTO `consumidor` (`nome`, `cpf_cnpj`, `rg`, `orgao_expedicao`, `estado_civil`, `id_nacionalidade`, `data_nascimento`, `nome_pai`, `nome_mae`) " &
                                 "VALUES ('MARIA DA SILVA T', '123.456.789-09', '1234567', 'SSP', 'Casado', 9501, '1980-05-10', 'JOSE T', 'ANA T')")
        ' Load attached to the consumer only, so lvCarga must find it through the consumer id.
        InserirCarga("id_consumidor", consumidor)
        ' Em aberto: sem situação ou R/J, vencidas antes de hoje; a paga e a que vence no futuro ficam de fora.
        Ambiente.Sql("INSERT INTO `nf` (`cons_id`, `numnf`, `mesano`, `valortot`, `flgst`, `datavenc`) VALUES " &
                     "(777, '1001', '01/2024', 100.50, '', '2024-02-10'), (777, '1002', '02/2024', 50.25, 'R', '2024-03-10'), " &
                     "(777, '1003', '03/2024', 80, 'P', '2024-04-10'), (777, '1004', '04/2099', 90, '', '2099-05-10'), (778, '2001', '01/2024', 10, '', '2024-02-10')", fatwin)
        ' Every assertion runs inside the open form, after its Load.
        Dim tela = Abrir(Sub(frm)
                             ' The protocol shown is the first constructor argument.
                             Assert.Equal("2024000001", Campo(frm, "txtProtocolo").Text)
                             Assert.Equal("Consumidor", Campo(frm, "txtTipoSolicitante").Text)
                             Assert.Equal(CStr(consumidor), Campo(frm, "txtCodigoConsumidor").Text)
                             Assert.Equal("MARIA DA SILVA T", Campo(frm, "txtNomeSolicitante").Text)
                             Assert.Equal("MARIA DA SILVA T", Campo(frm, "txtNomeUC").Text)
                             Assert.Equal("Casado", Campo(frm, "cmbEstadoCivil").Text)
                             ' The nationality id is zero-padded to five digits before the
                             ' description: 9501 becomes "09501 - BRASILEIRA T".
                             Assert.Equal("09501 - BRASILEIRA T", Campo(frm, "cmbNacionalidade").Text)
                             Assert.Equal("ANA T", Campo(frm, "txtNomeMae").Text)
                             ' CPF: RG e órgão emissor à vista, IE escondida; o endereço do consumidor só vale para reclamante.
                             Assert.True(Campo(frm, "txtRg").Visible)
                             Assert.True(Campo(frm, "txtEmissorRG").Visible)
                             Assert.False(Campo(frm, "txtIe").Visible)
                             Assert.False(Campo(frm, "grpEndereco").Visible)

                             ' Each row holds number, month/year and amount formatted as
                             ' "#,##0.00" in the current culture. Only invoices 1001 (blank
                             ' status) and 1002 (status R) of consumer 777 appear. 1003 (P), 1004
                             ' (due in 2099) and consumer 778's invoice are left out.
                             Dim faturas As ListView = Campo(frm, "lvFaturaAberto")
                             Assert.Equal({"1001|01/2024|" & Format(100.5, "#,##0.00"), "1002|02/2024|" & Format(50.25, "#,##0.00")},
                                          faturas.Items.Cast(Of ListViewItem).Select(Function(i) String.Join("|", i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))))
                             ' Two open invoices, the same two rows listed above.
                             Assert.Equal("2", Campo(frm, "txtQtdeFaturasAberto").Text)
                             ' 100.50 + 50.25 = 150.75, formatted in the same pattern as the rows.
                             Assert.Equal(Format(150.75, "#,##0.00"), Campo(frm, "txtTotalFaturaAberto").Text)
                             Assert.True(Campo(frm, "btPesquisarDivida").Enabled)
                             ' A pesquisa das dívidas lista as notas do mesmo consumidor do Fatwin.
                             CType(Campo(frm, "btPesquisarDivida"), ToolStripButton).PerformClick()
                             ' Single fails when the result window did not open or opened twice.
                             ' The search lists only 1001, while the panel above also listed 1002
                             ' (status R), so the two sources do not apply the same filter.
                             Dim dividas = Application.OpenForms.OfType(Of Apoio.UI.frmResultado).Single()
                             ' The grid is read as the first control of the first tab page of the
                             ' result window.
                             Dim grade = CType(CType(Campo(dividas, "tabResultado"), TabControl).TabPages(0).Controls(0), DataGridView)
                             Assert.Equal({"1001"}, grade.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("N.º NF").Value.ToString))
                             ' Closed here so the result window does not stay open after the nova
                             ' ligação form is closed.
                             dividas.Close()

                             Dim carga As ListView = Campo(frm, "lvCarga")
                             ' Equipment ids are zero-padded to five digits, in insertion order.
                             Assert.Equal({"00042", "00007"}, carga.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
                             ' Sum of potencia_total: 250 + 200 = 450.
                             Assert.Equal("450", Campo(frm, "txtTotalCarga").Text)

                             ' Equal rather than Contains, so the schema must hold no conjunto
                             ' except the seeded one.
                             Assert.Equal({"CJT"}, Textos(Campo(frm, "cmbConjunto")))
                             ' Only groupings with ligacao_nova = 1 are listed: 9501 is present
                             ' and 9502 is absent.
                             Assert.Contains("09501 - ROTA T", Textos(Campo(frm, "cbAgrupamentos")))
                             Assert.DoesNotContain("09502 - CORREIO T", Textos(Campo(frm, "cbAgrupamentos")))
                             ' The selected bank is the group C row with conta_padrao = 1, shown
                             ' as "five-digit id - description (febraban code)". Bank 9503 also
                             ' has conta_padrao = 1 but is in group E and does not appear at all.
                             Assert.Equal("09502 - BANCO PADRAO T (341)", Campo(frm, "cbBancos").Text)
                             Assert.DoesNotContain("09503 - BANCO EMPRESA T (2)", Textos(Campo(frm, "cbBancos")))
                             ' Classes come from the FatWin copy, in code order, and the first one
                             ' is preselected.
                             Assert.Equal({"0101 - RESIDENCIAL T", "0902 - PODER PUBLICO T"}, Textos(Campo(frm, "cbClasse")))
                             Assert.Equal("0101 - RESIDENCIAL T", Campo(frm, "cbClasse").Text)
                             ' Tariff subclass 9501 belongs to class 101, the selected class:
                             ' zero-padded id, " / ", subclass code, " - ", description.
                             Assert.Equal("09501 / B1 - RESIDENCIAL T", Campo(frm, "txtClasseTarifaria").Text)
                             Assert.Contains("220/380 T", Textos(Campo(frm, "cbTensao")))
                             Assert.Contains("20", Textos(Campo(frm, "cbDataVencimento")))
                             ' The connection type starts on its first item.
                             Assert.Equal(0, Campo(frm, "cbTipoLigacao").SelectedIndex)
                             ' For a consumer without a UC, the box that copies the UC address to
                             ' delivery starts checked.
                             Assert.True(Campo(frm, "chkUsarEnderecoUc").Checked)

                             ' As abas em que btSalvar procura cada campo que falta, e os grupos que LocalizarEndereco limpa.
                             For Each par In {({"TabPageConsumidor", "rbDoacaoNaoAplica cmbEstadoCivil txtRg txtEmissorRG cmbNacionalidade"}),
                                              ({"TabPageUC", "cbClasse cbDataVencimento cbTipoLigacao btPesqEnderecoUc cbBancos cbTensao cbRegiao cbFase cbFaseLigacao"}),
                                              ({"tabEnderecoEntregaAgrupamento", "chkUsarEnderecoUc txtCodigoEnderecoEntrega cbAgrupamentos"}),
                                              ({"tabCargaInstalada", "lvCarga btCadastroCarga"}),
                                              ({"GroupBox4", "txtCodigoEnderecoUc txtLogradouroUc txtNumeroUc txtCepUc txtBairroUc txtUfUc"}),
                                              ({"GroupBox13", "txtCodigoEnderecoEntrega txtLogradouroEntrega txtNumeroEntrega txtCepEntrega txtUfEntrega"}),
                                              ({"grpEndereco", "txtCodigoEnderecoC txtLogradouroC txtNumeroC txtCepC txtUfC"})}
                                 ' Each pair holds a container name and a space-separated list of
                                 ' control names. The failure message names the control that sits
                                 ' outside its expected tab or group.
                                 For Each nome In par(1).Split(" "c)
                                     Assert.True(Dentro(Campo(frm, nome), par(0)), nome & " fora de " & par(0))
                                 Next
                             Next
                             ' Empty list means no control is outside its container and no two
                             ' siblings overlap anywhere on the form.
                             Assert.Empty(ForaDoLugar(frm))
                         End Sub, "2024000001", 0, consumidor, 0, "C", True, 777)
        ' Opening and checking must not have recorded any message box.
        Assert.Empty(tela.Mensagens)
    End Sub

    ''' <summary>
    ''' Opens from an existing disconnected UC (kind "U", new-UC False, no FatWin consumer), so the
    ''' form loads the UC's own stored values instead of defaults.
    ''' </summary>
    <Fact>
    Public Sub UcDesligadaCarregaAUcComZonaLivroContaSeparadosEBloqueados()
        ' A CNPJ-format document, which the checks below tie to a visible IE and hidden RG fields.
        Dim consumidor = amb.Inserir("INSERT INTO `consumidor` (`nome`, `cpf_cnpj`) VALUES ('EMPRESA T LTDA', '12.345.678/0001-90')")
        ' zlc '00112000345' is split 3 + 2 + 6 into zone "001", book "12" and account "000345".
        ' regiao 'R' shows as Rural and tipo_fase 'B' as Bifásico. Delivery id and number equal
        ' the UC's (9501, '123'), which leaves the copy box checked.
        Dim uc = amb.Inserir("INSERT INTO `uc` (`id_consumidor`, `nome`, `situacao`, `zlc`, `grupo`, `id_classe`, `id_classe_tarifaria`, `descricao_classe_tar`, " &
                         "`id_endereco`, `numero`, `id_endereco_entrega`, `numero_entrega`, `regiao`, `tipo_fase`, `tensao`, `dia_vencimento`, `id_banco`, " &
                         "`agencia`, `id_agrupamento`, `aparelho_saude`) VALUES (" & consumidor & ", 'UC DESLIGADA T', 'D', '00112000345', 'B', 101, 3, 'B1 RESIDENCIAL', " &
                         "9501, '123', 9501, '123', 'R', 'B', '220/380 T', '20', 9501, '0001', 9501, 1)")
        ' Load attached to the UC id, not the consumer.
        InserirCarga("id_uc", uc)
        Dim tela = Abrir(Sub(frm)
                             Assert.Equal(CStr(uc), Campo(frm, "txtCodigoUC").Text)
                             Assert.Equal("UC DESLIGADA T", Campo(frm, "txtNomeUC").Text)
                             ' The three fields come straight from slicing the stored 11-character
                             ' zlc, keeping leading zeros.
                             Assert.Equal({"001", "12", "000345"}, {Campo(frm, "txtZona").Text, Campo(frm, "txtLivro").Text, Campo(frm, "txtConta").Text})
                             ' Zone, account and both UC searches are locked when an existing UC
                             ' is loaded.
                             Assert.False(Campo(frm, "txtZona").Enabled)
                             Assert.False(Campo(frm, "txtConta").Enabled)
                             Assert.False(Campo(frm, "btPesqZLC").Enabled)
                             Assert.False(Campo(frm, "btPesqUCProxima").Enabled)
                             Assert.True(Campo(frm, "rbGrupoB").Checked)
                             Assert.Equal("0101 - RESIDENCIAL T", Campo(frm, "cbClasse").Text)
                             ' The stored tariff id 3 and description 'B1 RESIDENCIAL' are used as
                             ' is, "00003 / B1 RESIDENCIAL", not the seeded tariff_classe row.
                             Assert.Equal("00003 / B1 RESIDENCIAL", Campo(frm, "txtClasseTarifaria").Text)
                             ' Street, CEP, district and UF come from logra_rua 9501; the number
                             ' '123' comes from the UC row.
                             Assert.Equal({"9501", "RUA DAS FLORES T", "123", "88000000", "CENTRO T", "SC"},
                                          {Campo(frm, "txtCodigoEnderecoUc").Text, Campo(frm, "txtLogradouroUc").Text, Campo(frm, "txtNumeroUc").Text,
                                           Campo(frm, "txtCepUc").Text, Campo(frm, "txtBairroUc").Text, Campo(frm, "txtUfUc").Text})
                             Assert.Equal("Rural", Campo(frm, "cbRegiao").Text)
                             Assert.Equal("Bifásico", Campo(frm, "cbFase").Text)
                             Assert.Equal("220/380 T", Campo(frm, "cbTensao").Text)
                             Assert.Equal("20", Campo(frm, "cbDataVencimento").Text)
                             ' The UC's own bank 9501 (FEBRABAN 1) replaces the default account
                             ' bank chosen for a new consumer.
                             Assert.Equal("09501 - BANCO T (1)", Campo(frm, "cbBancos").Text)
                             Assert.Equal("0001", Campo(frm, "txtAgencia").Text)
                             Assert.Equal("09501 - ROTA T", Campo(frm, "cbAgrupamentos").Text)
                             Assert.True(Campo(frm, "chkAparelhoSaude").Checked)
                             ' Entrega no mesmo endereço da UC: a caixa fica marcada.
                             Assert.True(Campo(frm, "chkUsarEnderecoUc").Checked)
                             ' The delivery street is resolved from the same logra_rua row as the
                             ' UC address.
                             Assert.Equal("RUA DAS FLORES T", Campo(frm, "txtLogradouroEntrega").Text)
                             Assert.Equal(2, DirectCast(Campo(frm, "lvCarga"), ListView).Items.Count)
                             ' CNPJ: IE à vista, RG e órgão emissor escondidos.
                             Assert.True(Campo(frm, "txtIe").Visible)
                             Assert.False(Campo(frm, "txtRg").Visible)
                             Assert.False(Campo(frm, "txtEmissorRG").Visible)
                         End Sub, "2024000002", uc, consumidor, 0, "U", False, 0)
        Assert.Empty(tela.Mensagens)
    End Sub

    ''' <summary>
    ''' Opens for a complainant (kind "R", consumer 0, FatWin 0) whose address lives on the
    ''' complainant row.
    ''' </summary>
    <Fact>
    Public Sub ReclamanteMostraSeuEnderecoQueVaiTambemParaAUc()
        ' The address is stored on the complainant row itself, with number '77'.
        Dim reclamante = amb.Inserir("INSERT INTO `reclamante` (`nome`, `cpf_cnpj`, `estado_civil`, `id_endereco`, `endereco`, `numero`, `cep`, `bairro`, `municipio`, `uf`) " &
                                 "VALUES ('JOAO RECLAMANTE T', '98765432100', 'Solteiro', 9501, 'RUA DAS FLORES T', '77', '88000000', 'CENTRO T', 'MUNICIPIO T', 'SC')")
        InserirCarga("id_reclamante", reclamante)
        Dim tela = Abrir(Sub(frm)
                             Assert.Equal("Reclamante", Campo(frm, "txtTipoSolicitante").Text)
                             Assert.Equal(CStr(reclamante), Campo(frm, "txtCodigoConsumidor").Text)
                             Assert.Equal("Solteiro", Campo(frm, "cmbEstadoCivil").Text)
                             ' Unlike the consumer case, the complainant's address group is shown.
                             Assert.True(Campo(frm, "grpEndereco").Visible)
                             Assert.Equal({"9501", "RUA DAS FLORES T", "77"}, {Campo(frm, "txtCodigoEnderecoC").Text, Campo(frm, "txtLogradouroC").Text, Campo(frm, "txtNumeroC").Text})
                             ' The UC address receives a copy of the complainant's code, street
                             ' and number.
                             Assert.Equal({"9501", "RUA DAS FLORES T", "77"}, {Campo(frm, "txtCodigoEnderecoUc").Text, Campo(frm, "txtLogradouroUc").Text, Campo(frm, "txtNumeroUc").Text})
                             ' A entrega ainda vazia difere do endereço da UC: a caixa fica desmarcada.
                             Assert.False(Campo(frm, "chkUsarEnderecoUc").Checked)
                             Assert.Equal(2, DirectCast(Campo(frm, "lvCarga"), ListView).Items.Count)
                             ' With kind "R" and FatWin consumer 0 the debt search is disabled. In
                             ' the first test (kind "C", FatWin consumer 777) it was enabled.
                             Assert.False(Campo(frm, "btPesquisarDivida").Enabled)
                         End Sub, "2024000003", 0, 0, reclamante, "R", True, 0)
        Assert.Empty(tela.Mensagens)
    End Sub

    ''' <summary>Escolhe no combo da tela o item com este texto, como o usuário.</summary>
    Private Shared Sub Escolher(frm As Form, nome As String, texto As String)
        ' Selecting by index fires the combo's change handlers as a user choice would.
        ' FindStringExact returns -1 when no item matches, which clears the selection, and the
        ' assertion below then fails.
        Dim combo As ComboBox = Campo(frm, nome)
        combo.SelectedIndex = combo.FindStringExact(texto)
        Assert.NotEqual(-1, combo.SelectedIndex)
    End Sub

    ''' <summary>Clica no botão de pesquisa da tela (endereço, CNAE), pesquisa o texto e escolhe a única linha achada.</summary>
    Private Shared Sub PesquisarEEscolher(frm As Form, botao As String, texto As String)
        ' The button opens a lookup. Pesquisar must return exactly one row for the given text, and
        ' Escolher(0) confirms that row back into the form.
        Tela.Clicar(frm, botao)
        Assert.Single(Tela.Pesquisar(texto, 0))
        Tela.Escolher(0)
    End Sub

    ''' <summary>
    ''' A '220' voltage (id 9503) and one CNAE (id 9501), used by the last two tests and removed in
    ''' Dispose.
    ''' </summary>
    Private Const DadosComuns As String = "INSERT INTO `tensao` (`id`, `tensao`) VALUES (9503, '220');" &
        "INSERT INTO `cnae` (`id`, `codigo`, `controle`, `descricao`) VALUES (9501, '4711-3/02', 'Usuario', 'COMERCIO VAREJISTA T')"

    ''' <summary>
    ''' Numa cooperativa que pede o local de votação, a mesa (frmAtendimentoComercial.MenuReclamacaoServicos) recusa o 30.01 do consumidor com
    ''' dívida no FatWin até o atendente confirmar, pede o local de votação que ele não tem e abre a tela; preenchida e
    ''' salva, ela grava a unidade em ligação, o protocolo, a OS 30.01 com a sub-OS 30.01.01 de vistoria e a matrícula de
    ''' sócio, e imprime os documentos; a conclusão da ligação nova acha a unidade e a vistoria.
    ''' </summary>
    <Fact>
    Public Sub PedidoPelaMesaDaCooperativaPedeOLocalDeVotacaoEGravaAUnidadeEAsOS()
        ' One past-due invoice with blank status for FatWin consumer 7901. Its 100.50 is the debt
        ' quoted in the OS history below.
        Ambiente.Sql("INSERT INTO `nf` (`cons_id`, `numnf`, `mesano`, `valortot`, `flgst`, `datavenc`) VALUES (7901, '3001', '01/2024', 100.5, '', '2024-02-10')", fatwin)
        ' consreg_fatwin 7901 ties this consumer to that invoice. Married status, RG, issuing body
        ' and nationality are already filled, so none of the personal checks block the save.
        Dim consumidor = amb.Inserir("INSERT INTO `consumidor` (`nome`, `cpf_cnpj`, `tipo`, `rg`, `orgao_expedicao`, `estado_civil`, `id_nacionalidade`, `consreg_fatwin`, `data_cadastro`) " &
                                     "VALUES ('ROSA COOPERADA T', '529.982.247-25', 'F', '7654321', 'SSP', 'Casado', 9501, 7901, CURDATE())")
        InserirCarga("id_consumidor", consumidor)
        ' Replaces the classification rows: 30.01 checks for debt, with deadlines 3 urban and 7
        ' rural; 30.01.01 does not check, with 2 and 5. The configuration rows turn on printing of
        ' the protocol and OS documents and name the donation and debit reports.
        amb.Valor(DadosComuns & ";DELETE FROM `classificacao_comercial` WHERE `id` IN ('30.01', '30.01.01');" &
                  "INSERT INTO `classificacao_comercial` (`id`, `descricao`, `consumidor`, `verificar_divida`, `prazo_urbano`, `prazo_rural`) VALUES ('30.01', 'LIGACAO NOVA', 1, 1, 3, 7), ('30.01.01', 'VISTORIA', 1, 0, 2, 5);" &
                  "INSERT INTO `configuracoes` (`nome`, `valor`) VALUES ('atendimento.ImprimeProtocolo', 'S'), ('os.abertura.imprimirDocumentos', 'S'), " &
                  "('sistema.rpt.TermoDoacao', 'TermoDoacao_PRITAVEX.rpt'), ('sistema.rpt.AutorizacaoDebitoCC', 'AutorizacaoDebito.rpt')")
        ' One Tela carries two handlers: the voting-place form, which the counter opens first, and
        ' the nova ligação form.
        Dim tela As New Tela
        ' Collects the questions answered with Yes after ResponderSim is armed.
        Dim confirmacoes As New List(Of String)
        Dim uc As String = ""
        Dim termo As List(Of String) = Nothing
        ' Fills the missing voting place and saves it, which produces the "Local de votação
        ' gravado" message.
        tela.AoAbrir("frmCadastroLocalVotacao", Sub(f)
                                                    Tela.Campo(f, "cmbLocalVotacao").Text = "ESCOLA DA COOPERATIVA T"
                                                    Tela.Clicar(f, "btSalvar")
                                                End Sub)
        ' Zone 1, book 5 and account 777 are stored zero-padded as "00105000777".
        tela.AoAbrir("frmAtendimentoNovaLigacao", Sub(f)
                                                       Tela.Clicar(f, "rbDoacaoAceito")
                                                       Campo(f, "txtZona").Text = "1"
                                                       Campo(f, "txtLivro").Text = "5"
                                                       Campo(f, "txtConta").Text = "777"
                                                       Escolher(f, "cbDataVencimento", "10")
                                                       CType(Campo(f, "TabControl1"), TabControl).SelectedTab = Campo(f, "TabPageUC")
                                                       PesquisarEEscolher(f, "btPesqEnderecoUc", "RUA DAS FLORES T")
                                                       ' The house number entered here, 55, is the one
                                                       ' stored as numero.
                                                       Campo(f, "txtNumeroUc").Text = "55"
                                                       ' A entrega no endereço da UC: a caixa, marcada ao abrir, é desmarcada e marcada de novo.
                                                       CType(Campo(f, "chkUsarEnderecoUc"), CheckBox).Checked = False
                                                       ' Assigning True to a box that is already checked
                                                       ' raises no CheckedChanged, hence the uncheck first.
                                                       ' Checking it again copies the UC address, now
                                                       ' filled, into the delivery fields (endereco_entrega
                                                       ' 9501).
                                                       CType(Campo(f, "chkUsarEnderecoUc"), CheckBox).Checked = True
                                                       ' Stores codigo_cnae '4711-3/02'.
                                                       PesquisarEEscolher(f, "btPesquisarCnae", "COMERCIO VAREJISTA")
                                                       Escolher(f, "cbTensao", "220")
                                                       ' Trifásico tem uma só fase de ligação, já escolhida.
                                                       Escolher(f, "cbFase", "Trifásico")
                                                       ' Trifásico needs no phase choice, so conjunto is
                                                       ' the next field set.
                                                       Escolher(f, "cmbConjunto", "CJT")
                                                       Campo(f, "txtAgencia").Text = "0001"
                                                       Campo(f, "txtContaCorrente").Text = "12345-6"
                                                       ' A single save must pass every check, since all
                                                       ' required fields and a free ZLC are set above.
                                                       Tela.Clicar(f, "btSalvar")
                                                       ' O termo de doação abre sem ShowDialog.
                                                       termo = Application.OpenForms.OfType(Of Apoio.UI.frmRelatorio)().Where(Function(r) r.Visible).Select(Function(r) r.cryRpt.Name).ToList()
                                                       ' After a successful save the code field holds the
                                                       ' new hookup id, which the database checks below
                                                       ' use.
                                                       uc = Campo(f, "txtCodigoUC").Text
                                                       ' Save is disabled after success, so the same
                                                       ' request cannot be saved twice.
                                                       Assert.False(Campo(f, "btSalvar").Enabled)
                                                       f.Close()
                                                   End Sub)
        ' Shared global flags that turn on the cooperative and voting-place rules. They are reset
        ' in Finally so a failure cannot leak them into other tests.
        classPrincipal.cooperativa = True
        classPrincipal.cooperativa_localvotacao = True
        Dim protocolo As String
        Try
            ' NaMesa drives the counter form and returns the protocol number it created. The first
            ' menu click meets the debt question with the default No and is refused. The second
            ' click comes after Yes is armed and opens the voting place and then this form.
            protocolo = AtendimentoServicosTestes.NaMesa(amb, tela, Sub(frm)
                                                                        ' A pergunta da dívida respondida com o botão padrão (Não) recusa o serviço.
                                                                        Tela.Clicar(frm, "mnuSolicitacaoServicos3001")
                                                                        ' From here questions are answered Yes and recorded
                                                                        ' in confirmacoes.
                                                                        Tela.ResponderSim(confirmacoes)
                                                                        Tela.Clicar(frm, "mnuSolicitacaoServicos3001")
                                                                    End Sub, 0, "ROSA COOPERADA")
        Finally
            ' Always runs, including when NaMesa throws.
            classPrincipal.cooperativa = False
            classPrincipal.cooperativa_localvotacao = False
        End Try
        Dim divida = "O consumidor possui dívidas ativas!" & vbCrLf & vbCrLf & "Deseja, mesmo assim, executar o serviço selecionado?"
        ' The menu is clicked twice, yet each list holds the debt question only once.
        Assert.Equal({divida}, confirmacoes)
        ' Order of messages: the debt question, the voting place saved, then the OS confirmation
        ' that comes from saving the form.
        Assert.Equal({divida, "Local de votação gravado com sucesso!", "Ordem de Serviço registrada com sucesso!" & vbCrLf & vbCrLf & "Aguarde a impressão dos documentos."}, tela.Mensagens)
        ' The voting place is stored for this consumer.
        Assert.Equal("ESCOLA DA COOPERATIVA T|" & consumidor, amb.Valor("SELECT CONCAT_WS('|', `descricao_local_votacao`, `id_consumidor`) FROM `eleicao_local` WHERE `id_consumidor` = " & consumidor))
        ' amb.Valor joins columns with tabs. Among the values: zlc 00105000777, default bank 9502
        ' with its display text, class 101 with tariff 9501, situacao 'D', fase_ligacao 'ABCN' and
        ' tipo_fase 'T' from Trifásico, dia_vencimento 10, and doação 'A' with the three material
        ' flags at 1.
        Assert.Equal(String.Join(vbTab, {CStr(consumidor), "00105000777", "9502", "BANCO PADRAO T (341)", "0001", "12345-6", "B", "101", "9501", "ROSA COOPERADA T", "529.982.247-25", "D", "F",
                                         "9501", "RUA DAS FLORES T", "55", "9501", "RUA DAS FLORES T", "A", "ABCN", "T", "220", "R", "10", "A", "1", "1", "1", "9501", "4711-3/02", "Casado", "9501", "SSP"}),
                     amb.Valor("SELECT `id_consumidor`, `zlc`, `id_banco`, `descricao_banco`, `agencia`, `conta_corrente`, `grupo`, `id_classe`, `id_classe_tarifaria`, `nome`, `cpf_cnpj`, `situacao`, `tipo`, " &
                               "`id_endereco`, `endereco`, `numero`, `id_endereco_entrega`, `endereco_entrega`, `tipo_ligacao`, `fase_ligacao`, `tipo_fase`, `tensao`, `regiao`, `dia_vencimento`, " &
                               "`doacao_material`, `doacao_material_ramal`, `doacao_material_padrao`, `doacao_material_kit`, `id_agrupamento`, `codigo_cnae`, `estado_civil`, `id_nacionalidade`, `orgao_expedicao` " &
                               "FROM `uc_nova_ligacao` WHERE `id` = '" & uc & "'"))
        ' DISTINCT collapsing to the new id means every load row of the consumer was linked to the
        ' pending UC.
        Assert.Equal(uc, amb.Valor("SELECT GROUP_CONCAT(DISTINCT `id_uc`) FROM `carga` WHERE `id_consumidor` = " & consumidor))
        ' Events ordered by sub-protocol: protocol open (empty code, I), 30.01 open and close,
        ' 30.01.01 open and close, protocol close (empty code, F).
        Assert.Equal(":I,30.01:I,30.01:F,30.01.01:I,30.01.01:F,:F", amb.Valor("SELECT GROUP_CONCAT(`codigo_classificacao_comercial`, ':', `evento` ORDER BY `sub_protocolo`) FROM `atendimento_comercial` WHERE `protocolo` = " & protocolo))
        ' O consumidor virou sócio: a matrícula reservada e a OS marcada.
        Assert.Equal(amb.Valor("SELECT MAX(`id`) FROM `matricula`"), amb.Valor("SELECT `matricula` FROM `consumidor` WHERE `id` = " & consumidor))
        ' Rows come back separated by LF and columns by tabs.
        Dim os = amb.Valor("SELECT `id_sub`, `id_class_comercial`, `id_sub_parent`, `uc_nova_ligacao`, `id_consumidor`, `id_reclamante`, `id_uc`, `ti`, `prazo`, `consumidor_novo_socio`, `solicitante`, `status` " &
                           "FROM `os` WHERE `id` = " & protocolo & " ORDER BY `id_sub`").Split(ControlChars.Lf)
        ' s is id_sub of the 30.01 OS, the first row.
        Dim s = os(0).Split(ControlChars.Tab)(0)
        ' The inspection sub-OS has id_sub s + 2 and parent s. Deadlines 7 and 5 are the rural
        ' ones, matching regiao 'R'. Only the main OS is flagged consumidor_novo_socio.
        Assert.Equal({String.Join(vbTab, {s, "30.01", "NULL", "1.0000", CStr(consumidor), "0", uc, "R", "7", "1.0000", "ROSA COOPERADA T", "Incluída"}),
                      String.Join(vbTab, {CStr(CInt(s) + 2), "30.01.01", s, "1.0000", CStr(consumidor), "0", uc, "R", "5", "NULL", "ROSA COOPERADA T", "Incluída"})}, os)
        ' A confirmação da dívida fica no histórico das OS do protocolo.
        Assert.Equal("O usuário `" & classPrincipal.usuario.nome & "` permitiu a execução do serviço `30.01` para o consumidor de código " & consumidor & ", o qual possui uma dívida ativa de R$ " & Format(100.5, "Standard") & ".",
                     amb.Valor("SELECT `historico` FROM `os_historico` WHERE `id_atendimento` = " & protocolo))
        ' Only the donation term is open as a visible report window. The other reports go through
        ' tela.Relatorios.
        Assert.Equal({"TermoDoacao_PRITAVEX.rpt"}, termo)
        ' Print order after save. OrdemServico.rpt appears twice, once for each OS.
        Assert.Equal({"ProtocoloAtendimento.rpt", "OrdemServico.rpt", "croquiOS.rpt.rpt", "CargaInstalada.rpt", "OrdemServico.rpt", "ReprovacaoVistoriaNovaLigacao.rpt", "AutorizacaoDebito.rpt", "ContratoNovaLigacao.rpt"},
                     tela.Relatorios.Select(Function(r) r.Name))

        ' A conclusão da ligação nova (aberta da lista de OS) acha a unidade em ligação e a vistoria em aberto.
        Dim conclusao As New Tela
        ' A separate Tela, so its Mensagens reflect only the conclusion form.
        conclusao.Executar(Sub()
                               amb.UsarEmpresa()
                               ' The conclusion form is opened with the protocol and the id_sub of
                               ' the main 30.01 OS.
                               Dim frm = Tela.Mostrar(New frmOrdemServicoConclusaoNovaLigacao(protocolo, CInt(s)))
                               ' Tela.Texto joins the fields with "|". Zone, book and account are
                               ' read back from "00105000777" as 001, 05 and 000777.
                               Assert.Equal("001|05|000777|Trifásico|220", Tela.Texto(frm, "txtZona", "txtLivro", "txtConta", "cmbFase", "cmbTensao"))
                               ' The single open inspection is the 30.01.01 sub-OS.
                               Assert.Single(CType(Tela.Campo(frm, "lvVistorias"), ListView).Items)
                           End Sub)
        ' The conclusion form must not have recorded any message.
        Assert.Empty(conclusao.Mensagens)
    End Sub

    ''' <summary>
    ''' O salvar recusa, um a um e na ordem em que o atendente os encontra, os campos que faltam e o Zona-Livro-Conta em uso;
    ''' o lembrete da doação (ligação rural do grupo B) respondido com Sim volta à aba do consumidor. Nada é gravado.
    ''' </summary>
    <Fact>
    Public Sub SalvarRecusaOQueFaltaEOZonaLivroContaEmUso()
        ' A consumer with only name and CPF, so marital status, RG, issuing body and nationality
        ' each block the save in turn.
        Dim consumidor = amb.Inserir("INSERT INTO `consumidor` (`nome`, `cpf_cnpj`) VALUES ('PEDRO SEM DADOS T', '529.982.247-25')")
        ' The existing UC takes ZLC 00106000888 and the pending hookup takes 00106000889, so
        ' accounts 888 and 889 in zone 1, book 6 each hit a different in-use message.
        amb.Valor(DadosComuns & ";INSERT INTO `uc` (`nome`, `zlc`) VALUES ('OUTRA UC T', '00106000888'); INSERT INTO `uc_nova_ligacao` (`nome`, `zlc`) VALUES ('OUTRA LIGACAO T', '00106000889')")
        ' Receives the donation question answered Yes. It does not appear in recusas.Mensagens.
        Dim perguntas As New List(Of String)
        ' Sixteen saves: one is stopped by the donation question, and each of the other fifteen
        ' yields, in order, one message of the list checked after the form closes.
        Dim recusas = Abrir(Sub(f)
                             Dim salvar = Sub() Tela.Clicar(f, "btSalvar")
                             ' With nothing filled, one message lists zone, book and account
                             ' together.
                             salvar()
                             Campo(f, "txtZona").Text = "1"
                             Campo(f, "txtLivro").Text = "6"
                             Campo(f, "txtConta").Text = "888"
                             ' Rural region; the form's default group B then makes the donation
                             ' reminder apply.
                             Escolher(f, "cbRegiao", "Rural")
                             Dim abas As TabControl = Campo(f, "TabControl1")
                             ' Leaving the UC tab selected makes the return to the consumer tab
                             ' visible.
                             abas.SelectedTab = Campo(f, "TabPageUC")
                             Tela.ResponderSim(perguntas)
                             ' Yes to "rever a opção" stops the save and selects
                             ' TabPageConsumidor.
                             salvar()
                             Assert.Same(Campo(f, "TabPageConsumidor"), abas.SelectedTab)
                             ' Choosing an answer to the donation keeps the question from coming
                             ' back, so perguntas ends with one entry.
                             Tela.Clicar(f, "rbDoacaoNaoAceito")
                             salvar()
                             Escolher(f, "cmbEstadoCivil", "Solteiro")
                             salvar()
                             Campo(f, "txtRg").Text = "1234"
                             salvar()
                             Campo(f, "txtEmissorRG").Text = "SSP"
                             salvar()
                             Escolher(f, "cmbNacionalidade", "09501 - BRASILEIRA T")
                             ' Account 888 matches the existing UC: the first in-use message.
                             salvar()
                             Campo(f, "txtConta").Text = "889"
                             ' Account 889 matches the pending hookup: the variant "em processo de
                             ' Nova Ligação".
                             salvar()
                             Campo(f, "txtConta").Text = "890"
                             ' 890 is free, and the next missing field is the due day.
                             salvar()
                             Escolher(f, "cbDataVencimento", "20")
                             ' Sem endereço, o salvar abre a pesquisa de logradouros.
                             salvar()
                             ' The save that found no UC address left the street lookup open, and
                             ' here it is answered.
                             Assert.Single(Tela.Pesquisar("RUA DAS FLORES T", 0))
                             Tela.Escolher(0)
                             ' With the address set, CNAE is the next missing field.
                             salvar()
                             PesquisarEEscolher(f, "btPesquisarCnae", "COMERCIO VAREJISTA")
                             salvar()
                             Escolher(f, "cbTensao", "220")
                             salvar()
                             Escolher(f, "cbFase", "Monofásico")
                             salvar()
                             Escolher(f, "cbFaseLigacao", "BN")
                             ' A caixa marcada ao abrir copiou a entrega ainda vazia.
                             salvar()
                             ' Unchecking and checking again copies the UC address into the
                             ' delivery fields, which the earlier save found empty.
                             CType(Campo(f, "chkUsarEnderecoUc"), CheckBox).Checked = False
                             CType(Campo(f, "chkUsarEnderecoUc"), CheckBox).Checked = True
                             ' Everything else is set, and the only refusal left is the missing
                             ' load.
                             salvar()
                             ' A carga cadastrada volta pela rotina que frmLevantamentoCarga chama pelo nome.
                             InserirCarga("id_consumidor", consumidor)
                             ' Called by name, the way frmLevantamentoCarga reloads it. The load
                             ' inserted just above appears as two rows without another save, so
                             ' nothing gets written.
                             CallByName(f, "AtualizaCarga", CallType.Method)
                             Assert.Equal(2, CType(Campo(f, "lvCarga"), ListView).Items.Count)
                         End Sub, "2024000004", 0, consumidor, 0, "C", True, 0)
        Dim emUso = "O Zona-Livro-Conta informado já está em uso por outra UC"
        ' The donation question is asked exactly once.
        Assert.Equal({"Atenção:" & vbCrLf & vbCrLf & "Essa ligação pode optar pela doação de materiais através da Res. 488/12." & vbCrLf & vbCrLf & "Deseja rever a opção?"}, perguntas)
        Assert.Equal({"Preencha o(s) campo(s) a seguir:" & vbCrLf & vbCrLf & "- Zona" & vbCrLf & "- Livro" & vbCrLf & "- Conta" & vbCrLf,
                      "Por favor, selecione o estado civil do consumidor!", "Por favor, informe o RG!", "Por favor, informe o órgão emissor do RG do consumidor!",
                      "Por favor, selecione a nacionalidade do consumidor!",
                      emUso & "." & vbCrLf & vbCrLf & "Verifique antes de continuar.", emUso & ", em processo de Nova Ligação." & vbCrLf & vbCrLf & "Verifique antes de continuar.",
                      "Selecione o dia de vencimento da fatura!", "Selecione o endereço da unidade consumidora!", "Por favor, informe o CNAE!", "Selecione a tensão!",
                      "Selecione o tipo de fase!", "Selecione a fase de ligação!", "Selecione o endereço de entrega de fatura!",
                      "É necessário informar a carga instalada para solicitar uma nova ligação!"}, recusas.Mensagens)
        ' Nothing was saved: no pending hookup for this consumer and no OS under protocol
        ' 2024000004.
        Assert.Equal("0|0", amb.Valor("SELECT CONCAT_WS('|', (SELECT COUNT(*) FROM `uc_nova_ligacao` WHERE `id_consumidor` = " & consumidor & "), (SELECT COUNT(*) FROM `os` WHERE `id` = 2024000004))"))
    End Sub

End Class
