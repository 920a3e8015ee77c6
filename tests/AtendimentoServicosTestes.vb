Imports System.Threading
Imports Modulos

''' <summary>
''' Os serviços da mesa de atendimento (frmAtendimentoComercial) feitos como o atendente os faz: a mesa aberta como
''' frmPrincipal a abre, o atendimento iniciado, o consumidor pesquisado e a linha da unidade escolhida, o item do menu
''' clicado e a tela do serviço respondida; conferidos o protocolo, a OS e o histórico gravados. Sobre o consumidor
''' 8201 e a unidade 8202 (ligada, medidor 8203 no banco da medição, unidade 5801 no FatWin).
''' </summary>
<Collection("MelreLia")>
Public Class AtendimentoServicosTestes
    Implements IDisposable

    Private ReadOnly amb As Ambiente
    Private ReadOnly fatwin As String
    ''' <summary>
    ''' Default unit for NaMesa. It is the only seeded unit with a meter (8203) and a fatwin link
    ''' (5801), so the tests that read meter data or fatwin history rely on this value.
    ''' </summary>
    Private Const Uc As Integer = 8202

    ''' <summary>
    ''' xUnit builds a new instance for each Fact, so this seeding runs before every test. Most
    ''' main-schema rows are deleted before they are inserted again, which lets the fixed ids be
    ''' reused across runs.
    ''' </summary>
    Public Sub New(amb As Ambiente)
        Me.amb = amb
        fatwin = amb.Integracao("fatwin")
        ' The meter row feeds later checks. Phase type 'M' is shown as "Monofásico" on the meter
        ' and load-change screens. The last reading of 321 appears in the 30.06 history as
        ' "Leitura Kwh: 321,0000", printed with four decimals and a comma separator.
        Ambiente.Sql("INSERT INTO `medidor` (`id`, `numero`, `modelo`, `descricao_fabricante`, `descricao_tipo_fase`, `numero_digitos`, `const_kwh`, `ultima_leitura_kwh`) " &
                     "VALUES (8203, 'MED-8203', 'M1', 'FABRICANTE S', 'M', 5, 1, 321)", amb.Integracao("medicao"))
        ' zona '001', livro '02' and conta '000321' concatenate to '00102000321', the zlc given to
        ' unit 8202 below. The historico 'NO FATWIN. ' is the second half of the text the history
        ' test expects the form to show.
        Ambiente.Sql("INSERT INTO `unidb` (`unid_id`, `zona`, `livro`, `conta`, `historico`) VALUES (5801, '001', '02', '000321', 'NO FATWIN. ')", fatwin)
        ' Os serviços: todos abertos a consumidor com unidade ligada.
        Dim servicos = {"30.02.01 RELIGACAO NORMAL", "30.06 VERIFICACAO DE LEITURA", "30.07 AFERICAO DE MEDIDOR", "30.10 TROCA DE MEDIDOR", "40 ELOGIO",
                         "30.08 ALTERACAO DE CARGA", "30.01 LIGACAO NOVA", "30.01.01 VISTORIA", "30.09 DESLIGAMENTO E RELIGACAO", "30.12.04 RETIRADA DE RAMAL",
                         "30.12.05 ATENDIMENTO DE POSTE", "30.13.07 EXTRACAO DE PADRAO T", "200.05.07 FIO PARTIDO T", "30.12.14 TROCA DE SITUACAO"}
        ' Each service string is split at its first space. For example, "30.02.01 RELIGACAO
        ' NORMAL" becomes id '30.02.01' and descricao 'RELIGACAO NORMAL'. Every row is open to
        ' consumer, connected and disconnected units, with prazo_urbano 3. The whole batch runs as
        ' one call on amb.Esquema. Unit 8202 is the connected unit with the meter; 8204 and 8205
        ' are connected units without a meter; 8206 is the disconnected one ('D'). Consumer 8208
        ' has only the uc_nova_ligacao row 8209. The two codes flagged flg_empresa are the ones
        ' the pole test picks from submenus by ".07 - ".
        Ambiente.Sql("DELETE FROM `classificacao_comercial` WHERE `id` IN ('" & String.Join("', '", servicos.Select(Function(s) s.Split(" "c)(0))) & "');" &
                     "INSERT INTO `classificacao_comercial` (`id`, `descricao`, `consumidor`, `ligado`, `desligado`, `prazo_urbano`) VALUES " &
                     String.Join(", ", servicos.Select(Function(s) "('" & s.Split(" "c)(0) & "', '" & s.Substring(s.IndexOf(" "c) + 1) & "', 1, 1, 1, 3)")) & ";" &
                     "DELETE FROM `medidor_motivo` WHERE `id` BETWEEN 821 AND 823;" &
                     "INSERT INTO `medidor_motivo` (`id`, `descricao`, `tipo`) VALUES (821, 'LEITURA ALTA', 'Verificação de Leitura'), (822, 'MEDIDOR ADIANTADO', 'Aferição'), (823, 'MEDIDOR QUEIMADO', 'Troca');" &
                     "DELETE FROM `carga_motivo` WHERE `id` = 824; INSERT INTO `carga_motivo` (`id`, `descricao`) VALUES (824, 'AUMENTO DE CARGA');" &
                     "UPDATE `classificacao_comercial` SET `flg_empresa` = 1 WHERE `id` IN ('30.13.07', '200.05.07');" &
                     "DELETE FROM `consumidor` WHERE `id` IN (8201, 8208); DELETE FROM `uc` WHERE `id` IN (8202, 8204, 8205, 8206); DELETE FROM `uc_nova_ligacao` WHERE `id` = 8209;" &
                     "INSERT INTO `consumidor` (`id`, `nome`, `tipo`) VALUES (8208, 'BENEDITO LIGACAO NOVA T', 'F');" &
                     "DELETE FROM `motivo_reprovacao` WHERE `id` = 8210; INSERT INTO `motivo_reprovacao` (`id`, `descricao`, `ativo`) VALUES (8210, 'PADRAO FORA DA NORMA', 1);" &
                     "INSERT INTO `uc_nova_ligacao` (`id`, `id_consumidor`, `nome`, `endereco`, `cidade`) VALUES (8209, 8208, 'BENEDITO LIGACAO NOVA T', 'RUA NOVA', 'CIDADE DOS TESTES');" &
                     "INSERT INTO `consumidor` (`id`, `nome`, `cpf_cnpj`, `tipo`, `email`, `telefone`) VALUES (8201, 'ANTONIA SERVICOS T', '111.444.777-35', 'F', 'antonia@t.com', '1144445555');" &
                     "INSERT INTO `uc` (`id`, `id_consumidor`, `nome`, `endereco`, `bairro`, `cidade`, `zlc`, `grupo`, `situacao`, `regiao`, `id_medidor`, `unid_id_fatwin`, `historico`) VALUES " &
                     "(8202, 8201, 'ANTONIA SERVICOS T', 'RUA DOS SERVICOS', 'CENTRO', 'CIDADE DOS TESTES', '00102000321', 'B', 'L', 'U', 8203, 5801, 'NA UC. '), " &
                     "(8204, 8201, 'ANTONIA SEGUNDA UC T', 'RUA DOS SERVICOS', 'CENTRO', 'CIDADE DOS TESTES', '00102000322', 'B', 'L', 'U', NULL, NULL, NULL), " &
                     "(8205, 8201, 'ANTONIA TERCEIRA UC T', 'RUA DA VISTORIA', 'CENTRO', 'CIDADE DOS TESTES', '00102000323', 'B', 'L', 'U', NULL, NULL, NULL), " &
                     "(8206, 8201, 'ANTONIA QUARTA UC T', 'RUA DO RAMAL', 'CENTRO', 'CIDADE DOS TESTES', '00102000324', 'B', 'D', 'U', NULL, NULL, NULL)", amb.Esquema)
    End Sub

    ''' <summary>
    ''' Runs after every test. It removes the three configuration flags that individual tests
    ''' insert, so a test that turns on protocol printing or the 30.08 inspection does not change
    ''' the behaviour of the next one.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Ambiente.Sql("DELETE FROM `configuracoes` WHERE `nome` IN ('atendimento.ImprimeProtocolo', 'os.abertura.imprimirDocumentos', 'atendimento.30.08.AbrirVistoria')", amb.Esquema)
    End Sub

    ''' <summary>
    ''' Abre a mesa como frmPrincipal (a instância padrão, com dono), inicia um atendimento telefônico, pesquisa o
    ''' consumidor e escolhe a linha da unidade; faz a ação na mesa e, se o atendimento ficou aberto, o finaliza.
    ''' Devolve o protocolo.
    ''' </summary>
    Private Function NaMesa(tela As Tela, acao As Action(Of Form), Optional idUc As Integer = Uc, Optional criterio As String = "ANTONIA SERVICOS") As String
        ' Forwards to the shared overload with this instance's environment. Other test classes can
        ' use the same desk sequence through the Friend Shared version.
        Return NaMesa(amb, tela, acao, idUc, criterio)
    End Function

    ''' <summary>A mesa na empresa dos testes, como acima, com o consumidor pesquisado pelo critério e a linha da unidade.</summary>
    Friend Shared Function NaMesa(amb As Ambiente, tela As Tela, acao As Action(Of Form), idUc As Integer, criterio As String) As String
        ' Filled inside the delegate given to tela.Executar and returned after Executar comes
        ' back, so callers receive the protocol the desk generated.
        Dim protocolo As String = ""
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          ' O protocolo é o segundo da abertura: espera um segundo que nenhum protocolo (de qualquer teste) tenha.
                          While amb.Valor("SELECT COUNT(*) FROM `atendimento_comercial` WHERE `protocolo` >= DATE_FORMAT(NOW(), '%Y%m%d%H%i%s')") <> "0"
                              ' Protocols are 14-digit strings in yyyyMMddHHmmss form, so the >=
                              ' comparison orders them in time. If any protocol already carries
                              ' the current second or a later one, the loop polls every 100 ms
                              ' until NOW() reaches a second with none.
                              Thread.Sleep(100)
                          End While
                          ' Taken outside the Try so the Finally block can always close the form.
                          Dim frm = Tela.Mostrar(Tela.Padrao("frmAtendimentoComercial"))
                          ' Fetched before the Try so the Finally block can still check and click
                          ' it when the action or one of its assertions throws.
                          Dim finalizar As ToolStripItem = Tela.Campo(frm, "btFinalizarAtendimento")
                          Try
                              ' The channel is chosen before btIniciarAtendimento. The protocol
                              ' box is read only after that click, when it holds the number just
                              ' created.
                              CType(Tela.Campo(frm, "rbTipoTelefonico"), RadioButton).Checked = True
                              Tela.Clicar(frm, "btIniciarAtendimento")
                              ' Every later query in the class (Eventos, Historico, Os) puts this
                              ' string into the SQL unquoted, as a numeric literal.
                              protocolo = Tela.Campo(frm, "txtProtocolo").Text
                              Tela.Campo(frm, "txtCriterios").Text = criterio
                              Tela.Clicar(frm, "btPesquisar")
                              Dim grade As DataGridView = Tela.Campo(frm, "dtgResultado")
                              ' Makes Cells(1) of the first row whose id_uc equals idUc the
                              ' current cell; that row is the one the menu actions work on. If no
                              ' row matches, First throws InvalidOperationException, which runs
                              ' the Finally and fails the test. With idUc 0 it matches the row of
                              ' a consumer without a unit.
                              grade.CurrentCell = grade.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells("id_uc").Value) = idUc).Cells(1)
                              ' The action clicks menu items, and handlers registered with AoAbrir
                              ' answer the service screens. Assertions inside it fail the test,
                              ' but the Finally still runs.
                              acao(frm)
                          Finally
                              ' Several services close the attendance themselves, and their tests
                              ' assert the button is disabled. Clicking only while it is enabled
                              ' avoids a second close and lets the attendance-level ":F" event
                              ' come from whichever side ended it.
                              If finalizar.Enabled Then finalizar.PerformClick()
                              frm.Close()
                          End Try
                      End Sub)
        Return protocolo
    End Function

    ''' <summary>As linhas do protocolo em atendimento_comercial: "código:evento" por sub-protocolo.</summary>
    Private Function Eventos(protocolo As String) As String()
        ' amb.Valor returns rows joined by line feeds, so Split gives one entry per row in
        ' sub_protocolo order. The attendance's own start and end rows have an empty code, which
        ' is why sequences look like {":I", "40:I", "40:F", ":F"}.
        Return amb.Valor("SELECT CONCAT(`codigo_classificacao_comercial`, ':', `evento`) FROM `atendimento_comercial` WHERE `protocolo` = " & protocolo & " ORDER BY `sub_protocolo`").Split(ControlChars.Lf)
    End Function

    Private Function Historico(protocolo As String) As String()
        ' Ordering by id returns the history lines in insertion order, which the tests compare
        ' positionally, often with Take.
        Return amb.Valor("SELECT `historico` FROM `os_historico` WHERE `id_atendimento` = " & protocolo & " ORDER BY `id`").Split(ControlChars.Lf)
    End Function

    Private Function Os(protocolo As String, campos As String) As String
        ' Rows come back separated by line feeds and ordered by id_sub, and columns come back
        ' separated by tabs. For example, the meter test expects three lines for 30.06, 30.07 and
        ' 30.10, each with seven tab-separated fields.
        Return amb.Valor("SELECT " & campos & " FROM `os` WHERE `id` = " & protocolo & " ORDER BY `id_sub`")
    End Function

    ''' <summary>
    ''' Opens the unit history from the desk and appends text. It checks that the form shows both
    ''' sources, that the save goes to the main uc row and the fatwin unidb row, and that the audit
    ''' table gets one row with the text before the save ('O') and one with the text after it ('U').
    ''' </summary>
    <Fact>
    Public Sub HistoricoDaUcMostraOsDoisBancosESalvaComAuditoria()
        Dim tela As New Tela
        Dim mostrado As String = ""
        Dim confirmacoes As New List(Of String)
        ' AoAbrir registers the handler that runs when the named form opens, so the menu click in
        ' NaMesa reaches this code.
        tela.AoAbrir("frmHistorico", Sub(f)
                                         ' Captured before editing, to prove the form combines
                                         ' uc.historico "NA UC. " with unidb.historico "NO FATWIN.
                                         ' ".
                                         mostrado = Tela.Campo(f, "txtHistorico").Text
                                         Tela.Campo(f, "txtHistorico").Text = mostrado & "LIGOU RECLAMANDO."
                                         ' Queues a Yes for the next confirmation; the question
                                         ' text lands in confirmacoes, as the assertion below
                                         ' shows.
                                         Tela.ResponderSim(confirmacoes)
                                         Tela.Clicar(f, "btSalvar")
                                     End Sub)
        NaMesa(tela, Sub(frm) Tela.Clicar(frm, "btHistorico"))
        ' tela.Mensagens collects the informational boxes shown during the run; here the only one
        ' is the save confirmation.
        Assert.Equal({"Registro salvo com sucesso."}, tela.Mensagens)
        Assert.Equal({"Deseja salvar o histórico da UC?"}, confirmacoes)
        Assert.Equal("NA UC. NO FATWIN. ", mostrado)
        Assert.Equal("NA UC. NO FATWIN. LIGOU RECLAMANDO.", amb.Valor("SELECT `historico` FROM `uc` WHERE `id` = 8202"))
        Assert.Equal("NA UC. NO FATWIN. LIGOU RECLAMANDO.", Ambiente.Sql("SELECT `historico` FROM `unidb` WHERE `unid_id` = 5801", fatwin))
        Assert.Equal("O" & vbTab & "NA UC. NO FATWIN. " & vbLf & "U" & vbTab & "NA UC. NO FATWIN. LIGOU RECLAMANDO.",
                     amb.Valor("SELECT `evento_auditoria`, `historico` FROM `uc_historico_auditoria` WHERE `id_uc` = 8202 ORDER BY `evento_auditoria`"))
    End Sub

    ''' <summary>
    ''' The "40" screen records start and end events with the observation, and closing that screen
    ''' also ends the whole attendance.
    ''' </summary>
    <Fact>
    Public Sub OutrosGravaOInicioEOFimComAObservacaoEFinalizaOProtocolo()
        Dim tela As New Tela
        Dim titulo As String = ""
        tela.AoAbrir("frmAtendimentoComercialOutros", Sub(f)
                                                          titulo = f.Text
                                                          ' Leading and trailing spaces are typed on purpose;
                                                          ' the stored observation is expected trimmed to
                                                          ' "ELOGIOU O ATENDIMENTO".
                                                          Tela.Campo(f, "txtObservacao").Text = "  ELOGIOU O ATENDIMENTO "
                                                          Tela.Clicar(f, "tsbSalvar")
                                                          ' The handler closes the screen itself; per the
                                                          ' assertion inside the action, this also disables
                                                          ' the desk's finish button.
                                                          f.Close()
                                                      End Sub)
        Dim protocolo = NaMesa(tela, Sub(frm)
                                         Tela.Clicar(frm, "mnuOutros40")
                                         ' O atendimento termina com a tela.
                                         Assert.False(CType(Tela.Campo(frm, "btFinalizarAtendimento"), ToolStripItem).Enabled)
                                     End Sub)
        Assert.Empty(tela.Mensagens)
        Assert.StartsWith("Atendimento Comercial 40 - ", titulo)
        Assert.Equal({":I", "40:I", "40:F", ":F"}, Eventos(protocolo))
        ' Filters the end row of code 40 to check that the consumer id, the unit name and the
        ' observation were carried onto it.
        Assert.Equal("8201" & vbTab & "ANTONIA SERVICOS T" & vbTab & "ELOGIOU O ATENDIMENTO",
                     amb.Valor("SELECT `id_consumidor`, `nome_uc`, `observacao` FROM `atendimento_comercial` WHERE `protocolo` = " & protocolo & " AND `evento` = 'F' AND `codigo_classificacao_comercial` = '40'"))
    End Sub

    ''' <summary>
    ''' The reconnection screen opens prefilled from the selected unit. Saving creates the OS,
    ''' writes history lines, and stores the new phone, formatted, on the consumer.
    ''' </summary>
    <Fact>
    Public Sub ReligacaoAbreAOSEGravaOHistoricoEOContato()
        Dim tela As New Tela
        Dim confirmacoes As New List(Of String)
        Dim lidos As String = ""
        tela.AoAbrir("frmReligacao", Sub(f)
                                         ' Tela.Texto joins the named fields with "|". The phone
                                         ' stored as '1144445555' is expected back as "(11)
                                         ' 4444-5555", and the meter number comes from meter 8203.
                                         lidos = Tela.Texto(f, "txtCodigoConsumidor", "txtSolicitante", "txtNumeroMedidor", "txtTelefone")
                                         Tela.Campo(f, "txtObs").Text = "PAGOU A FATURA"
                                         ' Typed as raw digits. The consumer row is expected to
                                         ' hold "(11) 5555-6666" afterwards, and the third history
                                         ' line reports the contact change.
                                         Tela.Campo(f, "txtTelefone").Text = "1155556666"
                                         Tela.ResponderSim(confirmacoes)
                                         Tela.Clicar(f, "btSalvar")
                                     End Sub)
        Dim protocolo = NaMesa(tela, Sub(frm) Tela.Clicar(frm, "mnuSolicitacaoServicos300201"))
        Assert.Empty(tela.Mensagens)
        Assert.Equal({"Deseja salvar os dados?"}, confirmacoes)
        Assert.Equal("8201|ANTONIA SERVICOS T|MED-8203|(11) 4444-5555", lidos)
        Assert.Equal({":I", "30.02.01:I", "30.02.01:F", ":F"}, Eventos(protocolo))
        ' Checks the OS row's sub number, code, description, consumer, unit, observation, ti and
        ' status in one tab-separated line; the description comes from the seeded
        ' classificacao_comercial row.
        Assert.Equal("4" & vbTab & "30.02.01" & vbTab & "RELIGACAO NORMAL" & vbTab & "8201" & vbTab & "8202" & vbTab & "PAGOU A FATURA" & vbTab & "U" & vbTab & "Incluída",
                     amb.Valor("SELECT `id_sub`, `id_class_comercial`, `descr_class_comercial`, `id_consumidor`, `id_uc`, `historico`, `ti`, `status` FROM `os` WHERE `id` = " & protocolo))
        Dim h = Historico(protocolo)
        ' The first history line is the typed observation and the second the fixed inclusion text;
        ' the contact-change line is checked by prefix only.
        Assert.Equal({"PAGOU A FATURA", "SOLICITAÇÃO DE RELIGAÇÃO INCLUÍDA"}, h.Take(2))
        Assert.StartsWith("AS INFORMAÇÕES PARA CONTATO DO CONSUMIDOR FORAM ALTERADAS", h(2))
        Assert.Equal("(11) 5555-6666", amb.Valor("SELECT `telefone` FROM `consumidor` WHERE `id` = 8201"))
        amb.Valor("UPDATE `consumidor` SET `telefone` = '1144445555' WHERE `id` = 8201")
    End Sub

    ''' <summary>
    ''' Seeds a concluded 30.06 OS with one history line, opens the request lookup from the desk
    ''' toolbar, and reads the tree, the history grid and the report reprinted for the OS.
    ''' </summary>
    <Fact>
    Public Sub ConsultaDeSolicitacoesMostraAsOSDoConsumidorEOHistoricoEReimprimeAOS()
        ' Deletes before inserting so the fixed OS id and its history can be seeded again on every
        ' run.
        amb.Valor("DELETE FROM `os` WHERE `id` = 20240102030405; DELETE FROM `os_historico` WHERE `id_atendimento` = 20240102030405;" &
                  "INSERT INTO `os` (`id`, `id_sub`, `data`, `data_conclusao`, `id_consumidor`, `id_uc`, `id_class_comercial`, `solicitante`, `historico`, `prazo`, `status`) VALUES " &
                  "(20240102030405, 1, '2024-01-02 03:04:05', '2024-01-03 10:00:00', 8201, 8202, '30.06', 'ANTONIA', 'CONFERIR LEITURA', 3, 'Concluída');" &
                  "INSERT INTO `os_historico` (`data`, `historico`, `id_uc`, `id_consumidor`, `id_atendimento`, `id_sub`, `id_usuario`, `data_hora_usuario`) VALUES " &
                  "('2024-01-02 03:04:05', 'LEITURA CONFERIDA', 8202, 8201, 20240102030405, 1, 0, '2024-01-02 03:04:05')")
        Dim tela As New Tela
        Dim nos As String() = Nothing
        Dim historico As String() = Nothing
        Dim relatorio As String = ""
        tela.AoAbrir("frmConsultaSolicitacaoServicos", Sub(f)
                                                           Dim arvore As TreeView = Tela.Campo(f, "tvOS")
                                                           ' Root nodes are keyed by the OS id, so the node is
                                                           ' found through the collection's string indexer.
                                                           Dim no = arvore.Nodes("20240102030405")
                                                           ' The consumer code shows zero-padded to six digits
                                                           ' ("008201"). Only the first word of the child node
                                                           ' text is compared, e.g. "30.06-VERIFICACAO".
                                                           nos = {Tela.Texto(f, "txtCodigo", "txtNome"), no.Text, no.Nodes(0).Text.Split(" "c)(0), CStr(no.Nodes(0).ImageIndex)}
                                                           ' Selecting the child node is what fills
                                                           ' dtgHistorico, so the grid is read after this line.
                                                           arvore.SelectedNode = no.Nodes(0)
                                                           ' Skips the grid's placeholder new row and reads
                                                           ' column 1 of each remaining row.
                                                           historico = CType(Tela.Campo(f, "dtgHistorico"), DataGridView).Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells(1).Value)).ToArray()
                                                           Tela.Clicar(f, "btImprimirOs")
                                                           ' The reprint opens a report form; its report name
                                                           ' is collected from every open frmRelatorio.
                                                           relatorio = String.Join(",", Application.OpenForms.OfType(Of Apoio.UI.frmRelatorio).Select(Function(r) r.cryRpt.Name))
                                                           f.Close()
                                                       End Sub)
        NaMesa(tela, Sub(frm) Tela.Clicar(frm, "tsbConsultaSolicitacaoServico"))
        Assert.Empty(tela.Mensagens)
        ' Concluída: o ícone 3.
        Assert.Equal({"008201|ANTONIA SERVICOS T", "20240102030405", "30.06-VERIFICACAO", "3"}, nos)
        Assert.Equal({"LEITURA CONFERIDA"}, historico)
        Assert.Equal("OrdemServico.rpt", relatorio)
    End Sub

    ''' <summary>
    ''' Opens the lookup form directly for a complainant id. The only OS seeded for that complainant
    ''' has consumer 0, so the tree has to come from id_reclamante.
    ''' </summary>
    <Fact>
    Public Sub ConsultaDeSolicitacoesDoReclamanteMostraAsOSDoReclamante()
        amb.Valor("DELETE FROM `reclamante` WHERE `id` = 8211; DELETE FROM `os` WHERE `id` = 20240102030406;" &
                  "INSERT INTO `reclamante` (`id`, `nome`) VALUES (8211, 'ROSA RECLAMANTE T');" &
                  "INSERT INTO `os` (`id`, `id_sub`, `data`, `id_consumidor`, `id_reclamante`, `id_class_comercial`, `solicitante`, `status`) VALUES " &
                  "(20240102030406, 1, '2024-01-02 03:04:06', 0, 8211, '30.06', 'ROSA', 'Incluída')")
        Dim tela As New Tela
        Dim nos As String = ""
        tela.AoAbrir("frmConsultaSolicitacaoServicos", Sub(f)
                                                           ' Collects the header fields and every root node
                                                           ' text; exactly one OS node is expected.
                                                           nos = Tela.Texto(f, "txtCodigo", "txtNome") & "|" & String.Join(",", CType(Tela.Campo(f, "tvOS"), TreeView).Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
                                                           f.Close()
                                                       End Sub)
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          ' In these tests the second constructor argument is False for a
                          ' complainant id and True for a consumer id.
                          Tela.Mostrar(New frmConsultaSolicitacaoServicos(8211, False), True)
                      End Sub)
        Assert.Empty(tela.Mensagens)
        Assert.Equal("008211|ROSA RECLAMANTE T|20240102030406", nos)
    End Sub

    ''' <summary>
    ''' The sketch print for a selected OS uses the unit recorded on that OS (8202), whose nome is
    ''' read from the report's first data row.
    ''' </summary>
    <Fact>
    Public Sub ConsultaDeSolicitacoesImprimeOCroquiComAUnidadeDaOS()
        amb.Valor("DELETE FROM `os` WHERE `id` = 20240102030408;" &
                  "INSERT INTO `os` (`id`, `id_sub`, `data`, `id_consumidor`, `id_uc`, `id_class_comercial`, `solicitante`, `status`) VALUES " &
                  "(20240102030408, 1, '2024-01-02 03:04:08', 8201, 8202, '30.06', 'ANTONIA', 'Incluída')")
        Dim tela As New Tela
        Dim croqui As String = ""
        tela.AoAbrir("frmConsultaSolicitacaoServicos", Sub(f)
                                                           Dim arvore As TreeView = Tela.Campo(f, "tvOS")
                                                           arvore.SelectedNode = arvore.Nodes("20240102030408").Nodes(0)
                                                           Tela.Clicar(f, "btImprimirCocri")
                                                           ' For each open report form, records the report name
                                                           ' plus the nome column of the first row of its first
                                                           ' table.
                                                           croqui = String.Join(",", Application.OpenForms.OfType(Of Apoio.UI.frmRelatorio).Select(Function(r) r.cryRpt.Name & " " & Convert.ToString(r.cryRpt.Data.Tables(0).Rows(0)("nome"))))
                                                           f.Close()
                                                       End Sub)
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          Tela.Mostrar(New frmConsultaSolicitacaoServicos(8201, True), True)
                      End Sub)
        Assert.Empty(tela.Mensagens)
        ' The doubled ".rpt" in the expected name is compared exactly as the form produces it.
        Assert.Equal("croquiOS.rpt.rpt ANTONIA SERVICOS T", croqui)
    End Sub

    ''' <summary>
    ''' Three meter requests in one attendance, each on its own screen. Each screen lists only the
    ''' reason whose tipo matches it, refuses to save without a reason, and schedules when the date
    ''' box is checked.
    ''' </summary>
    <Fact>
    Public Sub PedidosDoMedidorListamOsMotivosDoServicoEAbremAOSAgendada()
        Dim tela As New Tela
        Dim motivos As New List(Of String)
        Dim confirmacoes As New List(Of String)
        ' Two days ahead at 09:00, so the schedule is in the future and the history can expect "ÀS
        ' 09:00:00".
        Dim agenda = Date.Today.AddDays(2).AddHours(9)
        tela.AoAbrir("frmAtendimentoMedidor", Sub(f)
                                                  Dim motivo As ComboBox = Tela.Campo(f, "cmbMotivo")
                                                  ' The seeded medidor_motivo table has one reason per
                                                  ' tipo, so each screen shows a single item: 821 for
                                                  ' 30.06, 822 for 30.07 and 823 for 30.10.
                                                  motivos.Add(f.Text & ": " & String.Join(",", motivo.Items.Cast(Of Object)))
                                                  ' Only the 30.06 screen tries an empty save and
                                                  ' schedules, so "Selecione o Motivo!" appears
                                                  ' exactly once and only 30.06 gets a
                                                  ' data_agendamento.
                                                  If f.Text.StartsWith("30.06") Then
                                                      ' Sem motivo não salva.
                                                      Tela.Clicar(f, "btSalvar")
                                                      CType(Tela.Campo(f, "chkData"), CheckBox).Checked = True
                                                      CType(Tela.Campo(f, "dtpDataAgendamento"), DateTimePicker).Value = agenda
                                                  End If
                                                  ' Index 0 is the only reason the screen offers.
                                                  motivo.SelectedIndex = 0
                                                  Tela.Campo(f, "txtObs").Text = "CONTA ALTA"
                                                  Tela.ResponderSim(confirmacoes)
                                                  Tela.Clicar(f, "btSalvar")
                                              End Sub)
        ' Os três pedidos num só atendimento, cada um com a sua OS.
        Dim protocolo = NaMesa(tela, Sub(frm)
                                         ' Clicked in this order, so the events and OS rows for
                                         ' 30.06, 30.07 and 30.10 appear in that order under one
                                         ' protocol.
                                         For Each item In {"mnuSolicitacaoServicos3006", "mnuSolicitacaoServicos3007", "mnuSolicitacaoServicos3010"}
                                             Tela.Clicar(frm, item)
                                         Next
                                     End Sub)
        Assert.Equal({"Selecione o Motivo!"}, tela.Mensagens)
        ' Each of the three saves asks one confirmation; the refused save on 30.06 asks none.
        Assert.Equal(3, confirmacoes.Count)
        Assert.Equal({"30.06 - Verificação de Leitura de Medidor: 821 - LEITURA ALTA", "30.07 - Aferição de Medidor: 822 - MEDIDOR ADIANTADO", "30.10 - Troca de Medidor: 823 - MEDIDOR QUEIMADO"}, motivos)
        Assert.Equal({":I", "30.06:I", "30.06:F", "30.07:I", "30.07:F", "30.10:I", "30.10:F", ":F"}, Eventos(protocolo))
        ' tipo_fase "Monofásico" comes from meter 8203. The schedule appears only on the 30.06
        ' row, and the others hold NULL.
        Assert.Equal("30.06" & vbTab & "8202" & vbTab & "CONTA ALTA" & vbTab & "821" & vbTab & "LEITURA ALTA" & vbTab & "Monofásico" & vbTab & agenda.ToString("yyyy-MM-dd HH:mm:ss") & vbLf &
                     "30.07" & vbTab & "8202" & vbTab & "CONTA ALTA" & vbTab & "822" & vbTab & "MEDIDOR ADIANTADO" & vbTab & "Monofásico" & vbTab & "NULL" & vbLf &
                     "30.10" & vbTab & "8202" & vbTab & "CONTA ALTA" & vbTab & "823" & vbTab & "MEDIDOR QUEIMADO" & vbTab & "Monofásico" & vbTab & "NULL",
                     Os(protocolo, "`id_class_comercial`, `id_uc`, `historico`, `id_motivo`, `descricao_motivo`, `tipo_fase`, `data_agendamento`"))
        ' The sub number is read back because each history line starts with "{protocol-sub}".
        Dim s = amb.Valor("SELECT `id_sub` FROM `os` WHERE `id` = " & protocolo & " AND `id_class_comercial` = '30.06'")
        ' Each history line is "{protocol-sub} code-description: text": inclusion, observation,
        ' meter and reading, then the schedule in dd/MM/yyyy.
        Assert.Equal({"{" & protocolo & "-" & s & "} 30.06-VERIFICACAO DE LEITURA: INCLUÍDA.", "{" & protocolo & "-" & s & "} 30.06-VERIFICACAO DE LEITURA: CONTA ALTA",
                      "{" & protocolo & "-" & s & "} 30.06-VERIFICACAO DE LEITURA: Medidor Atual: MED-8203 Leitura Kwh: 321,0000.",
                      "{" & protocolo & "-" & s & "} 30.06-VERIFICACAO DE LEITURA: AGENDAMENTO: " & agenda.ToString("dd/MM/yyyy") & " ÀS 09:00:00"}, Historico(protocolo).Take(4))
        ' The schedule is also written to os_agenda, keyed by the protocol.
        Assert.Equal(agenda.ToString("yyyy-MM-dd HH:mm:ss"), amb.Valor("SELECT `data_hora` FROM `os_agenda` WHERE `protocolo` = " & protocolo))
    End Sub

    ''' <summary>
    ''' The load change refuses an empty kW value and then a missing reason. It saves the power, the
    ''' chosen phase and the reason on the OS, with the phase preset from the meter.
    ''' </summary>
    <Fact>
    Public Sub AlteracaoDeCargaAbreAOSComAPotenciaEAFase()
        Dim tela As New Tela
        Dim confirmacoes As New List(Of String)
        Dim fase As String = ""
        tela.AoAbrir("frmAtendimentoAltCarga", Sub(f)
                                                   ' Sem potência ou sem motivo não salva; a fase vem do medidor.
                                                   fase = Tela.Campo(f, "cmbTipoFase").Text
                                                   ' An empty kW value gives the first message, which
                                                   ' only has to contain "KW".
                                                   Tela.Campo(f, "txtKW").Text = ""
                                                   Tela.Clicar(f, "btSalvar")
                                                   ' With kW typed but no reason selected, the second
                                                   ' save gives "Selecione o Motivo!". The comma value
                                                   ' "7,5" is stored as 7.5000.
                                                   Tela.Campo(f, "txtKW").Text = "7,5"
                                                   Tela.Clicar(f, "btSalvar")
                                                   CType(Tela.Campo(f, "cmbMotivo"), ComboBox).SelectedIndex = 0
                                                   ' Index 1 changes the phase from the meter's value
                                                   ' to "Bifásico", which is what the OS stores.
                                                   CType(Tela.Campo(f, "cmbTipoFase"), ComboBox).SelectedIndex = 1
                                                   Tela.Campo(f, "txtObs").Text = "AR CONDICIONADO"
                                                   Tela.ResponderSim(confirmacoes)
                                                   Tela.Clicar(f, "btSalvar")
                                                   f.Close()
                                               End Sub)
        Dim protocolo = NaMesa(tela, Sub(frm) Tela.Clicar(frm, "mnuSolicitacaoServicos3008"))
        Assert.Equal("Monofásico", fase)
        Assert.Equal(2, tela.Mensagens.Count)
        Assert.Contains("KW", tela.Mensagens(0).ToUpper())
        Assert.Equal("Selecione o Motivo!", tela.Mensagens(1))
        Assert.Equal({"Deseja salvar os dados?"}, confirmacoes)
        ' The event list also holds a 30.01.01 pair after the 30.08 pair, while the OS query below
        ' expects a single row for this protocol.
        Assert.Equal({":I", "30.08:I", "30.08:F", "30.01.01:I", "30.01.01:F", ":F"}, Eventos(protocolo))
        Assert.Equal("30.08" & vbTab & "7.5000" & vbTab & "Bifásico" & vbTab & "824" & vbTab & "AUMENTO DE CARGA" & vbTab & "AR CONDICIONADO",
                     Os(protocolo, "`id_class_comercial`, `kw`, `tipo_fase`, `id_motivo`, `descricao_motivo`, `historico`"))
        Dim s = Os(protocolo, "`id_sub`")
        ' The first two history lines are the inclusion and the typed observation.
        Assert.Equal({"{" & protocolo & "-" & s & "} 30.08-ALTERACAO DE CARGA: INCLUÍDA.", "{" & protocolo & "-" & s & "} 30.08-ALTERACAO DE CARGA: AR CONDICIONADO"}, Historico(protocolo).Take(2))
    End Sub

    ''' <summary>
    ''' Um pedido (código) pendente no protocolo, do consumidor e da unidade dados, com uma vistoria 30.01.01 reprovada; devolve o
    ''' protocolo. A tela de vistoria pendente abre com esta OS escolhida e pede uma vistoria nova.
    ''' </summary>
    Private Function Pendente(protocolo As String, codigo As String, Optional consumidor As Integer = 8201, Optional idUc As Integer = 8205, Optional nova As Integer = 0) As String
        ' Writes the four events of an attendance that has already ended ('' start, code start,
        ' code end, '' end) and two OS rows. Sub 1 is the request, 'Incluída'. Sub 2 is a 30.01.01
        ' inspection whose parent is sub 1, concluded and 'Reprovada'. With nova 1 the row is a
        ' new-connection request and idUc holds the uc_nova_ligacao id.
        amb.Valor("INSERT INTO `atendimento_comercial` (`protocolo`, `sub_protocolo`, `codigo_classificacao_comercial`, `data_hora`, `evento`) VALUES " &
                  "(" & protocolo & ", 1, '', NOW(), 'I'), (" & protocolo & ", 2, '" & codigo & "', NOW(), 'I'), (" & protocolo & ", 3, '" & codigo & "', NOW(), 'F'), (" & protocolo & ", 4, '', NOW(), 'F');" &
                  "INSERT INTO `os` (`id`, `id_sub`, `id_sub_parent`, `data`, `data_conclusao`, `data_reprovacao`, `id_consumidor`, `id_uc`, `uc_nova_ligacao`, `id_reclamante`, `id_class_comercial`, `nome`, `solicitante`, `ti`, `status`) VALUES " &
                  "(" & protocolo & ", 1, 0, '2024-03-04 05:06:07', NULL, NULL, " & consumidor & ", " & idUc & ", " & nova & ", 0, '" & codigo & "', 'PEDIDO T', 'ANTONIA', 'U', 'Incluída'), " &
                  "(" & protocolo & ", 2, 1, '2024-03-05 05:06:07', '2024-03-06 10:00:00', '2024-03-06 10:00:00', " & consumidor & ", " & idUc & ", " & nova & ", 0, '30.01.01', 'PEDIDO T', 'ANTONIA', 'U', 'Reprovada')")
        Return protocolo
    End Function

    ''' <summary>
    ''' Shared handler for the two pending-inspection screens. It selects the request whose protocol
    ''' text matches, checks the button is enabled, queues one Yes or two (the second for the print
    ''' question), and clicks. It then expects the button disabled and two inspections listed: the
    ''' failed one and the new one.
    ''' </summary>
    Private Sub PedirVistoria(f As Form, lista As String, protocolo As String, confirmacoes As List(Of String), Optional imprimir As Boolean = False)
        Dim os As ListView = Tela.Campo(f, lista)
        os.Items.Cast(Of ListViewItem).First(Function(i) i.Text = protocolo).Selected = True
        Assert.True(Tela.Campo(f, "btNovaVistoria").Enabled)
        ' Com imprimir, confirmada a vistoria, a pergunta de imprimir também recebe Sim.
        Tela.ResponderSim(confirmacoes, If(imprimir, 2, 1))
        Tela.Clicar(f, "btNovaVistoria")
        Assert.False(Tela.Campo(f, "btNovaVistoria").Enabled)
        Assert.Equal(2, CType(Tela.Campo(f, "lvVistoria"), ListView).Items.Count)
        f.Close()
    End Sub

    ''' <summary>
    ''' With the inspection and protocol-print flags on, choosing 30.08 for a consumer who already
    ''' has a pending 30.08 warns first. The pending screen then adds a new inspection under the
    ''' request's protocol, not the desk's, and prints three reports.
    ''' </summary>
    <Fact>
    Public Sub AlteracaoDeCargaComVistoriaPendentePedeNovaVistoriaNoProtocoloDoPedido()
        amb.Valor("INSERT INTO `configuracoes` (`nome`, `valor`) VALUES ('atendimento.30.08.AbrirVistoria', 'S'), ('atendimento.ImprimeProtocolo', 'S')")
        ' Pendente defaults to consumer 8201 and unit 8205, the same unit chosen at the desk
        ' below.
        Dim pedido = Pendente("20240304050607", "30.08")
        Dim tela As New Tela
        Dim confirmacoes As New List(Of String)
        tela.AoAbrir("frmAtendimentoVistoria", Sub(f) PedirVistoria(f, "lvOS", pedido, confirmacoes, True))
        Dim protocolo = NaMesa(tela, Sub(frm)
                                         ' A OS de 30.08 aberta: confirma abrir outra.
                                         Tela.ResponderSim(confirmacoes)
                                         Tela.Clicar(frm, "mnuSolicitacaoServicos3008")
                                     End Sub, 8205)
        Assert.StartsWith("Já existe(m) OS(s) do código 30.08 para este cliente:", confirmacoes(0))
        ' The questions are queued in this order: the existing-OS warning from the menu click,
        ' then the inspection confirmation, then the print question.
        Assert.Equal("Tem certeza de que deseja abrir uma ordem de serviço de vistoria de unidade consumidora para a Alteração de Carga selecionada?", confirmacoes(1))
        Assert.Equal("Nova vistoria solicitada com sucesso!" & vbCrLf & vbCrLf & "Deseja imprimir?", confirmacoes(2))
        Assert.Empty(tela.Mensagens)
        ' A OS e o formulário da vistoria nova com a unidade ligada (uc); o protocolo, o do pedido, com a titular.
        Dim s = amb.Valor("SELECT MAX(`id_sub`) FROM `os` WHERE `id` = " & pedido)
        ' Reads the first row of report i's first table and joins the named columns with spaces.
        Dim ler = Function(i As Integer, colunas As String()) String.Join(" ", colunas.Select(Function(c) Convert.ToString(tela.Relatorios(i).Data.Tables(0).Rows(0)(c))))
        Assert.Equal({"OrdemServico.rpt", "ReprovacaoVistoriaNovaLigacao.rpt", "ProtocoloAtendimento.rpt"}, tela.Relatorios.Select(Function(r) r.Name))
        ' The OS report and the failed-inspection report both show the new sub and the name of
        ' unit 8205.
        Assert.Equal({s & " ANTONIA TERCEIRA UC T", s & " ANTONIA TERCEIRA UC T"}, {ler(0, {"sub_protocolo", "nome"}), ler(1, {"id_sub", "nome"})})
        ' The attendance protocol report carries the request's protocol, the new sub, and the
        ' holder's name and CPF.
        Assert.Equal(pedido & " " & s & " ANTONIA SERVICOS T 111.444.777-35", ler(2, {"protocolo", "sub_protocolo", "solicitante", "cpf_cnpj"}))
        ' The desk's own protocol gets only its start and end, because the work went into the
        ' request's protocol.
        Assert.Equal({":I", ":F"}, Eventos(protocolo))
        ' O fim do pedido passa para depois da vistoria.
        Assert.Equal({":I", "30.08:I", "30.08:F", "30.01.01:I", "30.01.01:F", ":F"}, Eventos(pedido))
        ' The new OS row (sub above 2) hangs from sub 1 and is 'Incluída' with the fixed
        ' inspection text.
        Assert.Equal("30.01.01" & vbTab & "1" & vbTab & "8201" & vbTab & "8205" & vbTab & "ANTONIA" & vbTab & "VISTORIA PARA ALTERAÇÃO DE CARGA" & vbTab & "Incluída",
                     amb.Valor("SELECT `id_class_comercial`, `id_sub_parent`, `id_consumidor`, `id_uc`, `solicitante`, `historico`, `status` FROM `os` WHERE `id` = " & pedido & " AND `id_sub` > 2"))
    End Sub

    ''' <summary>
    ''' Two pending requests exist on different units. Selecting the one on 8204 has to show 8204's
    ''' data even though the desk row chosen is 8205.
    ''' </summary>
    <Fact>
    Public Sub VistoriaPendenteMostraAUnidadeDaOSEscolhidaNaoADaMesa()
        amb.Valor("INSERT INTO `configuracoes` (`nome`, `valor`) VALUES ('atendimento.30.08.AbrirVistoria', 'S')")
        ' A consumidora tem pedidos pendentes na unidade escolhida na mesa (8205) e na segunda unidade (8204).
        Pendente("20240304050609", "30.08")
        Dim pedido = Pendente("20240304050610", "30.08", 8201, 8204)
        Dim unidade As String = ""
        Dim tela As New Tela
        tela.AoAbrir("frmAtendimentoVistoria", Sub(f)
                                                   ' Selects the request on unit 8204 before reading
                                                   ' the unit fields.
                                                   CType(Tela.Campo(f, "lvOS"), ListView).Items.Cast(Of ListViewItem).First(Function(i) i.Text = pedido).Selected = True
                                                   unidade = Tela.Texto(f, "txtCodigoUC", "txtNome")
                                                   Tela.Clicar(f, "btFechar")
                                               End Sub)
        NaMesa(tela, Sub(frm) Tela.Clicar(frm, "mnuSolicitacaoServicos3008"), 8205)
        Assert.Equal("8204|ANTONIA SEGUNDA UC T", unidade)
    End Sub

    ''' <summary>
    ''' A consumer without a unit but with a requested new connection picks it on the new-connection
    ''' inspection screen. The new 30.01.01 OS goes under the request's protocol and the screen also
    ''' ends the desk attendance.
    ''' </summary>
    <Fact>
    Public Sub LigacaoNovaPendentePedeNovaVistoriaEImprimeAOS()
        ' O consumidor sem unidade, com a ligação nova pedida (uc_nova_ligacao).
        amb.Valor("INSERT INTO `configuracoes` (`nome`, `valor`) VALUES ('atendimento.ImprimeProtocolo', 'S')")
        ' Consumer 8208, uc_nova_ligacao 8209, flagged as a new connection.
        Dim pedido = Pendente("20240304050608", "30.01", 8208, 8209, 1)
        Dim tela As New Tela
        Dim confirmacoes As New List(Of String)
        ' Without imprimir only one Yes is queued, so the success text is shown as a message
        ' rather than asked.
        tela.AoAbrir("frmAtendimentoNovaLigacaoVistoria", Sub(f) PedirVistoria(f, "lvLigacaoNova", pedido, confirmacoes))
        Dim protocolo = NaMesa(tela, Sub(frm)
                                         Tela.ResponderSim(confirmacoes)
                                         Tela.Clicar(frm, "mnuSolicitacaoServicos3001")
                                         ' O atendimento termina com a tela.
                                         Assert.False(CType(Tela.Campo(frm, "btFinalizarAtendimento"), ToolStripItem).Enabled)
                                     End Sub, 0, "BENEDITO LIGACAO NOVA")
        Assert.Equal("Tem certeza de que deseja abrir uma ordem de serviço de vistoria de unidade consumidora para a ligação nova selecionada?", confirmacoes(1))
        Assert.Equal({"Nova vistoria solicitada com sucesso!"}, tela.Mensagens)
        ' A OS impressa é a vistoria nova, no protocolo do pedido, e o protocolo de atendimento também.
        Assert.Equal({"OrdemServico.rpt", "ReprovacaoVistoriaNovaLigacao.rpt", "ProtocoloAtendimento.rpt"}, tela.Relatorios.Select(Function(r) r.Name))
        ' Exactly one row is expected in the OS report: the new 30.01.01 under the request's
        ' protocol.
        Assert.Equal({pedido & "|30.01.01|BENEDITO LIGACAO NOVA T"}, tela.Relatorios(0).Data.Tables(0).Rows.Cast(Of DataRow).Select(Function(r) r("protocolo").ToString & "|" & r("id_class_comercial").ToString & "|" & r("nome").ToString))
        Assert.Equal(pedido, tela.Relatorios(2).Data.Tables(0).Rows(0)("protocolo").ToString)
        Assert.Equal({":I", ":F"}, Eventos(protocolo))
        Assert.Equal({":I", "30.01:I", "30.01:F", "30.01.01:I", "30.01.01:F", ":F"}, Eventos(pedido))
        ' uc_nova_ligacao is read back as "1.0000", and id_uc holds the new-connection id 8209.
        Assert.Equal("30.01.01" & vbTab & "1" & vbTab & "1.0000" & vbTab & "8209" & vbTab & "VISTORIA PARA NOVA LIGAÇÃO",
                     amb.Valor("SELECT `id_class_comercial`, `id_sub_parent`, `uc_nova_ligacao`, `id_uc`, `historico` FROM `os` WHERE `id` = " & pedido & " AND `id_sub` > 2"))
    End Sub

    ''' <summary>
    ''' The miscellaneous-services screen refuses an empty requester, then saves, prints only the
    ''' attendance protocol, and writes one history line.
    ''' </summary>
    <Fact>
    Public Sub ServicoDiversoAbreAOSImprimeOProtocoloERecusaSemSolicitante()
        amb.Valor("INSERT INTO `configuracoes` (`nome`, `valor`) VALUES ('atendimento.ImprimeProtocolo', 'S')")
        Dim tela As New Tela
        Dim confirmacoes As New List(Of String)
        Dim titulo As String = ""
        tela.AoAbrir("frmSolicitacaoServicosDiversos", Sub(f)
                                                           titulo = f.Text
                                                           Tela.Campo(f, "txtSolicitante").Text = ""
                                                           ' The first save with no requester gives the message
                                                           ' that must mention "Solicitante".
                                                           Tela.Clicar(f, "btSalvar")
                                                           Tela.Campo(f, "txtSolicitante").Text = "FILHA DA TITULAR"
                                                           Tela.Campo(f, "txtObs").Text = "REFORMA NA CASA"
                                                           Tela.ResponderSim(confirmacoes)
                                                           Tela.Clicar(f, "btSalvar")
                                                           f.Close()
                                                       End Sub)
        Dim protocolo = NaMesa(tela, Sub(frm) Tela.Clicar(frm, "mnuSolicitacaoServicos3009"))
        ' Removed right after the run, before the assertions, as well as in Dispose.
        amb.Valor("DELETE FROM `configuracoes` WHERE `nome` = 'atendimento.ImprimeProtocolo'")
        Assert.Equal(2, tela.Mensagens.Count)
        Assert.Contains("Solicitante", tela.Mensagens(0))
        Assert.Equal("Solicitação registrada com sucesso!", tela.Mensagens(1))
        ' "30.09 Solicitação de Serviços: " is 31 characters, so Mid from position 32 copies the
        ' rest of the title and the assertion checks only this prefix.
        Assert.Equal("30.09 Solicitação de Serviços: " & Mid(titulo, 32), titulo)
        Assert.Equal({"ProtocoloAtendimento.rpt"}, tela.Relatorios.Select(Function(r) r.Name))
        Assert.Equal({":I", "30.09:I", "30.09:F", ":F"}, Eventos(protocolo))
        Assert.Equal("30.09" & vbTab & "8201" & vbTab & "8202" & vbTab & "FILHA DA TITULAR" & vbTab & "REFORMA NA CASA" & vbTab & "U",
                     Os(protocolo, "`id_class_comercial`, `id_consumidor`, `id_uc`, `solicitante`, `historico`, `ti`"))
        ' The history uses the seeded description of 30.09, "DESLIGAMENTO E RELIGACAO".
        Assert.Equal({"{" & protocolo & "-" & Os(protocolo, "`id_sub`") & "} 30.09-DESLIGAMENTO E RELIGACAO: INCLUÍDA"}, Historico(protocolo))
    End Sub

    ''' <summary>
    ''' Branch removal works only when no other connected unit shares the branch. A unit with no
    ''' branch and a unit sharing one are refused before any OS; a lone unit saves and closes the
    ''' attendance.
    ''' </summary>
    <Fact>
    Public Sub RetiradaDeRamalSoComONenhumaOutraUcLigadaNoRamal()
        Dim tela As New Tela
        tela.AoAbrir("frmSolicitacaoServicosDiversos", Sub(f)
                                                           Tela.ResponderSim(New List(Of String))
                                                           Tela.Clicar(f, "btSalvar")
                                                       End Sub)
        ' 8202 and 8204 (both connected) share branch 8290. 8206 (disconnected) is alone on 8291.
        ' 8205 keeps no branch.
        amb.Valor("UPDATE `uc` SET `id_ramal` = 8290 WHERE `id` IN (8202, 8204); UPDATE `uc` SET `id_ramal` = 8291 WHERE `id` = 8206")
        Dim semRamal, outraLigada, sozinha As String
        Try
            ' Unit 8205 has no branch, so the first message is shown and no service events are
            ' recorded.
            semRamal = NaMesa(tela, Sub(frm) Tela.Clicar(frm, "mnuSolicitacaoServicos301204"), 8205)
            ' Unit 8202 shares its branch with connected 8204, so the removal is refused; the
            ' Yes/No text still lands in Mensagens.
            outraLigada = NaMesa(tela, Sub(frm) Tela.Clicar(frm, "mnuSolicitacaoServicos301204"))
            sozinha = NaMesa(tela, Sub(frm)
                                       Tela.Clicar(frm, "mnuSolicitacaoServicos301204")
                                       Assert.False(CType(Tela.Campo(frm, "btFinalizarAtendimento"), ToolStripItem).Enabled)
                                   End Sub, 8206)
        Finally
            ' Runs even when a desk run fails, so the branch links do not affect other tests.
            amb.Valor("UPDATE `uc` SET `id_ramal` = NULL WHERE `id` IN (8202, 8204, 8206)")
        End Try
        Assert.Equal({"Não existem ramal vinculado à UC selecionada.",
                      "Existe(m) UC(s) com situação LIGADO vinculados ao Ramal dessa UC." & vbNewLine & vbNewLine & "Não é possível fazer a retirada. Clique em Sim para visualizar as demais UCs, ou em Não para sair.",
                      "Solicitação registrada com sucesso!"}, tela.Mensagens)
        Assert.Equal({":I", ":F"}, Eventos(semRamal))
        Assert.Equal({":I", ":F"}, Eventos(outraLigada))
        Assert.Equal({":I", "30.12.04:I", "30.12.04:F", ":F"}, Eventos(sozinha))
        Assert.Equal("30.12.04" & vbTab & "8206", Os(sozinha, "`id_class_comercial`, `id_uc`"))
    End Sub

    ''' <summary>
    ''' The pole service is a plain menu item, while the pattern-removal and emergency services are
    ''' database codes listed as submenus. All three save under one protocol, and only the emergency
    ''' prints the complaint report.
    ''' </summary>
    <Fact>
    Public Sub PosteEServicosDoBancoAbremAOSEAUrgenciaImprimeAReclamacao()
        Dim tela As New Tela
        Dim titulos As New List(Of String)
        tela.AoAbrir("frmSolicitacaoServicosDiversos", Sub(f)
                                                           titulos.Add(f.Text)
                                                           Tela.ResponderSim(New List(Of String))
                                                           Tela.Clicar(f, "btSalvar")
                                                           ' Guards against the screen having already closed
                                                           ' itself when saving.
                                                           If Not f.IsDisposed Then f.Close()
                                                       End Sub)
        Dim protocolo = NaMesa(tela, Sub(frm)
                                         ' 30.12.05 has no subitems and is clicked directly; for
                                         ' the other two, the ".07 - " subitem is 30.13.07 or
                                         ' 200.05.07.
                                         For Each item In {"mnuSolicitacaoServicos301205", "mnuSolicitacaoServicos3013", "mnuUrgenciaEmergencia20005"}
                                             Dim menu As ToolStripMenuItem = Tela.Campo(frm, item)
                                             ' Os serviços do banco são os submenus que a mesa carrega.
                                             If menu.DropDownItems.Count > 0 Then menu = menu.DropDownItems.Cast(Of ToolStripMenuItem).First(Function(i) i.Text.Contains(".07 - "))
                                             menu.PerformClick()
                                         Next
                                     End Sub)
        ' The titles show the code plus either a fixed description or the seeded one.
        Assert.Equal({"30.12.05 Solicitação de Serviços: Atendimento de Poste", "30.13.07 Solicitação de Serviços: EXTRACAO DE PADRAO T", "200.05.07 Solicitação de Serviços: FIO PARTIDO T"}, titulos)
        Assert.Equal(Enumerable.Repeat("Solicitação registrada com sucesso!", 3), tela.Mensagens)
        Assert.Equal({"Reclamacao.rpt"}, tela.Relatorios.Select(Function(r) r.Name))
        Assert.Equal("30.12.05" & vbLf & "30.13.07" & vbLf & "200.05.07", Os(protocolo, "`id_class_comercial`"))
        Assert.Equal({":I", "30.12.05:I", "30.12.05:F", "30.13.07:I", "30.13.07:F", "200.05.07:I", "200.05.07:F", ":F"}, Eventos(protocolo))
    End Sub

    ''' <summary>
    ''' The situation-change screen refuses the current situation, then changes unit 8204 to
    ''' disconnected. It opens and concludes the OS at once and writes a conclusion record.
    ''' </summary>
    <Fact>
    Public Sub TrocaDeSituacaoAbreEConcluiAOSEMudaAUnidade()
        Dim tela As New Tela
        Dim confirmacoes As New List(Of String)
        Dim situacao As String = ""
        tela.AoAbrir("frmOrdemServicoTrocaSituacao", Sub(f)
                                                         situacao = Tela.Campo(f, "txtSituacao").Text
                                                         Dim nova As ComboBox = Tela.Campo(f, "cmbSituacao")
                                                         Tela.Campo(f, "txtObs").Text = "A PEDIDO DA TITULAR"
                                                         ' Index 0 is the current situation, so this save
                                                         ' gives "É necessário escolher uma situação
                                                         ' diferente da atual."; index 1 then saves
                                                         ' DESLIGADO.
                                                         nova.SelectedIndex = 0
                                                         Tela.ResponderSim(confirmacoes)
                                                         Tela.Clicar(f, "btSalvar")
                                                         nova.SelectedIndex = 1
                                                         Tela.ResponderSim(confirmacoes)
                                                         Tela.Clicar(f, "btSalvar")
                                                     End Sub)
        Dim protocolo = NaMesa(tela, Sub(frm) Tela.Clicar(frm, "mnuSolicitacaoServicos301214"), 8204)
        Assert.Equal("L - Ligado", situacao)
        Assert.Equal({"É necessário escolher uma situação diferente da atual.", "Alteração realizada com sucesso."}, tela.Mensagens)
        Assert.Equal("D", amb.Valor("SELECT `situacao` FROM `uc` WHERE `id` = 8204"))
        amb.Valor("UPDATE `uc` SET `situacao` = 'L' WHERE `id` = 8204")
        Assert.Equal({":I", "30.12.14:I", "30.12.14:F", ":F"}, Eventos(protocolo))
        ' The last column is data_conclusao IS NOT NULL, so 1 means the conclusion date was
        ' filled.
        Assert.Equal("30.12.14" & vbTab & "8204" & vbTab & "Concluída" & vbTab & "Aprovada" & vbTab & "1",
                     Os(protocolo, "`id_class_comercial`, `id_uc`, `status`, `status_sub`, `data_conclusao` IS NOT NULL"))
        ' The double space before DESLIGADO is part of the expected text.
        Assert.Equal({"OS de TROCA DE SITUACAO incluída.", "OS de TROCA DE SITUACAO - Alterado de L - Ligado para  DESLIGADO", "OS de TROCA DE SITUACAO concluída."}, Historico(protocolo))
        Assert.Equal("Alterado de L - Ligado para  DESLIGADO" & vbTab & "A PEDIDO DA TITULAR" & vbTab & "1",
                     amb.Valor("SELECT `historico`, `justificativa`, `procedente` FROM `os_conclusao` WHERE `id` = " & protocolo))

    End Sub

    ''' <summary>
    ''' Another open OS on unit 8204 blocks the situation change. The attendance still records the
    ''' service start and end.
    ''' </summary>
    <Fact>
    Public Sub TrocaDeSituacaoRecusadaComOutraOSAbertaFechaOAtendimentoDoServico()
        amb.Valor("DELETE FROM `os` WHERE `id` = 20240102030407; INSERT INTO `os` (`id`, `id_sub`, `data`, `id_consumidor`, `id_uc`, `id_class_comercial`, `status`) VALUES (20240102030407, 1, NOW(), 8201, 8204, '30.03', 'Incluída')")
        Dim tela As New Tela
        Dim protocolo As String
        Try
            ' The Finally deletes the blocking OS even if the desk run fails.
            protocolo = NaMesa(tela, Sub(frm) Tela.Clicar(frm, "mnuSolicitacaoServicos301214"), 8204)
        Finally
            amb.Valor("DELETE FROM `os` WHERE `id` = 20240102030407")
        End Try
        Assert.Equal({"Não pode ser executado a TROCA DE SITUACAO, há outras O.S. abertas para esta unidade consumidora."}, tela.Mensagens)
        Assert.Equal({":I", "30.12.14:I", "30.12.14:F", ":F"}, Eventos(protocolo))
    End Sub

    ''' <summary>
    ''' The delivery record is opened directly, not through the desk. A bad CPF is refused; the good
    ''' one creates the consumer with a formatted CPF and stores the delivery with its document
    ''' lines.
    ''' </summary>
    <Fact>
    Public Sub RegistroDeEntregaCadastraOConsumidorGravaOsDocumentosEImprimeOProtocolo()
        ' Deletes the consumer by name so the save has to create it again.
        amb.Valor("DELETE FROM `tipo_documento` WHERE `id` = 8220; INSERT INTO `tipo_documento` (`id`, `descricao`) VALUES (8220, 'CONTA DE AGUA T');" &
                  "DELETE FROM `consumidor` WHERE `nome` = 'DORA ENTREGA T'")
        Dim tela As New Tela
        Dim imprimir As New List(Of String)
        Dim protocolo As String = ""
        Dim relatorio As String = ""
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          ' Como o botão Registro de Entrega da tela principal: Show com dono.
                          Dim frm = Tela.Mostrar(New frmAtendimentoComercialRegistroEntrega)
                          ' The protocol is read as the form opens, and the final query looks up
                          ' the delivery by it.
                          protocolo = Tela.Campo(frm, "txtProtocolo").Text
                          Tela.Campo(frm, "txtNome").Text = "DORA ENTREGA T"
                          Tela.Campo(frm, "txtCpf_cnpj").Text = "12345678900"
                          Tela.Campo(frm, "txtNomeEntrega").Text = "FILHO DA DORA"
                          Dim tipos As ComboBox = Tela.Campo(frm, "cmbTipoDocumento")
                          ' Selects the seeded document type by its text, since its index in the
                          ' list depends on the other types present.
                          tipos.SelectedIndex = tipos.Items.Cast(Of Object).ToList().FindIndex(Function(i) i.ToString.Contains("CONTA DE AGUA T"))
                          Tela.Campo(frm, "txtObservacaoEntrega").Text = "COPIA AUTENTICADA"
                          ' Adds the document line before saving; the join below expects one
                          ' detail row.
                          Tela.Clicar(frm, "btnInsereTipoDocumento")
                          ' CPF inválido não grava.
                          Tela.Clicar(frm, "btnSalvar")
                          ' The second CPF is accepted and stored as "529.982.247-25" with tipo
                          ' 'F'.
                          Tela.Campo(frm, "txtCpf_cnpj").Text = "52998224725"
                          Tela.ResponderSim(imprimir)
                          Tela.Clicar(frm, "btnSalvar")
                          ' Only visible report forms are counted.
                          relatorio = String.Join(",", Application.OpenForms.OfType(Of Apoio.UI.frmRelatorio).Where(Function(r) r.Visible).Select(Function(r) r.cryRpt.Name))
                          frm.Close()
                      End Sub)
        Assert.Equal({"O CPF informado não é válido!"}, tela.Mensagens)
        Assert.Equal({"O registro da Entrega de Protocolo foi gravado com sucesso." & vbCrLf & vbCrLf & "Deseja imprimir?"}, imprimir)
        Assert.Equal("ProtocoloAtendimento.rpt", relatorio)
        Dim consumidor = amb.Valor("SELECT `id` FROM `consumidor` WHERE `nome` = 'DORA ENTREGA T'")
        Assert.Equal("F" & vbTab & "529.982.247-25", amb.Valor("SELECT `tipo`, `cpf_cnpj` FROM `consumidor` WHERE `id` = " & consumidor))
        ' Joins the header to its detail rows, so one result line means one document line.
        Assert.Equal("1" & vbTab & consumidor & vbTab & "DORA ENTREGA T" & vbTab & "FILHO DA DORA" & vbTab & "8220" & vbTab & "CONTA DE AGUA T" & vbTab & "COPIA AUTENTICADA",
                     amb.Valor("SELECT r.`protocolo_sub`, r.`id_consumidor`, r.`nome_consumidor`, r.`nome_entrega`, d.`id_tipo_documento`, d.`descricao_tipo_documento`, d.`observacao` " &
                               "FROM `registro_entrega_documento` r JOIN `registro_entrega_documento_detalhe` d ON d.`id_reg_ent_doc` = r.`id` WHERE r.`protocolo` = " & protocolo))
    End Sub

    ''' <summary>
    ''' Moves unit 8207 to consumer 8233. The screen first shows the current holder, the group, the
    ''' set and the open debt, then saves the new holder's class and due day and concludes the OS
    ''' under the old consumer.
    ''' </summary>
    <Fact>
    Public Sub TransferenciaDeTitularidadePassaAUnidadeAoNovoConsumidorEConcluiAOS()
        ' A titular deve no FatWin (consreg_fatwin 7201) uma fatura da unidade.
        Ambiente.Sql("INSERT INTO `classe` (`codigo`, `descricao`) VALUES ('101', 'RESIDENCIAL T');" &
                     "INSERT INTO `nf` (`numnf`, `mesano`, `datavenc`, `valortot`, `flgst`, `zona`, `livro`, `conta`, `unid_id`, `cons_id`) VALUES (8234, '01/2024', '2024-02-10', 80, '', '001', '02', '000327', 5807, 7201)", fatwin)
        ' The fatwin nf row uses cons_id 7201, set here as consreg_fatwin of 8201, and unid_id
        ' 5807, set below as unid_id_fatwin of 8207. Its total of 80 is the debt shown as "80,00".
        amb.Valor("UPDATE `consumidor` SET `consreg_fatwin` = 7201 WHERE `id` = 8201; DELETE FROM `conjunto` WHERE `id` = 8230; INSERT INTO `conjunto` (`id`, `codigo`) VALUES (8230, 'CJT8230');" &
                  "DELETE FROM `dia_vencimento` WHERE `id` = 8231; INSERT INTO `dia_vencimento` (`id`, `dia`) VALUES (8231, 25);" &
                  "DELETE FROM `tarifa_classe` WHERE `id` = 8232; INSERT INTO `tarifa_classe` (`id`, `codigo_sub_classe`, `descricao_sub_classe`, `id_classe`) VALUES (8232, 'B1', 'RESIDENCIAL T', 101);" &
                  "DELETE FROM `classificacao_comercial` WHERE `id` = '30.12.01';" &
                  "INSERT INTO `classificacao_comercial` (`id`, `descricao`, `consumidor`, `ligado`) VALUES ('30.12.01', 'TRANSFERENCIA DE TITULARIDADE', 1, 1);" &
                  "DELETE FROM `uc` WHERE `id` = 8207; DELETE FROM `consumidor` WHERE `id` = 8233;" &
                  "INSERT INTO `consumidor` (`id`, `nome`, `cpf_cnpj`, `tipo`) VALUES (8233, 'ELISA NOVA TITULAR T', '529.982.247-25', 'F');" &
                  "INSERT INTO `uc` (`id`, `id_consumidor`, `nome`, `endereco`, `cidade`, `zlc`, `grupo`, `situacao`, `regiao`, `tipo_fase`, `id_classe`, `id_classe_tarifaria`, `descricao_classe_tar`, `conjunto`, `dia_vencimento`, " &
                  "`tipo_ligacao`, `vip_comercial`, `qh`, `pagamento_governo`, `vip_tecnico`, `vencimento_prox_mes`, `aliquota_diferente`, `demanda_contratada`, `demanda_contratada_fp`, `demanda_contratada_ponta`, `unid_id_fatwin`) VALUES " &
                  "(8207, 8201, 'ANTONIA QUINTA UC T', 'RUA DA TRANSFERENCIA', 'CIDADE DOS TESTES', '00102000327', 'B', 'L', 'U', 'M', 101, 3, 'B1 RESIDENCIAL', 'CJT8230', '25', 'A', 0, 0, 0, 0, 0, 0, 0, 0, 0, 5807)")
        Dim tela As New Tela
        Dim lidos As String = ""
        tela.AoAbrir("frmTransfLigacao", Sub(f)
                                             ' Reads the current-holder fields, group, set and
                                             ' debt, and then the text of each debt list item.
                                             lidos = Tela.Texto(f, "txtCodConsAtual", "txtNomeConsAtual", "cmbGrupo", "cmbConjunto", "txtValorDivida") & "|" &
                                                     String.Join(",", CType(Tela.Campo(f, "lvDivida"), ListView).Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
                                             ' O código do novo titular, confirmado com Enter.
                                             Tela.Campo(f, "txtCodConsNovo").Text = "8233"
                                             ' Calls the form's LocalizarConsumidor by late
                                             ' binding with the new consumer id, after the code is
                                             ' typed.
                                             CallByName(f, "LocalizarConsumidor", CallType.Method, 8233)
                                             Dim classe As ComboBox = Tela.Campo(f, "cmbClasse")
                                             ' The class appears zero-padded ("0101 - "), so
                                             ' FindString matches it by prefix.
                                             classe.SelectedIndex = classe.FindString("0101 - ")
                                             Dim dia As ComboBox = Tela.Campo(f, "cmbDiaVencimento")
                                             ' Matches the due day seeded in dia_vencimento
                                             ' exactly.
                                             dia.SelectedIndex = dia.FindStringExact("25")
                                             Tela.Clicar(f, "btSalvar")
                                             f.Close()
                                         End Sub)
        Dim protocolo = NaMesa(tela, Sub(frm) Tela.Clicar(frm, "mnuSolicitacaoServicos301201"), 8207)
        Assert.Equal("8201|ANTONIA QUINTA UC T|Grupo B|CJT8230|80,00|8207", lidos)
        ' The final save asks two questions; both land in Mensagens here.
        Assert.Equal({"Transferência de titularidade concluída." & vbCrLf & vbCrLf & "Imprimir Demonstrativo de Alteração Cadastral?", "Deseja Imprimir o Contrato de Fornecimento?"}, tela.Mensagens)
        ' The unit now has consumer 8233 and the class description from the fatwin classe row.
        ' Tariff class 3 is unchanged and the due day is 25.
        Assert.Equal("8233" & vbTab & "ELISA NOVA TITULAR T" & vbTab & "101" & vbTab & "RESIDENCIAL T" & vbTab & "3" & vbTab & "25",
                     amb.Valor("SELECT `id_consumidor`, `nome`, `id_classe`, `descricao_classe`, `id_classe_tarifaria`, `dia_vencimento` FROM `uc` WHERE `id` = 8207"))
        ' The OS keeps the previous consumer 8201 and is already 'Concluída'.
        Assert.Equal("30.12.01" & vbTab & "8201" & vbTab & "8207" & vbTab & "TRANSFERÊNCIA DE UNIDADE CONSUMIDORA" & vbTab & "Concluída",
                     Os(protocolo, "`id_class_comercial`, `id_consumidor`, `id_uc`, `historico`, `status`"))
        ' The history prefix has a space before the sub ("- 2}"), unlike the other services, and
        ' is compared exactly.
        Assert.StartsWith("{" & protocolo & "- 2} 30.12.01-TRANSFERENCIA DE TITULARIDADE: INCLUÍDA", Historico(protocolo)(0))
    End Sub

End Class
