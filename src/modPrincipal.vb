Imports System.IO
Imports System.Net
Imports Modulos

Module modPrincipal

    ''' <summary>
    ''' mySqlDataBaseEsquema and mySqlDataBaseColunas hold, as public writable module-level values,
    ''' the names of MySQL's built-in metadata schema and its column catalog table.
    ''' </summary>
    Public mySqlDataBaseEsquema As String = "information_schema"
    Public mySqlDataBaseColunas As String = "columns"

#Region "DOWNLOAD FILE"
    ''' <summary>
    ''' Downloads pArquivoOrigem over HTTP into pArquivoDestino and reports progress to the optional
    ''' controls. Returns an empty string on success, or the exception message on any failure, so
    ''' callers test the result for "" instead of catching. Any of the three control arguments may
    ''' be Nothing, and every update checks for that. The proxy arguments are read only when pProxy
    ''' is True.
    ''' </summary>
    Public Function DownloadFile(pArquivoOrigem As String, pArquivoDestino As String, Optional ByRef pProgressBar As ProgressBar = Nothing, Optional ByRef pLabelArquivo As Label = Nothing, Optional ByRef pLabelProgresso As Label = Nothing, Optional pProxy As Boolean = False, Optional pProxyHost As String = "", Optional pProxyUser As String = "", Optional pProxyPass As String = "") As String
        Try
            Dim MinBytes, MaxBytes As Integer
            Dim WebRequestObject As HttpWebRequest = DirectCast(WebRequest.Create(pArquivoOrigem), HttpWebRequest)

            If pProxy = True Then
                'Utilizar proxy
                Dim myProxy As New WebProxy(pProxyHost, True, Nothing, New NetworkCredential(pProxyUser, pProxyPass))
                WebRequestObject.Proxy = myProxy
            End If

            Using WebResponseObject As HttpWebResponse = DirectCast(WebRequestObject.GetResponse(), HttpWebResponse)
            Using WebStream As Stream = WebResponseObject.GetResponseStream()
            ' Any single read that stalls for more than 10 seconds throws, which lands in the
            ' Catch and becomes the returned message.
            WebStream.ReadTimeout = 10000
            ' VB array bounds are inclusive, so a ContentLength of 1000 allocates 1001 bytes. The
            ' spare slot lets the loop end on Read returning 0. An unknown length of -1 gives an
            ' empty array, which skips the loop and falls through to the MemoryStream path.
            Dim Buffer(CInt(WebResponseObject.ContentLength)) As Byte
            ' From here MinBytes counts the bytes received, which is also the next write offset,
            ' and MaxBytes is the room left in Buffer. Each read moves the same amount from one to
            ' the other.
            MaxBytes = Buffer.Length
            MinBytes = 0

            If pProgressBar IsNot Nothing Then
                pProgressBar.Minimum = MinBytes
                ' Subtracting one removes the spare slot, so the bar's maximum equals
                ' ContentLength.
                pProgressBar.Maximum = MaxBytes - 1
            End If

            If pLabelArquivo IsNot Nothing Then
                pLabelArquivo.Text = "Baixando arquivo '" & pArquivoOrigem & "'..."
            End If

            If pLabelProgresso IsNot Nothing Then
                ' MinBytes + MaxBytes - 1 stays constant through the loop and always equals
                ' ContentLength, so the label's total does not change while the count grows.
                pLabelProgresso.Text = "Progresso: " & Format(MinBytes, "###,###,###,###") & " de " & Format((MinBytes + MaxBytes - 1), "###,###,###,###") & " bytes."
            End If

            ' Each pass reads at most MaxBytes bytes into Buffer at offset MinBytes. Example: with
            ' ContentLength 1000, reads of 600 and then 400 leave MinBytes 1000 and MaxBytes 1.
            ' The next Read returns 0 at end of stream and exits the loop.
            Do While MaxBytes > 0
                Dim Bytes As Integer = WebStream.Read(Buffer, MinBytes, MaxBytes)
                If Bytes = 0 Then
                    Exit Do
                End If

                MinBytes = MinBytes + Bytes
                MaxBytes = MaxBytes - Bytes

                If pProgressBar IsNot Nothing Then
                    pProgressBar.Value = MinBytes
                End If
                If pLabelArquivo IsNot Nothing Then
                    pLabelArquivo.Text = "Baixando arquivo '" & pArquivoOrigem & "'..."
                End If
                If pLabelProgresso IsNot Nothing Then
                    pLabelProgresso.Text = "Progresso: " & Format(MinBytes, "###,###,###,###") & " de " & Format((MinBytes + MaxBytes - 1), "###,###,###,###") & " bytes."
                End If
                ' Pumps the message queue so the form repaints the bar and labels during this
                ' synchronous download. Other UI events can also run while the download is in
                ' progress.
                Application.DoEvents()
            Loop

            ' With no Content-Length the fixed buffer was empty, so the whole body is copied
            ' through a MemoryStream. MinBytes then becomes its size, which keeps the write below
            ' correct for both paths.
            If WebResponseObject.ContentLength < 0 Then
                Using ms As New MemoryStream()
                    WebStream.CopyTo(ms)
                    Buffer = ms.ToArray()
                End Using
                MinBytes = Buffer.Length
            End If

            Using TheFile As FileStream = New FileStream(pArquivoDestino, FileMode.Create, FileAccess.Write)
            ' Only MinBytes bytes are written, so the spare trailing slot in Buffer never reaches
            ' the file. FileMode.Create overwrites an existing destination.
            TheFile.Write(Buffer, 0, MinBytes)
            WebStream.Close()
            TheFile.Close()
            End Using
            End Using
            End Using

            DownloadFile = ""

        Catch ex As Exception
            DownloadFile = ex.Message
        End Try
    End Function
#End Region

#Region "PROXY"

    ''' <summary>
    ''' Every proxy getter and setter uses the same per-user registry key, under a folder named by
    ''' classPrincipal.strNomeSistema, so settings are kept apart per system name. If the key itself
    ''' is absent, Registry.GetValue returns Nothing instead of the given default.
    ''' </summary>
    Public Function GetProxyHost() As String
        Return CType(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Exemplo Software\" & classPrincipal.strNomeSistema & "\Proxy", "ProxyHostname", ""), String)
    End Function

    Public Function GetProxyPass() As String
        ' The stored text passes through classPrincipal.Crypt both here and in SetProxyPass before
        ' it is written, so the two sides depend on the same transform.
        Dim strPass As String = CType(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Exemplo Software\" & classPrincipal.strNomeSistema & "\Proxy", "ProxyPassword", ""), String)
        Return classPrincipal.Crypt(strPass)
    End Function

    Public Function GetProxyPort() As String
        Return CType(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Exemplo Software\" & classPrincipal.strNomeSistema & "\Proxy", "ProxyPort", ""), String)
    End Function

    Public Function GetProxyStatus() As Boolean
        ' SetProxyStatus writes this value as a DWORD. A stored nonzero number converts to True,
        ' while a missing value (default string "0") or a missing key converts to False.
        Return CType(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Exemplo Software\" & classPrincipal.strNomeSistema & "\Proxy", "ProxyAtivo", "0"), Boolean)
    End Function

    Public Function GetProxyUser() As String
        Return CType(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Exemplo Software\" & classPrincipal.strNomeSistema & "\Proxy", "ProxyUsername", ""), String)
    End Function

    ''' <summary>
    ''' Host, port and user are stored as plain strings with no validation, and the port is kept in
    ''' its own value apart from the host.
    ''' </summary>
    Public Sub SetProxyHost(pHost As String)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Exemplo Software\" & classPrincipal.strNomeSistema & "\Proxy", "ProxyHostname", pHost)
    End Sub

    Public Sub SetProxyPass(pPass As String)
        Dim strPass As String = classPrincipal.Crypt(pPass)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Exemplo Software\" & classPrincipal.strNomeSistema & "\Proxy", "ProxyPassword", strPass)
    End Sub

    Public Sub SetProxyPort(pPort As String)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Exemplo Software\" & classPrincipal.strNomeSistema & "\Proxy", "ProxyPort", pPort)
    End Sub

    Public Sub SetProxyStatus(pStatus As Boolean)
        ' Forcing RegistryValueKind.DWord stores the Boolean as a number, which is the form
        ' GetProxyStatus converts back.
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Exemplo Software\" & classPrincipal.strNomeSistema & "\Proxy", "ProxyAtivo", pStatus, Microsoft.Win32.RegistryValueKind.DWord)
    End Sub

    Public Sub SetProxyUser(pUser As String)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Exemplo Software\" & classPrincipal.strNomeSistema & "\Proxy", "ProxyUsername", pUser)
    End Sub

#End Region

    ''' <summary>
    ''' Appends astrMensagem to the historico text of the uc row matching the id and the first
    ''' character of astrGrupo. A line break is inserted only when the existing history is
    ''' non-blank. History "A" plus message "B" becomes "A", CR LF, "B", while NULL or spaces-only
    ''' history becomes just "B".
    ''' </summary>
    Public Sub atualizaHistoricoUnidade(ByVal alngUnidId As Long, ByVal astrGrupo As String, ByVal astrMensagem As String)
        Dim strSQL As String

        ' The literals are wrapped in double quotes, so the message goes through EscaparSql, which
        ' escapes double quotes too. MySQL reads the \r\n inside the literal as carriage return
        ' and line feed.
        strSQL = "UPDATE uc " &
                 "  SET historico = CONCAT(IFNULL(historico, ''), IF(historico IS NULL OR LENGTH(TRIM(historico)) = 0, '', CONVERT(" & Chr(34) & "\r\n" & Chr(34) & " USING latin1)), CONVERT(" & Chr(34) & EscaparSql(astrMensagem) & Chr(34) & " USING latin1))" &
                 "  WHERE id = " & alngUnidId &
                 " AND grupo = " & Chr(34) & EscaparSql(Mid(astrGrupo, 1, 1)) & Chr(34)

        classMySQL.Executar(strSQL, True, True, 0)
    End Sub

    ''' <summary>
    ''' Sets situacao on the table named "uc" followed by the lowercased group, so group "B" targets
    ''' ucb. It also stamps the date column tied to the change, always formatted from adteAuxiliar
    ''' as yyyy-MM-dd.
    ''' </summary>
    Public Sub atualizaSituacaoUnidade(ByVal alngUnidId As Long, ByVal astrGrupo As String, ByVal astrSituacao As String, ByVal adteAuxiliar As Date, Optional astrTipo As String = "OS", Optional astrRetiraMedidor As String = "N")
        Dim strSQL As String

        strSQL = "UPDATE uc" & LCase(astrGrupo) & " " &
                 "   SET situacao = " & Chr(34) & EscaparSql(astrSituacao) & Chr(34) & " "

        ' Type "NO" takes precedence over the situation: it sets both the connection and
        ' registration dates whatever astrSituacao holds.
        If astrTipo = "NO" Then
            'Situação igual a 'LIGADA'
            strSQL = strSQL & ", data_ligacao = " & Chr(34) & Format(adteAuxiliar, "yyyy-MM-dd") & Chr(34) & " "
            strSQL = strSQL & ", data_cadastro  = " & Chr(34) & Format(adteAuxiliar, "yyyy-MM-dd") & Chr(34) & " "
        Else
            'Verifico se foi feita uma Religação
            If astrSituacao = "L" Then
                ' A reconnection ("L") records its date and also clears data_corte.
                strSQL = strSQL & ", data_religacao = " & Chr(34) & Format(adteAuxiliar, "yyyy-MM-dd") & Chr(34) & " "
                strSQL = strSQL & ", data_corte = NULL "
            Else
                'Verifico se foi feita uma Desligamento
                If astrSituacao = "D" Then
                    ' "D" stamps data_desligamento and "C" stamps data_corte. Any other situation
                    ' changes only situacao.
                    strSQL = strSQL & ", data_desligamento = " & Chr(34) & Format(adteAuxiliar, "yyyy-MM-dd") & Chr(34) & " "
                Else
                    'Verifico se foi feita um Corte/Suspenção
                    If astrSituacao = "C" Then
                        strSQL = strSQL & ", data_corte = " & Chr(34) & Format(adteAuxiliar, "yyyy-MM-dd") & Chr(34) & " "
                    End If
                End If
            End If
        End If
        strSQL = strSQL & " WHERE id = " & alngUnidId & " "
        ' The WHERE clause uses the same lowercased group that chose the table name.
        strSQL = strSQL & " AND grupo = " & Chr(34) & EscaparSql(LCase(astrGrupo)) & Chr(34)

        classMySQL.Executar(strSQL, True, True, 0)

    End Sub

    ''' <summary>
    ''' Returns the number of days in the month by asking for day zero of the next month, which
    ''' DateSerial rolls back to the last day of the month before. Example: mes 2 in a leap year
    ''' gives DateSerial(ano, 3, 1), and day 0 of March becomes the 29th of February, so 29. For mes
    ''' 12, month 13 rolls into January of the next year and day 0 gives 31.
    ''' </summary>
    Public Function getUltimoDiaMes(mes As Integer, ano As Integer) As Integer
        Dim day1 As Date = DateSerial(ano, mes + 1, 1)
        Return DateAndTime.Day(DateSerial(Year(day1), Month(day1), DateAndTime.Day(day1) - 1))
    End Function

    ''' <summary>
    ''' Trims astrParametro and places it in the SELECT list as given, so it may name any column or
    ''' expression of empresa. Returns the first row's value as text. No rows, a NULL value and a
    ''' failed query all give "".
    ''' </summary>
    Public Function BuscarDadosEmpresa(ByVal astrParametro As String) As String
        Dim rs As New ADODB.Recordset, strSQL As String = ""

        strSQL = "SELECT " & Trim(astrParametro) & " AS valor FROM empresa "
        If classMySQL.Consultar(strSQL, rs, True, True) Then
            With rs
                If .RecordCount > 0 Then
                    ' DBNull.ToString yields "", so a NULL column also ends up as an empty string.
                    Return IIf(String.IsNullOrEmpty(.Fields("valor").Value.ToString), "", .Fields("valor").Value.ToString)
                Else
                    Return ""
                End If
            End With
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Prints the inspection form for one service order. It fetches the order joined to its unit
    ''' and consumer, fills the Crystal Reports template from the application's rel folder, and
    ''' shows it modally over pForm. A missing report file, no matching order and a failed query
    ''' each end in a message box and not an exception.
    ''' </summary>
    Public Sub ImprimirVistoria(pstrProtocolo As String, pForm As Form)
        Dim rs As New ADODB.Recordset
        Dim strSQL As String = ""
        Dim cryRpt As New CrystalDecisions.CrystalReports.Engine.ReportDocument

        strSQL = "SELECT os.id, os.solicitante, uc.endereco, uc.bairro, uc.cidade, uc.zlc, uc.rota, c.nome, uc.numero, uc.complemento"
        strSQL = strSQL & " FROM os INNER JOIN uc ON (os.id_uc = uc.id) "
        strSQL = strSQL & " INNER JOIN consumidor c ON (uc.id_consumidor = c.id) "
        strSQL = strSQL & " WHERE os.id = '" & EscaparSql(pstrProtocolo) & "' "

        If classMySQL.Consultar(strSQL, rs, True, True) = True Then
            If rs.RecordCount > 0 Then
                Try
                    cryRpt.Load(My.Application.Info.DirectoryPath & "\rel\" & "RelVistoriaReligacao.rpt")
                Catch e As Exception
                    MsgBox("Não foi possível localizar o arquivo `RelVistoriaReligacao.rpt`!", MsgBoxStyle.Critical)
                    Return
                End Try

                ' The recordset feeds the main report. The subreport named "cab_retrato.rpt" gets
                ' its own header data from classPrincipal.GetCabecalhoRelatorio. Both names must
                ' match the .rpt design.
                cryRpt.SetDataSource(rs)
                cryRpt.Subreports.Item("cab_retrato.rpt").SetDataSource(classPrincipal.GetCabecalhoRelatorio("FORMULÁRIO DE VISTORIA DA UNIDADE CONSUMIDORA", "", ""))
                cryRpt.SetParameterValue("pAtendente", classPrincipal.strNomeEmpresa.ToUpper)
                ' Each BuscarDadosEmpresa call runs its own query on empresa, and an empty result
                ' prints as a blank parameter.
                cryRpt.SetParameterValue("pFone", BuscarDadosEmpresa("fone"))
                cryRpt.SetParameterValue("pCidade", BuscarDadosEmpresa("cidade"))

                Dim frmNovo As New Apoio.UI.frmRelatorio
                frmNovo.Text = "Vistoria - Protocolo " & pstrProtocolo
                frmNovo.cryRpt = cryRpt
                ' ShowDialog blocks until the viewer closes, so the next line runs only after
                ' that.
                frmNovo.ShowDialog(pForm)
                frmNovo.BringToFront()
            Else
                MsgBox("Sem registros para imprimir!", MsgBoxStyle.Exclamation)
            End If
        Else
            MsgBox("Erro ao consultar!", MsgBoxStyle.Critical)
        End If
    End Sub

    ''' <summary>
    ''' Fills cmb with collaborators from the table in the database named by
    ''' classPrincipal.strBD_Veiculos, ordered by id. The combo is cleared first, so a failed or
    ''' empty query leaves it empty.
    ''' </summary>
    Public Sub CarregarComboColaborador(ByRef cmb As ComboBox, Optional modo As Integer = 0)
        Dim strSQL As String = "select id, nome from " & classPrincipal.strBD_Veiculos & ".colaborador order by id"
        Dim rs As New ADODB.Recordset
        cmb.Items.Clear()
        If classMySQL.Consultar(strSQL, rs, True, True) = True Then
            If rs.RecordCount > 0 Then
                While rs.EOF = False
                    If modo = 0 Then
                        ' Mode 0 shows "id - name" with the id padded to two digits, so id 7 gives
                        ' "07 - ...". Any other mode value shows only the name.
                        cmb.Items.Add(Format(rs.Fields("id").Value, "00") & " - " & rs.Fields("nome").Value)
                    Else
                        cmb.Items.Add(rs.Fields("nome").Value)
                    End If
                    rs.MoveNext()
                End While
            End If
        End If
    End Sub


    ''' <summary>
    ''' Returns the service deadline of a commercial class. ti "R" reads prazo_rural and any other
    ''' value reads prazo_urbano. An unknown class, a NULL deadline and a failed query all return 0,
    ''' so 0 does not tell these cases apart.
    ''' </summary>
    Public Function Prazo_Atendimento(id_class_comercial As String, ti As String) As Integer
        Dim strSQL As String = "SELECT "
        Dim rs As New ADODB.Recordset
        If ti = "R" Then
            strSQL += "prazo_rural as prazo "
        Else
            strSQL += "prazo_urbano as prazo "
        End If
        strSQL += "from classificacao_comercial where id='" & EscaparSql(id_class_comercial) & "'"
        Dim prazo As Integer = 0
        If classMySQL.Consultar(strSQL, rs, True, True) = True Then
            If rs.RecordCount > 0 Then
                If IsDBNull(rs.Fields("prazo").Value) = False Then
                    prazo = CInt(rs.Fields("prazo").Value)
                End If
            End If
        End If

        Return prazo
    End Function


    ''' <summary>
    ''' Key filter for KeyPress handlers. pKeyAscii is ByRef and is replaced by an empty char unless
    ''' it is a digit 0–9 (codes 48–57) or backspace (8). Example: "7" and backspace pass, while "a"
    ''' and "." are blanked.
    ''' </summary>
    Public Sub SomenteInteger(ByRef pKeyAscii As Char, Optional pControle As Object = Nothing, Optional pNegativo As Boolean = False)
        ' pNegativo aceita o sinal "-" no início do campo pControle
        If pNegativo AndAlso pKeyAscii = "-" AndAlso pControle IsNot Nothing AndAlso pControle.SelectionStart = 0 Then Exit Sub
        If Asc(pKeyAscii) < 48 Or Asc(pKeyAscii) > 57 Then
            If Asc(pKeyAscii) <> 8 Then
                pKeyAscii = ""
            End If
        End If
    End Sub

#Region "Verificaçaõ de EUC"
    ''' <summary>
    ''' Sums valortot over the consumer's invoices in the nf table of classPrincipal.strBD_FatWin
    ''' that meet either of two conditions. The first is a blank flgst with datavenc before
    ''' classPrincipal.BuscarDataAtual(2). The second is flgst R or J with a datapag other than the
    ''' zero date. Returns 0 when nothing matches.
    ''' </summary>
    Function GetDividaAtivaConsumidor(ByVal pIdConsumidor As Integer) As Double
        Dim rs As New ADODB.Recordset
        Dim strSQL As String = ""
        Dim dblRetorno As Double = 0

        'SQL padrão para EUC
        strSQL = "SELECT `valortot` "
        strSQL &= "FROM `" & classPrincipal.strBD_FatWin & "`.`nf` "
        strSQL &= "WHERE `cons_id` = " & pIdConsumidor & " "
        strSQL &= "AND ((`flgst` = '' AND `datavenc` < '" & classPrincipal.BuscarDataAtual(2) & "') "
        strSQL &= "OR (`flgst` IN ('R', 'J') AND `datapag` <> '0000-00-00')) "
        If classMySQL.Consultar(strSQL, rs, False, True) = True Then
            If rs.RecordCount > 0 Then
                While rs.EOF = False
                    dblRetorno += rs.Fields("valortot").Value
                    rs.MoveNext()
                End While
            End If
        Else
            ' Returning -1 lets callers tell a failed query apart from a zero total.
            Return -1
        End If

        Return dblRetorno
    End Function

    ''' <summary>
    ''' Reports whether the parcelamento table of classPrincipal.strBD_FatWin has rows with
    ''' anomes_fat NULL for this consumer. No query runs when that database name is blank or the
    ''' table does not exist, and then the result is False. A failed query also gives False, so
    ''' False covers "could not check" as well.
    ''' </summary>
    Function GetParcelamentoEmAberto(ByVal pIdConsumidor As Integer) As Boolean
        Dim blnRetorno As Boolean = False
        Dim dblRetorno As Double = 0
        Dim rs As New ADODB.Recordset
        Dim strSQL As String = ""

        If classPrincipal.strBD_FatWin.Trim <> "" Then
            If classPrincipal.VerificaSeExisteTabela("parcelamento", classPrincipal.strBD_FatWin) Then
                strSQL = "SELECT COUNT(*) qtde FROM `" & classPrincipal.strBD_FatWin & "`.`parcelamento` WHERE `anomes_fat` IS NULL AND `cons_id` = " & pIdConsumidor
                If classMySQL.Consultar(strSQL, rs, True, True) Then
                    With rs
                        If .State = ADODB.ObjectStateEnum.adStateOpen Then
                            If .RecordCount > 0 Then
                                ' COUNT(*) yields one row even when nothing matches; the NULL
                                ' guard only protects the conversion.
                                dblRetorno = IIf(IsDBNull(.Fields("qtde").Value), 0, .Fields("qtde").Value)
                            End If
                            .Close()
                        End If
                    End With
                End If
            End If
        End If
        If dblRetorno > 0 Then
            blnRetorno = True
        Else
            blnRetorno = False
        End If
        rs = Nothing
        Return blnRetorno
    End Function


    ''' <summary>
    ''' Looks for an agreement matching the unit id, zone, book and account whose convenio begins
    ''' with '9030' and whose sit is neither Removido nor Cancelado. Returns 1 when one exists, -1
    ''' when the query ran but found none, and 0 when the query failed, so callers must treat the
    ''' three values separately.
    ''' </summary>
    Function GetConvenioConsumidor(pIntUnid_id As Integer, pStrZona As String, pStrLivro As String, pStrConta As String) As Double

        Dim rs As New ADODB.Recordset
        Dim strSQL As String = ""
        Dim intRetorno As Integer = 0

        'SQL padrão para EUC
        strSQL = "SELECT `zona`, `livro`,`conta`,`unid_id`, `sit`, `convenio`  "
        strSQL &= "FROM `" & classPrincipal.strBD_FatWin & "`.`convenios` "
        strSQL &= "WHERE `Unid_id` = " & pIntUnid_id & " "
        strSQL &= "AND `zona` = '" & EscaparSql(pStrZona) & "'"
        strSQL &= "AND `livro` = '" & EscaparSql(pStrLivro) & "'"
        strSQL &= "AND `conta` = '" & EscaparSql(pStrConta) & "'"
        strSQL &= "AND `sit` <> 'Removido'"
        strSQL &= "AND `sit` <> 'Cancelado'"
        strSQL &= "AND LEFT(`convenio`, 4) = '9030' "

        If classMySQL.Consultar(strSQL, rs, False, True) = True Then
            If rs.RecordCount > 0 Then
                If rs.EOF = False Then
                    intRetorno = 1
                End If
            Else
                intRetorno = -1
            End If
        End If
        Return intRetorno
    End Function


#End Region

    ''' <summary>
    ''' Computes an amount for one unit from its earliest matching invoice. It reads quantities from
    ''' the invoice's service items and prices them through TarifaProporcional. The total is then
    ''' scaled by alngTenKei / adblDivisor and rounded to two places. Group "B" walks tiered tariff
    ''' rows, while other groups use either a single A4/AS rate or a pair of rates chosen by the
    ''' seco period. Returns 0 when no invoice matches; on an exception it shows the message and
    ''' returns the default 0.
    ''' </summary>
    Public Function CalcCM(astrMesAno As String,
                           astrZona As String,
                           astrLivro As String,
                           astrConta As String,
                           astrGrupo As String,
                           alngTenKei As Long,
                           aintMesIniPerSeco As Integer,
                           aintMesFimPerSeco As Integer,
                           Optional adblDivisor As Double = 730,
                           Optional alngUnidIdFatwin As Long = 0,
                           Optional alngConsIdFatwin As Long = 0) As Double

        Dim rs As New ADODB.Recordset
        Dim intMesAtual As Integer = 0, blnPeriodoSeco As Boolean
        Dim strItensServ As String = "", strTarifa1 As String, strTarifa As String
        Dim strTA As String = ""
        Dim strSQL As String
        Dim dblVlrB As Double = 0, dblVlrSimples1 As Double = 0, dblVlrSimples2 As Double = 0, dblVlrCondoMin As Double, dblVlrCondoMinMes As Double,
            dblVlrConsulta As Double, dblVlrProp As Double
        Dim dblQtdCM As Double, dblTarifa As Double, dblVlrProp1 As Double, dblVlrTot1 As Double, dblVlrTotCM As Double
        Dim strTipoClasse As String = ""
        Dim datLeitAnterior, datLeitAtual As Date

        Try

            strSQL = ""
            strSQL &= "SELECT "
            strSQL &= "       nf.dataleit, "
            strSQL &= "       nf.dataleitant, "
            strSQL &= "       nf.itensserv, "
            strSQL &= "       nf.codclas, "
            strSQL &= "       nf.zona, "
            strSQL &= "       nf.livro, "
            strSQL &= "       nf.conta, "
            strSQL &= "       nf.grupo, "
            strSQL &= "       nf.ta, "
            strSQL &= "       nf.mesano_ref, "
            strSQL &= "       nf.mesano, "
            strSQL &= "       nf.numnf "
            strSQL &= "  FROM " & classPrincipal.strBD_FatWin & ".nf "
            ' astrMesAno is rebuilt as its last four characters followed by its first two, so
            ' "03/2030" gives the number 203003, which is compared with mesano_ref.
            strSQL &= " WHERE nf.mesano_ref >= " & CLng(Right(astrMesAno, 4) & Left(astrMesAno, 2))
            Dim intTipoClasse As Integer
            ' A positive alngUnidIdFatwin replaces the zone/book/account match, and a positive
            ' alngConsIdFatwin narrows the match further by consumer. A zero value skips that
            ' filter.
            If alngUnidIdFatwin > 0 Then
                strSQL &= "   AND nf.unid_id  = " & alngUnidIdFatwin & " "
            Else
                strSQL &= "   AND nf.zona  = '" & EscaparSql(astrZona) & "' "
                strSQL &= "   AND nf.livro = '" & EscaparSql(astrLivro) & "' "
                strSQL &= "   AND nf.conta = '" & EscaparSql(astrConta) & "' "
            End If
            If alngConsIdFatwin > 0 Then
                strSQL &= "   AND nf.cons_id = " & alngConsIdFatwin & " "
            End If
            strSQL &= "   AND nf.grupo = '" & EscaparSql(astrGrupo) & "' "
            strSQL &= "   AND nf.flgmedfat = 'N' "
            strSQL &= "   AND nf.fatura_final = '0' "
            ' Ascending order with LIMIT 1 keeps only the earliest reference month, so the While
            ' loop below runs at most once.
            strSQL &= " ORDER BY `mesano_ref` ASC LIMIT 0, 1"

            If classMySQL.Consultar(strSQL, rs, True, True) = True Then
                With rs
                    If .State = ADODB.ObjectStateEnum.adStateOpen Then
                        If .RecordCount > 0 Then
                            While .EOF = False
                                strItensServ = Trim(IIf(IsDBNull(.Fields("itensserv").Value), "", .Fields("itensserv").Value))
                                ' A NULL ta or codclas falls back to a fixed default code, and
                                ' NULL reading dates fall back to classPrincipal.GetDataHoraMySQL.
                                ' The later tariff steps therefore always have values.
                                strTA = Trim(IIf(IsDBNull(.Fields("ta").Value), "01B100", .Fields("ta").Value))
                                strTipoClasse = Trim(IIf(IsDBNull(.Fields("codclas").Value), "9100", .Fields("codclas").Value))
                                datLeitAtual = IIf(IsDBNull(.Fields("dataleit").Value), classPrincipal.GetDataHoraMySQL, .Fields("dataleit").Value)
                                datLeitAnterior = IIf(IsDBNull(.Fields("dataleitant").Value), classPrincipal.GetDataHoraMySQL, .Fields("dataleitant").Value)

                                'Verifica se é residencial => Tipo do Grupo = B
                                If astrGrupo = "B" Then
                                    ' Group B takes one value. Other groups also take one value
                                    ' when characters 3–4 of ta are A4 or AS, and otherwise take
                                    ' two (dblVlrSimples1 and dblVlrSimples2). Each value comes
                                    ' from BuscaVlrItem given itensserv and an item code.
                                    dblVlrB = BuscaVlrItem(strItensServ, "030201009")
                                Else

                                    If Mid(strTA, 3, 2) = "A4" Or Mid(strTA, 3, 2) = "AS" Then
                                        dblVlrB = BuscaVlrItem(strItensServ, "0302010009")
                                    Else
                                        'Não é residencial => Tipo do Grupo = A
                                        dblVlrSimples1 = BuscaVlrItem(strItensServ, "0302010010")
                                        dblVlrSimples2 = BuscaVlrItem(strItensServ, "0302010011")
                                    End If
                                End If

                                .MoveNext()

                            End While
                        End If
                        .Close()
                    End If
                End With

                ' strTipoClasse is blank when no invoice was read or the stored class is blank,
                ' and then the result is 0.
                If Len(strTipoClasse) > 0 Then
                    dblVlrProp = 0
                    dblVlrTotCM = 0
                    dblVlrCondoMinMes = 0
                    dblTarifa = 0
                    ' dblVlrCondoMin starts as the quantity still to be priced and is used up tier
                    ' by tier below. dblVlrCondoMinMes stays 0 here, so each tier's capacity
                    ' equals its limitkwh.
                    dblVlrCondoMin = dblVlrB
                    dblVlrTot1 = 0
                    'Não querem mais ser cobrados pela base tarifária.
                    'Passo a usar a nova 09 com o uso do preço normal/cheio sem a aplicação de base tarifária
                    If astrGrupo = "B" Then
                        ' The first digit of the class picks the tariff prefix. Digits 0–3 share
                        ' one code, and 4, 5, 7 and 8 each have their own. Digit 6 splits on a
                        ' "64" prefix and its last digit, and 9 splits on a last digit of 2–6
                        ' versus any other. A non-numeric first character makes CInt throw, which
                        ' ends in the Catch.
                        intTipoClasse = CInt(Left(strTipoClasse, 1))
                        If intTipoClasse < 4 Then
                            'Geração de até 3 kw
                            strTarifa1 = "01B31012"
                        Else
                            If intTipoClasse = 4 Then
                                'É bicombustível)
                                strTarifa1 = "01B33012"
                            Else
                                If intTipoClasse = 5 Then
                                    'É lavanderia
                                    strTarifa1 = "01B20112"
                                Else
                                    'Grupo de Baixa renda
                                    If intTipoClasse = 6 Then
                                        'Dentro do limite de isenção
                                        If Left(strTipoClasse, 2) = "64" Then
                                            If CDbl(Right(strTipoClasse, 1)) = 2 Then

                                                strTarifa1 = "01B40212"
                                            Else
                                                'Acima do limite de isenção
                                                strTarifa1 = "01B40112"
                                            End If
                                        Else
                                            'Médio adicional
                                            strTarifa1 = "01B35012"
                                        End If
                                    Else
                                        If intTipoClasse = 7 Then
                                            'Escola
                                            strTarifa1 = "01B32012"
                                        Else
                                            If intTipoClasse = 8 Then
                                                'Terceira idade
                                                strTarifa1 = "01B34012"
                                            Else
                                                If intTipoClasse = 9 Then
                                                    'Entidade filantrópica
                                                    If Right(strTipoClasse, 1) = "2" Or Right(strTipoClasse, 1) = "3" Or Right(strTipoClasse, 1) = "4" Or Right(strTipoClasse, 1) = "5" Or Right(strTipoClasse, 1) = "6" Then
                                                        strTarifa1 = "01B10212"
                                                    Else
                                                        strTarifa1 = "01B10112"
                                                    End If
                                                Else
                                                    'Consumo hospital ( antigo 32 )
                                                    strTarifa1 = "01B10112"
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If

                        strSQL = ""
                        strSQL &= "SELECT `tarifa`.`num`, "
                        strSQL &= "       `tarifa`.`descri`, "
                        strSQL &= "       `tarifa`.`un`, "
                        strSQL &= "       `tarifa`.`limitkwh`, "
                        strSQL &= "       `tarifa`.`valor`, "
                        strSQL &= "       `tarifa`.`datanova`, "
                        strSQL &= "       `tarifa`.`flgcasc` "
                        strSQL &= "  FROM `" & classPrincipal.strBD_FatWin & "`.`tarifa` "
                        ' Matching only the first eight characters returns every tier row of that
                        ' tariff whose datanova is not the placeholder date and not after the
                        ' current reading.
                        strSQL &= " WHERE LEFT(`tarifa`.`num`, 8) = '" & strTarifa1 & "' "
                        strSQL &= "   AND STR_TO_DATE(`tarifa`.`datanova`,'%d/%m/%Y%') <> '1951-01-01' "
                        strSQL &= "   AND STR_TO_DATE(`tarifa`.`datanova`,'%d/%m/%Y%') <= '" & Format(datLeitAtual, "yyyy-MM-dd") & "' "
                        ' Rows come newest datanova first and then by num, so tiers of the latest
                        ' effective date are used before older ones.
                        strSQL &= " ORDER BY STR_TO_DATE(`datanova`,'%d/%m/%Y') DESC, `num` ASC "
                        If classMySQL.Consultar(strSQL, rs, True, True) = True Then
                            With rs
                                If .State = ADODB.ObjectStateEnum.adStateOpen Then
                                    If .RecordCount > 0 Then
                                        While .EOF = False
                                            ' Once the quantity is used up, the remaining rows are
                                            ' skipped. Example: quantity 150 with tier limits 100
                                            ' then 200. The first tier prices 100 and leaves 50;
                                            ' the second prices 50 and leaves 0. Each piece is
                                            ' truncated to cents before it is added.
                                            If dblVlrCondoMin > 0 Then
                                                strTarifa = Trim(IIf(IsDBNull(.Fields("num").Value), "0000000000", .Fields("num").Value))
                                                ' A NULL limitkwh gives zero capacity. Such a tier
                                                ' adds nothing and leaves the remaining quantity
                                                ' unchanged.
                                                dblTarifa = Convert.ToDouble(IIf(IsDBNull(.Fields("limitkwh").Value), 0, .Fields("limitkwh").Value))

                                                'Buscando o valor da tarifa normalizada e transformando o kw para KWH
                                                dblVlrProp1 = TarifaProporcional(datLeitAnterior, datLeitAtual, strTarifa) / 1000

                                                dblQtdCM = dblTarifa - dblVlrCondoMinMes
                                                If dblVlrCondoMin <= dblQtdCM Then
                                                    dblVlrConsulta = dblVlrCondoMin
                                                    dblVlrTot1 = Truncate(dblVlrCondoMin * dblVlrProp1, 2)
                                                    dblVlrCondoMin = 0
                                                Else
                                                    dblVlrConsulta = dblQtdCM
                                                    dblVlrTot1 = Truncate(dblQtdCM * dblVlrProp1, 2)
                                                    dblVlrCondoMin = dblVlrCondoMin - dblQtdCM
                                                End If
                                                dblVlrTotCM += dblVlrTot1
                                            End If

                                            .MoveNext()
                                        End While
                                    End If
                                    .Close()
                                End If
                            End With
                        End If
                    Else
                        ' Here the first four characters of ta must be 01A4 or 01AS. The tariff
                        ' code is those four characters plus a fixed suffix, and it prices only
                        ' dblVlrB.
                        If Left(strTA, 4) = "01A4" Or Left(strTA, 4) = "01AS" Then
                            strTarifa = Left(strTA, 4) & "011201"

                            'Buscando o valor da tarifa normalizada e transformando o kw para KWH
                            dblVlrProp1 = TarifaProporcional(datLeitAnterior, datLeitAtual, strTarifa) / 1000

                            dblVlrTot1 = Truncate(dblVlrB * dblVlrProp1, 2)
                            dblVlrTotCM += dblVlrTot1
                        Else

                            ' The current reading's month decides the period, with both bounds
                            ' inclusive. Example: with aintMesIniPerSeco 5 and aintMesFimPerSeco
                            ' 11, a July reading counts as seco and uses suffixes 011201/011202. A
                            ' January reading uses 011205/011206.
                            intMesAtual = Month(datLeitAtual)
                            blnPeriodoSeco = (intMesAtual >= aintMesIniPerSeco And intMesAtual <= aintMesFimPerSeco)

                            'Buscando o valor da tarifa normalizada e transformando o kw para KWH
                            strTarifa = Left(strTA, 4) & IIf(blnPeriodoSeco, "011201", "011205")
                            dblVlrProp1 = TarifaProporcional(datLeitAnterior, datLeitAtual, strTarifa) / 1000
                            dblVlrTot1 = Truncate(dblVlrSimples1 * dblVlrProp1, 2)
                            dblVlrTotCM += dblVlrTot1

                            strTarifa = Left(strTA, 4) & IIf(blnPeriodoSeco, "011202", "011206")
                            dblVlrProp1 = TarifaProporcional(datLeitAnterior, datLeitAtual, strTarifa) / 1000
                            dblVlrTot1 = Truncate(dblVlrSimples2 * dblVlrProp1, 2)
                            dblVlrTotCM += dblVlrTot1
                        End If

                    End If

                    ' Example: dblVlrTotCM 73.00, the default divisor 730 and alngTenKei 10 give
                    ' 73 / 730 * 10 = 1.00.
                    dblVlrProp = Arredondar(dblVlrTotCM / adblDivisor * alngTenKei, 2)
                Else
                    dblVlrProp = 0
                End If

                Return dblVlrProp
            Else
                Return 0
            End If

        Catch ex As Exception
            MsgBox(ex.Message, , classPrincipal.strTituloMensagem)
        End Try

    End Function

    ''' <summary>
    ''' Returns a tariff value blended across a tariff change that falls inside the reading period.
    ''' It reads the two latest rows of astrCodTarifa whose referencia is on or before the current
    ''' reading. The first row is taken as the current rate and the second as the previous one. Each
    ''' rate is weighted by the days it covered. Returns 0 when the query fails.
    ''' </summary>
    Public Function TarifaProporcional(ByVal adteLeitAnterior As Date, ByVal adteLeitAtual As Date, ByVal astrCodTarifa As String) As Double
        Dim dblTarifaAnterior As Double, dblTarifaVigente As Double, dblTarifaProporcional As Double
        Dim datTarifaVig, datTarifaVigAnterior, datLeitAnterior, datLeitAtual As Date
        Dim lngDiffTotDia, lngDiffDiaTarifaVig As Long

        Dim rs As New ADODB.Recordset
        Dim strSQL As String = ""


        strSQL &= "SELECT * "
        strSQL &= "  FROM `" & classPrincipal.strBD_FatWin & "`.`tarifa` "
        strSQL &= " WHERE `num` = '" & EscaparSql(astrCodTarifa) & "' "
        strSQL &= "   AND NOT ISNULL(`datanova`) "
        strSQL &= "   AND `referencia` <> '1951-01-01' "
        strSQL &= "   AND `referencia` <= '" & Format(adteLeitAtual, "yyyy-MM-dd") & "' "
        strSQL &= " ORDER BY `referencia` DESC LIMIT 0, 2 "

        If classMySQL.Consultar(strSQL, rs, True, True) = True Then
            With rs
                If .State = ADODB.ObjectStateEnum.adStateOpen Then
                    If .RecordCount > 0 Then
                        dblTarifaVigente = IIf(IsDBNull(.Fields("valor").Value), 0, .Fields("valor").Value)
                        ' The change date comes from datanova, not from the referencia column used
                        ' to filter and order the rows.
                        datTarifaVig = IIf(IsDBNull(.Fields("datanova").Value), "1951-01-01", .Fields("datanova").Value)
                        ' With a single row, the previous rate is read from the same row, so both
                        ' rates are equal and blending cannot change the value.
                        If .RecordCount = 2 Then
                            .MoveNext()
                        End If
                        dblTarifaAnterior = IIf(IsDBNull(.Fields("valor").Value), 0, .Fields("valor").Value)
                        datTarifaVigAnterior = IIf(IsDBNull(.Fields("datanova").Value), "1951-01-01", .Fields("datanova").Value)
                    End If
                    .Close()
                End If
            End With

            ' DateValue drops the time of the previous reading, while the current reading keeps
            ' its time.
            datLeitAnterior = DateValue(adteLeitAnterior)
            datLeitAtual = adteLeitAtual

            'Verifica referencia
            If (datLeitAtual > datTarifaVig) And (datLeitAnterior < datTarifaVig) Then

                'Total de dias
                lngDiffTotDia = DateDiff(DateInterval.Day, datTarifaVig, datLeitAtual)
                ' Both day counts are measured from the change date: days after it weight the
                ' current rate, and days before it weight the previous one. Example: previous
                ' reading on day 1, change on day 10, current reading on day 31, rates 0.80 and
                ' 0.60. The result is (0.80×21 + 0.60×9) / 30 = 0.74.
                lngDiffDiaTarifaVig = DateDiff(DateInterval.Day, datLeitAnterior, datTarifaVig)

            Else
                ' Without a change inside the period, the weights 1 and 0 return the current rate
                ' unchanged.
                lngDiffTotDia = 1
                lngDiffDiaTarifaVig = 0

            End If

            'Tarifa proporcional
            dblTarifaProporcional = (dblTarifaVigente * lngDiffTotDia + dblTarifaAnterior * lngDiffDiaTarifaVig) / (lngDiffTotDia + lngDiffDiaTarifaVig)
            ' Formatting with "#,##0.00" and parsing back rounds the result to two decimals, using
            ' the current culture's separators both ways.
            Return Convert.ToDouble(Format(dblTarifaProporcional, "#,##0.00"))
        Else
            Return 0
        End If

    End Function

    ''' <summary>
    ''' Cuts off, not rounds, to aintCasas decimal places: 12.349 with 2 places gives Int(1234.9) /
    ''' 100 = 12.34. Int rounds down, so negative values move away from zero: -1.2351 gives
    ''' Int(-123.51) / 100 = -1.24.
    ''' </summary>
    Private Function Truncate(ByVal adblValor As Double, Optional ByVal aintCasas As Integer = 0) As Double
        Dim dblFator As Double

        dblFator = 10 ^ aintCasas

        Truncate = Int(adblValor * dblFator) / dblFator
    End Function

    ''' <summary>
    ''' Uses the same invoice filter as GetDividaAtivaConsumidor but matches on unid_id instead of
    ''' cons_id. Returns -1 on query failure and 0 when nothing matches.
    ''' </summary>
    Public Function GetDividaAtivaUC(pUnid_ID As Double) As Double
        Dim rs As New ADODB.Recordset
        Dim strSQL As String = ""
        Dim dblRetorno As Double = 0

        'SQL padrão para dívida ativa
        strSQL = "SELECT `valortot` "
        strSQL &= "FROM `" & classPrincipal.strBD_FatWin & "`.`nf` "
        strSQL &= "WHERE unid_id=" & pUnid_ID
        strSQL &= " AND ((`flgst` = '' AND `datavenc` < '" & classPrincipal.BuscarDataAtual(2) & "') "
        strSQL &= "OR (`flgst` IN ('R', 'J') AND `datapag` <> '0000-00-00')) "
        If classMySQL.Consultar(strSQL, rs, False, True) = True Then
            If rs.RecordCount > 0 Then
                While rs.EOF = False
                    dblRetorno += rs.Fields("valortot").Value
                    rs.MoveNext()
                End While
            End If
        Else
            Return -1
        End If

        Return dblRetorno
    End Function

    ''' <summary>
    ''' Turns underscores into spaces, then capitalizes the first letter and every letter that
    ''' follows a space; all other letters keep their case. Example: "joao_da silva" becomes "Joao
    ''' Da Silva". A Nothing input throws inside the Try, so "" is returned.
    ''' </summary>
    Public Function FormataMaiusculasMinusculas(astrTexto As String) As String
        Dim intPosEspaco As Integer
        Dim strRetorno As String = ""

        intPosEspaco = 1
        Try
            'Removendo os eventuais "_" por " ", para não dar nome feio
            strRetorno = astrTexto.Replace("_", " ")

            'Preparando para tratar os nomes compostos
            strRetorno = Left(strRetorno.ToUpper, 1) & Mid(strRetorno, 2)

            'Procurando primeiro espaço após a primeira letra
            Do While intPosEspaco > 0
                ' The search restarts one past the space just found, so each space is handled
                ' once, and the loop ends when InStr returns 0.
                intPosEspaco = InStr(intPosEspaco, strRetorno, " ")
                If intPosEspaco > 0 Then
                    'Formatando nome com espaço
                    strRetorno = Left(strRetorno, intPosEspaco - 1) & Mid(strRetorno.ToUpper, intPosEspaco, 2) & Mid(strRetorno, intPosEspaco + 2)
                    intPosEspaco += 1
                End If
            Loop
        Catch ex As Exception
            'Continua o processamento
        End Try

        FormataMaiusculasMinusculas = strRetorno
    End Function

#Region "Taxa de Socio"

    ''' <summary>
    ''' Returns True only when all of these hold: the consumer has a numeric matricula above zero
    ''' and a data_cadastro within four months either side of classPrincipal.GetDataHoraMySQL's
    ''' date. There must also be no convenios_taxas_diversos row carrying the configured code. When
    ''' alngConsRegFatwin is positive, the convenios table of classPrincipal.strBD_FatWin must have
    ''' no agreement with that code either. A failed query or any exception returns False.
    ''' </summary>
    Public Function VerificaSeFoiGeradoCapitalSocial(alngIdConsumidor As Long, alngConsRegFatwin As Long) As Boolean
        Dim strCodigoFatwinCS As String
        Dim blnRetorno As Boolean = False

        'Verificar código fatwin
        strCodigoFatwinCS = classPrincipal.GetConfig("cooperativa.CapitalSocial.Geração.Fatwin.codigo", Nothing, "", "")

        Dim datDataAtual As Date = classPrincipal.GetDataHoraMySQL().Date

        'Verificar validade
        Dim rs As New ADODB.Recordset
        Dim strSQL As String = ""
        Try

            strSQL = "SELECT * "
            strSQL &= "  FROM `consumidor` "
            strSQL &= " WHERE `id` = " & alngIdConsumidor
            'Consumidores ativos com data de cadastro de 4 meses: entra no processo
            strSQL &= "   AND (`matricula`+0) > 0 " &
                " AND `data_cadastro` BETWEEN '" & Format(DateAdd(DateInterval.Month, -4, datDataAtual).Date, "yyyy-MM-dd") &
                "' AND '" & Format(DateAdd(DateInterval.Month, 4, datDataAtual).Date, "yyyy-MM-dd") & "' "
            'Não gerado no sistema
            strSQL &= "   AND NOT EXISTS(SELECT * FROM `convenios_taxas_diversos` c WHERE c.id_codigo = '" & EscaparSql(strCodigoFatwinCS) & "' AND c.id_consumidor = consumidor.id LIMIT 0, 1)"

            'Verificar geração fatwin
            If alngConsRegFatwin > 0 Then
                'Não gerado no Fatwin
                strSQL &= "   AND NOT EXISTS(SELECT * FROM " & classPrincipal.strBD_FatWin & ".`convenios` c WHERE c.convenio = '" & EscaparSql(strCodigoFatwinCS) & "' AND c.cons_id = consumidor.consreg_fatwin LIMIT 0, 1)"
            End If

            ' Each NOT EXISTS subquery removes the consumer row when a matching charge is already
            ' recorded, so the query then returns no row and the result is False.
            If classMySQL.Consultar(strSQL, rs, True, True) Then
                With rs
                    If .State = ADODB.ObjectStateEnum.adStateOpen Then
                        If .RecordCount > 0 Then
                            blnRetorno = True
                        Else
                            blnRetorno = False
                        End If
                        .Close()
                    End If
                End With
            End If

            rs = Nothing

            Return blnRetorno

        Catch ex As Exception
            rs = Nothing
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Inserts up to two charges for the unit into convenios_taxas_diversos, one for each
    ''' configured code. Amounts come from the PF settings when the unit's tipo is "F" and from the
    ''' PJ settings for any other value. Each insert happens only for an amount above zero. The
    ''' result is False if either insert fails and True otherwise, including when nothing was
    ''' inserted.
    ''' </summary>
    Public Function InserirTaxaSocio(id_uc As Double, protocolo As Double, sub_protocolo As Integer) As Boolean
        Dim strCodigoFatwinPF As String, strCodigoFatwinPJ As String
        Dim strReferencia As String
        Dim datFatDataInicio, datFatDataFim As Date
        Dim strNomeTaxaGeracao As String, strNomeTaxaDistribuicao As String
        Dim retorno As Boolean = True

        strCodigoFatwinPJ = classPrincipal.GetConfig("cooperativa.CapitalSocial.Geração.Fatwin.codigo", Nothing, "", "")
        strCodigoFatwinPF = classPrincipal.GetConfig("cooperativa.CapitalSocial.Distribuição.Fatwin.codigo", Nothing, "", "")

        strNomeTaxaDistribuicao = classPrincipal.GetValorCampoTabela("descri", classPrincipal.strBD_FatWin & ".codigos", "num='" & strCodigoFatwinPF & "'", "", True)
        strNomeTaxaGeracao = classPrincipal.GetValorCampoTabela("descri", classPrincipal.strBD_FatWin & ".codigos", "num='" & strCodigoFatwinPJ & "'", "", True)

        Dim strTipo As String = classPrincipal.GetValorCampoTabela("tipo", "uc", "id=" & id_uc, "", True)
        Dim dblVlrSocioDistribuicao As Double = 0
        Dim dblVlrSocioGeracao As Double = 0
        strReferencia = classPrincipal.GetValorCampoTabela("valorpar", classPrincipal.strBD_FatWin & ".config", "nomepar='MESANOFATURAMENTO'", "", True)
        ' MESANOFATURAMENTO is prefixed with "01/" and parsed with the current culture, so the
        ' stored value must form a parseable day/month/year date there.
        datFatDataInicio = Convert.ToDateTime("01" & "/" & strReferencia)
        datFatDataFim = datFatDataInicio.AddMonths(1).AddDays(-1)
        Dim sql As String = ""
        Dim comandoID As Integer

        'Distribuição se pessoa fisica
        If strTipo = "F" Then
            dblVlrSocioDistribuicao = classPrincipal.GetConfig("cooperativa.CapitalSocial.Distribuição.PF", Nothing, "", "")
            dblVlrSocioGeracao = classPrincipal.GetConfig("cooperativa.CapitalSocial.Geração.PF", Nothing, "", "")

        Else
            dblVlrSocioDistribuicao = classPrincipal.GetConfig("cooperativa.CapitalSocial.Distribuição.PJ", Nothing, "", "")
            dblVlrSocioGeracao = classPrincipal.GetConfig("cooperativa.CapitalSocial.Geração.PJ", Nothing, "", "")

        End If

        ' The charge period is the month after the billing reference. A reference month of 05
        ' gives a start on the 1st of month 06, an end on that month's last day, and referencia
        ' "06/" plus the year.
        datFatDataInicio = datFatDataInicio.AddMonths(1)
        datFatDataFim = datFatDataInicio.AddMonths(1).AddDays(-1)
        strReferencia = Format(datFatDataInicio, "MM/yyyy")

        If (dblVlrSocioDistribuicao > 0) Then
            'Nao inserir se valor for 0

            sql = "INSERT INTO `convenios_taxas_diversos` SET "
            ' id_consumidor is looked up from uc for each insert; the "NULL" default writes SQL
            ' NULL when the unit has no consumer.
            sql &= "`id_consumidor` = " & classPrincipal.GetValorCampoTabela("id_consumidor", "uc", "id = " & id_uc, "NULL", True) & ", "
            sql &= "`id_uc` = " & id_uc & ", "
            ' The code is inserted without quotes, so it must be numeric text.
            sql &= "`id_codigo` = " & strCodigoFatwinPF & ", "
            sql &= "`descricao` = '" & EscaparSql(strNomeTaxaDistribuicao) & "', "
            sql &= "`referencia` = '" & strReferencia & "', "
            sql &= "`valor` = " & classPrincipal.SetDoubleMySql(dblVlrSocioDistribuicao) & ", "
            sql &= "`data_inicio` = '" & Format(datFatDataInicio, "yyyy-MM-dd") & "', "
            sql &= "`data_termino` = '" & Format(datFatDataFim, "yyyy-MM-dd") & "', "
            sql &= "`id_usuario` = " & classPrincipal.usuario.id & ","
            sql &= "`data_hora_usuario` = '" & Format(classPrincipal.GetDataHoraMySQL(), "yyyy-MM-dd HH:mm:ss") & "',"
            sql &= "`id_class_comercial`='30.01',"
            sql &= "`protocolo`=" & classPrincipal.SetDoubleMySql(protocolo) & ","
            sql &= "`sub_protocolo`=" & classPrincipal.SetDoubleMySql(sub_protocolo)
            comandoID = 0
            If (Not classMySQL.Executar(sql, True, True, comandoID)) Then
                retorno = False
            End If

        End If
        If dblVlrSocioGeracao > 0 Then
            sql = "INSERT INTO `convenios_taxas_diversos` SET "
            sql &= "`id_consumidor` = " & classPrincipal.GetValorCampoTabela("id_consumidor", "uc", "id = " & id_uc, "NULL", True) & ", "
            sql &= "`id_uc` = " & id_uc & ", "
            sql &= "`id_codigo` = " & strCodigoFatwinPJ & ", "
            sql &= "`descricao` = '" & EscaparSql(strNomeTaxaGeracao) & "', "
            sql &= "`referencia` = '" & strReferencia & "', "
            sql &= "`valor` = " & classPrincipal.SetDoubleMySql(dblVlrSocioGeracao) & ", "
            sql &= "`data_inicio` = '" & Format(datFatDataInicio, "yyyy-MM-dd") & "', "
            sql &= "`data_termino` = '" & Format(datFatDataFim, "yyyy-MM-dd") & "', "
            sql &= "`id_usuario` = " & classPrincipal.usuario.id & ","
            sql &= "`data_hora_usuario` = '" & Format(classPrincipal.GetDataHoraMySQL(), "yyyy-MM-dd HH:mm:ss") & "',"
            sql &= "`id_class_comercial`='30.01',"
            sql &= "`protocolo`=" & classPrincipal.SetDoubleMySql(protocolo) & ","
            sql &= "`sub_protocolo`=" & classPrincipal.SetDoubleMySql(sub_protocolo)
            comandoID = 0

            If (Not classMySQL.Executar(sql, True, True, comandoID)) Then
                retorno = False
            End If
        End If

        Return retorno
    End Function

#End Region

    ''' <summary>
    ''' Writes one rel_medidores row from the arguments and returns classMySQL.Executar's result, or
    ''' False on any exception. The id arguments are concatenated without quotes, so they must be
    ''' numeric text. Text fields escape backslashes before quotes, in the same order as EscaparSql.
    ''' </summary>
    Public Function SalvarRelMedidores(pId As String, pId_sub As String, pId_medidor As String, pId_uc As String, pId_consumidor As String, pQuantidade As Integer, pTipo_fase As String, pTipo_medidor As String, pIdClassComercial As String, pDescrClassComercial As String, pTi As String, pData As Date) As Boolean
        Dim strSQL As String = ""
        Try

            strSQL = "INSERT INTO `rel_medidores` SET " &
                "  `id` = " & pId &
                ", `id_sub` = " & pId_sub &
                ", `id_medidor` = " & pId_medidor &
                ", `id_uc` = " & pId_uc &
                ", `id_consumidor` = " & pId_consumidor &
                ", `quantidade` = " & pQuantidade &
                ", `tipo_fase` = '" & pTipo_fase.Replace("\", "\\").Replace("'", "\'") &
                "', `tipo_medidor` = '" & pTipo_medidor.Replace("\", "\\").Replace("'", "\'") &
                "', `id_class_comercial` = '" & pIdClassComercial.Replace("\", "\\").Replace("'", "\'") &
                "', `descr_class_comercial` = '" & pDescrClassComercial.Replace("\", "\\").Replace("'", "\'") &
                "', `ti` = '" & pTi.Replace("\", "\\").Replace("'", "\'") &
                "', `data` = '" & Format(pData, "yyyy-MM-dd HH:mm:ss") &
                "', `id_usuario` = '" & classPrincipal.usuario.id &
                "', `data_hora_usuario` = '" & Format(classPrincipal.GetDataHoraMySQL(), "yyyy-MM-dd HH:mm:ss") & "' "

            Return classMySQL.Executar(strSQL, False, False, 0)

        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Has no declared return type, so it returns an Object holding whatever
    ''' classPrincipal.VerificaRegistroTabela returns. The filter matches orders with status
    ''' 'Incluída' for the unit. A non-blank astrCriterio is appended after AND as raw SQL.
    ''' </summary>
    Public Function ValidaOrdemServicoAberta(alngIdUc As Long, Optional astrCriterio As String = "")
        Return classPrincipal.VerificaRegistroTabela("id", "os", "`status` = 'Incluída' AND `id_uc` = " & alngIdUc & IIf(astrCriterio.Trim <> "", " AND " & astrCriterio, ""))
    End Function

    ''' <summary>
    ''' Drives a status-strip progress bar in two modes. Tipo 0 resets it to 0 with maximum
    ''' Registros and step 1. Any other Tipo advances one step and updates the optional percentage
    ''' and counter labels. A Tipo 0 call must come first so that Maximum and Step are set before
    ''' any step is taken.
    ''' </summary>
    Public Sub BarraProgresso(ByRef pgbBarraProgresso As ToolStripProgressBar,
                              Optional ByRef Percentural As ToolStripStatusLabel = Nothing,
                              Optional ByRef Informativo As ToolStripStatusLabel = Nothing,
                              Optional Tipo As Integer = 0, Optional Registros As Double = 0)

        'INICIO DO PROCEDIMENTO
        With pgbBarraProgresso
            .ProgressBar.Update()
            'Trabalhando com DOUBLE devido ao erro da rotina O.C.S.
            'Com tabela muito grandes (milhares de registros) e memória baixa causa
            'erro de OVER FLOW, devido ao manipulador Tipo INTEGER

            If Tipo = 0 Then
                .ProgressBar.Minimum = 0
                .ProgressBar.Value = .Minimum
                ' Registros is a Double assigned to an Integer property, so it is converted
                ' implicitly.
                .ProgressBar.Maximum = Registros
                .Step = 1
                .Style = ProgressBarStyle.Continuous
                If Not Percentural Is Nothing Then
                    Percentural.Text = "0%"
                    Percentural.Owner.Refresh()
                End If
            Else
                .ProgressBar.PerformStep()
                .ProgressBar.Update()
                If Not Percentural Is Nothing Then
                    ' Fix drops the fraction: value 37 of maximum 120 gives 3700 / 120 = 30.83,
                    ' which is shown as "30%".
                    Percentural.Text = Format(Fix((.ProgressBar.Value * 100) / .ProgressBar.Maximum), "###0") & "%"
                    Percentural.Owner.Refresh()
                End If
                If Not Informativo Is Nothing Then
                    ' Both numbers are zero-padded to the digit count of the maximum, so with
                    ' maximum 120 the value 37 shows as "037".
                    Informativo.Text = " Processando " & Format(.ProgressBar.Value, StrDup(Len(CStr(.ProgressBar.Maximum)), "0")) & " até " & Format(.ProgressBar.Maximum, StrDup(Len(CStr(.ProgressBar.Maximum)), "0"))
                    Informativo.Owner.Refresh()
                End If
                ' On the final step the parent's cursor is set back to the default arrow.
                If .ProgressBar.Value = .ProgressBar.Maximum Then
                    If Not .Owner.Parent Is Nothing Then
                        .Owner.Parent.Cursor = Cursors.Default
                    End If
                End If
            End If

            ' Refresh and Update force an immediate repaint, so the bar shows the new state before
            ' control returns to the caller's loop.
            .ProgressBar.Refresh()
            .Owner.Refresh()
            .ProgressBar.Update()
        End With
    End Sub

    ''' <summary>
    ''' Escapes a value for a MySQL quoted literal in either quote style and returns "" for Nothing.
    ''' Backslashes are doubled first so that the backslashes added before quotes are not doubled
    ''' again. For example, O'Brien becomes O\'Brien and a\b becomes a\\b.
    ''' </summary>
    Private Function EscaparSql(ByVal astrValor As String) As String
        If astrValor Is Nothing Then Return ""
        Return astrValor.Replace("\", "\\").Replace("'", "\'").Replace(Chr(34), "\" & Chr(34))
    End Function


End Module
