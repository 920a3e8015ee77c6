Namespace Global.Medicao.UI

    ''' <summary>
    ''' Formações de ramal (`formacao`; ramal.descricao_formacao).
    ''' </summary>
    Public Class frmCadastroFormacao
        Inherits Apoio.UI.frmCadastroTabela

        ''' <summary>
        ''' Edits formacao in the measurement database. frmCadastroRamal lists these descricao
        ''' values and stores the chosen text in descricao_formacao, not the id.
        ''' </summary>
        Public Sub New(ByVal pStrBD_Medicao As String)
            MyBase.New(pStrBD_Medicao, "formacao", "id", "Cadastro de Formações de Ramal")
            AdicionarCampo("descricao", "Descrição")
        End Sub

    End Class

End Namespace
