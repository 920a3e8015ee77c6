Imports GemBox.Spreadsheet

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmGeraIndicadoresGerenciais
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run first. Until then every control field is Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

#Region " DECLARAÇÃO DE OBJETOS "

    '****** DATATABLES & DATAROWS ******
    Private dtbTabela As New DataTable
    ''' <summary>
    ''' Declared without New, so it is Nothing until code assigns a row to it.
    ''' </summary>
    Private dtwRegistros As DataRow
    ''' <summary>
    ''' Created with the form. Any tables added to it live as long as the form instance.
    ''' </summary>
    Private dtsDados As New DataSet
    '****** GEMBOX EXCELFILE ******
    Private iexcArquivo As New ExcelFile
    'Armazena Caminho CSV gerado
    Private istrCaminhoCsv As String = ""
    Private istrNomeArquivo As String = ""

#End Region

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Only on an explicit Dispose call. components stays Nothing when the designer added
            ' no component that needs it.
            If disposing AndAlso components IsNot Nothing Then
                ' Disposes every component the designer registered in the container, along with
                ' the form.
                components.Dispose()
            End If
        Finally
            ' In Finally so the base form is disposed even if disposing the component list throws.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGeraIndicadoresGerenciais))
        Me.tspMenuSuperior = New System.Windows.Forms.ToolStrip()
        Me.tsbSalvar = New System.Windows.Forms.ToolStripButton()
        Me.tssSeparador = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbProcessar = New System.Windows.Forms.ToolStripButton()
        Me.tsbExportar = New System.Windows.Forms.ToolStripButton()
        Me.tsbPesquisar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbFechar = New System.Windows.Forms.ToolStripButton()
        Me.pnlAux2 = New System.Windows.Forms.Panel()
        Me.dgwTabelaColunas = New System.Windows.Forms.DataGridView()
        Me.pnlAux1 = New System.Windows.Forms.Panel()
        Me.gbxParametros = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbMunicipio = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbTDist = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dtpDataFinal = New System.Windows.Forms.DateTimePicker()
        Me.dtpDataInicial = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.pnlAux3 = New System.Windows.Forms.Panel()
        Me.txtStatus = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblAux = New System.Windows.Forms.Label()
        Me.txtAte = New System.Windows.Forms.TextBox()
        Me.txtDe = New System.Windows.Forms.TextBox()
        Me.sfd = New System.Windows.Forms.FolderBrowserDialog()
        Me.Gbx_Tipos = New System.Windows.Forms.GroupBox()
        Me.Rbt_Tom_Sub = New System.Windows.Forms.RadioButton()
        Me.Rbt_Indger = New System.Windows.Forms.RadioButton()
        Me.tspMenuSuperior.SuspendLayout()
        Me.pnlAux2.SuspendLayout()
        CType(Me.dgwTabelaColunas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlAux1.SuspendLayout()
        Me.gbxParametros.SuspendLayout()
        Me.pnlAux3.SuspendLayout()
        Me.Gbx_Tipos.SuspendLayout()
        Me.SuspendLayout()
        '
        'tspMenuSuperior
        '
        Me.tspMenuSuperior.BackColor = System.Drawing.Color.Transparent
        Me.tspMenuSuperior.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.tspMenuSuperior.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSalvar, Me.tssSeparador, Me.tsbProcessar, Me.tsbExportar, Me.tsbPesquisar, Me.ToolStripSeparator1, Me.tsbFechar})
        Me.tspMenuSuperior.Location = New System.Drawing.Point(0, 0)
        Me.tspMenuSuperior.Name = "tspMenuSuperior"
        Me.tspMenuSuperior.Padding = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.tspMenuSuperior.Size = New System.Drawing.Size(794, 54)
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
        Me.tsbSalvar.Visible = False
        '
        'tssSeparador
        '
        Me.tssSeparador.Name = "tssSeparador"
        Me.tssSeparador.Size = New System.Drawing.Size(6, 54)
        Me.tssSeparador.Visible = False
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
        'tsbPesquisar
        '
        Me.tsbPesquisar.Enabled = False
        Me.tsbPesquisar.Image = My.Resources.Resources.search
        Me.tsbPesquisar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbPesquisar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPesquisar.Name = "tsbPesquisar"
        Me.tsbPesquisar.Size = New System.Drawing.Size(61, 51)
        Me.tsbPesquisar.Text = "&Pesquisar"
        Me.tsbPesquisar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbPesquisar.Visible = False
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 54)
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
        'pnlAux2
        '
        Me.pnlAux2.Controls.Add(Me.dgwTabelaColunas)
        Me.pnlAux2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlAux2.Location = New System.Drawing.Point(0, 117)
        Me.pnlAux2.Name = "pnlAux2"
        Me.pnlAux2.Size = New System.Drawing.Size(794, 422)
        Me.pnlAux2.TabIndex = 3
        '
        'dgwTabelaColunas
        '
        Me.dgwTabelaColunas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgwTabelaColunas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgwTabelaColunas.Location = New System.Drawing.Point(0, 0)
        Me.dgwTabelaColunas.Name = "dgwTabelaColunas"
        Me.dgwTabelaColunas.Size = New System.Drawing.Size(794, 422)
        Me.dgwTabelaColunas.TabIndex = 1
        '
        'pnlAux1
        '
        Me.pnlAux1.Controls.Add(Me.gbxParametros)
        Me.pnlAux1.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlAux1.Location = New System.Drawing.Point(0, 54)
        Me.pnlAux1.Name = "pnlAux1"
        Me.pnlAux1.Size = New System.Drawing.Size(794, 63)
        Me.pnlAux1.TabIndex = 2
        '
        'gbxParametros
        '
        Me.gbxParametros.Controls.Add(Me.Label5)
        Me.gbxParametros.Controls.Add(Me.cmbMunicipio)
        Me.gbxParametros.Controls.Add(Me.Label3)
        Me.gbxParametros.Controls.Add(Me.cmbTDist)
        Me.gbxParametros.Controls.Add(Me.Label1)
        Me.gbxParametros.Controls.Add(Me.dtpDataFinal)
        Me.gbxParametros.Controls.Add(Me.dtpDataInicial)
        Me.gbxParametros.Controls.Add(Me.Label4)
        Me.gbxParametros.Location = New System.Drawing.Point(9, 3)
        Me.gbxParametros.Name = "gbxParametros"
        Me.gbxParametros.Size = New System.Drawing.Size(781, 53)
        Me.gbxParametros.TabIndex = 0
        Me.gbxParametros.TabStop = False
        Me.gbxParametros.Text = "Parâmetros"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(6, 23)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 15)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Municipio:"
        '
        'cmbMunicipio
        '
        Me.cmbMunicipio.FormattingEnabled = True
        Me.cmbMunicipio.Location = New System.Drawing.Point(76, 21)
        Me.cmbMunicipio.Name = "cmbMunicipio"
        Me.cmbMunicipio.Size = New System.Drawing.Size(315, 21)
        Me.cmbMunicipio.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(397, 25)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(33, 15)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Dist.:"
        '
        'cmbTDist
        '
        Me.cmbTDist.FormattingEnabled = True
        Me.cmbTDist.Location = New System.Drawing.Point(430, 22)
        Me.cmbTDist.Name = "cmbTDist"
        Me.cmbTDist.Size = New System.Drawing.Size(121, 21)
        Me.cmbTDist.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(684, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(13, 15)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "a"
        '
        'dtpDataFinal
        '
        Me.dtpDataFinal.CustomFormat = "MM/yyyy"
        Me.dtpDataFinal.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpDataFinal.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDataFinal.Location = New System.Drawing.Point(697, 21)
        Me.dtpDataFinal.Name = "dtpDataFinal"
        Me.dtpDataFinal.ShowUpDown = True
        Me.dtpDataFinal.Size = New System.Drawing.Size(76, 23)
        Me.dtpDataFinal.TabIndex = 8
        '
        'dtpDataInicial
        '
        Me.dtpDataInicial.CustomFormat = "MM/yyyy"
        Me.dtpDataInicial.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpDataInicial.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDataInicial.Location = New System.Drawing.Point(608, 21)
        Me.dtpDataInicial.Name = "dtpDataInicial"
        Me.dtpDataInicial.ShowUpDown = True
        Me.dtpDataInicial.Size = New System.Drawing.Size(76, 23)
        Me.dtpDataInicial.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(557, 25)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(51, 15)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Período:"
        '
        'pnlAux3
        '
        Me.pnlAux3.Controls.Add(Me.txtStatus)
        Me.pnlAux3.Controls.Add(Me.Label2)
        Me.pnlAux3.Controls.Add(Me.lblAux)
        Me.pnlAux3.Controls.Add(Me.txtAte)
        Me.pnlAux3.Controls.Add(Me.txtDe)
        Me.pnlAux3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlAux3.Location = New System.Drawing.Point(0, 539)
        Me.pnlAux3.Name = "pnlAux3"
        Me.pnlAux3.Size = New System.Drawing.Size(794, 33)
        Me.pnlAux3.TabIndex = 70
        '
        'txtStatus
        '
        Me.txtStatus.Location = New System.Drawing.Point(4, 6)
        Me.txtStatus.Name = "txtStatus"
        Me.txtStatus.ReadOnly = True
        Me.txtStatus.Size = New System.Drawing.Size(609, 22)
        Me.txtStatus.TabIndex = 74
        Me.txtStatus.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(709, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(27, 13)
        Me.Label2.TabIndex = 73
        Me.Label2.Text = "Até:"
        '
        'lblAux
        '
        Me.lblAux.AutoSize = True
        Me.lblAux.Location = New System.Drawing.Point(618, 11)
        Me.lblAux.Name = "lblAux"
        Me.lblAux.Size = New System.Drawing.Size(24, 13)
        Me.lblAux.TabIndex = 72
        Me.lblAux.Text = "De:"
        '
        'txtAte
        '
        Me.txtAte.Location = New System.Drawing.Point(739, 6)
        Me.txtAte.Name = "txtAte"
        Me.txtAte.ReadOnly = True
        Me.txtAte.Size = New System.Drawing.Size(51, 22)
        Me.txtAte.TabIndex = 71
        Me.txtAte.TabStop = False
        Me.txtAte.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDe
        '
        Me.txtDe.Location = New System.Drawing.Point(648, 6)
        Me.txtDe.Name = "txtDe"
        Me.txtDe.ReadOnly = True
        Me.txtDe.Size = New System.Drawing.Size(51, 22)
        Me.txtDe.TabIndex = 70
        Me.txtDe.TabStop = False
        Me.txtDe.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'sfd
        '
        Me.sfd.Description = "Informe o caminho de exportação"
        '
        'Gbx_Tipos
        '
        Me.Gbx_Tipos.Controls.Add(Me.Rbt_Tom_Sub)
        Me.Gbx_Tipos.Controls.Add(Me.Rbt_Indger)
        Me.Gbx_Tipos.Location = New System.Drawing.Point(376, 2)
        Me.Gbx_Tipos.Name = "Gbx_Tipos"
        Me.Gbx_Tipos.Size = New System.Drawing.Size(212, 45)
        Me.Gbx_Tipos.TabIndex = 71
        Me.Gbx_Tipos.TabStop = False
        '
        'Rbt_Tom_Sub
        '
        Me.Rbt_Tom_Sub.AutoSize = True
        Me.Rbt_Tom_Sub.Checked = True
        Me.Rbt_Tom_Sub.Location = New System.Drawing.Point(87, 18)
        Me.Rbt_Tom_Sub.Name = "Rbt_Tom_Sub"
        Me.Rbt_Tom_Sub.Size = New System.Drawing.Size(113, 17)
        Me.Rbt_Tom_Sub.TabIndex = 1
        Me.Rbt_Tom_Sub.TabStop = True
        Me.Rbt_Tom_Sub.Text = "Tomada Subsídio"
        Me.Rbt_Tom_Sub.UseVisualStyleBackColor = True
        '
        'Rbt_Indger
        '
        Me.Rbt_Indger.AutoSize = True
        Me.Rbt_Indger.Location = New System.Drawing.Point(22, 18)
        Me.Rbt_Indger.Name = "Rbt_Indger"
        Me.Rbt_Indger.Size = New System.Drawing.Size(59, 17)
        Me.Rbt_Indger.TabIndex = 0
        Me.Rbt_Indger.Text = "Indger"
        Me.Rbt_Indger.UseVisualStyleBackColor = True
        '
        'frmGeraIndicadoresGerenciais
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(794, 572)
        Me.Controls.Add(Me.Gbx_Tipos)
        Me.Controls.Add(Me.pnlAux2)
        Me.Controls.Add(Me.pnlAux1)
        Me.Controls.Add(Me.tspMenuSuperior)
        Me.Controls.Add(Me.pnlAux3)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmGeraIndicadoresGerenciais"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Gera Indicadores Gerenciais"
        Me.tspMenuSuperior.ResumeLayout(False)
        Me.tspMenuSuperior.PerformLayout()
        Me.pnlAux2.ResumeLayout(False)
        CType(Me.dgwTabelaColunas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlAux1.ResumeLayout(False)
        Me.gbxParametros.ResumeLayout(False)
        Me.gbxParametros.PerformLayout()
        Me.pnlAux3.ResumeLayout(False)
        Me.pnlAux3.PerformLayout()
        Me.Gbx_Tipos.ResumeLayout(False)
        Me.Gbx_Tipos.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    ''' <summary>
    ''' The toolbar lists its buttons in this order. The save button, its separator and the search
    ''' button start hidden, so only process, export, a separator and close show at startup.
    ''' </summary>
    Friend WithEvents tspMenuSuperior As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbSalvar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tssSeparador As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbFechar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbProcessar As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' This image comes from the form's own resource file through resources.GetObject. The other
    ''' toolbar images come from My.Resources.
    ''' </summary>
    Friend WithEvents tsbExportar As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' Starts both disabled and hidden, so turning it visible alone still leaves it unclickable.
    ''' </summary>
    Friend WithEvents tsbPesquisar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Docking follows the reverse of the Controls.Add order. The bottom panel (33) and the toolbar
    ''' (54) dock first, then pnlAux1 (63). This panel fills the rest: 54 + 63 = 117 for its top,
    ''' and 572 - 117 - 33 = 422 for its height.
    ''' </summary>
    Friend WithEvents pnlAux2 As System.Windows.Forms.Panel
    ''' <summary>
    ''' The designer defines no columns for this grid, and it fills pnlAux2.
    ''' </summary>
    Friend WithEvents dgwTabelaColunas As System.Windows.Forms.DataGridView
    Friend WithEvents pnlAux1 As System.Windows.Forms.Panel
    Friend WithEvents gbxParametros As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    ''' <summary>
    ''' Shows only month and year, but Value still carries the day and time of day, which the
    ''' display hides.
    ''' </summary>
    Friend WithEvents dtpDataFinal As System.Windows.Forms.DateTimePicker
    ''' <summary>
    ''' Uses the same MM/yyyy format as dtpDataFinal and shows a spinner instead of a calendar
    ''' drop-down.
    ''' </summary>
    Friend WithEvents dtpDataInicial As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbTDist As System.Windows.Forms.ComboBox
    Friend WithEvents pnlAux3 As System.Windows.Forms.Panel
    ''' <summary>
    ''' Read-only with TabStop off, so keyboard tabbing skips it.
    ''' </summary>
    Friend WithEvents txtStatus As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblAux As System.Windows.Forms.Label
    ''' <summary>
    ''' Read-only and right-aligned. Like txtDe, tabbing skips it.
    ''' </summary>
    Friend WithEvents txtAte As System.Windows.Forms.TextBox
    Friend WithEvents txtDe As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbMunicipio As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    ''' <summary>
    ''' A folder picker, not a file dialog. Export writes into the chosen folder.
    ''' </summary>
    Friend WithEvents sfd As System.Windows.Forms.FolderBrowserDialog
    ''' <summary>
    ''' Not docked. Its location (376, 2) falls inside the 54-pixel toolbar band. It was added to
    ''' Controls first, so it draws in front of the toolbar.
    ''' </summary>
    Friend WithEvents Gbx_Tipos As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Checked at startup and grouped with Rbt_Indger in Gbx_Tipos, so the form opens with one
    ''' report type selected and clicking one clears the other.
    ''' </summary>
    Friend WithEvents Rbt_Tom_Sub As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Starts unchecked because Rbt_Tom_Sub is the default choice.
    ''' </summary>
    Friend WithEvents Rbt_Indger As System.Windows.Forms.RadioButton
End Class
