<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRegistraCorte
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRegistraCorte))
        Me.gbxDadosUC = New System.Windows.Forms.GroupBox()
        Me.txtGrupo = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtNumeroMedidor = New System.Windows.Forms.TextBox()
        Me.txtSituacao = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtLote = New System.Windows.Forms.TextBox()
        Me.txtQuadra = New System.Windows.Forms.TextBox()
        Me.txtComplemento = New System.Windows.Forms.TextBox()
        Me.txtApSaude = New System.Windows.Forms.TextBox()
        Me.txtNumero = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtMunicipio = New System.Windows.Forms.TextBox()
        Me.txtBairro = New System.Windows.Forms.TextBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtEndereco = New System.Windows.Forms.TextBox()
        Me.txtNome = New System.Windows.Forms.TextBox()
        Me.txtConta = New System.Windows.Forms.TextBox()
        Me.txtLivro = New System.Windows.Forms.TextBox()
        Me.txtZona = New System.Windows.Forms.TextBox()
        Me.txtId = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.gbxReavisos = New System.Windows.Forms.GroupBox()
        Me.dwgReavisos = New System.Windows.Forms.DataGridView()
        Me.gbxDadosCorte = New System.Windows.Forms.GroupBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtFatura = New System.Windows.Forms.TextBox()
        Me.chkDesligadoDisjuntor = New System.Windows.Forms.CheckBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.dtpCorte = New System.Windows.Forms.DateTimePicker()
        Me.txtLeitura = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtDiasVecto = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtPrazo = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtEntrega = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtEmissao = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtMesAno = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtSequencia = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.btnLocalizar = New System.Windows.Forms.Button()
        Me.tspPrincipal = New Modulos.ToolStripEx()
        Me.tsbPesquisar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbSalvar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbFechar = New System.Windows.Forms.ToolStripButton()
        Me.gbxDadosUC.SuspendLayout()
        Me.gbxReavisos.SuspendLayout()
        CType(Me.dwgReavisos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbxDadosCorte.SuspendLayout()
        Me.tspPrincipal.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbxDadosUC
        '
        Me.gbxDadosUC.Controls.Add(Me.txtGrupo)
        Me.gbxDadosUC.Controls.Add(Me.Label9)
        Me.gbxDadosUC.Controls.Add(Me.txtNumeroMedidor)
        Me.gbxDadosUC.Controls.Add(Me.txtSituacao)
        Me.gbxDadosUC.Controls.Add(Me.Label13)
        Me.gbxDadosUC.Controls.Add(Me.btnLocalizar)
        Me.gbxDadosUC.Controls.Add(Me.txtLote)
        Me.gbxDadosUC.Controls.Add(Me.txtQuadra)
        Me.gbxDadosUC.Controls.Add(Me.txtComplemento)
        Me.gbxDadosUC.Controls.Add(Me.txtApSaude)
        Me.gbxDadosUC.Controls.Add(Me.txtNumero)
        Me.gbxDadosUC.Controls.Add(Me.Label16)
        Me.gbxDadosUC.Controls.Add(Me.Label8)
        Me.gbxDadosUC.Controls.Add(Me.txtMunicipio)
        Me.gbxDadosUC.Controls.Add(Me.txtBairro)
        Me.gbxDadosUC.Controls.Add(Me.Label55)
        Me.gbxDadosUC.Controls.Add(Me.Label58)
        Me.gbxDadosUC.Controls.Add(Me.Label7)
        Me.gbxDadosUC.Controls.Add(Me.Label6)
        Me.gbxDadosUC.Controls.Add(Me.Label5)
        Me.gbxDadosUC.Controls.Add(Me.txtEndereco)
        Me.gbxDadosUC.Controls.Add(Me.txtNome)
        Me.gbxDadosUC.Controls.Add(Me.txtConta)
        Me.gbxDadosUC.Controls.Add(Me.txtLivro)
        Me.gbxDadosUC.Controls.Add(Me.txtZona)
        Me.gbxDadosUC.Controls.Add(Me.txtId)
        Me.gbxDadosUC.Controls.Add(Me.Label4)
        Me.gbxDadosUC.Controls.Add(Me.Label3)
        Me.gbxDadosUC.Controls.Add(Me.Label2)
        Me.gbxDadosUC.Controls.Add(Me.Label1)
        Me.gbxDadosUC.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbxDadosUC.Location = New System.Drawing.Point(4, 57)
        Me.gbxDadosUC.Name = "gbxDadosUC"
        Me.gbxDadosUC.Size = New System.Drawing.Size(744, 164)
        Me.gbxDadosUC.TabIndex = 1
        Me.gbxDadosUC.TabStop = False
        Me.gbxDadosUC.Text = "Dados Unidade Consumidora"
        '
        'txtGrupo
        '
        Me.txtGrupo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtGrupo.Location = New System.Drawing.Point(405, 17)
        Me.txtGrupo.MaxLength = 1
        Me.txtGrupo.Name = "txtGrupo"
        Me.txtGrupo.ReadOnly = True
        Me.txtGrupo.Size = New System.Drawing.Size(36, 22)
        Me.txtGrupo.TabIndex = 7
        Me.txtGrupo.TabStop = False
        Me.txtGrupo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(589, 20)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(37, 15)
        Me.Label9.TabIndex = 10
        Me.Label9.Text = "Med.:"
        '
        'txtNumeroMedidor
        '
        Me.txtNumeroMedidor.BackColor = System.Drawing.SystemColors.Control
        Me.txtNumeroMedidor.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumeroMedidor.Location = New System.Drawing.Point(629, 16)
        Me.txtNumeroMedidor.Name = "txtNumeroMedidor"
        Me.txtNumeroMedidor.ReadOnly = True
        Me.txtNumeroMedidor.Size = New System.Drawing.Size(110, 23)
        Me.txtNumeroMedidor.TabIndex = 11
        Me.txtNumeroMedidor.TabStop = False
        Me.txtNumeroMedidor.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtSituacao
        '
        Me.txtSituacao.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSituacao.Location = New System.Drawing.Point(497, 16)
        Me.txtSituacao.Name = "txtSituacao"
        Me.txtSituacao.ReadOnly = True
        Me.txtSituacao.Size = New System.Drawing.Size(86, 22)
        Me.txtSituacao.TabIndex = 9
        Me.txtSituacao.TabStop = False
        Me.txtSituacao.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(442, 20)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(55, 15)
        Me.Label13.TabIndex = 8
        Me.Label13.Text = "Situação:"
        '
        'txtLote
        '
        Me.txtLote.BackColor = System.Drawing.SystemColors.Control
        Me.txtLote.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLote.Location = New System.Drawing.Point(709, 100)
        Me.txtLote.Name = "txtLote"
        Me.txtLote.ReadOnly = True
        Me.txtLote.Size = New System.Drawing.Size(30, 23)
        Me.txtLote.TabIndex = 25
        Me.txtLote.TabStop = False
        '
        'txtQuadra
        '
        Me.txtQuadra.BackColor = System.Drawing.SystemColors.Control
        Me.txtQuadra.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQuadra.Location = New System.Drawing.Point(634, 100)
        Me.txtQuadra.Name = "txtQuadra"
        Me.txtQuadra.ReadOnly = True
        Me.txtQuadra.Size = New System.Drawing.Size(30, 23)
        Me.txtQuadra.TabIndex = 23
        Me.txtQuadra.TabStop = False
        '
        'txtComplemento
        '
        Me.txtComplemento.AccessibleDescription = "Complemento"
        Me.txtComplemento.BackColor = System.Drawing.SystemColors.Control
        Me.txtComplemento.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComplemento.Location = New System.Drawing.Point(81, 100)
        Me.txtComplemento.Name = "txtComplemento"
        Me.txtComplemento.ReadOnly = True
        Me.txtComplemento.Size = New System.Drawing.Size(491, 23)
        Me.txtComplemento.TabIndex = 21
        Me.txtComplemento.TabStop = False
        '
        'txtApSaude
        '
        Me.txtApSaude.BackColor = System.Drawing.SystemColors.Control
        Me.txtApSaude.Location = New System.Drawing.Point(689, 44)
        Me.txtApSaude.Name = "txtApSaude"
        Me.txtApSaude.ReadOnly = True
        Me.txtApSaude.Size = New System.Drawing.Size(49, 22)
        Me.txtApSaude.TabIndex = 15
        Me.txtApSaude.TabStop = False
        Me.txtApSaude.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtNumero
        '
        Me.txtNumero.AccessibleDescription = "Numero"
        Me.txtNumero.BackColor = System.Drawing.SystemColors.Control
        Me.txtNumero.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumero.Location = New System.Drawing.Point(689, 72)
        Me.txtNumero.Name = "txtNumero"
        Me.txtNumero.ReadOnly = True
        Me.txtNumero.Size = New System.Drawing.Size(50, 23)
        Me.txtNumero.TabIndex = 19
        Me.txtNumero.TabStop = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(589, 48)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(93, 15)
        Me.Label16.TabIndex = 14
        Me.Label16.Text = "Aparelho Sáude:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(629, 76)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(54, 15)
        Me.Label8.TabIndex = 18
        Me.Label8.Text = "Número:"
        '
        'txtMunicipio
        '
        Me.txtMunicipio.BackColor = System.Drawing.SystemColors.Control
        Me.txtMunicipio.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMunicipio.Location = New System.Drawing.Point(451, 129)
        Me.txtMunicipio.Name = "txtMunicipio"
        Me.txtMunicipio.ReadOnly = True
        Me.txtMunicipio.Size = New System.Drawing.Size(288, 23)
        Me.txtMunicipio.TabIndex = 29
        Me.txtMunicipio.TabStop = False
        '
        'txtBairro
        '
        Me.txtBairro.BackColor = System.Drawing.SystemColors.Control
        Me.txtBairro.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBairro.Location = New System.Drawing.Point(81, 129)
        Me.txtBairro.Name = "txtBairro"
        Me.txtBairro.ReadOnly = True
        Me.txtBairro.Size = New System.Drawing.Size(288, 23)
        Me.txtBairro.TabIndex = 27
        Me.txtBairro.TabStop = False
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.Location = New System.Drawing.Point(669, 104)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(33, 15)
        Me.Label55.TabIndex = 24
        Me.Label55.Text = "Lote:"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.Location = New System.Drawing.Point(578, 104)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(49, 15)
        Me.Label58.TabIndex = 22
        Me.Label58.Text = "Quadra:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(7, 104)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(66, 15)
        Me.Label7.TabIndex = 20
        Me.Label7.Text = "Complem.:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(377, 133)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 15)
        Me.Label6.TabIndex = 28
        Me.Label6.Text = "Município:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(7, 133)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 15)
        Me.Label5.TabIndex = 26
        Me.Label5.Text = "Bairro:"
        '
        'txtEndereco
        '
        Me.txtEndereco.BackColor = System.Drawing.SystemColors.Control
        Me.txtEndereco.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEndereco.Location = New System.Drawing.Point(81, 72)
        Me.txtEndereco.Name = "txtEndereco"
        Me.txtEndereco.ReadOnly = True
        Me.txtEndereco.Size = New System.Drawing.Size(542, 22)
        Me.txtEndereco.TabIndex = 17
        Me.txtEndereco.TabStop = False
        '
        'txtNome
        '
        Me.txtNome.BackColor = System.Drawing.SystemColors.Control
        Me.txtNome.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNome.Location = New System.Drawing.Point(81, 44)
        Me.txtNome.Name = "txtNome"
        Me.txtNome.ReadOnly = True
        Me.txtNome.Size = New System.Drawing.Size(502, 22)
        Me.txtNome.TabIndex = 13
        Me.txtNome.TabStop = False
        '
        'txtConta
        '
        Me.txtConta.Location = New System.Drawing.Point(306, 16)
        Me.txtConta.MaxLength = 6
        Me.txtConta.Name = "txtConta"
        Me.txtConta.Size = New System.Drawing.Size(69, 22)
        Me.txtConta.TabIndex = 5
        Me.txtConta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLivro
        '
        Me.txtLivro.Location = New System.Drawing.Point(269, 16)
        Me.txtLivro.MaxLength = 2
        Me.txtLivro.Name = "txtLivro"
        Me.txtLivro.Size = New System.Drawing.Size(34, 22)
        Me.txtLivro.TabIndex = 4
        Me.txtLivro.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtZona
        '
        Me.txtZona.Location = New System.Drawing.Point(226, 16)
        Me.txtZona.MaxLength = 3
        Me.txtZona.Name = "txtZona"
        Me.txtZona.Size = New System.Drawing.Size(40, 22)
        Me.txtZona.TabIndex = 3
        Me.txtZona.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtId
        '
        Me.txtId.BackColor = System.Drawing.SystemColors.Control
        Me.txtId.Location = New System.Drawing.Point(81, 16)
        Me.txtId.Name = "txtId"
        Me.txtId.ReadOnly = True
        Me.txtId.Size = New System.Drawing.Size(100, 22)
        Me.txtId.TabIndex = 1
        Me.txtId.TabStop = False
        Me.txtId.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(7, 76)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 15)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "Endereço:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(7, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(43, 15)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Nome:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(185, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 15)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Z.L.C.:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(7, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(68, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Código UC:"
        '
        'gbxReavisos
        '
        Me.gbxReavisos.Controls.Add(Me.dwgReavisos)
        Me.gbxReavisos.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbxReavisos.Location = New System.Drawing.Point(4, 227)
        Me.gbxReavisos.Name = "gbxReavisos"
        Me.gbxReavisos.Size = New System.Drawing.Size(744, 160)
        Me.gbxReavisos.TabIndex = 2
        Me.gbxReavisos.TabStop = False
        Me.gbxReavisos.Text = "Dados do Reaviso de Suspensão"
        '
        'dwgReavisos
        '
        Me.dwgReavisos.AllowUserToAddRows = False
        Me.dwgReavisos.AllowUserToDeleteRows = False
        Me.dwgReavisos.AllowUserToResizeColumns = False
        Me.dwgReavisos.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dwgReavisos.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dwgReavisos.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dwgReavisos.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dwgReavisos.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dwgReavisos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dwgReavisos.DefaultCellStyle = DataGridViewCellStyle3
        Me.dwgReavisos.Location = New System.Drawing.Point(6, 21)
        Me.dwgReavisos.MultiSelect = False
        Me.dwgReavisos.Name = "dwgReavisos"
        Me.dwgReavisos.ReadOnly = True
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dwgReavisos.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dwgReavisos.RowHeadersVisible = False
        Me.dwgReavisos.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dwgReavisos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dwgReavisos.ShowCellErrors = False
        Me.dwgReavisos.ShowCellToolTips = False
        Me.dwgReavisos.ShowEditingIcon = False
        Me.dwgReavisos.ShowRowErrors = False
        Me.dwgReavisos.Size = New System.Drawing.Size(732, 127)
        Me.dwgReavisos.TabIndex = 0
        '
        'gbxDadosCorte
        '
        Me.gbxDadosCorte.Controls.Add(Me.Label20)
        Me.gbxDadosCorte.Controls.Add(Me.txtFatura)
        Me.gbxDadosCorte.Controls.Add(Me.chkDesligadoDisjuntor)
        Me.gbxDadosCorte.Controls.Add(Me.Label19)
        Me.gbxDadosCorte.Controls.Add(Me.dtpCorte)
        Me.gbxDadosCorte.Controls.Add(Me.txtLeitura)
        Me.gbxDadosCorte.Controls.Add(Me.Label18)
        Me.gbxDadosCorte.Controls.Add(Me.txtDiasVecto)
        Me.gbxDadosCorte.Controls.Add(Me.Label17)
        Me.gbxDadosCorte.Controls.Add(Me.txtPrazo)
        Me.gbxDadosCorte.Controls.Add(Me.Label15)
        Me.gbxDadosCorte.Controls.Add(Me.txtEntrega)
        Me.gbxDadosCorte.Controls.Add(Me.Label14)
        Me.gbxDadosCorte.Controls.Add(Me.txtEmissao)
        Me.gbxDadosCorte.Controls.Add(Me.Label12)
        Me.gbxDadosCorte.Controls.Add(Me.txtMesAno)
        Me.gbxDadosCorte.Controls.Add(Me.Label11)
        Me.gbxDadosCorte.Controls.Add(Me.txtSequencia)
        Me.gbxDadosCorte.Controls.Add(Me.Label10)
        Me.gbxDadosCorte.Location = New System.Drawing.Point(753, 57)
        Me.gbxDadosCorte.Name = "gbxDadosCorte"
        Me.gbxDadosCorte.Size = New System.Drawing.Size(177, 330)
        Me.gbxDadosCorte.TabIndex = 3
        Me.gbxDadosCorte.TabStop = False
        Me.gbxDadosCorte.Text = "Última Leitura / Data do Corte"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(6, 85)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(43, 15)
        Me.Label20.TabIndex = 4
        Me.Label20.Text = "Fatura:"
        '
        'txtFatura
        '
        Me.txtFatura.BackColor = System.Drawing.SystemColors.Control
        Me.txtFatura.Location = New System.Drawing.Point(72, 81)
        Me.txtFatura.Name = "txtFatura"
        Me.txtFatura.ReadOnly = True
        Me.txtFatura.Size = New System.Drawing.Size(100, 22)
        Me.txtFatura.TabIndex = 5
        Me.txtFatura.TabStop = False
        Me.txtFatura.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chkDesligadoDisjuntor
        '
        Me.chkDesligadoDisjuntor.AutoSize = True
        Me.chkDesligadoDisjuntor.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkDesligadoDisjuntor.Location = New System.Drawing.Point(6, 299)
        Me.chkDesligadoDisjuntor.Name = "chkDesligadoDisjuntor"
        Me.chkDesligadoDisjuntor.Size = New System.Drawing.Size(146, 17)
        Me.chkDesligadoDisjuntor.TabIndex = 18
        Me.chkDesligadoDisjuntor.Text = "Desligado no Disjuntor"
        Me.chkDesligadoDisjuntor.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(6, 265)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(65, 15)
        Me.Label19.TabIndex = 16
        Me.Label19.Text = "Suspender:"
        '
        'dtpCorte
        '
        Me.dtpCorte.CustomFormat = "dd/MM/yyyy"
        Me.dtpCorte.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpCorte.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpCorte.Location = New System.Drawing.Point(72, 261)
        Me.dtpCorte.Name = "dtpCorte"
        Me.dtpCorte.Size = New System.Drawing.Size(100, 23)
        Me.dtpCorte.TabIndex = 17
        '
        'txtLeitura
        '
        Me.txtLeitura.BackColor = System.Drawing.SystemColors.Window
        Me.txtLeitura.Location = New System.Drawing.Point(72, 231)
        Me.txtLeitura.Name = "txtLeitura"
        Me.txtLeitura.Size = New System.Drawing.Size(100, 22)
        Me.txtLeitura.TabIndex = 15
        Me.txtLeitura.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(6, 235)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(46, 15)
        Me.Label18.TabIndex = 14
        Me.Label18.Text = "Leitura:"
        '
        'txtDiasVecto
        '
        Me.txtDiasVecto.BackColor = System.Drawing.SystemColors.Control
        Me.txtDiasVecto.Location = New System.Drawing.Point(72, 201)
        Me.txtDiasVecto.Name = "txtDiasVecto"
        Me.txtDiasVecto.ReadOnly = True
        Me.txtDiasVecto.Size = New System.Drawing.Size(100, 22)
        Me.txtDiasVecto.TabIndex = 13
        Me.txtDiasVecto.TabStop = False
        Me.txtDiasVecto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(6, 205)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(32, 15)
        Me.Label17.TabIndex = 12
        Me.Label17.Text = "Dias:"
        '
        'txtPrazo
        '
        Me.txtPrazo.BackColor = System.Drawing.SystemColors.Control
        Me.txtPrazo.Location = New System.Drawing.Point(72, 171)
        Me.txtPrazo.Name = "txtPrazo"
        Me.txtPrazo.ReadOnly = True
        Me.txtPrazo.Size = New System.Drawing.Size(100, 22)
        Me.txtPrazo.TabIndex = 11
        Me.txtPrazo.TabStop = False
        Me.txtPrazo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(6, 175)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(40, 15)
        Me.Label15.TabIndex = 10
        Me.Label15.Text = "Vecto:"
        '
        'txtEntrega
        '
        Me.txtEntrega.BackColor = System.Drawing.SystemColors.Control
        Me.txtEntrega.Location = New System.Drawing.Point(72, 141)
        Me.txtEntrega.Name = "txtEntrega"
        Me.txtEntrega.ReadOnly = True
        Me.txtEntrega.Size = New System.Drawing.Size(100, 22)
        Me.txtEntrega.TabIndex = 9
        Me.txtEntrega.TabStop = False
        Me.txtEntrega.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(6, 145)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(50, 15)
        Me.Label14.TabIndex = 8
        Me.Label14.Text = "Entrega:"
        '
        'txtEmissao
        '
        Me.txtEmissao.BackColor = System.Drawing.SystemColors.Control
        Me.txtEmissao.Location = New System.Drawing.Point(72, 111)
        Me.txtEmissao.Name = "txtEmissao"
        Me.txtEmissao.ReadOnly = True
        Me.txtEmissao.Size = New System.Drawing.Size(100, 22)
        Me.txtEmissao.TabIndex = 7
        Me.txtEmissao.TabStop = False
        Me.txtEmissao.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(6, 115)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(53, 15)
        Me.Label12.TabIndex = 6
        Me.Label12.Text = "Emissão:"
        '
        'txtMesAno
        '
        Me.txtMesAno.BackColor = System.Drawing.SystemColors.Control
        Me.txtMesAno.Location = New System.Drawing.Point(72, 51)
        Me.txtMesAno.Name = "txtMesAno"
        Me.txtMesAno.ReadOnly = True
        Me.txtMesAno.Size = New System.Drawing.Size(100, 22)
        Me.txtMesAno.TabIndex = 3
        Me.txtMesAno.TabStop = False
        Me.txtMesAno.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(6, 55)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(65, 15)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "Referência:"
        '
        'txtSequencia
        '
        Me.txtSequencia.BackColor = System.Drawing.SystemColors.Control
        Me.txtSequencia.Location = New System.Drawing.Point(72, 21)
        Me.txtSequencia.Name = "txtSequencia"
        Me.txtSequencia.ReadOnly = True
        Me.txtSequencia.Size = New System.Drawing.Size(100, 22)
        Me.txtSequencia.TabIndex = 1
        Me.txtSequencia.TabStop = False
        Me.txtSequencia.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(6, 25)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(64, 15)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Sequência:"
        '
        'btnLocalizar
        '
        Me.btnLocalizar.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLocalizar.Image = CType(resources.GetObject("btnLocalizar.Image"), System.Drawing.Image)
        Me.btnLocalizar.Location = New System.Drawing.Point(377, 15)
        Me.btnLocalizar.Name = "btnLocalizar"
        Me.btnLocalizar.Size = New System.Drawing.Size(24, 25)
        Me.btnLocalizar.TabIndex = 6
        Me.btnLocalizar.UseVisualStyleBackColor = True
        '
        'tspPrincipal
        '
        Me.tspPrincipal.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.tspPrincipal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbPesquisar, Me.ToolStripSeparator1, Me.tsbSalvar, Me.ToolStripSeparator2, Me.ToolStripButton1, Me.ToolStripSeparator3, Me.tsbFechar})
        Me.tspPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.tspPrincipal.Name = "tspPrincipal"
        Me.tspPrincipal.Size = New System.Drawing.Size(935, 54)
        Me.tspPrincipal.TabIndex = 0
        Me.tspPrincipal.Text = "Menu Principal"
        '
        'tsbPesquisar
        '
        Me.tsbPesquisar.Image = Global.MelreLia.My.Resources.Resources.search
        Me.tsbPesquisar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPesquisar.Name = "tsbPesquisar"
        Me.tsbPesquisar.Size = New System.Drawing.Size(61, 51)
        Me.tsbPesquisar.Text = "&Pesquisar"
        Me.tsbPesquisar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 54)
        '
        'tsbSalvar
        '
        Me.tsbSalvar.Image = Global.MelreLia.My.Resources.Resources.accept
        Me.tsbSalvar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSalvar.Name = "tsbSalvar"
        Me.tsbSalvar.Size = New System.Drawing.Size(42, 51)
        Me.tsbSalvar.Text = "&Salvar"
        Me.tsbSalvar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 54)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = Global.MelreLia.My.Resources.Resources.page_search
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(62, 51)
        Me.ToolStripButton1.Text = "&Consultar"
        Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 54)
        '
        'tsbFechar
        '
        Me.tsbFechar.Image = Global.MelreLia.My.Resources.Resources.home
        Me.tsbFechar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbFechar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbFechar.Name = "tsbFechar"
        Me.tsbFechar.Size = New System.Drawing.Size(46, 51)
        Me.tsbFechar.Text = "&Fechar"
        Me.tsbFechar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'frmRegistraCorte
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(935, 393)
        Me.Controls.Add(Me.gbxDadosCorte)
        Me.Controls.Add(Me.gbxReavisos)
        Me.Controls.Add(Me.gbxDadosUC)
        Me.Controls.Add(Me.tspPrincipal)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRegistraCorte"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Registra Corte - C.O.D."
        Me.gbxDadosUC.ResumeLayout(False)
        Me.gbxDadosUC.PerformLayout()
        Me.gbxReavisos.ResumeLayout(False)
        CType(Me.dwgReavisos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxDadosCorte.ResumeLayout(False)
        Me.gbxDadosCorte.PerformLayout()
        Me.tspPrincipal.ResumeLayout(False)
        Me.tspPrincipal.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tspPrincipal As Modulos.ToolStripEx
    Friend WithEvents tsbPesquisar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbFechar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSalvar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents gbxDadosUC As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtEndereco As System.Windows.Forms.TextBox
    Friend WithEvents txtNome As System.Windows.Forms.TextBox
    Friend WithEvents txtConta As System.Windows.Forms.TextBox
    Friend WithEvents txtLivro As System.Windows.Forms.TextBox
    Friend WithEvents txtZona As System.Windows.Forms.TextBox
    Friend WithEvents txtId As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtBairro As System.Windows.Forms.TextBox
    Friend WithEvents txtMunicipio As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtNumero As System.Windows.Forms.TextBox
    Friend WithEvents txtLote As System.Windows.Forms.TextBox
    Friend WithEvents txtQuadra As System.Windows.Forms.TextBox
    Friend WithEvents txtComplemento As System.Windows.Forms.TextBox
    Friend WithEvents btnLocalizar As System.Windows.Forms.Button
    Friend WithEvents txtSituacao As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents gbxReavisos As System.Windows.Forms.GroupBox
    Friend WithEvents dwgReavisos As System.Windows.Forms.DataGridView
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtNumeroMedidor As System.Windows.Forms.TextBox
    Friend WithEvents txtGrupo As System.Windows.Forms.TextBox
    Friend WithEvents gbxDadosCorte As System.Windows.Forms.GroupBox
    Friend WithEvents txtSequencia As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtMesAno As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtEmissao As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtEntrega As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtPrazo As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtApSaude As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtDiasVecto As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtLeitura As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents dtpCorte As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents chkDesligadoDisjuntor As System.Windows.Forms.CheckBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtFatura As System.Windows.Forms.TextBox
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
End Class
