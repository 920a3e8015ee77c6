''' <summary>
''' Exports concluded complaint service orders in a date range to an Excel workbook in a folder the
''' user picks. The export button opens a folder dialog and, on OK, exportar runs a MySQL query
''' through Modulos.classMySQL.Consultar into an ADO recordset. It copies each row into the first
''' worksheet with GemBox.Spreadsheet, auto-fits the columns and saves an .xlsx file. A wait form
''' stays visible during the work, and the recordset is closed at the end. The two date pickers set
''' both the query's date range and the file name.
''' </summary>
Public Class frmPACReclamacoes

    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub btExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExportar.Click
        ' exportar reads FolderBrowserDialog1.SelectedPath, so it runs only after the dialog
        ' returns OK; cancelling exports nothing.
        If FolderBrowserDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Call exportar()
        End If
    End Sub

    Private Sub exportar()

        Dim objAguarde As Apoio.UI.frmAguarde

        Dim SQL As String = ""

        Dim objRecord As New ADODB.Recordset

        ' The wait form is shown modeless, with this form as owner, so the query and sheet
        ' building go on while it is visible.
        objAguarde = New Apoio.UI.frmAguarde("Aguarde! Gerando planilha...")
        objAguarde.Show(Me)

        SQL = "SELECT "
        SQL = SQL + "date_format(os.data ,'%Y-%m-%d') solicitado, "
        SQL = SQL + "date_format(os.data ,'%H:%i:%S') hora_soli, "
        SQL = SQL + "date_format(os.data_conclusao ,'%Y-%m-%d') concluido, "
        SQL = SQL + "date_format(os.data_conclusao ,'%H:%i:%S') hora_conclu, "
        ' Gives S only when the joined row has procedente 1; a 0, or no matching os_conclusao row
        ' (NULL through the left join, turned into 0 by ifnull), gives N.
        SQL = SQL + "if(ifnull(os_conclusao.procedente,0)=1,'S','N') procedente, "
        SQL = SQL + "os.prazo, 0 gravidade, 1 resolvida, "
        ' Maps each listed class code to its position in the chain, from 1 to 17; for example
        ' '20.01' gives 4, and any code not listed also ends as 17.
        SQL = SQL + "if(os.id_class_comercial = '200.01',1, if(os.id_class_comercial = '20.06',2, if(os.id_class_comercial = '20.08',3, if(os.id_class_comercial = '20.01',4, if(os.id_class_comercial = '20.02',5, if(os.id_class_comercial = '20.13',6, if(os.id_class_comercial = '20.12',7, if(os.id_class_comercial = '20.14',8, if(os.id_class_comercial = '20.11',9, if(os.id_class_comercial = '20.15',10, if(os.id_class_comercial = '20.05',11, if(os.id_class_comercial = '20.03',12, if(os.id_class_comercial = '20.09',13, if(os.id_class_comercial = '20.04',14, if(os.id_class_comercial = '20.10',15, if(os.id_class_comercial = '20.07',16, if(os.id_class_comercial = '20.17',17,17))))))))))))))))) tp_recl "
        SQL = SQL + "from os "
        SQL = SQL + "left join os_conclusao on(os_conclusao.id = os.id) "
        ' The first two characters of the trimmed code are compared with the number 20, so MySQL
        ' converts them and codes such as '20.06' and also '200.01' pass.
        SQL = SQL + "where left(trim(os.id_class_comercial),2) = 20 "

        ' The formats fix the times, so the range runs from 00:00:00 on the start day to 23:59:59
        ' on the end day whatever time the pickers hold.
        SQL = SQL + "and os.data  between '" & Format(Convert.ToDateTime(dtpInicio.Value.Date & " 00:00:00"), "yyyy-MM-dd 00:00:00") & "' and '" & Format(Convert.ToDateTime(dtpFim.Value.Date & " 23:59:59"), "yyyy-MM-dd 23:59:59") & "'"

        ' Drops rows without a conclusion date: a NULL date makes this comparison NULL, which the
        ' WHERE treats as false.
        SQL = SQL + " AND os.data_conclusao <>'' "


        ' A workbook is built and saved only when the query succeeds; otherwise control falls
        ' through to the cleanup below.
        If Modulos.classMySQL.Consultar(SQL, objRecord, True, True) = True Then

            Dim objExcelFile As New GemBox.Spreadsheet.ExcelFile
            Dim ws As GemBox.Spreadsheet.ExcelWorksheet

            Dim intColuna As Integer
            Dim intColunaMax As Integer

            objExcelFile.DefaultFontName = "Calibri"
            objExcelFile.DefaultFontSize = 220

            With objExcelFile

                .Worksheets.Add("Plan1")

                'cria coluna com os nomes dos campos

                For intColuna = 0 To objRecord.Fields.Count - 1
                    ' Writes every field name as a bold header in row 0; the next block then
                    ' replaces the names of all nine query columns with display captions.
                    .Worksheets(0).Cells(0, intColuna).Style.Font.Weight = GemBox.Spreadsheet.ExcelFont.BoldWeight
                    .Worksheets(0).Cells(0, intColuna).Value = objRecord.Fields(intColuna).Name
                Next

                .Worksheets(0).Cells(0, 0).Style.Font.Weight = GemBox.Spreadsheet.ExcelFont.BoldWeight
                .Worksheets(0).Cells(0, 0).Value = "Solicitação"
                .Worksheets(0).Cells(0, 1).Style.Font.Weight = GemBox.Spreadsheet.ExcelFont.BoldWeight
                .Worksheets(0).Cells(0, 1).Value = "Hora Sol"
                .Worksheets(0).Cells(0, 2).Style.Font.Weight = GemBox.Spreadsheet.ExcelFont.BoldWeight
                .Worksheets(0).Cells(0, 2).Value = "Conclusão"
                .Worksheets(0).Cells(0, 3).Style.Font.Weight = GemBox.Spreadsheet.ExcelFont.BoldWeight
                .Worksheets(0).Cells(0, 3).Value = "Hora Concl"
                .Worksheets(0).Cells(0, 4).Style.Font.Weight = GemBox.Spreadsheet.ExcelFont.BoldWeight
                .Worksheets(0).Cells(0, 4).Value = "Proc"
                .Worksheets(0).Cells(0, 5).Style.Font.Weight = GemBox.Spreadsheet.ExcelFont.BoldWeight
                .Worksheets(0).Cells(0, 5).Value = "Prazo"
                .Worksheets(0).Cells(0, 6).Style.Font.Weight = GemBox.Spreadsheet.ExcelFont.BoldWeight
                .Worksheets(0).Cells(0, 6).Value = "Gravidade"
                .Worksheets(0).Cells(0, 7).Style.Font.Weight = GemBox.Spreadsheet.ExcelFont.BoldWeight
                .Worksheets(0).Cells(0, 7).Value = "Resolvida"
                .Worksheets(0).Cells(0, 8).Style.Font.Weight = GemBox.Spreadsheet.ExcelFont.BoldWeight
                .Worksheets(0).Cells(0, 8).Value = "Tp Rec"

                ' Data rows start at row 1 because ADO's AbsolutePosition is 1 for the first
                ' record, which leaves row 0 for the headers; field i goes to column i.
                While objRecord.EOF = False

                    .Worksheets(0).Cells(CInt(objRecord.AbsolutePosition.ToString), 1).Style.NumberFormat = "0"

                    .Worksheets(0).Cells(CInt(objRecord.AbsolutePosition.ToString), 0).Value = objRecord.Fields(0).Value
                    .Worksheets(0).Cells(CInt(objRecord.AbsolutePosition.ToString), 1).Value = objRecord.Fields(1).Value
                    .Worksheets(0).Cells(CInt(objRecord.AbsolutePosition.ToString), 2).Value = objRecord.Fields(2).Value
                    .Worksheets(0).Cells(CInt(objRecord.AbsolutePosition.ToString), 3).Value = objRecord.Fields(3).Value
                    .Worksheets(0).Cells(CInt(objRecord.AbsolutePosition.ToString), 4).Value = objRecord.Fields(4).Value
                    .Worksheets(0).Cells(CInt(objRecord.AbsolutePosition.ToString), 5).Value = objRecord.Fields(5).Value
                    .Worksheets(0).Cells(CInt(objRecord.AbsolutePosition.ToString), 6).Value = objRecord.Fields(6).Value
                    .Worksheets(0).Cells(CInt(objRecord.AbsolutePosition.ToString), 7).Value = objRecord.Fields(7).Value
                    .Worksheets(0).Cells(CInt(objRecord.AbsolutePosition.ToString), 8).Value = objRecord.Fields(8).Value

                    ' Without this advance, EOF would never become true and the loop would not
                    ' end.
                    objRecord.MoveNext()

                End While

                ws = .Worksheets(0)
                ' Counts the used columns so that each one can be auto-fitted to its content.
                intColunaMax = ws.CalculateMaxUsedColumns

                For intColuna = 0 To intColunaMax - 1
                    ws.Columns(intColuna).AutoFit()
                Next


                ' The wait form is closed before the result message appears; the IsDisposed check
                ' matters because a closed modeless form is disposed, and the final cleanup calls
                ' Close again.
                If objAguarde.IsDisposed = False Then objAguarde.Close()

                Try
                    ' The file name joins the chosen folder with the start and end months as
                    ' MMyyyy, so exporting the same months again to the same folder targets the
                    ' same file.
                    objExcelFile.SaveXlsx(FolderBrowserDialog1.SelectedPath & "\PAC_Reclamacoes-" & Format(dtpInicio.Value, "MMyyyy") & "-" & Format(dtpFim.Value, "MMyyyy") & ".xlsx")
                    MsgBox("Concluído!", MsgBoxStyle.Information)
                Catch eX As Exception
                    ' A save failure is reported with the exception text instead of propagating.
                    MsgBox("Ocorreu um erro ao gravar o arquivo!" & vbCrLf & vbCrLf & eX.Message, MsgBoxStyle.Exclamation)
                End Try

            End With


        End If

        ' This runs whether or not the query succeeded, and closes the recordset only if Consultar
        ' left it open.
        If objRecord.State = ADODB.ObjectStateEnum.adStateOpen Then objRecord.Close()

        ' Covers the path where the query failed and the wait form is still showing.
        If objAguarde.IsDisposed = False Then objAguarde.Close()

    End Sub

End Class
