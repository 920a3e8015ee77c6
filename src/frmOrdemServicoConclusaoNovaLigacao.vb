' Designer-generated form class that declares its controls as fields and releases them when the
' form is disposed. Each control field is declared WithEvents, so methods can attach to its events
' with Handles clauses. Dispose first disposes the components container, then always lets the base
' Form finish its own cleanup.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOrdemServicoConclusaoNovaLigacao
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes sure the base Form's Dispose still runs if disposing the container
        ' throws, so the window handle and child controls are released either way.
        Try
            ' Only an explicit Dispose call (disposing True) touches managed objects, because
            ' during finalization they may already be gone. The Nothing check is needed because
            ' components starts as Nothing and stays so if it is never assigned.
            If disposing AndAlso components IsNot Nothing Then
                ' Disposing the container disposes each component that was added to it.
                components.Dispose()
            End If
        Finally
            ' The same disposing flag is passed on so the base class can choose the same
            ' managed-or-unmanaged cleanup path.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These fields are Friend, so any code in the same assembly can reach the controls. Assigning
    ''' a new object to a WithEvents field moves its Handles-bound event handlers from the old
    ''' object to the new one.
    ''' </summary>
    Friend WithEvents txtDescricaoAlmoxRamal As System.Windows.Forms.TextBox
    Friend WithEvents txtCodigoAlmoxRamal As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents btNovoRamal As System.Windows.Forms.Button
    Friend WithEvents txtTipoLigacaoRamal As System.Windows.Forms.TextBox
    Friend WithEvents txtFaseLigacaoRamal As System.Windows.Forms.TextBox
    Friend WithEvents cmbTipoPadraoMedicao As System.Windows.Forms.ComboBox
    Friend WithEvents cmbDisjuntor As System.Windows.Forms.ComboBox
    Friend WithEvents btLimparTransformador As System.Windows.Forms.Button
    Friend WithEvents txtCodigoTransformador As System.Windows.Forms.TextBox
    Friend WithEvents btPesqTransformador As System.Windows.Forms.Button
    Friend WithEvents chkFaseN As System.Windows.Forms.CheckBox
    Friend WithEvents chkFaseC As System.Windows.Forms.CheckBox
    Friend WithEvents chkFaseB As System.Windows.Forms.CheckBox
    Friend WithEvents chkFaseA As System.Windows.Forms.CheckBox
    Friend WithEvents btPesqRamalAgrupado As System.Windows.Forms.Button
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents lvRamalAgrupado As System.Windows.Forms.ListView
    ''' <summary>
    ''' Código contains a non-ASCII letter, which VB identifiers allow. Renaming it means updating
    ''' every reference, including any Handles clauses that name it.
    ''' </summary>
    Friend WithEvents Código As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    ''' <summary>
    ''' The DateTimePicker's Value is a full DateTime, so any time part it carries goes along with
    ''' the date unless it is cut off.
    ''' </summary>
    Friend WithEvents dtpConclusao As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents txtRota As System.Windows.Forms.TextBox
    Friend WithEvents txtSequencia As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents btPesqZLC As System.Windows.Forms.Button
    Friend WithEvents txtConta As System.Windows.Forms.TextBox
    Friend WithEvents txtLivro As System.Windows.Forms.TextBox
    Friend WithEvents txtZona As System.Windows.Forms.TextBox
    Friend WithEvents lblZLC As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbTensao As System.Windows.Forms.ComboBox
    Friend WithEvents cmbFase As System.Windows.Forms.ComboBox
    Friend WithEvents txtMotivoReprova As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents txtJustificativa As System.Windows.Forms.TextBox
    Friend WithEvents txtOBS As System.Windows.Forms.TextBox
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Declaring these column headers as fields does not set their order in the ListView. That
    ''' order comes from how they are added to its Columns collection.
    ''' </summary>
    Friend WithEvents lvVistorias As System.Windows.Forms.ListView
    Friend WithEvents chdEstado As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdSubEstado As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdProtocolo As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdSubProtocolo As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdSolicitacao As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdConclusao As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdReprovacao As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdMotivoReprovacao As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdCancelamento As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdMotivoCancelamento As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdRegiao As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdPrazo As System.Windows.Forms.ColumnHeader

End Class
