Namespace Global.Cadastro.UI

    ''' <summary>
    ''' Listas de colunas (p6 cabeçalho e alinhamento, p7 lista do SELECT, p8 colunas filtradas) que as telas
    ''' passam a Apoio.UI.frmPesquisaSimples para pesquisar endereços, unidades consumidoras, transferências e
    ''' fornecedores, e a pesquisa de unidade consumidora. As da `uc` e a pesquisa estão uma vez só, em
    ''' MelreLia.modPesquisa; estas devolvem aquelas mesmas.
    ''' </summary>
    Public Module modPesquisaSimples

        '// `logra_rua`: as telas recebem o código do endereço (LocalizarEndereco)
        Public p6_logra_rua_colunas(,) As String = {{"Código", "D"},
                                                    {"Endereço", "E"},
                                                    {"Bairro", "E"},
                                                    {"Distrito", "E"},
                                                    {"Município", "E"},
                                                    {"UF", "C"},
                                                    {"CEP", "C"}}
        Public p7_logra_rua_colunasLista() As String = {"`id`",
                                                        "`descricao`",
                                                        "`descricao_bairro`",
                                                        "`descricao_distrito`",
                                                        "`descricao_municipio`",
                                                        "`descricao_uf`",
                                                        "`cep`"}
        Public p8_logra_rua_colunasFiltro() As String = {"`id`",
                                                         "`descricao`",
                                                         "`descricao_bairro`",
                                                         "`descricao_distrito`",
                                                         "`descricao_municipio`",
                                                         "`cep`"}

        '// `uc`: as listas de MelreLia.modPesquisa (PesquisarUC); `uc_transf` guarda a unidade consumidora com as colunas
        '// da `uc`, e é pesquisada com as mesmas listas
        Public ReadOnly p6_uc_colunas As Object = Global.MelreLia.modPesquisa.p6_uc_colunas
        Public ReadOnly p7_uc_colunasLista As Object = Global.MelreLia.modPesquisa.p7_uc_colunasLista
        Public ReadOnly p8_uc_colunasFiltro As Object = Global.MelreLia.modPesquisa.p8_uc_colunasFiltro
        Public ReadOnly p6_uc_transf_colunas As Object = p6_uc_colunas
        Public ReadOnly p7_uc_transf_colunasLista As Object = p7_uc_colunasLista
        Public ReadOnly p8_uc_transf_colunasFiltro As Object = p8_uc_colunasFiltro

        '// `fornecedor` do almoxarifado: as telas recebem o código (LocalizarFornecedor)
        Public p6_fornecedor_colunas(,) As String = {{"Código", "D"},
                                                     {"Nome", "E"}}
        Public p7_fornecedor_colunasLista() As String = {"`id`",
                                                         "`nome`"}
        Public p8_fornecedor_colunasFiltro() As String = {"`id`",
                                                          "`nome`"}

        ''' <summary>Pesquisa de unidade consumidora: a de MelreLia.modPesquisa.</summary>
        Public Sub PesquisarUnidadeConsumidora(ByRef pFormOrigem As Windows.Forms.Form, pMetodoOrigem As String, Optional pCriterioOpcional As String = "")
            Global.MelreLia.modPesquisa.PesquisarUC(pFormOrigem, pMetodoOrigem, pCriterioOpcional)
        End Sub

    End Module

End Namespace
