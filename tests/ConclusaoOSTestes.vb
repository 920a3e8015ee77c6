Imports Modulos

''' <summary>
''' As conclusões de OS que a lista de OS abre pelo botão Conclusão (New com protocolo e sub-protocolo, Show com dono),
''' sobre o consumidor 10700 e a unidade 10701 (grupo B, monofásica, ZLC 001.02.000009), ligada com o medidor 10711 e o
''' ramal 10721, que é no Fatwin a unidade 5001, nos bancos de integração dos testes.
''' </summary>
<Collection("MelreLia")>
Public Class ConclusaoOSTestes

    ''' <summary>
    ''' Shared Ambiente injected through the xUnit collection named MelreLia, so every class in that
    ''' collection gets the same instance.
    ''' </summary>
    Private ReadOnly amb As Ambiente
    ''' <summary>
    ''' Name of the medição integration database, used for the medidor, ramal and ramal_historico
    ''' checks.
    ''' </summary>
    Private ReadOnly medicao As String
    ''' <summary>
    ''' Name of the Fatwin integration database, used for the unidb, taxas and medidores checks.
    ''' </summary>
    Private ReadOnly fatwin As String

    Public Sub New(amb As Ambiente)
        Me.amb = amb
        ' Os bancos de integração que o Ambiente criou, esvaziadas as tabelas que os testes leem.
        medicao = amb.Banco("medicao")
        fatwin = amb.Banco("fatwin")
        ' Colaboradores 71 and 72, both active, are the ones the religação, desligamento and
        ' aferição forms list.
        Ambiente.Sql("DELETE FROM `colaborador`; INSERT INTO `colaborador` (`id`, `ativo`, `nome`) VALUES (71, 1, 'PEDRO ELETRICISTA'), (72, 1, 'ANTONIO AJUDANTE')", amb.Banco("veiculos"))
        ' Almox is emptied; only the ramal removal test inserts destinations.
        Ambiente.Sql("DELETE FROM `almox`", amb.Banco("almox"))
        ' Medidor 10711 is installed ('I') with last reading 100 and 5 digits; 10712 is vacant
        ' ('V') with reading 7 and phases ABN. Ramal 10721 (phases A+N) is installed, and 10722
        ' (phases A, B, N, type 'S') is vacant. The vacant ones are what the localizar calls pick.
        Ambiente.Sql("DELETE FROM `medidor`; DELETE FROM `ramal`; DELETE FROM `ramal_historico`;" &
                     "INSERT INTO `medidor` (`id`, `numero`, `modelo`, `descricao_fabricante`, `descricao_tipo_fase`, `descricao_tipo_medidor`, `numero_digitos`, `const_kwh`, `ultima_leitura_kwh`, `fase_ligacao`, `situacao`) VALUES " &
                     "(10711, 'MED-10711', 'M1', 'FABRICANTE M', 'M', 'ELETRONICO', 5, 1, 100, 'AN', 'I'), (10712, 'MED-10712', 'M2', 'FABRICANTE B', 'B', 'ELETRONICO', 6, 1, 7, 'ABN', 'V');" &
                     "INSERT INTO `ramal` (`id`, `id_almox`, `descricao_almox`, `descricao_formacao`, `fase_a`, `fase_b`, `fase_c`, `fase_n`, `tipo_ligacao`, `ativo`, `situacao`) VALUES " &
                     "(10721, 1, 'RAMAL 2X10', '2X10', 1, 0, 0, 1, 'A', 1, 'I'), (10722, 2, 'RAMAL 3X16', '3X16', 1, 1, 0, 1, 'S', 1, 'V')", medicao)
        ' The Select builds one DELETE per table, e.g. "DELETE FROM `unidb`;DELETE FROM
        ' `unida`;…", before the seed. Unit 5001 has zona 001, livro 02 and conta 000009, matching
        ' the uc ZLC 00102000009. Its cons_id 77 and the three codigos values (25.5, 12.3 and 40)
        ' reappear in the taxas assertions.
        Ambiente.Sql(String.Concat({"unidb", "unida", "unidade_consumidora", "codigos", "taxas", "medidores", "medidores_unidade_consumidora", "nf"}.Select(Function(t) "DELETE FROM `" & t & "`;")) &
                     "INSERT INTO `unidb` (`unid_id`, `zona`, `livro`, `conta`, `situacao`, `num`, `idmedidor`) VALUES (5001, '001', '02', '000009', 'L', 'MED-10711', 10711);" &
                     "INSERT INTO `unidade_consumidora` (`unid_id`, `grupo`, `cons_id`) VALUES (5001, 'B', 77);" &
                     "INSERT INTO `medidores` (`id`, `idsituacao`) VALUES (10711, 1), (10712, 6);" &
                     "INSERT INTO `codigos` (`datanova`, `num`, `valor`) VALUES ('2024-01-01', '9040000011', 25.5), ('2024-01-01', '9040000041', 12.3), ('2024-01-01', '9040000021', 40)", fatwin)
        ' Only the listed classification ids are replaced. Motivo 3 is inactive so it can be shown
        ' absent from the picker. The OS range 2024107000–2024127999 covers every protocol used in
        ' this class, so reruns start without their OS, conclusions or laudos.
        Ambiente.Sql("DELETE FROM `classificacao_comercial` WHERE `id` IN ('30.12.13', '200.01', '30.01.01', '30.02.01', '30.03', '30.06', '30.07', '30.10', '30.12.04', '30.12.05', '30.12.06', '30.12.07', '30.12.08');" &
                     "INSERT INTO `classificacao_comercial` (`id`, `descricao`) VALUES ('30.12.13', 'CORTE'), ('200.01', 'PODA DE ARVORE'), ('30.01.01', 'VISTORIA'), " &
                     "('30.02.01', 'RELIGAÇÃO NORMAL'), ('30.03', 'DESLIGAMENTO A PEDIDO'), ('30.06', 'VERIFICAÇÃO DE LEITURA'), ('30.07', 'AFERIÇÃO DE MEDIDOR'), ('30.10', 'TROCA DE MEDIDOR'), ('30.12.04', 'RETIRADA DE RAMAL'), ('30.12.05', 'SUBSTITUIÇÃO DE RAMAL'), ('30.12.06', 'DESLIGAMENTO PROGRAMADO'), ('30.12.07', 'RELIGAÇÃO PROGRAMADA'), ('30.12.08', 'TROCA DE LOCAL DO PADRÃO');" &
                     "DELETE FROM `motivo_reprovacao`; INSERT INTO `motivo_reprovacao` (`id`, `descricao`, `ativo`) VALUES (1, 'PADRAO FORA DA NORMA', 1), (2, 'SEM CAIXA', 1), (3, 'ANTIGO', 0);" &
                     "DELETE FROM `consumidor` WHERE `id` = 10700; DELETE FROM `uc` WHERE `id` = 10701;" &
                     "INSERT INTO `consumidor` (`id`, `nome`) VALUES (10700, 'LUCIA CONCLUSAO');" &
                     "INSERT INTO `uc` (`id`, `id_consumidor`, `nome`, `zlc`, `grupo`, `tipo_fase`, `situacao`, `id_medidor`, `numero_medidor`, `id_ramal`, `unid_id_fatwin`) VALUES " &
                     "(10701, 10700, 'LUCIA CONCLUSAO', '00102000009', 'B', 'M', 'L', 10711, 'MED-10711', 10721, 5001);" &
                     "DELETE FROM `os` WHERE `id` BETWEEN 2024107000 AND 2024127999; DELETE FROM `os_conclusao` WHERE `id` BETWEEN 2024107000 AND 2024127999;" &
                     "DELETE FROM `os_historico` WHERE `id_uc` = 10701; DELETE FROM `rel_medidores` WHERE `id_uc` = 10701;" &
                     "DELETE FROM `os_reprovacao`; DELETE FROM `os_reprovacao_motivo`; DELETE FROM `os_conclusao_colaborador`; DELETE FROM `uc_auditoria` WHERE `id` = 10701; DELETE FROM `afericao_medidor_laudo` WHERE `protocolo` BETWEEN 2024107000 AND 2024127999", amb.Esquema)
    End Sub

    ''' <summary>
    ''' Same shape as in the other class: tab-separated columns are joined with "|", and the test
    ''' schema is the default.
    ''' </summary>
    Private Function Valor(sql As String, Optional banco As String = Nothing) As String
        Return Ambiente.Sql(sql, If(banco, amb.Esquema)).Replace(ControlChars.Tab, "|")
    End Function

    Private Function Linhas(sql As String, Optional banco As String = Nothing) As String()
        ' For multi-row results, where rows are separated by line feeds.
        Return Valor(sql, banco).Split(ControlChars.Lf)
    End Function

    ''' <summary>Uma OS da unidade 10701 aberta em 05/05/2024 09:30, com o serviço dado.</summary>
    Private Sub NovaOS(protocolo As Long, subProtocolo As Integer, servico As String, Optional descricao As String = "")
        ' The SQL is built by concatenation from the literals the tests pass. The service code and
        ' description are quoted; prazo is 0, the parent sub is 0 and the status is Incluída.
        amb.Valor("INSERT INTO `os` (`id`, `id_sub`, `data`, `id_consumidor`, `id_reclamante`, `id_uc`, `id_class_comercial`, `descr_class_comercial`, `nome`, `solicitante`, `prazo`, `ti`, `status`, `id_sub_parent`, `uc_nova_ligacao`) VALUES " &
                  "(" & protocolo & ", " & subProtocolo & ", '2024-05-05 09:30:00', 10700, 0, 10701, '" & servico & "', '" & descricao & "', 'LUCIA CONCLUSAO', 'LUCIA', 0, 'U', 'Incluída', 0, 0)")
    End Sub

    ''' <summary>A conclusão, criada e aberta na empresa dos testes como frmOrdemServico a abre (Show com dono).</summary>
    Private Function Abrir(criar As Func(Of Form)) As Form
        ' The company is selected before criar() runs, which is why a Func is passed instead of a
        ' built form: the form constructor runs after the selection.
        amb.UsarEmpresa()
        Return Tela.Mostrar(criar())
    End Function

    Private Shared Sub Data(frm As Form, nome As String, valor As Date)
        CType(Tela.Campo(frm, nome), DateTimePicker).Value = valor
    End Sub

    ''' <summary>A escolha dos motivos aberta (o designer a chama frmOrdemServicoConclusaoVistoria, como a tela da vistoria).</summary>
    Private Shared Function Motivos() As Form
        ' Returns Nothing when no visible picker is open, which the tests use to check that it
        ' never opened or has closed.
        Return Application.OpenForms.OfType(Of frmOrdemServicoConclusaoMotivoReprovacao).FirstOrDefault(Function(f) f.Visible)
    End Function

    Private Function Os(protocolo As Long, subProtocolo As Integer) As String
        ' Gives status and trimmed status_sub joined by "|"; a NULL sub status comes back as the
        ' text NULL, as the failed-insert test expects.
        Return Valor("SELECT `status`, TRIM(`status_sub`) FROM `os` WHERE `id` = " & protocolo & " AND `id_sub` = " & subProtocolo)
    End Function

    Private Function Historico(protocolo As Long) As String()
        ' Ordered by id, so lines appear in the order they were written.
        Return Linhas("SELECT `historico` FROM `os_historico` WHERE `id_atendimento` = " & protocolo & " ORDER BY `id`")
    End Function

    ' ---- frmOrdemServicoConclusao ----

    <Fact>
    Public Sub ConclusaoGenericaCortaAUnidadeAquiENoFatwin()
        ' Class 30.12.13 (CORTE) on unit 10701, opened on the fixed opening time used by NovaOS.
        NovaOS(2024107001, 1, "30.12.13")
        Dim tela As New Tela
        tela.Executar(Sub()
                          Dim frm = Abrir(Function() New frmOrdemServicoConclusao(2024107001, 1))
                          Assert.Equal("30.12.13|CORTE|10701|LUCIA CONCLUSAO", Tela.Texto(frm, "txtCodigoComercial", "txtDescrCodComercial", "txtCodigoVar", "txtDescricaoVar"))
                          ' Antes da abertura da OS: recusada.
                          Data(frm, "dtpConclusao", #5/5/2024 9:00:00 AM#)
                          ' This attempt is dated before the opening time and is refused, so the
                          ' form stays open.
                          Tela.Clicar(frm, "btConcluir")
                          Assert.False(frm.IsDisposed)
                          Data(frm, "dtpConclusao", #5/6/2024 10:00:00 AM#)
                          Tela.Campo(frm, "txtOBS").Text = "CORTADO NO POSTE"
                          Tela.Campo(frm, "txtLacreMedidor").Text = "L-123"
                          ' Observation and seal are filled before the accepted attempt; both
                          ' appear in the stored conclusion below.
                          Tela.Clicar(frm, "btConcluir")
                          Assert.True(frm.IsDisposed)
                      End Sub)
        ' Only the early-date refusal produced a message.
        Assert.Equal({"A data e hora de conclusão deve ser maior do que a data e hora de abertura da OS!"}, tela.Mensagens)
        Assert.Equal("Concluída|Aprovada", Os(2024107001, 1))
        ' The conclusion row stores the picked time, the service, the observation as historico,
        ' the seal, and procedente 1.
        Assert.Equal("2024-05-06 10:00:00|30.12.13|CORTE|CORTADO NO POSTE|L-123|1", Valor("SELECT `data`, `id_class_comercial`, `descr_class_comercial`, `historico`, `medidor_lacre`, `procedente` FROM `os_conclusao` WHERE `id` = 2024107001"))
        ' Three lines in write order: approval status, observation, then the situation change.
        Assert.Equal({"{2024107001-1} 30.12.13-CORTE: ORDEM DE SERVIÇO CONCLUÍDA C/ APROVAÇÃO", "{2024107001-1} 30.12.13-CORTE: CORTADO NO POSTE",
                      "{2024107001-1} 30.12.13-CORTE: Situação alterada para CORTADO"}, Historico(2024107001))
        Assert.Equal("C", Valor("SELECT `situacao` FROM `uc` WHERE `id` = 10701"))
        ' Two audit events are written for this protocol, in id order.
        Assert.Equal("O,U", Valor("SELECT GROUP_CONCAT(`evento_auditoria` ORDER BY `id_auditoria`) FROM `uc_auditoria` WHERE `protocolo` = 2024107001"))
        ' The cut also reaches Fatwin unit 5001, the one linked through uc.unid_id_fatwin.
        Assert.Equal("C", Valor("SELECT `situacao` FROM `unidb` WHERE `unid_id` = 5001", fatwin))
    End Sub

    <Fact>
    Public Sub ConclusaoGenericaReprovaComOMotivoDaObservacao()
        ' A generic service (200.01) so the base conclusion form handles the reprovação.
        NovaOS(2024107002, 1, "200.01")
        Dim tela As New Tela
        Dim perguntas As New List(Of String)
        tela.Executar(Sub()
                          Dim frm = Abrir(Function() New frmOrdemServicoConclusao(2024107002, 1))
                          Data(frm, "dtpConclusao", #5/6/2024 10:00:00 AM#)
                          Tela.Campo(frm, "txtOBS").Text = "ARVORE EM AREA PARTICULAR"
                          ' Records the confirmation question so the reprovação proceeds.
                          Tela.ResponderSim(perguntas)
                          Tela.Clicar(frm, "btReprovar")
                          Assert.True(frm.IsDisposed)
                      End Sub)
        Assert.Equal({"Deseja concluir com Reprovação?"}, perguntas)
        Assert.Empty(tela.Mensagens)
        ' data_reprovacao takes the picked conclusion time.
        Assert.Equal("Concluída|Reprovada|2024-05-06 10:00:00", Valor("SELECT `status`, TRIM(`status_sub`), `data_reprovacao` FROM `os` WHERE `id` = 2024107002"))
        ' The observation text becomes the reprovação motivo.
        Assert.Equal("1|ARVORE EM AREA PARTICULAR|2024-05-06 10:00:00", Valor("SELECT `sub_protocolo`, `motivo`, `data_hora` FROM `os_reprovacao` WHERE `protocolo` = 2024107002"))
        Assert.Equal("0", Valor("SELECT `procedente` FROM `os_conclusao` WHERE `id` = 2024107002"))
        Assert.Equal("{2024107002-1} 200.01-PODA DE ARVORE: ORDEM DE SERVIÇO CONCLUÍDA C/ REPROVAÇÃO", Historico(2024107002)(0))
        ' A reprovação leaves the unit situation as it was.
        Assert.Equal("L", Valor("SELECT `situacao` FROM `uc` WHERE `id` = 10701"))
    End Sub

    ' ---- frmOrdemServicoConclusaoVistoria (+ frmOrdemServicoConclusaoMotivoReprovacao) ----

    <Fact>
    Public Sub VistoriaAprovadaCobraATaxaDaSegundaVistoriaNoFatwin()
        ' Sub 1 is marked Concluída before sub 2 exists, so sub 2 is the second vistoria of the
        ' protocol and triggers the charge question.
        NovaOS(2024109001, 1, "30.01.01")
        amb.Valor("UPDATE `os` SET `status` = 'Concluída' WHERE `id` = 2024109001")
        NovaOS(2024109001, 2, "30.01.01")
        Dim tela As New Tela
        Dim perguntas As New List(Of String)
        tela.Executar(Sub()
                          Dim frm = Abrir(Function() New frmOrdemServicoConclusaoVistoria(2024109001, 2))
                          ' The owner form is disabled while the vistoria conclusion is open.
                          Assert.False(frm.Owner.Enabled)
                          Data(frm, "dtpConclusao", #5/6/2024 10:00:00 AM#)
                          Tela.Campo(frm, "txtOBS").Text = "PADRAO OK"
                          Tela.ResponderSim(perguntas)
                          Tela.Clicar(frm, "btConcluir")
                          Assert.True(frm.IsDisposed)
                      End Sub)
        ' The confirmed question is the second-vistoria charge prompt.
        Assert.Equal({"Esta é a segunda vistoria feita para este protocolo!" & vbNewLine & vbNewLine & "Deseja cobrar a taxa de vistoria?"}, perguntas)
        Assert.Empty(tela.Mensagens)
        Assert.Equal("Concluída|Aprovada", Os(2024109001, 2))
        Assert.Equal("PADRAO OK|1", Valor("SELECT `historico`, `procedente` FROM `os_conclusao` WHERE `id` = 2024109001 AND `id_sub` = 2"))
        Assert.Equal({"{2024109001-2} 30.01.01-VISTORIA: CONCLUÍDA C/ APROVAÇÃO", "{2024109001-2} 30.01.01-VISTORIA: PADRAO OK"}, Historico(2024109001))
        Dim hoje = Date.Today
        ' The tax row copies zona, livro and conta from unidb 5001, cons_id 77 and the code and
        ' value (9040000011, 25.5) from codigos. dt_ini and ref follow the run date, not the
        ' conclusion date: a run on any day of a month gives the first of that month and that
        ' MM/yyyy.
        Assert.Equal("001|02|000009|77|5001|9040000011|25.5000|" & New Date(hoje.Year, hoje.Month, 1).ToString("yyyy-MM-dd") & "|" & hoje.ToString("MM/yyyy"),
                     Valor("SELECT `zona`, `livro`, `conta`, `cons_id`, `unid_id`, `codigo`, `valor`, `dt_ini`, `ref` FROM `taxas`", fatwin))
        ' The Fatwin unit history gains a line dated on the run day.
        Assert.StartsWith("TAXA DE VISTORIA DE UNIDADE CONSUMIDORA COBRADA EM " & hoje.ToString("dd/MM/yyyy"), Valor("SELECT `historico` FROM `unidb` WHERE `unid_id` = 5001", fatwin))
    End Sub

    <Fact>
    Public Sub VistoriaForaDoPrazoPerguntaAntesDeConcluir()
        ' Pedida num domingo, com prazo de 2 dias úteis.
        NovaOS(2024109003, 1, "30.01.01")
        ' The deadline of 2 is set after NovaOS, which always inserts prazo 0.
        amb.Valor("UPDATE `os` SET `prazo` = 2 WHERE `id` = 2024109003")
        Dim tela As New Tela
        tela.Executar(Sub()
                          Dim frm = Abrir(Function() New frmOrdemServicoConclusaoVistoria(2024109003, 1))
                          ' Na sexta, 5 dias úteis depois: a pergunta não é confirmada e nada se conclui.
                          Data(frm, "dtpConclusao", #5/10/2024 10:00:00 AM#)
                          ' No ResponderSim is set, so the deadline question lands in
                          ' tela.Mensagens and is not confirmed.
                          Tela.Clicar(frm, "btConcluir")
                          Assert.False(frm.IsDisposed)
                          ' Na terça, no segundo dia útil: sem pergunta.
                          Data(frm, "dtpConclusao", #5/7/2024 10:00:00 AM#)
                          Tela.Clicar(frm, "btConcluir")
                          Assert.True(frm.IsDisposed)
                      End Sub)
        Assert.Equal({"A data de conclusão ultrapassa o prazo. Tem certeza que deseja concluir com esta data?"}, tela.Mensagens)
        Assert.Equal("Concluída|Aprovada", Os(2024109003, 1))
        ' Only the second, in-deadline date is stored.
        Assert.Equal("2024-05-07 10:00:00", Valor("SELECT `data` FROM `os_conclusao` WHERE `id` = 2024109003"))
    End Sub

    <Fact>
    Public Sub VistoriaReprovadaPedeAObservacaoEOsMotivos()
        ' The first vistoria of this protocol; the charge question is not expected here.
        NovaOS(2024109002, 1, "30.01.01")
        Dim tela As New Tela
        Dim perguntas As New List(Of String)
        tela.Executar(Sub()
                          Dim frm = Abrir(Function() New frmOrdemServicoConclusaoVistoria(2024109002, 1))
                          Data(frm, "dtpConclusao", #5/6/2024 10:00:00 AM#)
                          ' Sem observação, nada se abre.
                          Tela.ResponderSim(perguntas)
                          ' The confirmation is asked first, and only then is the missing
                          ' observation refused, as the two entries in perguntas show.
                          Tela.Clicar(frm, "btReprovar")
                          Assert.Null(Motivos())
                          Tela.Campo(frm, "txtOBS").Text = "REFAZER O PADRAO"
                          ' Set again because the second attempt asks the same question once more.
                          Tela.ResponderSim(perguntas)
                          Tela.Clicar(frm, "btReprovar")
                          Dim escolha = Motivos()
                          ' The picker's list of active reprovação motivos.
                          Dim lista As ListView = Tela.Campo(escolha, "ListView1")
                          ' Ids are padded to five digits (1 becomes 00001). Inactive motivo 3 is
                          ' absent, and the values are sorted because the list order is not
                          ' checked.
                          Assert.Equal({"00001 PADRAO FORA DA NORMA", "00002 SEM CAIXA"}, lista.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & " " & i.SubItems(1).Text).OrderBy(Function(s) s))
                          ' Sem motivo marcado, a reprovação não se grava.
                          Tela.Clicar(escolha, "btConcluir")
                          ' With nothing checked the picker stays open and shows its message.
                          Assert.False(escolha.IsDisposed)
                          lista.Items.Cast(Of ListViewItem).Single(Function(i) i.Text = "00002").Checked = True
                          Tela.Clicar(escolha, "btConcluir")
                          ' Once a motivo is checked, concluding closes the picker.
                          Assert.Null(Motivos())
                      End Sub)
        Assert.Equal({"Deseja concluir com Reprovação?", "Deseja concluir com Reprovação?"}, perguntas)
        Assert.Equal({"Informar o motivo da reprovação antes de continuar.", "Por favor, selecione pelo menos um item da lista!"}, tela.Mensagens)
        Assert.Equal("Concluída|Reprovada", Os(2024109002, 1))
        ' Only the checked motivo is stored, with its description.
        Assert.Equal("2|SEM CAIXA", Valor("SELECT `id_motivo`, `descricao_motivo` FROM `os_reprovacao_motivo` WHERE `protocolo` = 2024109002"))
        Assert.Equal("REFAZER O PADRAO", Valor("SELECT `motivo` FROM `os_reprovacao` WHERE `protocolo` = 2024109002"))
        ' The chosen motivo line comes first, then the status line, then the observation.
        Assert.Equal({"{2024109002-1} 30.01.01-VISTORIA: 00002 - SEM CAIXA", "{2024109002-1} 30.01.01-VISTORIA: CONCLUÍDA C/ REPROVAÇÃO", "{2024109002-1} 30.01.01-VISTORIA: REFAZER O PADRAO"}, Historico(2024109002))
        ' A primeira vistoria é cobrada sem pergunta, reprovada ou não.
        Assert.Equal("9040000011", Valor("SELECT `codigo` FROM `taxas`", fatwin))
    End Sub

    ' ---- frmOrdemServicoConclusaoReligacao ----

    <Fact>
    Public Sub ReligacaoLigaAUnidadeGravaALeituraEOsColaboradoresECobraATaxa()
        ' Both the unit and its Fatwin record start cut, with a cut date set in Fatwin.
        amb.Valor("UPDATE `uc` SET `situacao` = 'C' WHERE `id` = 10701")
        ' No WHERE clause; unit 5001 is the only unidb row seeded.
        Ambiente.Sql("UPDATE `unidb` SET `situacao` = 'C', `data_corte` = '2024-04-01'", fatwin)
        NovaOS(2024110001, 1, "30.02.01")
        Dim tela As New Tela
        tela.Executar(Sub()
                          Dim frm = Abrir(Function() New frmOrdemServicoConclusaoReligacao(2024110001, 1))
                          ' The reading is shown with four decimals and a comma separator, as in
                          ' 100,0000.
                          Assert.Equal("10711|MED-10711|100,0000", Tela.Texto(frm, "txtCodigoMedidor", "txtNumeroMedidor", "txtUltimaLeitura"))
                          Data(frm, "dtpConclusao", #5/6/2024 10:00:00 AM#)
                          ' O colaborador da equipe, como a pesquisa o devolve.
                          frm.GetType().GetMethod("LocalizarColaborador").Invoke(frm, {71.0})
                          Tela.Clicar(frm, "btAddColaborador")
                          ' The added colaborador is listed with its id padded to five digits.
                          Assert.Equal({"00071"}, CType(Tela.Campo(frm, "lvColaborador"), ListView).Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
                          ' Sem a leitura, recusada.
                          Tela.Campo(frm, "txtUltimaLeitura").Text = ""
                          Tela.Clicar(frm, "btConcluir")
                          Assert.False(frm.IsDisposed)
                          Tela.Campo(frm, "txtUltimaLeitura").Text = "250"
                          Tela.Campo(frm, "txtLacreMedidor").Text = "L-9"
                          Tela.Clicar(frm, "btConcluir")
                          Assert.True(frm.IsDisposed)
                      End Sub)
        Assert.Equal({"Por favor, digite a leitura do medidor!"}, tela.Mensagens)
        Assert.Equal("Concluída|Aprovada", Os(2024110001, 1))
        Assert.Equal("L", Valor("SELECT `situacao` FROM `uc` WHERE `id` = 10701"))
        ' The new reading and seal go to medidor 10711, which stays installed.
        Assert.Equal("250.0000|L-9|I", Valor("SELECT `ultima_leitura_kwh`, `lacre_medidor`, `situacao` FROM `medidor` WHERE `id` = 10711", medicao))
        ' The colaborador added to the list is stored with its name.
        Assert.Equal("71|PEDRO ELETRICISTA", Valor("SELECT `id_colaborador`, `nome` FROM `os_conclusao_colaborador` WHERE `id` = 2024110001"))
        Assert.Equal("30.02.01|1", Valor("SELECT `id_class_comercial`, `procedente` FROM `os_conclusao` WHERE `id` = 2024110001"))
        ' The religação writes a single history line.
        Assert.Equal({"ORDEM DE SERVIÇO CONCLUÍDA"}, Historico(2024110001))
        ' IFNULL turns a NULL data_corte into the text NULL so it can be compared.
        Dim unidade = Valor("SELECT `situacao`, `data_religacao`, IFNULL(`data_corte`, 'NULL'), `historico` FROM `unidb` WHERE `unid_id` = 5001", fatwin)
        ' data_religacao is the conclusion day and data_corte is cleared. The history starts with
        ' that day and protocol/sub.
        Assert.StartsWith("L|2024-05-06|NULL|[06/05/2024]: RELIGADO: 2024110001/1", unidade)
        Assert.Contains("TAXA DE RELIGAÇÃO NORMAL COBRADA EM", unidade)
        ' The religação tax uses the second codigos row seeded in the constructor (9040000041,
        ' 12.3).
        Assert.Equal("9040000041|12.3000", Valor("SELECT `codigo`, `valor` FROM `taxas`", fatwin))
    End Sub

    ' ---- frmDesligamentoPedidoConclusao ----

    <Fact>
    Public Sub DesligamentoAPedidoRetiraMedidorERamalEDesativaAUnidade()
        ' The description is passed explicitly for this service.
        NovaOS(2024111001, 1, "30.03", "DESLIGAMENTO A PEDIDO")
        Dim tela As New Tela
        tela.Executar(Sub()
                          Dim frm = Abrir(Function() New frmDesligamentoPedidoConclusao(2024111001, 1))
                          ' Sem configuração, medidor e ramal vêm marcados para retirar.
                          Assert.True(CType(Tela.Campo(frm, "chkRetirarMedidor"), CheckBox).Checked)
                          Assert.True(CType(Tela.Campo(frm, "chkRetirarRamal"), CheckBox).Checked)
                          ' The installed medidor and its last reading (100) are loaded from uc
                          ' 10701 and medidor 10711.
                          Assert.Equal("10711|MED-10711|100,0000", Tela.Texto(frm, "txtCodigoMedidor", "txtNrMedidor", "txtMedidorLeitura"))
                          Data(frm, "dtpDataConclusao", #5/6/2024 10:00:00 AM#)
                          ' The reading is cleared so the first attempt is refused.
                          Tela.Campo(frm, "txtMedidorLeitura").Text = ""
                          Tela.Clicar(frm, "btConcluir")
                          Assert.False(frm.IsDisposed)
                          Tela.Campo(frm, "txtMedidorLeitura").Text = "180"
                          Dim equipe As ListView = Tela.Campo(frm, "lvColaborador")
                          ' Only colaborador 72 is checked; it is the only one stored below.
                          equipe.Items.Cast(Of ListViewItem).Single(Function(i) i.Text = "00072").Checked = True
                          Tela.Campo(frm, "txtObservacao").Text = "MUDOU"
                          Tela.Clicar(frm, "btConcluir")
                          Assert.True(frm.IsDisposed)
                      End Sub)
        Assert.Equal({"É necessário informar a leitura atual do medidor."}, tela.Mensagens)
        Assert.Equal("Concluída|Aprovada", Os(2024111001, 1))
        ' The conclusion keeps the removed medidor, its new reading and the removed ramal.
        Assert.Equal("MUDOU|10711|MED-10711|180.0000|10721", Valor("SELECT `historico`, `id_medidor`, `medidor_numero`, `medidor_leitura_kwh`, `id_ramal` FROM `os_conclusao` WHERE `id` = 2024111001"))
        ' The unit becomes 'I' with no ramal or medidor, and the desligamento date is the
        ' conclusion day.
        Assert.Equal("I|0|NULL|NULL|2024-05-06", Valor("SELECT `situacao`, `id_ramal`, IFNULL(`id_medidor`, 'NULL'), IFNULL(`numero_medidor`, 'NULL'), `data_desligamento` FROM `uc` WHERE `id` = 10701"))
        ' The removed medidor goes back to 'V'.
        Assert.Equal("V", Valor("SELECT `situacao` FROM `medidor` WHERE `id` = 10711", medicao))
        ' The ramal is deactivated at the exact conclusion time.
        Assert.Equal("D|2024-05-06 10:00:00", Valor("SELECT `situacao`, `data_desativacao` FROM `ramal` WHERE `id` = 10721", medicao))
        ' A quantity of -1 records the removal of medidor 10711.
        Assert.Equal("10711|-1.0000", Valor("SELECT `id_medidor`, `quantidade` FROM `rel_medidores` WHERE `id` = 2024111001"))
        Assert.Equal("72|ANTONIO AJUDANTE", Valor("SELECT `id_colaborador`, `nome` FROM `os_conclusao_colaborador` WHERE `id` = 2024111001"))
        Assert.Equal({"Medidor Código 10711 retirado.", "Ramal retirado. UC DESATIVADA", "ORDEM DE SERVIÇO CONCLUÍDA"}, Historico(2024111001))
        ' In Fatwin, num is emptied, idmedidor becomes 0 and the last reading is 180.
        Assert.Equal("I|2024-05-06|180.0000||0.0000|[06/05/2024]: DESATIVADO: 2024111001/1",
                     Valor("SELECT `situacao`, `data_desligamento`, `ultleit_desligamento`, `num`, `idmedidor`, `historico` FROM `unidb` WHERE `unid_id` = 5001", fatwin))
    End Sub

    <Fact>
    Public Sub DesligamentoAPedidoReprovadoSemMotivoNaoMexeNaUnidade()
        NovaOS(2024111002, 1, "30.03", "DESLIGAMENTO A PEDIDO")
        ' The upsert sets the setting to 'N' whether or not the row exists, so medidor and ramal
        ' start unchecked; the Finally deletes it so the other tests see the default.
        amb.Valor("INSERT INTO `configuracoes` (`nome`, `valor`) VALUES ('atendimento.30.03.retiradaMedidorRamal', 'N') ON DUPLICATE KEY UPDATE `valor` = 'N'")
        Dim tela As New Tela
        Try
            tela.Executar(Sub()
                              Dim frm = Abrir(Function() New frmDesligamentoPedidoConclusao(2024111002, 1))
                              Assert.False(CType(Tela.Campo(frm, "chkRetirarRamal"), CheckBox).Checked)
                              Data(frm, "dtpDataConclusao", #5/6/2024 10:00:00 AM#)
                              ' Sem equipe marcada, a pergunta; e o motivo, pedido numa caixa, fica em branco.
                              Tela.Clicar(frm, "btReprovar")
                              ' Even with no confirmation and a blank motivo, the reprovação
                              ' closes the form.
                              Assert.True(frm.IsDisposed)
                          End Sub)
        Finally
            amb.Valor("DELETE FROM `configuracoes` WHERE `nome` = 'atendimento.30.03.retiradaMedidorRamal'")
        End Try
        ' The single message starts with the no-colaborador warning; only its start is compared.
        Assert.StartsWith("Nenhum colocaborador foi selecionado para a conclusão.", tela.Mensagens.Single())
        Assert.Equal("Concluída|Reprovada", Os(2024111002, 1))
        ' The blank motivo is stored as this placeholder text.
        Assert.Equal("<MOTIVO NÃO INFORMADO>", Valor("SELECT `motivo` FROM `os_reprovacao` WHERE `protocolo` = 2024111002"))
        ' A reprovação here writes no conclusion row.
        Assert.Equal("0", Valor("SELECT COUNT(*) FROM `os_conclusao` WHERE `id` = 2024111002"))
        ' The unit keeps its situation and medidor, since nothing was removed.
        Assert.Equal("L|10711", Valor("SELECT `situacao`, `id_medidor` FROM `uc` WHERE `id` = 10701"))
        ' The Fatwin unit stays 'L' as well.
        Assert.Equal("L", Valor("SELECT `situacao` FROM `unidb`", fatwin))
    End Sub

    <Fact>
    Public Sub DesligamentoAPedidoDeMedidorSemConstanteGravaAConclusao()
        NovaOS(2024111003, 1, "30.03", "DESLIGAMENTO A PEDIDO")
        ' A NULL constant must be tolerated by the form and by the insert.
        Ambiente.Sql("UPDATE `medidor` SET `const_kwh` = NULL WHERE `id` = 10711", medicao)
        Dim tela As New Tela
        tela.Executar(Sub()
                          Dim frm = Abrir(Function() New frmDesligamentoPedidoConclusao(2024111003, 1))
                          ' The NULL constant is shown as empty text.
                          Assert.Equal("", Tela.Texto(frm, "txtConstante"))
                          Data(frm, "dtpDataConclusao", #5/6/2024 10:00:00 AM#)
                          ' One colaborador is checked, so the no-colaborador warning is not
                          ' raised.
                          CType(Tela.Campo(frm, "lvColaborador"), ListView).Items(0).Checked = True
                          Tela.Clicar(frm, "btConcluir")
                          Assert.True(frm.IsDisposed)
                      End Sub)
        Assert.Empty(tela.Mensagens)
        Assert.Equal("Concluída|Aprovada", Os(2024111003, 1))
        ' The NULL constant is stored as NULL, and the untouched reading stays at 100.
        Assert.Equal("10711|NULL|100.0000", Valor("SELECT `id_medidor`, IFNULL(`medidor_constante`, 'NULL'), `medidor_leitura_kwh` FROM `os_conclusao` WHERE `id` = 2024111003"))
    End Sub

    ' ---- frmOrdemServicoConclusaoVerifLeitura ----

    <Fact>
    Public Sub VerificacaoDeLeituraGravaAConferenciaDoMedidorNaOS()
        NovaOS(2024112001, 1, "30.06")
        Dim tela As New Tela
        tela.Executar(Sub()
                          Dim frm = Abrir(Function() New frmOrdemServicoConclusaoVerifLeitura(2024112001, 1))
                          Assert.Equal("10711|MED-10711|FABRICANTE M|100,0000", Tela.Texto(frm, "txtCodigoMedidor", "txtNrMedidor", "txtMarca", "txtMedidorLeitura"))
                          ' The time picked is before the 9:30 opening, so the attempt is refused.
                          Data(frm, "dtpConclusao", #5/5/2024 8:00:00 AM#)
                          Tela.Clicar(frm, "btConcluir")
                          Assert.False(frm.IsDisposed)
                          Data(frm, "dtpConclusao", #5/6/2024 10:00:00 AM#)
                          Tela.Campo(frm, "txtMedidorLeitura").Text = "123"
                          Tela.Campo(frm, "txtOBS").Text = "LEITURA CONFERE"
                          Tela.Clicar(frm, "btConcluir")
                          Assert.True(frm.IsDisposed)
                      End Sub)
        Assert.Equal({"A data e hora de conclusão deve ser maior do que a data e hora de abertura da OS!"}, tela.Mensagens)
        ' The OS row itself also receives the medidor and the checked reading.
        Assert.Equal("Concluída|Aprovada|10711|MED-10711|123.0000", Valor("SELECT `status`, TRIM(`status_sub`), `id_medidor`, `medidor_numero`, `medidor_leitura_kwh` FROM `os` WHERE `id` = 2024112001"))
        ' The digit count comes from medidor 10711 (5).
        Assert.Equal("LEITURA CONFERE|10711|5|123.0000|1", Valor("SELECT `historico`, `id_medidor`, `medidor_num_digitos`, `medidor_leitura_kwh`, `procedente` FROM `os_conclusao` WHERE `id` = 2024112001"))
        ' Only the approval line is written; the observation is not added to the history.
        Assert.Equal({"ORDEM DE SERVIÇO CONCLUÍDA C/ APROVAÇÃO"}, Historico(2024112001))
        ' A leitura do cadastro do medidor não muda.
        Assert.Equal("100.0000", Valor("SELECT `ultima_leitura_kwh` FROM `medidor` WHERE `id` = 10711", medicao))
    End Sub

    <Fact>
    Public Sub VerificacaoDeLeituraDeUnidadeSemMedidorTambemConclui()
        ' The unit has no medidor, so the form must conclude without one.
        amb.Valor("UPDATE `uc` SET `id_medidor` = NULL WHERE `id` = 10701")
        NovaOS(2024112002, 1, "30.06")
        Dim tela As New Tela
        tela.Executar(Sub()
                          Dim frm = Abrir(Function() New frmOrdemServicoConclusaoVerifLeitura(2024112002, 1))
                          Data(frm, "dtpConclusao", #5/6/2024 10:00:00 AM#)
                          Tela.Campo(frm, "txtMedidorLeitura").Text = "123"
                          Tela.Clicar(frm, "btConcluir")
                          Assert.True(frm.IsDisposed)
                      End Sub)
        Assert.Empty(tela.Mensagens)
        ' Status Concluída with a NULL medidor and the typed reading.
        Assert.Equal("Concluída|NULL|123.0000", Valor("SELECT `status`, `id_medidor`, `medidor_leitura_kwh` FROM `os` WHERE `id` = 2024112002"))
        ' Medidor and constant are NULL in the conclusion row as well.
        Assert.Equal("NULL|NULL|123.0000", Valor("SELECT `id_medidor`, `medidor_constante`, `medidor_leitura_kwh` FROM `os_conclusao` WHERE `id` = 2024112002"))
    End Sub

    ' ---- frmOrdemServicoConclusaoAfericao ----

    <Fact>
    Public Sub AfericaoImprocedenteGravaAInstalacaoNoLaudoECobraATaxa()
        ' The description is given for this service.
        NovaOS(2024113001, 1, "30.07", "AFERIÇÃO DE MEDIDOR")
        Dim tela As New Tela
        tela.Executar(Sub()
                          ' Sem a comunicação de aferição (o laudo), recusada.
                          Dim frm = Abrir(Function() New frmOrdemServicoConclusaoAfericao(2024113001, 1))
                          ' Without a laudo row, the label reports it as soon as the form opens.
                          Assert.StartsWith("Não existe o Laudo da Aferição!", Tela.Campo(frm, "lblProcedente").Text)
                          Data(frm, "dtpConclusao", #5/6/2024 10:00:00 AM#)
                          ' Clicking with no fields filled gives the required-fields message.
                          Tela.Clicar(frm, "btConcluir")
                          CType(Tela.Campo(frm, "cmbResponsavel"), ComboBox).SelectedIndex = 0
                          Tela.Campo(frm, "txtLacreInserido").Text = "L-77"
                          Tela.Campo(frm, "txtLeituraMedidorInstalado").Text = "140"
                          ' With the fields filled, the missing laudo still refuses the
                          ' conclusion.
                          Tela.Clicar(frm, "btConcluir")
                          Assert.False(frm.IsDisposed)
                          ' The form is closed so it can be reopened after the laudo exists.
                          frm.Close()
                          ' The laudo is improcedente (0) and names 10711 as the removed medidor.
                          amb.Valor("INSERT INTO `afericao_medidor_laudo` (`protocolo`, `sub_protocolo`, `procedente`, `id_medidor_retirado`) VALUES (2024113001, 1, 0, 10711)")
                          ' Reopened, the form now sees the laudo, as the label change shows.
                          frm = Abrir(Function() New frmOrdemServicoConclusaoAfericao(2024113001, 1))
                          Assert.StartsWith("Laudo de Aferição IMPROCEDENTE", Tela.Campo(frm, "lblProcedente").Text)
                          ' A leitura do medidor instalado vem da última leitura do cadastro.
                          Assert.Equal("10711|100,0000", Tela.Texto(frm, "txtCodigoMedidor", "txtLeituraMedidorInstalado"))
                          ' The responsible list holds "id - name" for each active colaborador.
                          Assert.Equal({"71 - PEDRO ELETRICISTA", "72 - ANTONIO AJUDANTE"}, CType(Tela.Campo(frm, "cmbResponsavel"), ComboBox).Items.Cast(Of String))
                          Data(frm, "dtpConclusao", #5/6/2024 10:00:00 AM#)
                          CType(Tela.Campo(frm, "cmbResponsavel"), ComboBox).SelectedIndex = 0
                          Tela.Campo(frm, "txtLacreInserido").Text = "L-77"
                          Tela.Campo(frm, "txtLeituraMedidorInstalado").Text = "140"
                          Tela.Clicar(frm, "btConcluir")
                          Assert.True(frm.IsDisposed)
                      End Sub)
        ' Exactly two messages, one from each refused attempt before the laudo existed.
        Assert.Equal(2, tela.Mensagens.Count)
        Assert.StartsWith("Preencha o(s) campo(s) a seguir:", tela.Mensagens(0))
        Assert.Equal("Você não pode concluir esta a aferição de medidor sem fazer antes uma comunicação de aferição.", tela.Mensagens(1))
        Assert.Equal("Concluída", Valor("SELECT `status` FROM `os` WHERE `id` = 2024113001"))
        Assert.Equal("30.07|10711|MED-10711|FABRICANTE M", Valor("SELECT `id_class_comercial`, `id_medidor`, `medidor_numero`, `medidor_marca` FROM `os_conclusao` WHERE `id` = 2024113001"))
        ' The installation data (colaborador, seal, time, medidor and reading) is written into the
        ' existing laudo row.
        Assert.Equal("71|PEDRO ELETRICISTA|L-77|2024-05-06 10:00:00|10711|140.0000",
                     Valor("SELECT `id_colaborador_instalacao`, `colaborador_instalacao`, `lacre_inserido`, `data_instalacao`, `id_medidor_instalado`, `leitura_medidor_instalado` FROM `afericao_medidor_laudo` WHERE `protocolo` = 2024113001"))
        Assert.Equal("I", Valor("SELECT `situacao` FROM `medidor` WHERE `id` = 10711", medicao))
        ' The aferição tax uses the third codigos row (9040000021, 40).
        Assert.Equal("9040000021|40.0000", Valor("SELECT `codigo`, `valor` FROM `taxas`", fatwin))
    End Sub

    ' ---- frmOrdemServicoConclusaoTrocaMedidor ----

    <Fact>
    Public Sub TrocaDeMedidorInstalaOVagoEDevolveOAntigo()
        NovaOS(2024115001, 1, "30.10")
        Dim tela As New Tela
        tela.Executar(Sub()
                          Dim frm = Abrir(Function() New frmOrdemServicoConclusaoTrocaMedidor(2024115001, 1))
                          Data(frm, "dtpConclusao", #5/6/2024 10:00:00 AM#)
                          ' No new medidor chosen yet gives the first message.
                          Tela.Clicar(frm, "btConcluir")
                          ' O medidor novo, como a pesquisa (só os vagos) o devolve.
                          frm.GetType().GetMethod("LocalizarMedidor").Invoke(frm, {10712})
                          Assert.Equal("MED-10712|7,0000", Tela.Texto(frm, "txtNrMedidor", "txtMedidorLeitura"))
                          ' The phase boxes follow the medidor's fase_ligacao ABN: A, B and N are
                          ' checked, C is not.
                          Assert.Equal({True, True, False, True}, {"chkFaseA", "chkFaseB", "chkFaseC", "chkFaseN"}.Select(Function(n) CType(Tela.Campo(frm, n), CheckBox).Checked))
                          ' Without the reading of the removed medidor, the second message is
                          ' shown.
                          Tela.Clicar(frm, "btConcluir")
                          ' txtUltimaLeitura is the closing reading of the removed medidor (130).
                          Tela.Campo(frm, "txtUltimaLeitura").Text = "130"
                          Tela.Campo(frm, "txtLacreMedidor").Text = "L-5"
                          Tela.Clicar(frm, "btConcluir")
                          Assert.True(frm.IsDisposed)
                      End Sub)
        Assert.Equal({"Por favor, selecione o medidor instalado!", "Por favor, informe a leitura do medidor retirado!"}, tela.Mensagens)
        Assert.Equal("Concluída|Aprovada", Os(2024115001, 1))
        ' The conclusion stores the new medidor with its reading 7 and the old one with its
        ' closing reading 130.
        Assert.Equal("30.10|10712|7.0000|10711|130.0000", Valor("SELECT `id_class_comercial`, `id_medidor`, `medidor_leitura_kwh`, `id_medidor_anterior`, `medidor_anterior_leitura_kwh` FROM `os_conclusao` WHERE `id` = 2024115001"))
        ' The unit takes the new medidor, its number and its phases.
        Assert.Equal("10712|MED-10712|ABN", Valor("SELECT `id_medidor`, `numero_medidor`, `fase_ligacao` FROM `uc` WHERE `id` = 10701"))
        ' The old medidor goes to 'V' with reading 130; the new one is 'I' and gets the seal L-5.
        Assert.Equal({"10711|V|130.0000|", "10712|I|7.0000|L-5"}, Linhas("SELECT `id`, `situacao`, `ultima_leitura_kwh`, IFNULL(`lacre_medidor`, '') FROM `medidor` ORDER BY `id`", medicao))
        ' -1 records the removed medidor and +1 the installed one; the rows are ordered by
        ' quantity.
        Assert.Equal({"10711|-1.0000", "10712|1.0000"}, Linhas("SELECT `id_medidor`, `quantidade` FROM `rel_medidores` WHERE `id` = 2024115001 ORDER BY `quantidade`"))
        Assert.Equal({"{2024115001-1} 30.10-TROCA DE MEDIDOR: Novo Medidor: MED-10712 Leitura Kwh: 7,0000.", "{2024115001-1} 30.10-TROCA DE MEDIDOR: CONLUÍDA."}, Historico(2024115001))
    End Sub

    ' ---- frmOrdemServicoConclusaoRetiradaRamal ----

    <Fact>
    Public Sub RetiradaDeRamalDesativaRamalEUnidadeAquiENoFatwin()
        ' Two destinations with different regional values; only one is expected in the combo.
        Ambiente.Sql("INSERT INTO `almox` (`id`, `descricao`, `regional`, `tipo`) VALUES ('03', 'SUCATA', 1, 2), ('04', 'OUTRA REGIONAL', 2, 2)", amb.Banco("almox"))
        NovaOS(2024116001, 1, "30.12.04")
        Dim tela As New Tela
        tela.Executar(Sub()
                          Dim frm = Abrir(Function() New frmOrdemServicoConclusaoRetiradaRamal(2024116001, 1))
                          Assert.Equal("10721|RAMAL 2X10", Tela.Texto(frm, "txtCodigoRamal", "txtDescricaoRamal"))
                          Dim destino As ComboBox = Tela.Campo(frm, "cmbAlmox")
                          ' Only the regional 1 destination (03) is offered.
                          Assert.Equal({"03 - SUCATA"}, destino.Items.Cast(Of String))
                          Data(frm, "dtpConclusao", #5/6/2024 10:00:00 AM#)
                          ' No destination chosen gives the message and the form stays open.
                          Tela.Clicar(frm, "btConcluir")
                          Assert.False(frm.IsDisposed)
                          destino.SelectedIndex = 0
                          Tela.Campo(frm, "txtOBS").Text = "RAMAL RECOLHIDO"
                          Tela.Clicar(frm, "btConcluir")
                          Assert.True(frm.IsDisposed)
                      End Sub)
        Assert.Equal({"É necessário informar o Destino antes de continuar."}, tela.Mensagens)
        Assert.Equal("Concluída|Aprovada", Os(2024116001, 1))
        Assert.Equal("10721|RAMAL RECOLHIDO|1", Valor("SELECT `id_ramal_anterior`, `historico`, `procedente` FROM `os_conclusao` WHERE `id` = 2024116001"))
        Assert.Equal({"ORDEM DE SERVIÇO CONCLUÍDA C/ APROVAÇÃO", "RAMAL RECOLHIDO"}, Historico(2024116001))
        ' The unit loses its ramal and becomes 'I'.
        Assert.Equal("0|I", Valor("SELECT `id_ramal`, `situacao` FROM `uc` WHERE `id` = 10701"))
        ' The ramal is deactivated at the conclusion time, with the chosen destination.
        Assert.Equal("D|03|2024-05-06 10:00:00", Valor("SELECT `situacao`, `almox_destino`, `data_desativacao` FROM `ramal` WHERE `id` = 10721", medicao))
        ' The Fatwin unit is deactivated too, with num emptied and idmedidor 0.
        Assert.Equal("I|2024-05-06||0.0000|[06/05/2024]: DESATIVADO: 2024116001/1", Valor("SELECT `situacao`, `data_desligamento`, `num`, `idmedidor`, `historico` FROM `unidb` WHERE `unid_id` = 5001", fatwin))
    End Sub

    ' ---- frmOrdemServicoConclusaoSubstRamal ----

    <Fact>
    Public Sub SubstituicaoDeRamalLigaONovoEDesativaOAntigo()
        NovaOS(2024117001, 1, "30.12.05")
        Dim tela As New Tela
        tela.Executar(Sub()
                          Dim frm = Abrir(Function() New frmOrdemServicoConclusaoSubstRamal(2024117001, 1))
                          Data(frm, "dtpConclusao", #5/6/2024 10:00:00 AM#)
                          ' Without a new ramal the conclusion is refused.
                          Tela.Clicar(frm, "btConcluir")
                          Assert.False(frm.IsDisposed)
                          ' O ramal novo, como a pesquisa o devolve.
                          frm.GetType().GetMethod("LocalizarRamal").Invoke(frm, {10722})
                          ' Phase flags 1, 1, 0, 1 of ramal 10722 show as ABN, and its type 'S'
                          ' shows as Subterrânea.
                          Assert.Equal("10722|ABN|Subterrânea|3X16", Tela.Texto(frm, "txtCodigoRamal", "txtFase", "txtTipoLigacao", "txtFormacao"))
                          Tela.Campo(frm, "txtOBS").Text = "RAMAL DANIFICADO"
                          Tela.Clicar(frm, "btConcluir")
                          Assert.True(frm.IsDisposed)
                      End Sub)
        Assert.Equal({"É necessário informar o novo ramal antes de concluir."}, tela.Mensagens)
        Assert.Equal("Concluída|Aprovada", Os(2024117001, 1))
        ' The conclusion stores the new and the previous ramal.
        Assert.Equal("10722|10721|RAMAL DANIFICADO", Valor("SELECT `id_ramal`, `id_ramal_anterior`, `historico` FROM `os_conclusao` WHERE `id` = 2024117001"))
        Assert.Equal("10722|L", Valor("SELECT `id_ramal`, `situacao` FROM `uc` WHERE `id` = 10701"))
        ' The old ramal gets a deactivation time; the new one gets a service time and 'I'.
        Assert.Equal({"10721|D|2024-05-06 10:00:00|", "10722|I||2024-05-06 10:00:00"},
                     Linhas("SELECT `id`, `situacao`, IFNULL(`data_desativacao`, ''), IFNULL(`data_servico`, '') FROM `ramal` ORDER BY `id`", medicao))
        ' The link to the unit is logged in the medição database.
        Assert.Equal("10722|10701|30.12.05|LIGADO À UC", Valor("SELECT `id_ramal`, `id_uc`, `id_class_comercial`, `historico` FROM `ramal_historico` WHERE `protocolo` = 2024117001", medicao))
        Assert.Equal({"ORDEM DE SERVIÇO CONCLUÍDA C/ APROVAÇÃO", "RAMAL DANIFICADO"}, Historico(2024117001))
    End Sub

    <Fact>
    Public Sub SubstituicaoDeRamalReprovadaGuardaAJustificativa()
        ' Reprovação of the ramal substitution, with both observation and justificativa filled.
        NovaOS(2024117002, 1, "30.12.05")
        Dim tela As New Tela
        Dim perguntas As New List(Of String)
        tela.Executar(Sub()
                          Dim frm = Abrir(Function() New frmOrdemServicoConclusaoSubstRamal(2024117002, 1))
                          Data(frm, "dtpConclusao", #5/6/2024 10:00:00 AM#)
                          Tela.Campo(frm, "txtOBS").Text = "CASA FECHADA"
                          Tela.Campo(frm, "txtJustificativa").Text = "CLIENTE AUSENTE"
                          Tela.ResponderSim(perguntas)
                          Tela.Clicar(frm, "btReprovar")
                          Assert.True(frm.IsDisposed)
                      End Sub)
        Assert.Equal({"Deseja concluir com Reprovação?"}, perguntas)
        Assert.Equal("Concluída|Reprovada", Os(2024117002, 1))
        ' The justificativa is stored beside the observation, with procedente 0.
        Assert.Equal("CASA FECHADA|CLIENTE AUSENTE|0", Valor("SELECT `historico`, `justificativa`, `procedente` FROM `os_conclusao` WHERE `id` = 2024117002"))
    End Sub

    <Fact>
    Public Sub SubstituicaoDeRamalSemAConclusaoGravadaNaoConcluiAOS()
        NovaOS(2024117003, 1, "30.12.05")
        ' The trigger makes every insert into os_conclusao fail with a MySQL signal. The Finally
        ' drops it even when the test fails, so the other tests can still conclude.
        Ambiente.Sql("CREATE TRIGGER `t_conclusao_recusa` BEFORE INSERT ON `os_conclusao` FOR EACH ROW SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'Conclusao recusada'", amb.Esquema)
        Dim tela As New Tela
        Try
            tela.Executar(Sub()
                              Dim frm = Abrir(Function() New frmOrdemServicoConclusaoSubstRamal(2024117003, 1))
                              Data(frm, "dtpConclusao", #5/6/2024 10:00:00 AM#)
                              frm.GetType().GetMethod("LocalizarRamal").Invoke(frm, {10722})
                              Tela.Clicar(frm, "btConcluir")
                          End Sub)
        Finally
            Ambiente.Sql("DROP TRIGGER IF EXISTS `t_conclusao_recusa`", amb.Esquema)
        End Try
        ' The database error text comes first, then the form's general error message.
        Assert.Equal({"Erro: Conclusao recusada", "Ocorreu um erro ao concluir a OS!"}, tela.Mensagens)
        ' The OS is still Incluída with no sub status, so no conclusion was kept.
        Assert.Equal("Incluída|NULL", Os(2024117003, 1))
        ' The unit keeps its old ramal.
        Assert.Equal("10721", Valor("SELECT `id_ramal` FROM `uc` WHERE `id` = 10701"))
        ' Both ramais keep their original situations; no change from this conclusion remains.
        Assert.Equal({"10721|I", "10722|V"}, Linhas("SELECT `id`, `situacao` FROM `ramal` ORDER BY `id`", medicao))
    End Sub

    ' ---- frmOrdemServicoConclusaoDesligProgramado ----

    <Fact>
    Public Sub DesligamentoProgramadoRetiraMedidorERamalEDesligaAUnidade()
        NovaOS(2024118001, 1, "30.12.06")
        ' A planned re-connection time that the conclusion must keep.
        amb.Valor("UPDATE `os` SET `data_prevista_religamento` = '2024-05-10 08:00:00' WHERE `id` = 2024118001")
        Dim tela As New Tela
        tela.Executar(Sub()
                          Dim frm = Abrir(Function() New frmOrdemServicoConclusaoDesligProgramado(2024118001, 1))
                          Data(frm, "dtpConclusao", #5/6/2024 10:00:00 AM#)
                          ' Both boxes are checked, so medidor and ramal are removed.
                          CType(Tela.Campo(frm, "chkTrocaMedidor"), CheckBox).Checked = True
                          CType(Tela.Campo(frm, "chkRamalRetirado"), CheckBox).Checked = True
                          ' A removed medidor needs its last reading, so a blank one is refused.
                          Tela.Campo(frm, "txtMedidorLeitura").Text = ""
                          Tela.Clicar(frm, "btConcluir")
                          Assert.False(frm.IsDisposed)
                          Tela.Campo(frm, "txtMedidorLeitura").Text = "150"
                          Tela.Campo(frm, "txtOBS").Text = "OBRA NA CASA"
                          Tela.Clicar(frm, "btConcluir")
                          Assert.True(frm.IsDisposed)
                      End Sub)
        Assert.Equal({"É necessário informar a última leitura do medidor retirado."}, tela.Mensagens)
        ' data_desligamento takes the conclusion time, and the planned re-connection is kept.
        Assert.Equal("Concluída|Aprovada|2024-05-06 10:00:00|2024-05-10 08:00:00", Valor("SELECT `status`, TRIM(`status_sub`), `data_desligamento`, `data_prevista_religamento` FROM `os` WHERE `id` = 2024118001"))
        Assert.Equal("OBRA NA CASA|1", Valor("SELECT `historico`, `procedente` FROM `os_conclusao` WHERE `id` = 2024118001"))
        ' The unit becomes 'D' with no ramal, no medidor and an empty medidor number.
        Assert.Equal("D|0|0||2024-05-06", Valor("SELECT `situacao`, `id_ramal`, `id_medidor`, `numero_medidor`, `data_desligamento` FROM `uc` WHERE `id` = 10701"))
        ' The removed medidor goes back to 'V' and keeps the typed reading 150.
        Assert.Equal("V|150.0000", Valor("SELECT `situacao`, `ultima_leitura_kwh` FROM `medidor` WHERE `id` = 10711", medicao))
        Assert.Equal("D", Valor("SELECT `situacao` FROM `ramal` WHERE `id` = 10721", medicao))
        ' -1 records the medidor removal.
        Assert.Equal("10711|-1.0000", Valor("SELECT `id_medidor`, `quantidade` FROM `rel_medidores` WHERE `id` = 2024118001"))
        Assert.Equal({"ORDEM DE SERVIÇO CONCLUÍDA C/ APROVAÇÃO", "OBRA NA CASA"}, Historico(2024118001))
        Assert.Equal("[06/05/2024]: DESLIGADO: 2024118001/1", Valor("SELECT `historico` FROM `unidb` WHERE `unid_id` = 5001", fatwin))
        ' The Fatwin medidores row of 10711 changes from its seeded situation 1 to 7.
        Assert.Equal("7.0000", Valor("SELECT `idsituacao` FROM `medidores` WHERE `id` = 10711", fatwin))
        ' The single link row stores sub 1 as os_id and the protocol as os_protocolo.
        Assert.Equal("4|10711|10701|1|2024118001", Valor("SELECT `idsituacao`, `idmedidor`, `idunidade_consumidora`, `os_id`, `os_protocolo` FROM `medidores_unidade_consumidora`", fatwin))
    End Sub

    ' ---- frmOrdemServicoConclusaoReligProgramada ----

    <Fact>
    Public Sub ReligacaoProgramadaInstalaMedidorERamalDepoisDaTrocaDePadrao()
        ' Desligada pelo desligamento programado, sem medidor nem ramal; a religação é filha da troca de local do padrão.
        amb.Valor("UPDATE `uc` SET `situacao` = 'D', `id_medidor` = 0, `numero_medidor` = '', `id_ramal` = 0 WHERE `id` = 10701")
        ' Sub 1 is the troca de local do padrão, left open.
        NovaOS(2024119001, 1, "30.12.08")
        NovaOS(2024119001, 2, "30.12.07")
        ' Sub 2, the religação, is made a child of sub 1.
        amb.Valor("UPDATE `os` SET `id_sub_parent` = 1 WHERE `id` = 2024119001 AND `id_sub` = 2")
        Dim tela As New Tela
        tela.Executar(Sub()
                          Dim frm = Abrir(Function() New frmOrdemServicoConclusaoReligProgramada(2024119001, 2))
                          Data(frm, "dtpConclusao", #5/6/2024 10:00:00 AM#)
                          ' No medidor yet gives the first message.
                          Tela.Clicar(frm, "btConcluir")
                          ' O medidor e o ramal vagos, como as pesquisas os devolvem.
                          frm.GetType().GetMethod("LocalizarMedidor").Invoke(frm, {10712})
                          ' With a medidor but no ramal, the second message is shown.
                          Tela.Clicar(frm, "btConcluir")
                          frm.GetType().GetMethod("LocalizarRamal").Invoke(frm, {10722})
                          Tela.Campo(frm, "txtMedidorLeitura").Text = "8"
                          ' Com a troca de local do padrão em aberto, recusada.
                          Tela.Clicar(frm, "btConcluir")
                          Assert.False(frm.IsDisposed)
                          ' Setting only data_conclusao on sub 1 is enough for the next attempt to
                          ' pass.
                          amb.Valor("UPDATE `os` SET `data_conclusao` = NOW() WHERE `id` = 2024119001 AND `id_sub` = 1")
                          Tela.Clicar(frm, "btConcluir")
                          Assert.True(frm.IsDisposed)
                      End Sub)
        ' Three refusals in all: medidor, ramal and the open parent.
        Assert.Equal(3, tela.Mensagens.Count)
        Assert.Equal({"Por favor, selecione o medidor instalado!", "Por favor, informe o ramal instalado!"}, tela.Mensagens.Take(2))
        Assert.StartsWith("Existe uma ordem de serviço de Troca de Local de Padrão em aberto para o protocolo de atendimento 2024119001!", tela.Mensagens(2))
        Assert.Equal("Concluída|Aprovada", Os(2024119001, 2))
        ' id_ramal_anterior is 0 because the unit had no ramal.
        Assert.Equal("10712|MED-10712|8.0000|10722|0", Valor("SELECT `id_medidor`, `medidor_numero`, `medidor_leitura_kwh`, `id_ramal`, `id_ramal_anterior` FROM `os_conclusao` WHERE `id` = 2024119001"))
        ' The unit is re-connected with the new medidor and ramal.
        Assert.Equal("L|10712|MED-10712|10722", Valor("SELECT `situacao`, `id_medidor`, `numero_medidor`, `id_ramal` FROM `uc` WHERE `id` = 10701"))
        Assert.Equal("I|8.0000", Valor("SELECT `situacao`, `ultima_leitura_kwh` FROM `medidor` WHERE `id` = 10712", medicao))
        ' The ramal's service time is the conclusion time.
        Assert.Equal("I|2024-05-06 10:00:00", Valor("SELECT `situacao`, `data_servico` FROM `ramal` WHERE `id` = 10722", medicao))
        Assert.Equal("10712|1.0000", Valor("SELECT `id_medidor`, `quantidade` FROM `rel_medidores` WHERE `id` = 2024119001"))
        Assert.Equal({"ORDEM DE SERVIÇO CONCLUÍDA"}, Historico(2024119001))
        Assert.Equal("[06/05/2024]: RELIGADO: 2024119001/2", Valor("SELECT `historico` FROM `unidb` WHERE `unid_id` = 5001", fatwin))
        ' The Fatwin situation of the installed medidor becomes 1.
        Assert.Equal("1.0000", Valor("SELECT `idsituacao` FROM `medidores` WHERE `id` = 10712", fatwin))
        ' The link row stores sub 2, the religação, as os_id.
        Assert.Equal("1|10712|10701|2", Valor("SELECT `idsituacao`, `idmedidor`, `idunidade_consumidora`, `os_id` FROM `medidores_unidade_consumidora`", fatwin))
    End Sub

    ' ---- frmOrdemServicoConclusaoNovaLigacao ----

    ''' <summary>
    ''' O pedido de ligação 2024108001 do reclamante 10800 para a unidade em ligação 10801, com a vistoria (sub-OS 2)
    ''' aprovada na data dada (NULL: em aberto).
    ''' </summary>
    Private Sub PedidoDeLigacao(conclusaoVistoria As String)
        ' Sets the shared static schema name used by classPrincipal to the test schema.
        classPrincipal.strBancoDados = amb.Esquema
        ' Sub 1 is flagged uc_nova_ligacao, so its id_uc 10801 refers to the uc_nova_ligacao row,
        ' not to uc, and id_consumidor is 0. The vistoria (sub 2) is a child of sub 1;
        ' conclusaoVistoria goes into the SQL as is, so callers pass a quoted literal or NULL.
        amb.Valor("DELETE FROM `tensao`; INSERT INTO `tensao` (`id`, `tensao`) VALUES (1, '220'), (2, '380');" &
                  "DELETE FROM `classificacao_comercial` WHERE `id` = '30.01'; INSERT INTO `classificacao_comercial` (`id`, `descricao`) VALUES ('30.01', 'LIGAÇÃO NOVA');" &
                  "DELETE FROM `reclamante` WHERE `id` = 10800; DELETE FROM `uc_nova_ligacao` WHERE `id` = 10801; DELETE FROM `uc` WHERE `nome` = 'MARCOS NOVO'; DELETE FROM `consumidor` WHERE `nome` = 'MARCOS NOVO';" &
                  "INSERT INTO `reclamante` (`id`, `nome`, `cpf_cnpj`, `tipo`) VALUES (10800, 'MARCOS NOVO', '111.222.333-44', 'F');" &
                  "INSERT INTO `uc_nova_ligacao` (`id`, `nome`, `endereco`, `zlc`, `grupo`, `tipo_fase`, `tensao`) VALUES (10801, 'MARCOS NOVO', 'RUA NOVA', '00104000001', 'B', 'M', '220');" &
                  "INSERT INTO `os` (`id`, `id_sub`, `data`, `id_consumidor`, `id_reclamante`, `id_uc`, `id_class_comercial`, `nome`, `solicitante`, `prazo`, `ti`, `status`, `status_sub`, `data_conclusao`, `id_sub_parent`, `uc_nova_ligacao`) VALUES " &
                  "(2024108001, 1, '2024-05-05 09:30:00', 0, 10800, 10801, '30.01', 'MARCOS NOVO', 'MARCOS', 0, 'U', 'Incluída', NULL, NULL, 0, 1), " &
                  "(2024108001, 2, '2024-05-05 09:30:00', 0, 10800, 10801, '30.01.01', 'MARCOS NOVO', 'MARCOS', 0, 'U', 'Concluída', 'Aprovada', " & conclusaoVistoria & ", 1, 1)")
    End Sub

    <Fact>
    Public Sub LigacaoNovaCriaAUnidadeEOConsumidorComMedidorERamal()
        ' The vistoria is concluded, so the ligação is not blocked.
        PedidoDeLigacao("'2024-05-05 15:00:00'")
        ' Na cooperativa, o pedido de um novo sócio: a taxa de ingresso vai para o mês seguinte ao do faturamento (11/2024).
        amb.Valor("UPDATE `os` SET `consumidor_novo_socio` = 1 WHERE `id` = 2024108001 AND `id_sub` = 1; DELETE FROM `convenios_taxas_diversos` WHERE `protocolo` = 2024108001;" &
                  "DELETE FROM `configuracoes` WHERE `nome` LIKE 'cooperativa.CapitalSocial.%'; INSERT INTO `configuracoes` (`nome`, `valor`) VALUES " &
                  "('cooperativa.CapitalSocial.Distribuição.Fatwin.codigo', '9030000001'), ('cooperativa.CapitalSocial.Distribuição.PF', '10')")
        ' The Fatwin billing month used for the ingresso tax period.
        Ambiente.Sql("DELETE FROM `config`; INSERT INTO `config` (`nomepar`, `valorpar`) VALUES ('MESANOFATURAMENTO', '11/2024')", fatwin)
        ' A shared static flag; the Finally restores it to False so other tests run without
        ' cooperativa behaviour.
        classPrincipal.cooperativa = True
        Dim tela As New Tela
        Try
            tela.Executar(Sub()
                              Dim frm = Abrir(Function() New frmOrdemServicoConclusaoNovaLigacao(2024108001, 1))
                              ' ZLC 00104000001 splits into 001, 04 and 000001; fase M shows as
                              ' Monofásico.
                              Assert.Equal("001|04|000001|Monofásico|220", Tela.Texto(frm, "txtZona", "txtLivro", "txtConta", "cmbFase", "cmbTensao"))
                              ' The vistoria list shows status, sub status and sub 2.
                              Assert.Equal({"Concluída Aprovada 2"}, CType(Tela.Campo(frm, "lvVistorias"), ListView).Items.Cast(Of ListViewItem).Select(Function(i) i.Text & " " & i.SubItems(1).Text & " " & i.SubItems(3).Text))
                              Data(frm, "dtpConclusao", #5/6/2024 10:00:00 AM#)
                              ' No medidor yet gives the first message.
                              Tela.Clicar(frm, "btConcluir")
                              ' O medidor e o ramal vagos, como as pesquisas os devolvem.
                              frm.GetType().GetMethod("LocalizarMedidor").Invoke(frm, {10712})
                              ' With a medidor but no ramal, the second message is shown.
                              Tela.Clicar(frm, "btConcluir")
                              frm.GetType().GetMethod("LocalizarRamal").Invoke(frm, {10722})
                              Tela.Campo(frm, "txtLacreMedidor").Text = "L-108"
                              ' Both chosen and the seal typed, the conclusion succeeds and closes
                              ' the form.
                              Tela.Clicar(frm, "btConcluir")
                              Assert.True(frm.IsDisposed)
                          End Sub)
        Finally
            classPrincipal.cooperativa = False
            amb.Valor("DELETE FROM `configuracoes` WHERE `nome` LIKE 'cooperativa.CapitalSocial.%'")
        End Try
        Assert.Equal({"Por favor, selecione o medidor instalado na unidade consumidora!", "Por favor, selecione o ramal!", "Concluída com sucesso."}, tela.Mensagens)
        ' A unidade e o consumidor passam para os cadastros definitivos, e as OS do protocolo para eles.
        Assert.Equal("0|0", Valor("SELECT (SELECT COUNT(*) FROM `uc_nova_ligacao` WHERE `id` = 10801), (SELECT COUNT(*) FROM `reclamante` WHERE `id` = 10800)"))
        ' The new consumer carries the reclamante's name and CPF.
        Dim consumidor = Valor("SELECT `id` FROM `consumidor` WHERE `nome` = 'MARCOS NOVO' AND `cpf_cnpj` = '111.222.333-44'")
        Dim uc = Valor("SELECT `id` FROM `uc` WHERE `nome` = 'MARCOS NOVO'")
        ' tipo_ligacao S comes from ramal 10722 and tipo F from the reclamante.
        Assert.Equal(consumidor & "|00104000001|L|2024-05-06 10:00:00|M|220|10712|MED-10712|10722|S|F",
                     Valor("SELECT `id_consumidor`, `zlc`, `situacao`, `data_ligacao`, `tipo_fase`, `tensao`, `id_medidor`, `numero_medidor`, `id_ramal`, `tipo_ligacao`, `tipo` FROM `uc` WHERE `id` = " & uc))
        ' Both subs now point to the new unit and consumer, with reclamante 0 and the nova ligação
        ' flag cleared.
        Assert.Equal({"1|" & uc & "|" & consumidor & "|0|0.0000|Concluída|Aprovada", "2|" & uc & "|" & consumidor & "|0|0.0000|Concluída|Aprovada"},
                     Linhas("SELECT `id_sub`, `id_uc`, `id_consumidor`, `id_reclamante`, `uc_nova_ligacao`, `status`, TRIM(`status_sub`) FROM `os` WHERE `id` = 2024108001 ORDER BY `id_sub`"))
        Assert.Equal("10712|MED-10712|10722|L-108", Valor("SELECT `id_medidor`, `medidor_numero`, `id_ramal`, `medidor_lacre` FROM `os_conclusao` WHERE `id` = 2024108001"))
        ' The installed medidor becomes 'I' and receives the seal.
        Assert.Equal("I|ABN|L-108", Valor("SELECT `situacao`, `fase_ligacao`, `lacre_medidor` FROM `medidor` WHERE `id` = 10712", medicao))
        Assert.Equal("I", Valor("SELECT `situacao` FROM `ramal` WHERE `id` = 10722", medicao))
        Assert.Equal("10712|1.0000", Valor("SELECT `id_medidor`, `quantidade` FROM `rel_medidores` WHERE `id` = 2024108001"))
        Assert.Equal("ORDEM DE SERVIÇO CONCLUÍDA", Valor("SELECT `historico` FROM `os_historico` WHERE `id_atendimento` = 2024108001 AND `id_uc` = " & uc))
        ' One audit event is written for the new unit.
        Assert.Equal("I", Valor("SELECT `evento_auditoria` FROM `uc_auditoria` WHERE `protocolo` = 2024108001"))
        ' The billing month 11/2024 gives reference 12/2024, running from its first to its last
        ' day. The value 10 comes from the PF setting, since the reclamante's tipo is F, and the
        ' code comes from the Fatwin code setting.
        Assert.Equal(uc & "|9030000001|12/2024|10.0000|2024-12-01|2024-12-31",
                     Valor("SELECT `id_uc`, `id_codigo`, `referencia`, `valor`, `data_inicio`, `data_termino` FROM `convenios_taxas_diversos` WHERE `protocolo` = 2024108001"))
    End Sub

    <Fact>
    Public Sub LigacaoNovaEsperaAVistoriaEReprovaComOMotivo()
        ' The vistoria is left open (no conclusion time).
        PedidoDeLigacao("NULL")
        Dim tela As New Tela
        Dim perguntas As New List(Of String)
        tela.Executar(Sub()
                          Dim frm = Abrir(Function() New frmOrdemServicoConclusaoNovaLigacao(2024108001, 1))
                          Data(frm, "dtpConclusao", #5/6/2024 10:00:00 AM#)
                          ' Com a vistoria em aberto, nem conclui nem reprova.
                          Tela.Clicar(frm, "btConcluir")
                          Tela.Clicar(frm, "btReprovar")
                          ' Closing the vistoria as Reprovada lifts the block.
                          amb.Valor("UPDATE `os` SET `status_sub` = 'Reprovada', `data_conclusao` = '2024-05-05 15:00:00', `data_reprovacao` = '2024-05-05 15:00:00' WHERE `id` = 2024108001 AND `id_sub` = 2")
                          ' An empty motivo is refused.
                          Tela.Clicar(frm, "btReprovar")
                          Tela.Campo(frm, "txtMotivoReprova").Text = "PADRAO REPROVADO NA VISTORIA"
                          Tela.ResponderSim(perguntas)
                          ' With a motivo and the question recorded, the ligação is reprovada.
                          Tela.Clicar(frm, "btReprovar")
                          Assert.True(frm.IsDisposed)
                      End Sub)
        Dim aberta = "Existe uma ordem de serviço de vistoria de unidade consumidora em aberto para o protocolo de atendimento 2024108001!" & vbCrLf & vbCrLf &
                     "É necessário encerrar a ordem de serviço de vistoria de unidade consumidora antes de concluir a ordem de serviço de ligação nova."
        Assert.Equal({aberta, aberta, "O motivo da reprovação não pode ficar em branco!", "Reprovada com sucesso."}, tela.Mensagens)
        Assert.Equal({"Deseja concluir com Reprovação?"}, perguntas)
        ' The reprovação keeps the nova ligação unit and the reclamante on the OS.
        Assert.Equal("Concluída|Reprovada|2024-05-06 10:00:00|10801|10800", Valor("SELECT `status`, TRIM(`status_sub`), `data_reprovacao`, `id_uc`, `id_reclamante` FROM `os` WHERE `id` = 2024108001 AND `id_sub` = 1"))
        Assert.Equal("PADRAO REPROVADO NA VISTORIA", Valor("SELECT `motivo` FROM `os_reprovacao` WHERE `protocolo` = 2024108001"))
        ' A unidade continua em ligação.
        Assert.Equal("1", Valor("SELECT COUNT(*) FROM `uc_nova_ligacao` WHERE `id` = 10801"))
    End Sub

End Class
