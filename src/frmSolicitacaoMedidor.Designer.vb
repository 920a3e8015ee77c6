<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSolicitacaoMedidor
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSolicitacaoMedidor))
        Me.lvOrdensServico = New System.Windows.Forms.ListView()
        Me.sequencia_os = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.protocolo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.id_class_comercial = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.descr_class_comercial = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.data_solicitacao = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.solicitante = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.tipo_fase = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.lvMedidoresSolicitados = New System.Windows.Forms.ListView()
        Me.id_ = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.sequencia_os_ = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.protocolo_ = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.id_class_comercial_ = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.descr_class_comercial_ = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.solicitante_ = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.data_solicitacao_medidor_ = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.numero_medidor_ = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.numero_serie_medidor_ = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.tipo_fase_ = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.llMarcarNenhuma = New System.Windows.Forms.LinkLabel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.llMarcarTodas = New System.Windows.Forms.LinkLabel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New Modulos.ToolStripEx()
        Me.btSolicitar = New System.Windows.Forms.ToolStripButton()
        Me.btFechar = New System.Windows.Forms.ToolStripButton()
        Me.TabPage2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lvOrdensServico
        '
        Me.lvOrdensServico.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lvOrdensServico.CheckBoxes = True
        Me.lvOrdensServico.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.sequencia_os, Me.protocolo, Me.id_class_comercial, Me.descr_class_comercial, Me.data_solicitacao, Me.solicitante, Me.tipo_fase})
        Me.lvOrdensServico.FullRowSelect = True
        Me.lvOrdensServico.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvOrdensServico.HideSelection = False
        Me.lvOrdensServico.Location = New System.Drawing.Point(6, 6)
        Me.lvOrdensServico.MultiSelect = False
        Me.lvOrdensServico.Name = "lvOrdensServico"
        Me.lvOrdensServico.Size = New System.Drawing.Size(940, 435)
        Me.lvOrdensServico.TabIndex = 5
        Me.lvOrdensServico.UseCompatibleStateImageBehavior = False
        Me.lvOrdensServico.View = System.Windows.Forms.View.Details
        '
        'sequencia_os
        '
        Me.sequencia_os.Text = "Sequência OS"
        '
        'protocolo
        '
        Me.protocolo.Text = "Protocolo"
        '
        'id_class_comercial
        '
        Me.id_class_comercial.Text = "Serviço"
        '
        'descr_class_comercial
        '
        Me.descr_class_comercial.Text = "Descrição do Serviço"
        '
        'data_solicitacao
        '
        Me.data_solicitacao.Text = "Data Solicitação"
        '
        'solicitante
        '
        Me.solicitante.Text = "Solicitante"
        '
        'tipo_fase
        '
        Me.tipo_fase.Text = "Fase Ligação"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.lvMedidoresSolicitados)
        Me.TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(952, 464)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Medidores Solicitados"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'lvMedidoresSolicitados
        '
        Me.lvMedidoresSolicitados.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lvMedidoresSolicitados.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.id_, Me.sequencia_os_, Me.protocolo_, Me.id_class_comercial_, Me.descr_class_comercial_, Me.solicitante_, Me.data_solicitacao_medidor_, Me.numero_medidor_, Me.numero_serie_medidor_, Me.tipo_fase_})
        Me.lvMedidoresSolicitados.FullRowSelect = True
        Me.lvMedidoresSolicitados.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvMedidoresSolicitados.HideSelection = False
        Me.lvMedidoresSolicitados.Location = New System.Drawing.Point(6, 6)
        Me.lvMedidoresSolicitados.MultiSelect = False
        Me.lvMedidoresSolicitados.Name = "lvMedidoresSolicitados"
        Me.lvMedidoresSolicitados.Size = New System.Drawing.Size(940, 452)
        Me.lvMedidoresSolicitados.TabIndex = 6
        Me.lvMedidoresSolicitados.UseCompatibleStateImageBehavior = False
        Me.lvMedidoresSolicitados.View = System.Windows.Forms.View.Details
        '
        'id_
        '
        Me.id_.Text = ""
        '
        'sequencia_os_
        '
        Me.sequencia_os_.Text = "Sequência OS"
        '
        'protocolo_
        '
        Me.protocolo_.Text = "Protocolo"
        '
        'id_class_comercial_
        '
        Me.id_class_comercial_.Text = "Serviço"
        '
        'descr_class_comercial_
        '
        Me.descr_class_comercial_.Text = "Descrição Serviço"
        '
        'solicitante_
        '
        Me.solicitante_.Text = "Solicitante"
        '
        'data_solicitacao_medidor_
        '
        Me.data_solicitacao_medidor_.Text = "Data Solicitação Medidor"
        '
        'numero_medidor_
        '
        Me.numero_medidor_.Text = "Número do Medidor"
        '
        'numero_serie_medidor_
        '
        Me.numero_serie_medidor_.Text = "Número de Série"
        '
        'tipo_fase_
        '
        Me.tipo_fase_.Text = "Fase Ligação"
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(12, 57)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(960, 492)
        Me.TabControl1.TabIndex = 6
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.llMarcarNenhuma)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.llMarcarTodas)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.lvOrdensServico)
        Me.TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(952, 464)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Solicitar Medidores"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'llMarcarNenhuma
        '
        Me.llMarcarNenhuma.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.llMarcarNenhuma.AutoSize = True
        Me.llMarcarNenhuma.Location = New System.Drawing.Point(121, 444)
        Me.llMarcarNenhuma.Name = "llMarcarNenhuma"
        Me.llMarcarNenhuma.Size = New System.Drawing.Size(60, 15)
        Me.llMarcarNenhuma.TabIndex = 9
        Me.llMarcarNenhuma.TabStop = True
        Me.llMarcarNenhuma.Text = "Nenhuma"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(103, 444)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(12, 15)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "/"
        '
        'llMarcarTodas
        '
        Me.llMarcarTodas.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.llMarcarTodas.AutoSize = True
        Me.llMarcarTodas.Location = New System.Drawing.Point(59, 444)
        Me.llMarcarTodas.Name = "llMarcarTodas"
        Me.llMarcarTodas.Size = New System.Drawing.Size(38, 15)
        Me.llMarcarTodas.TabIndex = 7
        Me.llMarcarTodas.TabStop = True
        Me.llMarcarTodas.Text = "Todas"
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 444)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 15)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Marcar:"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btSolicitar, Me.btFechar})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(984, 54)
        Me.ToolStrip1.TabIndex = 4
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btSolicitar
        '
        Me.btSolicitar.Image = CType(resources.GetObject("btSolicitar.Image"), System.Drawing.Image)
        Me.btSolicitar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btSolicitar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btSolicitar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btSolicitar.Name = "btSolicitar"
        Me.btSolicitar.Size = New System.Drawing.Size(53, 51)
        Me.btSolicitar.Text = "Solicitar"
        Me.btSolicitar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btSolicitar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btFechar
        '
        Me.btFechar.Image = CType(resources.GetObject("btFechar.Image"), System.Drawing.Image)
        Me.btFechar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btFechar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btFechar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btFechar.Name = "btFechar"
        Me.btFechar.Size = New System.Drawing.Size(46, 51)
        Me.btFechar.Text = "Fechar"
        Me.btFechar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btFechar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'frmSolicitacaoMedidor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 561)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "frmSolicitacaoMedidor"
        Me.Text = "frmSolicitacaoMedidor"
        Me.TabPage2.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As Modulos.ToolStripEx
    Friend WithEvents btSolicitar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btFechar As System.Windows.Forms.ToolStripButton
    Friend WithEvents lvOrdensServico As System.Windows.Forms.ListView
    Friend WithEvents sequencia_os As System.Windows.Forms.ColumnHeader
    Friend WithEvents protocolo As System.Windows.Forms.ColumnHeader
    Friend WithEvents data_solicitacao As System.Windows.Forms.ColumnHeader
    Friend WithEvents solicitante As System.Windows.Forms.ColumnHeader
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents tipo_fase As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvMedidoresSolicitados As System.Windows.Forms.ListView
    Friend WithEvents sequencia_os_ As System.Windows.Forms.ColumnHeader
    Friend WithEvents protocolo_ As System.Windows.Forms.ColumnHeader
    Friend WithEvents data_solicitacao_medidor_ As System.Windows.Forms.ColumnHeader
    Friend WithEvents solicitante_ As System.Windows.Forms.ColumnHeader
    Friend WithEvents tipo_fase_ As System.Windows.Forms.ColumnHeader
    Friend WithEvents id_class_comercial As System.Windows.Forms.ColumnHeader
    Friend WithEvents descr_class_comercial As System.Windows.Forms.ColumnHeader
    Friend WithEvents llMarcarNenhuma As System.Windows.Forms.LinkLabel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents llMarcarTodas As System.Windows.Forms.LinkLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents id_class_comercial_ As System.Windows.Forms.ColumnHeader
    Friend WithEvents descr_class_comercial_ As System.Windows.Forms.ColumnHeader
    Friend WithEvents numero_medidor_ As System.Windows.Forms.ColumnHeader
    Friend WithEvents numero_serie_medidor_ As System.Windows.Forms.ColumnHeader
    Friend WithEvents id_ As System.Windows.Forms.ColumnHeader
End Class
