' Declares the designer-side part of a Windows Forms class: its menu items, toolbar buttons, timer
' and date-filter controls, two lists of SQL column expressions for filtering, a Win32 import, the
' constructor and disposal. The constructor must run InitializeComponent before any of these
' controls exist, and Dispose releases the component container before the base form.
Imports MelreLia.DAO
Imports MelreLia.BO
Imports MelreLia.Util
Imports MelreLia.Pessoa.UI
Imports Apoio.UI
Imports System.Drawing
Imports MelreLia.ControleAcesso.BO
Imports Veiculos.Movto.UI
Imports System.Data.SqlClient
Imports GemBox
Imports GemBox.Spreadsheet

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmOrdemServico
    Inherits System.Windows.Forms.Form

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind event handlers to these fields, and assigning a new
    ''' control to a field moves those handlers to it.
    ''' </summary>
    Friend WithEvents LaudoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAfericaoMedidor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btAjuda As System.Windows.Forms.ToolStripButton
    Friend WithEvents DetalhesDaOSToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NívelDeTensãoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLaudoNivelTensao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuComunicacaoNivelTensao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbRequisitar As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ctMenuReclamacaoAtualizarInformacoes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripDropDownButton5 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents rbDataConclusao As System.Windows.Forms.RadioButton
    Friend WithEvents rbDataSolicitacao As System.Windows.Forms.RadioButton
    Friend WithEvents chkFiltrarData As System.Windows.Forms.CheckBox
    Friend WithEvents MotivoIndeferimentoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

#Region "Declaração de variáveis"

    'Colunas para filtro
    Private p8ColunasFiltro() As String =
           {"os.id",
            "os.nome",
            "os.data",
            "os.id_consumidor",
            "os.id_uc",
            "os.id_class_comercial",
            "os.descr_class_comercial",
            "os.ti",
            "os.solicitante",
            "os.descricao_motivo",
            "CONCAT(LEFT(uc.zlc, 3), '.', MID(uc.zlc, 4, 2), '.', RIGHT(uc.zlc, 6))"}

    ''' <summary>
    ''' Same columns in the same order as the list above, except the last expression reads zlc from
    ''' uc_nova_ligacao instead of uc. For an 11-character zlc such as 12345678901, that expression
    ''' yields 123.45.678901.
    ''' </summary>
    Private p8ColunasFiltroUCNovaLigacao() As String =
            {"os.id",
             "os.nome",
             "os.data",
             "os.id_consumidor",
             "os.id_uc",
             "os.id_class_comercial",
             "os.descr_class_comercial",
             "os.ti",
             "os.solicitante",
             "os.descricao_motivo",
             "CONCAT(LEFT(uc_nova_ligacao.zlc, 3), '.', MID(uc_nova_ligacao.zlc, 4, 2), '.', RIGHT(uc_nova_ligacao.zlc, 6))"}

#End Region

    ''' <summary>
    ''' Win32 call returning the handle of the active window attached to the calling thread's
    ''' message queue, or a zero handle if there is none.
    ''' </summary>
    Private Declare Function GetActiveWindow Lib "user32" () As IntPtr

    ''' <summary>
    ''' Every WithEvents control field stays Nothing until InitializeComponent has run.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are disposed only on an explicit Dispose, not during finalization.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs in Finally so the base form is still disposed if disposing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
