' Form for sending the electrical-damage equipment of one service order (os id plus sub id) to a
' technical assistance supplier, and for recording the matching communication. On load it fills
' the supplier combo and then reads the order, its equipment and any earlier communication.
' Equipment rows move between two lists. lvEquipDisponivel holds rows with id_fornecedor=0 and
' lvEquipFornecedor holds rows with id_fornecedor>0. Each move also updates the
' reclamacao_equipamento row, which is found by the id kept in sub-item 5. Saving writes one
' comunicacao row, which is later found again by protocol, sub-protocol and tipo_origem.
Imports Modulos.classPrincipal
Imports Modulos.classMySQL
Imports ADODB
Imports Relatorio.UI.modImpressao

Public Class frmDanoEletricoEncAssistencia

    Dim os_id As Long
    Dim os_id_sub As Integer
    Dim os_id_consumidor As Integer
    Dim os_id_uc As Integer
    Dim pfrmFormPai As Form = Nothing
    Dim banco_almox As String = GetConfig("integracao.bd.almox")

    ''' <summary>
    ''' os_id and os_id_sub select the os row and its equipment. os_id_uc is written into the
    ''' communication, and os_id_consumidor is passed only to the order history.
    ''' </summary>
    Public Sub New(ByVal pForm As Form, ByVal pId As Long, ByVal pIdSub As Integer, ByVal pIdConsumidor As Integer, ByVal pIdUc As Integer)
        InitializeComponent()
        os_id = pId
        os_id_sub = pIdSub
        os_id_consumidor = pIdConsumidor
        os_id_uc = pIdUc
        pfrmFormPai = pForm
    End Sub

    Private Sub btSalvar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btSalvar.Click
        SalvarComunicacao()
    End Sub

    Private Function Salvar(Optional mostrar_msg As Boolean = True) As Boolean

    End Function

    ''' <summary>
    ''' Inserts when txtCodigoComunicacao is empty and updates the row with that id otherwise. One
    ''' server timestamp fills data_solicitacao, data and data_variavel, so all three always match.
    ''' </summary>
    Private Sub SalvarComunicacao()
        Dim rs As New Recordset
        Dim strSql As String = ""
        Dim data_hora As Date = GetDataHoraMySQL()

        If txtCodigoComunicacao.Text.Length <= 0 Then
            strSql = "INSERT into comunicacao set "
        Else
            strSql = "UPDATE comunicacao set "
        End If

        strSql += " protocolo=" + txtProtocolo.Text + ","
        strSql += " protocolo_sub=" + txtSubProtocolo.Text + ","
        strSql += " data_solicitacao='" + Format(Convert.ToDateTime(data_hora), "yyyy-MM-dd HH:mm:ss") + "',"
        strSql &= " id_uc=" & os_id_uc & ","
        strSql &= " nome_uc='" & SetStringMySql(GetValorCampoTabela("nome", "uc", "id=" & os_id_uc) & "") & "',"
        strSql += " ti='',"
        strSql += " historico='" + SetStringMySql(txtHistorico.Text) + "',"
        strSql += " nome_solicitante='" + SetStringMySql(txtSolicitante.Text) + "',"
        strSql += " data='" + Format(data_hora, "yyyy-MM-dd HH:mm:ss") + "',"
        strSql += " nome_colaborador='" + SetStringMySql(txtResponsavel.Text) + "',"
        ' The commercial classification is fixed, so every communication saved here is filed under
        ' electrical damage.
        strSql += " id_class_comercial='20.08',"
        strSql += " descricao_class_comercial='Danos Elétricos',"
        strSql += " data_variavel='" + Format(data_hora, "yyyy-MM-dd HH:mm:ss") + "',"
        strSql += " agendamento=0 "

        ' On insert the WHERE clause is absent. The leading comma continues the SET list after
        ' agendamento=0. tipo_origem 'ENCAMINHAMENTO_AVALIACAO' is the same value
        ' LocalizarSolicitacao filters on to reload this communication.
        If (txtCodigoComunicacao.Text.Length > 0) Then
            strSql += " where id=" + txtCodigoComunicacao.Text
        Else
            strSql += " ,id_origem=0,"
            strSql += " tipo_origem='ENCAMINHAMENTO_AVALIACAO'"
        End If

        If (Executar(strSql)) Then
            ' The code box is still empty only after an insert, so the new id is shown there.
            ' Later saves then take the UPDATE branch.
            If Not (txtCodigoComunicacao.Text.Length > 0) Then
                txtCodigoComunicacao.Text = GetLastInsertID("comunicacao")
            End If

            GravarHistoricoOs("Comunicação de Encaminhamento para Avaliação código " + txtCodigoComunicacao.Text + " incluída.",
                              os_id_uc, os_id_consumidor, 0, txtProtocolo.Text, CInt(txtSubProtocolo.Text), "0")

            MsgBox("Comunicação de Encaminhamento salva com sucesso.", vbInformation + vbOKOnly, "Salvar")
        End If
    End Sub

    ''' <summary>
    ''' Runs after LocalizarSolicitacao, so the current user's name replaces any responsavel read
    ''' from an existing communication.
    ''' </summary>
    Private Sub frmReclamacaoDanoEletrico_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CarregarComboFornecedor()
        LocalizarSolicitacao()
        txtResponsavel.Text = usuario.nome
    End Sub

    ''' <summary>
    ''' Needs txtProtocolo and txtSubProtocolo to be filled first. Only the first returned row sets
    ''' the label. Image 2 means procedente, image 0 means improcedente and image 1 means no
    ''' analysis found.
    ''' </summary>
    Private Sub VerificaAnalisePerturbacao()
        Dim sql As String = "select (SELECT nome FROM nss.usuarios WHERE nss.usuarios.id=id_usuario) AS nome_usuario,data,if(procedente=1,'PROCEDENTE','IMPROCEDENTE') as `situacao` from analise_perturbacao where protocolo=" + txtProtocolo.Text + " and sub_protocolo=" + txtSubProtocolo.Text
        Dim rs As New ADODB.Recordset

        If Consultar(sql, rs) Then
            If (rs.RecordCount > 0) Then
                lblAnalisePerturbacao.Text = "Análise de Perturbação: " & rs.Fields("situacao").Value & " feita por " & rs.Fields("nome_usuario").Value & " em " & Format(rs.Fields("data").Value, "dd/MM/yyyy HH:mm:ss")
                If (rs.Fields("situacao").Value = "PROCEDENTE") Then
                    lblAnalisePerturbacao.Image = imgSituacao.Images(2)
                Else
                    lblAnalisePerturbacao.Image = imgSituacao.Images(0)
                End If

            Else
                lblAnalisePerturbacao.Text = "Análise de Perturbação: NÃO REALIZADA"
                lblAnalisePerturbacao.Image = imgSituacao.Images(1)
            End If

            rs.Close()
        End If
    End Sub

    ''' <summary>
    ''' Each entry has the form "00042 - Name": the id padded to five digits, then " - ", then the
    ''' name. SalvarEquipamento splits the text at its first hyphen to get both parts back.
    ''' </summary>
    Private Sub CarregarComboFornecedor()
        Dim sql As String = "select id,nome from " & strBD_Almox & ".fornecedor order by nome asc "
        Dim rs As New ADODB.Recordset
        cmbAssistencia.Items.Clear()

        If Consultar(sql, rs) Then
            If (rs.RecordCount > 0) Then
                While Not rs.EOF
                    cmbAssistencia.Items.Add(Format(rs.Fields("id").Value, "00000") & " - " & rs.Fields("nome").Value)
                    rs.MoveNext()
                End While
            End If

            rs.Close()
        End If
    End Sub

    ''' <summary>
    ''' Load order matters. The os fields fill the protocol boxes, then unassigned equipment
    ''' (id_fornecedor=0) is read, then assigned equipment, then the existing communication. Last
    ''' comes the perturbation analysis, which builds its query from the protocol boxes.
    ''' </summary>
    Private Sub LocalizarSolicitacao()
        Dim sql As String = ""
        Dim rs As New ADODB.Recordset
        Dim rs2 As New ADODB.Recordset
        Dim rs3 As New ADODB.Recordset
        Dim lvi As New ListViewItem

        Dim id_equipamento As Double, id_reclamacao_equipamento As Double
        Dim equipamento As String, marca As String, modelo As String, descricao As String

        sql = "SELECT * "
        sql += "FROM `os` "
        sql += "WHERE `id` = " & os_id & " "
        sql += "AND `id_sub` = " & os_id_sub & " "

        If Consultar(sql, rs) Then
            If (rs.State = ADODB.ObjectStateEnum.adStateOpen) Then
                If (rs.RecordCount > 0) Then
                    txtProtocolo.Text = os_id
                    txtSubProtocolo.Text = os_id_sub
                    txtHistorico.Text = ValidarCampo(rs.Fields("historico"))
                    txtSolicitante.Text = ValidarCampo(rs.Fields("solicitante"))
                    txtDataSolicitacao.Text = Format(rs.Fields("data").Value, "dd/MM/yyyy HH:mm:ss")
                End If

                rs.Close()
            End If
        End If

        sql = "select id_equipamento,descricao_equipamento,marca,modelo,descricao,id from reclamacao_equipamento where protocolo=" & os_id & " and sub_protocolo=" & os_id_sub & " and id_fornecedor=0"

        If Consultar(sql, rs2) Then
            If (rs2.State = ADODB.ObjectStateEnum.adStateOpen) Then
                If (rs2.RecordCount > 0) Then

                    While Not rs2.EOF

                        ' IIf evaluates both branches, but each field is read without conversion,
                        ' so a DBNull only picks the 0 or "" default. For example, a null marca
                        ' becomes "".
                        id_equipamento = IIf(IsDBNull(rs2.Fields("id_equipamento").Value), 0, rs2.Fields("id_equipamento").Value)
                        equipamento = IIf(IsDBNull(rs2.Fields("descricao_equipamento").Value), "", rs2.Fields("descricao_equipamento").Value)
                        marca = IIf(IsDBNull(rs2.Fields("marca").Value), "", rs2.Fields("marca").Value)
                        modelo = IIf(IsDBNull(rs2.Fields("modelo").Value), "", rs2.Fields("modelo").Value)
                        descricao = IIf(IsDBNull(rs2.Fields("descricao").Value), "", rs2.Fields("descricao").Value)
                        id_reclamacao_equipamento = IIf(IsDBNull(rs2.Fields("id").Value), 0, rs2.Fields("id").Value)

                        ' Columns are: padded equipment id, description, brand, model, complaint
                        ' description, and reclamacao_equipamento id in sub-item 5. The other
                        ' methods read the row id from sub-item 5.
                        lvi = lvEquipDisponivel.Items.Add(Format(id_equipamento, "00000"))
                        lvi.SubItems.Add(equipamento)
                        lvi.SubItems.Add(marca)
                        lvi.SubItems.Add(modelo)
                        lvi.SubItems.Add(descricao)
                        lvi.SubItems.Add(id_reclamacao_equipamento)

                        rs2.MoveNext()
                    End While
                End If

                rs2.Close()
            End If
        End If

        LocalizarEquipAssistencia()

        sql = "select responsavel,id from comunicacao where protocolo=" & os_id & " and protocolo_sub=" & os_id_sub & " and tipo_origem='ENCAMINHAMENTO_AVALIACAO'"

        If (Consultar(sql, rs3)) Then
            If (rs3.State = ADODB.ObjectStateEnum.adStateOpen) Then

                If (rs3.RecordCount > 0) Then
                    ' The id is shown padded, for example 12 becomes "00012". SalvarComunicacao
                    ' later uses that text directly in its WHERE clause.
                    txtCodigoComunicacao.Text = Format(rs3.Fields("id").Value, "00000")
                    txtResponsavel.Text = rs3.Fields("responsavel").Value & ""
                End If

                rs3.Close()
            End If
        End If

        VerificaAnalisePerturbacao()

        rs = Nothing : rs2 = Nothing : rs3 = Nothing
    End Sub

    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub btImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btImprimir.Click
        ImprimirEncaminhamentoAvaliacao(Me, os_id, os_id_sub)
    End Sub

    ''' <summary>
    ''' Clears and reloads only the supplier list. Column 4 here holds descricao_fornecedor instead
    ''' of the complaint description.
    ''' </summary>
    Private Sub LocalizarEquipAssistencia()
        Dim sql As String = ""
        Dim rs As New ADODB.Recordset
        Dim lvi As New ListViewItem

        lvEquipFornecedor.Items.Clear()
        sql = "select id_equipamento,descricao_equipamento,marca,modelo,descricao_fornecedor,id from reclamacao_equipamento where protocolo=" & os_id & " and sub_protocolo=" & os_id_sub & " and id_fornecedor>0"

        If Consultar(sql, rs) Then
            If (rs.RecordCount > 0) Then
                While Not rs.EOF
                    lvi = lvEquipFornecedor.Items.Add(Format(rs.Fields("id_equipamento").Value, "00000"))
                    lvi.SubItems.Add(rs.Fields("descricao_equipamento").Value & "")
                    lvi.SubItems.Add(rs.Fields("marca").Value & "")
                    lvi.SubItems.Add(rs.Fields("modelo").Value & "")
                    lvi.SubItems.Add(rs.Fields("descricao_fornecedor").Value & "")
                    lvi.SubItems.Add(rs.Fields("id").Value)
                    rs.MoveNext()
                End While
            End If

            rs.Close()
        End If
    End Sub

    ''' <summary>
    ''' A supplier and at least one checked equipment are required before saving. An encaminhamento
    ''' date equal to the solicitation date passes; only an earlier date is rejected.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If (cmbAssistencia.SelectedIndex < 0) Then
            MsgBox("É necessário selecionar uma Assistência Técnica antes de continuar.", vbExclamation + vbOKOnly, "Atenção")
            Exit Sub
        End If

        If (lvEquipDisponivel.CheckedItems.Count < 1) Then
            MsgBox("Pelo menos um Equipamento precisa estar marcado para continuar.", vbExclamation + vbOKOnly, "Atenção")
            Exit Sub
        End If

        If Convert.ToDateTime(txtDataSolicitacao.Text) > txtDataRecebido.Value Then
            MsgBox("A data do encaminhamento não pode ser menor que a data da solicitação da reclamação!", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, strTituloMensagem)
            Exit Sub
        End If

        SalvarEquipamento()
    End Sub

    ''' <summary>
    ''' Each checked row is first copied to the supplier list, with the supplier name and date
    ''' appended. The database row is updated afterwards. On success the source row is removed; on
    ''' failure the copy is removed, so each equipment appears in only one list.
    ''' </summary>
    Private Sub SalvarEquipamento()
        Dim sql As String = ""
        Dim lvi As New ListViewItem

        For Each item As ListViewItem In lvEquipDisponivel.CheckedItems
            lvi = lvEquipFornecedor.Items.Add(item.SubItems(0).Text)
            lvi.SubItems.Add(item.SubItems(1).Text)
            lvi.SubItems.Add(item.SubItems(2).Text)
            lvi.SubItems.Add(item.SubItems(3).Text)
            lvi.SubItems.Add(Mid(cmbAssistencia.Text, InStr(cmbAssistencia.Text, "-", CompareMethod.Text) + 1).Trim)
            lvi.SubItems.Add(item.SubItems(5).Text)
            lvi.SubItems.Add(txtDataRecebido.Value)

            ' For "00042 - Name", InStr finds the hyphen at position 7. Left(text, 6) trimmed
            ' gives "00042" for id_fornecedor, and Mid(text, 8) trimmed gives "Name". A hyphen
            ' inside the name does not matter, because only the first hyphen is used.
            sql = "update reclamacao_equipamento set id_fornecedor=" & Strings.Left(cmbAssistencia.Text, InStr(cmbAssistencia.Text, "-", CompareMethod.Text) - 1).Trim & ", descricao_fornecedor='" & SetStringMySql(Mid(cmbAssistencia.Text, InStr(cmbAssistencia.Text, "-", CompareMethod.Text) + 1).Trim) & "', data_encaminhamento='" & Format(txtDataRecebido.Value, "yyyy-MM-dd HH:mm:ss") & "' where id=" & item.SubItems(5).Text
            If Executar(sql) Then
                item.Remove()
            Else
                lvi.Remove()
            End If
        Next
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ExcluirEquipamento()
    End Sub

    ''' <summary>
    ''' This reverses SalvarEquipamento. Sub-item 4 of the supplier list holds the supplier name, so
    ''' the complaint description is read again from reclamacao_equipamento before the row goes back
    ''' to the available list. The database update clears id_fornecedor and descricao_fornecedor.
    ''' </summary>
    Private Sub ExcluirEquipamento()
        Dim sql As String = ""
        Dim lvi As New ListViewItem

        For Each item As ListViewItem In lvEquipFornecedor.CheckedItems
            lvi = lvEquipDisponivel.Items.Add(item.SubItems(0).Text)
            lvi.SubItems.Add(item.SubItems(1).Text)
            lvi.SubItems.Add(item.SubItems(2).Text)
            lvi.SubItems.Add(item.SubItems(3).Text)
            lvi.SubItems.Add(GetValorCampoTabela("descricao", "reclamacao_equipamento", "id=" & item.SubItems(5).Text))
            lvi.SubItems.Add(item.SubItems(5).Text)

            sql = "update reclamacao_equipamento set id_fornecedor=0, descricao_fornecedor='' where id=" & item.SubItems(5).Text
            If Executar(sql) Then
                item.Remove()
            Else
                lvi.Remove()
            End If
        Next
    End Sub

End Class
