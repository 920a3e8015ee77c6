Namespace Global.Apoio.UI

    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class frmAguarde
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
            Me.labelMensagem = New System.Windows.Forms.Label()
            Me.SuspendLayout()
            '
            'labelMensagem
            '
            Me.labelMensagem.Dock = System.Windows.Forms.DockStyle.Fill
            Me.labelMensagem.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.labelMensagem.Location = New System.Drawing.Point(0, 0)
            Me.labelMensagem.Name = "labelMensagem"
            Me.labelMensagem.Padding = New System.Windows.Forms.Padding(10)
            Me.labelMensagem.Size = New System.Drawing.Size(380, 80)
            Me.labelMensagem.TabIndex = 0
            Me.labelMensagem.Text = "Aguarde..."
            Me.labelMensagem.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            Me.labelMensagem.UseWaitCursor = True
            '
            'frmAguarde
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.ClientSize = New System.Drawing.Size(380, 80)
            Me.ControlBox = False
            Me.Controls.Add(Me.labelMensagem)
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.Name = "frmAguarde"
            Me.ShowIcon = False
            Me.ShowInTaskbar = False
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
            Me.Text = "Aguarde"
            Me.UseWaitCursor = True
            Me.ResumeLayout(False)

        End Sub
        Friend WithEvents labelMensagem As System.Windows.Forms.Label

    End Class

End Namespace
