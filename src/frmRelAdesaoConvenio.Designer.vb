<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRelAdesaoConvenio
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRelAdesaoConvenio))
    Me.GroupBox1 = New System.Windows.Forms.GroupBox
    Me.cbRegistros = New System.Windows.Forms.ComboBox
    Me.Label4 = New System.Windows.Forms.Label
    Me.cbConvenio = New System.Windows.Forms.ComboBox
    Me.Label3 = New System.Windows.Forms.Label
    Me.dtpDataFinal = New Apoio.UI.DateTimePickerEx
    Me.Label2 = New System.Windows.Forms.Label
    Me.dtpDataInicial = New Apoio.UI.DateTimePickerEx
    Me.Label1 = New System.Windows.Forms.Label
    Me.GroupBox2 = New System.Windows.Forms.GroupBox
    Me.RadioButton3 = New System.Windows.Forms.RadioButton
    Me.RadioButton2 = New System.Windows.Forms.RadioButton
    Me.RadioButton1 = New System.Windows.Forms.RadioButton
    Me.tsMenuPrincipal = New Modulos.ToolStripEx
    Me.btImprimir = New System.Windows.Forms.ToolStripButton
    Me.separador1 = New System.Windows.Forms.ToolStripSeparator
    Me.btFechar = New System.Windows.Forms.ToolStripButton
    Me.GroupBox1.SuspendLayout()
    Me.GroupBox2.SuspendLayout()
    Me.tsMenuPrincipal.SuspendLayout()
    Me.SuspendLayout()
    '
    'GroupBox1
    '
    Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.GroupBox1.Controls.Add(Me.cbRegistros)
    Me.GroupBox1.Controls.Add(Me.Label4)
    Me.GroupBox1.Controls.Add(Me.cbConvenio)
    Me.GroupBox1.Controls.Add(Me.Label3)
    Me.GroupBox1.Controls.Add(Me.dtpDataFinal)
    Me.GroupBox1.Controls.Add(Me.Label2)
    Me.GroupBox1.Controls.Add(Me.dtpDataInicial)
    Me.GroupBox1.Controls.Add(Me.Label1)
    Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.GroupBox1.Location = New System.Drawing.Point(12, 57)
    Me.GroupBox1.Name = "GroupBox1"
    Me.GroupBox1.Padding = New System.Windows.Forms.Padding(15, 3, 15, 7)
    Me.GroupBox1.Size = New System.Drawing.Size(460, 113)
    Me.GroupBox1.TabIndex = 0
    Me.GroupBox1.TabStop = False
    Me.GroupBox1.Text = "Opções de Filtros"
    '
    'cbRegistros
    '
    Me.cbRegistros.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.cbRegistros.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cbRegistros.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cbRegistros.FormattingEnabled = True
    Me.cbRegistros.Items.AddRange(New Object() {"Todos", "Optantes", "Não Optantes"})
    Me.cbRegistros.Location = New System.Drawing.Point(85, 51)
    Me.cbRegistros.Name = "cbRegistros"
    Me.cbRegistros.Size = New System.Drawing.Size(357, 23)
    Me.cbRegistros.TabIndex = 3
    '
    'Label4
    '
    Me.Label4.AutoSize = True
    Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label4.Location = New System.Drawing.Point(21, 54)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(58, 15)
    Me.Label4.TabIndex = 2
    Me.Label4.Text = "Registros:"
    '
    'cbConvenio
    '
    Me.cbConvenio.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.cbConvenio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cbConvenio.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cbConvenio.FormattingEnabled = True
    Me.cbConvenio.Location = New System.Drawing.Point(85, 22)
    Me.cbConvenio.Name = "cbConvenio"
    Me.cbConvenio.Size = New System.Drawing.Size(357, 23)
    Me.cbConvenio.TabIndex = 1
    '
    'Label3
    '
    Me.Label3.AutoSize = True
    Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label3.Location = New System.Drawing.Point(18, 25)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(61, 15)
    Me.Label3.TabIndex = 0
    Me.Label3.Text = "Convênio:"
    '
    'dtpDataFinal
    '
    Me.dtpDataFinal.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.dtpDataFinal.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
    Me.dtpDataFinal.Location = New System.Drawing.Point(205, 80)
    Me.dtpDataFinal.Name = "dtpDataFinal"
    Me.dtpDataFinal.Size = New System.Drawing.Size(95, 23)
    Me.dtpDataFinal.TabIndex = 7
    '
    'Label2
    '
    Me.Label2.AutoSize = True
    Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label2.Location = New System.Drawing.Point(186, 83)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(13, 15)
    Me.Label2.TabIndex = 6
    Me.Label2.Text = "a"
    '
    'dtpDataInicial
    '
    Me.dtpDataInicial.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.dtpDataInicial.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
    Me.dtpDataInicial.Location = New System.Drawing.Point(85, 80)
    Me.dtpDataInicial.Name = "dtpDataInicial"
    Me.dtpDataInicial.Size = New System.Drawing.Size(95, 23)
    Me.dtpDataInicial.TabIndex = 5
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label1.Location = New System.Drawing.Point(28, 83)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(51, 15)
    Me.Label1.TabIndex = 4
    Me.Label1.Text = "Período:"
    '
    'GroupBox2
    '
    Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.GroupBox2.Controls.Add(Me.RadioButton3)
    Me.GroupBox2.Controls.Add(Me.RadioButton2)
    Me.GroupBox2.Controls.Add(Me.RadioButton1)
    Me.GroupBox2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.GroupBox2.Location = New System.Drawing.Point(12, 176)
    Me.GroupBox2.Name = "GroupBox2"
    Me.GroupBox2.Padding = New System.Windows.Forms.Padding(15, 3, 15, 7)
    Me.GroupBox2.Size = New System.Drawing.Size(460, 101)
    Me.GroupBox2.TabIndex = 1
    Me.GroupBox2.TabStop = False
    Me.GroupBox2.Text = "Opções de Ordenação"
    '
    'RadioButton3
    '
    Me.RadioButton3.AutoSize = True
    Me.RadioButton3.Checked = True
    Me.RadioButton3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.RadioButton3.Location = New System.Drawing.Point(18, 72)
    Me.RadioButton3.Name = "RadioButton3"
    Me.RadioButton3.Size = New System.Drawing.Size(232, 19)
    Me.RadioButton3.TabIndex = 2
    Me.RadioButton3.TabStop = True
    Me.RadioButton3.Text = "Data de Adesão; Nome do Consumidor"
    Me.RadioButton3.UseVisualStyleBackColor = True
    '
    'RadioButton2
    '
    Me.RadioButton2.AutoSize = True
    Me.RadioButton2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.RadioButton2.Location = New System.Drawing.Point(18, 47)
    Me.RadioButton2.Name = "RadioButton2"
    Me.RadioButton2.Size = New System.Drawing.Size(75, 19)
    Me.RadioButton2.TabIndex = 1
    Me.RadioButton2.Text = "Matrícula"
    Me.RadioButton2.UseVisualStyleBackColor = True
    '
    'RadioButton1
    '
    Me.RadioButton1.AutoSize = True
    Me.RadioButton1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.RadioButton1.Location = New System.Drawing.Point(18, 22)
    Me.RadioButton1.Name = "RadioButton1"
    Me.RadioButton1.Size = New System.Drawing.Size(144, 19)
    Me.RadioButton1.TabIndex = 0
    Me.RadioButton1.Text = "Nome do Consumidor"
    Me.RadioButton1.UseVisualStyleBackColor = True
    '
    'tsMenuPrincipal
    '
    Me.tsMenuPrincipal.ImageScalingSize = New System.Drawing.Size(32, 32)
    Me.tsMenuPrincipal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btImprimir, Me.separador1, Me.btFechar})
    Me.tsMenuPrincipal.Location = New System.Drawing.Point(0, 0)
    Me.tsMenuPrincipal.Name = "tsMenuPrincipal"
    Me.tsMenuPrincipal.Size = New System.Drawing.Size(484, 54)
    Me.tsMenuPrincipal.TabIndex = 2
    Me.tsMenuPrincipal.Text = "ToolStrip1"
    '
    'btImprimir
    '
    Me.btImprimir.Image = CType(resources.GetObject("btImprimir.Image"), System.Drawing.Image)
    Me.btImprimir.ImageTransparentColor = System.Drawing.Color.Silver
    Me.btImprimir.Name = "btImprimir"
    Me.btImprimir.Size = New System.Drawing.Size(57, 51)
    Me.btImprimir.Text = "Imprimir"
    Me.btImprimir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
    Me.btImprimir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
    '
    'separador1
    '
    Me.separador1.Name = "separador1"
    Me.separador1.Size = New System.Drawing.Size(6, 54)
    '
    'btFechar
    '
    Me.btFechar.Image = Global.MelreLia.My.Resources.Resources.home
    Me.btFechar.ImageTransparentColor = System.Drawing.Color.Silver
    Me.btFechar.Name = "btFechar"
    Me.btFechar.Size = New System.Drawing.Size(46, 51)
    Me.btFechar.Text = "Fechar"
    Me.btFechar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
    Me.btFechar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
    '
    'frmRelAdesaoConvenio
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(484, 289)
    Me.Controls.Add(Me.GroupBox2)
    Me.Controls.Add(Me.GroupBox1)
    Me.Controls.Add(Me.tsMenuPrincipal)
    Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
    Me.MaximizeBox = False
    Me.Name = "frmRelAdesaoConvenio"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Relatório de Adesão de Convênios"
    Me.GroupBox1.ResumeLayout(False)
    Me.GroupBox1.PerformLayout()
    Me.GroupBox2.ResumeLayout(False)
    Me.GroupBox2.PerformLayout()
    Me.tsMenuPrincipal.ResumeLayout(False)
    Me.tsMenuPrincipal.PerformLayout()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents tsMenuPrincipal As Modulos.ToolStripEx
  Friend WithEvents btImprimir As System.Windows.Forms.ToolStripButton
  Friend WithEvents separador1 As System.Windows.Forms.ToolStripSeparator
  Friend WithEvents btFechar As System.Windows.Forms.ToolStripButton
  Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents dtpDataFinal As Apoio.UI.DateTimePickerEx
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents dtpDataInicial As Apoio.UI.DateTimePickerEx
  Friend WithEvents cbConvenio As System.Windows.Forms.ComboBox
  Friend WithEvents Label3 As System.Windows.Forms.Label
  Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
  Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
  Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
  Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
  Friend WithEvents cbRegistros As System.Windows.Forms.ComboBox
  Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
