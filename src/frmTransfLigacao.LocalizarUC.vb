' Loads a consumer unit by id from MySQL into this transfer form, loads the new consumer, and
' keeps the delivery address in step with the unit's own address before saving. The search buttons
' pass a method name of this form as text ("LocalizarUC", "LocalizarConsumidor",
' "LocalizarEndereco"). Those strings must keep matching the public method names they point to.
' Form controls act as the shared state. txtTipo set to "C" turns on the polling-place check in
' btSalvar_Click, and chkEntrega decides whether the delivery fields are copied from the unit
' address or typed by hand. Saving requires a due day, may first open a modal polling-place
' registration, and then calls Salvar.
Imports Modulos
Imports Modulos.classPrincipal
Imports Modulos.classMySQL
Imports ADODB
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.[Shared]
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports Cadastro.UI.modPesquisaSimples
Imports Cadastro.UI.modPesquisaUnion
Imports Modulos.classTask
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Data.Common


Partial Public Class frmTransfLigacao
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Clears the whole form first, so an id with no matching row leaves the form empty instead of
    ''' showing the previous unit's data. Each column is then copied into its control, and the work
    ''' ends with the lookup of units in debt when a current consumer is present.
    ''' </summary>
    Public Sub LocalizarUC(ByVal pIdUc As Integer)
        Dim strSQL As String = ""
        Dim objRs As New ADODB.Recordset

        LimparForm(Me)

        ' numero_medidor is aliased to nro_medidor, and the field is read later under that alias.
        ' The id is an Integer, so only digits are concatenated into the WHERE clause.
        strSQL = "SELECT `registro_imovel`, `id_endereco`, `endereco`, `bairro`, `cep`, `cidade`, `distrito`, `numero`, `complemento`, `zlc`,"
        strSQL += "`numero_medidor` `nro_medidor`, "
        strSQL += "`uf`, `situacao`, `id_classe`, `id_classe_tarifaria`, `descricao_classe`, `descricao_classe_tar`, `grupo`, `id_consumidor`, `nome`, `cpf_cnpj`, `rg`, `telefone`, `fax`, `celular`, `id_endereco_entrega`, "
        strSQL += "`endereco_entrega`, `cidade_entrega`, `uf_entrega`, `bairro_entrega`, `numero_entrega`, `cep_entrega`, `distrito_entrega`, `complemento_entrega`, "
        strSQL += "`demanda_contratada`, `demanda_contratada_fp`, `demanda_contratada_ponta`, `data_contrato_demanda`, `conjunto`, `tipo_fase`, `fase_ligacao`, "
        strSQL += "`tipo_ligacao`, `id_agrupamento`, `id_uc_agrupamento`, `tensao`, `regiao`, `dia_vencimento`, `aparelho_saude`, `vip_comercial`, `qh`, `pagamento_governo`, `vip_tecnico`, "
        strSQL += "`vencimento_prox_mes`, `isento_iluminacao`, `aliquota_diferente`, `unid_id_fatwin` "
        strSQL += "FROM `uc` "
        strSQL += "WHERE `id` = " & pIdUc & " "

        If classMySQL.Consultar(strSQL, objRs, True, True) Then
            ' Nothing below runs unless at least one row came back; with no row, only the final
            ' SelectAll has any effect.
            If objRs.RecordCount > 0 Then
                txtCodUC.Text = pIdUc
                ' Calling ToString on a DBNull value gives an empty string, so nullable text
                ' columns simply show blank.
                txtUnidIdFatwin.Text = objRs.Fields.Item("unid_id_fatwin").Value.ToString()
                'endereço
                If Not IsDBNull(objRs.Fields.Item("id_endereco").Value) Then
                    ' Guarded because id_endereco can be null. The same id is also copied into
                    ' txtCodEndUC, which chkEntrega_CheckedChanged uses as the delivery code when
                    ' the unit address is reused.
                    txtcodPrincipalEnd.Text = objRs.Fields.Item("id_endereco").Value
                    txtCodEndUC.Text = txtcodPrincipalEnd.Text
                End If

                txtEndUC.Text = objRs.Fields.Item("endereco").Value.ToString()
                txtNumeroUC.Text = objRs.Fields.Item("numero").Value.ToString()
                txtComplementoUC.Text = objRs.Fields.Item("complemento").Value.ToString()
                txtcepUC.Text = objRs.Fields.Item("cep").Value.ToString()
                txtBairroUC.Text = objRs.Fields.Item("bairro").Value.ToString()
                txtDistritoUC.Text = objRs.Fields.Item("distrito").Value.ToString()
                txtMunicipioUC.Text = objRs.Fields.Item("cidade").Value.ToString()
                txtUfUc.Text = objRs.Fields.Item("uf").Value.ToString()
                txtRegImovel.Text = objRs.Fields.Item("registro_imovel").Value.ToString()

                txtMedidorUC.Text = objRs.Fields.Item("nro_medidor").Value.ToString()

                'situação do medidor
                If objRs.Fields.Item("situacao").Value.ToString() = "L" Then
                    txtSituacaoUC.Text = "Ligado"
                ElseIf objRs.Fields.Item("situacao").Value.ToString() = "D" Then
                    txtSituacaoUC.Text = "Desligado"
                ElseIf objRs.Fields.Item("situacao").Value.ToString() = "C" Then
                    txtSituacaoUC.Text = "Cortado"
                ElseIf objRs.Fields.Item("situacao").Value.ToString() = "I" Then
                    txtSituacaoUC.Text = "Inativo"
                ElseIf objRs.Fields.Item("situacao").Value.ToString() = "N" Then
                    txtSituacaoUC.Text = "Não Cortado"
                End If


                ' FindString matches by prefix, so grupo "B" selects the first item starting with
                ' "Grupo B". If nothing matches, -1 clears the selection.
                cmbGrupo.SelectedIndex = cmbGrupo.FindString("Grupo " & objRs.Fields.Item("grupo").Value)
                'classe
                If Not IsDBNull(objRs.Fields.Item("id_classe").Value) Then
                    ' Pads the class id to four digits and adds the separator so only the item for
                    ' that id matches. For example, id 7 searches for "0007 - ".
                    cmbClasse.SelectedIndex = cmbClasse.FindString(Format(objRs.Fields.Item("id_classe").Value, "0000") & " - ")
                Else
                    cmbClasse.SelectedIndex = -1
                End If

                'classe tarifaria
                If Not IsDBNull(objRs.Fields.Item("id_classe_tarifaria").Value) Then
                    ' The tariff class is displayed only for group B units. An id of 12 with
                    ' description X is shown as "00012 / X".
                    If objRs.Fields.Item("grupo").Value.ToString() = "B" Then
                        txtClasseTarifaria.Text = Format(objRs.Fields.Item("id_classe_tarifaria").Value, "00000") & " / " & objRs.Fields.Item("descricao_classe_tar").Value.ToString()
                    End If
                End If
                'consumidor
                txtCodConsAtual.Text = objRs.Fields.Item("id_consumidor").Value.ToString()
                txtNomeConsAtual.Text = objRs.Fields.Item("nome").Value.ToString()
                txtCPFConsAtual.Text = objRs.Fields.Item("cpf_cnpj").Value.ToString()
                txtRgConsAtual.Text = objRs.Fields.Item("rg").Value.ToString()
                ' Splits zlc into 3-2-6 character groups, for example "12345678901" becomes
                ' "123-45-678901". Mid returns an empty string when the start is past the end, so
                ' an empty zlc yields "--".
                txtZlc.Text = Mid(objRs.Fields.Item("zlc").Value.ToString(), 1, 3) & "-" & Mid(objRs.Fields.Item("zlc").Value.ToString(), 4, 2) & "-" & Mid(objRs.Fields.Item("zlc").Value.ToString(), 6, 6)
                txtTelefone.Text = objRs.Fields.Item("telefone").Value & ""
                txtFax.Text = objRs.Fields.Item("fax").Value & ""
                txtCelular.Text = objRs.Fields.Item("celular").Value & ""

                'endereço de entrega
                If Not IsDBNull(objRs.Fields.Item("id_endereco_entrega").Value) Then

                    If Not IsDBNull(objRs.Fields.Item("id_endereco_entrega").Value) Then
                        ' Fills both delivery code boxes the same way the unit address fills its
                        ' two code boxes above.
                        txtCodPrincipalEndEntrega.Text = objRs.Fields.Item("id_endereco_entrega").Value
                        txtCodigoEnderecoEntrega.Text = txtCodPrincipalEndEntrega.Text
                    End If

                    txtEnderecoEntrega.Text = objRs.Fields.Item("endereco_entrega").Value.ToString()
                    txtNumeroEntrega.Text = objRs.Fields.Item("numero_entrega").Value.ToString()
                    txtComplementoEntrega.Text = objRs.Fields.Item("complemento_entrega").Value.ToString()
                    txtCepEntrega.Text = objRs.Fields.Item("cep_entrega").Value.ToString()
                    txtBairroEntrega.Text = objRs.Fields.Item("bairro_entrega").Value.ToString()
                    txtDistritoEntrega.Text = objRs.Fields.Item("distrito_entrega").Value.ToString()
                    txtMunicipioEntrega.Text = objRs.Fields.Item("cidade_entrega").Value.ToString()
                    txtUFentrega.Text = objRs.Fields.Item("uf_entrega").Value.ToString()

                End If
                ' Ticks chkEntrega when the delivery address id, complement and number all equal
                ' the unit's. The condition also holds when all three pairs are empty strings.
                ' Changing Checked fires chkEntrega_CheckedChanged, which disables the delivery
                ' fields and recopies the codes, complement and number.
                If txtcodPrincipalEnd.Text = txtCodPrincipalEndEntrega.Text And txtComplementoUC.Text = txtComplementoEntrega.Text And txtNumeroUC.Text = txtNumeroEntrega.Text Then
                    chkEntrega.Checked = True
                End If

                txtDemandaContratada.Text = objRs.Fields.Item("demanda_contratada").Value.ToString()
                txtDemandaFP.Text = objRs.Fields.Item("demanda_contratada_fp").Value.ToString()
                txtDemandaPonta.Text = objRs.Fields.Item("demanda_contratada_ponta").Value.ToString()
                ' IsDate guards the picker, because a null contract date cannot be assigned to
                ' Value. An unticked picker is how the form represents "no date".
                If IsDate(objRs.Fields.Item("data_contrato_demanda").Value) Then
                    txtDataContrato.Value = objRs.Fields.Item("data_contrato_demanda").Value
                    txtDataContrato.Checked = True
                Else
                    txtDataContrato.Checked = False
                End If
                ' FindStringExact needs the whole item text to match. Any other value gives -1 and
                ' leaves the combo unselected.
                cmbConjunto.SelectedIndex = cmbConjunto.FindStringExact(objRs.Fields.Item("conjunto").Value.ToString())
                cmbTipoFase.SelectedIndex = cmbTipoFase.FindString(objRs.Fields.Item("tipo_fase").Value)
                ' When the stored phase is not in the list, the code searches for an item whose
                ' text is literally "fase_ligacao". If there is none, the result is -1 and the
                ' selection is cleared. The tension combo below follows the same pattern.
                If cmbFaseLigacao.FindStringExact(objRs.Fields.Item("fase_ligacao").Value.ToString()) = -1 Then
                    cmbFaseLigacao.SelectedIndex = cmbFaseLigacao.FindStringExact("fase_ligacao")
                Else
                    cmbFaseLigacao.SelectedIndex = cmbFaseLigacao.FindStringExact(objRs.Fields.Item("fase_ligacao").Value.ToString())
                End If
                cmbDiaVencimento.SelectedIndex = cmbDiaVencimento.FindStringExact(objRs.Fields.Item("dia_vencimento").Value.ToString())
                cmbTipoLigacao.SelectedIndex = cmbTipoLigacao.FindString(objRs.Fields.Item("tipo_ligacao").Value)
                If cmbTensao.FindStringExact(objRs.Fields.Item("tensao").Value.ToString()) = -1 Then
                    cmbTensao.SelectedIndex = cmbTensao.FindStringExact("tensao")
                Else
                    cmbTensao.SelectedIndex = cmbTensao.FindStringExact(objRs.Fields.Item("tensao").Value.ToString())
                End If
                cmbRegiao.SelectedIndex = cmbRegiao.FindString(objRs.Fields.Item("regiao").Value)

                ' A null aparelho_saude becomes 0, and only a value equal to 1 ticks the box. For
                ' example, 1 gives True, while 0 or null give False. IIf evaluates both branches
                ' before choosing.
                chkAparelhoSaude.Checked = IIf(IIf(IsDBNull(objRs.Fields.Item("aparelho_saude").Value), 0, objRs.Fields.Item("aparelho_saude").Value) = 1, True, False)
                ' These flag columns are assigned straight to Checked and rely on VB's implicit
                ' conversion to Boolean, where any nonzero number becomes True.
                chkVipComercial.Checked = objRs.Fields.Item("vip_comercial").Value
                chkQH.Checked = objRs.Fields.Item("qh").Value
                chkPagamentoGoverno.Checked = objRs.Fields.Item("pagamento_governo").Value
                chkVipTecnico.Checked = objRs.Fields.Item("vip_tecnico").Value
                chkVencimentoProxMes.Checked = objRs.Fields.Item("vencimento_prox_mes").Value
                chkAliquotaDiferente.Checked = objRs.Fields.Item("aliquota_diferente").Value

                ' The debt lookup runs only when the unit has a current consumer id.
                If txtCodConsAtual.Text.Length > 0 Then
                    LocalizarUCsComDivida()
                End If

            End If
        End If
        ' Selecting the code text lets the next typed id replace it directly.
        txtCodUC.SelectAll()
    End Sub

    ''' <summary>
    ''' Receives a chosen consumer as values, with no database read. Unlike the id overload below,
    ''' txtTipo takes whatever pTipo is passed, and btSalvar_Click tests that value for "C".
    ''' </summary>
    Public Sub LocalizarConsumidor(ByVal pId As Integer, ByVal pNome As String, _
                                   ByVal pCpfCnpj As String, ByVal pRg As String, _
                                   ByVal pMatricula As String, ByVal pEndereco As String, _
                                   ByVal pNumero As String, ByVal pCep As String, _
                                   ByVal pBairro As String, ByVal pDistrito As String, _
                                   ByVal pMunicipio As String, ByVal pUf As String, _
                                   ByVal pTipo As String)

        txtCodConsNovo.Text = pId
        txtNomeConsNovo.Text = pNome
        txtCPFConsNovo.Text = pCpfCnpj
        txtRgConsNovo.Text = pRg
        txtTipo.Text = pTipo
        txtCodConsNovo.Select()
        txtCodConsNovo.SelectAll()
    End Sub

    ''' <summary>
    ''' Clears the new-consumer fields first, so an unknown id leaves them blank. txtTipo becomes
    ''' "C" only when the consumer row is found, which enables the polling-place check on save.
    ''' </summary>
    Public Sub LocalizarConsumidor(ByVal pIdConsumidor As Integer)
        Dim strSQL As String = ""
        Dim objRs As New ADODB.Recordset

        txtCodConsNovo.Clear()
        txtNomeConsNovo.Clear()
        txtCPFConsNovo.Clear()
        txtRgConsNovo.Clear()
        txtTipo.Clear()

        strSQL = "SELECT `nome`, `cpf_cnpj`, `rg` "
        strSQL += "FROM `consumidor` "
        strSQL += "WHERE `id` = " & pIdConsumidor & " "

        If classMySQL.Consultar(strSQL, objRs, True, True) Then

            If objRs.RecordCount > 0 Then
                txtCodConsNovo.Text = pIdConsumidor
                txtNomeConsNovo.Text = objRs.Fields.Item("nome").Value.ToString()
                txtCPFConsNovo.Text = objRs.Fields.Item("cpf_cnpj").Value.ToString()
                txtRgConsNovo.Text = objRs.Fields.Item("rg").Value.ToString()
                txtTipo.Text = "C"
            End If
        End If

        txtCodConsNovo.Select()
        txtCodConsNovo.SelectAll()

    End Sub

    Private Sub txtCodUC_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodUC.KeyDown
        ' Only Enter with numeric text triggers a lookup. The text is converted implicitly to the
        ' Integer parameter.
        If e.KeyCode = Keys.Enter Then
            If IsNumeric(txtCodUC.Text) Then
                LocalizarUC(txtCodUC.Text)
            End If
        End If
    End Sub

    Private Sub txtCodUC_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodUC.KeyPress
        modPrincipal.SomenteInteger(e.KeyChar)
    End Sub

    Private Sub btPesqUC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesqUC.Click
        ' Opens the unit search and gives it this form plus the name of the method that loads the
        ' selected unit.
        PesquisarUnidadeConsumidora(Me, "LocalizarUC", "")
    End Sub

    Private Sub btLimparFormUC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btLimparFormUC.Click
        LimparForm(Me)


    End Sub

    Private Sub txtCodConsNovo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodConsNovo.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' SuppressKeyPress keeps the Enter key from reaching the text box after the lookup has
            ' run. F3 opens the same consumer search as Button2.
            If txtCodConsNovo.Text <> "" Then
                e.SuppressKeyPress = True
                LocalizarConsumidor(txtCodConsNovo.Text)
            End If
        End If
        If e.KeyCode = Keys.F3 Then
            e.SuppressKeyPress = True
            PesquisarConsumidorReclamante(Me, "LocalizarConsumidor", "consumidor", "reclamante", "", "", Nothing)
        End If
    End Sub

    Private Sub txtCodConsNovo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodConsNovo.KeyPress
        classPrincipal.SomenteInteger(e.KeyChar, sender, False)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        PesquisarConsumidorReclamante(Me, "LocalizarConsumidor", "consumidor", "reclamante", "", "", Nothing)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Clears the visible new-consumer fields only. txtTipo keeps its value, and btSalvar_Click
        ' still reads it.
        txtCodConsNovo.Text = ""
        txtNomeConsNovo.Text = ""
        txtCPFConsNovo.Text = ""
        txtRgConsNovo.Text = ""
    End Sub

    Private Sub btLimpaEnderecoEntrega_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btLimpaEnderecoEntrega.Click
        ' Blanks the delivery fields but not txtCodPrincipalEndEntrega, which LocalizarUC compares
        ' against the unit address id.
        txtCodigoEnderecoEntrega.Text = ""
        txtEnderecoEntrega.Text = ""
        txtMunicipioEntrega.Text = ""
        txtBairroEntrega.Text = ""
        txtDistritoEntrega.Text = ""
        txtUFentrega.Text = ""
        txtCepEntrega.Text = ""
        txtNumeroEntrega.Text = ""
        txtComplementoEntrega.Text = ""
    End Sub
    ''' <summary>
    ''' Callback target named in btLocalizaEnderecoEntrega_Click. It fills the delivery address fields
    ''' and txtCodPrincipalEndEntrega from logra_rua.
    ''' </summary>
    Public Sub LocalizarEndereco(ByVal pId As Integer)
        ' Reads one street row from logra_rua by id and fills the street, CEP, neighbourhood,
        ' district, city and state. The delivery number and complement are left as they are. An
        ' unknown id changes nothing.
        Dim strSQL As String = ""
        Dim objRs As New ADODB.Recordset

        strSQL = "SELECT * "
        strSQL += "FROM `logra_rua` "
        strSQL += "WHERE `id` = " & pId & " "

        If classMySQL.Consultar(strSQL, objRs, True, True) Then
            If objRs.RecordCount > 0 Then
                txtCodigoEnderecoEntrega.Text = pId
                txtCodPrincipalEndEntrega.Text = txtCodigoEnderecoEntrega.Text
                txtEnderecoEntrega.Text = objRs.Fields.Item("descricao").Value.ToString()
                txtCepEntrega.Text = objRs.Fields.Item("cep").Value.ToString()
                txtBairroEntrega.Text = objRs.Fields.Item("descricao_bairro").Value.ToString()
                txtDistritoEntrega.Text = objRs.Fields.Item("descricao_distrito").Value.ToString()
                txtMunicipioEntrega.Text = objRs.Fields.Item("descricao_municipio").Value.ToString()
                txtUFentrega.Text = objRs.Fields.Item("descricao_uf").Value.ToString()
            End If
        End If

    End Sub
    Private Sub btLocalizaEnderecoEntrega_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btLocalizaEnderecoEntrega.Click

        ' Configures the generic search form with the table, columns and callback name for street
        ' lookup. It is shown non-modal with this form as owner, so the callback arrives later.
        Dim frm As New Apoio.UI.frmPesquisaSimples

        frm.p0TituloJanelaPesquisa = "Localizar Endereço de Entrega"
        frm.p1FormOrigem = Me
        frm.p2MetodoOrigem = "LocalizarEndereco"
        frm.p3Tabela = "`logra_rua`"
        frm.p4CriterioOpcional = ""
        frm.p5OrdemListagem = ""
        frm.p6Colunas = p6_logra_rua_colunas
        frm.p7ColunasLista = p7_logra_rua_colunasLista
        frm.p8ColunasFiltro = p8_logra_rua_colunasFiltro
        frm.p9RetornarResultado = True
        frm.Show(Me)
    End Sub

    ''' <summary>
    ''' Ticking reuses the unit address, and unticking returns the delivery fields to manual entry.
    ''' </summary>
    Private Sub chkEntrega_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEntrega.CheckedChanged

        ' Every delivery control is disabled while the unit address is reused, so the copied
        ' values cannot be edited.
        txtCodPrincipalEndEntrega.Enabled = Not chkEntrega.Checked
        txtCodigoEnderecoEntrega.Enabled = Not chkEntrega.Checked
        btLocalizaEnderecoEntrega.Enabled = Not chkEntrega.Checked
        btLimpaEnderecoEntrega.Enabled = Not chkEntrega.Checked

        txtEnderecoEntrega.Enabled = Not chkEntrega.Checked
        txtBairroEntrega.Enabled = Not chkEntrega.Checked
        txtMunicipioEntrega.Enabled = Not chkEntrega.Checked
        txtDistritoEntrega.Enabled = Not chkEntrega.Checked
        txtUFentrega.Enabled = Not chkEntrega.Checked
        txtNumeroEntrega.Enabled = Not chkEntrega.Checked
        txtCepEntrega.Enabled = Not chkEntrega.Checked
        txtComplementoEntrega.Enabled = Not chkEntrega.Checked

        If chkEntrega.Checked = True Then
            ' Copies only the codes, complement and number from the unit. The street text fields
            ' keep whatever they already held.
            txtCodigoEnderecoEntrega.Text = txtCodEndUC.Text
            txtComplementoEntrega.Text = txtComplementoUC.Text
            txtNumeroEntrega.Text = txtNumeroUC.Text
            txtCodPrincipalEndEntrega.Text = txtcodPrincipalEnd.Text

        Else
            ' Unticking wipes every delivery field, including any address that LocalizarUC loaded
            ' for the unit.
            txtCodPrincipalEndEntrega.Clear()
            txtCodigoEnderecoEntrega.Clear()
            txtEnderecoEntrega.Clear()
            txtBairroEntrega.Clear()
            txtMunicipioEntrega.Clear()
            txtDistritoEntrega.Clear()
            txtUFentrega.Clear()
            txtNumeroEntrega.Clear()
            txtCepEntrega.Clear()
            txtComplementoEntrega.Clear()

        End If
    End Sub

    Private Sub txtCodigoEnderecoEntrega_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigoEnderecoEntrega.KeyDown
        ' Enter looks up the typed street id, and F3 opens the street search by clicking its
        ' button.
        If e.KeyCode = Keys.Enter Then
            If txtCodigoEnderecoEntrega.Text <> "" Then
                e.SuppressKeyPress = True
                LocalizarEndereco(txtCodigoEnderecoEntrega.Text)
            End If
        End If
        If e.KeyCode = Keys.F3 Then
            e.SuppressKeyPress = True
            Me.btLocalizaEnderecoEntrega.PerformClick()
        End If

    End Sub

    Private Sub txtCodigoEnderecoEntrega_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigoEnderecoEntrega.KeyPress
        modPrincipal.SomenteInteger(e.KeyChar)
    End Sub

    Private Sub btSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSalvar.Click
        ' A due day is mandatory. Without one, the method switches to the tab that holds the
        ' combo, focuses it and opens its list instead of saving.
        If cmbDiaVencimento.SelectedIndex = -1 Then
            MsgBox("Selecione o dia de vencimento da fatura!", MsgBoxStyle.Exclamation)
            tabunid.SelectedTab = tabInf
            cmbDiaVencimento.Select()
            cmbDiaVencimento.DroppedDown = True
        Else
            If txtTipo.Text = "C" Then

                'tratamento cooperativa é opcional desabilitar alteração da zona eleitoral
                If classPrincipal.cooperativa And classPrincipal.cooperativa_localvotacao Then


                    'se existir cadastro de eleicao_local com o consumidor
                    'se não existir cadastrar
                    Dim existe As Boolean
                    ' Non-numeric text is treated as 0, so the check is skipped. For example,
                    ' "123" gives 123 > 0 and queries eleicao_local for that consumer.
                    If IIf(IsNumeric(txtCodConsNovo.Text), txtCodConsNovo.Text, 0) > 0 Then
                        existe = VerificaRegistroTabela("`id_consumidor`", "`eleicao_local`", "`id_consumidor` = " & IIf(IsNumeric(txtCodConsNovo.Text), txtCodConsNovo.Text, 0) & " ")

                        If Not existe Then
                            ' The registration dialog is modal, so Salvar waits until it closes.
                            ' Saving then proceeds whatever the dialog did.
                            Dim frm As New Cadastro.UI.frmCadastroLocalVotacao(IIf(IsNumeric(txtCodConsNovo.Text), txtCodConsNovo.Text, 0), 0)
                            frm.ShowDialog(Me)
                        End If
                    End If
                End If
            End If
            ' Salvar is reached on every path where a due day is selected.
            Call Salvar()
        End If
    End Sub

    Private Sub txtProtocolo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtProtocolo.TextChanged
        ' Printing is enabled only while the protocol text is numeric.
        If IsNumeric(txtProtocolo.Text) Then
            btImprimir.Enabled = True
        Else
            btImprimir.Enabled = False
        End If
    End Sub
End Class
