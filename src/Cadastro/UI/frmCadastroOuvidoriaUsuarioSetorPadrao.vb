Namespace Global.Cadastro.UI

    ''' <summary>
    ''' Usuários da ouvidoria com o setor padrão de cada um (`ouvidoria_usuario_setor`.`setor_padrao`), o que
    ''' o encaminhamento escolhe de início.
    ''' </summary>
    Public Class frmCadastroOuvidoriaUsuarioSetorPadrao
        Inherits frmCadastroOuvidoriaUsuario

        Public Sub New()
            MyBase.New()
            AdicionarCampo("setor_padrao", "Setor padrão", TipoCampo.Marcador)
            Me.Text = "Setor Padrão dos Usuários da Ouvidoria"
        End Sub

    End Class

End Namespace
