' Runs one-off conversions from the database named by classPrincipal.strBD_FatWin into the current
' schema, one button handler per job. Each handler reads rows into an ADODB Recordset through
' classMySQL.Consultar and walks them with MoveNext, stepping a progress bar and calling
' Application.DoEvents. It writes each row out through classMySQL.Executar with concatenated SQL
' or classPrincipal.ExecutarParametros with positional parameters. Button19 truncates and rebuilds
' the municipality, district, neighbourhood and street tables, and Button18 joins units to the
' logra_rua rows that Button19 writes, keyed on id_fatwin. Button21 writes a text report of
' completed service orders checked against the legacy fee table.
Imports ADODB
Imports System.IO
Imports CrystalDecisions.CrystalReports.Engine
Imports MelreLia.Modulos

Partial Public Class frmTestes
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "
#End Region

    ''' <summary>
    ''' Rebuilds logra_municipio, logra_distrito, logra_bairro and logra_rua from the legacy logra
    ''' table. For each street it finds or creates the parent municipality, district and
    ''' neighbourhood, then inserts the street with every parent id and name copied into it. Because
    ''' all four tables are truncated first, a parent is found (Case 1) only when an earlier street
    ''' in this same run created it, so each parent is inserted once, by the first street that names
    ''' it.
    ''' </summary>
    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click
        Dim str_SQL As String = ""
        Dim rs_LogMunicipioFW As New Recordset
        Dim rs_Logradouros As New Recordset
        Dim rs_LogBairro As New Recordset
        Dim rs_LogDistrito As New Recordset
        Dim rs_LogMunicipio As New Recordset

        Dim strZLC_CodLogra_Conta As String = ""
        Dim strLogradouro_CodMunicipio As String = ""
        Dim strLogradouro_UF As String = ""
        Dim strZLC_CodLogra_Ilha As String = ""
        Dim intLogradouro_IDMunicipio As Integer = 0
        Dim strLogradouro_CodMunicipioFW As String = ""
        Dim strLogradouro_Municipio As String = ""
        Dim strLogradouro_CodDistrito As String = ""
        Dim intLogradouro_IDDistrito As Integer = 0
        Dim strLogradouro_CodDistritoFW As String = ""
        Dim strLogradouro_Distrito As String = ""
        Dim strLogradouro_CodBairro As String = ""
        Dim intLogradouro_IDBairro As Integer = 0
        Dim strLogradouro_CodBairroFW As String = ""
        Dim strLogradouro_Bairro As String = ""
        Dim strLogradouro_CodRuaFW As String = ""
        Dim intLogradouro_IDRua As Integer = 0
        Dim strLogradouro_Rua As String = ""
        Dim strLogradouro_CodRua As String = ""
        Dim strLogradouro_CEP As String = ""

        ' Foreign key checks are turned off before the truncations and inserts, so the order of
        ' the TRUNCATEs and of parent and child inserts doesn't matter; they are turned back on
        ' only at the end of the handler.
        Call classMySQL.Executar("SET FOREIGN_KEY_CHECKS = 0;", True, True)

        classMySQL.Executar("TRUNCATE " & classPrincipal.mySqlDataBase & ".logra_bairro;", True, True)
        classMySQL.Executar("TRUNCATE " & classPrincipal.mySqlDataBase & ".logra_distrito;", True, True)
        classMySQL.Executar("TRUNCATE " & classPrincipal.mySqlDataBase & ".logra_municipio;", True, True)
        classMySQL.Executar("TRUNCATE " & classPrincipal.mySqlDataBase & ".logra_rua;", True, True)

        ' RPAD pads the CEP on the right with '0' to exactly 8 characters and cuts longer values
        ' to 8, so '6900' becomes '69000000'.
        str_SQL = "SELECT cod, nome, RPAD(cep, 8, '0') AS cep "
        str_SQL &= "FROM " & classPrincipal.strBD_FatWin & ".logra "
        If classMySQL.Consultar(str_SQL, rs_Logradouros, True, True) Then
            Me.ProgressBarEx4.Minimum = 0
            ' The maximum is RecordCount - 1 while each row calls PerformStep; this handler does
            ' not set the bar's Step.
            Me.ProgressBarEx4.Maximum = rs_Logradouros.RecordCount - 1
            Me.ProgressBarEx4.Value = 0

            Do While Not rs_Logradouros.EOF
                ' The legacy code is split by position: characters 1-2 and 3-6 form the
                ' municipality key, 7-8 the district, 9-11 the neighbourhood and the last 4 the
                ' street. For '123456789012345' that gives '12', '3456', '78', '901' and '2345'.
                strZLC_CodLogra_Conta = Microsoft.VisualBasic.Left(rs_Logradouros.Fields("cod").Value.ToString, 2)
                strZLC_CodLogra_Ilha = Mid(rs_Logradouros.Fields("cod").Value.ToString, 3, 4)
                strLogradouro_CodDistrito = Mid(rs_Logradouros.Fields("cod").Value.ToString, 7, 2)
                strLogradouro_CodBairro = Mid(rs_Logradouros.Fields("cod").Value.ToString, 9, 3)
                strLogradouro_CodRuaFW = Microsoft.VisualBasic.Right(rs_Logradouros.Fields("cod").Value.ToString, 4)

                ' A municipality is keyed by the first six characters of the street code (conta +
                ' ilha), for example '123456'.
                str_SQL = "SELECT id, descricao, descricao_uf "
                str_SQL &= "FROM logra_municipio "
                str_SQL &= "WHERE id_fatwin = '" & strZLC_CodLogra_Conta & strZLC_CodLogra_Ilha & "' "

                If classMySQL.Consultar(str_SQL, rs_LogMunicipio, True, True) Then
                    ' Zero matches means the municipality has not been converted yet, so it is
                    ' read from the legacy munic table and inserted. Duplicates only show a
                    ' message. In that case and every failing branch the id stays 0 and the names
                    ' stay empty, and the street below is still inserted with those values.
                    Select Case rs_LogMunicipio.RecordCount
                        Case 0
                            ' The correlated subquery turns the legacy coduf into the state
                            ' abbreviation stored as descricao_uf.
                            str_SQL = "SELECT nome, (SELECT uf FROM " & classPrincipal.strBD_FatWin & ".uf WHERE cod = coduf) AS uf "
                            str_SQL &= "FROM " & classPrincipal.strBD_FatWin & ".munic "
                            str_SQL &= "WHERE cod = '" & strZLC_CodLogra_Conta & strZLC_CodLogra_Ilha & "' "

                            ' rs_LogMunicipioFW is reused for the legacy district and
                            ' neighbourhood lookups as well, so it is closed after each use.
                            If classMySQL.Consultar(str_SQL, rs_LogMunicipioFW, True, True) Then
                                Select Case rs_LogMunicipioFW.RecordCount
                                    Case 0
                                        ' Only a message is shown and the loop goes on, so this
                                        ' street keeps municipality id 0.
                                        MsgBox("Problemas!", MsgBoxStyle.Exclamation)
                                    Case 1
                                        strLogradouro_Municipio = rs_LogMunicipioFW.Fields("nome").Value.ToString
                                        strLogradouro_UF = rs_LogMunicipioFW.Fields("uf").Value.ToString

                                        str_SQL = "INSERT INTO " & classPrincipal.mySqlDataBase & ".logra_municipio SET "
                                        str_SQL &= "descricao = '" & classPrincipal.SetStringMySql(strLogradouro_Municipio, False) & "', "
                                        str_SQL &= "descricao_uf = '" & strLogradouro_UF & "', "
                                        str_SQL &= "id_usuario = " & classPrincipal.usuario.id & ", "
                                        str_SQL &= "data_hora_usuario = LOCALTIME, "
                                        str_SQL &= "id_fatwin = " & strZLC_CodLogra_Conta & strZLC_CodLogra_Ilha & " "

                                        If classMySQL.Executar(str_SQL, True, True) Then
                                            ' The new id becomes the parent id written into the
                                            ' district, neighbourhood and street rows of this
                                            ' street.
                                            intLogradouro_IDMunicipio = classPrincipal.GetLastInsertID(classPrincipal.mySqlDataBase & ".logra_municipio")
                                        Else
                                            MsgBox("Problemas!", MsgBoxStyle.Exclamation)
                                        End If

                                    Case Else
                                        MsgBox("Problemas!", MsgBoxStyle.Exclamation)
                                End Select

                                rs_LogMunicipioFW.Close()
                            End If
                        Case 1
                            ' Reuses the municipality created earlier in this run, together with
                            ' its name and state, for the child rows.
                            intLogradouro_IDMunicipio = rs_LogMunicipio.Fields("id").Value
                            strLogradouro_Municipio = rs_LogMunicipio.Fields("descricao").Value.ToString
                            strLogradouro_UF = rs_LogMunicipio.Fields("descricao_uf").Value.ToString

                        Case Else
                            MsgBox("Problemas!", MsgBoxStyle.Exclamation)
                    End Select

                    rs_LogMunicipio.Close()
                End If

                ' The district key is the municipality key plus the two district characters, eight
                ' characters in all, for example '12345678'.
                str_SQL = "SELECT id, descricao "
                str_SQL &= "FROM logra_distrito "
                str_SQL &= "WHERE id_fatwin = '" & strZLC_CodLogra_Conta & strZLC_CodLogra_Ilha & strLogradouro_CodDistrito & "' "

                If classMySQL.Consultar(str_SQL, rs_LogDistrito, True, True) Then
                    Select Case rs_LogDistrito.RecordCount
                        Case 0
                            str_SQL = "SELECT nome "
                            str_SQL &= "FROM " & classPrincipal.strBD_FatWin & ".distrito "
                            str_SQL &= "WHERE cod = '" & strZLC_CodLogra_Conta & strZLC_CodLogra_Ilha & strLogradouro_CodDistrito & "' "

                            If classMySQL.Consultar(str_SQL, rs_LogMunicipioFW, True, True) Then
                                Select Case rs_LogMunicipioFW.RecordCount
                                    Case 0
                                        MsgBox("Problemas!", MsgBoxStyle.Exclamation)
                                    Case 1
                                        strLogradouro_Distrito = rs_LogMunicipioFW.Fields("nome").Value.ToString

                                        str_SQL = "INSERT INTO " & classPrincipal.mySqlDataBase & ".logra_distrito SET "
                                        str_SQL &= "descricao = '" & classPrincipal.SetStringMySql(strLogradouro_Distrito, False) & "', "
                                        ' id_municipio is whatever the municipality step produced
                                        ' for this street, which is 0 if it failed.
                                        str_SQL &= "id_municipio = " & intLogradouro_IDMunicipio & ", "
                                        str_SQL &= "descricao_municipio = '" & classPrincipal.SetStringMySql(strLogradouro_Municipio, False) & "', "
                                        str_SQL &= "descricao_uf = '" & strLogradouro_UF & "', "
                                        str_SQL &= "id_usuario = " & classPrincipal.usuario.id & ", "
                                        str_SQL &= "data_hora_usuario = LOCALTIME, "
                                        str_SQL &= "id_fatwin = " & strZLC_CodLogra_Conta & strZLC_CodLogra_Ilha & strLogradouro_CodDistrito & " "

                                        If classMySQL.Executar(str_SQL, True, True) Then
                                            intLogradouro_IDDistrito = classPrincipal.GetLastInsertID(classPrincipal.mySqlDataBase & ".logra_distrito")
                                        Else
                                            MsgBox("Problemas!", MsgBoxStyle.Exclamation)
                                        End If

                                    Case Else
                                        MsgBox("Problemas!", MsgBoxStyle.Exclamation)
                                End Select

                                rs_LogMunicipioFW.Close()
                            End If
                        Case 1
                            ' An existing district supplies its id and name; a failed lookup
                            ' leaves id 0 and an empty name.
                            intLogradouro_IDDistrito = rs_LogDistrito.Fields("id").Value
                            strLogradouro_Distrito = rs_LogDistrito.Fields("descricao").Value.ToString
                        Case Else
                            MsgBox("Problemas!", MsgBoxStyle.Exclamation)
                    End Select

                    rs_LogDistrito.Close()
                End If

                ' The neighbourhood key adds the three neighbourhood characters, eleven characters
                ' in all, for example '12345678901'.
                str_SQL = "SELECT id, descricao "
                str_SQL &= "FROM logra_bairro "
                str_SQL &= "WHERE id_fatwin = '" & strZLC_CodLogra_Conta & strZLC_CodLogra_Ilha & strLogradouro_CodDistrito & strLogradouro_CodBairro & "' "

                If classMySQL.Consultar(str_SQL, rs_LogBairro, True, True) Then
                    Select Case rs_LogBairro.RecordCount
                        Case 0
                            str_SQL = "SELECT nome "
                            str_SQL &= "FROM " & classPrincipal.strBD_FatWin & ".bairro "
                            str_SQL &= "WHERE cod = '" & strZLC_CodLogra_Conta & strZLC_CodLogra_Ilha & strLogradouro_CodDistrito & strLogradouro_CodBairro & "' "

                            If classMySQL.Consultar(str_SQL, rs_LogMunicipioFW, True, True) Then

                                Select Case rs_LogMunicipioFW.RecordCount
                                    Case 0
                                        MsgBox("Problemas!", MsgBoxStyle.Exclamation)
                                    Case 1
                                        strLogradouro_Bairro = rs_LogMunicipioFW.Fields("nome").Value.ToString

                                        str_SQL = "INSERT INTO " & classPrincipal.mySqlDataBase & ".logra_bairro SET "
                                        str_SQL &= "descricao = '" & classPrincipal.SetStringMySql(strLogradouro_Bairro, False) & "', "
                                        ' The neighbourhood stores both its district and its
                                        ' municipality, with their ids and names copied in.
                                        str_SQL &= "id_distrito = " & intLogradouro_IDDistrito & ", "
                                        str_SQL &= "descricao_distrito = '" & classPrincipal.SetStringMySql(strLogradouro_Distrito, False) & "', "
                                        str_SQL &= "id_municipio = " & intLogradouro_IDMunicipio & ", "
                                        str_SQL &= "descricao_municipio = '" & classPrincipal.SetStringMySql(strLogradouro_Municipio, False) & "', "
                                        str_SQL &= "descricao_uf = '" & strLogradouro_UF & "', "
                                        str_SQL &= "id_usuario = " & classPrincipal.usuario.id & ", "
                                        str_SQL &= "data_hora_usuario = LOCALTIME, "
                                        str_SQL &= "id_fatwin = " & strZLC_CodLogra_Conta & strZLC_CodLogra_Ilha & strLogradouro_CodDistrito & strLogradouro_CodBairro & " "

                                        If classMySQL.Executar(str_SQL, True, True) Then
                                            intLogradouro_IDBairro = classPrincipal.GetLastInsertID(classPrincipal.mySqlDataBase & ".logra_bairro")
                                        Else
                                            MsgBox("Problemas!", MsgBoxStyle.Exclamation)
                                        End If

                                    Case Else
                                        MsgBox("Problemas!", MsgBoxStyle.Exclamation)
                                End Select

                                rs_LogMunicipioFW.Close()
                            End If
                        Case 1
                            ' An existing neighbourhood supplies its id and name for the street
                            ' row.
                            intLogradouro_IDBairro = rs_LogBairro.Fields("id").Value
                            strLogradouro_Bairro = rs_LogBairro.Fields("descricao").Value.ToString
                        Case Else
                            MsgBox("Problemas!", MsgBoxStyle.Exclamation)
                    End Select

                    rs_LogBairro.Close()
                End If


                ' Digits are pulled from the padded CEP, turned into an integer and formatted
                ' back, so '01310100' becomes 1310100 and then '01310-100', with the leading zero
                ' restored. RPAD caps it at eight characters, so the value fits in Int32.
                strLogradouro_CEP = Format(Convert.ToInt32(classPrincipal.GetNumericFromString(rs_Logradouros.Fields("cep").Value.ToString)), "00000-000")

                str_SQL = "INSERT INTO " & classPrincipal.mySqlDataBase & ".logra_rua SET "
                str_SQL &= "descricao = '" & classPrincipal.SetStringMySql(rs_Logradouros.Fields("nome").Value.ToString, False) & "', "
                str_SQL &= "cep = '" & strLogradouro_CEP & "', "
                ' The full description joins name, CEP, neighbourhood, district, municipality and
                ' state with ' - ', for example 'RUA A - 69000-000 - CENTRO - SEDE - CIDADE - XX'.
                str_SQL &= "descricao_completa = '" & classPrincipal.SetStringMySql(rs_Logradouros.Fields("nome").Value.ToString, False) & " - " & strLogradouro_CEP & " - " & classPrincipal.SetStringMySql(strLogradouro_Bairro, False) & " - " & classPrincipal.SetStringMySql(strLogradouro_Distrito, False) & " - " & classPrincipal.SetStringMySql(strLogradouro_Municipio, False) & " - " & strLogradouro_UF & "', "
                str_SQL &= "id_bairro = " & intLogradouro_IDBairro & ", "
                str_SQL &= "descricao_bairro = '" & classPrincipal.SetStringMySql(strLogradouro_Bairro, False) & "', "
                str_SQL &= "id_distrito = " & intLogradouro_IDDistrito & ", "
                str_SQL &= "descricao_distrito = '" & classPrincipal.SetStringMySql(strLogradouro_Distrito, False) & "', "
                str_SQL &= "id_municipio = " & intLogradouro_IDMunicipio & ", "
                str_SQL &= "descricao_municipio = '" & classPrincipal.SetStringMySql(strLogradouro_Municipio, False) & "', "
                str_SQL &= "descricao_uf = '" & strLogradouro_UF & "', "
                ' The street's id_fatwin rebuilds the whole legacy code from its five parts, and
                ' Button18 joins on this value against codend_entrega.
                str_SQL &= "id_fatwin = " & strZLC_CodLogra_Conta & strZLC_CodLogra_Ilha & strLogradouro_CodDistrito & strLogradouro_CodBairro & strLogradouro_CodRuaFW & ", "
                str_SQL &= "id_usuario = " & classPrincipal.usuario.id & ", "
                str_SQL &= "data_hora_usuario = LOCALTIME "

                ' A failed street insert shows a message naming the street, and the loop carries
                ' on with the next row.
                If Not classMySQL.Executar(str_SQL, True, True) Then
                    MsgBox("Ocorreu um erro ao gravar o logradouro '" & rs_Logradouros.Fields("nome").Value.ToString & "'!", MsgBoxStyle.Exclamation)
                End If

                ' Every value is cleared per street so that a failed lookup on the next street
                ' leaves 0 or empty instead of the previous street's ids and names.
                strZLC_CodLogra_Conta = ""
                strLogradouro_CodMunicipio = ""
                strLogradouro_UF = ""
                strZLC_CodLogra_Ilha = ""
                intLogradouro_IDMunicipio = 0
                strLogradouro_CodMunicipioFW = ""
                strLogradouro_Municipio = ""
                strLogradouro_CodDistrito = ""
                intLogradouro_IDDistrito = 0
                strLogradouro_CodDistritoFW = ""
                strLogradouro_Distrito = ""
                strLogradouro_CodBairro = ""
                intLogradouro_IDBairro = 0
                strLogradouro_CodBairroFW = ""
                strLogradouro_Bairro = ""
                strLogradouro_CodRuaFW = ""
                intLogradouro_IDRua = 0
                strLogradouro_Rua = ""
                strLogradouro_CodRua = ""
                strLogradouro_CEP = ""

                ProgressBarEx4.PerformStep()
                rs_Logradouros.MoveNext()
                ' DoEvents lets the form repaint the progress bar during the loop, and it also
                ' handles other clicks on the form while the conversion runs.
                Application.DoEvents()
            Loop

            rs_Logradouros.Close()
        End If

        ' Foreign key checks are turned back on only after the whole loop has finished.
        Call classMySQL.Executar("SET FOREIGN_KEY_CHECKS = 1;", True, True)

        MsgBox("Concluído!", MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' Copies the address of each legacy consumer (consum) to the consumer that has its consreg.
    ''' </summary>
    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        ' Parameters bind by position, so the ten address fields follow the SET order and consreg
        ' comes last to fill the WHERE placeholder.
        Dim rs_Consumidores As New Recordset
        Dim str_SQL As String = "SELECT consreg, end, numero, complement, bairro, distrito, cidade, uf, cep, quadra, lote "
        str_SQL &= "FROM " & classPrincipal.strBD_FatWin & ".consum "
        If classMySQL.Consultar(str_SQL, rs_Consumidores, True, True) Then
            ' With Step 1 and Maximum equal to RecordCount, the bar reaches its maximum on the
            ' last row.
            Me.ProgressBarEx1.Maximum = rs_Consumidores.RecordCount
            Me.ProgressBarEx1.Value = 0
            Me.ProgressBarEx1.Step = 1
            Do While Not rs_Consumidores.EOF
                With rs_Consumidores.Fields
                    ' A consumer with no matching consreg_fatwin is simply not updated, and the
                    ' result of ExecutarParametros is ignored, so a failed row does not stop the
                    ' loop.
                    classPrincipal.ExecutarParametros("Button14_Click", "UPDATE consumidor SET endereco = ?, numero = ?, complemento = ?, bairro = ?, distrito = ?, municipio = ?, uf = ?, cep = ?, quadra = ?, lote = ? WHERE consreg_fatwin = ?", _
                        .Item("end").Value, .Item("numero").Value, .Item("complement").Value, .Item("bairro").Value, .Item("distrito").Value, .Item("cidade").Value, .Item("uf").Value, .Item("cep").Value, .Item("quadra").Value, .Item("lote").Value, .Item("consreg").Value)
                End With
                ProgressBarEx1.PerformStep()
                rs_Consumidores.MoveNext()
                Application.DoEvents()
            Loop
            rs_Consumidores.Close()
        End If
        MsgBox("Concluído!", MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' Brings the meter of each legacy group A unit (unida: its id, its number in medkw and its constants)
    ''' into the meter table under that id, once per number, and puts it in the unit imported from that unit.
    ''' </summary>
    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        Dim rs_Unidades As New Recordset
        Dim lngIdMedidor As Long
        ' CAST(medkw AS UNSIGNED) turns the legacy meter number into a number, and the WHERE
        ' clause skips units that have no meter id or meter number.
        Dim str_SQL As String = "SELECT unid_id, idmedidor, CAST(medkw AS UNSIGNED) AS num, const_consumo, const_cons_p, const_cons_fp, const_demanda, const_demanda_fp, const_kvarh, const_kvarh_p, const_kvarh_fp "
        str_SQL &= "FROM " & classPrincipal.strBD_FatWin & ".unida WHERE idmedidor > 0 AND medkw > 0 "
        If classMySQL.Consultar(str_SQL, rs_Unidades, True, True) Then
            Me.ProgressBarEx2.Maximum = rs_Unidades.RecordCount
            Me.ProgressBarEx2.Value = 0
            Me.ProgressBarEx2.Step = 1
            Do While Not rs_Unidades.EOF
                With rs_Unidades.Fields
                    ' The meter is looked up by number, and 0 is the value passed and tested as
                    ' "not found".
                    lngIdMedidor = classPrincipal.LerValor("Button17_Click", "SELECT id FROM " & classPrincipal.strBD_Medicao & ".medidor WHERE numero = ?", 0, .Item("num").Value)
                    If lngIdMedidor = 0 Then
                        ' A new meter keeps the legacy idmedidor as its explicit id, is marked
                        ' situacao 'I' and ativo 1, and gets constants copied column by column
                        ' from the unit.
                        str_SQL = "INSERT INTO " & classPrincipal.strBD_Medicao & ".medidor SET id = ?, numero = ?, const_kwh = ?, const_kwh_p = ?, const_kwh_fp = ?, const_kw = ?, "
                        str_SQL &= "const_kw_fp = ?, const_kvarh = ?, const_kvarh_p = ?, const_kvarh_fp = ?, situacao = 'I', ativo = 1, id_usuario = ?, data_hora_usuario = LOCALTIME"
                        If classPrincipal.ExecutarParametros("Button17_Click", str_SQL, .Item("idmedidor").Value, .Item("num").Value, .Item("const_consumo").Value, .Item("const_cons_p").Value, .Item("const_cons_fp").Value, _
                            .Item("const_demanda").Value, .Item("const_demanda_fp").Value, .Item("const_kvarh").Value, .Item("const_kvarh_p").Value, .Item("const_kvarh_fp").Value, classPrincipal.usuario.id) Then
                            ' The id is set only when the insert succeeds. If it fails,
                            ' lngIdMedidor stays 0 and the unit below is left unchanged.
                            lngIdMedidor = .Item("idmedidor").Value
                        End If
                    End If
                    ' When the number already exists, the existing meter's id is used even if it
                    ' differs from this unit's idmedidor, so units that share a number share one
                    ' meter.
                    If lngIdMedidor > 0 Then
                        ' Only units of grupo 'A' whose unid_id_fatwin equals the legacy unid_id
                        ' are updated.
                        classPrincipal.ExecutarParametros("Button17_Click", "UPDATE uc SET id_medidor = ?, numero_medidor = ? WHERE unid_id_fatwin = ? AND grupo = 'A'", lngIdMedidor, .Item("num").Value, .Item("unid_id").Value)
                    End If
                End With
                ProgressBarEx2.PerformStep()
                rs_Unidades.MoveNext()
                Application.DoEvents()
            Loop
            rs_Unidades.Close()
        End If
        MsgBox("Concluído!", MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' Puts in each unit imported from a legacy group B unit (unidb) the delivery address of its
    ''' codend_entrega, from the street converted from that code, with its number and complement.
    ''' </summary>
    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        Dim rs_Unidades As New Recordset
        ' The inner join drops any unit whose codend_entrega has no logra_rua row, and those units
        ' keep their delivery address unchanged.
        Dim str_SQL As String = "SELECT u.unid_id, u.num_entrega, u.compl_entrega, r.id, r.descricao, r.descricao_bairro, r.descricao_distrito, r.descricao_municipio, r.descricao_uf, r.cep "
        str_SQL &= "FROM " & classPrincipal.strBD_FatWin & ".unidb u INNER JOIN logra_rua r ON (r.id_fatwin = u.codend_entrega) "
        If classMySQL.Consultar(str_SQL, rs_Unidades, True, True) Then
            Me.ProgressBarEx3.Maximum = rs_Unidades.RecordCount
            Me.ProgressBarEx3.Value = 0
            Me.ProgressBarEx3.Step = 1
            Do While Not rs_Unidades.EOF
                With rs_Unidades.Fields
                    ' The placeholders take, in order, the street id, the street and its parents'
                    ' names, the state, the CEP, the unit's own number and complement, and finally
                    ' unid_id for the WHERE.
                    str_SQL = "UPDATE uc SET id_endereco_entrega = ?, endereco_entrega = ?, bairro_entrega = ?, distrito_entrega = ?, cidade_entrega = ?, uf_entrega = ?, cep_entrega = ?, "
                    str_SQL &= "numero_entrega = ?, complemento_entrega = ? WHERE unid_id_fatwin = ? AND grupo = 'B'"
                    classPrincipal.ExecutarParametros("Button18_Click", str_SQL, .Item("id").Value, .Item("descricao").Value, .Item("descricao_bairro").Value, .Item("descricao_distrito").Value, _
                        .Item("descricao_municipio").Value, .Item("descricao_uf").Value, .Item("cep").Value, .Item("num_entrega").Value, .Item("compl_entrega").Value, .Item("unid_id").Value)
                End With
                ProgressBarEx3.PerformStep()
                rs_Unidades.MoveNext()
                Application.DoEvents()
            Loop
            rs_Unidades.Close()
        End If
        MsgBox("Concluído!", MsgBoxStyle.Information)
    End Sub

    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click
        ' Printing is handed to modImpressao.ImprimirConclusaoParcelamento with this form as
        ' owner.
        Relatorio.UI.modImpressao.ImprimirConclusaoParcelamento(Me, 3, False)
    End Sub

    ''' <summary>
    ''' Lists completed, non-cancelled service orders whose classification maps to a convênio code.
    ''' It writes one line per matching row in fatwin.taxas, or a NÃO ACHOU line when none match, to
    ''' a text file.
    ''' </summary>
    Private Sub Button21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button21.Click
        Dim rs1, rs2 As New ADODB.Recordset
        ' The subquery fetches the zlc of each order's unit, and the filters keep orders that have
        ' a conclusion date and no cancellation date.
        Dim strSQL As String = "select id_uc, (select zlc from uc where uc.id=os.id_uc) as zlc, id_class_comercial,descr_class_comercial from os where isnull(data_cancelamento) and not isnull(data_conclusao)"
        Dim cod_convenio As String = ""
        Dim zona As String = ""
        Dim conta As String = ""
        Dim livro As String = ""
        Dim arquivo As String = "e:\temp\lc.txt"
        ' The old file is deleted first because the writer opens in append mode, so each run
        ' starts from an empty file.
        If File.Exists(arquivo) Then
            File.Delete(arquivo)
        End If
        ' Encoding.Default writes the accented text in the system's ANSI code page.
        Dim sw As StreamWriter = New StreamWriter(arquivo, True, System.Text.Encoding.Default)
        Dim s As String = ""
        If classMySQL.Consultar(strSQL, rs1, True, True) Then
            If rs1.RecordCount > 0 Then
                While Not rs1.EOF
                    cod_convenio = ""
                    s = ""
                    Dim os As String = rs1.Fields("id_class_comercial").Value.ToString()
                    ' Each listed classification code maps to one convênio code. Any other code
                    ' leaves cod_convenio empty, and the order is skipped without writing
                    ' anything.
                    If os = "30.01.01" Then
                        cod_convenio = "904000001"
                    ElseIf os = "30.07" Then
                        cod_convenio = "904000002"
                    ElseIf os = "20.06" Then
                        cod_convenio = "904000003"
                    ElseIf os = "30.02.01" Then
                        cod_convenio = "904000004"
                    ElseIf os = "30.02.02" Then
                        cod_convenio = "904000005"
                    ElseIf os = "30.05" Then
                        cod_convenio = "904000006"
                    ElseIf os = "30.12.06" Then
                        cod_convenio = "904000011"
                    ElseIf os = "30.12.07" Then
                        cod_convenio = "904000012"
                    End If
                    If cod_convenio.Length > 0 Then
                        ' The zlc is split by position: three characters of zona, two of livro and
                        ' the rest as conta, so '123451234' gives '123', '45' and '1234'.
                        zona = Mid(rs1.Fields("zlc").Value.ToString(), 1, 3)
                        livro = Mid(rs1.Fields("zlc").Value.ToString(), 4, 2)
                        conta = Mid(rs1.Fields("zlc").Value.ToString(), 6)
                        ' The zone, book and account are written unquoted, so MySQL compares them
                        ' as numbers. Reusing strSQL is harmless because the outer query has
                        ' already run.
                        strSQL = "select * from fatwin.taxas where zona=" & zona & " and livro=" & livro & " and conta=" & conta & " and codigo='" & cod_convenio & "'"
                        If classMySQL.Consultar(strSQL, rs2, True, True) Then
                            If rs2.RecordCount > 0 Then
                                ' achou a zlc
                                While Not rs2.EOF
                                    ' One line is added for each fee row found, carrying the unit,
                                    ' the zlc found, the convênio code and the order's
                                    ' classification.
                                    s &= rs1.Fields("id_uc").Value & " ACHOU ZLC: " & rs2.Fields("zona").Value.ToString & rs2.Fields("livro").Value.ToString & rs2.Fields("conta").Value.ToString & " Convênio:" & cod_convenio & " OS: " & rs1.Fields("id_class_comercial").Value.ToString & "-" & rs1.Fields("descr_class_comercial").Value.ToString & vbCrLf
                                    rs2.MoveNext()
                                End While
                            Else
                                ' nao achou zlc
                                s &= rs1.Fields("id_uc").Value & " NÃO ACHOU ZLC: " & zona & livro & conta & " Convênio:" & cod_convenio & " OS: " & rs1.Fields("id_class_comercial").Value.ToString & "-" & rs1.Fields("descr_class_comercial").Value.ToString & vbCrLf
                            End If
                            rs2.Close()
                        End If
                        ' s was cleared at the start of this order, so only this order's lines are
                        ' written.
                        sw.Write(s)
                    End If
                    rs1.MoveNext()
                End While
            End If
        End If
        ' Closing the writer flushes the buffered lines to the file.
        sw.Close()
        MsgBox("Concluído!")
    End Sub
End Class
