Imports System.Windows.Forms
Imports Cadastro.UI
Imports Modulos.classPrincipal
Imports Modulos.classMySQL
Imports System.Linq
Imports Apoio.UI
Imports Relatorio.UI.modImpressao

Partial Public Class frmTransfLigacao
    Inherits System.Windows.Forms.Form

#Region "ROTINAS"
    ''' <summary>
    ''' Runs the ownership transfer that btSalvar_Click starts. It validates the fields, turns a
    ''' claimant ("R") into a consumer, and updates the uc row inside START TRANSACTION / COMMIT,
    ''' with audit entries before and after. It then opens and closes the service order, may offer
    ''' direct billing, and offers the print steps. Every early Exit Sub before the transaction
    ''' leaves the database untouched.
    ''' </summary>
    Private Sub Salvar()

        ' Bounds of 6 give seven slots, indices 0 to 6, one per required control. TestarCampos
        ' returns a message, and any non-empty message stops the save.
        Dim controles(6) As Control

        controles(0) = txtCodUC
        controles(1) = txtCodConsAtual
        controles(2) = txtCodConsNovo
        controles(3) = txtNomeConsAtual
        controles(4) = cmbClasse
        controles(5) = cmbConjunto
        controles(6) = cmbGrupo

        Dim msgErro As String = TestarCampos(controles)

        If msgErro.Length > 0 Then MsgBox(msgErro, MsgBoxStyle.Critical, "Erro ao salvar") : Exit Sub

        ' Removes "." thousand separators and turns the decimal comma into a point before parsing.
        ' For example "1.234,5" becomes "1234.5", then "1234.5" again as invariant text. Empty
        ' text fails the parse and yields Nothing, so an empty demand field blocks the save at the
        ' check below.
        Dim demandaContratada As String = ValorNumericoSql(Replace(Replace(txtDemandaContratada.Text, ".", ""), ",", "."))
        Dim demandaFP As String = ValorNumericoSql(Replace(Replace(txtDemandaFP.Text, ".", ""), ",", "."))
        Dim demandaPonta As String = ValorNumericoSql(Replace(Replace(txtDemandaPonta.Text, ".", ""), ",", "."))
        Dim codigoUC As String = ValorNumericoSql(txtCodUC.Text)
        Dim codigoEnderecoEntrega As String = ValorNumericoSql(txtCodigoEnderecoEntrega.Text)
        ' The first five characters of the tariff class text are its padded id. For example "00042
        ' / Desc" gives "00042", which becomes "42".
        Dim codigoClasseTarifaria As String = ValorNumericoSql(Strings.Left(txtClasseTarifaria.Text, 5))

        ' Each Nothing means unparsable text. The delivery code is checked only when something is
        ' typed, and the tariff class is checked only for group B.
        If demandaContratada Is Nothing OrElse demandaFP Is Nothing OrElse demandaPonta Is Nothing OrElse codigoUC Is Nothing OrElse ValorNumericoSql(txtCodConsNovo.Text) Is Nothing _
            OrElse (txtCodigoEnderecoEntrega.Text <> "" AndAlso codigoEnderecoEntrega Is Nothing) _
            OrElse (Strings.Right(cmbGrupo.Text, 1) = "B" AndAlso codigoClasseTarifaria Is Nothing) Then
            MsgBox("Há campos numéricos com valor inválido.", MsgBoxStyle.Critical, "Erro ao salvar") : Exit Sub
        End If

        ' The block applies only to type "C". For "R" the new code is a claimant id, so it may
        ' equal the current consumer id.
        If txtCodConsNovo.Text = txtCodConsAtual.Text And txtTipo.Text = "C" Then
            MsgBox("Não é possível transferir pois o código do consumidor atual e novo são iguais.", MsgBoxStyle.Critical, "Erro ao salvar")
            Exit Sub
        End If

        ' txtZlc holds the zlc split by dashes, e.g. "123-45-678901". Positions 1-3, 5-6 and 8-13
        ' take back "123", "45" and "678901" without the dashes.
        Dim idConvenioConsAtual As Integer = GetConvenioConsumidor(txtUnidIdFatwin.Text, Mid(txtZlc.Text, 1, 3), Mid(txtZlc.Text, 5, 2), Mid(txtZlc.Text, 8, 6))
        If idConvenioConsAtual > 0 Then

            ' res is True when the user answers No. DefaultButton2 makes No the default, so a
            ' quick Enter cancels the transfer.
            Dim res As Boolean = MsgBox("Unidade consumidora possui convênio, se continuar ele será removido!" & vbCrLf & vbCrLf & "Deseja, mesmo assim, executar o serviço selecionado?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No
            If res Then Exit Sub

            MsgBox("Para continuar com o convênio faça a transferência e depois cadastre o novo convênio." & vbCrLf & vbCrLf & "Ser for um novo consumidor, após a transferência avise ao faturamento para importar, assim libera o cadastro de convênio pelo MelreLia.", MsgBoxStyle.Information)

        End If

        Dim codigoConsumidorNovo As Integer
        Dim sql As String = ""


        ' A claimant is copied into consumidor with INSERT ... SELECT from reclamante. The
        ' new-holder fields are then reloaded from the inserted row.
        If txtTipo.Text = "R" Then

            codigoConsumidorNovo = txtCodConsNovo.Text

            'Passa o consumidor para tabela de consumidores
            sql = "INSERT INTO `consumidor` (`nome`, `tipo`, `cpf_cnpj`, `rg`, `orgao_expedicao`, `id_nacionalidade`, `descricao_nacionalidade`, `ie`, `email`, `telefone`, `celular`, `fax`, `observacao`, `nome_pai`, `nome_mae`, `conta_corrente`, `agencia`, `id_banco`, `descricao_banco`, `data_nascimento`, `uf_nascimento`, `matricula`, `profissao`, `estado_civil`, `data_cadastro`, `consreg_fatwin`, `id_usuario`, `data_hora_usuario`, `id_endereco`, `endereco`, `numero`, `complemento`, `quadra`, `lote`, `bairro`, `distrito`, `municipio`, `cep`, `uf`, `img_tipo_c`) "
            sql &= "(SELECT `nome`, `tipo`, `cpf_cnpj`, `rg`, `orgao_expedicao`, `id_nacionalidade`, `descricao_nacionalidade`, `ie`, `email`, `telefone`, `celular`, `fax`, `observacao`, `nome_pai`, `nome_mae`, `conta_corrente`, `agencia`, `id_banco`, `descricao_banco`, `data_nascimento`, `uf_nascimento`, `matricula`, `profissao`, `estado_civil`, `data_cadastro`, `consreg_fatwin`, `id_usuario`, `data_hora_usuario`, `id_endereco`, `endereco`, `numero`, `complemento`, `quadra`, `lote`, `bairro`, `distrito`, `municipio`, `cep`, `uf`, `img_tipo_c` "
            sql &= "FROM `reclamante` "
            sql &= "WHERE `id` = " & codigoConsumidorNovo & ") "
            If Executar(sql, True, True) Then

                ' LocalizarConsumidor(Integer) fills the new-holder fields with the inserted
                ' consumer and sets txtTipo to "C". From here on, the code written to uc is the
                ' new consumer id, not the claimant id.
                Dim codigoConsumidorInserido As Integer = GetLastInsertID("consumidor")
                LocalizarConsumidor(codigoConsumidorInserido)

                'Limpa a tabela reclamante
                sql = "DELETE FROM `reclamante` WHERE `id` = " & codigoConsumidorNovo & " "
                ' The result of the delete is not checked, so the flow goes on whether or not the
                ' claimant row is removed.
                Executar(sql, True, True)

            Else
                ' If the insert fails, nothing further runs, and uc is not changed.
                Exit Sub
            End If

        End If


        ' COMMIT follows only a successful uc update, and ROLLBACK runs otherwise. The consumer
        ' insert and claimant delete above run before this point.
        Executar("START TRANSACTION;", True, True)

        'Salva auditoria da UC antes de alterar
        SalvarAuditoria("uc", IdUC, "O", protocolo, 0, codigoClassificacaoComercial)

        ' Two history entries are recorded under the current consumer code. The second one also
        ' stores the previous holder's name and CPF/CNPJ. The description comes from
        ' classificacao_comercial.
        GravarHistoricoOs("{" & protocolo & "- 2} " & codigoClassificacaoComercial & "-" & GetValorCampoTabela("descricao", "classificacao_comercial", "id='" & codigoClassificacaoComercial & "'", "", True) & ": INCLUÍDA/CONCLUÍDA.", txtCodUC.Text, txtCodConsAtual.Text, 0, protocolo, 2, "0")
        GravarHistoricoOs("{" & protocolo & "- 2} " & codigoClassificacaoComercial & "-" & GetValorCampoTabela("descricao", "classificacao_comercial", "id='" & codigoClassificacaoComercial & "'", "", True) & ": CONSUMIDOR ANTERIOR:" & txtNomeConsAtual.Text & " / " & txtCPFConsAtual.Text, txtCodUC.Text, txtCodConsAtual.Text, 0, protocolo, 2, "0")

        'INCLUI NOVO CONSUMIDOR
        sql = "UPDATE `uc` SET"
        ' Class items look like "0001 - Desc", the form LocalizarUC searches with. Left 4 gives
        ' the id, and Mid from character 8 skips the seven-character "0001 - " prefix.
        sql &= "`id_classe`                           = " & Strings.Left(cmbClasse.SelectedItem.ToString(), 4) & ", "
        sql &= "`descricao_classe`                    = '" & SetStringMySql(Mid(cmbClasse.SelectedItem.ToString(), 8), False) & "', "
        If Strings.Right(cmbGrupo.Text, 1) = "B" Then
            sql &= "`id_classe_tarifaria`                 = " & codigoClasseTarifaria & ", "
            ' "00042 / " is eight characters, so Mid from 9 keeps only the tariff description.
            sql &= "`descricao_classe_tar`                = '" & SetStringMySql(Mid(txtClasseTarifaria.Text, 9), False) & "', "
        Else
            ' Groups other than B have their tariff class set to NULL.
            sql &= "`id_classe_tarifaria`                 = NULL, "
            sql &= "`descricao_classe_tar`                = NULL, "
        End If
        ' The first five characters of the bank text are the bank id, and text from the ninth
        ' character on is the description.
        If cmbBanco.SelectedIndex >= 0 Then
            sql &= "`id_banco` = " & Mid(cmbBanco.Text, 1, 5) & ", "
            sql &= "`descricao_banco` = '" & SetStringMySql(Mid(cmbBanco.Text, 9), False) & "', "

            Dim idBanco As Integer = Strings.Left(cmbBanco.SelectedItem.ToString, 5)
            Dim idBancoPadrao As Integer = 0
            Dim codigoCnab As String = ""
            GetInfoBancoPadrao(idBancoPadrao, codigoCnab, "C")

            ' When the chosen bank is the default one, agency and account are cleared, so empty
            ' strings are written just below.
            If idBanco = idBancoPadrao Then

                txtAgencia.Clear()
                txtContaCorrente.Clear()

            End If

        Else

            ' With no bank selected, the default bank and the second value from GetInfoBancoPadrao
            ' are written. Agency and account are cleared.
            Dim idBancoPadrao As Integer = 0
            Dim descricaoBancoPadrao As String = ""
            GetInfoBancoPadrao(idBancoPadrao, descricaoBancoPadrao, "C")

            sql &= "`id_banco` = " & idBancoPadrao & ", "
            sql &= "`descricao_banco` = '" & SetStringMySql(descricaoBancoPadrao, False) & "', "

            txtAgencia.Clear()
            txtContaCorrente.Clear()

        End If

        sql &= "`conta_corrente` = '" & SetStringMySql(txtContaCorrente.Text, True) & "', "
        sql &= "`agencia` = '" & SetStringMySql(txtAgencia.Text, True) & "', "
        sql &= " `grupo`='" & Strings.Right(cmbGrupo.Text, 1) & "',"
        sql &= " `id_consumidor` = " & ValorNumericoSql(txtCodConsNovo.Text) & ","
        sql &= " `nome` = '" & SetStringMySql(txtNomeConsNovo.Text, False) & "', "
        sql &= " `cpf_cnpj` = '" & SetStringMySql(txtCPFConsNovo.Text, False) & "', "
        ' MySQL evaluates single-table UPDATE assignments left to right, so `cpf_cnpj` here is the
        ' value set just above. A 14-character value gives 'F', and any other length gives 'J'.
        sql &= " `tipo` = IF(LENGTH(`cpf_cnpj`) = 14, 'F', 'J'), "
        sql &= " `rg` = '" & SetStringMySql(txtRgConsNovo.Text, False) & "', "
        sql &= " `telefone` = '" & SetStringMySql(txtTelefone.Text, False) & "', "
        sql &= " `fax` = '" & SetStringMySql(txtFax.Text, False) & "', "
        sql &= " `celular` = '" & SetStringMySql(txtCelular.Text, False) & "', "
        ' An empty delivery code stores NULL. Otherwise the value parsed at the top of the method
        ' is used.
        If txtCodigoEnderecoEntrega.Text <> "" Then sql &= " `id_endereco_entrega` = " & codigoEnderecoEntrega & "," Else sql &= " `id_endereco_entrega` = NULL,"
        sql &= " `endereco_entrega` = '" & SetStringMySql(txtEnderecoEntrega.Text, False) & "', "
        sql &= " `cidade_entrega` = '" & SetStringMySql(txtMunicipioEntrega.Text, False) & "', "
        sql &= " `uf_entrega` = '" & SetStringMySql(txtUFentrega.Text, False) & "', "
        sql &= " `distrito_entrega` = '" & SetStringMySql(txtDistritoEntrega.Text, False) & "', "
        sql &= " `bairro_entrega` = '" & SetStringMySql(txtBairroEntrega.Text, False) & "', "
        sql &= " `numero_entrega` = '" & SetStringMySql(txtNumeroEntrega.Text, False) & "', "
        sql &= " `cep_entrega` = '" & SetStringMySql(txtCepEntrega.Text, False) & "', "
        sql &= " `complemento_entrega` = '" & SetStringMySql(txtComplementoEntrega.Text, False) & "', "
        sql &= " `registro_imovel` = '" & SetStringMySql(txtRegImovel.Text, False) & "', "
        sql &= " `demanda_contratada`=" & demandaContratada & ","
        sql &= " `demanda_contratada_fp`=" & demandaFP & ","
        sql &= " `demanda_contratada_ponta`=" & demandaPonta & ","
        ' The picker's Value is written whether or not the picker is checked.
        sql &= " `data_contrato_demanda`='" & Format(txtDataContrato.Value, "yyyy-MM-dd") & "',"
        sql &= " `conjunto`='" & SetStringMySql(cmbConjunto.Text, False) & "',"
        ' Phase type, connection type and region keep only the first character of the combo text.
        sql &= " `tipo_fase`='" & Strings.Left(cmbTipoFase.Text, 1) & "',"
        sql &= " `fase_ligacao`='" & SetStringMySql(cmbFaseLigacao.Text, False) & "',"
        sql &= " `tipo_ligacao`='" & Strings.Left(cmbTipoLigacao.Text, 1) & "',"
        ' Every transfer sets the grouping to 1 and clears the grouped unit.
        sql &= " `id_agrupamento`='" & "1" & "',"
        sql &= " `id_uc_agrupamento`=" & "NULL" & ","
        sql &= " `tensao`='" & SetStringMySql(cmbTensao.Text, False) & "',"
        ' SelectedItem is not Nothing here, because btSalvar_Click calls Salvar only after a due
        ' day is selected.
        sql &= " `dia_vencimento`='" & cmbDiaVencimento.SelectedItem.ToString & "', "
        sql &= " `regiao`='" & Strings.Left(cmbRegiao.Text, 1) & "',"
        sql &= " `aparelho_saude`=" & IIf(chkAparelhoSaude.Checked, 1, 0) & ","
        ' A Boolean concatenates as "True" or "False", and MySQL reads these as its TRUE and FALSE
        ' literals.
        sql &= " `vip_comercial`=" & chkVipComercial.Checked & ","
        sql &= " `qh`=" & chkQH.Checked & ","
        sql &= " `pagamento_duvidoso`=" & chkPagamentoDuvidoso.Checked & ","
        sql &= " `pagamento_governo`=" & chkPagamentoGoverno.Checked & ","
        sql &= " `vip_tecnico`=" & chkVipTecnico.Checked & ","
        sql &= " `vencimento_prox_mes`=" & chkVencimentoProxMes.Checked & ","
        sql &= " `data_hora_usuario` = '" & Format(GetDataHoraMySQL, "yyyy-MM-dd HH:mm:ss") & "',"
        sql &= " `id_usuario`='" & usuario.id & "',"
        sql &= " `aliquota_diferente`=" & chkAliquotaDiferente.Checked
        sql &= " WHERE `id`=" & codigoUC

        ' The after-change audit is written only when the uc update succeeds, before the COMMIT.
        If Executar(sql, True, True) Then

            'Salva auditoria da UC depois de alterar
            SalvarAuditoria("uc", IdUC, "U", protocolo, 0, codigoClassificacaoComercial)

            Executar("COMMIT;", True, True)

            'Gera a OS
            Dim idOs As Integer = AbrirOS(protocolo, txtCodConsAtual.Text, codigoClassificacaoComercial, txtNomeConsAtual.Text, "TRANSFERÊNCIA DE UNIDADE CONSUMIDORA", txtCodUC.Text, "", 0, "", 0, txtMotivo.Text, 0, 0)

            ' The capital-social fee is added only in cooperative mode, and only when the check
            ' for the new consumer and its consreg_fatwin returns True.
            If GetConfig("cooperativa", Nothing, "", "") = True Then

                Dim gerar_capital_social As Boolean = VerificaSeFoiGeradoCapitalSocial(txtCodConsNovo.Text, GetValorCampoTabela("consreg_fatwin", "consumidor", "id = " & ValorNumericoSql(txtCodConsNovo.Text), 0, True))

                If gerar_capital_social Then
                    Call InserirTaxaSocio(txtCodUC.Text, protocolo, idOs)
                End If
            End If

            ' The service order opened above is closed at once as completed and approved.
            ConcluirOS(protocolo, "Concluída", "Aprovada", idOs)

            ' The bank is read again from uc after the commit. If it differs from the default, the
            ' user is offered direct billing, which resets agency and account to empty.
            Dim idBancoAtual As Integer = GetValorCampoTabela("`id_banco`", "`uc`", "`id` = " & IdUC, 0, True)

            Dim idBancoPadrao As Integer = 0
            Dim codigoCnab As String = ""
            GetInfoBancoPadrao(idBancoPadrao, codigoCnab, "C")

            If idBancoAtual <> idBancoPadrao Then

                Dim res As Boolean = MsgBox("Deseja alterar o tipo de cobrança da unidade consumidora para cobrança direta?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes

                If res Then
                    sql = "UPDATE `uc` SET "
                    sql &= "`id_banco` = " & idBancoPadrao & ", "
                    sql &= "`descricao_banco` = '" & SetStringMySql(codigoCnab, False) & "', "
                    sql &= "`agencia` = '', "
                    sql &= "`conta_corrente` = '' "
                    sql &= "WHERE `id` = " & IdUC & " "

                    If Not Executar(sql, True, True) Then
                        MsgBox("Ocorreu um erro ao alterar o tipo de cobrança!" & vbCrLf & vbCrLf & "O tipo de cobrança não foi alterado.", MsgBoxStyle.Exclamation)
                        ' A failed billing change ends the method here, so the print offers are
                        ' skipped and btSalvar stays enabled.
                        Exit Sub
                    End If
                End If

            End If

            If GetConfig("atendimento.ImprimeProtocolo", Nothing, "", "") = "S" Then

                Dim FAguarde As New frmAguarde
                FAguarde.Show(Me)

                ' The new holder's name and CPF/CNPJ are read from consumidor by id. The previous
                ' holder, address and reason (when given) go into the note text.
                AtendimentoProtocolo(Me, protocolo, idOs, codigoClassificacaoComercial, Me.Text, True, GetValorCampoTabela("nome", "consumidor", "id = " & ValorNumericoSql(txtCodConsNovo.Text), "", True), GetValorCampoTabela("cpf_cnpj", "consumidor", "id = " & ValorNumericoSql(txtCodConsNovo.Text), "", True), "Consumidor Anterior: " & txtNomeConsAtual.Text & " - CPF/CNPJ: " & txtCPFConsAtual.Text & " - Endereço: " & txtEndUC.Text & " - " & txtBairroUC.Text & " - " & txtMunicipioUC.Text & " - " & txtNumeroUC.Text & IIf(txtMotivo.Text <> "", " - Motivo: " & txtMotivo.Text, "") & ".")

                FAguarde.Close()

            End If

            If MsgBox("Transferência de titularidade concluída." & vbCrLf & vbCrLf & "Imprimir Demonstrativo de Alteração Cadastral?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Concluído.") = MsgBoxResult.Yes Then
                ' Setting txtProtocolo raises TextChanged, which enables btImprimir when the
                ' protocol is numeric.
                txtProtocolo.Text = protocolo
                Dim FAguarde As New frmAguarde("Aguarde! Imprimindo...")
                FAguarde.Show(Me)
                ImprimirTranseferenciaTitularidade(txtProtocolo.Text, Me)
                FAguarde.Close()
            End If

            If MsgBox("Deseja Imprimir o Contrato de Fornecimento?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Concluído.") = MsgBoxResult.Yes Then
                Dim FAguarde As New frmAguarde("Aguarde! Imprimindo...")
                FAguarde.Show(Me)
                ImprimirContratoNovaLigacao(Me, False, txtCodUC.Text, "uc", "consumidor")
                FAguarde.Close()
            End If

            ' The debit authorization prints only when agency and account are both filled and the
            ' report setting is not empty.
            If txtAgencia.Text.Length > 0 And txtContaCorrente.Text.Length > 0 And GetConfig("sistema.rpt.AutorizacaoDebitoCC", Nothing, "", "") <> "" Then ImprimirAutorizacaoDebito("uc", IdUC, Me, False)

            If GetConfig("atendimento.30.11.01.ImprimirAutorizacao", Nothing, "", "") = "S" Then ImprimirAutorizacaoTransferencia(IdUC, protocolo, Me)

            ' Disabled after a completed transfer, so the same data cannot be submitted again from
            ' this form.
            btSalvar.Enabled = False

        Else
            ' Reached only when the uc update fails. The after-change audit, the service order and
            ' the prints are skipped.
            Executar("ROLLBACK;", True, True)
        End If

    End Sub

    ''' <summary>
    ''' Parses with invariant culture and NumberStyles.Number, which allow surrounding spaces, a
    ''' sign, "," group separators and a "." decimal point. For example " 42 " gives "42" and
    ''' "1,234.50" gives "1234.50". Empty or invalid text returns Nothing, which callers treat as
    ''' invalid input.
    ''' </summary>
    Private Function ValorNumericoSql(texto As String) As String
        Dim valor As Decimal
        If Decimal.TryParse(texto, System.Globalization.NumberStyles.Number, System.Globalization.CultureInfo.InvariantCulture, valor) Then
            Return valor.ToString(System.Globalization.CultureInfo.InvariantCulture)
        End If
        Return Nothing
    End Function

#End Region

End Class
