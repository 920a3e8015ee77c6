Namespace Global.Cadastro.UI

    ''' <summary>
    ''' Usuários da ouvidoria: cada usuário do sistema (`selteza`.`usuarios`) nos setores que atende (`ouvidoria_usuario_setor`).
    ''' </summary>
    Public Class frmCadastroOuvidoriaUsuario
        Inherits Apoio.UI.frmCadastroTabela

        Public Sub New()
            MyBase.New("", "ouvidoria_usuario_setor", "id_ouvidoria_usuario, id_ouvidoria_setor", "Usuários da Ouvidoria")
            AdicionarCampoLista("id_ouvidoria_usuario", "Usuário", "selteza", "usuarios", "id", "nome", "nome_ouvidoria_usuario")
            AdicionarCampoLista("id_ouvidoria_setor", "Setor", "", "ouvidoria_setor", "id", "descricao", "descricao_ouvidoria_setor")
        End Sub

    End Class

End Namespace
