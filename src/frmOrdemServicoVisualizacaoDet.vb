' Shows one service order, chosen by its sequence number, along with the orders related to it. On
' load, Pesquisar reads that order and fills the requester grid from its uc row and the
' consumer/claimant grid. It then calls LocalizarOS to build a tree of every order for the same
' uc. Selecting a child node parses the sequence back out of the node text, and LocalizarOSDet
' lists every column of that order.
Imports Modulos

Public Class frmOrdemServicoVisualizacaoDet
    ''' <summary>
    ''' Sequence number of the order to open; the constructor sets it before Load runs Pesquisar.
    ''' </summary>
    Private SequenciaProtocolo As Double

    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Public Sub New(ByVal pSequenciaProtocolo As Double)
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        SequenciaProtocolo = pSequenciaProtocolo
    End Sub

    Private Sub frmOrdemServicoVisualizacaoDet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Pesquisar()
    End Sub

    Private Sub Pesquisar()
        Dim SQL As String
        Dim SQL_GRID_UC As String
        Dim Rst As New ADODB.Recordset

        SQL = "select * from os where sequencia_os=" & SequenciaProtocolo

        SQL_GRID_UC = "select id as `Código`,zlc as `ZLC`,nome as `Nome/Razão Social`, rota as `Rota`, sequencia as `Sequência` from uc where id="

        If classMySQL.Consultar(SQL, Rst, True, True) Then
            If Rst.RecordCount > 0 Then
                ' LocalizarOS runs whenever id_uc is not null, even when it is zero, while the
                ' requester grid is filled only for a positive id.
                If Not IsDBNull(Rst.Fields("id_uc").Value) Then
                    If Rst.Fields("id_uc").Value > 0 Then
                        classMySQL.FillDataGrid(SQL_GRID_UC & Rst.Fields("id_uc").Value, dtgSolicitante)
                    End If
                    Call LocalizarOS(Rst.Fields("id_uc").Value, "U")
                End If
                ' A positive consumer id wins; otherwise, or when the consumer id is null, the
                ' claimant row is shown if its id is not null.
                If Not IsDBNull(Rst.Fields("id_consumidor").Value) Then
                    If Rst.Fields("id_consumidor").Value > 0 Then
                        classMySQL.FillDataGrid("select * from consumidor where id=" & Rst.Fields("id_consumidor").Value, dtgConsumidorReclamante)
                    Else
                        If Not IsDBNull(Rst.Fields("id_reclamante").Value) Then
                            classMySQL.FillDataGrid("select * from reclamante where id=" & Rst.Fields("id_reclamante").Value, dtgConsumidorReclamante)
                        End If
                    End If
                Else
                    If Not IsDBNull(Rst.Fields("id_reclamante").Value) Then
                        classMySQL.FillDataGrid("select * from reclamante where id=" & Rst.Fields("id_reclamante").Value, dtgConsumidorReclamante)
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub LocalizarOS(ByVal id_solicitante As Double, ByVal tipo As String)
        Dim SQL As String = ""
        Dim active As New ADODB.Recordset
        Dim Node01 As New TreeNode
        Dim Node02 As New TreeNode

        ' Clearing first keeps a repeated call from stacking duplicate nodes.
        tvOrdemServico.Nodes.Clear()

        SQL = "SELECT `id`, `id_sub`, id_class_comercial, descr_class_comercial,data_conclusao, sequencia_os "
        SQL = SQL & "FROM `OS` where "
        If tipo = "U" Then
            SQL = SQL & "`id_uc`=" & id_solicitante
        Else
            SQL = SQL & "`id_reclamante`=" & id_solicitante
        End If

        If classMySQL.Consultar(SQL, active, True, True) Then
            While Not active.EOF
                ' One root node per distinct id, keyed by the id text, so later rows with the same
                ' id go under that root as children.
                If Not tvOrdemServico.Nodes.ContainsKey(active.Fields("id").Value.ToString()) Then
                    Node01.ImageIndex = 0
                    Node01.Text = active.Fields("id").Value.ToString()
                    Me.tvOrdemServico.Nodes.Add(active.Fields("id").Value.ToString(), Node01.Text)
                End If

                ' Child image is 2 for a concluded order (data_conclusao set) and 1 for an open
                ' one; Node02 only carries text and image and is never added itself.
                Node02.ImageIndex = IIf(Not IsDBNull(active.Fields("data_conclusao").Value), 2, 1)
                ' This text format is parsed back by the selection handler, so it must keep the
                ' "Seq: " prefix and the " :: " after the number.
                Node02.Text = "Seq: " & Format(active.Fields("sequencia_os").Value, "00000") & " :: " & active.Fields("id_class_comercial").Value & " - " & active.Fields("descr_class_comercial").Value.ToString()

                tvOrdemServico.Nodes(active.Fields("id").Value.ToString()).Nodes.Add("", Node02.Text, Node02.ImageIndex, Node02.ImageIndex)
                active.MoveNext()
            End While
        End If
    End Sub

    ''' <summary>
    ''' Despite its name this handles AfterSelect; only child nodes are checked, so selecting a root
    ''' loads nothing.
    ''' </summary>
    Private Sub tvOrdemServico_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tvOrdemServico.AfterSelect
        Dim Node As TreeNode
        For Each Node In tvOrdemServico.Nodes
            For Each Filho As TreeNode In Node.Nodes
                If Filho.IsSelected Then
                    ' For "Seq: 00042 :: ..." the prefix fills positions 1-5 and " :: " starts at
                    ' 11, so Mid(text, 6, 5) gives "00042", which converts to 42.
                    Call LocalizarOSDet(Mid(Filho.Text, 6, InStr(Filho.Text, " :: ") - 6))
                End If
            Next
        Next
    End Sub

    Private Sub LocalizarOSDet(ByVal id_sequencia As Double)
        Dim SQL As String
        Dim Rst As New ADODB.Recordset

        SQL = "select * from os where sequencia_os=" & id_sequencia
        lvDetalhe.Items.Clear()
        If classMySQL.Consultar(SQL, Rst, True, True) Then
            If Rst.RecordCount > 0 Then
                ' One list item per column in field order, taken from the current row; a null
                ' becomes an empty string so every column still gets an item.
                For i = 0 To Rst.Fields.Count - 1
                    lvDetalhe.Items.Add(IIf(IsDBNull(Rst.Fields(i).Value), "", Rst.Fields(i).Value))
                Next
            End If
        End If
    End Sub
End Class
