Imports CrystalDecisions.CrystalReports.Engine
Imports ADODB
Imports GemBox.Spreadsheet
Imports Apoio.UI
Imports Modulos.classPrincipal
Imports Modulos.classMySQL


Partial Module modImpressaoFatwin
    ''' <summary>
    ''' Builds and shows the Crystal invoice report for group B bills. It fills the temp_fatura rows
    ''' for this workstation from nf and its joined tables, asks a stored procedure for each
    ''' invoice's history, derives consumption statistics and pending debts with UPDATEs, then binds
    ''' the report. segvia 1 or 2 selects one invoice by mesano and numnf and sets the banner text;
    ''' any lower value leaves selection to pCriterio alone. pCriterio is appended as raw SQL after
    ''' the join conditions, so it must begin with AND. aintBarras 1 chooses the barcode layout, and
    ''' a negative value skips the history subreport and spouse parameters.
    ''' </summary>
    Sub ImprimirFaturaGrupoB(ByVal segvia As String, ByVal numnf As String, ByVal mesano As String, ByVal pFormOrigem As Form, Optional ByVal aintBarras As Integer = 0, Optional ByVal pCriterio As String = "")
        Dim rs As New Recordset
        Dim rsHi As New Recordset
        Dim strSQL As String = ""
        Dim sdtpDataHoraAtual As DateTime, lngContador As Long, frmRel As frmRelatorio
        Dim strCalculaDecFec As String, strMensagemFatura As String, strSegVia As String
        Dim strNomeMaquina As String
        Dim rptFatura As CrystalDecisions.CrystalReports.Engine.ReportDocument
        Dim strCriterioNF As String
        Dim strMesAno As String = mesano
        Dim lngCons As Long
        Dim strSQLhi As String
        Dim strPacRev As String

        ' The timestamp is read once here, and its yyyy-MM-dd form is the single "today" for every
        ' overdue comparison below, so all pending-debt statements agree on the same date.
        sdtpDataHoraAtual = GetDataHoraMySQL()
        rptFatura = New CrystalDecisions.CrystalReports.Engine.ReportDocument

        ' The machine name is the key that separates this workstation's rows in the shared
        ' temp_fatura table. Every DELETE, UPDATE and SELECT below filters on it, so two stations
        ' printing at once do not mix their invoices.
        strNomeMaquina = Environment.MachineName

        ' Only the exact trimmed value "S" turns on the four *_meta and dmicM indicator columns in
        ' the SELECT; any other value, including lowercase "s", writes 0 into them.
        strCalculaDecFec = Trim(LeConfig("CALCULA_RESSARCIMENTO_DECFEC"))

        strMensagemFatura = LeConfig("FATURA_MENSAGEM")
        ' A blank setting or the value "-1" both mean that no message exists, so no CONCAT
        ' argument is appended for the message later.
        If Len(Trim(strMensagemFatura)) = 0 Or strMensagemFatura = "-1" Then strMensagemFatura = ""

        ' segvia is a String compared with numbers, so VB converts it to a number for these tests
        ' and for the >= 1 tests further down. A value such as "1" gives the reprint banner, "2"
        ' the non-fiscal statement banner, and anything else an empty banner.
        If segvia = 1 Then
            strSegVia = "SEGUNDA VIA"
        ElseIf segvia = 2 Then
            strSegVia = "DEMONSTRATIVO DA FATURA, SEM VALOR FISCAL"
        Else
            strSegVia = ""
        End If

        Dim strTab As String, strFuncaoItem As String
        ' The same table name feeds both the FROM clause of the INSERT and the argument of the
        ' history procedure, so the invoice rows and their history always come from one table.
        strTab = "nf"
        strFuncaoItem = "BuscaVlrItemFatura"

        ' Clears only this workstation's previous rows before the insert. Without this step, the
        ' rows from the last print would be reprinted and counted twice in the history and pending
        ' loops.
        strSQL = "DELETE FROM " & strBD_FatWin & ".temp_fatura WHERE nomemaquina = '" & Trim(strNomeMaquina) & "'"
        Call Executar(strSQL, True, True, 0)

        strSQL = ""
        ' The INSERT column list and the SELECT list below are matched by position only, and the
        ' SELECT aliases are ignored. Adding, removing or reordering a column here needs the same
        ' change at the same place in the SELECT, or the values shift into the wrong columns or
        ' the statement fails on a count mismatch.
        strSQL = strSQL & "INSERT INTO " & strBD_FatWin & ".temp_fatura( segvia, nomemaquina, " & vbCrLf
        strSQL = strSQL & "numnf           , mesano          , anomes_fat, cfop            , codclas         , " & vbCrLf
        strSQL = strSQL & "zona            , livro           , conta           , rota            , pagto_governo , " & vbCrLf
        strSQL = strSQL & "cons_id            , unid_id           ,"
        strSQL = strSQL & "banco_fatur     , banident        , agenc           , cc              , " & vbCrLf
        strSQL = strSQL & "nomecons        , RefCons         , " & vbCrLf
        strSQL = strSQL & "rua             , complement      , cep             , Bairro          , cidade          , " & vbCrLf
        strSQL = strSQL & "uf              , cpf_cnpj        , insc            , rg_ie           , " & vbCrLf
        strSQL = strSQL & "datavenc        , dataemissao     , dataapr         , dataproxleit    , dataleit        , dataleitant     , saldo_arred     , " & vbCrLf
        strSQL = strSQL & "diasconsumo     , vlrdiario       , mediaconsumodiario, " & vbCrLf
        strSQL = strSQL & "num_med         , const_med       , fase            , ta              , " & vbCrLf
        strSQL = strSQL & "tensao          , codhash         , descclasse      , " & vbCrLf
        strSQL = strSQL & "end_entrega     , compl_entrega   , bai_entrega     , cid_entrega     , " & vbCrLf
        strSQL = strSQL & "cep_entrega     , uf_entrega      , num_entrega     , entrega         , valortot        , valorliq       , nome_conjuge    , " & vbCrLf
        strSQL = strSQL & "consfaturado    , conslido        , consresiduo, valorconsumo    , " & vbCrLf
        strSQL = strSQL & "leituraant      ,leit             ,leitura_kvarh_anterior, leitura_kvarh_atual, consumo_kvarh, fp, ocorrencia, " & vbCrLf
        strSQL = strSQL & "`micro_geracao`, `leit_reverso_anter`, `leit_reverso_atual`, `kwh_reverso_lid`, `kwh_reverso_fat`,`kwh_reverso_res`, " & vbCrLf
        strSQL = strSQL & "irrigacao_aquicultura,leit_irrigante_anterior,leit_irrigante_atual,kwh_irrigante_lido,kwh_irrigante_faturado, kwh_irrigante_res,"
        strSQL = strSQL & "consumoreservado , LeitReservadoAtu, LeitReservadoAnt, vlrconsumoreservado, " & vbCrLf
        strSQL = strSQL & "tarifa_branca,leitura_anter_ponta,leitura_atual_ponta,leitura_anter_inter,leitura_atual_inter,leitura_anter_forap,leitura_atual_forap,residuo_ponta,residuo_inter,residuo_forap,consumo_ponta,consumo_inter,consumo_forap,"
        strSQL = strSQL & "baseicms        , aliqicms        , vlricms         , baseicms1       , aliqicms1       , vlricms1        , " & vbCrLf
        strSQL = strSQL & "basepis         , aliqpis         , vlrpis          , basecofins      , aliqcofins      , vlrcofins       , " & vbCrLf
        strSQL = strSQL & "vlrconsutrib    , baseicmstotal   , vlricmstotal    , " & vbCrLf
        strSQL = strSQL & "dec_meta        , dec_rea         , fec_meta        , fec_rea         , dic_meta        , " & vbCrLf
        strSQL = strSQL & "dic_rea         , fic_meta        , fic_rea         , dmic            , dmicM, refindicador, " & vbCrLf
        strSQL = strSQL & "ret_irpj        , ret_pis         , ret_csll        , ret_cofins, "
        strSQL = strSQL & "comp_energia    , comp_transmissao , comp_distribuicao, comp_encargos_setoriais, comp_perdas, comp_tributos, comp_outros, "
        strSQL = strSQL & "conjunto, mensagem  "
        strSQL = strSQL & ", itensImp"
        strSQL = strSQL & ", codbarra, dvcodbarra,bandeira,mensagem_bandeira,perdas) "

        ' The first two SELECT values are constants: the segvia number, concatenated unquoted, and
        ' the machine name. Every inserted row is therefore tagged with this call's mode and
        ' station.
        strSQL = strSQL & " (SELECT " & segvia & ", """ & Trim(strNomeMaquina) & """, " & vbCrLf
        strSQL = strSQL & "f.numnf         , f.mesano        , f.anomes_fat, f.cfop          , f.codclas       , " & vbCrLf
        strSQL = strSQL & "f.zona          , f.livro         , f.conta         , u.rota          , u.pagto_governo , " & vbCrLf
        strSQL = strSQL & "f.cons_id            , f.unid_id           ,"
        strSQL = strSQL & "f.banco_fatur   , f.banident      , u.agenc         , u.cc            , " & vbCrLf
        ' When the invoice's consumer differs from the unit's consumer, the consumer name from
        ' consum is printed. Otherwise the unit's own name is used, and u.nome always fills
        ' RefCons.
        strSQL = strSQL & "IF(f.cons_id <> u.cons_id, c.nome, u.nome), u.nome          , " & vbCrLf
        ' Builds the address complement by appending ' QD- ', ' LT- ' and ' Nº- ' parts only when
        ' quadra, lote or numero are non-null and non-blank. For example, complement 'CASA',
        ' quadra '5', a blank lote and numero '10' give 'CASA QD- 5 Nº- 10'.
        strSQL = strSQL & "u.end           , CONCAT(IF(u.complement IS NULL,'', u.complement), IF(u.quadra IS NULL OR TRIM(u.quadra) = '','',concat(' QD- ',u.quadra)), if(u.lote IS null OR TRIM(u.lote) = '','',concat(' LT- ',u.lote)), if(u.numero IS null OR TRIM(u.numero) = '','',concat(' Nº- ',u.numero)))    , u.cep           , "
        ' A distrito of 'GERAL' prints the city alone. Any other distrito is shown as 'distrito -
        ' cidade'.
        strSQL = strSQL & " u.bairro,     if(u.distrito = 'GERAL',u.cidade,concat(u.distrito, ' - ' ,u.cidade))        , " & vbCrLf
        ' The RG line appends the issuing body and state, each after a space, and skips each part
        ' when it is NULL.
        strSQL = strSQL & "u.uf            , c.cgc      , u.insc          ,concat(u.rg, if(u.rg_orgao IS null,'',concat(' ',u.rg_orgao)),if(u.rg_uf   IS null,'',concat(' ',u.rg_uf)))        , " & vbCrLf
        strSQL = strSQL & "f.datavenc      , f.dataem        , f.dataapr       , f.dataproxleit  , f.dataleit      , f.dataleitant   , u.arredonda_temp," & vbCrLf
        ' The number of days between the previous and the current reading. It is also reused as
        ' the divisor in the two daily averages that follow.
        strSQL = strSQL & "datediff(f.dataleit,f.dataleitant) as diasconsumo, "
        ' Daily value: the sum of five items read from itensserv, divided by the day count. The
        ' day count is clamped to at least 1, so a zero or negative interval never divides by
        ' zero. For example, a sum of 300 over 30 days gives 10, and the same sum with both
        ' readings on one day gives 300.
        strSQL = strSQL & "((" & strBD_FatWin & ".buscavaloritem(f.itensserv,'030202009') + " & strBD_FatWin & ".buscavaloritem(f.itensserv,'0302990044') + " & strBD_FatWin & ".buscavaloritem(f.itensserv,'0302030014') + " & strBD_FatWin & ".buscavaloritem(f.itensserv,'0302020029') + " & strBD_FatWin & ".buscavaloritem(f.itensserv,'0302020030'))/ if(datediff(f.dataleit,f.dataleitant)<1,1,datediff(f.dataleit,f.dataleitant))) as vlrdiario, " & vbCrLf
        ' The "+0" forces a numeric result before the division. The divisor uses the same clamp as
        ' the daily value, so a 0-day interval divides by 1.
        strSQL = strSQL & "((" & strBD_FatWin & ".buscavaloritem(f.itensserv,'030201009')+0) / if(datediff(f.dataleit,f.dataleitant)<1,1,datediff(f.dataleit,f.dataleitant))) as mediaconsumodiario, "
        strSQL = strSQL & "f.num_med       , f.const_med     , f.fase          , f.ta            , " & vbCrLf
        strSQL = strSQL & "u.tensao        , f.codhash       , l.descricao     , " & vbCrLf
        strSQL = strSQL & "u.end_entrega   , if(isnull(u.compl_entrega),'',u.compl_entrega) , u.bai_entrega   , u.cid_entrega   , " & vbCrLf
        strSQL = strSQL & "u.cep_entrega   , u.uf_entrega    , u.num_entrega   , u.entrega       , f.valortot      , f.valorliq,  "
        ' The spouse name is filled only when the unit's conjuge_fatura flag is 1; otherwise an
        ' empty string is stored.
        strSQL = strSQL & "IF(u.conjuge_fatura = 1, c.nome_conjuge, '') , "
        ' The billed consumption is the sum of four itensserv items. The columns that follow each
        ' read one item through buscavaloritem, which takes the itensserv field and an item code.
        strSQL = strSQL & "(" & strBD_FatWin & ".buscavaloritem(f.itensserv,'030201009')+" & strBD_FatWin & ".buscavaloritem(f.itensserv,'030201019')+" & strBD_FatWin & ".buscavaloritem(f.itensserv,'030201029')+" & strBD_FatWin & ".buscavaloritem(f.itensserv,'030201039')) consfat,"
        strSQL = strSQL & "" & strBD_FatWin & ".buscavaloritem(f.itensserv,'030201008') conslido,"
        strSQL = strSQL & "" & strBD_FatWin & ".buscavaloritem(f.itensserv,'0302020998') consresiduo,"
        strSQL = strSQL & "" & strBD_FatWin & ".buscavaloritem(f.itensserv,'030202009') valorconsumo,"
        strSQL = strSQL & "" & strBD_FatWin & ".buscavaloritem(f.itensserv,'0302990040') leituraant,"
        strSQL = strSQL & "" & strBD_FatWin & ".buscavaloritem(f.itensserv,'0302990039') leit,"
        strSQL = strSQL & "" & strBD_FatWin & ".buscavaloritem(f.itensserv,'0302010046') leitura_kvarh_anterior,"
        strSQL = strSQL & "" & strBD_FatWin & ".buscavaloritem(f.itensserv,'0302010045') leitura_kvarh_atual,"
        strSQL = strSQL & "" & strBD_FatWin & ".buscavaloritem(f.itensserv,'0302010047') consumo_kvarh,"
        strSQL = strSQL & "" & strBD_FatWin & ".buscavaloritem(f.itensserv,'0302030099') fp,"
        ' The ocorrencia column comes from buscarefitem, not buscavaloritem, so it holds the
        ' item's reference and not its value.
        strSQL = strSQL & "" & strBD_FatWin & ".buscarefitem(f.itensserv,'90410000') as ocorrencia, "
        ' The two generation flags are added together, so the column is non-zero when either flag
        ' is set. Two set flags give 2, not 1.
        strSQL = strSQL & "(f.micro_geracao+f.micro_geracao_distribuida),"
        strSQL = strSQL & "" & strBD_FatWin & ".buscavaloritem(f.itensserv,'0302990050') leit_reverso_anter,"
        strSQL = strSQL & "" & strBD_FatWin & ".buscavaloritem(f.itensserv,'0302990049') leit_reverso_atual,"
        strSQL = strSQL & "" & strBD_FatWin & ".buscavaloritem(f.itensserv,'0302020996') kwh_reverso_lid,"
        strSQL = strSQL & "" & strBD_FatWin & ".buscavaloritem(f.itensserv,'0302020995') kwh_reverso_fat,"
        strSQL = strSQL & "" & strBD_FatWin & ".buscavaloritem(f.itensserv,'0302020997') kwh_reverso_res,"
        strSQL = strSQL & "f.irrigacao_aquicultura,"
        strSQL = strSQL & "" & strBD_FatWin & ".buscavaloritem(f.itensserv,'0302990052') leit_irrigante_anterior,"
        strSQL = strSQL & "" & strBD_FatWin & ".buscavaloritem(f.itensserv,'0302990051') leit_irrigante_atual,"
        strSQL = strSQL & "" & strBD_FatWin & ".buscavaloritem(f.itensserv,'0302990053') kwh_irrigante_lido,"
        strSQL = strSQL & "" & strBD_FatWin & ".buscavaloritem(f.itensserv,'0302990054') kwh_irrigante_faturado,"
        strSQL = strSQL & "" & strBD_FatWin & ".buscavaloritem(f.itensserv,'0302990055') kwh_irrigante_res,"
        strSQL = strSQL & "" & strBD_FatWin & ".buscavaloritem(f.itensserv,'0302010044') consumoreservado,"
        strSQL = strSQL & "" & strBD_FatWin & ".buscavaloritem(f.itensserv,'0302040019') LeitReservadoAtu,"
        strSQL = strSQL & "" & strBD_FatWin & ".buscavaloritem(f.itensserv,'0302040020') LeitReservadoAnt ,"
        strSQL = strSQL & "" & strBD_FatWin & ".buscavaloritem(f.itensserv,'0302990044') vlrconsumoreservado ,"
        strSQL = strSQL & "f.tarifa_branca,"
        strSQL = strSQL & "" & strBD_FatWin & ".buscavaloritem(f.itensserv,'0302990061') leitura_anter_ponta,"
        strSQL = strSQL & "" & strBD_FatWin & ".buscavaloritem(f.itensserv,'0302990062') leitura_atual_ponta,"
        strSQL = strSQL & "" & strBD_FatWin & ".buscavaloritem(f.itensserv,'0302990063') leitura_anter_inter,"
        strSQL = strSQL & "" & strBD_FatWin & ".buscavaloritem(f.itensserv,'0302990064') leitura_atual_inter,"
        strSQL = strSQL & "" & strBD_FatWin & ".buscavaloritem(f.itensserv,'0302990065') leitura_anter_forap,"
        strSQL = strSQL & "" & strBD_FatWin & ".buscavaloritem(f.itensserv,'0302990066') leitura_atual_forap,"
        strSQL = strSQL & "" & strBD_FatWin & ".buscavaloritem(f.itensserv,'0302990067') residuo_ponta,"
        strSQL = strSQL & "" & strBD_FatWin & ".buscavaloritem(f.itensserv,'0302990068') residuo_inter,"
        strSQL = strSQL & "" & strBD_FatWin & ".buscavaloritem(f.itensserv,'0302990069') residuo_forap,"
        strSQL = strSQL & "" & strBD_FatWin & ".buscavaloritem(f.itensserv,'0302010190') consumo_ponta,"
        strSQL = strSQL & "" & strBD_FatWin & ".buscavaloritem(f.itensserv,'0302010290') consumo_inter,"
        strSQL = strSQL & "" & strBD_FatWin & ".buscavaloritem(f.itensserv,'0302010390') consumo_forap,"

        strSQL = strSQL & "" & strBD_FatWin & ".buscavaloritem(f.itensserv,'0302030001') baseicms,"
        strSQL = strSQL & "" & strBD_FatWin & ".buscavaloritem(f.itensserv,'0302030002') aliqicms,"
        strSQL = strSQL & "" & strBD_FatWin & ".buscavaloritem(f.itensserv,'0302030009') icms,"

        strSQL = strSQL & "" & strBD_FatWin & ".buscavaloritem(f.itensserv,'0302030003') baseicms1,"
        strSQL = strSQL & "" & strBD_FatWin & ".buscavaloritem(f.itensserv,'0302030013') aliqicms1,"
        strSQL = strSQL & "" & strBD_FatWin & ".buscavaloritem(f.itensserv,'0302030010') vlricms1,"

        strSQL = strSQL & "" & strBD_FatWin & ".buscavaloritem(f.itensserv,'0302020033') basepis,"
        strSQL = strSQL & "" & strBD_FatWin & ".buscavaloritem(f.itensserv,'0302990303') aliqpis,"
        strSQL = strSQL & "" & strBD_FatWin & ".buscavaloritem(f.itensserv,'0302020029') pis," & vbCrLf

        strSQL = strSQL & "" & strBD_FatWin & ".buscavaloritem(f.itensserv,'0302020034') basecofins,"
        strSQL = strSQL & "" & strBD_FatWin & ".buscavaloritem(f.itensserv,'0302990304') aliqcofins,"
        strSQL = strSQL & "" & strBD_FatWin & ".buscavaloritem(f.itensserv,'0302020030') cofins,"

        ' Sums four itensserv items into a single figure, which the INSERT stores in vlrconsutrib
        ' by position, whatever alias it carries here.
        strSQL = strSQL & "(" & strBD_FatWin & ".buscavaloritem(f.itensserv,'0302030009') +" & strBD_FatWin & ".buscavaloritem(f.itensserv,'0302020029') +" & strBD_FatWin & ".buscavaloritem(f.itensserv,'0302020030') + " & strBD_FatWin & ".buscavaloritem(f.itensserv,'030202009')) totnftrib, " & vbCrLf

        strSQL = strSQL & "" & strBD_FatWin & ".buscavaloritem(f.itensserv,'0302030015') baseicmstotal," & vbCrLf
        strSQL = strSQL & "" & strBD_FatWin & ".buscavaloritem(f.itensserv,'0302030014') vlricmstotal," & vbCrLf

        ' Each meta column is either read from itensserv or replaced by a literal 0 under the same
        ' flag. Both forms yield exactly one value, so the positional match with the INSERT list
        ' holds either way.
        If strCalculaDecFec = "S" Then
            strSQL = strSQL & "" & strBD_FatWin & ".buscavaloritem(f.itensserv,'0302080101') dec_meta," & vbCrLf
        Else
            strSQL = strSQL & "0 dec_meta," & vbCrLf
        End If

        strSQL = strSQL & "" & strBD_FatWin & ".buscavaloritem(f.itensserv,'0302080001') dec_rea,"
        If strCalculaDecFec = "S" Then
            strSQL = strSQL & "" & strBD_FatWin & ".buscavaloritem(f.itensserv,'0302080102') fec_meta,"
        Else
            strSQL = strSQL & "0 fec_meta,"
        End If

        strSQL = strSQL & "" & strBD_FatWin & ".buscavaloritem(f.itensserv,'0302080002') fec_rea,"

        If strCalculaDecFec = "S" Then
            strSQL = strSQL & "" & strBD_FatWin & ".buscavaloritem(f.itensserv,'0302080103') dic_meta," & vbCrLf
        Else
            strSQL = strSQL & "0 dic_meta," & vbCrLf
        End If

        strSQL = strSQL & "" & strBD_FatWin & ".buscavaloritem(f.itensserv,'0302080003') dic_rea,"

        If strCalculaDecFec = "S" Then
            strSQL = strSQL & "" & strBD_FatWin & ".buscavaloritem(f.itensserv,'0302080104') fic_meta,"
        Else
            strSQL = strSQL & "0 fic_meta,"
        End If

        strSQL = strSQL & "" & strBD_FatWin & ".buscavaloritem(f.itensserv,'0302080004') fic_rea,"

        strSQL = strSQL & "" & strBD_FatWin & ".buscavaloritem(f.itensserv,'0302080005') dmic, "

        If strCalculaDecFec = "S" Then
            strSQL = strSQL & "" & strBD_FatWin & ".buscavaloritem(f.itensserv,'0302080105') dmicM, "
        Else
            strSQL = strSQL & "0 dmicM, "
        End If

        ' The indicator reference is read with buscarefitem and is not controlled by the
        ' configuration flag, unlike the meta columns.
        strSQL = strSQL & "" & strBD_FatWin & ".buscarefitem(f.itensserv,'0302080099') refindicador, " & vbCrLf

        strSQL = strSQL & "" & strBD_FatWin & ".buscavaloritem(f.itensserv,'9090000004') ret_irpj,  "
        strSQL = strSQL & "" & strBD_FatWin & ".buscavaloritem(f.itensserv,'9090000001') ret_pis,  "
        strSQL = strSQL & "" & strBD_FatWin & ".buscavaloritem(f.itensserv,'9090000003') ret_pis,  "
        strSQL = strSQL & "" & strBD_FatWin & ".buscavaloritem(f.itensserv,'9090000002') ret_cofins,  "

        ' The seven comp_* columns are always written as literal zeros. The aliases here have no
        ' effect on where the values land.
        strSQL = strSQL & "0 comp_energia, " & vbCrLf
        strSQL = strSQL & "0 comp_transmissao, " & vbCrLf
        strSQL = strSQL & "0 comp_distribuicao, " & vbCrLf
        strSQL = strSQL & "0 comp_encargos_setoriais, " & vbCrLf
        strSQL = strSQL & "0 comp_encargos_perdas, " & vbCrLf
        strSQL = strSQL & "0 comp_tributos, " & vbCrLf
        strSQL = strSQL & "0 comp_outros, " & vbCrLf

        ' Correlated lookup of the conjunto name by the unit's circuito. The subquery must return
        ' at most one row; if none matches, the column receives NULL.
        strSQL = strSQL & "(SELECT nome FROM " & strBD_FatWin & ".conjunto WHERE conjunto.id_conjunto = u.circuito) as conjunto, "
        strSQL = strSQL & " CONCAT("
        ' The NSU is printed only when it is positive. It is left-padded to ten digits with zeros,
        ' so 42 becomes '0000000042', and a line break follows it.
        strSQL = strSQL & " IF(f.nsu>0, CONCAT('NSU: ', RIGHT(CONCAT('0000000000', f.nsu),10), '" & vbCrLf & "'),''), "
        ' The bandeira label maps idtipo_bandeira 1 to Vermelha and 2 to Amarela. Every other
        ' value, including NULL, shows Verde. The label is preceded by the escaped mesano passed
        ' in.
        strSQL = strSQL & " CONCAT(' - Bandeira( " & EscaparTextoSql(strMesAno) & " ) ', IF(`f`.`idtipo_bandeira` = 1,'Vermelha',IF(`f`.`idtipo_bandeira` = 2,'Amarela','Verde'))), " & vbCrLf & " "
        ' The segvia banner chosen at the start is embedded as a literal and is not escaped. It is
        ' one of the three fixed strings set above.
        strSQL = strSQL & "'" & strSegVia & "' "

        ' The configured message is appended after a line break only when it is not blank. Without
        ' it, the CONCAT ends at the banner, which keeps the statement valid either way.
        If Trim(strMensagemFatura) <> "" Then
            strSQL = strSQL & ",CONCAT('" & vbCrLf & "','" & EscaparTextoSql(strMensagemFatura) & "')"
        End If

        strSQL = strSQL & ") nsu "
        strSQL = strSQL & ", f.itensimp "
        strSQL = strSQL & ", codbarra, dvcodbarra,f.idtipo_bandeira,f.mensagem_bandeira,u.final "
        ' Old-style comma joins: the WHERE clause that follows supplies all join conditions. A
        ' unit without a matching consum or classe row drops the invoice from the insert entirely.
        strSQL = strSQL & " FROM  " & strBD_FatWin & "." & strTab & " f,  " & strBD_FatWin & ".consum c,  " & strBD_FatWin & ".unidb u, " & strBD_FatWin & ".classe l "
        strSQL = strSQL & " WHERE f.zona = u.zona "
        strSQL = strSQL & "   AND f.livro = u.livro "
        strSQL = strSQL & "   AND f.conta = u.conta"
        strSQL = strSQL & "   AND l.codigo = f.codclas"
        strSQL = strSQL & "   AND c.consreg = f.cons_id "
        ' In a single-invoice run, numnf is stripped of dots and converted with Val, so "1.234"
        ' becomes 1234 and is compared as a number. Non-numeric text converts to 0.
        If segvia >= 1 Then
            strCriterioNF = " AND f.mesano = '" & EscaparTextoSql(mesano) & "' "
            strCriterioNF = strCriterioNF & " AND f.numnf = " & Val(numnf.Replace(".", ""))
        Else
            strCriterioNF = ""
        End If
        ' The closing parenthesis ends the parenthesised SELECT of the INSERT. pCriterio is placed
        ' right before it, so it can only add WHERE conditions.
        strSQL = strSQL & strCriterioNF & pCriterio & ")"
        Call Executar(strSQL, True, True, 0)

        '==== Agrupar

        strSQL = ""
        ' Rereads the rows just inserted for this station, so the history procedure runs once for
        ' each invoice actually selected.
        strSQL = strSQL & "SELECT numnf, zona, livro, conta, ta, codclas, mesano "
        strSQL = strSQL & ",cons_id            , unid_id           "
        strSQL = strSQL & "FROM " & strBD_FatWin & ".temp_fatura WHERE nomemaquina = '" & Trim(strNomeMaquina) & "';"
        If Consultar(strSQL, rs, True, True) Then
            If rs.RecordCount > 0 Then
                Do While Not rs.EOF
                    strSQL = ""
                    ' mesano is rearranged as its last four characters followed by its first two,
                    ' so a value shaped 'MM/YYYY' becomes the number YYYYMM. Any other shape gives
                    ' a wrong number or a conversion error in CLng. The procedure runs before the
                    ' statistics UPDATEs below, which join temp_hist_fatura_b.
                    strSQL = "CALL " & strBD_FatWin & ".CriaHistFaturaNFgrupoBNovo('" & rs.Fields("numnf").Value & "','" & rs.Fields("zona").Value & "', '" & rs.Fields("livro").Value & "', '" & rs.Fields("conta").Value & "','" & strTab & "'," & CLng(Right(rs.Fields("mesano").Value, 4) & Left(rs.Fields("mesano").Value, 2)) & ",'" & rs.Fields("cons_id").Value & "','" & rs.Fields("unid_id").Value & "');"
                    Call Executar(strSQL, True, True, 0)
                    rs.MoveNext()
                Loop
            End If
        End If
        rs.Close()

        strSQLhi = ""
        ' maiorconsumo is the largest of history slots pconsp2 to pconsp13 and the current billed
        ' consumption. For example, history peaking at 150 with a current 180 gives 180. MySQL
        ' GREATEST returns NULL if any argument is NULL.
        strSQLhi = strSQLhi & "UPDATE " & strBD_FatWin & ".temp_fatura, " & strBD_FatWin & ".temp_hist_fatura_b " & vbCrLf
        strSQLhi = strSQLhi & "   SET temp_fatura.maiorconsumo = GREATEST(temp_hist_fatura_b.pconsp2, " & vbCrLf
        strSQLhi = strSQLhi & "                                           temp_hist_fatura_b.pconsp3, " & vbCrLf
        strSQLhi = strSQLhi & "                                           temp_hist_fatura_b.pconsp4, " & vbCrLf
        strSQLhi = strSQLhi & "                                           temp_hist_fatura_b.pconsp5, " & vbCrLf
        strSQLhi = strSQLhi & "                                           temp_hist_fatura_b.pconsp6, " & vbCrLf
        strSQLhi = strSQLhi & "                                           temp_hist_fatura_b.pconsp7, " & vbCrLf
        strSQLhi = strSQLhi & "                                           temp_hist_fatura_b.pconsp8, " & vbCrLf
        strSQLhi = strSQLhi & "                                           temp_hist_fatura_b.pconsp9, " & vbCrLf
        strSQLhi = strSQLhi & "                                           temp_hist_fatura_b.pconsp10, " & vbCrLf
        strSQLhi = strSQLhi & "                                           temp_hist_fatura_b.pconsp11, " & vbCrLf
        strSQLhi = strSQLhi & "                                           temp_hist_fatura_b.pconsp12, " & vbCrLf
        strSQLhi = strSQLhi & "                                           temp_hist_fatura_b.pconsp13, " & vbCrLf
        strSQLhi = strSQLhi & "                                           temp_fatura.consfaturado) " & vbCrLf
        strSQLhi = strSQLhi & " WHERE temp_hist_fatura_b.zona = temp_fatura.zona " & vbCrLf
        strSQLhi = strSQLhi & "   AND temp_hist_fatura_b.livro = temp_fatura.livro " & vbCrLf
        strSQLhi = strSQLhi & "   AND temp_hist_fatura_b.conta = temp_fatura.conta " & vbCrLf
        strSQLhi = strSQLhi & "   AND temp_fatura.nomemaquina = '" & Trim(strNomeMaquina) & "';"

        Call Executar(strSQLhi, True, True, 0)

        strSQLhi = ""
        strSQLhi = strSQLhi & "UPDATE " & strBD_FatWin & ".temp_fatura " & vbCrLf
        ' The month of the highest consumption is looked up from the value just stored. This
        ' UPDATE must therefore stay after the one that computes maiorconsumo.
        strSQLhi = strSQLhi & "   SET temp_fatura.mesmaiorconsumo = " & strBD_FatWin & ".getmesconsumo(temp_fatura.zona, " & vbCrLf
        strSQLhi = strSQLhi & "                                                   temp_fatura.livro, " & vbCrLf
        strSQLhi = strSQLhi & "                                                   temp_fatura.conta, " & vbCrLf
        strSQLhi = strSQLhi & "                                                   temp_fatura.maiorconsumo) " & vbCrLf
        strSQLhi = strSQLhi & " WHERE nomemaquina = '" & Trim(strNomeMaquina) & "';"
        Call Executar(strSQLhi, True, True, 0)

        strSQLhi = ""
        strSQLhi = strSQLhi & "UPDATE " & strBD_FatWin & ".temp_fatura, " & strBD_FatWin & ".temp_hist_fatura_b " & vbCrLf
        ' Mirrors the maximum with LEAST over the same thirteen values. The same NULL rule of
        ' MySQL applies.
        strSQLhi = strSQLhi & "   SET temp_fatura.menorconsumo = LEAST(temp_hist_fatura_b.pconsp2, " & vbCrLf
        strSQLhi = strSQLhi & "                                           temp_hist_fatura_b.pconsp3, " & vbCrLf
        strSQLhi = strSQLhi & "                                           temp_hist_fatura_b.pconsp4, " & vbCrLf
        strSQLhi = strSQLhi & "                                           temp_hist_fatura_b.pconsp5, " & vbCrLf
        strSQLhi = strSQLhi & "                                           temp_hist_fatura_b.pconsp6, " & vbCrLf
        strSQLhi = strSQLhi & "                                           temp_hist_fatura_b.pconsp7, " & vbCrLf
        strSQLhi = strSQLhi & "                                           temp_hist_fatura_b.pconsp8, " & vbCrLf
        strSQLhi = strSQLhi & "                                           temp_hist_fatura_b.pconsp9, " & vbCrLf
        strSQLhi = strSQLhi & "                                           temp_hist_fatura_b.pconsp10, " & vbCrLf
        strSQLhi = strSQLhi & "                                           temp_hist_fatura_b.pconsp11, " & vbCrLf
        strSQLhi = strSQLhi & "                                           temp_hist_fatura_b.pconsp12, " & vbCrLf
        strSQLhi = strSQLhi & "                                           temp_hist_fatura_b.pconsp13, " & vbCrLf
        strSQLhi = strSQLhi & "                                           temp_fatura.consfaturado) " & vbCrLf
        strSQLhi = strSQLhi & " WHERE temp_hist_fatura_b.zona = temp_fatura.zona " & vbCrLf
        strSQLhi = strSQLhi & "   AND temp_hist_fatura_b.livro = temp_fatura.livro " & vbCrLf
        strSQLhi = strSQLhi & "   AND temp_hist_fatura_b.conta = temp_fatura.conta " & vbCrLf
        strSQLhi = strSQLhi & "   AND temp_fatura.nomemaquina = '" & Trim(strNomeMaquina) & "';"

        Call Executar(strSQLhi, True, True, 0)

        strSQLhi = ""
        strSQLhi = strSQLhi & "UPDATE " & strBD_FatWin & ".temp_fatura " & vbCrLf
        ' Depends on menorconsumo from the previous statement, so the two must keep this order.
        strSQLhi = strSQLhi & "   SET temp_fatura.mesmenorconsumo = " & strBD_FatWin & ".getmesconsumo(temp_fatura.zona, " & vbCrLf
        strSQLhi = strSQLhi & "                                                   temp_fatura.livro, " & vbCrLf
        strSQLhi = strSQLhi & "                                                   temp_fatura.conta, " & vbCrLf
        strSQLhi = strSQLhi & "                                                   temp_fatura.menorconsumo) " & vbCrLf
        strSQLhi = strSQLhi & " WHERE nomemaquina = '" & Trim(strNomeMaquina) & "';"
        Call Executar(strSQLhi, True, True, 0)

        strSQLhi = ""
        strSQLhi = strSQLhi & "UPDATE " & strBD_FatWin & ".temp_fatura, " & strBD_FatWin & ".temp_hist_fatura_b " & vbCrLf
        ' The simple average of the three slots pconsp2, pconsp3 and pconsp4. For example, 100,
        ' 110 and 120 give 110. Slots pconsp5 and later are not used.
        strSQLhi = strSQLhi & "   SET temp_fatura.mediaconsumo3meses = (temp_hist_fatura_b.pconsp2 + temp_hist_fatura_b.pconsp3 + temp_hist_fatura_b.pconsp4)/3 " & vbCrLf
        strSQLhi = strSQLhi & "WHERE temp_hist_fatura_b.zona = temp_fatura.zona " & vbCrLf
        strSQLhi = strSQLhi & "  AND temp_hist_fatura_b.livro = temp_fatura.livro " & vbCrLf
        strSQLhi = strSQLhi & "  AND temp_hist_fatura_b.conta = temp_fatura.conta " & vbCrLf
        strSQLhi = strSQLhi & "  AND temp_fatura.nomemaquina = '" & Trim(strNomeMaquina) & "';"

        Call Executar(strSQLhi, True, True, 0)

        If gstrEmpresa_Sigla = "SELRITRA" Then
            If segvia >= 1 Then
                strMesAno = mesano
            End If
        End If
        ' The four listed company codes take pending debts from the thirteen
        ' valor/datapag/mesano/datavct slots of temp_hist_fatura_b. Every other company uses the
        ' twelve slots 0 to 11 of consumos. Each pass runs one UPDATE per slot, adding that slot's
        ' value to valorpend and 1 to totalpend on top of whatever the row already holds.
        If gstrEmpresa_Sigla = "SELRITRA" Or gstrEmpresa_Sigla = "MIDARIA" _
            Or gstrEmpresa_Sigla = "BELVARIA" Or gstrEmpresa_Sigla = "PELTANIX" Then
            ' Reprint rule for these companies: a slot counts when datapag is the zero date and
            ' datavct is on or before today. A slot of the invoice's own month counts only if the
            ' invoice itself is already past due. With unpaid slots of 50 and 70, valorpend grows
            ' by 120 and totalpend by 2.
            If segvia >= 1 Then
                lngContador = 1
                Do While lngContador <= 13
                    strSQLhi = ""
                    strSQLhi = strSQLhi & "UPDATE " & strBD_FatWin & ".temp_fatura, " & strBD_FatWin & ".temp_hist_fatura_b SET " & vbCrLf
                    strSQLhi = strSQLhi & "       temp_fatura.valorpend = temp_fatura.valorpend + temp_hist_fatura_b.valor" & lngContador & ", " & vbCrLf
                    strSQLhi = strSQLhi & "       temp_fatura.totalpend = temp_fatura.totalpend + 1 " & vbCrLf
                    strSQLhi = strSQLhi & " WHERE temp_hist_fatura_b.datapag" & lngContador & " = '0000-00-00'" & vbCrLf
                    strSQLhi = strSQLhi & "   AND temp_hist_fatura_b.mesano" & lngContador & " IS NOT NULL " & vbCrLf
                    ' This OR allows the printed month itself to count as pending once its due
                    ' date has passed, which the non-reprint branch never does.
                    strSQLhi = strSQLhi & "   AND (temp_fatura.mesano <> temp_hist_fatura_b.mesano" & lngContador & " OR "
                    strSQLhi = strSQLhi & "        (temp_fatura.mesano = temp_hist_fatura_b.mesano" & lngContador & " AND "
                    strSQLhi = strSQLhi & "         temp_fatura.datavenc < '" & Format(sdtpDataHoraAtual, "yyyy-MM-dd") & "')) " & vbCrLf
                    strSQLhi = strSQLhi & "   AND temp_hist_fatura_b.datavct" & lngContador & " <= '" & Format(sdtpDataHoraAtual, "yyyy-MM-dd") & "' " & vbCrLf
                    strSQLhi = strSQLhi & "   AND temp_fatura.zona = temp_hist_fatura_b.zona " & vbCrLf
                    strSQLhi = strSQLhi & "   AND temp_fatura.livro = temp_hist_fatura_b.livro " & vbCrLf
                    strSQLhi = strSQLhi & "   AND temp_fatura.conta = temp_hist_fatura_b.conta " & vbCrLf
                    strSQLhi = strSQLhi & "   AND temp_fatura.nomemaquina = '" & Trim(strNomeMaquina) & "';" & vbCrLf
                    Call Executar(strSQLhi, True, True, 0)
                    lngContador = lngContador + 1
                Loop
            Else
                ' First-print rule: a slot counts when it is unpaid (NULL or zero date), strictly
                ' overdue, of a month other than the invoice's own, and has a non-empty mesano.
                lngContador = 1
                Do While lngContador <= 13
                    strSQLhi = ""
                    strSQLhi = strSQLhi & "UPDATE " & strBD_FatWin & ".temp_fatura, " & strBD_FatWin & ".temp_hist_fatura_b SET "
                    strSQLhi = strSQLhi & "       temp_fatura.valorpend = temp_fatura.valorpend + temp_hist_fatura_b.valor" & lngContador & ", "
                    strSQLhi = strSQLhi & "       temp_fatura.totalpend = temp_fatura.totalpend + 1 "
                    strSQLhi = strSQLhi & " WHERE (temp_hist_fatura_b.datapag" & lngContador & " IS NULL or temp_hist_fatura_b.datapag" & lngContador & " = '0000-00-00') "
                    strSQLhi = strSQLhi & "   AND temp_hist_fatura_b.mesano" & lngContador & " IS NOT NULL "
                    strSQLhi = strSQLhi & "   AND temp_hist_fatura_b.datavct" & lngContador & " < '" & Format(sdtpDataHoraAtual, "yyyy-MM-dd") & "' " & vbCrLf
                    strSQLhi = strSQLhi & "   AND temp_fatura.mesano <> temp_hist_fatura_b.mesano" & lngContador & ""
                    ' The doubled quotes produce "" in the SQL, an empty string literal under
                    ' MySQL's default quoting, which excludes slots whose mesano is blank.
                    strSQLhi = strSQLhi & "   AND temp_hist_fatura_b.mesano" & lngContador & " <> """" "
                    strSQLhi = strSQLhi & "   AND temp_fatura.zona = temp_hist_fatura_b.zona "
                    strSQLhi = strSQLhi & "   AND temp_fatura.livro = temp_hist_fatura_b.livro "
                    strSQLhi = strSQLhi & "   AND temp_fatura.conta = temp_hist_fatura_b.conta "
                    strSQLhi = strSQLhi & "   AND temp_fatura.nomemaquina = '" & Trim(strNomeMaquina) & "';"
                    Call Executar(strSQLhi, True, True, 0)
                    lngContador = lngContador + 1
                Loop
            End If
        Else
            ' Reprint rule for other companies: a consumos slot counts only when nf has an invoice
            ' for that slot's month on the same unit with the same total, not flagged 'C', and due
            ' before today.
            If segvia >= 1 Then
                lngContador = 0
                Do While lngContador <= 11
                    strSQLhi = ""
                    strSQLhi = strSQLhi & "UPDATE " & strBD_FatWin & ".temp_fatura, " & strBD_FatWin & ".consumos, " & strBD_FatWin & ".nf SET "
                    strSQLhi = strSQLhi & "       temp_fatura.valorpend = temp_fatura.valorpend + consumos.valor" & lngContador & ", "
                    strSQLhi = strSQLhi & "       temp_fatura.totalpend = temp_fatura.totalpend + 1 "
                    strSQLhi = strSQLhi & " WHERE (consumos.datapag" & lngContador & " IS NULL or consumos.datapag" & lngContador & " = '0000-00-00')"
                    strSQLhi = strSQLhi & "   AND consumos.mesano" & lngContador & " IS NOT NULL "
                    strSQLhi = strSQLhi & "   AND temp_fatura.zona = consumos.zona "
                    strSQLhi = strSQLhi & "   AND temp_fatura.livro = consumos.livro "
                    strSQLhi = strSQLhi & "   AND temp_fatura.conta = consumos.conta "
                    strSQLhi = strSQLhi & "   AND nf.mesano = consumos.mesano" & lngContador & ""
                    strSQLhi = strSQLhi & "   AND nf.zona = consumos.zona "
                    strSQLhi = strSQLhi & "   AND nf.livro = consumos.livro "
                    strSQLhi = strSQLhi & "   AND nf.conta = consumos.conta "
                    ' Matching nf.valortot to the slot value ties the pending amount to a specific
                    ' issued invoice. A slot whose value differs from every invoice of that month
                    ' is not counted.
                    strSQLhi = strSQLhi & "   AND nf.valortot = consumos.valor" & lngContador & " "
                    strSQLhi = strSQLhi & "   AND IFNULL(nf.flgst,'') <> 'C' "
                    strSQLhi = strSQLhi & "   AND nf.datavenc < '" & Format(sdtpDataHoraAtual, "yyyy-MM-dd") & "' "
                    strSQLhi = strSQLhi & "   AND temp_fatura.nomemaquina = '" & Trim(strNomeMaquina) & "';"
                    Call Executar(strSQLhi, True, True, 0)
                    lngContador = lngContador + 1
                Loop
            Else
                ' First-print rule for other companies: every consumos slot with no payment date
                ' and a non-null mesano counts. Neither the due date nor nf is checked.
                lngContador = 0
                Do While lngContador <= 11
                    strSQLhi = "UPDATE " & strBD_FatWin & ".temp_fatura, " & strBD_FatWin & ".consumos SET "
                    strSQLhi = strSQLhi & "temp_fatura.valorpend = temp_fatura.valorpend + consumos.valor" & lngContador & ", "
                    strSQLhi = strSQLhi & "temp_fatura.totalpend = temp_fatura.totalpend + 1 "
                    strSQLhi = strSQLhi & "WHERE (consumos.datapag" & lngContador & " IS NULL or consumos.datapag" & lngContador & " = '0000-00-00')  "
                    strSQLhi = strSQLhi & " AND consumos.mesano" & lngContador & " IS NOT NULL  "
                    strSQLhi = strSQLhi & " AND temp_fatura.zona = consumos.zona  "
                    strSQLhi = strSQLhi & " AND temp_fatura.livro = consumos.livro  "
                    strSQLhi = strSQLhi & " AND temp_fatura.conta = consumos.conta"
                    strSQLhi = strSQLhi & " AND temp_fatura.nomemaquina = '" & Trim(strNomeMaquina) & "';"
                    Call Executar(strSQLhi, True, True, 0)
                    lngContador = lngContador + 1
                Loop
            End If
        End If

        ' Runs only when the setting equals 2, and before temp_fatura is read back for the report.
        If LeConfig("GRUPOBFATURASPORFOLHA") = 2 Then AjustaOrdem()

        strSQL = ""
        ' The report's main data is this station's rows only. TRIM on both sides matches names
        ' stored with surrounding spaces.
        strSQL = "SELECT * FROM " & strBD_FatWin & ".temp_fatura WHERE TRIM(temp_fatura.nomemaquina) = '" & Trim(strNomeMaquina) & "' "
        If Consultar(strSQL, rs, True, True) Then
            If rs.RecordCount > 0 Then
                ' The history subreport is fed from temp_hist_fatura_b. The report is built only
                ' when both queries succeed and return rows; otherwise nothing is shown.
                strSQLhi = "SELECT * FROM " & strBD_FatWin & ".temp_hist_fatura_b "
                If Consultar(strSQLhi, rsHi, True, True) Then
                    If rsHi.RecordCount > 0 Then
                        Try
                            ' The layout file is chosen by company id, and aintBarras 1 selects
                            ' the _Barras variant of each layout. All ids not listed share the
                            ' last pair of files.
                            Select Case intIdEmpresa
                                Case 201
                                    If aintBarras = 1 Then
                                        rptFatura.Load(My.Application.Info.DirectoryPath & "\rel\FaturaNORSAVELGrupoBvelha_Barras.rpt")
                                    Else
                                        rptFatura.Load(My.Application.Info.DirectoryPath & "\rel\FaturaNORSAVELGrupoBvelha.rpt")
                                    End If
                                Case 311
                                    If aintBarras = 1 Then
                                        rptFatura.Load(My.Application.Info.DirectoryPath & "\rel\FaturaPeltanixGrupoB_Barras.rpt")
                                    Else
                                        rptFatura.Load(My.Application.Info.DirectoryPath & "\rel\FaturaPeltanixGrupoB.rpt")
                                    End If
                                Case Else
                                    If aintBarras = 1 Then
                                        rptFatura.Load(My.Application.Info.DirectoryPath & "\rel\FaturaSelritraGrupoBvelha_Barras.rpt")
                                    Else
                                        rptFatura.Load(My.Application.Info.DirectoryPath & "\rel\FaturaSelritraGrupoBvelha.rpt")
                                    End If
                            End Select
                        Catch ex As Exception
                            ' If the file cannot be loaded, the document is disposed and the sub
                            ' returns. This station's temp rows stay in place until the next call
                            ' deletes them.
                            MsgBox("Não foi possível localizar o arquivo rpt!", MsgBoxStyle.Critical)
                            rptFatura.Dispose()
                            Exit Sub
                        End Try
                        ' The recordset is bound to the report directly. Its current position is
                        ' still the first row here, which the spouse lookups below read.
                        rptFatura.SetDataSource(rs)

                        If aintBarras >= 0 Then
                            ' The spouse parameters are resolved from the first row's mesano and
                            ' numnf only. In a batch run every page therefore receives the first
                            ' invoice's spouse values.
                            lngCons = GetValorCampoTabela("cons_id", strBD_FatWin & ".nf", "mesano = '" & EscaparTextoSql(rs.Fields("mesano").Value) & "'  AND numnf = " & rs.Fields("numnf").Value & " ", 0, True)
                            ' The spouse name comes from the consumidor table through
                            ' consreg_fatwin, which holds the cons_id found in nf.
                            strPacRev = GetValorCampoTabela("conjuge", "consumidor", "consreg_fatwin=" & lngCons, "", True)
                            Dim vUnid As Long, vContaConjFat As Integer
                            vUnid = GetValorCampoTabela("unid_id", strBD_FatWin & ".nf", "mesano = '" & EscaparTextoSql(rs.Fields("mesano").Value) & "'  AND numnf = " & rs.Fields("numnf").Value & " ", 0, True)
                            vContaConjFat = GetValorCampoTabela("conjuge_fatura", "uc", "unid_id_fatwin =" & vUnid, 0, True)
                            ' A conjuge_fatura of 0 on the unit blanks the spouse name. Both
                            ' parameters are still set, so the report always receives values for
                            ' them.
                            If vContaConjFat = 0 Then
                                strPacRev = ""
                            End If
                            ' The history subreport is bound only inside this branch. A negative
                            ' aintBarras leaves it and both parameters unset.
                            rptFatura.Subreports("repHistorico").SetDataSource(rsHi)
                            rptFatura.SetParameterValue("pConjuge", strPacRev)
                            rptFatura.SetParameterValue("pConjuge_fatura", vContaConjFat)
                        End If

                        frmRel = New frmRelatorio
                        ' The title shows numnf without dots, formatted with a zero pattern as
                        ' long as the original text, dots included.
                        frmRel.Text = "Impressão Fatura " & Format(numnf.Replace(".", ""), StrDup(numnf.Length, "0"))
                        frmRel.cryRpt = rptFatura
                        ' The form is shown modeless, owned by the calling form. The report
                        ' document is handed to it and is not disposed here.
                        frmRel.Show(pFormOrigem)
                    End If
                End If
            End If
        End If

        ' The document is disposed only when no viewer form received it, which covers the runs
        ' where no rows or no history were found.
        If frmRel Is Nothing Then rptFatura.Dispose()

    End Sub

End Module
