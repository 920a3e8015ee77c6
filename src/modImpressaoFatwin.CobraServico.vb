' Records service fees and second-copy invoice events against consumer units in the billing
' database whose name is held in strBD_FatWin, and routes invoice printing to the group A or group
' B routine. The two charging paths follow the same order: find the newest fee for a code in
' `codigos`, insert it into `taxas` for a validity window of one calendar month, and only if that
' insert succeeds append a history line to the unit. GetConsRegFatwin supplies the `cons_id` for
' the insert. EscaparTextoSql escapes every free-text value before it is placed in a SQL literal.
' Timestamps come from classPrincipal.GetDataHoraMySQL, so they follow the server clock rather
' than the workstation.
Imports ADODB
Imports Modulos


Partial Module modImpressaoFatwin

    ''' <summary>
    ''' Charges the second-copy fee for one invoice. The unit's group and phase choose the fee code,
    ''' and the fee's reference month is mesano_fat when it is given, otherwise mesano.
    ''' </summary>
    Public Sub CobraSegundaVia(numero_nf As String, mesano As String, zlc As String, grupo As String, fase As String, codConsumidor As String, codUc As String, Historico As String, unid_id_fatwin As Integer, Optional mesano_fat As String = "")
        ' zlc is split by position: the first 3 characters are zona, characters 4-5 are livro and
        ' the last 6 are conta. For example, "00102123456" gives "001", "02" and "123456".
        Dim mstrZona As String = Left(zlc, 3)
        Dim mstrLivro As String = Mid(zlc, 4, 2)
        Dim mstrConta As String = Right(zlc, 6)

        Dim mstrTipoFase As String = ""
        Dim mstrCodigo As String = ""
        Dim dblValor As Double = 0.0

        Dim rs As Recordset
        Dim strSql As String = ""
        rs = New ADODB.Recordset

        ' The server date is cut to the day and moved forward one month. dtIni and dtFim are then
        ' the first and last day of that month, so a date in month 12 rolls into month 1 of the
        ' next year.
        Dim Data As Date = Format(classPrincipal.GetDataHoraMySQL, "dd/MM/yyyy")
        Data = Data.AddMonths(1)
        Dim dtIni As Date = DateSerial(Data.Year, Data.Month, 1)
        Dim dtFim As Date = DateSerial(Data.Year, Data.Month, DateTime.DaysInMonth(Data.Year, Data.Month))

        mstrTipoFase = Left(fase, 1)

        strSql = "SELECT `codigos`.`valor`, `codigos`.`num` "
        strSql = strSql & "FROM " & strBD_FatWin & ".`codigos` "
        ' The fee code is "904000006" plus one digit. Group A always gives 4. For other groups,
        ' phase M gives 1, phase B gives 2 and any other phase letter gives 3. A group B
        ' single-letter-M unit therefore looks up "9040000061".
        strSql = strSql & "WHERE `codigos`.`num` = '904000006" & IIf(UCase(grupo) = "A", 4, IIf(mstrTipoFase = "M", 1, IIf(mstrTipoFase = "B", 2, 3))) & "' "
        ' Several rows can share a code. Sorting by datanova descending with LIMIT 1 selects the
        ' most recent fee.
        strSql = strSql & "ORDER BY `datanova` DESC "
        strSql = strSql & "LIMIT 1 "
        ' When the query fails or finds no fee, nothing is inserted and no history is written.
        If classMySQL.Consultar(strSql, rs, True, True) Then
            If rs.RecordCount > 0 Then
                dblValor = rs.Fields("valor").Value
                mstrCodigo = rs.Fields("num").Value.ToString

                strSql = "INSERT INTO " & strBD_FatWin & ".`taxas` SET "
                strSql = strSql & "`zona` = '" & EscaparTextoSql(mstrZona) & "', "
                strSql = strSql & "`livro` = '" & EscaparTextoSql(mstrLivro) & "', "
                strSql = strSql & "`conta` = '" & EscaparTextoSql(mstrConta) & "', "
                ' When no unidade_consumidora row matches, GetConsRegFatwin returns 0, and 0 is
                ' stored as cons_id.
                strSql = strSql & "`cons_id` = " & GetConsRegFatwin(unid_id_fatwin, grupo) & ", "
                strSql = strSql & "`unid_id` = " & unid_id_fatwin & ", "
                strSql = strSql & "`codigo` = '" & EscaparTextoSql(mstrCodigo) & "', "
                ' The Double is formatted with the locale's decimal comma, so the comma is swapped
                ' for a dot to give a numeric literal MySQL accepts; 4,57 becomes 4.57.
                strSql = strSql & "`valor` = " & Replace(dblValor, ",", ".") & ", "
                strSql = strSql & "`dt_ini` = '" & Format(dtIni, "yyyy-MM-dd") & "', "
                strSql = strSql & "`dt_fim` = '" & Format(dtFim, "yyyy-MM-dd") & "', "
                strSql = strSql & "`ref` = '" & EscaparTextoSql(IIf(mesano_fat.Trim = "", mesano, mesano_fat)) & "' "

                ' History is appended only after the fee row has been inserted.
                If classMySQL.Executar(strSql, True, True, 0) Then
                    ' Dots are removed from the invoice number, so "1.234" is recorded as 1234.
                    Historico = "GERADA E COBRADA 2ª VIA DA FATURA " & numero_nf.Replace(".", "") & " - " & IIf(mesano_fat.Trim = "", mesano, mesano_fat) & " EM " & Format(classPrincipal.GetDataHoraMySQL, "dd/MM/yyyy") & " " & Format(classPrincipal.GetDataHoraMySQL, "HH:mm:ss")
                    atualizaHistoricoUnidade(codUc, UCase(grupo), Historico)
                    ' The FatWin table is chosen by the first letter of grupo only.
                    atualizaHistoricoFatwin(codUc, Mid(grupo, 1, 1), Historico)
                End If
            End If
            ' The recordset is closed only on the branch where Consultar succeeded.
            rs.Close()
        End If
    End Sub

    ''' <summary>
    ''' Stamps the invoice row with the reason, the current user and the server date, then logs a
    ''' second-copy entry in both histories without charging any fee. The UPDATE result is not
    ''' checked, so the history is written even when no nf row matched.
    ''' </summary>
    Public Sub ConfirmaImpressaoSegundaVia(ByVal motivo As String, ByVal numero_nf As String, ByVal mesano As String, ByVal codUc As String, ByVal grupo As String)
        Dim strSql As String = ""
        Dim strHistorico As String

        strSql = ""
        strSql = strSql & "UPDATE " & strBD_FatWin & ".`nf` SET "
        strSql = strSql & "       `motivosegvia`  = '" & EscaparTextoSql(motivo) & "', "
        strSql = strSql & "       `usuariosegvia` = '" & EscaparTextoSql(usuario.nome) & "', "
        strSql = strSql & "       `datasegvia`    = '" & Format(classPrincipal.GetDataHoraMySQL, "yyyy-MM-dd") & "' "
        ' The invoice is matched by its number with the dots removed, the same form the history
        ' text uses.
        strSql = strSql & " WHERE `numnf`  = '" & EscaparTextoSql(numero_nf.Replace(".", "")) & "' "
        strSql = strSql & " AND `mesano` = '" & EscaparTextoSql(mesano) & "' "
        classMySQL.Executar(strSql, True, True, 0)

        strHistorico = "GERADA 2ª VIA DA FATURA " & numero_nf.Replace(".", "") & " - " & mesano & " EM " & Format(classPrincipal.GetDataHoraMySQL, "dd/MM/yyyy") & " " & Format(classPrincipal.GetDataHoraMySQL, "HH:mm:ss") & ""
        atualizaHistoricoUnidade(codUc, UCase(grupo), strHistorico)
        atualizaHistoricoFatwin(codUc, Mid(grupo, 1, 1), strHistorico)

    End Sub

    Public Sub ImprimirFaturas(ByVal tipoImpressao As String, _
                               ByVal numero_nf As String, _
                               ByVal mesano As String, _
                               grupo As String, _
                               ByVal pFormOrigem As System.Windows.Forms.Form, _
                               Optional ImpCodBarras As Boolean = False, _
                               Optional pCriterio As String = "", _
                               Optional mesano_fat As String = "")

        ' Only the first letter of grupo is tested. Any group not starting with "B", including an
        ' empty one, goes to the group A printer.
        If Left(grupo, 1) = "B" Then
            Select Case intIdEmpresa
                Case 204
                    ' The print mode is 2 when pCriterio has any non-blank text; otherwise it is 1
                    ' if barcodes are requested and 0 if not. This routine receives tipoImpressao
                    ' and the invoice number as numbers, so CInt or CDbl throws when the text is
                    ' not numeric.
                    Call GeraFaturaGrupoB_Pritavex(CInt(tipoImpressao), CDbl(numero_nf.Replace(".", "")), mesano, pFormOrigem, CInt(IIf(pCriterio.Trim <> "", 2, IIf(ImpCodBarras, 1, 0))), pCriterio)
                Case Else
                    Call ImprimirFaturaGrupoB(tipoImpressao, numero_nf.Replace(".", ""), mesano, pFormOrigem, CInt(IIf(pCriterio.Trim <> "", 2, IIf(ImpCodBarras, 1, 0))), pCriterio)
            End Select

        Else
            Call ImprimirFaturaGrupoA(tipoImpressao, numero_nf.Replace(".", ""), mesano, grupo, pFormOrigem, pCriterio)
        End If

    End Sub

    ''' <summary>
    ''' The target table is "unid" plus the lower-cased group letter, so "B" updates unidb. The CR
    ''' LF separator is added only when the existing history is non-empty after trimming, so the
    ''' first entry starts with no line break. Both parts are converted to latin1.
    ''' </summary>
    Public Sub atualizaHistoricoFatwin(ByVal codUc As Long, ByVal grupo As String, ByVal Mensagem As String)
        classMySQL.Executar("UPDATE " & strBD_FatWin & ".unid" & LCase(grupo) & "    SET historico = CONCAT(IFNULL(historico, ''), IF(historico IS NULL OR LENGTH(TRIM(historico)) = 0, '', CONVERT(""\r\n"" USING latin1)), CONVERT(""" & EscaparTextoSql(Mensagem) & """ USING latin1))  WHERE unid_id = " & codUc & " ", True, True, 0)
    End Sub

    Private Function EscaparTextoSql(ByVal valor As String) As String
        ' Backslashes are doubled first, so the backslashes added later for quotes are not doubled
        ' again. For example, a'b\c becomes a\'b\\c. Double quotes are escaped too, because
        ' atualizaHistoricoFatwin wraps the message in double quotes.
        Return Replace(Replace(Replace(valor, "\", "\\"), "'", "\'"), """", "\""")
    End Function

    ''' <summary>
    ''' Returns the first cons_id for the FatWin unit id and the exact group string given. It
    ''' returns 0 when the query fails, no row matches, the value is NULL or any exception is
    ''' raised.
    ''' </summary>
    Public Function GetConsRegFatwin(ByVal alngUnidId_Fatwin As Long, ByVal astrGrupo As String) As Long
        Dim lngConsId_Fatwin As Long = 0
        Dim rsPropertyFatwin As Recordset
        Dim strSql As String = ""
        rsPropertyFatwin = New ADODB.Recordset

        Try
            strSql = strSql & "SELECT `cons_id` "
            strSql = strSql & "  FROM " & strBD_FatWin & ".`unidade_consumidora` "
            strSql = strSql & " WHERE `unid_id` = " & alngUnidId_Fatwin & " "
            strSql = strSql & "   AND `grupo` = '" & EscaparTextoSql(astrGrupo) & "' "
            strSql = strSql & " LIMIT 0, 1 "

            If classMySQL.Consultar(strSql, rsPropertyFatwin, True, True) Then
                With rsPropertyFatwin
                    ' The recordset is read and closed only when ADO reports it as open.
                    If .State = ADODB.ObjectStateEnum.adStateOpen Then
                        If .RecordCount > 0 Then lngConsId_Fatwin = IIf(IsDBNull(.Fields("cons_id").Value), 0, .Fields("cons_id").Value)
                        .Close()
                    End If
                End With
            End If

            Return lngConsId_Fatwin
        Catch errPropertyFatwin As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Charges the fee for the service named on an order, identified by protocol and sub-protocol,
    ''' to the order's consumer unit. Orders for a new connection are skipped.
    ''' </summary>
    Public Sub CobraServico(ByVal pProtocolo As String, ByVal pSubProtocolo As String)
        Dim strSql As String = ""
        Dim mstrGrupo As String = ""
        Dim strDescServico As String = ""
        Dim mstrTipoFase As String = ""
        Dim mintIdUc As Integer = 0
        Dim rsProt As Recordset = New ADODB.Recordset
        Dim strTipoFase_FatWin As String = ""
        Dim mstrCodigo As String = ""
        Dim dblValor As Double = 0.0
        Dim strZona As String = ""
        Dim strLivro As String = ""
        Dim strConta As String = ""
        Dim strCodigoFatWin As String = ""
        Dim intGrupoFaturamento As Integer = 0
        Dim strCodFatWin As String = ""
        Dim mstrServico As String = ""
        Dim intCodConsumidor As Integer
        Dim intUnidId_Fatwin As Integer = 0

        ' Only company 204 moves the validity window to the next month; all other companies use
        ' the current calendar month.
        Dim dtData As Date = Format(classPrincipal.GetDataHoraMySQL, "dd/MM/yyyy")
        If intIdEmpresa = 204 Then
            dtData = dtData.AddMonths(1)
        End If
        Dim dtIni As Date = DateSerial(dtData.Year, dtData.Month, 1)
        Dim dtFim As Date = DateSerial(dtData.Year, dtData.Month, DateTime.DaysInMonth(dtData.Year, dtData.Month))

        'Recuperando o Código do Cliente
        strSql = "SELECT os.id_uc, os.id_class_comercial, os.uc_nova_ligacao "
        strSql = strSql & "FROM os LEFT JOIN uc ON (os.id_uc = uc.id) LEFT JOIN uc_nova_ligacao ON (os.id_uc = uc_nova_ligacao.id) "
        strSql = strSql & "WHERE os.id = '" & EscaparTextoSql(pProtocolo) & "' "
        strSql = strSql & "AND os.id_sub = '" & EscaparTextoSql(pSubProtocolo) & "' "
        If classMySQL.Consultar(strSql, rsProt, True, True) Then
            If rsProt.RecordCount > 0 Then
                ' When the new-connection field is set, the routine stops before any fee lookup.
                If ValidarCampo(rsProt.Fields("uc_nova_ligacao"), "") Then
                    rsProt.Close()
                    Exit Sub
                End If
                ' If no order row is found, mintIdUc stays 0 and the unit query below searches for
                ' id 0.
                mintIdUc = ValidarCampo(rsProt.Fields("id_uc"), "")
                mstrServico = ValidarCampo(rsProt.Fields("id_class_comercial"), "")
            End If
            rsProt.Close()
        End If

        strSql = "SELECT id_consumidor, nome, grupo, descricao_classe as sub_classe, tipo_fase, zlc, unid_id_fatwin FROM uc WHERE id = " & mintIdUc
        If classMySQL.Consultar(strSql, rsProt, True, True) Then
            If rsProt.RecordCount > 0 Then
                mstrGrupo = ValidarCampo(rsProt.Fields("grupo"), "")
                strDescServico = ValidarCampo(rsProt.Fields("sub_classe"), "")
                mstrTipoFase = ValidarCampo(rsProt.Fields("tipo_fase"), "")
                strZona = Left(ValidarCampo(rsProt.Fields("zlc"), ""), 3)
                strLivro = Mid(ValidarCampo(rsProt.Fields("zlc"), ""), 4, 2)
                strConta = Right(ValidarCampo(rsProt.Fields("zlc"), ""), 6)
                ' Val turns non-numeric text into 0, so a missing FatWin id becomes 0 instead of
                ' an error.
                intUnidId_Fatwin = CInt(Val(rsProt.Fields("unid_id_fatwin").Value.ToString))
                ' Only the last six characters of id_consumidor are kept. CInt throws when they
                ' are not numeric.
                intCodConsumidor = CInt(Right(ValidarCampo(rsProt.Fields("id_consumidor"), ""), 6))
            End If
            rsProt.Close()
        End If

        strTipoFase_FatWin = Left(mstrTipoFase, 1)
        ' The mapping matches CobraSegundaVia with two differences: a group B phase other than M,
        ' B or T, or a group other than A or B, leaves the digit at 0.
        Select Case mstrGrupo
            Case "A"
                intGrupoFaturamento = 4
            Case "B"
                Select Case strTipoFase_FatWin
                    Case "M"
                        intGrupoFaturamento = 1
                    Case "B"
                        intGrupoFaturamento = 2
                    Case "T"
                        intGrupoFaturamento = 3
                End Select
        End Select

        ' The service class selects the base fee code and the label used in the history text. An
        ' unmapped class leaves both empty.
        Select Case mstrServico
            Case "30.01.01"
                strCodigoFatWin = "904000001"
                strCodFatWin = "VISTORIA DE UNIDADE CONSUMIDORA"
            Case "30.07"
                strCodigoFatWin = "904000002"
                strCodFatWin = "AFERIÇÃO DE MEDIDOR"
            Case "20.06"
                strCodigoFatWin = "904000003"
                strCodFatWin = "VERIFICAÇÃO DE NÍVEL DE TENSÃO"
            Case "30.02.01"
                strCodigoFatWin = "904000004"
                strCodFatWin = "RELIGAÇÃO NORMAL"
            Case "30.02.02"
                strCodigoFatWin = "904000005"
                strCodFatWin = "RELIGAÇÃO DE URGÊNCIA"
            Case "30.05"
                strCodigoFatWin = "904000006"
                strCodFatWin = "EMISSÃO DE SEGUNDA VIA DE FATURA"
            Case "30.12.06"
                strCodigoFatWin = "904000011"
                strCodFatWin = "DESLIGAMENTO PROGRAMADO"
            Case "30.12.07"
                strCodigoFatWin = "904000012"
                strCodFatWin = "RELIGAÇÃO PROGRAMADA"
        End Select

        'pegando código e valor da taxa
        strCodigoFatWin = strCodigoFatWin & intGrupoFaturamento

        ' The code searched is the base code plus the group digit; for example "30.02.01" on group
        ' B phase T gives "9040000043". An unmapped class searches for the digit alone, such as
        ' "2".
        strSql = "SELECT `codigos`.`valor`, `codigos`.`num` "
        strSql = strSql & "FROM " & strBD_FatWin & ".`codigos` "
        strSql = strSql & "WHERE `codigos`.`num` = '" & strCodigoFatWin & "' "
        strSql = strSql & "ORDER BY `datanova` DESC "
        strSql = strSql & "LIMIT 1 "
        If classMySQL.Consultar(strSql, rsProt, True, True) Then
            If rsProt.RecordCount > 0 Then
                dblValor = rsProt.Fields("valor").Value
                mstrCodigo = rsProt.Fields("num").Value.ToString

                strSql = "INSERT INTO " & strBD_FatWin & ".`taxas` SET "
                strSql = strSql & "`zona` = '" & EscaparTextoSql(strZona) & "', "
                strSql = strSql & "`livro` = '" & EscaparTextoSql(strLivro) & "', "
                strSql = strSql & "`conta` = '" & EscaparTextoSql(strConta) & "', "
                strSql = strSql & "`cons_id` = " & GetConsRegFatwin(intUnidId_Fatwin, mstrGrupo) & ", "
                strSql = strSql & "`unid_id` = " & intUnidId_Fatwin & ", "
                strSql = strSql & "`codigo` = '" & mstrCodigo & "', "
                strSql = strSql & "`valor` = " & Replace(dblValor, ",", ".") & ", "
                strSql = strSql & "`dt_ini` = '" & Format(dtIni, "yyyy-MM-dd") & "', "
                strSql = strSql & "`dt_fim` = '" & Format(dtFim, "yyyy-MM-dd") & "', "
                ' ref is always the current server month as MM/yyyy, even for company 204, where
                ' dt_ini and dt_fim fall in the next month.
                strSql = strSql & "`ref` = '" & Format(classPrincipal.GetDataHoraMySQL, "MM/yyyy") & "' "

                If classMySQL.Executar(strSql, True, True, 0) Then
                    Dim strHistorico As String
                    strHistorico = "TAXA DE " & strCodFatWin & " COBRADA EM " & Format(classPrincipal.GetDataHoraMySQL, "dd/MM/yyyy") & " " & Format(classPrincipal.GetDataHoraMySQL, "HH:mm:ss")
                    ' Both histories are keyed by the FatWin unit id, not by the local uc id.
                    atualizaHistoricoUnidade(intUnidId_Fatwin, UCase(mstrGrupo), strHistorico)
                    atualizaHistoricoFatwin(intUnidId_Fatwin, Mid(mstrGrupo, 1, 1), strHistorico)
                End If
            End If
            rsProt.Close()
        End If
    End Sub

End Module
