Namespace Global.Medicao.UI

    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class frmCadastroRamal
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
            Me.btNovo = New System.Windows.Forms.ToolStripButton()
            Me.btSalvar = New System.Windows.Forms.ToolStripButton()
            Me.btSelecionar = New System.Windows.Forms.ToolStripButton()
            Me.btFechar = New System.Windows.Forms.ToolStripButton()
            Me.grpRamal = New System.Windows.Forms.GroupBox()
            Me.lblCodigo = New System.Windows.Forms.Label()
            Me.txtCodigo = New System.Windows.Forms.TextBox()
            Me.chkAtivo = New System.Windows.Forms.CheckBox()
            Me.lblMaterial = New System.Windows.Forms.Label()
            Me.txtCodigoAlmox = New System.Windows.Forms.TextBox()
            Me.btPesqAlmox = New System.Windows.Forms.Button()
            Me.txtDescricaoAlmox = New System.Windows.Forms.TextBox()
            Me.lblFormacao = New System.Windows.Forms.Label()
            Me.cmbFormacao = New System.Windows.Forms.ComboBox()
            Me.lblTipoLigacao = New System.Windows.Forms.Label()
            Me.cmbTipoLigacao = New System.Windows.Forms.ComboBox()
            Me.lblFases = New System.Windows.Forms.Label()
            Me.chkFaseA = New System.Windows.Forms.CheckBox()
            Me.chkFaseB = New System.Windows.Forms.CheckBox()
            Me.chkFaseC = New System.Windows.Forms.CheckBox()
            Me.chkFaseN = New System.Windows.Forms.CheckBox()
            Me.grpRamais = New System.Windows.Forms.GroupBox()
            Me.lblPesquisa = New System.Windows.Forms.Label()
            Me.txtPesquisa = New System.Windows.Forms.TextBox()
            Me.lvRamais = New System.Windows.Forms.ListView()
            Me.colCodigo = New System.Windows.Forms.ColumnHeader()
            Me.colMaterial = New System.Windows.Forms.ColumnHeader()
            Me.colFases = New System.Windows.Forms.ColumnHeader()
            Me.colTipoLigacao = New System.Windows.Forms.ColumnHeader()
            Me.colFormacao = New System.Windows.Forms.ColumnHeader()
            Me.colSituacao = New System.Windows.Forms.ColumnHeader()
            Me.colAtivo = New System.Windows.Forms.ColumnHeader()
            Me.ToolStrip1.SuspendLayout()
            Me.grpRamal.SuspendLayout()
            Me.grpRamais.SuspendLayout()
            Me.SuspendLayout()
            '
            'ToolStrip1
            '
            Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btNovo, Me.btSalvar, Me.btSelecionar, Me.btFechar})
            Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
            Me.ToolStrip1.Name = "ToolStrip1"
            Me.ToolStrip1.Size = New System.Drawing.Size(684, 54)
            Me.ToolStrip1.TabIndex = 0
            Me.ToolStrip1.Text = "ToolStrip1"
            '
            'btNovo
            '
            Me.btNovo.Image = Global.MelreLia.My.Resources.Resources.add
            Me.btNovo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
            Me.btNovo.ImageTransparentColor = System.Drawing.Color.Magenta
            Me.btNovo.Name = "btNovo"
            Me.btNovo.Size = New System.Drawing.Size(40, 51)
            Me.btNovo.Text = "&Novo"
            Me.btNovo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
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
            'btSelecionar
            '
            Me.btSelecionar.Image = Global.MelreLia.My.Resources.Resources.ok
            Me.btSelecionar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
            Me.btSelecionar.ImageTransparentColor = System.Drawing.Color.Magenta
            Me.btSelecionar.Name = "btSelecionar"
            Me.btSelecionar.Size = New System.Drawing.Size(62, 51)
            Me.btSelecionar.Text = "S&elecionar"
            Me.btSelecionar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
            Me.btSelecionar.Visible = False
            '
            'btFechar
            '
            Me.btFechar.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
            Me.btFechar.Image = Global.MelreLia.My.Resources.Resources.home
            Me.btFechar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
            Me.btFechar.ImageTransparentColor = System.Drawing.Color.Magenta
            Me.btFechar.Name = "btFechar"
            Me.btFechar.Size = New System.Drawing.Size(44, 51)
            Me.btFechar.Text = "&Fechar"
            Me.btFechar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
            '
            'grpRamal
            '
            Me.grpRamal.Controls.Add(Me.lblCodigo)
            Me.grpRamal.Controls.Add(Me.txtCodigo)
            Me.grpRamal.Controls.Add(Me.chkAtivo)
            Me.grpRamal.Controls.Add(Me.lblMaterial)
            Me.grpRamal.Controls.Add(Me.txtCodigoAlmox)
            Me.grpRamal.Controls.Add(Me.btPesqAlmox)
            Me.grpRamal.Controls.Add(Me.txtDescricaoAlmox)
            Me.grpRamal.Controls.Add(Me.lblFormacao)
            Me.grpRamal.Controls.Add(Me.cmbFormacao)
            Me.grpRamal.Controls.Add(Me.lblTipoLigacao)
            Me.grpRamal.Controls.Add(Me.cmbTipoLigacao)
            Me.grpRamal.Controls.Add(Me.lblFases)
            Me.grpRamal.Controls.Add(Me.chkFaseA)
            Me.grpRamal.Controls.Add(Me.chkFaseB)
            Me.grpRamal.Controls.Add(Me.chkFaseC)
            Me.grpRamal.Controls.Add(Me.chkFaseN)
            Me.grpRamal.Location = New System.Drawing.Point(12, 60)
            Me.grpRamal.Name = "grpRamal"
            Me.grpRamal.Size = New System.Drawing.Size(660, 150)
            Me.grpRamal.TabIndex = 1
            Me.grpRamal.TabStop = False
            Me.grpRamal.Text = "Ramal"
            '
            'lblCodigo
            '
            Me.lblCodigo.AutoSize = True
            Me.lblCodigo.Location = New System.Drawing.Point(12, 25)
            Me.lblCodigo.Name = "lblCodigo"
            Me.lblCodigo.Size = New System.Drawing.Size(49, 15)
            Me.lblCodigo.TabIndex = 0
            Me.lblCodigo.Text = "Código:"
            '
            'txtCodigo
            '
            Me.txtCodigo.Location = New System.Drawing.Point(120, 22)
            Me.txtCodigo.Name = "txtCodigo"
            Me.txtCodigo.ReadOnly = True
            Me.txtCodigo.Size = New System.Drawing.Size(80, 23)
            Me.txtCodigo.TabIndex = 1
            Me.txtCodigo.TabStop = False
            '
            'chkAtivo
            '
            Me.chkAtivo.AutoSize = True
            Me.chkAtivo.Checked = True
            Me.chkAtivo.CheckState = System.Windows.Forms.CheckState.Checked
            Me.chkAtivo.Location = New System.Drawing.Point(220, 24)
            Me.chkAtivo.Name = "chkAtivo"
            Me.chkAtivo.Size = New System.Drawing.Size(54, 19)
            Me.chkAtivo.TabIndex = 2
            Me.chkAtivo.Text = "Ativo"
            Me.chkAtivo.UseVisualStyleBackColor = True
            '
            'lblMaterial
            '
            Me.lblMaterial.AutoSize = True
            Me.lblMaterial.Location = New System.Drawing.Point(12, 55)
            Me.lblMaterial.Name = "lblMaterial"
            Me.lblMaterial.Size = New System.Drawing.Size(94, 15)
            Me.lblMaterial.TabIndex = 3
            Me.lblMaterial.Text = "Material Almox:"
            '
            'txtCodigoAlmox
            '
            Me.txtCodigoAlmox.Location = New System.Drawing.Point(120, 52)
            Me.txtCodigoAlmox.Name = "txtCodigoAlmox"
            Me.txtCodigoAlmox.Size = New System.Drawing.Size(80, 23)
            Me.txtCodigoAlmox.TabIndex = 4
            '
            'btPesqAlmox
            '
            Me.btPesqAlmox.Image = Global.MelreLia.My.Resources.Resources.search1
            Me.btPesqAlmox.Location = New System.Drawing.Point(204, 51)
            Me.btPesqAlmox.Name = "btPesqAlmox"
            Me.btPesqAlmox.Size = New System.Drawing.Size(24, 25)
            Me.btPesqAlmox.TabIndex = 5
            Me.btPesqAlmox.UseVisualStyleBackColor = True
            '
            'txtDescricaoAlmox
            '
            Me.txtDescricaoAlmox.Location = New System.Drawing.Point(232, 52)
            Me.txtDescricaoAlmox.Name = "txtDescricaoAlmox"
            Me.txtDescricaoAlmox.ReadOnly = True
            Me.txtDescricaoAlmox.Size = New System.Drawing.Size(415, 23)
            Me.txtDescricaoAlmox.TabIndex = 6
            Me.txtDescricaoAlmox.TabStop = False
            '
            'lblFormacao
            '
            Me.lblFormacao.AutoSize = True
            Me.lblFormacao.Location = New System.Drawing.Point(12, 85)
            Me.lblFormacao.Name = "lblFormacao"
            Me.lblFormacao.Size = New System.Drawing.Size(63, 15)
            Me.lblFormacao.TabIndex = 7
            Me.lblFormacao.Text = "Formação:"
            '
            'cmbFormacao
            '
            Me.cmbFormacao.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Me.cmbFormacao.Location = New System.Drawing.Point(120, 82)
            Me.cmbFormacao.Name = "cmbFormacao"
            Me.cmbFormacao.Size = New System.Drawing.Size(527, 23)
            Me.cmbFormacao.TabIndex = 8
            '
            'lblTipoLigacao
            '
            Me.lblTipoLigacao.AutoSize = True
            Me.lblTipoLigacao.Location = New System.Drawing.Point(12, 116)
            Me.lblTipoLigacao.Name = "lblTipoLigacao"
            Me.lblTipoLigacao.Size = New System.Drawing.Size(94, 15)
            Me.lblTipoLigacao.TabIndex = 9
            Me.lblTipoLigacao.Text = "Tipo de Ligação:"
            '
            'cmbTipoLigacao
            '
            Me.cmbTipoLigacao.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Me.cmbTipoLigacao.Items.AddRange(New Object() {"Aérea", "Subterrânea"})
            Me.cmbTipoLigacao.Location = New System.Drawing.Point(120, 113)
            Me.cmbTipoLigacao.Name = "cmbTipoLigacao"
            Me.cmbTipoLigacao.Size = New System.Drawing.Size(150, 23)
            Me.cmbTipoLigacao.TabIndex = 10
            '
            'lblFases
            '
            Me.lblFases.AutoSize = True
            Me.lblFases.Location = New System.Drawing.Point(330, 116)
            Me.lblFases.Name = "lblFases"
            Me.lblFases.Size = New System.Drawing.Size(39, 15)
            Me.lblFases.TabIndex = 11
            Me.lblFases.Text = "Fases:"
            '
            'chkFaseA
            '
            Me.chkFaseA.AutoSize = True
            Me.chkFaseA.Location = New System.Drawing.Point(380, 115)
            Me.chkFaseA.Name = "chkFaseA"
            Me.chkFaseA.Size = New System.Drawing.Size(34, 19)
            Me.chkFaseA.TabIndex = 12
            Me.chkFaseA.Text = "A"
            Me.chkFaseA.UseVisualStyleBackColor = True
            '
            'chkFaseB
            '
            Me.chkFaseB.AutoSize = True
            Me.chkFaseB.Location = New System.Drawing.Point(425, 115)
            Me.chkFaseB.Name = "chkFaseB"
            Me.chkFaseB.Size = New System.Drawing.Size(33, 19)
            Me.chkFaseB.TabIndex = 13
            Me.chkFaseB.Text = "B"
            Me.chkFaseB.UseVisualStyleBackColor = True
            '
            'chkFaseC
            '
            Me.chkFaseC.AutoSize = True
            Me.chkFaseC.Location = New System.Drawing.Point(470, 115)
            Me.chkFaseC.Name = "chkFaseC"
            Me.chkFaseC.Size = New System.Drawing.Size(34, 19)
            Me.chkFaseC.TabIndex = 14
            Me.chkFaseC.Text = "C"
            Me.chkFaseC.UseVisualStyleBackColor = True
            '
            'chkFaseN
            '
            Me.chkFaseN.AutoSize = True
            Me.chkFaseN.Location = New System.Drawing.Point(515, 115)
            Me.chkFaseN.Name = "chkFaseN"
            Me.chkFaseN.Size = New System.Drawing.Size(35, 19)
            Me.chkFaseN.TabIndex = 15
            Me.chkFaseN.Text = "N"
            Me.chkFaseN.UseVisualStyleBackColor = True
            '
            'grpRamais
            '
            Me.grpRamais.Controls.Add(Me.lblPesquisa)
            Me.grpRamais.Controls.Add(Me.txtPesquisa)
            Me.grpRamais.Controls.Add(Me.lvRamais)
            Me.grpRamais.Location = New System.Drawing.Point(12, 216)
            Me.grpRamais.Name = "grpRamais"
            Me.grpRamais.Size = New System.Drawing.Size(660, 262)
            Me.grpRamais.TabIndex = 2
            Me.grpRamais.TabStop = False
            Me.grpRamais.Text = "Ramais cadastrados"
            '
            'lblPesquisa
            '
            Me.lblPesquisa.AutoSize = True
            Me.lblPesquisa.Location = New System.Drawing.Point(12, 25)
            Me.lblPesquisa.Name = "lblPesquisa"
            Me.lblPesquisa.Size = New System.Drawing.Size(60, 15)
            Me.lblPesquisa.TabIndex = 0
            Me.lblPesquisa.Text = "Pesquisar:"
            '
            'txtPesquisa
            '
            Me.txtPesquisa.Location = New System.Drawing.Point(120, 22)
            Me.txtPesquisa.Name = "txtPesquisa"
            Me.txtPesquisa.Size = New System.Drawing.Size(300, 23)
            Me.txtPesquisa.TabIndex = 1
            '
            'lvRamais
            '
            Me.lvRamais.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colCodigo, Me.colMaterial, Me.colFases, Me.colTipoLigacao, Me.colFormacao, Me.colSituacao, Me.colAtivo})
            Me.lvRamais.FullRowSelect = True
            Me.lvRamais.GridLines = True
            Me.lvRamais.HideSelection = False
            Me.lvRamais.Location = New System.Drawing.Point(12, 52)
            Me.lvRamais.MultiSelect = False
            Me.lvRamais.Name = "lvRamais"
            Me.lvRamais.Size = New System.Drawing.Size(636, 198)
            Me.lvRamais.TabIndex = 2
            Me.lvRamais.UseCompatibleStateImageBehavior = False
            Me.lvRamais.View = System.Windows.Forms.View.Details
            '
            'colCodigo
            '
            Me.colCodigo.Text = "Código"
            Me.colCodigo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
            Me.colCodigo.Width = 60
            '
            'colMaterial
            '
            Me.colMaterial.Text = "Material Almox"
            Me.colMaterial.Width = 200
            '
            'colFases
            '
            Me.colFases.Text = "Fases"
            Me.colFases.Width = 50
            '
            'colTipoLigacao
            '
            Me.colTipoLigacao.Text = "Tipo Ligação"
            Me.colTipoLigacao.Width = 85
            '
            'colFormacao
            '
            Me.colFormacao.Text = "Formação"
            Me.colFormacao.Width = 120
            '
            'colSituacao
            '
            Me.colSituacao.Text = "Situação"
            Me.colSituacao.Width = 60
            '
            'colAtivo
            '
            Me.colAtivo.Text = "Ativo"
            Me.colAtivo.Width = 45
            '
            'frmCadastroRamal
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.ClientSize = New System.Drawing.Size(684, 490)
            Me.Controls.Add(Me.grpRamais)
            Me.Controls.Add(Me.grpRamal)
            Me.Controls.Add(Me.ToolStrip1)
            Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
            Me.KeyPreview = True
            Me.MaximizeBox = False
            Me.Name = "frmCadastroRamal"
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
            Me.Text = "Cadastro de Ramal"
            Me.ToolStrip1.ResumeLayout(False)
            Me.ToolStrip1.PerformLayout()
            Me.grpRamal.ResumeLayout(False)
            Me.grpRamal.PerformLayout()
            Me.grpRamais.ResumeLayout(False)
            Me.grpRamais.PerformLayout()
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub
        Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
        Friend WithEvents btNovo As System.Windows.Forms.ToolStripButton
        Friend WithEvents btSalvar As System.Windows.Forms.ToolStripButton
        Friend WithEvents btSelecionar As System.Windows.Forms.ToolStripButton
        Friend WithEvents btFechar As System.Windows.Forms.ToolStripButton
        Friend WithEvents grpRamal As System.Windows.Forms.GroupBox
        Friend WithEvents lblCodigo As System.Windows.Forms.Label
        Friend WithEvents txtCodigo As System.Windows.Forms.TextBox
        Friend WithEvents chkAtivo As System.Windows.Forms.CheckBox
        Friend WithEvents lblMaterial As System.Windows.Forms.Label
        Friend WithEvents txtCodigoAlmox As System.Windows.Forms.TextBox
        Friend WithEvents btPesqAlmox As System.Windows.Forms.Button
        Friend WithEvents txtDescricaoAlmox As System.Windows.Forms.TextBox
        Friend WithEvents lblFormacao As System.Windows.Forms.Label
        Friend WithEvents cmbFormacao As System.Windows.Forms.ComboBox
        Friend WithEvents lblTipoLigacao As System.Windows.Forms.Label
        Friend WithEvents cmbTipoLigacao As System.Windows.Forms.ComboBox
        Friend WithEvents lblFases As System.Windows.Forms.Label
        Friend WithEvents chkFaseA As System.Windows.Forms.CheckBox
        Friend WithEvents chkFaseB As System.Windows.Forms.CheckBox
        Friend WithEvents chkFaseC As System.Windows.Forms.CheckBox
        Friend WithEvents chkFaseN As System.Windows.Forms.CheckBox
        Friend WithEvents grpRamais As System.Windows.Forms.GroupBox
        Friend WithEvents lblPesquisa As System.Windows.Forms.Label
        Friend WithEvents txtPesquisa As System.Windows.Forms.TextBox
        Friend WithEvents lvRamais As System.Windows.Forms.ListView
        Friend WithEvents colCodigo As System.Windows.Forms.ColumnHeader
        Friend WithEvents colMaterial As System.Windows.Forms.ColumnHeader
        Friend WithEvents colFases As System.Windows.Forms.ColumnHeader
        Friend WithEvents colTipoLigacao As System.Windows.Forms.ColumnHeader
        Friend WithEvents colFormacao As System.Windows.Forms.ColumnHeader
        Friend WithEvents colSituacao As System.Windows.Forms.ColumnHeader
        Friend WithEvents colAtivo As System.Windows.Forms.ColumnHeader

    End Class

End Namespace
