Namespace Global.Cadastro.UI

    ''' <summary>
    ''' Rotas de leitura (`rota`; uc.rota é o número da rota).
    ''' </summary>
    Public Class frmCadastroRota
        Inherits Apoio.UI.frmCadastroTabela

        Public Sub New()
            MyBase.New("", "rota", "id", "Cadastro de Rotas")
            AdicionarCampo("id", "Rota", TipoCampo.Numero)
            AdicionarCampo("descricao", "Descrição")
        End Sub

    End Class

End Namespace
