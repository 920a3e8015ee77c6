Namespace Global.Cadastro.UI

    ''' <summary>
    ''' Modelos de cartas (`modelos_cartas`): o texto RTF que a conclusão da ouvidoria insere.
    ''' </summary>
    Public Class frmCadastroModeloCarta
        Inherits Apoio.UI.frmCadastroTabela

        Public Sub New()
            MyBase.New("", "modelos_cartas", "id", "Cadastro de Modelos de Cartas")
            AdicionarCampo("descricao", "Descrição")
            AdicionarCampo("descricao_modelos_cartas_tipos", "Tipo")
            AdicionarCampo("modelo_rtf", "Modelo", TipoCampo.TextoRtf)
        End Sub

    End Class

End Namespace
