' Shows one ombudsman complaint with its newest control entry, its newest forwarding entry and the
' linked service order, and lets the user record an analysis of it. Load sets whether saving is
' allowed from the sector state given to the constructor. It then calls Pesquisar, which chains
' its queries: the control id it loads filters the forwarding query, and the service order
' sequence it loads drives LocalizarOS. ValidaUsuarioSetor must run after Pesquisar because it
' reads that control id from the form. Salvar writes three statements in one MySQL transaction,
' and closing the form asks the owner form to run its own Pesquisar again.
Imports ADODB
Imports Modulos
Imports Modulos.classPrincipal

Public Class frmReclamacaoOuvidoriaAnalise
    ''' <summary>
    ''' Id of the complaint row in `ouvidoria`, set once by the constructor and used as a filter in
    ''' every query and in every statement Salvar writes.
    ''' </summary>
    Private iintIdOuvidoria As Integer = 0
    Private istrEstado As String = ""
    ''' <summary>
    ''' Sector state of the complaint. Load reads it, and only the exact value "PE" enables the save
    ''' button.
    ''' </summary>
    Private istrEstadoSetor As String = ""

    ''' <summary>
    ''' The caller supplies the complaint id and both states. They are stored after
    ''' InitializeComponent, so the Load handler sees them when the form is shown.
    ''' </summary>
    Public Sub New(pintIdOuvidoria As Integer, pstrEstado As String, pstrEstado_Setor As String)
        MyBase.New()

        ' Esta chamada é exigida pelo designer.
        InitializeComponent()

        ' Adicione qualquer inicialização após a chamada InitializeComponent().
        iintIdOuvidoria = pintIdOuvidoria
        istrEstado = pstrEstado
        istrEstadoSetor = pstrEstado_Setor
    End Sub

    ''' <summary>
    ''' Calls the owner's method named Pesquisar by late binding so the owner can reload its list
    ''' after an analysis. The owner must expose a public method with that name, or CallByName
    ''' throws at run time.
    ''' </summary>
    Private Sub frmReclamacaoOuvidoriaAnalise_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        If Not Me.Owner Is Nothing Then
            CallByName(Me.Owner, "Pesquisar", CallType.Method)
        End If

        Me.Owner.BringToFront()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Escape is routed through the close button, so it takes the same path as a click.
    ''' SuppressKeyPress stops the key from also reaching the focused control.
    ''' </summary>
    Private Sub frmReclamacaoOuvidoriaAnalise_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            e.SuppressKeyPress = True
            tsbFechar.PerformClick()
        End If
    End Sub

    Private Sub frmReclamacaoOuvidoriaAnalise_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        ' The icon is copied from the owner, so this form is expected to be shown with an owner
        ' set.
        Me.Icon = Me.Owner.Icon

        ' An analysis can only be saved while the sector state is "PE". In any other state the
        ' form is read-only.
        If istrEstadoSetor = "PE" Then
            tsbSalvar.Enabled = True
        Else
            tsbSalvar.Enabled = False
        End If

        ' Pesquisar has to run first. It fills txtIdOuvidoriaControle, and the check below places
        ' that text box in its SQL.
        Pesquisar()

        ' If the user declines the warning about another assignee, the form closes while it is
        ' still loading.
        If ValidaUsuarioSetor() = False Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Reads the newest forwarding entry for the current control id and this complaint, then
    ''' compares its assigned user with the logged-in user. It returns True when they match,
    ''' otherwise it returns whether the user answered Yes. If no row is found, the id stays 0 and
    ''' the name stays empty, so the question is asked unless usuario.id is also 0.
    ''' </summary>
    Private Function ValidaUsuarioSetor() As Boolean
        Dim rst As Recordset
        Dim strSQL As String = ""
        Dim strNomeUsuario As String = ""
        Dim intIdOuvidoriaUsuario As Integer = 0

        rst = New Recordset
        strSQL = "SELECT * "
        strSQL += "  FROM `ouvidoria_encaminhamento` "
        ' The text box holds a zero-padded id such as "00000000042". Concatenated into the SQL,
        ' MySQL reads it as the number 42.
        strSQL += " WHERE `id_ouvidoria_controle` = " & txtIdOuvidoriaControle.Text & " "
        strSQL += "   AND `id_ouvidoria_controle_ouvidoria` = " & iintIdOuvidoria & " "
        ' Sorting by id descending with LIMIT 0, 1 keeps only the most recent forwarding entry.
        strSQL += " ORDER BY `id` DESC LIMIT 0, 1 "

        If classMySQL.Consultar(strSQL, rst, True, True) Then
            With rst
                If .State = ADODB.ObjectStateEnum.adStateOpen Then
                    If .RecordCount > 0 Then
                        intIdOuvidoriaUsuario = IIf(IsDBNull(.Fields("id_ouvidoria_usuario").Value), 0, .Fields("id_ouvidoria_usuario").Value)
                        strNomeUsuario = IIf(IsDBNull(.Fields("descricao_ouvidoria_usuario").Value), "", .Fields("descricao_ouvidoria_usuario").Value)
                    End If

                    .Close()
                End If
            End With
        End If

        rst = Nothing

        If intIdOuvidoriaUsuario <> usuario.id Then
            ' DefaultButton2 makes No the default answer, so pressing Enter declines and the form
            ' closes.
            Return MsgBox("Esta reclamação de Ouvidoria foi destinada para o usuário " & strNomeUsuario & ". " & vbCrLf & _
                          "Nada impede que você faça a análise em seu lugar." & vbCrLf & _
                          "Deseja continuar?", _
                          MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "ATENÇÃO") = MsgBoxResult.Yes
        End If

        Return True
    End Function

    ''' <summary>
    ''' Fills the form with four queries that reuse one Recordset. The recordset is closed after
    ''' each query so that the next Consultar can open it again. At the end it loads the service
    ''' order details when a sequence is known.
    ''' </summary>
    Private Sub Pesquisar()
        Dim rst As Recordset
        Dim strSQL As String = ""
        Dim intIdUC As Integer = 0
        Dim datDataOS As Date = CDate("01/01/1900 00:00:00")

        rst = New Recordset

        ' dtpInicio is first set to the server's current time. It keeps that value when no
        ' forwarding row is found below.
        dtpInicio.Value = classPrincipal.GetDataHoraMySQL()

        strSQL = "SELECT * "
        strSQL += "  FROM `ouvidoria` "
        strSQL += " WHERE `id` = " & iintIdOuvidoria & " "

        If classMySQL.Consultar(strSQL, rst, True, True) Then
            With rst
                If .State = ADODB.ObjectStateEnum.adStateOpen Then
                    If .RecordCount > 0 Then
                        ' A null protocol or sub-protocol is shown as 0.
                        txtProtocolo.Text = IIf(IsDBNull(.Fields("protocolo").Value), 0, .Fields("protocolo").Value)
                        txtProtocoloSub.Text = IIf(IsDBNull(.Fields("protocolo_sub").Value), 0, .Fields("protocolo_sub").Value)
                        txtOuvidoriaUsuario.Text = IIf(IsDBNull(.Fields("nome_usuario").Value), "", .Fields("nome_usuario").Value)
                    End If

                    .Close()
                End If
            End With
        End If

        strSQL = "SELECT * "
        strSQL += "  FROM `ouvidoria_os` "
        ' There is no ORDER BY here, so if a complaint has several service orders, the first row
        ' the recordset returns is used.
        strSQL += " WHERE `id_ouvidoria` = " & iintIdOuvidoria

        If classMySQL.Consultar(strSQL, rst, True, True) Then
            With rst
                If .State = ADODB.ObjectStateEnum.adStateOpen Then
                    If .RecordCount > 0 Then
                        txtOSSequencia.Text = IIf(IsDBNull(.Fields("os_sequencia").Value), 0, .Fields("os_sequencia").Value)
                    End If

                    .Close()
                End If
            End With
        End If

        strSQL = "SELECT * "
        strSQL += "  FROM `ouvidoria_controle` "
        strSQL += " WHERE `id_ouvidoria` = " & iintIdOuvidoria & " "
        ' Only the newest control entry of the complaint is kept. Its id then filters the
        ' forwarding query below.
        strSQL += " ORDER BY `id` DESC LIMIT 0, 1 "

        If classMySQL.Consultar(strSQL, rst, True, True) Then
            With rst
                If .State = ADODB.ObjectStateEnum.adStateOpen Then
                    If .RecordCount > 0 Then
                        ' Pads the id to eleven digits, so id 42 becomes "00000000042". Salvar
                        ' later turns this back into a number with Val.
                        txtIdOuvidoriaControle.Text = Format(IIf(IsDBNull(.Fields("id").Value), 0, .Fields("id").Value), StrDup(11, "0"))
                    End If

                    .Close()
                End If
            End With
        End If

        strSQL = "SELECT * "
        strSQL += "  FROM `ouvidoria_encaminhamento` "
        ' This uses the control id written to the text box just above, so the two queries must
        ' stay in this order.
        strSQL += " WHERE `id_ouvidoria_controle` = " & txtIdOuvidoriaControle.Text & " "
        strSQL += "   AND `id_ouvidoria_controle_ouvidoria` = " & iintIdOuvidoria & " "
        strSQL += " ORDER BY `id` DESC LIMIT 0, 1 "

        If classMySQL.Consultar(strSQL, rst, True, True) Then
            With rst
                If .State = ADODB.ObjectStateEnum.adStateOpen Then
                    If .RecordCount > 0 Then
                        txtIdOuvidoriaEncaminhamento.Text = Format(IIf(IsDBNull(.Fields("id").Value), 0, .Fields("id").Value), StrDup(11, "0"))

                        ' Null dates fall back to 01/01/1900 00:00:00, and the string is converted
                        ' to Date on assignment. Because dtpInicio is reassigned here, the server
                        ' time set earlier survives only when no forwarding row exists.
                        dtpInicio.Value = IIf(IsDBNull(.Fields("data_inicio").Value), "01/01/1900 00:00:00", .Fields("data_inicio").Value)
                        dtpLimite.Value = IIf(IsDBNull(.Fields("data_limite").Value), "01/01/1900 00:00:00", .Fields("data_limite").Value)
                        dtpTermino.Value = IIf(IsDBNull(.Fields("data_termino").Value), "01/01/1900 00:00:00", .Fields("data_termino").Value)
                        txtObservacao.Text = IIf(IsDBNull(.Fields("observacao").Value), "", .Fields("observacao").Value)
                    End If

                    .Close()
                End If
            End With
        End If

        rst = Nothing

        ' The sequence text is converted implicitly to the Integer parameter of LocalizarOS.
        If txtOSSequencia.Text <> "" Then
            LocalizarOS(txtOSSequencia.Text)
        End If
    End Sub

    ''' <summary>
    ''' Loads the service order whose sequence_os matches pId into the OS fields. Then it uses the
    ''' dates it displayed to decide which detail table to read: conclusion details when there is a
    ''' conclusion date, and cancellation or rejection details when there is one of those dates.
    ''' </summary>
    Public Sub LocalizarOS(pId As Integer)
        Dim rst As Recordset
        Dim strSQL As String = ""
        Dim strComplemento As String = ""
        Dim intIdUC As Integer = 0
        Dim intNovaLigacao As Integer = 0

        rst = New Recordset
        strSQL = "SELECT * "
        strSQL += "  FROM `os` "
        strSQL += " WHERE `sequencia_os` = " & pId

        If classMySQL.Consultar(strSQL, rst, True, True) Then
            With rst
                If .State = ADODB.ObjectStateEnum.adStateOpen Then
                    If .RecordCount > 0 Then
                        txtOSSequencia.Text = IIf(IsDBNull(.Fields("sequencia_os").Value), 0, .Fields("sequencia_os").Value)
                        txtOSProtocolo.Text = IIf(IsDBNull(.Fields("id").Value), 0, .Fields("id").Value)
                        txtOSProtocoloSub.Text = IIf(IsDBNull(.Fields("id_sub").Value), 0, .Fields("id_sub").Value)
                        txtOSStatus.Text = IIf(IsDBNull(.Fields("status").Value), "", .Fields("status").Value)
                        txtOSStatusSub.Text = IIf(IsDBNull(.Fields("status_sub").Value), "", .Fields("status_sub").Value)
                        txtOSPrazo.Text = IIf(IsDBNull(.Fields("prazo").Value), "", .Fields("prazo").Value)
                        txtOSIdClassComercial.Text = IIf(IsDBNull(.Fields("id_class_comercial").Value), 0, .Fields("id_class_comercial").Value)
                        txtOSDescricaoClassComercial.Text = IIf(IsDBNull(.Fields("descr_class_comercial").Value), "", .Fields("descr_class_comercial").Value)

                        txtOSDataSolicitacao.Text = IIf(IsDBNull(.Fields("data").Value), "01/01/1900 00:00:00", .Fields("data").Value)
                        ' Null dates are first written as the 01/01/1900 sentinel, and any text
                        ' that is the sentinel day or is not a date is cleared. For example, a
                        ' null data_conclusao becomes "01/01/1900 00:00:00", which matches the
                        ' sentinel and becomes "". The IsDate checks further down then skip that
                        ' detail query.
                        If Convert.ToDateTime(IIf(IsDate(txtOSDataSolicitacao.Text), txtOSDataSolicitacao.Text, "01/01/1900")).Date = Convert.ToDateTime("01/01/1900").Date Then
                            txtOSDataSolicitacao.Text = ""
                        End If

                        txtOSDataConclusao.Text = IIf(IsDBNull(.Fields("data_conclusao").Value), "01/01/1900 00:00:00", .Fields("data_conclusao").Value)
                        If Convert.ToDateTime(IIf(IsDate(txtOSDataConclusao.Text), txtOSDataConclusao.Text, "01/01/1900")).Date = Convert.ToDateTime("01/01/1900").Date Then
                            txtOSDataConclusao.Text = ""
                        End If

                        txtOSDataCancelada.Text = IIf(IsDBNull(.Fields("data_cancelamento").Value), "01/01/1900 00:00:00", .Fields("data_cancelamento").Value)
                        If Convert.ToDateTime(IIf(IsDate(txtOSDataCancelada.Text), txtOSDataCancelada.Text, "01/01/1900")).Date = Convert.ToDateTime("01/01/1900").Date Then
                            txtOSDataCancelada.Text = ""
                        End If

                        txtOSDataReprovada.Text = IIf(IsDBNull(.Fields("data_reprovacao").Value), "01/01/1900 00:00:00", .Fields("data_reprovacao").Value)
                        If Convert.ToDateTime(IIf(IsDate(txtOSDataReprovada.Text), txtOSDataReprovada.Text, "01/01/1900")).Date = Convert.ToDateTime("01/01/1900").Date Then
                            txtOSDataReprovada.Text = ""
                        End If

                        txtIdConsumidor.Text = IIf(IsDBNull(.Fields("id_consumidor").Value), 0, .Fields("id_consumidor").Value)
                        ' When id_consumidor is 0 or null, id_reclamante is shown in its place.
                        If txtIdConsumidor.Text = "0" Then
                            txtIdConsumidor.Text = IIf(IsDBNull(.Fields("id_reclamante").Value), 0, .Fields("id_reclamante").Value)
                        End If

                        txtNomeConsumidor.Text = IIf(IsDBNull(.Fields("nome").Value), "", .Fields("nome").Value)
                        ' A blank customer name falls back to the solicitante field.
                        If txtNomeConsumidor.Text.Trim = "" Then
                            txtNomeConsumidor.Text = IIf(IsDBNull(.Fields("solicitante").Value), "", .Fields("solicitante").Value)
                        End If

                        intIdUC = IIf(IsDBNull(.Fields("id_uc").Value), 0, .Fields("id_uc").Value)
                        intNovaLigacao = IIf(IsDBNull(.Fields("uc_nova_ligacao").Value), 0, .Fields("uc_nova_ligacao").Value)

                        ' The uc_nova_ligacao flag selects the table for the same id_uc: a flag of
                        ' 0 reads `uc`, and any other value reads `uc_nova_ligacao`. Eleven spaces
                        ' are the default passed when no zlc value is found.
                        If intNovaLigacao = 0 Then
                            txtZLC.Text = FormatZonaLivroConta(GetValorCampoTabela("zlc", "uc", "id = " & intIdUC, "           ", True))
                        Else
                            txtZLC.Text = FormatZonaLivroConta(GetValorCampoTabela("zlc", "uc_nova_ligacao", "id = " & intIdUC, "           ", True))
                        End If

                        txtOSReclamacao.Text = IIf(IsDBNull(.Fields("historico").Value), "", .Fields("historico").Value)
                        txtOSMediacao.Text = IIf(IsDBNull(.Fields("mediacao").Value), "", .Fields("mediacao").Value)
                        txtOSAcao.Text = IIf(IsDBNull(.Fields("acao").Value), "", .Fields("acao").Value)
                        ' The user id is resolved to a full name through classPrincipal. A null id
                        ' is passed as 0.
                        txtOSUsuarioSolicitacao.Text = "Usuário: " & classPrincipal.GetNomeCompletoUsuario(IIf(IsDBNull(.Fields("id_usuario").Value), 0, .Fields("id_usuario").Value))
                    End If

                    .Close()
                End If
            End With
        End If

        ' Runs only when a real conclusion date was displayed above. It matches the protocol pair
        ' and uses the first row returned.
        If IsDate(txtOSDataConclusao.Text) Then
            strSQL = "SELECT * "
            strSQL += "  FROM `os_conclusao` "
            strSQL += " WHERE `id` = " & txtOSProtocolo.Text & " "
            strSQL += "   AND `id_sub` = " & txtOSProtocoloSub.Text & " "
            strSQL += "ORDER BY `id` DESC "

            If classMySQL.Consultar(strSQL, rst, True, True) Then
                With rst
                    If .State = ADODB.ObjectStateEnum.adStateOpen Then
                        If .RecordCount > 0 Then
                            If IsDBNull(.Fields("procedente").Value) = True Then
                                strComplemento = ""
                            Else
                                ' A procedente value of 1 shows PROCEDENTE, any other non-null
                                ' value shows IMPROCEDENTE, and null leaves the situation blank.
                                strComplemento = IIf(IIf(IsDBNull(.Fields("procedente").Value), 0, .Fields("procedente").Value) = 1, "PROCEDENTE", "IMPROCEDENTE")
                            End If
                            txtOsConclusaoSituacao.Text = strComplemento
                            txtOSConclusaoHistorico.Text = IIf(IsDBNull(.Fields("historico").Value), "", .Fields("historico").Value)
                            txtOSConclusaoJusitificativa.Text = IIf(IsDBNull(.Fields("justificativa").Value), "", .Fields("justificativa").Value)
                            txtOSUsuarioConclusao.Text = "Usuário: " & classPrincipal.GetNomeCompletoUsuario(IIf(IsDBNull(.Fields("id_usuario").Value), 0, .Fields("id_usuario").Value))
                        End If

                        .Close()
                    End If
                End With
            End If
        End If

        ' Cancellation is checked before rejection, and both fill the same two text boxes. When an
        ' order has both dates, only the cancellation reason is shown.
        If IsDate(txtOSDataCancelada.Text) Then
            strSQL = "SELECT * "
            strSQL += "  FROM `os_cancelamento` "
            strSQL += " WHERE `protocolo` = " & txtOSProtocolo.Text & " "
            strSQL += "   AND `sub_protocolo` = " & txtOSProtocoloSub.Text & " "
            strSQL += "ORDER BY `id` DESC "

            If classMySQL.Consultar(strSQL, rst, True, True) Then
                With rst
                    If .State = ADODB.ObjectStateEnum.adStateOpen Then
                        If .RecordCount > 0 Then
                            txtOSMotivoCanceladoReprovado.Text = IIf(IsDBNull(.Fields("motivo").Value), "", .Fields("motivo").Value)
                            txtOSUsuarioCanceladoReprovado.Text = "Usuário: " & classPrincipal.GetNomeCompletoUsuario(IIf(IsDBNull(.Fields("id_usuario").Value), 0, .Fields("id_usuario").Value))
                        End If

                        .Close()
                    End If
                End With
            End If
        ElseIf IsDate(txtOSDataReprovada.Text) Then
            ' The rejection details are read only when there is no valid cancellation date. Like
            ' the cancellation query, it matches protocol and sub-protocol and uses the first row
            ' returned.
            strSQL = "SELECT * "
            strSQL += "  FROM `os_reprovacao` "
            strSQL += " WHERE `protocolo` = " & txtOSProtocolo.Text & " "
            strSQL += "   AND `sub_protocolo` = " & txtOSProtocoloSub.Text & " "
            strSQL += "ORDER BY `id` DESC "

            If classMySQL.Consultar(strSQL, rst, True, True) Then
                With rst
                    If .State = ADODB.ObjectStateEnum.adStateOpen Then
                        If .RecordCount > 0 Then
                            txtOSMotivoCanceladoReprovado.Text = IIf(IsDBNull(.Fields("motivo").Value), "", .Fields("motivo").Value)
                            txtOSUsuarioCanceladoReprovado.Text = "Usuário: " & classPrincipal.GetNomeCompletoUsuario(IIf(IsDBNull(.Fields("id_usuario").Value), 0, .Fields("id_usuario").Value))
                        End If

                        .Close()
                    End If
                End With
            End If
        End If

        rst = Nothing
    End Sub

    ''' <summary>
    ''' Me.Close raises FormClosed, which refreshes the owner form and disposes this one.
    ''' </summary>
    Private Sub tsbFechar_Click(sender As Object, e As System.EventArgs) Handles tsbFechar.Click
        Me.Close()
    End Sub

    Private Sub tsbSalvar_Click(sender As System.Object, e As System.EventArgs) Handles tsbSalvar.Click
        Salvar()
    End Sub

    ''' <summary>
    ''' Records the analysis. It closes the current forwarding entry, inserts a control entry of
    ''' type 6 carrying the analysis text, and sets the complaint's statuses. All timestamps use one
    ''' server time, datDataMovimento, so the three rows carry the same moment.
    ''' </summary>
    Private Sub Salvar()
        Dim datDataMovimento As Date = classPrincipal.GetDataHoraMySQL()
        Dim strSQL As String = ""

        Try
            ' The transaction is started on the shared connection. COMMIT runs only after all
            ' three statements succeed, and any exception reaches the Catch block, which issues
            ' ROLLBACK.
            classMySQL.dbConnection.Execute("START TRANSACTION")

            strSQL = "UPDATE `ouvidoria_encaminhamento` SET " & vbCrLf
            strSQL += " `data_termino` = '" & Format(datDataMovimento, "yyyy-MM-dd HH:mm:ss") & "' " & vbCrLf
            ' Val turns the padded text back into a number, for example "00000000042" into 42. An
            ' empty text gives 0, which matches no row.
            strSQL += " WHERE `id` = " & Val(txtIdOuvidoriaEncaminhamento.Text) & " " & vbCrLf
            strSQL += "   AND `id_ouvidoria_controle` = " & txtIdOuvidoriaControle.Text & " " & vbCrLf
            strSQL += "   AND `id_ouvidoria_controle_ouvidoria` = " & iintIdOuvidoria & " "

            classMySQL.dbConnection.Execute(strSQL)

            strSQL = "INSERT INTO `ouvidoria_controle` SET " & vbCrLf
            strSQL += " `id_ouvidoria` = " & iintIdOuvidoria & ", " & vbCrLf
            ' The control type is fixed at 6, and its description is copied from
            ' `ouvidoria_controle_tipos` row 6 so the two stay consistent.
            strSQL += " `id_ouvidoria_controle_tipos` = 6, " & vbCrLf
            ' Backslashes are escaped before quotes so that the backslash added for a quote is not
            ' doubled. For example, it's becomes it\'s inside the SQL literal.
            strSQL += " `descricao_ouvidoria_controle_tipos` = '" & GetValorCampoTabela("`descricao`", "`ouvidoria_controle_tipos`", "`id` = 6", "", True).ToString.Replace("\", "\\").Replace("'", "\'") & "', " & vbCrLf
            strSQL += " `data_movimento` = '" & Format(datDataMovimento, "yyyy-MM-dd HH:mm:ss") & "', " & vbCrLf
            strSQL += " `motivo` = '" & txtAnalise.Text.Replace("\", "\\").Replace("'", "\'") & "', " & vbCrLf
            strSQL += " `id_usuario` = " & usuario.id & ", " & vbCrLf
            strSQL += " `nome_usuario` = '" & usuario.nome.Replace("\", "\\").Replace("'", "\'") & "', " & vbCrLf
            strSQL += " `data_hora_usuario` = '" & Format(datDataMovimento, "yyyy-MM-dd HH:mm:ss") & "' "

            classMySQL.dbConnection.Execute(strSQL)


            strSQL = "UPDATE `ouvidoria` SET " & vbCrLf
            strSQL += " `status_sub` = 'PE', " & vbCrLf
            strSQL += " `status_enc` = 'EC' " & vbCrLf
            strSQL += " WHERE `id` = " & iintIdOuvidoria & " "

            classMySQL.dbConnection.Execute(strSQL)

            ' The commit comes only after all three statements have run on the same connection.
            classMySQL.dbConnection.Execute("COMMIT")

            MsgBox("O registro da Ecaminhamento foi gravado com sucesso!", vbInformation)
            ' Closing through the toolbar button triggers the owner refresh in FormClosed.
            tsbFechar.PerformClick()

        Catch ex As Exception
            ' The error message is shown first, and then the open transaction is rolled back, so
            ' none of the three statements persists.
            MsgBox("Erro " & ex.Message.ToString, vbOKOnly + vbCritical, strTituloMensagem)
            classMySQL.dbConnection.Execute("ROLLBACK")
        End Try
    End Sub
End Class
