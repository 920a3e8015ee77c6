Namespace Global.Cadastro.UI

    ''' <summary>
    ''' Famílias de equipamentos dos danos elétricos (`fx_dan_ele_eq_familia`; fx_dan_ele_equipamentos.id_fx_dan_ele_eq_familia).
    ''' </summary>
    Public Class frmCadastroDanEleEqFamilia
        Inherits Apoio.UI.frmCadastroTabela

        Public Sub New()
            ' Rows of fx_dan_ele_eq_familia are referenced by
            ' fx_dan_ele_equipamentos.id_fx_dan_ele_eq_familia. Only the description and the ativo
            ' checkbox are offered for editing; the id key is not.
            MyBase.New("", "fx_dan_ele_eq_familia", "id", "Cadastro de Famílias de Equipamentos")
            AdicionarCampo("descricao", "Descrição")
            AdicionarCampo("ativo", "Ativo", TipoCampo.Marcador)
        End Sub

    End Class

End Namespace
