' Test handlers for a form. One fills three columns of an .xls sheet with consumer-unit data
' looked up in MySQL by a code built from column C, then saves the file over itself. Another
' removes all meters previously imported into the medidor table and reimports them from an .xlsx
' sheet, skipping meter numbers that already exist. The remaining handlers open forms, show a
' message, print with fixed arguments, or start a consumer search that names LocalizarConsumidor.
' The spreadsheet routines build SQL by concatenating strings, pass text values through SqlTexto
' and numeric values through SqlNumero, and run the statements through classMySQL.
Imports Modulos.classPrincipal
Imports Modulos
Imports Cadastro.UI
Imports CrystalDecisions.CrystalReports.Engine
Imports Relatorio.UI
Imports GemBox.Spreadsheet
Imports ADODB

Partial Public Class frmTestes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Escapes a value for use inside a single-quoted MySQL string literal by doubling backslashes
    ''' and single quotes, so it's becomes it''s and a\b becomes a\\b. The caller adds the
    ''' surrounding quotes.
    ''' </summary>
    Private Function SqlTexto(ByVal valor As Object) As String
        Return Replace(Replace(CStr(valor), "\", "\\"), "'", "''")
    End Function

    ''' <summary>
    ''' Numeric values are written unquoted through the invariant culture, so the decimal separator
    ''' is always a dot (0.5 gives 0.5). Any other value falls back to a quoted, escaped string, so
    ''' "abc" gives 'abc'.
    ''' </summary>
    Private Function SqlNumero(ByVal valor As Object) As String
        If IsNumeric(valor) Then
            Return CDbl(valor).ToString(System.Globalization.CultureInfo.InvariantCulture)
        End If
        Return "'" & SqlTexto(valor) & "'"
    End Function

    ''' <summary>
    ''' Runs the same lookup for each data row of the first worksheet and writes three results back
    ''' into that row. Cell names use Excel-style row numbers, so starting at 2 skips header row 1.
    ''' The upper bound Rows.Count is inclusive.
    ''' </summary>
    Private Sub Button22_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button22.Click

        If OpenFileDialog1.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Exit Sub
        Dim strArquivo As String = OpenFileDialog1.FileName

        Dim xls As New ExcelFile
        ' The file is read and later overwritten in the older .xls format, so the picked file must
        ' be in that format.
        xls.LoadXls(strArquivo)

        Dim zlc As String = ""

        Dim zlc_aux As String = ""
        Dim sqlConsulta As String = ""
        ' One Recordset is reused for every row. It is closed only after a query that succeeds, so
        ' each new query starts from a closed recordset.
        Dim rst As New Recordset

        For i As Integer = 2 To xls.Worksheets(0).Rows.Count
            zlc_aux = xls.Worksheets(0).Cells("C" & i).Value

            ' The key is "001", then the first two characters of column C, then the remaining
            ' characters padded to six digits. For example, 12345 gives "001" & "12" & "000345" =
            ' 00112000345. The part after the first two characters must convert with CDbl.
            zlc = "001" & Mid(zlc_aux, 1, 2) & Format(CDbl(Mid(zlc_aux, 3)), "000000")
            sqlConsulta = "select id_ramal, situacao,data_desligamento from uc where zlc='" & SqlTexto(zlc) & "'"

            If classMySQL.Consultar(sqlConsulta, rst, True, True) Then
                ' Rows with no match keep their DR, DS and DT cells unchanged.
                If rst.RecordCount > 0 Then
                    xls.Worksheets(0).Cells("DR" & i).Value = (rst.Fields("situacao").Value).ToString
                    xls.Worksheets(0).Cells("DS" & i).Value = (rst.Fields("id_ramal").Value).ToString
                    xls.Worksheets(0).Cells("DT" & i).Value = (rst.Fields("data_desligamento").Value).ToString
                End If
                rst.Close()
            End If
        Next
        ' Saving over the source file keeps the looked-up columns next to the input. This happens
        ' only after every row has been processed.
        xls.SaveXls(strArquivo)

    End Sub

    ''' <summary>
    ''' Reimports the sheet. It first deletes every meter marked as modelo 'Importado', then inserts
    ''' one row per sheet line, and every insert is also marked 'Importado'. Running it twice
    ''' therefore replaces the previous import instead of duplicating it, while meters entered any
    ''' other way are kept and block reimport of their numbers.
    ''' </summary>
    Private Sub Button23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button23.Click

        Dim strSql As String = ""
        Dim strSql_Aux As String = ""
        Dim rst As New Recordset
        Dim rst_aux As New Recordset
        Dim rst_tms As New Recordset

        Dim numeroInseridos As Integer = 0
        Dim numerosCadastroRepetido2 As Integer = 0

        Dim arquivo As New ExcelFile

        Dim abrir As New OpenFileDialog
        With abrir
            .DefaultExt = "*.xlsx"
            .FileName = "*.xlsx"

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim oAguarde As Apoio.UI.frmAguarde = Nothing
                Try
                    arquivo.LoadXlsx(abrir.FileName)

                    oAguarde = New Apoio.UI.frmAguarde
                    ' The wait form is opened only after the file has loaded. The Catch block
                    ' checks for Nothing because a load failure leaves it unset.
                    oAguarde.Show(Me)

                    'Apagando os cadastro anteirores
                    strSql = "DELETE "
                    strSql &= "FROM " & classPrincipal.strBD_Medicao & ".medidor "
                    strSql &= "WHERE `modelo` IN ('Importado', 'Importado') "
                    classMySQL.Executar(strSql, True, True, 0)

                    strSql = "OPTIMIZE TABLE " & classPrincipal.strBD_Medicao & ".medidor "
                    classMySQL.Executar(strSql, True, True, 0)

                    ' Row index 0 is the header. Data rows end with "FIM" in column A, or the
                    ' loop stops after the last row of the sheet.
                    Dim i As Integer = 1
                    ' Cells(row, column) here is zero-based, so row 1 is the first data line and
                    ' column 0 is A.
                    Do While i < arquivo.Worksheets(0).Rows.Count AndAlso arquivo.Worksheets(0).Cells(i, 0).Value <> "FIM"
                        ' Duplicate check on the meter number in column C (index 2). Each insert
                        ' runs before the next row is checked, so a number repeated within the
                        ' sheet is inserted once and counted as ignored afterwards.
                        strSql = "SELECT COUNT(numero) AS qtde FROM " & classPrincipal.strBD_Medicao & ".medidor WHERE numero = '" & SqlTexto(arquivo.Worksheets(0).Cells(i, 2).Value) & "' "
                        classMySQL.Consultar(strSql, rst, True, True)

                        If rst.Fields("qtde").Value = 0 Then
                            ' Every fragment below ends in ", " and only the last one has no
                            ' comma. Any new field must be added before data_hora_usuario, or the
                            ' SET list becomes invalid.
                            strSql = "INSERT INTO " & classPrincipal.strBD_Medicao & ".medidor SET "
                            strSql &= "`numero` = '" & SqlTexto(arquivo.Worksheets(0).Cells(i, 2).Value) & "', "

                            strSql &= "`modelo` = 'Importado', "
                            strSql &= "`fase_ligacao` = '" & SqlTexto(arquivo.Worksheets(0).Cells(i, 8).Value) & "', "
                            strSql &= "`numero_digitos` = 0, "

                            ' Column K (index 10) is the meter type id. When it is numeric and
                            ' found, its phase, quantity, voltage and current ids and descriptions
                            ' are copied into the new meter. If it is missing, not numeric or not
                            ' found, those fields are left out of the SET list.
                            If IsNumeric(arquivo.Worksheets(0).Cells(i, 10).Value) Then
                                strSql_Aux = "SELECT * "
                                strSql_Aux &= "FROM `" & classPrincipal.strBD_Medicao & "`.`tipo_medidor_almox` "
                                strSql_Aux &= "WHERE `id` = " & arquivo.Worksheets(0).Cells(i, 10).Value & " "
                                If classMySQL.Consultar(strSql_Aux, rst_aux, True, True) Then
                                    If rst_aux.RecordCount > 0 Then
                                        'Chamada SCD 788
                                        If IsDBNull(rst_aux.Fields("id_almox").Value) Then
                                            ' NULL ids are written as SQL NULL. Otherwise the id
                                            ' is concatenated unquoted, as a number.
                                            strSql &= "`id_almox` = NULL, "
                                        Else
                                            strSql &= "`id_almox` = " & rst_aux.Fields("id_almox").Value & ", "
                                        End If

                                        strSql &= "`id_tipo_medidor_almox` = " & arquivo.Worksheets(0).Cells(i, 10).Value & ", "
                                        ' The combined description is the phase description, a
                                        ' space, then the meter-type description.
                                        strSql &= "`descricao_tipo_medidor_almox` = '" & SqlTexto(rst_aux.Fields("descricao_tipo_fase").Value.ToString) & " " & SqlTexto(rst_aux.Fields("descricao_tipo_medidor").Value.ToString) & "', "

                                        'Chamada SCD 788
                                        If IsDBNull(rst_aux.Fields("id_tipo_fase").Value) Then
                                            strSql &= "`id_tipo_fase` = NULL, "
                                        Else
                                            strSql &= "`id_tipo_fase` = " & rst_aux.Fields("id_tipo_fase").Value & ", "
                                        End If
                                        strSql &= "`descricao_tipo_fase` = '" & SqlTexto(rst_aux.Fields("descricao_tipo_fase").Value.ToString) & "', "

                                        'Chamada SCD 788
                                        If IsDBNull(rst_aux.Fields("id_tipo_grandeza_medida").Value) Then
                                            strSql &= "`id_tipo_grandeza_medida` = NULL, "
                                        Else
                                            strSql &= "`id_tipo_grandeza_medida` = " & rst_aux.Fields("id_tipo_grandeza_medida").Value & ", "
                                        End If
                                        strSql &= "`descricao_tipo_grandeza_medida` = '" & SqlTexto(rst_aux.Fields("descricao_tipo_grandeza_medida").Value.ToString) & "', "

                                        'Chamada SCD 788
                                        If IsDBNull(rst_aux.Fields("id_tensao").Value) Then
                                            strSql &= "`id_tensao` = NULL, "
                                        Else
                                            strSql &= "`id_tensao` = " & rst_aux.Fields("id_tensao").Value & ", "
                                        End If
                                        strSql &= "`descricao_tensao` = '" & SqlTexto(rst_aux.Fields("descricao_tensao").Value.ToString) & "', "

                                        'Chamada SCD 788
                                        If IsDBNull(rst_aux.Fields("id_corrente").Value) Then
                                            strSql &= "`id_corrente` = NULL, "
                                        Else
                                            strSql &= "`id_corrente` = " & rst_aux.Fields("id_corrente").Value & ", "
                                        End If
                                        strSql &= "`descricao_corrente` = '" & SqlTexto(rst_aux.Fields("descricao_corrente").Value.ToString) & "', "

                                        strSql &= "`tipo_medicao` = '" & SqlTexto(rst_aux.Fields("tipo_medicao").Value.ToString) & "', "
                                    End If
                                    rst_aux.Close()
                                End If

                            End If

                            ' Columns M, O, W and Y (indexes 12, 14, 22, 24) each hold an optional
                            ' id. When the id is numeric, both the id and a description read from
                            ' its lookup table are stored.
                            If IsNumeric(arquivo.Worksheets(0).Cells(i, 12).Value) Then
                                strSql &= "`id_tipo_medidor` = " & arquivo.Worksheets(0).Cells(i, 12).Value & ", "
                                strSql &= "`descricao_tipo_medidor` = '" & SqlTexto(classPrincipal.GetValorCampoTabela("descricao", classPrincipal.strBD_Medicao & ".tipo_medidor", "id = " & arquivo.Worksheets(0).Cells(i, 12).Value, "", True)) & "', "
                            End If

                            If IsNumeric(arquivo.Worksheets(0).Cells(i, 14).Value) Then
                                strSql &= "`id_transformador` = " & arquivo.Worksheets(0).Cells(i, 14).Value & ", "
                                strSql &= "`descricao_transformador` = '" & SqlTexto(classPrincipal.GetValorCampoTabela("descricao_almox", classPrincipal.strBD_Medicao & ".transformador", "id = " & arquivo.Worksheets(0).Cells(i, 14).Value, "", True)) & "', "
                            End If

                            If IsNumeric(arquivo.Worksheets(0).Cells(i, 22).Value) Then
                                strSql &= "`id_fabricante` = " & arquivo.Worksheets(0).Cells(i, 22).Value & ", "
                                strSql &= "`descricao_fabricante` = '" & SqlTexto(classPrincipal.GetValorCampoTabela("descricao", classPrincipal.strBD_Medicao & ".fabricante", "id = " & arquivo.Worksheets(0).Cells(i, 22).Value, "", True)) & "', "
                            End If

                            If IsNumeric(arquivo.Worksheets(0).Cells(i, 24).Value) Then
                                strSql &= "`id_disjuntor` = " & arquivo.Worksheets(0).Cells(i, 24).Value & ", "
                                strSql &= "`descricao_disjuntor` = '" & SqlTexto(classPrincipal.GetValorCampoTabela("descricao", classPrincipal.strBD_Medicao & ".disjuntor", "id = " & arquivo.Worksheets(0).Cells(i, 24).Value, "", True)) & "', "
                            End If

                            strSql &= "`situacao` = '" & SqlTexto(arquivo.Worksheets(0).Cells(i, 30).Value) & "', "

                            ' The nine meter constants come from indexes 32 to 40. SqlNumero keeps
                            ' numeric ones unquoted and quotes anything else.
                            strSql &= "`const_kwh` = " & SqlNumero(arquivo.Worksheets(0).Cells(i, 32).Value) & ", "
                            strSql &= "`const_kwh_p` = " & SqlNumero(arquivo.Worksheets(0).Cells(i, 33).Value) & ", "
                            strSql &= "`const_kwh_fp` = " & SqlNumero(arquivo.Worksheets(0).Cells(i, 34).Value) & ", "
                            strSql &= "`const_kw` = " & SqlNumero(arquivo.Worksheets(0).Cells(i, 35).Value) & ", "
                            strSql &= "`const_kw_p` = " & SqlNumero(arquivo.Worksheets(0).Cells(i, 36).Value) & ", "
                            strSql &= "`const_kw_fp` = " & SqlNumero(arquivo.Worksheets(0).Cells(i, 37).Value) & ", "
                            strSql &= "`const_kvarh` = " & SqlNumero(arquivo.Worksheets(0).Cells(i, 38).Value) & ", "
                            strSql &= "`const_kvarh_p` = " & SqlNumero(arquivo.Worksheets(0).Cells(i, 39).Value) & ", "
                            strSql &= "`const_kvarh_fp` = " & SqlNumero(arquivo.Worksheets(0).Cells(i, 40).Value) & ", "

                            strSql &= "`lacre_medidor` = '" & SqlTexto(arquivo.Worksheets(0).Cells(i, 45).Value) & "', "
                            strSql &= "`lacre_caixa` = '" & SqlTexto(arquivo.Worksheets(0).Cells(i, 46).Value) & "', "
                            strSql &= "`outros_lacres` = '" & SqlTexto(arquivo.Worksheets(0).Cells(i, 47).Value) & "', "
                            strSql &= "`observacoes` = '" & SqlTexto(arquivo.Worksheets(0).Cells(i, 48).Value) & "', "

                            strSql &= "`observacoes_rtf` = '', "

                            ' Fixed audit values for imported rows: active, user 0, and the
                            ' current date.
                            strSql &= "`ativo` = 1, "
                            strSql &= "`id_usuario` = 0, "
                            strSql &= "`data_hora_usuario` = CURRENT_DATE() "
                            ' A failed insert shows an alert and the loop goes on. That row counts
                            ' as neither imported nor ignored.
                            If classMySQL.Executar(strSql, True, True, 0) Then
                                numeroInseridos += 1
                            Else
                                MsgBox("Erro!", MsgBoxStyle.Exclamation)
                            End If

                        Else
                            numerosCadastroRepetido2 += 1
                        End If
                        rst.Close()


                        ' Keeps the wait form and the window responsive during the long loop on
                        ' the UI thread.
                        Application.DoEvents()
                        i += 1
                    Loop

                    oAguarde.Close()

                    ' The two counts cover only rows checked before "FIM" or the sheet's end.
                    MsgBox("Concluído!" & vbNewLine & vbNewLine & _
                           "Importados: " & numeroInseridos & vbNewLine & _
                           "Ignorados: " & numerosCadastroRepetido2, MsgBoxStyle.Information)
                Catch ex As Exception
                    ' Any exception stops the import at the current row. Rows inserted before that
                    ' point stay, because no transaction is used here.
                    If oAguarde IsNot Nothing Then oAguarde.Close()
                    MsgBox("Ocorreu um erro!" & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Exclamation)
                End Try
            End If
        End With
    End Sub

    ''' <summary>
    ''' Opens frmConsumidorDePara without blocking, owned by this form.
    ''' </summary>
    Private Sub Button24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button24.Click
        Dim f As New frmConsumidorDePara
        f.Show(Me)
    End Sub

    ''' <summary>
    ''' Shows frmMensagem with fixed arguments, without blocking.
    ''' </summary>
    Private Sub Button25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button25.Click

        Dim f As New Apoio.UI.frmMensagem(5000, "TESTE DE MENSA DE ERRO, BLABLABLA, TESTE TESTE TESTE")
        f.Show(Me)

    End Sub

    ''' <summary>
    ''' Calls the donation-term print routine with fixed arguments and a report file name.
    ''' </summary>
    Private Sub Button26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button26.Click

        modImpressao.ImprimirTermoDoacaoDeMateriais(Me, 20141024144421, 2, 244, "TermoDoacao_PRITAVEX.rpt")

    End Sub

    ''' <summary>
    ''' Calls the debit-authorisation print routine for the "uc" source with fixed arguments.
    ''' </summary>
    Private Sub Button27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button27.Click
        modImpressao.ImprimirAutorizacaoDebito("uc", 6956, Me, False)
    End Sub

    Private Sub Button28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button28.Click
        ' Calls ImprimirPadronizacaoMedicao with fixed arguments.
        ImprimirPadronizacaoMedicao(145, Me, 10, "", "", False)
    End Sub

    Private Sub Button29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button29.Click
        ' Starts the combined consumer/claimant search, passing the name of the Sub below as a
        ' string.
        Cadastro.UI.modPesquisaUnion.PesquisarConsumidorReclamante(Me, "LocalizarConsumidor", "consumidor", "reclamante", "", "", Nothing)
    End Sub

    ''' <summary>
    ''' Its parameters carry a person's id, name, documents, address and type. Only the id, name and
    ''' type are shown; the other parameters are accepted but not used.
    ''' </summary>
    Sub LocalizarConsumidor( _
   ByVal pId As Integer, ByVal pNome As String, ByVal pCpfCnpj As String, _
   ByVal pRg As String, ByVal pMatricula As String, ByVal pEndereco As String, _
   ByVal pNumero As String, ByVal pCep As String, ByVal pBairro As String, _
   ByVal pDistrito As String, ByVal pMunicipio As String, ByVal pUf As String, _
   ByVal pTipo As String)

        MsgBox("Código: " & pId & vbNewLine & "Nome: " & pNome & vbNewLine & "Tipo: " & pTipo, MsgBoxStyle.Information)

    End Sub

End Class
