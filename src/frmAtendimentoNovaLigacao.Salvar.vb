Imports Apoio.UI
Imports Modulos
Imports Relatorio.UI

Partial Public Class frmAtendimentoNovaLigacao
    Inherits Form

    ''' <summary>
    ''' Saves a new-connection request in a fixed order. It updates the person's document data and
    ''' inserts the new consumer unit when nova_uc is set. It copies the person data onto the unit,
    ''' opens service order 30.01 and its 30.01.01 inspection child under protocolo, and then
    ''' prints. Each checked failure shows a message and leaves early, and this method does not undo
    ''' the writes made before it.
    ''' </summary>
    Private Sub Salvar()

        Dim strSQL As String = ""
        ' The wait form is shown modeless and owned by this form. The Finally block closes it on
        ' every exit path, including exceptions.
        Dim frm As New frmAguarde
        frm.Show(Me)
        Try

        Dim idsubp As Integer
        Dim idsub As Integer
        Dim matricula As Integer
        Dim consreg_fatwin As Long
        Dim nome As Integer

        ' The person row is chosen by id_consumidor when it is positive. Otherwise the update goes
        ' to the reclamante table by id_reclamante.
        If id_consumidor > 0 Then
            strSQL = "UPDATE `consumidor` SET "
        Else
            strSQL = "UPDATE `reclamante` SET "
        End If

        strSQL = strSQL & "`rg` = '" & Modulos.classPrincipal.SetStringMySql(txtRg.Text) & "', "
        strSQL = strSQL & "`orgao_expedicao` = '" & Modulos.classPrincipal.SetStringMySql(txtEmissorRG.Text, True) & "', "
        If cmbNacionalidade.SelectedIndex = -1 Then
            strSQL = strSQL & "`id_nacionalidade` = NULL, "
            strSQL = strSQL & "`descricao_nacionalidade` = NULL, "
        Else
            ' The combo item is read by position: the first 5 characters are the id and the text
            ' from character 9 is the description. For example, 00012 - BRASILEIRA gives id 00012
            ' and description BRASILEIRA, because characters 6 to 8 are skipped.
            strSQL = strSQL & "`id_nacionalidade` = " & Microsoft.VisualBasic.Left(cmbNacionalidade.SelectedItem.ToString, 5) & ", "
            strSQL = strSQL & "`descricao_nacionalidade` = '" & Modulos.classPrincipal.SetStringMySql(Microsoft.VisualBasic.Mid(cmbNacionalidade.SelectedItem.ToString, 9)) & "', "
        End If
        If cmbEstadoCivil.SelectedIndex = -1 Then
            ' Marital status is the last SET item, so this fragment and the one in the Else have
            ' no trailing comma before the WHERE clause.
            strSQL = strSQL & "`estado_civil` = NULL "
        Else
            strSQL = strSQL & "`estado_civil` = '" & classPrincipal.SetStringMySql(cmbEstadoCivil.SelectedItem.ToString) & "' "
        End If

        If id_consumidor > 0 Then
            strSQL = strSQL & "WHERE `id` = " & id_consumidor & " "
        Else
            strSQL = strSQL & "WHERE `id` = " & id_reclamante & " "
        End If

        classMySQL.Executar(strSQL, True, True)

        ' When nova_uc is set, a new unit row is inserted. The inserted id later becomes the unit
        ' code that the service orders and printouts use.
        If nova_uc Then

            strSQL = "INSERT INTO `uc_nova_ligacao` SET "
            ' The consumer code column is set only when a code is filled in. Otherwise the column
            ' keeps its default.
            If txtCodigoConsumidor.Text <> "" Then
                strSQL = strSQL & "`id_consumidor` = '" & Modulos.classPrincipal.SetStringMySql(txtCodigoConsumidor.Text) & "', "
            End If
            ' The unit key is zone, book and account concatenated with no separator.
            strSQL = strSQL & "`zlc` = '" & Modulos.classPrincipal.SetStringMySql(txtZona.Text & txtLivro.Text & txtConta.Text) & "', "
            strSQL = strSQL & "`rota` = NULL, "
            strSQL = strSQL & "`sequencia` = NULL, "
            ' The bank id is the first 5 characters of the combo text and the description starts
            ' at character 9, the same layout as the nationality combo.
            strSQL = strSQL & "`id_banco` =  " & Microsoft.VisualBasic.Mid(cbBancos.Text, 1, 5) & ", "
            strSQL = strSQL & "`descricao_banco` = '" & Modulos.classPrincipal.SetStringMySql(Microsoft.VisualBasic.Mid(cbBancos.SelectedItem.ToString, 9)) & "', "
            strSQL = strSQL & "`agencia` = '" & Modulos.classPrincipal.SetStringMySql(txtAgencia.Text) & "', "
            strSQL = strSQL & "`conta_corrente` = '" & Modulos.classPrincipal.SetStringMySql(txtContaCorrente.Text) & "', "
            strSQL = strSQL & "`grupo` = '" & IIf(rbGrupoA.Checked, "A", "B") & "', "
            strSQL = strSQL & "`conjunto` = '" & Modulos.classPrincipal.SetStringMySql(cmbConjunto.Text) & "', "
            ' The class combo uses a 4-character id, with the description from character 8. For
            ' example, 0001 - RESIDENCIAL gives 0001 and RESIDENCIAL.
            strSQL = strSQL & "`id_classe` = " & Microsoft.VisualBasic.Left(cbClasse.SelectedItem.ToString, 4) & ", "
            strSQL = strSQL & "`descricao_classe` = '" & Modulos.classPrincipal.SetStringMySql(Microsoft.VisualBasic.Mid(cbClasse.SelectedItem.ToString, 8)) & "', "
            ' A tariff class is stored only for group B, read from the text box with the 5/9
            ' layout. Group A gets NULLs.
            If rbGrupoB.Checked = True Then
                strSQL = strSQL & "`id_classe_tarifaria` = " & Microsoft.VisualBasic.Left(txtClasseTarifaria.Text, 5) & ", "
                strSQL = strSQL & "`descricao_classe_tar` = '" & Modulos.classPrincipal.SetStringMySql(Microsoft.VisualBasic.Mid(txtClasseTarifaria.Text, 9)) & "', "
            Else
                strSQL = strSQL & "`id_classe_tarifaria` = NULL, "
                strSQL = strSQL & "`descricao_classe_tar` = NULL, "
            End If
            ' The registration date comes from the server clock and is reduced to yyyy-MM-dd. This
            ' keeps it independent of the workstation date.
            strSQL = strSQL & "`data_cadastro` = '" & Format(Modulos.classPrincipal.GetDataHoraMySQL, "yyyy-MM-dd") & "', "
            strSQL = strSQL & "`nome` = '" & Modulos.classPrincipal.SetStringMySql(txtNomeUC.Text, True) & "', "
            strSQL = strSQL & "`cpf_cnpj` = '" & Modulos.classPrincipal.SetStringMySql(txtCpfCnpj.Text) & "', "
            strSQL = strSQL & "`ie` = '" & Modulos.classPrincipal.SetStringMySql(txtIe.Text) & "', "
            strSQL = strSQL & "`rg` = '" & Modulos.classPrincipal.SetStringMySql(txtRg.Text) & "', "
            strSQL = strSQL & "`situacao` = 'D', "
            ' The person type depends on how many characters GetNumericFromString returns for the
            ' CPF/CNPJ. Exactly 11 gives F. Any other count, including 0 for an empty box, gives
            ' J.
            Dim tam As Integer = Len(Modulos.classPrincipal.GetNumericFromString(txtCpfCnpj.Text))
            If tam = 11 Then
                strSQL = strSQL & "`tipo` = 'F', "
            Else
                strSQL = strSQL & "`tipo` = 'J', "
            End If
            ' Unit address columns are written only when an address code is filled in, and
            ' id_cidade is then fixed at 0. With no code, none of these columns are set.
            If txtCodigoEnderecoUc.Text <> "" Then
                strSQL = strSQL & "`id_endereco` = '" & Modulos.classPrincipal.SetStringMySql(txtCodigoEnderecoUc.Text) & "', "
                strSQL = strSQL & "`endereco` = '" & Modulos.classPrincipal.SetStringMySql(txtLogradouroUc.Text) & "', "
                strSQL = strSQL & "`id_cidade` = 0, "
                strSQL = strSQL & "`cidade` = '" & Modulos.classPrincipal.SetStringMySql(txtMunicipioUc.Text) & "', "
                strSQL = strSQL & "`cep` = '" & Modulos.classPrincipal.SetStringMySql(txtCepUc.Text) & "', "
                strSQL = strSQL & "`numero` = '" & Modulos.classPrincipal.SetStringMySql(txtNumeroUc.Text) & "', "
                strSQL = strSQL & "`bairro` = '" & Modulos.classPrincipal.SetStringMySql(txtBairroUc.Text) & "', "
                strSQL = strSQL & "`distrito` = '" & Modulos.classPrincipal.SetStringMySql(txtDistritoUc.Text) & "', "
                strSQL = strSQL & "`uf` = '" & Modulos.classPrincipal.SetStringMySql(txtUfUc.Text) & "', "
                strSQL = strSQL & "`complemento` = '" & Modulos.classPrincipal.SetStringMySql(txtComplementoUc.Text) & "', "
                strSQL = strSQL & "`quadra` = '" & Modulos.classPrincipal.SetStringMySql(txtQuadraUc.Text) & "', "
                strSQL = strSQL & "`lote` = '" & Modulos.classPrincipal.SetStringMySql(txtLoteUc.Text) & "', "
                strSQL = strSQL & "`registro_imovel` = '" & Modulos.classPrincipal.SetStringMySql(txtRegImovel.Text) & "', "
            End If
            ' Delivery address columns follow the same rule, keyed on the delivery address code,
            ' and have no city id column.
            If txtCodigoEnderecoEntrega.Text <> "" Then
                strSQL = strSQL & "`id_endereco_entrega` = '" & Modulos.classPrincipal.SetStringMySql(txtCodigoEnderecoEntrega.Text) & "', "
                strSQL = strSQL & "`endereco_entrega` = '" & Modulos.classPrincipal.SetStringMySql(txtLogradouroEntrega.Text) & "', "
                strSQL = strSQL & "`cidade_entrega` = '" & Modulos.classPrincipal.SetStringMySql(txtMunicipioEntrega.Text) & "', "
                strSQL = strSQL & "`cep_entrega` = '" & Modulos.classPrincipal.SetStringMySql(txtCepEntrega.Text) & "', "
                strSQL = strSQL & "`numero_entrega` = '" & Modulos.classPrincipal.SetStringMySql(txtNumeroEntrega.Text) & "', "
                strSQL = strSQL & "`bairro_entrega` = '" & Modulos.classPrincipal.SetStringMySql(txtBairroEntrega.Text) & "', "
                strSQL = strSQL & "`distrito_entrega` = '" & Modulos.classPrincipal.SetStringMySql(txtDistritoEntrega.Text) & "', "
                strSQL = strSQL & "`uf_entrega` = '" & Modulos.classPrincipal.SetStringMySql(txtUfEntrega.Text) & "', "
                strSQL = strSQL & "`complemento_entrega` = '" & Modulos.classPrincipal.SetStringMySql(txtComplementoEntrega.Text) & "', "
                strSQL = strSQL & "`quadra_entrega` = '" & Modulos.classPrincipal.SetStringMySql(txtQuadraEntrega.Text) & "', "
                strSQL = strSQL & "`lote_entrega` = '" & Modulos.classPrincipal.SetStringMySql(txtLoteEntrega.Text) & "', "
            End If
            ' A reference unit is stored only when its code is filled in. Its location text is
            ' added only if a combo item is selected.
            If txtCodigoUCProxima.Text.Length > 0 Then
                strSQL = strSQL & "id_uc_referencia = '" & Modulos.classPrincipal.SetStringMySql(txtCodigoUCProxima.Text) & "', "
                If cbLocalizacaoProxima.SelectedIndex > -1 Then
                    strSQL = strSQL & "descricao_local_referencia = '" & Modulos.classPrincipal.SetStringMySql(cbLocalizacaoProxima.Text) & "', "
                End If
            End If
            ' These combos must each have a selection. With none, SelectedItem is Nothing and
            ' ToString throws, and the exception leaves the method after Finally closes the wait
            ' form.
            strSQL = strSQL & "`tipo_ligacao` = '" & Microsoft.VisualBasic.Left(cbTipoLigacao.SelectedItem.ToString, 1) & "', "
            strSQL = strSQL & "`fase_ligacao` = '" & cbFaseLigacao.SelectedItem.ToString & "', "
            strSQL = strSQL & "`tipo_fase` = '" & Microsoft.VisualBasic.Left(cbFase.SelectedItem.ToString, 1) & "', "
            strSQL = strSQL & "`tensao` = '" & cbTensao.SelectedItem.ToString & "', "
            strSQL = strSQL & "`regiao` = '" & Microsoft.VisualBasic.Left(cbRegiao.SelectedItem.ToString, 1) & "', "
            strSQL = strSQL & "`dia_vencimento` = '" & cbDataVencimento.SelectedItem.ToString & "', "
            ' Material donation is stored as X for not applicable and N for not accepted. It is
            ' stored as A in every other case, including when neither of those buttons is checked.
            If rbDoacaoNaoAplica.Checked Then
                strSQL = strSQL & "doacao_material = 'X', "
            ElseIf rbDoacaoNaoAceito.Checked Then
                strSQL = strSQL & "doacao_material = 'N', "
            Else
                strSQL = strSQL & "doacao_material = 'A', "
            End If
            ' Without a grouping unit code, the grouping id is the first 5 characters of the
            ' combo. With a code, the grouping id is fixed at 1 and the unit code is stored
            ' instead.
            If txtCodigoUcAgrupa.Text = "" Then
                strSQL = strSQL & "`id_agrupamento` = " & Microsoft.VisualBasic.Left(cbAgrupamentos.SelectedItem.ToString, 5) & ", "
                strSQL = strSQL & "`id_uc_agrupamento` = NULL, "
            Else
                strSQL = strSQL & "`id_agrupamento` = 1, "
                strSQL = strSQL & "`id_uc_agrupamento` = '" & Modulos.classPrincipal.SetStringMySql(txtCodigoUcAgrupa.Text) & "', "
            End If
            ' IIf returns 1 or 0 as an Object, which concatenates as a bare number.
            strSQL = strSQL & "`aparelho_saude` = " & IIf(chkAparelhoSaude.Checked, 1, 0) & ", "
            strSQL = strSQL & "`telefone` = '" & Modulos.classPrincipal.SetStringMySql(txtTelefoneConsumidor.Text) & "', "
            strSQL = strSQL & "`fax` = '" & Modulos.classPrincipal.SetStringMySql(txtFaxConsumidor.Text) & "', "
            strSQL = strSQL & "`celular` = '" & Modulos.classPrincipal.SetStringMySql(txtCelularConsumidor.Text) & "', "
            Dim Pesquisar_CNAE As Boolean = True
            ' A class whose text starts with 9 never stores CNAE data. The CNAE columns are also
            ' set to NULL when no CNAE id is filled in.
            If Microsoft.VisualBasic.Left(cbClasse.Text, 1) = "9" Then
                Pesquisar_CNAE = False
            End If
            If Pesquisar_CNAE = True And txtIdCnae.Text <> "" Then
                strSQL = strSQL & "`id_cnae` = '" & Modulos.classPrincipal.SetStringMySql(txtIdCnae.Text) & "', "
                strSQL = strSQL & "`codigo_cnae` = '" & Modulos.classPrincipal.SetStringMySql(txtCodigoCnae.Text) & "', "
                strSQL = strSQL & "`descricao_cnae` = '" & Modulos.classPrincipal.SetStringMySql(txtDescricaoCnae.Text, True) & "', "
            Else
                strSQL = strSQL & "`id_cnae` = NULL, "
                strSQL = strSQL & "`codigo_cnae` = NULL, "
                strSQL = strSQL & "`descricao_cnae` = NULL, "
            End If
            strSQL = strSQL & "`id_usuario` = " & classPrincipal.usuario.id & ", "
            strSQL = strSQL & "`data_hora_usuario` = CURRENT_TIMESTAMP(), "
            ' This is the last always-present column, so it has no trailing comma. The optional
            ' donation columns below each begin with their own comma.
            strSQL = strSQL & "`unid_id_fatwin` = 0 "

            ' The ramal, padrão and kit donation flags are stored only when the donation was
            ' accepted.
            If rbDoacaoAceito.Checked Then
                strSQL = strSQL & ", `doacao_material_ramal` = " & IIf(chkDoacaoRamal.Checked, 1, 0)
                strSQL = strSQL & ", `doacao_material_padrao` = " & IIf(chkDoacaoPadrao.Checked, 1, 0)
                strSQL = strSQL & ", `doacao_material_kit` = " & IIf(chkDoacaoKit.Checked, 1, 0)
            End If

            ' On success, the new row's id becomes the unit code. The save button is disabled so
            ' another click cannot insert a second unit.
            If classMySQL.Executar(strSQL, True, True) Then
                txtCodigoUC.Text = classPrincipal.GetLastInsertID("uc_nova_ligacao")
                btSalvar.Enabled = False
                ' Load rows of this consumer that have no unit yet are attached to the new unit.
                ' Rows already linked to a unit are left alone.
                classMySQL.Executar("UPDATE `carga` SET `id_uc` = '" & Modulos.classPrincipal.SetStringMySql(txtCodigoUC.Text) & "' WHERE ISNULL(`id_uc`) AND `id_consumidor` = '" & Modulos.classPrincipal.SetStringMySql(txtCodigoConsumidor.Text) & "' ", True, True)
            Else
                ' The person update above has already run when this branch is reached. Only the
                ' unit insert and what follows are skipped.
                MsgBox("Ocorreu um erro ao gravar os dados da unidade consumidora!", MsgBoxStyle.Exclamation)
                frm.Close()
                Exit Sub
            End If
        End If
        'end nova uc

        Dim id As Integer = 0
        Dim tabela As String = ""
        Dim tabela_uc As String = ""
        nome = 0
        ' The consumer id takes precedence over the complainant id. If both are 0, tabela stays
        ' empty.
        If id_consumidor <> 0 Then
            id = id_consumidor
            tabela = "consumidor"
        ElseIf id_reclamante <> 0 Then
            id = id_reclamante
            tabela = "reclamante"
        End If

        ' Existing units live in uc and new ones in uc_nova_ligacao, so every later query and
        ' print call chooses the table from nova_uc.
        If nova_uc Then
            tabela_uc = "uc_nova_ligacao"
        Else
            tabela_uc = "uc"
        End If

        ' This multi-table update copies the four person fields just saved onto the unit. The
        ' INSERT above does not set these fields, so this update is what fills them for a new
        ' unit. A row changes only when its id_consumidor equals the person's id and its id is the
        ' unit code.
        strSQL = "UPDATE `" & tabela & "` `c`, `" & tabela_uc & "` `u` SET "
        strSQL = strSQL & "`u`.`orgao_expedicao`         = `c`.`orgao_expedicao`, "
        strSQL = strSQL & "`u`.`id_nacionalidade`        = `c`.`id_nacionalidade`, "
        strSQL = strSQL & "`u`.`descricao_nacionalidade` = `c`.`descricao_nacionalidade`, "
        strSQL = strSQL & "`u`.`estado_civil`            = `c`.`estado_civil` "
        strSQL = strSQL & "WHERE `u`.`id_consumidor` = `c`.`id` "
        strSQL = strSQL & "AND `u`.`id` = '" & Modulos.classPrincipal.SetStringMySql(txtCodigoUC.Text) & "' "

        classMySQL.Executar(strSQL, True, True, nome)

        matricula = 0
        consreg_fatwin = 0

        ' The unit code is checked only after the copy update. With an empty code, that update
        ' matches no row.
        If txtCodigoUC.Text = "" Then
            MsgBox("Existem problemas com o código da unidade consumidora!", MsgBoxStyle.Exclamation)
            frm.Close()
            Exit Sub
        End If

        idsubp = 0
        idsub = 0

        classPrincipal.InserirRegistro(protocolo, "30.01", "I")

        ' AbrirOS returns the sub-order number of the 30.01 order under protocolo. Every later os
        ' update targets that number through idsubp.
        idsubp = Modulos.classPrincipal.AbrirOS(protocolo, txtCodigoConsumidor.Text, "30.01", txtNomeSolicitante.Text, "SOLICITAÇÃO DE LIGAÇÃO DEFINITIVA DE ENERGIA ELÉTRICA", , Mid(cbRegiao.Text, 1, 1))
        If Modulos.classPrincipal.cooperativa Then
            ' In cooperative mode, the person's consreg_fatwin and matricula are read, with 0 as
            ' the default when the field is missing.
            consreg_fatwin = Modulos.classPrincipal.GetValorCampoTabela("`consreg_fatwin`", tabela, "`id` = " & id, 0, True)
            matricula = Modulos.classPrincipal.GetValorCampoTabela("`matricula`", tabela, "`id` = " & id, 0, True)

            ' A person without a matricula gets one from GetMatricula. Only a positive result is
            ' stored on the person and marks the order as a new member.
            If (matricula = 0) Then

                If matricula = 0 Then
                    matricula = Modulos.classPrincipal.GetMatricula()
                End If

                If matricula > 0 Then
                    classMySQL.Executar("UPDATE `" & tabela & "` SET `matricula` = " & matricula & " WHERE `id` = " & id & " ")

                    classMySQL.Executar("UPDATE `os` SET `consumidor_novo_socio` = 1 WHERE `id` = " & protocolo & " and id_sub=" & idsubp)
                End If
            Else
                ' A complainant who already has a matricula also marks the order as a new member.
                If (id_reclamante > 0) Then
                    classMySQL.Executar("UPDATE `os` SET `consumidor_novo_socio` = 1 WHERE `id` = " & protocolo & " and id_sub=" & idsubp)
                End If
            End If
            ' Any positive matricula, whether existing or newly assigned, marks the order when
            ' VerificaSeFoiGeradoCapitalSocial returns True. The same flag may therefore be set
            ' twice.
            If matricula > 0 Then
                If modPrincipal.VerificaSeFoiGeradoCapitalSocial(id, consreg_fatwin) = True Then
                    classMySQL.Executar("UPDATE `os` SET `consumidor_novo_socio` = 1 WHERE `id` = " & protocolo & " and id_sub=" & idsubp)
                End If
            End If

        End If

        strSQL = "UPDATE os SET "
        ' The Boolean concatenates as True or False, which MySQL reads as 1 or 0.
        strSQL = strSQL & "uc_nova_ligacao=" & nova_uc & ", "
        ' The solicitant type must be exactly Consumidor to store the code as a consumer id. Any
        ' other text stores the same code as a complainant id, and the other column is set to 0.
        If txtTipoSolicitante.Text = "Consumidor" Then
            strSQL = strSQL & "id_consumidor='" & Modulos.classPrincipal.SetStringMySql(txtCodigoConsumidor.Text) & "',"
            strSQL = strSQL & "id_reclamante=0,"
        Else
            strSQL = strSQL & "id_consumidor=0,"
            strSQL = strSQL & "id_reclamante='" & Modulos.classPrincipal.SetStringMySql(txtCodigoConsumidor.Text) & "',"
        End If
        strSQL = strSQL & "id_uc = '" & Modulos.classPrincipal.SetStringMySql(txtCodigoUC.Text) & "', "
        strSQL = strSQL & "ti='" & Microsoft.VisualBasic.Left(cbRegiao.SelectedItem.ToString, 1) & "',"
        strSQL = strSQL & "nome='" & classPrincipal.SetStringMySql(txtNomeConsumidor.Text) & "',"
        strSQL = strSQL & "solicitante='" & classPrincipal.SetStringMySql(txtNomeSolicitante.Text, True) & "',"
        ' The deadline comes from the service code and the region letter, which is the first
        ' character of the region item.
        strSQL = strSQL & "prazo=" & modPrincipal.Prazo_Atendimento("30.01", Microsoft.VisualBasic.Left(cbRegiao.SelectedItem.ToString, 1)) & " "
        strSQL = strSQL & "WHERE id = " & protocolo & " "
        strSQL = strSQL & "AND id_sub = " & idsubp & " "

        ' If this update fails, the order has been opened but its F registro entry and the
        ' inspection order are never created.
        If Not classMySQL.Executar(strSQL, True, True) Then
            MsgBox("Erro ao atualizar a OS de nova ligação!", MsgBoxStyle.Exclamation)
            frm.Close()
            Exit Sub

        End If

        classPrincipal.InserirRegistro(protocolo, "30.01", "F")

        classPrincipal.InserirRegistro(protocolo, "30.01.01", "I")

        ' The inspection is opened as a second sub-order of the same protocol. The update below
        ' links it to the 30.01 sub-order through id_sub_parent.
        idsub = classPrincipal.AbrirOS(protocolo, txtCodigoConsumidor.Text, "30.01.01", txtNomeSolicitante.Text, "VISTORIA PARA NOVA LIGAÇÃO", , Mid(cbRegiao.Text, 1, 1))

        strSQL = "UPDATE os SET "
        strSQL = strSQL & "id_sub_parent=" & idsubp & ", "
        strSQL = strSQL & "uc_nova_ligacao=" & nova_uc & ", "

        If txtTipoSolicitante.Text = "Consumidor" Then
            strSQL = strSQL & "id_consumidor='" & Modulos.classPrincipal.SetStringMySql(txtCodigoConsumidor.Text) & "',"
            strSQL = strSQL & "id_reclamante=0,"
        Else
            strSQL = strSQL & "id_consumidor=0,"
            strSQL = strSQL & "id_reclamante='" & Modulos.classPrincipal.SetStringMySql(txtCodigoConsumidor.Text) & "',"
        End If
        strSQL = strSQL & "id_uc = '" & Modulos.classPrincipal.SetStringMySql(txtCodigoUC.Text) & "', "
        strSQL = strSQL & "ti='" & Microsoft.VisualBasic.Left(cbRegiao.SelectedItem.ToString, 1) & "',"
        strSQL = strSQL & "nome='" & classPrincipal.SetStringMySql(txtNomeConsumidor.Text) & "',"
        strSQL = strSQL & "solicitante='" & classPrincipal.SetStringMySql(txtNomeSolicitante.Text, True) & "',"
        strSQL = strSQL & "prazo=" & modPrincipal.Prazo_Atendimento("30.01.01", Microsoft.VisualBasic.Left(cbRegiao.SelectedItem.ToString, 1)) & " "
        strSQL = strSQL & "WHERE id = " & protocolo & " "
        strSQL = strSQL & "AND id_sub = " & idsub & " "

        If Not classMySQL.Executar(strSQL, True, True) Then
            MsgBox("Erro ao atualizar a OS de vistoria de unidade consumidora!", MsgBoxStyle.Exclamation)
            frm.Close()
            Exit Sub
        End If
        classPrincipal.InserirRegistro(protocolo, "30.01.01", "F")

        ' The first wait form is closed before the success message. A new one, bound to the same
        ' variable, covers printing so that Finally closes it.
        frm.Close()

        MsgBox("Ordem de Serviço registrada com sucesso!" & vbNewLine & vbNewLine & "Aguarde a impressão dos documentos.", MsgBoxStyle.Information)
        frm = New frmAguarde("Aguarde! Imprimindo...")
        frm.Show(Me)

        ' The protocol receipt prints only when the setting is exactly S. Its CPF/CNPJ is looked
        ' up in the consumidor table by the entered code, with an empty default.
        If classPrincipal.GetConfig("atendimento.ImprimeProtocolo", Nothing) = "S" Then
            Relatorio.UI.modImpressao.AtendimentoProtocolo(Me, _
                                                       protocolo, _
                                                       idsubp, _
                                                       "30.01", _
                                                       "SOLICITAÇÃO DE LIGAÇÃO DEFINITIVA DE ENERGIA ELÉTRICA", _
                                                       True, _
                                                       txtNomeSolicitante.Text, _
                                                       Modulos.classPrincipal.GetValorCampoTabela("cpf_cnpj", "consumidor", "id = '" & Modulos.classPrincipal.SetStringMySql(txtCodigoConsumidor.Text) & "'", "", True), _
                                                       "Unidade Consumidora: " & txtNomeUC.Text & " - CPF/CNPJ: " & txtCpfCnpj.Text & " - Endereço:" & txtLogradouroUc.Text & " - " & txtBairroUc.Text & " - " & txtMunicipioUc.Text & ".")
        End If

        ' The donation term prints when donation was accepted or refused, but not when it does not
        ' apply. It also needs a report name in the settings.
        If rbDoacaoAceito.Checked Or rbDoacaoNaoAceito.Checked Then
            'Imprimir Termo de Doação de Materiais
            Dim rptTermoDoacao As String = Modulos.classPrincipal.GetConfig("sistema.rpt.TermoDoacao", Nothing)
            If rptTermoDoacao.Length > 0 Then
                ImprimirTermoDoacaoDeMateriais(Me, protocolo, idsubp, txtCodigoUC.Text, rptTermoDoacao)
            End If
        End If

        '.. Imprime os doc. da OS
        If CBool(classPrincipal.GetConfig("os.abertura.imprimirDocumentos", False)) Then
            ' The document title gets the matricula appended only when it is positive. For
            ' example, 1234 gives 30.01 - Ligação Nova - Matrícula: 1234.
            ImprimeOS(protocolo, txtCodigoUC.Text, "SOLICITAÇÃO DE LIGAÇÃO DEFINITIVA DE ENERGIA ELÉTRICA", "30.01 - Ligação Nova" & IIf(matricula > 0, " - Matrícula: " & matricula, ""), Me, True, CStr(idsubp), IIf(Me.nova_uc, "uc_nova_ligacao", "uc"))

            '.. Imprime o Croqui da OS
            Dim Croqui As String = Modulos.classPrincipal.GetConfig("sistema.rpt.croqui.SubImpressao", "ImprimeCroquiOS")
            ' The croqui routine is chosen by a setting that defaults to ImprimeCroquiOS. Only the
            ' exact name ImprimeCroquiOSSelritra selects the other routine.
            Select Case Croqui
                Case "ImprimeCroquiOSSelritra"
                    ImprimeCroquiOSSelritra(protocolo, idsubp, Me, True)
                Case Else
                    ImprimeCroquiOS(protocolo, idsubp, txtCodigoUC.Text, Me, True, IIf(Me.nova_uc, "uc_nova_ligacao", "uc"))
            End Select

            'Carga Instalada.
            ImprimeCargaInstalada(protocolo, txtCodigoUC.Text, "SOLICITAÇÃO DE LIGAÇÃO DEFINITIVA DE ENERGIA ELÉTRICA", "30.01 - Ligação Nova" & IIf(matricula > 0, " - Matrícula: " & matricula, ""), Me, True, CStr(idsubp), txtTipoSolicitante.Text, IIf(Me.nova_uc, "uc_nova_ligacao", "uc"))

            'Ficha de Vistoria
            ImprimeOS(protocolo, txtCodigoUC.Text, "VISTORIA PARA NOVA LIGAÇÃO", "30.01.01 Vistoria" & IIf(matricula > 0, " - Matrícula: " & matricula, ""), Me, True, idsub, IIf(Me.nova_uc, "uc_nova_ligacao", "uc"))

            'Ficha de Reprovação de Vistoria
            ImprimeReprovacaoVistoriaNovaLigacao(protocolo, txtCodigoUC.Text, "Formulário de Vistoria de Unidade Consumidora", "30.01.01 Vistoria", Me, True, idsub, IIf(Me.nova_uc, "uc_nova_ligacao", "uc"))

        End If


        If Modulos.classPrincipal.cooperativa = True Then
            Dim Socio As Boolean
            Socio = IIf(txtTipoSolicitante.Text = "reclamante", True, False)

            Select Case Modulos.classPrincipal.intIdEmpresa
                Case 302

                Case 311

            End Select
        End If

        ' The debit authorization prints only when agency, account and the report setting are all
        ' non-empty.
        If txtAgencia.Text.Length > 0 And txtContaCorrente.Text.Length > 0 And Modulos.classPrincipal.GetConfig("sistema.rpt.AutorizacaoDebitoCC", Nothing) <> "" Then
            ImprimirAutorizacaoDebito(IIf(Me.nova_uc, "uc_nova_ligacao", "uc"), txtCodigoUC.Text, Me, True)
        End If

        ' The printing wait form is closed before the contract is printed.
        frm.Close()

        ' Only group B units get the contract, and it receives the solicitant type in lower case.
        If rbGrupoB.Checked Then
            ImprimirContratoNovaLigacao(Me, True, txtCodigoUC.Text, IIf(Me.nova_uc, "uc_nova_ligacao", "uc"), LCase(txtTipoSolicitante.Text))
        End If

        Finally
            frm.Close()
        End Try
    End Sub
End Class
