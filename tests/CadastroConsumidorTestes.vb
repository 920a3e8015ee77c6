Imports Modulos

''' <summary>
''' As telas de Cadastro.UI com regras próprias, abertas como os chamadores as abrem (modais, com dono), sobre linhas que
''' o teste inclui na empresa dos testes: frmCadastroConsumidor (novo consumidor/reclamante do atendimento e a
''' alteração 30.04 dentro do protocolo), frmCadastroLocalVotacao e frmCadastroNis (30.12.03).
''' </summary>
<Collection("MelreLia")>
Public Class CadastroConsumidorTestes
    Implements IDisposable

    ''' <summary>
    ''' Environment shared by the collection: it runs SQL through Valor and selects the test
    ''' company.
    ''' </summary>
    Private ReadOnly amb As Ambiente

    ''' <summary>No lugar do atendimento comercial: recebe o novo cadastro pelo método que ele tem para isso.</summary>
    Public Class Atendimento
        Inherits Form
        ''' <summary>
        ''' Filled with the search text the form hands back after saving; the test expects the new
        ''' code, a space, then the name.
        ''' </summary>
        Public Criterio As String
        ''' <summary>
        ''' frmCadastroConsumidor calls this on its owner once a new record is saved, so the owner
        ''' must be an Atendimento for Criterio to be set.
        ''' </summary>
        Public Sub LocalizarNovoConsumidor(pCriterioBusca As String)
            Criterio = pCriterioBusca
        End Sub
    End Class

    Public Sub New(amb As Ambiente)
        Me.amb = amb
        ' xUnit builds a new instance for every test, so these rows are seeded before each test
        ' and deleted by Dispose after it. The classification rows use ON DUPLICATE KEY UPDATE, so
        ' existing rows with those ids don't stop the seed. The other inserts are plain, so they
        ' rely on the fixed 98xx ids being free.
        amb.Valor("INSERT INTO `classificacao_comercial` (`id`, `descricao`) VALUES ('30.04', 'MUDANCA DE TITULAR'), ('30.12.03', 'CADASTRO DO NIS') ON DUPLICATE KEY UPDATE `descricao` = VALUES(`descricao`);" &
            "INSERT INTO `logra_rua` (`id`, `descricao`, `cep`, `descricao_bairro`, `descricao_distrito`, `descricao_municipio`, `descricao_uf`) VALUES (9801, 'RUA DAS FLORES', '88000000', 'CENTRO', 'SEDE', 'CIDADE T', 'SC');" &
            "INSERT INTO `consumidor` (`id`, `nome`, `tipo`, `cpf_cnpj`) VALUES (9811, 'MARIA ANTIGA', 'F', '111.444.777-35');" &
            "INSERT INTO `uc` (`id`, `id_consumidor`, `nome`, `cpf_cnpj`, `tipo`, `zlc`, `situacao`) VALUES (9821, 9811, 'MARIA ANTIGA', '111.444.777-35', 'F', '00101000123', 'L');" &
            "INSERT INTO `reclamante` (`id`, `nome`) VALUES (9831, 'JOSE RECLAMANTE')")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Beyond the seeded ids, this removes every row the forms create: consumers and claimants
        ' named ANA NOVA, the audit rows of 9811 and 9821, voting places, social tariff rows, and
        ' all attendance, work order and history rows in the protocol range.
        amb.Valor("DELETE FROM `classificacao_comercial` WHERE `id` IN ('30.04', '30.12.03'); DELETE FROM `logra_rua` WHERE `id` = 9801;" &
            "DELETE FROM `consumidor` WHERE `id` = 9811 OR `nome` = 'ANA NOVA'; DELETE FROM `reclamante` WHERE `id` = 9831 OR `nome` = 'ANA NOVA';" &
            "DELETE FROM `uc` WHERE `id` = 9821; DELETE FROM `consumidor_auditoria` WHERE `id` = 9811; DELETE FROM `uc_auditoria` WHERE `id` = 9821;" &
            "DELETE FROM `eleicao_local` WHERE `id_consumidor` = 9811 OR `id_reclamante` = 9831; DELETE FROM `tarifa_social` WHERE `id_consumidor` = 9811;" &
            "DELETE FROM `atendimento_comercial` WHERE `protocolo` " & Protocolos & "; DELETE FROM `os` WHERE `id` " & Protocolos & "; DELETE FROM `os_historico` WHERE `id_atendimento` " & Protocolos)
    End Sub

    '// os protocolos que os testes usam
    Private Const Protocolos As String = "BETWEEN 98000000000001 AND 98000000000099"

    ''' <summary>Abre a tela modal com dono, como o chamador, e faz nela o que a ação manda.</summary>
    Private Sub Abrir(tela As Tela, frm As Form, acao As Action(Of Form), Optional dono As Form = Nothing)
        ' The company is selected before the form is built into the screen. The action is
        ' registered before Mostrar because the modal show blocks, so it runs through this hook on
        ' the open form.
        amb.UsarEmpresa()
        tela.AoAbrir(frm.Name, acao)
        Tela.Mostrar(frm, True, dono)
    End Sub

    <Fact>
    Public Sub NovoConsumidorOuReclamanteDoAtendimentoComercial()
        Dim tela As New Tela
        Dim criterios As New List(Of String)
        ' The same flow runs twice. The radio button alone decides whether the row goes to
        ' consumidor or reclamante, and each save adds one message and one criterion.
        For Each ehReclamante In {False, True}
            tela.Executar(Sub()
                              Dim dono As New Atendimento
                              Abrir(tela, New Cadastro.UI.frmCadastroConsumidor(0, 0, "", ""),
                                    Sub(f)
                                        Tela.Campo(f, "rbReclamante").Checked = ehReclamante
                                        Tela.Campo(f, "txtNome").Text = "ANA NOVA"
                                        ' Typed without punctuation, the CPF is stored formatted
                                        ' as 529.982.247-25. The stored type is F although the
                                        ' test never sets it.
                                        Tela.Campo(f, "txtCpfCnpj").Text = "52998224725"
                                        Tela.Campo(f, "txtRg").Text = "1234567"
                                        ' A pesquisa de endereço devolve a rua escolhida por este método.
                                        CObj(f).LocalizarEndereco(9801)
                                        Tela.Campo(f, "txtNumero").Text = "45"
                                        Tela.Campo(f, "btSalvar").PerformClick()
                                    End Sub, dono)
                              ' The owner collects what the form passed back, one entry per pass.
                              criterios.Add(dono.Criterio)
                          End Sub)
        Next
        ' The last column is 1 only when data_cadastro is today. The first field, the generated
        ' id, is split off and checked against the messages and criteria.
        Dim colunas = "CONCAT_WS('|', `id`, `nome`, `tipo`, `cpf_cnpj`, `rg`, `id_endereco`, `endereco`, `numero`, `cep`, `bairro`, `municipio`, `uf`, `data_cadastro` = CURDATE())"
        Dim consumidor = amb.Valor("SELECT " & colunas & " FROM `consumidor` WHERE `nome` = 'ANA NOVA'").Split("|"c)
        Dim reclamante = amb.Valor("SELECT " & colunas & " FROM `reclamante` WHERE `nome` = 'ANA NOVA'").Split("|"c)
        Dim esperado = {"ANA NOVA", "F", "529.982.247-25", "1234567", "9801", "RUA DAS FLORES", "45", "88000000", "CENTRO", "CIDADE T", "SC", "1"}
        Assert.Equal(esperado, consumidor.Skip(1))
        Assert.Equal(esperado, reclamante.Skip(1))
        ' The messages follow the loop order: consumer first, then claimant, each with the
        ' generated code.
        Assert.Equal({"Consumidor cadastrado com o código " & consumidor(0) & ".", "Reclamante cadastrado com o código " & reclamante(0) & "."}, tela.Mensagens)
        Assert.Equal({consumidor(0) & " ANA NOVA", reclamante(0) & " ANA NOVA"}, criterios)
    End Sub

    <Fact>
    Public Sub MudancaDeTitular3004AlteraConsumidorEUnidadeNoProtocolo()
        Dim tela As New Tela
        Dim nomeCarregado As String = ""
        tela.Executar(Sub()
                          ' Como frmAtendimentoComercial.MenuReclamacaoServicos: o código do consumidor vai como o texto da caixa.
                          Abrir(tela, New Cadastro.UI.frmCadastroConsumidor("9811", Val("9821"), "30.04", "98000000000001"),
                                Sub(f)
                                    ' Read before any edit, this shows that the form loaded
                                    ' consumer 9811 from its code.
                                    nomeCarregado = Tela.Campo(f, "txtNome").Text
                                    Tela.Campo(f, "txtNome").Text = "MARIA NOVA"
                                    Tela.Campo(f, "txtCpfCnpj").Text = "529.982.247-25"
                                    Tela.Campo(f, "txtTelefone").Text = "(48) 3333-4444"
                                    Tela.Campo(f, "btSalvar").PerformClick()
                                End Sub)
                      End Sub)
        Assert.Equal("MARIA ANTIGA", nomeCarregado)
        Assert.Equal({"Os dados do consumidor foram alterados com sucesso!"}, tela.Mensagens)
        ' The change reaches both the consumer and its unit; the unit keeps type F.
        Assert.Equal("MARIA NOVA|529.982.247-25|(48) 3333-4444", amb.Valor("SELECT CONCAT_WS('|', `nome`, `cpf_cnpj`, `telefone`) FROM `consumidor` WHERE `id` = 9811"))
        Assert.Equal("MARIA NOVA|529.982.247-25|F|(48) 3333-4444", amb.Valor("SELECT CONCAT_WS('|', `nome`, `cpf_cnpj`, `tipo`, `telefone`) FROM `uc` WHERE `id` = 9821"))
        ' O atendimento no protocolo: início e fim, a OS aberta e concluída, o histórico e as auditorias antes e depois.
        Assert.Equal("30.04:I,30.04:F", amb.Valor("SELECT GROUP_CONCAT(`codigo_classificacao_comercial`, ':', `evento` ORDER BY `id`) FROM `atendimento_comercial` WHERE `protocolo` = 98000000000001"))
        ' The sub-id is read first, because the history line and both audit tables refer to it.
        Dim subOs = amb.Valor("SELECT `id_sub` FROM `os` WHERE `id` = 98000000000001")
        ' (O texto com acento que o programa grava em latin1 é comparado por LIKE: o cliente mariadb dos testes o lê como UTF-8.)
        Assert.Equal("30.04|9811|9821|1|Aprovada|1", amb.Valor("SELECT CONCAT_WS('|', `id_class_comercial`, `id_consumidor`, `id_uc`, `status` LIKE 'Conclu_da', `status_sub`, `data_conclusao` IS NOT NULL) FROM `os` WHERE `id` = 98000000000001"))
        ' The history line holds the protocol and sub-id in braces, the classification and its
        ' description, then the previous name and CPF. The underscores let LIKE match the accented
        ' letters.
        Assert.Equal("1", amb.Valor("SELECT `historico` LIKE '{98000000000001-" & subOs & "} 30.04-MUDANCA DE TITULAR: INCLU_DA/CONCLU_DA. DADOS ANTERIORES: MARIA ANTIGA / 111.444.777-35' " &
                              "FROM `os_historico` WHERE `id_atendimento` = 98000000000001 AND `id_sub` = " & subOs))
        ' Each audit table gets two rows under the same sub-protocol, O with the old name and U
        ' with the new, in that order.
        For Each tabela In {"consumidor_auditoria", "uc_auditoria"}
            Assert.Equal("O:MARIA ANTIGA:" & subOs & ",U:MARIA NOVA:" & subOs,
                         amb.Valor("SELECT GROUP_CONCAT(`evento_auditoria`, ':', `nome`, ':', `sub_protocolo` ORDER BY `id_auditoria`) FROM `" & tabela & "` WHERE `protocolo` = 98000000000001 AND `id_class_comercial` = '30.04'"))
        Next
    End Sub

    <Fact>
    Public Sub CadastroDeConsumidorRecusaNomeVazioDocumentoInvalidoEConsumidorOuUnidadeInexistente()
        Dim tela As New Tela
        ' Five refusals, in this order: empty name; a CPF that differs only in its last digit from
        ' the valid one used elsewhere; a CNPJ entered with type index 1; consumer 9899 that
        ' doesn't exist; and unit 9898 that doesn't exist, the last two opened inside a protocol.
        Dim casos As (Abrir As Func(Of Form), Tipo As Integer, Nome As String, Documento As String)() = {
            (Function() New Cadastro.UI.frmCadastroConsumidor(0, 0, "", ""), 0, "", "52998224725"),
            (Function() New Cadastro.UI.frmCadastroConsumidor(0, 0, "", ""), 0, "ANA NOVA", "52998224724"),
            (Function() New Cadastro.UI.frmCadastroConsumidor(0, 0, "", ""), 1, "ANA NOVA", "11222333000180"),
            (Function() New Cadastro.UI.frmCadastroConsumidor(9899, 9821, "30.04", "98000000000002"), 0, "ANA NOVA", "52998224725"),
            (Function() New Cadastro.UI.frmCadastroConsumidor(9811, 9898, "30.04", "98000000000003"), 0, "ANA NOVA", "52998224725")}
        For Each c In casos
            tela.Executar(Sub()
                              Abrir(tela, c.Abrir(),
                                    Sub(f)
                                        Tela.Campo(f, "cmbTipo").SelectedIndex = c.Tipo
                                        Tela.Campo(f, "txtNome").Text = c.Nome
                                        Tela.Campo(f, "txtCpfCnpj").Text = c.Documento
                                        Tela.Campo(f, "btSalvar").PerformClick()
                                        ' A refused save leaves the form open, so Cancel closes it
                                        ' before the next case.
                                        Tela.Campo(f, "btCancelar").PerformClick()
                                    End Sub)
                          End Sub)
        Next
        ' Exactly one message per case, so no case saved and showed success as well.
        Assert.Equal({"Preencha o(s) campo(s) a seguir:" & vbCrLf & vbCrLf & "- Nome" & vbCrLf,
                      "O CPF informado não é válido!",
                      "O CNPJ informado não é válido!",
                      "O consumidor 9899 não foi encontrado!",
                      "A unidade consumidora 9898 não foi encontrada!"}, tela.Mensagens)
        ' No ANA NOVA row was created in either table, and consumer 9811 kept its seeded name.
        Assert.Equal("0|0|MARIA ANTIGA", amb.Valor("SELECT CONCAT_WS('|', (SELECT COUNT(*) FROM `consumidor` WHERE `nome` = 'ANA NOVA'), (SELECT COUNT(*) FROM `reclamante` WHERE `nome` = 'ANA NOVA'), (SELECT `nome` FROM `consumidor` WHERE `id` = 9811))"))
        ' Recusado no protocolo, o atendimento só se encerra (Cancelar) e não abre OS.
        Assert.Equal("I,F", amb.Valor("SELECT GROUP_CONCAT(`evento` ORDER BY `id`) FROM `atendimento_comercial` WHERE `protocolo` = 98000000000002"))
        ' The whole protocol range is checked, so neither protocol case opened a work order.
        Assert.Equal("0", amb.Valor("SELECT COUNT(*) FROM `os` WHERE `id` " & Protocolos))
    End Sub

    <Fact>
    Public Sub LocalDeVotacaoDoConsumidorEDoReclamante()
        Dim tela As New Tela
        Dim localMostrado As String = ""
        ' Como a ligação nova (frmAtendimentoComercial.MenuReclamacaoServicos): consumidor no primeiro argumento, reclamante no segundo.
        For Each c In {(Consumidor:="9811", Reclamante:="0", Local:="ESCOLA CENTRAL"), (Consumidor:="0", Reclamante:="9831", Local:="GINASIO MUNICIPAL"), (Consumidor:="9811", Reclamante:="0", Local:="GINASIO MUNICIPAL")}
            tela.Executar(Sub()
                              ' IIf hands over the code text when it is positive and 0 otherwise,
                              ' so only one of consumer or claimant is passed at a time.
                              Abrir(tela, New Cadastro.UI.frmCadastroLocalVotacao(IIf(CInt(c.Consumidor) > 0, c.Consumidor, 0), IIf(CInt(c.Reclamante) > 0, c.Reclamante, 0)),
                                    Sub(f)
                                        ' Overwritten on every pass, so only what the third
                                        ' opening showed survives.
                                        localMostrado = Tela.Campo(f, "cmbLocalVotacao").Text
                                        Tela.Campo(f, "cmbLocalVotacao").Text = c.Local
                                        Tela.Campo(f, "btSalvar").PerformClick()
                                    End Sub)
                          End Sub)
        Next
        ' A terceira abertura mostrou o local gravado na primeira e o trocou.
        Assert.Equal("ESCOLA CENTRAL", localMostrado)
        ' One row per person: the third save replaced the consumer's place instead of adding a
        ' row. Ordering by id_consumidor DESC puts 9811 first.
        Assert.Equal("GINASIO MUNICIPAL|9811|0,GINASIO MUNICIPAL|0|9831",
                     amb.Valor("SELECT GROUP_CONCAT(CONCAT_WS('|', `descricao_local_votacao`, `id_consumidor`, `id_reclamante`) ORDER BY `id_consumidor` DESC) FROM `eleicao_local` WHERE `id_consumidor` = 9811 OR `id_reclamante` = 9831"))
        ' Each of the three saves, the replacement included, shows the same success message.
        Assert.Equal(Enumerable.Repeat("Local de votação gravado com sucesso!", 3), tela.Mensagens)
    End Sub

    <Fact>
    Public Sub LocalDeVotacaoRecusaCamposVaziosECodigoInexistente()
        Dim tela As New Tela
        tela.Executar(Sub()
                          ' Do menu (frmPrincipal.MenuRelatorios): (0, 0), sem modal; o código é digitado.
                          amb.UsarEmpresa()
                          ' Opened without a modal, so Mostrar returns the form and the test
                          ' drives it step by step: saving without a code, then claimant 9899 that
                          ' doesn't exist, then 9831 with an empty place.
                          Dim frm = Tela.Mostrar(New Cadastro.UI.frmCadastroLocalVotacao(0, 0))
                          Tela.Campo(frm, "cmbLocalVotacao").Text = "ESCOLA CENTRAL"
                          Tela.Campo(frm, "btSalvar").PerformClick()
                          ' With the claimant option checked, the missing-code message names a
                          ' reclamante instead of a consumidor.
                          Tela.Campo(frm, "rbReclamante").Checked = True
                          Tela.Campo(frm, "txtCodigo").Text = "9899"
                          Tela.Campo(frm, "cmbLocalVotacao").Text = "ESCOLA CENTRAL"
                          Tela.Campo(frm, "btSalvar").PerformClick()
                          Tela.Campo(frm, "txtCodigo").Text = "9831"
                          Tela.Campo(frm, "cmbLocalVotacao").Text = ""
                          Tela.Campo(frm, "btSalvar").PerformClick()
                      End Sub)
        Assert.Equal({"Preencha o(s) campo(s) a seguir:" & vbCrLf & vbCrLf & "- Código" & vbCrLf,
                      "O reclamante 9899 não foi encontrado!",
                      "Preencha o(s) campo(s) a seguir:" & vbCrLf & vbCrLf & "- Local de Votação" & vbCrLf}, tela.Mensagens)
        ' None of the three attempts wrote a voting place.
        Assert.Equal("0", amb.Valor("SELECT COUNT(*) FROM `eleicao_local` WHERE `id_consumidor` = 9811 OR `id_reclamante` = 9831"))
    End Sub

    <Fact>
    Public Sub CadastroDoNis301203GravaATarifaSocialNoProtocolo()
        Dim tela As New Tela
        Dim mostrado As String = ""
        ' Same consumer under two protocols. Type index 0 is the NIS shown as "NIS - Cadastro
        ' Único", and index 1 stores NB.
        For Each c In {(Protocolo:="98000000000004", Tipo:=0, Numero:="12345678901"), (Protocolo:="98000000000005", Tipo:=1, Numero:="1234567890")}
            tela.Executar(Sub()
                              ' Como frmAtendimentoComercial.MenuAcoes: códigos como o texto das caixas, o título dado depois.
                              Dim frm = New Cadastro.UI.frmCadastroNis(c.Protocolo, "30.12.03", "001-01-000123", "9811", "9821", "U")
                              frm.Text = "30.12.03 Solicitação de Serviços: Cadastro do NIS"
                              Abrir(tela, frm,
                                    Sub(f)
                                        ' Captures the loaded name, type and number before the
                                        ' edit. The last pass therefore shows what the first pass
                                        ' saved.
                                        mostrado = Tela.Campo(f, "txtNome").Text & "|" & Tela.Campo(f, "cmbTipo").Text & "|" & Tela.Campo(f, "txtNumero").Text
                                        Tela.Campo(f, "cmbTipo").SelectedIndex = c.Tipo
                                        Tela.Campo(f, "txtNumero").Text = c.Numero
                                        Tela.Campo(f, "btSalvar").PerformClick()
                                    End Sub)
                          End Sub)
        Next
        ' A segunda abertura mostrou o NIS da primeira; o NB gravado depois o substituiu.
        Assert.Equal("MARIA ANTIGA|NIS - Cadastro Único|12345678901", mostrado)
        ' One row remains for 9811: the NB replaced the NIS instead of adding a row. Including
        ' 9899 also proves that no row exists for it.
        Assert.Equal("9811|1234567890|NB", amb.Valor("SELECT GROUP_CONCAT(CONCAT_WS('|', `id_consumidor`, `numero`, `tipo`)) FROM `tarifa_social` WHERE `id_consumidor` IN (9811, 9899)"))
        Assert.Equal("30.12.03:I,30.12.03:F", amb.Valor("SELECT GROUP_CONCAT(`codigo_classificacao_comercial`, ':', `evento` ORDER BY `id`) FROM `atendimento_comercial` WHERE `protocolo` = 98000000000005"))
        Assert.Equal("30.12.03|9811|9821|1|Aprovada", amb.Valor("SELECT CONCAT_WS('|', `id_class_comercial`, `id_consumidor`, `id_uc`, `status` LIKE 'Conclu_da', `status_sub`) FROM `os` WHERE `id` = 98000000000005"))
        ' The history line ends with the type and number that were saved.
        Assert.Equal("1", amb.Valor("SELECT `historico` LIKE '%: INCLU_DA/CONCLU_DA. NB 1234567890.' FROM `os_historico` WHERE `id_atendimento` = 98000000000005"))
        Assert.Equal(Enumerable.Repeat("Solicitação registrada com sucesso!", 2), tela.Mensagens)
    End Sub

    <Fact>
    Public Sub CadastroDoNisRecusaNumeroVazioEConsumidorInexistente()
        Dim tela As New Tela
        For Each c In {(Consumidor:="9811", Numero:=""), (Consumidor:="9899", Numero:="12345678901")}
            tela.Executar(Sub()
                              ' The consumer goes in as a Double and the unit as 0, with an empty
                              ' third argument. Both cases reuse one protocol.
                              Abrir(tela, New Cadastro.UI.frmCadastroNis("98000000000006", "30.12.03", "", CDbl(c.Consumidor), 0, "U"),
                                    Sub(f)
                                        Tela.Campo(f, "cmbTipo").SelectedIndex = 0
                                        Tela.Campo(f, "txtNumero").Text = c.Numero
                                        Tela.Campo(f, "btSalvar").PerformClick()
                                        ' A refusal keeps the form open, so Cancel closes it.
                                        Tela.Campo(f, "btCancelar").PerformClick()
                                    End Sub)
                          End Sub)
        Next
        Assert.Equal({"Preencha o(s) campo(s) a seguir:" & vbCrLf & vbCrLf & "- Número" & vbCrLf, "O consumidor 9899 não foi encontrado!"}, tela.Mensagens)
        ' Neither refusal wrote a tariff row or opened a work order.
        Assert.Equal("0|0", amb.Valor("SELECT CONCAT_WS('|', (SELECT COUNT(*) FROM `tarifa_social` WHERE `id_consumidor` IN (9811, 9899)), (SELECT COUNT(*) FROM `os` WHERE `id` " & Protocolos & "))"))
        Assert.Equal("I,F,I,F", amb.Valor("SELECT GROUP_CONCAT(`evento` ORDER BY `id`) FROM `atendimento_comercial` WHERE `protocolo` = 98000000000006"))
    End Sub

End Class
