Imports System.Windows.Forms.DataVisualization.Charting
Imports Modulos
Imports Relatorio.UI


''' <summary>
''' Form for one meter service request on a single consumer unit, handling codes 30.06, 30.07 and
''' 30.10. The constructor calls InserirRegistro with "I", and either btCancelar_Click or Salvar
''' later calls it with "F". FormClosing blocks every close until salvo becomes True.
''' </summary>
Public Class frmAtendimentoMedidor

    ''' <summary>
    ''' Placed unquoted into the SQL in CarregaHistorico and Salvar, so it is expected to hold
    ''' numeric text.
    ''' </summary>
    Private protocolo As String = ""
    ''' <summary>
    ''' Stays 0 until Salvar stores the value returned by AbrirOS, so history added through
    ''' AddHistorico before saving is recorded with sub-protocol 0.
    ''' </summary>
    Private subProtocolo As Integer = 0
    ''' <summary>
    ''' Compared with "30.06", "30.07" and "30.10" to pick the motive filter and the window title,
    ''' and in Salvar to decide whether the meter-exchange document is printed.
    ''' </summary>
    Private codigoClassificacaoComercial As String = ""
    ''' <summary>
    ''' Concatenated directly into SQL in several queries, and compared with 0 in Salvar to decide
    ''' whether documents are printed.
    ''' </summary>
    Private id_uc As Double = 0
    Private id_consumidor As Double = 0
    Private ti As String = ""
    ''' <summary>
    ''' FormClosing cancels any close while this is False. It is set to True only by
    ''' btCancelar_Click, by Salvar after its writes, or by Salvar's contact-update failure branch.
    ''' </summary>
    Private salvo As Boolean = False
    ''' <summary>
    ''' These four fields hold the consumer's contact values as loaded, normalized the same way
    ''' Salvar normalizes the text boxes. They are the baseline that shows whether the user edited a
    ''' contact.
    ''' </summary>
    Private ctrlContatoEmail As String = ""
    Private ctrlContatoTelefone As String = ""
    Private ctrlContatoFax As String = ""
    Private ctrlContatoCelular As String = ""

    ''' <summary>
    ''' Only stores the arguments before the registration call. The data itself is loaded later, in
    ''' the Load handler.
    ''' </summary>
    Public Sub New(ByVal pProtocolo As String, ByVal pCodigoClassificacaoComercial As String, ByVal pZLC As String, ByVal pCodigoConsumidor As Double, ByVal pCodigoUC As Double, ByVal pTI As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        protocolo = pProtocolo
        codigoClassificacaoComercial = pCodigoClassificacaoComercial
        id_consumidor = pCodigoConsumidor
        id_uc = pCodigoUC
        ti = pTI


        ' Runs at construction, before the form is shown, with every other argument zero or empty.
        InserirRegistro(protocolo, codigoClassificacaoComercial, "I", 0, 0, "", 0, "", 0, "", "")

    End Sub
    ''' <summary>
    ''' For codes 30.06, 30.07 and 30.10 the query is filtered by tipo; any other code gets no WHERE
    ''' clause and lists every motive. Each item reads "NNN - descricao": id 7 with description
    ''' "Parado" gives "007 - Parado". Salvar depends on this layout, since Mid(text,1,3) gives
    ''' "007" and Mid(text,7) gives "Parado".
    ''' </summary>
    Private Sub CarregaMotivoAfericacao()
        Dim sSQL As String = "select * from medidor_motivo "
        If codigoClassificacaoComercial = "30.06" Then
            sSQL = sSQL & " where tipo='Verificação de Leitura'"
        ElseIf codigoClassificacaoComercial = "30.07" Then
            sSQL = sSQL & " where tipo='Aferição'"
        ElseIf codigoClassificacaoComercial = "30.10" Then
            sSQL = sSQL & " where tipo='Troca'"
        End If
        sSQL = sSQL & " order by id"
        Dim rs As New ADODB.Recordset
        ' Cleared first so that reloading through Button2 replaces the items instead of appending
        ' them.
        cmbMotivo.Items.Clear()
        If Consultar(sSQL, rs, True, True) Then
            If rs.RecordCount > 0 Then
                While Not rs.EOF
                    cmbMotivo.Items.Add(Format(rs("id").Value, "000") & " - " & rs("descricao").Value)
                    rs.MoveNext()
                End While
            End If
        End If

    End Sub

    ''' <summary>
    ''' Lists earlier records of the os table for this unit. Appending "" turns a DBNull motive or
    ''' history into an empty string, so the sub-item add does not fail.
    ''' </summary>
    Private Sub CarregaOSAnterior()
        Dim item As System.Windows.Forms.ListViewItem
        Dim sSQL As String = "select id,data,descricao_motivo,historico from os where id_uc=" & id_uc
        Dim rs As New ADODB.Recordset
        item = New System.Windows.Forms.ListViewItem
        lvOS.Items.Clear()
        If Consultar(sSQL, rs, True, True) Then
            If rs.RecordCount > 0 Then
                While Not rs.EOF
                    item = lvOS.Items.Add(rs("id").Value)
                    item.SubItems.Add(Format(rs("data").Value, "dd/MM/yyyy HH:mm:ss"))
                    item.SubItems.Add(rs("descricao_motivo").Value & "")
                    item.SubItems.Add(rs("historico").Value & "")
                    rs.MoveNext()
                End While
            End If
        End If
    End Sub

    ''' <summary>
    ''' Also stops the title-bar close, which forces the user through Salvar or btCancelar. Both of
    ''' those set salvo before they call Me.Close.
    ''' </summary>
    Private Sub frmAtendimentoMedidorAfericao_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        If salvo = False Then
            MsgBox("Clique em Salvar ou Cancelar para encerar esse atendimento corretamente.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Atenção")
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' LocalizarUC runs first; it calls LimparForm(Me) and fills the unit, meter and contact fields
    ''' before the list loaders run.
    ''' </summary>
    Private Sub frmAtendimentoMedidorAfericao_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LocalizarUC(id_uc)
        CarregaMotivoAfericacao()
        CarregaOSAnterior()

        CarregaHistorico()
        CarregaCargaInstalada()

        If codigoClassificacaoComercial = "30.07" Then
            Text = "30.07 - Aferição de Medidor"
        ElseIf codigoClassificacaoComercial = "30.06" Then
            Text = "30.06 - Verificação de Leitura de Medidor"
        ElseIf codigoClassificacaoComercial = "30.10" Then
            Text = "30.10 - Troca de Medidor"
        End If

        ' Scheduling starts off. chkData_Click enables the picker, and Salvar writes an agenda
        ' entry only when the box is checked.
        chkData.Checked = False
        dtpDataAgendamento.Enabled = False

    End Sub

    ''' <summary>
    ''' Joins carga with carga_det for this unit and adds potencia_total across all rows. For
    ''' example, rows of 1500 and 2500 give 4000. With no rows the total box shows 0.
    ''' </summary>
    Private Sub CarregaCargaInstalada()
        Dim item As System.Windows.Forms.ListViewItem
        Dim sSQL As String = "SELECT * FROM carga,carga_det WHERE carga.id_uc=" & id_uc & " and carga.id=carga_det.id"
        Dim rs As New ADODB.Recordset
        Dim carga As Double = 0
        item = New System.Windows.Forms.ListViewItem
        If Consultar(sSQL, rs, True, True) Then
            If rs.RecordCount > 0 Then
                While Not rs.EOF
                    item = lvCarga.Items.Add(Format(rs("id_equipamento").Value, "00000"))
                    item.SubItems.Add(rs("descricao").Value)
                    item.SubItems.Add(Format(rs("quantidade").Value, "Standard"))
                    item.SubItems.Add(Format(rs("potencia_total").Value, "Standard"))
                    carga = carga + rs("potencia_total").Value
                    rs.MoveNext()
                End While
            End If
        End If

        txtCargaInstalada.Text = carga
    End Sub

    ''' <summary>
    ''' The parameter has the same name as the field and receives the same value from the Load
    ''' handler. Each contact baseline and its text box is filled only when the consumer query
    ''' succeeds.
    ''' </summary>
    Private Sub LocalizarUC(id_uc As Double)
        Dim sSQL As String = ""
        Dim rs As New ADODB.Recordset

        LimparForm(Me)

        ' Default number of months passed to LocalizarConsumos by btPesquisar_Click, set after
        ' LimparForm has run.
        txtMeses.Text = "12"

        sSQL = "SELECT `id_consumidor`, `grupo`, `fase_ligacao`, `tipo_fase`, `grupo`, `nome`, `zlc`, `endereco`, `cidade`, `bairro`, `id_medidor` "
        sSQL = sSQL & "FROM `uc` "
        sSQL = sSQL & "WHERE `id` = " & id_uc & " "

        If Consultar(sSQL, rs, True, True) Then
            If rs.RecordCount > 0 Then
                txtProtocolo.Text = protocolo
                txtCodigoConsumidor.Text = rs("id_consumidor").Value
                txtCodigoUC.Text = id_uc
                txtNome.Text = rs("nome").Value & ""
                txtSolicitante.Text = txtNome.Text
                txtEndereco.Text = rs("endereco").Value & ""
                txtBairro.Text = rs("bairro").Value & ""
                txtZLC.Text = rs("zlc").Value & ""
                txtCidade.Text = rs("cidade").Value & ""
                txtGrupo.Text = rs("grupo").Value & ""

                ' Meter lookup is skipped when the unit has no linked meter, and the meter fields
                ' keep whatever LimparForm left in them.
                If Not IsDBNull(rs("id_medidor").Value) Then
                    LocalizarMedidor(rs("id_medidor").Value)
                End If

                'carregar informações do consumidor
                Dim rsC As New ADODB.Recordset
                sSQL = "SELECT `email`, `telefone`, `fax`, `celular` "
                sSQL = sSQL & "FROM `consumidor` "
                sSQL = sSQL & "WHERE `id` = " & rs("id_consumidor").Value & " "

                If Consultar(sSQL, rsC, True, True) Then

                    txtCelular.Clear()
                    txtEmail.Clear()
                    txtFax.Clear()
                    txtTelefone.Clear()

                    ' The baseline is filled only when exactly one consumer row matches; zero rows
                    ' or several rows leave it empty.
                    If rsC.RecordCount = 1 Then
                        ' The text boxes show these normalized values rather than the raw column
                        ' values, so an untouched box compares equal to its baseline in Salvar.
                        ctrlContatoCelular = GetNumericFromString(rsC("celular").Value.ToString)
                        ctrlContatoEmail = Trim(rsC("email").Value.ToString)
                        ctrlContatoFax = GetNumericFromString(rsC("fax").Value.ToString)
                        ctrlContatoTelefone = GetNumericFromString(rsC("telefone").Value.ToString)
                    Else
                        ctrlContatoCelular = ""
                        ctrlContatoEmail = ""
                        ctrlContatoFax = ""
                        ctrlContatoTelefone = ""
                    End If
                    txtCelular.Text = ctrlContatoCelular
                    txtEmail.Text = ctrlContatoEmail
                    txtFax.Text = ctrlContatoFax
                    txtTelefone.Text = ctrlContatoTelefone

                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Takes an Integer id while the unit ids are Double. The error message appears only when the
    ''' query itself fails; a missing meter row leaves the fields cleared and shows nothing.
    ''' </summary>
    Public Sub LocalizarMedidor(ByVal pIdMedidor As Integer)
        Dim sSQL As String = ""
        Dim rs As New ADODB.Recordset

        'limpar campos de medidor
        LimparForm(GroupBox2)

        sSQL = "SELECT `numero`, `modelo`, `fase_ligacao`, `numero_digitos`, `descricao_tipo_fase` AS `tipo_fase`, `const_kwh`, `ultima_leitura_kwh` "
        ' The medidor table is read from the database named in strBD_Medicao, not from the default
        ' connection database.
        sSQL = sSQL & "FROM `" & strBD_Medicao & "`.`medidor` "
        sSQL = sSQL & "WHERE `id` = " & pIdMedidor & " "

        If Consultar(sSQL, rs, True, True) Then
            If rs.RecordCount > 0 Then
                'preencher campos do medidor
                txtNumeroMedidor.Text = rs("numero").Value.ToString
                txtModeloMedidor.Text = rs("modelo").Value.ToString
                txtFaseMedidor.Text = rs("fase_ligacao").Value.ToString
                Dim strTemp As String = rs("tipo_fase").Value.ToString
                ' Turns the single-letter phase code into a label. Any code other than M, B or T
                ' leaves the box empty.
                If strTemp = "M" Then
                    txtTipoFaseMedidor.Text = "Monofásico"
                ElseIf strTemp = "B" Then
                    txtTipoFaseMedidor.Text = "Bifásico"
                ElseIf strTemp = "T" Then
                    txtTipoFaseMedidor.Text = "Trifásico"
                Else
                    txtTipoFaseMedidor.Text = ""
                End If

                txtConstanteKwh.Text = rs("const_kwh").Value.ToString
                txtLeituraKwh.Text = rs("ultima_leitura_kwh").Value.ToString
                ' Pads the reading to the meter's digit count. For example, 345 on a 6-digit meter
                ' shows as "000345". A reading already as long or longer is left unchanged.
                If Not IsDBNull(rs("numero_digitos").Value) Then
                    txtLeituraKwh.Text = txtLeituraKwh.Text.PadLeft(rs("numero_digitos").Value, "0"c)
                End If

            End If
        Else
            MsgBox("Ocorreu um erro ao carregar os dados do medidor!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
        End If

    End Sub

    ''' <summary>
    ''' Disables this form and shows the wait form while LocalizarConsumos fills lvConsumos and the
    ''' summary boxes for txtMeses months. Then it charts the results.
    ''' </summary>
    Private Sub btPesquisar_Click(sender As Object, e As EventArgs) Handles btPesquisar.Click

        Dim frm As New Apoio.UI.frmAguarde
        Me.Enabled = False
        frm.Show(Me)

        LocalizarConsumos(txtZLC.Text, lvConsumos, txtGrupo.Text, txtMaiorConsumo.Text, txtMenorConsumo.Text, txtMediaConsumo.Text, txtCodigoUC.Text, 0, txtMeses.Text)

        If lvConsumos.Items.Count > -1 Then
            ' One array slot per list row. With no rows the upper bound is -1, which makes empty
            ' arrays, so both chart series are bound to no points.
            Dim faturas(lvConsumos.Items.Count - 1) As String
            Dim consumoFaturado(lvConsumos.Items.Count - 1) As Double
            Dim consumoLido(lvConsumos.Items.Count - 1) As Double

            Dim i As Double = 0
            For Each l As ListViewItem In lvConsumos.Items
                ' Column 0 gives the X label; columns 2 and 3 give the billed and read amounts.
                ' The text in those columns is converted implicitly to Double.
                faturas(i) = l.SubItems(0).Text
                consumoFaturado(i) = l.SubItems(2).Text
                consumoLido(i) = l.SubItems(3).Text
                i = i + 1
            Next


            ' Series 0 plots billed consumption and series 1 plots read consumption, both against
            ' the same labels.
            chtConsumo.Series(0).Points.DataBindXY(faturas, consumoFaturado)
            chtConsumo.Series(1).Points.DataBindXY(faturas, consumoLido)
        End If


        frm.Close()
        Me.Enabled = True
    End Sub

    ''' <summary>
    ''' Shows only the history rows that match both this unit and this protocol. The user name comes
    ''' from a subquery on nss.usuarios, so it is empty when no user matches.
    ''' </summary>
    Private Sub CarregaHistorico()
        Dim sSQL As String = ""
        Dim rs As New ADODB.Recordset
        Dim item As System.Windows.Forms.ListViewItem
        item = New System.Windows.Forms.ListViewItem
        lvHistorico.Items.Clear()


        sSQL = "select data, id_atendimento, historico, (select nome from nss.usuarios where id = id_usuario) as nome_usuario, data_hora_usuario "
        sSQL = sSQL & "from os_historico "
        sSQL = sSQL & "where id_uc = " & id_uc & " "
        sSQL = sSQL & "and `id_atendimento` = " & protocolo & " "

        If Consultar(sSQL, rs, True, True) Then
            If Not rs.RecordCount <= 0 Then
                While Not rs.EOF
                    item = lvHistorico.Items.Add(Format(rs("data").Value, "dd/MM/yyyy HH:mm:ss"))
                    item.SubItems.Add(rs("id_atendimento").Value)
                    item.SubItems.Add(rs("historico").Value.ToString)
                    item.SubItems.Add(rs("nome_usuario").Value.ToString)
                    item.SubItems.Add(Format(rs("data_hora_usuario").Value, "dd/MM/yyyy HH:mm:ss"))
                    rs.MoveNext()
                End While
            End If
        End If

    End Sub

    ''' <summary>
    ''' Reloads the motive list, which CarregaMotivoAfericacao clears first.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        CarregaMotivoAfericacao()
    End Sub

    Private Sub btSalvar_Click(sender As Object, e As EventArgs) Handles btSalvar.Click
        Salvar()
    End Sub

    ''' <summary>
    ''' Doubles backslashes and single quotes so the value can sit inside a quoted MySQL string
    ''' literal. For example, O'Brien\x becomes O''Brien\\x. It is used only for the four contact
    ''' values in Salvar.
    ''' </summary>
    Private Function EscaparTexto(ByVal valor As String) As String
        Return valor.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' The steps run in this order: validation, confirmation, InserirRegistro with "F", AbrirOS,
    ''' history entries, optional scheduling, optional contact update, printing. Each history text
    ''' starts with "{protocolo-sub} code-description: ". For example, protocol 1234, sub 2 and code
    ''' 30.07 give "{1234-2} 30.07-&lt;descricao&gt;: ".
    ''' </summary>
    Private Sub Salvar()
        Dim sSql As String = ""
        ' The classification description is looked up before validation and is used only in the
        ' history messages.
        Dim classificacao_comercial As String = GetValorCampoTabela("descricao", "classificacao_comercial", "id='" & codigoClassificacaoComercial & "'", "", True)

        ' A non-empty text from TestarCampos is shown to the user and stops the save before
        ' anything is written.
        Dim strRetorno As String = TestarCampos(New Control() {txtSolicitante})
        If strRetorno.Length > 0 Then
            MsgBox(strRetorno, MsgBoxStyle.Exclamation, "Informação requerida")
            Exit Sub
        End If

        ' Opens the motive list so the user can pick one right away.
        If cmbMotivo.SelectedIndex = -1 Then
            MsgBox("Selecione o Motivo!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
            cmbMotivo.Select()
            cmbMotivo.DroppedDown = True
            Exit Sub
        End If

        ' With the Yes/No buttons, any answer other than No means Yes.
        If Not MsgBox("Deseja salvar os dados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then


            ' InserirRegistro always gets sub-protocol 0 here. The real sub-protocol comes from
            ' AbrirOS, which also receives the motive code and description split out of the combo
            ' text.
            Dim sub_protocolo As Integer = 0
            'inserir registro
            InserirRegistro(protocolo, codigoClassificacaoComercial, "F", sub_protocolo, 0, "", 0, "", 0, "", "")
            'abrir a solicitação
            subProtocolo = AbrirOS(protocolo, id_consumidor, codigoClassificacaoComercial, txtSolicitante.Text, txtObs.Text, id_uc, ti, 0, txtTipoFaseMedidor.Text, Mid(cmbMotivo.Text, 1, 3), Mid(cmbMotivo.Text, 7), 0, 0)

            ' The INCLUÍDA entry is always written once the request is opened.
            GravarHistoricoOs("{" & protocolo & "-" & subProtocolo & "} " & codigoClassificacaoComercial & "-" & classificacao_comercial & ": INCLUÍDA." _
                                                   , id_uc _
                                                   , id_consumidor _
                                                   , 0 _
                                                   , protocolo _
                                                   , subProtocolo _
                                                   , "0")

            ' The observation gets its own history entry only when the user typed one.
            If txtObs.Text.Length > 0 Then
                GravarHistoricoOs("{" & protocolo & "-" & subProtocolo & "} " & codigoClassificacaoComercial & "-" & classificacao_comercial & ": " & txtObs.Text _
                                                   , id_uc _
                                                   , id_consumidor _
                                                   , 0 _
                                                   , protocolo _
                                                   , subProtocolo _
                                                   , "0")

            End If


            ' Records the current meter when either the meter number or the reading has a value.
            If Not txtNumeroMedidor.Text = "" Or Not txtLeituraKwh.Text = "" Then
                GravarHistoricoOs("{" & protocolo & "-" & subProtocolo & "} " & codigoClassificacaoComercial & "-" & classificacao_comercial & ": Medidor Atual: " & txtNumeroMedidor.Text & " Leitura Kwh: " & txtLeituraKwh.Text & "." _
                                       , id_uc _
                                       , id_consumidor _
                                       , 0 _
                                       , protocolo _
                                       , subProtocolo _
                                       , "0")
            End If

            ' Scheduling writes three things: an os_agenda row with tempo 0, a history line in
            ' dd/MM/yyyy ÀS HH:mm:ss form, and data_agendamento on the os row for this protocol
            ' and sub-protocol. The results of these Executar calls are not checked.
            If chkData.Checked Then
                sSql = "INSERT INTO `os_agenda` SET "
                sSql = sSql & "`protocolo` = " & protocolo & ", "
                sSql = sSql & "`sub_protocolo` = " & subProtocolo & ", "
                sSql = sSql & "`data_hora` = '" & Format(dtpDataAgendamento.Value, "yyyy-MM-dd HH:mm:ss") & "', "
                sSql = sSql & "`tempo` = 0 "
                Executar(sSql, True, True, 0)


                GravarHistoricoOs("{" & protocolo & "-" & subProtocolo & "} " & codigoClassificacaoComercial & "-" & classificacao_comercial & ": AGENDAMENTO: " _
                                                                      & Format(dtpDataAgendamento.Value, "dd/MM/yyyy") & " ÀS " & Format(dtpDataAgendamento.Value, "HH:mm:ss") _
                                                                      , id_uc _
                                                                      , id_consumidor _
                                                                      , 0 _
                                                                      , protocolo _
                                                                      , subProtocolo _
                                                                      , "0")
                sSql = "UPDATE `os` SET "
                sSql = sSql & "`data_agendamento` = '" & Format(dtpDataAgendamento.Value, "yyyy-MM-dd HH:mm:ss") & "' "
                sSql = sSql & "WHERE `id` = " & protocolo & " "
                sSql = sSql & "AND `id_sub` = " & subProtocolo & " "

                Executar(sSql, True, True, 0)

            End If

            ' The consumer is updated only when a consumer code is shown and at least one contact
            ' differs from the baseline after normalization. The stored values are the escaped
            ' text-box contents, not the normalized forms, and only the email is trimmed.
            If Not txtCodigoConsumidor.Text = "" Then
                If Not ctrlContatoCelular = GetNumericFromString(txtCelular.Text) Or _
                Not ctrlContatoEmail = Trim(txtEmail.Text) Or _
                Not ctrlContatoFax = GetNumericFromString(txtFax.Text) Or _
                Not ctrlContatoTelefone = GetNumericFromString(txtTelefone.Text) Then

                    sSql = "UPDATE `consumidor` SET "
                    sSql = sSql & "`email` = '" & EscaparTexto(Trim(txtEmail.Text)) & "', "
                    sSql = sSql & "`telefone` = '" & EscaparTexto(txtTelefone.Text) & "', "
                    sSql = sSql & "`celular` = '" & EscaparTexto(txtCelular.Text) & "', "
                    sSql = sSql & "`fax` = '" & EscaparTexto(txtFax.Text) & "' "
                    sSql = sSql & "WHERE `id` = " & txtCodigoConsumidor.Text & " "
                    If Executar(sSql, True, True, 0) Then

                        GravarHistoricoOs("{" & protocolo & "-" & subProtocolo & "} " & codigoClassificacaoComercial & "-" & classificacao_comercial & ": AS INFORMAÇÕES PARA CONTATO DO CONSUMIDOR FORAM ALTERADAS" _
                              , id_uc _
                              , id_consumidor _
                              , 0 _
                              , protocolo _
                              , subProtocolo _
                              , "0")

                        ' After a successful update the baseline is moved to the new values.
                        ctrlContatoCelular = GetNumericFromString(txtCelular.Text)
                        ctrlContatoEmail = Trim(txtEmail.Text)
                        ctrlContatoFax = GetNumericFromString(txtFax.Text)
                        ctrlContatoTelefone = GetNumericFromString(txtTelefone.Text)
                    Else
                        ' The request has already been opened at this point. The form is marked
                        ' saved and left open with only Fechar available, and printing is skipped.
                        MsgBox("Ocorreu um erro ao realizar a alteração cadastral do consumidor " & txtCodigoConsumidor.Text & "!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
                        salvo = True
                        btSalvar.Enabled = False
                        btCancelar.Text = "Fechar"
                        Exit Sub
                    End If

                End If
            End If


            ' Set before printing so that the Fechar button or Me.Close can end the form from here
            ' on.
            salvo = True

            'verificar se é para imprimir
            Dim imprimiu As Boolean = False
            Dim visualizou As Boolean = False


            ' Documents print only when this setting is on and the unit id is positive. The croqui
            ' routine is chosen by configuration: only "ImprimeCroquiOSSelritra" selects the
            ' alternative, and any other value, including the default, uses ImprimeCroquiOS.
            If GetConfig("os.abertura.imprimirDocumentos", False, "", "") Then
                If id_uc > 0 Then

                    ImprimeOS(protocolo, id_uc, txtObs.Text, Text, Me, True, subProtocolo, "uc")

                    'buscar a impressão de croqui do cliente
                    Dim strSubImpressao As String = GetConfig("sistema.rpt.croqui.SubImpressao", "ImprimeCroquiOS", "", "")

                    Select Case strSubImpressao

                        Case "ImprimeCroquiOSSelritra"
                            ImprimeCroquiOSSelritra(protocolo, subProtocolo, Me, False)

                        Case Else
                            ImprimeCroquiOS(protocolo, subProtocolo, id_uc, Me, False, "uc")

                    End Select

                    ' Code 30.10 also prints the meter-exchange follow-up document.
                    If codigoClassificacaoComercial = "30.10" Then
                        ImprimirRegistroDeAcompanhamentoDeServicoDeTrocaDeMedidor(Me, id_uc, protocolo, subProtocolo)
                    End If


                    imprimiu = True
                End If
            End If

            ' The protocol receipt is produced only when the setting is exactly "S". Its
            ' description is built from the unit name, CPF/CNPJ, address, motive and the
            ' observation if there is one.
            If GetConfig("atendimento.ImprimeProtocolo", Nothing, "", "") = "S" Then
                Dim frm As New Apoio.UI.frmAguarde
                frm.Show(Me)
                AtendimentoProtocolo(Me, protocolo, subProtocolo, Text, "", True, txtSolicitante.Text, GetValorCampoTabela("cpf_cnpj", "consumidor", "id = " & id_consumidor, "", True), "Unidade Consumidora: " & GetValorCampoTabela("nome", "uc", "id = " & id_uc, "", True) & " - CPF/CNPJ: " & GetValorCampoTabela("cpf_cnpj", "consumidor", "id = " & id_consumidor, "", True) & " - Endereço: " & GetValorCampoTabela("CONCAT (IFNULL(endereco,''), ' - ', IFNULL(bairro,''), ' - ', IFNULL(numero,''), ' - ', IFNULL(cidade,'')) AS endereco ", "uc", "id = " & id_uc, "", True) & " - Motivo: " & cmbMotivo.Text & IIf(Not txtObs.Text = "", " - Observação: " & txtObs.Text, "") & ".")
                frm.Close()
                visualizou = True
            End If


            ' If anything was printed or shown, the form stays open with only Fechar enabled;
            ' otherwise it closes at once, which FormClosing now allows.
            If imprimiu = True Or visualizou = True Then

                btSalvar.Enabled = False
                btCancelar.Text = "Fechar"
                Exit Sub
            Else
                Me.Close()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Empty history text is ignored.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If txtHistorico.Text.Length > 0 Then
            AddHistorico()
        End If
    End Sub

    ''' <summary>
    ''' The timestamp from GetDataHoraMySQL is used only for the list row; GravarHistoricoOs gets
    ''' just the text and the ids. The added row has four columns, while CarregaHistorico fills
    ''' five.
    ''' </summary>
    Private Sub AddHistorico()
        Dim dataHora As Date = GetDataHoraMySQL()
        GravarHistoricoOs(txtHistorico.Text _
                                           , id_uc _
                                           , id_consumidor _
                                           , 0 _
                                           , protocolo _
                                           , subProtocolo _
                                           , "0")
        Dim item = New System.Windows.Forms.ListViewItem
        item = lvHistorico.Items.Add(Format(dataHora, "dd/MM/yyyy HH:mm:ss"))
        item.SubItems.Add(protocolo)
        item.SubItems.Add(txtHistorico.Text)
        item.SubItems.Add(usuario.nome)
    End Sub

    ''' <summary>
    ''' Also handles the button after it has been renamed Fechar by Salvar, so in that case
    ''' InserirRegistro runs with "F" again.
    ''' </summary>
    Private Sub btCancelar_Click(sender As Object, e As EventArgs) Handles btCancelar.Click
        InserirRegistro(protocolo, codigoClassificacaoComercial, "F", 0, 0, "", 0, "", 0, "", "")
        salvo = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Keeps the picker enabled exactly when scheduling is checked, which is the same condition
    ''' Salvar tests.
    ''' </summary>
    Private Sub chkData_Click(sender As Object, e As EventArgs) Handles chkData.Click
        If chkData.Checked Then
            dtpDataAgendamento.Enabled = True
        Else
            dtpDataAgendamento.Enabled = False
        End If
    End Sub
End Class
