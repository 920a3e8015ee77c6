Imports Modulos

''' <summary>
''' Medicao.UI.frmCadastroRamal: aberto pelo botão de ramal novo das telas de conclusão de OS (abertas como a lista
''' de OS as abre, New(protocolo, sub) e Show com dono), cria ou escolhe um ramal e o passa ao LocalizarRamal delas;
''' aberto por um formulário sem LocalizarRamal (o menu de cadastros), só cadastra. Bancos de medição e de
''' almoxarifado próprios.
''' </summary>
<Collection("MelreLia")>
Public Class RamalTestes
    Implements IDisposable

    ''' <summary>
    ''' Environment fixture shared through the collection, giving the schema, the integration banks
    ''' and the company choice.
    ''' </summary>
    Private ReadOnly amb As Ambiente
    ''' <summary>
    ''' Medicao bank name taken from amb.Integracao, used for the ramal and formacao rows.
    ''' </summary>
    Private ReadOnly medicao As String

    ''' <summary>
    ''' Points classPrincipal.strBancoDados at the test schema before any form reads it. It seeds
    ''' materials 7001 and 7002 in almox and formations 1 and 2 in medicao, and clears os, uc and
    ''' os_historico.
    ''' </summary>
    Public Sub New(amb As Ambiente)
        Me.amb = amb
        medicao = amb.Integracao("medicao")
        classPrincipal.strBancoDados = amb.Esquema
        Ambiente.Sql("INSERT INTO `material` (`id`, `descricao`, `unidade`) VALUES (7001, 'RAMAL CONCENTRICO 2X10', 'M'), (7002, 'RAMAL MULTIPLEX 3X16', 'M')", amb.Integracao("almox"))
        Ambiente.Sql("INSERT INTO `formacao` (`id`, `descricao`) VALUES (1, '2X10 MM2'), (2, '3X16 MM2')", medicao)
        Ambiente.Sql("DELETE FROM `os`; DELETE FROM `uc`; DELETE FROM `os_historico`", amb.Esquema)
    End Sub

    ''' <summary>
    ''' Runs after each test and clears os and uc, so the fixed ids 2024000501, 501 and 502 are free
    ''' for the next test.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Ambiente.Sql("DELETE FROM `os`; DELETE FROM `uc`", amb.Esquema)
    End Sub

    ''' <summary>Uma OS da UC 501 com a classificação dada, aberta pela tela de conclusão (Show com dono).</summary>
    Private Function AbrirConclusao(classificacao As String, abrir As Func(Of String, Integer, Form)) As Form
        ' Seeds OS 2024000501 sub 1 for unit 501 with the given classification pasted into the
        ' SQL. The caller must insert uc 501 first, and the form is then built from ("2024000501",
        ' 1).
        Ambiente.Sql("INSERT INTO `os` (`id`, `id_sub`, `data`, `id_class_comercial`, `id_uc`, `nome`, `solicitante`, `prazo`) " &
                     "VALUES (2024000501, 1, '2024-06-03 09:00:00', '" & classificacao & "', 501, 'JOSE DA SILVA', 'JOSE', 5)", amb.Esquema)
        amb.UsarEmpresa()
        Return Tela.Mostrar(abrir("2024000501", 1))
    End Function

    ''' <summary>Clica no ramal novo da conclusão; devolve o cadastro de ramal aberto.</summary>
    Private Shared Function AbrirCadastro(conclusao As Form) As Form
        ' Tela.Aberto looks the form up by name; the assertion fails the test if the click did not
        ' open the register.
        Tela.Campo(conclusao, "btNovoRamal").PerformClick()
        Dim cadastro = Tela.Aberto("frmCadastroRamal")
        Assert.NotNull(cadastro)
        Return cadastro
    End Function

    Private Shared Sub Escolher(cadastro As Form, idRamal As Integer)
        Dim lista As ListView = Tela.Campo(cadastro, "lvRamais")
        ' Single fails when no item, or more than one, has the plain id as text (801, not 00801).
        lista.Items.Cast(Of ListViewItem).Single(Function(i) i.Text = CStr(idRamal)).Selected = True
    End Sub

    Private Shared Sub Marcar(frm As Form, ParamArray nomes() As String)
        For Each nome In nomes
            CType(Tela.Campo(frm, nome), CheckBox).Checked = True
        Next
    End Sub

    ''' <summary>
    ''' One line per ramal, ordered by id, with tabs turned into "|". IFNULL shows a missing
    ''' formation as an empty field. With no rows the result is "", as asserted later.
    ''' </summary>
    Private Function Ramais() As String
        Return Ambiente.Sql("SELECT `id_almox`, `descricao_almox`, IFNULL(`descricao_formacao`, ''), `fase_a`, `fase_b`, `fase_c`, `fase_n`, " &
                            "`tipo_ligacao`, `ativo`, `situacao` FROM `ramal` ORDER BY `id`", medicao).Replace(ControlChars.Tab, "|")
    End Function

    <Fact>
    Public Sub RamalNovoESalvoEVoltaParaASubstituicaoDeRamal()
        Ambiente.Sql("INSERT INTO `uc` (`id`, `nome`, `id_ramal`) VALUES (501, 'JOSE DA SILVA', 0)", amb.Esquema)
        Dim tela As New Tela
        tela.Executar(Sub()
                          ' UC 501 has id_ramal 0, so the exchange conclusion starts with no ramal
                          ' to show.
                          Dim conclusao = AbrirConclusao("30.12.05", Function(p, s) New frmOrdemServicoConclusaoSubstRamal(p, s))
                          Dim cadastro = AbrirCadastro(conclusao)
                          Assert.True(CType(Tela.Campo(cadastro, "btSelecionar"), ToolStripButton).Visible)

                          ' O material vem da pesquisa de materiais do almoxarifado, que o devolve a LocalizarMaterial.
                          Tela.Campo(cadastro, "btPesqAlmox").PerformClick()
                          Tela.Pesquisar("multiplex")
                          Tela.Escolher(0)
                          Assert.Equal("RAMAL MULTIPLEX 3X16", Tela.Campo(cadastro, "txtDescricaoAlmox").Text)

                          ' Index 1 gives formation '3X16 MM2' and index 0 gives tipo 'A', which
                          ' the conclusion shows as "Aérea".
                          CType(Tela.Campo(cadastro, "cmbFormacao"), ComboBox).SelectedIndex = 1
                          CType(Tela.Campo(cadastro, "cmbTipoLigacao"), ComboBox).SelectedIndex = 0
                          ' Phases A, B and N are stored as 1|1|0|1 and come back to the
                          ' conclusion as "ABN".
                          Marcar(cadastro, "chkFaseA", "chkFaseB", "chkFaseN")
                          Tela.Campo(cadastro, "btSalvar").PerformClick()

                          ' Gravado ativo e vago, passado à conclusão, e o cadastro se fecha.
                          Assert.Equal("7002|RAMAL MULTIPLEX 3X16|3X16 MM2|1|1|0|1|A|1|V", Ramais())
                          Assert.Null(Tela.Aberto("frmCadastroRamal"))
                          Dim id = CInt(Ambiente.Sql("SELECT MAX(`id`) FROM `ramal`", medicao))
                          ' The exchange conclusion shows the new code padded to five digits with
                          ' Format(id, "00000").
                          Assert.Equal(Format(id, "00000"), Tela.Campo(conclusao, "txtCodigoRamal").Text)
                          Assert.Equal("ABN", Tela.Campo(conclusao, "txtFase").Text)
                          Assert.Equal("Aérea", Tela.Campo(conclusao, "txtTipoLigacao").Text)
                          Assert.Equal("3X16 MM2", Tela.Campo(conclusao, "txtFormacao").Text)
                          Assert.Equal("RAMAL MULTIPLEX 3X16", Tela.Campo(conclusao, "txtDescricaoRamal").Text)
                          conclusao.Close()
                      End Sub)
        Assert.Empty(tela.Mensagens)
    End Sub

    <Fact>
    Public Sub RamalEscolhidoVoltaParaAReligacaoProgramadaEOInativoERecusado()
        ' A UC 501 teve o ramal retirado (id_ramal 0): a religação pede um ramal. A 502 já usa o 801.
        Ambiente.Sql("INSERT INTO `ramal` (`id`, `id_almox`, `descricao_almox`, `descricao_formacao`, `fase_a`, `fase_b`, `fase_c`, `fase_n`, `tipo_ligacao`, `ativo`, `situacao`) VALUES " &
                     "(801, 7001, 'RAMAL CONCENTRICO 2X10', '2X10 MM2', 1, 1, 1, 0, 'S', 1, 'I'), (802, 7001, 'RAMAL CONCENTRICO 2X10', '2X10 MM2', 1, 0, 0, 1, 'A', 0, 'D')", medicao)
        Ambiente.Sql("INSERT INTO `uc` (`id`, `nome`, `id_ramal`) VALUES (501, 'JOSE DA SILVA', 0), (502, 'ANA VIZINHA', 801)", amb.Esquema)
        Dim tela As New Tela
        tela.Executar(Sub()
                          Dim conclusao = AbrirConclusao("30.12.07", Function(p, s) New frmOrdemServicoConclusaoReligProgramada(p, s))
                          ' Checked because unit 501 has id_ramal 0.
                          Assert.True(CType(Tela.Campo(conclusao, "chkRetiradaRamal"), CheckBox).Checked)
                          Dim cadastro = AbrirCadastro(conclusao)

                          ' Ramal 802 has ativo 0. Selecting it only shows "O ramal 802 não está
                          ' ativo.", keeps the register open and leaves the code empty.
                          Escolher(cadastro, 802)
                          Tela.Campo(cadastro, "btSelecionar").PerformClick()
                          Assert.NotNull(Tela.Aberto("frmCadastroRamal"))
                          Assert.Equal("", Tela.Campo(conclusao, "txtCodigoRamal").Text)

                          Escolher(cadastro, 801)
                          Tela.Campo(cadastro, "btSelecionar").PerformClick()
                          Assert.Null(Tela.Aberto("frmCadastroRamal"))
                          ' Unlike the exchange form, this conclusion shows the code unpadded.
                          ' Phases 1,1,1,0 read "ABC" and tipo 'S' reads "Subterrânea".
                          Assert.Equal("801", Tela.Campo(conclusao, "txtCodigoRamal").Text)
                          Assert.Equal("ABC", Tela.Campo(conclusao, "txtFaseLigacaoRamal").Text)
                          Assert.Equal("Subterrânea", Tela.Campo(conclusao, "txtTipoLigacaoRamal").Text)
                          ' Lists unit 502, which already uses ramal 801.
                          Dim agrupado As ListView = Tela.Campo(conclusao, "lvRamalAgrupado")
                          Assert.Equal({"502 ANA VIZINHA"}, agrupado.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & " " & i.SubItems(1).Text))
                          conclusao.Close()
                      End Sub)
        Assert.Equal({"O ramal 802 não está ativo."}, tela.Mensagens)
        ' Escolher não muda o ramal.
        Assert.Equal("7001|RAMAL CONCENTRICO 2X10|2X10 MM2|1|1|1|0|S|1|I" & vbLf & "7001|RAMAL CONCENTRICO 2X10|2X10 MM2|1|0|0|1|A|0|D", Ramais())
    End Sub

    <Fact>
    Public Sub PeloMenuSoCadastraERecusaCamposObrigatorios()
        Dim tela As New Tela
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          ' frmPrincipal passa a si mesmo, que não tem LocalizarRamal.
                          Dim dono As New Form
                          ' The owner is a plain Form with no LocalizarRamal, so btSelecionar is
                          ' hidden and saving keeps the register open.
                          Dim cadastro = Tela.Mostrar(New Medicao.UI.frmCadastroRamal(classPrincipal.strBD_Medicao, classPrincipal.strBD_Almox, classPrincipal.strBD_Vida, classPrincipal.strBancoDados, dono), dono:=dono)
                          Assert.False(CType(Tela.Campo(cadastro, "btSelecionar"), ToolStripButton).Visible)

                          ' Um código digitado que não existe deixa o material em branco.
                          cadastro.LocalizarMaterial(9999)
                          Tela.Campo(cadastro, "btSalvar").PerformClick()
                          cadastro.LocalizarMaterial(7001)
                          ' With a material set, the save is refused next for the missing
                          ' connection type and then, after index 1 gives 'S', for the missing
                          ' phases. No row is written.
                          Tela.Campo(cadastro, "btSalvar").PerformClick()
                          CType(Tela.Campo(cadastro, "cmbTipoLigacao"), ComboBox).SelectedIndex = 1
                          Tela.Campo(cadastro, "btSalvar").PerformClick()
                          Assert.Equal("", Ramais())

                          ' Completo, é gravado e fica na tela, listado e mostrado; salvar de novo altera o mesmo.
                          Marcar(cadastro, "chkFaseA")
                          Tela.Campo(cadastro, "btSalvar").PerformClick()
                          ' The formation is left unset, so it is stored empty, and the ramal is
                          ' saved active and 'V'.
                          Assert.Equal("7001|RAMAL CONCENTRICO 2X10||1|0|0|0|S|1|V", Ramais())
                          Dim id = Ambiente.Sql("SELECT `id` FROM `ramal`", medicao)
                          Assert.Same(cadastro, Tela.Aberto("frmCadastroRamal"))
                          Assert.Equal(id, Tela.Campo(cadastro, "txtCodigo").Text)
                          Assert.Equal({id}, CType(Tela.Campo(cadastro, "lvRamais"), ListView).Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
                          Marcar(cadastro, "chkFaseN")
                          CType(Tela.Campo(cadastro, "chkAtivo"), CheckBox).Checked = False
                          ' The save updates the same row, since one line remains, now with fase_n
                          ' 1 and ativo 0.
                          Tela.Campo(cadastro, "btSalvar").PerformClick()
                          Assert.Equal("7001|RAMAL CONCENTRICO 2X10||1|0|0|1|S|0|V", Ramais())
                      End Sub)
        Assert.Equal({"Informe o material do almoxarifado do ramal.", "Informe o tipo de ligação do ramal.", "Informe as fases do ramal."}, tela.Mensagens)
    End Sub

End Class
