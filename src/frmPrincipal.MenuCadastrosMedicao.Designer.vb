Partial Class frmPrincipal
    Inherits System.Windows.Forms.Form

    Friend WithEvents MedidorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TestesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuPrincipal As Modulos.MenuStripEx
    Friend WithEvents ToolStrip1 As Modulos.ToolStripEx
    Friend WithEvents MenuAtendimentoComercialAtendimento As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTipoAtendimento As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MotivoParaAferiçãoDeMedidorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastrosCaminhoHtmlInformacoes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OrdensDeServiçoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AtendimentoComercialToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFamilia As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFamiliaFornecedor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btAtendimento As System.Windows.Forms.ToolStripButton
    Friend WithEvents btOrdemServico As System.Windows.Forms.ToolStripButton
    Friend WithEvents MenuCadastrosContasUsuario As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuCadastrosPermissoesMenus As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImprimirReclamaçãoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ImprimirAcompanhamentoDeTrocaDeMedidorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CorrenteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DisjuntorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FabricanteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FormaçãoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GrandezaDeMedidaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IsolaçãoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LocalDeInstalaçãoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MaterialDeRamalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PotênciaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProprietárioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SituaçãoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TensãoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RamalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuImprimirOS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TipoMedidorAlmoxToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastrosMotivoReprovacaoOs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastrosCausaPerturbacaoDanoEletrico As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator

End Class
