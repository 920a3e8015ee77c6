Namespace Global.Medicao.UI

    ''' <summary>
    ''' Situações de medidores e ramais (`situacao`): o código de uma letra é o que medidor.situacao e
    ''' ramal.situacao guardam ('V' vago, 'I', 'D', …); o usuário o informa.
    ''' </summary>
    Public Class frmCadastroSituacao
        Inherits Apoio.UI.frmCadastroTabela

        Public Sub New(ByVal pStrBD_Medicao As String)
            MyBase.New(pStrBD_Medicao, "situacao", "id", "Cadastro de Situações")
            AdicionarCampo("id", "Código")
            AdicionarCampo("descricao", "Descrição")
            DirectCast(pnlCampos.Controls("txtid"), TextBox).MaxLength = 1
        End Sub

    End Class

End Namespace
