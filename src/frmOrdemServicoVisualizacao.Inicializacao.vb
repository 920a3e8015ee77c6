' Shows a service order read-only. The constructor stores the order and sub-order ids and hides
' and disables the print buttons and btFormulaReprovaPoda. Load then reads the
' atendimento.Codigo.Poda setting and calls LocalizarSolicitacao. Closing, by btFechar or Escape,
' raises FormClosed, which brings the owner forward and disposes the form.
Partial Public Class frmOrdemServicoVisualizacao
    Inherits System.Windows.Forms.Form

    Dim id_consumidor As Integer = 0
    Dim istr_Codigo_Poda As String = ""

    Public Sub New(ByVal pId As Long, ByVal pIdSub As Integer)
        MyBase.New()
        InitializeComponent()
        os_id = pId
        os_id_sub = pIdSub

        'foi desabilitado para visualizacao
        Me.btImpAcompanhamento.Enabled = False
        Me.btImpAcompanhamento.Visible = False
        Me.btImpContratoNovaLigacao.Enabled = False
        Me.btImpContratoNovaLigacao.Visible = False
        Me.btImpCroqui.Enabled = False
        Me.btImpCroqui.Visible = False
        Me.btImpReclamacao.Enabled = False
        Me.btImpReclamacao.Visible = False
        Me.btImpSolicitacao.Enabled = False
        Me.btImpSolicitacao.Visible = False
        Me.btImpVistoria.Enabled = False
        Me.btImpVistoria.Visible = False
        Me.btFormulaReprovaPoda.Enabled = False
        Me.btFormulaReprovaPoda.Visible = False
    End Sub

    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub frmOrdemServicoVisualizacao_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The form must have been shown with an owner, because Owner is used here with no null
        ' check.
        Owner.BringToFront()
        Me.Dispose()
    End Sub

    Private Sub frmOrdemServicoVisualizacao_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' SuppressKeyPress stops the Escape key from also being handled as a key press.
            e.SuppressKeyPress = True
            Me.Close()
        End If
    End Sub

    Private Sub frmOrdemServicoVisualizacao_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The setting is read before LocalizarSolicitacao is called, so istr_Codigo_Poda already
        ' holds it during that call.
        istr_Codigo_Poda = CStr(Modulos.classPrincipal.GetConfig("atendimento.Codigo.Poda", "", "", ""))

        LocalizarSolicitacao()
    End Sub

    Private Sub LocalizarMovtoVeiculo()
        Dim sqlComand As String = ""

    End Sub

End Class
