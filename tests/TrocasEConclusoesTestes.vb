Imports Modulos

''' <summary>
''' Telas sem classe de testes própria: a troca de medidor (30.10, frmAtendimentoMedidor) e a troca de situação (30.12.14,
''' frmOrdemServicoTrocaSituacao), abertas como o atendimento comercial as abre, sobre o consumidor 7601 e a unidade 7602
''' (ligada, medidor 7603); as conclusões de desligamento e de substituição de ramal, abertas como a lista de OS as abre.
''' </summary>
<Collection("MelreLia")>
Public Class TrocasEConclusoesTestes
    Implements IDisposable

    ''' <summary>
    ''' The shared environment arrives through the constructor from the "MelreLia" collection. Every
    ''' query, the company setup and the modal helper in these tests go through it.
    ''' </summary>
    Private ReadOnly amb As Ambiente
    ''' <summary>
    ''' These are the two protocols the tests open. They are spliced unquoted into the IN lists
    ''' below so that the constructor can clear OS and agenda rows left under them by an earlier
    ''' run.
    ''' </summary>
    Private Const Protocolos As String = "2024121001, 2024121002"

    ''' <summary>
    ''' xUnit builds a new instance for each Fact, so this seeding runs before every test. The meter
    ''' goes into the integration's "medicao" database and everything else goes into the main
    ''' schema.
    ''' </summary>
    Public Sub New(amb As Ambiente)
        Me.amb = amb
        ' Meter 7603 is the one that unit 7602 points to through `id_medidor`. It has five digits
        ' and a last reading of 321.
        Ambiente.Sql("INSERT INTO `medidor` (`id`, `numero`, `descricao_tipo_fase`, `numero_digitos`, `ultima_leitura_kwh`) VALUES (7603, 'MED-7603', 'M', 5, 321)", amb.Integracao("medicao"))
        ' Each insert is preceded by a delete of the same fixed ids, so the rows can be reinserted
        ' on every run. The unit starts in situation 'L', which the situation tests expect either
        ' to keep or to change to 'D'.
        Ambiente.Sql("DELETE FROM `classificacao_comercial` WHERE `id` IN ('30.10', '30.12.14'); DELETE FROM `medidor_motivo` WHERE `id` = 761;" &
                     "INSERT INTO `classificacao_comercial` (`id`, `descricao`) VALUES ('30.10', 'TROCA DE MEDIDOR'), ('30.12.14', 'TROCA DE SITUACAO');" &
                     "INSERT INTO `medidor_motivo` (`id`, `descricao`, `tipo`) VALUES (761, 'MEDIDOR QUEIMADO', 'Troca');" &
                     "DELETE FROM `consumidor` WHERE `id` = 7601; DELETE FROM `uc` WHERE `id` = 7602;" &
                     "INSERT INTO `consumidor` (`id`, `nome`) VALUES (7601, 'ANTONIO TROCADO');" &
                     "INSERT INTO `uc` (`id`, `id_consumidor`, `nome`, `endereco`, `situacao`, `id_medidor`) VALUES (7602, 7601, 'ANTONIO TROCADO', 'RUA DA TROCA', 'L', 7603);" &
                     "DELETE FROM `os` WHERE `id` IN (" & Protocolos & "); DELETE FROM `os_agenda` WHERE `protocolo` IN (" & Protocolos & ")", amb.Esquema)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' This undoes the print setting that only the meter test turns on. It also removes every
        ' OS of unit 7602, including the one inserted by hand for the refusal scenario.
        amb.Valor("DELETE FROM `configuracoes` WHERE `nome` = 'os.abertura.imprimirDocumentos'; DELETE FROM `os` WHERE `id_uc` = 7602")
    End Sub

    <Fact>
    Public Sub TrocaDeMedidorAgendaEImprimeAOSQueAbriu()
        ' With this setting at 'S', saving also prints. The test then expects one modal report and
        ' two non-modal ones.
        amb.Valor("INSERT INTO `configuracoes` (`nome`, `valor`) VALUES ('os.abertura.imprimirDocumentos', 'S')")
        Dim tela As New Tela
        ' `confirmacoes` receives the text of each box answered Yes. `naoModais` receives the
        ' reports still open after saving.
        Dim confirmacoes As New List(Of String)
        Dim naoModais As New List(Of String)
        ' This runs once frmAtendimentoMedidor is the innermost modal. Tela posts it with
        ' BeginInvoke, so the timer keeps answering the boxes that btSalvar opens.
        tela.AoAbrir("frmAtendimentoMedidor", Sub(f)
                                                  CType(Tela.Campo(f, "cmbMotivo"), ComboBox).SelectedIndex = 0
                                                  CType(Tela.Campo(f, "chkData"), CheckBox).Checked = True
                                                  ' This must come before the click. The next box, the
                                                  ' save confirmation, is then answered Yes once and
                                                  ' its text recorded; any later box gets OK and goes
                                                  ' to Mensagens.
                                                  Tela.ResponderSim(confirmacoes)
                                                  Tela.Clicar(f, "btSalvar")
                                                  ' The non-modal reports are read here, while they
                                                  ' are still open before cancelling. Each one is
                                                  ' recorded as its report name plus the sub_protocolo
                                                  ' of its first data row.
                                                  naoModais.AddRange(Application.OpenForms.OfType(Of Apoio.UI.frmRelatorio)().Where(Function(r) r.Visible).Select(Function(r) r.cryRpt.Name & " " & Convert.ToString(r.cryRpt.Data.Tables(0).Rows(0)("sub_protocolo"))))
                                                  ' Impressos os documentos, a tela fica só para fechar.
                                                  Tela.Clicar(f, "btCancelar")
                                              End Sub)
        ' Executar blocks until the body ends. ShowDialog inside it returns only after the
        ' action's btCancelar closes the form.
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          ' Como o menu 30.10 do atendimento comercial.
                          Tela.Mostrar(New frmAtendimentoMedidor("2024121001", Left("30.10 - Troca de Medidor", 5), "", "7601", "7602", "U"), True)
                      End Sub)
        ' `s` is the sub-id that saving gave OS 2024121001. The agenda row and every report must
        ' carry this same value.
        Dim s = amb.Valor("SELECT `id_sub` FROM `os` WHERE `id` = 2024121001")
        Assert.Empty(tela.Mensagens)
        Assert.Equal({"Deseja salvar os dados?"}, confirmacoes)
        Assert.Equal(s, amb.Valor("SELECT `sub_protocolo` FROM `os_agenda` WHERE `protocolo` = 2024121001"))
        ' Exactly one report was opened modally and then cancelled and kept by Tela: the service
        ' order.
        Dim ordem = Assert.Single(tela.Relatorios)
        Assert.Equal({"OrdemServico.rpt", s}, {ordem.Name, Convert.ToString(ordem.Data.Tables(0).Rows(0)("sub_protocolo"))})
        Assert.Equal({"croquiOS.rpt.rpt " & s, "relAcompanhamentoTrocaMedidor.rpt " & s}, naoModais)
    End Sub

    <Fact>
    Public Sub TrocaDeSituacaoConcluiAOSQueAbreERecusaComOutraAberta()
        ' This is a factory, so the success run and the refusal run each get a new form with the
        ' same arguments.
        Dim nova = Function() New frmOrdemServicoTrocaSituacao("2024121002", "30.12.14", "7601", "7602", 0, "U", "U")
        Dim confirmacoes As New List(Of String)
        Dim salvar = amb.AbrirModal(nova, Sub(f)
                                              ' Index 1 picks the second situation. The assertions
                                              ' below expect it to move the unit from 'L' to 'D'.
                                              CType(Tela.Campo(f, "cmbSituacao"), ComboBox).SelectedIndex = 1
                                              Tela.Campo(f, "txtObs").Text = "PEDIDO DO CONSUMIDOR"
                                              Tela.ResponderSim(confirmacoes)
                                              Tela.Clicar(f, "btSalvar")
                                          End Sub)
        Assert.Equal({"Alteração realizada com sucesso."}, salvar)
        Assert.Equal({"Deseja salvar os dados?"}, confirmacoes)
        Assert.Equal("D", amb.Valor("SELECT `situacao` FROM `uc` WHERE `id` = 7602"))
        ' The expected value joins three columns with tabs. The last column is 1 because the
        ' conclusion date is filled.
        Assert.Equal("Concluída" & vbTab & "Aprovada" & vbTab & "1", amb.Valor("SELECT `status`, `status_sub`, `data_conclusao` IS NOT NULL FROM `os` WHERE `id` = 2024121002"))

        ' Com outra OS aberta na unidade, a tela aberta como o atendimento a abre (ShowDialog com dono) avisa e fecha.
        amb.Valor("INSERT INTO `os` (`id`, `id_sub`, `id_uc`, `id_class_comercial`, `status`) VALUES (2024121002, 9, 7602, '30.03', 'Incluída')")
        ' A separate Tela keeps the refusal's messages apart from the first run's.
        Dim recusa As New Tela
        recusa.Executar(Sub()
                            amb.UsarEmpresa()
                            ' No action is registered here. The form is expected to warn on its
                            ' own, and that box is answered OK and lands in Mensagens.
                            Tela.Mostrar(nova(), True)
                        End Sub)
        Assert.Equal({"Não pode ser executado a TROCA DE SITUACAO, há outras O.S. abertas para esta unidade consumidora."}, recusa.Mensagens)
    End Sub

    <Fact>
    Public Sub TrocaDeSituacaoQueOBancoRecusaNaoGravaNada()
        ' Recusada a nova situação da unidade, a conclusão ou a abertura da OS, nada mais fica gravado e não se diz sucesso.
        For Each caso In {New String() {"2024121004", "BEFORE UPDATE ON `uc`", "Situacao recusada"},
                          New String() {"2024121005", "BEFORE INSERT ON `os_conclusao`", "Conclusao recusada"},
                          New String() {"2024121006", "BEFORE INSERT ON `os`", "OS recusada"}}
            ' A trigger with SQLSTATE 45000 rejects every row of one table. Across the three
            ' cases, the unit update, the conclusion insert and the OS insert fail in turn.
            Ambiente.Sql("CREATE TRIGGER `t_recusa` " & caso(1) & " FOR EACH ROW SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = '" & caso(2) & "'", amb.Esquema)
            ' `salvar` is declared outside the Try so the assertions after Finally can read it.
            Dim salvar As List(Of String)
            Try
                salvar = amb.AbrirModal(Function() New frmOrdemServicoTrocaSituacao(caso(0), "30.12.14", "7601", "7602", 0, "U", "U"),
                                        Sub(f)
                                            CType(Tela.Campo(f, "cmbSituacao"), ComboBox).SelectedIndex = 1
                                            Tela.Campo(f, "txtObs").Text = "PEDIDO DO CONSUMIDOR"
                                            ' An empty list still answers the confirmation Yes;
                                            ' its text is simply not checked.
                                            Tela.ResponderSim(New List(Of String))
                                            Tela.Clicar(f, "btSalvar")
                                        End Sub)
            Finally
                ' Finally drops the trigger even if the form run throws, so the next case does not
                ' inherit the block.
                Ambiente.Sql("DROP TRIGGER IF EXISTS `t_recusa`", amb.Esquema)
            End Try
            ' The database's message reaches the user prefixed with "Erro: ", followed by the
            ' notice that nothing was written.
            Assert.Equal({"Erro: " & caso(2), "Ocorreu um erro ao realizar a alteração, nenhuma alteração foi gravada."}, salvar)
            Assert.Equal("L", amb.Valor("SELECT `situacao` FROM `uc` WHERE `id` = 7602"))
            ' CONCAT turns both counts into a single value. "0 0" means neither the OS nor its
            ' conclusion survived.
            Assert.Equal("0 0", amb.Valor("SELECT CONCAT((SELECT COUNT(*) FROM `os` WHERE `id` = " & caso(0) & "), ' ', (SELECT COUNT(*) FROM `os_conclusao` WHERE `id` = " & caso(0) & "))"))
            ' Even a refused save leaves these two events for the protocol, in this order.
            Assert.Equal("30.12.14 I,30.12.14 F", amb.Eventos(caso(0)))
        Next
    End Sub

    <Fact>
    Public Sub ConclusoesFechamDepoisDaListaQueAsAbriu()
        Dim tela As New Tela
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          ' Each conclusion form is shown non-modally under a throwaway owner, as
                          ' the OS list opens it.
                          For Each conclusao As Form In {New frmDesligamentoPedidoConclusao(2024121003, 1), New frmOrdemServicoConclusaoSubstRamal(2024121003, 1)}
                              ' Abertas com dono, como a lista de OS as abre; a lista fecha primeiro.
                              Dim lista As New Form
                              lista.Show()
                              conclusao.Show(lista)
                              ' Closing the owner first is the order under test, and the
                              ' conclusion must still close cleanly afterwards.
                              lista.Close()
                              conclusao.Close()
                              ' Closing a non-modal form disposes it, so IsDisposed shows the
                              ' close went through. It is checked inside the body because Tela
                              ' disposes everything at the end.
                              Assert.True(conclusao.IsDisposed)
                          Next
                      End Sub)
    End Sub

End Class
