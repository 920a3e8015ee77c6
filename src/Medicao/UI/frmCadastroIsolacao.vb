Namespace Global.Medicao.UI

    ''' <summary>
    ''' Isolações dos condutores de ramal (`isolacao`).
    ''' </summary>
    Public Class frmCadastroIsolacao
        Inherits Apoio.UI.frmCadastroTabela

        Public Sub New(ByVal pStrBD_Medicao As String)
            MyBase.New(pStrBD_Medicao, "isolacao", "id", "Cadastro de Isolações")
            AdicionarCampo("descricao", "Descrição")
        End Sub

    End Class

End Namespace
