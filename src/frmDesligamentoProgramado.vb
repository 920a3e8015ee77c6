Imports Modulos

''' <summary>
''' 30.12.06 — desligamento programado: abre no protocolo, na tela das solicitações da unidade (frmSolicitacaoOSMedidor),
''' a OS que frmOrdemServicoConclusaoDesligProgramado conclui, com a data prevista da religação
''' (`os`.`data_prevista_religamento`), que a conclusão mostra e grava de novo. Uma unidade já desligada ou inativa não
''' tem o que desligar.
''' </summary>
Public Class frmDesligamentoProgramado

    Public Sub New(ByVal pProtocolo As String, ByVal pCodigoClassificacaoComercial As String, ByVal pZLC As String, ByVal pCodigoConsumidor As Double, ByVal pCodigoUC As Double, ByVal pTI As String)
        MyBase.New(pProtocolo, pCodigoClassificacaoComercial, pCodigoConsumidor, pCodigoUC, pTI)

        ' Chamada necessária pelo Windows Form Designer.
        InitializeComponent()
    End Sub

    Private Sub frmDesligamentoProgramado_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LocalizarUC("D", "o")
        dtpReligamento.Value = classPrincipal.GetDataHoraMySQL().AddDays(1)
    End Sub

    Protected Overrides Function Validar() As Boolean
        Return CamposPreenchidos(txtSolicitante) AndAlso ReligacaoPosterior(dtpReligamento)
    End Function

    Protected Overrides Function Inclusao() As String
        Return "INCLUÍDA. RELIGAÇÃO PREVISTA PARA " & Format(dtpReligamento.Value, "dd/MM/yyyy HH:mm") & "."
    End Function

    '// a data prevista da religação, que a conclusão lê
    Protected Overrides Sub Gravar()
        GravarReligacao(dtpReligamento.Value, subProtocolo)
    End Sub

End Class
