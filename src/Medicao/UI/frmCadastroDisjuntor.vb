Namespace Global.Medicao.UI

    ''' <summary>
    ''' Disjuntores (`disjuntor`; os ativos são oferecidos na conclusão das OS).
    ''' </summary>
    Public Class frmCadastroDisjuntor
        Inherits Apoio.UI.frmCadastroTabela

        Public Sub New(ByVal pStrBD_Medicao As String)
            MyBase.New(pStrBD_Medicao, "disjuntor", "id", "Cadastro de Disjuntores")
            AdicionarCampo("descricao", "Descrição")
            AdicionarCampo("ativo", "Ativo", TipoCampo.Marcador)
        End Sub

    End Class

End Namespace
