Namespace Global.Cadastro.UI

    ''' <summary>
    ''' Tipos de atendimento: as classificações comerciais (`classificacao_comercial`), com os prazos e as situações de consumidor e UC que cada uma aceita.
    ''' </summary>
    Public Class frmCadastroTipoAtendimento
        Inherits Apoio.UI.frmCadastroTabela

        Public Sub New()
            MyBase.New("", "classificacao_comercial", "id", "Cadastro de Tipos de Atendimento")
            AdicionarCampo("id", "Código")
            AdicionarCampo("descricao", "Descrição")
            AdicionarCampo("prazo_urbano", "Prazo urbano", TipoCampo.Numero)
            AdicionarCampo("prazo_rural", "Prazo rural", TipoCampo.Numero)
            AdicionarCampo("consumidor", "Consumidor", TipoCampo.Marcador)
            AdicionarCampo("reclamante", "Reclamante", TipoCampo.Marcador)
            AdicionarCampo("ligado", "UC ligada", TipoCampo.Marcador)
            AdicionarCampo("desligado", "UC desligada", TipoCampo.Marcador)
            AdicionarCampo("cortado", "UC cortada", TipoCampo.Marcador)
            AdicionarCampo("desativado", "UC desativada", TipoCampo.Marcador)
            AdicionarCampo("verificar_divida", "Verificar dívida", TipoCampo.Marcador)
        End Sub

    End Class

End Namespace
