''' <summary>
''' Lists commercial service records that have both a unit name and an observation, newest first, in
''' a grid. The grid is filled when the form loads and refilled by the search button.
''' Double-clicking a selected row prints that record's protocol. Both the search and the printing
''' show a waiting window while they run.
''' </summary>
Public Class frmRelOSAtendimentoComercial

    Private Sub frmRelOSAtendimentoComercial_Load(sender As Object, e As EventArgs) Handles Me.Load
        Pesquisar()
    End Sub

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Public Sub Pesquisar()
        Dim tela As New Apoio.UI.frmAguarde
        tela.Show(Me)

        Dim strSQL As String
        strSQL = "SELECT " _
          & "* " _
          & "FROM atendimento_comercial " _
          & "WHERE nome_uc <> '' AND observacao <> '' " _
          & "ORDER BY data_hora DESC"

        ' Columns are cleared so each search rebuilds the grid from an empty column set.
        dtgResultado.Columns.Clear()
        Modulos.classMySQL.FillDataGrid(strSQL, dtgResultado)

        tela.Close()

    End Sub

    Private Sub dtgResultado_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgResultado.CellDoubleClick
        ' Printing runs only when exactly one row is selected. Values are read by column name from
        ' the current row.
        If dtgResultado.SelectedRows.Count = 1 Then

            Dim protocolo As Long
            Dim sub_protocolo As Integer
            Dim observacao, nome_uc As String
            Dim codigo_classificacao_comercial As String

            protocolo = dtgResultado.Item("protocolo", dtgResultado.CurrentRow.Index).Value
            sub_protocolo = dtgResultado.Item("sub_protocolo", dtgResultado.CurrentRow.Index).Value
            observacao = dtgResultado.Item("observacao", dtgResultado.CurrentRow.Index).Value
            nome_uc = dtgResultado.Item("nome_uc", dtgResultado.CurrentRow.Index).Value

            codigo_classificacao_comercial = dtgResultado.Item("codigo_classificacao_comercial", dtgResultado.CurrentRow.Index).Value

            Dim tela As New Apoio.UI.frmAguarde
            tela.Show(Me)
            Relatorio.UI.modImpressao.AtendimentoProtocolo(frmPrincipal, protocolo, sub_protocolo, codigo_classificacao_comercial, "", True, nome_uc, "", observacao)
            tela.Close()
        End If
    End Sub

    Private Sub btPesquisa_Click(sender As Object, e As EventArgs) Handles btPesquisa.Click
        Pesquisar()
    End Sub

End Class
