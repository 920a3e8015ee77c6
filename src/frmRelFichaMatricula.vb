' Windows form that picks a consumer or a claimant by code and prints that person's membership
' form. A code typed into txtCodigo and confirmed with Enter, or chosen in the search dialog, goes
' to LocalizarConsumidorReclamante, which reads the name from the table chosen by the radio
' buttons. The radio selection is state shared by lookup and printing: it picks the table queried
' and the claimant flag passed to ImprimirFichaMatricula. Printing then repeats once for each
' configured copy.
Imports System.Windows.Forms
Imports Modulos.classPrincipal
Imports Modulos.classMySQL
Imports Relatorio.UI.modImpressao

Public Class frmRelFichaMatricula

    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub btImprimir_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btImprimir.Click
        ' Copy count and proposal flag come from the cooperativa.fichamatricula settings on every
        ' click, so config changes apply without reopening the form.
        Dim viaImpressao As Integer = GetConfig("cooperativa.fichamatricula.quantidadevias", 1, "", "")
        Dim imprimirProposta As Boolean = GetConfig("cooperativa.fichamatricula.proposta", False, "", "")
        If txtCodigo.Text = "" Then
            MsgBox("Por favor, selecione um consumidor ou reclamante antes de imprimir a ficha!", MsgBoxStyle.Exclamation)
            txtCodigo.Select()
            txtCodigo.SelectAll()
        Else
            Dim wndAguarde As New Apoio.UI.frmAguarde("Aguarde! Imprimindo ficha de matrícula...")
            wndAguarde.Show(Me)
            ' Counts down and passes the current count to each print call: with 3 copies, calls
            ' receive 3, 2, then 1; a count of 0 or less prints nothing.
            While viaImpressao >= 1
                ImprimirFichaMatricula(Me, CInt(txtCodigo.Text), rbReclamante.Checked, viaImpressao, False, imprimirProposta)
                viaImpressao -= 1
            End While
            wndAguarde.Close()
        End If
    End Sub

    Private Sub btLimpar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btLimpar.Click
        LimparForm(GroupBox1)
        txtCodigo.Select()
    End Sub

    ''' <summary>
    ''' The search dialog is given this method's name and calls back LocalizarConsumidorReclamante
    ''' with the chosen id; the table name matches the current radio choice.
    ''' </summary>
    Private Sub btPesquisar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesquisar.Click
        If rbConsumidor.Checked Then
            Cadastro.UI.PesquisarConsumidor(Me, "LocalizarConsumidorReclamante", "`consumidor`", "", True)
        Else
            Cadastro.UI.PesquisarConsumidor(Me, "LocalizarConsumidorReclamante", "`reclamante`", "", True)
        End If
    End Sub

    Private Sub frmRelFichaMatricula_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Returns the owning window to the front before this form is released.
        Me.Owner.BringToFront()
        Me.Dispose()
    End Sub

    Private Sub frmRelFichaMatricula_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    ''' <summary>
    ''' Fills code and name only when a row exists; an unknown id leaves both boxes as they were.
    ''' The code is shown zero-padded, e.g. 42 becomes "00042".
    ''' </summary>
    Sub LocalizarConsumidorReclamante(ByVal pId As Integer, ByVal pNada As Boolean)
        Dim strSQL As String = ""
        Dim rstTemp As New ADODB.Recordset
        strSQL = "SELECT `nome` "
        If rbConsumidor.Checked Then
            strSQL &= "FROM `consumidor` "
        Else
            strSQL &= "FROM `reclamante` "
        End If
        strSQL &= "WHERE `id` = " & pId & " "
        If Consultar(strSQL, rstTemp, True, True) Then
            If rstTemp.RecordCount > 0 Then
                txtCodigo.Text = Format(pId, "00000")
                txtNome.Text = rstTemp.Fields("nome").Value.ToString
            End If
            rstTemp.Close()
        End If
        txtCodigo.Select()
        txtCodigo.SelectAll()
    End Sub

    ''' <summary>
    ''' Switching between consumer and claimant clears the group, since an entered code belongs to
    ''' the other table.
    ''' </summary>
    Private Sub rbConsumidor_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbConsumidor.CheckedChanged
        LimparForm(GroupBox1)
    End Sub

    Private Sub rbReclamante_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbReclamante.CheckedChanged
        LimparForm(GroupBox1)
    End Sub

    Private Sub txtCodigo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo.GotFocus
        sender.SelectAll()
    End Sub

    Private Sub txtCodigo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigo.KeyDown
        ' Suppressing the key keeps Enter from reaching the text box; an empty code clears the
        ' name instead of querying.
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            If txtCodigo.Text = "" Then
                txtNome.Clear()
            Else
                LocalizarConsumidorReclamante(CInt(txtCodigo.Text), True)
            End If
        End If
        ' F3 opens the same search as the button.
        If e.KeyCode = Keys.F3 Then
            e.SuppressKeyPress = True
            btPesquisar.PerformClick()
        End If
    End Sub

    Private Sub txtCodigo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo.KeyPress
        SomenteInteger(e.KeyChar, sender, False)
    End Sub

    Private Sub txtCodigo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo.LostFocus
        ' Leaving an empty code clears the name so no stale name stays beside a blank code.
        If sender.Text = "" Then
            txtNome.Clear()
        End If
    End Sub


End Class
