<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOrdemServicoParcelamento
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
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lbMensagem = New System.Windows.Forms.ListBox()
        Me.lvAberto = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader13 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader14 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtSolicitante = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtZLC = New System.Windows.Forms.TextBox()
        Me.txtDescricaoUC = New System.Windows.Forms.TextBox()
        Me.txtCodigoUC = New System.Windows.Forms.TextBox()
        Me.lblVar = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblTotalAberto = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblTotalParcelar = New System.Windows.Forms.ToolStripStatusLabel()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtValorEntrada = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lvParcela = New System.Windows.Forms.ListView()
        Me.ColumnHeader15 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader16 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.txtQuantParcela = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.lvUC = New System.Windows.Forms.ListView()
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.btn_Vincular_Remove_Unidade_Consumidora = New System.Windows.Forms.Button()
        Me.btn_Vincular_Inclui_Unidade_Consumidora = New System.Windows.Forms.Button()
        Me.btn_Vincular_Limpar_Pesquisa_Unidade_Consumidora = New System.Windows.Forms.Button()
        Me.btn_Vincular_Pesquisa_Unidade_Consumidora = New System.Windows.Forms.Button()
        Me.txtZLCUCVinculada = New System.Windows.Forms.TextBox()
        Me.txtDescricaoUCVinculada = New System.Windows.Forms.TextBox()
        Me.txtCodigoUCVinculada = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtCodigoPrincipal = New System.Windows.Forms.TextBox()
        Me.ts_Principal = New Modulos.ToolStripEx()
        Me.tsb_Salvar = New System.Windows.Forms.ToolStripButton()
        Me.tsb_Cancelar = New System.Windows.Forms.ToolStripButton()
        Me.txtCodigoC = New System.Windows.Forms.TextBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.chk_Parcelmamento_Cartao = New System.Windows.Forms.CheckBox()
        Me.txt_Nome_Titular_Cartao = New System.Windows.Forms.TextBox()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.ts_Principal.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lbMensagem)
        Me.GroupBox2.Controls.Add(Me.lvAberto)
        Me.GroupBox2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(12, 302)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(689, 244)
        Me.GroupBox2.TabIndex = 6
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Faturas em Aberto"
        '
        'lbMensagem
        '
        Me.lbMensagem.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbMensagem.FormattingEnabled = True
        Me.lbMensagem.ItemHeight = 15
        Me.lbMensagem.Location = New System.Drawing.Point(6, 174)
        Me.lbMensagem.Name = "lbMensagem"
        Me.lbMensagem.Size = New System.Drawing.Size(677, 64)
        Me.lbMensagem.TabIndex = 1
        '
        'lvAberto
        '
        Me.lvAberto.CheckBoxes = True
        Me.lvAberto.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader5, Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader12, Me.ColumnHeader13, Me.ColumnHeader14})
        Me.lvAberto.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvAberto.FullRowSelect = True
        Me.lvAberto.Location = New System.Drawing.Point(6, 16)
        Me.lvAberto.MultiSelect = False
        Me.lvAberto.Name = "lvAberto"
        Me.lvAberto.Size = New System.Drawing.Size(677, 152)
        Me.lvAberto.TabIndex = 0
        Me.lvAberto.UseCompatibleStateImageBehavior = False
        Me.lvAberto.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Código"
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Comp."
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Vencimento"
        Me.ColumnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader3.Width = 85
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Total (R$)"
        Me.ColumnHeader5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader5.Width = 85
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Cód UC"
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "ZLC"
        Me.ColumnHeader11.Width = 100
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "Rota"
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "Seq"
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "Nome"
        Me.ColumnHeader14.Width = 250
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtSolicitante)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtZLC)
        Me.GroupBox1.Controls.Add(Me.txtDescricaoUC)
        Me.GroupBox1.Controls.Add(Me.txtCodigoUC)
        Me.GroupBox1.Controls.Add(Me.lblVar)
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(12, 57)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(15, 3, 15, 7)
        Me.GroupBox1.Size = New System.Drawing.Size(870, 52)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Dados da UC Solicitante"
        '
        'txtSolicitante
        '
        Me.txtSolicitante.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSolicitante.Location = New System.Drawing.Point(583, 22)
        Me.txtSolicitante.Name = "txtSolicitante"
        Me.txtSolicitante.Size = New System.Drawing.Size(281, 23)
        Me.txtSolicitante.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(512, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 15)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Solicitante:"
        '
        'txtZLC
        '
        Me.txtZLC.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtZLC.Location = New System.Drawing.Point(145, 22)
        Me.txtZLC.Name = "txtZLC"
        Me.txtZLC.ReadOnly = True
        Me.txtZLC.Size = New System.Drawing.Size(100, 23)
        Me.txtZLC.TabIndex = 2
        Me.txtZLC.TabStop = False
        Me.txtZLC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDescricaoUC
        '
        Me.txtDescricaoUC.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescricaoUC.Location = New System.Drawing.Point(251, 22)
        Me.txtDescricaoUC.Name = "txtDescricaoUC"
        Me.txtDescricaoUC.ReadOnly = True
        Me.txtDescricaoUC.Size = New System.Drawing.Size(255, 23)
        Me.txtDescricaoUC.TabIndex = 3
        Me.txtDescricaoUC.TabStop = False
        '
        'txtCodigoUC
        '
        Me.txtCodigoUC.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigoUC.Location = New System.Drawing.Point(89, 22)
        Me.txtCodigoUC.Name = "txtCodigoUC"
        Me.txtCodigoUC.ReadOnly = True
        Me.txtCodigoUC.Size = New System.Drawing.Size(50, 23)
        Me.txtCodigoUC.TabIndex = 1
        Me.txtCodigoUC.TabStop = False
        Me.txtCodigoUC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblVar
        '
        Me.lblVar.AutoSize = True
        Me.lblVar.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVar.Location = New System.Drawing.Point(15, 25)
        Me.lblVar.Name = "lblVar"
        Me.lblVar.Size = New System.Drawing.Size(68, 15)
        Me.lblVar.TabIndex = 0
        Me.lblVar.Text = "Código UC:"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.lblTotalAberto, Me.ToolStripStatusLabel2, Me.lblTotalParcelar})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 549)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(894, 22)
        Me.StatusStrip1.TabIndex = 8
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(118, 17)
        Me.ToolStripStatusLabel1.Text = "Total em Aberto (R$):"
        '
        'lblTotalAberto
        '
        Me.lblTotalAberto.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalAberto.Name = "lblTotalAberto"
        Me.lblTotalAberto.Size = New System.Drawing.Size(31, 17)
        Me.lblTotalAberto.Text = "0,00"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(113, 17)
        Me.ToolStripStatusLabel2.Text = "Total à Parcelar (R$):"
        '
        'lblTotalParcelar
        '
        Me.lblTotalParcelar.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalParcelar.Name = "lblTotalParcelar"
        Me.lblTotalParcelar.Size = New System.Drawing.Size(31, 17)
        Me.lblTotalParcelar.Text = "0,00"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtValorEntrada)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.lvParcela)
        Me.GroupBox3.Controls.Add(Me.txtQuantParcela)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(707, 261)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(175, 285)
        Me.GroupBox3.TabIndex = 7
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Detalhes do Parcelamento"
        '
        'txtValorEntrada
        '
        Me.txtValorEntrada.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorEntrada.Location = New System.Drawing.Point(69, 51)
        Me.txtValorEntrada.Name = "txtValorEntrada"
        Me.txtValorEntrada.Size = New System.Drawing.Size(100, 23)
        Me.txtValorEntrada.TabIndex = 3
        Me.txtValorEntrada.Text = "0,00"
        Me.txtValorEntrada.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(13, 54)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 15)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Entrada:"
        '
        'lvParcela
        '
        Me.lvParcela.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader15, Me.ColumnHeader16})
        Me.lvParcela.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvParcela.FullRowSelect = True
        Me.lvParcela.Location = New System.Drawing.Point(6, 80)
        Me.lvParcela.MultiSelect = False
        Me.lvParcela.Name = "lvParcela"
        Me.lvParcela.Size = New System.Drawing.Size(163, 199)
        Me.lvParcela.TabIndex = 4
        Me.lvParcela.UseCompatibleStateImageBehavior = False
        Me.lvParcela.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Text = "Parcela"
        '
        'ColumnHeader16
        '
        Me.ColumnHeader16.Text = "Valor"
        Me.ColumnHeader16.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader16.Width = 82
        '
        'txtQuantParcela
        '
        Me.txtQuantParcela.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQuantParcela.Location = New System.Drawing.Point(114, 22)
        Me.txtQuantParcela.Name = "txtQuantParcela"
        Me.txtQuantParcela.Size = New System.Drawing.Size(55, 23)
        Me.txtQuantParcela.TabIndex = 1
        Me.txtQuantParcela.Text = "2"
        Me.txtQuantParcela.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(13, 25)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(95, 15)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Qtde Prestações:"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.lvUC)
        Me.GroupBox4.Controls.Add(Me.btn_Vincular_Remove_Unidade_Consumidora)
        Me.GroupBox4.Controls.Add(Me.btn_Vincular_Inclui_Unidade_Consumidora)
        Me.GroupBox4.Controls.Add(Me.btn_Vincular_Limpar_Pesquisa_Unidade_Consumidora)
        Me.GroupBox4.Controls.Add(Me.btn_Vincular_Pesquisa_Unidade_Consumidora)
        Me.GroupBox4.Controls.Add(Me.txtZLCUCVinculada)
        Me.GroupBox4.Controls.Add(Me.txtDescricaoUCVinculada)
        Me.GroupBox4.Controls.Add(Me.txtCodigoUCVinculada)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(12, 115)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(870, 137)
        Me.GroupBox4.TabIndex = 4
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Vincular outras UCs"
        '
        'lvUC
        '
        Me.lvUC.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader4, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9})
        Me.lvUC.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvUC.FullRowSelect = True
        Me.lvUC.Location = New System.Drawing.Point(6, 51)
        Me.lvUC.MultiSelect = False
        Me.lvUC.Name = "lvUC"
        Me.lvUC.Size = New System.Drawing.Size(858, 80)
        Me.lvUC.TabIndex = 8
        Me.lvUC.UseCompatibleStateImageBehavior = False
        Me.lvUC.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Código"
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "ZLC"
        Me.ColumnHeader6.Width = 100
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Rota"
        Me.ColumnHeader7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Seq"
        Me.ColumnHeader8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Nome"
        Me.ColumnHeader9.Width = 540
        '
        'btn_Vincular_Remove_Unidade_Consumidora
        '
        Me.btn_Vincular_Remove_Unidade_Consumidora.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Vincular_Remove_Unidade_Consumidora.Image = My.Resources.Resources.remove1
        Me.btn_Vincular_Remove_Unidade_Consumidora.Location = New System.Drawing.Point(840, 21)
        Me.btn_Vincular_Remove_Unidade_Consumidora.Name = "btn_Vincular_Remove_Unidade_Consumidora"
        Me.btn_Vincular_Remove_Unidade_Consumidora.Size = New System.Drawing.Size(24, 25)
        Me.btn_Vincular_Remove_Unidade_Consumidora.TabIndex = 7
        Me.btn_Vincular_Remove_Unidade_Consumidora.UseVisualStyleBackColor = True
        '
        'btn_Vincular_Inclui_Unidade_Consumidora
        '
        Me.btn_Vincular_Inclui_Unidade_Consumidora.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Vincular_Inclui_Unidade_Consumidora.Image = My.Resources.Resources.add1
        Me.btn_Vincular_Inclui_Unidade_Consumidora.Location = New System.Drawing.Point(817, 21)
        Me.btn_Vincular_Inclui_Unidade_Consumidora.Name = "btn_Vincular_Inclui_Unidade_Consumidora"
        Me.btn_Vincular_Inclui_Unidade_Consumidora.Size = New System.Drawing.Size(24, 25)
        Me.btn_Vincular_Inclui_Unidade_Consumidora.TabIndex = 6
        Me.btn_Vincular_Inclui_Unidade_Consumidora.UseVisualStyleBackColor = True
        '
        'btn_Vincular_Limpar_Pesquisa_Unidade_Consumidora
        '
        Me.btn_Vincular_Limpar_Pesquisa_Unidade_Consumidora.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Vincular_Limpar_Pesquisa_Unidade_Consumidora.Image = My.Resources.Resources.remove1
        Me.btn_Vincular_Limpar_Pesquisa_Unidade_Consumidora.Location = New System.Drawing.Point(274, 22)
        Me.btn_Vincular_Limpar_Pesquisa_Unidade_Consumidora.Name = "btn_Vincular_Limpar_Pesquisa_Unidade_Consumidora"
        Me.btn_Vincular_Limpar_Pesquisa_Unidade_Consumidora.Size = New System.Drawing.Size(23, 23)
        Me.btn_Vincular_Limpar_Pesquisa_Unidade_Consumidora.TabIndex = 4
        Me.btn_Vincular_Limpar_Pesquisa_Unidade_Consumidora.UseVisualStyleBackColor = True
        '
        'btn_Vincular_Pesquisa_Unidade_Consumidora
        '
        Me.btn_Vincular_Pesquisa_Unidade_Consumidora.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Vincular_Pesquisa_Unidade_Consumidora.Image = My.Resources.Resources.search1
        Me.btn_Vincular_Pesquisa_Unidade_Consumidora.Location = New System.Drawing.Point(251, 22)
        Me.btn_Vincular_Pesquisa_Unidade_Consumidora.Name = "btn_Vincular_Pesquisa_Unidade_Consumidora"
        Me.btn_Vincular_Pesquisa_Unidade_Consumidora.Size = New System.Drawing.Size(23, 23)
        Me.btn_Vincular_Pesquisa_Unidade_Consumidora.TabIndex = 3
        Me.btn_Vincular_Pesquisa_Unidade_Consumidora.UseVisualStyleBackColor = True
        '
        'txtZLCUCVinculada
        '
        Me.txtZLCUCVinculada.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtZLCUCVinculada.Location = New System.Drawing.Point(145, 22)
        Me.txtZLCUCVinculada.Name = "txtZLCUCVinculada"
        Me.txtZLCUCVinculada.ReadOnly = True
        Me.txtZLCUCVinculada.Size = New System.Drawing.Size(100, 23)
        Me.txtZLCUCVinculada.TabIndex = 2
        Me.txtZLCUCVinculada.TabStop = False
        Me.txtZLCUCVinculada.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDescricaoUCVinculada
        '
        Me.txtDescricaoUCVinculada.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescricaoUCVinculada.Location = New System.Drawing.Point(303, 22)
        Me.txtDescricaoUCVinculada.Name = "txtDescricaoUCVinculada"
        Me.txtDescricaoUCVinculada.ReadOnly = True
        Me.txtDescricaoUCVinculada.Size = New System.Drawing.Size(514, 23)
        Me.txtDescricaoUCVinculada.TabIndex = 5
        Me.txtDescricaoUCVinculada.TabStop = False
        '
        'txtCodigoUCVinculada
        '
        Me.txtCodigoUCVinculada.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigoUCVinculada.Location = New System.Drawing.Point(89, 22)
        Me.txtCodigoUCVinculada.Name = "txtCodigoUCVinculada"
        Me.txtCodigoUCVinculada.Size = New System.Drawing.Size(50, 23)
        Me.txtCodigoUCVinculada.TabIndex = 1
        Me.txtCodigoUCVinculada.TabStop = False
        Me.txtCodigoUCVinculada.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(15, 25)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(68, 15)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Código UC:"
        '
        'txtCodigoPrincipal
        '
        Me.txtCodigoPrincipal.Location = New System.Drawing.Point(826, 12)
        Me.txtCodigoPrincipal.Name = "txtCodigoPrincipal"
        Me.txtCodigoPrincipal.ReadOnly = True
        Me.txtCodigoPrincipal.Size = New System.Drawing.Size(50, 23)
        Me.txtCodigoPrincipal.TabIndex = 2
        Me.txtCodigoPrincipal.TabStop = False
        '
        'ts_Principal
        '
        Me.ts_Principal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsb_Salvar, Me.tsb_Cancelar})
        Me.ts_Principal.Location = New System.Drawing.Point(0, 0)
        Me.ts_Principal.Name = "ts_Principal"
        Me.ts_Principal.Size = New System.Drawing.Size(894, 54)
        Me.ts_Principal.TabIndex = 0
        Me.ts_Principal.Text = "ToolStrip1"
        '
        'tsb_Salvar
        '
        Me.tsb_Salvar.Image = My.Resources.Resources.accept
        Me.tsb_Salvar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsb_Salvar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsb_Salvar.Name = "tsb_Salvar"
        Me.tsb_Salvar.Size = New System.Drawing.Size(42, 51)
        Me.tsb_Salvar.Text = "&Salvar"
        Me.tsb_Salvar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsb_Cancelar
        '
        Me.tsb_Cancelar.Image = My.Resources.Resources.remove
        Me.tsb_Cancelar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsb_Cancelar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsb_Cancelar.Name = "tsb_Cancelar"
        Me.tsb_Cancelar.Size = New System.Drawing.Size(57, 51)
        Me.tsb_Cancelar.Text = "&Cancelar"
        Me.tsb_Cancelar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'txtCodigoC
        '
        Me.txtCodigoC.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigoC.Location = New System.Drawing.Point(770, 12)
        Me.txtCodigoC.Name = "txtCodigoC"
        Me.txtCodigoC.ReadOnly = True
        Me.txtCodigoC.Size = New System.Drawing.Size(50, 23)
        Me.txtCodigoC.TabIndex = 1
        Me.txtCodigoC.TabStop = False
        Me.txtCodigoC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtCodigoC.Visible = False
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.chk_Parcelmamento_Cartao)
        Me.GroupBox5.Controls.Add(Me.txt_Nome_Titular_Cartao)
        Me.GroupBox5.Location = New System.Drawing.Point(12, 254)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(689, 48)
        Me.GroupBox5.TabIndex = 5
        Me.GroupBox5.TabStop = False
        '
        'chk_Parcelmamento_Cartao
        '
        Me.chk_Parcelmamento_Cartao.AutoSize = True
        Me.chk_Parcelmamento_Cartao.Location = New System.Drawing.Point(6, 19)
        Me.chk_Parcelmamento_Cartao.Name = "chk_Parcelmamento_Cartao"
        Me.chk_Parcelmamento_Cartao.Size = New System.Drawing.Size(100, 19)
        Me.chk_Parcelmamento_Cartao.TabIndex = 0
        Me.chk_Parcelmamento_Cartao.Text = "Titular Cartão:"
        Me.chk_Parcelmamento_Cartao.UseVisualStyleBackColor = True
        '
        'txt_Nome_Titular_Cartao
        '
        Me.txt_Nome_Titular_Cartao.Location = New System.Drawing.Point(114, 17)
        Me.txt_Nome_Titular_Cartao.Name = "txt_Nome_Titular_Cartao"
        Me.txt_Nome_Titular_Cartao.ReadOnly = True
        Me.txt_Nome_Titular_Cartao.Size = New System.Drawing.Size(569, 23)
        Me.txt_Nome_Titular_Cartao.TabIndex = 1
        '
        'frmOrdemServicoParcelamento
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(894, 571)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.txtCodigoC)
        Me.Controls.Add(Me.txtCodigoPrincipal)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ts_Principal)
        Me.Controls.Add(Me.GroupBox2)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmOrdemServicoParcelamento"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "30.12.09 - Ordem de Serviço: Parcelamento de Dívidas"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ts_Principal.ResumeLayout(False)
        Me.ts_Principal.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lvAberto As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtDescricaoUC As System.Windows.Forms.TextBox
    Friend WithEvents txtCodigoUC As System.Windows.Forms.TextBox
    Friend WithEvents lblVar As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents tsb_Salvar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsb_Cancelar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ts_Principal As Modulos.ToolStripEx
    Friend WithEvents txtZLC As System.Windows.Forms.TextBox
    Friend WithEvents txtQuantParcela As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents lvUC As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btn_Vincular_Remove_Unidade_Consumidora As System.Windows.Forms.Button
    Friend WithEvents btn_Vincular_Inclui_Unidade_Consumidora As System.Windows.Forms.Button
    Friend WithEvents btn_Vincular_Limpar_Pesquisa_Unidade_Consumidora As System.Windows.Forms.Button
    Friend WithEvents btn_Vincular_Pesquisa_Unidade_Consumidora As System.Windows.Forms.Button
    Friend WithEvents txtZLCUCVinculada As System.Windows.Forms.TextBox
    Friend WithEvents txtDescricaoUCVinculada As System.Windows.Forms.TextBox
    Friend WithEvents txtCodigoUCVinculada As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lbMensagem As System.Windows.Forms.ListBox
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblTotalAberto As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblTotalParcelar As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvParcela As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader15 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader16 As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtSolicitante As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCodigoPrincipal As System.Windows.Forms.TextBox
    Friend WithEvents txtValorEntrada As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCodigoC As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents chk_Parcelmamento_Cartao As System.Windows.Forms.CheckBox
    Friend WithEvents txt_Nome_Titular_Cartao As System.Windows.Forms.TextBox
End Class
