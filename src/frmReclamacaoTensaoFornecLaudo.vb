' Edits one supply-voltage report, a header row in laudo_tensao plus detail rows in
' laudo_tensao_det, tied to the protocol and sub-protocol given to the constructor. On load it
' fills the responsible combo and lists every row of laudo_tensao_padrao in ltTensao. It then
' either loads the report already saved for that protocol pair or prefills the header from the
' matching os row. The list view is the shared state between loading, saving, row editing and
' removal, with columns: description, range, reading, efficiency, standard id, detail id. Detail
' rows can only be written once the header has an id in txtCodigoLaudo, so SalvarDet offers to run
' Salvar first.
Imports Modulos.classMySQL
Imports Modulos.classPrincipal

Public Class frmReclamacaoTensaoFornecLaudo
    ''' <summary>
    ''' Set only by the constructor and never reassigned, so history entries and printing keep using
    ''' these values even after the search loads a different report by id.
    ''' </summary>
    Private protocolo As Double
    Private sub_protocolo As Double

    Public Sub New(ByVal pProtocolo As Double, ByVal pSubProtocolo As Double)

        ' Esta chamada é exigida pelo designer.
        InitializeComponent()

        ' Adicione qualquer inicialização após a chamada InitializeComponent().
        protocolo = pProtocolo
        sub_protocolo = pSubProtocolo
    End Sub


    ''' <summary>
    ''' Brings the owning window forward and then closes this one.
    ''' </summary>
    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Owner.BringToFront()
        Me.Close()
    End Sub

    Private Sub btNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNovo.Click
        LimparForm(Me)
    End Sub

    Private Sub frmReclamacaoTensaoFornecLaudo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The combo must be filled before Localizar runs, because Localizar(id) selects the
        ' responsible person by searching the combo's entries.
        CarregarComboColaborador(cmbResponsavel, 0)
        CarregarTipoTensao()

        Call Localizar(protocolo, sub_protocolo)
    End Sub

    ''' <summary>
    ''' Adds one ltTensao row per voltage standard, ordered by id, with the six-column layout that
    ''' Salvar, SalvarDet and btRemove_Click rely on.
    ''' </summary>
    Private Sub CarregarTipoTensao()
        Dim strSql As String = "select * from laudo_tensao_padrao order by id"
        Dim rs As New ADODB.Recordset
        Dim lt As New ListViewItem

        ltTensao.Items.Clear()

        If Consultar(strSql, rs, True, True) Then
            If rs.RecordCount > 0 Then
                Do While Not rs.EOF
                    With ltTensao
                        lt = .Items.Add(rs.Fields("descricao").Value)
                        ' Range text by case: minimo 117 and maximo 133 gives "117 à 133"; minimo
                        ' 140 and maximo 0 gives "Acima de 140"; minimo 0 with any maximo,
                        ' including 0, falls to "Abaixo de" plus maximo.
                        If rs.Fields("minimo").Value <> 0 And rs.Fields("maximo").Value <> 0 Then
                            lt.SubItems.Add(rs.Fields("minimo").Value & " à " & rs.Fields("maximo").Value)
                        ElseIf rs.Fields("minimo").Value <> 0 And rs.Fields("maximo").Value = 0 Then
                            lt.SubItems.Add("Acima de " & rs.Fields("minimo").Value)
                        Else
                            lt.SubItems.Add("Abaixo de " & rs.Fields("maximo").Value)
                        End If
                        lt.SubItems.Add(ValidarCampo(rs.Fields("leitura"), ""))
                        lt.SubItems.Add(ValidarCampo(rs.Fields("eficiencia"), ""))
                        ' Column 4 holds the standard's id, which SalvarDet and btRemove_Click use
                        ' to find matching rows.
                        lt.SubItems.Add(rs.Fields("id").Value)
                        ' Column 5 is the detail row id; "0" marks a standard row not yet stored,
                        ' and Salvar overwrites it with the id of the inserted row.
                        lt.SubItems.Add("0")
                    End With
                    rs.MoveNext()
                Loop
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes the header row, reports the outcome and records a history entry, then rewrites every
    ''' detail row from the list. It returns False on failed validation, a conversion error or a
    ''' failed header write. Detail writes do not affect the result.
    ''' </summary>
    Private Function Salvar() As Boolean
        Dim controles() As Windows.Forms.Control
        Dim strTeste As String
        Dim strSql As String
        Dim strTensao As String
        Dim ltItem As ListViewItem

        ' Three slots for the three required controls below.
        ReDim controles(2)

        controles(0) = txtLeituras
        controles(1) = txtIntervalo
        controles(2) = cmbResponsavel

        strTeste = TestarCampos(controles)

        ' A non-empty result from TestarCampos is shown as the message, and nothing is written.
        If strTeste.Length > 0 Then
            MsgBox(strTeste, MsgBoxStyle.Exclamation, "Informação requerida.")
            Return False
        Else
            strSql = ""
            strTensao = ""

            ' The type is stored only for a procedente report: DRC when rbDrc is checked,
            ' otherwise DRP, so a procedente report with neither option checked is saved as DRP.
            If rbProcedente.Checked Then
                strTensao = IIf(rbDrc.Checked, "DRC", "DRP")
            End If

            ' An empty report code means the report has never been saved, so a MySQL "insert ...
            ' set" is built. Otherwise an update is built with the same column list and a where
            ' clause appended later.
            If txtCodigoLaudo.Text.Length > 0 Then
                strSql = "update laudo_tensao set "
            Else
                strSql = "insert into laudo_tensao set "
            End If

            ' CDbl and Convert.ToDateTime raise on empty or malformed text, including the DRP/DRC
            ' boxes, which TestarCampos does not check. The catch returns False before anything
            ' reaches the database.
            Try
                strSql &= "protocolo=" & SetDoubleMySql(CDbl(txtCodigo.Text)) & ","
                strSql &= "protocolo_sub=" & SetDoubleMySql(CDbl(txtSubCodigo.Text)) & ","
                strSql &= "data_solicitacao='" & Format(Convert.ToDateTime(txtDataSolicitacao.Text), "yyyy-MM-dd HH:mm:ss") & "',"
                strSql &= "descricao_motivo='" & SetStringMySql(txtMotivo.Text, False) & "',"
                strSql &= "id_uc=" & SetDoubleMySql(CDbl(txtCodigoUC.Text)) & ","
                strSql &= "nome_uc='" & SetStringMySql(txtDescricaoUC.Text, False) & "',"
                strSql &= "ti='" & SetStringMySql(txtTI.Text, False) & "',"
                strSql &= "historico='" & SetStringMySql(txtHistorico.Text, False) & "',"
                strSql &= "nome_solicitante='" & SetStringMySql(txtNomeSolicitante.Text, False) & "',"
                strSql &= "data='" & Format(GetDataHoraMySQL(), "yyyy-MM-dd HH:mm:ss") & "',"
                ' Assumes combo entries shaped like "07 - Maria": characters 1–2 give the
                ' collaborator id 7, and text from character 6 gives the name "Maria".
                strSql &= "id_colaborador=" & SetDoubleMySql(CDbl(Mid(cmbResponsavel.Text, 1, 2))) & ","
                strSql &= "nome_colaborador='" & SetStringMySql(Mid(cmbResponsavel.Text, 6), False) & "',"
                strSql &= "id_class_comercial='" & SetStringMySql(txtCodigoComercial.Text, False) & "',"
                strSql &= "descricao_class_comercial='" & SetStringMySql(txtDescrCodComercial.Text, False) & "',"
                strSql &= "data_inicial='" & Format(dtpInicial.Value, "yyyy-MM-dd") & "',"
                strSql &= "data_final='" & Format(dtpFinal.Value, "yyyy-MM-dd") & "',"
                strSql &= "leitura=" & SetDoubleMySql(CDbl(txtLeituras.Text)) & ","
                strSql &= "intervalo=" & SetDoubleMySql(CDbl(txtIntervalo.Text)) & ","
                strSql &= "observacao='" & SetStringMySql(txtObs.Text, False) & "',"
                strSql &= "drp=" & SetDoubleMySql(CDbl(txtDRP.Text)) & ","
                strSql &= "drpm=" & SetDoubleMySql(CDbl(txtDRPm.Text)) & ","
                strSql &= "drc=" & SetDoubleMySql(CDbl(txtDRC.Text)) & ","
                strSql &= "drcm=" & SetDoubleMySql(CDbl(txtDRCm.Text)) & ","
                If strTensao <> "" Then
                    strSql &= "tipo='" & strTensao & "',"
                Else
                    strSql &= "tipo=NULL,"
                End If
                ' The last assignment has no trailing comma, so the where clause can follow
                ' directly.
                strSql &= "procedente=" & IIf(rbProcedente.Checked, 1, 0)
            Catch ex As Exception
                MsgBox("Erro ao Salvar o laudo: " & ex.ToString, MsgBoxStyle.Exclamation, "Atenção")
                Return False
            End Try
            If txtCodigoLaudo.Text.Length > 0 Then
                ' Val reads the zero-padded code, so "00012" becomes 12.
                strSql &= " where id=" & SetDoubleMySql(Val(txtCodigoLaudo.Text))
            End If
            If Executar(strSql, True, True, 0) Then
                ' Assigning the function name sets the return value that is used when the function
                ' ends after the detail writes.
                Salvar = True
            Else
                Return False
            End If

            MsgBox("Laudo gravado com sucesso.", MsgBoxStyle.Information, "Salvo.")
            If txtCodigoLaudo.Text.Length <= 0 Then
                ' A new report's id is read back and shown zero-padded, so 12 becomes "00012".
                ' This must happen before the history entry and the detail inserts, which read the
                ' code from this box.
                txtCodigoLaudo.Text = Format(GetLastInsertID("laudo_tensao"), "00000")
                GravarHistoricoOs("Inserido Laudo de Tensão de Fornecimento N.º " & txtCodigoLaudo.Text, txtCodigoUC.Text, 0, 0, protocolo, sub_protocolo, "0")
            Else
                GravarHistoricoOs("Atualizado Laudo de Tensão de Fornecimento N.º " & txtCodigoLaudo.Text, txtCodigoUC.Text, 0, 0, protocolo, sub_protocolo, "0")
            End If

            ' Detail rows are replaced wholesale: every row of this report is deleted and each
            ' list row is inserted again, so detail ids change on every save.
            If ltTensao.Items.Count > 0 Then
                strSql = "delete from laudo_tensao_det where id_laudo=" & SetDoubleMySql(Val(txtCodigoLaudo.Text))
                Call Executar(strSql, True, True, 0)

                For Each ltItem In ltTensao.Items
                    strSql = "insert into laudo_tensao_det set "
                    strSql &= "id_laudo=" & SetDoubleMySql(Val(txtCodigoLaudo.Text)) & ","
                    ' Empty columns 2, 3 and 4 are written as 0, the value Localizar shows for a null.
                    strSql &= "id_tipo_tensao=" & SetDoubleMySql(Val(ltItem.SubItems(4).Text)) & ","
                    strSql &= "descricao='" & SetStringMySql(ltItem.SubItems(0).Text, False) & "',"
                    strSql &= "intervalo='" & SetStringMySql(ltItem.SubItems(1).Text, False) & "',"
                    strSql &= "leitura=" & SetDoubleMySql(If(ltItem.SubItems(2).Text = "", 0, CDbl(ltItem.SubItems(2).Text))) & ","
                    strSql &= "eficiencia=" & SetDoubleMySql(If(ltItem.SubItems(3).Text = "", 0, CDbl(ltItem.SubItems(3).Text)))
                    Call Executar(strSql, True, True, 0)

                    ' Stores the new detail id in column 5, so later edits and removals target the
                    ' row that now exists.
                    ltItem.SubItems(5).Text = GetLastInsertID("laudo_tensao_det")
                Next
            End If
        End If
    End Function

    ''' <summary>
    ''' Finds the report for a protocol pair. Only the first matching id is passed to Localizar(id).
    ''' With no report, it fills the protocol boxes and copies the request fields from the os row
    ''' with the same id and id_sub.
    ''' </summary>
    Private Overloads Sub Localizar(ByVal pProtocolo As Double, ByVal pSubProtocolo As Double)
        Dim strSql As String = "select id from laudo_tensao where protocolo=" & pProtocolo & " and protocolo_sub=" & pSubProtocolo
        Dim rs, rsa As New ADODB.Recordset

        If Consultar(strSql, rs, True, True) Then
            If rs.RecordCount > 0 Then
                If Not IsDBNull(rs.Fields("id").Value) Then
                    Call Localizar(rs.Fields("id").Value)
                End If
            Else
                strSql = "select * from os where id=" & pProtocolo & " and id_sub=" & pSubProtocolo
                txtCodigo.Text = pProtocolo
                txtSubCodigo.Text = pSubProtocolo

                If Consultar(strSql, rsa, True, True) Then
                    If rsa.RecordCount > 0 Then
                        Try
                            txtDataSolicitacao.Text = Format(rsa.Fields("data").Value, "dd/MM/yyyy HH:mm:ss")
                            txtCodigoComercial.Text = rsa.Fields("id_class_comercial").Value
                            ' Appending empty text turns a DBNull into an empty string. Any
                            ' conversion error stops the remaining assignments and is reported by
                            ' the catch.
                            txtDescrCodComercial.Text = rsa.Fields("descr_class_comercial").Value & ""
                            txtNomeSolicitante.Text = rsa.Fields("solicitante").Value & ""
                            txtMotivo.Text = rsa.Fields("descricao_motivo").Value & ""
                            txtCodigoUC.Text = rsa.Fields("id_uc").Value
                            txtDescricaoUC.Text = rsa.Fields("nome").Value & ""
                            txtTI.Text = rsa.Fields("ti").Value & ""
                            txtHistorico.Text = rsa.Fields("historico").Value & ""
                        Catch ex As Exception
                            MsgBox("Erro ao selecionar dados da OS: " & ex.ToString, MsgBoxStyle.Exclamation, "Atenção")
                        End Try
                    End If
                End If
            End If
        End If

        ' For this exact commercial class code the report is forced to procedente with no type
        ' selectable. Setting rbProcedente.Checked can fire rbProcedente_CheckedChanged, which
        ' checks and enables DRP. The lines after it therefore have to run afterwards to undo
        ' that. Salvar still stores such a report as DRP, because rbDrc is unchecked.
        If txtCodigoComercial.Text = "30.12.11" Then
            rbProcedente.Enabled = False
            rbImprocedente.Enabled = False

            rbProcedente.Checked = True

            rbDrp.Checked = False
            rbDrc.Checked = False

            rbDrp.Enabled = False
            rbDrc.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Called from this form and by name from the search window. It loads one report by id into the
    ''' header boxes, then appends one ltTensao row per stored detail in the same column layout,
    ''' with the detail id in column 5. A null column becomes 0, empty text or a fixed date. Any
    ''' error is reported in a message box.
    ''' </summary>
    Public Overloads Sub Localizar(ByVal id As Double)
        Dim rs As New ADODB.Recordset
        Dim ltItem As New ListViewItem

        LimparForm(Me)
        Try
            If Consultar("SELECT * FROM `laudo_tensao` WHERE `id` = " & id, rs, True, True) Then
                With rs
                    If .State = ADODB.ObjectStateEnum.adStateOpen Then
                        If .RecordCount > 0 Then
                            txtCodigoLaudo.Text = id
                            txtCodigo.Text = IIf(IsDBNull(.Fields("protocolo").Value), 0, .Fields("protocolo").Value)
                            txtSubCodigo.Text = IIf(IsDBNull(.Fields("protocolo_sub").Value), 0, .Fields("protocolo_sub").Value)
                            txtDataSolicitacao.Text = Format(IIf(IsDBNull(.Fields("data_solicitacao").Value), "01/01/1900", .Fields("data_solicitacao").Value), "dd/MM/yyyy")
                            txtMotivo.Text = IIf(IsDBNull(.Fields("descricao_motivo").Value), "", .Fields("descricao_motivo").Value)
                            txtCodigoUC.Text = IIf(IsDBNull(.Fields("id_uc").Value), 0, .Fields("id_uc").Value)
                            txtDescricaoUC.Text = IIf(IsDBNull(.Fields("nome_uc").Value), "", .Fields("nome_uc").Value)
                            txtTI.Text = IIf(IsDBNull(.Fields("ti").Value), "", .Fields("ti").Value)
                            txtHistorico.Text = IIf(IsDBNull(.Fields("historico").Value), "", .Fields("historico").Value)
                            txtNomeSolicitante.Text = IIf(IsDBNull(.Fields("nome_solicitante").Value), "", .Fields("nome_solicitante").Value)
                            ' The null-safe id is formatted to two digits plus " - ", so 7
                            ' searches for "07 - ". When no entry matches, FindString returns -1,
                            ' which leaves nothing selected.
                            cmbResponsavel.SelectedIndex = cmbResponsavel.FindString(Format(IIf(IsDBNull(.Fields("id_colaborador").Value), 0, .Fields("id_colaborador").Value), "00") & " - ")
                            txtCodigoComercial.Text = IIf(IsDBNull(.Fields("id_class_comercial").Value), "", .Fields("id_class_comercial").Value)
                            txtDescrCodComercial.Text = IIf(IsDBNull(.Fields("descricao_class_comercial").Value), "", .Fields("descricao_class_comercial").Value)
                            dtpInicial.Value = IIf(IsDBNull(.Fields("data_inicial").Value), Nothing, .Fields("data_inicial").Value)
                            dtpFinal.Value = IIf(IsDBNull(.Fields("data_final").Value), Nothing, .Fields("data_final").Value)
                            txtLeituras.Text = IIf(IsDBNull(.Fields("leitura").Value), 0, .Fields("leitura").Value)
                            txtIntervalo.Text = IIf(IsDBNull(.Fields("intervalo").Value), 0, .Fields("intervalo").Value)
                            txtObs.Text = IIf(IsDBNull(.Fields("observacao").Value), "", .Fields("observacao").Value)
                            ' Procedente is set before the type. Checking rbProcedente makes its
                            ' handler check DRP, so a stored "DRC" then overrides it, while a null
                            ' type leaves DRP checked.
                            If IIf(IsDBNull(.Fields("procedente").Value), 0, .Fields("procedente").Value) = 1 Then
                                rbProcedente.Checked = True
                            Else
                                rbImprocedente.Checked = True
                            End If

                            If IIf(IsDBNull(.Fields("tipo").Value), "", .Fields("tipo").Value) = "DRP" Then
                                rbDrp.Checked = True
                            ElseIf IIf(IsDBNull(.Fields("tipo").Value), "", .Fields("tipo").Value) = "DRC" Then
                                rbDrc.Checked = True
                            End If

                            txtDRP.Text = IIf(IsDBNull(.Fields("drp").Value), 0, .Fields("drp").Value)
                            txtDRPm.Text = IIf(IsDBNull(.Fields("drpm").Value), 0, .Fields("drpm").Value)
                            txtDRC.Text = IIf(IsDBNull(.Fields("drc").Value), 0, .Fields("drc").Value)
                            txtDRCm.Text = IIf(IsDBNull(.Fields("drcm").Value), 0, .Fields("drcm").Value)
                        End If
                        ' The recordset is closed here so it can be reused for the detail query.
                        .Close()
                    End If
                End With
            End If

            If Consultar("SELECT * FROM `laudo_tensao_det` WHERE `id_laudo` = " & id, rs, True, True) Then
                With rs
                    If .State = ADODB.ObjectStateEnum.adStateOpen Then
                        If .RecordCount > 0 Then
                            Do While Not .EOF
                                ltItem = ltTensao.Items.Add(IIf(IsDBNull(.Fields("descricao").Value), "", .Fields("descricao").Value))

                                ltItem.SubItems.Add(IIf(IsDBNull(.Fields("intervalo").Value), "", .Fields("intervalo").Value))
                                ltItem.SubItems.Add(IIf(IsDBNull(.Fields("leitura").Value), 0, .Fields("leitura").Value))
                                ltItem.SubItems.Add(IIf(IsDBNull(.Fields("eficiencia").Value), 0, .Fields("eficiencia").Value))
                                ltItem.SubItems.Add(IIf(IsDBNull(.Fields("id_tipo_tensao").Value), 0, .Fields("id_tipo_tensao").Value))
                                ltItem.SubItems.Add(IIf(IsDBNull(.Fields("id").Value), 0, .Fields("id").Value))

                                .MoveNext()
                            Loop
                        End If
                        .Close()
                    End If
                End With
            End If
        Catch ex As Exception
            MsgBox("Erro ao pesquisar: " & ex.Message, MsgBoxStyle.Exclamation, "Atenção")
        Finally
            rs = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Opens the shared search window without blocking, pointing it at laudo_tensao and at this
    ''' form's "Localizar" method by name, with column definitions from modPesquisa.
    ''' </summary>
    Private Sub btPesquisar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesquisar.Click
        Dim f As New Apoio.UI.frmPesquisaSimples

        With f
            .p1FormOrigem = Me
            .p2MetodoOrigem = "Localizar"
            .p3Tabela = "laudo_tensao"
            .p4CriterioOpcional = ""
            .p5OrdemListagem = "id"
            .p6Colunas = modPesquisa.p6LaudoTensao
            .p7ColunasLista = modPesquisa.p7LaudoTensao
            .p8ColunasFiltro = modPesquisa.p8LaudoTensao
            .p9RetornarResultado = True

            .Show(Me)
        End With
    End Sub

    Private Sub btSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSalvar.Click
        ' The result is not used, because Salvar already shows its own messages.
        Salvar()
    End Sub

    ''' <summary>
    ''' Copies the selected row's six columns into the edit boxes. With several rows selected, the
    ''' last one processed wins.
    ''' </summary>
    Private Sub ltTensao_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ltTensao.SelectedIndexChanged
        For Each lt As ListViewItem In ltTensao.SelectedItems
            txtTipoTensao.Text = lt.SubItems(0).Text
            txtIntervaloTensao.Text = lt.SubItems(1).Text
            txtLeituraTensao.Text = lt.SubItems(2).Text
            txtEficiencia.Text = lt.SubItems(3).Text
            txtCodigoPadraoTensao.Text = lt.SubItems(4).Text
            txtCodigoLaudoTensaoDet.Text = lt.SubItems(5).Text
        Next
    End Sub

    Private Sub btRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btRemove.Click
        Dim strSql As String

        ' A standard id of "0" is treated as empty, so rows without a standard cannot be removed
        ' here.
        txtCodigoPadraoTensao.Text = IIf(txtCodigoPadraoTensao.Text = "0", "", txtCodigoPadraoTensao.Text)

        If txtCodigoPadraoTensao.Text <> "" Then
            If MsgBox("Deseja excluir a linha selecionada?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Atenção") = MsgBoxResult.Yes Then
                ' Deletes the stored detail by the id from column 5 of the selected row; Val turns
                ' an empty id into 0.
                strSql = "delete from laudo_tensao_det where id=" & SetDoubleMySql(Val(txtCodigoLaudoTensaoDet.Text))
                Call Executar(strSql, True, True, 0)

                ' Removes from the list every row whose column 4 equals the selected standard id,
                ' not only the selected row.
                For Each lt As ListViewItem In ltTensao.Items
                    If lt.SubItems(4).Text = txtCodigoPadraoTensao.Text Then
                        lt.Remove()
                    End If
                Next

                txtCodigoLaudoTensaoDet.Text = ""
                txtCodigoPadraoTensao.Text = ""
                txtTipoTensao.Text = ""
                txtIntervaloTensao.Text = ""
                txtLeituraTensao.Text = ""
                txtEficiencia.Text = ""
            End If
        End If
    End Sub

    Private Sub btAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAdd.Click
        Call SalvarDet()
    End Sub

    ''' <summary>
    ''' Inserts or updates a single detail row from the edit boxes and mirrors the change in
    ''' ltTensao, then clears the boxes. Reading and efficiency go through CDbl without a catch, so
    ''' they must hold numbers.
    ''' </summary>
    Private Sub SalvarDet()
        Dim strSql As String
        Dim ltEdit As ListViewItem
        Dim ltItem As New ListViewItem

        txtCodigoPadraoTensao.Text = IIf(txtCodigoPadraoTensao.Text = "0", "", txtCodigoPadraoTensao.Text)

        ' Detail rows need the report's id, so an unsaved report must be saved first. Declining or
        ' a failed save stops here.
        If txtCodigoLaudo.Text.Length <= 0 Then
            If MsgBox("É necessário salvar o Laudo antes de continuar." & vbCrLf & "Deseja salvar agora?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Salvar") = MsgBoxResult.Yes Then
                If Not Salvar() Then
                    Exit Sub
                End If
            Else
                Exit Sub
            End If
        End If

        strSql = ""

        ' A non-empty standard id means an existing list row is being edited and the stored row is
        ' updated by its detail id. An empty one inserts a row for this report with id_tipo_tensao
        ' written as 0.
        If txtCodigoPadraoTensao.Text <> "" Then
            strSql = "update laudo_tensao_det set "
        Else
            strSql = "insert into laudo_tensao_det set "
            strSql &= "id_laudo=" & SetDoubleMySql(Val(txtCodigoLaudo.Text)) & ","
        End If

        strSql &= "id_tipo_tensao=" & SetDoubleMySql(Val(txtCodigoPadraoTensao.Text)) & ","
        strSql &= "descricao='" & SetStringMySql(txtTipoTensao.Text, False) & "',"
        strSql &= "intervalo='" & SetStringMySql(txtIntervaloTensao.Text, False) & "',"
        strSql &= "leitura=" & SetDoubleMySql(CDbl(txtLeituraTensao.Text)) & ","
        strSql &= "eficiencia=" & SetDoubleMySql(CDbl(txtEficiencia.Text))
        If txtCodigoPadraoTensao.Text <> "" Then
            strSql &= " where id=" & SetDoubleMySql(Val(txtCodigoLaudoTensaoDet.Text))
        End If
        Call Executar(strSql, True, True, 0)

        If txtCodigoPadraoTensao.Text <> "" Then
            ' Rewrites every list row that shares the standard id, matching the removal rule in
            ' btRemove_Click.
            For Each ltEdit In ltTensao.Items
                If ltEdit.SubItems(4).Text = txtCodigoPadraoTensao.Text Then
                    ltEdit.SubItems(0).Text = txtTipoTensao.Text
                    ltEdit.SubItems(1).Text = txtIntervaloTensao.Text
                    ltEdit.SubItems(2).Text = txtLeituraTensao.Text
                    ltEdit.SubItems(3).Text = txtEficiencia.Text
                    ltEdit.SubItems(4).Text = txtCodigoPadraoTensao.Text
                End If
            Next
        Else
            ' A new list row gets an empty standard id and usually an empty detail id, because the
            ' inserted id is not read back. The next Salvar fills column 5.
            ltItem = New ListViewItem
            ltItem = ltTensao.Items.Add(txtTipoTensao.Text)
            ltItem.SubItems.Add(txtIntervaloTensao.Text)
            ltItem.SubItems.Add(txtLeituraTensao.Text)
            ltItem.SubItems.Add(txtEficiencia.Text)
            ltItem.SubItems.Add(txtCodigoPadraoTensao.Text)
            ltItem.SubItems.Add(txtCodigoLaudoTensaoDet.Text)
        End If

        txtCodigoLaudoTensaoDet.Text = ""
        txtCodigoPadraoTensao.Text = ""
        txtTipoTensao.Text = ""
        txtIntervaloTensao.Text = ""
        txtLeituraTensao.Text = ""
        txtEficiencia.Text = ""
    End Sub

    Private Sub btImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btImprimir.Click
        ' Prints using the constructor's protocol pair and the report code currently shown.
        Relatorio.UI.modImpressao.ImprimeLaudoTensaoFornecimento(Me, protocolo, sub_protocolo, txtCodigoLaudo.Text)
    End Sub

    ''' <summary>
    ''' This handler serves both the reading and the efficiency boxes.
    ''' </summary>
    Private Sub txtLeituraTensao_txtEficiencia_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLeituraTensao.KeyPress, txtEficiencia.KeyPress
        SomenteDouble(e.KeyChar, sender, False)
    End Sub

    ''' <summary>
    ''' Deletes without asking, details first and then the header, both keyed by Val of the report
    ''' code. An empty code gives 0. The success message is shown whatever the database calls
    ''' returned, and the form is then reset through the Novo button.
    ''' </summary>
    Private Sub btCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancelar.Click
        Dim strSql As String

        strSql = "delete from laudo_tensao_det where id_laudo=" & SetDoubleMySql(Val(txtCodigoLaudo.Text))
        Call Executar(strSql, True, True, 0)

        strSql = "delete from laudo_tensao where id=" & SetDoubleMySql(Val(txtCodigoLaudo.Text))
        Call Executar(strSql, True, True, 0)

        MsgBox("Laudo excluído com sucesso", MsgBoxStyle.Information, "Mensagem do Sistema")

        btNovo.PerformClick()
    End Sub

    ''' <summary>
    ''' Becoming procedente defaults the type to DRP and makes both type options selectable.
    ''' </summary>
    Private Sub rbProcedente_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbProcedente.CheckedChanged
        If rbProcedente.Checked Then
            rbDrp.Checked = True

            rbDrp.Enabled = True
            rbDrc.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Becoming improcedente clears and locks both type options. Salvar stores no type for such a
    ''' report either way.
    ''' </summary>
    Private Sub rbImprocedente_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbImprocedente.CheckedChanged
        If rbImprocedente.Checked Then
            rbDrp.Checked = False
            rbDrc.Checked = False

            rbDrp.Enabled = False
            rbDrc.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Same keystroke filter as the reading and efficiency boxes.
    ''' </summary>
    Private Sub txtDRP_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDRP.KeyPress
        SomenteDouble(e.KeyChar, sender, False)
    End Sub

    Private Sub txtDRPm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDRPm.KeyPress
        SomenteDouble(e.KeyChar, sender, False)
    End Sub

    Private Sub txtDRC_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDRC.KeyPress
        SomenteDouble(e.KeyChar, sender, False)
    End Sub

    Private Sub txtDRCm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDRCm.KeyPress
        SomenteDouble(e.KeyChar, sender, False)
    End Sub
End Class
