Namespace Global.Medicao.UI

    ''' <summary>
    ''' Tipos de padrão de medição (`tipo_padrao_medicao` do banco da medição; os ativos são oferecidos na
    ''' conclusão das OS). O menu o abre sem argumentos: o banco é o da empresa escolhida.
    ''' </summary>
    Public Class frmCadastroTipoPadraoMedicao
        Inherits Apoio.UI.frmCadastroTabela

        Public Sub New()
            MyBase.New(classPrincipal.strBD_Medicao, "tipo_padrao_medicao", "id", "Cadastro de Tipos de Padrão de Medição")
            AdicionarCampo("descricao", "Descrição")
            AdicionarCampo("ativo", "Ativo", TipoCampo.Marcador)
        End Sub

    End Class

End Namespace
