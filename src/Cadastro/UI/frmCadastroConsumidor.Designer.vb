Namespace Global.Cadastro.UI

    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class frmCadastroConsumidor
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
            Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
            Me.btSalvar = New System.Windows.Forms.ToolStripButton()
            Me.btCancelar = New System.Windows.Forms.ToolStripButton()
            Me.lblProtocolo = New System.Windows.Forms.Label()
            Me.txtProtocolo = New System.Windows.Forms.TextBox()
            Me.gpbCadastro = New System.Windows.Forms.GroupBox()
            Me.rbConsumidor = New System.Windows.Forms.RadioButton()
            Me.rbReclamante = New System.Windows.Forms.RadioButton()
            Me.lblCodigo = New System.Windows.Forms.Label()
            Me.txtCodigo = New System.Windows.Forms.TextBox()
            Me.lblCodigoUc = New System.Windows.Forms.Label()
            Me.txtCodigoUc = New System.Windows.Forms.TextBox()
            Me.gpbDadosPessoais = New System.Windows.Forms.GroupBox()
            Me.lblTipo = New System.Windows.Forms.Label()
            Me.cmbTipo = New System.Windows.Forms.ComboBox()
            Me.lblCpfCnpj = New System.Windows.Forms.Label()
            Me.txtCpfCnpj = New System.Windows.Forms.TextBox()
            Me.lblNome = New System.Windows.Forms.Label()
            Me.txtNome = New System.Windows.Forms.TextBox()
            Me.lblRg = New System.Windows.Forms.Label()
            Me.txtRg = New System.Windows.Forms.TextBox()
            Me.lblOrgaoExpedicao = New System.Windows.Forms.Label()
            Me.txtOrgaoExpedicao = New System.Windows.Forms.TextBox()
            Me.lblIe = New System.Windows.Forms.Label()
            Me.txtIe = New System.Windows.Forms.TextBox()
            Me.lblNacionalidade = New System.Windows.Forms.Label()
            Me.cmbNacionalidade = New System.Windows.Forms.ComboBox()
            Me.lblEstadoCivil = New System.Windows.Forms.Label()
            Me.cmbEstadoCivil = New System.Windows.Forms.ComboBox()
            Me.lblProfissao = New System.Windows.Forms.Label()
            Me.txtProfissao = New System.Windows.Forms.TextBox()
            Me.lblDataNascimento = New System.Windows.Forms.Label()
            Me.dtpDataNascimento = New System.Windows.Forms.DateTimePicker()
            Me.lblUfNascimento = New System.Windows.Forms.Label()
            Me.txtUfNascimento = New System.Windows.Forms.TextBox()
            Me.gpbContato = New System.Windows.Forms.GroupBox()
            Me.lblEmail = New System.Windows.Forms.Label()
            Me.txtEmail = New System.Windows.Forms.TextBox()
            Me.lblTelefone = New System.Windows.Forms.Label()
            Me.txtTelefone = New System.Windows.Forms.TextBox()
            Me.lblCelular = New System.Windows.Forms.Label()
            Me.txtCelular = New System.Windows.Forms.TextBox()
            Me.lblFax = New System.Windows.Forms.Label()
            Me.txtFax = New System.Windows.Forms.TextBox()
            Me.gpbEndereco = New System.Windows.Forms.GroupBox()
            Me.lblCodigoEndereco = New System.Windows.Forms.Label()
            Me.txtCodigoEndereco = New System.Windows.Forms.TextBox()
            Me.btLocalizaEndereco = New System.Windows.Forms.Button()
            Me.txtEndereco = New System.Windows.Forms.TextBox()
            Me.lblNumero = New System.Windows.Forms.Label()
            Me.txtNumero = New System.Windows.Forms.TextBox()
            Me.lblComplemento = New System.Windows.Forms.Label()
            Me.txtComplemento = New System.Windows.Forms.TextBox()
            Me.lblCep = New System.Windows.Forms.Label()
            Me.txtCep = New System.Windows.Forms.TextBox()
            Me.lblBairro = New System.Windows.Forms.Label()
            Me.txtBairro = New System.Windows.Forms.TextBox()
            Me.lblDistrito = New System.Windows.Forms.Label()
            Me.txtDistrito = New System.Windows.Forms.TextBox()
            Me.lblMunicipio = New System.Windows.Forms.Label()
            Me.txtMunicipio = New System.Windows.Forms.TextBox()
            Me.txtUf = New System.Windows.Forms.TextBox()
            Me.gpbObservacao = New System.Windows.Forms.GroupBox()
            Me.txtObservacao = New System.Windows.Forms.TextBox()
            Me.ToolStrip1.SuspendLayout()
            Me.gpbCadastro.SuspendLayout()
            Me.gpbDadosPessoais.SuspendLayout()
            Me.gpbContato.SuspendLayout()
            Me.gpbEndereco.SuspendLayout()
            Me.gpbObservacao.SuspendLayout()
            Me.SuspendLayout()
            '
            'ToolStrip1
            '
            Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btSalvar, Me.btCancelar})
            Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
            Me.ToolStrip1.Name = "ToolStrip1"
            Me.ToolStrip1.Size = New System.Drawing.Size(640, 54)
            Me.ToolStrip1.TabIndex = 0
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
            'btCancelar
            '
            Me.btCancelar.Image = Global.MelreLia.My.Resources.Resources.remove
            Me.btCancelar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
            Me.btCancelar.ImageTransparentColor = System.Drawing.Color.Magenta
            Me.btCancelar.Name = "btCancelar"
            Me.btCancelar.Size = New System.Drawing.Size(57, 51)
            Me.btCancelar.Text = "&Cancelar"
            Me.btCancelar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
            '
            'lblProtocolo
            '
            Me.lblProtocolo.AutoSize = True
            Me.lblProtocolo.Location = New System.Drawing.Point(390, 20)
            Me.lblProtocolo.Name = "lblProtocolo"
            Me.lblProtocolo.Size = New System.Drawing.Size(62, 15)
            Me.lblProtocolo.TabIndex = 1
            Me.lblProtocolo.Text = "Protocolo:"
            '
            'txtProtocolo
            '
            Me.txtProtocolo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.txtProtocolo.Location = New System.Drawing.Point(460, 16)
            Me.txtProtocolo.Name = "txtProtocolo"
            Me.txtProtocolo.ReadOnly = True
            Me.txtProtocolo.Size = New System.Drawing.Size(168, 23)
            Me.txtProtocolo.TabIndex = 2
            Me.txtProtocolo.TabStop = False
            Me.txtProtocolo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            '
            'gpbCadastro
            '
            Me.gpbCadastro.Controls.Add(Me.rbConsumidor)
            Me.gpbCadastro.Controls.Add(Me.rbReclamante)
            Me.gpbCadastro.Controls.Add(Me.lblCodigo)
            Me.gpbCadastro.Controls.Add(Me.txtCodigo)
            Me.gpbCadastro.Controls.Add(Me.lblCodigoUc)
            Me.gpbCadastro.Controls.Add(Me.txtCodigoUc)
            Me.gpbCadastro.Location = New System.Drawing.Point(12, 60)
            Me.gpbCadastro.Name = "gpbCadastro"
            Me.gpbCadastro.Size = New System.Drawing.Size(616, 55)
            Me.gpbCadastro.TabIndex = 3
            Me.gpbCadastro.TabStop = False
            Me.gpbCadastro.Text = "Cadastro"
            '
            'rbConsumidor
            '
            Me.rbConsumidor.AutoSize = True
            Me.rbConsumidor.Checked = True
            Me.rbConsumidor.Location = New System.Drawing.Point(15, 22)
            Me.rbConsumidor.Name = "rbConsumidor"
            Me.rbConsumidor.Size = New System.Drawing.Size(89, 19)
            Me.rbConsumidor.TabIndex = 0
            Me.rbConsumidor.TabStop = True
            Me.rbConsumidor.Text = "Consumidor"
            '
            'rbReclamante
            '
            Me.rbReclamante.AutoSize = True
            Me.rbReclamante.Location = New System.Drawing.Point(120, 22)
            Me.rbReclamante.Name = "rbReclamante"
            Me.rbReclamante.Size = New System.Drawing.Size(86, 19)
            Me.rbReclamante.TabIndex = 1
            Me.rbReclamante.Text = "Reclamante"
            '
            'lblCodigo
            '
            Me.lblCodigo.AutoSize = True
            Me.lblCodigo.Location = New System.Drawing.Point(240, 24)
            Me.lblCodigo.Name = "lblCodigo"
            Me.lblCodigo.Size = New System.Drawing.Size(49, 15)
            Me.lblCodigo.TabIndex = 2
            Me.lblCodigo.Text = "Código:"
            '
            'txtCodigo
            '
            Me.txtCodigo.Location = New System.Drawing.Point(295, 20)
            Me.txtCodigo.Name = "txtCodigo"
            Me.txtCodigo.ReadOnly = True
            Me.txtCodigo.Size = New System.Drawing.Size(80, 23)
            Me.txtCodigo.TabIndex = 3
            Me.txtCodigo.TabStop = False
            '
            'lblCodigoUc
            '
            Me.lblCodigoUc.AutoSize = True
            Me.lblCodigoUc.Location = New System.Drawing.Point(390, 24)
            Me.lblCodigoUc.Name = "lblCodigoUc"
            Me.lblCodigoUc.Size = New System.Drawing.Size(127, 15)
            Me.lblCodigoUc.TabIndex = 4
            Me.lblCodigoUc.Text = "Unidade Consumidora:"
            '
            'txtCodigoUc
            '
            Me.txtCodigoUc.Location = New System.Drawing.Point(520, 20)
            Me.txtCodigoUc.Name = "txtCodigoUc"
            Me.txtCodigoUc.ReadOnly = True
            Me.txtCodigoUc.Size = New System.Drawing.Size(80, 23)
            Me.txtCodigoUc.TabIndex = 5
            Me.txtCodigoUc.TabStop = False
            '
            'gpbDadosPessoais
            '
            Me.gpbDadosPessoais.Controls.Add(Me.lblTipo)
            Me.gpbDadosPessoais.Controls.Add(Me.cmbTipo)
            Me.gpbDadosPessoais.Controls.Add(Me.lblCpfCnpj)
            Me.gpbDadosPessoais.Controls.Add(Me.txtCpfCnpj)
            Me.gpbDadosPessoais.Controls.Add(Me.lblNome)
            Me.gpbDadosPessoais.Controls.Add(Me.txtNome)
            Me.gpbDadosPessoais.Controls.Add(Me.lblRg)
            Me.gpbDadosPessoais.Controls.Add(Me.txtRg)
            Me.gpbDadosPessoais.Controls.Add(Me.lblOrgaoExpedicao)
            Me.gpbDadosPessoais.Controls.Add(Me.txtOrgaoExpedicao)
            Me.gpbDadosPessoais.Controls.Add(Me.lblIe)
            Me.gpbDadosPessoais.Controls.Add(Me.txtIe)
            Me.gpbDadosPessoais.Controls.Add(Me.lblNacionalidade)
            Me.gpbDadosPessoais.Controls.Add(Me.cmbNacionalidade)
            Me.gpbDadosPessoais.Controls.Add(Me.lblEstadoCivil)
            Me.gpbDadosPessoais.Controls.Add(Me.cmbEstadoCivil)
            Me.gpbDadosPessoais.Controls.Add(Me.lblProfissao)
            Me.gpbDadosPessoais.Controls.Add(Me.txtProfissao)
            Me.gpbDadosPessoais.Controls.Add(Me.lblDataNascimento)
            Me.gpbDadosPessoais.Controls.Add(Me.dtpDataNascimento)
            Me.gpbDadosPessoais.Controls.Add(Me.lblUfNascimento)
            Me.gpbDadosPessoais.Controls.Add(Me.txtUfNascimento)
            Me.gpbDadosPessoais.Location = New System.Drawing.Point(12, 120)
            Me.gpbDadosPessoais.Name = "gpbDadosPessoais"
            Me.gpbDadosPessoais.Size = New System.Drawing.Size(616, 200)
            Me.gpbDadosPessoais.TabIndex = 4
            Me.gpbDadosPessoais.TabStop = False
            Me.gpbDadosPessoais.Text = "Dados Pessoa Física/Jurídica"
            '
            'lblTipo
            '
            Me.lblTipo.AutoSize = True
            Me.lblTipo.Location = New System.Drawing.Point(15, 26)
            Me.lblTipo.Name = "lblTipo"
            Me.lblTipo.Size = New System.Drawing.Size(46, 15)
            Me.lblTipo.TabIndex = 0
            Me.lblTipo.Text = "Pessoa:"
            '
            'cmbTipo
            '
            Me.cmbTipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Me.cmbTipo.FormattingEnabled = True
            Me.cmbTipo.Items.AddRange(New Object() {"Física", "Jurídica"})
            Me.cmbTipo.Location = New System.Drawing.Point(110, 22)
            Me.cmbTipo.Name = "cmbTipo"
            Me.cmbTipo.Size = New System.Drawing.Size(190, 23)
            Me.cmbTipo.TabIndex = 1
            '
            'lblCpfCnpj
            '
            Me.lblCpfCnpj.AutoSize = True
            Me.lblCpfCnpj.Location = New System.Drawing.Point(310, 26)
            Me.lblCpfCnpj.Name = "lblCpfCnpj"
            Me.lblCpfCnpj.Size = New System.Drawing.Size(31, 15)
            Me.lblCpfCnpj.TabIndex = 2
            Me.lblCpfCnpj.Text = "CPF:"
            '
            'txtCpfCnpj
            '
            Me.txtCpfCnpj.AccessibleDescription = "CPF/CNPJ"
            Me.txtCpfCnpj.Location = New System.Drawing.Point(410, 22)
            Me.txtCpfCnpj.MaxLength = 18
            Me.txtCpfCnpj.Name = "txtCpfCnpj"
            Me.txtCpfCnpj.Size = New System.Drawing.Size(190, 23)
            Me.txtCpfCnpj.TabIndex = 3
            '
            'lblNome
            '
            Me.lblNome.AutoSize = True
            Me.lblNome.Location = New System.Drawing.Point(15, 55)
            Me.lblNome.Name = "lblNome"
            Me.lblNome.Size = New System.Drawing.Size(43, 15)
            Me.lblNome.TabIndex = 4
            Me.lblNome.Text = "Nome:"
            '
            'txtNome
            '
            Me.txtNome.AccessibleDescription = "Nome"
            Me.txtNome.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
            Me.txtNome.Location = New System.Drawing.Point(110, 51)
            Me.txtNome.Name = "txtNome"
            Me.txtNome.Size = New System.Drawing.Size(490, 23)
            Me.txtNome.TabIndex = 5
            '
            'lblRg
            '
            Me.lblRg.AutoSize = True
            Me.lblRg.Location = New System.Drawing.Point(15, 84)
            Me.lblRg.Name = "lblRg"
            Me.lblRg.Size = New System.Drawing.Size(31, 15)
            Me.lblRg.TabIndex = 6
            Me.lblRg.Text = "R.G.:"
            '
            'txtRg
            '
            Me.txtRg.Location = New System.Drawing.Point(110, 80)
            Me.txtRg.Name = "txtRg"
            Me.txtRg.Size = New System.Drawing.Size(190, 23)
            Me.txtRg.TabIndex = 7
            '
            'lblOrgaoExpedicao
            '
            Me.lblOrgaoExpedicao.AutoSize = True
            Me.lblOrgaoExpedicao.Location = New System.Drawing.Point(310, 84)
            Me.lblOrgaoExpedicao.Name = "lblOrgaoExpedicao"
            Me.lblOrgaoExpedicao.Size = New System.Drawing.Size(92, 15)
            Me.lblOrgaoExpedicao.TabIndex = 8
            Me.lblOrgaoExpedicao.Text = "Órgão Emissor:"
            '
            'txtOrgaoExpedicao
            '
            Me.txtOrgaoExpedicao.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
            Me.txtOrgaoExpedicao.Location = New System.Drawing.Point(410, 80)
            Me.txtOrgaoExpedicao.Name = "txtOrgaoExpedicao"
            Me.txtOrgaoExpedicao.Size = New System.Drawing.Size(190, 23)
            Me.txtOrgaoExpedicao.TabIndex = 9
            '
            'lblIe
            '
            Me.lblIe.AutoSize = True
            Me.lblIe.Location = New System.Drawing.Point(15, 113)
            Me.lblIe.Name = "lblIe"
            Me.lblIe.Size = New System.Drawing.Size(90, 15)
            Me.lblIe.TabIndex = 10
            Me.lblIe.Text = "Insc. Estadual:"
            '
            'txtIe
            '
            Me.txtIe.Location = New System.Drawing.Point(110, 109)
            Me.txtIe.Name = "txtIe"
            Me.txtIe.Size = New System.Drawing.Size(190, 23)
            Me.txtIe.TabIndex = 11
            '
            'lblNacionalidade
            '
            Me.lblNacionalidade.AutoSize = True
            Me.lblNacionalidade.Location = New System.Drawing.Point(310, 113)
            Me.lblNacionalidade.Name = "lblNacionalidade"
            Me.lblNacionalidade.Size = New System.Drawing.Size(87, 15)
            Me.lblNacionalidade.TabIndex = 12
            Me.lblNacionalidade.Text = "Nacionalidade:"
            '
            'cmbNacionalidade
            '
            Me.cmbNacionalidade.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Me.cmbNacionalidade.FormattingEnabled = True
            Me.cmbNacionalidade.Location = New System.Drawing.Point(410, 109)
            Me.cmbNacionalidade.Name = "cmbNacionalidade"
            Me.cmbNacionalidade.Size = New System.Drawing.Size(190, 23)
            Me.cmbNacionalidade.TabIndex = 13
            '
            'lblEstadoCivil
            '
            Me.lblEstadoCivil.AutoSize = True
            Me.lblEstadoCivil.Location = New System.Drawing.Point(15, 142)
            Me.lblEstadoCivil.Name = "lblEstadoCivil"
            Me.lblEstadoCivil.Size = New System.Drawing.Size(72, 15)
            Me.lblEstadoCivil.TabIndex = 14
            Me.lblEstadoCivil.Text = "Estado Civil:"
            '
            'cmbEstadoCivil
            '
            Me.cmbEstadoCivil.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Me.cmbEstadoCivil.FormattingEnabled = True
            Me.cmbEstadoCivil.Items.AddRange(New Object() {"Solteiro", "Casado", "Viúvo", "Divorciado", "Outros"})
            Me.cmbEstadoCivil.Location = New System.Drawing.Point(110, 138)
            Me.cmbEstadoCivil.Name = "cmbEstadoCivil"
            Me.cmbEstadoCivil.Size = New System.Drawing.Size(190, 23)
            Me.cmbEstadoCivil.TabIndex = 15
            '
            'lblProfissao
            '
            Me.lblProfissao.AutoSize = True
            Me.lblProfissao.Location = New System.Drawing.Point(310, 142)
            Me.lblProfissao.Name = "lblProfissao"
            Me.lblProfissao.Size = New System.Drawing.Size(59, 15)
            Me.lblProfissao.TabIndex = 16
            Me.lblProfissao.Text = "Profissão:"
            '
            'txtProfissao
            '
            Me.txtProfissao.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
            Me.txtProfissao.Location = New System.Drawing.Point(410, 138)
            Me.txtProfissao.Name = "txtProfissao"
            Me.txtProfissao.Size = New System.Drawing.Size(190, 23)
            Me.txtProfissao.TabIndex = 17
            '
            'lblDataNascimento
            '
            Me.lblDataNascimento.AutoSize = True
            Me.lblDataNascimento.Location = New System.Drawing.Point(15, 171)
            Me.lblDataNascimento.Name = "lblDataNascimento"
            Me.lblDataNascimento.Size = New System.Drawing.Size(71, 15)
            Me.lblDataNascimento.TabIndex = 18
            Me.lblDataNascimento.Text = "Nascimento:"
            '
            'dtpDataNascimento
            '
            Me.dtpDataNascimento.Checked = False
            Me.dtpDataNascimento.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
            Me.dtpDataNascimento.Location = New System.Drawing.Point(110, 167)
            Me.dtpDataNascimento.Name = "dtpDataNascimento"
            Me.dtpDataNascimento.ShowCheckBox = True
            Me.dtpDataNascimento.Size = New System.Drawing.Size(190, 23)
            Me.dtpDataNascimento.TabIndex = 19
            '
            'lblUfNascimento
            '
            Me.lblUfNascimento.AutoSize = True
            Me.lblUfNascimento.Location = New System.Drawing.Point(310, 171)
            Me.lblUfNascimento.Name = "lblUfNascimento"
            Me.lblUfNascimento.Size = New System.Drawing.Size(89, 15)
            Me.lblUfNascimento.TabIndex = 20
            Me.lblUfNascimento.Text = "UF Nascimento:"
            '
            'txtUfNascimento
            '
            Me.txtUfNascimento.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
            Me.txtUfNascimento.Location = New System.Drawing.Point(410, 167)
            Me.txtUfNascimento.MaxLength = 2
            Me.txtUfNascimento.Name = "txtUfNascimento"
            Me.txtUfNascimento.Size = New System.Drawing.Size(40, 23)
            Me.txtUfNascimento.TabIndex = 21
            '
            'gpbContato
            '
            Me.gpbContato.Controls.Add(Me.lblEmail)
            Me.gpbContato.Controls.Add(Me.txtEmail)
            Me.gpbContato.Controls.Add(Me.lblTelefone)
            Me.gpbContato.Controls.Add(Me.txtTelefone)
            Me.gpbContato.Controls.Add(Me.lblCelular)
            Me.gpbContato.Controls.Add(Me.txtCelular)
            Me.gpbContato.Controls.Add(Me.lblFax)
            Me.gpbContato.Controls.Add(Me.txtFax)
            Me.gpbContato.Location = New System.Drawing.Point(12, 325)
            Me.gpbContato.Name = "gpbContato"
            Me.gpbContato.Size = New System.Drawing.Size(616, 85)
            Me.gpbContato.TabIndex = 5
            Me.gpbContato.TabStop = False
            Me.gpbContato.Text = "Contato"
            '
            'lblEmail
            '
            Me.lblEmail.AutoSize = True
            Me.lblEmail.Location = New System.Drawing.Point(15, 26)
            Me.lblEmail.Name = "lblEmail"
            Me.lblEmail.Size = New System.Drawing.Size(44, 15)
            Me.lblEmail.TabIndex = 0
            Me.lblEmail.Text = "E-mail:"
            '
            'txtEmail
            '
            Me.txtEmail.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
            Me.txtEmail.Location = New System.Drawing.Point(110, 22)
            Me.txtEmail.Name = "txtEmail"
            Me.txtEmail.Size = New System.Drawing.Size(490, 23)
            Me.txtEmail.TabIndex = 1
            '
            'lblTelefone
            '
            Me.lblTelefone.AutoSize = True
            Me.lblTelefone.Location = New System.Drawing.Point(15, 55)
            Me.lblTelefone.Name = "lblTelefone"
            Me.lblTelefone.Size = New System.Drawing.Size(55, 15)
            Me.lblTelefone.TabIndex = 2
            Me.lblTelefone.Text = "Telefone:"
            '
            'txtTelefone
            '
            Me.txtTelefone.Location = New System.Drawing.Point(110, 51)
            Me.txtTelefone.Name = "txtTelefone"
            Me.txtTelefone.Size = New System.Drawing.Size(110, 23)
            Me.txtTelefone.TabIndex = 3
            '
            'lblCelular
            '
            Me.lblCelular.AutoSize = True
            Me.lblCelular.Location = New System.Drawing.Point(235, 55)
            Me.lblCelular.Name = "lblCelular"
            Me.lblCelular.Size = New System.Drawing.Size(47, 15)
            Me.lblCelular.TabIndex = 4
            Me.lblCelular.Text = "Celular:"
            '
            'txtCelular
            '
            Me.txtCelular.Location = New System.Drawing.Point(290, 51)
            Me.txtCelular.Name = "txtCelular"
            Me.txtCelular.Size = New System.Drawing.Size(110, 23)
            Me.txtCelular.TabIndex = 5
            '
            'lblFax
            '
            Me.lblFax.AutoSize = True
            Me.lblFax.Location = New System.Drawing.Point(415, 55)
            Me.lblFax.Name = "lblFax"
            Me.lblFax.Size = New System.Drawing.Size(28, 15)
            Me.lblFax.TabIndex = 6
            Me.lblFax.Text = "Fax:"
            '
            'txtFax
            '
            Me.txtFax.Location = New System.Drawing.Point(490, 51)
            Me.txtFax.Name = "txtFax"
            Me.txtFax.Size = New System.Drawing.Size(110, 23)
            Me.txtFax.TabIndex = 7
            '
            'gpbEndereco
            '
            Me.gpbEndereco.Controls.Add(Me.lblCodigoEndereco)
            Me.gpbEndereco.Controls.Add(Me.txtCodigoEndereco)
            Me.gpbEndereco.Controls.Add(Me.btLocalizaEndereco)
            Me.gpbEndereco.Controls.Add(Me.txtEndereco)
            Me.gpbEndereco.Controls.Add(Me.lblNumero)
            Me.gpbEndereco.Controls.Add(Me.txtNumero)
            Me.gpbEndereco.Controls.Add(Me.lblComplemento)
            Me.gpbEndereco.Controls.Add(Me.txtComplemento)
            Me.gpbEndereco.Controls.Add(Me.lblCep)
            Me.gpbEndereco.Controls.Add(Me.txtCep)
            Me.gpbEndereco.Controls.Add(Me.lblBairro)
            Me.gpbEndereco.Controls.Add(Me.txtBairro)
            Me.gpbEndereco.Controls.Add(Me.lblDistrito)
            Me.gpbEndereco.Controls.Add(Me.txtDistrito)
            Me.gpbEndereco.Controls.Add(Me.lblMunicipio)
            Me.gpbEndereco.Controls.Add(Me.txtMunicipio)
            Me.gpbEndereco.Controls.Add(Me.txtUf)
            Me.gpbEndereco.Location = New System.Drawing.Point(12, 415)
            Me.gpbEndereco.Name = "gpbEndereco"
            Me.gpbEndereco.Size = New System.Drawing.Size(616, 142)
            Me.gpbEndereco.TabIndex = 6
            Me.gpbEndereco.TabStop = False
            Me.gpbEndereco.Text = "Endereço"
            '
            'lblCodigoEndereco
            '
            Me.lblCodigoEndereco.AutoSize = True
            Me.lblCodigoEndereco.Location = New System.Drawing.Point(15, 26)
            Me.lblCodigoEndereco.Name = "lblCodigoEndereco"
            Me.lblCodigoEndereco.Size = New System.Drawing.Size(49, 15)
            Me.lblCodigoEndereco.TabIndex = 0
            Me.lblCodigoEndereco.Text = "Código:"
            '
            'txtCodigoEndereco
            '
            Me.txtCodigoEndereco.Location = New System.Drawing.Point(110, 22)
            Me.txtCodigoEndereco.Name = "txtCodigoEndereco"
            Me.txtCodigoEndereco.Size = New System.Drawing.Size(80, 23)
            Me.txtCodigoEndereco.TabIndex = 1
            '
            'btLocalizaEndereco
            '
            Me.btLocalizaEndereco.Image = Global.MelreLia.My.Resources.Resources.search
            Me.btLocalizaEndereco.Location = New System.Drawing.Point(194, 21)
            Me.btLocalizaEndereco.Name = "btLocalizaEndereco"
            Me.btLocalizaEndereco.Size = New System.Drawing.Size(24, 25)
            Me.btLocalizaEndereco.TabIndex = 2
            Me.btLocalizaEndereco.UseVisualStyleBackColor = True
            '
            'txtEndereco
            '
            Me.txtEndereco.Location = New System.Drawing.Point(222, 22)
            Me.txtEndereco.Name = "txtEndereco"
            Me.txtEndereco.ReadOnly = True
            Me.txtEndereco.Size = New System.Drawing.Size(378, 23)
            Me.txtEndereco.TabIndex = 3
            Me.txtEndereco.TabStop = False
            '
            'lblNumero
            '
            Me.lblNumero.AutoSize = True
            Me.lblNumero.Location = New System.Drawing.Point(15, 55)
            Me.lblNumero.Name = "lblNumero"
            Me.lblNumero.Size = New System.Drawing.Size(54, 15)
            Me.lblNumero.TabIndex = 4
            Me.lblNumero.Text = "Número:"
            '
            'txtNumero
            '
            Me.txtNumero.Location = New System.Drawing.Point(110, 51)
            Me.txtNumero.Name = "txtNumero"
            Me.txtNumero.Size = New System.Drawing.Size(80, 23)
            Me.txtNumero.TabIndex = 5
            '
            'lblComplemento
            '
            Me.lblComplemento.AutoSize = True
            Me.lblComplemento.Location = New System.Drawing.Point(222, 55)
            Me.lblComplemento.Name = "lblComplemento"
            Me.lblComplemento.Size = New System.Drawing.Size(87, 15)
            Me.lblComplemento.TabIndex = 6
            Me.lblComplemento.Text = "Complemento:"
            '
            'txtComplemento
            '
            Me.txtComplemento.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
            Me.txtComplemento.Location = New System.Drawing.Point(320, 51)
            Me.txtComplemento.Name = "txtComplemento"
            Me.txtComplemento.Size = New System.Drawing.Size(280, 23)
            Me.txtComplemento.TabIndex = 7
            '
            'lblCep
            '
            Me.lblCep.AutoSize = True
            Me.lblCep.Location = New System.Drawing.Point(15, 84)
            Me.lblCep.Name = "lblCep"
            Me.lblCep.Size = New System.Drawing.Size(31, 15)
            Me.lblCep.TabIndex = 8
            Me.lblCep.Text = "CEP:"
            '
            'txtCep
            '
            Me.txtCep.Location = New System.Drawing.Point(110, 80)
            Me.txtCep.Name = "txtCep"
            Me.txtCep.ReadOnly = True
            Me.txtCep.Size = New System.Drawing.Size(80, 23)
            Me.txtCep.TabIndex = 9
            Me.txtCep.TabStop = False
            '
            'lblBairro
            '
            Me.lblBairro.AutoSize = True
            Me.lblBairro.Location = New System.Drawing.Point(222, 84)
            Me.lblBairro.Name = "lblBairro"
            Me.lblBairro.Size = New System.Drawing.Size(41, 15)
            Me.lblBairro.TabIndex = 10
            Me.lblBairro.Text = "Bairro:"
            '
            'txtBairro
            '
            Me.txtBairro.Location = New System.Drawing.Point(320, 80)
            Me.txtBairro.Name = "txtBairro"
            Me.txtBairro.ReadOnly = True
            Me.txtBairro.Size = New System.Drawing.Size(280, 23)
            Me.txtBairro.TabIndex = 11
            Me.txtBairro.TabStop = False
            '
            'lblDistrito
            '
            Me.lblDistrito.AutoSize = True
            Me.lblDistrito.Location = New System.Drawing.Point(15, 113)
            Me.lblDistrito.Name = "lblDistrito"
            Me.lblDistrito.Size = New System.Drawing.Size(47, 15)
            Me.lblDistrito.TabIndex = 12
            Me.lblDistrito.Text = "Distrito:"
            '
            'txtDistrito
            '
            Me.txtDistrito.Location = New System.Drawing.Point(110, 109)
            Me.txtDistrito.Name = "txtDistrito"
            Me.txtDistrito.ReadOnly = True
            Me.txtDistrito.Size = New System.Drawing.Size(190, 23)
            Me.txtDistrito.TabIndex = 13
            Me.txtDistrito.TabStop = False
            '
            'lblMunicipio
            '
            Me.lblMunicipio.AutoSize = True
            Me.lblMunicipio.Location = New System.Drawing.Point(310, 113)
            Me.lblMunicipio.Name = "lblMunicipio"
            Me.lblMunicipio.Size = New System.Drawing.Size(83, 15)
            Me.lblMunicipio.TabIndex = 14
            Me.lblMunicipio.Text = "Município/UF:"
            '
            'txtMunicipio
            '
            Me.txtMunicipio.Location = New System.Drawing.Point(410, 109)
            Me.txtMunicipio.Name = "txtMunicipio"
            Me.txtMunicipio.ReadOnly = True
            Me.txtMunicipio.Size = New System.Drawing.Size(145, 23)
            Me.txtMunicipio.TabIndex = 15
            Me.txtMunicipio.TabStop = False
            '
            'txtUf
            '
            Me.txtUf.Location = New System.Drawing.Point(560, 109)
            Me.txtUf.Name = "txtUf"
            Me.txtUf.ReadOnly = True
            Me.txtUf.Size = New System.Drawing.Size(40, 23)
            Me.txtUf.TabIndex = 16
            Me.txtUf.TabStop = False
            '
            'gpbObservacao
            '
            Me.gpbObservacao.Controls.Add(Me.txtObservacao)
            Me.gpbObservacao.Location = New System.Drawing.Point(12, 562)
            Me.gpbObservacao.Name = "gpbObservacao"
            Me.gpbObservacao.Size = New System.Drawing.Size(616, 80)
            Me.gpbObservacao.TabIndex = 7
            Me.gpbObservacao.TabStop = False
            Me.gpbObservacao.Text = "Observação"
            '
            'txtObservacao
            '
            Me.txtObservacao.Location = New System.Drawing.Point(15, 20)
            Me.txtObservacao.Multiline = True
            Me.txtObservacao.Name = "txtObservacao"
            Me.txtObservacao.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
            Me.txtObservacao.Size = New System.Drawing.Size(585, 50)
            Me.txtObservacao.TabIndex = 0
            '
            'frmCadastroConsumidor
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.ClientSize = New System.Drawing.Size(640, 654)
            Me.Controls.Add(Me.gpbObservacao)
            Me.Controls.Add(Me.gpbEndereco)
            Me.Controls.Add(Me.gpbContato)
            Me.Controls.Add(Me.gpbDadosPessoais)
            Me.Controls.Add(Me.gpbCadastro)
            Me.Controls.Add(Me.txtProtocolo)
            Me.Controls.Add(Me.lblProtocolo)
            Me.Controls.Add(Me.ToolStrip1)
            Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
            Me.KeyPreview = True
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.Name = "frmCadastroConsumidor"
            Me.ShowInTaskbar = False
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
            Me.Text = "Cadastro de Consumidor"
            Me.ToolStrip1.ResumeLayout(False)
            Me.ToolStrip1.PerformLayout()
            Me.gpbCadastro.ResumeLayout(False)
            Me.gpbCadastro.PerformLayout()
            Me.gpbDadosPessoais.ResumeLayout(False)
            Me.gpbDadosPessoais.PerformLayout()
            Me.gpbContato.ResumeLayout(False)
            Me.gpbContato.PerformLayout()
            Me.gpbEndereco.ResumeLayout(False)
            Me.gpbEndereco.PerformLayout()
            Me.gpbObservacao.ResumeLayout(False)
            Me.gpbObservacao.PerformLayout()
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub
        Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
        Friend WithEvents btSalvar As System.Windows.Forms.ToolStripButton
        Friend WithEvents btCancelar As System.Windows.Forms.ToolStripButton
        Friend WithEvents lblProtocolo As System.Windows.Forms.Label
        Friend WithEvents txtProtocolo As System.Windows.Forms.TextBox
        Friend WithEvents gpbCadastro As System.Windows.Forms.GroupBox
        Friend WithEvents rbConsumidor As System.Windows.Forms.RadioButton
        Friend WithEvents rbReclamante As System.Windows.Forms.RadioButton
        Friend WithEvents lblCodigo As System.Windows.Forms.Label
        Friend WithEvents txtCodigo As System.Windows.Forms.TextBox
        Friend WithEvents lblCodigoUc As System.Windows.Forms.Label
        Friend WithEvents txtCodigoUc As System.Windows.Forms.TextBox
        Friend WithEvents gpbDadosPessoais As System.Windows.Forms.GroupBox
        Friend WithEvents lblTipo As System.Windows.Forms.Label
        Friend WithEvents cmbTipo As System.Windows.Forms.ComboBox
        Friend WithEvents lblCpfCnpj As System.Windows.Forms.Label
        Friend WithEvents txtCpfCnpj As System.Windows.Forms.TextBox
        Friend WithEvents lblNome As System.Windows.Forms.Label
        Friend WithEvents txtNome As System.Windows.Forms.TextBox
        Friend WithEvents lblRg As System.Windows.Forms.Label
        Friend WithEvents txtRg As System.Windows.Forms.TextBox
        Friend WithEvents lblOrgaoExpedicao As System.Windows.Forms.Label
        Friend WithEvents txtOrgaoExpedicao As System.Windows.Forms.TextBox
        Friend WithEvents lblIe As System.Windows.Forms.Label
        Friend WithEvents txtIe As System.Windows.Forms.TextBox
        Friend WithEvents lblNacionalidade As System.Windows.Forms.Label
        Friend WithEvents cmbNacionalidade As System.Windows.Forms.ComboBox
        Friend WithEvents lblEstadoCivil As System.Windows.Forms.Label
        Friend WithEvents cmbEstadoCivil As System.Windows.Forms.ComboBox
        Friend WithEvents lblProfissao As System.Windows.Forms.Label
        Friend WithEvents txtProfissao As System.Windows.Forms.TextBox
        Friend WithEvents lblDataNascimento As System.Windows.Forms.Label
        Friend WithEvents dtpDataNascimento As System.Windows.Forms.DateTimePicker
        Friend WithEvents lblUfNascimento As System.Windows.Forms.Label
        Friend WithEvents txtUfNascimento As System.Windows.Forms.TextBox
        Friend WithEvents gpbContato As System.Windows.Forms.GroupBox
        Friend WithEvents lblEmail As System.Windows.Forms.Label
        Friend WithEvents txtEmail As System.Windows.Forms.TextBox
        Friend WithEvents lblTelefone As System.Windows.Forms.Label
        Friend WithEvents txtTelefone As System.Windows.Forms.TextBox
        Friend WithEvents lblCelular As System.Windows.Forms.Label
        Friend WithEvents txtCelular As System.Windows.Forms.TextBox
        Friend WithEvents lblFax As System.Windows.Forms.Label
        Friend WithEvents txtFax As System.Windows.Forms.TextBox
        Friend WithEvents gpbEndereco As System.Windows.Forms.GroupBox
        Friend WithEvents lblCodigoEndereco As System.Windows.Forms.Label
        Friend WithEvents txtCodigoEndereco As System.Windows.Forms.TextBox
        Friend WithEvents btLocalizaEndereco As System.Windows.Forms.Button
        Friend WithEvents txtEndereco As System.Windows.Forms.TextBox
        Friend WithEvents lblNumero As System.Windows.Forms.Label
        Friend WithEvents txtNumero As System.Windows.Forms.TextBox
        Friend WithEvents lblComplemento As System.Windows.Forms.Label
        Friend WithEvents txtComplemento As System.Windows.Forms.TextBox
        Friend WithEvents lblCep As System.Windows.Forms.Label
        Friend WithEvents txtCep As System.Windows.Forms.TextBox
        Friend WithEvents lblBairro As System.Windows.Forms.Label
        Friend WithEvents txtBairro As System.Windows.Forms.TextBox
        Friend WithEvents lblDistrito As System.Windows.Forms.Label
        Friend WithEvents txtDistrito As System.Windows.Forms.TextBox
        Friend WithEvents lblMunicipio As System.Windows.Forms.Label
        Friend WithEvents txtMunicipio As System.Windows.Forms.TextBox
        Friend WithEvents txtUf As System.Windows.Forms.TextBox
        Friend WithEvents gpbObservacao As System.Windows.Forms.GroupBox
        Friend WithEvents txtObservacao As System.Windows.Forms.TextBox

    End Class

End Namespace
