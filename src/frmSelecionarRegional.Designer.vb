<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelecionarRegional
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSelecionarRegional))
        Dim ListViewItem1 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("")
        Dim ListViewItem2 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("")
        Dim ListViewItem3 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("")
        Dim ListViewItem4 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("")
        Dim ListViewItem5 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("")
        Dim ListViewItem6 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("")
        Dim ListViewItem7 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("")
        Dim ListViewItem8 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("")
        Me.imgListRegional = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.btSelecionar = New System.Windows.Forms.ToolStripButton
        Me.btFechar = New System.Windows.Forms.ToolStripButton
        Me.lvEmpresas = New System.Windows.Forms.ListView
        Me.imgListEmpresa = New System.Windows.Forms.ImageList(Me.components)
        Me.gbEmpresas = New System.Windows.Forms.GroupBox
        Me.ToolStrip1.SuspendLayout()
        Me.gbEmpresas.SuspendLayout()
        Me.SuspendLayout()
        '
        'imgListRegional
        '
        Me.imgListRegional.ImageStream = CType(resources.GetObject("imgListRegional.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgListRegional.TransparentColor = System.Drawing.Color.Transparent
        Me.imgListRegional.Images.SetKeyName(0, "next.png")
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btSelecionar, Me.btFechar})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(521, 54)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btSelecionar
        '
        Me.btSelecionar.AccessibleName = ""
        Me.btSelecionar.Image = My.Resources.Resources.accept
        Me.btSelecionar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btSelecionar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btSelecionar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btSelecionar.Name = "btSelecionar"
        Me.btSelecionar.Size = New System.Drawing.Size(65, 51)
        Me.btSelecionar.Text = "S&elecionar"
        Me.btSelecionar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btSelecionar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btFechar
        '
        Me.btFechar.Image = My.Resources.Resources.remove
        Me.btFechar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btFechar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btFechar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btFechar.Name = "btFechar"
        Me.btFechar.Size = New System.Drawing.Size(46, 51)
        Me.btFechar.Text = "&Fechar"
        Me.btFechar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btFechar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'lvEmpresas
        '
        Me.lvEmpresas.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lvEmpresas.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvEmpresas.HideSelection = False
        Me.lvEmpresas.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem1, ListViewItem2, ListViewItem3, ListViewItem4, ListViewItem5, ListViewItem6, ListViewItem7, ListViewItem8})
        Me.lvEmpresas.LargeImageList = Me.imgListEmpresa
        Me.lvEmpresas.Location = New System.Drawing.Point(18, 22)
        Me.lvEmpresas.MultiSelect = False
        Me.lvEmpresas.Name = "lvEmpresas"
        Me.lvEmpresas.Size = New System.Drawing.Size(461, 167)
        Me.lvEmpresas.TabIndex = 2
        Me.lvEmpresas.UseCompatibleStateImageBehavior = False
        '
        'imgListEmpresa
        '
        Me.imgListEmpresa.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.imgListEmpresa.ImageSize = New System.Drawing.Size(48, 48)
        Me.imgListEmpresa.TransparentColor = System.Drawing.Color.Transparent
        '
        'gbEmpresas
        '
        Me.gbEmpresas.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gbEmpresas.Controls.Add(Me.lvEmpresas)
        Me.gbEmpresas.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbEmpresas.Location = New System.Drawing.Point(12, 57)
        Me.gbEmpresas.Name = "gbEmpresas"
        Me.gbEmpresas.Padding = New System.Windows.Forms.Padding(15, 3, 15, 7)
        Me.gbEmpresas.Size = New System.Drawing.Size(497, 199)
        Me.gbEmpresas.TabIndex = 3
        Me.gbEmpresas.TabStop = False
        Me.gbEmpresas.Text = "Empresas"
        '
        'frmSelecionarRegional
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(521, 268)
        Me.ControlBox = False
        Me.Controls.Add(Me.gbEmpresas)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmSelecionarRegional"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Seleção de Empresa"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.gbEmpresas.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btSelecionar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btFechar As System.Windows.Forms.ToolStripButton
    Friend WithEvents lvEmpresas As System.Windows.Forms.ListView
    Friend WithEvents imgListEmpresa As System.Windows.Forms.ImageList
    Friend WithEvents imgListRegional As System.Windows.Forms.ImageList
    Friend WithEvents gbEmpresas As System.Windows.Forms.GroupBox
End Class
