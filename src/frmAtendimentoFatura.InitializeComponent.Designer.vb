Partial Class frmAtendimentoFatura
    Inherits System.Windows.Forms.Form

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAtendimentoFatura))
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Me.TabFaturas = New System.Windows.Forms.TabControl()
        Me.tabFaturasEmAberto = New System.Windows.Forms.TabPage()
        Me.txtQuantFatAbertoOutrasReserva = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtTotalAbertoReserva = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtTotalReserva = New System.Windows.Forms.TextBox()
        Me.txtSoma = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtSolicitante = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtVencimentoAntigo = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.txtTotalAberto = New System.Windows.Forms.TextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.txtQuantFatAberto = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.lvFaturasAberto = New System.Windows.Forms.ListView()
        Me.colAbertoMesAnoFat = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colAbertoVencimento = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colAbertoValor = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colAbertoFatura = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colAbertoDias = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colAbertoZLC = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colAbertoNome = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colAbertoGrupo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colAbertoMesAno = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CMSFaturasAberto = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MenuSegundaVia = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuCodigoBarras = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuDemonstrativo = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuReservaJudice = New System.Windows.Forms.ToolStripMenuItem()
        Me.tabFaturasEmAbertoOutros = New System.Windows.Forms.TabPage()
        Me.txtSomaOutras = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtVencimentoAntigoOutras = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtTotalAbertoOutras = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtQuantFatAbertoOutras = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lvFaturasAbertoOutrasUC = New System.Windows.Forms.ListView()
        Me.colOutrosAbertoMesAnoFat = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colOutrosAbertoVencimento = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colOutrosAbertoValor = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colOutrosAbertoFatura = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colOutrosAbertoDias = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colOutrosAbertoZLC = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colOutrosAbertoNome = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colOutrosAbertoGrupo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colOutrosAbertoMesano = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.tabUltimasFaturasPagas = New System.Windows.Forms.TabPage()
        Me.lvFaturasPagas = New System.Windows.Forms.ListView()
        Me.colPagasMesAnoFat = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colPagasVencimento = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colPagasValor = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colPagasFatura = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colPagasPagamento = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colPagasZLC = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colPagasBanco = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colPagasDescricaoBanco = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colPagasGrupo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colPagasMesAno = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CMSFaturasPagas = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MenuDemonstrativoPagas = New System.Windows.Forms.ToolStripMenuItem()
        Me.tabReservaJudice = New System.Windows.Forms.TabPage()
        Me.lvFaturasReserva = New System.Windows.Forms.ListView()
        Me.colReservaMesAnoFat = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colReservaVencimento = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colReservaValor = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colReservaFatura = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colReservaDias = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colReservaZLC = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colReservaNome = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colReservaGrupo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colReservaMesAno = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.tabUltimosConsumos = New System.Windows.Forms.TabPage()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.btPesquisar = New System.Windows.Forms.Button()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.nudMesesConsumo = New System.Windows.Forms.NumericUpDown()
        Me.txtConsumoMedia = New System.Windows.Forms.TextBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.txtConsumoMenor = New System.Windows.Forms.TextBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.txtConsumoMaior = New System.Windows.Forms.TextBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.lvConsumos = New System.Windows.Forms.ListView()
        Me.colConsumosMesAno = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colConsumosFatura = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colConsumosKwhLido = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colConsumosKwhFaturado = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colConsumosDataLeitura = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colConsumosLeituraAtual = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colConsumosLeituraAnterior = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colConsumosDias = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chtConsumo = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.CMSFaturasAbertoOutras = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MenuSegundaViaOutras = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuCodigoBarrasOutras = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuDemonstrativoOutras = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New Modulos.ToolStripEx()
        Me.btSegundaVia = New System.Windows.Forms.ToolStripButton()
        Me.btCodBarras = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btDemonstrativo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btExtrato = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btFechar = New System.Windows.Forms.ToolStripButton()
        Me.MenuStripEx1 = New Modulos.MenuStripEx()
        Me.TabFaturas.SuspendLayout()
        Me.tabFaturasEmAberto.SuspendLayout()
        Me.CMSFaturasAberto.SuspendLayout()
        Me.tabFaturasEmAbertoOutros.SuspendLayout()
        Me.tabUltimasFaturasPagas.SuspendLayout()
        Me.CMSFaturasPagas.SuspendLayout()
        Me.tabReservaJudice.SuspendLayout()
        Me.tabUltimosConsumos.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        CType(Me.nudMesesConsumo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chtConsumo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CMSFaturasAbertoOutras.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabFaturas
        '
        Me.TabFaturas.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabFaturas.Controls.Add(Me.tabFaturasEmAberto)
        Me.TabFaturas.Controls.Add(Me.tabFaturasEmAbertoOutros)
        Me.TabFaturas.Controls.Add(Me.tabUltimasFaturasPagas)
        Me.TabFaturas.Controls.Add(Me.tabReservaJudice)
        Me.TabFaturas.Controls.Add(Me.tabUltimosConsumos)
        Me.TabFaturas.Location = New System.Drawing.Point(12, 57)
        Me.TabFaturas.Name = "TabFaturas"
        Me.TabFaturas.SelectedIndex = 0
        Me.TabFaturas.Size = New System.Drawing.Size(920, 453)
        Me.TabFaturas.TabIndex = 0
        '
        'tabFaturasEmAberto
        '
        Me.tabFaturasEmAberto.Controls.Add(Me.txtQuantFatAbertoOutrasReserva)
        Me.tabFaturasEmAberto.Controls.Add(Me.Label9)
        Me.tabFaturasEmAberto.Controls.Add(Me.Label8)
        Me.tabFaturasEmAberto.Controls.Add(Me.txtTotalAbertoReserva)
        Me.tabFaturasEmAberto.Controls.Add(Me.Label7)
        Me.tabFaturasEmAberto.Controls.Add(Me.txtTotalReserva)
        Me.tabFaturasEmAberto.Controls.Add(Me.txtSoma)
        Me.tabFaturasEmAberto.Controls.Add(Me.Label2)
        Me.tabFaturasEmAberto.Controls.Add(Me.txtSolicitante)
        Me.tabFaturasEmAberto.Controls.Add(Me.Label1)
        Me.tabFaturasEmAberto.Controls.Add(Me.txtVencimentoAntigo)
        Me.tabFaturasEmAberto.Controls.Add(Me.Label51)
        Me.tabFaturasEmAberto.Controls.Add(Me.txtTotalAberto)
        Me.tabFaturasEmAberto.Controls.Add(Me.Label50)
        Me.tabFaturasEmAberto.Controls.Add(Me.txtQuantFatAberto)
        Me.tabFaturasEmAberto.Controls.Add(Me.Label22)
        Me.tabFaturasEmAberto.Controls.Add(Me.lvFaturasAberto)
        Me.tabFaturasEmAberto.Controls.Add(Me.MenuStripEx1)
        Me.tabFaturasEmAberto.Location = New System.Drawing.Point(4, 24)
        Me.tabFaturasEmAberto.Name = "tabFaturasEmAberto"
        Me.tabFaturasEmAberto.Padding = New System.Windows.Forms.Padding(3)
        Me.tabFaturasEmAberto.Size = New System.Drawing.Size(912, 425)
        Me.tabFaturasEmAberto.TabIndex = 0
        Me.tabFaturasEmAberto.Text = "Faturas em Aberto"
        '
        'txtQuantFatAbertoOutrasReserva
        '
        Me.txtQuantFatAbertoOutrasReserva.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtQuantFatAbertoOutrasReserva.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQuantFatAbertoOutrasReserva.Location = New System.Drawing.Point(495, 388)
        Me.txtQuantFatAbertoOutrasReserva.Name = "txtQuantFatAbertoOutrasReserva"
        Me.txtQuantFatAbertoOutrasReserva.ReadOnly = True
        Me.txtQuantFatAbertoOutrasReserva.Size = New System.Drawing.Size(49, 23)
        Me.txtQuantFatAbertoOutrasReserva.TabIndex = 16
        Me.txtQuantFatAbertoOutrasReserva.Text = "0"
        Me.txtQuantFatAbertoOutrasReserva.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(259, 393)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(230, 15)
        Me.Label9.TabIndex = 15
        Me.Label9.Text = "Qtd de Fat. em Aberto + Outras + Reserva:"
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(552, 394)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(249, 15)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Valor total em Aberto + Outras + Reserva (R$):"
        '
        'txtTotalAbertoReserva
        '
        Me.txtTotalAbertoReserva.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTotalAbertoReserva.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalAbertoReserva.Location = New System.Drawing.Point(806, 391)
        Me.txtTotalAbertoReserva.Name = "txtTotalAbertoReserva"
        Me.txtTotalAbertoReserva.ReadOnly = True
        Me.txtTotalAbertoReserva.Size = New System.Drawing.Size(100, 23)
        Me.txtTotalAbertoReserva.TabIndex = 13
        Me.txtTotalAbertoReserva.Text = "0,00"
        Me.txtTotalAbertoReserva.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(651, 368)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(150, 15)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Valor total em Reserva (R$):"
        '
        'txtTotalReserva
        '
        Me.txtTotalReserva.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTotalReserva.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalReserva.Location = New System.Drawing.Point(806, 365)
        Me.txtTotalReserva.Name = "txtTotalReserva"
        Me.txtTotalReserva.ReadOnly = True
        Me.txtTotalReserva.Size = New System.Drawing.Size(100, 23)
        Me.txtTotalReserva.TabIndex = 11
        Me.txtTotalReserva.Text = "0,00"
        Me.txtTotalReserva.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSoma
        '
        Me.txtSoma.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSoma.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSoma.Location = New System.Drawing.Point(288, 365)
        Me.txtSoma.Name = "txtSoma"
        Me.txtSoma.ReadOnly = True
        Me.txtSoma.Size = New System.Drawing.Size(98, 23)
        Me.txtSoma.TabIndex = 6
        Me.txtSoma.Text = "0,00"
        Me.txtSoma.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(218, 368)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 15)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Soma (R$):"
        '
        'txtSolicitante
        '
        Me.txtSolicitante.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSolicitante.Location = New System.Drawing.Point(77, 6)
        Me.txtSolicitante.Name = "txtSolicitante"
        Me.txtSolicitante.Size = New System.Drawing.Size(829, 23)
        Me.txtSolicitante.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Solicitante:"
        '
        'txtVencimentoAntigo
        '
        Me.txtVencimentoAntigo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtVencimentoAntigo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVencimentoAntigo.Location = New System.Drawing.Point(158, 390)
        Me.txtVencimentoAntigo.Name = "txtVencimentoAntigo"
        Me.txtVencimentoAntigo.ReadOnly = True
        Me.txtVencimentoAntigo.Size = New System.Drawing.Size(100, 23)
        Me.txtVencimentoAntigo.TabIndex = 10
        Me.txtVencimentoAntigo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label51
        '
        Me.Label51.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(13, 393)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(138, 15)
        Me.Label51.TabIndex = 9
        Me.Label51.Text = "Vencimento mais antigo:"
        '
        'txtTotalAberto
        '
        Me.txtTotalAberto.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTotalAberto.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalAberto.Location = New System.Drawing.Point(545, 365)
        Me.txtTotalAberto.Name = "txtTotalAberto"
        Me.txtTotalAberto.ReadOnly = True
        Me.txtTotalAberto.Size = New System.Drawing.Size(100, 23)
        Me.txtTotalAberto.TabIndex = 8
        Me.txtTotalAberto.Text = "0,00"
        Me.txtTotalAberto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label50
        '
        Me.Label50.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(397, 368)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(146, 15)
        Me.Label50.TabIndex = 7
        Me.Label50.Text = "Valor total em Aberto (R$):"
        '
        'txtQuantFatAberto
        '
        Me.txtQuantFatAberto.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtQuantFatAberto.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQuantFatAberto.Location = New System.Drawing.Point(158, 365)
        Me.txtQuantFatAberto.Name = "txtQuantFatAberto"
        Me.txtQuantFatAberto.ReadOnly = True
        Me.txtQuantFatAberto.Size = New System.Drawing.Size(49, 23)
        Me.txtQuantFatAberto.TabIndex = 4
        Me.txtQuantFatAberto.Text = "0"
        Me.txtQuantFatAberto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label22
        '
        Me.Label22.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(25, 368)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(127, 15)
        Me.Label22.TabIndex = 3
        Me.Label22.Text = "Qtd de Fat. em Aberto:"
        '
        'lvFaturasAberto
        '
        Me.lvFaturasAberto.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvFaturasAberto.CheckBoxes = True
        Me.lvFaturasAberto.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colAbertoMesAnoFat, Me.colAbertoVencimento, Me.colAbertoValor, Me.colAbertoFatura, Me.colAbertoDias, Me.colAbertoZLC, Me.colAbertoNome, Me.colAbertoGrupo, Me.colAbertoMesAno})
        Me.lvFaturasAberto.ContextMenuStrip = Me.CMSFaturasAberto
        Me.lvFaturasAberto.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvFaturasAberto.FullRowSelect = True
        Me.lvFaturasAberto.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvFaturasAberto.HideSelection = False
        Me.lvFaturasAberto.Location = New System.Drawing.Point(6, 35)
        Me.lvFaturasAberto.Name = "lvFaturasAberto"
        Me.lvFaturasAberto.Size = New System.Drawing.Size(900, 326)
        Me.lvFaturasAberto.TabIndex = 2
        Me.lvFaturasAberto.UseCompatibleStateImageBehavior = False
        Me.lvFaturasAberto.View = System.Windows.Forms.View.Details
        '
        'colAbertoMesAnoFat
        '
        Me.colAbertoMesAnoFat.Text = "Mês/Ano"
        Me.colAbertoMesAnoFat.Width = 70
        '
        'colAbertoVencimento
        '
        Me.colAbertoVencimento.Text = "Vencimento"
        Me.colAbertoVencimento.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.colAbertoVencimento.Width = 85
        '
        'colAbertoValor
        '
        Me.colAbertoValor.Text = "Valor (R$)"
        Me.colAbertoValor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.colAbertoValor.Width = 80
        '
        'colAbertoFatura
        '
        Me.colAbertoFatura.Text = "Fatura"
        Me.colAbertoFatura.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'colAbertoDias
        '
        Me.colAbertoDias.Text = "Dias"
        Me.colAbertoDias.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'colAbertoZLC
        '
        Me.colAbertoZLC.Text = "Z.L.C."
        Me.colAbertoZLC.Width = 100
        '
        'colAbertoNome
        '
        Me.colAbertoNome.Text = "Nome"
        Me.colAbertoNome.Width = 314
        '
        'colAbertoGrupo
        '
        Me.colAbertoGrupo.Text = "Grupo"
        Me.colAbertoGrupo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'colAbertoMesAno
        '
        Me.colAbertoMesAno.Text = "Mês/Ano"
        Me.colAbertoMesAno.Width = 0
        '
        'CMSFaturasAberto
        '
        Me.CMSFaturasAberto.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuSegundaVia, Me.MenuCodigoBarras, Me.ToolStripSeparator4, Me.MenuDemonstrativo, Me.MenuReservaJudice})
        Me.CMSFaturasAberto.Name = "ContextMenuStrip1"
        Me.CMSFaturasAberto.Size = New System.Drawing.Size(165, 98)
        '
        'MenuSegundaVia
        '
        Me.MenuSegundaVia.Name = "MenuSegundaVia"
        Me.MenuSegundaVia.Size = New System.Drawing.Size(164, 22)
        Me.MenuSegundaVia.Text = "Segunda Via"
        '
        'MenuCodigoBarras
        '
        Me.MenuCodigoBarras.Name = "MenuCodigoBarras"
        Me.MenuCodigoBarras.Size = New System.Drawing.Size(164, 22)
        Me.MenuCodigoBarras.Text = "Código de Barras"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(161, 6)
        '
        'MenuDemonstrativo
        '
        Me.MenuDemonstrativo.Name = "MenuDemonstrativo"
        Me.MenuDemonstrativo.Size = New System.Drawing.Size(164, 22)
        Me.MenuDemonstrativo.Text = "Demonstrativo"
        '
        'MenuReservaJudice
        '
        Me.MenuReservaJudice.Name = "MenuReservaJudice"
        Me.MenuReservaJudice.Size = New System.Drawing.Size(164, 22)
        Me.MenuReservaJudice.Text = "Reserva/Júdice"
        '
        'tabFaturasEmAbertoOutros
        '
        Me.tabFaturasEmAbertoOutros.BackColor = System.Drawing.SystemColors.Control
        Me.tabFaturasEmAbertoOutros.Controls.Add(Me.txtSomaOutras)
        Me.tabFaturasEmAbertoOutros.Controls.Add(Me.Label3)
        Me.tabFaturasEmAbertoOutros.Controls.Add(Me.txtVencimentoAntigoOutras)
        Me.tabFaturasEmAbertoOutros.Controls.Add(Me.Label4)
        Me.tabFaturasEmAbertoOutros.Controls.Add(Me.txtTotalAbertoOutras)
        Me.tabFaturasEmAbertoOutros.Controls.Add(Me.Label5)
        Me.tabFaturasEmAbertoOutros.Controls.Add(Me.txtQuantFatAbertoOutras)
        Me.tabFaturasEmAbertoOutros.Controls.Add(Me.Label6)
        Me.tabFaturasEmAbertoOutros.Controls.Add(Me.lvFaturasAbertoOutrasUC)
        Me.tabFaturasEmAbertoOutros.Location = New System.Drawing.Point(4, 24)
        Me.tabFaturasEmAbertoOutros.Name = "tabFaturasEmAbertoOutros"
        Me.tabFaturasEmAbertoOutros.Padding = New System.Windows.Forms.Padding(3)
        Me.tabFaturasEmAbertoOutros.Size = New System.Drawing.Size(912, 425)
        Me.tabFaturasEmAbertoOutros.TabIndex = 4
        Me.tabFaturasEmAbertoOutros.Text = "Fat.Abertas.Outras.U.C."
        '
        'txtSomaOutras
        '
        Me.txtSomaOutras.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSomaOutras.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSomaOutras.Location = New System.Drawing.Point(288, 384)
        Me.txtSomaOutras.Name = "txtSomaOutras"
        Me.txtSomaOutras.ReadOnly = True
        Me.txtSomaOutras.Size = New System.Drawing.Size(98, 23)
        Me.txtSomaOutras.TabIndex = 15
        Me.txtSomaOutras.Text = "0,00"
        Me.txtSomaOutras.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(218, 387)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 15)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Soma (R$):"
        '
        'txtVencimentoAntigoOutras
        '
        Me.txtVencimentoAntigoOutras.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtVencimentoAntigoOutras.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVencimentoAntigoOutras.Location = New System.Drawing.Point(806, 384)
        Me.txtVencimentoAntigoOutras.Name = "txtVencimentoAntigoOutras"
        Me.txtVencimentoAntigoOutras.ReadOnly = True
        Me.txtVencimentoAntigoOutras.Size = New System.Drawing.Size(100, 23)
        Me.txtVencimentoAntigoOutras.TabIndex = 19
        Me.txtVencimentoAntigoOutras.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(661, 387)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(138, 15)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "Vencimento mais antigo:"
        '
        'txtTotalAbertoOutras
        '
        Me.txtTotalAbertoOutras.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTotalAbertoOutras.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalAbertoOutras.Location = New System.Drawing.Point(550, 384)
        Me.txtTotalAbertoOutras.Name = "txtTotalAbertoOutras"
        Me.txtTotalAbertoOutras.ReadOnly = True
        Me.txtTotalAbertoOutras.Size = New System.Drawing.Size(100, 23)
        Me.txtTotalAbertoOutras.TabIndex = 17
        Me.txtTotalAbertoOutras.Text = "0,00"
        Me.txtTotalAbertoOutras.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(397, 387)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(146, 15)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "Valor total em Aberto (R$):"
        '
        'txtQuantFatAbertoOutras
        '
        Me.txtQuantFatAbertoOutras.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtQuantFatAbertoOutras.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQuantFatAbertoOutras.Location = New System.Drawing.Point(158, 384)
        Me.txtQuantFatAbertoOutras.Name = "txtQuantFatAbertoOutras"
        Me.txtQuantFatAbertoOutras.ReadOnly = True
        Me.txtQuantFatAbertoOutras.Size = New System.Drawing.Size(49, 23)
        Me.txtQuantFatAbertoOutras.TabIndex = 13
        Me.txtQuantFatAbertoOutras.Text = "0"
        Me.txtQuantFatAbertoOutras.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(25, 387)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(127, 15)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Qtd de Fat. em Aberto:"
        '
        'lvFaturasAbertoOutrasUC
        '
        Me.lvFaturasAbertoOutrasUC.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvFaturasAbertoOutrasUC.CheckBoxes = True
        Me.lvFaturasAbertoOutrasUC.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colOutrosAbertoMesAnoFat, Me.colOutrosAbertoVencimento, Me.colOutrosAbertoValor, Me.colOutrosAbertoFatura, Me.colOutrosAbertoDias, Me.colOutrosAbertoZLC, Me.colOutrosAbertoNome, Me.colOutrosAbertoGrupo, Me.colOutrosAbertoMesano})
        Me.lvFaturasAbertoOutrasUC.ContextMenuStrip = Me.CMSFaturasAbertoOutras
        Me.lvFaturasAbertoOutrasUC.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvFaturasAbertoOutrasUC.FullRowSelect = True
        Me.lvFaturasAbertoOutrasUC.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvFaturasAbertoOutrasUC.HideSelection = False
        Me.lvFaturasAbertoOutrasUC.Location = New System.Drawing.Point(6, 6)
        Me.lvFaturasAbertoOutrasUC.Name = "lvFaturasAbertoOutrasUC"
        Me.lvFaturasAbertoOutrasUC.Size = New System.Drawing.Size(900, 369)
        Me.lvFaturasAbertoOutrasUC.TabIndex = 11
        Me.lvFaturasAbertoOutrasUC.UseCompatibleStateImageBehavior = False
        Me.lvFaturasAbertoOutrasUC.View = System.Windows.Forms.View.Details
        '
        'colOutrosAbertoMesAnoFat
        '
        Me.colOutrosAbertoMesAnoFat.Text = "Mês/Ano"
        Me.colOutrosAbertoMesAnoFat.Width = 70
        '
        'colOutrosAbertoVencimento
        '
        Me.colOutrosAbertoVencimento.Text = "Vencimento"
        Me.colOutrosAbertoVencimento.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.colOutrosAbertoVencimento.Width = 85
        '
        'colOutrosAbertoValor
        '
        Me.colOutrosAbertoValor.Text = "Valor (R$)"
        Me.colOutrosAbertoValor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.colOutrosAbertoValor.Width = 80
        '
        'colOutrosAbertoFatura
        '
        Me.colOutrosAbertoFatura.Text = "Fatura"
        Me.colOutrosAbertoFatura.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'colOutrosAbertoDias
        '
        Me.colOutrosAbertoDias.Text = "Dias"
        Me.colOutrosAbertoDias.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'colOutrosAbertoZLC
        '
        Me.colOutrosAbertoZLC.Text = "Z.L.C."
        Me.colOutrosAbertoZLC.Width = 100
        '
        'colOutrosAbertoNome
        '
        Me.colOutrosAbertoNome.Text = "Nome"
        Me.colOutrosAbertoNome.Width = 314
        '
        'colOutrosAbertoGrupo
        '
        Me.colOutrosAbertoGrupo.Text = "Grupo"
        '
        'colOutrosAbertoMesano
        '
        Me.colOutrosAbertoMesano.Text = "Mês/Ano"
        Me.colOutrosAbertoMesano.Width = 0
        '
        'tabUltimasFaturasPagas
        '
        Me.tabUltimasFaturasPagas.Controls.Add(Me.lvFaturasPagas)
        Me.tabUltimasFaturasPagas.Location = New System.Drawing.Point(4, 24)
        Me.tabUltimasFaturasPagas.Name = "tabUltimasFaturasPagas"
        Me.tabUltimasFaturasPagas.Padding = New System.Windows.Forms.Padding(3)
        Me.tabUltimasFaturasPagas.Size = New System.Drawing.Size(912, 425)
        Me.tabUltimasFaturasPagas.TabIndex = 1
        Me.tabUltimasFaturasPagas.Text = "Últimas Faturas Pagas"
        '
        'lvFaturasPagas
        '
        Me.lvFaturasPagas.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvFaturasPagas.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colPagasMesAnoFat, Me.colPagasVencimento, Me.colPagasValor, Me.colPagasFatura, Me.colPagasPagamento, Me.colPagasZLC, Me.colPagasBanco, Me.colPagasDescricaoBanco, Me.colPagasGrupo, Me.colPagasMesAno})
        Me.lvFaturasPagas.ContextMenuStrip = Me.CMSFaturasPagas
        Me.lvFaturasPagas.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvFaturasPagas.FullRowSelect = True
        Me.lvFaturasPagas.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvFaturasPagas.HideSelection = False
        Me.lvFaturasPagas.Location = New System.Drawing.Point(6, 6)
        Me.lvFaturasPagas.MultiSelect = False
        Me.lvFaturasPagas.Name = "lvFaturasPagas"
        Me.lvFaturasPagas.Size = New System.Drawing.Size(900, 413)
        Me.lvFaturasPagas.TabIndex = 0
        Me.lvFaturasPagas.UseCompatibleStateImageBehavior = False
        Me.lvFaturasPagas.View = System.Windows.Forms.View.Details
        '
        'colPagasMesAnoFat
        '
        Me.colPagasMesAnoFat.Text = "Mês/Ano"
        Me.colPagasMesAnoFat.Width = 70
        '
        'colPagasVencimento
        '
        Me.colPagasVencimento.Text = "Vencimento"
        Me.colPagasVencimento.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.colPagasVencimento.Width = 85
        '
        'colPagasValor
        '
        Me.colPagasValor.Text = "Valor (R$)"
        Me.colPagasValor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.colPagasValor.Width = 80
        '
        'colPagasFatura
        '
        Me.colPagasFatura.Text = "Fatura"
        Me.colPagasFatura.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'colPagasPagamento
        '
        Me.colPagasPagamento.Text = "Pagamento"
        Me.colPagasPagamento.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.colPagasPagamento.Width = 85
        '
        'colPagasZLC
        '
        Me.colPagasZLC.Text = "Z.L.C."
        Me.colPagasZLC.Width = 100
        '
        'colPagasBanco
        '
        Me.colPagasBanco.Text = "Banco"
        Me.colPagasBanco.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.colPagasBanco.Width = 50
        '
        'colPagasDescricaoBanco
        '
        Me.colPagasDescricaoBanco.Text = "Descrição Banco"
        Me.colPagasDescricaoBanco.Width = 250
        '
        'colPagasGrupo
        '
        Me.colPagasGrupo.Text = "Grupo"
        '
        'colPagasMesAno
        '
        Me.colPagasMesAno.Text = "Mês/Ano"
        Me.colPagasMesAno.Width = 0
        '
        'CMSFaturasPagas
        '
        Me.CMSFaturasPagas.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuDemonstrativoPagas})
        Me.CMSFaturasPagas.Name = "CMSFaturasPagas"
        Me.CMSFaturasPagas.Size = New System.Drawing.Size(153, 26)
        '
        'MenuDemonstrativoPagas
        '
        Me.MenuDemonstrativoPagas.Name = "MenuDemonstrativoPagas"
        Me.MenuDemonstrativoPagas.Size = New System.Drawing.Size(152, 22)
        Me.MenuDemonstrativoPagas.Text = "Demonstrativo"
        '
        'tabReservaJudice
        '
        Me.tabReservaJudice.Controls.Add(Me.lvFaturasReserva)
        Me.tabReservaJudice.Location = New System.Drawing.Point(4, 24)
        Me.tabReservaJudice.Name = "tabReservaJudice"
        Me.tabReservaJudice.Padding = New System.Windows.Forms.Padding(3)
        Me.tabReservaJudice.Size = New System.Drawing.Size(912, 425)
        Me.tabReservaJudice.TabIndex = 2
        Me.tabReservaJudice.Text = "Reserva/Júdice"
        '
        'lvFaturasReserva
        '
        Me.lvFaturasReserva.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvFaturasReserva.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colReservaMesAnoFat, Me.colReservaVencimento, Me.colReservaValor, Me.colReservaFatura, Me.colReservaDias, Me.colReservaZLC, Me.colReservaNome, Me.colReservaGrupo, Me.colReservaMesAno})
        Me.lvFaturasReserva.FullRowSelect = True
        Me.lvFaturasReserva.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvFaturasReserva.HideSelection = False
        Me.lvFaturasReserva.Location = New System.Drawing.Point(6, 6)
        Me.lvFaturasReserva.MultiSelect = False
        Me.lvFaturasReserva.Name = "lvFaturasReserva"
        Me.lvFaturasReserva.Size = New System.Drawing.Size(900, 413)
        Me.lvFaturasReserva.TabIndex = 0
        Me.lvFaturasReserva.UseCompatibleStateImageBehavior = False
        Me.lvFaturasReserva.View = System.Windows.Forms.View.Details
        '
        'colReservaMesAnoFat
        '
        Me.colReservaMesAnoFat.Text = "Mês/Ano"
        Me.colReservaMesAnoFat.Width = 70
        '
        'colReservaVencimento
        '
        Me.colReservaVencimento.Text = "Vencimento"
        Me.colReservaVencimento.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.colReservaVencimento.Width = 85
        '
        'colReservaValor
        '
        Me.colReservaValor.Text = "Valor (R$)"
        Me.colReservaValor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.colReservaValor.Width = 80
        '
        'colReservaFatura
        '
        Me.colReservaFatura.Text = "Fatura"
        Me.colReservaFatura.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'colReservaDias
        '
        Me.colReservaDias.Text = "Dias"
        Me.colReservaDias.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'colReservaZLC
        '
        Me.colReservaZLC.Text = "Z.L.C."
        Me.colReservaZLC.Width = 100
        '
        'colReservaNome
        '
        Me.colReservaNome.Text = "Nome"
        Me.colReservaNome.Width = 334
        '
        'colReservaGrupo
        '
        Me.colReservaGrupo.Text = "Grupo"
        Me.colReservaGrupo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'colReservaMesAno
        '
        Me.colReservaMesAno.Text = "Mês/Ano"
        Me.colReservaMesAno.Width = 0
        '
        'tabUltimosConsumos
        '
        Me.tabUltimosConsumos.Controls.Add(Me.GroupBox8)
        Me.tabUltimosConsumos.Controls.Add(Me.lvConsumos)
        Me.tabUltimosConsumos.Controls.Add(Me.chtConsumo)
        Me.tabUltimosConsumos.Location = New System.Drawing.Point(4, 24)
        Me.tabUltimosConsumos.Name = "tabUltimosConsumos"
        Me.tabUltimosConsumos.Padding = New System.Windows.Forms.Padding(3)
        Me.tabUltimosConsumos.Size = New System.Drawing.Size(912, 425)
        Me.tabUltimosConsumos.TabIndex = 3
        Me.tabUltimosConsumos.Text = "Últimos Consumos"
        '
        'GroupBox8
        '
        Me.GroupBox8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox8.Controls.Add(Me.btPesquisar)
        Me.GroupBox8.Controls.Add(Me.Label57)
        Me.GroupBox8.Controls.Add(Me.nudMesesConsumo)
        Me.GroupBox8.Controls.Add(Me.txtConsumoMedia)
        Me.GroupBox8.Controls.Add(Me.Label56)
        Me.GroupBox8.Controls.Add(Me.txtConsumoMenor)
        Me.GroupBox8.Controls.Add(Me.Label55)
        Me.GroupBox8.Controls.Add(Me.txtConsumoMaior)
        Me.GroupBox8.Controls.Add(Me.Label54)
        Me.GroupBox8.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox8.Location = New System.Drawing.Point(745, 6)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Padding = New System.Windows.Forms.Padding(15, 3, 15, 7)
        Me.GroupBox8.Size = New System.Drawing.Size(161, 171)
        Me.GroupBox8.TabIndex = 1
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Média dos Consumos"
        '
        'btPesquisar
        '
        Me.btPesquisar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btPesquisar.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btPesquisar.Image = CType(resources.GetObject("btPesquisar.Image"), System.Drawing.Image)
        Me.btPesquisar.Location = New System.Drawing.Point(18, 138)
        Me.btPesquisar.Name = "btPesquisar"
        Me.btPesquisar.Size = New System.Drawing.Size(125, 23)
        Me.btPesquisar.TabIndex = 8
        Me.btPesquisar.Text = "Pesquisar"
        Me.btPesquisar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btPesquisar.UseVisualStyleBackColor = True
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.Location = New System.Drawing.Point(20, 54)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(43, 15)
        Me.Label57.TabIndex = 2
        Me.Label57.Text = "Média:"
        '
        'nudMesesConsumo
        '
        Me.nudMesesConsumo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudMesesConsumo.Location = New System.Drawing.Point(67, 22)
        Me.nudMesesConsumo.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.nudMesesConsumo.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudMesesConsumo.Name = "nudMesesConsumo"
        Me.nudMesesConsumo.Size = New System.Drawing.Size(76, 23)
        Me.nudMesesConsumo.TabIndex = 1
        Me.nudMesesConsumo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudMesesConsumo.Value = New Decimal(New Integer() {12, 0, 0, 0})
        '
        'txtConsumoMedia
        '
        Me.txtConsumoMedia.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtConsumoMedia.Location = New System.Drawing.Point(69, 51)
        Me.txtConsumoMedia.Name = "txtConsumoMedia"
        Me.txtConsumoMedia.Size = New System.Drawing.Size(74, 23)
        Me.txtConsumoMedia.TabIndex = 3
        Me.txtConsumoMedia.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.Location = New System.Drawing.Point(18, 112)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(45, 15)
        Me.Label56.TabIndex = 6
        Me.Label56.Text = "Menor:"
        '
        'txtConsumoMenor
        '
        Me.txtConsumoMenor.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtConsumoMenor.Location = New System.Drawing.Point(69, 109)
        Me.txtConsumoMenor.Name = "txtConsumoMenor"
        Me.txtConsumoMenor.Size = New System.Drawing.Size(74, 23)
        Me.txtConsumoMenor.TabIndex = 7
        Me.txtConsumoMenor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.Location = New System.Drawing.Point(22, 83)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(41, 15)
        Me.Label55.TabIndex = 4
        Me.Label55.Text = "Maior:"
        '
        'txtConsumoMaior
        '
        Me.txtConsumoMaior.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtConsumoMaior.Location = New System.Drawing.Point(69, 80)
        Me.txtConsumoMaior.Name = "txtConsumoMaior"
        Me.txtConsumoMaior.Size = New System.Drawing.Size(74, 23)
        Me.txtConsumoMaior.TabIndex = 5
        Me.txtConsumoMaior.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.Location = New System.Drawing.Point(20, 25)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(43, 15)
        Me.Label54.TabIndex = 0
        Me.Label54.Text = "Meses:"
        '
        'lvConsumos
        '
        Me.lvConsumos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvConsumos.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colConsumosMesAno, Me.colConsumosFatura, Me.colConsumosKwhLido, Me.colConsumosKwhFaturado, Me.colConsumosDataLeitura, Me.colConsumosLeituraAtual, Me.colConsumosLeituraAnterior, Me.colConsumosDias})
        Me.lvConsumos.FullRowSelect = True
        Me.lvConsumos.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvConsumos.HideSelection = False
        Me.lvConsumos.Location = New System.Drawing.Point(6, 6)
        Me.lvConsumos.Name = "lvConsumos"
        Me.lvConsumos.Size = New System.Drawing.Size(733, 171)
        Me.lvConsumos.TabIndex = 0
        Me.lvConsumos.UseCompatibleStateImageBehavior = False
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
        'chtConsumo
        '
        Me.chtConsumo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chtConsumo.BorderlineColor = System.Drawing.Color.Gray
        Me.chtConsumo.BorderlineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
        ChartArea1.AlignmentOrientation = System.Windows.Forms.DataVisualization.Charting.AreaAlignmentOrientations.None
        ChartArea1.Name = "ChartArea1"
        Me.chtConsumo.ChartAreas.Add(ChartArea1)
        Legend1.Name = "Legend1"
        Me.chtConsumo.Legends.Add(Legend1)
        Me.chtConsumo.Location = New System.Drawing.Point(6, 183)
        Me.chtConsumo.Name = "chtConsumo"
        Me.chtConsumo.Palette = System.Windows.Forms.DataVisualization.Charting.ChartColorPalette.Bright
        Series1.ChartArea = "ChartArea1"
        Series1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Series1.Legend = "Legend1"
        Series1.Name = "Consumo Faturado"
        Series2.ChartArea = "ChartArea1"
        Series2.Legend = "Legend1"
        Series2.Name = "Consumo Lido"
        Me.chtConsumo.Series.Add(Series1)
        Me.chtConsumo.Series.Add(Series2)
        Me.chtConsumo.Size = New System.Drawing.Size(900, 236)
        Me.chtConsumo.TabIndex = 2
        '
        'CMSFaturasAbertoOutras
        '
        Me.CMSFaturasAbertoOutras.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuSegundaViaOutras, Me.MenuCodigoBarrasOutras, Me.ToolStripSeparator5, Me.MenuDemonstrativoOutras})
        Me.CMSFaturasAbertoOutras.Name = "ContextMenuStrip1"
        Me.CMSFaturasAbertoOutras.Size = New System.Drawing.Size(165, 76)
        '
        'MenuSegundaViaOutras
        '
        Me.MenuSegundaViaOutras.Name = "MenuSegundaViaOutras"
        Me.MenuSegundaViaOutras.Size = New System.Drawing.Size(164, 22)
        Me.MenuSegundaViaOutras.Text = "Segunda Via"
        '
        'MenuCodigoBarrasOutras
        '
        Me.MenuCodigoBarrasOutras.Name = "MenuCodigoBarrasOutras"
        Me.MenuCodigoBarrasOutras.Size = New System.Drawing.Size(164, 22)
        Me.MenuCodigoBarrasOutras.Text = "Código de Barras"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(161, 6)
        '
        'MenuDemonstrativoOutras
        '
        Me.MenuDemonstrativoOutras.Name = "MenuDemonstrativoOutras"
        Me.MenuDemonstrativoOutras.Size = New System.Drawing.Size(164, 22)
        Me.MenuDemonstrativoOutras.Text = "Demonstrativo"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btSegundaVia, Me.btCodBarras, Me.ToolStripSeparator3, Me.btDemonstrativo, Me.ToolStripSeparator2, Me.btExtrato, Me.ToolStripSeparator1, Me.btFechar})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Padding = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.ToolStrip1.Size = New System.Drawing.Size(944, 54)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStripEx1"
        '
        'btSegundaVia
        '
        Me.btSegundaVia.Image = CType(resources.GetObject("btSegundaVia.Image"), System.Drawing.Image)
        Me.btSegundaVia.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btSegundaVia.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btSegundaVia.Name = "btSegundaVia"
        Me.btSegundaVia.Size = New System.Drawing.Size(76, 51)
        Me.btSegundaVia.Text = "Segunda Via"
        Me.btSegundaVia.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btCodBarras
        '
        Me.btCodBarras.Image = CType(resources.GetObject("btCodBarras.Image"), System.Drawing.Image)
        Me.btCodBarras.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btCodBarras.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btCodBarras.Name = "btCodBarras"
        Me.btCodBarras.Size = New System.Drawing.Size(101, 51)
        Me.btCodBarras.Text = "Código de Barras"
        Me.btCodBarras.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 54)
        '
        'btDemonstrativo
        '
        Me.btDemonstrativo.Image = CType(resources.GetObject("btDemonstrativo.Image"), System.Drawing.Image)
        Me.btDemonstrativo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btDemonstrativo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btDemonstrativo.Name = "btDemonstrativo"
        Me.btDemonstrativo.Size = New System.Drawing.Size(89, 51)
        Me.btDemonstrativo.Text = "Demonstrativo"
        Me.btDemonstrativo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 54)
        '
        'btExtrato
        '
        Me.btExtrato.Image = CType(resources.GetObject("btExtrato.Image"), System.Drawing.Image)
        Me.btExtrato.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btExtrato.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btExtrato.Name = "btExtrato"
        Me.btExtrato.Size = New System.Drawing.Size(48, 51)
        Me.btExtrato.Text = "Extrato"
        Me.btExtrato.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 54)
        '
        'btFechar
        '
        Me.btFechar.Image = CType(resources.GetObject("btFechar.Image"), System.Drawing.Image)
        Me.btFechar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btFechar.Name = "btFechar"
        Me.btFechar.Size = New System.Drawing.Size(46, 51)
        Me.btFechar.Text = "Fechar"
        Me.btFechar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'MenuStripEx1
        '
        Me.MenuStripEx1.Location = New System.Drawing.Point(3, 3)
        Me.MenuStripEx1.Name = "MenuStripEx1"
        Me.MenuStripEx1.Size = New System.Drawing.Size(906, 24)
        Me.MenuStripEx1.TabIndex = 17
        Me.MenuStripEx1.Text = "MenuStripEx1"
        '
        'frmAtendimentoFatura
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(944, 522)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.TabFaturas)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MainMenuStrip = Me.MenuStripEx1
        Me.MaximizeBox = False
        Me.Name = "frmAtendimentoFatura"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Faturas"
        Me.TabFaturas.ResumeLayout(False)
        Me.tabFaturasEmAberto.ResumeLayout(False)
        Me.tabFaturasEmAberto.PerformLayout()
        Me.CMSFaturasAberto.ResumeLayout(False)
        Me.tabFaturasEmAbertoOutros.ResumeLayout(False)
        Me.tabFaturasEmAbertoOutros.PerformLayout()
        Me.tabUltimasFaturasPagas.ResumeLayout(False)
        Me.CMSFaturasPagas.ResumeLayout(False)
        Me.tabReservaJudice.ResumeLayout(False)
        Me.tabUltimosConsumos.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        CType(Me.nudMesesConsumo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chtConsumo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CMSFaturasAbertoOutras.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
