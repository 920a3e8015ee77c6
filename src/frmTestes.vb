' Declares the controls of a Windows Forms test form, including a list view, a text box, many
' buttons, progress bars, a status strip with progress and label items, and file and folder
' dialogs. The constructor builds the form through InitializeComponent, and Dispose releases the
' designer's component container before the base form cleans up. One configuration value is read
' into a private field when each instance is created.
Imports Modulos.classPrincipal
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmTestes
    Inherits System.Windows.Forms.Form

    'Form republica o dispose para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base form's disposal run even if releasing the container
        ' throws.
        Try
            ' When disposing is False, managed components are not touched. The container can also
            ' be Nothing, so both checks guard the call.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The disposing flag is passed through unchanged so the base class takes the same
            ' managed or unmanaged path.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers in other parts of this partial class attach to these controls with
    ''' Handles clauses, and Friend exposes them to the rest of the assembly.
    ''' </summary>
    Friend WithEvents lvitens As System.Windows.Forms.ListView
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents txtCodigoUC As System.Windows.Forms.TextBox
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents ProgressBarEx1 As Apoio.UI.ProgressBarEx
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents ProgressBarEx2 As Apoio.UI.ProgressBarEx
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents ProgressBarEx3 As Apoio.UI.ProgressBarEx
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents ProgressBarEx4 As Apoio.UI.ProgressBarEx
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents Button21 As System.Windows.Forms.Button
    Friend WithEvents Button22 As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Button23 As System.Windows.Forms.Button
    Friend WithEvents Button24 As System.Windows.Forms.Button
    Friend WithEvents Button25 As System.Windows.Forms.Button
    Friend WithEvents Button26 As System.Windows.Forms.Button
    Friend WithEvents Button27 As System.Windows.Forms.Button
    Friend WithEvents Button28 As System.Windows.Forms.Button
    Friend WithEvents Button29 As System.Windows.Forms.Button
    Friend WithEvents Button30 As System.Windows.Forms.Button
    Friend WithEvents btnInsereCapitalSocial As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents pgb As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents tsslblPerc As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsslblInfo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents btnArrumaMatricula As System.Windows.Forms.Button
    Friend WithEvents btnNovoDanoEletrico As System.Windows.Forms.Button
    Friend WithEvents btnNovoDanoEletricoSolicitacao As System.Windows.Forms.Button
    Friend WithEvents btnMedidoresUnidadesConsumidoras As System.Windows.Forms.Button
    Friend WithEvents btn_xml_app_leitura As System.Windows.Forms.Button
    Friend WithEvents sfd As System.Windows.Forms.FolderBrowserDialog

    ''' <summary>
    ''' VB runs field initializers inside the constructor before its body. This value is therefore
    ''' read before InitializeComponent, once per form instance, and kept as a String.
    ''' </summary>
    Private Utilizar_fatwin As String = GetConfig("bd.utilizar.fatwin", Nothing, "", "")

    ''' <summary>
    ''' Everything the designer declares is set up here, after the field initializers have already
    ''' run.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
