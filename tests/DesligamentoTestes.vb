Imports Modulos

''' <summary>
''' 30.03 (frmDesligamentoPedido) e 30.12.06 (frmDesligamentoProgramado), abertos como o atendimento comercial os
''' abre (os textos das caixas da tela, ShowDialog), sobre um consumidor e uma unidade com medidor dos testes; as
''' conclusões abertas como a lista de OS as abre (New com protocolo e sub-protocolo, Show com dono).
''' </summary>
<Collection("MelreLia")>
Public Class DesligamentoTestes
    Implements IDisposable

    ''' <summary>
    ''' Shared test environment received through the constructor; every SQL call in this class goes
    ''' through it or through its schema and integration connections.
    ''' </summary>
    Private ReadOnly amb As Ambiente
    ''' <summary>
    ''' One protocol per test, so the setup can clear the OS, OS history and service records of all
    ''' four before any test runs, and no test sees rows left by another.
    ''' </summary>
    Private Const Protocolos As String = "2024080101, 2024080102, 2024080103, 2024080104"

    ' O consumidor 7301 e a unidade 7302 (ligada, medidor 7303), os serviços e o que as conclusões leem nos bancos
    ' da medição (medidor) e dos veículos (equipes).
    Public Sub New(amb As Ambiente)
        Me.amb = amb
        amb.Integracao("veiculos")
        ' Meter 7303 is the one unit 7302 points to through id_medidor; its number MED-7303 is
        ' what both conclusion screens are expected to show in txtNrMedidor.
        Ambiente.Sql("INSERT INTO `medidor` (`id`, `numero`, `modelo`, `descricao_fabricante`, `descricao_tipo_fase`, `numero_digitos`, `const_kwh`, `ultima_leitura_kwh`) " &
                     "VALUES (7303, 'MED-7303', 'M1', 'FABRICANTE D', 'M', 5, 1, 1234)", amb.Integracao("medicao"))
        ' Every row is deleted before it is inserted, so the setup can be repeated on the same
        ' schema. Deadlines 3 and 2 are the urban ones the conclusions show in txtPrazo for type
        ' "U". Removing both print settings leaves printing off unless a test turns it on.
        Ambiente.Sql("DELETE FROM `classificacao_comercial` WHERE `id` IN ('30.03', '30.12.06');" &
                     "INSERT INTO `classificacao_comercial` (`id`, `descricao`, `prazo_urbano`, `prazo_rural`) VALUES " &
                     "('30.03', 'DESLIGAMENTO A PEDIDO', 3, 5), ('30.12.06', 'DESLIGAMENTO PROGRAMADO', 2, 4);" &
                     "DELETE FROM `consumidor` WHERE `id` = 7301; DELETE FROM `uc` WHERE `id` = 7302;" &
                     "INSERT INTO `consumidor` (`id`, `nome`, `cpf_cnpj`, `email`, `telefone`) VALUES (7301, 'JOAO DESLIGADO', '123.456.789-00', 'joao@t.com', '1133334444');" &
                     "INSERT INTO `uc` (`id`, `id_consumidor`, `nome`, `endereco`, `bairro`, `cidade`, `zlc`, `grupo`, `situacao`, `id_medidor`) VALUES " &
                     "(7302, 7301, 'JOAO DESLIGADO', 'RUA DO PEDIDO', 'CENTRO', 'CIDADE DOS TESTES', '01.002.0009', 'B', 'L', 7303);" &
                     "DELETE FROM `configuracoes` WHERE `nome` IN ('atendimento.ImprimeProtocolo', 'os.abertura.imprimirDocumentos');" &
                     "DELETE FROM `os` WHERE `id` IN (" & Protocolos & "); DELETE FROM `os_historico` WHERE `id_atendimento` IN (" & Protocolos & ");" &
                     "DELETE FROM `atendimento_comercial` WHERE `protocolo` IN (" & Protocolos & ")", amb.Esquema)
    End Sub

    ''' <summary>
    ''' Removes the print settings again so a later test does not inherit 'S', and puts unit 7302
    ''' back to 'L' whatever state a test left it in.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Ambiente.Sql("DELETE FROM `configuracoes` WHERE `nome` IN ('atendimento.ImprimeProtocolo', 'os.abertura.imprimirDocumentos');" &
                     "UPDATE `uc` SET `situacao` = 'L' WHERE `id` = 7302", amb.Esquema)
    End Sub

    '// abre a tela (Ambiente.AbrirModal) com a unidade nesta situação; devolve as mensagens
    Private Function Abrir(situacao As String, criar As Func(Of Form), Optional acao As Action(Of Form) = Nothing) As List(Of String)
        amb.Valor("UPDATE `uc` SET `situacao` = '" & situacao & "' WHERE `id` = 7302")
        Try
            ' When acao is Nothing the form gets no input, so the returned list holds only what it
            ' shows on its own, such as the refusal for a unit in the wrong situation.
            Return amb.AbrirModal(criar, acao)
        Finally
            ' Runs even if AbrirModal throws, so the next call in the same test starts from a
            ' connected unit.
            amb.Valor("UPDATE `uc` SET `situacao` = 'L' WHERE `id` = 7302")
        End Try
    End Function

    <Fact>
    Public Sub DesligamentoPedidoAbreAOSQueAConclusaoLe()
        ' Turns on printing of both the protocol and the service order, which is why two reports
        ' are expected at the end; Dispose removes these rows.
        amb.Valor("INSERT INTO `configuracoes` (`nome`, `valor`) VALUES ('atendimento.ImprimeProtocolo', 'S'), ('os.abertura.imprimirDocumentos', 'S')")
        Dim tela As New Tela
        Dim confirmacoes As New List(Of String)
        Dim situacao As String = ""
        ' The handler reads txtSituacao before touching anything, so it records what the screen
        ' showed for the unit as loaded. The e-mail edit is what produces the contact-change
        ' history line and the consumer update checked later.
        tela.AoAbrir("frmDesligamentoPedido", Sub(f)
                                                  situacao = Tela.Texto(f, "txtSituacao")
                                                  Tela.Campo(f, "txtObs").Text = "VAI MUDAR DE CIDADE"
                                                  Tela.Campo(f, "txtEmail").Text = "joao.novo@t.com"
                                                  ' Answers yes to the confirmation that follows and
                                                  ' collects its text into confirmacoes.
                                                  Tela.ResponderSim(confirmacoes)
                                                  Tela.Campo(f, "btSalvar").PerformClick()
                                                  ' Impressos o protocolo e a OS, a tela fica só para fechar.
                                                  Tela.Campo(f, "btCancelar").PerformClick()
                                              End Sub)
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          ' Como o menu 30.03 do atendimento comercial.
                          Dim frm = Tela.Mostrar(New frmDesligamentoPedido("2024080101", Left("30.03 - Desligamento a Pedido", 5), "01.002.0009", "7301", "7302", Left("Urbana", 1)), True)
                          ' The sub-protocol only exists once the form has saved the OS, so it is
                          ' read back from the table to open the conclusion as the OS list does.
                          Dim subProtocolo = CInt(amb.Valor("SELECT `id_sub` FROM `os` WHERE `id` = 2024080101"))
                          Dim conclusao = Tela.Mostrar(New frmDesligamentoPedidoConclusao(2024080101, subProtocolo))
                          ' Expected values and field names are paired by position. "3" is the
                          ' urban deadline of 30.03, not the rural 5, because the type is "U".
                          Assert.Equal({"2024080101", subProtocolo.ToString, "30.03", "DESLIGAMENTO A PEDIDO", "JOAO DESLIGADO", "7302", "JOAO DESLIGADO", "VAI MUDAR DE CIDADE", "3", "U", "MED-7303"},
                                       {"txtCodigo", "txtSubCodigo", "txtCodigoComercial", "txtDescrCodComercial", "txtNomeSolicitante", "txtCodigoVar", "txtDescricaoVar", "txtHistorico", "txtPrazo", "txtTI", "txtNrMedidor"}.Select(Function(n) Tela.Texto(conclusao, n)).ToArray())
                          ' Three entries, matching the three os_historico lines checked after the
                          ' run: inclusion, observation and contact change.
                          Assert.Equal(3, CType(Tela.Campo(conclusao, "lvHistorico"), ListView).Items.Count)
                          conclusao.Close()
                      End Sub)
        Assert.Empty(tela.Mensagens)
        Assert.Equal("L - Ligado", situacao)
        Assert.Equal({"Deseja salvar os dados?"}, confirmacoes)
        Assert.Equal({"ProtocoloAtendimento.rpt", "OrdemServico.rpt"}, tela.Relatorios.Select(Function(r) r.Name))
        ' One I/F pair per time the form was opened. The refusal tests open it twice and expect
        ' two pairs.
        Assert.Equal("30.03 I,30.03 F", amb.Eventos("2024080101"))
        ' Valor joins the columns of a row with tabs, so this is one row of eight columns.
        Assert.Equal("30.03" & vbTab & "DESLIGAMENTO A PEDIDO" & vbTab & "7301" & vbTab & "7302" & vbTab & "JOAO DESLIGADO" & vbTab & "VAI MUDAR DE CIDADE" & vbTab & "Incluída" & vbTab & "3",
                     amb.Valor("SELECT `id_class_comercial`, `descr_class_comercial`, `id_consumidor`, `id_uc`, `solicitante`, `historico`, `status`, `prazo` FROM `os` WHERE `id` = 2024080101"))
        ' Valor separates rows with line feeds; ordering by id keeps them in the order they were
        ' written.
        Dim historico = amb.Valor("SELECT `historico` FROM `os_historico` WHERE `id_atendimento` = 2024080101 AND `id_uc` = 7302 AND `id_consumidor` = 7301 ORDER BY `id`").Split(ControlChars.Lf)
        Dim s = amb.Valor("SELECT `id_sub` FROM `os` WHERE `id` = 2024080101")
        Assert.Equal({"{2024080101-" & s & "} 30.03-DESLIGAMENTO A PEDIDO: INCLUÍDA", "{2024080101-" & s & "} 30.03-DESLIGAMENTO A PEDIDO: VAI MUDAR DE CIDADE"}, historico.Take(2))
        ' Only the start is fixed; the rest of the line depends on which contact fields changed.
        Assert.StartsWith("AS INFORMAÇÕES PARA CONTATO DO CONSUMIDOR FORAM ALTERADAS", historico(2))
        ' The phone was inserted as bare digits and comes back formatted, so saving rewrites it
        ' along with the new e-mail.
        Assert.Equal("joao.novo@t.com" & vbTab & "(11) 3333-4444", amb.Valor("SELECT `email`, `telefone` FROM `consumidor` WHERE `id` = 7301"))
    End Sub

    <Fact>
    Public Sub DesligamentoPedidoRecusaSemSolicitanteEUnidadeInativa()
        ' A factory rather than one instance, because each Abrir call needs a new form built after
        ' the unit's situation has been set.
        Dim nova = Function() New frmDesligamentoPedido("2024080102", "30.03", "01.002.0009", "7301", "7302", "U")
        Dim semSolicitante = Abrir("L", nova, Sub(f)
                                                   Tela.Campo(f, "txtSolicitante").Text = ""
                                                   Tela.Campo(f, "btSalvar").PerformClick()
                                                   Tela.Campo(f, "btCancelar").PerformClick()
                                               End Sub)
        Assert.Equal({"Preencha o(s) campo(s) a seguir:" & vbCrLf & vbCrLf & "- Solicitante" & vbCrLf}, semSolicitante)
        ' A unit in situation 'I' is refused before any input, so no action is passed.
        Assert.Equal({"Não é possível abrir o DESLIGAMENTO A PEDIDO: a unidade consumidora 7302 já está inativa."}, Abrir("I", nova))
        ' Neither the blocked save nor the refused opening may leave an OS behind.
        Assert.Equal("0", amb.Valor("SELECT COUNT(*) FROM `os` WHERE `id` = 2024080102"))
        Assert.Equal("30.03 I,30.03 F,30.03 I,30.03 F", amb.Eventos("2024080102"))
    End Sub

    <Fact>
    Public Sub DesligamentoProgramadoGravaAReligacaoPrevistaQueAConclusaoLe()
        ' Three days ahead at exactly 08:00, so the date passes the "after now" check. It also
        ' compares exactly with the stored datetime and ends the history text with "08:00.".
        Dim religacao = Date.Today.AddDays(3).AddHours(8)
        Dim tela As New Tela
        Dim confirmacoes As New List(Of String)
        Dim fechou As Boolean = False
        ' There is no cancel click: after saving, this form is expected to close itself, which
        ' fechou checks.
        tela.AoAbrir("frmDesligamentoProgramado", Sub(f)
                                                      CType(Tela.Campo(f, "dtpReligamento"), DateTimePicker).Value = religacao
                                                      Tela.ResponderSim(confirmacoes)
                                                      Tela.Campo(f, "btSalvar").PerformClick()
                                                  End Sub)
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          ' Como o item 30.12.06 do menu de serviços do atendimento comercial.
                          Dim frm = Tela.Mostrar(New frmDesligamentoProgramado("2024080103", "30.12.06", "01.002.0009", "7301", "7302", "U"), True)
                          ' Read after Mostrar returns; IsDisposed is true only if the form closed
                          ' after saving.
                          fechou = frm.IsDisposed
                          Dim subProtocolo = CInt(amb.Valor("SELECT `id_sub` FROM `os` WHERE `id` = 2024080103"))
                          Dim conclusao = Tela.Mostrar(New frmOrdemServicoConclusaoDesligProgramado(2024080103, subProtocolo))
                          Assert.Equal({"2024080103", subProtocolo.ToString, "30.12.06", "DESLIGAMENTO PROGRAMADO", "JOAO DESLIGADO", "7302", "2", "7303", "MED-7303"},
                                       {"txtCodigo", "txtSubCodigo", "txtCodigoComercial", "txtDescrCodComercial", "txtNomeSolicitante", "txtCodigoVar", "txtPrazo", "txtCodigoMedidor", "txtNrMedidor"}.Select(Function(n) Tela.Texto(conclusao, n)).ToArray())
                          ' The conclusion's picker must show the stored expected reconnection
                          ' date unchanged, down to the hour.
                          Assert.Equal(religacao, CType(Tela.Campo(conclusao, "dtpReligamento"), DateTimePicker).Value)
                          conclusao.Close()
                      End Sub)
        Assert.Empty(tela.Mensagens)
        Assert.True(fechou)
        Assert.Equal({"Deseja salvar os dados?"}, confirmacoes)
        Assert.Equal("30.12.06 I,30.12.06 F", amb.Eventos("2024080103"))
        ' The date format is how Valor returns the datetime column as text.
        Assert.Equal("30.12.06" & vbTab & "7302" & vbTab & "Incluída" & vbTab & religacao.ToString("yyyy-MM-dd HH:mm:ss"),
                     amb.Valor("SELECT `id_class_comercial`, `id_uc`, `status`, `data_prevista_religamento` FROM `os` WHERE `id` = 2024080103"))
        Dim s = amb.Valor("SELECT `id_sub` FROM `os` WHERE `id` = 2024080103")
        Assert.Equal("{2024080103-" & s & "} 30.12.06-DESLIGAMENTO PROGRAMADO: INCLUÍDA. RELIGAÇÃO PREVISTA PARA " & religacao.ToString("dd/MM/yyyy") & " 08:00.",
                     amb.Valor("SELECT `historico` FROM `os_historico` WHERE `id_atendimento` = 2024080103"))
    End Sub

    <Fact>
    Public Sub DesligamentoProgramadoRecusaUnidadeDesligadaEReligacaoVencida()
        Dim nova = Function() New frmDesligamentoProgramado("2024080104", "30.12.06", "01.002.0009", "7301", "7302", "U")
        Dim vencida = Abrir("L", nova, Sub(f)
                                            ' Yesterday is in the past, so the save is blocked by
                                            ' the reconnection-date rule before anything is
                                            ' written.
                                            CType(Tela.Campo(f, "dtpReligamento"), DateTimePicker).Value = Date.Now.AddDays(-1)
                                            Tela.Campo(f, "btSalvar").PerformClick()
                                            Tela.Campo(f, "btCancelar").PerformClick()
                                        End Sub)
        Assert.Equal({"A data prevista de religação deve ser posterior à data atual."}, vencida)
        ' The scheduled disconnection refuses an already disconnected unit 'D', while the
        ' requested one refuses an inactive unit 'I'.
        Assert.Equal({"Não é possível abrir o DESLIGAMENTO PROGRAMADO: a unidade consumidora 7302 já está desligada."}, Abrir("D", nova))
        Assert.Equal("0", amb.Valor("SELECT COUNT(*) FROM `os` WHERE `id` = 2024080104"))
        Assert.Equal("30.12.06 I,30.12.06 F,30.12.06 I,30.12.06 F", amb.Eventos("2024080104"))
    End Sub

End Class
