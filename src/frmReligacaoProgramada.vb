''' <summary>
''' 30.12.07 — religação programada: abre no protocolo, na tela das solicitações da unidade (frmSolicitacaoOSMedidor),
''' a OS que frmOrdemServicoConclusaoReligProgramada conclui (a conclusão religa a unidade e, quando o medidor ou o ramal
''' saíram no desligamento, instala os novos), como a religação (frmReligacao). Uma unidade ligada ou inativa não tem o
''' que religar, e uma religação programada ainda aberta para a unidade já faz este serviço.
''' </summary>
Public Class frmReligacaoProgramada

    Public Sub New(ByVal pProtocolo As String, ByVal pCodigoClassificacaoComercial As String, ByVal pZLC As String, ByVal pCodigoConsumidor As Double, ByVal pCodigoUC As Double, ByVal pTI As String)
        MyBase.New(pProtocolo, pCodigoClassificacaoComercial, pCodigoConsumidor, pCodigoUC, pTI)

        ' Chamada necessária pelo Windows Form Designer.
        InitializeComponent()
    End Sub

    Private Sub frmReligacaoProgramada_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LocalizarUC("L", "a", "`id_class_comercial` = '30.12.07'")
    End Sub

End Class
