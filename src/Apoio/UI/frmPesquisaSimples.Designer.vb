Namespace Global.Apoio.UI

    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class frmPesquisaSimples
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
            Me.gbxCriterioPesquisa = New System.Windows.Forms.GroupBox()
            Me.txtCriterios = New System.Windows.Forms.TextBox()
            Me.btPesquisar = New System.Windows.Forms.Button()
            Me.gbxResultadoPesquisa = New System.Windows.Forms.GroupBox()
            Me.dtgResultado = New System.Windows.Forms.DataGridView()
            Me.btSelecionar = New System.Windows.Forms.Button()
            Me.btFechar = New System.Windows.Forms.Button()
            Me.gbxCriterioPesquisa.SuspendLayout()
            Me.gbxResultadoPesquisa.SuspendLayout()
            CType(Me.dtgResultado, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.SuspendLayout()
            '
            'gbxCriterioPesquisa
            '
            Me.gbxCriterioPesquisa.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.gbxCriterioPesquisa.Controls.Add(Me.txtCriterios)
            Me.gbxCriterioPesquisa.Controls.Add(Me.btPesquisar)
            Me.gbxCriterioPesquisa.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.gbxCriterioPesquisa.Location = New System.Drawing.Point(12, 12)
            Me.gbxCriterioPesquisa.Name = "gbxCriterioPesquisa"
            Me.gbxCriterioPesquisa.Size = New System.Drawing.Size(760, 55)
            Me.gbxCriterioPesquisa.TabIndex = 0
            Me.gbxCriterioPesquisa.TabStop = False
            Me.gbxCriterioPesquisa.Text = "Critérios de Pesquisa"
            '
            'txtCriterios
            '
            Me.txtCriterios.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.txtCriterios.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.txtCriterios.Location = New System.Drawing.Point(15, 22)
            Me.txtCriterios.Name = "txtCriterios"
            Me.txtCriterios.Size = New System.Drawing.Size(643, 23)
            Me.txtCriterios.TabIndex = 0
            '
            'btPesquisar
            '
            Me.btPesquisar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.btPesquisar.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.btPesquisar.Location = New System.Drawing.Point(670, 21)
            Me.btPesquisar.Name = "btPesquisar"
            Me.btPesquisar.Size = New System.Drawing.Size(75, 25)
            Me.btPesquisar.TabIndex = 1
            Me.btPesquisar.Text = "Pesquisar"
            Me.btPesquisar.UseVisualStyleBackColor = True
            '
            'gbxResultadoPesquisa
            '
            Me.gbxResultadoPesquisa.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.gbxResultadoPesquisa.Controls.Add(Me.dtgResultado)
            Me.gbxResultadoPesquisa.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.gbxResultadoPesquisa.Location = New System.Drawing.Point(12, 73)
            Me.gbxResultadoPesquisa.Name = "gbxResultadoPesquisa"
            Me.gbxResultadoPesquisa.Padding = New System.Windows.Forms.Padding(5, 3, 5, 5)
            Me.gbxResultadoPesquisa.Size = New System.Drawing.Size(760, 440)
            Me.gbxResultadoPesquisa.TabIndex = 1
            Me.gbxResultadoPesquisa.TabStop = False
            Me.gbxResultadoPesquisa.Text = "Resultado da Pesquisa"
            '
            'dtgResultado
            '
            Me.dtgResultado.AllowUserToAddRows = False
            Me.dtgResultado.AllowUserToDeleteRows = False
            Me.dtgResultado.AllowUserToResizeRows = False
            Me.dtgResultado.BackgroundColor = System.Drawing.SystemColors.Window
            Me.dtgResultado.Dock = System.Windows.Forms.DockStyle.Fill
            Me.dtgResultado.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.dtgResultado.MultiSelect = False
            Me.dtgResultado.Name = "dtgResultado"
            Me.dtgResultado.ReadOnly = True
            Me.dtgResultado.RowHeadersVisible = False
            Me.dtgResultado.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
            Me.dtgResultado.TabIndex = 0
            '
            'btSelecionar
            '
            Me.btSelecionar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.btSelecionar.Location = New System.Drawing.Point(616, 524)
            Me.btSelecionar.Name = "btSelecionar"
            Me.btSelecionar.Size = New System.Drawing.Size(75, 25)
            Me.btSelecionar.TabIndex = 2
            Me.btSelecionar.Text = "Selecionar"
            Me.btSelecionar.UseVisualStyleBackColor = True
            '
            'btFechar
            '
            Me.btFechar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.btFechar.Location = New System.Drawing.Point(697, 524)
            Me.btFechar.Name = "btFechar"
            Me.btFechar.Size = New System.Drawing.Size(75, 25)
            Me.btFechar.TabIndex = 3
            Me.btFechar.Text = "Fechar"
            Me.btFechar.UseVisualStyleBackColor = True
            '
            'frmPesquisaSimples
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.CancelButton = Me.btFechar
            Me.ClientSize = New System.Drawing.Size(784, 561)
            Me.Controls.Add(Me.btFechar)
            Me.Controls.Add(Me.btSelecionar)
            Me.Controls.Add(Me.gbxResultadoPesquisa)
            Me.Controls.Add(Me.gbxCriterioPesquisa)
            Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.Name = "frmPesquisaSimples"
            Me.ShowInTaskbar = False
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
            Me.Text = "Pesquisar"
            Me.gbxCriterioPesquisa.ResumeLayout(False)
            Me.gbxCriterioPesquisa.PerformLayout()
            Me.gbxResultadoPesquisa.ResumeLayout(False)
            CType(Me.dtgResultado, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ResumeLayout(False)

        End Sub
        Friend WithEvents gbxCriterioPesquisa As System.Windows.Forms.GroupBox
        Friend WithEvents txtCriterios As System.Windows.Forms.TextBox
        Friend WithEvents btPesquisar As System.Windows.Forms.Button
        Friend WithEvents gbxResultadoPesquisa As System.Windows.Forms.GroupBox
        Friend WithEvents dtgResultado As System.Windows.Forms.DataGridView
        Friend WithEvents btSelecionar As System.Windows.Forms.Button
        Friend WithEvents btFechar As System.Windows.Forms.Button

    End Class

End Namespace
