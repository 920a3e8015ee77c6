' Designer-generated half of a Windows Forms dialog, holding disposal logic and the control fields
' the form's layout uses. The fields are check boxes, a group box, a list view with its column
' headers, buttons, text boxes, combo boxes and labels, all declared WithEvents so that event
' handlers can bind to them. Disposal releases the components container first and then the base
' form.
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Data.SqlClient

Imports MelreLia.Rotinas
Imports MelreLia.Enumeradores
Imports MelreLia.Modulo_Links
Imports MelreLia.Modulo_Permissoes
Imports MelreLia.Helpers

Imports GemBox.Spreadsheet

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.OleDb


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmOrdemServicoConclusaoAltCarga
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base form is still disposed even if disposing the component
        ' container throws.
        Try
            ' disposing is True only on an explicit Dispose call, so the managed container is left
            ' alone on the finalizer path; components stays Nothing when no non-visual component
            ' was ever added.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base Form call releases the window handle and the child controls, so it must run
            ' last, after the container is gone.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents means any Handles clause on these fields follows reassignment: setting a field to
    ''' a new control moves the handlers to it.
    ''' </summary>
    Friend WithEvents chkTrocaMedidor As System.Windows.Forms.CheckBox
    Friend WithEvents grpRamal As System.Windows.Forms.GroupBox
    Friend WithEvents chkRetiradaRamal As System.Windows.Forms.CheckBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents lvRamalAgrupado As System.Windows.Forms.ListView
    ''' <summary>
    ''' Código and ColumnHeader1 are the column headers meant for the list view declared above;
    ''' their display order comes from the order they are added to its Columns.
    ''' </summary>
    Friend WithEvents Código As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btPesqRamalAgrupado As System.Windows.Forms.Button
    Friend WithEvents btNovoRamal As System.Windows.Forms.Button
    Friend WithEvents txtTipoLigacaoRamal As System.Windows.Forms.TextBox
    Friend WithEvents txtFaseLigacaoRamal As System.Windows.Forms.TextBox
    Friend WithEvents txtFormacaoRamal As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents txtDescricaoAlmoxRamal As System.Windows.Forms.TextBox
    Friend WithEvents txtCodigoAlmoxRamal As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents btLimparRamal As System.Windows.Forms.Button
    Friend WithEvents txtCodigoRamal As System.Windows.Forms.TextBox
    Friend WithEvents btPesqRamal As System.Windows.Forms.Button
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents txtCodigoTransformador As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents cmbTipoPadraoMedicao As System.Windows.Forms.ComboBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents cmbDisjuntor As System.Windows.Forms.ComboBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents cmbTensaoUC As System.Windows.Forms.ComboBox
    Friend WithEvents cmbFaseUC As System.Windows.Forms.ComboBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    ''' <summary>
    ''' Read-only display fields sit beside the combo boxes, so a selected value and its description
    ''' can be shown separately.
    ''' </summary>
    Friend WithEvents txtDescricao_Tipo_Fase As System.Windows.Forms.TextBox
    Friend WithEvents txtDescricao_Transformador As System.Windows.Forms.TextBox
    Friend WithEvents txtUC_Tensao As System.Windows.Forms.TextBox
    Friend WithEvents txtUC_Tipo_Fase As System.Windows.Forms.TextBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label

#Region "Variáveis Globais"

#End Region


End Class
