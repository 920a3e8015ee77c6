' Records a disturbance analysis for one service order, identified by a protocol and a
' sub-protocol, and keeps three stores in step: the analise_perturbacao row, a matching
' comunicacao row tagged with pTipoOrigem, and an optional PDF blob in the electronic archive
' database. The constructor reads ids from table os, Load fills the header from os and loads the
' combos, and Salvar writes everything in sequence. Localizar reloads a saved analysis. btnPdf
' extracts the archived blob to a temporary file that Dispose removes. Throughout, an empty
' txtCodigoAnalise means insert and a filled one means update.
Imports System.Runtime.CompilerServices
Imports Relatorio.UI.modImpressao
Imports Apoio.UI
Imports System.IO
Imports Apoio.UI.funcoesTexto
Imports Modulos.classPrincipal
Imports Modulos.classMySQL

Public Class frmDanoEletricoAnalisePerturbacaoPeriodo

    'DIM de VARIAVEIS
    Dim protocolo As String = ""
    ''' <summary>
    ''' Protocol key shared by every query here. The constructor sets it, and Localizar overwrites
    ''' it with the values from a loaded analysis, so later saves, prints and deletes follow that
    ''' analysis's order.
    ''' </summary>
    Dim sub_protocolo As Integer = 0
    ''' <summary>
    ''' Copied from the os row in the constructor. SalvarComunicacao writes it as comunicacao.id_uc,
    ''' and the history entries are keyed by it.
    ''' </summary>
    Dim id_uc As Integer = 0
    ''' <summary>
    ''' Used only for the history entries written after a save.
    ''' </summary>
    Dim id_consumidor As Integer = 0
    Dim id_reclamante As Integer = 0
    Dim data_encaminhamento As DateTime = Nothing
    Dim pimgProcedente As Image = My.Resources.ok_min
    Dim pimgImprocedente As Image = My.Resources.remove_min
    ''' <summary>
    ''' Base path of the attachment folder, read from configuration. Localizar prefixes it to the
    ''' stored documento_externo name.
    ''' </summary>
    Dim pCaminhoAnexos As String = GetConfig("integracao.anexos")
    Dim pDocumentoExterno As String = ""
    ''' <summary>
    ''' Tag that ties comunicacao rows to this kind of analysis. Saves, deletes and printing all
    ''' filter by it, so changing it hides rows written earlier.
    ''' </summary>
    Dim pTipoOrigem As String = "ANALISE_PERTURBACAO"
    ''' <summary>
    ''' Path of the last blob extracted by AbrirArquivoEletronico. It is kept at form level so
    ''' processoTerminou can delete the file when the form is disposed.
    ''' </summary>
    Dim pArquivoTemp As String = ""

    Public Sub New(pProtocolo As String, pSubProtocolo As Integer)
        InitializeComponent()
        protocolo = pProtocolo
        sub_protocolo = pSubProtocolo

        ' Each of the three lookups reads a single column of the same os row, matched by protocol
        ' and sub-protocol.
        id_uc = GetValorCampoTabela("`id_uc`", "`os`", "`id` = '" & SetStringMySql(protocolo, False) & "' AND `id_sub` = " & sub_protocolo)
        id_consumidor = GetValorCampoTabela("`id_consumidor`", "`os`", "`id` = '" & SetStringMySql(protocolo, False) & "' AND `id_sub` = " & sub_protocolo)
        id_reclamante = GetValorCampoTabela("`id_reclamante`", "`os`", "`id` = '" & SetStringMySql(protocolo, False) & "' AND `id_sub` = " & sub_protocolo)
    End Sub

    ''' <summary>
    ''' After closing, asks the owning service-order screen to rerun its Pesquisar by late binding,
    ''' so its list reflects this analysis. Only an owner named frmOrdemServico is asked; other
    ''' owners are just brought to the front.
    ''' </summary>
    Private Sub frmOrdemServicoAgenda_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        If Not Me.Owner Is Nothing Then
            Select Case Me.Owner.Name
                'ordem de serviço
                Case "frmOrdemServico"
                    CallByName(Me.Owner, "Pesquisar", CallType.Method)
            End Select
            Owner.BringToFront()
        End If
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Fills the header fields from the os row. The row's date, prazo and TI become the data that
    ''' Salvar and SalvarComunicacao later parse back from the text boxes.
    ''' </summary>
    Private Sub LocalizarOS(id_protocolo As String, id_sub As Integer)
        'DIM de VARIAVEIS
        Dim SQL As String = ""
        Dim rst As New ADODB.Recordset
        Dim rstDocOrigem As New ADODB.Recordset
        Dim dataSolicitacao As Date
        ' The correlated subquery pulls the commercial-classification description in the same
        ' round trip.
        SQL = "select data, id_class_comercial, " & _
              "(select descricao from classificacao_comercial where id = id_class_comercial) as descricao_class_comercial, " & _
              "solicitante, descricao_motivo, prazo, ti, id_uc, id_reclamante, nome, historico, forma_contato, data_encaminhamento "
        SQL &= "from os "
        SQL &= "where id = '" & SetStringMySql(id_protocolo, False) & "' "
        SQL &= "and id_sub = " & id_sub & " "

        If Consultar(SQL, rst) Then
            If rst.RecordCount > 0 Then
                txtCodigo.Text = id_protocolo
                txtSubCodigo.Text = id_sub
                ' Formatted with seconds so that Convert.ToDateTime in Salvar rebuilds the full
                ' timestamp.
                txtDataSolicitacao.Text = Format(rst.Fields("data").Value, "dd/MM/yyyy HH:mm:ss")
                txtCodigoComercial.Text = rst.Fields("id_class_comercial").Value & ""
                txtDescrCodComercial.Text = rst.Fields("descricao_class_comercial").Value.ToString
                txtNomeSolicitante.Text = rst.Fields("solicitante").Value.ToString
                txtMotivo.Text = rst.Fields("descricao_motivo").Value.ToString
                If Not IsDBNull(rst.Fields("data_encaminhamento").Value) Then
                    data_encaminhamento = rst.Fields("data_encaminhamento").Value
                End If
                ' An order without a consumer unit belongs to a claimant, so the same box shows
                ' whichever id exists and the label says which one. Salvar stores this box as
                ' id_uc either way.
                If Not IsDBNull(rst.Fields("id_uc").Value) Then
                    lblVar.Text = "Código UC:"
                    txtCodigoVar.Text = rst.Fields("id_uc").Value
                Else
                    lblVar.Text = "Cód Recl.:"
                    txtCodigoVar.Text = rst.Fields("id_reclamante").Value
                End If
                txtDescricaoVar.Text = rst.Fields("nome").Value.ToString
                txtTI.Text = rst.Fields("ti").Value.ToString
                ' A null prazo shows as 0.
                txtPrazo.Text = IIf(IsDBNull(rst.Fields("prazo").Value), 0, rst.Fields("prazo").Value)
                txtHistorico.Text = rst.Fields("historico").Value.ToString
                ' A positive prazo is a number of days added to the request date. For example, a
                ' request on 10/03 with prazo 5 shows a due date of 15/03. A prazo of zero or null
                ' shows "<Sem prazo>".
                If IIf(IsDBNull(rst.Fields("prazo").Value), 0, rst.Fields("prazo").Value) > 0 Then
                    dataSolicitacao = rst.Fields("data").Value
                    txtDataVencto.Text = Format(dataSolicitacao.AddDays(rst.Fields("prazo").Value), "dd/MM/yyyy")
                Else
                    txtDataVencto.Text = "<Sem prazo>"
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The order matters: LocalizarOS fills the header first, then the three combos are loaded in
    ''' the "code - description" form that Salvar slices.
    ''' </summary>
    Private Sub frmOrdemServicoConclusao_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LocalizarOS(protocolo, sub_protocolo)
        CarregarComboColaborador(cmbResponsavel)
        CarregarComboCausa(cmbCausa)
        CarregarComboServicos(cmbServicos)
    End Sub

    Private Sub CarregarComboFornecedor(ByRef cmb As ComboBox)
        Dim sql As String = ""
        sql = "SELECT f.id_fornecedor, f.descricao_fornecedor"
        sql &= " FROM reclamacao_equipamento r "
        sql &= "     INNER JOIN carga_equipamento c ON (r.id_equipamento = c.id)"
        sql &= "     INNER JOIN familia_fornecedor f ON (c.id_familia = f.id_familia)"
        sql &= " WHERE protocolo = '" & SetStringMySql(protocolo, False) & "'"
        sql &= " AND sub_protocolo = '" & sub_protocolo & "'"
        sql &= " GROUP BY f.id_fornecedor"
        Dim rst As New ADODB.Recordset
        cmb.Items.Clear()
        If Consultar(sql, rst) Then
            If rst.RecordCount > 0 Then
                cmb.Items.Add("")
                Do Until rst.EOF
                    cmb.Items.Add(Format(rst.Fields("id_fornecedor").Value, "000") & " - " & rst.Fields("descricao_fornecedor").Value)
                    rst.MoveNext()
                Loop
            End If
        End If
    End Sub

    Private Sub btFechar_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    Private Sub btSalvar_Click(sender As Object, e As EventArgs) Handles btSalvar.Click
        Salvar()
    End Sub

    ''' <summary>
    ''' Validates the required controls, then writes the analysis, then the optional PDF, then the
    ''' comunicacao row and the history. txtCodigoAnalise must stay empty until SalvarComunicacao
    ''' runs, because that method uses the same test to choose between insert and update.
    ''' </summary>
    Private Sub Salvar()
        Dim sql As String = ""
        Dim msg As String = ""
        ' This local copy shadows the field. For protocolo "ABC" and sub-code 1 the stored name is
        ' "analise_perturbacao_ABC.1.pdf".
        Dim pDocumentoExterno As String = "analise_perturbacao_" & protocolo & "." & txtSubCodigo.Text & ".pdf"

        ' TestarCampos returns an empty string when every listed control is filled. Otherwise it
        ' returns the message that is shown to the user.
        msg = TestarCampos(New Control() {txtCodigo, txtNumeroOcorrencia, cmbCausa, cmbResponsavel, cmbServicos, txtOBS})

        'mensagem do usuario
        If msg.Length > 0 Then
            MsgBox(msg, vbExclamation + vbOKOnly, "Informação requerida.")
        Else
            ' Both statements use the MySQL "SET col=value" syntax, so one column list serves
            ' insert and update. Only the WHERE clause at the end differs.
            If txtCodigoAnalise.Text.Length > 0 Then
                'edição
                sql = "UPDATE analise_perturbacao set "
            Else
                'inserção
                sql = "INSERT into analise_perturbacao set "
            End If

            sql &= " protocolo='" & SetStringMySql(txtCodigo.Text, False) & "',"
            sql &= " sub_protocolo='" & SetStringMySql(txtSubCodigo.Text, False) & "',"
            sql &= " numero_ocorrencia='" & SetStringMySql(txtNumeroOcorrencia.Text, False) & "',"
            sql &= " data='" & Format(GetDataHoraMySQL(), "yyyy-MM-dd HH:mm:ss") & "',"
            ' The picker and text values are parsed with the current culture and rewritten as
            ' MySQL datetime literals.
            sql &= " data_inicio='" & Format(Convert.ToDateTime(dtpInicioAnalise.Text), "yyyy-MM-dd HH:mm:ss") & "',"
            sql &= " data_fim='" & Format(Convert.ToDateTime(dtpFimAnalise.Text), "yyyy-MM-dd HH:mm:ss") & "',"
            sql &= " data_solicitacao='" & Format(Convert.ToDateTime(txtDataSolicitacao.Text), "yyyy-MM-dd HH:mm:ss") & "',"
            sql &= " observacao_analise='" & SetStringMySql(txtOBS.Text, False) & "',"
            sql &= " id_uc='" & SetStringMySql(txtCodigoVar.Text, False) & "',"
            sql &= " nome_uc='" & SetStringMySql(txtDescricaoVar.Text, False) & "',"
            ' Combo items look like "007 - DESCRIPTION". Mid(text, 1, 3) gives "007", which MySQL
            ' reads as the number 7. Mid(text, 7) skips the six characters of "007 - " and keeps
            ' the description.
            sql &= " id_causa=" & Mid(cmbCausa.Text, 1, 3) & ","
            sql &= " descricao_causa='" & SetStringMySql(Mid(cmbCausa.Text, 7), False) & "',"
            sql &= " id_servico=" & Mid(cmbServicos.Text, 1, 3) & ","
            sql &= " descricao_servico='" & SetStringMySql(Mid(cmbServicos.Text, 7), False) & "',"
            sql &= " ti='" & SetStringMySql(txtTI.Text, False) & "',"
            ' The responsible person uses a two-digit code. For "12 - NAME", Mid(text, 1, 2) gives
            ' 12 and Mid(text, 6) gives "NAME". Localizar searches this combo with the same "00 -
            ' " prefix.
            sql &= " id_colaborador=" & Mid(cmbResponsavel.Text, 1, 2) & ","
            sql &= " nome_colaborador='" & SetStringMySql(Mid(cmbResponsavel.Text, 6), False) & "',"
            sql &= " descricao_motivo='" & SetStringMySql(txtMotivo.Text, False) & "',"
            sql &= " historico='" & SetStringMySql(txtHistorico.Text) & "',"
            sql &= " documento_externo='" & SetStringMySql(pDocumentoExterno, False) & "',"
            sql &= " id_class_comercial='" & SetStringMySql(txtCodigoComercial.Text, False) & "',"
            sql &= " descricao_class_comercial='" & SetStringMySql(txtDescrCodComercial.Text, False) & "',"
            sql &= " data_hora_usuario = CURRENT_DATE, "
            sql &= " id_usuario = " & usuario.id & ", "
            sql &= " nome_solicitante='" & SetStringMySql(txtNomeSolicitante.Text, False) & "', "
            ' Any state other than rbProcedente checked is stored as 0. Localizar reads back "1"
            ' as procedente.
            sql &= " procedente=" & IIf(rbProcedente.Checked, 1, 0)

            If txtCodigoAnalise.Text.Length > 0 Then sql &= " where id='" & SetStringMySql(txtCodigoAnalise.Text, False) & "'"

            Dim id As Integer

            If Executar(sql, True, True, id) Then
                Dim id_relatorio As Integer = 0

                If txtCodigoAnalise.Text = "" Then
                    ' On insert, the new key comes from the last insert id. On edit, the key is
                    ' the one already on screen.
                    id_relatorio = GetLastInsertID("analise_perturbacao")
                Else
                    id_relatorio = CInt(txtCodigoAnalise.Text)
                End If

                ' The archive write happens only when the user picked a file through
                ' btnLocalizarBD.
                If txtArquivo.Text <> "" Then
                    ' btnPdf is enabled only when an archived document exists for this
                    ' record, so enabled means update the existing document row and disabled means
                    ' insert one.
                    GravaArquivoEletronico(id_relatorio, "analise_perturbacao", "PDF", IIf(btnPdf.Enabled = True, "U", "I"))
                    ' From now on a later save of the same record updates the existing document
                    ' row instead of adding another.
                    btnPdf.Enabled = True
                End If

                ' Called while txtCodigoAnalise still holds its old value, so a first save inserts
                ' the comunicacao row and later saves update it.
                SalvarComunicacao(id_relatorio)
                ' Setting the key here turns the next save of this screen into an UPDATE.
                txtCodigoAnalise.Text = id_relatorio
                GravarHistoricoOs("Análise de Perturbação código " & txtCodigoAnalise.Text & " incluída.", id_uc, id_consumidor, Nothing, protocolo, sub_protocolo, "0")
                MsgBox("Análise gravada com sucesso.", vbInformation + vbOKOnly, pstrSistema)
            Else
                MsgBox("Ocorreu um erro ao concluir a análise de perturbação!", vbCritical + vbOKOnly)
            End If
        End If
    End Sub

    'Prepara documentos para arquivamento eletrônico a partir de arquivos digitais existentes
    'Entre com os parametros e aquele arquivo existente será copiado
    Public Sub GravaArquivoEletronico(ByVal pIdRegistro As Integer, ByVal pNomeTabela As String, ByVal pTipoDocumento As String, ByVal pTipoUpdate As String)
        ' pTipoUpdate "U" updates the archive row matched by table name and record id. Any other
        ' value inserts a row. The row is then read back and the file chosen in txtArquivo is
        ' streamed into its imagem column.
        Dim SQL As String = ""
        Dim rstDocumento As New ADODB.Recordset
        Dim id_documento As Integer = 0
        If pTipoUpdate = "U" Then
            SQL = "UPDATE "
        Else
            SQL = "INSERT INTO "
        End If
        ' The documento table lives in a separate database whose name is held in
        ' strBD_ArquivamentoEletronico.
        SQL &= " `" & strBD_ArquivamentoEletronico & "`.`documento` SET "
        SQL &= "`id_sistema` = " & intIdSistema & ", "
        SQL &= "`nome_sistema` = 'MelreLia', "
        SQL &= "`nome_tabela` = '" & SetStringMySql(pNomeTabela, False) & "', "
        SQL &= "`id_registro` = " & pIdRegistro & ", "
        SQL &= "`tipo_documento` = '" & SetStringMySql(pTipoDocumento, False) & "', "
        SQL &= "`id_usuario` = " & usuario.id & ", "
        SQL &= "`nome_usuario` = '" & SetStringMySql(usuario.nome, False) & "', "
        SQL &= "`data_hora_usuario` = '" & Format(GetDataHoraMySQL(), "yyyy-MM-dd HH:mm:ss") & "' "
        ' An update matches on record id plus table name, so one record maps to one document row.
        If pTipoUpdate = "U" Then SQL &= "WHERE id_registro = " & pIdRegistro & " AND nome_tabela = '" & SetStringMySql(pNomeTabela, False) & "'"

        Dim id As Integer

        If Executar(SQL, True, True, id) Then
            id_documento = GetLastInsertID("`" & strBD_ArquivamentoEletronico & "`.`documento`")

            SQL = "SELECT `id`, `imagem`, `miniatura` "
            SQL &= "FROM `" & strBD_ArquivamentoEletronico & "`.`documento` "
            ' After an insert, the row is found by the new id. After an update, it is found by the
            ' same key the update used.
            If pTipoUpdate = "I" Then
                SQL &= "WHERE `id` = " & id_documento & " "
            Else
                SQL &= "WHERE `id_registro` = " & pIdRegistro & " AND `nome_tabela` = '" & SetStringMySql(pNomeTabela, False) & "' "
            End If
            If Consultar(SQL, rstDocumento) Then
                ' The blob is written only when exactly one row matches. Zero or several rows
                ' leave imagem untouched and report the count.
                If rstDocumento.RecordCount = 1 Then
                    'Referencia: http://www.codeproject.com/KB/aspnet/aspnet_10_blob.aspx?msg=209316
                    Dim Strm As New ADODB.Stream
                    ' A binary stream loads the whole file and hands its bytes to the recordset
                    ' field, which rstDocumento.Update then writes back.
                    Strm.Type = ADODB.StreamTypeEnum.adTypeBinary
                    Strm.Open()
                    Strm.LoadFromFile(txtArquivo.Text)
                    rstDocumento.Fields("imagem").Value = Strm.Read
                    rstDocumento.Update()
                    Strm.Close()
                Else
                    MsgBox("Houve um problema na consulta!" & vbNewLine & vbNewLine & _
                           "Era esperada uma linha de retorno, mas retornaram " & rstDocumento.RecordCount & " linhas.", _
                           vbExclamation + vbOKOnly)
                End If
                rstDocumento.Close()
            Else
                MsgBox("Ocorreu um erro ao consultar o registro inserido para adicionar a imagem e a miniatura!", _
                       vbExclamation + vbOKOnly)
            End If
        Else
            MsgBox("Ocorreu um erro ao adicionar a imagem selecionada!", vbExclamation + vbOKOnly)
        End If
    End Sub

    'Abre a imagem digitalizada em um processo a parte, usando o programa padrão do Windows
    <MethodImpl(MethodImplOptions.NoInlining Or MethodImplOptions.NoOptimization)> Private Sub AbrirArquivoEletronico(ByVal pIdRegistro)
        ' Reads the archived blob for this analysis, writes it to a file in the application
        ' folder, and opens that file with the program the system associates with its extension.
        Dim SQL As String = ""
        Dim rstDocumento As New ADODB.Recordset

        'Código abaixo extrai o programa que pode visualizar a imagem contida no BD
        SQL = "SELECT `id`, `imagem`, `tipo_documento` "
        SQL &= "FROM `" & strBD_ArquivamentoEletronico & "`.`documento` "
        SQL &= "WHERE `id_registro` = '" & SetStringMySql(CStr(pIdRegistro), False) & "' "
        SQL &= "AND `nome_tabela` = 'analise_perturbacao' "
        If Consultar(SQL, rstDocumento) Then
            If rstDocumento.RecordCount = 1 Then
                'Referencia de extração de binário: http://www.codeproject.com/KB/aspnet/aspnet_10_blob.aspx?msg=209316
                pArquivoTemp = My.Application.Info.DirectoryPath & "\" & pIdRegistro & "." & rstDocumento.Fields("tipo_documento").Value
                Dim fs As FileStream
                Try
                    ' FileMode.Create overwrites a file left by an earlier extraction of the same
                    ' record.
                    fs = New FileStream(pArquivoTemp, FileMode.Create, FileAccess.Write)
                Catch ex As IOException
                    ' The viewer of an earlier click may still hold the file open; it is not this
                    ' screen's to delete.
                    pArquivoTemp = ""
                    MsgBox("Erro Abrir Anexo: " & ex.Message, MsgBoxStyle.Exclamation)
                    rstDocumento.Close()
                    Exit Sub
                End Try
                ' The field value is the raw byte array, written in full.
                fs.Write(rstDocumento.Fields("imagem").Value, 0, rstDocumento.Fields("imagem").Value.Length)
                fs.Close()
                'Referencia de chamada de executável do Windows: http://stackoverflow.com/a/5375831/3569421
                If File.Exists(pArquivoTemp) Then
                    Dim myProcess As New Process()
                    ' Setting only the file name lets Process.Start use the shell's file
                    ' association. The process is not waited on.
                    myProcess.StartInfo.FileName = pArquivoTemp
                    ' The started program may exit at once and hand the file to a viewer that
                    ' reads it later, so processoTerminou deletes it when the screen goes.
                    Try
                        myProcess.Start()
                    Catch ex As System.ComponentModel.Win32Exception
                        ' No program here opens this document type.
                        MsgBox("Erro Abrir Anexo: " & ex.Message, MsgBoxStyle.Exclamation)
                    End Try
                End If
            Else
                MsgBox("Houve um problema na consulta!" & vbNewLine & vbNewLine & _
                       "Era esperada uma linha de retorno, mas retornaram " & rstDocumento.RecordCount & " linhas.", _
                       vbExclamation + vbOKOnly)
            End If
        Else
            MsgBox("Ocorreu um erro ao consultar o registro!", vbExclamation + vbOKOnly)
        End If
        rstDocumento.Close()
    End Sub

    ''' <summary>
    ''' Runs when the form is disposed, which both close paths trigger, and removes only the most
    ''' recently extracted file.
    ''' </summary>
    Private Sub processoTerminou(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Disposed
        ' A viewer that still has the file open keeps it.
        Try
            If File.Exists(pArquivoTemp) Then File.Delete(pArquivoTemp)
        Catch ex As IOException
        End Try
    End Sub

    ''' <summary>
    ''' Reloads a saved analysis by its id, replacing the screen contents and the form-level
    ''' protocol. It also decides from the archive whether btnPdf can be used and whether btCancelar
    ''' is enabled.
    ''' </summary>
    Public Sub Localizar(ByVal id As Double)
        Dim sql As String = "select * from analise_perturbacao where id=" & id
        Dim sql2 As String = "select * from analise_perturbacao where id_laudo=" & id
        Dim rst As New ADODB.Recordset
        Dim rstDocOrigem As New ADODB.Recordset
        Dim item As New ListViewItem

        ' Clearing first means a missing id leaves an empty form rather than mixed data.
        LimparForm(Me)

        If Consultar(sql, rst) Then
            If rst.RecordCount > 0 Then

                Try
                    'ARQUIVAMENTO ELETRÔNICO
                    'Parte I: Prepara Botões Modo Visualizador da UC e documento origem
                    pDocumentoExterno = pCaminhoAnexos & rst.Fields("documento_externo").Value & ""
                    ' The protocol fields take their values from the loaded row.
                    ' SalvarComunicacao, btCancelar_Click and printing then act on this analysis's
                    ' order, not the one given to the constructor.
                    protocolo = rst.Fields("protocolo").Value
                    sub_protocolo = rst.Fields("sub_protocolo").Value

                    txtCodigoAnalise.Text = id
                    txtCodigoAnalise.Text = id
                    txtCodigo.Text = protocolo
                    txtSubCodigo.Text = sub_protocolo
                    txtNumeroOcorrencia.Text = rst.Fields("numero_ocorrencia").Value & ""
                    ' Date and time are shown here, so a later save parses back the same value.
                    txtDataSolicitacao.Text = Format(rst.Fields("data_solicitacao").Value, "dd/MM/yyyy HH:mm:ss")
                    dtpInicioAnalise.Text = Format(rst.Fields("data_inicio").Value, "dd/MM/yyyy HH:mm:ss")
                    dtpFimAnalise.Text = Format(rst.Fields("data_fim").Value, "dd/MM/yyyy HH:mm:ss")
                    txtNomeSolicitante.Text = rst.Fields("nome_solicitante").Value & ""
                    txtMotivo.Text = rst.Fields("descricao_motivo").Value & ""

                    txtCodigoVar.Text = rst.Fields("id_uc").Value
                    txtDescricaoVar.Text = rst.Fields("nome_uc").Value & ""
                    txtCodigoComercial.Text = rst.Fields("id_class_comercial").Value & ""
                    txtDescrCodComercial.Text = rst.Fields("descricao_class_comercial").Value & ""
                    txtTI.Text = rst.Fields("ti").Value & ""
                    txtHistorico.Text = rst.Fields("historico").Value & ""
                    ' FindString matches the "code - " prefix produced by the combo loaders, for
                    ' example "07 - " or "007 - ". When no item matches, it returns -1 and the
                    ' combo is left without a selection.
                    cmbResponsavel.SelectedIndex = cmbResponsavel.FindString(Format(rst.Fields("id_colaborador").Value, "00") & " - ")
                    cmbCausa.SelectedIndex = cmbCausa.FindString(Format(rst.Fields("id_causa").Value, "000") & " - ")
                    cmbServicos.SelectedIndex = cmbServicos.FindString(Format(rst.Fields("id_servico").Value, "000") & " - ")
                    txtOBS.Text = rst.Fields("observacao_analise").Value & ""

                    'ARQUIVAMENTO ELETRÔNICO
                    'Verifica se a UC é visualizavel (ja tem imagem arquivada)
                    sql = "SELECT `id` "
                    sql &= "FROM `" & strBD_ArquivamentoEletronico & "`.`documento` "
                    sql &= "WHERE `id_registro` = '" & SetStringMySql(txtCodigoAnalise.Text, False) & "' "
                    sql &= "AND `nome_tabela` = 'analise_perturbacao' "
                    If Consultar(sql, rstDocOrigem) Then
                        If rstDocOrigem.RecordCount > 0 Then
                            btnPdf.Enabled = True
                        Else
                            btnPdf.Enabled = False
                        End If
                    End If
                    rstDocOrigem.Close()
                    ' Concatenating with "" turns a null into an empty string, so a null flag
                    ' falls to improcedente.
                    If rst.Fields("procedente").Value & "" = "1" Then
                        rbProcedente.Checked = True
                    Else
                        rbImprocedente.Checked = True
                    End If

                    If txtCodigoAnalise.Text <> "" Then
                        'se tem código entao habilita botao 
                        btCancelar.Enabled = True
                    End If

                Catch ex As Exception
                    ' Any failure while filling the screen is shown and logged together with the
                    ' query text.
                    MsgBox("Erro ao pesquisar: " & ex.ToString, vbExclamation + vbOKOnly, "Atenção")
                    GravaErro(ex.ToString, sql & " | " & sql2)
                End Try
            End If
        End If

    End Sub

    ''' <summary>
    ''' Writes the comunicacao row linked to the analysis through id_origem and pTipoOrigem. When
    ''' txtCodigoAnalise is already filled it updates the existing row instead, and in both cases it
    ''' then records a history entry with that row's id.
    ''' </summary>
    Private Sub SalvarComunicacao(ByVal pidOrigem As Integer)

        Dim sql As String = ""
        ' One server timestamp feeds both data and data_variavel, so the two columns match.
        Dim data As Date = GetDataHoraMySQL()
        Dim id_comunicacao As Double = 0

        If txtCodigoAnalise.Text = "" Then
            sql = "insert into comunicacao set "
        Else
            sql = "update comunicacao set "
        End If

        sql &= " protocolo='" & SetStringMySql(protocolo, False) & "',"
        sql &= " protocolo_sub=" & sub_protocolo & ","

        sql &= " data_solicitacao='" & Format(Convert.ToDateTime(txtDataSolicitacao.Text), "yyyy-MM-dd HH:mm:ss") & "',"
        sql &= " descricao_motivo='" & SetStringMySql(txtMotivo.Text, False) & "',"
        sql &= " id_uc=" & id_uc & ","
        sql &= " nome_uc='" & SetStringMySql(txtDescricaoVar.Text, False) & "',"
        sql &= " ti='" & SetStringMySql(txtTI.Text, False) & "',"
        sql &= " historico='" & SetStringMySql(txtHistorico.Text) & "',"
        sql &= " nome_solicitante='" & SetStringMySql(txtNomeSolicitante.Text, False) & "',"
        sql &= " data='" & Format(data, "yyyy-MM-dd HH:mm:ss") & "',"
        sql &= " id_colaborador=" & Mid(cmbResponsavel.Text, 1, 2) & ","
        sql &= " nome_colaborador='" & SetStringMySql(Mid(cmbResponsavel.Text, 6), False) & "',"
        sql &= " id_class_comercial='" & SetStringMySql(txtCodigoComercial.Text, False) & "',"
        sql &= " descricao_class_comercial='" & SetStringMySql(txtDescrCodComercial.Text, False) & "',"
        sql &= " data_variavel='" & Format(data, "yyyy-MM-dd HH:mm:ss") & "',"
        sql &= " observacao='" & SetStringMySql(txtOBS.Text, False) & "',"
        ' This ends the shared column list. The branch below adds either the WHERE clause for an
        ' update or the two linking columns for an insert, which is why the insert branch starts
        ' with a comma.
        sql &= " agendamento=0 "

        If txtCodigoAnalise.Text <> "" Then
            sql &= " where id_origem = " & pidOrigem & " "
            sql &= " and tipo_origem = '" & pTipoOrigem & "' "
        Else
            sql &= " ,id_origem='" & pidOrigem & "',"
            sql &= " tipo_origem='" & pTipoOrigem & "'"
        End If

        Dim id As Integer

        If Executar(sql, True, True, id) Then
            If txtCodigoAnalise.Text = "" Then
                id_comunicacao = GetLastInsertID("comunicacao")
            Else
                ' An update gives no new id, so the row id is looked up by the same origin key.
                id_comunicacao = GetValorCampoTabela("`id`", "`comunicacao`", "`id_origem` = " & pidOrigem & " AND `tipo_origem` = '" & SetStringMySql(pTipoOrigem, False) & "'")
            End If
            GravarHistoricoOs("Comunicação de Análise de Perturbação código " & id_comunicacao & " incluída.", id_uc, id_consumidor, Nothing, protocolo, sub_protocolo, "0")
        End If
    End Sub

    Private Sub GetContatosConsumidor(pIdConsumidorReclamante As Integer, pIdUnidadeConsumidora As Integer, ByRef pEmail As String, ByRef pFone As String, ByRef pCelular As String, ByRef pFax As String)
        Dim SQL As String = ""
        Dim rst As New ADODB.Recordset

        pEmail = ""
        pFone = ""
        pCelular = ""
        pFax = ""

        SQL = "SELECT `email`, `telefone`, `celular`, `fax` "
        If pIdUnidadeConsumidora = Nothing Then
            SQL &= "FROM `reclamante` "
        Else
            SQL &= "FROM `consumidor` "
        End If
        SQL &= "WHERE `id` = " & pIdConsumidorReclamante & " "

        If Consultar(SQL, rst) Then
            If rst.RecordCount > 0 Then
                pEmail = rst.Fields("email").Value.ToString
                pFone = rst.Fields("telefone").Value.ToString
                pCelular = rst.Fields("celular").Value.ToString
                pFax = rst.Fields("fax").Value.ToString
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the generic search window and hands it this form, the name of its public Localizar
    ''' method and the analise_perturbacao table with its column sets.
    ''' </summary>
    Private Sub btPesquisar_Click(sender As Object, e As EventArgs) Handles btPesquisar.Click
        Dim pesq As New frmPesquisaSimples
        'abre com formulário para dialogar em pesquisa em modo janela com Grid
        pesq.p1FormOrigem = Me
        pesq.p2MetodoOrigem = "Localizar"
        pesq.p3Tabela = "analise_perturbacao"
        pesq.p4CriterioOpcional = ""
        pesq.p5OrdemListagem = "id"
        pesq.p6Colunas = Apoio.UI.modPesquisa.p6AnalisePerturbacao
        pesq.p7ColunasLista = Apoio.UI.modPesquisa.p7AnalisePerturbacao
        pesq.p8ColunasFiltro = Apoio.UI.modPesquisa.p8AnalisePerturbacao
        pesq.p9RetornarResultado = True
        pesq.p13ParamConsultaPreenchida = True
        pesq.Show(Me)
    End Sub

    ''' <summary>
    ''' Disposing also raises Disposed, so processoTerminou removes any extracted temporary file.
    ''' </summary>
    Private Sub btFechar_Click_1(sender As Object, e As EventArgs) Handles btFechar.Click
        If Me.Owner IsNot Nothing Then Me.Owner.BringToFront()
        Me.Dispose()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Besides clearing the fields, disables the two buttons that need a saved analysis.
    ''' </summary>
    Private Sub btNovo_Click(sender As Object, e As EventArgs) Handles btNovo.Click
        LimparForm(Me)
        btnPdf.Enabled = False
        btCancelar.Enabled = False
    End Sub

    Private Sub btImprimir_Click(sender As Object, e As EventArgs) Handles btImprimir.Click
        ImprimeAnalisePerturbacao(Me, protocolo, sub_protocolo, pTipoOrigem)
    End Sub

    ''' <summary>
    ''' Removes the analysis and its comunicacao rows matched by protocol, sub-protocol, origin
    ''' id and tipo_origem. Only these two tables are touched here.
    ''' </summary>
    Private Sub btCancelar_Click(sender As Object, e As EventArgs) Handles btCancelar.Click
        Dim sql As String = ""
        ' Both deletes use txtCodigoAnalise, so they must run before LimparForm clears it.
        sql = "DELETE FROM analise_perturbacao"
        sql &= " WHERE id = '" & SetStringMySql(txtCodigoAnalise.Text, False) & "'"
        Executar(sql)
        'limpa a comunicação realizada
        sql = "DELETE FROM comunicacao"
        sql &= " WHERE protocolo = '" & SetStringMySql(protocolo, False) & "'"
        sql &= " AND protocolo_sub = '" & sub_protocolo & "'"
        sql &= " AND id_origem = '" & SetStringMySql(txtCodigoAnalise.Text, False) & "'"
        sql &= " AND tipo_origem = '" & SetStringMySql(pTipoOrigem, False) & "'"
        Executar(sql)
        MsgBox("Análise perturbação excluído com sucesso!", vbInformation + vbOKOnly, pstrSistema)
        LimparForm(Me)
        btnPdf.Enabled = False
        btCancelar.Enabled = False
    End Sub

    ''' <summary>
    ''' Lets the user pick a PDF whose path Salvar will archive. The path is stored under the
    ''' current user's registry key whether or not the dialog was confirmed.
    ''' </summary>
    Private Sub btnLocalizarBD_Click(sender As Object, e As EventArgs) Handles btnLocalizarBD.Click
        Dim dr As DialogResult

        ' Define as propriedades
        dlgAbrir.Title = "Selecione o arquivo PDF"
        dlgAbrir.Filter = "Banco de dados (*.PDF;)|*.PDF"
        dlgAbrir.CheckFileExists = True
        dlgAbrir.CheckPathExists = True
        dlgAbrir.FilterIndex = 2
        dlgAbrir.RestoreDirectory = True
        dlgAbrir.ReadOnlyChecked = True
        dlgAbrir.ShowReadOnly = True
        ' exibe o dialogo
        dr = dlgAbrir.ShowDialog(Me)
        If dr = Windows.Forms.DialogResult.OK Then
            '  o usuário escolheu o arquivo:
            txtArquivo.Text = dlgAbrir.FileName
        End If

        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\WELDAVIK\MelreLia\", "caminho_anexo", txtArquivo.Text)
    End Sub

    ''' <summary>
    ''' Loads only rows whose ativo column is true, in id order. Mode 0 builds "000 - description"
    ''' items, the form that Salvar slices and Localizar searches. Any other mode adds bare
    ''' descriptions.
    ''' </summary>
    Public Sub CarregarComboCausa(ByRef cmb As ComboBox, Optional modo As Integer = 0)
        Dim sql As String
        Dim rst As New ADODB.Recordset
        sql = "select id, descricao from ocorrencia_causa where ativo order by id"
        cmb.Items.Clear()
        If Consultar(sql, rst) Then
            If rst.RecordCount > 0 Then
                Do Until rst.EOF
                    If modo = 0 Then
                        ' Format with "000" pads the id to three digits, for example 7 becomes
                        ' "007", so the description always starts at character 7.
                        cmb.Items.Add(Format(rst.Fields("id").Value, "000") & " - " & rst.Fields("descricao").Value)
                    Else
                        cmb.Items.Add(rst.Fields("descricao").Value)
                    End If
                    rst.MoveNext()
                Loop
            End If
        End If
    End Sub

    ''' <summary>
    ''' Works the same way as CarregarComboCausa, but reads the ocorrencia_servicos table that fills
    ''' cmbServicos.
    ''' </summary>
    Public Sub CarregarComboServicos(ByRef cmb As ComboBox, Optional modo As Integer = 0)
        Dim sql As String
        Dim rst As New ADODB.Recordset
        sql = "select id, descricao from ocorrencia_servicos where ativo order by id"
        cmb.Items.Clear()
        If Consultar(sql, rst) Then
            If rst.RecordCount > 0 Then
                Do Until rst.EOF
                    If modo = 0 Then
                        cmb.Items.Add(Format(rst.Fields("id").Value, "000") & " - " & rst.Fields("descricao").Value)
                    Else
                        cmb.Items.Add(rst.Fields("descricao").Value)
                    End If
                    rst.MoveNext()
                Loop
            End If
        End If
    End Sub

    ''' <summary>
    ''' Nothing is opened until an analysis has been saved or loaded, because the archive row is
    ''' keyed by its id.
    ''' </summary>
    Private Sub btnPdf_Click(sender As Object, e As EventArgs) Handles btnPdf.Click
        If txtCodigoAnalise.Text <> "" Then
            AbrirArquivoEletronico(txtCodigoAnalise.Text)
        End If
    End Sub

    'evento converte para MAIUSCULA texto digitado na TextBox
    Private Sub TudoMaiusculo(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        ' Replaces the typed character with its uppercase form before it is inserted.
        e.KeyChar = e.KeyChar.ToString.ToUpper
    End Sub

End Class
