<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAtendimentoFatura
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents TabFaturas As System.Windows.Forms.TabControl
    Friend WithEvents tabFaturasEmAberto As System.Windows.Forms.TabPage
    Friend WithEvents txtVencimentoAntigo As System.Windows.Forms.TextBox
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents txtTotalAberto As System.Windows.Forms.TextBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents txtQuantFatAberto As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents lvFaturasAberto As System.Windows.Forms.ListView
    Friend WithEvents colAbertoMesAno As System.Windows.Forms.ColumnHeader
    Friend WithEvents colAbertoVencimento As System.Windows.Forms.ColumnHeader
    Friend WithEvents colAbertoValor As System.Windows.Forms.ColumnHeader
    Friend WithEvents colAbertoFatura As System.Windows.Forms.ColumnHeader
    Friend WithEvents colAbertoDias As System.Windows.Forms.ColumnHeader
    Friend WithEvents colAbertoNome As System.Windows.Forms.ColumnHeader
    Friend WithEvents tabUltimasFaturasPagas As System.Windows.Forms.TabPage
    Friend WithEvents lvFaturasPagas As System.Windows.Forms.ListView
    Friend WithEvents colPagasMesAno As System.Windows.Forms.ColumnHeader
    Friend WithEvents colPagasVencimento As System.Windows.Forms.ColumnHeader
    Friend WithEvents colPagasValor As System.Windows.Forms.ColumnHeader
    Friend WithEvents colPagasFatura As System.Windows.Forms.ColumnHeader
    Friend WithEvents colPagasPagamento As System.Windows.Forms.ColumnHeader
    Friend WithEvents colPagasBanco As System.Windows.Forms.ColumnHeader
    Friend WithEvents colPagasDescricaoBanco As System.Windows.Forms.ColumnHeader
    Friend WithEvents tabReservaJudice As System.Windows.Forms.TabPage
    Friend WithEvents lvFaturasReserva As System.Windows.Forms.ListView
    Friend WithEvents colReservaMesAno As System.Windows.Forms.ColumnHeader
    Friend WithEvents colReservaVencimento As System.Windows.Forms.ColumnHeader
    Friend WithEvents colReservaValor As System.Windows.Forms.ColumnHeader
    Friend WithEvents colReservaFatura As System.Windows.Forms.ColumnHeader
    Friend WithEvents colReservaDias As System.Windows.Forms.ColumnHeader
    Friend WithEvents colReservaNome As System.Windows.Forms.ColumnHeader
    Friend WithEvents tabUltimosConsumos As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents txtConsumoMedia As System.Windows.Forms.TextBox
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents txtConsumoMenor As System.Windows.Forms.TextBox
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents txtConsumoMaior As System.Windows.Forms.TextBox
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents nudMesesConsumo As System.Windows.Forms.NumericUpDown
    Friend WithEvents lvConsumos As System.Windows.Forms.ListView
    Friend WithEvents colConsumosMesAno As System.Windows.Forms.ColumnHeader
    Friend WithEvents colConsumosFatura As System.Windows.Forms.ColumnHeader
    Friend WithEvents colConsumosKwhLido As System.Windows.Forms.ColumnHeader
    Friend WithEvents colConsumosKwhFaturado As System.Windows.Forms.ColumnHeader
    Friend WithEvents colConsumosDataLeitura As System.Windows.Forms.ColumnHeader
    Friend WithEvents colConsumosLeituraAtual As System.Windows.Forms.ColumnHeader
    Friend WithEvents colConsumosLeituraAnterior As System.Windows.Forms.ColumnHeader
    Friend WithEvents colConsumosDias As System.Windows.Forms.ColumnHeader
    Friend WithEvents btPesquisar As System.Windows.Forms.Button
    Friend WithEvents CMSFaturasAberto As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MenuSegundaVia As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuDemonstrativo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMSFaturasPagas As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MenuDemonstrativoPagas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As Modulos.ToolStripEx
    Friend WithEvents btFechar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btSegundaVia As System.Windows.Forms.ToolStripButton
    Friend WithEvents btDemonstrativo As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btExtrato As System.Windows.Forms.ToolStripButton
    Friend WithEvents btCodBarras As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuCodigoBarras As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents txtSolicitante As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtSoma As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents colAbertoZLC As System.Windows.Forms.ColumnHeader
    Friend WithEvents colPagasZLC As System.Windows.Forms.ColumnHeader
    Friend WithEvents colReservaZLC As System.Windows.Forms.ColumnHeader
    Friend WithEvents tabFaturasEmAbertoOutros As System.Windows.Forms.TabPage
    Friend WithEvents txtSomaOutras As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtVencimentoAntigoOutras As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtTotalAbertoOutras As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtQuantFatAbertoOutras As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lvFaturasAbertoOutrasUC As System.Windows.Forms.ListView
    Friend WithEvents colOutrosAbertoMesano As System.Windows.Forms.ColumnHeader
    Friend WithEvents colOutrosAbertoVencimento As System.Windows.Forms.ColumnHeader
    Friend WithEvents colOutrosAbertoValor As System.Windows.Forms.ColumnHeader
    Friend WithEvents colOutrosAbertoFatura As System.Windows.Forms.ColumnHeader
    Friend WithEvents colOutrosAbertoDias As System.Windows.Forms.ColumnHeader
    Friend WithEvents colOutrosAbertoZLC As System.Windows.Forms.ColumnHeader
    Friend WithEvents colOutrosAbertoNome As System.Windows.Forms.ColumnHeader
    Friend WithEvents colAbertoGrupo As System.Windows.Forms.ColumnHeader
    Friend WithEvents colReservaGrupo As System.Windows.Forms.ColumnHeader
    Friend WithEvents CMSFaturasAbertoOutras As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MenuSegundaViaOutras As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCodigoBarrasOutras As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuDemonstrativoOutras As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtTotalReserva As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtTotalAbertoReserva As System.Windows.Forms.TextBox
    Friend WithEvents txtQuantFatAbertoOutrasReserva As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents MenuReservaJudice As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents colAbertoMesAnoFat As System.Windows.Forms.ColumnHeader
    Friend WithEvents colOutrosAbertoGrupo As System.Windows.Forms.ColumnHeader
    Friend WithEvents colOutrosAbertoMesAnoFat As System.Windows.Forms.ColumnHeader
    Friend WithEvents colPagasGrupo As System.Windows.Forms.ColumnHeader
    Friend WithEvents colPagasMesAnoFat As System.Windows.Forms.ColumnHeader
    Friend WithEvents colReservaMesAnoFat As System.Windows.Forms.ColumnHeader
    Friend WithEvents MenuStripEx1 As Modulos.MenuStripEx


End Class
