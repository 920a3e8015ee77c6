' Handles the meter and service-line (ramal) sections of the order-conclusion form. Key handlers
' limit several boxes to integer input and select text on focus. A meter id comes from the search
' helper or from Enter in the code box, and LocalizarMedidor loads that meter's fields and phase
' check boxes. LocalizarRamal loads an active ramal with a parameterized query and lists the units
' (`uc` rows) attached to it. The meter and ramal group boxes are enabled only while their check
' boxes are ticked. Both search buttons hand this form and the name of a public Localizar method
' to modPesquisa helpers.
Imports Modulos
Imports Modulos.classPrincipal
Imports Medicao.UI.modPesquisa

Partial Public Class frmOrdemServicoConclusaoAltCarga
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Selecting all on focus lets a new reading overwrite the old one instead of being appended to
    ''' it.
    ''' </summary>
    Private Sub txtMedidorLeitura_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMedidorLeitura.GotFocus
        txtMedidorLeitura.SelectAll()
    End Sub

    ''' <summary>
    ''' One handler serves both the reading box and the transformer code box, so it passes the
    ''' sender rather than a fixed control to SomenteInteger.
    ''' </summary>
    Private Sub txtMedidorLeitura_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMedidorLeitura.KeyPress, txtCodigoTransformador.KeyPress

        Call SomenteInteger(e.KeyChar, sender, False)

    End Sub

    Private Sub btPesqMedidor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesqMedidor.Click
        ' The search lists only meters with situacao 'V', while LocalizarMedidor also accepts 'I',
        ' so a typed id can load a meter the search would not offer.
        PesquisarMedidor(Me, "LocalizarMedidor", strBD_Medicao, "`md`.`situacao` = 'V'")
    End Sub
    ''' <summary>
    ''' Fills the meter group from one `medidor` row. It also sets the standard and breaker combos
    ''' by their three-digit code prefix and ticks the phase boxes from the meter's phase type and
    ''' fase_ligacao. Control then returns to the code box.
    ''' </summary>
    Public Sub LocalizarMedidor(ByVal Id_Medidor As Long)
        Dim tipoPadraoMedicao As Long = 0
        Dim id_disjuntor As Long = 0

        Dim strFaseLigacao As String = ""
        Dim strSQL As String = ""
        Dim tsRegistros As New ADODB.Recordset

        Try
            ' The id is a Long, so concatenating it can only add digits to the query text.
            strSQL = "SELECT * "
            strSQL &= "  FROM `" & strBD_Medicao & "`.`medidor` "
            strSQL &= " WHERE `id` = " & Id_Medidor & " "
            strSQL &= "   AND `situacao` IN('V' ,'I') "

            If classMySQL.Consultar(strSQL, tsRegistros, True, True) Then
                With tsRegistros
                    ' If the recordset is not open, or the query fails, nothing is shown and the
                    ' fields keep their previous values.
                    If .State = ADODB.ObjectStateEnum.adStateOpen Then
                        ' Only the current (first) record is read, because the id filter matches
                        ' at most one meter per id.
                        If .RecordCount > 0 Then

                            ' The code box shows the requested id, not a value read from the
                            ' record.
                            txtCodigoMedidor.Text = Id_Medidor

                            ' IIf evaluates both branches; passing a DBNull .Value as the unused
                            ' branch is harmless, and null columns become empty text.
                            txtMarca.Text = IIf(IsDBNull(.Fields("descricao_fabricante").Value) = True, "", .Fields("descricao_fabricante").Value)
                            txtModelo.Text = IIf(IsDBNull(.Fields("modelo").Value) = True, "", .Fields("modelo").Value)
                            txtNrMedidor.Text = IIf(IsDBNull(.Fields("numero").Value) = True, "", .Fields("numero").Value)
                            txtNrDigitos.Text = IIf(IsDBNull(.Fields("numero_digitos").Value) = True, "", .Fields("numero_digitos").Value)
                            ' The patrimonial number is not read from the record and is always
                            ' blanked.
                            txtNrPatrimonial.Text = ""
                            txtTipoMedidor.Text = IIf(IsDBNull(.Fields("descricao_tipo_medidor").Value) = True, "", .Fields("descricao_tipo_medidor").Value)
                            txtTensao.Text = IIf(IsDBNull(.Fields("descricao_tensao").Value) = True, "", .Fields("descricao_tensao").Value)
                            txtCorrente.Text = IIf(IsDBNull(.Fields("descricao_corrente").Value) = True, "", .Fields("descricao_corrente").Value)
                            txtConstante.Text = IIf(IsDBNull(.Fields("const_kwh").Value) = True, "", .Fields("const_kwh").Value)
                            txtMedidorLeitura.Text = IIf(IsDBNull(.Fields("ultima_leitura_kwh").Value) = True, "", .Fields("ultima_leitura_kwh").Value)

                            txtLacreMedidor.Text = IIf(IsDBNull(.Fields("lacre_medidor").Value) = True, "", .Fields("lacre_medidor").Value)
                            txtLacreCaixa.Text = IIf(IsDBNull(.Fields("lacre_caixa").Value) = True, "", .Fields("lacre_caixa").Value)
                            txtOutrosLacres.Text = IIf(IsDBNull(.Fields("outros_lacres").Value) = True, "", .Fields("outros_lacres").Value)

                            txtCodigoTransformador.Text = IIf(IsDBNull(.Fields("id_transformador").Value) = True, "", .Fields("id_transformador").Value)
                            txtDescricao_Transformador.Text = IIf(IsDBNull(.Fields("descricao_transformador").Value) = True, "", .Fields("descricao_transformador").Value)

                            ' Fallback when the meter row carries a transformer id but no
                            ' description. For example, id "12" with an empty description reads
                            ' descricao_almox from `transformador` where `id` = 12. Ids of zero or
                            ' below are skipped.
                            If Me.txtDescricao_Transformador.Text.Trim = "" And IsNumeric(Me.txtCodigoTransformador.Text) Then
                                If CLng(Me.txtCodigoTransformador.Text) > 0 Then
                                    Me.txtDescricao_Transformador.Text = GetValorCampoTabela("descricao_almox", strBD_Medicao & ".`transformador`", "`id` = " & txtCodigoTransformador.Text, "", True)
                                End If
                            End If


                            txtDescricao_Tipo_Fase.Text = IIf(IsDBNull(.Fields("descricao_tipo_fase").Value) = True, "", .Fields("descricao_tipo_fase").Value)
                            strFaseLigacao = IIf(IsDBNull(.Fields("fase_ligacao").Value) = True, "", .Fields("fase_ligacao").Value)

                            ' Null becomes 0 so the lookup below is skipped. The Object returned
                            ' by IIf is converted implicitly to Long.
                            tipoPadraoMedicao = IIf(IsDBNull(.Fields("id_tipo_padrao_medicao").Value) = True, 0, .Fields("id_tipo_padrao_medicao").Value)
                            If tipoPadraoMedicao > 0 Then
                                ' The combo items start with a zero-padded code. A value of 7
                                ' searches for "007 - ", and FindString returns -1 when nothing
                                ' matches, which clears the selection.
                                cmbTipoPadraoMedicao.SelectedIndex = cmbTipoPadraoMedicao.FindString(Format(tipoPadraoMedicao, "000") & " - ")
                            End If
                            ' The breaker combo uses the same "000 - " prefix match as the
                            ' standard combo above.
                            id_disjuntor = IIf(IsDBNull(.Fields("id_disjuntor").Value) = True, 0, .Fields("id_disjuntor").Value)
                            If id_disjuntor > 0 Then
                                cmbDisjuntor.SelectedIndex = cmbDisjuntor.FindString(Format(id_disjuntor, "000") & " - ")
                            End If

                            ' The first letter of the phase type picks the branch: "M" allows one
                            ' phase, "B" two, and "T" or "P" three. Any other letter leaves A, B
                            ' and C as they were.
                            If Microsoft.VisualBasic.Left(txtDescricao_Tipo_Fase.Text, 1) = "M" Then
                                ' Only the first matching letter counts. "AB" gives A alone, and a
                                ' fase_ligacao with no A, B or C still ticks A.
                                If InStr(strFaseLigacao, "A") > 0 Then
                                    chkFaseA.Checked = True
                                    chkFaseB.Checked = False
                                    chkFaseC.Checked = False

                                ElseIf InStr(strFaseLigacao, "B") > 0 Then
                                    chkFaseA.Checked = False
                                    chkFaseB.Checked = True
                                    chkFaseC.Checked = False

                                ElseIf InStr(strFaseLigacao, "C") > 0 Then
                                    chkFaseA.Checked = False
                                    chkFaseB.Checked = False
                                    chkFaseC.Checked = True

                                Else
                                    chkFaseA.Checked = True
                                    chkFaseB.Checked = False
                                    chkFaseC.Checked = False

                                End If
                            ElseIf Microsoft.VisualBasic.Left(txtDescricao_Tipo_Fase.Text, 1) = "B" Then
                                ' All three are cleared first, so a value with no phase letters
                                ' leaves every box unticked in this branch.
                                chkFaseA.Checked = False
                                chkFaseB.Checked = False
                                chkFaseC.Checked = False

                                ' Pairs are tested before single letters, so "AC" ticks A and C.
                                ' "A" alone falls through to the single-letter case.
                                If InStr(strFaseLigacao, "A") > 0 And InStr(strFaseLigacao, "B") > 0 Then
                                    chkFaseA.Checked = True
                                    chkFaseB.Checked = True
                                    chkFaseC.Checked = False

                                ElseIf InStr(strFaseLigacao, "A") > 0 And InStr(strFaseLigacao, "C") > 0 Then
                                    chkFaseA.Checked = True
                                    chkFaseB.Checked = False
                                    chkFaseC.Checked = True

                                ElseIf InStr(strFaseLigacao, "B") > 0 And InStr(strFaseLigacao, "C") > 0 Then
                                    chkFaseA.Checked = False
                                    chkFaseB.Checked = True
                                    chkFaseC.Checked = True

                                ElseIf InStr(strFaseLigacao, "A") > 0 Then
                                    chkFaseA.Checked = True
                                    chkFaseB.Checked = False
                                    chkFaseC.Checked = False

                                ElseIf InStr(strFaseLigacao, "B") > 0 Then
                                    chkFaseA.Checked = False
                                    chkFaseB.Checked = True
                                    chkFaseC.Checked = False

                                ElseIf InStr(strFaseLigacao, "C") > 0 Then
                                    chkFaseA.Checked = False
                                    chkFaseB.Checked = False
                                    chkFaseC.Checked = True

                                End If


                            ElseIf Microsoft.VisualBasic.Left(txtDescricao_Tipo_Fase.Text, 1) = "T" Or Microsoft.VisualBasic.Left(txtDescricao_Tipo_Fase.Text, 1) = "P" Then
                                chkFaseA.Checked = False
                                chkFaseB.Checked = False
                                chkFaseC.Checked = False

                                ' The full set is tested first, then pairs, then single letters,
                                ' so "ABCN" ticks all three boxes. Neutral is handled below.
                                If InStr(strFaseLigacao, "A") > 0 And InStr(strFaseLigacao, "B") > 0 And InStr(strFaseLigacao, "C") > 0 Then
                                    chkFaseA.Checked = True
                                    chkFaseB.Checked = True
                                    chkFaseC.Checked = True

                                ElseIf InStr(strFaseLigacao, "A") > 0 And InStr(strFaseLigacao, "B") > 0 Then
                                    chkFaseA.Checked = True
                                    chkFaseB.Checked = True
                                    chkFaseC.Checked = False


                                ElseIf InStr(strFaseLigacao, "A") > 0 And InStr(strFaseLigacao, "C") > 0 Then
                                    chkFaseA.Checked = True
                                    chkFaseB.Checked = False
                                    chkFaseC.Checked = True

                                ElseIf InStr(strFaseLigacao, "B") > 0 And InStr(strFaseLigacao, "C") > 0 Then
                                    chkFaseA.Checked = False
                                    chkFaseB.Checked = True
                                    chkFaseC.Checked = True

                                ElseIf InStr(strFaseLigacao, "A") > 0 Then
                                    chkFaseA.Checked = True
                                    chkFaseB.Checked = False
                                    chkFaseC.Checked = False

                                ElseIf InStr(strFaseLigacao, "B") > 0 Then
                                    chkFaseA.Checked = False
                                    chkFaseB.Checked = True
                                    chkFaseC.Checked = False

                                ElseIf InStr(strFaseLigacao, "C") > 0 Then
                                    chkFaseA.Checked = False
                                    chkFaseB.Checked = False
                                    chkFaseC.Checked = True

                                End If

                            End If

                            ' Neutral is checked when fase_ligacao has an "N" and cleared
                            ' otherwise.
                            If InStr(strFaseLigacao, "N") > 0 Then
                                chkFaseN.Checked = True
                            Else
                                chkFaseN.Checked = False
                            End If

                        Else
                            ' No matching row, either an unknown id or a situacao other than 'V'
                            ' or 'I'.
                            MsgBox("O medidor '" & Id_Medidor & "' não foi localizado!", MsgBoxStyle.Exclamation)

                        End If

                    End If

                End With

            End If

            ' This runs whether or not a meter was found, but an exception skips it. Focus returns
            ' to the code box with its text selected for the next entry.
            Me.txtCodigoMedidor.Select()
            Me.txtCodigoMedidor.SelectAll()

        Catch ex As Exception
            ' Any failure in the query or while filling fields ends here. Fields filled before the
            ' failure keep their new values.
            MsgBox("Erro: " & ex.Message, MsgBoxStyle.Exclamation, strTituloMensagem)

        Finally
            ' The recordset is closed only when it is still open, because a failed query may leave
            ' it closed.
            If Not tsRegistros Is Nothing AndAlso tsRegistros.State = ADODB.ObjectStateEnum.adStateOpen Then tsRegistros.Close()
            tsRegistros = Nothing

        End Try

    End Sub

    Private Sub btLimparMedidor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btLimparMedidor.Click
        ' Clears the whole meter group, then puts the cursor back in the code box.
        LimparForm(Me.grpMedidor)
        Me.txtCodigoMedidor.Select()
    End Sub

    Private Sub txtCodigoMedidor_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoMedidor.GotFocus
        ' As with the reading box, a new code replaces the old one when the box is entered.
        txtCodigoMedidor.SelectAll()
    End Sub
    Private Sub txtCodigoMedidor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigoMedidor.KeyDown
        ' SuppressKeyPress stops the Enter key from reaching the box. An empty box does nothing,
        ' and any other text is converted with CLng and looked up.
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            If txtCodigoMedidor.Text <> "" Then
                LocalizarMedidor(CLng(Me.txtCodigoMedidor.Text))
            End If
        End If
    End Sub

    Private Sub txtCodigoMedidor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigoMedidor.KeyPress
        ' This box also passes itself to SomenteInteger.
        Call SomenteInteger(e.KeyChar, Me.txtCodigoMedidor, False)
    End Sub

    Private Sub txtUltimaLeitura_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtUltimaLeitura.KeyPress
        Call SomenteInteger(e.KeyChar, Me.txtUltimaLeitura, False)
    End Sub

    Private Sub btNovoRamal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNovoRamal.Click
        ' The registration form receives the database names and this form as its owner. Show(Me)
        ' opens it modeless and owned by this form.
        Dim oNovo As New Medicao.UI.frmCadastroRamal(strBD_Medicao, strBD_Almox, strBD_Vida, strBancoDados, Me)

        oNovo.Show(Me)

    End Sub

    Private Sub btPesqRamal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesqRamal.Click
        ' Only ramais with ativo=1 are listed, matching the `ativo` = 1 filter in LocalizarRamal.
        Medicao.UI.modPesquisa.PesquisarRamal(Me, "LocalizarRamal", strBD_Medicao, "ativo=1")
    End Sub

    Private Sub btPesqRamalAgrupado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesqRamalAgrupado.Click
        ' The grouped search gets no database name, and its filter limits it to rows with a
        ' non-zero id_ramal.
        modPesquisa.PesquisarRamalAgrupado(Me, "LocalizarRamal", "`id_ramal` <> 0 ")
    End Sub

    Private Sub btLimparRamal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btLimparRamal.Click
        ' Only the text fields are reset here. The list of units sharing the ramal is left for
        ' LocalizarRamal to clear.
        txtCodigoRamal.Clear()
        txtTipoLigacaoRamal.Clear()
        txtFaseLigacaoRamal.Clear()
        txtDescricaoAlmoxRamal.Clear()
        txtCodigoAlmoxRamal.Clear()
        txtFormacaoRamal.Clear()
    End Sub

    Private Sub chkRetiradaRamal_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkRetiradaRamal.CheckedChanged
        ' The ramal group can be edited only while the removal box is ticked.
        grpRamal.Enabled = chkRetiradaRamal.Checked
    End Sub

    Private Sub chkTrocaMedidor_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTrocaMedidor.CheckedChanged
        ' Likewise, the meter group is editable only while meter exchange is ticked.
        grpMedidor.Enabled = chkTrocaMedidor.Checked
    End Sub

    ''' <summary>
    ''' Loads active ramal pIdRamal into the ramal group, with the units that share it, as the other
    ''' conclusion forms do. Called by the ramal search, by frmCadastroRamal and on load with the
    ''' unit's current ramal. An id that is not found or not active leaves the group blank.
    ''' </summary>
    Public Sub LocalizarRamal(ByVal pIdRamal As Integer)
        Dim rsDados As ADODB.Recordset

        ' Calling the clear handler directly reuses its field reset. The list is cleared next
        ' because that handler does not touch it.
        btLimparRamal_Click(btLimparRamal, EventArgs.Empty)
        lvRamalAgrupado.Items.Clear()

        Try
            ' The id is bound to the ? placeholder rather than concatenated into the query. Only
            ' the database name is built into the text.
            rsDados = classMySQL.ExecutarComParametros("SELECT * FROM `" & strBD_Medicao & "`.`ramal` WHERE `id` = ? AND `ativo` = 1", pIdRamal)
            If rsDados.EOF Then Exit Sub

            txtCodigoRamal.Text = pIdRamal
            ' Builds the phase text in a fixed A, B, C, N order. For example, fase_A = 1, fase_C =
            ' 1 and fase_N = 1 give "ACN". A null column becomes "" and Val returns 0, so that
            ' phase is skipped.
            For Each fase As String In {"A", "B", "C", "N"}
                If Val(rsDados.Fields("fase_" & fase).Value.ToString) <> 0 Then txtFaseLigacaoRamal.Text &= fase
            Next
            ' Only "A" shows as aerial. Any other value, including null, shows as underground.
            txtTipoLigacaoRamal.Text = IIf(rsDados.Fields("tipo_ligacao").Value.ToString = "A", "Aérea", "Subterrânea")
            txtCodigoAlmoxRamal.Text = rsDados.Fields("id_almox").Value.ToString
            txtDescricaoAlmoxRamal.Text = rsDados.Fields("descricao_almox").Value.ToString
            txtFormacaoRamal.Text = rsDados.Fields("descricao_formacao").Value.ToString

            ' `uc` has no database prefix, so it resolves in the connection's current database,
            ' unlike `ramal` above. Each unit is added with its id as the item and its name as a
            ' subitem.
            rsDados = classMySQL.ExecutarComParametros("SELECT `id`, `nome` FROM `uc` WHERE `id_ramal` = ?", pIdRamal)
            While Not rsDados.EOF
                lvRamalAgrupado.Items.Add(rsDados.Fields("id").Value.ToString).SubItems.Add(rsDados.Fields("nome").Value.ToString)
                rsDados.MoveNext()
            End While
        Catch ex As Exception
            ' Errors go to classMySQL.TratarErro tagged with this method's name. Fields and list
            ' rows filled before the failure stay on screen.
            classMySQL.TratarErro("LocalizarRamal", "", ex, True, True)
        End Try
    End Sub
End Class
