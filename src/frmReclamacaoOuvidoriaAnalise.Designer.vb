<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReclamacaoOuvidoriaAnalise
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
    'Ele pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.dtpTermino = New System.Windows.Forms.DateTimePicker()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.dtpInicio = New System.Windows.Forms.DateTimePicker()
        Me.dtpLimite = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.tclOSTextos = New System.Windows.Forms.TabControl()
        Me.tpOuvidoria = New System.Windows.Forms.TabPage()
        Me.txtOuvidoriaUsuario = New System.Windows.Forms.TextBox()
        Me.txtObservacao = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tpOSSolicitacao = New System.Windows.Forms.TabPage()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tpDadosOS = New System.Windows.Forms.TabPage()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtOSPrazo = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtOSDescricaoClassComercial = New System.Windows.Forms.TextBox()
        Me.txtOSIdClassComercial = New System.Windows.Forms.TextBox()
        Me.txtZLC = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtNomeConsumidor = New System.Windows.Forms.TextBox()
        Me.txtIdConsumidor = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtOSDataReprovada = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtOSDataCancelada = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtOSDataConclusao = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtOSDataSolicitacao = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtOSStatusSub = New System.Windows.Forms.TextBox()
        Me.txtOSStatus = New System.Windows.Forms.TextBox()
        Me.txtOSSequencia = New System.Windows.Forms.TextBox()
        Me.txtOSProtocolo = New System.Windows.Forms.TextBox()
        Me.txtOSProtocoloSub = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.tpTextos = New System.Windows.Forms.TabPage()
        Me.txtOSAcao = New System.Windows.Forms.TextBox()
        Me.txtOSMediacao = New System.Windows.Forms.TextBox()
        Me.txtOSReclamacao = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtOSUsuarioSolicitacao = New System.Windows.Forms.TextBox()
        Me.tpOSConclusao = New System.Windows.Forms.TabPage()
        Me.txtOSUsuarioConclusao = New System.Windows.Forms.TextBox()
        Me.txtOsConclusaoSituacao = New System.Windows.Forms.TextBox()
        Me.txtOSConclusaoJusitificativa = New System.Windows.Forms.TextBox()
        Me.txtOSConclusaoHistorico = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.tpOSCanceladoReprovado = New System.Windows.Forms.TabPage()
        Me.txtOSUsuarioCanceladoReprovado = New System.Windows.Forms.TextBox()
        Me.txtOSMotivoCanceladoReprovado = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtAnalise = New System.Windows.Forms.TextBox()
        Me.tspMenuSuperior = New System.Windows.Forms.ToolStrip()
        Me.tsbSalvar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbFechar = New System.Windows.Forms.ToolStripButton()
        Me.txtProtocoloSub = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtProtocolo = New System.Windows.Forms.TextBox()
        Me.txtIdOuvidoriaControle = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtIdOuvidoriaEncaminhamento = New System.Windows.Forms.TextBox()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.tclOSTextos.SuspendLayout()
        Me.tpOuvidoria.SuspendLayout()
        Me.tpOSSolicitacao.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tpDadosOS.SuspendLayout()
        Me.tpTextos.SuspendLayout()
        Me.tpOSConclusao.SuspendLayout()
        Me.tpOSCanceladoReprovado.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.tspMenuSuperior.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.dtpTermino)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.dtpInicio)
        Me.Panel1.Controls.Add(Me.dtpLimite)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 54)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(880, 44)
        Me.Panel1.TabIndex = 8
        '
        'dtpTermino
        '
        Me.dtpTermino.CustomFormat = "dd/MM/yyyy HH:mm:ss"
        Me.dtpTermino.Enabled = False
        Me.dtpTermino.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpTermino.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTermino.Location = New System.Drawing.Point(732, 9)
        Me.dtpTermino.Name = "dtpTermino"
        Me.dtpTermino.Size = New System.Drawing.Size(140, 23)
        Me.dtpTermino.TabIndex = 14
        Me.dtpTermino.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(666, 13)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(66, 15)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = "Conclusão:"
        '
        'dtpInicio
        '
        Me.dtpInicio.CustomFormat = "dd/MM/yyyy HH:mm:ss"
        Me.dtpInicio.Enabled = False
        Me.dtpInicio.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpInicio.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpInicio.Location = New System.Drawing.Point(56, 9)
        Me.dtpInicio.Name = "dtpInicio"
        Me.dtpInicio.Size = New System.Drawing.Size(140, 23)
        Me.dtpInicio.TabIndex = 10
        Me.dtpInicio.TabStop = False
        '
        'dtpLimite
        '
        Me.dtpLimite.CustomFormat = "dd/MM/yyyy HH:mm:ss"
        Me.dtpLimite.Enabled = False
        Me.dtpLimite.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpLimite.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpLimite.Location = New System.Drawing.Point(395, 9)
        Me.dtpLimite.Name = "dtpLimite"
        Me.dtpLimite.Size = New System.Drawing.Size(140, 23)
        Me.dtpLimite.TabIndex = 12
        Me.dtpLimite.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(352, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 15)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Limite:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(17, 13)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(39, 15)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "Inicio:"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.tclOSTextos)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 98)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(880, 241)
        Me.Panel2.TabIndex = 15
        '
        'tclOSTextos
        '
        Me.tclOSTextos.Controls.Add(Me.tpOuvidoria)
        Me.tclOSTextos.Controls.Add(Me.tpOSSolicitacao)
        Me.tclOSTextos.Controls.Add(Me.tpOSConclusao)
        Me.tclOSTextos.Controls.Add(Me.tpOSCanceladoReprovado)
        Me.tclOSTextos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tclOSTextos.Location = New System.Drawing.Point(0, 0)
        Me.tclOSTextos.Name = "tclOSTextos"
        Me.tclOSTextos.SelectedIndex = 0
        Me.tclOSTextos.Size = New System.Drawing.Size(880, 241)
        Me.tclOSTextos.TabIndex = 16
        '
        'tpOuvidoria
        '
        Me.tpOuvidoria.BackColor = System.Drawing.SystemColors.Control
        Me.tpOuvidoria.Controls.Add(Me.txtOuvidoriaUsuario)
        Me.tpOuvidoria.Controls.Add(Me.txtObservacao)
        Me.tpOuvidoria.Controls.Add(Me.Label4)
        Me.tpOuvidoria.Location = New System.Drawing.Point(4, 24)
        Me.tpOuvidoria.Name = "tpOuvidoria"
        Me.tpOuvidoria.Padding = New System.Windows.Forms.Padding(3)
        Me.tpOuvidoria.Size = New System.Drawing.Size(872, 213)
        Me.tpOuvidoria.TabIndex = 0
        Me.tpOuvidoria.Text = "Ouvidoria"
        '
        'txtOuvidoriaUsuario
        '
        Me.txtOuvidoriaUsuario.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.txtOuvidoriaUsuario.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOuvidoriaUsuario.Location = New System.Drawing.Point(3, 187)
        Me.txtOuvidoriaUsuario.Name = "txtOuvidoriaUsuario"
        Me.txtOuvidoriaUsuario.ReadOnly = True
        Me.txtOuvidoriaUsuario.Size = New System.Drawing.Size(866, 23)
        Me.txtOuvidoriaUsuario.TabIndex = 23
        Me.txtOuvidoriaUsuario.TabStop = False
        Me.txtOuvidoriaUsuario.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtObservacao
        '
        Me.txtObservacao.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtObservacao.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtObservacao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtObservacao.Location = New System.Drawing.Point(3, 20)
        Me.txtObservacao.Multiline = True
        Me.txtObservacao.Name = "txtObservacao"
        Me.txtObservacao.ReadOnly = True
        Me.txtObservacao.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtObservacao.Size = New System.Drawing.Size(865, 166)
        Me.txtObservacao.TabIndex = 18
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(3, 3)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(148, 15)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "Observação da Ouvidoria:"
        '
        'tpOSSolicitacao
        '
        Me.tpOSSolicitacao.BackColor = System.Drawing.SystemColors.Control
        Me.tpOSSolicitacao.Controls.Add(Me.TabControl1)
        Me.tpOSSolicitacao.Controls.Add(Me.txtOSUsuarioSolicitacao)
        Me.tpOSSolicitacao.Location = New System.Drawing.Point(4, 24)
        Me.tpOSSolicitacao.Name = "tpOSSolicitacao"
        Me.tpOSSolicitacao.Padding = New System.Windows.Forms.Padding(3)
        Me.tpOSSolicitacao.Size = New System.Drawing.Size(872, 213)
        Me.tpOSSolicitacao.TabIndex = 1
        Me.tpOSSolicitacao.Text = "O.S. Solicitação"
        '
        'TabControl1
        '
        Me.TabControl1.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.TabControl1.Controls.Add(Me.tpDadosOS)
        Me.TabControl1.Controls.Add(Me.tpTextos)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(3, 3)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(866, 184)
        Me.TabControl1.TabIndex = 56
        '
        'tpDadosOS
        '
        Me.tpDadosOS.BackColor = System.Drawing.SystemColors.Control
        Me.tpDadosOS.Controls.Add(Me.Label6)
        Me.tpDadosOS.Controls.Add(Me.Label3)
        Me.tpDadosOS.Controls.Add(Me.txtOSPrazo)
        Me.tpDadosOS.Controls.Add(Me.Label17)
        Me.tpDadosOS.Controls.Add(Me.txtOSDescricaoClassComercial)
        Me.tpDadosOS.Controls.Add(Me.txtOSIdClassComercial)
        Me.tpDadosOS.Controls.Add(Me.txtZLC)
        Me.tpDadosOS.Controls.Add(Me.Label13)
        Me.tpDadosOS.Controls.Add(Me.txtNomeConsumidor)
        Me.tpDadosOS.Controls.Add(Me.txtIdConsumidor)
        Me.tpDadosOS.Controls.Add(Me.Label10)
        Me.tpDadosOS.Controls.Add(Me.Label12)
        Me.tpDadosOS.Controls.Add(Me.txtOSDataReprovada)
        Me.tpDadosOS.Controls.Add(Me.Label15)
        Me.tpDadosOS.Controls.Add(Me.txtOSDataCancelada)
        Me.tpDadosOS.Controls.Add(Me.Label14)
        Me.tpDadosOS.Controls.Add(Me.txtOSDataConclusao)
        Me.tpDadosOS.Controls.Add(Me.Label18)
        Me.tpDadosOS.Controls.Add(Me.txtOSDataSolicitacao)
        Me.tpDadosOS.Controls.Add(Me.Label16)
        Me.tpDadosOS.Controls.Add(Me.txtOSStatusSub)
        Me.tpDadosOS.Controls.Add(Me.txtOSStatus)
        Me.tpDadosOS.Controls.Add(Me.txtOSSequencia)
        Me.tpDadosOS.Controls.Add(Me.txtOSProtocolo)
        Me.tpDadosOS.Controls.Add(Me.txtOSProtocoloSub)
        Me.tpDadosOS.Controls.Add(Me.Label19)
        Me.tpDadosOS.Controls.Add(Me.Label9)
        Me.tpDadosOS.Location = New System.Drawing.Point(4, 27)
        Me.tpDadosOS.Name = "tpDadosOS"
        Me.tpDadosOS.Padding = New System.Windows.Forms.Padding(3)
        Me.tpDadosOS.Size = New System.Drawing.Size(858, 153)
        Me.tpDadosOS.TabIndex = 0
        Me.tpDadosOS.Text = "Dados O.S./Reclamação"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(173, 14)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 15)
        Me.Label6.TabIndex = 75
        Me.Label6.Text = "Sequência:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(502, 14)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(39, 15)
        Me.Label3.TabIndex = 74
        Me.Label3.Text = "Prazo:"
        '
        'txtOSPrazo
        '
        Me.txtOSPrazo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOSPrazo.Location = New System.Drawing.Point(505, 31)
        Me.txtOSPrazo.Name = "txtOSPrazo"
        Me.txtOSPrazo.ReadOnly = True
        Me.txtOSPrazo.Size = New System.Drawing.Size(67, 23)
        Me.txtOSPrazo.TabIndex = 56
        Me.txtOSPrazo.TabStop = False
        Me.txtOSPrazo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(6, 61)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(135, 15)
        Me.Label17.TabIndex = 61
        Me.Label17.Text = "Classificação Comercial:"
        '
        'txtOSDescricaoClassComercial
        '
        Me.txtOSDescricaoClassComercial.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOSDescricaoClassComercial.Location = New System.Drawing.Point(90, 80)
        Me.txtOSDescricaoClassComercial.Name = "txtOSDescricaoClassComercial"
        Me.txtOSDescricaoClassComercial.ReadOnly = True
        Me.txtOSDescricaoClassComercial.Size = New System.Drawing.Size(640, 23)
        Me.txtOSDescricaoClassComercial.TabIndex = 63
        Me.txtOSDescricaoClassComercial.TabStop = False
        '
        'txtOSIdClassComercial
        '
        Me.txtOSIdClassComercial.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOSIdClassComercial.Location = New System.Drawing.Point(6, 80)
        Me.txtOSIdClassComercial.Name = "txtOSIdClassComercial"
        Me.txtOSIdClassComercial.ReadOnly = True
        Me.txtOSIdClassComercial.Size = New System.Drawing.Size(81, 23)
        Me.txtOSIdClassComercial.TabIndex = 62
        Me.txtOSIdClassComercial.TabStop = False
        Me.txtOSIdClassComercial.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtZLC
        '
        Me.txtZLC.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtZLC.Location = New System.Drawing.Point(652, 126)
        Me.txtZLC.Name = "txtZLC"
        Me.txtZLC.ReadOnly = True
        Me.txtZLC.Size = New System.Drawing.Size(78, 23)
        Me.txtZLC.TabIndex = 73
        Me.txtZLC.TabStop = False
        Me.txtZLC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(652, 108)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(40, 15)
        Me.Label13.TabIndex = 72
        Me.Label13.Text = "Z.L.C.:"
        '
        'txtNomeConsumidor
        '
        Me.txtNomeConsumidor.AccessibleDescription = "Nome"
        Me.txtNomeConsumidor.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNomeConsumidor.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomeConsumidor.Location = New System.Drawing.Point(81, 126)
        Me.txtNomeConsumidor.Name = "txtNomeConsumidor"
        Me.txtNomeConsumidor.ReadOnly = True
        Me.txtNomeConsumidor.Size = New System.Drawing.Size(567, 23)
        Me.txtNomeConsumidor.TabIndex = 71
        Me.txtNomeConsumidor.TabStop = False
        '
        'txtIdConsumidor
        '
        Me.txtIdConsumidor.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIdConsumidor.Location = New System.Drawing.Point(6, 126)
        Me.txtIdConsumidor.MaxLength = 5
        Me.txtIdConsumidor.Name = "txtIdConsumidor"
        Me.txtIdConsumidor.ReadOnly = True
        Me.txtIdConsumidor.Size = New System.Drawing.Size(71, 23)
        Me.txtIdConsumidor.TabIndex = 69
        Me.txtIdConsumidor.TabStop = False
        Me.txtIdConsumidor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(81, 108)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(43, 15)
        Me.Label10.TabIndex = 70
        Me.Label10.Text = "Nome:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(6, 108)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(49, 15)
        Me.Label12.TabIndex = 68
        Me.Label12.Text = "Código:"
        '
        'txtOSDataReprovada
        '
        Me.txtOSDataReprovada.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOSDataReprovada.Location = New System.Drawing.Point(735, 126)
        Me.txtOSDataReprovada.Name = "txtOSDataReprovada"
        Me.txtOSDataReprovada.ReadOnly = True
        Me.txtOSDataReprovada.Size = New System.Drawing.Size(120, 23)
        Me.txtOSDataReprovada.TabIndex = 67
        Me.txtOSDataReprovada.TabStop = False
        Me.txtOSDataReprovada.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(735, 108)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(66, 15)
        Me.Label15.TabIndex = 66
        Me.Label15.Text = "Reprovada:"
        '
        'txtOSDataCancelada
        '
        Me.txtOSDataCancelada.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOSDataCancelada.Location = New System.Drawing.Point(735, 80)
        Me.txtOSDataCancelada.Name = "txtOSDataCancelada"
        Me.txtOSDataCancelada.ReadOnly = True
        Me.txtOSDataCancelada.Size = New System.Drawing.Size(120, 23)
        Me.txtOSDataCancelada.TabIndex = 60
        Me.txtOSDataCancelada.TabStop = False
        Me.txtOSDataCancelada.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(735, 62)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(65, 15)
        Me.Label14.TabIndex = 59
        Me.Label14.Text = "Cancelada:"
        '
        'txtOSDataConclusao
        '
        Me.txtOSDataConclusao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOSDataConclusao.Location = New System.Drawing.Point(735, 31)
        Me.txtOSDataConclusao.Name = "txtOSDataConclusao"
        Me.txtOSDataConclusao.ReadOnly = True
        Me.txtOSDataConclusao.Size = New System.Drawing.Size(120, 23)
        Me.txtOSDataConclusao.TabIndex = 65
        Me.txtOSDataConclusao.TabStop = False
        Me.txtOSDataConclusao.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(735, 14)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(66, 15)
        Me.Label18.TabIndex = 64
        Me.Label18.Text = "Conclusão:"
        '
        'txtOSDataSolicitacao
        '
        Me.txtOSDataSolicitacao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOSDataSolicitacao.Location = New System.Drawing.Point(610, 31)
        Me.txtOSDataSolicitacao.Name = "txtOSDataSolicitacao"
        Me.txtOSDataSolicitacao.ReadOnly = True
        Me.txtOSDataSolicitacao.Size = New System.Drawing.Size(120, 23)
        Me.txtOSDataSolicitacao.TabIndex = 58
        Me.txtOSDataSolicitacao.TabStop = False
        Me.txtOSDataSolicitacao.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(610, 14)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(67, 15)
        Me.Label16.TabIndex = 57
        Me.Label16.Text = "Solicitação:"
        '
        'txtOSStatusSub
        '
        Me.txtOSStatusSub.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOSStatusSub.Location = New System.Drawing.Point(371, 31)
        Me.txtOSStatusSub.Name = "txtOSStatusSub"
        Me.txtOSStatusSub.ReadOnly = True
        Me.txtOSStatusSub.Size = New System.Drawing.Size(97, 23)
        Me.txtOSStatusSub.TabIndex = 55
        Me.txtOSStatusSub.TabStop = False
        '
        'txtOSStatus
        '
        Me.txtOSStatus.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOSStatus.Location = New System.Drawing.Point(274, 31)
        Me.txtOSStatus.Name = "txtOSStatus"
        Me.txtOSStatus.ReadOnly = True
        Me.txtOSStatus.Size = New System.Drawing.Size(97, 23)
        Me.txtOSStatus.TabIndex = 54
        Me.txtOSStatus.TabStop = False
        '
        'txtOSSequencia
        '
        Me.txtOSSequencia.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOSSequencia.Location = New System.Drawing.Point(173, 31)
        Me.txtOSSequencia.Name = "txtOSSequencia"
        Me.txtOSSequencia.ReadOnly = True
        Me.txtOSSequencia.Size = New System.Drawing.Size(72, 23)
        Me.txtOSSequencia.TabIndex = 52
        Me.txtOSSequencia.TabStop = False
        Me.txtOSSequencia.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtOSProtocolo
        '
        Me.txtOSProtocolo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOSProtocolo.Location = New System.Drawing.Point(6, 31)
        Me.txtOSProtocolo.Name = "txtOSProtocolo"
        Me.txtOSProtocolo.ReadOnly = True
        Me.txtOSProtocolo.Size = New System.Drawing.Size(110, 23)
        Me.txtOSProtocolo.TabIndex = 50
        Me.txtOSProtocolo.TabStop = False
        Me.txtOSProtocolo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtOSProtocoloSub
        '
        Me.txtOSProtocoloSub.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOSProtocoloSub.Location = New System.Drawing.Point(117, 31)
        Me.txtOSProtocoloSub.Name = "txtOSProtocoloSub"
        Me.txtOSProtocoloSub.ReadOnly = True
        Me.txtOSProtocoloSub.Size = New System.Drawing.Size(20, 23)
        Me.txtOSProtocoloSub.TabIndex = 51
        Me.txtOSProtocoloSub.TabStop = False
        Me.txtOSProtocoloSub.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(274, 14)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(55, 15)
        Me.Label19.TabIndex = 53
        Me.Label19.Text = "Situação:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(6, 14)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(62, 15)
        Me.Label9.TabIndex = 49
        Me.Label9.Text = "Protocolo:"
        '
        'tpTextos
        '
        Me.tpTextos.BackColor = System.Drawing.SystemColors.Control
        Me.tpTextos.Controls.Add(Me.txtOSAcao)
        Me.tpTextos.Controls.Add(Me.txtOSMediacao)
        Me.tpTextos.Controls.Add(Me.txtOSReclamacao)
        Me.tpTextos.Controls.Add(Me.Label20)
        Me.tpTextos.Controls.Add(Me.Label21)
        Me.tpTextos.Controls.Add(Me.Label22)
        Me.tpTextos.Location = New System.Drawing.Point(4, 27)
        Me.tpTextos.Name = "tpTextos"
        Me.tpTextos.Padding = New System.Windows.Forms.Padding(3)
        Me.tpTextos.Size = New System.Drawing.Size(858, 153)
        Me.tpTextos.TabIndex = 1
        Me.tpTextos.Text = "Relato/Mediação/Ação"
        '
        'txtOSAcao
        '
        Me.txtOSAcao.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOSAcao.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOSAcao.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOSAcao.Location = New System.Drawing.Point(572, 20)
        Me.txtOSAcao.MaxLength = 255
        Me.txtOSAcao.Multiline = True
        Me.txtOSAcao.Name = "txtOSAcao"
        Me.txtOSAcao.ReadOnly = True
        Me.txtOSAcao.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtOSAcao.Size = New System.Drawing.Size(283, 129)
        Me.txtOSAcao.TabIndex = 60
        Me.txtOSAcao.TabStop = False
        '
        'txtOSMediacao
        '
        Me.txtOSMediacao.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOSMediacao.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOSMediacao.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOSMediacao.Location = New System.Drawing.Point(288, 20)
        Me.txtOSMediacao.MaxLength = 255
        Me.txtOSMediacao.Multiline = True
        Me.txtOSMediacao.Name = "txtOSMediacao"
        Me.txtOSMediacao.ReadOnly = True
        Me.txtOSMediacao.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtOSMediacao.Size = New System.Drawing.Size(283, 129)
        Me.txtOSMediacao.TabIndex = 58
        Me.txtOSMediacao.TabStop = False
        '
        'txtOSReclamacao
        '
        Me.txtOSReclamacao.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOSReclamacao.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOSReclamacao.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOSReclamacao.Location = New System.Drawing.Point(4, 20)
        Me.txtOSReclamacao.Multiline = True
        Me.txtOSReclamacao.Name = "txtOSReclamacao"
        Me.txtOSReclamacao.ReadOnly = True
        Me.txtOSReclamacao.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtOSReclamacao.Size = New System.Drawing.Size(283, 129)
        Me.txtOSReclamacao.TabIndex = 56
        Me.txtOSReclamacao.TabStop = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(572, 3)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(37, 15)
        Me.Label20.TabIndex = 59
        Me.Label20.Text = "Ação:"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(288, 3)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(62, 15)
        Me.Label21.TabIndex = 57
        Me.Label21.Text = "Mediação:"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(4, 3)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(43, 15)
        Me.Label22.TabIndex = 55
        Me.Label22.Text = "Relato:"
        '
        'txtOSUsuarioSolicitacao
        '
        Me.txtOSUsuarioSolicitacao.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.txtOSUsuarioSolicitacao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOSUsuarioSolicitacao.Location = New System.Drawing.Point(3, 187)
        Me.txtOSUsuarioSolicitacao.Name = "txtOSUsuarioSolicitacao"
        Me.txtOSUsuarioSolicitacao.ReadOnly = True
        Me.txtOSUsuarioSolicitacao.Size = New System.Drawing.Size(866, 23)
        Me.txtOSUsuarioSolicitacao.TabIndex = 55
        Me.txtOSUsuarioSolicitacao.TabStop = False
        Me.txtOSUsuarioSolicitacao.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tpOSConclusao
        '
        Me.tpOSConclusao.BackColor = System.Drawing.SystemColors.Control
        Me.tpOSConclusao.Controls.Add(Me.txtOSUsuarioConclusao)
        Me.tpOSConclusao.Controls.Add(Me.txtOsConclusaoSituacao)
        Me.tpOSConclusao.Controls.Add(Me.txtOSConclusaoJusitificativa)
        Me.tpOSConclusao.Controls.Add(Me.txtOSConclusaoHistorico)
        Me.tpOSConclusao.Controls.Add(Me.Label24)
        Me.tpOSConclusao.Controls.Add(Me.Label25)
        Me.tpOSConclusao.Location = New System.Drawing.Point(4, 24)
        Me.tpOSConclusao.Name = "tpOSConclusao"
        Me.tpOSConclusao.Padding = New System.Windows.Forms.Padding(3)
        Me.tpOSConclusao.Size = New System.Drawing.Size(872, 213)
        Me.tpOSConclusao.TabIndex = 2
        Me.tpOSConclusao.Text = "O.S. Conclusão"
        '
        'txtOSUsuarioConclusao
        '
        Me.txtOSUsuarioConclusao.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.txtOSUsuarioConclusao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOSUsuarioConclusao.Location = New System.Drawing.Point(3, 187)
        Me.txtOSUsuarioConclusao.Name = "txtOSUsuarioConclusao"
        Me.txtOSUsuarioConclusao.ReadOnly = True
        Me.txtOSUsuarioConclusao.Size = New System.Drawing.Size(866, 23)
        Me.txtOSUsuarioConclusao.TabIndex = 76
        Me.txtOSUsuarioConclusao.TabStop = False
        Me.txtOSUsuarioConclusao.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtOsConclusaoSituacao
        '
        Me.txtOsConclusaoSituacao.AccessibleDescription = "Nome"
        Me.txtOsConclusaoSituacao.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtOsConclusaoSituacao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOsConclusaoSituacao.Location = New System.Drawing.Point(3, 163)
        Me.txtOsConclusaoSituacao.Name = "txtOsConclusaoSituacao"
        Me.txtOsConclusaoSituacao.ReadOnly = True
        Me.txtOsConclusaoSituacao.Size = New System.Drawing.Size(866, 23)
        Me.txtOsConclusaoSituacao.TabIndex = 57
        Me.txtOsConclusaoSituacao.TabStop = False
        '
        'txtOSConclusaoJusitificativa
        '
        Me.txtOSConclusaoJusitificativa.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOSConclusaoJusitificativa.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOSConclusaoJusitificativa.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOSConclusaoJusitificativa.Location = New System.Drawing.Point(437, 18)
        Me.txtOSConclusaoJusitificativa.MaxLength = 255
        Me.txtOSConclusaoJusitificativa.Multiline = True
        Me.txtOSConclusaoJusitificativa.Name = "txtOSConclusaoJusitificativa"
        Me.txtOSConclusaoJusitificativa.ReadOnly = True
        Me.txtOSConclusaoJusitificativa.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtOSConclusaoJusitificativa.Size = New System.Drawing.Size(433, 143)
        Me.txtOSConclusaoJusitificativa.TabIndex = 61
        Me.txtOSConclusaoJusitificativa.TabStop = False
        '
        'txtOSConclusaoHistorico
        '
        Me.txtOSConclusaoHistorico.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOSConclusaoHistorico.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOSConclusaoHistorico.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOSConclusaoHistorico.Location = New System.Drawing.Point(2, 18)
        Me.txtOSConclusaoHistorico.Multiline = True
        Me.txtOSConclusaoHistorico.Name = "txtOSConclusaoHistorico"
        Me.txtOSConclusaoHistorico.ReadOnly = True
        Me.txtOSConclusaoHistorico.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtOSConclusaoHistorico.Size = New System.Drawing.Size(433, 143)
        Me.txtOSConclusaoHistorico.TabIndex = 59
        Me.txtOSConclusaoHistorico.TabStop = False
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(437, 3)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(71, 15)
        Me.Label24.TabIndex = 60
        Me.Label24.Text = "Justificativa:"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(2, 3)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(58, 15)
        Me.Label25.TabIndex = 58
        Me.Label25.Text = "Histórico:"
        '
        'tpOSCanceladoReprovado
        '
        Me.tpOSCanceladoReprovado.BackColor = System.Drawing.SystemColors.Control
        Me.tpOSCanceladoReprovado.Controls.Add(Me.txtOSUsuarioCanceladoReprovado)
        Me.tpOSCanceladoReprovado.Controls.Add(Me.txtOSMotivoCanceladoReprovado)
        Me.tpOSCanceladoReprovado.Controls.Add(Me.Label26)
        Me.tpOSCanceladoReprovado.Location = New System.Drawing.Point(4, 24)
        Me.tpOSCanceladoReprovado.Name = "tpOSCanceladoReprovado"
        Me.tpOSCanceladoReprovado.Padding = New System.Windows.Forms.Padding(3)
        Me.tpOSCanceladoReprovado.Size = New System.Drawing.Size(872, 213)
        Me.tpOSCanceladoReprovado.TabIndex = 3
        Me.tpOSCanceladoReprovado.Text = "O.S. Cancelado/Reprovado"
        '
        'txtOSUsuarioCanceladoReprovado
        '
        Me.txtOSUsuarioCanceladoReprovado.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.txtOSUsuarioCanceladoReprovado.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOSUsuarioCanceladoReprovado.Location = New System.Drawing.Point(3, 187)
        Me.txtOSUsuarioCanceladoReprovado.Name = "txtOSUsuarioCanceladoReprovado"
        Me.txtOSUsuarioCanceladoReprovado.ReadOnly = True
        Me.txtOSUsuarioCanceladoReprovado.Size = New System.Drawing.Size(866, 23)
        Me.txtOSUsuarioCanceladoReprovado.TabIndex = 64
        Me.txtOSUsuarioCanceladoReprovado.TabStop = False
        Me.txtOSUsuarioCanceladoReprovado.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtOSMotivoCanceladoReprovado
        '
        Me.txtOSMotivoCanceladoReprovado.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOSMotivoCanceladoReprovado.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtOSMotivoCanceladoReprovado.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOSMotivoCanceladoReprovado.Location = New System.Drawing.Point(3, 18)
        Me.txtOSMotivoCanceladoReprovado.Multiline = True
        Me.txtOSMotivoCanceladoReprovado.Name = "txtOSMotivoCanceladoReprovado"
        Me.txtOSMotivoCanceladoReprovado.ReadOnly = True
        Me.txtOSMotivoCanceladoReprovado.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtOSMotivoCanceladoReprovado.Size = New System.Drawing.Size(866, 165)
        Me.txtOSMotivoCanceladoReprovado.TabIndex = 63
        Me.txtOSMotivoCanceladoReprovado.TabStop = False
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label26.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(3, 3)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(48, 15)
        Me.Label26.TabIndex = 62
        Me.Label26.Text = "Motivo:"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.GroupBox1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 339)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(880, 181)
        Me.Panel3.TabIndex = 65
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtAnalise)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(880, 181)
        Me.GroupBox1.TabIndex = 66
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Análise"
        '
        'txtAnalise
        '
        Me.txtAnalise.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtAnalise.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAnalise.Location = New System.Drawing.Point(3, 19)
        Me.txtAnalise.Multiline = True
        Me.txtAnalise.Name = "txtAnalise"
        Me.txtAnalise.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtAnalise.Size = New System.Drawing.Size(874, 159)
        Me.txtAnalise.TabIndex = 67
        '
        'tspMenuSuperior
        '
        Me.tspMenuSuperior.BackColor = System.Drawing.Color.Transparent
        Me.tspMenuSuperior.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.tspMenuSuperior.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSalvar, Me.ToolStripSeparator2, Me.tsbFechar})
        Me.tspMenuSuperior.Location = New System.Drawing.Point(0, 0)
        Me.tspMenuSuperior.Name = "tspMenuSuperior"
        Me.tspMenuSuperior.Padding = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.tspMenuSuperior.Size = New System.Drawing.Size(880, 54)
        Me.tspMenuSuperior.TabIndex = 0
        Me.tspMenuSuperior.Text = "Menu Superior"
        '
        'tsbSalvar
        '
        Me.tsbSalvar.Image = Global.MelreLia.My.Resources.Resources.accept
        Me.tsbSalvar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSalvar.Name = "tsbSalvar"
        Me.tsbSalvar.Size = New System.Drawing.Size(42, 51)
        Me.tsbSalvar.Text = "&Salvar"
        Me.tsbSalvar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 54)
        '
        'tsbFechar
        '
        Me.tsbFechar.Image = Global.MelreLia.My.Resources.Resources.home
        Me.tsbFechar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbFechar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbFechar.Name = "tsbFechar"
        Me.tsbFechar.Size = New System.Drawing.Size(46, 51)
        Me.tsbFechar.Text = "&Fechar"
        Me.tsbFechar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'txtProtocoloSub
        '
        Me.txtProtocoloSub.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtProtocoloSub.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProtocoloSub.Location = New System.Drawing.Point(434, 11)
        Me.txtProtocoloSub.Name = "txtProtocoloSub"
        Me.txtProtocoloSub.ReadOnly = True
        Me.txtProtocoloSub.Size = New System.Drawing.Size(36, 29)
        Me.txtProtocoloSub.TabIndex = 3
        Me.txtProtocoloSub.TabStop = False
        Me.txtProtocoloSub.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(481, 18)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(56, 15)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Controle:"
        '
        'txtProtocolo
        '
        Me.txtProtocolo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtProtocolo.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProtocolo.Location = New System.Drawing.Point(293, 11)
        Me.txtProtocolo.Name = "txtProtocolo"
        Me.txtProtocolo.ReadOnly = True
        Me.txtProtocolo.Size = New System.Drawing.Size(141, 29)
        Me.txtProtocolo.TabIndex = 2
        Me.txtProtocolo.TabStop = False
        Me.txtProtocolo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtIdOuvidoriaControle
        '
        Me.txtIdOuvidoriaControle.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtIdOuvidoriaControle.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIdOuvidoriaControle.Location = New System.Drawing.Point(532, 14)
        Me.txtIdOuvidoriaControle.Name = "txtIdOuvidoriaControle"
        Me.txtIdOuvidoriaControle.ReadOnly = True
        Me.txtIdOuvidoriaControle.Size = New System.Drawing.Size(116, 23)
        Me.txtIdOuvidoriaControle.TabIndex = 5
        Me.txtIdOuvidoriaControle.TabStop = False
        Me.txtIdOuvidoriaControle.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(213, 15)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(80, 21)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "Protocolo:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(660, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 15)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Encaminhamento:"
        '
        'txtIdOuvidoriaEncaminhamento
        '
        Me.txtIdOuvidoriaEncaminhamento.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtIdOuvidoriaEncaminhamento.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIdOuvidoriaEncaminhamento.Location = New System.Drawing.Point(759, 14)
        Me.txtIdOuvidoriaEncaminhamento.Name = "txtIdOuvidoriaEncaminhamento"
        Me.txtIdOuvidoriaEncaminhamento.ReadOnly = True
        Me.txtIdOuvidoriaEncaminhamento.Size = New System.Drawing.Size(116, 23)
        Me.txtIdOuvidoriaEncaminhamento.TabIndex = 7
        Me.txtIdOuvidoriaEncaminhamento.TabStop = False
        Me.txtIdOuvidoriaEncaminhamento.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'frmReclamacaoOuvidoriaAnalise
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(880, 522)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtIdOuvidoriaEncaminhamento)
        Me.Controls.Add(Me.txtProtocoloSub)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtProtocolo)
        Me.Controls.Add(Me.txtIdOuvidoriaControle)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.tspMenuSuperior)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmReclamacaoOuvidoriaAnalise"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ouvidoria Análise"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.tclOSTextos.ResumeLayout(False)
        Me.tpOuvidoria.ResumeLayout(False)
        Me.tpOuvidoria.PerformLayout()
        Me.tpOSSolicitacao.ResumeLayout(False)
        Me.tpOSSolicitacao.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.tpDadosOS.ResumeLayout(False)
        Me.tpDadosOS.PerformLayout()
        Me.tpTextos.ResumeLayout(False)
        Me.tpTextos.PerformLayout()
        Me.tpOSConclusao.ResumeLayout(False)
        Me.tpOSConclusao.PerformLayout()
        Me.tpOSCanceladoReprovado.ResumeLayout(False)
        Me.tpOSCanceladoReprovado.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.tspMenuSuperior.ResumeLayout(False)
        Me.tspMenuSuperior.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtAnalise As System.Windows.Forms.TextBox
    Friend WithEvents tspMenuSuperior As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbSalvar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbFechar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tclOSTextos As System.Windows.Forms.TabControl
    Friend WithEvents tpOuvidoria As System.Windows.Forms.TabPage
    Friend WithEvents tpOSSolicitacao As System.Windows.Forms.TabPage
    Friend WithEvents txtOSUsuarioSolicitacao As System.Windows.Forms.TextBox
    Friend WithEvents tpOSConclusao As System.Windows.Forms.TabPage
    Friend WithEvents txtOSUsuarioConclusao As System.Windows.Forms.TextBox
    Friend WithEvents txtOsConclusaoSituacao As System.Windows.Forms.TextBox
    Friend WithEvents txtOSConclusaoJusitificativa As System.Windows.Forms.TextBox
    Friend WithEvents txtOSConclusaoHistorico As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents tpOSCanceladoReprovado As System.Windows.Forms.TabPage
    Friend WithEvents txtOSUsuarioCanceladoReprovado As System.Windows.Forms.TextBox
    Friend WithEvents txtOSMotivoCanceladoReprovado As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtOuvidoriaUsuario As System.Windows.Forms.TextBox
    Friend WithEvents txtObservacao As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtProtocoloSub As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtProtocolo As System.Windows.Forms.TextBox
    Friend WithEvents txtIdOuvidoriaControle As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtIdOuvidoriaEncaminhamento As System.Windows.Forms.TextBox
    Friend WithEvents dtpTermino As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents dtpInicio As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpLimite As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tpDadosOS As System.Windows.Forms.TabPage
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtOSPrazo As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtOSDescricaoClassComercial As System.Windows.Forms.TextBox
    Friend WithEvents txtOSIdClassComercial As System.Windows.Forms.TextBox
    Friend WithEvents txtZLC As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtNomeConsumidor As System.Windows.Forms.TextBox
    Friend WithEvents txtIdConsumidor As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtOSDataReprovada As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtOSDataCancelada As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtOSDataConclusao As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtOSDataSolicitacao As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtOSStatusSub As System.Windows.Forms.TextBox
    Friend WithEvents txtOSStatus As System.Windows.Forms.TextBox
    Friend WithEvents txtOSSequencia As System.Windows.Forms.TextBox
    Friend WithEvents txtOSProtocolo As System.Windows.Forms.TextBox
    Friend WithEvents txtOSProtocoloSub As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents tpTextos As System.Windows.Forms.TabPage
    Friend WithEvents txtOSAcao As System.Windows.Forms.TextBox
    Friend WithEvents txtOSMediacao As System.Windows.Forms.TextBox
    Friend WithEvents txtOSReclamacao As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
