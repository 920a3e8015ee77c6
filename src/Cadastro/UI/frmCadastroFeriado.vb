Namespace Global.Cadastro.UI

    ''' <summary>
    ''' Feriados (`feriado`), pulados por VerificaFeriado na contagem de dias úteis.
    ''' </summary>
    Public Class frmCadastroFeriado
        Inherits Apoio.UI.frmCadastroTabela

        Public Sub New()
            MyBase.New("", "feriado", "id", "Cadastro de Feriados")
            AdicionarCampo("data", "Data", TipoCampo.Data)
            AdicionarCampo("descricao", "Descrição")
        End Sub

    End Class

End Namespace
