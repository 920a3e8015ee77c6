Imports System.Reflection
Imports Modulos

''' <summary>
''' Os relatórios de ressarcimento de danos elétricos (frmRelRessarcimento) e as OS por trás de uma linha dos Anexos
''' I e III da ANEEL (frmRelatorioAnexo1OS, aberto pelo duplo clique de frmRelatorioAnexo1Reclamacao, e
''' frmRelatorioAnexo3OS, aberto como frmRelatorioAnexo3QualidadeAtendimento o abre).
''' </summary>
<Collection("MelreLia")>
Public Class RelatoriosOSTestes

    ''' <summary>
    ''' Collection fixture shared by every test in the "MelreLia" collection; it gives the schema
    ''' name for the seed SQL and, through UsarEmpresa, selects the company before a form is opened.
    ''' </summary>
    Private ReadOnly amb As Ambiente

    Public Sub New(amb As Ambiente)
        Me.amb = amb
    End Sub

    '// As linhas mostradas na grade, cada uma com as colunas pedidas separadas por "|"
    Private Shared Function Linhas(frm As Form, ParamArray colunas() As String) As String()
        ' Tela.Campo finds the grid named dtgResultado on the form. Convert.ToString turns Nothing
        ' and DBNull cells into "", so empty columns still leave their "|" in place. Rows come out
        ' in grid order, so every assertion built on this checks the order as well as the content.
        Dim grade As DataGridView = Tela.Campo(frm, "dtgResultado")
        Return grade.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join("|", colunas.Select(Function(c) Convert.ToString(r.Cells(c).Value)))).ToArray()
    End Function

    <Fact>
    Public Sub DuploCliqueNoAnexoIListaAsOSDoMesComOCodigoAneelDaLinha()
        ' Four OS rows: two March rows under the code 20.08, one March row under 20.02, and one
        ' February row under 20.08. Only the two March 20.08 rows may appear. The expected
        ' BIA-before-ANA order matches ascending data_inicial (03-01 before 03-05), not insertion
        ' order.
        Ambiente.Sql("DELETE FROM `anexoi_os`; DELETE FROM `anexoi_total`;" &
                     "INSERT INTO `anexoi_total` (`ano_mes`, `id_classificacao_comercial`, `ds_classificacao_comercial`, `recebida`) VALUES " &
                     "(202403, '20.02', 'Faturas', 1), (202403, '20.08', 'Danos elétricos', 2);" &
                     "INSERT INTO `anexoi_os` (`ano_mes`, `id_classificacao_comercial`, `id_classificacao_aneel`, `protocolo`, `protocolo_sub`, `nome`, `data_inicial`) VALUES " &
                     "(202403, '20.08.01', '20.08', 2024000101, 1, 'ANA', '2024-03-05 10:00:00'), " &
                     "(202403, '20.08.02', '20.08', 2024000102, 2, 'BIA', '2024-03-01 09:00:00'), " &
                     "(202403, '20.02', '20.02', 2024000103, 1, 'CAIO', '2024-03-02 09:00:00'), " &
                     "(202402, '20.08.01', '20.08', 2024000104, 1, 'DANI', '2024-02-10 09:00:00')", amb.Esquema)
        Dim listadas As String() = Nothing
        Dim titulo As String = ""
        Dim tela As New Tela
        ' The callback runs when frmRelatorioAnexo1OS opens. It copies the grid rows and the
        ' caption into locals and then closes the form, so the assertions further down read
        ' copies, not the closed form.
        tela.AoAbrir("frmRelatorioAnexo1OS", Sub(f)
                                                  listadas = Linhas(f, "Protocolo", "Sub", "Cód.", "Nome")
                                                  titulo = f.Text
                                                  f.Close()
                                              End Sub)
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          Dim rel As New frmRelatorioAnexo1Reclamacao
                          rel.Show()
                          ' The month must be set before the search, because the search fills
                          ' dwgResultado for that month.
                          CType(Tela.Campo(rel, "dtpMesAno"), DateTimePicker).Value = New Date(2024, 3, 1)
                          CType(Tela.Campo(rel, "tsbPesquisar"), ToolStripItem).PerformClick()
                          Dim grade As DataGridView = Tela.Campo(rel, "dwgResultado")
                          ' Single throws if the search returned no 20.08 row or more than one, so
                          ' a broken month filter fails here rather than at the assertion.
                          Dim linha = grade.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("id_classificacao_comercial").Value) = "20.08")
                          ' Moving CurrentCell makes the 20.08 line the current row when the
                          ' double-click event is raised.
                          grade.CurrentCell = linha.Cells("ds_classificacao_comercial")
                          ' OnCellDoubleClick is protected, so reflection calls it to raise
                          ' CellDoubleClick as a real double-click would, with column index 1 and
                          ' the row index of the chosen line.
                          GetType(DataGridView).GetMethod("OnCellDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance) _
                              .Invoke(grade, {New DataGridViewCellEventArgs(1, linha.Index)})
                      End Sub)
        Assert.Empty(tela.Mensagens)
        Assert.Equal({"2024000102|2|20.08.02|BIA", "2024000101|1|20.08.01|ANA"}, listadas)
        ' The caption must end with the code of the clicked line and the searched month as
        ' MM/yyyy.
        Assert.EndsWith("20.08 - 03/2024", titulo)
    End Sub

    <Fact>
    Public Sub AnexoIIIListaAsOSDaOrdemPeloModeloEscolhido()
        ' The rows are laid out so the two models select different sets. With ordem 2, ordem_a = 2
        ' gives ANA and BIA, and ordem_b = 2 gives BIA and CAIO. DANI matches both columns but
        ' belongs to February, so the month argument 202403 must exclude it.
        Ambiente.Sql("DELETE FROM `anexoiii_os`;" &
                     "INSERT INTO `anexoiii_os` (`ano_mes`, `id_classificacao_comercial`, `protocolo`, `protocolo_sub`, `nome`, `ordem_a`, `ordem_b`, `data_inicial`, `valor`) VALUES " &
                     "(202403, '30.01', 2024000201, 1, 'ANA', 2, 5, '2024-03-01 08:00:00', 0), " &
                     "(202403, '30.02', 2024000202, 1, 'BIA', 2, 2, '2024-03-02 08:00:00', 12.5), " &
                     "(202403, '30.03', 2024000203, 1, 'CAIO', 3, 2, '2024-03-03 08:00:00', 0), " &
                     "(202402, '30.01', 2024000204, 1, 'DANI', 2, 2, '2024-02-03 08:00:00', 0)", amb.Esquema)
        Dim tela As New Tela
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          ' Como o duplo clique de frmRelatorioAnexo3QualidadeAtendimento.InsereDados: 414 sem chkModAneel, 1 com ele.
                          Dim modelo414 As New frmRelatorioAnexo3OS(202403L, 2, 414)
                          ' Each form fills its grid on Show with no button click; the assertion
                          ' reads it straight after.
                          modelo414.Show()
                          Assert.Equal({"2024000201|ANA", "2024000202|BIA"}, Linhas(modelo414, "Protocolo", "Nome"))
                          ' Both forms stay open in the same session; the second uses model 1 and
                          ' must not reuse the first form's rows.
                          Dim modeloAneel As New frmRelatorioAnexo3OS(202403L, 2, 1)
                          modeloAneel.Show()
                          Assert.Equal({"2024000202|BIA", "2024000203|CAIO"}, Linhas(modeloAneel, "Protocolo", "Nome"))
                      End Sub)
        ' Neither form may show a message while loading.
        Assert.Empty(tela.Mensagens)
    End Sub

    <Fact>
    Public Sub RessarcimentoListaOsEquipamentosProcedentesRessarcidosNoPeriodoOuAvisaQueNaoHa()
        ' Four laudos cover the cases. ANA is procedente and paid on 03-10 with tipo A. BIA is
        ' paid in April, outside the range. CAIO is not procedente and has no date. DANI is paid
        ' on 03-31, the last day of the range, with tipo NULL. Only procedente equipment should
        ' list, so ANA's TELEVISOR drops out. The expected text maps tipo A to "À Assistência" and
        ' NULL to "Ao Consumidor".
        Ambiente.Sql("DELETE FROM `laudo_dano_eletrico`; DELETE FROM `reclamacao_equipamento`;" &
                     "INSERT INTO `laudo_dano_eletrico` (`id`, `protocolo`, `sub_protocolo`, `id_uc`, `nome_uc`, `procedente`, `data_ressarcimento`, `tipo_ressarcimento`) VALUES " &
                     "(1, 2024000301, 1, 11, 'ANA', 1, '2024-03-10', 'A'), (2, 2024000302, 1, 12, 'BIA', 1, '2024-04-02', 'C'), " &
                     "(3, 2024000303, 1, 13, 'CAIO', 0, NULL, 'A'), (4, 2024000304, 2, 14, 'DANI', 1, '2024-03-31', NULL);" &
                     "INSERT INTO `reclamacao_equipamento` (`id_laudo`, `protocolo`, `sub_protocolo`, `descricao_equipamento`, `descricao_fornecedor`, `tipo_procedencia`, `valor_conserto`) VALUES " &
                     "(1, 2024000301, 1, 'GELADEIRA', 'REFRIGERACAO SOL', 'PROCEDENTE', 850), (1, 2024000301, 1, 'TELEVISOR', 'REFRIGERACAO SOL', 'IMPROCEDENTE', 0), " &
                     "(2, 2024000302, 1, 'MICROONDAS', 'ELETRO LUA', 'PROCEDENTE', 300), (3, 2024000303, 1, 'RADIO', 'ELETRO LUA', 'IMPROCEDENTE', 0), " &
                     "(4, 2024000304, 2, 'CHUVEIRO', 'ELETRO LUA', 'PROCEDENTE', 120)", amb.Esquema)
        Dim tela As New Tela
        Dim vazio As String() = Nothing
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          Dim rel As New frmRelRessarcimento
                          ' The form is shown with an owner form, as a child window.
                          rel.Show(New Form)
                          CType(Tela.Campo(rel, "dtpInicial"), DateTimePicker).Value = New Date(2024, 3, 1)
                          CType(Tela.Campo(rel, "dtpFinal"), DateTimePicker).Value = New Date(2024, 3, 31)
                          CType(Tela.Campo(rel, "btPesquisa"), ToolStripItem).PerformClick()
                          ' The value column comes back with four decimal places, with a comma or
                          ' a point depending on culture. Both forms are stripped so 850 and 120
                          ' compare the same way.
                          Assert.Equal({"2024000301|1|ANA|GELADEIRA|À Assistência|850", "2024000304|2|DANI|CHUVEIRO|Ao Consumidor|120"},
                                       Linhas(rel, "Protocolo", "Sub", "Nome", "Equipamento", "Ressarcido", "Valor").Select(Function(l) l.Replace(",0000", "").Replace(".0000", "")).ToArray())
                          Assert.Empty(tela.Mensagens)

                          ' A May range has no laudo. The grid must end empty and the form must
                          ' report it.
                          CType(Tela.Campo(rel, "dtpInicial"), DateTimePicker).Value = New Date(2024, 5, 1)
                          CType(Tela.Campo(rel, "dtpFinal"), DateTimePicker).Value = New Date(2024, 5, 31)
                          CType(Tela.Campo(rel, "btPesquisa"), ToolStripItem).PerformClick()
                          vazio = Linhas(rel, "Protocolo")
                      End Sub)
        ' vazio was read from the grid after the May search, so an empty array proves the old
        ' March rows were cleared.
        Assert.Empty(vazio)
        ' The March search was already checked for no messages, so this single entry comes from
        ' the May search.
        Assert.Equal({"Nenhum ressarcimento no período informado!"}, tela.Mensagens)
    End Sub

End Class
