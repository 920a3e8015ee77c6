' Records a complaint of wrongful service suspension against a consumer unit and shows that unit's
' reminder and cut-off history. The constructor stores the ids passed in, writes an "I" entry for
' the classification through InserirRegistro, and fills the reminder list from the billing
' database using the unit's three-part split code. Saving checks the required fields, writes a
' closing "F" entry, inserts the complaint's os row and history, then repeats the I/F entries, os
' row and history for classification 30.02.02. Cancel, save and closing all share
' registro_finalizado, so only one of them writes the closing "F" for the form's own
' classification.
Imports Modulos.classPrincipal
Imports Modulos.classMySQL

Public Class frmReclamacaoSuspensaoIndevida

    Dim protocolo As String = ""
    Dim sub_protocolo As Integer = 0
    Dim codigo_classificacao_comercial As String = ""
    Dim descricao_classificacao_comercial As String = ""
    Dim id_consumidor As Integer = 0
    Dim id_uc As Integer = 0
    Dim id_reclamante As Integer = 0
    Dim tipo_registro As String = ""
    Dim tipo_instalacao As String = ""
    ''' <summary>
    ''' Holds the unit's zlc value in three parts, which ListarReavisos uses as zona, livro and
    ''' conta.
    ''' </summary>
    Dim zlc() As String
    ''' <summary>
    ''' Set by cancel and save so that FormClosed does not write a second "F" entry.
    ''' </summary>
    Dim registro_finalizado As Boolean = False

    Sub New(ByVal pProtocolo As String, ByVal pCodigoClassificacaoComercial As String, ByVal pIdConsumidor As Integer, ByVal pIdUc As Integer, ByVal pIdReclamante As Integer, ByVal pTipoRegistro As String, ByVal pTipoInstalacao As String)

        ' Essa chamada é requerida pelo Windows Form Designer.
        InitializeComponent()

        ' Adicione qualquer inicialização depois da chamada InitializeComponent().
        protocolo = pProtocolo
        codigo_classificacao_comercial = pCodigoClassificacaoComercial
        ' The classification id is quoted as text here and in both os inserts, unlike the numeric
        ' ids.
        descricao_classificacao_comercial = GetValorCampoTabela("`descricao`", "`classificacao_comercial`", "`id` = '" & codigo_classificacao_comercial & "'")
        id_consumidor = pIdConsumidor
        id_uc = pIdUc
        id_reclamante = pIdReclamante
        tipo_registro = pTipoRegistro
        tipo_instalacao = pTipoInstalacao

        ' The caption "code - description" is also passed as the title when the protocol is
        ' printed in Salvar.
        Me.Text = pCodigoClassificacaoComercial & " - " & descricao_classificacao_comercial
        ' The query returns the first 3 characters, the next 2 and the last 6 joined by "-", so
        ' Split gives exactly three parts. For example, an 11-character value ABCDEFGHIJK becomes
        ' ABC-DE-FGHIJK, which splits into ABC, DE and FGHIJK.
        zlc = Split(GetValorCampoTabela("CONVERT(CONCAT(LEFT(`zlc`, 3), '-', MID(`zlc`, 4, 2), '-', RIGHT(`zlc`, 6)) USING utf8) AS `zlc` ", "`uc`", "`id` = " & id_uc), "-")
        ' Writing the "I" entry when the form is built means every constructed form needs a later
        ' "F" entry from cancel, save or close.
        InserirRegistro(protocolo, codigo_classificacao_comercial, "I")

        ListarReavisos()
        ' Only a unit record pre-fills the requester name. For other record types the user must
        ' type it, because Salvar requires the field.
        Select Case tipo_registro
            Case "U"
                txtSolicitante.Text = GetValorCampoTabela("`nome`", "`uc`", "`id` = " & id_uc)
        End Select
    End Sub

    ''' <summary>
    ''' Adds one row per billing record of the unit to lvReaviso and sums the records that have a
    ''' reminder deadline but no payment.
    ''' </summary>
    Private Sub ListarReavisos()
        Dim strSQL As String = ""
        Dim rs As New ADODB.Recordset
        Dim intQtdeTotal As Integer = 0
        Dim dblReavisoTotal As Double = 0

        strSQL = "SELECT `numnf` AS `Nota Fiscal`, `mesano` AS `Mês/Ano`, `valor` AS `Valor (R$)`, `datavenc` AS `Data Vencimento`, `datareav` AS `Data Reaviso`, `dataentrega` AS `Data Entrega`, `prazoreav` AS `Prazo Reaviso`, `datapag` AS `Data Pagamento`, `datacorte` AS `Data do Corte` "
        strSQL &= "FROM `" & strBD_FatWin & "`.`concorte` "
        strSQL &= "WHERE `zona` = '" & zlc(0) & "' "
        strSQL &= "AND `livro` = '" & zlc(1) & "' "
        strSQL &= "AND `conta` = '" & zlc(2) & "' "
        ' Sorts by year and then month, newest first. This assumes mesano holds the month in its
        ' first two characters and the year in its last four.
        strSQL &= "ORDER BY RIGHT(`mesano`, 4) DESC, LEFT(`mesano`, 2) DESC "
        If Consultar(strSQL, rs) Then
            Do While Not rs.EOF

                lvReaviso.Items.Add(rs(0).Value)
                lvReaviso.Items(lvReaviso.Items.Count - 1).SubItems.Add(rs(1).Value)
                lvReaviso.Items(lvReaviso.Items.Count - 1).SubItems.Add(Format(rs(2).Value, "Standard"))
                ' IIf evaluates both branches, but only the DBNull test decides which one is
                ' shown. Empty dates appear as "-".
                lvReaviso.Items(lvReaviso.Items.Count - 1).SubItems.Add(IIf(IsDBNull(rs(3).Value), "-", rs(3).Value))
                lvReaviso.Items(lvReaviso.Items.Count - 1).SubItems.Add(IIf(IsDBNull(rs(4).Value), "-", rs(4).Value))
                lvReaviso.Items(lvReaviso.Items.Count - 1).SubItems.Add(IIf(IsDBNull(rs(5).Value), "-", rs(5).Value))
                lvReaviso.Items(lvReaviso.Items.Count - 1).SubItems.Add(IIf(IsDBNull(rs(6).Value), "-", rs(6).Value))
                lvReaviso.Items(lvReaviso.Items.Count - 1).SubItems.Add(IIf(IsDBNull(rs(7).Value), "-", rs(7).Value))
                lvReaviso.Items(lvReaviso.Items.Count - 1).SubItems.Add(IIf(IsDBNull(rs(8).Value), "-", rs(8).Value))
                ' The delay column is filled only when a reminder deadline (column 6) exists.
                ' Otherwise it shows "-" so every row keeps the same number of subitems.
                If Not IsDBNull(rs(6).Value) Then
                    Dim datReaviso As Date = rs(6).Value
                    Dim spnAtrasoTotal As TimeSpan
                    If IsDBNull(rs(7).Value) Then
                        ' With no payment date, the delay runs from the deadline to the server's
                        ' current date, cut to midnight by the dd/MM/yyyy round trip. Only these
                        ' unpaid rows count toward the totals.
                        spnAtrasoTotal = datReaviso.Subtract(Convert.ToDateTime(Format(GetDataHoraMySQL(), "dd/MM/yyyy")))
                        dblReavisoTotal += rs(2).Value
                        intQtdeTotal += 1
                    Else
                        spnAtrasoTotal = datReaviso.Subtract(rs(7).Value)
                    End If
                    ' The span is deadline minus the later date, so it is negated to make lateness
                    ' positive. A payment five days after the deadline gives -5 days, which is
                    ' shown as 5.
                    lvReaviso.Items(lvReaviso.Items.Count - 1).SubItems.Add((Math.Round((spnAtrasoTotal.TotalDays * -1), 2)))
                Else
                    lvReaviso.Items(lvReaviso.Items.Count - 1).SubItems.Add("-")
                End If

                rs.MoveNext()
            Loop
            ' The totals are written only when the query succeeds and cover only the unpaid rows
            ' counted above.
            txtQtde.Text = intQtdeTotal
            txtTotal.Text = Format(dblReavisoTotal, "Standard")
        End If
    End Sub

    ''' <summary>
    ''' Closing writes an "F" entry unless one was already written for this form. Owner must be set, so
    ''' the form has to be shown with an owner.
    ''' </summary>
    Private Sub frmReclamacaoSuspensaoIndevida_FormClosed(sender As System.Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If Not registro_finalizado Then
            InserirRegistro(protocolo, codigo_classificacao_comercial, "F")
            registro_finalizado = True
        End If
        ' This runs after a save, a cancel or a plain close. Me.Dispose follows, so nothing else
        ' should use the form after this handler.
        Owner.BringToFront()
        Me.Dispose()
    End Sub

    Private Sub frmReclamacaoSuspensaoIndevida_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Each item starts with a three-digit code followed by " - ", which is the layout that
        ' Salvar relies on when it parses the chosen reason.
        cmbMotivo.Items.AddRange(New String() {"001 - FATURA PAGA", "002 - REAVISO NÃO ENTREGUE", "003 - CORTE ANTES DO PRAZO DO REAVISO"})
    End Sub

    Private Sub btCancelar_Click(sender As System.Object, e As System.EventArgs) Handles btCancelar.Click
        ' The flag is set right after the "F" entry so the FormClosed handler triggered by Close
        ' does not write it again.
        InserirRegistro(protocolo, codigo_classificacao_comercial, "F")
        registro_finalizado = True
        Me.Close()
    End Sub

    Private Sub Salvar()
        Dim campos(1) As System.Windows.Forms.Control
        Dim strMsgErro As String = ""
        Dim intSubProtocolo As Integer
        Dim strSQL As String = ""
        Dim frmAguarde As Apoio.UI.frmAguarde

        campos(0) = txtSolicitante
        campos(1) = cmbMotivo
        ' TestarCampos returns an error text when required controls are not filled. Any non-empty
        ' text stops the save before anything is written.
        strMsgErro = TestarCampos(campos)
        If strMsgErro.Length > 0 Then
            MsgBox(strMsgErro, MsgBoxStyle.Exclamation, "Informação requerida")
            Exit Sub
        Else
            ' Each os row below takes the sub-protocol of the "F" record written just before it.
            InserirRegistro(protocolo, codigo_classificacao_comercial, "F", intSubProtocolo)
            ' In this method intSubProtocolo is not assigned anywhere except through the
            ' InserirRegistro calls, so both os rows depend on those calls for their id_sub.
            registro_finalizado = True

            strSQL = ""
            strSQL = "insert into os set "
            strSQL &= "id = " & protocolo & ", "
            strSQL &= "id_sub = " & intSubProtocolo & ", "
            strSQL &= "data = CURRENT_TIMESTAMP(), "
            strSQL &= "id_consumidor = " & id_consumidor & ", "
            strSQL &= "id_uc = " & id_uc & ", "
            strSQL &= "id_reclamante = " & id_reclamante & ", "
            ' A tipo_registro other than U, C or R leaves the nome column out of the insert.
            Select Case tipo_registro
                Case "U"
                    strSQL &= "nome = '" & SetStringMySql(GetValorCampoTabela("`nome`", "`uc`", "`id` = " & id_uc)) & "', "
                Case "C"
                    strSQL &= "nome = '" & SetStringMySql(GetValorCampoTabela("`nome`", "`consumidor`", "`id` = " & id_consumidor)) & "', "
                Case "R"
                    strSQL &= "nome = '" & SetStringMySql(GetValorCampoTabela("`nome`", "`reclamante`", "`id` = " & id_reclamante)) & "', "
            End Select
            strSQL &= "id_class_comercial = '" & codigo_classificacao_comercial & "', "
            strSQL &= "descr_class_comercial = '" & SetStringMySql(descricao_classificacao_comercial) & "', "
            strSQL &= "ti = '" & tipo_instalacao & "', "
            strSQL &= "solicitante = '" & SetStringMySql(txtSolicitante.Text) & "', "
            If cmbMotivo.SelectedIndex >= 0 Then
                ' For "002 - REAVISO NÃO ENTREGUE", characters 1 to 3 give id_motivo 002, and the
                ' text from character 7 gives "REAVISO NÃO ENTREGUE".
                strSQL &= "id_motivo = " & Mid(cmbMotivo.Text, 1, 3) & ", "
                strSQL &= "descricao_motivo = '" & SetStringMySql(Mid(cmbMotivo.Text, 7)) & "', "
            End If
            ' The deadline is urban or rural depending on the installation type and falls back to
            ' "0". A comma in the value becomes a dot so SQL reads it as a number, for example 2,5
            ' becomes 2.5.
            strSQL &= "prazo = " & Replace(GetValorCampoTabela(IIf(tipo_instalacao = "U", "prazo_urbano", "prazo_rural"), "classificacao_comercial", "id='" & codigo_classificacao_comercial & "'", "0"), ",", ".") & ", "
            strSQL &= "historico = '" & SetStringMySql(txtObs.Text) & "', "
            strSQL &= "id_usuario = " & usuario.id & ", "
            strSQL &= "data_hora_usuario = CURRENT_TIMESTAMP(), "
            strSQL &= "status = 'Incluída', "
            strSQL &= "mediacao = '" & SetStringMySql(txtMediacao.Text) & "', "
            strSQL &= "acao = '" & SetStringMySql(txtComunicacaoAcao.Text) & "' "
            Executar(strSQL)

            GravarHistoricoOs(txtObs.Text, id_uc, id_consumidor, id_reclamante, protocolo, intSubProtocolo, "0")

            ' The second record uses the fixed classification 30.02.02 with its own I/F pair. It
            ' has no reason, mediation or action columns, and its history text is fixed.
            InserirRegistro(protocolo, "30.02.02", "I")
            InserirRegistro(protocolo, "30.02.02", "F", intSubProtocolo)

            strSQL = "insert into os set "
            strSQL &= "id = " & protocolo & ", "
            strSQL &= "id_sub = " & intSubProtocolo & ", "
            strSQL &= "data = CURRENT_TIMESTAMP(), "
            strSQL &= "id_consumidor = " & id_consumidor & ", "
            strSQL &= "id_uc = " & id_uc & ", "
            strSQL &= "id_reclamante = " & id_reclamante & ", "
            Select Case tipo_registro
                Case "U"
                    strSQL &= "nome = '" & SetStringMySql(GetValorCampoTabela("`nome`", "`uc`", "`id` = " & id_uc)) & "', "
                Case "C"
                    strSQL &= "nome = '" & SetStringMySql(GetValorCampoTabela("`nome`", "`consumidor`", "`id` = " & id_consumidor)) & "', "
                Case "R"
                    strSQL &= "nome = '" & SetStringMySql(GetValorCampoTabela("`nome`", "`reclamante`", "`id` = " & id_reclamante)) & "', "
            End Select
            strSQL &= "id_class_comercial = '30.02.02', "
            strSQL &= "descr_class_comercial = '" & SetStringMySql(GetValorCampoTabela("`descricao`", "`classificacao_comercial`", "`id` = '30.02.02'")) & "', "
            strSQL &= "ti = '" & tipo_instalacao & "', "
            strSQL &= "solicitante = '" & SetStringMySql(txtSolicitante.Text) & "', "
            ' The deadline uses the same urban or rural choice as the first row, but read from the
            ' 30.02.02 classification.
            strSQL &= "prazo = " & Replace(GetValorCampoTabela(IIf(tipo_instalacao = "U", "prazo_urbano", "prazo_rural"), "classificacao_comercial", "id='30.02.02'", "0"), ",", ".") & ", "
            strSQL &= "historico = '" & SetStringMySql(txtObs.Text) & "', "
            strSQL &= "id_usuario = " & usuario.id & ", "
            strSQL &= "data_hora_usuario = CURRENT_TIMESTAMP(), "
            strSQL &= "status = 'Incluída' "
            Executar(strSQL)

            GravarHistoricoOs("RELIGAÇÃO DE URGÊNCIA - PROTOCOLO: " & protocolo, id_uc, id_consumidor, id_reclamante, protocolo, intSubProtocolo, "0")

            ' The print call receives the last sub-protocol, the one from the 30.02.02 record.
            ' When printing is on, the form is not closed here and stays open after the wait
            ' dialog closes.
            If GetConfig("atendimento.ImprimeProtocolo") = "S" Then
                frmAguarde = New Apoio.UI.frmAguarde
                frmAguarde.Show(Me)
                Relatorio.UI.modImpressao.AtendimentoProtocolo(Me, protocolo, intSubProtocolo, Me.Text, "", True, txtSolicitante.Text, GetValorCampoTabela("cpf_cnpj", "consumidor", "id = " & id_consumidor), IIf(cmbMotivo.Text <> "", "Motivo: " & cmbMotivo.Text, "") & IIf(txtObs.Text <> "", " Observação: " & txtObs.Text, ""))
                frmAguarde.Close()
            Else
                ' Closing runs FormClosed, which skips the "F" entry because registro_finalizado
                ' is already set.
                Me.Close()
            End If
        End If
    End Sub

    Private Sub btSalvar_Click(sender As System.Object, e As System.EventArgs) Handles btSalvar.Click
        Salvar()
    End Sub
End Class
