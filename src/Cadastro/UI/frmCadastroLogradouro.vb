Namespace Global.Cadastro.UI

    ''' <summary>
    ''' Logradouros aberto pelo endereço da ligação nova: o mesmo cadastro de `logra_rua` do menu.
    ''' </summary>
    Public Class frmCadastroLogradouro
        Inherits frmCadastroLograRua

    End Class

End Namespace
