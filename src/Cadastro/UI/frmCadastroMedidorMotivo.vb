Namespace Global.Cadastro.UI

    ''' <summary>
    ''' Motivos de aferição, verificação de leitura e troca de medidor (`medidor_motivo`), filtrados pelo tipo no atendimento.
    ''' </summary>
    Public Class frmCadastroMedidorMotivo
        Inherits Apoio.UI.frmCadastroTabela

        Public Sub New()
            MyBase.New("", "medidor_motivo", "id", "Motivos para Aferição de Medidor")
            AdicionarCampo("descricao", "Descrição")
            AdicionarCampoOpcoes("tipo", "Tipo", "Verificação de Leitura", "Aferição", "Troca")
        End Sub

    End Class

End Namespace
