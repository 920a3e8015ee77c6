' Builds one month's billing indicators for the municipality picked in cmbMunicipio and writes
' them into a column of the dgwTabelaColunas grid. ProcessaFaturamento reads every nf row of that
' month and zone from the FatWin database. It classifies each row by group, phase, service-item
' values, region and classification code, keeping running totals in locals. For each row it calls
' BuscaRegiaoUnidadeConsumidora, which runs its own query on the uc table, so each invoice costs
' one extra query. Progress goes to txtAte and txtDe during the loop, and the totals reach the
' grid only after the loop, matched by each grid row's Nome.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Imports Modulos


Partial Public Class frmGeraIndicadoresGerenciais
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' astrMesAno must carry the month in its first two characters and the year in its last four.
    ''' The grid must already have a column named exactly astrMesAno, because both the query filter
    ''' and the final writes are built from it. Totals start at zero on each call, so running again
    ''' for the same month overwrites that column instead of adding to it.
    ''' </summary>
    Private Sub ProcessaFaturamento( _
                                ByVal astrMesAno As String)

        ' Counts rows already processed; txtDe shows it against the total shown in txtAte.
        Dim llngContador As Double = 0

        Dim lstrGrupo As String = ""
        Dim llngUnidIdFatwin As Int64 = 0
        Dim lintItensServico As Integer = 0
        Dim ldblValor300100 As Double = 0
        Dim ldblValor300109 As Double = 0
        Dim ldblValor1302990039 As Double = 0
        Dim ldblValor1302990040 As Double = 0
        Dim lstrItensServico As String = ""
        Dim lstrFase As String = ""
        Dim lstrClassificacao As String = ""
        Dim lblnPontoConsumoValido As Boolean = False

        Dim ldblTotalNfEmitidas As Double = 0
        Dim dblTotalContextoClientesMetas As Double = 0
        Dim dblDispJur As Double = 0
        Dim dblTotalClienteLiberados As Double = 0
        Dim ldblTotalNFeCdClienteLivre As Double = 0
        Dim ldblTotalNFeAreaUrbana As Double = 0
        Dim ldblTotalNFeAreaRural As Double = 0
        Dim intTotalNumitensServico As Integer = 0
        Dim intTotalNIMPContextoClienteModalidadeTarifaria As Integer = 0
        Dim intTotalNCLPAcimaLimiteContextoClienteLiberados As Integer = 0
        Dim dblTotalClienteTotal As Double = 0
        Dim intTotalNCdSRegiaoLivreUrbanoFP As Integer = 0
        Dim intTotalNCdSRegiaoLivreUrbanoPontaMedia As Integer = 0
        Dim intTotalNCdSRegiaoLivreUrbanoPontaPonta As Integer = 0
        Dim lintConsumoContratoNaoMivivex As Integer = 0
        Dim lintConsumoContratoMivivex As Integer = 0
        Dim intTotalNRegFatContextoClientesLiberados As Integer = 0
        Dim lintUnidIdMivivex As Integer = 0

        Dim ldblTotalNCRuralContextoClientesLiberados As Double = 0
        Dim ldblTotalNCResidencialContextoClienteLiberados As Double = 0
        Dim ldblTotalNCINContextoClienteLiberado As Double = 0
        Dim ldblTotalNCSPContextoClienteLiberado As Double = 0
        Dim ldblTotalNCCPContextoClienteLiberado As Double = 0
        Dim ldblTotalNCARCNTrocaCarga As Double = 0
        Dim ldblTotalNCCOContextoClienteLiberado As Double = 0
        Dim ldblTotalNCCPContextoCliLib As Double = 0

        Dim lstrMunicipio As String

        ' Zone codes are compared as three-digit text, so a combo value of 7 becomes "007" before
        ' it goes into the filter.
        lstrMunicipio = Format(classPrincipal.GetValorComboBoxDDS(cmbMunicipio, 0), "000")
        Dim strSql As String = ""
        Dim rs As ADODB.Recordset
        rs = New ADODB.Recordset

        strSql = "SELECT * "
        strSql = strSql & "  FROM " & classPrincipal.strBD_FatWin & ".nf "
        ' The key is the year followed by the month: the last four characters of astrMesAno, then
        ' its first two, converted to a number to compare with anomes_fat. If those characters are
        ' not digits, CLng raises an error.
        strSql = strSql & " WHERE `anomes_fat` = " & CLng(Microsoft.VisualBasic.Right(astrMesAno, 4) & Microsoft.VisualBasic.Left(astrMesAno, 2)) & " "
        ' Backslashes are doubled first and then single quotes, so that a quote or backslash in
        ' the zone text stays inside the quoted MySQL literal.
        strSql = strSql & "   AND `zona` = '" & Replace(Replace(lstrMunicipio, "\", "\\"), "'", "''") & "' "

        ' Counting happens only when the query succeeds, the recordset is open and it has rows.
        ' Otherwise every total stays zero, and the listed grid codes still receive those zeros
        ' below.
        If classMySQL.Consultar(strSql, rs, True, True) = True Then
            With rs
                If .State = ADODB.ObjectStateEnum.adStateOpen Then
                    If .RecordCount > 0 Then
                        ' RecordCount is read before the loop, so it must be known up front; it
                        ' fills the progress total and three indicators at once.
                        txtAte.Text = .RecordCount
                        Application.DoEvents()
                        ' These three totals all equal the number of invoices returned; nothing
                        ' inside the loop changes them.
                        ldblTotalNfEmitidas = .RecordCount
                        ldblTotalNFeCdClienteLivre = .RecordCount
                        intTotalNumitensServico = .RecordCount
                        While Not .EOF

                            ' Reset for each invoice, so a valid result from the previous row
                            ' cannot carry over when the phase check below leaves it unset.
                            lblnPontoConsumoValido = False


                            ' A missing phase is treated as "T", which has the tightest limit
                            ' below (10). A missing item list becomes empty text before the item
                            ' lookups.
                            lstrFase = IIf(IsDBNull(.Fields("fase").Value), "T", .Fields("fase").Value)
                            lstrItensServico = IIf(IsDBNull(.Fields("itensserv").Value), "", .Fields("itensserv").Value)


                            ' Each service item is looked up by its code in the row's itensserv
                            ' text; the 90410000 result is only ever compared with 1.
                            lintItensServico = BuscaValorItem(lstrItensServico, "90410000")
                            ldblValor1302990039 = BuscaValorItem(lstrItensServico, "0302990039")
                            ldblValor1302990040 = BuscaValorItem(lstrItensServico, "0302990040")

                            ' These two values drive the phase check: the 030201008 value must not
                            ' exceed the 030201009 value, and the 030201009 value must stay within
                            ' the phase limit.
                            ldblValor300100 = BuscaValorItem(lstrItensServico, "030201008")
                            ldblValor300109 = BuscaValorItem(lstrItensServico, "030201009")

                            ' Defaults for missing columns are unit 0, group "B" and
                            ' classification "0000"; the last reads as 0 and so lands in the first
                            ' classification case.
                            llngUnidIdFatwin = IIf(IsDBNull(.Fields("unid_id").Value), 0, .Fields("unid_id").Value)
                            lstrGrupo = IIf(IsDBNull(.Fields("grupo").Value), "B", .Fields("grupo").Value)
                            lstrClassificacao = IIf(IsDBNull(.Fields("codclas").Value), "0000", .Fields("codclas").Value)

                            ' Only group B invoices feed the item-based totals and the phase
                            ' check. Every invoice, whatever its group, still goes through the
                            ' region and classification counts below.
                            If lstrGrupo = "B" Then


                                ' Each group B invoice whose 90410000 value equals 1 raises two
                                ' totals by one, later written as NIMP and NFESLIA.
                                If lintItensServico = 1 Then
                                    dblTotalClienteTotal = dblTotalClienteTotal + 1
                                    intTotalNCLPAcimaLimiteContextoClienteLiberados = intTotalNCLPAcimaLimiteContextoClienteLiberados + 1
                                End If

                                ' Limits by phase are "M" 30, "B" 50 and "T" 10; any other phase
                                ' is never valid. Example: phase "M" with 12 for 030201008 and 25
                                ' for 030201009 passes, since 12 <= 25 and 25 <= 30. With 31 for
                                ' 030201009 it fails.
                                Select Case lstrFase
                                    Case Is = "M"
                                        If ldblValor300100 <= ldblValor300109 And ldblValor300109 <= 30 Then
                                            lblnPontoConsumoValido = True
                                        End If
                                    Case Is = "B"
                                        If (ldblValor300100 <= ldblValor300109) And (ldblValor300109 <= 50) Then
                                            lblnPontoConsumoValido = True
                                        End If
                                    Case Is = "T"
                                        If (ldblValor300100 <= ldblValor300109) And (ldblValor300109 <= 10) Then
                                            lblnPontoConsumoValido = True
                                        End If
                                    Case Else
                                        lblnPontoConsumoValido = False
                                End Select

                                ' A valid invoice lands in exactly one of these two totals:
                                ' NFECDCL when the 0302990039 and 0302990040 values differ,
                                ' NFECDSL when they are equal.
                                If (ldblValor1302990039 <> ldblValor1302990040) And lblnPontoConsumoValido Then
                                    dblDispJur = dblDispJur + 1
                                End If
                                If (ldblValor1302990039 = ldblValor1302990040) And lblnPontoConsumoValido Then
                                    dblTotalClienteLiberados = dblTotalClienteLiberados + 1
                                End If

                            End If

                            ' Region comes from the uc row of this unit and group. "U" counts as
                            ' urban and any other value as rural; a missing row or a null region
                            ' yields "U".
                            If BuscaRegiaoUnidadeConsumidora(lstrGrupo, llngUnidIdFatwin) = "U" Then
                                ldblTotalNFeAreaUrbana = ldblTotalNFeAreaUrbana + 1
                            Else
                                ldblTotalNFeAreaRural = ldblTotalNFeAreaRural + 1
                            End If

                            ' The first character of codclas, read as a number, picks the bucket:
                            ' below 4 goes to NCIND, then 4 to NCCO, 5 NCR, 7 NCSP, 8 NCCP and 9
                            ' NCRES. Example: "0000" gives 0 and counts under NCIND.
                            Select Case CDbl(Microsoft.VisualBasic.Left(lstrClassificacao, 1)) + 0
                                Case Is < 4
                                    ldblTotalNCINContextoClienteLiberado = ldblTotalNCINContextoClienteLiberado + 1
                                Case Is = 4
                                    ldblTotalNCCOContextoClienteLiberado = ldblTotalNCCOContextoClienteLiberado + 1
                                Case Is = 5
                                    ldblTotalNCRuralContextoClientesLiberados = ldblTotalNCRuralContextoClientesLiberados + 1
                                Case Is = 6
                                    ' For first digit 6 the first two characters decide. For
                                    ' example, "6200" yields "62" and counts under NCPP together
                                    ' with "61" and "63", while "64" goes to NCIP. Other 6x codes
                                    ' are counted nowhere.
                                    If Microsoft.VisualBasic.Left(lstrClassificacao, 2) = "61" Then
                                        ldblTotalNCCPContextoClienteLiberado = ldblTotalNCCPContextoClienteLiberado + 1
                                    ElseIf Microsoft.VisualBasic.Left(lstrClassificacao, 2) = "62" Then
                                        ldblTotalNCCPContextoClienteLiberado = ldblTotalNCCPContextoClienteLiberado + 1
                                    ElseIf Microsoft.VisualBasic.Left(lstrClassificacao, 2) = "63" Then
                                        ldblTotalNCCPContextoClienteLiberado = ldblTotalNCCPContextoClienteLiberado + 1
                                    ElseIf Microsoft.VisualBasic.Left(lstrClassificacao, 2) = "64" Then
                                        ldblTotalNCARCNTrocaCarga = ldblTotalNCARCNTrocaCarga + 1
                                    End If
                                Case Is = 7
                                    ldblTotalNCSPContextoClienteLiberado = ldblTotalNCSPContextoClienteLiberado + 1
                                Case Is = 8
                                    ldblTotalNCCPContextoCliLib = ldblTotalNCCPContextoCliLib + 1
                                Case Is = 9
                                    ldblTotalNCResidencialContextoClienteLiberados = ldblTotalNCResidencialContextoClienteLiberados + 1
                            End Select

                            ' The counter and txtDe advance after MoveNext, so the display shows
                            ' rows finished. DoEvents lets the form repaint while this loop holds
                            ' the UI thread.
                            .MoveNext()
                            llngContador = llngContador + 1
                            txtDe.Text = llngContador
                            Application.DoEvents()

                        End While
                    End If

                    .Close()

                End If
            End With
        End If

        Dim lintx As Integer

        ' Each grid row is matched by its Nome cell to one total, which is written into the column
        ' named by astrMesAno; rows with any other name keep their current value.
        With dgwTabelaColunas
            For lintx = 0 To .RowCount - 1
                Select Case .Item("Nome", lintx).Value
                    Case Is = "NCM"
                        .Item(astrMesAno, lintx).Value = ldblTotalNfEmitidas
                    Case Is = "NFEMC"
                        .Item(astrMesAno, lintx).Value = dblTotalContextoClientesMetas

                    Case Is = "NFECDCL"
                        .Item(astrMesAno, lintx).Value = dblDispJur
                    Case Is = "NFECDSL"
                        .Item(astrMesAno, lintx).Value = dblTotalClienteLiberados
                    Case Is = "NFE"
                        .Item(astrMesAno, lintx).Value = ldblTotalNFeCdClienteLivre
                    Case Is = "NFEAU"
                        .Item(astrMesAno, lintx).Value = ldblTotalNFeAreaUrbana
                    Case Is = "NFEAR"
                        .Item(astrMesAno, lintx).Value = ldblTotalNFeAreaRural

                    Case Is = "NFECLD"
                        .Item(astrMesAno, lintx).Value = intTotalNumitensServico
                    Case Is = "NFECLA"
                        .Item(astrMesAno, lintx).Value = intTotalNIMPContextoClienteModalidadeTarifaria
                    Case Is = "NFESLIA"
                        .Item(astrMesAno, lintx).Value = intTotalNCLPAcimaLimiteContextoClienteLiberados
                    Case Is = "NFESLSECP"
                        .Item(astrMesAno, lintx).Value = intTotalNCdSRegiaoLivreUrbanoFP
                    Case Is = "NFESLPM"
                        .Item(astrMesAno, lintx).Value = intTotalNCdSRegiaoLivreUrbanoPontaMedia
                    Case Is = "NFESLO"
                        .Item(astrMesAno, lintx).Value = intTotalNCdSRegiaoLivreUrbanoPontaPonta

                    Case Is = "NCLP"
                        .Item(astrMesAno, lintx).Value = lintConsumoContratoNaoMivivex
                    Case Is = "NCA"
                        .Item(astrMesAno, lintx).Value = lintConsumoContratoMivivex
                    Case Is = "NREFAT"
                        .Item(astrMesAno, lintx).Value = intTotalNRegFatContextoClientesLiberados
                    Case Is = "NACERFAT"
                        .Item(astrMesAno, lintx).Value = lintUnidIdMivivex

                    Case Is = "NIMP"
                        .Item(astrMesAno, lintx).Value = dblTotalClienteTotal
                    Case Is = "NCR"
                        .Item(astrMesAno, lintx).Value = ldblTotalNCRuralContextoClientesLiberados
                    Case Is = "NCRES"
                        .Item(astrMesAno, lintx).Value = ldblTotalNCResidencialContextoClienteLiberados
                    Case Is = "NCIND"
                        .Item(astrMesAno, lintx).Value = ldblTotalNCINContextoClienteLiberado

                    Case Is = "NCSP"
                        .Item(astrMesAno, lintx).Value = ldblTotalNCSPContextoClienteLiberado
                    Case Is = "NCPP"
                        .Item(astrMesAno, lintx).Value = ldblTotalNCCPContextoClienteLiberado
                    Case Is = "NCIP"
                        .Item(astrMesAno, lintx).Value = ldblTotalNCARCNTrocaCarga
                    Case Is = "NCCO"
                        .Item(astrMesAno, lintx).Value = ldblTotalNCCOContextoClienteLiberado
                    Case Is = "NCCP"
                        .Item(astrMesAno, lintx).Value = ldblTotalNCCPContextoCliLib

                End Select
            Next
        End With


    End Sub

    ''' <summary>
    ''' Looks up the region of a consumer unit in the uc table. When alngIdUc is positive it
    ''' searches by that id, otherwise by the FatWin unit id plus group. Only the first returned row
    ''' is read, and "U" is returned when the query fails, finds no row, or the region is null.
    ''' </summary>
    Private Function BuscaRegiaoUnidadeConsumidora( _
                                            ByVal astrGrupo As String, _
                                            ByVal alngUnidIdFatwin As Int64, _
                                            Optional ByVal alngIdUc As Int64 = 0) As String

        Dim lstrRegiao As String
        lstrRegiao = "U"
        Dim strSql As String = ""
        Dim rs As ADODB.Recordset
        rs = New ADODB.Recordset

        strSql = "SELECT * FROM `uc` "
        ' An id of zero or less falls back to the unit-and-group filter; ProcessaFaturamento omits
        ' the id and so always takes this path.
        If alngIdUc > 0 Then
            strSql = strSql & "WHERE id = " & alngIdUc
        Else
            ' The group text is escaped the same way as the zone in ProcessaFaturamento before
            ' being quoted.
            strSql = strSql & "WHERE unid_id_fatwin = " & alngUnidIdFatwin & " AND grupo = '" & Replace(Replace(astrGrupo, "\", "\\"), "'", "''") & "'"
        End If
        If classMySQL.Consultar(strSql, rs, True, True) = True Then
            With rs
                If .State = ADODB.ObjectStateEnum.adStateOpen Then
                    If .RecordCount > 0 Then
                        lstrRegiao = IIf(IsDBNull(.Fields("regiao").Value), "U", .Fields("regiao").Value)
                    End If
                    .Close()
                End If
            End With
        End If

        BuscaRegiaoUnidadeConsumidora = lstrRegiao

    End Function
    ''' <summary>
    ''' Same lookup as BuscaRegiaoUnidadeConsumidora, but it returns the grupo column and defaults
    ''' to "B". On the unit-and-group path a matched row holds the group it was filtered on. So the
    ''' result can differ from astrGrupo only through the id path or through the database's own text
    ''' comparison.
    ''' </summary>
    Private Function BuscaGrupoUnidadeConsumidora( _
                                            ByVal astrGrupo As String, _
                                            ByVal alngUnidIdFatwin As Int64, _
                                            Optional ByVal alngIdUc As Int64 = 0) As String

        Dim lstrGrupo As String
        lstrGrupo = "B"
        Dim strSql As String = ""
        Dim rs As ADODB.Recordset
        rs = New ADODB.Recordset

        strSql = "SELECT * FROM `uc` "
        If alngIdUc > 0 Then
            strSql = strSql & "WHERE id = " & alngIdUc
        Else
            strSql = strSql & "WHERE unid_id_fatwin = " & alngUnidIdFatwin & " AND grupo = '" & Replace(Replace(astrGrupo, "\", "\\"), "'", "''") & "'"
        End If
        If classMySQL.Consultar(strSql, rs, True, True) = True Then
            With rs
                If .State = ADODB.ObjectStateEnum.adStateOpen Then
                    If .RecordCount > 0 Then
                        lstrGrupo = IIf(IsDBNull(.Fields("grupo").Value), "B", .Fields("grupo").Value)
                    End If
                    .Close()
                End If
            End With
        End If

        BuscaGrupoUnidadeConsumidora = lstrGrupo

    End Function


    End Class
