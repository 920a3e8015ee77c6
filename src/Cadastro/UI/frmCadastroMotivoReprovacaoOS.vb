Namespace Global.Cadastro.UI

    ''' <summary>
    ''' Motivos de reprovação de OS (`motivo_reprovacao`).
    ''' </summary>
    Public Class frmCadastroMotivoReprovacaoOS
        Inherits Apoio.UI.frmCadastroTabela

        Public Sub New()
            ' Same shape as the ocorrencia forms: description plus an ativo checkbox, with `id` as
            ' the key and not editable.
            MyBase.New("", "motivo_reprovacao", "id", "Cadastro de Motivos de Reprovação de OS")
            AdicionarCampo("descricao", "Descrição")
            AdicionarCampo("ativo", "Ativo", TipoCampo.Marcador)
        End Sub

    End Class

End Namespace
