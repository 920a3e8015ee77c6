Imports Modulos.classConstantes
Imports Modulos.classPrincipal
Imports Modulos.classMySQL
Imports Modulos.classGlobal
Imports MelreLia.frmPrincipal
Imports Microsoft.VisualBasic.DateAndTime
Imports Relatorio.UI
Imports Apoio.UI
Imports ADODB

Partial Public Class frmTestes
    Inherits System.Windows.Forms.Form

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' When Utilizar_fatwin is "S", this button prints nothing.
        If Utilizar_fatwin = "S" Then

        Else
            ImprimirFaturaGrupoB(20, "201206", False)
        End If

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ImprimeOS("20130815163134", 4201, "BABABABA", "30.02 DESLIGAMENTO À PEDIDO SOLICITADO", Me, False, "1", "uc")
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ImprimeCroquiOS("20130815163134", "2", 4201, Me, False, "uc")
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ImprimirReclamacao(Me, "20131029194338", 2, False)
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim TelaResultado As New frmResultado("Janela dos Infernos", {"Classificação Comercial"}, {"SELECT * FROM `classificacao_comercial` "}, 800, 600, FormWindowState.Maximized)
        TelaResultado.Show(Me)
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        ImprimirContratoNovaLigacao(Me, False, 30, "uc_nova_ligacao", "consumidor")
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click

    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click

        Dim repDoc As New CrystalDecisions.CrystalReports.Engine.ReportDocument()
        Dim rptCaminho As String
        Dim sWhere As String = ""
        Dim rs As New Recordset

        rptCaminho = GetConfig("sistema.rpt.croqui", "croquiOS.rpt.rpt", "", "")

        ' The table is emptied first so the INSERT below leaves exactly one row. The UPDATEs that
        ' follow have no WHERE clause, so any leftover rows would also receive every list.
        Executar("delete from tmp_rel_croqui", True, True, 0)


        'Atualiza as grandezas em uma tabela temporária
        '=========================================================================================
        Executar("INSERT INTO tmp_rel_croqui (tipo_fases) (SELECT GROUP_CONCAT(CONCAT('[  ] ',descricao) SEPARATOR '\r') FROM " & strBD_Medicao & ".tipo_fase )", True, True, 0)
        ' Each UPDATE fills one column of that single row with a checklist. Every item becomes "[
        ' ] description" and items are joined with a carriage return, so the report shows one item
        ' per line. MySQL cuts GROUP_CONCAT results at group_concat_max_len, so long lists can end
        ' early.
        Executar("UPDATE tmp_rel_croqui SET tipo_medidor = (SELECT GROUP_CONCAT(CONCAT('[  ] ',descricao) SEPARATOR '\r') FROM " & strBD_Medicao & ".tipo_medidor )", True, True, 0)
        Executar("UPDATE tmp_rel_croqui SET grandeza_medida = (SELECT GROUP_CONCAT(CONCAT('[  ] ',descricao) SEPARATOR '\r') FROM " & strBD_Medicao & ".grandeza_medida )", True, True, 0)
        ' A blank "[  ] ____" line is added after the items. If the source table is empty,
        ' GROUP_CONCAT gives NULL and CONCAT then gives NULL, so the blank line is lost too.
        Executar("UPDATE tmp_rel_croqui SET tipo_padrao_medicao = (SELECT concat(GROUP_CONCAT(CONCAT('[  ] ',descricao) SEPARATOR '\r'), '\r[  ] _____________________') FROM " & strBD_Medicao & ".tipo_padrao_medicao )", True, True, 0)
        Executar("UPDATE tmp_rel_croqui SET disjuntor = (SELECT concat( GROUP_CONCAT(CONCAT('[  ] ',descricao) SEPARATOR '\r'), '\r[  ] ____________') FROM " & strBD_Medicao & ".disjuntor )", True, True, 0)
        Executar("UPDATE tmp_rel_croqui SET bobina_corrente = (SELECT GROUP_CONCAT(CONCAT('[  ] ',descricao) SEPARATOR '\r') FROM " & strBD_Medicao & ".corrente )", True, True, 0)

        ' Manufacturers are split by id parity into two columns. For example, ids 1 to 5 put 2 and
        ' 4 in fabricante1 and 1, 3 and 5 in fabricante2. Only the second column gets the blank
        ' line.
        Executar("UPDATE tmp_rel_croqui SET fabricante1 = (SELECT GROUP_CONCAT(CONCAT('[  ] ',descricao) SEPARATOR '\r') FROM " & strBD_Medicao & ".fabricante where id MOD 2 = 0 )", True, True, 0)
        Executar("UPDATE tmp_rel_croqui SET fabricante2 = (SELECT concat(GROUP_CONCAT(CONCAT('[  ] ',descricao) SEPARATOR '\r'), '\r[  ] _____________________') FROM " & strBD_Medicao & ".fabricante where id MOD 2 <> 0 )", True, True, 0)
        Executar("UPDATE tmp_rel_croqui SET condutor1 = (SELECT GROUP_CONCAT(CONCAT('[  ] ',descricao) SEPARATOR '\r') FROM " & strBD_Medicao & ".condutor where id MOD 2 = 0 )", True, True, 0)
        Executar("UPDATE tmp_rel_croqui SET condutor2 = (SELECT concat(GROUP_CONCAT(CONCAT('[  ] ',descricao) SEPARATOR '\r'), '\r[  ] _____________________') FROM " & strBD_Medicao & ".condutor where id MOD 2 <> 0 )", True, True, 0)


        If Consultar("select * from tmp_rel_croqui", rs, True, True) Then

            If rs.RecordCount > 0 Then

                Try
                    ' If the report file cannot be loaded, the message is shown and nothing is
                    ' bound or displayed.
                    repDoc.Load(My.Application.Info.DirectoryPath & "\rel\" & rptCaminho)
                Catch ex As Exception
                    MsgBox("Não foi possível localizar o arquivo `" & rptCaminho & "`!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
                    Exit Sub
                End Try

                repDoc.Subreports.Item(0).SetDataSource(GetCabecalhoRelatorio("Croqui - Ordem de Serviço: ", "Protocolo:  - ", ""))
                repDoc.SetDataSource(rs)

                Dim TelaImp As New frmRelatorio()
                TelaImp.Text = "Croqui"
                TelaImp.cryRpt = repDoc
                TelaImp.Show(Me)


            Else
                MsgBox("Sem registros para imprimir!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
            End If

        Else
            MsgBox("Erro ao consultar!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
        End If

    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click

        ImprimirAutorizacaoTransferencia(20946, 20140805094206, Me)

    End Sub
End Class
