Namespace Global.Medicao.UI

    ''' <summary>
    ''' Fabricantes de medidores (`fabricante`; medidor.id_fabricante, o croqui da OS).
    ''' </summary>
    Public Class frmCadastroFabricante
        Inherits Apoio.UI.frmCadastroTabela

        Public Sub New(ByVal pStrBD_Medicao As String)
            MyBase.New(pStrBD_Medicao, "fabricante", "id", "Cadastro de Fabricantes")
            AdicionarCampo("descricao", "Descrição")
        End Sub

    End Class

End Namespace
