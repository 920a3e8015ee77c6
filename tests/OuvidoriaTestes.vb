Imports System.Reflection
Imports Modulos

''' <summary>
''' O controle de ouvidoria (frmControleOuvidoria, aberto como frmPrincipal.MenuRelatorios o abre: Show com dono) e as telas que os
''' botões dele abrem sobre a linha escolhida: o caso novo e a edição (frmReclamacaoOuvidoria), o encaminhamento, a
''' análise do setor, a abertura da reclamação de nível um, o adiamento, a conclusão com a carta e o relatório; e a
''' notificação dos encaminhamentos pendentes que o timer de frmPrincipal mostra.
''' </summary>
<Collection("MelreLia")>
Public Class OuvidoriaTestes
    Implements IDisposable

    ''' <summary>
    ''' The environment that xUnit injects for the collection. Each test calls it to reset and seed
    ''' the database, to run its own SQL through Valor, and to select the company before a form
    ''' opens.
    ''' </summary>
    Private ReadOnly amb As Ambiente
    ' Os perfis (nss.permissao_menu) do ouvidor e do usuário de um setor, únicos por execução.
    Private ReadOnly perfilOuvidoria As Integer = Process.GetCurrentProcess().Id * 10 + 1
    ''' <summary>
    ''' Both profile ids come from the process id, so the two differ only in their last digit. For
    ''' example, process 4321 gives 43211 for the ombudsman and 43212 for the sector user. Dispose
    ''' deletes both of them again.
    ''' </summary>
    Private ReadOnly perfilSetor As Integer = Process.GetCurrentProcess().Id * 10 + 2
    ''' <summary>
    ''' Captured when xUnit builds the instance for a test. Every test overwrites
    ''' classPrincipal.usuario through Usuario, and Dispose puts this value back so later tests see
    ''' the user that was logged in before.
    ''' </summary>
    Private ReadOnly usuarioAntes As classPrincipal.classUsuario = classPrincipal.usuario

    ' A origem, os setores (o Atendimento Comercial com o usuário 502, padrão; Obras sem usuário), os tipos de movimento,
    ' o consumidor 9201 com a unidade 9202, a classificação 20.04 e a OS 2024100101/1 que um caso pode citar.
    Public Sub New(amb As Ambiente)
        ' Ambiente.Sql is called on the type, while amb.Valor runs on the injected instance. The
        ' profile rows are first deleted and then inserted, so a row left behind with the same id
        ' does not block the insert.
        Me.amb = amb
        Ambiente.Sql("DELETE FROM `nss`.`permissao_menu` WHERE `id_permissao` IN (" & perfilOuvidoria & ", " & perfilSetor & ");" &
                     "INSERT INTO `nss`.`permissao_menu` (`id_permissao`, `descricao`) VALUES (" & perfilOuvidoria & ", 'Ouvidoria'), (" & perfilSetor & ", 'Comercial')")
        ' Empties every ombudsman table and reseeds it, so each test starts from the same data.
        ' Linha calls without a filter rely on this. The movement type ids 1, 2, 3 and 6 are the
        ' ones the asserts expect for start, termination, cancellation and analysis.
        amb.Valor("DELETE FROM `ouvidoria`; DELETE FROM `ouvidoria_os`; DELETE FROM `ouvidoria_controle`; DELETE FROM `ouvidoria_encaminhamento`;" &
                  "DELETE FROM `ouvidoria_conclusao`; DELETE FROM `ouvidoria_adiamento`; DELETE FROM `ouvidoria_origem`; DELETE FROM `ouvidoria_setor`;" &
                  "DELETE FROM `ouvidoria_usuario_setor`; DELETE FROM `ouvidoria_controle_tipos`; DELETE FROM `modelos_cartas`; DELETE FROM `os`; DELETE FROM `atendimento_comercial`;" &
                  "INSERT INTO `ouvidoria_origem` (`id`, `descricao`) VALUES (1, 'TELEFONE 0800');" &
                  "INSERT INTO `ouvidoria_setor` (`id`, `descricao`) VALUES (1, 'Ouvidoria'), (2, 'Atendimento Comercial'), (3, 'Obras');" &
                  "INSERT INTO `ouvidoria_usuario_setor` (`id_ouvidoria_usuario`, `nome_ouvidoria_usuario`, `id_ouvidoria_setor`, `descricao_ouvidoria_setor`, `setor_padrao`) VALUES " &
                  "(501, 'OUVIDOR', 1, 'Ouvidoria', 1), (502, 'TECNICO COMERCIAL', 2, 'Atendimento Comercial', 1);" &
                  "INSERT INTO `ouvidoria_controle_tipos` (`id`, `descricao`) VALUES (1, 'INICIO'), (2, 'TERMINO'), (3, 'CANCELAMENTO'), (6, 'ANALISE');" &
                  "DELETE FROM `classificacao_comercial` WHERE `id` IN ('20', '20.04');" &
                  "INSERT INTO `classificacao_comercial` (`id`, `descricao`, `prazo_urbano`, `ouvidoria`) VALUES ('20', 'RECLAMACAO', 10, 1), ('20.04', 'ATENDIMENTO', 5, 1);" &
                  "DELETE FROM `consumidor` WHERE `id` = 9201; DELETE FROM `uc` WHERE `id` = 9202;" &
                  "INSERT INTO `consumidor` (`id`, `nome`) VALUES (9201, 'BEATRIZ OUVIDA');" &
                  "INSERT INTO `uc` (`id`, `id_consumidor`, `nome`, `zlc`, `situacao`, `regiao`) VALUES (9202, 9201, 'BEATRIZ OUVIDA', '01002000456', 'L', 'U');" &
                  "INSERT INTO `os` (`id`, `id_sub`, `data`, `id_consumidor`, `id_uc`, `id_class_comercial`, `descr_class_comercial`, `nome`, `solicitante`, `historico`, `status`) VALUES " &
                  "(2024100101, 1, NOW() - INTERVAL 10 DAY, 9201, 9202, '20.04', 'ATENDIMENTO', 'BEATRIZ OUVIDA', 'BEATRIZ', 'NINGUEM RETORNOU', 'Incluída')")
    End Sub

    ''' <summary>
    ''' xUnit calls this after each test. Only the user and the two profiles are undone here; the
    ''' ombudsman tables are emptied by the next constructor.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        classPrincipal.usuario = usuarioAntes
        Ambiente.Sql("DELETE FROM `nss`.`permissao_menu` WHERE `id_permissao` IN (" & perfilOuvidoria & ", " & perfilSetor & ")")
    End Sub

    '// um caso de ouvidoria com o movimento de início (e, dado o usuário, o encaminhamento a ele no Atendimento Comercial)
    Private Sub Caso(id As Integer, estado As String, setor As String, nivel As Integer, Optional encaminhadoA As Integer = 0, Optional protocolo As Long = 20241001000000)
        ' Ids are derived from the case id: the protocol is the base plus the id, and the start
        ' movement gets id × 10. Case 4 therefore gets movement 40, and the analysis test later
        ' checks encaminhamento 40. estado goes to status_sub, setor to status_enc, and the
        ' deadline is 09:00 ten days from today.
        amb.Valor("INSERT INTO `ouvidoria` (`id`, `protocolo`, `protocolo_sub`, `id_ouvidoria_origem`, `descricao_ouvidoria_origem`, `id_classificacao_comercial`, `descricao_classificacao_comercial`, " &
                  "`id_consumidor`, `nome_consumidor`, `data_prazo`, `data_inclusao`, `relato`, `protocolo_nivel_um`, `status`, `status_sub`, `status_enc`, `nome_usuario`) VALUES " &
                  "(" & id & ", " & (protocolo + id) & ", 1, 1, 'TELEFONE 0800', '20.04', 'ATENDIMENTO', 9201, 'BEATRIZ OUVIDA', CURDATE() + INTERVAL 10 DAY + INTERVAL 9 HOUR, NOW() - INTERVAL 1 DAY, " &
                  "'RELATO " & id & "', " & nivel & ", 'Incluído', '" & estado & "', '" & setor & "', 'OUVIDOR');" &
                  "INSERT INTO `ouvidoria_controle` (`id`, `id_ouvidoria`, `id_ouvidoria_controle_tipos`, `descricao_ouvidoria_controle_tipos`, `motivo`) VALUES (" & id * 10 & ", " & id & ", 1, 'INICIO', 'INICIO DO PROCESSO DE OUVIDORIA')")
        ' The default of zero inserts no forwarding. Any user id forwards the case to sector 2 on
        ' that start movement (same id × 10). The window runs from one day ago to four days ahead,
        ' and the notification counter starts at zero.
        If encaminhadoA > 0 Then
            amb.Valor("INSERT INTO `ouvidoria_encaminhamento` (`id`, `id_ouvidoria_controle`, `id_ouvidoria_controle_ouvidoria`, `data_inicio`, `data_limite`, `id_ouvidoria_setor`, `descricao_ouvidoria_setor`, " &
                      "`id_ouvidoria_usuario`, `descricao_ouvidoria_usuario`, `observacao`, `quantidade_notificacao`) VALUES " &
                      "(" & id * 10 & ", " & id * 10 & ", " & id & ", NOW() - INTERVAL 1 DAY, NOW() + INTERVAL 4 DAY, 2, 'Atendimento Comercial', " & encaminhadoA & ", 'TECNICO COMERCIAL', 'VER COM O CLIENTE " & id & "', 0)")
        End If
    End Sub

    '// o usuário logado: o ouvidor (501) ou um usuário de setor
    Private Sub Usuario(id As Integer, nome As String, perfil As Integer)
        ' Replaces the logged-in user. The name is what the forms write to nome_usuario, which is
        ' why the adjournment row reads OUVIDOR, and perfil_menus points at one of the two
        ' profiles created in the constructor.
        classPrincipal.usuario = New classPrincipal.classUsuario With {.id = id, .nome = nome, .perfil_menus = perfil}
    End Sub

    '// abre o controle como o menu de frmPrincipal.MenuRelatorios (Show com dono) e escolhe a linha do caso
    Private Function AbrirPainel(Optional caso As Integer = 0) As Form
        ' The company is selected before each opening, so the control's first search runs against
        ' the seeded data.
        amb.UsarEmpresa()
        Dim frm = Tela.Mostrar(New frmControleOuvidoria)
        ' With the default of zero, the grid keeps whatever row it starts on.
        If caso > 0 Then Escolher(frm, caso)
        Return frm
    End Function

    ''' <summary>
    ''' Single throws if the case is missing from the grid or listed twice, so the test fails at
    ''' this point instead of acting on another row. Making the cell current selects the row that
    ''' the toolbar buttons are then clicked against.
    ''' </summary>
    Private Shared Sub Escolher(painel As Form, caso As Integer)
        Dim grade As DataGridView = Tela.Campo(painel, "dtgResultado")
        Dim linha = Enumerable.Range(0, grade.RowCount).Single(Function(i) Convert.ToInt32(grade("Sequência", i).Value) = caso)
        grade.CurrentCell = grade("Sequência", linha)
    End Sub

    ''' <summary>
    ''' Renders each grid row as its sequence and type joined by one space, such as "1 Protocolo".
    ''' Tests compare the whole list or split on the first space to keep only the type.
    ''' </summary>
    Private Shared Function Casos(painel As Form) As String()
        Dim grade As DataGridView = Tela.Campo(painel, "dtgResultado")
        Return Enumerable.Range(0, grade.RowCount).Select(Function(i) Convert.ToString(grade("Sequência", i).Value) & " " & Convert.ToString(grade("Tipo", i).Value)).ToArray()
    End Function

    ''' <summary>
    ''' Both sides become "name=True/False" strings for the same four buttons, so a failure names
    ''' the button that differs. For example, Habilitados(painel, "tsbAtender") expects
    ''' tsbAtender=True and the other three False, so any button left out must be disabled.
    ''' </summary>
    Private Shared Sub Habilitados(painel As Form, ParamArray botoes() As String)
        Dim todos = {"tsbEncaminhar", "tsbConclusao", "tsbAtender", "tsbAdiamento"}
        Assert.Equal(todos.Select(Function(b) b & "=" & botoes.Contains(b)), todos.Select(Function(b) b & "=" & CType(Tela.Campo(painel, b), ToolStripItem).Enabled))
    End Sub

    '// na pesquisa que frmReclamacaoOuvidoria monta, pesquisa o texto e dá o duplo clique na primeira linha
    Private Shared Sub PesquisarEEscolher(nome As String, texto As String)
        ' Looks the search form up by name. It must already be open, because the caller has just
        ' clicked the lookup button on frmReclamacaoOuvidoria.
        Dim pesquisa = Tela.Aberto(nome)
        Assert.NotNull(pesquisa)
        ' Find searches nested controls too, and Single demands exactly one match for each name.
        pesquisa.Controls.Find("txtCriterios", True).Single().Text = texto
        CType(pesquisa.Controls.Find("btnPesquisar", True).Single(), Button).PerformClick()
        Dim grade = CType(pesquisa.Controls.Find("dgvResultadoPesquisa", True).Single(), DataGridView)
        ' The search must return exactly one row, so selecting row 0 cannot pick a different
        ' record.
        Assert.Equal(1, grade.RowCount)
        grade.Rows(0).Selected = True
        ' O evento DoubleClick da grade (o OnDoubleClick do Mono ainda lê a grade que o tratador já descartou).
        Dim chave = GetType(Control).GetField("DoubleClickEvent", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        ' The component's protected Events list holds the handlers that the form attached to the
        ' grid.
        Dim eventos = CType(GetType(System.ComponentModel.Component).GetProperty("Events", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(grade), System.ComponentModel.EventHandlerList)
        ' Calls the handlers directly instead of going through OnDoubleClick. If no handler is
        ' attached, the lookup returns Nothing and the cast fails.
        CType(eventos(chave), EventHandler).Invoke(grade, EventArgs.Empty)
        ' Handling the double click must close the search form; otherwise the chosen value was not
        ' taken.
        Assert.Null(Tela.Aberto(nome))
    End Sub

    ''' <summary>
    ''' Builds the SELECT from raw fragments. The default filter "1" covers the whole table, and
    ''' ORDER BY 1 keeps multi-row results in a fixed order. As the asserts show, columns come back
    ''' joined by tabs and rows by line feeds.
    ''' </summary>
    Private Function Linha(tabela As String, colunas As String, Optional onde As String = "1") As String
        Return amb.Valor("SELECT " & colunas & " FROM `" & tabela & "` WHERE " & onde & " ORDER BY 1")
    End Function

    <Fact>
    Public Sub OuvidorVeOsPendentesEAbreUmCasoComOProtocoloDaReclamacao()
        ' Case 1 is pending with no sector, and case 2 has both statuses at EC. Only case 1 should
        ' show up in the unfiltered list.
        Caso(1, "PE", "ND", 1)
        Caso(2, "EC", "EC", 1)
        Usuario(501, "OUVIDOR", perfilOuvidoria)
        Dim tela As New Tela
        Dim protocolo As String = ""
        Dim lidos As String = ""
        tela.Executar(Sub()
                          Dim painel = AbrirPainel()
                          Assert.Equal("Ouvidoria", Tela.Texto(painel, "tstbTxtSetor"))
                          ' Sem filtro marcado, o ouvidor vê os que não estão encerrados.
                          Assert.Equal({"1 Protocolo"}, Casos(painel))
                          Tela.Clicar(painel, "tsbOuvidoria")
                          Dim frm = Tela.Aberto("frmReclamacaoOuvidoria")
                          ' The new protocol is read before saving so the saved row can be found
                          ' by it afterwards.
                          protocolo = Tela.Texto(frm, "txtProtocolo")
                          ' The first save happens with nothing filled in. It must produce the
                          ' "fill in the fields" message that the first assert after the run
                          ' checks.
                          Tela.Clicar(frm, "tsbSalvar")
                          Tela.Clicar(frm, "btnLocalizaProtocoloOs")
                          PesquisarEEscolher("frmPesquisaSimples_AtendimentosComerciais", "2024100101")
                          ' Tela.Texto joins the values of several fields with "|", which is the
                          ' format the lidos assert expects.
                          lidos = Tela.Texto(frm, "txtOSProtocolo", "txtOSProtocoloSub", "txtOSIdClassComercial", "txtIdConsumidor", "txtNomeConsumidor", "txtOSReclamacao")
                          Tela.Campo(frm, "txtReclamacao").Text = "RECLAMACAO SEM RESPOSTA"
                          Tela.Campo(frm, "txtMediacao").Text = "RETORNO EM 48H"
                          Tela.Clicar(frm, "tsbSalvar")
                          Assert.True(frm.IsDisposed)
                          ' Fechado, o caso pede ao controle que pesquise de novo.
                          Assert.Equal(2, Casos(painel).Length)
                      End Sub)
        Assert.Equal("Preencha o(s) campo(s) a seguir:", tela.Mensagens(0).Split(ControlChars.Cr)(0))
        Assert.Equal({"O registro da Ouvidoria foi gravado com sucesso!"}, tela.Mensagens.Skip(1))
        ' These values come from the seeded OS 2024100101/1, so they show that choosing it in the
        ' search filled the case form.
        Assert.Equal("2024100101|1|20.04|9201|BEATRIZ OUVIDA|NINGUEM RETORNOU", lidos)
        Dim id = amb.Valor("SELECT `id` FROM `ouvidoria` WHERE `protocolo` = " & protocolo)
        ' The last column checks that a new case gets a deadline 15 days after inclusion. The case
        ' starts at nível 1 with status PE/ND, and the origin is the only one seeded.
        Assert.Equal("1" & vbTab & "TELEFONE 0800" & vbTab & "20.04" & vbTab & "ATENDIMENTO" & vbTab & "9201" & vbTab & "RECLAMACAO SEM RESPOSTA" & vbTab & "RETORNO EM 48H" & vbTab & "1" & vbTab & "Incluído" & vbTab & "PE" & vbTab & "ND" & vbTab & "OUVIDOR" & vbTab & "15",
                     Linha("ouvidoria", "`protocolo_sub`, `descricao_ouvidoria_origem`, `id_classificacao_comercial`, `descricao_classificacao_comercial`, `id_consumidor`, `relato`, `mediacao`, `protocolo_nivel_um`, `status`, `status_sub`, `status_enc`, `nome_usuario`, DATEDIFF(`data_prazo`, `data_inclusao`)", "`id` = " & id))
        ' The OS link columns are decimals, so they read back with four decimal places.
        Assert.Equal("2024100101.0000" & vbTab & "1.0000", Linha("ouvidoria_os", "`os_protocolo`, `os_protocolo_sub`", "`id_ouvidoria` = " & id))
        ' Saving a new case also writes its start movement (type 1).
        Assert.Equal("1" & vbTab & "INICIO" & vbTab & "INICIO DO PROCESSO DE OUVIDORIA", Linha("ouvidoria_controle", "`id_ouvidoria_controle_tipos`, `descricao_ouvidoria_controle_tipos`, `motivo`", "`id_ouvidoria` = " & id))
    End Sub

    <Fact>
    Public Sub CasoDeNivelUmSemProtocoloVaiSozinhoAoAtendimentoComercial()
        ' This test seeds no case, so the only ombudsman row afterwards is the one created through
        ' the form.
        Usuario(501, "OUVIDOR", perfilOuvidoria)
        Dim tela As New Tela
        tela.Executar(Sub()
                          Dim painel = AbrirPainel()
                          Tela.Clicar(painel, "tsbOuvidoria")
                          Dim frm = Tela.Aberto("frmReclamacaoOuvidoria")
                          CType(Tela.Campo(frm, "rbtSemProtocoloNivelUm"), RadioButton).Checked = True
                          Tela.Clicar(frm, "btnLocalizaConsumidor")
                          PesquisarEEscolher("frmPesquisaSimples_Consumidores", "BEATRIZ")
                          Dim classificacao As ComboBox = Tela.Campo(frm, "cmbClassificacaoComercial")
                          ' FindString matches by prefix, so this finds the entry for 20.04
                          ' whatever its description is.
                          classificacao.SelectedIndex = classificacao.FindString("20.04 - ")
                          Tela.Campo(frm, "txtReclamacao").Text = "FALTA DE ENERGIA FREQUENTE"
                          ' O prazo passa de 15 dias: recusado.
                          Dim prazo As DateTimePicker = Tela.Campo(frm, "dtpPrazo")
                          ' Twenty days is past the 15-day limit, so the first save is refused
                          ' with a message. Twelve days is then accepted.
                          prazo.Value = Date.Today.AddDays(20)
                          Tela.Clicar(frm, "tsbSalvar")
                          prazo.Value = Date.Today.AddDays(12)
                          Tela.Clicar(frm, "tsbSalvar")
                          Assert.True(frm.IsDisposed)
                          ' Splitting on the first space keeps only the type column, which must
                          ' read "Nível 1" for this case.
                          Assert.Equal({"Nível 1"}, Casos(painel).Select(Function(c) c.Split({" "c}, 2)(1)))
                      End Sub)
        Assert.Equal(2, tela.Mensagens.Count)
        Assert.StartsWith("A data do prazo de " & Date.Today.AddDays(20).ToString("dd/MM/yyyy"), tela.Mensagens(0))
        Assert.Equal("O registro da Ouvidoria foi gravado com sucesso!", tela.Mensagens(1))
        ' Without a level-one protocol the case is saved with protocolo_nivel_um 0 and moves
        ' straight to status EN/PE.
        Assert.Equal("20.04" & vbTab & "9201" & vbTab & "BEATRIZ OUVIDA" & vbTab & "0" & vbTab & "EN" & vbTab & "PE",
                     Linha("ouvidoria", "`id_classificacao_comercial`, `id_consumidor`, `nome_consumidor`, `protocolo_nivel_um`, `status_sub`, `status_enc`"))
        ' O encaminhamento automático vai ao usuário padrão do Atendimento Comercial, com o texto do nível um.
        Assert.Equal("2" & vbTab & "Atendimento Comercial" & vbTab & "502" & vbTab & "TECNICO COMERCIAL" & vbTab & "ABRIR RECLAMAÇÃO NÍVEL UM." & vbTab & "1",
                     Linha("ouvidoria_encaminhamento", "`id_ouvidoria_setor`, `descricao_ouvidoria_setor`, `id_ouvidoria_usuario`, `descricao_ouvidoria_usuario`, `observacao`, " &
                           "`id_ouvidoria_controle` = (SELECT MAX(`id`) FROM `ouvidoria_controle`)"))
    End Sub

    <Fact>
    Public Sub PrazoEscolhidoFicaQuandoOCampoRecebeOFocoDeNovo()
        ' Unlike the other new-case tests, this one never clicks the deadline picker's button; it
        ' only moves focus around it.
        Usuario(501, "OUVIDOR", perfilOuvidoria)
        Dim tela As New Tela
        tela.Executar(Sub()
                          Dim painel = AbrirPainel()
                          Tela.Clicar(painel, "tsbOuvidoria")
                          Dim frm = Tela.Aberto("frmReclamacaoOuvidoria")
                          CType(Tela.Campo(frm, "rbtSemProtocoloComTratativa"), RadioButton).Checked = True
                          Tela.Clicar(frm, "btnLocalizaConsumidor")
                          PesquisarEEscolher("frmPesquisaSimples_Consumidores", "BEATRIZ")
                          Dim classificacao As ComboBox = Tela.Campo(frm, "cmbClassificacaoComercial")
                          classificacao.SelectedIndex = classificacao.FindString("20.04 - ")
                          Dim relato As TextBox = Tela.Campo(frm, "txtReclamacao")
                          relato.Text = "PRAZO COMBINADO"
                          ' Escolhe o prazo, vai ao relato e volta ao prazo.
                          Dim prazo As DateTimePicker = Tela.Campo(frm, "dtpPrazo")
                          ' Focus returns True only if the picker really received focus, which the
                          ' focus handlers need to run.
                          Assert.True(prazo.Focus())
                          ' The deadline is changed while the picker has focus. Returning focus
                          ' afterwards must not reset it to a default.
                          prazo.Value = Date.Today.AddDays(12)
                          Assert.True(relato.Focus())
                          Assert.True(prazo.Focus())
                          Tela.Clicar(frm, "tsbSalvar")
                          Assert.True(frm.IsDisposed)
                      End Sub)
        Assert.Equal({"O registro da Ouvidoria foi gravado com sucesso!"}, tela.Mensagens)
        ' Yields 1 when the saved deadline is exactly today plus twelve days.
        Assert.Equal("1", Linha("ouvidoria", "DATE(`data_prazo`) = CURDATE() + INTERVAL 12 DAY"))
    End Sub

    <Fact>
    Public Sub OuvidorEditaOCasoEEncaminhaAUmSetorComUsuario()
        Caso(3, "PE", "ND", 1)
        ' Links case 3 to every OS row. Since the constructor seeds a single OS, the case gets
        ' exactly that one.
        amb.Valor("INSERT INTO `ouvidoria_os` (`id_ouvidoria`, `os_sequencia`, `os_protocolo`, `os_protocolo_sub`) SELECT 3, `sequencia_os`, `id`, `id_sub` FROM `os`")
        Usuario(501, "OUVIDOR", perfilOuvidoria)
        Dim tela As New Tela
        Dim lido As String = ""
        Dim setores As String() = Nothing
        tela.Executar(Sub()
                          Dim painel = AbrirPainel(3)
                          ' A pending case with no sector can be forwarded, concluded or
                          ' adjourned, but not attended.
                          Habilitados(painel, "tsbEncaminhar", "tsbConclusao", "tsbAdiamento")
                          ' O duplo clique numa linha pendente e sem setor abre o caso para edição.
                          Dim grade As DataGridView = Tela.Campo(painel, "dtgResultado")
                          ' Calls the grid's protected handler directly for a content double click
                          ' on column 3, row 0. Row 0 is case 3, the only row in the grid.
                          GetType(DataGridView).GetMethod("OnCellContentDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grade, {New DataGridViewCellEventArgs(3, 0)})
                          Dim frm = Tela.Aberto("frmReclamacaoOuvidoria")
                          ' Reads the stored relato, the linked OS and the consumer before
                          ' editing. The "com protocolo" radio must be checked because an OS is
                          ' linked.
                          lido = Tela.Texto(frm, "txtReclamacao", "txtOSProtocolo", "txtIdConsumidor") & "|" & CType(Tela.Campo(frm, "rbtComProtocolo"), RadioButton).Checked
                          Tela.Campo(frm, "txtReclamacao").Text = "RELATO CORRIGIDO"
                          Tela.Clicar(frm, "tsbSalvar")

                          ' The row is chosen again after the edit, since the saved form makes the
                          ' control search again.
                          Escolher(painel, 3)
                          Tela.Clicar(painel, "tsbEncaminhar")
                          Dim enc = Tela.Aberto("frmReclamacaoOuvidoriaEncaminhamento")
                          Dim setor As ComboBox = Tela.Campo(enc, "cmbSetor")
                          setores = setor.Items.Cast(Of Object).Select(Function(i) i.ToString()).ToArray()
                          ' Obras has no user in ouvidoria_usuario_setor, so this save is refused
                          ' with the "no user defined" message. The next save goes to Atendimento
                          ' Comercial instead.
                          setor.SelectedIndex = setor.FindStringExact("003 - Obras")
                          Tela.Clicar(enc, "tsbSalvar")
                          setor.SelectedIndex = setor.FindStringExact("002 - Atendimento Comercial")
                          Tela.Campo(enc, "txtObservacao").Text = "RESPONDER ATE SEXTA"
                          Tela.Clicar(enc, "tsbSalvar")
                          Assert.True(enc.IsDisposed)
                      End Sub)
        Assert.Equal("RELATO 3|2024100101|9201|True", lido)
        ' The setor combo lists sectors in this order, with Ouvidoria last.
        Assert.Equal({"002 - Atendimento Comercial", "003 - Obras", "001 - Ouvidoria"}, setores)
        Assert.Equal({"O registro da Ouvidoria foi gravado com sucesso!",
                      "Não existe usuário definido para o setor Obras!" & vbNewLine & "Defina algum usuário para o setor Obras, para poder salvar o encaminhamento ",
                      "O registro da Ecaminhamento foi gravado com sucesso!"}, tela.Mensagens)
        ' A count of 1 shows that editing updated the existing case instead of inserting another.
        ' Forwarding then moved its status to EN/PE.
        Assert.Equal("1" & vbTab & "RELATO CORRIGIDO" & vbTab & "EN" & vbTab & "PE", Linha("ouvidoria", "COUNT(*), MAX(`relato`), MAX(`status_sub`), MAX(`status_enc`)"))
        ' Controle 30 is the start movement that Caso wrote for case 3 (3 × 10). The last column
        ' checks that the forwarding deadline is at most five days after it starts.
        Assert.Equal("30" & vbTab & "2" & vbTab & "502" & vbTab & "RESPONDER ATE SEXTA" & vbTab & "1",
                     Linha("ouvidoria_encaminhamento", "`id_ouvidoria_controle`, `id_ouvidoria_setor`, `id_ouvidoria_usuario`, `observacao`, DATEDIFF(`data_limite`, `data_inicio`) <= 5"))
    End Sub

    <Fact>
    Public Sub CasoSemProtocoloComTratativaReabertoDoPainelGravaComOConsumidorEAClassificacao()
        ' A nível 2 case with no OS, so the form should come up as "sem protocolo com tratativa",
        ' matching the test's name.
        Caso(16, "PE", "ND", 2)
        ' The inclusion timestamp is kept so the save can be shown not to overwrite it.
        Dim inclusao = Linha("ouvidoria", "`data_inclusao`", "`id` = 16")
        Usuario(501, "OUVIDOR", perfilOuvidoria)
        Dim tela As New Tela
        Dim lido As String = ""
        tela.Executar(Sub()
                          Dim painel = AbrirPainel(16)
                          Dim grade As DataGridView = Tela.Campo(painel, "dtgResultado")
                          GetType(DataGridView).GetMethod("OnCellContentDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grade, {New DataGridViewCellEventArgs(3, 0)})
                          Dim frm = Tela.Aberto("frmReclamacaoOuvidoria")
                          ' Records what the form loaded: the consumer, the classification in both
                          ' the text box and the combo, and the stored deadline (today plus ten
                          ' days, from Caso).
                          lido = Tela.Texto(frm, "txtIdConsumidor", "txtOSIdClassComercial", "cmbClassificacaoComercial") & "|" & CType(Tela.Campo(frm, "dtpPrazo"), DateTimePicker).Value.Date
                          Tela.Campo(frm, "txtReclamacao").Text = "CONTA REVISTA"
                          ' Passar pelo prazo não troca o prazo gravado.
                          Assert.True(CType(Tela.Campo(frm, "dtpPrazo"), DateTimePicker).Focus())
                          Tela.Clicar(frm, "tsbSalvar")
                          Assert.True(frm.IsDisposed)
                      End Sub)
        Assert.Equal("9201|20.04|20.04 - ATENDIMENTO|" & Date.Today.AddDays(10), lido)
        Assert.Equal({"O registro da Ouvidoria foi gravado com sucesso!"}, tela.Mensagens)
        ' After saving, the consumer, classification, inclusion time, level 2 and the ten-day
        ' deadline must be unchanged; only the relato is new.
        Assert.Equal("9201" & vbTab & "BEATRIZ OUVIDA" & vbTab & "20.04" & vbTab & "ATENDIMENTO" & vbTab & inclusao & vbTab & "CONTA REVISTA" & vbTab & "2" & vbTab & "1",
                     Linha("ouvidoria", "`id_consumidor`, `nome_consumidor`, `id_classificacao_comercial`, `descricao_classificacao_comercial`, `data_inclusao`, `relato`, `protocolo_nivel_um`, " &
                           "DATE(`data_prazo`) = CURDATE() + INTERVAL 10 DAY", "`id` = 16"))
    End Sub

    <Fact>
    Public Sub SetorVeSoOQueLheFoiEncaminhadoEGravaAAnalise()
        ' Case 4 is forwarded to user 502. Case 5 is pending and forwarded to nobody, so it must
        ' stay out of the sector's list.
        Caso(4, "EN", "PE", 1, 502)
        Caso(5, "PE", "ND", 1)
        Dim tela As New Tela
        Dim perguntas As New List(Of String)
        tela.Executar(Sub()
                          ' Outro usuário do setor é avisado de que o caso é de outro; sem confirmar, a análise fecha.
                          Usuario(503, "OUTRO TECNICO", perfilSetor)
                          ' User 503 is added to sector 2 inside the run, so he sees the sector's
                          ' list without being the user the case was sent to.
                          amb.Valor("INSERT INTO `ouvidoria_usuario_setor` (`id_ouvidoria_usuario`, `nome_ouvidoria_usuario`, `id_ouvidoria_setor`, `descricao_ouvidoria_setor`) VALUES (503, 'OUTRO TECNICO', 2, 'Atendimento Comercial')")
                          Dim painel = AbrirPainel(4)
                          Assert.Equal({"4 Protocolo"}, Casos(painel))
                          ' For a sector user, attending is the only enabled action.
                          Habilitados(painel, "tsbAtender")
                          Tela.Clicar(painel, "tsbAtender")
                          ' After the warning that the case belongs to someone else, the analysis
                          ' form stays closed.
                          Assert.Null(Tela.Aberto("frmReclamacaoOuvidoriaAnalise"))
                          ' The panel is closed so it can be reopened under the next user's
                          ' identity.
                          painel.Close()

                          Usuario(502, "TECNICO COMERCIAL", perfilSetor)
                          painel = AbrirPainel(4)
                          Tela.Clicar(painel, "tsbAtender")
                          Dim frm = Tela.Aberto("frmReclamacaoOuvidoriaAnalise")
                          Assert.Equal("VER COM O CLIENTE 4", Tela.Texto(frm, "txtObservacao"))
                          Tela.Campo(frm, "txtAnalise").Text = "CLIENTE ATENDIDO, LEITURA REFEITA"
                          Tela.Clicar(frm, "tsbSalvar")
                          Assert.True(frm.IsDisposed)
                          ' Analisado, o caso sai dos pendentes do setor.
                          Assert.Empty(Casos(painel))
                      End Sub)
        Assert.Equal(2, tela.Mensagens.Count)
        Assert.StartsWith("Esta reclamação de Ouvidoria foi destinada para o usuário TECNICO COMERCIAL. ", tela.Mensagens(0))
        Assert.Equal("O registro da Ecaminhamento foi gravado com sucesso!", tela.Mensagens(1))
        ' Analysis changes status_enc to EC and leaves status_sub at PE.
        Assert.Equal("PE" & vbTab & "EC", Linha("ouvidoria", "`status_sub`, `status_enc`", "`id` = 4"))
        ' The forwarding row (4 × 10) receives an end time when the analysis is saved.
        Assert.Equal("1", Linha("ouvidoria_encaminhamento", "`data_termino` IS NOT NULL", "`id` = 40"))
        ' The analysis is stored as a type 6 movement after the start movement, with the analysis
        ' text as its reason.
        Assert.Equal("1 INICIO DO PROCESSO DE OUVIDORIA" & vbLf & "6 CLIENTE ATENDIDO, LEITURA REFEITA",
                     Linha("ouvidoria_controle", "CONCAT(`id_ouvidoria_controle_tipos`, ' ', `motivo`)", "`id_ouvidoria` = 4"))
    End Sub

    <Fact>
    Public Sub NivelUmAbreAReclamacaoComercialEEncerraOCaso()
        ' A level of 0 makes "Atender" open the form that opens a level-one complaint, not the
        ' analysis form.
        Caso(6, "EN", "PE", 0, 502)
        Usuario(502, "TECNICO COMERCIAL", perfilSetor)
        Dim tela As New Tela
        Dim protocolo As String = ""
        Dim unidade As String = ""
        ' Registers what happens when the commercial complaint form opens: the handler fills the
        ' complaint and saves, so processing can finish inside the run.
        tela.AoAbrir("frmReclamacao", Sub(f)
                                          Tela.Campo(f, "txtReclamacao").Text = "RECLAMACAO ABERTA PELA OUVIDORIA"
                                          Tela.Clicar(f, "btSalvar")
                                      End Sub)
        tela.Executar(Sub()
                          Dim painel = AbrirPainel(6)
                          Tela.Clicar(painel, "tsbAtender")
                          Dim frm = Tela.Aberto("frmReclamacaoOuvidoriaAbreAtendimento")
                          protocolo = Tela.Texto(frm, "txtProtocolo")
                          ' The consumer's only unit is shown with its zlc formatted with dots and
                          ' its region U shown as Urbano, as the assert expects.
                          unidade = Tela.Texto(frm, "txtCodigoUc", "txtNomeUc", "txtZlc", "txtTipoInstalacao")
                          Tela.Clicar(frm, "tsbProcessar")
                          Assert.True(frm.IsDisposed)
                      End Sub)
        Assert.Equal("9202|BEATRIZ OUVIDA|010.02.000456|Urbano", unidade)
        Assert.Equal({"Reclamação registrada com sucesso." & vbCrLf & vbCrLf & "Deseja imprimir?"}, tela.Mensagens)
        ' The OS created by the complaint form keeps the case's classification, the seeded unit
        ' and the typed text.
        Assert.Equal("20.04" & vbTab & "9202" & vbTab & "RECLAMACAO ABERTA PELA OUVIDORIA", Linha("os", "`id_class_comercial`, `id_uc`, `historico`", "`id` = " & protocolo))
        Assert.Equal("I,20.04 I,20.04 F, F", amb.Eventos(protocolo))
        Dim motivo = "FOI ABERTO O PROTOCOLO: " & protocolo & " DE NÍVEL UM."
        ' Opening the level-one complaint concludes the case as not procedente, and the conclusion
        ' text quotes the new protocol.
        Assert.Equal("Concluído" & vbTab & "EC" & vbTab & "EC" & vbTab & "0" & vbTab & motivo, Linha("ouvidoria", "`status`, `status_sub`, `status_enc`, `procedente`, `conclusao`", "`id` = 6"))
        Assert.Equal(motivo, Linha("ouvidoria_conclusao", "`conclusao`", "`id_ouvidoria` = 6"))
        ' Movement types in id order: start, the analysis of type 6, then termination.
        Assert.Equal("1,6,2", Linha("ouvidoria_controle", "GROUP_CONCAT(`id_ouvidoria_controle_tipos` ORDER BY `id`)", "`id_ouvidoria` = 6"))
        Assert.Equal("1", Linha("ouvidoria_encaminhamento", "`data_termino` IS NOT NULL", "`id` = 60"))
    End Sub

    <Fact>
    Public Sub AdiamentoRecusaPrazoAnteriorEGravaONovo()
        Caso(7, "PE", "ND", 1)
        Usuario(501, "OUVIDOR", perfilOuvidoria)
        ' Matches the deadline Caso writes: ten days from today at 09:00.
        Dim anterior = Date.Today.AddDays(10).AddHours(9)
        Dim tela As New Tela
        Dim lido As String = ""
        tela.Executar(Sub()
                          Dim painel = AbrirPainel(7)
                          Tela.Clicar(painel, "tsbAdiamento")
                          Dim frm = Tela.Aberto("frmReclamacaoOuvidoriaAdiamento")
                          lido = Tela.Texto(frm, "txtProtocolo", "txtProtocoloSub")
                          Dim novo As DateTimePicker = Tela.Campo(frm, "dtpPrazoNovo")
                          Assert.Equal(anterior, CType(Tela.Campo(frm, "dtpPrazoAnterior"), DateTimePicker).Value)
                          ' One day before the current deadline, so the first save must be
                          ' refused.
                          novo.Value = anterior.AddDays(-1)
                          Tela.Clicar(frm, "tsbSalvar")
                          ' Recusado, o novo prazo volta a 5 dias depois do anterior.
                          Assert.Equal(anterior.AddDays(5), novo.Value)
                          Tela.Campo(frm, "txtObservacao").Text = "AGUARDANDO LAUDO"
                          Tela.Clicar(frm, "tsbSalvar")
                          Assert.True(frm.IsDisposed)
                      End Sub)
        ' The protocol is Caso's default base plus the case id 7, and the sub-protocol is 1.
        Assert.Equal("20241001000007|1", lido)
        Assert.Equal({"A data do novo prazo não pode ser inferior ao prazo de " & anterior.ToString("dd/MM/yyyy HH:mm:ss") & "!", "O registro da Ecaminhamento foi gravado com sucesso!"}, tela.Mensagens)
        Dim formato = "yyyy-MM-dd HH:mm:ss"
        Assert.Equal(anterior.ToString(formato) & vbTab & anterior.AddDays(5).ToString(formato) & vbTab & "AGUARDANDO LAUDO" & vbTab & "OUVIDOR",
                     Linha("ouvidoria_adiamento", "`data_prazo_anterior`, `data_prazo_novo`, `observacao`, `nome_usuario`", "`id_ouvidoria` = 7"))
        ' The case takes the new deadline, and its adjournment count becomes 1.
        Assert.Equal(anterior.AddDays(5).ToString(formato) & vbTab & "1.0000", Linha("ouvidoria", "`data_prazo`, `quantidade_adiamento`", "`id` = 7"))
    End Sub

    <Fact>
    Public Sub ConclusaoUsaACartaDoModeloImprimeECancelaOutroCaso()
        ' Case 8 is forwarded to user 502, which gives the conclusion form a forwarding history to
        ' show. Case 9 has none and is cancelled later.
        Caso(8, "PE", "EC", 1, 502)
        Caso(9, "PE", "EC", 1)
        ' The RTF backslashes are doubled for the SQL literal. Only the template whose type is
        ' Ouvidoria should appear in the combo.
        amb.Valor("INSERT INTO `modelos_cartas` (`descricao`, `descricao_modelos_cartas_tipos`, `modelo_rtf`) VALUES " &
                  "('RESPOSTA PADRAO', 'Ouvidoria', '{\\rtf1\\ansi Prezado consumidor, sua reclamacao foi atendida.\\par}'), ('OUTRA', 'Contrato', '{\\rtf1 X}')")
        Usuario(501, "OUVIDOR", perfilOuvidoria)
        Dim tela As New Tela
        Dim modelos As String() = Nothing
        Dim historico As String = ""
        Dim relatorios As New List(Of String)
        tela.Executar(Sub()
                          Dim painel = AbrirPainel(8)
                          Habilitados(painel, "tsbEncaminhar", "tsbConclusao", "tsbAdiamento")
                          Tela.Clicar(painel, "tsbConclusao")
                          Dim frm = Tela.Aberto("frmReclamacaoOuvidoriaConclusao")
                          historico = Tela.Texto(frm, "txtEncaminhamento")
                          Dim combo As ComboBox = Tela.Campo(frm, "cmbModelos")
                          modelos = combo.Items.Cast(Of Object).Select(Function(i) i.ToString()).ToArray()
                          combo.SelectedIndex = 0
                          Tela.Clicar(frm, "btnInsereModelosCartas")
                          CType(Tela.Campo(frm, "rbtProcedente"), RadioButton).Checked = True
                          Tela.Clicar(frm, "tsbConcluir")
                          ' After a successful conclusion the button is disabled, so the same case
                          ' cannot be concluded twice from this form.
                          Assert.False(CType(Tela.Campo(frm, "tsbConcluir"), ToolStripItem).Enabled)
                          Tela.Clicar(frm, "tsbImprimir")
                          ' Collects the reports that printing opened, so the assert can require
                          ' exactly the ombudsman complaint report.
                          relatorios.AddRange(Application.OpenForms.OfType(Of Apoio.UI.frmRelatorio).Select(Function(r) r.cryRpt.Name))
                          Tela.Clicar(frm, "tsbFechar")

                          Escolher(painel, 9)
                          Tela.Clicar(painel, "tsbConclusao")
                          frm = Tela.Aberto("frmReclamacaoOuvidoriaConclusao")
                          ' Cancelling the second case also reports success with the same
                          ' "Conclusão" message, which is why the two messages are identical.
                          Tela.Clicar(frm, "tsbCancelar")
                      End Sub)
        ' Of the two seeded templates, only the Ouvidoria one is listed.
        Assert.EndsWith(" - RESPOSTA PADRAO", Assert.Single(modelos))
        Assert.StartsWith("Encaminhado: ", historico)
        Assert.Contains(". Setor: Atendimento Comercial. Usuário: TECNICO COMERCIAL." & vbCrLf & "Observação: VER COM O CLIENTE 8", historico)
        Assert.Equal({"O registro da Conclusão foi gravado com sucesso!", "O registro da Conclusão foi gravado com sucesso!"}, tela.Mensagens)
        Assert.Equal({"ReclamacaoOuvidoria.rpt"}, relatorios)
        Assert.Equal("Concluído" & vbTab & "EC" & vbTab & "EC" & vbTab & "1" & vbTab & "1" & vbTab & "1", Linha("ouvidoria", "`status`, `status_sub`, `status_enc`, `procedente`, `data_conclusao` IS NOT NULL, " &
                                                                                                                   "`conclusao` LIKE '{\\\\rtf%Prezado consumidor, sua reclamacao foi atendida.%'", "`id` = 8"))
        ' A cancelled case is stored with status CA, not procedente, and with a cancellation time.
        Assert.Equal("Cancelado" & vbTab & "CA" & vbTab & "0" & vbTab & "1", Linha("ouvidoria", "`status`, `status_sub`, `procedente`, `data_cancelamento` IS NOT NULL", "`id` = 9"))
        Assert.Equal("8 OUVIDOR" & vbLf & "9 OUVIDOR", Linha("ouvidoria_conclusao", "CONCAT(`id_ouvidoria`, ' ', `nome_usuario`)"))
        ' Filtering on type > 1 leaves out the start movements, so one termination and one
        ' cancellation remain.
        Assert.Equal("8 2 TERMINO" & vbLf & "9 3 CANCELAMENTO",
                     Linha("ouvidoria_controle", "CONCAT(`id_ouvidoria`, ' ', `id_ouvidoria_controle_tipos`, ' ', `descricao_ouvidoria_controle_tipos`)", "`id_ouvidoria_controle_tipos` > 1"))
    End Sub

    <Fact>
    Public Sub RelatorioDeOuvidoriaContaOsCasosDoMesPorClassificacao()
        Caso(10, "EC", "EC", 1)
        Caso(11, "PE", "ND", 1)
        ' Marks case 10 as concluded now and procedente, so the month's report counts it as
        ' concluded and procedente.
        amb.Valor("UPDATE `ouvidoria` SET `data_conclusao` = NOW(), `procedente` = 1 WHERE `id` = 10")
        Usuario(501, "OUVIDOR", perfilOuvidoria)
        Dim tela As New Tela
        Dim linhas As String() = Nothing
        tela.Executar(Sub()
                          Dim painel = AbrirPainel()
                          Tela.Clicar(painel, "tsbRelatorio")
                          Dim frm = Tela.Aberto("frmRelatorioControleAtendimentos")
                          ' The report form opens with the ombudsman filter already checked.
                          Assert.True(CType(Tela.Campo(frm, "rbtFiltroOuvidoria"), RadioButton).Checked)
                          Tela.Clicar(frm, "tsbProcessar")
                          Tela.Clicar(frm, "tsbImprimir")
                          Dim rel = Application.OpenForms.OfType(Of Apoio.UI.frmRelatorio).Single()
                          Assert.Equal("relatorio_reclamacao_ouvidoria.rpt", rel.cryRpt.Name)
                          Dim tabela = rel.cryRpt.Data.Tables(0)
                          ' Flattens each row of the report data into
                          ' classification|received|concluded|procedente.
                          linhas = Enumerable.Range(0, tabela.Rows.Count).Select(Function(i) String.Join("|", {"descr_class_comercial", "qtd_reclamacao_recebidas", "qtd_reclamacao_concluidas", "qtd_reclamacao_procedente"}.Select(Function(c) Convert.ToString(tabela.Rows(i)(c))))).ToArray()
                      End Sub)
        Assert.Empty(tela.Mensagens)
        ' Both seeded cases are 20.04: two received, one concluded and that one procedente.
        Assert.Contains("20.04 - ATENDIMENTO|2|1|1", linhas)
    End Sub

    <Fact>
    Public Sub NotificacaoMostraOsEncaminhamentosPendentesEAdiaQuinzeMinutosAoFechar()
        Caso(12, "EN", "PE", 1, 502)
        ' Case 13 is sent to a different user and then moved to Obras, so only encaminhamento 120
        ' belongs to the logged-in user and sector.
        Caso(13, "EN", "PE", 1, 501)
        amb.Valor("UPDATE `ouvidoria_encaminhamento` SET `id_ouvidoria_setor` = 3, `descricao_ouvidoria_setor` = 'Obras' WHERE `id` = 130")
        Usuario(502, "TECNICO COMERCIAL", perfilSetor)
        Dim tela As New Tela
        Dim texto As String = ""
        Dim depois As Form = Nothing
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          ' Tela.Padrao supplies the main form, and its notification timer is used
                          ' as it is.
                          Dim principal = Tela.Padrao("frmPrincipal")
                          Dim timer As Timer = Tela.Campo(principal, "TimerNotificacaoOuvidoria")
                          ' Invokes the timer's protected OnTick, so a tick is simulated without
                          ' waiting for the interval.
                          Dim disparar = Sub() GetType(Timer).GetMethod("OnTick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(timer, {EventArgs.Empty})
                          disparar()
                          Dim alerta = Tela.Aberto("frmNotificacaoOuvidoria")
                          Assert.NotNull(alerta)
                          ' The alert's first control carries the whole message: from, to, sector,
                          ' protocol/sub - case id, classification and the observation.
                          texto = alerta.Controls(0).Text
                          alerta.Close()
                          ' Adiado, o encaminhamento não volta a alertar no tique seguinte.
                          disparar()
                          depois = Tela.Aberto("frmNotificacaoOuvidoria")
                      End Sub)
        Assert.Null(depois)
        Assert.Equal("De:OUVIDOR" & vbCrLf & "Para:TECNICO COMERCIAL" & vbCrLf & "Setor:Atendimento Comercial" & vbCrLf & "Protocolo:20241001000012/1 - 12" & vbCrLf &
                     "Tipo: 20.04 - ATENDIMENTO" & vbCrLf & "Obs: VER COM O CLIENTE 12", texto)
        ' Notifying increments 120's counter and pushes its notification time about fifteen
        ' minutes ahead, checked with a one-minute margin each way. Row 130 keeps 0 and a null
        ' time, which IFNULL turns into 0 so the comparison gives 0.
        Assert.Equal("120" & vbTab & "1.0000" & vbTab & "1" & vbLf & "130" & vbTab & "0.0000" & vbTab & "0",
                     Linha("ouvidoria_encaminhamento", "`id`, `quantidade_notificacao`, IFNULL(`data_notificacao`, 0) BETWEEN NOW() + INTERVAL 14 MINUTE AND NOW() + INTERVAL 16 MINUTE"))
    End Sub

End Class
