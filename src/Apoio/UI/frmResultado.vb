Namespace Global.Apoio.UI

    ''' <summary>
    ''' Mostra, só para leitura, o resultado de cada consulta numa aba com o nome dado; os cabeçalhos são os
    ''' apelidos do SQL. Mostrada sem modal (Show(owner)).
    ''' </summary>
    Public Class frmResultado

        ''' <summary>
        ''' Queries by position; they are run only at Load, each against the grid of the tab with
        ''' the same index.
        ''' </summary>
        Private ReadOnly consultas() As String

        ''' <summary>
        ''' pAbas and pConsultas pair by index: the i-th query fills the grid on the i-th tab.
        ''' </summary>
        Public Sub New(ByVal pTitulo As String, ByVal pAbas() As String, ByVal pConsultas() As String, ByVal pLargura As Integer, ByVal pAltura As Integer, ByVal pEstado As FormWindowState)
            InitializeComponent()

            Me.Text = pTitulo
            Me.Size = New Size(pLargura, pAltura)
            Me.WindowState = pEstado
            consultas = pConsultas

            For Each aba As String In pAbas
                ' Each tab holds exactly one control, its grid, which Load reaches as Controls(0).
                Dim pagina As New TabPage(aba)
                pagina.Controls.Add(New DataGridView With {.Dock = DockStyle.Fill,
                                                           .ReadOnly = True,
                                                           .AllowUserToAddRows = False,
                                                           .AllowUserToDeleteRows = False,
                                                           .RowHeadersVisible = False,
                                                           .BackgroundColor = SystemColors.Window,
                                                           .SelectionMode = DataGridViewSelectionMode.FullRowSelect})
                tabResultado.TabPages.Add(pagina)
            Next
        End Sub

        Private Sub frmResultado_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
            ' Takes the owner's icon only when shown with an owner, as Show(owner).
            If Me.Owner IsNot Nothing Then Me.Icon = Me.Owner.Icon
            ' The shorter of the two lists wins: with 3 tabs and 2 queries, i runs 0 to 1 and the
            ' third tab stays empty.
            For i As Integer = 0 To Math.Min(consultas.Length, tabResultado.TabPages.Count) - 1
                ' Controls(0) is the DataGridView added in the constructor; the column headers
                ' come from the query's own aliases.
                Modulos.classMySQL.FillDataGrid(consultas(i), tabResultado.TabPages(i).Controls(0))
            Next
        End Sub

        Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
            Me.Close()
        End Sub

    End Class

End Namespace
