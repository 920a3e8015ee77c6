Namespace Global.AutoUpdate

    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class frmAtualizacaoAutomatica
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
            Me.pgbProgresso = New System.Windows.Forms.ProgressBar()
            Me.labelProgresso = New System.Windows.Forms.Label()
            Me.SuspendLayout()
            '
            'labelArquivo
            '
            Me.labelArquivo.AutoEllipsis = True
            Me.labelArquivo.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.labelArquivo.Location = New System.Drawing.Point(12, 15)
            Me.labelArquivo.Name = "labelArquivo"
            Me.labelArquivo.Size = New System.Drawing.Size(440, 16)
            Me.labelArquivo.TabIndex = 0
            Me.labelArquivo.Text = "Verificando os arquivos da atualização..."
            '
            'pgbProgresso
            '
            Me.pgbProgresso.Location = New System.Drawing.Point(12, 38)
            Me.pgbProgresso.Name = "pgbProgresso"
            Me.pgbProgresso.Size = New System.Drawing.Size(440, 20)
            Me.pgbProgresso.TabIndex = 1
            '
            'labelProgresso
            '
            Me.labelProgresso.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.labelProgresso.Location = New System.Drawing.Point(12, 65)
            Me.labelProgresso.Name = "labelProgresso"
            Me.labelProgresso.Size = New System.Drawing.Size(440, 16)
            Me.labelProgresso.TabIndex = 2
            '
            'frmAtualizacaoAutomatica
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.ClientSize = New System.Drawing.Size(464, 95)
            Me.ControlBox = False
            Me.Controls.Add(Me.labelProgresso)
            Me.Controls.Add(Me.pgbProgresso)
            Me.Controls.Add(Me.labelArquivo)
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.Name = "frmAtualizacaoAutomatica"
            Me.ShowIcon = False
            Me.ShowInTaskbar = False
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
            Me.Text = "Atualização Automática"
            Me.ResumeLayout(False)

        End Sub
        Friend WithEvents labelArquivo As System.Windows.Forms.Label
        Friend WithEvents pgbProgresso As System.Windows.Forms.ProgressBar
        Friend WithEvents labelProgresso As System.Windows.Forms.Label

    End Class

End Namespace
