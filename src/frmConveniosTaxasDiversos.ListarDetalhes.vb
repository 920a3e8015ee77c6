' Loads and shows the agreements, fees, miscellaneous charges and refunds tied to one consumer
' unit, and fills in default values for codes the user picks. On load the date pickers get
' current-month defaults from the server date. The integracao_fatwin flag then chooses either the
' FatWin loaders or the local CarregaConvenios and ListarDetalhes pair. Each GetInfo method looks
' up one code's default value and whether the user may change it, then fills the matching value
' box. The combo-box handlers call these methods and move focus to the box. Closing the form can
' write a record back for the owning screen.
Imports ADODB
Imports Modulos

Partial Public Class frmConveniosTaxasDiversos
    Inherits System.Windows.Forms.Form

    Private Sub cmbDiversos_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDiversos.SelectedIndexChanged
        ' SelectedIndex is -1 when nothing is selected, so lookups run only for a real selection.
        If cmbDiversos.Items.Count > 0 And cmbDiversos.SelectedIndex > -1 Then
            ' The first ten characters of the item text are read as the numeric code, so items
            ' must begin with the full code; for example "9080000001 - text" yields 9080000001.
            ' CLng throws if those characters are not numeric.
            GetInfoDiverso(CLng(Strings.Left(cmbDiversos.SelectedItem.ToString, 10)))
            ' Focus moves only when GetInfoDiverso has just left the value editable; a fixed value
            ' is shown but not focused.
            If txtValorDiverso.Enabled Then
                txtValorDiverso.Select()
                txtValorDiverso.SelectAll()
            End If
        End If
    End Sub

    Private Sub cmbTaxas_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTaxas.SelectedIndexChanged
        If cmbTaxas.Items.Count > 0 And cmbTaxas.SelectedIndex > -1 Then
            ' Works like the miscellaneous handler: the item's first ten characters are taken as
            ' the fee code, then focus goes to the fee value only if it is editable.
            GetInfoTaxa(CLng(Strings.Left(cmbTaxas.SelectedItem, 10)))
            If txtValorTaxa.Enabled Then
                txtValorTaxa.Select()
                txtValorTaxa.SelectAll()
            End If
        End If
    End Sub

    Private Sub frmConveniosTaxasDiversos_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' A closing entry is recorded with flag "F" for the current protocolo only when the owner
        ' is frmAtendimentoComercial; other owners get no record.
        If Me.Owner.Name = "frmAtendimentoComercial" Then
            Call classPrincipal.InserirRegistro(protocolo, codigoClassificacaoComercial, "F", 0, 0, "", 0, "", 0, "", "")
        End If
        ' The owner is brought forward before the form is disposed, so the calling screen regains
        ' view; after Dispose this instance cannot be shown again.
        Me.Owner.BringToFront()
        Me.Dispose()
    End Sub

    Private Sub frmConveniosTaxasDiversos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Only Escape without Ctrl is acted on. It goes through btFechar, so closing by key
        ' follows the same path as clicking the button.
        Select Case e.Control
            Case True
                Select Case e.KeyCode
                End Select
            Case Else
                Select Case e.KeyCode
                    Case Keys.Escape
                        ' SuppressKeyPress stops the Escape key from also reaching the focused
                        ' control.
                        e.SuppressKeyPress = True
                        Call btFechar.PerformClick()
                End Select
        End Select
    End Sub

    Private Sub frmConveniosTaxasDiversos_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The date comes from the MySQL server, so defaults follow the server's clock and not the
        ' workstation's.
        Dim vDataAtual As Date = classPrincipal.GetDataHoraMySQL()

        With dtpInicioConvenio
            ' DateSerial with day 1 gives the first day of the current month; a server date of the
            ' 17th gives the 1st of that month.
            .Value = DateSerial(vDataAtual.Year, vDataAtual.Month, 1)
        End With

        With dtpTerminoConvenio
            ' Agreements default to a fixed, distant end date rather than a month-based one.
            .Value = DateSerial(2050, 12, 31)
        End With

        With dtpInicioDevolucao
            .Value = DateSerial(vDataAtual.Year, vDataAtual.Month, 1)
        End With

        With dtpTerminoDevolucao
            ' Adding a month to the first day and subtracting one day gives that month's last day;
            ' for example, February 1 becomes March 1, then February 28 or 29. This depends on the
            ' start picker being set first.
            .Value = dtpInicioDevolucao.Value.AddMonths(1).AddDays(-1)
        End With

        With dtpInicioDiverso
            .Value = DateSerial(vDataAtual.Year, vDataAtual.Month, 1)
        End With

        With dtpTerminoDiverso
            .Value = dtpInicioDiverso.Value.AddMonths(1).AddDays(-1)
        End With

        With dtpInicioTaxa
            .Value = DateSerial(vDataAtual.Year, vDataAtual.Month, 1)
        End With

        With dtpTerminoTaxa
            .Value = dtpInicioTaxa.Value.AddMonths(1).AddDays(-1)
        End With

        ' "S" selects the FatWin path, which loads agreements and lists agreements and fees
        ' separately. Any other value uses the local codigo table and one ListarDetalhes pass over
        ' all four lists.
        If integracao_fatwin = "S" Then
            CarregaConveniosFatWin()
            ListarDetalhesFatWinConvenios()
            ListarDetalhesFatWinTaxas()
        Else
            CarregaConvenios()
            ListarDetalhes()
        End If
    End Sub

    Private Sub GetInfoConvenio(ByVal pIdConvenio As Long)
        Dim vSQL As String = ""
        Dim vRs As New ADODB.Recordset

        ' FatWin stores the value as text with a decimal comma. REPLACE turns "12,50" into "12.50"
        ' before the CAST to DECIMAL(13,2), and COALESCE turns a null into 0. alterar_valor is
        ' computed as 1 when that value is 0, so unpriced codes become editable. The code is
        ' matched as a quoted string against `num`.
        If integracao_fatwin = "S" Then
            vSQL = "SELECT COALESCE(CAST(REPLACE(`valor`, ',', '.') AS DECIMAL(13,2)), 0) AS `valorOriginal`, IF(COALESCE(CAST(REPLACE(`valor`, ',', '.') AS DECIMAL(13,2)), 0) = 0, 1, 0) AS `alterar_valor` "
            vSQL &= "FROM `" & classPrincipal.strBD_FatWin & "`.`codigos` "
            vSQL &= "WHERE `num` = '" & pIdConvenio & "' "
        Else
            ' In local mode a null value reads as 0, and editability comes from the stored
            ' alterar_valor column.
            vSQL = "SELECT IF(`valor` IS NULL, 0, `valor`) AS `valorOriginal`, `alterar_valor` "
            vSQL &= "FROM `codigo` "
            vSQL &= "WHERE `id` = " & pIdConvenio & " "
        End If

        ' If the query fails or finds no row, the box shows 0,00 and is enabled, so the user can
        ' still type a value.
        If classMySQL.Consultar(vSQL, vRs, True, True) Then
            With vRs
                If .RecordCount > 0 Then
                    txtValorConvenio.Text = Format(.Fields("valorOriginal").Value, "Standard")
                    ' The numeric 0/1 field is converted to Boolean: any nonzero value enables the
                    ' box.
                    txtValorConvenio.Enabled = .Fields("alterar_valor").Value
                Else
                    txtValorConvenio.Text = "0,00"
                    txtValorConvenio.Enabled = True
                End If
            End With
        Else
            txtValorConvenio.Text = "0,00"
            txtValorConvenio.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Follows the same query and fallback rules as GetInfoConvenio, but returns the value under
    ''' the alias `valor` and fills the refund value box.
    ''' </summary>
    Private Sub GetInfoDevolucao(ByVal pIdDevolucao As Long)
        Dim vSQL As String = ""
        Dim vRs As New ADODB.Recordset

        If integracao_fatwin = "S" Then
            vSQL = "SELECT COALESCE(CAST(REPLACE(`valor`, ',', '.') AS DECIMAL(13,2)), 0) AS `valor`, IF(COALESCE(CAST(REPLACE(`valor`, ',', '.') AS DECIMAL(13,2)), 0) = 0, 1, 0) AS `alterar_valor` "
            vSQL &= "FROM `" & classPrincipal.strBD_FatWin & "`.`codigos` "
            vSQL &= "WHERE `num` = '" & pIdDevolucao & "' "
        Else
            vSQL = "SELECT IF(`valor` IS NULL, 0, `valor`) AS `valor`, `alterar_valor` "
            vSQL &= "FROM `codigo` "
            vSQL &= "WHERE `id` = " & pIdDevolucao & " "
        End If

        If classMySQL.Consultar(vSQL, vRs, True, True) Then
            With vRs
                If .RecordCount > 0 Then
                    txtValorDevolucao.Text = Format(.Fields("valor").Value, "Standard")
                    txtValorDevolucao.Enabled = .Fields("alterar_valor").Value
                Else
                    txtValorDevolucao.Text = "0,00"
                    txtValorDevolucao.Enabled = True
                End If
            End With
        Else
            txtValorDevolucao.Text = "0,00"
            txtValorDevolucao.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Same lookup for miscellaneous codes; the result drives both the text and the editability of
    ''' txtValorDiverso, which cmbDiversos_SelectedIndexChanged relies on for focus.
    ''' </summary>
    Private Sub GetInfoDiverso(ByVal pIdDiverso As Long)
        Dim vSQL As String = ""
        Dim vRs As New ADODB.Recordset

        If integracao_fatwin = "S" Then
            vSQL = "SELECT COALESCE(CAST(REPLACE(`valor`, ',', '.') AS DECIMAL(13,2)), 0) AS `valor`, IF(COALESCE(CAST(REPLACE(`valor`, ',', '.') AS DECIMAL(13,2)), 0) = 0, 1, 0) AS `alterar_valor` "
            vSQL &= "FROM `" & classPrincipal.strBD_FatWin & "`.`codigos` "
            vSQL &= "WHERE `num` = '" & pIdDiverso & "' "
        Else
            vSQL = "SELECT IF(`valor` IS NULL, 0, `valor`) AS `valor`, `alterar_valor` "
            vSQL &= "FROM `codigo` "
            vSQL &= "WHERE `id` = " & pIdDiverso & " "
        End If

        If classMySQL.Consultar(vSQL, vRs, True, True) Then
            With vRs
                If .RecordCount > 0 Then
                    txtValorDiverso.Text = Format(.Fields("valor").Value, "Standard")
                    txtValorDiverso.Enabled = .Fields("alterar_valor").Value
                Else
                    txtValorDiverso.Text = "0,00"
                    txtValorDiverso.Enabled = True
                End If
            End With
        Else
            txtValorDiverso.Text = "0,00"
            txtValorDiverso.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Same lookup for fee codes, filling txtValorTaxa for cmbTaxas_SelectedIndexChanged.
    ''' </summary>
    Private Sub GetInfoTaxa(ByVal pIdTaxa As Long)
        Dim vSQL As String = ""
        Dim vRs As New ADODB.Recordset

        If integracao_fatwin = "S" Then
            vSQL = "SELECT COALESCE(CAST(REPLACE(`valor`, ',', '.') AS DECIMAL(13,2)), 0) AS `valor`, IF(COALESCE(CAST(REPLACE(`valor`, ',', '.') AS DECIMAL(13,2)), 0) = 0, 1, 0) AS `alterar_valor` "
            vSQL &= "FROM `" & classPrincipal.strBD_FatWin & "`.`codigos` "
            vSQL &= "WHERE `num` = '" & pIdTaxa & "' "
        Else
            vSQL = "SELECT IF(`valor` IS NULL, 0, `valor`) AS `valor`, `alterar_valor` "
            vSQL &= "FROM `codigo` "
            vSQL &= "WHERE `id` = " & pIdTaxa & " "
        End If

        If classMySQL.Consultar(vSQL, vRs, True, True) Then
            With vRs
                If .RecordCount > 0 Then
                    txtValorTaxa.Text = Format(.Fields("valor").Value, "Standard")
                    txtValorTaxa.Enabled = .Fields("alterar_valor").Value
                Else
                    txtValorTaxa.Text = "0,00"
                    txtValorTaxa.Enabled = True
                End If
            End With
        Else
            txtValorTaxa.Text = "0,00"
            txtValorTaxa.Enabled = True
        End If
    End Sub

    Private Sub ListarDetalhes()
        Dim vSQL As String = ""
        Dim vRs As New ADODB.Recordset

        Dim ValorTotalConvenios As Double = 0
        Dim ValorTotalTaxas As Double = 0
        Dim ValorTotalDiverso As Double = 0
        Dim ValorTotalDevolucoes As Double = 0

        ' The lists and totals are cleared first, so a repeated call replaces the earlier rows
        ' instead of adding to them.
        lvConvenios.Items.Clear()
        lvTaxas.Items.Clear()
        lvDiversos.Items.Clear()
        lvDevolucoes.Items.Clear()

        txtValorTotalConvenios.Clear()
        txtValorTotalTaxas.Clear()
        txtValorTotalDiverso.Clear()
        txtValorTotalDevolucoes.Clear()

        Dim vIdUc As Long = 0
        ' If the unit id text is not a number, TryParse leaves 0 and the query runs with id_uc =
        ' 0.
        Long.TryParse(txtIdUc.Text, vIdUc)

        vSQL = "SELECT * "
        vSQL &= "FROM `convenios_taxas_diversos` "
        vSQL &= "WHERE `id_uc` = " & vIdUc & " "
        ' Rows come back sorted by code, so each list shows its entries in code order.
        vSQL &= "ORDER BY `id_codigo` "

        If classMySQL.Consultar(vSQL, vRs, True, True) Then
            With vRs
                While Not .EOF
                    ' The code range picks the list: 903… agreements, 904… fees, 908…
                    ' miscellaneous, 907… refunds. For example, 9070000015 goes to refunds. A code
                    ' outside all four ranges is neither shown nor totaled.
                    Select Case .Fields("id_codigo").Value
                            'CONVENIOS
                        Case 9030000001 To 9030999999
                            ' The row id is the first column, followed by code, description,
                            ' formatted value, start date, end date and reference. The list view's
                            ' columns must follow this order.
                            lvConvenios.Items.Add(.Fields("id").Value.ToString)
                            lvConvenios.Items(lvConvenios.Items.Count - 1).SubItems.Add(.Fields("id_codigo").Value.ToString)
                            lvConvenios.Items(lvConvenios.Items.Count - 1).SubItems.Add(.Fields("descricao").Value.ToString)
                            lvConvenios.Items(lvConvenios.Items.Count - 1).SubItems.Add(Format(.Fields("valor").Value, "Standard"))
                            lvConvenios.Items(lvConvenios.Items.Count - 1).SubItems.Add(.Fields("data_inicio").Value)
                            lvConvenios.Items(lvConvenios.Items.Count - 1).SubItems.Add(.Fields("data_termino").Value)
                            lvConvenios.Items(lvConvenios.Items.Count - 1).SubItems.Add(.Fields("referencia").Value.ToString)
                            ' The total adds the raw field value, not the formatted text, so
                            ' rounding in the display does not affect the sum.
                            ValorTotalConvenios += .Fields("valor").Value
                            'TAXAS
                        Case 9040000001 To 9040999999
                            lvTaxas.Items.Add(.Fields("id").Value.ToString)
                            lvTaxas.Items(lvTaxas.Items.Count - 1).SubItems.Add(.Fields("id_codigo").Value.ToString)
                            lvTaxas.Items(lvTaxas.Items.Count - 1).SubItems.Add(.Fields("descricao").Value.ToString)
                            lvTaxas.Items(lvTaxas.Items.Count - 1).SubItems.Add(Format(.Fields("valor").Value, "Standard"))
                            lvTaxas.Items(lvTaxas.Items.Count - 1).SubItems.Add(.Fields("data_inicio").Value)
                            lvTaxas.Items(lvTaxas.Items.Count - 1).SubItems.Add(.Fields("data_termino").Value)
                            lvTaxas.Items(lvTaxas.Items.Count - 1).SubItems.Add(.Fields("referencia").Value.ToString)
                            ValorTotalTaxas += .Fields("valor").Value
                            'DIVERSOS
                        Case 9080000001 To 9080999999
                            lvDiversos.Items.Add(.Fields("id").Value.ToString)
                            lvDiversos.Items(lvDiversos.Items.Count - 1).SubItems.Add(.Fields("id_codigo").Value.ToString)
                            lvDiversos.Items(lvDiversos.Items.Count - 1).SubItems.Add(.Fields("descricao").Value.ToString)
                            lvDiversos.Items(lvDiversos.Items.Count - 1).SubItems.Add(Format(.Fields("valor").Value, "Standard"))
                            lvDiversos.Items(lvDiversos.Items.Count - 1).SubItems.Add(.Fields("data_inicio").Value)
                            lvDiversos.Items(lvDiversos.Items.Count - 1).SubItems.Add(.Fields("data_termino").Value)
                            lvDiversos.Items(lvDiversos.Items.Count - 1).SubItems.Add(.Fields("referencia").Value.ToString)
                            ValorTotalDiverso += .Fields("valor").Value
                            'DEVOLUÇOES
                        Case 9070000001 To 9070999999
                            lvDevolucoes.Items.Add(.Fields("id").Value.ToString)
                            lvDevolucoes.Items(lvDevolucoes.Items.Count - 1).SubItems.Add(.Fields("id_codigo").Value.ToString)
                            lvDevolucoes.Items(lvDevolucoes.Items.Count - 1).SubItems.Add(.Fields("descricao").Value.ToString)
                            lvDevolucoes.Items(lvDevolucoes.Items.Count - 1).SubItems.Add(Format(.Fields("valor").Value, "Standard"))
                            lvDevolucoes.Items(lvDevolucoes.Items.Count - 1).SubItems.Add(.Fields("data_inicio").Value)
                            lvDevolucoes.Items(lvDevolucoes.Items.Count - 1).SubItems.Add(.Fields("data_termino").Value)
                            lvDevolucoes.Items(lvDevolucoes.Items.Count - 1).SubItems.Add(.Fields("referencia").Value.ToString)
                            ValorTotalDevolucoes += .Fields("valor").Value
                    End Select
                    ' MoveNext runs for every row, including skipped ones, so the loop always
                    ' advances to EOF.
                    .MoveNext()
                End While
            End With
            ' Totals are written only after a successful query; if it fails, the boxes stay empty
            ' from the earlier Clear calls.
            txtValorTotalConvenios.Text = Format(ValorTotalConvenios, "Standard")
            txtValorTotalTaxas.Text = Format(ValorTotalTaxas, "Standard")
            txtValorTotalDiverso.Text = Format(ValorTotalDiverso, "Standard")
            txtValorTotalDevolucoes.Text = Format(ValorTotalDevolucoes, "Standard")
        End If
    End Sub
End Class
