<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDesligamentoProgramado
    Inherits frmSolicitacaoOSMedidor

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.dtpReligamento = New System.Windows.Forms.DateTimePicker()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label15)
        Me.GroupBox3.Controls.Add(Me.dtpReligamento)
        Me.GroupBox3.Size = New System.Drawing.Size(770, 113)
        Me.GroupBox3.Text = "Solicitação de Desligamento Programado"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(16, 83)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(61, 15)
        Me.Label15.TabIndex = 4
        Me.Label15.Text = "Religação:"
        '
        'dtpReligamento
        '
        Me.dtpReligamento.AccessibleDescription = "Data prevista de religação"
        Me.dtpReligamento.CustomFormat = "dd/MM/yyyy HH:mm"
        Me.dtpReligamento.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpReligamento.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpReligamento.Location = New System.Drawing.Point(83, 80)
        Me.dtpReligamento.Name = "dtpReligamento"
        Me.dtpReligamento.Size = New System.Drawing.Size(140, 23)
        Me.dtpReligamento.TabIndex = 5
        '
        'frmDesligamentoProgramado
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(794, 481)
        Me.Name = "frmDesligamentoProgramado"
        Me.Text = "Solicitação de Desligamento Programado"
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents dtpReligamento As System.Windows.Forms.DateTimePicker
End Class
