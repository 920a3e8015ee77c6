Partial Class frmConveniosTaxasDiversos
    Inherits System.Windows.Forms.Form

    'Declaração de Variável Global para utilização em outro Método

    ''' <summary>
    ''' Sub-Rotina de Exibição das Taxas Sobre Serviços Prestados com Lista Variável de Arquivo Enviado
    ''' </summary>
    Private Sub ListarDetalhesFatWinTaxas()
        'Declaração de Strings
        Dim strSql_tx As String = ""
        'Declaração de Objetos
        Dim rsDados_tx As New ADODB.Recordset
        'Declaração de Variáveis Numéricas
        Dim valor_total_tx As Double = 0

        'Limpar Listview de Taxas
        lvTaxas.Items.Clear()
        ' Lists and totals are cleared before the query. If the query fails they stay empty,
        ' because the total is only written on success.
        txtValorTotalTaxas.Clear()

        'Montar SQL de Pesquisa por Taxas em Aberto
        strSql_tx = "SELECT `id`, `codigo` AS `id_codigo`, " & _
            "(SELECT `descri` FROM `" & Modulos.classPrincipal.strBD_FatWin & "`.`codigos` WHERE `num` = `taxas`.`codigo`) AS `descricao`, " & _
            "`valor`, `dt_ini` AS `data_inicio`, `dt_fim` AS `data_termino`, `ref` AS `referencia`, `sit` "
        strSql_tx &= "FROM `" & Modulos.classPrincipal.strBD_FatWin & "`.`taxas` "
        strSql_tx &= "WHERE `unid_id` = " & Val(txtUnidIdFatwin.Text) & " "
        ' The query drops paid fees, and the loop drops "cancelado" and "Removido". The
        ' comparisons are exact, so these spellings and capitals must match the stored values.
        strSql_tx &= " AND sit<>'Pago'"
        strSql_tx &= "ORDER BY `codigo` "

        'Executa Consulta
        If Modulos.classMySQL.Consultar(strSql_tx, rsDados_tx, True, True) = True Then
            'Leitura de Registros Encontrados no Banco de Dados
            While Not rsDados_tx.EOF
                'Ignorar Faturas Canceladas/Negativadas
                If Not rsDados_tx.Fields("sit").Value.ToString = "cancelado" And Not rsDados_tx.Fields("sit").Value.ToString = "Removido" Then
                    'Adicionar na ListView de Taxas
                    lvTaxas.Items.Add(rsDados_tx.Fields("id").Value.ToString)
                    lvTaxas.Items(lvTaxas.Items.Count - 1).SubItems.Add(rsDados_tx.Fields("id_codigo").Value.ToString)
                    lvTaxas.Items(lvTaxas.Items.Count - 1).SubItems.Add(rsDados_tx.Fields("descricao").Value.ToString)
                    ' "Standard" gives thousands separators and two decimals in the current
                    ' culture, e.g. 1234.5 becomes "1.234,50" under a comma-decimal culture.
                    lvTaxas.Items(lvTaxas.Items.Count - 1).SubItems.Add(Format(rsDados_tx.Fields("valor").Value, "Standard"))
                    lvTaxas.Items(lvTaxas.Items.Count - 1).SubItems.Add(TextoData(rsDados_tx.Fields("data_inicio").Value))
                    lvTaxas.Items(lvTaxas.Items.Count - 1).SubItems.Add(TextoData(rsDados_tx.Fields("data_termino").Value))
                    lvTaxas.Items(lvTaxas.Items.Count - 1).SubItems.Add(rsDados_tx.Fields("referencia").Value.ToString)

                    'Adicionar Valor da Taxa ao Valor Total
                    valor_total_tx += rsDados_tx.Fields("valor").Value
                End If

                'Próximo Registro
                rsDados_tx.MoveNext()
            End While

            'Exibir Valor Total de Taxas
            txtValorTotalTaxas.Text = Format(valor_total_tx, "Standard")
        End If
    End Sub

    'Converte Data do Banco em Texto (Nulo vira Texto Vazio)
    Private Function TextoData(ByVal valor As Object) As String
        If IsDBNull(valor) Then Return ""
        Return CStr(valor)
    End Function

    ''' <summary>
    ''' Sub-Rotina de Exibição dos Convênios, Serviços Prestados, Devoluções, etc com Lista Variável de Arquivo Enviado (Usada no FatWin)
    ''' </summary>
    Private Sub ListarDetalhesFatWinConvenios()
        'Declaração de Strings
        Dim strSql_cv As String = ""
        ' The first four characters of the code pick the list: 9030 agreements, 9080 miscellaneous
        ' services, 9070 refunds. A row with any other prefix is read but shown nowhere and adds
        ' to no total. A code shorter than four characters is kept whole and falls through the
        ' same way.
        Dim tipo_codigo As String
        'Declaração de Objetos
        Dim rsDados_cv As New ADODB.Recordset
        'Declaração de Variáveis Numéricas
        Dim valor_total_cv As Double = 0
        ' valor_total_dv collects the 9080 rows and valor_total_dt the 9070 rows.
        Dim valor_total_dv As Double = 0
        Dim valor_total_dt As Double = 0

        'Limpar Listviews de Convênios, Diversos e Devoluções
        lvConvenios.Items.Clear()
        ' Same as for fees: a failed query leaves all three lists and totals blank.
        lvDiversos.Items.Clear()
        lvDevolucoes.Items.Clear()
        txtValorTotalConvenios.Clear()
        txtValorTotalDiverso.Clear()
        txtValorTotalDevolucoes.Clear()

        'Montar SQL de Pesquisa por Convênios em Aberto
        strSql_cv = "SELECT `id`, `convenio` AS `id_codigo`, " & _
            "(SELECT `descri` FROM `" & Modulos.classPrincipal.strBD_FatWin & "`.`codigos` WHERE `num` = `convenios`.`convenio`) AS `descricao`, " & _
            "`valor`, `dt_ini` AS `data_inicio`, `dt_fim` AS `data_termino`, `ref` AS `referencia`, `sit` "
        strSql_cv &= "FROM `" & Modulos.classPrincipal.strBD_FatWin & "`.`convenios` "
        ' Unlike the fees query, this one has no situation filter, so paid rows are returned too,
        ' and each branch below decides what to show.
        strSql_cv &= "WHERE `unid_id` = " & Val(txtUnidIdFatwin.Text) & " "
        strSql_cv &= "ORDER BY `convenio` "

        'Executa Consulta
        If Modulos.classMySQL.Consultar(strSql_cv, rsDados_cv, True, True) = True Then
            'Leitura de Registros Encontrados no Banco de Dados
            While Not rsDados_cv.EOF

                'Necessário para definir o tipo de Codigo (Serviço, Diverso, Devoluçao)
                tipo_codigo = Strings.Left(CStr(rsDados_cv.Fields("id_codigo").Value), 4)
                '*************************************
                'Começar a Diferenciar as Contas pelo TIPO de CODIGO !
                '*************************************

                Select Case tipo_codigo

                        'Adicionar na ListView de Convênios/Serviços
                    Case "9030"

                        lvConvenios.Items.Add(rsDados_cv.Fields("id").Value.ToString)
                        lvConvenios.Items(lvConvenios.Items.Count - 1).SubItems.Add(rsDados_cv.Fields("id_codigo").Value.ToString)

                        ' Unlike the other three lists, cancelled and removed agreements stay in
                        ' this list, marked with the situation in brackets and painted OrangeRed,
                        ' and their value still counts in the agreements total.
                        If rsDados_cv.Fields("sit").Value.ToString = "cancelado" Or rsDados_cv.Fields("sit").Value.ToString = "Removido" Then
                            lvConvenios.Items(lvConvenios.Items.Count - 1).SubItems.Add(rsDados_cv.Fields("descricao").Value.ToString + " (" + rsDados_cv.Fields("sit").Value.ToString + ")")
                        Else
                            lvConvenios.Items(lvConvenios.Items.Count - 1).SubItems.Add(rsDados_cv.Fields("descricao").Value.ToString)
                        End If
                        lvConvenios.Items(lvConvenios.Items.Count - 1).SubItems.Add(Format(rsDados_cv.Fields("valor").Value, "Standard"))
                        lvConvenios.Items(lvConvenios.Items.Count - 1).SubItems.Add(TextoData(rsDados_cv.Fields("data_inicio").Value))
                        lvConvenios.Items(lvConvenios.Items.Count - 1).SubItems.Add(TextoData(rsDados_cv.Fields("data_termino").Value))
                        lvConvenios.Items(lvConvenios.Items.Count - 1).SubItems.Add(rsDados_cv.Fields("referencia").Value.ToString)

                        'Pintar os itens *CANCELADOS* e *REMOVIDOS* com Outra Cor
                        If rsDados_cv.Fields("sit").Value.ToString = "cancelado" Or rsDados_cv.Fields("sit").Value.ToString = "Removido" Then
                            lvConvenios.Items(lvConvenios.Items.Count - 1).BackColor = Color.OrangeRed
                        End If
                        'Adicionar Valor do Convênio ao Valor Total
                        valor_total_cv += rsDados_cv.Fields("valor").Value


                        'Adicionar na ListView de Serviços Diversos
                    Case "9080"

                        'Ignorar Faturas Canceladas/Negativadas
                        If Not rsDados_cv.Fields("sit").Value.ToString = "cancelado" And Not rsDados_cv.Fields("sit").Value.ToString = "Removido" Then
                            lvDiversos.Items.Add(rsDados_cv.Fields("id").Value.ToString)
                            lvDiversos.Items(lvDiversos.Items.Count - 1).SubItems.Add(rsDados_cv.Fields("id_codigo").Value.ToString)
                            lvDiversos.Items(lvDiversos.Items.Count - 1).SubItems.Add(rsDados_cv.Fields("descricao").Value.ToString)
                            lvDiversos.Items(lvDiversos.Items.Count - 1).SubItems.Add(Format(rsDados_cv.Fields("valor").Value, "Standard"))
                            lvDiversos.Items(lvDiversos.Items.Count - 1).SubItems.Add(TextoData(rsDados_cv.Fields("data_inicio").Value))
                            lvDiversos.Items(lvDiversos.Items.Count - 1).SubItems.Add(TextoData(rsDados_cv.Fields("data_termino").Value))
                            lvDiversos.Items(lvDiversos.Items.Count - 1).SubItems.Add(rsDados_cv.Fields("referencia").Value.ToString)
                            'Adicionar Valor do Serviço Diverso ao Valor Total
                            valor_total_dv += rsDados_cv.Fields("valor").Value
                        End If


                        'Adicionar na ListView de Devoluções
                    Case "9070"

                        'Ignorar Faturas Canceladas/Negativadas
                        If Not rsDados_cv.Fields("sit").Value.ToString = "cancelado" And Not rsDados_cv.Fields("sit").Value.ToString = "Removido" Then
                            lvDevolucoes.Items.Add(rsDados_cv.Fields("id").Value.ToString)
                            lvDevolucoes.Items(lvDevolucoes.Items.Count - 1).SubItems.Add(rsDados_cv.Fields("id_codigo").Value.ToString)
                            lvDevolucoes.Items(lvDevolucoes.Items.Count - 1).SubItems.Add(rsDados_cv.Fields("descricao").Value.ToString)
                            lvDevolucoes.Items(lvDevolucoes.Items.Count - 1).SubItems.Add(Format(rsDados_cv.Fields("valor").Value, "Standard"))
                            lvDevolucoes.Items(lvDevolucoes.Items.Count - 1).SubItems.Add(TextoData(rsDados_cv.Fields("data_inicio").Value))
                            lvDevolucoes.Items(lvDevolucoes.Items.Count - 1).SubItems.Add(TextoData(rsDados_cv.Fields("data_termino").Value))
                            lvDevolucoes.Items(lvDevolucoes.Items.Count - 1).SubItems.Add(rsDados_cv.Fields("referencia").Value.ToString)
                            'Adicionar Valor da Devolução ao Valor Total
                            valor_total_dt += rsDados_cv.Fields("valor").Value
                        End If
                End Select

                '*************************************
                'Fim Diferenciação de Contas pelo TIPO de CODIGO.
                '*************************************

                'Próximo Registro
                rsDados_cv.MoveNext()
            End While

            'Exibir Valor Total de Convênios
            txtValorTotalConvenios.Text = Format(valor_total_cv, "Standard")

            'Exibir Valor Total de Servicos Diversos
            txtValorTotalDiverso.Text = Format(valor_total_dv, "Standard")


            'Exibir Valor Total de Devoluções
            txtValorTotalDevolucoes.Text = Format(valor_total_dt, "Standard")

        End If
    End Sub

    ''' <summary>
    ''' Looks up a consumer unit by its id, fills the customer fields, loads the lists for the unit,
    ''' and closes the form if the unit has no FatWin id.
    ''' </summary>
    Sub LocalizarUC(ByVal pIdUc As Integer)
        'Declaracoes de Strings
        Dim strSQL As String = ""
        Dim strFase As String
        Dim strSit As String
        'Declaracoes de Objetos
        Dim rsDados As New ADODB.Recordset
        'Declaração de Variáveis Inteiras
        Dim ConvenioGrupos As Integer

        strSQL = "SELECT `unid_id_fatwin`, `id_consumidor`, `grupo`, `situacao`, `nome`, `cpf_cnpj`, `endereco`, `cep`, "
        strSQL &= "`bairro`, `cidade`, `uf`, `tipo_fase`, `zlc`, `complemento`, `rg`, `numero` "
        strSQL &= "FROM `uc` "
        ' pIdUc is an Integer, so only digits reach the SQL text here.
        strSQL &= "WHERE `id` = " & pIdUc & " "

        If Modulos.classMySQL.Consultar(strSQL, rsDados, True, True) = True Then
            If rsDados.RecordCount > 0 Then

                ' The FatWin list routines read the unit id from this box, so it has to be filled
                ' before they run further down; Val turns an empty or non-numeric text into 0.
                txtUnidIdFatwin.Text = rsDados.Fields("unid_id_fatwin").Value.ToString
                txtIdUc.Text = CStr(pIdUc)
                txtIdConsumidor.Text = CStr(rsDados.Fields("id_consumidor").Value)
                'Grupo A
                rbGrupoA.Checked = IIf(rsDados.Fields("grupo").Value = "A", True, False)
                'Grupo B
                rbGrupoB.Checked = IIf(rsDados.Fields("grupo").Value = "B", True, False)

                strSit = rsDados.Fields("situacao").Value.ToString
                ' A code outside these five leaves whatever text the box already held. The same
                ' applies to the phase below.
                Select Case strSit
                    Case "L"
                        txtSituacao.Text = "Ligado"
                    Case "D"
                        txtSituacao.Text = "Desligado"
                    Case "C"
                        txtSituacao.Text = "Cortado"
                    Case "I"
                        txtSituacao.Text = "Inativado"
                    Case "N"
                        txtSituacao.Text = "Não Cortado"
                End Select

                strFase = rsDados.Fields("tipo_fase").Value.ToString
                Select Case strFase
                    Case "M"
                        txtTipoFase.Text = "Monofásico"
                    Case "B"
                        txtTipoFase.Text = "Bifásico"
                    Case "T"
                        txtTipoFase.Text = "Trifásico"
                End Select

                txtNomeRazaoSocial.Text = rsDados.Fields("nome").Value.ToString

                'Exibir CPF ou CNPJ do Cliente de Acordo com a Flag de Numero de Dígitos Possíveis
                txtCpfCnpj.Text = rsDados.Fields("cpf_cnpj").Value.ToString
                ' 11 digits are formatted as CPF and 14 as CNPJ. Any other length, including
                ' empty, is shown as stored.
                Select Case Len(txtCpfCnpj.Text)
                    Case 11
                        txtCpfCnpj.Text = Modulos.classPrincipal.FormatCpf(txtCpfCnpj.Text)
                    Case 14
                        txtCpfCnpj.Text = Modulos.classPrincipal.FormatCnpj(txtCpfCnpj.Text)
                End Select

                txtEndereco.Text = rsDados.Fields("endereco").Value.ToString
                txtCep.Text = rsDados.Fields("cep").Value.ToString
                txtBairro.Text = rsDados.Fields("bairro").Value.ToString
                txtMunicipio.Text = rsDados.Fields("cidade").Value.ToString
                txtUf.Text = rsDados.Fields("uf").Value.ToString
                ' This box gets the raw phase letter, while txtTipoFase above gets its label.
                txtFaseLigacao.Text = rsDados.Fields("tipo_fase").Value.ToString
                txtZlc.Text = rsDados.Fields("zlc").Value.ToString
                txtComplemento.Text = rsDados.Fields("complemento").Value.ToString
                txtRg.Text = rsDados.Fields("rg").Value.ToString
                txtNumero.Text = rsDados.Fields("numero").Value.ToString

                ' Any value other than "S", including Nothing when the field was never assigned,
                ' takes the non-FatWin branch.
                If integracao_fatwin = "S" Then
                    Call ListarDetalhesFatWinConvenios()
                    Call ListarDetalhesFatWinTaxas()
                Else
                    Call ListarDetalhes()
                End If

                ConvenioGrupos = tabPrincipal.SelectedIndex

                Select Case ConvenioGrupos

                    Case 0, cmbConvenios.Items.Count = 0
                        Call CarregaConvenios()

                    Case 1, cmbTaxas.Items.Count = 0
                        Call CarregaTaxas()

                    Case 2, cmbDiversos.Items.Count = 0
                        Call CarregaDiversos()

                    Case 3, cmbDevolucoes.Items.Count = 0
                        Call CarregaDevolucoes()

                End Select
            Else

                btLimparFormUC.PerformClick()

            End If
        Else
            btLimparFormUC.PerformClick()
        End If

        ' This check runs whether or not the lookup found the unit, so an empty or zero FatWin id
        ' left by either path closes the form.
        If txtUnidIdFatwin.Text = "0" Or txtUnidIdFatwin.Text = "" Then
            MsgBox("A unidade consumidora selecionada ainda não foi exportada para o Fatwin!" & vbCrLf & vbCrLf & _
            "Faça a exportação das ligações novas para o Fatwin e tente novamente.", MsgBoxStyle.Exclamation)
            Me.Close()
        End If

        ' Selecting the whole id lets the next unit number be typed straight over the current one.
        txtIdUc.Select()
        txtIdUc.SelectAll()
    End Sub

    'Executa Pesquisa e Exibe Dados do Cliente Desejado no Formulário
    Private Sub txtIdUc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtIdUc.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtIdUc.Text = "" Then
                btLimparFormUC.PerformClick()
            Else
                ' The key press is suppressed only when a lookup runs, so Enter does not also
                ' reach the text box.
                e.SuppressKeyPress = True
                ' The lookup runs only if the typed digits fit the Integer range, since the key
                ' filter limits which characters are typed but not how many.
                Dim idUc As Integer
                If Integer.TryParse(txtIdUc.Text, idUc) Then
                    LocalizarUC(idUc)
                End If
            End If
        End If
    End Sub
    'Bloqueia Teclas *Nao Numericas*
    Private Sub txtIdUc_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIdUc.KeyPress
        Modulos.classPrincipal.SomenteInteger(e.KeyChar, txtIdUc, False)
    End Sub

    'Bloqueia Teclas *Nao Numericas*
    Private Sub txtValorConvenio_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtValorConvenio.KeyPress
        Modulos.classPrincipal.SomenteDouble(e.KeyChar, Me.txtValorConvenio, False)
    End Sub
    'Bloqueia Teclas *Nao Numericas*
    Private Sub txtValorDevolucao_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtValorDevolucao.KeyPress
        Modulos.classPrincipal.SomenteDouble(e.KeyChar, Me.txtValorDevolucao, False)
    End Sub
    'Bloqueia Teclas *Nao Numericas*
    Private Sub txtValorDiverso_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtValorDiverso.KeyPress
        Modulos.classPrincipal.SomenteDouble(e.KeyChar, Me.txtValorDiverso, False)
    End Sub
    'Bloqueia Teclas *Nao Numericas*
    Private Sub txtValorTaxa_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtValorTaxa.KeyPress
        Modulos.classPrincipal.SomenteDouble(e.KeyChar, Me.txtValorTaxa, False)
    End Sub


    'Formatar Valor para o Padrão "R$ 9999,99 / "Standard" 
    Private Sub txtValorConvenio_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValorConvenio.LostFocus
        If txtValorConvenio.Text = "" Then
            txtValorConvenio.Text = "0,00"
            Exit Sub
        Else
            ' A value already formatted, such as "1.234,50", parses back to the same number when
            ' the box loses focus again, as long as the culture does not change.
            txtValorConvenio.Text = Format(Convert.ToDouble(txtValorConvenio.Text), "Standard")
        End If
    End Sub
    'Formatar Valor para o Padrão "R$ 9999,99 / "Standard" 
    Private Sub txtValorDevolucao_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValorDevolucao.LostFocus
        If txtValorDevolucao.Text = "" Then
            txtValorDevolucao.Text = "0,00"
            Exit Sub
        Else
            txtValorDevolucao.Text = Format(Convert.ToDouble(txtValorDevolucao.Text), "Standard")
        End If
    End Sub
    'Formatar Valor para o Padrão "R$ 9999,99 / "Standard" 
    Private Sub txtValorDiverso_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValorDiverso.LostFocus
        If txtValorDiverso.Text = "" Then
            txtValorDiverso.Text = "0,00"
            Exit Sub
        Else
            txtValorDiverso.Text = Format(Convert.ToDouble(txtValorDiverso.Text), "Standard")
        End If
    End Sub
    'Formatar Valor para o Padrão "R$ 9999,99 / "Standard" 
    Private Sub txtValorTaxa_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValorTaxa.LostFocus
        If txtValorTaxa.Text = "" Then
            txtValorTaxa.Text = "0,00"
            Exit Sub
        Else
            txtValorTaxa.Text = Format(Convert.ToDouble(txtValorTaxa.Text), "Standard")
        End If
    End Sub

End Class
