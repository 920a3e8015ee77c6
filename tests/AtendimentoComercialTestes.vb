Imports System.Reflection
Imports Modulos

''' <summary>
''' A mesa de atendimento (frmAtendimentoComercial), aberta como frmPrincipal a abre: a instância padrão,
''' mostrada com dono.
''' </summary>
<Collection("MelreLia")>
Public Class AtendimentoComercialTestes

    ''' <summary>
    ''' Shared collection fixture that provides the schema, company setup and SQL helpers.
    ''' </summary>
    Private ReadOnly amb As Ambiente

    Public Sub New(amb As Ambiente)
        Me.amb = amb
    End Sub

    ''' <summary>
    ''' Runs amb.UsarEmpresa before the default instance is fetched, then shows it with an owner.
    ''' Callers call it inside tela.Executar.
    ''' </summary>
    Private Function Abrir() As Form
        amb.UsarEmpresa()
        Return Tela.Mostrar(Tela.Padrao("frmAtendimentoComercial"))
    End Function

    ''' <summary>
    ''' Texts of the dropdown entries under the named menu item, in menu order.
    ''' </summary>
    Private Shared Function Itens(frm As Form, menu As String) As String()
        Return CType(Tela.Campo(frm, menu), ToolStripMenuItem).DropDownItems.Cast(Of ToolStripItem).Select(Function(i) i.Text).ToArray()
    End Function

    '// O código de serviço que o nome do item diz: mnuInformacao1001 é 10.01, mnuSolicitacaoServicos301201 é
    '// 30.12.01, mnuUrgenciaEmergencia20001 é 200.01, mnuOutros40 é 40.
    Private Shared Function CodigoDoNome(nome As String) As String
        ' Concatenates every digit in the name. For example "mnuReclamacao2017" gives "2017",
        ' which the steps below turn into "20.17".
        Dim digitos = New String(nome.Where(Function(c) Char.IsDigit(c)).ToArray())
        ' "mnuOutros" names keep their digits undotted.
        If nome.StartsWith("mnuOutros") Then Return digitos
        ' Urgency codes have a three-digit first group. All other codes have two.
        Dim inicio = If(nome.StartsWith("mnuUrgenciaEmergencia"), 3, 2)
        Dim partes As New List(Of String) From {digitos.Substring(0, inicio)}
        ' The digits after the first group must come in pairs, otherwise Substring runs past the
        ' end and throws.
        For i = inicio To digitos.Length - 1 Step 2
            partes.Add(digitos.Substring(i, 2))
        Next
        Return String.Join(".", partes)
    End Function

    <Fact>
    Public Sub AbreComOsMenusDeServicosEOsCamposNosSeusLugares()
        ' Delete-then-insert lets reruns against the shared schema start from the same rows.
        ' 10.12.02 has a NULL flg_empresa and 10.12 has only two parts, and the expected submenu
        ' holds neither.
        Ambiente.Sql("DELETE FROM `classificacao_comercial` WHERE LEFT(`id`, 5) IN ('10.12', '20.17', '30.13') OR LEFT(`id`, 6) = '200.05';" &
                     "INSERT INTO `classificacao_comercial` (`id`, `descricao`, `flg_empresa`) VALUES " &
                     "('10.12', 'OUTROS', 1), ('10.12.01', 'HORARIO DAS AGENCIAS', 1), ('10.12.02', 'DE OUTRA EMPRESA', NULL), " &
                     "('20.17.01', 'BARULHO NO TRANSFORMADOR', 1), ('30.13.01', 'EXTRACAO DE PADRAO', 1), ('200.05.01', 'FIO PARTIDO', 1)", amb.Esquema)
        Dim tela As New Tela
        tela.Executar(Sub()
                          Dim frm = Abrir()

                          ' Load: sem atendimento iniciado só se inicia; a grade tem as colunas da pesquisa.
                          Assert.True(CType(Tela.Campo(frm, "btIniciarAtendimento"), ToolStripItem).Enabled)
                          ' Before an attendance starts, only the start button is usable.
                          Assert.False(CType(Tela.Campo(frm, "btFinalizarAtendimento"), ToolStripItem).Enabled)
                          Assert.False(Tela.Campo(frm, "GroupBox1").Enabled)
                          Assert.False(Tela.Campo(frm, "TabPageConsumidor").Enabled)
                          Assert.False(Tela.Campo(frm, "tsMenuInferior").Enabled)
                          Dim grade As DataGridView = Tela.Campo(frm, "dtgResultado")
                          ' The grid is built on Load with its 26 columns, and column 2 carries
                          ' the consumer-name header.
                          Assert.Equal(26, grade.Columns.Count)
                          Assert.Equal("Nome Consumidor", grade.Columns(2).HeaderText)
                          Assert.Equal("Resultado da Pesquisa (Nenhum registro encontrado)", Tela.Campo(frm, "GroupBox2").Text)

                          ' Os submenus "outros" vêm de classificacao_comercial, só os da empresa.
                          Assert.Equal({"10.12.01 - HORARIO DAS AGENCIAS"}, Itens(frm, "mnuInformacao1012"))
                          Assert.Equal({"20.17.01 - BARULHO NO TRANSFORMADOR"}, Itens(frm, "mnuReclamacao2017"))
                          Assert.Equal({"30.13.01 - EXTRACAO DE PADRAO"}, Itens(frm, "mnuSolicitacaoServicos3013"))
                          Assert.Equal({"200.05.01 - FIO PARTIDO"}, Itens(frm, "mnuUrgenciaEmergencia20005"))

                          ' Os tratadores leem o código do serviço do começo do texto do item ("30.12.01 - ...").
                          For Each campo In frm.GetType().GetProperties(BindingFlags.NonPublic Or BindingFlags.Instance).Where(Function(p) p.Name.StartsWith("mnu"))
                              ' Reads each "mnu" control through the form's non-public instance
                              ' properties. Each one's text must begin with the code rebuilt from
                              ' its name followed by " - ", so the handlers can parse it back.
                              Dim item As ToolStripMenuItem = campo.GetValue(frm)
                              Assert.StartsWith(CodigoDoNome(campo.Name) & " - ", item.Text)
                          Next

                          ' Cada campo à vista no seu contêiner, sem cobrir outro.
                          Dim conteineres = {"Panel1", "gpbTipoAtendimento", "GroupBox1", "Panel2", "TabPageConsumidor", "TabPageUnidadeConsumidora"}
                          ' Layout check per listed container. Only direct children of the same
                          ' container are compared, against the parent's DisplayRectangle, which
                          ' excludes its borders.
                          For Each nome In conteineres
                              Dim pai As Control = Tela.Campo(frm, nome)
                              Dim filhos = pai.Controls.Cast(Of Control).ToList()
                              For Each c In filhos
                                  Assert.True(c.Right <= pai.DisplayRectangle.Right, c.Name & " passa da borda de " & nome)
                                  ' The first overlapping pair fails the test, naming both
                                  ' controls.
                                  For Each outro In filhos.Where(Function(o) o IsNot c AndAlso o.Bounds.IntersectsWith(c.Bounds))
                                      Assert.Fail(c.Name & " cobre " & outro.Name)
                                  Next
                              Next
                          Next
                          ' No attendance was started, so the form closes without the
                          ' pending-attendance warning.
                          frm.Close()
                      End Sub)
        Assert.Empty(tela.Mensagens)
    End Sub

    <Fact>
    Public Sub IniciaPesquisaMostraOConsumidorEAUnidadeEFinaliza()
        ' Three rows match the search text: two consumers and one reclamante. The uc row belongs
        ' to the second consumer, so choosing that row fills both tabs.
        Ambiente.Sql("DELETE FROM `consumidor` WHERE `id` IN (9850, 9851); DELETE FROM `uc` WHERE `id` = 9861; DELETE FROM `reclamante` WHERE `id` = 9852;" &
                     "INSERT INTO `reclamante` (`id`, `nome`, `municipio`) VALUES (9852, 'JOSEFINA RECLAMANTE', 'CIDADE DOS TESTES');" &
                     "INSERT INTO `consumidor` (`id`, `nome`, `cpf_cnpj`, `tipo`, `endereco`, `numero`, `bairro`, `municipio`, `uf`) VALUES " &
                     "(9850, 'JOSEFINA ANTES', NULL, 'F', NULL, NULL, NULL, NULL, NULL), " &
                     "(9851, 'JOSEFINA DO TESTE', '111.444.777-35', 'F', 'RUA DAS FLORES', '10', 'CENTRO', 'CIDADE DOS TESTES', 'SP');" &
                     "INSERT INTO `uc` (`id`, `id_consumidor`, `nome`, `zlc`, `situacao`, `regiao`, `tipo_fase`, `endereco`, `numero`, `cidade`, `uf`) VALUES " &
                     "(9861, 9851, 'JOSEFINA DO TESTE', '00101000123', 'L', 'U', 'M', 'RUA DAS FLORES', '10', 'CIDADE DOS TESTES', 'SP')", amb.Esquema)
        ' Declared outside the UI lambda so the closing query can use it after Executar returns.
        Dim protocolo As String = ""
        Dim tela As New Tela
        tela.Executar(Sub()
                          Dim frm = Abrir()
                          Dim finalizar As ToolStripItem = Tela.Campo(frm, "btFinalizarAtendimento")
                          ' Any failing assertion jumps to the Finally, which ends the open
                          ' attendance so the form can still be closed.
                          Try
                              ' The telephone type is chosen before starting. Both the start row
                              ' and the finish row are expected to carry tipo_atendimento 1.
                              CType(Tela.Campo(frm, "rbTipoTelefonico"), RadioButton).Checked = True
                              CType(Tela.Campo(frm, "btIniciarAtendimento"), ToolStripItem).PerformClick()
                              protocolo = Tela.Campo(frm, "txtProtocolo").Text
                              ' The protocol shown after starting is exactly 14 digits.
                              Assert.Matches("^\d{14}$", protocolo)
                              Assert.True(Tela.Campo(frm, "GroupBox1").Enabled)
                              Assert.Equal("[TODAS AS COLUNAS]", Tela.Campo(frm, "cmbFiltrarPor").Text)

                              ' Acham-se os consumidores e o reclamante (tipo R); a linha escolhida enche as duas abas.
                              Tela.Campo(frm, "txtCriterios").Text = "JOSEFINA"
                              Tela.Campo(frm, "btPesquisar").PerformClick()
                              Dim grade As DataGridView = Tela.Campo(frm, "dtgResultado")
                              Assert.Equal("Resultado da Pesquisa (3 registros encontrados)", Tela.Campo(frm, "GroupBox2").Text)
                              ' Row 2 is the reclamante: its id goes in id_consumidor, id_uc is 0
                              ' and tipo_c is "R". This relies on the search returning that row
                              ' last.
                              Assert.Equal({"9852", "0", "R"}, {"id_consumidor", "id_uc", "tipo_c"}.Select(Function(c) CStr(grade.Rows(2).Cells(c).Value)).ToArray())
                              ' Making row 1 current is what fills the consumer and unit tabs.
                              grade.CurrentCell = grade.Rows(1).Cells(1)
                              Assert.Equal("9851", Tela.Campo(frm, "txtCodigoConsumidor").Text)
                              Assert.Equal("JOSEFINA DO TESTE", Tela.Campo(frm, "txtNomeConsumidor").Text)
                              Assert.Equal("CIDADE DOS TESTES", Tela.Campo(frm, "txtMunicipioC").Text)
                              Assert.Equal("9861", Tela.Campo(frm, "txtCodigoUc").Text)
                              ' The stored ZLC "00101000123" is displayed split 3-2-6 as
                              ' "001-01-000123".
                              Assert.Equal("001-01-000123", Tela.Campo(frm, "txtZlc").Text)
                              Assert.Equal("Ligado", Tela.Campo(frm, "txtSitucaoUc").Text)
                              Assert.Equal("MONOFÁSICO", Tela.Campo(frm, "txtFase").Text)
                              Assert.True(Tela.Campo(frm, "tsMenuInferior").Enabled)

                              ' Finishing clears the protocol and consumer fields and disables the
                              ' finish button again.
                              finalizar.PerformClick()
                              Assert.Equal("", Tela.Campo(frm, "txtProtocolo").Text)
                              Assert.Equal("", Tela.Campo(frm, "txtNomeConsumidor").Text)
                              Assert.False(finalizar.Enabled)
                              frm.Close()
                          Finally
                              ' Com o atendimento aberto a tela não se deixa fechar (avisa e espera).
                              If finalizar.Enabled Then finalizar.PerformClick()
                          End Try
                      End Sub)
        Assert.Empty(tela.Mensagens)
        ' O início e o fim do protocolo, ambos marcados como atendimento telefônico (1).
        Assert.Equal("1" & vbTab & "I" & vbTab & "1" & vbLf & "2" & vbTab & "F" & vbTab & "1",
                     Ambiente.Sql("SELECT `sub_protocolo`, `evento`, `tipo_atendimento` FROM `atendimento_comercial` WHERE `protocolo` = " & protocolo & " ORDER BY `sub_protocolo`", amb.Esquema))
    End Sub

    <Fact>
    Public Sub UrgenciaSemLinhaEscolhidaPedeOConsumidor()
        ' Gives mnuUrgenciaEmergencia20005 at least one dropdown entry, so DropDownItems(0) exists
        ' below.
        Ambiente.Sql("DELETE FROM `classificacao_comercial` WHERE `id` = '200.05.01';" &
                     "INSERT INTO `classificacao_comercial` (`id`, `descricao`, `flg_empresa`) VALUES ('200.05.01', 'FIO PARTIDO', 1)", amb.Esquema)
        Dim tela As New Tela
        tela.Executar(Sub()
                          Dim frm = Abrir()
                          Dim finalizar As ToolStripItem = Tela.Campo(frm, "btFinalizarAtendimento")
                          Try
                              ' No attendance type is chosen here.
                              CType(Tela.Campo(frm, "btIniciarAtendimento"), ToolStripItem).PerformClick()
                              ' A pesquisa sem resultado deixa o menu de serviços ligado, sem linha escolhida.
                              Tela.Campo(frm, "txtCriterios").Text = "NINGUEM COM ESTE NOME T"
                              ' A search with no results leaves no row selected while the service
                              ' menu stays enabled.
                              Tela.Campo(frm, "btPesquisar").PerformClick()
                              ' Both the direct menu item and the submenu entry must refuse with
                              ' the same message, hence the two identical expected messages.
                              Tela.Clicar(frm, "mnuUrgenciaEmergencia20001")
                              CType(Tela.Campo(frm, "mnuUrgenciaEmergencia20005"), ToolStripMenuItem).DropDownItems(0).PerformClick()
                              finalizar.PerformClick()
                              frm.Close()
                          Finally
                              If finalizar.Enabled Then finalizar.PerformClick()
                          End Try
                      End Sub)
        Assert.Equal({"Você precisa selecionar um consumidor antes de continuar!", "Você precisa selecionar um consumidor antes de continuar!"}, tela.Mensagens)
    End Sub

    <Fact>
    Public Sub TrocaDeAparelhosComOSAbertaAbreAVistoria()
        ' Sets up an existing order for code 30.12.08 on the same consumer and unit, plus the
        ' configuration row that enables the inspection path for that code.
        Ambiente.Sql("DELETE FROM `consumidor` WHERE `id` = 9853; DELETE FROM `uc` WHERE `id` = 9863; DELETE FROM `os` WHERE `id` = 2024120801;" &
                     "DELETE FROM `classificacao_comercial` WHERE `id` = '30.12.08'; DELETE FROM `configuracoes` WHERE `nome` = 'atendimento.30.12.08.AbrirVistoria';" &
                     "INSERT INTO `classificacao_comercial` (`id`, `descricao`, `consumidor`, `ligado`) VALUES ('30.12.08', 'TROCA DE APARELHOS', 1, 1);" &
                     "INSERT INTO `configuracoes` (`nome`, `valor`) VALUES ('atendimento.30.12.08.AbrirVistoria', 'S');" &
                     "INSERT INTO `consumidor` (`id`, `nome`) VALUES (9853, 'VALDEMAR VISTORIADO');" &
                     "INSERT INTO `uc` (`id`, `id_consumidor`, `nome`, `situacao`, `regiao`) VALUES (9863, 9853, 'VALDEMAR VISTORIADO', 'L', 'U');" &
                     "INSERT INTO `os` (`id`, `id_sub`, `data`, `id_consumidor`, `id_uc`, `id_class_comercial`, `status`) VALUES (2024120801, 1, NOW(), 9853, 9863, '30.12.08', 'Incluída')", amb.Esquema)
        ' Filled with the lvOS rows as "id-sub", joined by "|".
        Dim vistoria As String = ""
        Dim tela As New Tela
        ' Registered before Executar so it is in place when the menu click opens the inspection
        ' form. Closing it through btFechar lets the click handler return.
        tela.AoAbrir("frmAtendimentoVistoria", Sub(f)
                                                   vistoria = String.Join("|", CType(Tela.Campo(f, "lvOS"), ListView).Items.Cast(Of ListViewItem).Select(Function(i) i.Text & "-" & i.SubItems(1).Text))
                                                   Tela.Clicar(f, "btFechar")
                                               End Sub)
        tela.Executar(Sub()
                          Dim frm = Abrir()
                          Dim finalizar As ToolStripItem = Tela.Campo(frm, "btFinalizarAtendimento")
                          Try
                              CType(Tela.Campo(frm, "btIniciarAtendimento"), ToolStripItem).PerformClick()
                              Tela.Campo(frm, "txtCriterios").Text = "VALDEMAR VISTORIADO"
                              Tela.Campo(frm, "btPesquisar").PerformClick()
                              Dim grade As DataGridView = Tela.Campo(frm, "dtgResultado")
                              ' The search returns one row, and making it current selects the
                              ' consumer.
                              grade.CurrentCell = grade.Rows(0).Cells(1)
                              ' With an order already open for this code, the click warns and
                              ' opens the inspection instead of a new order.
                              Tela.Clicar(frm, "mnuSolicitacaoServicos301208")
                              finalizar.PerformClick()
                              frm.Close()
                          Finally
                              If finalizar.Enabled Then finalizar.PerformClick()
                          End Try
                      End Sub)
        ' Cleanup runs before the assertions, so a failing assert cannot leave the configuration
        ' row and the order behind for other tests.
        Ambiente.Sql("DELETE FROM `configuracoes` WHERE `nome` = 'atendimento.30.12.08.AbrirVistoria'; DELETE FROM `os` WHERE `id` = 2024120801", amb.Esquema)
        ' O aviso da OS já aberta, e a vistoria (não a nova OS) aberta sobre ela.
        Assert.StartsWith("Já existe(m) OS(s) do código 30.12.08 para este cliente:", Assert.Single(tela.Mensagens))
        ' Exactly one inspection row: the pre-existing order's id with sub 1.
        Assert.Equal("2024120801-1", vistoria)
        ' No dialog was recorded, so no new order form was opened.
        Assert.Empty(tela.Dialogos)
    End Sub

End Class
