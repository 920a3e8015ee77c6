Namespace Global.Medicao.UI

    ''' <summary>
    ''' Tensões dos medidores (`tensao` do banco da medição; medidor.id_tensao). A `tensao` da empresa, a da UC, é outra.
    ''' </summary>
    Public Class frmCadastroTensao
        Inherits Apoio.UI.frmCadastroTabela

        Public Sub New(ByVal pStrBD_Medicao As String)
            MyBase.New(pStrBD_Medicao, "tensao", "id", "Cadastro de Tensões")
            AdicionarCampo("descricao", "Descrição")
        End Sub

    End Class

End Namespace
