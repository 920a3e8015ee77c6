Imports System.Reflection
Imports Modulos

''' <summary>
''' A lista de ordens de serviço (frmOrdemServico), aberta como o menu Atendimento Comercial > Ordens de Serviço a abre
''' (Show com dono), e o que ela abre: a visualização da OS e as reimpressões dela, o TOI, a árvore das OS da unidade,
''' a agenda, o cancelamento, o envio para projeto, a liberação para operação, a requisição de material, a legenda e o
''' tipo de conclusão. As OS 2024106001 a 2024106004 (nomes com T106) são da consumidora 10601 na unidade 10602, a
''' 2024106002 do reclamante 10603; as 2024106005 a 2024106007 só servem às reimpressões.
''' </summary>
<Collection("MelreLia")>
Public Class OrdemServicoTestes
    Implements IDisposable

    ''' <summary>
    ''' Shared environment from the collection; it selects the company and names the integration
    ''' databases.
    ''' </summary>
    Private ReadOnly amb As Ambiente
    Private ReadOnly veiculos As String
    ''' <summary>
    ''' Name of the almox database, where the project test reads `orcamento_projeto` and
    ''' `orcamento_proj_obs`.
    ''' </summary>
    Private ReadOnly almox As String
    ''' <summary>
    ''' Includes 2024106008, which only the deadline test inserts; the constructor deletes it too,
    ''' so that test can insert it again on every run.
    ''' </summary>
    Private Const Protocolos As String = "2024106001, 2024106002, 2024106003, 2024106004, 2024106005, 2024106006, 2024106007, 2024106008"
    ''' <summary>
    ''' These classifications are deleted and reinserted with the print and ISO flags the reprint
    ''' tests rely on.
    ''' </summary>
    Private Const Classes As String = "'30.01', '20.08', '30.12.09', '30.12.01', '30.01.01', '30.10', '30.12.11', '30.95'"
    ''' <summary>
    ''' Configuration keys wiped both in the constructor and in Dispose, so a key one test inserts
    ''' (the 60-day increment, protocol printing) does not reach the next test.
    ''' </summary>
    Private Const Configuracoes As String = "'atendimento.Codigo.Poda', 'sistema.rpt.os.imprimirCargaInstalada', 'atendimento.ImprimeProtocolo', 'sistema.rpt.croqui.SubImpressao', 'atendimento.30.01.AcrescimoPrazo488'"

    ''' <summary>
    ''' Runs before each test; Dispose runs after each one.
    ''' </summary>
    Public Sub New(amb As Ambiente)
        Me.amb = amb
        veiculos = amb.Integracao("veiculos")
        almox = amb.Integracao("almox")
        ' The returned name is not kept, unlike veiculos and almox.
        amb.Integracao("medicao")
        ' Team 10621 holds only the first two colaborators; the third stays outside it, which the
        ' agenda test needs to add someone individually.
        Ambiente.Sql("INSERT INTO `colaborador` (`id`, `nome`, `ativo`) VALUES (10611, 'JOSE ELETRICISTA', 1), (10612, 'ANA AUXILIAR', 1), (10613, 'RUI MOTORISTA', 1);" &
                     "INSERT INTO `equipe` (`id`, `descricao`) VALUES (10621, 'EQUIPE NORTE');" &
                     "INSERT INTO `equipe_det` (`id_equipe`, `id_colaborador`, `nome`) VALUES (10621, 10611, 'JOSE ELETRICISTA'), (10621, 10612, 'ANA AUXILIAR');" &
                     "INSERT INTO `veiculo` (`id`, `descricao`, `indicativo`, `placa`) VALUES (10631, 'CAMINHONETE', 'P-31', 'XYZ-1061')", veiculos)
        Ambiente.Sql("INSERT INTO `cad_ordem` (`id_ordem`, `cod_ordem`, `sub_ordem`, `descricao`, `modelo_ordem`) VALUES (10641, 4601, '03', 'EXTENSAO DE REDE', 'ODI')", amb.Integracao("vida"))
        ' The almox `ordem` row points at the VIDA order through id_vida 10641.
        Ambiente.Sql("INSERT INTO `ordem` (`id`, `id_vida`, `ordem`, `subordem`, `tipo`, `descricao`) VALUES (10642, 10641, 4601, '03', 'ODI', 'EXTENSAO DE REDE');" &
                     "INSERT INTO `setor` (`id`, `descricao`) VALUES (10651, 'OBRAS'), (10652, 'MANUTENCAO');" &
                     "INSERT INTO `centro_custo` (`id`, `descricao`, `id_setor`) VALUES (7, 'OBRAS URBANAS', 10651);" &
                     "INSERT INTO `natureza` (`id`, `almox`, `regional`, `tipo`, `conta_deb`, `conta_cred`) VALUES (10661, 'OB', 1, 'Normal', '1.1', '2.2');" &
                     "INSERT INTO `material` (`id`, `almox`, `regional`, `descricao`, `saldo_fisico`, `uc`, `unidade`) VALUES (10671, 'OB', 1, 'CABO 16MM', 500, 1, 'M');" &
                     "INSERT INTO `material_detalhe` (`id`) VALUES (10671)", almox)
        ' Classification 30.01 prints service and sketch, 20.08 prints complaint; 2024106002
        ' belongs to a complainant with consumer and unit 0; 2024106003 is concluded with a
        ' conclusion row; 2024106004 is cancelled; the Poda setting names 30.12.11, the class of
        ' 2024106007.
        Ambiente.Sql("DELETE FROM `classificacao_comercial` WHERE `id` IN (" & Classes & ");" &
                     "INSERT INTO `classificacao_comercial` (`id`, `descricao`, `imprimir_reclamacao`, `imprimir_servico`, `imprimir_croqui`, `prazo_iso`, `prioridade_iso`) VALUES " &
                     "('30.01', 'LIGACAO NOVA', 0, 1, 1, 0, 0), ('20.08', 'DANO ELETRICO', 1, 0, 0, 3, 2), ('30.12.09', 'PARCELAMENTO', 0, 0, 0, 0, 0)," &
                     "('30.12.01', 'TRANSFERENCIA', 0, 0, 0, 0, 0), ('30.01.01', 'VISTORIA', 0, 0, 0, 0, 0), ('30.10', 'TROCA DE MEDIDOR', 0, 0, 0, 0, 0)," &
                     "('30.12.11', 'PODA', 0, 0, 0, 0, 0), ('30.95', 'SERVICO DIVERSO', 0, 0, 0, 0, 0);" &
                     "DELETE FROM `tipo_conclusao_os`; INSERT INTO `tipo_conclusao_os` (`id`, `descricao`) VALUES (1, 'EXECUTADA'), (2, 'NAO EXECUTADA');" &
                     "DELETE FROM `configuracoes` WHERE `nome` IN (" & Configuracoes & ");" &
                     "INSERT INTO `configuracoes` (`nome`, `valor`) VALUES ('atendimento.Codigo.Poda', '30.12.11'), ('sistema.rpt.os.imprimirCargaInstalada', 'S');" &
                     "DELETE FROM `consumidor` WHERE `id` = 10601; DELETE FROM `reclamante` WHERE `id` = 10603; DELETE FROM `uc` WHERE `id` = 10602;" &
                     "INSERT INTO `consumidor` (`id`, `nome`, `cpf_cnpj`) VALUES (10601, 'ANA T106', '111.222.333-44');" &
                     "INSERT INTO `reclamante` (`id`, `nome`, `cpf_cnpj`) VALUES (10603, 'BETO T106', '555.666.777-88');" &
                     "INSERT INTO `uc` (`id`, `id_consumidor`, `nome`, `endereco`, `numero`, `bairro`, `cidade`, `zlc`, `id_classe`, `grupo`, `situacao`) VALUES " &
                     "(10602, 10601, 'ANA T106', 'RUA DA OS', '10', 'CENTRO', 'CIDADE DOS TESTES', '01234567890', '401', 'B', 'L');" &
                     "DELETE FROM `carga` WHERE `id` = 10604; DELETE FROM `carga_det` WHERE `id` = 10604;" &
                     "INSERT INTO `carga` (`id`, `id_uc`, `responsavel`) VALUES (10604, 10602, 'ANA');" &
                     "INSERT INTO `carga_det` (`id`, `descricao`, `quantidade`, `potencia_unitario`, `potencia_total`) VALUES (10604, 'GELADEIRA', 1, 250, 250);" &
                     "DELETE FROM `os` WHERE `id` IN (" & Protocolos & "); DELETE FROM `os_conclusao` WHERE `id` IN (" & Protocolos & ");" &
                     "DELETE FROM `os_historico` WHERE `id_atendimento` IN (" & Protocolos & ");" &
                     "INSERT INTO `os` (`id`, `id_sub`, `data`, `id_class_comercial`, `descr_class_comercial`, `id_consumidor`, `id_reclamante`, `id_uc`, `nome`, `solicitante`, `historico`, `prazo`, `status`, `uc_nova_ligacao`, `data_conclusao`, `data_cancelamento`, `id_sub_parent`) VALUES " &
                     "(2024106001, 1, '2024-03-10 09:00:00', '30.01', 'LIGACAO NOVA', 10601, NULL, 10602, 'ANA T106', 'ANA', 'LIGAR A CASA', 5, 'Incluída', 0, NULL, NULL, 0)," &
                     "(2024106002, 1, '2024-04-05 10:00:00', '20.08', 'DANO ELETRICO', 0, 10603, 0, 'BETO T106', 'BETO', 'QUEIMOU A TV', 30, 'Incluída', 0, NULL, NULL, 0)," &
                     "(2024106003, 1, '2024-04-06 10:00:00', '30.12.09', 'PARCELAMENTO', 10601, NULL, 10602, 'CARLA T106', 'CARLA', 'PARCELAR A DIVIDA', 2, 'Concluída', 0, '2024-04-07 11:00:00', NULL, 0)," &
                     "(2024106004, 1, '2024-04-08 10:00:00', '30.12.01', 'TRANSFERENCIA', 10601, NULL, 10602, 'DUDA T106', 'DUDA', 'TROCAR O TITULAR', 2, 'Cancelamento', 0, NULL, '2024-04-09 08:00:00', 0)," &
                     "(2024106005, 1, '2024-04-10 10:00:00', '30.01.01', 'VISTORIA', 10601, NULL, 10602, 'ANA', 'ANA', 'VISTORIAR', 2, 'Incluída', 0, NULL, NULL, 0)," &
                     "(2024106006, 1, '2024-04-10 10:00:00', '30.10', 'TROCA DE MEDIDOR', 10601, NULL, 10602, 'ANA', 'ANA', 'TROCAR', 2, 'Incluída', 0, NULL, NULL, 0)," &
                     "(2024106007, 1, '2024-04-10 10:00:00', '30.12.11', 'PODA', 10601, NULL, 10602, 'ANA', 'ANA', 'PODAR', 2, 'Incluída', 0, NULL, NULL, 0);" &
                     "INSERT INTO `os_conclusao` (`id`, `id_sub`, `data`, `historico`) VALUES (2024106003, 1, '2024-04-07 11:00:00', 'PARCELADO EM 3 VEZES')", amb.Esquema)
    End Sub

    ''' <summary>
    ''' xUnit calls this after each test; only the configuration keys are removed here, the rest is
    ''' wiped by the next constructor.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Ambiente.Sql("DELETE FROM `configuracoes` WHERE `nome` IN (" & Configuracoes & ")", amb.Esquema)
    End Sub

    '// A lista, aberta como o menu a abre, pesquisando o texto
    Private Function AbrirLista(Optional criterio As String = "T106") As Form
        ' The company is picked before the list is built, so every test that opens the list gets
        ' it.
        amb.UsarEmpresa()
        Dim lista = Tela.Mostrar(New frmOrdemServico)
        ' The default "T106" matches the names of 2024106001 to 2024106004; the names of
        ' 2024106005 to 2024106007 lack it, so the list asserts never show them.
        Tela.Campo(lista, "txtCriterios").Text = criterio
        Tela.Clicar(lista, "btPesquisa")
        Return lista
    End Function

    '// As OS mostradas na lista ("protocolo-sub"), em ordem
    Private Shared Function Mostradas(lista As Form) As String()
        Dim grade As DataGridView = Tela.Campo(lista, "dtgResultado")
        ' Rows become "protocol-sub" strings, sorted so the assert does not depend on the grid's
        ' own order.
        Return grade.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("Protocolo").Value.ToString & "-" & r.Cells("S").Value.ToString).OrderBy(Function(s) s).ToArray()
    End Function

    '// Seleciona na lista a linha da OS, como o clique do usuário
    Private Shared Sub Selecionar(lista As Form, protocolo As Long, Optional subProtocolo As Integer = 1)
        Dim grade As DataGridView = Tela.Campo(lista, "dtgResultado")
        ' Single throws if the OS is absent from the grid or appears twice, so a missing row fails
        ' here and not later.
        Dim linha = grade.Rows.Cast(Of DataGridViewRow).Single(Function(r) CLng(r.Cells("Protocolo").Value) = protocolo AndAlso CInt(r.Cells("S").Value) = subProtocolo)
        ' CurrentCell can only be set to a visible cell; setting it moves the current row as a
        ' click would.
        grade.CurrentCell = linha.Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible)
    End Sub

    '// Clica no botão da tela com a aba dele à frente, como o usuário (um botão de aba escondida não se clica)
    Private Shared Sub ClicarNaAba(form As Form, nome As String)
        Dim bt As Control = Tela.Campo(form, nome)
        ' The parents are walked to the top, so a button inside nested tabs brings every enclosing
        ' TabPage forward.
        Dim pai = bt.Parent
        While pai IsNot Nothing
            If TypeOf pai Is TabPage Then CType(pai.Parent, TabControl).SelectedTab = CType(pai, TabPage)
            pai = pai.Parent
        End While
        CType(bt, Button).PerformClick()
    End Sub

    ''' <summary>
    ''' Runs on the main schema unless another database name is given.
    ''' </summary>
    Private Function Valor(sql As String, Optional banco As String = Nothing) As String
        ' Tabs between columns become "|" so the expected values can be written as pipe strings;
        ' rows keep their line feeds for Split.
        Return Ambiente.Sql(sql, If(banco, amb.Esquema)).Replace(ControlChars.Tab, "|")
    End Function

    <Fact>
    Public Sub ListaFiltraPorTextoSituacaoTipoOrigemClassificacaoEData()
        Dim tela As New Tela
        tela.Executar(Sub()
                          Dim lista = AbrirLista()
                          ' Por padrão, só as abertas (nem concluídas nem canceladas).
                          Assert.Equal({"2024106001-1", "2024106002-1"}, Mostradas(lista))
                          Dim filtro As ListView = Tela.Campo(lista, "lvFiltro")
                          ' A filter change only takes effect on btPesquisa, so each check is
                          ' followed by a new search.
                          Dim marcar = Sub(item As String, marcado As Boolean)
                                           filtro.Items.Cast(Of ListViewItem).Single(Function(i) i.Text = item).Checked = marcado
                                           Tela.Clicar(lista, "btPesquisa")
                                       End Sub
                          marcar("Concluídas", True)
                          Assert.Equal({"2024106003-1"}, Mostradas(lista))
                          marcar("Concluídas", False)
                          marcar("Canceladas", True)
                          Assert.Equal({"2024106004-1"}, Mostradas(lista))
                          ' "Todas" is checked while "Canceladas" is still checked, and all four
                          ' T106 OS show.
                          marcar("Todas", True)
                          Assert.Equal({"2024106001-1", "2024106002-1", "2024106003-1", "2024106004-1"}, Mostradas(lista))
                          marcar("Todas", False)
                          marcar("Canceladas", False)
                          ' Only the complainant's OS counts as a complaint here.
                          marcar("Reclamações", True)
                          Assert.Equal({"2024106002-1"}, Mostradas(lista))
                          marcar("Reclamações", False)
                          marcar("Ordens Serviços", True)
                          Assert.Equal({"2024106001-1"}, Mostradas(lista))
                          marcar("Ordens Serviços", False)

                          ' Origem: sem Consumidor, só as do reclamante.
                          Tela.Clicar(lista, "mnuConsumidor")
                          Assert.Equal({"2024106002-1"}, Mostradas(lista))
                          Tela.Clicar(lista, "mnuConsumidor")
                          ' Classificação: o item da 30.01 desmarcado tira a OS dela.
                          Dim menu As ToolStripMenuItem = Tela.Campo(lista, "mnuSolicitacaoServicos")
                          ' The item text is "code - description"; clicking it refreshes the list
                          ' without btPesquisa, and the second click restores it.
                          Dim item3001 = menu.DropDownItems.OfType(Of ToolStripMenuItem).Single(Function(i) i.Text = "30.01 - LIGACAO NOVA")
                          item3001.PerformClick()
                          Assert.Equal({"2024106002-1"}, Mostradas(lista))
                          item3001.PerformClick()
                          ' Todas as palavras têm de aparecer.
                          Tela.Campo(lista, "txtCriterios").Text = "BETO T106"
                          Tela.Clicar(lista, "btPesquisa")
                          Assert.Equal({"2024106002-1"}, Mostradas(lista))
                          ' A data da solicitação no período.
                          Tela.Campo(lista, "txtCriterios").Text = "T106"
                          ' With the date filter on, only 2024106001's request date falls inside
                          ' the chosen month.
                          CType(Tela.Campo(lista, "chkFiltrarData"), CheckBox).Checked = True
                          CType(Tela.Campo(lista, "DateTimePicker1"), DateTimePicker).Value = New Date(2024, 3, 1)
                          CType(Tela.Campo(lista, "DateTimePicker2"), DateTimePicker).Value = New Date(2024, 3, 31)
                          Tela.Clicar(lista, "btPesquisa")
                          Assert.Equal({"2024106001-1"}, Mostradas(lista))

                          ' As cores dos prazos: o Timer1 as pinta (PintaPrazos) quando a lista é a janela ativa, o que sob o Xvfb, sem
                          ' gerenciador de janelas, nenhuma é; pinta-se como o tique pinta.
                          Dim grade As DataGridView = Tela.Campo(lista, "dtgResultado")
                          ' Refresh and DoEvents let the grid finish building its cells before the
                          ' prazo icons are set.
                          grade.Refresh()
                          Application.DoEvents()
                          ' GetMethod with NonPublic or Instance finds PintaPrazos only while it
                          ' stays a non-public instance method; otherwise it returns Nothing and
                          ' Invoke fails.
                          lista.GetType().GetMethod("PintaPrazos", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(lista, Nothing)
                          ' Every one of the six status columns of the first row must hold an
                          ' image after painting.
                          Assert.All({"P", "A", "R", "J", "V", "O"}, Sub(c) Assert.IsAssignableFrom(Of Drawing.Image)(grade.Rows(0).Cells(c).Value))
                      End Sub)
        ' No message box appeared during any of the searches.
        Assert.Empty(tela.Mensagens)
    End Sub

    <Fact>
    Public Sub PrazoDaLigacaoNovaComDoacaoContaOAcrescimoDaVistoria()
        ' A ligação nova 2024106008 da unidade nova 10605, com doação aceita, vistoriada há 20 dias; o prazo de 5 dias
        ' conta do fim da vistoria mais o acréscimo de 60 dias, e assim ainda corre.
        amb.Valor("INSERT INTO `configuracoes` (`nome`, `valor`) VALUES ('atendimento.30.01.AcrescimoPrazo488', '60');" &
                  "DELETE FROM `uc_nova_ligacao` WHERE `id` = 10605; INSERT INTO `uc_nova_ligacao` (`id`, `nome`, `doacao_material`) VALUES (10605, 'EVA T106', 'A');" &
                  "INSERT INTO `os` (`id`, `id_sub`, `data`, `id_class_comercial`, `id_consumidor`, `id_uc`, `nome`, `prazo`, `status`, `uc_nova_ligacao`, `data_conclusao`, `id_sub_parent`) VALUES " &
                  "(2024106008, 1, NOW() - INTERVAL 30 DAY, '30.01', 10601, 10605, 'EVA T106', 5, 'Incluída', 1, NULL, 0)," &
                  "(2024106008, 2, NOW() - INTERVAL 25 DAY, '30.01.01', 10601, 10605, 'EVA T106', 2, 'Concluída', 1, NOW() - INTERVAL 20 DAY, 1)")
        ' The inserted OS and settings sit above: sub 1 requested 30 days ago with a 5-day prazo,
        ' sub 2 a concluded inspection whose parent is sub 1.
        Dim tela As New Tela
        ' Index in this array equals the icon index: Lime 0, Yellow 1, Red 2, and so on.
        Dim cores = {Drawing.Color.Lime, Drawing.Color.Yellow, Drawing.Color.Red, Drawing.Color.White, Drawing.Color.Black, Drawing.Color.Blue}
        ' Stays -1 if the painted pixel matches none of the colours, which fails the final assert.
        Dim prazo As Integer = -1
        tela.Executar(Sub()
                          ' Searching "EVA T106" leaves 2024106008 as the only row, so row 0 is
                          ' it.
                          Dim lista = AbrirLista("EVA T106")
                          Dim grade As DataGridView = Tela.Campo(lista, "dtgResultado")
                          grade.Refresh()
                          Application.DoEvents()
                          ' Sob o Mono os ícones da lista saem iguais; cada um ganha uma cor só, para se saber qual foi pintado.
                          Dim icones As ImageList = Tela.Campo(lista, "imglistStatus")
                          ' The image list is replaced by solid 16x16 squares in the order of
                          ' cores, so the colour of whatever image PintaPrazos picks gives its
                          ' index.
                          icones.Images.Clear()
                          For Each c In cores
                              Dim b As New Drawing.Bitmap(16, 16)
                              Drawing.Graphics.FromImage(b).Clear(c)
                              icones.Images.Add(b)
                          Next
                          ' PintaPrazos is called only after the icons are replaced, so it assigns
                          ' the coloured squares.
                          lista.GetType().GetMethod("PintaPrazos", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(lista, Nothing)
                          ' The centre pixel of the image in column P identifies the icon chosen.
                          Dim cor = CType(grade.Rows(0).Cells("P").Value, Drawing.Bitmap).GetPixel(8, 8).ToArgb()
                          ' Worked case: inspection end 20 days ago plus 60 plus the 5-day prazo
                          ' puts the deadline 45 days ahead, index 0; without the 60 it would be
                          ' 15 days past, index 2.
                          prazo = Array.FindIndex(cores, Function(c) c.ToArgb() = cor)
                      End Sub)
        ' No message appeared while the list loaded or painted.
        Assert.Empty(tela.Mensagens)
        ' O ícone 0, no prazo; sem o acréscimo seria o 2, atrasada.
        Assert.Equal(0, prazo)
    End Sub

    <Fact>
    Public Sub VisualizacaoMostraAOSESalvaAJustificativaDaConclusaoUmaVez()
        Dim tela As New Tela
        ' historico starts at -1 so an unreached branch cannot pass by chance.
        Dim campos As String() = Nothing, historico As Integer = -1
        ' The flags start True so that each Assert.False fails if its branch never ran.
        Dim salvarDepois As Boolean = True, salvarDeNovo As Boolean = True, salvarAberta As Boolean = True
        ' One handler serves every opening: 2024106001 (open) only records whether save is
        ' enabled; the first other opening reads the fields, saves a justification and records the
        ' save state; any later opening only records it.
        tela.AoAbrir("frmOrdemServicoVisualizacao", Sub(f)
                                                        If Tela.Texto(f, "txtProtocolo") = "2024106001" Then
                                                            salvarAberta = CType(Tela.Campo(f, "btSalvar"), ToolStripButton).Enabled
                                                        ElseIf campos Is Nothing Then
                                                            campos = {"txtProtocolo", "txtSubProtocolo", "txtDescrSolicitacao", "txtSolicitante", "txtNomeReclamante", "txtCodigoReclamante",
                                                                      "txtHistorico", "txtPrazo", "txtStatus", "txtDataSolicitacao", "txtConclusao", "txtHistoricoConclusao"}.Select(Function(n) Tela.Texto(f, n)).ToArray()
                                                            historico = CType(Tela.Campo(f, "lvHistorico"), ListView).Items.Count
                                                            Tela.Campo(f, "txtJustificativa").Text = "CONSUMIDOR PEDIU"
                                                            Tela.Clicar(f, "btSalvar")
                                                            salvarDepois = CType(Tela.Campo(f, "btSalvar"), ToolStripButton).Enabled
                                                        Else
                                                            salvarDeNovo = CType(Tela.Campo(f, "btSalvar"), ToolStripButton).Enabled
                                                        End If
                                                        ' Each visualization is closed so the double-click
                                                        ' that opened it can return.
                                                        f.Close()
                                                    End Sub)
        ' One history row for 2024106003, so lvHistorico must show exactly one item.
        amb.Valor("INSERT INTO `os_historico` (`data`, `historico`, `id_atendimento`, `id_sub`) VALUES ('2024-04-07 11:00:00', 'ORDEM DE SERVIÇO CONCLUÍDA', 2024106003, 1)")
        tela.Executar(Sub()
                          Dim lista = AbrirLista()
                          ' "Todas" is needed because the concluded 2024106003 is hidden by
                          ' default.
                          CType(Tela.Campo(lista, "lvFiltro"), ListView).Items.Cast(Of ListViewItem).Single(Function(i) i.Text = "Todas").Checked = True
                          Tela.Clicar(lista, "btPesquisa")
                          Dim grade As DataGridView = Tela.Campo(lista, "dtgResultado")
                          ' The protected OnCellDoubleClick is invoked with the current cell's
                          ' coordinates, raising CellDoubleClick as a real double-click on that
                          ' row would.
                          Dim duploClique = Sub(protocolo As Long)
                                                Selecionar(lista, protocolo)
                                                GetType(DataGridView).GetMethod("OnCellDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance) _
                                                    .Invoke(grade, {New DataGridViewCellEventArgs(grade.CurrentCell.ColumnIndex, grade.CurrentRow.Index)})
                                            End Sub
                          duploClique(2024106003)
                          ' Já justificada, a conclusão não se salva de novo; nem a de uma OS não concluída.
                          duploClique(2024106003)
                          duploClique(2024106001)
                      End Sub)
        ' One message: only the first save of 2024106003 succeeded; the other openings had save
        ' disabled.
        Assert.Equal({"OS salva com sucesso!"}, tela.Mensagens)
        ' For a consumer OS the reclamante fields show the consumer's name and id 10601.
        Assert.Equal({"2024106003", "1", "30.12.09 - PARCELAMENTO", "CARLA", "CARLA T106", "10601", "PARCELAR A DIVIDA", "2", "Concluída",
                      "06/04/2024 10:00:00", "07/04/2024 11:00:00", "PARCELADO EM 3 VEZES"}, campos)
        Assert.Equal(1, historico)
        Assert.False(salvarDepois)
        Assert.False(salvarDeNovo)
        Assert.False(salvarAberta)
        ' The justification typed in the first opening reached `os_conclusao`.
        Assert.Equal("CONSUMIDOR PEDIU", Valor("SELECT `justificativa` FROM `os_conclusao` WHERE `id` = 2024106003"))
    End Sub

    '// Na visualização aberta, clica em cada botão de impressão que ela mostra; devolve "botão: relatórios" de cada um
    Private Shared Function Reimprimir(f As Form, tela As Tela) As List(Of String)
        Dim barra As ToolStrip = Tela.Campo(f, "tsMenuSuperior")
        Dim feitos As New List(Of String)
        ' ToList takes a snapshot before any click; only Available buttons count, without save and
        ' close.
        For Each bt In barra.Items.OfType(Of ToolStripButton).Where(Function(b) b.Available AndAlso b.Name <> "btSalvar" AndAlso b.Name <> "btFechar").ToList()
            ' Counts taken before the click so only the reports and messages this button produced
            ' are kept.
            Dim modais = tela.Relatorios.Count, mensagens = tela.Mensagens.Count
            bt.PerformClick()
            ' Reports shown as open, visible windows are read here; those Tela recorded are read
            ' from tela.Relatorios.
            Dim abertos = Application.OpenForms.OfType(Of Apoio.UI.frmRelatorio).Where(Function(r) r.Visible).ToList()
            ' Recorded report names, then visible window report names, then new messages, all
            ' joined into one "button: names" entry.
            Dim nomes = tela.Relatorios.Skip(modais).Concat(abertos.Select(Function(r) r.cryRpt)).Select(Function(r) r.Name).Concat(tela.Mensagens.Skip(mensagens))
            feitos.Add(bt.Name & ": " & String.Join(", ", nomes))
            ' Windows are closed so the next button does not count them again.
            abertos.ForEach(Sub(r) r.Close())
        Next
        ' Closing the visualization lets the modal Mostrar that opened it return.
        f.Close()
        Return feitos
    End Function

    <Fact>
    Public Sub ReimpressoesDaVisualizacaoMostramOsDocumentosDaOS()
        ' These rows make the damage report and disturbance analysis of 2024106002, the instalment
        ' documents of 2024106003 and the transfer documents of 2024106004 available for reprint.
        amb.Valor("INSERT INTO `laudo_dano_eletrico` (`protocolo`, `sub_protocolo`, `id_uc`) VALUES (2024106002, 1, 10602);" &
                  "INSERT INTO `analise_perturbacao` (`protocolo`, `sub_protocolo`, `id_uc`) VALUES (2024106002, 1, 10602);" &
                  "INSERT INTO `os_parcela` (`protocolo`, `sub_protocolo`, `id_uc`, `nome`) VALUES (2024106003, 1, 10602, 'CARLA T106');" &
                  "INSERT INTO `uc_auditoria` (`id`, `id_consumidor`, `protocolo`, `evento_auditoria`) VALUES (10602, 10601, 2024106004, 'O')")
        Dim tela As New Tela
        Dim feitos As New Dictionary(Of Long, List(Of String))
        ' Keyed by the protocol shown in the form, so each OS keeps its own list.
        tela.AoAbrir("frmOrdemServicoVisualizacao", Sub(f) feitos(CLng(Tela.Texto(f, "txtProtocolo"))) = Reimprimir(f, tela))
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          ' A bare form serves as owner for every modal visualization.
                          Dim dono As New Form
                          For Each protocolo As Long In {2024106001, 2024106002, 2024106003, 2024106004, 2024106005, 2024106006, 2024106007}
                              Tela.Mostrar(New frmOrdemServicoVisualizacao(protocolo, 1), True, dono)
                          Next
                      End Sub)
        ' The three buttons expected on every OS besides its own.
        Dim comuns = {"btImpCargaInstalada: CargaInstalada.rpt", "btHistoricoOS: HistoricoCompletoOS.rpt", "btImpTermoInspencao: RelTermoOcorrenciaInspecao.rpt"}
        Dim esperados As New Dictionary(Of Long, String()) From {
            {2024106001, {"btImpSolicitacao: OrdemServico.rpt", "btImpCroqui: croquiOS.rpt.rpt", "btImpContratoNovaLigacao: ContratoNovaLigacao.rpt"}},
            {2024106002, {"btImpReclamacao: Reclamacao.rpt", "btImpLaudoDanoEletrico: ConclusaoEncaminhamento.rpt", "btImpAnalisePerturbacaoPeriodo: AnalisePerturbacao.rpt"}},
            {2024106003, {"btImpParcelamento: relParcelamentoContrato.rpt", "btImpParcelamentoDet: relParcelamentoConclusao.rpt"}},
            {2024106004, {"btImpContratoNovaLigacao: ContratoNovaLigacao.rpt", "btImpTransferencia: TransferenciaTitularidade.rpt, AutorizacaoTransferencia.rpt"}},
            {2024106005, {"btImpVistoria: ReprovacaoVistoriaNovaLigacao.rpt"}},
            {2024106006, {"btImpAcompanhamento: relAcompanhamentoTrocaMedidor.rpt"}},
            {2024106007, {"btFormulaReprovaPoda: ReprovacaoPoda.rpt"}}}
        Assert.Empty(tela.Mensagens)
        For Each par In esperados
            ' A reclamação do reclamante não tem unidade: o TOI não sai.
            Dim todos = par.Value.Concat(comuns).Select(Function(b) If(par.Key = 2024106002 AndAlso b.StartsWith("btImpTermo"), "btImpTermoInspencao: ", b))
            ' Both sides are sorted, so the order of the toolbar buttons does not matter, but an
            ' extra or missing button does.
            Assert.Equal(todos.OrderBy(Function(b) b), feitos(par.Key).OrderBy(Function(b) b))
        Next
    End Sub

    <Fact>
    Public Sub TermoDeInspecaoDaVisualizacaoDeUnidadeRuralMostraAClasseRural()
        ' With class '501' the TOI shows RURAL; the tree test keeps '401', which shows COMERCIAL.
        amb.Valor("UPDATE `uc` SET `id_classe` = '501' WHERE `id` = 10602")
        Dim tela As New Tela
        Dim toi As CrystalDecisions.CrystalReports.Engine.ReportDocument = Nothing
        tela.AoAbrir("frmOrdemServicoVisualizacao", Sub(f)
                                                        Tela.Clicar(f, "btImpTermoInspencao")
                                                        ' The TOI opens as a visible report window; Single
                                                        ' fails if there are none or several.
                                                        toi = Application.OpenForms.OfType(Of Apoio.UI.frmRelatorio).Single(Function(r) r.Visible).cryRpt
                                                        f.Close()
                                                    End Sub)
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          Tela.Mostrar(New frmOrdemServicoVisualizacao(2024106001, 1), True)
                      End Sub)
        Assert.Empty(tela.Mensagens)
        ' The class comes from the first row of the report's first data table.
        Assert.Equal("RURAL", toi.Data.Tables(0).Rows(0)("classe").ToString)
    End Sub

    <Fact>
    Public Sub ReimpressaoDaSolicitacaoDoReclamanteImprimeOProtocoloComCpfEEnderecoDele()
        ' Protocol printing on, service printing on for 20.08, and an address for the complainant,
        ' whose data the protocol must use.
        amb.Valor("INSERT INTO `configuracoes` (`nome`, `valor`) VALUES ('atendimento.ImprimeProtocolo', 'S');" &
                  "UPDATE `classificacao_comercial` SET `imprimir_servico` = 1 WHERE `id` = '20.08';" &
                  "UPDATE `reclamante` SET `endereco` = 'RUA DO RECLAMANTE', `bairro` = 'VILA', `numero` = '20', `municipio` = 'CIDADE DOS TESTES' WHERE `id` = 10603")
        Dim tela As New Tela
        tela.AoAbrir("frmOrdemServicoVisualizacao", Sub(f)
                                                        Tela.Clicar(f, "btImpSolicitacao")
                                                        f.Close()
                                                    End Sub)
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          Tela.Mostrar(New frmOrdemServicoVisualizacao(2024106002, 1), True)
                      End Sub)
        ' Single fails unless the solicitation click recorded exactly one protocol report.
        Dim protocolo = tela.Relatorios.Single(Function(r) r.Name = "ProtocoloAtendimento.rpt")
        ' Name, CPF/CNPJ and the address parts are joined with " - " before the reason, which is
        ' not checked.
        Assert.StartsWith("Consumidor/Reclamante: BETO T106 - CPF/CNPJ: 555.666.777-88 - Endereço: RUA DO RECLAMANTE - VILA - 20 - CIDADE DOS TESTES - Motivo: ",
                          Convert.ToString(protocolo.Data.Tables(0).Rows(0)("observacao")))
    End Sub

    <Fact>
    Public Sub ListaImprimeOTOIEMostraAArvoreDasOSDaUnidade()
        Dim tela As New Tela
        Dim toi As CrystalDecisions.CrystalReports.Engine.ReportDocument = Nothing
        Dim arvore As String() = Nothing, solicitante As String = "", consumidor As String = "", detalhe As String() = Nothing
        tela.Executar(Sub()
                          Dim lista = AbrirLista()
                          Selecionar(lista, 2024106001)
                          ' Printing from the list uses the selected OS, 2024106001.
                          Tela.Clicar(lista, "btImprimir")
                          toi = Application.OpenForms.OfType(Of Apoio.UI.frmRelatorio).Single(Function(r) r.Visible).cryRpt
                          Tela.Clicar(lista, "DetalhesDaOSToolStripMenuItem")
                          ' The details form opens modeless, so it is read while the list is still
                          ' open.
                          Dim det = Tela.Aberto("frmOrdemServicoVisualizacaoDet")
                          Dim tv As TreeView = Tela.Campo(det, "tvOrdemServico")
                          arvore = tv.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text & ": " & String.Join(", ", n.Nodes.Cast(Of TreeNode).Select(Function(c) c.Text.Substring(14)))).ToArray()
                          solicitante = CType(Tela.Campo(det, "dtgSolicitante"), DataGridView).Rows(0).Cells("Nome/Razão Social").Value.ToString
                          consumidor = CType(Tela.Campo(det, "dtgConsumidorReclamante"), DataGridView).Rows(0).Cells("nome").Value.ToString
                          ' Selecting the first child of 2024106003 fills lvDetalhe with that OS's
                          ' data.
                          tv.SelectedNode = tv.Nodes("2024106003").Nodes(0)
                          detalhe = CType(Tela.Campo(det, "lvDetalhe"), ListBox).Items.Cast(Of Object).Select(Function(i) Convert.ToString(i)).ToArray()
                      End Sub)
        Assert.Empty(tela.Mensagens)
        Assert.Equal("RelTermoOcorrenciaInspecao.rpt", toi.Name)
        ' The report takes the protocol as parameter pProtocolo.
        Assert.Equal(2024106001L, CLng(toi.Parameters("pProtocolo")))
        Dim uc = toi.Data.Tables(0).Rows(0)
        Assert.Equal({"ANA T106", "COMERCIAL", "RUA DA OS"}, {uc("nome").ToString, uc("classe").ToString, uc("endereco").ToString})
        ' The subreport lists the load of unit 10602 (load 10604).
        Assert.Equal("GELADEIRA", toi.Subreports("subLevantamentoCarga").Data.Tables(0).Rows(0)("descricao").ToString)
        ' The tree holds every OS of unit 10602 whatever its status, including 2024106005 to
        ' 2024106007; 2024106002 has unit 0 and is absent.
        Assert.Equal({"2024106001: 30.01 - LIGACAO NOVA", "2024106003: 30.12.09 - PARCELAMENTO", "2024106004: 30.12.01 - TRANSFERENCIA", "2024106005: 30.01.01 - VISTORIA",
                      "2024106006: 30.10 - TROCA DE MEDIDOR", "2024106007: 30.12.11 - PODA"}, arvore)
        Assert.Equal("ANA T106", solicitante)
        Assert.Equal("ANA T106", consumidor)
        Assert.Contains("PARCELAR A DIVIDA", detalhe)
        Assert.Contains("2024106003", detalhe)
    End Sub

    <Fact>
    Public Sub ListaImprimeOTOIDeUnidadeRuralComAClasseRural()
        ' Same class change as the visualization test, but printed from the list.
        amb.Valor("UPDATE `uc` SET `id_classe` = '501' WHERE `id` = 10602")
        Dim tela As New Tela
        Dim toi As CrystalDecisions.CrystalReports.Engine.ReportDocument = Nothing
        tela.Executar(Sub()
                          Dim lista = AbrirLista()
                          Selecionar(lista, 2024106001)
                          Tela.Clicar(lista, "btImprimir")
                          toi = Application.OpenForms.OfType(Of Apoio.UI.frmRelatorio).Single(Function(r) r.Visible).cryRpt
                      End Sub)
        Assert.Empty(tela.Mensagens)
        Assert.Equal("RURAL", toi.Data.Tables(0).Rows(0)("classe").ToString)
    End Sub

    <Fact>
    Public Sub CancelamentoGravaOMotivoETiraAOSDasAbertas()
        Dim tela As New Tela
        Dim campos As String() = Nothing, restantes As String() = Nothing, bloqueada As Boolean = False
        ' The first save has no reason and yields the single "Preencha" message; the second, with
        ' a reason, saves without any message.
        tela.AoAbrir("frmOrdemServicoCancelamento", Sub(f)
                                                        campos = {"txtProtocolo", "txtSubProtocolo", "txtHistorico", "txtSolicitante", "txtSolicitanteCancelamento", "txtDataOs"}.Select(Function(n) Tela.Texto(f, n)).ToArray()
                                                        Tela.Clicar(f, "btSalvar")
                                                        Tela.Campo(f, "txtMotivoCancelamento").Text = "DESISTIU DA LIGACAO"
                                                        Tela.Clicar(f, "btSalvar")
                                                    End Sub)
        tela.Executar(Sub()
                          Dim lista = AbrirLista()
                          Selecionar(lista, 2024106001)
                          ' The list re-searches after cancelling, so 2024106001 leaves the open
                          ' OS.
                          Tela.Clicar(lista, "tspCancelamentoOS")
                          restantes = Mostradas(lista)
                          ' Selecionada, uma OS cancelada não se conclui nem se cancela de novo.
                          CType(Tela.Campo(lista, "lvFiltro"), ListView).Items.Cast(Of ListViewItem).Single(Function(i) i.Text = "Canceladas").Checked = True
                          Tela.Clicar(lista, "btPesquisa")
                          Selecionar(lista, 2024106001)
                          bloqueada = Not CType(Tela.Campo(lista, "tsdCancelamento"), ToolStripItem).Enabled AndAlso Not CType(Tela.Campo(lista, "tsdConclusao"), ToolStripItem).Enabled
                      End Sub)
        Assert.Equal({"2024106001", "1", "LIGAR A CASA", "ANA", "ANA", "10/03/2024"}, campos)
        Assert.Single(tela.Mensagens)
        Assert.StartsWith("Preencha o(s) campo(s) a seguir:", tela.Mensagens(0))
        Assert.Equal({"2024106002-1"}, restantes)
        Assert.True(bloqueada)
        Assert.Equal("DESISTIU DA LIGACAO|ANA", Valor("SELECT `motivo`, `solicitante` FROM `os_cancelamento` WHERE `protocolo` = 2024106001 AND `sub_protocolo` = 1"))
        ' Status becomes "Cancelamento" and the cancel date is set, read here as 1.
        Assert.Equal("Cancelamento|1", Valor("SELECT `status`, `data_cancelamento` IS NOT NULL FROM `os` WHERE `id` = 2024106001 AND `id_sub` = 1"))
        ' The history holds exactly one row, equal to the reason.
        Assert.Equal("DESISTIU DA LIGACAO", Valor("SELECT `historico` FROM `os_historico` WHERE `id_atendimento` = 2024106001"))
    End Sub

    <Fact>
    Public Sub EnviarParaProjetoCriaOProjetoEReprovaAVistoriaAberta()
        ' Open inspection, sub 2, under sub 1; sending to project must reprove it.
        amb.Valor("INSERT INTO `os` (`id`, `id_sub`, `data`, `id_class_comercial`, `id_consumidor`, `id_uc`, `nome`, `status`, `uc_nova_ligacao`, `id_sub_parent`) VALUES " &
                  "(2024106001, 2, '2024-03-11 09:00:00', '30.01.01', 10601, 10602, 'ANA', 'Incluída', 0, 1)")
        Dim tela As New Tela
        Dim restantes As String() = Nothing, somenteLeitura As String = ""
        tela.AoAbrir("frmOrdemServicoProjeto", Sub(f)
                                                   ' Save is enabled only on the first opening; the
                                                   ' reopening below is read-only, so the handler reads
                                                   ' it and closes.
                                                   If CType(Tela.Campo(f, "btSalvar"), ToolStripItem).Enabled Then
                                                       Tela.Campo(f, "txtDescricaoMotivo").Text = "REDE NOVA NA RUA"
                                                       Tela.Clicar(f, "btSalvar")
                                                   Else
                                                       somenteLeitura = Tela.Texto(f, "txtCodigoProjeto", "txtDescricaoMotivo")
                                                       f.Close()
                                                   End If
                                               End Sub)
        tela.Executar(Sub()
                          Dim lista = AbrirLista()
                          Selecionar(lista, 2024106001)
                          Tela.Clicar(lista, "EnviarToolStripMenuItem")
                          ' Once sent to project, 2024106001 leaves the open list.
                          restantes = Mostradas(lista)
                          ' Aberta de novo, a tela mostra o projeto sem deixar gravar outro.
                          Tela.Mostrar(New frmOrdemServicoProjeto(2024106001, 1, lista), True, lista)
                      End Sub)
        Assert.Empty(tela.Mensagens)
        Assert.Equal({"2024106002-1"}, restantes)
        ' The project is read from almox; column 0 is its id.
        Dim projeto = Valor("SELECT `id`, `beneficiado`, `descricao`, `protocolo_sub` FROM `orcamento_projeto` WHERE `protocolo` = 2024106001", almox).Split("|"c)
        Assert.Equal({"ANA T106", "REDE NOVA NA RUA", "1"}, projeto.Skip(1))
        ' The read-only form shows the project id zero-padded to five digits.
        Assert.Equal(Format(CInt(projeto(0)), "00000") & "|REDE NOVA NA RUA", somenteLeitura)
        Assert.Equal("PROJETO CADASTRADO ATRAVÉS DA OS N.º2024106001-1", Valor("SELECT `observacao` FROM `orcamento_proj_obs` WHERE `id_projeto` = " & projeto(0), almox))
        ' Sub 1 turns "Em Projeto" with no sub status; the open inspection becomes concluded and
        ' "Reprovada".
        Assert.Equal({"1|Em Projeto|", "2|Concluída|Reprovada"}, Valor("SELECT `id_sub`, `status`, IFNULL(`status_sub`, '') FROM `os` WHERE `id` = 2024106001 ORDER BY `id_sub`").Split(ControlChars.Lf))
        Assert.Equal("ENVIADO PARA PROJETO", Valor("SELECT `motivo` FROM `os_reprovacao` WHERE `protocolo` = 2024106001 AND `sub_protocolo` = 2"))
        ' The inspection's conclusion is written as not procedente.
        Assert.Equal("ENVIADO PARA PROJETO|0", Valor("SELECT `historico`, `procedente` FROM `os_conclusao` WHERE `id` = 2024106001 AND `id_sub` = 2"))
        Assert.Contains("OS ENVIADA PARA PROJETO", Valor("SELECT `historico` FROM `os_historico` WHERE `id_atendimento` = 2024106001").Split(ControlChars.Lf))
    End Sub

    <Fact>
    Public Sub EnviarParaProjetoSemVistoriaAbertaNaoReprovaASubOSZero()
        Dim tela As New Tela
        tela.AoAbrir("frmOrdemServicoProjeto", Sub(f)
                                                   Tela.Campo(f, "txtDescricaoMotivo").Text = "POSTE NOVO"
                                                   Tela.Clicar(f, "btSalvar")
                                               End Sub)
        tela.Executar(Sub()
                          Dim lista = AbrirLista()
                          Selecionar(lista, 2024106001)
                          Tela.Clicar(lista, "EnviarToolStripMenuItem")
                      End Sub)
        Assert.Empty(tela.Mensagens)
        Assert.Equal("Em Projeto", Valor("SELECT `status` FROM `os` WHERE `id` = 2024106001"))
        ' With no open inspection nothing is written for sub 0: no reproval, reproval reason or
        ' conclusion row.
        Assert.Equal("0|0|0", Valor("SELECT (SELECT COUNT(*) FROM `os_reprovacao` WHERE `protocolo` = 2024106001 AND `sub_protocolo` = 0), " &
                                    "(SELECT COUNT(*) FROM `os_reprovacao_motivo` WHERE `protocolo` = 2024106001 AND `sub_protocolo` = 0), (SELECT COUNT(*) FROM `os_conclusao` WHERE `id` = 2024106001)"))
        ' Two history lines in id order, the sending first.
        Assert.Equal({"OS ENVIADA PARA PROJETO", "ENVIADO PARA PROJETO"}, Valor("SELECT `historico` FROM `os_historico` WHERE `id_atendimento` = 2024106001 ORDER BY `id`").Split(ControlChars.Lf))
    End Sub

    <Fact>
    Public Sub LiberaParaOperacaoUmaVez()
        ' The user name ends up in the history text below.
        classPrincipal.usuario.nome = "ATENDENTE T106"
        Dim tela As New Tela
        Dim perguntas As New List(Of String)
        tela.Executar(Sub()
                          Dim lista = AbrirLista()
                          Selecionar(lista, 2024106001)
                          ' Questions are recorded and answered yes; only the first click asks.
                          Tela.ResponderSim(perguntas)
                          Tela.Clicar(lista, "ToolStripDropDownButton5")
                          Selecionar(lista, 2024106001)
                          ' The second click meets an already liberated OS and only informs.
                          Tela.Clicar(lista, "ToolStripDropDownButton5")
                      End Sub)
        ' The stored time is read back to build the expected message.
        Dim liberada = CDate(Valor("SELECT `data_atend_liberado_inicio` FROM `os` WHERE `id` = 2024106001"))
        Assert.Equal({"Deseja liberar a OS selecionada para Operação?"}, perguntas)
        Assert.Equal({"Informado data de Liberação para Operação em " & Format(liberada, "dd/MM/yyyy HH:mm:ss") & ".", "Essa OS já foi Liberada para Operação."}, tela.Mensagens)
        Assert.Equal("Em Operação", Valor("SELECT `status` FROM `os` WHERE `id` = 2024106001"))
        Assert.Equal("LIBERADO PARA OPERAÇÃO POR ATENDENTE T106", Valor("SELECT `historico` FROM `os_historico` WHERE `id_atendimento` = 2024106001"))
    End Sub

    <Fact>
    Public Sub AgendaGravaOAgendamentoComEquipeColaboradorVeiculoENota()
        Dim tela As New Tela
        Dim quando = New Date(2024, 5, 20, 8, 30, 0)
        Dim recarregado As String = ""
        tela.Executar(Sub()
                          Dim lista = AbrirLista()
                          Selecionar(lista, 2024106001)
                          Tela.Clicar(lista, "AgendarExecuçãoToolStripMenuItem")
                          Dim agenda = Tela.Aberto("frmOrdemServicoAgenda")
                          ' The due date shown is the request date plus the 5-day prazo.
                          Assert.Equal("2024106001|1|30.01|LIGACAO NOVA|10602|ANA T106|15/03/2024", Tela.Texto(agenda, "txtCodigo", "txtSubCodigo", "txtCodigoComercial", "txtDescrCodComercial", "txtCodigoVar", "txtDescricaoVar", "txtDataVencto"))
                          CType(Tela.Campo(agenda, "dtpData"), DateTimePicker).Value = quando
                          ' Saved without a time, so the save is refused with the time message.
                          Tela.Clicar(agenda, "btSalvar")
                          ' "2,5" with a comma is stored as 2.5000.
                          Tela.Campo(agenda, "txtTempo").Text = "2,5"
                          Tela.Clicar(agenda, "btSalvar")
                          ' GetMethod without flags finds only public methods, so LocalizarEquipe
                          ' and the others must stay public.
                          agenda.GetType().GetMethod("LocalizarEquipe").Invoke(agenda, {10621})
                          ClicarNaAba(agenda, "btAddEquipe")
                          ' Quem já está na equipe não entra avulso.
                          agenda.GetType().GetMethod("LocalizarColaborador").Invoke(agenda, {10611})
                          ' 10611 already belongs to team 10621, so it is refused with a message.
                          ClicarNaAba(agenda, "btAddColaborador")
                          agenda.GetType().GetMethod("LocalizarColaborador").Invoke(agenda, {10613})
                          ' 10613 is outside the team and goes in alone, stored with team 0 and an
                          ' empty team name.
                          ClicarNaAba(agenda, "btAddColaborador")
                          agenda.GetType().GetMethod("LocalizarVeiculo").Invoke(agenda, {10631})
                          ClicarNaAba(agenda, "btAddVeiculo")
                          Tela.Campo(agenda, "txtNotaServico").Text = "LEVAR ESCADA"
                          ClicarNaAba(agenda, "btAddNotaServico")
                          ' Closed without saving again, yet the team, vehicle and note rows are
                          ' asserted, so each add writes once the agenda exists.
                          agenda.Close()
                          ' Aberta de novo, carrega o agendamento.
                          Tela.Clicar(lista, "AgendarExecuçãoToolStripMenuItem")
                          recarregado = Tela.Texto(Tela.Aberto("frmOrdemServicoAgenda"), "txtCodigoPrincipal", "txtCodigo")
                      End Sub)
        Dim id = Valor("SELECT `id` FROM `os_agenda` WHERE `protocolo` = 2024106001")
        Assert.Equal({"Por favor, digite o tempo estimado para o atendimento!", "Agendamento gravado com sucesso!",
                      "O colaborador selecionado já foi incluído na equipe 10621 - EQUIPE NORTE!",
                      "Já existe um agendamento cadastrado para esta OS!" & vbCrLf & vbCrLf & "Os dados do agendamento serão carregados agora."}, tela.Mensagens)
        Assert.Equal(id & "|2024106001", recarregado)
        Assert.Equal("2024-05-20 08:30:00|2.5000", Valor("SELECT `data_hora`, `tempo` FROM `os_agenda` WHERE `id` = " & id))
        ' Sorted by team and colaborator: the lone colaborator first, then both team members.
        Assert.Equal({"0||10613|RUI MOTORISTA", "10621|EQUIPE NORTE|10611|JOSE ELETRICISTA", "10621|EQUIPE NORTE|10612|ANA AUXILIAR"},
                     Valor("SELECT `id_equipe`, `descricao_equipe`, `id_colaborador`, `nome_colaborador` FROM `os_agenda_equipe` WHERE `id_os_agenda` = " & id & " ORDER BY 1, 3").Split(ControlChars.Lf))
        Assert.Equal("10631|XYZ-1061|P-31", Valor("SELECT `id_veiculo`, `placa`, `indicativo` FROM `os_agenda_veiculo` WHERE `id_os_agenda` = " & id))
        Assert.Equal("LEVAR ESCADA", Valor("SELECT `descricao` FROM `os_agenda_notas` WHERE `id_os_agenda` = " & id))
        ' The agenda time is also copied to the OS.
        Assert.Equal("2024-05-20 08:30:00", Valor("SELECT `data_agendamento` FROM `os` WHERE `id` = 2024106001"))
        Assert.Equal("SERVIÇO AGENDADO PARA O DIA 20/05/2024 ÀS 08:30:00 - PROTOCOLO 2024106001-1", Valor("SELECT `historico` FROM `os_historico` WHERE `id_atendimento` = 2024106001"))
    End Sub

    <Fact>
    Public Sub AjudaDesenhaALegendaDasCores()
        Dim tela As New Tela
        Dim escuros As Integer = 0
        tela.AoAbrir("frmOrdemServicoAjuda", Sub(f)
                                                 ' The form is painted into an off-screen bitmap of
                                                 ' its client size by invoking OnPaint directly.
                                                 Using bmp As New Drawing.Bitmap(f.ClientSize.Width, f.ClientSize.Height), g = Drawing.Graphics.FromImage(bmp)
                                                     GetType(Control).GetMethod("OnPaint", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {New PaintEventArgs(g, f.ClientRectangle)})
                                                     ' As letras P, A, R, J, V e O da legenda, em preto sobre o branco.
                                                     For y = 140 To 255
                                                         For x = 10 To 20
                                                             If bmp.GetPixel(x, y).GetBrightness() < 0.5 Then escuros += 1
                                                         Next
                                                     Next
                                                 End Using
                                                 f.Close()
                                             End Sub)
        tela.Executar(Sub()
                          Dim lista = AbrirLista()
                          Tela.Clicar(lista, "btAjuda")
                      End Sub)
        Assert.Empty(tela.Mensagens)
        ' More than 20 dark pixels in that strip.
        Assert.True(escuros > 20)
    End Sub

    <Fact>
    Public Sub TipoDeConclusaoConfirmadoAbreAConclusao()
        ' The OS is switched to class 30.95 before the list opens.
        amb.Valor("UPDATE `os` SET `id_class_comercial` = '30.95', `descr_class_comercial` = 'SERVICO DIVERSO' WHERE `id` = 2024106001")
        Dim tela As New Tela
        Dim campos As String = "", conclusao As Form = Nothing
        tela.Executar(Sub()
                          Dim lista = AbrirLista()
                          Selecionar(lista, 2024106001)
                          ' Fechada sem confirmar, a conclusão não abre.
                          Tela.Clicar(lista, "tsdConclusao")
                          ' Closing the type dialog unconfirmed shows the single message and opens
                          ' no conclusion.
                          Tela.Aberto("frmOrdemServicoConclusaoTipo").Close()
                          Tela.Clicar(lista, "tsdConclusao")
                          Dim tipo = Tela.Aberto("frmOrdemServicoConclusaoTipo")
                          ' The due date shown is again the request date plus the prazo.
                          campos = Tela.Texto(tipo, "txtCodigo", "txtCodigoComercial", "txtDescrCodComercial", "txtNomeSolicitante", "txtCodigoVar", "txtDataVencto")
                          Dim cmb As ComboBox = Tela.Campo(tipo, "cmbTipoConclusaoOs")
                          ' The item is chosen by its text, so the test does not depend on list
                          ' order.
                          cmb.SelectedIndex = cmb.Items.Cast(Of Object).ToList().FindIndex(Function(i) cmb.GetItemText(i).Contains("NAO EXECUTADA"))
                          ' Confirming opens the conclusion and stores the chosen type on the OS.
                          Tela.Clicar(tipo, "btConcluir")
                          conclusao = Tela.Aberto("frmOrdemServicoConclusao")
                      End Sub)
        Assert.Equal({"Você não confirmou o tipo de conclusão da O.S.. Para poder concluir você precisar confirmar primeiro."}, tela.Mensagens)
        Assert.Equal("2024106001|30.95|SERVICO DIVERSO|ANA|10602|15/03/2024", campos)
        Assert.NotNull(conclusao)
        ' Type 2 and its description are copied into the OS row.
        Assert.Equal("2|NAO EXECUTADA", Valor("SELECT `id_tipo_conclusao_os`, `ds_tipo_conclusao_os` FROM `os` WHERE `id` = 2024106001"))
    End Sub

End Class
