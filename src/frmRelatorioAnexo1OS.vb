''' <summary>
''' As OS por trás de uma linha do Anexo I (frmRelatorioAnexo1Reclamacao): as linhas de `anexoi_os` do mês
''' (ano_mes = aaaaMM) cujo código ANEEL é o da linha escolhida, como z_Processa as gravou.
''' </summary>
Public Class frmRelatorioAnexo1OS

    Private ano_mes As Long
    Private id_classificacao_aneel As String

    ''' <summary>
    ''' Both values must be given here, since Load reads them for the caption and the query.
    ''' </summary>
    Public Sub New(ByVal pAnoMes As Long, ByVal pIdClassificacaoAneel As String)
        InitializeComponent()
        Me.ano_mes = pAnoMes
        Me.id_classificacao_aneel = pIdClassificacaoAneel
    End Sub

    Private Sub frmRelatorioAnexo1OS_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' ano_mes holds year and month as one number, so Mod 100 yields the month and integer
        ' division by 100 yields the year; for example, 202403 gives "03/2024".
        Me.Text &= " - " & id_classificacao_aneel & " - " & Format(ano_mes Mod 100, "00") & "/" & (ano_mes \ 100)
        Pesquisar()
    End Sub

    Private Sub Pesquisar()
        ' The table name carries the strBD_MelreLia database prefix. Below, ano_mes and
        ' id_classificacao_aneel are passed in the same order as the two placeholders.
        Dim strSQL As String = "SELECT `id_classificacao_comercial` `Cód.`, `ds_classificacao_comercial` `Descrição`, `protocolo` `Protocolo`, " &
                               "       `protocolo_sub` `Sub`, `sequencia_os` `Sequência`, `nome` `Nome`, `zona` `Zona`, `livro` `Livro`, " &
                               "       `conta` `Conta`, `grupo` `Grupo`, `ti` `TI`, `data_inicial` `Solicitação`, `data_termino` `Conclusão`, " &
                               "       `recebida` `Recebida`, `procedente` `Procedente`, `improcedente` `Improcedente`, `prazo_procedente` `Prazo` " &
                               "  FROM " & strBD_MelreLia & ".`anexoi_os` " &
                               " WHERE `ano_mes` = ? AND `id_classificacao_aneel` = ? " &
                               " ORDER BY `data_inicial`, `protocolo`, `protocolo_sub`"
        ' The old columns are cleared before each fill.
        dtgResultado.Columns.Clear()
        classMySQL.FillDataGrid(strSQL, dtgResultado, ano_mes, id_classificacao_aneel)
    End Sub

    Private Sub btFechar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

End Class
