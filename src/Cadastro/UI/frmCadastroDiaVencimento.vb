Namespace Global.Cadastro.UI

    ''' <summary>
    ''' Dias de vencimento oferecidos por CarregaVencimento (`dia_vencimento`).
    ''' </summary>
    Public Class frmCadastroDiaVencimento
        Inherits Apoio.UI.frmCadastroTabela

        Public Sub New()
            MyBase.New("", "dia_vencimento", "id", "Cadastro de Dias de Vencimento")
            AdicionarCampo("dia", "Dia", TipoCampo.Numero)
        End Sub

    End Class

End Namespace
