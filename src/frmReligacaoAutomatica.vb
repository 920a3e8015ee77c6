' Lists cut-off consumer units that owe nothing and have no open 30.02 order, then opens a
' "30.02.01" service order for each one the user selects. Pesquisar reads units with situacao 'C'
' from the unidb and unida tables and fills lv with one checked row per qualifying unit. Checking
' rows toggles btGerarOS, and GerarOS then walks the checked rows to open, log and optionally
' print each order. GerarOS reads sub-items by position, so the column order built in Pesquisar
' must stay in step with indexes 0, 2 and 7.
Imports Relatorio.UI
Imports ADODB
Imports Modulos

Public Class frmReligacaoAutomatica

    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Public Sub Pesquisar()
        ' The list is rebuilt from scratch on every search, so earlier results and checks are
        ' discarded.
        lv.Items.Clear()

        Dim itmX As New ListViewItem
        Dim Rst As New Recordset
        Dim StrSql As String
        Dim dValorDivida As Double = 0
        Dim dIdUc As Double = 0
        Dim iOs As Double = 0
        Dim iContador As Double = 0
        Dim f As Apoio.UI.frmAguarde

        ' zona, livro and conta are concatenated into zlc, which is the key used to find the
        ' matching row in the uc table.
        StrSql = "select unid_id,CONVERT(CONCAT(`zona`,`livro`,`conta`) USING utf8) as zlc, " & _
                 "zona,livro,conta,`nome`,`data_ligacao`,`data_corte`,`regiao` " & _
                 "from `" & Modulos.classPrincipal.strBD_FatWin & "`.`unidb` where `situacao`='C'"
        f = New Apoio.UI.frmAguarde("Aguarde: Pesquisando UCs cortadas sem dívidas...")
        ' The form stays disabled while the wait window is shown, and both are restored only at
        ' the end of the method.
        Me.Enabled = False
        f.Show(Me)

        If Modulos.classMySQL.Consultar(StrSql, Rst, True, True) Then
            If Rst.RecordCount > 0 Then
                Do While Not (Rst.EOF)

                    dValorDivida = modPrincipal.GetDividaAtivaUC(Rst.Fields("unid_id").Value)
                    ' Zero or a negative balance counts as no debt, so units in credit are listed
                    ' too.
                    If dValorDivida <= 0 Then

                        ' Backslashes are doubled before quotes so the doubled quotes are not
                        ' escaped again; for example a\b'c becomes a\\b''c inside the SQL literal.
                        ' A 0 result means no uc row matched.
                        dIdUc = classPrincipal.GetValorCampoTabela("id", "uc", "zlc='" & Replace(Replace(Convert.ToString(Rst.Fields("zlc").Value), "\", "\\"), "'", "''") & "'", 0, True)
                        ' Any order whose commercial class starts with 30.02 and is neither
                        ' cancelled nor concluded blocks the unit. The lookup returns 0 when none
                        ' exists.
                        iOs = classPrincipal.GetValorCampoTabela("id", "os", "LEFT(id_class_comercial,5)='30.02' and id_uc=" & dIdUc & " and isnull(data_cancelamento) and isnull(data_conclusao)", 0, True)
                        ' A row is added only when a uc record exists and no pending 30.02 order
                        ' is found.
                        If iOs = 0 AndAlso dIdUc <> 0 Then
                            ' The item text is the uc id, sub-item 0. The following adds fill
                            ' positions 1 to 7 as zlc, name, connection date, cut date, debt,
                            ' unid_id and region.
                            itmX = lv.Items.Add(dIdUc)
                            itmX.SubItems.Add(Rst.Fields("zlc").Value.ToString)
                            itmX.SubItems.Add(Rst.Fields("nome").Value.ToString)
                            If Not IsDBNull(Rst.Fields("data_ligacao").Value) Then
                                itmX.SubItems.Add(Format(Rst.Fields("data_ligacao").Value, "dd/MM/yyyy"))
                            Else
                                itmX.SubItems.Add("-")
                            End If
                            If Not IsDBNull(Rst.Fields("data_corte").Value) Then
                                itmX.SubItems.Add(Format(Rst.Fields("data_corte").Value, "dd/MM/yyyy"))
                            Else
                                itmX.SubItems.Add("-")
                            End If
                            ' The "Standard" format shows the debt with two decimals and thousands
                            ' separators.
                            itmX.SubItems.Add(Format(dValorDivida, "Standard"))
                            itmX.SubItems.Add(Rst.Fields("unid_id").Value)
                            itmX.SubItems.Add(classPrincipal.ValidarCampo((Rst.Fields("regiao"))))
                            ' Rows start checked, which raises ItemChecked and enables btGerarOS.
                            itmX.Checked = True
                            iContador += 1
                        End If
                    End If
                    Rst.MoveNext()
                Loop
            End If

            ' The recordset is closed so the same Rst object can be reused for the second query.
            Rst.Close()
        End If

        ' This second pass repeats the same filter over the unida table. The counter keeps
        ' growing, so the total covers both tables.
        StrSql = "select unid_id,CONVERT(CONCAT(`zona`,`livro`,`conta`) USING utf8) as zlc, " & _
                 "zona,livro,conta,`nome`,`data_ligacao`,`data_corte`,`regiao` " & _
                 "from `" & Modulos.classPrincipal.strBD_FatWin & "`.`unida` where `situacao`='C'"
        If Modulos.classMySQL.Consultar(StrSql, Rst, True, True) Then
            If Rst.RecordCount > 0 Then
                Do While Not (Rst.EOF)

                    dValorDivida = modPrincipal.GetDividaAtivaUC(Rst.Fields("unid_id").Value)
                    If dValorDivida <= 0 Then

                        dIdUc = classPrincipal.GetValorCampoTabela("id", "uc", "zlc='" & Replace(Replace(Convert.ToString(Rst.Fields("zlc").Value), "\", "\\"), "'", "''") & "'", 0, True)
                        iOs = classPrincipal.GetValorCampoTabela("id", "os", "LEFT(id_class_comercial,5)='30.02' and id_uc=" & dIdUc & " and isnull(data_cancelamento) and isnull(data_conclusao)", 0, True)
                        If iOs = 0 AndAlso dIdUc <> 0 Then
                            itmX = lv.Items.Add(dIdUc)
                            itmX.SubItems.Add(Rst.Fields("zlc").Value.ToString)
                            itmX.SubItems.Add(Rst.Fields("nome").Value.ToString)
                            If Not IsDBNull(Rst.Fields("data_ligacao").Value) Then
                                itmX.SubItems.Add(Format(Rst.Fields("data_ligacao").Value, "dd/MM/yyyy"))
                            Else
                                itmX.SubItems.Add("-")
                            End If
                            If Not IsDBNull(Rst.Fields("data_corte").Value) Then
                                itmX.SubItems.Add(Format(Rst.Fields("data_corte").Value, "dd/MM/yyyy"))
                            Else
                                itmX.SubItems.Add("-")
                            End If
                            itmX.SubItems.Add(Format(dValorDivida, "Standard"))
                            itmX.SubItems.Add(Rst.Fields("unid_id").Value)
                            itmX.SubItems.Add(classPrincipal.ValidarCampo(Rst.Fields("regiao").Value))
                            itmX.Checked = True
                            iContador += 1
                        End If
                    End If
                    Rst.MoveNext()
                Loop
            End If

            Rst.Close()
        End If

        ' Only the rows that were actually added are counted, not every unit with situacao 'C'.
        lblQuantidade.Text = iContador
        Me.Enabled = True
        f.Close()
    End Sub

    Private Sub btPesquisar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesquisar.Click
        Call Pesquisar()
    End Sub

    Private Sub lv_ItemChecked(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles lv.ItemChecked
        ' Generation is allowed only while at least one row is checked.
        If lv.CheckedItems.Count > 0 Then
            btGerarOS.Enabled = True
        Else
            btGerarOS.Enabled = False
        End If
    End Sub

    Private Sub btGerarOS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btGerarOS.Click
        If MsgBox("Atenção, deseja gerar OS de Religação Normal para os consumidores selecionados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirmação") = MsgBoxResult.Yes Then
            Call GerarOS()
        End If
    End Sub

    Private Sub GerarOS()
        Dim iOS As Double = 0
        Dim id_consumidor As Double = 0
        Dim retorno_os As Integer = 0
        Dim imprimir As Boolean = False

        ' The print choice is asked once and applies to the whole batch.
        If MsgBox("Deseja imprimir as OSs geradas?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Impressão") = MsgBoxResult.Yes Then
            imprimir = True
        End If

        For Each item As ListViewItem In lv.CheckedItems
            ' The order id is the MySQL server time as a 14-digit yyyyMMddHHmmss number.
            iOS = Format(classPrincipal.GetDataHoraMySQL, "yyyyMMddHHmmss")
            ' If an order with that id already exists, for example a second order in the same
            ' second, the loop re-reads the clock until the second changes and the id is free.
            Do While classPrincipal.VerificaRegistroTabela("sequencia_os", "os", "id = " & iOS)
                iOS = Format(classPrincipal.GetDataHoraMySQL, "yyyyMMddHHmmss")
            Loop
            ' The consumer is looked up through the uc id stored in sub-item 0.
            id_consumidor = classPrincipal.GetValorCampoTabela("id_consumidor", "uc", "id=" & item.SubItems.Item(0).Text, 0, True)
            ' The name from column 2 and the region from column 7 are passed along with the uc id
            ' and class 30.02.01. The returned value is kept for the history entry.
            retorno_os = classPrincipal.AbrirOS(iOS, id_consumidor, "30.02.01", item.SubItems.Item(2).Text, "Processo de Religação Automática", item.SubItems.Item(0).Text, item.SubItems.Item(7).Text, 0, "", 0, "", 0, 0)
            ' The history text embeds both the generated id and the value returned by AbrirOS as
            ' {id-return}.
            classPrincipal.GravarHistoricoOs("{" & iOS & "-" & retorno_os & "} 30.02.01-Religação Normal: Abertura através do processo de Religação Automática.", item.SubItems.Item(0).Text, id_consumidor, 0, iOS, retorno_os, "0")
            If imprimir = True Then
                Call ImprimeOS(iOS, item.SubItems.Item(0).Text, "RELIGAÇÃO AUTOMÁTICA", "Religação Normal", Me, False, retorno_os, "uc")
            End If

            ' Each processed row is removed from the list, so it cannot be submitted again in a
            ' later run.
            item.Remove()
        Next
    End Sub


End Class
