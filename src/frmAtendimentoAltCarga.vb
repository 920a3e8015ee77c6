Imports Modulos
Imports Modulos.classPrincipal
Imports Relatorio.UI
Imports Relatorio.UI.modImpressao

''' <summary>
''' A form that registers a load-change request for one consumer unit. The constructor records the
''' opening "I" registro. Load fills the form from the uc, medidor and consumidor tables and the
''' related lists. Salvar validates the input and opens the OS, then writes the history lines,
''' optionally opens a vistoria OS, updates changed contact data and prints the configured
''' documents. The form refuses to close until Salvar or Cancelar has set salvo.
''' </summary>
Public Class frmAtendimentoAltCarga
    ''' <summary>
    ''' The protocolo is passed unchanged to InserirRegistro and AbrirOS, and forms the first half
    ''' of the "{protocolo-subProtocolo}" prefix on every history line.
    ''' </summary>
    Dim protocolo As String = ""
    ''' <summary>
    ''' Stays 0 until Salvar stores the number returned by AbrirOS, so history added through
    ''' AddHistorico before saving carries the prefix "{protocolo-0}".
    ''' </summary>
    Dim subProtocolo As Integer = 0
    Dim codigoClassificacaoComercial As String = ""
    ''' <summary>
    ''' Concatenated directly into the WHERE clauses of the uc, os, os_historico and carga queries,
    ''' and passed to AbrirOS, GravarHistoricoOs and the print routines.
    ''' </summary>
    Dim id_uc As Double = 0
    Dim id_consumidor As Double = 0
    ''' <summary>
    ''' Not read by the form itself; it is only forwarded to both AbrirOS calls.
    ''' </summary>
    Dim ti As String = ""
    ''' <summary>
    ''' Checked by FormClosing. Only btCancelar and a Salvar run that gets past the contact update
    ''' set it to True.
    ''' </summary>
    Dim salvo As Boolean = False

    ''' <summary>
    ''' Snapshot of the consumer's contact data as loaded. Salvar compares the text boxes against it
    ''' to decide whether the consumidor row must be updated, and refreshes it after a successful
    ''' update.
    ''' </summary>
    Private ctrlContatoEmail As String = ""
    Private ctrlContatoTelefone As String = ""
    Private ctrlContatoFax As String = ""
    Private ctrlContatoCelular As String = ""

    ''' <summary>
    ''' Stores the caller's identifiers in the fields and then immediately records an "I" registro
    ''' for this classification. Cancelar or Salvar later closes it with an "F" registro, so merely
    ''' constructing the form already leaves a record.
    ''' </summary>
    Public Sub New(ByVal pProtocolo As String, ByVal pCodigoClassificacaoComercial As String, ByVal pZLC As String, ByVal pCodigoConsumidor As Double, ByVal pCodigoUC As Double, ByVal pTI As String)
        ' This call is required by the designer.
        InitializeComponent()
        protocolo = pProtocolo
        codigoClassificacaoComercial = pCodigoClassificacaoComercial
        id_consumidor = pCodigoConsumidor
        id_uc = pCodigoUC
        ti = pTI

        ' Add any initialization after the InitializeComponent() call.
        InserirRegistro(protocolo, codigoClassificacaoComercial, "I")
    End Sub

    ''' <summary>
    ''' Fills cmbMotivo with "NNN - descricao" entries ordered by id. Salvar depends on this layout:
    ''' characters 1-3 are the motive code and the description starts at character 7, because " - "
    ''' occupies positions 4 to 6.
    ''' </summary>
    Private Sub CarregaMotivoAfericacao()
        Dim sql As String
        sql = "select * from carga_motivo "
        sql &= " order by id"

        Dim rs As New ADODB.Recordset

        ' Clearing first lets btn_CarregaMotivoAfericacao reload the list without duplicating
        ' entries; if the query fails the combo is left empty and Salvar will refuse to proceed.
        cmbMotivo.Items.Clear()
        If classMySQL.Consultar(sql, rs) Then
            If rs.RecordCount > 0 Then
                Do While Not rs.EOF
                    ' Format with "000" zero-pads the id, so id 7 with description "Reforma"
                    ' becomes "007 - Reforma".
                    cmbMotivo.Items.Add(Format(rs.Fields("id").Value, "000") & " - " & rs.Fields("descricao").Value)
                    rs.MoveNext()
                Loop
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lists every earlier OS of this uc in lvOS with id, date, motive description and history
    ''' text.
    ''' </summary>
    Private Sub CarregaOSAnterior()
        Dim sql As String
        Dim rs As New ADODB.Recordset
        Dim item As New ListViewItem

        sql = "select id,data,descricao_motivo,historico from os where id_uc=" & id_uc
        item = New ListViewItem
        lvOS.Items.Clear()
        If classMySQL.Consultar(sql, rs) Then
            If rs.RecordCount > 0 Then
                Do While Not rs.EOF
                    item = lvOS.Items.Add(rs.Fields("id").Value)
                    item.SubItems.Add(Format(rs.Fields("data").Value, "dd/MM/yyyy HH:mm:ss"))
                    ' Appending "" turns a DBNull column into an empty string instead of failing
                    ' on the conversion.
                    item.SubItems.Add(rs.Fields("descricao_motivo").Value & "")
                    item.SubItems.Add(rs.Fields("historico").Value & "")
                    rs.MoveNext()
                Loop
            End If
        End If
    End Sub


    ''' <summary>
    ''' Cancelling the close whenever salvo is False forces the user through Salvar or Cancelar,
    ''' which are the paths that write the closing "F" registro.
    ''' </summary>
    Private Sub frmAtendimentoMedidorAfericao_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not (salvo) Then
            MsgBox("Clique em Salvar ou Cancelar para encerar esse atendimento corretamente.", MsgBoxStyle.Exclamation, "Atenção")
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' LocalizarUC runs first because it clears the whole form with LimparForm before filling it.
    ''' AtualizaCarga runs last and writes txtCargaInstalada and txtKW from the installed load.
    ''' </summary>
    Private Sub frmAtendimentoMedidorAfericao_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        LocalizarUC(id_uc)
        CarregaMotivoAfericacao()
        CarregaOSAnterior()
        CarregaHistorico()
        AtualizaCarga()
    End Sub

    ''' <summary>
    ''' The parameter shadows the field of the same name; Load passes the field, so both hold the
    ''' same value here.
    ''' </summary>
    Private Sub LocalizarUC(ByVal id_uc As Double)
        Dim sql As String = ""
        Dim rs As New ADODB.Recordset

        classPrincipal.LimparForm(Me)

        ' Set after LimparForm so the clear does not wipe it; btPesquisar passes this month count
        ' to LocalizarConsumos.
        txtMeses.Text = "12"

        sql = "SELECT `id_consumidor`, `grupo`, `fase_ligacao`, `tipo_fase`, `grupo`, `nome`, `zlc`, `endereco`, `id_medidor` "
        sql &= "FROM `uc` "
        sql &= "WHERE `id` = " & id_uc & " "
        If classMySQL.Consultar(sql, rs) Then
            If rs.RecordCount > 0 Then
                ' The text boxes are only filled when the uc row exists; otherwise the form stays
                ' as LimparForm left it.
                txtProtocolo.Text = protocolo
                txtCodigoConsumidor.Text = rs.Fields("id_consumidor").Value
                txtCodigoUC.Text = id_uc
                txtNome.Text = rs.Fields("nome").Value.ToString
                txtSolicitante.Text = txtNome.Text
                txtEndereco.Text = rs.Fields("endereco").Value.ToString
                txtZLC.Text = rs.Fields("zlc").Value.ToString
                txtGrupo.Text = rs.Fields("grupo").Value.ToString
                ' The meter is looked up only when the uc has one; LocalizarMedidor clears its own
                ' group box before loading.
                If Not IsDBNull(rs.Fields("id_medidor").Value) Then
                    LocalizarMedidor(rs.Fields("id_medidor").Value)
                End If

                Dim rsConsumidor As New ADODB.Recordset
                sql = "SELECT `email`, `telefone`, `fax`, `celular` "
                sql &= "FROM `consumidor` "
                sql &= "WHERE `id` = " & rs.Fields("id_consumidor").Value & " "

                ' The contact boxes are cleared only when the consumidor query succeeds; on
                ' failure the snapshot keeps its initial empty strings.
                If classMySQL.Consultar(sql, rsConsumidor) Then
                    txtCelular.Clear()
                    txtEmail.Clear()
                    txtFax.Clear()
                    txtTelefone.Clear()

                    ' With anything other than exactly one row the snapshot becomes empty strings,
                    ' so any contact typed afterwards counts as a change in Salvar.
                    If (rsConsumidor.RecordCount = 1) Then
                        ' Phone, fax and mobile go through GetNumericFromString and the email
                        ' through Trim. Salvar applies the same functions to the text boxes, so
                        ' both sides of the change test are normalised alike.
                        Me.ctrlContatoCelular = classPrincipal.GetNumericFromString(rsConsumidor.Fields("celular").Value.ToString)
                        Me.ctrlContatoEmail = Trim(rsConsumidor.Fields("email").Value.ToString)
                        Me.ctrlContatoFax = classPrincipal.GetNumericFromString(rsConsumidor.Fields("fax").Value.ToString)
                        Me.ctrlContatoTelefone = classPrincipal.GetNumericFromString(rsConsumidor.Fields("telefone").Value.ToString)
                    Else
                        Me.ctrlContatoCelular = ""
                        Me.ctrlContatoEmail = ""
                        Me.ctrlContatoFax = ""
                        Me.ctrlContatoTelefone = ""
                    End If

                    Me.txtCelular.Text = Me.ctrlContatoCelular
                    Me.txtEmail.Text = Me.ctrlContatoEmail
                    Me.txtFax.Text = Me.ctrlContatoFax
                    Me.txtTelefone.Text = Me.ctrlContatoTelefone
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Reads the meter from the medidor table of the database named in strBD_Medicao. It fills the
    ''' meter group box, maps the phase type code to a label and a cmbTipoFase index, and zero-pads
    ''' the last reading.
    ''' </summary>
    Public Sub LocalizarMedidor(ByVal pIdMedidor As Integer)
        Dim sql As String = ""
        Dim rs As New ADODB.Recordset
        Dim tipoFase As String
        ' Clearing GroupBox2 first means a missing meter row leaves the boxes empty instead of
        ' showing a previous meter's data.
        classPrincipal.LimparForm(GroupBox2)

        sql = "SELECT `numero`, `modelo`, `fase_ligacao`, `numero_digitos`, `descricao_tipo_fase` AS `tipo_fase`, `const_kwh`, `ultima_leitura_kwh` "
        sql &= "FROM `" & strBD_Medicao & "`.`medidor` "
        sql &= "WHERE `id` = " & pIdMedidor & " "
        If classMySQL.Consultar(sql, rs) Then
            If rs.RecordCount > 0 Then
                txtNumeroMedidor.Text = rs.Fields("numero").Value.ToString
                txtModeloMedidor.Text = rs.Fields("modelo").Value.ToString
                txtFaseMedidor.Text = rs.Fields("fase_ligacao").Value.ToString
                tipoFase = rs.Fields("tipo_fase").Value.ToString
                ' "M", "B" and "T" select combo indexes 0, 1 and 2. Any other code leaves the
                ' index at -1, which makes Salvar demand that the user choose a phase type.
                If tipoFase = "M" Then
                    txtTipoFaseMedidor.Text = "Monofásico"
                    Me.cmbTipoFase.SelectedIndex = 0
                ElseIf tipoFase = "B" Then
                    txtTipoFaseMedidor.Text = "Bifásico"
                    Me.cmbTipoFase.SelectedIndex = 1
                ElseIf tipoFase = "T" Then
                    txtTipoFaseMedidor.Text = "Trifásico"
                    Me.cmbTipoFase.SelectedIndex = 2
                Else
                    txtTipoFaseMedidor.Text = ""
                    Me.cmbTipoFase.SelectedIndex = -1
                End If

                txtConstanteKwh.Text = rs.Fields("const_kwh").Value.ToString
                txtLeituraKwh.Text = rs.Fields("ultima_leitura_kwh").Value.ToString

                If Not IsDBNull(rs.Fields("numero_digitos").Value) Then
                    ' Pads the reading to the meter's digit count, so reading "845" with
                    ' numero_digitos 5 becomes "00845"; padding is skipped when numero_digitos is
                    ' NULL.
                    txtLeituraKwh.Text = txtLeituraKwh.Text.PadLeft(rs.Fields("numero_digitos").Value, "0")
                End If
            End If
        Else
            ' Shown only when the query itself fails; a query that returns no row just leaves the
            ' group box cleared.
            MsgBox("Ocorreu um erro ao carregar os dados do medidor!", MsgBoxStyle.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Disables this form and shows a wait form while LocalizarConsumos fills lvConsumos for the
    ''' ZLC, group, uc and month count. It then charts the listed months.
    ''' </summary>
    Private Sub btPesquisar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesquisar.Click
        Dim frm As New Apoio.UI.frmAguarde
        Me.Enabled = False
        frm.Show(Me)

        modFatwin.LocalizarConsumos(txtZLC.Text, lvConsumos, "Grupo " & txtGrupo.Text, txtMaiorConsumo.Text, _
                                    txtMenorConsumo.Text, txtMediaConsumo.Text, txtCodigoUC.Text, 0, txtMeses.Text)

        If lvConsumos.Items.Count > -1 Then
            ' The arrays are sized to the list: column 0 supplies the month labels, column 2 the
            ' billed consumption and column 3 the read consumption, with the text converted
            ' implicitly to Double.
            Dim meses(lvConsumos.Items.Count - 1) As String
            Dim consumoFaturado(lvConsumos.Items.Count - 1) As Double
            Dim consumoLido(lvConsumos.Items.Count - 1) As Double
            Dim i As Double = 0

            For Each lvi As ListViewItem In lvConsumos.Items
                meses(CInt(i)) = lvi.SubItems(0).Text
                consumoFaturado(CInt(i)) = lvi.SubItems(2).Text
                consumoLido(CInt(i)) = lvi.SubItems(3).Text
                i += 1
            Next

            ' DataBindXY takes the Y values as an array of enumerables, so each Double array is
            ' wrapped in a one-element array. Series 0 shows billed consumption and series 1 shows
            ' read consumption, both against the same month labels.
            Me.chtConsumo.Series(0).Points.DataBindXY(meses, New System.Collections.IEnumerable() {consumoFaturado})
            Me.chtConsumo.Series(1).Points.DataBindXY(meses, New System.Collections.IEnumerable() {consumoLido})
        End If

        ' Re-enables the form once the chart is bound.
        frm.Close()
        Me.Enabled = True
    End Sub


    ''' <summary>
    ''' Loads this uc's os_historico rows into lvHistorico in five columns: entry date, atendimento
    ''' id, text, user name (looked up by a subquery on selteza.usuarios) and the user timestamp.
    ''' </summary>
    Private Sub CarregaHistorico()
        Dim sql As String
        Dim rs As New ADODB.Recordset
        Dim item As New ListViewItem

        sql = "select data,id_atendimento,historico,(select nome from selteza.usuarios where id=id_usuario) as nome_usuario,data_hora_usuario from os_historico where id_uc=" & id_uc
        item = New ListViewItem
        lvHistorico.Items.Clear()
        If classMySQL.Consultar(sql, rs) Then
            If rs.RecordCount > 0 Then
                Do While Not rs.EOF
                    item = lvHistorico.Items.Add(Format(rs.Fields("data").Value, "dd/MM/yyyy HH:mm:ss"))
                    item.SubItems.Add(rs.Fields("id_atendimento").Value)
                    item.SubItems.Add(rs.Fields("historico").Value & "")
                    item.SubItems.Add(rs.Fields("nome_usuario").Value & "")
                    item.SubItems.Add(Format(rs.Fields("data_hora_usuario").Value, "dd/MM/yyyy HH:mm:ss"))
                    rs.MoveNext()
                Loop
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reloads the motive list on demand through the same routine Load uses.
    ''' </summary>
    Private Sub btn_CarregaMotivoAfericacao_Click(sender As System.Object, e As System.EventArgs) Handles btn_CarregaMotivoAfericacao.Click
        CarregaMotivoAfericacao()
    End Sub

    Private Sub btSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSalvar.Click
        Salvar()
    End Sub

    ''' <summary>
    ''' Validation runs in a fixed order: TestarCampos on txtSolicitante and txtKW (a non-empty
    ''' message means something is missing), then the motive, then the phase type. Each failing
    ''' combo is focused and dropped down. Nothing is written until the user confirms.
    ''' </summary>
    Private Sub Salvar()
        Dim cps(1) As System.Windows.Forms.Control
        Dim mensagem As String
        Dim sub_protocolo As Integer
        Dim sql As String
        Dim codigoVistoria As Integer
        cps(0) = txtSolicitante
        cps(1) = txtKW
        mensagem = classPrincipal.TestarCampos(cps)

        ' The description is looked up once and reused in every history line, which takes the form
        ' "{protocolo-sub} code-description: text".
        Dim ClassificacaoComercial As String = classPrincipal.GetValorCampoTabela("descricao", "classificacao_comercial", "id='" & codigoClassificacaoComercial & "'")

        If mensagem.Length > 0 Then
            MsgBox(mensagem, MsgBoxStyle.Exclamation, "Informação requerida")
        ElseIf cmbMotivo.SelectedIndex = -1 Then
            MsgBox("Selecione o Motivo!", MsgBoxStyle.Exclamation)
            cmbMotivo.Select()
            cmbMotivo.DroppedDown = True
        ElseIf cmbTipoFase.SelectedIndex = -1 Then
            MsgBox("Selecione o tipo de fase!", MsgBoxStyle.Exclamation)
            cmbTipoFase.Select()
            cmbTipoFase.DroppedDown = True
        Else
            If MsgBox("Deseja salvar os dados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                Exit Sub
            End If

            ' Records the "F" registro that pairs with the "I" written by the constructor.
            InserirRegistro(protocolo, codigoClassificacaoComercial, "F", sub_protocolo)

            ' AbrirOS then returns the sub-protocol stored in subProtocolo. The motive arguments
            ' are cut from the combo text, so "012 - Aumento" passes code "012" and description
            ' "Aumento", and txtKW goes through SetDoubleMySql.
            sql = ""
            '*************************************************** Abri a OS de alteração de carga
            subProtocolo = classPrincipal.AbrirOS(protocolo, id_consumidor, codigoClassificacaoComercial, txtSolicitante.Text, txtObs.Text, id_uc, ti, SetDoubleMySql(txtKW.Text), cmbTipoFase.Text, IIf(cmbMotivo.Text = "", 0, (Mid(cmbMotivo.Text, 1, 3))), Mid(cmbMotivo.Text, 7))

            ' Writes the "INCLUÍDA" line first. The observation line is added only when txtObs has
            ' text, and the meter line only when a meter number or reading is present.
            classPrincipal.GravarHistoricoOs("{" & protocolo & "-" & subProtocolo & "} " & codigoClassificacaoComercial & "-" & ClassificacaoComercial & ": INCLUÍDA.", id_uc, id_consumidor, 0, protocolo, subProtocolo)

            If txtObs.Text.Length > 0 Then
                classPrincipal.GravarHistoricoOs("{" & protocolo & "-" & subProtocolo & "} " & codigoClassificacaoComercial & "-" & ClassificacaoComercial & ": " & txtObs.Text, id_uc, id_consumidor, 0, protocolo, subProtocolo)
            End If

            If txtNumeroMedidor.Text <> "" Or txtLeituraKwh.Text <> "" Then
                classPrincipal.GravarHistoricoOs("{" & protocolo & "-" & subProtocolo & "} " & codigoClassificacaoComercial & "-" & ClassificacaoComercial & ": Número do Medidor: " & txtNumeroMedidor.Text & " Leitura Kwh: " & txtLeituraKwh.Text & ".", id_uc, id_consumidor, 0, protocolo, subProtocolo)
            End If

            ' Records an "I"/"F" registro pair for 30.01.01 under the same protocol.
            classPrincipal.InserirRegistro(protocolo, "30.01.01", "I")

            classPrincipal.InserirRegistro(protocolo, "30.01.01", "F", sub_protocolo)

            '*************************************************** Verifica se existe necessidade de abrir a OS de vistoria de religação

            If classPrincipal.GetConfig("atendimento.30.08.AbrirVistoria", Nothing, "", "") = "S" Then

                ' Opened only when the "atendimento.30.08.AbrirVistoria" config is "S", with
                ' subProtocolo as the last argument. codigoVistoria keeps its default 0 otherwise,
                ' and that value later decides whether a vistoria OS is printed.
                codigoVistoria = classPrincipal.AbrirOS(protocolo, id_consumidor, "30.01.01", txtSolicitante.Text, txtObs.Text, id_uc, ti, SetDoubleMySql(txtKW.Text), cmbTipoFase.Text, (Mid(cmbMotivo.Text, 1, 3)), Mid(cmbMotivo.Text, 7), subProtocolo)
                classPrincipal.GravarHistoricoOs("{" & protocolo & "-" & subProtocolo & "} " & codigoClassificacaoComercial & "-" & ClassificacaoComercial & ": 30.01.01-VISTORIA DE RELIGAÇÃO - PROTOCOLO: " & protocolo & "-" & codigoVistoria & " INCLUÍDA.", id_uc, id_consumidor, 0, protocolo, subProtocolo)
            End If
            '***************************************************

            If Me.txtCodigoConsumidor.Text <> "" Then
                ' Or evaluates all four comparisons, each against the normalised value of its text
                ' box; a difference in any one contact field triggers the update.
                Dim contatoAlterado As Boolean = (Me.ctrlContatoCelular <> classPrincipal.GetNumericFromString(Me.txtCelular.Text) Or
                                                  Me.ctrlContatoEmail <> Trim(Me.txtEmail.Text) Or
                                                  Me.ctrlContatoFax <> classPrincipal.GetNumericFromString(Me.txtFax.Text) Or
                                                  Me.ctrlContatoTelefone <> classPrincipal.GetNumericFromString(Me.txtTelefone.Text))

                If (contatoAlterado) Then
                    ' In the email, backslashes and single quotes are doubled before it is
                    ' embedded. The phone, mobile and fax go in exactly as typed, while the
                    ' snapshot is refreshed from their normalised form.
                    sql = "UPDATE `consumidor` SET "
                    sql &= "`email` = '" & Trim(Me.txtEmail.Text).Replace("\", "\\").Replace("'", "''") & "', "
                    sql &= "`telefone` = '" & Me.txtTelefone.Text & "', "
                    sql &= "`celular` = '" & Me.txtCelular.Text & "', "
                    sql &= "`fax` = '" & Me.txtFax.Text & "' "
                    sql &= "WHERE `id` = " & Me.txtCodigoConsumidor.Text & " "
                    ' On success the change is logged with the server date and time and the
                    ' snapshot is refreshed. On failure the method exits before salvo is set, so
                    ' the form still cannot be closed.
                    If classMySQL.Executar(sql) Then
                        classPrincipal.GravarHistoricoOs("{" & protocolo & "-" & subProtocolo & "} " & codigoClassificacaoComercial & "-" & ClassificacaoComercial & ": AS INFORMAÇÕES PARA CONTATO DO CONSUMIDOR FORAM ALTERADAS EM " & Format(classPrincipal.GetDataHoraMySQL, "dd/MM/yyyy") & " ÀS " & Format(classPrincipal.GetDataHoraMySQL, "HH:mm:ss") & ".", id_uc, id_consumidor, 0, protocolo, subProtocolo)
                        Me.ctrlContatoCelular = classPrincipal.GetNumericFromString(Me.txtCelular.Text)
                        Me.ctrlContatoEmail = Trim(Me.txtEmail.Text)
                        Me.ctrlContatoFax = classPrincipal.GetNumericFromString(Me.txtFax.Text)
                        Me.ctrlContatoTelefone = classPrincipal.GetNumericFromString(Me.txtTelefone.Text)
                    Else
                        MsgBox("Ocorreu um erro ao realizar a alteração cadastral do consumidor " & Me.txtCodigoConsumidor.Text & "!", MsgBoxStyle.Exclamation)
                        Exit Sub
                    End If
                End If
            End If
            '***************************************************
            salvo = True
            ' The OS document is printed when the "os.abertura.imprimirDocumentos" config is on,
            ' and then only for a positive id_uc.
            If classPrincipal.GetConfig("os.abertura.imprimirDocumentos", False) Then
                If id_uc > 0 Then ImprimeOS(protocolo, id_uc, UCase("Alteração de Carga"), "30.08 - 30.08 - Alteração de Carga", Me, True, subProtocolo, "uc")
            End If
            '*************************************

            If classPrincipal.GetConfig("atendimento.ImprimeProtocolo", Nothing, "", "") = "S" Then
                Dim frm2 As New Apoio.UI.frmAguarde
                frm2.Show(Me)
                ' The protocol receipt's description concatenates several GetValorCampoTabela
                ' lookups on uc: name, CPF/CNPJ and an address assembled with IFNULL so missing
                ' parts become empty. It then adds the motive and, if present, the observation.
                modImpressao.AtendimentoProtocolo(Me, protocolo, subProtocolo, Me.Text, , True, txtSolicitante.Text, classPrincipal.GetValorCampoTabela("cpf_cnpj", "consumidor", "id = " & id_consumidor), "Unidade Consumidora: " & classPrincipal.GetValorCampoTabela("nome", "uc", "id = " & id_uc) & _
                                                  " - CPF/CNPJ: " & classPrincipal.GetValorCampoTabela("cpf_cnpj", "uc", "id = " & id_uc) & _
                                                  " - Endereço: " & classPrincipal.GetValorCampoTabela("CONCAT (IFNULL(endereco,''), ' - ', IFNULL(bairro,''), ' - ', IFNULL(numero,''), ' - ', IFNULL(cidade,'')) AS endereco ", "uc", "id = " & id_uc) & _
                                                  " - Motivo: " & cmbMotivo.Text & _
                                                  IIf(txtObs.Text <> "", " - Observação: " & txtObs.Text, "") & _
                                                  ".")
                frm2.Close()
            End If
            '**** Imprime o Levantamento de Carga
            If classPrincipal.GetConfig("os.abertura.imprimirDocumentos", False) Then
                ' Prints the installed-load survey and then a croqui. The
                ' "sistema.rpt.croqui.SubImpressao" config selects ImprimeCroquiOSSelritra only
                ' for that exact value; any other value, including the default "ImprimeCroquiOS",
                ' uses ImprimeCroquiOS.
                ImprimeCargaInstalada(protocolo, txtCodigoUC.Text, "ALTERAÇÃO DE CARGA INSTALADA", "30.08 - Alteração de Carga", Me, False, subProtocolo, "Consumidor", "uc")

                Dim frm2 As New Apoio.UI.frmAguarde
                frm2.Show(Me)

                Dim modeloCroqui As String = classPrincipal.GetConfig("sistema.rpt.croqui.SubImpressao", "ImprimeCroquiOS", "", "")
                Select Case modeloCroqui
                    Case "ImprimeCroquiOSSelritra"
                        modImpressao.ImprimeCroquiOSSelritra(protocolo, subProtocolo, Me)
                    Case Else
                        modImpressao.ImprimeCroquiOS(protocolo, subProtocolo, id_uc, Me, , "uc")
                End Select

                ' The vistoria OS is printed only when one was opened above.
                If codigoVistoria > 0 Then
                    ImprimeOS(protocolo, id_uc, "VISTORIA", "30.01.01", Me, , codigoVistoria, "uc")
                End If
                frm2.Close()
            End If


        End If
    End Sub

    ''' <summary>
    ''' An empty history box is ignored, so no blank lines are recorded.
    ''' </summary>
    Private Sub btn_Adiciona_Historico_Click(sender As System.Object, e As System.EventArgs) Handles btn_Adiciona_Historico.Click
        If txtHistorico.Text.Length > 0 Then
            AddHistorico()
        End If
    End Sub

    ''' <summary>
    ''' Writes the history line with the current subProtocolo and appends the row locally rather
    ''' than reloading. The first four columns follow CarregaHistorico's layout, with the protocol
    ''' in the atendimento column and the server time as the date.
    ''' </summary>
    Private Sub AddHistorico()
        Dim data_hora_usuario As DateTime = classPrincipal.GetDataHoraMySQL
        Dim ClassificacaoComercial As String = classPrincipal.GetValorCampoTabela("descricao", "classificacao_comercial", "id='" & codigoClassificacaoComercial & "'")
        classPrincipal.GravarHistoricoOs("{" & protocolo & "-" & subProtocolo & "} " & codigoClassificacaoComercial & "-" & ClassificacaoComercial & ": " & txtHistorico.Text, id_uc, id_consumidor, 0, protocolo, subProtocolo)
        Dim item As New ListViewItem
        item = lvHistorico.Items.Add(Format(data_hora_usuario, "dd/MM/yyyy HH:mm:ss"))
        item.SubItems.Add(protocolo)
        item.SubItems.Add(txtHistorico.Text)
        item.SubItems.Add(usuario.nome)
    End Sub

    ''' <summary>
    ''' Records "F" without a sub-protocol and sets salvo so that the FormClosing check lets Close
    ''' proceed.
    ''' </summary>
    Private Sub btCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancelar.Click

        InserirRegistro(protocolo, codigoClassificacaoComercial, "F")
        salvo = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens frmLevantamentoCarga for this uc, passing this form and the name "AtualizaCarga"; that
    ''' method is Public, so the load list can be refreshed from outside this form.
    ''' </summary>
    Private Sub btn_LevantamentoCarga_Click(sender As System.Object, e As System.EventArgs) Handles btn_LevantamentoCarga.Click
        Dim frm As New frmLevantamentoCarga(txtCodigoUC.Text, "U", Me, "AtualizaCarga")
        frm.Show(Me)
    End Sub
    ''' <summary>
    ''' Joins carga and carga_det on id for this uc and lists each equipment item with its code
    ''' padded to five digits and its quantity and total power in "Standard" format. It also sums
    ''' potencia_total. txtKW receives the sum divided by 1000, so 3500 becomes 3.5 and no rows
    ''' gives 0; Salvar sends that value to AbrirOS.
    ''' </summary>
    Public Sub AtualizaCarga()
        Dim i As ListViewItem
        Dim sql As String = "SELECT * FROM carga,carga_det WHERE id_uc=" & id_uc & " and carga.id=carga_det.id"
        Dim rs As New ADODB.Recordset
        Dim potencia As Double = 0
        i = New ListViewItem
        lvCarga.Items.Clear()

        If classMySQL.Consultar(sql, rs) Then
            If rs.RecordCount > 0 Then
                Do While Not rs.EOF
                    i = lvCarga.Items.Add(Format(rs.Fields("id_equipamento").Value, "00000"))
                    i.SubItems.Add(rs.Fields("descricao").Value)
                    i.SubItems.Add(Format(rs.Fields("quantidade").Value, "Standard"))
                    i.SubItems.Add(Format(rs.Fields("potencia_total").Value, "Standard"))

                    potencia += rs.Fields("potencia_total").Value
                    rs.MoveNext()
                Loop

            End If
        End If
        txtCargaInstalada.Text = potencia
        txtKW.Text = potencia / 1000


    End Sub

End Class
