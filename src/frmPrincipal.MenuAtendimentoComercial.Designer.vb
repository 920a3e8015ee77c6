Partial Class frmPrincipal
    Inherits System.Windows.Forms.Form

    Friend WithEvents ReligaçãoAutomáticaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFerramentasSeparador4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuFerramentasSolicitacaoMedidores As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LocalVotacaoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TransformadorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MedidoresLidadosDesligadosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btControleProjeto As System.Windows.Forms.ToolStripButton
    Friend WithEvents MenuAtendimentoComercialControleDeProjetos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuAjudaVisualizaHistoricoAtualizacoes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btControleOuvidoria As System.Windows.Forms.ToolStripButton
    Friend WithEvents MenuAtendimentoComercialControleDeOuvidoria As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TimerNotificacaoOuvidoria As System.Windows.Forms.Timer
    Friend WithEvents RelatorioControleAtendimentosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ModelosCartasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btRegistroEntrega As System.Windows.Forms.ToolStripButton
    Friend WithEvents MenuRelatoriosIndicadoresGerenciais As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFerramentasRamal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFerramentasRamalRelacionamentoGIS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFerramentasRamalImportacaoGIS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFerramentasRamalExportacaoGis As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFerramentasRamalRelacionamentoRegistros As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MedidoresInstaladosERetiradosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuRelatoriosIndicadoresAneelExportaAntendimentos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuAtendimentoComercialSuspendeFornecimento As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EstornaOrdensServiçosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OSAtendimentoComercialProtocoloToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PACToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReclamaçõesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LigaçõesReligaçõesEDesligamentosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BDGDToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EQTRMToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents INDGERToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EspelhoDaTabelaMedidorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastrosDanoEletricos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastrosDanoEletricosEquipamentos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastrosDanoEletricosEquipamentosFamilia As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuAtendimentoComercialControleParcelamentos As System.Windows.Forms.ToolStripMenuItem
End Class
