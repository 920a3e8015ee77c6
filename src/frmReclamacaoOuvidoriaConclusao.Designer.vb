Partial Class frmReclamacaoOuvidoriaConclusao
    Inherits System.Windows.Forms.Form

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReclamacaoOuvidoriaConclusao))
        Me.tspMenuSuperior = New System.Windows.Forms.ToolStrip
        Me.tsbConcluir = New System.Windows.Forms.ToolStripButton
        Me.tsbCancelar = New System.Windows.Forms.ToolStripButton
        Me.tssMSSeparador1 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbImprimir = New System.Windows.Forms.ToolStripButton
        Me.tssMSSeparador2 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbFechar = New System.Windows.Forms.ToolStripButton
        Me.tssMSSeparador3 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbSalvarTextoEncerramento = New System.Windows.Forms.ToolStripButton
        Me.txtProtocoloSub = New System.Windows.Forms.TextBox
        Me.txtProtocolo = New System.Windows.Forms.TextBox
        Me.lblProtocolo = New System.Windows.Forms.Label
        Me.pnlDadosOuvidoria = New System.Windows.Forms.Panel
        Me.tclOSTextos = New System.Windows.Forms.TabControl
        Me.tpAnalise = New System.Windows.Forms.TabPage
        Me.txtAnalise = New System.Windows.Forms.TextBox
        Me.tpEncaminhamento = New System.Windows.Forms.TabPage
        Me.txtEncaminhamento = New System.Windows.Forms.TextBox
        Me.tpOuvidoria = New System.Windows.Forms.TabPage
        Me.txtOuvidoriaUsuario = New System.Windows.Forms.TextBox
        Me.txtComunicacaoAcao = New System.Windows.Forms.TextBox
        Me.txtMediacao = New System.Windows.Forms.TextBox
        Me.txtReclamacao = New System.Windows.Forms.TextBox
        Me.lblOuvidoriaAcao = New System.Windows.Forms.Label
        Me.lblOuvidoriaMediacao = New System.Windows.Forms.Label
        Me.lblOuvidoriaRelato = New System.Windows.Forms.Label
        Me.tpOSSolicitacao = New System.Windows.Forms.TabPage
        Me.tcOrdemServico = New System.Windows.Forms.TabControl
        Me.tpDadosOS = New System.Windows.Forms.TabPage
        Me.lblOSSequencia = New System.Windows.Forms.Label
        Me.lblOSPrazo = New System.Windows.Forms.Label
        Me.txtOSPrazo = New System.Windows.Forms.TextBox
        Me.lblOSClassificacaoComercial = New System.Windows.Forms.Label
        Me.txtOSDescricaoClassComercial = New System.Windows.Forms.TextBox
        Me.txtOSIdClassComercial = New System.Windows.Forms.TextBox
        Me.txtZLC = New System.Windows.Forms.TextBox
        Me.lblOSZLC = New System.Windows.Forms.Label
        Me.txtNomeConsumidor = New System.Windows.Forms.TextBox
        Me.txtIdConsumidor = New System.Windows.Forms.TextBox
        Me.lblOSNomeConsumidor = New System.Windows.Forms.Label
        Me.lblOSCodigoConsumidor = New System.Windows.Forms.Label
        Me.txtOSDataReprovada = New System.Windows.Forms.TextBox
        Me.lblOSReprovada = New System.Windows.Forms.Label
        Me.txtOSDataCancelada = New System.Windows.Forms.TextBox
        Me.lblOSCancelada = New System.Windows.Forms.Label
        Me.txtOSDataConclusao = New System.Windows.Forms.TextBox
        Me.lblOSConclusao = New System.Windows.Forms.Label
        Me.txtOSDataSolicitacao = New System.Windows.Forms.TextBox
        Me.lblOSSolicitacao = New System.Windows.Forms.Label
        Me.txtOSStatusSub = New System.Windows.Forms.TextBox
        Me.txtOSStatus = New System.Windows.Forms.TextBox
        Me.txtOSSequencia = New System.Windows.Forms.TextBox
        Me.txtOSProtocolo = New System.Windows.Forms.TextBox
        Me.txtOSProtocoloSub = New System.Windows.Forms.TextBox
        Me.lblOSSituacao = New System.Windows.Forms.Label
        Me.lblOSProtocolo = New System.Windows.Forms.Label
        Me.tpTextos = New System.Windows.Forms.TabPage
        Me.txtOSAcao = New System.Windows.Forms.TextBox
        Me.txtOSMediacao = New System.Windows.Forms.TextBox
        Me.txtOSReclamacao = New System.Windows.Forms.TextBox
        Me.lblOSAcao = New System.Windows.Forms.Label
        Me.lblOSMediacao = New System.Windows.Forms.Label
        Me.lblOSRelato = New System.Windows.Forms.Label
        Me.txtOSUsuarioSolicitacao = New System.Windows.Forms.TextBox
        Me.tpOSConclusao = New System.Windows.Forms.TabPage
        Me.txtOSUsuarioConclusao = New System.Windows.Forms.TextBox
        Me.txtOsConclusaoSituacao = New System.Windows.Forms.TextBox
        Me.txtOSConclusaoJusitificativa = New System.Windows.Forms.TextBox
        Me.txtOSConclusaoHistorico = New System.Windows.Forms.TextBox
        Me.lblOSJustificativa = New System.Windows.Forms.Label
        Me.lblOSHistorico = New System.Windows.Forms.Label
        Me.tpOSCanceladoReprovado = New System.Windows.Forms.TabPage
        Me.txtOSUsuarioCanceladoReprovado = New System.Windows.Forms.TextBox
        Me.txtOSMotivoCanceladoReprovado = New System.Windows.Forms.TextBox
        Me.lblOSMotivo = New System.Windows.Forms.Label
        Me.pnlTextoEncerramento = New System.Windows.Forms.Panel
        Me.pnlConclusaoProcImprScri = New System.Windows.Forms.Panel
        Me.rbtScript = New System.Windows.Forms.RadioButton
        Me.rbtImprocedente = New System.Windows.Forms.RadioButton
        Me.rbtProcedente = New System.Windows.Forms.RadioButton
        Me.lblTextoEncerramento = New System.Windows.Forms.Label
        Me.richtbTextoEncerramento = New System.Windows.Forms.RichTextBox
        Me.tspBarraFerramentas = New System.Windows.Forms.ToolStrip
        Me.tspbBarraFerramentasRefazer = New System.Windows.Forms.ToolStripButton
        Me.tspbBarraFerramentasDesfazer = New System.Windows.Forms.ToolStripButton
        Me.tspbBarraFerramentasSeparador1 = New System.Windows.Forms.ToolStripSeparator
        Me.tspbBarraFerramentasNegrito = New System.Windows.Forms.ToolStripButton
        Me.tspbBarraFerramentasItalico = New System.Windows.Forms.ToolStripButton
        Me.tspbBarraFerramentasSublinhado = New System.Windows.Forms.ToolStripButton
        Me.tspbBarraFerramentasSeparador2 = New System.Windows.Forms.ToolStripSeparator
        Me.tspbBarraFerramentasTachado = New System.Windows.Forms.ToolStripButton
        Me.tspbBarraFerramentasSubscrito = New System.Windows.Forms.ToolStripButton
        Me.tspbBarraFerramentasSobrescrito = New System.Windows.Forms.ToolStripButton
        Me.tspbBarraFerramentasSeparador3 = New System.Windows.Forms.ToolStripSeparator
        Me.tspbBarraFerramentasAlinharEsquerda = New System.Windows.Forms.ToolStripButton
        Me.tspbBarraFerramentasCentralizar = New System.Windows.Forms.ToolStripButton
        Me.tspbBarraFerramentasAlinharDireita = New System.Windows.Forms.ToolStripButton
        Me.tspbBarraFerramentasSeparador4 = New System.Windows.Forms.ToolStripSeparator
        Me.tspbBarraFerramentasAumentarFonte = New System.Windows.Forms.ToolStripButton
        Me.tspbBarraFerramentasReduzirFonte = New System.Windows.Forms.ToolStripButton
        Me.tsplBarraFerramentasTamanhoFonte = New System.Windows.Forms.ToolStripLabel
        Me.tspbBarraFerramentasSeparador5 = New System.Windows.Forms.ToolStripSeparator
        Me.tspbBarraFerramentasTextoRealce = New System.Windows.Forms.ToolStripButton
        Me.tspbBarraFerramentasTextoCor = New System.Windows.Forms.ToolStripButton
        Me.pnlModeloConclusao = New System.Windows.Forms.Panel
        Me.btnInsereModelosCartas = New System.Windows.Forms.Button
        Me.btnNovoModelosCartas = New System.Windows.Forms.Button
        Me.btnLimpaModelosCartas = New System.Windows.Forms.Button
        Me.btnRecarregaModelosCartas = New System.Windows.Forms.Button
        Me.cmbModelos = New System.Windows.Forms.ComboBox
        Me.lblModeloCarta = New System.Windows.Forms.Label
        Me.dtpConclusao = New System.Windows.Forms.DateTimePicker
        Me.lblConclusao = New System.Windows.Forms.Label
        Me.cdgCores = New System.Windows.Forms.ColorDialog
        Me.tspMenuSuperior.SuspendLayout()
        Me.pnlDadosOuvidoria.SuspendLayout()
        Me.tclOSTextos.SuspendLayout()
        Me.tpAnalise.SuspendLayout()
        Me.tpEncaminhamento.SuspendLayout()
        Me.tpOuvidoria.SuspendLayout()
        Me.tpOSSolicitacao.SuspendLayout()
        Me.tcOrdemServico.SuspendLayout()
        Me.tpDadosOS.SuspendLayout()
        Me.tpTextos.SuspendLayout()
        Me.tpOSConclusao.SuspendLayout()
        Me.tpOSCanceladoReprovado.SuspendLayout()
        Me.pnlTextoEncerramento.SuspendLayout()
        Me.pnlConclusaoProcImprScri.SuspendLayout()
        Me.tspBarraFerramentas.SuspendLayout()
        Me.pnlModeloConclusao.SuspendLayout()
        Me.SuspendLayout()
        '
        'tspMenuSuperior
        '
        Me.tspMenuSuperior.BackColor = System.Drawing.Color.Transparent
        Me.tspMenuSuperior.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbConcluir, Me.tsbCancelar, Me.tssMSSeparador1, Me.tsbImprimir, Me.tssMSSeparador2, Me.tsbFechar, Me.tssMSSeparador3, Me.tsbSalvarTextoEncerramento})
        Me.tspMenuSuperior.Location = New System.Drawing.Point(0, 0)
        Me.tspMenuSuperior.Name = "tspMenuSuperior"
        Me.tspMenuSuperior.Size = New System.Drawing.Size(880, 54)
        Me.tspMenuSuperior.TabIndex = 0
        Me.tspMenuSuperior.Text = "ToolStrip1"
        '
        'tsbConcluir
        '
        Me.tsbConcluir.Image = My.Resources.Resources.accept
        Me.tsbConcluir.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbConcluir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbConcluir.Name = "tsbConcluir"
        Me.tsbConcluir.Size = New System.Drawing.Size(56, 51)
        Me.tsbConcluir.Text = "&Concluir"
        Me.tsbConcluir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbCancelar
        '
        Me.tsbCancelar.Image = My.Resources.Resources.remove
        Me.tsbCancelar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbCancelar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCancelar.Name = "tsbCancelar"
        Me.tsbCancelar.Size = New System.Drawing.Size(57, 51)
        Me.tsbCancelar.Text = "Cancela&r"
        Me.tsbCancelar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tssMSSeparador1
        '
        Me.tssMSSeparador1.Name = "tssMSSeparador1"
        Me.tssMSSeparador1.Size = New System.Drawing.Size(6, 54)
        '
        'tsbImprimir
        '
        Me.tsbImprimir.Image = CType(resources.GetObject("tsbImprimir.Image"), System.Drawing.Image)
        Me.tsbImprimir.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbImprimir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbImprimir.Name = "tsbImprimir"
        Me.tsbImprimir.Size = New System.Drawing.Size(57, 51)
        Me.tsbImprimir.Text = "&Imprimir"
        Me.tsbImprimir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tssMSSeparador2
        '
        Me.tssMSSeparador2.Name = "tssMSSeparador2"
        Me.tssMSSeparador2.Size = New System.Drawing.Size(6, 54)
        '
        'tsbFechar
        '
        Me.tsbFechar.Image = My.Resources.Resources.home
        Me.tsbFechar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbFechar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbFechar.Name = "tsbFechar"
        Me.tsbFechar.Size = New System.Drawing.Size(46, 51)
        Me.tsbFechar.Text = "&Fechar"
        Me.tsbFechar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tssMSSeparador3
        '
        Me.tssMSSeparador3.Name = "tssMSSeparador3"
        Me.tssMSSeparador3.Size = New System.Drawing.Size(6, 54)
        '
        'tsbSalvarTextoEncerramento
        '
        Me.tsbSalvarTextoEncerramento.Image = My.Resources.Resources.accept
        Me.tsbSalvarTextoEncerramento.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbSalvarTextoEncerramento.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSalvarTextoEncerramento.Name = "tsbSalvarTextoEncerramento"
        Me.tsbSalvarTextoEncerramento.Size = New System.Drawing.Size(117, 51)
        Me.tsbSalvarTextoEncerramento.Text = "Texto Encerramento"
        Me.tsbSalvarTextoEncerramento.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'txtProtocoloSub
        '
        Me.txtProtocoloSub.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtProtocoloSub.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProtocoloSub.Location = New System.Drawing.Point(834, 12)
        Me.txtProtocoloSub.Name = "txtProtocoloSub"
        Me.txtProtocoloSub.ReadOnly = True
        Me.txtProtocoloSub.Size = New System.Drawing.Size(36, 29)
        Me.txtProtocoloSub.TabIndex = 3
        Me.txtProtocoloSub.TabStop = False
        Me.txtProtocoloSub.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtProtocolo
        '
        Me.txtProtocolo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtProtocolo.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProtocolo.Location = New System.Drawing.Point(693, 12)
        Me.txtProtocolo.Name = "txtProtocolo"
        Me.txtProtocolo.ReadOnly = True
        Me.txtProtocolo.Size = New System.Drawing.Size(141, 29)
        Me.txtProtocolo.TabIndex = 2
        Me.txtProtocolo.TabStop = False
        Me.txtProtocolo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblProtocolo
        '
        Me.lblProtocolo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblProtocolo.AutoSize = True
        Me.lblProtocolo.BackColor = System.Drawing.SystemColors.Control
        Me.lblProtocolo.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProtocolo.Location = New System.Drawing.Point(613, 16)
        Me.lblProtocolo.Name = "lblProtocolo"
        Me.lblProtocolo.Size = New System.Drawing.Size(80, 21)
        Me.lblProtocolo.TabIndex = 1
        Me.lblProtocolo.Text = "Protocolo:"
        '
        'pnlDadosOuvidoria
        '
        Me.pnlDadosOuvidoria.Controls.Add(Me.tclOSTextos)
        Me.pnlDadosOuvidoria.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlDadosOuvidoria.Location = New System.Drawing.Point(0, 54)
        Me.pnlDadosOuvidoria.Name = "pnlDadosOuvidoria"
        Me.pnlDadosOuvidoria.Size = New System.Drawing.Size(880, 224)
        Me.pnlDadosOuvidoria.TabIndex = 4
        '
        'tclOSTextos
        '
        Me.tclOSTextos.Controls.Add(Me.tpAnalise)
        Me.tclOSTextos.Controls.Add(Me.tpEncaminhamento)
        Me.tclOSTextos.Controls.Add(Me.tpOuvidoria)
        Me.tclOSTextos.Controls.Add(Me.tpOSSolicitacao)
        Me.tclOSTextos.Controls.Add(Me.tpOSConclusao)
        Me.tclOSTextos.Controls.Add(Me.tpOSCanceladoReprovado)
        Me.tclOSTextos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tclOSTextos.Location = New System.Drawing.Point(0, 0)
        Me.tclOSTextos.Name = "tclOSTextos"
        Me.tclOSTextos.SelectedIndex = 0
        Me.tclOSTextos.Size = New System.Drawing.Size(880, 224)
        Me.tclOSTextos.TabIndex = 5
        Me.tclOSTextos.TabStop = False
        '
        'tpAnalise
        '
        Me.tpAnalise.BackColor = System.Drawing.SystemColors.Control
        Me.tpAnalise.Controls.Add(Me.txtAnalise)
        Me.tpAnalise.Location = New System.Drawing.Point(4, 24)
        Me.tpAnalise.Name = "tpAnalise"
        Me.tpAnalise.Padding = New System.Windows.Forms.Padding(3)
        Me.tpAnalise.Size = New System.Drawing.Size(872, 196)
        Me.tpAnalise.TabIndex = 0
        Me.tpAnalise.Text = "Análise"
        '
        'txtAnalise
        '
        Me.txtAnalise.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAnalise.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtAnalise.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAnalise.Location = New System.Drawing.Point(3, 3)
        Me.txtAnalise.Multiline = True
        Me.txtAnalise.Name = "txtAnalise"
        Me.txtAnalise.ReadOnly = True
        Me.txtAnalise.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtAnalise.Size = New System.Drawing.Size(866, 190)
        Me.txtAnalise.TabIndex = 6
        Me.txtAnalise.TabStop = False
        '
        'tpEncaminhamento
        '
        Me.tpEncaminhamento.BackColor = System.Drawing.SystemColors.Control
        Me.tpEncaminhamento.Controls.Add(Me.txtEncaminhamento)
        Me.tpEncaminhamento.Location = New System.Drawing.Point(4, 24)
        Me.tpEncaminhamento.Name = "tpEncaminhamento"
        Me.tpEncaminhamento.Padding = New System.Windows.Forms.Padding(3)
        Me.tpEncaminhamento.Size = New System.Drawing.Size(872, 196)
        Me.tpEncaminhamento.TabIndex = 1
        Me.tpEncaminhamento.Text = "Encaminhamento"
        '
        'txtEncaminhamento
        '
        Me.txtEncaminhamento.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEncaminhamento.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtEncaminhamento.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEncaminhamento.Location = New System.Drawing.Point(3, 3)
        Me.txtEncaminhamento.Multiline = True
        Me.txtEncaminhamento.Name = "txtEncaminhamento"
        Me.txtEncaminhamento.ReadOnly = True
        Me.txtEncaminhamento.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtEncaminhamento.Size = New System.Drawing.Size(866, 190)
        Me.txtEncaminhamento.TabIndex = 7
        Me.txtEncaminhamento.TabStop = False
        '
        'tpOuvidoria
        '
        Me.tpOuvidoria.BackColor = System.Drawing.SystemColors.Control
        Me.tpOuvidoria.Controls.Add(Me.txtOuvidoriaUsuario)
        Me.tpOuvidoria.Controls.Add(Me.txtComunicacaoAcao)
        Me.tpOuvidoria.Controls.Add(Me.txtMediacao)
        Me.tpOuvidoria.Controls.Add(Me.txtReclamacao)
        Me.tpOuvidoria.Controls.Add(Me.lblOuvidoriaAcao)
        Me.tpOuvidoria.Controls.Add(Me.lblOuvidoriaMediacao)
        Me.tpOuvidoria.Controls.Add(Me.lblOuvidoriaRelato)
        Me.tpOuvidoria.Location = New System.Drawing.Point(4, 24)
        Me.tpOuvidoria.Name = "tpOuvidoria"
        Me.tpOuvidoria.Padding = New System.Windows.Forms.Padding(3)
        Me.tpOuvidoria.Size = New System.Drawing.Size(872, 196)
        Me.tpOuvidoria.TabIndex = 2
        Me.tpOuvidoria.Text = "Ouvidoria"
        '
        'txtOuvidoriaUsuario
        '
        Me.txtOuvidoriaUsuario.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.txtOuvidoriaUsuario.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOuvidoriaUsuario.Location = New System.Drawing.Point(3, 170)
        Me.txtOuvidoriaUsuario.Name = "txtOuvidoriaUsuario"
        Me.txtOuvidoriaUsuario.ReadOnly = True
        Me.txtOuvidoriaUsuario.Size = New System.Drawing.Size(866, 23)
        Me.txtOuvidoriaUsuario.TabIndex = 14
        Me.txtOuvidoriaUsuario.TabStop = False
        Me.txtOuvidoriaUsuario.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtComunicacaoAcao
        '
        Me.txtComunicacaoAcao.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtComunicacaoAcao.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtComunicacaoAcao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComunicacaoAcao.Location = New System.Drawing.Point(582, 24)
        Me.txtComunicacaoAcao.MaxLength = 255
        Me.txtComunicacaoAcao.Multiline = True
        Me.txtComunicacaoAcao.Name = "txtComunicacaoAcao"
        Me.txtComunicacaoAcao.ReadOnly = True
        Me.txtComunicacaoAcao.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtComunicacaoAcao.Size = New System.Drawing.Size(286, 143)
        Me.txtComunicacaoAcao.TabIndex = 13
        Me.txtComunicacaoAcao.TabStop = False
        '
        'txtMediacao
        '
        Me.txtMediacao.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMediacao.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMediacao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMediacao.Location = New System.Drawing.Point(295, 24)
        Me.txtMediacao.MaxLength = 255
        Me.txtMediacao.Multiline = True
        Me.txtMediacao.Name = "txtMediacao"
        Me.txtMediacao.ReadOnly = True
        Me.txtMediacao.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtMediacao.Size = New System.Drawing.Size(286, 143)
        Me.txtMediacao.TabIndex = 11
        Me.txtMediacao.TabStop = False
        '
        'txtReclamacao
        '
        Me.txtReclamacao.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtReclamacao.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtReclamacao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReclamacao.Location = New System.Drawing.Point(8, 24)
        Me.txtReclamacao.Multiline = True
        Me.txtReclamacao.Name = "txtReclamacao"
        Me.txtReclamacao.ReadOnly = True
        Me.txtReclamacao.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtReclamacao.Size = New System.Drawing.Size(286, 143)
        Me.txtReclamacao.TabIndex = 9
        Me.txtReclamacao.TabStop = False
        '
        'lblOuvidoriaAcao
        '
        Me.lblOuvidoriaAcao.AutoSize = True
        Me.lblOuvidoriaAcao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOuvidoriaAcao.Location = New System.Drawing.Point(582, 6)
        Me.lblOuvidoriaAcao.Name = "lblOuvidoriaAcao"
        Me.lblOuvidoriaAcao.Size = New System.Drawing.Size(37, 15)
        Me.lblOuvidoriaAcao.TabIndex = 12
        Me.lblOuvidoriaAcao.Text = "Ação:"
        '
        'lblOuvidoriaMediacao
        '
        Me.lblOuvidoriaMediacao.AutoSize = True
        Me.lblOuvidoriaMediacao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOuvidoriaMediacao.Location = New System.Drawing.Point(295, 6)
        Me.lblOuvidoriaMediacao.Name = "lblOuvidoriaMediacao"
        Me.lblOuvidoriaMediacao.Size = New System.Drawing.Size(62, 15)
        Me.lblOuvidoriaMediacao.TabIndex = 10
        Me.lblOuvidoriaMediacao.Text = "Mediação:"
        '
        'lblOuvidoriaRelato
        '
        Me.lblOuvidoriaRelato.AutoSize = True
        Me.lblOuvidoriaRelato.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOuvidoriaRelato.Location = New System.Drawing.Point(8, 6)
        Me.lblOuvidoriaRelato.Name = "lblOuvidoriaRelato"
        Me.lblOuvidoriaRelato.Size = New System.Drawing.Size(43, 15)
        Me.lblOuvidoriaRelato.TabIndex = 8
        Me.lblOuvidoriaRelato.Text = "Relato:"
        '
        'tpOSSolicitacao
        '
        Me.tpOSSolicitacao.BackColor = System.Drawing.SystemColors.Control
        Me.tpOSSolicitacao.Controls.Add(Me.tcOrdemServico)
        Me.tpOSSolicitacao.Controls.Add(Me.txtOSUsuarioSolicitacao)
        Me.tpOSSolicitacao.Location = New System.Drawing.Point(4, 24)
        Me.tpOSSolicitacao.Name = "tpOSSolicitacao"
        Me.tpOSSolicitacao.Padding = New System.Windows.Forms.Padding(3)
        Me.tpOSSolicitacao.Size = New System.Drawing.Size(872, 196)
        Me.tpOSSolicitacao.TabIndex = 3
        Me.tpOSSolicitacao.Text = "O.S. Solicitação"
        '
        'tcOrdemServico
        '
        Me.tcOrdemServico.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.tcOrdemServico.Controls.Add(Me.tpDadosOS)
        Me.tcOrdemServico.Controls.Add(Me.tpTextos)
        Me.tcOrdemServico.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tcOrdemServico.Location = New System.Drawing.Point(3, 3)
        Me.tcOrdemServico.Name = "tcOrdemServico"
        Me.tcOrdemServico.SelectedIndex = 0
        Me.tcOrdemServico.Size = New System.Drawing.Size(866, 167)
        Me.tcOrdemServico.TabIndex = 15
        '
        'tpDadosOS
        '
        Me.tpDadosOS.BackColor = System.Drawing.SystemColors.Control
        Me.tpDadosOS.Controls.Add(Me.lblOSSequencia)
        Me.tpDadosOS.Controls.Add(Me.lblOSPrazo)
        Me.tpDadosOS.Controls.Add(Me.txtOSPrazo)
        Me.tpDadosOS.Controls.Add(Me.lblOSClassificacaoComercial)
        Me.tpDadosOS.Controls.Add(Me.txtOSDescricaoClassComercial)
        Me.tpDadosOS.Controls.Add(Me.txtOSIdClassComercial)
        Me.tpDadosOS.Controls.Add(Me.txtZLC)
        Me.tpDadosOS.Controls.Add(Me.lblOSZLC)
        Me.tpDadosOS.Controls.Add(Me.txtNomeConsumidor)
        Me.tpDadosOS.Controls.Add(Me.txtIdConsumidor)
        Me.tpDadosOS.Controls.Add(Me.lblOSNomeConsumidor)
        Me.tpDadosOS.Controls.Add(Me.lblOSCodigoConsumidor)
        Me.tpDadosOS.Controls.Add(Me.txtOSDataReprovada)
        Me.tpDadosOS.Controls.Add(Me.lblOSReprovada)
        Me.tpDadosOS.Controls.Add(Me.txtOSDataCancelada)
        Me.tpDadosOS.Controls.Add(Me.lblOSCancelada)
        Me.tpDadosOS.Controls.Add(Me.txtOSDataConclusao)
        Me.tpDadosOS.Controls.Add(Me.lblOSConclusao)
        Me.tpDadosOS.Controls.Add(Me.txtOSDataSolicitacao)
        Me.tpDadosOS.Controls.Add(Me.lblOSSolicitacao)
        Me.tpDadosOS.Controls.Add(Me.txtOSStatusSub)
        Me.tpDadosOS.Controls.Add(Me.txtOSStatus)
        Me.tpDadosOS.Controls.Add(Me.txtOSSequencia)
        Me.tpDadosOS.Controls.Add(Me.txtOSProtocolo)
        Me.tpDadosOS.Controls.Add(Me.txtOSProtocoloSub)
        Me.tpDadosOS.Controls.Add(Me.lblOSSituacao)
        Me.tpDadosOS.Controls.Add(Me.lblOSProtocolo)
        Me.tpDadosOS.Location = New System.Drawing.Point(4, 27)
        Me.tpDadosOS.Name = "tpDadosOS"
        Me.tpDadosOS.Padding = New System.Windows.Forms.Padding(3)
        Me.tpDadosOS.Size = New System.Drawing.Size(858, 136)
        Me.tpDadosOS.TabIndex = 0
        Me.tpDadosOS.Text = "Dados O.S./Reclamação"
        '
        'lblOSSequencia
        '
        Me.lblOSSequencia.AutoSize = True
        Me.lblOSSequencia.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOSSequencia.Location = New System.Drawing.Point(173, 4)
        Me.lblOSSequencia.Name = "lblOSSequencia"
        Me.lblOSSequencia.Size = New System.Drawing.Size(64, 15)
        Me.lblOSSequencia.TabIndex = 19
        Me.lblOSSequencia.Text = "Sequência:"
        '
        'lblOSPrazo
        '
        Me.lblOSPrazo.AutoSize = True
        Me.lblOSPrazo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOSPrazo.Location = New System.Drawing.Point(502, 4)
        Me.lblOSPrazo.Name = "lblOSPrazo"
        Me.lblOSPrazo.Size = New System.Drawing.Size(39, 15)
        Me.lblOSPrazo.TabIndex = 24
        Me.lblOSPrazo.Text = "Prazo:"
        '
        'txtOSPrazo
        '
        Me.txtOSPrazo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOSPrazo.Location = New System.Drawing.Point(505, 21)
        Me.txtOSPrazo.Name = "txtOSPrazo"
        Me.txtOSPrazo.ReadOnly = True
        Me.txtOSPrazo.Size = New System.Drawing.Size(67, 23)
        Me.txtOSPrazo.TabIndex = 25
        Me.txtOSPrazo.TabStop = False
        Me.txtOSPrazo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblOSClassificacaoComercial
        '
        Me.lblOSClassificacaoComercial.AutoSize = True
        Me.lblOSClassificacaoComercial.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOSClassificacaoComercial.Location = New System.Drawing.Point(6, 47)
        Me.lblOSClassificacaoComercial.Name = "lblOSClassificacaoComercial"
        Me.lblOSClassificacaoComercial.Size = New System.Drawing.Size(135, 15)
        Me.lblOSClassificacaoComercial.TabIndex = 30
        Me.lblOSClassificacaoComercial.Text = "Classificação Comercial:"
        '
        'txtOSDescricaoClassComercial
        '
        Me.txtOSDescricaoClassComercial.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOSDescricaoClassComercial.Location = New System.Drawing.Point(90, 65)
        Me.txtOSDescricaoClassComercial.Name = "txtOSDescricaoClassComercial"
        Me.txtOSDescricaoClassComercial.ReadOnly = True
        Me.txtOSDescricaoClassComercial.Size = New System.Drawing.Size(640, 23)
        Me.txtOSDescricaoClassComercial.TabIndex = 32
        Me.txtOSDescricaoClassComercial.TabStop = False
        '
        'txtOSIdClassComercial
        '
        Me.txtOSIdClassComercial.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOSIdClassComercial.Location = New System.Drawing.Point(6, 65)
        Me.txtOSIdClassComercial.Name = "txtOSIdClassComercial"
        Me.txtOSIdClassComercial.ReadOnly = True
        Me.txtOSIdClassComercial.Size = New System.Drawing.Size(81, 23)
        Me.txtOSIdClassComercial.TabIndex = 31
        Me.txtOSIdClassComercial.TabStop = False
        Me.txtOSIdClassComercial.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtZLC
        '
        Me.txtZLC.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtZLC.Location = New System.Drawing.Point(652, 109)
        Me.txtZLC.Name = "txtZLC"
        Me.txtZLC.ReadOnly = True
        Me.txtZLC.Size = New System.Drawing.Size(78, 23)
        Me.txtZLC.TabIndex = 40
        Me.txtZLC.TabStop = False
        Me.txtZLC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblOSZLC
        '
        Me.lblOSZLC.AutoSize = True
        Me.lblOSZLC.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOSZLC.Location = New System.Drawing.Point(652, 91)
        Me.lblOSZLC.Name = "lblOSZLC"
        Me.lblOSZLC.Size = New System.Drawing.Size(40, 15)
        Me.lblOSZLC.TabIndex = 39
        Me.lblOSZLC.Text = "Z.L.C.:"
        '
        'txtNomeConsumidor
        '
        Me.txtNomeConsumidor.AccessibleDescription = "Nome"
        Me.txtNomeConsumidor.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNomeConsumidor.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomeConsumidor.Location = New System.Drawing.Point(81, 109)
        Me.txtNomeConsumidor.Name = "txtNomeConsumidor"
        Me.txtNomeConsumidor.ReadOnly = True
        Me.txtNomeConsumidor.Size = New System.Drawing.Size(567, 23)
        Me.txtNomeConsumidor.TabIndex = 38
        Me.txtNomeConsumidor.TabStop = False
        '
        'txtIdConsumidor
        '
        Me.txtIdConsumidor.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIdConsumidor.Location = New System.Drawing.Point(6, 109)
        Me.txtIdConsumidor.MaxLength = 5
        Me.txtIdConsumidor.Name = "txtIdConsumidor"
        Me.txtIdConsumidor.ReadOnly = True
        Me.txtIdConsumidor.Size = New System.Drawing.Size(71, 23)
        Me.txtIdConsumidor.TabIndex = 36
        Me.txtIdConsumidor.TabStop = False
        Me.txtIdConsumidor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblOSNomeConsumidor
        '
        Me.lblOSNomeConsumidor.AutoSize = True
        Me.lblOSNomeConsumidor.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOSNomeConsumidor.Location = New System.Drawing.Point(81, 91)
        Me.lblOSNomeConsumidor.Name = "lblOSNomeConsumidor"
        Me.lblOSNomeConsumidor.Size = New System.Drawing.Size(43, 15)
        Me.lblOSNomeConsumidor.TabIndex = 37
        Me.lblOSNomeConsumidor.Text = "Nome:"
        '
        'lblOSCodigoConsumidor
        '
        Me.lblOSCodigoConsumidor.AutoSize = True
        Me.lblOSCodigoConsumidor.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOSCodigoConsumidor.Location = New System.Drawing.Point(6, 91)
        Me.lblOSCodigoConsumidor.Name = "lblOSCodigoConsumidor"
        Me.lblOSCodigoConsumidor.Size = New System.Drawing.Size(49, 15)
        Me.lblOSCodigoConsumidor.TabIndex = 35
        Me.lblOSCodigoConsumidor.Text = "Código:"
        '
        'txtOSDataReprovada
        '
        Me.txtOSDataReprovada.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOSDataReprovada.Location = New System.Drawing.Point(735, 109)
        Me.txtOSDataReprovada.Name = "txtOSDataReprovada"
        Me.txtOSDataReprovada.ReadOnly = True
        Me.txtOSDataReprovada.Size = New System.Drawing.Size(120, 23)
        Me.txtOSDataReprovada.TabIndex = 42
        Me.txtOSDataReprovada.TabStop = False
        Me.txtOSDataReprovada.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblOSReprovada
        '
        Me.lblOSReprovada.AutoSize = True
        Me.lblOSReprovada.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOSReprovada.Location = New System.Drawing.Point(735, 91)
        Me.lblOSReprovada.Name = "lblOSReprovada"
        Me.lblOSReprovada.Size = New System.Drawing.Size(66, 15)
        Me.lblOSReprovada.TabIndex = 41
        Me.lblOSReprovada.Text = "Reprovada:"
        '
        'txtOSDataCancelada
        '
        Me.txtOSDataCancelada.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOSDataCancelada.Location = New System.Drawing.Point(735, 65)
        Me.txtOSDataCancelada.Name = "txtOSDataCancelada"
        Me.txtOSDataCancelada.ReadOnly = True
        Me.txtOSDataCancelada.Size = New System.Drawing.Size(120, 23)
        Me.txtOSDataCancelada.TabIndex = 34
        Me.txtOSDataCancelada.TabStop = False
        Me.txtOSDataCancelada.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblOSCancelada
        '
        Me.lblOSCancelada.AutoSize = True
        Me.lblOSCancelada.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOSCancelada.Location = New System.Drawing.Point(735, 47)
        Me.lblOSCancelada.Name = "lblOSCancelada"
        Me.lblOSCancelada.Size = New System.Drawing.Size(65, 15)
        Me.lblOSCancelada.TabIndex = 33
        Me.lblOSCancelada.Text = "Cancelada:"
        '
        'txtOSDataConclusao
        '
        Me.txtOSDataConclusao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOSDataConclusao.Location = New System.Drawing.Point(735, 21)
        Me.txtOSDataConclusao.Name = "txtOSDataConclusao"
        Me.txtOSDataConclusao.ReadOnly = True
        Me.txtOSDataConclusao.Size = New System.Drawing.Size(120, 23)
        Me.txtOSDataConclusao.TabIndex = 29
        Me.txtOSDataConclusao.TabStop = False
        Me.txtOSDataConclusao.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblOSConclusao
        '
        Me.lblOSConclusao.AutoSize = True
        Me.lblOSConclusao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOSConclusao.Location = New System.Drawing.Point(735, 4)
        Me.lblOSConclusao.Name = "lblOSConclusao"
        Me.lblOSConclusao.Size = New System.Drawing.Size(66, 15)
        Me.lblOSConclusao.TabIndex = 28
        Me.lblOSConclusao.Text = "Conclusão:"
        '
        'txtOSDataSolicitacao
        '
        Me.txtOSDataSolicitacao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOSDataSolicitacao.Location = New System.Drawing.Point(610, 21)
        Me.txtOSDataSolicitacao.Name = "txtOSDataSolicitacao"
        Me.txtOSDataSolicitacao.ReadOnly = True
        Me.txtOSDataSolicitacao.Size = New System.Drawing.Size(120, 23)
        Me.txtOSDataSolicitacao.TabIndex = 27
        Me.txtOSDataSolicitacao.TabStop = False
        Me.txtOSDataSolicitacao.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblOSSolicitacao
        '
        Me.lblOSSolicitacao.AutoSize = True
        Me.lblOSSolicitacao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOSSolicitacao.Location = New System.Drawing.Point(610, 4)
        Me.lblOSSolicitacao.Name = "lblOSSolicitacao"
        Me.lblOSSolicitacao.Size = New System.Drawing.Size(67, 15)
        Me.lblOSSolicitacao.TabIndex = 26
        Me.lblOSSolicitacao.Text = "Solicitação:"
        '
        'txtOSStatusSub
        '
        Me.txtOSStatusSub.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOSStatusSub.Location = New System.Drawing.Point(371, 21)
        Me.txtOSStatusSub.Name = "txtOSStatusSub"
        Me.txtOSStatusSub.ReadOnly = True
        Me.txtOSStatusSub.Size = New System.Drawing.Size(97, 23)
        Me.txtOSStatusSub.TabIndex = 23
        Me.txtOSStatusSub.TabStop = False
        '
        'txtOSStatus
        '
        Me.txtOSStatus.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOSStatus.Location = New System.Drawing.Point(274, 21)
        Me.txtOSStatus.Name = "txtOSStatus"
        Me.txtOSStatus.ReadOnly = True
        Me.txtOSStatus.Size = New System.Drawing.Size(97, 23)
        Me.txtOSStatus.TabIndex = 22
        Me.txtOSStatus.TabStop = False
        '
        'txtOSSequencia
        '
        Me.txtOSSequencia.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOSSequencia.Location = New System.Drawing.Point(173, 21)
        Me.txtOSSequencia.Name = "txtOSSequencia"
        Me.txtOSSequencia.ReadOnly = True
        Me.txtOSSequencia.Size = New System.Drawing.Size(72, 23)
        Me.txtOSSequencia.TabIndex = 20
        Me.txtOSSequencia.TabStop = False
        Me.txtOSSequencia.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtOSProtocolo
        '
        Me.txtOSProtocolo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOSProtocolo.Location = New System.Drawing.Point(6, 21)
        Me.txtOSProtocolo.Name = "txtOSProtocolo"
        Me.txtOSProtocolo.ReadOnly = True
        Me.txtOSProtocolo.Size = New System.Drawing.Size(110, 23)
        Me.txtOSProtocolo.TabIndex = 17
        Me.txtOSProtocolo.TabStop = False
        Me.txtOSProtocolo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtOSProtocoloSub
        '
        Me.txtOSProtocoloSub.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOSProtocoloSub.Location = New System.Drawing.Point(117, 21)
        Me.txtOSProtocoloSub.Name = "txtOSProtocoloSub"
        Me.txtOSProtocoloSub.ReadOnly = True
        Me.txtOSProtocoloSub.Size = New System.Drawing.Size(20, 23)
        Me.txtOSProtocoloSub.TabIndex = 18
        Me.txtOSProtocoloSub.TabStop = False
        Me.txtOSProtocoloSub.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblOSSituacao
        '
        Me.lblOSSituacao.AutoSize = True
        Me.lblOSSituacao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOSSituacao.Location = New System.Drawing.Point(274, 4)
        Me.lblOSSituacao.Name = "lblOSSituacao"
        Me.lblOSSituacao.Size = New System.Drawing.Size(55, 15)
        Me.lblOSSituacao.TabIndex = 21
        Me.lblOSSituacao.Text = "Situação:"
        '
        'lblOSProtocolo
        '
        Me.lblOSProtocolo.AutoSize = True
        Me.lblOSProtocolo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOSProtocolo.Location = New System.Drawing.Point(6, 4)
        Me.lblOSProtocolo.Name = "lblOSProtocolo"
        Me.lblOSProtocolo.Size = New System.Drawing.Size(62, 15)
        Me.lblOSProtocolo.TabIndex = 16
        Me.lblOSProtocolo.Text = "Protocolo:"
        '
        'tpTextos
        '
        Me.tpTextos.BackColor = System.Drawing.SystemColors.Control
        Me.tpTextos.Controls.Add(Me.txtOSAcao)
        Me.tpTextos.Controls.Add(Me.txtOSMediacao)
        Me.tpTextos.Controls.Add(Me.txtOSReclamacao)
        Me.tpTextos.Controls.Add(Me.lblOSAcao)
        Me.tpTextos.Controls.Add(Me.lblOSMediacao)
        Me.tpTextos.Controls.Add(Me.lblOSRelato)
        Me.tpTextos.Location = New System.Drawing.Point(4, 27)
        Me.tpTextos.Name = "tpTextos"
        Me.tpTextos.Padding = New System.Windows.Forms.Padding(3)
        Me.tpTextos.Size = New System.Drawing.Size(858, 136)
        Me.tpTextos.TabIndex = 1
        Me.tpTextos.Text = "Relato/Mediação/Ação"
        '
        'txtOSAcao
        '
        Me.txtOSAcao.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOSAcao.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOSAcao.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOSAcao.Location = New System.Drawing.Point(572, 20)
        Me.txtOSAcao.MaxLength = 255
        Me.txtOSAcao.Multiline = True
        Me.txtOSAcao.Name = "txtOSAcao"
        Me.txtOSAcao.ReadOnly = True
        Me.txtOSAcao.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtOSAcao.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtOSAcao.Size = New System.Drawing.Size(283, 115)
        Me.txtOSAcao.TabIndex = 48
        Me.txtOSAcao.TabStop = False
        Me.txtOSAcao.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtOSMediacao
        '
        Me.txtOSMediacao.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOSMediacao.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOSMediacao.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOSMediacao.Location = New System.Drawing.Point(288, 20)
        Me.txtOSMediacao.MaxLength = 255
        Me.txtOSMediacao.Multiline = True
        Me.txtOSMediacao.Name = "txtOSMediacao"
        Me.txtOSMediacao.ReadOnly = True
        Me.txtOSMediacao.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtOSMediacao.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtOSMediacao.Size = New System.Drawing.Size(283, 115)
        Me.txtOSMediacao.TabIndex = 46
        Me.txtOSMediacao.TabStop = False
        Me.txtOSMediacao.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtOSReclamacao
        '
        Me.txtOSReclamacao.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOSReclamacao.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOSReclamacao.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOSReclamacao.Location = New System.Drawing.Point(4, 20)
        Me.txtOSReclamacao.Multiline = True
        Me.txtOSReclamacao.Name = "txtOSReclamacao"
        Me.txtOSReclamacao.ReadOnly = True
        Me.txtOSReclamacao.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtOSReclamacao.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtOSReclamacao.Size = New System.Drawing.Size(283, 115)
        Me.txtOSReclamacao.TabIndex = 44
        Me.txtOSReclamacao.TabStop = False
        Me.txtOSReclamacao.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblOSAcao
        '
        Me.lblOSAcao.AutoSize = True
        Me.lblOSAcao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOSAcao.Location = New System.Drawing.Point(572, 3)
        Me.lblOSAcao.Name = "lblOSAcao"
        Me.lblOSAcao.Size = New System.Drawing.Size(37, 15)
        Me.lblOSAcao.TabIndex = 47
        Me.lblOSAcao.Text = "Ação:"
        '
        'lblOSMediacao
        '
        Me.lblOSMediacao.AutoSize = True
        Me.lblOSMediacao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOSMediacao.Location = New System.Drawing.Point(288, 3)
        Me.lblOSMediacao.Name = "lblOSMediacao"
        Me.lblOSMediacao.Size = New System.Drawing.Size(62, 15)
        Me.lblOSMediacao.TabIndex = 45
        Me.lblOSMediacao.Text = "Mediação:"
        '
        'lblOSRelato
        '
        Me.lblOSRelato.AutoSize = True
        Me.lblOSRelato.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOSRelato.Location = New System.Drawing.Point(4, 3)
        Me.lblOSRelato.Name = "lblOSRelato"
        Me.lblOSRelato.Size = New System.Drawing.Size(43, 15)
        Me.lblOSRelato.TabIndex = 43
        Me.lblOSRelato.Text = "Relato:"
        '
        'txtOSUsuarioSolicitacao
        '
        Me.txtOSUsuarioSolicitacao.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.txtOSUsuarioSolicitacao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOSUsuarioSolicitacao.Location = New System.Drawing.Point(3, 170)
        Me.txtOSUsuarioSolicitacao.Name = "txtOSUsuarioSolicitacao"
        Me.txtOSUsuarioSolicitacao.ReadOnly = True
        Me.txtOSUsuarioSolicitacao.Size = New System.Drawing.Size(866, 23)
        Me.txtOSUsuarioSolicitacao.TabIndex = 49
        Me.txtOSUsuarioSolicitacao.TabStop = False
        Me.txtOSUsuarioSolicitacao.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tpOSConclusao
        '
        Me.tpOSConclusao.BackColor = System.Drawing.SystemColors.Control
        Me.tpOSConclusao.Controls.Add(Me.txtOSUsuarioConclusao)
        Me.tpOSConclusao.Controls.Add(Me.txtOsConclusaoSituacao)
        Me.tpOSConclusao.Controls.Add(Me.txtOSConclusaoJusitificativa)
        Me.tpOSConclusao.Controls.Add(Me.txtOSConclusaoHistorico)
        Me.tpOSConclusao.Controls.Add(Me.lblOSJustificativa)
        Me.tpOSConclusao.Controls.Add(Me.lblOSHistorico)
        Me.tpOSConclusao.Location = New System.Drawing.Point(4, 24)
        Me.tpOSConclusao.Name = "tpOSConclusao"
        Me.tpOSConclusao.Padding = New System.Windows.Forms.Padding(3)
        Me.tpOSConclusao.Size = New System.Drawing.Size(872, 196)
        Me.tpOSConclusao.TabIndex = 4
        Me.tpOSConclusao.Text = "O.S. Conclusão"
        '
        'txtOSUsuarioConclusao
        '
        Me.txtOSUsuarioConclusao.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.txtOSUsuarioConclusao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOSUsuarioConclusao.Location = New System.Drawing.Point(3, 170)
        Me.txtOSUsuarioConclusao.Name = "txtOSUsuarioConclusao"
        Me.txtOSUsuarioConclusao.ReadOnly = True
        Me.txtOSUsuarioConclusao.Size = New System.Drawing.Size(866, 23)
        Me.txtOSUsuarioConclusao.TabIndex = 55
        Me.txtOSUsuarioConclusao.TabStop = False
        Me.txtOSUsuarioConclusao.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtOsConclusaoSituacao
        '
        Me.txtOsConclusaoSituacao.AccessibleDescription = "Nome"
        Me.txtOsConclusaoSituacao.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtOsConclusaoSituacao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOsConclusaoSituacao.Location = New System.Drawing.Point(3, 144)
        Me.txtOsConclusaoSituacao.Name = "txtOsConclusaoSituacao"
        Me.txtOsConclusaoSituacao.ReadOnly = True
        Me.txtOsConclusaoSituacao.Size = New System.Drawing.Size(866, 23)
        Me.txtOsConclusaoSituacao.TabIndex = 54
        Me.txtOsConclusaoSituacao.TabStop = False
        '
        'txtOSConclusaoJusitificativa
        '
        Me.txtOSConclusaoJusitificativa.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOSConclusaoJusitificativa.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOSConclusaoJusitificativa.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOSConclusaoJusitificativa.Location = New System.Drawing.Point(437, 18)
        Me.txtOSConclusaoJusitificativa.MaxLength = 255
        Me.txtOSConclusaoJusitificativa.Multiline = True
        Me.txtOSConclusaoJusitificativa.Name = "txtOSConclusaoJusitificativa"
        Me.txtOSConclusaoJusitificativa.ReadOnly = True
        Me.txtOSConclusaoJusitificativa.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtOSConclusaoJusitificativa.Size = New System.Drawing.Size(433, 121)
        Me.txtOSConclusaoJusitificativa.TabIndex = 53
        Me.txtOSConclusaoJusitificativa.TabStop = False
        '
        'txtOSConclusaoHistorico
        '
        Me.txtOSConclusaoHistorico.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOSConclusaoHistorico.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOSConclusaoHistorico.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOSConclusaoHistorico.Location = New System.Drawing.Point(2, 18)
        Me.txtOSConclusaoHistorico.Multiline = True
        Me.txtOSConclusaoHistorico.Name = "txtOSConclusaoHistorico"
        Me.txtOSConclusaoHistorico.ReadOnly = True
        Me.txtOSConclusaoHistorico.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtOSConclusaoHistorico.Size = New System.Drawing.Size(433, 121)
        Me.txtOSConclusaoHistorico.TabIndex = 51
        Me.txtOSConclusaoHistorico.TabStop = False
        '
        'lblOSJustificativa
        '
        Me.lblOSJustificativa.AutoSize = True
        Me.lblOSJustificativa.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOSJustificativa.Location = New System.Drawing.Point(437, 3)
        Me.lblOSJustificativa.Name = "lblOSJustificativa"
        Me.lblOSJustificativa.Size = New System.Drawing.Size(71, 15)
        Me.lblOSJustificativa.TabIndex = 52
        Me.lblOSJustificativa.Text = "Justificativa:"
        '
        'lblOSHistorico
        '
        Me.lblOSHistorico.AutoSize = True
        Me.lblOSHistorico.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOSHistorico.Location = New System.Drawing.Point(2, 3)
        Me.lblOSHistorico.Name = "lblOSHistorico"
        Me.lblOSHistorico.Size = New System.Drawing.Size(58, 15)
        Me.lblOSHistorico.TabIndex = 50
        Me.lblOSHistorico.Text = "Histórico:"
        '
        'tpOSCanceladoReprovado
        '
        Me.tpOSCanceladoReprovado.BackColor = System.Drawing.SystemColors.Control
        Me.tpOSCanceladoReprovado.Controls.Add(Me.txtOSUsuarioCanceladoReprovado)
        Me.tpOSCanceladoReprovado.Controls.Add(Me.txtOSMotivoCanceladoReprovado)
        Me.tpOSCanceladoReprovado.Controls.Add(Me.lblOSMotivo)
        Me.tpOSCanceladoReprovado.Location = New System.Drawing.Point(4, 24)
        Me.tpOSCanceladoReprovado.Name = "tpOSCanceladoReprovado"
        Me.tpOSCanceladoReprovado.Padding = New System.Windows.Forms.Padding(3)
        Me.tpOSCanceladoReprovado.Size = New System.Drawing.Size(872, 196)
        Me.tpOSCanceladoReprovado.TabIndex = 5
        Me.tpOSCanceladoReprovado.Text = "O.S. Cancelado/Reprovado"
        '
        'txtOSUsuarioCanceladoReprovado
        '
        Me.txtOSUsuarioCanceladoReprovado.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.txtOSUsuarioCanceladoReprovado.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOSUsuarioCanceladoReprovado.Location = New System.Drawing.Point(3, 170)
        Me.txtOSUsuarioCanceladoReprovado.Name = "txtOSUsuarioCanceladoReprovado"
        Me.txtOSUsuarioCanceladoReprovado.ReadOnly = True
        Me.txtOSUsuarioCanceladoReprovado.Size = New System.Drawing.Size(866, 23)
        Me.txtOSUsuarioCanceladoReprovado.TabIndex = 58
        Me.txtOSUsuarioCanceladoReprovado.TabStop = False
        Me.txtOSUsuarioCanceladoReprovado.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtOSMotivoCanceladoReprovado
        '
        Me.txtOSMotivoCanceladoReprovado.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOSMotivoCanceladoReprovado.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtOSMotivoCanceladoReprovado.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOSMotivoCanceladoReprovado.Location = New System.Drawing.Point(3, 18)
        Me.txtOSMotivoCanceladoReprovado.Multiline = True
        Me.txtOSMotivoCanceladoReprovado.Name = "txtOSMotivoCanceladoReprovado"
        Me.txtOSMotivoCanceladoReprovado.ReadOnly = True
        Me.txtOSMotivoCanceladoReprovado.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtOSMotivoCanceladoReprovado.Size = New System.Drawing.Size(866, 149)
        Me.txtOSMotivoCanceladoReprovado.TabIndex = 57
        Me.txtOSMotivoCanceladoReprovado.TabStop = False
        '
        'lblOSMotivo
        '
        Me.lblOSMotivo.AutoSize = True
        Me.lblOSMotivo.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblOSMotivo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOSMotivo.Location = New System.Drawing.Point(3, 3)
        Me.lblOSMotivo.Name = "lblOSMotivo"
        Me.lblOSMotivo.Size = New System.Drawing.Size(48, 15)
        Me.lblOSMotivo.TabIndex = 56
        Me.lblOSMotivo.Text = "Motivo:"
        '
        'pnlTextoEncerramento
        '
        Me.pnlTextoEncerramento.Controls.Add(Me.pnlConclusaoProcImprScri)
        Me.pnlTextoEncerramento.Controls.Add(Me.lblTextoEncerramento)
        Me.pnlTextoEncerramento.Controls.Add(Me.richtbTextoEncerramento)
        Me.pnlTextoEncerramento.Controls.Add(Me.tspBarraFerramentas)
        Me.pnlTextoEncerramento.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTextoEncerramento.Location = New System.Drawing.Point(0, 278)
        Me.pnlTextoEncerramento.Name = "pnlTextoEncerramento"
        Me.pnlTextoEncerramento.Size = New System.Drawing.Size(880, 267)
        Me.pnlTextoEncerramento.TabIndex = 59
        '
        'pnlConclusaoProcImprScri
        '
        Me.pnlConclusaoProcImprScri.Controls.Add(Me.rbtScript)
        Me.pnlConclusaoProcImprScri.Controls.Add(Me.rbtImprocedente)
        Me.pnlConclusaoProcImprScri.Controls.Add(Me.rbtProcedente)
        Me.pnlConclusaoProcImprScri.Location = New System.Drawing.Point(462, 0)
        Me.pnlConclusaoProcImprScri.Name = "pnlConclusaoProcImprScri"
        Me.pnlConclusaoProcImprScri.Size = New System.Drawing.Size(255, 29)
        Me.pnlConclusaoProcImprScri.TabIndex = 61
        '
        'rbtScript
        '
        Me.rbtScript.AutoSize = True
        Me.rbtScript.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtScript.Location = New System.Drawing.Point(192, 4)
        Me.rbtScript.Name = "rbtScript"
        Me.rbtScript.Size = New System.Drawing.Size(55, 19)
        Me.rbtScript.TabIndex = 64
        Me.rbtScript.Text = "Script"
        Me.rbtScript.UseVisualStyleBackColor = True
        '
        'rbtImprocedente
        '
        Me.rbtImprocedente.AutoSize = True
        Me.rbtImprocedente.Checked = True
        Me.rbtImprocedente.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtImprocedente.Location = New System.Drawing.Point(93, 4)
        Me.rbtImprocedente.Name = "rbtImprocedente"
        Me.rbtImprocedente.Size = New System.Drawing.Size(99, 19)
        Me.rbtImprocedente.TabIndex = 63
        Me.rbtImprocedente.TabStop = True
        Me.rbtImprocedente.Text = "Improcedente"
        Me.rbtImprocedente.UseVisualStyleBackColor = True
        '
        'rbtProcedente
        '
        Me.rbtProcedente.AutoSize = True
        Me.rbtProcedente.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtProcedente.Location = New System.Drawing.Point(8, 4)
        Me.rbtProcedente.Name = "rbtProcedente"
        Me.rbtProcedente.Size = New System.Drawing.Size(85, 19)
        Me.rbtProcedente.TabIndex = 62
        Me.rbtProcedente.Text = "Procedente"
        Me.rbtProcedente.UseVisualStyleBackColor = True
        '
        'lblTextoEncerramento
        '
        Me.lblTextoEncerramento.AutoSize = True
        Me.lblTextoEncerramento.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTextoEncerramento.Location = New System.Drawing.Point(723, 4)
        Me.lblTextoEncerramento.Name = "lblTextoEncerramento"
        Me.lblTextoEncerramento.Size = New System.Drawing.Size(152, 17)
        Me.lblTextoEncerramento.TabIndex = 65
        Me.lblTextoEncerramento.Text = "Texto do Encerramento"
        '
        'richtbTextoEncerramento
        '
        Me.richtbTextoEncerramento.AcceptsTab = True
        Me.richtbTextoEncerramento.AutoWordSelection = True
        Me.richtbTextoEncerramento.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.richtbTextoEncerramento.Location = New System.Drawing.Point(0, 29)
        Me.richtbTextoEncerramento.Name = "richtbTextoEncerramento"
        Me.richtbTextoEncerramento.ShowSelectionMargin = True
        Me.richtbTextoEncerramento.Size = New System.Drawing.Size(880, 238)
        Me.richtbTextoEncerramento.TabIndex = 66
        Me.richtbTextoEncerramento.Text = ""
        '
        'tspBarraFerramentas
        '
        Me.tspBarraFerramentas.BackColor = System.Drawing.Color.Transparent
        Me.tspBarraFerramentas.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tspbBarraFerramentasRefazer, Me.tspbBarraFerramentasDesfazer, Me.tspbBarraFerramentasSeparador1, Me.tspbBarraFerramentasNegrito, Me.tspbBarraFerramentasItalico, Me.tspbBarraFerramentasSublinhado, Me.tspbBarraFerramentasSeparador2, Me.tspbBarraFerramentasTachado, Me.tspbBarraFerramentasSubscrito, Me.tspbBarraFerramentasSobrescrito, Me.tspbBarraFerramentasSeparador3, Me.tspbBarraFerramentasAlinharEsquerda, Me.tspbBarraFerramentasCentralizar, Me.tspbBarraFerramentasAlinharDireita, Me.tspbBarraFerramentasSeparador4, Me.tspbBarraFerramentasAumentarFonte, Me.tspbBarraFerramentasReduzirFonte, Me.tsplBarraFerramentasTamanhoFonte, Me.tspbBarraFerramentasSeparador5, Me.tspbBarraFerramentasTextoRealce, Me.tspbBarraFerramentasTextoCor})
        Me.tspBarraFerramentas.Location = New System.Drawing.Point(0, 0)
        Me.tspBarraFerramentas.Name = "tspBarraFerramentas"
        Me.tspBarraFerramentas.Size = New System.Drawing.Size(880, 25)
        Me.tspBarraFerramentas.TabIndex = 60
        Me.tspBarraFerramentas.Text = "Barra de Ferramentas"
        '
        'tspbBarraFerramentasRefazer
        '
        Me.tspbBarraFerramentasRefazer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspbBarraFerramentasRefazer.Image = CType(resources.GetObject("tspbBarraFerramentasRefazer.Image"), System.Drawing.Image)
        Me.tspbBarraFerramentasRefazer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspbBarraFerramentasRefazer.Name = "tspbBarraFerramentasRefazer"
        Me.tspbBarraFerramentasRefazer.Size = New System.Drawing.Size(23, 22)
        Me.tspbBarraFerramentasRefazer.Text = "&Refazer"
        Me.tspbBarraFerramentasRefazer.ToolTipText = "Refazer Ctrl + Y"
        '
        'tspbBarraFerramentasDesfazer
        '
        Me.tspbBarraFerramentasDesfazer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspbBarraFerramentasDesfazer.Image = CType(resources.GetObject("tspbBarraFerramentasDesfazer.Image"), System.Drawing.Image)
        Me.tspbBarraFerramentasDesfazer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspbBarraFerramentasDesfazer.Name = "tspbBarraFerramentasDesfazer"
        Me.tspbBarraFerramentasDesfazer.Size = New System.Drawing.Size(23, 22)
        Me.tspbBarraFerramentasDesfazer.Text = "&Desfazer"
        Me.tspbBarraFerramentasDesfazer.ToolTipText = "Desfazer Crtl + Z"
        '
        'tspbBarraFerramentasSeparador1
        '
        Me.tspbBarraFerramentasSeparador1.Name = "tspbBarraFerramentasSeparador1"
        Me.tspbBarraFerramentasSeparador1.Size = New System.Drawing.Size(6, 25)
        '
        'tspbBarraFerramentasNegrito
        '
        Me.tspbBarraFerramentasNegrito.CheckOnClick = True
        Me.tspbBarraFerramentasNegrito.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tspbBarraFerramentasNegrito.Font = New System.Drawing.Font("Consolas", 11.0!, System.Drawing.FontStyle.Bold)
        Me.tspbBarraFerramentasNegrito.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspbBarraFerramentasNegrito.Name = "tspbBarraFerramentasNegrito"
        Me.tspbBarraFerramentasNegrito.Size = New System.Drawing.Size(23, 22)
        Me.tspbBarraFerramentasNegrito.Text = "N"
        Me.tspbBarraFerramentasNegrito.ToolTipText = "Negrito Ctrl + Shift + N"
        '
        'tspbBarraFerramentasItalico
        '
        Me.tspbBarraFerramentasItalico.CheckOnClick = True
        Me.tspbBarraFerramentasItalico.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tspbBarraFerramentasItalico.Font = New System.Drawing.Font("Consolas", 11.0!, System.Drawing.FontStyle.Italic)
        Me.tspbBarraFerramentasItalico.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspbBarraFerramentasItalico.Name = "tspbBarraFerramentasItalico"
        Me.tspbBarraFerramentasItalico.Size = New System.Drawing.Size(23, 22)
        Me.tspbBarraFerramentasItalico.Text = "I"
        Me.tspbBarraFerramentasItalico.ToolTipText = "Itálico"
        '
        'tspbBarraFerramentasSublinhado
        '
        Me.tspbBarraFerramentasSublinhado.CheckOnClick = True
        Me.tspbBarraFerramentasSublinhado.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tspbBarraFerramentasSublinhado.Font = New System.Drawing.Font("Consolas", 11.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle))
        Me.tspbBarraFerramentasSublinhado.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspbBarraFerramentasSublinhado.Name = "tspbBarraFerramentasSublinhado"
        Me.tspbBarraFerramentasSublinhado.Size = New System.Drawing.Size(23, 22)
        Me.tspbBarraFerramentasSublinhado.Text = "S"
        Me.tspbBarraFerramentasSublinhado.ToolTipText = "Sublinhado"
        '
        'tspbBarraFerramentasSeparador2
        '
        Me.tspbBarraFerramentasSeparador2.Name = "tspbBarraFerramentasSeparador2"
        Me.tspbBarraFerramentasSeparador2.Size = New System.Drawing.Size(6, 25)
        '
        'tspbBarraFerramentasTachado
        '
        Me.tspbBarraFerramentasTachado.CheckOnClick = True
        Me.tspbBarraFerramentasTachado.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tspbBarraFerramentasTachado.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Strikeout, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tspbBarraFerramentasTachado.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspbBarraFerramentasTachado.Name = "tspbBarraFerramentasTachado"
        Me.tspbBarraFerramentasTachado.Size = New System.Drawing.Size(29, 22)
        Me.tspbBarraFerramentasTachado.Text = "abc"
        Me.tspbBarraFerramentasTachado.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tspbBarraFerramentasTachado.ToolTipText = "Tachado"
        '
        'tspbBarraFerramentasSubscrito
        '
        Me.tspbBarraFerramentasSubscrito.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspbBarraFerramentasSubscrito.Image = CType(resources.GetObject("tspbBarraFerramentasSubscrito.Image"), System.Drawing.Image)
        Me.tspbBarraFerramentasSubscrito.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspbBarraFerramentasSubscrito.Name = "tspbBarraFerramentasSubscrito"
        Me.tspbBarraFerramentasSubscrito.Size = New System.Drawing.Size(23, 22)
        Me.tspbBarraFerramentasSubscrito.Text = "Subscrito"
        '
        'tspbBarraFerramentasSobrescrito
        '
        Me.tspbBarraFerramentasSobrescrito.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspbBarraFerramentasSobrescrito.Image = CType(resources.GetObject("tspbBarraFerramentasSobrescrito.Image"), System.Drawing.Image)
        Me.tspbBarraFerramentasSobrescrito.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspbBarraFerramentasSobrescrito.Name = "tspbBarraFerramentasSobrescrito"
        Me.tspbBarraFerramentasSobrescrito.Size = New System.Drawing.Size(23, 22)
        Me.tspbBarraFerramentasSobrescrito.Text = "Sobrescrito"
        '
        'tspbBarraFerramentasSeparador3
        '
        Me.tspbBarraFerramentasSeparador3.Name = "tspbBarraFerramentasSeparador3"
        Me.tspbBarraFerramentasSeparador3.Size = New System.Drawing.Size(6, 25)
        '
        'tspbBarraFerramentasAlinharEsquerda
        '
        Me.tspbBarraFerramentasAlinharEsquerda.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspbBarraFerramentasAlinharEsquerda.Image = CType(resources.GetObject("tspbBarraFerramentasAlinharEsquerda.Image"), System.Drawing.Image)
        Me.tspbBarraFerramentasAlinharEsquerda.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspbBarraFerramentasAlinharEsquerda.Name = "tspbBarraFerramentasAlinharEsquerda"
        Me.tspbBarraFerramentasAlinharEsquerda.Size = New System.Drawing.Size(23, 22)
        Me.tspbBarraFerramentasAlinharEsquerda.Text = "Alinhar o Texto à Esquerda"
        Me.tspbBarraFerramentasAlinharEsquerda.ToolTipText = "Alinhar o Texto à Esquerda"
        '
        'tspbBarraFerramentasCentralizar
        '
        Me.tspbBarraFerramentasCentralizar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspbBarraFerramentasCentralizar.Image = CType(resources.GetObject("tspbBarraFerramentasCentralizar.Image"), System.Drawing.Image)
        Me.tspbBarraFerramentasCentralizar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspbBarraFerramentasCentralizar.Name = "tspbBarraFerramentasCentralizar"
        Me.tspbBarraFerramentasCentralizar.Size = New System.Drawing.Size(23, 22)
        Me.tspbBarraFerramentasCentralizar.Text = "Centrallizar"
        Me.tspbBarraFerramentasCentralizar.ToolTipText = "Centrallizar"
        '
        'tspbBarraFerramentasAlinharDireita
        '
        Me.tspbBarraFerramentasAlinharDireita.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspbBarraFerramentasAlinharDireita.Image = CType(resources.GetObject("tspbBarraFerramentasAlinharDireita.Image"), System.Drawing.Image)
        Me.tspbBarraFerramentasAlinharDireita.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspbBarraFerramentasAlinharDireita.Name = "tspbBarraFerramentasAlinharDireita"
        Me.tspbBarraFerramentasAlinharDireita.Size = New System.Drawing.Size(23, 22)
        Me.tspbBarraFerramentasAlinharDireita.Text = "Alinhar o Texto à Direita"
        Me.tspbBarraFerramentasAlinharDireita.ToolTipText = "Alinhar o Texto à Direita"
        '
        'tspbBarraFerramentasSeparador4
        '
        Me.tspbBarraFerramentasSeparador4.Name = "tspbBarraFerramentasSeparador4"
        Me.tspbBarraFerramentasSeparador4.Size = New System.Drawing.Size(6, 25)
        '
        'tspbBarraFerramentasAumentarFonte
        '
        Me.tspbBarraFerramentasAumentarFonte.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspbBarraFerramentasAumentarFonte.Font = New System.Drawing.Font("Consolas", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tspbBarraFerramentasAumentarFonte.Image = CType(resources.GetObject("tspbBarraFerramentasAumentarFonte.Image"), System.Drawing.Image)
        Me.tspbBarraFerramentasAumentarFonte.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspbBarraFerramentasAumentarFonte.Name = "tspbBarraFerramentasAumentarFonte"
        Me.tspbBarraFerramentasAumentarFonte.Size = New System.Drawing.Size(23, 22)
        Me.tspbBarraFerramentasAumentarFonte.Text = "Aumentar Fonte"
        Me.tspbBarraFerramentasAumentarFonte.ToolTipText = "Aumentar Fonte"
        '
        'tspbBarraFerramentasReduzirFonte
        '
        Me.tspbBarraFerramentasReduzirFonte.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspbBarraFerramentasReduzirFonte.Font = New System.Drawing.Font("Consolas", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tspbBarraFerramentasReduzirFonte.Image = CType(resources.GetObject("tspbBarraFerramentasReduzirFonte.Image"), System.Drawing.Image)
        Me.tspbBarraFerramentasReduzirFonte.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspbBarraFerramentasReduzirFonte.Name = "tspbBarraFerramentasReduzirFonte"
        Me.tspbBarraFerramentasReduzirFonte.Size = New System.Drawing.Size(23, 22)
        Me.tspbBarraFerramentasReduzirFonte.Text = "Reduzir Fonte"
        Me.tspbBarraFerramentasReduzirFonte.ToolTipText = "Reduzir Fonte"
        '
        'tsplBarraFerramentasTamanhoFonte
        '
        Me.tsplBarraFerramentasTamanhoFonte.AutoSize = False
        Me.tsplBarraFerramentasTamanhoFonte.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsplBarraFerramentasTamanhoFonte.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsplBarraFerramentasTamanhoFonte.Name = "tsplBarraFerramentasTamanhoFonte"
        Me.tsplBarraFerramentasTamanhoFonte.Size = New System.Drawing.Size(30, 22)
        Me.tsplBarraFerramentasTamanhoFonte.Text = "9"
        '
        'tspbBarraFerramentasSeparador5
        '
        Me.tspbBarraFerramentasSeparador5.Name = "tspbBarraFerramentasSeparador5"
        Me.tspbBarraFerramentasSeparador5.Size = New System.Drawing.Size(6, 25)
        '
        'tspbBarraFerramentasTextoRealce
        '
        Me.tspbBarraFerramentasTextoRealce.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspbBarraFerramentasTextoRealce.Image = CType(resources.GetObject("tspbBarraFerramentasTextoRealce.Image"), System.Drawing.Image)
        Me.tspbBarraFerramentasTextoRealce.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspbBarraFerramentasTextoRealce.Name = "tspbBarraFerramentasTextoRealce"
        Me.tspbBarraFerramentasTextoRealce.Size = New System.Drawing.Size(23, 22)
        Me.tspbBarraFerramentasTextoRealce.Text = "Realçar Texto"
        Me.tspbBarraFerramentasTextoRealce.ToolTipText = "Realçar Texto"
        '
        'tspbBarraFerramentasTextoCor
        '
        Me.tspbBarraFerramentasTextoCor.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspbBarraFerramentasTextoCor.Image = CType(resources.GetObject("tspbBarraFerramentasTextoCor.Image"), System.Drawing.Image)
        Me.tspbBarraFerramentasTextoCor.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspbBarraFerramentasTextoCor.Name = "tspbBarraFerramentasTextoCor"
        Me.tspbBarraFerramentasTextoCor.Size = New System.Drawing.Size(23, 22)
        Me.tspbBarraFerramentasTextoCor.Text = "Cor do texto"
        Me.tspbBarraFerramentasTextoCor.ToolTipText = "Cor do texto"
        '
        'pnlModeloConclusao
        '
        Me.pnlModeloConclusao.Controls.Add(Me.btnInsereModelosCartas)
        Me.pnlModeloConclusao.Controls.Add(Me.btnNovoModelosCartas)
        Me.pnlModeloConclusao.Controls.Add(Me.btnLimpaModelosCartas)
        Me.pnlModeloConclusao.Controls.Add(Me.btnRecarregaModelosCartas)
        Me.pnlModeloConclusao.Controls.Add(Me.cmbModelos)
        Me.pnlModeloConclusao.Controls.Add(Me.lblModeloCarta)
        Me.pnlModeloConclusao.Controls.Add(Me.dtpConclusao)
        Me.pnlModeloConclusao.Controls.Add(Me.lblConclusao)
        Me.pnlModeloConclusao.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlModeloConclusao.Location = New System.Drawing.Point(0, 547)
        Me.pnlModeloConclusao.Name = "pnlModeloConclusao"
        Me.pnlModeloConclusao.Size = New System.Drawing.Size(880, 28)
        Me.pnlModeloConclusao.TabIndex = 67
        '
        'btnInsereModelosCartas
        '
        Me.btnInsereModelosCartas.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btnInsereModelosCartas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnInsereModelosCartas.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnInsereModelosCartas.Image = My.Resources.Resources.ok_min
        Me.btnInsereModelosCartas.Location = New System.Drawing.Point(592, 3)
        Me.btnInsereModelosCartas.Name = "btnInsereModelosCartas"
        Me.btnInsereModelosCartas.Size = New System.Drawing.Size(23, 23)
        Me.btnInsereModelosCartas.TabIndex = 71
        Me.btnInsereModelosCartas.TabStop = False
        Me.btnInsereModelosCartas.UseVisualStyleBackColor = True
        '
        'btnNovoModelosCartas
        '
        Me.btnNovoModelosCartas.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btnNovoModelosCartas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNovoModelosCartas.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNovoModelosCartas.Image = My.Resources.Resources.add1
        Me.btnNovoModelosCartas.Location = New System.Drawing.Point(643, 3)
        Me.btnNovoModelosCartas.Name = "btnNovoModelosCartas"
        Me.btnNovoModelosCartas.Size = New System.Drawing.Size(23, 23)
        Me.btnNovoModelosCartas.TabIndex = 73
        Me.btnNovoModelosCartas.TabStop = False
        Me.btnNovoModelosCartas.UseVisualStyleBackColor = True
        '
        'btnLimpaModelosCartas
        '
        Me.btnLimpaModelosCartas.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btnLimpaModelosCartas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLimpaModelosCartas.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLimpaModelosCartas.Image = My.Resources.Resources.remove_min
        Me.btnLimpaModelosCartas.Location = New System.Drawing.Point(621, 3)
        Me.btnLimpaModelosCartas.Name = "btnLimpaModelosCartas"
        Me.btnLimpaModelosCartas.Size = New System.Drawing.Size(23, 23)
        Me.btnLimpaModelosCartas.TabIndex = 72
        Me.btnLimpaModelosCartas.TabStop = False
        Me.btnLimpaModelosCartas.UseVisualStyleBackColor = True
        '
        'btnRecarregaModelosCartas
        '
        Me.btnRecarregaModelosCartas.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btnRecarregaModelosCartas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRecarregaModelosCartas.Image = My.Resources.Resources._22
        Me.btnRecarregaModelosCartas.Location = New System.Drawing.Point(570, 3)
        Me.btnRecarregaModelosCartas.Name = "btnRecarregaModelosCartas"
        Me.btnRecarregaModelosCartas.Size = New System.Drawing.Size(23, 23)
        Me.btnRecarregaModelosCartas.TabIndex = 70
        Me.btnRecarregaModelosCartas.UseVisualStyleBackColor = True
        '
        'cmbModelos
        '
        Me.cmbModelos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbModelos.FormattingEnabled = True
        Me.cmbModelos.Location = New System.Drawing.Point(43, 3)
        Me.cmbModelos.Name = "cmbModelos"
        Me.cmbModelos.Size = New System.Drawing.Size(523, 23)
        Me.cmbModelos.TabIndex = 69
        '
        'lblModeloCarta
        '
        Me.lblModeloCarta.AutoSize = True
        Me.lblModeloCarta.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModeloCarta.Location = New System.Drawing.Point(6, 7)
        Me.lblModeloCarta.Name = "lblModeloCarta"
        Me.lblModeloCarta.Size = New System.Drawing.Size(38, 15)
        Me.lblModeloCarta.TabIndex = 68
        Me.lblModeloCarta.Text = "Mod.:"
        '
        'dtpConclusao
        '
        Me.dtpConclusao.CustomFormat = "dd/MM/yyyy HH:mm:ss"
        Me.dtpConclusao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpConclusao.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpConclusao.Location = New System.Drawing.Point(732, 3)
        Me.dtpConclusao.Name = "dtpConclusao"
        Me.dtpConclusao.Size = New System.Drawing.Size(142, 23)
        Me.dtpConclusao.TabIndex = 75
        Me.dtpConclusao.TabStop = False
        '
        'lblConclusao
        '
        Me.lblConclusao.AutoSize = True
        Me.lblConclusao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConclusao.Location = New System.Drawing.Point(666, 7)
        Me.lblConclusao.Name = "lblConclusao"
        Me.lblConclusao.Size = New System.Drawing.Size(66, 15)
        Me.lblConclusao.TabIndex = 74
        Me.lblConclusao.Text = "Conclusão:"
        '
        'cdgCores
        '
        Me.cdgCores.SolidColorOnly = True
        '
        'frmReclamacaoOuvidoriaConclusao
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(880, 575)
        Me.Controls.Add(Me.pnlModeloConclusao)
        Me.Controls.Add(Me.pnlTextoEncerramento)
        Me.Controls.Add(Me.pnlDadosOuvidoria)
        Me.Controls.Add(Me.txtProtocoloSub)
        Me.Controls.Add(Me.txtProtocolo)
        Me.Controls.Add(Me.lblProtocolo)
        Me.Controls.Add(Me.tspMenuSuperior)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmReclamacaoOuvidoriaConclusao"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ouvidoria Conclusão"
        Me.tspMenuSuperior.ResumeLayout(False)
        Me.tspMenuSuperior.PerformLayout()
        Me.pnlDadosOuvidoria.ResumeLayout(False)
        Me.tclOSTextos.ResumeLayout(False)
        Me.tpAnalise.ResumeLayout(False)
        Me.tpAnalise.PerformLayout()
        Me.tpEncaminhamento.ResumeLayout(False)
        Me.tpEncaminhamento.PerformLayout()
        Me.tpOuvidoria.ResumeLayout(False)
        Me.tpOuvidoria.PerformLayout()
        Me.tpOSSolicitacao.ResumeLayout(False)
        Me.tpOSSolicitacao.PerformLayout()
        Me.tcOrdemServico.ResumeLayout(False)
        Me.tpDadosOS.ResumeLayout(False)
        Me.tpDadosOS.PerformLayout()
        Me.tpTextos.ResumeLayout(False)
        Me.tpTextos.PerformLayout()
        Me.tpOSConclusao.ResumeLayout(False)
        Me.tpOSConclusao.PerformLayout()
        Me.tpOSCanceladoReprovado.ResumeLayout(False)
        Me.tpOSCanceladoReprovado.PerformLayout()
        Me.pnlTextoEncerramento.ResumeLayout(False)
        Me.pnlTextoEncerramento.PerformLayout()
        Me.pnlConclusaoProcImprScri.ResumeLayout(False)
        Me.pnlConclusaoProcImprScri.PerformLayout()
        Me.tspBarraFerramentas.ResumeLayout(False)
        Me.tspBarraFerramentas.PerformLayout()
        Me.pnlModeloConclusao.ResumeLayout(False)
        Me.pnlModeloConclusao.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
