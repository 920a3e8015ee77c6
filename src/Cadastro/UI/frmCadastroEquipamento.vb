Namespace Global.Cadastro.UI

    ''' <summary>
    ''' Equipamentos e sua potência (`carga_equipamento`), do levantamento de carga e das reclamações de dano elétrico.
    ''' </summary>
    Public Class frmCadastroEquipamento
        Inherits Apoio.UI.frmCadastroTabela

        Public Sub New()
            MyBase.New("", "carga_equipamento", "id", "Cadastro de Equipamentos")
            AdicionarCampo("descricao", "Descrição")
            AdicionarCampoLista("id_familia", "Família", "", "familia", "id", "descricao")
            AdicionarCampo("potencia", "Potência (W)", TipoCampo.Numero)
        End Sub

    End Class

End Namespace
