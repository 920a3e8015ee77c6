Namespace Global.Medicao.UI

    ''' <summary>
    ''' Saldo de medidores (Relatórios › Medição): os medidores ativos do banco da medição contados por tipo e fase,
    ''' separando os vagos (situacao 'V', o saldo que as ligações podem usar), os instalados ('I') e os demais,
    ''' no relatório RelSaldoMedidor.rpt.
    ''' </summary>
    Public Class frmRelSaldoMedidor

        ''' <summary>
        ''' Closes only the form; nothing is kept between prints.
        ''' </summary>
        Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
            Me.Close()
        End Sub

        ''' <summary>
        ''' Escape closes the form and Ctrl+P runs the same Imprimir as the print button.
        ''' </summary>
        Private Sub frmRelSaldoMedidor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
            If e.KeyCode = Keys.Escape Then
                Me.Close()
            ElseIf e.Control And e.KeyCode = Keys.P Then
                Imprimir()
            End If
        End Sub

        Private Sub btImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btImprimir.Click
            Imprimir()
        End Sub

        ''' <summary>
        ''' Queries the counts, stops with a message on error or no rows, loads the .rpt from the
        ''' rel folder, binds the rows and the header, then shows the report in a viewer.
        ''' </summary>
        Private Sub Imprimir()
            Dim report As New CrystalDecisions.CrystalReports.Engine.ReportDocument
            Dim rst As New ADODB.Recordset
            Dim strSQL As String = "SELECT IFNULL(`descricao_tipo_medidor`, '') AS `tipo_medidor`, IFNULL(`descricao_tipo_fase`, '') AS `tipo_fase`, " &
                                   "SUM(IFNULL(`situacao`, '') = 'V') AS `vagos`, SUM(IFNULL(`situacao`, '') = 'I') AS `instalados`, " &
                                   "SUM(IFNULL(`situacao`, '') NOT IN ('V', 'I')) AS `outros`, COUNT(*) AS `total` " &
                                   "FROM `" & classPrincipal.strBD_Medicao & "`.`medidor` WHERE `ativo` = 1 " &
                                   "GROUP BY `tipo_medidor`, `tipo_fase` ORDER BY `tipo_medidor`, `tipo_fase`"

            If Not classMySQL.Consultar(strSQL, rst, True, True) Then
                MsgBox("Erro ao consultar!", MsgBoxStyle.Critical)
                Exit Sub
            End If
            ' The recordset is closed on every early exit before returning.
            If rst.RecordCount = 0 Then
                MsgBox("Nenhum medidor ativo cadastrado!", MsgBoxStyle.Exclamation)
                rst.Close()
                Exit Sub
            End If

            Try
                report.Load(Global.MelreLia.My.Application.Info.DirectoryPath & "\rel\RelSaldoMedidor.rpt")
            Catch ex As Exception
                MsgBox("Não foi possível localizar o arquivo `RelSaldoMedidor.rpt`!", MsgBoxStyle.Critical)
                rst.Close()
                Exit Sub
            End Try

            ' The report takes its rows from rst before the recordset is closed here.
            report.SetDataSource(rst)
            rst.Close()
            ' The cab_retrato.rpt header subreport gets the title and a "Posição em" line, with
            ' the time from classPrincipal.GetDataHoraMySQL formatted as, for example, "05/03/2024
            ' 14:30".
            report.Subreports.Item("cab_retrato.rpt").SetDataSource(classPrincipal.GetCabecalhoRelatorio("Saldo de Medidores", "Posição em " & Format(classPrincipal.GetDataHoraMySQL(), "dd/MM/yyyy HH:mm"), ""))

            ' The viewer is not modal and belongs to this form, so several reports can stay open.
            Dim telinha As New Apoio.UI.frmRelatorio
            telinha.Text = "Saldo de Medidores"
            telinha.cryRpt = report
            telinha.Show(Me)
        End Sub

    End Class

End Namespace
