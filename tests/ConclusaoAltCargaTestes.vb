Imports Modulos

''' <summary>
''' frmOrdemServicoConclusaoAltCarga, a conclusão da OS 30.08, aberta como a lista de OS a abre (New com protocolo e
''' sub-protocolo, Show com dono), sobre a unidade 8801 com o medidor monofásico 8811 e o ramal 8821; um banco da
''' medição próprio.
''' </summary>
<Collection("MelreLia")>
Public Class ConclusaoAltCargaTestes
    Implements IDisposable

    ''' <summary>
    ''' Shared environment, giving the company schema, the empresa switch and the medicao copy.
    ''' </summary>
    Private ReadOnly amb As Ambiente
    Private ReadOnly medicao As String
    ''' <summary>
    ''' Both protocols of the fixtures. Written as an SQL list, it is pasted into every IN (...) of
    ''' the constructor's cleanup.
    ''' </summary>
    Private Const Protocolos As String = "2024088001, 2024088002"

    ''' <summary>
    ''' Meter 8811 is installed, single-phase, wired AN, with a last reading of 100. Meter 8812 is
    ''' vacant and wired ABN. Ramal 8821 uses phases A and N, and 8822 uses A, B and N.
    ''' </summary>
    Public Sub New(amb As Ambiente)
        Me.amb = amb
        medicao = amb.Integracao("medicao")
        Ambiente.Sql("INSERT INTO `" & medicao & "`.`medidor` (`id`, `numero`, `descricao_tipo_fase`, `fase_ligacao`, `ultima_leitura_kwh`, `situacao`) VALUES " &
                     "(8811, 'MED-8811', 'Monofásico', 'AN', 100, 'I'), (8812, 'MED-8812', 'Bifásico', 'ABN', 5, 'V');" &
                     "INSERT INTO `" & medicao & "`.`ramal` (`id`, `id_almox`, `descricao_almox`, `fase_a`, `fase_b`, `fase_c`, `fase_n`, `tipo_ligacao`, `ativo`, `situacao`) VALUES " &
                     "(8821, 1, 'RAMAL 2X10', 1, 0, 0, 1, 'A', 1, 'I'), (8822, 2, 'RAMAL 3X16', 1, 1, 0, 1, 'A', 1, 'I')")
        ' Deleting before inserting lets every run start from the same rows. Unit 8801 uses meter
        ' 8811 and ramal 8821. Neighbour 8802 has no meter and uses ramal 8822. Both protocols get
        ' an "Incluída" sub 1 with class 30.08, dated 2024-05-05 with a 10-day deadline.
        Ambiente.Sql("DELETE FROM `classificacao_comercial` WHERE `id` IN ('30.08', '30.01.01');" &
                     "INSERT INTO `classificacao_comercial` (`id`, `descricao`) VALUES ('30.08', 'ALTERAÇÃO DE CARGA'), ('30.01.01', 'VISTORIA');" &
                     "DELETE FROM `tensao`; INSERT INTO `tensao` (`id`, `tensao`) VALUES (1, '127/220'), (2, '220/380');" &
                     "DELETE FROM `uc` WHERE `id` IN (8801, 8802);" &
                     "INSERT INTO `uc` (`id`, `id_consumidor`, `nome`, `zlc`, `tipo_fase`, `fase_ligacao`, `tensao`, `id_medidor`, `numero_medidor`, `id_ramal`) VALUES " &
                     "(8801, 8800, 'CARLOS CARGA', '01.004.0001', 'M', 'AN', '127/220', 8811, 'MED-8811', 8821), (8802, 8809, 'VIZINHO', '01.004.0002', 'B', 'ABN', '127/220', 0, '', 8822);" &
                     "DELETE FROM `configuracoes` WHERE `nome` = 'atendimento.30.08.AbrirVistoria';" &
                     "INSERT INTO `configuracoes` (`nome`, `valor`) VALUES ('atendimento.30.08.AbrirVistoria', 'S');" &
                     "DELETE FROM `os` WHERE `id` IN (" & Protocolos & "); DELETE FROM `os_conclusao` WHERE `id` IN (" & Protocolos & ");" &
                     "DELETE FROM `os_historico` WHERE `id_atendimento` IN (" & Protocolos & "); DELETE FROM `rel_medidores` WHERE `id` IN (" & Protocolos & ");" &
                     "INSERT INTO `os` (`id`, `id_sub`, `data`, `id_consumidor`, `id_reclamante`, `id_uc`, `id_class_comercial`, `descr_class_comercial`, `nome`, `solicitante`, `prazo`, `status`, `id_sub_parent`) VALUES " &
                     "(2024088001, 1, '2024-05-05 09:30:00', 8800, 0, 8801, '30.08', 'ALTERAÇÃO DE CARGA', 'CARLOS CARGA', 'CARLOS', 10, 'Incluída', 0)," &
                     "(2024088002, 1, '2024-05-05 09:30:00', 8800, 0, 8801, '30.08', 'ALTERAÇÃO DE CARGA', 'CARLOS CARGA', 'CARLOS', 10, 'Incluída', 0)", amb.Esquema)
    End Sub

    ''' <summary>
    ''' Only the atendimento.30.08.AbrirVistoria setting is removed here.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Ambiente.Sql("DELETE FROM `configuracoes` WHERE `nome` = 'atendimento.30.08.AbrirVistoria'", amb.Esquema)
    End Sub

    Private Function Valor(sql As String, Optional banco As String = Nothing) As String
        ' Columns come back tab-separated and rows line-separated. Tabs are turned into "|", so
        ' "Concluída\tAprovada" compares as "Concluída|Aprovada", and several rows are split on
        ' Lf. Without a database name the query runs in amb.Esquema.
        Return Ambiente.Sql(sql, If(banco, amb.Esquema)).Replace(ControlChars.Tab, "|")
    End Function

    ''' <summary>A conclusão da OS, aberta como frmOrdemServico abre a da 30.08.</summary>
    Private Function Abrir(protocolo As Long) As Form
        ' The empresa is selected before the form is constructed, as in the other tests.
        amb.UsarEmpresa()
        ' Sub-protocol 1 is always the 30.08 order. The vistoria that the screen checks for is
        ' inserted by each test as sub 2, with id_sub_parent 1.
        Return Tela.Mostrar(New frmOrdemServicoConclusaoAltCarga(protocolo, 1))
    End Function

    ''' <summary>Data, fase e tensão da unidade e "medidor trocado" (que vem marcado).</summary>
    Private Shared Sub Preencher(frm As Form, fase As String, tensao As String, trocaMedidor As Boolean)
        ' The exchange box is set first, since grpMedidor is enabled only while it is checked (see
        ' the last test).
        CType(Tela.Campo(frm, "chkTrocaMedidor"), CheckBox).Checked = trocaMedidor
        ' Five minutes back, because a conclusion date later than now is refused and keeps the
        ' form open.
        CType(Tela.Campo(frm, "dtpConclusao"), DateTimePicker).Value = Date.Now.AddMinutes(-5)
        For Each par In {({"cmbFaseUC", fase}), ({"cmbTensaoUC", tensao})}
            Dim cmb As ComboBox = Tela.Campo(frm, par(0))
            ' Options are chosen by their exact displayed text, such as "002 - 220/380". With no
            ' match, FindStringExact gives -1, which clears the selection.
            cmb.SelectedIndex = cmb.FindStringExact(par(1))
        Next
    End Sub

    ''' <summary>
    ''' Covers a full conclusion with a new meter and a shared ramal on unit 8801.
    ''' </summary>
    <Fact>
    Public Sub ConcluiAAlteracaoDeCargaComTrocaDeMedidorERamal()
        ' A vistoria da OS, concluída e aprovada.
        Valor("INSERT INTO `os` (`id`, `id_sub`, `data`, `id_uc`, `id_class_comercial`, `status`, `status_sub`, `data_conclusao`, `id_sub_parent`) VALUES " &
              "(2024088001, 2, '2024-05-05 09:30:00', 8801, '30.01.01', 'Concluída', 'Aprovada', '2024-05-03 10:00:00', 1)")
        Dim tela As New Tela
        tela.Executar(Sub()
                          Dim frm = Abrir(2024088001)
                          ' The due date is the order date plus its deadline: 2024-05-05 + 10 days
                          ' = 15/05/2024. The meter and ramal are the ones of unit 8801.
                          Assert.Equal({"2024088001", "ALTERAÇÃO DE CARGA", "8801", "CARLOS CARGA", "15/05/2024", "Monofásico", "8811", "8821", "AN"},
                                       {"txtCodigo", "txtDescrCodComercial", "txtCodigoVar", "txtDescricaoVar", "txtDataVencto", "txtUC_Tipo_Fase", "txtCodigoMedidor", "txtCodigoRamal", "txtFaseLigacaoRamal"}.
                                       Select(Function(n) Tela.Campo(frm, n).Text).ToArray())
                          ' O medidor novo, como a pesquisa o devolve.
                          frm.GetType().GetMethod("LocalizarMedidor").Invoke(frm, {8812L})
                          ' Meter 8812 is wired ABN, so after it is located phases A and B come
                          ' checked and C does not.
                          Assert.Equal({True, True, False}, {"chkFaseA", "chkFaseB", "chkFaseC"}.Select(Function(n) CType(Tela.Campo(frm, n), CheckBox).Checked).ToArray())
                          ' This reading is stored for the outgoing meter: 8811 ends with
                          ' 150.0000, and os_conclusao records it as medidor_anterior_leitura_kwh.
                          Tela.Campo(frm, "txtUltimaLeitura").Text = "150"
                          ' O ramal novo é o do vizinho, que a unidade passa a dividir.
                          CType(Tela.Campo(frm, "chkRetiradaRamal"), CheckBox).Checked = True
                          ' Checking the ramal removal is what enables the ramal group.
                          Assert.True(CType(Tela.Campo(frm, "grpRamal"), GroupBox).Enabled)
                          frm.GetType().GetMethod("LocalizarRamal").Invoke(frm, {8822})
                          ' Ramal 8822 is already used by unit 8802, which the screen lists as its
                          ' first grouped unit.
                          Assert.Equal("8802", CType(Tela.Campo(frm, "lvRamalAgrupado"), ListView).Items(0).Text)
                          Preencher(frm, "Bifásico", "002 - 220/380", True)
                          Tela.Campo(frm, "txtOBS").Text = "CARGA AUMENTADA"
                          Tela.Campo(frm, "btConcluir").PerformClick()
                          ' A successful conclusion closes and disposes the form.
                          Assert.True(frm.IsDisposed)
                      End Sub)
        Assert.Equal({"Ordem de serviço concluída com sucesso!"}, tela.Mensagens)
        Assert.Equal("Concluída|Aprovada", Valor("SELECT `status`, TRIM(`status_sub`) FROM `os` WHERE `id` = 2024088001 AND `id_sub` = 1"))
        ' The class code is stored as 30.10, not the order's 30.08, along with the new and
        ' previous meter and ramal ids.
        Assert.Equal("CARGA AUMENTADA|8812|8811|150.0000|8822|8821|30.10",
                     Valor("SELECT `historico`, `id_medidor`, `id_medidor_anterior`, `medidor_anterior_leitura_kwh`, `id_ramal`, `id_ramal_anterior`, `id_class_comercial` FROM `os_conclusao` WHERE `id` = 2024088001"))
        ' "Bifásico" is stored as tipo_fase B, and the tension is stored as the text after the
        ' code prefix.
        Assert.Equal("8812|MED-8812|B|ABN|220/380|8822", Valor("SELECT `id_medidor`, `numero_medidor`, `tipo_fase`, `fase_ligacao`, `tensao`, `id_ramal` FROM `uc` WHERE `id` = 8801"))
        ' The old meter returns to vacant with the typed reading. The new one is installed and
        ' keeps its reading of 5.
        Assert.Equal({"8811|V|150.0000|AN", "8812|I|5.0000|ABN"}, Valor("SELECT `id`, `situacao`, `ultima_leitura_kwh`, `fase_ligacao` FROM `medidor` ORDER BY `id`", medicao).Split(ControlChars.Lf))
        ' O ramal antigo, sem outra unidade, é desativado.
        Assert.Equal({"8821|D", "8822|I"}, Valor("SELECT `id`, `situacao` FROM `ramal` ORDER BY `id`", medicao).Split(ControlChars.Lf))
        ' The meter movement is recorded as -1 for 8811, which leaves, and +1 for 8812, which
        ' enters. Ordering by quantity puts the removal first.
        Assert.Equal({"8811|-1.0000", "8812|1.0000"}, Valor("SELECT `id_medidor`, `quantidade` FROM `rel_medidores` WHERE `id` = 2024088001 ORDER BY `quantidade`").Split(ControlChars.Lf))
        Assert.Equal("ORDEM DE SERVIÇO CONCLUÍDA", Valor("SELECT `historico` FROM `os_historico` WHERE `id_atendimento` = 2024088001 AND `id_uc` = 8801"))
        ' Audit events for the protocol, in insertion order.
        Assert.Equal("O,U,O,U", Valor("SELECT GROUP_CONCAT(`evento_auditoria` ORDER BY `id_auditoria`) FROM `uc_auditoria` WHERE `protocolo` = 2024088001"))
    End Sub

    ''' <summary>
    ''' Without a meter exchange, the order still ends concluded and approved once the vistoria is
    ''' approved.
    ''' </summary>
    <Fact>
    Public Sub AlteracaoDeCargaSemTrocaDeMedidorFicaAprovada()
        Valor("INSERT INTO `os` (`id`, `id_sub`, `data`, `id_uc`, `id_class_comercial`, `status`, `status_sub`, `data_conclusao`, `id_sub_parent`) VALUES " &
              "(2024088002, 2, '2024-05-05 09:30:00', 8801, '30.01.01', 'Concluída', 'Aprovada', '2024-05-03 10:00:00', 1)")
        Dim tela As New Tela
        tela.Executar(Sub()
                          Dim frm = Abrir(2024088002)
                          Preencher(frm, "Monofásico", "001 - 127/220", False)
                          Tela.Campo(frm, "btConcluir").PerformClick()
                      End Sub)
        Assert.Equal({"Ordem de serviço concluída com sucesso!"}, tela.Mensagens)
        Assert.Equal("1", Valor("SELECT COUNT(*) FROM `os` WHERE `id` = 2024088002 AND `id_sub` = 1 AND `status` = 'Concluída' AND `status_sub` = 'Aprovada'"))
    End Sub

    ''' <summary>
    ''' A refused date must not lose what was typed. The second click, with a valid date, saves the
    ''' observation entered before the refusal.
    ''' </summary>
    <Fact>
    Public Sub DataDeConclusaoRecusadaDeixaATelaAbertaParaCorrigir()
        Valor("INSERT INTO `os` (`id`, `id_sub`, `data`, `id_uc`, `id_class_comercial`, `status`, `status_sub`, `data_conclusao`, `id_sub_parent`) VALUES " &
              "(2024088002, 2, '2024-05-05 09:30:00', 8801, '30.01.01', 'Concluída', 'Aprovada', '2024-05-03 10:00:00', 1)")
        Dim tela As New Tela
        tela.Executar(Sub()
                          Dim frm = Abrir(2024088002)
                          Preencher(frm, "Monofásico", "001 - 127/220", False)
                          Tela.Campo(frm, "txtOBS").Text = "CARGA AUMENTADA"
                          ' Amanhã: recusada, e a tela fica com o que se digitou para corrigir a data.
                          CType(Tela.Campo(frm, "dtpConclusao"), DateTimePicker).Value = Date.Now.AddDays(1)
                          Tela.Campo(frm, "btConcluir").PerformClick()
                          Assert.False(frm.IsDisposed)
                          CType(Tela.Campo(frm, "dtpConclusao"), DateTimePicker).Value = Date.Now.AddMinutes(-5)
                          Tela.Campo(frm, "btConcluir").PerformClick()
                          Assert.True(frm.IsDisposed)
                      End Sub)
        ' Both messages arrive in order, so the refusal happened before the success.
        Assert.Equal({"Você não pode concluir ou reprovar com data maior que a data atual!", "Ordem de serviço concluída com sucesso!"}, tela.Mensagens)
        Assert.Equal("CARGA AUMENTADA", Valor("SELECT `historico` FROM `os_conclusao` WHERE `id` = 2024088002"))
    End Sub

    ''' <summary>
    ''' No vistoria exists at first, so the missing-vistoria check is reached once the phases are
    ''' fixed.
    ''' </summary>
    <Fact>
    Public Sub RecusaFasesQueNaoCabemNoMedidorEVistoriaFaltandoOuAberta()
        Dim tela As New Tela
        tela.Executar(Sub()
                          Dim frm = Abrir(2024088002)
                          Preencher(frm, "Monofásico", "001 - 127/220", False)
                          ' Duas fases num medidor monofásico: a pergunta não é confirmada.
                          CType(Tela.Campo(frm, "chkFaseB"), CheckBox).Checked = True
                          ' The incompatible-phase question goes unconfirmed, so the form stays
                          ' open. Its message is checked only by prefix.
                          Tela.Campo(frm, "btConcluir").PerformClick()
                          Assert.False(frm.IsDisposed)
                          ' Com a fase certa, falta a vistoria aprovada.
                          CType(Tela.Campo(frm, "chkFaseB"), CheckBox).Checked = False
                          Tela.Campo(frm, "btConcluir").PerformClick()
                          Assert.False(frm.IsDisposed)
                          ' Com a vistoria em aberto.
                          Valor("INSERT INTO `os` (`id`, `id_sub`, `data`, `id_uc`, `id_class_comercial`, `status`, `id_sub_parent`) VALUES (2024088002, 2, NOW(), 8801, '30.01.01', 'Incluída', 1)")
                          frm = Abrir(2024088002)
                          Preencher(frm, "Monofásico", "001 - 127/220", False)
                          Tela.Campo(frm, "btConcluir").PerformClick()
                      End Sub)
        ' One message per refused click, in the order phases, missing vistoria, open vistoria.
        Assert.Equal(3, tela.Mensagens.Count)
        Assert.StartsWith("As fases de ligação estão incompatíveis com o tipo de medidor!", tela.Mensagens(0))
        Assert.Equal("É necessário haver uma vistoria de unidade consumidora concluída e aprovada no protocolo 2024088002 para que a ordem de serviço de alteração de carga possa ser concluída!", tela.Mensagens(1))
        Assert.StartsWith("Existe uma ordem de serviço de vistoria de unidade consumidora em aberto para o protocolo de atendimento 2024088002!", tela.Mensagens(2))
        ' Nothing is written by the refusals: the order stays "Incluída", there is no conclusion,
        ' and the unit keeps meter 8811.
        Assert.Equal("Incluída", Valor("SELECT `status` FROM `os` WHERE `id` = 2024088002 AND `id_sub` = 1"))
        Assert.Equal("0", Valor("SELECT COUNT(*) FROM `os_conclusao` WHERE `id` = 2024088002"))
        Assert.Equal("8811", Valor("SELECT `id_medidor` FROM `uc` WHERE `id` = 8801"))
    End Sub

    <Fact>
    Public Sub MedidorDeOutraUnidadeERecusadoComAZonaLivroContaDela()
        ' Meter 8812 is given to unit 8802 together with an 11-digit zone/book/account code.
        Valor("UPDATE `uc` SET `zlc` = '00104000002', `id_medidor` = 8812 WHERE `id` = 8802")
        Dim tela As New Tela
        tela.Executar(Sub()
                          Dim frm = Abrir(2024088002)
                          frm.GetType().GetMethod("LocalizarMedidor").Invoke(frm, {8812L})
                          Preencher(frm, "Bifásico", "002 - 220/380", True)
                          Tela.Campo(frm, "btConcluir").PerformClick()
                          Assert.False(frm.IsDisposed)
                      End Sub)
        ' The code is shown grouped as 3, 2 and 6 digits: 00104000002 becomes 001.04.000002.
        Assert.Equal({"O medidor informado pertecente a unidade consumidora 001.04.000002!" & vbNewLine & "Informe outro medidor!"}, tela.Mensagens)
    End Sub

    <Fact>
    Public Sub MedidorTrocadoHabilitaSoEntaoOsDadosDoNovoMedidor()
        ' The enabled state of grpMedidor is recorded after each change of the box: first
        ' unchecked, then checked.
        Dim habilitado As New List(Of Boolean)
        Dim tela As New Tela
        tela.Executar(Sub()
                          Dim frm = Abrir(2024088002)
                          Dim troca As CheckBox = Tela.Campo(frm, "chkTrocaMedidor")
                          Dim grupo As GroupBox = Tela.Campo(frm, "grpMedidor")
                          troca.Checked = False
                          habilitado.Add(grupo.Enabled)
                          troca.Checked = True
                          habilitado.Add(grupo.Enabled)
                      End Sub)
        ' The group follows the box: disabled when unchecked, enabled when checked.
        Assert.Equal({False, True}, habilitado)
    End Sub

End Class
