' Supports commercial-service actions on the consumer, UC or claimant selected in dtgResultado:
' checking whether a UC's ramal can be removed, opening an inspection form when a service order is
' still open, launching urgency and other-service forms, and looking up consumers, claimants and
' street addresses. AbrirVistoria and both menu handlers read the tipo_c cell of the selected row
' ('U', 'C' or 'R') to decide which of the consumer, UC and claimant ids they fill from the code
' text boxes. Both menu handlers check access with VerificaAcessoMenu, lock the search with
' BloquearPesquisa, show their form modally and then call FinalizarAtendimento. Address lookup
' goes through a simple search form that is given this form and the name of LocalizarEndereco.
' CPF/CNPJ entry searches consumers before claimants and passes the match to Pesquisar.
Imports Modulos
Imports Modulos.classPrincipal
Imports ADODB


Imports GemBox
Imports GemBox.Spreadsheet
Imports System.Windows.Forms

Partial Public Class frmAtendimentoComercial
    Inherits System.Windows.Forms.Form

    'PARAMETROS DO MÉTODO DE PESQUISA DE INCLUIR NOVA UC PARA DESLIGAR

    Private Function Valida_Ramal() As Boolean

        'CRITÉRIOS PARA A RETIRADA DO RAMAL , ONDE AS UCS COM SITUAÇÃO "DESLIGADO" NAO IRAO
        'IMPEDIR A RETIRADA DO RAMAL. ESTE FATO ACONTECE, DEVIDO A POSSIBILIDADE DO CLIENTE
        'MUDAR O ESTADO E IR PARA OUTRA CIDADE

        Dim possuiRamal As Boolean = True
        ' The result starts as True and only the two checks below can turn it to False.
        Dim idUc As Long = 0
        ' A blank or non-numeric UC code leaves idUc at 0, so the lookup below runs with "id=0".
        Long.TryParse(txtCodigoUc.Text.Trim(), idUc)
        Dim ramalUc As Double = CType(classPrincipal.GetValorCampoTabela("id_ramal", "uc", "id=" & idUc, 0, True), Double)
        Dim existemUcsNoRamal As Boolean
        ' A zero ramal shows the warning and fixes the result at False, but execution still goes
        ' on to the query below.
        If ramalUc = 0 Then
            MsgBox("Não existem ramal vinculado à UC selecionada.", MsgBoxStyle.Exclamation, "Atenção")
            possuiRamal = False
        End If
        'EXISTE ALGUMA UC COM ESSE MESMO RAMAL? LIGADA NO ESTADO ?
        Dim sqlUcsNoRamal As String = "select id from uc where id_ramal=" & ramalUc & " and situacao='L'"
        Dim rcUcsNoRamal As New ADODB.Recordset
        ' Only UCs in situation 'L' count, so UCs on the same ramal in any other situation (such
        ' as disconnected) never block the removal. The Boolean returned gates reading
        ' RecordCount.
        existemUcsNoRamal = classMySQL.Consultar(sqlUcsNoRamal, rcUcsNoRamal, True, True)

        If existemUcsNoRamal = True Then
            ' Example: ramal 15 shared by UCs 100 and 101, with 101 in situation 'L', gives
            ' RecordCount 1, so checking UC 100 returns False.
            If rcUcsNoRamal.RecordCount > 0 Then
                If MsgBox("Existe(m) UC(s) com situação LIGADO vinculados ao Ramal dessa UC." & vbNewLine & vbNewLine & _
                          "Não é possível fazer a retirada. Clique em Sim para visualizar as demais UCs, ou em Não para sair.", _
                          MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Atenção") = MsgBoxResult.Yes Then

                    ' The listing query is rebuilt without the situation filter, so the window
                    ' shows every UC on the ramal, whatever its situation, with column aliases as
                    ' headings.
                    sqlUcsNoRamal = "SELECT id AS" & " `Código UC`"
                    sqlUcsNoRamal = sqlUcsNoRamal & ",zlc AS" & " `ZLC`"
                    sqlUcsNoRamal = sqlUcsNoRamal & ",nome AS" & " `Nome`"
                    sqlUcsNoRamal = sqlUcsNoRamal & ",cpf_cnpj AS" & " `CPF/CNPJ`,"
                    sqlUcsNoRamal = sqlUcsNoRamal & " endereco AS" & " `Endereço`"
                    sqlUcsNoRamal = sqlUcsNoRamal & ", bairro AS" & " `Bairro`"
                    sqlUcsNoRamal = sqlUcsNoRamal & ", conjunto AS" & " `Conjunto`"
                    sqlUcsNoRamal = sqlUcsNoRamal & ", tipo_ligacao AS" & " `Tipo Ligação`"
                    sqlUcsNoRamal = sqlUcsNoRamal & ", fase_ligacao AS" & " `Fase`,"
                    sqlUcsNoRamal = sqlUcsNoRamal & " telefone AS" & " `Telefone`"
                    sqlUcsNoRamal = sqlUcsNoRamal & ", celular AS" & " `Celular`"
                    sqlUcsNoRamal = sqlUcsNoRamal & ", situacao AS" & " `Situação`"

                    sqlUcsNoRamal = sqlUcsNoRamal & " FROM uc WHERE id_ramal=" & ramalUc
                    Dim frm As New Apoio.UI.frmResultado( _
                    "Informações de UC", _
                    New String() {"Ramal"}, _
                    New String() {sqlUcsNoRamal}, _
                    800, _
                    600, _
                    FormWindowState.Normal)
                    ' Show is not modal, so the function returns while the listing window is still
                    ' open.
                    frm.Show(Me)

                End If

                ' Set whether the user answered Yes or No, so any UC in situation 'L' on the ramal
                ' always makes the result False.
                possuiRamal = False

            End If
        End If

        Return possuiRamal

    End Function

    'ABRIR FORMULÁRIO DE VISTORIA (TELA) CONFORME CRITÉRIO DE PARÂMETRO
    Private Function AbrirVistoria(ByVal p_Id_Classificacao_Comercial As String, _
                              ByVal p_Ds_Classificacao_Comercial As String) As Boolean

        ' Returns False only when the parameter is "S" and an open service order exists, and in
        ' that case the inspection form has already been shown here. Every other path returns
        ' True.
        Dim AbrirDepois As Boolean = True
        'VERIFICA PARÂMETRO
        If classPrincipal.GetConfig("atendimento." & p_Id_Classificacao_Comercial & ".AbrirVistoria", Nothing, "", "") = "S" Then

            Dim frm As frmAtendimentoVistoria
            Dim id_consumidor As Integer = 0
            Dim id_reclamante As Integer = 0
            Dim id_uc As Integer = 0

            ' Needs a selected row in dtgResultado. For "C" and "R" id_uc stays 0, so the order
            ' query below looks for orders with id_uc = 0.
            Select Case dtgResultado.SelectedRows(0).Cells("tipo_c").Value
                Case "U"
                    ' The text boxes are converted implicitly to Integer, so a non-numeric code
                    ' throws here.
                    id_consumidor = txtCodigoConsumidor.Text
                    id_uc = txtCodigoUc.Text
                Case "C"
                    id_consumidor = txtCodigoConsumidor.Text
                Case "R"
                    id_reclamante = txtCodigoConsumidor.Text
            End Select

            'VERIFICA SE EXISTE ORDEM DE SERVIÇO EM ABERTO
            Dim sqlVistoria As String = ""
            Dim rsVistoria As New ADODB.Recordset
            Dim existeVistoria As Boolean = False

            ' An order counts as open when it has neither a conclusion nor a cancellation date,
            ' and it must match both the commercial classification and the UC.
            sqlVistoria = "SELECT `id` "
            sqlVistoria &= "FROM `os` "
            sqlVistoria &= "WHERE `id_class_comercial` = '" & p_Id_Classificacao_Comercial & "' "
            sqlVistoria &= "AND `data_conclusao` IS NULL "
            sqlVistoria &= "AND `data_cancelamento` IS NULL "
            sqlVistoria &= "AND `id_uc` = " & id_uc & " "

            If classMySQL.Consultar(sqlVistoria, rsVistoria, True, True) Then
                If rsVistoria.RecordCount > 0 Then
                    existeVistoria = True
                End If
                ' The recordset is closed only when the query succeeded.
                rsVistoria.Close()
            End If

            If existeVistoria Then
                AbrirDepois = False
                ' The unit is an existing one (uc), not a new connection; a telephone call sends 1,
                ' any other call type sends 2.
                frm = New frmAtendimentoVistoria(txtProtocolo.Text, _
                                                     id_uc, _
                                                     id_consumidor, _
                                                     id_reclamante, _
                                                     Microsoft.VisualBasic.Left(txtSitucaoUc.Text, 1), _
                                                     dtgResultado.SelectedRows(0).Cells("tipo_c").Value, _
                                                     False, _
                                                     IIf((rbTipoTelefonico.Checked), 1, 2), p_Id_Classificacao_Comercial, p_Ds_Classificacao_Comercial)
                ' Shown modally, so the caller gets False only after the inspection form is
                ' closed.
                frm.ShowDialog(Me)
            Else
                AbrirDepois = True
            End If

        Else
            AbrirDepois = True
        End If
        Return AbrirDepois

    End Function

    'URGENCIA EMERGENCIA
    Private Sub mnuUrgenciaEmergencia_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuUrgenciaEmergencia20001.Click, mnuUrgenciaEmergencia20002.Click, mnuUrgenciaEmergencia20003.Click, mnuUrgenciaEmergencia20004.Click, mnuUrgenciaEmergencia20005.Click

        'VERIFICA O ACESSO AO MENU
        If VerificaAcessoMenu(Microsoft.VisualBasic.Left(sender.Text, 6),
                              IIf(IsNumeric(txtCodigoUc.Text), True, False),
                              IIf(IsNumeric(txtCodigoUc.Text), txtCodigoUc.Text, 0),
                              IIf(IsNumeric(txtCodigoConsumidor.Text), txtCodigoConsumidor.Text, 0)) Then
        Else
            ' The empty Then branch means the handler goes on only when access is granted. The
            ' second argument tells whether the UC code is numeric, and non-numeric codes are
            ' passed as 0.
            Exit Sub
        End If

        'bloqueia a pesquisa juntamente com a seleção da tabela (consumidor-UC)
        BloquearPesquisa(True, False, True, True)

        ' The ids are chosen from tipo_c the same way AbrirVistoria does it, and a selected row is
        ' required.
        Dim frm As frmReclamacao
        Dim id_consumidor As Integer = 0
        Dim id_reclamante As Integer = 0
        Dim id_uc As Integer = 0

        Select Case dtgResultado.SelectedRows(0).Cells("tipo_c").Value
            Case "U"
                id_consumidor = txtCodigoConsumidor.Text
                id_uc = txtCodigoUc.Text
            Case "C"
                id_consumidor = txtCodigoConsumidor.Text
            Case "R"
                id_reclamante = txtCodigoConsumidor.Text
        End Select

        ' The first six characters of the clicked menu caption are the service code. The first
        ' character of the installation type is passed as well.
        frm = New frmReclamacao(txtProtocolo.Text, Microsoft.VisualBasic.Left(sender.Text, 6), id_consumidor, _
                                id_uc, id_reclamante, dtgResultado.SelectedRows(0).Cells("tipo_c").Value, Microsoft.VisualBasic.Left(txtTipoInstalacao.Text, 1))
        ' The title joins the six-character code with the caption from its tenth character on.
        frm.Text = Microsoft.VisualBasic.Left(sender.Text, 6) & " Urgência/Emergência: " & Mid(sender.Text, 10)
        frm.ShowDialog(Me)

        ' Runs after the modal form closes, whatever was done in it.
        FinalizarAtendimento()

    End Sub

    Private Sub tsbConsultaSolicitacaoServico_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbConsultaSolicitacaoServico.Click
        ' Opens only when a row is selected, and it passes the consumer code text as it stands.
        If dtgResultado.SelectedRows.Count > 0 Then
            Dim frm As New frmConsultaSolicitacaoServicos(txtCodigoConsumidor.Text, True) 'APENAS PESQUISAS, NÃO PERMITE ALTERAR UMA SOLICITACAO EM ESTADO FECHADO
            frm.ShowDialog(Me)
        End If
    End Sub

    Private Sub btNovoReclamante_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btNovoReclamante.Click
        ' Clearing the grid and the consumer tab first keeps data from the previous selection out
        ' of the new record.
        dtgResultado.DataSource = Nothing
        classPrincipal.LimparForm(TabPageConsumidor)

        'HABILITA OS CAMPOS PARA RECEBER OS DADOS DO NOVO CLIENTE 
        Call BloquearCampos(False, True)

        ' Registration starts with zero ids and empty strings.
        Dim frm As New Cadastro.UI.frmCadastroConsumidor(0, 0, "", "")
        frm.ShowDialog(Me)

    End Sub

    Public Sub LocalizarNovoConsumidor(ByVal pCriterioBusca As String)

        ' txtCriterios is filled with code and name for display only, because the search itself
        ' uses pCriterioBusca.
        txtCriterios.Text = txtCodigoConsumidor.Text & " " & txtNomeConsumidor.Text
        Call Pesquisar(pCriterioBusca, dtgResultado)

    End Sub

    Private Sub btLocalizaEndereco_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btLocalizaEndereco.Click

        Dim fw_bd_used As String = classPrincipal.GetConfig("bd.utilizar.fatwin", Nothing, "", "")
        Dim p As Apoio.UI.frmPesquisaSimples = New Apoio.UI.frmPesquisaSimples
        p.p1FormOrigem = Me
        ' The method is given as a string, so it must match the name of the public
        ' LocalizarEndereco below.
        p.p2MetodoOrigem = "LocalizarEndereco"
        p.p3Tabela = "`logra_rua`"
        p.p4CriterioOpcional = ""
        p.p5OrdemListagem = ""
        ' Column sets for the street table come from modPesquisaSimples.
        p.p6Colunas = Cadastro.UI.modPesquisaSimples.p6_logra_rua_colunas
        p.p7ColunasLista = Cadastro.UI.modPesquisaSimples.p7_logra_rua_colunasLista
        p.p8ColunasFiltro = Cadastro.UI.modPesquisaSimples.p8_logra_rua_colunasFiltro
        p.p9RetornarResultado = True
        p.Show(Me)


    End Sub
    Public Sub LocalizarEndereco(ByVal id As Double)

        Dim fw_bd_used As String = classPrincipal.GetConfig("bd.utilizar.fatwin", Nothing, "", "")

        Dim rs As New ADODB.Recordset
        Dim sql As String
        ' Fills the address fields only when the street id exists. Otherwise the fields keep their
        ' previous values.
        sql = "select * from logra_rua where id=  " & id
        classMySQL.Consultar(sql, rs, True, True)
        If rs.RecordCount > 0 Then
            txtCodigoEnderecoC.Text = id
            ' Each DBNull column becomes an empty string.
            txtEnderecoC.Text = IIf(IsDBNull(rs.Fields("descricao").Value), "", rs.Fields("descricao").Value)
            txtMunicipioC.Text = IIf(IsDBNull(rs.Fields("descricao_municipio").Value), "", rs.Fields("descricao_municipio").Value)
            txtBairroC.Text = IIf(IsDBNull(rs.Fields("descricao_bairro").Value), "", rs.Fields("descricao_bairro").Value)
            txtUfC.Text = IIf(IsDBNull(rs.Fields("descricao_uf").Value), "", rs.Fields("descricao_uf").Value)
            txtCepC.Text = IIf(IsDBNull(rs.Fields("cep").Value), "", rs.Fields("cep").Value)
            txtDistritoC.Text = IIf(IsDBNull(rs.Fields("descricao_distrito").Value), "", rs.Fields("descricao_distrito").Value)

        End If

    End Sub
    Private Sub txtCodigoEndreco_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigoEnderecoC.KeyDown
        If e.KeyCode = Keys.Enter Then

            ' Suppressing the key stops the Enter keystroke from reaching the text box.
            e.SuppressKeyPress = True

            If txtCodigoEnderecoC.Text <> "" Then
                ' The text is converted implicitly to the Double parameter.
                LocalizarEndereco(txtCodigoEnderecoC.Text)
            End If
        End If

        If e.KeyCode = Keys.F3 Then

            e.SuppressKeyPress = True

            ' F3 opens the same street search as the button.
            btLocalizaEndereco.PerformClick()

        End If

    End Sub
    Private Sub txtCodigoEndreco_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigoEnderecoC.KeyPress
        ' Keystrokes pass through SomenteInteger before reaching the field.
        SomenteInteger(e.KeyChar, txtCodigoEnderecoC, False)
    End Sub
    Private Sub btLimparFormEndereco_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btLimparFormEndereco.Click
        ' Clears the same seven fields that LocalizarEndereco fills.
        txtCodigoEnderecoC.Text = ""
        txtEnderecoC.Text = ""
        txtMunicipioC.Text = ""
        txtDistritoC.Text = ""
        txtBairroC.Text = ""
        txtUfC.Text = ""
        txtCepC.Text = ""
    End Sub

    Private Sub txtCpfCnpjConsumidor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCpfCnpjConsumidor.KeyDown

        If e.KeyCode = Keys.Enter Then

            e.SuppressKeyPress = True

            ' Dots, slashes, hyphens and spaces are removed, so "123.456.789-09" becomes 11 digits
            ' and takes the CPF branch.
            Dim cpf_cnpj As String = RetirarCaracter(txtCpfCnpjConsumidor.Text, "./- ")
            Dim valido As Boolean = False

            Select Case (cpf_cnpj.Length)

                Case 11 'CPF
                    ' The validators receive the original text with its punctuation, while only
                    ' the length test uses the stripped value.
                    If IsCpfValido(txtCpfCnpjConsumidor.Text) Then
                        valido = True
                    Else
                        MsgBox("O CPF digitado não é válido!", MsgBoxStyle.Exclamation)
                    End If

                Case 14 'CNPJ
                    If IsCnpjValido(txtCpfCnpjConsumidor.Text) Then
                        valido = True
                    Else
                        MsgBox("O CNPJ digitado não é válido!", MsgBoxStyle.Exclamation)
                    End If

                ' Any other length, such as 12 digits, is rejected and no search runs.
                Case Else
                    MsgBox("O CPF/CNPJ digitado não é válido!", MsgBoxStyle.Exclamation)

            End Select

            'Se for CPF/CNPJ válidos...
            If (valido) Then

                'PESQUISA POR CONSUMIDOR
                Dim sql As String = ""
                Dim rs As New ADODB.Recordset

                sql = "SELECT `id`, `cpf_cnpj` "
                sql &= "FROM `consumidor` "
                ' The stored value is stripped of the same punctuation and trimmed, so formatted
                ' and unformatted entries compare as digits only.
                sql &= "WHERE TRIM(REPLACE(REPLACE(REPLACE(`cpf_cnpj`, '.', ''), '/', ''), '-', '')) = '" & cpf_cnpj & "' "

                If classMySQL.Consultar(sql, rs, True, True) Then
                    If rs.RecordCount > 0 Then
                        ' Search criteria become "id cpf_cnpj" from the matched row, and Pesquisar
                        ' fills the grid.
                        txtCriterios.Text = rs.Fields("id").Value & " " & rs.Fields("cpf_cnpj").Value.ToString
                        Call Pesquisar(txtCriterios.Text, dtgResultado)
                    Else
                        ' The same recordset is reused for the claimant query, so it is closed
                        ' first.
                        rs.Close()

                        'SE NÃO ACHAR CONSUMIDOR, PROCURA RECLAMANTE
                        sql = "SELECT `id`, `cpf_cnpj` "
                        sql &= "FROM `reclamante` "
                        sql &= "WHERE TRIM(REPLACE(REPLACE(REPLACE(`cpf_cnpj`, '.', ''), '/', ''), '-', '')) = '" & cpf_cnpj & "' "

                        If classMySQL.Consultar(sql, rs, True, True) Then
                            If rs.RecordCount > 0 Then
                                txtCriterios.Text = rs.Fields("id").Value & " " & rs.Fields("cpf_cnpj").Value.ToString
                                Call Pesquisar(txtCriterios.Text, dtgResultado)
                            End If
                        End If

                    End If

                End If

            End If

            ' Runs after every Enter, valid or not, so the next entry replaces the old text.
            txtCpfCnpjConsumidor.SelectAll()

        End If

    End Sub
    Private Sub PreencheComboFiltro(ByRef cmb As ComboBox)

        cmbFiltrarPor.Items.Clear()

        ' Each item pairs a backticked column name with its label. The first item has an empty
        ' column name and the label for all columns.
        cmbFiltrarPor.Items.Add(New clsMeuItemData("", "[TODAS AS COLUNAS]"))
        cmbFiltrarPor.Items.Add(New clsMeuItemData("`id_consumidor`", "ID CONSUMIDOR"))
        cmbFiltrarPor.Items.Add(New clsMeuItemData("`nome_consumidor`", "NOME CONSUMIDOR"))
        cmbFiltrarPor.Items.Add(New clsMeuItemData("`cpf_cnpj_consumidor`", "CPF/CNPJ"))
        cmbFiltrarPor.Items.Add(New clsMeuItemData("`nome_uc`", "NOME UC"))
        cmbFiltrarPor.Items.Add(New clsMeuItemData("`rg_uc`", "RG"))
        cmbFiltrarPor.Items.Add(New clsMeuItemData("`endereco`", "ENDEREÇO"))
        cmbFiltrarPor.Items.Add(New clsMeuItemData("`cep`", "CEP"))
        cmbFiltrarPor.Items.Add(New clsMeuItemData("`complemento`", "COMPLEMENTO"))
        cmbFiltrarPor.Items.Add(New clsMeuItemData("`bairro`", "BAIRRO"))
        cmbFiltrarPor.Items.Add(New clsMeuItemData("`distrito`", "DISTRITO"))
        cmbFiltrarPor.Items.Add(New clsMeuItemData("`cidade`", "CIDADE"))
        cmbFiltrarPor.Items.Add(New clsMeuItemData("`situacao`", "SITUAÇÃO"))

        ' The all-columns entry is selected by default.
        cmbFiltrarPor.SelectedIndex = 0

    End Sub

    Private Sub btHistorico_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btHistorico.Click

        ' Opens the history only when a UC code is present.
        If txtCodigoUc.Text <> "" Then
            Dim frm As New frmHistorico(txtCodigoUc.Text)
            frm.ShowDialog(Me)
        End If

    End Sub

    Private Sub mnuOutrosAtendimentos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuOutros40.Click, mnuOutros50.Click, mnuOutros60.Click, mnuOutros70.Click

        'VERIFICA O ACESSO AO MENU
        If VerificaAcessoMenu(Microsoft.VisualBasic.Left(sender.Text, 2),
                              True,
                              IIf(IsNumeric(txtCodigoUc.Text), txtCodigoUc.Text, 0),
                              IIf(IsNumeric(txtCodigoConsumidor.Text), txtCodigoConsumidor.Text, 0)) = False Then
        Else
            ' Unlike the urgency menu, the access check always passes True as its second argument
            ' and uses only the first two caption characters as the code.
            Dim id_consumidor As Integer = 0
            Dim nome_consumidor As String = ""
            Dim id_uc As Integer = 0
            Dim nome_uc As String = ""
            Dim id_reclamante As Integer = 0
            Dim nome_reclamante As String = ""

            ' Names are passed along with the ids, taken from the same text boxes that supply the
            ' codes.
            Select Case dtgResultado.SelectedRows(0).Cells("tipo_c").Value
                Case "U"
                    id_consumidor = txtCodigoConsumidor.Text
                    nome_consumidor = txtNomeConsumidor.Text
                    id_uc = txtCodigoUc.Text
                    nome_uc = txtNomeUc.Text
                Case "C"
                    id_consumidor = txtCodigoConsumidor.Text
                    nome_consumidor = txtNomeConsumidor.Text
                Case "R"
                    id_reclamante = txtCodigoConsumidor.Text
                    nome_reclamante = txtNomeConsumidor.Text
            End Select

            'bloqueia a pesquisa juntamente com a seleção da tabela (consumidor-UC)
            BloquearPesquisa(True, False, True, True)

            'ABRE FORMULARIO DE ATENDIMENTO
            Dim frm As New frmAtendimentoComercialOutros(txtProtocolo.Text, _
                                                         Microsoft.VisualBasic.Left(sender.Text, 2), _
                                                         Microsoft.VisualBasic.Mid(sender.Text, 6), _
                                                         id_consumidor, _
                                                         nome_consumidor, _
                                                         id_uc, _
                                                         nome_uc, _
                                                         id_reclamante, _
                                                         nome_reclamante)
            ' FinalizarAtendimento runs once this modal form closes.
            frm.ShowDialog(Me)

            FinalizarAtendimento()


        End If


    End Sub

End Class
