Namespace Global.Apoio.UI

    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class frmMensagem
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
            Me.components = New System.ComponentModel.Container()
            Me.labelMensagem = New System.Windows.Forms.Label()
            Me.tmrFechar = New System.Windows.Forms.Timer(Me.components)
            Me.SuspendLayout()
            '
            'labelMensagem
            '
            Me.labelMensagem.Dock = System.Windows.Forms.DockStyle.Fill
            Me.labelMensagem.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.labelMensagem.Location = New System.Drawing.Point(0, 0)
            Me.labelMensagem.Name = "labelMensagem"
            Me.labelMensagem.Padding = New System.Windows.Forms.Padding(10)
            Me.labelMensagem.Size = New System.Drawing.Size(380, 100)
            Me.labelMensagem.TabIndex = 0
            Me.labelMensagem.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'tmrFechar
            '
            '
            'frmMensagem
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.ClientSize = New System.Drawing.Size(380, 100)
            Me.Controls.Add(Me.labelMensagem)
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.Name = "frmMensagem"
            Me.ShowInTaskbar = False
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
            Me.Text = "Mensagem"
            Me.ResumeLayout(False)

        End Sub
        Friend WithEvents labelMensagem As System.Windows.Forms.Label
        Friend WithEvents tmrFechar As System.Windows.Forms.Timer

    End Class

End Namespace
