Namespace Global.Cadastro.UI

    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class frmCadastroNis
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
            Me.btSalvar = New System.Windows.Forms.ToolStripButton()
            Me.btCancelar = New System.Windows.Forms.ToolStripButton()
            Me.lblProtocolo = New System.Windows.Forms.Label()
            Me.txtProtocolo = New System.Windows.Forms.TextBox()
            Me.gpbConsumidor = New System.Windows.Forms.GroupBox()
            Me.lblCodigoConsumidor = New System.Windows.Forms.Label()
            Me.txtCodigoConsumidor = New System.Windows.Forms.TextBox()
            Me.txtNome = New System.Windows.Forms.TextBox()
            Me.lblCpfCnpj = New System.Windows.Forms.Label()
            Me.txtCpfCnpj = New System.Windows.Forms.TextBox()
            Me.lblCodigoUc = New System.Windows.Forms.Label()
            Me.txtCodigoUc = New System.Windows.Forms.TextBox()
            Me.lblZlc = New System.Windows.Forms.Label()
            Me.txtZlc = New System.Windows.Forms.TextBox()
            Me.gpbTarifaSocial = New System.Windows.Forms.GroupBox()
            Me.lblTipo = New System.Windows.Forms.Label()
            Me.cmbTipo = New System.Windows.Forms.ComboBox()
            Me.lblNumero = New System.Windows.Forms.Label()
            Me.txtNumero = New System.Windows.Forms.TextBox()
            Me.lblObs = New System.Windows.Forms.Label()
            Me.txtObs = New System.Windows.Forms.TextBox()
            Me.ToolStrip1.SuspendLayout()
            Me.gpbConsumidor.SuspendLayout()
            Me.gpbTarifaSocial.SuspendLayout()
            Me.SuspendLayout()
            '
            'ToolStrip1
            '
            Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btSalvar, Me.btCancelar})
            Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
            Me.ToolStrip1.Name = "ToolStrip1"
            Me.ToolStrip1.Size = New System.Drawing.Size(560, 54)
            Me.ToolStrip1.TabIndex = 0
            Me.ToolStrip1.Text = "ToolStrip1"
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
            'lblProtocolo
            '
            Me.lblProtocolo.AutoSize = True
            Me.lblProtocolo.Location = New System.Drawing.Point(310, 20)
            Me.lblProtocolo.Name = "lblProtocolo"
            Me.lblProtocolo.Size = New System.Drawing.Size(62, 15)
            Me.lblProtocolo.TabIndex = 1
            Me.lblProtocolo.Text = "Protocolo:"
            '
            'txtProtocolo
            '
            Me.txtProtocolo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.txtProtocolo.Location = New System.Drawing.Point(380, 16)
            Me.txtProtocolo.Name = "txtProtocolo"
            Me.txtProtocolo.ReadOnly = True
            Me.txtProtocolo.Size = New System.Drawing.Size(168, 23)
            Me.txtProtocolo.TabIndex = 2
            Me.txtProtocolo.TabStop = False
            Me.txtProtocolo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            '
            'gpbConsumidor
            '
            Me.gpbConsumidor.Controls.Add(Me.lblCodigoConsumidor)
            Me.gpbConsumidor.Controls.Add(Me.txtCodigoConsumidor)
            Me.gpbConsumidor.Controls.Add(Me.txtNome)
            Me.gpbConsumidor.Controls.Add(Me.lblCpfCnpj)
            Me.gpbConsumidor.Controls.Add(Me.txtCpfCnpj)
            Me.gpbConsumidor.Controls.Add(Me.lblCodigoUc)
            Me.gpbConsumidor.Controls.Add(Me.txtCodigoUc)
            Me.gpbConsumidor.Controls.Add(Me.lblZlc)
            Me.gpbConsumidor.Controls.Add(Me.txtZlc)
            Me.gpbConsumidor.Location = New System.Drawing.Point(12, 60)
            Me.gpbConsumidor.Name = "gpbConsumidor"
            Me.gpbConsumidor.Size = New System.Drawing.Size(536, 85)
            Me.gpbConsumidor.TabIndex = 3
            Me.gpbConsumidor.TabStop = False
            Me.gpbConsumidor.Text = "Consumidor"
            '
            'lblCodigoConsumidor
            '
            Me.lblCodigoConsumidor.AutoSize = True
            Me.lblCodigoConsumidor.Location = New System.Drawing.Point(15, 26)
            Me.lblCodigoConsumidor.Name = "lblCodigoConsumidor"
            Me.lblCodigoConsumidor.Size = New System.Drawing.Size(49, 15)
            Me.lblCodigoConsumidor.TabIndex = 0
            Me.lblCodigoConsumidor.Text = "Código:"
            '
            'txtCodigoConsumidor
            '
            Me.txtCodigoConsumidor.Location = New System.Drawing.Point(95, 22)
            Me.txtCodigoConsumidor.Name = "txtCodigoConsumidor"
            Me.txtCodigoConsumidor.ReadOnly = True
            Me.txtCodigoConsumidor.Size = New System.Drawing.Size(80, 23)
            Me.txtCodigoConsumidor.TabIndex = 1
            Me.txtCodigoConsumidor.TabStop = False
            '
            'txtNome
            '
            Me.txtNome.Location = New System.Drawing.Point(180, 22)
            Me.txtNome.Name = "txtNome"
            Me.txtNome.ReadOnly = True
            Me.txtNome.Size = New System.Drawing.Size(340, 23)
            Me.txtNome.TabIndex = 2
            Me.txtNome.TabStop = False
            '
            'lblCpfCnpj
            '
            Me.lblCpfCnpj.AutoSize = True
            Me.lblCpfCnpj.Location = New System.Drawing.Point(15, 55)
            Me.lblCpfCnpj.Name = "lblCpfCnpj"
            Me.lblCpfCnpj.Size = New System.Drawing.Size(63, 15)
            Me.lblCpfCnpj.TabIndex = 3
            Me.lblCpfCnpj.Text = "CPF/CNPJ:"
            '
            'txtCpfCnpj
            '
            Me.txtCpfCnpj.Location = New System.Drawing.Point(95, 51)
            Me.txtCpfCnpj.Name = "txtCpfCnpj"
            Me.txtCpfCnpj.ReadOnly = True
            Me.txtCpfCnpj.Size = New System.Drawing.Size(140, 23)
            Me.txtCpfCnpj.TabIndex = 4
            Me.txtCpfCnpj.TabStop = False
            '
            'lblCodigoUc
            '
            Me.lblCodigoUc.AutoSize = True
            Me.lblCodigoUc.Location = New System.Drawing.Point(245, 55)
            Me.lblCodigoUc.Name = "lblCodigoUc"
            Me.lblCodigoUc.Size = New System.Drawing.Size(27, 15)
            Me.lblCodigoUc.TabIndex = 5
            Me.lblCodigoUc.Text = "UC:"
            '
            'txtCodigoUc
            '
            Me.txtCodigoUc.Location = New System.Drawing.Point(275, 51)
            Me.txtCodigoUc.Name = "txtCodigoUc"
            Me.txtCodigoUc.ReadOnly = True
            Me.txtCodigoUc.Size = New System.Drawing.Size(80, 23)
            Me.txtCodigoUc.TabIndex = 6
            Me.txtCodigoUc.TabStop = False
            '
            'lblZlc
            '
            Me.lblZlc.AutoSize = True
            Me.lblZlc.Location = New System.Drawing.Point(365, 55)
            Me.lblZlc.Name = "lblZlc"
            Me.lblZlc.Size = New System.Drawing.Size(40, 15)
            Me.lblZlc.TabIndex = 7
            Me.lblZlc.Text = "Z/L/C:"
            '
            'txtZlc
            '
            Me.txtZlc.Location = New System.Drawing.Point(410, 51)
            Me.txtZlc.Name = "txtZlc"
            Me.txtZlc.ReadOnly = True
            Me.txtZlc.Size = New System.Drawing.Size(110, 23)
            Me.txtZlc.TabIndex = 8
            Me.txtZlc.TabStop = False
            '
            'gpbTarifaSocial
            '
            Me.gpbTarifaSocial.Controls.Add(Me.lblTipo)
            Me.gpbTarifaSocial.Controls.Add(Me.cmbTipo)
            Me.gpbTarifaSocial.Controls.Add(Me.lblNumero)
            Me.gpbTarifaSocial.Controls.Add(Me.txtNumero)
            Me.gpbTarifaSocial.Controls.Add(Me.lblObs)
            Me.gpbTarifaSocial.Controls.Add(Me.txtObs)
            Me.gpbTarifaSocial.Location = New System.Drawing.Point(12, 150)
            Me.gpbTarifaSocial.Name = "gpbTarifaSocial"
            Me.gpbTarifaSocial.Size = New System.Drawing.Size(536, 85)
            Me.gpbTarifaSocial.TabIndex = 4
            Me.gpbTarifaSocial.TabStop = False
            Me.gpbTarifaSocial.Text = "Tarifa Social"
            '
            'lblTipo
            '
            Me.lblTipo.AutoSize = True
            Me.lblTipo.Location = New System.Drawing.Point(15, 26)
            Me.lblTipo.Name = "lblTipo"
            Me.lblTipo.Size = New System.Drawing.Size(34, 15)
            Me.lblTipo.TabIndex = 0
            Me.lblTipo.Text = "Tipo:"
            '
            'cmbTipo
            '
            Me.cmbTipo.AccessibleDescription = "Tipo"
            Me.cmbTipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Me.cmbTipo.FormattingEnabled = True
            Me.cmbTipo.Items.AddRange(New Object() {"NIS - Cadastro Único", "NB - Benefício de Prestação Continuada"})
            Me.cmbTipo.Location = New System.Drawing.Point(95, 22)
            Me.cmbTipo.Name = "cmbTipo"
            Me.cmbTipo.Size = New System.Drawing.Size(260, 23)
            Me.cmbTipo.TabIndex = 1
            '
            'lblNumero
            '
            Me.lblNumero.AutoSize = True
            Me.lblNumero.Location = New System.Drawing.Point(365, 26)
            Me.lblNumero.Name = "lblNumero"
            Me.lblNumero.Size = New System.Drawing.Size(54, 15)
            Me.lblNumero.TabIndex = 2
            Me.lblNumero.Text = "Número:"
            '
            'txtNumero
            '
            Me.txtNumero.AccessibleDescription = "Número"
            Me.txtNumero.Location = New System.Drawing.Point(420, 22)
            Me.txtNumero.MaxLength = 20
            Me.txtNumero.Name = "txtNumero"
            Me.txtNumero.Size = New System.Drawing.Size(100, 23)
            Me.txtNumero.TabIndex = 3
            '
            'lblObs
            '
            Me.lblObs.AutoSize = True
            Me.lblObs.Location = New System.Drawing.Point(15, 55)
            Me.lblObs.Name = "lblObs"
            Me.lblObs.Size = New System.Drawing.Size(72, 15)
            Me.lblObs.TabIndex = 4
            Me.lblObs.Text = "Observação:"
            '
            'txtObs
            '
            Me.txtObs.Location = New System.Drawing.Point(95, 51)
            Me.txtObs.Name = "txtObs"
            Me.txtObs.Size = New System.Drawing.Size(425, 23)
            Me.txtObs.TabIndex = 5
            '
            'frmCadastroNis
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.ClientSize = New System.Drawing.Size(560, 247)
            Me.Controls.Add(Me.gpbTarifaSocial)
            Me.Controls.Add(Me.gpbConsumidor)
            Me.Controls.Add(Me.txtProtocolo)
            Me.Controls.Add(Me.lblProtocolo)
            Me.Controls.Add(Me.ToolStrip1)
            Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.Name = "frmCadastroNis"
            Me.ShowInTaskbar = False
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
            Me.Text = "Cadastro do NIS"
            Me.ToolStrip1.ResumeLayout(False)
            Me.ToolStrip1.PerformLayout()
            Me.gpbConsumidor.ResumeLayout(False)
            Me.gpbConsumidor.PerformLayout()
            Me.gpbTarifaSocial.ResumeLayout(False)
            Me.gpbTarifaSocial.PerformLayout()
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub
        Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
        Friend WithEvents btSalvar As System.Windows.Forms.ToolStripButton
        Friend WithEvents btCancelar As System.Windows.Forms.ToolStripButton
        Friend WithEvents lblProtocolo As System.Windows.Forms.Label
        Friend WithEvents txtProtocolo As System.Windows.Forms.TextBox
        Friend WithEvents gpbConsumidor As System.Windows.Forms.GroupBox
        Friend WithEvents lblCodigoConsumidor As System.Windows.Forms.Label
        Friend WithEvents txtCodigoConsumidor As System.Windows.Forms.TextBox
        Friend WithEvents txtNome As System.Windows.Forms.TextBox
        Friend WithEvents lblCpfCnpj As System.Windows.Forms.Label
        Friend WithEvents txtCpfCnpj As System.Windows.Forms.TextBox
        Friend WithEvents lblCodigoUc As System.Windows.Forms.Label
        Friend WithEvents txtCodigoUc As System.Windows.Forms.TextBox
        Friend WithEvents lblZlc As System.Windows.Forms.Label
        Friend WithEvents txtZlc As System.Windows.Forms.TextBox
        Friend WithEvents gpbTarifaSocial As System.Windows.Forms.GroupBox
        Friend WithEvents lblTipo As System.Windows.Forms.Label
        Friend WithEvents cmbTipo As System.Windows.Forms.ComboBox
        Friend WithEvents lblNumero As System.Windows.Forms.Label
        Friend WithEvents txtNumero As System.Windows.Forms.TextBox
        Friend WithEvents lblObs As System.Windows.Forms.Label
        Friend WithEvents txtObs As System.Windows.Forms.TextBox

    End Class

End Namespace
