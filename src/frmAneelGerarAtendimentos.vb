' Builds one of three reports in a MySQL temporary table named temp_reclamacao on the shared
' dbConnection, then writes that table to semicolon-separated UTF-8 text files. Two checkboxes
' choose the mode: per-request attendance rows, electrical-damage totals per month and city, or
' active-unit counts per month and city. tsbProcessar runs the matching Processa method, which
' drops and recreates the table with that mode's own columns. tsbExportar then reads those
' columns, so it must run after processing, in the same mode and on the same connection.
' BarraProgresso drives the status-bar progress for every loop, and closing the form drops the
' table.
Imports Modulos.classMySQL
Imports Modulos.classPrincipal

''' <summary>
''' Holds no fields of its own. The only state shared between processing and exporting is the
''' temporary table on dbConnection, plus the values of the checkboxes, date pickers and txtNumCol
''' at the moment each button is pressed.
''' </summary>
Public Class frmAneelGerarAtendimentos
    '
    'Classe para gerar planilha de atendimentos
    '

    Private Sub frmAneelGerarAtendimentos_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        '   Apagando tabela temporária
        dbConnection.Execute("DROP TEMPORARY TABLE IF EXISTS `temp_reclamacao` ")
    End Sub

    ''' <summary>
    ''' Only the icon is set here. Mode-dependent enabling of the date pickers happens later, in the
    ''' checkbox handlers.
    ''' </summary>
    Private Sub frmAneelGerarAtendimentos_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' When the form is shown without an owner, this step is skipped and the form keeps its own
        ' icon.
        If Not Me.Owner Is Nothing Then
            Me.Icon = Me.Owner.Icon
        End If
    End Sub

    ''' <summary>
    ''' Fills temp_reclamacao with one row per billing reference month and city, holding the count
    ''' of billing records. The period covers every year from dtpAnoIni to dtpAnoFim. Returns True
    ''' when the work completes, including when the query finds no rows. Returns False only after an
    ''' exception, once the error has already been shown in a message box.
    ''' </summary>
    Private Function ProcessaQtdUcAtivas() As Boolean
        ' DateValue keeps only the date part, so the time in the string is discarded. The string
        ' is written day-first, so it parses only under a day-first current culture. Example:
        ' dtpAnoIni in 2019 gives 1 Jan 2019.
        Dim datDataIni As Date = DateValue("01/01/" & dtpAnoIni.Value.Date.Year & " 00:00:01")
        ' The last day of the end year. Only its yyyyMM form is used below, so 2020 becomes
        ' 202012.
        Dim datDataFin As Date = DateValue("31/12/" & dtpAnoFim.Value.Date.Year & " 23:59:59")

        Dim intAno As Integer = 0
        Dim intMes As Integer = 0
        Dim lngIbge As Long
        Dim strCodDistrib As String
        Dim rsTemp As New ADODB.Recordset
        Dim strSql As String
        Dim strCidade As String = ""
        Dim lngId As Long = 0

        Dim dblValor As Double
        Dim strFiltroCid As String = ""

        Try
            ' The distributor code is read from configuration as a string. CLng later converts it
            ' for every inserted row, so a non-numeric value throws there and ends in the Catch,
            ' which shows a message and returns False.
            strCodDistrib = GetConfig("aneel.codigo_distribuidora", 0, mySqlDataBase, "")

            '   Apagando tabela temporária
            dbConnection.Execute("DROP TEMPORARY TABLE IF EXISTS `temp_reclamacao` ")
            ' Both a temporary and a permanent table with this name are dropped. The CREATE ... IF
            ' NOT EXISTS below therefore always builds a new table with this mode's layout and
            ' never reuses one left by another mode. Any permanent table of that name in the
            ' current database is lost.
            dbConnection.Execute("DROP TABLE IF EXISTS `temp_reclamacao` ")

            'Criar tabela temporária para armazenar os resultados
            strFiltroCid = "CREATE TEMPORARY TABLE IF NOT EXISTS temp_reclamacao ( "
            ' A temporary table is visible only on this connection. It disappears when the
            ' connection closes or when FormClosing drops it, which is why processing and export
            ' must share dbConnection.
            strFiltroCid &= "`id` int(11) NOT NULL AUTO_INCREMENT, "
            strFiltroCid &= "`id_distribuidora` int(11) NOT NULL DEFAULT 0,"
            strFiltroCid &= "`id_ibge` int(11) NOT NULL DEFAULT 0,"
            strFiltroCid &= "`municipio_unidade_consumidora` varchar(255) NOT NULL DEFAULT '',"
            ' Year and month are stored as zero-padded text so that the export's ORDER BY sorts
            ' them correctly as strings. For example, '03' sorts before '10', whereas '3' would
            ' sort after '10'.
            strFiltroCid &= "`ano` char(4) NOT NULL DEFAULT '0000',"
            strFiltroCid &= "`mes` char(2) NOT NULL DEFAULT '00',"
            ' A double column holds what is an integer count here; the value is written through
            ' Math.Round(…, 2).
            strFiltroCid &= "`quantidade_uc` double NOT NULL DEFAULT 0, "
            strFiltroCid &= "PRIMARY KEY (`id`), "
            strFiltroCid &= "KEY idx_ano(`ano`), "
            strFiltroCid &= "KEY idx_mes(`mes`), "
            strFiltroCid &= "KEY idx_municipio_unidade_consumidora(`municipio_unidade_consumidora`), "
            strFiltroCid &= "KEY idx_id_ibge(`id_ibge`)) "
            ' The table starts empty after each run, so rows from an earlier run never mix into
            ' this one.
            dbConnection.Execute(strFiltroCid)

            ' Counts billing rows in the strBD_FatWin database, grouped by reference month and the
            ' unit's city. It keeps only rows with fatura_final = 0 and flgmedfat other than 'S',
            ' and joins units on both grupo and unid_id. mesano_ref is compared as a yyyyMM
            ' number: years 2019 to 2020 give BETWEEN 201901 AND 202012.
            strFiltroCid = "SELECT `nf`.`mesano_ref`, `uc`.`cidade`, COUNT(*) `qtde`  " & _
                    " FROM " & strBD_FatWin & ".`nf`, " & strBD_FatWin & ".`unidade_consumidora` `uc` " & _
                    " WHERE `nf`.`mesano_ref` BETWEEN " & Format(datDataIni, "yyyyMM") & " AND " & Format(datDataFin, "yyyyMM") & _
                    "    AND `nf`.`fatura_final` = 0 " & _
                    "   AND `nf`.`flgmedfat` <> 'S' " & _
                    "   AND `uc`.`grupo` = `nf`.`grupo` " & _
                    "   AND `uc`.`unid_id` = `nf`.`unid_id` " & _
                    " GROUP BY 1, 2 "

            ' Rows are written only when Consultar returns True and the recordset is open.
            ' Otherwise the table stays empty and the function still returns True.
            If Consultar(strFiltroCid, rsTemp, True, True) Then
                With rsTemp
                    ' A recordset that failed to open is skipped and not closed.
                    If .State = ADODB.ObjectStateEnum.adStateOpen Then
                        ' When the result is empty, the progress bar is not reset, and the table
                        ' keeps only its structure.
                        If .RecordCount > 0 Then
                            ' Tipo 0 resets the bar, with the maximum set to the row count. Each
                            ' row then advances it by one through Tipo 1.
                            Call BarraProgresso(pgb, tsslblPerc, tsslblInfo, 0, .RecordCount)
                            Do While Not (.EOF)
                                ' A NULL city becomes an empty string. The ibge lookup then
                                ' searches for nome = '' and the row is still inserted.
                                strCidade = IIf(IsDBNull(.Fields("cidade").Value), "", .Fields("cidade").Value)

                                '   Pegando o código do Ibge no faturamento
                                lngIbge = GetValorCampoTabela("ibge", strBD_FatWin & ".munic", "nome = '" & Replace(Replace(strCidade, "\", "\\"), "'", "\'") & "'", 0, True)
                                ' mesano_ref is split as text: its first four characters give the
                                ' year and its last two give the month. For example, 201903 gives
                                ' year 2019 and month 3. A NULL value is replaced by "000000",
                                ' which gives 0 and 0.
                                intAno = Strings.Left(IIf(IsDBNull(.Fields("mesano_ref").Value), "000000", .Fields("mesano_ref").Value), 4)
                                ' The month is stored as an Integer, so its leading zero is lost
                                ' here and put back when the INSERT pads it to two characters.
                                intMes = Strings.Right(IIf(IsDBNull(.Fields("mesano_ref").Value), "000000", .Fields("mesano_ref").Value), 2)
                                ' The group count from COUNT(*); a NULL becomes 0.
                                dblValor = IIf(IsDBNull(.Fields("qtde").Value), 0, .Fields("qtde").Value)
                                ' A plain INSERT is enough because the GROUP BY already yields at
                                ' most one row per month and city name.
                                strSql = "INSERT INTO `temp_reclamacao` (`id_distribuidora`, `id_ibge`, `municipio_unidade_consumidora`, `ano`, `mes`, `quantidade_uc`) VALUES "
                                ' The year and month are re-padded: Right("0000" & 2019, 4) gives
                                ' '2019' and Right("00" & 3, 2) gives '03'. The count is rounded
                                ' and any comma is replaced by a dot, because the current culture
                                ' may format decimals with a comma (12,5 becomes 12.5).
                                ' Apostrophes in the city are escaped with a backslash for the
                                ' MySQL literal.
                                strSql &= "(" & CLng(strCodDistrib) & "," & lngIbge & ", '" & strCidade.Replace("'", "\'") & "', '" & Strings.Right("0000" & intAno, 4) & "', '" & Strings.Right("00" & intMes, 2) & "', " & Replace(Math.Round(dblValor, 2), ",", ".") & ")"
                                dbConnection.Execute(strSql)
                                ' The cursor advances before the progress step, so the last step
                                ' coincides with reaching EOF.
                                .MoveNext()
                                Call BarraProgresso(pgb, tsslblPerc, tsslblInfo, 1)
                            Loop
                        End If
                        ' Close runs only inside the open-state check, so the Finally block simply
                        ' drops the reference in every case.
                        .Close()
                    End If
                End With
            End If
            ' True means the steps finished without an exception, whatever the number of rows
            ' written.
            Return True
        Catch ex As Exception
            ' Any failure, whether from the DROP/CREATE, the query, a conversion or an INSERT,
            ' ends here. Rows already inserted stay in the table.
            MessageBox.Show("Erro: " & ex.Message, strTituloMensagem, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Finally
            ' Releases the recordset reference on both the success path and the error path.
            rsTemp = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Fills temp_reclamacao with one row per year, month and city for protocols classified
    ''' '20.08'. Four queries each contribute different columns, and all writes go through
    ''' GravaDadosDanoEletrico, which inserts the row the first time a key appears and updates it
    ''' afterwards. Results from separate queries therefore merge into one row for each year, month,
    ''' city name and ibge code. The recordset is reused, and each query closes it before the next
    ''' one opens.
    ''' </summary>
    Private Function ProcessaDanosEletricos() As Boolean
        ' The same year-range bounds as the active-unit mode, here taken from dtpAnoIni and
        ' dtpAnoFim.
        Dim datDataIni As Date = DateValue("01/01/" & dtpAnoIni.Value.Date.Year & " 00:00:01")
        ' DateValue keeps only the date, so both bounds are formatted below with time 00:00:00.
        ' For example, 2019 to 2020 gives '2019-01-01 00:00:00' to '2020-12-31 00:00:00'.
        Dim datDataFin As Date = DateValue("31/12/" & dtpAnoFim.Value.Date.Year & " 23:59:59")

        Dim intAno As Integer = 0
        ' Holds the column code passed to GravaDadosDanoEletrico by the refusal-reason query. It
        ' is set by the Select Case there and is not reset between rows.
        Dim intCampo As Integer = 0
        Dim intMes As Integer = 0
        Dim lngIbge As Long
        Dim strCodDistrib As String
        Dim rsTemp As New ADODB.Recordset
        Dim strSql As String
        Dim strCidade As String = ""
        Dim lngId As Long = 0
        Dim strClasse As String
        Dim strMotivo As String

        Dim dblValor As Double
        Dim strFiltroCid As String = ""

        Try
            ' The distributor code string is later converted with CInt inside
            ' GravaDadosDanoEletrico. A non-numeric value throws there, and the error reaches this
            ' method's Catch.
            strCodDistrib = GetConfig("aneel.codigo_distribuidora", 0, mySqlDataBase, "")

            '   Apagando tabela temporária
            dbConnection.Execute("DROP TEMPORARY TABLE IF EXISTS `temp_reclamacao` ")
            ' Drops any table of this name, temporary or permanent, so the CREATE below always
            ' applies the damage layout.
            dbConnection.Execute("DROP TABLE IF EXISTS `temp_reclamacao` ")

            'Criar tabela temporária para armazenar os resultados
            strFiltroCid = "CREATE TEMPORARY TABLE IF NOT EXISTS temp_reclamacao ( "
            ' Every metric column defaults to 0. A row created by one query shows 0 for the
            ' metrics that no other query fills for that key.
            strFiltroCid &= "`id` int(11) NOT NULL AUTO_INCREMENT, "
            strFiltroCid &= "`id_distribuidora` int(11) NOT NULL DEFAULT 0,"
            strFiltroCid &= "`ano` char(4) NOT NULL DEFAULT '0000',"
            strFiltroCid &= "`mes` char(2) NOT NULL DEFAULT '00',"
            strFiltroCid &= "`municipio_unidade_consumidora` varchar(255) NOT NULL DEFAULT '',"
            strFiltroCid &= "`id_ibge` int(11) NOT NULL DEFAULT 0,"
            ' The order of these columns is the order the damage export writes them in, with codes
            ' 6 to 25 in GravaDadosDanoEletrico selecting each one.
            strFiltroCid &= "`quantidade_uc_solicitadas` double NOT NULL DEFAULT 0, "
            strFiltroCid &= "`quantidade_uc_ressarcidas` double NOT NULL DEFAULT 0, "
            strFiltroCid &= "`quantidade_pedidos_danos_eletricos` double NOT NULL DEFAULT 0, "
            strFiltroCid &= "`menor_valor_pago` double NOT NULL DEFAULT 0, "
            strFiltroCid &= "`maior_valor_pago` double NOT NULL DEFAULT 0, "
            strFiltroCid &= "`valor_medio_pago` double NOT NULL DEFAULT 0, "
            strFiltroCid &= "`valor_total_pago` double NOT NULL DEFAULT 0, "
            strFiltroCid &= "`quantidade_indeferido_motivo_a` double NOT NULL DEFAULT 0, "
            strFiltroCid &= "`quantidade_indeferido_motivo_b` double NOT NULL DEFAULT 0, "
            strFiltroCid &= "`quantidade_indeferido_motivo_c` double NOT NULL DEFAULT 0, "
            strFiltroCid &= "`quantidade_indeferido_motivo_d` double NOT NULL DEFAULT 0, "
            strFiltroCid &= "`quantidade_indeferido_motivo_e` double NOT NULL DEFAULT 0, "
            strFiltroCid &= "`quantidade_indeferido_motivo_f` double NOT NULL DEFAULT 0, "
            strFiltroCid &= "`quantidade_indeferido_motivo_g` double NOT NULL DEFAULT 0, "
            strFiltroCid &= "`quantidade_indeferido_motivo_h` double NOT NULL DEFAULT 0, "
            strFiltroCid &= "`quantidade_indeferido_motivo_i` double NOT NULL DEFAULT 0, "
            strFiltroCid &= "`quantidade_indeferido_motivo_j` double NOT NULL DEFAULT 0, "
            strFiltroCid &= "`quantidade_indeferido_motivo_k` double NOT NULL DEFAULT 0, "
            strFiltroCid &= "`quantidade_indeferido_motivo_l` double NOT NULL DEFAULT 0, "
            strFiltroCid &= "`quantidade_indeferido_motivo_o` double NOT NULL DEFAULT 0, "
            ' The indexes on ano, mes, city and id_ibge match the filter that
            ' GravaDadosDanoEletrico uses to look up an existing row.
            strFiltroCid &= "PRIMARY KEY (`id`), "
            strFiltroCid &= "KEY idx_ano(`ano`), "
            strFiltroCid &= "KEY idx_mes(`mes`), "
            strFiltroCid &= "KEY idx_municipio_unidade_consumidora(`municipio_unidade_consumidora`), "
            strFiltroCid &= "KEY idx_id_ibge(`id_ibge`)) "
            ' The table must exist before the first GravaDadosDanoEletrico call, because that call
            ' both searches and writes it.
            dbConnection.Execute(strFiltroCid)

            '   Calculando as quantidades de unidades consumidoras solicitadas
            strFiltroCid = "SELECT YEAR(`os`.`data`) `ano`, MONTH(`os`.`data`) `mes`, `uc`.`cidade`, COUNT(DISTINCT `os`.`id_uc`) `qtde_uc_sol` "
            strFiltroCid &= "  FROM `os`, `uc` "
            strFiltroCid &= " WHERE `os`.`id_class_comercial` = '20.08'"
            strFiltroCid &= "   AND `os`.`data` BETWEEN '" & Format(datDataIni, "yyyy-MM-dd HH:mm:ss") & "' AND '" & Format(datDataFin, "yyyy-MM-dd HH:mm:ss") & "' "
            strFiltroCid &= "   AND `uc`.`id` = `os`.`id_uc` "
            strFiltroCid &= "GROUP BY 1, 2, 3 "
            strFiltroCid &= "ORDER BY 1 ASC, 2 ASC "

            ' The same recordset object is reopened for each query, which works because each block
            ' closes it before the next query starts.
            If Consultar(strFiltroCid, rsTemp, True, True) Then
                With rsTemp
                    If .State = ADODB.ObjectStateEnum.adStateOpen Then
                        If .RecordCount > 0 Then
                            Call BarraProgresso(pgb, tsslblPerc, tsslblInfo, 0, .RecordCount)
                            Do While Not (.EOF)
                                strCidade = IIf(IsDBNull(.Fields("cidade").Value), "", .Fields("cidade").Value)

                                '   Pegando o código do Ibge no faturamento
                                lngIbge = GetValorCampoTabela("ibge", strBD_FatWin & ".munic", "nome = '" & Replace(Replace(strCidade, "\", "\\"), "'", "\'") & "'", 0, True)
                                ' Year and month come as numbers from YEAR() and MONTH().
                                ' GravaDadosDanoEletrico pads them, so 2020 and 5 become '2020'
                                ' and '05'.
                                intAno = IIf(IsDBNull(.Fields("ano").Value), 0, .Fields("ano").Value)
                                intMes = IIf(IsDBNull(.Fields("mes").Value), 0, .Fields("mes").Value)
                                dblValor = IIf(IsDBNull(.Fields("qtde_uc_sol").Value), 0, .Fields("qtde_uc_sol").Value)
                                ' Code 6 writes quantidade_uc_solicitadas. Because this is the
                                ' first query, it usually creates each row.
                                Call GravaDadosDanoEletrico(6, strCodDistrib, intAno, intMes, strCidade, lngIbge, dblValor)
                                .MoveNext()
                                Call BarraProgresso(pgb, tsslblPerc, tsslblInfo, 1)
                            Loop
                        End If
                        .Close()
                    End If
                End With
            End If

            '   Calculando as quantidades de pedidos de ressarcimento
            strFiltroCid = "SELECT YEAR(`os`.`data`) `ano`, MONTH(`os`.`data`) `mes`, `uc`.`cidade`, COUNT(*) `qtde_dn_sol`"
            strFiltroCid &= "  FROM `os`, `uc` "
            strFiltroCid &= " WHERE `os`.`id_class_comercial` = '20.08'"
            strFiltroCid &= "   AND `os`.`data` BETWEEN '" & Format(datDataIni, "yyyy-MM-dd HH:mm:ss") & "' AND '" & Format(datDataFin, "yyyy-MM-dd HH:mm:ss") & "' "
            strFiltroCid &= "   AND `uc`.`id` = `os`.`id_uc` "
            strFiltroCid &= "GROUP BY 1, 2, 3 "
            strFiltroCid &= "ORDER BY 1 ASC, 2 ASC "

            If Consultar(strFiltroCid, rsTemp, True, True) Then
                With rsTemp
                    If .State = ADODB.ObjectStateEnum.adStateOpen Then
                        If .RecordCount > 0 Then
                            Call BarraProgresso(pgb, tsslblPerc, tsslblInfo, 0, .RecordCount)
                            Do While Not (.EOF)
                                strCidade = IIf(IsDBNull(.Fields("cidade").Value), "", .Fields("cidade").Value)

                                '   Pegando o código do Ibge no faturamento
                                lngIbge = GetValorCampoTabela("ibge", strBD_FatWin & ".munic", "nome = '" & Replace(Replace(strCidade, "\", "\\"), "'", "\'") & "'", 0, True)
                                intAno = IIf(IsDBNull(.Fields("ano").Value), 0, .Fields("ano").Value)
                                intMes = IIf(IsDBNull(.Fields("mes").Value), 0, .Fields("mes").Value)
                                dblValor = IIf(IsDBNull(.Fields("qtde_dn_sol").Value), 0, .Fields("qtde_dn_sol").Value)
                                ' Code 8 writes quantidade_pedidos_danos_eletricos, updating the
                                ' row created by the first query when the key matches.
                                Call GravaDadosDanoEletrico(8, strCodDistrib, intAno, intMes, strCidade, lngIbge, dblValor)
                                .MoveNext()
                                Call BarraProgresso(pgb, tsslblPerc, tsslblInfo, 1)
                            Loop
                        End If
                        .Close()
                    End If
                End With
            End If

            '   Calculando as quantidades de unidades consumidoras ressarcidas
            strFiltroCid = "SELECT YEAR(`os`.`data_conclusao`) `ano`, MONTH(`os`.`data_conclusao`) `mes`, `uc`.`cidade`, "
            strFiltroCid &= "       COUNT(DISTINCT `os`.`id_uc`) `qtde_uc_res`, "
            strFiltroCid &= "       MIN(`re`.`valor_conserto`) `menor_valor`, "
            strFiltroCid &= "       MAX(`re`.`valor_conserto`) `maior_valor`,  "
            ' The average divides the total paid by the number of distinct units, not by the
            ' number of equipment rows. Example: two units with repair values 100, 200 and 300
            ' give a total of 600, an average of 300, a minimum of 100 and a maximum of 300.
            strFiltroCid &= "       (SUM(`re`.`valor_conserto`) / COUNT(DISTINCT `os`.`id_uc`)) `medio_valor`, "
            strFiltroCid &= "       SUM(`re`.`valor_conserto`) `total` "
            strFiltroCid &= "  FROM `os`, `reclamacao_equipamento` `re`, `uc` "
            strFiltroCid &= " WHERE `os`.`id_class_comercial` = '20.08'"
            strFiltroCid &= "   AND `os`.`data_conclusao` BETWEEN '" & Format(datDataIni, "yyyy-MM-dd HH:mm:ss") & "' AND '" & Format(datDataFin, "yyyy-MM-dd HH:mm:ss") & "' "
            ' Equipment rows are linked to the protocol through re.protocolo = os.id, so a
            ' protocol with several equipment rows adds each value to MIN, MAX and SUM.
            strFiltroCid &= "   AND `re`.`protocolo` = `os`.`id` "
            strFiltroCid &= "   AND `re`.`valor_conserto` > 0 "
            strFiltroCid &= "   AND `uc`.`id` = `os`.`id_uc` "
            strFiltroCid &= "GROUP BY 1, 2, 3 "
            strFiltroCid &= "ORDER BY 1 ASC, 2 ASC "

            If Consultar(strFiltroCid, rsTemp, True, True) Then
                With rsTemp
                    If .State = ADODB.ObjectStateEnum.adStateOpen Then
                        If .RecordCount > 0 Then
                            Call BarraProgresso(pgb, tsslblPerc, tsslblInfo, 0, .RecordCount)
                            Do While Not (.EOF)
                                strCidade = IIf(IsDBNull(.Fields("cidade").Value), "", .Fields("cidade").Value)

                                '   Pegando o código do Ibge no faturamento
                                lngIbge = GetValorCampoTabela("ibge", strBD_FatWin & ".munic", "nome = '" & Replace(Replace(strCidade, "\", "\\"), "'", "\'") & "'", 0, True)
                                intAno = IIf(IsDBNull(.Fields("ano").Value), 0, .Fields("ano").Value)
                                intMes = IIf(IsDBNull(.Fields("mes").Value), 0, .Fields("mes").Value)

                                '   Gravando a quantidade de unidades consumidoras indenizadas
                                dblValor = IIf(IsDBNull(.Fields("qtde_uc_res").Value), 0, .Fields("qtde_uc_res").Value)
                                ' Code 7 writes quantidade_uc_ressarcidas. The four calls that
                                ' follow for the same key find that row and update it instead of
                                ' inserting.
                                Call GravaDadosDanoEletrico(7, strCodDistrib, intAno, intMes, strCidade, lngIbge, dblValor)

                                '   Menor valor pago por ressarcimento por dano elétrico
                                dblValor = IIf(IsDBNull(.Fields("menor_valor").Value), 0, .Fields("menor_valor").Value)
                                ' Codes 9 to 12 write the minimum, maximum, average and total
                                ' values, in that order.
                                Call GravaDadosDanoEletrico(9, strCodDistrib, intAno, intMes, strCidade, lngIbge, dblValor)

                                '   Maior valor pago por ressarcimento por dano elétrico
                                dblValor = IIf(IsDBNull(.Fields("maior_valor").Value), 0, .Fields("maior_valor").Value)
                                Call GravaDadosDanoEletrico(10, strCodDistrib, intAno, intMes, strCidade, lngIbge, dblValor)

                                '   Valor médio pago por ressarcimento por dano elétrico
                                dblValor = IIf(IsDBNull(.Fields("medio_valor").Value), 0, .Fields("medio_valor").Value)
                                Call GravaDadosDanoEletrico(11, strCodDistrib, intAno, intMes, strCidade, lngIbge, dblValor)

                                '   Valor total pago por ressarcimento por dano elétrico
                                dblValor = IIf(IsDBNull(.Fields("total").Value), 0, .Fields("total").Value)
                                Call GravaDadosDanoEletrico(12, strCodDistrib, intAno, intMes, strCidade, lngIbge, dblValor)

                                .MoveNext()
                                Call BarraProgresso(pgb, tsslblPerc, tsslblInfo, 1)
                            Loop
                        End If
                        .Close()
                    End If
                End With
            End If

            '   Calculando as quantidades de unidades consumidoras indeferidas
            strFiltroCid = "SELECT YEAR(`os`.`data_conclusao`) `ano`, MONTH(`os`.`data_conclusao`) `mes`, `uc`.`cidade`, `mi`.`id_aneel_motivo_indeferimento`, COUNT(*) `qtde` "
            strFiltroCid &= "  FROM `os`, `dano_eletrico_motivo_indeferimento` `mi`, `uc` "
            strFiltroCid &= " WHERE `os`.`id_class_comercial` = '20.08'"
            strFiltroCid &= "   AND `os`.`data_conclusao` BETWEEN '" & Format(datDataIni, "yyyy-MM-dd HH:mm:ss") & "' AND '" & Format(datDataFin, "yyyy-MM-dd HH:mm:ss") & "' "
            ' Refusal reasons are linked by mi.id = os.id, so only protocols that have a reason
            ' row are counted.
            strFiltroCid &= "   AND `mi`.`id` = `os`.`id` "
            strFiltroCid &= "   AND `uc`.`id` = `os`.`id_uc` "
            strFiltroCid &= "GROUP BY 1, 2, 3, 4 "

            If Consultar(strFiltroCid, rsTemp, True, True) Then
                With rsTemp
                    If .State = ADODB.ObjectStateEnum.adStateOpen Then
                        If .RecordCount > 0 Then
                            Call BarraProgresso(pgb, tsslblPerc, tsslblInfo, 0, .RecordCount)
                            Do While Not (.EOF)
                                strCidade = IIf(IsDBNull(.Fields("cidade").Value), "", .Fields("cidade").Value)

                                '   Pegando o código do Ibge no faturamento
                                lngIbge = GetValorCampoTabela("ibge", strBD_FatWin & ".munic", "nome = '" & Replace(Replace(strCidade, "\", "\\"), "'", "\'") & "'", 0, True)
                                ' The year and month come from data_conclusao, matching the keys
                                ' written by the third query.
                                intAno = IIf(IsDBNull(.Fields("ano").Value), 0, .Fields("ano").Value)
                                intMes = IIf(IsDBNull(.Fields("mes").Value), 0, .Fields("mes").Value)
                                ' A NULL reason becomes an empty string.
                                strMotivo = IIf(IsDBNull(.Fields("id_aneel_motivo_indeferimento").Value), "", .Fields("id_aneel_motivo_indeferimento").Value)
                                ' Letters A to L and O map to codes 13 to 25, which
                                ' GravaDadosDanoEletrico turns into the matching
                                ' quantidade_indeferido_motivo column. For example, "C" gives 15,
                                ' which gives quantidade_indeferido_motivo_c.
                                Select Case strMotivo
                                    Case "A"
                                        intCampo = 13
                                    Case "B"
                                        intCampo = 14
                                    Case "C"
                                        intCampo = 15
                                    Case "D"
                                        intCampo = 16
                                    Case "E"
                                        intCampo = 17
                                    Case "F"
                                        intCampo = 18
                                    Case "G"
                                        intCampo = 19
                                    Case "H"
                                        intCampo = 20
                                    Case "I"
                                        intCampo = 21
                                    Case "J"
                                        intCampo = 22
                                    Case "K"
                                        intCampo = 23
                                    Case "L"
                                        intCampo = 24
                                    Case "O"
                                        intCampo = 25
                                End Select

                                dblValor = IIf(IsDBNull(.Fields("qtde").Value), 0, .Fields("qtde").Value)
                                ' Each reason letter for the same key updates a different column
                                ' of the same row.
                                Call GravaDadosDanoEletrico(intCampo, strCodDistrib, intAno, intMes, strCidade, lngIbge, dblValor)

                                .MoveNext()
                                Call BarraProgresso(pgb, tsslblPerc, tsslblInfo, 1)
                            Loop
                        End If
                        .Close()
                    End If
                End With
            End If

            ' True once all four queries have been processed. It does not say whether any rows
            ' were written.
            Return True
        Catch ex As Exception
            ' An error partway through leaves the table holding only the metrics written before
            ' it.
            MessageBox.Show("Erro: " & ex.Message, strTituloMensagem, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Finally
            rsTemp = Nothing
        End Try
    End Function

    'Sub que grava os dados do ressarcimento
    Private Sub GravaDadosDanoEletrico(ByVal aintCampo As Integer, ByVal astrDistribuidora As String, ByVal aintAno As Integer, ByVal aintMes As Integer, ByVal astrCidade As String, ByVal alngIbge As Long, ByVal adblValor As Double)
        ' Writes a single metric value into temp_reclamacao for a key of year, month, city and
        ' ibge code. It builds an UPDATE when VerificaRegistroTabela reports a matching row, and
        ' an INSERT ... SET otherwise. The sub has no Try, so conversion or SQL errors propagate
        ' to the calling Processa method.
        Dim strFiltro As String
        Dim strSql As String

        '   Montando o filtro
        strFiltro = "`ano` = '" & Strings.Right("0000" & aintAno, 4) & "' AND `mes` = '" & Strings.Right("00" & aintMes, 2) & "' AND `municipio_unidade_consumidora` = '" & Replace(Replace(astrCidade, "\", "\\"), "'", "\'") & "' AND `id_ibge` = " & alngIbge & " "

        strSql = ""
        Dim blnExiste As Boolean = False

        ' The key filter compares padded text, so year 2020 and month 5 match `ano` = '2020' AND
        ' `mes` = '05'. City backslashes and apostrophes are escaped the same way as in the
        ' INSERT, so the lookup matches what was stored.
        blnExiste = VerificaRegistroTabela("id", "temp_reclamacao", strFiltro)
        ' Exactly one statement is written per call: UPDATE for an existing key, INSERT for a new
        ' one.
        If blnExiste Then
            strSql = "UPDATE "
        Else
            strSql = "INSERT INTO "
        End If

        ' MySQL accepts SET assignments in both INSERT and UPDATE, so both branches share the same
        ' column list.
        strSql &= "`temp_reclamacao` SET "

        ' Key columns are set only on insert. An update changes just the single metric column
        ' chosen below.
        If Not blnExiste Then
            ' CInt throws for a non-numeric distributor code, and the exception ends the whole
            ' calling Processa run.
            strSql &= "`id_distribuidora` = " & CInt(astrDistribuidora) & ", "
            strSql &= "`ano` = '" & Strings.Right("0000" & aintAno, 4) & "', "
            strSql &= "`mes` = '" & Strings.Right("00" & aintMes, 2) & "', "
            strSql &= "`municipio_unidade_consumidora` = '" & Replace(Replace(astrCidade, "\", "\\"), "'", "\'") & "', "
            strSql &= "`id_ibge` = " & alngIbge & ", "
        End If

        '   Atribuindo o campo
        Select Case aintCampo
            ' Codes 6 to 12 select the request and payment columns, and codes 13 to 25 the
            ' refusal-reason columns A to L and O, in the table's column order.
            Case 6
                strSql &= "`quantidade_uc_solicitadas` = "
            Case 7
                strSql &= "`quantidade_uc_ressarcidas` = "
            Case 8
                strSql &= "`quantidade_pedidos_danos_eletricos` = "
            Case 9
                strSql &= "`menor_valor_pago` = "
            Case 10
                strSql &= "`maior_valor_pago` = "
            Case 11
                strSql &= "`valor_medio_pago` = "
            Case 12
                strSql &= "`valor_total_pago` = "
            Case 13
                strSql &= "`quantidade_indeferido_motivo_a` = "
            Case 14
                strSql &= "`quantidade_indeferido_motivo_b` = "
            Case 15
                strSql &= "`quantidade_indeferido_motivo_c` = "
            Case 16
                strSql &= "`quantidade_indeferido_motivo_d` = "
            Case 17
                strSql &= "`quantidade_indeferido_motivo_e` = "
            Case 18
                strSql &= "`quantidade_indeferido_motivo_f` = "
            Case 19
                strSql &= "`quantidade_indeferido_motivo_g` = "
            Case 20
                strSql &= "`quantidade_indeferido_motivo_h` = "
            Case 21
                strSql &= "`quantidade_indeferido_motivo_i` = "
            Case 22
                strSql &= "`quantidade_indeferido_motivo_j` = "
            Case 23
                strSql &= "`quantidade_indeferido_motivo_k` = "
            Case 24
                strSql &= "`quantidade_indeferido_motivo_l` = "
            Case 25
                strSql &= "`quantidade_indeferido_motivo_o` = "
        End Select

        ' The value is rounded to two decimals and any culture comma becomes a dot. For example,
        ' 1234.567 becomes 1234.57, which a comma culture prints as "1234,57" and is written as
        ' 1234.57.
        strSql &= Replace(Math.Round(adblValor, 2), ",", ".") & " "

        ' Only the UPDATE needs a WHERE clause; the INSERT has no filter.
        If blnExiste Then strSql &= " WHERE " & strFiltro
        ' Each call runs immediately on dbConnection, so the next call's existence check sees this
        ' write.
        dbConnection.Execute(strSql)
    End Sub

    ''' <summary>
    ''' Fills temp_reclamacao with one row per service-order row of the year selected in dtpMesAno.
    ''' Each row carries the derived attendance type, a numeric class code, the requester or unit
    ''' identity, address, unit class, coordinates, protocol, dates, status and origin. ExportaDados
    ''' later splits this table into one file per class code. Returns False only after an exception,
    ''' once the message has been shown.
    ''' </summary>
    Private Function ProcessaDados() As Boolean
        ' Only the year of dtpMesAno is used. The whole calendar year is selected, with both
        ' bounds formatted at time 00:00:00.
        Dim datDataIni As Date = DateValue("01/01/" & dtpMesAno.Value.Date.Year & " 00:00:01")
        Dim datDataFin As Date = DateValue("31/12/" & dtpMesAno.Value.Date.Year & " 23:59:59")
        Dim rsTemp As New ADODB.Recordset
        Dim strCodRec As String = ""
        Dim intCodConsumidor As Long = 0
        Dim intCodUc As Long = 0
        Dim strNomeRec As String = ""
        Dim strCpfRec As String = ""
        Dim strZlcUc As String = ""
        Dim intCodUcin As Long = 0
        Dim strNomeUc As String = ""
        Dim strCpfUc As String = ""
        Dim strEndereco As String = ""
        Dim strNumEnd As String = ""
        Dim strBairro As String = ""
        Dim strCidade As String = ""
        Dim lngIbge As Long
        Dim ibgeCid As Long
        Dim intClasseCidade As Long

        Dim strClasseCidade As String = ""
        Dim dblLat As Double
        Dim dblLong As Double
        Dim intConjUc As Long
        Dim strCodConj As String
        Dim intUI As Long = 0
        Dim intPc As Long = 0
        Dim dblProtocolo As Double = 0
        Dim intSubPc As Long = 0
        ' The year 1900 serves as a marker for a missing date. A conclusion date still in 1900
        ' later marks the row as open.
        Dim datDataSol As Date = "01/01/1900 00:00:01"
        Dim datDataConc As Date = "01/01/1900 00:00:01"
        Dim strStatus As String
        Dim strSubStatus As String
        Dim strConceito As String
        Dim strComp As String
        Dim strRegiao As String
        Dim lngIdClasse As Long
        Dim strDist As String
        Dim strProc As String = "NA"
        Dim strProc1 As String
        Dim lngIdUc As Long = 0
        Dim strCodDistrib As String
        ' Level 1 and channel "PAP" are constants written into every row.
        Dim intNivelAtend As Integer = 1
        Dim strTipoAtend As String = ""
        Dim strCanalAtend As String = "PAP"

        Try
            strCodDistrib = GetConfig("aneel.codigo_distribuidora", 0, mySqlDataBase, "")

            '   Apagando tabela temporária
            dbConnection.Execute("DROP TEMPORARY TABLE IF EXISTS `temp_reclamacao` ")
            ' Drops any table of this name, temporary or permanent, so the CREATE below always
            ' applies the detailed layout.
            dbConnection.Execute("DROP TABLE IF EXISTS `temp_reclamacao` ")

            'Criar tabela temporária para armazenar os resultados
            strComp = "CREATE TEMPORARY TABLE IF NOT EXISTS temp_reclamacao ( "
            ' id_class_comercial stores the integer derived from the classification, not the
            ' dotted text. The export groups and names its files by this value.
            strComp &= "`id` int(11) NOT NULL AUTO_INCREMENT, "
            ' protocolo holds the text "id/sub". Dates and times are stored in separate columns so
            ' the export can format them independently.
            strComp &= "`id_class_comercial` int(11) NOT NULL DEFAULT 0,"
            strComp &= "`id_distribuidora` int(11) NOT NULL DEFAULT 0,"
            strComp &= "`nivel_antendimento` int(11) NOT NULL DEFAULT 1, "
            strComp &= "`tipo_atendimento` char(3) NOT NULL DEFAULT 'REC', "
            strComp &= "`canal_atendimento` char(3) NOT NULL DEFAULT 'PAP', "
            strComp &= "`codigo_unidade_consumidora` varchar(11) NOT NULL DEFAULT '',"
            strComp &= "`nome_unidade_consumidora` varchar(255) NOT NULL DEFAULT '',"
            strComp &= "`cpf_cnpj` bigint(1) NOT NULL DEFAULT '0',"
            strComp &= "`endereco_unidade_consumidora` varchar(255) NOT NULL DEFAULT '',"
            strComp &= "`municipio_unidade_consumidora` varchar(255) NOT NULL DEFAULT '',"
            strComp &= "`id_ibge` int(11) NOT NULL DEFAULT 0,"
            strComp &= "`classe_unidade_consumidora` varchar(255) NOT NULL DEFAULT '',"
            strComp &= "`latitude` double NOT NULL DEFAULT 0,"
            strComp &= "`longitude` double NOT NULL DEFAULT 0,"
            strComp &= "`protocolo` varchar(255) NOT NULL DEFAULT '',"
            strComp &= "`data_solicitacao` date DEFAULT NULL,"
            strComp &= "`hora_solicitacao` time DEFAULT NULL,"
            strComp &= "`situacao_atual_atendimento` char(1) NOT NULL DEFAULT 'E', "
            strComp &= "`data_conclusao` date DEFAULT NULL,"
            strComp &= "`hora_conclusao` time DEFAULT NULL,"
            strComp &= "`conceito_detalhamento_atendimento` varchar(255) NOT NULL DEFAULT '',"
            strComp &= "`procedencia_atendimento` char(2) NOT NULL DEFAULT 'P', "
            strComp &= "`codigo_conjunto` int(11) NOT NULL DEFAULT 0, "
            strComp &= "`numero_ordem_interrupcao_associada` bigint(1) DEFAULT NULL, "
            strComp &= "`numero_ordem_ocorrencia_associada` bigint(1) DEFAULT NULL, "
            strComp &= "PRIMARY KEY (`id`)) "
            dbConnection.Execute(strComp)

            ' Reads every service order with a request date in the year, left-joined to its
            ' conclusion (matched on both id and id_sub) and to its requester, and inner-joined to
            ' its unit. Classification '30.01.01' and status 'Cancelamento' are excluded. Orders
            ' without a conclusion or requester are kept, with NULL fields that the loop replaces
            ' with defaults.
            strComp = "SELECT" & _
                      "        `consumidor`.`id` `consumidor_id`," & _
                      "        `consumidor`.`nome` `consumidor_nome`," & _
                      "        `consumidor`.`cpf_cnpj` `consumidor_cpf_cnpj`," & _
                      "        `uc`.`id` `uc_id`," & _
                      "        `uc`.`id_consumidor` `uc_id_consumidor`," & _
                      "        `uc`.`zlc` `uc_zlc`," & _
                      "        `uc`.`nome` `uc_nome`," & _
                      "        `uc`.`cpf_cnpj` `uc_cpf_cnpj`," & _
                      "        `uc`.`endereco` `uc_endereco`," & _
                      "        `uc`.`numero` `uc_numero`," & _
                      "        `uc`.`bairro` `uc_bairro`," & _
                      "        `uc`.`cidade` `uc_cidade`," & _
                      "        `uc`.`id_classe` `uc_id_classe`," & _
                      "        `uc`.`latitude` `uc_latitude`," & _
                      "        `uc`.`longitude` `uc_longitude`," & _
                      "        `uc`.`conjunto` `uc_conjunto`," & _
                      "        `os`.`id_consumidor` `os_id_consumidor`," & _
                      "        `os`.`id_uc` `os_id_uc`," & _
                      "        `os`.`id` `os_protocolo`," & _
                      "        `os`.`id_sub` `os_protocolo_sub`," & _
                      "        `os`.`id_class_comercial` `os_id_class_comercial`," & _
                      "        `os`.`data` `os_solicitacao`," & _
                      "        `os`.`data_conclusao` `os_conclusao`," & _
                      "        `os`.`status` `os_status`," & _
                      "        `os`.`status_sub` `os_status_sub`," & _
                      "        `os`.`descricao_motivo` `os_descricao_motivo`," & _
                      "        `os_conclusao`.`procedente` `os_conclusao_procedente`" & _
                      "   FROM `os` " & _
                      " LEFT JOIN `os_conclusao` ON(`os_conclusao`.`id` = `os`.`id` AND `os_conclusao`.`id_sub` = `os`.`id_sub`) " & _
                      " LEFT JOIN `consumidor` ON(`consumidor`.`id` = `os`.`id_consumidor`), " & _
                      " `uc` " & _
                      " WHERE `os`.`data` BETWEEN '" & _
                        Format(datDataIni, "yyyy-MM-dd HH:mm:ss") & "' AND '" & Format(datDataFin, "yyyy-MM-dd HH:mm:ss") & "' " & _
                      "   AND `os`.`id_class_comercial` NOT IN('30.01.01') " & _
                      "   AND `uc`.`id` = `os`.`id_uc` " & _
                      "   AND `os`.`status` <> 'Cancelamento' "
            ' With no rows or a failed query, the table stays empty and the function still returns
            ' True.
            If Consultar(strComp, rsTemp, True, True) Then
                With rsTemp
                    If .State = ADODB.ObjectStateEnum.adStateOpen Then
                        If .RecordCount > 0 Then
                            Call BarraProgresso(pgb, tsslblPerc, tsslblInfo, 0, .RecordCount)
                            Do While Not (.EOF)
                                ' The dotted classification code, for example "20.08". Its first
                                ' segment decides the attendance type.
                                strCodRec = IIf(IsDBNull(.Fields("os_id_class_comercial").Value), "", .Fields("os_id_class_comercial").Value)

                                ' The text before the first dot is the prefix: in "20.08" the dot
                                ' is at position 3, so Left takes 2 characters, giving "20". A
                                ' code with no dot makes InStr return 0, and Left with length -1
                                ' throws, which stops processing in the Catch.
                                Select Case Strings.Left(strCodRec, InStr(strCodRec, ".", CompareMethod.Binary) - 1)
                                    Case "10"
                                        strTipoAtend = "INF"
                                        strProc = "NA"
                                        ' The prefix is joined with the next two characters as a
                                        ' number, which drops a leading zero. "10.05" gives "10" &
                                        ' 5, which is 105, while "10.12" gives 1012.
                                        intUI = CLng(Strings.Left(strCodRec, 2) & (CLng(Mid(strCodRec, 4, 2))))
                                    Case "20"
                                        strTipoAtend = "REC"
                                        ' A conclusion marked procedente = 1 gives "P". Any other
                                        ' value, including NULL when there is no conclusion row,
                                        ' gives "I". The other prefixes use "NA".
                                        If IIf(IsDBNull(.Fields("os_conclusao_procedente").Value), 0, .Fields("os_conclusao_procedente").Value) = 1 Then
                                            strProc = "P"
                                        Else
                                            strProc = "I"
                                        End If
                                        intUI = CLng(Strings.Left(strCodRec, 2) & (CLng(Mid(strCodRec, 4, 2))))
                                    Case "30"
                                        strTipoAtend = "SER"
                                        strProc = "NA"
                                        intUI = CLng(Strings.Left(strCodRec, 2) & (CLng(Mid(strCodRec, 4, 2))))
                                    Case "40"
                                        strTipoAtend = "ILU"
                                        strProc = "NA"
                                        intUI = CLng(Strings.Left(strCodRec, 2) & (CLng(Mid(strCodRec, 4, 2))))
                                    Case "50"
                                        strTipoAtend = "ELO"
                                        strProc = "NA"
                                        intUI = CLng(Strings.Left(strCodRec, 2) & (CLng(Mid(strCodRec, 4, 2))))
                                    Case "60"
                                        strTipoAtend = "IMP"
                                        strProc = "NA"
                                        intUI = CLng(Strings.Left(strCodRec, 2) & (CLng(Mid(strCodRec, 4, 2))))
                                    Case "70"
                                        strTipoAtend = "OUT"
                                        strProc = "NA"
                                        intUI = CLng(Strings.Left(strCodRec, 2) & (CLng(Mid(strCodRec, 4, 2))))
                                    ' The three-digit prefix shifts the positions: "200.03" gives
                                    ' Left 3, "200", joined with Mid(5, 2), "03", which is 3,
                                    ' giving 2003.
                                    Case "200"
                                        strTipoAtend = "URG"
                                        If IIf(IsDBNull(.Fields("os_conclusao_procedente").Value), 0, .Fields("os_conclusao_procedente").Value) = 1 Then
                                            strProc = "P"
                                        Else
                                            strProc = "I"
                                        End If
                                        intUI = CLng(Strings.Left(strCodRec, 3) & (CLng(Mid(strCodRec, 5, 2))))
                                End Select

                                ' Requester fields come from the LEFT JOIN, so an order without a
                                ' requester gets 0 and empty strings.
                                intCodConsumidor = IIf(IsDBNull(.Fields("consumidor_id").Value), 0, .Fields("consumidor_id").Value)
                                strNomeRec = IIf(IsDBNull(.Fields("consumidor_nome").Value), "", .Fields("consumidor_nome").Value)
                                strCpfRec = IIf(IsDBNull(.Fields("consumidor_cpf_cnpj").Value), "", .Fields("consumidor_cpf_cnpj").Value)

                                ' The unit's own consumer id. It is compared later with the
                                ' order's consumer to decide whose name and document are exported.
                                intCodUcin = IIf(IsDBNull(.Fields("uc_id_consumidor").Value), 0, .Fields("uc_id_consumidor").Value)
                                strZlcUc = IIf(IsDBNull(.Fields("uc_zlc").Value), "", .Fields("uc_zlc").Value)
                                intCodUc = IIf(IsDBNull(.Fields("uc_id").Value), 0, .Fields("uc_id").Value)
                                strNomeUc = IIf(IsDBNull(.Fields("uc_nome").Value), "", .Fields("uc_nome").Value)
                                strCpfUc = IIf(IsDBNull(.Fields("uc_cpf_cnpj").Value), "", .Fields("uc_cpf_cnpj").Value)
                                strEndereco = IIf(IsDBNull(.Fields("uc_endereco").Value), "", .Fields("uc_endereco").Value)
                                strNumEnd = IIf(IsDBNull(.Fields("uc_numero").Value), "", .Fields("uc_numero").Value)
                                strBairro = IIf(IsDBNull(.Fields("uc_bairro").Value), "", .Fields("uc_bairro").Value)
                                strCidade = IIf(IsDBNull(.Fields("uc_cidade").Value), "", .Fields("uc_cidade").Value)
                                ' Looks up the ibge code in the strBD_FatWin municipality table by
                                ' exact city name, with the name escaped for the SQL literal.
                                ibgeCid = GetValorCampoTabela("ibge", strBD_FatWin & ".munic", "nome = '" & Replace(Replace(strCidade, "\", "\\"), "'", "\'") & "'", 0, True)
                                intClasseCidade = IIf(IsDBNull(.Fields("uc_id_classe").Value), 0, .Fields("uc_id_classe").Value)

                                ' The class id is converted to text and its first digit chosen:
                                ' 3201 gives "3", which is below 4, so IND. 9100 gives RES, and a
                                ' NULL class (0) also falls into IND. The digit strings compare
                                ' against the numeric cases after conversion.
                                Select Case Strings.Left(intClasseCidade, 1)
                                    Case Is < 4
                                        strDist = "IND"
                                    Case 4
                                        strDist = "COM"
                                    Case 5
                                        strDist = "RUR"
                                    Case 7
                                        strDist = "SER"
                                    Case 8
                                        strDist = "CPR"
                                    Case 9
                                        strDist = "RES"
                                    Case 6
                                        ' For classes starting with 6, the first two digits decide
                                        ' the value: 61 to 63 give POD and 64 gives ILP.
                                        If Strings.Left(intClasseCidade, 2) = 61 Then
                                            strDist = "POD"
                                        ElseIf Strings.Left(intClasseCidade, 2) = 62 Then
                                            strDist = "POD"
                                        ElseIf Strings.Left(intClasseCidade, 2) = 63 Then
                                            strDist = "POD"
                                        ElseIf Strings.Left(intClasseCidade, 2) = 64 Then
                                            strDist = "ILP"
                                        End If
                                End Select

                                ' A NULL coordinate becomes 0, and values are rounded to six
                                ' decimals before being written.
                                dblLat = Math.Round(Val(IIf(IsDBNull(.Fields("uc_latitude").Value), 0, .Fields("uc_latitude").Value)), 6)
                                dblLong = Math.Round(Val(IIf(IsDBNull(.Fields("uc_longitude").Value), 0, .Fields("uc_longitude").Value)), 6)

                                ' A NULL or zero set number becomes 1, so every row gets a set to
                                ' look up.
                                intConjUc = IIf(IsDBNull(.Fields("uc_conjunto").Value), 1, .Fields("uc_conjunto").Value)
                                If intConjUc = 0 Then intConjUc = 1
                                ' The value is first tried as a conjunto code. If that lookup
                                ' yields "0", it is tried as the table id, and the resulting code
                                ' is written unquoted into codigo_conjunto.
                                strCodConj = GetValorCampoTabela("codigo", "conjunto", "codigo = " & intConjUc, "0", True)
                                If strCodConj = "0" Then strCodConj = GetValorCampoTabela("codigo", "conjunto", "id = " & intConjUc, "0", True)

                                intPc = IIf(IsDBNull(.Fields("os_id_consumidor").Value), 0, .Fields("os_id_consumidor").Value)
                                lngIdUc = IIf(IsDBNull(.Fields("os_id_uc").Value), 0, .Fields("os_id_uc").Value)
                                dblProtocolo = IIf(IsDBNull(.Fields("os_protocolo").Value), 0, .Fields("os_protocolo").Value)
                                intSubPc = IIf(IsDBNull(.Fields("os_protocolo_sub").Value), 0, .Fields("os_protocolo_sub").Value)
                                ' A NULL date becomes the 1900 marker. A NULL conclusion therefore
                                ' leads to situation 'A' below.
                                datDataSol = IIf(IsDBNull(.Fields("os_solicitacao").Value), "1900-01-01 00:00:01", .Fields("os_solicitacao").Value)
                                datDataConc = IIf(IsDBNull(.Fields("os_conclusao").Value), "1900-01-01 00:00:01", .Fields("os_conclusao").Value)
                                strStatus = IIf(IsDBNull(.Fields("os_status").Value), "", .Fields("os_status").Value)
                                strSubStatus = IIf(IsDBNull(.Fields("os_status_sub").Value), "", .Fields("os_status_sub").Value)
                                strConceito = IIf(IsDBNull(.Fields("os_descricao_motivo").Value), "", .Fields("os_descricao_motivo").Value)
                                ' One INSERT per order row. No key lookup is needed because each
                                ' row has its own auto-increment id.
                                strComp = "INSERT INTO `temp_reclamacao` SET "

                                strComp &= "`id_class_comercial` = " & intUI & ", "

                                ' Unlike the other two modes, a non-numeric distributor code is
                                ' written as 0 here instead of raising an error.
                                If IsNumeric(strCodDistrib) Then
                                    strComp &= "`id_distribuidora` = " & CLng(strCodDistrib) & ", "
                                Else
                                    strComp &= "`id_distribuidora` = 0, "
                                End If

                                strComp &= "`nivel_antendimento` = " & intNivelAtend & ", "
                                strComp &= "`tipo_atendimento` = '" & strTipoAtend & "', "
                                strComp &= "`canal_atendimento` = '" & strCanalAtend & "', "

                                '   Analisando para saber o que vai gravar no campo de UC
                                strComp &= "`codigo_unidade_consumidora` = '" & Replace(Replace(strZlcUc, "\", "\\"), "'", "\'") & "', "
                                ' When the unit belongs to the same consumer as the order, the
                                ' unit's name and document are used; otherwise the requester's
                                ' are.
                                If intCodUcin = intPc Then
                                    strComp &= "`nome_unidade_consumidora` = '" & strNomeUc.Replace("'", "\'") & "', "
                                    ' Dots, dashes and slashes are stripped so the document fits
                                    ' the bigint column. For example, "12.345.678/0001-90" becomes
                                    ' 12345678000190, written unquoted. An empty document becomes
                                    ' 0.
                                    If Trim(Replace(Replace(Replace(strCpfUc, ".", ""), "-", ""), "/", "")) <> "" Then
                                        strComp &= "`cpf_cnpj` = " & Replace(Replace(Replace(strCpfUc, ".", ""), "-", ""), "/", "") & ", "
                                    Else
                                        strComp &= "`cpf_cnpj` = 0, "
                                    End If
                                Else
                                    strComp &= "`nome_unidade_consumidora` = '" & strNomeRec.Replace("'", "\'") & "', "
                                    If Trim(Replace(Replace(Replace(strCpfRec, ".", ""), "-", ""), "/", "")) <> "" Then
                                        strComp &= "`cpf_cnpj` = " & Replace(Replace(Replace(strCpfRec, ".", ""), "-", ""), "/", "") & ", "
                                    Else
                                        strComp &= "`cpf_cnpj` = 0, "
                                    End If
                                End If

                                ' The street, number and neighbourhood are combined as
                                ' "street,number - neighbourhood", with empty parts omitted. For
                                ' example, street "Rua A", number "10" and an empty neighbourhood
                                ' give "Rua A,10".
                                strComp &= "`endereco_unidade_consumidora` = '" & strEndereco.Replace("'", "\'") & _
                                           IIf(strNumEnd.Trim <> "", "," & strNumEnd.Replace("'", "\'"), "") & _
                                           IIf(strBairro.Trim <> "", " - " & strBairro.Replace("'", "\'"), "") & "', "

                                strComp &= "`municipio_unidade_consumidora` = '" & strCidade.Replace("'", "\'") & "', "
                                strComp &= "`id_ibge` = " & ibgeCid & ", "
                                strComp &= "`classe_unidade_consumidora` = '" & strDist & "', "
                                strComp &= "`latitude` = " & Replace(dblLat, ",", ".") & ", "
                                strComp &= "`longitude` = " & Replace(dblLong, ",", ".") & ", "
                                ' The protocol text joins the order id and sub-id, so id 12345
                                ' with sub 2 becomes '12345/2'. The comma replacement guards the
                                ' Double's culture formatting.
                                strComp &= "`protocolo` = '" & Replace(dblProtocolo, ",", ".") & "/" & intSubPc & "', "
                                strComp &= "`data_solicitacao` = '" & Format(datDataSol, "yyyy-MM-dd") & "', "
                                strComp &= "`hora_solicitacao` = '" & Format(datDataSol, "HH:mm:ss") & "', "

                                ' A real conclusion date marks the row 'E' and stores its date and
                                ' time. The 1900 marker marks it 'A' with NULL date and time,
                                ' which the export then writes as zero placeholders.
                                If datDataConc.Date.Year > 1900 Then
                                    strComp &= "`situacao_atual_atendimento` = 'E', "
                                    strComp &= "`data_conclusao` = '" & Format(datDataConc, "yyyy-MM-dd") & "', "
                                    strComp &= "`hora_conclusao` = '" & Format(datDataConc, "HH:mm:ss") & "', "
                                Else
                                    ' Open orders keep NULL conclusion columns rather than the
                                    ' 1900 marker.
                                    strComp &= "`situacao_atual_atendimento` = 'A', "
                                    strComp &= "`data_conclusao` = NULL, "
                                    strComp &= "`hora_conclusao` = NULL, "
                                End If

                                strComp &= "`conceito_detalhamento_atendimento` = '" & strConceito.Replace("'", "\'") & "', "
                                strComp &= "`procedencia_atendimento` = '" & strProc & "', "
                                ' strCodConj goes into an int column without quotes, so the value
                                ' returned by the lookup must be numeric text.
                                strComp &= "`codigo_conjunto` = " & strCodConj & ", "
                                strComp &= "`numero_ordem_interrupcao_associada` = NULL, "
                                strComp &= "`numero_ordem_ocorrencia_associada` = NULL "

                                ' Each order is written immediately; rows inserted before an error
                                ' stay in the table.
                                dbConnection.Execute(strComp)
                                .MoveNext()
                                Call BarraProgresso(pgb, tsslblPerc, tsslblInfo, 1)
                            Loop
                        End If
                        .Close()
                    End If
                End With
            End If
            Return True
        Catch ex As Exception
            MessageBox.Show("Erro: " & ex.Message, strTituloMensagem, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Finally
            rsTemp = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Writes the detailed table to one file per class code, named
    ''' SIGLA_atendimentos_&lt;code&gt;_&lt;year&gt;.txt in a folder chosen by the user. Rows are
    ''' sorted by code, then by request date and time, and lines are collected until the code
    ''' changes; the collected block is then written and a new one started. txtNumCol limits how
    ''' many of the 24 fields each line contains.
    ''' </summary>
    Private Sub ExportaDados()
        Dim intUC As Long
        Dim rsTemp As New ADODB.Recordset
        Dim strLinha As String = "", strId As String = "", strCaminho As String = "", strArquivo As String = "", strArq As String
        Dim strCodDistribuidora As String = ""
        Dim lngIdInt As Long = 0
        Dim lngIdAtual As Long = 0
        Dim strSql As String = ""

        Try
            ' The upper-cased sigla prefixes every file name.
            strCodDistribuidora = GetConfig("aneel.sigla_distribuidora", "", mySqlDataBase, "")
            ' The last folder used is kept under this HKEY_CURRENT_USER key and shared by all
            ' three exports.
            strCaminho = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\DDS", "CaminhoCsvQualidade", "")

            strSql = "SELECT "
            strSql &= "`id_class_comercial`,"
            strSql &= "`id_distribuidora`,"
            strSql &= "`nivel_antendimento`,"
            strSql &= "`tipo_atendimento`,"
            strSql &= "`canal_atendimento`,"
            strSql &= "`codigo_unidade_consumidora`,"
            strSql &= "`nome_unidade_consumidora`,"
            strSql &= "`cpf_cnpj`,"
            strSql &= "`endereco_unidade_consumidora`,"
            strSql &= "`municipio_unidade_consumidora`,"
            strSql &= "`id_ibge`,"
            strSql &= "`classe_unidade_consumidora`,"
            strSql &= "`latitude`,"
            strSql &= "`longitude`,"
            strSql &= "`protocolo`,"
            strSql &= "`data_solicitacao`,"
            strSql &= "`hora_solicitacao`,"
            strSql &= "`situacao_atual_atendimento`,"
            strSql &= "`data_conclusao`,"
            strSql &= "`hora_conclusao`,"
            strSql &= "`conceito_detalhamento_atendimento`,"
            strSql &= "`procedencia_atendimento`,"
            strSql &= "`codigo_conjunto`,"
            strSql &= "`numero_ordem_interrupcao_associada`,"
            strSql &= "`numero_ordem_ocorrencia_associada`"
            ' Sorting by id_class_comercial keeps each code's rows contiguous, so the group break
            ' below writes each file in one pass.
            strSql &= "  FROM `temp_reclamacao` ORDER BY `id_class_comercial` ASC, `data_solicitacao` ASC, `hora_solicitacao` ASC"

            If Consultar(strSql, rsTemp, True, True) Then
                With rsTemp
                    If .State = ADODB.ObjectStateEnum.adStateOpen Then
                        If .RecordCount > 0 Then
                            Call BarraProgresso(pgb, tsslblPerc, tsslblInfo, 0, .RecordCount)

                            ' Pre-selects the remembered folder when one has been stored.
                            If strCaminho <> "" Then
                                sfd.SelectedPath = strCaminho
                            End If

                            ' If the user cancels, nothing is written or stored.
                            If sfd.ShowDialog() <> DialogResult.OK Then
                                .Close()
                                Exit Sub
                            End If
                            strId = sfd.SelectedPath
                            ' The chosen folder is remembered before any file is written, so it is
                            ' kept even if writing fails.
                            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\DDS", "CaminhoCsvQualidade", strId)

                            ' Seeds the current group with the first row's code, so the first row
                            ' does not trigger a file write.
                            lngIdInt = IIf(IsDBNull(.Fields("id_class_comercial").Value), 0, .Fields("id_class_comercial").Value)
                            strLinha = ""
                            Do While Not (.EOF)
                                lngIdAtual = IIf(IsDBNull(.Fields("id_class_comercial").Value), 0, .Fields("id_class_comercial").Value)

                                ' When the code changes, the lines collected for the previous code
                                ' are written. For example, codes 105, 105 and 2003 write the two
                                ' 105 lines when the third row is reached; the 2003 line is
                                ' written after the loop.
                                If lngIdAtual <> lngIdInt Then
                                    '   Gravando o arquivo solicitado
                                    strArquivo = strCodDistribuidora.ToUpper & "_atendimentos_" & lngIdInt & "_" & dtpMesAno.Value.Year & ".txt"
                                    ' File.Delete does not fail when the file is absent, and
                                    ' WriteAllText then creates a new UTF-8 file with the
                                    ' collected lines.
                                    If strLinha.Trim <> "" Then
                                        ' Any existing file with the same name in the folder is
                                        ' replaced.
                                        System.IO.File.Delete(strId & "\" & strArquivo)
                                        System.IO.File.WriteAllText(strId & "\" & strArquivo, strLinha, System.Text.Encoding.UTF8)
                                    End If

                                    ' Starts the next group; the row being read now becomes its
                                    ' first line.
                                    lngIdInt = lngIdAtual
                                    strLinha = ""
                                End If

                                ' Non-numeric text resets the column count to 24, the full layout.
                                ' Each line then contains the first N fields in order, so 3 gives
                                ' "distributor;level;type". The class code itself is never a
                                ' field, only part of the file name.
                                If Not IsNumeric(txtNumCol.Text) Then txtNumCol.Text = 24
                                ' Only the first field has no leading separator, so a count of 0
                                ' or less produces empty lines.
                                If CInt(txtNumCol.Text) >= 1 Then
                                    strLinha &= IIf(IsDBNull(.Fields("id_distribuidora").Value), "", .Fields("id_distribuidora").Value)
                                End If

                                If CInt(txtNumCol.Text) >= 2 Then
                                    strLinha &= ";" & IIf(IsDBNull(.Fields("nivel_antendimento").Value), "", .Fields("nivel_antendimento").Value)
                                End If

                                If CInt(txtNumCol.Text) >= 3 Then
                                    strLinha &= ";" & IIf(IsDBNull(.Fields("tipo_atendimento").Value), "", .Fields("tipo_atendimento").Value)
                                End If

                                If CInt(txtNumCol.Text) >= 4 Then
                                    strLinha &= ";" & IIf(IsDBNull(.Fields("canal_atendimento").Value), "", .Fields("canal_atendimento").Value)
                                End If

                                If CInt(txtNumCol.Text) >= 5 Then
                                    strLinha &= ";" & IIf(IsDBNull(.Fields("codigo_unidade_consumidora").Value), "", .Fields("codigo_unidade_consumidora").Value)
                                End If

                                If CInt(txtNumCol.Text) >= 6 Then
                                    strLinha &= ";" & IIf(IsDBNull(.Fields("nome_unidade_consumidora").Value), "", .Fields("nome_unidade_consumidora").Value)
                                End If

                                If CInt(txtNumCol.Text) >= 7 Then
                                    ' NULL numeric fields become "0", while NULL text fields
                                    ' become empty strings.
                                    strLinha &= ";" & IIf(IsDBNull(.Fields("cpf_cnpj").Value), "0", .Fields("cpf_cnpj").Value)
                                End If

                                If CInt(txtNumCol.Text) >= 8 Then
                                    strLinha &= ";" & IIf(IsDBNull(.Fields("endereco_unidade_consumidora").Value), "", .Fields("endereco_unidade_consumidora").Value)
                                End If

                                If CInt(txtNumCol.Text) >= 9 Then
                                    strLinha &= ";" & IIf(IsDBNull(.Fields("municipio_unidade_consumidora").Value), "", .Fields("municipio_unidade_consumidora").Value)
                                End If

                                If CInt(txtNumCol.Text) >= 10 Then
                                    strLinha &= ";" & IIf(IsDBNull(.Fields("id_ibge").Value), "", .Fields("id_ibge").Value)
                                End If

                                If CInt(txtNumCol.Text) >= 11 Then
                                    strLinha &= ";" & IIf(IsDBNull(.Fields("classe_unidade_consumidora").Value), "", .Fields("classe_unidade_consumidora").Value)
                                End If

                                If CInt(txtNumCol.Text) >= 12 Then
                                    strLinha &= ";" & IIf(IsDBNull(.Fields("latitude").Value), "0", .Fields("latitude").Value)
                                End If

                                If CInt(txtNumCol.Text) >= 13 Then
                                    strLinha &= ";" & IIf(IsDBNull(.Fields("longitude").Value), "0", .Fields("longitude").Value)
                                End If

                                If CInt(txtNumCol.Text) >= 14 Then
                                    strLinha &= ";" & IIf(IsDBNull(.Fields("protocolo").Value), "", .Fields("protocolo").Value)
                                End If

                                If CInt(txtNumCol.Text) >= 15 Then
                                    ' Dates are written day-first as dd/MM/yyyy, and times as
                                    ' HH:mm without seconds, so 14:05:33 becomes 14:05.
                                    strLinha &= ";" & Format(IIf(IsDBNull(.Fields("data_solicitacao").Value), "01/01/1900", .Fields("data_solicitacao").Value), "dd/MM/yyyy")
                                End If

                                If CInt(txtNumCol.Text) >= 16 Then
                                    strLinha &= ";" & Format(IIf(IsDBNull(.Fields("hora_solicitacao").Value), "00:00:00", .Fields("hora_solicitacao").Value), "HH:mm")
                                End If

                                If CInt(txtNumCol.Text) >= 17 Then
                                    strLinha &= ";" & IIf(IsDBNull(.Fields("situacao_atual_atendimento").Value), "", .Fields("situacao_atual_atendimento").Value)
                                End If

                                ' Open orders have no conclusion, so fields 18 and 19 get the
                                ' placeholders 00/00/0000 and 00:00 and the columns after them
                                ' keep their positions.
                                If IsDBNull(.Fields("data_conclusao").Value) Then
                                    If CInt(txtNumCol.Text) >= 18 Then
                                        strLinha &= ";00/00/0000"
                                    End If

                                    If CInt(txtNumCol.Text) >= 19 Then
                                        strLinha &= ";00:00"
                                    End If
                                Else
                                    If CInt(txtNumCol.Text) >= 18 Then
                                        strLinha &= ";" & Format(IIf(IsDBNull(.Fields("data_conclusao").Value), "01/01/1900", .Fields("data_conclusao").Value), "dd/MM/yyyy")
                                    End If

                                    If CInt(txtNumCol.Text) >= 19 Then
                                        strLinha &= ";" & Format(IIf(IsDBNull(.Fields("hora_conclusao").Value), "00:00:00", .Fields("hora_conclusao").Value), "HH:mm")
                                    End If
                                End If

                                If CInt(txtNumCol.Text) >= 20 Then
                                    strLinha &= ";" & IIf(IsDBNull(.Fields("conceito_detalhamento_atendimento").Value), "", .Fields("conceito_detalhamento_atendimento").Value)
                                End If

                                If CInt(txtNumCol.Text) >= 21 Then
                                    strLinha &= ";" & IIf(IsDBNull(.Fields("procedencia_atendimento").Value), "", .Fields("procedencia_atendimento").Value)
                                End If

                                If CInt(txtNumCol.Text) >= 22 Then
                                    strLinha &= ";" & IIf(IsDBNull(.Fields("codigo_conjunto").Value), "0", .Fields("codigo_conjunto").Value)
                                End If

                                If CInt(txtNumCol.Text) >= 23 Then
                                    strLinha &= ";" & IIf(IsDBNull(.Fields("numero_ordem_interrupcao_associada").Value), "", .Fields("numero_ordem_interrupcao_associada").Value)
                                End If

                                If CInt(txtNumCol.Text) >= 24 Then
                                    strLinha &= ";" & IIf(IsDBNull(.Fields("numero_ordem_ocorrencia_associada").Value), "", .Fields("numero_ordem_ocorrencia_associada").Value)
                                End If

                                ' vbNewLine ends each line with a carriage return and line feed.
                                strLinha &= vbNewLine

                                .MoveNext()
                                Call BarraProgresso(pgb, tsslblPerc, tsslblInfo, 1)
                            Loop
                        End If
                        ' The last group never meets a code change inside the loop, so it is
                        ' written here, after the recordset closes, using the last code seen.
                        .Close()

                        '   Gravando o arquivo solicitado
                        strArquivo = strCodDistribuidora.ToUpper & "_atendimentos_" & lngIdInt & "_" & dtpMesAno.Value.Year & ".txt"
                        ' With no rows, or after a cancelled dialog, no file is written. The year
                        ' in the file name comes from dtpMesAno at export time, not from when the
                        ' data was processed.
                        If strLinha.Trim <> "" Then
                            System.IO.File.Delete(strId & "\" & strArquivo)
                            System.IO.File.WriteAllText(strId & "\" & strArquivo, strLinha, System.Text.Encoding.UTF8)
                        End If
                    End If
                End With
            End If
        Catch ex As Exception
            ' A write or read failure shows a message; files already written for earlier codes
            ' remain.
            MessageBox.Show("Erro: " & ex.Message, strTituloMensagem, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            rsTemp = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Writes the damage table to a single file, SIGLA_ressarcimento.txt. It produces one line per
    ''' year, month and city, in that sort order, with the 25 fields of the damage layout separated
    ''' by semicolons and no header.
    ''' </summary>
    Private Sub ExportaDadosDanoEletrico()
        Dim rsTemp As New ADODB.Recordset
        Dim strLinha As String = "", strId As String = "", strCaminho As String = "", strArquivo As String = "", strArq As String
        Dim strCodDistribuidora As String = ""
        Dim lngIdInt As Long = 0
        Dim lngIdAtual As Long = 0
        Dim strSql As String = ""

        Try
            ' Uses the same sigla configuration and remembered folder as the other exports.
            strCodDistribuidora = GetConfig("aneel.sigla_distribuidora", "", mySqlDataBase, "")
            strCaminho = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\DDS", "CaminhoCsvQualidade", "")

            strSql = "SELECT "
            strSql &= "`id_distribuidora`,"
            strSql &= "`ano`,"
            strSql &= "`mes`,"
            strSql &= "`municipio_unidade_consumidora`,"
            strSql &= "`id_ibge`,"
            strSql &= "`quantidade_uc_solicitadas`,"
            strSql &= "`quantidade_uc_ressarcidas`,"
            strSql &= "`quantidade_pedidos_danos_eletricos`,"
            strSql &= "`menor_valor_pago`,"
            strSql &= "`maior_valor_pago`,"
            strSql &= "`valor_medio_pago`,"
            strSql &= "`valor_total_pago`,"
            strSql &= "`quantidade_indeferido_motivo_a`,"
            strSql &= "`quantidade_indeferido_motivo_b`,"
            strSql &= "`quantidade_indeferido_motivo_c`,"
            strSql &= "`quantidade_indeferido_motivo_d`,"
            strSql &= "`quantidade_indeferido_motivo_e`,"
            strSql &= "`quantidade_indeferido_motivo_f`,"
            strSql &= "`quantidade_indeferido_motivo_g`,"
            strSql &= "`quantidade_indeferido_motivo_h`,"
            strSql &= "`quantidade_indeferido_motivo_i`,"
            strSql &= "`quantidade_indeferido_motivo_j`,"
            strSql &= "`quantidade_indeferido_motivo_k`,"
            strSql &= "`quantidade_indeferido_motivo_l`,"
            strSql &= "`quantidade_indeferido_motivo_o`"
            ' Selects the columns created by ProcessaDanosEletricos, so this export fails unless
            ' the damage mode was the last one processed.
            strSql &= "  FROM `temp_reclamacao` ORDER BY `ano` ASC, `mes` ASC, `municipio_unidade_consumidora` ASC"

            If Consultar(strSql, rsTemp, True, True) Then
                With rsTemp
                    If .State = ADODB.ObjectStateEnum.adStateOpen Then
                        If .RecordCount > 0 Then
                            Call BarraProgresso(pgb, tsslblPerc, tsslblInfo, 0, .RecordCount)

                            If strCaminho <> "" Then
                                sfd.SelectedPath = strCaminho
                            End If

                            ' Cancelling the folder dialog closes the recordset and exits without
                            ' writing a file or storing a folder.
                            If sfd.ShowDialog() <> DialogResult.OK Then
                                .Close()
                                Exit Sub
                            End If
                            strId = sfd.SelectedPath
                            ' Stores the chosen folder in the same registry value that the other
                            ' exports read.
                            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\DDS", "CaminhoCsvQualidade", strId)
                            strLinha = ""
                            Do While Not (.EOF)
                                ' Fields are written in the table's column order: distributor,
                                ' year, month, city, ibge, then the seven request and payment
                                ' metrics, then the reasons A to L and O.
                                strLinha &= IIf(IsDBNull(.Fields("id_distribuidora").Value), "", .Fields("id_distribuidora").Value)
                                strLinha &= ";" & IIf(IsDBNull(.Fields("ano").Value), "", .Fields("ano").Value)
                                strLinha &= ";" & IIf(IsDBNull(.Fields("mes").Value), "", .Fields("mes").Value)
                                strLinha &= ";" & IIf(IsDBNull(.Fields("municipio_unidade_consumidora").Value), "", .Fields("municipio_unidade_consumidora").Value)
                                strLinha &= ";" & IIf(IsDBNull(.Fields("id_ibge").Value), "", .Fields("id_ibge").Value)
                                ' Numeric metrics use "0" for NULL. Because the table defaults
                                ' them to 0, metrics not filled by any query also appear as 0.
                                strLinha &= ";" & IIf(IsDBNull(.Fields("quantidade_uc_solicitadas").Value), "0", .Fields("quantidade_uc_solicitadas").Value)
                                strLinha &= ";" & IIf(IsDBNull(.Fields("quantidade_uc_ressarcidas").Value), "0", .Fields("quantidade_uc_ressarcidas").Value)
                                strLinha &= ";" & IIf(IsDBNull(.Fields("quantidade_pedidos_danos_eletricos").Value), "0", .Fields("quantidade_pedidos_danos_eletricos").Value)
                                strLinha &= ";" & IIf(IsDBNull(.Fields("menor_valor_pago").Value), "0", .Fields("menor_valor_pago").Value)
                                strLinha &= ";" & IIf(IsDBNull(.Fields("maior_valor_pago").Value), "0", .Fields("maior_valor_pago").Value)
                                strLinha &= ";" & IIf(IsDBNull(.Fields("valor_medio_pago").Value), "0", .Fields("valor_medio_pago").Value)
                                strLinha &= ";" & IIf(IsDBNull(.Fields("valor_total_pago").Value), "0", .Fields("valor_total_pago").Value)
                                strLinha &= ";" & IIf(IsDBNull(.Fields("quantidade_indeferido_motivo_a").Value), "0", .Fields("quantidade_indeferido_motivo_a").Value)
                                strLinha &= ";" & IIf(IsDBNull(.Fields("quantidade_indeferido_motivo_b").Value), "0", .Fields("quantidade_indeferido_motivo_b").Value)
                                strLinha &= ";" & IIf(IsDBNull(.Fields("quantidade_indeferido_motivo_c").Value), "0", .Fields("quantidade_indeferido_motivo_c").Value)
                                strLinha &= ";" & IIf(IsDBNull(.Fields("quantidade_indeferido_motivo_d").Value), "0", .Fields("quantidade_indeferido_motivo_d").Value)
                                strLinha &= ";" & IIf(IsDBNull(.Fields("quantidade_indeferido_motivo_e").Value), "0", .Fields("quantidade_indeferido_motivo_e").Value)
                                strLinha &= ";" & IIf(IsDBNull(.Fields("quantidade_indeferido_motivo_f").Value), "0", .Fields("quantidade_indeferido_motivo_f").Value)
                                strLinha &= ";" & IIf(IsDBNull(.Fields("quantidade_indeferido_motivo_g").Value), "0", .Fields("quantidade_indeferido_motivo_g").Value)
                                strLinha &= ";" & IIf(IsDBNull(.Fields("quantidade_indeferido_motivo_h").Value), "0", .Fields("quantidade_indeferido_motivo_h").Value)
                                strLinha &= ";" & IIf(IsDBNull(.Fields("quantidade_indeferido_motivo_i").Value), "0", .Fields("quantidade_indeferido_motivo_i").Value)
                                strLinha &= ";" & IIf(IsDBNull(.Fields("quantidade_indeferido_motivo_j").Value), "0", .Fields("quantidade_indeferido_motivo_j").Value)
                                strLinha &= ";" & IIf(IsDBNull(.Fields("quantidade_indeferido_motivo_k").Value), "0", .Fields("quantidade_indeferido_motivo_k").Value)
                                strLinha &= ";" & IIf(IsDBNull(.Fields("quantidade_indeferido_motivo_l").Value), "0", .Fields("quantidade_indeferido_motivo_l").Value)
                                strLinha &= ";" & IIf(IsDBNull(.Fields("quantidade_indeferido_motivo_o").Value), "0", .Fields("quantidade_indeferido_motivo_o").Value)

                                strLinha &= vbNewLine

                                .MoveNext()
                                Call BarraProgresso(pgb, tsslblPerc, tsslblInfo, 1)
                            Loop
                        End If
                        ' Unlike ExportaDados, all lines go into one file, written after the loop.
                        .Close()

                        '   Gravando o arquivo solicitado
                        strArquivo = strCodDistribuidora.ToUpper & "_ressarcimento.txt"
                        ' The file is replaced entirely on every export that has rows.
                        If strLinha.Trim <> "" Then
                            System.IO.File.Delete(strId & "\" & strArquivo)
                            System.IO.File.WriteAllText(strId & "\" & strArquivo, strLinha, System.Text.Encoding.UTF8)
                        End If
                    End If
                End With
            End If
        Catch ex As Exception
            MessageBox.Show("Erro: " & ex.Message, strTituloMensagem, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            rsTemp = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Writes the active-unit table to SIGLA_quant_UC.txt. It produces one line per month and city
    ''' with six fields, following the same folder dialog and registry steps as the other exports.
    ''' </summary>
    Private Sub ExportaDadosUCAtivas()
        Dim rsTemp As New ADODB.Recordset
        Dim strLinha As String = "", strId As String = "", strCaminho As String = "", strArquivo As String = "", strArq As String
        Dim strCodDistribuidora As String = ""
        Dim lngIdInt As Long = 0
        Dim lngIdAtual As Long = 0
        Dim strSql As String = ""

        Try
            strCodDistribuidora = GetConfig("aneel.sigla_distribuidora", "", mySqlDataBase, "")
            strCaminho = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\DDS", "CaminhoCsvQualidade", "")

            strSql = "SELECT "
            strSql &= "`id_distribuidora`,"
            strSql &= "`id_ibge`,"
            strSql &= "`municipio_unidade_consumidora`,"
            strSql &= "`ano`,"
            strSql &= "`mes`,"
            strSql &= "`quantidade_uc`"
            ' Selects the columns created by ProcessaQtdUcAtivas, so the active-unit mode must be
            ' the last one processed.
            strSql &= "  FROM `temp_reclamacao` ORDER BY `ano` ASC, `mes` ASC, `municipio_unidade_consumidora` ASC"

            If Consultar(strSql, rsTemp, True, True) Then
                With rsTemp
                    If .State = ADODB.ObjectStateEnum.adStateOpen Then
                        If .RecordCount > 0 Then
                            Call BarraProgresso(pgb, tsslblPerc, tsslblInfo, 0, .RecordCount)

                            If strCaminho <> "" Then
                                sfd.SelectedPath = strCaminho
                            End If

                            If sfd.ShowDialog() <> DialogResult.OK Then
                                .Close()
                                Exit Sub
                            End If
                            strId = sfd.SelectedPath
                            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\DDS", "CaminhoCsvQualidade", strId)
                            strLinha = ""
                            Do While Not (.EOF)
                                ' The field order differs from the damage file: the ibge code
                                ' comes before the city, and the year and month come last, before
                                ' the count.
                                strLinha &= IIf(IsDBNull(.Fields("id_distribuidora").Value), "", .Fields("id_distribuidora").Value)
                                strLinha &= ";" & IIf(IsDBNull(.Fields("id_ibge").Value), "", .Fields("id_ibge").Value)
                                strLinha &= ";" & IIf(IsDBNull(.Fields("municipio_unidade_consumidora").Value), "", .Fields("municipio_unidade_consumidora").Value)
                                strLinha &= ";" & IIf(IsDBNull(.Fields("ano").Value), "", .Fields("ano").Value)
                                strLinha &= ";" & IIf(IsDBNull(.Fields("mes").Value), "", .Fields("mes").Value)
                                strLinha &= ";" & IIf(IsDBNull(.Fields("quantidade_uc").Value), "0", .Fields("quantidade_uc").Value)

                                strLinha &= vbNewLine

                                .MoveNext()
                                Call BarraProgresso(pgb, tsslblPerc, tsslblInfo, 1)
                            Loop
                        End If
                        .Close()

                        '   Gravando o arquivo solicitado
                        strArquivo = strCodDistribuidora.ToUpper & "_quant_UC.txt"
                        ' An empty result writes no file, and any previous file with that name is
                        ' left in place.
                        If strLinha.Trim <> "" Then
                            System.IO.File.Delete(strId & "\" & strArquivo)
                            System.IO.File.WriteAllText(strId & "\" & strArquivo, strLinha, System.Text.Encoding.UTF8)
                        End If
                    End If
                End With
            End If
        Catch ex As Exception
            MessageBox.Show("Erro: " & ex.Message, strTituloMensagem, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            rsTemp = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Tipo 0 resets the bar to a new total; any other Tipo advances it by one and refreshes both
    ''' labels. The bar stops at its maximum, so extra steps change nothing and the percentage never
    ''' divides by zero.
    ''' </summary>
    Private Sub BarraProgresso(ByRef pgbBarraProgresso As ToolStripProgressBar, ByRef Percentural As ToolStripStatusLabel, ByRef Informativo As ToolStripStatusLabel, ByVal Tipo As Integer, Optional ByVal Registros As Double = 0)
        With pgbBarraProgresso
            ' Called with Tipo 0 once before each loop, with Registros set to that query's row
            ' count.
            If Tipo = 0 Then
                .Minimum = 0
                .Value = .Minimum
                .Maximum = CInt(Registros)
                Percentural.Text = "0%"
            Else
                ' Stops at the maximum, so a count larger than the reset total leaves the bar
                ' full.
                If .Value < .Maximum Then
                    .Value += 1
                    ' The percentage is truncated, not rounded: value 7 of 12 gives 700 / 12 =
                    ' 58.33, shown as "58%".
                    Percentural.Text = Format(Fix((.Value * 100) / .Maximum), "###0") & "%"
                    ' The counter is zero-padded to the width of the maximum. With a maximum of
                    ' 1500 the mask is "0000", so value 7 shows " Processando 0007 até 1500".
                    Informativo.Text = " Processando " & Format(.Value, StrDup(Len(CStr(.Maximum)), "0")) & " até " & .Maximum
                End If
            End If
        End With
        ' DoEvents repaints the form inside long loops. It also lets other UI events, including
        ' the toolbar buttons, run before the loop finishes.
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Chooses the exporter from the checkboxes, with the damage mode taking priority. The table
    ''' read must have been built by the matching Processa method.
    ''' </summary>
    Private Sub tsbExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbExportar.Click
        If chkDanoEletrico.Checked Then
            Call ExportaDadosDanoEletrico()
        ElseIf chkQtdUcAtivas.Checked Then
            Call ExportaDadosUCAtivas()
        Else
            Call ExportaDados()
        End If
    End Sub

    ''' <summary>
    ''' Closing raises FormClosing, which drops the temporary table.
    ''' </summary>
    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs the Processa method for the selected mode. Its Boolean result is ignored because any
    ''' error has already been shown.
    ''' </summary>
    Private Sub tsbProcessar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbProcessar.Click
        If chkDanoEletrico.Checked Then
            Call ProcessaDanosEletricos()
        ElseIf chkQtdUcAtivas.Checked Then
            Call ProcessaQtdUcAtivas()
        Else
            Call ProcessaDados()
        End If
    End Sub

    ''' <summary>
    ''' Checked enables the year-range pickers and disables the single-year picker; unchecked
    ''' reverses this. Setting chkQtdUcAtivas.Checked = False also runs that box's own handler.
    ''' </summary>
    Private Sub chkDanoEletrico_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDanoEletrico.CheckedChanged
        If chkDanoEletrico.Checked Then
            dtpMesAno.Enabled = False
            dtpAnoIni.Enabled = True
            dtpAnoFim.Enabled = True
            chkQtdUcAtivas.Checked = False
        Else
            dtpMesAno.Enabled = True
            dtpAnoIni.Enabled = False
            dtpAnoFim.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the damage checkbox: checking this box enables the year-range pickers and clears
    ''' chkDanoEletrico, which runs that box's handler in turn.
    ''' </summary>
    Private Sub chkQtdUcAtivas_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkQtdUcAtivas.CheckedChanged
        If chkQtdUcAtivas.Checked Then
            dtpMesAno.Enabled = False
            dtpAnoIni.Enabled = True
            dtpAnoFim.Enabled = True
            chkDanoEletrico.Checked = False
        Else
            dtpMesAno.Enabled = True
            dtpAnoIni.Enabled = False
            dtpAnoFim.Enabled = False
        End If
    End Sub

End Class
