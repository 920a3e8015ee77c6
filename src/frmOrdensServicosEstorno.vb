' Declares the designer-side half of a Windows Forms form: a toolbar, group boxes, a grid, text
' boxes, a combo box, a date picker and buttons, plus private state fields that all start at zero,
' an empty string or a fixed event text. The constructor runs InitializeComponent, which creates
' the controls behind the WithEvents fields; until it runs they are Nothing. Dispose releases the
' designer's component container before handing off to the base form.
Imports Modulos
Imports ADODB

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmOrdensServicosEstorno
    Inherits System.Windows.Forms.Form

#Region " Variáveis Globais "

    ''' <summary>
    ''' istrEvento is the only field with a non-empty start value; every Long and Integer field
    ''' below starts at 0 and every other String at "", so each field paired with an Ant counterpart
    ''' begins equal to it.
    ''' </summary>
    Private istrEvento As String = "Estornado"
    Private ilngIdMedidorOS As Long = 0
    Private istrNrMedidorOS As String = ""
    Private ilngIdMedidorOSAnt As Long = 0
    Private istrNrMedidorOSAnt As String = ""
    Private ilngIdRamalOS As Long = 0
    Private ilngIdRamalOSAnt As Long = 0
    Private iintProcedente As Integer = 0
    Private istrUcTipoFaseAnt As String = ""
    Private istrUcFaseLigacaoAnt As String = ""
    Private istrUcTensaoAnt As String = ""
    Private ilngIdMedidorUC As Long = 0
    Private istrNrMedidorUC As String = ""
    Private ilngIdMedidorUCAnt As Long = 0
    Private istrNrMedidorUCAnt As String = ""
    Private ilngIdRamalUC As Long = 0
    Private ilngIdRamalUCAnt As Long = 0

#End Region

    ''' <summary>
    ''' Any code touching a control field must run after InitializeComponent here, or it will hit a
    ''' null control.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure MyBase.Dispose still runs if disposing the components
        ' container throws.
        Try
            ' When disposing is False the call comes from finalization, so the managed container
            ' is left alone; components stays Nothing if the designer never created one.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents on these fields lets event handlers attach through Handles clauses, and
    ''' reassigning a field moves those handlers to the new control; tspPrincipal is typed as
    ''' ToolStripEx rather than the standard ToolStrip.
    ''' </summary>
    Friend WithEvents tspPrincipal As ToolStripEx
    Friend WithEvents tsbPesquisar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbEstornar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbExcluir As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbFechar As System.Windows.Forms.ToolStripButton
    Friend WithEvents gbxDadosOrdemServicoPrincipal As System.Windows.Forms.GroupBox
    Friend WithEvents txtProtocolo As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents gbxOrdensServicos As System.Windows.Forms.GroupBox
    Friend WithEvents dwgOrdensServicos As System.Windows.Forms.DataGridView
    Friend WithEvents btnLocalizar As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtClassificacaoComercial As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtSolicitante As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtDtConclusao As System.Windows.Forms.TextBox
    Friend WithEvents txtDtCancelada As System.Windows.Forms.TextBox
    Friend WithEvents txtDtReprovacao As System.Windows.Forms.TextBox
    Friend WithEvents txtDtSolicitacao As System.Windows.Forms.TextBox
    Friend WithEvents txtStatusSub As System.Windows.Forms.TextBox
    Friend WithEvents txtStatus As System.Windows.Forms.TextBox
    Friend WithEvents txtNomeConsumidor As System.Windows.Forms.TextBox
    Friend WithEvents txtIdConsumidor As System.Windows.Forms.TextBox
    Friend WithEvents txtNomeUC As System.Windows.Forms.TextBox
    Friend WithEvents txtIdUc As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtZLC As System.Windows.Forms.TextBox
    Friend WithEvents txtSeqOs As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtProtocoloSub As System.Windows.Forms.TextBox
    Friend WithEvents gbxMotivoEstornoExclusao As System.Windows.Forms.GroupBox
    Friend WithEvents txtMotivo As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    ''' <summary>
    ''' cmbMotivos sits beside btnRecarregaMotivos and txtMotivo in the same set of controls, so
    ''' renaming any of them means updating every Handles clause that names it.
    ''' </summary>
    Friend WithEvents cmbMotivos As System.Windows.Forms.ComboBox
    Friend WithEvents dtpConclusao As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnRecarregaMotivos As System.Windows.Forms.Button
    ''' <summary>
    ''' txtIdClassComercial is declared next to txtClassificacaoComercial as a separate text box, so
    ''' each can be shown, hidden or filled on its own.
    ''' </summary>
    Friend WithEvents txtIdClassComercial As System.Windows.Forms.TextBox

End Class
