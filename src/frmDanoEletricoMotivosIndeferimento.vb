' Records the reason an electric-damage service order, keyed by protocol and sub number, was
' denied. The constructor stores that key and reads the order's UC, consumer and complainant ids
' from `os`. On load, LocalizarOS fills the order header from `os` joined with `os_conclusao`,
' then calls Localizar to load any saved reason, and enables editing only for orders concluded as
' not procedent. Salvar writes one row of `dano_eletrico_motivo_indeferimento` for the key and
' btCancelar deletes it. The search buttons open frmPesquisaSimples and name the Public methods
' Localizar or LocalizarMotivoIndeferimento to receive the chosen record, so those names and
' signatures must stay as they are.
Imports ADODB
Imports Apoio.UI
Imports Modulos

Public Class frmDanoEletricoMotivosIndeferimento
#Region " Declaração "

    ''' <summary>
    ''' Key of the order being edited. It is set by the constructor and overwritten by Localizar
    ''' from the row it finds, and btNovo restores it into the text boxes.
    ''' </summary>
    Dim protocolo As String = ""
    Dim sub_protocolo As Integer = 0
    Dim id_uc As Integer = 0
    Dim id_consumidor As Integer = 0
    Dim id_reclamante As Integer = 0
    ''' <summary>
    ''' Set True at the start of Localizar and back to False when a saved row is found; the Load
    ''' handler and btNovo also set it.
    ''' </summary>
    Dim iblnNovoReg As Boolean = False

    '--> Parâmetros para montagem da pesquisa.
    Dim p6_motivo_indeferimento_colunas(,) As String = { _
        {"Código", "D"}, _
        {"Aneel", "C"}, _
        {"Descricao", "E"}}

    '--> Coluna que serão exibidas de fato no resultado da pesquisa.
    Dim p7_motivo_indeferimento_colunasLista() As String = {"`id`", "`id_aneel`", "`descricao`"}

    '--> Todas as colunas da tabela, necessárias para o filtro funcionar.
    Dim p8_motivo_indeferimento_colunasFiltro() As String = {"`id`", "`id_aneel`", "`descricao`"}


    '--> Parâmetros para montagem da pesquisa.
    Dim p6_dano_eletrico_motivo_indeferimento_colunas(,) As String = { _
        {"Código", "D"}, _
        {"Sub", "D"}, _
        {"Motivo", "D"}, _
        {"Aneel", "C"}, _
        {"Descricao", "E"}}

    '--> Coluna que serão exibidas de fato no resultado da pesquisa.
    Dim p7_dano_eletrico_motivo_indeferimento_colunasLista() As String = {"`id`", "`id_sub`", "`id_motivo_indeferimento`", _
                                                                          "`id_aneel_motivo_indeferimento`", "`descricao_motivo_indeferimento`"}

    '--> Todas as colunas da tabela, necessárias para o filtro funcionar.
    Dim p8_dano_eletrico_motivo_indeferimento_colunasFiltro() As String = {"`id`", "`id_sub`", "`id_motivo_indeferimento`", _
                                                                           "`id_aneel_motivo_indeferimento`", "`descricao_motivo_indeferimento`"}
#End Region

    ''' <summary>
    ''' Runs three separate lookups on `os` with the same WHERE on id and id_sub. The protocol is
    ''' quoted through LiteralSql, while the Integer sub number is concatenated as bare digits.
    ''' </summary>
    Public Sub New(ByVal pProtocolo As String, pSubProtocolo As Integer)
        InitializeComponent()

        protocolo = pProtocolo
        sub_protocolo = pSubProtocolo

        id_uc = classPrincipal.GetValorCampoTabela("`id_uc`", "`os`", "`id` = " & LiteralSql(protocolo) & " AND `id_sub` = " & sub_protocolo, 0, True)
        id_consumidor = classPrincipal.GetValorCampoTabela("`id_consumidor`", "`os`", "`id` = " & LiteralSql(protocolo) & " AND `id_sub` = " & sub_protocolo, 0, True)
        id_reclamante = classPrincipal.GetValorCampoTabela("`id_reclamante`", "`os`", "`id` = " & LiteralSql(protocolo) & " AND `id_sub` = " & sub_protocolo, 0, True)
    End Sub

    ''' <summary>
    ''' Wraps the result of SetStringMySql in single quotes, so the value is compared as a string
    ''' literal. For example, a value 123 passed through unchanged becomes '123'. Every WHERE on
    ''' `id` in this form is built with it except Localizar and LocalizarMotivoIndeferimento, which
    ''' concatenate numbers.
    ''' </summary>
    Private Function LiteralSql(ByVal valor As String) As String
        Return "'" & classPrincipal.SetStringMySql(valor, False) & "'"
    End Function

    ''' <summary>
    ''' When the owner is a form named frmOrdemServico, its Pesquisar method is invoked by late
    ''' binding after this form closes. Any other owner is only brought to the front.
    ''' </summary>
    Private Sub frmDanoEletricoMotivosIndeferimento_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If Not Me.Owner Is Nothing Then
            Select Case Me.Owner.Name
                Case "frmOrdemServico"
                    CallByName(Me.Owner, "Pesquisar", CallType.Method)
            End Select
        End If
        If Not Me.Owner Is Nothing Then Me.Owner.BringToFront()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Fills the read-only header of the order and then loads the saved denial reason. The LEFT
    ''' JOIN keeps an order that has no `os_conclusao` row, in which case data_conclusao and
    ''' procedente come back NULL.
    ''' </summary>
    Private Sub LocalizarOS(ByVal id_protocolo As String, ByVal id_sub As Integer)
        Dim strSQL As String = ""
        Dim rs As New Recordset

        Try

            strSQL = "SELECT `os`.`data`, "
            strSQL &= "      `os`.`id_class_comercial`, "
            strSQL &= "      `os`.`descr_class_comercial`, "
            strSQL &= "      `os`.`solicitante`, "
            strSQL &= "      `os`.`descricao_motivo`, "
            strSQL &= "      `os`.`prazo`, "
            strSQL &= "      `os`.`ti`, "
            strSQL &= "      `os`.`id_uc`, "
            strSQL &= "      `os`.`id_reclamante`, "
            strSQL &= "      `os`.`nome`, "
            strSQL &= "      `os`.`historico`, "
            strSQL &= "      `os`.`forma_contato`, "
            strSQL &= "      `oc`.`data` `data_conclusao`, "
            strSQL &= "      `oc`.`procedente` "
            strSQL &= " FROM `os` "
            strSQL &= " LEFT JOIN `os_conclusao` `oc` ON(`oc`.`id` = `os`.`id` AND `oc`.`id_sub` = `os`.`id_sub`) "
            strSQL &= "WHERE `os`.`id` = " & LiteralSql(id_protocolo) & " "
            strSQL &= "  AND `os`.`id_sub` = " & id_sub & " "

            If classMySQL.Consultar(strSQL, rs, True, True) = True Then
                With rs
                    If .State = ADODB.ObjectStateEnum.adStateOpen Then
                        If (.RecordCount > 0) Then

                            txtCodigo.Text = id_protocolo
                            txtSubCodigo.Text = id_sub
                            ' A NULL date falls back to the fixed text 01/01/1951 before
                            ' formatting, so the box is never left blank.
                            txtDataSolicitacao.Text = Format(IIf(IsDBNull(.Fields("data").Value), "01/01/1951", .Fields("data").Value), "dd/MM/yyyy HH:mm:ss")
                            txtDataConclusao.Text = Format(IIf(IsDBNull(.Fields("data_conclusao").Value), "01/01/1951", .Fields("data_conclusao").Value), "dd/MM/yyyy HH:mm:ss")
                            txtCodigoComercial.Text = IIf(IsDBNull(.Fields("id_class_comercial").Value), "", .Fields("id_class_comercial").Value) & ""
                            txtDescrCodComercial.Text = IIf(IsDBNull(.Fields("descr_class_comercial").Value), "", .Fields("descr_class_comercial").Value)
                            txtNomeSolicitante.Text = IIf(IsDBNull(.Fields("solicitante").Value), "", .Fields("solicitante").Value)
                            txtMotivo.Text = IIf(IsDBNull(.Fields("descricao_motivo").Value), "", .Fields("descricao_motivo").Value)

                            ' When the order has a UC, the box shows id_uc under the UC label;
                            ' otherwise it shows id_reclamante under the complainant label.
                            If Not IsDBNull(.Fields("id_uc").Value) Then
                                lblVar.Text = "Código UC:"
                                txtCodigoVar.Text = IIf(IsDBNull(.Fields("id_uc").Value), 0, .Fields("id_uc").Value)
                            Else
                                lblVar.Text = "Cód Recl.:"
                                txtCodigoVar.Text = IIf(IsDBNull(.Fields("id_reclamante").Value), 0, .Fields("id_reclamante").Value)
                            End If

                            txtDescricaoVar.Text = IIf(IsDBNull(.Fields("nome").Value), "", .Fields("nome").Value)
                            txtTI.Text = IIf(IsDBNull(.Fields("ti").Value), "", .Fields("ti").Value)
                            txtPrazo.Text = IIf(IsDBNull(.Fields("prazo").Value), 0, .Fields("prazo").Value)

                            txtHistorico.Text = IIf(IsDBNull(.Fields("historico").Value), "", .Fields("historico").Value)

                            ' Only procedente = 1 gives "Procedente". A 0, any other value, or
                            ' NULL from a missing conclusion row all give "Improcedente". For
                            ' example, procedente 0 becomes "Improcedente", and the block below
                            ' then enables editing.
                            txtProcedencia.Text = IIf(IIf(IsDBNull(.Fields("procedente").Value), 0, .Fields("procedente").Value) = 1, "Procedente", "Improcedente")

                            ' Called before the enable block because Localizar sets btCancelar
                            ' True when a saved row exists. For a procedent order, the block below
                            ' overrides that.
                            Me.Localizar(id_protocolo, id_sub)

                            ' A denial reason may only be recorded for an improcedent order, so a
                            ' procedent one gets save, reason search and delete all disabled. The
                            ' Else branch leaves btCancelar as Localizar set it: True only if a
                            ' saved row was found.
                            If txtProcedencia.Text <> "Improcedente" Then
                                btSalvar.Enabled = False
                                txtIdMotivoIndeferimento.Enabled = False
                                btPesquisarMotivoIndeferimentor.Enabled = False
                                btCancelar.Enabled = False
                            Else
                                btSalvar.Enabled = True
                                txtIdMotivoIndeferimento.Enabled = True
                                btPesquisarMotivoIndeferimentor.Enabled = True
                            End If
                        End If
                        .Close()
                    End If
                End With
            End If
        Catch ex As Exception
            MsgBox(ex.Message)

        Finally
            rs = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Loads the header and saved reason, then resets the flag that Localizar may have left True
    ''' when no row existed.
    ''' </summary>
    Private Sub frmDanoEletricoMotivosIndeferimento_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.LocalizarOS(protocolo, sub_protocolo)
        iblnNovoReg = False

    End Sub

    Private Sub btSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSalvar.Click
        Call Salvar()
    End Sub

    ''' <summary>
    ''' Validates the five controls with TestarCampos; a non-empty message is shown and nothing is
    ''' written. Otherwise it builds one statement that either updates or inserts the row for the
    ''' current id and id_sub.
    ''' </summary>
    Private Sub Salvar()
        Dim sSQL As String = ""
        Dim blnInclusao As Boolean = False

        Dim msgErro As String = classPrincipal.TestarCampos(New Windows.Forms.Control() {txtCodigo, _
                                                                                         txtSubCodigo, _
                                                                                         txtIdMotivoIndeferimento, _
                                                                                         txtIdAneelMotivoIndeferimento, _
                                                                                         txtDescricaoMotivoIndeferimento})
        Try

            If msgErro.Length > 0 Then
                MsgBox(msgErro, MsgBoxStyle.Exclamation, "Informação requerida.")

            Else

                ' When this check returns True an UPDATE is built, otherwise an INSERT. Both use
                ' the same column list, because MySQL accepts INSERT ... SET as well as UPDATE ...
                ' SET.
                blnInclusao = classPrincipal.VerificaRegistroTabela("id", "dano_eletrico_motivo_indeferimento", "`id`=" & LiteralSql(txtCodigo.Text) & " AND `id_sub` = " & LiteralSql(txtSubCodigo.Text))

                If blnInclusao = True Then
                    sSQL = "UPDATE "
                Else
                    sSQL = "INSERT INTO "
                End If
                sSQL &= "`dano_eletrico_motivo_indeferimento` SET "
                sSQL &= "  `id` = " & LiteralSql(txtCodigo.Text) & ""
                sSQL &= ", `id_sub` = " & LiteralSql(txtSubCodigo.Text) & ""
                sSQL &= ", `id_motivo_indeferimento` = '" & classPrincipal.SetStringMySql(txtIdMotivoIndeferimento.Text, False) & "'"
                sSQL &= ", `id_aneel_motivo_indeferimento` = '" & classPrincipal.SetStringMySql(txtIdAneelMotivoIndeferimento.Text, False) & "'"
                sSQL &= ", `descricao_motivo_indeferimento` = '" & classPrincipal.SetStringMySql(txtDescricaoMotivoIndeferimento.Text, False) & "'"

                ' Only the UPDATE gets a WHERE. For example, with a saved row the text ends in
                ' WHERE `id` = '<code>' AND `id_sub` = '<sub>', and an INSERT ends after the
                ' description column.
                If blnInclusao Then
                    sSQL &= " WHERE `id` = " & LiteralSql(txtCodigo.Text)
                    sSQL &= "   AND `id_sub` = " & LiteralSql(txtSubCodigo.Text)
                End If

                ' Runs directly on the shared ADODB connection. Any error goes to the Catch, so
                ' btCancelar below is enabled only after a successful write.
                classMySQL.dbConnection.Execute(sSQL)

                MsgBox("Motivo do indeferimento registrado com sucesso.", MsgBoxStyle.Information, classPrincipal.pstrSistema)
                ' A row now exists for the key, so deleting it becomes possible.
                btCancelar.Enabled = True
            End If
        Catch ex As Exception
            MsgBox("Ocorreu um erro ao salvar o motivo do indeferimento!" & vbNewLine & ex.Message, MsgBoxStyle.Critical, classPrincipal.pstrSistema)
        End Try

    End Sub

    ''' <summary>
    ''' Public so frmPesquisaSimples can name it as the callback. The id arrives as a Double and is
    ''' concatenated unquoted, unlike the quoted comparisons elsewhere. The flag is set True before
    ''' the query and set False only when a row is found, so it stays True when no reason is saved
    ''' yet.
    ''' </summary>
    Public Sub Localizar(ByVal id As Double, ByVal id_sub As Long)
        Dim strSQL As String = "SELECT * FROM `dano_eletrico_motivo_indeferimento` WHERE `id` = " & id & " AND `id_sub` = " & id_sub
        Dim rs As New Recordset

        iblnNovoReg = True

        Try

            If classMySQL.Consultar(strSQL, rs, True, True) = True Then
                With rs
                    If .State = ADODB.ObjectStateEnum.adStateOpen Then
                        If (.RecordCount > 0) Then
                            ' Overwrites the form's key fields with the stored row's values, and
                            ' btNovo later restores these into the text boxes.
                            protocolo = IIf(IsDBNull(.Fields("id").Value), 0, .Fields("id").Value)
                            sub_protocolo = IIf(IsDBNull(.Fields("id_sub").Value), 0, .Fields("id_sub").Value)
                            ' A NULL reason id shows as 0, while the ANEEL code and description
                            ' show as empty.
                            txtIdMotivoIndeferimento.Text = IIf(IsDBNull(.Fields("id_motivo_indeferimento").Value), 0, .Fields("id_motivo_indeferimento").Value)
                            txtIdAneelMotivoIndeferimento.Text = IIf(IsDBNull(.Fields("id_aneel_motivo_indeferimento").Value), "", .Fields("id_aneel_motivo_indeferimento").Value)
                            txtDescricaoMotivoIndeferimento.Text = IIf(IsDBNull(.Fields("descricao_motivo_indeferimento").Value), "", .Fields("descricao_motivo_indeferimento").Value)

                            iblnNovoReg = False
                            btCancelar.Enabled = True
                        End If
                        .Close()
                    End If
                End With
            End If
        Catch ex As Exception
            MsgBox("Erro ao pesquisar: " & ex.ToString, MsgBoxStyle.Exclamation, "Atenção")
        Finally
            rs = Nothing

        End Try

    End Sub

    ''' <summary>
    ''' The criterion limits the listing to the current id and id_sub, so it can show at most the
    ''' rows of this order. The return column count is set to 2, the same count as Localizar's
    ''' parameters.
    ''' </summary>
    Private Sub btPesquisar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesquisar.Click
        Dim nreg As New Apoio.UI.frmPesquisaSimples

        nreg.p1FormOrigem = Me
        nreg.p2MetodoOrigem = "Localizar"

        nreg.p3Tabela = "dano_eletrico_motivo_indeferimento"
        nreg.p4CriterioOpcional = "id = " & LiteralSql(txtCodigo.Text) & " AND id_sub = " & LiteralSql(txtSubCodigo.Text)
        nreg.p5OrdemListagem = "id"

        nreg.p6Colunas = p6_dano_eletrico_motivo_indeferimento_colunas
        nreg.p7ColunasLista = p7_dano_eletrico_motivo_indeferimento_colunasLista
        nreg.p8ColunasFiltro = p8_dano_eletrico_motivo_indeferimento_colunasFiltro

        nreg.p9RetornarResultado = True
        nreg.p11QtdeColunasRetorno = 2
        nreg.p13ParamConsultaPreenchida = True


        nreg.Show(Me)

    End Sub

    ''' <summary>
    ''' Brings the owner forward before the form is disposed and closed.
    ''' </summary>
    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click

        If Not Me.Owner Is Nothing Then Me.Owner.BringToFront()

        Me.Dispose()
        Me.Close()

    End Sub

    Private Sub btNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNovo.Click
        ' Clears every control except the protocol and sub, and marks the next save as a new record.
        classPrincipal.LimparForm(Me)
        ' Restores the key from the form fields, which Localizar may have overwritten with the
        ' stored row's id and id_sub.
        txtCodigo.Text = protocolo
        txtSubCodigo.Text = sub_protocolo
        btCancelar.Enabled = False
        iblnNovoReg = True
    End Sub

    ''' <summary>
    ''' Deletes the saved reason for the current key. The only guard is a non-empty txtCodigo.
    ''' LimparForm then empties the form, so a second click shows the warning until btNovo restores
    ''' the key.
    ''' </summary>
    Private Sub btCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancelar.Click

        Try

            If txtCodigo.Text.Length > 0 Then

                classMySQL.dbConnection.Execute("DELETE FROM `dano_eletrico_motivo_indeferimento` WHERE `id` = " & LiteralSql(txtCodigo.Text) & " AND `id_sub` = " & LiteralSql(txtSubCodigo.Text))

                MsgBox("Motivo do indeferimento excluído com sucesso!", MsgBoxStyle.Information, classPrincipal.pstrSistema)

                classPrincipal.LimparForm(Me)

                btCancelar.Enabled = False
            Else
                MsgBox("Selecione um protocolo de dano elétrico!", MsgBoxStyle.Exclamation, classPrincipal.pstrSistema)
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, classPrincipal.pstrSistema)
        End Try
    End Sub

    ''' <summary>
    ''' Handles the form's KeyPress and replaces the typed character with its upper-case form.
    ''' </summary>
    Private Sub TudoMaiusculo(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        e.KeyChar = e.KeyChar.ToString.ToUpper
    End Sub

    ''' <summary>
    ''' No criterion is set, so the whole `motivo_indeferimento` table is listed, ordered by id. The
    ''' chosen row is returned to LocalizarMotivoIndeferimento.
    ''' </summary>
    Private Sub btPesquisarMotivoIndeferimentor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesquisarMotivoIndeferimentor.Click
        Dim nreg As New Apoio.UI.frmPesquisaSimples

        nreg.p1FormOrigem = Me
        nreg.p2MetodoOrigem = "LocalizarMotivoIndeferimento"
        nreg.p3Tabela = "motivo_indeferimento"
        nreg.p4CriterioOpcional = ""
        nreg.p5OrdemListagem = "id"
        nreg.p6Colunas = p6_motivo_indeferimento_colunas
        nreg.p7ColunasLista = p7_motivo_indeferimento_colunasLista
        nreg.p8ColunasFiltro = p8_motivo_indeferimento_colunasFiltro

        nreg.p9RetornarResultado = True

        nreg.Show(Me)
    End Sub

    ''' <summary>
    ''' Fills the reason id, ANEEL code and description from `motivo_indeferimento`. Both text boxes
    ''' are cleared first, so an id with no row leaves them empty and TestarCampos then blocks
    ''' saving. For example, typing 7 with no row 7 keeps "7" in the id box but leaves the other two
    ''' blank.
    ''' </summary>
    Public Sub LocalizarMotivoIndeferimento(ByVal id As Double)
        Dim strSQL As String = "SELECT * FROM `motivo_indeferimento` WHERE `id` = " & id
        Dim rs As New Recordset

        Try
            txtIdAneelMotivoIndeferimento.Text = ""
            txtDescricaoMotivoIndeferimento.Text = ""

            If classMySQL.Consultar(strSQL, rs, False, True) = True Then

                With rs

                    If .State = ADODB.ObjectStateEnum.adStateOpen Then
                        If (.RecordCount > 0) Then

                            txtIdMotivoIndeferimento.Text = IIf(IsDBNull(.Fields("id").Value), 0, .Fields("id").Value)
                            ' A NULL ANEEL code shows as 0 here, whereas Localizar shows an empty
                            ' box for the same case.
                            txtIdAneelMotivoIndeferimento.Text = IIf(IsDBNull(.Fields("id_aneel").Value), 0, .Fields("id_aneel").Value)
                            txtDescricaoMotivoIndeferimento.Text = IIf(IsDBNull(.Fields("descricao").Value), "", .Fields("descricao").Value)
                        End If

                        .Close()
                    End If

                End With
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            rs = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Enter with text typed looks up the reason at once; the text converts implicitly to the
    ''' Double parameter. F3 opens the search list, but only when the box is not empty.
    ''' </summary>
    Private Sub txtIdMotivoIndeferimento_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtIdMotivoIndeferimento.KeyDown
        If e.KeyCode = Keys.Enter And txtIdMotivoIndeferimento.Text.Length > 0 Then
            If txtIdMotivoIndeferimento.Text.Length > 0 Then
                Call LocalizarMotivoIndeferimento(txtIdMotivoIndeferimento.Text)
            Else
                MsgBox("Informe o motivo de indeferimento antes de continuar.", MsgBoxStyle.Exclamation, "Atenção")
            End If

        ElseIf e.KeyCode = Keys.F3 Then

            If txtIdMotivoIndeferimento.Text.Length > 0 Then
                Call btPesquisarMotivoIndeferimentor.PerformClick()
            Else
                MsgBox("Informe o motivo de indeferimento antes de continuar.", MsgBoxStyle.Exclamation, "Atenção")
            End If
        End If
    End Sub

    Private Sub txtIdMotivoIndeferimento_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIdMotivoIndeferimento.KeyPress

        classPrincipal.SomenteInteger(e.KeyChar, txtIdMotivoIndeferimento, False)

    End Sub
End Class
