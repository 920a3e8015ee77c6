' Records the cut-off of a consumer unit's supply against one of its open notices. A unit is found
' either by zone, book and account or through the generic search form.
' PreencheDadosUnidadeConsumidora then fills the form and sets the two id fields, and
' LocalizaReavisos lists the open notices that match those ids. Clicking a grid row copies that
' notice into the detail fields, which tsbSalvar_Click validates before Salvar writes three
' updates in one transaction. After a successful save or a rejected unit, the form is cleared and
' the grid columns are removed.
Imports ADODB
Imports Modulos
Public Class frmRegistraCorte
    ''' <summary>
    ''' Unit id in the FatWin database, read from `unid_id_fatwin`. It filters the notice query and
    ''' is the WHERE key of the `unid&lt;grupo&gt;` update in Salvar.
    ''' </summary>
    Private ilngUId As Int64 = 0    'ultimo id da uc
    ''' <summary>
    ''' Consumer code read from `consumidor`.`consreg_fatwin`. Notices are only listed when both
    ''' this and ilngUId are above zero.
    ''' </summary>
    Private ilngCId As Int64 = 0    'ultimo Id do consumdiot
    ''' <summary>
    ''' Caption and one-letter code pairs handed unchanged to the search form. Their order matches
    ''' the six column names in the two arrays below.
    ''' </summary>
    Private istrP6_UC_Colunas(,) As String = {{"Código", "D"}, {"zlc", "C"}, {"Nome", "E"}, {"Sequência", "D"}, {"Rota", "D"}, {"Grupo", "D"}}
    Private istrP7_UC_ColunasLista() As String = {"`id`", "`zlc`", "`nome`", "`sequencia`", "`rota`", "`grupo`"}
    Private istrP8_UC_ColunasFiltro() As String = {"`id`", "`zlc`", "`nome`", "`sequencia`", "`rota`", "`grupo`"}

    ''' <summary>
    ''' Backslashes are doubled before quotes are escaped, so the backslashes added for quotes are
    ''' not doubled again. For example, a\b' becomes a\\b\'. Both single and double quotes are
    ''' covered because the history text is later embedded in a double-quoted literal.
    ''' </summary>
    Private Function EscapaSql(ByVal valor As String) As String
        Return Replace(Replace(Replace(valor, "\", "\\"), "'", "\'"), """", "\""")
    End Function

    Private Sub btnLocalizar_Click(sender As Object, e As EventArgs) Handles btnLocalizar.Click
        Dim strUC As String = ""    'para usar no campo ZLC no banco (11 chars)
        Dim lngIdUc As Int64 = 0

        Try
            LimparForm(gbxReavisos)
            LimparForm(gbxDadosCorte)

            If txtZona.Text <> "000" And txtZona.Text.Trim <> "" And
               txtLivro.Text <> "00" And txtLivro.Text.Trim <> "" And
               txtConta.Text <> "000000" And txtConta.Text.Trim <> "" Then
                ' Each part is left-padded and cut to a fixed width. For example, zona "5", livro
                ' "3", conta "123" gives "005" & "03" & "000123" = "00503000123", the 11-character
                ' key stored in `zlc`.
                strUC = Microsoft.VisualBasic.Right("000" & txtZona.Text, 3) & Microsoft.VisualBasic.Right("00" & txtLivro.Text, 2) & Microsoft.VisualBasic.Right("000000" & txtConta.Text, 6)
                ' Only a positive id from this lookup leads to loading. Otherwise the form keeps
                ' its cleared groups and the ids stay at zero.
                lngIdUc = GetValorCampoTabela("id", "uc", "zlc='" & EscapaSql(strUC) & "'", 0, True)

                ' Reset before loading so ids from a previously shown unit cannot reach
                ' LocalizaReavisos or Salvar when the new lookup finds nothing.
                Me.ilngCId = 0
                Me.ilngUId = 0
                'recupera o id da uc e popula o form com os dados de localizacao
                If lngIdUc > 0 Then
                    PreencheDadosUnidadeConsumidora(lngIdUc)
                End If
            Else
                MsgBox("Não foi informado corretamente os campos Zona, Livro, Conta!" & vbNewLine _
                       & "Preencha corretamente e tente novamente.", vbExclamation + vbOKOnly, strTituloMensagem)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbExclamation + vbOKOnly, strTituloMensagem)
        End Try
    End Sub

    ''' <summary>
    ''' Lists only notices with `sit` = 'E' for the current ids and zone/book/account, with the
    ''' earliest due date first. The column aliases are the captions dwgReavisos_Click reads by
    ''' name, so renaming one breaks the row selection. "Dias Vecto." is today minus the due date: a
    ''' notice due 10 days ago shows 10, and a future due date shows a negative number.
    ''' </summary>
    Private Sub LocalizaReavisos()
        Dim strSQL As String = ""

        Try
            strSQL = "SELECT `regnum` 'Seq.', `mesano` 'Ref.',`numnf` 'Fatura', `datareav` 'Emissão', " _
                     & "`dataentrega` 'Entrega', `prazoreav` 'Vecto', DATEDIFF(current_date(),`prazoreav`) 'Dias Vecto.'  " _
                     & "FROM " & strBD_FatWin & ".`concorte` " _
                     & "WHERE `cons_id` = " & ilngCId _
                     & "  AND `unid_id` = " & ilngUId _
                     & "  AND `zona` = '" & EscapaSql(txtZona.Text) & "' " _
                     & "  AND `livro` = '" & EscapaSql(txtLivro.Text) & "' " _
                     & "  AND `conta` = '" & EscapaSql(txtConta.Text) & "' " _
                     & "  AND `sit` = 'E' " _
                     & "ORDER BY `prazoreav` ASC "

            FillDataGrid(strSQL, dwgReavisos)
        Catch ex As Exception
            MsgBox(ex.Message, vbExclamation + vbOKOnly, strTituloMensagem)
        End Try
    End Sub

    ''' <summary>
    ''' Public because the search form is given this method's name as its callback target, so the
    ''' name must not change. It sets ilngUId and ilngCId as a side effect and then decides whether
    ''' the unit may be cut.
    ''' </summary>
    Public Sub PreencheDadosUnidadeConsumidora(ByVal pIdUc As Int64)
        Dim strZLC As String = ""
        Dim lngIdConsumdor As Int64 = 0
        Dim strSQL As String = ""
        Dim rec As New Recordset

        Try
            ' LEFT JOIN keeps units without a meter in the result. Their `numero_medidor` comes
            ' back NULL and is shown as an empty text.
            strSQL = "SELECT `uc`.*, `medidor`.`numero` `numero_medidor`  " _
                     & "FROM `uc`  " _
                     & "LEFT JOIN `" & strBD_Medicao & "`.`medidor` ON (`uc`.`id_medidor` = `medidor`.`id`) " _
                     & "WHERE `uc`.`id` = " & pIdUc

            If Consultar(strSQL, rec, True, True) Then
                With rec
                    If .State = ADODB.ObjectStateEnum.adStateOpen Then
                        If .RecordCount > 0 Then
                            'do banco
                            txtId.Text = pIdUc
                            lngIdConsumdor = IIf(IsDBNull(rec.Fields("id_consumidor").Value), 0, rec.Fields("id_consumidor").Value)

                            strZLC = IIf(IsDBNull(rec.Fields("zlc").Value), "", rec.Fields("zlc").Value)
                            ' The key is only split back into zone, book and account when it has
                            ' exactly 11 characters. Otherwise those text boxes keep what was
                            ' typed.
                            If strZLC.Length = 11 Then
                                txtZona.Text = Microsoft.VisualBasic.Left(strZLC, 3)
                                txtLivro.Text = Microsoft.VisualBasic.Mid(strZLC, 4, 2)
                                txtConta.Text = Microsoft.VisualBasic.Right(strZLC, 6)
                            End If

                            ' A NULL group defaults to "B". The group later selects the table name
                            ' in Salvar, so "B" targets `unidb`.
                            txtGrupo.Text = IIf(IsDBNull(rec.Fields("grupo").Value), "B", rec.Fields("grupo").Value)

                            ' A NULL situation is treated as "D" (Desligado). A code outside these
                            ' five leaves txtSituacao as it was.
                            Select Case IIf(IsDBNull(rec.Fields("situacao").Value), "D", rec.Fields("situacao").Value)
                                Case "L" : txtSituacao.Text = "Ligado"
                                Case "D" : txtSituacao.Text = "Desligado"
                                Case "C" : txtSituacao.Text = "Suspendido"
                                Case "I" : txtSituacao.Text = "Inativado"
                                Case "N" : txtSituacao.Text = "Não Ligado"
                            End Select

                            txtNumeroMedidor.Text = IIf(IsDBNull(rec.Fields("numero_medidor").Value), "", rec.Fields("numero_medidor").Value)
                            txtNome.Text = IIf(IsDBNull(rec.Fields("nome").Value), "", rec.Fields("nome").Value)
                            txtEndereco.Text = IIf(IsDBNull(rec.Fields("endereco").Value), "", rec.Fields("endereco").Value)
                            txtNumero.Text = IIf(IsDBNull(rec.Fields("numero").Value), "", rec.Fields("numero").Value)
                            txtComplemento.Text = IIf(IsDBNull(rec.Fields("complemento").Value), "", rec.Fields("complemento").Value)
                            txtQuadra.Text = IIf(IsDBNull(rec.Fields("quadra").Value), "", rec.Fields("quadra").Value)
                            txtLote.Text = IIf(IsDBNull(rec.Fields("lote").Value), "", rec.Fields("lote").Value)
                            txtBairro.Text = IIf(IsDBNull(rec.Fields("bairro").Value), "", rec.Fields("bairro").Value)
                            txtMunicipio.Text = IIf(IsDBNull(rec.Fields("cidade").Value), "", rec.Fields("cidade").Value)
                            ' NULL or 0 shows "Não". Any other value shows "Sim".
                            txtApSaude.Text = IIf(IIf(IsDBNull(rec.Fields("aparelho_saude").Value), 0, rec.Fields("aparelho_saude").Value) = 0, "Não", "Sim")
                            ilngUId = IIf(IsDBNull(rec.Fields("unid_id_fatwin").Value), 0, rec.Fields("unid_id_fatwin").Value)

                            'recupera o codigo do consumidor
                            ilngCId = GetValorCampoTabela("consreg_fatwin", "consumidor", "id=" & lngIdConsumdor, 0, True)
                        End If
                        .Close()
                    End If
                End With
            End If

            ' Only a unit whose situation reads "Ligado" (any case) continues. This check also
            ' runs when no record was read, so an empty or stale situation clears the whole form.
            If txtSituacao.Text.ToUpper <> "LIGADO" Then
                MsgBox("Esta unidade consumidora (" & txtZona.Text & "." & txtLivro.Text & "." & txtConta.Text _
                           & ") esta com a situação (" & txtSituacao.Text & ")." & vbNewLine & "Não será possível registrar a suspensão.", vbInformation + vbOKOnly, strTituloMensagem)

                'limpa a tela...
                LimparForm(Me)
                dwgReavisos.Columns.Clear()
            Else
                ' Both ids must be positive, otherwise the grid is left empty and no notice can be
                ' chosen.
                If ilngUId > 0 And ilngCId > 0 Then
                    LocalizaReavisos()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbExclamation + vbOKOnly, strTituloMensagem)
        Finally
            rec = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Clears the form and opens the search form without blocking. It passes this form, the
    ''' callback method name, the `uc` table and the column arrays, and asks for a result to be
    ''' returned.
    ''' </summary>
    Private Sub tsbPesquisar_Click(sender As Object, e As EventArgs) Handles tsbPesquisar.Click
        Dim frmPesq As New Apoio.UI.frmPesquisaSimples

        LimparForm(Me)
        dwgReavisos.Columns.Clear()

        frmPesq.p1FormOrigem = Me
        frmPesq.p2MetodoOrigem = "PreencheDadosUnidadeConsumidora"
        frmPesq.p3Tabela = "`uc`"
        frmPesq.p4CriterioOpcional = ""
        frmPesq.p5OrdemListagem = ""
        frmPesq.p6Colunas = istrP6_UC_Colunas
        frmPesq.p7ColunasLista = istrP7_UC_ColunasLista
        frmPesq.p8ColunasFiltro = istrP8_UC_ColunasFiltro
        frmPesq.p9RetornarResultado = True
        frmPesq.Show(Me)
    End Sub

    Private Sub tsbSalvar_Click(sender As Object, e As EventArgs) Handles tsbSalvar.Click
        Dim blnExecutaCorte As Boolean = False

        Try
            ' Checks run in order: a notice must be selected, a numeric reading must be given, and
            ' the cut date must be after the notice's due date.
            If Not IsNumeric(txtSequencia.Text) Then
                MsgBox("Obrigatório selecionar um reaviso!", vbInformation + vbOKOnly, strTituloMensagem)
            ElseIf Not IsNumeric(txtLeitura.Text) Then
                MsgBox("Obrigatório preencher o campo leitura do corte!", vbInformation + vbOKOnly, strTituloMensagem)
            ElseIf DateDiff(DateInterval.Day, CDate(IIf(IsDate(txtPrazo.Text), txtPrazo.Text, dtpCorte.Value)), dtpCorte.Value) <= 0 Then
                MsgBox("A data do corte (" & Format(dtpCorte.Value, "dd/MM/yyyy") _
                           & ") não pode ser inferior ou igual a data do vencimento do reaviso (" _
                           & Format(CDate(IIf(IsDate(txtPrazo.Text), txtPrazo.Text, dtpCorte.Value)), "dd/MM/yyyy") & ")!", vbInformation + vbOKOnly, strTituloMensagem)
            Else
                'registrar o corte...
                blnExecutaCorte = MsgBox("Deseja efetivar o corte da U.C. (" & txtZona.Text & "." & txtLivro.Text & "." & txtConta.Text _
                                             & ") com a seguinte data informada: " & Format(dtpCorte.Value, "dd/MM/yyyy") & "?", vbYesNo + vbDefaultButton2, strTituloMensagem) = vbYes

                If blnExecutaCorte Then
                    Salvar()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbExclamation + vbOKOnly, strTituloMensagem)
        End Try
    End Sub

    Private Sub Salvar()
        Dim strHistorico As String = ""
        Dim strSQL As String = ""
        Dim dtmRegistro As Date = CDate("01/01/1900 00:00:00")

        Try
            ' The registration timestamp comes from the database server's clock, not from
            ' dtpCorte. `datacorte` therefore records when the cut was saved, while the unit
            ' tables get the chosen cut date.
            dtmRegistro = GetDataHoraMySQL()

            ' The same history line is appended to both unit tables. It holds the invoice,
            ' reference month, cut date, reading, breaker flag and user name.
            strHistorico = "CORTADO PELA FATURA: " & txtFatura.Text _
                           & " " & txtMesAno.Text _
                           & " EM: " & Format(dtpCorte.Value, "dd/MM/yyyy") _
                           & " LEITURA: " & txtLeitura.Text _
                           & IIf(chkDesligadoDisjuntor.CheckState = CheckState.Checked, " DESLIGADO NO DISJUNTOR", "") _
                           & " Executado por: " & usuario.nome

            ' All three updates share dbConnection inside one transaction, so a failure in any of
            ' them reaches the ROLLBACK in the Catch.
            dbConnection.Execute("START TRANSACTION")

            'atualiza o reaviso
            strSQL = "UPDATE " & strBD_FatWin & ".`concorte` " _
                     & "SET " _
                     & "       `datacorte` = '" & Format(dtmRegistro, "yyyy-MM-dd HH:mm:ss") & "', " _
                     & "       `leitura`   = " & SetDoubleMySql(CDbl(txtLeitura.Text)) & ", " _
                     & "       `sit`       = IF(`sit`='P',`sit`,'C') " _
                     & "WHERE `regnum` = " & SetDoubleMySql(CDbl(txtSequencia.Text))

            dbConnection.Execute(strSQL)

            'atualiza a unidade consumidora 
            strSQL = "UPDATE " & strBD_FatWin & ".`unid" & LCase(txtGrupo.Text) & "` " _
                     & "SET " _
                     & "       `situacao`       = 'C', " _
                     & "       `data_corte`     = '" & Format(dtpCorte.Value, "yyyy-MM-dd") & "', " _
                     & "       `ult_leit_corte` = " & SetDoubleMySql(CDbl(txtLeitura.Text)) & ", " _
                     & "       `historico`      = CONCAT(IFNULL(`historico`, ''), " _
                     & "IF(`historico` IS NULL OR LENGTH(TRIM(`historico`)) = 0, '', CONVERT(""\r\n"" USING latin1)), " _
                     & "CONVERT(""" & EscapaSql(strHistorico) & """ USING latin1)) " _
                     & " WHERE `unid_id` = " & ilngUId

            dbConnection.Execute(strSQL)

            strSQL = "UPDATE `uc` SET " _
                    & "       `situacao`   = 'C', " _
                    & "       `data_corte` = '" & Format(dtpCorte.Value, "yyyy-MM-dd") & "', " _
                    & "       `historico`  = CONCAT(IFNULL(`historico`, ''), " _
                    & "IF(`historico` IS NULL OR LENGTH(TRIM(`historico`)) = 0, '', CONVERT(""\r\n"" USING latin1)), " _
                    & "CONVERT(""" & EscapaSql(strHistorico) & """ USING latin1)) " _
                    & " WHERE `id` = " & SetDoubleMySql(CDbl(txtId.Text))

            dbConnection.Execute(strSQL)

            dbConnection.Execute("COMMIT")

            MsgBox("Cortado a UC" & txtZona.Text & "." & txtLivro.Text & "." & txtConta.Text & ", com sucesso.", vbInformation + vbOKOnly, strTituloMensagem)
            LimparForm(Me)
            dwgReavisos.Columns.Clear()
        Catch ex As Exception
            MsgBox(ex.Message, vbExclamation + vbOKOnly, strTituloMensagem)
            ' The message is shown before the rollback runs. The form is not cleared, so the user
            ' can retry with the same data.
            dbConnection.Execute("ROLLBACK")
        End Try
    End Sub

    Private Sub SelecionaCampo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtZona.GotFocus, txtLivro.GotFocus, txtConta.GotFocus
        ' Late-bound call on sender; it works because all three handled controls are text boxes.
        sender.SelectAll()
    End Sub

    Private Sub SomenteInteger_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtZona.KeyPress, txtLivro.KeyPress, txtConta.KeyPress, txtLeitura.KeyPress
        SomenteInteger(e.KeyChar)
    End Sub

    ''' <summary>
    ''' Pads on leaving the field to the same widths used to build the `zlc` key, for example "7" in
    ''' txtZona becomes "007".
    ''' </summary>
    Private Sub Formata_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtZona.LostFocus, txtLivro.LostFocus, txtConta.LostFocus
        If sender.Name = "txtZona" Then
            sender.Text = Microsoft.VisualBasic.Right("000" & sender.Text, 3)
        ElseIf sender.Name = "txtLivro" Then
            sender.Text = Microsoft.VisualBasic.Right("00" & sender.Text, 2)
        ElseIf sender.Name = "txtConta" Then
            sender.Text = Microsoft.VisualBasic.Right("000000" & sender.Text, 6)
        End If
    End Sub

    Private Sub frmRegistraCorte_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Returns focus to the owning form, then releases this form's resources.
        Me.Owner.BringToFront()
        Me.Dispose()
    End Sub

    Private Sub tsbFechar_Click(sender As Object, e As EventArgs) Handles tsbFechar.Click
        Me.Close()
    End Sub

    Private Sub dwgReavisos_Click(sender As Object, e As EventArgs) Handles dwgReavisos.Click
        Try
            With dwgReavisos
                ' Copies the clicked notice into the detail fields only when exactly one row is
                ' selected. Values are read through the alias captions set in LocalizaReavisos.
                If .RowCount > 0 Then
                    If .SelectedRows.Count = 1 Then
                        txtSequencia.Text = .Item("Seq.", .CurrentRow.Index).Value
                        txtMesAno.Text = .Item("Ref.", .CurrentRow.Index).Value
                        txtFatura.Text = .Item("Fatura", .CurrentRow.Index).Value
                        ' A non-date value is shown as 01/01/1900. For the due date this stays a
                        ' valid date, so the date check in tsbSalvar_Click compares against it.
                        txtEmissao.Text = Format(IIf(IsDate(.Item("Emissão", .CurrentRow.Index).Value), .Item("Emissão", .CurrentRow.Index).Value, "01/01/1900"), "dd/MM/yyyy")
                        txtEntrega.Text = Format(IIf(IsDate(.Item("Entrega", .CurrentRow.Index).Value), .Item("Entrega", .CurrentRow.Index).Value, "01/01/1900"), "dd/MM/yyyy")
                        txtPrazo.Text = Format(IIf(IsDate(.Item("Vecto", .CurrentRow.Index).Value), .Item("Vecto", .CurrentRow.Index).Value, "01/01/1900"), "dd/MM/yyyy")
                        txtDiasVecto.Text = .Item("Dias Vecto.", .CurrentRow.Index).Value

                        'padrao a data do corte
                        dtpCorte.Value = GetDataHoraMySQL()
                    End If
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message, vbExclamation + vbOKOnly, strTituloMensagem)
        End Try
    End Sub

    Private Sub frmRegistraCorte_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            If Me.Owner IsNot Nothing Then
                Me.Icon = Me.Owner.Icon
            End If

            ' The cut date starts at the server's clock rather than the local machine's.
            dtpCorte.Value = GetDataHoraMySQL()
        Catch ex As Exception
            MsgBox(ex.Message, vbExclamation + vbOKOnly, strTituloMensagem)
        End Try
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        ' Opens the default instance of frmRegistraCorteConsulta without blocking, owned by this
        ' form.
        frmRegistraCorteConsulta.Show(Me)
    End Sub

End Class
