Imports Modulos

''' <summary>
''' frmAtendimentoNovaLigacao (30.01, pedido de ligação nova), aberta como frmAtendimentoComercial a abre
''' (ShowDialog com os sete argumentos: protocolo, UC, consumidor, reclamante, tipo da linha, UC nova, consumidor
''' do FatWin), sobre a empresa dos testes e uma cópia própria do banco do FatWin (classe, nf).
''' </summary>
<Collection("MelreLia")>
Public Class AtendimentoNovaLigacaoTestes
    Implements IDisposable

    Private ReadOnly amb As Ambiente
    Private ReadOnly fatwin As String

    Public Sub New(amb As Ambiente)
        Me.amb = amb
        fatwin = amb.Integracao("fatwin")
        Ambiente.Sql("INSERT INTO `classe` (`codigo`, `descricao`) VALUES ('101', 'RESIDENCIAL T'), ('902', 'PODER PUBLICO T')", fatwin)
        ' As listas que o Load carrega: só os agrupamentos de ligação nova, os bancos de consumidores (o da
        ' conta padrão escolhido), conjuntos, tensões, dias de vencimento e nacionalidades.
        Ambiente.Sql("INSERT INTO `nacionalidade` (`id`, `descricao`) VALUES (9501, 'BRASILEIRA T');" &
                     "INSERT INTO `agrupamento` (`id`, `agrupamento`, `descricao`, `ligacao_nova`) VALUES (9501, 'A1', 'ROTA T', 1), (9502, 'A2', 'CORREIO T', 0);" &
                     "INSERT INTO `banco` (`id`, `descricao`, `codigo_febraban`, `grupo`, `conta_padrao`) VALUES (9501, 'BANCO T', 1, 'C', 0), (9502, 'BANCO PADRAO T', 341, 'C', 1), (9503, 'BANCO EMPRESA T', 2, 'E', 1);" &
                     "INSERT INTO `conjunto` (`id`, `codigo`) VALUES (9501, 'CJT');" &
                     "INSERT INTO `tensao` (`id`, `tensao`) VALUES (9501, '127/220 T'), (9502, '220/380 T');" &
                     "INSERT INTO `dia_vencimento` (`id`, `dia`) VALUES (9501, 10), (9502, 20);" &
                     "INSERT INTO `tarifa_classe` (`id`, `codigo_sub_classe`, `descricao_sub_classe`, `id_classe`) VALUES (9501, 'B1', 'RESIDENCIAL T', 101);" &
                     "INSERT INTO `logra_rua` (`id`, `descricao`, `cep`, `descricao_bairro`, `descricao_distrito`, `descricao_municipio`, `descricao_uf`, `regiao_urbana`, `regiao_rural`) " &
                     "VALUES (9501, 'RUA DAS FLORES T', '88000000', 'CENTRO T', 'SEDE T', 'MUNICIPIO T', 'SC', '0', '1')", amb.Esquema)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ambiente.Sql("DELETE FROM `nacionalidade` WHERE `id` = 9501; DELETE FROM `agrupamento` WHERE `id` IN (9501, 9502);" &
                     "DELETE FROM `banco` WHERE `id` IN (9501, 9502, 9503); DELETE FROM `conjunto` WHERE `id` = 9501;" &
                     "DELETE FROM `tensao` WHERE `id` IN (9501, 9502); DELETE FROM `dia_vencimento` WHERE `id` IN (9501, 9502);" &
                     "DELETE FROM `tarifa_classe` WHERE `id` = 9501; DELETE FROM `logra_rua` WHERE `id` = 9501;" &
                     "DELETE FROM `carga_det` WHERE `id` IN (SELECT `id` FROM `carga` WHERE `responsavel` = 'TESTE NOVA LIGACAO');" &
                     "DELETE FROM `carga` WHERE `responsavel` = 'TESTE NOVA LIGACAO'", amb.Esquema)
    End Sub

    ''' <summary>Uma carga com dois equipamentos (250 W e 2 x 100 W) do consumidor, da UC ou do reclamante.</summary>
    Private Sub InserirCarga(dono As String, id As Integer)
        Dim carga = amb.Inserir("INSERT INTO `carga` (`" & dono & "`, `responsavel`) VALUES (" & id & ", 'TESTE NOVA LIGACAO')")
        Ambiente.Sql("INSERT INTO `carga_det` (`id`, `id_equipamento`, `descricao`, `quantidade`, `potencia_unitario`, `potencia_total`) " &
                     "VALUES (" & carga & ", 42, 'GELADEIRA', 1, 250, 250), (" & carga & ", 7, 'TELEVISOR', 2, 100, 200)", amb.Esquema)
    End Sub

    ''' <summary>
    ''' Abre a tela como o atendimento comercial abre (ShowDialog com dono), roda a conferência com ela aberta
    ''' (depois do Load) e a fecha. O tipo é criado pelo nome: o projeto de testes compila mesmo com a tela fora do build.
    ''' </summary>
    Private Function Abrir(conferir As Action(Of Form), ParamArray argumentos() As Object) As Tela
        Dim tela As New Tela
        tela.AoAbrir("frmAtendimentoNovaLigacao", Sub(f)
                                                      conferir(f)
                                                      f.Close()
                                                  End Sub)
        tela.Executar(Sub()
                          amb.UsarEmpresa()
                          Dim tipo = GetType(frmLogin).Assembly.GetType("MelreLia.frmAtendimentoNovaLigacao", True)
                          Tela.Mostrar(DirectCast(Activator.CreateInstance(tipo, argumentos), Form), True)
                      End Sub)
        Return tela
    End Function

    Private Shared Function C(frm As Form, nome As String) As Object
        Return Tela.Campo(frm, nome)
    End Function

    Private Shared Function Textos(combo As ComboBox) As String()
        Return combo.Items.Cast(Of Object).Select(Function(i) i.ToString).ToArray()
    End Function

    ''' <summary>O contêiner (aba ou grupo) com este nome acima do controle.</summary>
    Private Shared Function Dentro(ctl As Control, nome As String) As Boolean
        Dim p = ctl.Parent
        While p IsNot Nothing
            If p.Name = nome Then Return True
            p = p.Parent
        End While
        Return False
    End Function

    ''' <summary>
    ''' Cada controle cabe na área do seu contêiner e não cobre outro do mesmo contêiner: todos à vista e
    ''' alcançáveis. Devolve os que falham.
    ''' </summary>
    Private Shared Function ForaDoLugar(pai As Control) As List(Of String)
        Dim erros As New List(Of String)
        Dim filhos = pai.Controls.Cast(Of Control).Where(Function(c) Not TypeOf c Is ToolStrip).ToList()
        Dim area = pai.DisplayRectangle
        For i = 0 To filhos.Count - 1
            ' As abas ocupam, uma de cada vez, o mesmo lugar no TabControl.
            If Not TypeOf pai Is TabControl Then
                If Not TypeOf pai Is Form AndAlso Not area.Contains(filhos(i).Bounds) Then erros.Add(filhos(i).Name & " fora de " & pai.Name)
                For j = i + 1 To filhos.Count - 1
                    If filhos(i).Bounds.IntersectsWith(filhos(j).Bounds) Then erros.Add(filhos(i).Name & " sobre " & filhos(j).Name)
                Next
            End If
            erros.AddRange(ForaDoLugar(filhos(i)))
        Next
        Return erros
    End Function

    <Fact>
    Public Sub ConsumidorSemUcAbreComSeusDadosFaturasEmAbertoECargaEControlesNasAbas()
        Dim consumidor = amb.Inserir("INSERT INTO `consumidor` (`nome`, `cpf_cnpj`, `rg`, `orgao_expedicao`, `estado_civil`, `id_nacionalidade`, `data_nascimento`, `nome_pai`, `nome_mae`) " &
                                 "VALUES ('MARIA DA SILVA T', '123.456.789-09', '1234567', 'SSP', 'Casado', 9501, '1980-05-10', 'JOSE T', 'ANA T')")
        InserirCarga("id_consumidor", consumidor)
        ' Em aberto: sem situação ou R/J, vencidas antes de hoje; a paga e a que vence no futuro ficam de fora.
        Ambiente.Sql("INSERT INTO `nf` (`cons_id`, `numnf`, `mesano`, `valortot`, `flgst`, `datavenc`) VALUES " &
                     "(777, '1001', '01/2024', 100.50, '', '2024-02-10'), (777, '1002', '02/2024', 50.25, 'R', '2024-03-10'), " &
                     "(777, '1003', '03/2024', 80, 'P', '2024-04-10'), (777, '1004', '04/2099', 90, '', '2099-05-10'), (778, '2001', '01/2024', 10, '', '2024-02-10')", fatwin)
        Dim tela = Abrir(Sub(frm)
                             Assert.Equal("2024000001", C(frm, "txtProtocolo").Text)
                             Assert.Equal("Consumidor", C(frm, "txtTipoSolicitante").Text)
                             Assert.Equal(CStr(consumidor), C(frm, "txtCodigoConsumidor").Text)
                             Assert.Equal("MARIA DA SILVA T", C(frm, "txtNomeSolicitante").Text)
                             Assert.Equal("MARIA DA SILVA T", C(frm, "txtNomeUC").Text)
                             Assert.Equal("Casado", C(frm, "cmbEstadoCivil").Text)
                             Assert.Equal("09501 - BRASILEIRA T", C(frm, "cmbNacionalidade").Text)
                             Assert.Equal("ANA T", C(frm, "txtNomeMae").Text)
                             ' CPF: RG e órgão emissor à vista, IE escondida; o endereço do consumidor só vale para reclamante.
                             Assert.True(C(frm, "txtRg").Visible)
                             Assert.True(C(frm, "txtEmissorRG").Visible)
                             Assert.False(C(frm, "txtIe").Visible)
                             Assert.False(C(frm, "grpEndereco").Visible)

                             Dim faturas As ListView = C(frm, "lvFaturaAberto")
                             Assert.Equal({"1001|01/2024|" & Format(100.5, "#,##0.00"), "1002|02/2024|" & Format(50.25, "#,##0.00")},
                                          faturas.Items.Cast(Of ListViewItem).Select(Function(i) String.Join("|", i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))))
                             Assert.Equal("2", C(frm, "txtQtdeFaturasAberto").Text)
                             Assert.Equal(Format(150.75, "#,##0.00"), C(frm, "txtTotalFaturaAberto").Text)
                             Assert.True(C(frm, "btPesquisarDivida").Enabled)

                             Dim carga As ListView = C(frm, "lvCarga")
                             Assert.Equal({"00042", "00007"}, carga.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
                             Assert.Equal("450", C(frm, "txtTotalCarga").Text)

                             Assert.Equal({"CJT"}, Textos(C(frm, "cmbConjunto")))
                             Assert.Contains("09501 - ROTA T", Textos(C(frm, "cbAgrupamentos")))
                             Assert.DoesNotContain("09502 - CORREIO T", Textos(C(frm, "cbAgrupamentos")))
                             Assert.Equal("09502 - BANCO PADRAO T (341)", C(frm, "cbBancos").Text)
                             Assert.DoesNotContain("09503 - BANCO EMPRESA T (2)", Textos(C(frm, "cbBancos")))
                             Assert.Equal({"0101 - RESIDENCIAL T", "0902 - PODER PUBLICO T"}, Textos(C(frm, "cbClasse")))
                             Assert.Equal("0101 - RESIDENCIAL T", C(frm, "cbClasse").Text)
                             Assert.Equal("09501 / B1 - RESIDENCIAL T", C(frm, "txtClasseTarifaria").Text)
                             Assert.Contains("220/380 T", Textos(C(frm, "cbTensao")))
                             Assert.Contains("20", Textos(C(frm, "cbDataVencimento")))
                             Assert.Equal(0, C(frm, "cbTipoLigacao").SelectedIndex)
                             Assert.True(C(frm, "chkUsarEnderecoUc").Checked)

                             ' As abas em que btSalvar procura cada campo que falta, e os grupos que LocalizarEndereco limpa.
                             For Each par In {({"TabPageConsumidor", "rbDoacaoNaoAplica cmbEstadoCivil txtRg txtEmissorRG cmbNacionalidade"}),
                                              ({"TabPageUC", "cbClasse cbDataVencimento cbTipoLigacao btPesqEnderecoUc cbBancos cbTensao cbRegiao cbFase cbFaseLigacao"}),
                                              ({"tabEnderecoEntregaAgrupamento", "chkUsarEnderecoUc txtCodigoEnderecoEntrega cbAgrupamentos"}),
                                              ({"tabCargaInstalada", "lvCarga btCadastroCarga"}),
                                              ({"GroupBox4", "txtCodigoEnderecoUc txtLogradouroUc txtNumeroUc txtCepUc txtBairroUc txtUfUc"}),
                                              ({"GroupBox13", "txtCodigoEnderecoEntrega txtLogradouroEntrega txtNumeroEntrega txtCepEntrega txtUfEntrega"}),
                                              ({"grpEndereco", "txtCodigoEnderecoC txtLogradouroC txtNumeroC txtCepC txtUfC"})}
                                 For Each nome In par(1).Split(" "c)
                                     Assert.True(Dentro(C(frm, nome), par(0)), nome & " fora de " & par(0))
                                 Next
                             Next
                             Assert.Empty(ForaDoLugar(frm))
                         End Sub, "2024000001", 0, consumidor, 0, "C", True, 777)
        Assert.Empty(tela.Mensagens)
    End Sub

    <Fact>
    Public Sub UcDesligadaCarregaAUcComZonaLivroContaSeparadosEBloqueados()
        Dim consumidor = amb.Inserir("INSERT INTO `consumidor` (`nome`, `cpf_cnpj`) VALUES ('EMPRESA T LTDA', '12.345.678/0001-90')")
        Dim uc = amb.Inserir("INSERT INTO `uc` (`id_consumidor`, `nome`, `situacao`, `zlc`, `grupo`, `id_classe`, `id_classe_tarifaria`, `descricao_classe_tar`, " &
                         "`id_endereco`, `numero`, `id_endereco_entrega`, `numero_entrega`, `regiao`, `tipo_fase`, `tensao`, `dia_vencimento`, `id_banco`, " &
                         "`agencia`, `id_agrupamento`, `aparelho_saude`) VALUES (" & consumidor & ", 'UC DESLIGADA T', 'D', '00112000345', 'B', 101, 3, 'B1 RESIDENCIAL', " &
                         "9501, '123', 9501, '123', 'R', 'B', '220/380 T', '20', 9501, '0001', 9501, 1)")
        InserirCarga("id_uc", uc)
        Dim tela = Abrir(Sub(frm)
                             Assert.Equal(CStr(uc), C(frm, "txtCodigoUC").Text)
                             Assert.Equal("UC DESLIGADA T", C(frm, "txtNomeUC").Text)
                             Assert.Equal({"001", "12", "000345"}, {C(frm, "txtZona").Text, C(frm, "txtLivro").Text, C(frm, "txtConta").Text})
                             Assert.False(C(frm, "txtZona").Enabled)
                             Assert.False(C(frm, "txtConta").Enabled)
                             Assert.False(C(frm, "btPesqZLC").Enabled)
                             Assert.False(C(frm, "btPesqUCProxima").Enabled)
                             Assert.True(C(frm, "rbGrupoB").Checked)
                             Assert.Equal("0101 - RESIDENCIAL T", C(frm, "cbClasse").Text)
                             Assert.Equal("00003 / B1 RESIDENCIAL", C(frm, "txtClasseTarifaria").Text)
                             Assert.Equal({"9501", "RUA DAS FLORES T", "123", "88000000", "CENTRO T", "SC"},
                                          {C(frm, "txtCodigoEnderecoUc").Text, C(frm, "txtLogradouroUc").Text, C(frm, "txtNumeroUc").Text,
                                           C(frm, "txtCepUc").Text, C(frm, "txtBairroUc").Text, C(frm, "txtUfUc").Text})
                             Assert.Equal("Rural", C(frm, "cbRegiao").Text)
                             Assert.Equal("Bifásico", C(frm, "cbFase").Text)
                             Assert.Equal("220/380 T", C(frm, "cbTensao").Text)
                             Assert.Equal("20", C(frm, "cbDataVencimento").Text)
                             Assert.Equal("09501 - BANCO T (1)", C(frm, "cbBancos").Text)
                             Assert.Equal("0001", C(frm, "txtAgencia").Text)
                             Assert.Equal("09501 - ROTA T", C(frm, "cbAgrupamentos").Text)
                             Assert.True(C(frm, "chkAparelhoSaude").Checked)
                             ' Entrega no mesmo endereço da UC: a caixa fica marcada.
                             Assert.True(C(frm, "chkUsarEnderecoUc").Checked)
                             Assert.Equal("RUA DAS FLORES T", C(frm, "txtLogradouroEntrega").Text)
                             Assert.Equal(2, DirectCast(C(frm, "lvCarga"), ListView).Items.Count)
                             ' CNPJ: IE à vista, RG e órgão emissor escondidos.
                             Assert.True(C(frm, "txtIe").Visible)
                             Assert.False(C(frm, "txtRg").Visible)
                             Assert.False(C(frm, "txtEmissorRG").Visible)
                         End Sub, "2024000002", uc, consumidor, 0, "U", False, 0)
        Assert.Empty(tela.Mensagens)
    End Sub

    <Fact>
    Public Sub ReclamanteMostraSeuEnderecoQueVaiTambemParaAUc()
        Dim reclamante = amb.Inserir("INSERT INTO `reclamante` (`nome`, `cpf_cnpj`, `estado_civil`, `id_endereco`, `endereco`, `numero`, `cep`, `bairro`, `municipio`, `uf`) " &
                                 "VALUES ('JOAO RECLAMANTE T', '98765432100', 'Solteiro', 9501, 'RUA DAS FLORES T', '77', '88000000', 'CENTRO T', 'MUNICIPIO T', 'SC')")
        InserirCarga("id_reclamante", reclamante)
        Dim tela = Abrir(Sub(frm)
                             Assert.Equal("Reclamante", C(frm, "txtTipoSolicitante").Text)
                             Assert.Equal(CStr(reclamante), C(frm, "txtCodigoConsumidor").Text)
                             Assert.Equal("Solteiro", C(frm, "cmbEstadoCivil").Text)
                             Assert.True(C(frm, "grpEndereco").Visible)
                             Assert.Equal({"9501", "RUA DAS FLORES T", "77"}, {C(frm, "txtCodigoEnderecoC").Text, C(frm, "txtLogradouroC").Text, C(frm, "txtNumeroC").Text})
                             Assert.Equal({"9501", "RUA DAS FLORES T", "77"}, {C(frm, "txtCodigoEnderecoUc").Text, C(frm, "txtLogradouroUc").Text, C(frm, "txtNumeroUc").Text})
                             ' A entrega ainda vazia difere do endereço da UC: a caixa fica desmarcada.
                             Assert.False(C(frm, "chkUsarEnderecoUc").Checked)
                             Assert.Equal(2, DirectCast(C(frm, "lvCarga"), ListView).Items.Count)
                             Assert.False(C(frm, "btPesquisarDivida").Enabled)
                         End Sub, "2024000003", 0, 0, reclamante, "R", True, 0)
        Assert.Empty(tela.Mensagens)
    End Sub

End Class
