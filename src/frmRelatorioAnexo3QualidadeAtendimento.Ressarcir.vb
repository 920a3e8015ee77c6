' Handles the Anexo III quality-of-service report form: it sends a month's pending reimbursement
' rows to billing, fills the result grid from a temporary report table, and guards against
' reprocessing a month. The month picked in dtpMesAno drives all three paths, formatted as yyyyMM
' for queries and MM/yyyy for messages. The reimbursement handler copies each unsent
' anexoiii_ressarcimento row into the convenios table of the database named by strBD_FatWin and
' into convenios_taxas_diversos inside one transaction, then flags the source rows as sent.
' CarregaDataGridView calls PreparaDataGridView first, because that method rebuilds the shared
' dtsDados table and the grid columns that rows are written into.
Imports Modulos.classPrincipal
Imports Modulos.classMySQL
Imports Modulos.classFatWin


Partial Public Class frmRelatorioAnexo3QualidadeAtendimento
    Inherits System.Windows.Forms.Form

#Region "Ressarcir"
    ''' <summary>
    ''' Sends the picked month's reimbursements to billing. Only rows with enviado = 0 are copied;
    ''' when there are none, a second query on enviado = 1 tells the user whether the month was
    ''' already sent or simply has nothing to send.
    ''' </summary>
    Private Sub tsbRessarcir_Click(sender As System.Object, e As System.EventArgs) Handles tsbRessarcir.Click
        Dim strTipo As String = ""
        Dim lngAnoMes As Long = 0
        Dim dtDataInicio As Date
        Dim dtDataTermino As Date

        Dim strSql As String = ""
        Dim adoRegistro As ADODB.Recordset

        Try

            adoRegistro = New ADODB.Recordset
            strTipo = FW_GetConfig("MESANOFATURAMENTO")
            ' The MESANOFATURAMENTO setting is read with its first two characters as the month and
            ' its last four as the year, and the period starts one month later. For example, month
            ' 03 gives a start on the 1st of month 04, and month 12 rolls into January of the next
            ' year through DateAdd. A non-numeric setting makes CInt throw, which is caught below.
            dtDataInicio = DateAdd(DateInterval.Month, 1, DateSerial(CInt(Strings.Right(strTipo, 4)), CInt(Strings.Left(strTipo, 2)), 1))
            ' Adding one month and stepping back one day gives the last day of the start month, so
            ' the period follows the calendar (28 to 31 days).
            dtDataTermino = dtDataInicio.AddMonths(1).AddDays(-1)

            strSql = "SELECT * FROM `anexoiii_ressarcimento` "
            ' The rows are filtered by the picked month, while the inserted period comes from the
            ' billing setting, so the two months can differ.
            strSql += " WHERE `anomes`  = " & Format(dtpMesAno.Value, "yyyyMM") & " "
            strSql += "   AND `enviado` = 0 "

            If Consultar(strSql, adoRegistro) Then

                With adoRegistro
                    If .State = ADODB.ObjectStateEnum.adStateOpen Then
                        If .RecordCount > 0 Then

                            ' All inserts and updates for the month run in one transaction; any
                            ' exception jumps to the Catch, which issues ROLLBACK.
                            Executar("START TRANSACTION")
                            Do While Not .EOF

                                lngAnoMes = ValidarCampo(.Fields("anomes"))

                                ' Each source row becomes a convenios record with sit 'Novo' and
                                ' the computed period, with id_codigo stored as the convenio code.
                                strSql = "INSERT INTO `" & strBD_FatWin & "`.`convenios` SET "
                                strSql &= "`zona` = '" & ValidarCampo(.Fields("zona")) & "', "
                                strSql &= "`livro` = '" & ValidarCampo(.Fields("livro")) & "', "
                                strSql &= "`conta` = '" & ValidarCampo(.Fields("conta")) & "', "
                                strSql &= "`cons_id` = " & ValidarCampo(.Fields("cons_id")) & ", "
                                strSql &= "`unid_id` = " & ValidarCampo(.Fields("unid_id")) & ", "
                                strSql &= "`convenio` = '" & ValidarCampo(.Fields("id_codigo")) & "', "
                                strSql &= "`valor` = " & SetDoubleMySql(ValidarCampo(.Fields("valor"))) & ", "
                                strSql &= "`dt_ini` = '" & Format(dtDataInicio, "yyyy-MM-dd") & "', "
                                strSql &= "`dt_fim` = '" & Format(dtDataTermino, "yyyy-MM-dd") & "', "
                                strSql &= "`dt_cadastro` = CONVERT(CURRENT_DATE USING latin1), "
                                strSql &= "`ref` = '" & ValidarCampo(.Fields("referencia")) & "', "
                                strSql &= "`sit` = 'Novo' "

                                Executar(strSql)


                                ' The same row is also written to convenios_taxas_diversos with no
                                ' payment date, the logged-in user's id, and the same value and
                                ' period as the convenios record.
                                strSql = "INSERT INTO `convenios_taxas_diversos` SET "
                                strSql &= "`id_consumidor` = " & ValidarCampo(.Fields("id_consumidor")) & ", "
                                strSql &= "`id_uc` = " & ValidarCampo(.Fields("id_uc")) & ", "
                                strSql &= "`id_codigo` = " & ValidarCampo(.Fields("id_codigo")) & ", "
                                strSql &= "`descricao` = '" & ValidarCampo(.Fields("descricao")) & "', "
                                strSql &= "`referencia` = '" & ValidarCampo(.Fields("referencia")) & "', "
                                strSql &= "`valor` = " & SetDoubleMySql(ValidarCampo(.Fields("valor"))) & ", "
                                strSql &= "`data_inicio` = '" & Format(dtDataInicio, "yyyy-MM-dd") & "', "
                                strSql &= "`data_termino` = '" & Format(dtDataTermino, "yyyy-MM-dd") & "', "
                                strSql &= "`data_pagamento` = NULL, "
                                strSql &= "`id_usuario` = " & usuario.id & ", "
                                strSql &= "`data_hora_usuario` =  CONVERT(CURRENT_TIMESTAMP() USING latin1), "
                                strSql &= "`situacao` = '', "
                                strSql &= "`id_class_comercial`='" & ValidarCampo(.Fields("id_class_comercial")) & "'"

                                Executar(strSql, True, True)

                                ' This update flags every still-unsent row of the month at once,
                                ' so on later iterations of the loop it matches no rows.
                                strSql = "UPDATE `anexoiii_ressarcimento` SET `enviado` = 1, `data_envio` = CURRENT_TIMESTAMP() "
                                strSql &= " WHERE `anomes`  = " & Format(dtpMesAno.Value, "yyyyMM")
                                strSql &= "   AND `enviado` = 0 "

                                Executar(strSql, True, True)

                                .MoveNext()
                            Loop
                            ' COMMIT is reached only after every row's two inserts and the update
                            ' have run without an exception.
                            Executar("COMMIT")
                            MsgBox("Gravado no faturamento com sucesso.", MsgBoxStyle.Information)

                        Else
                            ' Closed so that the same Recordset object can be used for the second
                            ' query.
                            .Close()

                            strSql = "SELECT * FROM `anexoiii_ressarcimento` "
                            strSql &= " WHERE `anomes`"

                            strSql = "SELECT * FROM `anexoiii_ressarcimento` "
                            strSql &= " WHERE `anomes`  = " & Format(dtpMesAno.Value, "yyyyMM") & " "
                            strSql &= "   AND `enviado` = 1 "
                            ' This query on rows already sent is used only to choose which message
                            ' to show.
                            If Consultar(strSql, adoRegistro, True) Then
                                If .State = ADODB.ObjectStateEnum.adStateOpen Then
                                    If .RecordCount > 0 Then

                                        ' The message is pluralised from RecordCount: more than
                                        ' one row adds the plural endings, while exactly one row
                                        ' keeps the singular.
                                        MsgBox("O" & IIf(.RecordCount > 1, "s", "") & " ressarcimento" & IIf(.RecordCount > 1, "s", "") & " de " & Format(dtpMesAno.Value, "MM/yyyy") & " já fo" & IIf(.RecordCount > 1, "ram", "i") & " enviado" & IIf(.RecordCount > 1, "s", "") & " para o faturamento!", _
                                               vbExclamation)

                                    Else
                                        MsgBox("Não existe ressarcimento de " + Format(dtpMesAno.Value, "MM/yyyy") + " para ser enviado para o faturamento! Favor verificar o relatório do anexo III.", vbExclamation)
                                    End If
                                End If
                            End If
                        End If
                        ' Closes the recordset at the end of whichever path was taken.
                        .Close()
                    End If
                End With

            End If

        Catch ex As Exception
            ' Undoes the inserts and updates of the open transaction before reporting the failure.
            Executar("ROLLBACK")
            If adoRegistro IsNot Nothing AndAlso adoRegistro.State = ADODB.ObjectStateEnum.adStateOpen Then adoRegistro.Close()
            MsgBox("Ocorreu um erro ao gravar o ressarcimento no faturamento!", MsgBoxStyle.Exclamation)
        End Try

        adoRegistro = Nothing

    End Sub
#End Region

#Region " Estrutura "
    ''' <summary>
    ''' Fills the result grid with the tmp_relatorio_atendimento rows for model alngModelo, in ordem
    ''' order. Errors are shown in a message box, and the grid keeps whatever rows were added before
    ''' the failure.
    ''' </summary>
    Private Sub CarregaDataGridView(ByVal alngModelo As Long)
        Dim strValor As String = ""


        Dim strSql As String = ""
        Dim adoRegistro As ADODB.Recordset
        adoRegistro = New ADODB.Recordset

        'Prepara o DataGridView
        PreparaDataGridView()

        Try

            strSql = "SELECT ordem, descricao,artigo,padrao,quantidade,prazo_medio,quantidade_maior,valor "
            strSql = strSql & "FROM tmp_relatorio_atendimento WHERE id_modelo = " & alngModelo & " ORDER BY `ordem` ASC"

            If Consultar(strSql, adoRegistro) Then
                With adoRegistro
                    If .State = ADODB.ObjectStateEnum.adStateOpen Then
                        If .RecordCount > 0 Then
                            dtwRegistros = dtsDados.Tables(0).NewRow
                            ' A throwaway new row gives access to the table, whose old rows are
                            ' cleared before the refill.
                            dtwRegistros.Table.Rows.Clear()
                            Do While Not .EOF
                                dtwRegistros = dtsDados.Tables(0).NewRow

                                For intCount As Integer = 0 To .Fields.Count - 1
                                    ' Nulls become empty strings. Each field is copied by its
                                    ' query name, so the select list must match the column names
                                    ' created in PreparaDataGridView.
                                    strValor = IIf(IsDBNull(.Fields(.Fields(intCount).Name).Value), "", .Fields(.Fields(intCount).Name).Value)
                                    'Definir aqui formatar o valor.
                                    If .Fields(intCount).Name = "prazo_medio" Then
                                        ' Non-numeric text falls back to 0 before formatting, so
                                        ' an empty prazo_medio becomes "0.00". The counts below
                                        ' use "#0", which rounds; for example, 3.6 becomes "4".
                                        strValor = Format(CDbl(IIf(IsNumeric(strValor), strValor, 0)), "#,##0.00")
                                    ElseIf .Fields(intCount).Name = "quantidade" Then
                                        strValor = Format(CDbl(IIf(IsNumeric(strValor), strValor, 0)), "#0")
                                    ElseIf .Fields(intCount).Name = "quantidade_maior" Then
                                        strValor = Format(CDbl(IIf(IsNumeric(strValor), strValor, 0)), "#0")
                                    ElseIf .Fields(intCount).Name = "valor" Then
                                        strValor = Format(CDbl(IIf(IsNumeric(strValor), strValor, 0)), "#,##0.00")
                                    End If

                                    dtwRegistros.Item(.Fields(intCount).Name) = strValor
                                Next

                                dtsDados.Tables(0).Rows.Add(dtwRegistros)

                                ' AcceptChanges after each added row marks the rows as Unchanged
                                ' in the dataset.
                                dtsDados.AcceptChanges()
                                .MoveNext()
                            Loop
                        End If
                        .Close()
                    End If
                End With
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, strTituloMensagem)
        End Try

    End Sub
    ''' <summary>
    ''' Rebuilds the table and the grid from scratch on each call. DataSource is detached first
    ''' because a DataGridView refuses Rows.Clear while it is bound.
    ''' </summary>
    Private Sub PreparaDataGridView()
        With dwgResultado
            .DataSource = Nothing
            .Columns.Clear()
            .Rows.Clear()
        End With

        With dtsDados
            .Tables.Clear()
            ' dtbTabela is reused: Tables.Clear removes it from the set, it is added back, and
            ' then its old columns and rows are emptied.
            .Tables.Add(dtbTabela)

            If .Tables(0).Columns.Count > 0 Then .Tables(0).Columns.Clear()
            If .Tables(0).Rows.Count > 0 Then .Tables(0).Rows.Clear()

            .Tables(0).Columns.Add("ordem", GetType(System.Int32))
            .Tables(0).Columns.Add("descricao", GetType(System.String))
            .Tables(0).Columns.Add("artigo", GetType(System.String))
            .Tables(0).Columns.Add("padrao", GetType(System.String))
            .Tables(0).Columns.Add("quantidade", GetType(System.Double))
            .Tables(0).Columns.Add("prazo_medio", GetType(System.Double))
            .Tables(0).Columns.Add("quantidade_maior", GetType(System.Double))
            .Tables(0).Columns.Add("valor", GetType(System.Double))

            ' Binding creates one grid column per table column, and the styling below looks those
            ' columns up by name, so the names must match exactly.
            dwgResultado.DataSource = .Tables(0)
        End With

        With dwgResultado
            .Columns("ordem").HeaderText = "Ordem"
            .Columns("ordem").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ' ordem only sets the row order and stays hidden.
            .Columns("ordem").Visible = False


            .Columns("descricao").HeaderText = "Descrição"
            .Columns("descricao").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomLeft
            .Columns("descricao").DefaultCellStyle.WrapMode = DataGridViewTriState.True
            .Columns("descricao").Width = 293

            .Columns("artigo").HeaderText = "Artigo"
            .Columns("artigo").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("artigo").Width = 60

            .Columns("padrao").HeaderText = "Padrão"
            .Columns("padrao").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            .Columns("quantidade").HeaderText = "Qtde"
            .Columns("quantidade").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("quantidade").DefaultCellStyle.Format = "#0"
            .Columns("quantidade").Width = 50

            .Columns("prazo_medio").HeaderText = "Prazo Médio"
            .Columns("prazo_medio").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("prazo_medio").DefaultCellStyle.Format = "#,##0.00"
            .Columns("prazo_medio").Width = 80

            .Columns("quantidade_maior").HeaderText = "Qtde Maior"
            .Columns("quantidade_maior").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("quantidade_maior").Width = 50
            .Columns("quantidade_maior").DefaultCellStyle.Format = "#0"

            .Columns("valor").HeaderText = "Valor"
            .Columns("valor").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("valor").Width = 100
            ' C2 shows valor as currency with two decimals in the current culture.
            .Columns("valor").DefaultCellStyle.Format = "C2"
        End With

    End Sub
#End Region

#Region "Processar"

    ''' <summary>
    ''' Processing is blocked once any anexoiii_os row of the month has xml_gerado = 1. LIMIT 0, 1
    ''' is appended to the condition so the check reads at most one row.
    ''' </summary>
    Private Sub tsbProcessar_Click(sender As System.Object, e As System.EventArgs) Handles tsbProcessar.Click
        Dim bolExiste As Boolean

        bolExiste = VerificaRegistroTabela("id", "anexoiii_os", "ano_mes = " & Format(dtpMesAno.Value, "yyyyMM") & " AND `xml_gerado` = 1 LIMIT 0, 1")

        If Not bolExiste Then
            ' Processar runs only when no XML has been generated for the month.
            Processar()
        Else
            MsgBox("O Mês/Ano: " & Format(dtpMesAno.Value, "MM/yyyy") & " já foi gerado o arquivo XML." & vbCrLf & vbCrLf & _
            "Por razões de segurança não será possível processar!" & vbCrLf & vbCrLf & _
            "Para visualizar os dados: " & vbCrLf & vbCrLf & _
            "1) Informe o mês e ano no campo referente." & vbCrLf & _
            "2) Clique no botão pesquisar.", MsgBoxStyle.Information, strTituloMensagem)
        End If

    End Sub
#End Region

End Class
