Option Strict Off
Option Explicit On


Imports System
Imports ADODB
Imports Microsoft.VisualBasic
Imports CrystalDecisions.CrystalReports.Engine
Imports Apoio.UI
Imports Cadastro.UI
Imports Modulos
Imports Modulos.classPrincipal

Partial Module modImpressaoFatwin

	''' <summary>
	''' Builds a group A electricity invoice for this workstation by filling shared MySQL temp
	''' tables and passing them to a Crystal report. It first deletes this machine's rows from
	''' temp_fatura_a. It then refills them with one INSERT…SELECT that joins nf with unida, consum
	''' and classe, and pulls readings, taxes and tariffs out of itensserv through buscavaloritem.
	''' Next it counts unpaid earlier invoices, rebuilds history through the CriaHistFaturaNF
	''' procedure, and reads back the invoice, history and item rows. The report file depends on
	''' intIdEmpresa and grupo, and the viewer opens only when all three recordsets have rows.
	''' </summary>
	Public Sub ImprimirFaturaGrupoA(segvia As String, numnf As String, mesano As String, ByRef grupo As String, pFormOrigem As Form, Optional pCriterio As String = "")
		Dim mstrRelatorio As String
		Dim mstrCalcDecFec As String
		Dim mstrMensagem As String
		Dim mrsFatura As New ADODB.Recordset
		Dim mrsHistFatura As New ADODB.Recordset
		Dim mrsItens As New ADODB.Recordset
		Dim rpt As New CrystalDecisions.CrystalReports.Engine.ReportDocument
		Dim strSQLHist As String
		Dim strSQLItem As String
		Dim strSQL As String
		Dim frm As frmRelatorio
		Dim ex As Exception
		Dim anomesFAT As String
		Dim pNomeTabela As String

		mstrRelatorio = ""
		' Only the exact value "S" turns on the target (meta) indicator columns in the SELECT
		' below; any other value, including empty, writes literal zeros for them.
		mstrCalcDecFec = Trim(LeConfig("CALCULA_RESSARCIMENTO_DECFEC"))
		mstrMensagem = Trim(LeConfig("FATURA_MENSAGEM"))
		' A configured "-1" is treated like an unset message, so it never reaches the printed text
		' when segvia is neither 1 nor 2.
		If mstrMensagem = "" Or mstrMensagem = "-1" Then mstrMensagem = ""

		' The source table is fixed here, and the same name is passed to the item and history
		' builders so that all three read from one table.
		pNomeTabela = "nf"

		' mesano is expected as MMYYYY: the last four characters (year) are put before the first
		' two (month), giving a YYYYMM number that is compared with nf.mesano_ref when the Modelo2
		' flag is on. CLng throws if mesano is not numeric in those positions.
		If mesano <> "" Then anomesFAT = CLng(Right(mesano, 4) & Left(mesano, 2))

		If mesano <> "" Then
			' Dots are removed from numnf before it reaches SQL, both here and in the WHERE
			' clauses below, so "1.234" and "1234" select the same invoice. Without a mesano this
			' step is skipped, and temp_item_fatura keeps whatever an earlier call left there.
			Call VerificaCriaTempItemFatura(numnf.Replace(".", ""), mesano, pNomeTabela)
		End If

		strSQL = ""
		' Several workstations share temp_fatura_a, and nomemaquina separates their rows. Clearing
		' only this machine's rows keeps other users' pending prints intact and ensures the later
		' SELECTs see only this run.
		strSQL = "DELETE FROM " & strBD_FatWin & ".temp_fatura_a"
		strSQL = strSQL & " WHERE TRIM(temp_fatura_a.nomemaquina) = '" & Trim(nomeMaquina) & "' "
		Call classMySQL.Executar(strSQL, True, True, 0)

		strSQL = ""

		' The target column list is matched to the SELECT below by position only, not by the
		' SELECT aliases. Adding, removing or reordering an expression on one side without doing
		' the same on the other shifts every later value into the wrong column.
		strSQL = strSQL & "INSERT INTO " & strBD_FatWin & ".temp_fatura_a(" & vbCrLf
		strSQL = strSQL & " SegVia , nomemaquina , numnf , cfop , zona , livro , conta , rota , agenc , cc , " & vbCrLf
		strSQL = strSQL & " valortot , valorliq , codclas , desclasse , datavenc , banco_fatur , mesano , anomes_fat, nomecons , refcons , cgc , insc , rg, " & vbCrLf
		strSQL = strSQL & " end , complement , bairro , cidade , numero, distrito, quadra, lote, cep , uf , " & vbCrLf
		strSQL = strSQL & " end_entrega , bai_entrega , cid_entrega , cep_entrega , dis_entrega, num_entrega, uf_entrega , " & vbCrLf
		strSQL = strSQL & " dataapr , dataemissao , dataproxleit , dataleit , dataleitant , " & vbCrLf
		strSQL = strSQL & " fase , ta , tensao , grupo , const_demanda , const_cons_fp , const_cons_p , const_kvarh_p , const_kvarh_fp , medkw , " & vbCrLf
		strSQL = strSQL & " medkvark , eletr , demcontrp , demcontrfp , const_kvarh , const_kw , const_kwh , const_demanda_fp , kw_cont , " & vbCrLf
		strSQL = strSQL & " carga , perda , codhash , leit_kvarh_atual , leit_kvarh_ant , leit_kw_atual , leit_kw_ant , leit_kwh_atual , leit_kwh_ant , fer_p , fer_fp , " & vbCrLf
		strSQL = strSQL & " consmedidop , consmedidofp , consfaturadop , consfaturadofp  , demmedidap , demmedidafp , demfaturp , demfaturfp , " & vbCrLf
		strSQL = strSQL & " base_icms , aliq_icms , vlr_icms , aliqpis , basepis , vlrpis , aliqcofins , basecofins , vlrcofins , " & vbCrLf
		strSQL = strSQL & " dec_meta , dec_rea , fec_meta , fec_rea , dic_meta , dic_rea , fic_meta , fic_rea , dmic , dmicM, refindicador, " & vbCrLf
		strSQL = strSQL & " kw_med , kwh_med , kwh_fat , kvarh_fpot, kw_fat , kw_ultra , kvarh_med , leit_kwh_p , " & vbCrLf
		strSQL = strSQL & " leit_kwh_fp , leit_kw_p , leit_kw_fp , leit_kvarh_p , leit_kvarh_fp , leit_kvar_p , leit_kvar_fp , leitant_kwh_p , leitant_kwh_fp , " & vbCrLf
		strSQL = strSQL & " leitant_kw_p , leitant_kw_fp , leitant_kvarh_p , leitant_kvarh_fp, leitant_kwh_res , leit_kwh_res , consreservado , ultrap , ultrafp , ta_demp , " & vbCrLf
		strSQL = strSQL & " ta_demfp , ta_ultrap , ta_ultrafp , ta_consp , ta_consfp , ret_pis , ret_cofins , ret_csll , ret_irpjc , ret_irpjd , ret_cslld , ret_cofinsd , ret_pisd , " & vbCrLf
		strSQL = strSQL & " comp_energia , comp_transmissao , comp_distribuicao , comp_encargos_setoriais , conjunto, mensagem ,   "
		strSQL = strSQL & " codbarra , dvcodbarra ) " & vbCrLf

		strSQL = strSQL & "   (SELECT " & vbCrLf
		' segvia is placed unquoted as a number literal in the first column, and nomemaquina tags
		' every inserted row so the later steps can find them.
		strSQL = strSQL & " " & segvia & ", '" & Trim(nomeMaquina) & "', " & vbCrLf

		strSQL = strSQL & " faturas.numnf , " & vbCrLf
		strSQL = strSQL & " faturas.cfop , " & vbCrLf
		strSQL = strSQL & " faturas.zona , " & vbCrLf
		strSQL = strSQL & " faturas.livro , " & vbCrLf
		strSQL = strSQL & " faturas.conta , " & vbCrLf
		strSQL = strSQL & " faturas.rota , " & vbCrLf
		strSQL = strSQL & " unida.agenc , " & vbCrLf
		strSQL = strSQL & " unida.cc , " & vbCrLf
		strSQL = strSQL & " faturas.valortot , " & vbCrLf
		strSQL = strSQL & " faturas.valorliq , " & vbCrLf
		strSQL = strSQL & " faturas.codclas , " & vbCrLf
		' IFNULL provides readable placeholders when the class or consumer joins find no match, so
		' the report never prints blank names.
		strSQL = strSQL & " IFNULL(classe.descricao,'indefinida') , " & vbCrLf
		strSQL = strSQL & " faturas.datavenc , " & vbCrLf
		strSQL = strSQL & " faturas.banident , " & vbCrLf
		strSQL = strSQL & " faturas.mesano , " & vbCrLf
		strSQL = strSQL & " faturas.anomes_fat , " & vbCrLf
		strSQL = strSQL & " IFNULL(consum.nome,'nome não encontrado') , " & vbCrLf
		strSQL = strSQL & " IFNULL(unida.nome,'nome não encontrado') , " & vbCrLf
		' The tax id is taken from the invoice first, then the unit, then the consumer. The
		' address fields that follow prefer the unit and fall back to the consumer, one field at a
		' time.
		strSQL = strSQL & " IFNULL(IFNULL(faturas.cpf_cnpj,unida.cpf_cnpj),consum.cgc) , " & vbCrLf
		strSQL = strSQL & " IFNULL(unida.insc,consum.insc) , " & vbCrLf
		strSQL = strSQL & " IFNULL(unida.rg,consum.rg) , " & vbCrLf
		strSQL = strSQL & " IFNULL(unida.end,consum.end) , " & vbCrLf
		strSQL = strSQL & " IFNULL(unida.complement,consum.complement) , " & vbCrLf
		strSQL = strSQL & " IFNULL(unida.bairro,consum.bairro) , " & vbCrLf
		strSQL = strSQL & " IFNULL(unida.cidade,consum.cidade) , " & vbCrLf
		strSQL = strSQL & " IFNULL(unida.numero,consum.numero) , " & vbCrLf
		strSQL = strSQL & " IFNULL(unida.distrito,consum.distrito) , " & vbCrLf
		strSQL = strSQL & " IFNULL(unida.quadra,consum.quadra) , " & vbCrLf
		strSQL = strSQL & " IFNULL(unida.lote,consum.lote) , " & vbCrLf
		strSQL = strSQL & " IFNULL(unida.cep,consum.cep) , " & vbCrLf
		strSQL = strSQL & " IFNULL(unida.uf,consum.uf) ,  " & vbCrLf
		' Each delivery-address field falls back to the unit's own address field, so a unit with
		' no separate delivery address prints its main address twice.
		strSQL = strSQL & " IFNULL(unida.end_entrega,unida.end) , " & vbCrLf
		strSQL = strSQL & " IFNULL(unida.bai_entrega,unida.bairro) , " & vbCrLf
		strSQL = strSQL & " IFNULL(unida.cid_entrega,unida.cidade) , " & vbCrLf
		strSQL = strSQL & " IFNULL(unida.cep_entrega,unida.cep) , " & vbCrLf
		strSQL = strSQL & " IFNULL(unida.dis_entrega,unida.distrito) , " & vbCrLf
		strSQL = strSQL & " IFNULL(unida.num_entrega,unida.numero) , " & vbCrLf
		strSQL = strSQL & " IFNULL(unida.uf_entrega,unida.uf) , " & vbCrLf
		strSQL = strSQL & " faturas.dataapr , " & vbCrLf
		strSQL = strSQL & " faturas.dataem , " & vbCrLf
		strSQL = strSQL & " faturas.dataproxleit , " & vbCrLf
		strSQL = strSQL & " faturas.dataleit , " & vbCrLf
		strSQL = strSQL & " faturas.dataleitant , " & vbCrLf
		' Phase, tariff and voltage saved on the invoice take precedence over the unit's current
		' values, so reprints show what was billed at the time.
		strSQL = strSQL & " IFNULL(faturas.fase,unida.fase) , " & vbCrLf
		strSQL = strSQL & " IFNULL(faturas.ta,unida.ta) , " & vbCrLf
		strSQL = strSQL & " IFNULL(faturas.tensao,unida.tensao) , " & vbCrLf
		' Characters 3–4 of ta become the stored grupo. For example, a ta whose third and fourth
		' characters are "A4" stores "A4", which the tariff lookups below also use.
		strSQL = strSQL & " MID(faturas.ta,3,2) , " & vbCrLf
		strSQL = strSQL & " unida.const_demanda , " & vbCrLf
		strSQL = strSQL & " unida.const_cons_fp,  " & vbCrLf
		strSQL = strSQL & " unida.const_cons_p , " & vbCrLf
		strSQL = strSQL & " unida.const_kvarh_p , " & vbCrLf
		strSQL = strSQL & " unida.const_kvarh_fp , " & vbCrLf
		strSQL = strSQL & " unida.medkw , " & vbCrLf
		strSQL = strSQL & " unida.medkvark , " & vbCrLf
		strSQL = strSQL & " unida.eletr , " & vbCrLf
		strSQL = strSQL & " unida.dem_contr_ponta , " & vbCrLf
		strSQL = strSQL & " unida.dem_contr_fp , " & vbCrLf
		strSQL = strSQL & " unida.const_kvarh , " & vbCrLf
		strSQL = strSQL & " unida.const_demanda , " & vbCrLf
		strSQL = strSQL & " unida.const_consumo , " & vbCrLf
		strSQL = strSQL & " unida.const_demanda_fp , " & vbCrLf
		strSQL = strSQL & " unida.demanda_contr , " & vbCrLf
		strSQL = strSQL & " unida.carga , " & vbCrLf
		strSQL = strSQL & " unida.final , " & vbCrLf
		strSQL = strSQL & " faturas.codhash , " & vbCrLf

		' Each buscavaloritem call looks up one item code inside the invoice's itensserv field and
		' returns its value. The alias is only a label, and the value lands in the column at the
		' same position in the INSERT list.
		strSQL = strSQL & "     " & strBD_FatWin & ".buscavaloritem(faturas.itensserv,'0302040016') leit_kvarh_atual,    " & vbCrLf
		strSQL = strSQL & "     " & strBD_FatWin & ".buscavaloritem(faturas.itensserv,'0302040015') leit_kvarh_ant,    " & vbCrLf
		strSQL = strSQL & "     " & strBD_FatWin & ".buscavaloritem(faturas.itensserv,'0302040012') leit_kw_atual,    " & vbCrLf
		strSQL = strSQL & "     " & strBD_FatWin & ".buscavaloritem(faturas.itensserv,'0302040011') leit_kw_ant,    " & vbCrLf
		strSQL = strSQL & "     " & strBD_FatWin & ".buscavaloritem(faturas.itensserv,'0302040008') leit_kwh_atual,    " & vbCrLf
		strSQL = strSQL & "     " & strBD_FatWin & ".buscavaloritem(faturas.itensserv,'0302040007') leit_kwh_ant,    " & vbCrLf
		strSQL = strSQL & "     " & strBD_FatWin & ".buscavaloritem(faturas.itensserv,'0302010013') fer_p,    " & vbCrLf
		strSQL = strSQL & "     " & strBD_FatWin & ".buscavaloritem(faturas.itensserv,'0302010014') fer_fp,   " & vbCrLf
		strSQL = strSQL & "     " & strBD_FatWin & ".buscavaloritem(faturas.itensserv,'0302010010') consmedidop,    " & vbCrLf
		strSQL = strSQL & "     " & strBD_FatWin & ".buscavaloritem(faturas.itensserv,'0302010011') consmedidofp,   " & vbCrLf
		strSQL = strSQL & "     " & strBD_FatWin & ".buscavaloritem(faturas.itensserv,'0302010009') consfaturadop,    " & vbCrLf
		strSQL = strSQL & "     " & strBD_FatWin & ".buscavaloritem(faturas.itensserv,'0302010011') consfaturadofp,   " & vbCrLf
		strSQL = strSQL & "     " & strBD_FatWin & ".buscavaloritem(faturas.itensserv,'0302010019') demmedidap,   " & vbCrLf
		strSQL = strSQL & "     " & strBD_FatWin & ".buscavaloritem(faturas.itensserv,'0302010023') demmedidafp,    " & vbCrLf
		strSQL = strSQL & "     " & strBD_FatWin & ".buscavaloritem(faturas.itensserv,'0302010021') demfaturp,    " & vbCrLf
		strSQL = strSQL & "     " & strBD_FatWin & ".buscavaloritem(faturas.itensserv,'0302010025') demfaturfp,   " & vbCrLf
		strSQL = strSQL & "     " & strBD_FatWin & ".buscavaloritem(faturas.itensserv,'0302030001') base_icms,    " & vbCrLf
		strSQL = strSQL & "     " & strBD_FatWin & ".buscavaloritem(faturas.itensserv,'0302030002') aliq_icms,    " & vbCrLf
		strSQL = strSQL & "     " & strBD_FatWin & ".buscavaloritem(faturas.itensserv,'0302030009') vlr_icms,   " & vbCrLf
		strSQL = strSQL & "     " & strBD_FatWin & ".buscavaloritem(faturas.itensserv,'40pis00001') aliqpis,  " & vbCrLf
		strSQL = strSQL & "     " & strBD_FatWin & ".buscavaloritem(faturas.itensserv,'0302020033') basepis,   " & vbCrLf
		strSQL = strSQL & "     " & strBD_FatWin & ".buscavaloritem(faturas.itensserv,'0302020029') vlrpis,   " & vbCrLf
		strSQL = strSQL & "     " & strBD_FatWin & ".buscavaloritem(faturas.itensserv,'40cof00001') aliqcofins,   " & vbCrLf
		strSQL = strSQL & "     " & strBD_FatWin & ".buscavaloritem(faturas.itensserv,'0302020033') basecofins,   " & vbCrLf
		strSQL = strSQL & "     " & strBD_FatWin & ".buscavaloritem(faturas.itensserv,'0302020030') vlrcofins,  " & vbCrLf

		' These four CalcDecFec branches, plus the dmicM branch, switch the target indicator
		' values between the item lookup and a constant 0. The realized (rea) values between them
		' are always read.
		If mstrCalcDecFec = "S" Then
			strSQL = strSQL & "     " & strBD_FatWin & ".buscavaloritem(faturas.itensserv,'0302080101') dec_meta,   " & vbCrLf
		Else
			strSQL = strSQL & "     0 dec_meta,   " & vbCrLf
		End If

		strSQL = strSQL & "     " & strBD_FatWin & ".buscavaloritem(faturas.itensserv,'0302080001') dec_rea,  " & vbCrLf

		If mstrCalcDecFec = "S" Then
			strSQL = strSQL & "     " & strBD_FatWin & ".buscavaloritem(faturas.itensserv,'0302080102') fec_meta,   " & vbCrLf
		Else
			strSQL = strSQL & "     0 fec_meta,   " & vbCrLf
		End If

		strSQL = strSQL & "     " & strBD_FatWin & ".buscavaloritem(faturas.itensserv,'0302080002') fec_rea,  " & vbCrLf

		If mstrCalcDecFec = "S" Then
			strSQL = strSQL & "     " & strBD_FatWin & ".buscavaloritem(faturas.itensserv,'0302080103') dic_meta,   " & vbCrLf
		Else
			strSQL = strSQL & "     0 dic_meta,   " & vbCrLf
		End If

		strSQL = strSQL & "     " & strBD_FatWin & ".buscavaloritem(faturas.itensserv,'0302080003') dic_rea,  " & vbCrLf

		If mstrCalcDecFec = "S" Then
			strSQL = strSQL & "     " & strBD_FatWin & ".buscavaloritem(faturas.itensserv,'0302080104') fic_meta,   " & vbCrLf
		Else
			strSQL = strSQL & "     0 fic_meta,   " & vbCrLf
		End If

		strSQL = strSQL & "     " & strBD_FatWin & ".buscavaloritem(faturas.itensserv,'0302080004') fic_rea,  " & vbCrLf
		strSQL = strSQL & "     " & strBD_FatWin & ".buscavaloritem(faturas.itensserv,'0302080005') dmic,   " & vbCrLf

		If mstrCalcDecFec = "S" Then
			strSQL = strSQL & "     " & strBD_FatWin & ".buscavaloritem(faturas.itensserv,'0302080105') dmicM,   " & vbCrLf
		Else
			strSQL = strSQL & "     0 dmicM,   " & vbCrLf
		End If

		' buscarefitem is used here instead of buscavaloritem to bring in the reference for the
		' indicator rows.
		strSQL = strSQL & "     " & strBD_FatWin & ".buscarefitem(faturas.itensserv,'0302080099') refindicador, " & vbCrLf
		strSQL = strSQL & "     " & strBD_FatWin & ".buscavaloritem(faturas.itensserv,'0302010015') kw_med,   " & vbCrLf
		strSQL = strSQL & "     " & strBD_FatWin & ".buscavaloritem(faturas.itensserv,'0302010008') kwh_med,  " & vbCrLf
		strSQL = strSQL & "     " & strBD_FatWin & ".buscavaloritem(faturas.itensserv,'0302010009') kwh_fat,  " & vbCrLf
		strSQL = strSQL & "     " & strBD_FatWin & ".buscavaloritem(faturas.itensserv,'0302030099') kvarh_fpot,  " & vbCrLf
		strSQL = strSQL & "     " & strBD_FatWin & ".buscavaloritem(faturas.itensserv,'0302010017') kw_fat,   " & vbCrLf
		strSQL = strSQL & "     " & strBD_FatWin & ".buscavaloritem(faturas.itensserv,'0302010018') kw_ultra,   " & vbCrLf
		strSQL = strSQL & "     " & strBD_FatWin & ".buscavaloritem(faturas.itensserv,'0302010012') kvarh_med,   " & vbCrLf
		strSQL = strSQL & "     " & strBD_FatWin & ".buscavaloritem(faturas.itensserv,'0302040008') leit_kwh_p,    " & vbCrLf
		strSQL = strSQL & "     " & strBD_FatWin & ".buscavaloritem(faturas.itensserv,'0302040010') leit_kwh_fp,    " & vbCrLf
		strSQL = strSQL & "     " & strBD_FatWin & ".buscavaloritem(faturas.itensserv,'0302040012') leit_kw_p,    " & vbCrLf
		strSQL = strSQL & "     " & strBD_FatWin & ".buscavaloritem(faturas.itensserv,'0302040014') leit_kw_fp ,   " & vbCrLf

		' One company sigla reads these two reactive-reading positions from different item codes
		' than every other company. Both branches must still emit exactly one expression each to
		' keep the positional mapping.
		If gstrEmpresa_Sigla = "PELTANIX" Then
			strSQL = strSQL & "   " & strBD_FatWin & ".buscavaloritem(faturas.itensserv,'0302010013') leit_kvarh_p,   " & vbCrLf
		Else
			strSQL = strSQL & "   " & strBD_FatWin & ".buscavaloritem(faturas.itensserv,'0302040016') leit_kvarh_p,    " & vbCrLf
		End If

		If gstrEmpresa_Sigla = "PELTANIX" Then
			strSQL = strSQL & "   " & strBD_FatWin & ".buscavaloritem(faturas.itensserv,'0302010014') leit_kvarh_p,   " & vbCrLf
		Else
			strSQL = strSQL & "   " & strBD_FatWin & ".buscavaloritem(faturas.itensserv,'0302040018') leit_kvarh_fp,    " & vbCrLf
		End If

		strSQL = strSQL & "     " & strBD_FatWin & ".buscavaloritem(faturas.itensserv,'0302010027') leit_kvar_p,   " & vbCrLf
		strSQL = strSQL & "     " & strBD_FatWin & ".buscavaloritem(faturas.itensserv,'0302010028') leit_kvar_fp,   " & vbCrLf
		strSQL = strSQL & "     " & strBD_FatWin & ".buscavaloritem(faturas.itensserv,'0302040007') leitant_kwh_p,    " & vbCrLf
		strSQL = strSQL & "     " & strBD_FatWin & ".buscavaloritem(faturas.itensserv,'0302040009') leitant_kwh_fp,    " & vbCrLf
		strSQL = strSQL & "     " & strBD_FatWin & ".buscavaloritem(faturas.itensserv,'0302040011') leitant_kw_p,    " & vbCrLf
		strSQL = strSQL & "     " & strBD_FatWin & ".buscavaloritem(faturas.itensserv,'0302040013') leitant_kw_fp,    " & vbCrLf
		strSQL = strSQL & "     " & strBD_FatWin & ".buscavaloritem(faturas.itensserv,'0302040015') leitant_kvarh_p,    " & vbCrLf
		strSQL = strSQL & "     " & strBD_FatWin & ".buscavaloritem(faturas.itensserv,'0302040017') leitant_kvarh_fp,    " & vbCrLf
		strSQL = strSQL & "     " & strBD_FatWin & ".buscavaloritem(faturas.itensserv,'0302040019') leitant_kwh_res,    " & vbCrLf
		strSQL = strSQL & "     " & strBD_FatWin & ".buscavaloritem(faturas.itensserv,'0302040020') leit_kwh_res,    " & vbCrLf

		strSQL = strSQL & "     " & strBD_FatWin & ".buscavaloritem(faturas.itensserv,'0302990044') ConsReservado,    " & vbCrLf
		strSQL = strSQL & "     " & strBD_FatWin & ".buscavaloritem(faturas.itensserv,'0302010022') ultrap,    " & vbCrLf
		strSQL = strSQL & "     " & strBD_FatWin & ".buscavaloritem(faturas.itensserv,'0302010026') ultrafp,    " & vbCrLf
		' The tariff item code is built from '01', the two group characters of ta, and a
		' six-character suffix. For a ta with "A4" at positions 3–4 this gives '01A4012101'.
		strSQL = strSQL & "     " & strBD_FatWin & ".buscavaloritem(faturas.itensserv,CONCAT('01', MID(faturas.ta, 3, 2), '012101')) ta_demp,  " & vbCrLf
		' For group A4 the suffix becomes LPAD(0,6,0) = '000000', giving '01A4000000'. Every other
		' group uses '012102'.
		strSQL = strSQL & "     " & strBD_FatWin & ".buscavaloritem(faturas.itensserv,CONCAT('01', MID(faturas.ta, 3, 2), IF(MID(faturas.ta, 3, 2) <> 'A4', '012102', LPAD(0, 6, 0)))) ta_demfp,  " & vbCrLf
		' For A4, LPAD(12102,6,0) yields '012102', so this position reads the same code the other
		' groups use for the previous column.
		strSQL = strSQL & "     " & strBD_FatWin & ".buscavaloritem(faturas.itensserv,CONCAT('01', MID(faturas.ta, 3, 2), IF(MID(faturas.ta, 3, 2) <> 'A4', '012103', LPAD(12102, 6, 0)))) ta_ultrap,  " & vbCrLf
		strSQL = strSQL & "     " & strBD_FatWin & ".buscavaloritem(faturas.itensserv,CONCAT('01', MID(faturas.ta, 3, 2), IF(MID(faturas.ta, 3, 2) <> 'A4', '012104', LPAD(0, 6, 0)))) ta_ultrap,  " & vbCrLf
		' The consumption tariff suffix depends on the month of the previous reading. Months 5 to
		' 11 inclusive use '011101'. Other months use '011105', except A4, where LPAD(11101,6,0)
		' gives '011101' again. For example, a previous reading in month 12 on group "A3" looks up
		' '01A3011105'.
		strSQL = strSQL & "     " & strBD_FatWin & ".buscavaloritem(faturas.itensserv,CONCAT('01', MID(faturas.ta, 3, 2), IF(MONTH(faturas.dataleitant) >= 5 AND MONTH(faturas.dataleitant) <= 11, '011101', IF(MID(faturas.ta, 3, 2) <> 'A4', '011105', LPAD(11101, 6, 0))))) ta_consp,  " & vbCrLf
		' Off-peak consumption follows the same month window: months 5–11 use '011102', and all
		' other months use '011106' for every group.
		strSQL = strSQL & "     " & strBD_FatWin & ".buscavaloritem(faturas.itensserv,CONCAT('01', MID(faturas.ta, 3, 2), IF(MONTH(faturas.dataleitant) >= 5 AND MONTH(faturas.dataleitant) <= 11, '011102', LPAD(11106, 6, 0)))) ta_consfp,  " & vbCrLf
		strSQL = strSQL & "     " & strBD_FatWin & ".buscavaloritem(faturas.itensserv,'9090000001') ret_pis,  " & vbCrLf
		strSQL = strSQL & "     " & strBD_FatWin & ".buscavaloritem(faturas.itensserv,'9090000002') ret_cofins,  " & vbCrLf
		strSQL = strSQL & "     " & strBD_FatWin & ".buscavaloritem(faturas.itensserv,'9090000003') ret_pis,  " & vbCrLf
		strSQL = strSQL & "     " & strBD_FatWin & ".buscavaloritem(faturas.itensserv,'9090000004') ret_irpjc,  " & vbCrLf
		strSQL = strSQL & "     " & strBD_FatWin & ".buscavaloritem(faturas.itensserv,'9090000005') ret_irpjd,  " & vbCrLf
		strSQL = strSQL & "     " & strBD_FatWin & ".buscavaloritem(faturas.itensserv,'9090000006') ret_pisd,  " & vbCrLf
		strSQL = strSQL & "     " & strBD_FatWin & ".buscavaloritem(faturas.itensserv,'9090000007') ret_cofinsd,  " & vbCrLf
		strSQL = strSQL & "     " & strBD_FatWin & ".buscavaloritem(faturas.itensserv,'9090000008') ret_pisd,  " & vbCrLf
		' The four cost-composition columns are always written as zero by this routine.
		strSQL = strSQL & "     0 comp_energia, " & vbCrLf
		strSQL = strSQL & "     0 comp_transmissao, " & vbCrLf
		strSQL = strSQL & "     0 comp_distribuicao, " & vbCrLf
		strSQL = strSQL & "     0 comp_encargos_setoriais, " & vbCrLf
		' A correlated subquery takes the conjunto name from the unit's circuito. If no conjunto
		' matches, the column is NULL.
		strSQL = strSQL & " (SELECT conjunto.nome FROM " & strBD_FatWin & ".conjunto WHERE conjunto.id_conjunto = unida.circuito) as conjunto, " & vbCrLf
		strSQL = strSQL & " CONCAT( "
		' When nsu is positive, the message starts with "NSU: ", then the nsu left-padded with
		' zeros to ten digits, then a CR/LF. For example, nsu 1234 becomes "NSU: 0000001234". A
		' zero or NULL nsu adds nothing.
		strSQL = strSQL & " IF(`faturas`.`nsu` > 0, CONCAT('NSU: ', RIGHT(CONCAT(LPAD(0, 10, 0), `faturas`.`nsu`),10), '" & Chr(13) & Chr(10) & "'),''), "
		' The rest of the message depends on segvia: 1 prints "SEGUNDA VIA", 2 prints
		' "DEMONSTRATIVO DA FATURA", and any other value prints the configured message. CDbl
		' throws if segvia is not numeric.
		strSQL = strSQL & "'" & IIf(CDbl(segvia) = 1, "SEGUNDA VIA", IIf(CDbl(segvia) = 2, "DEMONSTRATIVO DA FATURA", mstrMensagem)) & "'"
		strSQL = strSQL & ") " & vbCrLf
		strSQL = strSQL & ", faturas.codbarra, faturas.dvcodbarra " & vbCrLf

		strSQL = strSQL & "   FROM " & strBD_FatWin & "." & pNomeTabela & " AS `faturas` " & vbCrLf

		' The Modelo2 flag decides how group A is recognised: by the nf.grupo column, or by the
		' third character of ta. The test sits in the LEFT JOIN's ON clause, so an invoice outside
		' group A is still inserted, but all its unida columns are NULL.
		If gstrEmpresa_Modelo2 = "S" Then
			strSQL = strSQL & "   LEFT JOIN " & strBD_FatWin & ".`unida` ON(`unida`.`unid_id` =  `faturas`.`unid_id` AND `faturas`.`grupo` = 'A') " & vbCrLf & vbCrLf
		Else
			strSQL = strSQL & "   LEFT JOIN " & strBD_FatWin & ".`unida` ON( `unida`.`unid_id` =  `faturas`.`unid_id` AND MID(`faturas`.`ta`,3,1) = 'A') " & vbCrLf & vbCrLf
		End If
		strSQL = strSQL & "   LEFT JOIN " & strBD_FatWin & ".`consum` ON(`consum`.`consreg` =  `faturas`.`cons_id`) " & vbCrLf & vbCrLf
		strSQL = strSQL & "   LEFT JOIN " & strBD_FatWin & ".`classe` ON(`classe`.`codigo` =  `faturas`.`codclas`) " & vbCrLf & vbCrLf

		' With no criterion, one invoice is chosen by month and number. The month test uses the
		' numeric mesano_ref under Modelo2 and the text mesano otherwise.
		If pCriterio.Trim = "" Then
			If gstrEmpresa_Modelo2 = "S" Then
				strSQL = strSQL & " WHERE faturas.mesano_ref = " & anomesFAT & " " & vbCrLf
			Else
				strSQL = strSQL & " WHERE faturas.mesano = '" & mesano & "' " & vbCrLf
			End If
			strSQL = strSQL & "AND faturas.`numnf` = '" & numnf.Replace(".", "") & "' " & vbCrLf
		Else
			' A non-empty pCriterio is added after "WHERE 1 = 1" exactly as given, so it must
			' start with its own AND. It is reused below on temp_item_fatura, so its column
			' references must also exist there.
			strSQL = strSQL & " WHERE 1 = 1 " & pCriterio
		End If

		' This closing parenthesis ends the SELECT opened before the first selected column, so the
		' INSERT and SELECT run as a single statement.
		strSQL = strSQL & ");"
		Call classMySQL.Executar(strSQL, True, True, 0)

		strSQL = ""
		' fat_pendentes counts other group A invoices on the same zona/livro/conta that have an
		' empty flgst and no payment date, where a zero date and NULL both count as unpaid.
		strSQL = strSQL & "UPDATE " & strBD_FatWin & ".temp_fatura_a "
		strSQL = strSQL & "   SET temp_fatura_a.fat_pendentes = (SELECT COUNT(*) "
		strSQL = strSQL & "                            FROM " & strBD_FatWin & ".nf "
		strSQL = strSQL & "                           WHERE nf.zona  = temp_fatura_a.zona "
		strSQL = strSQL & "                             AND nf.livro = temp_fatura_a.livro "
		strSQL = strSQL & "                             AND nf.conta = temp_fatura_a.conta "
		If gstrEmpresa_Modelo2 = "S" Then
			strSQL = strSQL & "                             AND nf.grupo = 'A'"
		Else
			strSQL = strSQL & "                             AND MID(nf.ta, 3, 1) = 'A'"
		End If
		strSQL = strSQL & "                             AND nf.flgst = ''"
		strSQL = strSQL & "                             AND (nf.datapag = '0000-00-00' OR nf.datapag IS NULL)"
		' Without a criterion, invoices from the month being printed are left out of the count.
		' With a criterion, the subquery is only closed, so the count also includes the printed
		' invoice if it is unpaid.
		If pCriterio.Trim = "" Then
			If gstrEmpresa_Modelo2 = "S" Then
				strSQL = strSQL & "                             AND nf.mesano_ref <> " & anomesFAT & ")  "
			Else
				strSQL = strSQL & "                             AND nf.mesano <> '" & mesano & "')  "
			End If
		Else
			strSQL = strSQL & ")  "
		End If
		strSQL = strSQL & "   WHERE temp_fatura_a.nomemaquina = '" & Trim(nomeMaquina) & "';"
		Call classMySQL.Executar(strSQL, True, True, 0)

		' Old history rows are deleted only for invoice numbers now staged for this machine, so
		' that CriaHistFaturaNF can rebuild them without mixing in an earlier run.
		strSQL = "DELETE FROM " & strBD_FatWin & ".temp_hist_fatura_a"
		strSQL = strSQL & " WHERE temp_hist_fatura_a.numnf = (SELECT temp_fatura_a.numnf "
		strSQL = strSQL & "                                     FROM " & strBD_FatWin & ".temp_fatura_a "
		strSQL = strSQL & "                                    WHERE temp_fatura_a.numnf = temp_hist_fatura_a.numnf "
		strSQL = strSQL & "                                      AND TRIM(temp_fatura_a.nomemaquina) = """ & Trim(nomeMaquina) & """); "
		Call classMySQL.Executar(strSQL, True, True, 0)

		strSQL = ""
		' This selects the identifying fields of this machine's staged rows as input to the
		' history procedure. With a criterion, the month test is replaced by "1 = 1", so the
		' following AND still forms valid SQL.
		strSQL = strSQL & "SELECT numnf, zona, livro, conta, grupo, codclas "
		strSQL = strSQL & "  FROM " & strBD_FatWin & ".temp_fatura_a"
		If pCriterio.Trim = "" Then
			strSQL = strSQL & " WHERE temp_fatura_a.mesano = '" & mesano & "' "
		Else
			strSQL = strSQL & " WHERE 1 = 1 "
		End If
		strSQL = strSQL & "   AND TRIM(temp_fatura_a.nomemaquina) = """ & Trim(nomeMaquina) & """ "

		If classMySQL.Consultar(strSQL, mrsFatura, True, True) Then
			With mrsFatura
				If .RecordCount > 0 Then
					strSQL = ""
					' The procedure call is built from the current record right after the open,
					' which is the first staged row. There is no loop, so history is rebuilt only
					' for that one invoice even when pCriterio stages several.
					strSQL = strSQL & "CALL " & strBD_FatWin & ".CriaHistFaturaNF("
					' A NULL numnf is sent as 0, and NULL zona/livro/conta are sent as empty
					' strings, so the CALL text stays valid.
					strSQL = strSQL & CDbl(IIf(IsDBNull(.Fields("numnf").Value), 0, .Fields("numnf").Value)) & ", "
					strSQL = strSQL & "'" & mesano & "', "
					strSQL = strSQL & "'" & Trim(IIf(IsDBNull(.Fields("zona").Value), "", .Fields("zona").Value)) & "', "
					strSQL = strSQL & "'" & Trim(IIf(IsDBNull(.Fields("livro").Value), "", .Fields("livro").Value)) & "', "
					strSQL = strSQL & "'" & Trim(IIf(IsDBNull(.Fields("conta").Value), "", .Fields("conta").Value)) & "', "
					' When intIdEmpresa is 204, the procedure receives the computer name as an
					' extra argument. Every other value uses the shorter argument list.
					If intIdEmpresa = 204 Then
						strSQL = strSQL & "'" & pNomeTabela & "', '" & My.Computer.Name & "');"
					Else
						strSQL = strSQL & "'" & pNomeTabela & "');"
					End If
					Call classMySQL.Executar(strSQL, True, True, 0)
				End If
				' The recordset is closed here because the same variable is reopened with the full
				' row set below.
				.Close()
			End With
		End If

		' This reopens every column of this machine's staged rows. This recordset becomes the main
		' data source of the report.
		strSQL = "SELECT * FROM " & strBD_FatWin & ".temp_fatura_a WHERE trim(temp_fatura_a.nomemaquina) = """ & Trim(nomeMaquina) & """"

		If classMySQL.Consultar(strSQL, mrsFatura, True, True) Then
			With mrsFatura
				If .RecordCount > 0 Then
					' The report layout depends on intIdEmpresa and the caller's grupo: "A4" gets
					' the conventional layout, and any other grupo gets the hourly-tariff layout.
					' For a value not listed, mstrRelatorio stays empty, and the load below
					' receives only the application directory.
					Select Case intIdEmpresa
						Case 201
							If grupo = "A4" Then
								mstrRelatorio = "\rel\FaturaNORSAVELGrupoAConvencional.rpt"
							Else
								mstrRelatorio = "\rel\FaturaNORSAVELGrupoAHoro.rpt"
							End If
						Case 204
							If grupo = "A4" Then
								mstrRelatorio = "\rel\FaturaSelritraGrupoAConvencionalVelha.rpt"
							Else
								mstrRelatorio = "\rel\FaturaSelritraGrupoAHoroVelha.rpt"
							End If
						Case 302
							If grupo = "A4" Then
								mstrRelatorio = "\rel\FaturaSelritraGrupoAConvencionalVelha.rpt"
							Else
								mstrRelatorio = "\rel\FaturaSelritraGrupoAHoroVelha.rpt"
							End If
						Case 311
							If grupo = "A4" Then
								mstrRelatorio = "\rel\FaturaSelritraGrupoAConvencionalVelha.rpt"
							Else
								mstrRelatorio = "\rel\FaturaSelritraGrupoAHoroVelha.rpt"
							End If
					End Select

					' History is read without a machine filter, so this recordset holds every row
					' currently in temp_hist_fatura_a.
					strSQLHist = "SELECT * FROM " & strBD_FatWin & ".temp_hist_fatura_a "
					If classMySQL.Consultar(strSQLHist, mrsHistFatura, True, True) Then
						With mrsHistFatura
							If .RecordCount > 0 Then
								' Only grupo "AV" uses the first item-code list. Every other
								' grupo, including "A4", uses the second list. grupo is passed
								' ByRef but is only read here.
								If grupo = "AV" Then
									strSQLItem = "SELECT * FROM " & strBD_FatWin & ".temp_item_fatura "
									If pCriterio.Trim = "" Then
										strSQLItem = strSQLItem & "WHERE numnf = " & numnf.Replace(".", "") & " AND mesano = '" & mesano & "' "
									Else
										strSQLItem = strSQLItem & "WHERE 1 = 1 " & pCriterio
									End If
									' Items are kept if their code is in the fixed list or starts
									' with one of the listed prefixes. The final ANDs then drop
									' three specific codes even though they match the '9070%'
									' prefix.
									strSQLItem = strSQLItem & "AND (coditem IN ('0302020008', '0302020015', '0301000003', '0302020029', '0302020030', '0302030009', '0302990006', '0301000003', "
									strSQLItem = strSQLItem & "'0302020019', '0302020021', '0302020023', '0302990105', '0302020026', '0302020028','0302020029', '0302020030', '0302020017', "
									strSQLItem = strSQLItem & "'0302020018', '0302020020', '0302020022', '0302020010', '0302120010', '0302020011', '0302120011', '0302020013', '0302020014', '0302070005', '0302030009', "
									strSQLItem = strSQLItem & "'0302990006', '0302990017') "
									strSQLItem = strSQLItem & "OR coditem LIKE '9030%' OR coditem LIKE '9040%' OR coditem LIKE '9070%' OR coditem LIKE '9080%' OR coditem LIKE '030205%') "
									strSQLItem = strSQLItem & "AND coditem <> '9070000001' AND coditem <> '9070000002' AND coditem <> '9070000003'"
								Else
									strSQLItem = "SELECT * FROM " & strBD_FatWin & ".temp_item_fatura "
									If pCriterio.Trim = "" Then
										strSQLItem = strSQLItem & "WHERE numnf = " & numnf.Replace(".", "") & " AND mesano = '" & mesano & "' "
									Else
										strSQLItem = strSQLItem & "WHERE 1 = 1 " & pCriterio
									End If
									' The non-AV list adds codes that the AV list does not have
									' and leaves out some that it does. The prefix rules and the
									' three exclusions are the same as in the AV branch.
									strSQLItem = strSQLItem & "AND (coditem IN ('0302020008', '0302020015', '0302020018','0302020012', '0302020031', '0301000003', '0302020029', "
									strSQLItem = strSQLItem & "'0302020030', '0302030009', '0302990006', '0302020019', '0302020021', '0302020023', '0302020017', '0302020026',  "
									strSQLItem = strSQLItem & "'0302020018', '0302020020', '0302020022', '0302020010', '0302120010', '0302020011', '0302120011', '0302020013', '0302020014',  "
									strSQLItem = strSQLItem & "'0302070005', '0302990017') "
									strSQLItem = strSQLItem & "OR coditem LIKE '9030%' OR coditem LIKE '9040%' OR coditem LIKE '9070%' OR coditem LIKE '9080%' OR coditem LIKE '030205%') "
									strSQLItem = strSQLItem & "AND coditem <> '9070000001' AND coditem <> '9070000002' AND coditem <> '9070000003'"
								End If

								If classMySQL.Consultar(strSQLItem, mrsItens, True, True) Then
									With mrsItens
										' The report opens only when the invoice, history and item
										' queries all return rows. If any of them is empty, the
										' routine ends without any message.
										If .RecordCount > 0 Then

											Try
												' mstrRelatorio begins with a backslash, so it is
												' appended directly to the application folder path.
												' A load failure shows the message and leaves
												' without opening a viewer.
												rpt.Load(My.Application.Info.DirectoryPath & mstrRelatorio)
											Catch ex
												MsgBox("Não foi possível localizar o arquivo '" & mstrRelatorio & "' !", MsgBoxStyle.Critical)
												Exit Sub
											End Try

											' The main report and the two subreports are bound by
											' name. The .rpt must contain subreports named exactly
											' "repHistorico" and "repItem", or these lines throw.
											rpt.SetDataSource(mrsFatura)
											rpt.Subreports("repHistorico").SetDataSource(mrsHistFatura)
											rpt.Subreports("repItem").SetDataSource(mrsItens)

											frm = New frmRelatorio
											' The zero mask's length is the length of numnf before
											' the dots are removed, so the title mask is never
											' shorter than the number it formats.
											frm.Text = "Impressão Fatura " & Format(numnf.Replace(".", ""), StrDup(numnf.Length, "0"))
											frm.cryRpt = rpt
											' The viewer opens non-modally and is owned by
											' pFormOrigem. This routine therefore returns while
											' the window is still open, and the report keeps using
											' the recordsets bound above.
											frm.Show(pFormOrigem)

										End If
									End With
								End If
							End If
						End With
					End If
				End If
			End With
		End If
	End Sub
	
End Module
