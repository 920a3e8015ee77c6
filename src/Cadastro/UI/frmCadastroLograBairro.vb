Namespace Global.Cadastro.UI

    ''' <summary>
    ''' Bairros dos logradouros (`logra_bairro`), cada um de um distrito e município.
    ''' </summary>
    Public Class frmCadastroLograBairro
        Inherits Apoio.UI.frmCadastroTabela

        Public Sub New()
            MyBase.New("", "logra_bairro", "id", "Cadastro de Bairros")
            AdicionarCampo("descricao", "Bairro")
            ' Distrito and município are chosen from the logra_distrito and logra_municipio tables
            ' by `id`, showing their `descricao`. Each list has its own final argument.
            AdicionarCampoLista("id_distrito", "Distrito", "", "logra_distrito", "id", "descricao", "descricao_distrito")
            AdicionarCampoLista("id_municipio", "Município", "", "logra_municipio", "id", "descricao", "descricao_municipio")
            ' UF is typed as free text, not chosen from a list.
            AdicionarCampo("descricao_uf", "UF")
            ' id_fatwin is a plain number field, edited like any other column.
            AdicionarCampo("id_fatwin", "Código no FatWin", TipoCampo.Numero)
        End Sub

    End Class

End Namespace
