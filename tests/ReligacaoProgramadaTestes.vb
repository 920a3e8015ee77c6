Imports Modulos

''' <summary>
''' 30.12.07 (frmReligacaoProgramada) e 30.12.08 (frmOrdemServicoTrocaLocalPadrao), abertos como o atendimento comercial
''' os abre (os textos das caixas da tela, ShowDialog), sobre um consumidor e duas unidades dos testes; as conclusões
''' abertas como a lista de OS as abre (New com protocolo e sub-protocolo, Show com dono).
''' </summary>
<Collection("MelreLia")>
Public Class ReligacaoProgramadaTestes
    Implements IDisposable

    ''' <summary>
    ''' Exercises the programmed-reconnection opening screen (30.12.07) and the
    ''' standard-location-change opening screen (30.12.08) against the test database, together with
    ''' the completion screens that read the orders they save. xUnit builds a new instance for each
    ''' Fact, so the constructor reseeds the consumer, units, meter, classifications and prior
    ''' history before every test, and Dispose removes the settings that tests switch on. Each test
    ''' drives a form through Tela, either by a callback registered with AoAbrir that fills fields
    ''' and clicks buttons, or through amb.AbrirModal. It then checks the shown messages, printed
    ''' reports, the event string from amb.Eventos, and the os and os_historico rows read back with
    ''' amb.Valor, whose columns arrive tab-separated and rows LF-separated.
    ''' </summary>
    Private ReadOnly amb As Ambiente
    ''' <summary>
    ''' Protocol ids shared by the tests, written for use inside SQL IN lists; the constructor
    ''' deletes their os, os_historico and atendimento_comercial rows, so no order left by an
    ''' earlier test can block or pad a later one, including the blocking orders inserted under
    ''' 2024090105.
    ''' </summary>
    Private Const Protocolos As String = "2024090101, 2024090102, 2024090103, 2024090104, 2024090105"
    ''' <summary>
    ''' Quoted setting names for SQL IN lists; deleted both in the constructor and in Dispose, so
    ''' printing and automatic survey switched on by one test do not carry over to the next.
    ''' </summary>
    Private Const Configuracoes As String = "'atendimento.ImprimeProtocolo', 'os.abertura.imprimirDocumentos', 'atendimento.30.12.08.AbrirVistoria'"

    ' O consumidor 7401; a unidade 7402 desligada sem medidor nem ramal (o desligamento programado os retirou) e a
    ' 7404 ligada, com o medidor monofásico 7405 e uma linha de histórico anterior; os serviços; e o que as telas e o
    ' croqui leem no banco da medição.
    Public Sub New(amb As Ambiente)
        Me.amb = amb
        ' The meter lives in the measurement database, not amb.Esquema; unit 7404 points at it
        ' through id_medidor, and its phase 'M' is what the location-change screen shows as
        ' "Monofásico".
        Ambiente.Sql("INSERT INTO `medidor` (`id`, `numero`, `modelo`, `descricao_tipo_fase`, `numero_digitos`, `const_kwh`, `ultima_leitura_kwh`) " &
                     "VALUES (7405, 'MED-7405', 'M1', 'M', 5, 1, 321)", amb.Integracao("medicao"))
        Ambiente.Sql("DELETE FROM `classificacao_comercial` WHERE `id` IN ('30.12.06', '30.12.07', '30.12.08', '30.01.01');" &
                     "INSERT INTO `classificacao_comercial` (`id`, `descricao`, `prazo_urbano`, `prazo_rural`) VALUES " &
                     "('30.12.06', 'DESLIGAMENTO PROGRAMADO', 2, 4), ('30.12.07', 'RELIGAÇÃO PROGRAMADA', 1, 3), " &
                     "('30.12.08', 'TROCA DE LOCAL DO PADRÃO', 10, 15), ('30.01.01', 'VISTORIA', 5, 7);" &
                     "DELETE FROM `consumidor` WHERE `id` = 7401; DELETE FROM `uc` WHERE `id` IN (7402, 7404);" &
                     "INSERT INTO `consumidor` (`id`, `nome`, `cpf_cnpj`, `email`, `telefone`) VALUES (7401, 'MARIA PADRAO', '987.654.321-00', 'maria@t.com', '1144445555');" &
                     "INSERT INTO `uc` (`id`, `id_consumidor`, `nome`, `endereco`, `bairro`, `cidade`, `zlc`, `grupo`, `situacao`, `id_medidor`, `id_ramal`) VALUES " &
                     "(7402, 7401, 'MARIA PADRAO', 'RUA DA OBRA', 'CENTRO', 'CIDADE DOS TESTES', '01.003.0001', 'B', 'D', 0, 0), " &
                     "(7404, 7401, 'MARIA PADRAO', 'RUA DO PADRAO', 'CENTRO', 'CIDADE DOS TESTES', '01.003.0002', 'B', 'L', 7405, NULL);" &
                     "DELETE FROM `configuracoes` WHERE `nome` IN (" & Configuracoes & ");" &
                     "DELETE FROM `os` WHERE `id` IN (" & Protocolos & "); DELETE FROM `os_historico` WHERE `id_atendimento` IN (" & Protocolos & ");" &
                     "DELETE FROM `atendimento_comercial` WHERE `protocolo` IN (" & Protocolos & ");" &
                     "INSERT INTO `os_historico` (`data`, `historico`, `id_uc`, `id_consumidor`, `id_atendimento`, `id_sub`) VALUES ('2024-01-02 10:00:00', 'LIGAÇÃO DA UNIDADE', 7404, 7401, 2024090105, 1)", amb.Esquema)
    End Sub

    ''' <summary>
    ''' Only settings are removed here; order rows stay until the next constructor deletes them.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Ambiente.Sql("DELETE FROM `configuracoes` WHERE `nome` IN (" & Configuracoes & ")", amb.Esquema)
    End Sub

    <Fact>
    Public Sub ReligacaoProgramadaAbreAOSQueAConclusaoLe()
        ' With both print settings on, saving prints the protocol and then the order, which the
        ' report check below expects in that order.
        amb.Valor("INSERT INTO `configuracoes` (`nome`, `valor`) VALUES ('atendimento.ImprimeProtocolo', 'S'), ('os.abertura.imprimirDocumentos', 'S')")
        Dim tela As New Tela
        Dim confirmacoes As New List(Of String)
        Dim situacao As String = ""
        ' Runs when the reconnection form opens: it records the displayed situation before any
        ' edit, sets the note, makes ResponderSim answer yes and collect each confirmation text,
        ' saves, then cancels to close.
        tela.AoAbrir("frmReligacaoProgramada", Sub(f)
                                                   situacao = Tela.Texto(f, "txtSituacao")
                                                   Tela.Campo(f, "txtObs").Text = "OBRA CONCLUIDA"
                                                   Tela.ResponderSim(confirmacoes)
                                                   Tela.Campo(f, "btSalvar").PerformClick()
                                                   ' Impressos o protocolo e a OS, a tela fica só para fechar.
                                                   Tela.Campo(f, "btCancelar").PerformClick()
                                               End Sub)
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          ' Como o item 30.12.07 do menu de serviços do atendimento comercial.
                          Dim frm = Tela.Mostrar(New frmReligacaoProgramada("2024090101", Left("30.12.07 - Religação Programada", 8), "01.003.0001", "7401", "7402", Left("Urbana", 1)), True)
                          ' The opening above passes Left(..., 8) = "30.12.07" and Left("Urbana",
                          ' 1) = "U", as the menu does; the sub-protocol is generated on save, so
                          ' it is read back from os before the completion form is built with it.
                          Dim subProtocolo = CInt(amb.Valor("SELECT `id_sub` FROM `os` WHERE `id` = 2024090101"))
                          Dim conclusao = Tela.Mostrar(New frmOrdemServicoConclusaoReligProgramada(2024090101, subProtocolo))
                          ' Expected values pair with field names by position; the requester shows
                          ' "MARIA PADRAO" although the callback never typed one, the note becomes
                          ' the history text, and "1" is the urban deadline seeded for 30.12.07.
                          Assert.Equal({"2024090101", subProtocolo.ToString, "30.12.07", "RELIGAÇÃO PROGRAMADA", "MARIA PADRAO", "7402", "MARIA PADRAO", "OBRA CONCLUIDA", "1", "U"},
                                       {"txtCodigo", "txtSubCodigo", "txtCodigoComercial", "txtDescrCodComercial", "txtNomeSolicitante", "txtCodigoVar", "txtDescricaoVar", "txtHistorico", "txtPrazo", "txtTI"}.Select(Function(n) Tela.Texto(conclusao, n)).ToArray())
                          ' O medidor e o ramal retirados no desligamento: a conclusão pede os novos.
                          Assert.True(CType(Tela.Campo(conclusao, "chkTrocaMedidor"), CheckBox).Checked)
                          Assert.True(CType(Tela.Campo(conclusao, "chkRetiradaRamal"), CheckBox).Checked)
                      End Sub)
        ' No message box was raised anywhere in the save-and-complete flow.
        Assert.Empty(tela.Mensagens)
        ' The seeded situation 'D' is shown expanded as "D - Desligado".
        Assert.Equal("D - Desligado", situacao)
        Assert.Equal({"Deseja salvar os dados?"}, confirmacoes)
        Assert.Equal({"ProtocoloAtendimento.rpt", "OrdemServico.rpt"}, tela.Relatorios.Select(Function(r) r.Name))
        ' One I/F pair for 30.12.07 on this protocol; the refusal test below records one pair per
        ' opening attempt.
        Assert.Equal("30.12.07 I,30.12.07 F", amb.Eventos("2024090101"))
        ' The saved order is top level (id_sub_parent NULL) in status "Incluída", with the
        ' consumer name as requester and the note as history.
        Assert.Equal("30.12.07" & vbTab & "RELIGAÇÃO PROGRAMADA" & vbTab & "7401" & vbTab & "7402" & vbTab & "MARIA PADRAO" & vbTab & "OBRA CONCLUIDA" & vbTab & "Incluída" & vbTab & "NULL",
                     amb.Valor("SELECT `id_class_comercial`, `descr_class_comercial`, `id_consumidor`, `id_uc`, `solicitante`, `historico`, `status`, `id_sub_parent` FROM `os` WHERE `id` = 2024090101"))
        Dim s = amb.Valor("SELECT `id_sub` FROM `os` WHERE `id` = 2024090101")
        ' Each history line is prefixed "{protocol-sub} code-description:"; the inclusion line
        ' comes first and the note second, as ordered by id.
        Assert.Equal({"{2024090101-" & s & "} 30.12.07-RELIGAÇÃO PROGRAMADA: INCLUÍDA", "{2024090101-" & s & "} 30.12.07-RELIGAÇÃO PROGRAMADA: OBRA CONCLUIDA"},
                     amb.Valor("SELECT `historico` FROM `os_historico` WHERE `id_atendimento` = 2024090101 AND `id_uc` = 7402 AND `id_consumidor` = 7401 ORDER BY `id`").Split(ControlChars.Lf))
    End Sub

    <Fact>
    Public Sub ConclusaoDaReligacaoProgramadaGuardaORamalNovoEOAnterior()
        ' Ramal 7406 is the one currently attached to unit 7404 (situation 'D'); 7407 is the
        ' replacement the completion will pick (situation 'V').
        Ambiente.Sql("INSERT INTO `ramal` (`id`, `id_almox`, `descricao_almox`, `fase_a`, `fase_b`, `fase_c`, `fase_n`, `tipo_ligacao`, `ativo`, `situacao`) VALUES " &
                     "(7406, 1, 'RAMAL 2X10', 1, 0, 0, 1, 'A', 1, 'D'), (7407, 1, 'RAMAL 2X10', 1, 0, 0, 1, 'A', 1, 'V')", amb.Banco("medicao"))
        ' Disconnecting 7404 with ramal 7406 makes 7406 the value the completion must keep as the
        ' previous ramal.
        amb.Valor("UPDATE `uc` SET `situacao` = 'D', `id_ramal` = 7406 WHERE `id` = 7404")
        Dim tela As New Tela
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          ' Aberta pela rotina do programa, e a conclusão como a lista de OS a abre.
                          Dim s = classPrincipal.AbrirOS(2024090106, 7401, "30.12.07", "MARIA", "OBRA CONCLUIDA", 7404, "U")
                          Dim frm = Tela.Mostrar(New frmOrdemServicoConclusaoReligProgramada(2024090106, s))
                          ' O ramal trocado na religação, como a pesquisa o devolve.
                          CType(Tela.Campo(frm, "chkRetiradaRamal"), CheckBox).Checked = True
                          ' LocalizarRamal is called by reflection with 7407, standing where the
                          ' ramal search would hand back its result.
                          frm.GetType().GetMethod("LocalizarRamal").Invoke(frm, {7407})
                          Tela.Clicar(frm, "btConcluir")
                          ' A successful completion disposes the form; a validation failure would
                          ' leave it open and add to tela.Mensagens.
                          Assert.True(frm.IsDisposed)
                      End Sub)
        Assert.Empty(tela.Mensagens)
        ' Completion stores the new ramal next to the one the unit had before.
        Assert.Equal("7407" & vbTab & "7406", amb.Valor("SELECT `id_ramal`, `id_ramal_anterior` FROM `os_conclusao` WHERE `id` = 2024090106"))
        ' The unit is reconnected ('L') with the new ramal attached.
        Assert.Equal("L" & vbTab & "7407", amb.Valor("SELECT `situacao`, `id_ramal` FROM `uc` WHERE `id` = 7404"))
    End Sub

    <Fact>
    Public Sub ReligacaoProgramadaRecusaSemSolicitanteReligacaoAbertaEUnidadeLigada()
        ' A factory, so each AbrirModal call gets a fresh form built with the already-shortened
        ' code "30.12.07" and area "U".
        Dim nova = Function() New frmReligacaoProgramada("2024090102", "30.12.07", "01.003.0001", "7401", "7402", "U")
        ' Desligada e sem religação aberta: a tela abre e pede o solicitante.
        Assert.Equal({"Preencha o(s) campo(s) a seguir:" & vbCrLf & vbCrLf & "- Solicitante" & vbCrLf},
                     amb.AbrirModal(nova, Sub(f)
                                              ' With the requester empty, saving lists "-
                                              ' Solicitante" as a missing field and nothing is
                                              ' written.
                                              Tela.Campo(f, "txtSolicitante").Text = ""
                                              Tela.Campo(f, "btSalvar").PerformClick()
                                              Tela.Campo(f, "btCancelar").PerformClick()
                                          End Sub))
        ' Com outra religação programada em aberto para a unidade, a tela se recusa ao abrir.
        amb.Valor("INSERT INTO `os` (`id`, `id_sub`, `data`, `id_uc`, `id_class_comercial`, `status`) VALUES (2024090105, 2, NOW(), 7402, '30.12.07', 'Incluída')")
        ' Any 30.12.07 order in "Incluída" for unit 7402, here sub 2 of protocol 2024090105, makes
        ' the form refuse while opening.
        Assert.Equal({"Já existe uma OS de RELIGAÇÃO PROGRAMADA em aberto para a unidade consumidora 7402."}, amb.AbrirModal(nova))
        ' Ligada, não há o que religar.
        amb.Valor("UPDATE `uc` SET `situacao` = 'L' WHERE `id` = 7402")
        ' Once the unit is 'L' the refusal changes to "already connected"; the blocking order from
        ' the previous step is still present, so this message wins over it.
        Assert.Equal({"Não é possível abrir a RELIGAÇÃO PROGRAMADA: a unidade consumidora 7402 já está ligada."}, amb.AbrirModal(nova))
        ' None of the three attempts saved an order under 2024090102.
        Assert.Equal("0", amb.Valor("SELECT COUNT(*) FROM `os` WHERE `id` = 2024090102"))
        ' Each attempt, refused or not, records its own I/F pair, giving three.
        Assert.Equal("30.12.07 I,30.12.07 F,30.12.07 I,30.12.07 F,30.12.07 I,30.12.07 F", amb.Eventos("2024090102"))
    End Sub

    <Fact>
    Public Sub TrocaLocalPadraoAbreAOSEAsSubOSQueAsConclusoesLeem()
        ' AbrirVistoria adds a 30.01.01 survey sub-order to the orders this save creates.
        amb.Valor("INSERT INTO `configuracoes` (`nome`, `valor`) VALUES ('atendimento.ImprimeProtocolo', 'S'), ('os.abertura.imprimirDocumentos', 'S'), ('atendimento.30.12.08.AbrirVistoria', 'S')")
        ' Three days ahead at 08:00, so it passes the rule that the planned date must be later
        ' than now and shows as "08:00" in the history line.
        Dim religacao = Date.Today.AddDays(3).AddHours(8)
        Dim tela As New Tela
        Dim confirmacoes As New List(Of String)
        Dim faseMedidor As String = ""
        Dim historicoAnterior As String = ""
        tela.AoAbrir("frmOrdemServicoTrocaLocalPadrao", Sub(f)
                                                            faseMedidor = Tela.Texto(f, "cmbTipoFase")
                                                            ' Column index 2 of the first history row holds the
                                                            ' seeded text "LIGAÇÃO DA UNIDADE".
                                                            historicoAnterior = CType(Tela.Campo(f, "lvHistorico"), ListView).Items(0).SubItems(2).Text
                                                            ' Index 1 is saved as "Bifásico" on every order
                                                            ' created by this save.
                                                            CType(Tela.Campo(f, "cmbTipoFase"), ComboBox).SelectedIndex = 1
                                                            CType(Tela.Campo(f, "dtpReligamento"), DateTimePicker).Value = religacao
                                                            Tela.Campo(f, "txtObs").Text = "PADRAO NO MURO"
                                                            Tela.ResponderSim(confirmacoes)
                                                            Tela.Campo(f, "btSalvar").PerformClick()
                                                            Tela.Campo(f, "btCancelar").PerformClick()
                                                        End Sub)
        Dim subs As String() = Nothing
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          ' Como o item 30.12.08 do menu de serviços (AbrirVistoria só abre a vistoria do atendimento quando
                          ' já há uma OS aberta).
                          Dim frm = Tela.Mostrar(New frmOrdemServicoTrocaLocalPadrao("2024090103", Left("30.12.08 - Troca de Local do Padrão", 8), "01.003.0002", "7401", "7404", Left("Urbana", 1)), True)
                          ' Ordered by id_sub: subs(0) is the location change, subs(1) the
                          ' disconnection and subs(2) the survey.
                          subs = amb.Valor("SELECT `id_sub` FROM `os` WHERE `id` = 2024090103 ORDER BY `id_sub`").Split(ControlChars.Lf)
                          ' A conclusão da troca espera pelas sub-OS; a do desligamento lê a religação prevista.
                          Dim conclusao = Tela.Mostrar(New frmOrdemServicoConclusao(2024090103, CInt(subs(0))))
                          ' "10" is the urban deadline seeded for 30.12.08.
                          Assert.Equal({"30.12.08", "TROCA DE LOCAL DO PADRÃO", "7404", "PADRAO NO MURO", "10"},
                                       {"txtCodigoComercial", "txtDescrCodComercial", "txtCodigoVar", "txtHistorico", "txtPrazo"}.Select(Function(n) Tela.Texto(conclusao, n)).ToArray())
                          ' With the disconnection and survey sub-orders still "Incluída",
                          ' concluding is refused with the message checked after Executar.
                          Tela.Campo(conclusao, "btConcluir").PerformClick()
                          ' Fechada com o dono ainda aberto (o FormClosed dela traz o dono para a frente).
                          conclusao.Close()
                          ' The disconnection completion reads the unit's meter 7405 and the
                          ' planned reconnection date saved on its order.
                          Dim desligamento = Tela.Mostrar(New frmOrdemServicoConclusaoDesligProgramado(2024090103, CInt(subs(1))))
                          Assert.Equal({"30.12.06", "DESLIGAMENTO PROGRAMADO", "7404", "7405"},
                                       {"txtCodigoComercial", "txtDescrCodComercial", "txtCodigoVar", "txtCodigoMedidor"}.Select(Function(n) Tela.Texto(desligamento, n)).ToArray())
                          Assert.Equal(religacao, CType(Tela.Campo(desligamento, "dtpReligamento"), DateTimePicker).Value)
                      End Sub)
        Assert.Equal("Monofásico", faseMedidor)
        Assert.Equal("LIGAÇÃO DA UNIDADE", historicoAnterior)
        Assert.Equal({"Deseja salvar os dados?"}, confirmacoes)
        ' Four reports: protocol, order, sketch, then a second order print.
        Assert.Equal({"ProtocoloAtendimento.rpt", "OrdemServico.rpt", "croquiOS.rpt.rpt", "OrdemServico.rpt"}, tela.Relatorios.Select(Function(r) r.Name))
        ' Carriage returns are stripped so the text compares with LF-only separators; the open
        ' sub-orders are listed by sub id.
        Assert.Equal({"Existe(m) ordem(ns) de serviço em aberto para o protocolo de atendimento 2024090103!" & vbLf & vbLf &
                      "2024090103-" & subs(1) & " : DESLIGAMENTO PROGRAMADO" & vbLf & "2024090103-" & subs(2) & " : VISTORIA" & vbLf & vbLf &
                      "É necessário encerrá-las antes de concluir a ordem de serviço de Troca de Local de Padrão."}, tela.Mensagens.Select(Function(m) m.Replace(vbCr, "")))
        ' Opening order: the location change, then the disconnection, then the survey, each as an
        ' I/F pair.
        Assert.Equal("30.12.08 I,30.12.08 F,30.12.06 I,30.12.06 F,30.01.01 I,30.01.01 F", amb.Eventos("2024090103"))
        ' Both sub-orders point at subs(0) as parent, all carry the chosen phase, and only the
        ' disconnection stores the planned reconnection date.
        Assert.Equal({"30.12.08" & vbTab & "NULL" & vbTab & "Bifásico" & vbTab & "NULL" & vbTab & "Incluída",
                      "30.12.06" & vbTab & subs(0) & vbTab & "Bifásico" & vbTab & religacao.ToString("yyyy-MM-dd HH:mm:ss") & vbTab & "Incluída",
                      "30.01.01" & vbTab & subs(0) & vbTab & "Bifásico" & vbTab & "NULL" & vbTab & "Incluída"},
                     amb.Valor("SELECT `id_class_comercial`, `id_sub_parent`, `tipo_fase`, `data_prevista_religamento`, `status` FROM `os` WHERE `id` = 2024090103 AND `id_uc` = 7404 ORDER BY `id_sub`").Split(ControlChars.Lf))
        ' The inclusion line of the location change also names the phase, and the disconnection
        ' line gives the date as dd/MM/yyyy with the hour.
        Assert.Equal({"{2024090103-" & subs(0) & "} 30.12.08-TROCA DE LOCAL DO PADRÃO: INCLUÍDA. TIPO DE FASE: BIFÁSICO.",
                      "{2024090103-" & subs(0) & "} 30.12.08-TROCA DE LOCAL DO PADRÃO: PADRAO NO MURO",
                      "{2024090103-" & subs(1) & "} 30.12.06-DESLIGAMENTO PROGRAMADO: INCLUÍDA. RELIGAÇÃO PREVISTA PARA " & religacao.ToString("dd/MM/yyyy") & " 08:00.",
                      "{2024090103-" & subs(2) & "} 30.01.01-VISTORIA: INCLUÍDA."},
                     amb.Valor("SELECT `historico` FROM `os_historico` WHERE `id_atendimento` = 2024090103 AND `id_uc` = 7404 AND `id_consumidor` = 7401 ORDER BY `id`").Split(ControlChars.Lf))
    End Sub

    <Fact>
    Public Sub TrocaLocalPadraoRecusaSemFaseReligacaoVencidaTrocaAbertaEUnidadeDesligada()
        ' Fresh location-change form for unit 7404 on each attempt.
        Dim nova = Function() New frmOrdemServicoTrocaLocalPadrao("2024090104", "30.12.08", "01.003.0002", "7401", "7404", "U")
        Dim mensagens = amb.AbrirModal(nova, Sub(f)
                                                 ' SelectedIndex -1 clears the phase, which yields
                                                 ' the first message; the second save has a phase but
                                                 ' a date one hour in the past, which yields the
                                                 ' second.
                                                 CType(Tela.Campo(f, "cmbTipoFase"), ComboBox).SelectedIndex = -1
                                                 Tela.Campo(f, "btSalvar").PerformClick()
                                                 CType(Tela.Campo(f, "cmbTipoFase"), ComboBox).SelectedIndex = 2
                                                 CType(Tela.Campo(f, "dtpReligamento"), DateTimePicker).Value = Date.Now.AddHours(-1)
                                                 Tela.Campo(f, "btSalvar").PerformClick()
                                                 Tela.Campo(f, "btCancelar").PerformClick()
                                             End Sub)
        Assert.Equal({"Preencha o(s) campo(s) a seguir:" & vbCrLf & vbCrLf & "- Tipo de Fase" & vbCrLf, "A data prevista de religação deve ser posterior à data atual."}, mensagens)
        ' Com outra troca de local do padrão em aberto para a unidade, a tela se recusa ao abrir.
        amb.Valor("INSERT INTO `os` (`id`, `id_sub`, `data`, `id_uc`, `id_class_comercial`, `status`) VALUES (2024090105, 3, NOW(), 7404, '30.12.08', 'Incluída')")
        Assert.Equal({"Já existe uma OS de TROCA DE LOCAL DO PADRÃO em aberto para a unidade consumidora 7404."}, amb.AbrirModal(nova))
        ' Desligada, não há o que desligar para a troca.
        amb.Valor("UPDATE `uc` SET `situacao` = 'D' WHERE `id` = 7404")
        ' Once the unit is 'D' the refusal changes to "already disconnected", with the blocking
        ' order still present.
        Assert.Equal({"Não é possível abrir a TROCA DE LOCAL DO PADRÃO: a unidade consumidora 7404 já está desligada."}, amb.AbrirModal(nova))
        Assert.Equal("0", amb.Valor("SELECT COUNT(*) FROM `os` WHERE `id` = 2024090104"))
        ' Three opening attempts produce three I/F pairs, and no order was saved under 2024090104.
        Assert.Equal("30.12.08 I,30.12.08 F,30.12.08 I,30.12.08 F,30.12.08 I,30.12.08 F", amb.Eventos("2024090104"))
    End Sub

End Class
