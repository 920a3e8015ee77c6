''' <summary>
''' Holds column tables for record searches and the procedures that open one shared search window
''' over them. Each table set has three parts: a p6 two-column array pairing a header caption with a
''' one-letter code, a p7 list of MySQL select expressions, and a p8 list of expressions that is
''' handed to the form as its filter columns. Every Pesquisar procedure creates a fresh
''' frmPesquisaSimples, fills its numbered p properties with a title, the calling form, a method
''' name, a table, an optional criterion, an order, the three column sets and usually a group-by,
''' and then shows the form owned by the caller. The arrays are module-level state, built once when
''' the module is first used, so a change to an element of a public array is seen by every later
''' search that reads that array.
''' </summary>
Module modPesquisa
    ''' <summary>
    ''' Each row pairs a caption with one of the codes D, E or C used throughout this module. Rows
    ''' follow the order of p7_uc_colunasLista, so a new column has to be added at the same position
    ''' in both arrays. Declaring the field As Object keeps the inferred String(,) array but stops
    ''' the compiler from checking its shape wherever it is assigned.
    ''' </summary>
    Public p6_uc_colunas As Object = {{"Código", "D"},
                                  {"ZLC", "E"},
                                  {"Nome", "E"},
                                  {"Sequência", "D"},
                                  {"Rota", "D"},
                                  {"Grupo", "D"},
                                  {"Cpf/Cnpj", "D"}}
    ''' <summary>
    ''' These are the select expressions for the UC search, all backtick-quoted except zlc. Entry i
    ''' lines up with row i of p6_uc_colunas.
    ''' </summary>
    Public p7_uc_colunasLista As Object = {"`id`",
                                        "zlc",
                                        "`nome`",
                                        "`sequencia`",
                                        "`rota`",
                                        "`grupo`",
                                        "`cpf_cnpj`"}
    ''' <summary>
    ''' This field refers to the same array object as p7_uc_colunasLista, not to a copy, so changing
    ''' an element through either name changes both. It must stay below p7_uc_colunasLista, because
    ''' module initializers run in textual order and an earlier position would read Nothing.
    ''' </summary>
    Public p8_uc_colunasFiltro As Object = p7_uc_colunasLista
    '########################################################################################
    Dim p6_uc_medidor_colunas As Object = {{"Código", "D"},
                                           {"ZLC", "E"},
                                           {"Nome", "E"},
                                           {"Sequência", "D"},
                                           {"Rota", "D"},
                                           {"Grupo", "D"},
                                           {"N.º Medidor", "E"},
                                           {"Fase", "C"}}
    ''' <summary>
    ''' This field is declared with Dim, so it is private to this module and is reached only through
    ''' PesquisarUCcomMedidor. The id is qualified as `uc`.`id` because that search joins uc with
    ''' medidor, and medidor also has an id column (the join criterion uses medidor.id), so an
    ''' unqualified id would be ambiguous to MySQL. The last two entries read from medidor and sit
    ''' under the N.º Medidor and Fase captions.
    ''' </summary>
    Dim p7_uc_medidor_colunasLista As Object = {"`uc`.`id`",
                                                "zlc",
                                                "`nome`",
                                                "`sequencia`",
                                                "`rota`",
                                                "`grupo`",
                                                "medidor.numero",
                                                "medidor.descricao_tipo_fase"}
    ''' <summary>
    ''' This field shares the p7_uc_medidor_colunasLista array, so the filter list is the same eight
    ''' expressions, including the qualified `uc`.`id`.
    ''' </summary>
    Dim p8_uc_medidor_colunasFiltro As Object = p7_uc_medidor_colunasLista

    '########################################################################################
    '0. Seleção de Colaboradores
    Public p6Colaborador(,) As String = {{"Código", "D"},
                                         {"Nome", "E"},
                                         {"CPF", "E"},
                                         {"RG", "E"},
                                         {"Setor", "E"},
                                         {"Profissão", "E"}}
    ''' <summary>
    ''' In the Colaborador set, p7 and p8 hold identical plain column names in the order of the six
    ''' p6Colaborador captions. PesquisarColaborador below builds its own four-column lists rather
    ''' than using these arrays.
    ''' </summary>
    Public p7Colaborador() As String = {"id",
                                        "nome",
                                        "cpf",
                                        "rg",
                                        "descricao_setor",
                                        "profissao"}
    ''' <summary>
    ''' This is a separate array with the same six names, so an edit to p7Colaborador is not
    ''' reflected here.
    ''' </summary>
    Public p8Colaborador() As String = {"id",
                                        "nome",
                                        "cpf",
                                        "rg",
                                        "descricao_setor",
                                        "profissao"}
    '########################################################################################
    '0. Seleção de Equipe
    Public p6Equipe(,) As String = {{"Código", "D"},
                                    {"Descrição", "E"}}
    ''' <summary>
    ''' This is a two-column set: id sits under Código and descricao sits under Descrição.
    ''' </summary>
    Public p7Equipe() As String = {"id",
                                   "descricao"}
    ''' <summary>
    ''' The names match p7Equipe, but this is a distinct array object.
    ''' </summary>
    Public p8Equipe() As String = {"id",
                                   "descricao"}

    '########################################################################################
    '0. Seleção de pesquisa em Laudo de Tensão.
    Public p6LaudoTensao(,) As String = {{"Código", "D"},
                                         {"Protocolo", "D"},
                                         {"Subprotocolo", "D"},
                                         {"Data", "C"},
                                         {"Cód UC", "D"},
                                         {"Nome", "E"},
                                         {"Cláss.Com.", "D"},
                                         {"Descr. Cláss. Comercial", "E"},
                                         {"Solicitante", "E"}}
    ''' <summary>
    ''' In the Laudo de Tensão list, id_uc carries an alias that repeats its own name, and the
    ''' sub-protocol column is named protocolo_sub. The other names appear unchanged in
    ''' p8LaudoTensao.
    ''' </summary>
    Public p7LaudoTensao() As String = {"id",
                                        "protocolo",
                                        "protocolo_sub",
                                        "data",
                                        "`id_uc` AS `id_uc`",
                                        "nome_uc",
                                        "id_class_comercial",
                                        "descricao_class_comercial",
                                        "nome_solicitante"}
    ''' <summary>
    ''' This is the filter copy without the AS alias, so each entry is a bare column expression
    ''' rather than a select-list item.
    ''' </summary>
    Public p8LaudoTensao() As String = {"id",
                                        "protocolo",
                                        "protocolo_sub",
                                        "data",
                                        "`id_uc`",
                                        "nome_uc",
                                        "id_class_comercial",
                                        "descricao_class_comercial",
                                        "nome_solicitante"}
    '########################################################################################
    '0. Seleção de pesquisa em Comunicação
    Public p6Comunicacao(,) As String = {{"Código", "D"},
                                         {"Protocolo", "D"},
                                         {"Subprotocolo", "D"},
                                         {"Data", "C"},
                                         {"Cód UC", "D"},
                                         {"Nome", "E"},
                                         {"Cláss.Com.", "D"},
                                         {"Descr. Cláss. Comercial", "E"},
                                         {"Solicitante", "E"}}
    ''' <summary>
    ''' This list uses the same nine captions and the same column names as the Laudo de Tensão set,
    ''' protocolo_sub included.
    ''' </summary>
    Public p7Comunicacao() As String = {"id",
                                        "protocolo",
                                        "protocolo_sub",
                                        "data",
                                        "`id_uc` AS `id_uc`",
                                        "nome_uc",
                                        "id_class_comercial",
                                        "descricao_class_comercial",
                                        "nome_solicitante"}
    ''' <summary>
    ''' This mirrors p7Comunicacao, with id_uc left without its alias.
    ''' </summary>
    Public p8Comunicacao() As String = {"id",
                                        "protocolo",
                                        "protocolo_sub",
                                        "data",
                                        "`id_uc`",
                                        "nome_uc",
                                        "id_class_comercial",
                                        "descricao_class_comercial",
                                        "nome_solicitante"}
    '########################################################################################
    '0. Seleção de pesquisa em Laudo de Dano Elétrico
    Public p6LaudoDanoEletrico(,) As String = {{"Código", "D"},
                                               {"Protocolo", "D"},
                                               {"Subprotocolo", "D"},
                                               {"Data", "C"},
                                               {"Cód UC", "D"},
                                               {"Nome", "E"},
                                               {"Cláss.Com.", "D"},
                                               {"Descr. Cláss. Comercial", "E"},
                                               {"Solicitante", "E"}}
    ''' <summary>
    ''' Unlike the Tensão and Comunicação lists, this list names the sub-protocol column
    ''' sub_protocolo. These names have to match whatever table the set is used against.
    ''' </summary>
    Public p7LaudoDanoEletrico() As String = {"id",
                                              "protocolo",
                                              "sub_protocolo",
                                              "data",
                                              "`id_uc` AS `id_uc`",
                                              "nome_uc",
                                              "id_class_comercial",
                                              "descricao_class_comercial",
                                              "nome_solicitante"}
    ''' <summary>
    ''' This holds the same names as p7LaudoDanoEletrico, with a bare `id_uc` in the fifth position.
    ''' </summary>
    Public p8LaudoDanoEletrico() As String = {"id",
                                              "protocolo",
                                              "sub_protocolo",
                                              "data",
                                              "`id_uc`",
                                              "nome_uc",
                                              "id_class_comercial",
                                              "descricao_class_comercial",
                                              "nome_solicitante"}
    '########################################################################################
    '0. Seleção de pesquisa em Análise de Perturbação
    Public p6AnalisePerturbacao(,) As String = {{"Código", "D"},
                                                {"Protocolo", "D"},
                                                {"Subprotocolo", "D"},
                                                {"Data", "C"},
                                                {"Cód UC", "D"},
                                                {"Nome", "E"},
                                                {"Cláss.Com.", "D"},
                                                {"Descr. Cláss. Comercial", "E"},
                                                {"Solicitante", "E"}}
    ''' <summary>
    ''' The content is identical to the Dano Elétrico list, sub_protocolo included.
    ''' </summary>
    Public p7AnalisePerturbacao() As String = {"id",
                                               "protocolo",
                                               "sub_protocolo",
                                               "data",
                                               "`id_uc` AS `id_uc`",
                                               "nome_uc",
                                               "id_class_comercial",
                                               "descricao_class_comercial",
                                               "nome_solicitante"}
    ''' <summary>
    ''' This is the filter copy of p7AnalisePerturbacao, again without the id_uc alias.
    ''' </summary>
    Public p8AnalisePerturbacao() As String = {"id",
                                               "protocolo",
                                               "sub_protocolo",
                                               "data",
                                               "`id_uc`",
                                               "nome_uc",
                                               "id_class_comercial",
                                               "descricao_class_comercial",
                                               "nome_solicitante"}

    '########################################################################################
    Dim p6_Ramal_colunas(,) As String = {{"Código", "D"},
                                         {"Cód Almox", "D"},
                                         {"Descrição", "E"},
                                         {"Fase", "C"},
                                         {"Tipo Ligação", "C"},
                                         {"Ativo", "C"}}
    ''' <summary>
    ''' The fase entry joins fase_a, fase_b, fase_c and fase_n end to end in that order, and MySQL
    ''' CONCAT returns NULL if any of the four is NULL. The ativo entry maps 0 to 'Não', 1 to 'Sim'
    ''' and anything else to '-'. A NULL ativo makes both comparisons unknown, so it also falls
    ''' through to '-'. CONVERT ... USING utf8 puts the resulting text in the utf8 character set.
    ''' </summary>
    Dim p7_Ramal_colunasLista() As String = {"`id` AS `id`",
                                             "`id_almox` AS `id_almox`",
                                             "`descricao_almox`",
                                             "concat(fase_a,fase_b,fase_c,fase_n) as fase",
                                             "`tipo_ligacao`",
                                             "CONVERT(IF(`ativo` = 0, 'Não', IF(`ativo` = 1, 'Sim', '-')) USING utf8) AS `ativo`"}
    ''' <summary>
    ''' The filter list has three entries against six list columns: id, descricao_almox, and the
    ''' ativo expression without its alias. The third entry therefore evaluates to the 'Não', 'Sim'
    ''' or '-' text, not to the stored 0 or 1.
    ''' </summary>
    Dim p8_Ramal_colunasFiltro() As String = {"`id`",
                                              "`descricao_almox`",
                                              "CONVERT(IF(`ativo` = 0, 'Não', IF(`ativo` = 1, 'Sim', '-')) USING utf8)"}

    '########################################################################################
    Public p6_encaminhamento_colunas As Object = {{"Código", "D"},
                                         {"Fornecedor", "E"}}
    ''' <summary>
    ''' The Código caption sits over id_fornecedor here, not over an id column.
    ''' </summary>
    Public p7_encaminhamento_colunasLista As Object = {"`id_fornecedor`",
                                              "`descricao_fornecedor`"}
    ''' <summary>
    ''' As with the UC set, the filter is the same array reference as the list.
    ''' </summary>
    Public p8_encaminhamento_colunasFiltro As Object = p7_encaminhamento_colunasLista

    '########################################################################################
    Public p6Setor As Object = {{"Código", "D"},
                                     {"Descrição", "E"}}
    ''' <summary>
    ''' This set is used by PesquisarSetorAlmox.
    ''' </summary>
    Public p7Setor As Object = {"`id`",
                                     "`descricao`"}
    ''' <summary>
    ''' This shares the p7Setor array, so it depends on p7Setor being initialized first, one line
    ''' above.
    ''' </summary>
    Public p8Setor As Object = p7Setor

    '########################################################################################
    Public p6_cnae_colunas(,) As String = {{"Código", "D"},
                                        {"CNAE", "E"},
                                        {"Descrição", "E"}}
    ''' <summary>
    ''' The list aliases id to itself. p8_cnae_colunasFiltro carries the bare names in the same
    ''' three positions.
    ''' </summary>
    Public p7_cnae_colunasLista() As String = {"`id` AS `id`",
                                            "`codigo`",
                                            "`descricao`"}
    Public p8_cnae_colunasFiltro() As String = {"`id`",
                                             "`codigo`",
                                             "`descricao`"}
    '########################################################################################
    Public p6Afericao(,) As String = {{"Código", "D"},
                                      {"Protocolo", "D"},
                                      {"Subprotocolo", "D"},
                                      {"Id Fornec.", "D"},
                                      {"Fornecedor", "E"},
                                      {"Data Envio", "C"},
                                      {"Data Retorno", "C"},
                                      {"Data Instalacao", "C"}}
    ''' <summary>
    ''' The eight Aferição captions map one to one onto these columns.
    ''' </summary>
    Public p7Afericao() As String = {"id",
                                     "protocolo",
                                     "sub_protocolo",
                                     "id_fornecedor",
                                     "descricao_fornecedor",
                                     "data_envio",
                                     "data_retorno",
                                     "data_instalacao"}
    ''' <summary>
    ''' This repeats p7Afericao unchanged, as a separate array.
    ''' </summary>
    Public p8Afericao() As String = {"id",
                                     "protocolo",
                                     "sub_protocolo",
                                     "id_fornecedor",
                                     "descricao_fornecedor",
                                     "data_envio",
                                     "data_retorno",
                                     "data_instalacao"}
    '########################################################################################
    Public p6_Ramal_Agrupado(,) As String = {{"Código Ramal", "D"},
                                          {"Código UC", "D"},
                                          {"Nome", "E"},
                                          {"Endereço", "E"},
                                          {"Bairro", "E"},
                                          {"Código Medidor", "E"},
                                          {"Nº Medidor", "E"}}
    ''' <summary>
    ''' The last entry is a correlated subquery that reads the meter number from medidor in the
    ''' database named by Modulos.classPrincipal.strBD_Medicao, matching `uc`.`id_medidor`. It
    ''' yields NULL when no row matches, and MySQL raises an error if more than one row matches. The
    ''' database name is concatenated when module fields are initialized, so a later change to
    ''' strBD_Medicao does not reach this array. PesquisarUCcomMedidor, by contrast, reads that name
    ''' on each call.
    ''' </summary>
    Public p7_Ramal_Agrupado_colunasLista() As String = {"`id_ramal` AS `id_ramal`",
                                                      "`id` AS `id`",
                                                      "`nome`",
                                                      "`endereco`",
                                                      "`bairro`",
                                                      "`id_medidor` AS `id_medidor`",
                                                      "(SELECT `numero` FROM `" & Modulos.classPrincipal.strBD_Medicao & "`.`medidor` WHERE `medidor`.`id` = `uc`.`id_medidor`) AS `numero_medidor`"}
    ''' <summary>
    ''' This is the same subquery without its alias, built at the same moment, so both arrays carry
    ''' the same database name.
    ''' </summary>
    Public p8_Ramal_Agrupado_colunasFiltro() As String = {"`id_ramal`",
                                                       "`id`",
                                                       "`nome`",
                                                       "`endereco`",
                                                       "`bairro`",
                                                       "`id_medidor`",
                                                       "(SELECT `numero` FROM `" & Modulos.classPrincipal.strBD_Medicao & "`.`medidor` WHERE `medidor`.`id` = `uc`.`id_medidor`)"}

    '########################################################################################
    Public p6MatSimples(,) As String = {{"Código", "D"},
                                        {"Descrição", "E"},
                                        {"Unidade", "E"},
                                        {"Localização", "E"}}
    ''' <summary>
    ''' The Localização caption is filled from descricao_localizacao.
    ''' </summary>
    Public p7MatSimples() As String = {"id",
                                       "descricao",
                                       "unidade",
                                       "descricao_localizacao"}
    ''' <summary>
    ''' The names are identical to p7MatSimples, but this is a separate array.
    ''' </summary>
    Public p8MatSimples() As String = {"id",
                                       "descricao",
                                       "unidade",
                                       "descricao_localizacao"}
    '########################################################################################
    Public p6OrdemVida(,) As String = {{"Código", "D"},
                                        {"Tipo", "E"},
                                        {"Ordem", "E"},
                                        {"Subordem", "E"},
                                        {"Descrição", "E"},
                                        {"Data ACOC", "E"}}
    ''' <summary>
    ''' The last entry renders acoc_dt_emissao as dd/mm/yyyy text with DATE_FORMAT and converts it
    ''' to utf8. p8OrdemVida keeps the raw column, so the filter entry is the stored value, not the
    ''' formatted text.
    ''' </summary>
    Public p7OrdemVida() As String = {"id_ordem",
                                       "modelo_ordem",
                                       "cod_ordem",
                                       "sub_ordem",
                                       "descricao",
                                       "CONVERT(DATE_FORMAT(acoc_dt_emissao,'%d/%m/%Y') USING utf8) as acoc_dt_emissao"}
    ''' <summary>
    ''' These are the same six names, with acoc_dt_emissao left unformatted.
    ''' </summary>
    Public p8OrdemVida() As String = {"id_ordem",
                                       "modelo_ordem",
                                       "cod_ordem",
                                       "sub_ordem",
                                       "descricao",
                                       "acoc_dt_emissao"}
    '########################################################################################
    Public p6Saida(,) As String = {{"Código", "D"},
                                   {"Protocolo", "D"},
                                   {"S", "C"},
                                   {"Data RM", "C"},
                                   {"Data Saída", "C"},
                                   {"Almox", "C"},
                                   {"Ordem", "E"},
                                   {"SubOrdem", "E"},
                                   {"Natureza", "E"},
                                   {"Beneficiado", "E"},
                                   {"Descrição", "E"},
                                   {"Endereço", "E"},
                                   {"Requisitante", "E"},
                                   {"Recebedor", "E"}}
    ''' <summary>
    ''' data_requisicao and data_saida are shown as dd/mm/yyyy utf8 text under the Data RM and Data
    ''' Saída captions. The one-letter caption S sits over sub_protocolo.
    ''' </summary>
    Public p7Saida() As String = {"id",
                                  "protocolo",
                                  "sub_protocolo",
                                  "CONVERT(DATE_FORMAT(data_requisicao,'%d/%m/%Y') USING utf8) as data_requisicao",
                                  "CONVERT(DATE_FORMAT(data_saida,'%d/%m/%Y') USING utf8) as data_saida",
                                  "almox",
                                  "ordem",
                                  "subordem",
                                  "natureza",
                                  "beneficiado",
                                  "descricao",
                                  "endereco",
                                  "requisitante",
                                  "recebedor"}
    ''' <summary>
    ''' The filter list keeps the raw data_requisicao and data_saida columns in their list
    ''' positions.
    ''' </summary>
    Public p8Saida() As String = {"id",
                                  "protocolo",
                                  "sub_protocolo",
                                  "data_requisicao",
                                  "data_saida",
                                  "almox",
                                  "ordem",
                                  "subordem",
                                  "natureza",
                                  "beneficiado",
                                  "descricao",
                                  "endereco",
                                  "requisitante",
                                  "recebedor"}
    '########################################################################################
    Public p6_os(,) As String = {{"Protocolo", "D"},
                                      {"Subprotocolo", "D"},
                                      {"Data", "C"},
                                      {"Cód UC", "D"},
                                      {"Nome", "E"},
                                      {"Cláss.Com.", "D"},
                                      {"Descr. Cláss. Comercial", "E"},
                                      {"Solicitante", "E"}}
    ''' <summary>
    ''' There is no Código caption in this set, so the first caption, Protocolo, sits over id, and
    ''' Subprotocolo sits over id_sub. Positions here must stay aligned with p6_os. The names
    ''' descr_class_comercial and solicitante differ from the laudo sets.
    ''' </summary>
    Public p7_os() As String = {"id",
                                     "id_sub",
                                     "data",
                                     "`id_uc`",
                                     "nome",
                                     "id_class_comercial",
                                     "descr_class_comercial",
                                     "solicitante"}
    ''' <summary>
    ''' This holds the same eight names as p7_os.
    ''' </summary>
    Public p8_os() As String = {"id",
                                     "id_sub",
                                     "data",
                                     "`id_uc`",
                                     "nome",
                                     "id_class_comercial",
                                     "descr_class_comercial",
                                     "solicitante"}
    '####################################################################################################
    Public Sub PesquisarSaidaAlmox(pFormOrigem As Windows.Forms.Form, pMetodoOrigem As String, Optional pCriterioOpcional As String = "")
        ' Each call builds a new form instance, so nothing carries over from an earlier search
        ' apart from the module arrays it reads.
        Dim pesquisa As New Apoio.UI.frmPesquisaSimples
        pesquisa.p0TituloJanelaPesquisa = "Pesquisar Saídas/Requisições"
        pesquisa.p1FormOrigem = pFormOrigem
        ' The caller's method name travels as a plain string, so the compiler does not check it
        ' against the members of pFormOrigem.
        pesquisa.p2MetodoOrigem = pMetodoOrigem
        ' The Almox database name is joined to the backtick-quoted table name. The default empty
        ' pCriterioOpcional is passed through unchanged.
        pesquisa.p3Tabela = Modulos.classPrincipal.strBD_Almox & ".`saida`"
        pesquisa.p4CriterioOpcional = pCriterioOpcional
        pesquisa.p5OrdemListagem = ""
        pesquisa.p6Colunas = p6Saida
        pesquisa.p7ColunasLista = p7Saida
        pesquisa.p8ColunasFiltro = p8Saida
        ' Every search in this module sets p9RetornarResultado to True.
        pesquisa.p9RetornarResultado = True
        pesquisa.p10GroupBy = ""
        ' Show with an owner opens the form modeless and owned by pFormOrigem. This procedure
        ' therefore returns at once, and no search result can come back as its return value.
        pesquisa.Show(pFormOrigem)

    End Sub

    Public Sub PesquisarSetorAlmox(pFormOrigem As Windows.Forms.Form, pMetodoOrigem As String, Optional pCriterioOpcional As String = "")
        Dim pesquisa As New Apoio.UI.frmPesquisaSimples
        pesquisa.p0TituloJanelaPesquisa = "Pesquisar Setores"
        pesquisa.p1FormOrigem = pFormOrigem
        pesquisa.p2MetodoOrigem = pMetodoOrigem
        ' This search uses the same Almox database as the Saída search, on table setor.
        pesquisa.p3Tabela = Modulos.classPrincipal.strBD_Almox & ".`setor`"
        pesquisa.p4CriterioOpcional = pCriterioOpcional
        pesquisa.p5OrdemListagem = ""
        pesquisa.p6Colunas = p6Setor
        pesquisa.p7ColunasLista = p7Setor
        pesquisa.p8ColunasFiltro = p8Setor
        pesquisa.p9RetornarResultado = True
        pesquisa.p10GroupBy = ""
        pesquisa.Show(pFormOrigem)

    End Sub

    Public Sub PesquisarOrdem(pFormOrigem As Windows.Forms.Form, pMetodoOrigem As String, Optional pCriterioOpcional As String = "")
        Dim pesquisa As New Apoio.UI.frmPesquisaSimples
        pesquisa.p0TituloJanelaPesquisa = "Pesquisar Ordem"
        pesquisa.p1FormOrigem = pFormOrigem
        pesquisa.p2MetodoOrigem = pMetodoOrigem
        ' Here the strBD_Vida database name is wrapped in backticks.
        pesquisa.p3Tabela = "`" & Modulos.classPrincipal.strBD_Vida & "`.`cad_ordem`"
        pesquisa.p4CriterioOpcional = pCriterioOpcional
        ' The listing is ordered by `id_ordem`, the first list column. The other searches pass an
        ' empty order, except PesquisarUCcomMedidor, which takes its order from the caller.
        pesquisa.p5OrdemListagem = "`id_ordem`"
        pesquisa.p6Colunas = p6OrdemVida
        pesquisa.p7ColunasLista = p7OrdemVida
        pesquisa.p8ColunasFiltro = p8OrdemVida
        pesquisa.p9RetornarResultado = True
        ' This search is shown without setting p10GroupBy, so that property stays as the form has
        ' it.
        pesquisa.Show(pFormOrigem)

    End Sub

    Public Sub PesquisarMaterialAlmox(pFormOrigem As Windows.Forms.Form, pMetodoOrigem As String, Optional pCriterioOpcional As String = "")
        Dim pesquisa As New Apoio.UI.frmPesquisaSimples
        pesquisa.p0TituloJanelaPesquisa = "Pesquisar Materiais"
        pesquisa.p1FormOrigem = pFormOrigem
        pesquisa.p2MetodoOrigem = pMetodoOrigem
        ' The table is material in the Almox database, and the column sets come from the p6, p7
        ' and p8 MatSimples arrays.
        pesquisa.p3Tabela = Modulos.classPrincipal.strBD_Almox & ".`material`"
        pesquisa.p4CriterioOpcional = pCriterioOpcional
        pesquisa.p5OrdemListagem = ""
        pesquisa.p6Colunas = p6MatSimples
        pesquisa.p7ColunasLista = p7MatSimples
        pesquisa.p8ColunasFiltro = p8MatSimples
        pesquisa.p9RetornarResultado = True
        pesquisa.p10GroupBy = ""
        pesquisa.Show(pFormOrigem)

    End Sub

    Public Sub PesquisarColaborador(pFormOrigem As Windows.Forms.Form, pMetodoOrigem As String, Optional pCriterioOpcional As String = "")
        Dim pesquisa As New Apoio.UI.frmPesquisaSimples
        pesquisa.p0TituloJanelaPesquisa = "Pesquisar Colaboradores"
        pesquisa.p1FormOrigem = pFormOrigem
        pesquisa.p2MetodoOrigem = pMetodoOrigem
        ' Colaborador is read from the strBD_Veiculos database, the same one PesquisarVeiculo
        ' uses.
        pesquisa.p3Tabela = "`" & Modulos.classPrincipal.strBD_Veiculos & "`.`colaborador`"
        pesquisa.p4CriterioOpcional = pCriterioOpcional
        pesquisa.p5OrdemListagem = ""
        ' This is an inline four-column set rather than the module's Colaborador arrays. CPF and
        ' RG are left out, and id gets a self-alias in the list but not in the filter.
        pesquisa.p6Colunas = {{"Código", "D"},
                              {"Nome", "E"},
                              {"Setor", "E"},
                              {"Profissão", "E"}}
        pesquisa.p7ColunasLista = {"`id` AS `id`",
                                   "nome",
                                   "descricao_setor",
                                   "profissao"}
        pesquisa.p8ColunasFiltro = {"`id`",
                                    "nome",
                                    "descricao_setor",
                                    "profissao"}
        pesquisa.p9RetornarResultado = True
        pesquisa.p10GroupBy = ""
        pesquisa.Show(pFormOrigem)

    End Sub

    Public Sub PesquisarAgendamento(pFormOrigem As Windows.Forms.Form, pMetodoOrigem As String, Optional pCriterioOpcional As String = "")
        Dim pesquisa As New Apoio.UI.frmPesquisaSimples
        pesquisa.p0TituloJanelaPesquisa = "Pesquisar Agendamentos"
        pesquisa.p1FormOrigem = pFormOrigem
        pesquisa.p2MetodoOrigem = pMetodoOrigem
        ' `os_agenda` has no database prefix, so MySQL resolves it in the connection's default
        ' database. The same holds for `cnae`, `uc` and `os` below.
        pesquisa.p3Tabela = "`os_agenda`"
        pesquisa.p4CriterioOpcional = pCriterioOpcional
        pesquisa.p5OrdemListagem = ""
        ' The captions line up with id, protocolo, sub_protocolo, data_hora and tempo, in that
        ' order.
        pesquisa.p6Colunas = {{"Código", "D"},
                              {"Protocolo", "D"},
                              {"Sub", "D"},
                              {"Data/Hora", "C"},
                              {"Tempo Estimado (H)", "D"}}
        pesquisa.p7ColunasLista = {"`id` AS `id`",
                                   "protocolo",
                                   "sub_protocolo",
                                   "data_hora",
                                   "tempo"}
        pesquisa.p8ColunasFiltro = {"`id`",
                                    "protocolo",
                                    "sub_protocolo",
                                    "data_hora",
                                    "tempo"}
        pesquisa.p9RetornarResultado = True
        pesquisa.p10GroupBy = ""
        pesquisa.Show(pFormOrigem)
    End Sub

    Public Sub PesquisarVeiculo(pFormOrigem As Windows.Forms.Form, pMetodoOrigem As String, Optional pCriterioOpcional As String = "")
        Dim pesquisa As New Apoio.UI.frmPesquisaSimples
        pesquisa.p0TituloJanelaPesquisa = "Pesquisar Veículos"
        pesquisa.p1FormOrigem = pFormOrigem
        pesquisa.p2MetodoOrigem = pMetodoOrigem
        pesquisa.p3Tabela = Modulos.classPrincipal.strBD_Veiculos & ".`veiculo`"
        pesquisa.p4CriterioOpcional = pCriterioOpcional
        pesquisa.p5OrdemListagem = ""
        ' The list and filter in this eight-column set differ only in the self-alias on id.
        pesquisa.p6Colunas = {{"Código", "D"},
                              {"Descrição", "E"},
                              {"Placa", "C"},
                              {"Marca", "E"},
                              {"Ano", "D"},
                              {"Modelo", "E"},
                              {"Data de Aquisição", "C"},
                              {"Indicativo", "E"}}
        pesquisa.p7ColunasLista = {"`id` AS `id`",
                                   "`descricao`",
                                   "`placa`",
                                   "`descricao_marca`",
                                   "`ano`",
                                   "`modelo`",
                                   "`data_aquisicao`",
                                   "`indicativo`"}
        pesquisa.p8ColunasFiltro = {"`id`",
                                    "`descricao`",
                                    "`placa`",
                                    "`descricao_marca`",
                                    "`ano`",
                                    "`modelo`",
                                    "`data_aquisicao`",
                                    "`indicativo`"}
        pesquisa.p9RetornarResultado = True
        pesquisa.p10GroupBy = ""
        pesquisa.Show(pFormOrigem)
    End Sub


    Public Sub PesquisarRamal(ByRef pFormOrigem As Windows.Forms.Form, pMetodoOrigem As String, pStrBD_Medicao As String, Optional pCriterioOpcional As String = "")
        Dim pesquisa As New Apoio.UI.frmPesquisaSimples
        pesquisa.p0TituloJanelaPesquisa = "Pesquisar Ramal"
        pesquisa.p1FormOrigem = pFormOrigem
        pesquisa.p2MetodoOrigem = pMetodoOrigem
        ' The measurement database name arrives as pStrBD_Medicao instead of being read from
        ' classPrincipal, and it is placed between backticks.
        pesquisa.p3Tabela = "`" & pStrBD_Medicao & "`.`ramal`"
        pesquisa.p4CriterioOpcional = pCriterioOpcional
        pesquisa.p5OrdemListagem = ""
        ' This search uses the private Ramal arrays, whose filter list covers three of the six
        ' displayed columns.
        pesquisa.p6Colunas = p6_Ramal_colunas
        pesquisa.p7ColunasLista = p7_Ramal_colunasLista
        pesquisa.p8ColunasFiltro = p8_Ramal_colunasFiltro
        pesquisa.p9RetornarResultado = True
        pesquisa.p10GroupBy = ""
        pesquisa.Show(pFormOrigem)
    End Sub

    Public Sub PesquisarCnae(pFormOrigem As Windows.Forms.Form, pMetodoOrigem As String, Optional pCriterioOpcional As String = "")
        Dim pesquisa As New Apoio.UI.frmPesquisaSimples
        pesquisa.p0TituloJanelaPesquisa = "Pesquisar CNAE"
        pesquisa.p1FormOrigem = pFormOrigem
        pesquisa.p2MetodoOrigem = pMetodoOrigem
        ' The table is unqualified, and its three column arrays are the public CNAE ones.
        pesquisa.p3Tabela = "`cnae`"
        pesquisa.p4CriterioOpcional = pCriterioOpcional
        pesquisa.p5OrdemListagem = ""
        pesquisa.p6Colunas = p6_cnae_colunas
        pesquisa.p7ColunasLista = p7_cnae_colunasLista
        pesquisa.p8ColunasFiltro = p8_cnae_colunasFiltro
        pesquisa.p9RetornarResultado = True
        pesquisa.p10GroupBy = ""
        pesquisa.Show(pFormOrigem)
    End Sub

    Public Sub PesquisarRamalAgrupado(ByRef pFormOrigem As Windows.Forms.Form, pMetodoOrigem As String, Optional pCriterioOpcional As String = "")
        Dim pesquisa As New Apoio.UI.frmPesquisaSimples
        pesquisa.p0TituloJanelaPesquisa = "Pesquisar Ramal Agrupado"
        pesquisa.p1FormOrigem = pFormOrigem
        pesquisa.p2MetodoOrigem = pMetodoOrigem
        ' The table is uc, not ramal. Each row is a UC with its id_ramal, and the meter number
        ' comes from the subquery whose database was fixed at module initialization.
        pesquisa.p3Tabela = "`uc`"
        pesquisa.p4CriterioOpcional = pCriterioOpcional
        pesquisa.p5OrdemListagem = ""
        pesquisa.p6Colunas = p6_Ramal_Agrupado
        pesquisa.p7ColunasLista = p7_Ramal_Agrupado_colunasLista
        pesquisa.p8ColunasFiltro = p8_Ramal_Agrupado_colunasFiltro
        pesquisa.p9RetornarResultado = True
        pesquisa.p10GroupBy = ""
        pesquisa.Show(pFormOrigem)
    End Sub

    Public Sub PesquisarUC(ByRef pFormOrigem As Windows.Forms.Form, pMetodoOrigem As String, Optional pCriterioOpcional As String = "")
        Dim pesquisa As New Apoio.UI.frmPesquisaSimples
        pesquisa.p0TituloJanelaPesquisa = "Pesquisar Unidade Consumidora"
        pesquisa.p1FormOrigem = pFormOrigem
        pesquisa.p2MetodoOrigem = pMetodoOrigem
        pesquisa.p3Tabela = "`uc`"
        pesquisa.p4CriterioOpcional = pCriterioOpcional
        pesquisa.p5OrdemListagem = ""
        ' The p7 and p8 values here are one array object, so the list and the filter use the
        ' identical seven expressions.
        pesquisa.p6Colunas = p6_uc_colunas
        pesquisa.p7ColunasLista = p7_uc_colunasLista
        pesquisa.p8ColunasFiltro = p8_uc_colunasFiltro
        pesquisa.p9RetornarResultado = True
        pesquisa.p10GroupBy = ""
        pesquisa.Show(pFormOrigem)
    End Sub

    Public Sub PesquisarUCcomMedidor(ByRef pFormOrigem As Windows.Forms.Form, pMetodoOrigem As String, Optional pCriterioOpcional As String = "", Optional pOrdemListagem As String = "")
        Dim pesquisa As New Apoio.UI.frmPesquisaSimples
        pesquisa.p0TituloJanelaPesquisa = "Pesquisar Unidade Consumidora"
        pesquisa.p1FormOrigem = pFormOrigem
        pesquisa.p2MetodoOrigem = pMetodoOrigem
        ' The FROM part lists uc and the medidor table side by side, reading strBD_Medicao at each
        ' call. Without the join condition below, every uc row would pair with every medidor row.
        pesquisa.p3Tabela = "`uc`," & Modulos.classPrincipal.strBD_Medicao & ".`medidor`"

        ' The join condition is always added, so UCs whose id_medidor matches no medidor row never
        ' appear. pCriterioOpcional must not be Nothing, because .Length on Nothing throws.
        If pCriterioOpcional.Length > 0 Then
            ' For example, a criterion of rota = 5 becomes "rota = 5 and
            ' uc.id_medidor=medidor.id". AND binds tighter than OR in SQL, so a caller criterion
            ' with a top-level OR needs parentheses, or the join applies only to its last term.
            pesquisa.p4CriterioOpcional = pCriterioOpcional & " and uc.id_medidor=medidor.id"
        Else
            pesquisa.p4CriterioOpcional = "uc.id_medidor=medidor.id"
        End If
        ' pOrdemListagem defaults to empty, which is the value the other searches pass.
        pesquisa.p5OrdemListagem = pOrdemListagem
        pesquisa.p6Colunas = p6_uc_medidor_colunas
        pesquisa.p7ColunasLista = p7_uc_medidor_colunasLista
        pesquisa.p8ColunasFiltro = p8_uc_medidor_colunasFiltro
        pesquisa.p9RetornarResultado = True
        pesquisa.p10GroupBy = ""
        pesquisa.Show(pFormOrigem)
    End Sub


    Public Sub PesquisarOrdemServico(ByRef pFormOrigem As Windows.Forms.Form, pMetodoOrigem As String, Optional pCriterioOpcional As String = "")
        Dim pesquisa As New Apoio.UI.frmPesquisaSimples
        pesquisa.p0TituloJanelaPesquisa = "Pesquisar Ordens de Serviços"
        pesquisa.p1FormOrigem = pFormOrigem
        pesquisa.p2MetodoOrigem = pMetodoOrigem
        pesquisa.p3Tabela = "`os`"
        pesquisa.p4CriterioOpcional = pCriterioOpcional
        pesquisa.p5OrdemListagem = ""
        pesquisa.p6Colunas = p6_os
        pesquisa.p7ColunasLista = p7_os
        pesquisa.p8ColunasFiltro = p8_os
        pesquisa.p9RetornarResultado = True
        pesquisa.p10GroupBy = ""
        ' This is the only search that sets p11QtdeColunasRetorno. The first two list columns of
        ' p7_os are id and id_sub.
        pesquisa.p11QtdeColunasRetorno = 2
        pesquisa.Show(pFormOrigem)
    End Sub
End Module
