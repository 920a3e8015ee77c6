Partial Class frmRelatorioAnexo3QualidadeAtendimento
    Inherits System.Windows.Forms.Form

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRelatorioAnexo3QualidadeAtendimento))
        Me.sfd = New System.Windows.Forms.FolderBrowserDialog()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.dwgResultado = New System.Windows.Forms.DataGridView()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmbCidade = New System.Windows.Forms.ComboBox()
        Me.chkXmlAlteracao = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtSequencia = New System.Windows.Forms.TextBox()
        Me.chkModAneel = New System.Windows.Forms.CheckBox()
        Me.dtpMesAno = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.pgb = New System.Windows.Forms.ToolStripProgressBar()
        Me.tsslblPerc = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsslblInfo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStrip1 = New Modulos.ToolStripEx()
        Me.tsbProcessar = New System.Windows.Forms.ToolStripButton()
        Me.tsbPesquisar = New System.Windows.Forms.ToolStripButton()
        Me.tsbImprimir = New System.Windows.Forms.ToolStripButton()
        Me.separador1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbExportarXml = New System.Windows.Forms.ToolStripButton()
        Me.tsbExportar = New System.Windows.Forms.ToolStripButton()
        Me.btIasc = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbRessarcir = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbFechar = New System.Windows.Forms.ToolStripButton()
        Me.chk_IASC = New System.Windows.Forms.CheckBox()
        Me.Lbl_IASC_Ate = New System.Windows.Forms.Label()
        Me.dtp_IASC_MesAno_Fim = New System.Windows.Forms.DateTimePicker()
        Me.dtp_IASC_MesAno_Ini = New System.Windows.Forms.DateTimePicker()
        Me.Panel1.SuspendLayout()
        CType(Me.dwgResultado, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'sfd
        '
        Me.sfd.Description = "Informe o caminho de exportação"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.dwgResultado)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 57)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(949, 490)
        Me.Panel1.TabIndex = 2
        '
        'dwgResultado
        '
        Me.dwgResultado.AllowUserToAddRows = False
        Me.dwgResultado.AllowUserToDeleteRows = False
        Me.dwgResultado.AllowUserToResizeColumns = False
        Me.dwgResultado.AllowUserToResizeRows = False
        Me.dwgResultado.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me.dwgResultado.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dwgResultado.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dwgResultado.Location = New System.Drawing.Point(0, 0)
        Me.dwgResultado.MultiSelect = False
        Me.dwgResultado.Name = "dwgResultado"
        Me.dwgResultado.ReadOnly = True
        Me.dwgResultado.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dwgResultado.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dwgResultado.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dwgResultado.ShowCellErrors = False
        Me.dwgResultado.ShowCellToolTips = False
        Me.dwgResultado.ShowEditingIcon = False
        Me.dwgResultado.ShowRowErrors = False
        Me.dwgResultado.Size = New System.Drawing.Size(949, 490)
        Me.dwgResultado.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.GroupBox1)
        Me.Panel2.Controls.Add(Me.ToolStrip1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(949, 56)
        Me.Panel2.TabIndex = 3
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.dtp_IASC_MesAno_Fim)
        Me.GroupBox1.Controls.Add(Me.dtp_IASC_MesAno_Ini)
        Me.GroupBox1.Controls.Add(Me.cmbCidade)
        Me.GroupBox1.Controls.Add(Me.chkXmlAlteracao)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtSequencia)
        Me.GroupBox1.Controls.Add(Me.chkModAneel)
        Me.GroupBox1.Controls.Add(Me.dtpMesAno)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Lbl_IASC_Ate)
        Me.GroupBox1.Controls.Add(Me.chk_IASC)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Right
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(451, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(15, 3, 15, 7)
        Me.GroupBox1.Size = New System.Drawing.Size(498, 56)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Opções"
        '
        'cmbCidade
        '
        Me.cmbCidade.FormattingEnabled = True
        Me.cmbCidade.Location = New System.Drawing.Point(77, 30)
        Me.cmbCidade.Name = "cmbCidade"
        Me.cmbCidade.Size = New System.Drawing.Size(107, 23)
        Me.cmbCidade.TabIndex = 2
        '
        'chkXmlAlteracao
        '
        Me.chkXmlAlteracao.AutoSize = True
        Me.chkXmlAlteracao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkXmlAlteracao.Location = New System.Drawing.Point(267, 13)
        Me.chkXmlAlteracao.Name = "chkXmlAlteracao"
        Me.chkXmlAlteracao.Size = New System.Drawing.Size(103, 19)
        Me.chkXmlAlteracao.TabIndex = 4
        Me.chkXmlAlteracao.TabStop = False
        Me.chkXmlAlteracao.Text = "XML Alteração"
        Me.chkXmlAlteracao.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(188, 34)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 15)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Seq.:"
        '
        'txtSequencia
        '
        Me.txtSequencia.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSequencia.Location = New System.Drawing.Point(225, 30)
        Me.txtSequencia.MaxLength = 2
        Me.txtSequencia.Name = "txtSequencia"
        Me.txtSequencia.Size = New System.Drawing.Size(22, 23)
        Me.txtSequencia.TabIndex = 6
        Me.txtSequencia.TabStop = False
        Me.txtSequencia.Text = "01"
        '
        'chkModAneel
        '
        Me.chkModAneel.AutoSize = True
        Me.chkModAneel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkModAneel.Location = New System.Drawing.Point(156, 13)
        Me.chkModAneel.Name = "chkModAneel"
        Me.chkModAneel.Size = New System.Drawing.Size(100, 19)
        Me.chkModAneel.TabIndex = 3
        Me.chkModAneel.Text = "Modelo Aneel"
        Me.chkModAneel.UseVisualStyleBackColor = True
        '
        'dtpMesAno
        '
        Me.dtpMesAno.CustomFormat = "MM/yyyy"
        Me.dtpMesAno.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpMesAno.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpMesAno.Location = New System.Drawing.Point(10, 30)
        Me.dtpMesAno.Name = "dtpMesAno"
        Me.dtpMesAno.ShowUpDown = True
        Me.dtpMesAno.Size = New System.Drawing.Size(63, 23)
        Me.dtpMesAno.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(7, 15)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(133, 15)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Mês/Ano de Referência:"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pgb, Me.tsslblPerc, Me.tsslblInfo})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 547)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(949, 25)
        Me.StatusStrip1.TabIndex = 9
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'pgb
        '
        Me.pgb.Name = "pgb"
        Me.pgb.Size = New System.Drawing.Size(405, 19)
        '
        'tsslblPerc
        '
        Me.tsslblPerc.AutoSize = False
        Me.tsslblPerc.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.tsslblPerc.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsslblPerc.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsslblPerc.Margin = New System.Windows.Forms.Padding(2, 3, 0, 2)
        Me.tsslblPerc.Name = "tsslblPerc"
        Me.tsslblPerc.Size = New System.Drawing.Size(50, 20)
        Me.tsslblPerc.Text = "100%"
        '
        'tsslblInfo
        '
        Me.tsslblInfo.AutoSize = False
        Me.tsslblInfo.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.tsslblInfo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsslblInfo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsslblInfo.Margin = New System.Windows.Forms.Padding(10, 3, 0, 2)
        Me.tsslblInfo.Name = "tsslblInfo"
        Me.tsslblInfo.Size = New System.Drawing.Size(300, 20)
        Me.tsslblInfo.Text = "Processando"
        Me.tsslblInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbProcessar, Me.tsbPesquisar, Me.tsbImprimir, Me.separador1, Me.tsbExportarXml, Me.tsbExportar, Me.btIasc, Me.ToolStripSeparator1, Me.tsbRessarcir, Me.ToolStripSeparator2, Me.tsbFechar})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(439, 54)
        Me.ToolStrip1.TabIndex = 2
        Me.ToolStrip1.Text = "ToolStrip1"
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
        'tsbPesquisar
        '
        Me.tsbPesquisar.AutoToolTip = False
        Me.tsbPesquisar.Image = My.Resources.Resources.search
        Me.tsbPesquisar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbPesquisar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPesquisar.Name = "tsbPesquisar"
        Me.tsbPesquisar.Size = New System.Drawing.Size(61, 51)
        Me.tsbPesquisar.Text = "&Pesquisar"
        Me.tsbPesquisar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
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
        'separador1
        '
        Me.separador1.Name = "separador1"
        Me.separador1.Size = New System.Drawing.Size(6, 54)
        '
        'tsbExportarXml
        '
        Me.tsbExportarXml.Image = CType(resources.GetObject("tsbExportarXml.Image"), System.Drawing.Image)
        Me.tsbExportarXml.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbExportarXml.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbExportarXml.Name = "tsbExportarXml"
        Me.tsbExportarXml.Size = New System.Drawing.Size(36, 51)
        Me.tsbExportarXml.Text = "&XML"
        Me.tsbExportarXml.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbExportar
        '
        Me.tsbExportar.Image = CType(resources.GetObject("tsbExportar.Image"), System.Drawing.Image)
        Me.tsbExportar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbExportar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbExportar.Name = "tsbExportar"
        Me.tsbExportar.Size = New System.Drawing.Size(55, 51)
        Me.tsbExportar.Text = "&Exportar"
        Me.tsbExportar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btIasc
        '
        Me.btIasc.Image = CType(resources.GetObject("btIasc.Image"), System.Drawing.Image)
        Me.btIasc.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btIasc.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btIasc.Name = "btIasc"
        Me.btIasc.Size = New System.Drawing.Size(36, 51)
        Me.btIasc.Text = "&IASC"
        Me.btIasc.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 54)
        '
        'tsbRessarcir
        '
        Me.tsbRessarcir.Enabled = False
        Me.tsbRessarcir.Image = My.Resources.Resources.folder_process
        Me.tsbRessarcir.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbRessarcir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRessarcir.Name = "tsbRessarcir"
        Me.tsbRessarcir.Size = New System.Drawing.Size(57, 51)
        Me.tsbRessarcir.Text = "R&essarcir"
        Me.tsbRessarcir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 54)
        '
        'tsbFechar
        '
        Me.tsbFechar.Image = CType(resources.GetObject("tsbFechar.Image"), System.Drawing.Image)
        Me.tsbFechar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbFechar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbFechar.Name = "tsbFechar"
        Me.tsbFechar.Size = New System.Drawing.Size(46, 51)
        Me.tsbFechar.Text = "&Fechar"
        Me.tsbFechar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'chk_IASC
        '
        Me.chk_IASC.AutoSize = True
        Me.chk_IASC.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_IASC.Location = New System.Drawing.Point(267, 32)
        Me.chk_IASC.Name = "chk_IASC"
        Me.chk_IASC.Size = New System.Drawing.Size(51, 19)
        Me.chk_IASC.TabIndex = 7
        Me.chk_IASC.Text = "IASC"
        Me.chk_IASC.UseVisualStyleBackColor = True
        '
        'Lbl_IASC_Ate
        '
        Me.Lbl_IASC_Ate.AutoSize = True
        Me.Lbl_IASC_Ate.BackColor = System.Drawing.SystemColors.Control
        Me.Lbl_IASC_Ate.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_IASC_Ate.Location = New System.Drawing.Point(393, 32)
        Me.Lbl_IASC_Ate.Name = "Lbl_IASC_Ate"
        Me.Lbl_IASC_Ate.Size = New System.Drawing.Size(25, 15)
        Me.Lbl_IASC_Ate.TabIndex = 9
        Me.Lbl_IASC_Ate.Text = "Até"
        '
        'dtp_IASC_MesAno_Fim
        '
        Me.dtp_IASC_MesAno_Fim.CustomFormat = "MM/yyyy"
        Me.dtp_IASC_MesAno_Fim.Enabled = False
        Me.dtp_IASC_MesAno_Fim.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtp_IASC_MesAno_Fim.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp_IASC_MesAno_Fim.Location = New System.Drawing.Point(417, 28)
        Me.dtp_IASC_MesAno_Fim.Name = "dtp_IASC_MesAno_Fim"
        Me.dtp_IASC_MesAno_Fim.ShowUpDown = True
        Me.dtp_IASC_MesAno_Fim.Size = New System.Drawing.Size(76, 23)
        Me.dtp_IASC_MesAno_Fim.TabIndex = 10
        '
        'dtp_IASC_MesAno_Ini
        '
        Me.dtp_IASC_MesAno_Ini.CustomFormat = "MM/yyyy"
        Me.dtp_IASC_MesAno_Ini.Enabled = False
        Me.dtp_IASC_MesAno_Ini.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtp_IASC_MesAno_Ini.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp_IASC_MesAno_Ini.Location = New System.Drawing.Point(316, 28)
        Me.dtp_IASC_MesAno_Ini.Name = "dtp_IASC_MesAno_Ini"
        Me.dtp_IASC_MesAno_Ini.ShowUpDown = True
        Me.dtp_IASC_MesAno_Ini.Size = New System.Drawing.Size(76, 23)
        Me.dtp_IASC_MesAno_Ini.TabIndex = 8
        '
        'frmRelatorioAnexo3QualidadeAtendimento
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(949, 572)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRelatorioAnexo3QualidadeAtendimento"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Relatório da Qualidade do Atendimento Comercial"
        Me.Panel1.ResumeLayout(False)
        CType(Me.dwgResultado, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents sfd As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents dwgResultado As System.Windows.Forms.DataGridView
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip1 As Modulos.ToolStripEx
    Friend WithEvents tsbProcessar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbImprimir As System.Windows.Forms.ToolStripButton
    Friend WithEvents separador1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbExportar As System.Windows.Forms.ToolStripButton
End Class
