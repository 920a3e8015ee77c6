''' <summary>
''' As OS por trás de uma linha do Anexo III (frmRelatorioAnexo3QualidadeAtendimento): as linhas de `anexoiii_os`
''' do mês (ano_mes = aaaaMM) postas naquela ordem pelo modelo escolhido, ordem_b no modelo 1 (ANEEL) e ordem_a
''' no 414, como InsereDados as gravou e TotalizaGrade as soma.
''' </summary>
Public Class frmRelatorioAnexo3OS

    Private ano_mes As Long
    Private ordem As Integer
    Private modelo As Integer

    Public Sub New(ByVal pAnoMes As Long, ByVal pOrdem As Integer, ByVal pModelo As Integer)
        InitializeComponent()
        Me.ano_mes = pAnoMes
        Me.ordem = pOrdem
        Me.modelo = pModelo
    End Sub

    Private Sub frmRelatorioAnexo3OS_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text &= " - " & Format(ano_mes Mod 100, "00") & "/" & (ano_mes \ 100)
        Pesquisar()
    End Sub

    Private Sub Pesquisar()
        Dim strSQL As String = "SELECT `id_classificacao_comercial` `Cód.`, `descricao` `Descrição`, `protocolo` `Protocolo`, " &
                               "       `protocolo_sub` `Sub`, `sequencia_os` `Sequência`, `nome` `Nome`, `zona` `Zona`, `livro` `Livro`, " &
                               "       `conta` `Conta`, `grupo` `Grupo`, `ti` `TI`, `data_inicial` `Solicitação`, `data_termino` `Conclusão`, " &
                               "       `pp` `PP`, `pv` `PV`, `eusd` `EUSD`, `valor` `Valor` " &
                               "  FROM `anexoiii_os` " &
                               " WHERE `ano_mes` = ? AND " & IIf(modelo = 1, "`ordem_b`", "`ordem_a`") & " = ? " &
                               " ORDER BY `data_inicial`, `protocolo`, `protocolo_sub`"
        dtgResultado.Columns.Clear()
        classMySQL.FillDataGrid(strSQL, dtgResultado, ano_mes, ordem)
    End Sub

    Private Sub btFechar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

End Class
