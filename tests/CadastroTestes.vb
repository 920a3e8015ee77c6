Imports System.Text.RegularExpressions
Imports Modulos

''' <summary>
''' As telas de cadastro de Cadastro.UI e Medicao.UI (subclasses de Apoio.UI.frmCadastroTabela), abertas como os
''' chamadores as abrem (New e Show com dono), sobre a empresa dos testes e cópias próprias dos bancos de
''' integração (almox, veiculos, medicao).
''' </summary>
<Collection("MelreLia")>
Public Class CadastroTestes
    Implements IDisposable

    ''' <summary>
    ''' Shared test environment. The constructor uses it to get the integration database names, a
    ''' new user and the company schema, and Dispose and Contar use it to run SQL against that
    ''' schema.
    ''' </summary>
    Private ReadOnly amb As Ambiente
    ''' <summary>
    ''' Name of this class's own copy of the almox integration database. It qualifies the fornecedor
    ''' and material inserts and the fornecedor screen's table.
    ''' </summary>
    Private ReadOnly almox As String
    Private ReadOnly veiculos As String
    ''' <summary>
    ''' Name of the medicao integration copy. The constructor's second insert batch runs against it,
    ''' and every Medicao.UI row in Telas qualifies its table with it.
    ''' </summary>
    Private ReadOnly medicao As String
    ''' <summary>
    ''' Read back from selteza.usuarios by login. Valores puts it in place of the {usuario}
    ''' placeholder, so the two ouvidoria user screens select this user from their lists.
    ''' </summary>
    Private ReadOnly idUsuario As String
    ''' <summary>
    ''' Takes the place of {nome} and is compared to nome_ouvidoria_usuario. For a login L it is
    ''' "USUARIO L".
    ''' </summary>
    Private ReadOnly nomeUsuario As String

    ''' <summary>
    ''' Each test class instance gets a fresh set of list rows. All ids fall in the 9xx and 9xxx
    ''' ranges that the Telas entries refer to, such as id_familia=901 and id_fabricante=9301.
    ''' </summary>
    Public Sub New(amb As Ambiente)
        Me.amb = amb
        almox = amb.Integracao("almox")
        veiculos = amb.Integracao("veiculos")
        medicao = amb.Integracao("medicao")

        ' The login is concatenated into the SELECT just below, so it is used as the literal value
        ' of the WHERE.
        Dim login = amb.NovoUsuario("ouvidoria")
        ' Ambiente.Sql returns the result as a string, so the id is kept as text and substituted
        ' as text.
        idUsuario = Ambiente.Sql("SELECT `id` FROM `selteza`.`usuarios` WHERE `login` = '" & login & "'")
        nomeUsuario = "USUARIO " & login
        ' As linhas que as listas das telas oferecem (família, município/distrito/bairro, setor, fornecedor).
        Ambiente.Sql("INSERT INTO `familia` (`id`, `descricao`) VALUES (901, 'FAMILIA T'), (902, 'FAMILIA T2');" &
                     "INSERT INTO `logra_municipio` (`id`, `descricao`, `descricao_uf`) VALUES (901, 'MUNICIPIO T', 'SP');" &
                     "INSERT INTO `logra_distrito` (`id`, `descricao`) VALUES (902, 'DISTRITO T');" &
                     "INSERT INTO `logra_bairro` (`id`, `descricao`) VALUES (903, 'BAIRRO T');" &
                     "INSERT INTO `ouvidoria_setor` (`id`, `descricao`) VALUES (904, 'SETOR T'), (907, 'SETOR T2');" &
                     "INSERT INTO `" & almox & "`.`fornecedor` (`id`, `nome`) VALUES (905, 'FORNECEDOR T'), (906, 'FORNECEDOR T2')", amb.Esquema)
        ' As das listas das telas de Medicao.UI (medidor, tipo de medidor do almoxarifado, transformador).
        Ambiente.Sql("INSERT INTO `" & almox & "`.`material` (`id`, `descricao`) VALUES (9101, 'MATERIAL T'), (9102, 'MEDIDOR ALMOX T'), (9103, 'MATERIAL T2');" &
                     "INSERT INTO `fabricante` (`id`, `descricao`) VALUES (9301, 'FABRICANTE L'), (9311, 'FABRICANTE L2');" &
                     "INSERT INTO `tipo_medidor` (`id`, `descricao`) VALUES (9302, 'ELETRONICO L');" &
                     "INSERT INTO `tipo_fase` (`id`, `descricao`) VALUES (9303, 'MONOFASICO L');" &
                     "INSERT INTO `grandeza_medida` (`id`, `descricao`) VALUES (9304, 'KWH L');" &
                     "INSERT INTO `tensao` (`id`, `descricao`) VALUES (9305, '127 V L'), (9315, '220 V L');" &
                     "INSERT INTO `corrente` (`id`, `descricao`) VALUES (9306, '15 A L');" &
                     "INSERT INTO `disjuntor` (`id`, `descricao`) VALUES (9307, 'DISJUNTOR L');" &
                     "INSERT INTO `tipo_padrao_medicao` (`id`, `descricao`) VALUES (9308, 'PADRAO L');" &
                     "INSERT INTO `transformador` (`id`, `descricao_almox`) VALUES (9309, 'TRAFO L');" &
                     "INSERT INTO `situacao` (`id`, `descricao`) VALUES ('V', 'VAGO'), ('I', 'INSTALADO')", medicao)
    End Sub

    ''' <summary>
    ''' Only the rows inserted into the company schema (amb.Esquema) are deleted here, by the same
    ''' fixed ids. The rows written to the almox and medicao copies are not touched by this method.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Ambiente.Sql("DELETE FROM `familia` WHERE `id` IN (901, 902); DELETE FROM `logra_municipio` WHERE `id` = 901;" &
                     "DELETE FROM `logra_distrito` WHERE `id` = 902; DELETE FROM `logra_bairro` WHERE `id` = 903;" &
                     "DELETE FROM `ouvidoria_setor` WHERE `id` IN (904, 907)", amb.Esquema)
    End Sub

    ''' <summary>
    ''' Uma linha por tela: como o chamador a cria, a tabela, os valores digitados ao incluir e ao alterar
    ''' ("campo=valor;…", "campo~texto" = contém; campo sem controle na tela só é conferido na tabela; o primeiro
    ''' valor acha a linha na lista). Listas: o valor é o id da linha escolhida.
    ''' </summary>
    Private Function Telas() As (Abrir As Func(Of Form), Tabela As String, Incluir As String, Alterar As String)()
        ' Abrir is a lambda, so each screen is built only inside its own Tela.Executar call.
        ' Tabela is either a bare name resolved in amb.Esquema or a backtick-qualified name in an
        ' integration copy. The first Incluir value must match exactly one row of lvRegistros, or
        ' Escolher fails. Example: frmCadastroDiaVencimento includes dia=28, then selects the row
        ' whose Tag holds "28" and changes it to dia=29.
        Return {
            (Function() New Cadastro.UI.frmCadastroAgrupamento, "agrupamento", "descricao=AGRUPAMENTO T;agrupamento=A01;ligacao_nova=1", "descricao=AGRUPAMENTO U;ligacao_nova=0"),
            (Function() New Cadastro.UI.frmCadastroBanco, "banco", "descricao=BANCO T;codigo_febraban=341;id_fatwin=12;grupo=C;tipo_movimento=N;tipo=1;conta_padrao=1", "descricao=BANCO U;conta_padrao=0"),
            (Function() New Cadastro.UI.frmCadastroCaminhoHtmlInformacao, "classificacao_comercial", "descricao=CLASSIFICACAO T;id=T1.01;caminho_html=html/t101.htm", "caminho_html=html/t101b.htm"),
            (Function() New Cadastro.UI.frmCadastroColaborador, "`" & veiculos & "`.`colaborador`", "nome=COLABORADOR T;descricao_setor=LEITURA;profissao=ELETRICISTA;cpf=12345678909;rg=1234567;email=t@t.com;ativo=1", "nome=COLABORADOR U;ativo=0"),
            (Function() New Cadastro.UI.frmCadastroConveniosTaxasDiversos, "codigo", "descricao=TAXA T;id=9040000001;fase=M;valor=12;alterar_valor=1;ativo=1", "descricao=TAXA U;valor=13"),
            (Function() New Cadastro.UI.frmCadastroDanEleEqFamilia, "fx_dan_ele_eq_familia", "descricao=FAMILIA EQ T;ativo=1", "descricao=FAMILIA EQ U"),
            (Function() New Cadastro.UI.frmCadastroDanoEletricoCausaPerturbacao, "ocorrencia_causa", "descricao=CAUSA T;ativo=1", "descricao=CAUSA U;ativo=0"),
            (Function() New Cadastro.UI.frmCadastroDanoEletricoServicos, "ocorrencia_servicos", "descricao=SERVICO T;ativo=1", "descricao=SERVICO U"),
            (Function() New Cadastro.UI.frmCadastroDiaVencimento, "dia_vencimento", "dia=28", "dia=29"),
            (Function() New Cadastro.UI.frmCadastroEquipamento, "carga_equipamento", "descricao=GELADEIRA T;id_familia=901;potencia=250", "descricao=GELADEIRA U;id_familia=902"),
            (Function() New Cadastro.UI.frmCadastroFamilia, "familia", "descricao=FAMILIA NOVA;perecivel=1", "descricao=FAMILIA NOVA U;perecivel=0"),
            (Function() New Cadastro.UI.frmCadastroFamiliaFornecedor(classPrincipal.strBD_Almox), "familia_fornecedor", "id_familia=901;id_fornecedor=905;descricao_fornecedor=FORNECEDOR T", "id_fornecedor=906;descricao_fornecedor=FORNECEDOR T2"),
            (Function() New Cadastro.UI.frmCadastroFeriado, "feriado", "descricao=FERIADO T;data=2024-11-15", "descricao=FERIADO U;data=2024-11-20"),
            (Function() New Cadastro.UI.frmCadastroFornecedor, "`" & almox & "`.`fornecedor`", "nome=FORNECEDOR NOVO", "nome=FORNECEDOR NOVO U"),
            (Function() New Cadastro.UI.frmCadastroLograCidade, "logra_municipio", "descricao=CIDADE T;descricao_uf=SP;id_fatwin=77", "descricao=CIDADE U"),
            (Function() New Cadastro.UI.frmCadastroLograDistrito, "logra_distrito", "descricao=DISTRITO NOVO;id_municipio=901;descricao_municipio=MUNICIPIO T;descricao_uf=SP", "descricao=DISTRITO NOVO U"),
            (Function() New Cadastro.UI.frmCadastroLograBairro, "logra_bairro", "descricao=BAIRRO NOVO;id_distrito=902;descricao_distrito=DISTRITO T;id_municipio=901;descricao_municipio=MUNICIPIO T;descricao_uf=SP", "descricao=BAIRRO NOVO U"),
            (Function() New Cadastro.UI.frmCadastroLograRua, "logra_rua", "descricao=RUA T;cep=01001000;id_bairro=903;descricao_bairro=BAIRRO T;id_distrito=902;id_municipio=901;descricao_uf=SP;regiao_urbana=1;regiao_rural=0", "descricao=RUA U;cep=01001001"),
            (Function() New Cadastro.UI.frmCadastroLogradouro, "logra_rua", "descricao=RUA L;id_bairro=903;descricao_bairro=BAIRRO T", "descricao=RUA L2"),
            (Function() New Cadastro.UI.frmCadastroMedidorMotivo, "medidor_motivo", "descricao=MOTIVO T;tipo=Troca", "descricao=MOTIVO U"),
            (Function() New Cadastro.UI.frmCadastroModeloCarta, "modelos_cartas", "descricao=MODELO T;descricao_modelos_cartas_tipos=Ouvidoria;modelo_rtf~Prezado consumidor", "modelo_rtf~Caro consumidor"),
            (Function() New Cadastro.UI.frmCadastroMotivoAlteracaoCarga, "carga_motivo", "descricao=MOTIVO CARGA T", "descricao=MOTIVO CARGA U"),
            (Function() New Cadastro.UI.frmCadastroMotivoReprovacaoOS, "motivo_reprovacao", "descricao=REPROVACAO T;ativo=1", "descricao=REPROVACAO U"),
            (Function() New Cadastro.UI.frmCadastroNacionalidade, "nacionalidade", "descricao=BRASILEIRA T", "descricao=BRASILEIRA U"),
            (Function() New Cadastro.UI.frmCadastroOuvidoriaOrigem, "ouvidoria_origem", "descricao=ORIGEM T", "descricao=ORIGEM U"),
            (Function() New Cadastro.UI.frmCadastroOuvidoriaSetor, "ouvidoria_setor", "descricao=SETOR NOVO", "descricao=SETOR NOVO U"),
            (Function() New Cadastro.UI.frmCadastroOuvidoriaUsuario, "ouvidoria_usuario_setor", "id_ouvidoria_usuario={usuario};nome_ouvidoria_usuario={nome};id_ouvidoria_setor=904;descricao_ouvidoria_setor=SETOR T", "id_ouvidoria_setor=907;descricao_ouvidoria_setor=SETOR T2"),
            (Function() New Cadastro.UI.frmCadastroOuvidoriaUsuarioSetorPadrao, "ouvidoria_usuario_setor", "id_ouvidoria_usuario={usuario};id_ouvidoria_setor=904;setor_padrao=1", "setor_padrao=0"),
            (Function() New Cadastro.UI.frmCadastroRota, "rota", "descricao=ROTA T;id=901", "descricao=ROTA U"),
            (Function() New Cadastro.UI.frmCadastroTipoAtendimento, "classificacao_comercial", "descricao=ATENDIMENTO T;id=T9.01;prazo_urbano=5;prazo_rural=10;consumidor=1;reclamante=0;ligado=1;desligado=0;cortado=1;desativado=0;verificar_divida=1", "descricao=ATENDIMENTO U;prazo_urbano=7"),
            (Function() New Cadastro.UI.frmCadastroTipoDocumento, "tipo_documento", "descricao=DOCUMENTO T", "descricao=DOCUMENTO U"),
            (Function() New Medicao.UI.frmCadastroCorrente(classPrincipal.strBD_Medicao), "`" & medicao & "`.`corrente`", "descricao=CORRENTE T", "descricao=CORRENTE U"),
            (Function() New Medicao.UI.frmCadastroDisjuntor(classPrincipal.strBD_Medicao), "`" & medicao & "`.`disjuntor`", "descricao=DISJUNTOR T;ativo=1", "descricao=DISJUNTOR U;ativo=0"),
            (Function() New Medicao.UI.frmCadastroFabricante(classPrincipal.strBD_Medicao), "`" & medicao & "`.`fabricante`", "descricao=FABRICANTE T", "descricao=FABRICANTE U"),
            (Function() New Medicao.UI.frmCadastroFormacao(classPrincipal.strBD_Medicao), "`" & medicao & "`.`formacao`", "descricao=FORMACAO T", "descricao=FORMACAO U"),
            (Function() New Medicao.UI.frmCadastroGrandezaMedida(classPrincipal.strBD_Medicao), "`" & medicao & "`.`grandeza_medida`", "descricao=GRANDEZA T", "descricao=GRANDEZA U"),
            (Function() New Medicao.UI.frmCadastroIsolacao(classPrincipal.strBD_Medicao), "`" & medicao & "`.`isolacao`", "descricao=ISOLACAO T", "descricao=ISOLACAO U"),
            (Function() New Medicao.UI.frmCadastroLocalInstalacao(classPrincipal.strBD_Medicao), "`" & medicao & "`.`local_instalacao`", "descricao=LOCAL T", "descricao=LOCAL U"),
            (Function() New Medicao.UI.frmCadastroMaterial(classPrincipal.strBD_Medicao), "`" & medicao & "`.`material`", "descricao=MATERIAL RAMAL T", "descricao=MATERIAL RAMAL U"),
            (Function() New Medicao.UI.frmCadastroMedidor(classPrincipal.strBD_Medicao), "`" & medicao & "`.`medidor`", "numero=MED-T1;modelo=M1;id_fabricante=9301;descricao_fabricante=FABRICANTE L;id_tipo_medidor=9302;descricao_tipo_medidor=ELETRONICO L;id_tipo_fase=9303;descricao_tipo_fase=MONOFASICO L;fase_ligacao=ABN;id_tipo_grandeza_medida=9304;id_tensao=9305;descricao_tensao=127 V L;id_corrente=9306;id_disjuntor=9307;id_tipo_padrao_medicao=9308;id_transformador=9309;descricao_transformador=TRAFO L;numero_digitos=5;const_kwh=2;data_fabricacao=2020-05-10;situacao=V;lacre_medidor=L123;ativo=1", "numero=MED-T2;id_fabricante=9311;descricao_fabricante=FABRICANTE L2;situacao=I;ativo=0"),
            (Function() New Medicao.UI.frmCadastroPotencia(classPrincipal.strBD_Medicao), "`" & medicao & "`.`potencia`", "descricao=POTENCIA T", "descricao=POTENCIA U"),
            (Function() New Medicao.UI.frmCadastroProprietario(classPrincipal.strBD_Medicao), "`" & medicao & "`.`proprietario`", "descricao=PROPRIETARIO T", "descricao=PROPRIETARIO U"),
            (Function() New Medicao.UI.frmCadastroSituacao(classPrincipal.strBD_Medicao), "`" & medicao & "`.`situacao`", "descricao=SITUACAO T;id=X", "descricao=SITUACAO U"),
            (Function() New Medicao.UI.frmCadastroTensao(classPrincipal.strBD_Medicao), "`" & medicao & "`.`tensao`", "descricao=TENSAO T", "descricao=TENSAO U"),
            (Function() New Medicao.UI.frmCadastroTipoMedidorAlmox(classPrincipal.strBD_Almox, classPrincipal.strBD_Medicao), "`" & medicao & "`.`tipo_medidor_almox`", "id_almox=9102;id_tipo_medidor=9302;descricao_tipo_medidor=ELETRONICO L;id_tipo_fase=9303;descricao_tipo_fase=MONOFASICO L;id_tipo_grandeza_medida=9304;id_tensao=9305;id_corrente=9306;descricao_corrente=15 A L;tipo_medicao=DIRETA", "id_tensao=9315;descricao_tensao=220 V L;tipo_medicao=INDIRETA"),
            (Function() New Medicao.UI.frmCadastroTipoPadraoMedicao, "`" & medicao & "`.`tipo_padrao_medicao`", "descricao=PADRAO T;ativo=1", "descricao=PADRAO U;ativo=0"),
            (Function() New Medicao.UI.frmCadastroTransformador(0), "`" & medicao & "`.`transformador`", "id_almox=9101;descricao_almox=MATERIAL T;ativo=1", "id_almox=9103;descricao_almox=MATERIAL T2;ativo=0")
        }
    End Function

    ''' <summary>Os pares campo/valor de "campo=valor;campo~texto"; o booleano diz se é "contém".</summary>
    Private Function Valores(texto As String) As List(Of (Campo As String, Valor As String, Contem As Boolean))
        Return texto.Replace("{usuario}", idUsuario).Replace("{nome}", nomeUsuario).Split(";"c) _
            .Select(Function(p) Regex.Match(p, "^(\w+)([=~])(.*)$")) _
            .Select(Function(m) (m.Groups(1).Value, m.Groups(3).Value, m.Groups(2).Value = "~")).ToList()
    End Function

    ''' <summary>
    ''' Types each value into the first control named prefix+field, searching nested containers,
    ''' with prefixes tried in the order txt, cmb, chk, dtp, rtf.
    ''' </summary>
    Private Shared Sub Digitar(frm As Form, valores As List(Of (Campo As String, Valor As String, Contem As Boolean)))
        For Each v In valores
            ' When no control exists, ctl is Nothing and the value is skipped. Such fields, like
            ' descricao_uf on the street screens, are only checked in the table by Contar.
            Dim ctl = {"txt", "cmb", "chk", "dtp", "rtf"}.SelectMany(Function(p) frm.Controls.Find(p & v.Campo, True)).FirstOrDefault()
            If TypeOf ctl Is ComboBox Then
                Dim cmb = DirectCast(ctl, ComboBox)
                ' A negative index from the helper falls back to matching the value as the item
                ' itself. Either way the combo must end with a selection, or the assertion fails
                ' and names the form and the field.
                Dim i = classPrincipal.GetSelectedIndexComboBoxDDS(cmb, v.Valor)
                cmb.SelectedIndex = If(i >= 0, i, cmb.Items.IndexOf(v.Valor))
                Assert.True(cmb.SelectedIndex >= 0, frm.Name & ": sem a opção " & v.Campo & "=" & v.Valor)
            ElseIf TypeOf ctl Is CheckBox Then
                ' Only "1" checks the box. Any other value, such as "0", unchecks it.
                DirectCast(ctl, CheckBox).Checked = (v.Valor = "1")
            ElseIf TypeOf ctl Is DateTimePicker Then
                ' Dates are written as yyyy-MM-dd and parsed with the invariant culture, so
                ' "2024-11-15" does not depend on the machine's locale.
                DirectCast(ctl, DateTimePicker).Value = Date.ParseExact(v.Valor, "yyyy-MM-dd", Globalization.CultureInfo.InvariantCulture)
            ElseIf ctl IsNot Nothing Then
                ' Text boxes and rich text boxes receive the whole value. For "~" fields this is
                ' the whole text too, but Contar only requires the column to contain it.
                ctl.Text = v.Valor
            End If
        Next
    End Sub

    ''' <summary>Quantas linhas da tabela têm todos os valores.</summary>
    Private Function Contar(tabela As String, valores As IEnumerable(Of (Campo As String, Valor As String, Contem As Boolean))) As Integer
        ' Each field becomes a backticked column test: "~" gives LIKE '%value%' and "=" gives
        ' equality with a quoted literal. Example: ("dia", "28", False) gives `dia` = '28'. The
        ' values are placed in the SQL as they are, so the tests are joined with AND.
        Dim criterio = valores.Select(Function(v) "`" & v.Campo & "`" & If(v.Contem, " LIKE '%" & v.Valor & "%'", " = '" & v.Valor & "'"))
        ' The query runs with amb.Esquema as the default database, which is what lets unqualified
        ' table names from Telas resolve there.
        Return CInt(Ambiente.Sql("SELECT COUNT(*) FROM " & tabela & " WHERE " & String.Join(" AND ", criterio), amb.Esquema))
    End Function

    ''' <summary>Escolhe na lista da tela a linha que tem o valor.</summary>
    Private Shared Sub Escolher(frm As Form, valor As String)
        ' Each list item's Tag is expected to be an Object() holding the row's values. A value
        ' matches if any element's string form equals it, whatever column it sits in.
        Dim lista As ListView = Tela.Campo(frm, "lvRegistros")
        Dim achados = lista.Items.Cast(Of ListViewItem).Where(Function(i) DirectCast(i.Tag, Object()).Any(Function(x) Convert.ToString(x) = valor)).ToList()
        ' Exactly one item must match. A value that also appears in another row, in any column,
        ' makes the test fail here.
        Assert.True(achados.Count = 1, frm.Name & ": " & achados.Count & " linhas com " & valor & " na lista")
        achados(0).Selected = True
    End Sub

    <Fact>
    Public Sub CadaTelaIncluiAlteraEExcluiUmaLinhaDaSuaTabela()
        Dim tela As New Tela
        ' Filled by Tela.ResponderSim with one entry per answered confirmation, and compared at
        ' the end with the number of screens.
        Dim confirmacoes As New List(Of String)
        For Each t In Telas()
            tela.Executar(Sub()
                              ' Called again for each screen, before it is constructed.
                              amb.UsarEmpresa()
                              Dim frm = Tela.Mostrar(t.Abrir())
                              Dim incluir = Valores(t.Incluir)
                              Dim alterar = Valores(t.Alterar)
                              ' Os valores depois da alteração: os incluídos com os alterados no lugar.
                              Dim alterados = incluir.Select(Function(v) alterar.Concat({v}).First(Function(a) a.Campo = v.Campo)).ToList()

                              ' alterados keeps the field order of incluir with the altered values
                              ' swapped in. Agrupamento becomes descricao=AGRUPAMENTO
                              ' U;agrupamento=A01;ligacao_nova=0. Fields that exist only in
                              ' Alterar, such as descricao_tensao on frmCadastroTipoMedidorAlmox,
                              ' are typed but never counted.
                              Digitar(frm, incluir)
                              Tela.Campo(frm, "btSalvar").PerformClick()
                              ' Inclusion requires exactly one row holding every included value at
                              ' once, including fields that the screen has no control for.
                              Assert.True(Contar(t.Tabela, incluir) = 1, frm.Name & ": incluída")

                              ' The row is found by the first included value, e.g. "BANCO T" for
                              ' frmCadastroBanco.
                              Escolher(frm, incluir(0).Valor)
                              Digitar(frm, alterar)
                              Tela.Campo(frm, "btSalvar").PerformClick()
                              ' The change must have updated the same row and not added one. One
                              ' row has the merged values, and no row still has the whole original
                              ' set.
                              Assert.True(Contar(t.Tabela, alterados) = 1 AndAlso Contar(t.Tabela, incluir) = 0, frm.Name & ": alterada")

                              ' Deletion finds the row by the first merged value, which is the
                              ' changed one when Alterar changes the first field. Example:
                              ' "DESCRICAO U" style values like "ROTA U" for frmCadastroRota.
                              Escolher(frm, alterados(0).Valor)
                              ' Answers yes to the delete confirmation that btExcluir raises and
                              ' records it in confirmacoes.
                              Tela.ResponderSim(confirmacoes)
                              Tela.Campo(frm, "btExcluir").PerformClick()
                              ' After deletion only the first field is checked. No row may still
                              ' have that value.
                              Assert.True(Contar(t.Tabela, alterados.Take(1)) = 0, frm.Name & ": excluída")
                          End Sub)
        Next
        Assert.Empty(tela.Mensagens)
        ' Telas() is called again only for its length, so each screen must have asked for exactly
        ' one confirmation over the whole run.
        Assert.Equal(Telas().Length, confirmacoes.Count)
    End Sub

    <Fact>
    Public Sub DescricaoVaziaERecusada()
        Dim tela As New Tela
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          ' Opened empty: btSalvar is clicked without typing anything.
                          Dim frm = Tela.Mostrar(New Cadastro.UI.frmCadastroFeriado)
                          Tela.Campo(frm, "btSalvar").PerformClick()
                      End Sub)
        ' Exactly one message, the required-description warning, is expected.
        Assert.Equal({"Informe o campo Descrição."}, tela.Mensagens)
        ' Sql returns text, so the empty table is compared as "0".
        Assert.Equal("0", Ambiente.Sql("SELECT COUNT(*) FROM `feriado`", amb.Esquema))
    End Sub

End Class
