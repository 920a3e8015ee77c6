' Exports meter records to a semicolon-delimited text file. Clicking Export runs Exportar, which
' queries the meter table joined with uc. It then calls CriaCabecalho, which builds a fresh
' workbook with the header row and asks for a destination folder, so the query runs before the
' user is prompted. Rows are written below the header while BarraProgresso advances the status-bar
' progress, and the sheet is saved as CSV and then rewritten as UTF-8. The workbook, folder, file
' name and row counter are form fields shared by these methods, and booExportar blocks a second
' export or closing the form while one runs.
Imports Modulos

Public Class frmEspelhoTabelaMedidor

    ''' <summary>
    ''' Workbook that receives the export. CriaCabecalho replaces it on every run, so rows from an
    ''' earlier export never carry over into a new file.
    ''' </summary>
    Dim exc_arq As New GemBox.Spreadsheet.ExcelFile
    ''' <summary>
    ''' True only while tsbExportar_Click is inside Exportar. Because BarraProgresso calls
    ''' Application.DoEvents, clicks and close requests are still processed during the loop, and
    ''' this flag is what ignores them.
    ''' </summary>
    Private booExportar As Boolean = False

    ''' <summary>
    ''' Folder chosen in the dialog. An empty value after CriaCabecalho means the user cancelled,
    ''' and Exportar stops on that signal.
    ''' </summary>
    Dim pCaminhoCsv As String = ""
    Dim pNomeArquivo As String = ""
    ''' <summary>
    ''' Next sheet row to fill. Row 0 holds the headers, so data starts at 1 and the row index runs
    ''' one ahead of the record position.
    ''' </summary>
    Dim pintLinha As Integer = 0

    Dim dtbTabela As New DataTable
    Dim dtwRegistros As DataRow
    Dim dtsDados As New DataSet

    Private Sub tsbFechar_Click( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) _
        Handles tsbFechar.Click

        Me.Close()
    End Sub

    Private Sub frmEspelhoTabelaMedidor_FormClosing( _
        ByVal sender As Object, _
        ByVal e As System.Windows.Forms.FormClosingEventArgs) _
        Handles Me.FormClosing

        ' Cancels closing while an export is running, so the workbook and progress controls are
        ' not torn down mid-loop when DoEvents lets a close request through.
        If booExportar Then e.Cancel = True
    End Sub

    Private Sub tsbExportar_Click( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) _
        Handles tsbExportar.Click

        ' Re-entry guard: a click delivered through DoEvents during an export returns here. The
        ' Finally block clears the flag even when Exportar throws, so a failed export does not
        ' leave the button or form locked.
        If booExportar Then Exit Sub
        booExportar = True
        Try
            Exportar()
        Finally
            booExportar = False
        End Try
    End Sub

    Private Sub Exportar()

        Dim pstrSQL As String = ""
        Dim recList As New ADODB.Recordset

        ' The comma join with the WHERE on uc.id_medidor = m.id acts as an inner join. A meter
        ' with no uc row is left out, and a meter referenced by several uc rows appears once for
        ' each of them. uc.situacao is aliased SITUACAO_UC so it does not clash with m.situacao.
        pstrSQL = "SELECT" & _
        " uc.situacao AS SITUACAO_UC," & _
        " uc.regiao," & _
        " uc.grupo," & _
        " m.id," & _
        " m.id_almox," & _
        " m.numero," & _
        "m.modelo," & _
        " m.`data_aquisicao`," & _
        " m.`data_instalacao`," & _
        " m.`data_fabricacao`," & _
        " m.`data_desativacao`," & _
        " m.`fase_ligacao`," & _
        " m.`id_tipo_medidor_almox`," & _
        " m.`descricao_tipo_medidor_almox`," & _
        " m.`id_tipo_medidor`," & _
        " m.`descricao_tipo_medidor`," & _
        " m.`id_transformador`," & _
        " m.`descricao_transformador`," & _
        " m.`id_tipo_fase`," & _
        " m.`descricao_tipo_fase`," & _
        " m.`id_tipo_grandeza_medida`," & _
        " m.`descricao_tipo_grandeza_medida`," & _
        "m.`id_tipo_padrao_medicao`," & _
        " m.`descricao_tipo_padrao_medicao`," & _
        " m.id_fabricante," & _
        "	m.descricao_fabricante," & _
        "	m.id_disjuntor," & _
        "	m.descricao_disjuntor," & _
        "	m.id_tensao," & _
        "	m.descricao_tensao," & _
        "	m.id_corrente," & _
        "	m.descricao_corrente," & _
        " m.situacao," & _
        " m.tipo_medicao," & _
        " m.const_kwh," & _
        " m.const_kwh_p," & _
        " m.const_kwh_fp," & _
        "	m.const_kw," & _
        " m.const_kw_p," & _
        " m.const_kw_fp," & _
        " m.const_kvarh," & _
        "	m.const_kvarh_p," & _
        " m.const_kvarh_fp," & _
        " m.ultima_leitura_kwh," & _
        " m.ultima_leitura_kwh_ponta," & _
        " m.ultima_leitura_kwh_intermediaria," & _
        " m.ultima_leitura_kwh_fora_ponta," & _
        " m.lacre_medidor," & _
        " m.lacre_caixa," & _
        " m.outros_lacres," & _
        " m.observacoes," & _
        " m.observacoes_rtf," & _
        " m.ativo" & _
        " FROM" & _
        " " & classPrincipal.strBD_Medicao & ".`medidor` m," & _
        " uc" & _
        " WHERE" & _
        " uc.`id_medidor` = m.`id`"

        ' When the query fails, the method returns before the header or folder prompt, and no file
        ' is written.
        If classMySQL.Consultar(pstrSQL, recList, True, True) Then

            ' Must run before any row is written, because it replaces exc_arq and creates the
            ' sheet "Plan1" that the loop below addresses by name.
            CriaCabecalho()
            ' An empty folder here means the dialog was cancelled. The already-open recordset is
            ' closed before leaving, and nothing is saved.
            If pCaminhoCsv = "" Then
                If recList.State = ADODB.ObjectStateEnum.adStateOpen Then recList.Close()
                Exit Sub
            End If
            pintLinha = 1

            ' If the recordset is not open or has no rows, the loop is skipped and execution still
            ' reaches SaveCsv, so the file then holds only the header row.
            If recList.State = ADODB.ObjectStateEnum.adStateOpen Then
                If recList.RecordCount > 0 Then
                    ' Tipo 0 resets the bar and sets its maximum to the row count. Each later call
                    ' with Tipo 1 adds one step.
                    BarraProgresso(pgb, tsslblPerc, tsslblInfo, 0, recList.RecordCount)
                    ' Each record becomes one sheet row. Column indexes 0 to 52 must stay aligned
                    ' with the header cells written in CriaCabecalho; adding a field means adding
                    ' it to the SELECT, the header and this block at the same index.
                    Do While Not recList.EOF

                        '###########################################################################
                        'Situação UC
                        exc_arq.Worksheets("Plan1").Cells(pintLinha, 0).Value = recList("SITUACAO_UC").Value.ToString()


                        'region
                        exc_arq.Worksheets("Plan1").Cells(pintLinha, 1).Value = recList("regiao").Value.ToString()


                        'group
                        exc_arq.Worksheets("Plan1").Cells(pintLinha, 2).Value = recList("grupo").Value.ToString()

                        ''''''''
                        exc_arq.Worksheets("Plan1").Cells(pintLinha, 3).Value = recList("id").Value.ToString()
                        ' Every value is stored as text through ToString. A database NULL arrives
                        ' as DBNull, whose ToString is an empty string, so NULL fields become
                        ' empty cells rather than errors.
                        exc_arq.Worksheets("Plan1").Cells(pintLinha, 4).Value = recList("id_almox").Value.ToString()
                        exc_arq.Worksheets("Plan1").Cells(pintLinha, 5).Value = recList("numero").Value.ToString()
                        exc_arq.Worksheets("Plan1").Cells(pintLinha, 6).Value = recList("modelo").Value.ToString()
                        exc_arq.Worksheets("Plan1").Cells(pintLinha, 7).Value = recList("data_aquisicao").Value.ToString()
                        exc_arq.Worksheets("Plan1").Cells(pintLinha, 8).Value = recList("data_instalacao").Value.ToString()
                        exc_arq.Worksheets("Plan1").Cells(pintLinha, 9).Value = recList("data_fabricacao").Value.ToString()
                        exc_arq.Worksheets("Plan1").Cells(pintLinha, 10).Value = recList("data_desativacao").Value.ToString()
                        exc_arq.Worksheets("Plan1").Cells(pintLinha, 11).Value = recList("fase_ligacao").Value.ToString()
                        exc_arq.Worksheets("Plan1").Cells(pintLinha, 12).Value = recList("id_tipo_medidor_almox").Value.ToString()
                        exc_arq.Worksheets("Plan1").Cells(pintLinha, 13).Value = recList("descricao_tipo_medidor_almox").Value.ToString()
                        exc_arq.Worksheets("Plan1").Cells(pintLinha, 14).Value = recList("id_tipo_medidor").Value.ToString()
                        exc_arq.Worksheets("Plan1").Cells(pintLinha, 15).Value = recList("descricao_tipo_medidor").Value.ToString()
                        exc_arq.Worksheets("Plan1").Cells(pintLinha, 16).Value = recList("id_transformador").Value.ToString()
                        exc_arq.Worksheets("Plan1").Cells(pintLinha, 17).Value = recList("descricao_transformador").Value.ToString()
                        exc_arq.Worksheets("Plan1").Cells(pintLinha, 18).Value = recList("id_tipo_fase").Value.ToString()
                        exc_arq.Worksheets("Plan1").Cells(pintLinha, 19).Value = recList("descricao_tipo_fase").Value.ToString()
                        exc_arq.Worksheets("Plan1").Cells(pintLinha, 20).Value = recList("id_tipo_grandeza_medida").Value.ToString()
                        exc_arq.Worksheets("Plan1").Cells(pintLinha, 21).Value = recList("descricao_tipo_grandeza_medida").Value.ToString()
                        exc_arq.Worksheets("Plan1").Cells(pintLinha, 22).Value = recList("id_tipo_padrao_medicao").Value.ToString()
                        exc_arq.Worksheets("Plan1").Cells(pintLinha, 23).Value = recList("descricao_tipo_padrao_medicao").Value.ToString()

                        exc_arq.Worksheets("Plan1").Cells(pintLinha, 24).Value = recList("id_fabricante").Value.ToString()
                        exc_arq.Worksheets("Plan1").Cells(pintLinha, 25).Value = recList("descricao_fabricante").Value.ToString()

                        exc_arq.Worksheets("Plan1").Cells(pintLinha, 26).Value = recList("id_disjuntor").Value.ToString()
                        exc_arq.Worksheets("Plan1").Cells(pintLinha, 27).Value = recList("descricao_disjuntor").Value.ToString()

                        exc_arq.Worksheets("Plan1").Cells(pintLinha, 28).Value = recList("id_tensao").Value.ToString()
                        exc_arq.Worksheets("Plan1").Cells(pintLinha, 29).Value = recList("descricao_tensao").Value.ToString()

                        exc_arq.Worksheets("Plan1").Cells(pintLinha, 30).Value = recList("id_corrente").Value.ToString()
                        exc_arq.Worksheets("Plan1").Cells(pintLinha, 31).Value = recList("descricao_corrente").Value.ToString()

                        exc_arq.Worksheets("Plan1").Cells(pintLinha, 32).Value = recList("situacao").Value.ToString()
                        exc_arq.Worksheets("Plan1").Cells(pintLinha, 33).Value = recList("tipo_medicao").Value.ToString()
                        exc_arq.Worksheets("Plan1").Cells(pintLinha, 34).Value = recList("const_kwh").Value.ToString()
                        exc_arq.Worksheets("Plan1").Cells(pintLinha, 35).Value = recList("const_kwh_p").Value.ToString()
                        exc_arq.Worksheets("Plan1").Cells(pintLinha, 36).Value = recList("const_kwh_fp").Value.ToString()
                        exc_arq.Worksheets("Plan1").Cells(pintLinha, 37).Value = recList("const_kw").Value.ToString()
                        exc_arq.Worksheets("Plan1").Cells(pintLinha, 38).Value = recList("const_kw_p").Value.ToString()
                        exc_arq.Worksheets("Plan1").Cells(pintLinha, 39).Value = recList("const_kw_fp").Value.ToString()
                        exc_arq.Worksheets("Plan1").Cells(pintLinha, 40).Value = recList("const_kvarh").Value.ToString()
                        exc_arq.Worksheets("Plan1").Cells(pintLinha, 41).Value = recList("const_kvarh_p").Value.ToString()
                        exc_arq.Worksheets("Plan1").Cells(pintLinha, 42).Value = recList("const_kvarh_fp").Value.ToString()
                        exc_arq.Worksheets("Plan1").Cells(pintLinha, 43).Value = recList("ultima_leitura_kwh").Value.ToString()
                        exc_arq.Worksheets("Plan1").Cells(pintLinha, 44).Value = recList("ultima_leitura_kwh_ponta").Value.ToString()
                        exc_arq.Worksheets("Plan1").Cells(pintLinha, 45).Value = recList("ultima_leitura_kwh_intermediaria").Value.ToString()
                        exc_arq.Worksheets("Plan1").Cells(pintLinha, 46).Value = recList("ultima_leitura_kwh_fora_ponta").Value.ToString()
                        exc_arq.Worksheets("Plan1").Cells(pintLinha, 47).Value = recList("lacre_medidor").Value.ToString()
                        exc_arq.Worksheets("Plan1").Cells(pintLinha, 48).Value = recList("lacre_caixa").Value.ToString()
                        exc_arq.Worksheets("Plan1").Cells(pintLinha, 49).Value = recList("outros_lacres").Value.ToString()
                        exc_arq.Worksheets("Plan1").Cells(pintLinha, 50).Value = recList("observacoes").Value.ToString()
                        ' Both the plain and RTF observation fields are exported as text. Any
                        ' semicolons or line breaks in them are left to SaveCsv's quoting.
                        exc_arq.Worksheets("Plan1").Cells(pintLinha, 51).Value = recList("observacoes_rtf").Value.ToString()
                        exc_arq.Worksheets("Plan1").Cells(pintLinha, 52).Value = recList("ativo").Value.ToString()


                        '###########################################################################

                        pintLinha += 1

                        ' MoveNext is what ends the loop at EOF. Leaving it out would spin forever
                        ' on the first record.
                        recList.MoveNext()

                        ' Updates the bar after each row and pumps the message queue, so the form
                        ' stays responsive, which is why the booExportar guard is needed.
                        BarraProgresso(pgb, tsslblPerc, tsslblInfo, 1)

                    Loop

                End If

                recList.Close()

            End If

        Else
            Exit Sub
        End If

        ' Writes only the sheet's cell text, separated by semicolons, to the chosen folder under
        ' the name built in CriaCabecalho. The .xls extension does not change this CSV format.
        exc_arq.SaveCsv(pCaminhoCsv & "\" & pNomeArquivo, GemBox.Spreadsheet.CsvType.SemicolonDelimited)

        ' Reads the saved file back and writes the same text over it using Encoding.UTF8, which
        ' emits a UTF-8 byte order mark. This fixes the file's encoding so accented text opens
        ' consistently.
        System.IO.File.WriteAllText(pCaminhoCsv & "\" & pNomeArquivo, System.IO.File.ReadAllText(pCaminhoCsv & "\" & Me.pNomeArquivo), System.Text.Encoding.UTF8)
        MsgBox("Arquivo XLS gerado com sucesso!", MsgBoxStyle.Information, classPrincipal.pstrSistema)
    End Sub

    Private Sub CriaCabecalho()

        ' A new ExcelFile on each call discards the previous export's sheet, so "Plan1" can be
        ' added again without a name collision.
        exc_arq = New GemBox.Spreadsheet.ExcelFile

        exc_arq.Worksheets.Add("Plan1")

        ''''''''
        exc_arq.Worksheets("Plan1").Cells(0, 0).Value = "SITUACAO_UC"
        exc_arq.Worksheets("Plan1").Cells(0, 1).Value = "regiao"
        exc_arq.Worksheets("Plan1").Cells(0, 2).Value = "grupo"
        ''''''''
        exc_arq.Worksheets("Plan1").Cells(0, 3).Value = "id"
        exc_arq.Worksheets("Plan1").Cells(0, 4).Value = "id_almox"
        exc_arq.Worksheets("Plan1").Cells(0, 5).Value = "numero"
        exc_arq.Worksheets("Plan1").Cells(0, 6).Value = "modelo"
        exc_arq.Worksheets("Plan1").Cells(0, 7).Value = "data_aquisicao"
        exc_arq.Worksheets("Plan1").Cells(0, 8).Value = "data_instalacao"
        exc_arq.Worksheets("Plan1").Cells(0, 9).Value = "data_fabricacao"
        exc_arq.Worksheets("Plan1").Cells(0, 10).Value = "data_desativacao"
        exc_arq.Worksheets("Plan1").Cells(0, 11).Value = "fase_ligacao"

        exc_arq.Worksheets("Plan1").Cells(0, 12).Value = "id_tipo_medidor_almox"
        exc_arq.Worksheets("Plan1").Cells(0, 13).Value = "descricao_tipo_medidor_almox"
        exc_arq.Worksheets("Plan1").Cells(0, 14).Value = "id_tipo_medidor"
        exc_arq.Worksheets("Plan1").Cells(0, 15).Value = "descricao_tipo_medidor"
        exc_arq.Worksheets("Plan1").Cells(0, 16).Value = "id_transformador"
        exc_arq.Worksheets("Plan1").Cells(0, 17).Value = "descricao_transformador"
        exc_arq.Worksheets("Plan1").Cells(0, 18).Value = "id_tipo_fase"
        exc_arq.Worksheets("Plan1").Cells(0, 19).Value = "descricao_tipo_fase"
        exc_arq.Worksheets("Plan1").Cells(0, 20).Value = "id_tipo_grandeza_medida"
        exc_arq.Worksheets("Plan1").Cells(0, 21).Value = "descricao_tipo_grandeza_medida"
        exc_arq.Worksheets("Plan1").Cells(0, 22).Value = "id_tipo_padrao_medicao"
        exc_arq.Worksheets("Plan1").Cells(0, 23).Value = "descricao_tipo_padrao_medicao"

        exc_arq.Worksheets("Plan1").Cells(0, 24).Value = "id_fabricante"
        exc_arq.Worksheets("Plan1").Cells(0, 25).Value = "descricao_fabricante"

        exc_arq.Worksheets("Plan1").Cells(0, 26).Value = "id_disjuntor"
        exc_arq.Worksheets("Plan1").Cells(0, 27).Value = "descricao_disjuntor"

        exc_arq.Worksheets("Plan1").Cells(0, 28).Value = "id_tensao"
        exc_arq.Worksheets("Plan1").Cells(0, 29).Value = "descricao_tensao"

        exc_arq.Worksheets("Plan1").Cells(0, 30).Value = "id_corrente"
        exc_arq.Worksheets("Plan1").Cells(0, 31).Value = "descricao_corrente"


        exc_arq.Worksheets("Plan1").Cells(0, 32).Value = "situacao"
        exc_arq.Worksheets("Plan1").Cells(0, 33).Value = "tipo_medicao"
        exc_arq.Worksheets("Plan1").Cells(0, 34).Value = "const_kwh"
        exc_arq.Worksheets("Plan1").Cells(0, 35).Value = "const_kwh_p"
        exc_arq.Worksheets("Plan1").Cells(0, 36).Value = "const_kwh_fp"
        exc_arq.Worksheets("Plan1").Cells(0, 37).Value = "const_kw"
        exc_arq.Worksheets("Plan1").Cells(0, 38).Value = "const_kw_p"
        exc_arq.Worksheets("Plan1").Cells(0, 39).Value = "const_kw_fp"
        exc_arq.Worksheets("Plan1").Cells(0, 40).Value = "const_kvarh"
        exc_arq.Worksheets("Plan1").Cells(0, 41).Value = "const_kvarh_p"
        exc_arq.Worksheets("Plan1").Cells(0, 42).Value = "const_kvarh_fp"
        exc_arq.Worksheets("Plan1").Cells(0, 43).Value = "ultima_leitura_kwh"
        exc_arq.Worksheets("Plan1").Cells(0, 44).Value = "ultima_leitura_kwh_ponta"
        exc_arq.Worksheets("Plan1").Cells(0, 45).Value = "ultima_leitura_kwh_intermediaria"
        exc_arq.Worksheets("Plan1").Cells(0, 46).Value = "ultima_leitura_kwh_fora_ponta"
        exc_arq.Worksheets("Plan1").Cells(0, 47).Value = "lacre_medidor"
        exc_arq.Worksheets("Plan1").Cells(0, 48).Value = "lacre_caixa"
        exc_arq.Worksheets("Plan1").Cells(0, 49).Value = "outros_lacres"
        exc_arq.Worksheets("Plan1").Cells(0, 50).Value = "observacoes"
        exc_arq.Worksheets("Plan1").Cells(0, 51).Value = "observacoes_rtf"
        exc_arq.Worksheets("Plan1").Cells(0, 52).Value = "ativo"

        ' The last folder used is kept under the current user's registry hive. When a non-empty
        ' value exists, the dialog opens on it.
        Dim strCaminhoCsvIASC As Object = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\WELDAVIK", "CaminhoCsvIASC", "")

        If strCaminhoCsvIASC <> "" Then
            sfd.SelectedPath = strCaminhoCsvIASC
        End If

        ' The name embeds the database server's date and time to the second, in 14 digits, so
        ' exports on different seconds never overwrite each other in the same folder.
        pNomeArquivo = "Espelho_MEDIDOR_" & Format(classPrincipal.GetDataHoraMySQL(), "yyyyMMddHHmmss") & ".xls"

        ' Cancel clears pCaminhoCsv and returns without storing a folder, so the caller stops
        ' the export.
        If sfd.ShowDialog() <> DialogResult.OK Then
            pCaminhoCsv = ""
            Exit Sub
        End If
        ' Only a confirmed choice is stored, both in pCaminhoCsv for Exportar and back in the
        ' registry for the next run.
        pCaminhoCsv = sfd.SelectedPath

        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\WELDAVIK", "CaminhoCsvIASC", pCaminhoCsv)

    End Sub


    ''' <summary>
    ''' Tipo 0 initialises the bar from Registros. Any other Tipo advances it by one. The controls
    ''' are passed ByRef, but only their properties change; the references are never reassigned.
    ''' </summary>
    Private Sub BarraProgresso( _
  ByRef pgbBarraProgresso As ToolStripProgressBar, _
  ByRef Percentural As ToolStripStatusLabel, _
  ByRef Informativo As ToolStripStatusLabel, _
  ByVal Tipo As Integer, Optional ByVal Registros As Double = 0)

        'Calcular Percentual
        'pr = (100 / x) * a

        With pgbBarraProgresso

            Select Case Tipo

                Case 0 'Inicialização
                    .Minimum = 0
                    .Value = .Minimum
                    ' Registros is a Double and is converted to the bar's integer Maximum. A count
                    ' of 0 gives a maximum of 0, and the step branch then never runs because Value
                    ' is not below Maximum.
                    .Maximum = Registros

                    Percentural.Text = "0%"

                Case Else  'Procesando
                    ' Stops at the maximum, so extra calls leave the bar full instead of setting
                    ' Value beyond Maximum.
                    If .Value < .Maximum Then
                        .Value += 1
                        ' Fix truncates toward zero. For example, 1 of 3 gives 33.33, shown as
                        ' "33%", and 100% appears only on the last row.
                        Percentural.Text = Format(Fix(.Value * 100 / .Maximum), "###0") & "%"
                        ' The counter is padded to the digit count of the maximum. For example,
                        ' 7 of 250 shows "007 até 250".
                        Informativo.Text = " Processando " _
                            & Format(.Value, StrDup(Len(CStr(.Maximum)), ("0"))) _
                            & " até " & CStr(.Maximum)
                    End If
            End Select
        End With
        ' Lets the bar and labels repaint during the long loop. It also processes pending clicks
        ' and close requests, which tsbExportar_Click and the FormClosing handler turn away while
        ' booExportar is set.
        Application.DoEvents()
    End Sub
End Class
