<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOrdemServicoConclusaoParcelamento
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOrdemServicoConclusaoParcelamento))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btConcluir = New System.Windows.Forms.ToolStripButton()
        Me.btReprovar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btFechar = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtCodigoComercial = New System.Windows.Forms.TextBox()
        Me.txtDescricaoUC = New System.Windows.Forms.TextBox()
        Me.txtCodigoUC = New System.Windows.Forms.TextBox()
        Me.lblVar = New System.Windows.Forms.Label()
        Me.txtNomeSolicitante = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtDescrCodComercial = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtDataSolicitacao = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtSubCodigo = New System.Windows.Forms.TextBox()
        Me.txtCodigo = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.rbTipo_Parcela_Cartao = New System.Windows.Forms.RadioButton()
        Me.rbTipo_Parcela_Fatura = New System.Windows.Forms.RadioButton()
        Me.dtpFaturamento = New System.Windows.Forms.DateTimePicker()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lvAberto = New System.Windows.Forms.ListView()
        Me.lvA_ch_NumNf = New System.Windows.Forms.ColumnHeader()
        Me.lvA_ch_MesAno = New System.Windows.Forms.ColumnHeader()
        Me.lvA_ch_Total = New System.Windows.Forms.ColumnHeader()
        Me.lvA_ch_Cod_Uc = New System.Windows.Forms.ColumnHeader()
        Me.lvA_ch_ZLC = New System.Windows.Forms.ColumnHeader()
        Me.lvA_ch_Rota = New System.Windows.Forms.ColumnHeader()
        Me.lvA_ch_Sequencia = New System.Windows.Forms.ColumnHeader()
        Me.lvA_ch_Nome = New System.Windows.Forms.ColumnHeader()
        Me.lvA_ch_Dt_Pgto = New System.Windows.Forms.ColumnHeader()
        Me.lvA_ch_FlgSt = New System.Windows.Forms.ColumnHeader()
        Me.imgList = New System.Windows.Forms.ImageList(Me.components)
        Me.dtpConclusao = New System.Windows.Forms.DateTimePicker()
        Me.txtDescricaoBanco = New System.Windows.Forms.TextBox()
        Me.txtCodigoBanco = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtValorTotal = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lvParcela = New System.Windows.Forms.ListView()
        Me.lvP_ch_Parcela = New System.Windows.Forms.ColumnHeader()
        Me.lvP_ch_Valor = New System.Windows.Forms.ColumnHeader()
        Me.lvP_ch_Referencia = New System.Windows.Forms.ColumnHeader()
        Me.lvP_ch_Id = New System.Windows.Forms.ColumnHeader()
        Me.txtUnidIdFatwin = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtGrupo = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txt_Nome_Titular_Cartao = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txt_Numero_Cartao = New System.Windows.Forms.TextBox()
        Me.ToolStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btConcluir, Me.btReprovar, Me.ToolStripSeparator1, Me.btFechar})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(894, 54)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btConcluir
        '
        Me.btConcluir.Image = My.Resources.Resources.accept
        Me.btConcluir.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btConcluir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btConcluir.Name = "btConcluir"
        Me.btConcluir.Size = New System.Drawing.Size(56, 51)
        Me.btConcluir.Text = "&Concluir"
        Me.btConcluir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btReprovar
        '
        Me.btReprovar.Image = My.Resources.Resources.remove
        Me.btReprovar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btReprovar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btReprovar.Name = "btReprovar"
        Me.btReprovar.Size = New System.Drawing.Size(58, 51)
        Me.btReprovar.Text = "Reprovar"
        Me.btReprovar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 54)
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
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtCodigoComercial)
        Me.GroupBox1.Controls.Add(Me.txtDescricaoUC)
        Me.GroupBox1.Controls.Add(Me.txtCodigoUC)
        Me.GroupBox1.Controls.Add(Me.lblVar)
        Me.GroupBox1.Controls.Add(Me.txtNomeSolicitante)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtDescrCodComercial)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtDataSolicitacao)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtSubCodigo)
        Me.GroupBox1.Controls.Add(Me.txtCodigo)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(12, 57)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(15, 3, 15, 7)
        Me.GroupBox1.Size = New System.Drawing.Size(870, 108)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Dados da Ordem de Serviço"
        '
        'txtCodigoComercial
        '
        Me.txtCodigoComercial.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigoComercial.Location = New System.Drawing.Point(569, 19)
        Me.txtCodigoComercial.Name = "txtCodigoComercial"
        Me.txtCodigoComercial.ReadOnly = True
        Me.txtCodigoComercial.Size = New System.Drawing.Size(70, 23)
        Me.txtCodigoComercial.TabIndex = 6
        Me.txtCodigoComercial.TabStop = False
        '
        'txtDescricaoUC
        '
        Me.txtDescricaoUC.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescricaoUC.Location = New System.Drawing.Point(148, 77)
        Me.txtDescricaoUC.Name = "txtDescricaoUC"
        Me.txtDescricaoUC.ReadOnly = True
        Me.txtDescricaoUC.Size = New System.Drawing.Size(707, 23)
        Me.txtDescricaoUC.TabIndex = 12
        Me.txtDescricaoUC.TabStop = False
        '
        'txtCodigoUC
        '
        Me.txtCodigoUC.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigoUC.Location = New System.Drawing.Point(92, 77)
        Me.txtCodigoUC.Name = "txtCodigoUC"
        Me.txtCodigoUC.ReadOnly = True
        Me.txtCodigoUC.Size = New System.Drawing.Size(50, 23)
        Me.txtCodigoUC.TabIndex = 11
        Me.txtCodigoUC.TabStop = False
        Me.txtCodigoUC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblVar
        '
        Me.lblVar.AutoSize = True
        Me.lblVar.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVar.Location = New System.Drawing.Point(18, 80)
        Me.lblVar.Name = "lblVar"
        Me.lblVar.Size = New System.Drawing.Size(68, 15)
        Me.lblVar.TabIndex = 10
        Me.lblVar.Text = "Código UC:"
        '
        'txtNomeSolicitante
        '
        Me.txtNomeSolicitante.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomeSolicitante.Location = New System.Drawing.Point(92, 48)
        Me.txtNomeSolicitante.Name = "txtNomeSolicitante"
        Me.txtNomeSolicitante.ReadOnly = True
        Me.txtNomeSolicitante.Size = New System.Drawing.Size(763, 23)
        Me.txtNomeSolicitante.TabIndex = 9
        Me.txtNomeSolicitante.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(24, 51)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(62, 15)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Solcitante:"
        '
        'txtDescrCodComercial
        '
        Me.txtDescrCodComercial.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescrCodComercial.Location = New System.Drawing.Point(645, 19)
        Me.txtDescrCodComercial.Name = "txtDescrCodComercial"
        Me.txtDescrCodComercial.ReadOnly = True
        Me.txtDescrCodComercial.Size = New System.Drawing.Size(210, 23)
        Me.txtDescrCodComercial.TabIndex = 7
        Me.txtDescrCodComercial.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(466, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(97, 15)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Class. Comercial:"
        '
        'txtDataSolicitacao
        '
        Me.txtDataSolicitacao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDataSolicitacao.Location = New System.Drawing.Point(320, 19)
        Me.txtDataSolicitacao.Name = "txtDataSolicitacao"
        Me.txtDataSolicitacao.ReadOnly = True
        Me.txtDataSolicitacao.Size = New System.Drawing.Size(130, 23)
        Me.txtDataSolicitacao.TabIndex = 4
        Me.txtDataSolicitacao.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(242, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 15)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Data de Sol.:"
        '
        'txtSubCodigo
        '
        Me.txtSubCodigo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSubCodigo.Location = New System.Drawing.Point(201, 19)
        Me.txtSubCodigo.Name = "txtSubCodigo"
        Me.txtSubCodigo.ReadOnly = True
        Me.txtSubCodigo.Size = New System.Drawing.Size(25, 23)
        Me.txtSubCodigo.TabIndex = 2
        Me.txtSubCodigo.TabStop = False
        '
        'txtCodigo
        '
        Me.txtCodigo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigo.Location = New System.Drawing.Point(92, 19)
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.ReadOnly = True
        Me.txtCodigo.Size = New System.Drawing.Size(110, 23)
        Me.txtCodigo.TabIndex = 1
        Me.txtCodigo.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(24, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Protocolo:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txt_Numero_Cartao)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.txt_Nome_Titular_Cartao)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.rbTipo_Parcela_Cartao)
        Me.GroupBox2.Controls.Add(Me.rbTipo_Parcela_Fatura)
        Me.GroupBox2.Controls.Add(Me.dtpFaturamento)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.lvAberto)
        Me.GroupBox2.Controls.Add(Me.dtpConclusao)
        Me.GroupBox2.Controls.Add(Me.txtDescricaoBanco)
        Me.GroupBox2.Controls.Add(Me.txtCodigoBanco)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.txtValorTotal)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.lvParcela)
        Me.GroupBox2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(12, 175)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(870, 350)
        Me.GroupBox2.TabIndex = 6
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Detalhes da Conclusão"
        '
        'rbTipo_Parcela_Cartao
        '
        Me.rbTipo_Parcela_Cartao.AutoSize = True
        Me.rbTipo_Parcela_Cartao.Location = New System.Drawing.Point(308, 52)
        Me.rbTipo_Parcela_Cartao.Name = "rbTipo_Parcela_Cartao"
        Me.rbTipo_Parcela_Cartao.Size = New System.Drawing.Size(61, 19)
        Me.rbTipo_Parcela_Cartao.TabIndex = 8
        Me.rbTipo_Parcela_Cartao.Text = "Cartão"
        Me.rbTipo_Parcela_Cartao.UseVisualStyleBackColor = True
        '
        'rbTipo_Parcela_Fatura
        '
        Me.rbTipo_Parcela_Fatura.AutoSize = True
        Me.rbTipo_Parcela_Fatura.Checked = True
        Me.rbTipo_Parcela_Fatura.Location = New System.Drawing.Point(242, 52)
        Me.rbTipo_Parcela_Fatura.Name = "rbTipo_Parcela_Fatura"
        Me.rbTipo_Parcela_Fatura.Size = New System.Drawing.Size(60, 19)
        Me.rbTipo_Parcela_Fatura.TabIndex = 7
        Me.rbTipo_Parcela_Fatura.TabStop = True
        Me.rbTipo_Parcela_Fatura.Text = "Fatura"
        Me.rbTipo_Parcela_Fatura.UseVisualStyleBackColor = True
        '
        'dtpFaturamento
        '
        Me.dtpFaturamento.CustomFormat = "MM/yyyy"
        Me.dtpFaturamento.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpFaturamento.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFaturamento.Location = New System.Drawing.Point(770, 22)
        Me.dtpFaturamento.Name = "dtpFaturamento"
        Me.dtpFaturamento.Size = New System.Drawing.Size(85, 23)
        Me.dtpFaturamento.TabIndex = 6
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(569, 26)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(197, 15)
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "Inicio da inclusão para faturamento:"
        '
        'lvAberto
        '
        Me.lvAberto.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.lvA_ch_NumNf, Me.lvA_ch_MesAno, Me.lvA_ch_Total, Me.lvA_ch_Cod_Uc, Me.lvA_ch_ZLC, Me.lvA_ch_Rota, Me.lvA_ch_Sequencia, Me.lvA_ch_Nome, Me.lvA_ch_Dt_Pgto, Me.lvA_ch_FlgSt})
        Me.lvAberto.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvAberto.FullRowSelect = True
        Me.lvAberto.Location = New System.Drawing.Point(242, 138)
        Me.lvAberto.MultiSelect = False
        Me.lvAberto.Name = "lvAberto"
        Me.lvAberto.Size = New System.Drawing.Size(613, 203)
        Me.lvAberto.SmallImageList = Me.imgList
        Me.lvAberto.TabIndex = 16
        Me.lvAberto.UseCompatibleStateImageBehavior = False
        Me.lvAberto.View = System.Windows.Forms.View.Details
        '
        'lvA_ch_NumNf
        '
        Me.lvA_ch_NumNf.Text = "Fatura"
        '
        'lvA_ch_MesAno
        '
        Me.lvA_ch_MesAno.Text = "Mês/Ano"
        Me.lvA_ch_MesAno.Width = 65
        '
        'lvA_ch_Total
        '
        Me.lvA_ch_Total.Text = "Total (R$)"
        Me.lvA_ch_Total.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.lvA_ch_Total.Width = 85
        '
        'lvA_ch_Cod_Uc
        '
        Me.lvA_ch_Cod_Uc.Text = "Cód UC"
        '
        'lvA_ch_ZLC
        '
        Me.lvA_ch_ZLC.Text = "ZLC"
        Me.lvA_ch_ZLC.Width = 100
        '
        'lvA_ch_Rota
        '
        Me.lvA_ch_Rota.Text = "Rota"
        '
        'lvA_ch_Sequencia
        '
        Me.lvA_ch_Sequencia.Text = "Seq"
        '
        'lvA_ch_Nome
        '
        Me.lvA_ch_Nome.Text = "Nome"
        Me.lvA_ch_Nome.Width = 250
        '
        'lvA_ch_Dt_Pgto
        '
        Me.lvA_ch_Dt_Pgto.Text = "Dt Pagto"
        Me.lvA_ch_Dt_Pgto.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.lvA_ch_Dt_Pgto.Width = 85
        '
        'lvA_ch_FlgSt
        '
        Me.lvA_ch_FlgSt.Text = "Situação"
        '
        'imgList
        '
        Me.imgList.ImageStream = CType(resources.GetObject("imgList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList.TransparentColor = System.Drawing.Color.Transparent
        Me.imgList.Images.SetKeyName(0, "01.png")
        Me.imgList.Images.SetKeyName(1, "02.png")
        '
        'dtpConclusao
        '
        Me.dtpConclusao.CustomFormat = ""
        Me.dtpConclusao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpConclusao.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpConclusao.Location = New System.Drawing.Point(463, 22)
        Me.dtpConclusao.Name = "dtpConclusao"
        Me.dtpConclusao.Size = New System.Drawing.Size(100, 23)
        Me.dtpConclusao.TabIndex = 4
        '
        'txtDescricaoBanco
        '
        Me.txtDescricaoBanco.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescricaoBanco.Location = New System.Drawing.Point(519, 51)
        Me.txtDescricaoBanco.Name = "txtDescricaoBanco"
        Me.txtDescricaoBanco.ReadOnly = True
        Me.txtDescricaoBanco.Size = New System.Drawing.Size(336, 23)
        Me.txtDescricaoBanco.TabIndex = 11
        Me.txtDescricaoBanco.TabStop = False
        '
        'txtCodigoBanco
        '
        Me.txtCodigoBanco.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigoBanco.Location = New System.Drawing.Point(463, 51)
        Me.txtCodigoBanco.Name = "txtCodigoBanco"
        Me.txtCodigoBanco.ReadOnly = True
        Me.txtCodigoBanco.Size = New System.Drawing.Size(50, 23)
        Me.txtCodigoBanco.TabIndex = 10
        Me.txtCodigoBanco.TabStop = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(368, 54)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(90, 15)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "Banco de Baixa:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(248, 26)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(209, 15)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Data de Pagamento/Conclusão da OS:"
        '
        'txtValorTotal
        '
        Me.txtValorTotal.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorTotal.Location = New System.Drawing.Point(136, 318)
        Me.txtValorTotal.Name = "txtValorTotal"
        Me.txtValorTotal.ReadOnly = True
        Me.txtValorTotal.Size = New System.Drawing.Size(100, 23)
        Me.txtValorTotal.TabIndex = 2
        Me.txtValorTotal.TabStop = False
        Me.txtValorTotal.Text = "0,00"
        Me.txtValorTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(69, 321)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(59, 15)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Total (R$):"
        '
        'lvParcela
        '
        Me.lvParcela.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.lvP_ch_Parcela, Me.lvP_ch_Valor, Me.lvP_ch_Referencia, Me.lvP_ch_Id})
        Me.lvParcela.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvParcela.FullRowSelect = True
        Me.lvParcela.Location = New System.Drawing.Point(6, 22)
        Me.lvParcela.MultiSelect = False
        Me.lvParcela.Name = "lvParcela"
        Me.lvParcela.Size = New System.Drawing.Size(230, 292)
        Me.lvParcela.TabIndex = 0
        Me.lvParcela.UseCompatibleStateImageBehavior = False
        Me.lvParcela.View = System.Windows.Forms.View.Details
        '
        'lvP_ch_Parcela
        '
        Me.lvP_ch_Parcela.Text = "Parcela"
        '
        'lvP_ch_Valor
        '
        Me.lvP_ch_Valor.Text = "Valor"
        Me.lvP_ch_Valor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lvP_ch_Referencia
        '
        Me.lvP_ch_Referencia.Text = "Referência"
        Me.lvP_ch_Referencia.Width = 80
        '
        'lvP_ch_Id
        '
        Me.lvP_ch_Id.Text = "id"
        Me.lvP_ch_Id.Width = 0
        '
        'txtUnidIdFatwin
        '
        Me.txtUnidIdFatwin.Location = New System.Drawing.Point(631, 12)
        Me.txtUnidIdFatwin.Name = "txtUnidIdFatwin"
        Me.txtUnidIdFatwin.Size = New System.Drawing.Size(100, 23)
        Me.txtUnidIdFatwin.TabIndex = 2
        Me.txtUnidIdFatwin.TabStop = False
        Me.txtUnidIdFatwin.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(541, 15)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(84, 15)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "unid_id_fatwin"
        Me.Label9.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(737, 15)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(39, 15)
        Me.Label10.TabIndex = 3
        Me.Label10.Text = "grupo"
        Me.Label10.Visible = False
        '
        'txtGrupo
        '
        Me.txtGrupo.Location = New System.Drawing.Point(782, 12)
        Me.txtGrupo.Name = "txtGrupo"
        Me.txtGrupo.Size = New System.Drawing.Size(100, 23)
        Me.txtGrupo.TabIndex = 4
        Me.txtGrupo.TabStop = False
        Me.txtGrupo.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(239, 83)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(81, 15)
        Me.Label11.TabIndex = 12
        Me.Label11.Text = "Titular Cartão:"
        '
        'txt_Nome_Titular_Cartao
        '
        Me.txt_Nome_Titular_Cartao.Location = New System.Drawing.Point(335, 80)
        Me.txt_Nome_Titular_Cartao.Name = "txt_Nome_Titular_Cartao"
        Me.txt_Nome_Titular_Cartao.ReadOnly = True
        Me.txt_Nome_Titular_Cartao.Size = New System.Drawing.Size(520, 23)
        Me.txt_Nome_Titular_Cartao.TabIndex = 13
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(239, 111)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(92, 15)
        Me.Label12.TabIndex = 14
        Me.Label12.Text = "Número Cartão:"
        '
        'txt_Numero_Cartao
        '
        Me.txt_Numero_Cartao.Location = New System.Drawing.Point(335, 109)
        Me.txt_Numero_Cartao.Name = "txt_Numero_Cartao"
        Me.txt_Numero_Cartao.ReadOnly = True
        Me.txt_Numero_Cartao.Size = New System.Drawing.Size(520, 23)
        Me.txt_Numero_Cartao.TabIndex = 15
        '
        'frmOrdemServicoConclusaoParcelamento
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(894, 532)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtGrupo)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtUnidIdFatwin)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmOrdemServicoConclusaoParcelamento"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Conclusão de Ordem de Serviço de Parcelamento de Dívidas"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btConcluir As System.Windows.Forms.ToolStripButton
    Friend WithEvents btReprovar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btFechar As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtCodigoComercial As System.Windows.Forms.TextBox
    Friend WithEvents txtDescricaoUC As System.Windows.Forms.TextBox
    Friend WithEvents txtCodigoUC As System.Windows.Forms.TextBox
    Friend WithEvents lblVar As System.Windows.Forms.Label
    Friend WithEvents txtNomeSolicitante As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtDescrCodComercial As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtDataSolicitacao As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtSubCodigo As System.Windows.Forms.TextBox
    Friend WithEvents txtCodigo As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents dtpConclusao As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtDescricaoBanco As System.Windows.Forms.TextBox
    Friend WithEvents txtCodigoBanco As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtValorTotal As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lvParcela As System.Windows.Forms.ListView
    Friend WithEvents lvP_ch_Parcela As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvP_ch_Valor As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvP_ch_Referencia As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvP_ch_Id As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvAberto As System.Windows.Forms.ListView
    Friend WithEvents lvA_ch_NumNf As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvA_ch_Total As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvA_ch_Cod_Uc As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvA_ch_ZLC As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvA_ch_Rota As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvA_ch_Sequencia As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvA_ch_Nome As System.Windows.Forms.ColumnHeader
    Friend WithEvents imgList As System.Windows.Forms.ImageList
    Friend WithEvents lvA_ch_Dt_Pgto As System.Windows.Forms.ColumnHeader
    Friend WithEvents dtpFaturamento As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtUnidIdFatwin As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtGrupo As System.Windows.Forms.TextBox
    Friend WithEvents rbTipo_Parcela_Fatura As System.Windows.Forms.RadioButton
    Friend WithEvents rbTipo_Parcela_Cartao As System.Windows.Forms.RadioButton
    Friend WithEvents lvA_ch_MesAno As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvA_ch_FlgSt As System.Windows.Forms.ColumnHeader
    Friend WithEvents txt_Numero_Cartao As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txt_Nome_Titular_Cartao As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
End Class
