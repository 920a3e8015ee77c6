Namespace Global.Cadastro.UI

    ''' <summary>
    ''' Pesquisas de pessoas: consumidores e reclamantes (quem pede um serviço sem ser ainda consumidor),
    ''' juntos (UNION) ou numa tabela só.
    ''' </summary>
    Public Module modPesquisaUnion

        '// uma linha por pessoa, com as colunas que LocalizarConsumidor recebe, nesta ordem; o tipo é C
        '// (consumidor) ou R (reclamante). Nulos viram texto vazio: o método os recebe como String.
        Private Const colunasPessoa As String = "`id`, IFNULL(`nome`, '') AS `nome`, IFNULL(`cpf_cnpj`, '') AS `cpf_cnpj`, " &
            "IFNULL(`rg`, '') AS `rg`, IFNULL(`matricula`, '') AS `matricula`, IFNULL(`endereco`, '') AS `endereco`, " &
            "IFNULL(`numero`, '') AS `numero`, IFNULL(`cep`, '') AS `cep`, IFNULL(`bairro`, '') AS `bairro`, " &
            "IFNULL(`distrito`, '') AS `distrito`, IFNULL(`municipio`, '') AS `municipio`, IFNULL(`uf`, '') AS `uf`"

        Private p6ConsumidorReclamante(,) As String = {{"Código", "D"},
                                                       {"Nome", "E"},
                                                       {"CPF/CNPJ", "E"},
                                                       {"RG", "E"},
                                                       {"Matrícula", "D"},
                                                       {"Endereço", "E"},
                                                       {"Número", "E"},
                                                       {"CEP", "C"},
                                                       {"Bairro", "E"},
                                                       {"Distrito", "E"},
                                                       {"Município", "E"},
                                                       {"UF", "C"},
                                                       {"Tipo", "C"}}
        Private p7ConsumidorReclamante() As String = {"`id`", "`nome`", "`cpf_cnpj`", "`rg`", "`matricula`", "`endereco`", "`numero`",
                                                      "`cep`", "`bairro`", "`distrito`", "`municipio`", "`uf`", "`tipo`"}
        Private p8ConsumidorReclamante() As String = {"`id`", "`nome`", "`cpf_cnpj`", "`rg`", "`matricula`", "`endereco`"}

        Private p6Consumidor(,) As String = {{"Código", "D"},
                                             {"Nome", "E"},
                                             {"CPF/CNPJ", "E"},
                                             {"RG", "E"},
                                             {"Endereço", "E"},
                                             {"Município", "E"}}
        Private p7Consumidor() As String = {"`id`", "`nome`", "`cpf_cnpj`", "`rg`", "`endereco`", "`municipio`"}
        Private p8Consumidor() As String = {"`id`", "`nome`", "`cpf_cnpj`", "`rg`", "`endereco`"}

        ''' <summary>
        ''' Pesquisa ao mesmo tempo na tabela de consumidores e na de reclamantes (cada uma com o seu critério, vazio
        ''' = todas as linhas) e devolve ao método as 13 colunas da linha escolhida: código, nome, CPF/CNPJ, RG,
        ''' matrícula, endereço, número, CEP, bairro, distrito, município, UF e o tipo ("C" ou "R"), e depois
        ''' pParamOpcional, quando informado.
        ''' </summary>
        Public Sub PesquisarConsumidorReclamante(ByRef pFormOrigem As Windows.Forms.Form, pMetodoOrigem As String, pTabelaConsumidor As String, pTabelaReclamante As String,
                                                 pCriterioConsumidor As String, pCriterioReclamante As String, pParamOpcional As Object)
            Dim pesquisa As New Apoio.UI.frmPesquisaSimples
            pesquisa.p0TituloJanelaPesquisa = "Pesquisar Consumidores e Reclamantes"
            pesquisa.p1FormOrigem = pFormOrigem
            pesquisa.p2MetodoOrigem = pMetodoOrigem
            pesquisa.p3Tabela = "(SELECT " & colunasPessoa & ", 'C' AS `tipo` FROM `" & pTabelaConsumidor & "`" & Criterio(pCriterioConsumidor) &
                                " UNION ALL SELECT " & colunasPessoa & ", 'R' AS `tipo` FROM `" & pTabelaReclamante & "`" & Criterio(pCriterioReclamante) &
                                ") AS `consumidor_reclamante`"
            pesquisa.p4CriterioOpcional = ""
            pesquisa.p5OrdemListagem = "`nome`"
            pesquisa.p6Colunas = p6ConsumidorReclamante
            pesquisa.p7ColunasLista = p7ConsumidorReclamante
            pesquisa.p8ColunasFiltro = p8ConsumidorReclamante
            pesquisa.p9RetornarResultado = True
            pesquisa.p10GroupBy = ""
            pesquisa.p11QtdeColunasRetorno = 13
            pesquisa.p12ParamOpcional = pParamOpcional
            pesquisa.Show(pFormOrigem)
        End Sub

        ''' <summary>
        ''' Pesquisa numa tabela de pessoas (`consumidor` ou `reclamante`) e devolve ao método o código da linha
        ''' escolhida e pParamOpcional.
        ''' </summary>
        Public Sub PesquisarConsumidor(ByRef pFormOrigem As Windows.Forms.Form, pMetodoOrigem As String, pTabela As String, pCriterioOpcional As String, pParamOpcional As Object)
            Dim pesquisa As New Apoio.UI.frmPesquisaSimples
            pesquisa.p0TituloJanelaPesquisa = "Pesquisar " & IIf(pTabela.Contains("reclamante"), "Reclamantes", "Consumidores")
            pesquisa.p1FormOrigem = pFormOrigem
            pesquisa.p2MetodoOrigem = pMetodoOrigem
            pesquisa.p3Tabela = pTabela
            pesquisa.p4CriterioOpcional = pCriterioOpcional
            pesquisa.p5OrdemListagem = "`nome`"
            pesquisa.p6Colunas = p6Consumidor
            pesquisa.p7ColunasLista = p7Consumidor
            pesquisa.p8ColunasFiltro = p8Consumidor
            pesquisa.p9RetornarResultado = True
            pesquisa.p10GroupBy = ""
            pesquisa.p12ParamOpcional = pParamOpcional
            pesquisa.Show(pFormOrigem)
        End Sub

        Private Function Criterio(ByVal pCriterio As String) As String
            If pCriterio = "" Then Return ""
            Return " WHERE " & pCriterio
        End Function

    End Module

End Namespace
