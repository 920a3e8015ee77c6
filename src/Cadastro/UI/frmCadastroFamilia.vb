Namespace Global.Cadastro.UI

    ''' <summary>
    ''' Famílias de equipamentos (`familia`); perecivel vai para a reclamação do equipamento.
    ''' </summary>
    Public Class frmCadastroFamilia
        Inherits Apoio.UI.frmCadastroTabela

        Public Sub New()
            MyBase.New("", "familia", "id", "Cadastro de Famílias")
            AdicionarCampo("descricao", "Descrição")
            AdicionarCampo("perecivel", "Perecível", TipoCampo.Marcador)
        End Sub

    End Class

End Namespace
