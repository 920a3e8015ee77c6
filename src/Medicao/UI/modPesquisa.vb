Namespace Global.Medicao.UI

    ''' <summary>
    ''' Pesquisas do banco da medição que as conclusões de OS e as telas de medidor abrem
    ''' (Apoio.UI.frmPesquisaSimples). A de ramal está uma vez só, em MelreLia.modPesquisa.
    ''' </summary>
    Public Module modPesquisa

        ''' <summary>
        ''' Each row pairs a column header with a letter code, and row N goes with expression N of
        ''' p7Medidor, so both arrays must keep the same length and order.
        ''' </summary>
        Private p6Medidor(,) As String = {{"Código", "D"},
                                          {"Número", "E"},
                                          {"Fabricante", "E"},
                                          {"Modelo", "E"},
                                          {"Tipo", "E"},
                                          {"Fase", "C"},
                                          {"Situação", "C"}}
        '// o critério dos chamadores usa o apelido `md` (`md`.`situacao` = 'V': os medidores vagos)
        Private p7Medidor() As String = {"`md`.`id`",
                                         "`md`.`numero`",
                                         "`md`.`descricao_fabricante`",
                                         "`md`.`modelo`",
                                         "`md`.`descricao_tipo_medidor`",
                                         "`md`.`descricao_tipo_fase`",
                                         "`md`.`situacao`"}
        ''' <summary>
        ''' These are the filter columns: the first five list columns. Phase and situation are shown
        ''' in the list but are not offered as filters.
        ''' </summary>
        Private p8Medidor() As String = {"`md`.`id`",
                                         "`md`.`numero`",
                                         "`md`.`descricao_fabricante`",
                                         "`md`.`modelo`",
                                         "`md`.`descricao_tipo_medidor`"}

        ''' <summary>
        ''' The three rows line up, in order, with the three expressions of p7Transformador.
        ''' </summary>
        Private p6Transformador(,) As String = {{"Código", "D"},
                                                {"Cód Almox", "D"},
                                                {"Descrição", "E"}}
        Private p7Transformador() As String = {"`id`",
                                               "`id_almox`",
                                               "`descricao_almox`"}
        ''' <summary>
        ''' This points to the same array as p7Transformador rather than a copy, so the filter
        ''' columns always equal the list columns, and changing an element of one changes both.
        ''' </summary>
        Private p8Transformador() As String = p7Transformador

        ''' <summary>Pesquisa de ramal: a de MelreLia.modPesquisa.</summary>
        Public Sub PesquisarRamal(ByRef pFormOrigem As Windows.Forms.Form, pMetodoOrigem As String, pStrBD_Medicao As String, Optional pCriterioOpcional As String = "")
            ' The ramal search is passed through unchanged, so the two modules share one ramal
            ' search.
            Global.MelreLia.modPesquisa.PesquisarRamal(pFormOrigem, pMetodoOrigem, pStrBD_Medicao, pCriterioOpcional)
        End Sub

        ''' <summary>Pesquisa os medidores do banco da medição informado; devolve ao método o código do escolhido.</summary>
        Public Sub PesquisarMedidor(ByRef pFormOrigem As Windows.Forms.Form, pMetodoOrigem As String, pStrBD_Medicao As String, Optional pCriterioOpcional As String = "")
            ' Every search property is filled in before Show, and the search form reads them from
            ' there.
            Dim pesquisa As New Apoio.UI.frmPesquisaSimples
            pesquisa.p0TituloJanelaPesquisa = "Pesquisar Medidor"
            pesquisa.p1FormOrigem = pFormOrigem
            pesquisa.p2MetodoOrigem = pMetodoOrigem
            ' The table is aliased `md`. The p7/p8 expressions and the callers' criteria depend on
            ' that alias; for example, "medicao" gives "`medicao`.`medidor` `md`".
            pesquisa.p3Tabela = "`" & pStrBD_Medicao & "`.`medidor` `md`"
            pesquisa.p4CriterioOpcional = pCriterioOpcional
            pesquisa.p5OrdemListagem = ""
            pesquisa.p6Colunas = p6Medidor
            pesquisa.p7ColunasLista = p7Medidor
            pesquisa.p8ColunasFiltro = p8Medidor
            pesquisa.p9RetornarResultado = True
            pesquisa.p10GroupBy = ""
            ' Show with an owner opens the form without blocking, so this Sub returns right away
            ' and the choice reaches the caller later.
            pesquisa.Show(pFormOrigem)
        End Sub

        ''' <summary>Pesquisa os transformadores do banco da medição da empresa; devolve ao método o código do escolhido.</summary>
        Public Sub PesquisarTransformador(ByRef pFormOrigem As Windows.Forms.Form, pMetodoOrigem As String, Optional pCriterioOpcional As String = "")
            ' This is the same setup as PesquisarMedidor; only the title, the table and the column
            ' arrays differ.
            Dim pesquisa As New Apoio.UI.frmPesquisaSimples
            pesquisa.p0TituloJanelaPesquisa = "Pesquisar Transformador"
            pesquisa.p1FormOrigem = pFormOrigem
            pesquisa.p2MetodoOrigem = pMetodoOrigem
            ' The database name is read from shared state when the search opens, not passed in by
            ' the caller.
            pesquisa.p3Tabela = "`" & Modulos.classPrincipal.strBD_Medicao & "`.`transformador`"
            pesquisa.p4CriterioOpcional = pCriterioOpcional
            pesquisa.p5OrdemListagem = ""
            pesquisa.p6Colunas = p6Transformador
            pesquisa.p7ColunasLista = p7Transformador
            pesquisa.p8ColunasFiltro = p8Transformador
            pesquisa.p9RetornarResultado = True
            pesquisa.p10GroupBy = ""
            pesquisa.Show(pFormOrigem)
        End Sub

    End Module

End Namespace
