' Builds the printable item list of an invoice and prepares the temporary tables used when
' printing invoices, all through SQL sent to the database named by classPrincipal.strBD_FatWin.
' ArrumaItensImp reads the packed itensserv text of the matching invoice rows and cuts it into
' items with BuscaCodItem. BuscaCodItem leaves each item's code, value and reference in the module
' fields codserv, VlrCodServ and RefCodServ, and ArrumaItensImp adds a ListView row for each
' recognised code, with its description from codTodescri. VerificaCriaTempItemFatura fills
' temp_item_fatura through stored procedures only when no item exists yet, and AjustaOrdem numbers
' the print order of this machine's temp_fatura rows. Text placed between quotes in SQL goes
' through EscapaSql, and table names go through NomeTabelaSql.
Imports MelreLia.modImpressaoCTe
Imports GemBox.Spreadsheet
Imports GemBox.Spreadsheet.ExcelWorksheetCollection
Imports System.Drawing
Imports Modulos


Partial Module modImpressaoFatwin

    ''' <summary>
    ''' AjustaOrdem only reads and updates temp_fatura rows whose trimmed nomemaquina equals the
    ''' trimmed value held here, so this has to hold the machine's name before that call.
    ''' </summary>
    Public nomeMaquina As String

#Region "Declaração de Variaveis"

    'Variaveis para imprimir itens da nota.

    Public codserv As String
    ''' <summary>
    ''' codserv, VlrCodServ and RefCodServ are written by BuscaCodItem for one item at a time and
    ''' read right after by ArrumaItensImp, so each call overwrites the previous item. VlrCodServ
    ''' uses a dot as decimal mark, and RefCodServ is empty when the item has no reference.
    ''' </summary>
    Public VlrCodServ As String
    Public RefCodServ As String

    ''' <summary>
    ''' When this equals "S", ArrumaItensImp matches invoices by the numeric mesano_ref column
    ''' instead of the mesano text.
    ''' </summary>
    Private gstrEmpresa_Modelo2 As Object

#End Region

    ''' <summary>
    ''' Generates the items only when temp_item_fatura holds none for this invoice number and month,
    ''' so repeated calls do not generate them twice. Type "nf" runs criaitensfatura, and every
    ''' other type runs criaitensfaturatrans.
    ''' </summary>
    Private Sub VerificaCriaTempItemFatura(ByVal adblNumNf As Double, ByVal astrMesAno As String, ByVal astrTipoNf As String)
        'verifica se a tabela temp_item_fatura existe com itens da nota.
        'caso nao exista ele cria a tabela.

#Region "Declaração de Variaveis"

        Dim lstrSQL As String = ""
        Dim rs As New ADODB.Recordset

#End Region

        lstrSQL &= "SELECT * "
        lstrSQL &= "  FROM " & classPrincipal.strBD_FatWin & ".`temp_item_fatura` "
        lstrSQL &= " WHERE `temp_item_fatura`.`numnf`  = " & adblNumNf
        lstrSQL &= "   AND `temp_item_fatura`.`mesano` = '" & EscapaSql(astrMesAno) & "' "
        ' At most one row is fetched, since only whether any row exists matters.
        lstrSQL &= " LIMIT 0, 1"

        classMySQL.Consultar(lstrSQL, rs, True, True)
        With rs
            If .RecordCount = 0 Then
                If astrTipoNf = "nf" Then
                    'cria os itens da fatura
                    lstrSQL = "CALL " & classPrincipal.strBD_FatWin & ".criaitensfatura(" & adblNumNf & ",'" & EscapaSql(astrMesAno) & "')"
                Else
                    'cria os itens da fatura
                    lstrSQL = "CALL " & classPrincipal.strBD_FatWin & ".criaitensfaturatrans(" & adblNumNf & ",'" & EscapaSql(astrMesAno) & "')"
                End If

                classMySQL.Executar(lstrSQL, True, True, 0)
            End If

            .Close()
        End With

    End Sub

    ''' <summary>
    ''' Returns valorpar of the config row whose nomepar equals par. It returns "-1" when the query
    ''' fails or when zero or several rows match, and a null valorpar becomes an empty string
    ''' through ToString.
    ''' </summary>
    Function LeConfig(ByVal par As String) As String
        'pega o valor de um parametro da configuracao

#Region "Declaração de Variaveis"

        Dim lstrsql As String = ""
        Dim rs As New ADODB.Recordset

#End Region

        lstrsql = "SELECT `valorpar` "
        lstrsql &= "FROM " & classPrincipal.strBD_FatWin & ".`config` "
        lstrsql &= "WHERE `nomepar` = '" & EscapaSql(par) & "' "
        If classMySQL.Consultar(lstrsql, rs, True, True) Then
            If rs.RecordCount = 1 Then
                LeConfig = rs.Fields("valorpar").Value.ToString
            Else
                LeConfig = "-1"
            End If
        Else
            LeConfig = "-1"
        End If
        ' The recordset is closed only when it is open, since a failed query may leave it closed.
        If rs.State = ADODB.ObjectStateEnum.adStateOpen Then rs.Close()

    End Function

    ''' <summary>
    ''' For each matching invoice row whose itensimp is empty, unpacks itensserv into amfgAux and
    ''' then writes itensimp, so the row is not unpacked again. With aintTipo = 1 the query itself
    ''' keeps only rows whose itensimp is null or empty; any other value fetches every matching row.
    ''' </summary>
    Public Sub ArrumaItensImp(ByVal adblNumNf As Double, ByVal astrMesAno As String, ByVal astrTipoNf As String, ByVal aintTipo As Integer, ByVal amfgAux As System.Windows.Forms.ListView)
        'coloca todos os itens que estiverem nos serviços na parte de itens de impressão

#Region "Declaração de Variaveis"

        Dim lstrSQL As String = ""
        Dim rs As New ADODB.Recordset
        Dim lintCont As Long
        Dim lstrItensImp As String
        Dim lstrItensServ As String

#End Region

        lstrSQL = ""
        lstrSQL &= "SELECT `fatura`.`numnf`, `fatura`.`mesano`, `fatura`.`itensserv`, `fatura`.`itensimp` "
        If gstrEmpresa_Modelo2 = "S" Then
            lstrSQL &= ",`fatura`.`mesano_ref` "
        End If
        lstrSQL &= "  FROM " & classPrincipal.strBD_FatWin & "." & NomeTabelaSql(astrTipoNf) & " as `fatura` "
        lstrSQL &= " WHERE `fatura`.`numnf`  = " & adblNumNf & " "
        If gstrEmpresa_Modelo2 = "S" Then
            ' mesano_ref is compared with the last four characters of astrMesAno followed by the
            ' first two, read as a number, so a month text of the form MMYYYY or MM/YYYY becomes
            ' YYYYMM.
            lstrSQL &= "   AND `fatura`.`mesano_ref` = " & CLng(Right(astrMesAno, 4) & Left(astrMesAno, 2)) & " "
        Else
            lstrSQL &= "   AND `fatura`.`mesano` = '" & EscapaSql(astrMesAno) & "' "
        End If
        If aintTipo = 1 Then
            lstrSQL &= "   AND (`fatura`.`itensimp` is null or `fatura`.`itensimp` ='') "
        End If

        classMySQL.Consultar(lstrSQL, rs, True, True)
        If rs.RecordCount > 0 Then
            ' The list items are cleared once, so after the loop it holds the items of every row.
            amfgAux.Items.Clear()
            While Not rs.EOF

                lstrItensServ = Trim(IIf(IsDBNull(rs.Fields("itensserv").Value), "", rs.Fields("itensserv").Value))
                lstrItensImp = Trim(IIf(IsDBNull(rs.Fields("itensimp").Value), "", rs.Fields("itensimp").Value))

                If lstrItensImp = "" Then
                    With amfgAux
                        ' itensserv is a run of items shaped code?value$reference;, where the
                        ' $reference part is optional. The loop stops as soon as no "?" is left
                        ' from the current position, so trailing text without one is ignored.
                        For lintCont = 1 To Len(lstrItensServ)
                            If InStr(CInt(lintCont), lstrItensServ, "?", CompareMethod.Binary) = 0 Then Exit For
                            ' Fills codserv, VlrCodServ and RefCodServ for the item that starts at
                            ' lintCont.
                            BuscaCodItem(lintCont, lstrItensServ)

                            'montar grid.
                            If Mid(codserv, 1, 9) = "030202009" Then
                                'taxa de serviço
                                amfgAux.Items.Add("01 - " & codserv)
                                ' Each recognised code prefix adds one row. Its first column is a
                                ' fixed two-digit position label, from 01 to 11, followed by the
                                ' code; then come the description, the reference and the value.
                                ' The prefixes do not overlap, so an item gives at most one row,
                                ' and an item whose code matches none of them adds nothing.
                                amfgAux.Items(amfgAux.Items.Count - 1).SubItems.Add(codTodescri(codserv))
                                amfgAux.Items(amfgAux.Items.Count - 1).SubItems.Add(RefCodServ)
                                ' VlrCodServ carries a dot, so it is turned back to a comma before
                                ' Format converts the text to a number with the "Standard"
                                ' pattern, which adds thousands separators and two decimals.
                                amfgAux.Items(amfgAux.Items.Count - 1).SubItems.Add(Format((Replace(VlrCodServ, ".", ",")), "Standard"))
                            End If

                            If Mid(codserv, 1, 10) = "0302020012" Then
                                'TARIFA DE LATAPAS
                                amfgAux.Items.Add("02 - " & codserv)
                                amfgAux.Items(amfgAux.Items.Count - 1).SubItems.Add(codTodescri(codserv))
                                amfgAux.Items(amfgAux.Items.Count - 1).SubItems.Add(RefCodServ)
                                amfgAux.Items(amfgAux.Items.Count - 1).SubItems.Add(Format((Replace(VlrCodServ, ".", ",")), "Standard"))
                            End If

                            If Mid(codserv, 1, 10) = "0302020029" Then
                                'TAXA DE ANALISE DE CADASTRO
                                amfgAux.Items.Add("03 - " & codserv)
                                amfgAux.Items(amfgAux.Items.Count - 1).SubItems.Add(codTodescri(codserv))
                                amfgAux.Items(amfgAux.Items.Count - 1).SubItems.Add(RefCodServ)
                                amfgAux.Items(amfgAux.Items.Count - 1).SubItems.Add(Format((Replace(VlrCodServ, ".", ",")), "Standard"))
                            End If

                            If Mid(codserv, 1, 10) = "0302020030" Then
                                'tarifa de validação
                                amfgAux.Items.Add("04 - " & codserv)
                                amfgAux.Items(amfgAux.Items.Count - 1).SubItems.Add(codTodescri(codserv))
                                amfgAux.Items(amfgAux.Items.Count - 1).SubItems.Add(RefCodServ)
                                amfgAux.Items(amfgAux.Items.Count - 1).SubItems.Add(Format((Replace(VlrCodServ, ".", ",")), "Standard"))
                            End If

                            If Mid(codserv, 1, 10) = "0302030014" Then
                                'GRIS
                                amfgAux.Items.Add("05 - " & codserv)
                                amfgAux.Items(amfgAux.Items.Count - 1).SubItems.Add(codTodescri(codserv))
                                amfgAux.Items(amfgAux.Items.Count - 1).SubItems.Add(RefCodServ)
                                amfgAux.Items(amfgAux.Items.Count - 1).SubItems.Add(Format((Replace(VlrCodServ, ".", ",")), "Standard"))
                            End If

                            If Mid(codserv, 1, 4) = "9030" Then
                                'FRETE PACO
                                amfgAux.Items.Add("06 - " & codserv)
                                amfgAux.Items(amfgAux.Items.Count - 1).SubItems.Add(codTodescri(codserv))
                                amfgAux.Items(amfgAux.Items.Count - 1).SubItems.Add(RefCodServ)
                                amfgAux.Items(amfgAux.Items.Count - 1).SubItems.Add(Format((Replace(VlrCodServ, ".", ",")), "Standard"))
                            End If

                            If Mid(codserv, 1, 4) = "9040" Then
                                'FRETE VALORES
                                amfgAux.Items.Add("07 - " & codserv)
                                amfgAux.Items(amfgAux.Items.Count - 1).SubItems.Add(codTodescri(codserv))
                                amfgAux.Items(amfgAux.Items.Count - 1).SubItems.Add(RefCodServ)
                                amfgAux.Items(amfgAux.Items.Count - 1).SubItems.Add(Format((Replace(VlrCodServ, ".", ",")), "Standard"))
                            End If

                            If Mid(codserv, 1, 4) = "9070" Then
                                'TARIFA PONTO A PONTO
                                amfgAux.Items.Add("08 - " & codserv)
                                amfgAux.Items(amfgAux.Items.Count - 1).SubItems.Add(codTodescri(codserv))
                                amfgAux.Items(amfgAux.Items.Count - 1).SubItems.Add(RefCodServ)
                                amfgAux.Items(amfgAux.Items.Count - 1).SubItems.Add(Format((Replace(VlrCodServ, ".", ",")), "Standard"))
                            End If

                            If Mid(codserv, 1, 4) = "9080" Then
                                'TARIFA NOTURNA
                                amfgAux.Items.Add("09 - " & codserv)
                                amfgAux.Items(amfgAux.Items.Count - 1).SubItems.Add(codTodescri(codserv))
                                amfgAux.Items(amfgAux.Items.Count - 1).SubItems.Add(RefCodServ)
                                amfgAux.Items(amfgAux.Items.Count - 1).SubItems.Add(Format((Replace(VlrCodServ, ".", ",")), "Standard"))
                            End If

                            If Mid(codserv, 1, 10) = "0301000003" Then
                                'reentrega
                                amfgAux.Items.Add("10 - " & codserv)
                                amfgAux.Items(amfgAux.Items.Count - 1).SubItems.Add(codTodescri(codserv))
                                amfgAux.Items(amfgAux.Items.Count - 1).SubItems.Add(RefCodServ)
                                amfgAux.Items(amfgAux.Items.Count - 1).SubItems.Add(Format((Replace(VlrCodServ, ".", ",")), "Standard"))
                            End If

                            If Mid(codserv, 1, 10) = "0302070005" Then
                                'entrada no deposito
                                amfgAux.Items.Add("11 - " & codserv)
                                amfgAux.Items(amfgAux.Items.Count - 1).SubItems.Add(codTodescri(codserv))
                                amfgAux.Items(amfgAux.Items.Count - 1).SubItems.Add(RefCodServ)
                                amfgAux.Items(amfgAux.Items.Count - 1).SubItems.Add(Format((Replace(VlrCodServ, ".", ",")), "Standard"))
                            End If

                            ' Moves lintCont onto the ";" that closes this item, and Next then
                            ' adds 1, so the following pass starts on the next code. With
                            ' "AB?1;CD?2;", the first item ends at 5 and the next one starts at 6.
                            lintCont = InStr(InStr(CInt(lintCont), lstrItensServ, "?", CompareMethod.Binary), lstrItensServ, ";", CompareMethod.Binary)
                            ' A missing closing ";" ends the parsing.
                            If lintCont = 0 Then Exit For
                        Next
                    End With

                    lstrSQL = ""
                    lstrSQL &= "UPDATE " & classPrincipal.strBD_FatWin & "." & NomeTabelaSql(astrTipoNf) & " "
                    ' Writes a non-empty itensimp for this invoice, so later calls skip it at the
                    ' empty check and, with aintTipo = 1, in the query.
                    lstrSQL &= "   SET itensImp = " & Chr(34) & "teste" & Chr(34)
                    lstrSQL &= " WHERE numnf = " & adblNumNf & " "
                    If gstrEmpresa_Modelo2 = "S" Then
                        lstrSQL &= "   AND mesano_ref = " & CLng(Right(astrMesAno, 4) & Left(astrMesAno, 2)) & " "
                    Else
                        lstrSQL &= "   AND mesano = " & Chr(34) & EscapaSql(astrMesAno) & Chr(34) & " "
                    End If

                    classMySQL.Executar(lstrSQL, True, True, 0)
                End If

                rs.MoveNext()
            End While
        End If

        If rs.State = ADODB.ObjectStateEnum.adStateOpen Then rs.Close()
    End Sub

    ''' <summary>
    ''' Parses the item that starts at position i. The code runs from i to the first "?" at or after
    ''' i, and the value runs from after that "?" to the next "$" or ";", whichever comes first. The
    ''' reference lies between "$" and ";" when the "$" comes before the ";". With "AB?12,5$R1;" and
    ''' i = 1, "?" is at 3, "$" at 8 and ";" at 11, so codserv = "AB", VlrCodServ = "12.5" and
    ''' RefCodServ = "R1".
    ''' </summary>
    Public Sub BuscaCodItem(ByVal i As Integer, ByVal itemNF As String)
        'serve para buscar o codigo e o valor do item da nota.

        'Inicializar Variaveis
        RefCodServ = ""

#Region "declaração de variaveis"

        Dim x As Long
        Dim xAux As Long

        Dim xFim As Integer
        Dim xIni As Long
        Dim xTam As Long
        Dim xTamVal As Long
        Dim xTamMv As Long

#End Region

        'item 1 - monta um codigo.               - 34 posições.
        'item 2 - vlr do item 1.                 - 15 posições.
        'item 3 - monta um codigo.               - 34 posições.
        'item 4 - vlr do item  3.                - 15 posições.

        xFim = InStr(i, itemNF, "?", CompareMethod.Binary)
        xAux = InStr(xFim, itemNF, ";", CompareMethod.Binary)
        xIni = InStr(xFim, itemNF, "$", CompareMethod.Binary)

        ' A "$" found after the ";" belongs to a later item, so the reference is taken only when
        ' the "$" lies inside this item.
        If xAux > xIni And xIni > 0 Then
            'pega o caracter que marca o inicio da referencia.
            RefCodServ = Mid(itemNF, xIni + 1, xAux - xIni - 1)
        End If

        xTam = xFim - i
        xTamVal = xAux - xFim - 1
        xTamMv = xIni - xFim - 1
        ' With no "$" at all, xIni is 0 and xTamMv goes negative, so the span up to ";" is used.
        ' Otherwise the smaller span wins, which also covers a "$" that lies in a later item.
        If xTamMv <= 0 Then
            xTamMv = xTamVal
        End If

        codserv = Mid(itemNF, i, xTam)
        VlrCodServ = Mid(itemNF, xFim + 1, IIf(xTamVal <= xTamMv, xTamVal, xTamMv))
        ' Commas become dots in the stored value.
        VlrCodServ = Replace(VlrCodServ, ",", ".", , , CompareMethod.Binary)

        x = xAux
    End Sub

    ''' <summary>
    ''' Looks up the description of a code in codigos. It returns the code itself when no row
    ''' matches or the description is null, and it uses the first row when several match.
    ''' </summary>
    Public Function codTodescri(ByVal astrCod As String) As String
        'função que pega a descrição do codigo.

#Region "Declaração de Variaveis"

        Dim rs As New ADODB.Recordset
        Dim strsql As String

#End Region

        strsql = "SELECT descri FROM " & classPrincipal.strBD_FatWin & ".codigos WHERE num='" & EscapaSql(astrCod) & "'"

        classMySQL.Consultar(strsql, rs, True, True)
        With rs
            If .RecordCount > 0 Then
                codTodescri = IIf(IsDBNull(.Fields("descri").Value), astrCod, (.Fields("descri").Value))
            Else
                codTodescri = astrCod
            End If

            .Close()
        End With
        rs = Nothing

    End Function

    ''' <summary>
    ''' Takes this machine's temp_fatura rows in order of banco_fatur, then the first and then the
    ''' last four characters of rota. It gives the first half odd ordimp values and the second half
    ''' even values starting at 2. With 5 rows, intCont is 2 and lintAux is 3, so rows 1 to 5 get 1,
    ''' 3, 2, 4 and 6. Sorting by ordimp then interleaves them as rows 1, 3, 2, 4, 5.
    ''' </summary>
    Private Sub AjustaOrdem()
        'função para ajustar ordem de impressão de fatura, de forma que notas impressas no no PC ou na impressora térmica,
        'fiquem "sanfonadas" quando enviada apenas um banco.

        Dim rs As New ADODB.Recordset
        Dim lintReg As Integer 'qtd de registros.
        Dim i As Integer 'contador.
        Dim intOrdem As Integer 'valor a ser informado no banco.
        Dim intOrdem2 As Integer 'valor a ser informado no banco.
        Dim intCont As Integer
        Dim lintAux As Integer
        Dim lstr As String

        lstr = "SELECT * FROM " & classPrincipal.strBD_FatWin & ".temp_fatura WHERE TRIM(nomemaquina) = """ & EscapaSql(Trim(nomeMaquina)) & """ ORDER BY banco_fatur, LEFT(rota,4) ASC, RIGHT(rota,4) ASC"
        classMySQL.Consultar(lstr, rs, True, True)
        If rs.RecordCount > 0 Then
            lintReg = rs.RecordCount
            i = 1
            ' Fix truncates, so with an odd count the second half is the larger one. With a single
            ' row, lintAux is 1 and that row gets ordimp 2.
            intCont = Fix(lintReg / 2)
            lintAux = intCont + 1
            intOrdem = i
            intOrdem2 = i
            Do While Not rs.EOF
                If i = lintAux Then intOrdem = 2

                ' Each row is identified by numnf, mesano and the machine name, the same filter
                ' used by the query.
                lstr = "UPDATE " & classPrincipal.strBD_FatWin & ".temp_fatura SET " & _
                        "  ordimp = " & CStr(intOrdem) & _
                        " WHERE numnf = " & rs.Fields.Item("numnf").Value & " " & _
                        " AND mesano =  '" & EscapaSql(rs.Fields.Item("mesano").Value & "") & "'" & _
                        " AND TRIM(nomemaquina) = """ & EscapaSql(Trim(nomeMaquina)) & """"
                classMySQL.Executar(lstr, True, True, 0)

                i = i + 1
                intOrdem = intOrdem + 2
                rs.MoveNext()
            Loop
        End If
        If rs.State = ADODB.ObjectStateEnum.adStateOpen Then rs.Close()
        rs = Nothing
    End Sub

    ''' <summary>
    ''' Doubles backslashes first and then puts a backslash before single and double quotes. The
    ''' backslash step must come first, or the backslashes it adds would be doubled as well. For
    ''' example, a'b"c becomes a\'b\"c.
    ''' </summary>
    Private Function EscapaSql(ByVal valor As String) As String
        'protege o texto que vai entre aspas no comando SQL.
        Return Replace(Replace(Replace(valor, "\", "\\"), "'", "\'"), """", "\""")
    End Function

    ''' <summary>
    ''' Doubles any backtick inside the name, so t`x becomes `t``x`.
    ''' </summary>
    Private Function NomeTabelaSql(ByVal nome As String) As String
        'coloca o nome da tabela entre crases no comando SQL.
        Return "`" & Replace(nome, "`", "``") & "`"
    End Function

End Module
