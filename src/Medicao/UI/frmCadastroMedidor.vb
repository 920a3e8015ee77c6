Namespace Global.Medicao.UI

    ''' <summary>
    ''' Medidores (`medidor` do banco da medição). Fabricante, tipo, fase, grandeza, tensão, corrente, disjuntor,
    ''' padrão de medição e transformador são escolhidos nas tabelas deles, com a descrição copiada na coluna
    ''' descricao_* do medidor, como a conclusão das OS e a importação gravam; a situação é o código de
    ''' `situacao` ('V' = vago, o que as pesquisas de medidor livre procuram).
    ''' </summary>
    Public Class frmCadastroMedidor
        Inherits Apoio.UI.frmCadastroTabela

        ''' <summary>
        ''' Every lookup below reads its source table from the same measurement database passed in
        ''' here, so fabricante, tipo_medidor and the others must sit beside medidor.
        ''' </summary>
        Public Sub New(ByVal pStrBD_Medicao As String)
            MyBase.New(pStrBD_Medicao, "medidor", "id", "Cadastro de Medidores")
            AdicionarCampo("numero", "Número")
            AdicionarCampo("modelo", "Modelo")
            ' AdicionarCampoLista takes the medidor column, label, database, source table, key
            ' column, displayed column and the medidor column named for the description.
            AdicionarCampoLista("id_fabricante", "Fabricante", pStrBD_Medicao, "fabricante", "id", "descricao", "descricao_fabricante")
            AdicionarCampoLista("id_tipo_medidor", "Tipo de medidor", pStrBD_Medicao, "tipo_medidor", "id", "descricao", "descricao_tipo_medidor")
            AdicionarCampoLista("id_tipo_fase", "Tipo de fase", pStrBD_Medicao, "tipo_fase", "id", "descricao", "descricao_tipo_fase")
            ' fase_ligacao is chosen from fixed strings, not a table: the seven ending in N come
            ' first, then the four without it.
            AdicionarCampoOpcoes("fase_ligacao", "Fase de ligação", "AN", "BN", "CN", "ABN", "ACN", "BCN", "ABCN", "AB", "AC", "BC", "ABC")
            ' The source table is grandeza_medida, but the medidor columns keep the tipo_ prefix:
            ' id_tipo_grandeza_medida and descricao_tipo_grandeza_medida.
            AdicionarCampoLista("id_tipo_grandeza_medida", "Grandeza de medida", pStrBD_Medicao, "grandeza_medida", "id", "descricao", "descricao_tipo_grandeza_medida")
            AdicionarCampoLista("id_tensao", "Tensão", pStrBD_Medicao, "tensao", "id", "descricao", "descricao_tensao")
            AdicionarCampoLista("id_corrente", "Corrente", pStrBD_Medicao, "corrente", "id", "descricao", "descricao_corrente")
            AdicionarCampoLista("id_disjuntor", "Disjuntor", pStrBD_Medicao, "disjuntor", "id", "descricao", "descricao_disjuntor")
            AdicionarCampoLista("id_tipo_padrao_medicao", "Padrão de medição", pStrBD_Medicao, "tipo_padrao_medicao", "id", "descricao", "descricao_tipo_padrao_medicao")
            ' Unlike the other lookups, transformador is shown by its descricao_almox column
            ' rather than descricao.
            AdicionarCampoLista("id_transformador", "Transformador", pStrBD_Medicao, "transformador", "id", "descricao_almox", "descricao_transformador")
            AdicionarCampo("tipo_medicao", "Tipo de medição")
            AdicionarCampo("numero_digitos", "Número de dígitos", TipoCampo.Numero)
            ' The nine constants come in threes for kWh, kW and kVArh (overall, ponta and fora
            ' ponta), and all are numeric fields.
            AdicionarCampo("const_kwh", "Constante kWh", TipoCampo.Numero)
            AdicionarCampo("const_kwh_p", "Constante kWh ponta", TipoCampo.Numero)
            AdicionarCampo("const_kwh_fp", "Constante kWh fora ponta", TipoCampo.Numero)
            AdicionarCampo("const_kw", "Constante kW", TipoCampo.Numero)
            AdicionarCampo("const_kw_p", "Constante kW ponta", TipoCampo.Numero)
            AdicionarCampo("const_kw_fp", "Constante kW fora ponta", TipoCampo.Numero)
            AdicionarCampo("const_kvarh", "Constante kVArh", TipoCampo.Numero)
            AdicionarCampo("const_kvarh_p", "Constante kVArh ponta", TipoCampo.Numero)
            AdicionarCampo("const_kvarh_fp", "Constante kVArh fora ponta", TipoCampo.Numero)
            ' Fabrication and acquisition are the only fields in this form with the Data type.
            AdicionarCampo("data_fabricacao", "Data de fabricação", TipoCampo.Data)
            AdicionarCampo("data_aquisicao", "Data de aquisição", TipoCampo.Data)
            ' situacao is the only lookup given no description column, so medidor keeps just the
            ' code from the situacao table.
            AdicionarCampoLista("situacao", "Situação", pStrBD_Medicao, "situacao", "id", "descricao")
            AdicionarCampo("lacre_medidor", "Lacre do medidor")
            AdicionarCampo("lacre_caixa", "Lacre da caixa")
            AdicionarCampo("outros_lacres", "Outros lacres")
            ' observacoes is the only field here of the long-text type.
            AdicionarCampo("observacoes", "Observações", TipoCampo.TextoLongo)
            AdicionarCampo("ativo", "Ativo", TipoCampo.Marcador)
        End Sub

    End Class

End Namespace
