' Stores and totals the per-service-order rows of a monthly quality-of-service report and feeds
' the form's grid and buttons. InsereDados takes one order, works out its elapsed time, a cost
' base from CalcCM and a charge when the allowed time is exceeded, and writes the result to
' anexoiii_os. When that charge is positive, it also writes a compensation row to
' anexoiii_ressarcimento. TotalizaGrade then groups the month's anexoiii_os rows by ordem_a and
' ordem_b into tmp_relatorio_atendimento, which the grid loads for model 414 or model 1.
Imports System.Data.OleDb
Imports GemBox.Spreadsheet
Imports Modulos

Partial Public Class frmRelatorioAnexo3QualidadeAtendimento
    Inherits System.Windows.Forms.Form

#Region "Métodos Privados"


    ''' <summary>
    ''' Doubles backslashes before adding a backslash in front of each single quote, so the
    ''' backslashes added for quotes are not doubled again. For example, O'Brien\x becomes
    ''' O\'Brien\\x.
    ''' </summary>
    Private Function EscapaTexto(ByVal astrTexto As String) As String
        Return Replace(Replace(astrTexto, "\", "\\"), "'", "\'")
    End Function

    ''' <summary>
    ''' Returns True only when a positive allowed time alngPP is smaller than the elapsed amount
    ''' from GetQuantidadeHorasOuDias. A zero or negative alngPP always gives False. This is the
    ''' same test InsereDados uses to decide whether a charge applies.
    ''' </summary>
    Private Function VerificaForaPrazo(ByVal adteSol As Date, ByVal adteCon As Date, ByVal astrPad As String, ByVal alngPP As Long)
        Dim ldblPv As Double = 0
        Dim lboolForaPrazo As Boolean = False

        ldblPv = classPrincipal.GetQuantidadeHorasOuDias(adteSol, adteCon, astrPad)
        'OK
        If alngPP > 0 Then
            If alngPP < ldblPv Then
                lboolForaPrazo = True
            End If
        End If

        Return lboolForaPrazo
    End Function

    ''' <summary>
    ''' Writes one order for the month chosen in dtpMesAno, keyed by month, classification, ordem_a,
    ''' ordem_b, protocol, sub-protocol and sequence. Any exception is shown in a message box and
    ''' swallowed, so a caller looping over many orders keeps going after a failed row.
    ''' </summary>
    Private Sub InsereDados(astrCla As String, astrDcl As String, adblPro As Double, aintSub As Integer, adblSeq As Double, adteSol As Date, adteCon As Date, astrNom As String, astrTi As String, alngUcI As Long, alngCoI As Long, astrZlc As String, astrGru As String, alngPP As Long, astrCri As String, alngUid As Long, alngCid As Long, astrPad As String)
        Dim lStrSql As String = ""
        Dim lintOrdemA As Integer = 0
        Dim lintOrdemB As Integer = 0
        Dim ldblPV As Double = 0
        Dim ldblEusd As Double = 0
        Dim ldblEncargo As Double = 0
        Dim ldblValor As Double = 0
        Dim ldblCm As Double = 0
        Dim ldblPvGravado As Double = 0
        Dim lboolRegistroExiste As Boolean = False

        ' One recordset is reused for both lookups below. It is closed after each read so it can
        ' be opened again.
        Dim lRcsResultado As New ADODB.Recordset


        Try

            'Verifica Ordem A / B
            lintOrdemA = classPrincipal.GetValorCampoTabela("ordem", "anexoiii", astrCri & " AND `id_modelo` = 414 ", 0, True)
            ' ordem_a comes from the anexoiii line of model 414 and ordem_b from the line of model
            ' 1, both found by the caller's criteria. Each falls back to 0. TotalizaGrade later
            ' matches on these pairs.
            lintOrdemB = classPrincipal.GetValorCampoTabela("ordem", "anexoiii", astrCri & " AND `id_modelo` = 1 ", 0, True)

            'Verifica prazo
            ldblPV = classPrincipal.GetQuantidadeHorasOuDias(adteSol, adteCon, astrPad)

            ' With any pattern other than "HS", an elapsed result of 0 is raised to 1. A same-day
            ' order therefore counts as 1 unit, and only the "HS" pattern can keep 0.
            If astrPad <> "HS" And ldblPV = 0 Then
                ldblPV = 1
            End If

            ' The account string has its dots removed and is split into zone, book and account.
            ' For example, "123.45.678901" becomes "12345678901" and yields "123", "45" and
            ' "678901". The same split is repeated for the columns written below.
            ldblEusd = CalcCM(Format(adteCon, "MMyyyy"), Microsoft.VisualBasic.Left(astrZlc.Replace(".", ""), 3), Microsoft.VisualBasic.Mid(astrZlc.Replace(".", ""), 4, 2), Microsoft.VisualBasic.Right(astrZlc.Replace(".", ""), 6), astrGru, 1, 6, 12, 1, alngUid, alngCid)

            ''Verifica Prazo Valor de "Encargo" e "Valor"
            If alngPP > 0 Then
                ' A charge is calculated only when the elapsed amount exceeds a positive allowed
                ' time. Otherwise ldblEncargo stays 0, and the compensation step below is skipped.
                If alngPP < ldblPV Then

                    'Calcula Encargos
                    ldblEncargo = ((ldblEusd / 730) * ldblPV) / alngPP * 100

                    ' The charge is capped at ten times the cost base. Example: base 146, elapsed
                    ' 10, allowed 5 gives (146/730*10)/5*100 = 40, which is under the cap of 1460,
                    ' so it is rounded and kept as 40.00.
                    If ldblEncargo > (ldblEusd * 10) Then
                        ldblEncargo = ldblEusd * 10
                    End If

                    ldblEncargo = Arredondar(ldblEncargo, 2)

                End If
            End If

            'Verifica se existe o registro
            lboolRegistroExiste = False

            ' Only classification "20.08" checks for an existing row. For every other
            ' classification the flag stays False and an INSERT is always built.
            If astrCla = "20.08" Then

                lStrSql = "SELECT * FROM `anexoiii_os` " & _
                          " WHERE `ano_mes` = " & Format(dtpMesAno.Value, "yyyyMM") & _
                          "   AND `id_classificacao_comercial` = '" & EscapaTexto(astrCla) & "' " & _
                          "   AND `ordem_a` = " & lintOrdemA & _
                          "   AND `ordem_b` = " & lintOrdemB & _
                          "   AND `protocolo` = " & adblPro & _
                          "   AND `protocolo_sub` = " & aintSub & _
                          "   AND `sequencia_os` = " & adblSeq

                If classMySQL.Consultar(lStrSql, lRcsResultado, True, True) = True Then
                    With lRcsResultado
                        If .State = ADODB.ObjectStateEnum.adStateOpen Then
                            If .RecordCount > 0 Then
                                ' Null columns in the stored row read as 0, so the comparisons
                                ' below keep the new values.
                                ldblPvGravado = IIf(IsDBNull(.Fields("pv").Value), 0, .Fields("pv").Value)
                                ldblCm = IIf(IsDBNull(.Fields("eusd").Value), 0, .Fields("eusd").Value)
                                ldblValor = IIf(IsDBNull(.Fields("valor").Value), 0, .Fields("valor").Value)

                                ' Each of pv, eusd and valor keeps the larger of the new and the
                                ' stored value. Reprocessing a "20.08" order can raise these
                                ' figures but never lower them.
                                If ldblPV < ldblPvGravado Then
                                    ldblPV = ldblPvGravado
                                End If

                                If ldblEusd < ldblCm Then
                                    ldblEusd = ldblCm
                                End If

                                If ldblEncargo < ldblValor Then
                                    ldblEncargo = ldblValor
                                End If

                                lboolRegistroExiste = True
                            End If
                            .Close()
                        End If
                    End With
                End If
            End If


            If lboolRegistroExiste = False Then
                ' Both statements use MySQL's SET column list. The same column text therefore
                ' serves INSERT and UPDATE, and only the WHERE clause is added for an update.
                lStrSql = "INSERT INTO "
            Else
                lStrSql = "UPDATE "
            End If

            lStrSql = lStrSql & " `anexoiii_os` SET "

            lStrSql = lStrSql & " `ano_mes` = " & Format(dtpMesAno.Value, "yyyyMM") & ", "
            lStrSql = lStrSql & " `id_classificacao_comercial` = '" & EscapaTexto(astrCla) & "', "
            lStrSql = lStrSql & " `descricao` = '" & EscapaTexto(astrDcl) & "', "
            lStrSql = lStrSql & " `protocolo` = " & adblPro & ", "
            lStrSql = lStrSql & " `protocolo_sub` = " & aintSub & ", "
            lStrSql = lStrSql & " `sequencia_os` = " & adblSeq & ", "
            lStrSql = lStrSql & " `data_inicial` = '" & Format(adteSol, "yyyy-MM-dd HH:mm:ss") & "', "
            lStrSql = lStrSql & " `data_termino` = '" & Format(adteCon, "yyyy-MM-dd HH:mm:ss") & "', "
            lStrSql = lStrSql & " `nome` = '" & EscapaTexto(astrNom) & "', "
            lStrSql = lStrSql & " `ti` = '" & EscapaTexto(astrTi) & "', "
            lStrSql = lStrSql & " `id_uc` = " & alngUcI & ", "
            lStrSql = lStrSql & " `id_consumidor` = " & alngCoI & ", "
            lStrSql = lStrSql & " `zona` = '" & EscapaTexto(Microsoft.VisualBasic.Left(astrZlc.Replace(".", ""), 3)) & "', "
            lStrSql = lStrSql & " `livro` = '" & EscapaTexto(Microsoft.VisualBasic.Mid(astrZlc.Replace(".", ""), 4, 2)) & "', "
            lStrSql = lStrSql & " `conta` = '" & EscapaTexto(Microsoft.VisualBasic.Right(astrZlc.Replace(".", ""), 6)) & "', "
            lStrSql = lStrSql & " `grupo` = '" & EscapaTexto(astrGru) & "', "
            lStrSql = lStrSql & " `pp` = " & alngPP & ", "
            ' Double values have their decimal comma changed to a point. Under a culture such as
            ' pt-BR, 12,5 would otherwise be read by MySQL as two values.
            lStrSql = lStrSql & " `pv` = " & ldblPV.ToString.Replace(",", ".") & ", "
            lStrSql = lStrSql & " `eusd` = " & ldblEusd.ToString.Replace(",", ".") & ", "
            lStrSql = lStrSql & " `valor` = " & ldblEncargo.ToString.Replace(",", ".") & ", "
            lStrSql = lStrSql & " `ordem_a` = " & lintOrdemA & ", "
            lStrSql = lStrSql & " `ordem_b` = " & lintOrdemB & " "

            If lboolRegistroExiste = True Then
                ' The WHERE clause repeats the key used in the lookup above, so the update touches
                ' the same row that was read.
                lStrSql = lStrSql & " WHERE `ano_mes` = " & Format(dtpMesAno.Value, "yyyyMM") & _
                          "   AND `id_classificacao_comercial` = '" & EscapaTexto(astrCla) & "' " & _
                          "   AND `ordem_a` = " & lintOrdemA & _
                          "   AND `ordem_b` = " & lintOrdemB & _
                          "   AND `protocolo` = " & adblPro & _
                          "   AND `protocolo_sub` = " & aintSub & _
                          "   AND `sequencia_os` = " & adblSeq
            End If


            classMySQL.dbConnection.Execute(lStrSql)

            'Verifica se precia gravar no ressarcimento.
            lboolRegistroExiste = False

            ' A compensation row is written only for a positive charge. That happens only on the
            ' overdue path, or when a stored "20.08" row already held a positive valor.
            If ldblEncargo > 0 Then

                lStrSql = "SELECT * " & _
                               "FROM `anexoiii_ressarcimento` "
                lStrSql = lStrSql & " WHERE `anomes`        = " & Format(dtpMesAno.Value, "yyyyMM") & " "
                lStrSql = lStrSql & "   AND `id_consumidor` = " & alngCoI & " "
                lStrSql = lStrSql & "   AND `id_uc`         = " & alngUcI & " "
                lStrSql = lStrSql & "   AND `sequencia_os`  = " & adblSeq & " "
                ' This lookup uses a different key from anexoiii_os: month, consumer, unit and
                ' sequence, without the protocol or classification. Two orders sharing that key
                ' update the same compensation row.
                lStrSql = lStrSql & "LIMIT 0, 1 "

                If classMySQL.Consultar(lStrSql, lRcsResultado, True, True) = True Then
                    With lRcsResultado
                        If .State = ADODB.ObjectStateEnum.adStateOpen Then
                            If .RecordCount = 0 Then
                                lboolRegistroExiste = False
                            Else
                                lboolRegistroExiste = True
                            End If

                            .Close()
                        End If
                    End With
                End If

                If lboolRegistroExiste = False Then
                    lStrSql = "INSERT INTO  "
                Else
                    lStrSql = "UPDATE  "
                End If

                lStrSql = lStrSql & " `anexoiii_ressarcimento` SET "

                lStrSql = lStrSql & "  `anomes`             = " & Format(dtpMesAno.Value, "yyyyMM") & ", "
                lStrSql = lStrSql & "  `id_consumidor`      = " & alngCoI & ", "
                lStrSql = lStrSql & "  `id_uc`              = " & alngUcI & ", "
                lStrSql = lStrSql & "  `sequencia_os`       = " & adblSeq & ", "
                lStrSql = lStrSql & "  `cons_id`            = " & alngCid & ", "
                lStrSql = lStrSql & "  `unid_id`            = " & alngUid & ", "
                lStrSql = lStrSql & "  `zona`               = '" & EscapaTexto(Microsoft.VisualBasic.Left(astrZlc.Replace(".", ""), 3)) & "', "
                lStrSql = lStrSql & "  `livro`              = '" & EscapaTexto(Microsoft.VisualBasic.Mid(astrZlc.Replace(".", ""), 4, 2)) & "', "
                lStrSql = lStrSql & "  `conta`              = '" & EscapaTexto(Microsoft.VisualBasic.Right(astrZlc.Replace(".", ""), 6)) & "', "
                ' The code column is fixed. Its description is read from the codigo table by the
                ' same id, and the placeholder text is written if no row is found there.
                lStrSql = lStrSql & "  `id_codigo`          = 9070000041, "
                lStrSql = lStrSql & "  `descricao`          = '" & EscapaTexto(classPrincipal.GetValorCampoTabela("`descricao`", "`codigo`", "`id` = 9070000041", "<DESCRIÇÃO NÃO LOCALIZADA>", True).ToString) & "', "
                ' The amount uses SetDoubleMySql rather than the comma replacement used above.
                lStrSql = lStrSql & "  `valor`              = " & classPrincipal.SetDoubleMySql(ldblEncargo) & ", "
                lStrSql = lStrSql & "  `referencia`         = '" & Format(dtpMesAno.Value, "MM/yyyy") & "', "
                lStrSql = lStrSql & "  `id_usuario`         = " & classPrincipal.usuario.id & ", "
                lStrSql = lStrSql & "  `data_hora_usuario`  = CURRENT_TIMESTAMP(), "
                lStrSql = lStrSql & "  `id_class_comercial` = '" & EscapaTexto(astrCla) & "', "
                lStrSql = lStrSql & "  `descr_class_comercial` = '" & EscapaTexto(astrDcl) & "', "
                lStrSql = lStrSql & "  `protocolo`          = " & adblPro & ", "
                lStrSql = lStrSql & "  `sub_protocolo`      = " & aintSub & ", "
                ' Every write, including an update of an existing row, sets enviado back to 0.
                lStrSql = lStrSql & "  `enviado`            = 0 "

                If lboolRegistroExiste = True Then
                    lStrSql = lStrSql & " WHERE `anomes`        = " & Format(dtpMesAno.Value, "yyyyMM") & " "
                    lStrSql = lStrSql & "   AND `id_consumidor` = " & alngCoI & " "
                    lStrSql = lStrSql & "   AND `id_uc`         = " & alngUcI & " "
                    lStrSql = lStrSql & "   AND `sequencia_os`  = " & adblSeq & " "
                End If

                classMySQL.Executar(lStrSql, True, True, 0)

                ' Enabling Ressarcir here lets the user send the compensations as soon as one has
                ' been written in this run.
                tsbRessarcir.Enabled = True

            End If

        Catch ex As Exception
            MessageBox.Show("Erro: " & ex.Message, classPrincipal.strTituloMensagem, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the summary table for the month in dtpMesAno. It first zeroes every row, then copies
    ''' per-order totals onto the model-414 lines by ordem_a and onto the model-1 lines by ordem_b.
    ''' </summary>
    Private Sub TotalizaGrade()
        Dim lRcsResultado As ADODB.Recordset
        Dim lStrSql As String = ""
        Dim lStrSqlOrdemA As String = ""
        Dim lStrSqlOrdemB As String = ""

        ' Index -1 (nothing selected) and index 0 both mean all cities. Any other selection joins
        ' uc on id_uc and filters by its city, escaped as in EscapaTexto.
        If cmbCidade.SelectedIndex = -1 Or cmbCidade.SelectedIndex = 0 Then
            ' Per group: the count, the average pv rounded to 2 places, the number of rows with a
            ' positive valor, and the valor total. Example: pv 2, 3 and 4 with valor 0, 40 and 0
            ' give 3, 3.00, 1 and 40.
            lStrSqlOrdemA = "SELECT ordem_a," & _
                          " COUNT(*) qtde," & _
                          " ROUND((SUM(pv)/COUNT(*)),2) prazo_medio," & _
                          " SUM(IF(valor>0,1,0)) qtde_maior," & _
                          " SUM(valor) valor " & _
                          "FROM `anexoiii_os` " & _
                          "WHERE `ano_mes` = " & Format(dtpMesAno.Value, "yyyyMM") & _
                          " GROUP BY ordem_a "

            lStrSqlOrdemB = "SELECT ordem_b," & _
                          " COUNT(*) qtde," & _
                          " ROUND((SUM(pv)/COUNT(*)),2) prazo_medio," & _
                          " SUM(IF(valor>0,1,0)) qtde_maior," & _
                          " SUM(valor) valor " & _
                          "FROM `anexoiii_os` " & _
                          "WHERE `ano_mes` = " & Format(dtpMesAno.Value, "yyyyMM") & _
                          " GROUP BY ordem_b "

        Else
            lStrSqlOrdemA = "SELECT ordem_a," & _
                          " COUNT(*) qtde," & _
                          " ROUND((SUM(pv)/COUNT(*)),2) prazo_medio," & _
                          " SUM(IF(valor>0,1,0)) qtde_maior," & _
                          " SUM(valor) valor " & _
                          "FROM `anexoiii_os`, uc WHERE anexoiii_os.`id_uc` = uc.`id` and uc.cidade = '" & Replace(Replace(cmbCidade.Text, "\", "\\"), "'", "\'") & "' and `ano_mes` = " & Format(dtpMesAno.Value, "yyyyMM") & _
                          " GROUP BY ordem_a "

            lStrSqlOrdemB = "SELECT ordem_b," & _
                          " COUNT(*) qtde," & _
                          " ROUND((SUM(pv)/COUNT(*)),2) prazo_medio," & _
                          " SUM(IF(valor>0,1,0)) qtde_maior," & _
                          " SUM(valor) valor " & _
                          "FROM `anexoiii_os`, uc WHERE anexoiii_os.`id_uc` = uc.`id` and uc.cidade = '" & Replace(Replace(cmbCidade.Text, "\", "\\"), "'", "\'") & "' and `ano_mes` = " & Format(dtpMesAno.Value, "yyyyMM") & _
                          " GROUP BY ordem_b "
        End If

        ' One recordset serves both grouped queries in turn and is closed between them.
        lRcsResultado = New ADODB.Recordset

        Try

            'Limpa o conteudo anterior
            classMySQL.dbConnection.Execute("UPDATE `tmp_relatorio_atendimento` SET `quantidade`=0,`prazo_medio` =0,`quantidade_maior` =0,`valor` = 0")

            'Ordem A
            If classMySQL.Consultar(lStrSqlOrdemA, lRcsResultado, True, True) = True Then
                With lRcsResultado
                    If .State = ADODB.ObjectStateEnum.adStateOpen Then
                        If .RecordCount > 0 Then
                            Do While Not .EOF
                                lStrSql = "UPDATE `tmp_relatorio_atendimento` SET "
                                lStrSql = lStrSql & "  `quantidade` =" & IIf(IsDBNull(.Fields("qtde").Value), 0, .Fields("qtde").Value) & ", "
                                lStrSql = lStrSql & "  `prazo_medio` =" & classPrincipal.SetDoubleMySql(IIf(IsDBNull(.Fields("prazo_medio").Value), 0, .Fields("prazo_medio").Value)) & ", "
                                lStrSql = lStrSql & "  `quantidade_maior` =" & IIf(IsDBNull(.Fields("qtde_maior").Value), 0, .Fields("qtde_maior").Value) & ", "
                                lStrSql = lStrSql & "  `valor` = " & classPrincipal.SetDoubleMySql(IIf(IsDBNull(.Fields("valor").Value), 0, .Fields("valor").Value)) & " "
                                lStrSql = lStrSql & " WHERE `id_modelo` = 414 "
                                ' A null ordem_a becomes 0, so those totals go to the line with
                                ' ordem 0, if any.
                                lStrSql = lStrSql & "   AND `ordem` = " & IIf(IsDBNull(.Fields("ordem_a").Value), 0, .Fields("ordem_a").Value)
                                classMySQL.dbConnection.Execute(lStrSql)

                                .MoveNext()
                            Loop
                        Else
                            ' An empty ordem_a result means the month has no processed rows. The
                            ' table is recreated and the user is asked to process. The ordem_b
                            ' query still runs and finds nothing as well.
                            Call CriaTabelaTemporaria()
                            MessageBox.Show("Não foi possível localizar! Favor clique em processar.", classPrincipal.strTituloMensagem, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                        .Close()
                    End If
                End With
            End If

            'Ordem B
            If classMySQL.Consultar(lStrSqlOrdemB, lRcsResultado, True, True) = True Then
                With lRcsResultado
                    If .State = ADODB.ObjectStateEnum.adStateOpen Then
                        If .RecordCount > 0 Then
                            Do While Not .EOF
                                lStrSql = "UPDATE `tmp_relatorio_atendimento` SET "
                                lStrSql = lStrSql & "  `quantidade` =" & IIf(IsDBNull(.Fields("qtde").Value), 0, .Fields("qtde").Value) & ", "
                                lStrSql = lStrSql & "  `prazo_medio` =" & classPrincipal.SetDoubleMySql(IIf(IsDBNull(.Fields("prazo_medio").Value), 0, .Fields("prazo_medio").Value)) & ", "
                                lStrSql = lStrSql & "  `quantidade_maior` =" & IIf(IsDBNull(.Fields("qtde_maior").Value), 0, .Fields("qtde_maior").Value) & ", "
                                lStrSql = lStrSql & "  `valor` = " & classPrincipal.SetDoubleMySql(IIf(IsDBNull(.Fields("valor").Value), 0, .Fields("valor").Value)) & " "
                                lStrSql = lStrSql & " WHERE `id_modelo` = 1 "
                                ' Same update as the first loop, but for model 1 lines keyed by
                                ' ordem_b. No message is shown here when the result is empty.
                                lStrSql = lStrSql & "   AND `ordem` = " & IIf(IsDBNull(.Fields("ordem_b").Value), 0, .Fields("ordem_b").Value)
                                classMySQL.dbConnection.Execute(lStrSql)

                                .MoveNext()
                            Loop
                        End If
                        .Close()
                    End If
                End With
            End If

        Catch ex As Exception

            MessageBox.Show("Erro: " & ex.Message, classPrincipal.strTituloMensagem, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        lRcsResultado = Nothing

    End Sub

#End Region

#Region "Eventos de Controle"
    Private Sub chkModAneel_CheckedChanged(sender As Object, e As EventArgs) Handles chkModAneel.CheckedChanged
        ' Checked shows the model-1 lines and unchecked shows the model-414 lines, the same choice
        ' used by Pesquisar and the double-click below.
        If sender.CheckState = CheckState.Checked Then
            Call CarregaDataGridView(1)
        Else
            Call CarregaDataGridView(414)
        End If
    End Sub

    Private Sub tsbFechar_Click(sender As System.Object, e As System.EventArgs) Handles tsbFechar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Loads the month already processed (anexoiii_os, over the lines of anexoiii) into the grid without processing it
    ''' again; the way to see a month whose XML is generated, and to send its compensations (Ressarcir).
    ''' </summary>
    Private Sub tsbPesquisar_Click(sender As Object, e As EventArgs) Handles tsbPesquisar.Click
        ' The wait form is shown while the totals are rebuilt and the grid is reloaded, then
        ' closed.
        Dim frmA As New Apoio.UI.frmAguarde
        frmA.Show(Me)
        Call TotalizaGrade()
        ' The totals are rebuilt before the grid loads, so the grid reads values for the current
        ' month and city.
        Call CarregaDataGridView(IIf(chkModAneel.Checked, 1, 414))
        tsbRessarcir.Enabled = True
        frmA.Close()
    End Sub

    Private Sub tsbExportarXml_Click(sender As Object, e As EventArgs) Handles tsbExportarXml.Click
        ' Only the month's first XML asks, No being the default answer; after it the month can no longer be processed.
        If classPrincipal.LerValor("tsbExportarXml_Click", "SELECT COUNT(*) FROM `anexoiii_os` WHERE `ano_mes` = ? AND `xml_gerado` = 1", 0, CLng(Format(dtpMesAno.Value, "yyyyMM"))) > 0 OrElse _
           MessageBox.Show("Você está preste a gerar o arquivo XML." & vbNewLine & vbNewLine & _
                           "Uma vez feito isso, não será mais possível processar." & vbNewLine & vbNewLine & _
                           "Será permitido apenas pesquisar para consulta." & vbNewLine & vbNewLine & _
                           "Deseja realmente gerar o arquivo agora?", classPrincipal.strTituloMensagem, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
            GeraXml()
        End If
    End Sub

    Private Sub btIasc_Click(sender As Object, e As EventArgs) Handles btIasc.Click
        GeraIasc()
    End Sub

    Private Sub chk_IASC_CheckedChanged(sender As Object, e As EventArgs) Handles chk_IASC.CheckedChanged
        ' Checked, the IASC export takes the range of these pickers instead of the month.
        dtp_IASC_MesAno_Ini.Enabled = chk_IASC.Checked
        dtp_IASC_MesAno_Fim.Enabled = chk_IASC.Checked
    End Sub

    ''' <summary>
    ''' With Tipo 0, the bar is reset to 0 with Registros as its maximum. With any other Tipo, it
    ''' advances one step, up to the maximum. Calls past the maximum change nothing.
    ''' </summary>
    Private Sub BarraProgresso(ByRef pgbBarraProgresso As ToolStripProgressBar, ByRef Percentural As ToolStripStatusLabel, ByRef Informativo As ToolStripStatusLabel, _
                                    ByVal Tipo As Integer, Optional ByVal Registros As Double = 0)
        With pgbBarraProgresso
            If Tipo = 0 Then
                .Minimum = 0
                .Value = .Minimum
                .Maximum = Registros
                Percentural.Text = "0%"
            Else
                If .Value < .Maximum Then
                    .Value += 1
                    ' The percentage is truncated, not rounded. For example, step 3 of 8 gives
                    ' 300/8 = 37.5, which shows as "37%".
                    Percentural.Text = Format(Fix((.Value * 100) / .Maximum), "###0") + "%"
                    Informativo.Text = " Processando " & Format(.Value, Strings.StrDup(Len(.Maximum) + 1, "0")) & " até " & .Maximum
                End If
            End If
        End With
        ' DoEvents lets the form repaint the bar and labels while a long loop runs on the UI
        ' thread.
        Application.DoEvents()
    End Sub

    Private Sub dwgResultado_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dwgResultado.CellDoubleClick
        Dim lfrmDados As frmRelatorioAnexo3OS
        Dim lintId As Integer
        Dim llngAnoMes As Long

        ' Does nothing unless exactly one row is selected.
        If Not dwgResultado.SelectedRows.Count = 1 Then
        Else
            llngAnoMes = Format(dtpMesAno.Value, "yyyyMM")
            ' The grid's ordem column, together with the month and the current model, identifies
            ' the line whose orders the detail form lists.
            lintId = dwgResultado.Item("ordem", dwgResultado.CurrentRow.Index).Value

            lfrmDados = New frmRelatorioAnexo3OS(llngAnoMes, lintId, IIf(chkModAneel.Checked = True, 1, 414))
            lfrmDados.ShowDialog(Me)
        End If
    End Sub

#End Region
End Class
