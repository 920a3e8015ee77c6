Namespace Global.Cadastro.UI

    ''' <summary>
    ''' Cadastro de consumidor ou reclamante. Com (0, 0, "", "") — menu Cadastros › Consumidor e os botões de novo
    ''' consumidor/reclamante do atendimento comercial e da transferência de ligação — inclui um novo em `consumidor`
    ''' ou `reclamante`; o atendimento comercial recebe o novo em LocalizarNovoConsumidor. Com consumidor, unidade,
    ''' classificação e protocolo (30.04 no atendimento comercial) altera os dados do titular dentro do protocolo como
    ''' as telas de atendimento fazem: "I" ao abrir e "F" ao sair em `atendimento_comercial`, a OS aberta e concluída,
    ''' o histórico, a auditoria de `consumidor` e `uc` antes e depois, e na unidade os dados do titular que ela copia.
    ''' </summary>
    Public Class frmCadastroConsumidor

        ''' <summary>
        ''' 0 means a new record, which Salvar sends to Incluir; any other value is an existing
        ''' `consumidor` row, which is read on Load and changed by Alterar.
        ''' </summary>
        Private id_consumidor As Integer = 0
        ''' <summary>
        ''' When above 0, the unit is shown on Load, checked to exist before saving and, on change,
        ''' audited and given the titular's name, document, type, RG and phones.
        ''' </summary>
        Private id_uc As Integer = 0
        Private codigo_classificacao_comercial As String = ""
        ''' <summary>
        ''' Filled in the constructor only inside a protocol; it is used in the window title, the
        ''' history text and the printed protocol.
        ''' </summary>
        Private descricao_classificacao_comercial As String = ""
        ''' <summary>
        ''' Empty means outside any protocol; EmAtendimento tests only this.
        ''' </summary>
        Private protocolo As String = ""
        ''' <summary>
        ''' Set by AbrirOS in Alterar and reused for the audits, the history, ConcluirOS and
        ''' printing.
        ''' </summary>
        Private sub_protocolo As Integer = 0
        ''' <summary>
        ''' Only Cancelar or a completed change in a protocol set this; until then FormClosing
        ''' refuses to close within a protocol.
        ''' </summary>
        Private salvo As Boolean = False

        '// colunas gravadas em `consumidor`/`reclamante`, na ordem de Valores()
        Private ReadOnly colunas() As String = {"nome", "tipo", "cpf_cnpj", "rg", "orgao_expedicao", "ie", "id_nacionalidade", "descricao_nacionalidade",
                                                "estado_civil", "profissao", "data_nascimento", "uf_nascimento", "email", "telefone", "celular", "fax",
                                                "id_endereco", "endereco", "numero", "complemento", "cep", "bairro", "distrito", "municipio", "uf", "observacao"}

        ''' <summary>
        ''' The "I" record is written here, when the form is built, not when it is shown, so it is
        ''' written even if the form is never displayed.
        ''' </summary>
        Public Sub New(ByVal pIdConsumidor As Integer, ByVal pIdUc As Integer, ByVal pCodigoClassificacao As String, ByVal pProtocolo As String)

            InitializeComponent()

            id_consumidor = pIdConsumidor
            id_uc = pIdUc
            codigo_classificacao_comercial = pCodigoClassificacao
            protocolo = pProtocolo

            If EmAtendimento() Then
                ' Convert.ToString gives "" when no classification matches, and the title then
                ' ends in " - ".
                descricao_classificacao_comercial = Convert.ToString(classPrincipal.LerValor(Me.Name, "SELECT `descricao` FROM `classificacao_comercial` WHERE `id` = ?", Nothing, codigo_classificacao_comercial))
                Me.Text = codigo_classificacao_comercial & " - " & descricao_classificacao_comercial

                'Inserir registro na tabela de controle do protocolo
                classPrincipal.InserirRegistro(protocolo, codigo_classificacao_comercial, "I")
            End If

        End Sub

        '// aberto dentro de um protocolo do atendimento comercial
        Private Function EmAtendimento() As Boolean
            ' Any non-empty protocol counts, so every attendance step depends on the caller
            ' passing "" outside one.
            Return protocolo <> ""
        End Function

        Private Sub frmCadastroConsumidor_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
            If Me.Owner IsNot Nothing Then Me.Icon = Me.Owner.Icon

            ' Nationalities are loaded before the record so that LocalizarConsumidor can select
            ' the stored one.
            classPrincipal.CarregaTabelaComboBox(cmbNacionalidade, "`nacionalidade`", "`id`", "`descricao`", "", "`id`", "ASC", Nothing, False)
            ' Index 0 is pessoa física; setting it fires cmbTipo_SelectedIndexChanged, which
            ' enables the personal fields before any record is read.
            cmbTipo.SelectedIndex = 0

            lblProtocolo.Visible = EmAtendimento()
            txtProtocolo.Visible = EmAtendimento()
            txtProtocolo.Text = protocolo
            If id_uc > 0 Then txtCodigoUc.Text = id_uc

            ' Um consumidor já cadastrado só é alterado: o tipo de cadastro fica fixo.
            If id_consumidor > 0 Then
                ' An existing record always lives in `consumidor`, so the radio buttons are locked
                ' on that choice.
                rbConsumidor.Checked = True
                rbConsumidor.Enabled = False
                rbReclamante.Enabled = False
                ' Runs last, after the combos hold their lists and the tipo default is set.
                LocalizarConsumidor(id_consumidor)
            End If
        End Sub

        Private Sub LocalizarConsumidor(ByVal pId As Integer)
            Dim strSQL As String = "SELECT * FROM `consumidor` WHERE `id` = ?"
            Dim rs As ADODB.Recordset

            Try
                rs = classMySQL.ExecutarComParametros(strSQL, pId)
                ' When the id is missing, the fields stay blank; Salvar checks again and refuses
                ' to save.
                If Not rs.EOF Then
                    txtCodigo.Text = pId
                    ' Only "J" selects jurídica (index 1); anything else, a null included since
                    ' DBNull.ToString is "", stays física.
                    cmbTipo.SelectedIndex = IIf(rs.Fields("tipo").Value.ToString = "J", 1, 0)
                    txtNome.Text = rs.Fields("nome").Value.ToString
                    txtCpfCnpj.Text = rs.Fields("cpf_cnpj").Value.ToString
                    txtRg.Text = rs.Fields("rg").Value.ToString
                    txtOrgaoExpedicao.Text = rs.Fields("orgao_expedicao").Value.ToString
                    txtIe.Text = rs.Fields("ie").Value.ToString
                    cmbNacionalidade.SelectedIndex = classPrincipal.GetSelectedIndexComboBoxDDS(cmbNacionalidade, rs.Fields("id_nacionalidade").Value)
                    ' FindStringExact gives -1 for a value not in the list, leaving nothing
                    ' selected; Valores then writes null.
                    cmbEstadoCivil.SelectedIndex = cmbEstadoCivil.FindStringExact(rs.Fields("estado_civil").Value.ToString)
                    txtProfissao.Text = rs.Fields("profissao").Value.ToString
                    ' The checkbox mirrors whether a date is stored; Value is set only when it is
                    ' not null.
                    dtpDataNascimento.Checked = Not IsDBNull(rs.Fields("data_nascimento").Value)
                    If dtpDataNascimento.Checked Then dtpDataNascimento.Value = rs.Fields("data_nascimento").Value
                    txtUfNascimento.Text = rs.Fields("uf_nascimento").Value.ToString
                    txtEmail.Text = rs.Fields("email").Value.ToString
                    txtTelefone.Text = rs.Fields("telefone").Value.ToString
                    txtCelular.Text = rs.Fields("celular").Value.ToString
                    txtFax.Text = rs.Fields("fax").Value.ToString
                    ' Kept as text; Valores writes it back as a number only when it is numeric.
                    txtCodigoEndereco.Text = rs.Fields("id_endereco").Value.ToString
                    txtEndereco.Text = rs.Fields("endereco").Value.ToString
                    txtNumero.Text = rs.Fields("numero").Value.ToString
                    txtComplemento.Text = rs.Fields("complemento").Value.ToString
                    txtCep.Text = rs.Fields("cep").Value.ToString
                    txtBairro.Text = rs.Fields("bairro").Value.ToString
                    txtDistrito.Text = rs.Fields("distrito").Value.ToString
                    txtMunicipio.Text = rs.Fields("municipio").Value.ToString
                    txtUf.Text = rs.Fields("uf").Value.ToString
                    txtObservacao.Text = rs.Fields("observacao").Value.ToString
                End If
                rs.Close()
            Catch ex As Exception
                classMySQL.TratarErro("LocalizarConsumidor", strSQL, ex, True, True)
            End Try
        End Sub

        Private Sub cmbTipo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTipo.SelectedIndexChanged
            ' Pessoa física tem CPF, RG e os dados pessoais; jurídica tem CNPJ.
            Dim pf As Boolean = (cmbTipo.SelectedIndex = 0)
            ' Only the caption changes; Salvar picks the CPF or CNPJ check from the same index.
            lblCpfCnpj.Text = IIf(pf, "CPF:", "CNPJ:")
            ' These fields are personal data for pessoa física; Valores also writes null for them
            ' on jurídica, so whatever they hold is not saved then. txtIe stays enabled for both
            ' types.
            For Each ctl As Control In New Control() {txtRg, txtOrgaoExpedicao, cmbNacionalidade, cmbEstadoCivil, txtProfissao, dtpDataNascimento, txtUfNascimento}
                ctl.Enabled = pf
            Next
        End Sub

#Region "Endereço"
        Private Sub btLocalizaEndereco_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btLocalizaEndereco.Click
            Dim p As New Apoio.UI.frmPesquisaSimples
            p.p1FormOrigem = Me
            ' Must match the Public method below, which the search calls by name with the chosen
            ' id.
            p.p2MetodoOrigem = "LocalizarEndereco"
            p.p3Tabela = "`logra_rua`"
            p.p4CriterioOpcional = ""
            p.p5OrdemListagem = "`descricao`"
            p.p6Colunas = modPesquisaSimples.p6_logra_rua_colunas
            p.p7ColunasLista = modPesquisaSimples.p7_logra_rua_colunasLista
            p.p8ColunasFiltro = modPesquisaSimples.p8_logra_rua_colunasFiltro
            p.p9RetornarResultado = True
            ' Shown without a modal loop, so the address is filled in whenever the search calls
            ' back.
            p.Show(Me)
        End Sub

        ''' <summary>
        ''' Preenche o endereço com a rua de `logra_rua` (chamado pelo nome pela pesquisa: fica Public). Sem a rua, os
        ''' campos ficam como estavam.
        ''' </summary>
        Public Sub LocalizarEndereco(ByVal id As Double)
            Dim strSQL As String = "SELECT `descricao`, `cep`, `descricao_bairro`, `descricao_distrito`, `descricao_municipio`, `descricao_uf` FROM `logra_rua` WHERE `id` = ?"
            Dim rs As ADODB.Recordset

            Try
                rs = classMySQL.ExecutarComParametros(strSQL, id)
                If Not rs.EOF Then
                    ' The Double id goes to text as is, so 125 shows as "125".
                    txtCodigoEndereco.Text = id
                    txtEndereco.Text = rs.Fields("descricao").Value.ToString
                    txtCep.Text = rs.Fields("cep").Value.ToString
                    txtBairro.Text = rs.Fields("descricao_bairro").Value.ToString
                    txtDistrito.Text = rs.Fields("descricao_distrito").Value.ToString
                    txtMunicipio.Text = rs.Fields("descricao_municipio").Value.ToString
                    txtUf.Text = rs.Fields("descricao_uf").Value.ToString
                End If
                rs.Close()
            Catch ex As Exception
                classMySQL.TratarErro("LocalizarEndereco", strSQL, ex, True, True)
            End Try
        End Sub

        Private Sub txtCodigoEndereco_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigoEndereco.KeyDown
            If e.KeyCode = Keys.Enter Then
                ' Stops Enter from also reaching the text box as a keystroke.
                e.SuppressKeyPress = True
                ' Empty or non-numeric text is ignored; otherwise the text is converted to the
                ' Double parameter.
                If IsNumeric(txtCodigoEndereco.Text) Then LocalizarEndereco(txtCodigoEndereco.Text)
            ElseIf e.KeyCode = Keys.F3 Then
                e.SuppressKeyPress = True
                ' F3 acts as the search button.
                btLocalizaEndereco.PerformClick()
            End If
        End Sub

        Private Sub txtCodigoEndereco_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigoEndereco.KeyPress
            classPrincipal.SomenteInteger(e.KeyChar, txtCodigoEndereco, False)
        End Sub
#End Region

#Region "Salvar/Cancelar"
        Private Sub btSalvar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btSalvar.Click
            Salvar()
        End Sub

        Private Sub Salvar()
            ' A non-empty message stops the save before any validation or database access.
            Dim msg As String = classPrincipal.TestarCampos(txtNome, txtCpfCnpj)
            If msg.Length > 0 Then
                MsgBox(msg, MsgBoxStyle.Exclamation, "Informação requerida")
                Exit Sub
            End If

            ' Index 0 (física) needs a valid CPF; any other index needs a valid CNPJ.
            If cmbTipo.SelectedIndex = 0 Then
                If Not classPrincipal.IsCpfValido(txtCpfCnpj.Text) Then
                    MsgBox("O CPF informado não é válido!", MsgBoxStyle.Exclamation)
                    txtCpfCnpj.Select()
                    Exit Sub
                End If
            ElseIf Not classPrincipal.IsCnpjValido(txtCpfCnpj.Text) Then
                MsgBox("O CNPJ informado não é válido!", MsgBoxStyle.Exclamation)
                txtCpfCnpj.Select()
                Exit Sub
            End If

            ' The consumer is looked up again before writing, so a row removed since the form
            ' opened is reported instead of updated.
            If id_consumidor > 0 AndAlso CInt(classPrincipal.LerValor(Me.Name, "SELECT COUNT(*) FROM `consumidor` WHERE `id` = ?", Nothing, id_consumidor)) = 0 Then
                MsgBox("O consumidor " & id_consumidor & " não foi encontrado!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            ' Same check for the unit, which Alterar would update and audit.
            If id_uc > 0 AndAlso CInt(classPrincipal.LerValor(Me.Name, "SELECT COUNT(*) FROM `uc` WHERE `id` = ?", Nothing, id_uc)) = 0 Then
                MsgBox("A unidade consumidora " & id_uc & " não foi encontrada!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            ' The choice rests only on id_consumidor, not on the protocol.
            If id_consumidor = 0 Then
                Incluir()
            Else
                Alterar()
            End If
        End Sub

        '// valores das colunas, na ordem de colunas(); os dados só de pessoa física ficam nulos na jurídica
        Private Function Valores() As Object()
            Dim pf As Boolean = (cmbTipo.SelectedIndex = 0)
            ' Must stay in the order of colunas, 26 values for 26 columns. If() with Nothing gives
            ' a typed null for fields that do not apply; CObj lets the date and the null share one
            ' result type. For jurídica with the date checked, the date is still null because pf
            ' is False.
            Return New Object() {txtNome.Text.Trim,
                                 IIf(pf, "F", "J"),
                                 IIf(pf, classPrincipal.FormatCpf(txtCpfCnpj.Text), classPrincipal.FormatCnpj(txtCpfCnpj.Text)),
                                 If(pf, txtRg.Text.Trim, Nothing),
                                 If(pf, txtOrgaoExpedicao.Text.Trim, Nothing),
                                 txtIe.Text.Trim,
                                 If(pf AndAlso cmbNacionalidade.SelectedIndex >= 0, classPrincipal.GetValorComboBoxDDS(cmbNacionalidade, 0), Nothing),
                                 If(pf AndAlso cmbNacionalidade.SelectedIndex >= 0, classPrincipal.GetValorComboBoxDDS(cmbNacionalidade, 1), Nothing),
                                 If(pf AndAlso cmbEstadoCivil.SelectedIndex >= 0, cmbEstadoCivil.Text, Nothing),
                                 If(pf, txtProfissao.Text.Trim, Nothing),
                                 If(pf AndAlso dtpDataNascimento.Checked, CObj(dtpDataNascimento.Value.Date), Nothing),
                                 If(pf, txtUfNascimento.Text.Trim, Nothing),
                                 txtEmail.Text.Trim,
                                 txtTelefone.Text.Trim,
                                 txtCelular.Text.Trim,
                                 txtFax.Text.Trim,
                                 If(IsNumeric(txtCodigoEndereco.Text), CObj(CLng(txtCodigoEndereco.Text)), Nothing),
                                 txtEndereco.Text,
                                 txtNumero.Text.Trim,
                                 txtComplemento.Text.Trim,
                                 txtCep.Text,
                                 txtBairro.Text,
                                 txtDistrito.Text,
                                 txtMunicipio.Text,
                                 txtUf.Text,
                                 txtObservacao.Text.Trim}
        End Function

        Private Sub Incluir()
            ' Both tables receive the same statement, so each needs all 26 columns plus the three
            ' audit columns.
            Dim strTabela As String = IIf(rbReclamante.Checked, "reclamante", "consumidor")
            ' colunas.Length yields 26 placeholders; with the one between CURDATE() and NOW(), the
            ' statement takes 27 parameters.
            Dim strSQL As String = "INSERT INTO `" & strTabela & "` (`" & String.Join("`, `", colunas) & "`, `data_cadastro`, `id_usuario`, `data_hora_usuario`) " &
                                   "VALUES (" & String.Join(", ", Enumerable.Repeat("?", colunas.Length)) & ", CURDATE(), ?, NOW())"
            Dim idNovo As Long

            Try
                ' The user id is appended last, matching the placeholder after CURDATE().
                classMySQL.ExecutarComParametros(strSQL, Valores().Concat(New Object() {classPrincipal.usuario.id}).ToArray)
            Catch ex As Exception
                classMySQL.TratarErro("Incluir", strSQL, ex, True, True)
                ' On failure the form stays open with what was typed, and no code is read.
                Exit Sub
            End Try
            ' The new code is read right after the insert and shown in txtCodigo.
            idNovo = classPrincipal.GetLastInsertID("`" & strTabela & "`")
            txtCodigo.Text = idNovo

            MsgBox(IIf(rbReclamante.Checked, "Reclamante", "Consumidor") & " cadastrado com o código " & idNovo & ".", MsgBoxStyle.Information)

            ' O atendimento comercial lista o novo cadastro na sua pesquisa (código e nome).
            If Me.Owner IsNot Nothing AndAlso Me.Owner.GetType.GetMethod("LocalizarNovoConsumidor") IsNot Nothing Then
                ' Found by reflection, so any owner with a public LocalizarNovoConsumidor gets the
                ' call. The argument is the code, a space and the trimmed name; for code 1520 it
                ' starts with "1520 ".
                CallByName(Me.Owner, "LocalizarNovoConsumidor", CallType.Method, idNovo & " " & txtNome.Text.Trim)
            End If

            Close()
        End Sub

        Private Sub Alterar()
            Dim strSQL As String = ""
            ' The old name and document are read before the update for the history and the printed
            ' protocol; IFNULL keeps a null from blanking the whole text, so a row without CPF
            ' gives "NAME / ".
            Dim strAnterior As String = Convert.ToString(classPrincipal.LerValor(Me.Name, "SELECT CONCAT(IFNULL(`nome`, ''), ' / ', IFNULL(`cpf_cnpj`, '')) FROM `consumidor` WHERE `id` = ?", Nothing, id_consumidor))
            Dim pf As Boolean = (cmbTipo.SelectedIndex = 0)
            Dim exibirAguarde As Apoio.UI.frmAguarde

            ' Inside a protocol, the steps before the update are fixed: "F" in the control table,
            ' AbrirOS for sub_protocolo, then the "O" audits.
            If EmAtendimento() Then
                'amarrando o protocolo ao lote
                classPrincipal.InserirRegistro(protocolo, codigo_classificacao_comercial, "F")

                'Abre a OS
                sub_protocolo = classPrincipal.AbrirOS(protocolo, id_consumidor, codigo_classificacao_comercial, txtNome.Text.Trim, "ALTERAÇÃO CADASTRAL DO CONSUMIDOR", id_uc)

                'Auditoria antes de alterar
                classPrincipal.SalvarAuditoria("consumidor", id_consumidor, "O", protocolo, sub_protocolo, codigo_classificacao_comercial)
                ' The unit is audited only when one was given, matching the uc update below.
                If id_uc > 0 Then classPrincipal.SalvarAuditoria("uc", id_uc, "O", protocolo, sub_protocolo, codigo_classificacao_comercial)
            End If

            Try
                ' Joining colunas gives "`nome` = ?, `tipo` = ?, … `observacao` = ?", so the
                ' parameters are the 26 values, the user id and then the WHERE id, 28 in all.
                strSQL = "UPDATE `consumidor` SET `" & String.Join("` = ?, `", colunas) & "` = ?, `id_usuario` = ?, `data_hora_usuario` = NOW() WHERE `id` = ?"
                classMySQL.ExecutarComParametros(strSQL, Valores().Concat(New Object() {classPrincipal.usuario.id, id_consumidor}).ToArray)

                ' A unidade guarda os dados do titular (como a transferência de ligação os grava).
                If id_uc > 0 Then
                    ' Only the titular fields kept on the unit are copied; e-mail, address and the
                    ' other personal data stay in `consumidor`.
                    strSQL = "UPDATE `uc` SET `nome` = ?, `cpf_cnpj` = ?, `tipo` = ?, `rg` = ?, `telefone` = ?, `celular` = ?, `fax` = ?, `id_usuario` = ?, `data_hora_usuario` = NOW() WHERE `id` = ?"
                    ' Same CPF/CNPJ formatting and type letter as in Valores; RG is null for
                    ' jurídica.
                    classMySQL.ExecutarComParametros(strSQL, txtNome.Text.Trim, IIf(pf, classPrincipal.FormatCpf(txtCpfCnpj.Text), classPrincipal.FormatCnpj(txtCpfCnpj.Text)), IIf(pf, "F", "J"),
                                                     If(pf, txtRg.Text.Trim, Nothing), txtTelefone.Text.Trim, txtCelular.Text.Trim, txtFax.Text.Trim, classPrincipal.usuario.id, id_uc)
                End If
            Catch ex As Exception
                classMySQL.TratarErro("Alterar", strSQL, ex, True, True)
                MsgBox("Ocorreu um erro ao realizar a alteração cadastral do consumidor " & id_consumidor & "!", MsgBoxStyle.Exclamation)
                ' The form stays open with salvo unchanged, so inside a protocol it can still be
                ' left only through Salvar or Cancelar.
                Exit Sub
            End Try

            If EmAtendimento() Then
                'Auditoria depois de alterar
                classPrincipal.SalvarAuditoria("consumidor", id_consumidor, "U", protocolo, sub_protocolo, codigo_classificacao_comercial)
                ' The "U" audits mirror the "O" ones, so each table has a before and an after row
                ' for the same sub_protocolo.
                If id_uc > 0 Then classPrincipal.SalvarAuditoria("uc", id_uc, "U", protocolo, sub_protocolo, codigo_classificacao_comercial)

                ' The text starts with "{protocol-sub}" and the code and description, then the
                ' previous data, e.g. "{P-2} 30.04-… : INCLUÍDA/CONCLUÍDA. DADOS ANTERIORES: NAME
                ' / DOC".
                classPrincipal.GravarHistoricoOs("{" & protocolo & "-" & sub_protocolo & "} " & codigo_classificacao_comercial & "-" & descricao_classificacao_comercial &
                                                 ": INCLUÍDA/CONCLUÍDA. DADOS ANTERIORES: " & strAnterior, id_uc, id_consumidor, 0, protocolo, sub_protocolo)
                classPrincipal.ConcluirOS(protocolo, "Concluída", "Aprovada", sub_protocolo)
                ' Set before Close so FormClosing lets the form close.
                salvo = True

                'Imprime protocolo de atendimento, se habilitado
                If classPrincipal.GetConfig("atendimento.ImprimeProtocolo", Nothing, "", "") = "S" Then
                    ' The wait window is shown over this form while printing runs and is closed
                    ' when printing returns.
                    exibirAguarde = New Apoio.UI.frmAguarde("Aguarde! Imprimindo protocolo de atendimento...")
                    exibirAguarde.Show(Me)
                    ' The note adds " - Unidade Consumidora: <id>" only when a unit was given.
                    Relatorio.UI.modImpressao.AtendimentoProtocolo(Me, protocolo, sub_protocolo, codigo_classificacao_comercial & " - " & descricao_classificacao_comercial, "", True,
                                                                   txtNome.Text.Trim, txtCpfCnpj.Text, "Dados anteriores: " & strAnterior & IIf(id_uc > 0, " - Unidade Consumidora: " & id_uc, "") & ".")
                    exibirAguarde.Close()
                End If
            End If

            ' Shown both inside and outside a protocol.
            MsgBox("Os dados do consumidor foram alterados com sucesso!", MsgBoxStyle.Information)
            Close()
        End Sub

        Private Sub btCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btCancelar.Click
            ' Inside a protocol, "F" is written to close the "I" from the constructor; no OS is
            ' opened.
            If EmAtendimento() Then classPrincipal.InserirRegistro(protocolo, codigo_classificacao_comercial, "F")
            ' Also set outside a protocol, where FormClosing does not check it.
            salvo = True
            Close()
        End Sub

        Private Sub frmCadastroConsumidor_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
            ' Dentro do protocolo só Salvar e Cancelar encerram o atendimento (o "F" em atendimento_comercial).
            If EmAtendimento() AndAlso Not salvo Then
                MsgBox("Clique em Salvar ou Cancelar para encerrar esse atendimento corretamente.", MsgBoxStyle.Exclamation, "Atenção")
                e.Cancel = True
            End If
        End Sub
#End Region

    End Class

End Namespace
