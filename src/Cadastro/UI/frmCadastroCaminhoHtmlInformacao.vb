Namespace Global.Cadastro.UI

    ''' <summary>
    ''' Caminho do arquivo HTML de informações de cada classificação comercial (`classificacao_comercial`.`caminho_html`), aberto em frmInformacao pelo atendimento.
    ''' </summary>
    Public Class frmCadastroCaminhoHtmlInformacao
        Inherits Apoio.UI.frmCadastroTabela

        Public Sub New()
            MyBase.New("", "classificacao_comercial", "id", "Caminho dos HTML de Informações")
            AdicionarCampo("id", "Código")
            AdicionarCampo("descricao", "Classificação")
            AdicionarCampo("caminho_html", "Caminho do HTML")
        End Sub

    End Class

End Namespace
