''' <summary>
''' Relatórios > Ressarcimento Danos Elétricos: os equipamentos julgados procedentes nos laudos de dano elétrico
''' (frmDanoEletricoLaudo) cujo ressarcimento caiu no período, com a assistência, o valor do conserto e a quem se
''' ressarciu.
''' </summary>
Public Class frmRelRessarcimento

    Private Sub frmRelRessarcimento_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' O período começa no primeiro dia do mês corrente, pelo relógio do banco.
        Dim dt As Date = classPrincipal.GetDataHoraMySQL
        dtpInicial.Value = DateSerial(dt.Year, dt.Month, 1)
        dtpFinal.Value = dt.Date
    End Sub

    Private Sub btPesquisa_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btPesquisa.Click
        Pesquisar()
    End Sub

    Private Sub Pesquisar()
        ' Só entram os equipamentos ligados ao laudo (id_laudo) e procedentes; um tipo de ressarcimento nulo vale
        ' como ao consumidor, como o laudo o lê.
        Dim strSQL As String = "SELECT `lde`.`data_ressarcimento` `Data Ressarc.`, `lde`.`protocolo` `Protocolo`, `lde`.`sub_protocolo` `Sub`, " &
                               "       `lde`.`id` `Laudo`, IF(`lde`.`tipo_ressarcimento` = 'A', 'À Assistência', 'Ao Consumidor') `Ressarcido`, " &
                               "       `lde`.`id_uc` `UC`, `lde`.`nome_uc` `Nome`, `re`.`descricao_fornecedor` `Assistência`, " &
                               "       `re`.`descricao_equipamento` `Equipamento`, `re`.`marca` `Marca`, `re`.`modelo` `Modelo`, `re`.`valor_conserto` `Valor` " &
                               "  FROM `laudo_dano_eletrico` `lde`, `reclamacao_equipamento` `re` " &
                               " WHERE `re`.`id_laudo` = `lde`.`id` AND `re`.`tipo_procedencia` = 'PROCEDENTE' AND `lde`.`procedente` = 1 " &
                               "   AND `lde`.`data_ressarcimento` BETWEEN ? AND ? " &
                               " ORDER BY `lde`.`data_ressarcimento`, `lde`.`protocolo`, `lde`.`sub_protocolo`, `re`.`id`"
        Dim tela As New Apoio.UI.frmAguarde
        tela.Show(Me)
        dtgResultado.Columns.Clear()
        classMySQL.FillDataGrid(strSQL, dtgResultado, dtpInicial.Value.Date, dtpFinal.Value.Date)
        tela.Close()
        If dtgResultado.Rows.Count = 0 Then
            MsgBox("Nenhum ressarcimento no período informado!", MsgBoxStyle.Exclamation, strTituloMensagem)
        End If
    End Sub

    Private Sub btFechar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

End Class
