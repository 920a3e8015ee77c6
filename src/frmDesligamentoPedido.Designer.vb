<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDesligamentoPedido
    Inherits frmSolicitacaoOSMedidor

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'GroupBox3
        '
        Me.GroupBox3.Text = "Solicitação de Desligamento"
        '
        'frmDesligamentoPedido
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "frmDesligamentoPedido"
        Me.Text = "Solicitação de Desligamento a Pedido"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
