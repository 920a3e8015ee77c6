' Handles the form's donation, phase, account-number, debt-lookup, address and phone input events.
' The three donation radio buttons set the kit, standard and extension checkboxes together:
' acceptance checks and enables them, and either other choice clears and disables them. Phone
' fields hold bare digits while focused and formatted text otherwise, so their GotFocus and
' LostFocus handlers work as a pair. The debt button builds a query from the consumer registration
' and the current date and opens it in a separate result window.
Imports Modulos

Partial Public Class frmAtendimentoNovaLigacao
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each checkbox is cleared before it is disabled, so no checked item stays on a control the
    ''' user can no longer change.
    ''' </summary>
    Private Sub rbDoacaoNaoAceito_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbDoacaoNaoAceito.Click
        chkDoacaoKit.Checked = False
        chkDoacaoKit.Enabled = False

        chkDoacaoPadrao.Checked = False
        chkDoacaoPadrao.Enabled = False

        chkDoacaoRamal.Checked = False
        chkDoacaoRamal.Enabled = False
    End Sub

    ''' <summary>
    ''' Same reset as a declined donation, so the two handlers must be kept in step.
    ''' </summary>
    Private Sub rbDoacaoNaoAplica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbDoacaoNaoAplica.Click
        chkDoacaoKit.Checked = False
        chkDoacaoKit.Enabled = False

        chkDoacaoPadrao.Checked = False
        chkDoacaoPadrao.Enabled = False

        chkDoacaoRamal.Checked = False
        chkDoacaoRamal.Enabled = False
    End Sub

    ''' <summary>
    ''' Acceptance preselects all three items, and they stay enabled so the user can uncheck any of
    ''' them.
    ''' </summary>
    Private Sub rbDoacaoAceito_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbDoacaoAceito.Click
        chkDoacaoKit.Checked = True
        chkDoacaoKit.Enabled = True

        chkDoacaoPadrao.Checked = True
        chkDoacaoPadrao.Enabled = True

        chkDoacaoRamal.Checked = True
        chkDoacaoRamal.Enabled = True
    End Sub


    Private Sub btRefreshNacionalidade_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btRefreshNacionalidade.Click
        classPrincipal.CarregaComboNacionalidade(cmbNacionalidade, True)
    End Sub

    Private Sub cbFase_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbFase.SelectedIndexChanged
        ' Clearing first stops codes from an earlier phase choice from piling up. Indices 0 and 1
        ' each add three codes and leave nothing selected; index 2 adds only ABCN and selects it
        ' because it is the only choice; any other index, including -1, leaves the list empty.
        cbFaseLigacao.Items.Clear()

        Select Case cbFase.SelectedIndex
            Case 0
                cbFaseLigacao.Items.Add("AN")
                cbFaseLigacao.Items.Add("BN")
                cbFaseLigacao.Items.Add("CN")
            Case 1
                cbFaseLigacao.Items.Add("ABN")
                cbFaseLigacao.Items.Add("ACN")
                cbFaseLigacao.Items.Add("BCN")
            Case 2
                cbFaseLigacao.Items.Add("ABCN")
                cbFaseLigacao.SelectedIndex = 0
        End Select
    End Sub
    Private Sub txtZona_txtLivro_txtConta_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtZona.LostFocus, txtLivro.LostFocus, txtConta.LostFocus
        ' An empty field stays empty instead of becoming all zeros. sender is late-bound, so each
        ' handled control must expose Text and Name.
        If sender.Text = "" Then Exit Sub

        Dim intWidth As Integer = 0
        ' The width is chosen by control name. For example, a zone of "7" becomes "007", and a
        ' value already at or beyond the width is unchanged because PadLeft never truncates.
        Select Case sender.Name
            Case txtZona.Name : intWidth = 3
            Case txtLivro.Name : intWidth = 2
            Case txtConta.Name : intWidth = 6
        End Select

        sender.Text = sender.Text.PadLeft(intWidth, "0")
    End Sub

    Private Sub btPesquisarDivida_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesquisarDivida.Click
        Dim strSQL As String = ""

        ' Selects this consumer's invoices that either have an empty status and were due before
        ' today, or have status R or J and a nonzero payment date. The backquoted aliases become
        ' the result column names.
        strSQL = "SELECT concat(`zona`,'.',`livro`,'.',`conta`) `Zona/Livro/Conta`,`numnf` `N.º NF`, `mesano` `Mês/Ano`, `valortot` `Valor Total (R$)` "
        strSQL += "FROM `" & classPrincipal.strBD_FatWin & "`.`nf` "
        strSQL += "WHERE `cons_id` = " & ConsReg_Fatwin & " "
        strSQL += "AND ((`flgst` = '' AND `datavenc` < '" & classPrincipal.BuscarDataAtual(2) & "') "
        strSQL += "OR (`flgst` IN ('R', 'J') AND `datapag` <> '0000-00-00')) "

        ' One title and one query are passed as parallel arrays, and the window opens modeless,
        ' owned by this form.
        Dim frOutPut As Apoio.UI.frmResultado = New Apoio.UI.frmResultado("Informações de Faturas", _
                                                                           New String() {"Relação de Faturas em Aberto"}, _
                                                                           New String() {strSQL}, _
                                                                           800, 600, FormWindowState.Normal)

        frOutPut.Show(Me)
    End Sub

    Private Sub btAddLogra_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAddLogra.Click
        ' A new window is created on every click, so several can be open at once.
        Dim frCadLogradouro As New Cadastro.UI.frmCadastroLogradouro
        frCadLogradouro.Show(Me)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim frCadLogradouro As New Cadastro.UI.frmCadastroLogradouro
        frCadLogradouro.Show(Me)
    End Sub

    Private Sub btLimparFormEndereco_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btLimparFormEndereco.Click
        ' Only the delivery address fields are cleared; txtNumeroEntrega keeps its value.
        txtCodigoEnderecoEntrega.Text = ""
        txtLogradouroEntrega.Text = ""
        txtCepEntrega.Text = ""
        txtBairroEntrega.Text = ""
        txtDistritoEntrega.Text = ""
        txtMunicipioEntrega.Text = ""
        txtUfEntrega.Text = ""
    End Sub

    Private Sub txtNumeroUc_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNumeroUc.KeyPress
        modPrincipal.SomenteInteger(e.KeyChar)
    End Sub

    Private Sub txtNumeroEntrega_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNumeroEntrega.KeyPress
        modPrincipal.SomenteInteger(e.KeyChar)
    End Sub

    Private Sub txtTelefone_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTelefoneConsumidor.GotFocus, _
                                                                                                 txtCelularConsumidor.GotFocus, _
                                                                                                 txtFaxConsumidor.GotFocus

        ' Stripping the formatting lets the user edit bare digits, and selecting everything means
        ' typing replaces the whole number.
        sender.Text = classPrincipal.GetNumericFromString(sender.Text)
        sender.SelectAll()
    End Sub

    Private Sub txtTelefone_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTelefoneConsumidor.KeyPress, _
                                                                                                                         txtCelularConsumidor.KeyPress, _
                                                                                                                         txtFaxConsumidor.KeyPress

        classPrincipal.SomenteInteger(e.KeyChar, sender, False)
    End Sub

    Private Sub txtTelefone_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTelefoneConsumidor.LostFocus, _
                                                                                                  txtCelularConsumidor.LostFocus, _
                                                                                                  txtFaxConsumidor.LostFocus

        ' Reformats the digits when focus leaves; the next GotFocus strips this formatting again.
        sender.Text = classPrincipal.FormatTelefone(sender.Text, "48")
    End Sub
End Class
