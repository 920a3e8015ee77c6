Imports Modulos.classPrincipal
Imports Modulos.classMySQL
Imports ADODB
Imports System.io
Imports System.Data.SqlClient

Partial Public Class frmGeraIndicadoresGerenciais
    Inherits System.Windows.Forms.Form


    'processa os dados do sistema de acidentes, separados por distribuidora, municipio e mes/ano
    Private Sub ProcessaAcidentes(ByVal astrMesAno As String)
        ' Reads the accident totals for one month into the grid. intCodUsuario is the value of the
        ' municipality combo, used as COD_ID in indger_outros.
        Dim intCodUsuario As Integer
        Dim rst As Recordset
        Dim strSQL As String
        intCodUsuario = GetValorComboBoxWELDAVIK(cmbMunicipio, 0)
        strSQL = ""
        rst = New Recordset
        strSQL = "SELECT NPAD,NACDFPR,NMORFPR,NACDFTR,NMORFTR,NACDPOP,NMORPOP FROM indger_outros "
        strSQL += " WHERE COD_ID = " & intCodUsuario & " "
        ' astrMesAno has the form "MM/yyyy", the same key as the grid's month columns. For
        ' example, "03/2024" gives Left 2 = "03", so MES = 3, and Right 4 = "2024", so ANO = 2024.
        strSQL += "   AND MES = " & Convert.ToInt16(Strings.Left(astrMesAno, 2)) & " "
        strSQL += "   AND ANO = " & Convert.ToInt16(Strings.Right(astrMesAno, 4)) & " "

        If Consultar(strSQL, rst, True, True) Then
            With rst
                If .State = ADODB.ObjectStateEnum.adStateOpen Then
                    If .RecordCount > 0 Then
                        Do While Not .EOF
                            'varre a tabela lida do sistema de acidentes, vendo os campos coincidentes e passando os dados para o atual
                            For intColuna As Integer = 0 To .Fields.Count - 1
                                For intLinha As Integer = 0 To Me.dgwTabelaColunas.RowCount - 1
                                    If dgwTabelaColunas.Item("Nome", intLinha).Value = .Fields(intColuna).Name Then
                                        'pronto aqui é para passar o valor para a grid
                                        With Me.dgwTabelaColunas.Item(astrMesAno, intLinha)
                                            ' The value is added to what the month cell already
                                            ' holds, not written over it. If several records share
                                            ' the key, their values add up. Null fields count as
                                            ' 0.
                                            .Value += IIf(IsDBNull(rst.Fields(intColuna).Value), 0, rst.Fields(intColuna).Value)
                                        End With
                                    End If
                                Next
                            Next
                            .MoveNext()
                        Loop
                    End If
                    ' The recordset is closed only when it was opened. When Consultar fails,
                    ' nothing is written and the month cells keep their earlier values.
                    .Close()
                End If
            End With
        End If

    End Sub

    Private Sub tsbFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbFechar.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Writes the grid to indger or indger_tom_sub, as one INSERT per month column. The radio
    ''' buttons must still match the mode that filled the grid, or the field names will not fit the
    ''' table.
    ''' </summary>
    Private Sub Salvar_Indger()
        Dim strNomeTabela As String = ""
        Dim strCampos As String = ""
        Dim strValores As String = ""
        Dim strLinhaInsert As String = ""
        Dim strWhere As String = ""
        Dim strSql As String = ""
        Dim strCampoData As String = ""

        If Rbt_Indger.Checked Then
            strNomeTabela = "`indger`"
        Else
            strNomeTabela = "`indger_tom_sub`"
        End If

        ' The DELETE has no condition. Every row in the table, whatever its month, distributor or
        ' municipality, is removed before the new months are inserted.
        dbConnection.Execute("DELETE FROM " & strNomeTabela)

        With dgwTabelaColunas
            txtStatus.Text = " Gravando os dados, aguarde..."
            Application.DoEvents()

            ' The field list follows the grid's row order and skips rows with an empty Nome. The
            ' values built below must follow the same order.
            For intIndice As Integer = 0 To .RowCount - 1
                If .Item("Nome", intIndice).Value <> "" Then
                    strCampos &= IIf(strCampos <> "", ",", "") & .Item("Nome", intIndice).Value
                End If
            Next
            Dim data As Date = New Date(dtpDataInicial.Value.Year, dtpDataInicial.Value.Month, 1)

            Do While data <= dtpDataFinal.Value.Date
                strWhere = ""
                strValores = ""
                ' This loop stops one row before the loop that built strCampos. Field and value
                ' counts only match when that last row's Nome is empty and so was left out above.
                For intIndice As Integer = 0 To .RowCount - 2
                    ' Every value is sent as quoted text. A comma decimal becomes a dot, and
                    ' backslashes and quotes are doubled. For example, 12,5 is sent as '12.5' and
                    ' A'B as 'A''B'.
                    strValores &= IIf(strValores <> "", ",", "") & "'" & .Item(Format(data.Date, "MM/yyyy"), intIndice).Value.ToString.Replace(",", ".").Replace("\", "\\").Replace("'", "''") & "'"
                    If Rbt_Indger.Checked Then
                        If .Item("Nome", intIndice).Value = "COD_ID" Then
                            strWhere &= IIf(strWhere <> "", " AND ", "") & "" & .Item("Nome", intIndice).Value & " = '" & .Item(Format(data.Date, "MM/yyyy"), intIndice).Value.ToString.Replace(",", ".") & "' "
                        ElseIf .Item("Nome", intIndice).Value = "DIST" Then
                            strWhere &= IIf(strWhere <> "", " AND ", "") & "" & .Item("Nome", intIndice).Value & " = '" & .Item(Format(data.Date, "MM/yyyy"), intIndice).Value.ToString.Replace(",", ".") & "' "
                        ElseIf .Item("Nome", intIndice).Value = "MUN" Then
                            strWhere &= IIf(strWhere <> "", " AND ", "") & "" & .Item("Nome", intIndice).Value & " = '" & .Item(Format(data.Date, "MM/yyyy"), intIndice).Value.ToString.Replace(",", ".") & "' "
                        ElseIf .Item("Nome", intIndice).Value = "MES" Then
                            strWhere &= IIf(strWhere <> "", " AND ", "") & "" & .Item("Nome", intIndice).Value & " = '" & .Item(Format(data.Date, "MM/yyyy"), intIndice).Value.ToString.Replace(",", ".") & "' "
                        ElseIf .Item("Nome", intIndice).Value = "ANO" Then
                            strWhere &= IIf(strWhere <> "", " AND ", "") & "" & .Item("Nome", intIndice).Value & " = '" & .Item(Format(data.Date, "MM/yyyy"), intIndice).Value.ToString.Replace(",", ".") & "' "
                        End If
                    Else
                        If .Item("Nome", intIndice).Value = "recl_001" Then
                            strWhere &= IIf(strWhere <> "", " AND ", "") & "" & .Item("Nome", intIndice).Value & " = '" & .Item(Format(data.Date, "MM/yyyy"), intIndice).Value.ToString.Replace(",", ".") & "' "
                        ElseIf .Item("Nome", intIndice).Value = "recl_002" Then
                            strWhere &= IIf(strWhere <> "", " AND ", "") & "" & .Item("Nome", intIndice).Value & " = '" & .Item(Format(data.Date, "MM/yyyy"), intIndice).Value.ToString.Replace(",", ".") & "' "
                        ElseIf .Item("Nome", intIndice).Value = "recl_003" Then
                            strWhere &= IIf(strWhere <> "", " AND ", "") & "" & .Item("Nome", intIndice).Value & " = " & .Item(Format(data.Date, "MM/yyyy"), intIndice).Value.ToString.Replace(",", ".") & " "
                        ElseIf .Item("Nome", intIndice).Value = "recl_004" Then
                            strWhere &= IIf(strWhere <> "", " AND ", "") & "" & .Item("Nome", intIndice).Value & " = " & .Item(Format(data.Date, "MM/yyyy"), intIndice).Value.ToString.Replace(",", ".") & " "
                        End If
                    End If
                Next
                ' One row per month. Its column order matches strValores because both were built
                ' from the same grid rows.
                dbConnection.Execute("INSERT INTO " & strNomeTabela & " (" & strCampos & ") VALUES (" & strValores & ")")
                ' Months step by DateAdd from the first day of the initial month, so the keys
                ' match the columns made in PreparaDataGridView.
                data = DateAdd(DateInterval.Month, 1, data)
            Loop
            txtStatus.Text = " Finalizado"
            Application.DoEvents()
        End With
    End Sub


    ''' <summary>
    ''' Saves the grid as it stands, which may include values the user edited in the month columns.
    ''' </summary>
    Private Sub tsbSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalvar.Click
        LigDes(False)

        If Rbt_Indger.Checked Or Rbt_Tom_Sub.Checked Then
            Salvar_Indger()
        End If

        LigDes(True)
    End Sub

    ''' <summary>
    ''' Turns the toolbar, filters, dates and type group on or off together. It is called with False
    ''' around long jobs, because DoEvents lets clicks through and a second run could rebuild the
    ''' grid while it is being read.
    ''' </summary>
    Private Sub LigDes(ByVal ablnModo As Boolean)
        Me.tsbExportar.Enabled = ablnModo
        Me.tsbFechar.Enabled = ablnModo
        Me.tsbPesquisar.Enabled = ablnModo
        Me.tsbProcessar.Enabled = ablnModo
        Me.tsbSalvar.Enabled = ablnModo
        Me.cmbMunicipio.Enabled = ablnModo
        Me.cmbTDist.Enabled = ablnModo
        Me.dtpDataInicial.Enabled = ablnModo
        Me.dtpDataFinal.Enabled = ablnModo
        Me.Gbx_Tipos.Enabled = ablnModo
    End Sub


    ''' <summary>
    ''' Picks the export folder and file name. The folder last chosen is kept in the current user's
    ''' registry and offered again. On cancel, istrCaminhoCsv is set to "", which tsbExportar_Click
    ''' checks.
    ''' </summary>
    Private Sub CriaCabecalhoCsv()
        Dim strCaminho As String

        strCaminho = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\WELDAVIK", "CaminhoCsvQualidade", "")
        If strCaminho <> "" Then
            sfd.SelectedPath = strCaminho
        End If
        If Rbt_Indger.Checked Then
            ' The distributor code comes right before the start month, followed by the end month,
            ' both as yyyyMM. For example, distributor 12 from 01/2023 to 12/2023 gives a name
            ' ending "12202301_202312.txt".
            istrNomeArquivo = "ZENLATRO_INDGER_" & GetValorComboBoxWELDAVIK(cmbTDist, 0) & Format(dtpDataInicial.Value.Date, "yyyyMM") & "_" & Format(dtpDataFinal.Value.Date, "yyyyMM") & ".txt"
        Else
            istrNomeArquivo = "RECLAMA.csv"
        End If

        If sfd.ShowDialog() <> DialogResult.OK Then
            istrCaminhoCsv = ""
            Exit Sub
        End If
        istrCaminhoCsv = sfd.SelectedPath
        ' The path is saved only after the user confirms the dialog, so a cancel keeps the last
        ' folder.
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\WELDAVIK", "CaminhoCsvQualidade", istrCaminhoCsv)
    End Sub


    ''' <summary>
    ''' Exports the whole saved table, not just the grid. Rows are read from the database, placed
    ''' into a worksheet and saved as a semicolon-delimited file.
    ''' </summary>
    Private Sub ExportaDados()
        Dim lngLinha As Integer = 0
        Dim lngTotal As Double = 0.0
        Dim strSql As String = ""
        Dim rst As New Recordset

        iexcArquivo = New GemBox.Spreadsheet.ExcelFile()
        iexcArquivo.Worksheets.Add("Plan1")


        If Rbt_Indger.Checked Then
            ' indger rows are sorted by cod_id, then year, then month. Complaint rows are sorted
            ' by recl_005 and then recl_004.
            strSql = "SELECT * FROM indger ORDER BY cod_id asc, ano asc ,mes asc"
        Else
            strSql = "SELECT * FROM indger_tom_sub ORDER BY recl_005 asc , recl_004 asc"
        End If
        If Consultar(strSql, rst, True, True) Then
            With rst
                If .State = ADODB.ObjectStateEnum.adStateOpen Then
                    If .RecordCount > 0 Then
                        ' txtAte shows the total number of records, and txtDe counts the rows
                        ' written so far.
                        txtAte.Text = .RecordCount
                        Application.DoEvents()

                        ' Only the complaint export gets a header row of field names. Its data
                        ' rows therefore start one row lower.
                        If Rbt_Tom_Sub.Checked Then
                            For intjColunas As Integer = 0 To .Fields.Count - 1
                                iexcArquivo.Worksheets("Plan1").Cells(0, intjColunas).Value = .Fields(intjColunas).Name.ToString()
                            Next
                        End If
                        Do While Not .EOF
                            For intjColunas As Integer = 0 To .Fields.Count - 1
                                ' The row offset is 0 for indger and 1 for the complaint table, so
                                ' data begins right under the header when there is one.
                                iexcArquivo.Worksheets("Plan1").Cells((lngLinha + (IIf(Rbt_Indger.Checked, 0, 1))), intjColunas).Value = .Fields(intjColunas).Value
                            Next
                            .MoveNext()
                            lngLinha += 1
                            lngTotal += 1
                            txtDe.Text = lngTotal
                            Application.DoEvents()
                        Loop
                    End If
                    .Close()
                End If
            End With
        End If

        If Rbt_Indger.Checked Then
            iexcArquivo.SaveCsv(istrCaminhoCsv + "\" + istrNomeArquivo, GemBox.Spreadsheet.CsvType.SemicolonDelimited)
        Else
            iexcArquivo.SaveCsv(istrCaminhoCsv + "\" + istrNomeArquivo, GemBox.Spreadsheet.CsvType.SemicolonDelimited)
        End If

        ' The saved file is read back and rewritten as UTF-8, which File.WriteAllText with
        ' Encoding.UTF8 writes with a byte-order mark.
        System.IO.File.WriteAllText(istrCaminhoCsv + "\" + istrNomeArquivo, System.IO.File.ReadAllText(istrCaminhoCsv + "\" + istrNomeArquivo), System.Text.Encoding.UTF8)


        If MessageBox.Show("Dados exportados com  sucesso!" & vbCrLf & vbCrLf & "Deseja abrir o local da gravação?", strTituloMensagem, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
            ' The folder opens in Explorer only if the user answers Yes.
            System.Diagnostics.Process.Start("Explorer", istrCaminhoCsv)
        End If
    End Sub

    ''' <summary>
    ''' Controls stay disabled while the dialog and the export run. The export happens only when a
    ''' folder was chosen.
    ''' </summary>
    Private Sub tsbExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbExportar.Click
        LigDes(False)
        CriaCabecalhoCsv()
        If istrCaminhoCsv <> "" Then
            ExportaDados()
        End If
        LigDes(True)
    End Sub


End Class
