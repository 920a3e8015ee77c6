''' <summary>
''' 30.03 — desligamento a pedido do consumidor: abre no protocolo, na tela das solicitações da unidade
''' (frmSolicitacaoOSMedidor), a OS que frmDesligamentoPedidoConclusao conclui (desliga ou desativa a unidade e retira o
''' medidor e o ramal). Uma unidade já desligada ou inativa não tem o que desligar.
''' </summary>
Public Class frmDesligamentoPedido

    Public Sub New(ByVal pProtocolo As String, ByVal pCodigoClassificacaoComercial As String, ByVal pZLC As String, ByVal pCodigoConsumidor As Double, ByVal pCodigoUC As Double, ByVal pTI As String)
        MyBase.New(pProtocolo, pCodigoClassificacaoComercial, pCodigoConsumidor, pCodigoUC, pTI)

        ' Chamada necessária pelo Windows Form Designer.
        InitializeComponent()
    End Sub

    Private Sub frmDesligamentoPedido_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LocalizarUC("D", "o")
    End Sub

End Class
