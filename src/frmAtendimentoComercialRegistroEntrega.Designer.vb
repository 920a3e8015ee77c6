<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAtendimentoComercialRegistroEntrega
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAtendimentoComercialRegistroEntrega))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.btnSalvar = New System.Windows.Forms.ToolStripButton
        Me.btnFechar = New System.Windows.Forms.ToolStripButton
        Me.gbxDadosConsumidor = New System.Windows.Forms.GroupBox
        Me.txtRg = New System.Windows.Forms.TextBox
        Me.txtIE = New System.Windows.Forms.TextBox
        Me.lblRegistroGeral = New System.Windows.Forms.Label
        Me.dtpCadastro = New System.Windows.Forms.DateTimePicker
        Me.cmbSexo = New System.Windows.Forms.ComboBox
        Me.lblSexo = New System.Windows.Forms.Label
        Me.txtEmissorRG = New System.Windows.Forms.TextBox
        Me.lblRGEmissor = New System.Windows.Forms.Label
        Me.lblNacionalidade = New System.Windows.Forms.Label
        Me.btnRecarregaNacionalidade = New System.Windows.Forms.Button
        Me.cmbNacionalidade = New System.Windows.Forms.ComboBox
        Me.txtUf_nascimento = New System.Windows.Forms.TextBox
        Me.lblUFNascimento = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtNome = New System.Windows.Forms.TextBox
        Me.lblTipo = New System.Windows.Forms.Label
        Me.lblInscricaoEstadual = New System.Windows.Forms.Label
        Me.cmbEstadoCivil = New System.Windows.Forms.ComboBox
        Me.lblEstadoCivil = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtProfissao = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.lblProfissao = New System.Windows.Forms.Label
        Me.cmbTipo = New System.Windows.Forms.ComboBox
        Me.txtCpf_cnpj = New System.Windows.Forms.MaskedTextBox
        Me.lblDataNascimento = New System.Windows.Forms.Label
        Me.txtObservacao = New System.Windows.Forms.TextBox
        Me.dtpDataNascimento = New System.Windows.Forms.DateTimePicker
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtIdConsumidor = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtObservacaoEntrega = New System.Windows.Forms.TextBox
        Me.lvwTipoDocumento = New System.Windows.Forms.ListView
        Me.clhTipo = New System.Windows.Forms.ColumnHeader
        Me.clhDescricao = New System.Windows.Forms.ColumnHeader
        Me.clhId = New System.Windows.Forms.ColumnHeader
        Me.clhIdTipo = New System.Windows.Forms.ColumnHeader
        Me.btnInsereTipoDocumento = New System.Windows.Forms.Button
        Me.btnNovoTipoDocumento = New System.Windows.Forms.Button
        Me.btnRetiraTipoDocumento = New System.Windows.Forms.Button
        Me.btnRecarregaTipoDocumento = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmbTipoDocumento = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtNomeEntrega = New System.Windows.Forms.TextBox
        Me.txtProtocolo = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.ToolStrip1.SuspendLayout()
        Me.gbxDadosConsumidor.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnSalvar, Me.btnFechar})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Padding = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.ToolStrip1.Size = New System.Drawing.Size(593, 54)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStripEx1"
        '
        'btnSalvar
        '
        Me.btnSalvar.Image = CType(resources.GetObject("btnSalvar.Image"), System.Drawing.Image)
        Me.btnSalvar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSalvar.Name = "btnSalvar"
        Me.btnSalvar.Size = New System.Drawing.Size(42, 51)
        Me.btnSalvar.Text = "&Salvar"
        Me.btnSalvar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btnFechar
        '
        Me.btnFechar.Image = CType(resources.GetObject("btnFechar.Image"), System.Drawing.Image)
        Me.btnFechar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnFechar.Name = "btnFechar"
        Me.btnFechar.Size = New System.Drawing.Size(46, 51)
        Me.btnFechar.Text = "&Fechar"
        Me.btnFechar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'gbxDadosConsumidor
        '
        Me.gbxDadosConsumidor.Controls.Add(Me.txtRg)
        Me.gbxDadosConsumidor.Controls.Add(Me.txtIE)
        Me.gbxDadosConsumidor.Controls.Add(Me.lblRegistroGeral)
        Me.gbxDadosConsumidor.Controls.Add(Me.dtpCadastro)
        Me.gbxDadosConsumidor.Controls.Add(Me.cmbSexo)
        Me.gbxDadosConsumidor.Controls.Add(Me.lblSexo)
        Me.gbxDadosConsumidor.Controls.Add(Me.txtEmissorRG)
        Me.gbxDadosConsumidor.Controls.Add(Me.lblRGEmissor)
        Me.gbxDadosConsumidor.Controls.Add(Me.lblNacionalidade)
        Me.gbxDadosConsumidor.Controls.Add(Me.btnRecarregaNacionalidade)
        Me.gbxDadosConsumidor.Controls.Add(Me.cmbNacionalidade)
        Me.gbxDadosConsumidor.Controls.Add(Me.txtUf_nascimento)
        Me.gbxDadosConsumidor.Controls.Add(Me.lblUFNascimento)
        Me.gbxDadosConsumidor.Controls.Add(Me.Label6)
        Me.gbxDadosConsumidor.Controls.Add(Me.txtNome)
        Me.gbxDadosConsumidor.Controls.Add(Me.lblTipo)
        Me.gbxDadosConsumidor.Controls.Add(Me.lblInscricaoEstadual)
        Me.gbxDadosConsumidor.Controls.Add(Me.cmbEstadoCivil)
        Me.gbxDadosConsumidor.Controls.Add(Me.lblEstadoCivil)
        Me.gbxDadosConsumidor.Controls.Add(Me.Label11)
        Me.gbxDadosConsumidor.Controls.Add(Me.txtProfissao)
        Me.gbxDadosConsumidor.Controls.Add(Me.Label13)
        Me.gbxDadosConsumidor.Controls.Add(Me.lblProfissao)
        Me.gbxDadosConsumidor.Controls.Add(Me.cmbTipo)
        Me.gbxDadosConsumidor.Controls.Add(Me.txtCpf_cnpj)
        Me.gbxDadosConsumidor.Controls.Add(Me.lblDataNascimento)
        Me.gbxDadosConsumidor.Controls.Add(Me.txtObservacao)
        Me.gbxDadosConsumidor.Controls.Add(Me.dtpDataNascimento)
        Me.gbxDadosConsumidor.Controls.Add(Me.Label18)
        Me.gbxDadosConsumidor.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbxDadosConsumidor.Location = New System.Drawing.Point(6, 56)
        Me.gbxDadosConsumidor.Name = "gbxDadosConsumidor"
        Me.gbxDadosConsumidor.Padding = New System.Windows.Forms.Padding(15, 3, 15, 7)
        Me.gbxDadosConsumidor.Size = New System.Drawing.Size(584, 197)
        Me.gbxDadosConsumidor.TabIndex = 4
        Me.gbxDadosConsumidor.TabStop = False
        Me.gbxDadosConsumidor.Text = "Dados Pessoa Física/Jurídica"
        '
        'txtRg
        '
        Me.txtRg.AccessibleDescription = "RG"
        Me.txtRg.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRg.Location = New System.Drawing.Point(204, 51)
        Me.txtRg.Name = "txtRg"
        Me.txtRg.Size = New System.Drawing.Size(114, 23)
        Me.txtRg.TabIndex = 14
        '
        'txtIE
        '
        Me.txtIE.AccessibleDescription = "Inscrição Estadual"
        Me.txtIE.Enabled = False
        Me.txtIE.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIE.Location = New System.Drawing.Point(346, 51)
        Me.txtIE.Name = "txtIE"
        Me.txtIE.Size = New System.Drawing.Size(114, 23)
        Me.txtIE.TabIndex = 16
        Me.txtIE.Visible = False
        '
        'lblRegistroGeral
        '
        Me.lblRegistroGeral.AutoSize = True
        Me.lblRegistroGeral.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRegistroGeral.Location = New System.Drawing.Point(173, 55)
        Me.lblRegistroGeral.Name = "lblRegistroGeral"
        Me.lblRegistroGeral.Size = New System.Drawing.Size(31, 15)
        Me.lblRegistroGeral.TabIndex = 13
        Me.lblRegistroGeral.Text = "R.G.:"
        '
        'dtpCadastro
        '
        Me.dtpCadastro.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpCadastro.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpCadastro.Location = New System.Drawing.Point(483, 22)
        Me.dtpCadastro.Name = "dtpCadastro"
        Me.dtpCadastro.Size = New System.Drawing.Size(95, 23)
        Me.dtpCadastro.TabIndex = 10
        '
        'cmbSexo
        '
        Me.cmbSexo.AccessibleDescription = "Estado Civil"
        Me.cmbSexo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSexo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSexo.FormattingEnabled = True
        Me.cmbSexo.Items.AddRange(New Object() {"Masculino", "Feminino"})
        Me.cmbSexo.Location = New System.Drawing.Point(86, 51)
        Me.cmbSexo.Name = "cmbSexo"
        Me.cmbSexo.Size = New System.Drawing.Size(83, 23)
        Me.cmbSexo.TabIndex = 12
        '
        'lblSexo
        '
        Me.lblSexo.AutoSize = True
        Me.lblSexo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSexo.Location = New System.Drawing.Point(51, 55)
        Me.lblSexo.Name = "lblSexo"
        Me.lblSexo.Size = New System.Drawing.Size(34, 15)
        Me.lblSexo.TabIndex = 11
        Me.lblSexo.Text = "Sexo:"
        '
        'txtEmissorRG
        '
        Me.txtEmissorRG.AccessibleDescription = "Profissão"
        Me.txtEmissorRG.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtEmissorRG.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmissorRG.Location = New System.Drawing.Point(512, 51)
        Me.txtEmissorRG.Name = "txtEmissorRG"
        Me.txtEmissorRG.Size = New System.Drawing.Size(65, 23)
        Me.txtEmissorRG.TabIndex = 18
        '
        'lblRGEmissor
        '
        Me.lblRGEmissor.AutoSize = True
        Me.lblRGEmissor.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRGEmissor.Location = New System.Drawing.Point(461, 55)
        Me.lblRGEmissor.Name = "lblRGEmissor"
        Me.lblRGEmissor.Size = New System.Drawing.Size(51, 15)
        Me.lblRGEmissor.TabIndex = 17
        Me.lblRGEmissor.Text = "Emissor:"
        '
        'lblNacionalidade
        '
        Me.lblNacionalidade.AutoSize = True
        Me.lblNacionalidade.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNacionalidade.Location = New System.Drawing.Point(277, 171)
        Me.lblNacionalidade.Name = "lblNacionalidade"
        Me.lblNacionalidade.Size = New System.Drawing.Size(86, 15)
        Me.lblNacionalidade.TabIndex = 31
        Me.lblNacionalidade.Text = "Nacionalidade:"
        '
        'btnRecarregaNacionalidade
        '
        Me.btnRecarregaNacionalidade.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRecarregaNacionalidade.Image = CType(resources.GetObject("btnRecarregaNacionalidade.Image"), System.Drawing.Image)
        Me.btnRecarregaNacionalidade.Location = New System.Drawing.Point(554, 166)
        Me.btnRecarregaNacionalidade.Name = "btnRecarregaNacionalidade"
        Me.btnRecarregaNacionalidade.Size = New System.Drawing.Size(24, 25)
        Me.btnRecarregaNacionalidade.TabIndex = 33
        Me.btnRecarregaNacionalidade.TabStop = False
        Me.btnRecarregaNacionalidade.UseVisualStyleBackColor = True
        '
        'cmbNacionalidade
        '
        Me.cmbNacionalidade.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNacionalidade.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbNacionalidade.FormattingEnabled = True
        Me.cmbNacionalidade.Location = New System.Drawing.Point(369, 167)
        Me.cmbNacionalidade.Name = "cmbNacionalidade"
        Me.cmbNacionalidade.Size = New System.Drawing.Size(185, 23)
        Me.cmbNacionalidade.TabIndex = 32
        '
        'txtUf_nascimento
        '
        Me.txtUf_nascimento.BackColor = System.Drawing.SystemColors.Window
        Me.txtUf_nascimento.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtUf_nascimento.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUf_nascimento.Location = New System.Drawing.Point(547, 138)
        Me.txtUf_nascimento.MaxLength = 2
        Me.txtUf_nascimento.Name = "txtUf_nascimento"
        Me.txtUf_nascimento.Size = New System.Drawing.Size(30, 23)
        Me.txtUf_nascimento.TabIndex = 28
        Me.txtUf_nascimento.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblUFNascimento
        '
        Me.lblUFNascimento.AutoSize = True
        Me.lblUFNascimento.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUFNascimento.Location = New System.Drawing.Point(450, 142)
        Me.lblUFNascimento.Name = "lblUFNascimento"
        Me.lblUFNascimento.Size = New System.Drawing.Size(91, 15)
        Me.lblUFNascimento.TabIndex = 27
        Me.lblUFNascimento.Text = "UF Nascimento:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(37, 84)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(43, 15)
        Me.Label6.TabIndex = 19
        Me.Label6.Text = "Nome:"
        '
        'txtNome
        '
        Me.txtNome.AccessibleDescription = "Nome"
        Me.txtNome.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNome.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNome.Location = New System.Drawing.Point(86, 80)
        Me.txtNome.Name = "txtNome"
        Me.txtNome.Size = New System.Drawing.Size(491, 23)
        Me.txtNome.TabIndex = 20
        '
        'lblTipo
        '
        Me.lblTipo.AutoSize = True
        Me.lblTipo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTipo.Location = New System.Drawing.Point(237, 26)
        Me.lblTipo.Name = "lblTipo"
        Me.lblTipo.Size = New System.Drawing.Size(31, 15)
        Me.lblTipo.TabIndex = 7
        Me.lblTipo.Text = "CPF:"
        '
        'lblInscricaoEstadual
        '
        Me.lblInscricaoEstadual.AutoSize = True
        Me.lblInscricaoEstadual.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInscricaoEstadual.Location = New System.Drawing.Point(322, 55)
        Me.lblInscricaoEstadual.Name = "lblInscricaoEstadual"
        Me.lblInscricaoEstadual.Size = New System.Drawing.Size(25, 15)
        Me.lblInscricaoEstadual.TabIndex = 15
        Me.lblInscricaoEstadual.Text = "I.E.:"
        '
        'cmbEstadoCivil
        '
        Me.cmbEstadoCivil.AccessibleDescription = "Estado Civil"
        Me.cmbEstadoCivil.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEstadoCivil.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbEstadoCivil.FormattingEnabled = True
        Me.cmbEstadoCivil.Items.AddRange(New Object() {"Solteiro", "Casado", "Viúvo", "Divorciado", "Outros"})
        Me.cmbEstadoCivil.Location = New System.Drawing.Point(86, 138)
        Me.cmbEstadoCivil.Name = "cmbEstadoCivil"
        Me.cmbEstadoCivil.Size = New System.Drawing.Size(130, 23)
        Me.cmbEstadoCivil.TabIndex = 24
        '
        'lblEstadoCivil
        '
        Me.lblEstadoCivil.AutoSize = True
        Me.lblEstadoCivil.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEstadoCivil.Location = New System.Drawing.Point(9, 142)
        Me.lblEstadoCivil.Name = "lblEstadoCivil"
        Me.lblEstadoCivil.Size = New System.Drawing.Size(71, 15)
        Me.lblEstadoCivil.TabIndex = 23
        Me.lblEstadoCivil.Text = "Estado Civil:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(419, 26)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(57, 15)
        Me.Label11.TabIndex = 9
        Me.Label11.Text = "Cadastro:"
        '
        'txtProfissao
        '
        Me.txtProfissao.AccessibleDescription = "Profissão"
        Me.txtProfissao.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtProfissao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProfissao.Location = New System.Drawing.Point(86, 167)
        Me.txtProfissao.Name = "txtProfissao"
        Me.txtProfissao.Size = New System.Drawing.Size(175, 23)
        Me.txtProfissao.TabIndex = 30
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(46, 26)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(34, 15)
        Me.Label13.TabIndex = 5
        Me.Label13.Text = "Tipo:"
        '
        'lblProfissao
        '
        Me.lblProfissao.AutoSize = True
        Me.lblProfissao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProfissao.Location = New System.Drawing.Point(22, 171)
        Me.lblProfissao.Name = "lblProfissao"
        Me.lblProfissao.Size = New System.Drawing.Size(58, 15)
        Me.lblProfissao.TabIndex = 29
        Me.lblProfissao.Text = "Profissão:"
        '
        'cmbTipo
        '
        Me.cmbTipo.AccessibleDescription = "Tipo"
        Me.cmbTipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTipo.FormattingEnabled = True
        Me.cmbTipo.Items.AddRange(New Object() {"Pessoa Física", "Pessoa Jurídica"})
        Me.cmbTipo.Location = New System.Drawing.Point(86, 22)
        Me.cmbTipo.Name = "cmbTipo"
        Me.cmbTipo.Size = New System.Drawing.Size(138, 23)
        Me.cmbTipo.TabIndex = 6
        '
        'txtCpf_cnpj
        '
        Me.txtCpf_cnpj.AccessibleDescription = "CPF/CNPJ"
        Me.txtCpf_cnpj.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCpf_cnpj.HidePromptOnLeave = True
        Me.txtCpf_cnpj.Location = New System.Drawing.Point(274, 22)
        Me.txtCpf_cnpj.Mask = "000,000,000-00"
        Me.txtCpf_cnpj.Name = "txtCpf_cnpj"
        Me.txtCpf_cnpj.Size = New System.Drawing.Size(130, 23)
        Me.txtCpf_cnpj.TabIndex = 8
        '
        'lblDataNascimento
        '
        Me.lblDataNascimento.AutoSize = True
        Me.lblDataNascimento.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDataNascimento.Location = New System.Drawing.Point(232, 142)
        Me.lblDataNascimento.Name = "lblDataNascimento"
        Me.lblDataNascimento.Size = New System.Drawing.Size(101, 15)
        Me.lblDataNascimento.TabIndex = 25
        Me.lblDataNascimento.Text = "Data Nascimento:"
        '
        'txtObservacao
        '
        Me.txtObservacao.AccessibleDescription = "Observação"
        Me.txtObservacao.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtObservacao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtObservacao.Location = New System.Drawing.Point(86, 109)
        Me.txtObservacao.Name = "txtObservacao"
        Me.txtObservacao.Size = New System.Drawing.Size(491, 23)
        Me.txtObservacao.TabIndex = 22
        '
        'dtpDataNascimento
        '
        Me.dtpDataNascimento.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpDataNascimento.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDataNascimento.Location = New System.Drawing.Point(339, 138)
        Me.dtpDataNascimento.Name = "dtpDataNascimento"
        Me.dtpDataNascimento.Size = New System.Drawing.Size(95, 23)
        Me.dtpDataNascimento.TabIndex = 26
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(8, 113)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(72, 15)
        Me.Label18.TabIndex = 21
        Me.Label18.Text = "Observação:"
        '
        'txtIdConsumidor
        '
        Me.txtIdConsumidor.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.txtIdConsumidor.Enabled = False
        Me.txtIdConsumidor.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIdConsumidor.Location = New System.Drawing.Point(155, 12)
        Me.txtIdConsumidor.MaxLength = 5
        Me.txtIdConsumidor.Name = "txtIdConsumidor"
        Me.txtIdConsumidor.Size = New System.Drawing.Size(51, 23)
        Me.txtIdConsumidor.TabIndex = 1
        Me.txtIdConsumidor.TabStop = False
        Me.txtIdConsumidor.Text = "0"
        Me.txtIdConsumidor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtIdConsumidor.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtObservacaoEntrega)
        Me.GroupBox1.Controls.Add(Me.lvwTipoDocumento)
        Me.GroupBox1.Controls.Add(Me.btnInsereTipoDocumento)
        Me.GroupBox1.Controls.Add(Me.btnNovoTipoDocumento)
        Me.GroupBox1.Controls.Add(Me.btnRetiraTipoDocumento)
        Me.GroupBox1.Controls.Add(Me.btnRecarregaTipoDocumento)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.cmbTipoDocumento)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtNomeEntrega)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 259)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(584, 290)
        Me.GroupBox1.TabIndex = 34
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Dados Entrega"
        '
        'txtObservacaoEntrega
        '
        Me.txtObservacaoEntrega.AccessibleDescription = "Nome"
        Me.txtObservacaoEntrega.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtObservacaoEntrega.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtObservacaoEntrega.Location = New System.Drawing.Point(274, 50)
        Me.txtObservacaoEntrega.Name = "txtObservacaoEntrega"
        Me.txtObservacaoEntrega.Size = New System.Drawing.Size(250, 23)
        Me.txtObservacaoEntrega.TabIndex = 42
        '
        'lvwTipoDocumento
        '
        Me.lvwTipoDocumento.CheckBoxes = True
        Me.lvwTipoDocumento.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.clhTipo, Me.clhDescricao, Me.clhId, Me.clhIdTipo})
        Me.lvwTipoDocumento.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvwTipoDocumento.FullRowSelect = True
        Me.lvwTipoDocumento.Location = New System.Drawing.Point(6, 79)
        Me.lvwTipoDocumento.Name = "lvwTipoDocumento"
        Me.lvwTipoDocumento.Size = New System.Drawing.Size(572, 205)
        Me.lvwTipoDocumento.TabIndex = 45
        Me.lvwTipoDocumento.UseCompatibleStateImageBehavior = False
        Me.lvwTipoDocumento.View = System.Windows.Forms.View.Details
        '
        'clhTipo
        '
        Me.clhTipo.Text = "Tipo"
        Me.clhTipo.Width = 120
        '
        'clhDescricao
        '
        Me.clhDescricao.Text = "Descrição"
        Me.clhDescricao.Width = 430
        '
        'clhId
        '
        Me.clhId.Text = "id"
        Me.clhId.Width = 0
        '
        'clhIdTipo
        '
        Me.clhIdTipo.Text = "IdTipoDocumento"
        Me.clhIdTipo.Width = 0
        '
        'btnInsereTipoDocumento
        '
        Me.btnInsereTipoDocumento.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btnInsereTipoDocumento.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnInsereTipoDocumento.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnInsereTipoDocumento.Image = My.Resources.Resources.ok_min
        Me.btnInsereTipoDocumento.Location = New System.Drawing.Point(530, 50)
        Me.btnInsereTipoDocumento.Name = "btnInsereTipoDocumento"
        Me.btnInsereTipoDocumento.Size = New System.Drawing.Size(23, 23)
        Me.btnInsereTipoDocumento.TabIndex = 43
        Me.btnInsereTipoDocumento.TabStop = False
        Me.btnInsereTipoDocumento.UseVisualStyleBackColor = True
        '
        'btnNovoTipoDocumento
        '
        Me.btnNovoTipoDocumento.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btnNovoTipoDocumento.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNovoTipoDocumento.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNovoTipoDocumento.Image = My.Resources.Resources.add1
        Me.btnNovoTipoDocumento.Location = New System.Drawing.Point(216, 49)
        Me.btnNovoTipoDocumento.Name = "btnNovoTipoDocumento"
        Me.btnNovoTipoDocumento.Size = New System.Drawing.Size(23, 23)
        Me.btnNovoTipoDocumento.TabIndex = 40
        Me.btnNovoTipoDocumento.TabStop = False
        Me.btnNovoTipoDocumento.UseVisualStyleBackColor = True
        '
        'btnRetiraTipoDocumento
        '
        Me.btnRetiraTipoDocumento.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btnRetiraTipoDocumento.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRetiraTipoDocumento.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRetiraTipoDocumento.Image = My.Resources.Resources.remove_min
        Me.btnRetiraTipoDocumento.Location = New System.Drawing.Point(554, 50)
        Me.btnRetiraTipoDocumento.Name = "btnRetiraTipoDocumento"
        Me.btnRetiraTipoDocumento.Size = New System.Drawing.Size(23, 23)
        Me.btnRetiraTipoDocumento.TabIndex = 44
        Me.btnRetiraTipoDocumento.TabStop = False
        Me.btnRetiraTipoDocumento.UseVisualStyleBackColor = True
        '
        'btnRecarregaTipoDocumento
        '
        Me.btnRecarregaTipoDocumento.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btnRecarregaTipoDocumento.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRecarregaTipoDocumento.Image = My.Resources.Resources._22
        Me.btnRecarregaTipoDocumento.Location = New System.Drawing.Point(191, 49)
        Me.btnRecarregaTipoDocumento.Name = "btnRecarregaTipoDocumento"
        Me.btnRecarregaTipoDocumento.Size = New System.Drawing.Size(23, 23)
        Me.btnRecarregaTipoDocumento.TabIndex = 39
        Me.btnRecarregaTipoDocumento.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(243, 53)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(31, 15)
        Me.Label3.TabIndex = 41
        Me.Label3.Text = "Obs:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(20, 53)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(34, 15)
        Me.Label2.TabIndex = 37
        Me.Label2.Text = "Tipo:"
        '
        'cmbTipoDocumento
        '
        Me.cmbTipoDocumento.AccessibleDescription = "Tipo"
        Me.cmbTipoDocumento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoDocumento.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTipoDocumento.FormattingEnabled = True
        Me.cmbTipoDocumento.Items.AddRange(New Object() {"Pessoa Física", "Pessoa Jurídica"})
        Me.cmbTipoDocumento.Location = New System.Drawing.Point(58, 49)
        Me.cmbTipoDocumento.Name = "cmbTipoDocumento"
        Me.cmbTipoDocumento.Size = New System.Drawing.Size(130, 23)
        Me.cmbTipoDocumento.TabIndex = 38
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(9, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 15)
        Me.Label1.TabIndex = 35
        Me.Label1.Text = "Nome:"
        '
        'txtNomeEntrega
        '
        Me.txtNomeEntrega.AccessibleDescription = "Nome"
        Me.txtNomeEntrega.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNomeEntrega.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomeEntrega.Location = New System.Drawing.Point(58, 20)
        Me.txtNomeEntrega.Name = "txtNomeEntrega"
        Me.txtNomeEntrega.Size = New System.Drawing.Size(519, 23)
        Me.txtNomeEntrega.TabIndex = 36
        '
        'txtProtocolo
        '
        Me.txtProtocolo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtProtocolo.Font = New System.Drawing.Font("Segoe UI", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProtocolo.Location = New System.Drawing.Point(340, 6)
        Me.txtProtocolo.Name = "txtProtocolo"
        Me.txtProtocolo.ReadOnly = True
        Me.txtProtocolo.Size = New System.Drawing.Size(250, 39)
        Me.txtProtocolo.TabIndex = 3
        Me.txtProtocolo.TabStop = False
        Me.txtProtocolo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(212, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(122, 32)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Protocolo:"
        '
        'frmAtendimentoComercialRegistroEntrega
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(593, 558)
        Me.Controls.Add(Me.txtProtocolo)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.txtIdConsumidor)
        Me.Controls.Add(Me.gbxDadosConsumidor)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAtendimentoComercialRegistroEntrega"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Atendimento Comercial Registro Entrega"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.gbxDadosConsumidor.ResumeLayout(False)
        Me.gbxDadosConsumidor.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnSalvar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnFechar As System.Windows.Forms.ToolStripButton
    Friend WithEvents gbxDadosConsumidor As System.Windows.Forms.GroupBox
    Friend WithEvents cmbSexo As System.Windows.Forms.ComboBox
    Friend WithEvents lblSexo As System.Windows.Forms.Label
    Friend WithEvents txtEmissorRG As System.Windows.Forms.TextBox
    Friend WithEvents lblRGEmissor As System.Windows.Forms.Label
    Friend WithEvents lblNacionalidade As System.Windows.Forms.Label
    Friend WithEvents btnRecarregaNacionalidade As System.Windows.Forms.Button
    Friend WithEvents cmbNacionalidade As System.Windows.Forms.ComboBox
    Friend WithEvents txtUf_nascimento As System.Windows.Forms.TextBox
    Friend WithEvents lblUFNascimento As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtNome As System.Windows.Forms.TextBox
    Friend WithEvents lblTipo As System.Windows.Forms.Label
    Friend WithEvents lblInscricaoEstadual As System.Windows.Forms.Label
    Friend WithEvents txtIE As System.Windows.Forms.TextBox
    Friend WithEvents txtRg As System.Windows.Forms.TextBox
    Friend WithEvents cmbEstadoCivil As System.Windows.Forms.ComboBox
    Friend WithEvents dtpCadastro As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblEstadoCivil As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtProfissao As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lblProfissao As System.Windows.Forms.Label
    Friend WithEvents cmbTipo As System.Windows.Forms.ComboBox
    Friend WithEvents txtCpf_cnpj As System.Windows.Forms.MaskedTextBox
    Friend WithEvents lblDataNascimento As System.Windows.Forms.Label
    Friend WithEvents txtObservacao As System.Windows.Forms.TextBox
    Friend WithEvents dtpDataNascimento As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtIdConsumidor As System.Windows.Forms.TextBox
    Friend WithEvents lblRegistroGeral As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtNomeEntrega As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbTipoDocumento As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnInsereTipoDocumento As System.Windows.Forms.Button
    Friend WithEvents btnNovoTipoDocumento As System.Windows.Forms.Button
    Friend WithEvents btnRetiraTipoDocumento As System.Windows.Forms.Button
    Friend WithEvents btnRecarregaTipoDocumento As System.Windows.Forms.Button
    Friend WithEvents lvwTipoDocumento As System.Windows.Forms.ListView
    Friend WithEvents clhTipo As System.Windows.Forms.ColumnHeader
    Friend WithEvents clhDescricao As System.Windows.Forms.ColumnHeader
    Friend WithEvents clhId As System.Windows.Forms.ColumnHeader
    Friend WithEvents clhIdTipo As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtObservacaoEntrega As System.Windows.Forms.TextBox
    Friend WithEvents txtProtocolo As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
