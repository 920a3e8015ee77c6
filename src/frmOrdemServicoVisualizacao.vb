' Defines the designer side of a Windows Forms form, holding its buttons, toolbar buttons, text
' boxes, labels and a tab page as fields, plus four fields of page state. Dispose frees the
' designer's component container before the base form disposes itself. The state fields start at
' zero or False and are shared by any code of the class that reads or sets them.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmOrdemServicoVisualizacao
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes sure the base form is disposed even if disposing the components
        ' container throws.
        Try
            ' When disposing is False the call comes from the finalizer, so managed components are
            ' left alone; components stays Nothing when nothing was ever added to the container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs after the container is cleared, so the form's handle and child controls are
            ' released last.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods with Handles clauses on these fields receive their events, and
    ''' assigning a new control to a field moves those handlers to it.
    ''' </summary>
    Friend WithEvents btVerReprovação As System.Windows.Forms.Button
    Friend WithEvents btVerAgendamento As System.Windows.Forms.Button
    Friend WithEvents btVerAlocacao As System.Windows.Forms.Button
    Friend WithEvents btVerConclusao As System.Windows.Forms.Button
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuDesligamentoProgramado As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btImpReclamacao As System.Windows.Forms.ToolStripButton
    Friend WithEvents btImpSolicitacao As System.Windows.Forms.ToolStripButton
    Friend WithEvents btImpCroqui As System.Windows.Forms.ToolStripButton
    Friend WithEvents btImpContratoNovaLigacao As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btImpVistoria As System.Windows.Forms.ToolStripButton
    Friend WithEvents btImpAcompanhamento As System.Windows.Forms.ToolStripButton
    Friend WithEvents btImpLaudoDanoEletrico As System.Windows.Forms.ToolStripButton
    Friend WithEvents btImpAnalisePerturbacaoPeriodo As System.Windows.Forms.ToolStripButton
    Friend WithEvents btImpCargaInstalada As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtJustificativa As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents btSalvar As System.Windows.Forms.ToolStripButton
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents txtHistoricoConclusao As System.Windows.Forms.TextBox
    Friend WithEvents txtMediacao As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents btHistoricoOS As System.Windows.Forms.ToolStripButton
    Friend WithEvents btImpParcelamento As System.Windows.Forms.ToolStripButton
    Friend WithEvents btVerParcelamento As System.Windows.Forms.Button
    Friend WithEvents txtDataParcelamento As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents btImpTransferencia As System.Windows.Forms.ToolStripButton
    Friend WithEvents btImpParcelamentoDet As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtPrioridadeISO As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtPrazoISO As System.Windows.Forms.TextBox
    Friend WithEvents btFormulaReprovaPoda As System.Windows.Forms.ToolStripButton
    Friend WithEvents btImpTermoInspencao As System.Windows.Forms.ToolStripButton

    'Propriedades gerais da tela/pagina
    Dim os_id As Long
    ''' <summary>
    ''' Class-level Dim makes these fields private; os_id above is Long while this and id_uc are
    ''' Integer, so a value above 2,147,483,647 fits only in os_id.
    ''' </summary>
    Dim os_id_sub As Integer
    Dim id_uc As Integer
    ''' <summary>
    ''' Stays False until some code of the class sets it.
    ''' </summary>
    Dim uc_nova_ligacao As Boolean

#Region " DECLARAÇÃO DA VARIÁVEL GLOBAL DE PODA "

#End Region

End Class
