Namespace Global.Cadastro.UI

    ''' <summary>
    ''' Bancos (`banco`): grupo "C" = bancos de consumidores, conta_padrao o escolhido de início (GetInfoBancoPadrao).
    ''' </summary>
    Public Class frmCadastroBanco
        Inherits Apoio.UI.frmCadastroTabela

        ''' <summary>
        ''' No database name is given, unlike frmCadastroColaborador, which passes strBD_Veiculos;
        ''' the table is `banco` keyed by `id`.
        ''' </summary>
        Public Sub New()
            MyBase.New("", "banco", "id", "Cadastro de Bancos")
            AdicionarCampo("descricao", "Descrição")
            ' The two outside codes and `tipo` are typed as Numero; conta_padrao is the one
            ' Marcador field, and the rest take the default kind.
            AdicionarCampo("codigo_febraban", "Código Febraban", TipoCampo.Numero)
            AdicionarCampo("id_fatwin", "Código no FatWin", TipoCampo.Numero)
            AdicionarCampo("grupo", "Grupo")
            AdicionarCampo("tipo_movimento", "Tipo de movimento")
            AdicionarCampo("tipo", "Tipo", TipoCampo.Numero)
            AdicionarCampo("conta_padrao", "Conta padrão", TipoCampo.Marcador)
        End Sub

    End Class

End Namespace
