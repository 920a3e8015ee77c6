Imports Modulos

''' <summary>
''' O plantão de uma OS (Veiculos.Movto.frmMovtoVeiculo), aberto como a lista de OS o abre (menu Atender: Alocar
''' plantão com o protocolo e o sub-protocolo da linha, Desalocar plantão com os mesmos em Double), num banco dos
''' veículos e num do VIDA destes testes; o movimento gravado é o que a consulta de movimentos da OS
''' (frmOrdemServicoConsMovto) e as informações do plantão (frmMovtoVeiculoInfo) mostram.
''' </summary>
<Collection("MelreLia")>
Public Class MovtoVeiculoTestes

    ''' <summary>
    ''' Shared environment handed in by xUnit for the "MelreLia" collection; the tests use it to
    ''' pick the company, reach the integration databases and read rows back after the forms have
    ''' saved.
    ''' </summary>
    Private ReadOnly amb As Ambiente
    ''' <summary>
    ''' Name of the vehicles database; the asserts qualify its tables with it in backticks, so
    ''' `movto_veiculo` and `movto_veiculo_os` are read there and not in the main schema.
    ''' </summary>
    Private ReadOnly veiculos As String
    ''' <summary>
    ''' Comma list spliced into IN (...) clauses, both to wipe these three OS and their history in
    ''' the constructor and to count history rows in the second test.
    ''' </summary>
    Private Const Protocolos As String = "2024090101, 2024090102, 2024090103"

    ' Os colaboradores 7501 e 7502, o veículo 7511 e a ordem aberta 7521 (código 4501, subordem 02); as OS
    ' 2024090101 a 2024090103 (sub 1), de religação, da consumidora 7401 na unidade 7402.
    Public Sub New(amb As Ambiente)
        ' xUnit builds a new instance for each test, so this seeding runs again before each of the
        ' two tests.
        Me.amb = amb
        ' Creating the integration here gives the constructor the database name that the vehicle
        ' and colaborator inserts below target.
        veiculos = amb.Integracao("veiculos")
        Ambiente.Sql("INSERT INTO `colaborador` (`id`, `nome`, `ativo`) VALUES (7501, 'JOSE ELETRICISTA', 1), (7502, 'ANA AUXILIAR', 1);" &
                     "INSERT INTO `veiculo` (`id`, `descricao`, `indicativo`, `placa`) VALUES (7511, 'CAMINHONETE CABINE DUPLA', 'P-11', 'ABC-1234')", veiculos)
        ' The order goes into the VIDA database; its `descricao` is what the saved movement copies
        ' into `descricao_ordem`.
        Ambiente.Sql("INSERT INTO `cad_ordem` (`id_ordem`, `cod_ordem`, `sub_ordem`, `descricao`, `modelo_ordem`) VALUES (7521, 4501, '02', 'MANUTENCAO DA REDE URBANA', 'ODI')", amb.Integracao("vida"))
        ' The classification is deleted before it is inserted so the insert cannot collide with an
        ' existing id, and the OS and history rows are deleted so each test starts from three
        ' fresh OS with status 'Incluída' and no history.
        Ambiente.Sql("DELETE FROM `classificacao_comercial` WHERE `id` = '30.02.01';" &
                     "INSERT INTO `classificacao_comercial` (`id`, `descricao`) VALUES ('30.02.01', 'RELIGACAO NORMAL');" &
                     "DELETE FROM `os` WHERE `id` IN (" & Protocolos & "); DELETE FROM `os_historico` WHERE `id_atendimento` IN (" & Protocolos & ");" &
                     "INSERT INTO `os` (`id`, `id_sub`, `data`, `id_class_comercial`, `id_consumidor`, `id_uc`, `nome`, `solicitante`, `historico`, `prazo`, `uc_nova_ligacao`, `status`) VALUES " &
                     "(2024090101, 1, NOW(), '30.02.01', 7401, 7402, 'MARIA DO PLANTAO', 'MARIA', 'RELIGAR APOS PAGAMENTO', 2, 0, 'Incluída'), " &
                     "(2024090102, 1, NOW(), '30.02.01', 7401, 7402, 'MARIA DO PLANTAO', 'MARIA', 'OUTRA', 2, 0, 'Incluída'), " &
                     "(2024090103, 1, NOW(), '30.02.01', 7401, 7402, 'MARIA DO PLANTAO', 'MARIA', 'OUTRA', 2, 0, 'Incluída')", amb.Esquema)
    End Sub

    ''' <summary>
    ''' btSalvar is a ToolStripButton, so it is clicked through PerformClick; whatever message the
    ''' save shows ends up in tela.Mensagens, which the tests compare in order.
    ''' </summary>
    Private Shared Sub Salvar(frm As Form)
        CType(Tela.Campo(frm, "btSalvar"), ToolStripButton).PerformClick()
    End Sub

    '// o que as pesquisas de veículo, de ordem e de colaboradores devolvem: elas chamam a tela pelo nome
    Private Shared Sub Escolher(frm As Form, veiculo As Integer, ordem As Integer, ParamArray colaboradores() As Integer)
        ' CallByName binds late, so the Localizar methods only need to exist on the form with
        ' these names; a renamed method fails here at run time, not at compile time.
        CallByName(frm, "LocalizarVeiculo", CallType.Method, veiculo)
        CallByName(frm, "LocalizarOrdem", CallType.Method, ordem)
        ' Each colaborator is located and then added, so lvColaborador lists them in the order
        ' given; an empty ParamArray adds nobody, which the second test uses to hit the empty-team
        ' check.
        For Each c In colaboradores
            CallByName(frm, "LocalizarColaborador", CallType.Method, c)
            Tela.Clicar(frm, "btAddColaborador")
        Next
    End Sub

    ''' <summary>
    ''' Full cycle: allocate, look at the info, deallocate, look at the consultation, then check the
    ''' rows and history written in both databases.
    ''' </summary>
    <Fact>
    Public Sub PlantaoAlocadoEDesalocadoEOQueAConsultaEAsInformacoesMostram()
        ' Departure at 08:00 and arrival 150 minutes later at 10:30 give the 2.5 hours the
        ' consultation shows; km 12500 to 12537 give the 37 km.
        Dim saida = Date.Today.AddHours(8)
        Dim chegada = saida.AddMinutes(150)
        Dim tela As New Tela
        Dim codigo As String = ""
        ' These are filled inside the UI callbacks and only asserted after Executar returns.
        Dim durante As String() = Nothing, naChegada As String() = Nothing, consulta As String() = Nothing, equipe As String() = Nothing
        ' The handler runs when the consultation opens: it selects the first movement before
        ' reading lvColaborador, so the team read belongs to that movement, and it closes the form
        ' so the modal Mostrar at the end can return.
        tela.AoAbrir("frmOrdemServicoConsMovto", Sub(f)
                                                     consulta = Tela.Linhas(f, "lvMovto")
                                                     CType(Tela.Campo(f, "lvMovto"), ListView).Items(0).Selected = True
                                                     equipe = Tela.Linhas(f, "lvColaborador")
                                                     f.Close()
                                                 End Sub)
        tela.Executar(Sub()
                          ' The company is chosen before any form is built, since the forms are
                          ' created inside this block.
                          amb.UsarEmpresa()
                          ' Atender > Alocar plantão, na linha da OS.
                          Dim uc As Long = 2024090101
                          ' A Long and an Integer make VB resolve the allocation overload of
                          ' frmMovtoVeiculo; the same values as Double further down resolve the
                          ' deallocation one.
                          Dim seq As Integer = 1
                          Dim frm = Tela.Mostrar(New Veiculos.Movto.frmMovtoVeiculo(uc, seq))
                          ' The form fills itself from the OS: the service comes out as "code -
                          ' description" from classificacao_comercial, and txtCodigo stays empty
                          ' because nothing is saved yet.
                          Assert.Equal({"2024090101", "1", "30.02.01 - RELIGACAO NORMAL", "MARIA DO PLANTAO", ""},
                                       {"txtProtocolo", "txtSubProtocolo", "txtServico", "txtNome", "txtCodigo"}.Select(Function(n) Tela.Texto(frm, n)).ToArray())
                          ' Vehicle 7511, order 7521 and both colaborators, as the search dialogs
                          ' would return them.
                          Escolher(frm, 7511, 7521, 7501, 7502)
                          CType(Tela.Campo(frm, "dtpSaida"), DateTimePicker).Value = saida
                          Tela.Campo(frm, "txtKmSaida").Text = "12500"
                          Salvar(frm)
                          ' After a successful save txtCodigo holds the new movement code;
                          ' everything later builds its expected values and SQL from it.
                          codigo = Tela.Texto(frm, "txtCodigo")
                          frm.Close()

                          ' Atender > Informações, com o veículo ainda fora: sem tempo nem km rodados.
                          Dim info = Tela.Mostrar(New Veiculos.Movto.frmMovtoVeiculoInfo(uc, seq, classPrincipal.strBD_Veiculos, classPrincipal.strBancoDados))
                          durante = Tela.Linhas(info, "lvMovto")
                          info.Close()

                          ' Atender > Desalocar plantão > o movimento: a tela abre o movimento ainda sem chegada da OS.
                          Dim desalocar = Tela.Mostrar(New Veiculos.Movto.frmMovtoVeiculo(CDbl(uc), CDbl(seq)))
                          ' The form's fields are followed by one entry per lvColaborador row, all
                          ' in a single array for one assert.
                          naChegada = {"txtCodigo", "txtCodigoVeiculo", "txtPlaca", "txtOrdem", "txtSubOrdem", "txtKmSaida"}.Select(Function(n) Tela.Texto(desalocar, n)) _
                                          .Concat(Tela.Linhas(desalocar, "lvColaborador")).ToArray()
                          ' Departure km is locked on arrival; only the arrival fields are edited.
                          Assert.False(CType(Tela.Campo(desalocar, "txtKmSaida"), Control).Enabled)
                          CType(Tela.Campo(desalocar, "dtpChegada"), DateTimePicker).Value = chegada
                          Tela.Campo(desalocar, "txtKmChegada").Text = "12537"
                          Salvar(desalocar)
                          ' A successful arrival save disposes the form, so no Close is needed.
                          Assert.True(desalocar.IsDisposed)

                          ' Consultar > Movto de Veículos e Colaboradores.
                          Dim cons = Tela.Mostrar(New frmOrdemServicoConsMovto(uc, seq), True)
                      End Sub)
        ' Exactly two messages in this order; any validation message on either save would break
        ' the equality.
        Assert.Equal({"Plantão alocado com sucesso!", "Chegada do veículo registrada com sucesso!"}, tela.Mensagens)
        ' txtCodigo may carry leading zeros (the other test's message shows 00088); CInt drops
        ' them so the id fits the SQL WHERE.
        Dim id = CInt(codigo)
        ' Shared prefix of the info and consultation rows, cells joined with "|", ending with the
        ' separator before the time column.
        Dim movimento = codigo & "|" & saida.ToString("dd/MM/yyyy") & "|P-11|ABC-1234|CAMINHONETE CABINE DUPLA|4501|02|"
        ' During the trip the row gets two empty cells, time and km, hence the extra "|".
        Assert.Equal({movimento & "|"}, durante)
        Assert.Equal({codigo, "07511", "ABC-1234", "4501", "02", "12500", "07501|JOSE ELETRICISTA", "07502|ANA AUXILIAR"}, naChegada)
        ' Time is 2.5 hours formatted with "Standard" in the current culture; the km difference
        ' keeps the database's four decimal places (Decimal.Parse keeps the scale) and is printed
        ' with the current culture's separator.
        Assert.Equal({movimento & Format(2.5, "Standard") & "|" & Decimal.Parse("37.0000", Globalization.CultureInfo.InvariantCulture).ToString()}, consulta)
        Assert.Equal({"07501|JOSE ELETRICISTA", "07502|ANA AUXILIAR"}, equipe)

        ' amb.Valor joins columns with tabs; hours come back in MySQL format and km with four
        ' decimals.
        Assert.Equal(String.Join(vbTab, "2024090101", "7511", "MANUTENCAO DA REDE URBANA", saida.ToString("yyyy-MM-dd HH:mm:ss"), chegada.ToString("yyyy-MM-dd HH:mm:ss"), "12500.0000", "12537.0000"),
                     amb.Valor("SELECT `protocolo`, `id_veiculo`, `descricao_ordem`, `hora_saida`, `hora_chegada`, `km_saida`, `km_chegada` FROM `" & veiculos & "`.`movto_veiculo` WHERE `id` = " & id))
        ' The link row ties the movement to the protocol and sub-protocol it was allocated for.
        Assert.Equal("2024090101" & vbTab & "1", amb.Valor("SELECT `protocolo`, `sub_protocolo` FROM `" & veiculos & "`.`movto_veiculo_os` WHERE `id_movto_veiculo` = " & id))
        ' Allocation time equals departure; both deallocation and end time equal arrival.
        Assert.Equal(String.Join(vbTab, saida.ToString("yyyy-MM-dd HH:mm:ss"), chegada.ToString("yyyy-MM-dd HH:mm:ss"), chegada.ToString("yyyy-MM-dd HH:mm:ss")),
                     amb.Valor("SELECT `data_atend_alocacao`, `data_atend_desalocacao`, `data_atend_fim` FROM `os` WHERE `id` = 2024090101"))
        ' Rows come back joined by line feeds and ordered by id, so the allocation entry must
        ' precede the deallocation entry.
        Assert.Equal({"PLANTÃO ALOCADO: VEÍCULO P-11 (ABC-1234), SAÍDA EM " & saida.ToString("dd/MM/yyyy") & " 08:00, MOVIMENTO " & codigo & " - PROTOCOLO 2024090101-1",
                      "PLANTÃO DESALOCADO: VEÍCULO P-11 (ABC-1234), CHEGADA EM " & chegada.ToString("dd/MM/yyyy") & " 10:30, 37 KM RODADOS, MOVIMENTO " & codigo & " - PROTOCOLO 2024090101-1"},
                     amb.Valor("SELECT `historico` FROM `os_historico` WHERE `id_atendimento` = 2024090101 AND `id_sub` = 1 AND `id_uc` = 7402 AND `id_consumidor` = 7401 ORDER BY `id`").Split(ControlChars.Lf))
    End Sub

    <Fact>
    Public Sub PlantaoRecusaCamposVaziosEquipeVaziaVeiculoForaEChegadaAntesDaSaida()
        Dim tela As New Tela
        ' 07:00 is the departure of the open movement inserted below; the arrival check later
        ' compares against it.
        Dim saida = Date.Today.AddHours(7)
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          Dim frm = Tela.Mostrar(New Veiculos.Movto.frmMovtoVeiculo(2024090102, 1))
                          ' Saved empty: the first message lists the three missing fields.
                          Salvar(frm)
                          ' Vehicle and order but no colaborator, so the next save stops at the
                          ' team check.
                          Escolher(frm, 7511, 7521)
                          Tela.Campo(frm, "txtKmSaida").Text = "500"
                          Salvar(frm)
                          ' Com a equipe, o veículo ainda está no movimento aberto da OS 2024090103.
                          CallByName(frm, "LocalizarColaborador", CallType.Method, 7501)
                          Tela.Clicar(frm, "btAddColaborador")
                          ' The open movement is written straight to the database after the
                          ' vehicle was picked, so the clash is only found when the save reads the
                          ' database; the second insert fills `movto_veiculo_os` by column
                          ' position.
                          amb.Valor("INSERT INTO `" & veiculos & "`.`movto_veiculo` (`id`, `id_veiculo`, `indicativo`, `placa`, `hora_saida`, `km_saida`, `protocolo`) VALUES (88, 7511, 'P-11', 'ABC-1234', '" & saida.ToString("yyyy-MM-dd HH:mm:ss") & "', 900, 2024090103);" &
                                "INSERT INTO `" & veiculos & "`.`movto_veiculo_os` VALUES (88, 2024090103, 1)")
                          ' Third message: vehicle 7511 is still in open movement 88, shown with
                          ' five digits.
                          Salvar(frm)
                          frm.Close()

                          ' A chegada desse movimento, com km e hora antes da saída.
                          Dim desalocar = Tela.Mostrar(New Veiculos.Movto.frmMovtoVeiculo(CDbl(2024090103), CDbl(1)))
                          ' 899 is below 900, so the km check rejects it.
                          Tela.Campo(desalocar, "txtKmChegada").Text = "899"
                          Salvar(desalocar)
                          ' 950 passes the km check, but an arrival five minutes before the 07:00
                          ' departure is rejected.
                          Tela.Campo(desalocar, "txtKmChegada").Text = "950"
                          CType(Tela.Campo(desalocar, "dtpChegada"), DateTimePicker).Value = saida.AddMinutes(-5)
                          Salvar(desalocar)
                          ' Closed without a successful save, so movement 88 stays open.
                          desalocar.Close()
                      End Sub)
        ' Five messages, one per Salvar in the block, in the order the checks fired.
        Assert.Equal({"Preencha o(s) campo(s) a seguir:" & vbCrLf & vbCrLf & "- Veículo" & vbCrLf & "- Ordem" & vbCrLf & "- Km de saída" & vbCrLf,
                      "Inclua na equipe ao menos um colaborador.",
                      "O veículo P-11 (ABC-1234) ainda está no movimento 00088, sem chegada registrada.",
                      "A km de chegada não pode ser menor que a de saída (900).",
                      "A chegada não pode ser antes da saída (" & saida.ToString("dd/MM/yyyy") & " 07:00)."}, tela.Mensagens)
        ' The whole table holds only movement 88, still with no arrival: no allocation for
        ' 2024090102 was ever saved.
        Assert.Equal("88" & vbTab & "NULL", amb.Valor("SELECT `id`, `hora_chegada` FROM `" & veiculos & "`.`movto_veiculo`"))
        ' Every save was refused, so no history line exists for any of the three OS.
        Assert.Equal("0", amb.Valor("SELECT COUNT(*) FROM `os_historico` WHERE `id_atendimento` IN (" & Protocolos & ")"))
        ' Movement 88 was inserted by SQL, not through the form, so the OS allocation dates stay
        ' NULL.
        Assert.Equal("NULL" & vbTab & "NULL", amb.Valor("SELECT `data_atend_alocacao`, `data_atend_desalocacao` FROM `os` WHERE `id` = 2024090103"))
    End Sub

End Class
