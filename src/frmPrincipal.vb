' Declares two event-raising menu items and three private state fields for the main form; no logic
' runs here, so each field starts as Nothing or False until other code assigns it.
Imports Modulos.fncModulos
Imports Modulos.modGeral
Imports System.Threading
Imports Modulos.clsGeral
Imports Modulos.frmAguardar
Imports VB = Microsoft.VisualBasic
Imports GemBox.Spreadsheet
Imports System.IO.Directory
Imports System.IO.Compression
Imports Cadastro.UI
Imports Cadastro
Imports Medicao.CadastroMedidor.UI
Imports Medicao
Imports System.ComponentModel
Imports System.Deployment.Application

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

#Region "-- Elementos retirados do Designer para atender a segregação --"
    ''' <summary>
    ''' WithEvents lets handlers bind to these items through Handles clauses, and Friend exposes
    ''' them across the assembly.
    ''' </summary>
    Friend WithEvents MenuCadastrosMedicao_TipoPadraoMedicao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCadastrosMotivoReprovacaoPoda As System.Windows.Forms.ToolStripMenuItem
#End Region

    Private pArquivoAtendimentoTelefonico As String
    ''' <summary>
    ''' Holds a form reference that stays Nothing until assigned.
    ''' </summary>
    Private ifrmNotificacao As System.Windows.Forms.Form
    Private iblnMenuOuvidoria As Boolean

End Class
