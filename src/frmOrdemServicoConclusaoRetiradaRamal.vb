Imports ADODB
Imports Modulos

Public Class frmOrdemServicoConclusaoRetiradaRamal

    ''' <summary>
    ''' Holds the OS id given to the constructor. It is placed into SQL text without quotes, so it
    ''' has to contain a numeric id.
    ''' </summary>
    Private protocolo As String = ""
    ''' <summary>
    ''' Sub-number of the OS. It is paired with protocolo in every WHERE clause that selects a
    ''' single OS row.
    ''' </summary>
    Private sub_protocolo As Integer = 0
    ''' <summary>
    ''' Set to True only by LocalizarOS, and only when the OS row has a non-null id_uc. It decides
    ''' whether the ramal id is read from the uc table, and whether an approved conclusion also
    ''' deactivates the UC and its ramal.
    ''' </summary>
    Private possuiUC As Boolean = False

    ''' <summary>
    ''' Only stores the OS keys. All loading waits for the Load event, and by then both fields are
    ''' already set.
    ''' </summary>
    Public Sub New(ByVal pProtocolo As String, ByVal pSubProtocolo As Integer)

        MyBase.New()
        InitializeComponent()

        protocolo = pProtocolo
        sub_protocolo = pSubProtocolo

    End Sub

    ''' <summary>
    ''' When the owner is frmOrdemServico, its Pesquisar method is called so that its list is
    ''' refreshed. Any other owner is only brought to the front.
    ''' </summary>
    Private Sub frmOrdemServicoAgenda_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        'Atualiza o Form que o chamou
        If Not Me.Owner Is Nothing Then
            Select Case Me.Owner.Name
                Case "frmOrdemServico"
                    ' CallByName finds Pesquisar by name at run time. If the owner has no public
                    ' method with that name, the call raises an error at this point.
                    CallByName(Me.Owner, "Pesquisar", CallType.Method)
            End Select
            Me.Owner.BringToFront()
        End If
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Reads a single OS row and fills the header fields. If the query fails or returns no rows,
    ''' nothing is filled, and txtCodigo and txtSubCodigo stay empty for ListarHistorico.
    ''' </summary>
    Private Sub LocalizarOS(ByVal id_protocolo As String, ByVal id_sub As Integer)

        Dim strSQL As String = "select data,id_class_comercial,(select descricao from classificacao_comercial " & _
                               "where id=id_class_comercial) as descricao_class_comercial,solicitante," & _
                               "descricao_motivo,prazo,ti,id_uc,id_reclamante,nome,historico, " & _
                               "data_prevista_religamento from os " & _
                               "where id=" & id_protocolo & " and id_sub=" & id_sub

        Dim rsTemp As New Recordset
        Dim dataSol As DateTime
        If classMySQL.Consultar(strSQL, rsTemp, True, True) Then
            If rsTemp.RecordCount > 0 Then

                txtCodigo.Text = id_protocolo
                txtSubCodigo.Text = id_sub

                txtDataSolicitacao.Text = Format(rsTemp.Fields("data").Value, "dd/MM/yyyy HH:mm:ss")
                ' Appending "" turns a DBNull value into an empty string instead of raising an
                ' error.
                txtCodigoComercial.Text = rsTemp.Fields("id_class_comercial").Value & ""
                txtDescrCodComercial.Text = rsTemp.Fields("descricao_class_comercial").Value.ToString
                txtNomeSolicitante.Text = rsTemp.Fields("solicitante").Value.ToString
                txtMotivo.Text = rsTemp.Fields("descricao_motivo").Value.ToString

                ' An OS with a UC shows the UC id. Otherwise the label changes and the box shows
                ' id_reclamante instead. Later steps treat txtCodigoVar as a UC id only when
                ' possuiUC is True.
                If Not IsDBNull(rsTemp.Fields("id_uc").Value) Then
                    lblVar.Text = "Código UC:"
                    txtCodigoVar.Text = rsTemp.Fields("id_uc").Value
                    possuiUC = True
                Else
                    lblVar.Text = "Cód Recl.:"
                    txtCodigoVar.Text = rsTemp.Fields("id_reclamante").Value
                End If

                txtDescricaoVar.Text = rsTemp.Fields("nome").Value.ToString
                txtTI.Text = rsTemp.Fields("ti").Value.ToString
                txtPrazo.Text = rsTemp.Fields("prazo").Value & ""
                txtHistorico.Text = rsTemp.Fields("historico").Value.ToString

                ' The due date is the request date plus prazo days. For example, a request made on
                ' day 10 with prazo 5 is due on day 15. A null prazo, or one that is zero or
                ' negative, shows "<Sem prazo>".
                If Not IsDBNull(rsTemp.Fields("prazo").Value) Then
                    If rsTemp.Fields("prazo").Value > 0 Then
                        dataSol = (rsTemp.Fields("data").Value)
                        txtDataVencto.Text = Format(dataSol.AddDays(rsTemp.Fields("prazo").Value), "dd/MM/yyyy")
                    Else
                        txtDataVencto.Text = "<Sem prazo>"
                    End If
                Else
                    txtDataVencto.Text = "<Sem prazo>"
                End If

                ' The ramal id is read from the uc table only for an OS with a UC. Otherwise
                ' txtCodigoRamal keeps its current text, and LocalizarRamal and the os_conclusao
                ' insert use that text.
                If possuiUC Then
                    txtCodigoRamal.Text = classPrincipal.GetValorCampoTabela("id_ramal", "uc", "id=" & txtCodigoVar.Text, "", True)
                End If

            End If
        End If

    End Sub

    ''' <summary>
    ''' Builds its query from txtCodigoRamal, so it must run after LocalizarOS. The table lives in
    ''' the database named by classPrincipal.strBD_Medicao.
    ''' </summary>
    Private Sub LocalizarRamal()
        Dim strSQL As String = "SELECT * FROM `" & classPrincipal.strBD_Medicao & "`.`ramal` " & _
                               "WHERE `id` = " & txtCodigoRamal.Text & " "

        Dim rsTemp As Recordset = New Recordset
        If classMySQL.Consultar(strSQL, rsTemp, True, True) Then
            If rsTemp.RecordCount > 0 Then

                ' Pads the id to five digits, so 42 becomes "00042". The padded text is still
                ' numeric when it is placed into the later SQL statements.
                txtCodigoRamal.Text = Format(rsTemp.Fields("id").Value, "00000")

                ' Montando as fases
                txtFase.Text = IIf(rsTemp.Fields("fase_a").Value = 1, "A", "")
                ' Each flag equal to 1 appends its letter in the order A, B, C, N. For example,
                ' fase_a, fase_c and fase_n set to 1 give "ACN".
                txtFase.Text &= IIf(rsTemp.Fields("fase_b").Value = 1, "B", "")
                txtFase.Text &= IIf(rsTemp.Fields("fase_c").Value = 1, "C", "")
                txtFase.Text &= IIf(rsTemp.Fields("fase_n").Value = 1, "N", "")

                ' Only the value "A" is shown as Aérea. Any other value, including an empty one,
                ' is shown as Subterrânea.
                txtTipoLigacao.Text = IIf(rsTemp.Fields("tipo_ligacao").Value = "A", "Aérea", "Subterrânea")
                txtFormacao.Text = rsTemp.Fields("descricao_formacao").Value & ""
                txtDescricaoRamal.Text = rsTemp.Fields("descricao_almox").Value & ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' The order matters here. LocalizarOS fills txtCodigo, txtSubCodigo and txtCodigoRamal, which
    ''' ListarHistorico and LocalizarRamal then read. cmbAlmox must be filled before ConcluirOs,
    ''' which requires an item to be selected in it.
    ''' </summary>
    Private Sub frmOrdemServicoConclusao_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LocalizarOS(protocolo, sub_protocolo)
        ListarHistorico()
        classPrincipal.CarregaAlmox(cmbAlmox, 1, 2, classPrincipal.strBD_Almox)
        LocalizarRamal()
    End Sub

    ' pesquisar/preencher as notas de serviços da OS
    Private Sub ListarNotasServico(ByVal pProtocolo As Long, ByVal pSubProtocolo As Integer)

        Dim strSQL As String = ""
        Dim rsTemp = New Recordset
        Dim id_os_agenda As Integer

        lvNotasServico.Items.Clear()

        ' The lookup is built from the form fields protocolo and sub_protocolo. The notes query
        ' runs only when the returned id is greater than zero; otherwise the list is left empty.
        id_os_agenda = classPrincipal.GetValorCampoTabela("`id`", "`os_agenda`", "`protocolo` = " & protocolo & " AND `sub_protocolo` = " & sub_protocolo, 0, True)

        If id_os_agenda > 0 Then

            strSQL = "SELECT `id`, `data_hora`, `descricao` "
            strSQL = strSQL & "FROM `os_agenda_notas` "
            strSQL = strSQL & "WHERE `id_os_agenda` = " & id_os_agenda & " "
            strSQL = strSQL & "ORDER BY `data_hora` DESC "

            If Not classMySQL.Consultar(strSQL, rsTemp, True, True) Then
                Exit Sub
            End If

            ' Rows arrive newest first. Each note adds an item whose text is the note id, followed
            ' by subitems for the date, the time and the description.
            While Not rsTemp.EOF
                lvNotasServico.Items.Add(rsTemp.Fields("id").Value)
                lvNotasServico.Items(lvNotasServico.Items.Count - 1).SubItems.Add(Format(rsTemp.Fields("data_hora").Value, "dd/MM/yyyy"))
                lvNotasServico.Items(lvNotasServico.Items.Count - 1).SubItems.Add(Format(rsTemp.Fields("data_hora").Value, "HH:mm:ss"))
                lvNotasServico.Items(lvNotasServico.Items.Count - 1).SubItems.Add(rsTemp.Fields("descricao").Value.ToString)
                rsTemp.MoveNext()
            End While
        End If

    End Sub

    ' pesquisar/preencher o historico da OS
    Private Sub ListarHistorico()

        Dim strSQL As String = ""
        Dim rsTemp = New Recordset

        lvHistorico.Items.Clear()

        strSQL = "SELECT `data`, `historico` "
        strSQL = strSQL & "FROM `os_historico` "
        ' Uses the text boxes filled by LocalizarOS rather than the form fields. If the OS was not
        ' found, this WHERE clause is built with empty values.
        strSQL = strSQL & "WHERE `id_atendimento` = " & txtCodigo.Text & " and id_sub=" & txtSubCodigo.Text
        strSQL = strSQL & " ORDER BY `data` DESC "

        If classMySQL.Consultar(strSQL, rsTemp, True, True) Then

            While Not rsTemp.EOF
                ' The single data column is split into a date item and a time subitem, followed by
                ' the history text.
                lvHistorico.Items.Add(Format(rsTemp.Fields("data").Value, "dd/MM/yyyy"))
                lvHistorico.Items(lvHistorico.Items.Count - 1).SubItems.Add(Format(rsTemp.Fields("data").Value, "HH:mm:ss"))
                lvHistorico.Items(lvHistorico.Items.Count - 1).SubItems.Add(rsTemp.Fields("historico").Value.ToString)
                rsTemp.MoveNext()
            End While

        End If

    End Sub

    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub btConcluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btConcluir.Click
        ' Approval runs at once. Rejection, below, first asks for confirmation, and No is the
        ' default button.
        ConcluirOs(True)
    End Sub

    Private Sub btReprovar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btReprovar.Click
        If MsgBox("Deseja concluir com Reprovação?", vbYesNo + vbQuestion + vbDefaultButton2) = vbYes Then
            ConcluirOs(False)
        End If
    End Sub

    ''' <summary>
    ''' Validates the input, then marks the OS as concluded. On rejection it records the reason. It
    ''' then writes two history entries and the os_conclusao row. Only for an approved OS with a UC
    ''' does it deactivate the UC and its ramal, with an audit call before and after each update.
    ''' Writes that succeeded before an Exit Sub are not undone in this method.
    ''' </summary>
    Private Sub ConcluirOs(ByVal aprovada As Boolean)

        Dim strSQL, Msg As String
        Dim id_uc, id_consumidor, id_reclamante As Integer
        Dim qtdeRegistros As Integer

        ' A destination is required even for a rejection, although only the approved-with-UC path
        ' uses it.
        If cmbAlmox.SelectedIndex < 0 Then
            Msg = "É necessário informar o Destino antes de continuar."
            MsgBox(Msg, MsgBoxStyle.Exclamation, "Atenção")
            Exit Sub
        End If

        ' The text parsed here was formatted as dd/MM/yyyy HH:mm:ss, and it is converted using the
        ' current culture. A conclusion time equal to the opening time is accepted.
        If dtpConclusao.Value < Convert.ToDateTime(txtDataSolicitacao.Text) Then
            Msg = "A data e hora de conclusão deve ser maior do que a data e hora de abertura da OS!"
            MsgBox(Msg, MsgBoxStyle.Exclamation, "Atenção")
            Exit Sub
        End If

        strSQL = ""
        strSQL = "UPDATE `os` SET "
        strSQL = strSQL & "`data_conclusao` = '" & Format(dtpConclusao.Value, "yyyy-MM-dd HH:mm:ss") & "', "
        If Not aprovada Then
            ' MySQL applies single-table UPDATE assignments from left to right. This means
            ' data_reprovacao receives the new data_conclusao, not the old one, and the assignment
            ' must therefore stay after data_conclusao.
            strSQL = strSQL & "`data_reprovacao` = `data_conclusao`, "
        End If
        strSQL = strSQL & "`status` = 'Concluída', "
        If aprovada Then
            strSQL = strSQL & "`status_sub` = 'Aprovada' "
        Else
            strSQL = strSQL & "`status_sub` = 'Reprovada' "
        End If
        strSQL = strSQL & "WHERE `id` = " & protocolo & " "
        strSQL = strSQL & "AND `id_sub` = " & sub_protocolo & " "

        ' Every later step runs only if this update succeeds. If it fails, only the message below
        ' is shown, and the form still closes.
        If classMySQL.Executar(strSQL, True, True, qtdeRegistros) Then

            If Not aprovada Then
                strSQL = "INSERT "
                strSQL &= "INTO `os_reprovacao` SET "
                strSQL &= "`protocolo` = " & protocolo & ", "
                strSQL &= "`sub_protocolo` = " & sub_protocolo & ", "
                strSQL &= "`motivo` = '" & classPrincipal.SetStringMySql(txtOBS.Text, False) & "', "
                strSQL &= "`data_hora` = '" & Format(dtpConclusao.Value, "yyyy-MM-dd HH:mm:ss") & "', "
                strSQL &= "`id_usuario` = " & classPrincipal.usuario.ID & ", "
                strSQL &= "`data_hora_usuario` = CURRENT_TIMESTAMP() "

                ' A failure to store the rejection reason only shows a warning. The conclusion
                ' then continues.
                If Not classMySQL.Executar(strSQL, True, True, qtdeRegistros) Then
                    Msg = "Ocorreu um erro ao gravar o motivo da reprovação!"
                    MsgBox(Msg, MsgBoxStyle.Exclamation)
                End If
            End If

            ' pesquisa o id da uc(na OS) para gravar no historico
            id_uc = classPrincipal.GetValorCampoTabela("`id_uc`", "`os`", "`id` = " & protocolo & " AND `id_sub` = " & sub_protocolo, 0, True)
            ' pesquisa o id do consumidor(na OS) para gravar no historico
            id_consumidor = classPrincipal.GetValorCampoTabela("`id_consumidor`", "`os`", "`id` = " & protocolo & " AND `id_sub` = " & sub_protocolo, 0, True)
            ' pesquisa o id do reclamante(na OS) para gravar no historico
            id_reclamante = classPrincipal.GetValorCampoTabela("`id_reclamante`", "`os`", "`id` = " & protocolo & " AND `id_sub` = " & sub_protocolo, 0, True)

            ' Two history entries are written: a fixed text that says whether the OS was approved
            ' or rejected, then the user's observation text.
            classPrincipal.GravarHistoricoOs("ORDEM DE SERVIÇO CONCLUÍDA " & IIf(aprovada, "C/ APROVAÇÃO", "C/ REPROVAÇÃO"), id_uc, id_consumidor, id_reclamante, protocolo, sub_protocolo, "0")
            classPrincipal.GravarHistoricoOs(txtOBS.Text, id_uc, id_consumidor, id_reclamante, protocolo, sub_protocolo, "0")

            'salva na os_conclusação
            strSQL = "INSERT INTO `os_conclusao` SET "
            strSQL = strSQL & "`id` = " & protocolo & ", "
            strSQL = strSQL & "`id_sub` = " & sub_protocolo & ", "
            strSQL = strSQL & "`data` = '" & Format(dtpConclusao.Value, "yyyy-MM-dd HH:mm:ss") & "', "
            ' txtCodigoRamal is placed into the statement without quotes, so it must hold a
            ' numeric id. That is true after LocalizarRamal has padded it.
            strSQL = strSQL & "`id_ramal_anterior`=" & txtCodigoRamal.Text & ","
            strSQL = strSQL & "`id_class_comercial` = '" & classPrincipal.SetStringMySql(txtCodigoComercial.Text, False) & "', "
            strSQL = strSQL & "`descr_class_comercial` = '" & classPrincipal.SetStringMySql(txtDescrCodComercial.Text, False) & "', "
            strSQL = strSQL & "`historico` = '" & classPrincipal.SetStringMySql(txtOBS.Text, False) & "', "
            ' Stores 1 for an approved conclusion and 0 for a rejected one.
            strSQL &= "`procedente` = " & IIf(aprovada, 1, 0) & ", "
            strSQL = strSQL & "`id_usuario` = " & classPrincipal.usuario.ID & ", "
            strSQL = strSQL & "`data_hora_usuario` = CURRENT_TIMESTAMP() "
            ' Unlike the rejection insert, a failure here stops the method and leaves the form
            ' open.
            If Not classMySQL.Executar(strSQL, True, True, qtdeRegistros) Then
                Msg = "Ocorreu um erro ao gravar a conclusão da OS!"
                MsgBox(Msg, MsgBoxStyle.Critical)
                Exit Sub
            End If

            ' Deactivation happens only for an approved OS that has a UC. A rejected OS, or an OS
            ' opened for a reclamante, ends after the os_conclusao insert.
            If aprovada AndAlso possuiUC Then

                'salvar auditoria
                classPrincipal.SalvarAuditoria("uc", txtCodigoVar.Text, "O", protocolo, sub_protocolo, txtCodigoComercial.Text)

                ' The UC is set to situation 'I' and its ramal id is set to 0. The audit calls
                ' made before and after this update pass "O" and "U" respectively.
                strSQL = "UPDATE `uc` SET "
                strSQL = strSQL & "`id_ramal` = 0, "
                strSQL = strSQL & "`situacao` = 'I' "
                strSQL = strSQL & "WHERE `id` = " & txtCodigoVar.Text & " "
                If Not classMySQL.Executar(strSQL, True, True, qtdeRegistros) Then
                    Msg = "Ocorreu um erro ao atualizar a UC!"
                    MsgBox(Msg, MsgBoxStyle.Critical)
                    Exit Sub
                End If

                'salvar auditoria
                classPrincipal.SalvarAuditoria("uc", txtCodigoVar.Text, "U", protocolo, sub_protocolo, txtCodigoComercial.Text)

                'salvar auditoria
                classPrincipal.SalvarAuditoria("`" & classPrincipal.strBD_Medicao & "`.ramal", txtCodigoRamal.Text, "O", protocolo, sub_protocolo, txtCodigoComercial.Text)

                strSQL = "UPDATE `" & classPrincipal.strBD_Medicao & "`.`ramal` SET "
                strSQL = strSQL & "`data_desativacao` = '" & Format(dtpConclusao.Value, "yyyy-MM-dd HH:mm:ss") & "', "
                ' Only the first two characters of the selected destination text are stored. For
                ' example, a text that begins with "07" stores "07".
                strSQL = strSQL & "`almox_destino` = '" & Microsoft.VisualBasic.Left(cmbAlmox.Text, 2) & "', "
                strSQL = strSQL & "`situacao` = 'D' "
                strSQL = strSQL & "WHERE `id` = " & txtCodigoRamal.Text & " "
                If Not classMySQL.Executar(strSQL, True, True, qtdeRegistros) Then
                    Msg = "Ocorreu um erro ao atualizar o ramal!"
                    MsgBox(Msg, MsgBoxStyle.Critical)
                    Exit Sub
                End If

                'salvar auditoria
                classPrincipal.SalvarAuditoria("`" & classPrincipal.strBD_Medicao & "`.ramal", txtCodigoRamal.Text, "U", protocolo, sub_protocolo, txtCodigoComercial.Text)

                ' Both calls receive the UC id and the conclusion date. The history text they
                ' record looks like "[dd/MM/yyyy]: DESATIVADO: 123/1". CLng raises an error if
                ' txtCodigoVar does not hold a number.
                FW_AtualizaSituacaoUnidade(txtCodigoVar.Text, "I", dtpConclusao.Value, "OS", "S", 0)
                classFatWin.FW_AtualizaHistoricoUnidade(CLng(txtCodigoVar.Text), "[" & Format(dtpConclusao.Value, "dd/MM/yyyy") & "]: DESATIVADO: " & protocolo & "/" & sub_protocolo)

            End If

        Else
            Msg = "Ocorreu um erro ao concluir a OS!"
            MsgBox(Msg, MsgBoxStyle.Critical)
        End If

        ' Reached after a failed main update or after every step has completed. The Exit Sub paths
        ' above skip it, and the form stays open.
        Me.Close()

    End Sub

End Class
