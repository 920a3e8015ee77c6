Namespace Global.Medicao.UI

    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class frmRelacionamentoRegistros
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
            Me.btFechar = New System.Windows.Forms.ToolStripButton()
            Me.grpRamal = New System.Windows.Forms.GroupBox()
            Me.lblRamal = New System.Windows.Forms.Label()
            Me.txtCodigoRamal = New System.Windows.Forms.TextBox()
            Me.btPesqRamal = New System.Windows.Forms.Button()
            Me.lblTipoLigacao = New System.Windows.Forms.Label()
            Me.txtTipoLigacao = New System.Windows.Forms.TextBox()
            Me.lblFases = New System.Windows.Forms.Label()
            Me.txtFases = New System.Windows.Forms.TextBox()
            Me.lblMaterial = New System.Windows.Forms.Label()
            Me.txtDescricaoAlmox = New System.Windows.Forms.TextBox()
            Me.grpUC = New System.Windows.Forms.GroupBox()
            Me.lblUC = New System.Windows.Forms.Label()
            Me.txtCodigoUC = New System.Windows.Forms.TextBox()
            Me.btPesqUC = New System.Windows.Forms.Button()
            Me.btIncluir = New System.Windows.Forms.Button()
            Me.btRetirar = New System.Windows.Forms.Button()
            Me.lvUC = New System.Windows.Forms.ListView()
            Me.colCodigo = New System.Windows.Forms.ColumnHeader()
            Me.colZlc = New System.Windows.Forms.ColumnHeader()
            Me.colNome = New System.Windows.Forms.ColumnHeader()
            Me.colEndereco = New System.Windows.Forms.ColumnHeader()
            Me.colRamal = New System.Windows.Forms.ColumnHeader()
            Me.ToolStrip1.SuspendLayout()
            Me.grpRamal.SuspendLayout()
            Me.grpUC.SuspendLayout()
            Me.SuspendLayout()
            '
            'ToolStrip1
            '
            Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btSalvar, Me.btFechar})
            Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
            Me.ToolStrip1.Name = "ToolStrip1"
            Me.ToolStrip1.Size = New System.Drawing.Size(584, 54)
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
            'btFechar
            '
            Me.btFechar.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
            Me.btFechar.Image = Global.MelreLia.My.Resources.Resources.home
            Me.btFechar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
            Me.btFechar.ImageTransparentColor = System.Drawing.Color.Magenta
            Me.btFechar.Name = "btFechar"
            Me.btFechar.Size = New System.Drawing.Size(46, 51)
            Me.btFechar.Text = "&Fechar"
            Me.btFechar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
            '
            'grpRamal
            '
            Me.grpRamal.Controls.Add(Me.lblRamal)
            Me.grpRamal.Controls.Add(Me.txtCodigoRamal)
            Me.grpRamal.Controls.Add(Me.btPesqRamal)
            Me.grpRamal.Controls.Add(Me.lblTipoLigacao)
            Me.grpRamal.Controls.Add(Me.txtTipoLigacao)
            Me.grpRamal.Controls.Add(Me.lblFases)
            Me.grpRamal.Controls.Add(Me.txtFases)
            Me.grpRamal.Controls.Add(Me.lblMaterial)
            Me.grpRamal.Controls.Add(Me.txtDescricaoAlmox)
            Me.grpRamal.Location = New System.Drawing.Point(12, 60)
            Me.grpRamal.Name = "grpRamal"
            Me.grpRamal.Size = New System.Drawing.Size(560, 85)
            Me.grpRamal.TabIndex = 1
            Me.grpRamal.TabStop = False
            Me.grpRamal.Text = "Ramal"
            '
            'lblRamal
            '
            Me.lblRamal.AutoSize = True
            Me.lblRamal.Location = New System.Drawing.Point(12, 25)
            Me.lblRamal.Name = "lblRamal"
            Me.lblRamal.Size = New System.Drawing.Size(49, 15)
            Me.lblRamal.TabIndex = 0
            Me.lblRamal.Text = "Código:"
            '
            'txtCodigoRamal
            '
            Me.txtCodigoRamal.Location = New System.Drawing.Point(80, 22)
            Me.txtCodigoRamal.Name = "txtCodigoRamal"
            Me.txtCodigoRamal.Size = New System.Drawing.Size(80, 23)
            Me.txtCodigoRamal.TabIndex = 1
            '
            'btPesqRamal
            '
            Me.btPesqRamal.Image = Global.MelreLia.My.Resources.Resources.search1
            Me.btPesqRamal.Location = New System.Drawing.Point(166, 21)
            Me.btPesqRamal.Name = "btPesqRamal"
            Me.btPesqRamal.Size = New System.Drawing.Size(24, 25)
            Me.btPesqRamal.TabIndex = 2
            Me.btPesqRamal.UseVisualStyleBackColor = True
            '
            'lblTipoLigacao
            '
            Me.lblTipoLigacao.AutoSize = True
            Me.lblTipoLigacao.Location = New System.Drawing.Point(204, 25)
            Me.lblTipoLigacao.Name = "lblTipoLigacao"
            Me.lblTipoLigacao.Size = New System.Drawing.Size(94, 15)
            Me.lblTipoLigacao.TabIndex = 3
            Me.lblTipoLigacao.Text = "Tipo de ligação:"
            '
            'txtTipoLigacao
            '
            Me.txtTipoLigacao.Location = New System.Drawing.Point(304, 22)
            Me.txtTipoLigacao.Name = "txtTipoLigacao"
            Me.txtTipoLigacao.ReadOnly = True
            Me.txtTipoLigacao.Size = New System.Drawing.Size(100, 23)
            Me.txtTipoLigacao.TabIndex = 4
            Me.txtTipoLigacao.TabStop = False
            '
            'lblFases
            '
            Me.lblFases.AutoSize = True
            Me.lblFases.Location = New System.Drawing.Point(416, 25)
            Me.lblFases.Name = "lblFases"
            Me.lblFases.Size = New System.Drawing.Size(38, 15)
            Me.lblFases.TabIndex = 5
            Me.lblFases.Text = "Fases:"
            '
            'txtFases
            '
            Me.txtFases.Location = New System.Drawing.Point(460, 22)
            Me.txtFases.Name = "txtFases"
            Me.txtFases.ReadOnly = True
            Me.txtFases.Size = New System.Drawing.Size(88, 23)
            Me.txtFases.TabIndex = 6
            Me.txtFases.TabStop = False
            '
            'lblMaterial
            '
            Me.lblMaterial.AutoSize = True
            Me.lblMaterial.Location = New System.Drawing.Point(12, 55)
            Me.lblMaterial.Name = "lblMaterial"
            Me.lblMaterial.Size = New System.Drawing.Size(53, 15)
            Me.lblMaterial.TabIndex = 7
            Me.lblMaterial.Text = "Material:"
            '
            'txtDescricaoAlmox
            '
            Me.txtDescricaoAlmox.Location = New System.Drawing.Point(80, 52)
            Me.txtDescricaoAlmox.Name = "txtDescricaoAlmox"
            Me.txtDescricaoAlmox.ReadOnly = True
            Me.txtDescricaoAlmox.Size = New System.Drawing.Size(468, 23)
            Me.txtDescricaoAlmox.TabIndex = 8
            Me.txtDescricaoAlmox.TabStop = False
            '
            'grpUC
            '
            Me.grpUC.Controls.Add(Me.lblUC)
            Me.grpUC.Controls.Add(Me.txtCodigoUC)
            Me.grpUC.Controls.Add(Me.btPesqUC)
            Me.grpUC.Controls.Add(Me.btIncluir)
            Me.grpUC.Controls.Add(Me.btRetirar)
            Me.grpUC.Controls.Add(Me.lvUC)
            Me.grpUC.Location = New System.Drawing.Point(12, 151)
            Me.grpUC.Name = "grpUC"
            Me.grpUC.Size = New System.Drawing.Size(560, 290)
            Me.grpUC.TabIndex = 2
            Me.grpUC.TabStop = False
            Me.grpUC.Text = "Unidades consumidoras ligadas no ramal"
            '
            'lblUC
            '
            Me.lblUC.AutoSize = True
            Me.lblUC.Location = New System.Drawing.Point(12, 25)
            Me.lblUC.Name = "lblUC"
            Me.lblUC.Size = New System.Drawing.Size(25, 15)
            Me.lblUC.TabIndex = 0
            Me.lblUC.Text = "UC:"
            '
            'txtCodigoUC
            '
            Me.txtCodigoUC.Location = New System.Drawing.Point(80, 22)
            Me.txtCodigoUC.Name = "txtCodigoUC"
            Me.txtCodigoUC.Size = New System.Drawing.Size(80, 23)
            Me.txtCodigoUC.TabIndex = 1
            '
            'btPesqUC
            '
            Me.btPesqUC.Image = Global.MelreLia.My.Resources.Resources.search1
            Me.btPesqUC.Location = New System.Drawing.Point(166, 21)
            Me.btPesqUC.Name = "btPesqUC"
            Me.btPesqUC.Size = New System.Drawing.Size(24, 25)
            Me.btPesqUC.TabIndex = 2
            Me.btPesqUC.UseVisualStyleBackColor = True
            '
            'btIncluir
            '
            Me.btIncluir.Location = New System.Drawing.Point(204, 21)
            Me.btIncluir.Name = "btIncluir"
            Me.btIncluir.Size = New System.Drawing.Size(75, 25)
            Me.btIncluir.TabIndex = 3
            Me.btIncluir.Text = "&Incluir"
            Me.btIncluir.UseVisualStyleBackColor = True
            '
            'btRetirar
            '
            Me.btRetirar.Location = New System.Drawing.Point(285, 21)
            Me.btRetirar.Name = "btRetirar"
            Me.btRetirar.Size = New System.Drawing.Size(75, 25)
            Me.btRetirar.TabIndex = 4
            Me.btRetirar.Text = "&Retirar"
            Me.btRetirar.UseVisualStyleBackColor = True
            '
            'lvUC
            '
            Me.lvUC.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colCodigo, Me.colZlc, Me.colNome, Me.colEndereco, Me.colRamal})
            Me.lvUC.FullRowSelect = True
            Me.lvUC.GridLines = True
            Me.lvUC.HideSelection = False
            Me.lvUC.Location = New System.Drawing.Point(12, 55)
            Me.lvUC.Name = "lvUC"
            Me.lvUC.Size = New System.Drawing.Size(536, 222)
            Me.lvUC.TabIndex = 5
            Me.lvUC.UseCompatibleStateImageBehavior = False
            Me.lvUC.View = System.Windows.Forms.View.Details
            '
            'colCodigo
            '
            Me.colCodigo.Text = "Código"
            Me.colCodigo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
            Me.colCodigo.Width = 60
            '
            'colZlc
            '
            Me.colZlc.Text = "ZLC"
            Me.colZlc.Width = 90
            '
            'colNome
            '
            Me.colNome.Text = "Nome"
            Me.colNome.Width = 180
            '
            'colEndereco
            '
            Me.colEndereco.Text = "Endereço"
            Me.colEndereco.Width = 130
            '
            'colRamal
            '
            Me.colRamal.Text = "Ramal"
            Me.colRamal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
            Me.colRamal.Width = 55
            '
            'frmRelacionamentoRegistros
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.ClientSize = New System.Drawing.Size(584, 453)
            Me.Controls.Add(Me.grpUC)
            Me.Controls.Add(Me.grpRamal)
            Me.Controls.Add(Me.ToolStrip1)
            Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
            Me.KeyPreview = True
            Me.MaximizeBox = False
            Me.Name = "frmRelacionamentoRegistros"
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
            Me.Text = "Relacionamento de UCs e Ramal"
            Me.ToolStrip1.ResumeLayout(False)
            Me.ToolStrip1.PerformLayout()
            Me.grpRamal.ResumeLayout(False)
            Me.grpRamal.PerformLayout()
            Me.grpUC.ResumeLayout(False)
            Me.grpUC.PerformLayout()
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub
        Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
        Friend WithEvents btSalvar As System.Windows.Forms.ToolStripButton
        Friend WithEvents btFechar As System.Windows.Forms.ToolStripButton
        Friend WithEvents grpRamal As System.Windows.Forms.GroupBox
        Friend WithEvents lblRamal As System.Windows.Forms.Label
        Friend WithEvents txtCodigoRamal As System.Windows.Forms.TextBox
        Friend WithEvents btPesqRamal As System.Windows.Forms.Button
        Friend WithEvents lblTipoLigacao As System.Windows.Forms.Label
        Friend WithEvents txtTipoLigacao As System.Windows.Forms.TextBox
        Friend WithEvents lblFases As System.Windows.Forms.Label
        Friend WithEvents txtFases As System.Windows.Forms.TextBox
        Friend WithEvents lblMaterial As System.Windows.Forms.Label
        Friend WithEvents txtDescricaoAlmox As System.Windows.Forms.TextBox
        Friend WithEvents grpUC As System.Windows.Forms.GroupBox
        Friend WithEvents lblUC As System.Windows.Forms.Label
        Friend WithEvents txtCodigoUC As System.Windows.Forms.TextBox
        Friend WithEvents btPesqUC As System.Windows.Forms.Button
        Friend WithEvents btIncluir As System.Windows.Forms.Button
        Friend WithEvents btRetirar As System.Windows.Forms.Button
        Friend WithEvents lvUC As System.Windows.Forms.ListView
        Friend WithEvents colCodigo As System.Windows.Forms.ColumnHeader
        Friend WithEvents colZlc As System.Windows.Forms.ColumnHeader
        Friend WithEvents colNome As System.Windows.Forms.ColumnHeader
        Friend WithEvents colEndereco As System.Windows.Forms.ColumnHeader
        Friend WithEvents colRamal As System.Windows.Forms.ColumnHeader
    End Class

End Namespace
