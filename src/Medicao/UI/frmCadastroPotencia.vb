Namespace Global.Medicao.UI

    ''' <summary>
    ''' Potências (`potencia`).
    ''' </summary>
    Public Class frmCadastroPotencia
        Inherits Apoio.UI.frmCadastroTabela

        ''' <summary>
        ''' Edits potencia in the measurement database named by the caller, keyed by id, with
        ''' descricao as its only added field.
        ''' </summary>
        Public Sub New(ByVal pStrBD_Medicao As String)
            MyBase.New(pStrBD_Medicao, "potencia", "id", "Cadastro de Potências")
            AdicionarCampo("descricao", "Descrição")
        End Sub

    End Class

End Namespace
