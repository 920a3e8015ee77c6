' Shows one service order from the `os` table, identified by protocolo and sub_protocolo, and lets
' the user conclude it as approved or rejected. On load the form disables its owner, fills the
' read-only fields from the order and lists the order's history. Both conclusion buttons check the
' conclusion date against the opening date, count the working days taken, and ask for confirmation
' when that count exceeds the deadline. They then call ConcluirOs, which writes the status,
' history, conclusion record and fee charge, applies unit side effects and closes the form.
' Closing re-enables the owner and refreshes it when it is frmOrdemServico.
Imports ADODB
Imports Modulos.classPrincipal
Imports Modulos.classMySQL
Public Class frmOrdemServicoConclusaoVistoria

    ''' <summary>
    ''' Order key given to the constructor; it is concatenated unquoted into every SQL statement, so
    ''' it must hold a numeric id.
    ''' </summary>
    Dim protocolo As String = ""
    ''' <summary>
    ''' Sub-order key paired with protocolo in every `os` lookup and write.
    ''' </summary>
    Dim sub_protocolo As Integer = 0

    ''' <summary>
    ''' Only stores the keys. All database reads wait for the Load event, so the controls are still
    ''' empty here.
    ''' </summary>
    Public Sub New(ByVal pProtocolo As String, ByVal pSubProtocolo As Integer)

        ' Esta llamada exigida por el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        protocolo = pProtocolo
        sub_protocolo = pSubProtocolo

    End Sub

    ''' <summary>
    ''' Undoes what Load did to the owner. The refresh is a late-bound call to a method named
    ''' Pesquisar, made only when the owner's Name is exactly frmOrdemServico; any other owner is
    ''' just re-enabled and brought forward.
    ''' </summary>
    Private Sub frmOrdemServicoAgenda_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        If Not Me.Owner Is Nothing Then
            Select Case Me.Owner.Name
                Case "frmOrdemServico"
                    CallByName(Me.Owner, "Pesquisar", CallType.Method)
            End Select
            Me.Owner.Enabled = True
            Me.Owner.BringToFront()
        End If

        Me.Dispose()

    End Sub


    ''' <summary>
    ''' Reads one `os` row and copies it into the controls; the commercial description comes from a
    ''' correlated subquery on classificacao_comercial. When the query fails or finds no row, every
    ''' field stays as it was.
    ''' </summary>
    Private Sub LocalizarOS(ByVal id_protocolo As String, ByVal id_sub As Integer)

        'Variable
        Dim sSQL As String

        sSQL = ""
        sSQL = "select data,id_class_comercial,(select descricao from classificacao_comercial where id=id_class_comercial) as descricao_class_comercial,solicitante,descricao_motivo," & _
               "prazo,ti,id_uc,id_reclamante,nome,historico, data_prevista_religamento " & _
               "from os where id=" & id_protocolo & " and id_sub=" & id_sub

        Dim rst As New ADODB.Recordset

        If Modulos.classMySQL.Consultar(sSQL, rst, True, True) Then

            If rst.RecordCount > 0 Then

                ' ListarHistorico reads the order id back from txtCodigo, so this assignment must
                ' happen before that list is built.
                txtCodigo.Text = id_protocolo
                txtSubCodigo.Text = id_sub
                ' Seconds are kept because both buttons parse this text back with
                ' Convert.ToDateTime and compare it, time included, with dtpConclusao.
                txtDataSolicitacao.Text = Format(rst.Fields("data").Value, "dd/MM/yyyy HH:mm:ss")
                ' Concatenating with an empty string turns a DBNull code into an empty string
                ' instead of raising an error.
                txtCodigoComercial.Text = rst.Fields("id_class_comercial").Value & ""
                txtDescrCodComercial.Text = rst.Fields("descricao_class_comercial").Value.ToString
                txtNomeSolicitante.Text = rst.Fields("solicitante").Value.ToString
                txtMotivo.Text = rst.Fields("descricao_motivo").Value.ToString

                ' The order belongs either to a consumer unit or to a complainant: a non-null
                ' id_uc selects the unit label and code, otherwise the complainant id is shown.
                If Not IsDBNull(rst.Fields("id_uc").Value) Then
                    lblVar.Text = "Código UC:"
                    txtCodigoVar.Text = rst.Fields("id_uc").Value
                Else
                    lblVar.Text = "Cód Recl.:"
                    txtCodigoVar.Text = rst.Fields("id_reclamante").Value
                End If
                txtDescricaoVar.Text = rst.Fields("nome").Value.ToString
                txtTI.Text = rst.Fields("ti").Value.ToString
                ' txtPrazo carries the deadline in days to both buttons; an empty value (null
                ' prazo) makes them skip the working-day count.
                txtPrazo.Text = rst.Fields("prazo").Value & ""
                txtHistorico.Text = rst.Fields("historico").Value.ToString

                ' The due date here adds calendar days to the opening date, for example a request
                ' on day 10 with prazo 5 shows day 15. A null or non-positive prazo shows the
                ' no-deadline text instead.
                If Not IsDBNull(rst.Fields("prazo").Value) Then
                    If rst.Fields("prazo").Value > 0 Then
                        Dim dtData As Date = rst.Fields("data").Value
                        txtDataVencto.Text = Format(dtData.AddDays(rst.Fields("prazo").Value), "dd/MM/yyyy")
                    Else
                        txtDataVencto.Text = "<Sem prazo>"
                    End If
                Else
                    txtDataVencto.Text = "<Sem prazo>"
                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' The owner stays disabled until FormClosed runs, so this form behaves like a modal dialog.
    ''' LocalizarOS must run first because ListarHistorico filters on txtCodigo.
    ''' </summary>
    Private Sub frmOrdemServicoConclusao_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not Me.Owner Is Nothing Then
            Me.Owner.Enabled = False
        End If

        LocalizarOS(protocolo, sub_protocolo)
        ListarHistorico()

    End Sub

    ''' <summary>
    ''' Fills lvNotasServico with the notes of the order's schedule entry, newest first. The
    ''' `os_agenda` id is looked up with default 0, and no notes are listed when no schedule entry
    ''' exists.
    ''' </summary>
    Private Sub ListarNotasServico(ByVal pProtocolo As Long, ByVal pSubProtocolo As Integer)

        '-- Tratar as Notasd de serviço.
        Dim sSQL As String = ""
        Dim rst As New ADODB.Recordset
        Dim lAgenda As Integer

        ' The list is cleared first so that a repeated call does not duplicate rows.
        lvNotasServico.Items.Clear()

        '-- Verificar se esta OS foi agendada
        lAgenda = GetValorCampoTabela("`id`", "`os_agenda`", "`protocolo` = " & protocolo & " AND `sub_protocolo` = " & sub_protocolo, 0, True)
        If lAgenda > 0 Then
            sSQL = "SELECT `id`, `data_hora`, `descricao` "
            sSQL = sSQL & "FROM `os_agenda_notas` "
            sSQL = sSQL & "WHERE `id_os_agenda` = " & lAgenda & " "
            sSQL = sSQL & "ORDER BY `data_hora` DESC "

            If Modulos.classMySQL.Consultar(sSQL, rst, True, True) Then
                Do While Not rst.EOF
                    ' Each row starts with the note id, followed by the date, the time and the
                    ' description as subitems, which matches the column order of the list.
                    lvNotasServico.Items.Add(rst.Fields("id").Value)
                    lvNotasServico.Items(lvNotasServico.Items.Count - 1).SubItems.Add(Format(rst.Fields("data_hora").Value, "dd/MM/yyyy"))
                    lvNotasServico.Items(lvNotasServico.Items.Count - 1).SubItems.Add(Format(rst.Fields("data_hora").Value, "HH:mm:ss"))
                    lvNotasServico.Items(lvNotasServico.Items.Count - 1).SubItems.Add(rst.Fields("descricao").Value.ToString)
                    rst.MoveNext()
                Loop
            End If

        End If

    End Sub
    ''' <summary>
    ''' Lists every `os_historico` entry whose id_atendimento equals the order id shown in
    ''' txtCodigo, newest first. The single timestamp is split into a date column and a time column.
    ''' </summary>
    Private Sub ListarHistorico()
        'Variável
        Dim sSQL As String = ""
        Dim rst As New ADODB.Recordset

        lvHistorico.Items.Clear()

        sSQL = "SELECT `data`, `historico` "
        sSQL = sSQL & "FROM `os_historico` "
        sSQL = sSQL & "WHERE `id_atendimento` = " & txtCodigo.Text & " "
        sSQL = sSQL & "ORDER BY `data` DESC "

        If Modulos.classMySQL.Consultar(sSQL, rst, True, True) Then

            Do While Not rst.EOF

                lvHistorico.Items.Add(Format(rst.Fields("data").Value, "dd/MM/yyyy"))
                lvHistorico.Items(lvHistorico.Items.Count - 1).SubItems.Add(Format(rst.Fields("data").Value, "HH:mm:ss"))
                lvHistorico.Items(lvHistorico.Items.Count - 1).SubItems.Add(rst.Fields("historico").Value.ToString)

                rst.MoveNext()
            Loop

        End If

    End Sub


    ''' <summary>
    ''' Closing fires FormClosed, which releases the owner.
    ''' </summary>
    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Approves the order after checking the dates and the deadline. The only database work happens
    ''' in ConcluirOs(True).
    ''' </summary>
    Private Sub btConcluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btConcluir.Click


        '-- Verificar se a data de conclusão é maior do que a data de abertura
        If dtpConclusao.Value < Convert.ToDateTime(txtDataSolicitacao.Text) Then
            MsgBox("A data e hora de conclusão deve ser maior do que a data e hora de abertura da OS!", MsgBoxStyle.Exclamation, "Atenção")
        Else
            Dim bPermitirConcluir As Boolean = True

            '-- Verificar o prazo
            Dim intPrazo As Integer
            Dim dtData As Date
            Dim iTotalDiasUteis As Integer = 0
            ' When prazo is missing or zero, intPrazo stays 0 and the deadline prompt below cannot
            ' fire.
            If IsNumeric(txtPrazo.Text) And txtPrazo.Text <> "0" Then

                ' DateDiff on the .Date parts counts whole calendar days and ignores the hours of
                ' both values.
                intPrazo = DateDiff(DateInterval.Day, Convert.ToDateTime(txtDataSolicitacao.Text).Date, Me.dtpConclusao.Value.Date)
                dtData = Convert.ToDateTime(txtDataSolicitacao.Text).Date.AddDays(1)
                iTotalDiasUteis = 0

                ' The range runs from the day after the request to the conclusion date, both
                ' included. Sundays, Saturdays and days flagged by VerificaFeriado are counted and
                ' taken off the days elapsed, so intPrazo is the working days the order took.
                ' Example: a Friday request concluded on the next Wednesday covers Sat through Wed,
                ' counts Sat and Sun as 2, and leaves intPrazo at 3.
                Do While dtData <= Me.dtpConclusao.Value.Date
                    ' With Sunday as the first day, Weekday returns 1 for Sunday and 7 for
                    ' Saturday.
                    If Weekday(dtData.Date, FirstDayOfWeek.Sunday) = 1 Then
                        iTotalDiasUteis += 1
                    ElseIf Weekday(dtData.Date, FirstDayOfWeek.Sunday) = 7 Then
                        iTotalDiasUteis += 1
                    Else
                        ' Holidays are checked only on weekdays, so a holiday that falls on a
                        ' weekend is not subtracted twice.
                        If VerificaFeriado(dtData) Then
                            iTotalDiasUteis += 1
                        End If
                    End If
                    dtData = dtData.AddDays(1)
                Loop

                ' The result is clamped at 0 when the counted days exceed the days elapsed.
                intPrazo -= iTotalDiasUteis
                If intPrazo < 0 Then
                    intPrazo = 0
                End If
            End If


            ' The warning prompt appears only when the working days taken (intPrazo) are more
            ' than the number in txtPrazo.
            If IsNumeric(Me.txtPrazo.Text) AndAlso intPrazo > Me.txtPrazo.Text Then
                ' DefaultButton2 makes No the default answer; concluding continues only on an
                ' explicit Yes.
                bPermitirConcluir = MsgBox("A data de conclusão ultrapassa o prazo. Tem certeza que deseja concluir com esta data?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, strTituloMensagem) = MsgBoxResult.Yes

            End If

            If bPermitirConcluir = True Then
                ConcluirOs(True)
            End If
        End If


    End Sub

    ''' <summary>
    ''' Rejects the order. The user confirms first, then the same date and working-day checks as
    ''' btConcluir run with rejection wording.
    ''' </summary>
    Private Sub btReprovar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btReprovar.Click

        ' Answering No leaves the form open and unchanged.
        If MsgBox("Deseja concluir com Reprovação?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then

            '-- Verificar se a data da reprovação é maior do que a data de abertura
            If dtpConclusao.Value < Convert.ToDateTime(txtDataSolicitacao.Text) Then
                MsgBox("A data e hora da reprovação deve ser maior do que a data e hora de abertura da OS!", MsgBoxStyle.Exclamation, "Atenção")
            Else


                Dim bPermitirConcluir As Boolean = True

                '-- Verificar o prazo
                Dim intPrazo As Integer
                Dim dtData As Date
                Dim iTotalDiasUteis As Integer = 0
                If IsNumeric(txtPrazo.Text) And txtPrazo.Text <> "0" Then

                    intPrazo = DateDiff(DateInterval.Day, Convert.ToDateTime(txtDataSolicitacao.Text).Date, Me.dtpConclusao.Value.Date)
                    dtData = Convert.ToDateTime(txtDataSolicitacao.Text).Date.AddDays(1)
                    iTotalDiasUteis = 0

                    Do While dtData <= Me.dtpConclusao.Value.Date
                        If Weekday(dtData.Date, FirstDayOfWeek.Sunday) = 1 Then
                            iTotalDiasUteis += 1
                        ElseIf Weekday(dtData.Date, FirstDayOfWeek.Sunday) = 7 Then
                            iTotalDiasUteis += 1
                        Else
                            If VerificaFeriado(dtData) Then
                                iTotalDiasUteis += 1
                            End If
                        End If
                        dtData = dtData.AddDays(1)
                    Loop

                    intPrazo -= iTotalDiasUteis
                    If intPrazo < 0 Then
                        intPrazo = 0
                    End If
                End If


                If IsNumeric(Me.txtPrazo.Text) AndAlso intPrazo > Me.txtPrazo.Text Then
                    bPermitirConcluir = MsgBox("A data da reprovação ultrapassa o prazo. Tem certeza que deseja reprovar com esta data?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, strTituloMensagem) = MsgBoxResult.Yes

                End If

                If bPermitirConcluir = True Then

                    ' Commercial code 30.01.01 is rejected through a separate form that needs a
                    ' reason. Every other code is rejected directly through ConcluirOs(False).
                    If Me.txtCodigoComercial.Text = "30.01.01" Then

                        '-- Neste caso, pedimos ao usuário o motivo da reprovação e enviamos uma nova O.S. 
                        If txtOBS.Text.Length <= 0 Then
                            MsgBox("Informar o motivo da reprovação antes de continuar.", MsgBoxStyle.Exclamation, "Informação requerida")
                            txtOBS.Focus()
                            Return
                        Else

                            '-- Abrir a OS de rede.
                            Dim id_uc As Integer = GetValorCampoTabela("`id_uc`", "`os`", "`id` = " & protocolo & " AND `id_sub` = " & sub_protocolo, 0, True)
                            Dim id_consumidor As Integer = GetValorCampoTabela("`id_consumidor`", "`os`", "`id` = " & protocolo & " AND `id_sub` = " & sub_protocolo, 0, True)
                            Dim id_reclamante As Integer = GetValorCampoTabela("`id_reclamante`", "`os`", "`id` = " & protocolo & " AND `id_sub` = " & sub_protocolo, 0, True)

                            Dim frmNovaOS As New frmOrdemServicoConclusaoMotivoReprovacao(protocolo, sub_protocolo, Me.txtCodigoComercial.Text, Me.txtDescrCodComercial.Text, id_uc, id_consumidor, id_reclamante)
                            ' Show(Me) makes this form the owner of the new one. This path does
                            ' not call ConcluirOs and does not close this form.
                            frmNovaOS.Show(Me)

                        End If

                    Else
                        ConcluirOs(False)
                    End If


                End If
            End If


        End If

    End Sub

    ''' <summary>
    ''' Writes the conclusion in a fixed order: the `os` status, the rejection reason, history
    ''' lines, the `os_conclusao` record, an optional fee charge and, for approvals, the unit-state
    ''' changes. It closes the form on every path, including a failed first update.
    ''' </summary>
    Sub ConcluirOs(ByVal aprovada As Boolean)

        Dim id_uc As Integer
        Dim id_consumidor As Integer
        Dim id_reclamante As Integer
        Dim uc_nova_ligacao As Integer
        Dim sSQL As String = ""

        sSQL = "UPDATE `os` SET "
        ' dtpConclusao is formatted as a MySQL datetime literal; the same value is reused for
        ' every timestamp written below.
        sSQL = sSQL & "`data_conclusao` = '" & Format(dtpConclusao.Value, "yyyy-MM-dd HH:mm:ss") & "', "
        If aprovada = False Then
            ' MySQL evaluates single-table UPDATE assignments left to right, so this copies the
            ' new data_conclusao set just before it, not the old one.
            sSQL += "`data_reprovacao` = `data_conclusao`, "
        End If

        ' Status is always Concluída; only status_sub tells an approval from a rejection.
        sSQL = sSQL & "`status` = 'Concluída', "
        If aprovada = True Then
            sSQL = sSQL & "`status_sub` = 'Aprovada' "
        Else
            sSQL = sSQL & "`status_sub` = 'Reprovada' "
        End If

        sSQL = sSQL & "WHERE `id` = " & protocolo & " "
        sSQL = sSQL & "AND `id_sub` = " & sub_protocolo & " "

        ' Everything else depends on this update succeeding. On failure only the error message is
        ' shown and the form closes.
        If Executar(sSQL, True, True, 0) Then
            If aprovada = False Then
                '-- Gravar o motivo da reprovação.
                sSQL = "INSERT "
                sSQL += "INTO `os_reprovacao` SET "
                sSQL = sSQL & "`protocolo` = " & protocolo & ", "
                sSQL = sSQL & "`sub_protocolo` = " & sub_protocolo & ", "
                sSQL = sSQL & "`motivo` = '" & SetStringMySql(Me.txtOBS.Text, False) & "', "
                sSQL = sSQL & "`data_hora` = '" & Format(dtpConclusao.Value, "yyyy-MM-dd HH:mm:ss") & "', "
                ' Refers to data_hora as set earlier in the same SET list, so both columns get the
                ' conclusion time.
                sSQL += "`data_hora_usuario` = `data_hora`, "
                sSQL = sSQL & "`id_usuario` = " & usuario.id & " "

                If Not Executar(sSQL, True, True, 0) Then
                    MsgBox("Ocorreu um erro ao gravar o motivo da reprovação!", MsgBoxStyle.Exclamation)
                End If

            End If

            '-- Gravar o primeiro histórico.
            id_uc = GetValorCampoTabela("`id_uc`", "`os`", "`id` = " & protocolo & " AND `id_sub` = " & sub_protocolo, 0, True)
            id_consumidor = GetValorCampoTabela("`id_consumidor`", "`os`", "`id` = " & protocolo & " AND `id_sub` = " & sub_protocolo, 0, True)
            id_reclamante = GetValorCampoTabela("`id_reclamante`", "`os`", "`id` = " & protocolo & " AND `id_sub` = " & sub_protocolo, 0, True)
            uc_nova_ligacao = GetValorCampoTabela("`uc_nova_ligacao`", "`os`", "`id` = " & protocolo & " AND `id_sub` = " & sub_protocolo, 0, True)
            ' The first history line records the outcome. A second line with the free-text
            ' observation is added only when txtOBS is not empty.
            GravarHistoricoOs("{" & protocolo & "-" & sub_protocolo & "} " & txtCodigoComercial.Text & "-" & txtDescrCodComercial.Text & ": CONCLUÍDA " & IIf(aprovada = True, "C/ APROVAÇÃO", "C/ REPROVAÇÃO"), id_uc, id_consumidor, id_reclamante, protocolo, sub_protocolo, uc_nova_ligacao)
            If txtOBS.Text.Length > 0 Then
                GravarHistoricoOs("{" & protocolo & "-" & sub_protocolo & "} " & txtCodigoComercial.Text & "-" & txtDescrCodComercial.Text & ": " & txtOBS.Text, id_uc, id_consumidor, id_reclamante, protocolo, sub_protocolo, uc_nova_ligacao)
            End If


            '-- Gravar o histórico da conclusão.
            sSQL = "INSERT INTO `os_conclusao` SET "
            sSQL = sSQL & "`id` = " & protocolo & ", "
            sSQL = sSQL & "`id_sub` = " & sub_protocolo & ", "
            sSQL = sSQL & "`data` = '" & Format(dtpConclusao.Value, "yyyy-MM-dd HH:mm:ss") & "', "
            sSQL = sSQL & "`id_class_comercial` = '" & SetStringMySql(txtCodigoComercial.Text, True) & "', "
            sSQL = sSQL & "`descr_class_comercial` = '" & SetStringMySql(txtDescrCodComercial.Text, True) & "', "
            sSQL = sSQL & "`historico` = '" & SetStringMySql(txtOBS.Text, True) & "', "
            sSQL = sSQL & "`justificativa`='" & SetStringMySql(txtJustificativa.Text, True) & "',"

            ' procedente is stored as 1 for approval and 0 for rejection.
            sSQL = sSQL & "`procedente` = " & IIf(aprovada = True, 1, 0) & ", "

            sSQL += "`data_hora_usuario` = `data`, "

            If txtLacreCaixa.Text.Length > 0 Then
                sSQL = sSQL & "`medidor_lacre_caixa` = '" & SetStringMySql(txtLacreCaixa.Text, True) & "', "
            End If

            If txtLacreMedidor.Text.Length > 0 Then
                sSQL = sSQL & "`medidor_lacre` = '" & SetStringMySql(txtLacreMedidor.Text, True) & "', "
            End If

            If txtLacreOutros.Text.Length > 0 Then
                sSQL = sSQL & "`medidor_outros_lacres` = '" & SetStringMySql(txtLacreOutros.Text, True) & "', "
            End If

            sSQL = sSQL & "`id_usuario` = " & usuario.id & " "

            ' The fee logic runs only when the conclusion record was inserted.
            If Executar(sSQL, True, True, 0) Then

                Dim rst As New Recordset
                Dim iRepeticoes As String = ""
                ' Defaults to charging, so an order with no earlier inspection is charged without
                ' asking.
                Dim bCobrarTaxaVistoria As Boolean = True

                ' Counts earlier sub-orders of the same protocol with code 30.01.01. A count of n
                ' means this is inspection n+1: for example qtde 2 gives "terceira" and asks
                ' whether to charge again.
                sSQL = "SELECT COUNT(*) AS `qtde` "
                sSQL = sSQL & "FROM `os` "
                sSQL = sSQL & "WHERE `id` = " & protocolo & " "
                sSQL = sSQL & "AND `id_sub` < " & sub_protocolo & " "
                sSQL = sSQL & "AND `id_class_comercial` = '30.01.01' "

                If Consultar(sSQL, rst, True, True) Then
                    If rst.Fields("qtde").Value > 0 Then
                        ' Counts above 9 match no case and leave the ordinal word empty in the
                        ' message.
                        Select Case rst.Fields("qtde").Value
                            Case 1
                                iRepeticoes = "segunda"
                            Case 2
                                iRepeticoes = "terceira"
                            Case 3
                                iRepeticoes = "quarta"
                            Case 4
                                iRepeticoes = "quinta"
                            Case 5
                                iRepeticoes = "sexta"
                            Case 6
                                iRepeticoes = "sétima"
                            Case 7
                                iRepeticoes = "oitava"
                            Case 8
                                iRepeticoes = "nova"
                            Case 9
                                iRepeticoes = "décima"
                        End Select

                        If MessageBox.Show("Esta é a " & iRepeticoes & " vistoria feita para este protocolo!" & vbNewLine & vbNewLine & "Deseja cobrar a taxa de vistoria?", "Cobrança de Taxa", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                            bCobrarTaxaVistoria = True
                        Else
                            bCobrarTaxaVistoria = False
                        End If

                    End If

                End If

                If bCobrarTaxaVistoria = True Then
                    Call CobraServico(protocolo, sub_protocolo)
                End If

            End If

            ' Unit-state side effects apply only to approvals and depend on the commercial code.
            ' Other codes change nothing here.
            If aprovada = True Then
                If txtCodigoComercial.Text = "30.12.06" Then
                    '-- Se a autorização de religação foi bem sucedida, trocar a situação da UC para desligado.
                    Call Executar("UPDATE `uc` SET `situacao` = 'D' WHERE `id` = " & id_uc & " ", True, True, 0)

                    Dim rstX As New ADODB.Recordset
                    ' Fetches the parent sub-order's commercial code through a correlated subquery
                    ' on the same protocol, plus ti for the new order.
                    sSQL = "SELECT id_sub_parent, (SELECT id_class_comercial FROM os os2 WHERE os2.id = os.id AND os2.id_sub = os.id_sub_parent) AS id_class_comercial_parent, ti, data_prevista_religamento "
                    sSQL += "FROM os "
                    sSQL = sSQL & "WHERE id = " & protocolo & " "
                    sSQL = sSQL & "AND id_sub = " & sub_protocolo & " "
                    sSQL = sSQL & "AND id_uc = " & id_uc & " "

                    If Consultar(sSQL, rstX, True, True) Then
                        If rstX.RecordCount > 0 Then
                            ' Val on the string form turns a null parent into 0, which skips the
                            ' automatic order.
                            Dim id_sub_parent As Integer = Val(rstX.Fields("id_sub_parent").Value.ToString)
                            If id_sub_parent > 0 Then
                                Dim id_class_comercial_parent As String = rstX.Fields("id_class_comercial_parent").Value.ToString
                                ' Only a parent with code 30.12.08 triggers a new 30.12.07 order
                                ' on the same protocol.
                                If id_class_comercial_parent = "30.12.08" Then
                                    '-- Abrir uma O.S. de religação automáica.
                                    Dim ti As String = rstX.Fields("ti").Value.ToString
                                    ' InserirRegistro is called with "I" before the order is
                                    ' opened and with "F" after its history line is written; the
                                    ' two calls bracket the opening.
                                    Call InserirRegistro(protocolo, "30.12.07", "I", 0, 0, "", 0, "", 0, "", "")

                                    ' AbrirOS returns the new sub-order number, which is used as
                                    ' the sub key in the history line and the braces prefix of the
                                    ' entry.
                                    Dim id_os_nova As Integer = AbrirOS(protocolo, id_consumidor, "30.12.07", txtNomeSolicitante.Text, txtOBS.Text, id_uc, ti, 0, "", 0, "", 0, 0)
                                    GravarHistoricoOs("{" & protocolo & "-" & id_os_nova & "} " & "30.12.07" & "-" & GetValorCampoTabela("descricao", "classificacao_comercial", "id='30.12.07'", "", True) & ": INCLUÍDA", id_uc, id_consumidor, id_reclamante, protocolo, id_os_nova, uc_nova_ligacao)

                                    Call InserirRegistro(protocolo, "30.12.07", "F", 0, 0, "", 0, "", 0, "", "")

                                End If
                            End If
                        End If
                    End If

                ElseIf txtCodigoComercial.Text = "30.12.07" Then
                    '-- Se a autorização de religação foi bem sucedida, trocar a situação da UC para ligado.
                    Call Executar("UPDATE `uc` SET `situacao` = 'L' WHERE `id` = " & id_uc & " ", True, True, 0)

                End If

            End If

        Else
            MsgBox("Ocorreu um erro ao concluir a OS!", MsgBoxStyle.Critical)

        End If

        ' Closing fires FormClosed, which refreshes and re-enables the owner.
        Me.Close()
    End Sub

End Class
