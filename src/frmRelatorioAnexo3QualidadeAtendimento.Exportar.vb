' Produces the Annex III outputs for the month chosen in dtpMesAno: a Crystal Reports preview from
' tmp_relatorio_atendimento, a semicolon-separated CSV of that month's orders, the ANEEL XML, and
' the IASC CSV. TotaisAneel supplies the per-line totals to both GeraXml and GeraIasc, so their
' figures for the same month match. The CSV writers share the form-level workbook exc_arq, the row
' counter pintLinha, and the target pCaminhoCsv and pNomeArquivo. GemBox saves each CSV, which is
' then rewritten as UTF-8.
Imports ADODB
Imports CrystalDecisions.CrystalReports.Engine
Imports Modulos.classPrincipal
Imports Modulos.classMySQL
Imports System.IO
Imports GemBox.Spreadsheet
Imports System.Text

Partial Public Class frmRelatorioAnexo3QualidadeAtendimento
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens RelQualidadeAtendimento.rpt over the rows already in tmp_relatorio_atendimento for one
    ''' model. It reads the month only to print the period in the header, so the rows must have been
    ''' processed beforehand.
    ''' </summary>
    Private Sub ImprimirNovo()
        Dim cryRpt As New ReportDocument
        Dim vdtmDIT As DateTime
        Dim vdtmDFT As DateTime
        Dim vRst As ADODB.Recordset
        Dim vSQL As String
        Dim tAguarde As Apoio.UI.frmAguarde

        ' The period starts at midnight on the first day of the selected month.
        vdtmDIT = New DateTime(dtpMesAno.Value.Year, dtpMesAno.Value.Month, 1, 0, 0, 0)
        ' DateSerial with month + 1 and day 0 yields the last day of the selected month, which
        ' then gets 23:59:59 appended. For December, month 13 day 0 rolls back to the 31st of
        ' December of the same year. For February in a leap year, day 0 of March gives the 29th.
        vdtmDFT = Convert.ToDateTime(Format(DateSerial(dtpMesAno.Value.Year, dtpMesAno.Value.Month + 1, 0), "yyyy-MM-dd") & " 23:59:59")

        vSQL = ""

        Dim t As New Apoio.UI.frmRelatorio

        vRst = New ADODB.Recordset
        tAguarde = New Apoio.UI.frmAguarde

        Try
            tAguarde.Show(Me)

            vSQL = "SELECT `ordem`, `descricao`, `artigo`, `padrao`, `quantidade`, `prazo_medio`, `quantidade_maior`, `valor` "
            vSQL += "FROM `tmp_relatorio_atendimento` "
            ' A ticked chkModAneel filters to model 1, otherwise to model 414. The value comes
            ' only from these two numeric literals.
            vSQL = vSQL & "WHERE `id_modelo` = " & IIf(chkModAneel.Checked, 1, 414) & " "
            vSQL += "ORDER BY `ordem` ASC"

            If Consultar(vSQL, vRst, True, True) Then
                With vRst
                    If .State = ADODB.ObjectStateEnum.adStateOpen Then
                        ' An open but empty recordset shows a prompt to choose other filters or
                        ' process first, instead of an empty report.
                        If .RecordCount > 0 Then
                            'imprimir direto
                            cryRpt.Load(My.Application.Info.DirectoryPath & "\rel\" & "RelQualidadeAtendimento.rpt")
                            cryRpt.SetDataSource(vRst)

                            ' The portrait header subreport receives the title and the period
                            ' string built from the two bounds, for example "Período de 01/..
                            ' 00:00:00 até 31/.. 23:59:59".
                            cryRpt.Subreports.Item("cab_retrato.rpt").SetDataSource(GetCabecalhoRelatorio("Anexo III - Relatório da Qualidade do Atendimento Comercial", "Período de " & Format(vdtmDIT, "dd/MM/yyyy HH:mm:ss") & " até " & Format(vdtmDFT, "dd/MM/yyyy HH:mm:ss"), ""))


                            ' The loaded report goes to the viewer form, which is shown modeless
                            ' and owned by this form.
                            t.cryRpt = cryRpt
                            t.Show(Me)
                        Else
                            MessageBox.Show("Sem registros para imprimir, favor selecionar outros filtros, ou clique em processar!", strTituloMensagem, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        End If
                        .Close()
                    End If
                End With
            End If
            tAguarde.Close()

        Catch ex As Exception
            ' Any exception from the query, the report load or the subreport lookup ends up here
            ' as a single message.
            MessageBox.Show("Erro: " & ex.Message, strTituloMensagem, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Writes one row per order of the selected month, joined with its unit's city. Rows are
    ''' ordered by ordem_b when chkModAneel is ticked and by ordem_a otherwise. Each row is written
    ''' as 21 columns to "Plan1" and saved as a semicolon CSV.
    ''' </summary>
    Private Sub Exportar()
        Dim Sql As String
        Dim rst As Recordset

        ' ano_mes is compared with the month formatted as yyyyMM and concatenated as a bare
        ' number. The comma join keeps only orders whose id_uc matches a unit.
        Sql = "SELECT anexoiii_os.*, uc.cidade " & _
              " FROM `anexoiii_os`, uc" & _
              " WHERE anexoiii_os.`id_uc` = uc.id" & _
              " AND anexoiii_os.`ano_mes` = " & Format(dtpMesAno.Value, "yyyyMM") & _
              " ORDER BY " & IIf(chkModAneel.Checked, " ordem_b", " ordem_a") & " ASC "
        rst = New Recordset
        ' Data rows start at row 1, leaving row 0 free.
        pintLinha = 1

        If Consultar(Sql, rst, True, True) Then
            With rst
                If .State = ADODB.ObjectStateEnum.adStateOpen Then
                    If .RecordCount > 0 Then

                        ' exc_arq must hold a workbook with a "Plan1" sheet before the loop.
                        ' Nothing else in this method assigns it. A cancelled folder dialog
                        ' exports nothing.
                        If Not CriaCabecalhoCsv() Then
                            .Close()
                            Exit Sub
                        End If

                        ' The progress bar is called once with the record count before the loop,
                        ' then once per written row with a step of 1.
                        Call BarraProgresso(pgb, tsslblPerc, tsslblInfo, 0, .RecordCount)

                        Do While Not .EOF
                            ' Null fields become 0 for numeric columns and an empty string for
                            ' text columns, so no cell receives DBNull.
                            exc_arq.Worksheets("Plan1").Cells(pintLinha, 0).Value = IIf(IsDBNull(.Fields("id_classificacao_comercial").Value), 0, .Fields("id_classificacao_comercial").Value)
                            exc_arq.Worksheets("Plan1").Cells(pintLinha, 1).Value = IIf(IsDBNull(.Fields("descricao").Value), "", .Fields("descricao").Value)
                            ' Money values are written as text formatted "#,##0.00" with
                            ' current-culture separators. pp is written here and again in column
                            ' 18.
                            exc_arq.Worksheets("Plan1").Cells(pintLinha, 2).Value = Format(IIf(IsDBNull(.Fields("pp").Value), 0, .Fields("pp").Value), "#,##0.00")
                            exc_arq.Worksheets("Plan1").Cells(pintLinha, 3).Value = IIf(IsDBNull(.Fields("ti").Value), "", .Fields("ti").Value)
                            exc_arq.Worksheets("Plan1").Cells(pintLinha, 4).Value = IIf(IsDBNull(.Fields("nome").Value), "", .Fields("nome").Value)
                            exc_arq.Worksheets("Plan1").Cells(pintLinha, 5).Value = IIf(IsDBNull(.Fields("cidade").Value), "", .Fields("cidade").Value)
                            exc_arq.Worksheets("Plan1").Cells(pintLinha, 6).Value = IIf(IsDBNull(.Fields("protocolo_sub").Value), 0, .Fields("protocolo_sub").Value)
                            exc_arq.Worksheets("Plan1").Cells(pintLinha, 7).Value = IIf(IsDBNull(.Fields("protocolo").Value), 0, .Fields("protocolo").Value)
                            exc_arq.Worksheets("Plan1").Cells(pintLinha, 8).Value = IIf(IsDBNull(.Fields("zona").Value), "", .Fields("zona").Value)
                            exc_arq.Worksheets("Plan1").Cells(pintLinha, 9).Value = IIf(IsDBNull(.Fields("livro").Value), "", .Fields("livro").Value)
                            exc_arq.Worksheets("Plan1").Cells(pintLinha, 10).Value = IIf(IsDBNull(.Fields("conta").Value), "", .Fields("conta").Value)
                            exc_arq.Worksheets("Plan1").Cells(pintLinha, 11).Value = IIf(IsDBNull(.Fields("grupo").Value), "", .Fields("grupo").Value)


                            ' A null date is replaced by a fixed placeholder timestamp before
                            ' CDate. Every date cell is therefore text in dd/MM/yyyy HH:mm:ss.
                            exc_arq.Worksheets("Plan1").Cells(pintLinha, 12).Value = Format(CDate(IIf(IsDBNull(.Fields("data_inicial").Value), "1900-01-01 00:00:01", .Fields("data_inicial").Value)), "dd/MM/yyyy HH:mm:ss")
                            exc_arq.Worksheets("Plan1").Cells(pintLinha, 13).Value = Format(CDate(IIf(IsDBNull(.Fields("data_termino").Value), "1900-01-01 00:00:01", .Fields("data_termino").Value)), "dd/MM/yyyy HH:mm:ss")
                            ' Columns 14 to 16 are always written as 0 and are not read from the
                            ' recordset.
                            exc_arq.Worksheets("Plan1").Cells(pintLinha, 14).Value = 0
                            exc_arq.Worksheets("Plan1").Cells(pintLinha, 15).Value = 0
                            exc_arq.Worksheets("Plan1").Cells(pintLinha, 16).Value = 0

                            exc_arq.Worksheets("Plan1").Cells(pintLinha, 17).Value = Format(IIf(IsDBNull(.Fields("eusd").Value), 0, .Fields("eusd").Value), "#,##0.00")
                            exc_arq.Worksheets("Plan1").Cells(pintLinha, 18).Value = Format(IIf(IsDBNull(.Fields("pp").Value), 0, .Fields("pp").Value), "#,##0.00")
                            exc_arq.Worksheets("Plan1").Cells(pintLinha, 19).Value = Format(IIf(IsDBNull(.Fields("pv").Value), 0, .Fields("pv").Value), "#,##0.00")
                            exc_arq.Worksheets("Plan1").Cells(pintLinha, 20).Value = Format(IIf(IsDBNull(.Fields("valor").Value), 0, .Fields("valor").Value), "#,##0.00")

                            pintLinha += 1
                            .MoveNext()
                            Call BarraProgresso(pgb, tsslblPerc, tsslblInfo, 1, 0)
                        Loop


                        ' The file name and folder come from the form-level pCaminhoCsv and
                        ' pNomeArquivo, which are not assigned in this method.
                        exc_arq.SaveCsv(pCaminhoCsv & "\" & pNomeArquivo, CsvType.SemicolonDelimited)

                        ' Reading the file back and rewriting it with Encoding.UTF8 makes
                        ' File.WriteAllText prepend a UTF-8 byte-order mark.
                        System.IO.File.WriteAllText(pCaminhoCsv & "\" & pNomeArquivo, System.IO.File.ReadAllText(pCaminhoCsv & "\" & pNomeArquivo), Encoding.UTF8)

                        MsgBox("Arquivo CSV gerado com sucesso!", MsgBoxStyle.Information, pstrSistema)
                    Else
                        MessageBox.Show("Sem dados para exportar, tente outros filtros, ou clique em processar!", strTituloMensagem, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                    ' Reached in both the empty and non-empty branches, so the recordset is closed
                    ' either way.
                    .Close()
                End If
            End With
        End If

    End Sub

    ''' <summary>
    ''' The lines of the ANEEL model (id_modelo 1) with their totals over the orders of month pAnoMes (yyyyMM) in
    ''' anexoiii_os, counted as TotalizaGrade counts them for the grid but over every city. Lines without orders come
    ''' with zeros.
    ''' </summary>
    Private Function TotaisAneel(ByVal pAnoMes As Long) As Recordset
        ' The derived table lists each distinct ordem of model 1. The LEFT JOIN keeps lines with
        ' no orders in the month, where COUNT gives 0 and IFNULL turns the null averages and sums
        ' into 0. For example, three orders with pv 2, 4, 6 and valor 0, 10, 0 give qtde 3,
        ' prazo_medio 4.00, qtde_maior 1 and valor 10.
        Return ExecutarComParametros("SELECT `a`.`ordem`, COUNT(`o`.`id`) `qtde`, IFNULL(ROUND(SUM(`o`.`pv`) / COUNT(`o`.`id`), 2), 0) `prazo_medio`," & _
                                     " IFNULL(SUM(IF(`o`.`valor` > 0, 1, 0)), 0) `qtde_maior`, IFNULL(SUM(`o`.`valor`), 0) `valor`" & _
                                     " FROM (SELECT DISTINCT `ordem` FROM `anexoiii` WHERE `id_modelo` = 1) `a`" & _
                                     " LEFT JOIN `anexoiii_os` `o` ON `o`.`ordem_b` = `a`.`ordem` AND `o`.`ano_mes` = ?" & _
                                     " GROUP BY `a`.`ordem` ORDER BY `a`.`ordem`", pAnoMes)
    End Function

    ''' <summary>
    ''' Writes the month's ANEEL XML of Annex III, named as Annex I's (APLSCR, the five-digit agent code, _QAC_,
    ''' MMyyyy, _S and the sequence padded to 3), with one Indicador per line of the ANEEL model and alteracao S when
    ''' chkXmlAlteracao is ticked, into the folder chosen, and marks the month xml_gerado = 1, so that it can no
    ''' longer be processed. A cancelled folder dialog writes and marks nothing.
    ''' </summary>
    Private Sub GeraXml()
        ' The configured code is left-padded to five digits: "123" becomes "00123". A longer code
        ' keeps only its last five characters.
        Dim strCodigoDistribuidora As String = Strings.Right("00000" & GetConfig("aneel.codigo_distribuidora", "00000"), 5)
        ' The sequence typed in txtSequencia is padded the same way to three characters, so "7"
        ' becomes "_S007".
        Dim strArquivo As String = "APLSCR" & strCodigoDistribuidora & "_QAC_" & Format(dtpMesAno.Value, "MMyyyy") & "_S" & Strings.Right("000" & txtSequencia.Text, 3) & ".XML"
        Dim mCaminho As Object = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\WELDAVIK", "CaminhoCsvQualidade", "")
        ' The yyyyMM string is converted implicitly to Long to match ano_mes in both queries.
        Dim lngAnoMes As Long = Format(dtpMesAno.Value, "yyyyMM")
        Dim strConteudo As String
        Dim rst As Recordset

        Try
            ' The whole document is built before the folder dialog opens. A failing query
            ' therefore reaches the catch without asking for a folder.
            strConteudo = "<?xml version=""1.0"" encoding=""utf-8"" standalone=""yes""?>" & vbNewLine & "<servicoSCR>" & vbNewLine
            strConteudo &= vbTab & "<referencia>" & vbNewLine
            strConteudo &= StrDup(2, vbTab) & "<agente>" & strCodigoDistribuidora & "</agente>" & vbNewLine
            strConteudo &= StrDup(2, vbTab) & "<mes_referencia>" & Format(dtpMesAno.Value.Month, "00") & "</mes_referencia>" & vbNewLine
            strConteudo &= StrDup(2, vbTab) & "<ano_referencia>" & Format(dtpMesAno.Value.Year, "0000") & "</ano_referencia>" & vbNewLine
            strConteudo &= StrDup(2, vbTab) & "<alteracao>" & IIf(chkXmlAlteracao.Checked, "S", "N") & "</alteracao>" & vbNewLine
            strConteudo &= vbTab & "</referencia>" & vbNewLine
            strConteudo &= vbTab & "<Qualidade_Atendimento_Comercial>" & vbNewLine
            rst = TotaisAneel(lngAnoMes)
            Do While Not rst.EOF
                strConteudo &= StrDup(2, vbTab) & "<Indicador>" & vbNewLine
                strConteudo &= StrDup(3, vbTab) & "<Item>" & rst.Fields("ordem").Value & "</Item>" & vbNewLine
                strConteudo &= StrDup(3, vbTab) & "<Quantidade>" & CLng(rst.Fields("qtde").Value) & "</Quantidade>" & vbNewLine
                ' prazo_medio and valor are written with "#,##0.00", so their separators follow
                ' the current culture. Quantities are written as plain integers.
                strConteudo &= StrDup(3, vbTab) & "<Prazo_medio>" & Format(rst.Fields("prazo_medio").Value, "#,##0.00") & "</Prazo_medio>" & vbNewLine
                strConteudo &= StrDup(3, vbTab) & "<Quantidade_fora_prazo>" & CLng(rst.Fields("qtde_maior").Value) & "</Quantidade_fora_prazo>" & vbNewLine
                strConteudo &= StrDup(3, vbTab) & "<Valor_compensacao>" & Format(rst.Fields("valor").Value, "#,##0.00") & "</Valor_compensacao>" & vbNewLine
                strConteudo &= StrDup(2, vbTab) & "</Indicador>" & vbNewLine
                rst.MoveNext()
            Loop
            rst.Close()
            strConteudo &= vbTab & "</Qualidade_Atendimento_Comercial>" & vbNewLine & "</servicoSCR>" & vbNewLine

            ' Reopens the folder last saved under CaminhoCsvQualidade and stores the new choice
            ' there.
            If mCaminho <> "" Then sfd.SelectedPath = mCaminho
            If sfd.ShowDialog() <> DialogResult.OK Then Exit Sub
            pCaminhoCsv = sfd.SelectedPath
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\WELDAVIK", "CaminhoCsvQualidade", pCaminhoCsv)
            File.WriteAllText(pCaminhoCsv & "\" & strArquivo, strConteudo, Encoding.UTF8)

            ' Runs only after WriteAllText succeeds, because an exception jumps to the catch
            ' first. It marks every order row of the month, not only those on model-1 lines.
            ExecutarComParametros("UPDATE `anexoiii_os` SET `xml_gerado` = 1 WHERE `ano_mes` = ?", lngAnoMes)
            MsgBox("Gerado arquivo " & strArquivo & " com sucesso em " & vbNewLine & pCaminhoCsv, MsgBoxStyle.Information, strTituloMensagem)
        Catch ex As Exception
            MessageBox.Show("Erro: " & ex.Message, strTituloMensagem, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the IASC CSV of Annex III: for each month of the IASC range (chk_IASC checked) or for the chosen month,
    ''' one row per line of the ANEEL model with its totals, as in the XML; the company code and city as in Annex I's.
    ''' A cancelled folder dialog writes nothing.
    ''' </summary>
    Private Sub GeraIasc()
        ' With chk_IASC ticked the range is taken from the two IASC pickers. Otherwise both ends
        ' are the selected month, which gives a single month.
        Dim dteMes As Date = IIf(chk_IASC.Checked, dtp_IASC_MesAno_Ini.Value, dtpMesAno.Value)
        Dim dteFim As Date = IIf(chk_IASC.Checked, dtp_IASC_MesAno_Fim.Value, dtpMesAno.Value)
        Dim strCodigoEmpresa As String = CStr(GetConfig("aneel.codigo_distribuidora", "0000"))
        Dim strMunicipio As String = LerValor("GeraIasc", "SELECT UPPER(`cidade`) FROM `empresa` WHERE `id_empresa` = ?", "", intIdEmpresa).ToString
        Dim strIbge As String = LerValor("GeraIasc", "SELECT `cod_cidade` FROM `empresa` WHERE `id_empresa` = ?", "", intIdEmpresa).ToString
        Dim mCaminho As Object = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\WELDAVIK", "CaminhoCsvIASC", "")
        Dim arrCabecalho() As String = {"Código Empresa", "Ano", "Mes", "Municipio", "IBGE", "Indicador", "QtdSrv", "PzMedSrv", "QtdSrvFpz", "VlrCmp"}
        Dim rst As Recordset

        ' A numeric code loses its leading zeros through Int64, so "00123" becomes "123". A
        ' non-numeric code is written unchanged.
        If IsNumeric(strCodigoEmpresa) Then strCodigoEmpresa = Convert.ToInt64(strCodigoEmpresa).ToString
        ' A new workbook is created on each call and the ten header captions go into row 0. Rows
        ' from an earlier export are therefore never carried over.
        exc_arq = New ExcelFile
        exc_arq.Worksheets.Add("Plan1")
        For i As Integer = 0 To arrCabecalho.Length - 1
            exc_arq.Worksheets("Plan1").Cells(0, i).Value = arrCabecalho(i)
        Next
        pintLinha = 1

        ' Only the yyyyMM part of each end appears in the name. A single-month export repeats the
        ' same month twice.
        pNomeArquivo = "IASC-ANEXOIII_" & Format(dteMes, "yyyyMM") & "_" & Format(dteFim, "yyyyMM") & ".csv"
        If mCaminho <> "" Then sfd.SelectedPath = mCaminho
        If sfd.ShowDialog() <> DialogResult.OK Then Exit Sub
        pCaminhoCsv = sfd.SelectedPath
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\WELDAVIK", "CaminhoCsvIASC", pCaminhoCsv)

        ' Setting the day to 1 lets AddMonths step cleanly. Comparing fixed-width yyyyMM strings
        ' orders months correctly. From November to the following February the loop runs four
        ' times. If the end is earlier than the start, only the header is saved.
        dteMes = DateSerial(dteMes.Year, dteMes.Month, 1)
        Do While Format(dteMes, "yyyyMM") <= Format(dteFim, "yyyyMM")
            ' The yyyyMM string is converted implicitly to the Long parameter, and each month's
            ' query returns every model-1 line.
            rst = TotaisAneel(Format(dteMes, "yyyyMM"))
            Do While Not rst.EOF
                ' Each row repeats the company code, city and IBGE code. Year and month are
                ' written as numbers, and totals are formatted as in the XML.
                Dim arrValores() As Object = {strCodigoEmpresa, dteMes.Year, dteMes.Month, strMunicipio, strIbge, rst.Fields("ordem").Value, CLng(rst.Fields("qtde").Value),
                                              Format(rst.Fields("prazo_medio").Value, "#,##0.00"), CLng(rst.Fields("qtde_maior").Value), Format(rst.Fields("valor").Value, "#,##0.00")}
                For i As Integer = 0 To arrValores.Length - 1
                    exc_arq.Worksheets("Plan1").Cells(pintLinha, i).Value = arrValores(i)
                Next
                pintLinha += 1
                rst.MoveNext()
            Loop
            rst.Close()
            dteMes = dteMes.AddMonths(1)
        Loop

        exc_arq.SaveCsv(pCaminhoCsv & "\" & pNomeArquivo, CsvType.SemicolonDelimited)
        ' As in Exportar, the saved CSV is rewritten with a UTF-8 byte-order mark.
        File.WriteAllText(pCaminhoCsv & "\" & pNomeArquivo, File.ReadAllText(pCaminhoCsv & "\" & pNomeArquivo), Encoding.UTF8)
        MsgBox("Arquivo CSV gerado com sucesso!", MsgBoxStyle.Information, pstrSistema)
    End Sub

End Class
