Namespace Global.Cadastro.UI

    ''' <summary>
    ''' Tipos de documento entregues no atendimento comercial (`tipo_documento`).
    ''' </summary>
    Public Class frmCadastroTipoDocumento
        Inherits Apoio.UI.frmCadastroTabela

        Public Sub New()
            MyBase.New("", "tipo_documento", "id", "Cadastro de Tipos de Documento")
            AdicionarCampo("descricao", "Descrição")
        End Sub

    End Class

End Namespace
