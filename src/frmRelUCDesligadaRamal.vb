' Lists consumer units with situacao 'D' or 'I' that still have a ramal and whose disconnection
' date is at least a given number of days old, or missing, and creates 30.12.04 service orders for
' the checked rows. Pesquisar fills the list and calls VerificaOSRetiradaRamal for each row to
' find an existing uncancelled order. GerarOSRetiradaRamal opens an atendimento through
' IniciarAtendimento, then opens an order for each checked row that has none. The order number in
' sub-item 6 is the state these steps share: a zero marks a pending row, and double-click opens
' the order for a non-zero one.
Imports Modulos

Public Class frmRelUCDesligadaRamal

    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub btPesquisar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesquisar.Click
        Pesquisar()
    End Sub

    Private Sub Pesquisar()
        Dim hoje As Date = classPrincipal.GetDataHoraMySQL()
        Dim dataLimite As Date
        ' An empty day count stops before any query, and the list keeps its old rows.
        If txtDias.Text.Length <= 0 Then Exit Sub

        ' With 30 in the box, the limit is 30 days before the database server's current date, and
        ' units disconnected on or before that day qualify.
        dataLimite = hoje.AddDays(CDbl(txtDias.Text) * -1)

        Dim sql As String = "select id,zlc,nome,data_desligamento,id_ramal,id_medidor,situacao from uc where (situacao='D' or situacao='I')" & _
                            " and not (id_ramal=0 or isnull(id_ramal)) and (data_desligamento<='" & Format(dataLimite, "yyyy-MM-dd") & _
                            "' or isnull(data_desligamento))"
        Dim rs As New adodb.Recordset
        Dim item As New ListViewItem
        Dim seq_os As Double = 0

        ' The button is re-enabled only after at least one row is loaded, so it stays off when the
        ' query fails or returns nothing.
        btGerarOS.Enabled = False

        lvResultado.Items.Clear()
        If classMySQL.Consultar(sql, rs, True, True) Then
            If rs.RecordCount > 0 Then
                pgb.Value = 0
                pgb.Minimum = pgb.Value
                pgb.Maximum = rs.RecordCount
                lblRegistros.Text = "(" & rs.RecordCount & ") Registro(s) encontrado(s)."
                Do While rs.EOF = False
                    ' This runs one extra query per listed unit.
                    seq_os = VerificaOSRetiradaRamal(rs.Fields("id").Value)
                    item = lvResultado.Items.Add(Format(rs.Fields("id").Value, "00000"))

                    item.SubItems.Add(rs.Fields("zlc").Value.ToString)
                    item.SubItems.Add(rs.Fields("nome").Value.ToString)
                    ' If the date can't be formatted, for example when it is missing, a dash is
                    ' shown instead.
                    Try
                        item.SubItems.Add(Format(rs.Fields("data_desligamento").Value, "dd/MM/yyyy"))
                    Catch ex As Exception
                        item.SubItems.Add("-")
                    End Try

                    item.SubItems.Add(rs.Fields("id_ramal").Value.ToString)
                    item.SubItems.Add(rs.Fields("id_medidor").Value.ToString)
                    item.SubItems.Add(Format(seq_os, "00000"))
                    item.SubItems.Add(rs.Fields("situacao").Value.ToString)

                    ' A row that already has an order turns green and starts unchecked. Only rows
                    ' without one start checked, so by default generation targets just the pending
                    ' units.
                    If seq_os > 0 Then
                        item.BackColor = Color.ForestGreen
                    Else
                        item.Checked = True
                    End If

                    ' Maximum equals RecordCount, so the bar is full after the last row.
                    pgb.Value += 1

                    rs.MoveNext()
                Loop
                btGerarOS.Enabled = True
            End If
            rs.Close()
        End If
    End Sub

    Private Sub txtDias_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDias.KeyPress
        modPrincipal.SomenteInteger(e.KeyChar)
    End Sub

    ''' <summary>
    ''' Returns the sequencia_os of the first uncancelled 30.12.04 order read for the unit. It
    ''' returns 0 when there is none, when the value is null or when the query fails.
    ''' </summary>
    Private Function VerificaOSRetiradaRamal(ByVal id_uc As Double) As Double
        Dim sql As String = "select sequencia_os from os where id_uc=" & id_uc & " and id_class_comercial='30.12.04' and isnull(data_cancelamento)"
        Dim rs As New adodb.Recordset
        Dim res As Double = 0

        If classMySQL.Consultar(sql, rs, True, True) = True Then
            If rs.RecordCount > 0 Then
                If IsDBNull(rs.Fields("sequencia_os").Value) = False Then
                    res = rs.Fields("sequencia_os").Value
                End If
            End If
            rs.Close()
        End If

        Return res
    End Function

    Private Sub btGerarOS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btGerarOS.Click

        If lvResultado.CheckedItems.Count > 0 Then
            If MsgBox("Deseja gerar OS 30.12.04 - Retirada de Ramal para todos as " & lvResultado.CheckedItems.Count & "" & _
                      " UCs selecionadas?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Atenção") = MsgBoxResult.Yes Then
                GerarOSRetiradaRamal()
            End If
        End If

    End Sub

    Private Sub GerarOSRetiradaRamal()
        Dim id_os As Double = 0
        Dim str_sql As String = ""
        Dim rs As New adodb.Recordset
        Dim registros_processados As Double = 0

        For Each item As ListViewItem In lvResultado.CheckedItems
            ' The text is compared as a number, so "00000" counts as 0 and "00012" does not. Rows
            ' that already have an order are skipped even if the user checks them.
            If item.SubItems(6).Text = 0 Then
                str_sql = "select id_consumidor,nome,regiao from uc where id=" & item.SubItems(0).Text

                If classMySQL.Consultar(str_sql, rs, True, True) = True Then
                    If rs.RecordCount > 0 Then
                        ' A timestamp protocol is used here. A result of 0 means the atendimento
                        ' insert failed, and the row is left unchanged.
                        Dim protocolo As Double = IniciarAtendimento(False)
                        If protocolo <> 0 Then
                            classPrincipal.AbrirOS(protocolo, rs.Fields("id_consumidor").Value.ToString, _
                                           "30.12.04", rs.Fields("nome").Value.ToString, "RETIRADA DE RAMAL GERADA PELO SISTEMA", CInt(item.SubItems(0).Text), rs.Fields("regiao").Value.ToString, _
                                           0, "", 0, "", 0, 0)
                            ' The id read back after the insert replaces the zero in sub-item 6.
                            ' The row is then unchecked and painted green so a later run skips it.
                            id_os = classPrincipal.GetLastInsertID("os")
                            item.SubItems(6).Text = Format(id_os, "00000")
                            item.Checked = False
                            item.BackColor = Color.ForestGreen
                            registros_processados += 1
                        End If
                    End If
                    rs.Close()
                End If
            End If
        Next

        If registros_processados > 0 Then
            MsgBox("OS de Retirada de Ramal gerada(s) com sucesso.", MsgBoxStyle.Information, "Salvo")
        End If

    End Sub

    ''' <summary>
    ''' Holds the last timestamp protocol issued by this form, so two atendimentos started in the
    ''' same second get different numbers.
    ''' </summary>
    Private ultimoProtocolo As String = ""

    ''' <summary>
    ''' With True, the protocol is MAX(protocolo)+1 padded to 14 digits. With False, it is server
    ''' time as yyyyMMddHHmmss: a second call at 14:03:07 sleeps in 100 ms steps until the server
    ''' reads 14:03:08. The function returns the protocol, or 0 after showing an error.
    ''' </summary>
    Private Function IniciarAtendimento(ByVal pProtocoloSequencial As Boolean) As Double

        Dim protocolo As String = ""
        If pProtocoloSequencial = True Then
            protocolo = Format(classPrincipal.GetValorCampoTabela("MAX(`protocolo`) + 1", "`atendimento_comercial`", "", 1, True), _
                                     "00000000000000")

        Else
            protocolo = Format(classPrincipal.GetDataHoraMySQL, "yyyyMMddHHmmss")
            Do While protocolo = ultimoProtocolo
                System.Threading.Thread.Sleep(100)
                protocolo = Format(classPrincipal.GetDataHoraMySQL, "yyyyMMddHHmmss")
            Loop
            ultimoProtocolo = protocolo
        End If

        Dim sSQL As String = ""

        sSQL = ""
        sSQL = "INSERT INTO `atendimento_comercial` SET " & _
               "`protocolo` = " & protocolo & ", " & _
               "`sub_protocolo` = 1, " & _
               "`codigo_classificacao_comercial` = '30.12.04', " & _
               "`data_hora` = '" & Format(classPrincipal.GetDataHoraMySQL, "yyyy-MM-dd HH:mm:ss") & "', " & _
               "`evento` = 'I' "


        ' The function result is set by assigning to its name. The Else branch returns 0, and
        ' callers treat 0 as failure.
        If classMySQL.Executar(sSQL, True, True, 0) Then
            IniciarAtendimento = protocolo
        Else
            IniciarAtendimento = 0
            MsgBox("Ocorreu um erro ao inicial o protocolo de atendimento!", MsgBoxStyle.Critical)
        End If
    End Function

    Private Sub lvResultado_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvResultado.DoubleClick
        Dim idOs As Double = 0
        Dim subOs As Double = 0

        For Each item As ListViewItem In lvResultado.SelectedItems
            ' Only rows whose sub-item 6 is non-zero have an order to open.
            If item.SubItems(6).Text <> 0 Then
                ' The id and id_sub are looked up by sequencia_os. One view form is opened for
                ' each selected row.
                idOs = classPrincipal.GetValorCampoTabela("id", "os", "sequencia_os=" & item.SubItems(6).Text, 0, True)
                subOs = classPrincipal.GetValorCampoTabela("id_sub", "os", "sequencia_os=" & item.SubItems(6).Text, 0, True)

                Dim f As New frmOrdemServicoVisualizacao(CLng(idOs), CInt(subOs))
                f.Show(Me)
            End If
        Next
    End Sub
End Class
