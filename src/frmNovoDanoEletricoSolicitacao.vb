' Designer-generated partial form that disposes its component container along with itself and
' declares three labels, an image list and a private DataRow field.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmNovoDanoEletricoSolicitacao
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Container components are released only on an explicit Dispose call, not during
            ' finalization, and only when the container was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs in Finally so the base form is still disposed if releasing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblEQ_Prazo_Qtde As System.Windows.Forms.Label
    Friend WithEvents lblEQ_Prazo_Sigla As System.Windows.Forms.Label
    Friend WithEvents lblSinalAgendamento As System.Windows.Forms.Label
    Friend WithEvents imlAuxiliar As System.Windows.Forms.ImageList

#Region " Declaraçoes "

    Private idtw_Eq_Registros As DataRow

#End Region

End Class
