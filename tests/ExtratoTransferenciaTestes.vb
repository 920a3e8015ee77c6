Imports System.Reflection
Imports Modulos
Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' O extrato da UC em frmAtendimentoFatura quando a empresa não usa o FatWin (o botão Extrato imprime as faturas e
''' consumos que a tela mostra) e a pesquisa de transferências de frmTransfLigacao, que devolve a UC escolhida a
''' Localizar; as duas telas abertas como o atendimento comercial as abre (ShowDialog com dono), sobre uma cópia
''' própria do banco do FatWin (nf, config, classe).
''' </summary>
<Collection("MelreLia")>
Public Class ExtratoTransferenciaTestes
    Implements IDisposable

    ''' <summary>
    ''' Opens two customer-service forms modally, with ShowDialog and an owner, and drives them from
    ''' handlers registered with tela.AoAbrir. Each handler acts on the form and then closes it so
    ''' Executar can return. Tables nf and classe are written into the database named by
    ''' amb.Integracao("fatwin"). Inside Executar, before the form is built, UsarEmpresa points a
    ''' private static field of modFatwin at that database by reflection, so the forms read that
    ''' copy. The statement test reads the data bound to the Crystal report, and the transfer tests
    ''' read text boxes and, after saving, the uc row.
    ''' </summary>
    Private ReadOnly amb As Ambiente
    ''' <summary>
    ''' Name of the database returned by amb.Integracao("fatwin"); it is passed both to Ambiente.Sql
    ''' and to modFatwin's field.
    ''' </summary>
    Private ReadOnly fatwin As String
    ' O banco do FatWin que modFatwin leu das configurações ao ser usado pela primeira vez.
    Private ReadOnly bancoModFatwin As FieldInfo = GetType(frmLogin).Assembly.GetType("MelreLia.modFatwin").GetField("banco_de_dados", BindingFlags.NonPublic Or BindingFlags.Static)

    Public Sub New(amb As Ambiente)
        Me.amb = amb
        fatwin = amb.Integracao("fatwin")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Every uc_transf row inserted below has a name ending in 'TRANSF T', so this LIKE removes
        ' them all.
        Ambiente.Sql("DELETE FROM `uc_transf` WHERE `nome` LIKE '%TRANSF T'", amb.Esquema)
    End Sub

    ''' <summary>Usa a empresa dos testes e faz modFatwin ler as faturas da cópia do FatWin (na thread da tela).</summary>
    Private Sub UsarEmpresa()
        amb.UsarEmpresa()
        ' Sets a static field, hence the Nothing target. It runs inside Executar, after
        ' amb.UsarEmpresa and before Tela.Mostrar, so the form opened next reads nf from the copy.
        bancoModFatwin.SetValue(Nothing, fatwin)
    End Sub

    Private Shared Function Coluna(rpt As ReportDocument, campo As String) As String()
        ' Takes every row of the report's first data table, with column campo passed through CStr,
        ' which throws on a DBNull.
        Return rpt.Data.Tables(0).Rows.Cast(Of DataRow).Select(Function(r) CStr(r(campo))).ToArray()
    End Function

    <Fact>
    Public Sub ExtratoSemFatWinImprimeAsFaturasEOsConsumosDaTela()
        ' consreg_fatwin 7701 and unid_id_fatwin '5501' tie this consumer and UC to the nf rows
        ' with cons_id 7701 and unid_id 5501.
        Dim consumidor = amb.Inserir("INSERT INTO `consumidor` (`nome`, `consreg_fatwin`) VALUES ('JOAO EXTRATO T', 7701)")
        Dim uc = amb.Inserir("INSERT INTO `uc` (`nome`, `id_consumidor`, `grupo`, `unid_id_fatwin`, `zlc`, `endereco`, `cidade`) " &
                         "VALUES ('JOAO EXTRATO T', " & consumidor & ", 'B', '5501', '00102000123', 'RUA DO EXTRATO T', 'CIDADE T')")
        ' Da UC: uma em aberto e uma paga; a de outra UC do mesmo consumidor fica na aba de outras UCs, fora do extrato.
        Ambiente.Sql("INSERT INTO `nf` (`cons_id`, `unid_id`, `grupo`, `numnf`, `mesano`, `mesano_ref`, `anomes_fat`, `datavenc`, `valorliq`, `valortot`, `flgst`, `datapag`, `banident`, `dataleit`, `dias`) VALUES " &
                     "(7701, 5501, 'B', 1001, '01/2024', 202401, 202401, '2024-02-10', 100.5, 100.5, '', NULL, NULL, '2024-01-05', '30'), " &
                     "(7701, 5501, 'B', 1002, '02/2024', 202402, 202402, '2024-03-10', 80, 80, 'P', '2024-03-05', 'BANCO T', '2024-02-05', '31'), " &
                     "(7701, 5502, 'B', 2001, '01/2024', 202401, 202401, '2024-02-10', 10, 10, '', NULL, NULL, '2024-01-05', '30')", fatwin)

        Dim rpt As ReportDocument = Nothing
        Dim titulo As String = ""
        Dim tela As New Tela
        ' Runs when frmAtendimentoFatura opens: it clicks Extrato, takes the report window's
        ' document and title, then closes the form so the modal call returns.
        tela.AoAbrir("frmAtendimentoFatura", Sub(f)
                                                 Tela.Campo(f, "btExtrato").PerformClick()
                                                 Dim janela = CType(Tela.Aberto("frmRelatorio"), Apoio.UI.frmRelatorio)
                                                 rpt = janela.cryRpt
                                                 titulo = janela.Text
                                                 f.Close()
                                             End Sub)
        tela.Executar(Sub()
                          UsarEmpresa()
                          Tela.Mostrar(New frmAtendimentoFatura("2024000001", "10.07", "001-02-000123", consumidor, "JOAO EXTRATO T", uc, "JOAO EXTRATO T"), True)
                      End Sub)

        Assert.Empty(tela.Mensagens)
        Assert.Equal("ExtratoUC.rpt", rpt.Name)
        ' The title pads the UC id to five digits; for example, id 42 gives 'Unidade Consumidora
        ' 00042'.
        Assert.Equal("Extrato - Unidade Consumidora " & Format(uc, "00000"), titulo)
        Assert.Equal({"JOAO EXTRATO T"}, Coluna(rpt, "nome"))
        Assert.Equal({"RUA DO EXTRATO T"}, Coluna(rpt, "endereco"))
        ' zlc '00102000123' is shown in the header subreport split 3-2-6 as 001.02.000123.
        Assert.Equal("Zona, Livro e Conta: 001.02.000123", rpt.Subreports("cab_retrato.rpt").Data.Tables(0).Rows(0)("subtitulo"))

        Dim aberto = rpt.Subreports("FaturasAberto")
        ' Invoice 1001, with empty flgst, lands only among the open invoices.
        Assert.Equal({"01/2024"}, Coluna(aberto, "ano_mes"))
        ' The expected text goes through Format under the running culture, so it uses the same
        ' separators the report used.
        Assert.Equal({Format(100.5, "#,##0.00")}, Coluna(aberto, "valor_total"))
        Assert.Equal({CStr(uc)}, Coluna(aberto, "id_uc"))
        Dim pagas = rpt.Subreports("FaturasPagas")
        ' Invoice 1002, with flgst 'P', lands among the paid ones, with its payment date and bank.
        Assert.Equal({"02/2024"}, Coluna(pagas, "ano_mes"))
        Assert.Equal({"05/03/2024"}, Coluna(pagas, "data_pagamento"))
        Assert.Equal({"BANCO T"}, Coluna(pagas, "descricao_banco_pagamento"))
        ' With nothing under judicial reserve the subreport gets no data, and
        ' pOcultarFaturasReservaJudice below hides it.
        Assert.Null(rpt.Subreports("FaturasReservaJudice").Data)
        ' Consumption lists both months of this UC, newest first, including the paid one; invoice
        ' 2001 of unit 5502 is absent.
        Assert.Equal({"02/2024", "01/2024"}, Coluna(rpt.Subreports("consumos"), "ano_mes"))

        Assert.Equal(False, rpt.Parameters("pOcultarFaturasAberto"))
        Assert.Equal(False, rpt.Parameters("pOcultarFaturasPagas"))
        Assert.Equal(True, rpt.Parameters("pOcultarFaturasReservaJudice"))
    End Sub

    <Fact>
    Public Sub PesquisaDeTransferenciaDevolveAUcEscolhidaALocalizar()
        Dim colunas = "(`nome`, `id_consumidor`, `grupo`, `zlc`, `endereco`, `tipo_fase`, `tipo_ligacao`, `regiao`, `vip_comercial`, `qh`, `pagamento_governo`, `vip_tecnico`, `vencimento_prox_mes`, `aliquota_diferente`) VALUES "
        ' The ids from Inserir also serve as uc_transf ids, so each transfer row refers to an
        ' existing UC.
        Dim atual = amb.Inserir("INSERT INTO `uc` " & colunas & "('ANA ATUAL T', 1, 'B', '00102000001', 'RUA A T', 'M', 'A', 'U', '0', '0', '0', '0', '0', 0)")
        Dim destino = amb.Inserir("INSERT INTO `uc` " & colunas & "('BETO DESTINO TRANSF T', 2, 'B', '00102000002', 'RUA B T', 'M', 'A', 'U', '0', '0', '0', '0', '0', 0)")
        ' Só os registros de tipo D entram na pesquisa.
        Ambiente.Sql("INSERT INTO `uc_transf` (`id`, `nome`, `zlc`, `grupo`, `tipo_reg`) VALUES " &
                     "(" & destino & ", 'BETO DESTINO TRANSF T', '00102000002', 'B', 'D'), (" & atual & ", 'ANA ATUAL TRANSF T', '00102000001', 'B', 'O')", amb.Esquema)

        ' The sentinel -1 shows whether the handler ever ran.
        Dim antes As String = "", depois As String = "", linhas As Integer = -1
        Dim tela As New Tela
        tela.AoAbrir("frmTransfLigacao", Sub(f)
                                             antes = Tela.Campo(f, "txtCodUC").Text & " " & Tela.Campo(f, "txtNomeConsAtual").Text
                                             ' btPesquisar opens the search. linhas counts what
                                             ' Tela.Pesquisar returns for 'TRANSF T', and
                                             ' Tela.Escolher(0) picks the first row.
                                             Tela.Campo(f, "btPesquisar").PerformClick()
                                             linhas = Tela.Pesquisar("TRANSF T", 0).Length
                                             Tela.Escolher(0)
                                             ' After the choice the form shows the destination UC
                                             ' and its name. Its zlc '00102000002' is shown as
                                             ' 001-02-000002.
                                             depois = Tela.Campo(f, "txtCodUC").Text & " " & Tela.Campo(f, "txtNomeConsAtual").Text & " " & Tela.Campo(f, "txtZlc").Text
                                             f.Close()
                                         End Sub)
        tela.Executar(Sub()
                          UsarEmpresa()
                          Tela.Mostrar(New frmTransfLigacao("2024000002", "30.11.01", atual), True)
                      End Sub)

        Assert.Empty(tela.Mensagens)
        Assert.Equal(atual & " ANA ATUAL T", antes)
        ' Only the 'D' row is listed, even though the 'O' row's name also contains 'TRANSF T'.
        Assert.Equal(1, linhas)
        Assert.Equal(destino & " BETO DESTINO TRANSF T 001-02-000002", depois)
    End Sub

    ''' <summary>Uma UC de grupo B com os campos que a transferência lê, mais estes; devolve o id.</summary>
    Private Function NovaUc(colunas As String, valores As String) As Integer
        ' Callers append extra columns and values, each starting with a comma, such as ',
        ' `id_classe`' and ', 101'; two empty strings give the bare UC.
        Return amb.Inserir("INSERT INTO `uc` (`nome`, `grupo`, `zlc`, `endereco`, `numero`, `tipo_fase`, `tipo_ligacao`, `regiao`, `vip_comercial`, `qh`, `pagamento_governo`, `vip_tecnico`, `vencimento_prox_mes`, `aliquota_diferente`, " &
                           "`demanda_contratada`, `demanda_contratada_fp`, `demanda_contratada_ponta`" & colunas & ") " &
                           "VALUES ('UC DA TRANSFERENCIA T', 'B', '00102000003', 'RUA DA UC T', '10', 'M', 'A', 'U', 0, 0, 0, 0, 0, 0, 0, 0, 0" & valores & ")")
    End Function

    ''' <summary>Abre frmTransfLigacao na UC como o atendimento comercial a abre, faz nela a ação e a fecha; devolve a Tela.</summary>
    Private Function Transferencia(uc As Integer, acao As Action(Of Form)) As Tela
        Dim tela As New Tela
        ' The action runs first on the open form; closing it then ends the modal dialog so
        ' Executar returns.
        tela.AoAbrir("frmTransfLigacao", Sub(f)
                                             acao(f)
                                             f.Close()
                                         End Sub)
        tela.Executar(Sub()
                          UsarEmpresa()
                          Tela.Mostrar(New frmTransfLigacao("2024000003", "30.12.01", uc), True)
                      End Sub)
        Return tela
    End Function

    <Fact>
    Public Sub TransferenciaMostraAClasseDaUnidade()
        ' Class 101 is stored in the fatwin copy, and the combo shows the code padded to four
        ' digits: '101' becomes '0101 - RESIDENCIAL T'.
        Ambiente.Sql("INSERT INTO `classe` (`codigo`, `descricao`) VALUES ('101', 'RESIDENCIAL T')", fatwin)
        Dim uc = NovaUc(", `id_classe`", ", 101")
        Dim classe As String = ""
        Transferencia(uc, Sub(f) classe = Tela.Campo(f, "cmbClasse").Text)
        Assert.Equal("0101 - RESIDENCIAL T", classe)
    End Sub

    <Fact>
    Public Sub TransferenciaAbreUnidadeSemTitular()
        Dim uc = NovaUc("", "")
        Dim lidos As String = ""
        ' Tela.Texto joins the fields with '|'. With no id_consumidor the current-holder code is
        ' empty, giving uc & '|RUA DA UC T|'.
        Dim janela = Transferencia(uc, Sub(f) lidos = Tela.Texto(f, "txtCodUC", "txtEndUC", "txtCodConsAtual"))
        Assert.Empty(janela.Mensagens)
        Assert.Equal(uc & "|RUA DA UC T|", lidos)
    End Sub

    <Fact>
    Public Sub EnderecoDeEntregaPesquisadoVaiParaAEntrega()
        ' ruaUc is the UC's own street; rua is the delivery street the search must find.
        Dim ruaUc = amb.Inserir("INSERT INTO `logra_rua` (`descricao`) VALUES ('RUA DA UC T')")
        Dim rua = amb.Inserir("INSERT INTO `logra_rua` (`descricao`, `cep`, `descricao_bairro`, `descricao_distrito`, `descricao_municipio`, `descricao_uf`) " &
                              "VALUES ('RUA DA ENTREGA TRANSF T', '78000-000', 'BAIRRO E T', 'DISTRITO E T', 'CIDADE E T', 'MT')")
        Dim uc = NovaUc(", `id_endereco`", ", " & ruaUc)
        Dim linhas As Integer = -1, entrega As String = "", unidade As String = ""
        Transferencia(uc, Sub(f)
                              ' The delivery-address buttons are on TabDados, so that tab is
                              ' selected first.
                              CType(Tela.Campo(f, "tabunid"), TabControl).SelectedTab = Tela.Campo(f, "TabDados")
                              Tela.Clicar(f, "btLocalizaEnderecoEntrega")
                              linhas = Tela.Pesquisar("ENTREGA TRANSF T", 0).Length
                              Tela.Escolher(0)
                              entrega = Tela.Texto(f, "txtCodigoEnderecoEntrega", "txtEnderecoEntrega", "txtBairroEntrega", "txtMunicipioEntrega", "txtUFentrega")
                              unidade = Tela.Texto(f, "txtCodEndUC", "txtEndUC")
                          End Sub)
        Assert.Equal(1, linhas)
        Assert.Equal(rua & "|RUA DA ENTREGA TRANSF T|BAIRRO E T|CIDADE E T|MT", entrega)
        ' Choosing a delivery address leaves the UC's own address code and street unchanged.
        Assert.Equal(ruaUc & "|RUA DA UC T", unidade)
    End Sub

    ''' <summary>Cadastra o que a gravação da transferência pede (classe 102, conjunto, vencimento, classificação) e os titulares; devolve o atual e o novo.</summary>
    Private Function PrepararGravacao() As Integer()
        ' Class 102 goes into the fatwin copy. Conjunto, due day, tarifa_classe and the
        ' classification go into the main schema, each deleted by its fixed id first so a rerun
        ' does not collide.
        Ambiente.Sql("INSERT INTO `classe` (`codigo`, `descricao`) VALUES ('102', 'COMERCIAL T')", fatwin)
        amb.Valor("DELETE FROM `conjunto` WHERE `id` = 8601; INSERT INTO `conjunto` (`id`, `codigo`) VALUES (8601, 'CJT8601');" &
                  "DELETE FROM `dia_vencimento` WHERE `id` = 8602; INSERT INTO `dia_vencimento` (`id`, `dia`) VALUES (8602, 25);" &
                  "DELETE FROM `tarifa_classe` WHERE `id_classe` = 102; INSERT INTO `tarifa_classe` (`id`, `codigo_sub_classe`, `descricao_sub_classe`, `id_classe`) VALUES (8603, 'B3', 'COMERCIAL T', 102);" &
                  "DELETE FROM `classificacao_comercial` WHERE `id` = '30.12.01';" &
                  "INSERT INTO `classificacao_comercial` (`id`, `descricao`, `consumidor`, `ligado`) VALUES ('30.12.01', 'TRANSFERENCIA DE TITULARIDADE', 1, 1)")
        Dim atual = amb.Inserir("INSERT INTO `consumidor` (`nome`, `tipo`) VALUES ('CARLA ATUAL T', 'F')")
        ' The new holder carries a CPF; the current one has only a name and type.
        Dim novo = amb.Inserir("INSERT INTO `consumidor` (`nome`, `cpf_cnpj`, `tipo`) VALUES ('DAVI NOVO T', '529.982.247-25', 'F')")
        Return {atual, novo}
    End Function

    <Fact>
    Public Sub TransferenciaGravaAEntregaLimpaSemCodigoEATarifaDaClasse()
        Dim titulares = PrepararGravacao(), atual = titulares(0), novo = titulares(1)
        ' Sem classe tarifária, como a importação do FatWin a deixa quando a subclasse não está cadastrada.
        Dim uc = NovaUc(", `id_consumidor`, `id_classe`, `conjunto`, `dia_vencimento`, `unid_id_fatwin`, `id_endereco`, `id_endereco_entrega`, `endereco_entrega`, `registro_imovel`",
                        ", " & atual & ", 102, 'CJT8601', '25', 8604, 8605, 8606, 'RUA ANTIGA DE ENTREGA T', 'MATRICULA 4417 T'")
        ' Types the new holder's code and calls LocalizarConsumidor by name with that id. It then
        ' clears the delivery address on TabDados and saves.
        Dim janela = Transferencia(uc, Sub(f)
                                         Tela.Campo(f, "txtCodConsNovo").Text = CStr(novo)
                                         CallByName(f, "LocalizarConsumidor", CallType.Method, novo)
                                         CType(Tela.Campo(f, "tabunid"), TabControl).SelectedTab = Tela.Campo(f, "TabDados")
                                         Tela.Clicar(f, "btLimpaEnderecoEntrega")
                                         Tela.Clicar(f, "btSalvar")
                                     End Sub)
        ' After saving, two questions are expected in this order: the change statement first, then
        ' the supply contract.
        Assert.Equal({"Transferência de titularidade concluída." & vbCrLf & vbCrLf & "Imprimir Demonstrativo de Alteração Cadastral?", "Deseja Imprimir o Contrato de Fornecimento?"}, janela.Mensagens)
        ' Worked result: id_consumidor becomes the new holder and id_endereco_entrega becomes NULL
        ' after the clear button. id_classe_tarifaria becomes 8603, the tarifa_classe row of class
        ' 102, although the UC had none. registro_imovel is kept.
        Assert.Equal(novo & vbTab & "NULL" & vbTab & "8603" & vbTab & "MATRICULA 4417 T",
                     amb.Valor("SELECT `id_consumidor`, `id_endereco_entrega`, `id_classe_tarifaria`, `registro_imovel` FROM `uc` WHERE `id` = " & uc))
    End Sub

    <Fact>
    Public Sub TransferenciaGravaOBairroEODistritoDaEntrega()
        Dim titulares = PrepararGravacao()
        Dim uc = NovaUc(", `id_consumidor`, `id_classe`, `conjunto`, `dia_vencimento`, `unid_id_fatwin`, `id_endereco`, `id_endereco_entrega`, `bairro_entrega`, `distrito_entrega`",
                        ", " & titulares(0) & ", 102, 'CJT8601', '25', 8604, 8605, 8606, 'BAIRRO DA ENTREGA T', 'DISTRITO DA ENTREGA T'")
        Transferencia(uc, Sub(f)
                              Tela.Campo(f, "txtCodConsNovo").Text = CStr(titulares(1))
                              CallByName(f, "LocalizarConsumidor", CallType.Method, titulares(1))
                              Tela.Clicar(f, "btSalvar")
                          End Sub)
        ' Saving without touching the delivery fields keeps the bairro and distrito already stored
        ' on the UC.
        Assert.Equal("BAIRRO DA ENTREGA T" & vbTab & "DISTRITO DA ENTREGA T", amb.Valor("SELECT `bairro_entrega`, `distrito_entrega` FROM `uc` WHERE `id` = " & uc))
    End Sub

End Class
