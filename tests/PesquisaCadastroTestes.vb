Imports Modulos

''' <summary>
''' As pesquisas de Cadastro.UI (modPesquisaSimples, modPesquisaUnion, PesquisarConsumidor) e de Medicao.UI
''' (modPesquisa): cada uma acha a linha pelos critérios que as telas passam e a devolve ao método da tela, pela
''' tela do programa que a abre ou, quando essa ainda não está no programa, por uma tela com o mesmo método.
''' </summary>
<Collection("MelreLia")>
Public Class PesquisaCadastroTestes

    ''' <summary>
    ''' The environment arrives through the constructor; its Esquema names the schema that the setup
    ''' SQL runs against, and UsarEmpresa is called inside each Executar body before a form opens.
    ''' </summary>
    Private ReadOnly amb As Ambiente

    Public Sub New(amb As Ambiente)
        Me.amb = amb
    End Sub

    ''' <summary>Tela que abre as pesquisas como frmTransfLigacao e as conclusões de OS, com os métodos delas.</summary>
    Public Class TelaChamadora
        Inherits Form

        ''' <summary>
        ''' Each callback below appends one line here, so a test can assert which method the search
        ''' invoked, with which arguments, and in what order.
        ''' </summary>
        Public ReadOnly Recebidos As New List(Of String)

        ''' <summary>
        ''' The thirteen parameters take the columns of the consumer/claimant union search, and the
        ''' last one is the type letter ('C' or 'R' in the expectations). String.Join writes the
        ''' Integer id as text, and empty strings leave bars side by side, as in "602|BRUNO
        ''' COSTA|98765432100||||||||||C".
        ''' </summary>
        Public Sub LocalizarConsumidor(ByVal pId As Integer, ByVal pNome As String,
                                       ByVal pCpfCnpj As String, ByVal pRg As String,
                                       ByVal pMatricula As String, ByVal pEndereco As String,
                                       ByVal pNumero As String, ByVal pCep As String,
                                       ByVal pBairro As String, ByVal pDistrito As String,
                                       ByVal pMunicipio As String, ByVal pUf As String,
                                       ByVal pTipo As String)
            ' Storing all thirteen values in one joined line lets a single assert check the
            ' position of every column.
            Recebidos.Add(String.Join("|", pId, pNome, pCpfCnpj, pRg, pMatricula, pEndereco, pNumero, pCep, pBairro, pDistrito, pMunicipio, pUf, pTipo))
        End Sub

        ''' <summary>
        ''' The id is received as Double, yet 701 shows up as "transferencia 701" with no decimal
        ''' part.
        ''' </summary>
        Public Sub Localizar(ByVal id As Double)
            Recebidos.Add("transferencia " & id)
        End Sub

        ''' <summary>
        ''' Unlike Localizar and LocalizarTransformador, this callback takes an Integer.
        ''' </summary>
        Public Sub LocalizarRamal(ByVal pIdRamal As Integer)
            Recebidos.Add("ramal " & pIdRamal)
        End Sub

        Public Sub LocalizarTransformador(ByVal id As Double)
            Recebidos.Add("transformador " & id)
        End Sub
    End Class

    <Fact>
    Public Sub UnidadeConsumidoraEscolhidaVoltaAoRelatorio()
        ' Only three units remain. 501 and 502 are on rota 3 and 503 on rota 7, and only 501 and
        ' 503 contain SILVA, so the plain search finds 501 and 503 while the one restricted to
        ' rota 3 finds 501 alone.
        Ambiente.Sql("DELETE FROM `uc`;" &
                     "INSERT INTO `uc` (`id`, `zlc`, `nome`, `sequencia`, `rota`, `grupo`, `cpf_cnpj`) VALUES " &
                     "(501, '00101000501', 'JOANA SILVA', 10, 3, 'B', '11122233344'), (502, '00101000502', 'PEDRO SOUZA', 20, 3, 'B', '22233344455'), " &
                     "(503, '00107000503', 'MARIA SILVA', 30, 7, 'B', '33344455566')", amb.Esquema)
        ' Mensagens is checked after Executar returns, so any message raised during the run fails
        ' the test.
        Dim tela As New Tela
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          ' The report is opened through Tela.Mostrar, and its button then brings
                          ' up the search dialog that is read next.
                          Dim frm = Tela.Mostrar(New frmRelatorioUnidadeConsumidora)

                          ' As colunas de MelreLia.modPesquisa, lidas pelo relatório.
                          Tela.Campo(frm, "btPesquisarUC").PerformClick()
                          ' The grid of the open search dialog is read so that its headers can be
                          ' compared with the seven modPesquisa columns.
                          Dim grade As DataGridView = Tela.Campo(Tela.Aberto("frmPesquisaSimples"), "dtgResultado")
                          ' Cells 0, 2 and 6 are Código, Nome and Cpf/Cnpj in the header list
                          ' below, so "501|JOANA SILVA|11122233344" is id, name and CPF; PEDRO
                          ' SOUZA (502) is absent because "silva" does not match him.
                          Assert.Equal({"501|JOANA SILVA|11122233344", "503|MARIA SILVA|33344455566"}, Tela.Pesquisar("silva", 0, 2, 6))
                          Assert.Equal({"Código", "ZLC", "Nome", "Sequência", "Rota", "Grupo", "Cpf/Cnpj"}, grade.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.HeaderText))
                          ' Index 1 is the second row, MARIA SILVA (503), which must then fill the
                          ' report's code and name boxes.
                          Tela.Escolher(1)
                          Assert.Equal("503|MARIA SILVA", Tela.Texto(frm, "txtCodigoUC", "txtNomeUC"))

                          ' PesquisarUnidadeConsumidora (frmTransfLigacao) com o critério do chamador.
                          Cadastro.UI.modPesquisaSimples.PesquisarUnidadeConsumidora(frm, "LocalizarUC", "`rota` = 3")
                          ' The caller's criterion "`rota` = 3" is applied together with the typed
                          ' text, so 503 (rota 7) drops out and only 501 remains.
                          Assert.Equal({"501|JOANA SILVA"}, Tela.Pesquisar("silva", 0, 2))
                          Tela.Escolher(0)
                          ' The second choice overwrites the same two boxes, which shows that the
                          ' callback named "LocalizarUC" is the one filling them.
                          Assert.Equal("501|JOANA SILVA", Tela.Texto(frm, "txtCodigoUC", "txtNomeUC"))
                          frm.Close()
                      End Sub)
        Assert.Empty(tela.Mensagens)
    End Sub

    <Fact>
    Public Sub TransferenciaPesquisadaSoEntreAsDeTipoD()
        ' Both rows have the same name and differ only in tipo_reg, so a result containing only
        ' 701 proves that the p4 criterion is applied on top of the typed text.
        Ambiente.Sql("DELETE FROM `uc_transf`;" &
                     "INSERT INTO `uc_transf` (`id`, `zlc`, `nome`, `tipo_reg`) VALUES (701, '00101000701', 'CARLOS DIAS', 'D'), (702, '00101000702', 'CARLOS DIAS', 'O')", amb.Esquema)
        ' The variable is declared outside the lambda so that Recebidos can still be asserted
        ' after Executar returns.
        Dim chamadora As TelaChamadora = Nothing
        Dim tela As New Tela
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          chamadora = New TelaChamadora
                          chamadora.Show()
                          ' Como frmTransfLigacao.btPesquisar_Click.
                          Dim pesquisa As New Apoio.UI.frmPesquisaSimples
                          ' The dialog is configured through its p-properties before Show: the
                          ' form to call back, the name of the method to invoke on it, the table,
                          ' the extra SQL criterion, and the three column sets taken from
                          ' modPesquisaSimples.
                          pesquisa.p1FormOrigem = chamadora
                          pesquisa.p2MetodoOrigem = "Localizar"
                          pesquisa.p3Tabela = "`uc_transf`"
                          pesquisa.p4CriterioOpcional = "`tipo_reg` = 'D'"
                          pesquisa.p6Colunas = Cadastro.UI.modPesquisaSimples.p6_uc_transf_colunas
                          pesquisa.p7ColunasLista = Cadastro.UI.modPesquisaSimples.p7_uc_transf_colunasLista
                          pesquisa.p8ColunasFiltro = Cadastro.UI.modPesquisaSimples.p8_uc_transf_colunasFiltro
                          pesquisa.p9RetornarResultado = True
                          ' Show receives the caller as owner, as in the screen it imitates.
                          pesquisa.Show(chamadora)
                          Assert.Equal({"701|CARLOS DIAS"}, Tela.Pesquisar("carlos", 0, 2))
                          Tela.Escolher(0)
                      End Sub)
        ' There is exactly one entry, so the choice invoked Localizar once, with 701.
        Assert.Equal({"transferencia 701"}, chamadora.Recebidos)
        Assert.Empty(tela.Mensagens)
    End Sub

    <Fact>
    Public Sub ConsumidorOuReclamanteVoltaComAsTrezeColunasEOTipo()
        ' Consumer 601 has every column filled and 602 has only the first three, while reclamante
        ' reuses id 601 under another name, so the union has to keep the two 601 rows apart by
        ' their type letter.
        Ambiente.Sql("DELETE FROM `consumidor`; DELETE FROM `reclamante`;" &
                     "INSERT INTO `consumidor` (`id`, `nome`, `cpf_cnpj`, `rg`, `matricula`, `endereco`, `numero`, `cep`, `bairro`, `distrito`, `municipio`, `uf`) VALUES " &
                     "(601, 'ANA LIMA', '12345678909', '1234567', 77, 'RUA DAS FLORES', '10', '13000-000', 'CENTRO', 'SEDE', 'CIDADE', 'SP'), " &
                     "(602, 'BRUNO COSTA', '98765432100', NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL);" &
                     "INSERT INTO `reclamante` (`id`, `nome`, `cpf_cnpj`) VALUES (601, 'ANA LIMA PEREIRA', '11144477735')", amb.Esquema)
        Dim chamadora As TelaChamadora = Nothing
        Dim tela As New Tela
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          chamadora = New TelaChamadora
                          chamadora.Show()
                          ' Como frmTransfLigacao.LocalizarUC e frmTestes.ImportarPlanilhaMedidores.
                          Cadastro.UI.modPesquisaUnion.PesquisarConsumidorReclamante(chamadora, "LocalizarConsumidor", "consumidor", "reclamante", "", "", Nothing)
                          ' Columns 0, 1 and 12 give id, name and type letter; "lima" matches ANA
                          ' LIMA in consumidor and ANA LIMA PEREIRA in reclamante, with the
                          ' consumer row listed first.
                          Assert.Equal({"601|ANA LIMA|C", "601|ANA LIMA PEREIRA|R"}, Tela.Pesquisar("lima", 0, 1, 12))
                          ' Choosing the claimant row makes it the first entry of Recebidos, with
                          ' empty fields between its CPF and the 'R'.
                          Tela.Escolher(1)
                          Cadastro.UI.modPesquisaUnion.PesquisarConsumidorReclamante(chamadora, "LocalizarConsumidor", "consumidor", "reclamante", "", "", Nothing)
                          ' With two words, only rows matching both survive; 1234567 is consumer
                          ' 601's rg, so the claimant row, which has no rg, is dropped.
                          Assert.Equal({"601|ANA LIMA|C"}, Tela.Pesquisar("lima 1234567", 0, 1, 12))
                          Tela.Escolher(0)
                          ' Os nulos chegam como texto vazio.
                          Cadastro.UI.modPesquisaUnion.PesquisarConsumidorReclamante(chamadora, "LocalizarConsumidor", "consumidor", "reclamante", "", "", Nothing)
                          ' Bruno's NULL columns must reach the callback as empty strings, which
                          ' gives nine empty fields between his CPF and the final 'C'.
                          Assert.Equal({"602|BRUNO COSTA|C"}, Tela.Pesquisar("bruno", 0, 1, 12))
                          Tela.Escolher(0)
                      End Sub)
        ' The order follows the three choices: claimant 601, then consumer 601 with all thirteen
        ' values (matricula 77 as "77"), then consumer 602.
        Assert.Equal({"601|ANA LIMA PEREIRA|11144477735||||||||||R",
                      "601|ANA LIMA|12345678909|1234567|77|RUA DAS FLORES|10|13000-000|CENTRO|SEDE|CIDADE|SP|C",
                      "602|BRUNO COSTA|98765432100||||||||||C"}, chamadora.Recebidos)
        Assert.Empty(tela.Mensagens)
    End Sub

    <Fact>
    Public Sub FichaDeMatriculaPesquisaNaTabelaDoTipoEscolhido()
        ' Ids 42 and 43 sit in different tables and both names contain "jose", so each radio
        ' choice must return only the row from its own table.
        Ambiente.Sql("DELETE FROM `consumidor`; DELETE FROM `reclamante`;" &
                     "INSERT INTO `consumidor` (`id`, `nome`, `cpf_cnpj`) VALUES (42, 'JOSE DA SILVA', '12345678909');" &
                     "INSERT INTO `reclamante` (`id`, `nome`, `cpf_cnpj`) VALUES (43, 'JOSE DE SOUZA', '11144477735')", amb.Esquema)
        Dim tela As New Tela
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          Dim frm = Tela.Mostrar(New frmRelFichaMatricula)

                          ' The radio button is set before the click because the search table
                          ' follows the selected type.
                          Tela.Campo(frm, "rbReclamante").Checked = True
                          Tela.Campo(frm, "btPesquisar").PerformClick()
                          Assert.Equal({"43|JOSE DE SOUZA"}, Tela.Pesquisar("jose", 0, 1))
                          Tela.Escolher(0)
                          ' The code box shows the id padded to five digits (43 becomes "00043"),
                          ' while the search row carries it unpadded.
                          Assert.Equal("00043|JOSE DE SOUZA", Tela.Texto(frm, "txtCodigo", "txtNome"))

                          Tela.Campo(frm, "rbConsumidor").Checked = True
                          Tela.Campo(frm, "btPesquisar").PerformClick()
                          Assert.Equal({"42|JOSE DA SILVA"}, Tela.Pesquisar("jose", 0, 1))
                          Tela.Escolher(0)
                          Assert.Equal("00042|JOSE DA SILVA", Tela.Texto(frm, "txtCodigo", "txtNome"))
                          frm.Close()
                      End Sub)
        Assert.Empty(tela.Mensagens)
    End Sub

    <Fact>
    Public Sub EnderecoEscolhidoVoltaComoOrigemOuDestinoDaTransferencia()
        ' Street 11 has one unit (801) pointing to it and street 12 has none, so only the origin
        ' lookup can list a unit.
        Ambiente.Sql("DELETE FROM `logra_rua`; DELETE FROM `uc`; DELETE FROM `uc_nova_ligacao`;" &
                     "INSERT INTO `logra_rua` (`id`, `descricao`, `descricao_bairro`, `descricao_distrito`, `descricao_municipio`, `descricao_uf`, `cep`) VALUES " &
                     "(11, 'RUA DAS FLORES', 'CENTRO', 'SEDE', 'CIDADE', 'SP', '13000-000'), (12, 'AVENIDA BRASIL', 'JARDIM', 'SEDE', 'CIDADE', 'SP', '13000-100');" &
                     "INSERT INTO `uc` (`id`, `zlc`, `nome`, `id_endereco`) VALUES (801, '00101000801', 'LUCIA FLORES', 11)", amb.Esquema)
        Dim tela As New Tela
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          Dim frm = Tela.Mostrar(New frmFerramentasTransferenciaEndereco)

                          Tela.Campo(frm, "btLocalizarEnderecoOrigem").PerformClick()
                          ' Columns 0, 1 and 2 are id, street and neighbourhood.
                          Assert.Equal({"11|RUA DAS FLORES|CENTRO"}, Tela.Pesquisar("flores", 0, 1, 2))
                          Tela.Escolher(0)
                          ' Picking the origin fills six boxes from the single logra_rua row,
                          ' including CEP, city and UF, which are not among the compared columns.
                          Assert.Equal("11|RUA DAS FLORES|13000-000|CENTRO|CIDADE|SP",
                                       Tela.Texto(frm, "txtCodigoEnderecoOrigem", "txtLogradouroEnderecoOrigem", "txtCepEnderecoOrigem", "txtBairroEnderecoOrigem", "txtMunicipioEnderecoOrigem", "txtUfEnderecoOrigem"))
                          ' Picking the origin also lists the units at that address; only 801 has
                          ' id_endereco 11.
                          Assert.Equal({"801"}, CType(Tela.Campo(frm, "ListView1"), ListView).Items.Cast(Of ListViewItem).Select(Function(i) i.Text))

                          Tela.Campo(frm, "btLocalizarEnderecoDestino").PerformClick()
                          ' "13000-1" matches street 12's CEP 13000-100 but not 13000-000, so the
                          ' search also looks at the CEP even though it is not a compared column.
                          Assert.Equal({"12|AVENIDA BRASIL|JARDIM"}, Tela.Pesquisar("13000-1", 0, 1, 2))
                          Tela.Escolher(0)
                          Assert.Equal("12|AVENIDA BRASIL", Tela.Texto(frm, "txtCodigoEnderecoDestino", "txtLogradouroEnderecoDestino"))
                          ' Picking the destination must leave the origin fields as they were.
                          Assert.Equal("11", Tela.Campo(frm, "txtCodigoEnderecoOrigem").Text)
                          frm.Close()
                      End Sub)
        Assert.Empty(tela.Mensagens)
    End Sub

    <Fact>
    Public Sub FornecedorPesquisadoNoAlmoxarifadoVoltaAAfericao()
        ' Integracao is called for "veiculos" before anything else, and its return value is not
        ' used; the supplier rows go into the schema it returns for "almox".
        amb.Integracao("veiculos")
        ' Two suppliers, so that "metrologia" selects exactly one.
        Ambiente.Sql("INSERT INTO `fornecedor` (`id`, `nome`) VALUES (9631, 'LABORATORIO DE METROLOGIA'), (9632, 'OFICINA ELETRICA')", amb.Integracao("almox"))
        ' Only OS 2024000901 is deleted before it is inserted again, which keeps the other OS
        ' rows; comunicacao is emptied entirely.
        Ambiente.Sql("DELETE FROM `os` WHERE `id` = 2024000901; DELETE FROM `comunicacao`;" &
                     "INSERT INTO `os` (`id`, `id_sub`, `data`, `id_class_comercial`, `id_uc`, `id_consumidor`, `nome`) VALUES (2024000901, 1, '2024-06-03 09:00:00', '30.07', 901, 902, 'RITA')", amb.Esquema)
        Dim tela As New Tela
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          ' The form is opened for protocol 2024000901, sub 1, the OS inserted
                          ' above.
                          Dim frm = Tela.Mostrar(New frmAfericaoMedidor(2024000901, 1))

                          Tela.Campo(frm, "btLocalizarFornecedor").PerformClick()
                          Assert.Equal({"9631|LABORATORIO DE METROLOGIA"}, Tela.Pesquisar("metrologia", 0, 1))
                          Tela.Escolher(0)
                          Assert.Equal("9631|LABORATORIO DE METROLOGIA", Tela.Texto(frm, "txtIdFornecedor", "txtDescricaoFornecedor"))
                          frm.Close()
                      End Sub)
        Assert.Empty(tela.Mensagens)
    End Sub

    <Fact>
    Public Sub TrocaDeMedidorSoOfereceOsMedidoresVagos()
        ' "pesq-09" matches all three numbers and only 9692 has situacao 'I', so a result without
        ' 9692 shows that the search filters on situacao.
        Ambiente.Sql("INSERT INTO `medidor` (`id`, `numero`, `descricao_fabricante`, `situacao`, `fase_ligacao`) VALUES " &
                     "(9691, 'PESQ-091', 'FABRICANTE A', 'V', 'AN'), (9692, 'PESQ-092', 'FABRICANTE A', 'I', 'AN'), (9693, 'PESQ-093', 'FABRICANTE B', 'V', 'ABN')", amb.Integracao("medicao"))
        Ambiente.Sql("DELETE FROM `os` WHERE `id` = 2024000902; DELETE FROM `os_historico`;" &
                     "INSERT INTO `os` (`id`, `id_sub`, `data`, `id_class_comercial`, `id_uc`, `nome`, `prazo`) VALUES (2024000902, 1, '2024-06-03 09:00:00', '30.10', 903, 'RITA', 0)", amb.Esquema)
        Dim tela As New Tela
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          ' Here the protocol is passed as a string, whereas frmAfericaoMedidor
                          ' receives a number.
                          Dim frm = Tela.Mostrar(New frmOrdemServicoConclusaoTrocaMedidor("2024000902", 1))

                          Tela.Campo(frm, "btPesqMedidor").PerformClick()
                          Assert.Equal({"9691|PESQ-091", "9693|PESQ-093"}, Tela.Pesquisar("pesq-09", 0, 1))
                          ' Index 1 is PESQ-093 from FABRICANTE B, whose fase_ligacao is 'ABN'.
                          Tela.Escolher(1)
                          Assert.Equal("9693|PESQ-093|FABRICANTE B", Tela.Texto(frm, "txtCodigoMedidor", "txtNrMedidor", "txtMarca"))
                          ' chkFaseB ends up checked after choosing a meter whose fase_ligacao
                          ' 'ABN' contains B.
                          Assert.True(CType(Tela.Campo(frm, "chkFaseB"), CheckBox).Checked)
                          frm.Close()
                      End Sub)
        Assert.Empty(tela.Mensagens)
    End Sub

    <Fact>
    Public Sub RamalETransformadorAtivosVoltamAConclusaoDaLigacao()
        ' Each table has one active and one inactive row, and the active one is the first ramal
        ' but the second transformer, so the criterion, not the row order, decides which single
        ' row comes back.
        Ambiente.Sql("INSERT INTO `ramal` (`id`, `id_almox`, `descricao_almox`, `ativo`) VALUES (9641, 400, 'RAMAL DA PESQUISA 10MM', 1), (9642, 401, 'RAMAL DA PESQUISA 16MM', 0);" &
                     "INSERT INTO `transformador` (`id`, `id_almox`, `descricao_almox`, `ativo`) VALUES (9651, 500, 'TRAFO DA PESQUISA 15 KVA', 0), (9652, 501, 'TRAFO DA PESQUISA 30 KVA', 1)", amb.Integracao("medicao"))
        Dim chamadora As TelaChamadora = Nothing
        Dim tela As New Tela
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          chamadora = New TelaChamadora
                          chamadora.Show()
                          ' Como frmOrdemServicoConclusaoNovaLigacao.MedidorRamal.
                          Medicao.UI.modPesquisa.PesquisarRamal(chamadora, "LocalizarRamal", classPrincipal.strBD_Medicao, "`ativo` = 1")
                          ' The ramal search receives its criterion quoted ("`ativo` = 1")
                          ' together with the database named by classPrincipal.strBD_Medicao,
                          ' while the transformer search receives "ativo=1"; each must return only
                          ' the active row.
                          Assert.Equal({"9641|RAMAL DA PESQUISA 10MM"}, Tela.Pesquisar("ramal pesquisa", 0, 2))
                          Tela.Escolher(0)
                          Medicao.UI.modPesquisa.PesquisarTransformador(chamadora, "LocalizarTransformador", "ativo=1")
                          Assert.Equal({"9652|TRAFO DA PESQUISA 30 KVA"}, Tela.Pesquisar("trafo pesquisa", 0, 2))
                          Tela.Escolher(0)
                      End Sub)
        ' The two callbacks arrive in the order of the two choices, with Double ids written
        ' without decimals.
        Assert.Equal({"ramal 9641", "transformador 9652"}, chamadora.Recebidos)
        Assert.Empty(tela.Mensagens)
    End Sub

End Class
