Namespace Global.Apoio.UI

    ''' <summary>
    ''' Janela de visualização dos relatórios: quem chama carrega o ReportDocument, passa-o em cryRpt e
    ''' mostra a janela (Show ou ShowDialog).
    ''' </summary>
    Public Class frmRelatorio

        Public cryRpt As CrystalDecisions.CrystalReports.Engine.ReportDocument

        Private Sub frmRelatorio_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
            crvRelatorio.ReportSource = cryRpt
        End Sub

    End Class

End Namespace
