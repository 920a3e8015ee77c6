' Designer-side half of a form that pairs a rich-text editor with a formatting toolbar, a template
' picker with its buttons, a date picker, a color dialog and a set of radio buttons. Only the
' control fields and disposal live here, and the other partial half of the class shares these
' fields. Because every control is declared WithEvents, handler methods anywhere in the class can
' attach to them with Handles clauses. Disposal releases the designer's component container before
' the base form tears down its window and child controls.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmReclamacaoOuvidoriaConclusao
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Managed components are released only when disposing is True, meaning an explicit
            ' Dispose call rather than finalization. The container can be Nothing when the form
            ' holds no components that need one, so it is checked before use.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Calling the base Dispose inside Finally guarantees the form's own handle and
            ' controls are freed even if disposing the container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' A WithEvents field re-binds its Handles handlers whenever it is assigned, so replacing any
    ''' of these controls at run time moves the event wiring to the new instance.
    ''' </summary>
    Friend WithEvents richtbTextoEncerramento As System.Windows.Forms.RichTextBox
    Friend WithEvents lblTextoEncerramento As System.Windows.Forms.Label
    ''' <summary>
    ''' The toolbar's buttons are declared in groups divided by the numbered separator fields: undo
    ''' and redo, bold, italic and underline, strikethrough and script, alignment, font size, and
    ''' highlight and text color.
    ''' </summary>
    Friend WithEvents tspBarraFerramentas As System.Windows.Forms.ToolStrip
    Friend WithEvents tspbBarraFerramentasRefazer As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspbBarraFerramentasDesfazer As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspbBarraFerramentasSeparador1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tspbBarraFerramentasNegrito As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspbBarraFerramentasItalico As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspbBarraFerramentasSublinhado As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspbBarraFerramentasSeparador2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tspbBarraFerramentasTachado As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspbBarraFerramentasSubscrito As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspbBarraFerramentasSobrescrito As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspbBarraFerramentasSeparador3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tspbBarraFerramentasAlinharEsquerda As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspbBarraFerramentasCentralizar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspbBarraFerramentasAlinharDireita As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspbBarraFerramentasSeparador4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tspbBarraFerramentasAumentarFonte As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspbBarraFerramentasReduzirFonte As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspbBarraFerramentasSeparador5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tspbBarraFerramentasTextoRealce As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspbBarraFerramentasTextoCor As System.Windows.Forms.ToolStripButton
    Friend WithEvents pnlModeloConclusao As System.Windows.Forms.Panel
    Friend WithEvents btnInsereModelosCartas As System.Windows.Forms.Button
    Friend WithEvents btnNovoModelosCartas As System.Windows.Forms.Button
    Friend WithEvents btnLimpaModelosCartas As System.Windows.Forms.Button
    Friend WithEvents btnRecarregaModelosCartas As System.Windows.Forms.Button
    Friend WithEvents cmbModelos As System.Windows.Forms.ComboBox
    Friend WithEvents lblModeloCarta As System.Windows.Forms.Label
    Friend WithEvents dtpConclusao As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblConclusao As System.Windows.Forms.Label
    ''' <summary>
    ''' A ColorDialog is a component rather than a visible control, so it appears only when shown
    ''' modally and returns the picked color.
    ''' </summary>
    Friend WithEvents cdgCores As System.Windows.Forms.ColorDialog
    Friend WithEvents pnlConclusaoProcImprScri As System.Windows.Forms.Panel
    Friend WithEvents rbtScript As System.Windows.Forms.RadioButton
    Friend WithEvents rbtImprocedente As System.Windows.Forms.RadioButton
    Friend WithEvents rbtProcedente As System.Windows.Forms.RadioButton
    Friend WithEvents tssMSSeparador3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbSalvarTextoEncerramento As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsplBarraFerramentasTamanhoFonte As System.Windows.Forms.ToolStripLabel

End Class
