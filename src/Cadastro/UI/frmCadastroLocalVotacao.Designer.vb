Namespace Global.Cadastro.UI

    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class frmCadastroLocalVotacao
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
            Me.gpbConsumidor = New System.Windows.Forms.GroupBox()
            Me.rbConsumidor = New System.Windows.Forms.RadioButton()
            Me.rbReclamante = New System.Windows.Forms.RadioButton()
            Me.lblCodigo = New System.Windows.Forms.Label()
            Me.txtCodigo = New System.Windows.Forms.TextBox()
            Me.txtNome = New System.Windows.Forms.TextBox()
            Me.gpbLocalVotacao = New System.Windows.Forms.GroupBox()
            Me.cmbLocalVotacao = New System.Windows.Forms.ComboBox()
            Me.ToolStrip1.SuspendLayout()
            Me.gpbConsumidor.SuspendLayout()
            Me.gpbLocalVotacao.SuspendLayout()
            Me.SuspendLayout()
            '
            'ToolStrip1
            '
            Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btSalvar, Me.btCancelar})
            Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
            Me.ToolStrip1.Name = "ToolStrip1"
            Me.ToolStrip1.Size = New System.Drawing.Size(520, 54)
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
            'gpbConsumidor
            '
            Me.gpbConsumidor.Controls.Add(Me.rbConsumidor)
            Me.gpbConsumidor.Controls.Add(Me.rbReclamante)
            Me.gpbConsumidor.Controls.Add(Me.lblCodigo)
            Me.gpbConsumidor.Controls.Add(Me.txtCodigo)
            Me.gpbConsumidor.Controls.Add(Me.txtNome)
            Me.gpbConsumidor.Location = New System.Drawing.Point(12, 60)
            Me.gpbConsumidor.Name = "gpbConsumidor"
            Me.gpbConsumidor.Size = New System.Drawing.Size(496, 85)
            Me.gpbConsumidor.TabIndex = 1
            Me.gpbConsumidor.TabStop = False
            Me.gpbConsumidor.Text = "Consumidor / Reclamante"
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
            Me.lblCodigo.Location = New System.Drawing.Point(15, 53)
            Me.lblCodigo.Name = "lblCodigo"
            Me.lblCodigo.Size = New System.Drawing.Size(49, 15)
            Me.lblCodigo.TabIndex = 2
            Me.lblCodigo.Text = "Código:"
            '
            'txtCodigo
            '
            Me.txtCodigo.AccessibleDescription = "Código"
            Me.txtCodigo.Location = New System.Drawing.Point(75, 49)
            Me.txtCodigo.Name = "txtCodigo"
            Me.txtCodigo.Size = New System.Drawing.Size(80, 23)
            Me.txtCodigo.TabIndex = 3
            '
            'txtNome
            '
            Me.txtNome.Location = New System.Drawing.Point(160, 49)
            Me.txtNome.Name = "txtNome"
            Me.txtNome.ReadOnly = True
            Me.txtNome.Size = New System.Drawing.Size(320, 23)
            Me.txtNome.TabIndex = 4
            Me.txtNome.TabStop = False
            '
            'gpbLocalVotacao
            '
            Me.gpbLocalVotacao.Controls.Add(Me.cmbLocalVotacao)
            Me.gpbLocalVotacao.Location = New System.Drawing.Point(12, 150)
            Me.gpbLocalVotacao.Name = "gpbLocalVotacao"
            Me.gpbLocalVotacao.Size = New System.Drawing.Size(496, 55)
            Me.gpbLocalVotacao.TabIndex = 2
            Me.gpbLocalVotacao.TabStop = False
            Me.gpbLocalVotacao.Text = "Local de Votação"
            '
            'cmbLocalVotacao
            '
            Me.cmbLocalVotacao.AccessibleDescription = "Local de Votação"
            Me.cmbLocalVotacao.FormattingEnabled = True
            Me.cmbLocalVotacao.Location = New System.Drawing.Point(15, 22)
            Me.cmbLocalVotacao.Name = "cmbLocalVotacao"
            Me.cmbLocalVotacao.Size = New System.Drawing.Size(465, 23)
            Me.cmbLocalVotacao.TabIndex = 0
            '
            'frmCadastroLocalVotacao
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.ClientSize = New System.Drawing.Size(520, 217)
            Me.Controls.Add(Me.gpbLocalVotacao)
            Me.Controls.Add(Me.gpbConsumidor)
            Me.Controls.Add(Me.ToolStrip1)
            Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.Name = "frmCadastroLocalVotacao"
            Me.ShowInTaskbar = False
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
            Me.Text = "Local de Votação"
            Me.ToolStrip1.ResumeLayout(False)
            Me.ToolStrip1.PerformLayout()
            Me.gpbConsumidor.ResumeLayout(False)
            Me.gpbConsumidor.PerformLayout()
            Me.gpbLocalVotacao.ResumeLayout(False)
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub
        Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
        Friend WithEvents btSalvar As System.Windows.Forms.ToolStripButton
        Friend WithEvents btCancelar As System.Windows.Forms.ToolStripButton
        Friend WithEvents gpbConsumidor As System.Windows.Forms.GroupBox
        Friend WithEvents rbConsumidor As System.Windows.Forms.RadioButton
        Friend WithEvents rbReclamante As System.Windows.Forms.RadioButton
        Friend WithEvents lblCodigo As System.Windows.Forms.Label
        Friend WithEvents txtCodigo As System.Windows.Forms.TextBox
        Friend WithEvents txtNome As System.Windows.Forms.TextBox
        Friend WithEvents gpbLocalVotacao As System.Windows.Forms.GroupBox
        Friend WithEvents cmbLocalVotacao As System.Windows.Forms.ComboBox

    End Class

End Namespace
