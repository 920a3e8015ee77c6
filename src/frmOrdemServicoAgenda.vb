' Windows Forms screen that creates, edits and deletes one schedule row in `os_agenda` for a
' protocol and sub-protocol pair, and attaches teams, loose collaborators, vehicles and service
' notes to it. The constructor stores the pair. Load then opens any schedule already saved for
' that pair, or else shows the order's data so a new one can be entered. Child rows are all keyed
' by the schedule id kept in txtCodigoPrincipal, so every add button first forces a save when that
' box is empty. Lookups go through search forms that call the public Localizar methods back by
' name, and each list is reread from the database after every change.
Imports Modulos

Public Class frmOrdemServicoAgenda

    ''' <summary>
    ''' Protocol of the order being scheduled; set by the constructor and replaced by
    ''' LocalizarAgendamento, so saves, history entries and the `os` update always target the
    ''' schedule currently loaded.
    ''' </summary>
    Private protocolo As String = ""
    ''' <summary>
    ''' Sub-protocol paired with protocolo; both together identify one row of `os` (`id` and
    ''' `id_sub`).
    ''' </summary>
    Private sub_protocolo As Integer = 0
    ''' <summary>
    ''' Date and time last saved or loaded for this schedule; SalvarAgendamento compares dtpData
    ''' against it so that a history entry is written only when the time really changed.
    ''' </summary>
    Private ctrlDataHoraAgendamento As Date

    ''' <summary>
    ''' Takes the protocol pair to schedule; nothing is queried here, because Load does the lookups
    ''' once the controls exist.
    ''' </summary>
    Public Sub New(ByVal pProtocolo As String, ByVal pSubProtocolo As Integer)

        ' Esta chamada é requerida pelo Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        protocolo = pProtocolo
        ' Stored before Load runs; Load uses both values to look for an existing schedule.
        sub_protocolo = pSubProtocolo
    End Sub

    ''' <summary>
    ''' Fills the read-only order fields from one `os` row matched on both keys; if the query fails
    ''' or finds no row, the boxes keep whatever they held before.
    ''' </summary>
    Private Sub LocalizarOS(ByVal id_protocolo As String, ByVal id_sub As Integer)

        Dim strSQL As String = ""
        Dim RSLocal As New ADODB.Recordset
        Dim data_solicitacao As Date

        ' The subselect brings the commercial classification description along in the same row, so
        ' no second query is needed.
        strSQL = "SELECT `data`, `id_class_comercial`, (SELECT `descricao` FROM `classificacao_comercial` WHERE `id` = `id_class_comercial`) AS `descricao_class_comercial`, `solicitante`, `descricao_motivo`, `prazo`, `ti`, `id_uc`, `id_reclamante`, `nome`, `historico` "
        strSQL = strSQL & "FROM `os` "
        ' The protocol is a quoted string key passed through SetStringMySql, while id_sub is an
        ' Integer and is concatenated bare.
        strSQL = strSQL & "WHERE `id` = '" & classPrincipal.SetStringMySql(id_protocolo, False) & "' "
        strSQL = strSQL & "AND `id_sub` = " & id_sub & " "
        If classMySQL.Consultar(strSQL, RSLocal, True, True) Then
            If RSLocal.RecordCount > 0 Then
                txtCodigo.Text = id_protocolo
                txtSubCodigo.Text = id_sub
                txtDataSolicitacao.Text = Format(RSLocal.Fields("data").Value, "dd/MM/yyyy HH:mm:ss")
                txtCodigoComercial.Text = RSLocal.Fields("id_class_comercial").Value.ToString
                txtDescrCodComercial.Text = RSLocal.Fields("descricao_class_comercial").Value.ToString
                txtNomeSolicitante.Text = RSLocal.Fields("solicitante").Value.ToString
                txtMotivo.Text = RSLocal.Fields("descricao_motivo").Value.ToString
                ' A row linked to a UC shows its id_uc; otherwise the same box shows
                ' id_reclamante, and the label is switched to match.
                If Not IsDBNull(RSLocal.Fields("id_uc").Value) Then
                    lblVar.Text = "Código UC:"
                    txtCodigoVar.Text = RSLocal.Fields("id_uc").Value
                Else
                    lblVar.Text = "Cód Recl.:"
                    txtCodigoVar.Text = RSLocal.Fields("id_reclamante").Value
                End If
                txtDescricaoVar.Text = RSLocal.Fields("nome").Value.ToString
                txtTI.Text = RSLocal.Fields("ti").Value.ToString
                ' A null prazo leaves the box empty instead of showing a DBNull text.
                txtPrazo.Text = IIf(Not IsDBNull(RSLocal.Fields("prazo").Value), RSLocal.Fields("prazo").Value, "")
                txtHistorico.Text = RSLocal.Fields("historico").Value.ToString
                ' The due date is the request date plus prazo days. For example, a request on the
                ' 10th of a month with prazo 3 shows the 13th, while a null or non-positive prazo
                ' shows the no-deadline text.
                If Not IsDBNull(RSLocal.Fields("prazo").Value) Then
                    If RSLocal.Fields("prazo").Value > 0 Then
                        data_solicitacao = CDate(RSLocal.Fields("data").Value)
                        txtDataVencto.Text = Format(data_solicitacao.AddDays(RSLocal.Fields("prazo").Value), "dd/MM/yyyy")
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
    ''' When the owner is the order screen, its Pesquisar method is invoked by name through late
    ''' binding so its list reflects the new schedule date, and the owner is brought back to front.
    ''' The form disposes itself afterwards.
    ''' </summary>
    Private Sub frmOrdemServicoAgenda_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If Not IsNothing(Me.Owner) Then
            ' Matched on the owner's Name string, so any other owner is only brought to front and
            ' not refreshed.
            Select Case Me.Owner.Name
                Case "frmOrdemServico"
                    CallByName(Me.Owner, "Pesquisar", CallType.Method)
            End Select

            Me.Owner.BringToFront()
        End If

        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Keyboard shortcuts that reuse the buttons' click handlers: Ctrl+S saves, Ctrl+E deletes,
    ''' Ctrl+L searches and Escape closes. SuppressKeyPress stops the key from reaching the focused
    ''' control as typed text.
    ''' </summary>
    Private Sub frmOrdemServicoAgenda_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.Control Then
            Select Case e.KeyCode
                Case Keys.S
                    e.SuppressKeyPress = True
                    btSalvar.PerformClick()
                Case Keys.E
                    e.SuppressKeyPress = True
                    btExcluir.PerformClick()
                Case Keys.L
                    e.SuppressKeyPress = True
                    btPesquisar.PerformClick()
            End Select
        Else
            Select Case e.KeyCode
                Case Keys.Escape
                    e.SuppressKeyPress = True
                    btFechar.PerformClick()
            End Select
        End If
    End Sub

    ''' <summary>
    ''' If a schedule already exists for the protocol pair, the user is told and that schedule is
    ''' loaded through LocalizarAgendamento. Only when none exists are the order data and history
    ''' shown for a new entry.
    ''' </summary>
    Private Sub frmOrdemServicoAgenda_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim SqlLocal As String = ""
        Dim RSLocal As New ADODB.Recordset()

        ' Only the first matching `id` is used; if several schedules share the pair, the others
        ' are ignored.
        SqlLocal = "SELECT `id` FROM `os_agenda` WHERE `protocolo` = '" & classPrincipal.SetStringMySql(protocolo, False) & "' AND `sub_protocolo` = " & sub_protocolo & " "
        If classMySQL.Consultar(SqlLocal, RSLocal, True, True) Then
            If RSLocal.RecordCount > 0 Then
                MsgBox("Já existe um agendamento cadastrado para esta OS!" & vbCrLf & vbCrLf & _
                       "Os dados do agendamento serão carregados agora.", MsgBoxStyle.Information)
                ' LocalizarAgendamento clears the form and reloads the order and every list
                ' itself, so the steps below must be skipped.
                LocalizarAgendamento(RSLocal.Fields("id").Value)
                Exit Sub
            End If
        End If

        ' In the new-schedule path txtCodigoPrincipal stays empty, and that is what later makes
        ' SalvarAgendamento insert rather than update.
        LocalizarOS(protocolo, sub_protocolo)
        ListarHistorico()
    End Sub

    Private Sub btLimparEquipe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btLimparEquipe.Click
        txtCodigoEquipe.Clear()
        txtDescrEquipe.Clear()
        txtCodigoEquipe.Select()
    End Sub

    Private Sub btLimparColaborador_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btLimparColaborador.Click
        txtCodigoColaborador.Clear()
        txtNomeColaborador.Clear()
        txtCodigoColaborador.Select()
    End Sub

    ''' <summary>
    ''' Public because the team search form calls it back by the name set in btPesqEquipe_Click.
    ''' Both boxes are cleared first, so an id that doesn't exist leaves them empty; a found id is
    ''' shown zero-padded, e.g. 42 becomes "00042".
    ''' </summary>
    Public Sub LocalizarEquipe(ByVal pIdEquipe As Integer)
        Dim SqlLocal As String = ""
        Dim RSLocal As New ADODB.Recordset()

        SqlLocal = "select descricao from " & classPrincipal.strBD_Veiculos & ".equipe where id = " & pIdEquipe
        txtCodigoEquipe.Clear()
        txtDescrEquipe.Clear()
        If classMySQL.Consultar(SqlLocal, RSLocal, True, True) Then
            If RSLocal.RecordCount > 0 Then
                ' Format with "00000" pads to at least five digits; longer ids are shown in full.
                txtCodigoEquipe.Text = Format(pIdEquipe, "00000")
                txtDescrEquipe.Text = RSLocal.Fields("descricao").Value.ToString
            End If
        End If

        ' The code is selected again so the user can type over it straight away.
        txtCodigoEquipe.Select()
        txtCodigoEquipe.SelectAll()
    End Sub

    ''' <summary>
    ''' Same lookup pattern as LocalizarEquipe, applied to the collaborator table.
    ''' btAddColaborador_Click relies on the cleared code box to detect an id that doesn't exist
    ''' before adding.
    ''' </summary>
    Public Sub LocalizarColaborador(ByVal pIdColaborador As Integer)
        Dim SqlLocal As String = ""
        Dim RSLocal As New ADODB.Recordset()

        SqlLocal = "select nome from " & classPrincipal.strBD_Veiculos & ".colaborador where id = " & pIdColaborador
        txtCodigoColaborador.Clear()
        txtNomeColaborador.Clear()
        If classMySQL.Consultar(SqlLocal, RSLocal, True, True) Then
            If RSLocal.RecordCount > 0 Then
                txtCodigoColaborador.Text = Format(pIdColaborador, "00000")
                txtNomeColaborador.Text = RSLocal.Fields("nome").Value.ToString
            End If
        End If

        txtCodigoColaborador.Select()
        txtCodigoColaborador.SelectAll()
    End Sub

    ''' <summary>
    ''' Vehicle lookup called back by the vehicle search; the description box combines the
    ''' description with the plate in parentheses, e.g. "Truck (ABC1234)".
    ''' </summary>
    Public Sub LocalizarVeiculo(ByVal pIdVeiculo As Integer)
        Dim SqlLocal As String = ""
        Dim RSLocal As New ADODB.Recordset()

        SqlLocal = "SELECT `placa`, `descricao`, `indicativo` FROM " & classPrincipal.strBD_Veiculos & ".`veiculo` WHERE `id` = " & pIdVeiculo
        txtCodigoVeiculo.Clear()
        txtDescricaoVeiculo.Clear()
        txtIndicativo.Clear()
        If classMySQL.Consultar(SqlLocal, RSLocal, True, True) Then
            If RSLocal.RecordCount > 0 Then
                txtCodigoVeiculo.Text = Format(pIdVeiculo, "00000")
                txtDescricaoVeiculo.Text = RSLocal.Fields("descricao").Value.ToString & " (" & RSLocal.Fields("placa").Value.ToString & ")"
                txtIndicativo.Text = RSLocal.Fields("indicativo").Value.ToString
            End If
        End If

        txtCodigoVeiculo.Select()
        txtCodigoVeiculo.SelectAll()
    End Sub

    ''' <summary>
    ''' Enter looks up the typed code, and F3 opens the search form. The text is converted
    ''' implicitly to the Integer parameter.
    ''' </summary>
    Private Sub txtCodigoColaborador_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigoColaborador.KeyDown
        If e.KeyCode = Keys.Enter And txtCodigoColaborador.Text.Length > 0 Then
            LocalizarColaborador(txtCodigoColaborador.Text)

        ElseIf e.KeyCode = Keys.F3 Then
            btPesqColaborador.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Each typed character is passed to classPrincipal.SomenteInteger together with the box.
    ''' </summary>
    Private Sub txtCodigoColaborador_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigoColaborador.KeyPress
        classPrincipal.SomenteInteger(e.KeyChar, txtCodigoColaborador, False)
    End Sub

    ''' <summary>
    ''' Opens the generic search form as an owned, non-modal window. It is told which table and
    ''' columns to list, ordered by id, and which method of this form to call with the chosen id
    ''' (p2MetodoOrigem). LocalizarEquipe must therefore stay Public and keep its name and
    ''' signature.
    ''' </summary>
    Private Sub btPesqEquipe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesqEquipe.Click
        Dim frm As New Apoio.UI.frmPesquisaSimples
        frm.p1FormOrigem = Me
        frm.p2MetodoOrigem = "LocalizarEquipe"
        frm.p3Tabela = classPrincipal.strBD_Veiculos & ".equipe"
        frm.p4CriterioOpcional = ""
        frm.p5OrdemListagem = "id"
        frm.p6Colunas = modPesquisa.p6Equipe
        frm.p7ColunasLista = modPesquisa.p7Equipe
        frm.p8ColunasFiltro = modPesquisa.p8Equipe
        frm.p9RetornarResultado = True
        frm.Show(Me)
    End Sub

    ''' <summary>
    ''' F3 opens the team search, and Enter with a code looks the team up.
    ''' </summary>
    Private Sub txtCodigoEquipe_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigoEquipe.KeyDown
        If e.KeyCode = Keys.F3 Then
            btPesqEquipe.PerformClick()
        ElseIf e.KeyCode = Keys.Enter And txtCodigoEquipe.Text.Length > 0 Then
            LocalizarEquipe(txtCodigoEquipe.Text)
        End If
    End Sub

    Private Sub txtCodigoEquipe_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigoEquipe.KeyPress
        classPrincipal.SomenteInteger(e.KeyChar, txtCodigoEquipe, False)
    End Sub

    ''' <summary>
    ''' Collaborator search wired like the team search but ordered by name; the chosen id comes back
    ''' through LocalizarColaborador.
    ''' </summary>
    Private Sub btPesqColaborador_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesqColaborador.Click
        Dim frm As New Apoio.UI.frmPesquisaSimples
        frm.p1FormOrigem = Me
        frm.p2MetodoOrigem = "LocalizarColaborador"
        frm.p3Tabela = classPrincipal.strBD_Veiculos & ".colaborador"
        frm.p4CriterioOpcional = ""
        frm.p5OrdemListagem = "nome"
        frm.p6Colunas = modPesquisa.p6Colaborador
        frm.p7ColunasLista = modPesquisa.p7Colaborador
        frm.p8ColunasFiltro = modPesquisa.p8Colaborador
        frm.p9RetornarResultado = True
        frm.Show(Me)
    End Sub

    ''' <summary>
    ''' Copies every member of a registered team into `os_agenda_equipe`, storing the team's id and
    ''' description on each row. Rows of the same team for this schedule are removed first, so
    ''' adding a team again replaces its members rather than duplicating them. A team with no
    ''' members in equipe_det returns no joined rows, and then nothing is deleted or added.
    ''' </summary>
    Private Sub AdicionaEquipe(ByVal id_equipe As Integer)
        Dim strSQL As String = ""
        Dim RSLocal As New ADODB.Recordset()
        Dim vldNodePai As New TreeNode()
        Dim vldNodeFilho As New TreeNode()

        ' The join returns one row per member, each repeating the team's id and description.
        strSQL = "SELECT e.id AS id, descricao, id_colaborador, nome "
        strSQL = strSQL & "FROM " & classPrincipal.strBD_Veiculos & ".`equipe` AS `e`, " & classPrincipal.strBD_Veiculos & ".`equipe_det` `d` "
        strSQL = strSQL & "WHERE `e`.`id` = `d`.`id_equipe` "
        strSQL = strSQL & "AND `e`.`id` = " & id_equipe & " "
        If classMySQL.Consultar(strSQL, RSLocal, True, True) Then
            If RSLocal.RecordCount > 0 Then

                ' Removes this team's earlier rows for the schedule before its current members are
                ' inserted again.
                strSQL = "DELETE "
                strSQL &= "FROM `os_agenda_equipe` "
                strSQL &= "WHERE `id_os_agenda` = " & txtCodigoPrincipal.Text & " "
                strSQL &= "AND `id_equipe` = " & id_equipe & " "
                classMySQL.Executar(strSQL, True, True)

                ' For each member, any loose entry of the same collaborator (id_equipe 0) is
                ' deleted before the team row is inserted, so a person never appears both loose
                ' and inside a team. A failing statement only shows a message, and the loop goes
                ' on with the next member.
                Do Until RSLocal.EOF
                    strSQL = "DELETE "
                    strSQL &= "FROM `os_agenda_equipe` "
                    strSQL &= "WHERE `id_os_agenda` = " & txtCodigoPrincipal.Text & " "
                    strSQL &= "AND `id_equipe` = 0 "
                    strSQL &= "AND `id_colaborador` = " & RSLocal.Fields("id_colaborador").Value & " "
                    If Not classMySQL.Executar(strSQL, True, True) Then
                        MsgBox("Ocorreu um erro ao excluir possíveis colaboradores avulsos duplicados!", MsgBoxStyle.Critical)
                    End If

                    ' Team description and member name are copied into the row, so later lists
                    ' read them from `os_agenda_equipe` without joining the registry tables.
                    strSQL = "INSERT "
                    strSQL &= "INTO `os_agenda_equipe` SET "
                    strSQL &= "`id_os_agenda` = " & txtCodigoPrincipal.Text & ", "
                    strSQL &= "`id_equipe` = " & RSLocal.Fields("id").Value & ", "
                    strSQL &= "`descricao_equipe` = '" & classPrincipal.SetStringMySql(RSLocal.Fields("descricao").Value.ToString, False) & "', "
                    strSQL &= "`id_colaborador` = " & RSLocal.Fields("id_colaborador").Value & ", "
                    strSQL &= "`nome_colaborador` = '" & classPrincipal.SetStringMySql(RSLocal.Fields("nome").Value.ToString, False) & "' "

                    If Not classMySQL.Executar(strSQL, True, True) Then
                        MsgBox("Ocorreu um erro ao gravar o colaborador " & Format(RSLocal.Fields("id_colaborador").Value, "00000") & " - " & classPrincipal.SetStringMySql(RSLocal.Fields("nome").Value.ToString, False) & "!", MsgBoxStyle.Critical)
                    End If

                    RSLocal.MoveNext()
                Loop

                ' Both lists are refreshed because the loose-collaborator deletions above can
                ' change the collaborator list too.
                ListarEquipes()
                ListarColaboradores()
                btLimparEquipe.PerformClick()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Adds one collaborator as a loose entry (id_equipe 0) after checking that the person is not
    ''' already in a team of this schedule. The stored name is taken from txtNomeColaborador, which
    ''' the caller has just refreshed through LocalizarColaborador.
    ''' </summary>
    Private Sub AdicionarColaborador(ByVal pIdColaborador As Integer)
        Dim strSQL As String = ""
        Dim RSLocal As New ADODB.Recordset()

        ' Any team row holding this collaborator blocks the add; the message names the first
        ' matching team, and the inputs are cleared.
        strSQL = "SELECT * "
        strSQL &= "FROM `os_agenda_equipe` "
        strSQL &= "WHERE `id_os_agenda` = " & txtCodigoPrincipal.Text & " "
        strSQL &= "AND `id_equipe` <> 0 "
        strSQL &= "AND `id_colaborador` = " & pIdColaborador & " "
        If classMySQL.Consultar(strSQL, RSLocal, True, True) Then
            If RSLocal.RecordCount > 0 Then
                MsgBox("O colaborador selecionado já foi incluído na equipe " & Format(RSLocal.Fields("id_equipe").Value, "00000") & " - " & RSLocal.Fields("descricao_equipe").Value.ToString & "!", MsgBoxStyle.Exclamation)
                btLimparColaborador.PerformClick()
                Exit Sub
            End If
        End If

        ' Deleting any loose entry for the same person first means adding someone twice leaves a
        ' single row.
        strSQL = "DELETE "
        strSQL &= "FROM `os_agenda_equipe` "
        strSQL &= "WHERE `id_os_agenda` = " & txtCodigoPrincipal.Text & " "
        strSQL &= "AND `id_equipe` = 0 "
        strSQL &= "AND `id_colaborador` = " & pIdColaborador & " "
        If Not classMySQL.Executar(strSQL, True, True) Then
            MsgBox("Ocorreu um erro ao excluir possíveis colaboradores avulsos duplicados!", MsgBoxStyle.Critical)
        End If

        ' id_equipe 0 with an empty description is what marks the row as loose.
        ' ListarColaboradores selects on it, and ListarEquipes excludes it.
        strSQL = "INSERT "
        strSQL &= "INTO `os_agenda_equipe` SET "
        strSQL &= "`id_os_agenda` = " & txtCodigoPrincipal.Text & ", "
        strSQL &= "`id_equipe` = 0, "
        strSQL &= "`descricao_equipe` = '', "
        strSQL &= "`id_colaborador` = " & pIdColaborador & ", "
        strSQL &= "`nome_colaborador` = '" & classPrincipal.SetStringMySql(txtNomeColaborador.Text, False) & "' "

        If classMySQL.Executar(strSQL, True, True) Then
            ListarColaboradores()
            btLimparColaborador.PerformClick()
        Else
            MsgBox("Ocorreu um erro ao gravar o colaborador " & Format(pIdColaborador, "00000") & " - " & txtNomeColaborador.Text & "!", MsgBoxStyle.Critical)
        End If

    End Sub

    ''' <summary>
    ''' Team rows need the schedule id, so an unsaved schedule is saved first if the user agrees;
    ''' refusing, or a failed save, cancels the add.
    ''' </summary>
    Private Sub btAddEquipe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAddEquipe.Click
        If txtCodigoPrincipal.Text = "" Then
            If MsgBox("Para adicionar equipes o agendamento precisa ser salvo!" & vbCrLf & vbCrLf & _
                      "Deseja salvar o agendamento agora?", vbQuestion + vbYesNo) = vbYes Then
                If Not SalvarAgendamento() Then Exit Sub
            Else
                Exit Sub
            End If
        End If

        ' The typed code goes straight to AdicionaEquipe, which reads the team's data from the
        ' database itself, so no lookup is needed first.
        If Not txtCodigoEquipe.Text = "" Then
            AdicionaEquipe(txtCodigoEquipe.Text)
        End If
    End Sub

    ''' <summary>
    ''' Inserts or updates the schedule row. Returns True when that row was written, even if the
    ''' later update of `os` fails. Returns False when the estimated time is empty or the write
    ''' fails. On a first insert it also stores the new id in txtCodigoPrincipal, which every
    ''' child-row operation depends on.
    ''' </summary>
    Private Function SalvarAgendamento() As Boolean
        Dim strSQL As String = ""
        Dim id_cliente As Integer
        Dim id_cliente_final As Integer
        Dim id_reclclamante As Integer

        ' The estimated time is required. Exit Function here returns the Boolean default, False,
        ' so callers treat it as a failed save.
        If txtTempo.Text = "" Then
            MsgBox("Por favor, digite o tempo estimado para o atendimento!", MsgBoxStyle.Exclamation)
            txtTempo.Select()
            Exit Function
        End If

        ' An empty schedule code means the row doesn't exist yet, so the statement is an INSERT;
        ' otherwise it is an UPDATE that gets the WHERE clause added below.
        If txtCodigoPrincipal.Text = "" Then
            strSQL = "INSERT INTO `os_agenda` SET "
        Else
            strSQL &= "UPDATE `os_agenda` SET "
        End If

        strSQL &= "`protocolo` = '" & classPrincipal.SetStringMySql(txtCodigo.Text, False) & "', "
        strSQL &= "`sub_protocolo` = " & txtSubCodigo.Text & ", "
        strSQL &= "`data_hora` = '" & Format(dtpData.Value, "yyyy-MM-dd HH:mm:ss") & "', "
        strSQL &= "`tempo` = " & classPrincipal.SetDoubleMySql(txtTempo.Text) & " "
        If Not txtCodigoPrincipal.Text = "" Then
            strSQL &= "WHERE `id` = " & txtCodigoPrincipal.Text & " "
        End If

        ' The order's id_uc, id_consumidor and id_reclamante are read with a default of 0 and
        ' passed on to the history entry.
        If classMySQL.Executar(strSQL, True, True) Then
            'GRAVANDO HISTÓRICO 
            id_cliente = classPrincipal.GetValorCampoTabela("`id_uc`", "`os`", "`id` = '" & classPrincipal.SetStringMySql(protocolo, False) & "' AND `id_sub` = " & sub_protocolo, 0, True)
            id_cliente_final = classPrincipal.GetValorCampoTabela("`id_consumidor`", "`os`", "`id` = '" & classPrincipal.SetStringMySql(protocolo, False) & "' AND `id_sub` = " & sub_protocolo, 0, True)
            id_reclclamante = classPrincipal.GetValorCampoTabela("`id_reclamante`", "`os`", "`id` = '" & classPrincipal.SetStringMySql(protocolo, False) & "' AND `id_sub` = " & sub_protocolo, 0, True)
            ' Checked again before the new id is written into the box, so this branch runs only
            ' right after an INSERT.
            If txtCodigoPrincipal.Text = "" Then
                ' GetLastInsertID supplies the id just generated for `os_agenda`, shown
                ' zero-padded. From here on the schedule counts as saved.
                txtCodigoPrincipal.Text = Format(classPrincipal.GetLastInsertID("`os_agenda`"), "00000")
                ' A new schedule always writes the "scheduled" history text with the chosen date,
                ' time and protocol pair.
                classPrincipal.GravarHistoricoOs("SERVIÇO AGENDADO PARA O DIA " & Format(dtpData.Value, "dd/MM/yyyy") & " ÀS " & Format(dtpData.Value, "HH:mm:ss") & " - PROTOCOLO " & protocolo & "-" & sub_protocolo, id_cliente, id_cliente_final, id_reclclamante, protocolo.ToString, sub_protocolo, "0")
                ctrlDataHoraAgendamento = dtpData.Value
            Else
                ' On updates, history is written only when the date and time differ from the last
                ' saved or loaded value. Saving again without changing it adds no duplicate entry.
                If Not dtpData.Value = ctrlDataHoraAgendamento Then
                    classPrincipal.GravarHistoricoOs("AGENDAMENTO DO SERVIÇO ALTERADO PARA O DIA " & Format(dtpData.Value, "dd/MM/yyyy") & " ÀS " & Format(dtpData.Value, "HH:mm:ss") & " - PROTOCOLO " & protocolo & "-" & sub_protocolo, id_cliente, id_cliente_final, id_reclclamante, protocolo.ToString, sub_protocolo, "0")
                    ctrlDataHoraAgendamento = dtpData.Value
                End If
            End If
            ListarHistorico()

            ' The order's data_agendamento mirrors the schedule time. A failure here is only
            ' reported and does not change the True result.
            strSQL = "UPDATE `os` SET "
            strSQL &= "`data_agendamento` = '" & Format(dtpData.Value, "yyyy-MM-dd HH:mm:ss") & "' "
            strSQL &= "WHERE `id` = '" & classPrincipal.SetStringMySql(protocolo, False) & "' "
            strSQL &= "AND `id_sub` = " & sub_protocolo & " "
            If Not classMySQL.Executar(strSQL, True, True) Then
                MsgBox("Ocorreu um erro ao atualizar a data de agendamento na ordem de serviço!", MsgBoxStyle.Exclamation)
            End If
            Return (True)
        Else
            MsgBox("Ocorreu um erro ao gravar o agendamento!", MsgBoxStyle.Critical)
            Return (False)
        End If
    End Function

    ''' <summary>
    ''' Saves first if needed, then runs the lookup again so that the name stored by
    ''' AdicionarColaborador is current. If the lookup cleared the code box, the id doesn't exist
    ''' and nothing is added.
    ''' </summary>
    Private Sub btAddColaborador_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAddColaborador.Click
        If txtCodigoPrincipal.Text = "" Then
            If MsgBox("Para adicionar colaboradores o agendamento precisa ser salvo!" & vbCrLf & vbCrLf & _
                      "Deseja salvar o agendamento agora?", vbQuestion + vbYesNo) = vbYes Then
                If Not SalvarAgendamento() Then Exit Sub
            Else
                Exit Sub
            End If
        End If

        If Not txtCodigoColaborador.Text = "" Then
            LocalizarColaborador(txtCodigoColaborador.Text)
            If Not txtCodigoColaborador.Text = "" Then AdicionarColaborador(txtCodigoColaborador.Text)
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the team tree from the team rows (id_equipe not 0): one root node per team, keyed
    ''' by its id, with a child node for each member.
    ''' </summary>
    Private Sub ListarEquipes()
        Dim strSQL As String = ""
        Dim RSLocal As New ADODB.Recordset()
        Dim vldNodePai As New TreeNode()
        Dim vldNodeFilho As New TreeNode()

        tvEquipe.Nodes.Clear()

        strSQL = "SELECT `id_equipe`, `descricao_equipe`, `id_colaborador`, `nome_colaborador` "
        strSQL &= "FROM `os_agenda_equipe` "
        strSQL &= "WHERE `id_os_agenda` = " & txtCodigoPrincipal.Text & " "
        strSQL &= "AND `id_equipe` <> 0 "

        If classMySQL.Consultar(strSQL, RSLocal, True, True) Then
            Do Until RSLocal.EOF
                ' Nodes.Add(key, text) sets the node's Name to the team id. btDelEquipe_Click
                ' reads that Name back as the id to delete. The root is created only for the first
                ' row of each team.
                If Not tvEquipe.Nodes.ContainsKey(RSLocal.Fields("id_equipe").Value.ToString) Then
                    vldNodePai.ImageIndex = 0
                    vldNodePai.Text = RSLocal.Fields("descricao_equipe").Value.ToString
                    tvEquipe.Nodes.Add(RSLocal.Fields("id_equipe").Value.ToString, vldNodePai.Text)
                End If

                vldNodeFilho.ImageIndex = 1
                vldNodeFilho.Text = RSLocal.Fields("nome_colaborador").Value.ToString
                ' Members are added under the team node found by key; they get an empty key
                ' because nothing looks them up by name.
                tvEquipe.Nodes(RSLocal.Fields("id_equipe").Value.ToString).Nodes.Add("", vldNodeFilho.Text)

                RSLocal.MoveNext()
            Loop
        End If

    End Sub

    ''' <summary>
    ''' Lists the loose collaborators (id_equipe 0). The first column holds the id padded to five
    ''' digits, and btDelColaborador_Click uses it in SQL, where a value such as 00042 is read as
    ''' the number 42.
    ''' </summary>
    Private Sub ListarColaboradores()
        Dim strSQL As String = ""
        Dim RSLocal As New ADODB.Recordset()

        lvColaborador.Items.Clear()

        strSQL = "SELECT `id_colaborador`, `nome_colaborador` "
        strSQL &= "FROM `os_agenda_equipe` "
        strSQL &= "WHERE `id_os_agenda` = " & txtCodigoPrincipal.Text & " "
        strSQL &= "AND `id_equipe` = 0 "

        If classMySQL.Consultar(strSQL, RSLocal, True, True) Then
            Do Until RSLocal.EOF
                lvColaborador.Items.Add(Format(RSLocal.Fields("id_colaborador").Value, "00000"))
                lvColaborador.Items(lvColaborador.Items.Count - 1).SubItems.Add(RSLocal.Fields("nome_colaborador").Value.ToString)

                RSLocal.MoveNext()
            Loop
        End If
    End Sub

    ''' <summary>
    ''' Lists the vehicles attached to the schedule from the copied description, plate and call-sign
    ''' columns; the first column is the padded id that btDelVeiculo_Click uses.
    ''' </summary>
    Private Sub ListarVeiculos()
        Dim strSQL As String = ""
        Dim RSLocal As New ADODB.Recordset()

        lvVeiculos.Items.Clear()

        strSQL = "SELECT `id_veiculo`, `descricao`, `placa`, `indicativo` "
        strSQL &= "FROM `os_agenda_veiculo` "
        strSQL &= "WHERE `id_os_agenda` = " & txtCodigoPrincipal.Text & " "

        If classMySQL.Consultar(strSQL, RSLocal, True, True) Then
            Do Until RSLocal.EOF
                lvVeiculos.Items.Add(Format(RSLocal.Fields("id_veiculo").Value, "00000"))
                lvVeiculos.Items(lvVeiculos.Items.Count - 1).SubItems.Add(RSLocal.Fields("placa").Value.ToString)
                lvVeiculos.Items(lvVeiculos.Items.Count - 1).SubItems.Add(RSLocal.Fields("descricao").Value.ToString)
                lvVeiculos.Items(lvVeiculos.Items.Count - 1).SubItems.Add(RSLocal.Fields("indicativo").Value.ToString)

                RSLocal.MoveNext()
            Loop
        End If
    End Sub

    ''' <summary>
    ''' Lists the service notes, newest first. The first column holds the raw note id, which
    ''' btDelNotaServico_Click uses as the key to delete.
    ''' </summary>
    Private Sub ListarNotasServico()
        Dim strSQL As String = ""
        Dim RSLocal As New ADODB.Recordset()

        lvNotasServico.Items.Clear()

        strSQL = "SELECT `id`, `data_hora`, `descricao` "
        strSQL &= "FROM `os_agenda_notas` "
        strSQL &= "WHERE `id_os_agenda` = " & txtCodigoPrincipal.Text & " "
        strSQL &= "ORDER BY `data_hora` DESC "

        If classMySQL.Consultar(strSQL, RSLocal, True, True) Then
            Do Until RSLocal.EOF
                lvNotasServico.Items.Add(RSLocal.Fields("id").Value)
                lvNotasServico.Items(lvNotasServico.Items.Count - 1).SubItems.Add(Format(RSLocal.Fields("data_hora").Value, "dd/MM/yyyy"))
                lvNotasServico.Items(lvNotasServico.Items.Count - 1).SubItems.Add(Format(RSLocal.Fields("data_hora").Value, "HH:mm:ss"))
                lvNotasServico.Items(lvNotasServico.Items.Count - 1).SubItems.Add(RSLocal.Fields("descricao").Value.ToString)

                RSLocal.MoveNext()
            Loop
        End If
    End Sub

    ''' <summary>
    ''' Shows the order's history, newest first, split into date, time and text columns.
    ''' </summary>
    Private Sub ListarHistorico()
        Dim strSQL As String = ""
        Dim RSLocal As New ADODB.Recordset()

        lvHistorico.Items.Clear()

        strSQL = "SELECT `data`, `historico` "
        strSQL &= "FROM `os_historico` "
        ' Filters on the protocol in txtCodigo only, so entries of every sub-protocol sharing that
        ' protocol appear together.
        strSQL &= "WHERE `id_atendimento` = '" & classPrincipal.SetStringMySql(txtCodigo.Text, False) & "' "
        strSQL &= "ORDER BY `data` DESC "

        If classMySQL.Consultar(strSQL, RSLocal, True, True) Then
            Do Until RSLocal.EOF
                lvHistorico.Items.Add(Format(RSLocal.Fields("data").Value, "dd/MM/yyyy"))
                lvHistorico.Items(lvHistorico.Items.Count - 1).SubItems.Add(Format(RSLocal.Fields("data").Value, "HH:mm:ss"))
                lvHistorico.Items(lvHistorico.Items.Count - 1).SubItems.Add(RSLocal.Fields("historico").Value.ToString)

                RSLocal.MoveNext()
            Loop
        End If
    End Sub

    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' A confirmation appears only on success; SalvarAgendamento has already shown any validation
    ''' or error message.
    ''' </summary>
    Private Sub btSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSalvar.Click
        If SalvarAgendamento() Then
            MsgBox("Agendamento gravado com sucesso!", MsgBoxStyle.Information)
        End If
    End Sub

    ''' <summary>
    ''' Opens the schedule search, which calls LocalizarAgendamento back with the chosen id.
    ''' </summary>
    Private Sub btPesquisar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesquisar.Click
        modPesquisa.PesquisarAgendamento(Me, "LocalizarAgendamento", "")
    End Sub

    ''' <summary>
    ''' Loads a schedule by id, taking its time, estimated time and protocol pair, then refreshes
    ''' the order fields and all five lists. It is also the callback of the schedule search, so it
    ''' must stay Public.
    ''' </summary>
    Public Sub LocalizarAgendamento(ByVal pIdAgendamento As Integer)
        Dim strSQL As String = ""
        Dim RSLocal As New ADODB.Recordset()

        ' The form is cleared first. If the id is not found, the screen is left empty, and no
        ' message is shown in that case; the message further down appears only when the query
        ' itself fails.
        classPrincipal.LimparForm(Me)

        strSQL = "SELECT * "
        strSQL &= "FROM `os_agenda` "
        strSQL &= "WHERE `id` = " & pIdAgendamento & " "
        If classMySQL.Consultar(strSQL, RSLocal, True, True) Then
            If RSLocal.RecordCount > 0 Then
                ' Set before any save can happen, so saving without touching the date writes no
                ' "altered" history entry.
                ctrlDataHoraAgendamento = RSLocal.Fields("data_hora").Value
                txtCodigoPrincipal.Text = pIdAgendamento
                dtpData.Value = RSLocal.Fields("data_hora").Value
                txtTempo.Text = RSLocal.Fields("tempo").Value
                ' The form-level protocol pair is replaced, so later saves and history entries
                ' refer to the loaded schedule, not to the pair given to the constructor.
                protocolo = RSLocal.Fields("protocolo").Value.ToString
                sub_protocolo = RSLocal.Fields("sub_protocolo").Value
                LocalizarOS(RSLocal.Fields("protocolo").Value, RSLocal.Fields("sub_protocolo").Value)

                ListarEquipes()
                ListarColaboradores()
                ListarVeiculos()
                ListarNotasServico()
                ListarHistorico()
            End If
        Else
            MsgBox("Agendamento não localizado!", MsgBoxStyle.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Removes a whole team from the schedule. Selecting a member node deletes that member's parent
    ''' team, never just the one member. The team id comes from the node Name set in ListarEquipes.
    ''' </summary>
    Private Sub btDelEquipe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btDelEquipe.Click
        If Not txtCodigoPrincipal.Text = "" Then
            If tvEquipe.Nodes.Count > 0 Then
                ' With no node selected, SelectedNode is Nothing; the resulting exception is
                ' caught and ignored, so the click does nothing.
                Try
                    If tvEquipe.SelectedNode.Level = 0 Then
                        If classMySQL.Executar("DELETE FROM `os_agenda_equipe` WHERE `id_os_agenda` = " & txtCodigoPrincipal.Text & " AND `id_equipe` = " & tvEquipe.SelectedNode.Name & " ", True, True) Then
                            tvEquipe.SelectedNode.Remove()
                        Else
                            MsgBox("Ocorreu um erro ao remover a equipe selecionada!", MsgBoxStyle.Exclamation)
                        End If
                    Else
                        If classMySQL.Executar("DELETE FROM `os_agenda_equipe` WHERE `id_os_agenda` = " & txtCodigoPrincipal.Text & " AND `id_equipe` = " & tvEquipe.SelectedNode.Parent.Name & " ", True, True) Then
                            tvEquipe.SelectedNode.Parent.Remove()
                        Else
                            MsgBox("Ocorreu um erro ao remover a equipe selecionada!", MsgBoxStyle.Exclamation)
                        End If
                    End If
                Catch ex As Exception

                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Deletes only the loose entry of the selected collaborator, so team rows of the same person
    ''' are left alone, and then reloads the list.
    ''' </summary>
    Private Sub btDelColaborador_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btDelColaborador.Click
        If Not txtCodigoPrincipal.Text = "" Then
            If lvColaborador.SelectedItems.Count = 1 Then
                If classMySQL.Executar("DELETE FROM `os_agenda_equipe` WHERE `id_os_agenda` = " & txtCodigoPrincipal.Text & " AND `id_equipe` = 0 AND `id_colaborador` = " & lvColaborador.SelectedItems(0).SubItems(0).Text & " ", True, True) Then
                    ListarColaboradores()
                Else
                    MsgBox("Ocorreu um erro ao excluir o colaborador selecionado!", MsgBoxStyle.Exclamation)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Deletes the selected vehicle from this schedule by its padded id and reloads the list.
    ''' </summary>
    Private Sub btDelVeiculo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btDelVeiculo.Click
        If Not txtCodigoPrincipal.Text = "" Then
            If lvVeiculos.SelectedItems.Count = 1 Then
                If classMySQL.Executar("DELETE FROM `os_agenda_veiculo` WHERE `id_os_agenda` = " & txtCodigoPrincipal.Text & " AND `id_veiculo` = " & lvVeiculos.SelectedItems(0).SubItems(0).Text & " ", True, True) Then
                    ListarVeiculos()
                Else
                    MsgBox("Ocorreu um erro ao excluir o veiculo selecionado!", MsgBoxStyle.Exclamation)
                End If
            End If
        End If
    End Sub

    Private Sub btLimparVeiculo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btLimparVeiculo.Click
        txtCodigoVeiculo.Clear()
        txtDescricaoVeiculo.Clear()
        txtIndicativo.Clear()
        txtCodigoVeiculo.Select()
    End Sub

    Private Sub btPesqVeiculo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesqVeiculo.Click
        modPesquisa.PesquisarVeiculo(Me, "LocalizarVeiculo", "")
    End Sub

    ''' <summary>
    ''' Same save-first rule as for teams and collaborators, because vehicle rows are keyed by the
    ''' schedule id.
    ''' </summary>
    Private Sub btAddVeiculo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAddVeiculo.Click
        If txtCodigoPrincipal.Text = "" Then
            If MsgBox("Para adicionar colaboradores o agendamento precisa ser salvo!" & vbCrLf & vbCrLf & _
                      "Deseja salvar o agendamento agora?", vbQuestion + vbYesNo) = vbYes Then
                If Not SalvarAgendamento() Then Exit Sub
            Else
                Exit Sub
            End If
        End If

        If Not txtCodigoVeiculo.Text = "" Then
            AdicionarVeiculo(txtCodigoVeiculo.Text)
        End If
    End Sub

    ''' <summary>
    ''' Replaces any existing row of this vehicle for the schedule with a fresh copy of its
    ''' description, plate and call sign from the vehicle table. If the vehicle is not found, the
    ''' earlier row stays deleted and nothing is inserted.
    ''' </summary>
    Private Sub AdicionarVeiculo(ByVal pIdVeiculo As Integer)
        Dim strSQL As String = ""
        Dim RSLocal As New ADODB.Recordset()

        strSQL = "DELETE "
        strSQL &= "FROM `os_agenda_veiculo` "
        strSQL &= "WHERE `id_os_agenda` = " & txtCodigoPrincipal.Text & " "
        strSQL &= "AND `id_veiculo` = " & pIdVeiculo & " "
        If Not classMySQL.Executar(strSQL, True, True) Then
            MsgBox("Ocorreu um erro ao excluir possíveis veículos avulsos!", MsgBoxStyle.Critical)
        End If

        strSQL = "SELECT `descricao`, `placa`, `indicativo` "
        strSQL &= "FROM " & classPrincipal.strBD_Veiculos & ".`veiculo` "
        strSQL &= "WHERE `id` = " & pIdVeiculo & " "
        ' The vehicle data is copied into the row, so ListarVeiculos can read it without joining
        ' the vehicle table.
        If classMySQL.Consultar(strSQL, RSLocal, True, True) Then
            If RSLocal.RecordCount > 0 Then
                strSQL = "INSERT "
                strSQL &= "INTO `os_agenda_veiculo` SET "
                strSQL &= "`id_os_agenda` = " & txtCodigoPrincipal.Text & ", "
                strSQL &= "`id_veiculo` = " & pIdVeiculo & ", "
                strSQL &= "`descricao` = '" & classPrincipal.SetStringMySql(RSLocal.Fields("descricao").Value.ToString, False).Trim & "', "
                strSQL &= "`placa` = '" & classPrincipal.SetStringMySql(RSLocal.Fields("placa").Value.ToString, False).Trim & "', "
                strSQL &= "`indicativo` = '" & classPrincipal.SetStringMySql(RSLocal.Fields("indicativo").Value.ToString.Trim, False) & "' "

                If classMySQL.Executar(strSQL, True, True) Then
                    ListarVeiculos()
                    btLimparVeiculo.PerformClick()
                Else
                    MsgBox("Ocorreu um erro ao gravar o veículo " & Format(pIdVeiculo, "00000") & " - " & RSLocal.Fields("descricao").Value.ToString & "!", MsgBoxStyle.Critical)
                End If
            End If
        End If
    End Sub

    Private Sub txtCodigoVeiculo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigoVeiculo.KeyDown
        If e.KeyCode = Keys.F3 Then
            btPesqVeiculo.PerformClick()
        ElseIf e.KeyCode = Keys.Enter And txtCodigoVeiculo.Text.Length > 0 Then
            LocalizarVeiculo(txtCodigoVeiculo.Text)
        End If
    End Sub

    Private Sub txtCodigoVeiculo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigoVeiculo.KeyPress
        classPrincipal.SomenteInteger(e.KeyChar, txtCodigoVeiculo, False)
    End Sub

    ''' <summary>
    ''' Appends a note stamped with the time from GetDataHoraMySQL; an empty note is ignored. After
    ''' success the box is cleared and focused for the next note.
    ''' </summary>
    Private Sub btAddNotaServico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAddNotaServico.Click
        Dim strSQL As String = ""

        If txtCodigoPrincipal.Text = "" Then
            If MsgBox("Para adicionar notas de serviço o agendamento precisa ser salvo!" & vbCrLf & vbCrLf & _
                      "Deseja salvar o agendamento agora?", vbQuestion + vbYesNo) = vbYes Then
                If Not SalvarAgendamento() Then Exit Sub
            Else
                Exit Sub
            End If
        End If

        If Not txtNotaServico.Text = "" Then
            strSQL = ""

            strSQL = "INSERT "
            strSQL &= "INTO `os_agenda_notas` SET "
            strSQL &= "`id_os_agenda` = " & txtCodigoPrincipal.Text & ", "
            strSQL &= "`descricao` = '" & classPrincipal.SetStringMySql(txtNotaServico.Text, False) & "', "
            strSQL &= "`data_hora` = '" & Format(classPrincipal.GetDataHoraMySQL(), "yyyy-MM-dd HH:mm:ss") & "' "

            If classMySQL.Executar(strSQL, True, True) Then
                ListarNotasServico()
                txtNotaServico.Clear()
                txtNotaServico.Select()
            Else
                MsgBox("Ocorreu um erro ao inserir a nota de serviço!", MsgBoxStyle.Exclamation)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Deletes by the note id in the first column; no saved-schedule check is needed because the
    ''' list is empty until a schedule is loaded.
    ''' </summary>
    Private Sub btDelNotaServico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btDelNotaServico.Click
        If lvNotasServico.SelectedItems.Count = 1 Then
            If classMySQL.Executar("DELETE FROM `os_agenda_notas` WHERE `id` = " & lvNotasServico.SelectedItems(0).SubItems(0).Text & " ", True, True) Then
                ListarNotasServico()
            Else
                MsgBox("Ocorreu um erro ao excluir a nota de serviço selecionada!", MsgBoxStyle.Exclamation)
            End If
        End If
    End Sub

    Private Sub txtTempo_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTempo.GotFocus
        txtTempo.SelectAll()
    End Sub

    Private Sub txtTempo_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTempo.KeyPress
        classPrincipal.SomenteDouble(e.KeyChar, txtTempo, False)
    End Sub

    ''' <summary>
    ''' Reformats the typed number under the current culture with up to two decimals. For example,
    ''' 1234.5 shows as "1,234.5" where the comma is the group separator, and 2 shows as "2".
    ''' </summary>
    Private Sub txtTempo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTempo.LostFocus
        If Not txtTempo.Text = "" Then
            txtTempo.Text = Format(Convert.ToDouble(txtTempo.Text), "###,###,##0.##")
        End If
    End Sub

    ''' <summary>
    ''' After confirmation, deletes the schedule row and then its team, note and vehicle rows,
    ''' ignoring each result. The order's data_agendamento is not touched.
    ''' </summary>
    Private Sub btExcluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExcluir.Click
        If Not txtCodigoPrincipal.Text = "" Then
            If MsgBox("Tem certeza de que deseja excluir o agendamento selecionado?", vbQuestion + vbYesNo) = vbYes Then
                classMySQL.Executar("DELETE FROM os_agenda WHERE id = " & txtCodigoPrincipal.Text, True, True)
                classMySQL.Executar("DELETE FROM os_agenda_equipe WHERE id_os_agenda = " & txtCodigoPrincipal.Text, True, True)
                classMySQL.Executar("DELETE FROM os_agenda_notas WHERE id_os_agenda = " & txtCodigoPrincipal.Text, True, True)
                classMySQL.Executar("DELETE FROM os_agenda_veiculo WHERE id_os_agenda = " & txtCodigoPrincipal.Text, True, True)
                ' Clearing the code marks the form as unsaved, so a later save inserts a new
                ' schedule; the other fields keep their values.
                txtCodigoPrincipal.Clear()

                MsgBox("Agendamento excluído!", MsgBoxStyle.Information)
            End If
        End If
    End Sub

End Class
