' Keeps a set of shadow tables, each named with an "e_" prefix, matched to a fixed list of source
' tables, and wires the protocol box and search button of this form. ChecaTabelasEstornos walks
' the list and, for each table, either creates the e_ copy or adds the source columns the copy
' lacks. Both paths read the column layout from information_schema for the schema in
' mySqlDataBase, and they write through the shared dbConnection. Pressing Enter in the protocol
' box, or leaving it, triggers the Localizar button.
Imports Modulos.classPrincipal
Imports Modulos.classMySQL

Partial Public Class frmOrdensServicosEstorno
    Inherits System.Windows.Forms.Form

#Region "Funções/Procedimentos para criar tabelas temporarias"

    ''' <summary>
    ''' Each listed name is a source table; its shadow is the same name with "e_" in front, such as
    ''' os and e_os.
    ''' </summary>
    Private Sub ChecaTabelasEstornos()

        Dim arrTabelas() As String = {"os", _
                                      "os_conclusao", _
                                      "os_conclusao_colaborador", _
                                      "os_historico", _
                                      "comunicacao", _
                                      "os_cancelamento", _
                                      "os_reprovacao", _
                                      "os_reprovacao_motivo", _
                                      "rel_medidores", _
                                      "os_agenda", _
                                      "os_agenda_equipe", _
                                      "os_agenda_notas", _
                                      "os_agenda_veiculo", _
                                      "analise_perturbacao", _
                                      "laudo_dano_eletrico", _
                                      "reclamacao_equipamento", _
                                      "laudo_tensao", _
                                      "laudo_tensao_det", _
                                      "afericao_medidor_laudo", _
                                      "os_parcela", _
                                      "os_parcela_det", _
                                      "os_parcela_nf"}

        ' The order of the list sets the order of the checks, and each table is handled on its
        ' own.
        For n As Integer = LBound(arrTabelas) To UBound(arrTabelas)

            ' An existing shadow only gets missing columns added, so no rows already stored in it
            ' are touched.
            If VerificaSeExisteTabela("e_" & arrTabelas(n), "") Then
                VerificaIntegridadeTabelaEstorno(arrTabelas(n))
            Else
                CriaTabelaEstorno(arrTabelas(n))
            End If

        Next


    End Sub

    Private Sub CriaTabelaEstorno(ByVal astrTabela As String)

        Dim strSQL As String = ""
        Dim strUltimoCampo As String = GetValorCampoTabela("COLUMN_NAME", _
                                                           "information_schema.COLUMNS", _
                                                           "TABLE_SCHEMA='" & mySqlDataBase & "' AND TABLE_NAME = '" & astrTabela & "' ORDER BY ORDINAL_POSITION DESC LIMIT 0, 1", _
                                                           "", True)

        ' CREATE TABLE ... SELECT with LIMIT 0, 0 takes the column layout of the source but copies
        ' no rows. IF NOT EXISTS makes a second run on the same name harmless.
        strSQL = "CREATE TABLE IF NOT EXISTS `e_" & astrTabela & "`" & _
                 " (SELECT *" & _
                 " FROM " & astrTabela & _
                 " LIMIT 0, 0)"


        dbConnection.Execute(strSQL)
        dbConnection.Execute(strSQL)

    End Sub

    ''' <summary>
    ''' Adds to the e_ table any source column it lacks, in a single ALTER TABLE statement, and
    ''' never drops or changes existing columns.
    ''' </summary>
    Private Sub VerificaIntegridadeTabelaEstorno(ByVal astrTabela As String)

        Dim rs As New ADODB.Recordset
        Dim strColuna As String = ""
        Dim strColuna_Type As String = ""
        Dim lngOrdinal_Position As Long = 0
        Dim strIs_Nullable As String = ""
        Dim strColumn_Default As String = ""
        Dim strSQL As String = ""
        Dim strUltimoCampo As String = ""
        Dim strResult As String = ""

        Try

            ' Lists columns of the source table whose names have no match in the e_ copy. The
            ' audit bookkeeping columns exist only in the copy, so they are excluded and never
            ' reported.
            strSQL = strSQL & "SELECT `a`.`COLUMN_NAME`, `a`.`COLUMN_TYPE` , `a`.`ORDINAL_POSITION`, `a`.`IS_NULLABLE`, `a`.`COLUMN_DEFAULT` "
            strSQL = strSQL & "  FROM `information_schema`.COLUMNS `a` "
            strSQL = strSQL & " WHERE `a`.`TABLE_SCHEMA` = '" & mySqlDataBase & "'"
            strSQL = strSQL & "   AND `a`.`TABLE_NAME`   = '" & astrTabela & "' "
            strSQL = strSQL & "   AND `a`.`COLUMN_NAME` NOT IN('id_auditoria','data_auditoria','evento_auditoria','id_motivo_estorno_exclusao','ds_motivo_estorno_exclusao','ds_motivo_estorno_exclusao_outros','id_usuario_auditoria','nome_usuario_auditoria') "
            strSQL = strSQL & "   AND NOT EXISTS ("
            strSQL = strSQL & "                   SELECT `b`.`column_name` FROM `information_schema`.`COLUMNS` `b` "
            strSQL = strSQL & "                    WHERE `b`.`TABLE_SCHEMA` = `a`.`TABLE_SCHEMA` "
            strSQL = strSQL & "                      AND `b`.`TABLE_NAME`   = 'e_" & astrTabela & "' "
            strSQL = strSQL & "                      AND `b`.`COLUMN_NAME`  = `a`.`COLUMN_NAME` "
            strSQL = strSQL & "                   )"

            ' The column list comes back in a recordset that is read row by row below.
            If Consultar(strSQL, rs, True, True) Then

                With rs
                    ' With no rows, no ALTER is sent.
                    If .State = ADODB.ObjectStateEnum.adStateOpen Then
                        If .RecordCount > 0 Then

                            strSQL = "ALTER TABLE `e_" & astrTabela & "` "


                            Do Until .EOF

                                ' A database null becomes an empty string, or 0 for the position,
                                ' so the string building below never sees DBNull.
                                strColuna = IIf(IsDBNull(.Fields("COLUMN_NAME").Value), "", .Fields("COLUMN_NAME").Value)
                                strColuna_Type = IIf(IsDBNull(.Fields("COLUMN_TYPE").Value), "", .Fields("COLUMN_TYPE").Value)
                                lngOrdinal_Position = IIf(IsDBNull(.Fields("ORDINAL_POSITION").Value), 0, .Fields("ORDINAL_POSITION").Value)
                                strIs_Nullable = IIf(IsDBNull(.Fields("IS_NULLABLE").Value), "", .Fields("IS_NULLABLE").Value)
                                strColumn_Default = IIf(IsDBNull(.Fields("COLUMN_DEFAULT").Value), "", .Fields("COLUMN_DEFAULT").Value)

                                ' The added column is placed after the source column one position
                                ' earlier. For example, a missing column at ORDINAL_POSITION 5 is
                                ' added AFTER the source's column 4. At position 1 the lookup for
                                ' 0 finds nothing, so no AFTER clause is written.
                                strUltimoCampo = GetValorCampoTabela("COLUMN_NAME", _
                                                                     "information_schema.COLUMNS", _
                                                                     "TABLE_SCHEMA='" & mySqlDataBase & "' AND TABLE_NAME = '" & astrTabela & "' AND ORDINAL_POSITION = " & lngOrdinal_Position - 1, "", True)

                                ' Each clause copies the source type but is always DEFAULT NULL,
                                ' and it ends with a comma so the next clause can follow.
                                strSQL = strSQL & _
                                                  "ADD COLUMN IF NOT EXISTS `" & strColuna & "` " & _
                                                  strColuna_Type & _
                                                  " DEFAULT NULL " & IIf(Not strUltimoCampo.Trim = "", " AFTER " & strUltimoCampo, "") & ","

                                .MoveNext()
                            Loop

                            ' Drops the final comma, so two missing columns become one ALTER TABLE
                            ' with two ADD COLUMN clauses.
                            dbConnection.Execute(Microsoft.VisualBasic.Left(strSQL, Len(strSQL) - 1))

                        End If
                        .Close()
                    End If
                End With

            End If

        Catch ex As Exception

        Finally

            ' Any exception in the check is caught and discarded, and the recordset reference is
            ' released in every case.
            rs = Nothing

        End Try

    End Sub


#End Region

    Private Sub txtProtocolo_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtProtocolo.KeyDown

        ' Enter runs the same lookup as clicking Localizar.
        If e.KeyCode = Keys.Enter Then
            Call btnLocalizar.PerformClick()
        End If
    End Sub

    Private Sub txtProtocolo_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtProtocolo.KeyPress
        ' Each keystroke is passed to SomenteDouble together with the text box.
        Call SomenteDouble(e.KeyChar, txtProtocolo, False)
    End Sub

    Private Sub txtProtocolo_LostFocus(sender As Object, e As EventArgs) Handles txtProtocolo.LostFocus
        ' The lookup also runs whenever focus leaves the box, so it can run after Enter and again
        ' on leaving.
        Call btnLocalizar.PerformClick()
    End Sub
	
	
	Private Sub tsbPesquisar_Click(sender As Object, e As EventArgs) Handles tsbPesquisar.Click
		' Passes this form and the routine name CarregaDadosOrdemServico, as a string, to
		' PesquisarOrdemServico.
		Call PesquisarOrdemServico(Me, "CarregaDadosOrdemServico", "")
	End Sub
	
End Class
