' Records the cancellation of one service order, identified by id and sub-id. On load the order
' row is read from `os` into display fields, and the cancellation requester is prefilled with the
' original requester. Saving first checks three required fields. It then inserts an
' `os_cancelamento` row, writes an order history entry and sets the order status to Cancelamento.
' Finally it calls the parent form's `Pesquisar` method late-bound and closes.
Imports Modulos

Public Class frmOrdemServicoCancelamento
    Dim os_id As Long
    Dim os_id_sub As Integer
    Dim os_id_consumidor As Integer
    Dim os_id_uc As Integer
    ''' <summary>
    ''' Form passed by the caller; it must expose a public `Pesquisar` method, invoked by name after
    ''' a successful save.
    ''' </summary>
    Dim pfrmFormPai As Form = Nothing

    ''' <summary>
    ''' Id and sub-id select the order row. Consumer and UC ids are kept only for the history entry
    ''' written on save.
    ''' </summary>
    Public Sub New(ByVal pForm As Form, ByVal pId As Long, ByVal pIdSub As Integer, pIdConsumidor As Integer, pIdUc As Integer)
        MyBase.New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        os_id = pId
        os_id_sub = pIdSub
        os_id_consumidor = pIdConsumidor
        os_id_uc = pIdUc
        pfrmFormPai = pForm
    End Sub

    Private Sub btFechar_Click(sender As System.Object, e As System.EventArgs)
        Close()
    End Sub

    ''' <summary>
    ''' Returns the owning window to the front, then disposes the form when it closes.
    ''' </summary>
    Private Sub frmOrdemServicoVisualizacao_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Owner.BringToFront()
        Dispose()
    End Sub

    Private Sub frmOrdemServicoVisualizacao_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Suppresses the key so Escape is not passed on to the focused control after the form
            ' closes.
            e.SuppressKeyPress = True
            Close()
        End If
    End Sub

    Private Sub frmOrdemServicoVisualizacao_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LocalizarSolicitacao()
        ' The hour field starts with the current time, and the user can change it before saving.
        txtHora.Text = classPrincipal.BuscarHoraAtual()
    End Sub

#Region "procedimentos de banco de dados"
    Private Sub LocalizarSolicitacao()
        Dim SQL As String = ""
        Dim drOs As ADODB.Recordset = New ADODB.Recordset
        Dim drDefeito As ADODB.Recordset = New ADODB.Recordset

        SQL = "SELECT * "
        SQL += "FROM `os` "
        ' The numeric ids are concatenated straight into the query text.
        SQL += "WHERE `id` = " & os_id & " "
        SQL += "AND `id_sub` = " & os_id_sub & " "

        If classMySQL.Consultar(SQL, drOs, True, True) Then
            ' When no row matches, the fields stay empty, but focus still moves to the
            ' cancellation reason.
            If drOs.RecordCount > 0 Then
                txtProtocolo.Text = os_id
                txtSubProtocolo.Text = os_id_sub

                If Not IsDBNull(drOs.Fields("id_motivo").Value) Then
                    ' The motive id is zero-padded to five digits, so id 7 with description X
                    ' shows as "00007 - X".
                    txtMotivo.Text = Format(drOs.Fields("id_motivo").Value, "00000") & " - " & drOs.Fields("descricao_motivo").Value.ToString
                End If

                txtHistorico.Text = drOs.Fields("historico").Value.ToString
                txtPrazo.Text = drOs.Fields("prazo").Value.ToString
                txtSolicitante.Text = drOs.Fields("solicitante").Value.ToString

                ' The cancellation requester defaults to the order's original requester and stays
                ' editable.
                txtSolicitanteCancelamento.Text = drOs.Fields("solicitante").Value.ToString
                txtNovaligacao.Text = drOs.Fields("uc_nova_ligacao").Value

                ' Each nullable date shows empty when null and as dd/MM/yyyy otherwise. The same
                ' pattern repeats for the three dates that follow.
                If IsDBNull(drOs.Fields("data").Value) Then
                    txtDataOs.Text = ""
                Else
                    txtDataOs.Text = Format(drOs.Fields("data").Value, "dd/MM/yyyy")
                End If

                If IsDBNull(drOs.Fields("data_agendamento").Value) Then
                    txtDataAgendamento.Text = ""
                Else
                    txtDataAgendamento.Text = Format(drOs.Fields("data_agendamento").Value, "dd/MM/yyyy")
                End If

                If IsDBNull(drOs.Fields("data_conclusao").Value) Then
                    txtDataConclusao.Text = ""
                Else
                    txtDataConclusao.Text = Format(drOs.Fields("data_conclusao").Value, "dd/MM/yyyy")
                End If

                If IsDBNull(drOs.Fields("data_reprovacao").Value) Then
                    txtDataReprovacao.Text = ""
                Else
                    txtDataReprovacao.Text = Format(drOs.Fields("data_reprovacao").Value, "dd/MM/yyyy")
                End If
            End If

            txtMotivoCancelamento.Focus()
        End If

        If drOs.State = ADODB.ObjectStateEnum.adStateOpen Then drOs.Close()
    End Sub
#End Region

    Private Sub btCancelar_Click(sender As System.Object, e As System.EventArgs) Handles btCancelar.Click
        Me.Close()
    End Sub

    Private Sub btSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSalvar.Click
        Salvar()
    End Sub

#Region "Procedimentos de banco de dados"
    Private Sub Salvar()
        Dim SQL As String = ""
        Dim ultimo_valor_id As Integer
        ' The upper bound is 2, so the array holds exactly the three required controls.
        Dim objetosObrigatorios(2) As Control
        Dim mensagemErro As String
        Dim dataHoraMySQL As Date = classPrincipal.GetDataHoraMySQL()

        objetosObrigatorios(0) = txtMotivoCancelamento
        objetosObrigatorios(1) = txtSolicitanteCancelamento
        objetosObrigatorios(2) = txtHora

        mensagemErro = classPrincipal.TestarCampos(objetosObrigatorios)

        ' A non-empty message from `TestarCampos` means a required field is missing, and nothing
        ' is written.
        If mensagemErro.Length > 0 Then
            MsgBox(mensagemErro, vbExclamation + vbOKOnly, "Informação requerida")
            Exit Sub
        Else
            SQL = "insert into os_cancelamento set "
            SQL &= "protocolo=" & txtProtocolo.Text & ","
            SQL &= "sub_protocolo=" & txtSubProtocolo.Text & ","
            ' Backslashes are doubled and single quotes doubled so the text fits inside a
            ' single-quoted MySQL literal. For example, O'Neil becomes O''Neil.
            SQL &= "motivo='" & Replace(Replace(txtMotivoCancelamento.Text, "\", "\\"), "'", "''") & "',"
            SQL &= "solicitante='" & Replace(Replace(txtSolicitanteCancelamento.Text, "\", "\\"), "'", "''") & "',"
            SQL &= "id_usuario=" & classPrincipal.usuario.id & ","
            ' Joins the date and hour fields, parses them with CDate and rewrites the result as
            ' yyyy-MM-dd HH:mm:ss for MySQL.
            SQL &= "data_hora='" & Format(CDate(txtData.Text & " " & txtHora.Text), "yyyy-MM-dd HH:mm:ss") & "',"
            SQL &= "data_hora_usuario='" & Format(dataHoraMySQL, "yyyy-MM-dd HH:mm:ss") & "'"

            classMySQL.Executar(SQL, True, True, ultimo_valor_id)

            ' With UC 0 and consumer 15, the consumer/UC arguments are (0, 0, 15). With UC 8, they
            ' become (8, 15, 0). The consumer id moves between the third and fourth arguments
            ' depending on whether a UC exists.
            classPrincipal.GravarHistoricoOs(txtMotivoCancelamento.Text, os_id_uc, IIf(os_id_uc = 0, 0, os_id_consumidor), IIf(os_id_uc = 0, os_id_consumidor, 0), txtProtocolo.Text, txtSubProtocolo.Text, txtNovaligacao.Text)

            SQL = "update os set "
            SQL &= "data_cancelamento='" & Format(CDate(txtData.Text & " " & txtHora.Text), "yyyy-MM-dd HH:mm:ss") & "', "
            SQL &= "status='Cancelamento'"
            SQL &= "WHERE id = " & txtProtocolo.Text & " "
            SQL &= "AND id_sub = " & txtSubProtocolo.Text

            classMySQL.Executar(SQL, True, True, ultimo_valor_id)

            ' Late-bound call that makes the parent form run its own search again, so its list
            ' reflects the new status.
            CallByName(pfrmFormPai, "Pesquisar", CallType.Method)

            Close()
        End If
    End Sub
#End Region

    Private Sub txtHoraSaidaLostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHora.GotFocus
        ' On entering the hour field, a value with fewer than four digits once colons are removed
        ' is replaced by the current time. For example, "12:" keeps only "12" and gets reset.
        If Len(Trim(Replace(txtHora.Text, ":", ""))) < 4 Then
            txtHora.Text = classPrincipal.BuscarHoraAtual()
        End If
    End Sub

    Private Sub ExecutarGotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHora.GotFocus, txtSolicitanteCancelamento.GotFocus, txtMotivoCancelamento.GotFocus
        ' The sender is used late-bound; selecting all text means typing replaces the whole value.
        sender.SelectAll()
    End Sub

End Class
