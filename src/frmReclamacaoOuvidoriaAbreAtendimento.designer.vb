<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReclamacaoOuvidoriaAbreAtendimento
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReclamacaoOuvidoriaAbreAtendimento))
        Me.pnlConsumidor = New System.Windows.Forms.Panel()
        Me.txtDescricaoClassComercial = New System.Windows.Forms.TextBox()
        Me.txtIdClassComercial = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtNomeConsumidor = New System.Windows.Forms.TextBox()
        Me.txtIdConsumidor = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtProtocolo = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.pnlDadosUnidadeConsumidora = New System.Windows.Forms.Panel()
        Me.txtTipoPadraoMedicao = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.txtNumeroMedidor = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txtAgencia = New System.Windows.Forms.TextBox()
        Me.txtContaCorrente = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtBanco = New System.Windows.Forms.TextBox()
        Me.txtFaseLigacao = New System.Windows.Forms.TextBox()
        Me.txtFase = New System.Windows.Forms.TextBox()
        Me.txtTensao = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtDiaVencto = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.txtClasse = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtTipoInstalacao = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtZlc = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtSitucaoUc = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtNomeUc = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtDistrito = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtMunicipio = New System.Windows.Forms.TextBox()
        Me.txtCodigoUc = New System.Windows.Forms.TextBox()
        Me.txtUf = New System.Windows.Forms.TextBox()
        Me.txtEndereco = New System.Windows.Forms.TextBox()
        Me.txtCep = New System.Windows.Forms.TextBox()
        Me.labelEndereco = New System.Windows.Forms.Label()
        Me.labelCep = New System.Windows.Forms.Label()
        Me.labelNumero = New System.Windows.Forms.Label()
        Me.labelCidade = New System.Windows.Forms.Label()
        Me.txtBairro = New System.Windows.Forms.TextBox()
        Me.labelUf = New System.Windows.Forms.Label()
        Me.txtNumero = New System.Windows.Forms.TextBox()
        Me.txtComplemento = New System.Windows.Forms.TextBox()
        Me.labelComplemento = New System.Windows.Forms.Label()
        Me.labelBairro = New System.Windows.Forms.Label()
        Me.pnlListaUnidades = New System.Windows.Forms.Panel()
        Me.gbxResultadoPesquisa = New System.Windows.Forms.GroupBox()
        Me.dtgResultado = New System.Windows.Forms.DataGridView()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.tspMenuSuperior = New System.Windows.Forms.ToolStrip()
        Me.tsbProcessar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbFechar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tslObservacaoOuvidoria = New System.Windows.Forms.ToolStripLabel()
        Me.pnlConsumidor.SuspendLayout()
        Me.pnlDadosUnidadeConsumidora.SuspendLayout()
        Me.pnlListaUnidades.SuspendLayout()
        Me.gbxResultadoPesquisa.SuspendLayout()
        CType(Me.dtgResultado, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tspMenuSuperior.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlConsumidor
        '
        Me.pnlConsumidor.Controls.Add(Me.txtDescricaoClassComercial)
        Me.pnlConsumidor.Controls.Add(Me.txtIdClassComercial)
        Me.pnlConsumidor.Controls.Add(Me.Label12)
        Me.pnlConsumidor.Controls.Add(Me.txtNomeConsumidor)
        Me.pnlConsumidor.Controls.Add(Me.txtIdConsumidor)
        Me.pnlConsumidor.Controls.Add(Me.Label9)
        Me.pnlConsumidor.Controls.Add(Me.Label8)
        Me.pnlConsumidor.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlConsumidor.Location = New System.Drawing.Point(0, 54)
        Me.pnlConsumidor.Name = "pnlConsumidor"
        Me.pnlConsumidor.Size = New System.Drawing.Size(893, 92)
        Me.pnlConsumidor.TabIndex = 0
        '
        'txtDescricaoClassComercial
        '
        Me.txtDescricaoClassComercial.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescricaoClassComercial.Location = New System.Drawing.Point(91, 21)
        Me.txtDescricaoClassComercial.Name = "txtDescricaoClassComercial"
        Me.txtDescricaoClassComercial.ReadOnly = True
        Me.txtDescricaoClassComercial.Size = New System.Drawing.Size(795, 23)
        Me.txtDescricaoClassComercial.TabIndex = 77
        Me.txtDescricaoClassComercial.TabStop = False
        '
        'txtIdClassComercial
        '
        Me.txtIdClassComercial.AccessibleDescription = "Código da Classificação Comercial"
        Me.txtIdClassComercial.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIdClassComercial.Location = New System.Drawing.Point(7, 21)
        Me.txtIdClassComercial.Name = "txtIdClassComercial"
        Me.txtIdClassComercial.ReadOnly = True
        Me.txtIdClassComercial.Size = New System.Drawing.Size(81, 23)
        Me.txtIdClassComercial.TabIndex = 76
        Me.txtIdClassComercial.TabStop = False
        Me.txtIdClassComercial.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(7, 4)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(135, 15)
        Me.Label12.TabIndex = 75
        Me.Label12.Text = "Classificação Comerical:"
        '
        'txtNomeConsumidor
        '
        Me.txtNomeConsumidor.AccessibleDescription = "Nome"
        Me.txtNomeConsumidor.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNomeConsumidor.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomeConsumidor.Location = New System.Drawing.Point(91, 62)
        Me.txtNomeConsumidor.Name = "txtNomeConsumidor"
        Me.txtNomeConsumidor.ReadOnly = True
        Me.txtNomeConsumidor.Size = New System.Drawing.Size(795, 23)
        Me.txtNomeConsumidor.TabIndex = 72
        Me.txtNomeConsumidor.TabStop = False
        '
        'txtIdConsumidor
        '
        Me.txtIdConsumidor.AccessibleDescription = "Código do Consumidor"
        Me.txtIdConsumidor.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIdConsumidor.Location = New System.Drawing.Point(7, 62)
        Me.txtIdConsumidor.MaxLength = 5
        Me.txtIdConsumidor.Name = "txtIdConsumidor"
        Me.txtIdConsumidor.ReadOnly = True
        Me.txtIdConsumidor.Size = New System.Drawing.Size(81, 23)
        Me.txtIdConsumidor.TabIndex = 70
        Me.txtIdConsumidor.TabStop = False
        Me.txtIdConsumidor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(91, 45)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(43, 15)
        Me.Label9.TabIndex = 71
        Me.Label9.Text = "Nome:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(7, 45)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(49, 15)
        Me.Label8.TabIndex = 69
        Me.Label8.Text = "Código:"
        '
        'txtProtocolo
        '
        Me.txtProtocolo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtProtocolo.Font = New System.Drawing.Font("Segoe UI", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProtocolo.Location = New System.Drawing.Point(636, 9)
        Me.txtProtocolo.Name = "txtProtocolo"
        Me.txtProtocolo.ReadOnly = True
        Me.txtProtocolo.Size = New System.Drawing.Size(250, 39)
        Me.txtProtocolo.TabIndex = 74
        Me.txtProtocolo.TabStop = False
        Me.txtProtocolo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 18.0!, System.Drawing.FontStyle.Bold)
        Me.Label6.Location = New System.Drawing.Point(495, 12)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(135, 32)
        Me.Label6.TabIndex = 73
        Me.Label6.Text = "Protocolo:"
        '
        'pnlDadosUnidadeConsumidora
        '
        Me.pnlDadosUnidadeConsumidora.Controls.Add(Me.txtTipoPadraoMedicao)
        Me.pnlDadosUnidadeConsumidora.Controls.Add(Me.Label43)
        Me.pnlDadosUnidadeConsumidora.Controls.Add(Me.txtNumeroMedidor)
        Me.pnlDadosUnidadeConsumidora.Controls.Add(Me.Label41)
        Me.pnlDadosUnidadeConsumidora.Controls.Add(Me.Label38)
        Me.pnlDadosUnidadeConsumidora.Controls.Add(Me.Label35)
        Me.pnlDadosUnidadeConsumidora.Controls.Add(Me.txtAgencia)
        Me.pnlDadosUnidadeConsumidora.Controls.Add(Me.txtContaCorrente)
        Me.pnlDadosUnidadeConsumidora.Controls.Add(Me.Label32)
        Me.pnlDadosUnidadeConsumidora.Controls.Add(Me.txtBanco)
        Me.pnlDadosUnidadeConsumidora.Controls.Add(Me.txtFaseLigacao)
        Me.pnlDadosUnidadeConsumidora.Controls.Add(Me.txtFase)
        Me.pnlDadosUnidadeConsumidora.Controls.Add(Me.txtTensao)
        Me.pnlDadosUnidadeConsumidora.Controls.Add(Me.Label37)
        Me.pnlDadosUnidadeConsumidora.Controls.Add(Me.Label36)
        Me.pnlDadosUnidadeConsumidora.Controls.Add(Me.Label34)
        Me.pnlDadosUnidadeConsumidora.Controls.Add(Me.txtDiaVencto)
        Me.pnlDadosUnidadeConsumidora.Controls.Add(Me.Label44)
        Me.pnlDadosUnidadeConsumidora.Controls.Add(Me.txtClasse)
        Me.pnlDadosUnidadeConsumidora.Controls.Add(Me.Label33)
        Me.pnlDadosUnidadeConsumidora.Controls.Add(Me.txtTipoInstalacao)
        Me.pnlDadosUnidadeConsumidora.Controls.Add(Me.Label22)
        Me.pnlDadosUnidadeConsumidora.Controls.Add(Me.txtZlc)
        Me.pnlDadosUnidadeConsumidora.Controls.Add(Me.Label21)
        Me.pnlDadosUnidadeConsumidora.Controls.Add(Me.txtSitucaoUc)
        Me.pnlDadosUnidadeConsumidora.Controls.Add(Me.Label20)
        Me.pnlDadosUnidadeConsumidora.Controls.Add(Me.txtNomeUc)
        Me.pnlDadosUnidadeConsumidora.Controls.Add(Me.Label19)
        Me.pnlDadosUnidadeConsumidora.Controls.Add(Me.txtDistrito)
        Me.pnlDadosUnidadeConsumidora.Controls.Add(Me.Label18)
        Me.pnlDadosUnidadeConsumidora.Controls.Add(Me.Label17)
        Me.pnlDadosUnidadeConsumidora.Controls.Add(Me.txtMunicipio)
        Me.pnlDadosUnidadeConsumidora.Controls.Add(Me.txtCodigoUc)
        Me.pnlDadosUnidadeConsumidora.Controls.Add(Me.txtUf)
        Me.pnlDadosUnidadeConsumidora.Controls.Add(Me.txtEndereco)
        Me.pnlDadosUnidadeConsumidora.Controls.Add(Me.txtCep)
        Me.pnlDadosUnidadeConsumidora.Controls.Add(Me.labelEndereco)
        Me.pnlDadosUnidadeConsumidora.Controls.Add(Me.labelCep)
        Me.pnlDadosUnidadeConsumidora.Controls.Add(Me.labelNumero)
        Me.pnlDadosUnidadeConsumidora.Controls.Add(Me.labelCidade)
        Me.pnlDadosUnidadeConsumidora.Controls.Add(Me.txtBairro)
        Me.pnlDadosUnidadeConsumidora.Controls.Add(Me.labelUf)
        Me.pnlDadosUnidadeConsumidora.Controls.Add(Me.txtNumero)
        Me.pnlDadosUnidadeConsumidora.Controls.Add(Me.txtComplemento)
        Me.pnlDadosUnidadeConsumidora.Controls.Add(Me.labelComplemento)
        Me.pnlDadosUnidadeConsumidora.Controls.Add(Me.labelBairro)
        Me.pnlDadosUnidadeConsumidora.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlDadosUnidadeConsumidora.Location = New System.Drawing.Point(0, 362)
        Me.pnlDadosUnidadeConsumidora.Name = "pnlDadosUnidadeConsumidora"
        Me.pnlDadosUnidadeConsumidora.Size = New System.Drawing.Size(893, 235)
        Me.pnlDadosUnidadeConsumidora.TabIndex = 1
        '
        'txtTipoPadraoMedicao
        '
        Me.txtTipoPadraoMedicao.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtTipoPadraoMedicao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTipoPadraoMedicao.Location = New System.Drawing.Point(609, 207)
        Me.txtTipoPadraoMedicao.Name = "txtTipoPadraoMedicao"
        Me.txtTipoPadraoMedicao.ReadOnly = True
        Me.txtTipoPadraoMedicao.Size = New System.Drawing.Size(272, 23)
        Me.txtTipoPadraoMedicao.TabIndex = 91
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(562, 210)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(47, 15)
        Me.Label43.TabIndex = 90
        Me.Label43.Text = "T.Med.:"
        '
        'txtNumeroMedidor
        '
        Me.txtNumeroMedidor.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNumeroMedidor.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumeroMedidor.Location = New System.Drawing.Point(454, 207)
        Me.txtNumeroMedidor.Name = "txtNumeroMedidor"
        Me.txtNumeroMedidor.ReadOnly = True
        Me.txtNumeroMedidor.Size = New System.Drawing.Size(95, 23)
        Me.txtNumeroMedidor.TabIndex = 89
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(400, 210)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(54, 15)
        Me.Label41.TabIndex = 88
        Me.Label41.Text = "Número:"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(684, 180)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(91, 15)
        Me.Label38.TabIndex = 86
        Me.Label38.Text = "Conta Corrente:"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(556, 180)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(53, 15)
        Me.Label35.TabIndex = 84
        Me.Label35.Text = "Agência:"
        '
        'txtAgencia
        '
        Me.txtAgencia.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAgencia.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAgencia.Location = New System.Drawing.Point(609, 177)
        Me.txtAgencia.Name = "txtAgencia"
        Me.txtAgencia.ReadOnly = True
        Me.txtAgencia.Size = New System.Drawing.Size(70, 23)
        Me.txtAgencia.TabIndex = 85
        '
        'txtContaCorrente
        '
        Me.txtContaCorrente.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtContaCorrente.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContaCorrente.Location = New System.Drawing.Point(775, 177)
        Me.txtContaCorrente.Name = "txtContaCorrente"
        Me.txtContaCorrente.ReadOnly = True
        Me.txtContaCorrente.Size = New System.Drawing.Size(106, 23)
        Me.txtContaCorrente.TabIndex = 87
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(26, 180)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(43, 15)
        Me.Label32.TabIndex = 82
        Me.Label32.Text = "Banco:"
        '
        'txtBanco
        '
        Me.txtBanco.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtBanco.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBanco.Location = New System.Drawing.Point(69, 177)
        Me.txtBanco.Name = "txtBanco"
        Me.txtBanco.ReadOnly = True
        Me.txtBanco.Size = New System.Drawing.Size(480, 23)
        Me.txtBanco.TabIndex = 83
        '
        'txtFaseLigacao
        '
        Me.txtFaseLigacao.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtFaseLigacao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFaseLigacao.Location = New System.Drawing.Point(343, 206)
        Me.txtFaseLigacao.Name = "txtFaseLigacao"
        Me.txtFaseLigacao.ReadOnly = True
        Me.txtFaseLigacao.Size = New System.Drawing.Size(49, 23)
        Me.txtFaseLigacao.TabIndex = 81
        Me.txtFaseLigacao.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtFase
        '
        Me.txtFase.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtFase.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFase.Location = New System.Drawing.Point(167, 206)
        Me.txtFase.Name = "txtFase"
        Me.txtFase.ReadOnly = True
        Me.txtFase.Size = New System.Drawing.Size(90, 23)
        Me.txtFase.TabIndex = 79
        '
        'txtTensao
        '
        Me.txtTensao.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtTensao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTensao.Location = New System.Drawing.Point(69, 206)
        Me.txtTensao.Name = "txtTensao"
        Me.txtTensao.ReadOnly = True
        Me.txtTensao.Size = New System.Drawing.Size(60, 23)
        Me.txtTensao.TabIndex = 77
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(266, 210)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(77, 15)
        Me.Label37.TabIndex = 80
        Me.Label37.Text = "Fase Ligação:"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(134, 210)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(33, 15)
        Me.Label36.TabIndex = 78
        Me.Label36.Text = "Fase:"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(21, 210)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(48, 15)
        Me.Label34.TabIndex = 76
        Me.Label34.Text = "Tensão:"
        '
        'txtDiaVencto
        '
        Me.txtDiaVencto.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDiaVencto.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDiaVencto.Location = New System.Drawing.Point(846, 5)
        Me.txtDiaVencto.Name = "txtDiaVencto"
        Me.txtDiaVencto.ReadOnly = True
        Me.txtDiaVencto.Size = New System.Drawing.Size(35, 23)
        Me.txtDiaVencto.TabIndex = 55
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(683, 9)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(163, 15)
        Me.Label44.TabIndex = 54
        Me.Label44.Text = "Dia do Vencimento da Fatura:"
        '
        'txtClasse
        '
        Me.txtClasse.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtClasse.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtClasse.Location = New System.Drawing.Point(69, 148)
        Me.txtClasse.Name = "txtClasse"
        Me.txtClasse.ReadOnly = True
        Me.txtClasse.Size = New System.Drawing.Size(812, 23)
        Me.txtClasse.TabIndex = 75
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(26, 152)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(43, 15)
        Me.Label33.TabIndex = 74
        Me.Label33.Text = "Classe:"
        '
        'txtTipoInstalacao
        '
        Me.txtTipoInstalacao.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtTipoInstalacao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTipoInstalacao.Location = New System.Drawing.Point(424, 5)
        Me.txtTipoInstalacao.Name = "txtTipoInstalacao"
        Me.txtTipoInstalacao.ReadOnly = True
        Me.txtTipoInstalacao.Size = New System.Drawing.Size(86, 23)
        Me.txtTipoInstalacao.TabIndex = 51
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(334, 9)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(90, 15)
        Me.Label22.TabIndex = 50
        Me.Label22.Text = "Tipo Instalação:"
        '
        'txtZlc
        '
        Me.txtZlc.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtZlc.Location = New System.Drawing.Point(242, 5)
        Me.txtZlc.Name = "txtZlc"
        Me.txtZlc.ReadOnly = True
        Me.txtZlc.Size = New System.Drawing.Size(82, 23)
        Me.txtZlc.TabIndex = 49
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(135, 9)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(107, 15)
        Me.Label21.TabIndex = 48
        Me.Label21.Text = "Zona, Livro, Conta:"
        '
        'txtSitucaoUc
        '
        Me.txtSitucaoUc.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSitucaoUc.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSitucaoUc.Location = New System.Drawing.Point(575, 5)
        Me.txtSitucaoUc.Name = "txtSitucaoUc"
        Me.txtSitucaoUc.ReadOnly = True
        Me.txtSitucaoUc.Size = New System.Drawing.Size(105, 23)
        Me.txtSitucaoUc.TabIndex = 53
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(520, 9)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(55, 15)
        Me.Label20.TabIndex = 52
        Me.Label20.Text = "Situação:"
        '
        'txtNomeUc
        '
        Me.txtNomeUc.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNomeUc.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomeUc.Location = New System.Drawing.Point(69, 33)
        Me.txtNomeUc.Name = "txtNomeUc"
        Me.txtNomeUc.ReadOnly = True
        Me.txtNomeUc.Size = New System.Drawing.Size(812, 23)
        Me.txtNomeUc.TabIndex = 57
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(26, 36)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(43, 15)
        Me.Label19.TabIndex = 56
        Me.Label19.Text = "Nome:"
        '
        'txtDistrito
        '
        Me.txtDistrito.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDistrito.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDistrito.Location = New System.Drawing.Point(609, 62)
        Me.txtDistrito.Name = "txtDistrito"
        Me.txtDistrito.ReadOnly = True
        Me.txtDistrito.Size = New System.Drawing.Size(272, 23)
        Me.txtDistrito.TabIndex = 69
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(561, 66)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(48, 15)
        Me.Label18.TabIndex = 68
        Me.Label18.Text = "Distrito:"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(20, 9)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(49, 15)
        Me.Label17.TabIndex = 46
        Me.Label17.Text = "Código:"
        '
        'txtMunicipio
        '
        Me.txtMunicipio.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtMunicipio.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMunicipio.Location = New System.Drawing.Point(270, 62)
        Me.txtMunicipio.Name = "txtMunicipio"
        Me.txtMunicipio.ReadOnly = True
        Me.txtMunicipio.Size = New System.Drawing.Size(272, 23)
        Me.txtMunicipio.TabIndex = 71
        '
        'txtCodigoUc
        '
        Me.txtCodigoUc.Location = New System.Drawing.Point(69, 5)
        Me.txtCodigoUc.Name = "txtCodigoUc"
        Me.txtCodigoUc.ReadOnly = True
        Me.txtCodigoUc.Size = New System.Drawing.Size(50, 23)
        Me.txtCodigoUc.TabIndex = 47
        '
        'txtUf
        '
        Me.txtUf.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtUf.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUf.Location = New System.Drawing.Point(69, 62)
        Me.txtUf.Name = "txtUf"
        Me.txtUf.ReadOnly = True
        Me.txtUf.Size = New System.Drawing.Size(35, 23)
        Me.txtUf.TabIndex = 73
        '
        'txtEndereco
        '
        Me.txtEndereco.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtEndereco.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEndereco.Location = New System.Drawing.Point(69, 91)
        Me.txtEndereco.Name = "txtEndereco"
        Me.txtEndereco.ReadOnly = True
        Me.txtEndereco.Size = New System.Drawing.Size(686, 23)
        Me.txtEndereco.TabIndex = 59
        '
        'txtCep
        '
        Me.txtCep.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCep.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCep.Location = New System.Drawing.Point(144, 62)
        Me.txtCep.Name = "txtCep"
        Me.txtCep.ReadOnly = True
        Me.txtCep.Size = New System.Drawing.Size(75, 23)
        Me.txtCep.TabIndex = 65
        '
        'labelEndereco
        '
        Me.labelEndereco.AutoSize = True
        Me.labelEndereco.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelEndereco.Location = New System.Drawing.Point(10, 94)
        Me.labelEndereco.Name = "labelEndereco"
        Me.labelEndereco.Size = New System.Drawing.Size(59, 15)
        Me.labelEndereco.TabIndex = 58
        Me.labelEndereco.Text = "Endereço:"
        '
        'labelCep
        '
        Me.labelCep.AutoSize = True
        Me.labelCep.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelCep.Location = New System.Drawing.Point(113, 66)
        Me.labelCep.Name = "labelCep"
        Me.labelCep.Size = New System.Drawing.Size(31, 15)
        Me.labelCep.TabIndex = 64
        Me.labelCep.Text = "CEP:"
        '
        'labelNumero
        '
        Me.labelNumero.AutoSize = True
        Me.labelNumero.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelNumero.Location = New System.Drawing.Point(777, 94)
        Me.labelNumero.Name = "labelNumero"
        Me.labelNumero.Size = New System.Drawing.Size(54, 15)
        Me.labelNumero.TabIndex = 60
        Me.labelNumero.Text = "Número:"
        '
        'labelCidade
        '
        Me.labelCidade.AutoSize = True
        Me.labelCidade.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelCidade.Location = New System.Drawing.Point(223, 66)
        Me.labelCidade.Name = "labelCidade"
        Me.labelCidade.Size = New System.Drawing.Size(47, 15)
        Me.labelCidade.TabIndex = 70
        Me.labelCidade.Text = "Cidade:"
        '
        'txtBairro
        '
        Me.txtBairro.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtBairro.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBairro.Location = New System.Drawing.Point(69, 120)
        Me.txtBairro.Name = "txtBairro"
        Me.txtBairro.ReadOnly = True
        Me.txtBairro.Size = New System.Drawing.Size(480, 23)
        Me.txtBairro.TabIndex = 67
        '
        'labelUf
        '
        Me.labelUf.AutoSize = True
        Me.labelUf.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelUf.Location = New System.Drawing.Point(45, 66)
        Me.labelUf.Name = "labelUf"
        Me.labelUf.Size = New System.Drawing.Size(24, 15)
        Me.labelUf.TabIndex = 72
        Me.labelUf.Text = "UF:"
        '
        'txtNumero
        '
        Me.txtNumero.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNumero.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumero.Location = New System.Drawing.Point(831, 91)
        Me.txtNumero.Name = "txtNumero"
        Me.txtNumero.ReadOnly = True
        Me.txtNumero.Size = New System.Drawing.Size(50, 23)
        Me.txtNumero.TabIndex = 61
        '
        'txtComplemento
        '
        Me.txtComplemento.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtComplemento.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComplemento.Location = New System.Drawing.Point(643, 120)
        Me.txtComplemento.Name = "txtComplemento"
        Me.txtComplemento.ReadOnly = True
        Me.txtComplemento.Size = New System.Drawing.Size(238, 23)
        Me.txtComplemento.TabIndex = 63
        '
        'labelComplemento
        '
        Me.labelComplemento.AutoSize = True
        Me.labelComplemento.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelComplemento.Location = New System.Drawing.Point(556, 123)
        Me.labelComplemento.Name = "labelComplemento"
        Me.labelComplemento.Size = New System.Drawing.Size(87, 15)
        Me.labelComplemento.TabIndex = 62
        Me.labelComplemento.Text = "Complemento:"
        '
        'labelBairro
        '
        Me.labelBairro.AutoSize = True
        Me.labelBairro.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelBairro.Location = New System.Drawing.Point(28, 123)
        Me.labelBairro.Name = "labelBairro"
        Me.labelBairro.Size = New System.Drawing.Size(41, 15)
        Me.labelBairro.TabIndex = 66
        Me.labelBairro.Text = "Bairro:"
        '
        'pnlListaUnidades
        '
        Me.pnlListaUnidades.Controls.Add(Me.gbxResultadoPesquisa)
        Me.pnlListaUnidades.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlListaUnidades.Location = New System.Drawing.Point(0, 146)
        Me.pnlListaUnidades.Name = "pnlListaUnidades"
        Me.pnlListaUnidades.Size = New System.Drawing.Size(893, 184)
        Me.pnlListaUnidades.TabIndex = 2
        '
        'gbxResultadoPesquisa
        '
        Me.gbxResultadoPesquisa.Controls.Add(Me.dtgResultado)
        Me.gbxResultadoPesquisa.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbxResultadoPesquisa.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbxResultadoPesquisa.Location = New System.Drawing.Point(0, 0)
        Me.gbxResultadoPesquisa.Name = "gbxResultadoPesquisa"
        Me.gbxResultadoPesquisa.Padding = New System.Windows.Forms.Padding(15, 3, 15, 7)
        Me.gbxResultadoPesquisa.Size = New System.Drawing.Size(893, 184)
        Me.gbxResultadoPesquisa.TabIndex = 5
        Me.gbxResultadoPesquisa.TabStop = False
        Me.gbxResultadoPesquisa.Text = "Unidades Consumidoras"
        '
        'dtgResultado
        '
        Me.dtgResultado.AllowUserToAddRows = False
        Me.dtgResultado.AllowUserToDeleteRows = False
        Me.dtgResultado.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.dtgResultado.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dtgResultado.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtgResultado.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dtgResultado.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dtgResultado.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        Me.dtgResultado.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dtgResultado.ColumnHeadersHeight = 26
        Me.dtgResultado.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dtgResultado.GridColor = System.Drawing.SystemColors.Window
        Me.dtgResultado.Location = New System.Drawing.Point(5, 19)
        Me.dtgResultado.Margin = New System.Windows.Forms.Padding(0)
        Me.dtgResultado.MultiSelect = False
        Me.dtgResultado.Name = "dtgResultado"
        Me.dtgResultado.ReadOnly = True
        Me.dtgResultado.RowHeadersWidth = 25
        Me.dtgResultado.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dtgResultado.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtgResultado.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgResultado.Size = New System.Drawing.Size(884, 158)
        Me.dtgResultado.TabIndex = 0
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "sit_ligado")
        Me.ImageList1.Images.SetKeyName(1, "sit_desligado")
        Me.ImageList1.Images.SetKeyName(2, "sit_cortado")
        Me.ImageList1.Images.SetKeyName(3, "sit_desativado")
        Me.ImageList1.Images.SetKeyName(4, "sit_naocortado.png")
        '
        'tspMenuSuperior
        '
        Me.tspMenuSuperior.BackColor = System.Drawing.Color.Transparent
        Me.tspMenuSuperior.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.tspMenuSuperior.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbProcessar, Me.ToolStripSeparator2, Me.tsbFechar, Me.ToolStripSeparator1, Me.tslObservacaoOuvidoria})
        Me.tspMenuSuperior.Location = New System.Drawing.Point(0, 0)
        Me.tspMenuSuperior.Name = "tspMenuSuperior"
        Me.tspMenuSuperior.Padding = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.tspMenuSuperior.Size = New System.Drawing.Size(893, 54)
        Me.tspMenuSuperior.TabIndex = 3
        Me.tspMenuSuperior.Text = "Menu Superior"
        '
        'tsbProcessar
        '
        Me.tsbProcessar.Image = My.Resources.Resources.folder_process
        Me.tsbProcessar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbProcessar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbProcessar.Name = "tsbProcessar"
        Me.tsbProcessar.Size = New System.Drawing.Size(61, 51)
        Me.tsbProcessar.Text = "P&rocessar"
        Me.tsbProcessar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 54)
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
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 54)
        '
        'tslObservacaoOuvidoria
        '
        Me.tslObservacaoOuvidoria.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tslObservacaoOuvidoria.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tslObservacaoOuvidoria.Name = "tslObservacaoOuvidoria"
        Me.tslObservacaoOuvidoria.Size = New System.Drawing.Size(72, 51)
        Me.tslObservacaoOuvidoria.Text = "Observação:"
        Me.tslObservacaoOuvidoria.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'frmReclamacaoOuvidoriaAbreAtendimento
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(893, 597)
        Me.Controls.Add(Me.pnlListaUnidades)
        Me.Controls.Add(Me.pnlDadosUnidadeConsumidora)
        Me.Controls.Add(Me.pnlConsumidor)
        Me.Controls.Add(Me.txtProtocolo)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.tspMenuSuperior)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmReclamacaoOuvidoriaAbreAtendimento"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Reclamação Ouvidoria Abre Atendimento Comercial"
        Me.pnlConsumidor.ResumeLayout(False)
        Me.pnlConsumidor.PerformLayout()
        Me.pnlDadosUnidadeConsumidora.ResumeLayout(False)
        Me.pnlDadosUnidadeConsumidora.PerformLayout()
        Me.pnlListaUnidades.ResumeLayout(False)
        Me.gbxResultadoPesquisa.ResumeLayout(False)
        CType(Me.dtgResultado, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tspMenuSuperior.ResumeLayout(False)
        Me.tspMenuSuperior.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlConsumidor As System.Windows.Forms.Panel
    Friend WithEvents pnlDadosUnidadeConsumidora As System.Windows.Forms.Panel
    Friend WithEvents txtNomeConsumidor As System.Windows.Forms.TextBox
    Friend WithEvents txtIdConsumidor As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtNumeroMedidor As System.Windows.Forms.TextBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents txtAgencia As System.Windows.Forms.TextBox
    Friend WithEvents txtContaCorrente As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents txtBanco As System.Windows.Forms.TextBox
    Friend WithEvents txtFaseLigacao As System.Windows.Forms.TextBox
    Friend WithEvents txtFase As System.Windows.Forms.TextBox
    Friend WithEvents txtTensao As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents txtDiaVencto As System.Windows.Forms.TextBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents txtClasse As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents txtTipoInstalacao As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtZlc As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtSitucaoUc As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtNomeUc As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtDistrito As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtMunicipio As System.Windows.Forms.TextBox
    Friend WithEvents txtCodigoUc As System.Windows.Forms.TextBox
    Friend WithEvents txtUf As System.Windows.Forms.TextBox
    Friend WithEvents txtEndereco As System.Windows.Forms.TextBox
    Friend WithEvents txtCep As System.Windows.Forms.TextBox
    Friend WithEvents labelEndereco As System.Windows.Forms.Label
    Friend WithEvents labelCep As System.Windows.Forms.Label
    Friend WithEvents labelNumero As System.Windows.Forms.Label
    Friend WithEvents labelCidade As System.Windows.Forms.Label
    Friend WithEvents txtBairro As System.Windows.Forms.TextBox
    Friend WithEvents labelUf As System.Windows.Forms.Label
    Friend WithEvents txtNumero As System.Windows.Forms.TextBox
    Friend WithEvents txtComplemento As System.Windows.Forms.TextBox
    Friend WithEvents labelComplemento As System.Windows.Forms.Label
    Friend WithEvents labelBairro As System.Windows.Forms.Label
    Friend WithEvents pnlListaUnidades As System.Windows.Forms.Panel
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents gbxResultadoPesquisa As System.Windows.Forms.GroupBox
    Private WithEvents dtgResultado As System.Windows.Forms.DataGridView
    Friend WithEvents txtProtocolo As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtTipoPadraoMedicao As System.Windows.Forms.TextBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents txtDescricaoClassComercial As System.Windows.Forms.TextBox
    Friend WithEvents txtIdClassComercial As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents tspMenuSuperior As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbFechar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbProcessar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tslObservacaoOuvidoria As System.Windows.Forms.ToolStripLabel
End Class
