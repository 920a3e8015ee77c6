Imports Modulos

''' <summary>
''' As reclamações 20.xx e as urgências 200.0x (frmReclamacao, frmReclamacaoSuspensaoIndevida, frmReclamacaoTensaoFornec,
''' frmReclamacaoVariacaoConsumo), abertas como o atendimento comercial as abre (ShowDialog com dono), e as telas da lista
''' de OS sobre uma reclamação aberta: a conclusão (frmReclamacaoConclusao), a atualização (frmReclamacaoEdit), a
''' comunicação e o laudo do nível de tensão (frmComunicacaoTensaoFornecimento, frmReclamacaoTensaoFornecLaudo).
''' </summary>
<Collection("MelreLia")>
Public Class ReclamacaoTestes

    ''' <summary>
    ''' Environment shared by the xUnit collection. Every test reaches the database and the
    ''' integration databases through it, and it gives the form helpers their company context.
    ''' </summary>
    Private ReadOnly amb As Ambiente

    ' O consumidor 9101 com a unidade 9102 (zlc 010020000123, bifásica), o reclamante 9103, as classificações e o
    ' colaborador 7 (banco dos veículos) que as telas leem.
    Public Sub New(amb As Ambiente)
        ' xUnit builds a new instance for each test, so this constructor runs before every test.
        ' The seed and the table wipes below therefore give each test a known starting state.
        Me.amb = amb
        ' Collaborator 7 goes into the separate "veiculos" integration database. The
        ' responsible-person combos read it, and the communication asserts expect id 7 and its
        ' name.
        Ambiente.Sql("INSERT INTO `colaborador` (`id`, `nome`) VALUES (7, 'TECNICO SETE')", amb.Integracao("veiculos"))
        ' Classifications are deleted and reinserted so their deadlines are fixed. The asserts
        ' depend on the urban deadlines (5, 10, 15, 30, 3) and on 20.04 pointing to 30.12.11
        ' through abre_os_vinculada. The os, history, conclusion, agenda, communication and report
        ' tables are emptied here. Later queries without a protocol filter, such as the one on
        ' os_agenda, rely on this.
        amb.Valor("DELETE FROM `classificacao_comercial` WHERE `id` IN ('20.03', '20.04', '20.06', '20.11', '30.02.02', '30.06', '30.12.11', '200.01');" &
                  "INSERT INTO `classificacao_comercial` (`id`, `descricao`, `prazo_urbano`, `prazo_rural`, `abre_os_vinculada`) VALUES " &
                  "('20.03', 'SUSPENSAO INDEVIDA', 1, 2, NULL), ('20.04', 'ATENDIMENTO', 5, 10, '30.12.11'), ('20.06', 'NIVEL DE TENSAO', 10, 20, NULL), " &
                  "('20.11', 'VARIACAO DE CONSUMO', 15, 30, NULL), ('30.02.02', 'RELIGACAO DE URGENCIA', 1, 1, NULL), ('30.06', 'VERIFICACAO DE LEITURA', 3, 6, NULL), " &
                  "('30.12.11', 'CORRECAO DE TENSAO', 30, 60, NULL), ('200.01', 'FALTA DE ENERGIA', 0, 0, NULL);" &
                  "DELETE FROM `consumidor` WHERE `id` = 9101; DELETE FROM `reclamante` WHERE `id` = 9103; DELETE FROM `uc` WHERE `id` = 9102;" &
                  "INSERT INTO `consumidor` (`id`, `nome`, `email`, `telefone`) VALUES (9101, 'ANA RECLAMA', 'ana@t.com', '4833334444');" &
                  "INSERT INTO `reclamante` (`id`, `nome`, `telefone`) VALUES (9103, 'VIZINHO DA REDE', '4832221111');" &
                  "INSERT INTO `uc` (`id`, `id_consumidor`, `nome`, `zlc`, `tipo_fase`, `situacao`) VALUES (9102, 9101, 'ANA RECLAMA', '010020000123', 'B', 'L');" &
                  "DELETE FROM `os`; DELETE FROM `os_historico`; DELETE FROM `os_conclusao`; DELETE FROM `os_reprovacao`; DELETE FROM `os_agenda`;" &
                  "DELETE FROM `atendimento_comercial`; DELETE FROM `comunicacao`; DELETE FROM `laudo_tensao`; DELETE FROM `laudo_tensao_det`; DELETE FROM `laudo_tensao_padrao`")
    End Sub

    '// uma reclamação aberta, como as telas do atendimento a gravam
    Private Sub NovaOS(protocolo As Long, subProtocolo As Integer, classificacao As String, Optional historico As String = "RELATO")
        ' Copies the description and the urban deadline from the classification row through
        ' INSERT…SELECT, so an unknown classification inserts nothing. The order is dated two days
        ' back. A conclusion at the current time is then after opening, and one three days back is
        ' before it. The order uses requester 'ANA', complainant 0, ti 'U' and status 'Incluída'.
        amb.Valor("INSERT INTO `os` (`id`, `id_sub`, `data`, `id_consumidor`, `id_reclamante`, `id_uc`, `id_class_comercial`, `descr_class_comercial`, `nome`, `solicitante`, `historico`, `ti`, `prazo`, `status`, `forma_contato`) " &
                  "SELECT " & protocolo & ", " & subProtocolo & ", NOW() - INTERVAL 2 DAY, 9101, 0, 9102, `id`, `descricao`, 'ANA RECLAMA', 'ANA', '" & historico & "', 'U', `prazo_urbano`, 'Incluída', 'TELEFONE' " &
                  "FROM `classificacao_comercial` WHERE `id` = '" & classificacao & "'")
    End Sub

    ''' <summary>
    ''' Returns one "sub-protocol text" entry per history row of the protocol, in insertion order.
    ''' </summary>
    Private Function Historico(protocolo As Long) As String()
        ' amb.Valor joins result rows with line feeds and columns with tabs, as the asserts
        ' throughout show. Splitting on Lf turns the rows into an array.
        Return amb.Valor("SELECT CONCAT(`id_sub`, ' ', `historico`) FROM `os_historico` WHERE `id_atendimento` = " & protocolo & " ORDER BY `id`").Split(ControlChars.Lf)
    End Function

    <Fact>
    Public Sub ReclamacaoGravaAOSEAVinculadaEImprime()
        amb.Valor("INSERT INTO `atendimento_comercial` (`protocolo`, `sub_protocolo`, `codigo_classificacao_comercial`, `evento`) VALUES (2024090101, 1, '10.07', 'F')")
        Dim tela As New Tela
        Dim perguntas As New List(Of String)
        ' The handler runs when the modal frmReclamacao opens. It fills the fields, saves, then
        ' closes, all inside the dialog's lifetime.
        tela.AoAbrir("frmReclamacao", Sub(f)
                                          Tela.Campo(f, "txtReclamacao").Text = "ATENDENTE NAO RESOLVEU"
                                          Tela.Campo(f, "txtMediacao").Text = "RETORNO DA GERENCIA"
                                          ' The new e-mail typed here is written back to the
                                          ' consumer row, which the last assert checks.
                                          Tela.Campo(f, "txtEmail").Text = "ana.nova@t.com"
                                          CType(Tela.Campo(f, "rbTelefone"), RadioButton).Checked = True
                                          ' Registered before the save, so the print question is
                                          ' answered yes and recorded in perguntas instead of
                                          ' tela.Mensagens. That is why Mensagens stays empty and
                                          ' one report is produced.
                                          Tela.ResponderSim(perguntas)
                                          Tela.Clicar(f, "btSalvar")
                                          Tela.Clicar(f, "btFechar")
                                      End Sub)
        tela.Executar(Sub()
                          ' Every Executar selects the company before any form is built, because
                          ' the forms read company-dependent data.
                          amb.UsarEmpresa()
                          ' Como mnuReclamacao20_Click (frmAtendimentoComercial.MenuReclamacaoServicos) sobre a unidade da grade; a OS vinculada
                          ' (30.12.11) tem código de três partes.
                          Tela.Mostrar(New frmReclamacao("2024090101", Left("20.04 - ATENDIMENTO", 5), 9101, 9102, 0, "U", "U"), True)
                      End Sub)
        Assert.Empty(tela.Mensagens)
        Assert.Equal({"Reclamação registrada com sucesso." & vbCrLf & vbCrLf & "Deseja imprimir?"}, perguntas)
        Assert.Equal({"Reclamacao.rpt"}, tela.Relatorios.Select(Function(r) r.Name))
        ' The linked 30.12.11 row copies the requester, report text and mediation from the
        ' complaint. Its deadline is its own urban deadline of 30, not the complaint's 5.
        Assert.Equal("3" & vbTab & "20.04" & vbTab & "ATENDIMENTO" & vbTab & "ANA RECLAMA" & vbTab & "ATENDENTE NAO RESOLVEU" & vbTab & "RETORNO DA GERENCIA" & vbTab & "5" & vbTab & "E-MAIL" & vbTab & "Telefone" & vbLf &
                     "4" & vbTab & "30.12.11" & vbTab & "CORRECAO DE TENSAO" & vbTab & "ANA RECLAMA" & vbTab & "ATENDENTE NAO RESOLVEU" & vbTab & "RETORNO DA GERENCIA" & vbTab & "30" & vbTab & "E-MAIL" & vbTab & "NULL",
                     amb.Valor("SELECT `id_sub`, `id_class_comercial`, `descr_class_comercial`, `solicitante`, `historico`, `mediacao`, `prazo`, `forma_contato`, `forma_abertura` FROM `os` WHERE `id` = 2024090101 ORDER BY `id_sub`"))
        Assert.Equal({"3 RECLAMAÇÃO 20.04 INCLUÍDA."}, Historico(2024090101))
        ' Only the complaint gets I/F events. The linked order opens without its own event.
        Assert.Equal("10.07 F,20.04 I,20.04 F", amb.Eventos("2024090101"))
        Assert.Equal("ana.nova@t.com", amb.Valor("SELECT `email` FROM `consumidor` WHERE `id` = 9101"))
    End Sub

    <Fact>
    Public Sub UrgenciaDeReclamanteSemUnidadePedeORelatoEFechaSemImprimir()
        Dim tela As New Tela
        ' Captures the requester and phone that the form prefills from complainant 9103 before
        ' anything is typed.
        Dim dados As String = ""
        ' A Tela responde OK (não) às caixas; a pergunta de impressão fecha a tela.
        tela.AoAbrir("frmReclamacao", Sub(f)
                                          ' Tela.Texto joins the named fields with "|", giving
                                          ' "name|phone".
                                          dados = Tela.Texto(f, "txtSolicitante", "txtTelefone")
                                          ' The first save has an empty report, so it produces the
                                          ' "informe o relato" message and writes nothing. The
                                          ' second save goes through.
                                          Tela.Clicar(f, "btSalvar")
                                          Tela.Campo(f, "txtReclamacao").Text = "POSTE CAIDO NA RUA"
                                          Tela.Clicar(f, "btSalvar")
                                      End Sub)
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          ' Como mnuUrgenciaEmergencia_Click (frmAtendimentoComercial.NovoReclamante) com um reclamante na grade.
                          Dim frm = Tela.Mostrar(New frmReclamacao("2024090102", Left("200.01 - FALTA DE ENERGIA", 6), 0, 0, 9103, "R", ""), True)
                          ' Because the print question is answered no, saving alone closes and
                          ' disposes the modal form.
                          Assert.True(frm.IsDisposed)
                      End Sub)
        Assert.Equal("VIZINHO DA REDE|4832221111", dados)
        Assert.Equal({"Por favor, informe o relato do consumidor!", "Reclamação registrada com sucesso." & vbCrLf & vbCrLf & "Deseja imprimir?"}, tela.Mensagens)
        Assert.Empty(tela.Relatorios)
        ' Without a unit the row stores consumer 0, unit NULL and ti NULL. The name comes from the
        ' complainant. forma_abertura is "Pessoalmente" when no contact option is chosen.
        Assert.Equal("2" & vbTab & "200.01" & vbTab & "0" & vbTab & "9103" & vbTab & "NULL" & vbTab & "VIZINHO DA REDE" & vbTab & "NULL" & vbTab & "Pessoalmente",
                     amb.Valor("SELECT `id_sub`, `id_class_comercial`, `id_consumidor`, `id_reclamante`, `id_uc`, `nome`, `ti`, `forma_abertura` FROM `os` WHERE `id` = 2024090102"))
        Assert.Equal("200.01 I,200.01 F", amb.Eventos("2024090102"))
    End Sub

    <Fact>
    Public Sub SuspensaoIndevidaMostraOsReavisosDoFatwinEPedeOMotivo()
        ' Rows 501 and 502 share one account. The third row uses another account and is not
        ' expected in the list, which holds only two entries. Row 501 is paid, and 502 is unpaid.
        Ambiente.Sql("INSERT INTO `concorte` (`zona`, `livro`, `conta`, `numnf`, `mesano`, `valor`, `datavenc`, `prazoreav`, `datapag`) VALUES " &
                     "('010', '02', '000123', 501, '01/2024', 80.5, '2024-01-10', '2024-01-20', '2024-01-25'), " &
                     "('010', '02', '000123', 502, '02/2024', 90.25, '2024-02-10', '2024-02-20', NULL), " &
                     "('010', '02', '000999', 503, '02/2024', 70, '2024-02-10', '2024-02-20', NULL)", amb.Integracao("fatwin"))
        Dim tela As New Tela
        Dim reavisos As String() = Nothing
        tela.AoAbrir("frmReclamacaoSuspensaoIndevida", Sub(f)
                                                           ' Takes column 0, column 1 and column 9 of each
                                                           ' reminder row. The asserts read column 9 as the
                                                           ' days between the reminder deadline and payment.
                                                           reavisos = CType(Tela.Campo(f, "lvReaviso"), ListView).Items.Cast(Of ListViewItem).Select(Function(i) i.Text & " " & i.SubItems(1).Text & " " & i.SubItems(9).Text).ToArray()
                                                           ' Appends the count, total and requester fields
                                                           ' joined by "|" as a final array entry.
                                                           reavisos = reavisos.Concat({Tela.Texto(f, "txtQtde", "txtTotal", "txtSolicitante")}).ToArray()
                                                           ' Saving with no reason chosen only shows the
                                                           ' required-field message. Cancel then closes the
                                                           ' dialog without writing an order.
                                                           Tela.Clicar(f, "btSalvar")
                                                           Tela.Clicar(f, "btCancelar")
                                                       End Sub)
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          ' Como mnuReclamacao20_Click (frmAtendimentoComercial.MenuReclamacaoServicos), item 20.03.
                          Tela.Mostrar(New frmReclamacaoSuspensaoIndevida("2024090103", "20.03", 9101, 9102, 0, "U", "U"), True)
                      End Sub)
        ' A mais nova primeiro; paga 5 dias depois do prazo do reaviso.
        Assert.Equal("502 02/2024", reavisos(0).Substring(0, 11))
        ' Row 501's reminder deadline and payment date are five days apart, which gives 5.
        ' Quantity 1 and total 90,25 count only the unpaid 502 row.
        Assert.Equal({"501 01/2024 5", "1|90,25|ANA RECLAMA"}, reavisos.Skip(1))
        ' O motivo é exigido.
        Assert.Equal({"Preencha o(s) campo(s) a seguir:" & vbCrLf & vbCrLf & "- Motivo da Solicitacao" & vbCrLf}, tela.Mensagens)
        Assert.Equal("0", amb.Valor("SELECT COUNT(*) FROM `os` WHERE `id` = 2024090103"))
    End Sub

    <Fact>
    Public Sub SuspensaoIndevidaGravaOMotivoEscolhidoEAReligacaoDeUrgenciaCadaUmaNoSeuSubProtocolo()
        Dim tela As New Tela
        tela.AoAbrir("frmReclamacaoSuspensaoIndevida", Sub(f)
                                                           ' Index 0 of the reason combo is stored as motivo 1
                                                           ' with the description "FATURA PAGA", as asserted
                                                           ' below.
                                                           CType(Tela.Campo(f, "cmbMotivo"), ComboBox).SelectedIndex = 0
                                                           Tela.Campo(f, "txtObs").Text = "CORTADA COM A FATURA PAGA"
                                                           Tela.Clicar(f, "btSalvar")
                                                       End Sub)
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          ' Como mnuReclamacao20_Click (frmAtendimentoComercial.MenuReclamacaoServicos), item 20.03.
                          Tela.Mostrar(New frmReclamacaoSuspensaoIndevida("2024090111", "20.03", 9101, 9102, 0, "U", "U"), True)
                      End Sub)
        Assert.Empty(tela.Mensagens)
        ' Cada OS leva o sub-protocolo do seu registro "F".
        Assert.Equal("20.03" & vbTab & "1" & vbTab & "FATURA PAGA" & vbTab & "2" & vbLf & "30.02.02" & vbTab & "NULL" & vbTab & "NULL" & vbTab & "4",
                     amb.Valor("SELECT `id_class_comercial`, `id_motivo`, `descricao_motivo`, `id_sub` FROM `os` WHERE `id` = 2024090111 ORDER BY `sequencia_os`"))
        Assert.Equal("20.03 F 2" & vbLf & "30.02.02 F 4",
                     amb.Valor("SELECT CONCAT_WS(' ', `codigo_classificacao_comercial`, `evento`, `sub_protocolo`) FROM `atendimento_comercial` WHERE `protocolo` = 2024090111 AND `sub_protocolo` IN (2, 4) ORDER BY `id`"))
        ' Um só "F" por classificação: fechar depois de salvar não grava outro.
        Assert.Equal("20.03 I,20.03 F,30.02.02 I,30.02.02 F", amb.Eventos("2024090111"))
    End Sub

    <Fact>
    Public Sub TensaoDeFornecimentoGravaAOcorrenciaEAFaseDaUnidade()
        ' A time yesterday evening keeps the occurrence in the past.
        Dim ocorrencia = Date.Today.AddDays(-1).AddHours(19)
        Dim tela As New Tela
        tela.AoAbrir("frmReclamacaoTensaoFornec", Sub(f)
                                                      CType(Tela.Campo(f, "dtpOcorrencia"), DateTimePicker).Value = ocorrencia
                                                      Tela.Campo(f, "txtReclamacao").Text = "LAMPADAS PISCANDO"
                                                      Tela.Clicar(f, "btSalvar")
                                                  End Sub)
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          ' Como mnuReclamacao20_Click (frmAtendimentoComercial.MenuReclamacaoServicos), item 20.06.
                          Dim frm = Tela.Mostrar(New frmReclamacaoTensaoFornec("2024090104", "20.06", 9101, 9102, 0, "U", "U"), True)
                          ' No close button is clicked. Answering no to the print question closes
                          ' and disposes the dialog.
                          Assert.True(frm.IsDisposed)
                      End Sub)
        Assert.Equal({"Reclamação registrada com sucesso." & vbCrLf & vbCrLf & "Deseja imprimir?"}, tela.Mensagens)
        ' The occurrence time is stored to the second. tipo_fase 'B' is copied from unit 9102, and
        ' the deadline 10 is the urban deadline of 20.06.
        Assert.Equal("2" & vbTab & "20.06" & vbTab & ocorrencia.ToString("yyyy-MM-dd HH:mm:ss") & vbTab & "B" & vbTab & "LAMPADAS PISCANDO" & vbTab & "10",
                     amb.Valor("SELECT `id_sub`, `id_class_comercial`, `data_ocorrencia`, `tipo_fase`, `historico`, `prazo` FROM `os` WHERE `id` = 2024090104"))
        Assert.Equal({"2 RECLAMAÇÃO 20.06 INCLUÍDA."}, Historico(2024090104))
    End Sub

    <Fact>
    Public Sub VariacaoDeConsumoAbreAVerificacaoDeLeituraAgendada()
        Dim agenda = Date.Today.AddDays(2).AddHours(9)
        ' classPrincipal.intIdEmpresa is shared static state, so the current value is kept and
        ' restored in Finally. Otherwise later tests would run under company 204.
        Dim empresa = classPrincipal.intIdEmpresa
        Dim tela As New Tela
        tela.AoAbrir("frmReclamacaoVariacaoConsumo", Sub(f)
                                                         ' Saving with no complaint text yields "digite a
                                                         ' reclamação" and writes nothing.
                                                         Tela.Clicar(f, "btSalvar")
                                                         Tela.Campo(f, "txtReclamacao").Text = "CONTA DOBROU"
                                                         Dim data As DateTimePicker = Tela.Campo(f, "dtpAgenda")
                                                         data.Value = agenda
                                                         ' Setting Checked marks the agenda date as set. The
                                                         ' agenda date is stored on both orders and in
                                                         ' os_agenda.
                                                         data.Checked = True
                                                         Tela.Clicar(f, "btSalvar")
                                                         Tela.Clicar(f, "btFechar")
                                                     End Sub)
        ' A OS vinculada (30.06) só se abre na empresa 204.
        classPrincipal.intIdEmpresa = 204
        Try
            tela.Executar(Sub()
                              amb.UsarEmpresa()
                              ' Como mnuReclamacao20_Click (frmAtendimentoComercial.MenuReclamacaoServicos), item 20.11.
                              Tela.Mostrar(New frmReclamacaoVariacaoConsumo("2024090105", "20.11", 9101, 9102, 0, "U", "U"), True)
                          End Sub)
        Finally
            classPrincipal.intIdEmpresa = empresa
        End Try
        Assert.Equal({"Por favor, digite a reclamação!", "Reclamação registrada com sucesso." & vbCrLf & vbCrLf & "Deseja imprimir?"}, tela.Mensagens)
        Dim dia = agenda.ToString("yyyy-MM-dd HH:mm:ss")
        ' Both rows share the agenda date. The deadlines differ: 15 for 20.11 and 3 for 30.06,
        ' each the classification's urban deadline.
        Assert.Equal("2" & vbTab & "20.11" & vbTab & dia & vbTab & "15" & vbLf & "3" & vbTab & "30.06" & vbTab & dia & vbTab & "3",
                     amb.Valor("SELECT `id_sub`, `id_class_comercial`, `data_agendamento`, `prazo` FROM `os` WHERE `id` = 2024090105 ORDER BY `id_sub`"))
        ' The os_agenda row points to the linked verification (sub-protocol 3), not to the
        ' complaint.
        Assert.Equal("3" & vbTab & dia, amb.Valor("SELECT `sub_protocolo`, `data_hora` FROM `os_agenda` WHERE `protocolo` = 2024090105"))
        ' The history text shows the agenda in dd/MM/yyyy HH:mm:ss form, unlike the database form
        ' used for the columns.
        Assert.Equal({"2 RECLAMAÇÃO 20.11 INCLUÍDA.", "3 RECLAMAÇÃO 20.11 AGENDAMENTO COM O CONSUMIDOR PARA " & agenda.ToString("dd/MM/yyyy HH:mm:ss") & "."}, Historico(2024090105))
    End Sub

    <Fact>
    Public Sub ReclamacaoNumProtocoloComOrdensTomaOSubProtocoloSeguinteAoDelas()
        ' Cada protocolo aberto (evento 1) já tem as ordens 2 e 3, que AbrirOS abriu sem evento próprio (o parcelamento 30.12.09).
        For Each protocolo In {2024090124, 2024090125, 2024090126}
            ' Only one event row exists, at sub-protocol 1 with an empty classification, while
            ' orders 2 and 3 already exist. The new complaint must therefore count orders, not
            ' events.
            amb.Valor("INSERT INTO `atendimento_comercial` (`protocolo`, `sub_protocolo`, `codigo_classificacao_comercial`, `evento`) VALUES (" & protocolo & ", 1, '', 'I')")
            NovaOS(protocolo, 2, "30.06")
            NovaOS(protocolo, 3, "30.06")
        Next
        Dim tela As New Tela
        ' The same handler is registered for three form names. Each Mostrar below then triggers it
        ' for its own form.
        For Each nome In {"frmReclamacaoVariacaoConsumo", "frmReclamacao", "frmReclamacaoTensaoFornec"}
            tela.AoAbrir(nome, Sub(f)
                                   Tela.Campo(f, "txtReclamacao").Text = "CONTA DOBROU"
                                   Tela.Clicar(f, "btSalvar")
                                   ' Some of these forms close themselves when the print question
                                   ' is answered no. Fechar is clicked only on a form still open.
                                   If Not f.IsDisposed Then Tela.Clicar(f, "btFechar")
                               End Sub)
        Next
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          Tela.Mostrar(New frmReclamacaoVariacaoConsumo("2024090124", "20.11", 9101, 9102, 0, "U", "U"), True)
                          ' frmReclamacao is opened here with the 20.03 classification, which it
                          ' stores as given.
                          Tela.Mostrar(New frmReclamacao("2024090125", "20.03", 9101, 9102, 0, "U", "U"), True)
                          Tela.Mostrar(New frmReclamacaoTensaoFornec("2024090126", "20.06", 9101, 9102, 0, "U", "U"), True)
                      End Sub)
        ' Each complaint takes sub-protocol 4, one past the highest existing order (3), and the
        ' earlier orders stay in place.
        Assert.Equal("2 30.06,3 30.06,4 20.11", amb.Valor("SELECT GROUP_CONCAT(`id_sub`, ' ', `id_class_comercial` ORDER BY `id_sub`) FROM `os` WHERE `id` = 2024090124"))
        Assert.Equal({"4 RECLAMAÇÃO 20.11 INCLUÍDA."}, Historico(2024090124))
        Assert.Equal("2 30.06,3 30.06,4 20.03", amb.Valor("SELECT GROUP_CONCAT(`id_sub`, ' ', `id_class_comercial` ORDER BY `id_sub`) FROM `os` WHERE `id` = 2024090125"))
        Assert.Equal({"4 RECLAMAÇÃO 20.03 INCLUÍDA."}, Historico(2024090125))
        Assert.Equal("2 30.06,3 30.06,4 20.06", amb.Valor("SELECT GROUP_CONCAT(`id_sub`, ' ', `id_class_comercial` ORDER BY `id_sub`) FROM `os` WHERE `id` = 2024090126"))
        Assert.Equal({"4 RECLAMAÇÃO 20.06 INCLUÍDA."}, Historico(2024090126))
    End Sub

    '// abre a conclusão como frmOrdemServico.MenusConclusao a abre (Show com dono) e conclui com os valores dados; devolve as mensagens
    Private Function Concluir(protocolo As Long, preencher As Action(Of Form), Optional relatorios As List(Of String) = Nothing) As List(Of String)
        ' A fresh Tela per call keeps the messages of each attempt apart. The conclusion form
        ' always opens on sub-protocol 1.
        Dim tela As New Tela
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          ' Mostrar without True opens the form non-modally. This returns it at
                          ' once so preencher can fill it before btConcluir.
                          Dim frm = Tela.Mostrar(New frmReclamacaoConclusao(protocolo, 1))
                          preencher(frm)
                          Tela.Clicar(frm, "btConcluir")
                          ' Reports from this non-modal flow are collected from the open
                          ' frmRelatorio windows, by their report name.
                          If relatorios IsNot Nothing Then relatorios.AddRange(Application.OpenForms.OfType(Of Apoio.UI.frmRelatorio).Select(Function(r) r.cryRpt.Name))
                      End Sub)
        Return tela.Mensagens
    End Function

    <Fact>
    Public Sub ConclusaoDaTensaoProcedenteAbreACorrecaoEImprime()
        NovaOS(2024090106, 1, "20.06")
        ' A laudo marked procedente already exists. The form must lock the choice to "procedente"
        ' and open the correction order.
        amb.Valor("INSERT INTO `laudo_tensao` (`protocolo`, `protocolo_sub`, `procedente`) VALUES (2024090106, 1, 1)")
        Dim relatorios As New List(Of String)
        Dim travado As Boolean = True
        Dim mensagens = Concluir(2024090106, Sub(f)
                                                 ' travado ends True only when "improcedente" is
                                                 ' disabled and "procedente" is already checked,
                                                 ' meaning the laudo decided the outcome.
                                                 travado = Not CType(Tela.Campo(f, "rbImprocedente"), RadioButton).Enabled AndAlso CType(Tela.Campo(f, "rbProcedente"), RadioButton).Checked
                                                 CType(Tela.Campo(f, "cmbResponsavel"), ComboBox).SelectedIndex = 0
                                                 Tela.Campo(f, "txtOBS").Text = "TENSAO FORA DA FAIXA"
                                             End Sub, relatorios)
        Assert.Empty(mensagens)
        Assert.True(travado)
        Assert.Equal({"Reclamacao.rpt"}, relatorios)
        ' Sub-protocol 1 becomes Concluída/Aprovada with no rejection date. A new sub-protocol 2
        ' is opened as Incluída.
        Assert.Equal("1" & vbTab & "Concluída" & vbTab & "Aprovada" & vbTab & "NULL" & vbLf & "2" & vbTab & "Incluída" & vbTab & "NULL" & vbTab & "NULL",
                     amb.Valor("SELECT `id_sub`, `status`, IFNULL(`status_sub`, 'NULL'), `data_reprovacao` FROM `os` WHERE `id` = 2024090106 ORDER BY `id_sub`"))
        ' The correction order takes classification 30.12.11 and uses the conclusion note as its
        ' report text.
        Assert.Equal("30.12.11" & vbTab & "TENSAO FORA DA FAIXA", amb.Valor("SELECT `id_class_comercial`, `historico` FROM `os` WHERE `id` = 2024090106 AND `id_sub` = 2"))
        Assert.Equal("20.06" & vbTab & "TENSAO FORA DA FAIXA" & vbTab & "1", amb.Valor("SELECT `id_class_comercial`, `historico`, `procedente` FROM `os_conclusao` WHERE `id` = 2024090106 AND `id_sub` = 1"))
        Assert.Equal({"1 RECLAMAÇÃO ENCERRADA", "2 30.12.11 CORREÇÃO DE TENSÃO DE FORNECIMENTO"}, Historico(2024090106))
        ' Only the correction order gets I/F events. The conclusion itself adds none.
        Assert.Equal("30.12.11 I,30.12.11 F", amb.Eventos("2024090106"))
    End Sub

    <Fact>
    Public Sub ConclusaoPedeResponsavelObservacaoEDataEGravaAReprovacao()
        NovaOS(2024090107, 1, "20.06")
        ' Nothing is filled in. The first message warns that no laudo exists, and then the
        ' responsible person is demanded.
        Dim antes = Concluir(2024090107, Sub(f) Return)
        Assert.Equal({"Atenção: Nenhum Laudo foi criado para essa reclamação.", "Responsável deve ser informado"}, antes)
        Dim semObs = Concluir(2024090107, Sub(f) CType(Tela.Campo(f, "cmbResponsavel"), ComboBox).SelectedIndex = 0)
        ' Index 1 is used because index 0 is always the no-laudo warning on this order.
        Assert.Equal("Observação deve ser informada", semObs(1))
        Dim cedo = Concluir(2024090107, Sub(f)
                                            CType(Tela.Campo(f, "cmbResponsavel"), ComboBox).SelectedIndex = 0
                                            Tela.Campo(f, "txtOBS").Text = "X"
                                            ' Three days back is earlier than the opening time of
                                            ' two days back, so the conclusion date is rejected.
                                            CType(Tela.Campo(f, "dtpConclusao"), DateTimePicker).Value = Date.Now.AddDays(-3)
                                        End Sub)
        Assert.Equal("A data e hora de conclusão deve ser maior do que a data e hora de abertura da reclamação!", cedo(1))
        ' None of the three failed attempts changed the status.
        Assert.Equal("Incluída", amb.Valor("SELECT `status` FROM `os` WHERE `id` = 2024090107"))

        ' Sem laudo, a escolha é do usuário: improcedente grava a justificativa como motivo da reprovação.
        Dim fim = Concluir(2024090107, Sub(f)
                                           CType(Tela.Campo(f, "cmbResponsavel"), ComboBox).SelectedIndex = 0
                                           CType(Tela.Campo(f, "rbImprocedente"), RadioButton).Checked = True
                                           Tela.Campo(f, "txtOBS").Text = "TENSAO NORMAL"
                                           Tela.Campo(f, "txtJustificativa").Text = "MEDICAO DENTRO DA FAIXA"
                                       End Sub)
        ' The only message left is the no-laudo warning.
        Assert.Equal(1, fim.Count)
        Assert.Equal("1" & vbTab & "Concluída" & vbTab & "Reprovada" & vbTab & "1",
                     amb.Valor("SELECT COUNT(*), MAX(`status`), MAX(`status_sub`), MAX(`data_reprovacao` = `data_conclusao`) FROM `os` WHERE `id` = 2024090107"))
        Assert.Equal("MEDICAO DENTRO DA FAIXA", amb.Valor("SELECT `motivo` FROM `os_reprovacao` WHERE `protocolo` = 2024090107 AND `sub_protocolo` = 1"))
        ' Choosing improcedente without a laudo records procedente 0 in the conclusion.
        Assert.Equal("0", amb.Valor("SELECT `procedente` FROM `os_conclusao` WHERE `id` = 2024090107"))
    End Sub

    <Fact>
    Public Sub ConclusaoSemDonoFechaECancela()
        NovaOS(2024090123, 1, "20.06")
        Dim tela As New Tela
        Dim abertas As Boolean = True
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          ' Opened with Show and no owner. Closing one form and clicking
                          ' btReprovar on the other must both dispose them without touching the
                          ' order.
                          Dim fechada As New frmReclamacaoConclusao(2024090123, 1)
                          fechada.Show()
                          fechada.Close()
                          Dim cancelada As New frmReclamacaoConclusao(2024090123, 1)
                          cancelada.Show()
                          Tela.Clicar(cancelada, "btReprovar")
                          abertas = Not fechada.IsDisposed OrElse Not cancelada.IsDisposed
                      End Sub)
        Assert.False(abertas)
        ' Neither close nor cancel concluded or rejected the order.
        Assert.Equal("Incluída", amb.Valor("SELECT `status` FROM `os` WHERE `id` = 2024090123"))
    End Sub

    <Fact>
    Public Sub AtualizarInformacoesGravaAReclamacaoEExigeOsCampos()
        NovaOS(2024090108, 1, "20.04", "RELATO ANTIGO")
        Dim agenda = Date.Today.AddDays(1).AddHours(14)
        Dim tela As New Tela
        Dim lidos As String = ""
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          ' Como ctMenuReclamacaoAtualizarInformacoes_Click (frmOrdemServico.MenuReclamacao).
                          Dim frm = Tela.Mostrar(New frmReclamacaoEdit(2024090108, 1))
                          ' The caption is "Atualizar Informações :: class - description". The
                          ' report and requester fields are prefilled from the stored order.
                          lidos = frm.Text & "|" & Tela.Texto(frm, "txtReclamacao", "txtSolicitante")
                          ' Each save with a field still missing only shows a message. First the
                          ' mediation is missing, then the communication of the action.
                          Tela.Clicar(frm, "btSalvar")
                          Tela.Campo(frm, "txtMediacao").Text = "VISITA TECNICA"
                          Tela.Clicar(frm, "btSalvar")
                          Tela.Campo(frm, "txtComunicacaoAcao").Text = "LIGAR ANTES"
                          Tela.Campo(frm, "txtReclamacao").Text = "RELATO CORRIGIDO"
                          Dim data As DateTimePicker = Tela.Campo(frm, "dtpAgenda")
                          data.Value = agenda
                          data.Checked = True
                          ' Only this third save writes. It stores the corrected report,
                          ' mediation, action and agenda date.
                          Tela.Clicar(frm, "btSalvar")
                      End Sub)
        Assert.Equal("Atualizar Informações :: 20.04 - ATENDIMENTO|RELATO ANTIGO|ANA", lidos)
        Assert.Equal({"Por favor, informe a mediação pretendida pelo reclamante!", "Por favor, informe a comunicação da ação!", "Informações atualizadas com sucesso!"}, tela.Mensagens)
        Assert.Equal("RELATO CORRIGIDO" & vbTab & "VISITA TECNICA" & vbTab & "LIGAR ANTES" & vbTab & agenda.ToString("yyyy-MM-dd HH:mm:ss"),
                     amb.Valor("SELECT `historico`, `mediacao`, `acao`, `data_agendamento` FROM `os` WHERE `id` = 2024090108"))
    End Sub

    <Fact>
    Public Sub ComunicacaoDaTensaoAgendaAMedicaoEImprimeACarta()
        NovaOS(2024090109, 1, "20.06")
        Dim medicao = Date.Today.AddDays(5).AddHours(10)
        Dim tela As New Tela
        Dim numero As String = ""
        Dim relatorios As New List(Of String)
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          ' Como mnuComunicacaoNivelTensao_Click (frmOrdemServico.MenuReclamacao): Show com dono.
                          Dim frm = Tela.Mostrar(New frmComunicacaoTensaoFornecimento(2024090109, 1))
                          ' The required-field message names the control itself ("cmbResponsavel")
                          ' rather than a label.
                          Tela.Clicar(frm, "btSalvar")
                          ' Index 0 picks collaborator 7 from the "veiculos" database. Its id and
                          ' name are copied into the communication.
                          CType(Tela.Campo(frm, "cmbResponsavel"), ComboBox).SelectedIndex = 0
                          CType(Tela.Campo(frm, "dtpDataMedicao"), DateTimePicker).Value = medicao
                          CType(Tela.Campo(frm, "chkAgenda"), CheckBox).Checked = True
                          Tela.Campo(frm, "txtOBS").Text = "LEVAR REGISTRADOR"
                          Tela.Clicar(frm, "btSalvar")
                          ' After a successful save the code field shows the new communication id
                          ' padded to five digits, for example 12 becomes "00012".
                          numero = Tela.Texto(frm, "txtCodigoComunicacao")
                          Tela.Clicar(frm, "btImprimir")
                          ' The report may open as a free window or through tela.Relatorios. Both
                          ' sources are merged, and exactly one report is expected in total.
                          relatorios.AddRange(Application.OpenForms.OfType(Of Apoio.UI.frmRelatorio).Select(Function(r) r.cryRpt.Name))
                      End Sub)
        relatorios.AddRange(tela.Relatorios.Select(Function(r) r.Name))
        Dim id = amb.Valor("SELECT `id` FROM `comunicacao` WHERE `protocolo` = 2024090109")
        Assert.Equal(CInt(id).ToString("00000"), numero)
        Assert.Equal({"Preencha o(s) campo(s) a seguir:" & vbCrLf & vbCrLf & "- cmbResponsavel" & vbCrLf, "Comunicação gravada com sucesso."}, tela.Mensagens)
        Assert.Equal({"ComunicacaoTensaoFornecimento.rpt"}, relatorios)
        Dim dia = medicao.ToString("yyyy-MM-dd HH:mm:ss")
        ' The checked agenda box is stored as 1.0000 in agendamento. data_variavel holds the
        ' measurement time.
        Assert.Equal("1" & vbTab & "9102" & vbTab & "7" & vbTab & "TECNICO SETE" & vbTab & "20.06" & vbTab & dia & vbTab & "LEVAR REGISTRADOR" & vbTab & "1.0000",
                     amb.Valor("SELECT `protocolo_sub`, `id_uc`, `id_colaborador`, `nome_colaborador`, `id_class_comercial`, `data_variavel`, `observacao`, `agendamento` FROM `comunicacao` WHERE `id` = " & id))
        ' The measurement time also becomes the order's agenda, both in os_agenda and in
        ' os.data_agendamento.
        Assert.Equal(dia, amb.Valor("SELECT `data_hora` FROM `os_agenda` WHERE `protocolo` = 2024090109 AND `sub_protocolo` = 1"))
        Assert.Equal(dia, amb.Valor("SELECT `data_agendamento` FROM `os` WHERE `id` = 2024090109"))
        ' Two history lines are written on sub-protocol 1. The agenda line ends at "N.º " with no
        ' number after it.
        Assert.Equal({"1 OS Agendada através de Comunicação N.º ", "1 Inserido Comunicação de Tensão de Fornecimento N.º " & numero}, Historico(2024090109))
    End Sub

    <Fact>
    Public Sub ComunicacaoAbertaPelaPesquisaAgendaAOSDelaENaoADaTela()
        NovaOS(2024090121, 1, "20.06")
        NovaOS(2024090122, 1, "20.06")
        ' An existing communication belongs to the second order, not the one the form is opened
        ' on.
        amb.Valor("INSERT INTO `comunicacao` (`protocolo`, `protocolo_sub`, `data_solicitacao`, `id_uc`, `nome_uc`, `id_colaborador`, `data`, `data_variavel`, `agendamento`) " &
                  "VALUES (2024090122, 1, NOW() - INTERVAL 2 DAY, 9102, 'ANA RECLAMA', 7, NOW() - INTERVAL 1 DAY, NOW(), 0)")
        Dim medicao = Date.Today.AddDays(6).AddHours(9)
        Dim tela As New Tela
        Dim achados As String() = Nothing
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          Dim frm = Tela.Mostrar(New frmComunicacaoTensaoFornecimento(2024090121, 1))
                          Tela.Clicar(frm, "btPesquisar")
                          ' Tela.Pesquisar filters the search dialog by the given text and returns
                          ' the matching rows. Escolher(0) picks the first row.
                          achados = Tela.Pesquisar("2024090122", 1)
                          Tela.Escolher(0)
                          CType(Tela.Campo(frm, "dtpDataMedicao"), DateTimePicker).Value = medicao
                          CType(Tela.Campo(frm, "chkAgenda"), CheckBox).Checked = True
                          Tela.Clicar(frm, "btSalvar")
                      End Sub)
        Assert.Equal({"2024090122"}, achados)
        Assert.Equal({"Comunicação gravada com sucesso."}, tela.Mensagens)
        Dim dia = medicao.ToString("yyyy-MM-dd HH:mm:ss")
        ' No protocol filter is used. The constructor emptied os_agenda, so exactly one row
        ' exists, and it belongs to the searched protocol.
        Assert.Equal("2024090122" & vbTab & "1" & vbTab & dia, amb.Valor("SELECT `protocolo`, `sub_protocolo`, `data_hora` FROM `os_agenda`"))
        ' The order the form was opened on keeps a NULL agenda date.
        Assert.Equal("2024090121" & vbTab & "NULL" & vbLf & "2024090122" & vbTab & dia,
                     amb.Valor("SELECT `id`, IFNULL(`data_agendamento`, 'NULL') FROM `os` WHERE `id` IN (2024090121, 2024090122) ORDER BY `id`"))
    End Sub

    <Fact>
    Public Sub LaudoDaTensaoGravaAsLeiturasDoPadraoEImprime()
        NovaOS(2024090110, 1, "20.06")
        ' Three ranges are defined, and the lowest one has minimum 0.
        amb.Valor("INSERT INTO `laudo_tensao_padrao` (`id`, `descricao`, `minimo`, `maximo`, `leitura`, `eficiencia`) VALUES " &
                  "(1, 'ADEQUADA', 202, 231, 0, 0), (2, 'PRECARIA', 191, 202, 0, 0), (3, 'CRITICA', 0, 191, 0, 0)")
        Dim tela As New Tela
        Dim faixas As String() = Nothing
        Dim numero As String = ""
        Dim relatorios As New List(Of String)
        tela.AoAbrir("frmReclamacaoTensaoFornecLaudo", Sub(f)
                                                           Dim lista As ListView = Tela.Campo(f, "ltTensao")
                                                           ' Ranges show as "min à max" with four decimals. A
                                                           ' range with minimum 0 shows as "Abaixo de max", for
                                                           ' example "Abaixo de 191,0000".
                                                           faixas = lista.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & " " & i.SubItems(1).Text).ToArray()
                                                           ' Saving empty lists the missing readings, interval
                                                           ' and responsible person in one message.
                                                           Tela.Clicar(f, "btSalvar")
                                                           Tela.Campo(f, "txtLeituras").Text = "1008"
                                                           Tela.Campo(f, "txtIntervalo").Text = "10"
                                                           CType(Tela.Campo(f, "cmbResponsavel"), ComboBox).SelectedIndex = 0
                                                           CType(Tela.Campo(f, "rbProcedente"), RadioButton).Checked = True
                                                           CType(Tela.Campo(f, "rbDrc"), RadioButton).Checked = True
                                                           ' "1,5" is entered with a decimal comma and stored
                                                           ' as 1.5000.
                                                           Tela.Campo(f, "txtDRC").Text = "1,5"
                                                           Tela.Clicar(f, "btSalvar")
                                                           numero = Tela.Texto(f, "txtCodigoLaudo")
                                                           ' A leitura da faixa precária, escolhida na lista, muda a linha gravada.
                                                           lista.Items(1).Selected = True
                                                           Tela.Campo(f, "txtLeituraTensao").Text = "12"
                                                           Tela.Campo(f, "txtEficiencia").Text = "98,8"
                                                           Tela.Clicar(f, "btAdd")
                                                           Tela.Clicar(f, "btImprimir")
                                                           relatorios.AddRange(Application.OpenForms.OfType(Of Apoio.UI.frmRelatorio).Select(Function(r) r.cryRpt.Name))
                                                           Tela.Clicar(f, "btFechar")
                                                       End Sub)
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          ' Como mnuLaudoNivelTensao_Click (frmOrdemServico.MenuReclamacao): ShowDialog com dono.
                          Tela.Mostrar(New frmReclamacaoTensaoFornecLaudo(2024090110, 1), True)
                      End Sub)
        Assert.Equal({"ADEQUADA 202,0000 à 231,0000", "PRECARIA 191,0000 à 202,0000", "CRITICA Abaixo de 191,0000"}, faixas)
        Assert.Equal("Preencha o(s) campo(s) a seguir:" & vbCrLf & vbCrLf & "- Leituras" & vbCrLf & "- Intervalo" & vbCrLf & "- Reponsável pelo Laudo" & vbCrLf, tela.Mensagens(0))
        Assert.Equal({"Laudo gravado com sucesso."}, tela.Mensagens.Skip(1))
        ' Reports from the open windows and from tela.Relatorios are merged, and a single laudo
        ' report is expected.
        Assert.Equal({"LaudoTensaoFornecimento.rpt"}, relatorios.Concat(tela.Relatorios.Select(Function(r) r.Name)))
        Dim id = amb.Valor("SELECT `id` FROM `laudo_tensao` WHERE `protocolo` = 2024090110")
        Assert.Equal(CInt(id).ToString("00000"), numero)
        ' The laudo stores unit 9102, collaborator 7, 1008 readings, type "DRC" from rbDrc, DRC
        ' 1.5 and procedente 1.
        Assert.Equal("1" & vbTab & "9102" & vbTab & "7" & vbTab & "1008.0000" & vbTab & "DRC" & vbTab & "1.5000" & vbTab & "1",
                     amb.Valor("SELECT `protocolo_sub`, `id_uc`, `id_colaborador`, `leitura`, `tipo`, `drc`, `procedente` FROM `laudo_tensao` WHERE `id` = " & id))
        Assert.Equal("ADEQUADA 0.0000 0.0000" & vbLf & "PRECARIA 12.0000 98.8000" & vbLf & "CRITICA 0.0000 0.0000",
                     amb.Valor("SELECT CONCAT(`descricao`, ' ', `leitura`, ' ', `eficiencia`) FROM `laudo_tensao_det` WHERE `id_laudo` = " & id & " ORDER BY `id_tipo_tensao`"))
        ' Only one history line is written, carrying the same five-digit laudo number shown in the
        ' form.
        Assert.Equal({"1 Inserido Laudo de Tensão de Fornecimento N.º " & numero}, Historico(2024090110))
    End Sub

End Class
