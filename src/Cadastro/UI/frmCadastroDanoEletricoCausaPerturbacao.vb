Namespace Global.Cadastro.UI

    ''' <summary>
    ''' Causas de perturbação das análises de dano elétrico (`ocorrencia_causa`).
    ''' </summary>
    Public Class frmCadastroDanoEletricoCausaPerturbacao
        Inherits Apoio.UI.frmCadastroTabela

        Public Sub New()
            MyBase.New("", "ocorrencia_causa", "id", "Cadastro de Causas de Perturbação")
            AdicionarCampo("descricao", "Descrição")
            AdicionarCampo("ativo", "Ativo", TipoCampo.Marcador)
        End Sub

    End Class

End Namespace
