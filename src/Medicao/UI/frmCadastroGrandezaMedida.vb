Namespace Global.Medicao.UI

    ''' <summary>
    ''' Grandezas de medida (`grandeza_medida`; medidor.id_tipo_grandeza_medida, o croqui da OS).
    ''' </summary>
    Public Class frmCadastroGrandezaMedida
        Inherits Apoio.UI.frmCadastroTabela

        Public Sub New(ByVal pStrBD_Medicao As String)
            MyBase.New(pStrBD_Medicao, "grandeza_medida", "id", "Cadastro de Grandezas de Medida")
            AdicionarCampo("descricao", "Descrição")
        End Sub

    End Class

End Namespace
