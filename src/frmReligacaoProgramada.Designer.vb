<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReligacaoProgramada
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
        Me.GroupBox3.Text = "Solicitação de Religação Programada"
        '
        'frmReligacaoProgramada
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "frmReligacaoProgramada"
        Me.Text = "Solicitação de Religação Programada"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
