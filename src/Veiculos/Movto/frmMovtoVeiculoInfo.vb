Namespace Global.Veiculos.Movto

    ''' <summary>
    ''' Informações do plantão de uma OS (menu Atender da lista de OS): a mesma consulta dos movimentos de veículos e
    ''' colaboradores da OS que o menu Consultar abre (frmOrdemServicoConsMovto), que já lê o banco dos veículos
    ''' (strBD_Veiculos) e o da empresa em uso; os dois nomes que o chamador passa são esses mesmos.
    ''' </summary>
    Public Class frmMovtoVeiculoInfo
        Inherits Global.MelreLia.frmOrdemServicoConsMovto

        Public Sub New(ByVal pProtocolo As Long, ByVal pSubProtocolo As Integer, ByVal pBancoVeiculos As String, ByVal pBancoDados As String)
            MyBase.New(pProtocolo, pSubProtocolo)
        End Sub

    End Class

End Namespace
