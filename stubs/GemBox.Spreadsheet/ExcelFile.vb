' Stand-in for the outside spreadsheet library (GemBox.Spreadsheet), written for this project: the workbook.
' The NuGet package NPOI writes and reads the .xls and .xlsx files; the semicolon CSV is written here.
Imports System.IO
Imports System.Text
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel
Imports NPOI.XSSF.UserModel

Namespace GemBox.Spreadsheet

    Public Class ExcelFile

        ' A time of day alone is a DateTime on this day, as the ADODB stand-in gives TIME columns.
        Private Shared ReadOnly DataZero As New DateTime(1899, 12, 30)

        Public ReadOnly Property Worksheets As New ExcelWorksheetCollection

        Public Property DefaultFontName As String = "Arial"

        ' In twentieths of a point.
        Public Property DefaultFontSize As Integer = 200

        Public Sub SaveXls(fileName As String)
            Gravar(New HSSFWorkbook(), fileName)
        End Sub

        Public Sub SaveXlsx(fileName As String)
            Gravar(New XSSFWorkbook(), fileName)
        End Sub

        Public Sub LoadXls(fileName As String)
            Using fs = File.OpenRead(fileName)
                Ler(New HSSFWorkbook(fs))
            End Using
        End Sub

        Public Sub LoadXlsx(fileName As String)
            Using fs = File.OpenRead(fileName)
                Ler(New XSSFWorkbook(fs))
            End Using
        End Sub

        ' The first sheet in UTF-8: a line for each row, as many fields as the sheet has columns, a field in
        ' quotes when it holds a semicolon, a quote or a line break. Numbers and dates in the current culture.
        Public Sub SaveCsv(fileName As String, csvType As CsvType)
            Dim texto As New StringBuilder
            If Worksheets.Lista.Count > 0 Then
                Dim ws = Worksheets(0)
                Dim colunas = ws.CalculateMaxUsedColumns()
                For r = 0 To ws.Rows.Count - 1
                    Dim linha As ExcelRow = Nothing
                    ws.Rows.Linhas.TryGetValue(r, linha)
                    For c = 0 To colunas - 1
                        Dim celula As ExcelCell = Nothing
                        If c > 0 Then texto.Append(";"c)
                        If linha IsNot Nothing AndAlso linha.Celulas.TryGetValue(c, celula) Then texto.Append(CampoCsv(celula))
                    Next
                    texto.Append(vbCrLf)
                Next
            End If
            File.WriteAllText(fileName, texto.ToString(), New UTF8Encoding(False))
        End Sub

        Private Shared Function CampoCsv(celula As ExcelCell) As String
            Dim texto As String
            If celula.Formula IsNot Nothing Then
                texto = celula.Formula
            ElseIf TypeOf celula.Value Is DateTime Then
                Dim d = CDate(celula.Value)
                texto = If(d.Date = DataZero, d.ToLongTimeString(), If(d.TimeOfDay = TimeSpan.Zero, d.ToShortDateString(), d.ToString()))
            Else
                texto = Convert.ToString(celula.Value)
            End If
            If texto.IndexOfAny({";"c, """"c, ControlChars.Cr, ControlChars.Lf}) >= 0 Then
                texto = """" & texto.Replace("""", """""") & """"
            End If
            Return texto
        End Function

        Private Sub Gravar(livro As IWorkbook, fileName As String)
            Dim fonte = livro.GetFontAt(0)
            fonte.FontName = DefaultFontName
            fonte.FontHeight = DefaultFontSize
            Dim estilos As New Dictionary(Of String, ICellStyle)
            For Each ws In Worksheets.Lista
                Dim folha = livro.CreateSheet(ws.Nome)
                For Each col In ws.Colunas
                    If col.Value.Largura.HasValue Then folha.SetColumnWidth(col.Key, col.Value.Largura.Value)
                Next
                For Each lin In ws.Rows.Linhas
                    Dim linha = folha.CreateRow(lin.Key)
                    Dim estiloLinha = lin.Value.Style
                    If Not estiloLinha.Vazio Then linha.RowStyle = EstiloNpoi(livro, estiloLinha, estilos)
                    For Each cel In lin.Value.Celulas
                        Dim celula = linha.CreateCell(cel.Key)
                        Dim estilo = cel.Value.Style.Sobre(estiloLinha)
                        Dim valor = cel.Value.Value
                        If cel.Value.Formula IsNot Nothing Then
                            celula.SetCellFormula(cel.Value.Formula.TrimStart("="c))
                        ElseIf TypeOf valor Is DateTime Then
                            Dim d = CDate(valor)
                            celula.SetCellValue(If(d >= New DateTime(1900, 1, 1), DateUtil.GetExcelDate(d), d.ToOADate()))
                            If estilo.NumberFormat Is Nothing Then
                                estilo.NumberFormat = If(d.Date = DataZero, "h:mm:ss", If(d.TimeOfDay = TimeSpan.Zero, "m/d/yy", "m/d/yy h:mm"))
                            End If
                        Else
                            Select Case Convert.GetTypeCode(valor)
                                Case TypeCode.Empty, TypeCode.DBNull
                                Case TypeCode.Boolean
                                    celula.SetCellValue(CBool(valor))
                                Case TypeCode.SByte To TypeCode.Decimal
                                    celula.SetCellValue(Convert.ToDouble(valor))
                                Case Else
                                    celula.SetCellValue(Convert.ToString(valor))
                            End Select
                        End If
                        If Not estilo.Vazio Then celula.CellStyle = EstiloNpoi(livro, estilo, estilos)
                    Next
                Next
                For Each col In ws.Colunas
                    If col.Value.Ajustar Then folha.AutoSizeColumn(col.Key)
                Next
            Next
            ' Formulas are saved without results: the file asks to be calculated when it is opened.
            If TypeOf livro Is XSSFWorkbook Then
                DirectCast(livro, XSSFWorkbook).SetForceFormulaRecalculation(True)
            Else
                DirectCast(livro, HSSFWorkbook).ForceFormulaRecalculation = True
            End If
            Using fs As New FileStream(fileName, FileMode.Create, FileAccess.Write)
                livro.Write(fs)
            End Using
        End Sub

        Private Function EstiloNpoi(livro As IWorkbook, estilo As CellStyle, estilos As Dictionary(Of String, ICellStyle)) As ICellStyle
            Dim chave = estilo.Chave()
            Dim r As ICellStyle = Nothing
            If estilos.TryGetValue(chave, r) Then Return r
            r = livro.CreateCellStyle()
            If estilo.NumberFormat IsNot Nothing Then r.DataFormat = livro.CreateDataFormat().GetFormat(estilo.NumberFormat)
            If estilo.Font.Peso.HasValue Then
                Dim f = livro.CreateFont()
                f.FontName = DefaultFontName
                f.FontHeight = DefaultFontSize
                f.IsBold = estilo.Font.Peso.Value >= ExcelFont.BoldWeight
                r.SetFont(f)
            End If
            If estilo.Horizontal.HasValue Then r.Alignment = HorizontalAlignment.Center
            If estilo.Vertical.HasValue Then r.VerticalAlignment = VerticalAlignment.Center
            If estilo.Quebra.HasValue Then r.WrapText = estilo.Quebra.Value
            If estilo.Borders.Cor.HasValue Then
                Dim cor = estilo.Borders.Cor.Value
                r.BorderTop = BorderStyle.Thin
                r.BorderBottom = BorderStyle.Thin
                r.BorderLeft = BorderStyle.Thin
                r.BorderRight = BorderStyle.Thin
                If TypeOf r Is XSSFCellStyle Then
                    Dim x = DirectCast(r, XSSFCellStyle)
                    x.SetTopBorderColor(CorXssf(cor))
                    x.SetBottomBorderColor(CorXssf(cor))
                    x.SetLeftBorderColor(CorXssf(cor))
                    x.SetRightBorderColor(CorXssf(cor))
                Else
                    Dim i = IndiceHssf(livro, cor)
                    r.TopBorderColor = i
                    r.BottomBorderColor = i
                    r.LeftBorderColor = i
                    r.RightBorderColor = i
                End If
            End If
            If estilo.FillPattern.Cor.HasValue Then
                r.FillPattern = FillPattern.SolidForeground
                If TypeOf r Is XSSFCellStyle Then
                    DirectCast(r, XSSFCellStyle).SetFillForegroundColor(CorXssf(estilo.FillPattern.Cor.Value))
                Else
                    r.FillForegroundColor = IndiceHssf(livro, estilo.FillPattern.Cor.Value)
                End If
            End If
            estilos(chave) = r
            Return r
        End Function

        Private Shared Function CorXssf(cor As Color) As XSSFColor
            Return New XSSFColor(New Byte() {cor.R, cor.G, cor.B})
        End Function

        ' An .xls file holds a palette of 56 colours: the nearest one is taken.
        Private Shared Function IndiceHssf(livro As IWorkbook, cor As Color) As Short
            Return DirectCast(livro, HSSFWorkbook).GetCustomPalette().FindSimilarColor(cor.R, cor.G, cor.B).Indexed
        End Function

        Private Sub Ler(livro As IWorkbook)
            Worksheets.Lista.Clear()
            Dim fonte = livro.GetFontAt(0)
            DefaultFontName = fonte.FontName
            DefaultFontSize = CInt(fonte.FontHeight)
            For i = 0 To livro.NumberOfSheets - 1
                Dim folha = livro.GetSheetAt(i)
                Dim ws = Worksheets.Add(folha.SheetName)
                Dim linhas = folha.GetRowEnumerator()
                While linhas.MoveNext()
                    Dim linha = DirectCast(linhas.Current, IRow)
                    If linha.RowStyle IsNot Nothing Then LerEstilo(livro, linha.RowStyle, ws.Rows(linha.RowNum).Style)
                    For Each celula In linha.Cells
                        Dim c = ws.Cells(linha.RowNum, celula.ColumnIndex)
                        Dim tipo = If(celula.CellType = CellType.Formula, celula.CachedFormulaResultType, celula.CellType)
                        Select Case tipo
                            Case CellType.Numeric
                                Dim n = celula.NumericCellValue
                                If DateUtil.IsCellDateFormatted(celula) Then
                                    c.Value = If(n < 1, DateTime.FromOADate(n), DateUtil.GetJavaDate(n))
                                Else
                                    c.Value = n
                                End If
                            Case CellType.String
                                c.Value = celula.StringCellValue
                            Case CellType.Boolean
                                c.Value = celula.BooleanCellValue
                        End Select
                        If celula.CellType = CellType.Formula Then c.Formula = "=" & celula.CellFormula
                        If celula.CellStyle.Index <> 0 Then LerEstilo(livro, celula.CellStyle, c.Style)
                    Next
                End While
                For c = 0 To ws.CalculateMaxUsedColumns() - 1
                    Dim largura = CInt(folha.GetColumnWidth(c))
                    If largura <> folha.DefaultColumnWidth * 256 Then ws.Columns(c).Width = largura
                Next
            Next
        End Sub

        ''' <summary>
        ''' Only bold, centred alignment, wrap text, a thin border on all four sides and a solid
        ''' fill are read back into CellStyle. Any other formatting in the loaded file, such as
        ''' other fonts, sizes, alignments or line styles, is dropped. GemBox.Spreadsheet instead
        ''' keeps a loaded cell's full formatting.
        ''' </summary>
        Private Shared Sub LerEstilo(livro As IWorkbook, origem As ICellStyle, estilo As CellStyle)
            If origem.DataFormat <> 0 Then estilo.NumberFormat = origem.GetDataFormatString()
            If origem.GetFont(livro).IsBold Then estilo.Font.Weight = ExcelFont.BoldWeight
            If origem.Alignment = HorizontalAlignment.Center Then estilo.HorizontalAlignment = HorizontalAlignmentStyle.Center
            If origem.VerticalAlignment = VerticalAlignment.Center Then estilo.VerticalAlignment = VerticalAlignmentStyle.Center
            If origem.WrapText Then estilo.WrapText = True
            If origem.BorderTop = BorderStyle.Thin AndAlso origem.BorderBottom = BorderStyle.Thin AndAlso
                    origem.BorderLeft = BorderStyle.Thin AndAlso origem.BorderRight = BorderStyle.Thin Then
                estilo.Borders.SetBorders(MultipleBorders.Outside, CorLida(livro, origem, True), LineStyle.Thin)
            End If
            If origem.FillPattern = FillPattern.SolidForeground Then estilo.FillPattern.SetSolid(CorLida(livro, origem, False))
        End Sub

        Private Shared Function CorLida(livro As IWorkbook, origem As ICellStyle, borda As Boolean) As Color
            Dim rgb As Byte() = Nothing
            If TypeOf origem Is XSSFCellStyle Then
                Dim x = DirectCast(origem, XSSFCellStyle)
                Dim cor = If(borda, x.TopBorderXSSFColor, x.FillForegroundXSSFColor)
                If cor IsNot Nothing Then rgb = cor.RGB
            Else
                Dim cor = DirectCast(livro, HSSFWorkbook).GetCustomPalette().GetColor(If(borda, origem.TopBorderColor, origem.FillForegroundColor))
                If cor IsNot Nothing Then rgb = cor.RGB
            End If
            Return If(rgb Is Nothing, Color.Black, Color.FromArgb(rgb(0), rgb(1), rgb(2)))
        End Function

    End Class

End Namespace
