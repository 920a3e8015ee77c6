' Records the forwarding of a complaint (ouvidoria) to a sector and user, either interactively or
' hidden and unattended. Pesquisar fills the protocol numbers, the complaint deadline and the
' latest control record, and proposes a limit date. Salvar then inserts or updates the forwarding
' row and marks the complaint as forwarded, both inside one transaction. In manual mode the user
' picks a sector, which reloads the user list, and tsbSalvar_Click checks the dates before saving.
' In automatic mode Load runs Pesquisar, DefineSetorUsuarioAtendimentoComercial and Salvar in that
' order, with no validation or messages, and the form closes itself.
Imports Modulos.classPrincipal
Imports Modulos.classMySQL

Public Class frmReclamacaoOuvidoriaEncaminhamento

    ''' <summary>
    ''' Complaint id used as the key in every query and in the forwarding row.
    ''' </summary>
    Private iintIdOuvidoria As Integer = 0
    ''' <summary>
    ''' Only "PE" enables the save button in manual mode.
    ''' </summary>
    Private istrEstado As String = ""
    Private istrEstadoSetor As String = ""
    ''' <summary>
    ''' 1 makes Load run the hidden automatic path; 0 shows the form, refreshes the owner on close
    ''' and shows the success message.
    ''' </summary>
    Private iintAutomatico As Integer = 0
    ''' <summary>
    ''' When not blank, this prefills the observation box, and so reaches the saved observacao in
    ''' both modes.
    ''' </summary>
    Private istrTextoPadrao As String = ""

    ''' <summary>
    ''' Default sector and user for automatic mode, filled only by
    ''' DefineSetorUsuarioAtendimentoComercial; if no row matches they stay 0 and "" and are written
    ''' as such.
    ''' </summary>
    Private iintIdUsuarioPadrao As Integer = 0
    Private istrDsUsuarioPadrao As String = ""
    Private iintIdSetorPadrao As Integer = 0
    Private istrDsSetorPadrao As String = ""


    ''' <summary>
    ''' Only stores the arguments; queries wait until Load, so Owner is already set when they run.
    ''' </summary>
    Public Sub New(ByVal pintIdOuvidoria As Integer, ByVal pstrEstado As String, ByVal pstrEstado_Setor As String, Optional ByVal pintAutomatico As Integer = 0, Optional ByVal pstrTextoPadrao As String = "")

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        iintIdOuvidoria = pintIdOuvidoria
        istrEstado = pstrEstado
        istrEstadoSetor = pstrEstado_Setor
        iintAutomatico = pintAutomatico
        istrTextoPadrao = pstrTextoPadrao

    End Sub

    ''' <summary>
    ''' In manual mode the owner's Pesquisar is called by name (late bound) so its list shows the
    ''' new status. The owner is then brought forward and this form disposed, whichever path closed
    ''' it.
    ''' </summary>
    Private Sub frmReclamacaoOuvidoriaEncaminhamento_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        If iintAutomatico = 0 Then

            If Not (Me.Owner Is Nothing) Then
                CallByName(Me.Owner, "Pesquisar", CallType.Method)
            End If

        End If

        Me.Owner.BringToFront()

        Me.Dispose()

    End Sub

    Private Sub frmReclamacaoOuvidoriaEncaminhamento_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' SuppressKeyPress stops the Escape key from reaching other controls; closing goes through
        ' the same button as a click.
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then
            e.SuppressKeyPress = True
            Call Me.tsbFechar.PerformClick()
        End If

    End Sub


    Private Sub frmCadastroOuvidoriaEncaminhamento_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim objComboBox As ComboBox

        ' Runs before either branch, so the automatic save also stores this text.
        If istrTextoPadrao.Trim <> "" Then
            Me.txtObservacao.Text = istrTextoPadrao
        End If

        ' Automatic mode: Salvar is called directly, so the user-count and deadline checks in
        ' tsbSalvar_Click never apply. The limit date still comes capped by Pesquisar.
        If iintAutomatico = 1 Then

            Me.Visible = False

            Call Pesquisar()

            Call DefineSetorUsuarioAtendimentoComercial()

            Call Salvar()

        Else
            ' Manual mode reads Owner here, so it needs an owner form.
            Me.Icon = Me.Owner.Icon

            If istrEstado = "PE" Then
                Me.tsbSalvar.Enabled = True
            Else
                Me.tsbSalvar.Enabled = False
            End If

            Me.tsbFechar.Enabled = True
            Me.ControlBox = True


            ' Sectors are loaded before Pesquisar; with none, the form closes at once, because
            ' there is nothing to forward to.
            objComboBox = Me.cmbSetor
            Call Modulos.classPrincipal.CarregaTabelaComboBox(objComboBox, "ouvidoria_setor", "id", "descricao", "", "descricao", "ASC", Nothing, True)
            Me.cmbSetor = objComboBox

            If Me.cmbSetor.Items.Count > 0 Then
                ' ----- Carrega os dados do sub protocolo
                Call Pesquisar()
            Else
                MsgBox("Não existe cadastro de setor de atendimento!" & vbNewLine & _
                       "Cadastre algum setor para poder realizar o encaminhamento ", MsgBoxStyle.Exclamation, strTituloMensagem)
                Me.tsbFechar.PerformClick()
            End If

        End If


    End Sub

    ''' <summary>
    ''' Reloads the user list to the users of the chosen sector, filtered by that sector's id
    ''' (column 0 of the selected item). tsbSalvar_Click reads the resulting item count.
    ''' </summary>
    Private Sub cmbSetor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSetor.SelectedIndexChanged

        Dim objComboBox As ComboBox

        objComboBox = Me.cmbUsuarios
        Call Modulos.classPrincipal.CarregaTabelaComboBox(objComboBox, "ouvidoria_usuario_setor", "id_ouvidoria_usuario", "nome_ouvidoria_usuario", "id_ouvidoria_setor = " & Modulos.classPrincipal.GetValorComboBoxDDS(Me.cmbSetor, 0), "nome_ouvidoria_usuario", "ASC", Nothing, True)
        Me.cmbUsuarios = objComboBox

    End Sub

    ''' <summary>
    ''' Finds the default user of the sector whose description contains "Atendimento" then
    ''' "Comercial" and which is flagged setor_padrao = 1. Only the first row returned is read; NULL
    ''' columns become 0 or "".
    ''' </summary>
    Private Sub DefineSetorUsuarioAtendimentoComercial()

        Dim strSQL As String = ""
        Dim rsReader As New ADODB.Recordset

        strSQL = "SELECT * " & vbNewLine & _
                 "   FROM `ouvidoria_usuario_setor` " & vbNewLine & _
                 " WHERE `descricao_ouvidoria_setor` like '%Atendimento%Comercial%' " & vbNewLine & _
                 "   AND `setor_padrao` = 1 "

        If classMySQL.Consultar(strSQL, rsReader, True, True) = True Then
            With rsReader
                If .State = ADODB.ObjectStateEnum.adStateOpen Then

                    If .RecordCount > 0 Then
                        iintIdUsuarioPadrao = CType(IIf(IsDBNull(.Fields("id_ouvidoria_usuario").Value), 0, .Fields("id_ouvidoria_usuario").Value), Integer)
                        istrDsUsuarioPadrao = CType(IIf(IsDBNull(.Fields("nome_ouvidoria_usuario").Value), "", .Fields("nome_ouvidoria_usuario").Value), String)

                        iintIdSetorPadrao = CType(IIf(IsDBNull(.Fields("id_ouvidoria_setor").Value), 0, .Fields("id_ouvidoria_setor").Value), Integer)
                        istrDsSetorPadrao = CType(IIf(IsDBNull(.Fields("descricao_ouvidoria_setor").Value), "", .Fields("descricao_ouvidoria_setor").Value), String)

                    End If

                    ' Closed only when open; a failed query leaves the defaults untouched.
                    .Close()
                End If
            End With
        End If

        rsReader = Nothing

    End Sub


    ''' <summary>
    ''' The start date comes from the database server clock rather than the local one, and the
    ''' deadline starts at 1900-01-01 in case no complaint row is found.
    ''' </summary>
    Private Sub Pesquisar()

        Dim datPrazoReclamacao As Date = CType("01/01/1900 00:00:00", Date)
        Dim rsReader As ADODB.Recordset
        Dim strSQL As String = ""

        rsReader = New ADODB.Recordset

        dtpInicio.Value = Modulos.classPrincipal.GetDataHoraMySQL

        strSQL = "SELECT * "
        strSQL += "  FROM `ouvidoria` "
        strSQL += " WHERE `id` = " & iintIdOuvidoria & " "

        If classMySQL.Consultar(strSQL, rsReader, True, True) = True Then

            With rsReader
                If .State = ADODB.ObjectStateEnum.adStateOpen Then

                    If .RecordCount > 0 Then
                        ' A NULL protocol displays as 0.
                        txtProtocolo.Text = IIf(IsDBNull(.Fields("protocolo").Value), 0, .Fields("protocolo").Value)
                        txtProtocoloSub.Text = IIf(IsDBNull(.Fields("protocolo_sub").Value), 0, .Fields("protocolo_sub").Value)

                        datPrazoReclamacao = CType(IIf(IsDBNull(.Fields("data_prazo").Value), "01/01/1900 00:00:00", .Fields("data_prazo").Value), Date)

                        dtpPrazo.Value = datPrazoReclamacao
                    End If

                    .Close()
                End If
            End With
        End If

        strSQL = "SELECT * "
        strSQL += "  FROM `ouvidoria_controle` "
        strSQL += " WHERE `id_ouvidoria` = " & iintIdOuvidoria & " "
        ' Descending id with LIMIT 0, 1 picks the most recent control record for this complaint.
        strSQL += " ORDER BY `id` DESC LIMIT 0, 1 "

        If classMySQL.Consultar(strSQL, rsReader, True, True) = True Then

            With rsReader
                If .State = ADODB.ObjectStateEnum.adStateOpen Then

                    If .RecordCount > 0 Then
                        ' The id is zero-padded to 11 digits, e.g. 42 becomes "00000000042";
                        ' Salvar later turns it back into a number.
                        txtIdOuvidoriaControle.Text = Format(IIf(IsDBNull(.Fields("id").Value), 0, .Fields("id").Value), StrDup(11, "0"))
                        txtOuvidoriaUsuario.Text = IIf(IsDBNull(.Fields("nome_usuario").Value), "", .Fields("nome_usuario").Value)
                    End If

                    .Close()
                End If
            End With
        End If

        ' Proposed limit is start plus 5 days, capped at the complaint deadline. Example: start 10
        ' March 09:00 and deadline 12 March 18:00 give 15 March, capped to 12 March 18:00. With no
        ' complaint row the cap is 1900-01-01.
        dtpLimite.Value = DateAdd(DateInterval.Day, 5, dtpInicio.Value)

        If dtpLimite.Value > datPrazoReclamacao Then
            dtpLimite.Value = datPrazoReclamacao
        End If

        rsReader = Nothing

    End Sub

    Private Sub Salvar()

        ' Looks for an existing forwarding row for this control record and complaint; a result
        ' above 0 makes the save an UPDATE of that row, otherwise an INSERT. A non-numeric control
        ' id counts as 0.
        Dim lngCodigo As Integer = Modulos.classPrincipal.GetValorCampoTabela("`id`", "`ouvidoria_encaminhamento`", "`id_ouvidoria_controle` = " & System.Convert.ToInt64(IIf(IsNumeric(txtIdOuvidoriaControle.Text) = True, txtIdOuvidoriaControle.Text, 0)) & " AND `id_ouvidoria_controle_ouvidoria` = " & iintIdOuvidoria, 0, True)
        Dim strSQL As String = ""

        Try

            ' Both the forwarding row and the complaint status change run in one transaction, so
            ' either both persist or, in the Catch, both roll back.
            Call dbConnection.Execute("START TRANSACTION")

            If lngCodigo > 0 Then
                strSQL = "UPDATE `ouvidoria_encaminhamento` SET " & vbNewLine
            Else
                ' MySQL's INSERT ... SET form lets both statements share the column list built
                ' below.
                strSQL = "INSERT INTO `ouvidoria_encaminhamento` SET " & vbNewLine
            End If

            strSQL += " `id_ouvidoria_controle` = " & System.Convert.ToInt64(IIf(IsNumeric(txtIdOuvidoriaControle.Text) = True, txtIdOuvidoriaControle.Text, 0)) & ", " & vbNewLine
            strSQL += " `id_ouvidoria_controle_ouvidoria` = " & iintIdOuvidoria & ", " & vbNewLine

            strSQL += " `data_inicio` = '" & Format(dtpInicio.Value, "yyyy-MM-dd HH:mm:ss") & "', " & vbNewLine
            strSQL += " `data_limite` = '" & Format(dtpLimite.Value, "yyyy-MM-dd HH:mm:ss") & "', " & vbNewLine

            ' End date, notification date and notification count are reset on every save,
            ' including updates.
            strSQL += " `data_termino` = null, " & vbNewLine

            If iintAutomatico = 0 Then
                strSQL += " `id_ouvidoria_setor` = " & Modulos.classPrincipal.GetValorComboBoxDDS(cmbSetor, 0) & ", " & vbNewLine
                ' Backslashes are doubled before quotes are escaped, so the backslash added for a
                ' quote is not doubled again: O'Brien becomes O\'Brien.
                strSQL += " `descricao_ouvidoria_setor` = '" & Modulos.classPrincipal.GetValorComboBoxDDS(cmbSetor, 1).ToString.Replace("\", "\\").Replace("'", "\'") & "', " & vbNewLine

                strSQL += " `id_ouvidoria_usuario` = " & Modulos.classPrincipal.GetValorComboBoxDDS(cmbUsuarios, 0) & ", " & vbNewLine
                strSQL += " `descricao_ouvidoria_usuario` = '" & Modulos.classPrincipal.GetValorComboBoxDDS(cmbUsuarios, 1).ToString.Replace("\", "\\").Replace("'", "\'") & "', " & vbNewLine
            Else
                strSQL += " `id_ouvidoria_setor` = " & iintIdSetorPadrao & ", " & vbNewLine
                strSQL += " `descricao_ouvidoria_setor` = '" & istrDsSetorPadrao.Replace("\", "\\").Replace("'", "\'") & "', " & vbNewLine

                strSQL += " `id_ouvidoria_usuario` = " & iintIdUsuarioPadrao & ", " & vbNewLine
                strSQL += " `descricao_ouvidoria_usuario` = '" & istrDsUsuarioPadrao.Replace("\", "\\").Replace("'", "\'") & "', " & vbNewLine
            End If

            strSQL += " `observacao` = '" & txtObservacao.Text.Replace("\", "\\").Replace("'", "\'") & "', " & vbNewLine

            strSQL += " `data_notificacao` = null, " & vbNewLine
            strSQL += " `quantidade_notificacao` = 0, " & vbNewLine

            strSQL += " `id_usuario` = " & Modulos.classPrincipal.usuario.id & ", " & vbNewLine
            strSQL += " `nome_usuario` = '" & Modulos.classPrincipal.usuario.nome.Replace("\", "\\").Replace("'", "\'") & "', " & vbNewLine
            strSQL += " `data_hora_usuario` = '" & Format(Modulos.classPrincipal.GetDataHoraMySQL, "yyyy-MM-dd HH:mm:ss") & "' "

            If lngCodigo > 0 Then

                ' The WHERE repeats the lookup conditions, so only the row found above is updated.
                strSQL += vbNewLine & " WHERE `id` = " & lngCodigo & " "
                strSQL += vbNewLine & "   AND `id_ouvidoria_controle` = " & System.Convert.ToInt64(IIf(IsNumeric(txtIdOuvidoriaControle.Text) = True, txtIdOuvidoriaControle.Text, 0)) & " "
                strSQL += vbNewLine & "   AND `id_ouvidoria_controle_ouvidoria` = " & iintIdOuvidoria & " "

            End If
            dbConnection.Execute(strSQL)

            ' Marks the complaint's sub status as forwarded (EN) and the forwarding status as
            ' pending (PE).
            strSQL = "UPDATE `ouvidoria` SET " & vbNewLine
            strSQL += " `status_sub` = 'EN', " & vbNewLine
            strSQL += " `status_enc` = 'PE' " & vbNewLine
            strSQL += " WHERE `id` = " & iintIdOuvidoria & " "
            dbConnection.Execute(strSQL)


            Call dbConnection.Execute("COMMIT")

            If iintAutomatico = 0 Then
                MsgBox("O registro da Ecaminhamento foi gravado com sucesso!", MsgBoxStyle.Information)
            End If

            ' Closing triggers FormClosed, which refreshes the owner only in manual mode. After an
            ' error the form stays open.
            Me.tsbFechar.PerformClick()

        Catch ex As Exception
            MsgBox("Erro " & ex.Message.ToString, MsgBoxStyle.Critical, strTituloMensagem)
            ' ROLLBACK undoes the statements already run in this transaction.
            Call dbConnection.Execute("ROLLBACK")
        End Try

    End Sub

    Private Sub tsbSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalvar.Click

        ' Saving needs at least one user for the chosen sector, since the user combo supplies the
        ' user id and name.
        If cmbUsuarios.Items.Count > 0 Then

            ' A limit after the deadline is not saved: the limit is reset to start plus 5 days,
            ' capped at the deadline, and the user must save again.
            If dtpLimite.Value > dtpPrazo.Value Then
                MsgBox("A data limite para análise não pode ser superior ao prazo de " & Format(dtpPrazo.Value, "dd/MM/yyyy HH:mm:ss") & " da reclamação de ouvidoria!", MsgBoxStyle.Information, strTituloMensagem)
                dtpLimite.Value = DateAdd(DateInterval.Day, 5, dtpInicio.Value)
                If dtpLimite.Value > dtpPrazo.Value Then
                    dtpLimite.Value = dtpPrazo.Value
                End If
            Else
                Call Salvar()
            End If

        Else
            MsgBox("Não existe usuário definido para o setor " & Modulos.classPrincipal.GetValorComboBoxDDS(cmbSetor, 1) & "!" & vbNewLine & _
                   "Defina algum usuário para o setor " & Modulos.classPrincipal.GetValorComboBoxDDS(cmbSetor, 1) & ", para poder salvar o encaminhamento ", MsgBoxStyle.Exclamation, strTituloMensagem)
        End If

    End Sub

    Private Sub tsbFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbFechar.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Reloads sectors and reruns Pesquisar, which also resets the start and limit dates. Unlike
    ''' Load, an empty sector list leaves the form open.
    ''' </summary>
    Private Sub btnRecarregaSetores_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRecarregaSetores.Click

        Dim objComboBox As ComboBox

        objComboBox = Me.cmbSetor
        Call Modulos.classPrincipal.CarregaTabelaComboBox(objComboBox, "ouvidoria_setor", "id", "descricao", "", "descricao", "ASC", Nothing, True)
        Me.cmbSetor = objComboBox

        If Me.cmbSetor.Items.Count > 0 Then
            ' ----- Carrega os dados do sub protocolo
            Call Pesquisar()
        End If

    End Sub
End Class
