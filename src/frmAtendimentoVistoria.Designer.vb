<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAtendimentoVistoria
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
        Dim ListViewItem1 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("")
        Dim ListViewItem2 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("")
        Dim ListViewItem3 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("")
        Dim ListViewItem4 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("")
        Dim ListViewItem5 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("")
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAtendimentoVistoria))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lvOS = New System.Windows.Forms.ListView()
        Me.chNovaLigacaoProtocolo = New System.Windows.Forms.ColumnHeader()
        Me.chNovaLigacaoSubProtocolo = New System.Windows.Forms.ColumnHeader()
        Me.chNovaLigacaoDataSolicitacao = New System.Windows.Forms.ColumnHeader()
        Me.chNovaLigacaoDataConclusao = New System.Windows.Forms.ColumnHeader()
        Me.chNovaLigacaoDataReprovacao = New System.Windows.Forms.ColumnHeader()
        Me.chNovaLigacaoDataCancelamento = New System.Windows.Forms.ColumnHeader()
        Me.chNovaLigacaoCodigoConsumidor = New System.Windows.Forms.ColumnHeader()
        Me.chNovaLigacaoUnidadeConsumidora = New System.Windows.Forms.ColumnHeader()
        Me.chNovaLigacaoCodigoReclamante = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lvVistoria = New System.Windows.Forms.ListView()
        Me.chVistoriaProtocolo = New System.Windows.Forms.ColumnHeader()
        Me.chVistoriaSubProtocolo = New System.Windows.Forms.ColumnHeader()
        Me.chVistoriaDataSolicitacao = New System.Windows.Forms.ColumnHeader()
        Me.chVistoriaDataConclusao = New System.Windows.Forms.ColumnHeader()
        Me.chVistoriaDataReprovacao = New System.Windows.Forms.ColumnHeader()
        Me.chVistoriaDataCancelamente = New System.Windows.Forms.ColumnHeader()
        Me.chVistoriaCodigoConsumidor = New System.Windows.Forms.ColumnHeader()
        Me.chVistoriaCodigoUnidadeConsumidora = New System.Windows.Forms.ColumnHeader()
        Me.chVistoriaCodigoReclamante = New System.Windows.Forms.ColumnHeader()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtGrupo = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtZLC = New System.Windows.Forms.TextBox()
        Me.txtBairro = New System.Windows.Forms.TextBox()
        Me.txtCidade = New System.Windows.Forms.TextBox()
        Me.txtEndereco = New System.Windows.Forms.TextBox()
        Me.txtNome = New System.Windows.Forms.TextBox()
        Me.txtCodigoUC = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tsMenuSuperior = New Modulos.ToolStripEx()
        Me.btNovaOS = New System.Windows.Forms.ToolStripButton()
        Me.btNovaVistoria = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btFechar = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.tsMenuSuperior.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.lvOS)
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(12, 57)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(15, 3, 15, 7)
        Me.GroupBox1.Size = New System.Drawing.Size(667, 155)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Solicitações de Serviço em Aberto"
        '
        'lvOS
        '
        Me.lvOS.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvOS.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chNovaLigacaoProtocolo, Me.chNovaLigacaoSubProtocolo, Me.chNovaLigacaoDataSolicitacao, Me.chNovaLigacaoDataConclusao, Me.chNovaLigacaoDataReprovacao, Me.chNovaLigacaoDataCancelamento, Me.chNovaLigacaoCodigoConsumidor, Me.chNovaLigacaoUnidadeConsumidora, Me.chNovaLigacaoCodigoReclamante, Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me.lvOS.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvOS.FullRowSelect = True
        Me.lvOS.HideSelection = False
        Me.lvOS.Location = New System.Drawing.Point(18, 22)
        Me.lvOS.MultiSelect = False
        Me.lvOS.Name = "lvOS"
        Me.lvOS.Size = New System.Drawing.Size(631, 123)
        Me.lvOS.TabIndex = 0
        Me.lvOS.UseCompatibleStateImageBehavior = False
        Me.lvOS.View = System.Windows.Forms.View.Details
        '
        'chNovaLigacaoProtocolo
        '
        Me.chNovaLigacaoProtocolo.Text = "Protocolo"
        Me.chNovaLigacaoProtocolo.Width = 100
        '
        'chNovaLigacaoSubProtocolo
        '
        Me.chNovaLigacaoSubProtocolo.Text = "Sub"
        Me.chNovaLigacaoSubProtocolo.Width = 45
        '
        'chNovaLigacaoDataSolicitacao
        '
        Me.chNovaLigacaoDataSolicitacao.Text = "Data Solicitação"
        Me.chNovaLigacaoDataSolicitacao.Width = 110
        '
        'chNovaLigacaoDataConclusao
        '
        Me.chNovaLigacaoDataConclusao.Text = "Data Conclusão"
        Me.chNovaLigacaoDataConclusao.Width = 110
        '
        'chNovaLigacaoDataReprovacao
        '
        Me.chNovaLigacaoDataReprovacao.Text = "Data Reprovação"
        Me.chNovaLigacaoDataReprovacao.Width = 115
        '
        'chNovaLigacaoDataCancelamento
        '
        Me.chNovaLigacaoDataCancelamento.Text = "Data Cancelamento"
        Me.chNovaLigacaoDataCancelamento.Width = 130
        '
        'chNovaLigacaoCodigoConsumidor
        '
        Me.chNovaLigacaoCodigoConsumidor.Text = "id_consumidor"
        Me.chNovaLigacaoCodigoConsumidor.Width = 0
        '
        'chNovaLigacaoUnidadeConsumidora
        '
        Me.chNovaLigacaoUnidadeConsumidora.Text = "id_uc"
        Me.chNovaLigacaoUnidadeConsumidora.Width = 0
        '
        'chNovaLigacaoCodigoReclamante
        '
        Me.chNovaLigacaoCodigoReclamante.Text = "id_reclamante"
        Me.chNovaLigacaoCodigoReclamante.Width = 0
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Width = 0
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Width = 0
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Width = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.lvVistoria)
        Me.GroupBox2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(12, 337)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(15, 3, 15, 7)
        Me.GroupBox2.Size = New System.Drawing.Size(667, 155)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Solicitações de Vistoria de Unidade Consumidora"
        '
        'lvVistoria
        '
        Me.lvVistoria.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvVistoria.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chVistoriaProtocolo, Me.chVistoriaSubProtocolo, Me.chVistoriaDataSolicitacao, Me.chVistoriaDataConclusao, Me.chVistoriaDataReprovacao, Me.chVistoriaDataCancelamente, Me.chVistoriaCodigoConsumidor, Me.chVistoriaCodigoUnidadeConsumidora, Me.chVistoriaCodigoReclamante})
        Me.lvVistoria.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvVistoria.FullRowSelect = True
        Me.lvVistoria.HideSelection = False
        Me.lvVistoria.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem1, ListViewItem2, ListViewItem3, ListViewItem4, ListViewItem5})
        Me.lvVistoria.Location = New System.Drawing.Point(18, 22)
        Me.lvVistoria.MultiSelect = False
        Me.lvVistoria.Name = "lvVistoria"
        Me.lvVistoria.Size = New System.Drawing.Size(631, 123)
        Me.lvVistoria.TabIndex = 0
        Me.lvVistoria.UseCompatibleStateImageBehavior = False
        Me.lvVistoria.View = System.Windows.Forms.View.Details
        '
        'chVistoriaProtocolo
        '
        Me.chVistoriaProtocolo.Text = "Protocolo"
        Me.chVistoriaProtocolo.Width = 100
        '
        'chVistoriaSubProtocolo
        '
        Me.chVistoriaSubProtocolo.Text = "Sub"
        Me.chVistoriaSubProtocolo.Width = 45
        '
        'chVistoriaDataSolicitacao
        '
        Me.chVistoriaDataSolicitacao.Text = "Data Solicitação"
        Me.chVistoriaDataSolicitacao.Width = 110
        '
        'chVistoriaDataConclusao
        '
        Me.chVistoriaDataConclusao.Text = "Data Conclusão"
        Me.chVistoriaDataConclusao.Width = 110
        '
        'chVistoriaDataReprovacao
        '
        Me.chVistoriaDataReprovacao.Text = "Data Reprovação"
        Me.chVistoriaDataReprovacao.Width = 115
        '
        'chVistoriaDataCancelamente
        '
        Me.chVistoriaDataCancelamente.Text = "Data Cancelamento"
        Me.chVistoriaDataCancelamente.Width = 130
        '
        'chVistoriaCodigoConsumidor
        '
        Me.chVistoriaCodigoConsumidor.Text = "id_consumidor"
        Me.chVistoriaCodigoConsumidor.Width = 0
        '
        'chVistoriaCodigoUnidadeConsumidora
        '
        Me.chVistoriaCodigoUnidadeConsumidora.Text = "id_uc"
        Me.chVistoriaCodigoUnidadeConsumidora.Width = 0
        '
        'chVistoriaCodigoReclamante
        '
        Me.chVistoriaCodigoReclamante.Text = "id_reclamante"
        Me.chVistoriaCodigoReclamante.Width = 0
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.txtGrupo)
        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Controls.Add(Me.txtZLC)
        Me.GroupBox3.Controls.Add(Me.txtBairro)
        Me.GroupBox3.Controls.Add(Me.txtCidade)
        Me.GroupBox3.Controls.Add(Me.txtEndereco)
        Me.GroupBox3.Controls.Add(Me.txtNome)
        Me.GroupBox3.Controls.Add(Me.txtCodigoUC)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(12, 218)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(15, 3, 15, 7)
        Me.GroupBox3.Size = New System.Drawing.Size(667, 113)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Dados da Unidade Consumidora"
        '
        'txtGrupo
        '
        Me.txtGrupo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGrupo.Location = New System.Drawing.Point(609, 51)
        Me.txtGrupo.Name = "txtGrupo"
        Me.txtGrupo.ReadOnly = True
        Me.txtGrupo.Size = New System.Drawing.Size(40, 23)
        Me.txtGrupo.TabIndex = 8
        Me.txtGrupo.TabStop = False
        Me.txtGrupo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(560, 54)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(43, 15)
        Me.Label16.TabIndex = 7
        Me.Label16.Text = "Grupo:"
        '
        'txtZLC
        '
        Me.txtZLC.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtZLC.Location = New System.Drawing.Point(139, 22)
        Me.txtZLC.Name = "txtZLC"
        Me.txtZLC.ReadOnly = True
        Me.txtZLC.Size = New System.Drawing.Size(100, 23)
        Me.txtZLC.TabIndex = 2
        Me.txtZLC.TabStop = False
        '
        'txtBairro
        '
        Me.txtBairro.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBairro.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBairro.Location = New System.Drawing.Point(464, 80)
        Me.txtBairro.Name = "txtBairro"
        Me.txtBairro.ReadOnly = True
        Me.txtBairro.Size = New System.Drawing.Size(185, 23)
        Me.txtBairro.TabIndex = 12
        Me.txtBairro.TabStop = False
        '
        'txtCidade
        '
        Me.txtCidade.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCidade.Location = New System.Drawing.Point(83, 80)
        Me.txtCidade.Name = "txtCidade"
        Me.txtCidade.ReadOnly = True
        Me.txtCidade.Size = New System.Drawing.Size(318, 23)
        Me.txtCidade.TabIndex = 10
        Me.txtCidade.TabStop = False
        '
        'txtEndereco
        '
        Me.txtEndereco.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEndereco.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEndereco.Location = New System.Drawing.Point(83, 51)
        Me.txtEndereco.Name = "txtEndereco"
        Me.txtEndereco.ReadOnly = True
        Me.txtEndereco.Size = New System.Drawing.Size(461, 23)
        Me.txtEndereco.TabIndex = 6
        Me.txtEndereco.TabStop = False
        '
        'txtNome
        '
        Me.txtNome.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNome.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNome.Location = New System.Drawing.Point(313, 22)
        Me.txtNome.Name = "txtNome"
        Me.txtNome.ReadOnly = True
        Me.txtNome.Size = New System.Drawing.Size(336, 23)
        Me.txtNome.TabIndex = 4
        Me.txtNome.TabStop = False
        '
        'txtCodigoUC
        '
        Me.txtCodigoUC.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigoUC.Location = New System.Drawing.Point(83, 22)
        Me.txtCodigoUC.Name = "txtCodigoUC"
        Me.txtCodigoUC.ReadOnly = True
        Me.txtCodigoUC.Size = New System.Drawing.Size(50, 23)
        Me.txtCodigoUC.TabIndex = 1
        Me.txtCodigoUC.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(30, 83)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(47, 15)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Cidade:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(417, 83)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 15)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Bairro:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(18, 54)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(59, 15)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Endereço:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(255, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 15)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Nome:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(28, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(49, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Código:"
        '
        'tsMenuSuperior
        '
        Me.tsMenuSuperior.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.tsMenuSuperior.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btNovaOS, Me.btNovaVistoria, Me.ToolStripSeparator3, Me.btFechar})
        Me.tsMenuSuperior.Location = New System.Drawing.Point(0, 0)
        Me.tsMenuSuperior.Name = "tsMenuSuperior"
        Me.tsMenuSuperior.Padding = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.tsMenuSuperior.Size = New System.Drawing.Size(691, 54)
        Me.tsMenuSuperior.TabIndex = 5
        Me.tsMenuSuperior.Text = "ToolStripEx1"
        '
        'btNovaOS
        '
        Me.btNovaOS.Image = CType(resources.GetObject("btNovaOS.Image"), System.Drawing.Image)
        Me.btNovaOS.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btNovaOS.Name = "btNovaOS"
        Me.btNovaOS.Size = New System.Drawing.Size(57, 51)
        Me.btNovaOS.Text = "Nova OS"
        Me.btNovaOS.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btNovaOS.Visible = False
        '
        'btNovaVistoria
        '
        Me.btNovaVistoria.Enabled = False
        Me.btNovaVistoria.Image = CType(resources.GetObject("btNovaVistoria.Image"), System.Drawing.Image)
        Me.btNovaVistoria.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btNovaVistoria.Name = "btNovaVistoria"
        Me.btNovaVistoria.Size = New System.Drawing.Size(81, 51)
        Me.btNovaVistoria.Text = "Nova Vistoria"
        Me.btNovaVistoria.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 54)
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
        'frmAtendimentoVistoria
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(691, 504)
        Me.Controls.Add(Me.tsMenuSuperior)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmAtendimentoVistoria"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Análise de Solicitações Pendentes de Vistoria"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.tsMenuSuperior.ResumeLayout(False)
        Me.tsMenuSuperior.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lvOS As System.Windows.Forms.ListView
    Friend WithEvents chNovaLigacaoProtocolo As System.Windows.Forms.ColumnHeader
    Friend WithEvents chNovaLigacaoSubProtocolo As System.Windows.Forms.ColumnHeader
    Friend WithEvents chNovaLigacaoDataConclusao As System.Windows.Forms.ColumnHeader
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lvVistoria As System.Windows.Forms.ListView
    Friend WithEvents chVistoriaProtocolo As System.Windows.Forms.ColumnHeader
    Friend WithEvents chVistoriaSubProtocolo As System.Windows.Forms.ColumnHeader
    Friend WithEvents chNovaLigacaoDataReprovacao As System.Windows.Forms.ColumnHeader
    Friend WithEvents chNovaLigacaoDataCancelamento As System.Windows.Forms.ColumnHeader
    Friend WithEvents chNovaLigacaoCodigoConsumidor As System.Windows.Forms.ColumnHeader
    Friend WithEvents chNovaLigacaoUnidadeConsumidora As System.Windows.Forms.ColumnHeader
    Friend WithEvents chNovaLigacaoCodigoReclamante As System.Windows.Forms.ColumnHeader
    Friend WithEvents chVistoriaDataConclusao As System.Windows.Forms.ColumnHeader
    Friend WithEvents chVistoriaDataReprovacao As System.Windows.Forms.ColumnHeader
    Friend WithEvents chVistoriaDataCancelamente As System.Windows.Forms.ColumnHeader
    Friend WithEvents chVistoriaCodigoConsumidor As System.Windows.Forms.ColumnHeader
    Friend WithEvents chVistoriaCodigoUnidadeConsumidora As System.Windows.Forms.ColumnHeader
    Friend WithEvents chVistoriaCodigoReclamante As System.Windows.Forms.ColumnHeader
    Friend WithEvents chNovaLigacaoDataSolicitacao As System.Windows.Forms.ColumnHeader
    Friend WithEvents chVistoriaDataSolicitacao As System.Windows.Forms.ColumnHeader
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtGrupo As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtZLC As System.Windows.Forms.TextBox
    Friend WithEvents txtBairro As System.Windows.Forms.TextBox
    Friend WithEvents txtCidade As System.Windows.Forms.TextBox
    Friend WithEvents txtEndereco As System.Windows.Forms.TextBox
    Friend WithEvents txtNome As System.Windows.Forms.TextBox
    Friend WithEvents txtCodigoUC As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tsMenuSuperior As Modulos.ToolStripEx
    Friend WithEvents btNovaOS As System.Windows.Forms.ToolStripButton
    Friend WithEvents btNovaVistoria As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btFechar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
End Class
