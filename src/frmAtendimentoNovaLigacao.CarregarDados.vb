' Fills the new-connection form's controls from MySQL rows. Each routine builds a SELECT by
' concatenating an id into the text and runs it through classMySQL.Consultar into an ADODB
' recordset. Controls are touched only when the query succeeds and returns at least one row. An
' exception while reading fields shows a message box and leaves the controls filled up to that
' point. Null columns become empty text through the "" & value & "" pattern. Combo boxes are
' matched against items that begin with a zero-padded id followed by " - ".
Imports Modulos.classPrincipal
Imports Modulos.socketCliente
Imports Modulos.classMySQL
Imports System.Net.Sockets
Imports General.mdlFuncoes
Imports Apoio
Imports ADODB
Imports Relatorio.TSBase
Imports Modulos.zModulo
Imports Outros
Imports Modulos
Imports Medicao.Leituras
Imports General
Imports Equipamentos.frmCadastroEquipGestao

Partial Public Class frmAtendimentoNovaLigacao
    Inherits System.Windows.Forms.Form

#Region "Carregar"

    ''' <summary>
    ''' Lists equipment lines joined from carga and carga_det and totals their power. pTipo chooses
    ''' the owner filter: "U" uses the form's id_uc, "C" uses id_consumidor and "R" uses
    ''' id_reclamante. Any other value adds no owner filter, so every carga row matching the join is
    ''' listed.
    ''' </summary>
    Private Sub CarregarDadosCarga(ByVal pTipo As String)

        Dim strSql As String = ""
        Dim rst As New ADODB.Recordset
        Dim intValor As Integer = 0

        ' Cleared before querying so a reload replaces the rows instead of appending. This also
        ' empties the list when the query fails or returns nothing.
        lvCarga.Items.Clear()
        strSql = "SELECT `id_equipamento`, `descricao`, `quantidade`, `potencia_unitario`, `potencia_total` "
        strSql = strSql & "FROM `carga`, `carga_det` "
        ' The join keeps only detail rows whose id matches a carga header.
        strSql = strSql & "WHERE `carga`.`id` = `carga_det`.`id` "
        Select Case pTipo
            Case "U"
                strSql = strSql & "AND `carga`.`id_uc` = " & id_uc & " "
            Case "C"
                strSql = strSql & "AND `carga`.`id_consumidor` = " & id_consumidor & " "
            Case "R"
                strSql = strSql & "AND `carga`.`id_reclamante` = " & id_reclamante & " "
        End Select
        If classMySQL.Consultar(strSql, rst, True, True) = True Then
            ' With zero rows, txtTotalCarga is not written, so any earlier total stays on screen.
            If rst.RecordCount > 0 Then
                Try
                    While rst.EOF = False
                        ' The item text is the equipment id padded to five digits (42 becomes
                        ' "00042"). The subitems that follow are added in the order description,
                        ' quantity, unit power and total power, and this order has to match
                        ' lvCarga's columns.
                        Me.lvCarga.Items.Add(Format(rst.Fields("id_equipamento").Value, "00000"))
                        Me.lvCarga.Items.Item(Me.lvCarga.Items.Count - 1).SubItems.Add("" & rst.Fields("descricao").Value & "")
                        Me.lvCarga.Items.Item(Me.lvCarga.Items.Count - 1).SubItems.Add(rst.Fields("quantidade").Value)
                        Me.lvCarga.Items.Item(Me.lvCarga.Items.Count - 1).SubItems.Add(rst.Fields("potencia_unitario").Value)
                        ' Each row's potencia_total is added into intValor, which is an Integer. A
                        ' fractional sum is therefore rounded every time it is stored back. For
                        ' example, totals of 150 and 300 give 450.
                        Me.lvCarga.Items.Item(Me.lvCarga.Items.Count - 1).SubItems.Add(rst.Fields("potencia_total").Value)
                        '
                        intValor = intValor + rst.Fields("potencia_total").Value
                        '
                        rst.MoveNext()
                    End While
                Catch ex As Exception
                    ' The total is assigned after the Try block. After an error midway,
                    ' txtTotalCarga still shows the sum of the rows read before the failure.
                    MsgBox("Erro na Sub `CarregarDadosCarga`!" & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Exclamation)
                End Try
                '
                txtTotalCarga.Text = intValor
                '
            End If
        End If

    End Sub

    ''' <summary>
    ''' Loads one consumer by id into the requester and consumer fields and marks the requester type
    ''' as "Consumidor". The Double id is concatenated straight into the SQL text.
    ''' </summary>
    Private Sub CarregarDadosConsumidor(ByVal pIdConsumidor As Double)

        Dim strSql As String = ""
        Dim rst As New ADODB.Recordset

        'Consumidor
        strSql = "SELECT * "
        strSql = strSql & "FROM `consumidor` "
        strSql = strSql & "WHERE `id` = " & pIdConsumidor & " "

        If classMySQL.Consultar(strSql, rst, True, True) = True Then
            If rst.RecordCount > 0 Then
                Try

                    txtTipoSolicitante.Text = "Consumidor"
                    ' The same name fills both the requester box and the consumer box.
                    txtNomeSolicitante.Text = "" & rst.Fields("nome").Value & ""

                    txtCodigoConsumidor.Text = pIdConsumidor
                    txtNomeConsumidor.Text = "" & rst.Fields("nome").Value & ""
                    ' FindStringExact needs a whole-item match. When nothing matches it returns
                    ' -1, which clears the selection.
                    cmbEstadoCivil.SelectedIndex = cmbEstadoCivil.FindStringExact("" & rst.Fields("estado_civil").Value & "")
                    ' A DBNull date would fail when assigned to Text, so it is cleared instead.
                    ' Any other value is converted to text by the default VB conversion.
                    If IsDBNull(rst.Fields("data_nascimento").Value) = True Then
                        txtDataNascimento.Clear()
                    Else
                        txtDataNascimento.Text = rst.Fields("data_nascimento").Value
                    End If
                    txtCpfCnpj.Text = "" & rst.Fields("cpf_cnpj").Value & ""
                    txtRg.Text = "" & rst.Fields("rg").Value & ""
                    ' Passed through classPrincipal.SetStringMySql with True, while the claimant
                    ' loader copies orgao_expedicao unchanged.
                    txtEmissorRG.Text = classPrincipal.SetStringMySql(("" & rst.Fields("orgao_expedicao").Value & ""), True)
                    txtIe.Text = "" & rst.Fields("ie").Value & ""
                    If IsDBNull(rst.Fields("id_nacionalidade").Value) = True Then
                        cmbNacionalidade.SelectedIndex = -1
                    Else
                        ' Searches by prefix for the id padded to five digits plus " - ". Id 7
                        ' looks for "00007 - ", and the separator keeps an item such as "00070 -
                        ' ..." from matching.
                        cmbNacionalidade.SelectedIndex = cmbNacionalidade.FindString(Format(rst.Fields("id_nacionalidade").Value, "00000") & " - ")
                    End If
                    txtEmailConsumidor.Text = "" & rst.Fields("email").Value & ""
                    txtTelefoneConsumidor.Text = "" & rst.Fields("telefone").Value & ""
                    txtCelularConsumidor.Text = "" & rst.Fields("celular").Value & ""
                    txtFaxConsumidor.Text = "" & rst.Fields("fax").Value & ""

                    'Nome pai e mae
                    txtNomePai.Text = "" & rst.Fields("nome_pai").Value & ""
                    txtNomeMae.Text = "" & rst.Fields("nome_mae").Value & ""

                Catch ex As Exception
                    MsgBox("Erro na Sub `CarregarDadosConsumidor`!" & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Exclamation)
                End Try
            End If
        End If


    End Sub

    ''' <summary>
    ''' Loads one claimant by id and marks the requester type as "Reclamante". The personal fields
    ''' are the same ones the consumer loader fills. The claimant's single address is also written
    ''' to both the C address group and the UC address group.
    ''' </summary>
    Private Sub CarregarDadosReclamante(ByVal pIdReclamante As Integer)

        Dim strSql As String = ""
        Dim rst As New ADODB.Recordset

        strSql = "SELECT * "
        strSql = strSql & "from `reclamante` "
        strSql = strSql & "where `id` = " & pIdReclamante & " "

        If classMySQL.Consultar(strSql, rst, True, True) = True Then
            If rst.RecordCount > 0 Then
                Try

                    txtTipoSolicitante.Text = "Reclamante"
                    txtNomeSolicitante.Text = "" & rst.Fields("nome").Value & ""

                    txtCodigoConsumidor.Text = pIdReclamante
                    txtNomeConsumidor.Text = "" & rst.Fields("nome").Value & ""
                    txtCpfCnpj.Text = "" & rst.Fields("cpf_cnpj").Value & ""
                    txtRg.Text = "" & rst.Fields("rg").Value & ""
                    txtIe.Text = "" & rst.Fields("ie").Value & ""
                    ' Uses FindString, a prefix match, unlike the consumer loader's exact match. A
                    ' stored value that matches only the start of an item selects the first such
                    ' item.
                    cmbEstadoCivil.SelectedIndex = cmbEstadoCivil.FindString("" & rst.Fields("estado_civil").Value & "")
                    If IsDBNull(rst.Fields("id_nacionalidade").Value) = True Then
                        cmbNacionalidade.SelectedIndex = -1
                    Else
                        cmbNacionalidade.SelectedIndex = cmbNacionalidade.FindString(Format(rst.Fields("id_nacionalidade").Value, "00000") & " - ")
                    End If
                    txtEmissorRG.Text = "" & rst.Fields("orgao_expedicao").Value & ""
                    txtNomePai.Text = "" & rst.Fields("nome_pai").Value & ""
                    txtNomeMae.Text = "" & rst.Fields("nome_mae").Value & ""
                    If IsDBNull(rst.Fields("data_nascimento").Value) = True Then
                        txtDataNascimento.Clear()
                    Else
                        txtDataNascimento.Text = rst.Fields("data_nascimento").Value
                    End If

                    ' The claimant's address columns go first to the C group of boxes.
                    txtCodigoEnderecoC.Text = "" & rst.Fields("id_endereco").Value & ""
                    txtLogradouroC.Text = "" & rst.Fields("endereco").Value & ""
                    txtNumeroC.Text = "" & rst.Fields("numero").Value & ""
                    txtComplementoC.Text = "" & rst.Fields("complemento").Value & ""
                    txtQuadraC.Text = "" & rst.Fields("quadra").Value & ""
                    txtLoteC.Text = "" & rst.Fields("lote").Value & ""
                    txtCepC.Text = "" & rst.Fields("cep").Value & ""
                    txtBairroC.Text = "" & rst.Fields("bairro").Value & ""
                    txtDistritoC.Text = "" & rst.Fields("distrito").Value & ""
                    txtMunicipioC.Text = "" & rst.Fields("municipio").Value & ""
                    txtUfC.Text = "" & rst.Fields("uf").Value & ""

                    txtEmailConsumidor.Text = "" & rst.Fields("email").Value & ""
                    txtTelefoneConsumidor.Text = "" & rst.Fields("telefone").Value & ""
                    txtCelularConsumidor.Text = "" & rst.Fields("celular").Value & ""
                    txtFaxConsumidor.Text = "" & rst.Fields("fax").Value & ""

                    'Nome pai e mae
                    txtNomePai.Text = "" & rst.Fields("nome_pai").Value & ""
                    txtNomeMae.Text = "" & rst.Fields("nome_mae").Value & ""

                    'Endereco Uc
                    txtCodigoEnderecoUc.Text = "" & rst.Fields("id_endereco").Value & ""
                    txtLogradouroUc.Text = "" & rst.Fields("endereco").Value & ""
                    txtNumeroUc.Text = "" & rst.Fields("numero").Value & ""
                    txtComplementoUc.Text = "" & rst.Fields("complemento").Value & ""
                    txtQuadraUc.Text = "" & rst.Fields("quadra").Value & ""
                    txtLoteUc.Text = "" & rst.Fields("lote").Value & ""
                    txtCepUc.Text = "" & rst.Fields("cep").Value & ""
                    txtBairroUc.Text = "" & rst.Fields("bairro").Value & ""
                    txtDistritoUc.Text = "" & rst.Fields("distrito").Value & ""
                    txtMunicipioUc.Text = "" & rst.Fields("municipio").Value & ""
                    txtUfUc.Text = "" & rst.Fields("uf").Value & ""

                Catch ex As Exception
                    MsgBox("Erro na Sub `CarregarDadosReclamante`!" & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Exclamation)
                End Try
            End If
        End If


    End Sub

    ''' <summary>
    ''' Reads the UC row chosen by the form's id_uc and spreads it over the unit, class,
    ''' reading-route, address, bank, CNAE, supply and grouping controls. The address lookups and
    ''' the grouping lookup call into other routines of the form.
    ''' </summary>
    Private Sub CarregarDadosUc(ByVal pIdUc As Integer)

        Dim strSql As String = ""
        Dim rst As New ADODB.Recordset

        'Uc
        strSql = "SELECT `zlc`, `id_banco`, `descricao_banco`, `agencia`, `conta_corrente`, `grupo`, `id_classe`, `id_classe_tarifaria`, `descricao_classe_tar`, `data_cadastro`, `id_medidor`, `nome`, `cpf_cnpj`, `ie`, `rg`, "
        strSql = strSql & "`situacao`, `tipo`, `id_endereco`, `endereco`, `id_cidade`, `cidade`, `cep`, `numero`, `bairro`, `distrito`, `uf`, `complemento`, `quadra`, `lote`, `id_endereco_entrega`, "
        strSql = strSql & "`endereco_entrega`, `cidade_entrega`, `cep_entrega`, `numero_entrega`, `bairro_entrega`, `distrito_entrega`, `uf_entrega`, `complemento_entrega`, `quadra_entrega`, `lote_entrega`, "
        strSql = strSql & "`tipo_ligacao`, `fase_ligacao`, `tipo_fase`, `tensao`, `regiao`, `dia_vencimento`, `id_agrupamento`, `id_uc_agrupamento`, `aparelho_saude`, `isento_iluminacao`, `telefone`, "
        strSql = strSql & "`fax`, `celular`, `id_cnae`, `codigo_cnae`, `descricao_cnae`, `rota`, `registro_imovel`, `sequencia` "
        strSql = strSql & "FROM `uc` "
        strSql = strSql & "WHERE `id` = " & id_uc & " "

        If classMySQL.Consultar(strSql, rst, True, True) = True Then
            If rst.RecordCount > 0 Then
                Try

                    txtCodigoUC.Text = id_uc
                    ' A grupo other than "A" or "B", including null, leaves both radio buttons
                    ' unchecked.
                    rbGrupoA.Checked = IIf("" & rst.Fields("grupo").Value & "" = "A", True, False)
                    rbGrupoB.Checked = IIf("" & rst.Fields("grupo").Value & "" = "B", True, False)
                    txtNomeUC.Text = "" & rst.Fields("nome").Value & ""

                    'Classe
                    If IsDBNull(rst.Fields("id_classe").Value) = False Then
                        cbClasse.SelectedIndex = cbClasse.FindString(Format(rst.Fields("id_classe").Value, "0000") & " - ")
                    Else
                        cbClasse.SelectedIndex = -1
                    End If
                    If IsDBNull(rst.Fields("id_classe_tarifaria").Value) = False Then
                        ' The tariff class is shown only for group B. For any other group,
                        ' txtClasseTarifaria keeps whatever it held.
                        If rbGrupoB.Checked = True Then
                            txtClasseTarifaria.Text = Format(rst.Fields("id_classe_tarifaria").Value, "00000") & " / " & "" & rst.Fields("descricao_classe_tar").Value & ""
                        End If
                    End If
                    ' zlc is split by position: characters 1–3 go to zona, 4–5 to livro, and the
                    ' last six to conta. For example, "00112000345" gives "001", "12" and
                    ' "000345". The search button is disabled only when a zlc exists; nothing here
                    ' re-enables it.
                    If "" & rst.Fields("zlc").Value & "" <> "" Then
                        txtZona.Text = Microsoft.VisualBasic.Left("" & rst.Fields("zlc").Value & "", 3)
                        txtLivro.Text = Mid("" & rst.Fields("zlc").Value & "", 4, 2)
                        txtConta.Text = Microsoft.VisualBasic.Right("" & rst.Fields("zlc").Value & "", 6)
                        btPesqZLC.Enabled = False
                    End If
                    cbDataVencimento.SelectedIndex = cbDataVencimento.FindStringExact("" & rst.Fields("dia_vencimento").Value & "")
                    ' "A" selects index 0, and any other value, null included, selects index 1.
                    cbTipoLigacao.SelectedIndex = IIf("" & rst.Fields("tipo_ligacao").Value & "" = "A", 0, 1)
                    ' LocalizarEndereco with "U" is given the UC address code. Number, complement,
                    ' quadra and lote are assigned after this call, so the UC row's values are
                    ' what remain in those boxes.
                    If IsDBNull(rst.Fields("id_endereco").Value) = False Then
                        txtCodigoEnderecoUc.Text = rst.Fields("id_endereco").Value
                        If txtCodigoEnderecoUc.Text <> "" Then
                            Call LocalizarEndereco(txtCodigoEnderecoUc.Text, "U")
                        End If
                    End If
                    txtNumeroUc.Text = "" & rst.Fields("numero").Value & ""
                    txtComplementoUc.Text = "" & rst.Fields("complemento").Value & ""
                    txtQuadraUc.Text = "" & rst.Fields("quadra").Value & ""
                    txtLoteUc.Text = "" & rst.Fields("lote").Value & ""
                    txtRegImovel.Text = "" & rst.Fields("registro_imovel").Value & ""

                    ' The bank combo is matched by prefix on the five-digit padded id plus " - ",
                    ' in the same way as nationality.
                    cbBancos.SelectedIndex = cbBancos.FindString(Format(rst.Fields("id_banco").Value, "00000") & " - ")
                    txtAgencia.Text = "" & rst.Fields("agencia").Value & ""
                    txtContaCorrente.Text = "" & rst.Fields("conta_corrente").Value & ""

                    If IsDBNull(rst.Fields("id_cnae").Value) = True Then
                        txtIdCnae.Clear()
                        txtCodigoCnae.Clear()
                        txtDescricaoCnae.Clear()
                    Else
                        txtIdCnae.Text = Format(rst.Fields("id_cnae").Value, "00000")
                        txtCodigoCnae.Text = "" & rst.Fields("codigo_cnae").Value & ""
                        txtDescricaoCnae.Text = "" & rst.Fields("descricao_cnae").Value & ""
                    End If
                    ' When the stored tension matches no item and the combo is disabled, it is
                    ' enabled so the user can still choose one.
                    cbTensao.SelectedIndex = cbTensao.FindStringExact("" & rst.Fields("tensao").Value & "")
                    If cbTensao.SelectedIndex = -1 And cbTensao.Enabled = False Then
                        cbTensao.Enabled = True
                    End If
                    ' "U" selects index 0, and any other value selects index 1.
                    cbRegiao.SelectedIndex = IIf("" & rst.Fields("regiao").Value & "" = "U", 0, 1)
                    ' Nested IIf maps "M" to index 0 and "B" to index 1. Anything else, null
                    ' included, falls through to index 2.
                    cbFase.SelectedIndex = IIf("" & rst.Fields("tipo_fase").Value & "" = "M", 0, IIf("" & rst.Fields("tipo_fase").Value & "" = "B", 1, 2))
                    cbFaseLigacao.SelectedIndex = cbFaseLigacao.FindStringExact("" & rst.Fields("fase_ligacao").Value & "")
                    ' A null aparelho_saude counts as 0. The box is checked only when the value
                    ' equals 1.
                    chkAparelhoSaude.Checked = IIf(IIf(IsDBNull(rst.Fields("aparelho_saude").Value) = True, 0, rst.Fields("aparelho_saude").Value) = 1, True, False)

                    'Endereco entrega da carta
                    If IsDBNull(rst.Fields("id_endereco_entrega").Value) = False Then
                        txtCodigoEnderecoEntrega.Text = rst.Fields("id_endereco_entrega").Value
                        If txtCodigoEnderecoEntrega.Text <> "" Then
                            Call LocalizarEndereco(txtCodigoEnderecoEntrega.Text, "E")
                        End If
                    End If
                    txtNumeroEntrega.Text = "" & rst.Fields("numero_entrega").Value & ""
                    txtComplementoEntrega.Text = "" & rst.Fields("complemento_entrega").Value & ""
                    txtQuadraEntrega.Text = "" & rst.Fields("quadra_entrega").Value & ""
                    txtLoteEntrega.Text = "" & rst.Fields("lote_entrega").Value & ""

                    'agrupamento
                    If IsDBNull(rst.Fields("id_agrupamento").Value) = False Then
                        Dim intIdAgrupaUc As Integer = 0
                        If IsNumeric(("" & rst.Fields("id_agrupamento").Value & "").ToString) = True Then
                            intIdAgrupaUc = Convert.ToInt32(("" & rst.Fields("id_agrupamento").Value & "").ToString)
                        End If
                        cbAgrupamentos.SelectedIndex = cbAgrupamentos.FindString(Format(intIdAgrupaUc, "00000"))
                    Else
                        txtCodigoUcAgrupa.Text = classPrincipal.ValidarCampo(rst.Fields("id_uc_agrupamento").Value, "")
                        Call LocalizarUcAgrupamento(txtCodigoUcAgrupa.Text)
                        cbAgrupamentos.SelectedIndex = cbAgrupamentos.FindString("00001")
                    End If

                Catch ex As Exception
                    MsgBox("Erro na Sub `CarregaDadosUc`!" & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Exclamation)
                End Try
            End If
        End If


    End Sub

#End Region

End Class
