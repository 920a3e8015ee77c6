Imports Modulos

''' <summary>
''' Registers the delivery of documents under a protocol number. The consumer is found or entered by
''' CPF/CNPJ, the delivered document types are collected in lvwTipoDocumento, and Salvar writes the
''' consumer (when new), one delivery row and one detail row per listed document. It can then print
''' a receipt.
''' </summary>
Public Class frmAtendimentoComercialRegistroEntrega

    ''' <summary>
    ''' The order matters. Both combos are filled before cmbTipo is set, because when that index
    ''' changes, SelectedIndexChanged runs TrataCamposPessoa_Fisica_Juridica, which can only pick a
    ''' first item in a combo that already has items. Reading Me.Owner.Icon assumes the form was
    ''' shown with an owner.
    ''' </summary>
    Private Sub frmAtendimentoComercialRegistroEntrega_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = Me.Owner.Icon

        ' PerformClick reuses the reload handlers, so the first load and a manual reload fill the
        ' combos the same way.
        btnRecarregaNacionalidade.PerformClick()
        btnRecarregaTipoDocumento.PerformClick()

        cmbTipo.SelectedIndex() = 0

        IniciarAtendimento()

    End Sub

    Private Sub btnRecarregaNacionalidade_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRecarregaNacionalidade.Click
        ' Fills the nationality combo from the nacionalidade table using the id and descricao
        ' columns, ordered by id ascending. LocalizaConsumidor and Salvar later read the id and
        ' description back through GetValorComboBoxDDS and GetSelectedIndexComboBoxDDS.
        Call classPrincipal.CarregaTabelaComboBox(cmbNacionalidade, "nacionalidade", "id", "descricao", "", "id", "ASC", Nothing, True)
    End Sub

    Private Sub btnRecarregaTipoDocumento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRecarregaTipoDocumento.Click
        Call classPrincipal.CarregaTabelaComboBox(cmbTipoDocumento, "tipo_documento", "id", "descricao", "", "id", "ASC", Nothing, True)
    End Sub

    ''' <summary>
    ''' The registration form opens non-modally, owned by this form. A type created there appears in
    ''' cmbTipoDocumento only after btnRecarregaTipoDocumento is clicked.
    ''' </summary>
    Private Sub btnNovoTipoDocumento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNovoTipoDocumento.Click
        Dim objCadastro As New Cadastro.UI.frmCadastroTipoDocumento

        objCadastro.Show(Me)

    End Sub

    Private Sub cmbTipo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTipo.SelectedIndexChanged
        ' The sender is late-bound. Index 0 is treated as an individual (CPF) and index 1 as a
        ' company (CNPJ).
        Call TrataCamposPessoa_Fisica_Juridica(sender.SelectedIndex)
    End Sub

    ''' <summary>
    ''' Resets every consumer field and switches the layout between individual (index 0) and company
    ''' (index 1). Any other index leaves both flags False, so the individual-only fields are
    ''' disabled and the label still reads "CPF:".
    ''' </summary>
    Private Sub TrataCamposPessoa_Fisica_Juridica(ByVal lintIndex As Integer)
        Dim blnPJ As Boolean = (lintIndex = 1)
        Dim blnPF As Boolean = (lintIndex = 0)

        txtNome.Clear()
        txtCpf_cnpj.Clear()
        txtIE.Clear()
        txtRg.Clear()
        txtEmissorRG.Clear()
        ' A consumer id of 0 means no existing record is loaded. Salvar relies on this to decide
        ' whether to insert a new consumer first.
        txtIdConsumidor.Text = 0

        ' Both dates start at the server's date. For an individual, the birth date is then moved
        ' back 18 years, so a server year Y becomes Y−18 on the same day and month.
        dtpCadastro.Value = classPrincipal.GetDataHoraMySQL.Date
        dtpDataNascimento.Value = dtpCadastro.Value

        lblTipo.Text = IIf(blnPJ, "CNPJ:", "CPF:")
        ' The label's X position is 237 for an individual and 230 for a company.
        lblTipo.Location = New System.Drawing.Point(230 + IIf(blnPF, 7, 0), 26) 'Tipo CPF/CNPJ

        ' The CNPJ mask holds 14 digits (2+3+3+4+2) and the CPF mask holds 11 (3+3+3+2). Changing
        ' the type therefore also changes how many digits the field accepts.
        txtCpf_cnpj.Mask = IIf(blnPJ, "00,000,000/0000-00", "000,000,000-00")

        lblRegistroGeral.Enabled = blnPF
        txtRg.Enabled = blnPF

        lblRGEmissor.Enabled = blnPF
        txtEmissorRG.Enabled = blnPF

        ' State registration stays enabled for both types, and Salvar writes it in both branches.
        lblInscricaoEstadual.Enabled = True
        txtIE.Enabled = True

        lblEstadoCivil.Enabled = blnPF
        cmbEstadoCivil.Enabled = blnPF
        lblDataNascimento.Enabled = blnPF
        dtpDataNascimento.Enabled = blnPF
        lblUFNascimento.Enabled = blnPF
        txtUf_nascimento.Enabled = blnPF
        lblProfissao.Enabled = blnPF
        txtProfissao.Enabled = blnPF
        lblNacionalidade.Enabled = blnPF
        cmbNacionalidade.Enabled = blnPF
        btnRecarregaNacionalidade.Enabled = blnPF

        lblSexo.Enabled = blnPF
        cmbSexo.Enabled = blnPF

        ' For an individual, each combo that has items gets its first item selected. For a
        ' company, the selections are cleared to −1, matching the NULLs Salvar writes for those
        ' columns.
        If blnPF Then
            If cmbSexo.Items.Count > 0 Then cmbSexo.SelectedIndex = 0
            If cmbEstadoCivil.Items.Count > 0 Then cmbEstadoCivil.SelectedIndex = 0
            If cmbNacionalidade.Items.Count > 0 Then cmbNacionalidade.SelectedIndex = 0

            dtpDataNascimento.Value = DateAdd(DateInterval.Year, -18, dtpDataNascimento.Value)
        Else
            cmbSexo.SelectedIndex = -1
            cmbNacionalidade.SelectedIndex = -1
            cmbEstadoCivil.SelectedIndex = -1
        End If
    End Sub

    ''' <summary>
    ''' Fills the form from the first consumer whose cpf_cnpj equals the text exactly as given. The
    ''' text includes whatever the masked box returns, which is the same Text form Salvar stores.
    ''' The record's tipo column is not read, so the form keeps its current individual/company
    ''' choice.
    ''' </summary>
    Private Sub LocalizaConsumidor(ByVal astrCpfCnpj As String)
        Dim lintID_Nacionalidade As Integer = 0
        Dim lrstDados As ADODB.Recordset
        Dim lstrSexo As String = ""
        Dim ldteNow As Date = classPrincipal.GetDataHoraMySQL.Date

        Dim lstrSQL As String = ""

        lrstDados = New ADODB.Recordset

        lstrSQL = "SELECT * "
        lstrSQL += "  FROM " & classPrincipal.mySqlDataBase & ".consumidor "
        ' Backslashes are doubled before quotes are escaped. Reversing the order would double the
        ' backslash just added for a quote: O'x must become O\'x, not O\\'x.
        lstrSQL += " WHERE cpf_cnpj = '" & astrCpfCnpj.Replace("\", "\\").Replace("'", "\'") & "' "
        lstrSQL += " LIMIT 0, 1 "

        ' If the query fails, or returns no row, every field keeps its current value, including
        ' the consumer id.
        If classMySQL.Consultar(lstrSQL, lrstDados, True, True) Then
            With lrstDados

                ' The recordset is read and closed only when it is open.
                If .State = ADODB.ObjectStateEnum.adStateOpen Then
                    If .RecordCount > 0 Then
                        txtNome.Text = IIf(IsDBNull(.Fields("nome").Value), "", .Fields("nome").Value)
                        ' A null registration date falls back to the server's date, as the birth
                        ' date does further down.
                        dtpCadastro.Value = CDate(IIf(IsDBNull(.Fields("data_cadastro").Value), ldteNow, .Fields("data_cadastro").Value)).Date
                        ' A null sex defaults to "M". The combo is set only for an individual,
                        ' with index 0 for "M" and 1 for any other value. This assumes the items
                        ' are listed in that order.
                        lstrSexo = IIf(IsDBNull(.Fields("sexo").Value), "M", .Fields("sexo").Value)
                        If cmbTipo.SelectedIndex = 0 Then cmbSexo.SelectedIndex = IIf(lstrSexo = "M", 0, 1)
                        txtRg.Text = IIf(IsDBNull(.Fields("rg").Value), "", .Fields("rg").Value)
                        txtEmissorRG.Text = IIf(IsDBNull(.Fields("orgao_expedicao").Value), "", .Fields("orgao_expedicao").Value)
                        txtIE.Text = IIf(IsDBNull(.Fields("ie").Value), "", .Fields("ie").Value)
                        ' A null or zero nationality id clears the selection. Any other id is
                        ' mapped to its combo position by the helper.
                        lintID_Nacionalidade = IIf(IsDBNull(.Fields("id_nacionalidade").Value), 0, .Fields("id_nacionalidade").Value)
                        If lintID_Nacionalidade = 0 Then
                            cmbNacionalidade.SelectedIndex = -1
                        Else
                            cmbNacionalidade.SelectedIndex = classPrincipal.GetSelectedIndexComboBoxDDS(cmbNacionalidade, lintID_Nacionalidade)
                        End If
                        txtObservacao.Text = IIf(IsDBNull(.Fields("observacao").Value), "", .Fields("observacao").Value)
                        dtpDataNascimento.Value = CDate(IIf(IsDBNull(.Fields("data_nascimento").Value), ldteNow, .Fields("data_nascimento").Value)).Date
                        txtUf_nascimento.Text = IIf(IsDBNull(.Fields("uf_nascimento").Value), "", .Fields("uf_nascimento").Value)
                        txtProfissao.Text = IIf(IsDBNull(.Fields("profissao").Value), "", .Fields("profissao").Value)
                        ' FindStringExact returns −1 when the stored text matches no item, which
                        ' leaves marital status unselected.
                        cmbEstadoCivil.SelectedIndex = cmbEstadoCivil.FindStringExact(IIf(IsDBNull(.Fields("estado_civil").Value), "", .Fields("estado_civil").Value))
                        ' Storing the found id makes Salvar skip the consumer insert and link the
                        ' delivery to this record.
                        txtIdConsumidor.Text = IIf(IsDBNull(.Fields("id").Value), 0, .Fields("id").Value)
                    End If
                    .Close()
                End If
            End With
        End If

        lrstDados = Nothing

    End Sub

    Private Sub txtCpf_cnpj_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCpf_cnpj.KeyDown
        ' Runs the lookup only on Enter with text present. SuppressKeyPress keeps the Enter key
        ' from reaching the masked box.
        If e.KeyCode = Keys.Enter And txtCpf_cnpj.Text.Length > 0 Then
            e.SuppressKeyPress = True
            Call LocalizaConsumidor(txtCpf_cnpj.Text)
        End If
    End Sub

    ''' <summary>
    ''' Each row holds the description (combo value 1) as its text, the delivery observation as
    ''' subitem 1, and the type id (combo value 0) as subitem 2. Salvar reads subitems 0, 1 and 2 in
    ''' this layout. The same type can be added more than once.
    ''' </summary>
    Private Sub btnInsereTipoDocumento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInsereTipoDocumento.Click
        If cmbTipoDocumento.SelectedIndex >= 0 Then
            With lvwTipoDocumento
                .Items.Add(classPrincipal.GetValorComboBoxDDS(cmbTipoDocumento, 1))

                .Items(.Items.Count - 1).SubItems.Add(txtObservacaoEntrega.Text)
                .Items(.Items.Count - 1).SubItems.Add(classPrincipal.GetValorComboBoxDDS(cmbTipoDocumento, 0))
            End With
        End If
    End Sub

    Private Sub btnRetiraTipoDocumento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRetiraTipoDocumento.Click
        RetiraItemListView()
    End Sub

    ''' <summary>
    ''' Removes every checked row. The loop runs from the last index down so a removal never shifts
    ''' a row that is still to be visited. For example, with rows 1 and 2 checked out of 0–3, row 2
    ''' goes first and then row 1. A forward loop would skip the row that slid into the removed
    ''' slot.
    ''' </summary>
    Private Sub RetiraItemListView()
        Dim li As Integer

        With lvwTipoDocumento
            For li = .Items.Count - 1 To 0 Step -1
                If .Items.Item(li).Checked Then
                    .Items.Item(li).Remove()
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' The timestamp is taken once, before validation, so the consumer row and the delivery row
    ''' share the same moment. Checks run in order: required fields, then a non-empty numeric part,
    ''' then a CPF or CNPJ validity check chosen by cmbTipo. Each failure shows a message and
    ''' selects the field, and Salvar runs only when every check passed.
    ''' </summary>
    Private Sub btnSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalvar.Click
        Dim lblnResult As Boolean = True

        Dim ldtDataHoraAtendimeto As Date = classPrincipal.GetDataHoraMySQL
        Dim lstrMsgValid As String

        lstrMsgValid = classPrincipal.TestarCampos(New Control() {txtNome, txtCpf_cnpj})
        If lstrMsgValid.Length > 0 Then
            lblnResult = False

            MsgBox(lstrMsgValid, MsgBoxStyle.Exclamation, "Informação requerida")
        End If

        If lblnResult Then
            If cmbTipo.SelectedIndex = 0 Then
                ' The numeric part of the masked text is tested, so literals alone count as empty.
                If classPrincipal.GetNumericFromString(txtCpf_cnpj.Text) = "" Then
                    lblnResult = False

                    MsgBox("Por favor, digite o CPF do consumidor!", MsgBoxStyle.Exclamation, classPrincipal.strTituloMensagem)

                    txtCpf_cnpj.Select()
                    txtCpf_cnpj.SelectAll()
                Else
                    If Not classPrincipal.IsCpfValido(classPrincipal.GetNumericFromString(txtCpf_cnpj.Text)) Then
                        lblnResult = False

                        MsgBox("O CPF informado não é válido!", MsgBoxStyle.Exclamation)

                        txtCpf_cnpj.Select()
                        txtCpf_cnpj.SelectAll()
                    End If
                End If
            Else
                If classPrincipal.GetNumericFromString(txtCpf_cnpj.Text) = "" Then
                    lblnResult = False

                    MsgBox("Por favor, digite o CNPJ!", MsgBoxStyle.Exclamation)

                    txtCpf_cnpj.Select()
                    txtCpf_cnpj.SelectAll()
                Else
                    If Not classPrincipal.IsCnpjValido(classPrincipal.GetNumericFromString(txtCpf_cnpj.Text)) Then
                        lblnResult = False

                        MsgBox("O CNPJ informado não é válido!", MsgBoxStyle.Exclamation)

                        txtCpf_cnpj.Select()
                        txtCpf_cnpj.SelectAll()
                    Else
                        lblnResult = True
                    End If
                End If
            End If
        End If


        If lblnResult Then
            Call Salvar(ldtDataHoraAtendimeto)
        End If
    End Sub

    Private Sub Salvar(ByVal adteInclusao As Date)
        Dim llngIDRegistroEntrega As Long = 0
        ' Reads the current sub-number for this protocol, defaulting to 0 when none is found.
        Dim llngControleSub As Long = classPrincipal.GetValorCampoTabela("`protocolo_sub`", "`registro_entrega_documento`", "`protocolo` = " & txtProtocolo.Text, 0, True)

        Dim lstrSQL As String = ""
        Dim lstrObservacao As String = ""

        Dim lfmrAguarde As Apoio.UI.frmAguarde

        Try
            ' Only an unlinked consumer is inserted. It is committed in its own transaction, and
            ' its new id is then written back to txtIdConsumidor, so a repeated save does not
            ' insert the same consumer twice.
            If txtIdConsumidor.Text = "0" Then
                classMySQL.dbConnection.Execute("START TRANSACTION")

                lstrSQL = "INSERT INTO "
                lstrSQL += classPrincipal.mySqlDataBase & ".consumidor SET " & vbCrLf

                lstrSQL += "`nome` = '" & classPrincipal.SetStringMySql(txtNome.Text, True) & "', " & vbCrLf

                ' Stores "F" for an individual and "J" for a company.
                lstrSQL += "`tipo` = '" & IIf(cmbTipo.SelectedIndex = 0, "F", "J") & "', " & vbCrLf
                ' The CPF/CNPJ is stored as the masked box's text, the same form
                ' LocalizaConsumidor searches for.
                lstrSQL += "`cpf_cnpj` = '" & txtCpf_cnpj.Text.Replace("\", "\\").Replace("'", "\'") & "', " & vbCrLf
                ' An individual gets every personal column filled. A company gets them written as
                ' NULL, but keeps its state registration.
                If cmbTipo.SelectedIndex = 0 Then
                    lstrSQL += "`rg` = '" & txtRg.Text.Replace("\", "\\").Replace("'", "\'") & "', " & vbCrLf
                    lstrSQL += "`orgao_expedicao` = '" & classPrincipal.SetStringMySql(txtEmissorRG.Text, True) & "', " & vbCrLf
                    lstrSQL += "`ie` = '" & classPrincipal.SetStringMySql(txtIE.Text, False) & "', " & vbCrLf
                    ' Formats the birth date as yyyy-MM-dd for the MySQL date literal.
                    lstrSQL += "`data_nascimento` = '" & Format(dtpDataNascimento.Value, "yyyy-MM-dd") & "', " & vbCrLf
                    lstrSQL += "`uf_nascimento` = '" & classPrincipal.SetStringMySql(txtUf_nascimento.Text, False) & "', " & vbCrLf
                    lstrSQL += "`nome_pai` = NULL, " & vbCrLf
                    lstrSQL += "`nome_mae` = NULL, " & vbCrLf
                    lstrSQL += "`profissao` = '" & classPrincipal.SetStringMySql(txtProfissao.Text, True) & "', " & vbCrLf

                    If cmbEstadoCivil.SelectedIndex >= 0 Then
                        lstrSQL += "`estado_civil` = '" & classPrincipal.SetStringMySql(cmbEstadoCivil.SelectedItem.ToString, False) & "', " & vbCrLf
                    Else
                        lstrSQL += "`estado_civil` = NULL, " & vbCrLf
                    End If

                    If cmbNacionalidade.SelectedIndex >= 0 Then
                        lstrSQL += "`id_nacionalidade` = " & classPrincipal.GetValorComboBoxDDS(cmbNacionalidade, 0) & ", " & vbCrLf
                        lstrSQL += "`descricao_nacionalidade` = '" & _
                            classPrincipal.GetValorComboBoxDDS(cmbNacionalidade, 1).ToString.Replace("\", "\\").Replace("'", "\'") & "', " & vbCrLf
                    Else
                        lstrSQL += "`id_nacionalidade` = NULL, " & vbCrLf
                        lstrSQL += "`descricao_nacionalidade` = NULL, " & vbCrLf
                    End If

                    If cmbSexo.SelectedIndex >= 0 Then
                        ' Only the first character of the selected sex item is stored.
                        ' LocalizaConsumidor later maps "M" to index 0.
                        lstrSQL += "`sexo` = '" & Microsoft.VisualBasic.Left(cmbSexo.SelectedItem.ToString, 1) & "', " & vbCrLf
                    Else
                        lstrSQL += "`sexo` = NULL, " & vbCrLf
                    End If
                Else 'Pessoa Jurídica
                    lstrSQL += "`rg` = NULL, " & vbCrLf
                    lstrSQL += "`orgao_expedicao` = NULL, " & vbCrLf
                    lstrSQL += "`ie` = '" & classPrincipal.SetStringMySql(txtIE.Text, False) & "', " & vbCrLf
                    lstrSQL += "`data_nascimento` = NULL, " & vbCrLf
                    lstrSQL += "`uf_nascimento` = NULL, " & vbCrLf
                    lstrSQL += "`nome_pai` = NULL, " & vbCrLf
                    lstrSQL += "`nome_mae` = NULL, " & vbCrLf
                    lstrSQL += "`profissao` = NULL, " & vbCrLf
                    lstrSQL += "`estado_civil` = NULL, " & vbCrLf

                    lstrSQL += "`id_nacionalidade` = NULL, " & vbCrLf
                    lstrSQL += "`descricao_nacionalidade` = NULL, " & vbCrLf

                    lstrSQL += "`sexo` = NULL, " & vbCrLf
                End If

                lstrSQL += "`observacao` = '" & classPrincipal.SetStringMySql(txtObservacao.Text, True) & "', " & vbCrLf

                ' Bank and address columns are set explicitly to NULL. The exception is
                ' descricao_banco, which is set to an empty string.
                lstrSQL += "`id_banco` = NULL, " & vbCrLf
                lstrSQL += "`descricao_banco` = '', " & vbCrLf
                lstrSQL += "`conta_corrente` = NULL, " & vbCrLf
                lstrSQL += "`agencia` = NULL, " & vbCrLf

                lstrSQL += "`data_cadastro` = '" & Format(dtpCadastro.Value, "yyyy-MM-dd") & "', " & vbCrLf

                lstrSQL += "`id_endereco` = NULL, " & vbCrLf
                lstrSQL += "`endereco` = NULL, " & vbCrLf
                lstrSQL += "`numero` = NULL, " & vbCrLf
                lstrSQL += "`complemento` = NULL, " & vbCrLf
                lstrSQL += "`bairro` = NULL, " & vbCrLf
                lstrSQL += "`distrito` = NULL, " & vbCrLf
                lstrSQL += "`municipio` = NULL, " & vbCrLf
                lstrSQL += "`cep` = NULL, " & vbCrLf
                lstrSQL += "`uf` = NULL, " & vbCrLf

                lstrSQL += "`id_usuario` = " & classPrincipal.usuario.id & ", " & vbCrLf
                lstrSQL += "`data_hora_usuario` = '" & Format(adteInclusao, "yyyy-MM-dd HH:mm:ss") & "' "

                classMySQL.dbConnection.Execute(lstrSQL)

                classMySQL.dbConnection.Execute("COMMIT")

                ' The new id is read after COMMIT and becomes the foreign key for the delivery row
                ' below.
                txtIdConsumidor.Text = classPrincipal.GetLastInsertID("`consumidor`")
            End If

            lstrObservacao = ""

            If txtIdConsumidor.Text <> "0" Then
                classMySQL.dbConnection.Execute("START TRANSACTION")

                ' The delivery header is inserted, and then its detail rows, inside one
                ' transaction.
                lstrSQL = "INSERT INTO " & classPrincipal.mySqlDataBase & ".`registro_entrega_documento` SET " & vbCrLf
                ' The protocol is concatenated unquoted as a number. It is the 14-digit value set
                ' by IniciarAtendimento.
                lstrSQL += "`protocolo` = " & txtProtocolo.Text & ", " & vbCrLf

                ' Concatenation binds more loosely than addition, so the sum is computed first. A
                ' stored sub of 0 is written as 1, while a stored sub of 3 stays 3, since 0 is
                ' added.
                lstrSQL += "`protocolo_sub` = " & llngControleSub + IIf(llngControleSub = 0, 1, 0) & ", " & vbCrLf
                lstrSQL += "`data_inclusao` = '" & Format(adteInclusao, "yyyy-MM-dd HH:mm:ss") & "', " & vbCrLf
                lstrSQL += "`id_consumidor` = " & txtIdConsumidor.Text & ", " & vbCrLf
                lstrSQL += "`nome_consumidor` = '" & txtNome.Text.Replace("\", "\\").Replace("'", "\'") & "', " & vbCrLf
                lstrSQL += "`nome_entrega` = '" & txtNomeEntrega.Text.Replace("\", "\\").Replace("'", "\'") & "', " & vbCrLf

                lstrSQL += "`id_usuario` = " & classPrincipal.usuario.id & ", " & vbCrLf
                lstrSQL += "`nome_usuario` = '" & classPrincipal.usuario.nome.Replace("'", "\'") & "', " & vbCrLf
                lstrSQL += "`data_hora_usuario` = '" & Format(adteInclusao, "yyyy-MM-dd HH:mm:ss") & "' "

                classMySQL.dbConnection.Execute(lstrSQL)

                ' Detail rows and the COMMIT happen only when a positive header id comes back.
                llngIDRegistroEntrega = classPrincipal.GetLastInsertID("`registro_entrega_documento`")
                lstrObservacao = "Entrega efetuada por: " & txtNomeEntrega.Text

                If llngIDRegistroEntrega > 0 Then
                    Dim lintI As Integer

                    With lvwTipoDocumento

                        For lintI = 0 To .Items.Count - 1

                            lstrSQL = "INSERT INTO " & classPrincipal.mySqlDataBase & ".`registro_entrega_documento_detalhe` SET " & vbCrLf
                            lstrSQL += "`id_reg_ent_doc` = " & llngIDRegistroEntrega & ", " & vbCrLf
                            ' The type id from subitem 2 is written unquoted as a number.
                            lstrSQL += "`id_tipo_documento` = " & .Items(lintI).SubItems(2).Text.Replace("'", "\'") & ", "
                            lstrSQL += "`descricao_tipo_documento` = '" & .Items(lintI).SubItems(0).Text.Replace("\", "\\").Replace("'", "\'") & "', "
                            lstrSQL += "`observacao` = '" & .Items(lintI).SubItems(1).Text.Replace("\", "\\").Replace("'", "\'") & "' "

                            classMySQL.dbConnection.Execute(lstrSQL)

                            ' Builds the printed observation. It starts with "Entrega efetuada
                            ' por: " and the delivering person's name, followed by one line per
                            ' document with its type and note.
                            lstrObservacao += vbCrLf & "Tipo: " & .Items(lintI).SubItems(0).Text & " Obs: " & .Items(lintI).SubItems(1).Text
                        Next
                    End With

                    classMySQL.dbConnection.Execute("COMMIT")
                End If
            End If

            ' Choosing Yes shows a wait form, prints, and disables Save so the same delivery is
            ' not recorded twice. Choosing No closes the form through btnFechar.
            If MsgBox("O registro da Entrega de Protocolo foi gravado com sucesso." & vbCrLf & _
            vbCrLf & "Deseja imprimir?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, classPrincipal.strTituloMensagem) = MsgBoxResult.Yes Then

                lfmrAguarde = New Apoio.UI.frmAguarde("Aguarde! Imprimindo...")
                lfmrAguarde.Show(Me)

                Call Relatorio.UI.modImpressao.AtendimentoProtocolo(Me, _
                    txtProtocolo.Text, CLng(llngControleSub + IIf(llngControleSub = 0, 1, 0)), "Registro de Entrega", "", False, _
                    txtNome.Text, txtCpf_cnpj.Text, lstrObservacao)

                lfmrAguarde.Close()

                btnSalvar.Enabled = False
            Else
                btnFechar.PerformClick()
            End If

        Catch ex As Exception
            ' The wait form exists only if the error happened after printing started. The message
            ' is shown and ROLLBACK is then issued on the shared connection.
            If lfmrAguarde IsNot Nothing Then lfmrAguarde.Close()
            MsgBox("Ocorreu um erro ao gravar os dados do Registro de Entrega do Protocolo!" & vbCrLf & ex.Message, _
                   MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, classPrincipal.strTituloMensagem)
            classMySQL.dbConnection.Execute("ROLLBACK")
        End Try


    End Sub

    Private Sub btnFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFechar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Selects all text when any of these boxes gains focus. The sender is late-bound.
    ''' </summary>
    Private Sub TextBox_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles txtUf_nascimento.GotFocus, txtRg.GotFocus, txtNome.GotFocus, txtIE.GotFocus, _
        txtCpf_cnpj.GotFocus, txtObservacao.GotFocus, txtProfissao.GotFocus
        sender.SelectAll()
    End Sub

    ''' <summary>
    ''' The protocol is the server time to the second, as yyyyMMddHHmmss. Salvar writes it to the
    ''' database unquoted as a numeric value.
    ''' </summary>
    Private Sub IniciarAtendimento()
        Dim ldteNow As Date

        ldteNow = classPrincipal.GetDataHoraMySQL

        txtProtocolo.Text = Format(ldteNow, "yyyyMMddHHmmss")

    End Sub
End Class
