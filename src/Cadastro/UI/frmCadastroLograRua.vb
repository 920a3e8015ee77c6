Namespace Global.Cadastro.UI

    ''' <summary>
    ''' Logradouros (`logra_rua`) com CEP, bairro, distrito, município e região, lidos pelos endereços do atendimento.
    ''' </summary>
    Public Class frmCadastroLograRua
        Inherits Apoio.UI.frmCadastroTabela

        Public Sub New()
            ' Rua rows are what the attendance addresses read. frmCadastroLogradouro inherits this
            ' constructor unchanged, so both menus edit the same fields.
            MyBase.New("", "logra_rua", "id", "Cadastro de Logradouros")
            AdicionarCampo("descricao", "Logradouro")
            AdicionarCampo("cep", "CEP")
            ' The bairro, distrito and município lists are set up independently, each from its own
            ' logra_ table, so all three ids are stored on the rua row itself.
            AdicionarCampoLista("id_bairro", "Bairro", "", "logra_bairro", "id", "descricao", "descricao_bairro")
            AdicionarCampoLista("id_distrito", "Distrito", "", "logra_distrito", "id", "descricao", "descricao_distrito")
            AdicionarCampoLista("id_municipio", "Município", "", "logra_municipio", "id", "descricao", "descricao_municipio")
            AdicionarCampo("descricao_uf", "UF")
            ' Urban and rural are two separate checkboxes, so a street can have both, either or
            ' neither marked.
            AdicionarCampo("regiao_urbana", "Região urbana", TipoCampo.Marcador)
            AdicionarCampo("regiao_rural", "Região rural", TipoCampo.Marcador)
            AdicionarCampo("id_fatwin", "Código no FatWin", TipoCampo.Numero)
        End Sub

    End Class

End Namespace
