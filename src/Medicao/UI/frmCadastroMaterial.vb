Namespace Global.Medicao.UI

    ''' <summary>
    ''' Materiais de ramal (`material` do banco da medição, não o do almoxarifado).
    ''' </summary>
    Public Class frmCadastroMaterial
        Inherits Apoio.UI.frmCadastroTabela

        Public Sub New(ByVal pStrBD_Medicao As String)
            MyBase.New(pStrBD_Medicao, "material", "id", "Cadastro de Materiais de Ramal")
            AdicionarCampo("descricao", "Descrição")
        End Sub

    End Class

End Namespace
