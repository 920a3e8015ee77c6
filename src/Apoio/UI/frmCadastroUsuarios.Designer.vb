Namespace Global.Apoio.UI

    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class frmCadastroUsuarios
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
            Me.lvUsuarios = New System.Windows.Forms.ListView()
            Me.colLogin = New System.Windows.Forms.ColumnHeader()
            Me.colNome = New System.Windows.Forms.ColumnHeader()
            Me.colAdministrador = New System.Windows.Forms.ColumnHeader()
            Me.colUltimoAcesso = New System.Windows.Forms.ColumnHeader()
            Me.gbUsuario = New System.Windows.Forms.GroupBox()
            Me.labelLogin = New System.Windows.Forms.Label()
            Me.txtLogin = New System.Windows.Forms.TextBox()
            Me.labelNome = New System.Windows.Forms.Label()
            Me.txtNome = New System.Windows.Forms.TextBox()
            Me.labelSenha = New System.Windows.Forms.Label()
            Me.txtSenha = New System.Windows.Forms.TextBox()
            Me.chkAdministrador = New System.Windows.Forms.CheckBox()
            Me.labelPerfilMenu = New System.Windows.Forms.Label()
            Me.cmbPerfilMenu = New System.Windows.Forms.ComboBox()
            Me.gbEmpresas = New System.Windows.Forms.GroupBox()
            Me.clbEmpresas = New System.Windows.Forms.CheckedListBox()
            Me.ToolStrip1.SuspendLayout()
            Me.gbUsuario.SuspendLayout()
            Me.gbEmpresas.SuspendLayout()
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
            'lvUsuarios
            '
            Me.lvUsuarios.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colLogin, Me.colNome, Me.colAdministrador, Me.colUltimoAcesso})
            Me.lvUsuarios.FullRowSelect = True
            Me.lvUsuarios.GridLines = True
            Me.lvUsuarios.HideSelection = False
            Me.lvUsuarios.Location = New System.Drawing.Point(12, 57)
            Me.lvUsuarios.MultiSelect = False
            Me.lvUsuarios.Name = "lvUsuarios"
            Me.lvUsuarios.Size = New System.Drawing.Size(400, 492)
            Me.lvUsuarios.TabIndex = 1
            Me.lvUsuarios.UseCompatibleStateImageBehavior = False
            Me.lvUsuarios.View = System.Windows.Forms.View.Details
            '
            'colLogin
            '
            Me.colLogin.Text = "Login"
            Me.colLogin.Width = 90
            '
            'colNome
            '
            Me.colNome.Text = "Nome"
            Me.colNome.Width = 150
            '
            'colAdministrador
            '
            Me.colAdministrador.Text = "Adm."
            Me.colAdministrador.Width = 45
            '
            'colUltimoAcesso
            '
            Me.colUltimoAcesso.Text = "Último acesso"
            Me.colUltimoAcesso.Width = 105
            '
            'gbUsuario
            '
            Me.gbUsuario.Controls.Add(Me.labelLogin)
            Me.gbUsuario.Controls.Add(Me.txtLogin)
            Me.gbUsuario.Controls.Add(Me.labelNome)
            Me.gbUsuario.Controls.Add(Me.txtNome)
            Me.gbUsuario.Controls.Add(Me.labelSenha)
            Me.gbUsuario.Controls.Add(Me.txtSenha)
            Me.gbUsuario.Controls.Add(Me.chkAdministrador)
            Me.gbUsuario.Controls.Add(Me.labelPerfilMenu)
            Me.gbUsuario.Controls.Add(Me.cmbPerfilMenu)
            Me.gbUsuario.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.gbUsuario.Location = New System.Drawing.Point(418, 57)
            Me.gbUsuario.Name = "gbUsuario"
            Me.gbUsuario.Size = New System.Drawing.Size(354, 180)
            Me.gbUsuario.TabIndex = 2
            Me.gbUsuario.TabStop = False
            Me.gbUsuario.Text = "Usuário"
            '
            'labelLogin
            '
            Me.labelLogin.AutoSize = True
            Me.labelLogin.Location = New System.Drawing.Point(6, 25)
            Me.labelLogin.Name = "labelLogin"
            Me.labelLogin.Size = New System.Drawing.Size(40, 15)
            Me.labelLogin.TabIndex = 0
            Me.labelLogin.Text = "Login:"
            '
            'txtLogin
            '
            Me.txtLogin.AccessibleDescription = "Login"
            Me.txtLogin.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.txtLogin.Location = New System.Drawing.Point(110, 22)
            Me.txtLogin.MaxLength = 255
            Me.txtLogin.Name = "txtLogin"
            Me.txtLogin.Size = New System.Drawing.Size(238, 23)
            Me.txtLogin.TabIndex = 1
            '
            'labelNome
            '
            Me.labelNome.AutoSize = True
            Me.labelNome.Location = New System.Drawing.Point(6, 54)
            Me.labelNome.Name = "labelNome"
            Me.labelNome.Size = New System.Drawing.Size(42, 15)
            Me.labelNome.TabIndex = 2
            Me.labelNome.Text = "Nome:"
            '
            'txtNome
            '
            Me.txtNome.AccessibleDescription = "Nome"
            Me.txtNome.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.txtNome.Location = New System.Drawing.Point(110, 51)
            Me.txtNome.MaxLength = 255
            Me.txtNome.Name = "txtNome"
            Me.txtNome.Size = New System.Drawing.Size(238, 23)
            Me.txtNome.TabIndex = 3
            '
            'labelSenha
            '
            Me.labelSenha.AutoSize = True
            Me.labelSenha.Location = New System.Drawing.Point(6, 83)
            Me.labelSenha.Name = "labelSenha"
            Me.labelSenha.Size = New System.Drawing.Size(44, 15)
            Me.labelSenha.TabIndex = 4
            Me.labelSenha.Text = "Senha:"
            '
            'txtSenha
            '
            Me.txtSenha.AccessibleDescription = "Senha"
            Me.txtSenha.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.txtSenha.Location = New System.Drawing.Point(110, 80)
            Me.txtSenha.MaxLength = 255
            Me.txtSenha.Name = "txtSenha"
            Me.txtSenha.Size = New System.Drawing.Size(238, 23)
            Me.txtSenha.TabIndex = 5
            Me.txtSenha.UseSystemPasswordChar = True
            '
            'chkAdministrador
            '
            Me.chkAdministrador.AutoSize = True
            Me.chkAdministrador.Location = New System.Drawing.Point(110, 109)
            Me.chkAdministrador.Name = "chkAdministrador"
            Me.chkAdministrador.Size = New System.Drawing.Size(106, 19)
            Me.chkAdministrador.TabIndex = 6
            Me.chkAdministrador.Text = "Administrador"
            Me.chkAdministrador.UseVisualStyleBackColor = True
            '
            'labelPerfilMenu
            '
            Me.labelPerfilMenu.AutoSize = True
            Me.labelPerfilMenu.Location = New System.Drawing.Point(6, 141)
            Me.labelPerfilMenu.Name = "labelPerfilMenu"
            Me.labelPerfilMenu.Size = New System.Drawing.Size(98, 15)
            Me.labelPerfilMenu.TabIndex = 7
            Me.labelPerfilMenu.Text = "Perfil de menus:"
            '
            'cmbPerfilMenu
            '
            Me.cmbPerfilMenu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Me.cmbPerfilMenu.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.cmbPerfilMenu.FormattingEnabled = True
            Me.cmbPerfilMenu.Location = New System.Drawing.Point(110, 138)
            Me.cmbPerfilMenu.Name = "cmbPerfilMenu"
            Me.cmbPerfilMenu.Size = New System.Drawing.Size(238, 23)
            Me.cmbPerfilMenu.TabIndex = 8
            '
            'gbEmpresas
            '
            Me.gbEmpresas.Controls.Add(Me.clbEmpresas)
            Me.gbEmpresas.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.gbEmpresas.Location = New System.Drawing.Point(418, 243)
            Me.gbEmpresas.Name = "gbEmpresas"
            Me.gbEmpresas.Size = New System.Drawing.Size(354, 306)
            Me.gbEmpresas.TabIndex = 3
            Me.gbEmpresas.TabStop = False
            Me.gbEmpresas.Text = "Empresas que pode acessar"
            '
            'clbEmpresas
            '
            Me.clbEmpresas.CheckOnClick = True
            Me.clbEmpresas.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.clbEmpresas.FormattingEnabled = True
            Me.clbEmpresas.Location = New System.Drawing.Point(6, 22)
            Me.clbEmpresas.Name = "clbEmpresas"
            Me.clbEmpresas.Size = New System.Drawing.Size(342, 274)
            Me.clbEmpresas.TabIndex = 0
            '
            'frmCadastroUsuarios
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.ClientSize = New System.Drawing.Size(784, 561)
            Me.Controls.Add(Me.gbEmpresas)
            Me.Controls.Add(Me.gbUsuario)
            Me.Controls.Add(Me.lvUsuarios)
            Me.Controls.Add(Me.ToolStrip1)
            Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
            Me.MaximizeBox = False
            Me.Name = "frmCadastroUsuarios"
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
            Me.Text = "Contas de Usuário"
            Me.ToolStrip1.ResumeLayout(False)
            Me.ToolStrip1.PerformLayout()
            Me.gbUsuario.ResumeLayout(False)
            Me.gbUsuario.PerformLayout()
            Me.gbEmpresas.ResumeLayout(False)
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub
        Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
        Friend WithEvents btNovo As System.Windows.Forms.ToolStripButton
        Friend WithEvents btSalvar As System.Windows.Forms.ToolStripButton
        Friend WithEvents btFechar As System.Windows.Forms.ToolStripButton
        Friend WithEvents lvUsuarios As System.Windows.Forms.ListView
        Friend WithEvents colLogin As System.Windows.Forms.ColumnHeader
        Friend WithEvents colNome As System.Windows.Forms.ColumnHeader
        Friend WithEvents colAdministrador As System.Windows.Forms.ColumnHeader
        Friend WithEvents colUltimoAcesso As System.Windows.Forms.ColumnHeader
        Friend WithEvents gbUsuario As System.Windows.Forms.GroupBox
        Friend WithEvents labelLogin As System.Windows.Forms.Label
        Friend WithEvents txtLogin As System.Windows.Forms.TextBox
        Friend WithEvents labelNome As System.Windows.Forms.Label
        Friend WithEvents txtNome As System.Windows.Forms.TextBox
        Friend WithEvents labelSenha As System.Windows.Forms.Label
        Friend WithEvents txtSenha As System.Windows.Forms.TextBox
        Friend WithEvents chkAdministrador As System.Windows.Forms.CheckBox
        Friend WithEvents labelPerfilMenu As System.Windows.Forms.Label
        Friend WithEvents cmbPerfilMenu As System.Windows.Forms.ComboBox
        Friend WithEvents gbEmpresas As System.Windows.Forms.GroupBox
        Friend WithEvents clbEmpresas As System.Windows.Forms.CheckedListBox

    End Class

End Namespace
