Imports Modulos

Namespace Global.Veiculos.Movto

    ''' <summary>
    ''' Plantão de uma OS (menu Atender da lista de OS): o movimento da frota no banco dos veículos (`movto_veiculo`:
    ''' o veículo, a ordem que o paga, a saída e a km), ligado à OS por `movto_veiculo_os`, com a equipe em
    ''' `movto_veiculo_det`. Alocar grava a saída; aberta numa OS que tem um movimento ainda sem chegada (Desalocar
    ''' plantão), a tela mostra esse movimento para registrar a chegada e a km final. A OS recebe as datas de alocação e
    ''' de desalocação (a lista de OS e a visualização as leem) e o histórico as duas.
    ''' </summary>
    Public Class frmMovtoVeiculo

        ''' <summary>
        ''' Together with sub_protocolo, this identifies the OS row (`os`.`id` and `id_sub`) and its
        ''' link rows in movto_veiculo_os. Both are fixed at construction and reused by every query
        ''' and every history entry.
        ''' </summary>
        Private protocolo As Long
        Private sub_protocolo As Integer
        ''' <summary>
        ''' These three are filled from the OS by LocalizarOS and only passed through to
        ''' GravarHistoricoOs. They stay Nothing if the OS row is not found.
        ''' </summary>
        Private id_uc As Object
        Private id_consumidor As Object
        Private id_reclamante As Object

        '// só as ordens do VIDA ainda abertas (sem a emissão do ACOC) recebem movimentos
        Private Const ORDEM_ABERTA As String = "isnull(acoc_dt_emissao)"

        ''' <summary>
        ''' The OS key must be set before Load runs, because Load uses it to decide whether the form
        ''' opens for a departure or for an arrival.
        ''' </summary>
        Public Sub New(ByVal pProtocolo As Long, ByVal pSubProtocolo As Integer)

            ' Chamada necessária pelo Windows Form Designer.
            InitializeComponent()

            protocolo = pProtocolo
            sub_protocolo = pSubProtocolo
        End Sub

#Region "Formulário"

        Private Sub frmMovtoVeiculo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
            ' Finds the lowest-id movement linked to this OS that has neither an arrival nor a
            ' cancellation. Only one row is read, so if several movements are open, only the
            ' oldest is shown.
            Dim strSQL As String = "SELECT m.`id` FROM " & Tabela("movto_veiculo") & " m, " & Tabela("movto_veiculo_os") & " o " &
                                   "WHERE m.`id` = o.`id_movto_veiculo` AND o.`protocolo` = ? AND o.`sub_protocolo` = ? " &
                                   "AND m.`hora_chegada` IS NULL AND m.`data_cancelamento` IS NULL ORDER BY m.`id` LIMIT 1"

            If Me.Owner IsNot Nothing Then Me.Icon = Me.Owner.Icon

            ' The OS header is loaded first so that id_uc, id_consumidor and id_reclamante are set
            ' before any save writes the history.
            LocalizarOS()

            ' The code treats Nothing from LerValor as "no open movement for this OS", and then
            ' opens the form for a new departure.
            Dim idMovto As Object = classPrincipal.LerValor(Me.Name, strSQL, Nothing, protocolo, sub_protocolo)
            If idMovto Is Nothing Then
                ' The departure defaults to the database server's clock, taken through
                ' GetDataHoraMySQL, rather than the workstation's clock.
                dtpSaida.Value = classPrincipal.GetDataHoraMySQL()
                ' In departure mode the arrival controls are disabled and txtCodigo stays empty,
                ' which is what btSalvar_Click reads to choose GravarSaida.
                HabilitarChegada(False)
            Else
                ' In arrival mode the open movement is shown; only its arrival fields and
                ' description can be edited, and txtCodigo receives its id.
                LocalizarMovimento(idMovto)
            End If
        End Sub

        ''' <summary>
        ''' Fechando, atualiza a lista de OS que a abriu (as colunas de alocação), como a agenda faz.
        ''' </summary>
        Private Sub frmMovtoVeiculo_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
            ' Pesquisar is called by name only when the owner is the OS list, so its allocation
            ' columns show the dates just written. Any other owner is only brought to the front.
            If Me.Owner IsNot Nothing Then
                If Me.Owner.Name = "frmOrdemServico" Then CallByName(Me.Owner, "Pesquisar", CallType.Method)
                Me.Owner.BringToFront()
            End If
            ' The form disposes itself on close, so a closed instance cannot be shown again.
            Me.Dispose()
        End Sub

        Private Sub frmMovtoVeiculo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
            ' Ctrl+S and Esc act by clicking the buttons, so the keyboard goes through the same
            ' handlers and checks as the mouse.
            If e.Control And e.KeyCode = Keys.S Then
                e.SuppressKeyPress = True
                btSalvar.PerformClick()
            ElseIf e.KeyCode = Keys.Escape Then
                e.SuppressKeyPress = True
                btFechar.PerformClick()
            End If
        End Sub

        Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
            Me.Close()
        End Sub

        Private Sub LocalizarOS()
            ' The service description comes from a correlated subquery, so an OS whose class has
            ' no matching classificacao_comercial row still returns its row, with a null
            ' description.
            Dim strSQL As String = "SELECT `id_class_comercial`, (SELECT `descricao` FROM `classificacao_comercial` WHERE `id` = `os`.`id_class_comercial`) AS `descricao`, " &
                                   "`nome`, `id_uc`, `id_consumidor`, `id_reclamante` FROM `os` WHERE `id` = ? AND `id_sub` = ?"

            ' The key fields are filled before the query, so they show the requested protocol even
            ' when the OS is not found.
            txtProtocolo.Text = protocolo
            txtSubProtocolo.Text = sub_protocolo
            Try
                Dim rs As ADODB.Recordset = classMySQL.ExecutarComParametros(strSQL, protocolo, sub_protocolo)
                ' With no row, the name and service fields stay blank and the three history ids
                ' stay Nothing.
                If Not rs.EOF Then
                    txtServico.Text = rs.Fields("id_class_comercial").Value.ToString & " - " & rs.Fields("descricao").Value.ToString
                    txtNome.Text = rs.Fields("nome").Value.ToString
                    id_uc = rs.Fields("id_uc").Value
                    id_consumidor = rs.Fields("id_consumidor").Value
                    id_reclamante = rs.Fields("id_reclamante").Value
                End If
                rs.Close()
            Catch ex As Exception
                classMySQL.TratarErro(Me.Name, strSQL, ex, True, True)
            End Try
        End Sub

        ''' <summary>
        ''' Mostra um movimento gravado: a saída e a equipe ficam como foram; só a chegada se edita, enquanto não houver.
        ''' </summary>
        Private Sub LocalizarMovimento(ByVal pIdMovto As Long)
            ' Reads the movement as stored: the vehicle and order texts are the copies saved at
            ' departure, not fresh lookups in veiculo or cad_ordem.
            Dim strSQL As String = "SELECT * FROM " & Tabela("movto_veiculo") & " WHERE `id` = ?"

            Try
                Dim rs As ADODB.Recordset = classMySQL.ExecutarComParametros(strSQL, pIdMovto)
                If Not rs.EOF Then
                    ' Filling txtCodigo is what switches btSalvar_Click to GravarChegada. The id
                    ' is shown zero-padded, so 42 becomes 00042.
                    txtCodigo.Text = Format(pIdMovto, "00000")
                    txtCodigoVeiculo.Text = Format(rs.Fields("id_veiculo").Value, "00000")
                    txtDescricaoVeiculo.Text = rs.Fields("descricao_veiculo").Value.ToString
                    txtIndicativo.Text = rs.Fields("indicativo").Value.ToString
                    txtPlaca.Text = rs.Fields("placa").Value.ToString
                    txtOrdem.Text = rs.Fields("ordem").Value.ToString
                    txtSubOrdem.Text = rs.Fields("subordem").Value.ToString
                    txtDescrOrdem.Text = rs.Fields("descricao_ordem").Value.ToString
                    ' Departure time and km come from the record, and GravarChegada checks the
                    ' arrival against these loaded values.
                    dtpSaida.Value = rs.Fields("hora_saida").Value
                    txtKmSaida.Text = CDbl(rs.Fields("km_saida").Value)
                    txtDescricao.Text = rs.Fields("descricao").Value.ToString
                    ' The arrival defaults to the server's current time; the user may change it
                    ' before saving.
                    dtpChegada.Value = classPrincipal.GetDataHoraMySQL()
                End If
                rs.Close()

                ' The team list is rebuilt from movto_veiculo_det, in the same code-and-name
                ' layout used when team members are added by hand.
                lvColaborador.Items.Clear()
                strSQL = "SELECT `id_colaborador`, `nome_colaborador` FROM " & Tabela("movto_veiculo_det") & " WHERE `id_movto_veiculo` = ?"
                rs = classMySQL.ExecutarComParametros(strSQL, pIdMovto)
                Do Until rs.EOF
                    lvColaborador.Items.Add(Format(rs.Fields("id_colaborador").Value, "00000")).SubItems.Add(rs.Fields("nome_colaborador").Value.ToString)
                    rs.MoveNext()
                Loop
                rs.Close()
            Catch ex As Exception
                classMySQL.TratarErro(Me.Name, strSQL, ex, True, True)
            End Try

            ' Locks every departure-side input and team button, so the vehicle, order, departure
            ' and team of a saved movement cannot be changed here. txtDescricao stays editable and
            ' is rewritten on arrival.
            For Each ctl As Control In New Control() {txtCodigoVeiculo, btPesqVeiculo, txtCodigoOrdem, btPesqOrdem, dtpSaida, txtKmSaida,
                                                      txtCodigoColaborador, btPesqColaborador, btAddColaborador, btDelColaborador}
                ctl.Enabled = False
            Next
            ' Enables the arrival date and final km and puts the cursor on the km box.
            HabilitarChegada(True)
        End Sub

        Private Sub HabilitarChegada(ByVal pHabilitar As Boolean)
            dtpChegada.Enabled = pHabilitar
            txtKmChegada.Enabled = pHabilitar
            ' Focus moves only when enabling, so departure mode keeps its default focus.
            If pHabilitar Then txtKmChegada.Select()
        End Sub

#End Region

#Region "Veículo, ordem e equipe"

        ''' <summary>
        ''' Chamado pelo nome pela pesquisa de veículos (modPesquisa.PesquisarVeiculo) e pelo Enter no código.
        ''' </summary>
        Public Sub LocalizarVeiculo(ByVal pIdVeiculo As Integer)
            Dim strSQL As String = "SELECT `descricao`, `indicativo`, `placa` FROM " & Tabela("veiculo") & " WHERE `id` = ?"
            ' All four fields are cleared first, so a code that is not found leaves them empty
            ' instead of showing the previous vehicle.
            txtCodigoVeiculo.Clear()
            txtDescricaoVeiculo.Clear()
            txtIndicativo.Clear()
            txtPlaca.Clear()
            Try
                Dim rs As ADODB.Recordset = classMySQL.ExecutarComParametros(strSQL, pIdVeiculo)
                ' The code box is filled only on a match, padded to five digits, so 7 becomes
                ' 00007.
                If Not rs.EOF Then
                    txtCodigoVeiculo.Text = Format(pIdVeiculo, "00000")
                    txtDescricaoVeiculo.Text = rs.Fields("descricao").Value.ToString
                    txtIndicativo.Text = rs.Fields("indicativo").Value.ToString
                    txtPlaca.Text = rs.Fields("placa").Value.ToString
                End If
                rs.Close()
            Catch ex As Exception
                classMySQL.TratarErro(Me.Name, strSQL, ex, True, True)
            End Try
        End Sub

        ''' <summary>
        ''' Chamado pelo nome pela pesquisa de ordens (modPesquisa.PesquisarOrdem): a ordem do VIDA, ainda aberta, que paga
        ''' o movimento.
        ''' </summary>
        Public Sub LocalizarOrdem(ByVal pIdOrdem As Double)
            ' ORDEM_ABERTA restricts the query, so an order whose ACOC has been issued behaves
            ' like an unknown code and leaves the fields cleared.
            Dim strSQL As String = "SELECT `cod_ordem`, `sub_ordem`, `descricao` FROM `" & classPrincipal.strBD_Vida & "`.`cad_ordem` WHERE `id_ordem` = ? AND " & ORDEM_ABERTA
            ' Clearing before the query means a failed lookup leaves txtOrdem empty, and
            ' GravarSaida then stores the order as NULL.
            txtCodigoOrdem.Clear()
            txtOrdem.Clear()
            txtSubOrdem.Clear()
            txtDescrOrdem.Clear()
            Try
                Dim rs As ADODB.Recordset = classMySQL.ExecutarComParametros(strSQL, pIdOrdem)
                If Not rs.EOF Then
                    ' txtCodigoOrdem keeps the order id, while txtOrdem and txtSubOrdem receive
                    ' the order's code and sub-code, which are the values GravarSaida saves.
                    txtCodigoOrdem.Text = pIdOrdem
                    txtOrdem.Text = rs.Fields("cod_ordem").Value.ToString
                    txtSubOrdem.Text = rs.Fields("sub_ordem").Value.ToString
                    txtDescrOrdem.Text = rs.Fields("descricao").Value.ToString
                End If
                rs.Close()
            Catch ex As Exception
                classMySQL.TratarErro(Me.Name, strSQL, ex, True, True)
            End Try
        End Sub

        ''' <summary>
        ''' Chamado pelo nome pela pesquisa de colaboradores (modPesquisa.PesquisarColaborador).
        ''' </summary>
        Public Sub LocalizarColaborador(ByVal pIdColaborador As Integer)
            txtCodigoColaborador.Clear()
            txtNomeColaborador.Clear()
            ' Nothing from LerValor means no colaborador has that id, and both fields stay
            ' cleared.
            Dim nome As Object = classPrincipal.LerValor(Me.Name, "SELECT `nome` FROM " & Tabela("colaborador") & " WHERE `id` = ?", Nothing, pIdColaborador)
            If nome IsNot Nothing Then
                txtCodigoColaborador.Text = Format(pIdColaborador, "00000")
                txtNomeColaborador.Text = nome.ToString
            End If
        End Sub

        Private Sub btPesqVeiculo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesqVeiculo.Click
            ' The search receives this form and the method name so it can call LocalizarVeiculo
            ' back by name with the chosen id.
            Global.MelreLia.modPesquisa.PesquisarVeiculo(Me, "LocalizarVeiculo", "")
        End Sub

        Private Sub btPesqOrdem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesqOrdem.Click
            ' The search gets the same open-order filter, so it lists only orders that
            ' LocalizarOrdem would accept.
            Global.MelreLia.modPesquisa.PesquisarOrdem(Me, "LocalizarOrdem", ORDEM_ABERTA)
        End Sub

        Private Sub btPesqColaborador_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesqColaborador.Click
            Global.MelreLia.modPesquisa.PesquisarColaborador(Me, "LocalizarColaborador", "")
        End Sub

        ''' <summary>
        ''' Enter procura o código digitado, F3 abre a pesquisa (nas três caixas de código).
        ''' </summary>
        Private Sub txtCodigo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigoVeiculo.KeyDown, txtCodigoOrdem.KeyDown, txtCodigoColaborador.KeyDown
            ' One handler serves all three code boxes; the identity of the sender decides which
            ' search or lookup runs.
            Dim txt As TextBox = CType(sender, TextBox)
            If e.KeyCode = Keys.F3 Then
                If txt Is txtCodigoVeiculo Then btPesqVeiculo.PerformClick()
                If txt Is txtCodigoOrdem Then btPesqOrdem.PerformClick()
                If txt Is txtCodigoColaborador Then btPesqColaborador.PerformClick()
            ElseIf e.KeyCode = Keys.Enter And txt.Text.Length > 0 Then
                ' The box text is handed to Localizar methods that take numeric ids, so the
                ' conversion happens at the call.
                If txt Is txtCodigoVeiculo Then LocalizarVeiculo(txt.Text)
                If txt Is txtCodigoOrdem Then LocalizarOrdem(txt.Text)
                If txt Is txtCodigoColaborador Then LocalizarColaborador(txt.Text)
            End If
        End Sub

        Private Sub txtCodigo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigoVeiculo.KeyPress, txtCodigoOrdem.KeyPress, txtCodigoColaborador.KeyPress
            ' Each keystroke in a code box passes through classPrincipal.SomenteInteger.
            classPrincipal.SomenteInteger(e.KeyChar, sender, False)
        End Sub

        Private Sub txtKm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtKmSaida.KeyPress, txtKmChegada.KeyPress
            ' The km boxes use SomenteDouble instead, and GravarSaida and GravarChegada read them
            ' with CDbl.
            classPrincipal.SomenteDouble(e.KeyChar, sender, False)
        End Sub

        Private Sub btAddColaborador_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAddColaborador.Click
            ' Nothing is added unless a colaborador lookup succeeded and filled the name.
            If txtNomeColaborador.Text = "" Then Exit Sub
            ' Um colaborador entra uma vez na equipe.
            If lvColaborador.FindItemWithText(txtCodigoColaborador.Text) Is Nothing Then
                lvColaborador.Items.Add(txtCodigoColaborador.Text).SubItems.Add(txtNomeColaborador.Text)
            End If
            ' The inputs are cleared and refocused after every attempt, even a duplicate, so the
            ' next code can be typed at once.
            txtCodigoColaborador.Clear()
            txtNomeColaborador.Clear()
            txtCodigoColaborador.Select()
        End Sub

        Private Sub btDelColaborador_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btDelColaborador.Click
            ' An item is removed only when exactly one row is selected.
            If lvColaborador.SelectedItems.Count = 1 Then lvColaborador.SelectedItems(0).Remove()
        End Sub

#End Region

#Region "Gravação"

        Private Sub btSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSalvar.Click
            ' txtCodigo stays empty until a movement has been loaded or saved, so it tells a new
            ' departure apart from an arrival.
            If txtCodigo.Text = "" Then
                GravarSaida()
            Else
                GravarChegada()
            End If
        End Sub

        ''' <summary>
        ''' Aloca o plantão: o movimento com o veículo, a ordem, a saída e a equipe, ligado a esta OS. Um veículo que
        ''' ainda não voltou de outro movimento não sai de novo.
        ''' </summary>
        Private Sub GravarSaida()
            ' TestarCampos checks the vehicle, the order and the departure km. Any non-empty
            ' message it returns stops the save and is shown unchanged.
            Dim strMsg As String = classPrincipal.TestarCampos(txtCodigoVeiculo, txtCodigoOrdem, txtKmSaida)
            Dim strSQL As String = ""
            Dim idMovto As Long

            If strMsg <> "" Then
                MsgBox(strMsg, MsgBoxStyle.Exclamation, classPrincipal.strTituloMensagem)
                Exit Sub
            End If
            ' At least one team member is required, because the team rows are what
            ' movto_veiculo_det receives.
            If lvColaborador.Items.Count = 0 Then
                MsgBox("Inclua na equipe ao menos um colaborador.", MsgBoxStyle.Exclamation, classPrincipal.strTituloMensagem)
                txtCodigoColaborador.Select()
                Exit Sub
            End If
            ' Refuses a vehicle that has any uncancelled movement without an arrival, for any OS.
            ' For example, vehicle 12 still out on movement 40 cannot depart again until movement
            ' 40 gets its arrival.
            Dim emMovimento As Object = classPrincipal.LerValor(Me.Name, "SELECT `id` FROM " & Tabela("movto_veiculo") & " WHERE `id_veiculo` = ? AND `hora_chegada` IS NULL AND `data_cancelamento` IS NULL LIMIT 1", Nothing, CLng(txtCodigoVeiculo.Text))
            If emMovimento IsNot Nothing Then
                MsgBox("O veículo " & txtIndicativo.Text & " (" & txtPlaca.Text & ") ainda está no movimento " & Format(emMovimento, "00000") & ", sem chegada registrada.", MsgBoxStyle.Exclamation, classPrincipal.strTituloMensagem)
                Exit Sub
            End If

            ' The movement, its OS link, its team and the OS allocation date are written in one
            ' transaction, so a failure in any statement leaves none of them in place.
            classMySQL.StartTransaction()
            Try
                strSQL = "INSERT INTO " & Tabela("movto_veiculo") & " (`data`, `descricao`, `id_veiculo`, `descricao_veiculo`, `indicativo`, `placa`, `ordem`, `subordem`, `descricao_ordem`, " &
                         "`hora_saida`, `km_saida`, `protocolo`, `id_usuario`) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"
                ' The movement stores copies of the vehicle and order texts. An empty txtOrdem is
                ' saved as NULL, otherwise as a number, and `data` keeps only the date part of the
                ' departure.
                classMySQL.ExecutarComParametros(strSQL, dtpSaida.Value.Date, txtDescricao.Text.Trim, CLng(txtCodigoVeiculo.Text), txtDescricaoVeiculo.Text, txtIndicativo.Text, txtPlaca.Text,
                                                 If(txtOrdem.Text = "", DBNull.Value, CObj(CLng(txtOrdem.Text))), txtSubOrdem.Text, txtDescrOrdem.Text, dtpSaida.Value, CDbl(txtKmSaida.Text), protocolo, classPrincipal.usuario.id)
                ' The new id is read right after the movement insert and before the other inserts,
                ' because the link and team rows need it.
                idMovto = classPrincipal.GetLastInsertID(Tabela("movto_veiculo"))

                strSQL = "INSERT INTO " & Tabela("movto_veiculo_os") & " (`id_movto_veiculo`, `protocolo`, `sub_protocolo`) VALUES (?, ?, ?)"
                classMySQL.ExecutarComParametros(strSQL, idMovto, protocolo, sub_protocolo)

                strSQL = "INSERT INTO " & Tabela("movto_veiculo_det") & " (`id_movto_veiculo`, `id_colaborador`, `nome_colaborador`) VALUES (?, ?, ?)"
                ' One detail row is written per team member, with the code parsed back from the
                ' padded text, so 00015 is stored as 15.
                For Each item As ListViewItem In lvColaborador.Items
                    classMySQL.ExecutarComParametros(strSQL, idMovto, CLng(item.Text), item.SubItems(1).Text)
                Next

                ' A primeira alocação da OS vale como a data de alocação dela.
                strSQL = "UPDATE `os` SET `data_atend_alocacao` = ? WHERE `id` = ? AND `id_sub` = ? AND `data_atend_alocacao` IS NULL"
                ' Because of the IS NULL condition, a later allocation on the same OS leaves the
                ' first allocation date in place.
                classMySQL.ExecutarComParametros(strSQL, dtpSaida.Value, protocolo, sub_protocolo)
                classMySQL.Commit()
            Catch ex As Exception
                ' The transaction is rolled back before the error is reported, and the exit keeps
                ' the form in departure mode so the user can try again.
                classMySQL.Rollback()
                classMySQL.TratarErro(Me.Name, strSQL, ex, True, True)
                Exit Sub
            End Try

            ' The history entry is written after the commit, outside the transaction.
            classPrincipal.GravarHistoricoOs("PLANTÃO ALOCADO: VEÍCULO " & txtIndicativo.Text & " (" & txtPlaca.Text & "), SAÍDA EM " & Format(dtpSaida.Value, "dd/MM/yyyy HH:mm") &
                                             ", MOVIMENTO " & Format(idMovto, "00000") & " - PROTOCOLO " & protocolo & "-" & sub_protocolo, id_uc, id_consumidor, id_reclamante, protocolo, sub_protocolo)
            MsgBox("Plantão alocado com sucesso!", MsgBoxStyle.Information, classPrincipal.strTituloMensagem)
            ' Reloading the saved movement switches the form into arrival mode without closing it.
            LocalizarMovimento(idMovto)
        End Sub

        ''' <summary>
        ''' Desaloca o plantão: a chegada e a km final do movimento; a OS recebe a desalocação e o fim do atendimento.
        ''' </summary>
        Private Sub GravarChegada()
            ' Only the final km is required here; every other value comes from the loaded
            ' movement.
            Dim strMsg As String = classPrincipal.TestarCampos(txtKmChegada)
            Dim strSQL As String = ""

            If strMsg <> "" Then
                MsgBox(strMsg, MsgBoxStyle.Exclamation, classPrincipal.strTituloMensagem)
                Exit Sub
            End If
            ' The final km may equal the departure km but not be lower. For example, 1200 out and
            ' 1195 back is refused.
            If CDbl(txtKmChegada.Text) < CDbl(txtKmSaida.Text) Then
                MsgBox("A km de chegada não pode ser menor que a de saída (" & txtKmSaida.Text & ").", MsgBoxStyle.Exclamation, classPrincipal.strTituloMensagem)
                txtKmChegada.Select()
                Exit Sub
            End If
            ' The arrival must not be earlier than the loaded departure; equal times are accepted.
            If dtpChegada.Value < dtpSaida.Value Then
                MsgBox("A chegada não pode ser antes da saída (" & Format(dtpSaida.Value, "dd/MM/yyyy HH:mm") & ").", MsgBoxStyle.Exclamation, classPrincipal.strTituloMensagem)
                Exit Sub
            End If

            classMySQL.StartTransaction()
            Try
                ' The description is rewritten with the current text along with the arrival time
                ' and km.
                strSQL = "UPDATE " & Tabela("movto_veiculo") & " SET `hora_chegada` = ?, `km_chegada` = ?, `descricao` = ? WHERE `id` = ?"
                classMySQL.ExecutarComParametros(strSQL, dtpChegada.Value, CDbl(txtKmChegada.Text), txtDescricao.Text.Trim, CLng(txtCodigo.Text))
                ' The arrival time is written to the OS as both deallocation and end of service.
                ' Unlike the allocation date, any earlier values are overwritten.
                strSQL = "UPDATE `os` SET `data_atend_desalocacao` = ?, `data_atend_fim` = ? WHERE `id` = ? AND `id_sub` = ?"
                classMySQL.ExecutarComParametros(strSQL, dtpChegada.Value, dtpChegada.Value, protocolo, sub_protocolo)
                classMySQL.Commit()
            Catch ex As Exception
                classMySQL.Rollback()
                classMySQL.TratarErro(Me.Name, strSQL, ex, True, True)
                Exit Sub
            End Try

            ' The km driven is the difference between the two boxes. For example, 1200 out and
            ' 1235.5 back gives 35.5 KM RODADOS.
            classPrincipal.GravarHistoricoOs("PLANTÃO DESALOCADO: VEÍCULO " & txtIndicativo.Text & " (" & txtPlaca.Text & "), CHEGADA EM " & Format(dtpChegada.Value, "dd/MM/yyyy HH:mm") &
                                             ", " & (CDbl(txtKmChegada.Text) - CDbl(txtKmSaida.Text)) & " KM RODADOS, MOVIMENTO " & txtCodigo.Text & " - PROTOCOLO " & protocolo & "-" & sub_protocolo,
                                             id_uc, id_consumidor, id_reclamante, protocolo, sub_protocolo)
            MsgBox("Chegada do veículo registrada com sucesso!", MsgBoxStyle.Information, classPrincipal.strTituloMensagem)
            ' Closing fires FormClosed, which refreshes the OS list when that list is the owner.
            Me.Close()
        End Sub

#End Region

        '// tabela do banco dos veículos
        Private Function Tabela(ByVal pTabela As String) As String
            ' Prefixes the table with the vehicles database, both names in backticks, so these
            ' queries reach that database while the unqualified `os` and classificacao_comercial
            ' tables come from the default one.
            Return "`" & classPrincipal.strBD_Veiculos & "`.`" & pTabela & "`"
        End Function

    End Class

End Namespace
