Partial Class frmPrincipal
    Inherits System.Windows.Forms.Form

    Friend WithEvents MenuCadastrosServicosDanoEletrico As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastrosFornecedor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CálculoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RessarcimentoDeIndDeAtendComercialToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFerramentasSeparador1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RastreamentoDeErrosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OrdeDeServiçoReclamaçãoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PesquisaDeAlteraçõesEAuditoriaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MediçãoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaldoDeMedidoresToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFerramentasTrocarUsuario As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFerramentasTrocarEmpresa As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFerramentasSeparador3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuFerramentasBancoDeDadosSeparador1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PesquisaCobrançaDeTaxasNoFatwinToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFeriados As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TimerAtendimentoTelefonico As System.Windows.Forms.Timer
    Friend WithEvents MenuCadatrosMotivoAlteracaoCarga As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuAjudaVerificarAtualizacoesRedeLocal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFerramentasFazerBackupBancoDados As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UCsDesligadasComRamalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConvêniosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuRelatoriosFichaMatriculaSocio As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuRelatoriosIndicadores As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuRelatoriosIndicadoresNovasLigacoes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuRelatoriosIndicadoresReligacoesUrgencia As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NacionalidadeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuRelatoriosCadastrosAdesaoConvenios As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastroTransferenciaLogradouro As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RessarcimentoDanosElétricosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MuncípioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DistritoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BairroToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RuaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AutoreligaçãoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AuxiliaresToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
