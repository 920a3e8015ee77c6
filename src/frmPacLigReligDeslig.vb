' Exports finished service orders of a few commercial-class groups, opened within a chosen date
' range, to an Excel workbook in a folder the user picks. The export button first asks for the
' folder, then exportar builds one MySQL query from the two date pickers and fills an ADODB
' recordset through classMySQL.Consultar. Each record becomes one spreadsheet row under a bold
' header, and the columns are auto-fitted before the file is saved. A waiting window stays open
' while this runs and is closed on every path, whether the query succeeds or not.
Imports Modulos
Imports GemBox.Spreadsheet
Imports Apoio.UI
Imports ADODB

Public Class frmPacLigReligDeslig

    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub btExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExportar.Click
        ' The export runs only when the folder dialog returns OK, because exportar later reads its
        ' SelectedPath to build the output file name.
        If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            exportar()
        End If
    End Sub
    Private Sub exportar()

        Dim sSQL = ""
        Dim rst As New ADODB.Recordset

        ' The waiting window is shown modeless with this form as owner, so the query and sheet
        ' building below keep running on the same thread while it is visible.
        Dim fAguarde As New Apoio.UI.frmAguarde("Aguarde! Gerando planilha...")
        fAguarde.Show(Me)

        sSQL = "SELECT "
        sSQL &= "os.descr_class_comercial AS Tipo, "
        sSQL &= "IF(os.ti='U','Urbana',IF(os.ti='R','Rural','')) 'Região', "
        sSQL &= "uc.Nome, "
        sSQL &= "os.sequencia_os AS Seq, "
        sSQL &= "os.id AS Protocolo, "
        ' For an 11-character zlc the three slices cover it exactly: '00112345678' gives zona
        ' '001', livro '12' and conta '345678'.
        sSQL &= "LEFT(uc.zlc,3) zona, MID(uc.zlc,4,2) livro, RIGHT(uc.zlc,6) conta, "
        sSQL &= "DATE_FORMAT(os.data,'%d/%m/%Y') AS Solicitação, "
        sSQL &= "DATE_FORMAT(os.data_conclusao,'%d/%m/%Y') AS 'Data Conclusão', "
        ' The day part is a literal 01, so this shows the first day of the conclusion month: a
        ' conclusion on day 17 of month MM gives 01/MM/yyyy.
        sSQL &= "DATE_FORMAT(os.data_conclusao ,'01/%m/%Y') 'Referência', "
        ' Branches are tested in order on the leading digit or digits. Leading 0 to 3 gives
        ' Industrial, 61 to 64 each get their own label, and a code starting with 6 followed by
        ' any other digit falls through to 'Indefinido'.
        sSQL &= "IF(LEFT(uc.id_classe,1) <4,'Industrial', IF(LEFT(uc.id_classe,1) =4,'Comercial', IF(LEFT(uc.id_classe,1) =5,'Rural', IF(LEFT(uc.id_classe,2) =61,'Poder Público Municipal', IF(LEFT(uc.id_classe,2) =62,'Poder Público Estadual', IF(LEFT(uc.id_classe,2) =63,'Poder Público Federal', IF(LEFT(uc.id_classe,2) =64,'Iluminação Pública', IF(LEFT(uc.id_classe,1) =7,'Serviço Público', IF(LEFT(uc.id_classe,1) =8,'Consumo Próprio', IF(LEFT(uc.id_classe,1) =9,'Residencial','Indefinido')))))))))) 'Classe', "
        sSQL &= "os.tipo_fase 'Fase', "
        ' The text is constant because the WHERE clause keeps only orders whose status is
        ' 'Concluída'.
        sSQL &= "'Finalizada' AS 'Situação', "
        sSQL &= "os.valor 'Valor (R$)', "
        sSQL &= "uc.unid_id_fatwin 'Unid_ID', "
        sSQL &= "uc.grupo 'Grupo', "
        sSQL &= "DATE_FORMAT(os.data,'%H:%i:%s') AS 'Hora Solicitação', "
        sSQL &= "DATE_FORMAT(os.data_conclusao,'%H:%i:%s') AS 'Hora Conclusão' "

        sSQL &= "from os "
        sSQL &= "LEFT JOIN uc ON(uc.id = os.id_uc) "
        ' Matches any code whose first five trimmed characters are one of the three groups, so
        ' '30.01.02' and '30.02.05' pass. The exclusion compares the untrimmed value, so only the
        ' exact code '30.01.01' is dropped.
        sSQL &= "WHERE LEFT(TRIM(os.id_class_comercial),5) IN ('30.01','30.02','30.03') AND os.id_class_comercial NOT IN('30.01.01') "

        ' Only the date part of each picker is used, because the format writes the times as
        ' literal text. The range therefore runs from 00:00:00 on the start day to 23:59:59 on the
        ' end day, both inclusive under BETWEEN. A record stamped exactly 00:00:00 on the start
        ' day is matched.
        sSQL &= "and os.data  between '" & Format(Convert.ToDateTime(Me.dtpInicio.Value.Date & " 00:00:00"), "yyyy-MM-dd 00:00:00") & "' and '" & Format(Convert.ToDateTime(Me.dtpFim.Value.Date & " 23:59:59"), "yyyy-MM-dd 23:59:59") & "'"

        sSQL &= "AND os.status = 'Concluída' "
        sSQL &= "AND os.status_sub = 'Aprovada' "
        sSQL &= "ORDER BY os.id_class_comercial ASC, os.ti ASC, os.data_conclusao ASC "

        ' When the query reports failure, no workbook is built and only the cleanup at the end of
        ' the method runs.
        If classMySQL.Consultar(sSQL, rst, True, True) Then
            Dim ef As New ExcelFile
            ef.DefaultFontName = "Calibri"
            ' GemBox measures font size in twentieths of a point, so 220 means 11 points.
            ef.DefaultFontSize = 220

            With ef
                .Worksheets.Add("Plan1") 'Adicionando planilha
                ' This writes each field's alias as its header. The fixed labels that follow then
                ' overwrite columns 0 to 18, so only a column added past the nineteenth would keep
                ' its alias.
                For i = 0 To rst.Fields.Count - 1
                    ' Formatando BOLD na primeira linha
                    With .Worksheets(0).Cells(0, i)
                        .Style.Font.Weight = ExcelFont.BoldWeight
                        ' Adicionando os nomes das colunas
                        .Value = rst.Fields(i).Name
                    End With
                Next

                ' These labels must stay in the same order as the SELECT list. Only Zona, Livro
                ' and Conta differ from their aliases, and only by capitalisation.
                .Worksheets(0).Cells(0, 0).Style.Font.Weight = ExcelFont.BoldWeight
                .Worksheets(0).Cells(0, 0).Value = "Tipo"

                .Worksheets(0).Cells(0, 1).Style.Font.Weight = ExcelFont.BoldWeight
                .Worksheets(0).Cells(0, 1).Value = "Região"

                .Worksheets(0).Cells(0, 2).Style.Font.Weight = ExcelFont.BoldWeight
                .Worksheets(0).Cells(0, 2).Value = "Nome"

                .Worksheets(0).Cells(0, 3).Style.Font.Weight = ExcelFont.BoldWeight
                .Worksheets(0).Cells(0, 3).Value = "Seq"

                .Worksheets(0).Cells(0, 4).Style.Font.Weight = ExcelFont.BoldWeight
                .Worksheets(0).Cells(0, 4).Value = "Protocolo"

                .Worksheets(0).Cells(0, 5).Style.Font.Weight = ExcelFont.BoldWeight
                .Worksheets(0).Cells(0, 5).Value = "Zona"

                .Worksheets(0).Cells(0, 6).Style.Font.Weight = ExcelFont.BoldWeight
                .Worksheets(0).Cells(0, 6).Value = "Livro"

                .Worksheets(0).Cells(0, 7).Style.Font.Weight = ExcelFont.BoldWeight
                .Worksheets(0).Cells(0, 7).Value = "Conta"

                .Worksheets(0).Cells(0, 8).Style.Font.Weight = ExcelFont.BoldWeight
                .Worksheets(0).Cells(0, 8).Value = "Solicitação"

                .Worksheets(0).Cells(0, 9).Style.Font.Weight = ExcelFont.BoldWeight
                .Worksheets(0).Cells(0, 9).Value = "Data Conclusão"

                .Worksheets(0).Cells(0, 10).Style.Font.Weight = ExcelFont.BoldWeight
                .Worksheets(0).Cells(0, 10).Value = "Referência"

                .Worksheets(0).Cells(0, 11).Style.Font.Weight = ExcelFont.BoldWeight
                .Worksheets(0).Cells(0, 11).Value = "Classe"

                .Worksheets(0).Cells(0, 12).Style.Font.Weight = ExcelFont.BoldWeight
                .Worksheets(0).Cells(0, 12).Value = "Fase"

                .Worksheets(0).Cells(0, 13).Style.Font.Weight = ExcelFont.BoldWeight
                .Worksheets(0).Cells(0, 13).Value = "Situação"

                .Worksheets(0).Cells(0, 14).Style.Font.Weight = ExcelFont.BoldWeight
                .Worksheets(0).Cells(0, 14).Value = "Valor (R$)"

                .Worksheets(0).Cells(0, 15).Style.Font.Weight = ExcelFont.BoldWeight
                .Worksheets(0).Cells(0, 15).Value = "Unid_ID"

                .Worksheets(0).Cells(0, 16).Style.Font.Weight = ExcelFont.BoldWeight
                .Worksheets(0).Cells(0, 16).Value = "Grupo"

                .Worksheets(0).Cells(0, 17).Style.Font.Weight = ExcelFont.BoldWeight
                .Worksheets(0).Cells(0, 17).Value = "Hora Solicitação"

                .Worksheets(0).Cells(0, 18).Style.Font.Weight = ExcelFont.BoldWeight
                .Worksheets(0).Cells(0, 18).Value = "Hora Conclusão"

                ' Iniciando na 2 linha pois a primeira esta com o recorset da 1 coluna que contem os nomer das colunas.
                While rst.EOF = False
                    ' AbsolutePosition is 1 for the first record, so data starts on row 1, just
                    ' below the header in row 0. Each row copies fields 0 to 18 by position, so
                    ' the query must keep these 19 columns in this order.
                    .Worksheets(0).Cells(CInt(rst.AbsolutePosition.ToString()), 1).Style.NumberFormat = "0"
                    .Worksheets(0).Cells(CInt(rst.AbsolutePosition.ToString()), 0).Value = rst.Fields(0).Value
                    .Worksheets(0).Cells(CInt(rst.AbsolutePosition.ToString()), 1).Value = rst.Fields(1).Value
                    .Worksheets(0).Cells(CInt(rst.AbsolutePosition.ToString()), 2).Value = rst.Fields(2).Value
                    .Worksheets(0).Cells(CInt(rst.AbsolutePosition.ToString()), 3).Value = rst.Fields(3).Value
                    .Worksheets(0).Cells(CInt(rst.AbsolutePosition.ToString()), 4).Value = rst.Fields(4).Value
                    .Worksheets(0).Cells(CInt(rst.AbsolutePosition.ToString()), 5).Value = rst.Fields(5).Value
                    .Worksheets(0).Cells(CInt(rst.AbsolutePosition.ToString()), 6).Value = rst.Fields(6).Value
                    .Worksheets(0).Cells(CInt(rst.AbsolutePosition.ToString()), 7).Value = rst.Fields(7).Value
                    .Worksheets(0).Cells(CInt(rst.AbsolutePosition.ToString()), 8).Value = rst.Fields(8).Value
                    .Worksheets(0).Cells(CInt(rst.AbsolutePosition.ToString()), 9).Value = rst.Fields(9).Value
                    .Worksheets(0).Cells(CInt(rst.AbsolutePosition.ToString()), 10).Value = rst.Fields(10).Value
                    .Worksheets(0).Cells(CInt(rst.AbsolutePosition.ToString()), 11).Value = rst.Fields(11).Value
                    .Worksheets(0).Cells(CInt(rst.AbsolutePosition.ToString()), 12).Value = rst.Fields(12).Value
                    .Worksheets(0).Cells(CInt(rst.AbsolutePosition.ToString()), 13).Value = rst.Fields(13).Value
                    .Worksheets(0).Cells(CInt(rst.AbsolutePosition.ToString()), 14).Value = rst.Fields(14).Value
                    .Worksheets(0).Cells(CInt(rst.AbsolutePosition.ToString()), 15).Value = rst.Fields(15).Value
                    .Worksheets(0).Cells(CInt(rst.AbsolutePosition.ToString()), 16).Value = rst.Fields(16).Value
                    .Worksheets(0).Cells(CInt(rst.AbsolutePosition.ToString()), 17).Value = rst.Fields(17).Value
                    .Worksheets(0).Cells(CInt(rst.AbsolutePosition.ToString()), 18).Value = rst.Fields(18).Value
                    ' Without this step EOF never becomes true and the loop never ends.
                    rst.MoveNext()
                End While

                'Autofit colunas
                Dim ws As ExcelWorksheet = .Worksheets(0)
                ' The count of used columns sets how many columns are auto-fitted, starting at
                ' column 0.
                Dim numColumns As Integer = ws.CalculateMaxUsedColumns()

                For col As Integer = 0 To numColumns - 1
                    ws.Columns(col).AutoFit()
                Next
            End With
            ' The waiting window is closed before saving, so the result or error message box is
            ' not covered by it.
            If Not fAguarde.IsDisposed Then
                fAguarde.Close()
            End If
            Try
                ' The name carries the month and year of both pickers. Start month 03 and end
                ' month 05 of year YYYY give PAC_LIG.RELIG.DESLIG.-03YYYY-05YYYY.xlsx. Any save
                ' error is caught and shown instead of being thrown.
                ef.SaveXlsx(Me.FolderBrowserDialog1.SelectedPath & "\PAC_LIG.RELIG.DESLIG.-" & Format(Me.dtpInicio.Value, "MMyyyy") & "-" & Format(Me.dtpFim.Value, "MMyyyy") & ".xlsx")
                MsgBox("Concluído!", MsgBoxStyle.Information)
            Catch ex As Exception
                MsgBox("Ocorreu um erro ao gravar o arquivo!" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Exclamation)
            End Try
        End If
        ' The recordset is closed only if it is open, so this step is skipped when the query never
        ' opened it.
        If rst.State = ADODB.ObjectStateEnum.adStateOpen Then
            rst.Close()
        End If
        ' On a failed query the window is still open, so it is closed here. After a success it was
        ' already closed and disposed above, and this check skips a second close.
        If Not fAguarde.IsDisposed Then
            fAguarde.Close()
        End If
    End Sub
End Class
