Partial Class frmOrdemServico
    Inherits System.Windows.Forms.Form

    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btFechar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripDropDownButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Private WithEvents dtgResultado As System.Windows.Forms.DataGridView
    Friend WithEvents imglistStatus As System.Windows.Forms.ImageList
    Friend WithEvents ToolStripDropDownButton2 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripDropDownButton3 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents btPesquisa As System.Windows.Forms.ToolStripButton
    Friend WithEvents AgendarExecuçãoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOrigemSolicitacao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuConsumidor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuReclamante As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSolicitacaoServicos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSolServCheckAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSolServCheckNone As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EnviarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsdCancelamento As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tspCancelamentoOS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbConsultar As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents MovtoDeVeículosEColaboradoresToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsdConclusao As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents lvFiltro As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lnkDesmarcar As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkMarcar As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtCriterios As System.Windows.Forms.TextBox
    Friend WithEvents btLimparPesquisa As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btImprimir As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuReclamacao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuReclamacaoCheckAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuReclamacaoCheckNone As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tpEncaminhamento As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripDropDownButton4 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tbAtender As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents DesalocarPlantãoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InformaçõesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AlocarPlantãoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DanosElétricosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InfoRecebtoDeEquipPelaAssistênciaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AnáliseDePerturbaçãoNoPeríodoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnvioDeEquipParaAvaliaçãoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
