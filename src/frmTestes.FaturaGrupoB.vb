' Prints one energy bill. The bill is looked up in MySQL by number and month, history figures are
' computed, one staging row is written, and that row is shown through a Crystal Reports layout.
' EscaparSql prepares text values that ImprimirFaturaGrupoB places inside double-quoted SQL
' literals. The staging table tmp_impressao_nf is shared by all workstations and keyed by machine
' name. Each print clears this machine's rows, inserts at most one row, and then selects this
' machine's rows back as the report's data. Executar runs statements, and Consultar fills a
' Recordset and returns a result that the code uses as a success flag.
Imports System.Net.Mail
Imports System.Security.Cryptography
Imports ADODB
Imports AutoUpdate
Imports GemBox.Spreadsheet
Imports CrystalDecisions.CrystalReports.Engine
Imports Modulos
Imports Modulos.classMySQL
Imports System.Text.RegularExpressions

Partial Public Class frmTestes
    Inherits System.Windows.Forms.Form

#Region "IMPRESSÃO FATURA"

    ''' <summary>
    ''' Turns a field value into text for a double-quoted SQL literal, and returns "" for Nothing or
    ''' DBNull. Backslashes are doubled before quotes are escaped, because the other order would
    ''' double the backslash just added in front of a quote. For example, a"b\ becomes a\"b\\.
    ''' </summary>
    Private Function EscaparSql(ByVal valor As Object) As String
        If valor Is Nothing OrElse IsDBNull(valor) Then Return ""
        Return Replace(Replace(CStr(valor), "\", "\\"), """", "\""")
    End Function

    ''' <summary>
    ''' Builds the staging row for bill numero_nf of month AnoMes and opens the report over it. A
    ''' missing bill or a failed query gives a message box, and no report is shown.
    ''' </summary>
    Private Sub ImprimirFaturaGrupoB(ByVal numero_nf As Integer, ByVal AnoMes As String, Optional ByVal segunda_via As Boolean = False)
        Dim rs As New ADODB.Recordset
        Dim rs_aux As New ADODB.Recordset
        Dim rpt As New ReportDocument
        ' These totals start at zero, so a unit with no earlier bills or no unpaid bills gets 0
        ' for its average and pending figures.
        Dim consumo_3_meses As Double = 0
        Dim sql As String
        Dim total_pendente As Double = 0
        Dim valor_pendente As Double = 0
        Dim meses_consumo As Integer = 0
        Dim dias_consumo As Double = 0
        ' The escaped machine name is used by the delete, the insert and the final select. This
        ' keeps the rows of concurrent prints on different workstations apart.
        Dim nome_maquina As String = EscaparSql(Environment.MachineName)

        ' Keeps only digits. A value written with separators, such as "12/34", becomes "1234",
        ' which is then placed unquoted as a number in the bill query. A value of Nothing is left
        ' as it is.
        If AnoMes IsNot Nothing Then AnoMes = Regex.Replace(AnoMes, "[^0-9]", "")

        ' Rows of this workstation are cleared for every print, so the select at the end only sees
        ' the bill being printed now.
        sql = "DELETE FROM tmp_impressao_nf WHERE nome_maquina = """ & nome_maquina & """"
        Call Executar(sql)

        ' Creates the staging table on first use. Every column is nullable, so columns that the
        ' insert below never names stay NULL in the row.
        sql = "CREATE TABLE IF NOT EXISTS `tmp_impressao_nf` ( "
        sql += "`numero_nf` int(11) NULL DEFAULT NULL, "
        sql += "`cfop` varchar(10) NULL DEFAULT NULL, "
        sql += "`id_uc` varchar(30) NULL DEFAULT NULL, "
        sql += "`agencia` varchar(20) NULL DEFAULT NULL, "
        sql += "`cc` varchar(20) NULL DEFAULT NULL, "
        sql += "`valor_total` double NULL DEFAULT NULL, "
        sql += "`id_classe` int(11) NULL DEFAULT NULL, "
        sql += "`data_vencimento` date NULL DEFAULT NULL, "
        sql += "`banco_faturamento` varchar(255) NULL DEFAULT NULL, "
        sql += "`ano_mes` varchar(10) NULL DEFAULT NULL, "
        sql += "`nome` varchar(255) NULL DEFAULT NULL, "
        sql += "`logradouro` varchar(255) NULL DEFAULT NULL, "
        sql += "`complemento` varchar(255) NULL DEFAULT NULL, "
        sql += "`cep` varchar(10) NULL DEFAULT NULL, "
        sql += "`bairro` varchar(255) NULL DEFAULT NULL, "
        sql += "`cidade` varchar(255) NULL DEFAULT NULL, "
        sql += "`uf` varchar(2) NULL DEFAULT NULL, "
        sql += "`data_apresentacao` date NULL DEFAULT NULL, "
        sql += "`data_proxima_leitura` date NULL DEFAULT NULL, "
        sql += "`data_leitura` date NULL DEFAULT NULL, "
        sql += "`data_leitura_anterior` date NULL DEFAULT NULL, "
        sql += "`numero_medidor` varchar(30) NULL DEFAULT NULL, "
        sql += "`constante_medidor` int(11) NULL DEFAULT NULL, "
        sql += "`fase` varchar(10) NULL DEFAULT NULL, "
        sql += "`codigo_hash` varchar(255) NULL DEFAULT NULL, "
        sql += "`leitura_atual` int(11) NULL DEFAULT NULL, "
        sql += "`descricao_classe` varchar(255) NULL DEFAULT NULL, "
        sql += "`consumo_faturado` int(11) NULL DEFAULT NULL, "
        sql += "`consumo_lido` int(11) NULL DEFAULT NULL, "
        sql += "`leitura_anterior` int(11) NULL DEFAULT NULL, "
        sql += "`consumo_fora_ponta` int(11) NULL DEFAULT NULL, "
        sql += "`base_calculo_icms` double NULL DEFAULT NULL, "
        sql += "`aliquota_icms` double NULL DEFAULT NULL, "
        sql += "`base_calculo_icms1` double NULL DEFAULT NULL, "
        sql += "`aliquota_icms1` double NULL DEFAULT NULL, "
        sql += "`valor_pis` double NULL DEFAULT NULL, "
        sql += "`valor_cofins` double NULL DEFAULT NULL, "
        sql += "`dias_consumo` int(11) NULL DEFAULT NULL, "
        sql += "`valor_diario` double NULL DEFAULT NULL, "
        sql += "`media_consumo_diario` double NULL DEFAULT NULL, "
        sql += "`maior_consumo` double NULL DEFAULT NULL, "
        sql += "`media_consumo_3_meses` double NULL DEFAULT NULL, "
        sql += "`ocorrencia` varchar(255) NULL DEFAULT NULL, "
        sql += "`cod_barra` varchar(255) NULL DEFAULT NULL, "
        sql += "`dv_cod_barra` varchar(1) NULL DEFAULT NULL, "
        sql += "`mensagem` varchar(255) NULL DEFAULT NULL, "
        sql += "`valor_pendente` double NULL DEFAULT NULL, "
        sql += "`total_pendente` double NULL DEFAULT NULL, "
        sql += "`dec_meta` double NULL DEFAULT NULL, "
        sql += "`dec_realizado` double NULL DEFAULT NULL, "
        sql += "`fec_meta` double NULL DEFAULT NULL, "
        sql += "`fec_realizado` double NULL DEFAULT NULL, "
        sql += "`dic_meta` double NULL DEFAULT NULL, "
        sql += "`dic_realizado` double NULL DEFAULT NULL, "
        sql += "`fic_meta` double NULL DEFAULT NULL, "
        sql += "`fic_realizado` double NULL DEFAULT NULL, "
        sql += "`dmic_meta` double NULL DEFAULT NULL, "
        sql += "`dmic_realizado` double NULL DEFAULT NULL, "
        sql += "`mes_ano_referencia` varchar(10) NULL DEFAULT NULL, "
        sql += "`cpf_cnpj` varchar(20) NULL DEFAULT NULL, "
        sql += "`rg_ie` varchar(30) NULL DEFAULT NULL, "
        sql += "`tensao` varchar(10) NULL DEFAULT NULL, "
        sql += "`tarifa` varchar(50) NULL DEFAULT NULL, "
        sql += "`leitura_kvarh_anterior` int(11) NULL DEFAULT NULL, "
        sql += "`leitura_kvarh_atual` int(11) NULL DEFAULT NULL, "
        sql += "`consumo_kvarh` int(11) NULL DEFAULT NULL, "
        sql += "`retencao_irpj` double NULL DEFAULT NULL, "
        sql += "`retencao_pis` double NULL DEFAULT NULL, "
        sql += "`retencao_csll` double NULL DEFAULT NULL, "
        sql += "`retencao_cofins` double NULL DEFAULT NULL, "
        sql += "`valor_liquido` double NULL DEFAULT NULL, "
        sql += "`segunda_via` int(11) NULL DEFAULT NULL, "
        sql += "`nome_maquina` varchar(255) NULL DEFAULT NULL, "
        sql += "`composicao_energia` double NULL DEFAULT NULL, "
        sql += "`composicao_transmissao` double NULL DEFAULT NULL, "
        sql += "`composicao_distribuicao` double NULL DEFAULT NULL, "
        sql += "`composicao_encargos_setoriais` double NULL DEFAULT NULL, "
        sql += "`composicao_outros` double NULL DEFAULT NULL, "
        sql += "`itens` text NULL, "
        sql += "`valor_icms1` double NULL DEFAULT NULL, "
        sql += "`id_sequencia` varchar(20) NULL DEFAULT NULL, "
        sql += "`id_rota` varchar(20) NULL DEFAULT NULL); "
        Call Executar(sql)

        ' Outer joins keep the bill even when its tariff, item or occurrence row is missing; those
        ' fields then come back NULL. numero_nf is an Integer and AnoMes holds only digits, so
        ' both are concatenated without quotes.
        sql = "SELECT n.numero_nf, n.cfop, "
        sql += "n.nome, n.descricao_bairro, n.descricao_logradouro, n.complemento, n.cep, n.descricao_cidade, n.uf, n.cpf_cnpj, n.rg_ie, "
        sql += "n.id_uc, n.id_rota, n.id_sequencia, n.valor_total, t.descricao AS tarifa, n.id_classe, n.descricao_classe, n.descricao_banco_faturamento, "
        sql += "n.data_vencimento, n.ano_mes, i.consumo_faturado_qtdade, "
        sql += "n.data_apresentacao, n.data_leitura_atual, n.data_leitura_anterior, n.data_leitura_proxima, "
        sql += "n.leitura_atual, n.leitura_anterior, i.consumo_lido_qtdade, i.consumo_faturado_qtdade, i.consumo_faturado_valor, "
        ' MAX runs over the earlier months of the same unit, so this is the highest billed quantity
        ' before the current month.
        sql += "(SELECT MAX(nf_itens.consumo_faturado_qtdade) FROM nf LEFT OUTER JOIN nf_itens ON (nf.id = nf_itens.id_nf) WHERE nf.id_uc = n.id_uc AND nf.ano_mes < n.ano_mes ORDER BY ano_mes DESC LIMIT 13) AS maior_consumo, "
        ' DATEDIFF gives the later reading date minus the earlier one in days. For example,
        ' readings 30 days apart give 30, which becomes the divisor for the daily figures further
        ' on.
        sql += "DATEDIFF(n.data_leitura_atual, n.data_leitura_anterior) AS dias_consumo, o.descricao AS ocorrencia, n.leitura_atual_reativo, n.leitura_anterior_reativo, i.consumo_reativo_qtdade, "
        sql += "numero_medidor, constante_medidor, fase, tensao, dec_meta, dec_realizado, fec_meta, fec_realizado, dmic_meta, dmic_realizado, "
        sql += "dic_meta, dic_realizado, fic_meta, fic_realizado, ano_mes_referencia "
        sql += "FROM nf AS n "
        sql += "LEFT OUTER JOIN tarifa AS t ON (n.id_tarifa = t.id) "
        sql += "LEFT OUTER JOIN nf_itens AS i ON (n.id = i.id_nf) "
        sql += "LEFT OUTER JOIN ocorrencia AS o ON (n.id_ocorrencia = o.id) "
        sql += "WHERE n.numero_nf = " & numero_nf & " "
        sql += "  AND n.ano_mes = " & AnoMes & " "
        ' Consultar fills rs. Only a true result followed by at least one row leads to the insert.
        If Consultar(sql, rs) Then
            ' The insert reads fields from the current row, which is the first one, so a bill
            ' joined to several items contributes only its first row.
            If rs.RecordCount > 0 Then

                ' Takes the three highest ano_mes values before the current one for the same
                ' unit. Later months are left out by the < filter.
                sql = "SELECT nf_itens.consumo_faturado_qtdade "
                sql += "FROM nf LEFT OUTER JOIN nf_itens ON (nf.id = nf_itens.id_nf) "
                ' The unit id and month come from the bill row just read and are escaped before
                ' being quoted.
                sql += "WHERE nf.id_uc = """ & EscaparSql(classPrincipal.ValidarCampo(rs.Fields("id_uc"), "")) & """ "
                sql += "  AND nf.ano_mes < """ & EscaparSql(classPrincipal.ValidarCampo(rs.Fields("ano_mes"), "")) & """ "
                sql += "ORDER BY ano_mes DESC LIMIT 3"
                If Consultar(sql, rs_aux) Then
                    If rs_aux.RecordCount > 0 Then
                        ' Each row found adds its billed quantity and counts as one month, so
                        ' meses_consumo ends between 0 and 3 and is the divisor of the average.
                        Do While Not rs_aux.EOF
                            consumo_3_meses += classPrincipal.ValidarCampo(rs_aux.Fields("consumo_faturado_qtdade"), "")
                            meses_consumo += 1
                            rs_aux.MoveNext()
                        Loop
                    End If
                End If
                ' The recordset is closed so the same object can be reopened by the pending-bills
                ' query.
                If rs_aux.State = ADODB.ObjectStateEnum.adStateOpen Then rs_aux.Close()

                ' Counts and sums the unpaid bills of this unit in every other month. Because the
                ' filter is <>, later months are counted as well as earlier ones. For example, two
                ' unpaid bills of 50 and 70 give total_pendente 2 and valor_pendente 120.
                sql = "SELECT COUNT(*) AS total_pendente, SUM(valor_total) AS valor_pendente "
                sql += "FROM nf "
                sql += "WHERE id_uc = """ & EscaparSql(classPrincipal.ValidarCampo(rs.Fields("id_uc"), "")) & """ "
                sql += "  AND ano_mes <> """ & EscaparSql(classPrincipal.ValidarCampo(rs.Fields("ano_mes"), "")) & """ "
                sql += "  AND data_pagamento IS NULL "
                If Consultar(sql, rs_aux) Then
                    If rs_aux.RecordCount > 0 Then
                        total_pendente = classPrincipal.ValidarCampo(rs_aux.Fields("total_pendente"), "")
                        valor_pendente = classPrincipal.ValidarCampo(rs_aux.Fields("valor_pendente"), "")
                    End If
                End If
                If rs_aux.State = ADODB.ObjectStateEnum.adStateOpen Then rs_aux.Close()

                ' Uses MySQL's INSERT ... SET form, with one assignment per column. Most numbers
                ' are quoted and left for MySQL to convert to the column type.
                sql = "INSERT INTO tmp_impressao_nf SET "
                sql += "nome_maquina = """ & nome_maquina & """, "
                sql += "numero_nf = " & classPrincipal.ValidarCampo(rs.Fields("numero_nf"), "") & ", "
                sql += "cfop = """ & EscaparSql(classPrincipal.ValidarCampo(rs.Fields("cfop"), "")) & """, "
                sql += "nome = """ & EscaparSql(classPrincipal.ValidarCampo(rs.Fields("nome"), "")) & """, "
                sql += "bairro = """ & EscaparSql(classPrincipal.ValidarCampo(rs.Fields("descricao_bairro"), "")) & """, "
                sql += "logradouro = """ & EscaparSql(classPrincipal.ValidarCampo(rs.Fields("descricao_logradouro"), "")) & """, "
                sql += "complemento = """ & EscaparSql(classPrincipal.ValidarCampo(rs.Fields("complemento"), "")) & """, "
                sql += "cep = """ & EscaparSql(classPrincipal.ValidarCampo(rs.Fields("cep"), "")) & """, "
                sql += "cidade = """ & EscaparSql(classPrincipal.ValidarCampo(rs.Fields("descricao_cidade"), "")) & """, "
                sql += "uf = """ & EscaparSql(classPrincipal.ValidarCampo(rs.Fields("uf"), "")) & """, "
                sql += "cpf_cnpj = """ & EscaparSql(classPrincipal.ValidarCampo(rs.Fields("cpf_cnpj"), "")) & """, "
                sql += "rg_ie = """ & EscaparSql(classPrincipal.ValidarCampo(rs.Fields("rg_ie"), "")) & """, "
                sql += "id_uc = """ & EscaparSql(classPrincipal.ValidarCampo(rs.Fields("id_uc"), "")) & """, "
                sql += "id_rota = """ & EscaparSql(classPrincipal.ValidarCampo(rs.Fields("id_rota"), "")) & """, "
                sql += "id_sequencia = """ & EscaparSql(classPrincipal.ValidarCampo(rs.Fields("id_sequencia"), "")) & """, "
                sql += "tarifa = """ & EscaparSql(classPrincipal.ValidarCampo(rs.Fields("tarifa"), "")) & """, "
                sql += "id_classe = """ & classPrincipal.ValidarCampo(rs.Fields("id_classe"), "") & """, "
                sql += "descricao_classe = """ & EscaparSql(classPrincipal.ValidarCampo(rs.Fields("descricao_classe"), "")) & """, "
                sql += "banco_faturamento = """ & EscaparSql(classPrincipal.ValidarCampo(rs.Fields("descricao_banco_faturamento"), "")) & """, "
                ' Dates are written as yyyy-MM-dd so that the date columns accept them whatever
                ' the workstation's locale.
                sql += "data_vencimento = """ & Format(CDate(classPrincipal.ValidarCampo(rs.Fields("data_vencimento"), "")), "yyyy-MM-dd") & """, "
                sql += "ano_mes = """ & EscaparSql(classPrincipal.ValidarCampo(rs.Fields("ano_mes"), "")) & """, "
                sql += "consumo_faturado = """ & classPrincipal.ValidarCampo(rs.Fields("consumo_faturado_qtdade"), "") & """, "
                ' CDbl turns into text using the current culture, so a decimal comma is swapped
                ' for a point. For example, 123,45 is written as 123.45.
                sql += "valor_total = """ & Replace(CDbl(classPrincipal.ValidarCampo(rs.Fields("valor_total"), "")), ",", ".") & """, "
                sql += "data_leitura = """ & Format(CDate(classPrincipal.ValidarCampo(rs.Fields("data_leitura_atual"), "")), "yyyy-MM-dd") & """, "
                sql += "data_leitura_anterior = """ & Format(CDate(classPrincipal.ValidarCampo(rs.Fields("data_leitura_anterior"), "")), "yyyy-MM-dd") & """, "
                sql += "data_apresentacao = """ & Format(CDate(classPrincipal.ValidarCampo(rs.Fields("data_apresentacao"), "")), "yyyy-MM-dd") & """, "
                sql += "data_proxima_leitura = """ & Format(CDate(classPrincipal.ValidarCampo(rs.Fields("data_leitura_proxima"), "")), "yyyy-MM-dd") & """, "
                sql += "leitura_atual = """ & classPrincipal.ValidarCampo(rs.Fields("leitura_atual"), "") & """, "
                sql += "leitura_anterior = """ & classPrincipal.ValidarCampo(rs.Fields("leitura_anterior"), "") & """, "
                sql += "consumo_lido = """ & classPrincipal.ValidarCampo(rs.Fields("consumo_lido_qtdade"), "") & """, "
                ' The sum is divided by the number of rows found. Example: 300 + 240 from only two
                ' months gives 270.
                sql += "media_consumo_3_meses = """ & Replace(CStr(If(meses_consumo > 0, consumo_3_meses / meses_consumo, 0)), ",", ".") & """, "
                ' The highest billed quantity from the bill query goes through the same
                ' comma-to-point conversion as the other decimals.
                sql += "maior_consumo = """ & Replace(CDbl(classPrincipal.ValidarCampo(rs.Fields("maior_consumo"), "")), ",", ".") & """, "
                ' dias_consumo is kept as a number because it is tested for zero and used as the
                ' divisor in the two daily figures.
                dias_consumo = CDbl(classPrincipal.ValidarCampo(rs.Fields("dias_consumo"), ""))
                sql += "dias_consumo = """ & Replace(dias_consumo, ",", ".") & """, "
                ' Billed quantity per day, for example 300 over 30 days gives 10. When
                ' dias_consumo is 0, NULL is written instead of a quotient.
                sql += "media_consumo_diario = " & If(dias_consumo = 0, "NULL", """" & Replace(CDbl(classPrincipal.ValidarCampo(rs.Fields("consumo_faturado_qtdade"), "")) / dias_consumo, ",", ".") & """") & ", "
                ' Billed value per day, taking its divisor and its NULL rule from
                ' media_consumo_diario. For example, a value of 150 over 30 days gives 5.
                sql += "valor_diario = " & If(dias_consumo = 0, "NULL", """" & Replace(CDbl(classPrincipal.ValidarCampo(rs.Fields("consumo_faturado_valor"), "")) / dias_consumo, ",", ".") & """") & ", "
                sql += "ocorrencia = """ & EscaparSql(classPrincipal.ValidarCampo(rs.Fields("ocorrencia"), "")) & """, "
                ' The reactive readings and quantity are stored in the kvarh columns.
                sql += "leitura_kvarh_anterior = """ & classPrincipal.ValidarCampo(rs.Fields("leitura_anterior_reativo"), "") & """, "
                sql += "leitura_kvarh_atual = """ & classPrincipal.ValidarCampo(rs.Fields("leitura_atual_reativo"), "") & """, "
                sql += "consumo_kvarh = """ & classPrincipal.ValidarCampo(rs.Fields("consumo_reativo_qtdade"), "") & """, "
                ' Both pending figures come from the count-and-sum query above, or stay 0 when
                ' that query returned nothing.
                sql += "valor_pendente = """ & Replace(CStr(valor_pendente), ",", ".") & """, "
                sql += "total_pendente = """ & Replace(CStr(total_pendente), ",", ".") & """, "
                sql += "numero_medidor = """ & EscaparSql(classPrincipal.ValidarCampo(rs.Fields("numero_medidor"), "")) & """, "
                sql += "constante_medidor = """ & classPrincipal.ValidarCampo(rs.Fields("constante_medidor"), "") & """, "
                sql += "fase = """ & EscaparSql(classPrincipal.ValidarCampo(rs.Fields("fase"), "")) & """, "
                sql += "tensao = """ & EscaparSql(classPrincipal.ValidarCampo(rs.Fields("tensao"), "")) & """, "
                ' Reorders the six-character reference value so its last two characters come
                ' first, followed by a slash and its first four characters. For example, "abcdef"
                ' becomes "ef/abcd".
                sql += "mes_ano_referencia = """ & Strings.Right(classPrincipal.ValidarCampo(rs.Fields("ano_mes_referencia"), ""), 2) & "/" & Strings.Left(classPrincipal.ValidarCampo(rs.Fields("ano_mes_referencia"), ""), 4) & """, "
                sql += "dec_meta = """ & classPrincipal.ValidarCampo(rs.Fields("dec_meta"), "") & """, "
                sql += "dec_realizado = """ & classPrincipal.ValidarCampo(rs.Fields("dec_realizado"), "") & """, "
                sql += "fec_meta = """ & classPrincipal.ValidarCampo(rs.Fields("fec_meta"), "") & """, "
                sql += "fec_realizado = """ & classPrincipal.ValidarCampo(rs.Fields("fec_realizado"), "") & """, "
                sql += "dmic_meta = """ & classPrincipal.ValidarCampo(rs.Fields("dmic_meta"), "") & """, "
                sql += "dmic_realizado = """ & classPrincipal.ValidarCampo(rs.Fields("dmic_realizado"), "") & """, "
                sql += "dic_meta = """ & classPrincipal.ValidarCampo(rs.Fields("dic_meta"), "") & """, "
                sql += "dic_realizado = """ & classPrincipal.ValidarCampo(rs.Fields("dic_realizado"), "") & """, "
                sql += "fic_meta = """ & classPrincipal.ValidarCampo(rs.Fields("fic_meta"), "") & """, "
                ' The last assignment has no trailing comma, which closes the SET list.
                sql += "fic_realizado = """ & classPrincipal.ValidarCampo(rs.Fields("fic_realizado"), "") & """ "
                Call Executar(sql)
            Else
                ' No row is inserted here, so the final select finds nothing for this workstation
                ' and no report opens.
                MsgBox("Fatura não encontrada", vbExclamation, "Mensagem do Sistema")
            End If
        Else
            ' Same outcome as a missing bill: no row for this workstation is written and the
            ' report is not shown.
            MsgBox("Erro ao consultar!", vbExclamation, "Mensagem do Sistema")
        End If
        ' rs is closed so that the final select can reopen it.
        If rs.State = ADODB.ObjectStateEnum.adStateOpen Then rs.Close()

        ' Reads back this workstation's staging row with the column names the report uses. REPLACE
        ' strips commas from cfop, and the CONCAT rebuilds ano_mes with the same last-two, slash,
        ' first-four layout used for mes_ano_referencia.
        sql = "SELECT numero_nf, REPLACE(cfop,',','') AS cfop, "
        sql += "nome, bairro, logradouro, complemento, cep, cidade, uf, cpf_cnpj, rg_ie, "
        sql += "id_uc, id_rota AS id_rota, id_sequencia AS id_sequencia, valor_total, id_classe AS id_classe, tarifa, descricao_classe, banco_faturamento, "
        sql += "data_vencimento, CONCAT(RIGHT(ano_mes,2),'/',LEFT(ano_mes, 4)) AS ano_mes, consumo_faturado, "
        sql += "data_leitura, data_leitura_anterior, data_apresentacao, data_proxima_leitura, "
        sql += "leitura_atual, leitura_anterior, consumo_lido, consumo_faturado, media_consumo_3_meses, maior_consumo, dias_consumo, media_consumo_diario, valor_diario, ocorrencia, "
        sql += "leitura_kvarh_anterior, leitura_kvarh_atual, consumo_kvarh, "
        sql += "valor_pendente, total_pendente, "
        sql += "numero_medidor, constante_medidor, fase, tensao, dec_meta, dec_realizado, fec_meta, fec_realizado, dmic_meta, dmic_realizado, "
        sql += "dic_meta, dic_realizado, fic_meta, fic_realizado, mes_ano_referencia "
        sql += "FROM tmp_impressao_nf "
        sql += "WHERE nome_maquina = """ & nome_maquina & """ "
        If Consultar(sql, rs) Then
            If rs.RecordCount > 0 Then
                Try
                    ' The layout file is loaded from the rel folder under the application's
                    ' directory.
                    rpt.Load(My.Application.Info.DirectoryPath & "\rel\" & "FaturaSelritraGrupoB.rpt")
                Catch ex As Exception
                    ' When the layout can't be loaded, the recordset and report are released and
                    ' the method ends without showing anything.
                    MsgBox("Não foi possível localizar o arquivo `FaturaSelritraGrupoB.rpt`!", MsgBoxStyle.Critical)
                    If rs.State = ADODB.ObjectStateEnum.adStateOpen Then rs.Close()
                    rpt.Dispose()
                    Exit Sub
                End Try
                ' The open recordset becomes the report's data. From here on, this method neither
                ' closes rs nor disposes rpt.
                rpt.SetDataSource(rs)
                ' The loaded report is passed to the viewer form through its cryRpt member.
                Dim exibir As New Apoio.UI.frmRelatorio
                exibir.Text = "Impressão Fatura " & numero_nf
                exibir.cryRpt = rpt
                ' Show(Me) opens the viewer without blocking, with this form as owner, so the
                ' method returns while the report is still on screen.
                exibir.Show(Me)
            Else
                ' With no staging row there is nothing to print, so both objects are released and
                ' no report is shown.
                If rs.State = ADODB.ObjectStateEnum.adStateOpen Then rs.Close()
                rpt.Dispose()
            End If
        End If

    End Sub

#End Region

End Class
