Namespace Global.Apoio.UI

    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class frmCadastroTabela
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
            Me.btExcluir = New System.Windows.Forms.ToolStripButton()
            Me.btCancelar = New System.Windows.Forms.ToolStripButton()
            Me.btFechar = New System.Windows.Forms.ToolStripButton()
            Me.pnlCampos = New System.Windows.Forms.Panel()
            Me.lvRegistros = New System.Windows.Forms.ListView()
            Me.ToolStrip1.SuspendLayout()
            Me.SuspendLayout()
            '
            'ToolStrip1
            '
            Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btNovo, Me.btSalvar, Me.btExcluir, Me.btCancelar, Me.btFechar})
            Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
            Me.ToolStrip1.Name = "ToolStrip1"
            Me.ToolStrip1.Size = New System.Drawing.Size(600, 54)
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
            'btExcluir
            '
            Me.btExcluir.Enabled = False
            Me.btExcluir.Image = Global.MelreLia.My.Resources.Resources.remove
            Me.btExcluir.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
            Me.btExcluir.ImageTransparentColor = System.Drawing.Color.Magenta
            Me.btExcluir.Name = "btExcluir"
            Me.btExcluir.Size = New System.Drawing.Size(45, 51)
            Me.btExcluir.Text = "&Excluir"
            Me.btExcluir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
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
            'pnlCampos
            '
            Me.pnlCampos.AutoScroll = True
            Me.pnlCampos.Dock = System.Windows.Forms.DockStyle.Top
            Me.pnlCampos.Location = New System.Drawing.Point(0, 54)
            Me.pnlCampos.Name = "pnlCampos"
            Me.pnlCampos.Size = New System.Drawing.Size(600, 120)
            Me.pnlCampos.TabIndex = 1
            '
            'lvRegistros
            '
            Me.lvRegistros.Dock = System.Windows.Forms.DockStyle.Fill
            Me.lvRegistros.FullRowSelect = True
            Me.lvRegistros.GridLines = True
            Me.lvRegistros.HideSelection = False
            Me.lvRegistros.Location = New System.Drawing.Point(0, 174)
            Me.lvRegistros.MultiSelect = False
            Me.lvRegistros.Name = "lvRegistros"
            Me.lvRegistros.Size = New System.Drawing.Size(600, 266)
            Me.lvRegistros.TabIndex = 2
            Me.lvRegistros.UseCompatibleStateImageBehavior = False
            Me.lvRegistros.View = System.Windows.Forms.View.Details
            '
            'frmCadastroTabela
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.ClientSize = New System.Drawing.Size(600, 440)
            Me.Controls.Add(Me.lvRegistros)
            Me.Controls.Add(Me.pnlCampos)
            Me.Controls.Add(Me.ToolStrip1)
            Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
            Me.KeyPreview = True
            Me.MaximizeBox = False
            Me.Name = "frmCadastroTabela"
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
            Me.Text = "Cadastro"
            Me.ToolStrip1.ResumeLayout(False)
            Me.ToolStrip1.PerformLayout()
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub
        Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
        Friend WithEvents btNovo As System.Windows.Forms.ToolStripButton
        Friend WithEvents btSalvar As System.Windows.Forms.ToolStripButton
        Friend WithEvents btExcluir As System.Windows.Forms.ToolStripButton
        Friend WithEvents btCancelar As System.Windows.Forms.ToolStripButton
        Friend WithEvents btFechar As System.Windows.Forms.ToolStripButton
        Friend WithEvents pnlCampos As System.Windows.Forms.Panel
        Friend WithEvents lvRegistros As System.Windows.Forms.ListView

    End Class

End Namespace
