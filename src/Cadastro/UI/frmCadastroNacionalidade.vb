Namespace Global.Cadastro.UI

    ''' <summary>
    ''' Nacionalidades (`nacionalidade`), oferecidas por CarregaComboNacionalidade.
    ''' </summary>
    Public Class frmCadastroNacionalidade
        Inherits Apoio.UI.frmCadastroTabela

        Public Sub New()
            ' Only the description is edited. CarregaComboNacionalidade offers these rows, so each
            ' row added here appears in that combo.
            MyBase.New("", "nacionalidade", "id", "Cadastro de Nacionalidades")
            AdicionarCampo("descricao", "Descrição")
        End Sub

    End Class

End Namespace
