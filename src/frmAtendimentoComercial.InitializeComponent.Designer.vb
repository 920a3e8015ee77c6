Partial Class frmAtendimentoComercial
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAtendimentoComercial))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.tsMenuSuperior = New Modulos.ToolStripEx()
        Me.btIniciarAtendimento = New System.Windows.Forms.ToolStripButton()
        Me.btFinalizarAtendimento = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btHistorico = New System.Windows.Forms.ToolStripButton()
        Me.btFechar = New System.Windows.Forms.ToolStripButton()
        Me.tsMenuInferior = New Modulos.ToolStripEx()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.tsbInformacao = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuInformacao1001 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInformacao1002 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInformacao1003 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInformacao1004 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInformacao1005 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInformacao1006 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInformacao1007 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInformacao1008 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInformacao1009 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInformacao1010 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInformacao1011 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInformacao1012 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbReclamacao = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuReclamacao2001 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuReclamacao2002 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuReclamacao2003 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuReclamacao2004 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuReclamacao2005 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuReclamacao2006 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuReclamacao2007 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuReclamacao2008 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuReclamacao2009 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuReclamacao2010 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuReclamacao2011 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuReclamacao2012 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuReclamacao2013 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuReclamacao2014 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuReclamacao2015 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuReclamacao2016 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuReclamacao2017 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbSolicitacaoServico = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuSolicitacaoServicos3001 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSolicitacaoServicos3002 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSolicitacaoServicos300201 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSolicitacaoServicos300202 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSolicitacaoServicos3003 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSolicitacaoServicos3004 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSolicitacaoServicos3005 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSolicitacaoServicos3006 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSolicitacaoServicos3007 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSolicitacaoServicos3008 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSolicitacaoServicos3009 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSolicitacaoServicos3010 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSolicitacaoServicos3011 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSolicitacaoServicos3012 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSolicitacaoServicos301201 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSolicitacaoServicos301202 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSolicitacaoServicos301203 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSolicitacaoServicos301204 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSolicitacaoServicos301205 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSolicitacaoServicos301206 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSolicitacaoServicos301207 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSolicitacaoServicos301208 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSolicitacaoServicos301209 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSolicitacaoServicos301210 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSolicitacaoServicos301211 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSolicitacaoServicos301212 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSolicitacaoServicos301213 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSolicitacaoServicos301214 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSolicitacaoServicos301215 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSolicitacaoServicos3013 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbUrgenciaEmergencia = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuUrgenciaEmergencia20001 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUrgenciaEmergencia20002 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUrgenciaEmergencia20003 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUrgenciaEmergencia20004 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUrgenciaEmergencia20005 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbOutros = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuOutros40 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOutros50 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOutros60 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOutros70 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbConsultaSolicitacaoServico = New System.Windows.Forms.ToolStripButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.gpbTipoAtendimento = New System.Windows.Forms.GroupBox()
        Me.rbTipoPessoal = New System.Windows.Forms.RadioButton()
        Me.rbTipoTelefonico = New System.Windows.Forms.RadioButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtProtocolo = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtCriterios = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.cmbFiltrarPor = New System.Windows.Forms.ComboBox()
        Me.btPesquisar = New System.Windows.Forms.Button()
        Me.btLimparPesquisa = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.dtgResultado = New System.Windows.Forms.DataGridView()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lblMsg = New System.Windows.Forms.Label()
        Me.lblMsg_Parcelamento = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPageConsumidor = New System.Windows.Forms.TabPage()
        Me.TabPageUnidadeConsumidora = New System.Windows.Forms.TabPage()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtCodigoConsumidor = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.txtConsReg = New System.Windows.Forms.TextBox()
        Me.rbPessoaFisica = New System.Windows.Forms.RadioButton()
        Me.rbPessoaJuridica = New System.Windows.Forms.RadioButton()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.txtNis = New System.Windows.Forms.TextBox()
        Me.btNovoReclamante = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtNomeConsumidor = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtCpfCnpjConsumidor = New System.Windows.Forms.MaskedTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtRgConsumidor = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.txtOrgaoExpedicao = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtIeConsumidor = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtMatricula = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cmbEstadoCivil = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtProfissao = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.dtpDataNascto = New System.Windows.Forms.DateTimePicker()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtUfNascto = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtTelefone = New System.Windows.Forms.MaskedTextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtCelular = New System.Windows.Forms.MaskedTextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtFax = New System.Windows.Forms.MaskedTextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtCodigoEnderecoC = New System.Windows.Forms.TextBox()
        Me.btLocalizaEndereco = New System.Windows.Forms.Button()
        Me.txtEnderecoC = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtNumeroC = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtComplementoC = New System.Windows.Forms.TextBox()
        Me.btLimparFormEndereco = New System.Windows.Forms.Button()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtBairroC = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtDistritoC = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtMunicipioC = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtUfC = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtCepC = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtObservacao = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtCodigoUc = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtZlc = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtNomeUc = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtSitucaoUc = New System.Windows.Forms.TextBox()
        Me.labelEndereco = New System.Windows.Forms.Label()
        Me.txtEndereco = New System.Windows.Forms.TextBox()
        Me.labelNumero = New System.Windows.Forms.Label()
        Me.txtNumero = New System.Windows.Forms.TextBox()
        Me.labelComplemento = New System.Windows.Forms.Label()
        Me.txtComplemento = New System.Windows.Forms.TextBox()
        Me.labelBairro = New System.Windows.Forms.Label()
        Me.txtBairro = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtDistrito = New System.Windows.Forms.TextBox()
        Me.labelCidade = New System.Windows.Forms.Label()
        Me.txtMunicipio = New System.Windows.Forms.TextBox()
        Me.labelUf = New System.Windows.Forms.Label()
        Me.txtUf = New System.Windows.Forms.TextBox()
        Me.labelCep = New System.Windows.Forms.Label()
        Me.txtCep = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtTipoInstalacao = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtClasse = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.txtDiaVencto = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.txtFase = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txtFaseLigacao = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.txtTensao = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.txtNumeroMedidor = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.txtTipoPadraoMedicao = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtBanco = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txtAgencia = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtContaCorrente = New System.Windows.Forms.TextBox()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.tsMenuSuperior.SuspendLayout()
        Me.tsMenuInferior.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.gpbTipoAtendimento.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPageConsumidor.SuspendLayout()
        Me.TabPageUnidadeConsumidora.SuspendLayout()
        CType(Me.dtgResultado, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tsMenuSuperior
        '
        Me.tsMenuSuperior.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.tsMenuSuperior.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btIniciarAtendimento, Me.btFinalizarAtendimento, Me.ToolStripSeparator3, Me.btHistorico, Me.btFechar})
        Me.tsMenuSuperior.Location = New System.Drawing.Point(0, 0)
        Me.tsMenuSuperior.Name = "tsMenuSuperior"
        Me.tsMenuSuperior.Padding = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.tsMenuSuperior.Size = New System.Drawing.Size(1000, 54)
        Me.tsMenuSuperior.TabIndex = 0
        Me.tsMenuSuperior.Text = "ToolStripEx1"
        '
        'btIniciarAtendimento
        '
        Me.btIniciarAtendimento.AutoToolTip = False
        Me.btIniciarAtendimento.Image = My.Resources.Resources.ok
        Me.btIniciarAtendimento.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btIniciarAtendimento.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btIniciarAtendimento.Name = "btIniciarAtendimento"
        Me.btIniciarAtendimento.Size = New System.Drawing.Size(119, 51)
        Me.btIniciarAtendimento.Text = "&Iniciar Atendimento"
        Me.btIniciarAtendimento.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btFinalizarAtendimento
        '
        Me.btFinalizarAtendimento.AutoToolTip = False
        Me.btFinalizarAtendimento.Image = My.Resources.Resources.accept
        Me.btFinalizarAtendimento.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btFinalizarAtendimento.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btFinalizarAtendimento.Name = "btFinalizarAtendimento"
        Me.btFinalizarAtendimento.Size = New System.Drawing.Size(130, 51)
        Me.btFinalizarAtendimento.Text = "&Finalizar Atendimento"
        Me.btFinalizarAtendimento.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 54)
        '
        'btHistorico
        '
        Me.btHistorico.AutoToolTip = False
        Me.btHistorico.Image = My.Resources.Resources.notes_edit
        Me.btHistorico.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btHistorico.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btHistorico.Name = "btHistorico"
        Me.btHistorico.Size = New System.Drawing.Size(61, 51)
        Me.btHistorico.Text = "&Histórico"
        Me.btHistorico.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btFechar
        '
        Me.btFechar.AutoToolTip = False
        Me.btFechar.Image = My.Resources.Resources.home
        Me.btFechar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btFechar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btFechar.Name = "btFechar"
        Me.btFechar.Size = New System.Drawing.Size(46, 51)
        Me.btFechar.Text = "Fe&char"
        Me.btFechar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsMenuInferior
        '
        Me.tsMenuInferior.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.tsMenuInferior.Enabled = False
        Me.tsMenuInferior.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.tsbInformacao, Me.tsbReclamacao, Me.tsbSolicitacaoServico, Me.tsbUrgenciaEmergencia, Me.tsbOutros, Me.tsbConsultaSolicitacaoServico})
        Me.tsMenuInferior.Location = New System.Drawing.Point(0, 645)
        Me.tsMenuInferior.Name = "tsMenuInferior"
        Me.tsMenuInferior.Size = New System.Drawing.Size(1000, 25)
        Me.tsMenuInferior.TabIndex = 5
        Me.tsMenuInferior.Text = "ToolStripEx2"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(54, 22)
        Me.ToolStripLabel1.Text = "Serviços:"
        '
        'tsbInformacao
        '
        Me.tsbInformacao.AutoToolTip = False
        Me.tsbInformacao.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuInformacao1001, Me.mnuInformacao1002, Me.mnuInformacao1003, Me.mnuInformacao1004, Me.mnuInformacao1005, Me.mnuInformacao1006, Me.mnuInformacao1007, Me.mnuInformacao1008, Me.mnuInformacao1009, Me.mnuInformacao1010, Me.mnuInformacao1011, Me.mnuInformacao1012})
        Me.tsbInformacao.Image = My.Resources.Resources.comment_edit
        Me.tsbInformacao.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbInformacao.Name = "tsbInformacao"
        Me.tsbInformacao.Size = New System.Drawing.Size(96, 22)
        Me.tsbInformacao.Text = "Informação"
        '
        'mnuInformacao1001
        '
        Me.mnuInformacao1001.Name = "mnuInformacao1001"
        Me.mnuInformacao1001.Size = New System.Drawing.Size(190, 22)
        Me.mnuInformacao1001.Text = "10.01 - Informação"
        '
        'mnuInformacao1002
        '
        Me.mnuInformacao1002.Name = "mnuInformacao1002"
        Me.mnuInformacao1002.Size = New System.Drawing.Size(190, 22)
        Me.mnuInformacao1002.Text = "10.02 - Informação"
        '
        'mnuInformacao1003
        '
        Me.mnuInformacao1003.Name = "mnuInformacao1003"
        Me.mnuInformacao1003.Size = New System.Drawing.Size(190, 22)
        Me.mnuInformacao1003.Text = "10.03 - Informação"
        '
        'mnuInformacao1004
        '
        Me.mnuInformacao1004.Name = "mnuInformacao1004"
        Me.mnuInformacao1004.Size = New System.Drawing.Size(190, 22)
        Me.mnuInformacao1004.Text = "10.04 - Informação"
        '
        'mnuInformacao1005
        '
        Me.mnuInformacao1005.Name = "mnuInformacao1005"
        Me.mnuInformacao1005.Size = New System.Drawing.Size(190, 22)
        Me.mnuInformacao1005.Text = "10.05 - Informação"
        '
        'mnuInformacao1006
        '
        Me.mnuInformacao1006.Name = "mnuInformacao1006"
        Me.mnuInformacao1006.Size = New System.Drawing.Size(190, 22)
        Me.mnuInformacao1006.Text = "10.06 - Informação"
        '
        'mnuInformacao1007
        '
        Me.mnuInformacao1007.Name = "mnuInformacao1007"
        Me.mnuInformacao1007.Size = New System.Drawing.Size(190, 22)
        Me.mnuInformacao1007.Text = "10.07 - Faturas"
        '
        'mnuInformacao1008
        '
        Me.mnuInformacao1008.Name = "mnuInformacao1008"
        Me.mnuInformacao1008.Size = New System.Drawing.Size(190, 22)
        Me.mnuInformacao1008.Text = "10.08 - Informação"
        '
        'mnuInformacao1009
        '
        Me.mnuInformacao1009.Name = "mnuInformacao1009"
        Me.mnuInformacao1009.Size = New System.Drawing.Size(190, 22)
        Me.mnuInformacao1009.Text = "10.09 - Informação"
        '
        'mnuInformacao1010
        '
        Me.mnuInformacao1010.Name = "mnuInformacao1010"
        Me.mnuInformacao1010.Size = New System.Drawing.Size(190, 22)
        Me.mnuInformacao1010.Text = "10.10 - Informação"
        '
        'mnuInformacao1011
        '
        Me.mnuInformacao1011.Name = "mnuInformacao1011"
        Me.mnuInformacao1011.Size = New System.Drawing.Size(190, 22)
        Me.mnuInformacao1011.Text = "10.11 - Informação"
        '
        'mnuInformacao1012
        '
        Me.mnuInformacao1012.Name = "mnuInformacao1012"
        Me.mnuInformacao1012.Size = New System.Drawing.Size(190, 22)
        Me.mnuInformacao1012.Text = "10.12 - Outros"
        '
        'tsbReclamacao
        '
        Me.tsbReclamacao.AutoToolTip = False
        Me.tsbReclamacao.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuReclamacao2001, Me.mnuReclamacao2002, Me.mnuReclamacao2003, Me.mnuReclamacao2004, Me.mnuReclamacao2005, Me.mnuReclamacao2006, Me.mnuReclamacao2007, Me.mnuReclamacao2008, Me.mnuReclamacao2009, Me.mnuReclamacao2010, Me.mnuReclamacao2011, Me.mnuReclamacao2012, Me.mnuReclamacao2013, Me.mnuReclamacao2014, Me.mnuReclamacao2015, Me.mnuReclamacao2016, Me.mnuReclamacao2017})
        Me.tsbReclamacao.Image = My.Resources.Resources.remove
        Me.tsbReclamacao.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbReclamacao.Name = "tsbReclamacao"
        Me.tsbReclamacao.Size = New System.Drawing.Size(98, 22)
        Me.tsbReclamacao.Text = "Reclamação"
        '
        'mnuReclamacao2001
        '
        Me.mnuReclamacao2001.Name = "mnuReclamacao2001"
        Me.mnuReclamacao2001.Size = New System.Drawing.Size(270, 22)
        Me.mnuReclamacao2001.Text = "20.01 - Tarifas"
        '
        'mnuReclamacao2002
        '
        Me.mnuReclamacao2002.Name = "mnuReclamacao2002"
        Me.mnuReclamacao2002.Size = New System.Drawing.Size(270, 22)
        Me.mnuReclamacao2002.Text = "20.02 - Faturas"
        '
        'mnuReclamacao2003
        '
        Me.mnuReclamacao2003.Name = "mnuReclamacao2003"
        Me.mnuReclamacao2003.Size = New System.Drawing.Size(270, 22)
        Me.mnuReclamacao2003.Text = "20.03 - Suspensão Indevida"
        '
        'mnuReclamacao2004
        '
        Me.mnuReclamacao2004.Name = "mnuReclamacao2004"
        Me.mnuReclamacao2004.Size = New System.Drawing.Size(270, 22)
        Me.mnuReclamacao2004.Text = "20.04 - Atendimento"
        '
        'mnuReclamacao2005
        '
        Me.mnuReclamacao2005.Name = "mnuReclamacao2005"
        Me.mnuReclamacao2005.Size = New System.Drawing.Size(270, 22)
        Me.mnuReclamacao2005.Text = "20.05 - Prazos"
        '
        'mnuReclamacao2006
        '
        Me.mnuReclamacao2006.Name = "mnuReclamacao2006"
        Me.mnuReclamacao2006.Size = New System.Drawing.Size(270, 22)
        Me.mnuReclamacao2006.Text = "20.06 - Tensão de Fornecimento"
        '
        'mnuReclamacao2007
        '
        Me.mnuReclamacao2007.Name = "mnuReclamacao2007"
        Me.mnuReclamacao2007.Size = New System.Drawing.Size(270, 22)
        Me.mnuReclamacao2007.Text = "20.07 - Problemas na Instalação"
        '
        'mnuReclamacao2008
        '
        Me.mnuReclamacao2008.Name = "mnuReclamacao2008"
        Me.mnuReclamacao2008.Size = New System.Drawing.Size(270, 22)
        Me.mnuReclamacao2008.Text = "20.08 - Danos Elétricos"
        '
        'mnuReclamacao2009
        '
        Me.mnuReclamacao2009.Name = "mnuReclamacao2009"
        Me.mnuReclamacao2009.Size = New System.Drawing.Size(270, 22)
        Me.mnuReclamacao2009.Text = "20.09 - Indisponibilidade de Agência"
        '
        'mnuReclamacao2010
        '
        Me.mnuReclamacao2010.Name = "mnuReclamacao2010"
        Me.mnuReclamacao2010.Size = New System.Drawing.Size(270, 22)
        Me.mnuReclamacao2010.Text = "20.10 - Alteração Cadastral"
        '
        'mnuReclamacao2011
        '
        Me.mnuReclamacao2011.Name = "mnuReclamacao2011"
        Me.mnuReclamacao2011.Size = New System.Drawing.Size(270, 22)
        Me.mnuReclamacao2011.Text = "20.11 - Variação de Consumo"
        '
        'mnuReclamacao2012
        '
        Me.mnuReclamacao2012.Name = "mnuReclamacao2012"
        Me.mnuReclamacao2012.Size = New System.Drawing.Size(270, 22)
        Me.mnuReclamacao2012.Text = "20.12 - Erro de Leitura"
        '
        'mnuReclamacao2013
        '
        Me.mnuReclamacao2013.Name = "mnuReclamacao2013"
        Me.mnuReclamacao2013.Size = New System.Drawing.Size(270, 22)
        Me.mnuReclamacao2013.Text = "20.13 - Entrega de Contas"
        '
        'mnuReclamacao2014
        '
        Me.mnuReclamacao2014.Name = "mnuReclamacao2014"
        Me.mnuReclamacao2014.Size = New System.Drawing.Size(270, 22)
        Me.mnuReclamacao2014.Text = "20.14 - Custo de Disponibilidade"
        '
        'mnuReclamacao2015
        '
        Me.mnuReclamacao2015.Name = "mnuReclamacao2015"
        Me.mnuReclamacao2015.Size = New System.Drawing.Size(270, 22)
        Me.mnuReclamacao2015.Text = "20.15 - Cobrança por Irregularidade"
        '
        'mnuReclamacao2016
        '
        Me.mnuReclamacao2016.Name = "mnuReclamacao2016"
        Me.mnuReclamacao2016.Size = New System.Drawing.Size(270, 22)
        Me.mnuReclamacao2016.Text = "20.16 - Cobrança Indevida"
        '
        'mnuReclamacao2017
        '
        Me.mnuReclamacao2017.Name = "mnuReclamacao2017"
        Me.mnuReclamacao2017.Size = New System.Drawing.Size(270, 22)
        Me.mnuReclamacao2017.Text = "20.17 - Outros"
        '
        'tsbSolicitacaoServico
        '
        Me.tsbSolicitacaoServico.AutoToolTip = False
        Me.tsbSolicitacaoServico.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSolicitacaoServicos3001, Me.mnuSolicitacaoServicos3002, Me.mnuSolicitacaoServicos3003, Me.mnuSolicitacaoServicos3004, Me.mnuSolicitacaoServicos3005, Me.mnuSolicitacaoServicos3006, Me.mnuSolicitacaoServicos3007, Me.mnuSolicitacaoServicos3008, Me.mnuSolicitacaoServicos3009, Me.mnuSolicitacaoServicos3010, Me.mnuSolicitacaoServicos3011, Me.mnuSolicitacaoServicos3012, Me.mnuSolicitacaoServicos3013})
        Me.tsbSolicitacaoServico.Image = My.Resources.Resources.folder_edit
        Me.tsbSolicitacaoServico.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSolicitacaoServico.Name = "tsbSolicitacaoServico"
        Me.tsbSolicitacaoServico.Size = New System.Drawing.Size(163, 22)
        Me.tsbSolicitacaoServico.Text = "Solicitação de Serviços"
        '
        'mnuSolicitacaoServicos3001
        '
        Me.mnuSolicitacaoServicos3001.Name = "mnuSolicitacaoServicos3001"
        Me.mnuSolicitacaoServicos3001.Size = New System.Drawing.Size(290, 22)
        Me.mnuSolicitacaoServicos3001.Text = "30.01 - Ligação Nova"
        '
        'mnuSolicitacaoServicos3002
        '
        Me.mnuSolicitacaoServicos3002.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSolicitacaoServicos300201, Me.mnuSolicitacaoServicos300202})
        Me.mnuSolicitacaoServicos3002.Name = "mnuSolicitacaoServicos3002"
        Me.mnuSolicitacaoServicos3002.Size = New System.Drawing.Size(290, 22)
        Me.mnuSolicitacaoServicos3002.Text = "30.02 - Religação"
        '
        'mnuSolicitacaoServicos300201
        '
        Me.mnuSolicitacaoServicos300201.Name = "mnuSolicitacaoServicos300201"
        Me.mnuSolicitacaoServicos300201.Size = New System.Drawing.Size(240, 22)
        Me.mnuSolicitacaoServicos300201.Text = "30.02.01 - Religação Normal"
        '
        'mnuSolicitacaoServicos300202
        '
        Me.mnuSolicitacaoServicos300202.Name = "mnuSolicitacaoServicos300202"
        Me.mnuSolicitacaoServicos300202.Size = New System.Drawing.Size(240, 22)
        Me.mnuSolicitacaoServicos300202.Text = "30.02.02 - Religação de Urgência"
        '
        'mnuSolicitacaoServicos3003
        '
        Me.mnuSolicitacaoServicos3003.Name = "mnuSolicitacaoServicos3003"
        Me.mnuSolicitacaoServicos3003.Size = New System.Drawing.Size(290, 22)
        Me.mnuSolicitacaoServicos3003.Text = "30.03 - Desligamento à Pedido"
        '
        'mnuSolicitacaoServicos3004
        '
        Me.mnuSolicitacaoServicos3004.Name = "mnuSolicitacaoServicos3004"
        Me.mnuSolicitacaoServicos3004.Size = New System.Drawing.Size(290, 22)
        Me.mnuSolicitacaoServicos3004.Text = "30.04 - Mudança de Titularidade"
        '
        'mnuSolicitacaoServicos3005
        '
        Me.mnuSolicitacaoServicos3005.Name = "mnuSolicitacaoServicos3005"
        Me.mnuSolicitacaoServicos3005.Size = New System.Drawing.Size(290, 22)
        Me.mnuSolicitacaoServicos3005.Text = "30.05 - Segunda Via de Fatura"
        '
        'mnuSolicitacaoServicos3006
        '
        Me.mnuSolicitacaoServicos3006.Name = "mnuSolicitacaoServicos3006"
        Me.mnuSolicitacaoServicos3006.Size = New System.Drawing.Size(290, 22)
        Me.mnuSolicitacaoServicos3006.Text = "30.06 - Verificação de Leitura de Medidor"
        '
        'mnuSolicitacaoServicos3007
        '
        Me.mnuSolicitacaoServicos3007.Name = "mnuSolicitacaoServicos3007"
        Me.mnuSolicitacaoServicos3007.Size = New System.Drawing.Size(290, 22)
        Me.mnuSolicitacaoServicos3007.Text = "30.07 - Aferição de Medidor"
        '
        'mnuSolicitacaoServicos3008
        '
        Me.mnuSolicitacaoServicos3008.Name = "mnuSolicitacaoServicos3008"
        Me.mnuSolicitacaoServicos3008.Size = New System.Drawing.Size(290, 22)
        Me.mnuSolicitacaoServicos3008.Text = "30.08 - Alteração de Carga"
        '
        'mnuSolicitacaoServicos3009
        '
        Me.mnuSolicitacaoServicos3009.Name = "mnuSolicitacaoServicos3009"
        Me.mnuSolicitacaoServicos3009.Size = New System.Drawing.Size(290, 22)
        Me.mnuSolicitacaoServicos3009.Text = "30.09 - Desligamento e Religação"
        '
        'mnuSolicitacaoServicos3010
        '
        Me.mnuSolicitacaoServicos3010.Name = "mnuSolicitacaoServicos3010"
        Me.mnuSolicitacaoServicos3010.Size = New System.Drawing.Size(290, 22)
        Me.mnuSolicitacaoServicos3010.Text = "30.10 - Troca de Medidor"
        '
        'mnuSolicitacaoServicos3011
        '
        Me.mnuSolicitacaoServicos3011.Name = "mnuSolicitacaoServicos3011"
        Me.mnuSolicitacaoServicos3011.Size = New System.Drawing.Size(290, 22)
        Me.mnuSolicitacaoServicos3011.Text = "30.11 - Serviços Diversos"
        '
        'mnuSolicitacaoServicos3012
        '
        Me.mnuSolicitacaoServicos3012.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSolicitacaoServicos301201, Me.mnuSolicitacaoServicos301202, Me.mnuSolicitacaoServicos301203, Me.mnuSolicitacaoServicos301204, Me.mnuSolicitacaoServicos301205, Me.mnuSolicitacaoServicos301206, Me.mnuSolicitacaoServicos301207, Me.mnuSolicitacaoServicos301208, Me.mnuSolicitacaoServicos301209, Me.mnuSolicitacaoServicos301210, Me.mnuSolicitacaoServicos301211, Me.mnuSolicitacaoServicos301212, Me.mnuSolicitacaoServicos301213, Me.mnuSolicitacaoServicos301214, Me.mnuSolicitacaoServicos301215})
        Me.mnuSolicitacaoServicos3012.Name = "mnuSolicitacaoServicos3012"
        Me.mnuSolicitacaoServicos3012.Size = New System.Drawing.Size(290, 22)
        Me.mnuSolicitacaoServicos3012.Text = "30.12 - Outros Serviços"
        '
        'mnuSolicitacaoServicos301201
        '
        Me.mnuSolicitacaoServicos301201.Name = "mnuSolicitacaoServicos301201"
        Me.mnuSolicitacaoServicos301201.Size = New System.Drawing.Size(420, 22)
        Me.mnuSolicitacaoServicos301201.Text = "30.12.01 - Transferência de Ligação"
        '
        'mnuSolicitacaoServicos301202
        '
        Me.mnuSolicitacaoServicos301202.Name = "mnuSolicitacaoServicos301202"
        Me.mnuSolicitacaoServicos301202.Size = New System.Drawing.Size(420, 22)
        Me.mnuSolicitacaoServicos301202.Text = "30.12.02 - Convênio Taxas Diversos"
        '
        'mnuSolicitacaoServicos301203
        '
        Me.mnuSolicitacaoServicos301203.Name = "mnuSolicitacaoServicos301203"
        Me.mnuSolicitacaoServicos301203.Size = New System.Drawing.Size(420, 22)
        Me.mnuSolicitacaoServicos301203.Text = "30.12.03 - Cadastro do NIS"
        '
        'mnuSolicitacaoServicos301204
        '
        Me.mnuSolicitacaoServicos301204.Name = "mnuSolicitacaoServicos301204"
        Me.mnuSolicitacaoServicos301204.Size = New System.Drawing.Size(420, 22)
        Me.mnuSolicitacaoServicos301204.Text = "30.12.04 - Atendimento de Ramal"
        '
        'mnuSolicitacaoServicos301205
        '
        Me.mnuSolicitacaoServicos301205.Name = "mnuSolicitacaoServicos301205"
        Me.mnuSolicitacaoServicos301205.Size = New System.Drawing.Size(420, 22)
        Me.mnuSolicitacaoServicos301205.Text = "30.12.05 - Atendimento de Poste"
        '
        'mnuSolicitacaoServicos301206
        '
        Me.mnuSolicitacaoServicos301206.Name = "mnuSolicitacaoServicos301206"
        Me.mnuSolicitacaoServicos301206.Size = New System.Drawing.Size(420, 22)
        Me.mnuSolicitacaoServicos301206.Text = "30.12.06 - Desligamento Programado"
        '
        'mnuSolicitacaoServicos301207
        '
        Me.mnuSolicitacaoServicos301207.Name = "mnuSolicitacaoServicos301207"
        Me.mnuSolicitacaoServicos301207.Size = New System.Drawing.Size(420, 22)
        Me.mnuSolicitacaoServicos301207.Text = "30.12.07 - Religação Programada"
        '
        'mnuSolicitacaoServicos301208
        '
        Me.mnuSolicitacaoServicos301208.Name = "mnuSolicitacaoServicos301208"
        Me.mnuSolicitacaoServicos301208.Size = New System.Drawing.Size(420, 22)
        Me.mnuSolicitacaoServicos301208.Text = "30.12.08 - Troca de Aparelhos/Conversões Bifásicas/Monofásicas"
        '
        'mnuSolicitacaoServicos301209
        '
        Me.mnuSolicitacaoServicos301209.Name = "mnuSolicitacaoServicos301209"
        Me.mnuSolicitacaoServicos301209.Size = New System.Drawing.Size(420, 22)
        Me.mnuSolicitacaoServicos301209.Text = "30.12.09 - Parcelamento de Dívidas"
        '
        'mnuSolicitacaoServicos301210
        '
        Me.mnuSolicitacaoServicos301210.Name = "mnuSolicitacaoServicos301210"
        Me.mnuSolicitacaoServicos301210.Size = New System.Drawing.Size(420, 22)
        Me.mnuSolicitacaoServicos301210.Text = "30.12.10 - Troca de Data de Vencimento"
        '
        'mnuSolicitacaoServicos301211
        '
        Me.mnuSolicitacaoServicos301211.Name = "mnuSolicitacaoServicos301211"
        Me.mnuSolicitacaoServicos301211.Size = New System.Drawing.Size(420, 22)
        Me.mnuSolicitacaoServicos301211.Text = "30.12.11 - Serviço Diverso"
        '
        'mnuSolicitacaoServicos301212
        '
        Me.mnuSolicitacaoServicos301212.Name = "mnuSolicitacaoServicos301212"
        Me.mnuSolicitacaoServicos301212.Size = New System.Drawing.Size(420, 22)
        Me.mnuSolicitacaoServicos301212.Text = "30.12.12 - Serviço Diverso"
        '
        'mnuSolicitacaoServicos301213
        '
        Me.mnuSolicitacaoServicos301213.Name = "mnuSolicitacaoServicos301213"
        Me.mnuSolicitacaoServicos301213.Size = New System.Drawing.Size(420, 22)
        Me.mnuSolicitacaoServicos301213.Text = "30.12.13 - Serviço Diverso"
        '
        'mnuSolicitacaoServicos301214
        '
        Me.mnuSolicitacaoServicos301214.Name = "mnuSolicitacaoServicos301214"
        Me.mnuSolicitacaoServicos301214.Size = New System.Drawing.Size(420, 22)
        Me.mnuSolicitacaoServicos301214.Text = "30.12.14 - Troca de Situação"
        '
        'mnuSolicitacaoServicos301215
        '
        Me.mnuSolicitacaoServicos301215.Name = "mnuSolicitacaoServicos301215"
        Me.mnuSolicitacaoServicos301215.Size = New System.Drawing.Size(420, 22)
        Me.mnuSolicitacaoServicos301215.Text = "30.12.15 - Serviço Diverso"
        '
        'mnuSolicitacaoServicos3013
        '
        Me.mnuSolicitacaoServicos3013.Name = "mnuSolicitacaoServicos3013"
        Me.mnuSolicitacaoServicos3013.Size = New System.Drawing.Size(290, 22)
        Me.mnuSolicitacaoServicos3013.Text = "30.13 - Outros"
        '
        'tsbUrgenciaEmergencia
        '
        Me.tsbUrgenciaEmergencia.AutoToolTip = False
        Me.tsbUrgenciaEmergencia.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuUrgenciaEmergencia20001, Me.mnuUrgenciaEmergencia20002, Me.mnuUrgenciaEmergencia20003, Me.mnuUrgenciaEmergencia20004, Me.mnuUrgenciaEmergencia20005})
        Me.tsbUrgenciaEmergencia.Image = My.Resources.Resources.back_red
        Me.tsbUrgenciaEmergencia.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbUrgenciaEmergencia.Name = "tsbUrgenciaEmergencia"
        Me.tsbUrgenciaEmergencia.Size = New System.Drawing.Size(147, 22)
        Me.tsbUrgenciaEmergencia.Text = "Urgência/Emergência"
        '
        'mnuUrgenciaEmergencia20001
        '
        Me.mnuUrgenciaEmergencia20001.Name = "mnuUrgenciaEmergencia20001"
        Me.mnuUrgenciaEmergencia20001.Size = New System.Drawing.Size(260, 22)
        Me.mnuUrgenciaEmergencia20001.Text = "200.01 - Reclamação de Interrupção"
        '
        'mnuUrgenciaEmergencia20002
        '
        Me.mnuUrgenciaEmergencia20002.Name = "mnuUrgenciaEmergencia20002"
        Me.mnuUrgenciaEmergencia20002.Size = New System.Drawing.Size(260, 22)
        Me.mnuUrgenciaEmergencia20002.Text = "200.02 - Urgência/Emergência"
        '
        'mnuUrgenciaEmergencia20003
        '
        Me.mnuUrgenciaEmergencia20003.Name = "mnuUrgenciaEmergencia20003"
        Me.mnuUrgenciaEmergencia20003.Size = New System.Drawing.Size(260, 22)
        Me.mnuUrgenciaEmergencia20003.Text = "200.03 - Urgência/Emergência"
        '
        'mnuUrgenciaEmergencia20004
        '
        Me.mnuUrgenciaEmergencia20004.Name = "mnuUrgenciaEmergencia20004"
        Me.mnuUrgenciaEmergencia20004.Size = New System.Drawing.Size(260, 22)
        Me.mnuUrgenciaEmergencia20004.Text = "200.04 - Urgência/Emergência"
        '
        'mnuUrgenciaEmergencia20005
        '
        Me.mnuUrgenciaEmergencia20005.Name = "mnuUrgenciaEmergencia20005"
        Me.mnuUrgenciaEmergencia20005.Size = New System.Drawing.Size(260, 22)
        Me.mnuUrgenciaEmergencia20005.Text = "200.05 - Outros"
        '
        'tsbOutros
        '
        Me.tsbOutros.AutoToolTip = False
        Me.tsbOutros.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuOutros40, Me.mnuOutros50, Me.mnuOutros60, Me.mnuOutros70})
        Me.tsbOutros.Image = My.Resources.Resources.users
        Me.tsbOutros.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbOutros.Name = "tsbOutros"
        Me.tsbOutros.Size = New System.Drawing.Size(71, 22)
        Me.tsbOutros.Text = "Outros"
        '
        'mnuOutros40
        '
        Me.mnuOutros40.Name = "mnuOutros40"
        Me.mnuOutros40.Size = New System.Drawing.Size(200, 22)
        Me.mnuOutros40.Text = "40 - Iluminação Pública"
        '
        'mnuOutros50
        '
        Me.mnuOutros50.Name = "mnuOutros50"
        Me.mnuOutros50.Size = New System.Drawing.Size(200, 22)
        Me.mnuOutros50.Text = "50 - Elogio"
        '
        'mnuOutros60
        '
        Me.mnuOutros60.Name = "mnuOutros60"
        Me.mnuOutros60.Size = New System.Drawing.Size(200, 22)
        Me.mnuOutros60.Text = "60 - Improcedente"
        '
        'mnuOutros70
        '
        Me.mnuOutros70.Name = "mnuOutros70"
        Me.mnuOutros70.Size = New System.Drawing.Size(200, 22)
        Me.mnuOutros70.Text = "70 - Outros"
        '
        'tsbConsultaSolicitacaoServico
        '
        Me.tsbConsultaSolicitacaoServico.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbConsultaSolicitacaoServico.AutoToolTip = False
        Me.tsbConsultaSolicitacaoServico.Image = My.Resources.Resources.page_search
        Me.tsbConsultaSolicitacaoServico.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbConsultaSolicitacaoServico.Name = "tsbConsultaSolicitacaoServico"
        Me.tsbConsultaSolicitacaoServico.Size = New System.Drawing.Size(205, 22)
        Me.tsbConsultaSolicitacaoServico.Text = "Consulta Solicitação de Serviço"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.gpbTipoAtendimento)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.txtProtocolo)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 54)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1000, 62)
        Me.Panel1.TabIndex = 1
        '
        'gpbTipoAtendimento
        '
        Me.gpbTipoAtendimento.Controls.Add(Me.rbTipoPessoal)
        Me.gpbTipoAtendimento.Controls.Add(Me.rbTipoTelefonico)
        Me.gpbTipoAtendimento.Location = New System.Drawing.Point(6, 3)
        Me.gpbTipoAtendimento.Name = "gpbTipoAtendimento"
        Me.gpbTipoAtendimento.Size = New System.Drawing.Size(196, 54)
        Me.gpbTipoAtendimento.TabIndex = 0
        Me.gpbTipoAtendimento.TabStop = False
        Me.gpbTipoAtendimento.Text = "Tipo de Atendimento"
        '
        'rbTipoPessoal
        '
        Me.rbTipoPessoal.AutoSize = True
        Me.rbTipoPessoal.Checked = True
        Me.rbTipoPessoal.Location = New System.Drawing.Point(12, 23)
        Me.rbTipoPessoal.Name = "rbTipoPessoal"
        Me.rbTipoPessoal.Size = New System.Drawing.Size(68, 19)
        Me.rbTipoPessoal.TabIndex = 0
        Me.rbTipoPessoal.TabStop = True
        Me.rbTipoPessoal.Text = "Pessoal"
        Me.rbTipoPessoal.UseVisualStyleBackColor = True
        '
        'rbTipoTelefonico
        '
        Me.rbTipoTelefonico.AutoSize = True
        Me.rbTipoTelefonico.Location = New System.Drawing.Point(92, 23)
        Me.rbTipoTelefonico.Name = "rbTipoTelefonico"
        Me.rbTipoTelefonico.Size = New System.Drawing.Size(87, 19)
        Me.rbTipoTelefonico.TabIndex = 1
        Me.rbTipoTelefonico.Text = "Telefônico"
        Me.rbTipoTelefonico.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(210, 8)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(67, 15)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "Protocolo:"
        '
        'txtProtocolo
        '
        Me.txtProtocolo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProtocolo.Location = New System.Drawing.Point(210, 27)
        Me.txtProtocolo.Name = "txtProtocolo"
        Me.txtProtocolo.ReadOnly = True
        Me.txtProtocolo.Size = New System.Drawing.Size(124, 23)
        Me.txtProtocolo.TabIndex = 2
        Me.txtProtocolo.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.txtCriterios)
        Me.GroupBox1.Controls.Add(Me.Label31)
        Me.GroupBox1.Controls.Add(Me.cmbFiltrarPor)
        Me.GroupBox1.Controls.Add(Me.btPesquisar)
        Me.GroupBox1.Controls.Add(Me.btLimparPesquisa)
        Me.GroupBox1.Location = New System.Drawing.Point(342, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(652, 54)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Critérios de Pesquisa"
        '
        'txtCriterios
        '
        Me.txtCriterios.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCriterios.Location = New System.Drawing.Point(12, 21)
        Me.txtCriterios.Name = "txtCriterios"
        Me.txtCriterios.Size = New System.Drawing.Size(238, 23)
        Me.txtCriterios.TabIndex = 0
        '
        'Label31
        '
        Me.Label31.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(256, 25)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(80, 15)
        Me.Label31.TabIndex = 1
        Me.Label31.Text = "Filtrar por:"
        '
        'cmbFiltrarPor
        '
        Me.cmbFiltrarPor.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbFiltrarPor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFiltrarPor.FormattingEnabled = True
        Me.cmbFiltrarPor.Location = New System.Drawing.Point(334, 21)
        Me.cmbFiltrarPor.Name = "cmbFiltrarPor"
        Me.cmbFiltrarPor.Size = New System.Drawing.Size(150, 23)
        Me.cmbFiltrarPor.TabIndex = 2
        '
        'btPesquisar
        '
        Me.btPesquisar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btPesquisar.Location = New System.Drawing.Point(490, 20)
        Me.btPesquisar.Name = "btPesquisar"
        Me.btPesquisar.Size = New System.Drawing.Size(75, 25)
        Me.btPesquisar.TabIndex = 3
        Me.btPesquisar.Text = "&Pesquisar"
        Me.btPesquisar.UseVisualStyleBackColor = True
        '
        'btLimparPesquisa
        '
        Me.btLimparPesquisa.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btLimparPesquisa.Location = New System.Drawing.Point(569, 20)
        Me.btLimparPesquisa.Name = "btLimparPesquisa"
        Me.btLimparPesquisa.Size = New System.Drawing.Size(75, 25)
        Me.btLimparPesquisa.TabIndex = 4
        Me.btLimparPesquisa.Text = "&Limpar"
        Me.btLimparPesquisa.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.dtgResultado)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox2.Location = New System.Drawing.Point(0, 116)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(6, 3, 6, 6)
        Me.GroupBox2.Size = New System.Drawing.Size(1000, 200)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Resultado da Pesquisa"
        '
        'dtgResultado
        '
        Me.dtgResultado.AllowUserToAddRows = False
        Me.dtgResultado.AllowUserToDeleteRows = False
        Me.dtgResultado.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.dtgResultado.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dtgResultado.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dtgResultado.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgResultado.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgResultado.Location = New System.Drawing.Point(6, 19)
        Me.dtgResultado.MultiSelect = False
        Me.dtgResultado.Name = "dtgResultado"
        Me.dtgResultado.ReadOnly = True
        Me.dtgResultado.RowHeadersVisible = False
        Me.dtgResultado.RowTemplate.Height = 18
        Me.dtgResultado.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgResultado.Size = New System.Drawing.Size(988, 175)
        Me.dtgResultado.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.lblMsg)
        Me.Panel2.Controls.Add(Me.lblMsg_Parcelamento)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 316)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1000, 24)
        Me.Panel2.TabIndex = 3
        '
        'lblMsg
        '
        Me.lblMsg.AutoSize = True
        Me.lblMsg.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg.ForeColor = System.Drawing.Color.Red
        Me.lblMsg.Location = New System.Drawing.Point(8, 4)
        Me.lblMsg.Name = "lblMsg"
        Me.lblMsg.Size = New System.Drawing.Size(0, 15)
        Me.lblMsg.TabIndex = 0
        Me.lblMsg.Text = ""
        '
        'lblMsg_Parcelamento
        '
        Me.lblMsg_Parcelamento.AutoSize = True
        Me.lblMsg_Parcelamento.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg_Parcelamento.ForeColor = System.Drawing.Color.Red
        Me.lblMsg_Parcelamento.Location = New System.Drawing.Point(400, 4)
        Me.lblMsg_Parcelamento.Name = "lblMsg_Parcelamento"
        Me.lblMsg_Parcelamento.Size = New System.Drawing.Size(0, 15)
        Me.lblMsg_Parcelamento.TabIndex = 1
        Me.lblMsg_Parcelamento.Text = ""
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPageConsumidor)
        Me.TabControl1.Controls.Add(Me.TabPageUnidadeConsumidora)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 340)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1000, 305)
        Me.TabControl1.TabIndex = 4
        '
        'TabPageConsumidor
        '
        Me.TabPageConsumidor.AutoScroll = True
        Me.TabPageConsumidor.Controls.Add(Me.Label1)
        Me.TabPageConsumidor.Controls.Add(Me.txtCodigoConsumidor)
        Me.TabPageConsumidor.Controls.Add(Me.Label40)
        Me.TabPageConsumidor.Controls.Add(Me.txtConsReg)
        Me.TabPageConsumidor.Controls.Add(Me.rbPessoaFisica)
        Me.TabPageConsumidor.Controls.Add(Me.rbPessoaJuridica)
        Me.TabPageConsumidor.Controls.Add(Me.Label39)
        Me.TabPageConsumidor.Controls.Add(Me.txtNis)
        Me.TabPageConsumidor.Controls.Add(Me.btNovoReclamante)
        Me.TabPageConsumidor.Controls.Add(Me.Label2)
        Me.TabPageConsumidor.Controls.Add(Me.txtNomeConsumidor)
        Me.TabPageConsumidor.Controls.Add(Me.Label3)
        Me.TabPageConsumidor.Controls.Add(Me.txtCpfCnpjConsumidor)
        Me.TabPageConsumidor.Controls.Add(Me.Label4)
        Me.TabPageConsumidor.Controls.Add(Me.txtRgConsumidor)
        Me.TabPageConsumidor.Controls.Add(Me.Label42)
        Me.TabPageConsumidor.Controls.Add(Me.txtOrgaoExpedicao)
        Me.TabPageConsumidor.Controls.Add(Me.Label5)
        Me.TabPageConsumidor.Controls.Add(Me.txtIeConsumidor)
        Me.TabPageConsumidor.Controls.Add(Me.Label12)
        Me.TabPageConsumidor.Controls.Add(Me.txtMatricula)
        Me.TabPageConsumidor.Controls.Add(Me.Label14)
        Me.TabPageConsumidor.Controls.Add(Me.cmbEstadoCivil)
        Me.TabPageConsumidor.Controls.Add(Me.Label13)
        Me.TabPageConsumidor.Controls.Add(Me.txtProfissao)
        Me.TabPageConsumidor.Controls.Add(Me.Label15)
        Me.TabPageConsumidor.Controls.Add(Me.dtpDataNascto)
        Me.TabPageConsumidor.Controls.Add(Me.Label16)
        Me.TabPageConsumidor.Controls.Add(Me.txtUfNascto)
        Me.TabPageConsumidor.Controls.Add(Me.Label7)
        Me.TabPageConsumidor.Controls.Add(Me.txtTelefone)
        Me.TabPageConsumidor.Controls.Add(Me.Label8)
        Me.TabPageConsumidor.Controls.Add(Me.txtCelular)
        Me.TabPageConsumidor.Controls.Add(Me.Label9)
        Me.TabPageConsumidor.Controls.Add(Me.txtFax)
        Me.TabPageConsumidor.Controls.Add(Me.Label10)
        Me.TabPageConsumidor.Controls.Add(Me.txtEmail)
        Me.TabPageConsumidor.Controls.Add(Me.Label26)
        Me.TabPageConsumidor.Controls.Add(Me.txtCodigoEnderecoC)
        Me.TabPageConsumidor.Controls.Add(Me.btLocalizaEndereco)
        Me.TabPageConsumidor.Controls.Add(Me.txtEnderecoC)
        Me.TabPageConsumidor.Controls.Add(Me.Label29)
        Me.TabPageConsumidor.Controls.Add(Me.txtNumeroC)
        Me.TabPageConsumidor.Controls.Add(Me.Label30)
        Me.TabPageConsumidor.Controls.Add(Me.txtComplementoC)
        Me.TabPageConsumidor.Controls.Add(Me.btLimparFormEndereco)
        Me.TabPageConsumidor.Controls.Add(Me.Label28)
        Me.TabPageConsumidor.Controls.Add(Me.txtBairroC)
        Me.TabPageConsumidor.Controls.Add(Me.Label23)
        Me.TabPageConsumidor.Controls.Add(Me.txtDistritoC)
        Me.TabPageConsumidor.Controls.Add(Me.Label24)
        Me.TabPageConsumidor.Controls.Add(Me.txtMunicipioC)
        Me.TabPageConsumidor.Controls.Add(Me.Label25)
        Me.TabPageConsumidor.Controls.Add(Me.txtUfC)
        Me.TabPageConsumidor.Controls.Add(Me.Label27)
        Me.TabPageConsumidor.Controls.Add(Me.txtCepC)
        Me.TabPageConsumidor.Controls.Add(Me.Label11)
        Me.TabPageConsumidor.Controls.Add(Me.txtObservacao)
        Me.TabPageConsumidor.Location = New System.Drawing.Point(4, 24)
        Me.TabPageConsumidor.Name = "TabPageConsumidor"
        Me.TabPageConsumidor.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageConsumidor.Size = New System.Drawing.Size(992, 277)
        Me.TabPageConsumidor.TabIndex = 0
        Me.TabPageConsumidor.Text = "Consumidor"
        Me.TabPageConsumidor.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Código:"
        '
        'txtCodigoConsumidor
        '
        Me.txtCodigoConsumidor.Location = New System.Drawing.Point(60, 8)
        Me.txtCodigoConsumidor.Name = "txtCodigoConsumidor"
        Me.txtCodigoConsumidor.ReadOnly = True
        Me.txtCodigoConsumidor.Size = New System.Drawing.Size(70, 23)
        Me.txtCodigoConsumidor.TabIndex = 1
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(144, 11)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(74, 15)
        Me.Label40.TabIndex = 2
        Me.Label40.Text = "Cons./Reg.:"
        '
        'txtConsReg
        '
        Me.txtConsReg.Location = New System.Drawing.Point(222, 8)
        Me.txtConsReg.Name = "txtConsReg"
        Me.txtConsReg.ReadOnly = True
        Me.txtConsReg.Size = New System.Drawing.Size(90, 23)
        Me.txtConsReg.TabIndex = 3
        '
        'rbPessoaFisica
        '
        Me.rbPessoaFisica.AutoSize = True
        Me.rbPessoaFisica.Checked = True
        Me.rbPessoaFisica.Location = New System.Drawing.Point(326, 10)
        Me.rbPessoaFisica.Name = "rbPessoaFisica"
        Me.rbPessoaFisica.Size = New System.Drawing.Size(107, 19)
        Me.rbPessoaFisica.TabIndex = 4
        Me.rbPessoaFisica.TabStop = True
        Me.rbPessoaFisica.Text = "Pessoa Física"
        Me.rbPessoaFisica.UseVisualStyleBackColor = True
        '
        'rbPessoaJuridica
        '
        Me.rbPessoaJuridica.AutoSize = True
        Me.rbPessoaJuridica.Location = New System.Drawing.Point(440, 10)
        Me.rbPessoaJuridica.Name = "rbPessoaJuridica"
        Me.rbPessoaJuridica.Size = New System.Drawing.Size(120, 19)
        Me.rbPessoaJuridica.TabIndex = 5
        Me.rbPessoaJuridica.Text = "Pessoa Jurídica"
        Me.rbPessoaJuridica.UseVisualStyleBackColor = True
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(564, 11)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(28, 15)
        Me.Label39.TabIndex = 6
        Me.Label39.Text = "NIS:"
        '
        'txtNis
        '
        Me.txtNis.Location = New System.Drawing.Point(596, 8)
        Me.txtNis.Name = "txtNis"
        Me.txtNis.ReadOnly = True
        Me.txtNis.Size = New System.Drawing.Size(200, 23)
        Me.txtNis.TabIndex = 7
        '
        'btNovoReclamante
        '
        Me.btNovoReclamante.Location = New System.Drawing.Point(850, 7)
        Me.btNovoReclamante.Name = "btNovoReclamante"
        Me.btNovoReclamante.Size = New System.Drawing.Size(120, 25)
        Me.btNovoReclamante.TabIndex = 8
        Me.btNovoReclamante.Text = "&Novo Reclamante"
        Me.btNovoReclamante.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 15)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Nome:"
        '
        'txtNomeConsumidor
        '
        Me.txtNomeConsumidor.Location = New System.Drawing.Point(47, 37)
        Me.txtNomeConsumidor.Name = "txtNomeConsumidor"
        Me.txtNomeConsumidor.ReadOnly = True
        Me.txtNomeConsumidor.Size = New System.Drawing.Size(420, 23)
        Me.txtNomeConsumidor.TabIndex = 10
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(481, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(61, 15)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "CPF/CNPJ:"
        '
        'txtCpfCnpjConsumidor
        '
        Me.txtCpfCnpjConsumidor.Location = New System.Drawing.Point(546, 37)
        Me.txtCpfCnpjConsumidor.Mask = "000,000,000-00"
        Me.txtCpfCnpjConsumidor.Name = "txtCpfCnpjConsumidor"
        Me.txtCpfCnpjConsumidor.ReadOnly = True
        Me.txtCpfCnpjConsumidor.Size = New System.Drawing.Size(130, 23)
        Me.txtCpfCnpjConsumidor.TabIndex = 12
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(690, 40)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(35, 15)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "R.G.:"
        '
        'txtRgConsumidor
        '
        Me.txtRgConsumidor.Location = New System.Drawing.Point(729, 37)
        Me.txtRgConsumidor.Name = "txtRgConsumidor"
        Me.txtRgConsumidor.ReadOnly = True
        Me.txtRgConsumidor.Size = New System.Drawing.Size(110, 23)
        Me.txtRgConsumidor.TabIndex = 14
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(8, 69)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(74, 15)
        Me.Label42.TabIndex = 15
        Me.Label42.Text = "Órgão Exp.:"
        '
        'txtOrgaoExpedicao
        '
        Me.txtOrgaoExpedicao.Location = New System.Drawing.Point(86, 66)
        Me.txtOrgaoExpedicao.Name = "txtOrgaoExpedicao"
        Me.txtOrgaoExpedicao.ReadOnly = True
        Me.txtOrgaoExpedicao.Size = New System.Drawing.Size(80, 23)
        Me.txtOrgaoExpedicao.TabIndex = 16
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(180, 69)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(35, 15)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "I.E.:"
        '
        'txtIeConsumidor
        '
        Me.txtIeConsumidor.Location = New System.Drawing.Point(219, 66)
        Me.txtIeConsumidor.Name = "txtIeConsumidor"
        Me.txtIeConsumidor.ReadOnly = True
        Me.txtIeConsumidor.Size = New System.Drawing.Size(110, 23)
        Me.txtIeConsumidor.TabIndex = 18
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(343, 69)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(67, 15)
        Me.Label12.TabIndex = 19
        Me.Label12.Text = "Matrícula:"
        '
        'txtMatricula
        '
        Me.txtMatricula.Location = New System.Drawing.Point(414, 66)
        Me.txtMatricula.Name = "txtMatricula"
        Me.txtMatricula.ReadOnly = True
        Me.txtMatricula.Size = New System.Drawing.Size(90, 23)
        Me.txtMatricula.TabIndex = 20
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(518, 69)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(87, 15)
        Me.Label14.TabIndex = 21
        Me.Label14.Text = "Estado Civil:"
        '
        'cmbEstadoCivil
        '
        Me.cmbEstadoCivil.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEstadoCivil.FormattingEnabled = True
        Me.cmbEstadoCivil.Items.AddRange(New Object() {"Solteiro", "Casado", "Viúvo", "Divorciado", "Outros"})
        Me.cmbEstadoCivil.Location = New System.Drawing.Point(609, 66)
        Me.cmbEstadoCivil.Name = "cmbEstadoCivil"
        Me.cmbEstadoCivil.Size = New System.Drawing.Size(120, 23)
        Me.cmbEstadoCivil.TabIndex = 22
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(8, 98)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(67, 15)
        Me.Label13.TabIndex = 23
        Me.Label13.Text = "Profissão:"
        '
        'txtProfissao
        '
        Me.txtProfissao.Location = New System.Drawing.Point(79, 95)
        Me.txtProfissao.Name = "txtProfissao"
        Me.txtProfissao.ReadOnly = True
        Me.txtProfissao.Size = New System.Drawing.Size(200, 23)
        Me.txtProfissao.TabIndex = 24
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(293, 98)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(87, 15)
        Me.Label15.TabIndex = 25
        Me.Label15.Text = "Data Nascto.:"
        '
        'dtpDataNascto
        '
        Me.dtpDataNascto.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDataNascto.Location = New System.Drawing.Point(384, 95)
        Me.dtpDataNascto.Name = "dtpDataNascto"
        Me.dtpDataNascto.Size = New System.Drawing.Size(100, 23)
        Me.dtpDataNascto.TabIndex = 26
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(498, 98)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(74, 15)
        Me.Label16.TabIndex = 27
        Me.Label16.Text = "UF Nascto.:"
        '
        'txtUfNascto
        '
        Me.txtUfNascto.Location = New System.Drawing.Point(576, 95)
        Me.txtUfNascto.Name = "txtUfNascto"
        Me.txtUfNascto.ReadOnly = True
        Me.txtUfNascto.Size = New System.Drawing.Size(40, 23)
        Me.txtUfNascto.TabIndex = 28
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(8, 127)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(61, 15)
        Me.Label7.TabIndex = 29
        Me.Label7.Text = "Telefone:"
        '
        'txtTelefone
        '
        Me.txtTelefone.Location = New System.Drawing.Point(73, 124)
        Me.txtTelefone.Mask = "(##) ####-####"
        Me.txtTelefone.Name = "txtTelefone"
        Me.txtTelefone.ReadOnly = True
        Me.txtTelefone.Size = New System.Drawing.Size(100, 23)
        Me.txtTelefone.TabIndex = 30
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(187, 127)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(54, 15)
        Me.Label8.TabIndex = 31
        Me.Label8.Text = "Celular:"
        '
        'txtCelular
        '
        Me.txtCelular.Location = New System.Drawing.Point(245, 124)
        Me.txtCelular.Mask = "(##) ####-####"
        Me.txtCelular.Name = "txtCelular"
        Me.txtCelular.ReadOnly = True
        Me.txtCelular.Size = New System.Drawing.Size(100, 23)
        Me.txtCelular.TabIndex = 32
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(359, 127)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(28, 15)
        Me.Label9.TabIndex = 33
        Me.Label9.Text = "Fax:"
        '
        'txtFax
        '
        Me.txtFax.Location = New System.Drawing.Point(391, 124)
        Me.txtFax.Mask = "(##) ####-####"
        Me.txtFax.Name = "txtFax"
        Me.txtFax.ReadOnly = True
        Me.txtFax.Size = New System.Drawing.Size(100, 23)
        Me.txtFax.TabIndex = 34
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(505, 127)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(48, 15)
        Me.Label10.TabIndex = 35
        Me.Label10.Text = "E-mail:"
        '
        'txtEmail
        '
        Me.txtEmail.Location = New System.Drawing.Point(557, 124)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.ReadOnly = True
        Me.txtEmail.Size = New System.Drawing.Size(250, 23)
        Me.txtEmail.TabIndex = 36
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(8, 156)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(61, 15)
        Me.Label26.TabIndex = 37
        Me.Label26.Text = "Endereço:"
        '
        'txtCodigoEnderecoC
        '
        Me.txtCodigoEnderecoC.Location = New System.Drawing.Point(73, 153)
        Me.txtCodigoEnderecoC.Name = "txtCodigoEnderecoC"
        Me.txtCodigoEnderecoC.ReadOnly = True
        Me.txtCodigoEnderecoC.Size = New System.Drawing.Size(60, 23)
        Me.txtCodigoEnderecoC.TabIndex = 38
        '
        'btLocalizaEndereco
        '
        Me.btLocalizaEndereco.Location = New System.Drawing.Point(137, 152)
        Me.btLocalizaEndereco.Name = "btLocalizaEndereco"
        Me.btLocalizaEndereco.Size = New System.Drawing.Size(26, 25)
        Me.btLocalizaEndereco.TabIndex = 39
        Me.btLocalizaEndereco.Text = "..."
        Me.btLocalizaEndereco.UseVisualStyleBackColor = True
        '
        'txtEnderecoC
        '
        Me.txtEnderecoC.Location = New System.Drawing.Point(167, 153)
        Me.txtEnderecoC.Name = "txtEnderecoC"
        Me.txtEnderecoC.ReadOnly = True
        Me.txtEnderecoC.Size = New System.Drawing.Size(330, 23)
        Me.txtEnderecoC.TabIndex = 40
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(511, 156)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(48, 15)
        Me.Label29.TabIndex = 41
        Me.Label29.Text = "Número:"
        '
        'txtNumeroC
        '
        Me.txtNumeroC.Location = New System.Drawing.Point(563, 153)
        Me.txtNumeroC.Name = "txtNumeroC"
        Me.txtNumeroC.ReadOnly = True
        Me.txtNumeroC.Size = New System.Drawing.Size(60, 23)
        Me.txtNumeroC.TabIndex = 42
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(637, 156)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(80, 15)
        Me.Label30.TabIndex = 43
        Me.Label30.Text = "Complemento:"
        '
        'txtComplementoC
        '
        Me.txtComplementoC.Location = New System.Drawing.Point(721, 153)
        Me.txtComplementoC.Name = "txtComplementoC"
        Me.txtComplementoC.ReadOnly = True
        Me.txtComplementoC.Size = New System.Drawing.Size(150, 23)
        Me.txtComplementoC.TabIndex = 44
        '
        'btLimparFormEndereco
        '
        Me.btLimparFormEndereco.Location = New System.Drawing.Point(885, 152)
        Me.btLimparFormEndereco.Name = "btLimparFormEndereco"
        Me.btLimparFormEndereco.Size = New System.Drawing.Size(70, 25)
        Me.btLimparFormEndereco.TabIndex = 45
        Me.btLimparFormEndereco.Text = "Limpar"
        Me.btLimparFormEndereco.UseVisualStyleBackColor = True
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(8, 185)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(48, 15)
        Me.Label28.TabIndex = 46
        Me.Label28.Text = "Bairro:"
        '
        'txtBairroC
        '
        Me.txtBairroC.Location = New System.Drawing.Point(60, 182)
        Me.txtBairroC.Name = "txtBairroC"
        Me.txtBairroC.ReadOnly = True
        Me.txtBairroC.Size = New System.Drawing.Size(200, 23)
        Me.txtBairroC.TabIndex = 47
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(274, 185)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(61, 15)
        Me.Label23.TabIndex = 48
        Me.Label23.Text = "Distrito:"
        '
        'txtDistritoC
        '
        Me.txtDistritoC.Location = New System.Drawing.Point(339, 182)
        Me.txtDistritoC.Name = "txtDistritoC"
        Me.txtDistritoC.ReadOnly = True
        Me.txtDistritoC.Size = New System.Drawing.Size(160, 23)
        Me.txtDistritoC.TabIndex = 49
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(513, 185)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(48, 15)
        Me.Label24.TabIndex = 50
        Me.Label24.Text = "Cidade:"
        '
        'txtMunicipioC
        '
        Me.txtMunicipioC.Location = New System.Drawing.Point(565, 182)
        Me.txtMunicipioC.Name = "txtMunicipioC"
        Me.txtMunicipioC.ReadOnly = True
        Me.txtMunicipioC.Size = New System.Drawing.Size(180, 23)
        Me.txtMunicipioC.TabIndex = 51
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(759, 185)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(22, 15)
        Me.Label25.TabIndex = 52
        Me.Label25.Text = "UF:"
        '
        'txtUfC
        '
        Me.txtUfC.Location = New System.Drawing.Point(785, 182)
        Me.txtUfC.Name = "txtUfC"
        Me.txtUfC.ReadOnly = True
        Me.txtUfC.Size = New System.Drawing.Size(35, 23)
        Me.txtUfC.TabIndex = 53
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(834, 185)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(28, 15)
        Me.Label27.TabIndex = 54
        Me.Label27.Text = "CEP:"
        '
        'txtCepC
        '
        Me.txtCepC.Location = New System.Drawing.Point(866, 182)
        Me.txtCepC.Name = "txtCepC"
        Me.txtCepC.ReadOnly = True
        Me.txtCepC.Size = New System.Drawing.Size(80, 23)
        Me.txtCepC.TabIndex = 55
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(8, 214)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(74, 15)
        Me.Label11.TabIndex = 56
        Me.Label11.Text = "Observação:"
        '
        'txtObservacao
        '
        Me.txtObservacao.Location = New System.Drawing.Point(86, 211)
        Me.txtObservacao.Multiline = True
        Me.txtObservacao.Name = "txtObservacao"
        Me.txtObservacao.ReadOnly = True
        Me.txtObservacao.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtObservacao.Size = New System.Drawing.Size(880, 46)
        Me.txtObservacao.TabIndex = 57
        '
        'TabPageUnidadeConsumidora
        '
        Me.TabPageUnidadeConsumidora.AutoScroll = True
        Me.TabPageUnidadeConsumidora.Controls.Add(Me.Label22)
        Me.TabPageUnidadeConsumidora.Controls.Add(Me.txtCodigoUc)
        Me.TabPageUnidadeConsumidora.Controls.Add(Me.Label20)
        Me.TabPageUnidadeConsumidora.Controls.Add(Me.txtZlc)
        Me.TabPageUnidadeConsumidora.Controls.Add(Me.Label18)
        Me.TabPageUnidadeConsumidora.Controls.Add(Me.txtNomeUc)
        Me.TabPageUnidadeConsumidora.Controls.Add(Me.Label19)
        Me.TabPageUnidadeConsumidora.Controls.Add(Me.txtSitucaoUc)
        Me.TabPageUnidadeConsumidora.Controls.Add(Me.labelEndereco)
        Me.TabPageUnidadeConsumidora.Controls.Add(Me.txtEndereco)
        Me.TabPageUnidadeConsumidora.Controls.Add(Me.labelNumero)
        Me.TabPageUnidadeConsumidora.Controls.Add(Me.txtNumero)
        Me.TabPageUnidadeConsumidora.Controls.Add(Me.labelComplemento)
        Me.TabPageUnidadeConsumidora.Controls.Add(Me.txtComplemento)
        Me.TabPageUnidadeConsumidora.Controls.Add(Me.labelBairro)
        Me.TabPageUnidadeConsumidora.Controls.Add(Me.txtBairro)
        Me.TabPageUnidadeConsumidora.Controls.Add(Me.Label17)
        Me.TabPageUnidadeConsumidora.Controls.Add(Me.txtDistrito)
        Me.TabPageUnidadeConsumidora.Controls.Add(Me.labelCidade)
        Me.TabPageUnidadeConsumidora.Controls.Add(Me.txtMunicipio)
        Me.TabPageUnidadeConsumidora.Controls.Add(Me.labelUf)
        Me.TabPageUnidadeConsumidora.Controls.Add(Me.txtUf)
        Me.TabPageUnidadeConsumidora.Controls.Add(Me.labelCep)
        Me.TabPageUnidadeConsumidora.Controls.Add(Me.txtCep)
        Me.TabPageUnidadeConsumidora.Controls.Add(Me.Label21)
        Me.TabPageUnidadeConsumidora.Controls.Add(Me.txtTipoInstalacao)
        Me.TabPageUnidadeConsumidora.Controls.Add(Me.Label33)
        Me.TabPageUnidadeConsumidora.Controls.Add(Me.txtClasse)
        Me.TabPageUnidadeConsumidora.Controls.Add(Me.Label44)
        Me.TabPageUnidadeConsumidora.Controls.Add(Me.txtDiaVencto)
        Me.TabPageUnidadeConsumidora.Controls.Add(Me.Label38)
        Me.TabPageUnidadeConsumidora.Controls.Add(Me.txtFase)
        Me.TabPageUnidadeConsumidora.Controls.Add(Me.Label37)
        Me.TabPageUnidadeConsumidora.Controls.Add(Me.txtFaseLigacao)
        Me.TabPageUnidadeConsumidora.Controls.Add(Me.Label36)
        Me.TabPageUnidadeConsumidora.Controls.Add(Me.txtTensao)
        Me.TabPageUnidadeConsumidora.Controls.Add(Me.Label41)
        Me.TabPageUnidadeConsumidora.Controls.Add(Me.txtNumeroMedidor)
        Me.TabPageUnidadeConsumidora.Controls.Add(Me.Label43)
        Me.TabPageUnidadeConsumidora.Controls.Add(Me.txtTipoPadraoMedicao)
        Me.TabPageUnidadeConsumidora.Controls.Add(Me.Label32)
        Me.TabPageUnidadeConsumidora.Controls.Add(Me.txtBanco)
        Me.TabPageUnidadeConsumidora.Controls.Add(Me.Label35)
        Me.TabPageUnidadeConsumidora.Controls.Add(Me.txtAgencia)
        Me.TabPageUnidadeConsumidora.Controls.Add(Me.Label34)
        Me.TabPageUnidadeConsumidora.Controls.Add(Me.txtContaCorrente)
        Me.TabPageUnidadeConsumidora.Location = New System.Drawing.Point(4, 24)
        Me.TabPageUnidadeConsumidora.Name = "TabPageUnidadeConsumidora"
        Me.TabPageUnidadeConsumidora.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageUnidadeConsumidora.Size = New System.Drawing.Size(992, 277)
        Me.TabPageUnidadeConsumidora.TabIndex = 1
        Me.TabPageUnidadeConsumidora.Text = "Unidade Consumidora"
        Me.TabPageUnidadeConsumidora.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(8, 11)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(48, 15)
        Me.Label22.TabIndex = 0
        Me.Label22.Text = "Código:"
        '
        'txtCodigoUc
        '
        Me.txtCodigoUc.Location = New System.Drawing.Point(60, 8)
        Me.txtCodigoUc.Name = "txtCodigoUc"
        Me.txtCodigoUc.ReadOnly = True
        Me.txtCodigoUc.Size = New System.Drawing.Size(70, 23)
        Me.txtCodigoUc.TabIndex = 1
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(144, 11)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(113, 15)
        Me.Label20.TabIndex = 2
        Me.Label20.Text = "Zona/Livro/Conta:"
        '
        'txtZlc
        '
        Me.txtZlc.Location = New System.Drawing.Point(261, 8)
        Me.txtZlc.Name = "txtZlc"
        Me.txtZlc.ReadOnly = True
        Me.txtZlc.Size = New System.Drawing.Size(110, 23)
        Me.txtZlc.TabIndex = 3
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(385, 11)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(35, 15)
        Me.Label18.TabIndex = 4
        Me.Label18.Text = "Nome:"
        '
        'txtNomeUc
        '
        Me.txtNomeUc.Location = New System.Drawing.Point(424, 8)
        Me.txtNomeUc.Name = "txtNomeUc"
        Me.txtNomeUc.ReadOnly = True
        Me.txtNomeUc.Size = New System.Drawing.Size(330, 23)
        Me.txtNomeUc.TabIndex = 5
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(768, 11)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(61, 15)
        Me.Label19.TabIndex = 6
        Me.Label19.Text = "Situação:"
        '
        'txtSitucaoUc
        '
        Me.txtSitucaoUc.Location = New System.Drawing.Point(833, 8)
        Me.txtSitucaoUc.Name = "txtSitucaoUc"
        Me.txtSitucaoUc.ReadOnly = True
        Me.txtSitucaoUc.Size = New System.Drawing.Size(100, 23)
        Me.txtSitucaoUc.TabIndex = 7
        '
        'labelEndereco
        '
        Me.labelEndereco.AutoSize = True
        Me.labelEndereco.Location = New System.Drawing.Point(8, 40)
        Me.labelEndereco.Name = "labelEndereco"
        Me.labelEndereco.Size = New System.Drawing.Size(61, 15)
        Me.labelEndereco.TabIndex = 8
        Me.labelEndereco.Text = "Endereço:"
        '
        'txtEndereco
        '
        Me.txtEndereco.Location = New System.Drawing.Point(73, 37)
        Me.txtEndereco.Name = "txtEndereco"
        Me.txtEndereco.ReadOnly = True
        Me.txtEndereco.Size = New System.Drawing.Size(380, 23)
        Me.txtEndereco.TabIndex = 9
        '
        'labelNumero
        '
        Me.labelNumero.AutoSize = True
        Me.labelNumero.Location = New System.Drawing.Point(467, 40)
        Me.labelNumero.Name = "labelNumero"
        Me.labelNumero.Size = New System.Drawing.Size(48, 15)
        Me.labelNumero.TabIndex = 10
        Me.labelNumero.Text = "Número:"
        '
        'txtNumero
        '
        Me.txtNumero.Location = New System.Drawing.Point(519, 37)
        Me.txtNumero.Name = "txtNumero"
        Me.txtNumero.ReadOnly = True
        Me.txtNumero.Size = New System.Drawing.Size(60, 23)
        Me.txtNumero.TabIndex = 11
        '
        'labelComplemento
        '
        Me.labelComplemento.AutoSize = True
        Me.labelComplemento.Location = New System.Drawing.Point(593, 40)
        Me.labelComplemento.Name = "labelComplemento"
        Me.labelComplemento.Size = New System.Drawing.Size(80, 15)
        Me.labelComplemento.TabIndex = 12
        Me.labelComplemento.Text = "Complemento:"
        '
        'txtComplemento
        '
        Me.txtComplemento.Location = New System.Drawing.Point(677, 37)
        Me.txtComplemento.Name = "txtComplemento"
        Me.txtComplemento.ReadOnly = True
        Me.txtComplemento.Size = New System.Drawing.Size(200, 23)
        Me.txtComplemento.TabIndex = 13
        '
        'labelBairro
        '
        Me.labelBairro.AutoSize = True
        Me.labelBairro.Location = New System.Drawing.Point(8, 69)
        Me.labelBairro.Name = "labelBairro"
        Me.labelBairro.Size = New System.Drawing.Size(48, 15)
        Me.labelBairro.TabIndex = 14
        Me.labelBairro.Text = "Bairro:"
        '
        'txtBairro
        '
        Me.txtBairro.Location = New System.Drawing.Point(60, 66)
        Me.txtBairro.Name = "txtBairro"
        Me.txtBairro.ReadOnly = True
        Me.txtBairro.Size = New System.Drawing.Size(200, 23)
        Me.txtBairro.TabIndex = 15
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(274, 69)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(61, 15)
        Me.Label17.TabIndex = 16
        Me.Label17.Text = "Distrito:"
        '
        'txtDistrito
        '
        Me.txtDistrito.Location = New System.Drawing.Point(339, 66)
        Me.txtDistrito.Name = "txtDistrito"
        Me.txtDistrito.ReadOnly = True
        Me.txtDistrito.Size = New System.Drawing.Size(160, 23)
        Me.txtDistrito.TabIndex = 17
        '
        'labelCidade
        '
        Me.labelCidade.AutoSize = True
        Me.labelCidade.Location = New System.Drawing.Point(513, 69)
        Me.labelCidade.Name = "labelCidade"
        Me.labelCidade.Size = New System.Drawing.Size(48, 15)
        Me.labelCidade.TabIndex = 18
        Me.labelCidade.Text = "Cidade:"
        '
        'txtMunicipio
        '
        Me.txtMunicipio.Location = New System.Drawing.Point(565, 66)
        Me.txtMunicipio.Name = "txtMunicipio"
        Me.txtMunicipio.ReadOnly = True
        Me.txtMunicipio.Size = New System.Drawing.Size(180, 23)
        Me.txtMunicipio.TabIndex = 19
        '
        'labelUf
        '
        Me.labelUf.AutoSize = True
        Me.labelUf.Location = New System.Drawing.Point(759, 69)
        Me.labelUf.Name = "labelUf"
        Me.labelUf.Size = New System.Drawing.Size(22, 15)
        Me.labelUf.TabIndex = 20
        Me.labelUf.Text = "UF:"
        '
        'txtUf
        '
        Me.txtUf.Location = New System.Drawing.Point(785, 66)
        Me.txtUf.Name = "txtUf"
        Me.txtUf.ReadOnly = True
        Me.txtUf.Size = New System.Drawing.Size(35, 23)
        Me.txtUf.TabIndex = 21
        '
        'labelCep
        '
        Me.labelCep.AutoSize = True
        Me.labelCep.Location = New System.Drawing.Point(834, 69)
        Me.labelCep.Name = "labelCep"
        Me.labelCep.Size = New System.Drawing.Size(28, 15)
        Me.labelCep.TabIndex = 22
        Me.labelCep.Text = "CEP:"
        '
        'txtCep
        '
        Me.txtCep.Location = New System.Drawing.Point(866, 66)
        Me.txtCep.Name = "txtCep"
        Me.txtCep.ReadOnly = True
        Me.txtCep.Size = New System.Drawing.Size(80, 23)
        Me.txtCep.TabIndex = 23
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(8, 98)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(106, 15)
        Me.Label21.TabIndex = 24
        Me.Label21.Text = "Tipo Instalação:"
        '
        'txtTipoInstalacao
        '
        Me.txtTipoInstalacao.Location = New System.Drawing.Point(118, 95)
        Me.txtTipoInstalacao.Name = "txtTipoInstalacao"
        Me.txtTipoInstalacao.ReadOnly = True
        Me.txtTipoInstalacao.Size = New System.Drawing.Size(100, 23)
        Me.txtTipoInstalacao.TabIndex = 25
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(232, 98)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(48, 15)
        Me.Label33.TabIndex = 26
        Me.Label33.Text = "Classe:"
        '
        'txtClasse
        '
        Me.txtClasse.Location = New System.Drawing.Point(284, 95)
        Me.txtClasse.Name = "txtClasse"
        Me.txtClasse.ReadOnly = True
        Me.txtClasse.Size = New System.Drawing.Size(250, 23)
        Me.txtClasse.TabIndex = 27
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(548, 98)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(80, 15)
        Me.Label44.TabIndex = 28
        Me.Label44.Text = "Dia Vencto.:"
        '
        'txtDiaVencto
        '
        Me.txtDiaVencto.Location = New System.Drawing.Point(632, 95)
        Me.txtDiaVencto.Name = "txtDiaVencto"
        Me.txtDiaVencto.ReadOnly = True
        Me.txtDiaVencto.Size = New System.Drawing.Size(40, 23)
        Me.txtDiaVencto.TabIndex = 29
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(8, 127)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(67, 15)
        Me.Label38.TabIndex = 30
        Me.Label38.Text = "Tipo Fase:"
        '
        'txtFase
        '
        Me.txtFase.Location = New System.Drawing.Point(79, 124)
        Me.txtFase.Name = "txtFase"
        Me.txtFase.ReadOnly = True
        Me.txtFase.Size = New System.Drawing.Size(110, 23)
        Me.txtFase.TabIndex = 31
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(203, 127)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(87, 15)
        Me.Label37.TabIndex = 32
        Me.Label37.Text = "Fase Ligação:"
        '
        'txtFaseLigacao
        '
        Me.txtFaseLigacao.Location = New System.Drawing.Point(294, 124)
        Me.txtFaseLigacao.Name = "txtFaseLigacao"
        Me.txtFaseLigacao.ReadOnly = True
        Me.txtFaseLigacao.Size = New System.Drawing.Size(110, 23)
        Me.txtFaseLigacao.TabIndex = 33
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(418, 127)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(48, 15)
        Me.Label36.TabIndex = 34
        Me.Label36.Text = "Tensão:"
        '
        'txtTensao
        '
        Me.txtTensao.Location = New System.Drawing.Point(470, 124)
        Me.txtTensao.Name = "txtTensao"
        Me.txtTensao.ReadOnly = True
        Me.txtTensao.Size = New System.Drawing.Size(110, 23)
        Me.txtTensao.TabIndex = 35
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(8, 156)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(54, 15)
        Me.Label41.TabIndex = 36
        Me.Label41.Text = "Medidor:"
        '
        'txtNumeroMedidor
        '
        Me.txtNumeroMedidor.Location = New System.Drawing.Point(66, 153)
        Me.txtNumeroMedidor.Name = "txtNumeroMedidor"
        Me.txtNumeroMedidor.ReadOnly = True
        Me.txtNumeroMedidor.Size = New System.Drawing.Size(120, 23)
        Me.txtNumeroMedidor.TabIndex = 37
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(200, 156)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(100, 15)
        Me.Label43.TabIndex = 38
        Me.Label43.Text = "Padrão Medição:"
        '
        'txtTipoPadraoMedicao
        '
        Me.txtTipoPadraoMedicao.Location = New System.Drawing.Point(304, 153)
        Me.txtTipoPadraoMedicao.Name = "txtTipoPadraoMedicao"
        Me.txtTipoPadraoMedicao.ReadOnly = True
        Me.txtTipoPadraoMedicao.Size = New System.Drawing.Size(250, 23)
        Me.txtTipoPadraoMedicao.TabIndex = 39
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(8, 185)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(41, 15)
        Me.Label32.TabIndex = 40
        Me.Label32.Text = "Banco:"
        '
        'txtBanco
        '
        Me.txtBanco.Location = New System.Drawing.Point(53, 182)
        Me.txtBanco.Name = "txtBanco"
        Me.txtBanco.ReadOnly = True
        Me.txtBanco.Size = New System.Drawing.Size(300, 23)
        Me.txtBanco.TabIndex = 41
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(367, 185)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(54, 15)
        Me.Label35.TabIndex = 42
        Me.Label35.Text = "Agência:"
        '
        'txtAgencia
        '
        Me.txtAgencia.Location = New System.Drawing.Point(425, 182)
        Me.txtAgencia.Name = "txtAgencia"
        Me.txtAgencia.ReadOnly = True
        Me.txtAgencia.Size = New System.Drawing.Size(80, 23)
        Me.txtAgencia.TabIndex = 43
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(519, 185)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(100, 15)
        Me.Label34.TabIndex = 44
        Me.Label34.Text = "Conta Corrente:"
        '
        'txtContaCorrente
        '
        Me.txtContaCorrente.Location = New System.Drawing.Point(623, 182)
        Me.txtContaCorrente.Name = "txtContaCorrente"
        Me.txtContaCorrente.ReadOnly = True
        Me.txtContaCorrente.Size = New System.Drawing.Size(120, 23)
        Me.txtContaCorrente.TabIndex = 45
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "ligado.png")
        Me.ImageList1.Images.SetKeyName(1, "desligado.png")
        Me.ImageList1.Images.SetKeyName(2, "cortado.png")
        Me.ImageList1.Images.SetKeyName(3, "inativado.png")
        Me.ImageList1.Images.SetKeyName(4, "nao_cortado.png")
        '
        'frmAtendimentoComercial
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1000, 670)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.tsMenuInferior)
        Me.Controls.Add(Me.tsMenuSuperior)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Name = "frmAtendimentoComercial"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Atendimento Comercial"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.tsMenuSuperior.ResumeLayout(False)
        Me.tsMenuSuperior.PerformLayout()
        Me.tsMenuInferior.ResumeLayout(False)
        Me.tsMenuInferior.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.gpbTipoAtendimento.ResumeLayout(False)
        Me.gpbTipoAtendimento.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPageConsumidor.ResumeLayout(False)
        Me.TabPageConsumidor.PerformLayout()
        Me.TabPageUnidadeConsumidora.ResumeLayout(False)
        Me.TabPageUnidadeConsumidora.PerformLayout()
        CType(Me.dtgResultado, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
