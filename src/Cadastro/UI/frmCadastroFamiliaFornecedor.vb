Namespace Global.Cadastro.UI

    ''' <summary>
    ''' Fornecedores (do banco do almoxarifado) que atendem cada família de equipamentos (`familia_fornecedor`).
    ''' </summary>
    Public Class frmCadastroFamiliaFornecedor
        Inherits Apoio.UI.frmCadastroTabela

        Public Sub New(ByVal strBD_Almox As String)
            MyBase.New("", "familia_fornecedor", "id_familia, id_fornecedor", "Fornecedores por Família")
            AdicionarCampoLista("id_familia", "Família", "", "familia", "id", "descricao")
            AdicionarCampoLista("id_fornecedor", "Fornecedor", strBD_Almox, "fornecedor", "id", "nome", "descricao_fornecedor")
        End Sub

    End Class

End Namespace
