' Partial form code that gates the commercial-service menu items and closes the service protocol.
' A menu click first passes through VerificaAcessoMenu. That function reads the classification's
' permission flags, then checks debt and open installment plans, the unit's situation and any open
' service orders, asking the operator at each gate. Only when it returns True does the handler
' look up the instruction file and show two modal dialogs in turn. It then calls
' FinalizarAtendimento, which writes the closing event and resets the form. All steps share the
' protocol, consumer and unit text boxes and the selected grid row.
Imports Modulos

Partial Public Class frmAtendimentoComercial
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True unless a gate denies. The result starts True and each denial sets it False, and
    ''' later gates run only while it is still True, so the first refusal stops the remaining
    ''' queries and prompts.
    ''' </summary>
    Private Function VerificaAcessoMenu(ByVal CodigoComercial As String, ByVal IsConsumidor As Boolean, ByVal IdUC As Integer, ByVal IdConsumidor As Integer) As Boolean
        VerificaAcessoMenu = True
        Dim Acesso As Boolean = False
        Dim Rs As New ADODB.Recordset
        Dim TextoSQL As String = ""
        Dim ConsumidorPermiteReclamante As Boolean = False : Dim ConsumidorPermiteLigado As Boolean = False : Dim ConsumidorPermiteDesligado As Boolean = False : Dim ConsumidorPermiteCortado As Boolean = False : Dim ConsumidorPermiteDesativado As Boolean = False
        Dim ConsumidorPermiteVerificarDivida As Boolean = False
        Dim ValorDivida As Double = 0

        Dim Rs_mySQL As ADODB.Recordset

        Dim IdConsumidorInt As Integer = 0
        Dim Situacao As String = ""
        Dim Mensagem As String = ""

        ' This guard also protects the caller, which reads SelectedRows(0) only after this
        ' function has returned True.
        If dtgResultado.SelectedRows.Count = 0 Then
            MsgBox("Você precisa selecionar um consumidor antes de continuar!", MsgBoxStyle.Exclamation)
            VerificaAcessoMenu = False
            Exit Function
        End If

        TextoSQL = "SELECT `consumidor`, `reclamante`, `ligado`, `desligado`, `cortado`, `desativado`, `verificar_divida` "
        TextoSQL &= "  FROM `classificacao_comercial` "
        ' Backslashes and single quotes are doubled so the code stays inside the MySQL string
        ' literal.
        TextoSQL &= " WHERE `id` = '" & Replace(Replace(CodigoComercial, "\", "\\"), "'", "''") & "' "
        If classMySQL.Consultar(TextoSQL, Rs, True, True) = True Then
            Rs_mySQL = Rs
            If Rs_mySQL.State = ADODB.ObjectStateEnum.adStateOpen Then
                If Rs_mySQL.RecordCount > 0 Then
                    ' Each flag is True only when its column equals 1, and NULL counts as 0. If
                    ' the query fails or finds no row, every flag stays False, and the check below
                    ' denies access.
                    Acesso = IIf(IIf(IsDBNull(Rs_mySQL.Fields("consumidor").Value), 0, Rs_mySQL.Fields("consumidor").Value) = 1, True, False)
                    ConsumidorPermiteReclamante = IIf(IIf(IsDBNull(Rs_mySQL.Fields("reclamante").Value), 0, Rs_mySQL.Fields("reclamante").Value) = 1, True, False)
                    ConsumidorPermiteLigado = IIf(IIf(IsDBNull(Rs_mySQL.Fields("ligado").Value), 0, Rs_mySQL.Fields("ligado").Value) = 1, True, False)
                    ConsumidorPermiteDesligado = IIf(IIf(IsDBNull(Rs_mySQL.Fields("desligado").Value), 0, Rs_mySQL.Fields("desligado").Value) = 1, True, False)
                    ConsumidorPermiteCortado = IIf(IIf(IsDBNull(Rs_mySQL.Fields("cortado").Value), 0, Rs_mySQL.Fields("cortado").Value) = 1, True, False)
                    ConsumidorPermiteDesativado = IIf(IIf(IsDBNull(Rs_mySQL.Fields("desativado").Value), 0, Rs_mySQL.Fields("desativado").Value) = 1, True, False)
                    ConsumidorPermiteVerificarDivida = IIf(IIf(IsDBNull(Rs_mySQL.Fields("verificar_divida").Value), 0, Rs_mySQL.Fields("verificar_divida").Value) = 1, True, False)
                End If
                Rs_mySQL.Close()
            End If
            Rs_mySQL = Nothing
        End If

        ' Denies both for a non-consumer with no unit and for any classification whose consumer
        ' flag is not 1. For example, IsConsumidor False with IdUC 0 is denied even when the flag
        ' is 1. The menu handler always passes True, so from there only the flag decides.
        If (Not IsConsumidor And IdUC = 0) Or Not Acesso Then
            MsgBox("Acesso negado para consumidor sem unidade consumidora!", MsgBoxStyle.Exclamation, "Acesso Negado")
            VerificaAcessoMenu = False

        Else

            ' The debt gate reads the consumer from txtConsReg, not from the IdConsumidor
            ' parameter, and runs only when the classification asks for it and the box is not
            ' blank.
            If ConsumidorPermiteVerificarDivida And Not txtConsReg.Text.Trim = "" Then
                ' Non-numeric text yields 0, which skips the debt lookup and leaves ValorDivida at
                ' 0.
                IdConsumidorInt = IIf(IsNumeric(txtConsReg.Text), txtConsReg.Text, 0)
                If IdConsumidorInt > 0 Then
                    ValorDivida = modPrincipal.GetDividaAtivaConsumidor(IdConsumidorInt)
                Else
                    ValorDivida = 0
                End If

                If ValorDivida > 0 Then
                    ' DefaultButton2 makes No the default, so pressing Enter declines. An approval
                    ' is written both to the order history and to the tracking log, with the
                    ' amount in Standard format.
                    If MsgBox("O consumidor possui dívidas ativas!" & vbCrLf & vbCrLf & "Deseja, mesmo assim, executar o serviço selecionado?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                        Call classPrincipal.GravarHistoricoOs("O usuário `" & classPrincipal.usuario.nome & "` permitiu a execução do serviço `" & CodigoComercial & "` para o consumidor de código " & IdConsumidor & ", o qual possui uma dívida ativa de R$ " & Format(ValorDivida, "Standard") & ".", IdUC, IdConsumidor, 0, txtProtocolo.Text, 0, "0")
                        Call classPrincipal.GravaRastreamento("O usuário `" & classPrincipal.usuario.nome & "` permitiu a execução do serviço `" & CodigoComercial & "` para o consumidor de código " & IdConsumidor & ", o qual possui uma dívida ativa de R$ " & Format(ValorDivida, "Standard") & ".")
                    Else
                        VerificaAcessoMenu = False
                    End If
                End If

                ' AndAlso skips the installment query once the debt prompt has denied. When
                ' txtConsReg was not numeric, the query runs with IdConsumidorInt still 0.
                If VerificaAcessoMenu AndAlso modPrincipal.GetParcelamentoEmAberto(IdConsumidorInt) Then
                    If MsgBox("O consumidor possui parcelamento em aberto!" & vbCrLf & vbCrLf & "Deseja, mesmo assim, executar o serviço selecionado?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                        Call classPrincipal.GravarHistoricoOs("O usuário `" & classPrincipal.usuario.nome & "` permitiu a execução do serviço `" & CodigoComercial & "` para o consumidor de código " & IdConsumidor & ", o qual possui parcelamento em aberto .", IdUC, IdConsumidor, 0, txtProtocolo.Text, 0, "0")
                        Call classPrincipal.GravaRastreamento("O usuário `" & classPrincipal.usuario.nome & "` permitiu a execução do serviço `" & CodigoComercial & "` para o consumidor de código " & IdConsumidor & ", o qual possui parcelamento em aberto .")
                    Else
                        VerificaAcessoMenu = False
                    End If
                End If
            End If

            If VerificaAcessoMenu Then

                If IdUC > 0 Then

                    TextoSQL = "SELECT `situacao` "
                    TextoSQL &= "  FROM `uc` "
                    TextoSQL &= " WHERE `id` = " & IdUC & " "
                    If classMySQL.Consultar(TextoSQL, Rs, True, True) Then
                        Rs_mySQL = Rs
                        If Rs_mySQL.State = ADODB.ObjectStateEnum.adStateOpen Then
                            If Rs_mySQL.RecordCount > 0 Then
                                Situacao = IIf(IsDBNull(Rs_mySQL.Fields("situacao").Value), "", Rs_mySQL.Fields("situacao").Value)
                            End If
                            Rs_mySQL.Close()
                        End If
                        Rs_mySQL = Nothing
                    End If

                    If Situacao = "L" And Not ConsumidorPermiteLigado Then
                        MsgBox("Acesso negado para unidade consumidora com situação 'Ligado'", MsgBoxStyle.Exclamation, "Acesso Negado")
                        VerificaAcessoMenu = False
                    ElseIf Situacao = "D" And Not ConsumidorPermiteDesligado Then
                        MsgBox("Acesso negado para unidade consumidora com situação 'Desligado'", MsgBoxStyle.Exclamation, "Acesso Negado")
                        VerificaAcessoMenu = False
                    ElseIf Situacao = "C" And Not ConsumidorPermiteCortado Then
                        MsgBox("Acesso negado para unidade consumidora com situação 'Cortado'", MsgBoxStyle.Exclamation, "Acesso Negado")
                        VerificaAcessoMenu = False
                    ElseIf Situacao = "I" And Not ConsumidorPermiteDesativado Then
                        MsgBox("Acesso negado para unidade consumidora com situação 'Desativado'", MsgBoxStyle.Exclamation, "Acesso Negado")
                        VerificaAcessoMenu = False
                    End If
                End If

                If VerificaAcessoMenu Then

                    ' Lists orders of the same classification that are neither cancelled nor
                    ' concluded. The user name comes from a subquery on nss.usuarios.
                    TextoSQL = "SELECT `id`, `id_sub`, `data`, `id_usuario`, (select nome from nss.usuarios where nss.usuarios.id=id_usuario) as nome_usuario, data_hora_usuario "
                    TextoSQL &= "  FROM `os` "
                    TextoSQL &= " WHERE `id_class_comercial` = '" & Replace(Replace(CodigoComercial, "\", "\\"), "'", "''") & "'"
                    TextoSQL &= "   AND ISNULL(`data_cancelamento`) "
                    TextoSQL &= "   AND ISNULL(`data_conclusao`) "
                    TextoSQL &= "   AND "
                    ' Open orders are matched by unit when one is given, otherwise by the consumer
                    ' parameter.
                    If IdUC > 0 Then
                        TextoSQL &= "`id_uc` = " & IdUC
                    Else
                        TextoSQL &= "`id_consumidor` = " & IdConsumidor
                    End If
                    If classMySQL.Consultar(TextoSQL, Rs, True, True) Then
                        Rs_mySQL = Rs
                        If Rs_mySQL.State = ADODB.ObjectStateEnum.adStateOpen Then
                            If Rs_mySQL.RecordCount > 0 Then
                                Mensagem = ""
                                Do While Rs_mySQL.EOF = False

                                    ' One line per order is built from id, id_sub, date and user.
                                    ' For example, id 120 with id_sub 2 starts the line "120-2
                                    ' aberta em". NULL ids become 0 and a NULL date falls back to
                                    ' a fixed placeholder.
                                    If Mensagem.Length > 0 Then Mensagem &= vbCrLf
                                    Mensagem &= IIf(IsDBNull(Rs_mySQL.Fields("id").Value), 0, Rs_mySQL.Fields("id").Value) & "-"
                                    Mensagem &= IIf(IsDBNull(Rs_mySQL.Fields("id_sub").Value), 0, Rs_mySQL.Fields("id_sub").Value) & " aberta em "
                                    Mensagem &= Format(IIf(IsDBNull(Rs_mySQL.Fields("data").Value), "01/01/1900 00:00:00", Rs_mySQL.Fields("data").Value), "dd/MM/yyyy HH:mm:ss") & " por "
                                    Mensagem &= IIf(IsDBNull(Rs_mySQL.Fields("nome_usuario").Value), "", Rs_mySQL.Fields("nome_usuario").Value)

                                    Rs_mySQL.MoveNext()
                                Loop
                            End If
                            Rs_mySQL.Close()
                        End If
                        Rs_mySQL = Nothing
                    End If

                    ' This prompt has no DefaultButton2, so Yes is the default. Only an explicit
                    ' No denies opening another order.
                    If Mensagem.Trim.Length > 0 Then
                        If MsgBox("Já existe(m) OS(s) do código " & CodigoComercial & " para este cliente:" & vbCrLf & vbCrLf & Mensagem & vbCrLf & "Deseja abrir uma nova?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Atenção") = MsgBoxResult.No Then
                            VerificaAcessoMenu = False
                        End If
                    End If
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Closes the current protocol by recording a final event, then clears the screen for the next
    ''' service.
    ''' </summary>
    Private Sub FinalizarAtendimento()
        Dim Protocolo As Long = 0
        ' Stops with an error message when the protocol box does not parse as a Long, for example
        ' when it is blank.
        If Not Long.TryParse(txtProtocolo.Text.Trim, Protocolo) Then
            MsgBox("Ocorreu um erro ao finalizar o protocolo de atendimento!", MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' The next sub-protocol is the highest existing value plus one. For example, rows 1 to 3
        ' give 4.
        Dim SubProtocolo As Integer = classPrincipal.GetValorCampoTabela("MAX(`sub_protocolo`) + 1", "`atendimento_comercial`", "`protocolo` = " & Protocolo, 1, True)

        Dim TextoSQL As String = ""
        ' The closing row carries event F and an empty classification code. Its timestamp is the
        ' database server time from GetDataHoraMySQL, formatted as a MySQL datetime.
        TextoSQL = "INSERT INTO `atendimento_comercial` SET "
        TextoSQL &= "`protocolo` = " & Protocolo & ", "
        TextoSQL &= "`sub_protocolo` = " & SubProtocolo & ", "
        TextoSQL &= "`codigo_classificacao_comercial` = '', "
        TextoSQL &= "`data_hora` = '" & Format(classPrincipal.GetDataHoraMySQL(), "yyyy-MM-dd HH:mm:ss") & "', "
        TextoSQL &= "`evento` = 'F' "

        If classMySQL.Executar(TextoSQL, True, True, 0) Then

            ' Runs only after the insert succeeds. It stamps every row of the protocol with
            ' tipo_atendimento 1 for telephone and 2 otherwise, and its result is ignored.
            TextoSQL = "UPDATE atendimento_comercial SET "
            TextoSQL &= " tipo_atendimento = '" & IIf(rbTipoTelefonico.Checked, 1, 2) & "' "
            TextoSQL &= " WHERE protocolo = " & Protocolo & " "
            Call classMySQL.Executar(TextoSQL, True, True, 0)

            ' The reset clears the protocol, criteria, codes, grid and both tabs. It also disables
            ' the lower menu, so no service can start until a new protocol exists.
            txtProtocolo.Clear()
            txtCriterios.Clear()
            txtCodigoConsumidor.Clear()
            txtCodigoUc.Clear()
            dtgResultado.DataSource = Nothing
            Call classPrincipal.LimparForm(TabPageConsumidor)
            Call classPrincipal.LimparForm(TabPageUnidadeConsumidora)
            Call AjustarColunas(True)
            Call BloquearPesquisa(True, True, False, False)
            tsMenuInferior.Enabled = False
        Else
            MsgBox("Ocorreu um erro ao finalizar o protocolo de atendimento!", MsgBoxStyle.Critical)
        End If
    End Sub

    ''' <summary>
    ''' Both validators run before MostrarCamposNaoPreenchidos, whose result becomes the return
    ''' value. The CPF/CNPJ check receives F or J from the person-type radio button.
    ''' </summary>
    Private Function ValidarForm() As Boolean
        Call classPrincipal.ValidarCampoObrigatorio(txtNomeConsumidor, "Nome deve ser informado", "")
        Call classPrincipal.ValidarCampoCPF_CNPJ(txtCpfCnpjConsumidor, "CPF/CNPJ Inválido", IIf(rbPessoaFisica.Checked, "F", "J"))
        If classPrincipal.MostrarCamposNaoPreenchidos() Then
            ValidarForm = True
        Else
            ValidarForm = False
        End If
    End Function

    Private Sub btFinalizarAtendimento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFinalizarAtendimento.Click
        Call FinalizarAtendimento()
    End Sub

    ''' <summary>
    ''' The first flag locks the consumer fields and the second locks the unit address fields. Text
    ''' boxes use ReadOnly, while buttons, radios, the combo and the date picker use the inverse
    ''' Enabled.
    ''' </summary>
    Private Sub BloquearCampos(ByVal pBloquearC As Boolean, ByVal pBloquearUc As Boolean)
        txtNomeConsumidor.ReadOnly = pBloquearC
        txtCpfCnpjConsumidor.ReadOnly = pBloquearC
        txtRgConsumidor.ReadOnly = pBloquearC
        txtIeConsumidor.ReadOnly = pBloquearC
        rbPessoaFisica.Enabled = Not pBloquearC
        rbPessoaJuridica.Enabled = Not pBloquearC
        txtMatricula.ReadOnly = pBloquearC
        txtProfissao.ReadOnly = pBloquearC
        cmbEstadoCivil.Enabled = Not pBloquearC
        dtpDataNascto.Enabled = Not pBloquearC
        txtUfNascto.ReadOnly = pBloquearC
        txtEmail.ReadOnly = pBloquearC
        txtTelefone.ReadOnly = pBloquearC
        txtCelular.ReadOnly = pBloquearC
        txtFax.ReadOnly = pBloquearC
        btLocalizaEndereco.Enabled = Not pBloquearC
        btLimparFormEndereco.Enabled = Not pBloquearC
        txtCodigoEnderecoC.ReadOnly = pBloquearC
        txtNumeroC.ReadOnly = pBloquearC
        txtComplementoC.ReadOnly = pBloquearC
        txtObservacao.ReadOnly = pBloquearC

        txtEndereco.ReadOnly = pBloquearUc
        txtNumero.ReadOnly = pBloquearUc
        txtComplemento.ReadOnly = pBloquearUc
        txtCep.ReadOnly = pBloquearUc
        txtBairro.ReadOnly = pBloquearUc
        txtDistrito.ReadOnly = pBloquearUc
        txtMunicipio.ReadOnly = pBloquearUc
        txtUf.ReadOnly = pBloquearUc
    End Sub

    ''' <summary>
    ''' A natural person gets the 11-digit CPF mask and the RG box. A legal entity gets the 14-digit
    ''' CNPJ mask and the IE box, and the other document box is disabled.
    ''' </summary>
    Private Sub rbPessoaFisica_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbPessoaFisica.CheckedChanged
        If rbPessoaFisica.Checked Then
            txtCpfCnpjConsumidor.Mask = "000,000,000-00"
            txtRgConsumidor.Enabled = True
            txtIeConsumidor.Enabled = False
        Else
            txtCpfCnpjConsumidor.Mask = "00,000,000/0000-00"
            txtRgConsumidor.Enabled = False
            txtIeConsumidor.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Ten menu items share this handler. The first five characters of the item text are the
    ''' classification code.
    ''' </summary>
    Private Sub mnuInformacao10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuInformacao1001.Click, mnuInformacao1002.Click, mnuInformacao1003.Click, mnuInformacao1004.Click, mnuInformacao1005.Click, mnuInformacao1006.Click, mnuInformacao1008.Click, mnuInformacao1009.Click, mnuInformacao1010.Click, mnuInformacao1011.Click
        ' Non-numeric code boxes pass 0. IsConsumidor is always True here, so the unit-less denial
        ' depends only on the classification flag.
        If Not VerificaAcessoMenu(Microsoft.VisualBasic.Left(sender.Text, 5), True, IIf(IsNumeric(txtCodigoUc.Text), txtCodigoUc.Text, 0), IIf(IsNumeric(txtCodigoConsumidor.Text), txtCodigoConsumidor.Text, 0)) Then Exit Sub
        Dim Menu As String = classPrincipal.GetValorCampoTabela("`caminho_html`", "`classificacao_comercial`", "`id` = '" & Replace(Replace(Microsoft.VisualBasic.Left(sender.Text, 5), "\", "\\"), "'", "''") & "'", "", True)
        ' A missing instruction file shows a warning and skips both dialogs and the finalization.
        If System.IO.File.Exists(Menu) = True Then
            Dim CodigoConsumidor As Integer = 0
            Dim NomeConsumidor As String = ""
            Dim CodigoUc As Integer = 0
            Dim NomeUc As String = ""
            Dim CodigoReclamante As Integer = 0
            Dim ReclamanteNome As String = ""
            ' The row type decides what is passed on. U passes consumer and unit, C passes
            ' consumer only, and R reuses the consumer boxes as the complainant's code and name.
            ' The code boxes are converted implicitly to Integer.
            Dim Tipo As Object = dtgResultado.SelectedRows(0).Cells("tipo_c").Value
            If Tipo = "U" Then
                CodigoConsumidor = txtCodigoConsumidor.Text
                NomeConsumidor = txtNomeConsumidor.Text
                CodigoUc = txtCodigoUc.Text
                NomeUc = txtNomeUc.Text
            ElseIf Tipo = "C" Then
                CodigoConsumidor = txtCodigoConsumidor.Text
                NomeConsumidor = txtNomeConsumidor.Text
            ElseIf Tipo = "R" Then
                CodigoReclamante = txtCodigoConsumidor.Text
                ReclamanteNome = txtNomeConsumidor.Text
            End If
            ' After the information dialog and then the second dialog close, FinalizarAtendimento
            ' runs, so every completed menu use ends the protocol.
            Call BloquearPesquisa(True, False, True, True)
            Dim MenuInformacao As New frmInformacao(Menu, txtProtocolo.Text, Microsoft.VisualBasic.Left(sender.Text, 5), CodigoConsumidor, NomeConsumidor, CodigoUc, NomeUc, CodigoReclamante, ReclamanteNome)
            ' The caption takes the item text from its ninth character on, which skips the
            ' five-character code plus the three characters after it. The second dialog instead
            ' receives the text from the sixth character.
            MenuInformacao.Text = (Microsoft.VisualBasic.Left(sender.Text, 5) & " Informação: " & Mid(sender.Text, 9))
            MenuInformacao.ShowDialog(Me)

            Dim MenuInformacoes As New frmAtendimentoComercialOutros(txtProtocolo.Text, Microsoft.VisualBasic.Left(sender.Text, 5), Mid(sender.Text, 6), CodigoConsumidor, NomeConsumidor, CodigoUc, NomeUc, CodigoReclamante, ReclamanteNome)
            MenuInformacoes.ShowDialog(Me)

            Call FinalizarAtendimento()
        Else
            MsgBox("O arquivo de instruções não existe no local especificado!", MsgBoxStyle.Exclamation)
        End If
    End Sub

End Class
