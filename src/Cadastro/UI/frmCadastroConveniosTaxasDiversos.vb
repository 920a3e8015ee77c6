Namespace Global.Cadastro.UI

    ''' <summary>
    ''' Códigos de convênios (9030…), taxas (9040…), devoluções (9070…) e diversos (9080…) de `codigo`, lançados em frmConveniosTaxasDiversos.
    ''' </summary>
    Public Class frmCadastroConveniosTaxasDiversos
        Inherits Apoio.UI.frmCadastroTabela

        ''' <summary>
        ''' Edits the table `codigo`, keyed by `id`. Unlike most of these forms, the key is also
        ''' listed as an editable field, because the number range (9030…, 9040…, 9070…, 9080…)
        ''' decides which group an entry belongs to.
        ''' </summary>
        Public Sub New()
            MyBase.New("", "codigo", "id", "Cadastro de Convênios, Taxas e Diversos")
            AdicionarCampo("id", "Código", TipoCampo.Numero)
            AdicionarCampo("descricao", "Descrição")
            AdicionarCampo("fase", "Fase")
            AdicionarCampo("valor", "Valor", TipoCampo.Numero)
            ' Checkbox marking whether `valor` may be changed when the code is posted in
            ' frmConveniosTaxasDiversos.
            AdicionarCampo("alterar_valor", "Valor alterável no lançamento", TipoCampo.Marcador)
            AdicionarCampo("ativo", "Ativo", TipoCampo.Marcador)
        End Sub

    End Class

End Namespace
