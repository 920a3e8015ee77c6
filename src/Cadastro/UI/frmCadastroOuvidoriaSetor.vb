Namespace Global.Cadastro.UI

    ''' <summary>
    ''' Setores da ouvidoria (`ouvidoria_setor`).
    ''' </summary>
    Public Class frmCadastroOuvidoriaSetor
        Inherits Apoio.UI.frmCadastroTabela

        ''' <summary>
        ''' Edits rows of ouvidoria_setor keyed by id, and frmCadastroOuvidoriaUsuario offers their
        ''' descricao values as its sector choices.
        ''' </summary>
        Public Sub New()
            MyBase.New("", "ouvidoria_setor", "id", "Cadastro de Setores da Ouvidoria")
            AdicionarCampo("descricao", "Descrição")
        End Sub

    End Class

End Namespace
