Namespace Global.Cadastro.UI

    ''' <summary>
    ''' Locais de origem das reclamações de ouvidoria (`ouvidoria_origem`).
    ''' </summary>
    Public Class frmCadastroOuvidoriaOrigem
        Inherits Apoio.UI.frmCadastroTabela

        Public Sub New()
            MyBase.New("", "ouvidoria_origem", "id", "Cadastro de Origens da Ouvidoria")
            AdicionarCampo("descricao", "Descrição")
        End Sub

    End Class

End Namespace
