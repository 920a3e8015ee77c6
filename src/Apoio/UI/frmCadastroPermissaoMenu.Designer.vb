Namespace Global.Apoio.UI

    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class frmCadastroPermissaoMenu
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
            Me.btFechar = New System.Windows.Forms.ToolStripButton()
            Me.gbPerfil = New System.Windows.Forms.GroupBox()
            Me.labelPerfil = New System.Windows.Forms.Label()
            Me.cmbPerfil = New System.Windows.Forms.ComboBox()
            Me.labelDescricao = New System.Windows.Forms.Label()
            Me.txtDescricao = New System.Windows.Forms.TextBox()
            Me.gbMenus = New System.Windows.Forms.GroupBox()
            Me.tvMenus = New System.Windows.Forms.TreeView()
            Me.ToolStrip1.SuspendLayout()
            Me.gbPerfil.SuspendLayout()
            Me.gbMenus.SuspendLayout()
            Me.SuspendLayout()
            '
            'ToolStrip1
            '
            Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btNovo, Me.btSalvar, Me.btFechar})
            Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
            Me.ToolStrip1.Name = "ToolStrip1"
            Me.ToolStrip1.Size = New System.Drawing.Size(484, 54)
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
            'btFechar
            '
            Me.btFechar.Image = Global.MelreLia.My.Resources.Resources.home
            Me.btFechar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
            Me.btFechar.ImageTransparentColor = System.Drawing.Color.Magenta
            Me.btFechar.Name = "btFechar"
            Me.btFechar.Size = New System.Drawing.Size(46, 51)
            Me.btFechar.Text = "&Fechar"
            Me.btFechar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
            '
            'gbPerfil
            '
            Me.gbPerfil.Controls.Add(Me.labelPerfil)
            Me.gbPerfil.Controls.Add(Me.cmbPerfil)
            Me.gbPerfil.Controls.Add(Me.labelDescricao)
            Me.gbPerfil.Controls.Add(Me.txtDescricao)
            Me.gbPerfil.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.gbPerfil.Location = New System.Drawing.Point(12, 57)
            Me.gbPerfil.Name = "gbPerfil"
            Me.gbPerfil.Size = New System.Drawing.Size(460, 85)
            Me.gbPerfil.TabIndex = 1
            Me.gbPerfil.TabStop = False
            Me.gbPerfil.Text = "Perfil"
            '
            'labelPerfil
            '
            Me.labelPerfil.AutoSize = True
            Me.labelPerfil.Location = New System.Drawing.Point(6, 25)
            Me.labelPerfil.Name = "labelPerfil"
            Me.labelPerfil.Size = New System.Drawing.Size(37, 15)
            Me.labelPerfil.TabIndex = 0
            Me.labelPerfil.Text = "Perfil:"
            '
            'cmbPerfil
            '
            Me.cmbPerfil.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Me.cmbPerfil.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.cmbPerfil.FormattingEnabled = True
            Me.cmbPerfil.Location = New System.Drawing.Point(80, 22)
            Me.cmbPerfil.Name = "cmbPerfil"
            Me.cmbPerfil.Size = New System.Drawing.Size(374, 23)
            Me.cmbPerfil.TabIndex = 1
            '
            'labelDescricao
            '
            Me.labelDescricao.AutoSize = True
            Me.labelDescricao.Location = New System.Drawing.Point(6, 54)
            Me.labelDescricao.Name = "labelDescricao"
            Me.labelDescricao.Size = New System.Drawing.Size(64, 15)
            Me.labelDescricao.TabIndex = 2
            Me.labelDescricao.Text = "Descrição:"
            '
            'txtDescricao
            '
            Me.txtDescricao.AccessibleDescription = "Descrição"
            Me.txtDescricao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.txtDescricao.Location = New System.Drawing.Point(80, 51)
            Me.txtDescricao.Name = "txtDescricao"
            Me.txtDescricao.Size = New System.Drawing.Size(374, 23)
            Me.txtDescricao.TabIndex = 3
            '
            'gbMenus
            '
            Me.gbMenus.Controls.Add(Me.tvMenus)
            Me.gbMenus.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.gbMenus.Location = New System.Drawing.Point(12, 148)
            Me.gbMenus.Name = "gbMenus"
            Me.gbMenus.Size = New System.Drawing.Size(460, 401)
            Me.gbMenus.TabIndex = 2
            Me.gbMenus.TabStop = False
            Me.gbMenus.Text = "Itens do menu habilitados"
            '
            'tvMenus
            '
            Me.tvMenus.CheckBoxes = True
            Me.tvMenus.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.tvMenus.Location = New System.Drawing.Point(6, 22)
            Me.tvMenus.Name = "tvMenus"
            Me.tvMenus.Size = New System.Drawing.Size(448, 373)
            Me.tvMenus.TabIndex = 0
            '
            'frmCadastroPermissaoMenu
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.ClientSize = New System.Drawing.Size(484, 561)
            Me.Controls.Add(Me.gbMenus)
            Me.Controls.Add(Me.gbPerfil)
            Me.Controls.Add(Me.ToolStrip1)
            Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
            Me.MaximizeBox = False
            Me.Name = "frmCadastroPermissaoMenu"
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
            Me.Text = "Permissões dos Menus"
            Me.ToolStrip1.ResumeLayout(False)
            Me.ToolStrip1.PerformLayout()
            Me.gbPerfil.ResumeLayout(False)
            Me.gbPerfil.PerformLayout()
            Me.gbMenus.ResumeLayout(False)
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub
        Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
        Friend WithEvents btNovo As System.Windows.Forms.ToolStripButton
        Friend WithEvents btSalvar As System.Windows.Forms.ToolStripButton
        Friend WithEvents btFechar As System.Windows.Forms.ToolStripButton
        Friend WithEvents gbPerfil As System.Windows.Forms.GroupBox
        Friend WithEvents labelPerfil As System.Windows.Forms.Label
        Friend WithEvents cmbPerfil As System.Windows.Forms.ComboBox
        Friend WithEvents labelDescricao As System.Windows.Forms.Label
        Friend WithEvents txtDescricao As System.Windows.Forms.TextBox
        Friend WithEvents gbMenus As System.Windows.Forms.GroupBox
        Friend WithEvents tvMenus As System.Windows.Forms.TreeView

    End Class

End Namespace
