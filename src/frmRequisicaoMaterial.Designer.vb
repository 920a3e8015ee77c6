<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRequisicaoMaterial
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRequisicaoMaterial))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btNovo = New System.Windows.Forms.ToolStripButton()
        Me.btSalvar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btInutilizar = New System.Windows.Forms.ToolStripButton()
        Me.btPesqInutilizacao = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btPesquisar = New System.Windows.Forms.ToolStripButton()
        Me.btEmail = New System.Windows.Forms.ToolStripButton()
        Me.btImprimir = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btFechar = New System.Windows.Forms.ToolStripButton()
        Me.imgList = New System.Windows.Forms.ImageList(Me.components)
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.lblStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblStatusDescr = New System.Windows.Forms.ToolStripStatusLabel()
        Me.grpPrincipal = New System.Windows.Forms.GroupBox()
        Me.txtSolicitante = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtSubProtocolo = New System.Windows.Forms.TextBox()
        Me.txtProtocolo = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btLimparPesqSetor = New System.Windows.Forms.Button()
        Me.btPesqSetor = New System.Windows.Forms.Button()
        Me.txtRecebedor = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtRequisitante = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cmbCentroCusto = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtDescrSetor = New System.Windows.Forms.TextBox()
        Me.txtCodigoSetor = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtSubOrdem = New System.Windows.Forms.TextBox()
        Me.txtOrdem = New System.Windows.Forms.TextBox()
        Me.txtDescrOrdem = New System.Windows.Forms.TextBox()
        Me.btLimparPesquisarOrdem = New System.Windows.Forms.Button()
        Me.btPesquisarOrdem = New System.Windows.Forms.Button()
        Me.txtCodigoOrdem = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtDataRequisicao = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtCodigo = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.grpMaterial = New System.Windows.Forms.GroupBox()
        Me.txtTotalItens = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.labelSelNenhum = New System.Windows.Forms.LinkLabel()
        Me.lvMaterial = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.labelSelTodos = New System.Windows.Forms.LinkLabel()
        Me.txtCodigoMat = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtTipoUC = New System.Windows.Forms.TextBox()
        Me.txtDescrMat = New System.Windows.Forms.TextBox()
        Me.btExcluirTudo = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.btDelMaterial = New System.Windows.Forms.Button()
        Me.txtQuantRequisitada = New System.Windows.Forms.TextBox()
        Me.btAddMaterial = New System.Windows.Forms.Button()
        Me.txtQtdeEmEstoque = New System.Windows.Forms.TextBox()
        Me.btLimparPesquisaMaterial = New System.Windows.Forms.Button()
        Me.btLocalizarMaterial = New System.Windows.Forms.Button()
        Me.txtCodigoPrincipal = New System.Windows.Forms.TextBox()
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.grpPrincipal.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.grpMaterial.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btNovo, Me.btSalvar, Me.ToolStripSeparator2, Me.btInutilizar, Me.btPesqInutilizacao, Me.ToolStripSeparator1, Me.btPesquisar, Me.btEmail, Me.btImprimir, Me.ToolStripSeparator3, Me.btFechar})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(627, 54)
        Me.ToolStrip1.TabIndex = 2
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btNovo
        '
        Me.btNovo.Image = CType(resources.GetObject("btNovo.Image"), System.Drawing.Image)
        Me.btNovo.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btNovo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btNovo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btNovo.Name = "btNovo"
        Me.btNovo.Size = New System.Drawing.Size(40, 51)
        Me.btNovo.Text = "&Novo"
        Me.btNovo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btNovo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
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
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 54)
        '
        'btInutilizar
        '
        Me.btInutilizar.Image = CType(resources.GetObject("btInutilizar.Image"), System.Drawing.Image)
        Me.btInutilizar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btInutilizar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btInutilizar.Name = "btInutilizar"
        Me.btInutilizar.Size = New System.Drawing.Size(56, 51)
        Me.btInutilizar.Text = "&Inutilizar"
        Me.btInutilizar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btPesqInutilizacao
        '
        Me.btPesqInutilizacao.Enabled = False
        Me.btPesqInutilizacao.Image = CType(resources.GetObject("btPesqInutilizacao.Image"), System.Drawing.Image)
        Me.btPesqInutilizacao.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btPesqInutilizacao.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btPesqInutilizacao.Name = "btPesqInutilizacao"
        Me.btPesqInutilizacao.Size = New System.Drawing.Size(62, 51)
        Me.btPesqInutilizacao.Text = "&Hist. Inut."
        Me.btPesqInutilizacao.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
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
        Me.btPesquisar.Text = "&Pesquisar"
        Me.btPesquisar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btEmail
        '
        Me.btEmail.Image = CType(resources.GetObject("btEmail.Image"), System.Drawing.Image)
        Me.btEmail.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btEmail.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btEmail.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btEmail.Name = "btEmail"
        Me.btEmail.Size = New System.Drawing.Size(53, 51)
        Me.btEmail.Text = "&Solicitar"
        Me.btEmail.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btEmail.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btImprimir
        '
        Me.btImprimir.Image = CType(resources.GetObject("btImprimir.Image"), System.Drawing.Image)
        Me.btImprimir.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btImprimir.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btImprimir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btImprimir.Name = "btImprimir"
        Me.btImprimir.Size = New System.Drawing.Size(57, 51)
        Me.btImprimir.Text = "&Imprimir"
        Me.btImprimir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btImprimir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 54)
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
        'imgList
        '
        Me.imgList.ImageStream = CType(resources.GetObject("imgList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList.TransparentColor = System.Drawing.Color.Transparent
        Me.imgList.Images.SetKeyName(0, "info.png")
        Me.imgList.Images.SetKeyName(1, "accept.png")
        Me.imgList.Images.SetKeyName(2, "remove.png")
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblStatus, Me.lblStatusDescr})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 549)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(627, 22)
        Me.StatusStrip1.TabIndex = 5
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'lblStatus
        '
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(0, 17)
        '
        'lblStatusDescr
        '
        Me.lblStatusDescr.Name = "lblStatusDescr"
        Me.lblStatusDescr.Size = New System.Drawing.Size(0, 17)
        '
        'grpPrincipal
        '
        Me.grpPrincipal.Controls.Add(Me.txtSolicitante)
        Me.grpPrincipal.Controls.Add(Me.Label4)
        Me.grpPrincipal.Controls.Add(Me.txtSubProtocolo)
        Me.grpPrincipal.Controls.Add(Me.txtProtocolo)
        Me.grpPrincipal.Controls.Add(Me.Label3)
        Me.grpPrincipal.Controls.Add(Me.GroupBox2)
        Me.grpPrincipal.Controls.Add(Me.GroupBox5)
        Me.grpPrincipal.Controls.Add(Me.txtDataRequisicao)
        Me.grpPrincipal.Controls.Add(Me.Label2)
        Me.grpPrincipal.Controls.Add(Me.txtCodigo)
        Me.grpPrincipal.Controls.Add(Me.Label1)
        Me.grpPrincipal.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpPrincipal.Location = New System.Drawing.Point(12, 57)
        Me.grpPrincipal.Name = "grpPrincipal"
        Me.grpPrincipal.Size = New System.Drawing.Size(605, 283)
        Me.grpPrincipal.TabIndex = 0
        Me.grpPrincipal.TabStop = False
        Me.grpPrincipal.Text = "Dados da Requisição"
        '
        'txtSolicitante
        '
        Me.txtSolicitante.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSolicitante.Location = New System.Drawing.Point(89, 51)
        Me.txtSolicitante.Name = "txtSolicitante"
        Me.txtSolicitante.ReadOnly = True
        Me.txtSolicitante.Size = New System.Drawing.Size(497, 23)
        Me.txtSolicitante.TabIndex = 8
        Me.txtSolicitante.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(18, 54)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 15)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Solicitante:"
        '
        'txtSubProtocolo
        '
        Me.txtSubProtocolo.AccessibleDescription = "SubProtocolo"
        Me.txtSubProtocolo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSubProtocolo.Location = New System.Drawing.Point(551, 22)
        Me.txtSubProtocolo.Name = "txtSubProtocolo"
        Me.txtSubProtocolo.ReadOnly = True
        Me.txtSubProtocolo.Size = New System.Drawing.Size(35, 23)
        Me.txtSubProtocolo.TabIndex = 6
        Me.txtSubProtocolo.TabStop = False
        Me.txtSubProtocolo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtProtocolo
        '
        Me.txtProtocolo.AccessibleDescription = "Protocolo"
        Me.txtProtocolo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProtocolo.Location = New System.Drawing.Point(445, 22)
        Me.txtProtocolo.Name = "txtProtocolo"
        Me.txtProtocolo.ReadOnly = True
        Me.txtProtocolo.Size = New System.Drawing.Size(100, 23)
        Me.txtProtocolo.TabIndex = 5
        Me.txtProtocolo.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(377, 25)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(62, 15)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Protocolo:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btLimparPesqSetor)
        Me.GroupBox2.Controls.Add(Me.btPesqSetor)
        Me.GroupBox2.Controls.Add(Me.txtRecebedor)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.txtRequisitante)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.cmbCentroCusto)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.txtDescrSetor)
        Me.GroupBox2.Controls.Add(Me.txtCodigoSetor)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(6, 191)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(586, 82)
        Me.GroupBox2.TabIndex = 10
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Dados dos Responsáveis"
        '
        'btLimparPesqSetor
        '
        Me.btLimparPesqSetor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btLimparPesqSetor.Image = CType(resources.GetObject("btLimparPesqSetor.Image"), System.Drawing.Image)
        Me.btLimparPesqSetor.Location = New System.Drawing.Point(162, 19)
        Me.btLimparPesqSetor.Name = "btLimparPesqSetor"
        Me.btLimparPesqSetor.Size = New System.Drawing.Size(24, 24)
        Me.btLimparPesqSetor.TabIndex = 3
        Me.btLimparPesqSetor.TabStop = False
        Me.btLimparPesqSetor.UseVisualStyleBackColor = True
        '
        'btPesqSetor
        '
        Me.btPesqSetor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btPesqSetor.Image = CType(resources.GetObject("btPesqSetor.Image"), System.Drawing.Image)
        Me.btPesqSetor.Location = New System.Drawing.Point(139, 19)
        Me.btPesqSetor.Name = "btPesqSetor"
        Me.btPesqSetor.Size = New System.Drawing.Size(24, 24)
        Me.btPesqSetor.TabIndex = 2
        Me.btPesqSetor.TabStop = False
        Me.btPesqSetor.UseVisualStyleBackColor = True
        '
        'txtRecebedor
        '
        Me.txtRecebedor.AccessibleDescription = "Recebedor"
        Me.txtRecebedor.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRecebedor.Location = New System.Drawing.Point(409, 48)
        Me.txtRecebedor.MaxLength = 100
        Me.txtRecebedor.Name = "txtRecebedor"
        Me.txtRecebedor.Size = New System.Drawing.Size(171, 23)
        Me.txtRecebedor.TabIndex = 10
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(337, 51)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(66, 15)
        Me.Label16.TabIndex = 9
        Me.Label16.Text = "Recebedor:"
        '
        'txtRequisitante
        '
        Me.txtRequisitante.AccessibleDescription = "Requisitante"
        Me.txtRequisitante.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRequisitante.Location = New System.Drawing.Point(83, 49)
        Me.txtRequisitante.MaxLength = 100
        Me.txtRequisitante.Name = "txtRequisitante"
        Me.txtRequisitante.Size = New System.Drawing.Size(218, 23)
        Me.txtRequisitante.TabIndex = 8
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(2, 52)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(75, 15)
        Me.Label12.TabIndex = 7
        Me.Label12.Text = "Requisitante:"
        '
        'cmbCentroCusto
        '
        Me.cmbCentroCusto.AccessibleDescription = "Centro de Custos"
        Me.cmbCentroCusto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCentroCusto.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCentroCusto.FormattingEnabled = True
        Me.cmbCentroCusto.Location = New System.Drawing.Point(409, 19)
        Me.cmbCentroCusto.Name = "cmbCentroCusto"
        Me.cmbCentroCusto.Size = New System.Drawing.Size(171, 23)
        Me.cmbCentroCusto.TabIndex = 6
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(307, 25)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(96, 15)
        Me.Label11.TabIndex = 5
        Me.Label11.Text = "Centro de Custo:"
        '
        'txtDescrSetor
        '
        Me.txtDescrSetor.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescrSetor.Location = New System.Drawing.Point(192, 19)
        Me.txtDescrSetor.MaxLength = 100
        Me.txtDescrSetor.Name = "txtDescrSetor"
        Me.txtDescrSetor.ReadOnly = True
        Me.txtDescrSetor.Size = New System.Drawing.Size(109, 23)
        Me.txtDescrSetor.TabIndex = 4
        Me.txtDescrSetor.TabStop = False
        '
        'txtCodigoSetor
        '
        Me.txtCodigoSetor.AccessibleDescription = "Código do Setor"
        Me.txtCodigoSetor.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigoSetor.Location = New System.Drawing.Point(83, 19)
        Me.txtCodigoSetor.MaxLength = 5
        Me.txtCodigoSetor.Name = "txtCodigoSetor"
        Me.txtCodigoSetor.Size = New System.Drawing.Size(50, 23)
        Me.txtCodigoSetor.TabIndex = 1
        Me.txtCodigoSetor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(40, 21)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(37, 15)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Setor:"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label6)
        Me.GroupBox5.Controls.Add(Me.Label25)
        Me.GroupBox5.Controls.Add(Me.txtSubOrdem)
        Me.GroupBox5.Controls.Add(Me.txtOrdem)
        Me.GroupBox5.Controls.Add(Me.txtDescrOrdem)
        Me.GroupBox5.Controls.Add(Me.btLimparPesquisarOrdem)
        Me.GroupBox5.Controls.Add(Me.btPesquisarOrdem)
        Me.GroupBox5.Controls.Add(Me.txtCodigoOrdem)
        Me.GroupBox5.Controls.Add(Me.Label5)
        Me.GroupBox5.Location = New System.Drawing.Point(6, 80)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(586, 105)
        Me.GroupBox5.TabIndex = 9
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Ordem/Sub-Ordem"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(16, 54)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(61, 15)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Descrição:"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(192, 25)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(72, 15)
        Me.Label25.TabIndex = 6
        Me.Label25.Text = "Ordem/Sub:"
        '
        'txtSubOrdem
        '
        Me.txtSubOrdem.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSubOrdem.Location = New System.Drawing.Point(326, 22)
        Me.txtSubOrdem.MaxLength = 50
        Me.txtSubOrdem.Name = "txtSubOrdem"
        Me.txtSubOrdem.Size = New System.Drawing.Size(162, 23)
        Me.txtSubOrdem.TabIndex = 8
        '
        'txtOrdem
        '
        Me.txtOrdem.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOrdem.Location = New System.Drawing.Point(270, 22)
        Me.txtOrdem.MaxLength = 50
        Me.txtOrdem.Name = "txtOrdem"
        Me.txtOrdem.Size = New System.Drawing.Size(50, 23)
        Me.txtOrdem.TabIndex = 7
        '
        'txtDescrOrdem
        '
        Me.txtDescrOrdem.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescrOrdem.Location = New System.Drawing.Point(83, 51)
        Me.txtDescrOrdem.Multiline = True
        Me.txtDescrOrdem.Name = "txtDescrOrdem"
        Me.txtDescrOrdem.ReadOnly = True
        Me.txtDescrOrdem.Size = New System.Drawing.Size(497, 46)
        Me.txtDescrOrdem.TabIndex = 9
        Me.txtDescrOrdem.TabStop = False
        '
        'btLimparPesquisarOrdem
        '
        Me.btLimparPesquisarOrdem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btLimparPesquisarOrdem.Image = CType(resources.GetObject("btLimparPesquisarOrdem.Image"), System.Drawing.Image)
        Me.btLimparPesquisarOrdem.Location = New System.Drawing.Point(162, 21)
        Me.btLimparPesquisarOrdem.Name = "btLimparPesquisarOrdem"
        Me.btLimparPesquisarOrdem.Size = New System.Drawing.Size(24, 24)
        Me.btLimparPesquisarOrdem.TabIndex = 5
        Me.btLimparPesquisarOrdem.TabStop = False
        Me.btLimparPesquisarOrdem.UseVisualStyleBackColor = True
        '
        'btPesquisarOrdem
        '
        Me.btPesquisarOrdem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btPesquisarOrdem.Image = CType(resources.GetObject("btPesquisarOrdem.Image"), System.Drawing.Image)
        Me.btPesquisarOrdem.Location = New System.Drawing.Point(139, 21)
        Me.btPesquisarOrdem.Name = "btPesquisarOrdem"
        Me.btPesquisarOrdem.Size = New System.Drawing.Size(24, 24)
        Me.btPesquisarOrdem.TabIndex = 4
        Me.btPesquisarOrdem.TabStop = False
        Me.btPesquisarOrdem.UseVisualStyleBackColor = True
        '
        'txtCodigoOrdem
        '
        Me.txtCodigoOrdem.AccessibleDescription = "Código da Ordem"
        Me.txtCodigoOrdem.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigoOrdem.Location = New System.Drawing.Point(83, 22)
        Me.txtCodigoOrdem.Name = "txtCodigoOrdem"
        Me.txtCodigoOrdem.ReadOnly = True
        Me.txtCodigoOrdem.Size = New System.Drawing.Size(50, 23)
        Me.txtCodigoOrdem.TabIndex = 1
        Me.txtCodigoOrdem.TabStop = False
        Me.txtCodigoOrdem.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(28, 25)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(49, 15)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Código:"
        '
        'txtDataRequisicao
        '
        Me.txtDataRequisicao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDataRequisicao.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtDataRequisicao.Location = New System.Drawing.Point(261, 22)
        Me.txtDataRequisicao.Name = "txtDataRequisicao"
        Me.txtDataRequisicao.Size = New System.Drawing.Size(95, 23)
        Me.txtDataRequisicao.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(145, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(110, 15)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Data da Requisição:"
        '
        'txtCodigo
        '
        Me.txtCodigo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigo.Location = New System.Drawing.Point(89, 22)
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(50, 23)
        Me.txtCodigo.TabIndex = 1
        Me.txtCodigo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(29, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Número:"
        '
        'grpMaterial
        '
        Me.grpMaterial.Controls.Add(Me.txtTotalItens)
        Me.grpMaterial.Controls.Add(Me.Label15)
        Me.grpMaterial.Controls.Add(Me.labelSelNenhum)
        Me.grpMaterial.Controls.Add(Me.lvMaterial)
        Me.grpMaterial.Controls.Add(Me.labelSelTodos)
        Me.grpMaterial.Controls.Add(Me.txtCodigoMat)
        Me.grpMaterial.Controls.Add(Me.Label31)
        Me.grpMaterial.Controls.Add(Me.Label13)
        Me.grpMaterial.Controls.Add(Me.txtTipoUC)
        Me.grpMaterial.Controls.Add(Me.txtDescrMat)
        Me.grpMaterial.Controls.Add(Me.btExcluirTudo)
        Me.grpMaterial.Controls.Add(Me.Label14)
        Me.grpMaterial.Controls.Add(Me.btDelMaterial)
        Me.grpMaterial.Controls.Add(Me.txtQuantRequisitada)
        Me.grpMaterial.Controls.Add(Me.btAddMaterial)
        Me.grpMaterial.Controls.Add(Me.txtQtdeEmEstoque)
        Me.grpMaterial.Controls.Add(Me.btLimparPesquisaMaterial)
        Me.grpMaterial.Controls.Add(Me.btLocalizarMaterial)
        Me.grpMaterial.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpMaterial.Location = New System.Drawing.Point(12, 346)
        Me.grpMaterial.Name = "grpMaterial"
        Me.grpMaterial.Size = New System.Drawing.Size(605, 200)
        Me.grpMaterial.TabIndex = 1
        Me.grpMaterial.TabStop = False
        Me.grpMaterial.Text = "Relação de Materiais"
        '
        'txtTotalItens
        '
        Me.txtTotalItens.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTotalItens.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalItens.Location = New System.Drawing.Point(492, 171)
        Me.txtTotalItens.Name = "txtTotalItens"
        Me.txtTotalItens.ReadOnly = True
        Me.txtTotalItens.Size = New System.Drawing.Size(100, 23)
        Me.txtTotalItens.TabIndex = 77
        Me.txtTotalItens.TabStop = False
        Me.txtTotalItens.Text = "0"
        Me.txtTotalItens.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label15
        '
        Me.Label15.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(405, 174)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(81, 15)
        Me.Label15.TabIndex = 75
        Me.Label15.Text = "Total de Itens:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'labelSelNenhum
        '
        Me.labelSelNenhum.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.labelSelNenhum.AutoSize = True
        Me.labelSelNenhum.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelSelNenhum.Location = New System.Drawing.Point(109, 182)
        Me.labelSelNenhum.Name = "labelSelNenhum"
        Me.labelSelNenhum.Size = New System.Drawing.Size(54, 15)
        Me.labelSelNenhum.TabIndex = 84
        Me.labelSelNenhum.TabStop = True
        Me.labelSelNenhum.Text = "Nenhum"
        '
        'lvMaterial
        '
        Me.lvMaterial.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvMaterial.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader9, Me.ColumnHeader3, Me.ColumnHeader11})
        Me.lvMaterial.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvMaterial.FullRowSelect = True
        Me.lvMaterial.HideSelection = False
        Me.lvMaterial.Location = New System.Drawing.Point(6, 51)
        Me.lvMaterial.Name = "lvMaterial"
        Me.lvMaterial.Size = New System.Drawing.Size(588, 114)
        Me.lvMaterial.TabIndex = 76
        Me.lvMaterial.TabStop = False
        Me.lvMaterial.UseCompatibleStateImageBehavior = False
        Me.lvMaterial.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Código"
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Descrição"
        Me.ColumnHeader2.Width = 349
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Ud"
        Me.ColumnHeader9.Width = 30
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Quantidade"
        Me.ColumnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader3.Width = 120
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "Tipo"
        Me.ColumnHeader11.Width = 0
        '
        'labelSelTodos
        '
        Me.labelSelTodos.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.labelSelTodos.AutoSize = True
        Me.labelSelTodos.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelSelTodos.Location = New System.Drawing.Point(66, 182)
        Me.labelSelTodos.Name = "labelSelTodos"
        Me.labelSelTodos.Size = New System.Drawing.Size(40, 15)
        Me.labelSelTodos.TabIndex = 83
        Me.labelSelTodos.TabStop = True
        Me.labelSelTodos.Text = "Todos"
        '
        'txtCodigoMat
        '
        Me.txtCodigoMat.AccessibleDescription = "Código do Material"
        Me.txtCodigoMat.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigoMat.Location = New System.Drawing.Point(62, 22)
        Me.txtCodigoMat.Name = "txtCodigoMat"
        Me.txtCodigoMat.Size = New System.Drawing.Size(50, 23)
        Me.txtCodigoMat.TabIndex = 67
        Me.txtCodigoMat.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label31
        '
        Me.Label31.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(3, 182)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(61, 15)
        Me.Label31.TabIndex = 82
        Me.Label31.Text = "Selecionar"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(7, 26)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(49, 15)
        Me.Label13.TabIndex = 68
        Me.Label13.Text = "Código:"
        '
        'txtTipoUC
        '
        Me.txtTipoUC.Enabled = False
        Me.txtTipoUC.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTipoUC.Location = New System.Drawing.Point(369, 171)
        Me.txtTipoUC.Name = "txtTipoUC"
        Me.txtTipoUC.Size = New System.Drawing.Size(30, 23)
        Me.txtTipoUC.TabIndex = 81
        Me.txtTipoUC.Visible = False
        '
        'txtDescrMat
        '
        Me.txtDescrMat.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescrMat.Location = New System.Drawing.Point(171, 22)
        Me.txtDescrMat.Name = "txtDescrMat"
        Me.txtDescrMat.ReadOnly = True
        Me.txtDescrMat.Size = New System.Drawing.Size(191, 23)
        Me.txtDescrMat.TabIndex = 71
        Me.txtDescrMat.TabStop = False
        '
        'btExcluirTudo
        '
        Me.btExcluirTudo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btExcluirTudo.Image = CType(resources.GetObject("btExcluirTudo.Image"), System.Drawing.Image)
        Me.btExcluirTudo.Location = New System.Drawing.Point(570, 21)
        Me.btExcluirTudo.Name = "btExcluirTudo"
        Me.btExcluirTudo.Size = New System.Drawing.Size(24, 24)
        Me.btExcluirTudo.TabIndex = 80
        Me.btExcluirTudo.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(368, 26)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(36, 15)
        Me.Label14.TabIndex = 72
        Me.Label14.Text = "Qtde:"
        '
        'btDelMaterial
        '
        Me.btDelMaterial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btDelMaterial.Image = CType(resources.GetObject("btDelMaterial.Image"), System.Drawing.Image)
        Me.btDelMaterial.Location = New System.Drawing.Point(546, 21)
        Me.btDelMaterial.Name = "btDelMaterial"
        Me.btDelMaterial.Size = New System.Drawing.Size(24, 24)
        Me.btDelMaterial.TabIndex = 79
        Me.btDelMaterial.UseVisualStyleBackColor = True
        '
        'txtQuantRequisitada
        '
        Me.txtQuantRequisitada.AccessibleDescription = "Quantidade Requisitada"
        Me.txtQuantRequisitada.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQuantRequisitada.Location = New System.Drawing.Point(410, 22)
        Me.txtQuantRequisitada.Name = "txtQuantRequisitada"
        Me.txtQuantRequisitada.Size = New System.Drawing.Size(50, 23)
        Me.txtQuantRequisitada.TabIndex = 73
        Me.txtQuantRequisitada.Text = "0,00"
        Me.txtQuantRequisitada.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btAddMaterial
        '
        Me.btAddMaterial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btAddMaterial.Image = CType(resources.GetObject("btAddMaterial.Image"), System.Drawing.Image)
        Me.btAddMaterial.Location = New System.Drawing.Point(522, 21)
        Me.btAddMaterial.Name = "btAddMaterial"
        Me.btAddMaterial.Size = New System.Drawing.Size(24, 24)
        Me.btAddMaterial.TabIndex = 78
        Me.btAddMaterial.UseVisualStyleBackColor = True
        '
        'txtQtdeEmEstoque
        '
        Me.txtQtdeEmEstoque.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQtdeEmEstoque.Location = New System.Drawing.Point(466, 22)
        Me.txtQtdeEmEstoque.Name = "txtQtdeEmEstoque"
        Me.txtQtdeEmEstoque.ReadOnly = True
        Me.txtQtdeEmEstoque.Size = New System.Drawing.Size(50, 23)
        Me.txtQtdeEmEstoque.TabIndex = 74
        Me.txtQtdeEmEstoque.TabStop = False
        Me.txtQtdeEmEstoque.Text = "0,00"
        Me.txtQtdeEmEstoque.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btLimparPesquisaMaterial
        '
        Me.btLimparPesquisaMaterial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btLimparPesquisaMaterial.Image = CType(resources.GetObject("btLimparPesquisaMaterial.Image"), System.Drawing.Image)
        Me.btLimparPesquisaMaterial.Location = New System.Drawing.Point(141, 21)
        Me.btLimparPesquisaMaterial.Name = "btLimparPesquisaMaterial"
        Me.btLimparPesquisaMaterial.Size = New System.Drawing.Size(24, 24)
        Me.btLimparPesquisaMaterial.TabIndex = 70
        Me.btLimparPesquisaMaterial.TabStop = False
        Me.btLimparPesquisaMaterial.UseVisualStyleBackColor = True
        '
        'btLocalizarMaterial
        '
        Me.btLocalizarMaterial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btLocalizarMaterial.Image = CType(resources.GetObject("btLocalizarMaterial.Image"), System.Drawing.Image)
        Me.btLocalizarMaterial.Location = New System.Drawing.Point(118, 21)
        Me.btLocalizarMaterial.Name = "btLocalizarMaterial"
        Me.btLocalizarMaterial.Size = New System.Drawing.Size(24, 24)
        Me.btLocalizarMaterial.TabIndex = 69
        Me.btLocalizarMaterial.TabStop = False
        Me.btLocalizarMaterial.UseVisualStyleBackColor = True
        '
        'txtCodigoPrincipal
        '
        Me.txtCodigoPrincipal.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigoPrincipal.Location = New System.Drawing.Point(548, 12)
        Me.txtCodigoPrincipal.Name = "txtCodigoPrincipal"
        Me.txtCodigoPrincipal.ReadOnly = True
        Me.txtCodigoPrincipal.Size = New System.Drawing.Size(50, 23)
        Me.txtCodigoPrincipal.TabIndex = 7
        Me.txtCodigoPrincipal.TabStop = False
        Me.txtCodigoPrincipal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'frmRequisicaoMaterial
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(627, 571)
        Me.Controls.Add(Me.txtCodigoPrincipal)
        Me.Controls.Add(Me.grpMaterial)
        Me.Controls.Add(Me.grpPrincipal)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmRequisicaoMaterial"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Requisição de Materiais"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.grpPrincipal.ResumeLayout(False)
        Me.grpPrincipal.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.grpMaterial.ResumeLayout(False)
        Me.grpMaterial.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btNovo As System.Windows.Forms.ToolStripButton
    Friend WithEvents btSalvar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btInutilizar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btPesqInutilizacao As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btPesquisar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btImprimir As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btFechar As System.Windows.Forms.ToolStripButton
    Friend WithEvents imgList As System.Windows.Forms.ImageList
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents lblStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblStatusDescr As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents grpPrincipal As System.Windows.Forms.GroupBox
    Friend WithEvents txtSolicitante As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtSubProtocolo As System.Windows.Forms.TextBox
    Friend WithEvents txtProtocolo As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btLimparPesqSetor As System.Windows.Forms.Button
    Friend WithEvents btPesqSetor As System.Windows.Forms.Button
    Friend WithEvents txtRecebedor As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtRequisitante As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cmbCentroCusto As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtDescrSetor As System.Windows.Forms.TextBox
    Friend WithEvents txtCodigoSetor As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtSubOrdem As System.Windows.Forms.TextBox
    Friend WithEvents txtOrdem As System.Windows.Forms.TextBox
    Friend WithEvents txtDescrOrdem As System.Windows.Forms.TextBox
    Friend WithEvents btLimparPesquisarOrdem As System.Windows.Forms.Button
    Friend WithEvents btPesquisarOrdem As System.Windows.Forms.Button
    Friend WithEvents txtCodigoOrdem As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtDataRequisicao As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCodigo As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents grpMaterial As System.Windows.Forms.GroupBox
    Friend WithEvents txtTotalItens As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents labelSelNenhum As System.Windows.Forms.LinkLabel
    Friend WithEvents lvMaterial As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents labelSelTodos As System.Windows.Forms.LinkLabel
    Friend WithEvents txtCodigoMat As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtDescrMat As System.Windows.Forms.TextBox
    Friend WithEvents btExcluirTudo As System.Windows.Forms.Button
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents btDelMaterial As System.Windows.Forms.Button
    Friend WithEvents txtQuantRequisitada As System.Windows.Forms.TextBox
    Friend WithEvents btAddMaterial As System.Windows.Forms.Button
    Friend WithEvents txtQtdeEmEstoque As System.Windows.Forms.TextBox
    Friend WithEvents btLimparPesquisaMaterial As System.Windows.Forms.Button
    Friend WithEvents btLocalizarMaterial As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btEmail As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtTipoUC As System.Windows.Forms.TextBox
    Friend WithEvents txtCodigoPrincipal As System.Windows.Forms.TextBox
End Class
