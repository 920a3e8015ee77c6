Namespace Global.Apoio.UI

    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class frmResultado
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
            Me.tabResultado = New System.Windows.Forms.TabControl()
            Me.btFechar = New System.Windows.Forms.Button()
            Me.SuspendLayout()
            '
            'tabResultado
            '
            Me.tabResultado.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.tabResultado.Location = New System.Drawing.Point(12, 12)
            Me.tabResultado.Name = "tabResultado"
            Me.tabResultado.SelectedIndex = 0
            Me.tabResultado.Size = New System.Drawing.Size(760, 505)
            Me.tabResultado.TabIndex = 0
            '
            'btFechar
            '
            Me.btFechar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.btFechar.Location = New System.Drawing.Point(697, 525)
            Me.btFechar.Name = "btFechar"
            Me.btFechar.Size = New System.Drawing.Size(75, 25)
            Me.btFechar.TabIndex = 1
            Me.btFechar.Text = "Fechar"
            Me.btFechar.UseVisualStyleBackColor = True
            '
            'frmResultado
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.CancelButton = Me.btFechar
            Me.ClientSize = New System.Drawing.Size(784, 561)
            Me.Controls.Add(Me.btFechar)
            Me.Controls.Add(Me.tabResultado)
            Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.MinimizeBox = False
            Me.Name = "frmResultado"
            Me.ShowInTaskbar = False
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
            Me.Text = "Resultado"
            Me.ResumeLayout(False)

        End Sub
        Friend WithEvents tabResultado As System.Windows.Forms.TabControl
        Friend WithEvents btFechar As System.Windows.Forms.Button

    End Class

End Namespace
