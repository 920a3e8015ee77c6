Namespace Global.Medicao.UI

    ''' <summary>
    ''' Correntes (bobinas de corrente) dos medidores (`corrente`; medidor.id_corrente, o croqui da OS).
    ''' </summary>
    Public Class frmCadastroCorrente
        Inherits Apoio.UI.frmCadastroTabela

        Public Sub New(ByVal pStrBD_Medicao As String)
            MyBase.New(pStrBD_Medicao, "corrente", "id", "Cadastro de Correntes")
            AdicionarCampo("descricao", "Descrição")
        End Sub

    End Class

End Namespace
