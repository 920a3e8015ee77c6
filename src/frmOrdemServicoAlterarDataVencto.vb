Imports Modulos

''' <summary>
''' 30.12.10 — troca da data de vencimento da fatura. O novo dia, um dos cadastrados em `dia_vencimento` (que
''' CarregaVencimento lista), vai para `uc`.`dia_vencimento` com a auditoria da unidade e, quando o sistema usa o
''' FatWin (bd.utilizar.fatwin = "S"), para o `diavenc` da unidade no faturamento, de onde saem as faturas. Como a
''' troca de situação (30.12.14), que também altera a unidade na hora, a OS se abre e se conclui aprovada no mesmo
''' salvamento (`os_conclusao`), com o histórico; a conclusão genérica das OS não trata este código. O registro do
''' protocolo, os contatos do consumidor e a impressão do protocolo são os das solicitações (frmSolicitacaoOS).
''' </summary>
Public Class frmOrdemServicoAlterarDataVencto

    Public Sub New(ByVal pProtocolo As String, ByVal pCodigoClassificacaoComercial As String, ByVal pZLC As String, ByVal pCodigoConsumidor As Double, ByVal pCodigoUC As Double, ByVal pTI As String)
        MyBase.New(pProtocolo, pCodigoClassificacaoComercial, pCodigoConsumidor, pCodigoUC, pTI)

        ' Chamada necessária pelo Windows Form Designer.
        InitializeComponent()
    End Sub

    Private Sub frmOrdemServicoAlterarDataVencto_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        classPrincipal.CarregaVencimento(cmbDiaVencimento, False)
        LocalizarUC()
    End Sub

    ''' <summary>
    ''' Mostra a unidade, o dia de vencimento atual e os contatos do consumidor.
    ''' </summary>
    Private Sub LocalizarUC()
        Dim strSQL As String = "SELECT u.`id_consumidor`, u.`nome`, u.`zlc`, u.`endereco`, u.`cidade`, u.`bairro`, u.`grupo`, u.`dia_vencimento`, u.`cpf_cnpj`, " &
                               "c.`email`, c.`telefone`, c.`fax`, c.`celular`, c.`cpf_cnpj` AS `cpf_cnpj_consumidor` " &
                               "FROM `uc` u LEFT JOIN `consumidor` c ON (c.`id` = u.`id_consumidor`) WHERE u.`id` = ?"
        Dim rs As ADODB.Recordset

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
                txtDiaVencimento.Text = rs.Fields("dia_vencimento").Value.ToString
                cpfCnpjUc = rs.Fields("cpf_cnpj").Value.ToString
                cpfCnpjConsumidor = rs.Fields("cpf_cnpj_consumidor").Value.ToString

                MostrarContatos(rs, txtEmail, txtTelefone, txtCelular, txtFax)
            End If
            rs.Close()
        Catch ex As Exception
            classMySQL.TratarErro(Me.Name, strSQL, ex, True, True)
        End Try
    End Sub

#Region "Salvar/Cancelar"
    Private Sub btSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSalvar.Click
        Salvar()
    End Sub

    Private Sub Salvar()
        Dim diaAtual As String = txtDiaVencimento.Text
        Dim diaNovo As String = cmbDiaVencimento.Text
        Dim alteracao As String

        'Validando a inclusão
        If Not CamposPreenchidos(txtSolicitante, cmbDiaVencimento) Then Exit Sub

        If diaNovo = diaAtual Then
            MsgBox("É necessário escolher um dia de vencimento diferente do atual.", MsgBoxStyle.Exclamation, "Atenção")
            cmbDiaVencimento.Select()
            Exit Sub
        End If

        If MsgBox("Deseja salvar os dados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub

        'amarrando o protocolo ao lote
        classPrincipal.InserirRegistro(protocolo, codigoClassificacaoComercial, "F")

        'Abre a OS
        subProtocolo = classPrincipal.AbrirOS(protocolo, id_consumidor, codigoClassificacaoComercial, txtSolicitante.Text, txtObs.Text, id_uc, ti)
        alteracao = "DIA DE VENCIMENTO ALTERADO DE " & diaAtual & " PARA " & diaNovo & "."
        GravarHistorico("INCLUÍDA")

        'O novo dia na unidade, com a auditoria de antes e de depois
        classPrincipal.SalvarAuditoria("uc", id_uc, "O", protocolo, subProtocolo, codigoClassificacaoComercial)
        If Not ExecutarSql("UPDATE `uc` SET `dia_vencimento` = ? WHERE `id` = ?", diaNovo, id_uc) Then Exit Sub
        classPrincipal.SalvarAuditoria("uc", id_uc, "U", protocolo, subProtocolo, codigoClassificacaoComercial)
        AtualizarFatWin(diaNovo)

        GravarHistorico(alteracao)
        If txtObs.Text <> "" Then GravarHistorico(txtObs.Text)

        AtualizarContatos()

        'Conclusão da OS
        classPrincipal.ConcluirOS(protocolo, "Concluída", "Aprovada", subProtocolo)
        ExecutarSql("INSERT INTO `os_conclusao` (`id`, `id_sub`, `data`, `id_class_comercial`, `descr_class_comercial`, `historico`, `justificativa`, `procedente`, `id_usuario`, `data_hora_usuario`) " &
                    "VALUES (?, ?, NOW(), ?, ?, ?, ?, 1, ?, NOW())",
                    protocolo, subProtocolo, codigoClassificacaoComercial, descricaoClassificacaoComercial, alteracao, txtObs.Text, classPrincipal.usuario.id)
        GravarHistorico("ORDEM DE SERVIÇO CONCLUÍDA C/ APROVAÇÃO")

        salvo = True

        'Imprime protocolo de atendimento, se habilitado
        ImprimirProtocolo(txtSolicitante.Text, "Unidade Consumidora: " & txtNome.Text & " - CPF/CNPJ: " & cpfCnpjUc & " - Endereço: " & txtEndereco.Text & " - " & txtBairro.Text & " - " & txtCidade.Text & " - " & alteracao & IIf(txtObs.Text <> "", " - Observação: " & txtObs.Text, "") & ".")

        MsgBox("Alteração realizada com sucesso.", MsgBoxStyle.Information, "Salvo")
        Close()
    End Sub

    ''' <summary>
    ''' O faturamento (FatWin) emite as faturas pelo `diavenc` da sua unidade (`unida`/`unidb` conforme o grupo), achada
    ''' pela zona, livro e conta da unidade, como em modFatwin.FW_AtualizaSituacaoUnidade.
    ''' </summary>
    Private Sub AtualizarFatWin(ByVal pDia As String)
        Dim strZlc As String = txtZLC.Text
        Dim strGrupo As String = Strings.Left(txtGrupo.Text, 1)

        If classPrincipal.GetConfig("bd.utilizar.fatwin", Nothing, "", "") <> "S" Then Exit Sub
        If strZlc = "" Or strGrupo = "" Then
            classPrincipal.GravaErro("[FW_ATUALIZADIAVENCIMENTO] Não encontrado dados para atualização do Fatwin. ID UC: " & Format(id_uc, "00000"), "")
            Exit Sub
        End If

        ExecutarSql("UPDATE `" & classPrincipal.strBD_FatWin & "`.`unid" & LCase(strGrupo) & "` SET `diavenc` = ? WHERE `zona` = ? AND `livro` = ? AND `conta` = ?",
                    pDia, Val(Strings.Left(strZlc, 3)), Val(Mid(strZlc, 4, 2)), Val(Strings.Right(strZlc, 6)))
    End Sub

    '// comando com marcadores ?; na falha mostra e grava o erro e devolve False
    Private Function ExecutarSql(ByVal pSql As String, ByVal ParamArray pValores() As Object) As Boolean
        Try
            classMySQL.ExecutarComParametros(pSql, pValores)
            Return True
        Catch ex As Exception
            classMySQL.TratarErro(Me.Name, pSql, ex, True, True)
            Return False
        End Try
    End Function

    Private Sub btCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancelar.Click
        Cancelar()
    End Sub
#End Region

End Class
