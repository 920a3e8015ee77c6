' Declares the form's construction and disposal and holds workbook, data-table and export-state
' fields that start empty or false.
Imports GemBox.Spreadsheet
Imports System
Imports System.Data.SqlClient
Imports GemBox.Spreadsheet.ExcelFile

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmRelatorioAnexo3QualidadeAtendimento
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block ensures the base form is disposed even if disposing the component
        ' container throws.
        Try
            ' Child components are released only when disposing is True, not when the form is
            ' being finalized.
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
    ''' Field initializers run before InitializeComponent, so the workbook already exists when the
    ''' designer controls are built.
    ''' </summary>
    Private exc_arq As New GemBox.Spreadsheet.ExcelFile()
    Private booExportar As Boolean = False
    Private pCaminhoCsv As String = ""
    Private pNomeArquivo As String = ""
    Private pintLinha As Integer = 0
    Private dtbTabela As New System.Data.DataTable
    Private dtwRegistros As System.Data.DataRow
    Private dtsDados As New System.Data.DataSet

End Class
