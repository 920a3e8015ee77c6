Namespace Global.Apoio.UI

    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class frmRelErro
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
            Me.btPesquisar = New System.Windows.Forms.ToolStripButton()
            Me.btFechar = New System.Windows.Forms.ToolStripButton()
            Me.gbPeriodo = New System.Windows.Forms.GroupBox()
            Me.labelInicial = New System.Windows.Forms.Label()
            Me.dtpInicial = New System.Windows.Forms.DateTimePicker()
            Me.labelFinal = New System.Windows.Forms.Label()
            Me.dtpFinal = New System.Windows.Forms.DateTimePicker()
            Me.lvErros = New System.Windows.Forms.ListView()
            Me.colDataHora = New System.Windows.Forms.ColumnHeader()
            Me.colUsuario = New System.Windows.Forms.ColumnHeader()
            Me.colMensagem = New System.Windows.Forms.ColumnHeader()
            Me.txtDetalhe = New System.Windows.Forms.TextBox()
            Me.ToolStrip1.SuspendLayout()
            Me.gbPeriodo.SuspendLayout()
            Me.SuspendLayout()
            '
            'ToolStrip1
            '
            Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btPesquisar, Me.btFechar})
            Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
            Me.ToolStrip1.Name = "ToolStrip1"
            Me.ToolStrip1.Size = New System.Drawing.Size(784, 54)
            Me.ToolStrip1.TabIndex = 0
            Me.ToolStrip1.Text = "ToolStrip1"
            '
            'btPesquisar
            '
            Me.btPesquisar.Image = Global.MelreLia.My.Resources.Resources.search
            Me.btPesquisar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
            Me.btPesquisar.ImageTransparentColor = System.Drawing.Color.Magenta
            Me.btPesquisar.Name = "btPesquisar"
            Me.btPesquisar.Size = New System.Drawing.Size(61, 51)
            Me.btPesquisar.Text = "&Pesquisar"
            Me.btPesquisar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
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
            'gbPeriodo
            '
            Me.gbPeriodo.Controls.Add(Me.labelInicial)
            Me.gbPeriodo.Controls.Add(Me.dtpInicial)
            Me.gbPeriodo.Controls.Add(Me.labelFinal)
            Me.gbPeriodo.Controls.Add(Me.dtpFinal)
            Me.gbPeriodo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.gbPeriodo.Location = New System.Drawing.Point(12, 57)
            Me.gbPeriodo.Name = "gbPeriodo"
            Me.gbPeriodo.Size = New System.Drawing.Size(760, 55)
            Me.gbPeriodo.TabIndex = 1
            Me.gbPeriodo.TabStop = False
            Me.gbPeriodo.Text = "Período"
            '
            'labelInicial
            '
            Me.labelInicial.AutoSize = True
            Me.labelInicial.Location = New System.Drawing.Point(6, 25)
            Me.labelInicial.Name = "labelInicial"
            Me.labelInicial.Size = New System.Drawing.Size(22, 15)
            Me.labelInicial.TabIndex = 0
            Me.labelInicial.Text = "De:"
            '
            'dtpInicial
            '
            Me.dtpInicial.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.dtpInicial.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
            Me.dtpInicial.Location = New System.Drawing.Point(40, 21)
            Me.dtpInicial.Name = "dtpInicial"
            Me.dtpInicial.Size = New System.Drawing.Size(110, 23)
            Me.dtpInicial.TabIndex = 1
            '
            'labelFinal
            '
            Me.labelFinal.AutoSize = True
            Me.labelFinal.Location = New System.Drawing.Point(165, 25)
            Me.labelFinal.Name = "labelFinal"
            Me.labelFinal.Size = New System.Drawing.Size(25, 15)
            Me.labelFinal.TabIndex = 2
            Me.labelFinal.Text = "Até:"
            '
            'dtpFinal
            '
            Me.dtpFinal.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.dtpFinal.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
            Me.dtpFinal.Location = New System.Drawing.Point(200, 21)
            Me.dtpFinal.Name = "dtpFinal"
            Me.dtpFinal.Size = New System.Drawing.Size(110, 23)
            Me.dtpFinal.TabIndex = 3
            '
            'lvErros
            '
            Me.lvErros.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colDataHora, Me.colUsuario, Me.colMensagem})
            Me.lvErros.FullRowSelect = True
            Me.lvErros.GridLines = True
            Me.lvErros.HideSelection = False
            Me.lvErros.Location = New System.Drawing.Point(12, 118)
            Me.lvErros.MultiSelect = False
            Me.lvErros.Name = "lvErros"
            Me.lvErros.Size = New System.Drawing.Size(760, 300)
            Me.lvErros.TabIndex = 2
            Me.lvErros.UseCompatibleStateImageBehavior = False
            Me.lvErros.View = System.Windows.Forms.View.Details
            '
            'colDataHora
            '
            Me.colDataHora.Text = "Data/Hora"
            Me.colDataHora.Width = 130
            '
            'colUsuario
            '
            Me.colUsuario.Text = "Usuário"
            Me.colUsuario.Width = 150
            '
            'colMensagem
            '
            Me.colMensagem.Text = "Mensagem"
            Me.colMensagem.Width = 455
            '
            'txtDetalhe
            '
            Me.txtDetalhe.Location = New System.Drawing.Point(12, 424)
            Me.txtDetalhe.Multiline = True
            Me.txtDetalhe.Name = "txtDetalhe"
            Me.txtDetalhe.ReadOnly = True
            Me.txtDetalhe.ScrollBars = System.Windows.Forms.ScrollBars.Both
            Me.txtDetalhe.Size = New System.Drawing.Size(760, 125)
            Me.txtDetalhe.TabIndex = 3
            Me.txtDetalhe.WordWrap = False
            '
            'frmRelErro
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.ClientSize = New System.Drawing.Size(784, 561)
            Me.Controls.Add(Me.txtDetalhe)
            Me.Controls.Add(Me.lvErros)
            Me.Controls.Add(Me.gbPeriodo)
            Me.Controls.Add(Me.ToolStrip1)
            Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
            Me.MaximizeBox = False
            Me.Name = "frmRelErro"
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
            Me.Text = "Rastreamento de Erros"
            Me.ToolStrip1.ResumeLayout(False)
            Me.ToolStrip1.PerformLayout()
            Me.gbPeriodo.ResumeLayout(False)
            Me.gbPeriodo.PerformLayout()
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub
        Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
        Friend WithEvents btPesquisar As System.Windows.Forms.ToolStripButton
        Friend WithEvents btFechar As System.Windows.Forms.ToolStripButton
        Friend WithEvents gbPeriodo As System.Windows.Forms.GroupBox
        Friend WithEvents labelInicial As System.Windows.Forms.Label
        Friend WithEvents dtpInicial As System.Windows.Forms.DateTimePicker
        Friend WithEvents labelFinal As System.Windows.Forms.Label
        Friend WithEvents dtpFinal As System.Windows.Forms.DateTimePicker
        Friend WithEvents lvErros As System.Windows.Forms.ListView
        Friend WithEvents colDataHora As System.Windows.Forms.ColumnHeader
        Friend WithEvents colUsuario As System.Windows.Forms.ColumnHeader
        Friend WithEvents colMensagem As System.Windows.Forms.ColumnHeader
        Friend WithEvents txtDetalhe As System.Windows.Forms.TextBox

    End Class

End Namespace
