Namespace Global.Cadastro.UI

    ''' <summary>
    ''' Motivos de alteração de carga (`carga_motivo`).
    ''' </summary>
    Public Class frmCadastroMotivoAlteracaoCarga
        Inherits Apoio.UI.frmCadastroTabela

        Public Sub New()
            MyBase.New("", "carga_motivo", "id", "Cadastro de Motivos de Alteração de Carga")
            AdicionarCampo("descricao", "Descrição")
        End Sub

    End Class

End Namespace
