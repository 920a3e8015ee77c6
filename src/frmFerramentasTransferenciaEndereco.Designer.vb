<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFerramentasTransferenciaEndereco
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFerramentasTransferenciaEndereco))
        Dim ListViewGroup1 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("Endereço para Faturamento", System.Windows.Forms.HorizontalAlignment.Left)
        Dim ListViewGroup2 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("Endereço de Entrega", System.Windows.Forms.HorizontalAlignment.Left)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btLimparEnderecoOrigem = New System.Windows.Forms.Button()
        Me.btLocalizarEnderecoOrigem = New System.Windows.Forms.Button()
        Me.txtUfEnderecoOrigem = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtMunicipioEnderecoOrigem = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtCepEnderecoOrigem = New System.Windows.Forms.TextBox()
        Me.txtDistritoEnderecoOrigem = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtBairroEnderecoOrigem = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtLogradouroEnderecoOrigem = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtCodigoEnderecoOrigem = New System.Windows.Forms.TextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.btLimparEnderecoDestino = New System.Windows.Forms.Button()
        Me.btLocalizarEnderecoDestino = New System.Windows.Forms.Button()
        Me.txtUfEnderecoDestino = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtMunicipioEnderecoDestino = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtCepEnderecoDestino = New System.Windows.Forms.TextBox()
        Me.txtDistritoEnderecoDestino = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtBairroEnderecoDestino = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtLogradouroEnderecoDestino = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtCodigoEnderecoDestino = New System.Windows.Forms.TextBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.llDesmarcarTodosUC = New System.Windows.Forms.LinkLabel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.llMarcarTodosUC = New System.Windows.Forms.LinkLabel()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.llDesmarcarTodosC = New System.Windows.Forms.LinkLabel()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.llMarcarTodosC = New System.Windows.Forms.LinkLabel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.ListView2 = New System.Windows.Forms.ListView()
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btTransferir = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btFechar = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btLimparEnderecoOrigem)
        Me.GroupBox1.Controls.Add(Me.btLocalizarEnderecoOrigem)
        Me.GroupBox1.Controls.Add(Me.txtUfEnderecoOrigem)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtMunicipioEnderecoOrigem)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtCepEnderecoOrigem)
        Me.GroupBox1.Controls.Add(Me.txtDistritoEnderecoOrigem)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtBairroEnderecoOrigem)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtLogradouroEnderecoOrigem)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtCodigoEnderecoOrigem)
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(12, 57)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(15, 3, 15, 7)
        Me.GroupBox1.Size = New System.Drawing.Size(800, 113)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Endereço de Origem"
        '
        'btLimparEnderecoOrigem
        '
        Me.btLimparEnderecoOrigem.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btLimparEnderecoOrigem.Image = CType(resources.GetObject("btLimparEnderecoOrigem.Image"), System.Drawing.Image)
        Me.btLimparEnderecoOrigem.Location = New System.Drawing.Point(167, 21)
        Me.btLimparEnderecoOrigem.Name = "btLimparEnderecoOrigem"
        Me.btLimparEnderecoOrigem.Size = New System.Drawing.Size(24, 25)
        Me.btLimparEnderecoOrigem.TabIndex = 3
        Me.btLimparEnderecoOrigem.UseVisualStyleBackColor = True
        '
        'btLocalizarEnderecoOrigem
        '
        Me.btLocalizarEnderecoOrigem.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btLocalizarEnderecoOrigem.Image = CType(resources.GetObject("btLocalizarEnderecoOrigem.Image"), System.Drawing.Image)
        Me.btLocalizarEnderecoOrigem.Location = New System.Drawing.Point(144, 21)
        Me.btLocalizarEnderecoOrigem.Name = "btLocalizarEnderecoOrigem"
        Me.btLocalizarEnderecoOrigem.Size = New System.Drawing.Size(24, 25)
        Me.btLocalizarEnderecoOrigem.TabIndex = 2
        Me.btLocalizarEnderecoOrigem.UseVisualStyleBackColor = True
        '
        'txtUfEnderecoOrigem
        '
        Me.txtUfEnderecoOrigem.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUfEnderecoOrigem.Location = New System.Drawing.Point(752, 80)
        Me.txtUfEnderecoOrigem.Name = "txtUfEnderecoOrigem"
        Me.txtUfEnderecoOrigem.ReadOnly = True
        Me.txtUfEnderecoOrigem.Size = New System.Drawing.Size(30, 23)
        Me.txtUfEnderecoOrigem.TabIndex = 14
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(722, 83)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(24, 15)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "UF:"
        '
        'txtMunicipioEnderecoOrigem
        '
        Me.txtMunicipioEnderecoOrigem.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMunicipioEnderecoOrigem.Location = New System.Drawing.Point(88, 80)
        Me.txtMunicipioEnderecoOrigem.Name = "txtMunicipioEnderecoOrigem"
        Me.txtMunicipioEnderecoOrigem.ReadOnly = True
        Me.txtMunicipioEnderecoOrigem.Size = New System.Drawing.Size(623, 23)
        Me.txtMunicipioEnderecoOrigem.TabIndex = 12
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(18, 83)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 15)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Município:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(675, 25)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(31, 15)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "CEP:"
        '
        'txtCepEnderecoOrigem
        '
        Me.txtCepEnderecoOrigem.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCepEnderecoOrigem.Location = New System.Drawing.Point(712, 22)
        Me.txtCepEnderecoOrigem.Name = "txtCepEnderecoOrigem"
        Me.txtCepEnderecoOrigem.ReadOnly = True
        Me.txtCepEnderecoOrigem.Size = New System.Drawing.Size(70, 23)
        Me.txtCepEnderecoOrigem.TabIndex = 6
        '
        'txtDistritoEnderecoOrigem
        '
        Me.txtDistritoEnderecoOrigem.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDistritoEnderecoOrigem.Location = New System.Drawing.Point(482, 51)
        Me.txtDistritoEnderecoOrigem.Name = "txtDistritoEnderecoOrigem"
        Me.txtDistritoEnderecoOrigem.ReadOnly = True
        Me.txtDistritoEnderecoOrigem.Size = New System.Drawing.Size(300, 23)
        Me.txtDistritoEnderecoOrigem.TabIndex = 10
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(428, 54)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 15)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Distrito:"
        '
        'txtBairroEnderecoOrigem
        '
        Me.txtBairroEnderecoOrigem.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBairroEnderecoOrigem.Location = New System.Drawing.Point(88, 51)
        Me.txtBairroEnderecoOrigem.Name = "txtBairroEnderecoOrigem"
        Me.txtBairroEnderecoOrigem.ReadOnly = True
        Me.txtBairroEnderecoOrigem.Size = New System.Drawing.Size(329, 23)
        Me.txtBairroEnderecoOrigem.TabIndex = 8
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(41, 54)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 15)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Bairro:"
        '
        'txtLogradouroEnderecoOrigem
        '
        Me.txtLogradouroEnderecoOrigem.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLogradouroEnderecoOrigem.Location = New System.Drawing.Point(197, 22)
        Me.txtLogradouroEnderecoOrigem.Name = "txtLogradouroEnderecoOrigem"
        Me.txtLogradouroEnderecoOrigem.ReadOnly = True
        Me.txtLogradouroEnderecoOrigem.Size = New System.Drawing.Size(467, 23)
        Me.txtLogradouroEnderecoOrigem.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(33, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(49, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Código:"
        '
        'txtCodigoEnderecoOrigem
        '
        Me.txtCodigoEnderecoOrigem.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigoEnderecoOrigem.Location = New System.Drawing.Point(88, 22)
        Me.txtCodigoEnderecoOrigem.Name = "txtCodigoEnderecoOrigem"
        Me.txtCodigoEnderecoOrigem.Size = New System.Drawing.Size(50, 23)
        Me.txtCodigoEnderecoOrigem.TabIndex = 1
        Me.txtCodigoEnderecoOrigem.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.btLimparEnderecoDestino)
        Me.GroupBox4.Controls.Add(Me.btLocalizarEnderecoDestino)
        Me.GroupBox4.Controls.Add(Me.txtUfEnderecoDestino)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.txtMunicipioEnderecoDestino)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.txtCepEnderecoDestino)
        Me.GroupBox4.Controls.Add(Me.txtDistritoEnderecoDestino)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.txtBairroEnderecoDestino)
        Me.GroupBox4.Controls.Add(Me.Label11)
        Me.GroupBox4.Controls.Add(Me.txtLogradouroEnderecoDestino)
        Me.GroupBox4.Controls.Add(Me.Label12)
        Me.GroupBox4.Controls.Add(Me.txtCodigoEnderecoDestino)
        Me.GroupBox4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(12, 452)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(15, 3, 15, 7)
        Me.GroupBox4.Size = New System.Drawing.Size(800, 113)
        Me.GroupBox4.TabIndex = 2
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Endereço de Destino"
        '
        'btLimparEnderecoDestino
        '
        Me.btLimparEnderecoDestino.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btLimparEnderecoDestino.Image = CType(resources.GetObject("btLimparEnderecoDestino.Image"), System.Drawing.Image)
        Me.btLimparEnderecoDestino.Location = New System.Drawing.Point(167, 21)
        Me.btLimparEnderecoDestino.Name = "btLimparEnderecoDestino"
        Me.btLimparEnderecoDestino.Size = New System.Drawing.Size(24, 25)
        Me.btLimparEnderecoDestino.TabIndex = 3
        Me.btLimparEnderecoDestino.UseVisualStyleBackColor = True
        '
        'btLocalizarEnderecoDestino
        '
        Me.btLocalizarEnderecoDestino.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btLocalizarEnderecoDestino.Image = CType(resources.GetObject("btLocalizarEnderecoDestino.Image"), System.Drawing.Image)
        Me.btLocalizarEnderecoDestino.Location = New System.Drawing.Point(144, 21)
        Me.btLocalizarEnderecoDestino.Name = "btLocalizarEnderecoDestino"
        Me.btLocalizarEnderecoDestino.Size = New System.Drawing.Size(24, 25)
        Me.btLocalizarEnderecoDestino.TabIndex = 2
        Me.btLocalizarEnderecoDestino.UseVisualStyleBackColor = True
        '
        'txtUfEnderecoDestino
        '
        Me.txtUfEnderecoDestino.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUfEnderecoDestino.Location = New System.Drawing.Point(752, 80)
        Me.txtUfEnderecoDestino.Name = "txtUfEnderecoDestino"
        Me.txtUfEnderecoDestino.ReadOnly = True
        Me.txtUfEnderecoDestino.Size = New System.Drawing.Size(30, 23)
        Me.txtUfEnderecoDestino.TabIndex = 14
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(722, 83)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(24, 15)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "UF:"
        '
        'txtMunicipioEnderecoDestino
        '
        Me.txtMunicipioEnderecoDestino.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMunicipioEnderecoDestino.Location = New System.Drawing.Point(88, 80)
        Me.txtMunicipioEnderecoDestino.Name = "txtMunicipioEnderecoDestino"
        Me.txtMunicipioEnderecoDestino.ReadOnly = True
        Me.txtMunicipioEnderecoDestino.Size = New System.Drawing.Size(623, 23)
        Me.txtMunicipioEnderecoDestino.TabIndex = 12
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(18, 83)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 15)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "Município:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(675, 25)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(31, 15)
        Me.Label9.TabIndex = 5
        Me.Label9.Text = "CEP:"
        '
        'txtCepEnderecoDestino
        '
        Me.txtCepEnderecoDestino.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCepEnderecoDestino.Location = New System.Drawing.Point(712, 22)
        Me.txtCepEnderecoDestino.Name = "txtCepEnderecoDestino"
        Me.txtCepEnderecoDestino.ReadOnly = True
        Me.txtCepEnderecoDestino.Size = New System.Drawing.Size(70, 23)
        Me.txtCepEnderecoDestino.TabIndex = 6
        '
        'txtDistritoEnderecoDestino
        '
        Me.txtDistritoEnderecoDestino.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDistritoEnderecoDestino.Location = New System.Drawing.Point(482, 51)
        Me.txtDistritoEnderecoDestino.Name = "txtDistritoEnderecoDestino"
        Me.txtDistritoEnderecoDestino.ReadOnly = True
        Me.txtDistritoEnderecoDestino.Size = New System.Drawing.Size(300, 23)
        Me.txtDistritoEnderecoDestino.TabIndex = 10
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(428, 54)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(48, 15)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "Distrito:"
        '
        'txtBairroEnderecoDestino
        '
        Me.txtBairroEnderecoDestino.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBairroEnderecoDestino.Location = New System.Drawing.Point(88, 51)
        Me.txtBairroEnderecoDestino.Name = "txtBairroEnderecoDestino"
        Me.txtBairroEnderecoDestino.ReadOnly = True
        Me.txtBairroEnderecoDestino.Size = New System.Drawing.Size(329, 23)
        Me.txtBairroEnderecoDestino.TabIndex = 8
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(41, 54)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(41, 15)
        Me.Label11.TabIndex = 7
        Me.Label11.Text = "Bairro:"
        '
        'txtLogradouroEnderecoDestino
        '
        Me.txtLogradouroEnderecoDestino.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLogradouroEnderecoDestino.Location = New System.Drawing.Point(197, 22)
        Me.txtLogradouroEnderecoDestino.Name = "txtLogradouroEnderecoDestino"
        Me.txtLogradouroEnderecoDestino.ReadOnly = True
        Me.txtLogradouroEnderecoDestino.Size = New System.Drawing.Size(467, 23)
        Me.txtLogradouroEnderecoDestino.TabIndex = 4
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(33, 25)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(49, 15)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Código:"
        '
        'txtCodigoEnderecoDestino
        '
        Me.txtCodigoEnderecoDestino.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigoEnderecoDestino.Location = New System.Drawing.Point(88, 22)
        Me.txtCodigoEnderecoDestino.Name = "txtCodigoEnderecoDestino"
        Me.txtCodigoEnderecoDestino.Size = New System.Drawing.Size(50, 23)
        Me.txtCodigoEnderecoDestino.TabIndex = 1
        Me.txtCodigoEnderecoDestino.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(12, 176)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(800, 270)
        Me.TabControl1.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.llDesmarcarTodosUC)
        Me.TabPage1.Controls.Add(Me.Label15)
        Me.TabPage1.Controls.Add(Me.llMarcarTodosUC)
        Me.TabPage1.Controls.Add(Me.Label16)
        Me.TabPage1.Controls.Add(Me.ListView1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(792, 242)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Unidades Consumidoras"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'llDesmarcarTodosUC
        '
        Me.llDesmarcarTodosUC.AutoSize = True
        Me.llDesmarcarTodosUC.Location = New System.Drawing.Point(133, 225)
        Me.llDesmarcarTodosUC.Name = "llDesmarcarTodosUC"
        Me.llDesmarcarTodosUC.Size = New System.Drawing.Size(54, 15)
        Me.llDesmarcarTodosUC.TabIndex = 9
        Me.llDesmarcarTodosUC.TabStop = True
        Me.llDesmarcarTodosUC.Text = "Nenhum"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(115, 225)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(12, 15)
        Me.Label15.TabIndex = 8
        Me.Label15.Text = "/"
        '
        'llMarcarTodosUC
        '
        Me.llMarcarTodosUC.AutoSize = True
        Me.llMarcarTodosUC.Location = New System.Drawing.Point(69, 225)
        Me.llMarcarTodosUC.Name = "llMarcarTodosUC"
        Me.llMarcarTodosUC.Size = New System.Drawing.Size(38, 15)
        Me.llMarcarTodosUC.TabIndex = 7
        Me.llMarcarTodosUC.TabStop = True
        Me.llMarcarTodosUC.Text = "Todos"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(-1, 225)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(64, 15)
        Me.Label16.TabIndex = 6
        Me.Label16.Text = "Selecionar:"
        '
        'ListView1
        '
        Me.ListView1.CheckBoxes = True
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5})
        Me.ListView1.FullRowSelect = True
        ListViewGroup1.Header = "Endereço para Faturamento"
        ListViewGroup1.Name = "Group1"
        ListViewGroup2.Header = "Endereço de Entrega"
        ListViewGroup2.Name = "Group2"
        Me.ListView1.Groups.AddRange(New System.Windows.Forms.ListViewGroup() {ListViewGroup1, ListViewGroup2})
        Me.ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New System.Drawing.Point(2, 4)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(786, 218)
        Me.ListView1.TabIndex = 0
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Código"
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Identificação"
        Me.ColumnHeader2.Width = 100
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Nome"
        Me.ColumnHeader3.Width = 485
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "tabela"
        Me.ColumnHeader4.Width = 0
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Tipo Endereço"
        Me.ColumnHeader5.Width = 120
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.llDesmarcarTodosC)
        Me.TabPage2.Controls.Add(Me.Label14)
        Me.TabPage2.Controls.Add(Me.llMarcarTodosC)
        Me.TabPage2.Controls.Add(Me.Label13)
        Me.TabPage2.Controls.Add(Me.ListView2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(792, 242)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Consumidores"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'llDesmarcarTodosC
        '
        Me.llDesmarcarTodosC.AutoSize = True
        Me.llDesmarcarTodosC.Location = New System.Drawing.Point(133, 225)
        Me.llDesmarcarTodosC.Name = "llDesmarcarTodosC"
        Me.llDesmarcarTodosC.Size = New System.Drawing.Size(54, 15)
        Me.llDesmarcarTodosC.TabIndex = 5
        Me.llDesmarcarTodosC.TabStop = True
        Me.llDesmarcarTodosC.Text = "Nenhum"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(115, 225)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(12, 15)
        Me.Label14.TabIndex = 4
        Me.Label14.Text = "/"
        '
        'llMarcarTodosC
        '
        Me.llMarcarTodosC.AutoSize = True
        Me.llMarcarTodosC.Location = New System.Drawing.Point(69, 225)
        Me.llMarcarTodosC.Name = "llMarcarTodosC"
        Me.llMarcarTodosC.Size = New System.Drawing.Size(38, 15)
        Me.llMarcarTodosC.TabIndex = 3
        Me.llMarcarTodosC.TabStop = True
        Me.llMarcarTodosC.Text = "Todos"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(-1, 225)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(64, 15)
        Me.Label13.TabIndex = 2
        Me.Label13.Text = "Selecionar:"
        '
        'ListView2
        '
        Me.ListView2.CheckBoxes = True
        Me.ListView2.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8})
        Me.ListView2.FullRowSelect = True
        Me.ListView2.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView2.HideSelection = False
        Me.ListView2.Location = New System.Drawing.Point(2, 4)
        Me.ListView2.Name = "ListView2"
        Me.ListView2.Size = New System.Drawing.Size(786, 218)
        Me.ListView2.TabIndex = 1
        Me.ListView2.UseCompatibleStateImageBehavior = False
        Me.ListView2.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Código"
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Nome"
        Me.ColumnHeader7.Width = 705
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Width = 0
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btTransferir, Me.ToolStripSeparator1, Me.btFechar})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(824, 54)
        Me.ToolStrip1.TabIndex = 3
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btTransferir
        '
        Me.btTransferir.Image = CType(resources.GetObject("btTransferir.Image"), System.Drawing.Image)
        Me.btTransferir.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btTransferir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btTransferir.Name = "btTransferir"
        Me.btTransferir.Size = New System.Drawing.Size(59, 51)
        Me.btTransferir.Text = "Transferir"
        Me.btTransferir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 54)
        '
        'btFechar
        '
        Me.btFechar.Image = My.Resources.Resources.home
        Me.btFechar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btFechar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btFechar.Name = "btFechar"
        Me.btFechar.Size = New System.Drawing.Size(46, 51)
        Me.btFechar.Text = "&Fechar"
        Me.btFechar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'frmFerramentasTransferenciaEndereco
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(824, 577)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmFerramentasTransferenciaEndereco"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Transferência de Logradouro"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btLimparEnderecoOrigem As System.Windows.Forms.Button
    Friend WithEvents btLocalizarEnderecoOrigem As System.Windows.Forms.Button
    Friend WithEvents txtUfEnderecoOrigem As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtMunicipioEnderecoOrigem As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtCepEnderecoOrigem As System.Windows.Forms.TextBox
    Friend WithEvents txtDistritoEnderecoOrigem As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtBairroEnderecoOrigem As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtLogradouroEnderecoOrigem As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCodigoEnderecoOrigem As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents btLimparEnderecoDestino As System.Windows.Forms.Button
    Friend WithEvents btLocalizarEnderecoDestino As System.Windows.Forms.Button
    Friend WithEvents txtUfEnderecoDestino As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtMunicipioEnderecoDestino As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtCepEnderecoDestino As System.Windows.Forms.TextBox
    Friend WithEvents txtDistritoEnderecoDestino As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtBairroEnderecoDestino As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtLogradouroEnderecoDestino As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtCodigoEnderecoDestino As System.Windows.Forms.TextBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btTransferir As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btFechar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListView2 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents llDesmarcarTodosC As System.Windows.Forms.LinkLabel
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents llMarcarTodosC As System.Windows.Forms.LinkLabel
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents llDesmarcarTodosUC As System.Windows.Forms.LinkLabel
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents llMarcarTodosUC As System.Windows.Forms.LinkLabel
    Friend WithEvents Label16 As System.Windows.Forms.Label
End Class
