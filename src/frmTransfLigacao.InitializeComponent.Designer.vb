Partial Class frmTransfLigacao
    Inherits System.Windows.Forms.Form

    'The code below is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTransfLigacao))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btNovo = New System.Windows.Forms.ToolStripButton()
        Me.btSalvar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btPesquisar = New System.Windows.Forms.ToolStripButton()
        Me.btImprimir = New System.Windows.Forms.ToolStripButton()
        Me.btFechar = New System.Windows.Forms.ToolStripButton()
        Me.btCancelar = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtRegImovel = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txtcodPrincipalEnd = New System.Windows.Forms.TextBox()
        Me.txtUfUc = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtComplementoUC = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtNumeroUC = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtDistritoUC = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtCodEndUC = New System.Windows.Forms.TextBox()
        Me.txtRgConsAtual = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtCPFConsAtual = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtNomeConsAtual = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtCodConsAtual = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtSubClasseUC = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtClasseUC = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtMunicipioUC = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtcepUC = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtBairroUC = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtSituacaoUC = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtMedidorUC = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtEndUC = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btLimparFormUC = New System.Windows.Forms.Button()
        Me.btPesqUC = New System.Windows.Forms.Button()
        Me.txtCodUC = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtTipo = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.btNovoConsumidor = New System.Windows.Forms.Button()
        Me.txtRgConsNovo = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtCPFConsNovo = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtNomeConsNovo = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.txtCodConsNovo = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.tabunid = New System.Windows.Forms.TabControl()
        Me.tabLigacao = New System.Windows.Forms.TabPage()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.txtMotivo = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.txtClasseTarifaria = New System.Windows.Forms.TextBox()
        Me.txtZlc = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.cmbGrupo = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.cmbClasse = New System.Windows.Forms.ComboBox()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.TabDados = New System.Windows.Forms.TabPage()
        Me.GroupEntrega = New System.Windows.Forms.GroupBox()
        Me.txtDistritoEntrega = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtCodPrincipalEndEntrega = New System.Windows.Forms.TextBox()
        Me.chkEntrega = New System.Windows.Forms.CheckBox()
        Me.txtEnderecoEntrega = New System.Windows.Forms.TextBox()
        Me.btLimpaEnderecoEntrega = New System.Windows.Forms.Button()
        Me.btLocalizaEnderecoEntrega = New System.Windows.Forms.Button()
        Me.txtCodigoEnderecoEntrega = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.txtComplementoEntrega = New System.Windows.Forms.TextBox()
        Me.txtNumeroEntrega = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.txtBairroEntrega = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.txtCepEntrega = New System.Windows.Forms.MaskedTextBox()
        Me.txtUFentrega = New System.Windows.Forms.TextBox()
        Me.txtMunicipioEntrega = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtFax = New System.Windows.Forms.MaskedTextBox()
        Me.txtCelular = New System.Windows.Forms.MaskedTextBox()
        Me.txtTelefone = New System.Windows.Forms.MaskedTextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.tabContratos = New System.Windows.Forms.TabPage()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.cmbBanco = New System.Windows.Forms.ComboBox()
        Me.txtContaCorrente = New System.Windows.Forms.TextBox()
        Me.txtAgencia = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.txtDataContrato = New System.Windows.Forms.DateTimePicker()
        Me.txtDemandaFP = New System.Windows.Forms.TextBox()
        Me.txtDemandaPonta = New System.Windows.Forms.TextBox()
        Me.txtDemandaContratada = New System.Windows.Forms.TextBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.tabInf = New System.Windows.Forms.TabPage()
        Me.GroupCombo = New System.Windows.Forms.GroupBox()
        Me.cmbDiaVencimento = New System.Windows.Forms.ComboBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.cmbRegiao = New System.Windows.Forms.ComboBox()
        Me.cmbTensao = New System.Windows.Forms.ComboBox()
        Me.cmbTipoFase = New System.Windows.Forms.ComboBox()
        Me.cmbFaseLigacao = New System.Windows.Forms.ComboBox()
        Me.cmbTipoLigacao = New System.Windows.Forms.ComboBox()
        Me.cmbConjunto = New System.Windows.Forms.ComboBox()
        Me.GroupCheck = New System.Windows.Forms.GroupBox()
        Me.chkAliquotaDiferente = New System.Windows.Forms.CheckBox()
        Me.chkPagamentoDuvidoso = New System.Windows.Forms.CheckBox()
        Me.chkVencimentoProxMes = New System.Windows.Forms.CheckBox()
        Me.chkVipTecnico = New System.Windows.Forms.CheckBox()
        Me.chkVipComercial = New System.Windows.Forms.CheckBox()
        Me.chkQH = New System.Windows.Forms.CheckBox()
        Me.chkPagamentoGoverno = New System.Windows.Forms.CheckBox()
        Me.chkAparelhoSaude = New System.Windows.Forms.CheckBox()
        Me.tabDividas = New System.Windows.Forms.TabPage()
        Me.btPesquisarFatura = New System.Windows.Forms.Button()
        Me.txtValorDivida = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtQtdeDivida = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.lvDivida = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.tabCarga = New System.Windows.Forms.TabPage()
        Me.btCadastroCarga = New System.Windows.Forms.Button()
        Me.txtTotalCarga = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.lvCarga = New System.Windows.Forms.ListView()
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader13 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader14 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader15 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtProtocolo = New System.Windows.Forms.TextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label38 = New System.Windows.Forms.Label()
        Me.txtUnidIdFatwin = New System.Windows.Forms.TextBox()
        Me.ToolStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.tabunid.SuspendLayout()
        Me.tabLigacao.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.TabDados.SuspendLayout()
        Me.GroupEntrega.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.tabContratos.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.tabInf.SuspendLayout()
        Me.GroupCombo.SuspendLayout()
        Me.GroupCheck.SuspendLayout()
        Me.tabDividas.SuspendLayout()
        Me.tabCarga.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btNovo, Me.btSalvar, Me.ToolStripSeparator1, Me.btPesquisar, Me.btImprimir, Me.btFechar, Me.btCancelar})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(719, 54)
        Me.ToolStrip1.TabIndex = 3
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btNovo
        '
        Me.btNovo.Image = My.Resources.Resources.add
        Me.btNovo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btNovo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btNovo.Name = "btNovo"
        Me.btNovo.Size = New System.Drawing.Size(40, 51)
        Me.btNovo.Text = "&Novo"
        Me.btNovo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btNovo.Visible = False
        '
        'btSalvar
        '
        Me.btSalvar.Image = My.Resources.Resources.accept
        Me.btSalvar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btSalvar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btSalvar.Name = "btSalvar"
        Me.btSalvar.Size = New System.Drawing.Size(42, 51)
        Me.btSalvar.Text = "&Salvar"
        Me.btSalvar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 54)
        '
        'btPesquisar
        '
        Me.btPesquisar.Image = My.Resources.Resources.search
        Me.btPesquisar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btPesquisar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btPesquisar.Name = "btPesquisar"
        Me.btPesquisar.Size = New System.Drawing.Size(61, 51)
        Me.btPesquisar.Text = "Pesquisar"
        Me.btPesquisar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btPesquisar.Visible = False
        '
        'btImprimir
        '
        Me.btImprimir.Enabled = False
        Me.btImprimir.Image = CType(resources.GetObject("btImprimir.Image"), System.Drawing.Image)
        Me.btImprimir.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btImprimir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btImprimir.Name = "btImprimir"
        Me.btImprimir.Size = New System.Drawing.Size(57, 51)
        Me.btImprimir.Text = "Imprimir"
        Me.btImprimir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btImprimir.Visible = False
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
        Me.btFechar.Visible = False
        '
        'btCancelar
        '
        Me.btCancelar.Image = My.Resources.Resources.remove
        Me.btCancelar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btCancelar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btCancelar.Name = "btCancelar"
        Me.btCancelar.Size = New System.Drawing.Size(57, 51)
        Me.btCancelar.Text = "&Cancelar"
        Me.btCancelar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtRegImovel)
        Me.GroupBox1.Controls.Add(Me.Label37)
        Me.GroupBox1.Controls.Add(Me.txtcodPrincipalEnd)
        Me.GroupBox1.Controls.Add(Me.txtUfUc)
        Me.GroupBox1.Controls.Add(Me.Label27)
        Me.GroupBox1.Controls.Add(Me.txtComplementoUC)
        Me.GroupBox1.Controls.Add(Me.Label26)
        Me.GroupBox1.Controls.Add(Me.txtNumeroUC)
        Me.GroupBox1.Controls.Add(Me.Label25)
        Me.GroupBox1.Controls.Add(Me.txtDistritoUC)
        Me.GroupBox1.Controls.Add(Me.Label23)
        Me.GroupBox1.Controls.Add(Me.txtCodEndUC)
        Me.GroupBox1.Controls.Add(Me.txtRgConsAtual)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.txtCPFConsAtual)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.txtNomeConsAtual)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.txtCodConsAtual)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.txtSubClasseUC)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.txtClasseUC)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.txtMunicipioUC)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.txtcepUC)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtBairroUC)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtSituacaoUC)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtMedidorUC)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtEndUC)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.btLimparFormUC)
        Me.GroupBox1.Controls.Add(Me.btPesqUC)
        Me.GroupBox1.Controls.Add(Me.txtCodUC)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(12, 57)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(695, 229)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Dados da UC e Consumidor Atual"
        '
        'txtRegImovel
        '
        Me.txtRegImovel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRegImovel.Location = New System.Drawing.Point(90, 194)
        Me.txtRegImovel.Name = "txtRegImovel"
        Me.txtRegImovel.ReadOnly = True
        Me.txtRegImovel.Size = New System.Drawing.Size(282, 23)
        Me.txtRegImovel.TabIndex = 47
        Me.txtRegImovel.TabStop = False
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(15, 197)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(72, 15)
        Me.Label37.TabIndex = 46
        Me.Label37.Text = "Reg. Imóvel:"
        '
        'txtcodPrincipalEnd
        '
        Me.txtcodPrincipalEnd.Enabled = False
        Me.txtcodPrincipalEnd.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcodPrincipalEnd.Location = New System.Drawing.Point(629, 190)
        Me.txtcodPrincipalEnd.Name = "txtcodPrincipalEnd"
        Me.txtcodPrincipalEnd.Size = New System.Drawing.Size(52, 23)
        Me.txtcodPrincipalEnd.TabIndex = 45
        Me.txtcodPrincipalEnd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtcodPrincipalEnd.Visible = False
        '
        'txtUfUc
        '
        Me.txtUfUc.BackColor = System.Drawing.SystemColors.Control
        Me.txtUfUc.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUfUc.Location = New System.Drawing.Point(642, 132)
        Me.txtUfUc.MaxLength = 2
        Me.txtUfUc.Name = "txtUfUc"
        Me.txtUfUc.ReadOnly = True
        Me.txtUfUc.Size = New System.Drawing.Size(39, 23)
        Me.txtUfUc.TabIndex = 28
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(618, 136)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(24, 15)
        Me.Label27.TabIndex = 27
        Me.Label27.Text = "UF:"
        '
        'txtComplementoUC
        '
        Me.txtComplementoUC.BackColor = System.Drawing.SystemColors.Control
        Me.txtComplementoUC.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComplementoUC.Location = New System.Drawing.Point(556, 163)
        Me.txtComplementoUC.Name = "txtComplementoUC"
        Me.txtComplementoUC.ReadOnly = True
        Me.txtComplementoUC.Size = New System.Drawing.Size(125, 23)
        Me.txtComplementoUC.TabIndex = 36
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(463, 167)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(87, 15)
        Me.Label26.TabIndex = 35
        Me.Label26.Text = "Complemento:"
        '
        'txtNumeroUC
        '
        Me.txtNumeroUC.BackColor = System.Drawing.SystemColors.Control
        Me.txtNumeroUC.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumeroUC.Location = New System.Drawing.Point(260, 163)
        Me.txtNumeroUC.Name = "txtNumeroUC"
        Me.txtNumeroUC.ReadOnly = True
        Me.txtNumeroUC.Size = New System.Drawing.Size(81, 23)
        Me.txtNumeroUC.TabIndex = 32
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(204, 167)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(54, 15)
        Me.Label25.TabIndex = 31
        Me.Label25.Text = "Número:"
        '
        'txtDistritoUC
        '
        Me.txtDistritoUC.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDistritoUC.Location = New System.Drawing.Point(90, 163)
        Me.txtDistritoUC.Name = "txtDistritoUC"
        Me.txtDistritoUC.ReadOnly = True
        Me.txtDistritoUC.Size = New System.Drawing.Size(99, 23)
        Me.txtDistritoUC.TabIndex = 30
        Me.txtDistritoUC.TabStop = False
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(39, 167)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(48, 15)
        Me.Label23.TabIndex = 29
        Me.Label23.Text = "Distrito:"
        '
        'txtCodEndUC
        '
        Me.txtCodEndUC.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodEndUC.Location = New System.Drawing.Point(90, 105)
        Me.txtCodEndUC.Name = "txtCodEndUC"
        Me.txtCodEndUC.ReadOnly = True
        Me.txtCodEndUC.Size = New System.Drawing.Size(50, 23)
        Me.txtCodEndUC.TabIndex = 21
        Me.txtCodEndUC.TabStop = False
        '
        'txtRgConsAtual
        '
        Me.txtRgConsAtual.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRgConsAtual.Location = New System.Drawing.Point(501, 18)
        Me.txtRgConsAtual.Name = "txtRgConsAtual"
        Me.txtRgConsAtual.ReadOnly = True
        Me.txtRgConsAtual.Size = New System.Drawing.Size(180, 23)
        Me.txtRgConsAtual.TabIndex = 7
        Me.txtRgConsAtual.TabStop = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(476, 22)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(25, 15)
        Me.Label13.TabIndex = 6
        Me.Label13.Text = "RG:"
        '
        'txtCPFConsAtual
        '
        Me.txtCPFConsAtual.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCPFConsAtual.Location = New System.Drawing.Point(267, 18)
        Me.txtCPFConsAtual.Name = "txtCPFConsAtual"
        Me.txtCPFConsAtual.ReadOnly = True
        Me.txtCPFConsAtual.Size = New System.Drawing.Size(199, 23)
        Me.txtCPFConsAtual.TabIndex = 5
        Me.txtCPFConsAtual.TabStop = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(203, 22)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(64, 15)
        Me.Label12.TabIndex = 4
        Me.Label12.Text = "CPF/CNPJ:"
        '
        'txtNomeConsAtual
        '
        Me.txtNomeConsAtual.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomeConsAtual.Location = New System.Drawing.Point(190, 47)
        Me.txtNomeConsAtual.Name = "txtNomeConsAtual"
        Me.txtNomeConsAtual.ReadOnly = True
        Me.txtNomeConsAtual.Size = New System.Drawing.Size(490, 23)
        Me.txtNomeConsAtual.TabIndex = 11
        Me.txtNomeConsAtual.TabStop = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(146, 51)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(43, 15)
        Me.Label10.TabIndex = 10
        Me.Label10.Text = "Nome:"
        '
        'txtCodConsAtual
        '
        Me.txtCodConsAtual.AccessibleDescription = "Código do Consumidor Atual"
        Me.txtCodConsAtual.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodConsAtual.Location = New System.Drawing.Point(90, 47)
        Me.txtCodConsAtual.Name = "txtCodConsAtual"
        Me.txtCodConsAtual.ReadOnly = True
        Me.txtCodConsAtual.Size = New System.Drawing.Size(50, 23)
        Me.txtCodConsAtual.TabIndex = 9
        Me.txtCodConsAtual.TabStop = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(11, 51)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(76, 15)
        Me.Label11.TabIndex = 8
        Me.Label11.Text = "Consumidor:"
        '
        'txtSubClasseUC
        '
        Me.txtSubClasseUC.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSubClasseUC.Location = New System.Drawing.Point(554, 76)
        Me.txtSubClasseUC.Name = "txtSubClasseUC"
        Me.txtSubClasseUC.ReadOnly = True
        Me.txtSubClasseUC.Size = New System.Drawing.Size(126, 23)
        Me.txtSubClasseUC.TabIndex = 19
        Me.txtSubClasseUC.TabStop = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(472, 80)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(76, 15)
        Me.Label9.TabIndex = 18
        Me.Label9.Text = "Classe Tarifa:"
        '
        'txtClasseUC
        '
        Me.txtClasseUC.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtClasseUC.Location = New System.Drawing.Point(372, 76)
        Me.txtClasseUC.Name = "txtClasseUC"
        Me.txtClasseUC.ReadOnly = True
        Me.txtClasseUC.Size = New System.Drawing.Size(90, 23)
        Me.txtClasseUC.TabIndex = 17
        Me.txtClasseUC.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(329, 80)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(43, 15)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "Classe:"
        '
        'txtMunicipioUC
        '
        Me.txtMunicipioUC.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMunicipioUC.Location = New System.Drawing.Point(346, 134)
        Me.txtMunicipioUC.Name = "txtMunicipioUC"
        Me.txtMunicipioUC.ReadOnly = True
        Me.txtMunicipioUC.Size = New System.Drawing.Size(242, 23)
        Me.txtMunicipioUC.TabIndex = 26
        Me.txtMunicipioUC.TabStop = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(282, 138)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 15)
        Me.Label7.TabIndex = 25
        Me.Label7.Text = "Município:"
        '
        'txtcepUC
        '
        Me.txtcepUC.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcepUC.Location = New System.Drawing.Point(380, 163)
        Me.txtcepUC.Name = "txtcepUC"
        Me.txtcepUC.ReadOnly = True
        Me.txtcepUC.Size = New System.Drawing.Size(77, 23)
        Me.txtcepUC.TabIndex = 34
        Me.txtcepUC.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(343, 167)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(31, 15)
        Me.Label6.TabIndex = 33
        Me.Label6.Text = "CEP:"
        '
        'txtBairroUC
        '
        Me.txtBairroUC.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBairroUC.Location = New System.Drawing.Point(90, 134)
        Me.txtBairroUC.Name = "txtBairroUC"
        Me.txtBairroUC.ReadOnly = True
        Me.txtBairroUC.Size = New System.Drawing.Size(179, 23)
        Me.txtBairroUC.TabIndex = 24
        Me.txtBairroUC.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(46, 138)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 15)
        Me.Label5.TabIndex = 23
        Me.Label5.Text = "Bairro:"
        '
        'txtSituacaoUC
        '
        Me.txtSituacaoUC.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSituacaoUC.Location = New System.Drawing.Point(232, 76)
        Me.txtSituacaoUC.Name = "txtSituacaoUC"
        Me.txtSituacaoUC.ReadOnly = True
        Me.txtSituacaoUC.Size = New System.Drawing.Size(88, 23)
        Me.txtSituacaoUC.TabIndex = 15
        Me.txtSituacaoUC.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(177, 80)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(55, 15)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Situação:"
        '
        'txtMedidorUC
        '
        Me.txtMedidorUC.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMedidorUC.Location = New System.Drawing.Point(90, 76)
        Me.txtMedidorUC.Name = "txtMedidorUC"
        Me.txtMedidorUC.ReadOnly = True
        Me.txtMedidorUC.Size = New System.Drawing.Size(81, 23)
        Me.txtMedidorUC.TabIndex = 13
        Me.txtMedidorUC.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(13, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(74, 15)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Nr. Medidor:"
        '
        'txtEndUC
        '
        Me.txtEndUC.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEndUC.Location = New System.Drawing.Point(146, 105)
        Me.txtEndUC.Name = "txtEndUC"
        Me.txtEndUC.ReadOnly = True
        Me.txtEndUC.Size = New System.Drawing.Size(535, 23)
        Me.txtEndUC.TabIndex = 22
        Me.txtEndUC.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(28, 108)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 15)
        Me.Label2.TabIndex = 20
        Me.Label2.Text = "Endereço:"
        '
        'btLimparFormUC
        '
        Me.btLimparFormUC.Enabled = False
        Me.btLimparFormUC.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btLimparFormUC.Image = My.Resources.Resources.remove1
        Me.btLimparFormUC.Location = New System.Drawing.Point(169, 17)
        Me.btLimparFormUC.Name = "btLimparFormUC"
        Me.btLimparFormUC.Size = New System.Drawing.Size(24, 25)
        Me.btLimparFormUC.TabIndex = 3
        Me.btLimparFormUC.UseVisualStyleBackColor = True
        '
        'btPesqUC
        '
        Me.btPesqUC.Enabled = False
        Me.btPesqUC.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btPesqUC.Image = My.Resources.Resources.search1
        Me.btPesqUC.Location = New System.Drawing.Point(146, 17)
        Me.btPesqUC.Name = "btPesqUC"
        Me.btPesqUC.Size = New System.Drawing.Size(24, 25)
        Me.btPesqUC.TabIndex = 2
        Me.btPesqUC.UseVisualStyleBackColor = True
        '
        'txtCodUC
        '
        Me.txtCodUC.AccessibleDescription = "Código da Unidade Consumidora"
        Me.txtCodUC.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodUC.Location = New System.Drawing.Point(90, 18)
        Me.txtCodUC.Name = "txtCodUC"
        Me.txtCodUC.ReadOnly = True
        Me.txtCodUC.Size = New System.Drawing.Size(50, 23)
        Me.txtCodUC.TabIndex = 1
        Me.txtCodUC.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(19, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(68, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Código UC:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtTipo)
        Me.GroupBox2.Controls.Add(Me.Label32)
        Me.GroupBox2.Controls.Add(Me.btNovoConsumidor)
        Me.GroupBox2.Controls.Add(Me.txtRgConsNovo)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.txtCPFConsNovo)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.txtNomeConsNovo)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.Button1)
        Me.GroupBox2.Controls.Add(Me.Button2)
        Me.GroupBox2.Controls.Add(Me.txtCodConsNovo)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(12, 292)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(695, 79)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Novo Titular (Consumidor)"
        '
        'txtTipo
        '
        Me.txtTipo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTipo.Location = New System.Drawing.Point(548, 48)
        Me.txtTipo.Name = "txtTipo"
        Me.txtTipo.ReadOnly = True
        Me.txtTipo.Size = New System.Drawing.Size(132, 23)
        Me.txtTipo.TabIndex = 11
        Me.txtTipo.TabStop = False
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(508, 51)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(34, 15)
        Me.Label32.TabIndex = 10
        Me.Label32.Text = "Tipo:"
        '
        'btNovoConsumidor
        '
        Me.btNovoConsumidor.Image = CType(resources.GetObject("btNovoConsumidor.Image"), System.Drawing.Image)
        Me.btNovoConsumidor.Location = New System.Drawing.Point(192, 18)
        Me.btNovoConsumidor.Name = "btNovoConsumidor"
        Me.btNovoConsumidor.Size = New System.Drawing.Size(24, 25)
        Me.btNovoConsumidor.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.btNovoConsumidor, "Cadastrar novo consumidor")
        Me.btNovoConsumidor.UseVisualStyleBackColor = True
        '
        'txtRgConsNovo
        '
        Me.txtRgConsNovo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRgConsNovo.Location = New System.Drawing.Point(329, 48)
        Me.txtRgConsNovo.Name = "txtRgConsNovo"
        Me.txtRgConsNovo.ReadOnly = True
        Me.txtRgConsNovo.Size = New System.Drawing.Size(173, 23)
        Me.txtRgConsNovo.TabIndex = 9
        Me.txtRgConsNovo.TabStop = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(304, 51)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(25, 15)
        Me.Label16.TabIndex = 8
        Me.Label16.Text = "RG:"
        '
        'txtCPFConsNovo
        '
        Me.txtCPFConsNovo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCPFConsNovo.Location = New System.Drawing.Point(90, 48)
        Me.txtCPFConsNovo.Name = "txtCPFConsNovo"
        Me.txtCPFConsNovo.ReadOnly = True
        Me.txtCPFConsNovo.Size = New System.Drawing.Size(208, 23)
        Me.txtCPFConsNovo.TabIndex = 7
        Me.txtCPFConsNovo.TabStop = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(23, 51)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(64, 15)
        Me.Label17.TabIndex = 6
        Me.Label17.Text = "CPF/CNPJ:"
        '
        'txtNomeConsNovo
        '
        Me.txtNomeConsNovo.AccessibleDescription = "Nome do Consumidor Atual"
        Me.txtNomeConsNovo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomeConsNovo.Location = New System.Drawing.Point(279, 19)
        Me.txtNomeConsNovo.Name = "txtNomeConsNovo"
        Me.txtNomeConsNovo.ReadOnly = True
        Me.txtNomeConsNovo.Size = New System.Drawing.Size(401, 23)
        Me.txtNomeConsNovo.TabIndex = 5
        Me.txtNomeConsNovo.TabStop = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(230, 22)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(43, 15)
        Me.Label14.TabIndex = 4
        Me.Label14.Text = "Nome:"
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Image = My.Resources.Resources.remove1
        Me.Button1.Location = New System.Drawing.Point(169, 18)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(24, 25)
        Me.Button1.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.Button1, "Limpar campos")
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Image = My.Resources.Resources.search1
        Me.Button2.Location = New System.Drawing.Point(146, 18)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(24, 25)
        Me.Button2.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.Button2, "Localizar Consumidor")
        Me.Button2.UseVisualStyleBackColor = True
        '
        'txtCodConsNovo
        '
        Me.txtCodConsNovo.AccessibleDescription = "Código do Novo Consumidor"
        Me.txtCodConsNovo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodConsNovo.Location = New System.Drawing.Point(90, 19)
        Me.txtCodConsNovo.Name = "txtCodConsNovo"
        Me.txtCodConsNovo.Size = New System.Drawing.Size(50, 23)
        Me.txtCodConsNovo.TabIndex = 1
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(38, 22)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(49, 15)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "Código:"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.tabunid)
        Me.GroupBox3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(12, 377)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(695, 253)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Dados Complementares"
        '
        'tabunid
        '
        Me.tabunid.Controls.Add(Me.tabLigacao)
        Me.tabunid.Controls.Add(Me.TabDados)
        Me.tabunid.Controls.Add(Me.tabContratos)
        Me.tabunid.Controls.Add(Me.tabInf)
        Me.tabunid.Controls.Add(Me.tabDividas)
        Me.tabunid.Controls.Add(Me.tabCarga)
        Me.tabunid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabunid.Location = New System.Drawing.Point(6, 22)
        Me.tabunid.Name = "tabunid"
        Me.tabunid.SelectedIndex = 0
        Me.tabunid.Size = New System.Drawing.Size(683, 224)
        Me.tabunid.TabIndex = 3
        '
        'tabLigacao
        '
        Me.tabLigacao.Controls.Add(Me.GroupBox7)
        Me.tabLigacao.Controls.Add(Me.GroupBox5)
        Me.tabLigacao.Location = New System.Drawing.Point(4, 22)
        Me.tabLigacao.Name = "tabLigacao"
        Me.tabLigacao.Padding = New System.Windows.Forms.Padding(3)
        Me.tabLigacao.Size = New System.Drawing.Size(675, 198)
        Me.tabLigacao.TabIndex = 4
        Me.tabLigacao.Text = "Dados da UC"
        Me.tabLigacao.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.txtMotivo)
        Me.GroupBox7.Controls.Add(Me.Label29)
        Me.GroupBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox7.Location = New System.Drawing.Point(12, 122)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(654, 70)
        Me.GroupBox7.TabIndex = 1
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Observações"
        '
        'txtMotivo
        '
        Me.txtMotivo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMotivo.Location = New System.Drawing.Point(68, 19)
        Me.txtMotivo.Multiline = True
        Me.txtMotivo.Name = "txtMotivo"
        Me.txtMotivo.Size = New System.Drawing.Size(579, 45)
        Me.txtMotivo.TabIndex = 1
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(20, 22)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(42, 13)
        Me.Label29.TabIndex = 0
        Me.Label29.Text = "Motivo:"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.txtClasseTarifaria)
        Me.GroupBox5.Controls.Add(Me.txtZlc)
        Me.GroupBox5.Controls.Add(Me.Label28)
        Me.GroupBox5.Controls.Add(Me.cmbGrupo)
        Me.GroupBox5.Controls.Add(Me.Label19)
        Me.GroupBox5.Controls.Add(Me.Label70)
        Me.GroupBox5.Controls.Add(Me.cmbClasse)
        Me.GroupBox5.Controls.Add(Me.Label71)
        Me.GroupBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(12, 6)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(654, 110)
        Me.GroupBox5.TabIndex = 0
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Detalhes"
        '
        'txtClasseTarifaria
        '
        Me.txtClasseTarifaria.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtClasseTarifaria.Location = New System.Drawing.Point(68, 77)
        Me.txtClasseTarifaria.Name = "txtClasseTarifaria"
        Me.txtClasseTarifaria.ReadOnly = True
        Me.txtClasseTarifaria.Size = New System.Drawing.Size(579, 23)
        Me.txtClasseTarifaria.TabIndex = 7
        '
        'txtZlc
        '
        Me.txtZlc.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtZlc.Location = New System.Drawing.Point(484, 19)
        Me.txtZlc.Name = "txtZlc"
        Me.txtZlc.ReadOnly = True
        Me.txtZlc.Size = New System.Drawing.Size(163, 23)
        Me.txtZlc.TabIndex = 3
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(371, 23)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(107, 15)
        Me.Label28.TabIndex = 2
        Me.Label28.Text = "Zona, Livro, Conta:"
        '
        'cmbGrupo
        '
        Me.cmbGrupo.AccessibleDescription = "Grupo"
        Me.cmbGrupo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGrupo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbGrupo.FormattingEnabled = True
        Me.cmbGrupo.Items.AddRange(New Object() {"Grupo A", "Grupo B"})
        Me.cmbGrupo.Location = New System.Drawing.Point(68, 19)
        Me.cmbGrupo.Name = "cmbGrupo"
        Me.cmbGrupo.Size = New System.Drawing.Size(70, 23)
        Me.cmbGrupo.TabIndex = 1
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(19, 22)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(43, 15)
        Me.Label19.TabIndex = 0
        Me.Label19.Text = "Grupo:"
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.Location = New System.Drawing.Point(19, 51)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(43, 15)
        Me.Label70.TabIndex = 4
        Me.Label70.Text = "Classe:"
        '
        'cmbClasse
        '
        Me.cmbClasse.AccessibleDescription = "Classe"
        Me.cmbClasse.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbClasse.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbClasse.FormattingEnabled = True
        Me.cmbClasse.Location = New System.Drawing.Point(68, 48)
        Me.cmbClasse.Name = "cmbClasse"
        Me.cmbClasse.Size = New System.Drawing.Size(580, 23)
        Me.cmbClasse.TabIndex = 5
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.Location = New System.Drawing.Point(8, 80)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(54, 15)
        Me.Label71.TabIndex = 6
        Me.Label71.Text = "C. Tarifa:"
        '
        'TabDados
        '
        Me.TabDados.BackColor = System.Drawing.SystemColors.Control
        Me.TabDados.Controls.Add(Me.GroupEntrega)
        Me.TabDados.Controls.Add(Me.GroupBox4)
        Me.TabDados.Location = New System.Drawing.Point(4, 22)
        Me.TabDados.Name = "TabDados"
        Me.TabDados.Padding = New System.Windows.Forms.Padding(3)
        Me.TabDados.Size = New System.Drawing.Size(675, 198)
        Me.TabDados.TabIndex = 0
        Me.TabDados.Text = "Dados"
        '
        'GroupEntrega
        '
        Me.GroupEntrega.Controls.Add(Me.txtDistritoEntrega)
        Me.GroupEntrega.Controls.Add(Me.Label24)
        Me.GroupEntrega.Controls.Add(Me.txtCodPrincipalEndEntrega)
        Me.GroupEntrega.Controls.Add(Me.chkEntrega)
        Me.GroupEntrega.Controls.Add(Me.txtEnderecoEntrega)
        Me.GroupEntrega.Controls.Add(Me.btLimpaEnderecoEntrega)
        Me.GroupEntrega.Controls.Add(Me.btLocalizaEnderecoEntrega)
        Me.GroupEntrega.Controls.Add(Me.txtCodigoEnderecoEntrega)
        Me.GroupEntrega.Controls.Add(Me.Label45)
        Me.GroupEntrega.Controls.Add(Me.Label46)
        Me.GroupEntrega.Controls.Add(Me.txtComplementoEntrega)
        Me.GroupEntrega.Controls.Add(Me.txtNumeroEntrega)
        Me.GroupEntrega.Controls.Add(Me.Label47)
        Me.GroupEntrega.Controls.Add(Me.txtBairroEntrega)
        Me.GroupEntrega.Controls.Add(Me.Label48)
        Me.GroupEntrega.Controls.Add(Me.txtCepEntrega)
        Me.GroupEntrega.Controls.Add(Me.txtUFentrega)
        Me.GroupEntrega.Controls.Add(Me.txtMunicipioEntrega)
        Me.GroupEntrega.Controls.Add(Me.Label49)
        Me.GroupEntrega.Controls.Add(Me.Label50)
        Me.GroupEntrega.Controls.Add(Me.Label51)
        Me.GroupEntrega.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupEntrega.Location = New System.Drawing.Point(6, 64)
        Me.GroupEntrega.Name = "GroupEntrega"
        Me.GroupEntrega.Size = New System.Drawing.Size(663, 130)
        Me.GroupEntrega.TabIndex = 1
        Me.GroupEntrega.TabStop = False
        Me.GroupEntrega.Text = "Endereço de Entrega"
        '
        'txtDistritoEntrega
        '
        Me.txtDistritoEntrega.BackColor = System.Drawing.SystemColors.Control
        Me.txtDistritoEntrega.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDistritoEntrega.Location = New System.Drawing.Point(68, 98)
        Me.txtDistritoEntrega.Name = "txtDistritoEntrega"
        Me.txtDistritoEntrega.ReadOnly = True
        Me.txtDistritoEntrega.Size = New System.Drawing.Size(117, 23)
        Me.txtDistritoEntrega.TabIndex = 13
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(20, 102)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(48, 15)
        Me.Label24.TabIndex = 12
        Me.Label24.Text = "Distrito:"
        '
        'txtCodPrincipalEndEntrega
        '
        Me.txtCodPrincipalEndEntrega.Enabled = False
        Me.txtCodPrincipalEndEntrega.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodPrincipalEndEntrega.Location = New System.Drawing.Point(605, 15)
        Me.txtCodPrincipalEndEntrega.Name = "txtCodPrincipalEndEntrega"
        Me.txtCodPrincipalEndEntrega.Size = New System.Drawing.Size(52, 23)
        Me.txtCodPrincipalEndEntrega.TabIndex = 21
        Me.txtCodPrincipalEndEntrega.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtCodPrincipalEndEntrega.Visible = False
        '
        'chkEntrega
        '
        Me.chkEntrega.AutoSize = True
        Me.chkEntrega.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEntrega.Location = New System.Drawing.Point(7, 21)
        Me.chkEntrega.Name = "chkEntrega"
        Me.chkEntrega.Size = New System.Drawing.Size(189, 19)
        Me.chkEntrega.TabIndex = 0
        Me.chkEntrega.Text = "Usar o mesmo endereço da UC"
        Me.chkEntrega.UseVisualStyleBackColor = True
        '
        'txtEnderecoEntrega
        '
        Me.txtEnderecoEntrega.BackColor = System.Drawing.SystemColors.Control
        Me.txtEnderecoEntrega.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEnderecoEntrega.Location = New System.Drawing.Point(177, 43)
        Me.txtEnderecoEntrega.Name = "txtEnderecoEntrega"
        Me.txtEnderecoEntrega.ReadOnly = True
        Me.txtEnderecoEntrega.Size = New System.Drawing.Size(480, 23)
        Me.txtEnderecoEntrega.TabIndex = 5
        '
        'btLimpaEnderecoEntrega
        '
        Me.btLimpaEnderecoEntrega.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btLimpaEnderecoEntrega.Image = CType(resources.GetObject("btLimpaEnderecoEntrega.Image"), System.Drawing.Image)
        Me.btLimpaEnderecoEntrega.Location = New System.Drawing.Point(147, 42)
        Me.btLimpaEnderecoEntrega.Name = "btLimpaEnderecoEntrega"
        Me.btLimpaEnderecoEntrega.Size = New System.Drawing.Size(24, 25)
        Me.btLimpaEnderecoEntrega.TabIndex = 4
        Me.btLimpaEnderecoEntrega.TabStop = False
        Me.btLimpaEnderecoEntrega.UseVisualStyleBackColor = True
        '
        'btLocalizaEnderecoEntrega
        '
        Me.btLocalizaEnderecoEntrega.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btLocalizaEnderecoEntrega.Image = CType(resources.GetObject("btLocalizaEnderecoEntrega.Image"), System.Drawing.Image)
        Me.btLocalizaEnderecoEntrega.Location = New System.Drawing.Point(124, 42)
        Me.btLocalizaEnderecoEntrega.Name = "btLocalizaEnderecoEntrega"
        Me.btLocalizaEnderecoEntrega.Size = New System.Drawing.Size(24, 25)
        Me.btLocalizaEnderecoEntrega.TabIndex = 3
        Me.btLocalizaEnderecoEntrega.TabStop = False
        Me.btLocalizaEnderecoEntrega.UseVisualStyleBackColor = True
        '
        'txtCodigoEnderecoEntrega
        '
        Me.txtCodigoEnderecoEntrega.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigoEnderecoEntrega.Location = New System.Drawing.Point(68, 43)
        Me.txtCodigoEnderecoEntrega.Name = "txtCodigoEnderecoEntrega"
        Me.txtCodigoEnderecoEntrega.Size = New System.Drawing.Size(50, 23)
        Me.txtCodigoEnderecoEntrega.TabIndex = 2
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(9, 47)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(59, 15)
        Me.Label45.TabIndex = 1
        Me.Label45.Text = "Endereço:"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(432, 102)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(87, 15)
        Me.Label46.TabIndex = 18
        Me.Label46.Text = "Complemento:"
        '
        'txtComplementoEntrega
        '
        Me.txtComplementoEntrega.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComplementoEntrega.Location = New System.Drawing.Point(519, 98)
        Me.txtComplementoEntrega.Name = "txtComplementoEntrega"
        Me.txtComplementoEntrega.Size = New System.Drawing.Size(138, 23)
        Me.txtComplementoEntrega.TabIndex = 19
        '
        'txtNumeroEntrega
        '
        Me.txtNumeroEntrega.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumeroEntrega.Location = New System.Drawing.Point(251, 98)
        Me.txtNumeroEntrega.Name = "txtNumeroEntrega"
        Me.txtNumeroEntrega.Size = New System.Drawing.Size(50, 23)
        Me.txtNumeroEntrega.TabIndex = 15
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(197, 102)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(54, 15)
        Me.Label47.TabIndex = 14
        Me.Label47.Text = "Número:"
        '
        'txtBairroEntrega
        '
        Me.txtBairroEntrega.BackColor = System.Drawing.SystemColors.Control
        Me.txtBairroEntrega.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBairroEntrega.Location = New System.Drawing.Point(68, 70)
        Me.txtBairroEntrega.Name = "txtBairroEntrega"
        Me.txtBairroEntrega.ReadOnly = True
        Me.txtBairroEntrega.Size = New System.Drawing.Size(145, 23)
        Me.txtBairroEntrega.TabIndex = 7
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(27, 74)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(41, 15)
        Me.Label48.TabIndex = 6
        Me.Label48.Text = "Bairro:"
        '
        'txtCepEntrega
        '
        Me.txtCepEntrega.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCepEntrega.HidePromptOnLeave = True
        Me.txtCepEntrega.Location = New System.Drawing.Point(344, 98)
        Me.txtCepEntrega.Mask = "00000-999"
        Me.txtCepEntrega.Name = "txtCepEntrega"
        Me.txtCepEntrega.Size = New System.Drawing.Size(75, 23)
        Me.txtCepEntrega.TabIndex = 17
        Me.txtCepEntrega.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtCepEntrega.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'txtUFentrega
        '
        Me.txtUFentrega.BackColor = System.Drawing.SystemColors.Control
        Me.txtUFentrega.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUFentrega.Location = New System.Drawing.Point(618, 70)
        Me.txtUFentrega.MaxLength = 2
        Me.txtUFentrega.Name = "txtUFentrega"
        Me.txtUFentrega.ReadOnly = True
        Me.txtUFentrega.Size = New System.Drawing.Size(37, 23)
        Me.txtUFentrega.TabIndex = 11
        '
        'txtMunicipioEntrega
        '
        Me.txtMunicipioEntrega.BackColor = System.Drawing.SystemColors.Control
        Me.txtMunicipioEntrega.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMunicipioEntrega.Location = New System.Drawing.Point(289, 70)
        Me.txtMunicipioEntrega.Name = "txtMunicipioEntrega"
        Me.txtMunicipioEntrega.ReadOnly = True
        Me.txtMunicipioEntrega.Size = New System.Drawing.Size(287, 23)
        Me.txtMunicipioEntrega.TabIndex = 9
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.Location = New System.Drawing.Point(594, 74)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(24, 15)
        Me.Label49.TabIndex = 10
        Me.Label49.Text = "UF:"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.Location = New System.Drawing.Point(227, 74)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(64, 15)
        Me.Label50.TabIndex = 8
        Me.Label50.Text = "Município:"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.Location = New System.Drawing.Point(313, 102)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(31, 15)
        Me.Label51.TabIndex = 16
        Me.Label51.Text = "CEP:"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label20)
        Me.GroupBox4.Controls.Add(Me.txtFax)
        Me.GroupBox4.Controls.Add(Me.txtCelular)
        Me.GroupBox4.Controls.Add(Me.txtTelefone)
        Me.GroupBox4.Controls.Add(Me.Label21)
        Me.GroupBox4.Controls.Add(Me.Label22)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(6, 3)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(663, 55)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Contatos"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(182, 22)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(27, 15)
        Me.Label20.TabIndex = 2
        Me.Label20.Text = "Fax:"
        '
        'txtFax
        '
        Me.txtFax.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFax.HidePromptOnLeave = True
        Me.txtFax.Location = New System.Drawing.Point(209, 19)
        Me.txtFax.Mask = "(99) 0000-0000"
        Me.txtFax.Name = "txtFax"
        Me.txtFax.Size = New System.Drawing.Size(100, 23)
        Me.txtFax.TabIndex = 3
        Me.txtFax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtFax.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'txtCelular
        '
        Me.txtCelular.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCelular.HidePromptOnLeave = True
        Me.txtCelular.Location = New System.Drawing.Point(364, 19)
        Me.txtCelular.Mask = "(99) 0000-0000"
        Me.txtCelular.Name = "txtCelular"
        Me.txtCelular.Size = New System.Drawing.Size(103, 23)
        Me.txtCelular.TabIndex = 5
        Me.txtCelular.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtCelular.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'txtTelefone
        '
        Me.txtTelefone.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTelefone.HidePromptOnLeave = True
        Me.txtTelefone.Location = New System.Drawing.Point(74, 19)
        Me.txtTelefone.Mask = "(99) 0000-0000"
        Me.txtTelefone.Name = "txtTelefone"
        Me.txtTelefone.Size = New System.Drawing.Size(100, 23)
        Me.txtTelefone.TabIndex = 1
        Me.txtTelefone.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtTelefone.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(317, 22)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(47, 15)
        Me.Label21.TabIndex = 4
        Me.Label21.Text = "Celular:"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(18, 22)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(56, 15)
        Me.Label22.TabIndex = 0
        Me.Label22.Text = "Telefone:"
        '
        'tabContratos
        '
        Me.tabContratos.BackColor = System.Drawing.SystemColors.Control
        Me.tabContratos.Controls.Add(Me.GroupBox8)
        Me.tabContratos.Controls.Add(Me.GroupBox6)
        Me.tabContratos.Location = New System.Drawing.Point(4, 22)
        Me.tabContratos.Name = "tabContratos"
        Me.tabContratos.Padding = New System.Windows.Forms.Padding(3)
        Me.tabContratos.Size = New System.Drawing.Size(675, 198)
        Me.tabContratos.TabIndex = 2
        Me.tabContratos.Text = "Contratos/Info. Bancárias"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.cmbBanco)
        Me.GroupBox8.Controls.Add(Me.txtContaCorrente)
        Me.GroupBox8.Controls.Add(Me.txtAgencia)
        Me.GroupBox8.Controls.Add(Me.Label34)
        Me.GroupBox8.Controls.Add(Me.Label35)
        Me.GroupBox8.Controls.Add(Me.Label36)
        Me.GroupBox8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox8.Location = New System.Drawing.Point(6, 93)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(664, 99)
        Me.GroupBox8.TabIndex = 1
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Info. Bancárias"
        '
        'cmbBanco
        '
        Me.cmbBanco.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBanco.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbBanco.FormattingEnabled = True
        Me.cmbBanco.Location = New System.Drawing.Point(130, 19)
        Me.cmbBanco.Name = "cmbBanco"
        Me.cmbBanco.Size = New System.Drawing.Size(522, 23)
        Me.cmbBanco.TabIndex = 7
        '
        'txtContaCorrente
        '
        Me.txtContaCorrente.AccessibleDescription = "Conta"
        Me.txtContaCorrente.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContaCorrente.Location = New System.Drawing.Point(294, 48)
        Me.txtContaCorrente.MaxLength = 50
        Me.txtContaCorrente.Name = "txtContaCorrente"
        Me.txtContaCorrente.Size = New System.Drawing.Size(150, 23)
        Me.txtContaCorrente.TabIndex = 11
        '
        'txtAgencia
        '
        Me.txtAgencia.AccessibleDescription = "Agência"
        Me.txtAgencia.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAgencia.Location = New System.Drawing.Point(130, 48)
        Me.txtAgencia.MaxLength = 4
        Me.txtAgencia.Name = "txtAgencia"
        Me.txtAgencia.Size = New System.Drawing.Size(100, 23)
        Me.txtAgencia.TabIndex = 9
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(246, 51)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(42, 15)
        Me.Label34.TabIndex = 10
        Me.Label34.Text = "Conta:"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(71, 51)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(53, 15)
        Me.Label35.TabIndex = 8
        Me.Label35.Text = "Agência:"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(81, 22)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(43, 15)
        Me.Label36.TabIndex = 6
        Me.Label36.Text = "Banco:"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label52)
        Me.GroupBox6.Controls.Add(Me.txtDataContrato)
        Me.GroupBox6.Controls.Add(Me.txtDemandaFP)
        Me.GroupBox6.Controls.Add(Me.txtDemandaPonta)
        Me.GroupBox6.Controls.Add(Me.txtDemandaContratada)
        Me.GroupBox6.Controls.Add(Me.Label53)
        Me.GroupBox6.Controls.Add(Me.Label54)
        Me.GroupBox6.Controls.Add(Me.Label55)
        Me.GroupBox6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox6.Location = New System.Drawing.Point(6, 3)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(663, 84)
        Me.GroupBox6.TabIndex = 0
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Contratos de Fornecimento"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.Location = New System.Drawing.Point(29, 55)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(101, 15)
        Me.Label52.TabIndex = 6
        Me.Label52.Text = "Data do Contrato:"
        '
        'txtDataContrato
        '
        Me.txtDataContrato.Checked = False
        Me.txtDataContrato.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDataContrato.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtDataContrato.Location = New System.Drawing.Point(130, 51)
        Me.txtDataContrato.Name = "txtDataContrato"
        Me.txtDataContrato.ShowCheckBox = True
        Me.txtDataContrato.Size = New System.Drawing.Size(95, 23)
        Me.txtDataContrato.TabIndex = 7
        '
        'txtDemandaFP
        '
        Me.txtDemandaFP.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDemandaFP.Location = New System.Drawing.Point(341, 21)
        Me.txtDemandaFP.MaxLength = 50
        Me.txtDemandaFP.Name = "txtDemandaFP"
        Me.txtDemandaFP.Size = New System.Drawing.Size(95, 23)
        Me.txtDemandaFP.TabIndex = 3
        '
        'txtDemandaPonta
        '
        Me.txtDemandaPonta.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDemandaPonta.Location = New System.Drawing.Point(548, 20)
        Me.txtDemandaPonta.MaxLength = 50
        Me.txtDemandaPonta.Name = "txtDemandaPonta"
        Me.txtDemandaPonta.Size = New System.Drawing.Size(104, 23)
        Me.txtDemandaPonta.TabIndex = 5
        '
        'txtDemandaContratada
        '
        Me.txtDemandaContratada.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDemandaContratada.Location = New System.Drawing.Point(131, 22)
        Me.txtDemandaContratada.MaxLength = 50
        Me.txtDemandaContratada.Name = "txtDemandaContratada"
        Me.txtDemandaContratada.Size = New System.Drawing.Size(63, 23)
        Me.txtDemandaContratada.TabIndex = 1
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.Location = New System.Drawing.Point(204, 25)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(137, 15)
        Me.Label53.TabIndex = 2
        Me.Label53.Text = "Demanda Fora de Ponta:"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.Location = New System.Drawing.Point(437, 24)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(111, 15)
        Me.Label54.TabIndex = 4
        Me.Label54.Text = "Demanda na Ponta:"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.Location = New System.Drawing.Point(8, 25)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(123, 15)
        Me.Label55.TabIndex = 0
        Me.Label55.Text = "Demanda Contratada:"
        '
        'tabInf
        '
        Me.tabInf.BackColor = System.Drawing.SystemColors.Control
        Me.tabInf.Controls.Add(Me.GroupCombo)
        Me.tabInf.Controls.Add(Me.GroupCheck)
        Me.tabInf.Location = New System.Drawing.Point(4, 22)
        Me.tabInf.Name = "tabInf"
        Me.tabInf.Padding = New System.Windows.Forms.Padding(3)
        Me.tabInf.Size = New System.Drawing.Size(675, 198)
        Me.tabInf.TabIndex = 3
        Me.tabInf.Text = "Informações"
        '
        'GroupCombo
        '
        Me.GroupCombo.Controls.Add(Me.cmbDiaVencimento)
        Me.GroupCombo.Controls.Add(Me.Label56)
        Me.GroupCombo.Controls.Add(Me.Label58)
        Me.GroupCombo.Controls.Add(Me.Label59)
        Me.GroupCombo.Controls.Add(Me.Label60)
        Me.GroupCombo.Controls.Add(Me.Label61)
        Me.GroupCombo.Controls.Add(Me.Label62)
        Me.GroupCombo.Controls.Add(Me.Label63)
        Me.GroupCombo.Controls.Add(Me.cmbRegiao)
        Me.GroupCombo.Controls.Add(Me.cmbTensao)
        Me.GroupCombo.Controls.Add(Me.cmbTipoFase)
        Me.GroupCombo.Controls.Add(Me.cmbFaseLigacao)
        Me.GroupCombo.Controls.Add(Me.cmbTipoLigacao)
        Me.GroupCombo.Controls.Add(Me.cmbConjunto)
        Me.GroupCombo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupCombo.Location = New System.Drawing.Point(6, 6)
        Me.GroupCombo.Name = "GroupCombo"
        Me.GroupCombo.Size = New System.Drawing.Size(663, 87)
        Me.GroupCombo.TabIndex = 0
        Me.GroupCombo.TabStop = False
        Me.GroupCombo.Text = "Informações da Ligação"
        '
        'cmbDiaVencimento
        '
        Me.cmbDiaVencimento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDiaVencimento.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDiaVencimento.FormattingEnabled = True
        Me.cmbDiaVencimento.Location = New System.Drawing.Point(569, 22)
        Me.cmbDiaVencimento.Name = "cmbDiaVencimento"
        Me.cmbDiaVencimento.Size = New System.Drawing.Size(70, 23)
        Me.cmbDiaVencimento.TabIndex = 13
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.Location = New System.Drawing.Point(489, 25)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(74, 15)
        Me.Label56.TabIndex = 12
        Me.Label56.Text = "Vencimento:"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.Location = New System.Drawing.Point(351, 54)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(46, 15)
        Me.Label58.TabIndex = 14
        Me.Label58.Text = "Região:"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.Location = New System.Drawing.Point(23, 54)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(53, 15)
        Me.Label59.TabIndex = 2
        Me.Label59.Text = "Tipo Lig:"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.Location = New System.Drawing.Point(180, 54)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(48, 15)
        Me.Label60.TabIndex = 10
        Me.Label60.Text = "Tensão:"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.Location = New System.Drawing.Point(168, 25)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(60, 15)
        Me.Label61.TabIndex = 4
        Me.Label61.Text = "Tipo Fase:"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.Location = New System.Drawing.Point(320, 25)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(77, 15)
        Me.Label62.TabIndex = 8
        Me.Label62.Text = "Fase Ligação:"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.Location = New System.Drawing.Point(16, 25)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(60, 15)
        Me.Label63.TabIndex = 0
        Me.Label63.Text = "Conjunto:"
        '
        'cmbRegiao
        '
        Me.cmbRegiao.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRegiao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbRegiao.FormattingEnabled = True
        Me.cmbRegiao.Items.AddRange(New Object() {"Urbana", "Rural"})
        Me.cmbRegiao.Location = New System.Drawing.Point(403, 51)
        Me.cmbRegiao.Name = "cmbRegiao"
        Me.cmbRegiao.Size = New System.Drawing.Size(70, 23)
        Me.cmbRegiao.TabIndex = 15
        '
        'cmbTensao
        '
        Me.cmbTensao.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTensao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTensao.FormattingEnabled = True
        Me.cmbTensao.Location = New System.Drawing.Point(234, 51)
        Me.cmbTensao.Name = "cmbTensao"
        Me.cmbTensao.Size = New System.Drawing.Size(70, 23)
        Me.cmbTensao.TabIndex = 11
        '
        'cmbTipoFase
        '
        Me.cmbTipoFase.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoFase.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTipoFase.FormattingEnabled = True
        Me.cmbTipoFase.Items.AddRange(New Object() {"Monofásico", "Bifásico", "Trifásico"})
        Me.cmbTipoFase.Location = New System.Drawing.Point(234, 22)
        Me.cmbTipoFase.Name = "cmbTipoFase"
        Me.cmbTipoFase.Size = New System.Drawing.Size(70, 23)
        Me.cmbTipoFase.TabIndex = 5
        '
        'cmbFaseLigacao
        '
        Me.cmbFaseLigacao.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFaseLigacao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbFaseLigacao.FormattingEnabled = True
        Me.cmbFaseLigacao.Items.AddRange(New Object() {"", "AN", "BN", "CN", "ABN", "ACN", "BCN", "ABCN", "AB", "AC", "BC", "ABC"})
        Me.cmbFaseLigacao.Location = New System.Drawing.Point(403, 22)
        Me.cmbFaseLigacao.Name = "cmbFaseLigacao"
        Me.cmbFaseLigacao.Size = New System.Drawing.Size(70, 23)
        Me.cmbFaseLigacao.TabIndex = 9
        '
        'cmbTipoLigacao
        '
        Me.cmbTipoLigacao.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoLigacao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTipoLigacao.FormattingEnabled = True
        Me.cmbTipoLigacao.Items.AddRange(New Object() {"Aérea", "Subterrânea"})
        Me.cmbTipoLigacao.Location = New System.Drawing.Point(82, 51)
        Me.cmbTipoLigacao.Name = "cmbTipoLigacao"
        Me.cmbTipoLigacao.Size = New System.Drawing.Size(70, 23)
        Me.cmbTipoLigacao.TabIndex = 3
        '
        'cmbConjunto
        '
        Me.cmbConjunto.AccessibleDescription = "Conjunto"
        Me.cmbConjunto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbConjunto.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbConjunto.FormattingEnabled = True
        Me.cmbConjunto.Location = New System.Drawing.Point(82, 22)
        Me.cmbConjunto.Name = "cmbConjunto"
        Me.cmbConjunto.Size = New System.Drawing.Size(70, 23)
        Me.cmbConjunto.TabIndex = 1
        '
        'GroupCheck
        '
        Me.GroupCheck.Controls.Add(Me.chkAliquotaDiferente)
        Me.GroupCheck.Controls.Add(Me.chkPagamentoDuvidoso)
        Me.GroupCheck.Controls.Add(Me.chkVencimentoProxMes)
        Me.GroupCheck.Controls.Add(Me.chkVipTecnico)
        Me.GroupCheck.Controls.Add(Me.chkVipComercial)
        Me.GroupCheck.Controls.Add(Me.chkQH)
        Me.GroupCheck.Controls.Add(Me.chkPagamentoGoverno)
        Me.GroupCheck.Controls.Add(Me.chkAparelhoSaude)
        Me.GroupCheck.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupCheck.Location = New System.Drawing.Point(6, 99)
        Me.GroupCheck.Name = "GroupCheck"
        Me.GroupCheck.Size = New System.Drawing.Size(663, 93)
        Me.GroupCheck.TabIndex = 1
        Me.GroupCheck.TabStop = False
        Me.GroupCheck.Text = "Informações de Faturamento"
        '
        'chkAliquotaDiferente
        '
        Me.chkAliquotaDiferente.AutoSize = True
        Me.chkAliquotaDiferente.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAliquotaDiferente.Location = New System.Drawing.Point(244, 66)
        Me.chkAliquotaDiferente.Name = "chkAliquotaDiferente"
        Me.chkAliquotaDiferente.Size = New System.Drawing.Size(122, 19)
        Me.chkAliquotaDiferente.TabIndex = 8
        Me.chkAliquotaDiferente.Text = "Aliquota Diferente"
        Me.chkAliquotaDiferente.UseVisualStyleBackColor = True
        '
        'chkPagamentoDuvidoso
        '
        Me.chkPagamentoDuvidoso.AutoSize = True
        Me.chkPagamentoDuvidoso.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPagamentoDuvidoso.Location = New System.Drawing.Point(466, 22)
        Me.chkPagamentoDuvidoso.Name = "chkPagamentoDuvidoso"
        Me.chkPagamentoDuvidoso.Size = New System.Drawing.Size(140, 19)
        Me.chkPagamentoDuvidoso.TabIndex = 6
        Me.chkPagamentoDuvidoso.Text = "Pagamento Duvidoso"
        Me.chkPagamentoDuvidoso.UseVisualStyleBackColor = True
        '
        'chkVencimentoProxMes
        '
        Me.chkVencimentoProxMes.AutoSize = True
        Me.chkVencimentoProxMes.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkVencimentoProxMes.Location = New System.Drawing.Point(244, 44)
        Me.chkVencimentoProxMes.Name = "chkVencimentoProxMes"
        Me.chkVencimentoProxMes.Size = New System.Drawing.Size(144, 19)
        Me.chkVencimentoProxMes.TabIndex = 4
        Me.chkVencimentoProxMes.Text = "Vencimento Próx. Mês"
        Me.chkVencimentoProxMes.UseVisualStyleBackColor = True
        '
        'chkVipTecnico
        '
        Me.chkVipTecnico.AutoSize = True
        Me.chkVipTecnico.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkVipTecnico.Location = New System.Drawing.Point(16, 44)
        Me.chkVipTecnico.Name = "chkVipTecnico"
        Me.chkVipTecnico.Size = New System.Drawing.Size(88, 19)
        Me.chkVipTecnico.TabIndex = 1
        Me.chkVipTecnico.Text = "Vip Técnico"
        Me.chkVipTecnico.UseVisualStyleBackColor = True
        '
        'chkVipComercial
        '
        Me.chkVipComercial.AutoSize = True
        Me.chkVipComercial.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkVipComercial.Location = New System.Drawing.Point(244, 22)
        Me.chkVipComercial.Name = "chkVipComercial"
        Me.chkVipComercial.Size = New System.Drawing.Size(100, 19)
        Me.chkVipComercial.TabIndex = 3
        Me.chkVipComercial.Text = "Vip Comercial"
        Me.chkVipComercial.UseVisualStyleBackColor = True
        '
        'chkQH
        '
        Me.chkQH.AutoSize = True
        Me.chkQH.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkQH.Location = New System.Drawing.Point(16, 66)
        Me.chkQH.Name = "chkQH"
        Me.chkQH.Size = New System.Drawing.Size(44, 19)
        Me.chkQH.TabIndex = 2
        Me.chkQH.Text = "QH"
        Me.chkQH.UseVisualStyleBackColor = True
        '
        'chkPagamentoGoverno
        '
        Me.chkPagamentoGoverno.AutoSize = True
        Me.chkPagamentoGoverno.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPagamentoGoverno.Location = New System.Drawing.Point(466, 44)
        Me.chkPagamentoGoverno.Name = "chkPagamentoGoverno"
        Me.chkPagamentoGoverno.Size = New System.Drawing.Size(135, 19)
        Me.chkPagamentoGoverno.TabIndex = 7
        Me.chkPagamentoGoverno.Text = "Pagamento Governo"
        Me.chkPagamentoGoverno.UseVisualStyleBackColor = True
        '
        'chkAparelhoSaude
        '
        Me.chkAparelhoSaude.AutoSize = True
        Me.chkAparelhoSaude.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAparelhoSaude.Location = New System.Drawing.Point(16, 22)
        Me.chkAparelhoSaude.Name = "chkAparelhoSaude"
        Me.chkAparelhoSaude.Size = New System.Drawing.Size(125, 19)
        Me.chkAparelhoSaude.TabIndex = 0
        Me.chkAparelhoSaude.Text = "Aparelho de Saúde"
        Me.chkAparelhoSaude.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkAparelhoSaude.UseVisualStyleBackColor = True
        '
        'tabDividas
        '
        Me.tabDividas.Controls.Add(Me.btPesquisarFatura)
        Me.tabDividas.Controls.Add(Me.txtValorDivida)
        Me.tabDividas.Controls.Add(Me.Label31)
        Me.tabDividas.Controls.Add(Me.txtQtdeDivida)
        Me.tabDividas.Controls.Add(Me.Label30)
        Me.tabDividas.Controls.Add(Me.lvDivida)
        Me.tabDividas.Location = New System.Drawing.Point(4, 22)
        Me.tabDividas.Name = "tabDividas"
        Me.tabDividas.Padding = New System.Windows.Forms.Padding(3)
        Me.tabDividas.Size = New System.Drawing.Size(675, 198)
        Me.tabDividas.TabIndex = 5
        Me.tabDividas.Text = "Dívidas"
        Me.tabDividas.UseVisualStyleBackColor = True
        '
        'btPesquisarFatura
        '
        Me.btPesquisarFatura.Image = My.Resources.Resources.search1
        Me.btPesquisarFatura.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btPesquisarFatura.Location = New System.Drawing.Point(6, 170)
        Me.btPesquisarFatura.Name = "btPesquisarFatura"
        Me.btPesquisarFatura.Size = New System.Drawing.Size(75, 23)
        Me.btPesquisarFatura.TabIndex = 5
        Me.btPesquisarFatura.Text = "Pesquisar"
        Me.btPesquisarFatura.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btPesquisarFatura.UseVisualStyleBackColor = True
        '
        'txtValorDivida
        '
        Me.txtValorDivida.Location = New System.Drawing.Point(584, 172)
        Me.txtValorDivida.Name = "txtValorDivida"
        Me.txtValorDivida.ReadOnly = True
        Me.txtValorDivida.Size = New System.Drawing.Size(85, 20)
        Me.txtValorDivida.TabIndex = 4
        Me.txtValorDivida.TabStop = False
        Me.txtValorDivida.Text = "0,00"
        Me.txtValorDivida.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(482, 175)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(96, 13)
        Me.Label31.TabIndex = 3
        Me.Label31.Text = "Valor Total Dívida:"
        '
        'txtQtdeDivida
        '
        Me.txtQtdeDivida.Location = New System.Drawing.Point(426, 172)
        Me.txtQtdeDivida.Name = "txtQtdeDivida"
        Me.txtQtdeDivida.ReadOnly = True
        Me.txtQtdeDivida.Size = New System.Drawing.Size(50, 20)
        Me.txtQtdeDivida.TabIndex = 2
        Me.txtQtdeDivida.TabStop = False
        Me.txtQtdeDivida.Text = "0"
        Me.txtQtdeDivida.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(387, 175)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(33, 13)
        Me.Label30.TabIndex = 1
        Me.Label30.Text = "Qtde:"
        '
        'lvDivida
        '
        Me.lvDivida.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9})
        Me.lvDivida.FullRowSelect = True
        Me.lvDivida.Location = New System.Drawing.Point(6, 6)
        Me.lvDivida.MultiSelect = False
        Me.lvDivida.Name = "lvDivida"
        Me.lvDivida.Size = New System.Drawing.Size(663, 160)
        Me.lvDivida.TabIndex = 0
        Me.lvDivida.UseCompatibleStateImageBehavior = False
        Me.lvDivida.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Cód UC"
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "ZLC"
        Me.ColumnHeader2.Width = 80
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Rota"
        Me.ColumnHeader3.Width = 45
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Seq"
        Me.ColumnHeader4.Width = 35
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Classe"
        Me.ColumnHeader5.Width = 90
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "S"
        Me.ColumnHeader6.Width = 25
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Endereço"
        Me.ColumnHeader7.Width = 190
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Qtde"
        Me.ColumnHeader8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader8.Width = 45
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Total"
        Me.ColumnHeader9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader9.Width = 65
        '
        'tabCarga
        '
        Me.tabCarga.Controls.Add(Me.btCadastroCarga)
        Me.tabCarga.Controls.Add(Me.txtTotalCarga)
        Me.tabCarga.Controls.Add(Me.Label33)
        Me.tabCarga.Controls.Add(Me.lvCarga)
        Me.tabCarga.Location = New System.Drawing.Point(4, 22)
        Me.tabCarga.Name = "tabCarga"
        Me.tabCarga.Padding = New System.Windows.Forms.Padding(3)
        Me.tabCarga.Size = New System.Drawing.Size(675, 198)
        Me.tabCarga.TabIndex = 6
        Me.tabCarga.Text = "Carga Instalada"
        Me.tabCarga.UseVisualStyleBackColor = True
        '
        'btCadastroCarga
        '
        Me.btCadastroCarga.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btCadastroCarga.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btCadastroCarga.Image = My.Resources.Resources.add1
        Me.btCadastroCarga.Location = New System.Drawing.Point(12, 169)
        Me.btCadastroCarga.Name = "btCadastroCarga"
        Me.btCadastroCarga.Size = New System.Drawing.Size(75, 23)
        Me.btCadastroCarga.TabIndex = 19
        Me.btCadastroCarga.Text = "Carga"
        Me.btCadastroCarga.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btCadastroCarga.UseVisualStyleBackColor = True
        '
        'txtTotalCarga
        '
        Me.txtTotalCarga.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTotalCarga.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalCarga.Location = New System.Drawing.Point(574, 169)
        Me.txtTotalCarga.Name = "txtTotalCarga"
        Me.txtTotalCarga.ReadOnly = True
        Me.txtTotalCarga.Size = New System.Drawing.Size(85, 23)
        Me.txtTotalCarga.TabIndex = 18
        Me.txtTotalCarga.Text = "0,00"
        Me.txtTotalCarga.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label33
        '
        Me.Label33.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(497, 172)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(71, 15)
        Me.Label33.TabIndex = 17
        Me.Label33.Text = "Total Carga:"
        '
        'lvCarga
        '
        Me.lvCarga.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvCarga.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader12, Me.ColumnHeader13, Me.ColumnHeader14, Me.ColumnHeader15})
        Me.lvCarga.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvCarga.FullRowSelect = True
        Me.lvCarga.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvCarga.HideSelection = False
        Me.lvCarga.Location = New System.Drawing.Point(12, 6)
        Me.lvCarga.MultiSelect = False
        Me.lvCarga.Name = "lvCarga"
        Me.lvCarga.Size = New System.Drawing.Size(647, 157)
        Me.lvCarga.TabIndex = 16
        Me.lvCarga.UseCompatibleStateImageBehavior = False
        Me.lvCarga.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Código"
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "Descrição"
        Me.ColumnHeader11.Width = 365
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "Qtde."
        Me.ColumnHeader12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader12.Width = 50
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "Potência"
        Me.ColumnHeader13.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader13.Width = 70
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "Total (W)"
        Me.ColumnHeader14.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader14.Width = 75
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Text = "Ctrl"
        Me.ColumnHeader15.Width = 0
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(497, 15)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(64, 15)
        Me.Label18.TabIndex = 4
        Me.Label18.Text = "Protocolo:"
        Me.Label18.Visible = False
        '
        'txtProtocolo
        '
        Me.txtProtocolo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProtocolo.Location = New System.Drawing.Point(568, 12)
        Me.txtProtocolo.Name = "txtProtocolo"
        Me.txtProtocolo.ReadOnly = True
        Me.txtProtocolo.Size = New System.Drawing.Size(113, 23)
        Me.txtProtocolo.TabIndex = 5
        Me.txtProtocolo.TabStop = False
        Me.txtProtocolo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtProtocolo.Visible = False
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 200
        Me.ToolTip1.IsBalloon = True
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Enabled = False
        Me.Label38.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(375, 9)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(84, 15)
        Me.Label38.TabIndex = 11
        Me.Label38.Text = "unid_id_fatwin"
        Me.Label38.Visible = False
        '
        'txtUnidIdFatwin
        '
        Me.txtUnidIdFatwin.Enabled = False
        Me.txtUnidIdFatwin.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUnidIdFatwin.Location = New System.Drawing.Point(378, 30)
        Me.txtUnidIdFatwin.Name = "txtUnidIdFatwin"
        Me.txtUnidIdFatwin.Size = New System.Drawing.Size(100, 23)
        Me.txtUnidIdFatwin.TabIndex = 12
        Me.txtUnidIdFatwin.Visible = False
        '
        'frmTransfLigacao
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(719, 642)
        Me.Controls.Add(Me.Label38)
        Me.Controls.Add(Me.txtUnidIdFatwin)
        Me.Controls.Add(Me.txtProtocolo)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTransfLigacao"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Transferência de Titularidade de UC"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.tabunid.ResumeLayout(False)
        Me.tabLigacao.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.TabDados.ResumeLayout(False)
        Me.GroupEntrega.ResumeLayout(False)
        Me.GroupEntrega.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.tabContratos.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.tabInf.ResumeLayout(False)
        Me.GroupCombo.ResumeLayout(False)
        Me.GroupCombo.PerformLayout()
        Me.GroupCheck.ResumeLayout(False)
        Me.GroupCheck.PerformLayout()
        Me.tabDividas.ResumeLayout(False)
        Me.tabDividas.PerformLayout()
        Me.tabCarga.ResumeLayout(False)
        Me.tabCarga.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
