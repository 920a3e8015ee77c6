<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmControleOuvidoria
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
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

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmControleOuvidoria))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.tspMenuSuperior = New System.Windows.Forms.ToolStrip()
        Me.tsbPesquisa = New System.Windows.Forms.ToolStripButton()
        Me.tsbLimparPesquisa = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbLocalOrigem = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbSetor = New System.Windows.Forms.ToolStripButton()
        Me.tsbUsuario = New System.Windows.Forms.ToolStripButton()
        Me.tsbUsuarioPadrao = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbOuvidoria = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbRelatorio = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbFechar = New System.Windows.Forms.ToolStripButton()
        Me.tspMenuInferior = New System.Windows.Forms.ToolStrip()
        Me.tsbEncaminhar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbConclusao = New System.Windows.Forms.ToolStripButton()
        Me.tstbTxtSetor = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbAtender = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbAdiamento = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbElogios = New System.Windows.Forms.ToolStripButton()
        Me.tsbDenuncias = New System.Windows.Forms.ToolStripButton()
        Me.tsbSugestoes = New System.Windows.Forms.ToolStripButton()
        Me.imglistStatus = New System.Windows.Forms.ImageList(Me.components)
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.lnkDesmarcar = New System.Windows.Forms.LinkLabel()
        Me.lnkMarcar = New System.Windows.Forms.LinkLabel()
        Me.lvFiltro = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.pnlLegendas = New System.Windows.Forms.Panel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chkFiltrarData = New System.Windows.Forms.CheckBox()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.rbDataConclusao = New System.Windows.Forms.RadioButton()
        Me.rbDataSolicitacao = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtCriterios = New System.Windows.Forms.TextBox()
        Me.dtgResultado = New System.Windows.Forms.DataGridView()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.tspMenuSuperior.SuspendLayout()
        Me.tspMenuInferior.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dtgResultado, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tspMenuSuperior
        '
        Me.tspMenuSuperior.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbPesquisa, Me.tsbLimparPesquisa, Me.ToolStripSeparator1, Me.tsbLocalOrigem, Me.ToolStripSeparator4, Me.tsbSetor, Me.tsbUsuario, Me.tsbUsuarioPadrao, Me.ToolStripSeparator3, Me.tsbOuvidoria, Me.ToolStripSeparator2, Me.tsbRelatorio, Me.ToolStripSeparator8, Me.tsbFechar})
        Me.tspMenuSuperior.Location = New System.Drawing.Point(0, 0)
        Me.tspMenuSuperior.Name = "tspMenuSuperior"
        Me.tspMenuSuperior.ShowItemToolTips = False
        Me.tspMenuSuperior.Size = New System.Drawing.Size(1170, 54)
        Me.tspMenuSuperior.TabIndex = 1
        Me.tspMenuSuperior.Text = "Menu Superior"
        '
        'tsbPesquisa
        '
        Me.tsbPesquisa.AutoToolTip = False
        Me.tsbPesquisa.Image = My.Resources.Resources.search
        Me.tsbPesquisa.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbPesquisa.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPesquisa.Name = "tsbPesquisa"
        Me.tsbPesquisa.Size = New System.Drawing.Size(61, 51)
        Me.tsbPesquisa.Text = "&Pesquisar"
        Me.tsbPesquisa.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbLimparPesquisa
        '
        Me.tsbLimparPesquisa.AutoToolTip = False
        Me.tsbLimparPesquisa.Image = CType(resources.GetObject("tsbLimparPesquisa.Image"), System.Drawing.Image)
        Me.tsbLimparPesquisa.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbLimparPesquisa.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbLimparPesquisa.Name = "tsbLimparPesquisa"
        Me.tsbLimparPesquisa.Size = New System.Drawing.Size(97, 51)
        Me.tsbLimparPesquisa.Text = "&Limpar Pesquisa"
        Me.tsbLimparPesquisa.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 54)
        '
        'tsbLocalOrigem
        '
        Me.tsbLocalOrigem.AutoToolTip = False
        Me.tsbLocalOrigem.Image = CType(resources.GetObject("tsbLocalOrigem.Image"), System.Drawing.Image)
        Me.tsbLocalOrigem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbLocalOrigem.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.tsbLocalOrigem.Name = "tsbLocalOrigem"
        Me.tsbLocalOrigem.Size = New System.Drawing.Size(51, 51)
        Me.tsbLocalOrigem.Text = "&Origem"
        Me.tsbLocalOrigem.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 54)
        '
        'tsbSetor
        '
        Me.tsbSetor.AutoToolTip = False
        Me.tsbSetor.Image = CType(resources.GetObject("tsbSetor.Image"), System.Drawing.Image)
        Me.tsbSetor.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbSetor.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.tsbSetor.Name = "tsbSetor"
        Me.tsbSetor.Size = New System.Drawing.Size(49, 51)
        Me.tsbSetor.Text = "&Setores"
        Me.tsbSetor.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbUsuario
        '
        Me.tsbUsuario.AutoToolTip = False
        Me.tsbUsuario.Image = CType(resources.GetObject("tsbUsuario.Image"), System.Drawing.Image)
        Me.tsbUsuario.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbUsuario.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.tsbUsuario.Name = "tsbUsuario"
        Me.tsbUsuario.Size = New System.Drawing.Size(56, 51)
        Me.tsbUsuario.Text = "&Usuários"
        Me.tsbUsuario.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbUsuarioPadrao
        '
        Me.tsbUsuarioPadrao.AutoToolTip = False
        Me.tsbUsuarioPadrao.Image = CType(resources.GetObject("tsbUsuarioPadrao.Image"), System.Drawing.Image)
        Me.tsbUsuarioPadrao.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbUsuarioPadrao.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.tsbUsuarioPadrao.Name = "tsbUsuarioPadrao"
        Me.tsbUsuarioPadrao.Size = New System.Drawing.Size(59, 51)
        Me.tsbUsuarioPadrao.Text = "U.Pa&drão"
        Me.tsbUsuarioPadrao.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 54)
        '
        'tsbOuvidoria
        '
        Me.tsbOuvidoria.Image = CType(resources.GetObject("tsbOuvidoria.Image"), System.Drawing.Image)
        Me.tsbOuvidoria.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbOuvidoria.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbOuvidoria.Name = "tsbOuvidoria"
        Me.tsbOuvidoria.Size = New System.Drawing.Size(63, 51)
        Me.tsbOuvidoria.Text = "Ou&vidoria"
        Me.tsbOuvidoria.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 54)
        '
        'tsbRelatorio
        '
        Me.tsbRelatorio.Image = CType(resources.GetObject("tsbRelatorio.Image"), System.Drawing.Image)
        Me.tsbRelatorio.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbRelatorio.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRelatorio.Name = "tsbRelatorio"
        Me.tsbRelatorio.Size = New System.Drawing.Size(57, 51)
        Me.tsbRelatorio.Text = "&Imprimir"
        Me.tsbRelatorio.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 54)
        '
        'tsbFechar
        '
        Me.tsbFechar.AutoToolTip = False
        Me.tsbFechar.Image = My.Resources.Resources.home
        Me.tsbFechar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbFechar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbFechar.Name = "tsbFechar"
        Me.tsbFechar.Size = New System.Drawing.Size(46, 51)
        Me.tsbFechar.Text = "&Fechar"
        Me.tsbFechar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tspMenuInferior
        '
        Me.tspMenuInferior.BackColor = System.Drawing.SystemColors.Control
        Me.tspMenuInferior.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.tspMenuInferior.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbEncaminhar, Me.ToolStripSeparator6, Me.tsbConclusao, Me.tstbTxtSetor, Me.ToolStripLabel1, Me.ToolStripSeparator5, Me.tsbAtender, Me.ToolStripSeparator7, Me.tsbAdiamento, Me.ToolStripSeparator9, Me.tsbElogios, Me.tsbDenuncias, Me.tsbSugestoes})
        Me.tspMenuInferior.Location = New System.Drawing.Point(0, 537)
        Me.tspMenuInferior.Name = "tspMenuInferior"
        Me.tspMenuInferior.ShowItemToolTips = False
        Me.tspMenuInferior.Size = New System.Drawing.Size(1170, 25)
        Me.tspMenuInferior.TabIndex = 15
        Me.tspMenuInferior.Text = "Menu Inferior"
        '
        'tsbEncaminhar
        '
        Me.tsbEncaminhar.Image = CType(resources.GetObject("tsbEncaminhar.Image"), System.Drawing.Image)
        Me.tsbEncaminhar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbEncaminhar.Name = "tsbEncaminhar"
        Me.tsbEncaminhar.Size = New System.Drawing.Size(90, 22)
        Me.tsbEncaminhar.Text = "Encaminhar"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'tsbConclusao
        '
        Me.tsbConclusao.Image = My.Resources.Resources.ok_min
        Me.tsbConclusao.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbConclusao.Name = "tsbConclusao"
        Me.tsbConclusao.Size = New System.Drawing.Size(83, 22)
        Me.tsbConclusao.Text = "Conclusão"
        '
        'tstbTxtSetor
        '
        Me.tstbTxtSetor.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tstbTxtSetor.BackColor = System.Drawing.SystemColors.Info
        Me.tstbTxtSetor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tstbTxtSetor.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tstbTxtSetor.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tstbTxtSetor.Name = "tstbTxtSetor"
        Me.tstbTxtSetor.ReadOnly = True
        Me.tstbTxtSetor.Size = New System.Drawing.Size(200, 25)
        Me.tstbTxtSetor.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(37, 22)
        Me.ToolStripLabel1.Text = "Setor:"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'tsbAtender
        '
        Me.tsbAtender.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbAtender.Image = CType(resources.GetObject("tsbAtender.Image"), System.Drawing.Image)
        Me.tsbAtender.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAtender.Name = "tsbAtender"
        Me.tsbAtender.Size = New System.Drawing.Size(69, 22)
        Me.tsbAtender.Text = "Atender"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 25)
        '
        'tsbAdiamento
        '
        Me.tsbAdiamento.Image = CType(resources.GetObject("tsbAdiamento.Image"), System.Drawing.Image)
        Me.tsbAdiamento.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAdiamento.Name = "tsbAdiamento"
        Me.tsbAdiamento.Size = New System.Drawing.Size(86, 22)
        Me.tsbAdiamento.Text = "Adiamento"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 25)
        '
        'tsbElogios
        '
        Me.tsbElogios.Image = CType(resources.GetObject("tsbElogios.Image"), System.Drawing.Image)
        Me.tsbElogios.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbElogios.Name = "tsbElogios"
        Me.tsbElogios.Size = New System.Drawing.Size(65, 22)
        Me.tsbElogios.Text = "Elogios"
        '
        'tsbDenuncias
        '
        Me.tsbDenuncias.Image = CType(resources.GetObject("tsbDenuncias.Image"), System.Drawing.Image)
        Me.tsbDenuncias.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDenuncias.Name = "tsbDenuncias"
        Me.tsbDenuncias.Size = New System.Drawing.Size(82, 22)
        Me.tsbDenuncias.Text = "Denúncias"
        '
        'tsbSugestoes
        '
        Me.tsbSugestoes.Image = CType(resources.GetObject("tsbSugestoes.Image"), System.Drawing.Image)
        Me.tsbSugestoes.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSugestoes.Name = "tsbSugestoes"
        Me.tsbSugestoes.Size = New System.Drawing.Size(80, 22)
        Me.tsbSugestoes.Text = "Sugestões"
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
        Me.imglistStatus.Images.SetKeyName(6, "06.png")
        Me.imglistStatus.Images.SetKeyName(7, "09.png")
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
        Me.SplitContainer1.Panel2.Controls.Add(Me.pnlLegendas)
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBox2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBox1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.dtgResultado)
        Me.SplitContainer1.Size = New System.Drawing.Size(1170, 483)
        Me.SplitContainer1.SplitterDistance = 148
        Me.SplitContainer1.SplitterWidth = 5
        Me.SplitContainer1.TabIndex = 16
        '
        'lnkDesmarcar
        '
        Me.lnkDesmarcar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lnkDesmarcar.AutoSize = True
        Me.lnkDesmarcar.Location = New System.Drawing.Point(12, 379)
        Me.lnkDesmarcar.Name = "lnkDesmarcar"
        Me.lnkDesmarcar.Size = New System.Drawing.Size(96, 15)
        Me.lnkDesmarcar.TabIndex = 4
        Me.lnkDesmarcar.TabStop = True
        Me.lnkDesmarcar.Text = "Desmarcar todos"
        '
        'lnkMarcar
        '
        Me.lnkMarcar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lnkMarcar.AutoSize = True
        Me.lnkMarcar.Location = New System.Drawing.Point(12, 355)
        Me.lnkMarcar.Name = "lnkMarcar"
        Me.lnkMarcar.Size = New System.Drawing.Size(77, 15)
        Me.lnkMarcar.TabIndex = 3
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
        Me.lvFiltro.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvFiltro.FullRowSelect = True
        Me.lvFiltro.Location = New System.Drawing.Point(3, 3)
        Me.lvFiltro.Name = "lvFiltro"
        Me.lvFiltro.Size = New System.Drawing.Size(142, 349)
        Me.lvFiltro.TabIndex = 2
        Me.lvFiltro.UseCompatibleStateImageBehavior = False
        Me.lvFiltro.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Filtros"
        Me.ColumnHeader1.Width = 121
        '
        'pnlLegendas
        '
        Me.pnlLegendas.BackColor = System.Drawing.SystemColors.Control
        Me.pnlLegendas.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlLegendas.Location = New System.Drawing.Point(0, 404)
        Me.pnlLegendas.Name = "pnlLegendas"
        Me.pnlLegendas.Size = New System.Drawing.Size(1017, 79)
        Me.pnlLegendas.TabIndex = 13
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.chkFiltrarData)
        Me.GroupBox2.Controls.Add(Me.DateTimePicker2)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.DateTimePicker1)
        Me.GroupBox2.Controls.Add(Me.rbDataConclusao)
        Me.GroupBox2.Controls.Add(Me.rbDataSolicitacao)
        Me.GroupBox2.Enabled = False
        Me.GroupBox2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(688, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(15, 3, 15, 7)
        Me.GroupBox2.Size = New System.Drawing.Size(326, 55)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        '
        'chkFiltrarData
        '
        Me.chkFiltrarData.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkFiltrarData.AutoSize = True
        Me.chkFiltrarData.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFiltrarData.Location = New System.Drawing.Point(11, 0)
        Me.chkFiltrarData.Name = "chkFiltrarData"
        Me.chkFiltrarData.Size = New System.Drawing.Size(128, 19)
        Me.chkFiltrarData.TabIndex = 0
        Me.chkFiltrarData.Text = "Filtrar por data de:"
        Me.chkFiltrarData.UseVisualStyleBackColor = True
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker2.Location = New System.Drawing.Point(175, 22)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(95, 23)
        Me.DateTimePicker2.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(146, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(23, 15)
        Me.Label2.TabIndex = 5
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
        Me.DateTimePicker1.TabIndex = 4
        '
        'rbDataConclusao
        '
        Me.rbDataConclusao.AutoSize = True
        Me.rbDataConclusao.Location = New System.Drawing.Point(215, -2)
        Me.rbDataConclusao.Name = "rbDataConclusao"
        Me.rbDataConclusao.Size = New System.Drawing.Size(80, 19)
        Me.rbDataConclusao.TabIndex = 2
        Me.rbDataConclusao.Text = "Conclusão"
        Me.rbDataConclusao.UseVisualStyleBackColor = True
        '
        'rbDataSolicitacao
        '
        Me.rbDataSolicitacao.AutoSize = True
        Me.rbDataSolicitacao.Checked = True
        Me.rbDataSolicitacao.Location = New System.Drawing.Point(145, -2)
        Me.rbDataSolicitacao.Name = "rbDataSolicitacao"
        Me.rbDataSolicitacao.Size = New System.Drawing.Size(70, 19)
        Me.rbDataSolicitacao.TabIndex = 1
        Me.rbDataSolicitacao.TabStop = True
        Me.rbDataSolicitacao.Text = "Inclusão"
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
        Me.GroupBox1.Size = New System.Drawing.Size(679, 55)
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
        Me.txtCriterios.Size = New System.Drawing.Size(643, 23)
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
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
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
        Me.dtgResultado.Size = New System.Drawing.Size(1011, 340)
        Me.dtgResultado.TabIndex = 1
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'frmControleOuvidoria
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(1170, 562)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.tspMenuInferior)
        Me.Controls.Add(Me.tspMenuSuperior)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.KeyPreview = True
        Me.Name = "frmControleOuvidoria"
        Me.Text = "Controle de Ouvidoria"
        Me.tspMenuSuperior.ResumeLayout(False)
        Me.tspMenuSuperior.PerformLayout()
        Me.tspMenuInferior.ResumeLayout(False)
        Me.tspMenuInferior.PerformLayout()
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
    Friend WithEvents tspMenuSuperior As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbLocalOrigem As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSetor As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbUsuario As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbOuvidoria As System.Windows.Forms.ToolStripButton
    Friend WithEvents imglistStatus As System.Windows.Forms.ImageList
    Friend WithEvents tsbPesquisa As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbLimparPesquisa As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbFechar As System.Windows.Forms.ToolStripButton
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents lnkDesmarcar As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkMarcar As System.Windows.Forms.LinkLabel
    Friend WithEvents lvFiltro As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents pnlLegendas As System.Windows.Forms.Panel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents rbDataConclusao As System.Windows.Forms.RadioButton
    Friend WithEvents rbDataSolicitacao As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtCriterios As System.Windows.Forms.TextBox
    Private WithEvents dtgResultado As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbEncaminhar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbConclusao As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbAtender As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tstbTxtSetor As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tspMenuInferior As System.Windows.Forms.ToolStrip
    Friend WithEvents chkFiltrarData As System.Windows.Forms.CheckBox
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbAdiamento As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbUsuarioPadrao As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbRelatorio As System.Windows.Forms.ToolStripButton
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents tsbElogios As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbDenuncias As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSugestoes As System.Windows.Forms.ToolStripButton
End Class
