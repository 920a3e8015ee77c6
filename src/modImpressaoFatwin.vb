Imports Modulos

Partial Module modImpressaoFatwin

    ''' <summary>
    ''' Builds the group B invoice print, either for one invoice or for a filtered batch. It clears
    ''' this workstation's rows in temp_fatura, then reads invoices joined to unit, consumer and
    ''' class data and turns each one into a tuple of a single multi-row INSERT. It then adds
    ''' pending amounts from consumos, loads the Crystal report over those rows and opens it in a
    ''' window owned by pFormOrigem. An adblNumNf above zero selects one invoice; otherwise
    ''' pCriterio filters the batch.
    ''' </summary>
    Public Sub GeraFaturaGrupoB_Pritavex(ByVal aintSegVia As Integer, ByVal adblNumNf As Double, _
                                ByVal astrMesAno As String, _
                                ByVal pFormOrigem As Form, _
                                Optional ByVal aintBarras As Integer = 0, _
                                Optional ByVal pCriterio As String = "")

        ' Holds the invoice query result; each of its rows becomes one VALUES tuple for
        ' temp_fatura.
        Dim oRs As ADODB.Recordset
        ' Holds the consumos rows for the unit of the first temp_fatura row; it feeds the
        ' consumoPritavex subreport only when that query returns rows.
        Dim aRs As ADODB.Recordset
        ' Holds this workstation's temp_fatura rows, read back after the inserts and pending
        ' updates; it is the report's main data source.
        Dim cRs As ADODB.Recordset

        ' Created up front so the load-failure branch can dispose it; the file it loads is named
        ' by the FATURA_MODELO_GRUPOB setting.
        Dim rptOrigem As CrystalDecisions.CrystalReports.Engine.ReportDocument

        Dim cNumnf As Double
        Dim sNumNf As String
        Dim cDataEm As Date
        Dim cMesAno2 As String = ""
        ' Numeric reference key read from mesano_ref and written back unquoted; a NULL column
        ' becomes 0.
        Dim cMesAno_Ref As Long
        Dim cMesAno_Fat As Long
        Dim cUnid_id As Long
        Dim cCons_id As Long
        Dim cUnidb_Unid_id As Long
        Dim cUnidb_Cons_id As Long
        ' Overwritten by every invoice row, so after the loop it holds the last row's flag, which
        ' is what the report parameter pConjuge_fatura receives.
        Dim cConjuge_Fatura As Integer = 0

        Dim cZona As String
        Dim cLivro As String
        Dim cConta As String
        Dim cRota As String
        Dim cValorTot As Double
        Dim cValorLiq As Double
        Dim cConsumoFat As Double
        Dim cCodClas As String
        Dim cDataVenc As Date
        Dim cBanident As String
        Dim cBanco_Fatur As String
        Dim cDataApr As Date
        Dim cDataProxLeit As Date
        Dim cDataLeit As Date
        Dim cDataLeitAnt As Date
        Dim cFase As String
        Dim cTA As String
        Dim cTensao As String
        Dim cCodHash As String
        Dim cCodBarra As String
        Dim cDVCodBarra As String
        Dim cDescClasse As String
        Dim cNumMed As String
        Dim cConstMed As Double
        Dim cCpf_CNPJ As String
        Dim cRegiao As String

        Dim cNome_Conjuge As String
        ' Like cConjuge_Fatura, keeps the value of the last processed row; it is cleared before
        ' reaching the report when that row's flag is 0.
        Dim cConjuge As String = ""

        Dim cRG_IE As String
        Dim cCgc As String
        Dim cInsc As String
        Dim cAgenc As String

        Dim cCC As String
        Dim cNome As String
        Dim cCidade As String
        Dim cDistrito As String
        Dim cBairro As String
        Dim cRua As String
        Dim cNumero As String
        Dim cComplement As String
        Dim cCep As String
        Dim cUF As String
        Dim cQuadra As String
        Dim cLote As String

        Dim cCep_Consum As String
        Dim cUF_Consum As String
        Dim cInsc_Consum As String
        Dim cRG_Consum As String

        Dim cEntrega As Long
        Dim cCid_Entrega As String
        Dim cDis_Entrega As String
        Dim cBai_Entrega As String
        Dim cEnd_Entrega As String
        Dim cNum_Entrega As String
        Dim cCompl_Entrega As String
        Dim cCep_Entrega As String
        Dim cUF_Entrega As String
        Dim cQua_Entrega As String
        Dim cLot_Entrega As String

        Dim cGrupo As String
        Dim cConsumoMediaDiario As Double
        Dim cMaiorConsumo As Double
        Dim cMesMaiorConsumo As String = ""
        Dim cMenorConsumo As Double
        Dim cMesMenorConsumo As String = ""
        Dim cMediaConsumo3Mes As Double
        Dim cVlrBaseIcms As Double
        Dim cVlrAliqIcms As Double
        Dim cVlrBaseIcms1 As Double
        Dim cVlrAliqIcms1 As Double
        Dim cVlrBasePis As Double
        Dim cVlrAliqPis As Double
        Dim cVlrBaseCofins As Double
        Dim cVlrAliqCofins As Double
        Dim cVlrConsuTrib As Double
        Dim cVlrBaseIcmsTotal As Double

        Dim cMulta As Double
        Dim cJuros As Double
        Dim cCorrecao As Double
        Dim cOutros As Double

        ' Month/year string used for the bandeira lookup and as the fallback when astrMesAno is
        ' blank for a class code starting with "9".
        Dim cmensa As String = ""

        Dim cItensServ As String
        Dim cItensImp As String
        Dim cNSU As Long
        Dim cDPT_FFR1 As Double
        Dim cDEC_Meta As Double
        Dim cFEC_Meta As Double
        Dim cDMIC As Double
        Dim cDEC_Rea As Double
        Dim cFEC_Rea As Double
        Dim cDIC_Rea As Double
        Dim cFIC_Rea As Double
        Dim cRefIndicador As String
        Dim cRet_IRPJ As Double
        Dim cRet_PIS As Double
        Dim cRet_CSLL As Double
        Dim cRet_COFINS As Double
        Dim cCompEnergia As Double
        Dim cCompTransmissao As Double
        Dim cCompDistribuicao As Double
        Dim cCompEncSetoriais As Double

        Dim sSQL As String
        Dim sSQL2 As String
        Dim sSQL3 As String
        ' Accumulates the VALUES tuples of every invoice row, each ending with "),"; the final
        ' comma is cut off before the INSERT runs, so it must start empty.
        Dim bSQL As String = ""
        Dim cMsgPadrao As String

        Dim cCfop As Double

        Dim cDias As Long

        Dim lEmpresa As String
        Dim lValor As String

        Dim cMultaTit As String

        Dim cBandeiraTarifaria As Double

        Dim cConsumoFatAtiva As Double
        Dim cConsumoFatReativa As Double
        Dim cVlrAdic_Band As Double

        Dim cVlrTarifaSocialUniv As Double
        Dim cVlrTarifaSocialTerco As Double
        Dim cVlrTarifaSocialSetimo As Double
        Dim cVlrTarifaSocialAdic As Double

        Dim cMsgTarifasocial As String

        Dim pNomeMaq As String

        ' Stays 0 unless a single invoice number is requested, because BuscaBandeira runs only
        ' then; the value is quoted into the bandeira column of every row.
        Dim cBandeiraLookup As Long

        Dim cConsumoMedia As Double

        Dim cRef_ItemFat As String

        Dim pZona As String
        Dim pLivro As String
        Dim pConta As String
        Dim pUnidId As String


        ' Every temp_fatura row that is cleared, written, updated and read back here is tagged
        ' with this machine name, so several workstations can share the table without seeing each
        ' other's rows.
        pNomeMaq = System.Environment.MachineName

        rptOrigem = New CrystalDecisions.CrystalReports.Engine.ReportDocument
        oRs = New ADODB.Recordset

        ' A blank setting and the value "-1" both mean no default message; the default fills the
        ' mensagem text only when the row has no tariff-social notice.
        cMsgPadrao = LeConfig("FATURA_MENSAGEM")

        If Len(Trim(cMsgPadrao)) = 0 Or cMsgPadrao = "-1" Then
            cMsgPadrao = ""
        End If

        If aintSegVia > 0 Then
        End If

        sNumNf = adblNumNf

        'Alterando o critério de busca do parâmetro no banco de dados.
        If aintSegVia > 0 Then
            cmensa = astrMesAno
        Else
            cmensa = astrMesAno
        End If
        '-----------------------------------------------------------------

        If adblNumNf > 0 Then
            ' Prefixing "01/" turns the month/year into the first day of that month, e.g.
            ' "07/1234" becomes "01/07/1234". CDate parses it with the current culture, which must
            ' read the day first for the result to land in the intended month.
            cBandeiraLookup = BuscaBandeira(CDate("01/" & cmensa))

        End If

        sSQL = ""
        ' Removes only this machine's earlier rows before the table is filled again; without it,
        ' repeated prints would stack old invoices into the same report, since the report reads
        ' every row tagged with this name.
        sSQL = sSQL & "DELETE FROM " & strBD_FatWin & ".`temp_fatura` "
        sSQL = sSQL & "      WHERE `temp_fatura`.`nomemaquina` = """ & Trim(pNomeMaq) & """ "

        Executar(sSQL)


        sSQL = ""
        ' Each column gets a table-prefixed alias, and the loop reads fields by these aliases, so
        ' renaming one here needs the matching Fields(...) call changed too.
        sSQL = sSQL & "SELECT " & vbNewLine
        sSQL = sSQL & "       `faturas`.`numnf`           AS `faturas_numnf`        , " & vbNewLine
        sSQL = sSQL & "       `faturas`.`cfop`            AS `faturas_cfop`         , " & vbNewLine
        sSQL = sSQL & "       `faturas`.`zona`            AS `faturas_zona`         , " & vbNewLine
        sSQL = sSQL & "       `faturas`.`livro`           AS `faturas_livro`        , " & vbNewLine
        sSQL = sSQL & "       `faturas`.`conta`           AS `faturas_conta`        , " & vbNewLine
        sSQL = sSQL & "       `faturas`.`agrupa_rota`     AS `faturas_rota`         , " & vbNewLine
        sSQL = sSQL & "       `faturas`.`unid_id`         AS `faturas_unid_id`      , " & vbNewLine
        sSQL = sSQL & "       `faturas`.`cons_id`         AS `faturas_cons_id`      , " & vbNewLine
        sSQL = sSQL & "       `faturas`.`valortot`        AS `faturas_valortot`     , " & vbNewLine
        sSQL = sSQL & "       `faturas`.`valorliq`        AS `faturas_valorliq`     , " & vbNewLine
        sSQL = sSQL & "       `faturas`.`codclas`         AS `faturas_codclas`      , " & vbNewLine
        sSQL = sSQL & "       `faturas`.`datavenc`        AS `faturas_datavenc`     , " & vbNewLine
        sSQL = sSQL & "       `faturas`.`banident`        AS `faturas_banident`     , " & vbNewLine
        sSQL = sSQL & "       `faturas`.`banco_fatur`     AS `faturas_banco_fatur`  , " & vbNewLine
        sSQL = sSQL & "       `faturas`.`mesano`          AS `faturas_mesano`       , " & vbNewLine
        sSQL = sSQL & "       `faturas`.`mesano_ref`      AS `faturas_mesano_ref`   , " & vbNewLine
        ' The anomes_fat column is read under the alias faturas_mesano_fat, which is the name the
        ' loop uses.
        sSQL = sSQL & "       `faturas`.`anomes_fat`      AS `faturas_mesano_fat`   , " & vbNewLine
        sSQL = sSQL & "       `faturas`.`dataapr`         AS `faturas_dataapr`      , " & vbNewLine
        sSQL = sSQL & "       `faturas`.`dataem`          AS `faturas_dataem`       , " & vbNewLine
        sSQL = sSQL & "       `faturas`.`dataproxleit`    AS `faturas_dataproxleit` , " & vbNewLine
        sSQL = sSQL & "       `faturas`.`dataleit`        AS `faturas_dataleit`     , " & vbNewLine
        sSQL = sSQL & "       `faturas`.`dataleitant`     AS `faturas_dataleitant`  , " & vbNewLine
        sSQL = sSQL & "       `faturas`.`fase`            AS `faturas_fase`         , " & vbNewLine
        sSQL = sSQL & "       `faturas`.`ta`              AS `faturas_ta`           , " & vbNewLine
        sSQL = sSQL & "       `faturas`.`tensao`          AS `faturas_tensao`       , " & vbNewLine
        sSQL = sSQL & "       `faturas`.`codhash`         AS `faturas_codhash`      , " & vbNewLine
        sSQL = sSQL & "       `faturas`.`itensserv`       AS `faturas_itensserv`    , " & vbNewLine
        sSQL = sSQL & "       `faturas`.`nsu`             AS `faturas_nsu`          , " & vbNewLine
        sSQL = sSQL & "       `faturas`.`codbarra`        AS `faturas_codbarra`     , " & vbNewLine
        sSQL = sSQL & "       `faturas`.`dvcodbarra`      AS `faturas_dvcodbarra`   , " & vbNewLine
        sSQL = sSQL & "       `faturas`.`num_med`         AS `faturas_num_med`      , " & vbNewLine
        sSQL = sSQL & "       `faturas`.`const_med`       AS `faturas_const_med`    , " & vbNewLine
        sSQL = sSQL & "       `faturas`.`itensimp`        AS `faturas_itensimp`     , " & vbNewLine
        sSQL = sSQL & "       `faturas`.`dias`            AS `faturas_dias`         , " & vbNewLine
        '-------------------------------------------------------------------------------------------*
        sSQL = sSQL & "       `classe`.`codigo`           AS `classe_codigo`        , " & vbNewLine
        sSQL = sSQL & "       `classe`.`descricao`        AS `classe_descricao`     , " & vbNewLine
        '----------------------------------------------------------------------------------------*
        sSQL = sSQL & "       `unidb`.`cpf_cnpj`          AS `unidb_cpf_cnpj`       , " & vbNewLine
        sSQL = sSQL & "       `unidb`.`insc`              AS `unidb_insc`           , " & vbNewLine
        sSQL = sSQL & "       `unidb`.`rg`                AS `unidb_rg`             , " & vbNewLine
        sSQL = sSQL & "       `unidb`.`agenc`             AS `unidb_agenc`          , " & vbNewLine
        sSQL = sSQL & "       `unidb`.`cc`                AS `unidb_cc`             , " & vbNewLine
        sSQL = sSQL & "       `unidb`.`nome`              AS `unidb_nome`           , " & vbNewLine
        sSQL = sSQL & "       `unidb`.`cidade`            AS `unidb_cidade`         , " & vbNewLine
        sSQL = sSQL & "       `unidb`.`distrito`          AS `unidb_distrito`       , " & vbNewLine
        sSQL = sSQL & "       `unidb`.`bairro`            AS `unidb_bairro`         , " & vbNewLine
        sSQL = sSQL & "       `unidb`.`end`               AS `unidb_end`            , " & vbNewLine
        sSQL = sSQL & "       `unidb`.`numero`            AS `unidb_numero`         , " & vbNewLine
        sSQL = sSQL & "       `unidb`.`complement`        AS `unidb_complement`     , " & vbNewLine
        sSQL = sSQL & "       `unidb`.`cep`               AS `unidb_cep`            , " & vbNewLine
        sSQL = sSQL & "       `unidb`.`uf`                AS `unidb_uf`             , " & vbNewLine
        sSQL = sSQL & "       `unidb`.`quadra`            AS `unidb_quadra`         , " & vbNewLine
        sSQL = sSQL & "       `unidb`.`lote`              AS `unidb_lote`           , " & vbNewLine
        sSQL = sSQL & "       `unidb`.`entrega`           AS `unidb_entrega`        , " & vbNewLine
        sSQL = sSQL & "       `unidb`.`cid_entrega`       AS `unidb_cid_entrega`    , " & vbNewLine
        sSQL = sSQL & "       `unidb`.`dis_entrega`       AS `unidb_dis_entrega`    , " & vbNewLine
        sSQL = sSQL & "       `unidb`.`bai_entrega`       AS `unidb_bai_entrega`    , " & vbNewLine
        sSQL = sSQL & "       `unidb`.`end_entrega`       AS `unidb_end_entrega`    , " & vbNewLine
        sSQL = sSQL & "       `unidb`.`num_entrega`       AS `unidb_num_entrega`    , " & vbNewLine
        sSQL = sSQL & "       `unidb`.`compl_entrega`     AS `unidb_compl_entrega`  , " & vbNewLine
        sSQL = sSQL & "       `unidb`.`cep_entrega`       AS `unidb_cep_entrega`    , " & vbNewLine
        sSQL = sSQL & "       `unidb`.`uf_entrega`        AS `unidb_uf_entrega`     , " & vbNewLine
        sSQL = sSQL & "       `unidb`.`qua_entrega`       AS `unidb_qua_entrega`    , " & vbNewLine
        sSQL = sSQL & "       `unidb`.`lot_entrega`       AS `unidb_lot_entrega`    , " & vbNewLine
        sSQL = sSQL & "       `unidb`.`ultleit`           AS `unidb_ultleit`        , " & vbNewLine
        sSQL = sSQL & "       `unidb`.`leit`              AS `unidb_leit`           , " & vbNewLine
        sSQL = sSQL & "       `unidb`.`grupo`             AS `unidb_grupo`          , " & vbNewLine
        sSQL = sSQL & "       `unidb`.`regiao`            AS `unidb_regiao`         , " & vbNewLine
        sSQL = sSQL & "       `unidb`.`unid_id`           AS `unidb_unid_id`        , " & vbNewLine
        sSQL = sSQL & "       `unidb`.`cons_id`           AS `unidb_cons_id`        , " & vbNewLine
        sSQL = sSQL & "       `unidb`.`conjuge_fatura`    AS `unidb_conjuge_fatura` , " & vbNewLine
        '----------------------------------------------------------------------------------------*'
        sSQL = sSQL & "       `consum`.`consreg`          AS `consumidor_consreg`   , " & vbNewLine
        sSQL = sSQL & "       `consum`.`nome`             AS `consumidor_nome`      , " & vbNewLine
        sSQL = sSQL & "       `consum`.`nome_conjuge`     AS `consumidor_nome_conjuge`, " & vbNewLine
        sSQL = sSQL & "       `consum`.`cep`              AS `consumidor_cep`       , " & vbNewLine
        sSQL = sSQL & "       `consum`.`uf`               AS `consumidor_uf`        , " & vbNewLine
        sSQL = sSQL & "       `consum`.`cgc`              AS `consumidor_cgc`       , " & vbNewLine
        sSQL = sSQL & "       `consum`.`insc`             AS `consumidor_insc`      , " & vbNewLine
        sSQL = sSQL & "       `consum`.`rg`               AS `consumidor_rg`          " & vbNewLine

        ' LEFT JOINs keep an invoice even when its unit, consumer or class row is missing; those
        ' columns come back NULL and the loop replaces them with its defaults.
        sSQL = sSQL & "   FROM " & strBD_FatWin & ".nf AS `faturas` " & vbNewLine
        sSQL = sSQL & "   LEFT JOIN " & strBD_FatWin & ".`unidb` ON(`unidb`.`unid_id` =  `faturas`.`unid_id`) " & vbNewLine
        ' The consumer row is matched on consreg against the invoice's cons_id, which may differ
        ' from the unit's own cons_id; the refcons value below depends on that difference.
        sSQL = sSQL & "   LEFT JOIN " & strBD_FatWin & ".`consum` ON(`consum`.`consreg` =  `faturas`.`cons_id`) " & vbNewLine
        sSQL = sSQL & "   LEFT JOIN " & strBD_FatWin & ".`classe` ON(`classe`.`codigo` =  `faturas`.`codclas`) " & vbNewLine
        '-------------------------------------------------------------------------------------------------------------


        If adblNumNf > 0 Then
            ' The reference key is the year followed by the month: Right(...,4) takes the year and
            ' Left(...,2) the month, so "07/1234" gives 123407. The argument must therefore be
            ' exactly MM/YYYY with a two-digit month.
            sSQL = sSQL & "  WHERE `faturas`.`mesano_ref` = """ & CLng(Right(astrMesAno, 4) & Left(astrMesAno, 2)) & """ " & vbNewLine
            sSQL = sSQL & "    AND `faturas`.`numnf` = " & adblNumNf & vbNewLine
        Else
            ' The criterion is appended verbatim after an always-true condition, so the caller
            ' must pass text that begins with AND. An empty criterion returns every invoice.
            sSQL = sSQL & "  WHERE 1 = 1 " & pCriterio

        End If

        Call classMySQL.Consultar(sSQL, oRs, True)

        With oRs
            ' State 0 means the recordset never opened; nothing is inserted then, and the report
            ' is skipped later because the DELETE above left no rows for this machine.
            If .State > 0 Then
                If .RecordCount > 0 Then

                    ' Column list of the multi-row INSERT; values are positional, so the pieces
                    ' appended to bSQL in the loop must follow this list column for column.
                    sSQL = "INSERT INTO " & vbNewLine
                    sSQL = sSQL & strBD_FatWin & ".`temp_fatura` ( " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`segvia`                  , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`nomemaquina`             , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`numnf`                   , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`cfop`                    , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`zona`                    , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`livro`                   , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`conta`                   , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`cons_id`                 , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`unid_id`                 , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`rota`                    , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`valortot`                , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`valorliq`                , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`codclas`                 , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`datavenc`                , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`banident`                , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`banco_fatur`             , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`mesano`                  , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`mesanoref`               , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`anomes_fat`               , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`dataapr`                 , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`dataemissao`             , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`dataproxleit`            , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`dataleit`                , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`dataleitant`             , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`fase`                    , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`ta`                      , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`tensao`                  , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`codhash`                 , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`codbarra`                , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`dvcodbarra`              , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`descclasse`              , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`num_med`                 , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`const_med`               , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`cpf_cnpj`                , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`rg_ie`                   , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`cgc`                     , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`insc`                    , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`agenc`                   , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`cc`                      , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`nomecons`                , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`refcons`                 , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`cidade`                  , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`distrito`                , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`bairro`                  , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`rua`                     , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`numero`                  , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`complement`              , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`cep`                     , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`uf`                      , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`quadra`                  , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`lote`                    , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`entrega`                 , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`cid_entrega`             , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`dis_entrega`             , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`bai_entrega`             , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`end_entrega`             , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`num_entrega`             , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`compl_entrega`           , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`cep_entrega`             , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`uf_entrega`              , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`qua_entrega`             , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`lot_entrega`             , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`grupo`                   , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`leit`                    , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`leituraant`              , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`consfaturado`            , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`conslido`                , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`consresiduo`             , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`valorconsumo`            , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`diasconsumo`             , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`vlrdiario`               , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`mediaconsumodiario`      , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`maiorconsumo`            , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`mesmaiorconsumo`         , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`menorconsumo`            , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`mesmenorconsumo`         , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`mediaconsumo3meses`      , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`baseicms`                , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`aliqicms`                , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`vlricms`                 , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`baseicms1`               , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`aliqicms1`               , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`vlricms1`                , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`basepis`                 , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`aliqpis`                 , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`vlrpis`                  , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`basecofins`              , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`aliqcofins`              , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`vlrcofins`               , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`vlrconsutrib`            , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`baseicmstotal`           , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`vlricmstotal`            , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`dec_meta`                , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`fec_meta`                , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`dic_meta`                , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`fic_meta`                , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`dmic`                    , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`dec_rea`                 , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`fec_rea`                 , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`dic_rea`                 , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`fic_rea`                 , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`dmic_rea`                , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`refindicador`            , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`ret_irpj`                , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`ret_pis`                 , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`ret_csll`                , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`ret_cofins`              , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`comp_energia`            , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`comp_transmissao`        , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`comp_distribuicao`       , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`comp_encargos_setoriais` , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`mensagem`                , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`itensImp`                , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`bandeira`                , " & vbNewLine
                    sSQL = sSQL & "`temp_fatura`.`ocorrencia`               " & vbNewLine
                    ' The six reaviso columns are added only when intIdEmpresa is 204, and the
                    ' loop appends six matching values under the same test; both checks must
                    ' change together or the column and value counts stop matching.
                    If intIdEmpresa = 204 Then 'Autoatendimento
                        sSQL = sSQL & ",`temp_fatura`.`reaviso_vecto`                    ," & vbNewLine
                        sSQL = sSQL & "`temp_fatura`.`reaviso_numnf`                    ," & vbNewLine
                        sSQL = sSQL & "`temp_fatura`.`reaviso_valor`                    ," & vbNewLine
                        sSQL = sSQL & "`temp_fatura`.`reaviso_mesano`                   ," & vbNewLine
                        sSQL = sSQL & "`temp_fatura`.`reaviso_identificador`            ," & vbNewLine
                        sSQL = sSQL & "`temp_fatura`.`reaviso_mensagem`"
                    End If

                    sSQL = sSQL & " ) VALUES " & vbNewLine

                    ' Each pass reads one invoice row, derives its display values and appends one
                    ' tuple to bSQL; nothing is written to the database until the loop ends.
                    Do While Not .EOF

                        ' A NULL field's Value is DBNull, whose ToString is empty, so
                        ' IsNullOrEmpty catches both NULL and empty text and the default is used.
                        ' IIf evaluates both branches and returns Object, which is implicitly
                        ' converted to the variable's type on assignment.
                        cNumnf = IIf(String.IsNullOrEmpty(.Fields("faturas_numnf").Value.ToString), 0, .Fields("faturas_numnf").Value.ToString)
                        cCfop = IIf(String.IsNullOrEmpty(.Fields("faturas_cfop").Value.ToString), 0, .Fields("faturas_cfop").Value.ToString)

                        cZona = IIf(String.IsNullOrEmpty(.Fields("faturas_zona").Value.ToString), "0", .Fields("faturas_zona").Value.ToString)
                        cLivro = IIf(String.IsNullOrEmpty(.Fields("faturas_livro").Value.ToString), "0", .Fields("faturas_livro").Value.ToString)
                        cConta = IIf(String.IsNullOrEmpty(.Fields("faturas_conta").Value.ToString), "0", .Fields("faturas_conta").Value.ToString)
                        cRota = IIf(String.IsNullOrEmpty(.Fields("faturas_rota").Value.ToString), "0", .Fields("faturas_rota").Value.ToString)

                        ' The ids arrive as text and are converted to Long on assignment; an empty
                        ' field becomes 0.
                        cUnid_id = IIf(String.IsNullOrEmpty(.Fields("faturas_unid_id").Value.ToString), "0", .Fields("faturas_unid_id").Value.ToString)
                        cCons_id = IIf(String.IsNullOrEmpty(.Fields("faturas_cons_id").Value.ToString), "0", .Fields("faturas_cons_id").Value.ToString)

                        ' Runs once per invoice, before the pending-amount UPDATE and the
                        ' subreport query further down, both of which read the consumos table.
                        Call RefazConsumos(cCons_id, cUnid_id, cZona, cLivro, cConta)

                        cValorTot = IIf(String.IsNullOrEmpty(.Fields("faturas_valortot").Value.ToString), 0, .Fields("faturas_valortot").Value.ToString)
                        cValorLiq = IIf(String.IsNullOrEmpty(.Fields("faturas_valorliq").Value.ToString), 0, .Fields("faturas_valorliq").Value.ToString)
                        cCodClas = IIf(String.IsNullOrEmpty(.Fields("faturas_codclas").Value.ToString), "0", .Fields("faturas_codclas").Value.ToString)
                        ' Empty dates fall back to "1900-01-01". They are written out as that
                        ' date, and when both reading dates are missing the day count below
                        ' becomes zero.
                        cDataVenc = IIf(String.IsNullOrEmpty(.Fields("faturas_datavenc").Value.ToString), "1900-01-01", .Fields("faturas_datavenc").Value.ToString)
                        cBanident = IIf(String.IsNullOrEmpty(.Fields("faturas_banident").Value.ToString), "", .Fields("faturas_banident").Value.ToString)
                        cBanco_Fatur = IIf(String.IsNullOrEmpty(.Fields("faturas_banco_fatur").Value.ToString), "", .Fields("faturas_banco_fatur").Value.ToString)
                        cMesAno2 = IIf(String.IsNullOrEmpty(.Fields("faturas_mesano").Value.ToString), "", .Fields("faturas_mesano").Value.ToString)
                        cMesAno_Ref = IIf(String.IsNullOrEmpty(.Fields("faturas_mesano_ref").Value.ToString), 0, .Fields("faturas_mesano_ref").Value.ToString)
                        cMesAno_Fat = IIf(String.IsNullOrEmpty(.Fields("faturas_mesano_fat").Value.ToString), 0, .Fields("faturas_mesano_fat").Value.ToString)
                        cDataApr = IIf(String.IsNullOrEmpty(.Fields("faturas_dataapr").Value.ToString), "1900-01-01", .Fields("faturas_dataapr").Value.ToString)
                        cDataEm = IIf(String.IsNullOrEmpty(.Fields("faturas_dataem").Value.ToString), "1900-01-01", .Fields("faturas_dataem").Value.ToString)
                        cDataProxLeit = IIf(String.IsNullOrEmpty(.Fields("faturas_dataproxleit").Value.ToString), "1900-01-01", .Fields("faturas_dataproxleit").Value.ToString)
                        cDataLeit = IIf(String.IsNullOrEmpty(.Fields("faturas_dataleit").Value.ToString), "1900-01-01", .Fields("faturas_dataleit").Value.ToString)
                        cDataLeitAnt = IIf(String.IsNullOrEmpty(.Fields("faturas_dataleitant").Value.ToString), "1900-01-01", .Fields("faturas_dataleitant").Value.ToString)
                        ' Blank fase, ta and tensao values get the fixed defaults "M", "01B100"
                        ' and "220"; all three are trimmed before being stored.
                        cFase = Trim(IIf(String.IsNullOrEmpty(.Fields("faturas_fase").Value.ToString), "M", .Fields("faturas_fase").Value.ToString))
                        cTA = Trim(IIf(String.IsNullOrEmpty(.Fields("faturas_ta").Value.ToString), "01B100", .Fields("faturas_ta").Value.ToString))
                        cTensao = Trim(IIf(String.IsNullOrEmpty(.Fields("faturas_tensao").Value.ToString), "220", .Fields("faturas_tensao").Value.ToString))
                        cCodHash = Trim(IIf(String.IsNullOrEmpty(.Fields("faturas_codhash").Value.ToString), "", .Fields("faturas_codhash").Value.ToString))
                        cItensServ = Trim(IIf(String.IsNullOrEmpty(.Fields("faturas_itensserv").Value.ToString), "", .Fields("faturas_itensserv").Value.ToString))
                        cItensImp = Trim(IIf(String.IsNullOrEmpty(.Fields("faturas_itensimp").Value.ToString), "", .Fields("faturas_itensimp").Value.ToString))
                        cNSU = IIf(String.IsNullOrEmpty(.Fields("faturas_nsu").Value.ToString), "0", .Fields("faturas_nsu").Value.ToString)

                        ' Cleared for each row so that tariff-social text from one invoice never
                        ' carries into the next.
                        cMsgTarifasocial = ""

                        ' The tariff-social notice applies only to class codes starting with "9",
                        ' and only when the month string equals one of the six listed values.
                        If Left(cCodClas, 1) = "9" Then

                            ' Assigning astrMesAno changes only this method's copy, because the
                            ' parameter is passed ByVal.
                            If Len(Trim(astrMesAno)) = 0 Then
                                astrMesAno = cmensa
                            End If

                            If astrMesAno = "09/2010" Or _
                               astrMesAno = "10/2010" Or _
                               astrMesAno = "11/2010" Or _
                               astrMesAno = "12/2010" Or _
                               astrMesAno = "01/2011" Or _
                               astrMesAno = "02/2011" Then
                                cMsgTarifasocial = cMsgTarifasocial & "TARIFA SOCIAL DE ENERGIA ELETRICA PARA TODAS AS" & vbNewLine
                                cMsgTarifasocial = cMsgTarifasocial & "FAMILIAS QUE ESTEJAM INSCRITAS NO CADASTRO UNICO" & vbNewLine
                                cMsgTarifasocial = cMsgTarifasocial & "DE PROGRAMAS SOCIAIS, E SEUS MORADORES QUE" & vbNewLine
                                cMsgTarifasocial = cMsgTarifasocial & "RECEBAM BENEFICIOS DE PRESTACAO DA ASSISTENCIA" & vbNewLine
                                cMsgTarifasocial = cMsgTarifasocial & "SOCIAL CONFORME LEI Nº 12.212 DE 2010." & vbNewLine

                                ' The notice ends with the company acronym taken from
                                ' gstrEmpresa_Sigla.
                                cMsgTarifasocial = cMsgTarifasocial & "QUALQUER DUVIDA, FAVOR DIRIGIR-SE A " & _
                                                                      gstrEmpresa_Sigla & "."

                            End If

                        End If

                        '--------------------------------------------------------------------------------------------------------

                        If aintSegVia = 1 Then
                            ' Builds the mensagem text. A value of 1 prefixes "SEGUNDA VIA", 2
                            ' prefixes the non-fiscal demonstrative notice, and any other value
                            ' adds no prefix. An NSU above zero adds a padded line, e.g. 123 gives
                            ' "NSU: 0000000123". The tariff-social text follows if there is any,
                            ' otherwise the default message.
                            cMultaTit = "SEGUNDA VIA" & vbNewLine & IIf(cNSU > 0, "NSU: " & Format(cNSU, "0000000000") & vbNewLine, "") & IIf(Trim(cMsgTarifasocial) <> "", cMsgTarifasocial, cMsgPadrao)
                        ElseIf aintSegVia = 2 Then
                            cMultaTit = "DEMONSTRATIVO DA FATURA, SEM VALOR FISCAL" & vbNewLine & IIf(cNSU > 0, "NSU: " & Format(cNSU, "0000000000") & vbNewLine, "") & IIf(Trim(cMsgTarifasocial) <> "", cMsgTarifasocial, cMsgPadrao)
                        Else
                            cMultaTit = IIf(cNSU > 0, "NSU: " & Format(cNSU, "0000000000") & vbNewLine, "") & IIf(Trim(cMsgTarifasocial) <> "", cMsgTarifasocial, cMsgPadrao)
                        End If


                        ' A stored barcode and its check digit are used exactly as read.
                        cCodBarra = Trim(IIf(String.IsNullOrEmpty(.Fields("faturas_codbarra").Value.ToString), "", .Fields("faturas_codbarra").Value.ToString))
                        cDVCodBarra = Trim(IIf(String.IsNullOrEmpty(.Fields("faturas_dvcodbarra").Value.ToString), "", .Fields("faturas_dvcodbarra").Value.ToString))

                        If Len(cCodBarra) = 0 Then
                            ' Only when no barcode is stored is one built from the invoice number,
                            ' month, net value and zona/livro/conta. cCodBarra and cDVCodBarra are
                            ' what get written afterwards, so whatever this call leaves in them is
                            ' stored.
                            Call MontaCodBarras(cNumnf, cMesAno2, cValorLiq, cZona, cLivro, cConta, cCodBarra, cDVCodBarra)
                        Else
                        End If

                        ' Region defaults to "U" when empty.
                        cRegiao = Trim(IIf(String.IsNullOrEmpty(.Fields("unidb_regiao").Value.ToString), "U", .Fields("unidb_regiao").Value.ToString))

                        ' For class codes starting with "9" in region "R", " (RURAL)" is appended
                        ' to the class description; every other case keeps the description as
                        ' read.
                        cDescClasse = Trim(IIf(String.IsNullOrEmpty(.Fields("classe_descricao").Value.ToString), "", .Fields("classe_descricao").Value.ToString)) & _
                                      IIf(Left(cCodClas, 1) = "9", IIf(cRegiao = "R", " (RURAL)", ""), "")

                        cNumMed = Trim(IIf(String.IsNullOrEmpty(.Fields("faturas_num_med").Value.ToString), "", .Fields("faturas_num_med").Value.ToString))
                        cConstMed = IIf(String.IsNullOrEmpty(.Fields("faturas_const_med").Value.ToString), "0", .Fields("faturas_const_med").Value.ToString)

                        cCpf_CNPJ = Trim(IIf(String.IsNullOrEmpty(.Fields("unidb_cpf_cnpj").Value.ToString), "", .Fields("unidb_cpf_cnpj").Value.ToString))
                        cInsc = Trim(IIf(String.IsNullOrEmpty(.Fields("unidb_insc").Value.ToString), "", .Fields("unidb_insc").Value.ToString))
                        cRG_IE = Trim(IIf(String.IsNullOrEmpty(.Fields("unidb_rg").Value.ToString), "", .Fields("unidb_rg").Value.ToString))
                        cAgenc = Trim(IIf(String.IsNullOrEmpty(.Fields("unidb_agenc").Value.ToString), "", .Fields("unidb_agenc").Value.ToString))
                        cCC = Trim(IIf(String.IsNullOrEmpty(.Fields("unidb_cc").Value.ToString), "", .Fields("unidb_cc").Value.ToString))
                        cNome = Trim(IIf(String.IsNullOrEmpty(.Fields("unidb_nome").Value.ToString), "", .Fields("unidb_nome").Value.ToString))
                        cCidade = Trim(IIf(String.IsNullOrEmpty(.Fields("unidb_cidade").Value.ToString), "", .Fields("unidb_cidade").Value.ToString))
                        cDistrito = Trim(IIf(String.IsNullOrEmpty(.Fields("unidb_distrito").Value.ToString), "", .Fields("unidb_distrito").Value.ToString))
                        cBairro = Trim(IIf(String.IsNullOrEmpty(.Fields("unidb_bairro").Value.ToString), "", .Fields("unidb_bairro").Value.ToString))
                        cRua = Trim(IIf(String.IsNullOrEmpty(.Fields("unidb_end").Value.ToString), "", .Fields("unidb_end").Value.ToString))
                        cNumero = Trim(IIf(String.IsNullOrEmpty(.Fields("unidb_numero").Value.ToString), "", .Fields("unidb_numero").Value.ToString))
                        cComplement = Trim(IIf(String.IsNullOrEmpty(.Fields("unidb_complement").Value.ToString), "", .Fields("unidb_complement").Value.ToString))
                        cCep = Trim(IIf(String.IsNullOrEmpty(.Fields("unidb_cep").Value.ToString), "", .Fields("unidb_cep").Value.ToString))
                        cUF = Trim(IIf(String.IsNullOrEmpty(.Fields("unidb_uf").Value.ToString), "", .Fields("unidb_uf").Value.ToString))
                        cLote = Trim(IIf(String.IsNullOrEmpty(.Fields("unidb_lote").Value.ToString), "", .Fields("unidb_lote").Value.ToString))
                        cQuadra = Trim(IIf(String.IsNullOrEmpty(.Fields("unidb_quadra").Value.ToString), "", .Fields("unidb_quadra").Value.ToString))

                        ' The delivery flag is numeric and is written later without quotes; an
                        ' empty field becomes 0.
                        cEntrega = IIf(String.IsNullOrEmpty(.Fields("unidb_entrega").Value.ToString), "0", .Fields("unidb_entrega").Value.ToString)
                        cCid_Entrega = Trim(IIf(String.IsNullOrEmpty(.Fields("unidb_cid_entrega").Value.ToString), "", .Fields("unidb_cid_entrega").Value.ToString))
                        cDis_Entrega = Trim(IIf(String.IsNullOrEmpty(.Fields("unidb_dis_entrega").Value.ToString), "", .Fields("unidb_dis_entrega").Value.ToString))
                        cBai_Entrega = Trim(IIf(String.IsNullOrEmpty(.Fields("unidb_bai_entrega").Value.ToString), "", .Fields("unidb_bai_entrega").Value.ToString))
                        cEnd_Entrega = Trim(IIf(String.IsNullOrEmpty(.Fields("unidb_end_entrega").Value.ToString), "", .Fields("unidb_end_entrega").Value.ToString))
                        cNum_Entrega = Trim(IIf(String.IsNullOrEmpty(.Fields("unidb_num_entrega").Value.ToString), "", .Fields("unidb_num_entrega").Value.ToString))
                        cCompl_Entrega = Trim(IIf(String.IsNullOrEmpty(.Fields("unidb_compl_entrega").Value.ToString), "", .Fields("unidb_compl_entrega").Value.ToString))
                        cCep_Entrega = Trim(IIf(String.IsNullOrEmpty(.Fields("unidb_cep_entrega").Value.ToString), "", .Fields("unidb_cep_entrega").Value.ToString))
                        cUF_Entrega = Trim(IIf(String.IsNullOrEmpty(.Fields("unidb_uf_entrega").Value.ToString), "", .Fields("unidb_uf_entrega").Value.ToString))
                        cLot_Entrega = Trim(IIf(String.IsNullOrEmpty(.Fields("unidb_lot_entrega").Value.ToString), "", .Fields("unidb_lot_entrega").Value.ToString))
                        cQua_Entrega = Trim(IIf(String.IsNullOrEmpty(.Fields("unidb_qua_entrega").Value.ToString), "", .Fields("unidb_qua_entrega").Value.ToString))

                        cGrupo = Trim(IIf(String.IsNullOrEmpty(.Fields("unidb_grupo").Value.ToString), "", .Fields("unidb_grupo").Value.ToString))

                        '-----------------------------------------------------------------------------------

                        cUnidb_Unid_id = IIf(String.IsNullOrEmpty(.Fields("unidb_unid_id").Value.ToString), "0", .Fields("unidb_unid_id").Value.ToString)
                        ' The unit's own consumer id is kept apart from the invoice's cons_id;
                        ' comparing the two decides which name goes into refcons.
                        cUnidb_Cons_id = IIf(String.IsNullOrEmpty(.Fields("unidb_cons_id").Value.ToString), "0", .Fields("unidb_cons_id").Value.ToString)

                        cConjuge_Fatura = CLng(IIf(String.IsNullOrEmpty(.Fields("unidb_conjuge_fatura").Value.ToString), "0", .Fields("unidb_conjuge_fatura").Value.ToString))

                        ' Holds consum.nome, the consumer's name; it is written to refcons when
                        ' the unit's consumer differs from the invoice's. The spouse name is read
                        ' separately into cConjuge.
                        cNome_Conjuge = Trim(IIf(String.IsNullOrEmpty(.Fields("consumidor_nome").Value.ToString), "", .Fields("consumidor_nome").Value.ToString))

                        cConjuge = Trim(IIf(String.IsNullOrEmpty(.Fields("consumidor_nome_conjuge").Value.ToString), "", .Fields("consumidor_nome_conjuge").Value.ToString))

                        cCep_Consum = Trim(IIf(String.IsNullOrEmpty(.Fields("consumidor_cep").Value.ToString), "", .Fields("consumidor_cep").Value.ToString))
                        cUF_Consum = Trim(IIf(String.IsNullOrEmpty(.Fields("consumidor_uf").Value.ToString), "", .Fields("consumidor_uf").Value.ToString))
                        cCgc = Trim(IIf(String.IsNullOrEmpty(.Fields("consumidor_cgc").Value.ToString), "", .Fields("consumidor_cgc").Value.ToString))
                        cInsc_Consum = Trim(IIf(String.IsNullOrEmpty(.Fields("consumidor_insc").Value.ToString), "", .Fields("consumidor_insc").Value.ToString))
                        cRG_Consum = Trim(IIf(String.IsNullOrEmpty(.Fields("consumidor_rg").Value.ToString), "", .Fields("consumidor_rg").Value.ToString))

                        ' BuscaVlrItem looks up a value in the invoice's itensserv text by item
                        ' code; each result is written to a column of temp_fatura.
                        cDEC_Meta = BuscaVlrItem(cItensServ, "0302990039")
                        cFEC_Meta = BuscaVlrItem(cItensServ, "0302990040")
                        cConsumoFat = BuscaVlrItem(cItensServ, "030201009")
                        cConsumoFatAtiva = BuscaVlrItem(cItensServ, "030201008")
                        cConsumoFatReativa = BuscaVlrItem(cItensServ, "0302020998")
                        cVlrAdic_Band = BuscaVlrItem(cItensServ, "030202009")

                        ' Day count from the previous reading date to the current one: readings 30
                        ' days apart give 30, and two defaulted dates give 0.
                        cDias = DateDiff("d", cDataLeitAnt, cDataLeit)

                        ' Divides the bandeira additional value by the day count and rounds to two
                        ' places, e.g. 45.30 over 30 days gives 1.51; a zero day count gives 0
                        ' instead of dividing.
                        cConsumoMedia = If(cDias <> 0, Arredondar(cVlrAdic_Band / cDias, 2), 0)

                        ' Billed consumption per day rounded to a whole number, e.g. 310 over 30
                        ' days is 10.33, stored as 10; again 0 when the day count is 0.
                        cConsumoMediaDiario = If(cDias <> 0, Arredondar(cConsumoFat / cDias, 0), 0)

                        ' The highest, lowest and three-month average values and the two month
                        ' labels written later come only from the variables passed here, since
                        ' nothing else in this method assigns them. The active billed consumption
                        ' is passed in along with the unit and consumer ids.
                        Call MaiorMenorMediaConsumos(cUnid_id, cCons_id, cConsumoFatAtiva, cMaiorConsumo, cMenorConsumo, cMediaConsumo3Mes, cMesMaiorConsumo, cMesMenorConsumo)

                        cDPT_FFR1 = BuscaVlrItem(cItensServ, "0302030001")
                        cDEC_Rea = BuscaVlrItem(cItensServ, "0302030002")
                        cDMIC = BuscaVlrItem(cItensServ, "0302030009")
                        cFEC_Rea = BuscaVlrItem(cItensServ, "0302030003")
                        cDIC_Rea = BuscaVlrItem(cItensServ, "0302030013")
                        cFIC_Rea = BuscaVlrItem(cItensServ, "0302030010")
                        cRet_IRPJ = BuscaVlrItem(cItensServ, "0302020033")
                        cRet_PIS = BuscaVlrItem(cItensServ, "0302990303")
                        cRet_CSLL = BuscaVlrItem(cItensServ, "0302020029")
                        cRet_COFINS = BuscaVlrItem(cItensServ, "0302020034")
                        cBandeiraTarifaria = BuscaVlrItem(cItensServ, "0302990304")

                        cCompDistribuicao = BuscaVlrItem(cItensServ, "0302020030")
                        ' The energy component is the sum of four items. The same four codes also
                        ' feed cVlrAdic_Band, cDMIC, cRet_CSLL and cCompDistribuicao, so each of
                        ' those amounts appears both on its own and inside this total.
                        cCompEnergia = BuscaVlrItem(cItensServ, "030202009") + _
                                       BuscaVlrItem(cItensServ, "0302030009") + _
                                       BuscaVlrItem(cItensServ, "0302020029") + _
                                       BuscaVlrItem(cItensServ, "0302020030")

                        cCompTransmissao = BuscaVlrItem(cItensServ, "0302030015")
                        cCompEncSetoriais = BuscaVlrItem(cItensServ, "0302030014")

                        cVlrBaseIcms = BuscaVlrItem(cItensServ, "0302080101") 'Base de calculo do ICMS
                        cVlrAliqIcms = BuscaVlrItem(cItensServ, "0302080001") 'Aliquota do ICMS
                        cVlrBaseIcms1 = BuscaVlrItem(cItensServ, "0302080102")
                        cVlrAliqIcms1 = BuscaVlrItem(cItensServ, "0302080002")
                        cVlrBasePis = BuscaVlrItem(cItensServ, "0302080103")
                        cVlrAliqPis = BuscaVlrItem(cItensServ, "0302080003")
                        cVlrBaseCofins = BuscaVlrItem(cItensServ, "0302080104")
                        cVlrAliqCofins = BuscaVlrItem(cItensServ, "0302080004")
                        cVlrConsuTrib = BuscaVlrItem(cItensServ, "0302080105")
                        cVlrBaseIcmsTotal = BuscaVlrItem(cItensServ, "0302080005")

                        ' BuscaRefItem returns an item's reference text rather than its value; the
                        ' result is quoted into the refindicador column.
                        cRefIndicador = BuscaRefItem(cItensServ, "0302080099") 'Referencia e Indicador Impostos
                        '-------------------------------------------------------
                        cVlrTarifaSocialUniv = BuscaVlrItem(cItensServ, "9090000004")
                        cVlrTarifaSocialTerco = BuscaVlrItem(cItensServ, "9090000001")
                        cVlrTarifaSocialSetimo = BuscaVlrItem(cItensServ, "9090000003")
                        cVlrTarifaSocialAdic = BuscaVlrItem(cItensServ, "9090000002")
                        '-------------------------------------------------------

                        cMulta = 0
                        ' Fine, interest, other and correction amounts are always written as zero.
                        cJuros = 0
                        cOutros = 0
                        cCorrecao = 0

                        ' The reference text of this item goes into the last base column,
                        ' ocorrencia.
                        cRef_ItemFat = BuscaRefItem(cItensServ, "90410000")

                        ' Each tuple starts on a new line with "(" and ends with "),", so
                        ' consecutive rows form one VALUES list.
                        bSQL = bSQL & vbNewLine & "("
                        bSQL = bSQL & aintSegVia & ", "
                        bSQL = bSQL & """" & pNomeMaq & """, "
                        ' Numbers are converted to text with the current culture, which may use a
                        ' comma as the decimal separator. Replacing it with a period gives valid
                        ' SQL literals, e.g. 12,5 becomes 12.5.
                        bSQL = bSQL & Replace(cNumnf, ",", ".") & ", "
                        bSQL = bSQL & Replace(cCfop, ",", ".") & ", "
                        ' Text values are wrapped in double quotes and escaped by TextoSql, so
                        ' quotes and backslashes inside the data do not end the literal.
                        bSQL = bSQL & """" & TextoSql(cZona) & """, "
                        bSQL = bSQL & """" & TextoSql(cLivro) & """, "
                        bSQL = bSQL & """" & TextoSql(cConta) & """, "
                        ' The ids are quoted here even though they hold numbers.
                        bSQL = bSQL & """" & cCons_id & """, "
                        bSQL = bSQL & """" & cUnid_id & """, "
                        bSQL = bSQL & """" & TextoSql(cRota) & """, "
                        bSQL = bSQL & Replace(cValorTot, ",", ".") & ", "
                        bSQL = bSQL & Replace(cValorLiq, ",", ".") & ", "
                        bSQL = bSQL & """" & TextoSql(cCodClas) & """, "
                        ' Dates are written as yyyy-MM-dd strings; a defaulted date becomes
                        ' "1900-01-01".
                        bSQL = bSQL & """" & Format(cDataVenc, "yyyy-MM-dd") & """, "
                        bSQL = bSQL & """" & TextoSql(cBanident) & """, "
                        bSQL = bSQL & """" & TextoSql(cBanco_Fatur) & """, "
                        bSQL = bSQL & """" & TextoSql(cMesAno2) & """, "
                        ' The reference and billing keys go in unquoted, as plain integers.
                        bSQL = bSQL & "" & cMesAno_Ref & ", "
                        bSQL = bSQL & "" & cMesAno_Fat & ", "
                        bSQL = bSQL & """" & Format(cDataApr, "yyyy-MM-dd") & """, "
                        bSQL = bSQL & """" & Format(cDataEm, "yyyy-MM-dd") & """, "
                        bSQL = bSQL & """" & Format(cDataProxLeit, "yyyy-MM-dd") & """, "
                        bSQL = bSQL & """" & Format(cDataLeit, "yyyy-MM-dd") & """, "
                        bSQL = bSQL & """" & Format(cDataLeitAnt, "yyyy-MM-dd") & """, "
                        bSQL = bSQL & """" & TextoSql(cFase) & """, "
                        bSQL = bSQL & """" & TextoSql(cTA) & """, "
                        bSQL = bSQL & """" & TextoSql(cTensao) & """, "
                        bSQL = bSQL & """" & TextoSql(cCodHash) & """, "
                        bSQL = bSQL & """" & TextoSql(cCodBarra) & """, "
                        bSQL = bSQL & """" & TextoSql(cDVCodBarra) & """, "
                        bSQL = bSQL & """" & TextoSql(cDescClasse) & """, "
                        bSQL = bSQL & """" & TextoSql(cNumMed) & """, "
                        bSQL = bSQL & Replace(cConstMed, ",", ".") & ", "
                        bSQL = bSQL & """" & TextoSql(cCpf_CNPJ) & """, "
                        ' The rg_ie column gets the unit's insc when it is present, otherwise its
                        ' RG. Two lines below, the same choice between the consumer's insc and RG
                        ' fills the insc column.
                        bSQL = bSQL & """" & TextoSql(IIf(Len(cInsc) > 0, cInsc, cRG_IE)) & """, "
                        bSQL = bSQL & """" & TextoSql(cCgc) & """, "
                        bSQL = bSQL & """" & TextoSql(IIf(Len(cInsc_Consum) > 0, cInsc_Consum, cRG_Consum)) & """, "
                        bSQL = bSQL & """" & TextoSql(cAgenc) & """, "
                        bSQL = bSQL & """" & TextoSql(cCC) & """, "
                        bSQL = bSQL & """" & TextoSql(cNome) & """, "
                        ' When the unit's consumer id differs from the invoice's, refcons gets the
                        ' consumer name from consum; otherwise it repeats the unit name.
                        bSQL = bSQL & """" & TextoSql(IIf(cUnidb_Cons_id <> cCons_id, cNome_Conjuge, cNome)) & """, "
                        bSQL = bSQL & """" & TextoSql(cCidade) & """, "
                        bSQL = bSQL & """" & TextoSql(cDistrito) & """, "
                        bSQL = bSQL & """" & TextoSql(cBairro) & """, "
                        bSQL = bSQL & """" & TextoSql(cRua) & """, "
                        bSQL = bSQL & """" & TextoSql(cNumero) & """, "
                        bSQL = bSQL & """" & TextoSql(cComplement) & """, "
                        bSQL = bSQL & """" & TextoSql(cCep) & """, "
                        bSQL = bSQL & """" & TextoSql(cUF) & """, "
                        bSQL = bSQL & """" & TextoSql(cQuadra) & """, "
                        bSQL = bSQL & """" & TextoSql(cLote) & """, "
                        bSQL = bSQL & cEntrega & ", "
                        bSQL = bSQL & """" & TextoSql(cCid_Entrega) & """, "
                        bSQL = bSQL & """" & TextoSql(cDis_Entrega) & """, "
                        bSQL = bSQL & """" & TextoSql(cBai_Entrega) & """, "
                        bSQL = bSQL & """" & TextoSql(cEnd_Entrega) & """, "
                        bSQL = bSQL & """" & TextoSql(cNum_Entrega) & """, "
                        bSQL = bSQL & """" & TextoSql(cCompl_Entrega) & """, "
                        bSQL = bSQL & """" & TextoSql(cCep_Entrega) & """, "
                        bSQL = bSQL & """" & TextoSql(cUF_Entrega) & """, "
                        bSQL = bSQL & """" & TextoSql(cQua_Entrega) & """, "
                        bSQL = bSQL & """" & TextoSql(cLot_Entrega) & """, "
                        bSQL = bSQL & """" & TextoSql(cGrupo) & """, "
                        ' From here the values continue after grupo. The column each one lands in
                        ' is set purely by its position in the column list above.
                        bSQL = bSQL & Replace(cDEC_Meta, ",", ".") & ", "
                        bSQL = bSQL & Replace(cFEC_Meta, ",", ".") & ", "
                        bSQL = bSQL & Replace(cConsumoFat, ",", ".") & ", "
                        bSQL = bSQL & Replace(cConsumoFatAtiva, ",", ".") & ", "
                        bSQL = bSQL & Replace(cConsumoFatReativa, ",", ".") & ", "
                        bSQL = bSQL & Replace(cVlrAdic_Band, ",", ".") & ", "
                        ' Whole-day count, written unquoted.
                        bSQL = bSQL & cDias & ", "
                        bSQL = bSQL & Replace(cConsumoMedia, ",", ".") & ", "
                        bSQL = bSQL & Replace(cConsumoMediaDiario, ",", ".") & ", "
                        bSQL = bSQL & Replace(cMaiorConsumo, ",", ".") & ", "
                        bSQL = bSQL & """" & TextoSql(cMesMaiorConsumo) & """, "
                        bSQL = bSQL & Replace(cMenorConsumo, ",", ".") & ", "
                        bSQL = bSQL & """" & TextoSql(cMesMenorConsumo) & """, "
                        bSQL = bSQL & Replace(cMediaConsumo3Mes, ",", ".") & ", "
                        bSQL = bSQL & Replace(cDPT_FFR1, ",", ".") & ", "
                        bSQL = bSQL & Replace(cDEC_Rea, ",", ".") & ", "
                        bSQL = bSQL & Replace(cDMIC, ",", ".") & ", "
                        bSQL = bSQL & Replace(cFEC_Rea, ",", ".") & ", "
                        bSQL = bSQL & Replace(cDIC_Rea, ",", ".") & ", "
                        bSQL = bSQL & Replace(cFIC_Rea, ",", ".") & ", "
                        bSQL = bSQL & Replace(cRet_IRPJ, ",", ".") & ", "
                        bSQL = bSQL & Replace(cRet_PIS, ",", ".") & ", "
                        bSQL = bSQL & Replace(cRet_CSLL, ",", ".") & ", "
                        bSQL = bSQL & Replace(cRet_COFINS, ",", ".") & ", "
                        bSQL = bSQL & Replace(cBandeiraTarifaria, ",", ".") & ", "
                        bSQL = bSQL & Replace(cCompDistribuicao, ",", ".") & ", "
                        bSQL = bSQL & Replace(cCompEnergia, ",", ".") & ", "
                        bSQL = bSQL & Replace(cCompTransmissao, ",", ".") & ", "
                        bSQL = bSQL & Replace(cCompEncSetoriais, ",", ".") & ", "
                        bSQL = bSQL & Replace(cVlrBaseIcms, ",", ".") & ", "
                        bSQL = bSQL & Replace(cVlrBaseIcms1, ",", ".") & ", "
                        bSQL = bSQL & Replace(cVlrBasePis, ",", ".") & ", "
                        bSQL = bSQL & Replace(cVlrBaseCofins, ",", ".") & ", "
                        bSQL = bSQL & Replace(cVlrConsuTrib, ",", ".") & ", "
                        bSQL = bSQL & Replace(cVlrAliqIcms, ",", ".") & ", "
                        bSQL = bSQL & Replace(cVlrAliqIcms1, ",", ".") & ", "
                        bSQL = bSQL & Replace(cVlrAliqPis, ",", ".") & ", "
                        bSQL = bSQL & Replace(cVlrAliqCofins, ",", ".") & ", "
                        bSQL = bSQL & Replace(cVlrBaseIcmsTotal, ",", ".") & ", "
                        bSQL = bSQL & """" & TextoSql(cRefIndicador) & """, "
                        bSQL = bSQL & Replace(cVlrTarifaSocialUniv, ",", ".") & ", "
                        bSQL = bSQL & Replace(cVlrTarifaSocialTerco, ",", ".") & ", "
                        bSQL = bSQL & Replace(cVlrTarifaSocialSetimo, ",", ".") & ", "
                        bSQL = bSQL & Replace(cVlrTarifaSocialAdic, ",", ".") & ", "
                        bSQL = bSQL & Replace(cMulta, ",", ".") & ", "
                        bSQL = bSQL & Replace(cJuros, ",", ".") & ", "
                        bSQL = bSQL & Replace(cOutros, ",", ".") & ", "
                        bSQL = bSQL & Replace(cCorrecao, ",", ".") & ", "
                        ' The composed header and message text fills the mensagem column.
                        bSQL = bSQL & """" & TextoSql(cMultaTit) & """, "
                        bSQL = bSQL & """" & TextoSql(cItensImp) & """, "
                        ' The bandeira value is the same for every row of the call and is written
                        ' as a quoted number.
                        bSQL = bSQL & """" & cBandeiraLookup & """, "
                        bSQL = bSQL & """" & TextoSql(cRef_ItemFat) & """ "

                        If intIdEmpresa = 204 Then 'Auto atendimento
                            ' Fixed values for the six reaviso columns, appended only under the
                            ' same intIdEmpresa test as the column names.
                            bSQL = bSQL & ",'1991-01-01',"
                            bSQL = bSQL & "0,"
                            bSQL = bSQL & "0,"
                            bSQL = bSQL & "'99/9999',"
                            bSQL = bSQL & "'',"
                            bSQL = bSQL & "''"
                        End If

                        ' The trailing comma of the last tuple is removed just before the INSERT
                        ' is executed.
                        bSQL = bSQL & "),"

                        .MoveNext()
                    Loop

                    ' Sends every row in a single INSERT, with Left dropping the final comma. This
                    ' runs only when at least one invoice was read, so bSQL is never empty here.
                    Executar(sSQL & Left(bSQL, Len(bSQL) - 1))
                End If
                ' Closes the invoice recordset whether or not any rows were inserted.
                If .State = ADODB.ObjectStateEnum.adStateOpen Then
                    .Close()
                End If
            End If
        End With

        'Atualizar Consumos Pendentes
        '-------------------------------------------------------------------
        For vContMes As Long = 0 To 11

            ' For example, if slots 2 and 5 are unpaid with values 40 and 55 and neither is the
            ' invoice month, valorpend grows by 95 and totalpend by 2. Rows are joined on zona,
            ' livro and conta and limited to this machine; a datapag of '0000-00-00' counts as
            ' unpaid, as NULL does.
            sSQL = "UPDATE " & strBD_FatWin & ".temp_fatura, " & strBD_FatWin & ".`consumos` SET " & _
                   "temp_fatura.valorpend = temp_fatura.valorpend + consumos.valor" & vContMes & _
                   ", temp_fatura.totalpend = temp_fatura.totalpend + 1" & _
                   " WHERE (consumos.datapag" & vContMes & " IS NULL or consumos.datapag" & vContMes & " = '0000-00-00')  " & _
                   " AND consumos.mesano" & vContMes & " IS NOT NULL  " & _
                   " AND temp_fatura.zona = consumos.zona  " & _
                   " AND temp_fatura.livro = consumos.livro  " & _
                   " AND temp_fatura.conta = consumos.conta  " & _
                   " AND temp_fatura.nomemaquina = '" & TextoSql(pNomeMaq) & "'  " & _
                   " AND temp_fatura.mesano <> consumos.mesano" & vContMes & "; "

            ' Runs even when nothing was inserted; with no matching temp rows it changes nothing.
            Executar(sSQL)

        Next vContMes

        'Alimentando o relatório e visualizando a fatura
        '----------------------------------------------

        lEmpresa = "trim({temp_fatura.nomemaquina}) = """ & _
        Trim(pNomeMaq) & """"

        ' The report file name comes from configuration and is resolved under the rel folder of
        ' the application directory.
        lValor = LeConfig("FATURA_MODELO_GRUPOB")

        If aintBarras = 1 Then
            ' The barcode layout is chosen by renaming, e.g. "fatura.rpt" becomes
            ' "fatura_barras.rpt"; every ".rpt" in the name is replaced.
            lValor = Replace(lValor, ".rpt", "_barras.rpt")
        End If

        cRs = New ADODB.Recordset
        aRs = New ADODB.Recordset
        sSQL2 = "SELECT * "
        sSQL2 = sSQL2 & "FROM " & strBD_FatWin & ".`temp_fatura` "
        ' Reads back every row this machine just wrote, now including the pending totals, as the
        ' report's main data.
        sSQL2 = sSQL2 & "WHERE TRIM(`temp_fatura`.`nomemaquina`) = '" & Trim(pNomeMaq) & "' "

        If Consultar(sSQL2, cRs) Then
            If cRs.RecordCount > 0 Then
                ' zona, livro, conta and unid_id come from the first row only, so in a batch the
                ' consumption subreport shows that first unit's history.
                pZona = ValidarCampo(cRs.Fields("zona"), "")
                pLivro = ValidarCampo(cRs.Fields("livro"), "")
                pConta = ValidarCampo(cRs.Fields("conta"), "")
                pUnidId = ValidarCampo(cRs.Fields("unid_id"), "")

                Try
                    ' If the report fails to load, a message is shown, the temp recordset is
                    ' closed, the report is disposed and the method leaves without opening any
                    ' window.
                    rptOrigem.Load(My.Application.Info.DirectoryPath & "\rel\" & lValor)
                Catch ex As Exception
                    MsgBox("Não foi possível localizar o arquivo `" & lValor & "!", MsgBoxStyle.Critical)
                    cRs.Close()
                    rptOrigem.Dispose()
                    Exit Sub
                End Try

                ' The ADO recordset itself is handed to the report as its data source.
                rptOrigem.SetDataSource(cRs)

                ' aintBarras defaults to 0, so this block runs unless a negative value is passed;
                ' a negative value skips the subreport data and both spouse parameters.
                If aintBarras >= 0 Then

                    ' Consumption history for the chosen unit: the string keys are escaped, and
                    ' the unit id is inserted as a bare number.
                    sSQL3 = "SELECT * "
                    sSQL3 = sSQL3 & "FROM " & strBD_FatWin & ".`consumos` "
                    sSQL3 = sSQL3 & "WHERE `zona` = '" & TextoSql(pZona) & "' "
                    sSQL3 = sSQL3 & "AND `livro` = '" & TextoSql(pLivro) & "' "
                    sSQL3 = sSQL3 & "AND `conta` = '" & TextoSql(pConta) & "' "
                    sSQL3 = sSQL3 & "AND `unid_id` = " & pUnidId & " "

                    If Consultar(sSQL3, aRs) Then
                        If aRs.RecordCount > 0 Then
                            ' The subreport gets data from this method only when history rows
                            ' exist; otherwise no data source is set here.
                            rptOrigem.Subreports("consumoPritavex").SetDataSource(aRs)
                        End If
                    End If
                    ' When the last row's flag is 0, the spouse name is blanked, so the report
                    ' receives an empty name alongside the 0 flag.
                    If cConjuge_Fatura = 0 Then
                        cConjuge = ""
                    End If
                    rptOrigem.SetParameterValue("pConjuge", cConjuge)
                    rptOrigem.SetParameterValue("pConjuge_fatura", cConjuge_Fatura)

                End If

                ' The window is shown non-modally with pFormOrigem as its owner, so this method
                ' returns while the report stays open.
                Dim FormImp As New Apoio.UI.frmRelatorio

                ' The title uses the requested number padded to five digits, e.g. 42 gives
                ' "00042"; a batch call with 0 shows "00000".
                FormImp.Text = "Impressão Fatura " & Format(adblNumNf, "00000")
                FormImp.cryRpt = rptOrigem
                FormImp.Show(pFormOrigem)

            End If
        End If

    End Sub

    ''' <summary>
    ''' Escapes text for MySQL string literals by putting a backslash before each backslash, double
    ''' quote and single quote; Nothing becomes an empty string. Backslashes are replaced first,
    ''' otherwise the backslashes added for quotes would be doubled again, e.g. a'b\c becomes
    ''' a\'b\\c.
    ''' </summary>
    Private Function TextoSql(ByVal valor As String) As String
        If valor Is Nothing Then Return ""
        Return valor.Replace("\", "\\").Replace("""", "\""").Replace("'", "\'")
    End Function


End Module
