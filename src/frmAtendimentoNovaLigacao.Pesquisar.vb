' Handles the lookups and automatic filling on a new-connection form, using MySQL queries run
' through classMySQL.Consultar into ADODB recordsets. Combo loaders fill agrupamento, conjunto,
' bank and voltage lists. A search button opens the non-modal frmPesquisaSimples, passing this
' form and the name of a public Localizar method here that takes the chosen id, fetches the row
' and fills the matching text boxes. Key handlers give the code boxes Enter-to-look-up and
' F3-to-search. The zone-book-account (ZLC) code is checked against both the uc and
' uc_nova_ligacao tables, and a free account number is suggested from the highest one in either
' table.
#Region " Imports "

Imports Modulos

#End Region

Partial Public Class frmAtendimentoNovaLigacao
    Inherits Form

#Region " Declarações "

#End Region

#Region " Endereço igual ao Consumidor "

    ''' <summary>
    ''' Checking copies every unit address field into the delivery fields. Unchecking empties the
    ''' delivery fields, so it also discards any delivery address typed or found after checking.
    ''' sender is used late-bound, so this handler works only while it is wired to a control that
    ''' has a Checked property.
    ''' </summary>
    Private Sub chkUsarEnderecoUc_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkUsarEnderecoUc.CheckedChanged
        If sender.Checked Then

            txtCodigoEnderecoEntrega.Text = txtCodigoEnderecoUc.Text
            txtLogradouroEntrega.Text = txtLogradouroUc.Text
            txtNumeroEntrega.Text = txtNumeroUc.Text
            txtComplementoEntrega.Text = txtComplementoUc.Text
            txtQuadraEntrega.Text = txtQuadraUc.Text
            txtLoteEntrega.Text = txtLoteUc.Text
            txtCepEntrega.Text = txtCepUc.Text
            txtBairroEntrega.Text = txtBairroUc.Text
            txtDistritoEntrega.Text = txtDistritoUc.Text
            txtMunicipioEntrega.Text = txtMunicipioUc.Text
            txtUfEntrega.Text = txtUfUc.Text

        Else

            txtCodigoEnderecoEntrega.Clear()
            txtLogradouroEntrega.Clear()
            txtNumeroEntrega.Clear()
            txtComplementoEntrega.Clear()
            txtQuadraEntrega.Clear()
            txtLoteEntrega.Clear()
            txtCepEntrega.Clear()
            txtBairroEntrega.Clear()
            txtDistritoEntrega.Clear()
            txtMunicipioEntrega.Clear()
            txtUfEntrega.Clear()

        End If

    End Sub

#End Region

#Region " Combos "

    ''' <summary>
    ''' Lists only the groupings flagged ligacao_nova=1, each shown as the id padded to five digits
    ''' plus the description; id 42 gives "00042 - " followed by the description.
    ''' </summary>
    Private Sub CarregaAgrupamentos()

        Dim strSQL As String = ""
        Dim rstUnidades As New ADODB.Recordset

        cbAgrupamentos.Items.Clear()

        strSQL = "SELECT `id`, `descricao` "
        strSQL &= "FROM `agrupamento` "
        strSQL &= " where ligacao_nova=1 "
        strSQL &= "ORDER BY `agrupamento` "

        If classMySQL.Consultar(strSQL, rstUnidades, True, True) Then

            While Not rstUnidades.EOF

                cbAgrupamentos.Items.Add(Format(rstUnidades.Fields("id").Value, "00000") & " - " & rstUnidades.Fields("descricao").Value.ToString)
                rstUnidades.MoveNext()

            End While

        End If

        ' This runs even when the query fails or returns no rows, and the count check keeps it
        ' from setting an index on an empty list, which would throw.
        If cbAgrupamentos.Items.Count > 0 Then
            cbAgrupamentos.SelectedIndex = 0
        End If

    End Sub

    ''' <summary>
    ''' Lists every conjunto codigo as text, with no ordering, and preselects the first one only
    ''' when the query returns rows.
    ''' </summary>
    Private Sub CarregaConjunto()

        Dim strSQL As String = ""
        Dim rstConjunto As New ADODB.Recordset

        cmbConjunto.Items.Clear()

        strSQL = "SELECT codigo "
        strSQL &= "FROM `conjunto` "


        If classMySQL.Consultar(strSQL, rstConjunto, True, True) Then
            ' Guards the SelectedIndex = 0 below, which would throw on an empty combo.
            If rstConjunto.RecordCount > 0 Then
                While Not rstConjunto.EOF
                    cmbConjunto.Items.Add(rstConjunto.Fields("codigo").Value.ToString)
                    rstConjunto.MoveNext()
                End While
                cmbConjunto.SelectedIndex = 0
            End If
        End If

    End Sub


    ''' <summary>
    ''' Fills cbBancos with consumer banks only (grupo 'C'). The label is built in SQL: the id
    ''' padded to five digits, then the trimmed name with the FEBRABAN code in brackets, e.g. "00007
    ''' - NAME (341)". The row flagged conta_padrao is preselected.
    ''' </summary>
    Private Sub CarregaComboBancos()
        Dim strSQL As String = ""
        Dim rstBanco As New ADODB.Recordset
        Dim vBanco As Integer = 0

        cbBancos.Items.Clear()

        strSQL = "SELECT CONVERT(LPAD(`id`, 5, '0') USING utf8) AS `id`, CONVERT(CONCAT(TRIM(`descricao`), ' (', `codigo_febraban`, ')') USING utf8) AS `descricao`, `conta_padrao` "
        strSQL &= "FROM `banco` "
        strSQL &= "WHERE `grupo` = 'C' "    ' somente bancos de consumidores
        strSQL &= "ORDER BY `id` "

        If classMySQL.Consultar(strSQL, rstBanco, True, True) Then
            While Not rstBanco.EOF
                cbBancos.Items.Add(rstBanco.Fields("id").Value.ToString & " - " & rstBanco.Fields("descricao").Value.ToString)
                ' AbsolutePosition is 1-based and items are added in recordset order, so
                ' subtracting one gives that row's combo index; a flag on the third row gives
                ' index 2. If several rows are flagged, the last wins; if none is flagged, vBanco
                ' stays 0 and the first bank is chosen.
                If rstBanco.Fields("conta_padrao").Value Then vBanco = rstBanco.AbsolutePosition - 1
                rstBanco.MoveNext()
            End While

            If cbBancos.Items.Count = 1 Then
                cbBancos.SelectedIndex = 0
            Else
                cbBancos.SelectedIndex = vBanco
            End If
        End If
    End Sub
    ''' <summary>
    ''' Adds the raw tensao values in ascending order and preselects only when there is exactly one
    ''' voltage; with more, the user must choose.
    ''' </summary>
    Private Sub CarregaComboTensao()

        Dim strSQL As String = ""
        Dim rstTensao As New ADODB.Recordset

        cbTensao.Items.Clear()

        strSQL = "SELECT `tensao` "
        strSQL &= "FROM `tensao` "
        strSQL &= "ORDER BY `tensao` "

        If classMySQL.Consultar(strSQL, rstTensao, True, True) Then

            While Not rstTensao.EOF
                cbTensao.Items.Add(rstTensao.Fields("tensao").Value)
                rstTensao.MoveNext()
            End While

            If cbTensao.Items.Count = 1 Then
                cbTensao.SelectedIndex = 0
            End If

        End If
    End Sub

    ''' <summary>
    ''' The tariff class is derived from the first four characters of the selected item only when
    ''' the low-voltage group B radio is checked. With another group selected, txtClasseTarifaria
    ''' keeps whatever it held.
    ''' </summary>
    Private Sub cbClasse_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbClasse.SelectedIndexChanged
        If cbClasse.SelectedIndex < 0 Then
            txtClasseTarifaria.Clear()
        ElseIf rbGrupoB.Checked Then 'se for de baixa tensão
            txtClasseTarifaria.Text = GetClasseTarifaria(Microsoft.VisualBasic.Left(cbClasse.SelectedItem.ToString, 4))
        End If

        Dim pHabilita As Boolean = True
        ' Classes whose text starts with "9" disable the CNAE label, inputs and search button. It
        ' reads Text rather than SelectedItem, so with no selection the text does not start with
        ' "9" and the CNAE controls stay enabled.
        If Microsoft.VisualBasic.Left(cbClasse.Text, 1) = "9" Then pHabilita = False
        Me.Label23.Enabled = pHabilita
        Me.txtIdCnae.Enabled = pHabilita
        Me.btPesquisarCnae.Enabled = pHabilita
        Me.txtCodigoCnae.Enabled = pHabilita
        Me.txtDescricaoCnae.Enabled = pHabilita

    End Sub

#End Region

#Region " Pesquisar Endereço "

    ''' <summary>
    ''' The one-letter code chooses which address block the search result fills: C for consumer, U
    ''' for the unit, E for delivery.
    ''' </summary>
    Private Sub btPesqEnderecoConsumidor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesqEnderecoConsumidor.Click
        PesquisarEndereco("C")
    End Sub

    Private Sub btPesqEnderecoUc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesqEnderecoUc.Click
        PesquisarEndereco("U")
    End Sub

    Private Sub btPesqEnderecoEntrega_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesqEnderecoEntrega.Click
        PesquisarEndereco("E")
    End Sub

    ''' <summary>
    ''' The search over logra_rua is shown non-modally, so this method returns before anything is
    ''' picked. The block code travels in p12ParamOpcional and matches the second parameter of
    ''' LocalizarEndereco, the callback named in p2MetodoOrigem.
    ''' </summary>
    Private Sub PesquisarEndereco(ByVal pTipo As String)

        Dim pUseFatWin As String = classPrincipal.GetConfig("bd.utilizar.fatwin", Nothing, "", "")

        Dim frmPS As New Apoio.UI.frmPesquisaSimples

        frmPS.p1FormOrigem = Me
        frmPS.p2MetodoOrigem = "LocalizarEndereco"
        frmPS.p3Tabela = "`logra_rua`"
        frmPS.p4CriterioOpcional = ""
        frmPS.p5OrdemListagem = ""
        frmPS.p6Colunas = Cadastro.UI.modPesquisaSimples.p6_logra_rua_colunas
        frmPS.p7ColunasLista = Cadastro.UI.modPesquisaSimples.p7_logra_rua_colunasLista
        frmPS.p8ColunasFiltro = Cadastro.UI.modPesquisaSimples.p8_logra_rua_colunasFiltro
        frmPS.p9RetornarResultado = True
        frmPS.p10GroupBy = ""
        frmPS.p11QtdeColunasRetorno = 0
        frmPS.p12ParamOpcional = pTipo

        frmPS.Show(Me)

    End Sub

    ''' <summary>
    ''' The target group box is cleared before querying, so an id that matches no row leaves that
    ''' block empty. A code other than C, U or E neither clears nor fills anything.
    ''' </summary>
    Public Sub LocalizarEndereco(ByVal pIdEndereco As Long, ByVal pTipo As String)

        Dim pUseFatWin As String = classPrincipal.GetConfig("bd.utilizar.fatwin", Nothing, "", "")

        Dim strSQL As String = ""
        Dim rstEndereco As New ADODB.Recordset

        Select Case pTipo
            Case "C" : LimparForm(Me.grpEndereco)
            Case "U" : LimparForm(Me.GroupBox4)
            Case "E" : LimparForm(Me.GroupBox13)
        End Select

        strSQL = "SELECT `id`, `descricao` AS `logradouro`, `cep`, `descricao_bairro` AS `bairro`, `descricao_distrito` AS `distrito`, `descricao_municipio` AS `municipio`, `descricao_uf` AS `uf`, `regiao_urbana`, `regiao_rural` "
        strSQL &= "FROM `logra_rua` "
        ' pIdEndereco is a Long concatenated into the SQL, so only a number can reach the WHERE
        ' clause.
        strSQL &= "WHERE `id` = " & pIdEndereco & " "

        If classMySQL.Consultar(strSQL, rstEndereco, True, True) Then
            If rstEndereco.RecordCount > 0 Then

                Select Case pTipo
                    Case "C"
                        txtCodigoEnderecoC.Text = rstEndereco.Fields("id").Value
                        txtLogradouroC.Text = rstEndereco.Fields("logradouro").Value.ToString
                        txtCepC.Text = rstEndereco.Fields("cep").Value.ToString
                        txtBairroC.Text = rstEndereco.Fields("bairro").Value.ToString
                        txtDistritoC.Text = rstEndereco.Fields("distrito").Value.ToString
                        txtMunicipioC.Text = rstEndereco.Fields("municipio").Value.ToString
                        txtUfC.Text = rstEndereco.Fields("uf").Value.ToString

                    Case "U"
                        txtCodigoEnderecoUc.Text = rstEndereco.Fields("id").Value
                        txtLogradouroUc.Text = rstEndereco.Fields("logradouro").Value.ToString
                        txtCepUc.Text = rstEndereco.Fields("cep").Value.ToString
                        txtBairroUc.Text = rstEndereco.Fields("bairro").Value.ToString
                        txtDistritoUc.Text = rstEndereco.Fields("distrito").Value.ToString
                        txtMunicipioUc.Text = rstEndereco.Fields("municipio").Value.ToString
                        txtUfUc.Text = rstEndereco.Fields("uf").Value.ToString

                        ' Only the unit block sets the region. Urban-only locks cbRegiao to index
                        ' 0, and rural-only locks it to index 1. When both flags are equal (both
                        ' set or both clear), the combo is unlocked and emptied so the user must
                        ' pick; for example, urbana=1 and rural=1 reach only the third test.
                        If rstEndereco.Fields("regiao_urbana").Value And Not rstEndereco.Fields("regiao_rural").Value Then
                            cbRegiao.Enabled = False
                            cbRegiao.SelectedIndex = 0
                        End If  'verifica aqui se o endereco e urbano
                        If Not rstEndereco.Fields("regiao_urbana").Value And rstEndereco.Fields("regiao_rural").Value Then
                            cbRegiao.Enabled = False
                            cbRegiao.SelectedIndex = 1
                        End If  'verifica aqui se o endereco e rural
                        If rstEndereco.Fields("regiao_urbana").Value = rstEndereco.Fields("regiao_rural").Value Then
                            cbRegiao.Enabled = True
                            cbRegiao.SelectedIndex = -1
                        End If 'verifica aqui se nao foi definida a regiao

                    Case "E"
                        txtCodigoEnderecoEntrega.Text = rstEndereco.Fields("id").Value
                        txtLogradouroEntrega.Text = rstEndereco.Fields("logradouro").Value.ToString
                        txtCepEntrega.Text = rstEndereco.Fields("cep").Value.ToString
                        txtBairroEntrega.Text = rstEndereco.Fields("bairro").Value.ToString
                        txtDistritoEntrega.Text = rstEndereco.Fields("distrito").Value.ToString
                        txtMunicipioEntrega.Text = rstEndereco.Fields("municipio").Value.ToString
                        txtUfEntrega.Text = rstEndereco.Fields("uf").Value.ToString
                End Select

            End If
        End If
    End Sub

#End Region

#Region " Pesquisar Cnae "

    Private Sub btPesquisarCnae_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesquisarCnae.Click
        ' The search is limited to CNAE rows with controle = 'Usuario'. LocalizarCnae repeats that
        ' filter, so any other id finds nothing and leaves the fields blank.
        PesquisarCnae(Me, "LocalizarCnae", "`controle` = 'Usuario'")
    End Sub

    ''' <summary>
    ''' The three CNAE boxes are cleared first, so a miss leaves them empty. A hit shows the id
    ''' padded to five digits (12 becomes "00012"). Selecting all at the end lets the next typing
    ''' replace the id.
    ''' </summary>
    Public Sub LocalizarCnae(ByVal pIdCnae As Integer)
        Dim strSQL As String = ""
        Dim rstCnae As New ADODB.Recordset

        txtIdCnae.Clear()
        txtCodigoCnae.Clear()
        txtDescricaoCnae.Clear()

        strSQL = "SELECT `codigo`, `descricao` "
        strSQL &= "FROM `cnae` "
        strSQL &= "WHERE `id` = " & pIdCnae & " "
        strSQL &= "AND `controle` = 'Usuario' "

        If classMySQL.Consultar(strSQL, rstCnae, True, True) Then
            If rstCnae.RecordCount > 0 Then
                txtIdCnae.Text = Format(pIdCnae, "00000")
                txtCodigoCnae.Text = rstCnae.Fields("codigo").Value.ToString
                txtDescricaoCnae.Text = rstCnae.Fields("descricao").Value.ToString
            End If
        End If

        txtIdCnae.SelectAll()
    End Sub

    ''' <summary>
    ''' Enter is suppressed so it is not processed further as a key press, and an empty box is
    ''' ignored. CInt relies on the text holding only digits. F3 opens the CNAE search.
    ''' </summary>
    Private Sub txtIdCnae_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtIdCnae.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            If txtIdCnae.Text = "" Then Exit Sub
            LocalizarCnae(CInt(txtIdCnae.Text))
        End If

        If e.KeyCode = Keys.F3 Then
            e.SuppressKeyPress = True
            btPesquisarCnae.PerformClick()
        End If
    End Sub

    Private Sub txtIdCnae_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIdCnae.KeyPress
        SomenteInteger(e.KeyChar, Me.txtCodigoCnae, False)
    End Sub

    ''' <summary>
    ''' The lookup runs again each time focus leaves the box, even right after an Enter lookup.
    ''' Leaving it empty clears all three CNAE fields.
    ''' </summary>
    Private Sub txtIdCnae_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIdCnae.LostFocus
        If txtIdCnae.Text = "" Then
            txtIdCnae.Clear()
            txtCodigoCnae.Clear()
            txtDescricaoCnae.Clear()
            Exit Sub
        End If
        LocalizarCnae(CInt(txtIdCnae.Text))
    End Sub

#End Region

#Region " Pesquisar Ucs para agrupamento "

    ''' <summary>
    ''' Opens the uc search non-modally with a window title. The chosen id comes back through
    ''' LocalizarUcAgrupamento.
    ''' </summary>
    Private Sub btPesquisarUcAgrupa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesquisarUcAgrupa.Click

        Dim frmPS As New Apoio.UI.frmPesquisaSimples

        frmPS.p0TituloJanelaPesquisa = "Pesquisar Unidade Consumidora"
        frmPS.p1FormOrigem = Me
        frmPS.p2MetodoOrigem = "LocalizarUcAgrupamento"
        frmPS.p3Tabela = "`uc`"
        frmPS.p4CriterioOpcional = ""
        frmPS.p5OrdemListagem = ""
        frmPS.p6Colunas = Cadastro.UI.modPesquisaSimples.p6_uc_colunas
        frmPS.p7ColunasLista = Cadastro.UI.modPesquisaSimples.p7_uc_colunasLista
        frmPS.p8ColunasFiltro = Cadastro.UI.modPesquisaSimples.p8_uc_colunasFiltro
        frmPS.p9RetornarResultado = True

        frmPS.Show(Me)
    End Sub

    ''' <summary>
    ''' The id is shown unpadded and the name in upper case. Select and SelectAll return focus to
    ''' the code box with its text highlighted, so another code can be typed at once.
    ''' </summary>
    Public Sub LocalizarUcAgrupamento(ByVal pIdUc As Integer)
        Dim strSQL As String = ""
        Dim rstUc As New ADODB.Recordset

        txtCodigoUcAgrupa.Clear()
        txtNomeUcAgrupa.Clear()

        strSQL = "SELECT `nome` "
        strSQL &= "FROM `uc` "
        strSQL &= "WHERE `id` = " & pIdUc & " "

        If classMySQL.Consultar(strSQL, rstUc, True, True) Then
            If rstUc.RecordCount > 0 Then
                txtCodigoUcAgrupa.Text = pIdUc
                txtNomeUcAgrupa.Text = UCase(rstUc.Fields("nome").Value.ToString)
            End If
        End If
        txtCodigoUcAgrupa.Select()
        txtCodigoUcAgrupa.SelectAll()
    End Sub

    Private Sub txtCodigoUcAgrupa_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigoUcAgrupa.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            ' Enter on an empty box acts like the clear button.
            If txtCodigoUcAgrupa.Text = "" Then btLimparUcAgrupa.PerformClick() : Exit Sub
            LocalizarUcAgrupamento(CInt(txtCodigoUcAgrupa.Text))
        End If

        If e.KeyCode = Keys.F3 Then
            e.SuppressKeyPress = True
            btPesquisarUcAgrupa.PerformClick()
        End If
    End Sub

    Private Sub txtCodigoUcAgrupa_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigoUcAgrupa.KeyPress
        SomenteInteger(e.KeyChar, Me.txtCodigoUcAgrupa, False)
    End Sub

    Private Sub btLimparUcAgrupa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btLimparUcAgrupa.Click
        txtCodigoUcAgrupa.Clear()
        txtNomeUcAgrupa.Clear()
        txtCodigoUcAgrupa.Select()
    End Sub

#End Region

#Region " Pesquisar UC Proxima "

    ''' <summary>
    ''' The nearby-unit search needs the unit's address code and is filtered to UCs at that same
    ''' id_endereco. Val turns the code text into a number for the filter.
    ''' </summary>
    Private Sub btPesqUCProxima_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesqUCProxima.Click
        If txtCodigoEnderecoUc.Text.Length > 0 Then
            PesquisarUCcomMedidor(Me, "LocalizarUC", "id_endereco=" & Val(txtCodigoEnderecoUc.Text), "id")
        Else
            MsgBox("É necessário infomar o endereço da nova UC antes de pesquisar.", MsgBoxStyle.Exclamation, "Atenção")
        End If
    End Sub

    ''' <summary>
    ''' Both boxes are cleared first, so an id with no row leaves them empty. A hit shows the id
    ''' padded to six digits (123 becomes "000123").
    ''' </summary>
    Public Sub LocalizarUC(ByVal id As Double)
        Dim strUc As String = "select nome from uc where id=" & id
        Dim rstUc As New ADODB.Recordset

        txtCodigoUCProxima.Text = ""
        txtNomeUCProxima.Text = ""

        If classMySQL.Consultar(strUc, rstUc, True, True) Then
            If rstUc.RecordCount > 0 Then
                txtCodigoUCProxima.Text = Format(id, "000000")
                txtNomeUCProxima.Text = rstUc.Fields("nome").Value.ToString
            End If
        End If
    End Sub

#End Region

    ''' <summary>
    ''' One GotFocus handler for many text boxes highlights the whole content so typing replaces it.
    ''' sender is late-bound, so every control wired here must support SelectAll.
    ''' </summary>
    Private Sub TextBoxSelectAll(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        txtCpfCnpj.GotFocus, txtNomeSolicitante.GotFocus, txtCodigoConsumidor.GotFocus, txtTipoSolicitante.GotFocus, _
        txtDistritoUc.GotFocus, txtBairroUc.GotFocus, txtMunicipioUc.GotFocus, txtNumeroUc.GotFocus, txtLogradouroUc.GotFocus, _
        txtTotalFaturaAberto.GotFocus, txtQtdeFaturasAberto.GotFocus, txtCepUc.GotFocus, txtComplementoUc.GotFocus, txtUfUc.GotFocus, _
        txtUfC.GotFocus, txtCepC.GotFocus, txtComplementoC.GotFocus, txtDistritoC.GotFocus, txtBairroC.GotFocus, txtMunicipioC.GotFocus, _
        txtNumeroC.GotFocus, txtLogradouroC.GotFocus, txtTotalCarga.GotFocus, txtDataNascimento.GotFocus, txtIe.GotFocus, txtRg.GotFocus, _
        txtNomeConsumidor.GotFocus, txtEmailConsumidor.GotFocus, txtNomePai.GotFocus, txtNomeMae.GotFocus, txtContaCorrente.GotFocus, _
        txtAgencia.GotFocus, txtUfEntrega.GotFocus, txtCepEntrega.GotFocus, txtComplementoEntrega.GotFocus, txtDistritoEntrega.GotFocus, _
        txtBairroEntrega.GotFocus, txtMunicipioEntrega.GotFocus, txtNumeroEntrega.GotFocus, txtLogradouroEntrega.GotFocus, txtCodigoUC.GotFocus, _
        txtCodigoCnae.GotFocus, txtIdCnae.GotFocus, txtDescricaoCnae.GotFocus, _
        txtNomeUcAgrupa.GotFocus, txtCodigoUcAgrupa.GotFocus, txtNomeUCProxima.GotFocus, txtCodigoUCProxima.GotFocus, _
        txtLoteC.GotFocus, txtQuadraC.GotFocus, txtLoteUc.GotFocus, txtQuadraUc.GotFocus, txtLoteEntrega.GotFocus, txtQuadraEntrega.GotFocus, _
        txtConta.GotFocus, txtLivro.GotFocus, txtZona.GotFocus, txtClasseTarifaria.GotFocus, txtEmissorRG.GotFocus, _
        txtNomeUC.GotFocus

        sender.SelectAll()

    End Sub

#Region " Pesquisar ZLC Proximo "

    ''' <summary>
    ''' Enter in the zone box, with zone and book both filled, suggests the next free account.
    ''' </summary>
    Private Sub txtZona_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtZona.KeyDown
        If e.KeyCode = Keys.Enter And txtZona.Text.Length > 0 And txtLivro.Text.Length > 0 Then
            LocalizarProximaZLC()
        End If
    End Sub

    ''' <summary>
    ''' Applies the integer-only key filter to whichever of the three boxes raised the event.
    ''' </summary>
    Private Sub txtZona_txtLivro_txtConta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtZona.KeyPress, txtLivro.KeyPress, txtConta.KeyPress
        SomenteInteger(e.KeyChar, sender, False)
    End Sub

    ''' <summary>
    ''' Same trigger as the zone box, so Enter in either box with both filled gives a suggestion.
    ''' </summary>
    Private Sub txtLivro_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLivro.KeyDown
        If e.KeyCode = Keys.Enter And txtZona.Text.Length > 0 And txtLivro.Text.Length > 0 Then
            LocalizarProximaZLC()
        End If
    End Sub

    ''' <summary>
    ''' With all three parts filled, Enter on the account validates the typed code instead of
    ''' suggesting a new one.
    ''' </summary>
    Private Sub txtConta_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtConta.KeyDown
        If e.KeyCode = Keys.Enter And txtConta.Text.Length > 0 And txtZona.Text.Length > 0 And txtLivro.Text.Length > 0 Then
            VerificarZLC()

        End If
    End Sub

    ''' <summary>
    ''' Pads zone to 3, book to 2 and account to 6 digits, then joins them into the zlc key. Zone 7,
    ''' book 3 and account 45 become "007", "03" and "000045", giving "00703000045". CDbl relies on
    ''' the integer-only key filter for these boxes.
    ''' </summary>
    Private Sub VerificarZLC()

        txtZona.Text = Format(CDbl(txtZona.Text), "000")
        txtLivro.Text = Format(CDbl(txtLivro.Text), "00")
        txtConta.Text = Format(CDbl(txtConta.Text), "000000")

        Dim strUC As String = ""
        Dim rstUC As New ADODB.Recordset

        strUC = "select nome "
        strUC &= "from uc "
        strUC &= "where zlc='" & txtZona.Text & txtLivro.Text & txtConta.Text & "'"
        ' Excludes the unit in txtCodigoUC so that the unit's own stored code is not reported as a
        ' clash.
        If txtCodigoUC.Text <> "" Then
            strUC &= "and id <> " & Val(txtCodigoUC.Text)
        End If

        If classMySQL.Consultar(strUC, rstUC, True, True) Then
            If rstUC.RecordCount > 0 Then
                MsgBox("A Zona-Livro-Conta informada já pertence a outra unidade em nome de: " & vbCrLf & _
                       vbCrLf & rstUC.Fields("nome").Value.ToString & vbCrLf & _
                       vbCrLf & "Será feita uma consulta da próxima identificação vaga.", MsgBoxStyle.Information, "Atenção")
                ' On a clash, txtConta is replaced with the suggested account. The second check
                ' below reads the boxes again, so it tests the new code, not the one typed.
                LocalizarProximaZLC()
            End If
            rstUC.Close()
        End If

        ' The pending new connections are checked with no id exclusion. A clash here also leads to
        ' a fresh suggestion.
        strUC = "select nome from uc_nova_ligacao where zlc='" & txtZona.Text & txtLivro.Text & txtConta.Text & "'"
        If classMySQL.Consultar(strUC, rstUC, True, True) Then
            If rstUC.RecordCount > 0 Then
                MsgBox("A Zona-Livro-Conta informada já pertence a outra unidade em nome de: " & vbCrLf & _
                       vbCrLf & rstUC.Fields("nome").Value.ToString & vbCrLf & _
                       vbCrLf & "Será feita uma consulta da próxima identificação vaga.", MsgBoxStyle.Information, "Atenção")
                LocalizarProximaZLC()
            End If
            rstUC.Close()
        End If
    End Sub

    ''' <summary>
    ''' Finds the highest six-digit account used under this zone and book in each table and adds
    ''' one. For example, 000120 in uc gives 121 and 000118 in uc_nova_ligacao gives 119. The larger
    ''' value, 121, is shown as "000121".
    ''' </summary>
    Private Sub LocalizarProximaZLC()


        If Not (txtZona.Text.Length > 0 And txtLivro.Text.Length > 0) Then
            Exit Sub
        End If
        Dim strUC As String = ""
        Dim rstUC As New ADODB.Recordset
        Dim vContaUC As Double = 0
        Dim vContaNova As Double = 0

        strUC = "SELECT MAX(RIGHT(zlc,6))+1 conta FROM uc WHERE LEFT(zlc,3)='" & Format(CDbl(txtZona.Text), "000") & "' AND MID(zlc,4,2)='" & Format(CDbl(txtLivro.Text), "00") & "'"
        txtConta.Text = ""
        If classMySQL.Consultar(strUC, rstUC, True, True) Then
            If rstUC.RecordCount > 0 Then
                ' MAX over no rows returns NULL, so a zone-book with no units leaves the count at
                ' 0.
                If Not IsDBNull(rstUC.Fields("conta").Value) Then
                    vContaUC = CDbl(rstUC.Fields("conta").Value)
                End If
            End If
            rstUC.Close()
        End If

        strUC = "SELECT MAX(RIGHT(zlc,6))+1 conta FROM uc_nova_ligacao WHERE LEFT(zlc,3)='" & Format(CDbl(txtZona.Text), "000") & "' AND MID(zlc,4,2)='" & Format(CDbl(txtLivro.Text), "00") & "'"
        txtConta.Text = ""
        If classMySQL.Consultar(strUC, rstUC, True, True) Then
            If rstUC.RecordCount > 0 Then
                If Not IsDBNull(rstUC.Fields("conta").Value) Then
                    vContaNova = CDbl(rstUC.Fields("conta").Value)
                End If
            End If
            rstUC.Close()
        End If

        ' When neither table has the zone-book, both values are 0. The else branch then turns 0
        ' into 1, giving "000001". A tie also takes the else branch, which gives the same number.
        If vContaUC > vContaNova Then
            If vContaUC = 0 Then vContaUC = 1
            txtConta.Text = Format(vContaUC, "000000")
        Else
            If vContaNova = 0 Then vContaNova = 1
            txtConta.Text = Format(vContaNova, "000000")
        End If

    End Sub

    ''' <summary>
    ''' Opens the unit search with no filter. The picked unit's zone and book are copied through
    ''' LocalizarUCProximo.
    ''' </summary>
    Private Sub btPesqZLC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesqZLC.Click
        PesquisarUCcomMedidor(Me, "LocalizarUCProximo", "", "")
    End Sub

    ''' <summary>
    ''' Takes the first three characters of the chosen unit's zlc as the zone and the next two as
    ''' the book. It then asks LocalizarProximaZLC for the next free account in that zone-book.
    ''' </summary>
    Public Sub LocalizarUCProximo(ByVal id As Double)
        Dim strUc As String = "select zlc from uc where id=" & id
        Dim rstUc As New ADODB.Recordset

        If classMySQL.Consultar(strUc, rstUc, True, True) Then
            If rstUc.RecordCount > 0 Then

                txtZona.Text = Microsoft.VisualBasic.Left(rstUc.Fields("zlc").Value, 3)
                txtLivro.Text = Microsoft.VisualBasic.Mid(rstUc.Fields("zlc").Value, 4, 2)

                LocalizarProximaZLC()
            End If
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Passes each key press and the box that raised it to SomenteInteger.
    ''' </summary>
    Private Sub txtRota_txtSequencia_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        SomenteInteger(e.KeyChar, sender, False)
    End Sub

End Class
