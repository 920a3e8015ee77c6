Namespace Global.Cadastro.UI

    ''' <summary>
    ''' Agrupamentos das unidades consumidoras (`agrupamento`; uc.id_agrupamento), os de ligação nova oferecidos em frmAtendimentoNovaLigacao.
    ''' </summary>
    Public Class frmCadastroAgrupamento
        Inherits Apoio.UI.frmCadastroTabela

        Public Sub New()
            MyBase.New("", "agrupamento", "id", "Cadastro de Agrupamentos")
            AdicionarCampo("agrupamento", "Agrupamento")
            AdicionarCampo("descricao", "Descrição")
            AdicionarCampo("ligacao_nova", "Oferecido na ligação nova", TipoCampo.Marcador)
        End Sub

    End Class

End Namespace
