Namespace Global.Apoio.UI

    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class frmRelatorio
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
            Me.crvRelatorio = New CrystalDecisions.Windows.Forms.CrystalReportViewer()
            Me.SuspendLayout()
            '
            'crvRelatorio
            '
            Me.crvRelatorio.Dock = System.Windows.Forms.DockStyle.Fill
            Me.crvRelatorio.Location = New System.Drawing.Point(0, 0)
            Me.crvRelatorio.Name = "crvRelatorio"
            Me.crvRelatorio.Size = New System.Drawing.Size(784, 561)
            Me.crvRelatorio.TabIndex = 0
            '
            'frmRelatorio
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.ClientSize = New System.Drawing.Size(784, 561)
            Me.Controls.Add(Me.crvRelatorio)
            Me.Name = "frmRelatorio"
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
            Me.Text = "Relatório"
            Me.ResumeLayout(False)

        End Sub
        Friend WithEvents crvRelatorio As CrystalDecisions.Windows.Forms.CrystalReportViewer

    End Class

End Namespace
