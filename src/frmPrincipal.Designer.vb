Partial Class frmPrincipal
    Inherits System.Windows.Forms.Form

    'OBSERVAÇÃO: O procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrincipal))
        Me.MenuPrincipal = New Modulos.MenuStripEx()
        Me.MenuCadastros = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuCadastrosConsumidor = New System.Windows.Forms.ToolStripMenuItem()
        Me.Separador1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuCadastrosCargaInstalada = New System.Windows.Forms.ToolStripMenuItem()
        Me.EquipamentosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EquipamentosParaCargaInstaladaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuCadastrosColaborador = New System.Windows.Forms.ToolStripMenuItem()
        Me.Separador3 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuCadastrosMedicao = New System.Windows.Forms.ToolStripMenuItem()
        Me.MedidorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RamalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.MotivoParaAferiçãoDeMedidorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CorrenteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DisjuntorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FabricanteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FormaçãoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GrandezaDeMedidaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IsolaçãoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LocalDeInstalaçãoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MaterialDeRamalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PotênciaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProprietárioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SituaçãoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TensãoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TipoMedidorAlmoxToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TransformadorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuCadastrosMedicao_TipoPadraoMedicao = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuCadastrosAgrupamento = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFamilia = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFamiliaFornecedor = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuCadastrosFornecedor = New System.Windows.Forms.ToolStripMenuItem()
        Me.Separador4 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuCadastrosCausaPerturbacaoDanoEletrico = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuCadastrosServicosDanoEletrico = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuCadastrosDanoEletricos = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuCadastrosDanoEletricosEquipamentos = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuCadastrosDanoEletricosEquipamentosFamilia = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuCadastroLogradouro = New System.Windows.Forms.ToolStripMenuItem()
        Me.MuncípioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DistritoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BairroToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RuaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuCadastroTransferenciaLogradouro = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuCadastrosBanco = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuCadastrosDiaVencimento = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuCadastrosRota = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFeriados = New System.Windows.Forms.ToolStripMenuItem()
        Me.NacionalidadeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Separador5 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuCadastrosConveniosTaxasOutros = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTipoAtendimento = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuCadastrosMotivoReprovacaoOs = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuCadatrosMotivoAlteracaoCarga = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuCadastrosCaminhoHtmlInformacoes = New System.Windows.Forms.ToolStripMenuItem()
        Me.Separador6 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuCadastrosContasUsuario = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuCadastrosPermissoesMenus = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuCadastrosSair = New System.Windows.Forms.ToolStripMenuItem()
        Me.CálculoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RessarcimentoDeIndDeAtendComercialToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuAtendimentoComercial = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuAtendimentoComercialAtendimento = New System.Windows.Forms.ToolStripMenuItem()
        Me.OrdensDeServiçoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuAtendimentoComercialControleDeProjetos = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuAtendimentoComercialControleDeOuvidoria = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.AuxiliaresToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReligaçãoAutomáticaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LocalVotacaoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModelosCartasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EstornaOrdensServiçosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OSAtendimentoComercialProtocoloToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuAtendimentoComercialSuspendeFornecimento = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuAtendimentoComercialControleParcelamentos = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuRelatorios = New System.Windows.Forms.ToolStripMenuItem()
        Me.CadastrosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BancosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UnidadeConsumidoraToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuRelatoriosCadastrosAdesaoConvenios = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.MediçãoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaldoDeMedidoresToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MedidoresLidadosDesligadosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MedidoresInstaladosERetiradosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.EspelhoDaTabelaMedidorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.OrdeDeServiçoReclamaçãoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UCsDesligadasComRamalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConvêniosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RessarcimentoDanosElétricosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ReclamaçãoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AtendimentoComercialToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RelatorioControleAtendimentosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuRelatoriosIndicadores = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuRelatoriosIndicadoresNovasLigacoes = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuRelatoriosIndicadoresReligacoesUrgencia = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuRelatoriosIndicadoresGerenciais = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuRelatoriosIndicadoresAneelExportaAntendimentos = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuRelatoriosFichaMatriculaSocio = New System.Windows.Forms.ToolStripMenuItem()
        Me.PACToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReclamaçõesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LigaçõesReligaçõesEDesligamentosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BDGDToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EQTRMToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.INDGERToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFerramentas = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFerramentasConfiguracoes = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFerramentasConfiguracoesProxy = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFerramentasSeparador1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuFerramentasTrocarUsuario = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFerramentasTrocarEmpresa = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFerramentasSeparador2 = New System.Windows.Forms.ToolStripSeparator()
        Me.PesquisaDeAlteraçõesEAuditoriaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PesquisaCobrançaDeTaxasNoFatwinToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RastreamentoDeErrosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFerramentasSeparador3 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuFerramentasBancoDeDados = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFerramentasBancoDeDadosConfigurar = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFerramentasBancoDeDadosSeparador1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuFerramentasBancoDeDadosBackup = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFerramentasBancoDeDadosRestaurarBackup = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFerramentasFazerBackupBancoDados = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFerramentasSeparador4 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuFerramentasSolicitacaoMedidores = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFerramentasRamal = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFerramentasRamalRelacionamentoGIS = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFerramentasRamalRelacionamentoRegistros = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFerramentasRamalImportacaoGIS = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFerramentasRamalExportacaoGis = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuAjuda = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuAjudaVerificarAtualizacoes = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuAjudaVerificarAtualizacoesRedeLocal = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuAjudaVisualizaHistoricoAtualizacoes = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuManutencao = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuManutencaoGerarUpdateDat = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.TestesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ImprimirReclamaçãoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImprimirAcompanhamentoDeTrocaDeMedidorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuImprimirOS = New System.Windows.Forms.ToolStripMenuItem()
        Me.AutoreligaçãoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.labelHost = New System.Windows.Forms.ToolStripStatusLabel()
        Me.labelHostname = New System.Windows.Forms.ToolStripStatusLabel()
        Me.labelSeparador1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.labelUsuario = New System.Windows.Forms.ToolStripStatusLabel()
        Me.labelUsername = New System.Windows.Forms.ToolStripStatusLabel()
        Me.labelSeparador2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.labelEmpresa = New System.Windows.Forms.ToolStripStatusLabel()
        Me.labelNomeEmpresa = New System.Windows.Forms.ToolStripStatusLabel()
        Me.labelSpring = New System.Windows.Forms.ToolStripStatusLabel()
        Me.labelVersao = New System.Windows.Forms.ToolStripStatusLabel()
        Me.labelVersaoSistema = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ToolStrip1 = New Modulos.ToolStripEx()
        Me.btAtendimento = New System.Windows.Forms.ToolStripButton()
        Me.btOrdemServico = New System.Windows.Forms.ToolStripButton()
        Me.btControleProjeto = New System.Windows.Forms.ToolStripButton()
        Me.btControleOuvidoria = New System.Windows.Forms.ToolStripButton()
        Me.btRegistroEntrega = New System.Windows.Forms.ToolStripButton()
        Me.TimerCheckUpdate = New System.Windows.Forms.Timer(Me.components)
        Me.TimerAtendimentoTelefonico = New System.Windows.Forms.Timer(Me.components)
        Me.TimerNotificacaoOuvidoria = New System.Windows.Forms.Timer(Me.components)
        Me.MenuCadastrosMotivoReprovacaoPoda = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuPrincipal.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuPrincipal
        '
        Me.MenuPrincipal.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MenuPrincipal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuCadastros, Me.CálculoToolStripMenuItem, Me.MenuAtendimentoComercial, Me.MenuRelatorios, Me.MenuFerramentas, Me.MenuAjuda, Me.MenuManutencao})
        Me.MenuPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.MenuPrincipal.Name = "MenuPrincipal"
        Me.MenuPrincipal.Size = New System.Drawing.Size(784, 24)
        Me.MenuPrincipal.TabIndex = 0
        Me.MenuPrincipal.Text = "MenuStrip1"
        '
        'MenuCadastros
        '
        Me.MenuCadastros.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuCadastrosConsumidor, Me.Separador1, Me.MenuCadastrosCargaInstalada, Me.MenuCadastrosColaborador, Me.Separador3, Me.MenuCadastrosMedicao, Me.MenuCadastrosAgrupamento, Me.mnuFamilia, Me.mnuFamiliaFornecedor, Me.MenuCadastrosFornecedor, Me.Separador4, Me.MenuCadastrosCausaPerturbacaoDanoEletrico, Me.MenuCadastrosServicosDanoEletrico, Me.MenuCadastrosDanoEletricos, Me.ToolStripSeparator6, Me.MenuCadastroLogradouro, Me.MenuCadastroTransferenciaLogradouro, Me.MenuCadastrosBanco, Me.MenuCadastrosDiaVencimento, Me.MenuCadastrosRota, Me.mnuFeriados, Me.NacionalidadeToolStripMenuItem, Me.Separador5, Me.MenuCadastrosConveniosTaxasOutros, Me.mnuTipoAtendimento, Me.MenuCadastrosMotivoReprovacaoOs, Me.MenuCadastrosMotivoReprovacaoPoda, Me.MenuCadatrosMotivoAlteracaoCarga, Me.MenuCadastrosCaminhoHtmlInformacoes, Me.Separador6, Me.MenuCadastrosContasUsuario, Me.MenuCadastrosPermissoesMenus, Me.ToolStripSeparator1, Me.MenuCadastrosSair})
        Me.MenuCadastros.Name = "MenuCadastros"
        Me.MenuCadastros.Size = New System.Drawing.Size(66, 20)
        Me.MenuCadastros.Text = "Ca&dastro"
        '
        'MenuCadastrosConsumidor
        '
        Me.MenuCadastrosConsumidor.Name = "MenuCadastrosConsumidor"
        Me.MenuCadastrosConsumidor.Size = New System.Drawing.Size(287, 22)
        Me.MenuCadastrosConsumidor.Text = "C&onsumidor..."
        '
        'Separador1
        '
        Me.Separador1.Name = "Separador1"
        Me.Separador1.Size = New System.Drawing.Size(284, 6)
        '
        'MenuCadastrosCargaInstalada
        '
        Me.MenuCadastrosCargaInstalada.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EquipamentosToolStripMenuItem, Me.EquipamentosParaCargaInstaladaToolStripMenuItem})
        Me.MenuCadastrosCargaInstalada.Name = "MenuCadastrosCargaInstalada"
        Me.MenuCadastrosCargaInstalada.Size = New System.Drawing.Size(287, 22)
        Me.MenuCadastrosCargaInstalada.Text = "Carga Instalada"
        '
        'EquipamentosToolStripMenuItem
        '
        Me.EquipamentosToolStripMenuItem.Name = "EquipamentosToolStripMenuItem"
        Me.EquipamentosToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.EquipamentosToolStripMenuItem.Text = "&Equipamentos..."
        '
        'EquipamentosParaCargaInstaladaToolStripMenuItem
        '
        Me.EquipamentosParaCargaInstaladaToolStripMenuItem.Name = "EquipamentosParaCargaInstaladaToolStripMenuItem"
        Me.EquipamentosParaCargaInstaladaToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.EquipamentosParaCargaInstaladaToolStripMenuItem.Text = "Levantamento..."
        '
        'MenuCadastrosColaborador
        '
        Me.MenuCadastrosColaborador.Name = "MenuCadastrosColaborador"
        Me.MenuCadastrosColaborador.Size = New System.Drawing.Size(287, 22)
        Me.MenuCadastrosColaborador.Text = "Colaborador..."
        '
        'Separador3
        '
        Me.Separador3.Name = "Separador3"
        Me.Separador3.Size = New System.Drawing.Size(284, 6)
        '
        'MenuCadastrosMedicao
        '
        Me.MenuCadastrosMedicao.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MedidorToolStripMenuItem, Me.RamalToolStripMenuItem, Me.ToolStripSeparator5, Me.MotivoParaAferiçãoDeMedidorToolStripMenuItem, Me.CorrenteToolStripMenuItem, Me.DisjuntorToolStripMenuItem, Me.FabricanteToolStripMenuItem, Me.FormaçãoToolStripMenuItem, Me.GrandezaDeMedidaToolStripMenuItem, Me.IsolaçãoToolStripMenuItem, Me.LocalDeInstalaçãoToolStripMenuItem, Me.MaterialDeRamalToolStripMenuItem, Me.PotênciaToolStripMenuItem, Me.ProprietárioToolStripMenuItem, Me.SituaçãoToolStripMenuItem, Me.TensãoToolStripMenuItem, Me.TipoMedidorAlmoxToolStripMenuItem, Me.TransformadorToolStripMenuItem, Me.MenuCadastrosMedicao_TipoPadraoMedicao})
        Me.MenuCadastrosMedicao.Name = "MenuCadastrosMedicao"
        Me.MenuCadastrosMedicao.Size = New System.Drawing.Size(287, 22)
        Me.MenuCadastrosMedicao.Text = "Medição"
        '
        'MedidorToolStripMenuItem
        '
        Me.MedidorToolStripMenuItem.Name = "MedidorToolStripMenuItem"
        Me.MedidorToolStripMenuItem.Size = New System.Drawing.Size(305, 22)
        Me.MedidorToolStripMenuItem.Text = "&Medidor..."
        '
        'RamalToolStripMenuItem
        '
        Me.RamalToolStripMenuItem.Name = "RamalToolStripMenuItem"
        Me.RamalToolStripMenuItem.Size = New System.Drawing.Size(305, 22)
        Me.RamalToolStripMenuItem.Text = "&Ramal..."
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(302, 6)
        '
        'MotivoParaAferiçãoDeMedidorToolStripMenuItem
        '
        Me.MotivoParaAferiçãoDeMedidorToolStripMenuItem.Name = "MotivoParaAferiçãoDeMedidorToolStripMenuItem"
        Me.MotivoParaAferiçãoDeMedidorToolStripMenuItem.Size = New System.Drawing.Size(305, 22)
        Me.MotivoParaAferiçãoDeMedidorToolStripMenuItem.Text = "M&otivo para Movimentação de Medidores..."
        '
        'CorrenteToolStripMenuItem
        '
        Me.CorrenteToolStripMenuItem.Name = "CorrenteToolStripMenuItem"
        Me.CorrenteToolStripMenuItem.Size = New System.Drawing.Size(305, 22)
        Me.CorrenteToolStripMenuItem.Text = "Co&rrente..."
        '
        'DisjuntorToolStripMenuItem
        '
        Me.DisjuntorToolStripMenuItem.Name = "DisjuntorToolStripMenuItem"
        Me.DisjuntorToolStripMenuItem.Size = New System.Drawing.Size(305, 22)
        Me.DisjuntorToolStripMenuItem.Text = "&Disjuntor..."
        '
        'FabricanteToolStripMenuItem
        '
        Me.FabricanteToolStripMenuItem.Name = "FabricanteToolStripMenuItem"
        Me.FabricanteToolStripMenuItem.Size = New System.Drawing.Size(305, 22)
        Me.FabricanteToolStripMenuItem.Text = "&Fabricante..."
        '
        'FormaçãoToolStripMenuItem
        '
        Me.FormaçãoToolStripMenuItem.Name = "FormaçãoToolStripMenuItem"
        Me.FormaçãoToolStripMenuItem.Size = New System.Drawing.Size(305, 22)
        Me.FormaçãoToolStripMenuItem.Text = "Form&ação de Ramal..."
        '
        'GrandezaDeMedidaToolStripMenuItem
        '
        Me.GrandezaDeMedidaToolStripMenuItem.Name = "GrandezaDeMedidaToolStripMenuItem"
        Me.GrandezaDeMedidaToolStripMenuItem.Size = New System.Drawing.Size(305, 22)
        Me.GrandezaDeMedidaToolStripMenuItem.Text = "&Grandeza de Medida..."
        '
        'IsolaçãoToolStripMenuItem
        '
        Me.IsolaçãoToolStripMenuItem.Name = "IsolaçãoToolStripMenuItem"
        Me.IsolaçãoToolStripMenuItem.Size = New System.Drawing.Size(305, 22)
        Me.IsolaçãoToolStripMenuItem.Text = "&Isolação..."
        '
        'LocalDeInstalaçãoToolStripMenuItem
        '
        Me.LocalDeInstalaçãoToolStripMenuItem.Name = "LocalDeInstalaçãoToolStripMenuItem"
        Me.LocalDeInstalaçãoToolStripMenuItem.Size = New System.Drawing.Size(305, 22)
        Me.LocalDeInstalaçãoToolStripMenuItem.Text = "&Local de Instalação..."
        '
        'MaterialDeRamalToolStripMenuItem
        '
        Me.MaterialDeRamalToolStripMenuItem.Name = "MaterialDeRamalToolStripMenuItem"
        Me.MaterialDeRamalToolStripMenuItem.Size = New System.Drawing.Size(305, 22)
        Me.MaterialDeRamalToolStripMenuItem.Text = "Material de Ramal..."
        '
        'PotênciaToolStripMenuItem
        '
        Me.PotênciaToolStripMenuItem.Name = "PotênciaToolStripMenuItem"
        Me.PotênciaToolStripMenuItem.Size = New System.Drawing.Size(305, 22)
        Me.PotênciaToolStripMenuItem.Text = "&Potência..."
        '
        'ProprietárioToolStripMenuItem
        '
        Me.ProprietárioToolStripMenuItem.Name = "ProprietárioToolStripMenuItem"
        Me.ProprietárioToolStripMenuItem.Size = New System.Drawing.Size(305, 22)
        Me.ProprietárioToolStripMenuItem.Text = "Proprietário..."
        '
        'SituaçãoToolStripMenuItem
        '
        Me.SituaçãoToolStripMenuItem.Name = "SituaçãoToolStripMenuItem"
        Me.SituaçãoToolStripMenuItem.Size = New System.Drawing.Size(305, 22)
        Me.SituaçãoToolStripMenuItem.Text = "&Situação..."
        '
        'TensãoToolStripMenuItem
        '
        Me.TensãoToolStripMenuItem.Name = "TensãoToolStripMenuItem"
        Me.TensãoToolStripMenuItem.Size = New System.Drawing.Size(305, 22)
        Me.TensãoToolStripMenuItem.Text = "&Tensão..."
        '
        'TipoMedidorAlmoxToolStripMenuItem
        '
        Me.TipoMedidorAlmoxToolStripMenuItem.Name = "TipoMedidorAlmoxToolStripMenuItem"
        Me.TipoMedidorAlmoxToolStripMenuItem.Size = New System.Drawing.Size(305, 22)
        Me.TipoMedidorAlmoxToolStripMenuItem.Text = "&Tipo Medidor Almox..."
        '
        'TransformadorToolStripMenuItem
        '
        Me.TransformadorToolStripMenuItem.Name = "TransformadorToolStripMenuItem"
        Me.TransformadorToolStripMenuItem.Size = New System.Drawing.Size(305, 22)
        Me.TransformadorToolStripMenuItem.Text = "&Transformador"
        '
        'MenuCadastrosMedicao_TipoPadraoMedicao
        '
        Me.MenuCadastrosMedicao_TipoPadraoMedicao.Name = "MenuCadastrosMedicao_TipoPadraoMedicao"
        Me.MenuCadastrosMedicao_TipoPadraoMedicao.Size = New System.Drawing.Size(305, 22)
        Me.MenuCadastrosMedicao_TipoPadraoMedicao.Text = "Tipo Padrão Medição"
        '
        'MenuCadastrosAgrupamento
        '
        Me.MenuCadastrosAgrupamento.Name = "MenuCadastrosAgrupamento"
        Me.MenuCadastrosAgrupamento.Size = New System.Drawing.Size(287, 22)
        Me.MenuCadastrosAgrupamento.Text = "Agrupamento..."
        '
        'mnuFamilia
        '
        Me.mnuFamilia.Name = "mnuFamilia"
        Me.mnuFamilia.Size = New System.Drawing.Size(287, 22)
        Me.mnuFamilia.Text = "Família..."
        '
        'mnuFamiliaFornecedor
        '
        Me.mnuFamiliaFornecedor.Name = "mnuFamiliaFornecedor"
        Me.mnuFamiliaFornecedor.Size = New System.Drawing.Size(287, 22)
        Me.mnuFamiliaFornecedor.Text = "Família x Fornecedor"
        '
        'MenuCadastrosFornecedor
        '
        Me.MenuCadastrosFornecedor.Name = "MenuCadastrosFornecedor"
        Me.MenuCadastrosFornecedor.Size = New System.Drawing.Size(287, 22)
        Me.MenuCadastrosFornecedor.Text = "Fornecedor..."
        '
        'Separador4
        '
        Me.Separador4.Name = "Separador4"
        Me.Separador4.Size = New System.Drawing.Size(284, 6)
        '
        'MenuCadastrosCausaPerturbacaoDanoEletrico
        '
        Me.MenuCadastrosCausaPerturbacaoDanoEletrico.Name = "MenuCadastrosCausaPerturbacaoDanoEletrico"
        Me.MenuCadastrosCausaPerturbacaoDanoEletrico.Size = New System.Drawing.Size(287, 22)
        Me.MenuCadastrosCausaPerturbacaoDanoEletrico.Text = "Causa de Perturbação de Dano Elétrico..."
        '
        'MenuCadastrosServicosDanoEletrico
        '
        Me.MenuCadastrosServicosDanoEletrico.Name = "MenuCadastrosServicosDanoEletrico"
        Me.MenuCadastrosServicosDanoEletrico.Size = New System.Drawing.Size(287, 22)
        Me.MenuCadastrosServicosDanoEletrico.Text = "Serviços de Dano Elétrico..."
        '
        'MenuCadastrosDanoEletricos
        '
        Me.MenuCadastrosDanoEletricos.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuCadastrosDanoEletricosEquipamentos})
        Me.MenuCadastrosDanoEletricos.Name = "MenuCadastrosDanoEletricos"
        Me.MenuCadastrosDanoEletricos.Size = New System.Drawing.Size(287, 22)
        Me.MenuCadastrosDanoEletricos.Text = "Danos Elétricos"
        '
        'MenuCadastrosDanoEletricosEquipamentos
        '
        Me.MenuCadastrosDanoEletricosEquipamentos.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuCadastrosDanoEletricosEquipamentosFamilia})
        Me.MenuCadastrosDanoEletricosEquipamentos.Name = "MenuCadastrosDanoEletricosEquipamentos"
        Me.MenuCadastrosDanoEletricosEquipamentos.Size = New System.Drawing.Size(150, 22)
        Me.MenuCadastrosDanoEletricosEquipamentos.Text = "Equipamentos"
        '
        'MenuCadastrosDanoEletricosEquipamentosFamilia
        '
        Me.MenuCadastrosDanoEletricosEquipamentosFamilia.Name = "MenuCadastrosDanoEletricosEquipamentosFamilia"
        Me.MenuCadastrosDanoEletricosEquipamentosFamilia.Size = New System.Drawing.Size(112, 22)
        Me.MenuCadastrosDanoEletricosEquipamentosFamilia.Text = "Família"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(284, 6)
        '
        'MenuCadastroLogradouro
        '
        Me.MenuCadastroLogradouro.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MuncípioToolStripMenuItem, Me.DistritoToolStripMenuItem, Me.BairroToolStripMenuItem, Me.RuaToolStripMenuItem})
        Me.MenuCadastroLogradouro.Name = "MenuCadastroLogradouro"
        Me.MenuCadastroLogradouro.Size = New System.Drawing.Size(287, 22)
        Me.MenuCadastroLogradouro.Text = "Logradouro"
        '
        'MuncípioToolStripMenuItem
        '
        Me.MuncípioToolStripMenuItem.Name = "MuncípioToolStripMenuItem"
        Me.MuncípioToolStripMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.MuncípioToolStripMenuItem.Text = "&Município..."
        '
        'DistritoToolStripMenuItem
        '
        Me.DistritoToolStripMenuItem.Name = "DistritoToolStripMenuItem"
        Me.DistritoToolStripMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.DistritoToolStripMenuItem.Text = "&Distrito..."
        '
        'BairroToolStripMenuItem
        '
        Me.BairroToolStripMenuItem.Name = "BairroToolStripMenuItem"
        Me.BairroToolStripMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.BairroToolStripMenuItem.Text = "&Bairro..."
        '
        'RuaToolStripMenuItem
        '
        Me.RuaToolStripMenuItem.Name = "RuaToolStripMenuItem"
        Me.RuaToolStripMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.RuaToolStripMenuItem.Text = "&Rua..."
        '
        'MenuCadastroTransferenciaLogradouro
        '
        Me.MenuCadastroTransferenciaLogradouro.Name = "MenuCadastroTransferenciaLogradouro"
        Me.MenuCadastroTransferenciaLogradouro.Size = New System.Drawing.Size(287, 22)
        Me.MenuCadastroTransferenciaLogradouro.Text = "Transferência de Logradouro..."
        '
        'MenuCadastrosBanco
        '
        Me.MenuCadastrosBanco.Name = "MenuCadastrosBanco"
        Me.MenuCadastrosBanco.Size = New System.Drawing.Size(287, 22)
        Me.MenuCadastrosBanco.Text = "Banco..."
        '
        'MenuCadastrosDiaVencimento
        '
        Me.MenuCadastrosDiaVencimento.Name = "MenuCadastrosDiaVencimento"
        Me.MenuCadastrosDiaVencimento.Size = New System.Drawing.Size(287, 22)
        Me.MenuCadastrosDiaVencimento.Text = "&Dia Vencimento..."
        '
        'MenuCadastrosRota
        '
        Me.MenuCadastrosRota.Name = "MenuCadastrosRota"
        Me.MenuCadastrosRota.Size = New System.Drawing.Size(287, 22)
        Me.MenuCadastrosRota.Text = "Rota..."
        '
        'mnuFeriados
        '
        Me.mnuFeriados.Name = "mnuFeriados"
        Me.mnuFeriados.Size = New System.Drawing.Size(287, 22)
        Me.mnuFeriados.Text = "Feriados..."
        '
        'NacionalidadeToolStripMenuItem
        '
        Me.NacionalidadeToolStripMenuItem.Name = "NacionalidadeToolStripMenuItem"
        Me.NacionalidadeToolStripMenuItem.Size = New System.Drawing.Size(287, 22)
        Me.NacionalidadeToolStripMenuItem.Text = "Nacionalidade..."
        '
        'Separador5
        '
        Me.Separador5.Name = "Separador5"
        Me.Separador5.Size = New System.Drawing.Size(284, 6)
        '
        'MenuCadastrosConveniosTaxasOutros
        '
        Me.MenuCadastrosConveniosTaxasOutros.Name = "MenuCadastrosConveniosTaxasOutros"
        Me.MenuCadastrosConveniosTaxasOutros.Size = New System.Drawing.Size(287, 22)
        Me.MenuCadastrosConveniosTaxasOutros.Text = "Convênios, Taxas e Outros..."
        '
        'mnuTipoAtendimento
        '
        Me.mnuTipoAtendimento.Name = "mnuTipoAtendimento"
        Me.mnuTipoAtendimento.Size = New System.Drawing.Size(287, 22)
        Me.mnuTipoAtendimento.Text = "Tipo de Atendimento..."
        '
        'MenuCadastrosMotivoReprovacaoOs
        '
        Me.MenuCadastrosMotivoReprovacaoOs.Name = "MenuCadastrosMotivoReprovacaoOs"
        Me.MenuCadastrosMotivoReprovacaoOs.Size = New System.Drawing.Size(287, 22)
        Me.MenuCadastrosMotivoReprovacaoOs.Text = "Motivo de Reprovação de OS..."
        '
        'MenuCadatrosMotivoAlteracaoCarga
        '
        Me.MenuCadatrosMotivoAlteracaoCarga.Name = "MenuCadatrosMotivoAlteracaoCarga"
        Me.MenuCadatrosMotivoAlteracaoCarga.Size = New System.Drawing.Size(287, 22)
        Me.MenuCadatrosMotivoAlteracaoCarga.Text = "Motivo para Alteração de Carga..."
        '
        'MenuCadastrosCaminhoHtmlInformacoes
        '
        Me.MenuCadastrosCaminhoHtmlInformacoes.Name = "MenuCadastrosCaminhoHtmlInformacoes"
        Me.MenuCadastrosCaminhoHtmlInformacoes.Size = New System.Drawing.Size(287, 22)
        Me.MenuCadastrosCaminhoHtmlInformacoes.Text = "Caminho dos HTML de Informações..."
        '
        'Separador6
        '
        Me.Separador6.Name = "Separador6"
        Me.Separador6.Size = New System.Drawing.Size(284, 6)
        '
        'MenuCadastrosContasUsuario
        '
        Me.MenuCadastrosContasUsuario.Name = "MenuCadastrosContasUsuario"
        Me.MenuCadastrosContasUsuario.Size = New System.Drawing.Size(287, 22)
        Me.MenuCadastrosContasUsuario.Text = "Contas de Usuário..."
        '
        'MenuCadastrosPermissoesMenus
        '
        Me.MenuCadastrosPermissoesMenus.Name = "MenuCadastrosPermissoesMenus"
        Me.MenuCadastrosPermissoesMenus.Size = New System.Drawing.Size(287, 22)
        Me.MenuCadastrosPermissoesMenus.Text = "Permissões de Menus..."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(284, 6)
        '
        'MenuCadastrosSair
        '
        Me.MenuCadastrosSair.Name = "MenuCadastrosSair"
        Me.MenuCadastrosSair.Size = New System.Drawing.Size(287, 22)
        Me.MenuCadastrosSair.Text = "Sai&r"
        '
        'CálculoToolStripMenuItem
        '
        Me.CálculoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RessarcimentoDeIndDeAtendComercialToolStripMenuItem})
        Me.CálculoToolStripMenuItem.Name = "CálculoToolStripMenuItem"
        Me.CálculoToolStripMenuItem.Size = New System.Drawing.Size(59, 20)
        Me.CálculoToolStripMenuItem.Text = "Cálculo"
        '
        'RessarcimentoDeIndDeAtendComercialToolStripMenuItem
        '
        Me.RessarcimentoDeIndDeAtendComercialToolStripMenuItem.Name = "RessarcimentoDeIndDeAtendComercialToolStripMenuItem"
        Me.RessarcimentoDeIndDeAtendComercialToolStripMenuItem.Size = New System.Drawing.Size(310, 22)
        Me.RessarcimentoDeIndDeAtendComercialToolStripMenuItem.Text = "Ressarcimento de Ind. de Atend. Comercial..."
        '
        'MenuAtendimentoComercial
        '
        Me.MenuAtendimentoComercial.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuAtendimentoComercialAtendimento, Me.OrdensDeServiçoToolStripMenuItem, Me.MenuAtendimentoComercialControleDeProjetos, Me.MenuAtendimentoComercialControleDeOuvidoria, Me.ToolStripSeparator10, Me.AuxiliaresToolStripMenuItem, Me.MenuAtendimentoComercialSuspendeFornecimento, Me.MenuAtendimentoComercialControleParcelamentos})
        Me.MenuAtendimentoComercial.Name = "MenuAtendimentoComercial"
        Me.MenuAtendimentoComercial.Size = New System.Drawing.Size(146, 20)
        Me.MenuAtendimentoComercial.Text = "&Atendimento Comercial"
        '
        'MenuAtendimentoComercialAtendimento
        '
        Me.MenuAtendimentoComercialAtendimento.Name = "MenuAtendimentoComercialAtendimento"
        Me.MenuAtendimentoComercialAtendimento.Size = New System.Drawing.Size(217, 22)
        Me.MenuAtendimentoComercialAtendimento.Text = "Atendimento..."
        '
        'OrdensDeServiçoToolStripMenuItem
        '
        Me.OrdensDeServiçoToolStripMenuItem.Name = "OrdensDeServiçoToolStripMenuItem"
        Me.OrdensDeServiçoToolStripMenuItem.Size = New System.Drawing.Size(217, 22)
        Me.OrdensDeServiçoToolStripMenuItem.Text = "Ordens de Serviço..."
        '
        'MenuAtendimentoComercialControleDeProjetos
        '
        Me.MenuAtendimentoComercialControleDeProjetos.Name = "MenuAtendimentoComercialControleDeProjetos"
        Me.MenuAtendimentoComercialControleDeProjetos.Size = New System.Drawing.Size(217, 22)
        Me.MenuAtendimentoComercialControleDeProjetos.Text = "Controle de Projetos..."
        '
        'MenuAtendimentoComercialControleDeOuvidoria
        '
        Me.MenuAtendimentoComercialControleDeOuvidoria.Name = "MenuAtendimentoComercialControleDeOuvidoria"
        Me.MenuAtendimentoComercialControleDeOuvidoria.Size = New System.Drawing.Size(217, 22)
        Me.MenuAtendimentoComercialControleDeOuvidoria.Text = "Controle de Ouvidoria..."
        Me.MenuAtendimentoComercialControleDeOuvidoria.Visible = False
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(214, 6)
        '
        'AuxiliaresToolStripMenuItem
        '
        Me.AuxiliaresToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ReligaçãoAutomáticaToolStripMenuItem, Me.LocalVotacaoToolStripMenuItem, Me.ModelosCartasToolStripMenuItem, Me.EstornaOrdensServiçosToolStripMenuItem, Me.OSAtendimentoComercialProtocoloToolStripMenuItem})
        Me.AuxiliaresToolStripMenuItem.Name = "AuxiliaresToolStripMenuItem"
        Me.AuxiliaresToolStripMenuItem.Size = New System.Drawing.Size(217, 22)
        Me.AuxiliaresToolStripMenuItem.Text = "Auxiliares"
        '
        'ReligaçãoAutomáticaToolStripMenuItem
        '
        Me.ReligaçãoAutomáticaToolStripMenuItem.Name = "ReligaçãoAutomáticaToolStripMenuItem"
        Me.ReligaçãoAutomáticaToolStripMenuItem.Size = New System.Drawing.Size(282, 22)
        Me.ReligaçãoAutomáticaToolStripMenuItem.Text = "&Religação Automática..."
        '
        'LocalVotacaoToolStripMenuItem
        '
        Me.LocalVotacaoToolStripMenuItem.Name = "LocalVotacaoToolStripMenuItem"
        Me.LocalVotacaoToolStripMenuItem.Size = New System.Drawing.Size(282, 22)
        Me.LocalVotacaoToolStripMenuItem.Text = "&Local Votação"
        '
        'ModelosCartasToolStripMenuItem
        '
        Me.ModelosCartasToolStripMenuItem.Name = "ModelosCartasToolStripMenuItem"
        Me.ModelosCartasToolStripMenuItem.Size = New System.Drawing.Size(282, 22)
        Me.ModelosCartasToolStripMenuItem.Text = "&Modelos de Cartas"
        '
        'EstornaOrdensServiçosToolStripMenuItem
        '
        Me.EstornaOrdensServiçosToolStripMenuItem.Name = "EstornaOrdensServiçosToolStripMenuItem"
        Me.EstornaOrdensServiçosToolStripMenuItem.Size = New System.Drawing.Size(282, 22)
        Me.EstornaOrdensServiçosToolStripMenuItem.Text = "&Estorna Ordens Serviços"
        '
        'OSAtendimentoComercialProtocoloToolStripMenuItem
        '
        Me.OSAtendimentoComercialProtocoloToolStripMenuItem.Name = "OSAtendimentoComercialProtocoloToolStripMenuItem"
        Me.OSAtendimentoComercialProtocoloToolStripMenuItem.Size = New System.Drawing.Size(282, 22)
        Me.OSAtendimentoComercialProtocoloToolStripMenuItem.Text = "&OS Atendimento Comercial (Protocolo)"
        '
        'MenuAtendimentoComercialSuspendeFornecimento
        '
        Me.MenuAtendimentoComercialSuspendeFornecimento.Name = "MenuAtendimentoComercialSuspendeFornecimento"
        Me.MenuAtendimentoComercialSuspendeFornecimento.Size = New System.Drawing.Size(217, 22)
        Me.MenuAtendimentoComercialSuspendeFornecimento.Text = "Suspende Fornecimento"
        '
        'MenuAtendimentoComercialControleParcelamentos
        '
        Me.MenuAtendimentoComercialControleParcelamentos.Name = "MenuAtendimentoComercialControleParcelamentos"
        Me.MenuAtendimentoComercialControleParcelamentos.Size = New System.Drawing.Size(217, 22)
        Me.MenuAtendimentoComercialControleParcelamentos.Text = "Controle de Parcelamentos"
        '
        'MenuRelatorios
        '
        Me.MenuRelatorios.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CadastrosToolStripMenuItem, Me.ToolStripSeparator7, Me.MediçãoToolStripMenuItem, Me.ToolStripSeparator9, Me.OrdeDeServiçoReclamaçãoToolStripMenuItem, Me.UCsDesligadasComRamalToolStripMenuItem, Me.ConvêniosToolStripMenuItem, Me.RessarcimentoDanosElétricosToolStripMenuItem, Me.ToolStripSeparator8, Me.ReclamaçãoToolStripMenuItem, Me.AtendimentoComercialToolStripMenuItem, Me.RelatorioControleAtendimentosToolStripMenuItem, Me.MenuRelatoriosIndicadores, Me.ToolStripSeparator3, Me.MenuRelatoriosFichaMatriculaSocio, Me.PACToolStripMenuItem, Me.BDGDToolStripMenuItem})
        Me.MenuRelatorios.Name = "MenuRelatorios"
        Me.MenuRelatorios.Size = New System.Drawing.Size(71, 20)
        Me.MenuRelatorios.Text = "&Relatórios"
        '
        'CadastrosToolStripMenuItem
        '
        Me.CadastrosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BancosToolStripMenuItem, Me.UnidadeConsumidoraToolStripMenuItem1, Me.MenuRelatoriosCadastrosAdesaoConvenios})
        Me.CadastrosToolStripMenuItem.Name = "CadastrosToolStripMenuItem"
        Me.CadastrosToolStripMenuItem.Size = New System.Drawing.Size(298, 22)
        Me.CadastrosToolStripMenuItem.Text = "&Cadastros"
        '
        'BancosToolStripMenuItem
        '
        Me.BancosToolStripMenuItem.Name = "BancosToolStripMenuItem"
        Me.BancosToolStripMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.BancosToolStripMenuItem.Text = "&Bancos"
        '
        'UnidadeConsumidoraToolStripMenuItem1
        '
        Me.UnidadeConsumidoraToolStripMenuItem1.Name = "UnidadeConsumidoraToolStripMenuItem1"
        Me.UnidadeConsumidoraToolStripMenuItem1.Size = New System.Drawing.Size(197, 22)
        Me.UnidadeConsumidoraToolStripMenuItem1.Text = "Unidade Consumidora"
        '
        'MenuRelatoriosCadastrosAdesaoConvenios
        '
        Me.MenuRelatoriosCadastrosAdesaoConvenios.Name = "MenuRelatoriosCadastrosAdesaoConvenios"
        Me.MenuRelatoriosCadastrosAdesaoConvenios.Size = New System.Drawing.Size(197, 22)
        Me.MenuRelatoriosCadastrosAdesaoConvenios.Text = "Adesão de Convênios..."
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(295, 6)
        '
        'MediçãoToolStripMenuItem
        '
        Me.MediçãoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaldoDeMedidoresToolStripMenuItem, Me.MedidoresLidadosDesligadosToolStripMenuItem, Me.MedidoresInstaladosERetiradosToolStripMenuItem, Me.ToolStripSeparator11, Me.EspelhoDaTabelaMedidorToolStripMenuItem})
        Me.MediçãoToolStripMenuItem.Name = "MediçãoToolStripMenuItem"
        Me.MediçãoToolStripMenuItem.Size = New System.Drawing.Size(298, 22)
        Me.MediçãoToolStripMenuItem.Text = "&Medição"
        '
        'SaldoDeMedidoresToolStripMenuItem
        '
        Me.SaldoDeMedidoresToolStripMenuItem.Name = "SaldoDeMedidoresToolStripMenuItem"
        Me.SaldoDeMedidoresToolStripMenuItem.Size = New System.Drawing.Size(247, 22)
        Me.SaldoDeMedidoresToolStripMenuItem.Text = "&Saldo de Medidores..."
        '
        'MedidoresLidadosDesligadosToolStripMenuItem
        '
        Me.MedidoresLidadosDesligadosToolStripMenuItem.Name = "MedidoresLidadosDesligadosToolStripMenuItem"
        Me.MedidoresLidadosDesligadosToolStripMenuItem.Size = New System.Drawing.Size(247, 22)
        Me.MedidoresLidadosDesligadosToolStripMenuItem.Text = "&Medidores Ligados e Desligados"
        '
        'MedidoresInstaladosERetiradosToolStripMenuItem
        '
        Me.MedidoresInstaladosERetiradosToolStripMenuItem.Name = "MedidoresInstaladosERetiradosToolStripMenuItem"
        Me.MedidoresInstaladosERetiradosToolStripMenuItem.Size = New System.Drawing.Size(247, 22)
        Me.MedidoresInstaladosERetiradosToolStripMenuItem.Text = "&Medidores Instalados e Retirados"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(244, 6)
        '
        'EspelhoDaTabelaMedidorToolStripMenuItem
        '
        Me.EspelhoDaTabelaMedidorToolStripMenuItem.Name = "EspelhoDaTabelaMedidorToolStripMenuItem"
        Me.EspelhoDaTabelaMedidorToolStripMenuItem.Size = New System.Drawing.Size(247, 22)
        Me.EspelhoDaTabelaMedidorToolStripMenuItem.Text = "Espelho da Tabela Medidor"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(295, 6)
        '
        'OrdeDeServiçoReclamaçãoToolStripMenuItem
        '
        Me.OrdeDeServiçoReclamaçãoToolStripMenuItem.Name = "OrdeDeServiçoReclamaçãoToolStripMenuItem"
        Me.OrdeDeServiçoReclamaçãoToolStripMenuItem.Size = New System.Drawing.Size(298, 22)
        Me.OrdeDeServiçoReclamaçãoToolStripMenuItem.Text = "&Ordem de Serviço/Reclamação..."
        '
        'UCsDesligadasComRamalToolStripMenuItem
        '
        Me.UCsDesligadasComRamalToolStripMenuItem.Name = "UCsDesligadasComRamalToolStripMenuItem"
        Me.UCsDesligadasComRamalToolStripMenuItem.Size = New System.Drawing.Size(298, 22)
        Me.UCsDesligadasComRamalToolStripMenuItem.Text = "&UCs Desligadas com Ramal..."
        '
        'ConvêniosToolStripMenuItem
        '
        Me.ConvêniosToolStripMenuItem.Name = "ConvêniosToolStripMenuItem"
        Me.ConvêniosToolStripMenuItem.Size = New System.Drawing.Size(298, 22)
        Me.ConvêniosToolStripMenuItem.Text = "Contribuições de Associação..."
        '
        'RessarcimentoDanosElétricosToolStripMenuItem
        '
        Me.RessarcimentoDanosElétricosToolStripMenuItem.Name = "RessarcimentoDanosElétricosToolStripMenuItem"
        Me.RessarcimentoDanosElétricosToolStripMenuItem.Size = New System.Drawing.Size(298, 22)
        Me.RessarcimentoDanosElétricosToolStripMenuItem.Text = "Ressarcimento Danos Elétricos"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(295, 6)
        '
        'ReclamaçãoToolStripMenuItem
        '
        Me.ReclamaçãoToolStripMenuItem.Name = "ReclamaçãoToolStripMenuItem"
        Me.ReclamaçãoToolStripMenuItem.Size = New System.Drawing.Size(298, 22)
        Me.ReclamaçãoToolStripMenuItem.Text = "Reclamação (Anexo I)..."
        '
        'AtendimentoComercialToolStripMenuItem
        '
        Me.AtendimentoComercialToolStripMenuItem.Name = "AtendimentoComercialToolStripMenuItem"
        Me.AtendimentoComercialToolStripMenuItem.Size = New System.Drawing.Size(298, 22)
        Me.AtendimentoComercialToolStripMenuItem.Text = "Qual. &Atendimento Comercial (Anexo III)..."
        '
        'RelatorioControleAtendimentosToolStripMenuItem
        '
        Me.RelatorioControleAtendimentosToolStripMenuItem.Name = "RelatorioControleAtendimentosToolStripMenuItem"
        Me.RelatorioControleAtendimentosToolStripMenuItem.Size = New System.Drawing.Size(298, 22)
        Me.RelatorioControleAtendimentosToolStripMenuItem.Text = "Relatório de Controle de Atendimentos"
        '
        'MenuRelatoriosIndicadores
        '
        Me.MenuRelatoriosIndicadores.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuRelatoriosIndicadoresNovasLigacoes, Me.MenuRelatoriosIndicadoresReligacoesUrgencia, Me.MenuRelatoriosIndicadoresGerenciais, Me.MenuRelatoriosIndicadoresAneelExportaAntendimentos})
        Me.MenuRelatoriosIndicadores.Name = "MenuRelatoriosIndicadores"
        Me.MenuRelatoriosIndicadores.Size = New System.Drawing.Size(298, 22)
        Me.MenuRelatoriosIndicadores.Text = "Indicadores"
        '
        'MenuRelatoriosIndicadoresNovasLigacoes
        '
        Me.MenuRelatoriosIndicadoresNovasLigacoes.Name = "MenuRelatoriosIndicadoresNovasLigacoes"
        Me.MenuRelatoriosIndicadoresNovasLigacoes.Size = New System.Drawing.Size(252, 22)
        Me.MenuRelatoriosIndicadoresNovasLigacoes.Text = "Novas Ligações..."
        '
        'MenuRelatoriosIndicadoresReligacoesUrgencia
        '
        Me.MenuRelatoriosIndicadoresReligacoesUrgencia.Name = "MenuRelatoriosIndicadoresReligacoesUrgencia"
        Me.MenuRelatoriosIndicadoresReligacoesUrgencia.Size = New System.Drawing.Size(252, 22)
        Me.MenuRelatoriosIndicadoresReligacoesUrgencia.Text = "Religações de Urgência..."
        '
        'MenuRelatoriosIndicadoresGerenciais
        '
        Me.MenuRelatoriosIndicadoresGerenciais.Name = "MenuRelatoriosIndicadoresGerenciais"
        Me.MenuRelatoriosIndicadoresGerenciais.Size = New System.Drawing.Size(252, 22)
        Me.MenuRelatoriosIndicadoresGerenciais.Text = "Módulo 10 Indicadores Gerenciais"
        '
        'MenuRelatoriosIndicadoresAneelExportaAntendimentos
        '
        Me.MenuRelatoriosIndicadoresAneelExportaAntendimentos.Name = "MenuRelatoriosIndicadoresAneelExportaAntendimentos"
        Me.MenuRelatoriosIndicadoresAneelExportaAntendimentos.Size = New System.Drawing.Size(252, 22)
        Me.MenuRelatoriosIndicadoresAneelExportaAntendimentos.Text = "Aneel Exporta Antendimentos"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(295, 6)
        '
        'MenuRelatoriosFichaMatriculaSocio
        '
        Me.MenuRelatoriosFichaMatriculaSocio.Name = "MenuRelatoriosFichaMatriculaSocio"
        Me.MenuRelatoriosFichaMatriculaSocio.Size = New System.Drawing.Size(298, 22)
        Me.MenuRelatoriosFichaMatriculaSocio.Text = "Ficha de Matrícula de Sócio..."
        '
        'PACToolStripMenuItem
        '
        Me.PACToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ReclamaçõesToolStripMenuItem, Me.LigaçõesReligaçõesEDesligamentosToolStripMenuItem})
        Me.PACToolStripMenuItem.Name = "PACToolStripMenuItem"
        Me.PACToolStripMenuItem.Size = New System.Drawing.Size(298, 22)
        Me.PACToolStripMenuItem.Text = "PAC"
        '
        'ReclamaçõesToolStripMenuItem
        '
        Me.ReclamaçõesToolStripMenuItem.Name = "ReclamaçõesToolStripMenuItem"
        Me.ReclamaçõesToolStripMenuItem.Size = New System.Drawing.Size(281, 22)
        Me.ReclamaçõesToolStripMenuItem.Text = "Reclamações..."
        '
        'LigaçõesReligaçõesEDesligamentosToolStripMenuItem
        '
        Me.LigaçõesReligaçõesEDesligamentosToolStripMenuItem.Name = "LigaçõesReligaçõesEDesligamentosToolStripMenuItem"
        Me.LigaçõesReligaçõesEDesligamentosToolStripMenuItem.Size = New System.Drawing.Size(281, 22)
        Me.LigaçõesReligaçõesEDesligamentosToolStripMenuItem.Text = "Ligações, Religações e Desligamentos..."
        '
        'BDGDToolStripMenuItem
        '
        Me.BDGDToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EQTRMToolStripMenuItem, Me.INDGERToolStripMenuItem})
        Me.BDGDToolStripMenuItem.Name = "BDGDToolStripMenuItem"
        Me.BDGDToolStripMenuItem.Size = New System.Drawing.Size(298, 22)
        Me.BDGDToolStripMenuItem.Text = "BDGD"
        '
        'EQTRMToolStripMenuItem
        '
        Me.EQTRMToolStripMenuItem.Name = "EQTRMToolStripMenuItem"
        Me.EQTRMToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.EQTRMToolStripMenuItem.Text = "EQTRM..."
        '
        'INDGERToolStripMenuItem
        '
        Me.INDGERToolStripMenuItem.Name = "INDGERToolStripMenuItem"
        Me.INDGERToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.INDGERToolStripMenuItem.Text = "INDGER..."
        '
        'MenuFerramentas
        '
        Me.MenuFerramentas.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuFerramentasConfiguracoes, Me.MenuFerramentasConfiguracoesProxy, Me.MenuFerramentasSeparador1, Me.MenuFerramentasTrocarUsuario, Me.MenuFerramentasTrocarEmpresa, Me.MenuFerramentasSeparador2, Me.PesquisaDeAlteraçõesEAuditoriaToolStripMenuItem, Me.PesquisaCobrançaDeTaxasNoFatwinToolStripMenuItem, Me.RastreamentoDeErrosToolStripMenuItem, Me.MenuFerramentasSeparador3, Me.MenuFerramentasBancoDeDados, Me.MenuFerramentasFazerBackupBancoDados, Me.MenuFerramentasSeparador4, Me.MenuFerramentasSolicitacaoMedidores, Me.MenuFerramentasRamal})
        Me.MenuFerramentas.Name = "MenuFerramentas"
        Me.MenuFerramentas.Size = New System.Drawing.Size(84, 20)
        Me.MenuFerramentas.Text = "&Ferramentas"
        '
        'MenuFerramentasConfiguracoes
        '
        Me.MenuFerramentasConfiguracoes.Name = "MenuFerramentasConfiguracoes"
        Me.MenuFerramentasConfiguracoes.Size = New System.Drawing.Size(285, 22)
        Me.MenuFerramentasConfiguracoes.Text = "C&onfigurações..."
        '
        'MenuFerramentasConfiguracoesProxy
        '
        Me.MenuFerramentasConfiguracoesProxy.Name = "MenuFerramentasConfiguracoesProxy"
        Me.MenuFerramentasConfiguracoesProxy.Size = New System.Drawing.Size(285, 22)
        Me.MenuFerramentasConfiguracoesProxy.Text = "Configurações de Proxy..."
        '
        'MenuFerramentasSeparador1
        '
        Me.MenuFerramentasSeparador1.Name = "MenuFerramentasSeparador1"
        Me.MenuFerramentasSeparador1.Size = New System.Drawing.Size(282, 6)
        '
        'MenuFerramentasTrocarUsuario
        '
        Me.MenuFerramentasTrocarUsuario.Image = CType(resources.GetObject("MenuFerramentasTrocarUsuario.Image"), System.Drawing.Image)
        Me.MenuFerramentasTrocarUsuario.Name = "MenuFerramentasTrocarUsuario"
        Me.MenuFerramentasTrocarUsuario.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.MenuFerramentasTrocarUsuario.Size = New System.Drawing.Size(285, 22)
        Me.MenuFerramentasTrocarUsuario.Text = "Trocar Usuário..."
        '
        'MenuFerramentasTrocarEmpresa
        '
        Me.MenuFerramentasTrocarEmpresa.Image = CType(resources.GetObject("MenuFerramentasTrocarEmpresa.Image"), System.Drawing.Image)
        Me.MenuFerramentasTrocarEmpresa.Name = "MenuFerramentasTrocarEmpresa"
        Me.MenuFerramentasTrocarEmpresa.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.MenuFerramentasTrocarEmpresa.Size = New System.Drawing.Size(285, 22)
        Me.MenuFerramentasTrocarEmpresa.Text = "Trocar Empresa..."
        '
        'MenuFerramentasSeparador2
        '
        Me.MenuFerramentasSeparador2.Name = "MenuFerramentasSeparador2"
        Me.MenuFerramentasSeparador2.Size = New System.Drawing.Size(282, 6)
        '
        'PesquisaDeAlteraçõesEAuditoriaToolStripMenuItem
        '
        Me.PesquisaDeAlteraçõesEAuditoriaToolStripMenuItem.Name = "PesquisaDeAlteraçõesEAuditoriaToolStripMenuItem"
        Me.PesquisaDeAlteraçõesEAuditoriaToolStripMenuItem.Size = New System.Drawing.Size(285, 22)
        Me.PesquisaDeAlteraçõesEAuditoriaToolStripMenuItem.Text = "&Pesquisa de Alterações e Auditoria..."
        '
        'PesquisaCobrançaDeTaxasNoFatwinToolStripMenuItem
        '
        Me.PesquisaCobrançaDeTaxasNoFatwinToolStripMenuItem.Name = "PesquisaCobrançaDeTaxasNoFatwinToolStripMenuItem"
        Me.PesquisaCobrançaDeTaxasNoFatwinToolStripMenuItem.Size = New System.Drawing.Size(285, 22)
        Me.PesquisaCobrançaDeTaxasNoFatwinToolStripMenuItem.Text = "Pesquisa Cobrança de Taxas no &Fatwin..."
        '
        'RastreamentoDeErrosToolStripMenuItem
        '
        Me.RastreamentoDeErrosToolStripMenuItem.Name = "RastreamentoDeErrosToolStripMenuItem"
        Me.RastreamentoDeErrosToolStripMenuItem.Size = New System.Drawing.Size(285, 22)
        Me.RastreamentoDeErrosToolStripMenuItem.Text = "&Rastreamento de Erros..."
        '
        'MenuFerramentasSeparador3
        '
        Me.MenuFerramentasSeparador3.Name = "MenuFerramentasSeparador3"
        Me.MenuFerramentasSeparador3.Size = New System.Drawing.Size(282, 6)
        '
        'MenuFerramentasBancoDeDados
        '
        Me.MenuFerramentasBancoDeDados.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuFerramentasBancoDeDadosConfigurar, Me.MenuFerramentasBancoDeDadosSeparador1, Me.MenuFerramentasBancoDeDadosBackup, Me.MenuFerramentasBancoDeDadosRestaurarBackup})
        Me.MenuFerramentasBancoDeDados.Name = "MenuFerramentasBancoDeDados"
        Me.MenuFerramentasBancoDeDados.Size = New System.Drawing.Size(285, 22)
        Me.MenuFerramentasBancoDeDados.Text = "&Banco de Dados"
        '
        'MenuFerramentasBancoDeDadosConfigurar
        '
        Me.MenuFerramentasBancoDeDadosConfigurar.Name = "MenuFerramentasBancoDeDadosConfigurar"
        Me.MenuFerramentasBancoDeDadosConfigurar.Size = New System.Drawing.Size(179, 22)
        Me.MenuFerramentasBancoDeDadosConfigurar.Text = "&Configurar..."
        '
        'MenuFerramentasBancoDeDadosSeparador1
        '
        Me.MenuFerramentasBancoDeDadosSeparador1.Name = "MenuFerramentasBancoDeDadosSeparador1"
        Me.MenuFerramentasBancoDeDadosSeparador1.Size = New System.Drawing.Size(176, 6)
        '
        'MenuFerramentasBancoDeDadosBackup
        '
        Me.MenuFerramentasBancoDeDadosBackup.Name = "MenuFerramentasBancoDeDadosBackup"
        Me.MenuFerramentasBancoDeDadosBackup.Size = New System.Drawing.Size(179, 22)
        Me.MenuFerramentasBancoDeDadosBackup.Text = "&Back-up..."
        '
        'MenuFerramentasBancoDeDadosRestaurarBackup
        '
        Me.MenuFerramentasBancoDeDadosRestaurarBackup.Name = "MenuFerramentasBancoDeDadosRestaurarBackup"
        Me.MenuFerramentasBancoDeDadosRestaurarBackup.Size = New System.Drawing.Size(179, 22)
        Me.MenuFerramentasBancoDeDadosRestaurarBackup.Text = "&Restaurar Back-up..."
        '
        'MenuFerramentasFazerBackupBancoDados
        '
        Me.MenuFerramentasFazerBackupBancoDados.Image = CType(resources.GetObject("MenuFerramentasFazerBackupBancoDados.Image"), System.Drawing.Image)
        Me.MenuFerramentasFazerBackupBancoDados.Name = "MenuFerramentasFazerBackupBancoDados"
        Me.MenuFerramentasFazerBackupBancoDados.Size = New System.Drawing.Size(285, 22)
        Me.MenuFerramentasFazerBackupBancoDados.Text = "Fazer Back-up do Banco de Dados..."
        '
        'MenuFerramentasSeparador4
        '
        Me.MenuFerramentasSeparador4.Name = "MenuFerramentasSeparador4"
        Me.MenuFerramentasSeparador4.Size = New System.Drawing.Size(282, 6)
        '
        'MenuFerramentasSolicitacaoMedidores
        '
        Me.MenuFerramentasSolicitacaoMedidores.Name = "MenuFerramentasSolicitacaoMedidores"
        Me.MenuFerramentasSolicitacaoMedidores.Size = New System.Drawing.Size(285, 22)
        Me.MenuFerramentasSolicitacaoMedidores.Text = "Solicitação de Medidores..."
        '
        'MenuFerramentasRamal
        '
        Me.MenuFerramentasRamal.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuFerramentasRamalRelacionamentoGIS, Me.MenuFerramentasRamalRelacionamentoRegistros, Me.MenuFerramentasRamalImportacaoGIS, Me.MenuFerramentasRamalExportacaoGis})
        Me.MenuFerramentasRamal.Name = "MenuFerramentasRamal"
        Me.MenuFerramentasRamal.Size = New System.Drawing.Size(285, 22)
        Me.MenuFerramentasRamal.Text = "Ramal"
        '
        'MenuFerramentasRamalRelacionamentoGIS
        '
        Me.MenuFerramentasRamalRelacionamentoGIS.Name = "MenuFerramentasRamalRelacionamentoGIS"
        Me.MenuFerramentasRamalRelacionamentoGIS.Size = New System.Drawing.Size(211, 22)
        Me.MenuFerramentasRamalRelacionamentoGIS.Text = "Relacionamento GIS"
        '
        'MenuFerramentasRamalRelacionamentoRegistros
        '
        Me.MenuFerramentasRamalRelacionamentoRegistros.Name = "MenuFerramentasRamalRelacionamentoRegistros"
        Me.MenuFerramentasRamalRelacionamentoRegistros.Size = New System.Drawing.Size(211, 22)
        Me.MenuFerramentasRamalRelacionamentoRegistros.Text = "Relacionamento Registros"
        '
        'MenuFerramentasRamalImportacaoGIS
        '
        Me.MenuFerramentasRamalImportacaoGIS.Name = "MenuFerramentasRamalImportacaoGIS"
        Me.MenuFerramentasRamalImportacaoGIS.Size = New System.Drawing.Size(211, 22)
        Me.MenuFerramentasRamalImportacaoGIS.Text = "Importação GIS"
        '
        'MenuFerramentasRamalExportacaoGis
        '
        Me.MenuFerramentasRamalExportacaoGis.Name = "MenuFerramentasRamalExportacaoGis"
        Me.MenuFerramentasRamalExportacaoGis.Size = New System.Drawing.Size(211, 22)
        Me.MenuFerramentasRamalExportacaoGis.Text = "Exportação GIS"
        '
        'MenuAjuda
        '
        Me.MenuAjuda.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuAjudaVerificarAtualizacoes, Me.MenuAjudaVerificarAtualizacoesRedeLocal, Me.MenuAjudaVisualizaHistoricoAtualizacoes})
        Me.MenuAjuda.Name = "MenuAjuda"
        Me.MenuAjuda.Size = New System.Drawing.Size(50, 20)
        Me.MenuAjuda.Text = "Ajuda"
        '
        'MenuAjudaVerificarAtualizacoes
        '
        Me.MenuAjudaVerificarAtualizacoes.Image = My.Resources.Resources._22
        Me.MenuAjudaVerificarAtualizacoes.Name = "MenuAjudaVerificarAtualizacoes"
        Me.MenuAjudaVerificarAtualizacoes.Size = New System.Drawing.Size(260, 22)
        Me.MenuAjudaVerificarAtualizacoes.Text = "Verificar Atualizações"
        '
        'MenuAjudaVerificarAtualizacoesRedeLocal
        '
        Me.MenuAjudaVerificarAtualizacoesRedeLocal.Name = "MenuAjudaVerificarAtualizacoesRedeLocal"
        Me.MenuAjudaVerificarAtualizacoesRedeLocal.Size = New System.Drawing.Size(260, 22)
        Me.MenuAjudaVerificarAtualizacoesRedeLocal.Text = "Verificar Atualizações (Rede Local)"
        '
        'MenuAjudaVisualizaHistoricoAtualizacoes
        '
        Me.MenuAjudaVisualizaHistoricoAtualizacoes.Name = "MenuAjudaVisualizaHistoricoAtualizacoes"
        Me.MenuAjudaVisualizaHistoricoAtualizacoes.Size = New System.Drawing.Size(260, 22)
        Me.MenuAjudaVisualizaHistoricoAtualizacoes.Text = "Visualiza Históricos de Atualizações"
        '
        'MenuManutencao
        '
        Me.MenuManutencao.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuManutencaoGerarUpdateDat, Me.ToolStripSeparator4, Me.TestesToolStripMenuItem, Me.ToolStripSeparator2, Me.ImprimirReclamaçãoToolStripMenuItem, Me.ImprimirAcompanhamentoDeTrocaDeMedidorToolStripMenuItem, Me.mnuImprimirOS, Me.AutoreligaçãoToolStripMenuItem})
        Me.MenuManutencao.Enabled = False
        Me.MenuManutencao.Name = "MenuManutencao"
        Me.MenuManutencao.Size = New System.Drawing.Size(117, 20)
        Me.MenuManutencao.Text = "<MANUTENÇÃO>"
        Me.MenuManutencao.Visible = False
        '
        'MenuManutencaoGerarUpdateDat
        '
        Me.MenuManutencaoGerarUpdateDat.Name = "MenuManutencaoGerarUpdateDat"
        Me.MenuManutencaoGerarUpdateDat.Size = New System.Drawing.Size(343, 22)
        Me.MenuManutencaoGerarUpdateDat.Text = "Gerar arquivo `update.dat` na pasta do executável"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(340, 6)
        '
        'TestesToolStripMenuItem
        '
        Me.TestesToolStripMenuItem.Name = "TestesToolStripMenuItem"
        Me.TestesToolStripMenuItem.Size = New System.Drawing.Size(343, 22)
        Me.TestesToolStripMenuItem.Text = "Testes"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(340, 6)
        '
        'ImprimirReclamaçãoToolStripMenuItem
        '
        Me.ImprimirReclamaçãoToolStripMenuItem.Name = "ImprimirReclamaçãoToolStripMenuItem"
        Me.ImprimirReclamaçãoToolStripMenuItem.Size = New System.Drawing.Size(343, 22)
        Me.ImprimirReclamaçãoToolStripMenuItem.Text = "Imprimir Reclamação..."
        '
        'ImprimirAcompanhamentoDeTrocaDeMedidorToolStripMenuItem
        '
        Me.ImprimirAcompanhamentoDeTrocaDeMedidorToolStripMenuItem.Name = "ImprimirAcompanhamentoDeTrocaDeMedidorToolStripMenuItem"
        Me.ImprimirAcompanhamentoDeTrocaDeMedidorToolStripMenuItem.Size = New System.Drawing.Size(343, 22)
        Me.ImprimirAcompanhamentoDeTrocaDeMedidorToolStripMenuItem.Text = "Imprimir Acompanhamento de Troca de Medidor..."
        '
        'mnuImprimirOS
        '
        Me.mnuImprimirOS.Name = "mnuImprimirOS"
        Me.mnuImprimirOS.Size = New System.Drawing.Size(343, 22)
        Me.mnuImprimirOS.Text = "Imprimir OS..."
        '
        'AutoreligaçãoToolStripMenuItem
        '
        Me.AutoreligaçãoToolStripMenuItem.Name = "AutoreligaçãoToolStripMenuItem"
        Me.AutoreligaçãoToolStripMenuItem.Size = New System.Drawing.Size(343, 22)
        Me.AutoreligaçãoToolStripMenuItem.Text = "Autoreligação..."
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.StatusStrip1, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel1, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 79)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(784, 483)
        Me.TableLayoutPanel2.TabIndex = 12
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.StatusStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.labelHost, Me.labelHostname, Me.labelSeparador1, Me.labelUsuario, Me.labelUsername, Me.labelSeparador2, Me.labelEmpresa, Me.labelNomeEmpresa, Me.labelSpring, Me.labelVersao, Me.labelVersaoSistema})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 461)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(784, 22)
        Me.StatusStrip1.TabIndex = 8
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'labelHost
        '
        Me.labelHost.BackColor = System.Drawing.Color.Transparent
        Me.labelHost.Name = "labelHost"
        Me.labelHost.Size = New System.Drawing.Size(94, 17)
        Me.labelHost.Text = "Servidor MySQL:"
        '
        'labelHostname
        '
        Me.labelHostname.BackColor = System.Drawing.Color.Transparent
        Me.labelHostname.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.labelHostname.Name = "labelHostname"
        Me.labelHostname.Size = New System.Drawing.Size(12, 17)
        Me.labelHostname.Text = "-"
        '
        'labelSeparador1
        '
        Me.labelSeparador1.BackColor = System.Drawing.Color.Transparent
        Me.labelSeparador1.Name = "labelSeparador1"
        Me.labelSeparador1.Size = New System.Drawing.Size(22, 17)
        Me.labelSeparador1.Text = "     "
        '
        'labelUsuario
        '
        Me.labelUsuario.BackColor = System.Drawing.Color.Transparent
        Me.labelUsuario.Name = "labelUsuario"
        Me.labelUsuario.Size = New System.Drawing.Size(50, 17)
        Me.labelUsuario.Text = "Usuário:"
        '
        'labelUsername
        '
        Me.labelUsername.BackColor = System.Drawing.Color.Transparent
        Me.labelUsername.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.labelUsername.Name = "labelUsername"
        Me.labelUsername.Size = New System.Drawing.Size(12, 17)
        Me.labelUsername.Text = "-"
        '
        'labelSeparador2
        '
        Me.labelSeparador2.BackColor = System.Drawing.Color.Transparent
        Me.labelSeparador2.Name = "labelSeparador2"
        Me.labelSeparador2.Size = New System.Drawing.Size(22, 17)
        Me.labelSeparador2.Text = "     "
        '
        'labelEmpresa
        '
        Me.labelEmpresa.BackColor = System.Drawing.Color.Transparent
        Me.labelEmpresa.Name = "labelEmpresa"
        Me.labelEmpresa.Size = New System.Drawing.Size(55, 17)
        Me.labelEmpresa.Text = "Empresa:"
        '
        'labelNomeEmpresa
        '
        Me.labelNomeEmpresa.BackColor = System.Drawing.Color.Transparent
        Me.labelNomeEmpresa.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.labelNomeEmpresa.Name = "labelNomeEmpresa"
        Me.labelNomeEmpresa.Size = New System.Drawing.Size(12, 17)
        Me.labelNomeEmpresa.Text = "-"
        '
        'labelSpring
        '
        Me.labelSpring.BackColor = System.Drawing.Color.Transparent
        Me.labelSpring.Name = "labelSpring"
        Me.labelSpring.Size = New System.Drawing.Size(434, 17)
        Me.labelSpring.Spring = True
        '
        'labelVersao
        '
        Me.labelVersao.BackColor = System.Drawing.Color.Transparent
        Me.labelVersao.Name = "labelVersao"
        Me.labelVersao.Size = New System.Drawing.Size(44, 17)
        Me.labelVersao.Text = "Versão:"
        '
        'labelVersaoSistema
        '
        Me.labelVersaoSistema.BackColor = System.Drawing.Color.Transparent
        Me.labelVersaoSistema.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.labelVersaoSistema.Name = "labelVersaoSistema"
        Me.labelVersaoSistema.Size = New System.Drawing.Size(12, 17)
        Me.labelVersaoSistema.Text = "-"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 320.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 368.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.PictureBox3, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.PictureBox2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.PictureBox1, 2, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 240.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(784, 461)
        Me.TableLayoutPanel1.TabIndex = 3
        '
        'PictureBox3
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.PictureBox3, 3)
        Me.PictureBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox3.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox3.Name = "PictureBox3"
        Me.TableLayoutPanel1.SetRowSpan(Me.PictureBox3, 2)
        Me.PictureBox3.Size = New System.Drawing.Size(784, 221)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox3.TabIndex = 4
        Me.PictureBox3.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox2.Location = New System.Drawing.Point(0, 221)
        Me.PictureBox2.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(320, 240)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 2
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(426, 336)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(10)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(348, 115)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btAtendimento, Me.btOrdemServico, Me.btControleProjeto, Me.btControleOuvidoria, Me.btRegistroEntrega})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(784, 55)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btAtendimento
        '
        Me.btAtendimento.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btAtendimento.Image = My.Resources.Resources.users2
        Me.btAtendimento.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btAtendimento.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btAtendimento.Name = "btAtendimento"
        Me.btAtendimento.Size = New System.Drawing.Size(52, 52)
        Me.btAtendimento.Text = "Atendimento"
        Me.btAtendimento.ToolTipText = "Atendimento"
        '
        'btOrdemServico
        '
        Me.btOrdemServico.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btOrdemServico.Image = CType(resources.GetObject("btOrdemServico.Image"), System.Drawing.Image)
        Me.btOrdemServico.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btOrdemServico.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btOrdemServico.Name = "btOrdemServico"
        Me.btOrdemServico.Size = New System.Drawing.Size(52, 52)
        Me.btOrdemServico.Text = "Ordem de Serviço"
        Me.btOrdemServico.ToolTipText = "Ordem de Serviço"
        '
        'btControleProjeto
        '
        Me.btControleProjeto.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btControleProjeto.Image = CType(resources.GetObject("btControleProjeto.Image"), System.Drawing.Image)
        Me.btControleProjeto.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btControleProjeto.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.btControleProjeto.Name = "btControleProjeto"
        Me.btControleProjeto.Size = New System.Drawing.Size(52, 52)
        Me.btControleProjeto.Text = "Controle de Projetos"
        Me.btControleProjeto.ToolTipText = "Controle de Projetos"
        '
        'btControleOuvidoria
        '
        Me.btControleOuvidoria.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btControleOuvidoria.Image = CType(resources.GetObject("btControleOuvidoria.Image"), System.Drawing.Image)
        Me.btControleOuvidoria.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btControleOuvidoria.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.btControleOuvidoria.Name = "btControleOuvidoria"
        Me.btControleOuvidoria.Size = New System.Drawing.Size(52, 52)
        Me.btControleOuvidoria.Text = "Controle de Ouvidoria"
        Me.btControleOuvidoria.ToolTipText = "Controle de Ouvidoria"
        Me.btControleOuvidoria.Visible = False
        '
        'btRegistroEntrega
        '
        Me.btRegistroEntrega.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btRegistroEntrega.Image = CType(resources.GetObject("btRegistroEntrega.Image"), System.Drawing.Image)
        Me.btRegistroEntrega.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btRegistroEntrega.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btRegistroEntrega.Name = "btRegistroEntrega"
        Me.btRegistroEntrega.Size = New System.Drawing.Size(52, 52)
        Me.btRegistroEntrega.Text = "Registro de Entrega"
        '
        'TimerCheckUpdate
        '
        Me.TimerCheckUpdate.Interval = 1000
        '
        'TimerAtendimentoTelefonico
        '
        Me.TimerAtendimentoTelefonico.Interval = 3000
        '
        'TimerNotificacaoOuvidoria
        '
        Me.TimerNotificacaoOuvidoria.Interval = 120000
        '
        'MenuCadastrosMotivoReprovacaoPoda
        '
        Me.MenuCadastrosMotivoReprovacaoPoda.Name = "MenuCadastrosMotivoReprovacaoPoda"
        Me.MenuCadastrosMotivoReprovacaoPoda.Size = New System.Drawing.Size(287, 22)
        Me.MenuCadastrosMotivoReprovacaoPoda.Text = "Motivo de Reprovação de Poda"
        '
        'frmPrincipal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 562)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuPrincipal)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuPrincipal
        Me.Name = "frmPrincipal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "WELDAVIK MelreLia"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuPrincipal.ResumeLayout(False)
        Me.MenuPrincipal.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
