Namespace Global.Cadastro.UI

    ''' <summary>
    ''' Serviços das análises de dano elétrico (`ocorrencia_servicos`).
    ''' </summary>
    Public Class frmCadastroDanoEletricoServicos
        Inherits Apoio.UI.frmCadastroTabela

        Public Sub New()
            ' This form edits a description plus an ativo checkbox, keyed by `id`, which is not
            ' offered as an editable field. The causa de perturbação form has the same shape.
            MyBase.New("", "ocorrencia_servicos", "id", "Cadastro de Serviços de Dano Elétrico")
            AdicionarCampo("descricao", "Descrição")
            AdicionarCampo("ativo", "Ativo", TipoCampo.Marcador)
        End Sub

    End Class

End Namespace
