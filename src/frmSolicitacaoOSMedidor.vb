Imports Modulos
Imports Relatorio.UI

''' <summary>
''' A tela das solicitações de serviço na ligação da unidade consumidora, a que frmDesligamentoPedido,
''' frmDesligamentoProgramado, frmReligacaoProgramada e frmOrdemServicoTrocaLocalPadrao acrescentam os seus campos e
''' passos: mostra a unidade, a situação e o medidor dela e os contatos do consumidor, e recusa o serviço ao abrir quando
''' a unidade não o comporta. Ao salvar abre a OS no protocolo, grava o histórico e os contatos e imprime o protocolo e a
''' OS quando configurado. A escala da tela (AutoScaleMode) fica no designer de cada tela derivada, depois dos controles
''' que ela acrescenta, para que se faça uma vez sobre todos.
''' </summary>
Public Class frmSolicitacaoOSMedidor

    Protected Sub New(ByVal pProtocolo As String, ByVal pCodigoClassificacaoComercial As String, ByVal pCodigoConsumidor As Double, ByVal pCodigoUC As Double, ByVal pTI As String)
        MyBase.New(pProtocolo, pCodigoClassificacaoComercial, pCodigoConsumidor, pCodigoUC, pTI)

        ' Chamada necessária pelo Windows Form Designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Mostra a unidade, o medidor e os contatos do consumidor. Uma unidade inativa ou na situação pSituacao (D, L) não
    ''' tem o serviço, nem a que já tem uma OS dele em aberto (pCriterioAberta, quando dado): a tela diz por que não abre
    ''' ("Não é possível abrir " e pArtigo) e se fecha.
    ''' </summary>
    Protected Sub LocalizarUC(ByVal pSituacao As String, ByVal pArtigo As String, Optional ByVal pCriterioAberta As String = "")
        Dim strSQL As String = "SELECT u.`id_consumidor`, u.`nome`, u.`zlc`, u.`endereco`, u.`cidade`, u.`bairro`, u.`grupo`, u.`situacao`, u.`id_medidor`, u.`cpf_cnpj`, " &
                               "c.`email`, c.`telefone`, c.`fax`, c.`celular`, c.`cpf_cnpj` AS `cpf_cnpj_consumidor` " &
                               "FROM `uc` u LEFT JOIN `consumidor` c ON (c.`id` = u.`id_consumidor`) WHERE u.`id` = ?"
        Dim rs As ADODB.Recordset
        Dim situacao As String = ""

        'Limpa a tela
        classPrincipal.LimparForm(Me)
        txtProtocolo.Text = protocolo

        Try
            rs = classMySQL.ExecutarComParametros(strSQL, id_uc)
            If Not rs.EOF Then
                txtCodigoConsumidor.Text = rs.Fields("id_consumidor").Value.ToString
                txtCodigoUC.Text = id_uc
                txtNome.Text = rs.Fields("nome").Value.ToString
                txtSolicitante.Text = txtNome.Text
                txtEndereco.Text = rs.Fields("endereco").Value.ToString
                txtBairro.Text = rs.Fields("bairro").Value.ToString
                txtZLC.Text = rs.Fields("zlc").Value.ToString
                txtCidade.Text = rs.Fields("cidade").Value.ToString
                txtGrupo.Text = rs.Fields("grupo").Value.ToString
                cpfCnpjUc = rs.Fields("cpf_cnpj").Value.ToString
                cpfCnpjConsumidor = rs.Fields("cpf_cnpj_consumidor").Value.ToString

                situacao = rs.Fields("situacao").Value.ToString
                Select Case situacao
                    Case "L" : txtSituacao.Text = "L - Ligado"
                    Case "D" : txtSituacao.Text = "D - Desligado"
                    Case "C" : txtSituacao.Text = "C - Cortado"
                    Case "I" : txtSituacao.Text = "I - Inativado"
                End Select

                'Se houver medidor, carrega os dados dele
                If Not IsDBNull(rs.Fields("id_medidor").Value) Then LocalizarMedidor(rs.Fields("id_medidor").Value)

                MostrarContatos(rs, txtEmail, txtTelefone, txtCelular, txtFax)
            End If
            rs.Close()
        Catch ex As Exception
            classMySQL.TratarErro(Me.Name, strSQL, ex, True, True)
        End Try

        ' A recusa vem depois do Load, já no laço do ShowDialog: fechada no Load, a tela seria descartada antes dele (Mono).
        If situacao = pSituacao Or situacao = "I" Then
            BeginInvoke(New Action(Of String)(AddressOf Recusar), "Não é possível abrir " & pArtigo & " " & descricaoClassificacaoComercial & ": a unidade consumidora " & id_uc & " já está " & IIf(situacao = "I", "inativa", IIf(situacao = "D", "desligada", "ligada")) & ".")
        ElseIf pCriterioAberta <> "" AndAlso modPrincipal.ValidaOrdemServicoAberta(id_uc, pCriterioAberta) Then
            BeginInvoke(New Action(Of String)(AddressOf Recusar), "Já existe uma OS de " & descricaoClassificacaoComercial & " em aberto para a unidade consumidora " & id_uc & ".")
        End If
    End Sub

#Region "Medidor"
    Private Sub LocalizarMedidor(ByVal pIdMedidor As Integer)
        Dim strSQL As String = "SELECT `numero`, `modelo`, `fase_ligacao`, `numero_digitos`, `descricao_tipo_fase` AS `tipo_fase`, `const_kwh`, `ultima_leitura_kwh` " &
                               "FROM `" & classPrincipal.strBD_Medicao & "`.`medidor` WHERE `id` = ?"
        Dim rs As ADODB.Recordset

        Try
            rs = classMySQL.ExecutarComParametros(strSQL, pIdMedidor)
            If Not rs.EOF Then
                txtNumeroMedidor.Text = rs.Fields("numero").Value.ToString
                txtModeloMedidor.Text = rs.Fields("modelo").Value.ToString
                txtFaseMedidor.Text = rs.Fields("fase_ligacao").Value.ToString
                Select Case rs.Fields("tipo_fase").Value.ToString
                    Case "M" : txtTipoFaseMedidor.Text = "Monofásico"
                    Case "B" : txtTipoFaseMedidor.Text = "Bifásico"
                    Case "T" : txtTipoFaseMedidor.Text = "Trifásico"
                End Select
                txtConstanteKwh.Text = rs.Fields("const_kwh").Value.ToString
                txtLeituraKwh.Text = rs.Fields("ultima_leitura_kwh").Value.ToString
                If Not IsDBNull(rs.Fields("numero_digitos").Value) Then txtLeituraKwh.Text = txtLeituraKwh.Text.PadLeft(rs.Fields("numero_digitos").Value, "0"c)
            End If
            rs.Close()
        Catch ex As Exception
            classMySQL.TratarErro(Me.Name, strSQL, ex, True, True)
        End Try
    End Sub
#End Region

#Region "Salvar/Cancelar"
    Private Sub btSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSalvar.Click
        Salvar()
    End Sub

    Private Sub Salvar()
        Dim imprimiu As Boolean
        Dim exibirAguarde As Apoio.UI.frmAguarde

        'Validando a inclusão
        If Not Validar() Then Exit Sub

        If MsgBox("Deseja salvar os dados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub

        'amarrando o protocolo ao lote
        classPrincipal.InserirRegistro(protocolo, codigoClassificacaoComercial, "F")

        'Abre a OS
        subProtocolo = classPrincipal.AbrirOS(protocolo, id_consumidor, codigoClassificacaoComercial, txtSolicitante.Text, txtObs.Text, id_uc, ti, 0, TipoFase())

        GravarHistorico(Inclusao())
        If txtObs.Text <> "" Then GravarHistorico(txtObs.Text)
        Gravar()

        AtualizarContatos()

        salvo = True

        'Imprime protocolo de atendimento e a OS, se habilitado
        imprimiu = ImprimirProtocolo(txtSolicitante.Text, "Unidade Consumidora: " & txtNome.Text & " - CPF/CNPJ: " & cpfCnpjUc & " - Endereço: " & txtEndereco.Text & " - " & txtBairro.Text & " - " & txtCidade.Text & Complemento() & IIf(txtObs.Text <> "", " - Observação: " & txtObs.Text, "") & ".")
        If classPrincipal.GetConfig("os.abertura.imprimirDocumentos", False, "", "") And id_uc > 0 Then
            exibirAguarde = New Apoio.UI.frmAguarde("Aguarde! Imprimindo...")
            exibirAguarde.Show(Me)
            ImprimirDocumentos()
            exibirAguarde.Close()
            imprimiu = True
        End If

        ' Depois de imprimir a tela fica aberta, só para fechar.
        If imprimiu Then
            btSalvar.Enabled = False
            btCancelar.Text = "&Fechar"
        Else
            Close()
        End If
    End Sub

    '// os campos e as regras da tela, avisando o que falta; True quando se pode salvar
    Protected Overridable Function Validar() As Boolean
        Return CamposPreenchidos(txtSolicitante)
    End Function

    '// o tipo de fase pedido na OS
    Protected Overridable Function TipoFase() As String
        Return ""
    End Function

    '// o que o histórico diz da OS incluída
    Protected Overridable Function Inclusao() As String
        Return "INCLUÍDA"
    End Function

    '// o que a tela grava além da OS e do histórico dela
    Protected Overridable Sub Gravar()
    End Sub

    '// o que o protocolo impresso diz do serviço depois da unidade
    Protected Overridable Function Complemento() As String
        Return ""
    End Function

    '// os documentos impressos na abertura da OS
    Protected Overridable Sub ImprimirDocumentos()
        modImpressao.ImprimeOS(protocolo, id_uc, IIf(txtObs.Text <> "", txtObs.Text, UCase(descricaoClassificacaoComercial)), Me.Text, Me, True, subProtocolo, "uc")
    End Sub

    '// a religação prevista (desligamento programado, troca de local do padrão) só depois de agora
    Protected Function ReligacaoPosterior(ByVal pReligacao As DateTimePicker) As Boolean
        If pReligacao.Value > classPrincipal.GetDataHoraMySQL() Then Return True
        MsgBox("A data prevista de religação deve ser posterior à data atual.", MsgBoxStyle.Exclamation, "Informação requerida")
        pReligacao.Select()
        Return False
    End Function

    '// a religação prevista na OS pSub, que a conclusão do desligamento programado lê
    Protected Sub GravarReligacao(ByVal pReligacao As Date, ByVal pSub As Integer)
        Dim strSQL As String = "UPDATE `os` SET `data_prevista_religamento` = ? WHERE `id` = ? AND `id_sub` = ?"
        Try
            classMySQL.ExecutarComParametros(strSQL, pReligacao, protocolo, pSub)
        Catch ex As Exception
            classMySQL.TratarErro(Me.Name, strSQL, ex, True, True)
        End Try
    End Sub

    Private Sub btCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancelar.Click
        Cancelar()
    End Sub

    ''' <summary>
    ''' Encerra o atendimento sem OS, avisa o porquê e fecha a tela.
    ''' </summary>
    Private Sub Recusar(ByVal pMensagem As String)
        classPrincipal.InserirRegistro(protocolo, codigoClassificacaoComercial, "F")
        salvo = True
        MsgBox(pMensagem, MsgBoxStyle.Exclamation, classPrincipal.strTituloMensagem)
        Close()
    End Sub
#End Region

End Class
