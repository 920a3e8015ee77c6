Namespace Global.Apoio.UI

    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class frmConfiguracoes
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
            Me.lvConfiguracoes = New System.Windows.Forms.ListView()
            Me.colNome = New System.Windows.Forms.ColumnHeader()
            Me.colValor = New System.Windows.Forms.ColumnHeader()
            Me.colTipo = New System.Windows.Forms.ColumnHeader()
            Me.colDescricao = New System.Windows.Forms.ColumnHeader()
            Me.gbConfiguracao = New System.Windows.Forms.GroupBox()
            Me.labelNome = New System.Windows.Forms.Label()
            Me.txtNome = New System.Windows.Forms.TextBox()
            Me.labelValor = New System.Windows.Forms.Label()
            Me.txtValor = New System.Windows.Forms.TextBox()
            Me.labelTipo = New System.Windows.Forms.Label()
            Me.txtTipo = New System.Windows.Forms.TextBox()
            Me.labelDescricao = New System.Windows.Forms.Label()
            Me.txtDescricao = New System.Windows.Forms.TextBox()
            Me.ToolStrip1.SuspendLayout()
            Me.gbConfiguracao.SuspendLayout()
            Me.SuspendLayout()
            '
            'ToolStrip1
            '
            Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btNovo, Me.btSalvar, Me.btFechar})
            Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
            Me.ToolStrip1.Name = "ToolStrip1"
            Me.ToolStrip1.Size = New System.Drawing.Size(784, 54)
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
            'lvConfiguracoes
            '
            Me.lvConfiguracoes.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colNome, Me.colValor, Me.colTipo, Me.colDescricao})
            Me.lvConfiguracoes.FullRowSelect = True
            Me.lvConfiguracoes.GridLines = True
            Me.lvConfiguracoes.HideSelection = False
            Me.lvConfiguracoes.Location = New System.Drawing.Point(12, 57)
            Me.lvConfiguracoes.MultiSelect = False
            Me.lvConfiguracoes.Name = "lvConfiguracoes"
            Me.lvConfiguracoes.Size = New System.Drawing.Size(760, 330)
            Me.lvConfiguracoes.TabIndex = 1
            Me.lvConfiguracoes.UseCompatibleStateImageBehavior = False
            Me.lvConfiguracoes.View = System.Windows.Forms.View.Details
            '
            'colNome
            '
            Me.colNome.Text = "Nome"
            Me.colNome.Width = 260
            '
            'colValor
            '
            Me.colValor.Text = "Valor"
            Me.colValor.Width = 180
            '
            'colTipo
            '
            Me.colTipo.Text = "Tipo"
            Me.colTipo.Width = 70
            '
            'colDescricao
            '
            Me.colDescricao.Text = "Descrição"
            Me.colDescricao.Width = 225
            '
            'gbConfiguracao
            '
            Me.gbConfiguracao.Controls.Add(Me.labelNome)
            Me.gbConfiguracao.Controls.Add(Me.txtNome)
            Me.gbConfiguracao.Controls.Add(Me.labelValor)
            Me.gbConfiguracao.Controls.Add(Me.txtValor)
            Me.gbConfiguracao.Controls.Add(Me.labelTipo)
            Me.gbConfiguracao.Controls.Add(Me.txtTipo)
            Me.gbConfiguracao.Controls.Add(Me.labelDescricao)
            Me.gbConfiguracao.Controls.Add(Me.txtDescricao)
            Me.gbConfiguracao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.gbConfiguracao.Location = New System.Drawing.Point(12, 393)
            Me.gbConfiguracao.Name = "gbConfiguracao"
            Me.gbConfiguracao.Size = New System.Drawing.Size(760, 156)
            Me.gbConfiguracao.TabIndex = 2
            Me.gbConfiguracao.TabStop = False
            Me.gbConfiguracao.Text = "Configuração"
            '
            'labelNome
            '
            Me.labelNome.AutoSize = True
            Me.labelNome.Location = New System.Drawing.Point(6, 22)
            Me.labelNome.Name = "labelNome"
            Me.labelNome.Size = New System.Drawing.Size(42, 15)
            Me.labelNome.TabIndex = 0
            Me.labelNome.Text = "Nome:"
            '
            'txtNome
            '
            Me.txtNome.AccessibleDescription = "Nome"
            Me.txtNome.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.txtNome.Location = New System.Drawing.Point(80, 19)
            Me.txtNome.MaxLength = 255
            Me.txtNome.Name = "txtNome"
            Me.txtNome.Size = New System.Drawing.Size(450, 23)
            Me.txtNome.TabIndex = 1
            '
            'labelValor
            '
            Me.labelValor.AutoSize = True
            Me.labelValor.Location = New System.Drawing.Point(6, 51)
            Me.labelValor.Name = "labelValor"
            Me.labelValor.Size = New System.Drawing.Size(38, 15)
            Me.labelValor.TabIndex = 2
            Me.labelValor.Text = "Valor:"
            '
            'txtValor
            '
            Me.txtValor.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.txtValor.Location = New System.Drawing.Point(80, 48)
            Me.txtValor.Name = "txtValor"
            Me.txtValor.Size = New System.Drawing.Size(450, 23)
            Me.txtValor.TabIndex = 3
            '
            'labelTipo
            '
            Me.labelTipo.AutoSize = True
            Me.labelTipo.Location = New System.Drawing.Point(545, 51)
            Me.labelTipo.Name = "labelTipo"
            Me.labelTipo.Size = New System.Drawing.Size(33, 15)
            Me.labelTipo.TabIndex = 4
            Me.labelTipo.Text = "Tipo:"
            '
            'txtTipo
            '
            Me.txtTipo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.txtTipo.Location = New System.Drawing.Point(584, 48)
            Me.txtTipo.MaxLength = 50
            Me.txtTipo.Name = "txtTipo"
            Me.txtTipo.Size = New System.Drawing.Size(170, 23)
            Me.txtTipo.TabIndex = 5
            '
            'labelDescricao
            '
            Me.labelDescricao.AutoSize = True
            Me.labelDescricao.Location = New System.Drawing.Point(6, 80)
            Me.labelDescricao.Name = "labelDescricao"
            Me.labelDescricao.Size = New System.Drawing.Size(64, 15)
            Me.labelDescricao.TabIndex = 6
            Me.labelDescricao.Text = "Descrição:"
            '
            'txtDescricao
            '
            Me.txtDescricao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.txtDescricao.Location = New System.Drawing.Point(80, 77)
            Me.txtDescricao.Multiline = True
            Me.txtDescricao.Name = "txtDescricao"
            Me.txtDescricao.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
            Me.txtDescricao.Size = New System.Drawing.Size(674, 70)
            Me.txtDescricao.TabIndex = 7
            '
            'frmConfiguracoes
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.ClientSize = New System.Drawing.Size(784, 561)
            Me.Controls.Add(Me.gbConfiguracao)
            Me.Controls.Add(Me.lvConfiguracoes)
            Me.Controls.Add(Me.ToolStrip1)
            Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
            Me.MaximizeBox = False
            Me.Name = "frmConfiguracoes"
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
            Me.Text = "Configurações"
            Me.ToolStrip1.ResumeLayout(False)
            Me.ToolStrip1.PerformLayout()
            Me.gbConfiguracao.ResumeLayout(False)
            Me.gbConfiguracao.PerformLayout()
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub
        Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
        Friend WithEvents btNovo As System.Windows.Forms.ToolStripButton
        Friend WithEvents btSalvar As System.Windows.Forms.ToolStripButton
        Friend WithEvents btFechar As System.Windows.Forms.ToolStripButton
        Friend WithEvents lvConfiguracoes As System.Windows.Forms.ListView
        Friend WithEvents colNome As System.Windows.Forms.ColumnHeader
        Friend WithEvents colValor As System.Windows.Forms.ColumnHeader
        Friend WithEvents colTipo As System.Windows.Forms.ColumnHeader
        Friend WithEvents colDescricao As System.Windows.Forms.ColumnHeader
        Friend WithEvents gbConfiguracao As System.Windows.Forms.GroupBox
        Friend WithEvents labelNome As System.Windows.Forms.Label
        Friend WithEvents txtNome As System.Windows.Forms.TextBox
        Friend WithEvents labelValor As System.Windows.Forms.Label
        Friend WithEvents txtValor As System.Windows.Forms.TextBox
        Friend WithEvents labelTipo As System.Windows.Forms.Label
        Friend WithEvents txtTipo As System.Windows.Forms.TextBox
        Friend WithEvents labelDescricao As System.Windows.Forms.Label
        Friend WithEvents txtDescricao As System.Windows.Forms.TextBox

    End Class

End Namespace
