Namespace Global.Veiculos.Movto

    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class frmMovtoVeiculo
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
            Me.ToolStrip1 = New Global.Modulos.ToolStripEx()
            Me.btSalvar = New System.Windows.Forms.ToolStripButton()
            Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
            Me.btFechar = New System.Windows.Forms.ToolStripButton()
            Me.GroupBox1 = New System.Windows.Forms.GroupBox()
            Me.Label1 = New System.Windows.Forms.Label()
            Me.txtProtocolo = New System.Windows.Forms.TextBox()
            Me.txtSubProtocolo = New System.Windows.Forms.TextBox()
            Me.Label2 = New System.Windows.Forms.Label()
            Me.txtServico = New System.Windows.Forms.TextBox()
            Me.Label3 = New System.Windows.Forms.Label()
            Me.txtNome = New System.Windows.Forms.TextBox()
            Me.GroupBox2 = New System.Windows.Forms.GroupBox()
            Me.Label4 = New System.Windows.Forms.Label()
            Me.txtCodigo = New System.Windows.Forms.TextBox()
            Me.Label5 = New System.Windows.Forms.Label()
            Me.txtCodigoVeiculo = New System.Windows.Forms.TextBox()
            Me.btPesqVeiculo = New System.Windows.Forms.Button()
            Me.txtDescricaoVeiculo = New System.Windows.Forms.TextBox()
            Me.Label6 = New System.Windows.Forms.Label()
            Me.txtIndicativo = New System.Windows.Forms.TextBox()
            Me.txtPlaca = New System.Windows.Forms.TextBox()
            Me.Label7 = New System.Windows.Forms.Label()
            Me.txtCodigoOrdem = New System.Windows.Forms.TextBox()
            Me.btPesqOrdem = New System.Windows.Forms.Button()
            Me.txtOrdem = New System.Windows.Forms.TextBox()
            Me.txtSubOrdem = New System.Windows.Forms.TextBox()
            Me.txtDescrOrdem = New System.Windows.Forms.TextBox()
            Me.Label8 = New System.Windows.Forms.Label()
            Me.dtpSaida = New System.Windows.Forms.DateTimePicker()
            Me.Label9 = New System.Windows.Forms.Label()
            Me.txtKmSaida = New System.Windows.Forms.TextBox()
            Me.Label10 = New System.Windows.Forms.Label()
            Me.dtpChegada = New System.Windows.Forms.DateTimePicker()
            Me.Label11 = New System.Windows.Forms.Label()
            Me.txtKmChegada = New System.Windows.Forms.TextBox()
            Me.Label12 = New System.Windows.Forms.Label()
            Me.txtDescricao = New System.Windows.Forms.TextBox()
            Me.GroupBox3 = New System.Windows.Forms.GroupBox()
            Me.Label13 = New System.Windows.Forms.Label()
            Me.txtCodigoColaborador = New System.Windows.Forms.TextBox()
            Me.btPesqColaborador = New System.Windows.Forms.Button()
            Me.txtNomeColaborador = New System.Windows.Forms.TextBox()
            Me.btAddColaborador = New System.Windows.Forms.Button()
            Me.btDelColaborador = New System.Windows.Forms.Button()
            Me.lvColaborador = New System.Windows.Forms.ListView()
            Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
            Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
            Me.ToolStrip1.SuspendLayout()
            Me.GroupBox1.SuspendLayout()
            Me.GroupBox2.SuspendLayout()
            Me.GroupBox3.SuspendLayout()
            Me.SuspendLayout()
            '
            'ToolStrip1
            '
            Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btSalvar, Me.ToolStripSeparator1, Me.btFechar})
            Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
            Me.ToolStrip1.Name = "ToolStrip1"
            Me.ToolStrip1.Size = New System.Drawing.Size(640, 54)
            Me.ToolStrip1.TabIndex = 3
            Me.ToolStrip1.Text = "ToolStrip1"
            '
            'btSalvar
            '
            Me.btSalvar.Image = Global.MelreLia.My.Resources.Resources.accept
            Me.btSalvar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
            Me.btSalvar.ImageTransparentColor = System.Drawing.Color.Magenta
            Me.btSalvar.Name = "btSalvar"
            Me.btSalvar.Size = New System.Drawing.Size(42, 51)
            Me.btSalvar.Text = "&Salvar"
            Me.btSalvar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
            '
            'ToolStripSeparator1
            '
            Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
            Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 54)
            '
            'btFechar
            '
            Me.btFechar.Image = Global.MelreLia.My.Resources.Resources.home
            Me.btFechar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
            Me.btFechar.ImageTransparentColor = System.Drawing.Color.Magenta
            Me.btFechar.Name = "btFechar"
            Me.btFechar.Size = New System.Drawing.Size(44, 51)
            Me.btFechar.Text = "&Fechar"
            Me.btFechar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
            '
            'GroupBox1
            '
            Me.GroupBox1.Controls.Add(Me.Label1)
            Me.GroupBox1.Controls.Add(Me.txtProtocolo)
            Me.GroupBox1.Controls.Add(Me.txtSubProtocolo)
            Me.GroupBox1.Controls.Add(Me.Label2)
            Me.GroupBox1.Controls.Add(Me.txtServico)
            Me.GroupBox1.Controls.Add(Me.Label3)
            Me.GroupBox1.Controls.Add(Me.txtNome)
            Me.GroupBox1.Location = New System.Drawing.Point(12, 60)
            Me.GroupBox1.Name = "GroupBox1"
            Me.GroupBox1.Size = New System.Drawing.Size(616, 80)
            Me.GroupBox1.TabIndex = 0
            Me.GroupBox1.TabStop = False
            Me.GroupBox1.Text = "Ordem de Serviço"
            '
            'Label1
            '
            Me.Label1.AutoSize = True
            Me.Label1.Location = New System.Drawing.Point(6, 22)
            Me.Label1.Name = "Label1"
            Me.Label1.Size = New System.Drawing.Size(62, 15)
            Me.Label1.TabIndex = 0
            Me.Label1.Text = "Protocolo:"
            '
            'txtProtocolo
            '
            Me.txtProtocolo.Location = New System.Drawing.Point(90, 19)
            Me.txtProtocolo.Name = "txtProtocolo"
            Me.txtProtocolo.ReadOnly = True
            Me.txtProtocolo.Size = New System.Drawing.Size(100, 23)
            Me.txtProtocolo.TabIndex = 1
            Me.txtProtocolo.TabStop = False
            '
            'txtSubProtocolo
            '
            Me.txtSubProtocolo.Location = New System.Drawing.Point(194, 19)
            Me.txtSubProtocolo.Name = "txtSubProtocolo"
            Me.txtSubProtocolo.ReadOnly = True
            Me.txtSubProtocolo.Size = New System.Drawing.Size(36, 23)
            Me.txtSubProtocolo.TabIndex = 2
            Me.txtSubProtocolo.TabStop = False
            '
            'Label2
            '
            Me.Label2.AutoSize = True
            Me.Label2.Location = New System.Drawing.Point(240, 22)
            Me.Label2.Name = "Label2"
            Me.Label2.Size = New System.Drawing.Size(50, 15)
            Me.Label2.TabIndex = 3
            Me.Label2.Text = "Serviço:"
            '
            'txtServico
            '
            Me.txtServico.Location = New System.Drawing.Point(300, 19)
            Me.txtServico.Name = "txtServico"
            Me.txtServico.ReadOnly = True
            Me.txtServico.Size = New System.Drawing.Size(304, 23)
            Me.txtServico.TabIndex = 4
            Me.txtServico.TabStop = False
            '
            'Label3
            '
            Me.Label3.AutoSize = True
            Me.Label3.Location = New System.Drawing.Point(6, 51)
            Me.Label3.Name = "Label3"
            Me.Label3.Size = New System.Drawing.Size(43, 15)
            Me.Label3.TabIndex = 5
            Me.Label3.Text = "Nome:"
            '
            'txtNome
            '
            Me.txtNome.Location = New System.Drawing.Point(90, 48)
            Me.txtNome.Name = "txtNome"
            Me.txtNome.ReadOnly = True
            Me.txtNome.Size = New System.Drawing.Size(514, 23)
            Me.txtNome.TabIndex = 6
            Me.txtNome.TabStop = False
            '
            'GroupBox2
            '
            Me.GroupBox2.Controls.Add(Me.Label4)
            Me.GroupBox2.Controls.Add(Me.txtCodigo)
            Me.GroupBox2.Controls.Add(Me.Label5)
            Me.GroupBox2.Controls.Add(Me.txtCodigoVeiculo)
            Me.GroupBox2.Controls.Add(Me.btPesqVeiculo)
            Me.GroupBox2.Controls.Add(Me.txtDescricaoVeiculo)
            Me.GroupBox2.Controls.Add(Me.Label6)
            Me.GroupBox2.Controls.Add(Me.txtIndicativo)
            Me.GroupBox2.Controls.Add(Me.txtPlaca)
            Me.GroupBox2.Controls.Add(Me.Label7)
            Me.GroupBox2.Controls.Add(Me.txtCodigoOrdem)
            Me.GroupBox2.Controls.Add(Me.btPesqOrdem)
            Me.GroupBox2.Controls.Add(Me.txtOrdem)
            Me.GroupBox2.Controls.Add(Me.txtSubOrdem)
            Me.GroupBox2.Controls.Add(Me.txtDescrOrdem)
            Me.GroupBox2.Controls.Add(Me.Label8)
            Me.GroupBox2.Controls.Add(Me.dtpSaida)
            Me.GroupBox2.Controls.Add(Me.Label9)
            Me.GroupBox2.Controls.Add(Me.txtKmSaida)
            Me.GroupBox2.Controls.Add(Me.Label10)
            Me.GroupBox2.Controls.Add(Me.dtpChegada)
            Me.GroupBox2.Controls.Add(Me.Label11)
            Me.GroupBox2.Controls.Add(Me.txtKmChegada)
            Me.GroupBox2.Controls.Add(Me.Label12)
            Me.GroupBox2.Controls.Add(Me.txtDescricao)
            Me.GroupBox2.Location = New System.Drawing.Point(12, 146)
            Me.GroupBox2.Name = "GroupBox2"
            Me.GroupBox2.Size = New System.Drawing.Size(616, 230)
            Me.GroupBox2.TabIndex = 1
            Me.GroupBox2.TabStop = False
            Me.GroupBox2.Text = "Movimento"
            '
            'Label4
            '
            Me.Label4.AutoSize = True
            Me.Label4.Location = New System.Drawing.Point(6, 22)
            Me.Label4.Name = "Label4"
            Me.Label4.Size = New System.Drawing.Size(49, 15)
            Me.Label4.TabIndex = 0
            Me.Label4.Text = "Código:"
            '
            'txtCodigo
            '
            Me.txtCodigo.Location = New System.Drawing.Point(90, 19)
            Me.txtCodigo.Name = "txtCodigo"
            Me.txtCodigo.ReadOnly = True
            Me.txtCodigo.Size = New System.Drawing.Size(60, 23)
            Me.txtCodigo.TabIndex = 1
            Me.txtCodigo.TabStop = False
            Me.txtCodigo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
            '
            'Label5
            '
            Me.Label5.AutoSize = True
            Me.Label5.Location = New System.Drawing.Point(6, 51)
            Me.Label5.Name = "Label5"
            Me.Label5.Size = New System.Drawing.Size(50, 15)
            Me.Label5.TabIndex = 2
            Me.Label5.Text = "Veículo:"
            '
            'txtCodigoVeiculo
            '
            Me.txtCodigoVeiculo.AccessibleDescription = "Veículo"
            Me.txtCodigoVeiculo.Location = New System.Drawing.Point(90, 48)
            Me.txtCodigoVeiculo.Name = "txtCodigoVeiculo"
            Me.txtCodigoVeiculo.Size = New System.Drawing.Size(50, 23)
            Me.txtCodigoVeiculo.TabIndex = 3
            Me.txtCodigoVeiculo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
            '
            'btPesqVeiculo
            '
            Me.btPesqVeiculo.Image = Global.MelreLia.My.Resources.Resources.search1
            Me.btPesqVeiculo.Location = New System.Drawing.Point(146, 47)
            Me.btPesqVeiculo.Name = "btPesqVeiculo"
            Me.btPesqVeiculo.Size = New System.Drawing.Size(24, 25)
            Me.btPesqVeiculo.TabIndex = 4
            Me.btPesqVeiculo.UseVisualStyleBackColor = True
            '
            'txtDescricaoVeiculo
            '
            Me.txtDescricaoVeiculo.Location = New System.Drawing.Point(176, 48)
            Me.txtDescricaoVeiculo.Name = "txtDescricaoVeiculo"
            Me.txtDescricaoVeiculo.ReadOnly = True
            Me.txtDescricaoVeiculo.Size = New System.Drawing.Size(190, 23)
            Me.txtDescricaoVeiculo.TabIndex = 5
            Me.txtDescricaoVeiculo.TabStop = False
            '
            'Label6
            '
            Me.Label6.AutoSize = True
            Me.Label6.Location = New System.Drawing.Point(372, 51)
            Me.Label6.Name = "Label6"
            Me.Label6.Size = New System.Drawing.Size(64, 15)
            Me.Label6.TabIndex = 6
            Me.Label6.Text = "Indicativo:"
            '
            'txtIndicativo
            '
            Me.txtIndicativo.Location = New System.Drawing.Point(440, 48)
            Me.txtIndicativo.Name = "txtIndicativo"
            Me.txtIndicativo.ReadOnly = True
            Me.txtIndicativo.Size = New System.Drawing.Size(70, 23)
            Me.txtIndicativo.TabIndex = 7
            Me.txtIndicativo.TabStop = False
            '
            'txtPlaca
            '
            Me.txtPlaca.Location = New System.Drawing.Point(516, 48)
            Me.txtPlaca.Name = "txtPlaca"
            Me.txtPlaca.ReadOnly = True
            Me.txtPlaca.Size = New System.Drawing.Size(88, 23)
            Me.txtPlaca.TabIndex = 8
            Me.txtPlaca.TabStop = False
            '
            'Label7
            '
            Me.Label7.AutoSize = True
            Me.Label7.Location = New System.Drawing.Point(6, 80)
            Me.Label7.Name = "Label7"
            Me.Label7.Size = New System.Drawing.Size(45, 15)
            Me.Label7.TabIndex = 9
            Me.Label7.Text = "Ordem:"
            '
            'txtCodigoOrdem
            '
            Me.txtCodigoOrdem.AccessibleDescription = "Ordem"
            Me.txtCodigoOrdem.Location = New System.Drawing.Point(90, 77)
            Me.txtCodigoOrdem.Name = "txtCodigoOrdem"
            Me.txtCodigoOrdem.Size = New System.Drawing.Size(50, 23)
            Me.txtCodigoOrdem.TabIndex = 10
            Me.txtCodigoOrdem.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
            '
            'btPesqOrdem
            '
            Me.btPesqOrdem.Image = Global.MelreLia.My.Resources.Resources.search1
            Me.btPesqOrdem.Location = New System.Drawing.Point(146, 76)
            Me.btPesqOrdem.Name = "btPesqOrdem"
            Me.btPesqOrdem.Size = New System.Drawing.Size(24, 25)
            Me.btPesqOrdem.TabIndex = 11
            Me.btPesqOrdem.UseVisualStyleBackColor = True
            '
            'txtOrdem
            '
            Me.txtOrdem.Location = New System.Drawing.Point(176, 77)
            Me.txtOrdem.Name = "txtOrdem"
            Me.txtOrdem.ReadOnly = True
            Me.txtOrdem.Size = New System.Drawing.Size(80, 23)
            Me.txtOrdem.TabIndex = 12
            Me.txtOrdem.TabStop = False
            '
            'txtSubOrdem
            '
            Me.txtSubOrdem.Location = New System.Drawing.Point(262, 77)
            Me.txtSubOrdem.Name = "txtSubOrdem"
            Me.txtSubOrdem.ReadOnly = True
            Me.txtSubOrdem.Size = New System.Drawing.Size(50, 23)
            Me.txtSubOrdem.TabIndex = 13
            Me.txtSubOrdem.TabStop = False
            '
            'txtDescrOrdem
            '
            Me.txtDescrOrdem.Location = New System.Drawing.Point(318, 77)
            Me.txtDescrOrdem.Name = "txtDescrOrdem"
            Me.txtDescrOrdem.ReadOnly = True
            Me.txtDescrOrdem.Size = New System.Drawing.Size(286, 23)
            Me.txtDescrOrdem.TabIndex = 14
            Me.txtDescrOrdem.TabStop = False
            '
            'Label8
            '
            Me.Label8.AutoSize = True
            Me.Label8.Location = New System.Drawing.Point(6, 109)
            Me.Label8.Name = "Label8"
            Me.Label8.Size = New System.Drawing.Size(39, 15)
            Me.Label8.TabIndex = 15
            Me.Label8.Text = "Saída:"
            '
            'dtpSaida
            '
            Me.dtpSaida.CustomFormat = "dd/MM/yyyy HH:mm"
            Me.dtpSaida.Format = System.Windows.Forms.DateTimePickerFormat.Custom
            Me.dtpSaida.Location = New System.Drawing.Point(90, 106)
            Me.dtpSaida.Name = "dtpSaida"
            Me.dtpSaida.Size = New System.Drawing.Size(140, 23)
            Me.dtpSaida.TabIndex = 16
            '
            'Label9
            '
            Me.Label9.AutoSize = True
            Me.Label9.Location = New System.Drawing.Point(250, 109)
            Me.Label9.Name = "Label9"
            Me.Label9.Size = New System.Drawing.Size(59, 15)
            Me.Label9.TabIndex = 17
            Me.Label9.Text = "Km saída:"
            '
            'txtKmSaida
            '
            Me.txtKmSaida.AccessibleDescription = "Km de saída"
            Me.txtKmSaida.Location = New System.Drawing.Point(330, 106)
            Me.txtKmSaida.Name = "txtKmSaida"
            Me.txtKmSaida.Size = New System.Drawing.Size(90, 23)
            Me.txtKmSaida.TabIndex = 18
            Me.txtKmSaida.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
            '
            'Label10
            '
            Me.Label10.AutoSize = True
            Me.Label10.Location = New System.Drawing.Point(6, 138)
            Me.Label10.Name = "Label10"
            Me.Label10.Size = New System.Drawing.Size(55, 15)
            Me.Label10.TabIndex = 19
            Me.Label10.Text = "Chegada:"
            '
            'dtpChegada
            '
            Me.dtpChegada.CustomFormat = "dd/MM/yyyy HH:mm"
            Me.dtpChegada.Format = System.Windows.Forms.DateTimePickerFormat.Custom
            Me.dtpChegada.Location = New System.Drawing.Point(90, 135)
            Me.dtpChegada.Name = "dtpChegada"
            Me.dtpChegada.Size = New System.Drawing.Size(140, 23)
            Me.dtpChegada.TabIndex = 20
            '
            'Label11
            '
            Me.Label11.AutoSize = True
            Me.Label11.Location = New System.Drawing.Point(250, 138)
            Me.Label11.Name = "Label11"
            Me.Label11.Size = New System.Drawing.Size(75, 15)
            Me.Label11.TabIndex = 21
            Me.Label11.Text = "Km chegada:"
            '
            'txtKmChegada
            '
            Me.txtKmChegada.AccessibleDescription = "Km de chegada"
            Me.txtKmChegada.Location = New System.Drawing.Point(330, 135)
            Me.txtKmChegada.Name = "txtKmChegada"
            Me.txtKmChegada.Size = New System.Drawing.Size(90, 23)
            Me.txtKmChegada.TabIndex = 22
            Me.txtKmChegada.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
            '
            'Label12
            '
            Me.Label12.AutoSize = True
            Me.Label12.Location = New System.Drawing.Point(6, 167)
            Me.Label12.Name = "Label12"
            Me.Label12.Size = New System.Drawing.Size(61, 15)
            Me.Label12.TabIndex = 23
            Me.Label12.Text = "Descrição:"
            '
            'txtDescricao
            '
            Me.txtDescricao.Location = New System.Drawing.Point(90, 164)
            Me.txtDescricao.Multiline = True
            Me.txtDescricao.Name = "txtDescricao"
            Me.txtDescricao.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
            Me.txtDescricao.Size = New System.Drawing.Size(514, 57)
            Me.txtDescricao.TabIndex = 24
            '
            'GroupBox3
            '
            Me.GroupBox3.Controls.Add(Me.Label13)
            Me.GroupBox3.Controls.Add(Me.txtCodigoColaborador)
            Me.GroupBox3.Controls.Add(Me.btPesqColaborador)
            Me.GroupBox3.Controls.Add(Me.txtNomeColaborador)
            Me.GroupBox3.Controls.Add(Me.btAddColaborador)
            Me.GroupBox3.Controls.Add(Me.btDelColaborador)
            Me.GroupBox3.Controls.Add(Me.lvColaborador)
            Me.GroupBox3.Location = New System.Drawing.Point(12, 382)
            Me.GroupBox3.Name = "GroupBox3"
            Me.GroupBox3.Size = New System.Drawing.Size(616, 170)
            Me.GroupBox3.TabIndex = 2
            Me.GroupBox3.TabStop = False
            Me.GroupBox3.Text = "Equipe"
            '
            'Label13
            '
            Me.Label13.AutoSize = True
            Me.Label13.Location = New System.Drawing.Point(6, 22)
            Me.Label13.Name = "Label13"
            Me.Label13.Size = New System.Drawing.Size(75, 15)
            Me.Label13.TabIndex = 0
            Me.Label13.Text = "Colaborador:"
            '
            'txtCodigoColaborador
            '
            Me.txtCodigoColaborador.Location = New System.Drawing.Point(90, 19)
            Me.txtCodigoColaborador.Name = "txtCodigoColaborador"
            Me.txtCodigoColaborador.Size = New System.Drawing.Size(50, 23)
            Me.txtCodigoColaborador.TabIndex = 1
            Me.txtCodigoColaborador.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
            '
            'btPesqColaborador
            '
            Me.btPesqColaborador.Image = Global.MelreLia.My.Resources.Resources.search1
            Me.btPesqColaborador.Location = New System.Drawing.Point(146, 18)
            Me.btPesqColaborador.Name = "btPesqColaborador"
            Me.btPesqColaborador.Size = New System.Drawing.Size(24, 25)
            Me.btPesqColaborador.TabIndex = 2
            Me.btPesqColaborador.UseVisualStyleBackColor = True
            '
            'txtNomeColaborador
            '
            Me.txtNomeColaborador.Location = New System.Drawing.Point(176, 19)
            Me.txtNomeColaborador.Name = "txtNomeColaborador"
            Me.txtNomeColaborador.ReadOnly = True
            Me.txtNomeColaborador.Size = New System.Drawing.Size(368, 23)
            Me.txtNomeColaborador.TabIndex = 3
            Me.txtNomeColaborador.TabStop = False
            '
            'btAddColaborador
            '
            Me.btAddColaborador.Image = Global.MelreLia.My.Resources.Resources.add1
            Me.btAddColaborador.Location = New System.Drawing.Point(550, 18)
            Me.btAddColaborador.Name = "btAddColaborador"
            Me.btAddColaborador.Size = New System.Drawing.Size(24, 25)
            Me.btAddColaborador.TabIndex = 4
            Me.btAddColaborador.UseVisualStyleBackColor = True
            '
            'btDelColaborador
            '
            Me.btDelColaborador.Image = Global.MelreLia.My.Resources.Resources.remove1
            Me.btDelColaborador.Location = New System.Drawing.Point(580, 18)
            Me.btDelColaborador.Name = "btDelColaborador"
            Me.btDelColaborador.Size = New System.Drawing.Size(24, 25)
            Me.btDelColaborador.TabIndex = 5
            Me.btDelColaborador.UseVisualStyleBackColor = True
            '
            'lvColaborador
            '
            Me.lvColaborador.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
            Me.lvColaborador.FullRowSelect = True
            Me.lvColaborador.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
            Me.lvColaborador.HideSelection = False
            Me.lvColaborador.Location = New System.Drawing.Point(6, 48)
            Me.lvColaborador.MultiSelect = False
            Me.lvColaborador.Name = "lvColaborador"
            Me.lvColaborador.Size = New System.Drawing.Size(598, 114)
            Me.lvColaborador.TabIndex = 6
            Me.lvColaborador.UseCompatibleStateImageBehavior = False
            Me.lvColaborador.View = System.Windows.Forms.View.Details
            '
            'ColumnHeader1
            '
            Me.ColumnHeader1.Text = "Código"
            Me.ColumnHeader1.Width = 70
            '
            'ColumnHeader2
            '
            Me.ColumnHeader2.Text = "Nome"
            Me.ColumnHeader2.Width = 500
            '
            'frmMovtoVeiculo
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.ClientSize = New System.Drawing.Size(640, 564)
            Me.Controls.Add(Me.GroupBox3)
            Me.Controls.Add(Me.GroupBox2)
            Me.Controls.Add(Me.GroupBox1)
            Me.Controls.Add(Me.ToolStrip1)
            Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
            Me.KeyPreview = True
            Me.MaximizeBox = False
            Me.Name = "frmMovtoVeiculo"
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
            Me.Text = "Movimentação de Veículo e Equipe"
            Me.ToolStrip1.ResumeLayout(False)
            Me.ToolStrip1.PerformLayout()
            Me.GroupBox1.ResumeLayout(False)
            Me.GroupBox1.PerformLayout()
            Me.GroupBox2.ResumeLayout(False)
            Me.GroupBox2.PerformLayout()
            Me.GroupBox3.ResumeLayout(False)
            Me.GroupBox3.PerformLayout()
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub
        Friend WithEvents ToolStrip1 As Global.Modulos.ToolStripEx
        Friend WithEvents btSalvar As System.Windows.Forms.ToolStripButton
        Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
        Friend WithEvents btFechar As System.Windows.Forms.ToolStripButton
        Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
        Friend WithEvents Label1 As System.Windows.Forms.Label
        Friend WithEvents txtProtocolo As System.Windows.Forms.TextBox
        Friend WithEvents txtSubProtocolo As System.Windows.Forms.TextBox
        Friend WithEvents Label2 As System.Windows.Forms.Label
        Friend WithEvents txtServico As System.Windows.Forms.TextBox
        Friend WithEvents Label3 As System.Windows.Forms.Label
        Friend WithEvents txtNome As System.Windows.Forms.TextBox
        Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
        Friend WithEvents Label4 As System.Windows.Forms.Label
        Friend WithEvents txtCodigo As System.Windows.Forms.TextBox
        Friend WithEvents Label5 As System.Windows.Forms.Label
        Friend WithEvents txtCodigoVeiculo As System.Windows.Forms.TextBox
        Friend WithEvents btPesqVeiculo As System.Windows.Forms.Button
        Friend WithEvents txtDescricaoVeiculo As System.Windows.Forms.TextBox
        Friend WithEvents Label6 As System.Windows.Forms.Label
        Friend WithEvents txtIndicativo As System.Windows.Forms.TextBox
        Friend WithEvents txtPlaca As System.Windows.Forms.TextBox
        Friend WithEvents Label7 As System.Windows.Forms.Label
        Friend WithEvents txtCodigoOrdem As System.Windows.Forms.TextBox
        Friend WithEvents btPesqOrdem As System.Windows.Forms.Button
        Friend WithEvents txtOrdem As System.Windows.Forms.TextBox
        Friend WithEvents txtSubOrdem As System.Windows.Forms.TextBox
        Friend WithEvents txtDescrOrdem As System.Windows.Forms.TextBox
        Friend WithEvents Label8 As System.Windows.Forms.Label
        Friend WithEvents dtpSaida As System.Windows.Forms.DateTimePicker
        Friend WithEvents Label9 As System.Windows.Forms.Label
        Friend WithEvents txtKmSaida As System.Windows.Forms.TextBox
        Friend WithEvents Label10 As System.Windows.Forms.Label
        Friend WithEvents dtpChegada As System.Windows.Forms.DateTimePicker
        Friend WithEvents Label11 As System.Windows.Forms.Label
        Friend WithEvents txtKmChegada As System.Windows.Forms.TextBox
        Friend WithEvents Label12 As System.Windows.Forms.Label
        Friend WithEvents txtDescricao As System.Windows.Forms.TextBox
        Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
        Friend WithEvents Label13 As System.Windows.Forms.Label
        Friend WithEvents txtCodigoColaborador As System.Windows.Forms.TextBox
        Friend WithEvents btPesqColaborador As System.Windows.Forms.Button
        Friend WithEvents txtNomeColaborador As System.Windows.Forms.TextBox
        Friend WithEvents btAddColaborador As System.Windows.Forms.Button
        Friend WithEvents btDelColaborador As System.Windows.Forms.Button
        Friend WithEvents lvColaborador As System.Windows.Forms.ListView
        Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
        Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    End Class

End Namespace
