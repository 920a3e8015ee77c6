' Declares, as one part of a partial Windows Forms form, the designer-managed controls: text
' boxes, labels, radio buttons, check boxes, combo boxes, buttons, a group box and a toolbar
' button. Each control field is Friend WithEvents, so handlers with Handles clauses elsewhere in
' the class bind to whichever instance the field holds.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmAtendimentoNovaLigacao
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Container the designer uses to track non-control components, so they are disposed along with
    ''' the form.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    Friend WithEvents rbDoacaoNaoAceito As System.Windows.Forms.RadioButton
    Friend WithEvents rbDoacaoNaoAplica As System.Windows.Forms.RadioButton
    Friend WithEvents btPesqZLC As System.Windows.Forms.Button
    Friend WithEvents txtConta As System.Windows.Forms.TextBox
    Friend WithEvents txtLivro As System.Windows.Forms.TextBox
    Friend WithEvents txtZona As System.Windows.Forms.TextBox
    Friend WithEvents lblZLC As System.Windows.Forms.Label
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents txtClasseTarifaria As System.Windows.Forms.TextBox
    Friend WithEvents chkDoacaoKit As System.Windows.Forms.CheckBox
    Friend WithEvents chkDoacaoPadrao As System.Windows.Forms.CheckBox
    Friend WithEvents chkDoacaoRamal As System.Windows.Forms.CheckBox
    Friend WithEvents txtEmissorRG As System.Windows.Forms.TextBox
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents btRefreshNacionalidade As System.Windows.Forms.Button
    Friend WithEvents cmbNacionalidade As System.Windows.Forms.ComboBox
    Friend WithEvents cmbConjunto As System.Windows.Forms.ComboBox
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents cmbEstadoCivil As System.Windows.Forms.ComboBox
    Friend WithEvents Label72 As System.Windows.Forms.Label
    ''' <summary>
    ''' A ToolStripButton rather than a Button, so it sits on a tool strip, and its Click event
    ''' comes from ToolStripItem, not Control.
    ''' </summary>
    Friend WithEvents btPesquisarDivida As System.Windows.Forms.ToolStripButton
    Friend WithEvents btAddLogra As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents btLimparFormEndereco As System.Windows.Forms.Button
    Friend WithEvents txtNomeUC As System.Windows.Forms.TextBox
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents txtFaxConsumidor As System.Windows.Forms.TextBox
    Friend WithEvents txtCelularConsumidor As System.Windows.Forms.TextBox
    Friend WithEvents txtTelefoneConsumidor As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Dim at class level makes this field Private, and it starts as False until code in the class
    ''' sets it.
    ''' </summary>
    Dim nova_uc As Boolean
End Class
