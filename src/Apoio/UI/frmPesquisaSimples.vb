Namespace Global.Apoio.UI

    ''' <summary>
    ''' Pesquisa genérica que as telas abrem sem modal (Show(owner)): quem chama diz a tabela, as colunas
    ''' mostradas e as filtradas, e o método público do seu formulário que recebe a linha escolhida (chamado
    ''' pelo nome, depois que a chamada a Show já voltou).
    ''' </summary>
    Public Class frmPesquisaSimples

        ''' <summary>Título da janela (vazio: "Pesquisar").</summary>
        Public Property p0TituloJanelaPesquisa As String = ""
        ''' <summary>Formulário que recebe a linha escolhida.</summary>
        Public Property p1FormOrigem As Form
        ''' <summary>Nome do método público de p1FormOrigem chamado com a linha escolhida.</summary>
        Public Property p2MetodoOrigem As String = ""
        ''' <summary>Cláusula FROM: tabela, banco.tabela ou tabelas juntadas por vírgula.</summary>
        Public Property p3Tabela As String = ""
        ''' <summary>Condição fixa, posta antes do filtro digitado e ligada a ele por AND.</summary>
        Public Property p4CriterioOpcional As String = ""
        ''' <summary>Cláusula ORDER BY (vazio: sem ordem).</summary>
        Public Property p5OrdemListagem As String = ""
        ''' <summary>Uma linha {cabeçalho, alinhamento} por coluna mostrada: E esquerda, C centro, D direita, U padrão.</summary>
        Public Property p6Colunas As Object
        ''' <summary>Lista do SELECT, na ordem de p6Colunas; a primeira coluna é o valor devolvido.</summary>
        Public Property p7ColunasLista As Object
        ''' <summary>Expressões em que cada palavra digitada é procurada (sem apelidos, pois vão no WHERE).</summary>
        Public Property p8ColunasFiltro As Object
        ''' <summary>
        ''' Devolver a linha escolhida ao método de p1FormOrigem. Começa ligado: frmLevantamentoCarga não o
        ''' informa e espera a chamada de LocalizarUC.
        ''' </summary>
        Public Property p9RetornarResultado As Boolean = True
        ''' <summary>Cláusula GROUP BY (vazio: sem agrupamento).</summary>
        Public Property p10GroupBy As String = ""
        ''' <summary>Quantas das primeiras colunas vão ao método (0 ou 1: só a primeira; 2: protocolo e sub).</summary>
        Public Property p11QtdeColunasRetorno As Integer = 0
        ''' <summary>Valor passado ao método depois das colunas, quando informado (o tipo de endereço, …).</summary>
        Public Property p12ParamOpcional As Object
        ''' <summary>Pesquisar já ao abrir, sem esperar o texto.</summary>
        Public Property p13ParamConsultaPreenchida As Boolean = False

        Private Sub frmPesquisaSimples_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
            If p0TituloJanelaPesquisa <> "" Then Me.Text = p0TituloJanelaPesquisa
            If Me.Owner IsNot Nothing Then Me.Icon = Me.Owner.Icon
            AjustarColunas()
            If p13ParamConsultaPreenchida Then Pesquisar()
        End Sub

        Private Sub frmPesquisaSimples_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
            txtCriterios.Select()
        End Sub

        Private Sub frmPesquisaSimples_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
            If Me.Owner IsNot Nothing Then Me.Owner.BringToFront()
        End Sub

        ''' <summary>
        ''' Cada palavra digitada precisa estar (LIKE) em alguma das colunas de p8ColunasFiltro; texto vazio traz
        ''' tudo. As palavras vão como parâmetros.
        ''' </summary>
        Private Sub Pesquisar()
            Dim filtros As New List(Of String)
            If p8ColunasFiltro IsNot Nothing Then
                For Each coluna As Object In p8ColunasFiltro
                    filtros.Add(CStr(coluna))
                Next
            End If

            Dim colunas As New List(Of String)
            For Each coluna As Object In p7ColunasLista
                colunas.Add(CStr(coluna))
            Next

            Dim condicoes As New List(Of String)
            Dim valores As New List(Of Object)
            If p4CriterioOpcional <> "" Then condicoes.Add(p4CriterioOpcional)
            If filtros.Count > 0 Then
                For Each termo As String In Split(txtCriterios.Text, " ")
                    condicoes.Add("(" & String.Join(" OR ", filtros.Select(Function(f) f & " LIKE ?")) & ")")
                    For Each f As String In filtros
                        valores.Add("%" & termo & "%")
                    Next
                Next
            End If

            Dim strSql As String = "SELECT " & String.Join(", ", colunas) & " FROM " & p3Tabela
            If condicoes.Count > 0 Then strSql &= " WHERE " & String.Join(" AND ", condicoes)
            If p10GroupBy <> "" Then strSql &= " GROUP BY " & p10GroupBy
            If p5OrdemListagem <> "" Then strSql &= " ORDER BY " & p5OrdemListagem

            Dim rs As ADODB.Recordset
            Try
                rs = Modulos.classMySQL.ExecutarComParametros(strSql, valores.ToArray())
            Catch ex As Exception
                Modulos.classMySQL.TratarErro("Pesquisar", strSql, ex, True, True)
                Exit Sub
            End Try

            dtgResultado.Rows.Clear()
            dtgResultado.Columns.Clear()
            If rs.State = ADODB.ObjectStateEnum.adStateOpen Then
                For i As Integer = 0 To rs.Fields.Count - 1
                    dtgResultado.Columns.Add(rs.Fields(i).Name, rs.Fields(i).Name)
                Next
                Do While Not rs.EOF
                    Dim linha(rs.Fields.Count - 1) As Object
                    For i As Integer = 0 To rs.Fields.Count - 1
                        linha(i) = rs.Fields(i).Value
                    Next
                    dtgResultado.Rows.Add(linha)
                    rs.MoveNext()
                Loop
                rs.Close()
            End If
            AjustarColunas()

            Select Case dtgResultado.RowCount
                Case 0
                    gbxResultadoPesquisa.Text = "Resultado da Pesquisa (Nenhum registro encontrado)"
                Case 1
                    gbxResultadoPesquisa.Text = "Resultado da Pesquisa (1 registro encontrado)"
                Case Else
                    gbxResultadoPesquisa.Text = "Resultado da Pesquisa (" & dtgResultado.RowCount & " registros encontrados)"
            End Select
            If dtgResultado.RowCount > 0 Then dtgResultado.Select()
        End Sub

        ''' <summary>
        ''' Cabeçalhos e alinhamentos de p6Colunas; antes da primeira pesquisa a grade recebe uma coluna vazia
        ''' por linha de p6Colunas.
        ''' </summary>
        Private Sub AjustarColunas()
            If p6Colunas Is Nothing Then Exit Sub
            Dim ultima As Integer = p6Colunas.GetUpperBound(0)
            If dtgResultado.Columns.Count = 0 Then
                For i As Integer = 0 To ultima
                    dtgResultado.Columns.Add("coluna" & i, "")
                Next
            End If
            For i As Integer = 0 To Math.Min(ultima, dtgResultado.Columns.Count - 1)
                dtgResultado.Columns(i).HeaderText = p6Colunas(i, 0)
                Select Case p6Colunas(i, 1)
                    Case "E"
                        dtgResultado.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft
                    Case "C"
                        dtgResultado.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopCenter
                    Case "D"
                        dtgResultado.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopRight
                End Select
            Next
            dtgResultado.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.DisplayedCells)
        End Sub

        ''' <summary>
        ''' Chama p2MetodoOrigem com as primeiras colunas da linha escolhida (a linha atual da grade) (e p12ParamOpcional, se houver) e fecha.
        ''' </summary>
        Private Sub Retornar()
            If dtgResultado.CurrentRow IsNot Nothing AndAlso p9RetornarResultado Then
                Dim argumentos As New List(Of Object)
                For i As Integer = 0 To Math.Max(p11QtdeColunasRetorno, 1) - 1
                    argumentos.Add(dtgResultado.CurrentRow.Cells(i).Value)
                Next
                If p12ParamOpcional IsNot Nothing Then argumentos.Add(p12ParamOpcional)
                CallByName(p1FormOrigem, p2MetodoOrigem, CallType.Method, argumentos.ToArray())
            End If
            Me.Close()
        End Sub

        Private Sub btPesquisar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesquisar.Click
            Pesquisar()
        End Sub

        Private Sub btSelecionar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSelecionar.Click
            Retornar()
        End Sub

        Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
            Me.Close()
        End Sub

        Private Sub txtCriterios_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCriterios.KeyDown
            Select Case e.KeyCode
                Case Keys.Enter
                    e.SuppressKeyPress = True
                    Pesquisar()
                Case Keys.Down
                    If dtgResultado.RowCount > 0 Then dtgResultado.Select()
            End Select
        End Sub

        Private Sub dtgResultado_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtgResultado.KeyDown
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                Retornar()
            End If
        End Sub

        Private Sub dtgResultado_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgResultado.CellDoubleClick
            If e.RowIndex >= 0 Then Retornar()
        End Sub

    End Class

End Namespace
