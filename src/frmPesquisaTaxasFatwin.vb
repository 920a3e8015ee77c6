' Lists approved service orders in a date range whose fees have not yet been charged in the
' billing schema, and can export that list to an XLS spreadsheet. Verificar runs the main query on
' os joined to uc. For each row it calls VerificaConsumidorFatwin to get the billing consumer id,
' FuncaoBuscaCodFatwin to map classification, phase and group to a billing code, text and price,
' and VerificaCobranca to look for an existing charge in the same year. Rows that pass are added
' to lvDevTaxas and summed into txtTotal, and ExportarExcel later reads them back from the list
' view, so its column order must match the order in which Verificar adds subitems. All database
' access goes through classMySQL.Consultar.
Imports System.Data.OleDb
Imports GemBox.Spreadsheet
Imports Apoio.UI
Imports Modulos

Imports ADODB


Public Class frmPesquisaTaxasFatwin

    Dim booExportar As Boolean = False
    ''' <summary>
    ''' Rebuilds the list and total on each call; clearing the list view first keeps repeated
    ''' searches from piling up rows.
    ''' </summary>
    Private Sub Verificar()

        Dim get_quantidade As Long
        Dim get_protocolo As String
        Dim get_CodigoClassificacao As String
        Dim get_CodigoFatwin As String
        Dim get_ComplementoHistorico As String

        Dim get_Valor As Double
        Dim get_Fase As String
        Dim get_Grupo As String
        Dim get_dtDataHora As String
        Dim get_dataconclusao As DateTime
        Dim get_consumidor As Long
        Dim get_id_consumidor_fatwin As Long
        Dim get_unid_id_fatwin As Long

        Dim get_zona As String
        Dim get_livro As String
        Dim get_conta As String
        Dim get_Nome As String
        Dim get_id_uc As Long
        Dim total As Double
        Dim Sql As String = ""
        Dim rs As New Recordset

        lvDevTaxas.Items.Clear()
        txtTotal.Text = "0.00"


        Sql = "SELECT os.id_class_comercial,os.descr_class_comercial,os.data_conclusao,os.status_sub, "
        Sql = Sql & " os.id_consumidor,os.id_uc,uc.tipo_fase,uc.grupo,uc.unid_id_fatwin,uc.zlc,uc.nome,os.id "
        Sql = Sql & " FROM(os, uc)"
        Sql = Sql & " WHERE os.status_sub = 'Aprovada' "
        ' Joining on both the unit id and the consumer id keeps only units that belong to the
        ' order's consumer.
        Sql = Sql & " AND os.id_uc = uc.id"
        Sql = Sql & " AND os.id_consumidor = uc.id_consumidor "
        ' Units with an unid_id_fatwin of 0 have no billing unit to check a charge against, so
        ' they are left out.
        Sql = Sql & " AND uc.unid_id_fatwin <> 0 "
        ' Both dates are inclusive (the final one up to 23:59:59) and use yyyy-MM-dd whatever the
        ' machine culture.
        Sql = Sql & " AND os.data_conclusao BETWEEN '" & Format(dtpDataInicial.Value, "yyyy-MM-dd") & "' AND '" & Format(dtpDataFinal.Value, "yyyy-MM-dd") & " 23:59:59'"

        ' An empty combo text adds no service filter. The first eight characters of the selected
        ' item are taken as the classification id, so an item "30.01.01   - text" yields
        ' "30.01.01"; backslashes and quotes are doubled before the value goes into the SQL
        ' literal.
        If cmbServico.Text <> "" Then
            Sql = Sql & " AND os.id_class_comercial='" & Replace(Replace(Mid(cmbServico.Text, 1, 8), "\", "\\"), "'", "''") & "' "
        End If

        ' Ordering by consumer, then classification, sets the row order both in the list and in
        ' the export.
        Sql = Sql & " ORDER BY os.id_consumidor,os.id_class_comercial "

        ' When Consultar returns False the message is shown, and the list stays empty with the
        ' total left at the "0.00" set above.
        If classMySQL.Consultar(Sql, rs, True, True) Then
            If rs.RecordCount > 0 Then
                Do While Not rs.EOF
                    ' Reset for each row because VerificaVistoria writes the count only when its
                    ' query returns a row; otherwise the previous order's count would carry over.
                    get_quantidade = 0
                    get_CodigoClassificacao = (rs.Fields("id_class_comercial").Value).ToString
                    get_Fase = (rs.Fields("tipo_fase").Value).ToString
                    get_Grupo = (rs.Fields("grupo").Value).ToString
                    ' The text is converted back into a DateTime. The later Mid calls turn it into
                    ' text again in the current culture.
                    get_dataconclusao = Format((rs.Fields("data_conclusao").Value).ToString, "")
                    get_protocolo = (rs.Fields("id").Value).ToString

                    ' Only inspection orders (30.01.01) get a count. For every other
                    ' classification the quantity stays 0 and the filter below does not read it.
                    If get_CodigoClassificacao = "30.01.01" Then
                        VerificaVistoria(get_quantidade, get_protocolo)
                    End If

                    ' zlc packs zone, book and account by position, in characters 1-3, 4-5 and
                    ' 6-11. For example, an 11-character value "ZZZLLCCCCCC" gives "ZZZ", "LL" and
                    ' "CCCCCC".
                    get_zona = Mid((rs.Fields("zlc").Value).ToString, 1, 3)
                    get_livro = Mid((rs.Fields("zlc").Value).ToString, 4, 2)
                    get_conta = Mid((rs.Fields("zlc").Value).ToString, 6, 6)
                    get_Nome = (rs.Fields("nome").Value).ToString
                    get_id_uc = CType((rs.Fields("id_uc").Value).ToString, Long)
                    ' Takes characters 4 to 10 of the date text as the reference. With a
                    ' dd/MM/yyyy culture the text "dd/MM/yyyy hh:mm:ss" gives "MM/yyyy".
                    get_dtDataHora = Mid(get_dataconclusao, 4, 7)
                    get_consumidor = (rs.Fields("id_consumidor").Value).ToString
                    get_id_consumidor_fatwin = VerificaConsumidorFatwin(get_consumidor)
                    get_unid_id_fatwin = (rs.Fields("unid_id_fatwin").Value).ToString

                    ' Cleared for each row because FuncaoBuscaCodFatwin receives these ByRef and
                    ' leaves them unchanged for a classification or phase it does not map, and
                    ' leaves the price unchanged when the price lookup fails.
                    get_CodigoFatwin = ""
                    get_ComplementoHistorico = ""
                    get_Valor = 0

                    FuncaoBuscaCodFatwin(get_CodigoClassificacao, get_CodigoFatwin, get_ComplementoHistorico, get_Fase, get_Grupo, get_Valor)

                    ' Non-inspection orders are listed only when a positive price was found.
                    ' Inspection orders ignore the price and need a count of at least 2 from
                    ' VerificaVistoria. In both cases the row is dropped when VerificaCobranca
                    ' returns True.
                    If (get_Valor > 0 And get_CodigoClassificacao <> "30.01.01") Or (get_CodigoClassificacao = "30.01.01" And get_quantidade >= 2) Then
                        If VerificaCobranca(get_id_consumidor_fatwin, get_unid_id_fatwin, get_CodigoFatwin, get_dataconclusao) = False Then
                            ' The subitem order fixes the column layout: 0 classification, 1
                            ' description, 2 phase, 3 billing code, 4 history text, 5 value, 6
                            ' reference, 7-9 zone, book and account, 10 name, 11 unit id, 12
                            ' conclusion date, 13 protocol. ExportarExcel copies indexes 0-13 by
                            ' position.
                            lvDevTaxas.Items.Add((rs.Fields("id_class_comercial").Value).ToString)
                            lvDevTaxas.Items(lvDevTaxas.Items.Count - 1).SubItems.Add((rs.Fields("Descr_class_comercial").Value).ToString)
                            lvDevTaxas.Items(lvDevTaxas.Items.Count - 1).SubItems.Add(get_Fase)
                            lvDevTaxas.Items(lvDevTaxas.Items.Count - 1).SubItems.Add(get_CodigoFatwin)
                            lvDevTaxas.Items(lvDevTaxas.Items.Count - 1).SubItems.Add(get_ComplementoHistorico)
                            lvDevTaxas.Items(lvDevTaxas.Items.Count - 1).SubItems.Add(get_Valor)
                            lvDevTaxas.Items(lvDevTaxas.Items.Count - 1).SubItems.Add(get_dtDataHora)
                            lvDevTaxas.Items(lvDevTaxas.Items.Count - 1).SubItems.Add(get_zona)
                            lvDevTaxas.Items(lvDevTaxas.Items.Count - 1).SubItems.Add(get_livro)
                            lvDevTaxas.Items(lvDevTaxas.Items.Count - 1).SubItems.Add(get_conta)
                            lvDevTaxas.Items(lvDevTaxas.Items.Count - 1).SubItems.Add(get_Nome)
                            lvDevTaxas.Items(lvDevTaxas.Items.Count - 1).SubItems.Add(get_id_uc)
                            ' The first ten characters of the culture-formatted date, which in a
                            ' dd/MM/yyyy culture are the date without the time.
                            lvDevTaxas.Items(lvDevTaxas.Items.Count - 1).SubItems.Add(Mid(get_dataconclusao, 1, 10))
                            lvDevTaxas.Items(lvDevTaxas.Items.Count - 1).SubItems.Add(get_protocolo)
                            ' Only listed rows add to the total, so it equals the sum of the value
                            ' column.
                            total = total + get_Valor
                        End If
                    End If
                    rs.MoveNext()
                Loop
            End If
            txtTotal.Text = Format(total, "0.00")
        Else
            MsgBox("Dados não encontrados", MsgBoxStyle.Exclamation)

        End If
    End Sub


    ''' <summary>
    ''' Returns the billing consumer id stored in consumidor.consreg_fatwin for the given local
    ''' consumer. It returns 0 when no row is found or the query fails, and the caller stores the
    ''' result in a Long.
    ''' </summary>
    Private Function VerificaConsumidorFatwin(ByRef id_consumidor) As Object
        Dim sql As String
        Dim rs As New ADODB.Recordset
        Dim get_id_consumidor_fatwin As Object
        get_id_consumidor_fatwin = 0

        sql = "SELECT CONSREG_FATWIN from consumidor where id = " & id_consumidor & " "

        If classMySQL.Consultar(sql, rs, True, True) Then
            If rs.RecordCount > 0 Then
                get_id_consumidor_fatwin = (rs.Fields("consreg_fatwin").Value).ToString
            End If
            rs.Close()
        End If
        Return get_id_consumidor_fatwin
    End Function

    ''' <summary>
    ''' Returns True when fatwin.taxas already holds a charge for the same billing consumer, billing
    ''' unit and code whose dt_ini starts with the same four-digit year as the conclusion date. For
    ''' a conclusion in year Y, any dt_ini beginning with Y matches, whatever its month. A failed
    ''' query also returns True, so the caller leaves the row out.
    ''' </summary>
    Private Function VerificaCobranca(ByVal id_consumidor, ByVal id_uc, ByVal codigofatwin, ByVal data_conclusao) As Object
        Dim sql As String
        Dim rs As New ADODB.Recordset
        Dim returno As Boolean

        sql = ""
        sql = " SELECT * from fatwin.taxas "
        sql = sql & " WHERE cons_id = " & id_consumidor & " and unid_id = " & id_uc & ""
        sql = sql & " AND codigo = " & codigofatwin & " "
        sql = sql & " And left(dt_ini,4) " & " = left('" & Format(data_conclusao, "yyyy-MM-dd") & "',4) "

        If classMySQL.Consultar(sql, rs, True, True) Then
            If rs.RecordCount > 0 Then
                returno = True
            Else
                returno = False
            End If
            rs.Close()
        Else
            returno = True
        End If

        Return returno
    End Function

    ''' <summary>
    ''' Every parameter is ByRef, and the method writes CodigoFatwin, ComplementoHistorico and Valor
    ''' back to the caller. Each classification has four codes. Phase M, B or T picks one of the
    ''' first three, and group A replaces that choice with the fourth, so group A wins even when the
    ''' phase is not recognised. A classification outside these cases leaves the code empty.
    ''' </summary>
    Private Sub FuncaoBuscaCodFatwin(ByRef codigoClassificacao, ByRef CodigoFatwin, ByRef ComplementoHistorico, ByRef Fase, ByRef Grupo, ByRef Valor)

        Dim sql As String
        Dim rs As New ADODB.Recordset

        Select Case codigoClassificacao

            Case "30.01.01"
                If Fase = "M" Then
                    CodigoFatwin = "9040000011"
                ElseIf Fase = "B" Then
                    CodigoFatwin = "9040000012"
                ElseIf Fase = "T" Then
                    CodigoFatwin = "9040000013"
                End If
                If Grupo = "A" Then
                    CodigoFatwin = "9040000014"
                End If
                ComplementoHistorico = "VISTORIA DE UNIDADE CONSUMIDORA"


            Case "30.07"
                If Fase = "M" Then
                    CodigoFatwin = "9040000021"
                ElseIf Fase = "B" Then
                    CodigoFatwin = "9040000022"
                ElseIf Fase = "T" Then
                    CodigoFatwin = "9040000023"
                End If
                If Grupo = "A" Then
                    CodigoFatwin = "9040000024"
                End If
                ComplementoHistorico = "AFERIÇÃO DE MEDIDOR"


            Case "20.06"
                If Fase = "M" Then
                    CodigoFatwin = "9040000031"
                ElseIf Fase = "B" Then
                    CodigoFatwin = "9040000032"
                ElseIf Fase = "T" Then
                    CodigoFatwin = "9040000033"
                End If
                If Grupo = "A" Then
                    CodigoFatwin = "9040000034"
                End If
                ComplementoHistorico = "VERIFICAÇÃO DE NÍVEL DE TENSÃO"

            Case "30.02.01"

                If Fase = "M" Then
                    CodigoFatwin = "9040000041"
                ElseIf Fase = "B" Then
                    CodigoFatwin = "9040000042"
                ElseIf Fase = "T" Then
                    CodigoFatwin = "9040000043"
                End If
                If Grupo = "A" Then
                    CodigoFatwin = "9040000044"
                End If
                ComplementoHistorico = "RELIGAÇÃO NORMAL"

            Case "30.02.02"

                If Fase = "M" Then
                    CodigoFatwin = "9040000051"
                ElseIf Fase = "B" Then
                    CodigoFatwin = "9040000052"
                ElseIf Fase = "T" Then
                    CodigoFatwin = "9040000053"
                End If
                If Grupo = "A" Then
                    CodigoFatwin = "9040000054"
                End If
                ComplementoHistorico = "RELIGAÇÃO DE URGÊNCIA"
            Case "30.05"

                If Fase = "M" Then
                    CodigoFatwin = "9040000061"
                ElseIf Fase = "B" Then
                    CodigoFatwin = "9040000062"
                ElseIf Fase = "T" Then
                    CodigoFatwin = "9040000063"
                End If
                If Grupo = "A" Then
                    CodigoFatwin = "9040000064"
                End If
                ComplementoHistorico = "EMISSÃO DE SEGUNDA VIA DE FATURA"
            Case "30.12.06"

                If Fase = "M" Then
                    CodigoFatwin = "9040000111"
                ElseIf Fase = "B" Then
                    CodigoFatwin = "9040000112"
                ElseIf Fase = "T" Then
                    CodigoFatwin = "9040000113"
                End If
                If Grupo = "A" Then
                    CodigoFatwin = "9040000114"
                End If
                ComplementoHistorico = "DESLIGAMENTO PROGRAMADO"

            Case "30.12.07"

                If Fase = "M" Then
                    CodigoFatwin = "9040000121"
                ElseIf Fase = "B" Then
                    CodigoFatwin = "9040000122"
                ElseIf Fase = "T" Then
                    CodigoFatwin = "9040000123"
                End If
                If Grupo = "A" Then
                    CodigoFatwin = "9040000124"
                End If
                ComplementoHistorico = "RELIGAÇÃO PROGRAMADA"

        End Select

        ' The price is read only when a code was chosen. When no row matches, Valor is set to 0;
        ' when the query fails, Valor keeps the value passed in, which Verificar has set to 0.
        If CodigoFatwin <> "" Then
            sql = ""
            sql = " SELECT valor from fatwin.codigos where num = " & CodigoFatwin & ""
            If classMySQL.Consultar(sql, rs, True, True) Then
                If rs.RecordCount > 0 Then
                    Valor = (rs.Fields("valor").Value).ToString
                Else
                    Valor = 0
                End If
                rs.Close()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Counts os rows with this protocol id that carry classification 30.01.01 and writes the count
    ''' into quantidade. When no row comes back or the query fails, quantidade keeps the value
    ''' passed in.
    ''' </summary>
    Private Sub VerificaVistoria(ByRef quantidade As Long, ByVal protocolo As String)
        Dim sql As String
        Dim rs As New Recordset

        sql = ""
        sql = sql & "SELECT COUNT(ID)quant "
        sql = sql & "  FROM(os)"
        sql = sql & "WHERE id = " & protocolo & " "
        sql = sql & "AND ID_CLASS_COMERCIAL = '30.01.01'"

        If classMySQL.Consultar(sql, rs, True, True) Then
            If rs.RecordCount > 0 Then
                quantidade = (rs.Fields("quant").Value).ToString
            End If
            rs.Close()
        End If


    End Sub

    Private Sub frmDevolucaoTaxas_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' ESC = FECHAR JANELA
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            ' CTRL + L = Pesquisar
        ElseIf e.Control And e.KeyCode = Keys.L Then
            ' Ctrl+L runs the same search as btPesquisa, and Ctrl+N below clears the form like
            ' btNovo.
            Me.Verificar()
            ' CTRL + W = FECHAR JANELA
        ElseIf e.Control And e.KeyCode = Keys.W Then
            Me.Close()
            ' CTRL + N = NOVO
        ElseIf e.Control And e.KeyCode = Keys.N Then
            Me.Novo()
        End If
    End Sub

    Private Sub frmDevolucaoTaxas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dtUmDia As Date = classPrincipal.GetDataHoraMySQL()
        ' The first day is built as the text "01/MM/yyyy" and parsed in the current culture, which
        ' expects a day-first date format.
        Dim dtPrimeiroDia As Date = CType("01/" & Format(dtUmDia, "MM/yyyy"), Date)
        ' One month after the first day, minus one day, is the last day of the month: for a 30-day
        ' month this gives the 30th, and for February in a leap year the 29th.
        Dim dtUltimoDia As Date = dtPrimeiroDia.AddMonths(1).AddDays(-1)

        dtpDataInicial.Value = dtPrimeiroDia
        dtpDataFinal.Value = dtUltimoDia

        Me.CarregaComboServico()
    End Sub

    Private Sub CarregaComboServico()
        ' The IN list holds the same eight classifications that FuncaoBuscaCodFatwin maps, so
        ' every service offered has a code mapping.
        Dim Sql As String = "SELECT * FROM classificacao_comercial WHERE id IN('30.01.01','30.07','20.06','30.02.01','30.02.02','30.05','30.12.06','30.12.07')"

        Dim rs As New Recordset
        cmbServico.Items.Clear()
        If classMySQL.Consultar(Sql, rs, True, True) Then
            If rs.RecordCount > 0 Then
                ' A blank first entry lets the user pick no service, which Verificar treats as no
                ' filter. Items read "id   - descricao", so the id leads the text that Verificar
                ' cuts with Mid.
                cmbServico.Items.Add("")
                Do While Not rs.EOF
                    cmbServico.Items.Add(rs.Fields("id").Value & "   - " & rs.Fields("descricao").Value)
                    rs.MoveNext()
                Loop
            End If
        End If

    End Sub
    Private Sub btPesquisa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesquisa.Click
        Me.Verificar()
    End Sub

    Private Sub btExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExportar.Click
        booExportar = True
        Me.ExportarExcel()


    End Sub
    ''' <summary>
    ''' Writes the list view rows to a one-sheet XLS file at the path chosen in sfd, under a
    ''' formatted header row. The form is disabled and a wait form is shown while the sheet is
    ''' built, and both are restored after the save whether it succeeds or fails.
    ''' </summary>
    Private Sub ExportarExcel()
        ' Variaveis de exportar
        Dim Sql As String = ""
        Dim rs As New ADODB.Recordset
        Dim qtdLinhas As Integer = 0
        Dim frmAguarde As New frmAguarde
        Dim numeroLinha As Integer = 1
        ' Returning on a cancel or an empty name happens before the form is disabled, so nothing
        ' needs restoring. A cancel keeps the previous export's name in sfd.FileName.
        If sfd.ShowDialog() <> DialogResult.OK OrElse sfd.FileName = "" Then
            Exit Sub
        Else
            Me.Enabled = False
            frmAguarde.Show(Me)
        End If

        ' Exportar 
        Dim Arquivo As New ExcelFile
        Dim Pag As ExcelWorksheet
        Arquivo.Worksheets.Add("Plan1")
        Pag = Arquivo.Worksheets("Plan1")

        Pag.Columns(0).Width = 3000
        Pag.Columns(1).Width = 5000
        Pag.Columns(2).Width = 3000
        Pag.Columns(3).Width = 3000
        Pag.Columns(4).Width = 5000
        Pag.Columns(5).Width = 3000
        Pag.Columns(6).Width = 3000
        Pag.Columns(8).Width = 3000
        Pag.Columns(9).Width = 3000
        Pag.Columns(10).Width = 5000
        Pag.Columns(11).Width = 3000
        Pag.Columns(12).Width = 5000
        Pag.Columns(13).Width = 5000

        ' Row 0 holds the headers, in the same order as the list view columns; data rows start at
        ' 1 and advance with numeroLinha.
        Pag.Cells(0, 0).Value = "COD_COMERCIAL"
        Pag.Cells(0, 1).Value = "DESC_COD_COMERCIAL"
        Pag.Cells(0, 2).Value = "FASE"
        Pag.Cells(0, 3).Value = "COD_FATWIN"
        Pag.Cells(0, 4).Value = "DESC_COD_FATWIN"
        Pag.Cells(0, 5).Value = "VALOR"
        Pag.Cells(0, 6).Value = "REF"
        Pag.Cells(0, 7).Value = "ZONA"
        Pag.Cells(0, 8).Value = "LIVRO"
        Pag.Cells(0, 9).Value = "CONTA"
        Pag.Cells(0, 10).Value = "NOME"
        Pag.Cells(0, 11).Value = "COD_UC"
        Pag.Cells(0, 12).Value = "DATA_CONCLUSAO"
        Pag.Cells(0, 13).Value = "PROTOCOLO"

        Pag.Rows(0).Style.Borders.SetBorders(MultipleBorders.Outside, Color.Black, LineStyle.Thin)
        Pag.Rows(0).Style.FillPattern.SetSolid(Color.LightGray)
        Pag.Rows(0).Style.Font.Weight = ExcelFont.BoldWeight
        Pag.Rows(0).Style.VerticalAlignment = VerticalAlignmentStyle.Center
        Pag.Rows(0).Style.HorizontalAlignment = HorizontalAlignmentStyle.Center
        Pag.Rows(0).Style.WrapText = True

        ' Each list item becomes one sheet row. All fourteen subitems are copied as their text, so
        ' the value column holds text, not numbers.
        For Each itemExport As ListViewItem In lvDevTaxas.Items
            Pag.Rows(numeroLinha).Style.Borders.SetBorders(MultipleBorders.Outside, Color.Black, LineStyle.Thin)
            Pag.Cells(numeroLinha, 0).Value = itemExport.SubItems(0).Text
            Pag.Cells(numeroLinha, 1).Value = itemExport.SubItems(1).Text
            Pag.Cells(numeroLinha, 2).Value = itemExport.SubItems(2).Text
            Pag.Cells(numeroLinha, 3).Value = itemExport.SubItems(3).Text
            Pag.Cells(numeroLinha, 4).Value = itemExport.SubItems(4).Text
            Pag.Cells(numeroLinha, 5).Value = itemExport.SubItems(5).Text
            Pag.Cells(numeroLinha, 6).Value = itemExport.SubItems(6).Text
            Pag.Cells(numeroLinha, 7).Value = itemExport.SubItems(7).Text
            Pag.Cells(numeroLinha, 8).Value = itemExport.SubItems(8).Text
            Pag.Cells(numeroLinha, 9).Value = itemExport.SubItems(9).Text
            Pag.Cells(numeroLinha, 10).Value = itemExport.SubItems(10).Text
            Pag.Cells(numeroLinha, 11).Value = itemExport.SubItems(11).Text
            Pag.Cells(numeroLinha, 12).Value = itemExport.SubItems(12).Text
            Pag.Cells(numeroLinha, 13).Value = itemExport.SubItems(13).Text

            numeroLinha = numeroLinha + 1
        Next
        Try
            Arquivo.SaveXls(sfd.FileName)
            MsgBox("Arquivo gerado com sucesso!", MsgBoxStyle.Information, "Fim da exportação!")
        Catch ex As Exception
            ' The file may be open in another program or not writable.
            MsgBox("Erro ao gerar o arquivo: " & ex.Message, MsgBoxStyle.Exclamation)
        End Try
        Me.Enabled = True
        frmAguarde.Close()

    End Sub
    Private Sub btNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNovo.Click
        Novo()
    End Sub
    Private Sub Novo()
        ' LimparForm is applied to the whole form, and the total is then reset on its own.
        classPrincipal.LimparForm(Me)

        txtTotal.Text = "0,00"
    End Sub

    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub
End Class
