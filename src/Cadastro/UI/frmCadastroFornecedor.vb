Namespace Global.Cadastro.UI

    ''' <summary>
    ''' Fornecedores do almoxarifado (`strBD_Almox`.`fornecedor`).
    ''' </summary>
    Public Class frmCadastroFornecedor
        Inherits Apoio.UI.frmCadastroTabela

        Public Sub New()
            ' Passes classPrincipal.strBD_Almox as the first argument, so the rows come from the
            ' almoxarifado `fornecedor` table, the same one frmCadastroFamiliaFornecedor lists
            ' suppliers from.
            MyBase.New(classPrincipal.strBD_Almox, "fornecedor", "id", "Cadastro de Fornecedores")
            AdicionarCampo("nome", "Nome")
        End Sub

    End Class

End Namespace
