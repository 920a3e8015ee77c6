Namespace Global.Medicao.UI

    ''' <summary>
    ''' Locais de instalação do medidor (`local_instalacao`).
    ''' </summary>
    Public Class frmCadastroLocalInstalacao
        Inherits Apoio.UI.frmCadastroTabela

        ''' <summary>
        ''' Edits local_instalacao in the measurement database named by the caller, keyed by id,
        ''' with descricao as its only added field.
        ''' </summary>
        Public Sub New(ByVal pStrBD_Medicao As String)
            MyBase.New(pStrBD_Medicao, "local_instalacao", "id", "Cadastro de Locais de Instalação")
            AdicionarCampo("descricao", "Descrição")
        End Sub

    End Class

End Namespace
