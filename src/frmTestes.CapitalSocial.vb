' Holds one-off maintenance jobs against the MySQL database, run through classMySQL and
' classPrincipal from a test form. The main path starts in btnInsereCapitalSocial_Click. It reads
' concluded, approved service orders of one commercial class and asks
' VerificaSeFoiGeradoCapitalSocial whether the order's consumer still lacks a capital social row.
' When it does, InserirTaxaSocio inserts the distribution and generation rows into
' convenios_taxas_diversos, and BarraProgresso advances the status bar after each order. Other
' handlers scan temp_agrupa, fill gaps in the matricula table, export free matricula numbers to
' CSV and open the electrical damage forms.
Imports ADODB
Imports Modulos

Partial Public Class frmTestes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Walks every temp_agrupa row. vProtocolo keeps the protocolo of the first row, and
    ''' vIdAgrupamento ends holding the id_agrupamento of the last row whose evento_auditoria is
    ''' "O".
    ''' </summary>
    Private Sub Button30_Click(sender As Object, e As EventArgs) Handles Button30.Click
        Dim sSQL As String = "select * from temp_agrupa"
        Dim adoRst As New ADODB.Recordset
        Dim vProtocolo As Double = 0
        Dim vIdAgrupamento As String = ""
        If classMySQL.Consultar(sSQL, adoRst, True, True) Then
            If adoRst.RecordCount > 0 Then
                While Not adoRst.EOF
                    If vProtocolo = 0 Then
                        ' Assigned only while vProtocolo is still 0. If the first row's protocolo
                        ' is 0, the next row's value is taken instead.
                        vProtocolo = adoRst.Fields("protocolo").Value
                    End If
                    If adoRst.Fields("evento_auditoria").Value = "O" Then
                        vIdAgrupamento = adoRst.Fields("id_agrupamento").Value
                    ElseIf vProtocolo = adoRst.Fields("protocolo").Value And adoRst.Fields("evento_auditoria").Value = "U" Then
                    End If
                    adoRst.MoveNext()
                End While
            End If
        End If
    End Sub

    Private Sub frmTestes_Leave(sender As Object, e As EventArgs) Handles Me.Leave

    End Sub

    Private Sub frmTestes_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The form must be shown with an owner, as Show(Me) does elsewhere. Without one, Owner is
        ' Nothing and reading Icon throws.
        Me.Icon = Owner.Icon
    End Sub

    ''' <summary>
    ''' Runs the capital social batch: one eligibility check and, if it passes, one insert pair for
    ''' each matching order, with the progress bar sized to the row count first.
    ''' </summary>
    Private Sub btnInsereCapitalSocial_Click(sender As Object, e As EventArgs) Handles btnInsereCapitalSocial.Click
        Dim dblIdOS As Double = 0
        Dim intIdSubProtOS As Integer = 0
        Dim lngIdUCOS As Long = 0
        Dim lngIdClienteUCOS As Long = 0
        Dim lngIdConsumidorOS As Long = 0
        Dim lngConsRegFatwin As Long = 0

        Dim DataInicioGera As Date

        DataInicioGera = DateValue("01/07/2014").Date

        Dim sSQL As String = ""
        Dim rst_OS As New ADODB.Recordset

        sSQL = "SELECT `os`.`id`,`os`.`id_sub`,`os`.`id_uc`,`os`.`id_consumidor`,`consumidor`.`consreg_fatwin` FROM `os`,`consumidor` "
        sSQL &= "WHERE `os`.`data_conclusao` BETWEEN '2014-07-01 00:00:01' AND '2017-04-19 23:59:59'"
        sSQL &= "AND `os`.`status` = 'Concluída' "
        sSQL &= "AND `os`.`status_sub` = 'Aprovada' "
        sSQL &= "AND `os`.`id_class_comercial` IN('30.12.01') "
        sSQL &= "AND `consumidor`.`id` = `os`.`id_consumidor` "
        ' Adding 0 makes MySQL compare matricula as a number, so empty or non-numeric matriculas
        ' count as 0 and their consumers are left out.
        sSQL &= "AND `consumidor`.`matricula`+0>0 "

        If classMySQL.Consultar(sSQL, rst_OS, True, True) Then
            With rst_OS
                If .State = ADODB.ObjectStateEnum.adStateOpen Then
                    If .RecordCount > 0 Then
                        ' Tipo 0 resets the bar and sets its Maximum to the number of orders
                        ' found.
                        BarraProgresso(pgb, tsslblPerc, tsslblInfo, 0, .RecordCount)
                        Do While Not .EOF
                            ' A NULL column becomes 0 here and in the next lines, so a missing id
                            ' flows into the later lookups as 0.
                            dblIdOS = IIf(IsDBNull(.Fields("id").Value), 0, .Fields("id").Value)
                            intIdSubProtOS = IIf(IsDBNull(.Fields("id_sub").Value), 0, .Fields("id_sub").Value)
                            lngIdUCOS = IIf(IsDBNull(.Fields("id_uc").Value), 0, .Fields("id_uc").Value)
                            lngIdConsumidorOS = IIf(IsDBNull(.Fields("id_consumidor").Value), 0, .Fields("id_consumidor").Value)
                            ' The UC's current consumer is read from uc, and the order's own
                            ' consumer id is passed as the default argument for when the UC has
                            ' none.
                            lngIdClienteUCOS = classPrincipal.GetValorCampoTabela("id_consumidor", "uc", "id = " & lngIdUCOS, lngIdConsumidorOS, True)
                            lngConsRegFatwin = IIf(IsDBNull(.Fields("consreg_fatwin").Value), 0, .Fields("consreg_fatwin").Value)
                            ' True here means no capital social row was found for the consumer, so
                            ' the charges are inserted only in that case.
                            If VerificaSeFoiGeradoCapitalSocial(lngIdClienteUCOS, lngConsRegFatwin) Then
                                InserirTaxaSocio(lngIdUCOS, dblIdOS, intIdSubProtOS)
                            End If
                            .MoveNext()
                            ' Advances the bar by one after each order, whether or not charges
                            ' were inserted.
                            BarraProgresso(pgb, tsslblPerc, tsslblInfo, 1, 0)
                        Loop
                    End If
                    .Close()
                End If
            End With
        End If

    End Sub

    ''' <summary>
    ''' Returns True only when the consumer exists, has a numeric matricula above 0, was registered
    ''' inside the fixed date window, and has no convenios_taxas_diversos row with the generation
    ''' code. Any exception returns False, so a failed check never leads to a charge.
    ''' </summary>
    Private Function VerificaSeFoiGeradoCapitalSocial(alngIdConsumidor As Long, alngConsRegFatwin As Long) As Boolean
        Dim strCodigoCapitalSocial As String
        Dim lngQuantidadeRegistros As Long
        Dim bCobrarCapitalSocial As Boolean = False
        Dim dteInicioCobranca As DateTime

        ' Only the generation code is checked, so an existing distribution row alone does not
        ' block new inserts.
        strCodigoCapitalSocial = CStr(classPrincipal.GetConfig("cooperativa.CapitalSocial.Geração.Fatwin.codigo", Nothing, "", ""))

        dteInicioCobranca = DateValue("01/11/2014").Date

        Dim sSQL As String = ""
        Dim rst_Consumidor As New ADODB.Recordset

        Try
            sSQL = "SELECT * "
            sSQL &= "  FROM `consumidor` "
            sSQL &= " WHERE `id` = " & alngIdConsumidor
            sSQL &= "   AND (`matricula`+0) > 0  AND `data_cadastro` BETWEEN '2014-07-01' AND '2017-04-19'"
            sSQL &= "   AND NOT EXISTS(SELECT * FROM `convenios_taxas_diversos` c WHERE c.id_codigo = '" & strCodigoCapitalSocial & "' AND c.id_consumidor = consumidor.id LIMIT 0, 1)"

            ' The FatWin convenios table is checked only for consumers that have a consreg_fatwin
            ' link; with 0 the local check decides alone.
            If alngConsRegFatwin > 0 Then
                sSQL &= "   AND NOT EXISTS(SELECT * FROM " & classPrincipal.strBD_FatWin & ".`convenios` c WHERE c.convenio = '" & strCodigoCapitalSocial & "' AND c.cons_id = consumidor.consreg_fatwin LIMIT 0, 1)"
            End If

            If classMySQL.Consultar(sSQL, rst_Consumidor, True, True) Then
                With rst_Consumidor
                    If .State = ADODB.ObjectStateEnum.adStateOpen Then
                        ' The query selects at most the one consumer by id, so any row means every
                        ' condition held.
                        If .RecordCount > 0 Then
                            bCobrarCapitalSocial = True
                        Else
                            bCobrarCapitalSocial = False
                        End If
                        .Close()
                    End If
                End With
            End If

            rst_Consumidor = Nothing
            ' When Consultar fails or the recordset is not open, bCobrarCapitalSocial stays False.
            VerificaSeFoiGeradoCapitalSocial = bCobrarCapitalSocial
        Catch ex As Exception
            rst_Consumidor = Nothing
            Return False
        End Try
    End Function

    Private Sub Button16_Click(sender As Object, e As EventArgs) Handles Button16.Click
        ' Inserts both charges for a fixed UC and protocol, without the eligibility check. A
        ' protocol of 20130815163134 is below 2^53, so Double holds it exactly.
        InserirTaxaSocio(4201, 20130815163134, 1)
    End Sub

    ''' <summary>
    ''' Inserts up to two charge rows for the UC and returns False if either insert fails. A
    ''' configured value of 0 or less skips that row, and if both are skipped the result is True
    ''' with nothing written.
    ''' </summary>
    Private Function InserirTaxaSocio(id_uc As Double, protocolo As Double, sub_protocolo As Integer) As Boolean
        Dim sSQL As String
        Dim dteDataTerminoCobranca As Date
        Dim bOk As Boolean = True
        Dim strCodigoCapitalSocialGeracao As String
        Dim strCodigoCapitalSocialDistribuicao As String
        Dim dblValorTaxaSocioDistribuicao As Double
        Dim dblValorTaxaSocioGeracao As Double
        Dim strNomeConvenioCapitalSocialGeracao As String
        Dim strNomeConvenioCapitalSocialDistribuicao As String
        Dim strTipoCliente As String
        Dim dteReferencia As Date
        Dim strReferencia As String

        strCodigoCapitalSocialGeracao = CStr(classPrincipal.GetConfig("cooperativa.CapitalSocial.Geração.Fatwin.codigo", Nothing, "", ""))
        strCodigoCapitalSocialDistribuicao = CStr(classPrincipal.GetConfig("cooperativa.CapitalSocial.Distribuição.Fatwin.codigo", Nothing, "", ""))

        strNomeConvenioCapitalSocialDistribuicao = CStr(classPrincipal.GetValorCampoTabela("descri", classPrincipal.strBD_FatWin & ".codigos", "num='" & strCodigoCapitalSocialDistribuicao & "'", "", True))
        strNomeConvenioCapitalSocialGeracao = CStr(classPrincipal.GetValorCampoTabela("descri", classPrincipal.strBD_FatWin & ".codigos", "num='" & strCodigoCapitalSocialGeracao & "'", "", True))


        ' "F" selects the PF values; any other tipo, including an empty one for a missing UC,
        ' falls to PJ.
        strTipoCliente = CStr(classPrincipal.GetValorCampoTabela("tipo", "uc", "id=" & id_uc, "", True))

        dblValorTaxaSocioDistribuicao = 0
        dblValorTaxaSocioGeracao = 0
        ' MESANOFATURAMENTO is read as MM/yyyy. With "01/" in front, "03/2017" becomes
        ' "01/03/2017", which Convert.ToDateTime reads as 1 March 2017 only under a day-first
        ' current culture.
        strReferencia = CStr(classPrincipal.GetValorCampoTabela("valorpar", classPrincipal.strBD_FatWin & ".config", "nomepar='MESANOFATURAMENTO'", "", True))
        dteReferencia = Convert.ToDateTime("01/" & strReferencia)

        sSQL = ""

        'Tratamento para clientes PF X PJ (Taxa de associação)
        If strTipoCliente = "F" Then
            dblValorTaxaSocioDistribuicao = classPrincipal.GetConfig("cooperativa.CapitalSocial.Distribuição.PF", Nothing, "", "")
            dblValorTaxaSocioGeracao = classPrincipal.GetConfig("cooperativa.CapitalSocial.Geração.PF", Nothing, "", "")
        Else
            dblValorTaxaSocioDistribuicao = classPrincipal.GetConfig("cooperativa.CapitalSocial.Distribuição.PJ", Nothing, "", "")
            dblValorTaxaSocioGeracao = classPrincipal.GetConfig("cooperativa.CapitalSocial.Geração.PJ", Nothing, "", "")
        End If
        dteReferencia = dteReferencia.AddMonths(1)

        ' Each charge covers the month after the billing month, to its last day. For example,
        ' 03/2017 gives 2017-04-01 to 2017-04-30, and 11/2024 gives 2024-12-01 to 2024-12-31.
        dteDataTerminoCobranca = dteReferencia.AddMonths(1).AddDays(-1) 'fim do mes

        ' The stored referencia is the month after the billing month, so 03/2017 is written as
        ' "04/2017".
        strReferencia = Format(dteReferencia, "MM/yyyy")
        '--------------------------------------------------------
        ' Taxa de Distribuição
        '--------------------------------------------------------
        If (dblValorTaxaSocioDistribuicao > 0) Then
            ' The consumer comes from uc at insert time; when the UC is not found, the literal
            ' NULL default is placed in the SQL.
            sSQL = "INSERT INTO `convenios_taxas_diversos` SET "
            sSQL &= "`id_consumidor` = " & classPrincipal.GetValorCampoTabela("id_consumidor", "uc", "id = " & id_uc, "NULL", True) & ", "
            sSQL &= "`id_uc` = " & id_uc & ", "
            ' The code is written unquoted, so the configured code must be numeric for the
            ' statement to parse.
            sSQL &= "`id_codigo` = " & strCodigoCapitalSocialDistribuicao & ", "
            sSQL &= "`descricao` = '" & strNomeConvenioCapitalSocialDistribuicao & "', "
            sSQL &= "`referencia` = '" & strReferencia & "', "
            sSQL &= "`valor` = " & classPrincipal.SetDoubleMySql(dblValorTaxaSocioDistribuicao) & ", "
            sSQL &= "`data_inicio` = '" & Format(dteReferencia, "yyyy-MM-dd") & "', "
            sSQL &= "`data_termino` = '" & Format(dteDataTerminoCobranca, "yyyy-MM-dd") & "', "
            sSQL &= "`id_usuario` = " & classPrincipal.usuario.id & ","
            sSQL &= "`data_hora_usuario` = '" & Format(classPrincipal.GetDataHoraMySQL(), "yyyy-MM-dd HH:mm:ss") & "',"
            ' Both rows are filed under class '30.01', whatever the class of the source order.
            sSQL &= "`id_class_comercial`='30.01',"
            sSQL &= "`protocolo`=" & classPrincipal.SetDoubleMySql(protocolo) & ","
            sSQL &= "`sub_protocolo`=" & classPrincipal.SetDoubleMySql(sub_protocolo)
            If Not classMySQL.Executar(sSQL, True, True, 0) Then
                bOk = False
            End If
        End If
        '--------------------------------------------------------
        ' Taxa de Geração
        '--------------------------------------------------------
        If (dblValorTaxaSocioGeracao > 0) Then
            ' Same statement as the distribution row, differing only in code, description and
            ' value.
            sSQL = "INSERT INTO `convenios_taxas_diversos` SET "
            sSQL &= "`id_consumidor` = " & classPrincipal.GetValorCampoTabela("id_consumidor", "uc", "id = " & id_uc, "NULL", True) & ", "
            sSQL &= "`id_uc` = " & id_uc & ", "
            sSQL &= "`id_codigo` = " & strCodigoCapitalSocialGeracao & ", "
            sSQL &= "`descricao` = '" & strNomeConvenioCapitalSocialGeracao & "', "
            sSQL &= "`referencia` = '" & strReferencia & "', "
            sSQL &= "`valor` = " & classPrincipal.SetDoubleMySql(dblValorTaxaSocioGeracao) & ", "
            sSQL &= "`data_inicio` = '" & Format(dteReferencia, "yyyy-MM-dd") & "', "
            sSQL &= "`data_termino` = '" & Format(dteDataTerminoCobranca, "yyyy-MM-dd") & "', "
            sSQL &= "`id_usuario` = " & classPrincipal.usuario.id & ","
            sSQL &= "`data_hora_usuario` = '" & Format(classPrincipal.GetDataHoraMySQL(), "yyyy-MM-dd HH:mm:ss") & "',"
            sSQL &= "`id_class_comercial`='30.01',"
            sSQL &= "`protocolo`=" & classPrincipal.SetDoubleMySql(protocolo) & ","
            sSQL &= "`sub_protocolo`=" & classPrincipal.SetDoubleMySql(sub_protocolo)
            If Not classMySQL.Executar(sSQL, True, True, 0) Then
                bOk = False
            End If
        End If

        Return bOk

    End Function

    ''' <summary>
    ''' Tipo 0 resets the bar to 0 and sets Maximum from Registros. Any other Tipo advances it by
    ''' one until Maximum and ignores Registros. The percentage is truncated, so 2 of 3 shows 66%.
    ''' With Maximum 0 the guard is false, so nothing is divided by zero.
    ''' </summary>
    Private Sub BarraProgresso(ByRef pgbBarraProgresso As System.Windows.Forms.ToolStripProgressBar, ByRef Percentural As System.Windows.Forms.ToolStripStatusLabel, ByRef Informativo As System.Windows.Forms.ToolStripStatusLabel, ByVal Tipo As Integer, Optional ByVal Registros As Double = 0)

        With pgbBarraProgresso
            If Tipo = 0 Then
                .Minimum = 0
                .Value = .Minimum
                .Maximum = CInt(Registros)
                Percentural.Text = "0%"
            Else
                If .Value < .Maximum Then
                    .Value += 1
                    Percentural.Text = Format(Fix((.Value * 100) / .Maximum), "###0") & "%"
                    ' The count is padded to the digit count of the maximum. For example, 37 of
                    ' 150 shows " Processando 037 até 150".
                    Informativo.Text = " Processando " & Format(.Value, StrDup(Len(CStr(.Maximum)), "0")) & " até " & .Maximum
                End If
            End If
        End With
        ' Lets the form repaint during long loops; other queued clicks can also run here.
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Makes every number from 0 to the highest consumer matricula exist in matricula. Each missing
    ''' id gets a placeholder row with id_consumidor 0 and ativo 0. Each number costs one lookup
    ''' query, so the run time grows with the maximum.
    ''' </summary>
    Private Sub btnArrumaMatricula_Click(sender As Object, e As EventArgs) Handles btnArrumaMatricula.Click
        Dim sSQL As String = "SELECT MAX(matricula) matricula FROM consumidor "
        Dim vPrimeiraMatricula As Double = 0
        Dim rst As New ADODB.Recordset
        If classMySQL.Consultar(sSQL, rst, True, True) Then
            With rst
                If .State = ADODB.ObjectStateEnum.adStateOpen Then
                    If .RecordCount > 0 Then
                        ' MAX over an empty table is NULL, which becomes 0 here and skips the
                        ' loop.
                        vPrimeiraMatricula = IIf(IsDBNull(.Fields("matricula").Value), 0, .Fields("matricula").Value)
                    End If
                    .Close()
                End If
            End With
        End If
        If vPrimeiraMatricula > 0 Then
            For i As Double = 0 To vPrimeiraMatricula
                Me.tsslblInfo.Text = i
                Application.DoEvents()
                ' Existing ids are left untouched, so running this again inserts only ids that are
                ' still missing.
                If Not classPrincipal.VerificaRegistroTabela("id", "matricula", "id = " & i) Then
                    ' Runs on the raw connection, not through classMySQL.Executar, so a failed
                    ' insert is not checked here.
                    classMySQL.dbConnection.Execute("INSERT INTO matricula (id,id_consumidor,ativo) VALUES (" & i & ",0,0);")
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Writes matriculas_livres.csv, in the folder chosen, with the membership numbers of the
    ''' matricula table that no consumer or claimant holds (0 is no number).
    ''' </summary>
    Private Sub Button15_Click(sender As Object, e As EventArgs) Handles Button15.Click
        Dim sSQL As String = "SELECT m.id FROM matricula m WHERE m.id > 0 AND NOT EXISTS(SELECT * FROM consumidor c WHERE c.matricula = m.id) "
        sSQL &= "AND NOT EXISTS(SELECT * FROM reclamante r WHERE r.matricula = m.id) ORDER BY m.id"
        Dim strCsv As String = "Matrícula" & vbNewLine
        Dim rst As New ADODB.Recordset
        ' Cancelling the folder dialog ends the handler before any query runs.
        If sfd.ShowDialog() <> DialogResult.OK Then Exit Sub
        If classMySQL.Consultar(sSQL, rst, True, True) Then
            Do While Not rst.EOF
                ' Writes one id per line under the "Matrícula" header, in ascending order.
                strCsv &= rst.Fields("id").Value & vbNewLine
                rst.MoveNext()
            Loop
            rst.Close()
            ' Any existing matriculas_livres.csv in that folder is overwritten.
            IO.File.WriteAllText(IO.Path.Combine(sfd.SelectedPath, "matriculas_livres.csv"), strCsv, System.Text.Encoding.UTF8)
            MsgBox("Gerado arquivo matriculas_livres.csv em " & vbNewLine & sfd.SelectedPath, MsgBoxStyle.Information)
        End If
    End Sub

    Private Sub btnNovoDanoEletrico_Click(sender As Object, e As EventArgs) Handles btnNovoDanoEletrico.Click
        Dim objfrnDanos As New frmNovoDanoEletrico_ControlePrincipal
        ' Shows the form without blocking, with this form as its owner.
        objfrnDanos.Show(Me)
    End Sub

    Private Sub btnNovoDanoEletricoSolicitacao_Click(sender As Object, e As EventArgs) Handles btnNovoDanoEletricoSolicitacao.Click
        ' Like the form above, shown without blocking and owned by this form.
        Dim objfrmNovoDanoEletricoSolicitacao As New frmNovoDanoEletricoSolicitacao
        objfrmNovoDanoEletricoSolicitacao.Show(Me)
    End Sub
End Class
