Partial Class frmConveniosTaxasDiversos
    Inherits System.Windows.Forms.Form

    'NOTA: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConveniosTaxasDiversos))
        Me.menuPrincipal = New System.Windows.Forms.ToolStrip()
        Me.btImprimir = New System.Windows.Forms.ToolStripButton()
        Me.btFechar = New System.Windows.Forms.ToolStripButton()
        Me.gbUnidadeConsumidora = New System.Windows.Forms.GroupBox()
        Me.txtRg = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtComplemento = New System.Windows.Forms.TextBox()
        Me.txtNumero = New System.Windows.Forms.TextBox()
        Me.txtTipoFase = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtSituacao = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.rbGrupoB = New System.Windows.Forms.RadioButton()
        Me.rbGrupoA = New System.Windows.Forms.RadioButton()
        Me.txtUf = New System.Windows.Forms.TextBox()
        Me.labelUf = New System.Windows.Forms.Label()
        Me.txtMunicipio = New System.Windows.Forms.TextBox()
        Me.labelMunicipio = New System.Windows.Forms.Label()
        Me.txtBairro = New System.Windows.Forms.TextBox()
        Me.labelBairro = New System.Windows.Forms.Label()
        Me.txtCep = New System.Windows.Forms.TextBox()
        Me.labelCep = New System.Windows.Forms.Label()
        Me.txtEndereco = New System.Windows.Forms.TextBox()
        Me.labelEndereco = New System.Windows.Forms.Label()
        Me.txtCpfCnpj = New System.Windows.Forms.TextBox()
        Me.labelCpfCnpj = New System.Windows.Forms.Label()
        Me.btLimparFormUC = New System.Windows.Forms.Button()
        Me.btPesquisarUC = New System.Windows.Forms.Button()
        Me.txtNomeRazaoSocial = New System.Windows.Forms.TextBox()
        Me.labelNomeRazaoSocial = New System.Windows.Forms.Label()
        Me.labelIdentificacao = New System.Windows.Forms.Label()
        Me.txtIdUc = New System.Windows.Forms.TextBox()
        Me.labelFaseLigacao = New System.Windows.Forms.Label()
        Me.labelIdConsumidor = New System.Windows.Forms.Label()
        Me.txtIdConsumidor = New System.Windows.Forms.TextBox()
        Me.txtFaseLigacao = New System.Windows.Forms.TextBox()
        Me.tabPrincipal = New System.Windows.Forms.TabControl()
        Me.tabConvenios = New System.Windows.Forms.TabPage()
        Me.labelConvenios = New System.Windows.Forms.Label()
        Me.btRefreshConvenios = New System.Windows.Forms.Button()
        Me.menuConvenios = New System.Windows.Forms.ToolStrip()
        Me.btNovoConvenio = New System.Windows.Forms.ToolStripButton()
        Me.btSalvarConvenio = New System.Windows.Forms.ToolStripButton()
        Me.btExcluirConvenio = New System.Windows.Forms.ToolStripButton()
        Me.gbConveniosSolicitados = New System.Windows.Forms.GroupBox()
        Me.txtCodigoConvenio = New System.Windows.Forms.TextBox()
        Me.labelValorTotalConvenios = New System.Windows.Forms.Label()
        Me.txtValorTotalConvenios = New System.Windows.Forms.TextBox()
        Me.lvConvenios = New System.Windows.Forms.ListView()
        Me.ColumnHeaderConvenio1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeaderConvenio2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeaderConvenio3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeaderConvenio4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeaderConvenio5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeaderConvenio6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeaderConvenio7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.labelValorConvenio = New System.Windows.Forms.Label()
        Me.labelReferenciaConvenio = New System.Windows.Forms.Label()
        Me.txtReferenciaConvenio = New System.Windows.Forms.TextBox()
        Me.dtpTerminoConvenio = New System.Windows.Forms.DateTimePicker()
        Me.txtValorConvenio = New System.Windows.Forms.TextBox()
        Me.dtpInicioConvenio = New System.Windows.Forms.DateTimePicker()
        Me.labelTerminoConvenio = New System.Windows.Forms.Label()
        Me.labelInicioConvenio = New System.Windows.Forms.Label()
        Me.cmbConvenios = New System.Windows.Forms.ComboBox()
        Me.tabTaxas = New System.Windows.Forms.TabPage()
        Me.labelTaxas = New System.Windows.Forms.Label()
        Me.btRefreshTaxas = New System.Windows.Forms.Button()
        Me.labelValorTaxa = New System.Windows.Forms.Label()
        Me.labelReferenciaTaxa = New System.Windows.Forms.Label()
        Me.txtReferenciaTaxa = New System.Windows.Forms.TextBox()
        Me.dtpTerminoTaxa = New System.Windows.Forms.DateTimePicker()
        Me.txtValorTaxa = New System.Windows.Forms.TextBox()
        Me.dtpInicioTaxa = New System.Windows.Forms.DateTimePicker()
        Me.labelTerminoTaxa = New System.Windows.Forms.Label()
        Me.labelInicioTaxa = New System.Windows.Forms.Label()
        Me.cmbTaxas = New System.Windows.Forms.ComboBox()
        Me.gbTaxasSolicitadas = New System.Windows.Forms.GroupBox()
        Me.lvTaxas = New System.Windows.Forms.ListView()
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader13 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader14 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.labelValorTotalTaxas = New System.Windows.Forms.Label()
        Me.txtValorTotalTaxas = New System.Windows.Forms.TextBox()
        Me.menuTaxas = New System.Windows.Forms.ToolStrip()
        Me.btNovaTaxa = New System.Windows.Forms.ToolStripButton()
        Me.btSalvarTaxa = New System.Windows.Forms.ToolStripButton()
        Me.btExcluirTaxa = New System.Windows.Forms.ToolStripButton()
        Me.tabDiversos = New System.Windows.Forms.TabPage()
        Me.labelDiversos = New System.Windows.Forms.Label()
        Me.btRefreshDiversos = New System.Windows.Forms.Button()
        Me.labelValorDiverso = New System.Windows.Forms.Label()
        Me.labelReferenciaDiverso = New System.Windows.Forms.Label()
        Me.txtReferenciaDiverso = New System.Windows.Forms.TextBox()
        Me.dtpTerminoDiverso = New System.Windows.Forms.DateTimePicker()
        Me.txtValorDiverso = New System.Windows.Forms.TextBox()
        Me.dtpInicioDiverso = New System.Windows.Forms.DateTimePicker()
        Me.labelTerminoDiverso = New System.Windows.Forms.Label()
        Me.labelInicioDiverso = New System.Windows.Forms.Label()
        Me.cmbDiversos = New System.Windows.Forms.ComboBox()
        Me.gbDiversosSolicitados = New System.Windows.Forms.GroupBox()
        Me.lvDiversos = New System.Windows.Forms.ListView()
        Me.ColumnHeader15 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader16 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader17 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader18 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader19 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader20 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader21 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.labelValorTotalDiversos = New System.Windows.Forms.Label()
        Me.txtValorTotalDiverso = New System.Windows.Forms.TextBox()
        Me.menuDiversos = New System.Windows.Forms.ToolStrip()
        Me.btNovoDiverso = New System.Windows.Forms.ToolStripButton()
        Me.btSalvarDiverso = New System.Windows.Forms.ToolStripButton()
        Me.btExcluirDiverso = New System.Windows.Forms.ToolStripButton()
        Me.tabDevolucoes = New System.Windows.Forms.TabPage()
        Me.menuDevolucoes = New System.Windows.Forms.ToolStrip()
        Me.btNovaDevolucao = New System.Windows.Forms.ToolStripButton()
        Me.btSalvarDevolucao = New System.Windows.Forms.ToolStripButton()
        Me.btExcluirDevolucao = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lvDevolucoes = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtValorTotalDevolucoes = New System.Windows.Forms.TextBox()
        Me.dtpTerminoDevolucao = New System.Windows.Forms.DateTimePicker()
        Me.dtpInicioDevolucao = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btRefreshDevolucoes = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtReferenciaDevolucao = New System.Windows.Forms.TextBox()
        Me.txtValorDevolucao = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbDevolucoes = New System.Windows.Forms.ComboBox()
        Me.txtZlc = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtUnidIdFatwin = New System.Windows.Forms.TextBox()
        Me.menuPrincipal.SuspendLayout()
        Me.gbUnidadeConsumidora.SuspendLayout()
        Me.tabPrincipal.SuspendLayout()
        Me.tabConvenios.SuspendLayout()
        Me.menuConvenios.SuspendLayout()
        Me.gbConveniosSolicitados.SuspendLayout()
        Me.tabTaxas.SuspendLayout()
        Me.gbTaxasSolicitadas.SuspendLayout()
        Me.menuTaxas.SuspendLayout()
        Me.tabDiversos.SuspendLayout()
        Me.gbDiversosSolicitados.SuspendLayout()
        Me.menuDiversos.SuspendLayout()
        Me.tabDevolucoes.SuspendLayout()
        Me.menuDevolucoes.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'menuPrincipal
        '
        Me.menuPrincipal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btImprimir, Me.btFechar})
        Me.menuPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.menuPrincipal.Name = "menuPrincipal"
        Me.menuPrincipal.Size = New System.Drawing.Size(841, 54)
        Me.menuPrincipal.TabIndex = 2
        Me.menuPrincipal.Text = "ToolStrip1"
        '
        'btImprimir
        '
        Me.btImprimir.Image = CType(resources.GetObject("btImprimir.Image"), System.Drawing.Image)
        Me.btImprimir.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btImprimir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btImprimir.Name = "btImprimir"
        Me.btImprimir.Size = New System.Drawing.Size(57, 51)
        Me.btImprimir.Text = "&Imprimir"
        Me.btImprimir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btFechar
        '
        Me.btFechar.Image = My.Resources.Resources.home
        Me.btFechar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btFechar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btFechar.Name = "btFechar"
        Me.btFechar.Size = New System.Drawing.Size(46, 51)
        Me.btFechar.Text = "&Fechar"
        Me.btFechar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'gbUnidadeConsumidora
        '
        Me.gbUnidadeConsumidora.Controls.Add(Me.txtRg)
        Me.gbUnidadeConsumidora.Controls.Add(Me.Label10)
        Me.gbUnidadeConsumidora.Controls.Add(Me.txtComplemento)
        Me.gbUnidadeConsumidora.Controls.Add(Me.txtNumero)
        Me.gbUnidadeConsumidora.Controls.Add(Me.txtTipoFase)
        Me.gbUnidadeConsumidora.Controls.Add(Me.Label8)
        Me.gbUnidadeConsumidora.Controls.Add(Me.txtSituacao)
        Me.gbUnidadeConsumidora.Controls.Add(Me.Label7)
        Me.gbUnidadeConsumidora.Controls.Add(Me.rbGrupoB)
        Me.gbUnidadeConsumidora.Controls.Add(Me.rbGrupoA)
        Me.gbUnidadeConsumidora.Controls.Add(Me.txtUf)
        Me.gbUnidadeConsumidora.Controls.Add(Me.labelUf)
        Me.gbUnidadeConsumidora.Controls.Add(Me.txtMunicipio)
        Me.gbUnidadeConsumidora.Controls.Add(Me.labelMunicipio)
        Me.gbUnidadeConsumidora.Controls.Add(Me.txtBairro)
        Me.gbUnidadeConsumidora.Controls.Add(Me.labelBairro)
        Me.gbUnidadeConsumidora.Controls.Add(Me.txtCep)
        Me.gbUnidadeConsumidora.Controls.Add(Me.labelCep)
        Me.gbUnidadeConsumidora.Controls.Add(Me.txtEndereco)
        Me.gbUnidadeConsumidora.Controls.Add(Me.labelEndereco)
        Me.gbUnidadeConsumidora.Controls.Add(Me.txtCpfCnpj)
        Me.gbUnidadeConsumidora.Controls.Add(Me.labelCpfCnpj)
        Me.gbUnidadeConsumidora.Controls.Add(Me.btLimparFormUC)
        Me.gbUnidadeConsumidora.Controls.Add(Me.btPesquisarUC)
        Me.gbUnidadeConsumidora.Controls.Add(Me.txtNomeRazaoSocial)
        Me.gbUnidadeConsumidora.Controls.Add(Me.labelNomeRazaoSocial)
        Me.gbUnidadeConsumidora.Controls.Add(Me.labelIdentificacao)
        Me.gbUnidadeConsumidora.Controls.Add(Me.txtIdUc)
        Me.gbUnidadeConsumidora.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbUnidadeConsumidora.Location = New System.Drawing.Point(12, 57)
        Me.gbUnidadeConsumidora.Name = "gbUnidadeConsumidora"
        Me.gbUnidadeConsumidora.Padding = New System.Windows.Forms.Padding(15, 3, 15, 7)
        Me.gbUnidadeConsumidora.Size = New System.Drawing.Size(817, 142)
        Me.gbUnidadeConsumidora.TabIndex = 0
        Me.gbUnidadeConsumidora.TabStop = False
        Me.gbUnidadeConsumidora.Text = "Unidade Consumidora"
        '
        'txtRg
        '
        Me.txtRg.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRg.Location = New System.Drawing.Point(585, 22)
        Me.txtRg.Name = "txtRg"
        Me.txtRg.ReadOnly = True
        Me.txtRg.Size = New System.Drawing.Size(10, 23)
        Me.txtRg.TabIndex = 28
        Me.txtRg.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(567, 83)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(54, 15)
        Me.Label10.TabIndex = 27
        Me.Label10.Text = "Número:"
        '
        'txtComplemento
        '
        Me.txtComplemento.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComplemento.Location = New System.Drawing.Point(565, 80)
        Me.txtComplemento.Name = "txtComplemento"
        Me.txtComplemento.ReadOnly = True
        Me.txtComplemento.Size = New System.Drawing.Size(10, 23)
        Me.txtComplemento.TabIndex = 26
        Me.txtComplemento.Visible = False
        '
        'txtNumero
        '
        Me.txtNumero.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumero.Location = New System.Drawing.Point(620, 80)
        Me.txtNumero.Name = "txtNumero"
        Me.txtNumero.ReadOnly = True
        Me.txtNumero.Size = New System.Drawing.Size(70, 23)
        Me.txtNumero.TabIndex = 25
        '
        'txtTipoFase
        '
        Me.txtTipoFase.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTipoFase.Location = New System.Drawing.Point(682, 22)
        Me.txtTipoFase.Name = "txtTipoFase"
        Me.txtTipoFase.ReadOnly = True
        Me.txtTipoFase.Size = New System.Drawing.Size(117, 23)
        Me.txtTipoFase.TabIndex = 9
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(600, 25)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(76, 15)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "Tipo de Fase:"
        '
        'txtSituacao
        '
        Me.txtSituacao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSituacao.Location = New System.Drawing.Point(484, 22)
        Me.txtSituacao.Name = "txtSituacao"
        Me.txtSituacao.ReadOnly = True
        Me.txtSituacao.Size = New System.Drawing.Size(100, 23)
        Me.txtSituacao.TabIndex = 7
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(423, 25)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(55, 15)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Situação:"
        '
        'rbGrupoB
        '
        Me.rbGrupoB.AutoSize = True
        Me.rbGrupoB.Enabled = False
        Me.rbGrupoB.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbGrupoB.Location = New System.Drawing.Point(339, 23)
        Me.rbGrupoB.Name = "rbGrupoB"
        Me.rbGrupoB.Size = New System.Drawing.Size(68, 19)
        Me.rbGrupoB.TabIndex = 5
        Me.rbGrupoB.TabStop = True
        Me.rbGrupoB.Text = "Grupo B"
        Me.rbGrupoB.UseVisualStyleBackColor = True
        '
        'rbGrupoA
        '
        Me.rbGrupoA.AutoSize = True
        Me.rbGrupoA.Enabled = False
        Me.rbGrupoA.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbGrupoA.Location = New System.Drawing.Point(264, 23)
        Me.rbGrupoA.Name = "rbGrupoA"
        Me.rbGrupoA.Size = New System.Drawing.Size(69, 19)
        Me.rbGrupoA.TabIndex = 4
        Me.rbGrupoA.TabStop = True
        Me.rbGrupoA.Text = "Grupo A"
        Me.rbGrupoA.UseVisualStyleBackColor = True
        '
        'txtUf
        '
        Me.txtUf.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUf.Location = New System.Drawing.Point(769, 109)
        Me.txtUf.Name = "txtUf"
        Me.txtUf.ReadOnly = True
        Me.txtUf.Size = New System.Drawing.Size(30, 23)
        Me.txtUf.TabIndex = 23
        '
        'labelUf
        '
        Me.labelUf.AutoSize = True
        Me.labelUf.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelUf.Location = New System.Drawing.Point(739, 112)
        Me.labelUf.Name = "labelUf"
        Me.labelUf.Size = New System.Drawing.Size(24, 15)
        Me.labelUf.TabIndex = 22
        Me.labelUf.Text = "UF:"
        '
        'txtMunicipio
        '
        Me.txtMunicipio.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMunicipio.Location = New System.Drawing.Point(473, 109)
        Me.txtMunicipio.Name = "txtMunicipio"
        Me.txtMunicipio.ReadOnly = True
        Me.txtMunicipio.Size = New System.Drawing.Size(250, 23)
        Me.txtMunicipio.TabIndex = 21
        '
        'labelMunicipio
        '
        Me.labelMunicipio.AutoSize = True
        Me.labelMunicipio.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelMunicipio.Location = New System.Drawing.Point(403, 112)
        Me.labelMunicipio.Name = "labelMunicipio"
        Me.labelMunicipio.Size = New System.Drawing.Size(64, 15)
        Me.labelMunicipio.TabIndex = 20
        Me.labelMunicipio.Text = "Município:"
        '
        'txtBairro
        '
        Me.txtBairro.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBairro.Location = New System.Drawing.Point(137, 109)
        Me.txtBairro.Name = "txtBairro"
        Me.txtBairro.ReadOnly = True
        Me.txtBairro.Size = New System.Drawing.Size(250, 23)
        Me.txtBairro.TabIndex = 19
        '
        'labelBairro
        '
        Me.labelBairro.AutoSize = True
        Me.labelBairro.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelBairro.Location = New System.Drawing.Point(90, 112)
        Me.labelBairro.Name = "labelBairro"
        Me.labelBairro.Size = New System.Drawing.Size(41, 15)
        Me.labelBairro.TabIndex = 18
        Me.labelBairro.Text = "Bairro:"
        '
        'txtCep
        '
        Me.txtCep.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCep.Location = New System.Drawing.Point(729, 80)
        Me.txtCep.Name = "txtCep"
        Me.txtCep.ReadOnly = True
        Me.txtCep.Size = New System.Drawing.Size(70, 23)
        Me.txtCep.TabIndex = 17
        '
        'labelCep
        '
        Me.labelCep.AutoSize = True
        Me.labelCep.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelCep.Location = New System.Drawing.Point(692, 83)
        Me.labelCep.Name = "labelCep"
        Me.labelCep.Size = New System.Drawing.Size(31, 15)
        Me.labelCep.TabIndex = 16
        Me.labelCep.Text = "CEP:"
        '
        'txtEndereco
        '
        Me.txtEndereco.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEndereco.Location = New System.Drawing.Point(137, 80)
        Me.txtEndereco.Name = "txtEndereco"
        Me.txtEndereco.ReadOnly = True
        Me.txtEndereco.Size = New System.Drawing.Size(426, 23)
        Me.txtEndereco.TabIndex = 15
        '
        'labelEndereco
        '
        Me.labelEndereco.AutoSize = True
        Me.labelEndereco.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelEndereco.Location = New System.Drawing.Point(72, 83)
        Me.labelEndereco.Name = "labelEndereco"
        Me.labelEndereco.Size = New System.Drawing.Size(59, 15)
        Me.labelEndereco.TabIndex = 14
        Me.labelEndereco.Text = "Endereço:"
        '
        'txtCpfCnpj
        '
        Me.txtCpfCnpj.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCpfCnpj.Location = New System.Drawing.Point(649, 51)
        Me.txtCpfCnpj.Name = "txtCpfCnpj"
        Me.txtCpfCnpj.ReadOnly = True
        Me.txtCpfCnpj.Size = New System.Drawing.Size(150, 23)
        Me.txtCpfCnpj.TabIndex = 13
        '
        'labelCpfCnpj
        '
        Me.labelCpfCnpj.AutoSize = True
        Me.labelCpfCnpj.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelCpfCnpj.Location = New System.Drawing.Point(579, 54)
        Me.labelCpfCnpj.Name = "labelCpfCnpj"
        Me.labelCpfCnpj.Size = New System.Drawing.Size(64, 15)
        Me.labelCpfCnpj.TabIndex = 12
        Me.labelCpfCnpj.Text = "CPF/CNPJ:"
        '
        'btLimparFormUC
        '
        Me.btLimparFormUC.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btLimparFormUC.Image = CType(resources.GetObject("btLimparFormUC.Image"), System.Drawing.Image)
        Me.btLimparFormUC.Location = New System.Drawing.Point(224, 21)
        Me.btLimparFormUC.Name = "btLimparFormUC"
        Me.btLimparFormUC.Size = New System.Drawing.Size(24, 24)
        Me.btLimparFormUC.TabIndex = 3
        Me.btLimparFormUC.TabStop = False
        Me.btLimparFormUC.UseVisualStyleBackColor = True
        '
        'btPesquisarUC
        '
        Me.btPesquisarUC.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btPesquisarUC.Image = CType(resources.GetObject("btPesquisarUC.Image"), System.Drawing.Image)
        Me.btPesquisarUC.Location = New System.Drawing.Point(201, 21)
        Me.btPesquisarUC.Name = "btPesquisarUC"
        Me.btPesquisarUC.Size = New System.Drawing.Size(24, 24)
        Me.btPesquisarUC.TabIndex = 2
        Me.btPesquisarUC.TabStop = False
        Me.btPesquisarUC.UseVisualStyleBackColor = True
        '
        'txtNomeRazaoSocial
        '
        Me.txtNomeRazaoSocial.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomeRazaoSocial.Location = New System.Drawing.Point(137, 51)
        Me.txtNomeRazaoSocial.Name = "txtNomeRazaoSocial"
        Me.txtNomeRazaoSocial.ReadOnly = True
        Me.txtNomeRazaoSocial.Size = New System.Drawing.Size(426, 23)
        Me.txtNomeRazaoSocial.TabIndex = 11
        '
        'labelNomeRazaoSocial
        '
        Me.labelNomeRazaoSocial.AutoSize = True
        Me.labelNomeRazaoSocial.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelNomeRazaoSocial.Location = New System.Drawing.Point(18, 54)
        Me.labelNomeRazaoSocial.Name = "labelNomeRazaoSocial"
        Me.labelNomeRazaoSocial.Size = New System.Drawing.Size(113, 15)
        Me.labelNomeRazaoSocial.TabIndex = 10
        Me.labelNomeRazaoSocial.Text = "Nome/Razão Social:"
        '
        'labelIdentificacao
        '
        Me.labelIdentificacao.AutoSize = True
        Me.labelIdentificacao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelIdentificacao.Location = New System.Drawing.Point(53, 25)
        Me.labelIdentificacao.Name = "labelIdentificacao"
        Me.labelIdentificacao.Size = New System.Drawing.Size(78, 15)
        Me.labelIdentificacao.TabIndex = 0
        Me.labelIdentificacao.Text = "Identificação:"
        '
        'txtIdUc
        '
        Me.txtIdUc.AccessibleDescription = "`Código da Unidade Consumidora`"
        Me.txtIdUc.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIdUc.Location = New System.Drawing.Point(137, 22)
        Me.txtIdUc.Name = "txtIdUc"
        Me.txtIdUc.Size = New System.Drawing.Size(58, 23)
        Me.txtIdUc.TabIndex = 1
        Me.txtIdUc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'labelFaseLigacao
        '
        Me.labelFaseLigacao.AutoSize = True
        Me.labelFaseLigacao.Enabled = False
        Me.labelFaseLigacao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelFaseLigacao.Location = New System.Drawing.Point(514, 10)
        Me.labelFaseLigacao.Name = "labelFaseLigacao"
        Me.labelFaseLigacao.Size = New System.Drawing.Size(71, 15)
        Me.labelFaseLigacao.TabIndex = 3
        Me.labelFaseLigacao.Text = "fase_ligacao"
        Me.labelFaseLigacao.Visible = False
        '
        'labelIdConsumidor
        '
        Me.labelIdConsumidor.AutoSize = True
        Me.labelIdConsumidor.Enabled = False
        Me.labelIdConsumidor.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelIdConsumidor.Location = New System.Drawing.Point(620, 10)
        Me.labelIdConsumidor.Name = "labelIdConsumidor"
        Me.labelIdConsumidor.Size = New System.Drawing.Size(86, 15)
        Me.labelIdConsumidor.TabIndex = 5
        Me.labelIdConsumidor.Text = "id_consumidor"
        Me.labelIdConsumidor.Visible = False
        '
        'txtIdConsumidor
        '
        Me.txtIdConsumidor.Enabled = False
        Me.txtIdConsumidor.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIdConsumidor.Location = New System.Drawing.Point(623, 28)
        Me.txtIdConsumidor.Name = "txtIdConsumidor"
        Me.txtIdConsumidor.Size = New System.Drawing.Size(100, 23)
        Me.txtIdConsumidor.TabIndex = 6
        Me.txtIdConsumidor.Visible = False
        '
        'txtFaseLigacao
        '
        Me.txtFaseLigacao.Enabled = False
        Me.txtFaseLigacao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFaseLigacao.Location = New System.Drawing.Point(517, 28)
        Me.txtFaseLigacao.Name = "txtFaseLigacao"
        Me.txtFaseLigacao.Size = New System.Drawing.Size(100, 23)
        Me.txtFaseLigacao.TabIndex = 4
        Me.txtFaseLigacao.Visible = False
        '
        'tabPrincipal
        '
        Me.tabPrincipal.Controls.Add(Me.tabConvenios)
        Me.tabPrincipal.Controls.Add(Me.tabTaxas)
        Me.tabPrincipal.Controls.Add(Me.tabDiversos)
        Me.tabPrincipal.Controls.Add(Me.tabDevolucoes)
        Me.tabPrincipal.Location = New System.Drawing.Point(12, 205)
        Me.tabPrincipal.Name = "tabPrincipal"
        Me.tabPrincipal.SelectedIndex = 0
        Me.tabPrincipal.Size = New System.Drawing.Size(817, 329)
        Me.tabPrincipal.TabIndex = 1
        '
        'tabConvenios
        '
        Me.tabConvenios.Controls.Add(Me.labelConvenios)
        Me.tabConvenios.Controls.Add(Me.btRefreshConvenios)
        Me.tabConvenios.Controls.Add(Me.menuConvenios)
        Me.tabConvenios.Controls.Add(Me.gbConveniosSolicitados)
        Me.tabConvenios.Controls.Add(Me.labelValorConvenio)
        Me.tabConvenios.Controls.Add(Me.labelReferenciaConvenio)
        Me.tabConvenios.Controls.Add(Me.txtReferenciaConvenio)
        Me.tabConvenios.Controls.Add(Me.dtpTerminoConvenio)
        Me.tabConvenios.Controls.Add(Me.txtValorConvenio)
        Me.tabConvenios.Controls.Add(Me.dtpInicioConvenio)
        Me.tabConvenios.Controls.Add(Me.labelTerminoConvenio)
        Me.tabConvenios.Controls.Add(Me.labelInicioConvenio)
        Me.tabConvenios.Controls.Add(Me.cmbConvenios)
        Me.tabConvenios.Location = New System.Drawing.Point(4, 24)
        Me.tabConvenios.Name = "tabConvenios"
        Me.tabConvenios.Padding = New System.Windows.Forms.Padding(3)
        Me.tabConvenios.Size = New System.Drawing.Size(809, 301)
        Me.tabConvenios.TabIndex = 0
        Me.tabConvenios.Text = "Convênios"
        Me.tabConvenios.UseVisualStyleBackColor = True
        '
        'labelConvenios
        '
        Me.labelConvenios.AutoSize = True
        Me.labelConvenios.Location = New System.Drawing.Point(6, 37)
        Me.labelConvenios.Name = "labelConvenios"
        Me.labelConvenios.Size = New System.Drawing.Size(66, 15)
        Me.labelConvenios.TabIndex = 1
        Me.labelConvenios.Text = "Convênios:"
        '
        'btRefreshConvenios
        '
        Me.btRefreshConvenios.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btRefreshConvenios.Image = My.Resources.Resources._22
        Me.btRefreshConvenios.Location = New System.Drawing.Point(466, 33)
        Me.btRefreshConvenios.Name = "btRefreshConvenios"
        Me.btRefreshConvenios.Size = New System.Drawing.Size(24, 25)
        Me.btRefreshConvenios.TabIndex = 3
        Me.btRefreshConvenios.UseVisualStyleBackColor = True
        '
        'menuConvenios
        '
        Me.menuConvenios.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btNovoConvenio, Me.btSalvarConvenio, Me.btExcluirConvenio})
        Me.menuConvenios.Location = New System.Drawing.Point(3, 3)
        Me.menuConvenios.Name = "menuConvenios"
        Me.menuConvenios.Size = New System.Drawing.Size(803, 25)
        Me.menuConvenios.TabIndex = 0
        Me.menuConvenios.Text = "ToolStrip2"
        '
        'btNovoConvenio
        '
        Me.btNovoConvenio.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btNovoConvenio.Image = CType(resources.GetObject("btNovoConvenio.Image"), System.Drawing.Image)
        Me.btNovoConvenio.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btNovoConvenio.Name = "btNovoConvenio"
        Me.btNovoConvenio.Size = New System.Drawing.Size(23, 22)
        Me.btNovoConvenio.Text = "Novo Convênio"
        '
        'btSalvarConvenio
        '
        Me.btSalvarConvenio.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btSalvarConvenio.Image = CType(resources.GetObject("btSalvarConvenio.Image"), System.Drawing.Image)
        Me.btSalvarConvenio.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btSalvarConvenio.Name = "btSalvarConvenio"
        Me.btSalvarConvenio.Size = New System.Drawing.Size(23, 22)
        Me.btSalvarConvenio.Text = "Gravar Convênio"
        '
        'btExcluirConvenio
        '
        Me.btExcluirConvenio.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btExcluirConvenio.Image = CType(resources.GetObject("btExcluirConvenio.Image"), System.Drawing.Image)
        Me.btExcluirConvenio.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btExcluirConvenio.Name = "btExcluirConvenio"
        Me.btExcluirConvenio.Size = New System.Drawing.Size(23, 22)
        Me.btExcluirConvenio.Text = "Excluir Convênio"
        '
        'gbConveniosSolicitados
        '
        Me.gbConveniosSolicitados.Controls.Add(Me.txtCodigoConvenio)
        Me.gbConveniosSolicitados.Controls.Add(Me.labelValorTotalConvenios)
        Me.gbConveniosSolicitados.Controls.Add(Me.txtValorTotalConvenios)
        Me.gbConveniosSolicitados.Controls.Add(Me.lvConvenios)
        Me.gbConveniosSolicitados.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbConveniosSolicitados.Location = New System.Drawing.Point(6, 92)
        Me.gbConveniosSolicitados.Name = "gbConveniosSolicitados"
        Me.gbConveniosSolicitados.Padding = New System.Windows.Forms.Padding(15, 3, 15, 7)
        Me.gbConveniosSolicitados.Size = New System.Drawing.Size(797, 203)
        Me.gbConveniosSolicitados.TabIndex = 12
        Me.gbConveniosSolicitados.TabStop = False
        Me.gbConveniosSolicitados.Text = "Convênios Solicitados"
        '
        'txtCodigoConvenio
        '
        Me.txtCodigoConvenio.Location = New System.Drawing.Point(18, 170)
        Me.txtCodigoConvenio.Name = "txtCodigoConvenio"
        Me.txtCodigoConvenio.Size = New System.Drawing.Size(50, 23)
        Me.txtCodigoConvenio.TabIndex = 3
        Me.txtCodigoConvenio.Visible = False
        '
        'labelValorTotalConvenios
        '
        Me.labelValorTotalConvenios.AutoSize = True
        Me.labelValorTotalConvenios.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelValorTotalConvenios.Location = New System.Drawing.Point(577, 173)
        Me.labelValorTotalConvenios.Name = "labelValorTotalConvenios"
        Me.labelValorTotalConvenios.Size = New System.Drawing.Size(94, 15)
        Me.labelValorTotalConvenios.TabIndex = 1
        Me.labelValorTotalConvenios.Text = "Valor Total (R$):"
        '
        'txtValorTotalConvenios
        '
        Me.txtValorTotalConvenios.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorTotalConvenios.Location = New System.Drawing.Point(679, 170)
        Me.txtValorTotalConvenios.Name = "txtValorTotalConvenios"
        Me.txtValorTotalConvenios.ReadOnly = True
        Me.txtValorTotalConvenios.Size = New System.Drawing.Size(100, 23)
        Me.txtValorTotalConvenios.TabIndex = 2
        Me.txtValorTotalConvenios.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lvConvenios
        '
        Me.lvConvenios.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeaderConvenio1, Me.ColumnHeaderConvenio2, Me.ColumnHeaderConvenio3, Me.ColumnHeaderConvenio4, Me.ColumnHeaderConvenio5, Me.ColumnHeaderConvenio6, Me.ColumnHeaderConvenio7})
        Me.lvConvenios.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvConvenios.FullRowSelect = True
        Me.lvConvenios.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvConvenios.HideSelection = False
        Me.lvConvenios.Location = New System.Drawing.Point(18, 22)
        Me.lvConvenios.MultiSelect = False
        Me.lvConvenios.Name = "lvConvenios"
        Me.lvConvenios.Size = New System.Drawing.Size(761, 142)
        Me.lvConvenios.TabIndex = 0
        Me.lvConvenios.UseCompatibleStateImageBehavior = False
        Me.lvConvenios.View = System.Windows.Forms.View.Details
        '
        'ColumnHeaderConvenio1
        '
        Me.ColumnHeaderConvenio1.Text = "id_convenio"
        Me.ColumnHeaderConvenio1.Width = 0
        '
        'ColumnHeaderConvenio2
        '
        Me.ColumnHeaderConvenio2.Text = "Código"
        Me.ColumnHeaderConvenio2.Width = 75
        '
        'ColumnHeaderConvenio3
        '
        Me.ColumnHeaderConvenio3.Text = "Descrição"
        Me.ColumnHeaderConvenio3.Width = 210
        '
        'ColumnHeaderConvenio4
        '
        Me.ColumnHeaderConvenio4.Text = "Valor (R$)"
        Me.ColumnHeaderConvenio4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeaderConvenio4.Width = 70
        '
        'ColumnHeaderConvenio5
        '
        Me.ColumnHeaderConvenio5.Text = "Data Início"
        Me.ColumnHeaderConvenio5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeaderConvenio5.Width = 84
        '
        'ColumnHeaderConvenio6
        '
        Me.ColumnHeaderConvenio6.Text = "Data Término"
        Me.ColumnHeaderConvenio6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeaderConvenio6.Width = 84
        '
        'ColumnHeaderConvenio7
        '
        Me.ColumnHeaderConvenio7.Text = "Referência"
        Me.ColumnHeaderConvenio7.Width = 217
        '
        'labelValorConvenio
        '
        Me.labelValorConvenio.AutoSize = True
        Me.labelValorConvenio.Location = New System.Drawing.Point(506, 37)
        Me.labelValorConvenio.Name = "labelValorConvenio"
        Me.labelValorConvenio.Size = New System.Drawing.Size(61, 15)
        Me.labelValorConvenio.TabIndex = 4
        Me.labelValorConvenio.Text = "Valor (R$):"
        '
        'labelReferenciaConvenio
        '
        Me.labelReferenciaConvenio.AutoSize = True
        Me.labelReferenciaConvenio.Location = New System.Drawing.Point(7, 66)
        Me.labelReferenciaConvenio.Name = "labelReferenciaConvenio"
        Me.labelReferenciaConvenio.Size = New System.Drawing.Size(65, 15)
        Me.labelReferenciaConvenio.TabIndex = 6
        Me.labelReferenciaConvenio.Text = "Referência:"
        '
        'txtReferenciaConvenio
        '
        Me.txtReferenciaConvenio.Location = New System.Drawing.Point(78, 63)
        Me.txtReferenciaConvenio.Name = "txtReferenciaConvenio"
        Me.txtReferenciaConvenio.Size = New System.Drawing.Size(553, 23)
        Me.txtReferenciaConvenio.TabIndex = 7
        '
        'dtpTerminoConvenio
        '
        Me.dtpTerminoConvenio.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpTerminoConvenio.Location = New System.Drawing.Point(708, 63)
        Me.dtpTerminoConvenio.Name = "dtpTerminoConvenio"
        Me.dtpTerminoConvenio.Size = New System.Drawing.Size(95, 23)
        Me.dtpTerminoConvenio.TabIndex = 11
        '
        'txtValorConvenio
        '
        Me.txtValorConvenio.AccessibleDescription = "`Valor do Convênio`"
        Me.txtValorConvenio.Location = New System.Drawing.Point(573, 34)
        Me.txtValorConvenio.Name = "txtValorConvenio"
        Me.txtValorConvenio.Size = New System.Drawing.Size(58, 23)
        Me.txtValorConvenio.TabIndex = 5
        Me.txtValorConvenio.Text = "0,00"
        Me.txtValorConvenio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'dtpInicioConvenio
        '
        Me.dtpInicioConvenio.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpInicioConvenio.Location = New System.Drawing.Point(708, 34)
        Me.dtpInicioConvenio.Name = "dtpInicioConvenio"
        Me.dtpInicioConvenio.Size = New System.Drawing.Size(95, 23)
        Me.dtpInicioConvenio.TabIndex = 9
        '
        'labelTerminoConvenio
        '
        Me.labelTerminoConvenio.AutoSize = True
        Me.labelTerminoConvenio.Location = New System.Drawing.Point(647, 66)
        Me.labelTerminoConvenio.Name = "labelTerminoConvenio"
        Me.labelTerminoConvenio.Size = New System.Drawing.Size(55, 15)
        Me.labelTerminoConvenio.TabIndex = 10
        Me.labelTerminoConvenio.Text = "Término:"
        '
        'labelInicioConvenio
        '
        Me.labelInicioConvenio.AutoSize = True
        Me.labelInicioConvenio.Location = New System.Drawing.Point(663, 37)
        Me.labelInicioConvenio.Name = "labelInicioConvenio"
        Me.labelInicioConvenio.Size = New System.Drawing.Size(39, 15)
        Me.labelInicioConvenio.TabIndex = 8
        Me.labelInicioConvenio.Text = "Início:"
        '
        'cmbConvenios
        '
        Me.cmbConvenios.AccessibleDescription = "`Convênios`"
        Me.cmbConvenios.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbConvenios.FormattingEnabled = True
        Me.cmbConvenios.Location = New System.Drawing.Point(78, 34)
        Me.cmbConvenios.Name = "cmbConvenios"
        Me.cmbConvenios.Size = New System.Drawing.Size(388, 23)
        Me.cmbConvenios.TabIndex = 2
        '
        'tabTaxas
        '
        Me.tabTaxas.Controls.Add(Me.labelTaxas)
        Me.tabTaxas.Controls.Add(Me.btRefreshTaxas)
        Me.tabTaxas.Controls.Add(Me.labelValorTaxa)
        Me.tabTaxas.Controls.Add(Me.labelReferenciaTaxa)
        Me.tabTaxas.Controls.Add(Me.txtReferenciaTaxa)
        Me.tabTaxas.Controls.Add(Me.dtpTerminoTaxa)
        Me.tabTaxas.Controls.Add(Me.txtValorTaxa)
        Me.tabTaxas.Controls.Add(Me.dtpInicioTaxa)
        Me.tabTaxas.Controls.Add(Me.labelTerminoTaxa)
        Me.tabTaxas.Controls.Add(Me.labelInicioTaxa)
        Me.tabTaxas.Controls.Add(Me.cmbTaxas)
        Me.tabTaxas.Controls.Add(Me.gbTaxasSolicitadas)
        Me.tabTaxas.Controls.Add(Me.menuTaxas)
        Me.tabTaxas.Location = New System.Drawing.Point(4, 24)
        Me.tabTaxas.Name = "tabTaxas"
        Me.tabTaxas.Padding = New System.Windows.Forms.Padding(3)
        Me.tabTaxas.Size = New System.Drawing.Size(809, 301)
        Me.tabTaxas.TabIndex = 1
        Me.tabTaxas.Text = "Taxas"
        Me.tabTaxas.UseVisualStyleBackColor = True
        '
        'labelTaxas
        '
        Me.labelTaxas.AutoSize = True
        Me.labelTaxas.Location = New System.Drawing.Point(33, 37)
        Me.labelTaxas.Name = "labelTaxas"
        Me.labelTaxas.Size = New System.Drawing.Size(39, 15)
        Me.labelTaxas.TabIndex = 1
        Me.labelTaxas.Text = "Taxas:"
        '
        'btRefreshTaxas
        '
        Me.btRefreshTaxas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btRefreshTaxas.Image = My.Resources.Resources._22
        Me.btRefreshTaxas.Location = New System.Drawing.Point(466, 33)
        Me.btRefreshTaxas.Name = "btRefreshTaxas"
        Me.btRefreshTaxas.Size = New System.Drawing.Size(24, 25)
        Me.btRefreshTaxas.TabIndex = 3
        Me.btRefreshTaxas.UseVisualStyleBackColor = True
        '
        'labelValorTaxa
        '
        Me.labelValorTaxa.AutoSize = True
        Me.labelValorTaxa.Location = New System.Drawing.Point(506, 37)
        Me.labelValorTaxa.Name = "labelValorTaxa"
        Me.labelValorTaxa.Size = New System.Drawing.Size(61, 15)
        Me.labelValorTaxa.TabIndex = 4
        Me.labelValorTaxa.Text = "Valor (R$):"
        '
        'labelReferenciaTaxa
        '
        Me.labelReferenciaTaxa.AutoSize = True
        Me.labelReferenciaTaxa.Location = New System.Drawing.Point(7, 66)
        Me.labelReferenciaTaxa.Name = "labelReferenciaTaxa"
        Me.labelReferenciaTaxa.Size = New System.Drawing.Size(65, 15)
        Me.labelReferenciaTaxa.TabIndex = 6
        Me.labelReferenciaTaxa.Text = "Referência:"
        '
        'txtReferenciaTaxa
        '
        Me.txtReferenciaTaxa.Location = New System.Drawing.Point(78, 63)
        Me.txtReferenciaTaxa.Name = "txtReferenciaTaxa"
        Me.txtReferenciaTaxa.Size = New System.Drawing.Size(553, 23)
        Me.txtReferenciaTaxa.TabIndex = 7
        '
        'dtpTerminoTaxa
        '
        Me.dtpTerminoTaxa.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpTerminoTaxa.Location = New System.Drawing.Point(708, 63)
        Me.dtpTerminoTaxa.Name = "dtpTerminoTaxa"
        Me.dtpTerminoTaxa.Size = New System.Drawing.Size(95, 23)
        Me.dtpTerminoTaxa.TabIndex = 11
        '
        'txtValorTaxa
        '
        Me.txtValorTaxa.AccessibleDescription = "`Valor da Taxa`"
        Me.txtValorTaxa.Location = New System.Drawing.Point(573, 34)
        Me.txtValorTaxa.Name = "txtValorTaxa"
        Me.txtValorTaxa.Size = New System.Drawing.Size(58, 23)
        Me.txtValorTaxa.TabIndex = 5
        Me.txtValorTaxa.Text = "0,00"
        Me.txtValorTaxa.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'dtpInicioTaxa
        '
        Me.dtpInicioTaxa.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpInicioTaxa.Location = New System.Drawing.Point(708, 34)
        Me.dtpInicioTaxa.Name = "dtpInicioTaxa"
        Me.dtpInicioTaxa.Size = New System.Drawing.Size(95, 23)
        Me.dtpInicioTaxa.TabIndex = 9
        '
        'labelTerminoTaxa
        '
        Me.labelTerminoTaxa.AutoSize = True
        Me.labelTerminoTaxa.Location = New System.Drawing.Point(647, 66)
        Me.labelTerminoTaxa.Name = "labelTerminoTaxa"
        Me.labelTerminoTaxa.Size = New System.Drawing.Size(55, 15)
        Me.labelTerminoTaxa.TabIndex = 10
        Me.labelTerminoTaxa.Text = "Término:"
        '
        'labelInicioTaxa
        '
        Me.labelInicioTaxa.AutoSize = True
        Me.labelInicioTaxa.Location = New System.Drawing.Point(663, 37)
        Me.labelInicioTaxa.Name = "labelInicioTaxa"
        Me.labelInicioTaxa.Size = New System.Drawing.Size(39, 15)
        Me.labelInicioTaxa.TabIndex = 8
        Me.labelInicioTaxa.Text = "Início:"
        '
        'cmbTaxas
        '
        Me.cmbTaxas.AccessibleDescription = "`Taxas`"
        Me.cmbTaxas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTaxas.FormattingEnabled = True
        Me.cmbTaxas.Location = New System.Drawing.Point(78, 34)
        Me.cmbTaxas.Name = "cmbTaxas"
        Me.cmbTaxas.Size = New System.Drawing.Size(388, 23)
        Me.cmbTaxas.TabIndex = 2
        '
        'gbTaxasSolicitadas
        '
        Me.gbTaxasSolicitadas.Controls.Add(Me.lvTaxas)
        Me.gbTaxasSolicitadas.Controls.Add(Me.labelValorTotalTaxas)
        Me.gbTaxasSolicitadas.Controls.Add(Me.txtValorTotalTaxas)
        Me.gbTaxasSolicitadas.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbTaxasSolicitadas.Location = New System.Drawing.Point(6, 92)
        Me.gbTaxasSolicitadas.Name = "gbTaxasSolicitadas"
        Me.gbTaxasSolicitadas.Padding = New System.Windows.Forms.Padding(15, 3, 15, 7)
        Me.gbTaxasSolicitadas.Size = New System.Drawing.Size(797, 203)
        Me.gbTaxasSolicitadas.TabIndex = 12
        Me.gbTaxasSolicitadas.TabStop = False
        Me.gbTaxasSolicitadas.Text = "Taxas Solicitadas"
        '
        'lvTaxas
        '
        Me.lvTaxas.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader12, Me.ColumnHeader13, Me.ColumnHeader14})
        Me.lvTaxas.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvTaxas.FullRowSelect = True
        Me.lvTaxas.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvTaxas.HideSelection = False
        Me.lvTaxas.Location = New System.Drawing.Point(18, 22)
        Me.lvTaxas.MultiSelect = False
        Me.lvTaxas.Name = "lvTaxas"
        Me.lvTaxas.Size = New System.Drawing.Size(761, 142)
        Me.lvTaxas.TabIndex = 0
        Me.lvTaxas.UseCompatibleStateImageBehavior = False
        Me.lvTaxas.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "id_convenio"
        Me.ColumnHeader8.Width = 0
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Código"
        Me.ColumnHeader9.Width = 75
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Descrição"
        Me.ColumnHeader10.Width = 210
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "Valor (R$)"
        Me.ColumnHeader11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader11.Width = 70
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "Data Início"
        Me.ColumnHeader12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader12.Width = 84
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "Data Término"
        Me.ColumnHeader13.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader13.Width = 84
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "Referência"
        Me.ColumnHeader14.Width = 217
        '
        'labelValorTotalTaxas
        '
        Me.labelValorTotalTaxas.AutoSize = True
        Me.labelValorTotalTaxas.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelValorTotalTaxas.Location = New System.Drawing.Point(577, 173)
        Me.labelValorTotalTaxas.Name = "labelValorTotalTaxas"
        Me.labelValorTotalTaxas.Size = New System.Drawing.Size(94, 15)
        Me.labelValorTotalTaxas.TabIndex = 1
        Me.labelValorTotalTaxas.Text = "Valor Total (R$):"
        '
        'txtValorTotalTaxas
        '
        Me.txtValorTotalTaxas.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorTotalTaxas.Location = New System.Drawing.Point(679, 170)
        Me.txtValorTotalTaxas.Name = "txtValorTotalTaxas"
        Me.txtValorTotalTaxas.ReadOnly = True
        Me.txtValorTotalTaxas.Size = New System.Drawing.Size(100, 23)
        Me.txtValorTotalTaxas.TabIndex = 2
        Me.txtValorTotalTaxas.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'menuTaxas
        '
        Me.menuTaxas.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btNovaTaxa, Me.btSalvarTaxa, Me.btExcluirTaxa})
        Me.menuTaxas.Location = New System.Drawing.Point(3, 3)
        Me.menuTaxas.Name = "menuTaxas"
        Me.menuTaxas.Size = New System.Drawing.Size(803, 25)
        Me.menuTaxas.TabIndex = 0
        Me.menuTaxas.Text = "ToolStrip3"
        '
        'btNovaTaxa
        '
        Me.btNovaTaxa.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btNovaTaxa.Image = CType(resources.GetObject("btNovaTaxa.Image"), System.Drawing.Image)
        Me.btNovaTaxa.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btNovaTaxa.Name = "btNovaTaxa"
        Me.btNovaTaxa.Size = New System.Drawing.Size(23, 22)
        Me.btNovaTaxa.Text = "Nova Taxa"
        '
        'btSalvarTaxa
        '
        Me.btSalvarTaxa.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btSalvarTaxa.Image = CType(resources.GetObject("btSalvarTaxa.Image"), System.Drawing.Image)
        Me.btSalvarTaxa.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btSalvarTaxa.Name = "btSalvarTaxa"
        Me.btSalvarTaxa.Size = New System.Drawing.Size(23, 22)
        Me.btSalvarTaxa.Text = "Gravar Taxa"
        '
        'btExcluirTaxa
        '
        Me.btExcluirTaxa.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btExcluirTaxa.Image = CType(resources.GetObject("btExcluirTaxa.Image"), System.Drawing.Image)
        Me.btExcluirTaxa.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btExcluirTaxa.Name = "btExcluirTaxa"
        Me.btExcluirTaxa.Size = New System.Drawing.Size(23, 22)
        Me.btExcluirTaxa.Text = "Excluir Taxa"
        '
        'tabDiversos
        '
        Me.tabDiversos.Controls.Add(Me.labelDiversos)
        Me.tabDiversos.Controls.Add(Me.btRefreshDiversos)
        Me.tabDiversos.Controls.Add(Me.labelValorDiverso)
        Me.tabDiversos.Controls.Add(Me.labelReferenciaDiverso)
        Me.tabDiversos.Controls.Add(Me.txtReferenciaDiverso)
        Me.tabDiversos.Controls.Add(Me.dtpTerminoDiverso)
        Me.tabDiversos.Controls.Add(Me.txtValorDiverso)
        Me.tabDiversos.Controls.Add(Me.dtpInicioDiverso)
        Me.tabDiversos.Controls.Add(Me.labelTerminoDiverso)
        Me.tabDiversos.Controls.Add(Me.labelInicioDiverso)
        Me.tabDiversos.Controls.Add(Me.cmbDiversos)
        Me.tabDiversos.Controls.Add(Me.gbDiversosSolicitados)
        Me.tabDiversos.Controls.Add(Me.menuDiversos)
        Me.tabDiversos.Location = New System.Drawing.Point(4, 24)
        Me.tabDiversos.Name = "tabDiversos"
        Me.tabDiversos.Padding = New System.Windows.Forms.Padding(3)
        Me.tabDiversos.Size = New System.Drawing.Size(809, 301)
        Me.tabDiversos.TabIndex = 3
        Me.tabDiversos.Text = "Diversos"
        Me.tabDiversos.UseVisualStyleBackColor = True
        '
        'labelDiversos
        '
        Me.labelDiversos.AutoSize = True
        Me.labelDiversos.Location = New System.Drawing.Point(18, 37)
        Me.labelDiversos.Name = "labelDiversos"
        Me.labelDiversos.Size = New System.Drawing.Size(54, 15)
        Me.labelDiversos.TabIndex = 1
        Me.labelDiversos.Text = "Diversos:"
        '
        'btRefreshDiversos
        '
        Me.btRefreshDiversos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btRefreshDiversos.Image = My.Resources.Resources._22
        Me.btRefreshDiversos.Location = New System.Drawing.Point(466, 33)
        Me.btRefreshDiversos.Name = "btRefreshDiversos"
        Me.btRefreshDiversos.Size = New System.Drawing.Size(24, 25)
        Me.btRefreshDiversos.TabIndex = 3
        Me.btRefreshDiversos.UseVisualStyleBackColor = True
        '
        'labelValorDiverso
        '
        Me.labelValorDiverso.AutoSize = True
        Me.labelValorDiverso.Location = New System.Drawing.Point(506, 37)
        Me.labelValorDiverso.Name = "labelValorDiverso"
        Me.labelValorDiverso.Size = New System.Drawing.Size(61, 15)
        Me.labelValorDiverso.TabIndex = 4
        Me.labelValorDiverso.Text = "Valor (R$):"
        '
        'labelReferenciaDiverso
        '
        Me.labelReferenciaDiverso.AutoSize = True
        Me.labelReferenciaDiverso.Location = New System.Drawing.Point(7, 66)
        Me.labelReferenciaDiverso.Name = "labelReferenciaDiverso"
        Me.labelReferenciaDiverso.Size = New System.Drawing.Size(65, 15)
        Me.labelReferenciaDiverso.TabIndex = 6
        Me.labelReferenciaDiverso.Text = "Referência:"
        '
        'txtReferenciaDiverso
        '
        Me.txtReferenciaDiverso.Location = New System.Drawing.Point(78, 63)
        Me.txtReferenciaDiverso.Name = "txtReferenciaDiverso"
        Me.txtReferenciaDiverso.Size = New System.Drawing.Size(553, 23)
        Me.txtReferenciaDiverso.TabIndex = 7
        '
        'dtpTerminoDiverso
        '
        Me.dtpTerminoDiverso.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpTerminoDiverso.Location = New System.Drawing.Point(708, 63)
        Me.dtpTerminoDiverso.Name = "dtpTerminoDiverso"
        Me.dtpTerminoDiverso.Size = New System.Drawing.Size(95, 23)
        Me.dtpTerminoDiverso.TabIndex = 11
        '
        'txtValorDiverso
        '
        Me.txtValorDiverso.AccessibleDescription = "`Valor do Diverso`"
        Me.txtValorDiverso.Location = New System.Drawing.Point(573, 34)
        Me.txtValorDiverso.Name = "txtValorDiverso"
        Me.txtValorDiverso.Size = New System.Drawing.Size(58, 23)
        Me.txtValorDiverso.TabIndex = 5
        Me.txtValorDiverso.Text = "0,00"
        Me.txtValorDiverso.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'dtpInicioDiverso
        '
        Me.dtpInicioDiverso.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpInicioDiverso.Location = New System.Drawing.Point(708, 34)
        Me.dtpInicioDiverso.Name = "dtpInicioDiverso"
        Me.dtpInicioDiverso.Size = New System.Drawing.Size(95, 23)
        Me.dtpInicioDiverso.TabIndex = 9
        '
        'labelTerminoDiverso
        '
        Me.labelTerminoDiverso.AutoSize = True
        Me.labelTerminoDiverso.Location = New System.Drawing.Point(647, 66)
        Me.labelTerminoDiverso.Name = "labelTerminoDiverso"
        Me.labelTerminoDiverso.Size = New System.Drawing.Size(55, 15)
        Me.labelTerminoDiverso.TabIndex = 10
        Me.labelTerminoDiverso.Text = "Término:"
        '
        'labelInicioDiverso
        '
        Me.labelInicioDiverso.AutoSize = True
        Me.labelInicioDiverso.Location = New System.Drawing.Point(663, 37)
        Me.labelInicioDiverso.Name = "labelInicioDiverso"
        Me.labelInicioDiverso.Size = New System.Drawing.Size(39, 15)
        Me.labelInicioDiverso.TabIndex = 8
        Me.labelInicioDiverso.Text = "Início:"
        '
        'cmbDiversos
        '
        Me.cmbDiversos.AccessibleDescription = "`Diversos`"
        Me.cmbDiversos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDiversos.FormattingEnabled = True
        Me.cmbDiversos.Location = New System.Drawing.Point(78, 34)
        Me.cmbDiversos.Name = "cmbDiversos"
        Me.cmbDiversos.Size = New System.Drawing.Size(388, 23)
        Me.cmbDiversos.TabIndex = 2
        '
        'gbDiversosSolicitados
        '
        Me.gbDiversosSolicitados.Controls.Add(Me.lvDiversos)
        Me.gbDiversosSolicitados.Controls.Add(Me.labelValorTotalDiversos)
        Me.gbDiversosSolicitados.Controls.Add(Me.txtValorTotalDiverso)
        Me.gbDiversosSolicitados.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbDiversosSolicitados.Location = New System.Drawing.Point(6, 92)
        Me.gbDiversosSolicitados.Name = "gbDiversosSolicitados"
        Me.gbDiversosSolicitados.Padding = New System.Windows.Forms.Padding(15, 3, 15, 7)
        Me.gbDiversosSolicitados.Size = New System.Drawing.Size(797, 203)
        Me.gbDiversosSolicitados.TabIndex = 12
        Me.gbDiversosSolicitados.TabStop = False
        Me.gbDiversosSolicitados.Text = "Diversos Solicitados"
        '
        'lvDiversos
        '
        Me.lvDiversos.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader15, Me.ColumnHeader16, Me.ColumnHeader17, Me.ColumnHeader18, Me.ColumnHeader19, Me.ColumnHeader20, Me.ColumnHeader21})
        Me.lvDiversos.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvDiversos.FullRowSelect = True
        Me.lvDiversos.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvDiversos.HideSelection = False
        Me.lvDiversos.Location = New System.Drawing.Point(18, 22)
        Me.lvDiversos.MultiSelect = False
        Me.lvDiversos.Name = "lvDiversos"
        Me.lvDiversos.Size = New System.Drawing.Size(761, 142)
        Me.lvDiversos.TabIndex = 0
        Me.lvDiversos.UseCompatibleStateImageBehavior = False
        Me.lvDiversos.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Text = "id_convenio"
        Me.ColumnHeader15.Width = 0
        '
        'ColumnHeader16
        '
        Me.ColumnHeader16.Text = "Código"
        Me.ColumnHeader16.Width = 75
        '
        'ColumnHeader17
        '
        Me.ColumnHeader17.Text = "Descrição"
        Me.ColumnHeader17.Width = 210
        '
        'ColumnHeader18
        '
        Me.ColumnHeader18.Text = "Valor (R$)"
        Me.ColumnHeader18.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader18.Width = 70
        '
        'ColumnHeader19
        '
        Me.ColumnHeader19.Text = "Data Início"
        Me.ColumnHeader19.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader19.Width = 84
        '
        'ColumnHeader20
        '
        Me.ColumnHeader20.Text = "Data Término"
        Me.ColumnHeader20.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader20.Width = 84
        '
        'ColumnHeader21
        '
        Me.ColumnHeader21.Text = "Referência"
        Me.ColumnHeader21.Width = 217
        '
        'labelValorTotalDiversos
        '
        Me.labelValorTotalDiversos.AutoSize = True
        Me.labelValorTotalDiversos.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelValorTotalDiversos.Location = New System.Drawing.Point(577, 173)
        Me.labelValorTotalDiversos.Name = "labelValorTotalDiversos"
        Me.labelValorTotalDiversos.Size = New System.Drawing.Size(94, 15)
        Me.labelValorTotalDiversos.TabIndex = 1
        Me.labelValorTotalDiversos.Text = "Valor Total (R$):"
        '
        'txtValorTotalDiverso
        '
        Me.txtValorTotalDiverso.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorTotalDiverso.Location = New System.Drawing.Point(679, 170)
        Me.txtValorTotalDiverso.Name = "txtValorTotalDiverso"
        Me.txtValorTotalDiverso.ReadOnly = True
        Me.txtValorTotalDiverso.Size = New System.Drawing.Size(100, 23)
        Me.txtValorTotalDiverso.TabIndex = 2
        Me.txtValorTotalDiverso.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'menuDiversos
        '
        Me.menuDiversos.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btNovoDiverso, Me.btSalvarDiverso, Me.btExcluirDiverso})
        Me.menuDiversos.Location = New System.Drawing.Point(3, 3)
        Me.menuDiversos.Name = "menuDiversos"
        Me.menuDiversos.Size = New System.Drawing.Size(803, 25)
        Me.menuDiversos.TabIndex = 0
        Me.menuDiversos.Text = "ToolStrip4"
        '
        'btNovoDiverso
        '
        Me.btNovoDiverso.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btNovoDiverso.Image = CType(resources.GetObject("btNovoDiverso.Image"), System.Drawing.Image)
        Me.btNovoDiverso.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btNovoDiverso.Name = "btNovoDiverso"
        Me.btNovoDiverso.Size = New System.Drawing.Size(23, 22)
        Me.btNovoDiverso.Text = "Novo Diverso"
        '
        'btSalvarDiverso
        '
        Me.btSalvarDiverso.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btSalvarDiverso.Image = CType(resources.GetObject("btSalvarDiverso.Image"), System.Drawing.Image)
        Me.btSalvarDiverso.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btSalvarDiverso.Name = "btSalvarDiverso"
        Me.btSalvarDiverso.Size = New System.Drawing.Size(23, 22)
        Me.btSalvarDiverso.Text = "Gravar Diverso"
        '
        'btExcluirDiverso
        '
        Me.btExcluirDiverso.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btExcluirDiverso.Image = CType(resources.GetObject("btExcluirDiverso.Image"), System.Drawing.Image)
        Me.btExcluirDiverso.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btExcluirDiverso.Name = "btExcluirDiverso"
        Me.btExcluirDiverso.Size = New System.Drawing.Size(23, 22)
        Me.btExcluirDiverso.Text = "Excluir Diverso"
        '
        'tabDevolucoes
        '
        Me.tabDevolucoes.Controls.Add(Me.menuDevolucoes)
        Me.tabDevolucoes.Controls.Add(Me.GroupBox1)
        Me.tabDevolucoes.Controls.Add(Me.dtpTerminoDevolucao)
        Me.tabDevolucoes.Controls.Add(Me.dtpInicioDevolucao)
        Me.tabDevolucoes.Controls.Add(Me.Label4)
        Me.tabDevolucoes.Controls.Add(Me.Label5)
        Me.tabDevolucoes.Controls.Add(Me.btRefreshDevolucoes)
        Me.tabDevolucoes.Controls.Add(Me.Label2)
        Me.tabDevolucoes.Controls.Add(Me.Label3)
        Me.tabDevolucoes.Controls.Add(Me.txtReferenciaDevolucao)
        Me.tabDevolucoes.Controls.Add(Me.txtValorDevolucao)
        Me.tabDevolucoes.Controls.Add(Me.Label1)
        Me.tabDevolucoes.Controls.Add(Me.cmbDevolucoes)
        Me.tabDevolucoes.Location = New System.Drawing.Point(4, 24)
        Me.tabDevolucoes.Name = "tabDevolucoes"
        Me.tabDevolucoes.Padding = New System.Windows.Forms.Padding(3)
        Me.tabDevolucoes.Size = New System.Drawing.Size(809, 301)
        Me.tabDevolucoes.TabIndex = 4
        Me.tabDevolucoes.Text = "Devoluções"
        Me.tabDevolucoes.UseVisualStyleBackColor = True
        '
        'menuDevolucoes
        '
        Me.menuDevolucoes.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btNovaDevolucao, Me.btSalvarDevolucao, Me.btExcluirDevolucao})
        Me.menuDevolucoes.Location = New System.Drawing.Point(3, 3)
        Me.menuDevolucoes.Name = "menuDevolucoes"
        Me.menuDevolucoes.Size = New System.Drawing.Size(803, 25)
        Me.menuDevolucoes.TabIndex = 0
        Me.menuDevolucoes.Text = "ToolStrip4"
        '
        'btNovaDevolucao
        '
        Me.btNovaDevolucao.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btNovaDevolucao.Image = CType(resources.GetObject("btNovaDevolucao.Image"), System.Drawing.Image)
        Me.btNovaDevolucao.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btNovaDevolucao.Name = "btNovaDevolucao"
        Me.btNovaDevolucao.Size = New System.Drawing.Size(23, 22)
        Me.btNovaDevolucao.Text = "Nova Devolução"
        '
        'btSalvarDevolucao
        '
        Me.btSalvarDevolucao.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btSalvarDevolucao.Image = CType(resources.GetObject("btSalvarDevolucao.Image"), System.Drawing.Image)
        Me.btSalvarDevolucao.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btSalvarDevolucao.Name = "btSalvarDevolucao"
        Me.btSalvarDevolucao.Size = New System.Drawing.Size(23, 22)
        Me.btSalvarDevolucao.Text = "Gravar Devolução"
        '
        'btExcluirDevolucao
        '
        Me.btExcluirDevolucao.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btExcluirDevolucao.Image = CType(resources.GetObject("btExcluirDevolucao.Image"), System.Drawing.Image)
        Me.btExcluirDevolucao.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btExcluirDevolucao.Name = "btExcluirDevolucao"
        Me.btExcluirDevolucao.Size = New System.Drawing.Size(23, 22)
        Me.btExcluirDevolucao.Text = "Excluir Devolução"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lvDevolucoes)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtValorTotalDevolucoes)
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(6, 92)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(15, 3, 15, 7)
        Me.GroupBox1.Size = New System.Drawing.Size(797, 203)
        Me.GroupBox1.TabIndex = 11
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Devolucoes Solicitadas"
        '
        'lvDevolucoes
        '
        Me.lvDevolucoes.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7})
        Me.lvDevolucoes.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvDevolucoes.FullRowSelect = True
        Me.lvDevolucoes.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvDevolucoes.HideSelection = False
        Me.lvDevolucoes.Location = New System.Drawing.Point(18, 22)
        Me.lvDevolucoes.MultiSelect = False
        Me.lvDevolucoes.Name = "lvDevolucoes"
        Me.lvDevolucoes.Size = New System.Drawing.Size(761, 142)
        Me.lvDevolucoes.TabIndex = 0
        Me.lvDevolucoes.UseCompatibleStateImageBehavior = False
        Me.lvDevolucoes.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "id_convenio"
        Me.ColumnHeader1.Width = 0
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Código"
        Me.ColumnHeader2.Width = 75
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Descrição"
        Me.ColumnHeader3.Width = 210
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Valor (R$)"
        Me.ColumnHeader4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader4.Width = 70
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Data Início"
        Me.ColumnHeader5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader5.Width = 84
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Data Término"
        Me.ColumnHeader6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader6.Width = 84
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Referência"
        Me.ColumnHeader7.Width = 217
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(577, 173)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(94, 15)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "Valor Total (R$):"
        '
        'txtValorTotalDevolucoes
        '
        Me.txtValorTotalDevolucoes.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorTotalDevolucoes.Location = New System.Drawing.Point(679, 170)
        Me.txtValorTotalDevolucoes.Name = "txtValorTotalDevolucoes"
        Me.txtValorTotalDevolucoes.ReadOnly = True
        Me.txtValorTotalDevolucoes.Size = New System.Drawing.Size(100, 23)
        Me.txtValorTotalDevolucoes.TabIndex = 2
        Me.txtValorTotalDevolucoes.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'dtpTerminoDevolucao
        '
        Me.dtpTerminoDevolucao.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpTerminoDevolucao.Location = New System.Drawing.Point(708, 63)
        Me.dtpTerminoDevolucao.Name = "dtpTerminoDevolucao"
        Me.dtpTerminoDevolucao.Size = New System.Drawing.Size(95, 23)
        Me.dtpTerminoDevolucao.TabIndex = 11
        '
        'dtpInicioDevolucao
        '
        Me.dtpInicioDevolucao.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpInicioDevolucao.Location = New System.Drawing.Point(708, 34)
        Me.dtpInicioDevolucao.Name = "dtpInicioDevolucao"
        Me.dtpInicioDevolucao.Size = New System.Drawing.Size(95, 23)
        Me.dtpInicioDevolucao.TabIndex = 9
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(647, 66)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(55, 15)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Término:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(663, 37)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(39, 15)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Início:"
        '
        'btRefreshDevolucoes
        '
        Me.btRefreshDevolucoes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btRefreshDevolucoes.Image = My.Resources.Resources._22
        Me.btRefreshDevolucoes.Location = New System.Drawing.Point(466, 33)
        Me.btRefreshDevolucoes.Name = "btRefreshDevolucoes"
        Me.btRefreshDevolucoes.Size = New System.Drawing.Size(24, 25)
        Me.btRefreshDevolucoes.TabIndex = 3
        Me.btRefreshDevolucoes.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(506, 37)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(61, 15)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Valor (R$):"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(7, 66)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 15)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Referência:"
        '
        'txtReferenciaDevolucao
        '
        Me.txtReferenciaDevolucao.Location = New System.Drawing.Point(78, 63)
        Me.txtReferenciaDevolucao.Name = "txtReferenciaDevolucao"
        Me.txtReferenciaDevolucao.Size = New System.Drawing.Size(553, 23)
        Me.txtReferenciaDevolucao.TabIndex = 7
        '
        'txtValorDevolucao
        '
        Me.txtValorDevolucao.AccessibleDescription = "`Valor da Devolução`"
        Me.txtValorDevolucao.Location = New System.Drawing.Point(573, 34)
        Me.txtValorDevolucao.Name = "txtValorDevolucao"
        Me.txtValorDevolucao.Size = New System.Drawing.Size(58, 23)
        Me.txtValorDevolucao.TabIndex = 5
        Me.txtValorDevolucao.Text = "0,00"
        Me.txtValorDevolucao.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(1, 37)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(71, 15)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Devoluções:"
        '
        'cmbDevolucoes
        '
        Me.cmbDevolucoes.AccessibleDescription = "`Devoluções`"
        Me.cmbDevolucoes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDevolucoes.FormattingEnabled = True
        Me.cmbDevolucoes.Location = New System.Drawing.Point(78, 34)
        Me.cmbDevolucoes.Name = "cmbDevolucoes"
        Me.cmbDevolucoes.Size = New System.Drawing.Size(388, 23)
        Me.cmbDevolucoes.TabIndex = 2
        '
        'txtZlc
        '
        Me.txtZlc.Enabled = False
        Me.txtZlc.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtZlc.Location = New System.Drawing.Point(729, 28)
        Me.txtZlc.Name = "txtZlc"
        Me.txtZlc.Size = New System.Drawing.Size(100, 23)
        Me.txtZlc.TabIndex = 7
        Me.txtZlc.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Enabled = False
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(726, 10)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(21, 15)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "zlc"
        Me.Label9.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Enabled = False
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(408, 10)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(84, 15)
        Me.Label11.TabIndex = 9
        Me.Label11.Text = "unid_id_fatwin"
        Me.Label11.Visible = False
        '
        'txtUnidIdFatwin
        '
        Me.txtUnidIdFatwin.Enabled = False
        Me.txtUnidIdFatwin.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUnidIdFatwin.Location = New System.Drawing.Point(411, 28)
        Me.txtUnidIdFatwin.Name = "txtUnidIdFatwin"
        Me.txtUnidIdFatwin.Size = New System.Drawing.Size(100, 23)
        Me.txtUnidIdFatwin.TabIndex = 10
        Me.txtUnidIdFatwin.Visible = False
        '
        'frmConveniosTaxasDiversos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(841, 546)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txtUnidIdFatwin)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtZlc)
        Me.Controls.Add(Me.labelFaseLigacao)
        Me.Controls.Add(Me.gbUnidadeConsumidora)
        Me.Controls.Add(Me.labelIdConsumidor)
        Me.Controls.Add(Me.tabPrincipal)
        Me.Controls.Add(Me.txtIdConsumidor)
        Me.Controls.Add(Me.txtFaseLigacao)
        Me.Controls.Add(Me.menuPrincipal)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmConveniosTaxasDiversos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Convênios, Taxas, Diversos e Devoluções"
        Me.menuPrincipal.ResumeLayout(False)
        Me.menuPrincipal.PerformLayout()
        Me.gbUnidadeConsumidora.ResumeLayout(False)
        Me.gbUnidadeConsumidora.PerformLayout()
        Me.tabPrincipal.ResumeLayout(False)
        Me.tabConvenios.ResumeLayout(False)
        Me.tabConvenios.PerformLayout()
        Me.menuConvenios.ResumeLayout(False)
        Me.menuConvenios.PerformLayout()
        Me.gbConveniosSolicitados.ResumeLayout(False)
        Me.gbConveniosSolicitados.PerformLayout()
        Me.tabTaxas.ResumeLayout(False)
        Me.tabTaxas.PerformLayout()
        Me.gbTaxasSolicitadas.ResumeLayout(False)
        Me.gbTaxasSolicitadas.PerformLayout()
        Me.menuTaxas.ResumeLayout(False)
        Me.menuTaxas.PerformLayout()
        Me.tabDiversos.ResumeLayout(False)
        Me.tabDiversos.PerformLayout()
        Me.gbDiversosSolicitados.ResumeLayout(False)
        Me.gbDiversosSolicitados.PerformLayout()
        Me.menuDiversos.ResumeLayout(False)
        Me.menuDiversos.PerformLayout()
        Me.tabDevolucoes.ResumeLayout(False)
        Me.tabDevolucoes.PerformLayout()
        Me.menuDevolucoes.ResumeLayout(False)
        Me.menuDevolucoes.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
