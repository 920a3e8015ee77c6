' Partial form class that declares the form's controls and some private fields, and releases the
' form's component container when the form is disposed. The WithEvents control fields can be bound
' to event handlers, and the private fields start as Nothing until they are assigned.
Imports System
Imports System.Windows.Forms
Imports System.Diagnostics
Imports System.Drawing
Imports Microsoft.VisualBasic
Imports ADODB
Imports System.Drawing.Printing
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmReclamacaoOuvidoria
  Inherits System.Windows.Forms.Form

  'Descartar substituições de formulário para limpar a lista de componentes.
  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
      ' Try/Finally makes the base Dispose run even if disposing the component container throws.
      Try
          ' When disposing is False the call comes from the finalizer, so managed components are
          ' left alone, and components may still be Nothing if no designer component needed a
          ' container.
          If disposing AndAlso components IsNot Nothing Then
              components.Dispose()
          End If
      Finally
          MyBase.Dispose(disposing)
      End Try
  End Sub

  'Exigido pelo Windows Form Designer
  Private components As System.ComponentModel.IContainer

  ''' <summary>
  ''' WithEvents lets event handlers attach to these controls through Handles clauses.
  ''' </summary>
  Friend WithEvents lblClassificacaoComercial As System.Windows.Forms.Label
  Friend WithEvents lblOSConclusao As System.Windows.Forms.Label
  Friend WithEvents lblOSSolicitacao As System.Windows.Forms.Label
  Friend WithEvents lblOSReprovada As System.Windows.Forms.Label
  Friend WithEvents lblOSCancelado As System.Windows.Forms.Label
  Friend WithEvents lblOSSequencia As System.Windows.Forms.Label
  Friend WithEvents tpFeitopor As System.Windows.Forms.TabPage
  Friend WithEvents rbtFeitoPorEmail As System.Windows.Forms.RadioButton
  Friend WithEvents rbtFeitoPorTelefone As System.Windows.Forms.RadioButton
  Friend WithEvents rbtFeitoPorOutros As System.Windows.Forms.RadioButton
  Friend WithEvents txtFeitoPorTelefone As System.Windows.Forms.TextBox
  Friend WithEvents lblFeitoPorTelefone As System.Windows.Forms.Label
  Friend WithEvents txtFeitoPorEmail As System.Windows.Forms.TextBox
  Friend WithEvents lblFeitoPorEmail As System.Windows.Forms.Label
  Friend WithEvents txtFeitoPorOutros As System.Windows.Forms.TextBox
  Friend WithEvents lblFeitoPorOutros As System.Windows.Forms.Label
  Friend WithEvents dtpFeitoPorEmail As System.Windows.Forms.DateTimePicker
  Friend WithEvents txtFeitoPorNome As System.Windows.Forms.TextBox
  Friend WithEvents lblFeitoPorNome As System.Windows.Forms.Label
  Friend WithEvents rbtFeitoPorPresencial As System.Windows.Forms.RadioButton
  Friend WithEvents lblFeitoPorEmailAssunto As System.Windows.Forms.Label
  Friend WithEvents txtFeitoPorEmailAssunto As System.Windows.Forms.TextBox
  Friend WithEvents rbtSemProtocoloComTratativa As System.Windows.Forms.RadioButton

#Region "Declaração de variáveis"
#End Region

#Region "Declarações de Controles e dos Componentes Gráficos"
  ''' <summary>
  ''' These arrays are declared without bounds, so each stays Nothing until a new array is assigned
  ''' or ReDim sizes it.
  ''' </summary>
  Private iCaixaGrupo() As GroupBox
  Private iCaixaTexto() As TextBox
  Private iBotao() As Button
  Private iGradeDados_EstiloCelulas As DataGridViewCellStyle
  Private iBarraEstado As StatusStrip
  Private iBarraEstado_Rotulo() As ToolStripStatusLabel
#End Region

#Region "Declaração de Constantes"
  ''' <summary>
  ''' Although the region calls these constants, they are ordinary String fields rather than Const,
  ''' so their values are set at run time and start as Nothing; i6Colunas is two-dimensional.
  ''' </summary>
  Private i3Tabela As String
  Private i4CriterioOpcional As String
  Private i6Colunas As String(,)
  Private i7ColunasLista As String()
  Private i8ColunasFiltro As String()
  Private i10GroupBy As String
  Private i5OrdemListagem As String
#End Region
End Class
