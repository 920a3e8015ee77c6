<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBaixaParcelamento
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBaixaParcelamento))
        Dim dtgResultadoCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim dtgResultadoCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.tspMenuSuperior = New System.Windows.Forms.ToolStrip
        Me.tsbSalvar = New System.Windows.Forms.ToolStripButton
        Me.tssSeparador = New System.Windows.Forms.ToolStripSeparator
        Me.tsbFechar = New System.Windows.Forms.ToolStripButton
        Me.imglistStatus = New System.Windows.Forms.ImageList(Me.components)
        Me.gbx_Dados_Ordem_Servico = New System.Windows.Forms.GroupBox
        Me.txt_UC_Zlc = New System.Windows.Forms.TextBox
        Me.txt_OS_Status_Sub = New System.Windows.Forms.TextBox
        Me.lbl_UC_Zlc = New System.Windows.Forms.Label
        Me.lbl_OS_Status_Sub = New System.Windows.Forms.Label
        Me.txt_UC_Nome = New System.Windows.Forms.TextBox
        Me.txt_OS_Status = New System.Windows.Forms.TextBox
        Me.lbl_Uc_Id = New System.Windows.Forms.Label
        Me.lbl_OS_Status = New System.Windows.Forms.Label
        Me.txt_UC_Id = New System.Windows.Forms.TextBox
        Me.txt_OS_Data_Conclusao = New System.Windows.Forms.TextBox
        Me.lbl_OS_Data_Conclusao = New System.Windows.Forms.Label
        Me.txt_OS_Nome_Solicitante = New System.Windows.Forms.TextBox
        Me.lbl_OS_Solicitante = New System.Windows.Forms.Label
        Me.txt_OS_Data_Solicitacao = New System.Windows.Forms.TextBox
        Me.lbl_OS_Data_Solicitacao = New System.Windows.Forms.Label
        Me.txt_OS_Sub_Protocolo = New System.Windows.Forms.TextBox
        Me.txt_OS_Protocolo = New System.Windows.Forms.TextBox
        Me.lbl_OS_Protocolo = New System.Windows.Forms.Label
        Me.gbx_Dados_Parcelamento = New System.Windows.Forms.GroupBox
        Me.txt_Parcela_Tipo_Parcela = New System.Windows.Forms.TextBox
        Me.lbl_Parcela_Tipo_Parcela = New System.Windows.Forms.Label
        Me.txt_Parcela_Quantidade_Parcelas = New System.Windows.Forms.TextBox
        Me.lbl_Parcela_Quantidade_Parcelas = New System.Windows.Forms.Label
        Me.txt_Parcela_Valor_Entrada = New System.Windows.Forms.TextBox
        Me.lbl_Parcela_Valor_Entrada = New System.Windows.Forms.Label
        Me.txt_Parcela_Valor_Parcelado = New System.Windows.Forms.TextBox
        Me.lbl_Parcela_Valor_Parcelado = New System.Windows.Forms.Label
        Me.txt_Parcela_Valor_Total_Divida = New System.Windows.Forms.TextBox
        Me.lbl_Parcela_Valor_Total_Divida = New System.Windows.Forms.Label
        Me.txt_Parcela_Id = New System.Windows.Forms.TextBox
        Me.lbl_Parcela_Id = New System.Windows.Forms.Label
        Me.gbx_Dados_Parcelas = New System.Windows.Forms.GroupBox
        Me.dtgResultado = New System.Windows.Forms.DataGridView
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.pnlLegendas = New System.Windows.Forms.Panel
        Me.gbx_Dados_Baixa_Parcela = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.dtp_Pagamento = New System.Windows.Forms.DateTimePicker
        Me.txt_Valor_Pago = New System.Windows.Forms.TextBox
        Me.cmb_Banco = New System.Windows.Forms.ComboBox
        Me.lbl_Id_Banco = New System.Windows.Forms.Label
        Me.txt_Numero_Pacela = New System.Windows.Forms.TextBox
        Me.tspMenuSuperior.SuspendLayout()
        Me.gbx_Dados_Ordem_Servico.SuspendLayout()
        Me.gbx_Dados_Parcelamento.SuspendLayout()
        Me.gbx_Dados_Parcelas.SuspendLayout()
        CType(Me.dtgResultado, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbx_Dados_Baixa_Parcela.SuspendLayout()
        Me.SuspendLayout()
        '
        'tspMenuSuperior
        '
        Me.tspMenuSuperior.BackColor = System.Drawing.Color.Transparent
        Me.tspMenuSuperior.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.tspMenuSuperior.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSalvar, Me.tssSeparador, Me.tsbFechar})
        Me.tspMenuSuperior.Location = New System.Drawing.Point(0, 0)
        Me.tspMenuSuperior.Name = "tspMenuSuperior"
        Me.tspMenuSuperior.Padding = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.tspMenuSuperior.Size = New System.Drawing.Size(877, 54)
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
        '
        'tssSeparador
        '
        Me.tssSeparador.Name = "tssSeparador"
        Me.tssSeparador.Size = New System.Drawing.Size(6, 54)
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
        'gbx_Dados_Ordem_Servico
        '
        Me.gbx_Dados_Ordem_Servico.Controls.Add(Me.txt_UC_Zlc)
        Me.gbx_Dados_Ordem_Servico.Controls.Add(Me.txt_OS_Status_Sub)
        Me.gbx_Dados_Ordem_Servico.Controls.Add(Me.lbl_UC_Zlc)
        Me.gbx_Dados_Ordem_Servico.Controls.Add(Me.lbl_OS_Status_Sub)
        Me.gbx_Dados_Ordem_Servico.Controls.Add(Me.txt_UC_Nome)
        Me.gbx_Dados_Ordem_Servico.Controls.Add(Me.txt_OS_Status)
        Me.gbx_Dados_Ordem_Servico.Controls.Add(Me.lbl_Uc_Id)
        Me.gbx_Dados_Ordem_Servico.Controls.Add(Me.lbl_OS_Status)
        Me.gbx_Dados_Ordem_Servico.Controls.Add(Me.txt_UC_Id)
        Me.gbx_Dados_Ordem_Servico.Controls.Add(Me.txt_OS_Data_Conclusao)
        Me.gbx_Dados_Ordem_Servico.Controls.Add(Me.lbl_OS_Data_Conclusao)
        Me.gbx_Dados_Ordem_Servico.Controls.Add(Me.txt_OS_Nome_Solicitante)
        Me.gbx_Dados_Ordem_Servico.Controls.Add(Me.lbl_OS_Solicitante)
        Me.gbx_Dados_Ordem_Servico.Controls.Add(Me.txt_OS_Data_Solicitacao)
        Me.gbx_Dados_Ordem_Servico.Controls.Add(Me.lbl_OS_Data_Solicitacao)
        Me.gbx_Dados_Ordem_Servico.Controls.Add(Me.txt_OS_Sub_Protocolo)
        Me.gbx_Dados_Ordem_Servico.Controls.Add(Me.txt_OS_Protocolo)
        Me.gbx_Dados_Ordem_Servico.Controls.Add(Me.lbl_OS_Protocolo)
        Me.gbx_Dados_Ordem_Servico.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbx_Dados_Ordem_Servico.Location = New System.Drawing.Point(5, 57)
        Me.gbx_Dados_Ordem_Servico.Name = "gbx_Dados_Ordem_Servico"
        Me.gbx_Dados_Ordem_Servico.Padding = New System.Windows.Forms.Padding(15, 3, 15, 7)
        Me.gbx_Dados_Ordem_Servico.Size = New System.Drawing.Size(868, 106)
        Me.gbx_Dados_Ordem_Servico.TabIndex = 1
        Me.gbx_Dados_Ordem_Servico.TabStop = False
        Me.gbx_Dados_Ordem_Servico.Text = "Dados da Ordem de Serviço"
        '
        'txt_UC_Zlc
        '
        Me.txt_UC_Zlc.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_UC_Zlc.Location = New System.Drawing.Point(740, 76)
        Me.txt_UC_Zlc.Name = "txt_UC_Zlc"
        Me.txt_UC_Zlc.ReadOnly = True
        Me.txt_UC_Zlc.Size = New System.Drawing.Size(119, 23)
        Me.txt_UC_Zlc.TabIndex = 17
        Me.txt_UC_Zlc.TabStop = False
        Me.txt_UC_Zlc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_OS_Status_Sub
        '
        Me.txt_OS_Status_Sub.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_OS_Status_Sub.Location = New System.Drawing.Point(740, 47)
        Me.txt_OS_Status_Sub.Name = "txt_OS_Status_Sub"
        Me.txt_OS_Status_Sub.ReadOnly = True
        Me.txt_OS_Status_Sub.Size = New System.Drawing.Size(119, 23)
        Me.txt_OS_Status_Sub.TabIndex = 12
        Me.txt_OS_Status_Sub.TabStop = False
        '
        'lbl_UC_Zlc
        '
        Me.lbl_UC_Zlc.AutoSize = True
        Me.lbl_UC_Zlc.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_UC_Zlc.Location = New System.Drawing.Point(680, 79)
        Me.lbl_UC_Zlc.Name = "lbl_UC_Zlc"
        Me.lbl_UC_Zlc.Size = New System.Drawing.Size(54, 15)
        Me.lbl_UC_Zlc.TabIndex = 16
        Me.lbl_UC_Zlc.Text = "Indentif.:"
        '
        'lbl_OS_Status_Sub
        '
        Me.lbl_OS_Status_Sub.AutoSize = True
        Me.lbl_OS_Status_Sub.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_OS_Status_Sub.Location = New System.Drawing.Point(689, 50)
        Me.lbl_OS_Status_Sub.Name = "lbl_OS_Status_Sub"
        Me.lbl_OS_Status_Sub.Size = New System.Drawing.Size(45, 15)
        Me.lbl_OS_Status_Sub.TabIndex = 11
        Me.lbl_OS_Status_Sub.Text = "Estado:"
        '
        'txt_UC_Nome
        '
        Me.txt_UC_Nome.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_UC_Nome.Location = New System.Drawing.Point(137, 76)
        Me.txt_UC_Nome.Name = "txt_UC_Nome"
        Me.txt_UC_Nome.ReadOnly = True
        Me.txt_UC_Nome.Size = New System.Drawing.Size(536, 23)
        Me.txt_UC_Nome.TabIndex = 15
        Me.txt_UC_Nome.TabStop = False
        '
        'txt_OS_Status
        '
        Me.txt_OS_Status.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_OS_Status.Location = New System.Drawing.Point(740, 18)
        Me.txt_OS_Status.Name = "txt_OS_Status"
        Me.txt_OS_Status.ReadOnly = True
        Me.txt_OS_Status.Size = New System.Drawing.Size(119, 23)
        Me.txt_OS_Status.TabIndex = 8
        Me.txt_OS_Status.TabStop = False
        '
        'lbl_Uc_Id
        '
        Me.lbl_Uc_Id.AutoSize = True
        Me.lbl_Uc_Id.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Uc_Id.Location = New System.Drawing.Point(7, 79)
        Me.lbl_Uc_Id.Name = "lbl_Uc_Id"
        Me.lbl_Uc_Id.Size = New System.Drawing.Size(68, 15)
        Me.lbl_Uc_Id.TabIndex = 13
        Me.lbl_Uc_Id.Text = "Código UC:"
        '
        'lbl_OS_Status
        '
        Me.lbl_OS_Status.AutoSize = True
        Me.lbl_OS_Status.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_OS_Status.Location = New System.Drawing.Point(679, 21)
        Me.lbl_OS_Status.Name = "lbl_OS_Status"
        Me.lbl_OS_Status.Size = New System.Drawing.Size(55, 15)
        Me.lbl_OS_Status.TabIndex = 7
        Me.lbl_OS_Status.Text = "Situação:"
        '
        'txt_UC_Id
        '
        Me.txt_UC_Id.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_UC_Id.Location = New System.Drawing.Point(81, 76)
        Me.txt_UC_Id.Name = "txt_UC_Id"
        Me.txt_UC_Id.ReadOnly = True
        Me.txt_UC_Id.Size = New System.Drawing.Size(50, 23)
        Me.txt_UC_Id.TabIndex = 14
        Me.txt_UC_Id.TabStop = False
        Me.txt_UC_Id.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt_OS_Data_Conclusao
        '
        Me.txt_OS_Data_Conclusao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_OS_Data_Conclusao.Location = New System.Drawing.Point(543, 18)
        Me.txt_OS_Data_Conclusao.Name = "txt_OS_Data_Conclusao"
        Me.txt_OS_Data_Conclusao.ReadOnly = True
        Me.txt_OS_Data_Conclusao.Size = New System.Drawing.Size(130, 23)
        Me.txt_OS_Data_Conclusao.TabIndex = 6
        Me.txt_OS_Data_Conclusao.TabStop = False
        Me.txt_OS_Data_Conclusao.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_OS_Data_Conclusao
        '
        Me.lbl_OS_Data_Conclusao.AutoSize = True
        Me.lbl_OS_Data_Conclusao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_OS_Data_Conclusao.Location = New System.Drawing.Point(456, 21)
        Me.lbl_OS_Data_Conclusao.Name = "lbl_OS_Data_Conclusao"
        Me.lbl_OS_Data_Conclusao.Size = New System.Drawing.Size(81, 15)
        Me.lbl_OS_Data_Conclusao.TabIndex = 5
        Me.lbl_OS_Data_Conclusao.Text = "Dt.Conclusão:"
        '
        'txt_OS_Nome_Solicitante
        '
        Me.txt_OS_Nome_Solicitante.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_OS_Nome_Solicitante.Location = New System.Drawing.Point(81, 47)
        Me.txt_OS_Nome_Solicitante.Name = "txt_OS_Nome_Solicitante"
        Me.txt_OS_Nome_Solicitante.ReadOnly = True
        Me.txt_OS_Nome_Solicitante.Size = New System.Drawing.Size(592, 23)
        Me.txt_OS_Nome_Solicitante.TabIndex = 10
        Me.txt_OS_Nome_Solicitante.TabStop = False
        '
        'lbl_OS_Solicitante
        '
        Me.lbl_OS_Solicitante.AutoSize = True
        Me.lbl_OS_Solicitante.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_OS_Solicitante.Location = New System.Drawing.Point(13, 50)
        Me.lbl_OS_Solicitante.Name = "lbl_OS_Solicitante"
        Me.lbl_OS_Solicitante.Size = New System.Drawing.Size(62, 15)
        Me.lbl_OS_Solicitante.TabIndex = 9
        Me.lbl_OS_Solicitante.Text = "Solcitante:"
        '
        'txt_OS_Data_Solicitacao
        '
        Me.txt_OS_Data_Solicitacao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_OS_Data_Solicitacao.Location = New System.Drawing.Point(309, 18)
        Me.txt_OS_Data_Solicitacao.Name = "txt_OS_Data_Solicitacao"
        Me.txt_OS_Data_Solicitacao.ReadOnly = True
        Me.txt_OS_Data_Solicitacao.Size = New System.Drawing.Size(130, 23)
        Me.txt_OS_Data_Solicitacao.TabIndex = 4
        Me.txt_OS_Data_Solicitacao.TabStop = False
        Me.txt_OS_Data_Solicitacao.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_OS_Data_Solicitacao
        '
        Me.lbl_OS_Data_Solicitacao.AutoSize = True
        Me.lbl_OS_Data_Solicitacao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_OS_Data_Solicitacao.Location = New System.Drawing.Point(221, 21)
        Me.lbl_OS_Data_Solicitacao.Name = "lbl_OS_Data_Solicitacao"
        Me.lbl_OS_Data_Solicitacao.Size = New System.Drawing.Size(82, 15)
        Me.lbl_OS_Data_Solicitacao.TabIndex = 3
        Me.lbl_OS_Data_Solicitacao.Text = "Dt.Solicitação:"
        '
        'txt_OS_Sub_Protocolo
        '
        Me.txt_OS_Sub_Protocolo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_OS_Sub_Protocolo.Location = New System.Drawing.Point(190, 18)
        Me.txt_OS_Sub_Protocolo.Name = "txt_OS_Sub_Protocolo"
        Me.txt_OS_Sub_Protocolo.ReadOnly = True
        Me.txt_OS_Sub_Protocolo.Size = New System.Drawing.Size(25, 23)
        Me.txt_OS_Sub_Protocolo.TabIndex = 2
        Me.txt_OS_Sub_Protocolo.TabStop = False
        '
        'txt_OS_Protocolo
        '
        Me.txt_OS_Protocolo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_OS_Protocolo.Location = New System.Drawing.Point(81, 18)
        Me.txt_OS_Protocolo.Name = "txt_OS_Protocolo"
        Me.txt_OS_Protocolo.ReadOnly = True
        Me.txt_OS_Protocolo.Size = New System.Drawing.Size(110, 23)
        Me.txt_OS_Protocolo.TabIndex = 1
        Me.txt_OS_Protocolo.TabStop = False
        '
        'lbl_OS_Protocolo
        '
        Me.lbl_OS_Protocolo.AutoSize = True
        Me.lbl_OS_Protocolo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_OS_Protocolo.Location = New System.Drawing.Point(13, 21)
        Me.lbl_OS_Protocolo.Name = "lbl_OS_Protocolo"
        Me.lbl_OS_Protocolo.Size = New System.Drawing.Size(62, 15)
        Me.lbl_OS_Protocolo.TabIndex = 0
        Me.lbl_OS_Protocolo.Text = "Protocolo:"
        '
        'gbx_Dados_Parcelamento
        '
        Me.gbx_Dados_Parcelamento.Controls.Add(Me.txt_Parcela_Tipo_Parcela)
        Me.gbx_Dados_Parcelamento.Controls.Add(Me.lbl_Parcela_Tipo_Parcela)
        Me.gbx_Dados_Parcelamento.Controls.Add(Me.txt_Parcela_Quantidade_Parcelas)
        Me.gbx_Dados_Parcelamento.Controls.Add(Me.lbl_Parcela_Quantidade_Parcelas)
        Me.gbx_Dados_Parcelamento.Controls.Add(Me.txt_Parcela_Valor_Entrada)
        Me.gbx_Dados_Parcelamento.Controls.Add(Me.lbl_Parcela_Valor_Entrada)
        Me.gbx_Dados_Parcelamento.Controls.Add(Me.txt_Parcela_Valor_Parcelado)
        Me.gbx_Dados_Parcelamento.Controls.Add(Me.lbl_Parcela_Valor_Parcelado)
        Me.gbx_Dados_Parcelamento.Controls.Add(Me.txt_Parcela_Valor_Total_Divida)
        Me.gbx_Dados_Parcelamento.Controls.Add(Me.lbl_Parcela_Valor_Total_Divida)
        Me.gbx_Dados_Parcelamento.Controls.Add(Me.txt_Parcela_Id)
        Me.gbx_Dados_Parcelamento.Controls.Add(Me.lbl_Parcela_Id)
        Me.gbx_Dados_Parcelamento.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.gbx_Dados_Parcelamento.Location = New System.Drawing.Point(5, 169)
        Me.gbx_Dados_Parcelamento.Name = "gbx_Dados_Parcelamento"
        Me.gbx_Dados_Parcelamento.Size = New System.Drawing.Size(868, 48)
        Me.gbx_Dados_Parcelamento.TabIndex = 2
        Me.gbx_Dados_Parcelamento.TabStop = False
        Me.gbx_Dados_Parcelamento.Text = "Dados do Parcelamento"
        '
        'txt_Parcela_Tipo_Parcela
        '
        Me.txt_Parcela_Tipo_Parcela.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Parcela_Tipo_Parcela.Location = New System.Drawing.Point(816, 18)
        Me.txt_Parcela_Tipo_Parcela.Name = "txt_Parcela_Tipo_Parcela"
        Me.txt_Parcela_Tipo_Parcela.ReadOnly = True
        Me.txt_Parcela_Tipo_Parcela.Size = New System.Drawing.Size(43, 23)
        Me.txt_Parcela_Tipo_Parcela.TabIndex = 11
        Me.txt_Parcela_Tipo_Parcela.TabStop = False
        '
        'lbl_Parcela_Tipo_Parcela
        '
        Me.lbl_Parcela_Tipo_Parcela.AutoSize = True
        Me.lbl_Parcela_Tipo_Parcela.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Parcela_Tipo_Parcela.Location = New System.Drawing.Point(791, 21)
        Me.lbl_Parcela_Tipo_Parcela.Name = "lbl_Parcela_Tipo_Parcela"
        Me.lbl_Parcela_Tipo_Parcela.Size = New System.Drawing.Size(25, 15)
        Me.lbl_Parcela_Tipo_Parcela.TabIndex = 10
        Me.lbl_Parcela_Tipo_Parcela.Text = "Tp.:"
        '
        'txt_Parcela_Quantidade_Parcelas
        '
        Me.txt_Parcela_Quantidade_Parcelas.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Parcela_Quantidade_Parcelas.Location = New System.Drawing.Point(740, 18)
        Me.txt_Parcela_Quantidade_Parcelas.Name = "txt_Parcela_Quantidade_Parcelas"
        Me.txt_Parcela_Quantidade_Parcelas.ReadOnly = True
        Me.txt_Parcela_Quantidade_Parcelas.Size = New System.Drawing.Size(47, 23)
        Me.txt_Parcela_Quantidade_Parcelas.TabIndex = 9
        Me.txt_Parcela_Quantidade_Parcelas.TabStop = False
        Me.txt_Parcela_Quantidade_Parcelas.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_Parcela_Quantidade_Parcelas
        '
        Me.lbl_Parcela_Quantidade_Parcelas.AutoSize = True
        Me.lbl_Parcela_Quantidade_Parcelas.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Parcela_Quantidade_Parcelas.Location = New System.Drawing.Point(678, 21)
        Me.lbl_Parcela_Quantidade_Parcelas.Name = "lbl_Parcela_Quantidade_Parcelas"
        Me.lbl_Parcela_Quantidade_Parcelas.Size = New System.Drawing.Size(62, 15)
        Me.lbl_Parcela_Quantidade_Parcelas.TabIndex = 8
        Me.lbl_Parcela_Quantidade_Parcelas.Text = "Qtd. Parc.:"
        '
        'txt_Parcela_Valor_Entrada
        '
        Me.txt_Parcela_Valor_Entrada.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Parcela_Valor_Entrada.Location = New System.Drawing.Point(563, 18)
        Me.txt_Parcela_Valor_Entrada.Name = "txt_Parcela_Valor_Entrada"
        Me.txt_Parcela_Valor_Entrada.ReadOnly = True
        Me.txt_Parcela_Valor_Entrada.Size = New System.Drawing.Size(110, 23)
        Me.txt_Parcela_Valor_Entrada.TabIndex = 7
        Me.txt_Parcela_Valor_Entrada.TabStop = False
        Me.txt_Parcela_Valor_Entrada.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbl_Parcela_Valor_Entrada
        '
        Me.lbl_Parcela_Valor_Entrada.AutoSize = True
        Me.lbl_Parcela_Valor_Entrada.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Parcela_Valor_Entrada.Location = New System.Drawing.Point(509, 21)
        Me.lbl_Parcela_Valor_Entrada.Name = "lbl_Parcela_Valor_Entrada"
        Me.lbl_Parcela_Valor_Entrada.Size = New System.Drawing.Size(54, 15)
        Me.lbl_Parcela_Valor_Entrada.TabIndex = 6
        Me.lbl_Parcela_Valor_Entrada.Text = "Vlr. Entr.:"
        '
        'txt_Parcela_Valor_Parcelado
        '
        Me.txt_Parcela_Valor_Parcelado.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Parcela_Valor_Parcelado.Location = New System.Drawing.Point(397, 18)
        Me.txt_Parcela_Valor_Parcelado.Name = "txt_Parcela_Valor_Parcelado"
        Me.txt_Parcela_Valor_Parcelado.ReadOnly = True
        Me.txt_Parcela_Valor_Parcelado.Size = New System.Drawing.Size(110, 23)
        Me.txt_Parcela_Valor_Parcelado.TabIndex = 5
        Me.txt_Parcela_Valor_Parcelado.TabStop = False
        Me.txt_Parcela_Valor_Parcelado.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbl_Parcela_Valor_Parcelado
        '
        Me.lbl_Parcela_Valor_Parcelado.AutoSize = True
        Me.lbl_Parcela_Valor_Parcelado.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Parcela_Valor_Parcelado.Location = New System.Drawing.Point(341, 21)
        Me.lbl_Parcela_Valor_Parcelado.Name = "lbl_Parcela_Valor_Parcelado"
        Me.lbl_Parcela_Valor_Parcelado.Size = New System.Drawing.Size(56, 15)
        Me.lbl_Parcela_Valor_Parcelado.TabIndex = 4
        Me.lbl_Parcela_Valor_Parcelado.Text = "Vlr. Parc.:"
        '
        'txt_Parcela_Valor_Total_Divida
        '
        Me.txt_Parcela_Valor_Total_Divida.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Parcela_Valor_Total_Divida.Location = New System.Drawing.Point(230, 18)
        Me.txt_Parcela_Valor_Total_Divida.Name = "txt_Parcela_Valor_Total_Divida"
        Me.txt_Parcela_Valor_Total_Divida.ReadOnly = True
        Me.txt_Parcela_Valor_Total_Divida.Size = New System.Drawing.Size(110, 23)
        Me.txt_Parcela_Valor_Total_Divida.TabIndex = 3
        Me.txt_Parcela_Valor_Total_Divida.TabStop = False
        Me.txt_Parcela_Valor_Total_Divida.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbl_Parcela_Valor_Total_Divida
        '
        Me.lbl_Parcela_Valor_Total_Divida.AutoSize = True
        Me.lbl_Parcela_Valor_Total_Divida.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Parcela_Valor_Total_Divida.Location = New System.Drawing.Point(159, 21)
        Me.lbl_Parcela_Valor_Total_Divida.Name = "lbl_Parcela_Valor_Total_Divida"
        Me.lbl_Parcela_Valor_Total_Divida.Size = New System.Drawing.Size(71, 15)
        Me.lbl_Parcela_Valor_Total_Divida.TabIndex = 2
        Me.lbl_Parcela_Valor_Total_Divida.Text = "Total Dívida:"
        '
        'txt_Parcela_Id
        '
        Me.txt_Parcela_Id.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Parcela_Id.Location = New System.Drawing.Point(81, 18)
        Me.txt_Parcela_Id.Name = "txt_Parcela_Id"
        Me.txt_Parcela_Id.ReadOnly = True
        Me.txt_Parcela_Id.Size = New System.Drawing.Size(77, 23)
        Me.txt_Parcela_Id.TabIndex = 1
        Me.txt_Parcela_Id.TabStop = False
        Me.txt_Parcela_Id.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbl_Parcela_Id
        '
        Me.lbl_Parcela_Id.AutoSize = True
        Me.lbl_Parcela_Id.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Parcela_Id.Location = New System.Drawing.Point(14, 21)
        Me.lbl_Parcela_Id.Name = "lbl_Parcela_Id"
        Me.lbl_Parcela_Id.Size = New System.Drawing.Size(61, 15)
        Me.lbl_Parcela_Id.TabIndex = 0
        Me.lbl_Parcela_Id.Text = "Cód.Parc.:"
        '
        'gbx_Dados_Parcelas
        '
        Me.gbx_Dados_Parcelas.Controls.Add(Me.dtgResultado)
        Me.gbx_Dados_Parcelas.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.gbx_Dados_Parcelas.Location = New System.Drawing.Point(139, 223)
        Me.gbx_Dados_Parcelas.Name = "gbx_Dados_Parcelas"
        Me.gbx_Dados_Parcelas.Size = New System.Drawing.Size(734, 257)
        Me.gbx_Dados_Parcelas.TabIndex = 4
        Me.gbx_Dados_Parcelas.TabStop = False
        Me.gbx_Dados_Parcelas.Text = "Parcelas"
        '
        'dtgResultado
        '
        Me.dtgResultado.AllowUserToAddRows = False
        Me.dtgResultado.AllowUserToDeleteRows = False
        Me.dtgResultado.AllowUserToResizeRows = False
        dtgResultadoCellStyle1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.dtgResultado.AlternatingRowsDefaultCellStyle = dtgResultadoCellStyle1
        Me.dtgResultado.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        Me.dtgResultado.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dtgResultado.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dtgResultado.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dtgResultado.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        dtgResultadoCellStyle2.BackColor = System.Drawing.SystemColors.Control
        dtgResultadoCellStyle2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        dtgResultadoCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        dtgResultadoCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        dtgResultadoCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        Me.dtgResultado.ColumnHeadersDefaultCellStyle = dtgResultadoCellStyle2
        Me.dtgResultado.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgResultado.GridColor = System.Drawing.SystemColors.Window
        Me.dtgResultado.Location = New System.Drawing.Point(3, 19)
        Me.dtgResultado.Margin = New System.Windows.Forms.Padding(0)
        Me.dtgResultado.MultiSelect = False
        Me.dtgResultado.Name = "dtgResultado"
        Me.dtgResultado.ReadOnly = True
        Me.dtgResultado.RowHeadersVisible = False
        Me.dtgResultado.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtgResultado.RowTemplate.Height = 18
        Me.dtgResultado.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dtgResultado.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgResultado.Size = New System.Drawing.Size(728, 235)
        Me.dtgResultado.TabIndex = 0
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'pnlLegendas
        '
        Me.pnlLegendas.BackColor = System.Drawing.SystemColors.Control
        Me.pnlLegendas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlLegendas.Location = New System.Drawing.Point(5, 228)
        Me.pnlLegendas.Name = "pnlLegendas"
        Me.pnlLegendas.Size = New System.Drawing.Size(131, 252)
        Me.pnlLegendas.TabIndex = 3
        '
        'gbx_Dados_Baixa_Parcela
        '
        Me.gbx_Dados_Baixa_Parcela.Controls.Add(Me.txt_Numero_Pacela)
        Me.gbx_Dados_Baixa_Parcela.Controls.Add(Me.Label2)
        Me.gbx_Dados_Baixa_Parcela.Controls.Add(Me.Label1)
        Me.gbx_Dados_Baixa_Parcela.Controls.Add(Me.dtp_Pagamento)
        Me.gbx_Dados_Baixa_Parcela.Controls.Add(Me.txt_Valor_Pago)
        Me.gbx_Dados_Baixa_Parcela.Controls.Add(Me.cmb_Banco)
        Me.gbx_Dados_Baixa_Parcela.Controls.Add(Me.lbl_Id_Banco)
        Me.gbx_Dados_Baixa_Parcela.Location = New System.Drawing.Point(5, 480)
        Me.gbx_Dados_Baixa_Parcela.Name = "gbx_Dados_Baixa_Parcela"
        Me.gbx_Dados_Baixa_Parcela.Size = New System.Drawing.Size(868, 46)
        Me.gbx_Dados_Baixa_Parcela.TabIndex = 5
        Me.gbx_Dados_Baixa_Parcela.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(706, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 15)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Dt.Pgto:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(495, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 15)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Valor Pago:"
        '
        'dtp_Pagamento
        '
        Me.dtp_Pagamento.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtp_Pagamento.Location = New System.Drawing.Point(762, 16)
        Me.dtp_Pagamento.Name = "dtp_Pagamento"
        Me.dtp_Pagamento.Size = New System.Drawing.Size(97, 23)
        Me.dtp_Pagamento.TabIndex = 6
        '
        'txt_Valor_Pago
        '
        Me.txt_Valor_Pago.Location = New System.Drawing.Point(595, 16)
        Me.txt_Valor_Pago.Name = "txt_Valor_Pago"
        Me.txt_Valor_Pago.Size = New System.Drawing.Size(109, 23)
        Me.txt_Valor_Pago.TabIndex = 4
        Me.txt_Valor_Pago.Text = "0,00"
        Me.txt_Valor_Pago.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmb_Banco
        '
        Me.cmb_Banco.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Banco.FormattingEnabled = True
        Me.cmb_Banco.Location = New System.Drawing.Point(56, 16)
        Me.cmb_Banco.Name = "cmb_Banco"
        Me.cmb_Banco.Size = New System.Drawing.Size(436, 23)
        Me.cmb_Banco.TabIndex = 1
        '
        'lbl_Id_Banco
        '
        Me.lbl_Id_Banco.AutoSize = True
        Me.lbl_Id_Banco.Location = New System.Drawing.Point(7, 19)
        Me.lbl_Id_Banco.Name = "lbl_Id_Banco"
        Me.lbl_Id_Banco.Size = New System.Drawing.Size(43, 15)
        Me.lbl_Id_Banco.TabIndex = 0
        Me.lbl_Id_Banco.Text = "Banco:"
        '
        'txt_Numero_Pacela
        '
        Me.txt_Numero_Pacela.Location = New System.Drawing.Point(565, 16)
        Me.txt_Numero_Pacela.Name = "txt_Numero_Pacela"
        Me.txt_Numero_Pacela.ReadOnly = True
        Me.txt_Numero_Pacela.Size = New System.Drawing.Size(29, 23)
        Me.txt_Numero_Pacela.TabIndex = 3
        Me.txt_Numero_Pacela.TabStop = False
        Me.txt_Numero_Pacela.Text = "0"
        Me.txt_Numero_Pacela.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'frmBaixaParcelamento
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(877, 530)
        Me.Controls.Add(Me.pnlLegendas)
        Me.Controls.Add(Me.gbx_Dados_Ordem_Servico)
        Me.Controls.Add(Me.tspMenuSuperior)
        Me.Controls.Add(Me.gbx_Dados_Parcelamento)
        Me.Controls.Add(Me.gbx_Dados_Parcelas)
        Me.Controls.Add(Me.gbx_Dados_Baixa_Parcela)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBaixaParcelamento"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Baixa Parcelamento"
        Me.tspMenuSuperior.ResumeLayout(False)
        Me.tspMenuSuperior.PerformLayout()
        Me.gbx_Dados_Ordem_Servico.ResumeLayout(False)
        Me.gbx_Dados_Ordem_Servico.PerformLayout()
        Me.gbx_Dados_Parcelamento.ResumeLayout(False)
        Me.gbx_Dados_Parcelamento.PerformLayout()
        Me.gbx_Dados_Parcelas.ResumeLayout(False)
        CType(Me.dtgResultado, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbx_Dados_Baixa_Parcela.ResumeLayout(False)
        Me.gbx_Dados_Baixa_Parcela.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tspMenuSuperior As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbSalvar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tssSeparador As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbFechar As System.Windows.Forms.ToolStripButton
    Friend WithEvents imglistStatus As System.Windows.Forms.ImageList
    Friend WithEvents gbx_Dados_Ordem_Servico As System.Windows.Forms.GroupBox
    Friend WithEvents txt_UC_Nome As System.Windows.Forms.TextBox
    Friend WithEvents txt_UC_Id As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Uc_Id As System.Windows.Forms.Label
    Friend WithEvents txt_OS_Nome_Solicitante As System.Windows.Forms.TextBox
    Friend WithEvents lbl_OS_Solicitante As System.Windows.Forms.Label
    Friend WithEvents txt_OS_Data_Solicitacao As System.Windows.Forms.TextBox
    Friend WithEvents lbl_OS_Data_Solicitacao As System.Windows.Forms.Label
    Friend WithEvents txt_OS_Sub_Protocolo As System.Windows.Forms.TextBox
    Friend WithEvents txt_OS_Protocolo As System.Windows.Forms.TextBox
    Friend WithEvents lbl_OS_Protocolo As System.Windows.Forms.Label
    Friend WithEvents txt_OS_Data_Conclusao As System.Windows.Forms.TextBox
    Friend WithEvents lbl_OS_Data_Conclusao As System.Windows.Forms.Label
    Friend WithEvents txt_OS_Status_Sub As System.Windows.Forms.TextBox
    Friend WithEvents lbl_OS_Status_Sub As System.Windows.Forms.Label
    Friend WithEvents txt_OS_Status As System.Windows.Forms.TextBox
    Friend WithEvents lbl_OS_Status As System.Windows.Forms.Label
    Friend WithEvents txt_UC_Zlc As System.Windows.Forms.TextBox
    Friend WithEvents lbl_UC_Zlc As System.Windows.Forms.Label
    Friend WithEvents gbx_Dados_Parcelamento As System.Windows.Forms.GroupBox
    Friend WithEvents txt_Parcela_Quantidade_Parcelas As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Parcela_Quantidade_Parcelas As System.Windows.Forms.Label
    Friend WithEvents txt_Parcela_Valor_Entrada As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Parcela_Valor_Entrada As System.Windows.Forms.Label
    Friend WithEvents txt_Parcela_Valor_Parcelado As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Parcela_Valor_Parcelado As System.Windows.Forms.Label
    Friend WithEvents txt_Parcela_Valor_Total_Divida As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Parcela_Valor_Total_Divida As System.Windows.Forms.Label
    Friend WithEvents txt_Parcela_Id As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Parcela_Id As System.Windows.Forms.Label
    Friend WithEvents txt_Parcela_Tipo_Parcela As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Parcela_Tipo_Parcela As System.Windows.Forms.Label
    Friend WithEvents gbx_Dados_Parcelas As System.Windows.Forms.GroupBox
    Private WithEvents dtgResultado As System.Windows.Forms.DataGridView
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents pnlLegendas As System.Windows.Forms.Panel
    Friend WithEvents gbx_Dados_Baixa_Parcela As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Id_Banco As System.Windows.Forms.Label
    Friend WithEvents cmb_Banco As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtp_Pagamento As System.Windows.Forms.DateTimePicker
    Friend WithEvents txt_Valor_Pago As System.Windows.Forms.TextBox
    Friend WithEvents txt_Numero_Pacela As System.Windows.Forms.TextBox
End Class
