' Builds the 44-digit collection barcode and its block check digits, reads values out of
' semicolon-separated item strings, and summarises or rebuilds consumption history from the `nf`
' table. It also finds the tariff flag in force on a date and prints selected invoices through a
' Crystal Reports file. RefazConsumos relies on BuscaVlrItem, Arredondar and EscaparValorSql, and
' MaiorMenorMediaConsumos relies on Arredondar. Every query prefixes its tables with the database
' name held in strBD_FatWin. ImprimirFaturaBarra prints the codbarra and dvcodbarra values already
' stored on each `nf` row; it does not call MontaCodBarras.
#Region " Imports "

Imports Modulos.classPrincipal
Imports Modulos.classMySQL
Imports Apoio.UI

#End Region

Partial Module modImpressaoFatwin
    ''' <summary>
    ''' Company acronym read by MontaCodBarras. The exact value "PRITAVEX" selects the alternate
    ''' field layout, and any other value selects the default layout.
    ''' </summary>
    Dim gstrEmpresa_Sigla

#Region " Rotinas "

    ''' <summary>
    ''' Returns the full barcode in astrCodBarras and four block check digits in astrDvCodBarras.
    ''' First a general mod-10 digit is inserted at position 4 of the 43-digit string. Then each of
    ''' the four 11-digit blocks of the resulting 44 digits gets its own mod-10 digit.
    ''' </summary>
    Public Sub MontaCodBarras(ByVal adblNumNf As Double, ByVal astrMesAno As String, ByVal adblValor As Double, ByVal astrZona As String, ByVal astrLivro As String, ByVal astrConta As String, ByRef astrCodBarras As String, ByRef astrDvCodBarras As String)
        '-----------------------------------------------------------------------
        ' DESCRICAO: EXECUCAO DO CALCULO DO DIGITO VERIFICADOR CODIGOS DE BARRAS
        '-----------------------------------------------------------------------
        Dim lintCount As Integer, lintComp As Integer, lintTotal() As Integer
        Dim lintFator As Integer, lintIncrem As Integer, lintNumList As Integer
        Dim lintNumListIni As Integer, lintLenFormula As Integer
        Dim lstrNumList(4) As String, lstrNumList2 As String
        ReDim lintTotal(4)
        Dim lstrFixo, lstrNumNfCodBar, lstrAnoMesCodBar, lstrVenctoCodBar, lstrZonaCodBar, lstrLivroCodBar, lstrContaCodBar, lstrValorCodBar As String

        lstrFixo = LeConfig("EMPRESA_CODBARRA_FEBRABAN")

        ' ### GERACAO DO CODIGO DE BARRAS ###

        lstrValorCodBar = Left(Formatar(Trim(adblValor * 100), "###########", True), 11)
        lstrZonaCodBar = Left(Formatar(Trim(astrZona), "###", True), 3)
        lstrLivroCodBar = Left(Formatar(Trim(astrLivro), "##", True), 2)
        ' Strips the slashes, so "03/2024" becomes "032024"; both branches below take the month
        ' from the first two characters.
        lstrAnoMesCodBar = Replace(astrMesAno, "/", "", 1, -1, CompareMethod.Binary)

        If gstrEmpresa_Sigla <> "PRITAVEX" Then
            ' Seed made of month, two-digit year and a five-digit invoice number: "03/2024" with
            ' invoice 123 gives "032400123".
            lstrNumNfCodBar = Left(lstrAnoMesCodBar, 2) & Right(lstrAnoMesCodBar, 2) & Format(Trim(adblNumNf), "00000")

            ' Appends two mod-11 digits. The first pass weights the nine seed digits
            ' 9,2,3,4,5,6,7,8,9, and the second pass weights the ten digits 8,9,2,3,4,5,6,7,8,9,
            ' because the factor is raised before use and drops to 1 after reaching 9.
            For lintCount = 9 To 10
                lintNumListIni = 0
                lintFator = IIf(lintCount = 9, 8, 7)
                For lintComp = 1 To lintCount
                    lintFator = lintFator + 1 : lintNumListIni = CInt(lintNumListIni + (Mid(lstrNumNfCodBar, lintComp, 1) * lintFator))
                    If lintFator >= 9 Then lintFator = 1
                Next
                ' This is the remainder mod 11, and a remainder of 10 becomes 0. For "032400123"
                ' the sum is 78, giving 1; for "0324001231" the sum is 96, giving 8, so the seed
                ' ends as "03240012318".
                lintNumListIni = lintNumListIni - (lintNumListIni \ 11) * 11
                If lintNumListIni >= 10 Or lintNumListIni <= 0 Then lintNumListIni = 0
                lstrNumNfCodBar = lstrNumNfCodBar & lintNumListIni
            Next lintCount

            ' From position 5 on, the field keeps the invoice number and its two check digits as 7
            ' characters, e.g. "0012318".
            lstrVenctoCodBar = Left(Format(Mid(lstrNumNfCodBar, 5), "0000000"), 7)
            ' The digit "4" is appended to the account before it is formatted to 7 characters.
            lstrContaCodBar = Left(Formatar(Trim(astrConta & "4"), "#######", True), 7)
            ' Rebuilds a 6-character month plus four-digit year, e.g. "032024".
            lstrAnoMesCodBar = Left(lstrAnoMesCodBar, 2) & Right(lstrAnoMesCodBar, 4)

        Else

            ' In this layout the due-date field carries the plain invoice number and the
            ' month/year is only 4 characters (month plus two-digit year). The field widths
            ' therefore differ from the other branch, and the 43-digit total depends on the
            ' configured fixed value.
            lstrVenctoCodBar = Left(Formatar(Trim(CStr(adblNumNf)), "#########", True), 11)
            lstrAnoMesCodBar = Left(lstrAnoMesCodBar, 2) & Right(lstrAnoMesCodBar, 2)
            lstrContaCodBar = Left(Formatar(Trim(astrConta), "#######", True), 7)

        End If

        ' In the non-PRITAVEX branch, "836" plus value (11), zone (3), book (2), due field (7),
        ' month/year (6) and account (7) leaves 4 characters for the fixed config value. The whole
        ' string must be 43 digits, because the first pass inserts the general digit at position 4
        ' and the blocks are cut only when the length is 44.
        lstrNumList(0) = "836" & lstrValorCodBar & lstrFixo & lstrVenctoCodBar & lstrAnoMesCodBar & lstrZonaCodBar & lstrLivroCodBar & lstrContaCodBar
        ' Pass 0 works on the whole string. Passes 1 to 4 cut blocks starting at lintCount +
        ' lintIncrem, which gives 1, 12, 23 and 34, because lintIncrem is reset to 0 after pass 0
        ' and then grows by 10 each pass.
        lintIncrem = 1 : lintCount = 0

        Do
            lstrNumList2 = ""
            lintComp = lintCount + lintIncrem : lintLenFormula = Len(lstrNumList(0))
            ' A length of 44 is only reached after pass 0 has inserted the general digit. The
            ' block is then stored in lstrNumList(lintCount) and scanned from 1 to 11.
            If lintLenFormula = 44 Then
                lstrNumList(lintCount) = Mid(lstrNumList(0), lintComp, 11)
                lintComp = 1 : lintLenFormula = 11
            End If

            ' Odd positions are doubled and written as text, so a 7 becomes "14". Even positions
            ' are copied unchanged.
            Do While lintComp <= lintLenFormula
                If lintComp Mod 2 = 0 Then
                    lstrNumList2 = lstrNumList2 & Mid(lstrNumList(lintCount), lintComp, 1)
                Else
                    lstrNumList2 = lstrNumList2 & CStr(CDbl(Mid(lstrNumList(lintCount), lintComp, 1)) * 2)
                End If
                lintComp = lintComp + 1
            Loop

            lintNumList = 0 : lintComp = 1
            ' Adds the individual digits of the built text, so a doubled 7 contributes 1+4=5.
            Do While lintComp <= Len(lstrNumList2)
                lintNumList = CInt(lintNumList + CDbl(Mid(lstrNumList2, lintComp, 1)))
                lintComp = lintComp + 1
            Loop

            lintTotal(lintCount) = lintNumList Mod 10 'Resto da divisão por 10
            lintTotal(lintCount) = 10 - lintTotal(lintCount) 'Subtrai-se a diferença de 10 p/ achar o DV
            ' A digit sum of 47 gives 10-7=3. A sum of 50 gives 10, which is stored as 0.
            If lintTotal(lintCount) >= 10 Then lintTotal(lintCount) = 0
            lintIncrem = lintIncrem + 10

            ' Only pass 0 sees 43 characters. It inserts its digit after "836", and setting
            ' lintIncrem to 0 makes the next block start at position 1.
            If lintLenFormula = 43 Then
                lstrNumList(0) = Mid(lstrNumList(0), 1, 3) & lintTotal(lintCount) & Mid(lstrNumList(0), 4)
                lintIncrem = 0
            End If

            lintCount = lintCount + 1
        Loop While lintCount <= 4

        astrCodBarras = lstrNumList(0)
        ' lintTotal(0) is already inside the barcode, so only the digits of blocks 1 to 4 are
        ' returned here.
        astrDvCodBarras = CStr(lintTotal(1)) & lintTotal(2) & lintTotal(3) & lintTotal(4)
    End Sub

    ''' <summary>
    ''' Scans "key?value$reference;" items and returns the text after "$" from the last item whose
    ''' key starts with astrBusca. It returns "" when no item matches or when the matching item has
    ''' no "$".
    ''' </summary>
    Public Function BuscaRefItem(ByVal astrTexto As String, ByVal astrBusca As String) As String
        '-----------------------------------------------------------------------------------
        ' DESCRICAO: RETORNA A REFERENCIA
        ' COMO PARAMETRO A TAG E O NOME DO ITEM
        ' O VALOR RETORNADO E O VALOR DA REFERENCIA
        '-----------------------------------------------------------------------------------
        Dim lintPos As Integer, lintPos1 As Integer, lintPos2 As Integer, lintPos3 As Integer
        Dim lstrValor As String = "", lstrItem As String, lstrValorItem As String
        lintPos = 1
        ' The scan starts at the first occurrence of astrBusca rather than at the start of the
        ' text.
        lintPos = InStr(lintPos, astrTexto, astrBusca, CompareMethod.Binary)
        If lintPos > 0 Then
            Do While lintPos <= Len(astrTexto)
                ' Every item from that point on needs a closing ";" and a "?". Without them, Mid
                ' or Left receives a negative length and raises an error.
                lintPos1 = InStr(lintPos, astrTexto, ";", CompareMethod.Binary)
                lstrItem = Mid(astrTexto, lintPos, lintPos1 - lintPos)
                lintPos3 = InStr(1, lstrItem, "?", CompareMethod.Binary)
                lintPos2 = InStr(1, lstrItem, "$", CompareMethod.Binary)
                lstrValorItem = Left(lstrItem, lintPos3 - 1)
                ' Later matches overwrite lstrValor, so the last matching item wins.
                If Left(lstrValorItem, Len(astrBusca)) = astrBusca Then
                    If lintPos2 > 0 Then
                        lstrValor = Mid(lstrItem, lintPos2 + 1, lintPos1 - 1 - lintPos3)
                    Else
                        lstrValor = ""
                    End If
                End If
                lintPos = lintPos1 + 1
            Loop
        End If
        Return lstrValor

    End Function

    ''' <summary>
    ''' Reports the highest, lowest and average consumption over up to 12 of the unit/consumer's
    ''' most recent `nf` rows whose `ta` has "B" as its third character. The consumption of each row
    ''' comes from item "030201008".
    ''' </summary>
    Private Sub MaiorMenorMediaConsumos(ByVal alngUnidId As Long, ByVal alngConsId As Long, ByVal adblConsumoAtual As Double, ByRef adblMaior As Double, ByRef adblMenor As Double, ByRef adblMedia As Double, ByRef astrMesMa As String, ByRef astrMesMe As String)
        Dim lstrSql As String
        Dim lrecADO As New ADODB.Recordset
        Dim lvalMedia As Double, lintQtdMeses As Integer, ldblConsumoApurado As Double
        ' Max and min start from the current reading, so the current month always takes part in
        ' both.
        adblMaior = adblConsumoAtual : adblMenor = adblConsumoAtual
        lintQtdMeses = 0 : lvalMedia = 0

        lstrSql = ""
        lstrSql = lstrSql & "SELECT " & strBD_FatWin & ".buscavlritem(`nf`.`itensserv`, ""030201008"")+0 consumolido, "
        lstrSql = lstrSql & "       `nf`.`mesano` "
        lstrSql = lstrSql & "  FROM " & strBD_FatWin & ".`nf` "
        lstrSql = lstrSql & " WHERE `nf`.`unid_id` = " & alngUnidId
        lstrSql = lstrSql & "   AND `nf`.`cons_id` = " & alngConsId
        lstrSql = lstrSql & "   AND MID(`nf`.`ta`,3,1) = ""B"" "
        ' mesano is stored as "MM/YYYY"; reordering it as YYYYMM (e.g. "202403") sorts the rows by
        ' date, newest first.
        lstrSql = lstrSql & " ORDER BY CONCAT(RIGHT(`nf`.`mesano`,4),LEFT(`nf`.`mesano`,2))+0 DESC "
        lstrSql = lstrSql & " LIMIT 0, 12 "
        Consultar(lstrSql, lrecADO, True, True)

        With lrecADO
            If .RecordCount > 0 Then
                Do While Not .EOF
                    ' An empty or null reading counts as 0 and can therefore pull the minimum down
                    ' to 0.
                    ldblConsumoApurado = IIf(String.IsNullOrEmpty(.Fields("consumolido").Value.ToString()), 0, .Fields("consumolido").Value)
                    If ldblConsumoApurado > adblMaior Then adblMaior = ldblConsumoApurado
                    If ldblConsumoApurado < adblMenor Then adblMenor = ldblConsumoApurado

                    lintQtdMeses = lintQtdMeses + 1
                    ' With readings 30, 40, 50 and 20 in that order, only the first three are
                    ' summed: 120/3 = 40.
                    If lintQtdMeses <= 3 Then lvalMedia = lvalMedia + ldblConsumoApurado
                    .MoveNext()
                Loop
                ' Only the three newest bills are summed and divided by their number, e.g. a
                ' single bill of 30 gives 30.
                adblMedia = Arredondar(lvalMedia / IIf(lintQtdMeses < 3, lintQtdMeses, 3), 0)
            End If
            ' When no rows come back, adblMedia keeps whatever the caller passed in.
            If .State = ADODB.ObjectStateEnum.adStateOpen Then .Close()
        End With
        lrecADO = Nothing
    End Sub

    ''' <summary>
    ''' Adds up the values of every item whose key starts with astrBusca. The value lies between "?"
    ''' and "$", or runs to the end of the item when there is no "$". For example,
    ''' "0302990039?2.5;0302990039?1$X;" gives 3.5.
    ''' </summary>
    Public Function BuscaVlrItem(ByVal astrTexto As String, ByVal astrBusca As String) As Double
        '----------------------------------------------------------------------------------
        ' DESCRICAO: BUSCA O VALOR DO ITEM RECEBIDO.
        ' CRIADO PARA RECEBER VARIOS VALORES COM MESMO ITEM
        ' EM SITUACOES COMO DESCONTOS OU TARIFAS COM VALORES VARIÁVEIS, O
        ' RETORNO SERÁ A SOMA DE TODOS OS ITENS ENCONTRADOS.
        '----------------------------------------------------------------------------------
        Dim lintPos As Integer, lintPos1 As Integer, lintPos2 As Integer, lintPos3 As Integer
        Dim lstrItem As String, lstrValorItem As String, lstrPesq As String, lvalRet As Double = 0, lvalResult As Double
        lintPos = 1
        lintPos = InStr(lintPos, astrTexto, astrBusca, CompareMethod.Binary)
        If lintPos > 0 Then
            Do While lintPos <= Len(astrTexto)
                lintPos1 = InStr(lintPos, astrTexto, ";", CompareMethod.Binary)
                ' Each item is trimmed before its "?" and "$" positions are found, so surrounding
                ' spaces do not shift them.
                lstrPesq = Trim(Mid(astrTexto, lintPos, lintPos1 - lintPos))
                lintPos3 = InStr(1, lstrPesq, "?", CompareMethod.Binary)
                lintPos2 = InStr(1, lstrPesq, "$", CompareMethod.Binary)
                lstrItem = Left(lstrPesq, lintPos3 - 1)
                If Left(lstrItem, Len(astrBusca)) = astrBusca Then
                    If lintPos2 > 0 Then
                        ' The dot is swapped for a comma before CDbl, which parses using the
                        ' current culture's decimal separator.
                        lvalResult = CDbl(Replace(Mid(lstrPesq, lintPos3 + 1, (lintPos2 - 1) - lintPos3), ".", ",", 1, -1, CompareMethod.Binary))
                    Else
                        lvalResult = CDbl(Replace(Mid(lstrPesq, lintPos3 + 1, Len(lstrPesq) - lintPos3), ".", ",", 1, -1, CompareMethod.Binary))
                    End If
                End If
                ' Only search keys shorter than 11 characters add to the total; a longer key
                ' always returns 0.
                If Len(astrBusca) < 11 Then
                    If Left(lstrItem, Len(astrBusca)) = astrBusca Then lvalRet = lvalRet + lvalResult
                End If
                lintPos = lintPos1 + 1
            Loop
        End If
        Return lvalRet

    End Function

    ''' <summary>
    ''' Rounds by formatting to casas decimals and parsing the text back with the same culture, e.g.
    ''' 1234.567 with 1 decimal gives 1234.6.
    ''' </summary>
    Public Function Arredondar(ByVal Num As Double, Optional ByVal casas As Integer = 0) As Double
        Return CDbl(FormatNumber(Num, casas))
    End Function

    ''' <summary>
    ''' Doubles backslashes and single quotes so the value can sit inside quoted MySQL text, e.g.
    ''' O'Brien\x becomes O''Brien\\x. Null or empty input is returned unchanged.
    ''' </summary>
    Private Function EscaparValorSql(ByVal astrValor As String) As String
        If String.IsNullOrEmpty(astrValor) Then Return astrValor
        Return Replace(Replace(astrValor, "\", "\\"), "'", "''")
    End Function

    ''' <summary>
    ''' Replaces the account's `consumos` history row with one built from up to 12 of its newest
    ''' `nf` rows. The newest row fills the columns with suffix 11, and each older row fills the
    ''' next lower suffix.
    ''' </summary>
    Private Sub RefazConsumos(ByVal alngConsId As Long, ByVal alngUnidId As Long, ByVal astrZona As String, ByVal astrLivro As String, ByVal astrConta As String)
        Dim lintCount As Integer, llonDias As Long
        Dim lsngMedia As Double, lsngLeitura As Double, lstrMesano As String, lsngValor As Double, lstrOcor As String
        Dim lstrLeituraCodBarra As String, lstrSql As String, lrecADO As ADODB.Recordset
        Dim lstrItensServ As String, ldatLeitAtu As Date, ldatLeitAnt As Date, ldatPagto As Date, lstrDtPagto As String
        lstrSql = "" : lrecADO = New ADODB.Recordset

        ' The delete filters on zone, book, account and unit only, while the select below also
        ' filters on cons_id.
        lstrSql = "DELETE "
        lstrSql = lstrSql & "FROM " & strBD_FatWin & ".`consumos` "
        lstrSql = lstrSql & "WHERE `zona` = '" & EscaparValorSql(astrZona) & "' "
        lstrSql = lstrSql & "AND `livro` = '" & EscaparValorSql(astrLivro) & "' "
        lstrSql = lstrSql & "AND `conta` = '" & EscaparValorSql(astrConta) & "' "
        lstrSql = lstrSql & "AND `unid_id` = " & alngUnidId & " "
        Executar(lstrSql, True, True, 0)

        ' Three rows fill suffixes 11, 10 and 9, and the remaining suffix columns are not set.
        lintCount = 11 'usado como contador tbm.
        lstrSql = "SELECT * "
        lstrSql = lstrSql & "FROM " & strBD_FatWin & ".`nf` "
        lstrSql = lstrSql & "WHERE `zona` = '" & EscaparValorSql(astrZona) & "' "
        lstrSql = lstrSql & "AND `livro` = '" & EscaparValorSql(astrLivro) & "' "
        lstrSql = lstrSql & "AND `conta` = '" & EscaparValorSql(astrConta) & "' "
        lstrSql = lstrSql & "AND `cons_id` = " & alngConsId & " "
        lstrSql = lstrSql & "AND `unid_id` = " & alngUnidId & " "
        lstrSql = lstrSql & "ORDER BY `mesano_ref` DESC "
        lstrSql = lstrSql & "LIMIT 0, 12 "
        Consultar(lstrSql, lrecADO, True, True)

        With lrecADO
            If .State = ADODB.ObjectStateEnum.adStateOpen Then
                If .RecordCount > 0 Then
                    ' All rows are appended to this one INSERT ... SET statement, so a single row
                    ' is written per account.
                    lstrSql = "INSERT INTO " & strBD_FatWin & ".`consumos` SET "
                    lstrSql = lstrSql & "`zona` = '" & EscaparValorSql(astrZona) & "', "
                    lstrSql = lstrSql & "`livro` = '" & EscaparValorSql(astrLivro) & "', "
                    lstrSql = lstrSql & "`conta` = '" & EscaparValorSql(astrConta) & "', "
                    lstrSql = lstrSql & "`unid_id` =  " & alngUnidId & ", "
                    lstrSql = lstrSql & "`cons_id` =  " & alngConsId & ", "

                    Do While Not .EOF
                        ' A missing reading date becomes the 1900-01-01 sentinel, and the day
                        ' count is computed from these values.
                        ldatLeitAtu = CDate(IIf(String.IsNullOrEmpty(.Fields("dataleit").Value.ToString()), "1900-01-01", .Fields("dataleit").Value.ToString()))
                        ldatLeitAnt = CDate(IIf(String.IsNullOrEmpty(.Fields("dataleitant").Value.ToString()), "1900-01-01", .Fields("dataleitant").Value.ToString()))
                        llonDias = DateDiff("d", ldatLeitAnt, ldatLeitAtu)

                        lstrMesano = CStr(IIf(String.IsNullOrEmpty(.Fields("mesano").Value.ToString()), "", .Fields("mesano").Value.ToString()))
                        ldatPagto = CDate(IIf(String.IsNullOrEmpty(.Fields("datapag").Value.ToString()), "1900-01-01", .Fields("datapag").Value.ToString()))
                        ' A missing payment date is stored as the MySQL zero date.
                        If ldatPagto = "01/01/1900" Then
                            lstrDtPagto = "0000-00-00"
                        Else
                            lstrDtPagto = Format(ldatPagto, "yyyy-MM-dd")
                        End If
                        lsngValor = CDbl(IIf(String.IsNullOrEmpty(.Fields("valortot").Value.ToString()), 0, .Fields("valortot").Value.ToString()))

                        lstrItensServ = CStr(IIf(String.IsNullOrEmpty(.Fields("itensserv").Value.ToString()), "", .Fields("itensserv").Value.ToString()))
                        If Len(lstrItensServ) > 0 Then
                            ' Item "0302990039" supplies the reading column, and item "030201008",
                            ' rounded to whole units, supplies the consumption.
                            lstrOcor = BuscaVlrItem(lstrItensServ, "0302990039")
                            lsngLeitura = Arredondar(BuscaVlrItem(lstrItensServ, "030201008"), 0)
                            ' The 10 characters starting at "90410000" form an item key. Its value
                            ' becomes the average, and its last two digits become the occurrence.
                            If InStr(1, lstrItensServ, "90410000", CompareMethod.Binary) > 0 Then
                                lstrLeituraCodBarra = Mid(lstrItensServ, InStr(1, lstrItensServ, "90410000", CompareMethod.Binary), 10)
                                lsngMedia = BuscaVlrItem(lstrItensServ, lstrLeituraCodBarra)
                            Else
                                lstrLeituraCodBarra = 0
                                lsngMedia = 0
                            End If
                        Else
                            lstrOcor = CStr(0) : lsngLeitura = 0
                            lstrLeituraCodBarra = CStr(0) : lsngMedia = 0
                        End If

                        lstrSql = lstrSql & "`dias" & lintCount & "` = " & llonDias & ", "
                        lstrSql = lstrSql & "`leit" & lintCount & "` = " & lstrOcor & ", "
                        lstrSql = lstrSql & "`mesano" & lintCount & "` = '" & lstrMesano & "', "
                        lstrSql = lstrSql & "`consumo" & lintCount & "` = '" & lsngLeitura & "', "
                        lstrSql = lstrSql & "`datapag" & lintCount & "` = '" & lstrDtPagto & "', "
                        lstrSql = lstrSql & "`valor" & lintCount & "` = " & SetDoubleMySql(lsngValor) & ", "
                        ' CLng drops leading zeros, so a key ending in "05" is stored as "5", and
                        ' the 0 used when the key is absent is stored as "0".
                        lstrSql = lstrSql & "`ocorrencia" & lintCount & "` = '" & CStr(CLng(Right(lstrLeituraCodBarra, 2))) & "', "
                        lstrSql = lstrSql & "`media" & lintCount & "` = '" & lsngMedia & "', "
                        .MoveNext()
                        lintCount = lintCount - 1
                    Loop

                    ' Removes the ", " left after the last column. When no rows are found, nothing
                    ' is inserted and the delete above still stands.
                    Executar(Left(lstrSql, lstrSql.Length - 2), True, True, 0)
                End If
                .Close()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Returns idtipo_bandeira from the `bandeiras` row with the latest vigencia on or before the
    ''' given date. It returns 0 when there is no such row or the field is empty.
    ''' </summary>
    Public Function BuscaBandeira(ByVal adteVigencia As Date) As Long
        Dim lrecADO As New ADODB.Recordset, lstrSql As String, llngTipoBandeira As Long
        llngTipoBandeira = 0
        lstrSql = ""
        lstrSql = lstrSql & "SELECT * "
        lstrSql = lstrSql & "  FROM " & strBD_FatWin & ".bandeiras "
        lstrSql = lstrSql & " WHERE vigencia <= '" & Format(adteVigencia, "yyyy-MM-dd") & "' "
        lstrSql = lstrSql & " ORDER BY vigencia DESC LIMIT 0, 1"
        Consultar(lstrSql, lrecADO, True, True)
        With lrecADO
            If .State = ADODB.ObjectStateEnum.adStateOpen Then
                If .RecordCount > 0 Then llngTipoBandeira = CType(IIf(String.IsNullOrEmpty(.Fields("idtipo_bandeira").Value.ToString()), 0, .Fields("idtipo_bandeira").Value.ToString()), Long)
                .Close()
            End If
        End With
        lrecADO = Nothing
        Return llngTipoBandeira
    End Function

    ''' <summary>
    ''' Copies the selected invoices of one zone/book/account into `temp_fatura` under this
    ''' machine's name. It then reads them back and shows FaturaBarras.rpt bound to that data in a
    ''' report window owned by pFormOrigem.
    ''' </summary>
    Public Sub ImprimirFaturaBarra(ByVal numnf() As String, ByVal pFormOrigem As Form, ByVal grupo As String, ByVal zlc As String)
        Dim lstrLivro As String, lstrConta As String, lstrZona As String, lstrSQL As String, mdataSet As New ADODB.Recordset
        Dim mrelFaturaA4 As New CrystalDecisions.CrystalReports.Engine.ReportDocument
        Dim pnomemaquina As String, lstrSQL_Comple As String, lstrSQL_Insert As String, lintI As Integer
        Dim frmNovo As frmRelatorio
        ' Backticks in grupo are doubled so the table name stays a single quoted identifier, e.g.
        ' "A`B" becomes `unidA``B`.
        Dim lstrTabelaUnid As String = "`unid" & Replace(grupo, "`", "``") & "`"

        ' zlc is split as zone (characters 1-3), book (4-5) and account (last 6), so an
        ' 11-character "00112000345" gives "001", "12" and "000345".
        lstrZona = Microsoft.VisualBasic.Left(zlc, 3)
        lstrLivro = Microsoft.VisualBasic.Mid(zlc, 4, 2)
        lstrConta = Microsoft.VisualBasic.Right(zlc, 6)

        lstrSQL = "" : lstrSQL_Insert = "" : lstrSQL_Comple = "" : pnomemaquina = System.Environment.MachineName

        ' Rows are keyed by machine name, so several workstations can share `temp_fatura` and each
        ' clears only its own rows.
        lstrSQL = "DELETE FROM " & strBD_FatWin & ".temp_fatura WHERE nomemaquina = '" & Trim(pnomemaquina) & "'"
        Executar(lstrSQL, True, True, 0)

        lstrSQL_Insert = "INSERT INTO " & strBD_FatWin & ".temp_fatura (numnf,zona,livro,conta,rota,agenc,valortot,datavenc,mesano,nomecons,refcons,codbarra,dvcodbarra,valorliq,segvia,nomemaquina)"
        lstrSQL_Insert = lstrSQL_Insert & "(select numnf,zona,livro,conta,rota,agencia,valortot,datavenc,mesano,"
        lstrSQL_Insert = lstrSQL_Insert & "(select nome from " & strBD_FatWin & "." & lstrTabelaUnid & " where nf.unid_id=" & lstrTabelaUnid & ".unid_id ),"
        lstrSQL_Insert = lstrSQL_Insert & "(select end from " & strBD_FatWin & "." & lstrTabelaUnid & " where nf.unid_id=" & lstrTabelaUnid & ".unid_id ),"
        ' Each printed row is flagged segvia = 1. Each entry of numnf is matched against the
        ' invoice number concatenated with mesano.
        lstrSQL_Insert = lstrSQL_Insert & "codbarra,dvcodbarra,valorliq,1,'" & pnomemaquina & "' from " & strBD_FatWin & ".nf where CONCAT(numnf,mesano) in ("

        For lintI = 0 To UBound(numnf)
            lstrSQL_Comple = lstrSQL_Comple & "'" & EscaparValorSql(numnf(lintI)) & "',"
        Next

        ' Removes the trailing comma. An empty numnf array would give Left a length of -1 and
        ' raise an error.
        lstrSQL_Comple = Microsoft.VisualBasic.Left(lstrSQL_Comple, lstrSQL_Comple.Length - 1)

        lstrSQL_Comple = lstrSQL_Comple & ") and zona='" & EscaparValorSql(lstrZona) & "' and livro='" & EscaparValorSql(lstrLivro) & "' and conta='" & EscaparValorSql(lstrConta) & "' )"


        lstrSQL_Insert = lstrSQL_Insert & lstrSQL_Comple

        Executar(lstrSQL_Insert, True, True, 0)

        lstrSQL = "SELECT * FROM " & strBD_FatWin & ".temp_fatura WHERE TRIM(temp_fatura.nomemaquina) = '" & Trim(pnomemaquina) & "' "

        If Consultar(lstrSQL, mdataSet, True, True) Then
            If mdataSet.RecordCount > 0 Then
                Try

                    ' The report file is loaded from the "rel" folder under the application
                    ' directory.
                    mrelFaturaA4.Load(My.Application.Info.DirectoryPath & "\rel\FaturaBarras.rpt")

                Catch ex As Exception

                    ' A missing report file ends the routine after the message, with the report
                    ' released.
                    MsgBox("Não foi possível localizar o arquivo rpt!", MsgBoxStyle.Critical)

                    mrelFaturaA4.Dispose()
                    Exit Sub

                End Try

                mrelFaturaA4.SetDataSource(mdataSet)

                frmNovo = New frmRelatorio()

                frmNovo.Text = "Impressão de Código de Barras)"

                frmNovo.cryRpt = mrelFaturaA4

                ' The window holds the report in cryRpt, so it is not disposed here.
                frmNovo.Show(pFormOrigem)

            End If
        End If

        ' frmNovo stays Nothing when the query failed or returned no rows, and only in that case
        ' is the unused report released.
        If frmNovo Is Nothing Then mrelFaturaA4.Dispose()
    End Sub

#End Region

End Module
