' Designer-generated half of a Windows Forms window that declares its controls and a set of
' private working fields. The controls are a panel layout of text boxes, labels and a combo box,
' plus a toolbar with a history button and a drop-down button holding many menu items. They are
' declared WithEvents, so event handlers in other parts of this partial class can bind to them
' through Handles clauses.
Imports ADODB
Imports System.Data.SqlClient
Imports GemBox.Spreadsheet
Imports Modulos

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmAtendimentoComercial
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend scope lets any code in the same assembly reach these controls, not just this form.
    ''' </summary>
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtNis As System.Windows.Forms.TextBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents mnuSolicitacaoServicos301209 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtConsReg As System.Windows.Forms.TextBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents btHistorico As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuSolicitacaoServicos301210 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtNumeroMedidor As System.Windows.Forms.TextBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents mnuSolicitacaoServicos301211 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmbEstadoCivil As System.Windows.Forms.ComboBox
    Friend WithEvents mnuSolicitacaoServicos301212 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtOrgaoExpedicao As System.Windows.Forms.TextBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents mnuSolicitacaoServicos301213 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSolicitacaoServicos301214 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtTipoPadraoMedicao As System.Windows.Forms.TextBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents tsbOutros As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents mnuOutros40 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOutros50 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOutros60 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOutros70 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuReclamacao2016 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSolicitacaoServicos3011 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lblMsg_Parcelamento As System.Windows.Forms.Label
    Friend WithEvents mnuSolicitacaoServicos301215 As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Dim at class level in a class declares Private fields, shared by every method of this
    ''' partial class.
    ''' </summary>
    Dim p1FormOrigem As Form
    Dim p2MetodoOrigem, p3Tabela, p4CriterioOpcional, p5OrdemListagem As String
    ''' <summary>
    ''' Declared without bounds, this two-dimensional array stays Nothing until it is assigned or
    ''' ReDim'd.
    ''' </summary>
    Dim p6Colunas(,) As String
    ''' <summary>
    ''' The trailing As String gives both arrays String elements, and both start as Nothing.
    ''' </summary>
    Dim p7ColunasLista(), p8ColunasFiltro() As String
    Dim p9RetornarResultado As Boolean
    Dim p10GroupBy As String
    ''' <summary>
    ''' This is the only Public field here, so outside code can read or set it; it is Nothing until
    ''' assigned.
    ''' </summary>
    Public pAtendimentoTelefonico As String

End Class
