Namespace Global.Cadastro.UI

    ''' <summary>
    ''' Colaboradores (`strBD_Veiculos`.`colaborador`), escolhidos nas equipes, laudos e conclusões de OS.
    ''' </summary>
    Public Class frmCadastroColaborador
        Inherits Apoio.UI.frmCadastroTabela

        Public Sub New()
            ' The first argument places `colaborador` in the database named by strBD_Veiculos
            ' rather than the default one.
            MyBase.New(classPrincipal.strBD_Veiculos, "colaborador", "id", "Cadastro de Colaboradores")
            AdicionarCampo("nome", "Nome")
            AdicionarCampo("descricao_setor", "Setor")
            AdicionarCampo("profissao", "Profissão")
            AdicionarCampo("cpf", "CPF")
            AdicionarCampo("rg", "RG")
            AdicionarCampo("email", "E-mail")
            ' ativo is the only Marcador field; the six before it take the default kind.
            AdicionarCampo("ativo", "Ativo", TipoCampo.Marcador)
        End Sub

    End Class

End Namespace
