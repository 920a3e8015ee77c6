<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAneelGerarAtendimentos
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAneelGerarAtendimentos))
        Me.tsMenuPrincipal = New System.Windows.Forms.ToolStrip
        Me.tsbProcessar = New System.Windows.Forms.ToolStripButton
        Me.tsbExportar = New System.Windows.Forms.ToolStripButton
        Me.separador1 = New System.Windows.Forms.ToolStripSeparator
        Me.btFechar = New System.Windows.Forms.ToolStripButton
        Me.gbData = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.dtpAnoFim = New System.Windows.Forms.DateTimePicker
        Me.dtpAnoIni = New System.Windows.Forms.DateTimePicker
        Me.chkDanoEletrico = New System.Windows.Forms.CheckBox
        Me.txtNumCol = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.dtpMesAno = New System.Windows.Forms.DateTimePicker
        Me.Label1 = New System.Windows.Forms.Label
        Me.sfd = New System.Windows.Forms.FolderBrowserDialog
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.pgb = New System.Windows.Forms.ToolStripProgressBar
        Me.tsslblPerc = New System.Windows.Forms.ToolStripStatusLabel
        Me.tsslblInfo = New System.Windows.Forms.ToolStripStatusLabel
        Me.chkQtdUcAtivas = New System.Windows.Forms.CheckBox
        Me.tsMenuPrincipal.SuspendLayout()
        Me.gbData.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'tsMenuPrincipal
        '
        Me.tsMenuPrincipal.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.tsMenuPrincipal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbProcessar, Me.tsbExportar, Me.separador1, Me.btFechar})
        Me.tsMenuPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.tsMenuPrincipal.Name = "tsMenuPrincipal"
        Me.tsMenuPrincipal.Size = New System.Drawing.Size(483, 54)
        Me.tsMenuPrincipal.TabIndex = 2
        Me.tsMenuPrincipal.Text = "ToolStrip1"
        '
        'tsbProcessar
        '
        Me.tsbProcessar.Image = My.Resources.Resources.folder_process
        Me.tsbProcessar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbProcessar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbProcessar.Name = "tsbProcessar"
        Me.tsbProcessar.Size = New System.Drawing.Size(61, 51)
        Me.tsbProcessar.Text = "P&rocessar"
        Me.tsbProcessar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbExportar
        '
        Me.tsbExportar.Image = CType(resources.GetObject("tsbExportar.Image"), System.Drawing.Image)
        Me.tsbExportar.ImageTransparentColor = System.Drawing.Color.Silver
        Me.tsbExportar.Name = "tsbExportar"
        Me.tsbExportar.Size = New System.Drawing.Size(54, 51)
        Me.tsbExportar.Text = "&Exportar"
        Me.tsbExportar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tsbExportar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'separador1
        '
        Me.separador1.Name = "separador1"
        Me.separador1.Size = New System.Drawing.Size(6, 54)
        '
        'btFechar
        '
        Me.btFechar.Image = CType(resources.GetObject("btFechar.Image"), System.Drawing.Image)
        Me.btFechar.ImageTransparentColor = System.Drawing.Color.Silver
        Me.btFechar.Name = "btFechar"
        Me.btFechar.Size = New System.Drawing.Size(46, 51)
        Me.btFechar.Text = "&Fechar"
        Me.btFechar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btFechar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'gbData
        '
        Me.gbData.Controls.Add(Me.chkQtdUcAtivas)
        Me.gbData.Controls.Add(Me.Label4)
        Me.gbData.Controls.Add(Me.Label3)
        Me.gbData.Controls.Add(Me.dtpAnoFim)
        Me.gbData.Controls.Add(Me.dtpAnoIni)
        Me.gbData.Controls.Add(Me.chkDanoEletrico)
        Me.gbData.Controls.Add(Me.txtNumCol)
        Me.gbData.Controls.Add(Me.Label2)
        Me.gbData.Controls.Add(Me.dtpMesAno)
        Me.gbData.Controls.Add(Me.Label1)
        Me.gbData.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbData.Location = New System.Drawing.Point(12, 57)
        Me.gbData.Name = "gbData"
        Me.gbData.Padding = New System.Windows.Forms.Padding(15, 3, 15, 7)
        Me.gbData.Size = New System.Drawing.Size(459, 167)
        Me.gbData.TabIndex = 6
        Me.gbData.TabStop = False
        Me.gbData.Text = "Opções"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(202, 107)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(25, 15)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Até"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(18, 107)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(106, 15)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Ano de Referência:"
        '
        'dtpAnoFim
        '
        Me.dtpAnoFim.CustomFormat = "yyyy"
        Me.dtpAnoFim.Enabled = False
        Me.dtpAnoFim.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpAnoFim.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpAnoFim.Location = New System.Drawing.Point(235, 103)
        Me.dtpAnoFim.Name = "dtpAnoFim"
        Me.dtpAnoFim.ShowUpDown = True
        Me.dtpAnoFim.Size = New System.Drawing.Size(53, 23)
        Me.dtpAnoFim.TabIndex = 11
        '
        'dtpAnoIni
        '
        Me.dtpAnoIni.CustomFormat = "yyyy"
        Me.dtpAnoIni.Enabled = False
        Me.dtpAnoIni.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpAnoIni.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpAnoIni.Location = New System.Drawing.Point(141, 103)
        Me.dtpAnoIni.Name = "dtpAnoIni"
        Me.dtpAnoIni.ShowUpDown = True
        Me.dtpAnoIni.Size = New System.Drawing.Size(53, 23)
        Me.dtpAnoIni.TabIndex = 9
        '
        'chkDanoEletrico
        '
        Me.chkDanoEletrico.AutoSize = True
        Me.chkDanoEletrico.Location = New System.Drawing.Point(21, 62)
        Me.chkDanoEletrico.Name = "chkDanoEletrico"
        Me.chkDanoEletrico.Size = New System.Drawing.Size(96, 19)
        Me.chkDanoEletrico.TabIndex = 7
        Me.chkDanoEletrico.Text = "Dano Elétrico"
        Me.chkDanoEletrico.UseVisualStyleBackColor = True
        '
        'txtNumCol
        '
        Me.txtNumCol.Location = New System.Drawing.Point(341, 22)
        Me.txtNumCol.MaxLength = 2
        Me.txtNumCol.Name = "txtNumCol"
        Me.txtNumCol.Size = New System.Drawing.Size(31, 23)
        Me.txtNumCol.TabIndex = 6
        Me.txtNumCol.Text = "24"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(247, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(89, 15)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Txt Nº Colunas:"
        '
        'dtpMesAno
        '
        Me.dtpMesAno.CustomFormat = "yyyy"
        Me.dtpMesAno.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpMesAno.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpMesAno.Location = New System.Drawing.Point(157, 22)
        Me.dtpMesAno.Name = "dtpMesAno"
        Me.dtpMesAno.ShowUpDown = True
        Me.dtpMesAno.Size = New System.Drawing.Size(53, 23)
        Me.dtpMesAno.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(18, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(106, 15)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Ano de Referência:"
        '
        'sfd
        '
        Me.sfd.Description = "Informe o caminho de exportação"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pgb, Me.tsslblPerc, Me.tsslblInfo})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 294)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(483, 25)
        Me.StatusStrip1.TabIndex = 10
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'pgb
        '
        Me.pgb.Name = "pgb"
        Me.pgb.Size = New System.Drawing.Size(105, 19)
        '
        'tsslblPerc
        '
        Me.tsslblPerc.AutoSize = False
        Me.tsslblPerc.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.tsslblPerc.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsslblPerc.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsslblPerc.Margin = New System.Windows.Forms.Padding(2, 3, 0, 2)
        Me.tsslblPerc.Name = "tsslblPerc"
        Me.tsslblPerc.Size = New System.Drawing.Size(50, 20)
        Me.tsslblPerc.Text = "100%"
        '
        'tsslblInfo
        '
        Me.tsslblInfo.AutoSize = False
        Me.tsslblInfo.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.tsslblInfo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsslblInfo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsslblInfo.Margin = New System.Windows.Forms.Padding(10, 3, 0, 2)
        Me.tsslblInfo.Name = "tsslblInfo"
        Me.tsslblInfo.Size = New System.Drawing.Size(300, 20)
        Me.tsslblInfo.Text = "Processando"
        Me.tsslblInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkQtdUcAtivas
        '
        Me.chkQtdUcAtivas.AutoSize = True
        Me.chkQtdUcAtivas.Location = New System.Drawing.Point(171, 62)
        Me.chkQtdUcAtivas.Name = "chkQtdUcAtivas"
        Me.chkQtdUcAtivas.Size = New System.Drawing.Size(83, 19)
        Me.chkQtdUcAtivas.TabIndex = 12
        Me.chkQtdUcAtivas.Text = "U.C. Ativas"
        Me.chkQtdUcAtivas.UseVisualStyleBackColor = True
        '
        'frmAneelGerarAtendimentos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(483, 319)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.gbData)
        Me.Controls.Add(Me.tsMenuPrincipal)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAneelGerarAtendimentos"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Aneel Gerar Atendimentos"
        Me.tsMenuPrincipal.ResumeLayout(False)
        Me.tsMenuPrincipal.PerformLayout()
        Me.gbData.ResumeLayout(False)
        Me.gbData.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tsMenuPrincipal As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbExportar As System.Windows.Forms.ToolStripButton
    Friend WithEvents separador1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btFechar As System.Windows.Forms.ToolStripButton
    Friend WithEvents gbData As System.Windows.Forms.GroupBox
    Friend WithEvents dtpMesAno As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents sfd As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents pgb As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents tsslblPerc As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsslblInfo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsbProcessar As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtNumCol As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dtpAnoFim As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpAnoIni As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkDanoEletrico As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chkQtdUcAtivas As System.Windows.Forms.CheckBox
End Class
