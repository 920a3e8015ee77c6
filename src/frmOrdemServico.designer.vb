Partial Class frmOrdemServico
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOrdemServico))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.btPesquisa = New System.Windows.Forms.ToolStripButton
        Me.btLimparPesquisa = New System.Windows.Forms.ToolStripButton
        Me.btImprimir = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.btAjuda = New System.Windows.Forms.ToolStripButton
        Me.btFechar = New System.Windows.Forms.ToolStripButton
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton
        Me.mnuOrigemSolicitacao = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuConsumidor = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuReclamante = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSolicitacaoServicos = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSolServCheckAll = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSolServCheckNone = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuReclamacao = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuReclamacaoCheckAll = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuReclamacaoCheckNone = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripDropDownButton2 = New System.Windows.Forms.ToolStripDropDownButton
        Me.AgendarExecuçãoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripDropDownButton3 = New System.Windows.Forms.ToolStripDropDownButton
        Me.EnviarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripDropDownButton5 = New System.Windows.Forms.ToolStripDropDownButton
        Me.tsdConclusao = New System.Windows.Forms.ToolStripDropDownButton
        Me.tsbRequisitar = New System.Windows.Forms.ToolStripDropDownButton
        Me.tsbConsultar = New System.Windows.Forms.ToolStripDropDownButton
        Me.MovtoDeVeículosEColaboradoresToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DetalhesDaOSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.tpEncaminhamento = New System.Windows.Forms.ToolStripDropDownButton
        Me.ctMenuReclamacaoAtualizarInformacoes = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.NívelDeTensãoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuComunicacaoNivelTensao = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLaudoNivelTensao = New System.Windows.Forms.ToolStripMenuItem
        Me.DanosElétricosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AnáliseDePerturbaçãoNoPeríodoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EnvioDeEquipParaAvaliaçãoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.InfoRecebtoDeEquipPelaAssistênciaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LaudoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MotivoIndeferimentoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripDropDownButton4 = New System.Windows.Forms.ToolStripDropDownButton
        Me.mnuAfericaoMedidor = New System.Windows.Forms.ToolStripMenuItem
        Me.tbAtender = New System.Windows.Forms.ToolStripDropDownButton
        Me.DesalocarPlantãoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.InformaçõesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AlocarPlantãoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.tsdCancelamento = New System.Windows.Forms.ToolStripDropDownButton
        Me.tspCancelamentoOS = New System.Windows.Forms.ToolStripMenuItem
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.lnkDesmarcar = New System.Windows.Forms.LinkLabel
        Me.lnkMarcar = New System.Windows.Forms.LinkLabel
        Me.lvFiltro = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.rbDataConclusao = New System.Windows.Forms.RadioButton
        Me.rbDataSolicitacao = New System.Windows.Forms.RadioButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtCriterios = New System.Windows.Forms.TextBox
        Me.dtgResultado = New System.Windows.Forms.DataGridView
        Me.imglistStatus = New System.Windows.Forms.ImageList(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.chkFiltrarData = New System.Windows.Forms.CheckBox
        Me.ToolStrip1.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dtgResultado, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btPesquisa, Me.btLimparPesquisa, Me.btImprimir, Me.ToolStripSeparator2, Me.btAjuda, Me.btFechar})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1133, 54)
        Me.ToolStrip1.TabIndex = 10
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btPesquisa
        '
        Me.btPesquisa.AutoToolTip = False
        Me.btPesquisa.Image = My.Resources.Resources.search
        Me.btPesquisa.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btPesquisa.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btPesquisa.Name = "btPesquisa"
        Me.btPesquisa.Size = New System.Drawing.Size(61, 51)
        Me.btPesquisa.Text = "&Pesquisar"
        Me.btPesquisa.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btLimparPesquisa
        '
        Me.btLimparPesquisa.AutoToolTip = False
        Me.btLimparPesquisa.Image = CType(resources.GetObject("btLimparPesquisa.Image"), System.Drawing.Image)
        Me.btLimparPesquisa.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btLimparPesquisa.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btLimparPesquisa.Name = "btLimparPesquisa"
        Me.btLimparPesquisa.Size = New System.Drawing.Size(97, 51)
        Me.btLimparPesquisa.Text = "&Limpar Pesquisa"
        Me.btLimparPesquisa.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btImprimir
        '
        Me.btImprimir.AutoToolTip = False
        Me.btImprimir.Image = CType(resources.GetObject("btImprimir.Image"), System.Drawing.Image)
        Me.btImprimir.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btImprimir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btImprimir.Name = "btImprimir"
        Me.btImprimir.Size = New System.Drawing.Size(77, 51)
        Me.btImprimir.Text = "&Imprimir TOI"
        Me.btImprimir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 54)
        '
        'btAjuda
        '
        Me.btAjuda.AutoToolTip = False
        Me.btAjuda.Image = CType(resources.GetObject("btAjuda.Image"), System.Drawing.Image)
        Me.btAjuda.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btAjuda.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btAjuda.Name = "btAjuda"
        Me.btAjuda.Size = New System.Drawing.Size(42, 51)
        Me.btAjuda.Text = "&Ajuda"
        Me.btAjuda.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btFechar
        '
        Me.btFechar.AutoToolTip = False
        Me.btFechar.Image = My.Resources.Resources.home
        Me.btFechar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btFechar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btFechar.Name = "btFechar"
        Me.btFechar.Size = New System.Drawing.Size(46, 51)
        Me.btFechar.Text = "&Fechar"
        Me.btFechar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripDropDownButton1, Me.ToolStripDropDownButton2, Me.ToolStripDropDownButton3, Me.ToolStripDropDownButton5, Me.tsdConclusao, Me.tsbRequisitar, Me.tsbConsultar, Me.tpEncaminhamento, Me.ToolStripDropDownButton4, Me.tbAtender, Me.tsdCancelamento})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 492)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.ShowItemToolTips = False
        Me.ToolStrip2.Size = New System.Drawing.Size(1133, 25)
        Me.ToolStrip2.TabIndex = 13
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.AutoToolTip = False
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuOrigemSolicitacao, Me.mnuSolicitacaoServicos, Me.mnuReclamacao})
        Me.ToolStripDropDownButton1.Image = My.Resources.Resources.search1
        Me.ToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(87, 22)
        Me.ToolStripDropDownButton1.Text = "&Filtrar por"
        '
        'mnuOrigemSolicitacao
        '
        Me.mnuOrigemSolicitacao.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuConsumidor, Me.mnuReclamante})
        Me.mnuOrigemSolicitacao.Name = "mnuOrigemSolicitacao"
        Me.mnuOrigemSolicitacao.Size = New System.Drawing.Size(193, 22)
        Me.mnuOrigemSolicitacao.Text = "Origem da Solicitação"
        '
        'mnuConsumidor
        '
        Me.mnuConsumidor.Checked = True
        Me.mnuConsumidor.CheckOnClick = True
        Me.mnuConsumidor.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuConsumidor.Name = "mnuConsumidor"
        Me.mnuConsumidor.Size = New System.Drawing.Size(140, 22)
        Me.mnuConsumidor.Text = "Consumidor"
        '
        'mnuReclamante
        '
        Me.mnuReclamante.Checked = True
        Me.mnuReclamante.CheckOnClick = True
        Me.mnuReclamante.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuReclamante.Name = "mnuReclamante"
        Me.mnuReclamante.Size = New System.Drawing.Size(140, 22)
        Me.mnuReclamante.Text = "Reclamante"
        '
        'mnuSolicitacaoServicos
        '
        Me.mnuSolicitacaoServicos.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSolServCheckAll, Me.mnuSolServCheckNone, Me.ToolStripSeparator1})
        Me.mnuSolicitacaoServicos.Name = "mnuSolicitacaoServicos"
        Me.mnuSolicitacaoServicos.Size = New System.Drawing.Size(193, 22)
        Me.mnuSolicitacaoServicos.Text = "Solicitação de Serviços"
        '
        'mnuSolServCheckAll
        '
        Me.mnuSolServCheckAll.Name = "mnuSolServCheckAll"
        Me.mnuSolServCheckAll.Size = New System.Drawing.Size(164, 22)
        Me.mnuSolServCheckAll.Text = "Marcar Todos"
        '
        'mnuSolServCheckNone
        '
        Me.mnuSolServCheckNone.Name = "mnuSolServCheckNone"
        Me.mnuSolServCheckNone.Size = New System.Drawing.Size(164, 22)
        Me.mnuSolServCheckNone.Text = "Desmarcar Todos"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(161, 6)
        '
        'mnuReclamacao
        '
        Me.mnuReclamacao.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuReclamacaoCheckAll, Me.mnuReclamacaoCheckNone, Me.ToolStripSeparator3})
        Me.mnuReclamacao.Name = "mnuReclamacao"
        Me.mnuReclamacao.Size = New System.Drawing.Size(193, 22)
        Me.mnuReclamacao.Text = "Reclamação"
        '
        'mnuReclamacaoCheckAll
        '
        Me.mnuReclamacaoCheckAll.Name = "mnuReclamacaoCheckAll"
        Me.mnuReclamacaoCheckAll.Size = New System.Drawing.Size(164, 22)
        Me.mnuReclamacaoCheckAll.Text = "Marcar Todos"
        '
        'mnuReclamacaoCheckNone
        '
        Me.mnuReclamacaoCheckNone.Name = "mnuReclamacaoCheckNone"
        Me.mnuReclamacaoCheckNone.Size = New System.Drawing.Size(164, 22)
        Me.mnuReclamacaoCheckNone.Text = "Desmarcar Todos"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(161, 6)
        '
        'ToolStripDropDownButton2
        '
        Me.ToolStripDropDownButton2.AutoToolTip = False
        Me.ToolStripDropDownButton2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AgendarExecuçãoToolStripMenuItem})
        Me.ToolStripDropDownButton2.Image = CType(resources.GetObject("ToolStripDropDownButton2.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton2.Name = "ToolStripDropDownButton2"
        Me.ToolStripDropDownButton2.Size = New System.Drawing.Size(77, 22)
        Me.ToolStripDropDownButton2.Text = "&Agenda"
        '
        'AgendarExecuçãoToolStripMenuItem
        '
        Me.AgendarExecuçãoToolStripMenuItem.Name = "AgendarExecuçãoToolStripMenuItem"
        Me.AgendarExecuçãoToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.AgendarExecuçãoToolStripMenuItem.Text = "&Agendar execução..."
        '
        'ToolStripDropDownButton3
        '
        Me.ToolStripDropDownButton3.AutoToolTip = False
        Me.ToolStripDropDownButton3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EnviarToolStripMenuItem})
        Me.ToolStripDropDownButton3.Image = CType(resources.GetObject("ToolStripDropDownButton3.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton3.Name = "ToolStripDropDownButton3"
        Me.ToolStripDropDownButton3.Size = New System.Drawing.Size(74, 22)
        Me.ToolStripDropDownButton3.Text = "&Projeto"
        '
        'EnviarToolStripMenuItem
        '
        Me.EnviarToolStripMenuItem.Name = "EnviarToolStripMenuItem"
        Me.EnviarToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.EnviarToolStripMenuItem.Text = "&Enviar para Projeto..."
        '
        'ToolStripDropDownButton5
        '
        Me.ToolStripDropDownButton5.Image = CType(resources.GetObject("ToolStripDropDownButton5.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton5.Name = "ToolStripDropDownButton5"
        Me.ToolStripDropDownButton5.Size = New System.Drawing.Size(87, 22)
        Me.ToolStripDropDownButton5.Text = "&Operação"
        '
        'tsdConclusao
        '
        Me.tsdConclusao.AutoToolTip = False
        Me.tsdConclusao.Image = CType(resources.GetObject("tsdConclusao.Image"), System.Drawing.Image)
        Me.tsdConclusao.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsdConclusao.Name = "tsdConclusao"
        Me.tsdConclusao.Size = New System.Drawing.Size(92, 22)
        Me.tsdConclusao.Text = "Conclusão"
        '
        'tsbRequisitar
        '
        Me.tsbRequisitar.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbRequisitar.AutoToolTip = False
        Me.tsbRequisitar.Image = CType(resources.GetObject("tsbRequisitar.Image"), System.Drawing.Image)
        Me.tsbRequisitar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRequisitar.Name = "tsbRequisitar"
        Me.tsbRequisitar.Size = New System.Drawing.Size(105, 22)
        Me.tsbRequisitar.Text = "R&eq. Material"
        '
        'tsbConsultar
        '
        Me.tsbConsultar.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbConsultar.AutoToolTip = False
        Me.tsbConsultar.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MovtoDeVeículosEColaboradoresToolStripMenuItem, Me.DetalhesDaOSToolStripMenuItem})
        Me.tsbConsultar.Image = My.Resources.Resources.search1
        Me.tsbConsultar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbConsultar.Name = "tsbConsultar"
        Me.tsbConsultar.Size = New System.Drawing.Size(87, 22)
        Me.tsbConsultar.Text = "C&onsultar"
        '
        'MovtoDeVeículosEColaboradoresToolStripMenuItem
        '
        Me.MovtoDeVeículosEColaboradoresToolStripMenuItem.Name = "MovtoDeVeículosEColaboradoresToolStripMenuItem"
        Me.MovtoDeVeículosEColaboradoresToolStripMenuItem.Size = New System.Drawing.Size(269, 22)
        Me.MovtoDeVeículosEColaboradoresToolStripMenuItem.Text = "&Movto de Veículos e Colaboradores..."
        '
        'DetalhesDaOSToolStripMenuItem
        '
        Me.DetalhesDaOSToolStripMenuItem.Name = "DetalhesDaOSToolStripMenuItem"
        Me.DetalhesDaOSToolStripMenuItem.Size = New System.Drawing.Size(269, 22)
        Me.DetalhesDaOSToolStripMenuItem.Text = "Detalhes da OS..."
        '
        'tpEncaminhamento
        '
        Me.tpEncaminhamento.AutoToolTip = False
        Me.tpEncaminhamento.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctMenuReclamacaoAtualizarInformacoes, Me.ToolStripSeparator5, Me.NívelDeTensãoToolStripMenuItem, Me.DanosElétricosToolStripMenuItem})
        Me.tpEncaminhamento.Image = CType(resources.GetObject("tpEncaminhamento.Image"), System.Drawing.Image)
        Me.tpEncaminhamento.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tpEncaminhamento.Name = "tpEncaminhamento"
        Me.tpEncaminhamento.Size = New System.Drawing.Size(100, 22)
        Me.tpEncaminhamento.Text = "&Reclamação"
        '
        'ctMenuReclamacaoAtualizarInformacoes
        '
        Me.ctMenuReclamacaoAtualizarInformacoes.Name = "ctMenuReclamacaoAtualizarInformacoes"
        Me.ctMenuReclamacaoAtualizarInformacoes.Size = New System.Drawing.Size(198, 22)
        Me.ctMenuReclamacaoAtualizarInformacoes.Text = "Atualizar Informações..."
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(195, 6)
        '
        'NívelDeTensãoToolStripMenuItem
        '
        Me.NívelDeTensãoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuComunicacaoNivelTensao, Me.mnuLaudoNivelTensao})
        Me.NívelDeTensãoToolStripMenuItem.Name = "NívelDeTensãoToolStripMenuItem"
        Me.NívelDeTensãoToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.NívelDeTensãoToolStripMenuItem.Text = "&Nível de Tensão"
        '
        'mnuComunicacaoNivelTensao
        '
        Me.mnuComunicacaoNivelTensao.Name = "mnuComunicacaoNivelTensao"
        Me.mnuComunicacaoNivelTensao.Size = New System.Drawing.Size(354, 22)
        Me.mnuComunicacaoNivelTensao.Text = "Comunicação Medição de Tensão de Fornecimento..."
        '
        'mnuLaudoNivelTensao
        '
        Me.mnuLaudoNivelTensao.Name = "mnuLaudoNivelTensao"
        Me.mnuLaudoNivelTensao.Size = New System.Drawing.Size(354, 22)
        Me.mnuLaudoNivelTensao.Text = "&Laudo de Nível de Tensão..."
        '
        'DanosElétricosToolStripMenuItem
        '
        Me.DanosElétricosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AnáliseDePerturbaçãoNoPeríodoToolStripMenuItem, Me.EnvioDeEquipParaAvaliaçãoToolStripMenuItem, Me.InfoRecebtoDeEquipPelaAssistênciaToolStripMenuItem, Me.LaudoToolStripMenuItem, Me.MotivoIndeferimentoToolStripMenuItem})
        Me.DanosElétricosToolStripMenuItem.Name = "DanosElétricosToolStripMenuItem"
        Me.DanosElétricosToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.DanosElétricosToolStripMenuItem.Text = "&Danos Elétricos"
        '
        'AnáliseDePerturbaçãoNoPeríodoToolStripMenuItem
        '
        Me.AnáliseDePerturbaçãoNoPeríodoToolStripMenuItem.Name = "AnáliseDePerturbaçãoNoPeríodoToolStripMenuItem"
        Me.AnáliseDePerturbaçãoNoPeríodoToolStripMenuItem.Size = New System.Drawing.Size(291, 22)
        Me.AnáliseDePerturbaçãoNoPeríodoToolStripMenuItem.Text = "&Análise de Perturbação no Período..."
        '
        'EnvioDeEquipParaAvaliaçãoToolStripMenuItem
        '
        Me.EnvioDeEquipParaAvaliaçãoToolStripMenuItem.Name = "EnvioDeEquipParaAvaliaçãoToolStripMenuItem"
        Me.EnvioDeEquipParaAvaliaçãoToolStripMenuItem.Size = New System.Drawing.Size(291, 22)
        Me.EnvioDeEquipParaAvaliaçãoToolStripMenuItem.Text = "&Envio de Equip. para Avaliação..."
        '
        'InfoRecebtoDeEquipPelaAssistênciaToolStripMenuItem
        '
        Me.InfoRecebtoDeEquipPelaAssistênciaToolStripMenuItem.Name = "InfoRecebtoDeEquipPelaAssistênciaToolStripMenuItem"
        Me.InfoRecebtoDeEquipPelaAssistênciaToolStripMenuItem.Size = New System.Drawing.Size(291, 22)
        Me.InfoRecebtoDeEquipPelaAssistênciaToolStripMenuItem.Text = "&Info. Recebto de Equip. pela Assistência..."
        '
        'LaudoToolStripMenuItem
        '
        Me.LaudoToolStripMenuItem.Name = "LaudoToolStripMenuItem"
        Me.LaudoToolStripMenuItem.Size = New System.Drawing.Size(291, 22)
        Me.LaudoToolStripMenuItem.Text = "&Laudo..."
        '
        'MotivoIndeferimentoToolStripMenuItem
        '
        Me.MotivoIndeferimentoToolStripMenuItem.Name = "MotivoIndeferimentoToolStripMenuItem"
        Me.MotivoIndeferimentoToolStripMenuItem.Size = New System.Drawing.Size(291, 22)
        Me.MotivoIndeferimentoToolStripMenuItem.Text = "&Motivo Indeferimento..."
        '
        'ToolStripDropDownButton4
        '
        Me.ToolStripDropDownButton4.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAfericaoMedidor})
        Me.ToolStripDropDownButton4.Image = CType(resources.GetObject("ToolStripDropDownButton4.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton4.Name = "ToolStripDropDownButton4"
        Me.ToolStripDropDownButton4.Size = New System.Drawing.Size(110, 22)
        Me.ToolStripDropDownButton4.Text = "Comunicação"
        '
        'mnuAfericaoMedidor
        '
        Me.mnuAfericaoMedidor.Name = "mnuAfericaoMedidor"
        Me.mnuAfericaoMedidor.Size = New System.Drawing.Size(191, 22)
        Me.mnuAfericaoMedidor.Text = "Aferição de Medidor..."
        '
        'tbAtender
        '
        Me.tbAtender.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DesalocarPlantãoToolStripMenuItem, Me.InformaçõesToolStripMenuItem, Me.AlocarPlantãoToolStripMenuItem})
        Me.tbAtender.Image = CType(resources.GetObject("tbAtender.Image"), System.Drawing.Image)
        Me.tbAtender.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbAtender.Name = "tbAtender"
        Me.tbAtender.Size = New System.Drawing.Size(78, 22)
        Me.tbAtender.Text = "A&tender"
        '
        'DesalocarPlantãoToolStripMenuItem
        '
        Me.DesalocarPlantãoToolStripMenuItem.Image = CType(resources.GetObject("DesalocarPlantãoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DesalocarPlantãoToolStripMenuItem.Name = "DesalocarPlantãoToolStripMenuItem"
        Me.DesalocarPlantãoToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.DesalocarPlantãoToolStripMenuItem.Text = "&Desalocar Plantão..."
        '
        'InformaçõesToolStripMenuItem
        '
        Me.InformaçõesToolStripMenuItem.Image = CType(resources.GetObject("InformaçõesToolStripMenuItem.Image"), System.Drawing.Image)
        Me.InformaçõesToolStripMenuItem.Name = "InformaçõesToolStripMenuItem"
        Me.InformaçõesToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.InformaçõesToolStripMenuItem.Text = "&Informações..."
        '
        'AlocarPlantãoToolStripMenuItem
        '
        Me.AlocarPlantãoToolStripMenuItem.Image = CType(resources.GetObject("AlocarPlantãoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AlocarPlantãoToolStripMenuItem.Name = "AlocarPlantãoToolStripMenuItem"
        Me.AlocarPlantãoToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.AlocarPlantãoToolStripMenuItem.Text = "&Alocar Plantão..."
        '
        'tsdCancelamento
        '
        Me.tsdCancelamento.AutoToolTip = False
        Me.tsdCancelamento.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tspCancelamentoOS})
        Me.tsdCancelamento.Image = My.Resources.Resources.remove1
        Me.tsdCancelamento.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsdCancelamento.Name = "tsdCancelamento"
        Me.tsdCancelamento.Size = New System.Drawing.Size(113, 22)
        Me.tsdCancelamento.Text = "&Cancelamento"
        '
        'tspCancelamentoOS
        '
        Me.tspCancelamentoOS.Name = "tspCancelamentoOS"
        Me.tspCancelamentoOS.Size = New System.Drawing.Size(147, 22)
        Me.tspCancelamentoOS.Text = "&Cancelar OS..."
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 54)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.lnkDesmarcar)
        Me.SplitContainer1.Panel1.Controls.Add(Me.lnkMarcar)
        Me.SplitContainer1.Panel1.Controls.Add(Me.lvFiltro)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBox2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBox1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.dtgResultado)
        Me.SplitContainer1.Size = New System.Drawing.Size(1133, 438)
        Me.SplitContainer1.SplitterDistance = 119
        Me.SplitContainer1.SplitterWidth = 5
        Me.SplitContainer1.TabIndex = 1
        '
        'lnkDesmarcar
        '
        Me.lnkDesmarcar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lnkDesmarcar.AutoSize = True
        Me.lnkDesmarcar.Location = New System.Drawing.Point(12, 413)
        Me.lnkDesmarcar.Name = "lnkDesmarcar"
        Me.lnkDesmarcar.Size = New System.Drawing.Size(96, 15)
        Me.lnkDesmarcar.TabIndex = 12
        Me.lnkDesmarcar.TabStop = True
        Me.lnkDesmarcar.Text = "Desmarcar todos"
        '
        'lnkMarcar
        '
        Me.lnkMarcar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lnkMarcar.AutoSize = True
        Me.lnkMarcar.Location = New System.Drawing.Point(12, 389)
        Me.lnkMarcar.Name = "lnkMarcar"
        Me.lnkMarcar.Size = New System.Drawing.Size(77, 15)
        Me.lnkMarcar.TabIndex = 11
        Me.lnkMarcar.TabStop = True
        Me.lnkMarcar.Text = "Marcar todos"
        '
        'lvFiltro
        '
        Me.lvFiltro.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvFiltro.CheckBoxes = True
        Me.lvFiltro.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.lvFiltro.FullRowSelect = True
        Me.lvFiltro.Location = New System.Drawing.Point(3, 3)
        Me.lvFiltro.Name = "lvFiltro"
        Me.lvFiltro.Size = New System.Drawing.Size(113, 383)
        Me.lvFiltro.TabIndex = 2
        Me.lvFiltro.UseCompatibleStateImageBehavior = False
        Me.lvFiltro.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Filtros"
        Me.ColumnHeader1.Width = 90
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.DateTimePicker2)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.DateTimePicker1)
        Me.GroupBox2.Controls.Add(Me.rbDataConclusao)
        Me.GroupBox2.Controls.Add(Me.rbDataSolicitacao)
        Me.GroupBox2.Enabled = False
        Me.GroupBox2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(680, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(15, 3, 15, 7)
        Me.GroupBox2.Size = New System.Drawing.Size(326, 55)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker2.Location = New System.Drawing.Point(175, 22)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(95, 23)
        Me.DateTimePicker2.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(146, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(23, 15)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "até"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(18, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(21, 15)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "De"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker1.Location = New System.Drawing.Point(45, 22)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(95, 23)
        Me.DateTimePicker1.TabIndex = 2
        '
        'rbDataConclusao
        '
        Me.rbDataConclusao.AutoSize = True
        Me.rbDataConclusao.Location = New System.Drawing.Point(236, -2)
        Me.rbDataConclusao.Name = "rbDataConclusao"
        Me.rbDataConclusao.Size = New System.Drawing.Size(80, 19)
        Me.rbDataConclusao.TabIndex = 1
        Me.rbDataConclusao.Text = "Conclusão"
        Me.rbDataConclusao.UseVisualStyleBackColor = True
        '
        'rbDataSolicitacao
        '
        Me.rbDataSolicitacao.AutoSize = True
        Me.rbDataSolicitacao.Checked = True
        Me.rbDataSolicitacao.Location = New System.Drawing.Point(145, -2)
        Me.rbDataSolicitacao.Name = "rbDataSolicitacao"
        Me.rbDataSolicitacao.Size = New System.Drawing.Size(84, 19)
        Me.rbDataSolicitacao.TabIndex = 0
        Me.rbDataSolicitacao.TabStop = True
        Me.rbDataSolicitacao.Text = "Solicitação"
        Me.rbDataSolicitacao.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.txtCriterios)
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(15, 3, 15, 7)
        Me.GroupBox1.Size = New System.Drawing.Size(671, 55)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Critérios de Pesquisa"
        '
        'txtCriterios
        '
        Me.txtCriterios.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCriterios.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCriterios.Location = New System.Drawing.Point(18, 22)
        Me.txtCriterios.Name = "txtCriterios"
        Me.txtCriterios.Size = New System.Drawing.Size(635, 23)
        Me.txtCriterios.TabIndex = 0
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
        Me.dtgResultado.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        Me.dtgResultado.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dtgResultado.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dtgResultado.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dtgResultado.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        Me.dtgResultado.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dtgResultado.GridColor = System.Drawing.SystemColors.Window
        Me.dtgResultado.Location = New System.Drawing.Point(3, 61)
        Me.dtgResultado.Margin = New System.Windows.Forms.Padding(0)
        Me.dtgResultado.MultiSelect = False
        Me.dtgResultado.Name = "dtgResultado"
        Me.dtgResultado.ReadOnly = True
        Me.dtgResultado.RowHeadersVisible = False
        Me.dtgResultado.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtgResultado.RowTemplate.Height = 18
        Me.dtgResultado.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dtgResultado.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgResultado.ShowCellToolTips = False
        Me.dtgResultado.Size = New System.Drawing.Size(1003, 377)
        Me.dtgResultado.TabIndex = 1
        '
        'imglistStatus
        '
        Me.imglistStatus.ImageStream = CType(resources.GetObject("imglistStatus.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imglistStatus.TransparentColor = System.Drawing.Color.Transparent
        Me.imglistStatus.Images.SetKeyName(0, "01.png")
        Me.imglistStatus.Images.SetKeyName(1, "04.png")
        Me.imglistStatus.Images.SetKeyName(2, "02.png")
        Me.imglistStatus.Images.SetKeyName(3, "03.png")
        Me.imglistStatus.Images.SetKeyName(4, "10.png")
        Me.imglistStatus.Images.SetKeyName(5, "08.png")
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 500
        '
        'chkFiltrarData
        '
        Me.chkFiltrarData.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkFiltrarData.AutoSize = True
        Me.chkFiltrarData.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFiltrarData.Location = New System.Drawing.Point(808, 56)
        Me.chkFiltrarData.Name = "chkFiltrarData"
        Me.chkFiltrarData.Size = New System.Drawing.Size(128, 19)
        Me.chkFiltrarData.TabIndex = 16
        Me.chkFiltrarData.Text = "Filtrar por data de:"
        Me.chkFiltrarData.UseVisualStyleBackColor = True
        '
        'frmOrdemServico
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1133, 517)
        Me.Controls.Add(Me.chkFiltrarData)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Name = "frmOrdemServico"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ordens de Serviço"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.dtgResultado, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
