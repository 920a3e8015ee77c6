' Builds and shows a meter report for a chosen date range. The Load handler presets the range to
' the current server month, and changing the start date warns when it falls before the earliest
' logged row. The print button or Ctrl+P runs Imprimir, which first refreshes columns of
' rel_medidores with update statements, then queries the joined rows, fills the report file's
' header subreport and parameters, and opens it in a viewer window.
Imports Modulos
Imports Modulos.classPrincipal

Public Class frmRelMedidores

    Private Sub btFechar_Click(sender As System.Object, e As System.EventArgs) Handles btFechar.Click
        Close()
    End Sub

    Private Sub frmRelOS_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.Control And e.KeyCode = Keys.P Then
            Imprimir()
        End If
    End Sub

    Private Sub btImprimir_Click(sender As System.Object, e As System.EventArgs) Handles btImprimir.Click
        Imprimir()
    End Sub

    Private Sub Imprimir()
        Dim report As New CrystalDecisions.CrystalReports.Engine.ReportDocument
        Dim rst As New ADODB.Recordset
        Dim Filtro As String = ""
        Dim sSQL As String = ""

        ' Disabling the form blocks a second print request while the updates and the query run;
        ' the report-file failure branch and the end of the method both re-enable it.
        Me.Enabled = False

        Dim Aguarde As New Apoio.UI.frmAguarde
        Aguarde.Show(Me)

        ' Only for this company name, copies each uc region into rel_medidores.ti for rows in the
        ' chosen range, matched on both consumer and meter ids.
        If strNomeEmpresa = "pritavex" Then
            sSQL = "Update `rel_medidores` rm, (Select * FROM uc) uc  Set rm.ti = uc.regiao  WHERE rm.`id_consumidor` = uc.`id_consumidor` And rm.`id_medidor` = uc.`id_medidor` AND data between '" & _
                                Format(dtpDataInicial.Value, "yyyy-MM-dd 00:00:00") & "' and '" & _
                                Format(dtpDataFinal.Value, "yyyy-MM-dd 23:59:59") & "' "
            Call classMySQL.Executar(sSQL, True, True, 0)
        End If

        'Atualiza o `id_uc` das OS de corte e reconexão geradas automaticamente
        '11.03.2013
        sSQL = "UPDATE `rel_medidores` rm, os SET rm.id_uc = os.`id_uc` WHERE rm.`id` = os.id;"
        ' This runs before the report query because that query joins uc on rm.id_uc, so rows left
        ' without an id_uc would drop out of the report.
        Call classMySQL.Executar(sSQL, True, True, 0)

        ' The medidor table is read from the database named in strBD_Medicao, and the inner joins
        ' leave out rows with no matching meter or uc.
        Filtro = "SELECT rm.*, med.`numero`, med.`id_almox`, uc.`zlc` FROM rel_medidores rm, `" & strBD_Medicao & "`.`medidor` med, uc"
        Filtro = Filtro & " WHERE rm.`id_medidor` = med.`id` AND rm.`id_uc` = uc.`id`"

        ' The range starts at 00:00:00, so a row stamped exactly at midnight on the first day
        ' falls inside it.
        Filtro = Filtro & " AND data between '" & Format(dtpDataInicial.Value, "yyyy-MM-dd 00:00:00") & "' and '" & _
                                              Format(dtpDataFinal.Value, "yyyy-MM-dd 23:59:59") & "' ORDER BY data"
        If classMySQL.Consultar(Filtro, rst, True, True) Then
            If rst.RecordCount > 0 Then
                Try
                    report.Load(My.Application.Info.DirectoryPath & "\rel\RelMedidores.rpt")
                Catch ex As Exception
                    MsgBox("Não foi possível localizar o arquivo `RelMedidores.rpt`!", MsgBoxStyle.Critical)
                    ' Exit Sub skips the cleanup at the end, so this branch closes the recordset,
                    ' the form lock and the wait window itself.
                    rst.Close()
                    Me.Enabled = True
                    Aguarde.Close()
                    Exit Sub
                End Try

                report.SetDataSource(rst)
                report.Subreports.Item("cab_paisagem.rpt").SetDataSource(GetCabecalhoRelatorio("Relatório de Medidores", "Período de " & Format(dtpDataInicial.Value, "dd/MM/yyyy") & " até " & Format(dtpDataFinal.Value, "dd/MM/yyyy"), ""))

                ' The total counts every rel_medidores row in the range without the joins, so it
                ' can be larger than the number of printed rows.
                report.SetParameterValue("pQuantidadeTotal", GetValorCampoTabela("COUNT(*)", "rel_medidores", "data between '" & _
                                                                                 Format(dtpDataInicial.Value, "yyyy-MM-dd 00:00:00") & "' and '" & _
                                                                                 Format(dtpDataFinal.Value, "yyyy-MM-dd 23:59:59") & "' ORDER BY data", "0", True))
                report.SetParameterValue("pDetalhado", IIf(chkDetalhado.Checked, "1", "0"))

                Dim telinha As New Apoio.UI.frmRelatorio
                telinha.Text = "Relatório de Medidores"
                telinha.cryRpt = report
                telinha.Show(Me)
            Else
                MsgBox("Sem registros para imprimir!", MsgBoxStyle.Exclamation)
            End If
        Else
            MsgBox("Erro ao consultar!", MsgBoxStyle.Critical)
        End If

        rst.Close()

        Me.Enabled = True

        Aguarde.Close()
    End Sub

    Private Sub frmRelMedidores_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' The first day of the server's current month is built as text with the day first; adding
        ' one month and then subtracting a day gives the last day, for example day 30 in a 30-day
        ' month.
        Dim initDate As Date = CDate("01/" & Format(GetDataHoraMySQL(), "MM/yyyy"))
        Dim endDate As Date = initDate.AddMonths(1).AddDays(-1)
        dtpDataInicial.Value = initDate
        dtpDataFinal.Value = endDate
    End Sub

    Private Sub dtpDataInicial_ValueChanged(sender As Object, e As System.EventArgs) Handles dtpDataInicial.ValueChanged
        Dim data As DateTime = CDate(GetValorCampoTabela("MIN(DATA)", "rel_medidores", "", "01/01/1990", True))
        ' The chosen day is moved to 23:59:59, so the notice appears only when that whole day
        ' comes before the first record.
        Dim dtp As DateTime = CDate(Format(dtpDataInicial.Value, "dd/MM/yyyy 23:59:59"))

        If dtp < data Then
            MsgBox("Relatório implantado em: " & Format(data, "dd/MM/yyyy HH:mm:ss"), MsgBoxStyle.Information)
        End If
    End Sub
End Class
