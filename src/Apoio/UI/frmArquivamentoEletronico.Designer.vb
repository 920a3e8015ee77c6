Namespace Global.Apoio.UI

    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class frmArquivamentoEletronico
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
            Me.labelArquivo = New System.Windows.Forms.Label()
            Me.txtArquivo = New System.Windows.Forms.TextBox()
            Me.btLocalizar = New System.Windows.Forms.Button()
            Me.btAnexar = New System.Windows.Forms.Button()
            Me.lvDocumentos = New System.Windows.Forms.ListView()
            Me.chCodigo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
            Me.chDataHora = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
            Me.chUsuario = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
            Me.picMiniatura = New System.Windows.Forms.PictureBox()
            Me.btAbrir = New System.Windows.Forms.Button()
            Me.btExcluir = New System.Windows.Forms.Button()
            Me.btFechar = New System.Windows.Forms.Button()
            Me.dlgAbrir = New System.Windows.Forms.OpenFileDialog()
            CType(Me.picMiniatura, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.SuspendLayout()
            '
            'labelArquivo
            '
            Me.labelArquivo.AutoSize = True
            Me.labelArquivo.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.labelArquivo.Location = New System.Drawing.Point(12, 15)
            Me.labelArquivo.Name = "labelArquivo"
            Me.labelArquivo.Size = New System.Drawing.Size(68, 16)
            Me.labelArquivo.TabIndex = 0
            Me.labelArquivo.Text = "Arquivo:"
            '
            'txtArquivo
            '
            Me.txtArquivo.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.txtArquivo.Location = New System.Drawing.Point(86, 12)
            Me.txtArquivo.Name = "txtArquivo"
            Me.txtArquivo.Size = New System.Drawing.Size(380, 23)
            Me.txtArquivo.TabIndex = 1
            '
            'btLocalizar
            '
            Me.btLocalizar.Location = New System.Drawing.Point(472, 11)
            Me.btLocalizar.Name = "btLocalizar"
            Me.btLocalizar.Size = New System.Drawing.Size(30, 25)
            Me.btLocalizar.TabIndex = 2
            Me.btLocalizar.Text = "..."
            Me.btLocalizar.UseVisualStyleBackColor = True
            '
            'btAnexar
            '
            Me.btAnexar.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.btAnexar.Location = New System.Drawing.Point(508, 10)
            Me.btAnexar.Name = "btAnexar"
            Me.btAnexar.Size = New System.Drawing.Size(100, 27)
            Me.btAnexar.TabIndex = 3
            Me.btAnexar.Text = "Anexar"
            Me.btAnexar.UseVisualStyleBackColor = True
            '
            'lvDocumentos
            '
            Me.lvDocumentos.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chCodigo, Me.chDataHora, Me.chUsuario})
            Me.lvDocumentos.FullRowSelect = True
            Me.lvDocumentos.GridLines = True
            Me.lvDocumentos.HideSelection = False
            Me.lvDocumentos.Location = New System.Drawing.Point(12, 48)
            Me.lvDocumentos.MultiSelect = False
            Me.lvDocumentos.Name = "lvDocumentos"
            Me.lvDocumentos.Size = New System.Drawing.Size(454, 250)
            Me.lvDocumentos.TabIndex = 4
            Me.lvDocumentos.UseCompatibleStateImageBehavior = False
            Me.lvDocumentos.View = System.Windows.Forms.View.Details
            '
            'chCodigo
            '
            Me.chCodigo.Text = "Código"
            Me.chCodigo.Width = 80
            '
            'chDataHora
            '
            Me.chDataHora.Text = "Data/Hora"
            Me.chDataHora.Width = 140
            '
            'chUsuario
            '
            Me.chUsuario.Text = "Usuário"
            Me.chUsuario.Width = 210
            '
            'picMiniatura
            '
            Me.picMiniatura.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            Me.picMiniatura.Location = New System.Drawing.Point(472, 48)
            Me.picMiniatura.Name = "picMiniatura"
            Me.picMiniatura.Size = New System.Drawing.Size(136, 136)
            Me.picMiniatura.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
            Me.picMiniatura.TabIndex = 5
            Me.picMiniatura.TabStop = False
            '
            'btAbrir
            '
            Me.btAbrir.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.btAbrir.Location = New System.Drawing.Point(12, 310)
            Me.btAbrir.Name = "btAbrir"
            Me.btAbrir.Size = New System.Drawing.Size(100, 30)
            Me.btAbrir.TabIndex = 6
            Me.btAbrir.Text = "Abrir"
            Me.btAbrir.UseVisualStyleBackColor = True
            '
            'btExcluir
            '
            Me.btExcluir.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.btExcluir.Location = New System.Drawing.Point(118, 310)
            Me.btExcluir.Name = "btExcluir"
            Me.btExcluir.Size = New System.Drawing.Size(100, 30)
            Me.btExcluir.TabIndex = 7
            Me.btExcluir.Text = "Excluir"
            Me.btExcluir.UseVisualStyleBackColor = True
            '
            'btFechar
            '
            Me.btFechar.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.btFechar.Location = New System.Drawing.Point(508, 310)
            Me.btFechar.Name = "btFechar"
            Me.btFechar.Size = New System.Drawing.Size(100, 30)
            Me.btFechar.TabIndex = 8
            Me.btFechar.Text = "Fechar"
            Me.btFechar.UseVisualStyleBackColor = True
            '
            'frmArquivamentoEletronico
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.CancelButton = Me.btFechar
            Me.ClientSize = New System.Drawing.Size(620, 352)
            Me.Controls.Add(Me.btFechar)
            Me.Controls.Add(Me.btExcluir)
            Me.Controls.Add(Me.btAbrir)
            Me.Controls.Add(Me.picMiniatura)
            Me.Controls.Add(Me.lvDocumentos)
            Me.Controls.Add(Me.btAnexar)
            Me.Controls.Add(Me.btLocalizar)
            Me.Controls.Add(Me.txtArquivo)
            Me.Controls.Add(Me.labelArquivo)
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.Name = "frmArquivamentoEletronico"
            Me.ShowIcon = False
            Me.ShowInTaskbar = False
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
            Me.Text = "Arquivamento Eletrônico"
            CType(Me.picMiniatura, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub
        Friend WithEvents labelArquivo As System.Windows.Forms.Label
        Friend WithEvents txtArquivo As System.Windows.Forms.TextBox
        Friend WithEvents btLocalizar As System.Windows.Forms.Button
        Friend WithEvents btAnexar As System.Windows.Forms.Button
        Friend WithEvents lvDocumentos As System.Windows.Forms.ListView
        Friend WithEvents chCodigo As System.Windows.Forms.ColumnHeader
        Friend WithEvents chDataHora As System.Windows.Forms.ColumnHeader
        Friend WithEvents chUsuario As System.Windows.Forms.ColumnHeader
        Friend WithEvents picMiniatura As System.Windows.Forms.PictureBox
        Friend WithEvents btAbrir As System.Windows.Forms.Button
        Friend WithEvents btExcluir As System.Windows.Forms.Button
        Friend WithEvents btFechar As System.Windows.Forms.Button
        Friend WithEvents dlgAbrir As System.Windows.Forms.OpenFileDialog

    End Class

End Namespace
