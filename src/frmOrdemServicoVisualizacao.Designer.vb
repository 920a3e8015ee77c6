Partial Class frmOrdemServicoVisualizacao
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOrdemServicoVisualizacao))
        Me.lvHistorico = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtJustificativa = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtSolicitante = New System.Windows.Forms.TextBox()
        Me.txtDescrSolicitacao = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtPrazo = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtHistorico = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtMotivo = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtProtocolo = New System.Windows.Forms.TextBox()
        Me.txtSubProtocolo = New System.Windows.Forms.TextBox()
        Me.rbConsumidor = New System.Windows.Forms.RadioButton()
        Me.rbReclamante = New System.Windows.Forms.RadioButton()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.txtNomeReclamante = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtCodigoReclamante = New System.Windows.Forms.TextBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtPrioridadeISO = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtPrazoISO = New System.Windows.Forms.TextBox()
        Me.btVerParcelamento = New System.Windows.Forms.Button()
        Me.txtDataParcelamento = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.btVerConclusao = New System.Windows.Forms.Button()
        Me.btVerAlocacao = New System.Windows.Forms.Button()
        Me.btVerAgendamento = New System.Windows.Forms.Button()
        Me.btVerReprovação = New System.Windows.Forms.Button()
        Me.btVerCancelamento = New System.Windows.Forms.Button()
        Me.txtCancelamento = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtReprovacao = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtConclusao = New System.Windows.Forms.TextBox()
        Me.txtDataAlocacao = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtDataChegada = New System.Windows.Forms.TextBox()
        Me.txtLocalizacao = New System.Windows.Forms.TextBox()
        Me.txtDesalocacao = New System.Windows.Forms.TextBox()
        Me.txtStatus = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtPrevisao = New System.Windows.Forms.TextBox()
        Me.txtDataAgendamento = New System.Windows.Forms.TextBox()
        Me.txtDataSolicitacao = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtMediacao = New System.Windows.Forms.TextBox()
        Me.txtHistoricoConclusao = New System.Windows.Forms.TextBox()
        Me.tsMenuSuperior = New Modulos.ToolStripEx()
        Me.btSalvar = New System.Windows.Forms.ToolStripButton()
        Me.btImpReclamacao = New System.Windows.Forms.ToolStripButton()
        Me.btImpSolicitacao = New System.Windows.Forms.ToolStripButton()
        Me.btImpCroqui = New System.Windows.Forms.ToolStripButton()
        Me.btImpContratoNovaLigacao = New System.Windows.Forms.ToolStripButton()
        Me.btImpVistoria = New System.Windows.Forms.ToolStripButton()
        Me.btImpAcompanhamento = New System.Windows.Forms.ToolStripButton()
        Me.btImpLaudoDanoEletrico = New System.Windows.Forms.ToolStripButton()
        Me.btImpAnalisePerturbacaoPeriodo = New System.Windows.Forms.ToolStripButton()
        Me.btImpCargaInstalada = New System.Windows.Forms.ToolStripButton()
        Me.btImpParcelamento = New System.Windows.Forms.ToolStripButton()
        Me.btImpParcelamentoDet = New System.Windows.Forms.ToolStripButton()
        Me.btImpTransferencia = New System.Windows.Forms.ToolStripButton()
        Me.btHistoricoOS = New System.Windows.Forms.ToolStripButton()
        Me.btFormulaReprovaPoda = New System.Windows.Forms.ToolStripButton()
        Me.btFechar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbUrgenciaEmergencia = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuReclamacaoTensaoFornec = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuReclamacaoDanoEletrico = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuImpLigacaoNova = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuContratoNovaLigacao = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuVistoria = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuVistoriaUnidadeConsumidora = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDesligamentoPedido = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAcompTrocaMed = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDesligamentoProgramado = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCroquiOrdem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCroquiVerifiLeit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCroquiAfericaoMed = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCroquiTrocaMed = New System.Windows.Forms.ToolStripMenuItem()
        Me.btImpTermoInspencao = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.tsMenuSuperior.SuspendLayout()
        Me.SuspendLayout()
        '
        'lvHistorico
        '
        Me.lvHistorico.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top  _
            Or System.Windows.Forms.AnchorStyles.Bottom)  _
            Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lvHistorico.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me.lvHistorico.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvHistorico.FullRowSelect = True
        Me.lvHistorico.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvHistorico.HideSelection = False
        Me.lvHistorico.Location = New System.Drawing.Point(18, 22)
        Me.lvHistorico.MultiSelect = False
        Me.lvHistorico.Name = "lvHistorico"
        Me.lvHistorico.Size = New System.Drawing.Size(831, 168)
        Me.lvHistorico.TabIndex = 0
        Me.lvHistorico.UseCompatibleStateImageBehavior = False
        Me.lvHistorico.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Data"
        Me.ColumnHeader1.Width = 80
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Hora"
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Histórico"
        Me.ColumnHeader3.Width = 670
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top  _
            Or System.Windows.Forms.AnchorStyles.Bottom)  _
            Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.lvHistorico)
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(15, 3, 15, 7)
        Me.GroupBox1.Size = New System.Drawing.Size(867, 200)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Histórico da Solicitação de Serviço"
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top  _
            Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.txtJustificativa)
        Me.GroupBox2.Controls.Add(Me.Label30)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.txtSolicitante)
        Me.GroupBox2.Controls.Add(Me.txtDescrSolicitacao)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.txtPrazo)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.txtHistorico)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.txtMotivo)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.txtProtocolo)
        Me.GroupBox2.Controls.Add(Me.txtSubProtocolo)
        Me.GroupBox2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(12, 57)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(15, 3, 15, 7)
        Me.GroupBox2.Size = New System.Drawing.Size(887, 166)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Informações da Ordem de Serviço"
        '
        'txtJustificativa
        '
        Me.txtJustificativa.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtJustificativa.Location = New System.Drawing.Point(530, 77)
        Me.txtJustificativa.Multiline = True
        Me.txtJustificativa.Name = "txtJustificativa"
        Me.txtJustificativa.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtJustificativa.Size = New System.Drawing.Size(350, 79)
        Me.txtJustificativa.TabIndex = 15
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(457, 76)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(71, 15)
        Me.Label30.TabIndex = 14
        Me.Label30.Text = "Justificativa:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(224, 25)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(67, 15)
        Me.Label12.TabIndex = 3
        Me.Label12.Text = "Solicitação:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(18, 51)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(65, 15)
        Me.Label11.TabIndex = 8
        Me.Label11.Text = "Solicitante:"
        '
        'txtSolicitante
        '
        Me.txtSolicitante.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSolicitante.Location = New System.Drawing.Point(89, 48)
        Me.txtSolicitante.Name = "txtSolicitante"
        Me.txtSolicitante.ReadOnly = True
        Me.txtSolicitante.Size = New System.Drawing.Size(250, 23)
        Me.txtSolicitante.TabIndex = 9
        Me.txtSolicitante.TabStop = False
        '
        'txtDescrSolicitacao
        '
        Me.txtDescrSolicitacao.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top  _
            Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDescrSolicitacao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescrSolicitacao.Location = New System.Drawing.Point(297, 22)
        Me.txtDescrSolicitacao.Name = "txtDescrSolicitacao"
        Me.txtDescrSolicitacao.ReadOnly = True
        Me.txtDescrSolicitacao.Size = New System.Drawing.Size(471, 23)
        Me.txtDescrSolicitacao.TabIndex = 4
        Me.txtDescrSolicitacao.TabStop = False
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(844, 25)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(31, 15)
        Me.Label9.TabIndex = 7
        Me.Label9.Text = "dias."
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(774, 25)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(39, 15)
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "Prazo:"
        '
        'txtPrazo
        '
        Me.txtPrazo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPrazo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrazo.Location = New System.Drawing.Point(816, 22)
        Me.txtPrazo.Name = "txtPrazo"
        Me.txtPrazo.ReadOnly = True
        Me.txtPrazo.Size = New System.Drawing.Size(25, 23)
        Me.txtPrazo.TabIndex = 6
        Me.txtPrazo.TabStop = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(25, 77)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(58, 15)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Histórico:"
        '
        'txtHistorico
        '
        Me.txtHistorico.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtHistorico.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHistorico.Location = New System.Drawing.Point(89, 77)
        Me.txtHistorico.Multiline = True
        Me.txtHistorico.Name = "txtHistorico"
        Me.txtHistorico.ReadOnly = True
        Me.txtHistorico.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtHistorico.Size = New System.Drawing.Size(349, 79)
        Me.txtHistorico.TabIndex = 13
        Me.txtHistorico.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(355, 51)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(48, 15)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Motivo:"
        '
        'txtMotivo
        '
        Me.txtMotivo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMotivo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMotivo.Location = New System.Drawing.Point(409, 48)
        Me.txtMotivo.Name = "txtMotivo"
        Me.txtMotivo.ReadOnly = True
        Me.txtMotivo.Size = New System.Drawing.Size(471, 23)
        Me.txtMotivo.TabIndex = 11
        Me.txtMotivo.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(21, 25)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(62, 15)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Protocolo:"
        '
        'txtProtocolo
        '
        Me.txtProtocolo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProtocolo.Location = New System.Drawing.Point(89, 22)
        Me.txtProtocolo.Name = "txtProtocolo"
        Me.txtProtocolo.ReadOnly = True
        Me.txtProtocolo.Size = New System.Drawing.Size(100, 23)
        Me.txtProtocolo.TabIndex = 1
        Me.txtProtocolo.TabStop = False
        '
        'txtSubProtocolo
        '
        Me.txtSubProtocolo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSubProtocolo.Location = New System.Drawing.Point(188, 22)
        Me.txtSubProtocolo.Name = "txtSubProtocolo"
        Me.txtSubProtocolo.ReadOnly = True
        Me.txtSubProtocolo.Size = New System.Drawing.Size(20, 23)
        Me.txtSubProtocolo.TabIndex = 2
        Me.txtSubProtocolo.TabStop = False
        '
        'rbConsumidor
        '
        Me.rbConsumidor.AutoSize = True
        Me.rbConsumidor.Enabled = False
        Me.rbConsumidor.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbConsumidor.Location = New System.Drawing.Point(18, 23)
        Me.rbConsumidor.Name = "rbConsumidor"
        Me.rbConsumidor.Size = New System.Drawing.Size(91, 19)
        Me.rbConsumidor.TabIndex = 0
        Me.rbConsumidor.TabStop = True
        Me.rbConsumidor.Text = "Consumidor"
        Me.rbConsumidor.UseVisualStyleBackColor = True
        '
        'rbReclamante
        '
        Me.rbReclamante.AutoSize = True
        Me.rbReclamante.Enabled = False
        Me.rbReclamante.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbReclamante.Location = New System.Drawing.Point(115, 23)
        Me.rbReclamante.Name = "rbReclamante"
        Me.rbReclamante.Size = New System.Drawing.Size(87, 19)
        Me.rbReclamante.TabIndex = 1
        Me.rbReclamante.TabStop = True
        Me.rbReclamante.Text = "Reclamante"
        Me.rbReclamante.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Controls.Add(Me.txtNomeReclamante)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.txtCodigoReclamante)
        Me.GroupBox4.Controls.Add(Me.rbConsumidor)
        Me.GroupBox4.Controls.Add(Me.rbReclamante)
        Me.GroupBox4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(12, 229)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(15, 3, 15, 7)
        Me.GroupBox4.Size = New System.Drawing.Size(887, 55)
        Me.GroupBox4.TabIndex = 1
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Consumidor / Reclamante"
        '
        'txtNomeReclamante
        '
        Me.txtNomeReclamante.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNomeReclamante.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomeReclamante.Location = New System.Drawing.Point(319, 22)
        Me.txtNomeReclamante.Name = "txtNomeReclamante"
        Me.txtNomeReclamante.ReadOnly = True
        Me.txtNomeReclamante.Size = New System.Drawing.Size(561, 23)
        Me.txtNomeReclamante.TabIndex = 4
        Me.txtNomeReclamante.TabStop = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(208, 25)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(49, 15)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "Código:"
        '
        'txtCodigoReclamante
        '
        Me.txtCodigoReclamante.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigoReclamante.Location = New System.Drawing.Point(263, 22)
        Me.txtCodigoReclamante.Name = "txtCodigoReclamante"
        Me.txtCodigoReclamante.ReadOnly = True
        Me.txtCodigoReclamante.Size = New System.Drawing.Size(50, 23)
        Me.txtCodigoReclamante.TabIndex = 3
        Me.txtCodigoReclamante.TabStop = False
        Me.txtCodigoReclamante.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(12, 290)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(887, 240)
        Me.TabControl1.TabIndex = 2
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox5)
        Me.TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(879, 212)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Atendimento"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox5.Controls.Add(Me.Label24)
        Me.GroupBox5.Controls.Add(Me.txtPrioridadeISO)
        Me.GroupBox5.Controls.Add(Me.Label23)
        Me.GroupBox5.Controls.Add(Me.txtPrazoISO)
        Me.GroupBox5.Controls.Add(Me.btVerParcelamento)
        Me.GroupBox5.Controls.Add(Me.txtDataParcelamento)
        Me.GroupBox5.Controls.Add(Me.Label22)
        Me.GroupBox5.Controls.Add(Me.btVerConclusao)
        Me.GroupBox5.Controls.Add(Me.btVerAlocacao)
        Me.GroupBox5.Controls.Add(Me.btVerAgendamento)
        Me.GroupBox5.Controls.Add(Me.btVerReprovação)
        Me.GroupBox5.Controls.Add(Me.btVerCancelamento)
        Me.GroupBox5.Controls.Add(Me.txtCancelamento)
        Me.GroupBox5.Controls.Add(Me.Label19)
        Me.GroupBox5.Controls.Add(Me.txtReprovacao)
        Me.GroupBox5.Controls.Add(Me.Label18)
        Me.GroupBox5.Controls.Add(Me.Label17)
        Me.GroupBox5.Controls.Add(Me.txtConclusao)
        Me.GroupBox5.Controls.Add(Me.txtDataAlocacao)
        Me.GroupBox5.Controls.Add(Me.Label2)
        Me.GroupBox5.Controls.Add(Me.Label3)
        Me.GroupBox5.Controls.Add(Me.Label4)
        Me.GroupBox5.Controls.Add(Me.Label15)
        Me.GroupBox5.Controls.Add(Me.Label16)
        Me.GroupBox5.Controls.Add(Me.txtDataChegada)
        Me.GroupBox5.Controls.Add(Me.txtLocalizacao)
        Me.GroupBox5.Controls.Add(Me.txtDesalocacao)
        Me.GroupBox5.Controls.Add(Me.txtStatus)
        Me.GroupBox5.Controls.Add(Me.Label1)
        Me.GroupBox5.Controls.Add(Me.txtPrevisao)
        Me.GroupBox5.Controls.Add(Me.txtDataAgendamento)
        Me.GroupBox5.Controls.Add(Me.txtDataSolicitacao)
        Me.GroupBox5.Controls.Add(Me.Label14)
        Me.GroupBox5.Controls.Add(Me.Label13)
        Me.GroupBox5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Padding = New System.Windows.Forms.Padding(15, 3, 15, 7)
        Me.GroupBox5.Size = New System.Drawing.Size(867, 200)
        Me.GroupBox5.TabIndex = 0
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Movimentação"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(359, 53)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(85, 15)
        Me.Label24.TabIndex = 32
        Me.Label24.Text = "Prioridade ISO:"
        '
        'txtPrioridadeISO
        '
        Me.txtPrioridadeISO.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrioridadeISO.Location = New System.Drawing.Point(450, 51)
        Me.txtPrioridadeISO.Name = "txtPrioridadeISO"
        Me.txtPrioridadeISO.ReadOnly = True
        Me.txtPrioridadeISO.Size = New System.Drawing.Size(114, 23)
        Me.txtPrioridadeISO.TabIndex = 33
        Me.txtPrioridadeISO.TabStop = False
        Me.txtPrioridadeISO.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(384, 25)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(60, 15)
        Me.Label23.TabIndex = 30
        Me.Label23.Text = "Prazo ISO:"
        '
        'txtPrazoISO
        '
        Me.txtPrazoISO.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrazoISO.Location = New System.Drawing.Point(450, 22)
        Me.txtPrazoISO.Name = "txtPrazoISO"
        Me.txtPrazoISO.ReadOnly = True
        Me.txtPrazoISO.Size = New System.Drawing.Size(114, 23)
        Me.txtPrazoISO.TabIndex = 31
        Me.txtPrazoISO.TabStop = False
        Me.txtPrazoISO.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btVerParcelamento
        '
        Me.btVerParcelamento.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btVerParcelamento.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btVerParcelamento.Image = CType(resources.GetObject("btVerParcelamento.Image"), System.Drawing.Image)
        Me.btVerParcelamento.Location = New System.Drawing.Point(825, 50)
        Me.btVerParcelamento.Name = "btVerParcelamento"
        Me.btVerParcelamento.Size = New System.Drawing.Size(24, 24)
        Me.btVerParcelamento.TabIndex = 29
        Me.btVerParcelamento.UseVisualStyleBackColor = True
        '
        'txtDataParcelamento
        '
        Me.txtDataParcelamento.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDataParcelamento.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDataParcelamento.Location = New System.Drawing.Point(659, 51)
        Me.txtDataParcelamento.Name = "txtDataParcelamento"
        Me.txtDataParcelamento.ReadOnly = True
        Me.txtDataParcelamento.Size = New System.Drawing.Size(160, 23)
        Me.txtDataParcelamento.TabIndex = 28
        Me.txtDataParcelamento.TabStop = False
        Me.txtDataParcelamento.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label22
        '
        Me.Label22.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(570, 55)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(83, 15)
        Me.Label22.TabIndex = 27
        Me.Label22.Text = "Parcelamento:"
        '
        'btVerConclusao
        '
        Me.btVerConclusao.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btVerConclusao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btVerConclusao.Image = CType(resources.GetObject("btVerConclusao.Image"), System.Drawing.Image)
        Me.btVerConclusao.Location = New System.Drawing.Point(825, 166)
        Me.btVerConclusao.Name = "btVerConclusao"
        Me.btVerConclusao.Size = New System.Drawing.Size(24, 24)
        Me.btVerConclusao.TabIndex = 26
        Me.btVerConclusao.UseVisualStyleBackColor = True
        '
        'btVerAlocacao
        '
        Me.btVerAlocacao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btVerAlocacao.Image = CType(resources.GetObject("btVerAlocacao.Image"), System.Drawing.Image)
        Me.btVerAlocacao.Location = New System.Drawing.Point(332, 50)
        Me.btVerAlocacao.Name = "btVerAlocacao"
        Me.btVerAlocacao.Size = New System.Drawing.Size(24, 24)
        Me.btVerAlocacao.TabIndex = 4
        Me.btVerAlocacao.UseVisualStyleBackColor = True
        '
        'btVerAgendamento
        '
        Me.btVerAgendamento.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btVerAgendamento.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btVerAgendamento.Image = CType(resources.GetObject("btVerAgendamento.Image"), System.Drawing.Image)
        Me.btVerAgendamento.Location = New System.Drawing.Point(825, 79)
        Me.btVerAgendamento.Name = "btVerAgendamento"
        Me.btVerAgendamento.Size = New System.Drawing.Size(24, 24)
        Me.btVerAgendamento.TabIndex = 17
        Me.btVerAgendamento.UseVisualStyleBackColor = True
        '
        'btVerReprovação
        '
        Me.btVerReprovação.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btVerReprovação.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btVerReprovação.Image = CType(resources.GetObject("btVerReprovação.Image"), System.Drawing.Image)
        Me.btVerReprovação.Location = New System.Drawing.Point(825, 108)
        Me.btVerReprovação.Name = "btVerReprovação"
        Me.btVerReprovação.Size = New System.Drawing.Size(24, 24)
        Me.btVerReprovação.TabIndex = 20
        Me.btVerReprovação.UseVisualStyleBackColor = True
        '
        'btVerCancelamento
        '
        Me.btVerCancelamento.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btVerCancelamento.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btVerCancelamento.Image = CType(resources.GetObject("btVerCancelamento.Image"), System.Drawing.Image)
        Me.btVerCancelamento.Location = New System.Drawing.Point(825, 137)
        Me.btVerCancelamento.Name = "btVerCancelamento"
        Me.btVerCancelamento.Size = New System.Drawing.Size(24, 24)
        Me.btVerCancelamento.TabIndex = 23
        Me.btVerCancelamento.UseVisualStyleBackColor = True
        '
        'txtCancelamento
        '
        Me.txtCancelamento.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCancelamento.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCancelamento.Location = New System.Drawing.Point(659, 138)
        Me.txtCancelamento.Name = "txtCancelamento"
        Me.txtCancelamento.ReadOnly = True
        Me.txtCancelamento.Size = New System.Drawing.Size(160, 23)
        Me.txtCancelamento.TabIndex = 22
        Me.txtCancelamento.TabStop = False
        Me.txtCancelamento.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label19
        '
        Me.Label19.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(566, 141)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(87, 15)
        Me.Label19.TabIndex = 21
        Me.Label19.Text = "Cancelamento:"
        '
        'txtReprovacao
        '
        Me.txtReprovacao.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtReprovacao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReprovacao.Location = New System.Drawing.Point(659, 109)
        Me.txtReprovacao.Name = "txtReprovacao"
        Me.txtReprovacao.ReadOnly = True
        Me.txtReprovacao.Size = New System.Drawing.Size(160, 23)
        Me.txtReprovacao.TabIndex = 19
        Me.txtReprovacao.TabStop = False
        Me.txtReprovacao.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label18
        '
        Me.Label18.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(581, 112)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(72, 15)
        Me.Label18.TabIndex = 18
        Me.Label18.Text = "Reprovação:"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(569, 25)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(84, 15)
        Me.Label17.TabIndex = 13
        Me.Label17.Text = "Encerramento:"
        '
        'txtConclusao
        '
        Me.txtConclusao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtConclusao.Location = New System.Drawing.Point(659, 22)
        Me.txtConclusao.Name = "txtConclusao"
        Me.txtConclusao.ReadOnly = True
        Me.txtConclusao.Size = New System.Drawing.Size(160, 23)
        Me.txtConclusao.TabIndex = 14
        Me.txtConclusao.TabStop = False
        Me.txtConclusao.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDataAlocacao
        '
        Me.txtDataAlocacao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDataAlocacao.Location = New System.Drawing.Point(166, 51)
        Me.txtDataAlocacao.Name = "txtDataAlocacao"
        Me.txtDataAlocacao.ReadOnly = True
        Me.txtDataAlocacao.Size = New System.Drawing.Size(160, 23)
        Me.txtDataAlocacao.TabIndex = 3
        Me.txtDataAlocacao.TabStop = False
        Me.txtDataAlocacao.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(42, 170)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(116, 15)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Previsão de Término:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(24, 141)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(136, 15)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Desalocação do Plantão:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(18, 112)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(142, 15)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Localização do Problema:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(56, 83)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(104, 15)
        Me.Label15.TabIndex = 5
        Me.Label15.Text = "Chegada ao Local:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(41, 54)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(119, 15)
        Me.Label16.TabIndex = 2
        Me.Label16.Text = "Alocação do Plantão:"
        '
        'txtDataChegada
        '
        Me.txtDataChegada.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDataChegada.Location = New System.Drawing.Point(166, 80)
        Me.txtDataChegada.Name = "txtDataChegada"
        Me.txtDataChegada.ReadOnly = True
        Me.txtDataChegada.Size = New System.Drawing.Size(160, 23)
        Me.txtDataChegada.TabIndex = 6
        Me.txtDataChegada.TabStop = False
        Me.txtDataChegada.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLocalizacao
        '
        Me.txtLocalizacao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLocalizacao.Location = New System.Drawing.Point(166, 109)
        Me.txtLocalizacao.Name = "txtLocalizacao"
        Me.txtLocalizacao.ReadOnly = True
        Me.txtLocalizacao.Size = New System.Drawing.Size(160, 23)
        Me.txtLocalizacao.TabIndex = 8
        Me.txtLocalizacao.TabStop = False
        Me.txtLocalizacao.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDesalocacao
        '
        Me.txtDesalocacao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDesalocacao.Location = New System.Drawing.Point(166, 138)
        Me.txtDesalocacao.Name = "txtDesalocacao"
        Me.txtDesalocacao.ReadOnly = True
        Me.txtDesalocacao.Size = New System.Drawing.Size(160, 23)
        Me.txtDesalocacao.TabIndex = 10
        Me.txtDesalocacao.TabStop = False
        Me.txtDesalocacao.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtStatus
        '
        Me.txtStatus.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtStatus.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStatus.Location = New System.Drawing.Point(659, 167)
        Me.txtStatus.Name = "txtStatus"
        Me.txtStatus.ReadOnly = True
        Me.txtStatus.Size = New System.Drawing.Size(160, 23)
        Me.txtStatus.TabIndex = 25
        Me.txtStatus.TabStop = False
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(611, 170)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 15)
        Me.Label1.TabIndex = 24
        Me.Label1.Text = "Status:"
        '
        'txtPrevisao
        '
        Me.txtPrevisao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrevisao.Location = New System.Drawing.Point(166, 167)
        Me.txtPrevisao.Name = "txtPrevisao"
        Me.txtPrevisao.ReadOnly = True
        Me.txtPrevisao.Size = New System.Drawing.Size(160, 23)
        Me.txtPrevisao.TabIndex = 12
        Me.txtPrevisao.TabStop = False
        Me.txtPrevisao.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDataAgendamento
        '
        Me.txtDataAgendamento.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDataAgendamento.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDataAgendamento.Location = New System.Drawing.Point(659, 80)
        Me.txtDataAgendamento.Name = "txtDataAgendamento"
        Me.txtDataAgendamento.ReadOnly = True
        Me.txtDataAgendamento.Size = New System.Drawing.Size(160, 23)
        Me.txtDataAgendamento.TabIndex = 16
        Me.txtDataAgendamento.TabStop = False
        Me.txtDataAgendamento.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDataSolicitacao
        '
        Me.txtDataSolicitacao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDataSolicitacao.Location = New System.Drawing.Point(166, 22)
        Me.txtDataSolicitacao.Name = "txtDataSolicitacao"
        Me.txtDataSolicitacao.ReadOnly = True
        Me.txtDataSolicitacao.Size = New System.Drawing.Size(160, 23)
        Me.txtDataSolicitacao.TabIndex = 1
        Me.txtDataSolicitacao.TabStop = False
        Me.txtDataSolicitacao.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label14
        '
        Me.Label14.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(567, 83)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(86, 15)
        Me.Label14.TabIndex = 15
        Me.Label14.Text = "Agendamento:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(70, 25)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(90, 15)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "Abertura da OS:"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(879, 212)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Histórico"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Label21)
        Me.TabPage3.Controls.Add(Me.Label20)
        Me.TabPage3.Controls.Add(Me.txtMediacao)
        Me.TabPage3.Controls.Add(Me.txtHistoricoConclusao)
        Me.TabPage3.Location = New System.Drawing.Point(4, 24)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(879, 212)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Conclusão/Outros detalhes"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(453, 3)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(62, 15)
        Me.Label21.TabIndex = 3
        Me.Label21.Text = "Mediação:"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(6, 3)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(66, 15)
        Me.Label20.TabIndex = 2
        Me.Label20.Text = "Conclusão:"
        '
        'txtMediacao
        '
        Me.txtMediacao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMediacao.Location = New System.Drawing.Point(451, 21)
        Me.txtMediacao.Multiline = True
        Me.txtMediacao.Name = "txtMediacao"
        Me.txtMediacao.ReadOnly = True
        Me.txtMediacao.Size = New System.Drawing.Size(422, 185)
        Me.txtMediacao.TabIndex = 1
        '
        'txtHistoricoConclusao
        '
        Me.txtHistoricoConclusao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHistoricoConclusao.Location = New System.Drawing.Point(6, 21)
        Me.txtHistoricoConclusao.Multiline = True
        Me.txtHistoricoConclusao.Name = "txtHistoricoConclusao"
        Me.txtHistoricoConclusao.ReadOnly = True
        Me.txtHistoricoConclusao.Size = New System.Drawing.Size(439, 185)
        Me.txtHistoricoConclusao.TabIndex = 0
        '
        'tsMenuSuperior
        '
        Me.tsMenuSuperior.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.tsMenuSuperior.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btSalvar, Me.btImpReclamacao, Me.btImpSolicitacao, Me.btImpCroqui, Me.btImpContratoNovaLigacao, Me.btImpVistoria, Me.btImpAcompanhamento, Me.btImpLaudoDanoEletrico, Me.btImpAnalisePerturbacaoPeriodo, Me.btImpCargaInstalada, Me.btImpParcelamento, Me.btImpParcelamentoDet, Me.btImpTransferencia, Me.btHistoricoOS, Me.btFormulaReprovaPoda, Me.btImpTermoInspencao, Me.btFechar, Me.ToolStripSeparator4, Me.tsbUrgenciaEmergencia})
        Me.tsMenuSuperior.Location = New System.Drawing.Point(0, 0)
        Me.tsMenuSuperior.Name = "tsMenuSuperior"
        Me.tsMenuSuperior.Padding = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.tsMenuSuperior.Size = New System.Drawing.Size(911, 54)
        Me.tsMenuSuperior.TabIndex = 3
        Me.tsMenuSuperior.Text = "ToolStripEx1"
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
        'btImpReclamacao
        '
        Me.btImpReclamacao.Image = CType(resources.GetObject("btImpReclamacao.Image"), System.Drawing.Image)
        Me.btImpReclamacao.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btImpReclamacao.Name = "btImpReclamacao"
        Me.btImpReclamacao.Size = New System.Drawing.Size(75, 51)
        Me.btImpReclamacao.Text = "Reclamação"
        Me.btImpReclamacao.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btImpSolicitacao
        '
        Me.btImpSolicitacao.Image = CType(resources.GetObject("btImpSolicitacao.Image"), System.Drawing.Image)
        Me.btImpSolicitacao.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btImpSolicitacao.Name = "btImpSolicitacao"
        Me.btImpSolicitacao.Size = New System.Drawing.Size(68, 51)
        Me.btImpSolicitacao.Text = "Solicitação"
        Me.btImpSolicitacao.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btImpCroqui
        '
        Me.btImpCroqui.Image = CType(resources.GetObject("btImpCroqui.Image"), System.Drawing.Image)
        Me.btImpCroqui.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btImpCroqui.Name = "btImpCroqui"
        Me.btImpCroqui.Size = New System.Drawing.Size(47, 51)
        Me.btImpCroqui.Text = "Croqui"
        Me.btImpCroqui.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btImpContratoNovaLigacao
        '
        Me.btImpContratoNovaLigacao.Image = CType(resources.GetObject("btImpContratoNovaLigacao.Image"), System.Drawing.Image)
        Me.btImpContratoNovaLigacao.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btImpContratoNovaLigacao.Name = "btImpContratoNovaLigacao"
        Me.btImpContratoNovaLigacao.Size = New System.Drawing.Size(58, 51)
        Me.btImpContratoNovaLigacao.Text = "Contrato"
        Me.btImpContratoNovaLigacao.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btImpVistoria
        '
        Me.btImpVistoria.Image = CType(resources.GetObject("btImpVistoria.Image"), System.Drawing.Image)
        Me.btImpVistoria.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btImpVistoria.Name = "btImpVistoria"
        Me.btImpVistoria.Size = New System.Drawing.Size(50, 51)
        Me.btImpVistoria.Text = "Vistoria"
        Me.btImpVistoria.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btImpAcompanhamento
        '
        Me.btImpAcompanhamento.Image = CType(resources.GetObject("btImpAcompanhamento.Image"), System.Drawing.Image)
        Me.btImpAcompanhamento.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btImpAcompanhamento.Name = "btImpAcompanhamento"
        Me.btImpAcompanhamento.Size = New System.Drawing.Size(53, 51)
        Me.btImpAcompanhamento.Text = "Acomp."
        Me.btImpAcompanhamento.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btImpLaudoDanoEletrico
        '
        Me.btImpLaudoDanoEletrico.Image = CType(resources.GetObject("btImpLaudoDanoEletrico.Image"), System.Drawing.Image)
        Me.btImpLaudoDanoEletrico.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btImpLaudoDanoEletrico.Name = "btImpLaudoDanoEletrico"
        Me.btImpLaudoDanoEletrico.Size = New System.Drawing.Size(44, 51)
        Me.btImpLaudoDanoEletrico.Text = "Laudo"
        Me.btImpLaudoDanoEletrico.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btImpAnalisePerturbacaoPeriodo
        '
        Me.btImpAnalisePerturbacaoPeriodo.Image = CType(resources.GetObject("btImpAnalisePerturbacaoPeriodo.Image"), System.Drawing.Image)
        Me.btImpAnalisePerturbacaoPeriodo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btImpAnalisePerturbacaoPeriodo.Name = "btImpAnalisePerturbacaoPeriodo"
        Me.btImpAnalisePerturbacaoPeriodo.Size = New System.Drawing.Size(94, 51)
        Me.btImpAnalisePerturbacaoPeriodo.Text = "Análise Perturb."
        Me.btImpAnalisePerturbacaoPeriodo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btImpCargaInstalada
        '
        Me.btImpCargaInstalada.Image = CType(resources.GetObject("btImpCargaInstalada.Image"), System.Drawing.Image)
        Me.btImpCargaInstalada.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btImpCargaInstalada.Name = "btImpCargaInstalada"
        Me.btImpCargaInstalada.Size = New System.Drawing.Size(67, 51)
        Me.btImpCargaInstalada.Text = "Carga Inst."
        Me.btImpCargaInstalada.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btImpParcelamento
        '
        Me.btImpParcelamento.Image = CType(resources.GetObject("btImpParcelamento.Image"), System.Drawing.Image)
        Me.btImpParcelamento.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btImpParcelamento.Name = "btImpParcelamento"
        Me.btImpParcelamento.Size = New System.Drawing.Size(84, 51)
        Me.btImpParcelamento.Text = "Parcelamento"
        Me.btImpParcelamento.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btImpParcelamentoDet
        '
        Me.btImpParcelamentoDet.Image = CType(resources.GetObject("btImpParcelamentoDet.Image"), System.Drawing.Image)
        Me.btImpParcelamentoDet.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btImpParcelamentoDet.Name = "btImpParcelamentoDet"
        Me.btImpParcelamentoDet.Size = New System.Drawing.Size(94, 51)
        Me.btImpParcelamentoDet.Text = "Parcel. Detalhes"
        Me.btImpParcelamentoDet.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btImpTransferencia
        '
        Me.btImpTransferencia.Image = CType(resources.GetObject("btImpTransferencia.Image"), System.Drawing.Image)
        Me.btImpTransferencia.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btImpTransferencia.Name = "btImpTransferencia"
        Me.btImpTransferencia.Size = New System.Drawing.Size(80, 51)
        Me.btImpTransferencia.Text = "Transferência"
        Me.btImpTransferencia.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btHistoricoOS
        '
        Me.btHistoricoOS.Image = CType(resources.GetObject("btHistoricoOS.Image"), System.Drawing.Image)
        Me.btHistoricoOS.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btHistoricoOS.Name = "btHistoricoOS"
        Me.btHistoricoOS.Size = New System.Drawing.Size(77, 51)
        Me.btHistoricoOS.Text = "Histórico OS"
        Me.btHistoricoOS.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btFormulaReprovaPoda
        '
        Me.btFormulaReprovaPoda.Image = CType(resources.GetObject("btFormulaReprovaPoda.Image"), System.Drawing.Image)
        Me.btFormulaReprovaPoda.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btFormulaReprovaPoda.Name = "btFormulaReprovaPoda"
        Me.btFormulaReprovaPoda.Size = New System.Drawing.Size(84, 51)
        Me.btFormulaReprovaPoda.Text = "Reprova Poda"
        Me.btFormulaReprovaPoda.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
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
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 54)
        Me.ToolStripSeparator4.Visible = False
        '
        'tsbUrgenciaEmergencia
        '
        Me.tsbUrgenciaEmergencia.AutoToolTip = False
        Me.tsbUrgenciaEmergencia.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuReclamacaoTensaoFornec, Me.mnuReclamacaoDanoEletrico, Me.ToolStripSeparator1, Me.mnuImpLigacaoNova, Me.mnuContratoNovaLigacao, Me.mnuVistoria, Me.mnuVistoriaUnidadeConsumidora, Me.mnuDesligamentoPedido, Me.mnuAcompTrocaMed, Me.mnuDesligamentoProgramado, Me.ToolStripSeparator2, Me.mnuCroquiOrdem, Me.mnuCroquiVerifiLeit, Me.mnuCroquiAfericaoMed, Me.mnuCroquiTrocaMed})
        Me.tsbUrgenciaEmergencia.Image = CType(resources.GetObject("tsbUrgenciaEmergencia.Image"), System.Drawing.Image)
        Me.tsbUrgenciaEmergencia.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbUrgenciaEmergencia.Name = "tsbUrgenciaEmergencia"
        Me.tsbUrgenciaEmergencia.Size = New System.Drawing.Size(74, 51)
        Me.tsbUrgenciaEmergencia.Text = "Impressão"
        Me.tsbUrgenciaEmergencia.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tsbUrgenciaEmergencia.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbUrgenciaEmergencia.Visible = False
        '
        'mnuReclamacaoTensaoFornec
        '
        Me.mnuReclamacaoTensaoFornec.Name = "mnuReclamacaoTensaoFornec"
        Me.mnuReclamacaoTensaoFornec.Size = New System.Drawing.Size(412, 22)
        Me.mnuReclamacaoTensaoFornec.Text = "20.06 - Reclamação - Tensão de Fornecimento - OK"
        '
        'mnuReclamacaoDanoEletrico
        '
        Me.mnuReclamacaoDanoEletrico.Name = "mnuReclamacaoDanoEletrico"
        Me.mnuReclamacaoDanoEletrico.Size = New System.Drawing.Size(412, 22)
        Me.mnuReclamacaoDanoEletrico.Text = "20.08 - Reclamação - Dano Elétrico - OK"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(409, 6)
        '
        'mnuImpLigacaoNova
        '
        Me.mnuImpLigacaoNova.Name = "mnuImpLigacaoNova"
        Me.mnuImpLigacaoNova.Size = New System.Drawing.Size(412, 22)
        Me.mnuImpLigacaoNova.Text = "30.01 - Solicitação de Ligação Definitiva - OK"
        '
        'mnuContratoNovaLigacao
        '
        Me.mnuContratoNovaLigacao.Name = "mnuContratoNovaLigacao"
        Me.mnuContratoNovaLigacao.Size = New System.Drawing.Size(412, 22)
        Me.mnuContratoNovaLigacao.Text = "30.01.01 - Contrato Nova Ligação - OK"
        '
        'mnuVistoria
        '
        Me.mnuVistoria.Name = "mnuVistoria"
        Me.mnuVistoria.Size = New System.Drawing.Size(412, 22)
        Me.mnuVistoria.Text = "30.01.01 - Vistoria - OK"
        '
        'mnuVistoriaUnidadeConsumidora
        '
        Me.mnuVistoriaUnidadeConsumidora.Name = "mnuVistoriaUnidadeConsumidora"
        Me.mnuVistoriaUnidadeConsumidora.Size = New System.Drawing.Size(412, 22)
        Me.mnuVistoriaUnidadeConsumidora.Text = "30.01.01 - Vistoria de Unidade Consumidora - OK"
        '
        'mnuDesligamentoPedido
        '
        Me.mnuDesligamentoPedido.Name = "mnuDesligamentoPedido"
        Me.mnuDesligamentoPedido.Size = New System.Drawing.Size(412, 22)
        Me.mnuDesligamentoPedido.Text = "30.03 - Desligamento à Pedido - OK"
        '
        'mnuAcompTrocaMed
        '
        Me.mnuAcompTrocaMed.Name = "mnuAcompTrocaMed"
        Me.mnuAcompTrocaMed.Size = New System.Drawing.Size(412, 22)
        Me.mnuAcompTrocaMed.Text = "30.10 - Registro de Acompanhamento de Troca de Medidor - OK"
        '
        'mnuDesligamentoProgramado
        '
        Me.mnuDesligamentoProgramado.Name = "mnuDesligamentoProgramado"
        Me.mnuDesligamentoProgramado.Size = New System.Drawing.Size(412, 22)
        Me.mnuDesligamentoProgramado.Text = "30.11.06 - Desligamento Programado - OK"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(409, 6)
        '
        'mnuCroquiOrdem
        '
        Me.mnuCroquiOrdem.Name = "mnuCroquiOrdem"
        Me.mnuCroquiOrdem.Size = New System.Drawing.Size(412, 22)
        Me.mnuCroquiOrdem.Text = "30.02 - Croqui - Ordem de Serviço - OK"
        '
        'mnuCroquiVerifiLeit
        '
        Me.mnuCroquiVerifiLeit.Name = "mnuCroquiVerifiLeit"
        Me.mnuCroquiVerifiLeit.Size = New System.Drawing.Size(412, 22)
        Me.mnuCroquiVerifiLeit.Text = "30.06 - Croqui - Verificação de Leitura - OK"
        '
        'mnuCroquiAfericaoMed
        '
        Me.mnuCroquiAfericaoMed.Name = "mnuCroquiAfericaoMed"
        Me.mnuCroquiAfericaoMed.Size = New System.Drawing.Size(412, 22)
        Me.mnuCroquiAfericaoMed.Text = "30.07 - Croqui - Aferição de Medidor - OK"
        '
        'mnuCroquiTrocaMed
        '
        Me.mnuCroquiTrocaMed.Name = "mnuCroquiTrocaMed"
        Me.mnuCroquiTrocaMed.Size = New System.Drawing.Size(412, 22)
        Me.mnuCroquiTrocaMed.Text = "30.10 - Croqui - Troca de Medidor - OK"
        '
        'btImpTermoInspencao
        '
        Me.btImpTermoInspencao.Image = CType(resources.GetObject("btImpTermoInspencao.Image"), System.Drawing.Image)
        Me.btImpTermoInspencao.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btImpTermoInspencao.Name = "btImpTermoInspencao"
        Me.btImpTermoInspencao.Size = New System.Drawing.Size(38, 51)
        Me.btImpTermoInspencao.Text = "T.O.I."
        Me.btImpTermoInspencao.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'frmOrdemServicoVisualizacao
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(911, 540)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.tsMenuSuperior)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOrdemServicoVisualizacao"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Visualização de Ordem de Serviço"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.tsMenuSuperior.ResumeLayout(False)
        Me.tsMenuSuperior.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
