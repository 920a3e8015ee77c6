' Menu and button handlers on the service-order viewing form that print the documents for the
' order being viewed. Most handlers follow one pattern: show a wait form owned by this form, call
' a printing routine with the fields os_id, os_id_sub and id_uc plus text from the form's boxes,
' then close the wait form. Many calls also pass a unit table name, which is "uc_nova_ligacao"
' when the uc_nova_ligacao flag is set and "uc" otherwise. The sketch handlers choose their
' routine from a configuration key. The save handler writes the justification back to
' os_conclusao, and the inspection-term handler builds a Crystal report directly from two queries.
Imports GemBox.Spreadsheet
Imports Modulos.classPrincipal
Imports Modulos.classGlobal
Imports Relatorio.UI
Partial Public Class frmOrdemServicoVisualizacao
    Inherits System.Windows.Forms.Form

#Region "Declaração de variáveis locais"

#End Region
    Private Sub mnuImpLigacaoNova_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuImpLigacaoNova.Click
        '-- 30.01 ligação nova
        Dim frmAguarde As New Apoio.UI.frmAguarde
        ' Show(Me) makes the wait form owned by this form so it stays in front of it. The print
        ' call below runs on the same thread, so the wait form stays up until that call returns
        ' and Close runs.
        frmAguarde.Show(Me)

        ' The last argument names the table that holds the unit, so a unit flagged as a new
        ' connection is read from uc_nova_ligacao instead of uc.
        ImprimeOS(os_id, _
                  id_uc, _
                  "SOLICITAÇÃO DE LIGAÇÃO DEFINITIVA DE ENERGIA ELÉTRICA", _
                  "30.01 LIGAÇÃO NOVA", _
                  Me, True, os_id_sub, IIf(uc_nova_ligacao, "uc_nova_ligacao", "uc"))
        frmAguarde.Close()
    End Sub
    ''' <summary>
    ''' Prints the new-connection contract. The party table is always "consumidor" here, while
    ''' btImpContratoNovaLigacao picks it from the radio buttons.
    ''' </summary>
    Private Sub mnuContratoNovaLigacao_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuContratoNovaLigacao.Click
        Dim frmAguarde As New Apoio.UI.frmAguarde
        frmAguarde.Show(Me)

        ImprimirContratoNovaLigacao(Me, True, id_uc, IIf(uc_nova_ligacao, "uc_nova_ligacao", "uc"), "consumidor")
        frmAguarde.Close()
    End Sub
    Private Sub mnuVistoria_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuVistoria.Click
        ' vistoria
        Dim frmAguarde As New Apoio.UI.frmAguarde
        frmAguarde.Show(Me)

        ImprimeOS(os_id, _
                  id_uc, _
                  "VISTORIA PARA TROCA LOCAL DO PADRÃO", _
                  "30.01.01 VISTORIA", _
                  Me, True, os_id_sub, IIf(uc_nova_ligacao, "uc_nova_ligacao", "uc"))
        frmAguarde.Close()
    End Sub
    ''' <summary>
    ''' Uses the same report routine as btImpVistoria, but with an empty first text and the form
    ''' title as the second text.
    ''' </summary>
    Private Sub mnuVistoriaUnidadeConsumidora_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuVistoriaUnidadeConsumidora.Click

        ' vistoria unidade consumidora
        Dim frmAguarde As New Apoio.UI.frmAguarde
        frmAguarde.Show(Me)

        ImprimeReprovacaoVistoriaNovaLigacao(os_id, _
                                     id_uc, _
                                     "", _
                                     "Formulário de Vistoria de Unidade Consumidora", _
                                     Me, False, os_id_sub, IIf(uc_nova_ligacao, "uc_nova_ligacao", "uc"))
        frmAguarde.Close()
    End Sub
    ''' <summary>
    ''' The order history text becomes the body of the printout. The unit table is always "uc", even
    ''' when uc_nova_ligacao is set.
    ''' </summary>
    Private Sub mnuDesligamentoPedido_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDesligamentoPedido.Click
        Dim frmAguarde As New Apoio.UI.frmAguarde
        frmAguarde.Show(Me)

        ' desligamento à pedido
        ImprimeOS(os_id, _
                  id_uc, _
                  txtHistorico.Text, _
                  "30.03 DESLIGAMENTO À PEDIDO", _
                  Me, True, os_id_sub, "uc")
        frmAguarde.Close()
    End Sub
    ''' <summary>
    ''' Prints the meter-replacement follow-up record. It makes the same call as
    ''' btImpAcompanhamento.
    ''' </summary>
    Private Sub mnuAcompTrocaMed_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAcompTrocaMed.Click

        Dim frmAguarde As New Apoio.UI.frmAguarde
        frmAguarde.Show(Me)

        ImprimirRegistroDeAcompanhamentoDeServicoDeTrocaDeMedidor(Me, id_uc, os_id, os_id_sub)
        frmAguarde.Close()
    End Sub
    ''' <summary>
    ''' This matches the request-disconnection handler except for its title and the False flag.
    ''' </summary>
    Private Sub mnuDesligamentoProgramado_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDesligamentoProgramado.Click
        Dim frmAguarde As New Apoio.UI.frmAguarde
        frmAguarde.Show(Me)

        ' desligamento programado
        ImprimeOS(os_id, _
                  id_uc, _
                  txtHistorico.Text, _
                  "30.12.06 DESLIGAMENTO PROGRAMADO", _
                  Me, False, os_id_sub, "uc")
        frmAguarde.Close()
    End Sub
    Private Sub mnuOrdemCroqui_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCroquiOrdem.Click
        Dim frmAguarde As New Apoio.UI.frmAguarde
        frmAguarde.Show(Me)

        ' sistema.rpt.croqui.SubImpressao picks the sketch routine; unset, or any value other than
        ' "ImprimeCroquiOSSelritra", falls back to ImprimeCroquiOS.
        Dim sCSO As String = GetConfig("sistema.rpt.croqui.SubImpressao", "ImprimeCroquiOS", "", "")

        ' The configured value is matched as an exact string, so any other spelling takes the Case
        ' Else branch.
        Select Case sCSO

            Case "ImprimeCroquiOSSelritra"
                ' This variant takes only the order ids and the form. It gets no unit id or table
                ' name.
                ImprimeCroquiOSSelritra(Me.os_id, Me.os_id_sub, Me, False)


            Case Else
                ' The fallback here always reads the unit from "uc". btImpCroqui instead chooses
                ' the table from uc_nova_ligacao.
                ImprimeCroquiOS(os_id, os_id_sub, id_uc, Me, False, "uc")

        End Select


        frmAguarde.Close()
    End Sub
    ''' <summary>
    ''' This handler and the next two print the same sketch with ImprimeCroquiOS and ignore the
    ''' sistema.rpt.croqui.SubImpressao setting.
    ''' </summary>
    Private Sub mnuCroquiVerifiLeit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCroquiVerifiLeit.Click
        Dim frmAguarde As New Apoio.UI.frmAguarde
        frmAguarde.Show(Me)

        ImprimeCroquiOS(os_id, os_id_sub, id_uc, Me, False, "uc")
        frmAguarde.Close()
    End Sub
    Private Sub mnuCroquiAfericaoMed_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCroquiAfericaoMed.Click
        Dim frmAguarde As New Apoio.UI.frmAguarde
        frmAguarde.Show(Me)

        ImprimeCroquiOS(os_id, os_id_sub, id_uc, Me, False, "uc")
        frmAguarde.Close()
    End Sub
    Private Sub mnuCroquiTrocaMed_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCroquiTrocaMed.Click
        Dim frmAguarde As New Apoio.UI.frmAguarde
        frmAguarde.Show(Me)

        ImprimeCroquiOS(os_id, os_id_sub, id_uc, Me, False, "uc")
        frmAguarde.Close()
    End Sub
    ''' <summary>
    ''' Prints the complaint document for the current order and sub-order.
    ''' </summary>
    Private Sub btImpReclamacao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btImpReclamacao.Click
        Dim frmAguarde As New Apoio.UI.frmAguarde
        frmAguarde.Show(Me)

        ImprimirReclamacao(Me, os_id, os_id_sub, False)
        frmAguarde.Close()

    End Sub
    Private Sub btImpSolicitacao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btImpSolicitacao.Click
        ' historico e descrição
        Dim frmAguarde As New Apoio.UI.frmAguarde
        frmAguarde.Show(Me)

        ' Here the history text and the request description fill the two text arguments that the
        ' menu handlers fill with fixed titles.
        ImprimeOS(os_id, _
                  id_uc, _
                  txtHistorico.Text, _
                  txtDescrSolicitacao.Text, _
                  Me, False, os_id_sub, IIf(uc_nova_ligacao, "uc_nova_ligacao", "uc"))
        ' The protocol prints only when the setting is exactly "S" and the claimant radio button
        ' is checked. Because this uses And rather than AndAlso, GetConfig is called even when the
        ' radio button is not checked.
        If (GetConfig("atendimento.ImprimeProtocolo", Nothing, "", "") = "S" And rbReclamante.Checked = True) Then
            ' The requester's CPF/CNPJ is looked up by name, while the claimant's CPF/CNPJ and
            ' address are looked up in reclamante by the id in txtCodigoReclamante. The history
            ' part is added only when txtHistorico is not empty.
            AtendimentoProtocolo(Me, txtProtocolo.Text, txtSubProtocolo.Text, "Atendimento Comercial", "", True, txtSolicitante.Text, GetValorCampoTabela("cpf_cnpj", "consumidor", "nome = '" & SetStringMySql(txtSolicitante.Text, True) & "'", "", True), "Consumidor/Reclamante: " & txtNomeReclamante.Text & " - CPF/CNPJ: " & GetValorCampoTabela("cpf_cnpj", "reclamante", "id = '" & SetStringMySql(txtCodigoReclamante.Text, True) & "'", "", True) & " - Endereço: " & GetValorCampoTabela("CONCAT (IFNULL(endereco,''), ' - ', IFNULL(bairro,''), ' - ', IFNULL(numero,''), ' - ', IFNULL(municipio,'')) AS endereco ", "reclamante", "id = '" & SetStringMySql(txtCodigoReclamante.Text, True) & "'", "", True) & " - Motivo: " & txtMotivo.Text & IIf(txtHistorico.Text <> "", " - Histórico: " & txtHistorico.Text, "") & ".")
        End If
        frmAguarde.Close()
    End Sub
    ''' <summary>
    ''' Uses the same configuration switch as mnuOrdemCroqui, but the fallback call passes the unit
    ''' table chosen from uc_nova_ligacao.
    ''' </summary>
    Private Sub btImpCroqui_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btImpCroqui.Click
        Dim frmAguarde As New Apoio.UI.frmAguarde
        frmAguarde.Show(Me)

        Dim sCSO As String = GetConfig("sistema.rpt.croqui.SubImpressao", "ImprimeCroquiOS", "", "")

        Select Case sCSO

            Case "ImprimeCroquiOSSelritra"
                ImprimeCroquiOSSelritra(Me.os_id, Me.os_id_sub, Me, False)

            Case Else
                ImprimeCroquiOS(os_id, os_id_sub, id_uc, Me, False, IIf(uc_nova_ligacao, "uc_nova_ligacao", "uc"))

        End Select

        frmAguarde.Close()
    End Sub
    Private Sub btImpContratoNovaLigacao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btImpContratoNovaLigacao.Click
        Dim frmAguarde As New Apoio.UI.frmAguarde
        frmAguarde.Show(Me)

        ' The party table follows the radio buttons: "consumidor" when rbConsumidor is checked,
        ' otherwise "reclamante".
        ImprimirContratoNovaLigacao(Me, False, id_uc, IIf(uc_nova_ligacao, "uc_nova_ligacao", "uc"), IIf(rbConsumidor.Checked, "consumidor", "reclamante"))
        frmAguarde.Close()
    End Sub
    Private Sub btImpVistoria_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btImpVistoria.Click
        Dim frmAguarde As New Apoio.UI.frmAguarde
        frmAguarde.Show(Me)

        ' The form title is passed as the first text and the request description as the second.
        ImprimeReprovacaoVistoriaNovaLigacao(os_id, _
                                             id_uc, _
                                             "Formulário de Vistoria de Unidade Consumidora", _
                                             txtDescrSolicitacao.Text, _
                                             Me, False, os_id_sub, IIf(uc_nova_ligacao, "uc_nova_ligacao", "uc"))
        frmAguarde.Close()
    End Sub
    ''' <summary>
    ''' Same call as mnuAcompTrocaMed, so both controls print the same record.
    ''' </summary>
    Private Sub btImpAcompanhamento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btImpAcompanhamento.Click
        ' acompanhamento
        Dim frmAguarde As New Apoio.UI.frmAguarde
        frmAguarde.Show(Me)

        ImprimirRegistroDeAcompanhamentoDeServicoDeTrocaDeMedidor(Me, id_uc, os_id, os_id_sub)

        frmAguarde.Close()
    End Sub
    Private Sub btImpLaudoDanoEletrico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btImpLaudoDanoEletrico.Click
        Dim frmAguarde As New Apoio.UI.frmAguarde
        frmAguarde.Show(Me)

        ' The last argument is a fixed key string that is handed to the printing routine
        ' unchanged.
        ImprimeConclusaoEncaminhamento(Me, os_id, os_id_sub, "LAUDO_DANO_ELETRICO")
        frmAguarde.Close()
    End Sub
    Private Sub btImpAnalisePerturbacaoPeriodo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btImpAnalisePerturbacaoPeriodo.Click
        Dim frmAguarde As New Apoio.UI.frmAguarde
        frmAguarde.Show(Me)

        ' Same pattern as the damage report, with its own key string.
        ImprimeAnalisePerturbacao(Me, os_id, os_id_sub, "ANALISE_PERTURBACAO")
        frmAguarde.Close()
    End Sub
    Private Sub btImpCargaInstalada_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btImpCargaInstalada.Click
        Dim frmAguarde As New Apoio.UI.frmAguarde
        frmAguarde.Show(Me)

        ' This routine takes both choices: the party table from the radio buttons and the unit
        ' table from uc_nova_ligacao.
        ImprimeCargaInstalada(os_id, _
                              id_uc, _
                              txtHistorico.Text, _
                              txtDescrSolicitacao.Text, _
                              Me, False, os_id_sub, IIf(rbConsumidor.Checked, "consumidor", "reclamante"), IIf(uc_nova_ligacao, "uc_nova_ligacao", "uc"))
        frmAguarde.Close()
    End Sub
    ''' <summary>
    ''' Prints the full history of the order under the "HISTORICO_OS" key.
    ''' </summary>
    Private Sub btHistoricoOS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btHistoricoOS.Click
        Dim frmAguarde As New Apoio.UI.frmAguarde
        frmAguarde.Show(Me)

        HistoricoCompletoOS(Me, os_id, os_id_sub, "HISTORICO_OS")
        frmAguarde.Close()
    End Sub
    ''' <summary>
    ''' Saves only the justification text. The row is found by the protocol and sub-protocol text
    ''' boxes, not by os_id, and every value is escaped with SetStringMySql before it is quoted into
    ''' the statement.
    ''' </summary>
    Private Sub btSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSalvar.Click
        Dim strSQL As String = ""

        strSQL = "UPDATE `os_conclusao` SET "
        strSQL &= "`justificativa`='" & Modulos.classPrincipal.SetStringMySql(txtJustificativa.Text, True) & "'"
        strSQL &= " WHERE `id` = '" & Modulos.classPrincipal.SetStringMySql(txtProtocolo.Text, True) & "' "
        strSQL &= " AND `id_sub` = '" & Modulos.classPrincipal.SetStringMySql(txtSubProtocolo.Text, True) & "' "

        ' The success message appears only when Executar returns True.
        If (Modulos.classMySQL.Executar(strSQL, True, True, 0)) Then
            MsgBox("OS salva com sucesso!", MsgBoxStyle.Information, Modulos.classPrincipal.strTituloMensagem)
        End If
        ' These two lines run whether or not the update succeeded, so after one click the
        ' justification is locked on this form.
        btSalvar.Enabled = False
        txtJustificativa.ReadOnly = True
    End Sub
    ''' <summary>
    ''' Prints the installment contract, with no wait form. GetValorCampoTabela returns the default
    ''' 0 when no os_parcela row matches the protocol.
    ''' </summary>
    Private Sub btContratoParcelamento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btImpParcelamento.Click
        Dim idParcela As Double = 0

        idParcela = GetValorCampoTabela("id", "os_parcela", "protocolo='" & SetStringMySql(txtProtocolo.Text, True) & "'", 0, True)

        ' With no installment row, idParcela stays 0 and nothing is printed or shown.
        If (idParcela > 0) Then
            ImprimirContratoParcelamento(idParcela, Me, False)
        End If

    End Sub
    ''' <summary>
    ''' Prints two documents in order. The authorization reads id_uc from the os row whose id equals
    ''' the protocol text, not from the id_uc field.
    ''' </summary>
    Private Sub btImpTransferencia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btImpTransferencia.Click
        Dim frmAguarde As New Apoio.UI.frmAguarde
        frmAguarde.Show(Me)

        ImprimirTranseferenciaTitularidade(txtProtocolo.Text, Me)
        ImprimirAutorizacaoTransferencia(GetValorCampoTabela("id_uc", "os", "id='" & SetStringMySql(txtProtocolo.Text, True) & "'", 0, True), txtProtocolo.Text, Me)
        frmAguarde.Close()
    End Sub
    ''' <summary>
    ''' Same installment lookup and zero guard as btContratoParcelamento, but it prints the
    ''' installment conclusion instead.
    ''' </summary>
    Private Sub btImpParcelamentoDet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btImpParcelamentoDet.Click
        Dim idParcela As Double = 0

        idParcela = GetValorCampoTabela("id", "os_parcela", "protocolo='" & SetStringMySql(txtProtocolo.Text, True) & "'", 0, True)

        If (idParcela > 0) Then
            ImprimirConclusaoParcelamento(Me, idParcela, False)
        End If
    End Sub
    Private Sub btFormulaReprovaPoda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFormulaReprovaPoda.Click
        Dim frmAguarde As New Apoio.UI.frmAguarde
        frmAguarde.Show(Me)

        ' The fixed title heads the refusal notice, and the request description supplies its body.
        ImprimeRepovacaoPoda(Me.os_id, Me.id_uc, "INDEFERIMENTO DE SOLICITAÇÃO DE CORTE DE ÁRVORE OU PODA", Me.txtDescrSolicitacao.Text, Me, False, Me.os_id_sub, IIf(Me.uc_nova_ligacao, "uc_nova_ligacao", "uc"))

        frmAguarde.Close()
    End Sub
    ''' <summary>
    ''' Builds the inspection-term report here instead of calling a shared routine. The unit row
    ''' drives the main report, the load list drives the subreport, and os_id is passed as a
    ''' parameter.
    ''' </summary>
    Private Sub btImpTermoInspencao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btImpTermoInspencao.Click
        Dim rptToi As New CrystalDecisions.CrystalReports.Engine.ReportDocument()
        Dim strSql = ""
        Dim rsUc As New ADODB.Recordset, rsCarga As New ADODB.Recordset, frmrpt As Apoio.UI.frmRelatorio
        Dim frmAguarde As New Apoio.UI.frmAguarde
        frmAguarde.Show(Me)


        ' The class label comes from the first character of id_classe, turned into a number by +0.
        ' For example, "2" gives INDUSTRIAL because 2 < 4, "4" gives COMERCIAL, "5" gives RURAL,
        ' and "7" gives OUTROS.
        strSql = "SELECT uc.id_consumidor, uc.grupo, uc.situacao, uc.nome, uc.cpf_cnpj, uc.endereco, uc.cep, uc.bairro, uc.cidade, "
        strSql &= " uc.uf, uc.tipo_fase, uc.zlc, uc.complemento, uc.rg, uc.numero,"
        strSql &= " if(left(uc.id_classe,1)+0<4,'INDUSTRIAL', "
        strSql &= " if(left(uc.id_classe,1)+0=4,'COMERCIAL', "
        strSql &= " if(left(uc.id_classe,1)+0=6,'PODER PÚBLICO', "
        strSql &= " if(left(uc.id_classe,1)+0=9,'RESIDENCIAL', "
        strSql &= " if(left(uc.id_classe,1)+0=5,'RURAL', 'OUTROS'))))) as classe,"
        strSql &= "logotipo, id"
        ' The comma join has no join condition, so each empresa row is paired with the uc row that
        ' matches the WHERE clause.
        strSql &= " FROM uc, empresa"
        strSql &= " WHERE `id` = " & id_uc & " "

        ' A failed query shows an error. A successful query with no rows shows nothing and only
        ' closes the wait form.
        If (Modulos.classMySQL.Consultar(strSql, rsUc, True, True)) Then
            If (rsUc.RecordCount > 0) Then

                ' On a load failure the recordset and wait form are closed here, because Exit Sub
                ' skips the cleanup at the end of the method.
                Try
                    rptToi.Load(My.Application.Info.DirectoryPath & "\rel\RelTermoOcorrenciaInspecao.rpt")
                Catch ex As Exception
                    MsgBox("Não foi possível localizar o arquivo `RelTermoOcorrenciaInspecao.rpt`!", MsgBoxStyle.Critical)
                    rsUc.Close()
                    frmAguarde.Close()
                    Exit Sub
                End Try

                rptToi.SetDataSource(rsUc)

                ' The LEFT JOINs keep the uc row even when the unit has no carga rows, so an
                ' existing unit returns at least one row, with null load columns if it has no
                ' load.
                strSql = "SELECT nome,descricao,quantidade,potencia_unitario,potencia_total FROM uc "
                strSql &= " LEFT JOIN carga ON carga.id_uc=uc.id"
                strSql &= " LEFT JOIN carga_det ON carga_det.id=carga.id"
                strSql &= " WHERE uc.id=" & id_uc

                If (Modulos.classMySQL.Consultar(strSql, rsCarga, True, True)) Then
                    ' The subreport is bound only when the load query returns rows.
                    If (rsCarga.RecordCount > 0) Then
                        rptToi.Subreports("subLevantamentoCarga").SetDataSource(rsCarga)
                    End If
                    rsCarga.Close()
                End If

                ' pProtocolo receives the order id field, not the protocol text box.
                rptToi.SetParameterValue("pProtocolo", os_id)

                frmrpt = New Apoio.UI.frmRelatorio
                frmrpt.Text = "Termo de Ocorrência e Inspeção - TOI"
                frmrpt.cryRpt = rptToi
                ' The viewer is owned by this form and receives the loaded report through cryRpt
                ' before it is shown.
                frmrpt.Show(Me)
            End If
            ' The unit recordset is closed after the viewer has been shown.
            rsUc.Close()
        Else
            MsgBox("Erro ao consultar!", MsgBoxStyle.Critical)
        End If
        frmAguarde.Close()
    End Sub
End Class
