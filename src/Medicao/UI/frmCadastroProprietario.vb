Namespace Global.Medicao.UI

    ''' <summary>
    ''' Proprietários de medidores (`proprietario`).
    ''' </summary>
    Public Class frmCadastroProprietario
        Inherits Apoio.UI.frmCadastroTabela

        ''' <summary>
        ''' Edits proprietario in the measurement database named by the caller, keyed by id, with
        ''' descricao as its only added field.
        ''' </summary>
        Public Sub New(ByVal pStrBD_Medicao As String)
            MyBase.New(pStrBD_Medicao, "proprietario", "id", "Cadastro de Proprietários")
            AdicionarCampo("descricao", "Descrição")
        End Sub

    End Class

End Namespace
