' Shows one service order, identified by a protocol string and a sub-number, with its meter data
' and history, and lets the user conclude it as approved or rejected. The constructor stores the
' two keys. Load then runs LocalizarOS, which fills the header fields and, when the order's UC has
' a meter, calls LocalizarMedidor to fill the meter fields. ListarHistorico runs next and reads
' txtCodigo, which LocalizarOS has just set. ConcluirOs writes the conclusion from the on-screen
' values: it updates os, adds a rejection reason when rejected, records a history line, inserts an
' os_conclusao row, and then closes. Closing refreshes an owner named frmOrdemServico through its
' Pesquisar method.
Imports Modulos
Imports ADODB

Public Class frmOrdemServicoConclusaoVerifLeitura
    ''' <summary>
    ''' Order key kept as text and always put into SQL through TextoSql, so it is quoted and
    ''' escaped; sub_protocolo is put in as a bare number.
    ''' </summary>
    Private protocolo As String = ""
    Private sub_protocolo As Integer = 0

    ''' <summary>
    ''' The keys are set here, before Load fires, because the Load handler reads them to find the
    ''' order.
    ''' </summary>
    Public Sub New(ByVal pProtocolo As String, ByVal pSubProtocolo As Integer)
        MyBase.New()
        InitializeComponent()
        protocolo = pProtocolo
        sub_protocolo = pSubProtocolo
    End Sub

    ''' <summary>
    ''' CallByName binds late, so an owner named frmOrdemServico must expose a callable Pesquisar
    ''' method or the call fails at run time. The form disposes itself after notifying the owner.
    ''' </summary>
    Private Sub frmOrdemServicoAgenda_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If Owner IsNot Nothing Then
            ' Only an owner with this exact name is asked to refresh; any other owner is just
            ' brought to the front.
            Select Case Owner.Name
                Case "frmOrdemServico"
                    CallByName(Owner, "Pesquisar", CallType.Method)
            End Select
            Me.Owner.BringToFront()
        End If
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' One query returns the order row. Correlated subqueries add the commercial class description
    ''' and, through the UC, the meter id. If the query fails or finds no row, nothing is reported
    ''' and the fields keep their prior contents.
    ''' </summary>
    Private Sub LocalizarOS(ByVal id_protocolo As String, ByVal id_sub As Integer)
        Dim strSQL As String = ""
        Dim reader As ADODB.Recordset
        Dim dataMax As DateTime

        ' The meter id comes from the uc row whose id matches the order's id_uc, so an order
        ' without a UC yields a NULL id_medidor.
        strSQL = "select data,id_class_comercial," & _
                    "(select descricao from classificacao_comercial where id=id_class_comercial) as descricao_class_comercial," & _
                    "(select id_medidor from uc where id=id_uc) as id_medidor," & _
                    "solicitante,descricao_motivo,prazo,ti,id_uc,id_reclamante,nome,historico from os where id=" & TextoSql(id_protocolo) & " and id_sub=" & id_sub

        reader = New ADODB.Recordset
        If classMySQL.Consultar(strSQL, reader, True, True) Then
            If reader.RecordCount > 0 Then
                txtCodigo.Text = id_protocolo
                txtSubCodigo.Text = id_sub
                txtDataSolicitacao.Text = Format(reader.Fields("data").Value, "dd/MM/yyyy HH:mm:ss")
                ' Appending "" turns a DBNull value into an empty string instead of assigning
                ' DBNull to Text.
                txtCodigoComercial.Text = reader.Fields("id_class_comercial").Value & ""
                txtDescrCodComercial.Text = reader.Fields("descricao_class_comercial").Value.ToString
                txtNomeSolicitante.Text = reader.Fields("solicitante").Value.ToString
                txtMotivo.Text = reader.Fields("descricao_motivo").Value.ToString
                ' The same text box holds either the UC code or the complainant code, and the
                ' label shows which one it holds.
                If Not IsDBNull(reader.Fields("id_uc").Value) Then
                    lblVar.Text = "Código UC:"
                    txtCodigoVar.Text = reader.Fields("id_uc").Value
                Else
                    lblVar.Text = "Cód Recl.:"
                    txtCodigoVar.Text = reader.Fields("id_reclamante").Value
                End If
                txtDescricaoVar.Text = reader.Fields("nome").Value.ToString
                txtTI.Text = reader.Fields("ti").Value.ToString
                txtPrazo.Text = reader.Fields("prazo").Value & ""
                txtHistorico.Text = reader.Fields("historico").Value.ToString

                ' The due date is the opening date plus prazo days, shown without the time. For
                ' example, an order opened on day 28 of a 30-day month with prazo 5 falls due on
                ' day 3 of the next month.
                If Not IsDBNull(reader.Fields("prazo").Value) Then
                    ' A prazo of zero or less is shown as "<Sem prazo>", the same as a NULL prazo.
                    If reader.Fields("prazo").Value > 0 Then
                        dataMax = reader.Fields("data").Value
                        txtDataVencto.Text = Format(dataMax.AddDays(reader.Fields("prazo").Value), "dd/MM/yyyy")
                    Else
                        txtDataVencto.Text = "<Sem prazo>"
                    End If
                Else
                    txtDataVencto.Text = "<Sem prazo>"
                End If

                ' When there is no meter, the meter fields stay empty, and ConcluirOs later stores
                ' them as NULL, 0 or empty text.
                If Not IsDBNull(reader.Fields("id_medidor").Value) Then
                    LocalizarMedidor(reader.Fields("id_medidor").Value)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reads the meter from the medidor table in the database named by
    ''' classPrincipal.strBD_Medicao, not from the order's own database. The code field is filled
    ''' only when a row is found.
    ''' </summary>
    Public Sub LocalizarMedidor(ByVal pIdMedidor As Integer)
        Dim sSQL As String = ""
        Dim tmpReader As New ADODB.Recordset

        sSQL = "SELECT descricao_fabricante, modelo, numero, numero_digitos, descricao_tipo_medidor, descricao_tensao, descricao_corrente, const_kwh, ultima_leitura_kwh, lacre_medidor, lacre_caixa, outros_lacres "
        sSQL = sSQL & "FROM `" & classPrincipal.strBD_Medicao & "`.`medidor` "
        sSQL = sSQL & "WHERE `id` = " & pIdMedidor & " "

        If classMySQL.Consultar(sSQL, tmpReader, True, True) Then
            If tmpReader.RecordCount > 0 Then
                txtCodigoMedidor.Text = pIdMedidor
                txtMarca.Text = tmpReader.Fields("descricao_fabricante").Value.ToString
                txtModelo.Text = tmpReader.Fields("modelo").Value.ToString
                txtNrMedidor.Text = tmpReader.Fields("numero").Value.ToString
                txtNrDigitos.Text = tmpReader.Fields("numero_digitos").Value.ToString
                ' Cleared every time, because no column of the query supplies it.
                txtNrPatrimonial.Text = ""
                txtTipoMedidor.Text = tmpReader.Fields("descricao_tipo_medidor").Value.ToString
                txtTensao.Text = tmpReader.Fields("descricao_tensao").Value.ToString
                txtCorrente.Text = tmpReader.Fields("descricao_corrente").Value.ToString
                txtConstante.Text = tmpReader.Fields("const_kwh").Value.ToString
                txtMedidorLeitura.Text = tmpReader.Fields("ultima_leitura_kwh").Value.ToString
                txtLacreMedidor.Text = tmpReader.Fields("lacre_medidor").Value.ToString
                txtLacreCaixa.Text = tmpReader.Fields("lacre_caixa").Value.ToString
                txtLacreOutros.Text = tmpReader.Fields("outros_lacres").Value.ToString
            Else
                ' A missing meter and a failed query give different messages. In both cases the
                ' meter fields keep whatever they held before.
                MsgBox("O medidor '" & pIdMedidor & "' não foi localizado!", vbExclamation)
            End If
        Else
            MsgBox("Ocorreu um erro ao pesquisar o medidor " & pIdMedidor & "!", vbCritical)
        End If

        ' Runs after all three outcomes, so focus always ends on the meter code with its text
        ' selected.
        txtCodigoMedidor.Select()
        txtCodigoMedidor.SelectAll()

    End Sub

    ''' <summary>
    ''' The order matters: ListarHistorico filters by txtCodigo.Text, which is empty until
    ''' LocalizarOS has found the order.
    ''' </summary>
    Private Sub frmOrdemServicoConclusao_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LocalizarOS(protocolo, sub_protocolo)
        Call ListarHistorico()
    End Sub

    ''' <summary>
    ''' Works in two steps. First it finds the os_agenda id for the form's protocolo and
    ''' sub_protocolo fields, then it lists that agenda's notes newest first. Each item shows the
    ''' note id, then the date, time and description columns.
    ''' </summary>
    Private Sub ListarNotasServico(ByVal pProtocolo As Long, ByVal pSubProtocolo As Integer)
        Dim sSQL As String = ""
        Dim reader As New ADODB.Recordset
        Dim id_os_agenda As Integer = 0

        lvNotasServico.Items.Clear()

        ' GetValorCampoTabela is given 0 as its fallback here. Any result of 0 or less means no
        ' agenda entry, and the list is left empty.
        id_os_agenda = classPrincipal.GetValorCampoTabela("`id`", "`os_agenda`", "`protocolo` = " & TextoSql(protocolo) & " AND `sub_protocolo` = " & sub_protocolo, 0, True)
        If id_os_agenda > 0 Then
            sSQL = "SELECT `id`, `data_hora`, `descricao` "
            sSQL = sSQL & "FROM `os_agenda_notas` "
            sSQL = sSQL & "WHERE `id_os_agenda` = " & id_os_agenda & " "
            sSQL = sSQL & "ORDER BY `data_hora` DESC "

            If classMySQL.Consultar(sSQL, reader, True, True) Then
                While Not reader.EOF
                    lvNotasServico.Items.Add(reader.Fields("id").Value)
                    ' Each new item is reached as the last one added (Count - 1) so its sub-items
                    ' can be appended in column order.
                    lvNotasServico.Items(lvNotasServico.Items.Count - 1).SubItems.Add(Format(reader.Fields("data_hora").Value, "dd/MM/yyyy"))
                    lvNotasServico.Items(lvNotasServico.Items.Count - 1).SubItems.Add(Format(reader.Fields("data_hora").Value, "HH:mm:ss"))
                    lvNotasServico.Items(lvNotasServico.Items.Count - 1).SubItems.Add(reader.Fields("descricao").Value.ToString)

                    reader.MoveNext()
                End While
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lists the os_historico rows whose id_atendimento equals the protocol shown in txtCodigo,
    ''' newest first. Each row gives date and time columns plus the history text.
    ''' </summary>
    Private Sub ListarHistorico()
        Dim strSQL As String = ""
        Dim reader As New ADODB.Recordset

        lvHistorico.Items.Clear()

        strSQL = "SELECT `data`, `historico` "
        strSQL = strSQL & "FROM `os_historico` "
        strSQL = strSQL & "WHERE `id_atendimento` = " & TextoSql(txtCodigo.Text) & " "
        strSQL = strSQL & "ORDER BY `data` DESC "

        If classMySQL.Consultar(strSQL, reader, True, True) Then
            Do While Not reader.EOF
                lvHistorico.Items.Add(Format(reader.Fields("data").Value, "dd/MM/yyyy"))
                lvHistorico.Items(lvHistorico.Items.Count - 1).SubItems.Add(Format(reader.Fields("data").Value, "HH:mm:ss"))
                lvHistorico.Items(lvHistorico.Items.Count - 1).SubItems.Add(reader.Fields("historico").Value.ToString)

                reader.MoveNext()
            Loop
        End If
    End Sub

    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub btConcluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btConcluir.Click
        ' True marks the approved path. False asks for a rejection reason and marks the order
        ' rejected.
        Call ConcluirOs(True)
    End Sub

    Private Sub btReprovar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call ConcluirOs(False)
    End Sub

    ''' <summary>
    ''' Escapes the value with SetStringMySql and wraps it in single quotes. Protocol keys are text,
    ''' so every WHERE or SET on id and protocolo goes through here.
    ''' </summary>
    Private Function TextoSql(ByVal valor As String) As String
        Return "'" & classPrincipal.SetStringMySql(valor, False) & "'"
    End Function

    ''' <summary>
    ''' Returns the value as a whole number for SQL text, or padrao when it is empty or not numeric.
    ''' </summary>
    Private Function InteiroSql(ByVal valor As String, ByVal padrao As String) As String
        Dim numero As Long
        ' Spaces around the text are trimmed, and the invariant culture keeps group separators out
        ' of the output. " 42 " gives "42", while "12.5" or "" gives padrao.
        If Long.TryParse(Trim(valor), numero) Then Return numero.ToString(Globalization.CultureInfo.InvariantCulture)
        Return padrao
    End Function

    ''' <summary>
    ''' Validates first, then makes up to four database writes in a fixed order. The os update must
    ''' succeed before anything else runs. A failure in a later step only shows a message and does
    ''' not stop the steps after it.
    ''' </summary>
    Private Sub ConcluirOs(ByVal aprovada As Boolean)
        Dim strSQL As String = ""
        Dim motivo As String = ""

        If Not aprovada Then
            ' InputBox returns an empty string on Cancel, so cancelling is rejected the same way
            ' as a blank reason.
            motivo = InputBox("Por favor, digite o motivo da reprovação:", "Motivo da Reprovação")
            If Trim(motivo) = "" Then
                MsgBox("O motivo da reprovação não pode ficar em branco!", vbExclamation)
                Exit Sub
            End If
        End If

        ' The opening time is parsed back from the text LocalizarOS formatted. A conclusion equal
        ' to the opening time passes; only an earlier one is refused.
        If Me.dtpConclusao.Value < Convert.ToDateTime(Me.txtDataSolicitacao.Text) Then
            MsgBox("A data e hora de conclusão deve ser maior do que a data e hora de abertura da OS!", MsgBoxStyle.Exclamation, "Atenção")
            Exit Sub
        End If

        strSQL = ""

        strSQL = "UPDATE `os` SET "
        ' yyyy-MM-dd HH:mm:ss is the MySQL DATETIME literal form, independent of how dates are
        ' shown on screen.
        strSQL = strSQL & "`data_conclusao` = '" & Format(Me.dtpConclusao.Value, "yyyy-MM-dd HH:mm:ss") & "', "

        ' Written as numbers; without a meter on the UC the empty meter fields are stored as NULL
        ' (the digit count as 0).
        strSQL = strSQL & "id_medidor = " & InteiroSql(Me.txtCodigoMedidor.Text, "NULL") & ", "
        strSQL = strSQL & "medidor_marca = '" & classPrincipal.SetStringMySql(Me.txtMarca.Text, False) & "', "
        strSQL = strSQL & "medidor_modelo = '" & classPrincipal.SetStringMySql(Me.txtModelo.Text, False) & "', "
        strSQL = strSQL & "medidor_numero = '" & classPrincipal.SetStringMySql(Me.txtNrMedidor.Text, False) & "', "
        ' An empty or non-numeric digit count is stored as 0.
        strSQL = strSQL & "medidor_num_digitos = " & InteiroSql(Me.txtNrDigitos.Text, "0") & ", "
        strSQL = strSQL & "medidor_tensao = '" & classPrincipal.SetStringMySql(Me.txtTensao.Text, False) & "', "
        strSQL = strSQL & "medidor_corrente = '" & classPrincipal.SetStringMySql(Me.txtCorrente.Text, False) & "', "
        ' A blank constant or reading becomes NULL. Any other text goes through SetDoubleMySql.
        strSQL = strSQL & "medidor_constante = " & If(Trim(Me.txtConstante.Text) = "", "NULL", classPrincipal.SetDoubleMySql(Me.txtConstante.Text)) & ", "
        strSQL = strSQL & "medidor_leitura_kwh = " & If(Trim(Me.txtMedidorLeitura.Text) = "", "NULL", classPrincipal.SetDoubleMySql(Me.txtMedidorLeitura.Text)) & ", "
        strSQL = strSQL & "medidor_lacre = '" & classPrincipal.SetStringMySql(Me.txtLacreMedidor.Text, False) & "', "
        strSQL = strSQL & "medidor_lacre_caixa = '" & classPrincipal.SetStringMySql(Me.txtLacreCaixa.Text, False) & "', "
        strSQL = strSQL & "medidor_outros_lacres = '" & classPrincipal.SetStringMySql(Me.txtLacreOutros.Text, False) & "', "

        ' MySQL applies single-table UPDATE assignments left to right, so this copies the
        ' conclusion date set earlier in the same statement.
        If Not aprovada Then strSQL = strSQL & "`data_reprovacao` = `data_conclusao`, "

        ' Status is Concluída in both cases; only status_sub records whether the order was
        ' approved or rejected.
        strSQL = strSQL & "`status` = 'Concluída', "

        If aprovada Then
            strSQL = strSQL & "`status_sub` = 'Aprovada' "
        Else
            strSQL = strSQL & "`status_sub` = 'Reprovada' "
        End If
        strSQL = strSQL & "WHERE `id` = " & TextoSql(protocolo) & " "
        strSQL = strSQL & "AND `id_sub` = " & sub_protocolo & " "

        ' The reason, history and conclusion writes all run only after this update reports
        ' success.
        If classMySQL.Executar(strSQL, True, True, 0) Then
            If Not aprovada Then
                strSQL = "INSERT "
                strSQL = strSQL & "INTO `os_reprovacao` SET "
                strSQL = strSQL & "`protocolo` = " & TextoSql(protocolo) & ", "
                strSQL = strSQL & "`sub_protocolo` = " & sub_protocolo & ", "
                strSQL = strSQL & "`motivo` = '" & classPrincipal.SetStringMySql(motivo, False) & "', "
                strSQL = strSQL & "`data_hora` = '" & Format(Me.dtpConclusao.Value, "yyyy-MM-dd HH:mm:ss") & "', "
                ' MySQL lets INSERT ... SET read a column assigned earlier in the same list, so
                ' this stores the conclusion date and time.
                strSQL = strSQL & "`data_hora_usuario` = `data_hora`, "
                strSQL = strSQL & "`id_usuario` = " & classPrincipal.usuario.id & " "

                ' A failure here leaves the os row already marked rejected, and the remaining
                ' steps still run.
                If Not classMySQL.Executar(strSQL, True, True, 0) Then
                    MsgBox("Ocorreu um erro ao gravar o motivo da reprovação!", vbExclamation)
                End If
            End If

            ' Three separate lookups of the same row. Each falls back to 0 when the value is not
            ' found.
            Dim id_uc As Integer = classPrincipal.GetValorCampoTabela("`id_uc`", "`os`", "`id` = " & TextoSql(protocolo) & " AND `id_sub` = " & sub_protocolo, 0, True)
            Dim id_consumidor As Integer = classPrincipal.GetValorCampoTabela("`id_consumidor`", "`os`", "`id` = " & TextoSql(protocolo) & " AND `id_sub` = " & sub_protocolo, 0, True)
            Dim id_reclamante As Integer = classPrincipal.GetValorCampoTabela("`id_reclamante`", "`os`", "`id` = " & TextoSql(protocolo) & " AND `id_sub` = " & sub_protocolo, 0, True)

            ' The history text names the outcome, and the order's UC, consumer and complainant ids
            ' are passed alongside it.
            classPrincipal.GravarHistoricoOs("ORDEM DE SERVIÇO CONCLUÍDA " & IIf(aprovada, "C/ APROVAÇÃO", " C/ REPROVAÇÃO"), id_uc, id_consumidor, id_reclamante, protocolo, sub_protocolo, "0")

            ' Repeats the same meter snapshot as the os update, together with the class, notes,
            ' justification and outcome of the conclusion.
            strSQL = "insert into `os_conclusao` set "
            strSQL = strSQL & "id=" & TextoSql(protocolo) & ", "
            strSQL = strSQL & "id_sub=" & sub_protocolo & ", "
            strSQL = strSQL & "`data` = '" & Format(Me.dtpConclusao.Value, "yyyy-MM-dd HH:mm:ss") & "', "
            strSQL = strSQL & "id_class_comercial='" & classPrincipal.SetStringMySql(Me.txtCodigoComercial.Text, False) & "',"
            strSQL = strSQL & "descr_class_comercial='" & classPrincipal.SetStringMySql(Me.txtDescrCodComercial.Text, False) & "',"
            strSQL = strSQL & "`historico`='" & classPrincipal.SetStringMySql(Me.txtOBS.Text, True) & "',"
            strSQL = strSQL & "`justificativa`='" & classPrincipal.SetStringMySql(Me.txtJustificativa.Text, True) & "',"

            strSQL = strSQL & "id_medidor = " & InteiroSql(Me.txtCodigoMedidor.Text, "NULL") & ", "
            strSQL = strSQL & "medidor_marca = '" & classPrincipal.SetStringMySql(Me.txtMarca.Text, False) & "', "
            strSQL = strSQL & "medidor_modelo = '" & classPrincipal.SetStringMySql(Me.txtModelo.Text, False) & "', "
            strSQL = strSQL & "medidor_numero = '" & classPrincipal.SetStringMySql(Me.txtNrMedidor.Text, False) & "', "
            strSQL = strSQL & "medidor_num_digitos = " & InteiroSql(Me.txtNrDigitos.Text, "0") & ", "
            strSQL = strSQL & "medidor_tensao = '" & classPrincipal.SetStringMySql(Me.txtTensao.Text, False) & "', "
            strSQL = strSQL & "medidor_corrente = '" & classPrincipal.SetStringMySql(Me.txtCorrente.Text, False) & "', "
            strSQL = strSQL & "medidor_constante = " & If(Trim(Me.txtConstante.Text) = "", "NULL", classPrincipal.SetDoubleMySql(Me.txtConstante.Text)) & ", "
            strSQL = strSQL & "medidor_leitura_kwh = " & If(Trim(Me.txtMedidorLeitura.Text) = "", "NULL", classPrincipal.SetDoubleMySql(Me.txtMedidorLeitura.Text)) & ", "
            strSQL = strSQL & "medidor_lacre = '" & classPrincipal.SetStringMySql(Me.txtLacreMedidor.Text, False) & "', "
            strSQL = strSQL & "medidor_lacre_caixa = '" & classPrincipal.SetStringMySql(Me.txtLacreCaixa.Text, False) & "', "
            strSQL = strSQL & "medidor_outros_lacres = '" & classPrincipal.SetStringMySql(Me.txtLacreOutros.Text, False) & "', "

            ' procedente is 1 for an approved order and 0 for a rejected one.
            strSQL = strSQL & "`procedente`=" & IIf(aprovada = True, 1, 0) & ","
            strSQL = strSQL & "`data_hora_usuario` = `data`, "
            strSQL = strSQL & "`id_usuario` = " & classPrincipal.usuario.id & " "

            ' Even when this insert fails, the form still closes below, because the os update has
            ' already succeeded.
            If Not classMySQL.Executar(strSQL, True, True, 0) Then
                MsgBox("Ocorreu um erro ao gravar a conclusão da OS!", vbExclamation)
            End If

            ' The form closes only after the order update succeeds.
            Me.Close()
        Else
            ' The form stays open, so the user can change the values and try again.
            MsgBox("Ocorreu um erro ao concluir a OS!", vbCritical)
        End If

    End Sub


End Class
