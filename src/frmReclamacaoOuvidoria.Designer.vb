Partial Class frmReclamacaoOuvidoria
    Inherits System.Windows.Forms.Form

    'NOTA: o procedimento abaixo é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReclamacaoOuvidoria))
        Me.tspMenuSuperior = New System.Windows.Forms.ToolStrip()
        Me.tsbSalvar = New System.Windows.Forms.ToolStripButton()
        Me.tssSeparador = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbFechar = New System.Windows.Forms.ToolStripButton()
        Me.gbxDetalhesReclamacao = New System.Windows.Forms.GroupBox()
        Me.pnlEleboracao = New System.Windows.Forms.Panel()
        Me.gbxElaboracaoTextos = New System.Windows.Forms.GroupBox()
        Me.lblETPrazo = New System.Windows.Forms.Label()
        Me.dtpPrazo = New System.Windows.Forms.DateTimePicker()
        Me.txtComunicacaoAcao = New System.Windows.Forms.TextBox()
        Me.txtMediacao = New System.Windows.Forms.TextBox()
        Me.txtReclamacao = New System.Windows.Forms.TextBox()
        Me.lblETAcao = New System.Windows.Forms.Label()
        Me.lblETMediacao = New System.Windows.Forms.Label()
        Me.lblETRelato = New System.Windows.Forms.Label()
        Me.pnlDados = New System.Windows.Forms.Panel()
        Me.btnLocalizaProtocoloOs = New System.Windows.Forms.Button()
        Me.rbtSemProtocoloNivelUm = New System.Windows.Forms.RadioButton()
        Me.rbtComProtocolo = New System.Windows.Forms.RadioButton()
        Me.tclOSTextos = New System.Windows.Forms.TabControl()
        Me.tpDados = New System.Windows.Forms.TabPage()
        Me.lblOSSequencia = New System.Windows.Forms.Label()
        Me.txtOSDataReprovada = New System.Windows.Forms.TextBox()
        Me.txtOSDataCancelada = New System.Windows.Forms.TextBox()
        Me.txtOSDataConclusao = New System.Windows.Forms.TextBox()
        Me.txtOSDataSolicitacao = New System.Windows.Forms.TextBox()
        Me.txtZLC = New System.Windows.Forms.TextBox()
        Me.txtOSPrazo = New System.Windows.Forms.TextBox()
        Me.txtOSStatusSub = New System.Windows.Forms.TextBox()
        Me.txtOSStatus = New System.Windows.Forms.TextBox()
        Me.txtOSDescricaoClassComercial = New System.Windows.Forms.TextBox()
        Me.txtOSIdClassComercial = New System.Windows.Forms.TextBox()
        Me.txtOSSequencia = New System.Windows.Forms.TextBox()
        Me.txtOSProtocolo = New System.Windows.Forms.TextBox()
        Me.txtOSProtocoloSub = New System.Windows.Forms.TextBox()
        Me.lblOSSitucao = New System.Windows.Forms.Label()
        Me.lblOSPrazo = New System.Windows.Forms.Label()
        Me.lblZonaLivroConta = New System.Windows.Forms.Label()
        Me.lblOSProtocolo = New System.Windows.Forms.Label()
        Me.btnLocalizaConsumidor = New System.Windows.Forms.Button()
        Me.txtNomeConsumidor = New System.Windows.Forms.TextBox()
        Me.txtIdConsumidor = New System.Windows.Forms.TextBox()
        Me.cmbClassificacaoComercial = New System.Windows.Forms.ComboBox()
        Me.lblNomeConsumidor = New System.Windows.Forms.Label()
        Me.lblCodigoConsumidor = New System.Windows.Forms.Label()
        Me.lblClassificacaoComercial = New System.Windows.Forms.Label()
        Me.lblOSConclusao = New System.Windows.Forms.Label()
        Me.lblOSSolicitacao = New System.Windows.Forms.Label()
        Me.lblOSReprovada = New System.Windows.Forms.Label()
        Me.lblOSCancelado = New System.Windows.Forms.Label()
        Me.lblOSClassificacaoComercial = New System.Windows.Forms.Label()
        Me.tpFeitopor = New System.Windows.Forms.TabPage()
        Me.lblFeitoPorEmailAssunto = New System.Windows.Forms.Label()
        Me.txtFeitoPorEmailAssunto = New System.Windows.Forms.TextBox()
        Me.txtFeitoPorNome = New System.Windows.Forms.TextBox()
        Me.lblFeitoPorNome = New System.Windows.Forms.Label()
        Me.rbtFeitoPorPresencial = New System.Windows.Forms.RadioButton()
        Me.dtpFeitoPorEmail = New System.Windows.Forms.DateTimePicker()
        Me.txtFeitoPorOutros = New System.Windows.Forms.TextBox()
        Me.lblFeitoPorOutros = New System.Windows.Forms.Label()
        Me.txtFeitoPorEmail = New System.Windows.Forms.TextBox()
        Me.lblFeitoPorEmail = New System.Windows.Forms.Label()
        Me.txtFeitoPorTelefone = New System.Windows.Forms.TextBox()
        Me.lblFeitoPorTelefone = New System.Windows.Forms.Label()
        Me.rbtFeitoPorEmail = New System.Windows.Forms.RadioButton()
        Me.rbtFeitoPorTelefone = New System.Windows.Forms.RadioButton()
        Me.rbtFeitoPorOutros = New System.Windows.Forms.RadioButton()
        Me.tpOSSolicitacao = New System.Windows.Forms.TabPage()
        Me.txtOSUsuarioSolicitacao = New System.Windows.Forms.TextBox()
        Me.txtOSAcao = New System.Windows.Forms.TextBox()
        Me.txtOSMediacao = New System.Windows.Forms.TextBox()
        Me.txtOSReclamacao = New System.Windows.Forms.TextBox()
        Me.lblSAcao = New System.Windows.Forms.Label()
        Me.lblSMediacao = New System.Windows.Forms.Label()
        Me.lblSRelato = New System.Windows.Forms.Label()
        Me.tpOSConclusao = New System.Windows.Forms.TabPage()
        Me.txtOSUsuarioConclusao = New System.Windows.Forms.TextBox()
        Me.txtOsConclusaoSituacao = New System.Windows.Forms.TextBox()
        Me.txtOSConclusaoJusitificativa = New System.Windows.Forms.TextBox()
        Me.txtOSConclusaoHistorico = New System.Windows.Forms.TextBox()
        Me.lblCJustificativa = New System.Windows.Forms.Label()
        Me.lblCHistorico = New System.Windows.Forms.Label()
        Me.tpOSCanceladoReprovado = New System.Windows.Forms.TabPage()
        Me.txtOSUsuarioCanceladoReprovado = New System.Windows.Forms.TextBox()
        Me.txtOSMotivoCanceladoReprovado = New System.Windows.Forms.TextBox()
        Me.lblCRMotivo = New System.Windows.Forms.Label()
        Me.pnlOrigem = New System.Windows.Forms.Panel()
        Me.cmbOrigem = New System.Windows.Forms.ComboBox()
        Me.lblDataInclusao = New System.Windows.Forms.Label()
        Me.dtpInclusao = New System.Windows.Forms.DateTimePicker()
        Me.lblOrigem = New System.Windows.Forms.Label()
        Me.txtProtocolo = New System.Windows.Forms.TextBox()
        Me.lblProtocolo = New System.Windows.Forms.Label()
        Me.rbtSemProtocoloComTratativa = New System.Windows.Forms.RadioButton()
        Me.tspMenuSuperior.SuspendLayout()
        Me.gbxDetalhesReclamacao.SuspendLayout()
        Me.pnlEleboracao.SuspendLayout()
        Me.gbxElaboracaoTextos.SuspendLayout()
        Me.pnlDados.SuspendLayout()
        Me.tclOSTextos.SuspendLayout()
        Me.tpDados.SuspendLayout()
        Me.tpFeitopor.SuspendLayout()
        Me.tpOSSolicitacao.SuspendLayout()
        Me.tpOSConclusao.SuspendLayout()
        Me.tpOSCanceladoReprovado.SuspendLayout()
        Me.pnlOrigem.SuspendLayout()
        Me.SuspendLayout()
        '
        'tspMenuSuperior
        '
        Me.tspMenuSuperior.BackColor = System.Drawing.Color.Transparent
        Me.tspMenuSuperior.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.tspMenuSuperior.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSalvar, Me.tssSeparador, Me.tsbFechar})
        Me.tspMenuSuperior.Location = New System.Drawing.Point(0, 0)
        Me.tspMenuSuperior.Name = "tspMenuSuperior"
        Me.tspMenuSuperior.Padding = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.tspMenuSuperior.Size = New System.Drawing.Size(854, 54)
        Me.tspMenuSuperior.TabIndex = 0
        Me.tspMenuSuperior.Text = "Menu Superior"
        '
        'tsbSalvar
        '
        Me.tsbSalvar.Image = My.Resources.Resources.accept
        Me.tsbSalvar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSalvar.Name = "tsbSalvar"
        Me.tsbSalvar.Size = New System.Drawing.Size(42, 51)
        Me.tsbSalvar.Text = "&Salvar"
        Me.tsbSalvar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tssSeparador
        '
        Me.tssSeparador.Name = "tssSeparador"
        Me.tssSeparador.Size = New System.Drawing.Size(6, 54)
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
        'gbxDetalhesReclamacao
        '
        Me.gbxDetalhesReclamacao.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxDetalhesReclamacao.Controls.Add(Me.pnlEleboracao)
        Me.gbxDetalhesReclamacao.Controls.Add(Me.pnlDados)
        Me.gbxDetalhesReclamacao.Controls.Add(Me.pnlOrigem)
        Me.gbxDetalhesReclamacao.Location = New System.Drawing.Point(6, 57)
        Me.gbxDetalhesReclamacao.Name = "gbxDetalhesReclamacao"
        Me.gbxDetalhesReclamacao.Size = New System.Drawing.Size(844, 549)
        Me.gbxDetalhesReclamacao.TabIndex = 3
        Me.gbxDetalhesReclamacao.TabStop = False
        Me.gbxDetalhesReclamacao.Text = "Detalhes da Reclamação"
        '
        'pnlEleboracao
        '
        Me.pnlEleboracao.Controls.Add(Me.gbxElaboracaoTextos)
        Me.pnlEleboracao.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlEleboracao.Location = New System.Drawing.Point(3, 310)
        Me.pnlEleboracao.Name = "pnlEleboracao"
        Me.pnlEleboracao.Size = New System.Drawing.Size(838, 236)
        Me.pnlEleboracao.TabIndex = 75
        '
        'gbxElaboracaoTextos
        '
        Me.gbxElaboracaoTextos.Controls.Add(Me.lblETPrazo)
        Me.gbxElaboracaoTextos.Controls.Add(Me.dtpPrazo)
        Me.gbxElaboracaoTextos.Controls.Add(Me.txtComunicacaoAcao)
        Me.gbxElaboracaoTextos.Controls.Add(Me.txtMediacao)
        Me.gbxElaboracaoTextos.Controls.Add(Me.txtReclamacao)
        Me.gbxElaboracaoTextos.Controls.Add(Me.lblETAcao)
        Me.gbxElaboracaoTextos.Controls.Add(Me.lblETMediacao)
        Me.gbxElaboracaoTextos.Controls.Add(Me.lblETRelato)
        Me.gbxElaboracaoTextos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbxElaboracaoTextos.Location = New System.Drawing.Point(0, 0)
        Me.gbxElaboracaoTextos.Name = "gbxElaboracaoTextos"
        Me.gbxElaboracaoTextos.Size = New System.Drawing.Size(838, 236)
        Me.gbxElaboracaoTextos.TabIndex = 76
        Me.gbxElaboracaoTextos.TabStop = False
        Me.gbxElaboracaoTextos.Text = "Elaboração dos textos"
        '
        'lblETPrazo
        '
        Me.lblETPrazo.AutoSize = True
        Me.lblETPrazo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblETPrazo.Location = New System.Drawing.Point(692, 15)
        Me.lblETPrazo.Name = "lblETPrazo"
        Me.lblETPrazo.Size = New System.Drawing.Size(39, 15)
        Me.lblETPrazo.TabIndex = 77
        Me.lblETPrazo.Text = "Prazo:"
        '
        'dtpPrazo
        '
        Me.dtpPrazo.CustomFormat = "dd/MM/yyyy"
        Me.dtpPrazo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpPrazo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpPrazo.Location = New System.Drawing.Point(731, 11)
        Me.dtpPrazo.Name = "dtpPrazo"
        Me.dtpPrazo.Size = New System.Drawing.Size(101, 23)
        Me.dtpPrazo.TabIndex = 78
        '
        'txtComunicacaoAcao
        '
        Me.txtComunicacaoAcao.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtComunicacaoAcao.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtComunicacaoAcao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComunicacaoAcao.Location = New System.Drawing.Point(559, 37)
        Me.txtComunicacaoAcao.MaxLength = 255
        Me.txtComunicacaoAcao.Multiline = True
        Me.txtComunicacaoAcao.Name = "txtComunicacaoAcao"
        Me.txtComunicacaoAcao.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtComunicacaoAcao.Size = New System.Drawing.Size(275, 193)
        Me.txtComunicacaoAcao.TabIndex = 84
        '
        'txtMediacao
        '
        Me.txtMediacao.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMediacao.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtMediacao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMediacao.Location = New System.Drawing.Point(282, 37)
        Me.txtMediacao.MaxLength = 255
        Me.txtMediacao.Multiline = True
        Me.txtMediacao.Name = "txtMediacao"
        Me.txtMediacao.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtMediacao.Size = New System.Drawing.Size(275, 193)
        Me.txtMediacao.TabIndex = 82
        '
        'txtReclamacao
        '
        Me.txtReclamacao.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtReclamacao.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtReclamacao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReclamacao.Location = New System.Drawing.Point(5, 37)
        Me.txtReclamacao.Multiline = True
        Me.txtReclamacao.Name = "txtReclamacao"
        Me.txtReclamacao.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtReclamacao.Size = New System.Drawing.Size(275, 193)
        Me.txtReclamacao.TabIndex = 80
        Me.txtReclamacao.UseSystemPasswordChar = True
        '
        'lblETAcao
        '
        Me.lblETAcao.AutoSize = True
        Me.lblETAcao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblETAcao.Location = New System.Drawing.Point(559, 19)
        Me.lblETAcao.Name = "lblETAcao"
        Me.lblETAcao.Size = New System.Drawing.Size(37, 15)
        Me.lblETAcao.TabIndex = 83
        Me.lblETAcao.Text = "Ação:"
        '
        'lblETMediacao
        '
        Me.lblETMediacao.AutoSize = True
        Me.lblETMediacao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblETMediacao.Location = New System.Drawing.Point(282, 19)
        Me.lblETMediacao.Name = "lblETMediacao"
        Me.lblETMediacao.Size = New System.Drawing.Size(62, 15)
        Me.lblETMediacao.TabIndex = 81
        Me.lblETMediacao.Text = "Mediação:"
        '
        'lblETRelato
        '
        Me.lblETRelato.AutoSize = True
        Me.lblETRelato.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblETRelato.Location = New System.Drawing.Point(5, 19)
        Me.lblETRelato.Name = "lblETRelato"
        Me.lblETRelato.Size = New System.Drawing.Size(43, 15)
        Me.lblETRelato.TabIndex = 79
        Me.lblETRelato.Text = "Relato:"
        '
        'pnlDados
        '
        Me.pnlDados.Controls.Add(Me.rbtSemProtocoloComTratativa)
        Me.pnlDados.Controls.Add(Me.btnLocalizaProtocoloOs)
        Me.pnlDados.Controls.Add(Me.rbtSemProtocoloNivelUm)
        Me.pnlDados.Controls.Add(Me.rbtComProtocolo)
        Me.pnlDados.Controls.Add(Me.tclOSTextos)
        Me.pnlDados.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlDados.Location = New System.Drawing.Point(3, 45)
        Me.pnlDados.Name = "pnlDados"
        Me.pnlDados.Size = New System.Drawing.Size(838, 265)
        Me.pnlDados.TabIndex = 9
        '
        'btnLocalizaProtocoloOs
        '
        Me.btnLocalizaProtocoloOs.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLocalizaProtocoloOs.Image = CType(resources.GetObject("btnLocalizaProtocoloOs.Image"), System.Drawing.Image)
        Me.btnLocalizaProtocoloOs.Location = New System.Drawing.Point(236, 8)
        Me.btnLocalizaProtocoloOs.Name = "btnLocalizaProtocoloOs"
        Me.btnLocalizaProtocoloOs.Size = New System.Drawing.Size(24, 25)
        Me.btnLocalizaProtocoloOs.TabIndex = 11
        Me.btnLocalizaProtocoloOs.TabStop = False
        Me.btnLocalizaProtocoloOs.UseVisualStyleBackColor = True
        '
        'rbtSemProtocoloNivelUm
        '
        Me.rbtSemProtocoloNivelUm.AutoSize = True
        Me.rbtSemProtocoloNivelUm.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtSemProtocoloNivelUm.Location = New System.Drawing.Point(285, 11)
        Me.rbtSemProtocoloNivelUm.Name = "rbtSemProtocoloNivelUm"
        Me.rbtSemProtocoloNivelUm.Size = New System.Drawing.Size(316, 19)
        Me.rbtSemProtocoloNivelUm.TabIndex = 12
        Me.rbtSemProtocoloNivelUm.Text = "Encaminhar Direto ao Setor de Atendimento Comercial"
        Me.rbtSemProtocoloNivelUm.UseVisualStyleBackColor = True
        '
        'rbtComProtocolo
        '
        Me.rbtComProtocolo.AutoSize = True
        Me.rbtComProtocolo.Checked = True
        Me.rbtComProtocolo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtComProtocolo.Location = New System.Drawing.Point(35, 11)
        Me.rbtComProtocolo.Name = "rbtComProtocolo"
        Me.rbtComProtocolo.Size = New System.Drawing.Size(201, 19)
        Me.rbtComProtocolo.TabIndex = 10
        Me.rbtComProtocolo.TabStop = True
        Me.rbtComProtocolo.Text = "Com Protocolo de Atendimento"
        Me.rbtComProtocolo.UseVisualStyleBackColor = True
        '
        'tclOSTextos
        '
        Me.tclOSTextos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tclOSTextos.Controls.Add(Me.tpDados)
        Me.tclOSTextos.Controls.Add(Me.tpFeitopor)
        Me.tclOSTextos.Controls.Add(Me.tpOSSolicitacao)
        Me.tclOSTextos.Controls.Add(Me.tpOSConclusao)
        Me.tclOSTextos.Controls.Add(Me.tpOSCanceladoReprovado)
        Me.tclOSTextos.Location = New System.Drawing.Point(0, 36)
        Me.tclOSTextos.Name = "tclOSTextos"
        Me.tclOSTextos.SelectedIndex = 0
        Me.tclOSTextos.Size = New System.Drawing.Size(838, 224)
        Me.tclOSTextos.TabIndex = 13
        '
        'tpDados
        '
        Me.tpDados.BackColor = System.Drawing.SystemColors.Control
        Me.tpDados.Controls.Add(Me.lblOSSequencia)
        Me.tpDados.Controls.Add(Me.txtOSDataReprovada)
        Me.tpDados.Controls.Add(Me.txtOSDataCancelada)
        Me.tpDados.Controls.Add(Me.txtOSDataConclusao)
        Me.tpDados.Controls.Add(Me.txtOSDataSolicitacao)
        Me.tpDados.Controls.Add(Me.txtZLC)
        Me.tpDados.Controls.Add(Me.txtOSPrazo)
        Me.tpDados.Controls.Add(Me.txtOSStatusSub)
        Me.tpDados.Controls.Add(Me.txtOSStatus)
        Me.tpDados.Controls.Add(Me.txtOSDescricaoClassComercial)
        Me.tpDados.Controls.Add(Me.txtOSIdClassComercial)
        Me.tpDados.Controls.Add(Me.txtOSSequencia)
        Me.tpDados.Controls.Add(Me.txtOSProtocolo)
        Me.tpDados.Controls.Add(Me.txtOSProtocoloSub)
        Me.tpDados.Controls.Add(Me.lblOSSitucao)
        Me.tpDados.Controls.Add(Me.lblOSPrazo)
        Me.tpDados.Controls.Add(Me.lblZonaLivroConta)
        Me.tpDados.Controls.Add(Me.lblOSProtocolo)
        Me.tpDados.Controls.Add(Me.btnLocalizaConsumidor)
        Me.tpDados.Controls.Add(Me.txtNomeConsumidor)
        Me.tpDados.Controls.Add(Me.txtIdConsumidor)
        Me.tpDados.Controls.Add(Me.cmbClassificacaoComercial)
        Me.tpDados.Controls.Add(Me.lblNomeConsumidor)
        Me.tpDados.Controls.Add(Me.lblCodigoConsumidor)
        Me.tpDados.Controls.Add(Me.lblClassificacaoComercial)
        Me.tpDados.Controls.Add(Me.lblOSConclusao)
        Me.tpDados.Controls.Add(Me.lblOSSolicitacao)
        Me.tpDados.Controls.Add(Me.lblOSReprovada)
        Me.tpDados.Controls.Add(Me.lblOSCancelado)
        Me.tpDados.Controls.Add(Me.lblOSClassificacaoComercial)
        Me.tpDados.Location = New System.Drawing.Point(4, 24)
        Me.tpDados.Name = "tpDados"
        Me.tpDados.Padding = New System.Windows.Forms.Padding(3)
        Me.tpDados.Size = New System.Drawing.Size(830, 196)
        Me.tpDados.TabIndex = 0
        Me.tpDados.Text = "Dados O.S./Reclamação"
        '
        'lblOSSequencia
        '
        Me.lblOSSequencia.AutoSize = True
        Me.lblOSSequencia.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOSSequencia.Location = New System.Drawing.Point(236, 10)
        Me.lblOSSequencia.Name = "lblOSSequencia"
        Me.lblOSSequencia.Size = New System.Drawing.Size(64, 15)
        Me.lblOSSequencia.TabIndex = 17
        Me.lblOSSequencia.Text = "Sequência:"
        '
        'txtOSDataReprovada
        '
        Me.txtOSDataReprovada.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOSDataReprovada.Location = New System.Drawing.Point(713, 164)
        Me.txtOSDataReprovada.Name = "txtOSDataReprovada"
        Me.txtOSDataReprovada.ReadOnly = True
        Me.txtOSDataReprovada.Size = New System.Drawing.Size(111, 23)
        Me.txtOSDataReprovada.TabIndex = 43
        Me.txtOSDataReprovada.TabStop = False
        Me.txtOSDataReprovada.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtOSDataCancelada
        '
        Me.txtOSDataCancelada.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOSDataCancelada.Location = New System.Drawing.Point(713, 118)
        Me.txtOSDataCancelada.Name = "txtOSDataCancelada"
        Me.txtOSDataCancelada.ReadOnly = True
        Me.txtOSDataCancelada.Size = New System.Drawing.Size(111, 23)
        Me.txtOSDataCancelada.TabIndex = 39
        Me.txtOSDataCancelada.TabStop = False
        Me.txtOSDataCancelada.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtOSDataConclusao
        '
        Me.txtOSDataConclusao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOSDataConclusao.Location = New System.Drawing.Point(713, 74)
        Me.txtOSDataConclusao.Name = "txtOSDataConclusao"
        Me.txtOSDataConclusao.ReadOnly = True
        Me.txtOSDataConclusao.Size = New System.Drawing.Size(111, 23)
        Me.txtOSDataConclusao.TabIndex = 30
        Me.txtOSDataConclusao.TabStop = False
        Me.txtOSDataConclusao.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtOSDataSolicitacao
        '
        Me.txtOSDataSolicitacao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOSDataSolicitacao.Location = New System.Drawing.Point(713, 28)
        Me.txtOSDataSolicitacao.Name = "txtOSDataSolicitacao"
        Me.txtOSDataSolicitacao.ReadOnly = True
        Me.txtOSDataSolicitacao.Size = New System.Drawing.Size(111, 23)
        Me.txtOSDataSolicitacao.TabIndex = 25
        Me.txtOSDataSolicitacao.TabStop = False
        Me.txtOSDataSolicitacao.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtZLC
        '
        Me.txtZLC.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtZLC.Location = New System.Drawing.Point(613, 118)
        Me.txtZLC.Name = "txtZLC"
        Me.txtZLC.ReadOnly = True
        Me.txtZLC.Size = New System.Drawing.Size(81, 23)
        Me.txtZLC.TabIndex = 37
        Me.txtZLC.TabStop = False
        '
        'txtOSPrazo
        '
        Me.txtOSPrazo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOSPrazo.Location = New System.Drawing.Point(627, 28)
        Me.txtOSPrazo.Name = "txtOSPrazo"
        Me.txtOSPrazo.ReadOnly = True
        Me.txtOSPrazo.Size = New System.Drawing.Size(55, 23)
        Me.txtOSPrazo.TabIndex = 23
        Me.txtOSPrazo.TabStop = False
        Me.txtOSPrazo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtOSStatusSub
        '
        Me.txtOSStatusSub.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOSStatusSub.Location = New System.Drawing.Point(524, 28)
        Me.txtOSStatusSub.Name = "txtOSStatusSub"
        Me.txtOSStatusSub.ReadOnly = True
        Me.txtOSStatusSub.Size = New System.Drawing.Size(97, 23)
        Me.txtOSStatusSub.TabIndex = 21
        Me.txtOSStatusSub.TabStop = False
        '
        'txtOSStatus
        '
        Me.txtOSStatus.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOSStatus.Location = New System.Drawing.Point(427, 28)
        Me.txtOSStatus.Name = "txtOSStatus"
        Me.txtOSStatus.ReadOnly = True
        Me.txtOSStatus.Size = New System.Drawing.Size(97, 23)
        Me.txtOSStatus.TabIndex = 20
        Me.txtOSStatus.TabStop = False
        '
        'txtOSDescricaoClassComercial
        '
        Me.txtOSDescricaoClassComercial.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOSDescricaoClassComercial.Location = New System.Drawing.Point(86, 74)
        Me.txtOSDescricaoClassComercial.Name = "txtOSDescricaoClassComercial"
        Me.txtOSDescricaoClassComercial.ReadOnly = True
        Me.txtOSDescricaoClassComercial.Size = New System.Drawing.Size(592, 23)
        Me.txtOSDescricaoClassComercial.TabIndex = 28
        Me.txtOSDescricaoClassComercial.TabStop = False
        '
        'txtOSIdClassComercial
        '
        Me.txtOSIdClassComercial.AccessibleDescription = "Código da Classificação Comercial"
        Me.txtOSIdClassComercial.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOSIdClassComercial.Location = New System.Drawing.Point(4, 74)
        Me.txtOSIdClassComercial.Name = "txtOSIdClassComercial"
        Me.txtOSIdClassComercial.ReadOnly = True
        Me.txtOSIdClassComercial.Size = New System.Drawing.Size(81, 23)
        Me.txtOSIdClassComercial.TabIndex = 27
        Me.txtOSIdClassComercial.TabStop = False
        Me.txtOSIdClassComercial.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtOSSequencia
        '
        Me.txtOSSequencia.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOSSequencia.Location = New System.Drawing.Point(239, 28)
        Me.txtOSSequencia.Name = "txtOSSequencia"
        Me.txtOSSequencia.ReadOnly = True
        Me.txtOSSequencia.Size = New System.Drawing.Size(88, 23)
        Me.txtOSSequencia.TabIndex = 18
        Me.txtOSSequencia.TabStop = False
        Me.txtOSSequencia.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtOSProtocolo
        '
        Me.txtOSProtocolo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOSProtocolo.Location = New System.Drawing.Point(4, 28)
        Me.txtOSProtocolo.Name = "txtOSProtocolo"
        Me.txtOSProtocolo.ReadOnly = True
        Me.txtOSProtocolo.Size = New System.Drawing.Size(110, 23)
        Me.txtOSProtocolo.TabIndex = 15
        Me.txtOSProtocolo.TabStop = False
        Me.txtOSProtocolo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtOSProtocoloSub
        '
        Me.txtOSProtocoloSub.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOSProtocoloSub.Location = New System.Drawing.Point(114, 28)
        Me.txtOSProtocoloSub.Name = "txtOSProtocoloSub"
        Me.txtOSProtocoloSub.ReadOnly = True
        Me.txtOSProtocoloSub.Size = New System.Drawing.Size(20, 23)
        Me.txtOSProtocoloSub.TabIndex = 16
        Me.txtOSProtocoloSub.TabStop = False
        Me.txtOSProtocoloSub.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblOSSitucao
        '
        Me.lblOSSitucao.AutoSize = True
        Me.lblOSSitucao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOSSitucao.Location = New System.Drawing.Point(424, 10)
        Me.lblOSSitucao.Name = "lblOSSitucao"
        Me.lblOSSitucao.Size = New System.Drawing.Size(55, 15)
        Me.lblOSSitucao.TabIndex = 19
        Me.lblOSSitucao.Text = "Situação:"
        '
        'lblOSPrazo
        '
        Me.lblOSPrazo.AutoSize = True
        Me.lblOSPrazo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOSPrazo.Location = New System.Drawing.Point(624, 10)
        Me.lblOSPrazo.Name = "lblOSPrazo"
        Me.lblOSPrazo.Size = New System.Drawing.Size(39, 15)
        Me.lblOSPrazo.TabIndex = 22
        Me.lblOSPrazo.Text = "Prazo:"
        '
        'lblZonaLivroConta
        '
        Me.lblZonaLivroConta.AutoSize = True
        Me.lblZonaLivroConta.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblZonaLivroConta.Location = New System.Drawing.Point(613, 100)
        Me.lblZonaLivroConta.Name = "lblZonaLivroConta"
        Me.lblZonaLivroConta.Size = New System.Drawing.Size(40, 15)
        Me.lblZonaLivroConta.TabIndex = 36
        Me.lblZonaLivroConta.Text = "Z.L.C.:"
        '
        'lblOSProtocolo
        '
        Me.lblOSProtocolo.AutoSize = True
        Me.lblOSProtocolo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOSProtocolo.Location = New System.Drawing.Point(4, 10)
        Me.lblOSProtocolo.Name = "lblOSProtocolo"
        Me.lblOSProtocolo.Size = New System.Drawing.Size(62, 15)
        Me.lblOSProtocolo.TabIndex = 14
        Me.lblOSProtocolo.Text = "Protocolo:"
        '
        'btnLocalizaConsumidor
        '
        Me.btnLocalizaConsumidor.Enabled = False
        Me.btnLocalizaConsumidor.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLocalizaConsumidor.Image = CType(resources.GetObject("btnLocalizaConsumidor.Image"), System.Drawing.Image)
        Me.btnLocalizaConsumidor.Location = New System.Drawing.Point(75, 117)
        Me.btnLocalizaConsumidor.Name = "btnLocalizaConsumidor"
        Me.btnLocalizaConsumidor.Size = New System.Drawing.Size(24, 25)
        Me.btnLocalizaConsumidor.TabIndex = 33
        Me.btnLocalizaConsumidor.TabStop = False
        Me.btnLocalizaConsumidor.UseVisualStyleBackColor = True
        '
        'txtNomeConsumidor
        '
        Me.txtNomeConsumidor.AccessibleDescription = "Nome"
        Me.txtNomeConsumidor.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNomeConsumidor.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomeConsumidor.Location = New System.Drawing.Point(99, 118)
        Me.txtNomeConsumidor.Name = "txtNomeConsumidor"
        Me.txtNomeConsumidor.ReadOnly = True
        Me.txtNomeConsumidor.Size = New System.Drawing.Size(514, 23)
        Me.txtNomeConsumidor.TabIndex = 35
        Me.txtNomeConsumidor.TabStop = False
        '
        'txtIdConsumidor
        '
        Me.txtIdConsumidor.AccessibleDescription = "Código do Consumidor"
        Me.txtIdConsumidor.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIdConsumidor.Location = New System.Drawing.Point(4, 118)
        Me.txtIdConsumidor.MaxLength = 5
        Me.txtIdConsumidor.Name = "txtIdConsumidor"
        Me.txtIdConsumidor.ReadOnly = True
        Me.txtIdConsumidor.Size = New System.Drawing.Size(71, 23)
        Me.txtIdConsumidor.TabIndex = 32
        Me.txtIdConsumidor.TabStop = False
        Me.txtIdConsumidor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmbClassificacaoComercial
        '
        Me.cmbClassificacaoComercial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbClassificacaoComercial.Enabled = False
        Me.cmbClassificacaoComercial.FormattingEnabled = True
        Me.cmbClassificacaoComercial.Location = New System.Drawing.Point(4, 164)
        Me.cmbClassificacaoComercial.Name = "cmbClassificacaoComercial"
        Me.cmbClassificacaoComercial.Size = New System.Drawing.Size(613, 23)
        Me.cmbClassificacaoComercial.TabIndex = 41
        '
        'lblNomeConsumidor
        '
        Me.lblNomeConsumidor.AutoSize = True
        Me.lblNomeConsumidor.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomeConsumidor.Location = New System.Drawing.Point(99, 100)
        Me.lblNomeConsumidor.Name = "lblNomeConsumidor"
        Me.lblNomeConsumidor.Size = New System.Drawing.Size(43, 15)
        Me.lblNomeConsumidor.TabIndex = 34
        Me.lblNomeConsumidor.Text = "Nome:"
        '
        'lblCodigoConsumidor
        '
        Me.lblCodigoConsumidor.AutoSize = True
        Me.lblCodigoConsumidor.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCodigoConsumidor.Location = New System.Drawing.Point(4, 100)
        Me.lblCodigoConsumidor.Name = "lblCodigoConsumidor"
        Me.lblCodigoConsumidor.Size = New System.Drawing.Size(76, 15)
        Me.lblCodigoConsumidor.TabIndex = 31
        Me.lblCodigoConsumidor.Text = "Consumidor:"
        '
        'lblClassificacaoComercial
        '
        Me.lblClassificacaoComercial.AutoSize = True
        Me.lblClassificacaoComercial.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClassificacaoComercial.Location = New System.Drawing.Point(4, 146)
        Me.lblClassificacaoComercial.Name = "lblClassificacaoComercial"
        Me.lblClassificacaoComercial.Size = New System.Drawing.Size(133, 15)
        Me.lblClassificacaoComercial.TabIndex = 40
        Me.lblClassificacaoComercial.Text = "Classificação Ouvidoria:"
        '
        'lblOSConclusao
        '
        Me.lblOSConclusao.AutoSize = True
        Me.lblOSConclusao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOSConclusao.Location = New System.Drawing.Point(713, 56)
        Me.lblOSConclusao.Name = "lblOSConclusao"
        Me.lblOSConclusao.Size = New System.Drawing.Size(66, 15)
        Me.lblOSConclusao.TabIndex = 29
        Me.lblOSConclusao.Text = "Conclusão:"
        '
        'lblOSSolicitacao
        '
        Me.lblOSSolicitacao.AutoSize = True
        Me.lblOSSolicitacao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOSSolicitacao.Location = New System.Drawing.Point(713, 10)
        Me.lblOSSolicitacao.Name = "lblOSSolicitacao"
        Me.lblOSSolicitacao.Size = New System.Drawing.Size(67, 15)
        Me.lblOSSolicitacao.TabIndex = 24
        Me.lblOSSolicitacao.Text = "Solicitação:"
        '
        'lblOSReprovada
        '
        Me.lblOSReprovada.AutoSize = True
        Me.lblOSReprovada.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOSReprovada.Location = New System.Drawing.Point(713, 146)
        Me.lblOSReprovada.Name = "lblOSReprovada"
        Me.lblOSReprovada.Size = New System.Drawing.Size(66, 15)
        Me.lblOSReprovada.TabIndex = 42
        Me.lblOSReprovada.Text = "Reprovada:"
        '
        'lblOSCancelado
        '
        Me.lblOSCancelado.AutoSize = True
        Me.lblOSCancelado.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOSCancelado.Location = New System.Drawing.Point(713, 100)
        Me.lblOSCancelado.Name = "lblOSCancelado"
        Me.lblOSCancelado.Size = New System.Drawing.Size(66, 15)
        Me.lblOSCancelado.TabIndex = 38
        Me.lblOSCancelado.Text = "Cancelado:"
        '
        'lblOSClassificacaoComercial
        '
        Me.lblOSClassificacaoComercial.AutoSize = True
        Me.lblOSClassificacaoComercial.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOSClassificacaoComercial.Location = New System.Drawing.Point(4, 56)
        Me.lblOSClassificacaoComercial.Name = "lblOSClassificacaoComercial"
        Me.lblOSClassificacaoComercial.Size = New System.Drawing.Size(244, 15)
        Me.lblOSClassificacaoComercial.TabIndex = 26
        Me.lblOSClassificacaoComercial.Text = "Classificação Comerical da O.S./Reclamação:"
        '
        'tpFeitopor
        '
        Me.tpFeitopor.BackColor = System.Drawing.SystemColors.Control
        Me.tpFeitopor.Controls.Add(Me.lblFeitoPorEmailAssunto)
        Me.tpFeitopor.Controls.Add(Me.txtFeitoPorEmailAssunto)
        Me.tpFeitopor.Controls.Add(Me.txtFeitoPorNome)
        Me.tpFeitopor.Controls.Add(Me.lblFeitoPorNome)
        Me.tpFeitopor.Controls.Add(Me.rbtFeitoPorPresencial)
        Me.tpFeitopor.Controls.Add(Me.dtpFeitoPorEmail)
        Me.tpFeitopor.Controls.Add(Me.txtFeitoPorOutros)
        Me.tpFeitopor.Controls.Add(Me.lblFeitoPorOutros)
        Me.tpFeitopor.Controls.Add(Me.txtFeitoPorEmail)
        Me.tpFeitopor.Controls.Add(Me.lblFeitoPorEmail)
        Me.tpFeitopor.Controls.Add(Me.txtFeitoPorTelefone)
        Me.tpFeitopor.Controls.Add(Me.lblFeitoPorTelefone)
        Me.tpFeitopor.Controls.Add(Me.rbtFeitoPorEmail)
        Me.tpFeitopor.Controls.Add(Me.rbtFeitoPorTelefone)
        Me.tpFeitopor.Controls.Add(Me.rbtFeitoPorOutros)
        Me.tpFeitopor.Location = New System.Drawing.Point(4, 24)
        Me.tpFeitopor.Name = "tpFeitopor"
        Me.tpFeitopor.Padding = New System.Windows.Forms.Padding(3)
        Me.tpFeitopor.Size = New System.Drawing.Size(830, 196)
        Me.tpFeitopor.TabIndex = 1
        Me.tpFeitopor.Text = "Feito por..."
        '
        'lblFeitoPorEmailAssunto
        '
        Me.lblFeitoPorEmailAssunto.AutoSize = True
        Me.lblFeitoPorEmailAssunto.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFeitoPorEmailAssunto.Location = New System.Drawing.Point(138, 154)
        Me.lblFeitoPorEmailAssunto.Name = "lblFeitoPorEmailAssunto"
        Me.lblFeitoPorEmailAssunto.Size = New System.Drawing.Size(53, 15)
        Me.lblFeitoPorEmailAssunto.TabIndex = 57
        Me.lblFeitoPorEmailAssunto.Text = "Assunto:"
        '
        'txtFeitoPorEmailAssunto
        '
        Me.txtFeitoPorEmailAssunto.AccessibleDescription = "Email"
        Me.txtFeitoPorEmailAssunto.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtFeitoPorEmailAssunto.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFeitoPorEmailAssunto.Location = New System.Drawing.Point(197, 151)
        Me.txtFeitoPorEmailAssunto.Name = "txtFeitoPorEmailAssunto"
        Me.txtFeitoPorEmailAssunto.Size = New System.Drawing.Size(627, 23)
        Me.txtFeitoPorEmailAssunto.TabIndex = 58
        '
        'txtFeitoPorNome
        '
        Me.txtFeitoPorNome.AccessibleDescription = "Observação"
        Me.txtFeitoPorNome.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtFeitoPorNome.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFeitoPorNome.Location = New System.Drawing.Point(197, 52)
        Me.txtFeitoPorNome.Name = "txtFeitoPorNome"
        Me.txtFeitoPorNome.Size = New System.Drawing.Size(627, 23)
        Me.txtFeitoPorNome.TabIndex = 49
        '
        'lblFeitoPorNome
        '
        Me.lblFeitoPorNome.AutoSize = True
        Me.lblFeitoPorNome.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFeitoPorNome.Location = New System.Drawing.Point(148, 56)
        Me.lblFeitoPorNome.Name = "lblFeitoPorNome"
        Me.lblFeitoPorNome.Size = New System.Drawing.Size(43, 15)
        Me.lblFeitoPorNome.TabIndex = 48
        Me.lblFeitoPorNome.Text = "Nome:"
        '
        'rbtFeitoPorPresencial
        '
        Me.rbtFeitoPorPresencial.AutoSize = True
        Me.rbtFeitoPorPresencial.Location = New System.Drawing.Point(14, 54)
        Me.rbtFeitoPorPresencial.Name = "rbtFeitoPorPresencial"
        Me.rbtFeitoPorPresencial.Size = New System.Drawing.Size(78, 19)
        Me.rbtFeitoPorPresencial.TabIndex = 47
        Me.rbtFeitoPorPresencial.Text = "Presencial"
        Me.rbtFeitoPorPresencial.UseVisualStyleBackColor = True
        '
        'dtpFeitoPorEmail
        '
        Me.dtpFeitoPorEmail.CustomFormat = "dd/MM/yyyy"
        Me.dtpFeitoPorEmail.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpFeitoPorEmail.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFeitoPorEmail.Location = New System.Drawing.Point(723, 118)
        Me.dtpFeitoPorEmail.Name = "dtpFeitoPorEmail"
        Me.dtpFeitoPorEmail.Size = New System.Drawing.Size(101, 23)
        Me.dtpFeitoPorEmail.TabIndex = 56
        '
        'txtFeitoPorOutros
        '
        Me.txtFeitoPorOutros.AccessibleDescription = "Observação"
        Me.txtFeitoPorOutros.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtFeitoPorOutros.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFeitoPorOutros.Location = New System.Drawing.Point(197, 19)
        Me.txtFeitoPorOutros.Name = "txtFeitoPorOutros"
        Me.txtFeitoPorOutros.Size = New System.Drawing.Size(627, 23)
        Me.txtFeitoPorOutros.TabIndex = 46
        '
        'lblFeitoPorOutros
        '
        Me.lblFeitoPorOutros.AutoSize = True
        Me.lblFeitoPorOutros.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFeitoPorOutros.Location = New System.Drawing.Point(157, 23)
        Me.lblFeitoPorOutros.Name = "lblFeitoPorOutros"
        Me.lblFeitoPorOutros.Size = New System.Drawing.Size(34, 15)
        Me.lblFeitoPorOutros.TabIndex = 45
        Me.lblFeitoPorOutros.Text = "Obs.:"
        '
        'txtFeitoPorEmail
        '
        Me.txtFeitoPorEmail.AccessibleDescription = "Email"
        Me.txtFeitoPorEmail.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtFeitoPorEmail.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFeitoPorEmail.Location = New System.Drawing.Point(197, 118)
        Me.txtFeitoPorEmail.Name = "txtFeitoPorEmail"
        Me.txtFeitoPorEmail.Size = New System.Drawing.Size(520, 23)
        Me.txtFeitoPorEmail.TabIndex = 55
        '
        'lblFeitoPorEmail
        '
        Me.lblFeitoPorEmail.AutoSize = True
        Me.lblFeitoPorEmail.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFeitoPorEmail.Location = New System.Drawing.Point(147, 122)
        Me.lblFeitoPorEmail.Name = "lblFeitoPorEmail"
        Me.lblFeitoPorEmail.Size = New System.Drawing.Size(44, 15)
        Me.lblFeitoPorEmail.TabIndex = 54
        Me.lblFeitoPorEmail.Text = "E-mail:"
        '
        'txtFeitoPorTelefone
        '
        Me.txtFeitoPorTelefone.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFeitoPorTelefone.Location = New System.Drawing.Point(197, 85)
        Me.txtFeitoPorTelefone.Name = "txtFeitoPorTelefone"
        Me.txtFeitoPorTelefone.Size = New System.Drawing.Size(100, 23)
        Me.txtFeitoPorTelefone.TabIndex = 52
        '
        'lblFeitoPorTelefone
        '
        Me.lblFeitoPorTelefone.AutoSize = True
        Me.lblFeitoPorTelefone.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFeitoPorTelefone.Location = New System.Drawing.Point(135, 89)
        Me.lblFeitoPorTelefone.Name = "lblFeitoPorTelefone"
        Me.lblFeitoPorTelefone.Size = New System.Drawing.Size(56, 15)
        Me.lblFeitoPorTelefone.TabIndex = 51
        Me.lblFeitoPorTelefone.Text = "Telefone:"
        '
        'rbtFeitoPorEmail
        '
        Me.rbtFeitoPorEmail.AutoSize = True
        Me.rbtFeitoPorEmail.Location = New System.Drawing.Point(14, 120)
        Me.rbtFeitoPorEmail.Name = "rbtFeitoPorEmail"
        Me.rbtFeitoPorEmail.Size = New System.Drawing.Size(59, 19)
        Me.rbtFeitoPorEmail.TabIndex = 53
        Me.rbtFeitoPorEmail.Text = "E-Mail"
        Me.rbtFeitoPorEmail.UseVisualStyleBackColor = True
        '
        'rbtFeitoPorTelefone
        '
        Me.rbtFeitoPorTelefone.AutoSize = True
        Me.rbtFeitoPorTelefone.Location = New System.Drawing.Point(14, 87)
        Me.rbtFeitoPorTelefone.Name = "rbtFeitoPorTelefone"
        Me.rbtFeitoPorTelefone.Size = New System.Drawing.Size(71, 19)
        Me.rbtFeitoPorTelefone.TabIndex = 50
        Me.rbtFeitoPorTelefone.Text = "Telefone"
        Me.rbtFeitoPorTelefone.UseVisualStyleBackColor = True
        '
        'rbtFeitoPorOutros
        '
        Me.rbtFeitoPorOutros.AutoSize = True
        Me.rbtFeitoPorOutros.Checked = True
        Me.rbtFeitoPorOutros.Location = New System.Drawing.Point(14, 21)
        Me.rbtFeitoPorOutros.Name = "rbtFeitoPorOutros"
        Me.rbtFeitoPorOutros.Size = New System.Drawing.Size(61, 19)
        Me.rbtFeitoPorOutros.TabIndex = 44
        Me.rbtFeitoPorOutros.TabStop = True
        Me.rbtFeitoPorOutros.Text = "Outros"
        Me.rbtFeitoPorOutros.UseVisualStyleBackColor = True
        '
        'tpOSSolicitacao
        '
        Me.tpOSSolicitacao.BackColor = System.Drawing.SystemColors.Control
        Me.tpOSSolicitacao.Controls.Add(Me.txtOSUsuarioSolicitacao)
        Me.tpOSSolicitacao.Controls.Add(Me.txtOSAcao)
        Me.tpOSSolicitacao.Controls.Add(Me.txtOSMediacao)
        Me.tpOSSolicitacao.Controls.Add(Me.txtOSReclamacao)
        Me.tpOSSolicitacao.Controls.Add(Me.lblSAcao)
        Me.tpOSSolicitacao.Controls.Add(Me.lblSMediacao)
        Me.tpOSSolicitacao.Controls.Add(Me.lblSRelato)
        Me.tpOSSolicitacao.Location = New System.Drawing.Point(4, 24)
        Me.tpOSSolicitacao.Name = "tpOSSolicitacao"
        Me.tpOSSolicitacao.Padding = New System.Windows.Forms.Padding(3)
        Me.tpOSSolicitacao.Size = New System.Drawing.Size(830, 196)
        Me.tpOSSolicitacao.TabIndex = 2
        Me.tpOSSolicitacao.Text = "Solicitação"
        '
        'txtOSUsuarioSolicitacao
        '
        Me.txtOSUsuarioSolicitacao.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.txtOSUsuarioSolicitacao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOSUsuarioSolicitacao.Location = New System.Drawing.Point(3, 170)
        Me.txtOSUsuarioSolicitacao.Name = "txtOSUsuarioSolicitacao"
        Me.txtOSUsuarioSolicitacao.ReadOnly = True
        Me.txtOSUsuarioSolicitacao.Size = New System.Drawing.Size(824, 23)
        Me.txtOSUsuarioSolicitacao.TabIndex = 65
        Me.txtOSUsuarioSolicitacao.TabStop = False
        Me.txtOSUsuarioSolicitacao.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtOSAcao
        '
        Me.txtOSAcao.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOSAcao.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOSAcao.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtOSAcao.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOSAcao.Location = New System.Drawing.Point(554, 23)
        Me.txtOSAcao.MaxLength = 255
        Me.txtOSAcao.Multiline = True
        Me.txtOSAcao.Name = "txtOSAcao"
        Me.txtOSAcao.ReadOnly = True
        Me.txtOSAcao.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtOSAcao.Size = New System.Drawing.Size(272, 143)
        Me.txtOSAcao.TabIndex = 64
        Me.txtOSAcao.TabStop = False
        '
        'txtOSMediacao
        '
        Me.txtOSMediacao.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOSMediacao.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOSMediacao.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtOSMediacao.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOSMediacao.Location = New System.Drawing.Point(280, 23)
        Me.txtOSMediacao.MaxLength = 255
        Me.txtOSMediacao.Multiline = True
        Me.txtOSMediacao.Name = "txtOSMediacao"
        Me.txtOSMediacao.ReadOnly = True
        Me.txtOSMediacao.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtOSMediacao.Size = New System.Drawing.Size(272, 143)
        Me.txtOSMediacao.TabIndex = 62
        Me.txtOSMediacao.TabStop = False
        '
        'txtOSReclamacao
        '
        Me.txtOSReclamacao.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOSReclamacao.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOSReclamacao.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtOSReclamacao.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOSReclamacao.Location = New System.Drawing.Point(6, 21)
        Me.txtOSReclamacao.Multiline = True
        Me.txtOSReclamacao.Name = "txtOSReclamacao"
        Me.txtOSReclamacao.ReadOnly = True
        Me.txtOSReclamacao.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtOSReclamacao.Size = New System.Drawing.Size(272, 143)
        Me.txtOSReclamacao.TabIndex = 60
        Me.txtOSReclamacao.TabStop = False
        Me.txtOSReclamacao.UseSystemPasswordChar = True
        '
        'lblSAcao
        '
        Me.lblSAcao.AutoSize = True
        Me.lblSAcao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSAcao.Location = New System.Drawing.Point(554, 5)
        Me.lblSAcao.Name = "lblSAcao"
        Me.lblSAcao.Size = New System.Drawing.Size(37, 15)
        Me.lblSAcao.TabIndex = 63
        Me.lblSAcao.Text = "Ação:"
        '
        'lblSMediacao
        '
        Me.lblSMediacao.AutoSize = True
        Me.lblSMediacao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSMediacao.Location = New System.Drawing.Point(280, 3)
        Me.lblSMediacao.Name = "lblSMediacao"
        Me.lblSMediacao.Size = New System.Drawing.Size(62, 15)
        Me.lblSMediacao.TabIndex = 61
        Me.lblSMediacao.Text = "Mediação:"
        '
        'lblSRelato
        '
        Me.lblSRelato.AutoSize = True
        Me.lblSRelato.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSRelato.Location = New System.Drawing.Point(6, 5)
        Me.lblSRelato.Name = "lblSRelato"
        Me.lblSRelato.Size = New System.Drawing.Size(43, 15)
        Me.lblSRelato.TabIndex = 59
        Me.lblSRelato.Text = "Relato:"
        '
        'tpOSConclusao
        '
        Me.tpOSConclusao.BackColor = System.Drawing.SystemColors.Control
        Me.tpOSConclusao.Controls.Add(Me.txtOSUsuarioConclusao)
        Me.tpOSConclusao.Controls.Add(Me.txtOsConclusaoSituacao)
        Me.tpOSConclusao.Controls.Add(Me.txtOSConclusaoJusitificativa)
        Me.tpOSConclusao.Controls.Add(Me.txtOSConclusaoHistorico)
        Me.tpOSConclusao.Controls.Add(Me.lblCJustificativa)
        Me.tpOSConclusao.Controls.Add(Me.lblCHistorico)
        Me.tpOSConclusao.Location = New System.Drawing.Point(4, 24)
        Me.tpOSConclusao.Name = "tpOSConclusao"
        Me.tpOSConclusao.Padding = New System.Windows.Forms.Padding(3)
        Me.tpOSConclusao.Size = New System.Drawing.Size(830, 196)
        Me.tpOSConclusao.TabIndex = 3
        Me.tpOSConclusao.Text = "Conclusão"
        '
        'txtOSUsuarioConclusao
        '
        Me.txtOSUsuarioConclusao.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.txtOSUsuarioConclusao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOSUsuarioConclusao.Location = New System.Drawing.Point(3, 170)
        Me.txtOSUsuarioConclusao.Name = "txtOSUsuarioConclusao"
        Me.txtOSUsuarioConclusao.ReadOnly = True
        Me.txtOSUsuarioConclusao.Size = New System.Drawing.Size(824, 23)
        Me.txtOSUsuarioConclusao.TabIndex = 71
        Me.txtOSUsuarioConclusao.TabStop = False
        Me.txtOSUsuarioConclusao.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtOsConclusaoSituacao
        '
        Me.txtOsConclusaoSituacao.AccessibleDescription = "Nome"
        Me.txtOsConclusaoSituacao.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOsConclusaoSituacao.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtOsConclusaoSituacao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOsConclusaoSituacao.Location = New System.Drawing.Point(3, 146)
        Me.txtOsConclusaoSituacao.Name = "txtOsConclusaoSituacao"
        Me.txtOsConclusaoSituacao.ReadOnly = True
        Me.txtOsConclusaoSituacao.Size = New System.Drawing.Size(824, 23)
        Me.txtOsConclusaoSituacao.TabIndex = 70
        Me.txtOsConclusaoSituacao.TabStop = False
        '
        'txtOSConclusaoJusitificativa
        '
        Me.txtOSConclusaoJusitificativa.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOSConclusaoJusitificativa.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOSConclusaoJusitificativa.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtOSConclusaoJusitificativa.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOSConclusaoJusitificativa.Location = New System.Drawing.Point(417, 18)
        Me.txtOSConclusaoJusitificativa.MaxLength = 255
        Me.txtOSConclusaoJusitificativa.Multiline = True
        Me.txtOSConclusaoJusitificativa.Name = "txtOSConclusaoJusitificativa"
        Me.txtOSConclusaoJusitificativa.ReadOnly = True
        Me.txtOSConclusaoJusitificativa.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtOSConclusaoJusitificativa.Size = New System.Drawing.Size(412, 123)
        Me.txtOSConclusaoJusitificativa.TabIndex = 69
        Me.txtOSConclusaoJusitificativa.TabStop = False
        '
        'txtOSConclusaoHistorico
        '
        Me.txtOSConclusaoHistorico.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOSConclusaoHistorico.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOSConclusaoHistorico.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtOSConclusaoHistorico.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOSConclusaoHistorico.Location = New System.Drawing.Point(4, 18)
        Me.txtOSConclusaoHistorico.Multiline = True
        Me.txtOSConclusaoHistorico.Name = "txtOSConclusaoHistorico"
        Me.txtOSConclusaoHistorico.ReadOnly = True
        Me.txtOSConclusaoHistorico.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtOSConclusaoHistorico.Size = New System.Drawing.Size(412, 123)
        Me.txtOSConclusaoHistorico.TabIndex = 67
        Me.txtOSConclusaoHistorico.TabStop = False
        Me.txtOSConclusaoHistorico.UseSystemPasswordChar = True
        '
        'lblCJustificativa
        '
        Me.lblCJustificativa.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCJustificativa.AutoSize = True
        Me.lblCJustificativa.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCJustificativa.Location = New System.Drawing.Point(417, 3)
        Me.lblCJustificativa.Name = "lblCJustificativa"
        Me.lblCJustificativa.Size = New System.Drawing.Size(71, 15)
        Me.lblCJustificativa.TabIndex = 68
        Me.lblCJustificativa.Text = "Justificativa:"
        '
        'lblCHistorico
        '
        Me.lblCHistorico.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCHistorico.AutoSize = True
        Me.lblCHistorico.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCHistorico.Location = New System.Drawing.Point(4, 3)
        Me.lblCHistorico.Name = "lblCHistorico"
        Me.lblCHistorico.Size = New System.Drawing.Size(58, 15)
        Me.lblCHistorico.TabIndex = 66
        Me.lblCHistorico.Text = "Histórico:"
        '
        'tpOSCanceladoReprovado
        '
        Me.tpOSCanceladoReprovado.BackColor = System.Drawing.SystemColors.Control
        Me.tpOSCanceladoReprovado.Controls.Add(Me.txtOSUsuarioCanceladoReprovado)
        Me.tpOSCanceladoReprovado.Controls.Add(Me.txtOSMotivoCanceladoReprovado)
        Me.tpOSCanceladoReprovado.Controls.Add(Me.lblCRMotivo)
        Me.tpOSCanceladoReprovado.Location = New System.Drawing.Point(4, 24)
        Me.tpOSCanceladoReprovado.Name = "tpOSCanceladoReprovado"
        Me.tpOSCanceladoReprovado.Padding = New System.Windows.Forms.Padding(3)
        Me.tpOSCanceladoReprovado.Size = New System.Drawing.Size(830, 196)
        Me.tpOSCanceladoReprovado.TabIndex = 4
        Me.tpOSCanceladoReprovado.Text = "Cancelado/Reprovado"
        '
        'txtOSUsuarioCanceladoReprovado
        '
        Me.txtOSUsuarioCanceladoReprovado.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.txtOSUsuarioCanceladoReprovado.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOSUsuarioCanceladoReprovado.Location = New System.Drawing.Point(3, 170)
        Me.txtOSUsuarioCanceladoReprovado.Name = "txtOSUsuarioCanceladoReprovado"
        Me.txtOSUsuarioCanceladoReprovado.ReadOnly = True
        Me.txtOSUsuarioCanceladoReprovado.Size = New System.Drawing.Size(824, 23)
        Me.txtOSUsuarioCanceladoReprovado.TabIndex = 74
        Me.txtOSUsuarioCanceladoReprovado.TabStop = False
        Me.txtOSUsuarioCanceladoReprovado.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtOSMotivoCanceladoReprovado
        '
        Me.txtOSMotivoCanceladoReprovado.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOSMotivoCanceladoReprovado.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOSMotivoCanceladoReprovado.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtOSMotivoCanceladoReprovado.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOSMotivoCanceladoReprovado.Location = New System.Drawing.Point(3, 18)
        Me.txtOSMotivoCanceladoReprovado.Multiline = True
        Me.txtOSMotivoCanceladoReprovado.Name = "txtOSMotivoCanceladoReprovado"
        Me.txtOSMotivoCanceladoReprovado.ReadOnly = True
        Me.txtOSMotivoCanceladoReprovado.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtOSMotivoCanceladoReprovado.Size = New System.Drawing.Size(824, 150)
        Me.txtOSMotivoCanceladoReprovado.TabIndex = 73
        Me.txtOSMotivoCanceladoReprovado.TabStop = False
        Me.txtOSMotivoCanceladoReprovado.UseSystemPasswordChar = True
        '
        'lblCRMotivo
        '
        Me.lblCRMotivo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCRMotivo.AutoSize = True
        Me.lblCRMotivo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCRMotivo.Location = New System.Drawing.Point(3, 3)
        Me.lblCRMotivo.Name = "lblCRMotivo"
        Me.lblCRMotivo.Size = New System.Drawing.Size(48, 15)
        Me.lblCRMotivo.TabIndex = 72
        Me.lblCRMotivo.Text = "Motivo:"
        '
        'pnlOrigem
        '
        Me.pnlOrigem.Controls.Add(Me.cmbOrigem)
        Me.pnlOrigem.Controls.Add(Me.lblDataInclusao)
        Me.pnlOrigem.Controls.Add(Me.dtpInclusao)
        Me.pnlOrigem.Controls.Add(Me.lblOrigem)
        Me.pnlOrigem.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlOrigem.Location = New System.Drawing.Point(3, 19)
        Me.pnlOrigem.Name = "pnlOrigem"
        Me.pnlOrigem.Size = New System.Drawing.Size(838, 26)
        Me.pnlOrigem.TabIndex = 4
        '
        'cmbOrigem
        '
        Me.cmbOrigem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOrigem.Enabled = False
        Me.cmbOrigem.FormattingEnabled = True
        Me.cmbOrigem.Location = New System.Drawing.Point(53, 2)
        Me.cmbOrigem.Name = "cmbOrigem"
        Me.cmbOrigem.Size = New System.Drawing.Size(283, 23)
        Me.cmbOrigem.TabIndex = 6
        '
        'lblDataInclusao
        '
        Me.lblDataInclusao.AutoSize = True
        Me.lblDataInclusao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDataInclusao.Location = New System.Drawing.Point(601, 6)
        Me.lblDataInclusao.Name = "lblDataInclusao"
        Me.lblDataInclusao.Size = New System.Drawing.Size(81, 15)
        Me.lblDataInclusao.TabIndex = 7
        Me.lblDataInclusao.Text = "Data Inclusão:"
        '
        'dtpInclusao
        '
        Me.dtpInclusao.CustomFormat = "dd/MM/yyyy HH:mm:ss"
        Me.dtpInclusao.Enabled = False
        Me.dtpInclusao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpInclusao.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpInclusao.Location = New System.Drawing.Point(688, 2)
        Me.dtpInclusao.Name = "dtpInclusao"
        Me.dtpInclusao.Size = New System.Drawing.Size(140, 23)
        Me.dtpInclusao.TabIndex = 8
        Me.dtpInclusao.TabStop = False
        '
        'lblOrigem
        '
        Me.lblOrigem.AutoSize = True
        Me.lblOrigem.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOrigem.Location = New System.Drawing.Point(4, 5)
        Me.lblOrigem.Name = "lblOrigem"
        Me.lblOrigem.Size = New System.Drawing.Size(50, 15)
        Me.lblOrigem.TabIndex = 5
        Me.lblOrigem.Text = "Origem:"
        '
        'txtProtocolo
        '
        Me.txtProtocolo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtProtocolo.Font = New System.Drawing.Font("Segoe UI", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProtocolo.Location = New System.Drawing.Point(592, 12)
        Me.txtProtocolo.Name = "txtProtocolo"
        Me.txtProtocolo.ReadOnly = True
        Me.txtProtocolo.Size = New System.Drawing.Size(250, 39)
        Me.txtProtocolo.TabIndex = 2
        Me.txtProtocolo.TabStop = False
        Me.txtProtocolo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblProtocolo
        '
        Me.lblProtocolo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblProtocolo.AutoSize = True
        Me.lblProtocolo.BackColor = System.Drawing.SystemColors.Control
        Me.lblProtocolo.Font = New System.Drawing.Font("Segoe UI", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProtocolo.Location = New System.Drawing.Point(464, 15)
        Me.lblProtocolo.Name = "lblProtocolo"
        Me.lblProtocolo.Size = New System.Drawing.Size(122, 32)
        Me.lblProtocolo.TabIndex = 1
        Me.lblProtocolo.Text = "Protocolo:"
        '
        'rbtSemProtocoloComTratativa
        '
        Me.rbtSemProtocoloComTratativa.AutoSize = True
        Me.rbtSemProtocoloComTratativa.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtSemProtocoloComTratativa.Location = New System.Drawing.Point(620, 11)
        Me.rbtSemProtocoloComTratativa.Name = "rbtSemProtocoloComTratativa"
        Me.rbtSemProtocoloComTratativa.Size = New System.Drawing.Size(164, 19)
        Me.rbtSemProtocoloComTratativa.TabIndex = 13
        Me.rbtSemProtocoloComTratativa.Text = "Sem Protocolo c/Tratativa"
        Me.rbtSemProtocoloComTratativa.UseVisualStyleBackColor = True
        '
        'frmReclamacaoOuvidoria
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(854, 611)
        Me.Controls.Add(Me.txtProtocolo)
        Me.Controls.Add(Me.lblProtocolo)
        Me.Controls.Add(Me.tspMenuSuperior)
        Me.Controls.Add(Me.gbxDetalhesReclamacao)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmReclamacaoOuvidoria"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Reclamação Registro de Ouvidoria"
        Me.tspMenuSuperior.ResumeLayout(False)
        Me.tspMenuSuperior.PerformLayout()
        Me.gbxDetalhesReclamacao.ResumeLayout(False)
        Me.pnlEleboracao.ResumeLayout(False)
        Me.gbxElaboracaoTextos.ResumeLayout(False)
        Me.gbxElaboracaoTextos.PerformLayout()
        Me.pnlDados.ResumeLayout(False)
        Me.pnlDados.PerformLayout()
        Me.tclOSTextos.ResumeLayout(False)
        Me.tpDados.ResumeLayout(False)
        Me.tpDados.PerformLayout()
        Me.tpFeitopor.ResumeLayout(False)
        Me.tpFeitopor.PerformLayout()
        Me.tpOSSolicitacao.ResumeLayout(False)
        Me.tpOSSolicitacao.PerformLayout()
        Me.tpOSConclusao.ResumeLayout(False)
        Me.tpOSConclusao.PerformLayout()
        Me.tpOSCanceladoReprovado.ResumeLayout(False)
        Me.tpOSCanceladoReprovado.PerformLayout()
        Me.pnlOrigem.ResumeLayout(False)
        Me.pnlOrigem.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
