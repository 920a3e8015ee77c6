Namespace Global.Cadastro.UI

    ''' <summary>
    ''' Distritos dos logradouros (`logra_distrito`), cada um de um município.
    ''' </summary>
    Public Class frmCadastroLograDistrito
        Inherits Apoio.UI.frmCadastroTabela

        Public Sub New()
            MyBase.New("", "logra_distrito", "id", "Cadastro de Distritos")
            AdicionarCampo("descricao", "Distrito")
            ' A distrito points to one município through id_municipio, picked from
            ' logra_municipio. The bairro and rua forms in turn list the distritos recorded here.
            AdicionarCampoLista("id_municipio", "Município", "", "logra_municipio", "id", "descricao", "descricao_municipio")
            AdicionarCampo("descricao_uf", "UF")
            AdicionarCampo("id_fatwin", "Código no FatWin", TipoCampo.Numero)
        End Sub

    End Class

End Namespace
