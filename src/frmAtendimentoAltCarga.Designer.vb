<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAtendimentoAltCarga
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
        Dim ChartArea4 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend4 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series7 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series8 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea5 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend5 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series9 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAtendimentoAltCarga))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btSalvar = New System.Windows.Forms.ToolStripButton()
        Me.btCancelar = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtConstanteKwh = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtLeituraKwh = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtTipoFaseMedidor = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtFaseMedidor = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtModeloMedidor = New System.Windows.Forms.TextBox()
        Me.txtNumeroMedidor = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.lvConsumos = New System.Windows.Forms.ListView()
        Me.colConsumosMesAno = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colConsumosFatura = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colConsumosKwhLido = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colConsumosKwhFaturado = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colConsumosDataLeitura = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colConsumosLeituraAtual = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colConsumosLeituraAnterior = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colConsumosDias = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.chtConsumo = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.chtDemanda = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.btn_LevantamentoCarga = New System.Windows.Forms.Button()
        Me.lvCarga = New System.Windows.Forms.ListView()
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.lvOS = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.btn_Adiciona_Historico = New System.Windows.Forms.Button()
        Me.txtHistorico = New System.Windows.Forms.TextBox()
        Me.lvHistorico = New System.Windows.Forms.ListView()
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.btPesquisar = New System.Windows.Forms.Button()
        Me.txtMeses = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtMenorConsumo = New System.Windows.Forms.TextBox()
        Me.txtMediaConsumo = New System.Windows.Forms.TextBox()
        Me.txtMaiorConsumo = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtCargaInstalada = New System.Windows.Forms.TextBox()
        Me.txtProtocolo = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.cmbTipoFase = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtKW = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtObs = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.btn_CarregaMotivoAfericacao = New System.Windows.Forms.Button()
        Me.cmbMotivo = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtSolicitante = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtMediakW = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtCodigoUC = New System.Windows.Forms.TextBox()
        Me.txtNome = New System.Windows.Forms.TextBox()
        Me.txtZLC = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtGrupo = New System.Windows.Forms.TextBox()
        Me.txtEndereco = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.txtCelular = New System.Windows.Forms.MaskedTextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtFax = New System.Windows.Forms.MaskedTextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtTelefone = New System.Windows.Forms.MaskedTextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtCodigoConsumidor = New System.Windows.Forms.TextBox()
        Me.ToolStrip1.SuspendLayout
        Me.GroupBox2.SuspendLayout
        Me.TabControl1.SuspendLayout
        Me.TabPage1.SuspendLayout
        Me.TabPage2.SuspendLayout
        CType(Me.chtConsumo,System.ComponentModel.ISupportInitialize).BeginInit
        Me.TabPage6.SuspendLayout
        CType(Me.chtDemanda,System.ComponentModel.ISupportInitialize).BeginInit
        Me.TabPage5.SuspendLayout
        Me.TabPage3.SuspendLayout
        Me.TabPage4.SuspendLayout
        Me.GroupBox3.SuspendLayout
        Me.GroupBox1.SuspendLayout
        Me.GroupBox5.SuspendLayout
        Me.SuspendLayout
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btSalvar, Me.btCancelar})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(794, 54)
        Me.ToolStrip1.TabIndex = 18
        Me.ToolStrip1.Text = "ToolStrip1"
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
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top  _
            Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.txtConstanteKwh)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.txtLeituraKwh)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.txtTipoFaseMedidor)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.txtFaseMedidor)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.txtModeloMedidor)
        Me.GroupBox2.Controls.Add(Me.txtNumeroMedidor)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(12, 237)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(770, 54)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = false
        Me.GroupBox2.Text = "Medidor"
        '
        'txtConstanteKwh
        '
        Me.txtConstanteKwh.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtConstanteKwh.Location = New System.Drawing.Point(740, 22)
        Me.txtConstanteKwh.Name = "txtConstanteKwh"
        Me.txtConstanteKwh.ReadOnly = true
        Me.txtConstanteKwh.Size = New System.Drawing.Size(20, 23)
        Me.txtConstanteKwh.TabIndex = 10
        Me.txtConstanteKwh.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.AutoSize = true
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label11.Location = New System.Drawing.Point(664, 25)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(70, 15)
        Me.Label11.TabIndex = 9
        Me.Label11.Text = "Const. Kwh:"
        '
        'txtLeituraKwh
        '
        Me.txtLeituraKwh.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtLeituraKwh.Location = New System.Drawing.Point(608, 22)
        Me.txtLeituraKwh.Name = "txtLeituraKwh"
        Me.txtLeituraKwh.ReadOnly = true
        Me.txtLeituraKwh.Size = New System.Drawing.Size(50, 23)
        Me.txtLeituraKwh.TabIndex = 8
        Me.txtLeituraKwh.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.AutoSize = true
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label10.Location = New System.Drawing.Point(544, 25)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(58, 15)
        Me.Label10.TabIndex = 7
        Me.Label10.Text = "Leit. Kwh:"
        '
        'txtTipoFaseMedidor
        '
        Me.txtTipoFaseMedidor.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top  _
            Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.txtTipoFaseMedidor.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtTipoFaseMedidor.Location = New System.Drawing.Point(458, 22)
        Me.txtTipoFaseMedidor.Name = "txtTipoFaseMedidor"
        Me.txtTipoFaseMedidor.ReadOnly = true
        Me.txtTipoFaseMedidor.Size = New System.Drawing.Size(79, 23)
        Me.txtTipoFaseMedidor.TabIndex = 6
        '
        'Label9
        '
        Me.Label9.AutoSize = true
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label9.Location = New System.Drawing.Point(376, 25)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(75, 15)
        Me.Label9.TabIndex = 5
        Me.Label9.Text = "Tipo de Fase:"
        '
        'txtFaseMedidor
        '
        Me.txtFaseMedidor.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtFaseMedidor.Location = New System.Drawing.Point(340, 22)
        Me.txtFaseMedidor.Name = "txtFaseMedidor"
        Me.txtFaseMedidor.ReadOnly = true
        Me.txtFaseMedidor.Size = New System.Drawing.Size(30, 23)
        Me.txtFaseMedidor.TabIndex = 4
        '
        'Label8
        '
        Me.Label8.AutoSize = true
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label8.Location = New System.Drawing.Point(301, 25)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(33, 15)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "Fase:"
        '
        'txtModeloMedidor
        '
        Me.txtModeloMedidor.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtModeloMedidor.Location = New System.Drawing.Point(195, 22)
        Me.txtModeloMedidor.Name = "txtModeloMedidor"
        Me.txtModeloMedidor.ReadOnly = true
        Me.txtModeloMedidor.Size = New System.Drawing.Size(100, 23)
        Me.txtModeloMedidor.TabIndex = 2
        '
        'txtNumeroMedidor
        '
        Me.txtNumeroMedidor.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtNumeroMedidor.Location = New System.Drawing.Point(82, 22)
        Me.txtNumeroMedidor.Name = "txtNumeroMedidor"
        Me.txtNumeroMedidor.ReadOnly = true
        Me.txtNumeroMedidor.Size = New System.Drawing.Size(107, 23)
        Me.txtNumeroMedidor.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.AutoSize = true
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label6.Location = New System.Drawing.Point(22, 25)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(54, 15)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Número:"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Location = New System.Drawing.Point(12, 416)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(591, 234)
        Me.TabControl1.TabIndex = 4
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.lvConsumos)
        Me.TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(583, 206)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Histórico de Leituras"
        Me.TabPage1.UseVisualStyleBackColor = true
        '
        'lvConsumos
        '
        Me.lvConsumos.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colConsumosMesAno, Me.colConsumosFatura, Me.colConsumosKwhLido, Me.colConsumosKwhFaturado, Me.colConsumosDataLeitura, Me.colConsumosLeituraAtual, Me.colConsumosLeituraAnterior, Me.colConsumosDias})
        Me.lvConsumos.FullRowSelect = true
        Me.lvConsumos.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvConsumos.HideSelection = false
        Me.lvConsumos.Location = New System.Drawing.Point(6, 3)
        Me.lvConsumos.Name = "lvConsumos"
        Me.lvConsumos.Size = New System.Drawing.Size(571, 197)
        Me.lvConsumos.TabIndex = 0
        Me.lvConsumos.UseCompatibleStateImageBehavior = false
        Me.lvConsumos.View = System.Windows.Forms.View.Details
        '
        'colConsumosMesAno
        '
        Me.colConsumosMesAno.Text = "Mês/Ano"
        Me.colConsumosMesAno.Width = 70
        '
        'colConsumosFatura
        '
        Me.colConsumosFatura.Text = "Fatura"
        Me.colConsumosFatura.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'colConsumosKwhLido
        '
        Me.colConsumosKwhLido.Text = "kWh Lido"
        Me.colConsumosKwhLido.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.colConsumosKwhLido.Width = 70
        '
        'colConsumosKwhFaturado
        '
        Me.colConsumosKwhFaturado.Text = "kWh Fat."
        Me.colConsumosKwhFaturado.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.colConsumosKwhFaturado.Width = 70
        '
        'colConsumosDataLeitura
        '
        Me.colConsumosDataLeitura.Text = "Data Leitura"
        Me.colConsumosDataLeitura.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.colConsumosDataLeitura.Width = 85
        '
        'colConsumosLeituraAtual
        '
        Me.colConsumosLeituraAtual.Text = "Leitura"
        Me.colConsumosLeituraAtual.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.colConsumosLeituraAtual.Width = 65
        '
        'colConsumosLeituraAnterior
        '
        Me.colConsumosLeituraAnterior.Text = "Leit. Ant."
        Me.colConsumosLeituraAnterior.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.colConsumosLeituraAnterior.Width = 65
        '
        'colConsumosDias
        '
        Me.colConsumosDias.Text = "Dias"
        Me.colConsumosDias.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.chtConsumo)
        Me.TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(583, 206)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Gráfico (kWh)"
        Me.TabPage2.UseVisualStyleBackColor = true
        '
        'chtConsumo
        '
        Me.chtConsumo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top  _
            Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        ChartArea4.Name = "ChartArea1"
        Me.chtConsumo.ChartAreas.Add(ChartArea4)
        Legend4.Name = "Legend1"
        Me.chtConsumo.Legends.Add(Legend4)
        Me.chtConsumo.Location = New System.Drawing.Point(3, 3)
        Me.chtConsumo.Name = "chtConsumo"
        Me.chtConsumo.Palette = System.Windows.Forms.DataVisualization.Charting.ChartColorPalette.Bright
        Series7.ChartArea = "ChartArea1"
        Series7.Legend = "Legend1"
        Series7.Name = "Consumo Faturado"
        Series8.ChartArea = "ChartArea1"
        Series8.Legend = "Legend1"
        Series8.Name = "Consumo Lido"
        Me.chtConsumo.Series.Add(Series7)
        Me.chtConsumo.Series.Add(Series8)
        Me.chtConsumo.Size = New System.Drawing.Size(574, 197)
        Me.chtConsumo.TabIndex = 0
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.chtDemanda)
        Me.TabPage6.Location = New System.Drawing.Point(4, 24)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(583, 206)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "Gráfico (kW)"
        Me.TabPage6.UseVisualStyleBackColor = true
        '
        'chtDemanda
        '
        ChartArea5.Name = "ChartArea1"
        Me.chtDemanda.ChartAreas.Add(ChartArea5)
        Legend5.Name = "Legend1"
        Me.chtDemanda.Legends.Add(Legend5)
        Me.chtDemanda.Location = New System.Drawing.Point(3, 3)
        Me.chtDemanda.Name = "chtDemanda"
        Series9.ChartArea = "ChartArea1"
        Series9.Legend = "Legend1"
        Series9.Name = "kW"
        Me.chtDemanda.Series.Add(Series9)
        Me.chtDemanda.Size = New System.Drawing.Size(577, 197)
        Me.chtDemanda.TabIndex = 0
        Me.chtDemanda.Text = "Chart1"
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.btn_LevantamentoCarga)
        Me.TabPage5.Controls.Add(Me.lvCarga)
        Me.TabPage5.Location = New System.Drawing.Point(4, 24)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(583, 206)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Carga Instalada"
        Me.TabPage5.UseVisualStyleBackColor = true
        '
        'btn_LevantamentoCarga
        '
        Me.btn_LevantamentoCarga.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top  _
            Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.btn_LevantamentoCarga.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.btn_LevantamentoCarga.Image = CType(resources.GetObject("btn_LevantamentoCarga.Image"),System.Drawing.Image)
        Me.btn_LevantamentoCarga.Location = New System.Drawing.Point(478, 175)
        Me.btn_LevantamentoCarga.Name = "btn_LevantamentoCarga"
        Me.btn_LevantamentoCarga.Size = New System.Drawing.Size(99, 25)
        Me.btn_LevantamentoCarga.TabIndex = 18
        Me.btn_LevantamentoCarga.Text = "Informar"
        Me.btn_LevantamentoCarga.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_LevantamentoCarga.UseVisualStyleBackColor = true
        '
        'lvCarga
        '
        Me.lvCarga.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader12})
        Me.lvCarga.FullRowSelect = true
        Me.lvCarga.Location = New System.Drawing.Point(3, 6)
        Me.lvCarga.MultiSelect = false
        Me.lvCarga.Name = "lvCarga"
        Me.lvCarga.Size = New System.Drawing.Size(574, 163)
        Me.lvCarga.TabIndex = 1
        Me.lvCarga.UseCompatibleStateImageBehavior = false
        Me.lvCarga.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Código"
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Descrição"
        Me.ColumnHeader10.Width = 300
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "Quantidade"
        Me.ColumnHeader11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader11.Width = 80
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "Potência"
        Me.ColumnHeader12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader12.Width = 100
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.lvOS)
        Me.TabPage3.Location = New System.Drawing.Point(4, 24)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(583, 206)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Solicitações Anteriores"
        Me.TabPage3.UseVisualStyleBackColor = true
        '
        'lvOS
        '
        Me.lvOS.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader7, Me.ColumnHeader6})
        Me.lvOS.FullRowSelect = true
        Me.lvOS.Location = New System.Drawing.Point(6, 3)
        Me.lvOS.MultiSelect = false
        Me.lvOS.Name = "lvOS"
        Me.lvOS.Size = New System.Drawing.Size(571, 197)
        Me.lvOS.TabIndex = 0
        Me.lvOS.UseCompatibleStateImageBehavior = false
        Me.lvOS.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Protocolo"
        Me.ColumnHeader1.Width = 100
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Data/Hora"
        Me.ColumnHeader2.Width = 100
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Descrição Motivo"
        Me.ColumnHeader7.Width = 255
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Histórico"
        Me.ColumnHeader6.Width = 300
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.btn_Adiciona_Historico)
        Me.TabPage4.Controls.Add(Me.txtHistorico)
        Me.TabPage4.Controls.Add(Me.lvHistorico)
        Me.TabPage4.Location = New System.Drawing.Point(4, 24)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(583, 206)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Histórico"
        Me.TabPage4.UseVisualStyleBackColor = true
        '
        'btn_Adiciona_Historico
        '
        Me.btn_Adiciona_Historico.Image = My.Resources.Resources.add1
        Me.btn_Adiciona_Historico.Location = New System.Drawing.Point(554, 6)
        Me.btn_Adiciona_Historico.Name = "btn_Adiciona_Historico"
        Me.btn_Adiciona_Historico.Size = New System.Drawing.Size(23, 23)
        Me.btn_Adiciona_Historico.TabIndex = 2
        Me.btn_Adiciona_Historico.UseVisualStyleBackColor = true
        '
        'txtHistorico
        '
        Me.txtHistorico.Location = New System.Drawing.Point(6, 6)
        Me.txtHistorico.Name = "txtHistorico"
        Me.txtHistorico.Size = New System.Drawing.Size(542, 23)
        Me.txtHistorico.TabIndex = 1
        '
        'lvHistorico
        '
        Me.lvHistorico.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3, Me.ColumnHeader8, Me.ColumnHeader4, Me.ColumnHeader5})
        Me.lvHistorico.FullRowSelect = true
        Me.lvHistorico.Location = New System.Drawing.Point(6, 35)
        Me.lvHistorico.MultiSelect = false
        Me.lvHistorico.Name = "lvHistorico"
        Me.lvHistorico.Size = New System.Drawing.Size(571, 165)
        Me.lvHistorico.TabIndex = 0
        Me.lvHistorico.UseCompatibleStateImageBehavior = false
        Me.lvHistorico.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Data/Hora"
        Me.ColumnHeader3.Width = 100
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Protocolo"
        Me.ColumnHeader8.Width = 100
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Histórico"
        Me.ColumnHeader4.Width = 340
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Usuário"
        Me.ColumnHeader5.Width = 100
        '
        'btPesquisar
        '
        Me.btPesquisar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top  _
            Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.btPesquisar.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.btPesquisar.Image = CType(resources.GetObject("btPesquisar.Image"),System.Drawing.Image)
        Me.btPesquisar.Location = New System.Drawing.Point(672, 615)
        Me.btPesquisar.Name = "btPesquisar"
        Me.btPesquisar.Size = New System.Drawing.Size(99, 25)
        Me.btPesquisar.TabIndex = 17
        Me.btPesquisar.Text = "Pesquisar"
        Me.btPesquisar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btPesquisar.UseVisualStyleBackColor = true
        '
        'txtMeses
        '
        Me.txtMeses.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top  _
            Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.txtMeses.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtMeses.Location = New System.Drawing.Point(722, 586)
        Me.txtMeses.Name = "txtMeses"
        Me.txtMeses.Size = New System.Drawing.Size(49, 23)
        Me.txtMeses.TabIndex = 16
        Me.txtMeses.Text = "12"
        Me.txtMeses.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label15
        '
        Me.Label15.AutoSize = true
        Me.Label15.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label15.Location = New System.Drawing.Point(609, 589)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(107, 15)
        Me.Label15.TabIndex = 15
        Me.Label15.Text = "Ciclos de Pesquisa:"
        '
        'txtMenorConsumo
        '
        Me.txtMenorConsumo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top  _
            Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.txtMenorConsumo.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtMenorConsumo.Location = New System.Drawing.Point(722, 499)
        Me.txtMenorConsumo.Name = "txtMenorConsumo"
        Me.txtMenorConsumo.ReadOnly = true
        Me.txtMenorConsumo.Size = New System.Drawing.Size(49, 23)
        Me.txtMenorConsumo.TabIndex = 10
        Me.txtMenorConsumo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtMediaConsumo
        '
        Me.txtMediaConsumo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top  _
            Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.txtMediaConsumo.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtMediaConsumo.Location = New System.Drawing.Point(722, 528)
        Me.txtMediaConsumo.Name = "txtMediaConsumo"
        Me.txtMediaConsumo.ReadOnly = true
        Me.txtMediaConsumo.Size = New System.Drawing.Size(49, 23)
        Me.txtMediaConsumo.TabIndex = 12
        Me.txtMediaConsumo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtMaiorConsumo
        '
        Me.txtMaiorConsumo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top  _
            Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.txtMaiorConsumo.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtMaiorConsumo.Location = New System.Drawing.Point(722, 470)
        Me.txtMaiorConsumo.Name = "txtMaiorConsumo"
        Me.txtMaiorConsumo.ReadOnly = true
        Me.txtMaiorConsumo.Size = New System.Drawing.Size(49, 23)
        Me.txtMaiorConsumo.TabIndex = 8
        Me.txtMaiorConsumo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.AutoSize = true
        Me.Label14.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label14.Location = New System.Drawing.Point(646, 531)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(70, 15)
        Me.Label14.TabIndex = 11
        Me.Label14.Text = "Média kWh:"
        '
        'Label13
        '
        Me.Label13.AutoSize = true
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label13.Location = New System.Drawing.Point(616, 502)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(100, 15)
        Me.Label13.TabIndex = 9
        Me.Label13.Text = "Menor Consumo:"
        '
        'Label12
        '
        Me.Label12.AutoSize = true
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label12.Location = New System.Drawing.Point(620, 473)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(96, 15)
        Me.Label12.TabIndex = 7
        Me.Label12.Text = "Maior Consumo:"
        '
        'Label17
        '
        Me.Label17.AutoSize = true
        Me.Label17.Location = New System.Drawing.Point(625, 443)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(91, 15)
        Me.Label17.TabIndex = 5
        Me.Label17.Text = "Carga Instalada:"
        '
        'txtCargaInstalada
        '
        Me.txtCargaInstalada.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top  _
            Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.txtCargaInstalada.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtCargaInstalada.Location = New System.Drawing.Point(722, 440)
        Me.txtCargaInstalada.Name = "txtCargaInstalada"
        Me.txtCargaInstalada.ReadOnly = true
        Me.txtCargaInstalada.Size = New System.Drawing.Size(49, 23)
        Me.txtCargaInstalada.TabIndex = 6
        Me.txtCargaInstalada.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtProtocolo
        '
        Me.txtProtocolo.Location = New System.Drawing.Point(682, 12)
        Me.txtProtocolo.Name = "txtProtocolo"
        Me.txtProtocolo.ReadOnly = true
        Me.txtProtocolo.Size = New System.Drawing.Size(100, 23)
        Me.txtProtocolo.TabIndex = 19
        Me.txtProtocolo.TabStop = false
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cmbTipoFase)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.txtKW)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.txtObs)
        Me.GroupBox3.Controls.Add(Me.Label20)
        Me.GroupBox3.Controls.Add(Me.btn_CarregaMotivoAfericacao)
        Me.GroupBox3.Controls.Add(Me.cmbMotivo)
        Me.GroupBox3.Controls.Add(Me.Label19)
        Me.GroupBox3.Controls.Add(Me.txtSolicitante)
        Me.GroupBox3.Controls.Add(Me.Label18)
        Me.GroupBox3.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(12, 297)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(770, 113)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = false
        Me.GroupBox3.Text = "Solicitação"
        '
        'cmbTipoFase
        '
        Me.cmbTipoFase.AccessibleDescription = "Tipo de Fase"
        Me.cmbTipoFase.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoFase.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmbTipoFase.FormattingEnabled = true
        Me.cmbTipoFase.Items.AddRange(New Object() {"Monofásico", "Bifásico", "Trifásico", "Grupo A"})
        Me.cmbTipoFase.Location = New System.Drawing.Point(219, 51)
        Me.cmbTipoFase.Name = "cmbTipoFase"
        Me.cmbTipoFase.Size = New System.Drawing.Size(125, 23)
        Me.cmbTipoFase.TabIndex = 8
        '
        'Label5
        '
        Me.Label5.AutoSize = true
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label5.Location = New System.Drawing.Point(137, 54)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(75, 15)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Tipo de Fase:"
        '
        'txtKW
        '
        Me.txtKW.AccessibleDescription = "kW de Aumento"
        Me.txtKW.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtKW.Location = New System.Drawing.Point(81, 51)
        Me.txtKW.Name = "txtKW"
        Me.txtKW.Size = New System.Drawing.Size(50, 23)
        Me.txtKW.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.AutoSize = true
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label4.Location = New System.Drawing.Point(6, 54)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(69, 15)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Carga (kW):"
        '
        'txtObs
        '
        Me.txtObs.AccessibleDescription = "Observação"
        Me.txtObs.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtObs.Location = New System.Drawing.Point(81, 80)
        Me.txtObs.Name = "txtObs"
        Me.txtObs.Size = New System.Drawing.Size(677, 23)
        Me.txtObs.TabIndex = 10
        '
        'Label20
        '
        Me.Label20.AutoSize = true
        Me.Label20.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label20.Location = New System.Drawing.Point(41, 83)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(34, 15)
        Me.Label20.TabIndex = 9
        Me.Label20.Text = "Obs.:"
        '
        'btn_CarregaMotivoAfericacao
        '
        Me.btn_CarregaMotivoAfericacao.Image = My.Resources.Resources._22
        Me.btn_CarregaMotivoAfericacao.Location = New System.Drawing.Point(737, 21)
        Me.btn_CarregaMotivoAfericacao.Name = "btn_CarregaMotivoAfericacao"
        Me.btn_CarregaMotivoAfericacao.Size = New System.Drawing.Size(23, 23)
        Me.btn_CarregaMotivoAfericacao.TabIndex = 4
        Me.btn_CarregaMotivoAfericacao.UseVisualStyleBackColor = true
        '
        'cmbMotivo
        '
        Me.cmbMotivo.AccessibleDescription = "Motivo da Solicitacao"
        Me.cmbMotivo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMotivo.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmbMotivo.FormattingEnabled = true
        Me.cmbMotivo.Location = New System.Drawing.Point(484, 22)
        Me.cmbMotivo.Name = "cmbMotivo"
        Me.cmbMotivo.Size = New System.Drawing.Size(247, 23)
        Me.cmbMotivo.TabIndex = 3
        '
        'Label19
        '
        Me.Label19.AutoSize = true
        Me.Label19.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label19.Location = New System.Drawing.Point(430, 25)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(48, 15)
        Me.Label19.TabIndex = 2
        Me.Label19.Text = "Motivo:"
        '
        'txtSolicitante
        '
        Me.txtSolicitante.AccessibleDescription = "Solicitante"
        Me.txtSolicitante.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtSolicitante.Location = New System.Drawing.Point(81, 22)
        Me.txtSolicitante.Name = "txtSolicitante"
        Me.txtSolicitante.Size = New System.Drawing.Size(343, 23)
        Me.txtSolicitante.TabIndex = 1
        '
        'Label18
        '
        Me.Label18.AutoSize = true
        Me.Label18.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label18.Location = New System.Drawing.Point(19, 25)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(56, 15)
        Me.Label18.TabIndex = 0
        Me.Label18.Text = "Feita por:"
        '
        'txtMediakW
        '
        Me.txtMediakW.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top  _
            Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.txtMediakW.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtMediakW.Location = New System.Drawing.Point(722, 557)
        Me.txtMediakW.Name = "txtMediakW"
        Me.txtMediakW.ReadOnly = true
        Me.txtMediakW.Size = New System.Drawing.Size(49, 23)
        Me.txtMediakW.TabIndex = 14
        Me.txtMediakW.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = true
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label3.Location = New System.Drawing.Point(653, 560)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(63, 15)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Média kW:"
        '
        'Label1
        '
        Me.Label1.AutoSize = true
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label1.Location = New System.Drawing.Point(27, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(49, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Código:"
        '
        'Label2
        '
        Me.Label2.AutoSize = true
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label2.Location = New System.Drawing.Point(245, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 15)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Nome:"
        '
        'txtCodigoUC
        '
        Me.txtCodigoUC.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtCodigoUC.Location = New System.Drawing.Point(82, 22)
        Me.txtCodigoUC.Name = "txtCodigoUC"
        Me.txtCodigoUC.ReadOnly = true
        Me.txtCodigoUC.Size = New System.Drawing.Size(50, 23)
        Me.txtCodigoUC.TabIndex = 1
        '
        'txtNome
        '
        Me.txtNome.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top  _
            Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.txtNome.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtNome.Location = New System.Drawing.Point(294, 22)
        Me.txtNome.Name = "txtNome"
        Me.txtNome.ReadOnly = true
        Me.txtNome.Size = New System.Drawing.Size(465, 23)
        Me.txtNome.TabIndex = 4
        '
        'txtZLC
        '
        Me.txtZLC.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtZLC.Location = New System.Drawing.Point(138, 22)
        Me.txtZLC.Name = "txtZLC"
        Me.txtZLC.ReadOnly = true
        Me.txtZLC.Size = New System.Drawing.Size(101, 23)
        Me.txtZLC.TabIndex = 2
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top  _
            Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.txtGrupo)
        Me.GroupBox1.Controls.Add(Me.txtEndereco)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.txtZLC)
        Me.GroupBox1.Controls.Add(Me.txtNome)
        Me.GroupBox1.Controls.Add(Me.txtCodigoUC)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(12, 57)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(770, 84)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = false
        Me.GroupBox1.Text = "Unidade Consumidora"
        '
        'Label21
        '
        Me.Label21.AutoSize = true
        Me.Label21.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label21.Location = New System.Drawing.Point(671, 54)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(43, 15)
        Me.Label21.TabIndex = 7
        Me.Label21.Text = "Grupo:"
        '
        'txtGrupo
        '
        Me.txtGrupo.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtGrupo.Location = New System.Drawing.Point(720, 51)
        Me.txtGrupo.Name = "txtGrupo"
        Me.txtGrupo.ReadOnly = true
        Me.txtGrupo.Size = New System.Drawing.Size(40, 23)
        Me.txtGrupo.TabIndex = 8
        Me.txtGrupo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtEndereco
        '
        Me.txtEndereco.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top  _
            Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.txtEndereco.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtEndereco.Location = New System.Drawing.Point(82, 51)
        Me.txtEndereco.Name = "txtEndereco"
        Me.txtEndereco.ReadOnly = true
        Me.txtEndereco.Size = New System.Drawing.Size(583, 23)
        Me.txtEndereco.TabIndex = 6
        '
        'Label7
        '
        Me.Label7.AutoSize = true
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label7.Location = New System.Drawing.Point(17, 54)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(59, 15)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "Endereço:"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.txtCelular)
        Me.GroupBox5.Controls.Add(Me.Label22)
        Me.GroupBox5.Controls.Add(Me.txtFax)
        Me.GroupBox5.Controls.Add(Me.Label23)
        Me.GroupBox5.Controls.Add(Me.txtTelefone)
        Me.GroupBox5.Controls.Add(Me.Label24)
        Me.GroupBox5.Controls.Add(Me.txtEmail)
        Me.GroupBox5.Controls.Add(Me.Label25)
        Me.GroupBox5.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(12, 147)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Padding = New System.Windows.Forms.Padding(15, 3, 15, 7)
        Me.GroupBox5.Size = New System.Drawing.Size(770, 84)
        Me.GroupBox5.TabIndex = 1
        Me.GroupBox5.TabStop = false
        Me.GroupBox5.Text = "Informações de Contato (Consumidor)"
        '
        'txtCelular
        '
        Me.txtCelular.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtCelular.Location = New System.Drawing.Point(236, 51)
        Me.txtCelular.Mask = "(##) ####-####"
        Me.txtCelular.Name = "txtCelular"
        Me.txtCelular.Size = New System.Drawing.Size(90, 23)
        Me.txtCelular.TabIndex = 5
        '
        'Label22
        '
        Me.Label22.AutoSize = true
        Me.Label22.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label22.Location = New System.Drawing.Point(186, 54)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(44, 15)
        Me.Label22.TabIndex = 4
        Me.Label22.Text = "Celular"
        '
        'txtFax
        '
        Me.txtFax.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtFax.Location = New System.Drawing.Point(375, 51)
        Me.txtFax.Mask = "(##) ####-####"
        Me.txtFax.Name = "txtFax"
        Me.txtFax.Size = New System.Drawing.Size(90, 23)
        Me.txtFax.TabIndex = 7
        '
        'Label23
        '
        Me.Label23.AutoSize = true
        Me.Label23.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label23.Location = New System.Drawing.Point(342, 54)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(28, 15)
        Me.Label23.TabIndex = 6
        Me.Label23.Text = "Fax:"
        '
        'txtTelefone
        '
        Me.txtTelefone.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtTelefone.Location = New System.Drawing.Point(80, 51)
        Me.txtTelefone.Mask = "(##) ####-####"
        Me.txtTelefone.Name = "txtTelefone"
        Me.txtTelefone.Size = New System.Drawing.Size(90, 23)
        Me.txtTelefone.TabIndex = 3
        '
        'Label24
        '
        Me.Label24.AutoSize = true
        Me.Label24.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label24.Location = New System.Drawing.Point(18, 54)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(54, 15)
        Me.Label24.TabIndex = 2
        Me.Label24.Text = "Telefone:"
        '
        'txtEmail
        '
        Me.txtEmail.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtEmail.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtEmail.Location = New System.Drawing.Point(80, 22)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(672, 23)
        Me.txtEmail.TabIndex = 1
        '
        'Label25
        '
        Me.Label25.AutoSize = true
        Me.Label25.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label25.Location = New System.Drawing.Point(35, 25)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(39, 15)
        Me.Label25.TabIndex = 0
        Me.Label25.Text = "Email:"
        '
        'txtCodigoConsumidor
        '
        Me.txtCodigoConsumidor.Location = New System.Drawing.Point(626, 12)
        Me.txtCodigoConsumidor.Name = "txtCodigoConsumidor"
        Me.txtCodigoConsumidor.ReadOnly = true
        Me.txtCodigoConsumidor.Size = New System.Drawing.Size(50, 23)
        Me.txtCodigoConsumidor.TabIndex = 20
        Me.txtCodigoConsumidor.TabStop = false
        Me.txtCodigoConsumidor.Visible = false
        '
        'frmAtendimentoAltCarga
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7!, 15!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(794, 662)
        Me.Controls.Add(Me.txtCodigoConsumidor)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.txtMediakW)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.txtProtocolo)
        Me.Controls.Add(Me.txtCargaInstalada)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.btPesquisar)
        Me.Controls.Add(Me.txtMeses)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.txtMenorConsumo)
        Me.Controls.Add(Me.txtMediaConsumo)
        Me.Controls.Add(Me.txtMaiorConsumo)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = true
        Me.MaximizeBox = false
        Me.Name = "frmAtendimentoAltCarga"
        Me.ShowInTaskbar = false
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "30.08 Sol. de Serviços: Alteração de Carga"
        Me.ToolStrip1.ResumeLayout(false)
        Me.ToolStrip1.PerformLayout
        Me.GroupBox2.ResumeLayout(false)
        Me.GroupBox2.PerformLayout
        Me.TabControl1.ResumeLayout(false)
        Me.TabPage1.ResumeLayout(false)
        Me.TabPage2.ResumeLayout(false)
        CType(Me.chtConsumo,System.ComponentModel.ISupportInitialize).EndInit
        Me.TabPage6.ResumeLayout(false)
        CType(Me.chtDemanda,System.ComponentModel.ISupportInitialize).EndInit
        Me.TabPage5.ResumeLayout(false)
        Me.TabPage3.ResumeLayout(false)
        Me.TabPage4.ResumeLayout(false)
        Me.TabPage4.PerformLayout
        Me.GroupBox3.ResumeLayout(false)
        Me.GroupBox3.PerformLayout
        Me.GroupBox1.ResumeLayout(false)
        Me.GroupBox1.PerformLayout
        Me.GroupBox5.ResumeLayout(false)
        Me.GroupBox5.PerformLayout
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btSalvar As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtConstanteKwh As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtLeituraKwh As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtTipoFaseMedidor As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtFaseMedidor As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtModeloMedidor As System.Windows.Forms.TextBox
    Friend WithEvents txtNumeroMedidor As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents btPesquisar As System.Windows.Forms.Button
    Friend WithEvents txtMeses As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtMenorConsumo As System.Windows.Forms.TextBox
    Friend WithEvents txtMediaConsumo As System.Windows.Forms.TextBox
    Friend WithEvents txtMaiorConsumo As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lvConsumos As System.Windows.Forms.ListView
    Friend WithEvents colConsumosMesAno As System.Windows.Forms.ColumnHeader
    Friend WithEvents colConsumosFatura As System.Windows.Forms.ColumnHeader
    Friend WithEvents colConsumosKwhLido As System.Windows.Forms.ColumnHeader
    Friend WithEvents colConsumosKwhFaturado As System.Windows.Forms.ColumnHeader
    Friend WithEvents colConsumosDataLeitura As System.Windows.Forms.ColumnHeader
    Friend WithEvents colConsumosLeituraAtual As System.Windows.Forms.ColumnHeader
    Friend WithEvents colConsumosLeituraAnterior As System.Windows.Forms.ColumnHeader
    Friend WithEvents colConsumosDias As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents btCancelar As System.Windows.Forms.ToolStripButton
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents lvOS As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents btn_Adiciona_Historico As System.Windows.Forms.Button
    Friend WithEvents txtHistorico As System.Windows.Forms.TextBox
    Friend WithEvents lvHistorico As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtCargaInstalada As System.Windows.Forms.TextBox
    Friend WithEvents txtProtocolo As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtObs As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents btn_CarregaMotivoAfericacao As System.Windows.Forms.Button
    Friend WithEvents cmbMotivo As System.Windows.Forms.ComboBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtSolicitante As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents lvCarga As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtMediakW As System.Windows.Forms.TextBox
    Friend WithEvents txtKW As System.Windows.Forms.TextBox
    Friend WithEvents cmbTipoFase As System.Windows.Forms.ComboBox
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCodigoUC As System.Windows.Forms.TextBox
    Friend WithEvents txtNome As System.Windows.Forms.TextBox
    Friend WithEvents txtZLC As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtGrupo As System.Windows.Forms.TextBox
    Friend WithEvents txtEndereco As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents txtCelular As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtFax As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtTelefone As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Private WithEvents chtConsumo As System.Windows.Forms.DataVisualization.Charting.Chart
    Private WithEvents chtDemanda As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents txtCodigoConsumidor As System.Windows.Forms.TextBox
    Friend WithEvents btn_LevantamentoCarga As System.Windows.Forms.Button
End Class
