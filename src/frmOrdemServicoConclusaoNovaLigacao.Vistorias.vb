' Code behind the service-order conclusion form for a new connection. It validates the zone, book
' and account fields (the ZLC key) against the `uc` and `uc_nova_ligacao` tables, fills the
' voltage combo, lists the child orders in lvVistorias, and opens a child order on double-click.
' The queries share the form's protocolo, sub_protocolo and uc_nova_ligacao values. VerificarZLC
' first pads the three text boxes and only then builds the key it searches for. CarregaVistorias
' fills the list columns in the layout that the double-click handler reads back.
Imports System.Data.OleDb
Imports GemBox.Spreadsheet
Imports CrystalDecisions.CrystalReports.Engine

Imports MelreLia.Modulos.classVariaveisGlobais
Imports MelreLia.Modulos.classGlobais
Imports MelreLia.Modulos.classPrincipal
Imports MelreLia.Modulos.classMySQL

Imports ADODB
Partial Public Class frmOrdemServicoConclusaoNovaLigacao
    Inherits System.Windows.Forms.Form

#Region "Métodos Gerais"

    ''' <summary>
    ''' Searches for the padded key, without dots, first in `uc` and then in `uc_nova_ligacao`.
    ''' Example: zone 5, book 3, account 42 become "005", "03" and "000042", the search key is
    ''' '00503000042' and the dotted form "005.03.000042" is kept for the log.
    ''' </summary>
    Private Sub VerificarZLC()

        ' Reads the unit id of the current order so that the unit itself can be left out of its
        ' own table's search.
        Dim id_unidade As Integer = GetValorCampoTabela("`id_uc`", "`os`", "`id` = " & protocolo & " AND `id_sub` = " & sub_protocolo, 0, True)
        ' Convert.ToInt32 throws on empty or non-numeric text. Format only pads, so a value longer
        ' than the mask, such as 1234 with "000", stays "1234".
        txtZona.Text = Format(Convert.ToInt32(txtZona.Text), "000")
        txtLivro.Text = Format(Convert.ToInt32(txtLivro.Text), "00")
        txtConta.Text = Format(Convert.ToInt32(txtConta.Text), "000000")
        Dim zlc, sql As String
        ' Keeps the key as typed (after padding) so the log can still show it after
        ' LocalizarProximaZLC replaces the text boxes.
        zlc = txtZona.Text & "." & txtLivro.Text & "." & txtConta.Text
        sql = ""
        Dim rst As New Recordset

        sql = "SELECT `nome` "
        sql &= "FROM `uc` "
        sql &= "WHERE `zlc` = '" & txtZona.Text & txtLivro.Text & txtConta.Text & "' "
        ' The current unit is excluded here only when it is not a new-connection unit; the second
        ' query applies the opposite case.
        If Not uc_nova_ligacao Then sql &= "AND `id` <> " & id_unidade & " "

        ' The same recordset object is reused for both searches and is closed after each one.
        If Consultar(sql, rst, True, True) Then
            If (rst.RecordCount > 0) Then
                MsgBox("A Zona-Livro-Conta informada já pertence a outra unidade" _
                     & " em nome de: " & vbCrLf & vbCrLf & _
                       rst.Fields("nome").Value.ToString() & vbCrLf & vbCrLf & _
                       "Será feita uma consulta da próxima identificação vaga.", MsgBoxStyle.Information, "Atenção")
                ' The log line below reads the text boxes after this call, so it records the key
                ' LocalizarProximaZLC left in them next to the original zlc.
                LocalizarProximaZLC()
                GravaRastreamento("OS: " & txtCodigo.Text & "-" & txtSubCodigo.Text & " :: Nova Ligação: O ZLC " & zlc & " já foi informado para a UC em nome de: " & rst.Fields("nome").Value.ToString() & ", a nova busca retornou o ZLC " & txtZona.Text & "." & txtLivro.Text & "." & txtConta.Text)
            End If
            rst.Close()
        End If


        sql = "SELECT `nome` "
        sql &= "FROM `uc_nova_ligacao` "
        ' This reads the text boxes again, so if the first search picked a replacement key, that
        ' replacement is what gets checked here.
        sql &= "WHERE `zlc` = '" & txtZona.Text & txtLivro.Text & txtConta.Text & "' "
        If uc_nova_ligacao Then sql &= "AND `id` <> " & id_unidade & " "

        If Consultar(sql, rst, True, True) Then
            If (rst.RecordCount > 0) Then
                MsgBox("A Zona-Livro-Conta informada já pertence a outra unidade" _
                     & " em nome de: " & vbCrLf & vbCrLf & _
                       rst.Fields("nome").Value.ToString() & vbCrLf & vbCrLf & _
                       "Será feita uma consulta da próxima identificação vaga.", MsgBoxStyle.Information, "Atenção")
                ' This is the last check in the method, so a key chosen at this point is not
                ' searched in `uc` again.
                LocalizarProximaZLC()
                GravaRastreamento("OS: " & txtCodigo.Text & "-" & txtSubCodigo.Text & " :: Nova Ligação: O ZLC " & zlc & " já foi informado para a UC em nome de: " & rst.Fields("nome").Value.ToString() & ", a nova busca retornou o ZLC " & txtZona.Text & "." & txtLivro.Text & "." & txtConta.Text)
            End If
            rst.Close()
        End If

    End Sub

    ''' <summary>
    ''' This handler is shared by the three ZLC boxes. It left-pads the focused box with zeros to 3,
    ''' 2 or 6 digits, so "7" in the book box becomes "07". Empty text is left alone, and longer
    ''' text is not cut.
    ''' </summary>
    Private Sub txtZona_txtLivro_txtConta_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtConta.LostFocus, txtLivro.LostFocus, txtZona.LostFocus
        If sender.Text = "" Then Exit Sub
        Dim num As Integer = 0
        Select Case sender.Name
            Case txtZona.Name
                num = 3
            Case txtLivro.Name
                num = 2
            Case txtConta.Name
                num = 6
        End Select
        sender.Text = sender.Text.PadLeft(num, "0")
    End Sub

    ''' <summary>
    ''' Reloads the voltages in ascending order and preselects the entry when there is exactly one.
    ''' </summary>
    Private Sub CarregaComboTensao()
        Dim sql As String = ""
        Dim rst As New ADODB.Recordset
        cmbTensao.Items.Clear()
        sql = "SELECT `tensao` "
        sql &= "FROM `tensao` "
        sql &= "ORDER BY `tensao` "
        If Consultar(sql, rst, True, True) Then
            While Not rst.EOF
                cmbTensao.Items.Add(rst.Fields("tensao").Value)
                rst.MoveNext()
            End While
            If cmbTensao.Items.Count = 1 Then cmbTensao.SelectedIndex = 0
            rst.Close()
        End If
    End Sub

    ''' <summary>
    ''' Lists the child orders whose `id_sub_parent` is the current sub-order and whose commercial
    ''' class is '30.01.01'. Left joins add the rejection and cancellation reasons. Each row's
    ''' columns are: status, sub-status, id, id_sub, date, conclusion, rejection date and reason,
    ''' cancellation date and reason, `ti` and `prazo`.
    ''' </summary>
    Private Sub CarregaVistorias()
        Dim os_status As String = ""
        Dim sub_os_status As String = ""
        Dim sub_os_id As Double = 0
        Dim id_sub As Integer = 0
        ' These defaults use the server time. A null `data` keeps the previous row's value, or
        ' this time for the first row.
        Dim sub_os_data As Date = GetDataHoraMySQL()
        Dim sub_os_data_conclusao As Date = GetDataHoraMySQL()
        Dim sub_os_data_reprovacao As Date = GetDataHoraMySQL()
        Dim sub_os_motivo_reprovacao As String = ""
        Dim sub_os_data_cancelamento As Date = GetDataHoraMySQL()
        Dim sub_os_motivo_cancelamento As String = ""
        Dim sub_os_designacao As String = ""
        Dim sub_os_prazo As Integer = 0
        Dim sql_fields As String = ""

        Dim rst As New ADODB.Recordset
        lvVistorias.Items.Clear()


        sql_fields = "SELECT `os`.*, `os_reprovacao`.`motivo` `motivo_reprovacao`, `os_cancelamento`.`motivo` `motivo_cancelamento` "

        sql_fields &= " FROM " & strBancoDados & ".`os` "
        sql_fields &= " LEFT JOIN " & strBancoDados & ".`os_reprovacao` ON(`os_reprovacao`.`protocolo` = `os`.`id` AND `os_reprovacao`.`sub_protocolo` = `os`.`id_sub`) "
        sql_fields &= " LEFT JOIN " & strBancoDados & ".`os_cancelamento` ON(`os_cancelamento`.`protocolo` = `os`.`id` AND `os_cancelamento`.`sub_protocolo` = `os`.`id_sub`) "

        sql_fields &= "WHERE `os`.`id` = " & protocolo & " "
        sql_fields &= "  AND `os`.`id_sub_parent` = " & sub_protocolo & " "
        sql_fields &= "  AND `os`.`id_class_comercial` = '30.01.01' "

        If Consultar(sql_fields, rst, True, True) Then
            With rst
                ' The recordset is only read and closed when open.
                If (.State = ADODB.ObjectStateEnum.adStateOpen) Then
                    If (.RecordCount > 0) Then
                        While Not .EOF
                            ' A null status is shown as "Incluída", which is the only status the
                            ' double-click handler opens.
                            os_status = IIf(IsDBNull(.Fields("status").Value), "Incluída", .Fields("status").Value)
                            sub_os_status = IIf(IsDBNull(.Fields("status_sub").Value), "", .Fields("status_sub").Value)
                            sub_os_id = IIf(IsDBNull(.Fields("id").Value), 0, .Fields("id").Value)
                            id_sub = IIf(IsDBNull(.Fields("id_sub").Value), 0, .Fields("id_sub").Value)
                            sub_os_data = IIf(IsDBNull(.Fields("data").Value), sub_os_data, .Fields("data").Value)
                            ' Null dates are mapped to 01/01/1900, and that sentinel is turned
                            ' back into a blank cell when the row is added.
                            sub_os_data_conclusao = IIf(IsDBNull(.Fields("data_conclusao").Value), "01/01/1900 00:00:00", .Fields("data_conclusao").Value)
                            sub_os_data_reprovacao = IIf(IsDBNull(.Fields("data_reprovacao").Value), "01/01/1900 00:00:00", .Fields("data_reprovacao").Value)
                            sub_os_motivo_reprovacao = IIf(IsDBNull(.Fields("motivo_reprovacao").Value), "", .Fields("motivo_reprovacao").Value)
                            sub_os_data_cancelamento = IIf(IsDBNull(.Fields("data_cancelamento").Value), "01/01/1900 00:00:00", .Fields("data_cancelamento").Value)
                            sub_os_motivo_cancelamento = IIf(IsDBNull(.Fields("motivo_cancelamento").Value), "", .Fields("motivo_cancelamento").Value)
                            sub_os_designacao = IIf(IsDBNull(.Fields("ti").Value), "", .Fields("ti").Value)
                            sub_os_prazo = IIf(IsDBNull(.Fields("prazo").Value), 0, .Fields("prazo").Value)
                            With lvVistorias.Items
                                .Add(os_status)
                                ' Items.Add(text) creates subitem 0, so the values added from here
                                ' on fill columns 1 and up, in order.
                                With .Item(.Count - 1).SubItems
                                    .Add(sub_os_status)
                                    .Add(sub_os_id)
                                    .Add(id_sub)
                                    .Add(sub_os_data)
                                    If (sub_os_data_conclusao = Convert.ToDateTime("01/01/1900 00:00:00")) Then
                                        .Add("")
                                    Else
                                        .Add(sub_os_data_conclusao)
                                    End If

                                    ' Two cells are added in both branches so the cancellation,
                                    ' `ti` and `prazo` columns stay aligned.
                                    If (sub_os_data_reprovacao = Convert.ToDateTime("01/01/1900 00:00:00")) Then
                                        .Add("")
                                        .Add("")
                                    Else
                                        .Add(sub_os_data_reprovacao)
                                        .Add(sub_os_motivo_reprovacao)
                                    End If

                                    If (sub_os_data_cancelamento = Convert.ToDateTime("01/01/1900 00:00:00")) Then
                                        .Add("")
                                        .Add("")
                                    Else
                                        .Add(sub_os_data_cancelamento)
                                        .Add(sub_os_motivo_cancelamento)
                                    End If

                                    .Add(sub_os_designacao)
                                    .Add(sub_os_prazo)
                                End With
                            End With
                            .MoveNext()
                        End While
                    End If
                    .Close()
                End If
            End With
        End If
        ' Drops the reference to the recordset whether or not the query succeeded.
        rst = Nothing
    End Sub

    ''' <summary>
    ''' Opens a separate owned window for each selected row whose status is "Incluída". It passes
    ''' the id and id_sub text from columns 2 and 3, and other rows are ignored.
    ''' </summary>
    Private Sub lvVistorias_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvVistorias.MouseDoubleClick
        If (lvVistorias.Items.Count > 0) Then
            For Each item As ListViewItem In lvVistorias.SelectedItems
                Dim vistoria As frmOrdemServicoConclusaoVistoria
                If (item.SubItems(0).Text = "Incluída") Then
                    vistoria = New frmOrdemServicoConclusaoVistoria(item.SubItems(2).Text, item.SubItems(3).Text)
                    vistoria.Show(Me)
                End If
            Next
        End If
    End Sub

#End Region


End Class
