Namespace Global.Medicao.UI

    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class frmImportaRamalSGD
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
            Me.btImportar = New System.Windows.Forms.ToolStripButton()
            Me.btFechar = New System.Windows.Forms.ToolStripButton()
            Me.GroupBox1 = New System.Windows.Forms.GroupBox()
            Me.lblDescricao = New System.Windows.Forms.Label()
            Me.lblArquivo = New System.Windows.Forms.Label()
            Me.txtArquivo = New System.Windows.Forms.TextBox()
            Me.btProcurarArquivo = New System.Windows.Forms.Button()
            Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
            Me.ToolStrip1.SuspendLayout()
            Me.GroupBox1.SuspendLayout()
            Me.SuspendLayout()
            '
            'ToolStrip1
            '
            Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btImportar, Me.btFechar})
            Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
            Me.ToolStrip1.Name = "ToolStrip1"
            Me.ToolStrip1.Size = New System.Drawing.Size(484, 54)
            Me.ToolStrip1.TabIndex = 0
            Me.ToolStrip1.Text = "ToolStrip1"
            '
            'btImportar
            '
            Me.btImportar.Image = Global.MelreLia.My.Resources.Resources.folder_process
            Me.btImportar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
            Me.btImportar.ImageTransparentColor = System.Drawing.Color.Magenta
            Me.btImportar.Name = "btImportar"
            Me.btImportar.Size = New System.Drawing.Size(57, 51)
            Me.btImportar.Text = "&Importar"
            Me.btImportar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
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
            'GroupBox1
            '
            Me.GroupBox1.Controls.Add(Me.lblDescricao)
            Me.GroupBox1.Controls.Add(Me.lblArquivo)
            Me.GroupBox1.Controls.Add(Me.txtArquivo)
            Me.GroupBox1.Controls.Add(Me.btProcurarArquivo)
            Me.GroupBox1.Location = New System.Drawing.Point(12, 60)
            Me.GroupBox1.Name = "GroupBox1"
            Me.GroupBox1.Size = New System.Drawing.Size(460, 110)
            Me.GroupBox1.TabIndex = 1
            Me.GroupBox1.TabStop = False
            Me.GroupBox1.Text = "Planilha do GIS"
            '
            'lblDescricao
            '
            Me.lblDescricao.Location = New System.Drawing.Point(12, 22)
            Me.lblDescricao.Name = "lblDescricao"
            Me.lblDescricao.Size = New System.Drawing.Size(436, 45)
            Me.lblDescricao.TabIndex = 0
            Me.lblDescricao.Text = "Colunas a partir da linha 2: A código do ramal, B tipo de ligação (A/S), C UC (livro e conta), D fases, E formação, F material do almoxarifado, G data do serviço."
            '
            'lblArquivo
            '
            Me.lblArquivo.AutoSize = True
            Me.lblArquivo.Location = New System.Drawing.Point(12, 77)
            Me.lblArquivo.Name = "lblArquivo"
            Me.lblArquivo.Size = New System.Drawing.Size(51, 15)
            Me.lblArquivo.TabIndex = 1
            Me.lblArquivo.Text = "Arquivo:"
            '
            'txtArquivo
            '
            Me.txtArquivo.Location = New System.Drawing.Point(69, 74)
            Me.txtArquivo.Name = "txtArquivo"
            Me.txtArquivo.Size = New System.Drawing.Size(349, 23)
            Me.txtArquivo.TabIndex = 2
            '
            'btProcurarArquivo
            '
            Me.btProcurarArquivo.Image = Global.MelreLia.My.Resources.Resources.search1
            Me.btProcurarArquivo.Location = New System.Drawing.Point(424, 73)
            Me.btProcurarArquivo.Name = "btProcurarArquivo"
            Me.btProcurarArquivo.Size = New System.Drawing.Size(24, 25)
            Me.btProcurarArquivo.TabIndex = 3
            Me.btProcurarArquivo.UseVisualStyleBackColor = True
            '
            'OpenFileDialog1
            '
            Me.OpenFileDialog1.Filter = "Planilhas do Excel (*.xls;*.xlsx)|*.xls;*.xlsx|Todos os arquivos (*.*)|*.*"
            '
            'frmImportaRamalSGD
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.ClientSize = New System.Drawing.Size(484, 182)
            Me.Controls.Add(Me.GroupBox1)
            Me.Controls.Add(Me.ToolStrip1)
            Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
            Me.KeyPreview = True
            Me.MaximizeBox = False
            Me.Name = "frmImportaRamalSGD"
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
            Me.Text = "Importação GIS"
            Me.ToolStrip1.ResumeLayout(False)
            Me.ToolStrip1.PerformLayout()
            Me.GroupBox1.ResumeLayout(False)
            Me.GroupBox1.PerformLayout()
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub
        Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
        Friend WithEvents btImportar As System.Windows.Forms.ToolStripButton
        Friend WithEvents btFechar As System.Windows.Forms.ToolStripButton
        Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
        Friend WithEvents lblDescricao As System.Windows.Forms.Label
        Friend WithEvents lblArquivo As System.Windows.Forms.Label
        Friend WithEvents txtArquivo As System.Windows.Forms.TextBox
        Friend WithEvents btProcurarArquivo As System.Windows.Forms.Button
        Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    End Class

End Namespace
