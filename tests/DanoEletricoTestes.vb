Imports System.IO

''' <summary>
''' A reclamação de dano elétrico 20.08 (frmReclamacaoDanoEletrico, aberta como o atendimento comercial a abre) e as
''' telas que a lista de OS abre sobre ela (laudo, análise de perturbação, envio para avaliação, recebimento pela
''' assistência, motivo do indeferimento, visualização com as reimpressões), sobre o consumidor 7501 e a unidade 7502.
''' A OS 2024750201/1 tem dois equipamentos: 7511, já na assistência 7601, e 7512, ainda sem assistência (gravado como
''' a reclamação o grava, sem id_fornecedor).
''' </summary>
<Collection("MelreLia")>
Public Class DanoEletricoTestes
    Implements IDisposable

    ''' <summary>
    ''' Environment shared across the collection. Banco(name) picks a secondary database; Valor runs
    ''' on the main one and returns rows as tab- and line-separated text, with "NULL" for nulls.
    ''' </summary>
    Private ReadOnly amb As Ambiente
    ''' <summary>
    ''' Protocol of the OS the constructor seeds. The reclamação test creates protocol 2024750101
    ''' instead, which the constructor also clears.
    ''' </summary>
    Private Const Os As String = "2024750201"
    ''' <summary>
    ''' A per-process name in the temp folder, so parallel runs never share the attached PDF.
    ''' </summary>
    Private ReadOnly pdf As String = Path.Combine(Path.GetTempPath(), "laudo_t" & Process.GetCurrentProcess().Id & ".pdf")

    ''' <summary>
    ''' Runs before every test and rebuilds all the data the tests read. It first replaces the
    ''' supplier, employee and archive tables in their own databases. In the main database it then
    ''' reseeds the 20.08 class with 90-day terms, the consumer and unit, equipment and family, and
    ''' cause and service. It deletes every row left by either protocol and inserts the OS with its
    ''' two equipment rows.
    ''' </summary>
    Public Sub New(amb As Ambiente)
        Me.amb = amb
        ' ASCII text with a PDF header, so Documentos can cast the stored blob to CHAR and compare
        ' it with this string.
        File.WriteAllBytes(pdf, Text.Encoding.ASCII.GetBytes("%PDF-1.4 LAUDO DOS TESTES"))
        ' The table is emptied before the insert, so any combo built from it holds only 7601 and
        ' 7602.
        Ambiente.Sql("DELETE FROM `fornecedor`; INSERT INTO `fornecedor` (`id`, `nome`) VALUES (7601, 'ASSISTENCIA T'), (7602, 'OFICINA U')", amb.Banco("almox"))
        ' The only employee is 75, so index 0 of every responsible-person combo picks it.
        Ambiente.Sql("DELETE FROM `colaborador`; INSERT INTO `colaborador` (`id`, `nome`) VALUES (75, 'TECNICO T')", amb.Banco("veiculos"))
        ' An empty archive, so Documentos shows only what the running test stored.
        Ambiente.Sql("DELETE FROM `documento`", amb.Banco("arquivamento"))
        ' Family 751 is perishable, and equipment 752 points to family 0, which has no row; the
        ' reclamação test expects perecivel 1 and 0 for them. 7511 already has assistance 7601 and
        ' a delivery date, while 7512 has no supplier, and the forms' lists follow that split.
        amb.Valor("DELETE FROM `classificacao_comercial` WHERE `id` = '20.08';" &
                  "INSERT INTO `classificacao_comercial` (`id`, `descricao`, `prazo_urbano`, `prazo_rural`) VALUES ('20.08', 'DANOS ELETRICOS', 90, 90);" &
                  "DELETE FROM `consumidor` WHERE `id` = 7501; DELETE FROM `uc` WHERE `id` = 7502;" &
                  "INSERT INTO `consumidor` (`id`, `nome`, `cpf_cnpj`) VALUES (7501, 'PEDRO QUEIMADO', '111.222.333-44');" &
                  "INSERT INTO `uc` (`id`, `id_consumidor`, `nome`, `endereco`, `bairro`, `cidade`, `zlc`, `grupo`, `situacao`) VALUES " &
                  "(7502, 7501, 'PEDRO QUEIMADO', 'RUA DO RAIO', 'CENTRO', 'CIDADE DOS TESTES', '01.002.0075', 'B', 'L');" &
                  "DELETE FROM `carga_equipamento` WHERE `id` IN (751, 752); DELETE FROM `familia` WHERE `id` = 751;" &
                  "INSERT INTO `familia` (`id`, `descricao`, `perecivel`) VALUES (751, 'REFRIGERACAO', 1);" &
                  "INSERT INTO `carga_equipamento` (`id`, `descricao`, `id_familia`, `potencia`) VALUES (751, 'GELADEIRA', 751, 300), (752, 'TELEVISOR', 0, 100);" &
                  "DELETE FROM `ocorrencia_causa`; DELETE FROM `ocorrencia_servicos`;" &
                  "INSERT INTO `ocorrencia_causa` (`id`, `descricao`, `ativo`) VALUES (751, 'DESCARGA ATMOSFERICA', 1);" &
                  "INSERT INTO `ocorrencia_servicos` (`id`, `descricao`, `ativo`) VALUES (752, 'TROCA DE ELO', 1);" &
                  "DELETE FROM `os` WHERE `id` IN (2024750101, " & Os & "); DELETE FROM `os_conclusao` WHERE `id` = " & Os & ";" &
                  "DELETE FROM `os_historico` WHERE `id_atendimento` IN (2024750101, " & Os & ");" &
                  "DELETE FROM `atendimento_comercial` WHERE `protocolo` = 2024750101;" &
                  "DELETE FROM `reclamacao_equipamento` WHERE `protocolo` IN (2024750101, " & Os & ");" &
                  "DELETE FROM `laudo_dano_eletrico` WHERE `protocolo` = " & Os & "; DELETE FROM `analise_perturbacao` WHERE `protocolo` = " & Os & ";" &
                  "DELETE FROM `comunicacao` WHERE `protocolo` = " & Os & "; DELETE FROM `dano_eletrico_motivo_indeferimento` WHERE `id` = " & Os & ";" &
                  "DELETE FROM `configuracoes` WHERE `nome` LIKE 'atendimento.20.08.%' OR `nome` IN ('atendimento.ImprimeProtocolo', 'os.abertura.imprimirDocumentos');" &
                  "INSERT INTO `os` (`id`, `id_sub`, `data`, `data_ocorrencia`, `id_consumidor`, `id_uc`, `id_reclamante`, `nome`, `id_class_comercial`, `descr_class_comercial`, " &
                  "`ti`, `solicitante`, `historico`, `prazo`, `status`, `uc_nova_ligacao`) VALUES (" & Os & ", 1, '2024-06-01 10:00:00', '2024-05-30 22:00:00', 7501, 7502, 0, " &
                  "'PEDRO QUEIMADO', '20.08', 'DANOS ELETRICOS', 'U', 'PEDRO', 'QUEIMOU NA TEMPESTADE', 90, 'Incluída', 0);" &
                  "INSERT INTO `reclamacao_equipamento` (`id`, `protocolo`, `sub_protocolo`, `id_equipamento`, `descricao_equipamento`, `descricao`, `marca`, `modelo`, " &
                  "`id_fornecedor`, `descricao_fornecedor`, `data_encaminhamento`, `data_entrega`) VALUES " &
                  "(7511, " & Os & ", 1, 751, 'GELADEIRA - 300 W', 'NAO GELA', 'MARCA G', 'MOD G', 7601, 'ASSISTENCIA T', '2024-06-03 08:00:00', '2024-06-04 09:00:00');" &
                  "INSERT INTO `reclamacao_equipamento` (`id`, `protocolo`, `sub_protocolo`, `id_equipamento`, `descricao_equipamento`, `descricao`, `marca`, `modelo`) VALUES " &
                  "(7512, " & Os & ", 1, 752, 'TELEVISOR - 100 W', 'NAO LIGA', 'MARCA T', 'MOD T')")
    End Sub

    ''' <summary>
    ''' Runs after each test. The constructor writes the file again for the next one.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        File.Delete(pdf)
    End Sub

    ''' <summary>
    ''' Archived documents in insertion order, with the blob cast to text so the fake PDF compares
    ''' as a string.
    ''' </summary>
    Private Function Documentos() As String
        Return Ambiente.Sql("SELECT `nome_tabela`, `id_registro`, `tipo_documento`, CAST(`imagem` AS CHAR) FROM `documento` ORDER BY `id`", amb.Banco("arquivamento"))
    End Function

    '// os relatórios que a ação mostrou, modais (já fechados pela Tela) ou não (fechados aqui), pelo nome
    Private Shared Function Mostrados(tela As Tela, acao As Action) As String
        ' Reports already shown modally are counted first, so only the ones the action adds are
        ' taken.
        Dim modais = tela.Relatorios.Count
        acao()
        ' Non-modal report windows never reach tela.Relatorios. They are found among the visible
        ' open forms and named through their cryRpt.
        Dim abertos = Application.OpenForms.OfType(Of Apoio.UI.frmRelatorio).Where(Function(r) r.Visible).ToList()
        Dim nomes = tela.Relatorios.Skip(modais).Concat(abertos.Select(Function(r) r.cryRpt)).Select(Function(r) r.Name).ToList()
        ' Closed so a later call does not count them again.
        abertos.ForEach(Sub(r) r.Close())
        ' Modal names come first. The result is an empty string when the action showed no report,
        ' as for mnuProcoloAtendimento before the OS is concluded.
        Return String.Join(", ", nomes)
    End Function

    ''' <summary>
    ''' The full save path of the reclamação form: confirmation, out-of-term warning, the OS and
    ''' equipment rows, the history line, and the two reports the settings below turn on.
    ''' </summary>
    <Fact>
    Public Sub ReclamacaoGravaAOSComOsEquipamentosEImprimeReclamacaoEProtocolo()
        ' Both settings are 'S', so saving prints the reclamação and the attendance protocol. The
        ' constructor removed any earlier value.
        amb.Valor("INSERT INTO `configuracoes` (`nome`, `valor`) VALUES ('atendimento.ImprimeProtocolo', 'S'), ('os.abertura.imprimirDocumentos', 'S')")
        Dim tela As New Tela
        Dim confirmacoes As New List(Of String)
        Dim equipamentos As String() = Nothing, impressos As String = ""
        ' The handler drives the form while it is open modally under Executar, so everything it
        ' reads is copied into locals for the assertions outside.
        tela.AoAbrir("frmReclamacaoDanoEletrico", Sub(f)
                                                      Tela.Campo(f, "txtReclamacao").Text = "QUEIMOU COM O RAIO"
                                                      Tela.Campo(f, "rbTelefone").Checked = True
                                                      ' About 100 days before now, against the 90-day term
                                                      ' seeded for 20.08. This yields the warning "Fora do
                                                      ' prazo há: 100 dias".
                                                      CType(Tela.Campo(f, "dtpOcorrencia"), DateTimePicker).Value = Date.Now.AddDays(-100).AddHours(-1)
                                                      ' Tab 1 holds the equipment controls.
                                                      CType(Tela.Campo(f, "TabControl1"), TabControl).SelectedIndex = 1
                                                      Dim cmb As ComboBox = Tela.Campo(f, "cmbEquipamento")
                                                      ' Items start with the equipment id, so FindString
                                                      ' picks the entry by id.
                                                      cmb.SelectedIndex = cmb.FindString("751 - ")
                                                      Tela.Campo(f, "txtDefeito").Text = "NAO GELA"
                                                      Tela.Campo(f, "txtMarca").Text = "MARCA G"
                                                      Tela.Clicar(f, "btAddEquipamento")
                                                      cmb.SelectedIndex = cmb.FindString("752 - ")
                                                      ' Added with no defect or brand typed, so the
                                                      ' TELEVISOR row stores empty text in both. Its
                                                      ' description carries the power with four decimals
                                                      ' and a comma, "100,0000 W".
                                                      Tela.Clicar(f, "btAddEquipamento")
                                                      equipamentos = CType(Tela.Campo(f, "lvEquipamento"), ListView).Items.Cast(Of ListViewItem).Select(Function(i) i.Text & "|" & i.SubItems(1).Text).ToArray()
                                                      ' Answers Yes to the next confirmation and records
                                                      ' its text in confirmacoes.
                                                      Tela.ResponderSim(confirmacoes)
                                                      ' Saving inside Mostrados captures both reports the
                                                      ' save opens, in order.
                                                      impressos = Mostrados(tela, Sub() Tela.Clicar(f, "btSalvar"))
                                                      Tela.Clicar(f, "btFechar")
                                                  End Sub)
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          ' Como o item 20.08 do menu de reclamações do atendimento comercial.
                          Tela.Mostrar(New frmReclamacaoDanoEletrico("2024750101", "20.08", "01.002.0075", "7501", "7502", "U"), True)
                      End Sub)
        Assert.Equal({"Após salvar, não será possível alterar os dados da reclamação!" & vbCrLf & vbCrLf & "Tem certeza de que deseja salvar?"}, confirmacoes)
        ' The out-of-term warning comes before the success message. The confirmation is counted
        ' separately, in confirmacoes.
        Assert.Equal({"Aviso: A ocorrência é de período superior à 90 dias." & vbCrLf & vbCrLf & "Fora do prazo há: 100 dias.", "Reclamação registrada com sucesso!"}, tela.Mensagens)
        Assert.Equal("Reclamacao.rpt, ProtocoloAtendimento.rpt", impressos)
        Assert.Equal({"GELADEIRA - 300,0000 W|NAO GELA", "TELEVISOR - 100,0000 W|"}, equipamentos)
        Dim s = "1"
        ' prazo 90 is the term of the 20.08 class, and forma_abertura "Telefone" follows
        ' rbTelefone.
        Assert.Equal(s & vbTab & "7501" & vbTab & "7502" & vbTab & "0" & vbTab & "PEDRO QUEIMADO" & vbTab & "Telefone" & vbTab & "DANOS ELETRICOS" & vbTab & "QUEIMOU COM O RAIO" & vbTab & "90" & vbTab & "Incluída",
                     amb.Valor("SELECT `id_sub`, `id_consumidor`, `id_uc`, `id_reclamante`, `nome`, `forma_abertura`, `descr_class_comercial`, `historico`, `prazo`, `status` FROM `os` WHERE `id` = 2024750101"))
        ' Both rows get sub_protocolo 1. perecivel copies the family flag: 1 for the perishable
        ' family of 751, and 0 for 752, whose family has no row.
        Assert.Equal(s & vbTab & "751" & vbTab & "GELADEIRA - 300,0000 W" & vbTab & "NAO GELA" & vbTab & "MARCA G" & vbTab & "1" & vbLf & s & vbTab & "752" & vbTab & "TELEVISOR - 100,0000 W" & vbTab & vbTab & vbTab & "0",
                     amb.Valor("SELECT `sub_protocolo`, `id_equipamento`, `descricao_equipamento`, `descricao`, `marca`, `perecivel` FROM `reclamacao_equipamento` WHERE `protocolo` = 2024750101 ORDER BY `id`"))
        Assert.Equal("RECLAMAÇÃO DE DANO ELÉTRICO INCLUÍDA", amb.Valor("SELECT `historico` FROM `os_historico` WHERE `id_atendimento` = 2024750101"))
        ' Only the start of the event list is fixed: "20.08 I" then "20.08 F".
        Assert.StartsWith("20.08 I,20.08 F", amb.Eventos("2024750101"))
    End Sub

    <Fact>
    Public Sub ReclamacaoRecusaSemRelatoSemEquipamentoESemEquipamentoEscolhido()
        ' AbrirModal returns the messages raised while the handler drove the form.
        Dim mensagens = amb.AbrirModal(Function() New frmReclamacaoDanoEletrico("2024750101", "20.08", "01.002.0075", "7501", "7502", "U"),
                                       Sub(f)
                                           ' Armed before each save so that any confirmation is
                                           ' answered. Only the validation messages are asserted.
                                           Tela.ResponderSim(New List(Of String))
                                           Tela.Clicar(f, "btSalvar")
                                           ' With the relato filled, the second save stops at the
                                           ' next check, the empty equipment list.
                                           Tela.Campo(f, "txtReclamacao").Text = "QUEIMOU"
                                           Tela.ResponderSim(New List(Of String))
                                           Tela.Clicar(f, "btSalvar")
                                           CType(Tela.Campo(f, "TabControl1"), TabControl).SelectedIndex = 1
                                           ' Nothing is selected in cmbEquipamento, so adding is
                                           ' refused.
                                           Tela.Clicar(f, "btAddEquipamento")
                                           Tela.Clicar(f, "btFechar")
                                       End Sub)
        Assert.Equal({"Por favor, informe o relato do consumidor!", "Pelo menos um equipamento deve ser adicionado antes de salvar.", "Favor selecionar um equipamento."}, mensagens)
        ' None of the refused saves wrote anything: neither the OS nor any equipment row exists.
        Assert.Equal("0", amb.Valor("SELECT COUNT(*) FROM `os` WHERE `id` = 2024750101"))
        Assert.Equal("0", amb.Valor("SELECT COUNT(*) FROM `reclamacao_equipamento` WHERE `protocolo` = 2024750101"))
    End Sub

    ''' <summary>
    ''' Laudo form: required fields, a receipt date before delivery, per-row procedência edits, the
    ''' attached PDF, the ressarcimento date, and printing.
    ''' </summary>
    <Fact>
    Public Sub LaudoRecusaCamposVaziosERecebimentoAntesDaEntregaGravaOsEquipamentosEImprime()
        ' 7512 is placed at assistance 7601 too, like 7511.
        amb.Valor("UPDATE `reclamacao_equipamento` SET `id_fornecedor` = 7601, `descricao_fornecedor` = 'ASSISTENCIA T' WHERE `id` = 7512")
        Dim tela As New Tela
        Dim impresso As String = "", fornecedores As String() = Nothing, equipamentos As String() = Nothing, laudo As String = "", semData As String = ""
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          ' Como o item Laudo do menu Danos Elétricos da lista de OS (Show com dono).
                          Dim f = Tela.Mostrar(New frmDanoEletricoLaudo(Os, 1))
                          ' The combo holds an empty entry and only 7601, written with five
                          ' digits. 7602, which is linked to no equipment of this OS, is absent.
                          fornecedores = CType(Tela.Campo(f, "cmbFornecedor"), ComboBox).Items.Cast(Of Object).Select(Function(i) i.ToString).ToArray()
                          Dim grade As DataGridView = Tela.Campo(f, "dtgEquipamento")
                          ' Convert.ToString copes with null cells. The Entrega column shows the
                          ' delivery date, or "Não Entregue" when there is none.
                          equipamentos = grade.Rows.Cast(Of DataGridViewRow).Select(Function(r) Convert.ToString(r.Cells("id_reclamacao").Value) & "|" & Convert.ToString(r.Cells("Entrega").Value)).ToArray()
                          ' Cada célula como o usuário a edita: recusada a que a tela deixa só para leitura.
                          Dim editar = Sub(linha As Integer, coluna As String, texto As String)
                                           ' Edits one cell as a user would. BeginEdit returns
                                           ' False on a read-only cell, and the column name
                                           ' becomes the assertion message. EndEdit commits the
                                           ' typed text.
                                           grade.CurrentCell = grade.Item(coluna, linha)
                                           Assert.True(grade.BeginEdit(True), coluna)
                                           grade.EditingControl.Text = texto
                                           grade.EndEdit()
                                       End Sub
                          ' Saving the empty form gives the first message, which lists the missing
                          ' fields.
                          Tela.Clicar(f, "btSalvar")
                          CType(Tela.Campo(f, "cmbResponsavel"), ComboBox).SelectedIndex = 0
                          Tela.Campo(f, "txtOBS").Text = "LAUDO DA ASSISTENCIA"
                          ' 04/06/2024 08:00 is before 7511's delivery at 09:00 the same day, so
                          ' this save is refused with the date message.
                          CType(Tela.Campo(f, "dtpDataRecebimento"), DateTimePicker).Value = New Date(2024, 6, 4, 8, 0, 0)
                          Tela.Clicar(f, "btSalvar")
                          editar(0, "tipo", "PROCEDENTE")
                          ' Typed with a comma decimal and stored as 150.5000.
                          editar(0, "valor", "150,5")
                          editar(1, "tipo", "IMPROCEDENTE")
                          ' Choosing IMPROCEDENTE locks the value cell, so that row stores 0.0000.
                          Assert.True(grade.Item("valor", 1).ReadOnly)
                          editar(1, "MotivoIndeferimento", "B")
                          ' On save the file is read and archived once for each equipment row,
                          ' 7511 and 7512.
                          Tela.Campo(f, "txtArquivo").Text = pdf
                          ' Stored as tipo_ressarcimento "C".
                          Tela.Campo(f, "rbConsumidor").Checked = True
                          ' 09/06 is after both deliveries, so the save is accepted. It is stored
                          ' as the date 2024-06-09 alone.
                          CType(Tela.Campo(f, "dtpDataRecebimento"), DateTimePicker).Value = New Date(2024, 6, 9, 10, 0, 0)
                          Tela.Clicar(f, "btSalvar")
                          ' Sem a data de ressarcimento marcada, não grava nenhuma; marcada, grava a escolhida.
                          semData = amb.Valor("SELECT `data_ressarcimento` FROM `laudo_dano_eletrico` WHERE `protocolo` = " & Os)
                          Dim ressarcimento As DateTimePicker = Tela.Campo(f, "dtpRessarcimento")
                          ressarcimento.Checked = True
                          ressarcimento.Value = New Date(2024, 6, 15)
                          ' The second save updates the same laudo: the message repeats the same
                          ' number, and only two documents are archived.
                          Tela.Clicar(f, "btSalvar")
                          ' The number assigned by the first save, compared with both success
                          ' messages.
                          laudo = Tela.Texto(f, "txtCodigoLaudo")
                          impresso = Mostrados(tela, Sub() Tela.Clicar(f, "btImprimir"))
                          f.Close()
                      End Sub)
        Assert.Equal({"", "07601 - ASSISTENCIA T"}, fornecedores)
        ' The delivery date is shown day-first with the time.
        Assert.Equal({"7511|04/06/2024 09:00:00", "7512|Não Entregue"}, equipamentos)
        ' The missing-fields message, the date refusal and two successes.
        Assert.Equal(4, tela.Mensagens.Count)
        Assert.StartsWith("Preencha o(s) campo(s) a seguir:", tela.Mensagens(0))
        ' Com todos os equipamentos com procedência, fechar não pergunta.
        Assert.Equal({"A data do recebimento do laudo não pode ser menor que a data de entrega na assistência",
                      "Laudo número: " & laudo & ",  gravado com sucesso.", "Laudo número: " & laudo & ",  gravado com sucesso."}, tela.Mensagens.Skip(1))
        Assert.Equal("NULL", semData)
        Assert.Equal(Os & vbTab & "1" & vbTab & "7502" & vbTab & "PEDRO QUEIMADO" & vbTab & "75" & vbTab & "TECNICO T" & vbTab & "LAUDO DA ASSISTENCIA" & vbTab & "2024-06-09" & vbTab &
                     "7601" & vbTab & "ASSISTENCIA T" & vbTab & "1" & vbTab & "2024-06-15" & vbTab & "C",
                     amb.Valor("SELECT `protocolo`, `sub_protocolo`, `id_uc`, `nome_uc`, `id_colaborador`, `nome_colaborador`, `observacao_laudo`, `data_laudo_assistencia`, " &
                               "`id_fornecedor`, `descricao_fornecedor`, `procedente`, `data_ressarcimento`, `tipo_ressarcimento` FROM `laudo_dano_eletrico` WHERE `protocolo` = " & Os))
        ' Row 7511 has motivo "-" because it is procedente. Both rows point to the laudo number.
        Assert.Equal("PROCEDENTE" & vbTab & "-" & vbTab & "150.5000" & vbTab & laudo & vbLf & "IMPROCEDENTE" & vbTab & "B" & vbTab & "0.0000" & vbTab & laudo,
                     amb.Valor("SELECT `tipo_procedencia`, `motivo_indeferimento`, `valor_conserto`, `id_laudo` FROM `reclamacao_equipamento` WHERE `protocolo` = " & Os & " ORDER BY `id`"))
        Assert.Equal("reclamacao_equipamento" & vbTab & "7511" & vbTab & "PDF" & vbTab & "%PDF-1.4 LAUDO DOS TESTES" & vbLf &
                     "reclamacao_equipamento" & vbTab & "7512" & vbTab & "PDF" & vbTab & "%PDF-1.4 LAUDO DOS TESTES", Documentos())
        ' The laudo print is non-modal, so Mostrados finds it among the open forms.
        Assert.Equal("ConclusaoEncaminhamento.rpt", impresso)
    End Sub

    ''' <summary>
    ''' Análise form: an empty save, a full save with PDF, a second save, printing, then deletion
    ''' through btCancelar.
    ''' </summary>
    <Fact>
    Public Sub AnaliseDePerturbacaoGravaComunicacaoEPdfImprimeEExclui()
        Dim tela As New Tela
        Dim codigo As String = "", impresso As String = "", antes As String = "", depois As String = "", arquivados As String = ""
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          Dim f = Tela.Mostrar(New frmDanoEletricoAnalisePerturbacaoPeriodo(Os, 1))
                          ' Saving with nothing filled gives the missing-fields message.
                          Tela.Clicar(f, "btSalvar")
                          Tela.Campo(f, "txtNumeroOcorrencia").Text = "OC-75"
                          ' Index 0 picks the only seeded cause 751, service 752 and employee 75.
                          CType(Tela.Campo(f, "cmbCausa"), ComboBox).SelectedIndex = 0
                          CType(Tela.Campo(f, "cmbServicos"), ComboBox).SelectedIndex = 0
                          CType(Tela.Campo(f, "cmbResponsavel"), ComboBox).SelectedIndex = 0
                          Tela.Campo(f, "txtOBS").Text = "RAIO NA REDE"
                          Tela.Campo(f, "rbProcedente").Checked = True
                          Tela.Campo(f, "txtArquivo").Text = pdf
                          ' Inserts the análise and its comunicação row, and archives the PDF
                          ' under the análise code.
                          Tela.Clicar(f, "btSalvar")
                          ' Salvar de novo com o PDF atualiza o documento arquivado, sem outro.
                          Tela.Clicar(f, "btSalvar")
                          codigo = Tela.Texto(f, "txtCodigoAnalise")
                          ' Read before deletion. documento_externo is built from protocol and
                          ' sub, as in "analise_perturbacao_2024750201.1.pdf".
                          antes = amb.Valor("SELECT `numero_ocorrencia`, `id_causa`, `descricao_causa`, `id_servico`, `descricao_servico`, `id_colaborador`, `nome_colaborador`, `procedente`, `documento_externo`, `id_uc` FROM `analise_perturbacao` WHERE `protocolo` = " & Os) &
                                  vbLf & amb.Valor("SELECT `tipo_origem`, `id_origem`, `id_uc`, `observacao` FROM `comunicacao` WHERE `protocolo` = " & Os)
                          ' A single row, so the second save replaced the archived document
                          ' instead of adding one.
                          arquivados = Documentos()
                          impresso = Mostrados(tela, Sub() Tela.Clicar(f, "btImprimir"))
                          ' Deletes the análise together with its comunicação. The "00" asserted
                          ' below is the two counts joined.
                          Tela.Clicar(f, "btCancelar")
                          depois = amb.Valor("SELECT COUNT(*) FROM `analise_perturbacao` WHERE `protocolo` = " & Os) & amb.Valor("SELECT COUNT(*) FROM `comunicacao` WHERE `protocolo` = " & Os)
                          Tela.Clicar(f, "btFechar")
                      End Sub)
        ' The missing-fields message, two saves and the deletion.
        Assert.Equal(4, tela.Mensagens.Count)
        Assert.StartsWith("Preencha o(s) campo(s) a seguir:", tela.Mensagens(0))
        Assert.Equal({"Análise gravada com sucesso.", "Análise gravada com sucesso.", "Análise perturbação excluído com sucesso!"}, tela.Mensagens.Skip(1))
        ' The comunicação carries tipo_origem ANALISE_PERTURBACAO and the análise code as
        ' id_origem.
        Assert.Equal("OC-75" & vbTab & "751" & vbTab & "DESCARGA ATMOSFERICA" & vbTab & "752" & vbTab & "TROCA DE ELO" & vbTab & "75" & vbTab & "TECNICO T" & vbTab & "1" & vbTab &
                     "analise_perturbacao_" & Os & ".1.pdf" & vbTab & "7502" & vbLf & "ANALISE_PERTURBACAO" & vbTab & codigo & vbTab & "7502" & vbTab & "RAIO NA REDE", antes)
        Assert.Equal("analise_perturbacao" & vbTab & codigo & vbTab & "PDF" & vbTab & "%PDF-1.4 LAUDO DOS TESTES", arquivados)
        Assert.Equal("AnalisePerturbacao.rpt", impresso)
        Assert.Equal("00", depois)
    End Sub

    ''' <summary>
    ''' Envio form: three refusals, linking 7512 to 7602, unlinking 7511, saving the comunicação and
    ''' printing.
    ''' </summary>
    <Fact>
    Public Sub EnvioParaAvaliacaoVinculaEDesvinculaGravaAComunicacaoEImprime()
        Dim tela As New Tela
        Dim disponiveis As String() = Nothing, vinculados As String = "", impresso As String = ""
        tela.AoAbrir("frmDanoEletricoEncAssistencia", Sub(f)
                                                          Dim disp As ListView = Tela.Campo(f, "lvEquipDisponivel")
                                                          Dim forn As ListView = Tela.Campo(f, "lvEquipFornecedor")
                                                          Dim cmb As ComboBox = Tela.Campo(f, "cmbAssistencia")
                                                          ' Item text is the equipment id with five digits,
                                                          ' and subitem 5 is the reclamacao_equipamento id.
                                                          ' Only 7512, which has no supplier, is available.
                                                          ' The first Button1 click below comes with no
                                                          ' assistance chosen and is refused.
                                                          disponiveis = disp.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & "|" & i.SubItems(5).Text).ToArray()
                                                          ' Sem assistência, sem equipamento marcado, e com a data antes da solicitação.
                                                          Tela.Clicar(f, "Button1")
                                                          ' Index 1 is 7602, the supplier stored below. The
                                                          ' next click is refused because nothing is checked.
                                                          cmb.SelectedIndex = 1
                                                          Tela.Clicar(f, "Button1")
                                                          disp.Items(0).Checked = True
                                                          ' 31/05 is before the OS date of 01/06/2024 10:00,
                                                          ' which gives the third refusal.
                                                          CType(Tela.Campo(f, "txtDataRecebido"), DateTimePicker).Value = New Date(2024, 5, 31)
                                                          Tela.Clicar(f, "Button1")
                                                          CType(Tela.Campo(f, "txtDataRecebido"), DateTimePicker).Value = New Date(2024, 6, 5, 14, 0, 0)
                                                          Tela.Clicar(f, "Button1")
                                                          ' Read before btSalvar, because linking writes the
                                                          ' supplier and the date at once.
                                                          vinculados = amb.Valor("SELECT `id`, `id_fornecedor`, `descricao_fornecedor`, `data_encaminhamento` FROM `reclamacao_equipamento` WHERE `id` = 7512")
                                                          ' Desvincula o que já estava na assistência.
                                                          forn.Items.Cast(Of ListViewItem).Single(Function(i) i.SubItems(5).Text = "7511").Checked = True
                                                          ' 7511 is in the supplier list because it is already
                                                          ' at 7601. Button2 unlinks it, setting id_fornecedor
                                                          ' to 0 and the name to empty.
                                                          Tela.Clicar(f, "Button2")
                                                          ' Writes the ENCAMINHAMENTO_AVALIACAO comunicação
                                                          ' and the OS history line.
                                                          Tela.Clicar(f, "btSalvar")
                                                          impresso = Mostrados(tela, Sub() Tela.Clicar(f, "btImprimir"))
                                                          Tela.Clicar(f, "btFechar")
                                                      End Sub)
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          ' Como o item Envio de Equip. p/ Avaliação da lista de OS (ShowDialog, com ela como form pai).
                          Dim lista As New Form
                          ' The same form is passed as the constructor's parent and as the dialog
                          ' owner.
                          Tela.Mostrar(New frmDanoEletricoEncAssistencia(lista, CLng(Os), 1, 7501, 7502), True, lista)
                      End Sub)
        Assert.Equal({"00752|7512"}, disponiveis)
        Assert.Equal({"É necessário selecionar uma Assistência Técnica antes de continuar.", "Pelo menos um Equipamento precisa estar marcado para continuar.",
                      "A data do encaminhamento não pode ser menor que a data da solicitação da reclamação!", "Comunicação de Encaminhamento salva com sucesso."}, tela.Mensagens)
        Assert.Equal("7512" & vbTab & "7602" & vbTab & "OFICINA U" & vbTab & "2024-06-05 14:00:00", vinculados)
        ' Rows ordered by id: 7511 unlinked, 7512 at 7602.
        Assert.Equal("0" & vbTab & vbLf & "7602" & vbTab & "OFICINA U", amb.Valor("SELECT `id_fornecedor`, `descricao_fornecedor` FROM `reclamacao_equipamento` WHERE `protocolo` = " & Os & " ORDER BY `id`"))
        Assert.Equal("ENCAMINHAMENTO_AVALIACAO" & vbTab & "1" & vbTab & "7502" & vbTab & "PEDRO QUEIMADO" & vbTab & "20.08" & vbTab & "QUEIMOU NA TEMPESTADE",
                     amb.Valor("SELECT `tipo_origem`, `protocolo_sub`, `id_uc`, `nome_uc`, `id_class_comercial`, `historico` FROM `comunicacao` WHERE `protocolo` = " & Os))
        Assert.Equal("EncaminhamentoAvaliacao.rpt", impresso)
        Assert.Contains("Comunicação de Encaminhamento para Avaliação código", amb.Valor("SELECT `historico` FROM `os_historico` WHERE `id_atendimento` = " & Os))
    End Sub

    ''' <summary>
    ''' Delivery form: an empty receiver, no item checked, a successful save, then deletion.
    ''' </summary>
    <Fact>
    Public Sub RecebimentoPelaAssistenciaGravaEApagaADataDeEntrega()
        Dim tela As New Tela
        Dim gravado As String = "", lista As String() = Nothing
        tela.AoAbrir("frmDanoEletricoInfoEntrega", Sub(f)
                                                       ' Only 7511 has an assistance in this test, so the
                                                       ' list holds one item.
                                                       Dim lv As ListView = Tela.Campo(f, "lvEquipamento")
                                                       ' Cleared first, so the save reports the missing
                                                       ' field.
                                                       Tela.Campo(f, "txtRecebido").Text = ""
                                                       Tela.Clicar(f, "btSalvar")
                                                       Tela.Campo(f, "txtRecebido").Text = "JOSE DA OFICINA"
                                                       ' The receiver is filled but the only item is
                                                       ' unchecked.
                                                       lv.Items(0).Checked = False
                                                       Tela.Clicar(f, "btSalvar")
                                                       lv.Items(0).Checked = True
                                                       ' The delivery date is written together with the
                                                       ' receiver's name.
                                                       CType(Tela.Campo(f, "txtDataRecebido"), DateTimePicker).Value = New Date(2024, 6, 6, 15, 30, 0)
                                                       Tela.Clicar(f, "btSalvar")
                                                       ' Subitems 6 and 7 are the encaminhamento date
                                                       ' 03/06/2024 and the new entrega date 06/06/2024,
                                                       ' without times.
                                                       lista = lv.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & "|" & i.SubItems(6).Text & "|" & i.SubItems(7).Text).ToArray()
                                                       gravado = amb.Valor("SELECT `data_entrega`, `responsavel_entrega` FROM `reclamacao_equipamento` WHERE `id` = 7511")
                                                       ' Clears the delivery date, receiver and user. It
                                                       ' reports with the same "Registro salvo" text, the
                                                       ' fourth message.
                                                       Tela.Clicar(f, "btExcluir")
                                                       Tela.Clicar(f, "btFechar")
                                                   End Sub)
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          Tela.Mostrar(New frmDanoEletricoInfoEntrega(CDbl(Os), 1), True)
                      End Sub)
        Assert.Equal(4, tela.Mensagens.Count)
        Assert.StartsWith("Preencha o(s) campo(s) a seguir:", tela.Mensagens(0))
        Assert.Equal({"Pelo menos um equipamento deve estar marcado antes de salvar.", "Registro salvo com sucesso.", "Registro salvo com sucesso."}, tela.Mensagens.Skip(1))
        Assert.Equal({"00751|03/06/2024|06/06/2024"}, lista)
        Assert.Equal("2024-06-06 15:30:00" & vbTab & "JOSE DA OFICINA", gravado)
        ' The receiver becomes empty text; the other two become NULL.
        Assert.Equal("NULL" & vbTab & vbTab & "NULL", amb.Valor("SELECT `data_entrega`, `responsavel_entrega`, `id_usuario_entrega` FROM `reclamacao_equipamento` WHERE `id` = 7511"))
        Assert.Equal({"Informação de Entrega de Equipamento na Assistência incluída.", "Informação de Entrega de Equipamento na Assistência excluída."},
                     amb.Valor("SELECT `historico` FROM `os_historico` WHERE `id_atendimento` = " & Os & " ORDER BY `id`").Split(ControlChars.Lf))
    End Sub

    ''' <summary>
    ''' Motivo form: a required field, the lookup, save and delete, then a disabled save once the
    ''' conclusion is procedente.
    ''' </summary>
    <Fact>
    Public Sub MotivoDoIndeferimentoSeGravaEExcluiSoNaReclamacaoImprocedente()
        ' The conclusion has procedente 0, so the form accepts a motivo. Motivo 7 is the only row
        ' the lookup can find.
        amb.Valor("DELETE FROM `motivo_indeferimento`; INSERT INTO `motivo_indeferimento` (`id`, `descricao`, `id_aneel`) VALUES (7, 'SEM NEXO CAUSAL', 22);" &
                  "INSERT INTO `os_conclusao` (`id`, `id_sub`, `data`, `procedente`) VALUES (" & Os & ", 1, '2024-06-20 10:00:00', 0)")
        Dim tela As New Tela
        Dim gravado As String = "", procedente As Boolean = True
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          Dim f = Tela.Mostrar(New frmDanoEletricoMotivosIndeferimento(Os, 1))
                          ' Saved before btNovo, which gives the missing-fields message.
                          Tela.Clicar(f, "btSalvar")
                          Tela.Clicar(f, "btNovo")
                          Tela.Clicar(f, "btPesquisarMotivoIndeferimentor")
                          ' Searches the lookup for "nexo", and the next line picks its first
                          ' result.
                          Tela.Pesquisar("nexo", 2)
                          Tela.Escolher(0)
                          Tela.Clicar(f, "btSalvar")
                          ' The motivo id, its id_aneel and its description are copied into the OS
                          ' record.
                          gravado = amb.Valor("SELECT `id_motivo_indeferimento`, `id_aneel_motivo_indeferimento`, `descricao_motivo_indeferimento` FROM `dano_eletrico_motivo_indeferimento` WHERE `id` = " & Os)
                          ' Deletes the record just saved.
                          Tela.Clicar(f, "btCancelar")
                          f.Close()
                          ' The same OS is now procedente, and the reopened form disables
                          ' btSalvar.
                          amb.Valor("UPDATE `os_conclusao` SET `procedente` = 1 WHERE `id` = " & Os)
                          f = Tela.Mostrar(New frmDanoEletricoMotivosIndeferimento(Os, 1))
                          procedente = Tela.Campo(f, "btSalvar").Enabled
                          f.Close()
                      End Sub)
        Assert.Equal(3, tela.Mensagens.Count)
        Assert.StartsWith("Preencha o(s) campo(s) a seguir:", tela.Mensagens(0))
        Assert.Equal({"Motivo do indeferimento registrado com sucesso.", "Motivo do indeferimento excluído com sucesso!"}, tela.Mensagens.Skip(1))
        Assert.Equal("7" & vbTab & "22" & vbTab & "SEM NEXO CAUSAL", gravado)
        Assert.Equal("0", amb.Valor("SELECT COUNT(*) FROM `dano_eletrico_motivo_indeferimento` WHERE `id` = " & Os))
        Assert.False(procedente)
    End Sub

    ''' <summary>
    ''' Process control screen: a child step is drawn under its parent, located by controle id.
    ''' </summary>
    <Fact>
    Public Sub ControlePrincipalDesenhaOPassoFilhoAbaixoDoPaiPeloIdDoControle()
        ' Dois passos, 7701 e o filho 7702 abaixo dele (sentido 2), com ids que não começam em 1.
        amb.Valor("DELETE FROM `fx_dan_ele_controle`; DELETE FROM `fx_dan_ele_processo`;" &
                  "INSERT INTO `fx_dan_ele_controle` (`id`, `ativo`, `descricao_acao`, `descricao_informacao`) VALUES (7701, 1, 'RECEBER', 'AJUDA R'), (7702, 1, 'ANALISAR', 'AJUDA A');" &
                  "INSERT INTO `fx_dan_ele_processo` (`ativo`, `id_fx_dan_ele_controle`, `id_pai_fx_dan_ele_controle`, `question`, `sentido`) VALUES (1, 7701, NULL, NULL, NULL), (1, 7702, 7701, NULL, '2')")
        ' The seed above uses ids 7701 and 7702, with 7702's parent set to 7701.
        Dim tela As New Tela
        Dim passos As String() = Nothing
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          Dim f = Tela.Mostrar(New frmNovoDanoEletrico_ControlePrincipal)
                          Dim painel As Panel = Tela.Campo(f, "pnlPrincipal")
                          ' Only the action buttons, one per step, each written as
                          ' "text@left,top".
                          passos = painel.Controls.OfType(Of Button).Where(Function(b) b.Name.EndsWith("_btn_Acao")).Select(Function(b) b.Text & "@" & b.Left & "," & b.Top).ToArray()
                          f.Close()
                      End Sub)
        Assert.Empty(tela.Mensagens)
        ' Exactly the two seeded steps.
        Assert.Equal(2, passos.Length)
        Dim pai = passos(0).Split("@"c, ","c), filho = passos(1).Split("@"c, ","c)
        Assert.Equal({"RECEBER", "ANALISAR"}, {pai(0), filho(0)})
        ' Same column and a lower top: the child sits under its parent.
        Assert.Equal(pai(1), filho(1))
        Assert.True(CInt(filho(2)) > CInt(pai(2)))
    End Sub

    '// a OS concluída, com laudo, análise e os equipamentos encaminhados, e os prazos do 20.08
    Private Sub ConcluirOs()
        ' Leaves the OS concluded and procedente, 7511 procedente with 150.5, a laudo dated
        ' 2024-06-09 by the assistance, one análise and one history line. It also sets terms of
        ' 10, 5 and 30 days and turns protocol printing on.
        amb.Valor("UPDATE `os` SET `status` = 'Concluída', `data_conclusao` = '2024-06-20 10:00:00' WHERE `id` = " & Os & ";" &
                  "INSERT INTO `os_conclusao` (`id`, `id_sub`, `data`, `procedente`, `historico`) VALUES (" & Os & ", 1, '2024-06-20 10:00:00', 1, 'RESSARCIDO');" &
                  "UPDATE `reclamacao_equipamento` SET `tipo_procedencia` = 'PROCEDENTE', `valor_conserto` = 150.5 WHERE `id` = 7511;" &
                  "INSERT INTO `laudo_dano_eletrico` (`protocolo`, `sub_protocolo`, `id_uc`, `data`, `data_laudo_assistencia`) VALUES (" & Os & ", 1, 7502, '2024-06-10 10:00:00', '2024-06-09');" &
                  "INSERT INTO `analise_perturbacao` (`protocolo`, `sub_protocolo`, `id_uc`, `data`, `procedente`) VALUES (" & Os & ", 1, 7502, '2024-06-08 11:00:00', 1);" &
                  "INSERT INTO `os_historico` (`id_atendimento`, `id_sub`, `data`, `historico`) VALUES (" & Os & ", 1, '2024-06-20 10:00:00', 'RECLAMACAO CONCLUIDA');" &
                  "INSERT INTO `configuracoes` (`nome`, `valor`) VALUES ('atendimento.20.08.Prazo.Laudo_da_Assistencia', '10'), " &
                  "('atendimento.20.08.Prazo.Laudo_de_Comunicacao', '5'), ('atendimento.20.08.Prazo.Laudo_ate_Conclusao', '30'), ('atendimento.ImprimeProtocolo', 'S')")
    End Sub

    ''' <summary>
    ''' Visualization: the fields and terms of a concluded OS, a justification saved once, and save
    ''' disabled on an open OS.
    ''' </summary>
    <Fact>
    Public Sub VisualizacaoMostraAReclamacaoComSeusPrazosEGravaAJustificativaUmaVez()
        ConcluirOs()
        Dim tela As New Tela
        Dim campos As String() = Nothing, equipamentos As String() = Nothing, historico As Integer, salvarDepois As Boolean = True, salvarAberta As Boolean = True
        tela.AoAbrir("frmOrdemServicoVisualizacaoDanoEletrico", Sub(f)
                                                                    ' The second opening, after the status goes back to
                                                                    ' Incluída, records only whether save is enabled.
                                                                    If Tela.Texto(f, "txtStatus") <> "Concluída" Then
                                                                        salvarAberta = Tela.Campo(f, "btSalvar").Enabled
                                                                        f.Close()
                                                                        Return
                                                                    End If
                                                                    ' The expected terms trace back to the data:
                                                                    ' delivery 04/06 + 10 = 14/06/2024, laudo 09/06 + 5
                                                                    ' = 14/06/2024, laudo 09/06 + 30 = 09/07/2024.
                                                                    campos = {"txtProtocolo", "txtDescrSolicitacao", "txtNomeReclamante", "txtDataOcorrenciaEstimada", "txtConclusao", "txtStatusAnalise",
                                                                              "txtDataAnalise", "txtDataEncaminhamento", "txtDataEntregaEquip", "txtPrazoRespostaAssistencia", "txtLaudoAvaliacao",
                                                                              "txtPrazoLaudoComunicacao", "txtPrazoConclusao", "txtHistoricoConclusao"}.Select(Function(n) Tela.Texto(f, n)).ToArray()
                                                                    ' Subitems 5 and 6 are the repair value with two
                                                                    ' decimals and the procedência letter: "150,50|P"
                                                                    ' for 7511, "0,00|" with no procedência for 7512.
                                                                    equipamentos = CType(Tela.Campo(f, "lvEquipamento"), ListView).Items.Cast(Of ListViewItem).Select(Function(i) i.Text & "|" & i.SubItems(5).Text & "|" & i.SubItems(6).Text).ToArray()
                                                                    ' Only the history line that ConcluirOs inserted.
                                                                    historico = CType(Tela.Campo(f, "lvHistorico"), ListView).Items.Count
                                                                    Tela.Campo(f, "txtJustificativa").Text = "PAGO FORA DO PRAZO"
                                                                    Tela.Clicar(f, "btSalvar")
                                                                    ' After one save the button is disabled, so the
                                                                    ' justification is written once.
                                                                    salvarDepois = Tela.Campo(f, "btSalvar").Enabled
                                                                    f.Close()
                                                                End Sub)
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          ' Como o duplo clique numa 20.08 da lista de OS (ShowDialog).
                          Tela.Mostrar(New frmOrdemServicoVisualizacaoDanoEletrico(CLng(Os), 1), True)
                          ' Back to Incluída, so the second opening takes the early branch of the
                          ' handler.
                          amb.Valor("UPDATE `os` SET `status` = 'Incluída' WHERE `id` = " & Os)
                          Tela.Mostrar(New frmOrdemServicoVisualizacaoDanoEletrico(CLng(Os), 1), True)
                      End Sub)
        Assert.Equal({"OS salva com sucesso!"}, tela.Mensagens)
        Assert.Equal({Os, "20.08 - DANOS ELETRICOS", "PEDRO QUEIMADO", "30/05/2024 22:00:00", "20/06/2024 10:00:00", "PROCEDENTE", "08/06/2024 11:00:00",
                      "03/06/2024 08:00:00", "04/06/2024 09:00:00", "14/06/2024", "09/06/2024 00:00:00", "14/06/2024", "09/07/2024", "RESSARCIDO"}, campos)
        Assert.Equal({"00751|150,50|P", "00752|0,00|"}, equipamentos)
        Assert.Equal(1, historico)
        Assert.False(salvarDepois)
        Assert.False(salvarAberta)
        Assert.Equal("PAGO FORA DO PRAZO", amb.Valor("SELECT `justificativa` FROM `os_conclusao` WHERE `id` = " & Os))
    End Sub

    ''' <summary>
    ''' PDF button with its target file locked: both the visualization and the análise form show a
    ''' message instead of closing.
    ''' </summary>
    <Fact>
    Public Sub PdfDaAnaliseAindaAbertoNoVisualizadorAvisaEmVezDeFecharATela()
        ConcluirOs()
        ' Id of the análise that ConcluirOs inserted.
        Dim analise = amb.Valor("SELECT `id` FROM `analise_perturbacao` WHERE `protocolo` = " & Os)
        amb.Valor("UPDATE `analise_perturbacao` SET `data_solicitacao` = `data`, `data_inicio` = `data`, `data_fim` = `data`, `id_colaborador` = 0, `id_causa` = 0, `id_servico` = 0 WHERE `id` = " & analise)
        ' The archived PDF that the buttons write out to disk.
        Ambiente.Sql("INSERT INTO `documento` (`id_registro`, `nome_tabela`, `tipo_documento`, `imagem`) VALUES (" & analise & ", 'analise_perturbacao', 'PDF', '%PDF-1.4 ANALISE')", amb.Banco("arquivamento"))
        ' O visualizador do primeiro clique ainda com o arquivo aberto.
        Dim arquivo = Path.Combine(Path.GetDirectoryName(GetType(frmOrdemServicoVisualizacaoDanoEletrico).Assembly.Location), analise & ".PDF")
        Dim tela As New Tela
        tela.AoAbrir("frmOrdemServicoVisualizacaoDanoEletrico", Sub(f)
                                                                    Tela.Clicar(f, "btnPdf")
                                                                    f.Close()
                                                                End Sub)
        Try
            ' The file beside the assembly, named after the análise id, is held open with no
            ' sharing for the whole run, so writing the PDF there fails.
            Using aberto As New FileStream(arquivo, FileMode.Create, FileAccess.ReadWrite, FileShare.None)
                tela.Executar(Sub()
                                  amb.UsarEmpresa()
                                  Tela.Mostrar(New frmOrdemServicoVisualizacaoDanoEletrico(CLng(Os), 1), True)
                                  ' E o botão PDF da própria análise, aberta pela pesquisa, que grava o mesmo arquivo.
                                  Dim f = Tela.Mostrar(New frmDanoEletricoAnalisePerturbacaoPeriodo(Os, 1))
                                  ' Loads the análise by id, as choosing it in the search does.
                                  f.Localizar(analise)
                                  Tela.Clicar(f, "btnPdf")
                                  f.Close()
                              End Sub)
            End Using
        Finally
            ' Removes the file even when an assertion inside failed.
            File.Delete(arquivo)
        End Try
        Assert.Equal(2, tela.Mensagens.Count)
        ' One message per button, both the attachment error.
        Assert.All(tela.Mensagens, Sub(m) Assert.StartsWith("Erro Abrir Anexo: ", m))
    End Sub

    ''' <summary>
    ''' The same two buttons with the file free. Here opening the written PDF fails instead.
    ''' </summary>
    <Fact>
    Public Sub PdfDaAnaliseSemProgramaQueOAbraAvisaEmVezDeFecharATela()
        ConcluirOs()
        Dim analise = amb.Valor("SELECT `id` FROM `analise_perturbacao` WHERE `protocolo` = " & Os)
        amb.Valor("UPDATE `analise_perturbacao` SET `data_solicitacao` = `data`, `data_inicio` = `data`, `data_fim` = `data`, `id_colaborador` = 0, `id_causa` = 0, `id_servico` = 0 WHERE `id` = " & analise)
        Ambiente.Sql("INSERT INTO `documento` (`id_registro`, `nome_tabela`, `tipo_documento`, `imagem`) VALUES (" & analise & ", 'analise_perturbacao', 'PDF', '%PDF-1.4 ANALISE')", amb.Banco("arquivamento"))
        ' Nenhum programa desta máquina abre o PDF (o Mono não acha com que abrir).
        Dim tela As New Tela
        ' As in the test above, the visualization's PDF button is clicked and the form closed.
        tela.AoAbrir("frmOrdemServicoVisualizacaoDanoEletrico", Sub(f)
                                                                    Tela.Clicar(f, "btnPdf")
                                                                    f.Close()
                                                                End Sub)
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          Tela.Mostrar(New frmOrdemServicoVisualizacaoDanoEletrico(CLng(Os), 1), True)
                          ' E o botão PDF da própria análise, aberta pela pesquisa.
                          Dim f = Tela.Mostrar(New frmDanoEletricoAnalisePerturbacaoPeriodo(Os, 1))
                          f.Localizar(analise)
                          Tela.Clicar(f, "btnPdf")
                          f.Close()
                      End Sub)
        Assert.Equal(2, tela.Mensagens.Count)
        Assert.All(tela.Mensagens, Sub(m) Assert.StartsWith("Erro Abrir Anexo: ", m))
    End Sub

    ''' <summary>
    ''' Reprint menu of the visualization: what each item shows before and after conclusion.
    ''' </summary>
    <Fact>
    Public Sub MenuDeReimpressaoDaVisualizacaoMostraCadaDocumentoDaReclamacao()
        Dim tela As New Tela
        Dim antes As New List(Of String), depois As New List(Of String)
        ' Clicks each submenu item in turn and records its name, the reports it showed and any
        ' messages it raised, then closes the form.
        Dim reimprimir = Sub(f As Form, feitos As List(Of String))
                             Dim menu As ToolStripDropDownItem = Tela.Campo(f, "tsbUrgenciaEmergencia")
                             ' The items are copied to a list before the clicks start.
                             For Each item In menu.DropDownItems.OfType(Of ToolStripMenuItem).ToList()
                                 ' The message count is taken first, so only this item's messages
                                 ' are appended.
                                 Dim mensagens = tela.Mensagens.Count
                                 Dim nomes = Mostrados(tela, Sub() item.PerformClick())
                                 feitos.Add(item.Name & ": " & nomes & String.Concat(tela.Mensagens.Skip(mensagens)))
                             Next
                             f.Close()
                         End Sub
        ' The first opening fills antes. Once antes has entries, the second opening fills depois.
        tela.AoAbrir("frmOrdemServicoVisualizacaoDanoEletrico", Sub(f) reimprimir(f, If(antes.Count = 0, antes, depois)))
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          ' Aberta, sem encaminhamento nem conclusão, e depois concluída.
                          amb.Valor("UPDATE `reclamacao_equipamento` SET `data_encaminhamento` = NULL")
                          ' First opening: no equipment encaminhado, no laudo, análise or
                          ' conclusion.
                          Tela.Mostrar(New frmOrdemServicoVisualizacaoDanoEletrico(CLng(Os), 1), True)
                          amb.Valor("UPDATE `reclamacao_equipamento` SET `data_encaminhamento` = '2024-06-03 08:00:00' WHERE `id` = 7511")
                          ' Laudo, análise, conclusion and protocol printing now exist.
                          ConcluirOs()
                          Tela.Mostrar(New frmOrdemServicoVisualizacaoDanoEletrico(CLng(Os), 1), True)
                      End Sub)
        ' Before conclusion, while atendimento.ImprimeProtocolo was absent, mnuProcoloAtendimento
        ' showed no report and raised no message.
        Assert.Equal({"mnuReclamacao: Reclamacao.rpt", "mnuOrdemServico: OrdemServico.rpt", "mnuAnalisePerturbacaoPeriodo: Sem registros para imprimir!",
                      "mnuEnvioEquipAvalia: Os equipamentos ainda não foram encaminhados para avaliação!", "mnuLaudo: Sem registros para imprimir!",
                      "mnuConclusaoOs: A reclamação ainda não foi concluída!", "HistóricoOSToolStripMenuItem: HistoricoCompletoOS.rpt", "mnuProcoloAtendimento: "}, antes.ToArray())
        ' After conclusion, every item prints; mnuConclusaoOs shows Reclamacao.rpt.
        Assert.Equal({"mnuReclamacao: Reclamacao.rpt", "mnuOrdemServico: OrdemServico.rpt", "mnuAnalisePerturbacaoPeriodo: AnalisePerturbacao.rpt",
                      "mnuEnvioEquipAvalia: EncaminhamentoAvaliacao.rpt", "mnuLaudo: ConclusaoEncaminhamento.rpt", "mnuConclusaoOs: Reclamacao.rpt",
                      "HistóricoOSToolStripMenuItem: HistoricoCompletoOS.rpt", "mnuProcoloAtendimento: ProtocoloAtendimento.rpt"}, depois)
    End Sub

End Class
