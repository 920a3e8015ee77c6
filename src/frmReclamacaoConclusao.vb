' Concludes one complaint service order, the os row keyed by protocol and sub-protocol. The
' constructor reads the unit, consumer and claimant ids. Load fills the screen and the history
' list, and the Concluir button validates the input and writes the conclusion. Only a successful
' os status update leads to the os_conclusao insert, the optional os_reprovacao and comunicacao
' records, printing and, for a procedent 20.06 case, a follow-up order under the same protocol.
' The procedent choice is either locked to a stored report or left to the radio buttons, and it
' drives the status, the rejection record and the report-tab letter template. Private fields carry
' the ids between steps, so LocalizarOS must run before anything that reads the text boxes it
' fills.
Imports MelreLia.modPrincipal
Imports Modulos
Imports Relatorio.UI.modImpressao
Imports Apoio.UI

''' <summary>
''' Keeps the keys of one order in private fields, and the buttons and the report tab all work on
''' the row they point to; after a procedent 20.06 conclusion the sub-protocol field points to the
''' newly opened order instead.
''' </summary>
Public Class frmReclamacaoConclusao

    ''' <summary>
    ''' Protocol id kept as text and concatenated unquoted into the os, os_conclusao and comunicacao
    ''' SQL, so it must hold a numeric id.
    ''' </summary>
    Private protocolo As String = ""
    ''' <summary>
    ''' Sub-protocol of the order; ConcluirOs overwrites it with the value returned by AbrirOS when
    ''' it opens the follow-up order.
    ''' </summary>
    Private sub_protocolo As Integer = 0
    ''' <summary>
    ''' Loaded from the atendimento.20.08.TextoConclusao setting in Load; when False the report tab
    ''' empties the observation instead of writing the letter template.
    ''' </summary>
    Private iblnColocaTextoProdist As Boolean = False
    ''' <summary>
    ''' id_uc, id_consumidor and id_reclamante come from the os row in the constructor and are
    ''' passed on to the contact lookup, the history entries and the follow-up order.
    ''' </summary>
    Private id_uc As Integer = 0
    Private id_consumidor As Integer = 0
    Private id_reclamante As Integer = 0
    Private data_encaminhamento As Date = Nothing
    ''' <summary>
    ''' Id of the electrical-damage report joined in LocalizarOS; a value above zero makes
    ''' ConcluirOs write the comunicacao record.
    ''' </summary>
    Private id_laudo As Integer = 0
    ''' <summary>
    ''' Stays at its initial value when the joined report has no pickup deadline; the procedent
    ''' letter template prints it.
    ''' </summary>
    Private data_limite_retirada_equipamento As Date = Nothing

    ''' <summary>
    ''' Stores the keys, then runs three separate single-column lookups on the same os row, because
    ''' LocalizarOS does not set these three fields and later steps need them.
    ''' </summary>
    Public Sub New(ByVal pProtocolo As String, ByVal pSubProtocolo As Integer)

        InitializeComponent()

        protocolo = pProtocolo
        sub_protocolo = pSubProtocolo

        id_uc = classPrincipal.GetValorCampoTabela("`id_uc`", "`os`", "`id` = " & protocolo & " AND `id_sub` = " & sub_protocolo, 0, True)
        id_consumidor = classPrincipal.GetValorCampoTabela("`id_consumidor`", "`os`", "`id` = " & protocolo & " AND `id_sub` = " & sub_protocolo, 0, True)
        id_reclamante = classPrincipal.GetValorCampoTabela("`id_reclamante`", "`os`", "`id` = " & protocolo & " AND `id_sub` = " & sub_protocolo, 0, True)

    End Sub

    ''' <summary>
    ''' Runs on every close, including the one requested after a conclusion; if the owner is the
    ''' order list form, its Pesquisar method is called so the list reloads with the new status,
    ''' then focus returns to the owner.
    ''' </summary>
    Private Sub frmOrdemServicoAgenda_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        If Not Owner Is Nothing Then
            Select Case Owner.Name
                Case "frmOrdemServico"
                    ' Late-bound call: the owner is typed only as a Form, so the method is found
                    ' at run time by its name.
                    CallByName(Owner, "Pesquisar", CallType.Method)
            End Select
            Owner.BringToFront()
        End If
        Me.Dispose()

    End Sub

    ''' <summary>
    ''' Fills the screen from one query that left-joins the order to its electrical-damage report,
    ''' then locks or frees the outcome radio buttons depending on whether a report exists for the
    ''' order's commercial code. Nothing is shown when the query fails or returns no row.
    ''' </summary>
    Private Sub LocalizarOS(ByVal id_protocolo As String, ByVal id_sub As Integer)

        Dim strSql As String = ""
        Dim rs As New ADODB.Recordset
        Dim rsFrq As New ADODB.Recordset

        strSql = "select os.data, os.id_class_comercial, (select descricao from classificacao_comercial where id = os.id_class_comercial) as descricao_class_comercial, os.solicitante, os.descricao_motivo, os.prazo, os.ti, os.id_uc, os.id_reclamante, os.nome, os.historico, os.forma_contato, os.data_encaminhamento, ld.id as id_laudo, ld.data_limite_retirada_equipamento "
        ' The LEFT JOIN keeps the order when no report exists; id_laudo and the pickup deadline
        ' then come back as NULL.
        strSql += "from os LEFT JOIN laudo_dano_eletrico ld ON (ld.protocolo = os.id AND ld.sub_protocolo = os.id_sub)"
        strSql += "where os.id = " & id_protocolo & " "
        strSql += "and os.id_sub = " & id_sub & " "

        If classMySQL.Consultar(strSql, rs, True, True) Then

            If rs.RecordCount > 0 Then

                Me.txtCodigo.Text = id_protocolo
                Me.txtSubCodigo.Text = id_sub

                Me.txtDataSolicitacao.Text = Format(rs.Fields("data").Value, "dd/MM/yyyy HH:mm:ss")

                Me.txtCodigoComercial.Text = rs.Fields("id_class_comercial").Value & ""
                Me.txtDescrCodComercial.Text = rs.Fields("descricao_class_comercial").Value.ToString

                Me.txtNomeSolicitante.Text = rs.Fields("solicitante").Value.ToString

                Me.txtMotivo.Text = rs.Fields("descricao_motivo").Value.ToString

                ' Null ids from the LEFT JOIN pass through ValidarCampo before reaching id_laudo,
                ' which ConcluirOs later compares with zero.
                Me.id_laudo = classPrincipal.ValidarCampo(rs.Fields("id_laudo"), "")

                ' Both dates are assigned only when not NULL, so a missing value leaves the field
                ' at its declared initial value.
                If Not IsDBNull(rs.Fields("data_limite_retirada_equipamento").Value) Then
                    data_limite_retirada_equipamento = CDate(rs.Fields("data_limite_retirada_equipamento").Value)
                End If

                If Not IsDBNull(rs.Fields("data_encaminhamento").Value) Then
                    data_encaminhamento = CDate(rs.Fields("data_encaminhamento").Value)
                End If

                ' A unit code takes priority; only when the order has no unit is the claimant code
                ' shown, and the label changes to match.
                If Not IsDBNull(rs.Fields("id_uc").Value) Then
                    lblVar.Text = "Código UC:"
                    Me.txtCodigoVar.Text = rs.Fields("id_uc").Value
                Else
                    lblVar.Text = "Cód Recl.:"
                    Me.txtCodigoVar.Text = rs.Fields("id_reclamante").Value
                End If

                Me.txtDescricaoVar.Text = rs.Fields("nome").Value.ToString
                Me.txtTI.Text = rs.Fields("ti").Value.ToString

                ' A NULL term is shown and treated as 0 days.
                Me.txtPrazo.Text = IIf(IsDBNull(rs.Fields("prazo").Value), 0, rs.Fields("prazo").Value)
                Me.txtHistorico.Text = rs.Fields("historico").Value.ToString

                ' The due date is the opening date plus the term in days, keeping only the day:
                ' opened on day 10 at 14:00 with a term of 5, it shows day 15. A term of 0 or NULL
                ' shows <Sem prazo>.
                If IIf(IsDBNull(rs.Fields("prazo").Value), 0, rs.Fields("prazo").Value) > 0 Then
                    Dim dtAbertura As Date
                    dtAbertura = rs.Fields("data").Value
                    Me.txtDataVencto.Text = Format(dtAbertura.AddDays(rs.Fields("prazo").Value), "dd/MM/yyyy")
                Else
                    Me.txtDataVencto.Text = "<Sem prazo>"
                End If

                Me.txtContatoPreferencial.Text = rs.Fields("forma_contato").Value.ToString
                ' FindStringExact returns -1 when the stored contact form is not among the combo
                ' items, which leaves the combo with no selection.
                Me.cmbContato.SelectedIndex = Me.cmbContato.FindStringExact(rs.Fields("forma_contato").Value.ToString)

                ' For 20.06 the outcome comes from laudo_tensao. When a report exists, only its
                ' first row's procedente value is read and both radio buttons are locked; without
                ' one they stay editable and a notice is shown.
                If txtCodigoComercial.Text = "20.06" Then
                    strSql = "select id,procedente from laudo_tensao where protocolo=" & protocolo & " and protocolo_sub=" & sub_protocolo
                    If classMySQL.Consultar(strSql, rsFrq, True, True) Then
                        If rsFrq.RecordCount > 0 Then
                            rbImprocedente.Enabled = False
                            rbProcedente.Enabled = False
                            If rsFrq.Fields("procedente").Value = 1 Then
                                rbProcedente.Checked = True
                            Else
                                rbImprocedente.Checked = True
                            End If
                        Else
                            rbImprocedente.Enabled = True
                            rbProcedente.Enabled = True
                            MsgBox("Atenção: Nenhum Laudo foi criado para essa reclamação.", MsgBoxStyle.Information, "Laudo não encontrado")
                        End If
                    End If

                ElseIf txtCodigoComercial.Text = "20.08" Then

                    ' For 20.08 the same rule uses laudo_dano_eletrico through two existence
                    ' checks, the second adding procedente = 1; any other code leaves the radio
                    ' buttons as designed.
                    If VerificaRegistroTabela("`id`", "`laudo_dano_eletrico`", "`protocolo`=" & protocolo & " AND `sub_protocolo`=" & sub_protocolo) Then
                        rbImprocedente.Enabled = False
                        rbProcedente.Enabled = False
                        If VerificaRegistroTabela("`id`", "`laudo_dano_eletrico`", "`protocolo`=" & protocolo & " AND `sub_protocolo`=" & sub_protocolo & " AND `procedente` = 1") Then
                            rbProcedente.Checked = True
                        Else
                            rbImprocedente.Checked = True
                        End If
                    Else
                        rbImprocedente.Enabled = True
                        rbProcedente.Enabled = True
                        MsgBox("Atenção: Nenhum Laudo foi criado para essa reclamação.", MsgBoxStyle.Information, "Laudo não encontrado")
                    End If
                End If

                ' Fills the contact boxes from the ids read in the constructor, not from this
                ' query's id_uc and id_reclamante.
                Call GetContatosConsumidorReclamante(id_consumidor, id_reclamante, id_uc, Me.txtEmail.Text, Me.txtTelefone.Text, Me.txtCelular.Text, Me.txtFax.Text)

            End If
        End If

    End Sub

    ''' <summary>
    ''' LocalizarOS must come first, because ListarHistorico builds its filter from txtCodigo and
    ''' txtSubCodigo, which only LocalizarOS fills.
    ''' </summary>
    Private Sub frmOrdemServicoConclusao_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        LocalizarOS(protocolo, sub_protocolo)
        Call ListarHistorico()

        Call CarregarComboColaborador(Me.cmbResponsavel, 0)

        ' The flag is only used later, when the user opens the report tab.
        iblnColocaTextoProdist = classPrincipal.GetConfig("atendimento.20.08.TextoConclusao", False, "", "")

    End Sub

    ''' <summary>
    ''' Reloads the history list newest first; each os_historico row becomes one item with the date
    ''' as its text and the time and history as sub-items.
    ''' </summary>
    Private Sub ListarHistorico()

        Dim strSql As String = ""
        Dim rs As New ADODB.Recordset

        Me.lvHistorico.Items.Clear()

        strSql = "SELECT `data`, `historico` "
        strSql += "FROM `os_historico` "
        strSql += "WHERE `id_atendimento` = " & Me.txtCodigo.Text & " AND id_sub=" & Me.txtSubCodigo.Text
        strSql += " ORDER BY `data` DESC "

        If classMySQL.Consultar(strSql, rs, True, True) Then
            Do While Not rs.EOF
                Me.lvHistorico.Items.Add(Format(rs.Fields("data").Value, "dd/MM/yyyy"))
                Me.lvHistorico.Items(lvHistorico.Items.Count - 1).SubItems.Add(Format(rs.Fields("data").Value, "HH:mm:ss"))
                Me.lvHistorico.Items(lvHistorico.Items.Count - 1).SubItems.Add(rs.Fields("historico").Value.ToString)
                rs.MoveNext()
            Loop
        End If

    End Sub

    Private Sub btConcluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btConcluir.Click

        Call ConcluirOs()

    End Sub

    ''' <summary>
    ''' After a conclusion the caption is &amp;Fechar and Close is used, so FormClosed refreshes the
    ''' owner's list; before that the form brings the owner forward and is disposed directly.
    ''' </summary>
    Private Sub btReprovar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btReprovar.Click

        If Me.btReprovar.Text = "&Fechar" Then
            Me.Close()
        Else
            If Not Owner Is Nothing Then Owner.BringToFront()
            Me.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' Shared by ConcluirOs and the report-tab switch; its only rule is that a responsible
    ''' collaborator is chosen, since SalvarComunicacao parses that text.
    ''' </summary>
    Private Function ValidaFormulario() As Boolean

        If Me.cmbResponsavel.Text = "" Then
            MsgBox("Responsável deve ser informado", MsgBoxStyle.Exclamation, "Atenção")
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' Runs its checks in order and stops at the first that fails: responsible, the two 20.08
    ''' equipment checks, conclusion not before opening, and a non-empty observation. Every later
    ''' write depends on the os update succeeding, while a failure in a later insert only shows a
    ''' message and the steps go on. The form closes at the end unless the complaint was printed.
    ''' </summary>
    Private Sub ConcluirOs()

        ' The rejection reason is read from txtJustificativa before any write happens.
        Dim sSql As String, strMotivoReprovcao As String = txtJustificativa.Text
        Dim fAguarde As frmAguarde
        Dim iNovaOs As Boolean = True
        Dim fAguarde_1 As frmAguarde
        Dim id_os_nova As Integer
        Dim codigo_comercial_os_nova As String
        Dim fAguarde_2 As frmAguarde

        If Not ValidaFormulario() Then
            Exit Sub
        End If


        If Me.txtCodigoComercial.Text = "20.08" Then
            ' Stops when any equipment of the protocol has no procedence type; here the protocol
            ' is matched as a quoted string.
            If VerificaRegistroTabela("tipo_procedencia", "reclamacao_equipamento", "protocolo='" & SetStringMySql(txtCodigo.Text, False) & "' AND `tipo_procedencia` IS NULL") Then
                ' MsgBox with only an OK button returns OK, which is nonzero, so Exit Sub runs
                ' whenever the message is shown.
                If MsgBox("Existem equipamentos com o tipo de procedência no laudo não informada. (Procedente ou Improcedente)!", MsgBoxStyle.Information) Then
                    Exit Sub
                End If
            End If

            ' IFNULL maps a missing id_laudo to 0, which matches no report, so equipment with no
            ' report link and equipment pointing at a report that no longer exists both block the
            ' conclusion.
            If VerificaRegistroTabela("`reclamacao_equipamento`.`id_laudo`", "`reclamacao_equipamento`", "`reclamacao_equipamento`.`protocolo`='" & SetStringMySql(txtCodigo.Text, False) & "' AND NOT EXISTS(SELECT * FROM `laudo_dano_eletrico` WHERE `laudo_dano_eletrico`.`id` = IFNULL(`reclamacao_equipamento`.`id_laudo`,0))") Then
                If MsgBox("Existem equipamentos sem laudo informado!" & vbCrLf & "Favor Laudar antes de concluir.", MsgBoxStyle.Information) Then
                    Exit Sub
                End If
            End If
        End If

        ' The comparison is strict, so a conclusion at exactly the opening time is accepted.
        If dtpConclusao.Value < Convert.ToDateTime(txtDataSolicitacao.Text) Then
            MsgBox("A data e hora de conclusão deve ser maior do que a data e hora de abertura da reclamação!", MsgBoxStyle.Exclamation, "Atenção")
            Exit Sub
        End If

        ' An empty observation sends the user to the report tab, where the template can be
        ' generated.
        If Me.txtOBS.Text = "" Then
            MsgBox("Observação deve ser informada", MsgBoxStyle.Exclamation, "Atenção")
            tpAba.SelectedTab = tbDescricaoLaudo
            txtOBS.Select()
            Exit Sub
        End If

        'Atualizar Status da OS
        sSql = ""
        sSql = "UPDATE `os` SET "
        sSql += "`data_conclusao` = '" & Format(Me.dtpConclusao.Value, "yyyy-MM-dd HH:mm:ss") & "', "

        ' MySQL applies single-table UPDATE assignments left to right, so data_conclusao here
        ' already holds the new conclusion time set just above.
        If rbImprocedente.Checked Then
            sSql += "`data_reprovacao` = `data_conclusao`, "
        End If

        sSql += "`status` = 'Concluída', "
        ' Anything other than a checked Procedente, including no choice at all, marks the order
        ' Reprovada.
        If rbProcedente.Checked Then
            sSql += "`status_sub` = 'Aprovada' "
        Else
            sSql += "`status_sub` = 'Reprovada' "
        End If

        sSql += "WHERE `id` = " & protocolo & " "
        sSql += "AND `id_sub` = " & sub_protocolo & " "

        ' Only a successful status update leads to the inserts, printing and follow-up order; on
        ' failure the form shows an error and then closes.
        If classMySQL.Executar(sSql, True, True, 0) Then

            fAguarde = New frmAguarde
            fAguarde.Show(Me)

            'Inserir o histórico da Conclusão
            sSql = "INSERT INTO `os_conclusao` SET "
            sSql += "`id` = " & protocolo & ", "
            sSql += "`id_sub` = " & sub_protocolo & ", "
            sSql += "`data` = '" & Format(Me.dtpConclusao.Value, "yyyy-MM-dd HH:mm:ss") & "', "
            sSql += "`id_class_comercial` = '" & SetStringMySql(Me.txtCodigoComercial.Text, False) & "', "
            sSql += "`descr_class_comercial` = '" & SetStringMySql(Me.txtDescrCodComercial.Text, False) & "', "
            sSql += "`historico` = '" & SetStringMySql(Me.txtOBS.Text, True) & "', "
            sSql += "`justificativa` = '" & SetStringMySql(Me.txtJustificativa.Text, True) & "', "
            ' The Boolean concatenates as True or False, which MySQL reads as 1 or 0.
            sSql += "`procedente` = " & rbProcedente.Checked & ", "
            sSql += "`medidor_leitura_kwh` = 0, "

            ' Each optional seal column is added only when its box has text, and each ends in a
            ' comma because id_usuario always follows.
            If Me.txtLacreCaixa.Text.Length > 0 Then
                sSql += "medidor_lacre_caixa='" & SetStringMySql(Me.txtLacreCaixa.Text, False) & "',"
            End If
            If Me.txtLacreMedidor.Text.Length > 0 Then
                sSql += "medidor_lacre='" & SetStringMySql(Me.txtLacreMedidor.Text, False) & "',"
            End If
            If Me.txtLacreOutros.Text.Length > 0 Then
                sSql += "medidor_outros_lacres='" & SetStringMySql(Me.txtLacreOutros.Text, False) & "',"
            End If

            sSql += "`id_usuario` = " & usuario.id & ", "

            sSql += "`data_hora_usuario` = CURRENT_TIMESTAMP() "

            ' A failed insert here only shows a warning; the remaining steps still run.
            If Not classMySQL.Executar(sSql, True, True, 0) Then
                MsgBox("Ocorreu um erro o inserir o registro na tabela `os_conclusao`!", MsgBoxStyle.Exclamation)
            End If

            'Inserir Justificativa de Reprovação
            If Me.rbImprocedente.Checked Then

                ' Written only for Improcedente. In MySQL INSERT ... SET a column may refer to one
                ' set earlier, so data_hora_usuario copies the conclusion time held in data_hora.
                sSql = "INSERT "
                sSql += "INTO `os_reprovacao` SET "
                sSql += "`protocolo` = " & protocolo & ", "
                sSql += "`sub_protocolo` = " & sub_protocolo & ", "
                sSql += "`motivo` = '" & SetStringMySql(strMotivoReprovcao, False) & "', "
                sSql += "`data_hora` = '" & Format(Me.dtpConclusao.Value, "yyyy-MM-dd HH:mm:ss") & "', "
                sSql += "`data_hora_usuario` = `data_hora`, "
                sSql += "`id_usuario` = " & classPrincipal.usuario.id & " "

                If Not classMySQL.Executar(sSql, True, True, 0) Then
                    MsgBox("Ocorreu um erro ao gravar o motivo da reprovação!", MsgBoxStyle.Exclamation)
                Else
                    ' CobraServico runs only when the rejection record was saved.
                    Call CobraServico(protocolo, sub_protocolo)
                End If

            End If

            ' The closing history entry is written only for orders without a claimant.
            If id_reclamante = 0 Then
                Call classPrincipal.GravarHistoricoOs("RECLAMAÇÃO ENCERRADA", id_uc, id_consumidor, id_reclamante, protocolo, sub_protocolo, "0")
            End If

            ' Runs before the follow-up block below changes sub_protocolo, so the comunicacao
            ' record and its printout use the concluded order.
            If id_laudo > 0 Then
                Call SalvarComunicacao()
            End If


            fAguarde.Close()

            ' For the three listed company ids nothing is printed and iNovaOs stays True, so the
            ' form closes at the end. For every other id the complaint is printed and the form
            ' stays open with the &Fechar button.
            If Not (classPrincipal.intIdEmpresa = 302 Or classPrincipal.intIdEmpresa = 311 Or classPrincipal.intIdEmpresa = 201) Then
                fAguarde_2 = New frmAguarde
                fAguarde_2.Show(Me)
                Relatorio.UI.modImpressao.ImprimirReclamacao(Me, Me.protocolo, Me.sub_protocolo, False)
                fAguarde_2.Close()
                iNovaOs = False
            End If

            If Me.txtCodigoComercial.Text = "20.06" And rbProcedente.Checked Then 'correcao de tensao

                fAguarde_1 = New frmAguarde
                fAguarde_1.Show(Me)
                codigo_comercial_os_nova = "30.12.11"
                id_os_nova = 0 ' id do historico
                Call classPrincipal.InserirRegistro(protocolo, codigo_comercial_os_nova, "I", 0, 0, "", 0, "", 0, "", "")
                sub_protocolo = classPrincipal.AbrirOS(protocolo, id_consumidor, codigo_comercial_os_nova, Me.txtNomeSolicitante.Text, Me.txtOBS.Text, id_uc, Me.txtTI.Text, 0, "", 0, "", 0, 0)
                Call classPrincipal.GravarHistoricoOs(codigo_comercial_os_nova & " CORREÇÃO DE TENSÃO DE FORNECIMENTO", id_uc, id_consumidor, 0, protocolo, sub_protocolo, "0")
                Call classPrincipal.InserirRegistro(protocolo, codigo_comercial_os_nova, "F", 0, 0, "", 0, "", 0, "", "")
                fAguarde_1.Close()

            End If

            ' Blocks a second conclusion and switches the other button to the close behaviour that
            ' btReprovar_Click checks for.
            Me.btConcluir.Enabled = False
            Me.btReprovar.Text = "&Fechar"

        Else
            MsgBox("Ocorreu um erro ao concluir a OS!", MsgBoxStyle.Critical)
        End If

        ' Also reached when the status update failed, so the form closes after the error message.
        If iNovaOs Then
            Me.Close()
        End If

    End Sub


    ''' <summary>
    ''' Writes one comunicacao record for the concluded order and, when it is saved, prints the
    ''' conclusion with the origin type; ConcluirOs calls it only when id_laudo is above zero.
    ''' </summary>
    Private Sub SalvarComunicacao()

        Dim strSql As String = ""
        Dim id_origem As Integer = id_laudo
        Dim tipo_origem As String = ""

        ' tipo_origem stays empty when id_laudo is 0, and id_origem is then written as '0'.
        If id_laudo > 0 Then
            tipo_origem = "LAUDO_DANO_ELETRICO"
        End If

        strSql = "insert into comunicacao set "
        strSql += " protocolo=" & protocolo & ","
        strSql += " protocolo_sub=" & sub_protocolo & ","
        ' The opening time is parsed back from the text box, which LocalizarOS filled in
        ' dd/MM/yyyy HH:mm:ss form, and rewritten in MySQL format.
        strSql += " data_solicitacao='" & Format(Convert.ToDateTime(Me.txtDataSolicitacao.Text), "yyyy-MM-dd HH:mm:ss") & "',"
        strSql += " descricao_motivo='" & SetStringMySql(Me.txtMotivo.Text, False) & "',"
        strSql += " id_uc=" & id_uc & ","
        strSql += " nome_uc='" & SetStringMySql(Me.txtDescricaoVar.Text, False) & "',"
        strSql += " ti='" & SetStringMySql(Me.txtTI.Text, False) & "',"
        strSql += " historico='" & SetStringMySql(Me.txtHistorico.Text, False) & "',"
        strSql += " nome_solicitante='" & SetStringMySql(Me.txtNomeSolicitante.Text, False) & "',"
        strSql += " data=CURRENT_TIMESTAMP(),"
        ' The collaborator combo text is split by position: characters 1 and 2 are the id and
        ' everything from the 6th character on is the name, so '12 - XYZ' gives id 12 and name
        ' XYZ.
        strSql += " id_colaborador=" & Mid(Me.cmbResponsavel.Text, 1, 2) & ","
        strSql += " nome_colaborador='" & SetStringMySql(Mid(Me.cmbResponsavel.Text, 6), False) & "',"
        strSql += " id_class_comercial='" & SetStringMySql(Me.txtCodigoComercial.Text, False) & "',"
        strSql += " descricao_class_comercial='" & SetStringMySql(Me.txtDescrCodComercial.Text, False) & "',"
        strSql += " data_variavel=CURRENT_TIMESTAMP(),"
        strSql += " observacao='" & SetStringMySql(Me.txtOBS.Text, False) & "',"
        strSql += " agendamento=0 "

        ' Starts with a comma because the previous fragment ends at agendamento=0 without one.
        strSql += " ,id_origem='" & id_origem & "',"
        strSql += " tipo_origem='" & tipo_origem & "'"

        If Not classMySQL.Executar(strSql, True, True, 0) Then
            MsgBox("Problema ao salvar a comunicação.", MsgBoxStyle.Exclamation, "Atenção")
        Else
            Call ImprimeConclusaoEncaminhamento(Me, protocolo, sub_protocolo, tipo_origem)
        End If

    End Sub


    ''' <summary>
    ''' Runs on a tab header click, and only entering the second tab (index 1) does anything. It
    ''' first requires a responsible and sends the user back to tab 0 otherwise, then asks before an
    ''' existing observation is replaced.
    ''' </summary>
    Private Sub tpAba_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tpAba.Click

        Dim strTexto As String = ""

        If Me.tpAba.SelectedIndex = 1 Then

            If Not ValidaFormulario() Then
                Me.tpAba.SelectedIndex = 0
                Exit Sub
            ElseIf Me.txtOBS.Text.Length > 0 Then

                ' Answering Yes clears nothing by itself; the text is replaced only by the block
                ' below, and only for 20.08.
                If MsgBox("Deseja apagar o conteúdo da aba de Laudo?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Atenção") = vbNo Then
                    Exit Sub
                End If

            End If

            ' rbImprocedente.Enabled is True only when LocalizarOS found no report, so an existing
            ' observation is kept when a report exists. Without a report, or when the box is
            ' empty, a 20.08 order gets the template or an empty box.
            If (Me.txtOBS.Text = "" Or rbImprocedente.Enabled) And txtCodigoComercial.Text = "20.08" Then
                If iblnColocaTextoProdist Then

                    ' The procedent letter names the company, the protocol and the sub-protocol,
                    ' leaves a placeholder for the report text and gives the pickup deadline
                    ' loaded from the report.
                    If rbProcedente.Checked Then

                        strTexto = "Prezado (a) Senhor (a)," & vbCrLf & vbCrLf
                        strTexto += "Em atenção à solicitação " & classPrincipal.strNomeEmpresa & " " & protocolo & " - " & sub_protocolo & ", referente a ressarcimento de danos elétricos. " & vbCrLf & vbCrLf
                        strTexto += "[DIGITE AQUI A DESCRIÇÃO PRINCIPAL DO LAUDO]" & vbCrLf
                        strTexto += "Sendo assim, a " & classPrincipal.strNomeEmpresa & " encerra o processo de dano elétrico como PROCEDENTE. " & vbCrLf
                        strTexto += "Outrossim, comunicamos  que o equipamento está a sua disposição para ser recolhido até dia " & Format(data_limite_retirada_equipamento, "dd/MM/yyyy HH:mm:ss") & "." & vbCrLf & vbCrLf
                        strTexto += "Sem mais, agradecemos antecipadamente."
                        '///TEXTO PARA OS CASOS DE PROCEDENTE
                    Else
                        ' The improcedent letter lists lettered grounds with blanks for dates and
                        ' documents, plus numbered exemption items, for the user to trim before
                        ' concluding.
                        strTexto = "Prezado (a) Senhor (a)," & vbCrLf & vbCrLf
                        strTexto += "Em atenção à solicitação " & classPrincipal.strNomeEmpresa & " " & protocolo & " - " & sub_protocolo & ", referente a ressarcimento de danos elétricos. " & vbCrLf & vbCrLf
                        strTexto += "a) A solicitação de ressarcimento foi recebida fora do prazo de 90 (noventa) dias após a ocorrência do dano.; " & vbCrLf
                        strTexto += "b) Conforme _______ (documento que deu ciência ao consumidor acerca da suspensão do prazo), cuja cópia do comprovante de recebimento está em anexo, foi requerida informação ao solicitante, cuja resposta não foi protocolada em até 90 (noventa) dias." & vbCrLf
                        strTexto += "c) Foi encontrado registro de anomalia que afetou a unidade consumidora, mas esta se deu em função de Situação de Emergência ou Estado de Calamidade Pública, conforme decreto em anexo." & vbCrLf
                        strTexto += "d) Segundo o Laudo de Oficina, o equipamento encontrava-se em perfeito estado de funcionamento.; " & vbCrLf
                        strTexto += "e) Durante Verificação realizada no dia __/__/____, foi constatado que o equipamento objeto da solicitação estava em funcionamento ou não foi encontrado na unidade consumidora.; " & vbCrLf
                        strTexto += "f) Durante Verificação realizada no dia __/__/____, foi constatado que o equipamento objeto da solicitação foi consertado sem autorização prévia da distribuidora.; " & vbCrLf
                        strTexto += "g) Não há registro de perturbação no sistema elétrico que possa ter afetado a unidade consumidora para a data e hora aproximadas da ocorrência do dano.; " & vbCrLf
                        strTexto += "h) Foi encontrado registro de perturbação no sistema elétrico que afetou a unidade consumidora, mas esta não poderia ter causado dano em equipamento resistivo.; " & vbCrLf
                        strTexto += "i) Foi encontrado registro de perturbação no sistema elétrico que afetou a unidade consumidora, mas como a fonte de alimentação elétrica do equipamento está em perfeito estado de funcionamento, conclui-se que a ocorrência registrada não causou o dano reclamado.;" & vbCrLf
                        strTexto += "j) Durante Verificação realizada no dia __/__/____ foi constatado que o dano reclamado foi causado pelo uso incorreto do equipamento, por inadequação na instalação interna da unidade consumidora ou por uso de carga que provoca distúrbios e danos ao sistema elétrico de distribuição. " & vbCrLf
                        strTexto += "k) O dano reclamado ocorreu em função de recebimento de energia irregular ou por irregularidade no sistema de medição, conforme constatado por Verificação realizada no dia __/__/____ e cópia do TOI em anexo. " & vbCrLf
                        strTexto += "l) Conforme previamente agendado, o representante da distribuidora compareceu na unidade consumidora no dia __/__/___, durante o período _______ (matutino ou vespertino), para realização da Verificação, conforme comprovante em anexo. Na oportunidade, o acesso ao imóvel foi impossibilitado." & vbCrLf & vbCrLf
                        strTexto += "Portanto não sendo constado nexo casual, a " & classPrincipal.strNomeEmpresa & " se isenta de qualquer dano que por ventura tenha ocorrido em seus equipamentos conforme Resolução ANEEL N.º 414/ de 09/09/10, Art. 210º: Parágrafo único. A distribuidora só poderá eximir-se de ressarcir quando:" & vbCrLf & vbCrLf
                        strTexto += "I - comprovar a inexistência de nexo causal, nos termos do art. 205;" & vbCrLf
                        strTexto += "II - o consumidor providenciar, por sua conta e risco, a reparação do(s) equipamento(s) sem aguardar o término do prazo para a verificação, salvo nos casos em que houver prévia autorização da distribuidora;" & vbCrLf
                        strTexto += "III - comprovar que o dano foi ocasionado pelo uso incorreto do equipamento ou por defeitos gerados a partir da unidade consumidora;" & vbCrLf
                        strTexto += "IV – o prazo ficar suspenso por mais de 90 (noventa) dias consecutivos devido a pendências injustificadas do consumidor, nos termos do §1º do art. 207;" & vbCrLf
                        strTexto += "V - comprovar a ocorrência de qualquer procedimento irregular, nos termos do art. 129, que tenha causado o dano reclamado, ou a religação da unidade consumidora à revelia; ou" & vbCrLf
                        strTexto += "VI - comprovar que o dano reclamado foi ocasionado por interrupções associadas à situação de emergência ou de calamidade pública" & vbCrLf & vbCrLf
                        strTexto += "Sendo assim, a " & classPrincipal.strNomeEmpresa & " encerra o processo de dano elétrico como IMPROCEDENTE. " & vbCrLf & vbCrLf
                        ' The company name and phone come from classPrincipal, so the letter
                        ' follows the configured company.
                        strTexto += "Vossa Senhoria possui prerrogativa de recurso à Ouvidoria " & classPrincipal.strNomeEmpresa & " através do telefone " & classPrincipal.strTelefoneEmpresa & ", ou Agência Nacional de Energia Elétrica, através do telefone 167." & vbCrLf & vbCrLf
                        strTexto += "Sem mais para o momento e a sua inteira disposição para qualquer outro esclarecimento que se fizer necessário." & vbCrLf
                        strTexto += "Sem mais, agradecemos antecipadamente."


                    End If
                    Me.txtOBS.Text = strTexto

                Else
                    ' With the setting off, the observation is emptied so the user writes it from
                    ' scratch.
                    Me.txtOBS.Text = ""

                End If
            End If

        End If

    End Sub

End Class
