Namespace Global.Cadastro.UI

    ''' <summary>
    ''' Municípios dos logradouros (`logra_municipio`).
    ''' </summary>
    Public Class frmCadastroLograCidade
        Inherits Apoio.UI.frmCadastroTabela

        Public Sub New()
            ' This is the top of the logradouro chain: bairro, distrito and rua all pick their
            ' município from this table. Here UF and id_fatwin are typed directly.
            MyBase.New("", "logra_municipio", "id", "Cadastro de Municípios")
            AdicionarCampo("descricao", "Município")
            AdicionarCampo("descricao_uf", "UF")
            AdicionarCampo("id_fatwin", "Código no FatWin", TipoCampo.Numero)
        End Sub

    End Class

End Namespace
