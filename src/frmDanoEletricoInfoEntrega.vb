' Shows the equipment of one protocol and sub-protocol that has a supplier assigned, and records
' or clears when it was delivered and who received it. Load fills the equipment list first, then
' the order header fields. Save and delete both act only on checked rows and find each database
' row by the id kept in sub-item 5. Each then writes one history entry and reloads the list.
Imports Modulos

Public Class frmDanoEletricoInfoEntrega
    ''' <summary>
    ''' Both values are concatenated straight into the SQL of both lookups and passed to the history
    ''' call. sub_protocolo is a Double even though the constructor takes an Integer.
    ''' </summary>
    Dim protocolo As Double
    Dim sub_protocolo As Double
    Sub New(ByVal pProtocolo As Double, ByVal pSubProtocolo As Integer)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        protocolo = pProtocolo
        sub_protocolo = pSubProtocolo
    End Sub

    Private Sub LocalizarEquipamento()

        Dim lm As New ADODB.Recordset
        Dim item As ListViewItem
        ' Only equipment with id_fornecedor > 0 is listed, so items without a supplier never
        ' appear and cannot be updated here.
        Dim sql As String = "select data_encaminhamento,data_entrega,id, id_equipamento, descricao_equipamento, marca, modelo,descricao_fornecedor,responsavel_entrega from reclamacao_equipamento where protocolo=" & protocolo & " and sub_protocolo=" & sub_protocolo & " and id_fornecedor>0"
        item = New ListViewItem

        lvEquipamento.Items.Clear()
        If classMySQL.Consultar(sql, lm, True, True) Then
            If lm.RecordCount > 0 Then
                While Not lm.EOF
                    ' The equipment code is padded to five digits, for example 42 becomes "00042".
                    ' Sub-items then follow a fixed order, and the row id lands at index 5, which
                    ' save and delete depend on.
                    item = lvEquipamento.Items.Add(Format(lm.Fields("id_equipamento").Value, "00000"))
                    item.SubItems.Add(lm.Fields("descricao_equipamento").Value)
                    item.SubItems.Add(lm.Fields("marca").Value & "")
                    item.SubItems.Add(lm.Fields("modelo").Value & "")
                    item.SubItems.Add(lm.Fields("descricao_fornecedor").Value & "")
                    item.SubItems.Add(lm.Fields("id").Value)
                    If Not IsDBNull(lm.Fields("data_encaminhamento").Value) Then
                        item.SubItems.Add(Format(lm.Fields("data_encaminhamento").Value, "dd/MM/yyyy"))
                    Else
                        ' A null forwarding or delivery date shows as "<Sem Info.>" instead of a
                        ' formatted date.
                        item.SubItems.Add("<Sem Info.>")
                    End If
                    If Not IsDBNull(lm.Fields("data_entrega").Value) Then
                        item.SubItems.Add(Format(lm.Fields("data_entrega").Value, "dd/MM/yyyy"))
                    Else
                        item.SubItems.Add("<Sem Info.>")
                    End If
                    ' This is overwritten on every row, so the box ends up with the last row's
                    ' receiver. With no rows, it keeps whatever text it had before.
                    txtRecebido.Text = lm.Fields("responsavel_entrega").Value & ""
                    ' Every loaded item starts checked, so saving without unchecking applies to
                    ' all listed equipment.
                    item.Checked = True
                    lm.MoveNext()
                End While
            End If
            lm.Close()
        End If

    End Sub
    Private Sub frmDanoEletricoInfoEntrega_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        LocalizarEquipamento()
        LocalizarOS()
    End Sub

    Private Sub btSalvar_Click(sender As System.Object, e As System.EventArgs) Handles btSalvar.Click
        Salvar()
    End Sub
    Private Sub Salvar()

        ' The date is read once, so every updated row gets the same timestamp.
        Dim data As Date = txtDataRecebido.Value
        Dim mensagem As String
        Dim ctl(0) As Control

        ctl(0) = txtRecebido
        mensagem = classPrincipal.TestarCampos(ctl)

        ' A non-empty message from the field check stops the save before any update runs.
        If mensagem.Length > 0 Then
            MsgBox(mensagem, MsgBoxStyle.Exclamation, "Informação Requerida")
            Exit Sub
        End If
        If lvEquipamento.CheckedItems.Count <= 0 Then
            MsgBox("Pelo menos um equipamento deve estar marcado antes de salvar.", MsgBoxStyle.Exclamation, "Atenção")
            Exit Sub
        End If

        Dim item As ListViewItem
        For Each item In lvEquipamento.CheckedItems
            ' Backslashes and single quotes in the receiver name are doubled before it goes inside
            ' the quoted literal, so O'Neil becomes O''Neil.
            classMySQL.Executar("update reclamacao_equipamento set data_entrega='" & Format(data, "yyyy-MM-dd HH:mm:ss") & "', id_usuario_entrega=" & classPrincipal.usuario.id & ", responsavel_entrega='" & Replace(Replace(txtRecebido.Text, "\", "\\"), "'", "''") & "' where id=" & item.SubItems(5).Text, True, True, 0)
        Next

        ' History is written once per save, not once per equipment.
        classPrincipal.GravarHistoricoOs("Informação de Entrega de Equipamento na Assistência incluída.", 0, 0, 0, CStr(protocolo), CInt(sub_protocolo), "0")

        MsgBox("Registro salvo com sucesso.", MsgBoxStyle.Information, "Salvo")

        ' Reloading shows the new dates and re-checks every item.
        LocalizarEquipamento()
    End Sub

    Private Sub btExcluir_Click(sender As System.Object, e As System.EventArgs) Handles btExcluir.Click
        Dim item As ListViewItem
        ' With nothing checked, the user is warned and nothing is updated or written to history.
        If lvEquipamento.CheckedItems.Count <= 0 Then
            MsgBox("Pelo menos um equipamento deve estar marcado antes de excluir.", MsgBoxStyle.Exclamation, "Atenção")
            Exit Sub
        End If
        For Each item In lvEquipamento.CheckedItems
            ' Deleting keeps the row and only resets its delivery fields: the date and user become
            ' NULL and the receiver becomes empty.
            classMySQL.Executar("update reclamacao_equipamento set data_entrega=NULL, id_usuario_entrega=NULL, responsavel_entrega='' where id=" & item.SubItems(5).Text, True, True, 0)
        Next

        classPrincipal.GravarHistoricoOs("Informação de Entrega de Equipamento na Assistência excluída.", 0, 0, 0, CStr(protocolo), CInt(sub_protocolo), "0")

        MsgBox("Registro salvo com sucesso.", MsgBoxStyle.Information, "Salvo")

        LocalizarEquipamento()
    End Sub
    Private Sub btFechar_Click(sender As System.Object, e As System.EventArgs) Handles btFechar.Click
        Close()
    End Sub
    Private Sub LocalizarOS()
        Dim sql As String = "select historico,solicitante,descricao_motivo from os where id=" & protocolo & " and id_sub=" & sub_protocolo
        Dim lm As New ADODB.Recordset
        If classMySQL.Consultar(sql, lm, True, True) Then
            If lm.RecordCount > 0 Then
                ' The protocol fields are filled only when a matching os row exists.
                txtProtocolo.Text = protocolo
                txtSubProtocolo.Text = sub_protocolo
                txtHistorico.Text = lm.Fields("historico").Value & ""
                txtMotivo.Text = lm.Fields("descricao_motivo").Value & ""
                txtSolicitante.Text = lm.Fields("solicitante").Value & ""
            End If
            lm.Close()
        End If
    End Sub
End Class
