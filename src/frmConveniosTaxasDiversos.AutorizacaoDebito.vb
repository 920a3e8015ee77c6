' Refreshes the detail lists and reloads the current tab's combo box whenever the user switches
' tabs. The integracao_fatwin flag picks between the FatWin loaders and the local ones. Printing a
' debit authorisation takes one agreement row, joins it with the customer fields on the form,
' writes it into a session temporary MySQL table, and passes the read-back recordset to a Crystal
' report. Selecting an agreement row copies its columns into the edit controls. The list view
' columns are shared by both paths: 0 id, 1 code, 2 description, 3 value, 4 start, 5 end, 6
' reference.
Imports System
Imports CrystalDecisions
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.Shared
Imports Modulos

Partial Public Class frmConveniosTaxasDiversos
    Inherits System.Windows.Forms.Form

    Private Sub tabPrincipal_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabPrincipal.SelectedIndexChanged

        ' Only the exact value "S" uses the FatWin loaders; any other value, empty included, falls
        ' to the local ones.
        If integracao_fatwin = "S" Then
            ListarDetalhesFatWinConvenios()
            ListarDetalhesFatWinTaxas()
        Else
            ListarDetalhes()
        End If

        Select Case tabPrincipal.SelectedIndex
            ' VB converts True to -1, so the extra case value is -1 when the combo is empty and 0
            ' otherwise. It can only add a match for a SelectedIndex of -1, because 0 is already
            ' taken by this first case.
            Case 0, CInt(cmbConvenios.Items.Count = 0)
                btImprimir.Enabled = True
                If integracao_fatwin = "S" Then
                    CarregaConveniosFatWin()
                Else
                    CarregaConvenios()
                End If

            Case 1, CInt(cmbTaxas.Items.Count = 0)
                ' Only the agreements tab can print, which matches the single case handled in
                ' btImprimir_Click.
                btImprimir.Enabled = False
                If integracao_fatwin = "S" Then
                    CarregaTaxasFatWin()
                Else
                    CarregaTaxas()
                End If

            Case 2, CInt(cmbDiversos.Items.Count = 0)
                btImprimir.Enabled = False
                If integracao_fatwin = "S" Then
                    CarregaDiversosFatWin()
                Else
                    CarregaDiversos()
                End If
            Case 3, CInt(cmbDevolucoes.Items.Count = 0)
                btImprimir.Enabled = False
                If integracao_fatwin = "S" Then
                    CarregaDevolucoesFatWin()
                Else
                    CarregaDevolucoes()
                End If
        End Select

        ' Re-enabled on every tab change, undoing the lock that lvConvenios_SelectedIndexChanged
        ' applies to removed rows.
        menuConvenios.Enabled = True

    End Sub

    ''' <summary>
    ''' Backslashes are doubled so a trailing backslash cannot escape the closing quote in MySQL,
    ''' and apostrophes are doubled, e.g. O'Neil becomes O''Neil.
    ''' </summary>
    Private Function EscaparSql(ByVal valor As String) As String
        Return Replace(Replace(valor, "\", "\\"), "'", "''")
    End Function

    ''' <summary>
    ''' pSelectedIndex must be a valid row of pListView, and that list must follow the agreement
    ''' column layout. The temporary table lives only on the current connection.
    ''' </summary>
    Private Sub ImprimirAutorizacaoDebito(ByVal pListView As ListView, ByVal pSelectedIndex As Integer)

        Dim op As String = ""
        Dim rs As ADODB.Recordset
        Dim sql As String
        Dim pInicioReferencia As Date
        Dim pFimReferencia As Date

        rs = New ADODB.Recordset
        sql = ""

        Dim pRefClienteId As Integer
        Dim pRefCodigo As String
        Dim pRefDescricao As String
        Dim pRefReferencia As String
        Dim pRefValor As Double
        Dim pRefTarifaExtra As Integer

        pRefClienteId = 0
        pRefCodigo = ""
        pRefDescricao = ""
        pRefValor = 0
        pRefTarifaExtra = 0

        'deletar a tabela temporária 'temp_convenios' se a mesma já existir
        classMySQL.Executar("DROP TEMPORARY TABLE IF EXISTS `temp_convenios` ", True, True, 0)

        ' Because the table was just dropped, it starts empty, and the SELECT below returns only
        ' the single row inserted here.
        sql = "CREATE TEMPORARY TABLE IF NOT EXISTS `temp_convenios` ( " _
            & "`zlc` varchar(255) NULL DEFAULT NULL, " _
            & "`nome` varchar(255) NULL DEFAULT NULL, " _
            & "`endereco` varchar(255) NULL DEFAULT NULL, " _
            & "`numero` varchar(30) NULL DEFAULT NULL, " _
            & "`bairro` varchar(255) NULL DEFAULT NULL, " _
            & "`complemento` varchar(255) NULL DEFAULT NULL, " _
            & "`cidade` varchar(255) NULL DEFAULT NULL, " _
            & "`uf` varchar(10) NULL DEFAULT NULL, " _
            & "`cep` varchar(255) NULL DEFAULT NULL, " _
            & "`cpf_cnpj` varchar(255) NULL DEFAULT NULL, " _
            & "`rg` varchar(255) NULL DEFAULT NULL, " _
            & "`valor` double NULL DEFAULT NULL, " _
            & "`dt_inicio` DATE NULL DEFAULT NULL, " _
            & "`dt_fim` DATE NULL DEFAULT NULL, " _
            & "`referencia` varchar(255) NULL DEFAULT NULL, " _
            & "`situacao` varchar(255) NULL DEFAULT NULL, " _
            & "`codigo` varchar(255) NULL DEFAULT NULL, " _
            & "`descricao` varchar(255) NULL DEFAULT NULL); "

        classMySQL.Executar(sql, True, True, 0)

        pRefCodigo = pListView.Items(pSelectedIndex).SubItems(1).Text
        ' Removes the "(Cancelado)" and "(Removido)" markers that the list adds to descriptions,
        ' so the report shows the plain name.
        pRefDescricao = Replace(Replace(pListView.Items(pSelectedIndex).SubItems(2).Text, "(Cancelado)", ""), "(Removido)", "").Trim
        ' These implicit String-to-Double and String-to-Date conversions use the current culture
        ' and throw InvalidCastException on text that does not parse.
        pRefValor = pListView.Items(pSelectedIndex).SubItems(3).Text
        pInicioReferencia = pListView.Items(pSelectedIndex).SubItems(4).Text
        pFimReferencia = pListView.Items(pSelectedIndex).SubItems(5).Text
        pRefReferencia = pListView.Items(pSelectedIndex).SubItems(6).Text

        sql = "INSERT INTO temp_convenios SET "
        sql &= "zlc         = '" & EscaparSql(txtZlc.Text) & "', "
        sql &= "nome        = '" & EscaparSql(txtNomeRazaoSocial.Text) & "', "
        sql &= "endereco    = '" & EscaparSql(txtEndereco.Text) & "', "
        sql &= "numero      = '" & EscaparSql(txtNumero.Text) & "', "
        sql &= "bairro      = '" & EscaparSql(txtBairro.Text) & "', "
        sql &= "complemento = '" & EscaparSql(txtComplemento.Text) & "', "
        sql &= "cidade      = '" & EscaparSql(txtMunicipio.Text) & "', "
        sql &= "uf          = '" & EscaparSql(txtUf.Text) & "', "
        sql &= "cep         = '" & EscaparSql(txtCep.Text) & "', "
        sql &= "cpf_cnpj    = '" & EscaparSql(txtCpfCnpj.Text) & "',"
        sql &= "rg          = '" & EscaparSql(txtRg.Text) & "', "
        ' The Double is turned back into text with the current culture, so a comma decimal such as
        ' 12,5 is rewritten as 12.5 for MySQL.
        sql &= "valor       = '" & Replace(pRefValor, ",", ".") & "', "
        ' yyyy-MM-dd is the literal format MySQL accepts for DATE columns, whatever the culture.
        sql &= "dt_inicio   = '" & Format(pInicioReferencia, "yyyy-MM-dd") & "', "
        sql &= "dt_fim      = '" & Format(pFimReferencia, "yyyy-MM-dd") & "', "
        sql &= "referencia  = '" & EscaparSql(pRefReferencia) & "', "

        ' The OrangeRed back colour is the only marker of a removed agreement, stored here as
        ' situacao Removido; any other colour means Novo.
        If pListView.Items(pSelectedIndex).BackColor = Color.OrangeRed Then
            sql &= "situacao    = 'Removido', "
        Else
            sql &= "situacao    = 'Novo', "
        End If

        sql &= "codigo      = '" & EscaparSql(pRefCodigo) & "', "
        sql &= "descricao   = '" & EscaparSql(pRefDescricao) & "' "

        classMySQL.Executar(sql, True, True, 0)

        sql = "SELECT * "
        sql &= "FROM `temp_convenios` "

        ' The report is printed and the recordset closed only when the query reports success.
        If classMySQL.Consultar(sql, rs, True, True) Then

            ' The OrangeRed back colour marks a removed agreement, printed as a cancellation request.
            Relatorio.UI.modImpressao.ImprimirAutorizacaoDebito(rs, "AutorizacaoDebito.rpt", IIf(pListView.Items(pSelectedIndex).BackColor = Color.OrangeRed, "PEDIDO DE CANCELAMENTO DE DÉBITO", "PEDIDO DE AUTORIZAÇÃO DE DÉBITO"), Me, False)

            rs.Close()

        End If

    End Sub

    Private Sub btImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btImprimir.Click

        Select Case tabPrincipal.SelectedTab.Name

            Case "tabConvenios"
                ' With several rows selected, only the first one is printed.
                If lvConvenios.SelectedItems.Count > 0 Then
                    ImprimirAutorizacaoDebito(lvConvenios, lvConvenios.SelectedItems(0).Index)
                End If
        End Select

    End Sub

    Private Sub lvConvenios_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles lvConvenios.SelectedIndexChanged, lvConvenios.Click

        ' The server date is read on every call, so the default start date follows the database
        ' clock, not the PC clock.
        Dim data_servidor As Date = classPrincipal.GetDataHoraMySQL

        If lvConvenios.SelectedItems.Count = 1 Then
            txtCodigoConvenio.Text = lvConvenios.SelectedItems(0).SubItems(0).Text
            ' Matches by prefix "code - ", so combo items must start with the code followed by " -
            ' "; with no match, FindString returns -1 and the selection is cleared.
            cmbConvenios.SelectedIndex = cmbConvenios.FindString(lvConvenios.SelectedItems(0).SubItems(1).Text & " - ")
            txtValorConvenio.Text = lvConvenios.SelectedItems(0).SubItems(3).Text
            ' Convert.ToDateTime parses with the current culture, the same one that produced the
            ' list text.
            dtpInicioConvenio.Value = Convert.ToDateTime(lvConvenios.SelectedItems(0).SubItems(4).Text)
            dtpTerminoConvenio.Value = Convert.ToDateTime(lvConvenios.SelectedItems(0).SubItems(5).Text)
            txtReferenciaConvenio.Text = lvConvenios.SelectedItems(0).SubItems(6).Text
            ' Removed agreements lock the menu so they cannot be acted on again.
            If lvConvenios.SelectedItems(0).BackColor = Color.OrangeRed Then
                menuConvenios.Enabled = False
            Else
                menuConvenios.Enabled = True
            End If
        Else
            txtCodigoConvenio.Clear()
            cmbConvenios.SelectedIndex = -1
            ' The value default uses a comma decimal separator. The start date defaults to the
            ' first day of the server's current month, e.g. any day in March gives 1 March, and
            ' the end date to a far-off fixed date.
            txtValorConvenio.Text = "0,00"
            dtpInicioConvenio.Value = DateSerial(data_servidor.Year, data_servidor.Month, 1)
            dtpTerminoConvenio.Value = DateSerial(2050, 12, 31)
            txtReferenciaConvenio.Clear()
            menuConvenios.Enabled = True
        End If

    End Sub

End Class
