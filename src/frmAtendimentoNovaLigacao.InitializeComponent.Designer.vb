Partial Class frmAtendimentoNovaLigacao
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.btSalvar = New System.Windows.Forms.ToolStripButton
        Me.btCancelar = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.btDocumentos = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.btPesquisarDivida = New System.Windows.Forms.ToolStripButton
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtProtocolo = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtTipoSolicitante = New System.Windows.Forms.TextBox
        Me.txtCodigoConsumidor = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtNomeSolicitante = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtCpfCnpj = New System.Windows.Forms.TextBox
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPageConsumidor = New System.Windows.Forms.TabPage
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.txtNomeConsumidor = New System.Windows.Forms.TextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.txtDataNascimento = New System.Windows.Forms.TextBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.txtRg = New System.Windows.Forms.TextBox
        Me.Label69 = New System.Windows.Forms.Label
        Me.txtEmissorRG = New System.Windows.Forms.TextBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.txtIe = New System.Windows.Forms.TextBox
        Me.Label72 = New System.Windows.Forms.Label
        Me.cmbEstadoCivil = New System.Windows.Forms.ComboBox
        Me.Label70 = New System.Windows.Forms.Label
        Me.cmbNacionalidade = New System.Windows.Forms.ComboBox
        Me.btRefreshNacionalidade = New System.Windows.Forms.Button
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.txtEmailConsumidor = New System.Windows.Forms.TextBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.txtTelefoneConsumidor = New System.Windows.Forms.TextBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.txtCelularConsumidor = New System.Windows.Forms.TextBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.txtFaxConsumidor = New System.Windows.Forms.TextBox
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.txtNomePai = New System.Windows.Forms.TextBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.txtNomeMae = New System.Windows.Forms.TextBox
        Me.grpEndereco = New System.Windows.Forms.GroupBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.txtCodigoEnderecoC = New System.Windows.Forms.TextBox
        Me.btPesqEnderecoConsumidor = New System.Windows.Forms.Button
        Me.txtLogradouroC = New System.Windows.Forms.TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.txtNumeroC = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.txtComplementoC = New System.Windows.Forms.TextBox
        Me.Label58 = New System.Windows.Forms.Label
        Me.txtQuadraC = New System.Windows.Forms.TextBox
        Me.Label59 = New System.Windows.Forms.Label
        Me.txtLoteC = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtCepC = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.txtBairroC = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.txtDistritoC = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.txtMunicipioC = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtUfC = New System.Windows.Forms.TextBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.lvFaturaAberto = New System.Windows.Forms.ListView
        Me.colNumNf = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.colMesAno = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.colValor = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.Label16 = New System.Windows.Forms.Label
        Me.txtQtdeFaturasAberto = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtTotalFaturaAberto = New System.Windows.Forms.TextBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.Label64 = New System.Windows.Forms.Label
        Me.rbDoacaoAceito = New System.Windows.Forms.RadioButton
        Me.rbDoacaoNaoAceito = New System.Windows.Forms.RadioButton
        Me.rbDoacaoNaoAplica = New System.Windows.Forms.RadioButton
        Me.chkDoacaoRamal = New System.Windows.Forms.CheckBox
        Me.chkDoacaoPadrao = New System.Windows.Forms.CheckBox
        Me.chkDoacaoKit = New System.Windows.Forms.CheckBox
        Me.TabPageUC = New System.Windows.Forms.TabPage
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtCodigoUC = New System.Windows.Forms.TextBox
        Me.Label67 = New System.Windows.Forms.Label
        Me.txtNomeUC = New System.Windows.Forms.TextBox
        Me.rbGrupoA = New System.Windows.Forms.RadioButton
        Me.rbGrupoB = New System.Windows.Forms.RadioButton
        Me.Label21 = New System.Windows.Forms.Label
        Me.cbClasse = New System.Windows.Forms.ComboBox
        Me.Label65 = New System.Windows.Forms.Label
        Me.txtClasseTarifaria = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.cbTipoLigacao = New System.Windows.Forms.ComboBox
        Me.Label71 = New System.Windows.Forms.Label
        Me.cmbConjunto = New System.Windows.Forms.ComboBox
        Me.lblZLC = New System.Windows.Forms.Label
        Me.txtZona = New System.Windows.Forms.TextBox
        Me.txtLivro = New System.Windows.Forms.TextBox
        Me.txtConta = New System.Windows.Forms.TextBox
        Me.btPesqZLC = New System.Windows.Forms.Button
        Me.Label23 = New System.Windows.Forms.Label
        Me.txtIdCnae = New System.Windows.Forms.TextBox
        Me.btPesquisarCnae = New System.Windows.Forms.Button
        Me.txtCodigoCnae = New System.Windows.Forms.TextBox
        Me.txtDescricaoCnae = New System.Windows.Forms.TextBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtCodigoEnderecoUc = New System.Windows.Forms.TextBox
        Me.btPesqEnderecoUc = New System.Windows.Forms.Button
        Me.txtLogradouroUc = New System.Windows.Forms.TextBox
        Me.btAddLogra = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtNumeroUc = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtComplementoUc = New System.Windows.Forms.TextBox
        Me.Label61 = New System.Windows.Forms.Label
        Me.txtQuadraUc = New System.Windows.Forms.TextBox
        Me.Label60 = New System.Windows.Forms.Label
        Me.txtLoteUc = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.txtCepUc = New System.Windows.Forms.TextBox
        Me.Label66 = New System.Windows.Forms.Label
        Me.txtRegImovel = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtBairroUc = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtDistritoUc = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtMunicipioUc = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.txtUfUc = New System.Windows.Forms.TextBox
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.cbFase = New System.Windows.Forms.ComboBox
        Me.Label48 = New System.Windows.Forms.Label
        Me.cbFaseLigacao = New System.Windows.Forms.ComboBox
        Me.Label45 = New System.Windows.Forms.Label
        Me.cbTensao = New System.Windows.Forms.ComboBox
        Me.Label49 = New System.Windows.Forms.Label
        Me.cbRegiao = New System.Windows.Forms.ComboBox
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.Label47 = New System.Windows.Forms.Label
        Me.cbBancos = New System.Windows.Forms.ComboBox
        Me.Label46 = New System.Windows.Forms.Label
        Me.txtAgencia = New System.Windows.Forms.TextBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.txtContaCorrente = New System.Windows.Forms.TextBox
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.Label44 = New System.Windows.Forms.Label
        Me.cbDataVencimento = New System.Windows.Forms.ComboBox
        Me.chkAparelhoSaude = New System.Windows.Forms.CheckBox
        Me.chkEstufa = New System.Windows.Forms.CheckBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.dtpDataAgendamentoVistoria = New System.Windows.Forms.DateTimePicker
        Me.GroupBox15 = New System.Windows.Forms.GroupBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.txtCodigoUCProxima = New System.Windows.Forms.TextBox
        Me.btPesqUCProxima = New System.Windows.Forms.Button
        Me.txtNomeUCProxima = New System.Windows.Forms.TextBox
        Me.Label43 = New System.Windows.Forms.Label
        Me.cbLocalizacaoProxima = New System.Windows.Forms.ComboBox
        Me.tabEnderecoEntregaAgrupamento = New System.Windows.Forms.TabPage
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.chkUsarEnderecoUc = New System.Windows.Forms.CheckBox
        Me.Label57 = New System.Windows.Forms.Label
        Me.txtCodigoEnderecoEntrega = New System.Windows.Forms.TextBox
        Me.btPesqEnderecoEntrega = New System.Windows.Forms.Button
        Me.txtLogradouroEntrega = New System.Windows.Forms.TextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.btLimparFormEndereco = New System.Windows.Forms.Button
        Me.Label56 = New System.Windows.Forms.Label
        Me.txtNumeroEntrega = New System.Windows.Forms.TextBox
        Me.Label52 = New System.Windows.Forms.Label
        Me.txtComplementoEntrega = New System.Windows.Forms.TextBox
        Me.Label63 = New System.Windows.Forms.Label
        Me.txtQuadraEntrega = New System.Windows.Forms.TextBox
        Me.Label62 = New System.Windows.Forms.Label
        Me.txtLoteEntrega = New System.Windows.Forms.TextBox
        Me.Label51 = New System.Windows.Forms.Label
        Me.txtCepEntrega = New System.Windows.Forms.TextBox
        Me.Label54 = New System.Windows.Forms.Label
        Me.txtBairroEntrega = New System.Windows.Forms.TextBox
        Me.Label53 = New System.Windows.Forms.Label
        Me.txtDistritoEntrega = New System.Windows.Forms.TextBox
        Me.Label55 = New System.Windows.Forms.Label
        Me.txtMunicipioEntrega = New System.Windows.Forms.TextBox
        Me.Label50 = New System.Windows.Forms.Label
        Me.txtUfEntrega = New System.Windows.Forms.TextBox
        Me.GroupBox14 = New System.Windows.Forms.GroupBox
        Me.cbAgrupamentos = New System.Windows.Forms.ComboBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtCodigoUcAgrupa = New System.Windows.Forms.TextBox
        Me.btPesquisarUcAgrupa = New System.Windows.Forms.Button
        Me.btLimparUcAgrupa = New System.Windows.Forms.Button
        Me.txtNomeUcAgrupa = New System.Windows.Forms.TextBox
        Me.tabCargaInstalada = New System.Windows.Forms.TabPage
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.lvCarga = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.btCadastroCarga = New System.Windows.Forms.Button
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtTotalCarga = New System.Windows.Forms.TextBox
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPageConsumidor.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.grpEndereco.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.TabPageUC.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.tabEnderecoEntregaAgrupamento.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.tabCargaInstalada.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btSalvar, Me.btCancelar, Me.ToolStripSeparator1, Me.btDocumentos, Me.ToolStripSeparator2, Me.btPesquisarDivida})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(900, 54)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btSalvar
        '
        Me.btSalvar.Image = My.Resources.Resources.accept
        Me.btSalvar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btSalvar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btSalvar.Name = "btSalvar"
        Me.btSalvar.Size = New System.Drawing.Size(56, 51)
        Me.btSalvar.Text = "&Salvar"
        Me.btSalvar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btCancelar
        '
        Me.btCancelar.Image = My.Resources.Resources.remove
        Me.btCancelar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btCancelar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btCancelar.Name = "btCancelar"
        Me.btCancelar.Size = New System.Drawing.Size(69, 51)
        Me.btCancelar.Text = "&Cancelar"
        Me.btCancelar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 54)
        '
        'btDocumentos
        '
        Me.btDocumentos.Image = My.Resources.Resources.attachment
        Me.btDocumentos.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btDocumentos.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btDocumentos.Name = "btDocumentos"
        Me.btDocumentos.Size = New System.Drawing.Size(81, 51)
        Me.btDocumentos.Text = "&Documentos"
        Me.btDocumentos.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 54)
        '
        'btPesquisarDivida
        '
        Me.btPesquisarDivida.Enabled = False
        Me.btPesquisarDivida.Image = My.Resources.Resources.page_search
        Me.btPesquisarDivida.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btPesquisarDivida.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btPesquisarDivida.Name = "btPesquisarDivida"
        Me.btPesquisarDivida.Size = New System.Drawing.Size(126, 51)
        Me.btPesquisarDivida.Text = "&Faturas em Aberto"
        Me.btPesquisarDivida.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 628)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(900, 22)
        Me.StatusStrip1.TabIndex = 3
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtProtocolo)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtTipoSolicitante)
        Me.GroupBox1.Controls.Add(Me.txtCodigoConsumidor)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtNomeSolicitante)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtCpfCnpj)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 57)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(876, 82)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Solicitante"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 25)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(67, 15)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Protocolo:"
        '
        'txtProtocolo
        '
        Me.txtProtocolo.Location = New System.Drawing.Point(90, 22)
        Me.txtProtocolo.Name = "txtProtocolo"
        Me.txtProtocolo.ReadOnly = True
        Me.txtProtocolo.Size = New System.Drawing.Size(110, 23)
        Me.txtProtocolo.TabIndex = 1
        Me.txtProtocolo.TabStop = False
        Me.txtProtocolo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(215, 25)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 15)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Solicitante:"
        '
        'txtTipoSolicitante
        '
        Me.txtTipoSolicitante.Location = New System.Drawing.Point(295, 22)
        Me.txtTipoSolicitante.Name = "txtTipoSolicitante"
        Me.txtTipoSolicitante.ReadOnly = True
        Me.txtTipoSolicitante.Size = New System.Drawing.Size(100, 23)
        Me.txtTipoSolicitante.TabIndex = 3
        Me.txtTipoSolicitante.TabStop = False
        '
        'txtCodigoConsumidor
        '
        Me.txtCodigoConsumidor.Location = New System.Drawing.Point(400, 22)
        Me.txtCodigoConsumidor.Name = "txtCodigoConsumidor"
        Me.txtCodigoConsumidor.ReadOnly = True
        Me.txtCodigoConsumidor.Size = New System.Drawing.Size(70, 23)
        Me.txtCodigoConsumidor.TabIndex = 4
        Me.txtCodigoConsumidor.TabStop = False
        Me.txtCodigoConsumidor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 54)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 15)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Nome:"
        '
        'txtNomeSolicitante
        '
        Me.txtNomeSolicitante.Location = New System.Drawing.Point(90, 51)
        Me.txtNomeSolicitante.Name = "txtNomeSolicitante"
        Me.txtNomeSolicitante.ReadOnly = True
        Me.txtNomeSolicitante.Size = New System.Drawing.Size(510, 23)
        Me.txtNomeSolicitante.TabIndex = 6
        Me.txtNomeSolicitante.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(615, 54)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 15)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "CPF/CNPJ:"
        '
        'txtCpfCnpj
        '
        Me.txtCpfCnpj.Location = New System.Drawing.Point(690, 51)
        Me.txtCpfCnpj.Name = "txtCpfCnpj"
        Me.txtCpfCnpj.ReadOnly = True
        Me.txtCpfCnpj.Size = New System.Drawing.Size(170, 23)
        Me.txtCpfCnpj.TabIndex = 8
        Me.txtCpfCnpj.TabStop = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPageConsumidor)
        Me.TabControl1.Controls.Add(Me.TabPageUC)
        Me.TabControl1.Controls.Add(Me.tabEnderecoEntregaAgrupamento)
        Me.TabControl1.Controls.Add(Me.tabCargaInstalada)
        Me.TabControl1.Location = New System.Drawing.Point(12, 145)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(876, 480)
        Me.TabControl1.TabIndex = 2
        '
        'TabPageConsumidor
        '
        Me.TabPageConsumidor.Controls.Add(Me.GroupBox7)
        Me.TabPageConsumidor.Controls.Add(Me.GroupBox8)
        Me.TabPageConsumidor.Controls.Add(Me.GroupBox9)
        Me.TabPageConsumidor.Controls.Add(Me.grpEndereco)
        Me.TabPageConsumidor.Controls.Add(Me.GroupBox2)
        Me.TabPageConsumidor.Controls.Add(Me.GroupBox6)
        Me.TabPageConsumidor.Location = New System.Drawing.Point(4, 24)
        Me.TabPageConsumidor.Name = "TabPageConsumidor"
        Me.TabPageConsumidor.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageConsumidor.Size = New System.Drawing.Size(868, 452)
        Me.TabPageConsumidor.TabIndex = 0
        Me.TabPageConsumidor.Text = "Consumidor"
        Me.TabPageConsumidor.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label30)
        Me.GroupBox7.Controls.Add(Me.txtNomeConsumidor)
        Me.GroupBox7.Controls.Add(Me.Label33)
        Me.GroupBox7.Controls.Add(Me.txtDataNascimento)
        Me.GroupBox7.Controls.Add(Me.Label31)
        Me.GroupBox7.Controls.Add(Me.txtRg)
        Me.GroupBox7.Controls.Add(Me.Label69)
        Me.GroupBox7.Controls.Add(Me.txtEmissorRG)
        Me.GroupBox7.Controls.Add(Me.Label32)
        Me.GroupBox7.Controls.Add(Me.txtIe)
        Me.GroupBox7.Controls.Add(Me.Label72)
        Me.GroupBox7.Controls.Add(Me.cmbEstadoCivil)
        Me.GroupBox7.Controls.Add(Me.Label70)
        Me.GroupBox7.Controls.Add(Me.cmbNacionalidade)
        Me.GroupBox7.Controls.Add(Me.btRefreshNacionalidade)
        Me.GroupBox7.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(560, 140)
        Me.GroupBox7.TabIndex = 0
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Dados do Consumidor"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(12, 25)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(35, 15)
        Me.Label30.TabIndex = 0
        Me.Label30.Text = "Nome:"
        '
        'txtNomeConsumidor
        '
        Me.txtNomeConsumidor.Location = New System.Drawing.Point(110, 22)
        Me.txtNomeConsumidor.Name = "txtNomeConsumidor"
        Me.txtNomeConsumidor.ReadOnly = True
        Me.txtNomeConsumidor.Size = New System.Drawing.Size(435, 23)
        Me.txtNomeConsumidor.TabIndex = 1
        Me.txtNomeConsumidor.TabStop = False
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(12, 54)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(73, 15)
        Me.Label33.TabIndex = 2
        Me.Label33.Text = "Data Nasc.:"
        '
        'txtDataNascimento
        '
        Me.txtDataNascimento.Location = New System.Drawing.Point(110, 51)
        Me.txtDataNascimento.Name = "txtDataNascimento"
        Me.txtDataNascimento.ReadOnly = True
        Me.txtDataNascimento.Size = New System.Drawing.Size(90, 23)
        Me.txtDataNascimento.TabIndex = 3
        Me.txtDataNascimento.TabStop = False
        Me.txtDataNascimento.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(215, 54)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(22, 15)
        Me.Label31.TabIndex = 4
        Me.Label31.Text = "RG:"
        '
        'txtRg
        '
        Me.txtRg.Location = New System.Drawing.Point(245, 51)
        Me.txtRg.Name = "txtRg"
        Me.txtRg.Size = New System.Drawing.Size(120, 23)
        Me.txtRg.TabIndex = 5
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(380, 54)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(93, 15)
        Me.Label69.TabIndex = 6
        Me.Label69.Text = "Órgão Emissor:"
        '
        'txtEmissorRG
        '
        Me.txtEmissorRG.Location = New System.Drawing.Point(475, 51)
        Me.txtEmissorRG.Name = "txtEmissorRG"
        Me.txtEmissorRG.Size = New System.Drawing.Size(70, 23)
        Me.txtEmissorRG.TabIndex = 7
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(12, 83)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(22, 15)
        Me.Label32.TabIndex = 8
        Me.Label32.Text = "IE:"
        '
        'txtIe
        '
        Me.txtIe.Location = New System.Drawing.Point(110, 80)
        Me.txtIe.Name = "txtIe"
        Me.txtIe.Size = New System.Drawing.Size(120, 23)
        Me.txtIe.TabIndex = 9
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(245, 83)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(86, 15)
        Me.Label72.TabIndex = 10
        Me.Label72.Text = "Estado Civil:"
        '
        'cmbEstadoCivil
        '
        Me.cmbEstadoCivil.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEstadoCivil.FormattingEnabled = True
        Me.cmbEstadoCivil.Items.AddRange(New Object() {"Solteiro", "Casado", "Viúvo", "Divorciado", "Outros"})
        Me.cmbEstadoCivil.Location = New System.Drawing.Point(335, 80)
        Me.cmbEstadoCivil.Name = "cmbEstadoCivil"
        Me.cmbEstadoCivil.Size = New System.Drawing.Size(210, 23)
        Me.cmbEstadoCivil.TabIndex = 11
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(12, 112)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(93, 15)
        Me.Label70.TabIndex = 12
        Me.Label70.Text = "Nacionalidade:"
        '
        'cmbNacionalidade
        '
        Me.cmbNacionalidade.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNacionalidade.FormattingEnabled = True
        Me.cmbNacionalidade.Location = New System.Drawing.Point(110, 109)
        Me.cmbNacionalidade.Name = "cmbNacionalidade"
        Me.cmbNacionalidade.Size = New System.Drawing.Size(350, 23)
        Me.cmbNacionalidade.TabIndex = 13
        '
        'btRefreshNacionalidade
        '
        Me.btRefreshNacionalidade.Location = New System.Drawing.Point(470, 108)
        Me.btRefreshNacionalidade.Name = "btRefreshNacionalidade"
        Me.btRefreshNacionalidade.Size = New System.Drawing.Size(75, 25)
        Me.btRefreshNacionalidade.TabIndex = 14
        Me.btRefreshNacionalidade.Text = "Atualizar"
        Me.btRefreshNacionalidade.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Label34)
        Me.GroupBox8.Controls.Add(Me.txtEmailConsumidor)
        Me.GroupBox8.Controls.Add(Me.Label35)
        Me.GroupBox8.Controls.Add(Me.txtTelefoneConsumidor)
        Me.GroupBox8.Controls.Add(Me.Label36)
        Me.GroupBox8.Controls.Add(Me.txtCelularConsumidor)
        Me.GroupBox8.Controls.Add(Me.Label37)
        Me.GroupBox8.Controls.Add(Me.txtFaxConsumidor)
        Me.GroupBox8.Location = New System.Drawing.Point(6, 152)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(560, 82)
        Me.GroupBox8.TabIndex = 1
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Contato"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(12, 25)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(48, 15)
        Me.Label34.TabIndex = 0
        Me.Label34.Text = "E-mail:"
        '
        'txtEmailConsumidor
        '
        Me.txtEmailConsumidor.Location = New System.Drawing.Point(110, 22)
        Me.txtEmailConsumidor.Name = "txtEmailConsumidor"
        Me.txtEmailConsumidor.ReadOnly = True
        Me.txtEmailConsumidor.Size = New System.Drawing.Size(435, 23)
        Me.txtEmailConsumidor.TabIndex = 1
        Me.txtEmailConsumidor.TabStop = False
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(12, 54)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(61, 15)
        Me.Label35.TabIndex = 2
        Me.Label35.Text = "Telefone:"
        '
        'txtTelefoneConsumidor
        '
        Me.txtTelefoneConsumidor.Location = New System.Drawing.Point(110, 51)
        Me.txtTelefoneConsumidor.Name = "txtTelefoneConsumidor"
        Me.txtTelefoneConsumidor.Size = New System.Drawing.Size(110, 23)
        Me.txtTelefoneConsumidor.TabIndex = 3
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(235, 54)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(54, 15)
        Me.Label36.TabIndex = 4
        Me.Label36.Text = "Celular:"
        '
        'txtCelularConsumidor
        '
        Me.txtCelularConsumidor.Location = New System.Drawing.Point(295, 51)
        Me.txtCelularConsumidor.Name = "txtCelularConsumidor"
        Me.txtCelularConsumidor.Size = New System.Drawing.Size(110, 23)
        Me.txtCelularConsumidor.TabIndex = 5
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(420, 54)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(29, 15)
        Me.Label37.TabIndex = 6
        Me.Label37.Text = "Fax:"
        '
        'txtFaxConsumidor
        '
        Me.txtFaxConsumidor.Location = New System.Drawing.Point(455, 51)
        Me.txtFaxConsumidor.Name = "txtFaxConsumidor"
        Me.txtFaxConsumidor.Size = New System.Drawing.Size(90, 23)
        Me.txtFaxConsumidor.TabIndex = 7
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.Label38)
        Me.GroupBox9.Controls.Add(Me.txtNomePai)
        Me.GroupBox9.Controls.Add(Me.Label39)
        Me.GroupBox9.Controls.Add(Me.txtNomeMae)
        Me.GroupBox9.Location = New System.Drawing.Point(6, 240)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(560, 82)
        Me.GroupBox9.TabIndex = 2
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Filiação"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(12, 25)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(29, 15)
        Me.Label38.TabIndex = 0
        Me.Label38.Text = "Pai:"
        '
        'txtNomePai
        '
        Me.txtNomePai.Location = New System.Drawing.Point(110, 22)
        Me.txtNomePai.Name = "txtNomePai"
        Me.txtNomePai.ReadOnly = True
        Me.txtNomePai.Size = New System.Drawing.Size(435, 23)
        Me.txtNomePai.TabIndex = 1
        Me.txtNomePai.TabStop = False
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(12, 54)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(29, 15)
        Me.Label39.TabIndex = 2
        Me.Label39.Text = "Mãe:"
        '
        'txtNomeMae
        '
        Me.txtNomeMae.Location = New System.Drawing.Point(110, 51)
        Me.txtNomeMae.Name = "txtNomeMae"
        Me.txtNomeMae.ReadOnly = True
        Me.txtNomeMae.Size = New System.Drawing.Size(435, 23)
        Me.txtNomeMae.TabIndex = 3
        Me.txtNomeMae.TabStop = False
        '
        'grpEndereco
        '
        Me.grpEndereco.Controls.Add(Me.Label29)
        Me.grpEndereco.Controls.Add(Me.txtCodigoEnderecoC)
        Me.grpEndereco.Controls.Add(Me.btPesqEnderecoConsumidor)
        Me.grpEndereco.Controls.Add(Me.txtLogradouroC)
        Me.grpEndereco.Controls.Add(Me.Label28)
        Me.grpEndereco.Controls.Add(Me.txtNumeroC)
        Me.grpEndereco.Controls.Add(Me.Label24)
        Me.grpEndereco.Controls.Add(Me.txtComplementoC)
        Me.grpEndereco.Controls.Add(Me.Label58)
        Me.grpEndereco.Controls.Add(Me.txtQuadraC)
        Me.grpEndereco.Controls.Add(Me.Label59)
        Me.grpEndereco.Controls.Add(Me.txtLoteC)
        Me.grpEndereco.Controls.Add(Me.Label14)
        Me.grpEndereco.Controls.Add(Me.txtCepC)
        Me.grpEndereco.Controls.Add(Me.Label26)
        Me.grpEndereco.Controls.Add(Me.txtBairroC)
        Me.grpEndereco.Controls.Add(Me.Label25)
        Me.grpEndereco.Controls.Add(Me.txtDistritoC)
        Me.grpEndereco.Controls.Add(Me.Label27)
        Me.grpEndereco.Controls.Add(Me.txtMunicipioC)
        Me.grpEndereco.Controls.Add(Me.Label12)
        Me.grpEndereco.Controls.Add(Me.txtUfC)
        Me.grpEndereco.Location = New System.Drawing.Point(6, 328)
        Me.grpEndereco.Name = "grpEndereco"
        Me.grpEndereco.Size = New System.Drawing.Size(856, 112)
        Me.grpEndereco.TabIndex = 3
        Me.grpEndereco.TabStop = False
        Me.grpEndereco.Text = "Endereço do Consumidor"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(12, 25)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(73, 15)
        Me.Label29.TabIndex = 0
        Me.Label29.Text = "Logradouro:"
        '
        'txtCodigoEnderecoC
        '
        Me.txtCodigoEnderecoC.Location = New System.Drawing.Point(100, 22)
        Me.txtCodigoEnderecoC.Name = "txtCodigoEnderecoC"
        Me.txtCodigoEnderecoC.ReadOnly = True
        Me.txtCodigoEnderecoC.Size = New System.Drawing.Size(60, 23)
        Me.txtCodigoEnderecoC.TabIndex = 1
        Me.txtCodigoEnderecoC.TabStop = False
        Me.txtCodigoEnderecoC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btPesqEnderecoConsumidor
        '
        Me.btPesqEnderecoConsumidor.Location = New System.Drawing.Point(165, 21)
        Me.btPesqEnderecoConsumidor.Name = "btPesqEnderecoConsumidor"
        Me.btPesqEnderecoConsumidor.Size = New System.Drawing.Size(75, 25)
        Me.btPesqEnderecoConsumidor.TabIndex = 2
        Me.btPesqEnderecoConsumidor.Text = "Pesquisar"
        Me.btPesqEnderecoConsumidor.UseVisualStyleBackColor = True
        '
        'txtLogradouroC
        '
        Me.txtLogradouroC.Location = New System.Drawing.Point(245, 22)
        Me.txtLogradouroC.Name = "txtLogradouroC"
        Me.txtLogradouroC.ReadOnly = True
        Me.txtLogradouroC.Size = New System.Drawing.Size(405, 23)
        Me.txtLogradouroC.TabIndex = 3
        Me.txtLogradouroC.TabStop = False
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(660, 25)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(48, 15)
        Me.Label28.TabIndex = 4
        Me.Label28.Text = "Número:"
        '
        'txtNumeroC
        '
        Me.txtNumeroC.Location = New System.Drawing.Point(720, 22)
        Me.txtNumeroC.Name = "txtNumeroC"
        Me.txtNumeroC.Size = New System.Drawing.Size(125, 23)
        Me.txtNumeroC.TabIndex = 5
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(12, 54)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(80, 15)
        Me.Label24.TabIndex = 6
        Me.Label24.Text = "Complemento:"
        '
        'txtComplementoC
        '
        Me.txtComplementoC.Location = New System.Drawing.Point(100, 51)
        Me.txtComplementoC.Name = "txtComplementoC"
        Me.txtComplementoC.Size = New System.Drawing.Size(205, 23)
        Me.txtComplementoC.TabIndex = 7
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(315, 54)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(48, 15)
        Me.Label58.TabIndex = 8
        Me.Label58.Text = "Quadra:"
        '
        'txtQuadraC
        '
        Me.txtQuadraC.Location = New System.Drawing.Point(370, 51)
        Me.txtQuadraC.Name = "txtQuadraC"
        Me.txtQuadraC.Size = New System.Drawing.Size(55, 23)
        Me.txtQuadraC.TabIndex = 9
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(435, 54)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(35, 15)
        Me.Label59.TabIndex = 10
        Me.Label59.Text = "Lote:"
        '
        'txtLoteC
        '
        Me.txtLoteC.Location = New System.Drawing.Point(472, 51)
        Me.txtLoteC.Name = "txtLoteC"
        Me.txtLoteC.Size = New System.Drawing.Size(55, 23)
        Me.txtLoteC.TabIndex = 11
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(540, 54)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(29, 15)
        Me.Label14.TabIndex = 12
        Me.Label14.Text = "CEP:"
        '
        'txtCepC
        '
        Me.txtCepC.Location = New System.Drawing.Point(575, 51)
        Me.txtCepC.Name = "txtCepC"
        Me.txtCepC.ReadOnly = True
        Me.txtCepC.Size = New System.Drawing.Size(75, 23)
        Me.txtCepC.TabIndex = 13
        Me.txtCepC.TabStop = False
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(12, 83)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(48, 15)
        Me.Label26.TabIndex = 14
        Me.Label26.Text = "Bairro:"
        '
        'txtBairroC
        '
        Me.txtBairroC.Location = New System.Drawing.Point(100, 80)
        Me.txtBairroC.Name = "txtBairroC"
        Me.txtBairroC.ReadOnly = True
        Me.txtBairroC.Size = New System.Drawing.Size(190, 23)
        Me.txtBairroC.TabIndex = 15
        Me.txtBairroC.TabStop = False
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(300, 83)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(61, 15)
        Me.Label25.TabIndex = 16
        Me.Label25.Text = "Distrito:"
        '
        'txtDistritoC
        '
        Me.txtDistritoC.Location = New System.Drawing.Point(360, 80)
        Me.txtDistritoC.Name = "txtDistritoC"
        Me.txtDistritoC.ReadOnly = True
        Me.txtDistritoC.Size = New System.Drawing.Size(165, 23)
        Me.txtDistritoC.TabIndex = 17
        Me.txtDistritoC.TabStop = False
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(535, 83)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(67, 15)
        Me.Label27.TabIndex = 18
        Me.Label27.Text = "Município:"
        '
        'txtMunicipioC
        '
        Me.txtMunicipioC.Location = New System.Drawing.Point(610, 80)
        Me.txtMunicipioC.Name = "txtMunicipioC"
        Me.txtMunicipioC.ReadOnly = True
        Me.txtMunicipioC.Size = New System.Drawing.Size(170, 23)
        Me.txtMunicipioC.TabIndex = 19
        Me.txtMunicipioC.TabStop = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(790, 83)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(22, 15)
        Me.Label12.TabIndex = 20
        Me.Label12.Text = "UF:"
        '
        'txtUfC
        '
        Me.txtUfC.Location = New System.Drawing.Point(815, 80)
        Me.txtUfC.Name = "txtUfC"
        Me.txtUfC.ReadOnly = True
        Me.txtUfC.Size = New System.Drawing.Size(30, 23)
        Me.txtUfC.TabIndex = 21
        Me.txtUfC.TabStop = False
        Me.txtUfC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lvFaturaAberto)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.txtQtdeFaturasAberto)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.txtTotalFaturaAberto)
        Me.GroupBox2.Location = New System.Drawing.Point(572, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(290, 176)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Faturas em Aberto"
        '
        'lvFaturaAberto
        '
        Me.lvFaturaAberto.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colNumNf, Me.colMesAno, Me.colValor})
        Me.lvFaturaAberto.FullRowSelect = True
        Me.lvFaturaAberto.GridLines = True
        Me.lvFaturaAberto.HideSelection = False
        Me.lvFaturaAberto.Location = New System.Drawing.Point(12, 22)
        Me.lvFaturaAberto.MultiSelect = False
        Me.lvFaturaAberto.Name = "lvFaturaAberto"
        Me.lvFaturaAberto.Size = New System.Drawing.Size(266, 114)
        Me.lvFaturaAberto.TabIndex = 0
        Me.lvFaturaAberto.UseCompatibleStateImageBehavior = False
        Me.lvFaturaAberto.View = System.Windows.Forms.View.Details
        '
        'colNumNf
        '
        Me.colNumNf.Text = "N.º NF"
        Me.colNumNf.Width = 80
        '
        'colMesAno
        '
        Me.colMesAno.Text = "Mês/Ano"
        Me.colMesAno.Width = 70
        '
        'colValor
        '
        Me.colValor.Text = "Valor (R$)"
        Me.colValor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.colValor.Width = 90
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(12, 146)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(41, 15)
        Me.Label16.TabIndex = 1
        Me.Label16.Text = "Qtde.:"
        '
        'txtQtdeFaturasAberto
        '
        Me.txtQtdeFaturasAberto.Location = New System.Drawing.Point(55, 143)
        Me.txtQtdeFaturasAberto.Name = "txtQtdeFaturasAberto"
        Me.txtQtdeFaturasAberto.ReadOnly = True
        Me.txtQtdeFaturasAberto.Size = New System.Drawing.Size(45, 23)
        Me.txtQtdeFaturasAberto.TabIndex = 2
        Me.txtQtdeFaturasAberto.TabStop = False
        Me.txtQtdeFaturasAberto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(110, 146)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(73, 15)
        Me.Label17.TabIndex = 3
        Me.Label17.Text = "Total (R$):"
        '
        'txtTotalFaturaAberto
        '
        Me.txtTotalFaturaAberto.Location = New System.Drawing.Point(183, 143)
        Me.txtTotalFaturaAberto.Name = "txtTotalFaturaAberto"
        Me.txtTotalFaturaAberto.ReadOnly = True
        Me.txtTotalFaturaAberto.Size = New System.Drawing.Size(95, 23)
        Me.txtTotalFaturaAberto.TabIndex = 4
        Me.txtTotalFaturaAberto.TabStop = False
        Me.txtTotalFaturaAberto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label64)
        Me.GroupBox6.Controls.Add(Me.rbDoacaoAceito)
        Me.GroupBox6.Controls.Add(Me.rbDoacaoNaoAceito)
        Me.GroupBox6.Controls.Add(Me.rbDoacaoNaoAplica)
        Me.GroupBox6.Controls.Add(Me.chkDoacaoRamal)
        Me.GroupBox6.Controls.Add(Me.chkDoacaoPadrao)
        Me.GroupBox6.Controls.Add(Me.chkDoacaoKit)
        Me.GroupBox6.Location = New System.Drawing.Point(572, 188)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(290, 134)
        Me.GroupBox6.TabIndex = 5
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Doação de Materiais (Res. 488/12)"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(12, 23)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(131, 15)
        Me.Label64.TabIndex = 0
        Me.Label64.Text = "Opção do consumidor:"
        '
        'rbDoacaoAceito
        '
        Me.rbDoacaoAceito.AutoSize = True
        Me.rbDoacaoAceito.Location = New System.Drawing.Point(15, 47)
        Me.rbDoacaoAceito.Name = "rbDoacaoAceito"
        Me.rbDoacaoAceito.Size = New System.Drawing.Size(61, 19)
        Me.rbDoacaoAceito.TabIndex = 1
        Me.rbDoacaoAceito.Text = "Aceita"
        Me.rbDoacaoAceito.UseVisualStyleBackColor = True
        '
        'rbDoacaoNaoAceito
        '
        Me.rbDoacaoNaoAceito.AutoSize = True
        Me.rbDoacaoNaoAceito.Location = New System.Drawing.Point(15, 74)
        Me.rbDoacaoNaoAceito.Name = "rbDoacaoNaoAceito"
        Me.rbDoacaoNaoAceito.Size = New System.Drawing.Size(87, 19)
        Me.rbDoacaoNaoAceito.TabIndex = 2
        Me.rbDoacaoNaoAceito.Text = "Não aceita"
        Me.rbDoacaoNaoAceito.UseVisualStyleBackColor = True
        '
        'rbDoacaoNaoAplica
        '
        Me.rbDoacaoNaoAplica.AutoSize = True
        Me.rbDoacaoNaoAplica.Checked = True
        Me.rbDoacaoNaoAplica.Location = New System.Drawing.Point(15, 101)
        Me.rbDoacaoNaoAplica.Name = "rbDoacaoNaoAplica"
        Me.rbDoacaoNaoAplica.Size = New System.Drawing.Size(106, 19)
        Me.rbDoacaoNaoAplica.TabIndex = 3
        Me.rbDoacaoNaoAplica.Text = "Não se aplica"
        Me.rbDoacaoNaoAplica.UseVisualStyleBackColor = True
        '
        'chkDoacaoRamal
        '
        Me.chkDoacaoRamal.AutoSize = True
        Me.chkDoacaoRamal.Enabled = False
        Me.chkDoacaoRamal.Location = New System.Drawing.Point(160, 47)
        Me.chkDoacaoRamal.Name = "chkDoacaoRamal"
        Me.chkDoacaoRamal.Size = New System.Drawing.Size(55, 19)
        Me.chkDoacaoRamal.TabIndex = 4
        Me.chkDoacaoRamal.Text = "Ramal"
        Me.chkDoacaoRamal.UseVisualStyleBackColor = True
        '
        'chkDoacaoPadrao
        '
        Me.chkDoacaoPadrao.AutoSize = True
        Me.chkDoacaoPadrao.Enabled = False
        Me.chkDoacaoPadrao.Location = New System.Drawing.Point(160, 74)
        Me.chkDoacaoPadrao.Name = "chkDoacaoPadrao"
        Me.chkDoacaoPadrao.Size = New System.Drawing.Size(61, 19)
        Me.chkDoacaoPadrao.TabIndex = 5
        Me.chkDoacaoPadrao.Text = "Padrão"
        Me.chkDoacaoPadrao.UseVisualStyleBackColor = True
        '
        'chkDoacaoKit
        '
        Me.chkDoacaoKit.AutoSize = True
        Me.chkDoacaoKit.Enabled = False
        Me.chkDoacaoKit.Location = New System.Drawing.Point(160, 101)
        Me.chkDoacaoKit.Name = "chkDoacaoKit"
        Me.chkDoacaoKit.Size = New System.Drawing.Size(42, 19)
        Me.chkDoacaoKit.TabIndex = 6
        Me.chkDoacaoKit.Text = "Kit"
        Me.chkDoacaoKit.UseVisualStyleBackColor = True
        '
        'TabPageUC
        '
        Me.TabPageUC.Controls.Add(Me.GroupBox5)
        Me.TabPageUC.Controls.Add(Me.GroupBox4)
        Me.TabPageUC.Controls.Add(Me.GroupBox11)
        Me.TabPageUC.Controls.Add(Me.GroupBox10)
        Me.TabPageUC.Controls.Add(Me.GroupBox12)
        Me.TabPageUC.Controls.Add(Me.GroupBox15)
        Me.TabPageUC.Location = New System.Drawing.Point(4, 24)
        Me.TabPageUC.Name = "TabPageUC"
        Me.TabPageUC.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageUC.Size = New System.Drawing.Size(868, 452)
        Me.TabPageUC.TabIndex = 1
        Me.TabPageUC.Text = "Unidade Consumidora"
        Me.TabPageUC.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label5)
        Me.GroupBox5.Controls.Add(Me.txtCodigoUC)
        Me.GroupBox5.Controls.Add(Me.Label67)
        Me.GroupBox5.Controls.Add(Me.txtNomeUC)
        Me.GroupBox5.Controls.Add(Me.rbGrupoA)
        Me.GroupBox5.Controls.Add(Me.rbGrupoB)
        Me.GroupBox5.Controls.Add(Me.Label21)
        Me.GroupBox5.Controls.Add(Me.cbClasse)
        Me.GroupBox5.Controls.Add(Me.Label65)
        Me.GroupBox5.Controls.Add(Me.txtClasseTarifaria)
        Me.GroupBox5.Controls.Add(Me.Label15)
        Me.GroupBox5.Controls.Add(Me.cbTipoLigacao)
        Me.GroupBox5.Controls.Add(Me.Label71)
        Me.GroupBox5.Controls.Add(Me.cmbConjunto)
        Me.GroupBox5.Controls.Add(Me.lblZLC)
        Me.GroupBox5.Controls.Add(Me.txtZona)
        Me.GroupBox5.Controls.Add(Me.txtLivro)
        Me.GroupBox5.Controls.Add(Me.txtConta)
        Me.GroupBox5.Controls.Add(Me.btPesqZLC)
        Me.GroupBox5.Controls.Add(Me.Label23)
        Me.GroupBox5.Controls.Add(Me.txtIdCnae)
        Me.GroupBox5.Controls.Add(Me.btPesquisarCnae)
        Me.GroupBox5.Controls.Add(Me.txtCodigoCnae)
        Me.GroupBox5.Controls.Add(Me.txtDescricaoCnae)
        Me.GroupBox5.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(856, 140)
        Me.GroupBox5.TabIndex = 0
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Dados da Unidade Consumidora"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 25)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(67, 15)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Código UC:"
        '
        'txtCodigoUC
        '
        Me.txtCodigoUC.Location = New System.Drawing.Point(100, 22)
        Me.txtCodigoUC.Name = "txtCodigoUC"
        Me.txtCodigoUC.ReadOnly = True
        Me.txtCodigoUC.Size = New System.Drawing.Size(70, 23)
        Me.txtCodigoUC.TabIndex = 1
        Me.txtCodigoUC.TabStop = False
        Me.txtCodigoUC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(185, 25)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(54, 15)
        Me.Label67.TabIndex = 2
        Me.Label67.Text = "Nome UC:"
        '
        'txtNomeUC
        '
        Me.txtNomeUC.Location = New System.Drawing.Point(250, 22)
        Me.txtNomeUC.Name = "txtNomeUC"
        Me.txtNomeUC.Size = New System.Drawing.Size(400, 23)
        Me.txtNomeUC.TabIndex = 3
        '
        'rbGrupoA
        '
        Me.rbGrupoA.AutoSize = True
        Me.rbGrupoA.Location = New System.Drawing.Point(670, 24)
        Me.rbGrupoA.Name = "rbGrupoA"
        Me.rbGrupoA.Size = New System.Drawing.Size(68, 19)
        Me.rbGrupoA.TabIndex = 4
        Me.rbGrupoA.Text = "Grupo A"
        Me.rbGrupoA.UseVisualStyleBackColor = True
        '
        'rbGrupoB
        '
        Me.rbGrupoB.AutoSize = True
        Me.rbGrupoB.Checked = True
        Me.rbGrupoB.Location = New System.Drawing.Point(760, 24)
        Me.rbGrupoB.Name = "rbGrupoB"
        Me.rbGrupoB.Size = New System.Drawing.Size(68, 19)
        Me.rbGrupoB.TabIndex = 5
        Me.rbGrupoB.Text = "Grupo B"
        Me.rbGrupoB.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(12, 54)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(48, 15)
        Me.Label21.TabIndex = 6
        Me.Label21.Text = "Classe:"
        '
        'cbClasse
        '
        Me.cbClasse.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbClasse.FormattingEnabled = True
        Me.cbClasse.Location = New System.Drawing.Point(100, 51)
        Me.cbClasse.Name = "cbClasse"
        Me.cbClasse.Size = New System.Drawing.Size(280, 23)
        Me.cbClasse.TabIndex = 7
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(395, 54)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(112, 15)
        Me.Label65.TabIndex = 8
        Me.Label65.Text = "Classe Tarifária:"
        '
        'txtClasseTarifaria
        '
        Me.txtClasseTarifaria.Location = New System.Drawing.Point(500, 51)
        Me.txtClasseTarifaria.Name = "txtClasseTarifaria"
        Me.txtClasseTarifaria.ReadOnly = True
        Me.txtClasseTarifaria.Size = New System.Drawing.Size(345, 23)
        Me.txtClasseTarifaria.TabIndex = 9
        Me.txtClasseTarifaria.TabStop = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(12, 83)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(86, 15)
        Me.Label15.TabIndex = 10
        Me.Label15.Text = "Tipo Ligação:"
        '
        'cbTipoLigacao
        '
        Me.cbTipoLigacao.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTipoLigacao.FormattingEnabled = True
        Me.cbTipoLigacao.Items.AddRange(New Object() {"Aérea", "Subterrânea"})
        Me.cbTipoLigacao.Location = New System.Drawing.Point(100, 80)
        Me.cbTipoLigacao.Name = "cbTipoLigacao"
        Me.cbTipoLigacao.Size = New System.Drawing.Size(110, 23)
        Me.cbTipoLigacao.TabIndex = 11
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(225, 83)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(61, 15)
        Me.Label71.TabIndex = 12
        Me.Label71.Text = "Conjunto:"
        '
        'cmbConjunto
        '
        Me.cmbConjunto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbConjunto.FormattingEnabled = True
        Me.cmbConjunto.Location = New System.Drawing.Point(290, 80)
        Me.cmbConjunto.Name = "cmbConjunto"
        Me.cmbConjunto.Size = New System.Drawing.Size(110, 23)
        Me.cmbConjunto.TabIndex = 13
        '
        'lblZLC
        '
        Me.lblZLC.AutoSize = True
        Me.lblZLC.Location = New System.Drawing.Point(420, 83)
        Me.lblZLC.Name = "lblZLC"
        Me.lblZLC.Size = New System.Drawing.Size(112, 15)
        Me.lblZLC.TabIndex = 14
        Me.lblZLC.Text = "Zona/Livro/Conta:"
        '
        'txtZona
        '
        Me.txtZona.AccessibleDescription = "Zona"
        Me.txtZona.Location = New System.Drawing.Point(535, 80)
        Me.txtZona.MaxLength = 3
        Me.txtZona.Name = "txtZona"
        Me.txtZona.Size = New System.Drawing.Size(35, 23)
        Me.txtZona.TabIndex = 15
        Me.txtZona.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLivro
        '
        Me.txtLivro.AccessibleDescription = "Livro"
        Me.txtLivro.Location = New System.Drawing.Point(575, 80)
        Me.txtLivro.MaxLength = 2
        Me.txtLivro.Name = "txtLivro"
        Me.txtLivro.Size = New System.Drawing.Size(28, 23)
        Me.txtLivro.TabIndex = 16
        Me.txtLivro.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtConta
        '
        Me.txtConta.AccessibleDescription = "Conta"
        Me.txtConta.Location = New System.Drawing.Point(608, 80)
        Me.txtConta.MaxLength = 6
        Me.txtConta.Name = "txtConta"
        Me.txtConta.Size = New System.Drawing.Size(60, 23)
        Me.txtConta.TabIndex = 17
        Me.txtConta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btPesqZLC
        '
        Me.btPesqZLC.Location = New System.Drawing.Point(673, 79)
        Me.btPesqZLC.Name = "btPesqZLC"
        Me.btPesqZLC.Size = New System.Drawing.Size(75, 25)
        Me.btPesqZLC.TabIndex = 18
        Me.btPesqZLC.Text = "Pesquisar"
        Me.btPesqZLC.UseVisualStyleBackColor = True
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(12, 112)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(35, 15)
        Me.Label23.TabIndex = 19
        Me.Label23.Text = "CNAE:"
        '
        'txtIdCnae
        '
        Me.txtIdCnae.Location = New System.Drawing.Point(100, 109)
        Me.txtIdCnae.Name = "txtIdCnae"
        Me.txtIdCnae.Size = New System.Drawing.Size(60, 23)
        Me.txtIdCnae.TabIndex = 20
        Me.txtIdCnae.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btPesquisarCnae
        '
        Me.btPesquisarCnae.Location = New System.Drawing.Point(165, 108)
        Me.btPesquisarCnae.Name = "btPesquisarCnae"
        Me.btPesquisarCnae.Size = New System.Drawing.Size(75, 25)
        Me.btPesquisarCnae.TabIndex = 21
        Me.btPesquisarCnae.Text = "Pesquisar"
        Me.btPesquisarCnae.UseVisualStyleBackColor = True
        '
        'txtCodigoCnae
        '
        Me.txtCodigoCnae.Location = New System.Drawing.Point(245, 109)
        Me.txtCodigoCnae.Name = "txtCodigoCnae"
        Me.txtCodigoCnae.ReadOnly = True
        Me.txtCodigoCnae.Size = New System.Drawing.Size(90, 23)
        Me.txtCodigoCnae.TabIndex = 22
        Me.txtCodigoCnae.TabStop = False
        '
        'txtDescricaoCnae
        '
        Me.txtDescricaoCnae.Location = New System.Drawing.Point(340, 109)
        Me.txtDescricaoCnae.Name = "txtDescricaoCnae"
        Me.txtDescricaoCnae.ReadOnly = True
        Me.txtDescricaoCnae.Size = New System.Drawing.Size(505, 23)
        Me.txtDescricaoCnae.TabIndex = 23
        Me.txtDescricaoCnae.TabStop = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Controls.Add(Me.txtCodigoEnderecoUc)
        Me.GroupBox4.Controls.Add(Me.btPesqEnderecoUc)
        Me.GroupBox4.Controls.Add(Me.txtLogradouroUc)
        Me.GroupBox4.Controls.Add(Me.btAddLogra)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.txtNumeroUc)
        Me.GroupBox4.Controls.Add(Me.Label11)
        Me.GroupBox4.Controls.Add(Me.txtComplementoUc)
        Me.GroupBox4.Controls.Add(Me.Label61)
        Me.GroupBox4.Controls.Add(Me.txtQuadraUc)
        Me.GroupBox4.Controls.Add(Me.Label60)
        Me.GroupBox4.Controls.Add(Me.txtLoteUc)
        Me.GroupBox4.Controls.Add(Me.Label19)
        Me.GroupBox4.Controls.Add(Me.txtCepUc)
        Me.GroupBox4.Controls.Add(Me.Label66)
        Me.GroupBox4.Controls.Add(Me.txtRegImovel)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.txtBairroUc)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.txtDistritoUc)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.txtMunicipioUc)
        Me.GroupBox4.Controls.Add(Me.Label20)
        Me.GroupBox4.Controls.Add(Me.txtUfUc)
        Me.GroupBox4.Location = New System.Drawing.Point(6, 152)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(856, 112)
        Me.GroupBox4.TabIndex = 1
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Endereço da Unidade Consumidora"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 25)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(73, 15)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Logradouro:"
        '
        'txtCodigoEnderecoUc
        '
        Me.txtCodigoEnderecoUc.Location = New System.Drawing.Point(100, 22)
        Me.txtCodigoEnderecoUc.Name = "txtCodigoEnderecoUc"
        Me.txtCodigoEnderecoUc.ReadOnly = True
        Me.txtCodigoEnderecoUc.Size = New System.Drawing.Size(60, 23)
        Me.txtCodigoEnderecoUc.TabIndex = 1
        Me.txtCodigoEnderecoUc.TabStop = False
        Me.txtCodigoEnderecoUc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btPesqEnderecoUc
        '
        Me.btPesqEnderecoUc.Location = New System.Drawing.Point(165, 21)
        Me.btPesqEnderecoUc.Name = "btPesqEnderecoUc"
        Me.btPesqEnderecoUc.Size = New System.Drawing.Size(75, 25)
        Me.btPesqEnderecoUc.TabIndex = 2
        Me.btPesqEnderecoUc.Text = "Pesquisar"
        Me.btPesqEnderecoUc.UseVisualStyleBackColor = True
        '
        'txtLogradouroUc
        '
        Me.txtLogradouroUc.Location = New System.Drawing.Point(245, 22)
        Me.txtLogradouroUc.Name = "txtLogradouroUc"
        Me.txtLogradouroUc.ReadOnly = True
        Me.txtLogradouroUc.Size = New System.Drawing.Size(335, 23)
        Me.txtLogradouroUc.TabIndex = 3
        Me.txtLogradouroUc.TabStop = False
        '
        'btAddLogra
        '
        Me.btAddLogra.Location = New System.Drawing.Point(585, 21)
        Me.btAddLogra.Name = "btAddLogra"
        Me.btAddLogra.Size = New System.Drawing.Size(65, 25)
        Me.btAddLogra.TabIndex = 4
        Me.btAddLogra.Text = "Novo"
        Me.btAddLogra.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(660, 25)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(48, 15)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "Número:"
        '
        'txtNumeroUc
        '
        Me.txtNumeroUc.Location = New System.Drawing.Point(720, 22)
        Me.txtNumeroUc.Name = "txtNumeroUc"
        Me.txtNumeroUc.Size = New System.Drawing.Size(125, 23)
        Me.txtNumeroUc.TabIndex = 6
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(12, 54)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(80, 15)
        Me.Label11.TabIndex = 7
        Me.Label11.Text = "Complemento:"
        '
        'txtComplementoUc
        '
        Me.txtComplementoUc.Location = New System.Drawing.Point(100, 51)
        Me.txtComplementoUc.Name = "txtComplementoUc"
        Me.txtComplementoUc.Size = New System.Drawing.Size(205, 23)
        Me.txtComplementoUc.TabIndex = 8
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(315, 54)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(48, 15)
        Me.Label61.TabIndex = 9
        Me.Label61.Text = "Quadra:"
        '
        'txtQuadraUc
        '
        Me.txtQuadraUc.Location = New System.Drawing.Point(370, 51)
        Me.txtQuadraUc.Name = "txtQuadraUc"
        Me.txtQuadraUc.Size = New System.Drawing.Size(55, 23)
        Me.txtQuadraUc.TabIndex = 10
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(435, 54)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(35, 15)
        Me.Label60.TabIndex = 11
        Me.Label60.Text = "Lote:"
        '
        'txtLoteUc
        '
        Me.txtLoteUc.Location = New System.Drawing.Point(472, 51)
        Me.txtLoteUc.Name = "txtLoteUc"
        Me.txtLoteUc.Size = New System.Drawing.Size(55, 23)
        Me.txtLoteUc.TabIndex = 12
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(540, 54)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(29, 15)
        Me.Label19.TabIndex = 13
        Me.Label19.Text = "CEP:"
        '
        'txtCepUc
        '
        Me.txtCepUc.Location = New System.Drawing.Point(575, 51)
        Me.txtCepUc.Name = "txtCepUc"
        Me.txtCepUc.ReadOnly = True
        Me.txtCepUc.Size = New System.Drawing.Size(75, 23)
        Me.txtCepUc.TabIndex = 14
        Me.txtCepUc.TabStop = False
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(660, 54)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(80, 15)
        Me.Label66.TabIndex = 15
        Me.Label66.Text = "Reg. Imóvel:"
        '
        'txtRegImovel
        '
        Me.txtRegImovel.Location = New System.Drawing.Point(740, 51)
        Me.txtRegImovel.Name = "txtRegImovel"
        Me.txtRegImovel.Size = New System.Drawing.Size(105, 23)
        Me.txtRegImovel.TabIndex = 16
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(12, 83)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(48, 15)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "Bairro:"
        '
        'txtBairroUc
        '
        Me.txtBairroUc.Location = New System.Drawing.Point(100, 80)
        Me.txtBairroUc.Name = "txtBairroUc"
        Me.txtBairroUc.ReadOnly = True
        Me.txtBairroUc.Size = New System.Drawing.Size(190, 23)
        Me.txtBairroUc.TabIndex = 18
        Me.txtBairroUc.TabStop = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(300, 83)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(61, 15)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "Distrito:"
        '
        'txtDistritoUc
        '
        Me.txtDistritoUc.Location = New System.Drawing.Point(360, 80)
        Me.txtDistritoUc.Name = "txtDistritoUc"
        Me.txtDistritoUc.ReadOnly = True
        Me.txtDistritoUc.Size = New System.Drawing.Size(165, 23)
        Me.txtDistritoUc.TabIndex = 20
        Me.txtDistritoUc.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(535, 83)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(67, 15)
        Me.Label8.TabIndex = 21
        Me.Label8.Text = "Município:"
        '
        'txtMunicipioUc
        '
        Me.txtMunicipioUc.Location = New System.Drawing.Point(610, 80)
        Me.txtMunicipioUc.Name = "txtMunicipioUc"
        Me.txtMunicipioUc.ReadOnly = True
        Me.txtMunicipioUc.Size = New System.Drawing.Size(170, 23)
        Me.txtMunicipioUc.TabIndex = 22
        Me.txtMunicipioUc.TabStop = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(790, 83)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(22, 15)
        Me.Label20.TabIndex = 23
        Me.Label20.Text = "UF:"
        '
        'txtUfUc
        '
        Me.txtUfUc.Location = New System.Drawing.Point(815, 80)
        Me.txtUfUc.Name = "txtUfUc"
        Me.txtUfUc.ReadOnly = True
        Me.txtUfUc.Size = New System.Drawing.Size(30, 23)
        Me.txtUfUc.TabIndex = 24
        Me.txtUfUc.TabStop = False
        Me.txtUfUc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.Label40)
        Me.GroupBox11.Controls.Add(Me.cbFase)
        Me.GroupBox11.Controls.Add(Me.Label48)
        Me.GroupBox11.Controls.Add(Me.cbFaseLigacao)
        Me.GroupBox11.Controls.Add(Me.Label45)
        Me.GroupBox11.Controls.Add(Me.cbTensao)
        Me.GroupBox11.Controls.Add(Me.Label49)
        Me.GroupBox11.Controls.Add(Me.cbRegiao)
        Me.GroupBox11.Location = New System.Drawing.Point(6, 270)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(420, 82)
        Me.GroupBox11.TabIndex = 2
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Ligação"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(12, 25)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(86, 15)
        Me.Label40.TabIndex = 0
        Me.Label40.Text = "Tipo de Fase:"
        '
        'cbFase
        '
        Me.cbFase.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFase.FormattingEnabled = True
        Me.cbFase.Items.AddRange(New Object() {"Monofásico", "Bifásico", "Trifásico"})
        Me.cbFase.Location = New System.Drawing.Point(105, 22)
        Me.cbFase.Name = "cbFase"
        Me.cbFase.Size = New System.Drawing.Size(115, 23)
        Me.cbFase.TabIndex = 1
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(235, 25)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(86, 15)
        Me.Label48.TabIndex = 2
        Me.Label48.Text = "Fase Ligação:"
        '
        'cbFaseLigacao
        '
        Me.cbFaseLigacao.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFaseLigacao.FormattingEnabled = True
        Me.cbFaseLigacao.Location = New System.Drawing.Point(325, 22)
        Me.cbFaseLigacao.Name = "cbFaseLigacao"
        Me.cbFaseLigacao.Size = New System.Drawing.Size(80, 23)
        Me.cbFaseLigacao.TabIndex = 3
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(12, 54)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(48, 15)
        Me.Label45.TabIndex = 4
        Me.Label45.Text = "Tensão:"
        '
        'cbTensao
        '
        Me.cbTensao.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTensao.FormattingEnabled = True
        Me.cbTensao.Location = New System.Drawing.Point(105, 51)
        Me.cbTensao.Name = "cbTensao"
        Me.cbTensao.Size = New System.Drawing.Size(115, 23)
        Me.cbTensao.TabIndex = 5
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(235, 54)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(48, 15)
        Me.Label49.TabIndex = 6
        Me.Label49.Text = "Região:"
        '
        'cbRegiao
        '
        Me.cbRegiao.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbRegiao.FormattingEnabled = True
        Me.cbRegiao.Items.AddRange(New Object() {"Urbana", "Rural"})
        Me.cbRegiao.Location = New System.Drawing.Point(325, 51)
        Me.cbRegiao.Name = "cbRegiao"
        Me.cbRegiao.Size = New System.Drawing.Size(80, 23)
        Me.cbRegiao.TabIndex = 7
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.Label47)
        Me.GroupBox10.Controls.Add(Me.cbBancos)
        Me.GroupBox10.Controls.Add(Me.Label46)
        Me.GroupBox10.Controls.Add(Me.txtAgencia)
        Me.GroupBox10.Controls.Add(Me.Label41)
        Me.GroupBox10.Controls.Add(Me.txtContaCorrente)
        Me.GroupBox10.Location = New System.Drawing.Point(432, 270)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(430, 82)
        Me.GroupBox10.TabIndex = 3
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Débito em Conta"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(12, 25)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(41, 15)
        Me.Label47.TabIndex = 0
        Me.Label47.Text = "Banco:"
        '
        'cbBancos
        '
        Me.cbBancos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbBancos.FormattingEnabled = True
        Me.cbBancos.Location = New System.Drawing.Point(80, 22)
        Me.cbBancos.Name = "cbBancos"
        Me.cbBancos.Size = New System.Drawing.Size(335, 23)
        Me.cbBancos.TabIndex = 1
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(12, 54)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(54, 15)
        Me.Label46.TabIndex = 2
        Me.Label46.Text = "Agência:"
        '
        'txtAgencia
        '
        Me.txtAgencia.Location = New System.Drawing.Point(80, 51)
        Me.txtAgencia.Name = "txtAgencia"
        Me.txtAgencia.Size = New System.Drawing.Size(90, 23)
        Me.txtAgencia.TabIndex = 3
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(185, 54)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(99, 15)
        Me.Label41.TabIndex = 4
        Me.Label41.Text = "Conta Corrente:"
        '
        'txtContaCorrente
        '
        Me.txtContaCorrente.Location = New System.Drawing.Point(290, 51)
        Me.txtContaCorrente.Name = "txtContaCorrente"
        Me.txtContaCorrente.Size = New System.Drawing.Size(125, 23)
        Me.txtContaCorrente.TabIndex = 5
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.Label44)
        Me.GroupBox12.Controls.Add(Me.cbDataVencimento)
        Me.GroupBox12.Controls.Add(Me.chkAparelhoSaude)
        Me.GroupBox12.Controls.Add(Me.chkEstufa)
        Me.GroupBox12.Controls.Add(Me.Label22)
        Me.GroupBox12.Controls.Add(Me.dtpDataAgendamentoVistoria)
        Me.GroupBox12.Location = New System.Drawing.Point(6, 358)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(420, 82)
        Me.GroupBox12.TabIndex = 4
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Faturamento"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(12, 25)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(73, 15)
        Me.Label44.TabIndex = 0
        Me.Label44.Text = "Vencimento:"
        '
        'cbDataVencimento
        '
        Me.cbDataVencimento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbDataVencimento.FormattingEnabled = True
        Me.cbDataVencimento.Location = New System.Drawing.Point(105, 22)
        Me.cbDataVencimento.Name = "cbDataVencimento"
        Me.cbDataVencimento.Size = New System.Drawing.Size(60, 23)
        Me.cbDataVencimento.TabIndex = 1
        '
        'chkAparelhoSaude
        '
        Me.chkAparelhoSaude.AutoSize = True
        Me.chkAparelhoSaude.Location = New System.Drawing.Point(185, 24)
        Me.chkAparelhoSaude.Name = "chkAparelhoSaude"
        Me.chkAparelhoSaude.Size = New System.Drawing.Size(132, 19)
        Me.chkAparelhoSaude.TabIndex = 2
        Me.chkAparelhoSaude.Text = "Aparelho de Saúde"
        Me.chkAparelhoSaude.UseVisualStyleBackColor = True
        '
        'chkEstufa
        '
        Me.chkEstufa.AutoSize = True
        Me.chkEstufa.Location = New System.Drawing.Point(330, 24)
        Me.chkEstufa.Name = "chkEstufa"
        Me.chkEstufa.Size = New System.Drawing.Size(61, 19)
        Me.chkEstufa.TabIndex = 3
        Me.chkEstufa.Text = "Estufa"
        Me.chkEstufa.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(12, 54)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(61, 15)
        Me.Label22.TabIndex = 4
        Me.Label22.Text = "Vistoria:"
        '
        'dtpDataAgendamentoVistoria
        '
        Me.dtpDataAgendamentoVistoria.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpDataAgendamentoVistoria.Location = New System.Drawing.Point(105, 51)
        Me.dtpDataAgendamentoVistoria.Name = "dtpDataAgendamentoVistoria"
        Me.dtpDataAgendamentoVistoria.Size = New System.Drawing.Size(115, 23)
        Me.dtpDataAgendamentoVistoria.TabIndex = 5
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.Label42)
        Me.GroupBox15.Controls.Add(Me.txtCodigoUCProxima)
        Me.GroupBox15.Controls.Add(Me.btPesqUCProxima)
        Me.GroupBox15.Controls.Add(Me.txtNomeUCProxima)
        Me.GroupBox15.Controls.Add(Me.Label43)
        Me.GroupBox15.Controls.Add(Me.cbLocalizacaoProxima)
        Me.GroupBox15.Location = New System.Drawing.Point(432, 358)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(430, 82)
        Me.GroupBox15.TabIndex = 5
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "UC Próxima (Referência)"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(12, 25)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(22, 15)
        Me.Label42.TabIndex = 0
        Me.Label42.Text = "UC:"
        '
        'txtCodigoUCProxima
        '
        Me.txtCodigoUCProxima.Location = New System.Drawing.Point(95, 22)
        Me.txtCodigoUCProxima.Name = "txtCodigoUCProxima"
        Me.txtCodigoUCProxima.ReadOnly = True
        Me.txtCodigoUCProxima.Size = New System.Drawing.Size(60, 23)
        Me.txtCodigoUCProxima.TabIndex = 1
        Me.txtCodigoUCProxima.TabStop = False
        Me.txtCodigoUCProxima.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btPesqUCProxima
        '
        Me.btPesqUCProxima.Location = New System.Drawing.Point(160, 21)
        Me.btPesqUCProxima.Name = "btPesqUCProxima"
        Me.btPesqUCProxima.Size = New System.Drawing.Size(75, 25)
        Me.btPesqUCProxima.TabIndex = 2
        Me.btPesqUCProxima.Text = "Pesquisar"
        Me.btPesqUCProxima.UseVisualStyleBackColor = True
        '
        'txtNomeUCProxima
        '
        Me.txtNomeUCProxima.Location = New System.Drawing.Point(240, 22)
        Me.txtNomeUCProxima.Name = "txtNomeUCProxima"
        Me.txtNomeUCProxima.ReadOnly = True
        Me.txtNomeUCProxima.Size = New System.Drawing.Size(175, 23)
        Me.txtNomeUCProxima.TabIndex = 3
        Me.txtNomeUCProxima.TabStop = False
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(12, 54)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(80, 15)
        Me.Label43.TabIndex = 4
        Me.Label43.Text = "Localização:"
        '
        'cbLocalizacaoProxima
        '
        Me.cbLocalizacaoProxima.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbLocalizacaoProxima.FormattingEnabled = True
        Me.cbLocalizacaoProxima.Items.AddRange(New Object() {"Ao lado", "Em frente", "Atrás", "Próxima"})
        Me.cbLocalizacaoProxima.Location = New System.Drawing.Point(95, 51)
        Me.cbLocalizacaoProxima.Name = "cbLocalizacaoProxima"
        Me.cbLocalizacaoProxima.Size = New System.Drawing.Size(140, 23)
        Me.cbLocalizacaoProxima.TabIndex = 5
        '
        'tabEnderecoEntregaAgrupamento
        '
        Me.tabEnderecoEntregaAgrupamento.Controls.Add(Me.GroupBox13)
        Me.tabEnderecoEntregaAgrupamento.Controls.Add(Me.GroupBox14)
        Me.tabEnderecoEntregaAgrupamento.Location = New System.Drawing.Point(4, 24)
        Me.tabEnderecoEntregaAgrupamento.Name = "tabEnderecoEntregaAgrupamento"
        Me.tabEnderecoEntregaAgrupamento.Padding = New System.Windows.Forms.Padding(3)
        Me.tabEnderecoEntregaAgrupamento.Size = New System.Drawing.Size(868, 452)
        Me.tabEnderecoEntregaAgrupamento.TabIndex = 2
        Me.tabEnderecoEntregaAgrupamento.Text = "Entrega e Agrupamento"
        Me.tabEnderecoEntregaAgrupamento.UseVisualStyleBackColor = True
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.chkUsarEnderecoUc)
        Me.GroupBox13.Controls.Add(Me.Label57)
        Me.GroupBox13.Controls.Add(Me.txtCodigoEnderecoEntrega)
        Me.GroupBox13.Controls.Add(Me.btPesqEnderecoEntrega)
        Me.GroupBox13.Controls.Add(Me.txtLogradouroEntrega)
        Me.GroupBox13.Controls.Add(Me.Button1)
        Me.GroupBox13.Controls.Add(Me.btLimparFormEndereco)
        Me.GroupBox13.Controls.Add(Me.Label56)
        Me.GroupBox13.Controls.Add(Me.txtNumeroEntrega)
        Me.GroupBox13.Controls.Add(Me.Label52)
        Me.GroupBox13.Controls.Add(Me.txtComplementoEntrega)
        Me.GroupBox13.Controls.Add(Me.Label63)
        Me.GroupBox13.Controls.Add(Me.txtQuadraEntrega)
        Me.GroupBox13.Controls.Add(Me.Label62)
        Me.GroupBox13.Controls.Add(Me.txtLoteEntrega)
        Me.GroupBox13.Controls.Add(Me.Label51)
        Me.GroupBox13.Controls.Add(Me.txtCepEntrega)
        Me.GroupBox13.Controls.Add(Me.Label54)
        Me.GroupBox13.Controls.Add(Me.txtBairroEntrega)
        Me.GroupBox13.Controls.Add(Me.Label53)
        Me.GroupBox13.Controls.Add(Me.txtDistritoEntrega)
        Me.GroupBox13.Controls.Add(Me.Label55)
        Me.GroupBox13.Controls.Add(Me.txtMunicipioEntrega)
        Me.GroupBox13.Controls.Add(Me.Label50)
        Me.GroupBox13.Controls.Add(Me.txtUfEntrega)
        Me.GroupBox13.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(856, 141)
        Me.GroupBox13.TabIndex = 0
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Endereço de Entrega da Fatura"
        '
        'chkUsarEnderecoUc
        '
        Me.chkUsarEnderecoUc.AutoSize = True
        Me.chkUsarEnderecoUc.Location = New System.Drawing.Point(15, 22)
        Me.chkUsarEnderecoUc.Name = "chkUsarEnderecoUc"
        Me.chkUsarEnderecoUc.Size = New System.Drawing.Size(266, 19)
        Me.chkUsarEnderecoUc.TabIndex = 0
        Me.chkUsarEnderecoUc.Text = "Usar o endereço da unidade consumidora"
        Me.chkUsarEnderecoUc.UseVisualStyleBackColor = True
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(12, 54)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(73, 15)
        Me.Label57.TabIndex = 1
        Me.Label57.Text = "Logradouro:"
        '
        'txtCodigoEnderecoEntrega
        '
        Me.txtCodigoEnderecoEntrega.Location = New System.Drawing.Point(100, 51)
        Me.txtCodigoEnderecoEntrega.Name = "txtCodigoEnderecoEntrega"
        Me.txtCodigoEnderecoEntrega.ReadOnly = True
        Me.txtCodigoEnderecoEntrega.Size = New System.Drawing.Size(60, 23)
        Me.txtCodigoEnderecoEntrega.TabIndex = 2
        Me.txtCodigoEnderecoEntrega.TabStop = False
        Me.txtCodigoEnderecoEntrega.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btPesqEnderecoEntrega
        '
        Me.btPesqEnderecoEntrega.Location = New System.Drawing.Point(165, 50)
        Me.btPesqEnderecoEntrega.Name = "btPesqEnderecoEntrega"
        Me.btPesqEnderecoEntrega.Size = New System.Drawing.Size(75, 25)
        Me.btPesqEnderecoEntrega.TabIndex = 3
        Me.btPesqEnderecoEntrega.Text = "Pesquisar"
        Me.btPesqEnderecoEntrega.UseVisualStyleBackColor = True
        '
        'txtLogradouroEntrega
        '
        Me.txtLogradouroEntrega.Location = New System.Drawing.Point(245, 51)
        Me.txtLogradouroEntrega.Name = "txtLogradouroEntrega"
        Me.txtLogradouroEntrega.ReadOnly = True
        Me.txtLogradouroEntrega.Size = New System.Drawing.Size(265, 23)
        Me.txtLogradouroEntrega.TabIndex = 4
        Me.txtLogradouroEntrega.TabStop = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(515, 50)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(65, 25)
        Me.Button1.TabIndex = 5
        Me.Button1.Text = "Novo"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'btLimparFormEndereco
        '
        Me.btLimparFormEndereco.Location = New System.Drawing.Point(585, 50)
        Me.btLimparFormEndereco.Name = "btLimparFormEndereco"
        Me.btLimparFormEndereco.Size = New System.Drawing.Size(65, 25)
        Me.btLimparFormEndereco.TabIndex = 6
        Me.btLimparFormEndereco.Text = "Limpar"
        Me.btLimparFormEndereco.UseVisualStyleBackColor = True
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(660, 54)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(48, 15)
        Me.Label56.TabIndex = 7
        Me.Label56.Text = "Número:"
        '
        'txtNumeroEntrega
        '
        Me.txtNumeroEntrega.Location = New System.Drawing.Point(720, 51)
        Me.txtNumeroEntrega.Name = "txtNumeroEntrega"
        Me.txtNumeroEntrega.Size = New System.Drawing.Size(125, 23)
        Me.txtNumeroEntrega.TabIndex = 8
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(12, 83)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(80, 15)
        Me.Label52.TabIndex = 9
        Me.Label52.Text = "Complemento:"
        '
        'txtComplementoEntrega
        '
        Me.txtComplementoEntrega.Location = New System.Drawing.Point(100, 80)
        Me.txtComplementoEntrega.Name = "txtComplementoEntrega"
        Me.txtComplementoEntrega.Size = New System.Drawing.Size(205, 23)
        Me.txtComplementoEntrega.TabIndex = 10
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(315, 83)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(48, 15)
        Me.Label63.TabIndex = 11
        Me.Label63.Text = "Quadra:"
        '
        'txtQuadraEntrega
        '
        Me.txtQuadraEntrega.Location = New System.Drawing.Point(370, 80)
        Me.txtQuadraEntrega.Name = "txtQuadraEntrega"
        Me.txtQuadraEntrega.Size = New System.Drawing.Size(55, 23)
        Me.txtQuadraEntrega.TabIndex = 12
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(435, 83)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(35, 15)
        Me.Label62.TabIndex = 13
        Me.Label62.Text = "Lote:"
        '
        'txtLoteEntrega
        '
        Me.txtLoteEntrega.Location = New System.Drawing.Point(472, 80)
        Me.txtLoteEntrega.Name = "txtLoteEntrega"
        Me.txtLoteEntrega.Size = New System.Drawing.Size(55, 23)
        Me.txtLoteEntrega.TabIndex = 14
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(540, 83)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(29, 15)
        Me.Label51.TabIndex = 15
        Me.Label51.Text = "CEP:"
        '
        'txtCepEntrega
        '
        Me.txtCepEntrega.Location = New System.Drawing.Point(575, 80)
        Me.txtCepEntrega.Name = "txtCepEntrega"
        Me.txtCepEntrega.ReadOnly = True
        Me.txtCepEntrega.Size = New System.Drawing.Size(75, 23)
        Me.txtCepEntrega.TabIndex = 16
        Me.txtCepEntrega.TabStop = False
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(12, 112)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(48, 15)
        Me.Label54.TabIndex = 17
        Me.Label54.Text = "Bairro:"
        '
        'txtBairroEntrega
        '
        Me.txtBairroEntrega.Location = New System.Drawing.Point(100, 109)
        Me.txtBairroEntrega.Name = "txtBairroEntrega"
        Me.txtBairroEntrega.ReadOnly = True
        Me.txtBairroEntrega.Size = New System.Drawing.Size(190, 23)
        Me.txtBairroEntrega.TabIndex = 18
        Me.txtBairroEntrega.TabStop = False
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(300, 112)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(61, 15)
        Me.Label53.TabIndex = 19
        Me.Label53.Text = "Distrito:"
        '
        'txtDistritoEntrega
        '
        Me.txtDistritoEntrega.Location = New System.Drawing.Point(360, 109)
        Me.txtDistritoEntrega.Name = "txtDistritoEntrega"
        Me.txtDistritoEntrega.ReadOnly = True
        Me.txtDistritoEntrega.Size = New System.Drawing.Size(165, 23)
        Me.txtDistritoEntrega.TabIndex = 20
        Me.txtDistritoEntrega.TabStop = False
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(535, 112)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(67, 15)
        Me.Label55.TabIndex = 21
        Me.Label55.Text = "Município:"
        '
        'txtMunicipioEntrega
        '
        Me.txtMunicipioEntrega.Location = New System.Drawing.Point(610, 109)
        Me.txtMunicipioEntrega.Name = "txtMunicipioEntrega"
        Me.txtMunicipioEntrega.ReadOnly = True
        Me.txtMunicipioEntrega.Size = New System.Drawing.Size(170, 23)
        Me.txtMunicipioEntrega.TabIndex = 22
        Me.txtMunicipioEntrega.TabStop = False
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(790, 112)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(22, 15)
        Me.Label50.TabIndex = 23
        Me.Label50.Text = "UF:"
        '
        'txtUfEntrega
        '
        Me.txtUfEntrega.Location = New System.Drawing.Point(815, 109)
        Me.txtUfEntrega.Name = "txtUfEntrega"
        Me.txtUfEntrega.ReadOnly = True
        Me.txtUfEntrega.Size = New System.Drawing.Size(30, 23)
        Me.txtUfEntrega.TabIndex = 24
        Me.txtUfEntrega.TabStop = False
        Me.txtUfEntrega.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.cbAgrupamentos)
        Me.GroupBox14.Controls.Add(Me.Label13)
        Me.GroupBox14.Controls.Add(Me.txtCodigoUcAgrupa)
        Me.GroupBox14.Controls.Add(Me.btPesquisarUcAgrupa)
        Me.GroupBox14.Controls.Add(Me.btLimparUcAgrupa)
        Me.GroupBox14.Controls.Add(Me.txtNomeUcAgrupa)
        Me.GroupBox14.Location = New System.Drawing.Point(6, 153)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(856, 82)
        Me.GroupBox14.TabIndex = 1
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "Agrupamento de Faturas"
        '
        'cbAgrupamentos
        '
        Me.cbAgrupamentos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbAgrupamentos.FormattingEnabled = True
        Me.cbAgrupamentos.Location = New System.Drawing.Point(15, 22)
        Me.cbAgrupamentos.Name = "cbAgrupamentos"
        Me.cbAgrupamentos.Size = New System.Drawing.Size(430, 23)
        Me.cbAgrupamentos.TabIndex = 0
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(12, 54)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(112, 15)
        Me.Label13.TabIndex = 1
        Me.Label13.Text = "Agrupar com a UC:"
        '
        'txtCodigoUcAgrupa
        '
        Me.txtCodigoUcAgrupa.Location = New System.Drawing.Point(130, 51)
        Me.txtCodigoUcAgrupa.Name = "txtCodigoUcAgrupa"
        Me.txtCodigoUcAgrupa.Size = New System.Drawing.Size(70, 23)
        Me.txtCodigoUcAgrupa.TabIndex = 2
        Me.txtCodigoUcAgrupa.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btPesquisarUcAgrupa
        '
        Me.btPesquisarUcAgrupa.Location = New System.Drawing.Point(205, 50)
        Me.btPesquisarUcAgrupa.Name = "btPesquisarUcAgrupa"
        Me.btPesquisarUcAgrupa.Size = New System.Drawing.Size(75, 25)
        Me.btPesquisarUcAgrupa.TabIndex = 3
        Me.btPesquisarUcAgrupa.Text = "Pesquisar"
        Me.btPesquisarUcAgrupa.UseVisualStyleBackColor = True
        '
        'btLimparUcAgrupa
        '
        Me.btLimparUcAgrupa.Location = New System.Drawing.Point(285, 50)
        Me.btLimparUcAgrupa.Name = "btLimparUcAgrupa"
        Me.btLimparUcAgrupa.Size = New System.Drawing.Size(65, 25)
        Me.btLimparUcAgrupa.TabIndex = 4
        Me.btLimparUcAgrupa.Text = "Limpar"
        Me.btLimparUcAgrupa.UseVisualStyleBackColor = True
        '
        'txtNomeUcAgrupa
        '
        Me.txtNomeUcAgrupa.Location = New System.Drawing.Point(355, 51)
        Me.txtNomeUcAgrupa.Name = "txtNomeUcAgrupa"
        Me.txtNomeUcAgrupa.ReadOnly = True
        Me.txtNomeUcAgrupa.Size = New System.Drawing.Size(490, 23)
        Me.txtNomeUcAgrupa.TabIndex = 5
        Me.txtNomeUcAgrupa.TabStop = False
        '
        'tabCargaInstalada
        '
        Me.tabCargaInstalada.Controls.Add(Me.GroupBox3)
        Me.tabCargaInstalada.Location = New System.Drawing.Point(4, 24)
        Me.tabCargaInstalada.Name = "tabCargaInstalada"
        Me.tabCargaInstalada.Padding = New System.Windows.Forms.Padding(3)
        Me.tabCargaInstalada.Size = New System.Drawing.Size(868, 452)
        Me.tabCargaInstalada.TabIndex = 3
        Me.tabCargaInstalada.Text = "Carga Instalada"
        Me.tabCargaInstalada.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.lvCarga)
        Me.GroupBox3.Controls.Add(Me.btCadastroCarga)
        Me.GroupBox3.Controls.Add(Me.Label18)
        Me.GroupBox3.Controls.Add(Me.txtTotalCarga)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(856, 437)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Carga Instalada"
        '
        'lvCarga
        '
        Me.lvCarga.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6})
        Me.lvCarga.FullRowSelect = True
        Me.lvCarga.GridLines = True
        Me.lvCarga.HideSelection = False
        Me.lvCarga.Location = New System.Drawing.Point(12, 22)
        Me.lvCarga.MultiSelect = False
        Me.lvCarga.Name = "lvCarga"
        Me.lvCarga.Size = New System.Drawing.Size(832, 370)
        Me.lvCarga.TabIndex = 0
        Me.lvCarga.UseCompatibleStateImageBehavior = False
        Me.lvCarga.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Código"
        Me.ColumnHeader1.Width = 70
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Descrição"
        Me.ColumnHeader2.Width = 420
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Qtde."
        Me.ColumnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader3.Width = 70
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Potência"
        Me.ColumnHeader4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader4.Width = 90
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Total (W)"
        Me.ColumnHeader5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader5.Width = 100
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Ctrl"
        Me.ColumnHeader6.Width = 0
        '
        'btCadastroCarga
        '
        Me.btCadastroCarga.Location = New System.Drawing.Point(12, 402)
        Me.btCadastroCarga.Name = "btCadastroCarga"
        Me.btCadastroCarga.Size = New System.Drawing.Size(120, 25)
        Me.btCadastroCarga.TabIndex = 1
        Me.btCadastroCarga.Text = "Informar Carga"
        Me.btCadastroCarga.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(640, 406)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(67, 15)
        Me.Label18.TabIndex = 2
        Me.Label18.Text = "Total (W):"
        '
        'txtTotalCarga
        '
        Me.txtTotalCarga.Location = New System.Drawing.Point(715, 403)
        Me.txtTotalCarga.Name = "txtTotalCarga"
        Me.txtTotalCarga.ReadOnly = True
        Me.txtTotalCarga.Size = New System.Drawing.Size(129, 23)
        Me.txtTotalCarga.TabIndex = 3
        Me.txtTotalCarga.TabStop = False
        Me.txtTotalCarga.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'frmAtendimentoNovaLigacao
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 650)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmAtendimentoNovaLigacao"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "30.01 Sol. de Serviços: Ligação Nova"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPageConsumidor.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.grpEndereco.ResumeLayout(False)
        Me.grpEndereco.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.TabPageUC.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.tabEnderecoEntregaAgrupamento.ResumeLayout(False)
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.tabCargaInstalada.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
