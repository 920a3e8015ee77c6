' Event handlers for the new-connection service form. The documents button opens an electronic
' archive window for the loaded consumer or claimant. The load button opens a load-survey window,
' and AtualizaCarga reloads the load data. The save button runs a chain of checks before calling
' Salvar. The class fields id_consumidor, id_reclamante, id_uc and nova_uc, set outside these
' handlers, pick which record each window works on. Each check stops at its first failure, shows a
' message and usually switches tab and focuses the control at fault.
Imports Modulos.classPrincipal
Imports System.Math
Imports Modulos.ModEnderecos
Imports ADODB


Partial Public Class frmAtendimentoNovaLigacao
    Inherits System.Windows.Forms.Form


#Region " Declarações "

#End Region

#Region "Actions"

    Private Sub btDocumentos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btDocumentos.Click
        ' Both ids at zero means no person is loaded, so there is nothing to attach documents to
        ' and the click does nothing.
        If id_consumidor = 0 And id_reclamante = 0 Then
            Exit Sub
        End If
        ' The consumer takes precedence: when both ids are set, documents are filed under the
        ' consumer.
        If id_consumidor > 0 Then
            Dim oForm As New Apoio.UI.frmArquivamentoEletronico(intIdSistema, _
            "MelreLia", _
            "consumidor", _
            id_consumidor, _
            "Documento")
            ' Any exception raised while showing the archive window is caught and ignored, so the
            ' click just ends without a message.
            Try
                oForm.Show(Me)
            Catch ex As Exception

            End Try
        Else
            ' Reached when id_consumidor is not positive but the two ids are not both zero, so the
            ' claimant id is used.
            Dim oForm As New Apoio.UI.frmArquivamentoEletronico(intIdSistema, _
            "MelreLia", _
            "reclamante", _
            id_reclamante, _
            "Documento")
            Try
                oForm.Show(Me)
            Catch ex As Exception

            End Try
        End If
    End Sub

    Private Sub btCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancelar.Click
        Me.Close()
    End Sub

    Private Sub btCadastroCarga_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCadastroCarga.Click
        Dim vTipoCadCarga As String = ""

        ' For a new UC the first character of the requester type decides the record type, e.g.
        ' "Reclamante..." gives "R". An existing UC always uses "U".
        If nova_uc = True Then
            vTipoCadCarga = Microsoft.VisualBasic.Left(txtTipoSolicitante.Text, 1)
        Else
            vTipoCadCarga = "U"
        End If

        ' The id follows the type: a new UC with "R" uses id_reclamante, a new UC with any other
        ' letter uses id_consumidor, and an existing UC uses id_uc. This form and the name of the
        ' public AtualizaCarga method are also passed.
        Dim telaNova As New frmLevantamentoCarga(IIf(nova_uc = True, _
                                                     IIf(vTipoCadCarga = "R", _
                                                         id_reclamante, _
                                                         id_consumidor), _
                                                         id_uc), _
                                                 vTipoCadCarga, _
                                                 Me, _
                                                 "AtualizaCarga")
        telaNova.Show(Me)
    End Sub
    ''' <summary>
    ''' Public so it can be reached from outside this form. The type is chosen by which id is
    ''' positive, not by the requester text: a consumer with a new UC gives "C", a consumer
    ''' otherwise gives "U", and a claimant alone gives "R". With both ids at zero nothing is
    ''' reloaded.
    ''' </summary>
    Public Sub AtualizaCarga()
        If id_consumidor > 0 Then
            If nova_uc = True Then
                CarregarDadosCarga("C")
            Else
                CarregarDadosCarga("U")
            End If
        ElseIf id_reclamante > 0 Then
            CarregarDadosCarga("R")
        End If
    End Sub

    Private Sub btSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSalvar.Click
        ' Each flag is on only when GetConfig returns exactly "S".
        Dim vZlc_Automatico As Boolean = (GetConfig("atendimento.30.01.zlc.automatica", "S", "", "") = "S")
        Dim vZlc_AutoValidar As Boolean = (GetConfig("atendimento.30.01.zlc.validar", "S", "", "") = "S")

        If vZlc_AutoValidar = True Then
            ' TestarCampos returns an empty string when the zone, book and account pass, and any
            ' other text blocks the save.
            Dim vMsg As String = TestarCampos(txtZona, txtLivro, txtConta)
            If vMsg.Length > 0 Then
                MsgBox(vMsg, MsgBoxStyle.Exclamation, "Informação Requerida")
                Exit Sub
            End If
        End If

        ' A rural group B connection marked as donation not applicable gets a prompt. Yes returns
        ' to the consumer tab. No lets the save continue.
        If rbDoacaoNaoAplica.Checked = True Then
            If rbGrupoB.Checked Then
                If cbRegiao.Text = "Rural" Then
                    If MsgBox("Atenção:" & vbNewLine & vbNewLine & _
                              "Essa ligação pode optar pela doação de materiais através da Res. 488/12." & vbNewLine & vbNewLine & _
                              "Deseja rever a opção?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Ação necessária") = MsgBoxResult.Yes Then
                        TabControl1.SelectedTab = TabPageConsumidor
                        Exit Sub
                    End If
                End If
            End If
        End If

        If rbDoacaoAceito.Checked = True Then
            ' An accepted donation needs at least one of the kit, standard or branch options
            ' ticked.
            If chkDoacaoKit.Checked = False And chkDoacaoPadrao.Checked = False And chkDoacaoRamal.Checked = False Then
                MsgBox("Atenção:" & vbNewLine & vbNewLine & _
                        "A ligação foi apontada como optante de doação de materiais, selecione pelo menos uma das opções de doação antes de salvar.", MsgBoxStyle.Exclamation, "Atenção")
                Exit Sub
            End If
        End If

        ' Whenever a donation answer of accepted or refused is given, civil status, RG, RG issuer
        ' and nationality become mandatory. The RG check does not trim, so an RG of only spaces
        ' passes, while the issuer check trims.
        If rbDoacaoAceito.Checked = True Or rbDoacaoNaoAceito.Checked = True Then
            If cmbEstadoCivil.SelectedIndex = -1 Then
                MsgBox("Por favor, selecione o estado civil do consumidor!", MsgBoxStyle.Exclamation, pstrSistema)
                cmbEstadoCivil.Select()
                cmbEstadoCivil.DroppedDown = True
                Exit Sub
            End If
            If txtRg.Text = "" Then
                MsgBox("Por favor, informe o RG!", MsgBoxStyle.Exclamation, pstrSistema)
                txtRg.Select()
                Exit Sub
            End If
            If Trim(txtEmissorRG.Text) = "" Then
                MsgBox("Por favor, informe o órgão emissor do RG do consumidor!", MsgBoxStyle.Exclamation, pstrSistema)
                txtEmissorRG.Select()
                Exit Sub
            End If
            If cmbNacionalidade.SelectedIndex = -1 Then
                MsgBox("Por favor, selecione a nacionalidade do consumidor!", MsgBoxStyle.Exclamation, pstrSistema)
                cmbNacionalidade.DroppedDown = True
                Exit Sub
            End If
        End If

        If cbClasse.SelectedIndex = -1 Then
            MsgBox("Selecione a classe!", MsgBoxStyle.Exclamation, pstrSistema)
            TabControl1.SelectedTab = TabPageUC
            cbClasse.Select()
            cbClasse.DroppedDown = True
            Exit Sub
        End If

        ' With automatic ZLC on, format and uniqueness checks run only when all three parts are
        ' filled, so a partly filled ZLC is saved unchecked.
        If vZlc_Automatico = True Then
            If txtZona.Text <> "" And _
               txtLivro.Text <> "" And _
               txtConta.Text <> "" Then

                Dim vZonaNum, vLivroNum, vContaNum As Integer
                ' And, not AndAlso, so all three TryParse calls run, and any part that is not an
                ' integer stops the save.
                If Not (Integer.TryParse(txtZona.Text, vZonaNum) And Integer.TryParse(txtLivro.Text, vLivroNum) And Integer.TryParse(txtConta.Text, vContaNum)) Then
                    MsgBox("Informe apenas números no Zona-Livro-Conta.", MsgBoxStyle.Exclamation, pstrSistema)
                    Exit Sub
                End If
                ' Each part is zero-padded to a fixed width. For example "7", "3" and "45" become
                ' "007", "03" and "000045", which concatenate to the 11-character ZLC
                ' "00703000045" used in the lookups below.
                txtZona.Text = Format(Convert.ToInt32(txtZona.Text), "000")
                txtLivro.Text = Format(Convert.ToInt32(txtLivro.Text), "00")
                txtConta.Text = Format(Convert.ToInt32(txtConta.Text), "000000")

                ' When the form already holds a UC code, that UC is excluded, so a UC keeps its
                ' own ZLC without a false conflict. Any other UC with the same ZLC blocks the
                ' save.
                If GetValorCampoTabela("`id`", "`uc`", "`zlc` = '" & txtZona.Text & txtLivro.Text & txtConta.Text & "' " & _
                IIf(txtCodigoUC.Text <> "", "AND `id` <> " & Val(txtCodigoUC.Text), ""), 0, True) > 0 Then
                    MsgBox("O Zona-Livro-Conta informado já está em uso por outra UC." & vbNewLine & vbNewLine & _
                                                "Verifique antes de continuar.", MsgBoxStyle.Exclamation, pstrSistema)
                    Exit Sub
                End If

                ' The pending new-connection table is checked with no exclusion, so any matching
                ' row there blocks the save.
                If GetValorCampoTabela("`id`", "`uc_nova_ligacao`", "`zlc` = '" & txtZona.Text & txtLivro.Text & txtConta.Text & "'", 0, True) > 0 Then
                    MsgBox("O Zona-Livro-Conta informado já está em uso por outra UC, em processo de Nova Ligação." & vbNewLine & vbNewLine & _
                                                "Verifique antes de continuar.", MsgBoxStyle.Exclamation, pstrSistema)
                    Exit Sub
                End If
            End If
        Else
            ' With automatic ZLC off, whatever was typed is discarded before saving.
            txtZona.Clear()
            txtLivro.Clear()
            txtConta.Clear()
        End If

        If cbDataVencimento.SelectedIndex = -1 Then
            MsgBox("Selecione o dia de vencimento da fatura!", MsgBoxStyle.Exclamation, pstrSistema)
            TabControl1.SelectedTab = TabPageUC
            cbDataVencimento.Select()
            cbDataVencimento.DroppedDown = True
            Exit Sub
        End If

        If cbTipoLigacao.SelectedIndex = -1 Then
            MsgBox("Selecione o tipo da ligação!", MsgBoxStyle.Exclamation, pstrSistema)
            TabControl1.SelectedTab = TabPageUC
            cbTipoLigacao.Select()
            cbTipoLigacao.DroppedDown = True
            Exit Sub
        End If

        ' A missing UC address also opens the address search straight away, through the search
        ' button.
        If txtCodigoEnderecoUc.Text = "" Then
            MsgBox("Selecione o endereço da unidade consumidora!", MsgBoxStyle.Exclamation, pstrSistema)
            TabControl1.SelectedTab = TabPageUC
            btPesqEnderecoUc.PerformClick()
            Exit Sub
        End If

        If cbBancos.SelectedIndex = -1 Then
            MsgBox("Selecione o banco!", MsgBoxStyle.Exclamation, pstrSistema)
            TabControl1.SelectedTab = TabPageUC
            cbBancos.Select()
            cbBancos.DroppedDown = True
            Exit Sub
        End If

        ' Classes whose text starts with "9" skip the CNAE. Every other class needs the id, code
        ' and description all filled.
        If Microsoft.VisualBasic.Left(cbClasse.Text, 1) <> "9" Then
            If txtIdCnae.Text = "" Or txtCodigoCnae.Text = "" Or txtDescricaoCnae.Text = "" Then
                MsgBox("Por favor, informe o CNAE!", MsgBoxStyle.Exclamation, pstrSistema)
                txtIdCnae.Select()
                txtIdCnae.SelectAll()
                Exit Sub
            End If
        End If

        If cbTensao.SelectedIndex = -1 Then
            MsgBox("Selecione a tensão!", MsgBoxStyle.Exclamation, pstrSistema)
            TabControl1.SelectedTab = TabPageUC
            cbTensao.Select()
            cbTensao.DroppedDown = True
            Exit Sub
        End If
        If cbRegiao.SelectedIndex = -1 Then
            MsgBox("Selecione a região!", MsgBoxStyle.Exclamation, pstrSistema)
            TabControl1.SelectedTab = TabPageUC
            cbRegiao.Select()
            cbRegiao.DroppedDown = True
            Exit Sub
        End If

        If cbFase.SelectedIndex = -1 Then
            MsgBox("Selecione o tipo de fase!", MsgBoxStyle.Exclamation, pstrSistema)
            TabControl1.SelectedTab = TabPageUC
            cbFase.Select()
            cbFase.DroppedDown = True
            Exit Sub
        End If

        If cbFaseLigacao.SelectedIndex = -1 Then
            MsgBox("Selecione a fase de ligação!", MsgBoxStyle.Exclamation, pstrSistema)
            TabControl1.SelectedTab = TabPageUC
            cbFaseLigacao.Select()
            cbFaseLigacao.DroppedDown = True
            Exit Sub
        End If

        If txtCodigoEnderecoEntrega.Text = "" Then
            MsgBox("Selecione o endereço de entrega de fatura!", MsgBoxStyle.Exclamation, pstrSistema)
            TabControl1.SelectedTab = tabEnderecoEntregaAgrupamento
            chkUsarEnderecoUc.Select()
            Exit Sub
        End If

        ' Grouping is satisfied either by a chosen grouping option or by a UC code to group with.
        If (cbAgrupamentos.SelectedIndex = -1) And (txtCodigoUcAgrupa.Text = "") Then
            MsgBox("Por favor, selecione a forma de agrupamento das faturas!", MsgBoxStyle.Exclamation, pstrSistema)
            cbAgrupamentos.Select()
            Exit Sub
        End If

        If chkUsarEnderecoUc.Checked = True Then
            ' Matching is case-insensitive on the item text, so any option containing "correio" is
            ' refused when bills go to the UC address.
            If cbAgrupamentos.SelectedItem IsNot Nothing AndAlso cbAgrupamentos.SelectedItem.ToString.ToLower.Contains("correio") Then
                MsgBox("O agrupamento CORREIO não pode ser selecionado quando o endereço de entrega de faturas é igual ao endereço da unidade consumidora!" & vbNewLine & vbNewLine & _
                       "Por favor, selecione outra forma de agrupamento.", MsgBoxStyle.Exclamation, pstrSistema)
                cbAgrupamentos.Select()
                Exit Sub
            End If
        End If

        ' At least one installed-load row is required.
        If lvCarga.Items.Count <= 0 Then
            MsgBox("É necessário informar a carga instalada para solicitar uma nova ligação!", MsgBoxStyle.Exclamation, pstrSistema)
            TabControl1.SelectedTab = tabCargaInstalada
            Exit Sub
        End If

        If cmbConjunto.SelectedIndex = -1 Then
            MsgBox("Por favor, selecione o Conjunto da Unidade Consumidora!", MsgBoxStyle.Exclamation, pstrSistema)
            cmbConjunto.DroppedDown = True
            Exit Sub
        End If

        ' Reached only after every check above passes, or after the user declines to revise the
        ' rural donation prompt.
        Call Salvar()

    End Sub

#End Region

End Class
