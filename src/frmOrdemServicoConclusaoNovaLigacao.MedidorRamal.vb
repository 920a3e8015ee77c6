' Fills the meter and service-line sections of the new-connection completion form from MySQL
' lookups, and proposes the next free account number inside a zone and book. Lookups start from
' Enter or F3 in the code boxes, from losing focus, or from search dialogs that are given this
' form and a Localizar method name. Each lookup joins the typed key into a SQL string and runs it
' through classMySQL.Consultar into an ADODB recordset. It then copies the fields into the
' controls. LocalizarMedidor can select the breaker and measurement-pattern combos only after
' CarregaDisjuntor and CarregaTipoPadraoMedicao have filled them with "NNN - descricao" items.
Imports System.io
Imports System.Data.OleDb
Imports Modulos.classPrincipal
Imports Modulos.classMySQL
Imports ADODB
Imports Medicao.UI
Imports Cadastro.UI
Imports Apoio.UI
Partial Public Class frmOrdemServicoConclusaoNovaLigacao
    Inherits System.Windows.Forms.Form

#Region "Medidor"

    ''' <summary>
    ''' Clears every control in GroupBox2 first, so values and phase checkboxes from an earlier
    ''' meter never carry over. The query only accepts meters with situacao 'V'. When no row
    ''' matches, the group stays empty and only the focus step at the end runs.
    ''' </summary>
    Public Sub LocalizarMedidor(ByVal pIdMedidor As Integer)
        Dim strSql As String = ""
        Dim rsDados As New ADODB.Recordset

        classPrincipal.LimparForm(Me.GroupBox2)

        strSql = "SELECT id, numero, modelo, fase_ligacao, numero_digitos, " & _
        "descricao_tipo_medidor AS tipo_medidor, id_transformador, descricao_tipo_fase AS tipo_fase, " & _
        "descricao_tipo_grandeza_medida AS grandeza_medida, id_tipo_padrao_medicao, " & _
        "descricao_fabricante AS fabricante, id_disjuntor, descricao_tensao AS tensao, " & _
        "descricao_corrente AS corrente, const_kwh, ultima_leitura_kwh "
        strSql &= "FROM `" & classPrincipal.strBD_Medicao & "`.`medidor` "
        strSql &= "WHERE `id` = " & pIdMedidor & " "
        strSql &= "AND `situacao` = 'V' "

        If classMySQL.Consultar(strSql, rsDados, True, True) Then
            If rsDados.RecordCount > 0 Then
                ' The code is shown padded to five digits, for example 42 becomes "00042".
                Me.txtCodigoMedidor.Text = pIdMedidor.ToString("00000")
                Me.txtNumeroMedidor.Text = rsDados.Fields("numero").Value.ToString()
                Me.txtModelo.Text = rsDados.Fields("modelo").Value.ToString()

                ' Each letter of fase_ligacao ticks its own checkbox. For example "ABN" checks A,
                ' B and N, while C stays unchecked from the earlier clear.
                For i As Integer = 1 To rsDados.Fields("fase_ligacao").Value.ToString().Length + 1
                    Dim Fase As String = Mid(rsDados.Fields("fase_ligacao").Value.ToString(), i, 1)

                    If Fase = "A" Then
                        Me.chkFaseA.Checked = True
                    ElseIf Fase = "B" Then
                        Me.chkFaseB.Checked = True
                    ElseIf Fase = "C" Then
                        Me.chkFaseC.Checked = True
                    ElseIf Fase = "N" Then
                        Me.chkFaseN.Checked = True
                    End If
                Next
                Me.txtTipoMedidor.Text = rsDados.Fields("tipo_medidor").Value.ToString()
                Me.txtCodigoTransformador.Text = rsDados.Fields("id_transformador").Value.ToString
                Me.txtTipoFase.Text = rsDados.Fields("tipo_fase").Value.ToString()
                Me.txtGrandezaMedida.Text = rsDados.Fields("grandeza_medida").Value.ToString()
                ' FindString matches the start of an item, so id 7 looks for "007 - ", the same
                ' prefix CarregaTipoPadraoMedicao writes. If nothing matches, FindString returns
                ' -1 and the combo is left with no selection.
                If Not IsDBNull(rsDados.Fields("id_tipo_padrao_medicao").Value) Then
                    Me.cmbTipoPadraoMedicao.SelectedIndex = Me.cmbTipoPadraoMedicao.FindString(Format(rsDados.Fields("id_tipo_padrao_medicao").Value, "000") & " - ")
                End If
                Me.txtFabricante.Text = rsDados.Fields("fabricante").Value.ToString()
                ' Uses the same prefix match as above, against the list that CarregaDisjuntor
                ' fills.
                If Not IsDBNull(rsDados.Fields("id_disjuntor").Value) Then
                    Me.cmbDisjuntor.SelectedIndex = Me.cmbDisjuntor.FindString(Format(rsDados.Fields("id_disjuntor").Value, "000") & " - ")
                End If
                Me.txtTensao.Text = rsDados.Fields("tensao").Value.ToString()
                Me.txtCorrente.Text = rsDados.Fields("corrente").Value.ToString()
                Me.txtConstanteKwh.Text = rsDados.Fields("const_kwh").Value.ToString()
                Me.txtUltimaLeitura.Text = rsDados.Fields("ultima_leitura_kwh").Value.ToString()
                ' Pads the last reading with zeros up to the meter's digit count, for example 123
                ' on a 5-digit meter shows as "00123". When numero_digitos is null, the reading is
                ' left as stored.
                If Not IsDBNull(rsDados.Fields("numero_digitos").Value) Then
                    Me.txtUltimaLeitura.Text = Me.txtUltimaLeitura.Text.PadLeft(rsDados.Fields("numero_digitos").Value, "0")
                End If

            End If
            rsDados.Close()
        End If
        ' Focus goes back to the code box with its text selected, so the next code can be typed
        ' straight over it.
        Me.txtCodigoMedidor.Select()
        Me.txtCodigoMedidor.SelectAll()
    End Sub

    ''' <summary>
    ''' Enter with text looks up that code, and the text is converted to Integer on the call. Enter
    ''' on an empty box clears the meter group through the clear button. F3 opens the search dialog.
    ''' SuppressKeyPress stops both keys from also producing a character.
    ''' </summary>
    Private Sub txtCodigoMedidor_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCodigoMedidor.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            If txtCodigoMedidor.Text <> "" Then
                LocalizarMedidor(txtCodigoMedidor.Text)
            Else
                btLimparMedidor.PerformClick()
            End If
        End If

        If e.KeyCode = Keys.F3 Then
            e.SuppressKeyPress = True
            btPesquisarMedidor.PerformClick()
        End If
    End Sub


    ''' <summary>
    ''' Also handles txtCodigoTransformador.KeyPress, so the transformer box gets this filter as
    ''' well as its own handler below.
    ''' </summary>
    Private Sub txtCodigoMedidor_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigoMedidor.KeyPress, txtCodigoTransformador.KeyPress
        classPrincipal.SomenteInteger(e.KeyChar, sender, False)
    End Sub


    Private Sub btPesquisarMedidor_Click(sender As System.Object, e As System.EventArgs) Handles btPesquisarMedidor.Click
        ' The search is limited to meters with situacao 'V', the same rule LocalizarMedidor
        ' applies.
        Medicao.UI.modPesquisa.PesquisarMedidor(Me, "LocalizarMedidor", classPrincipal.strBD_Medicao, "`md`.`situacao` = 'V'")
    End Sub

    ''' <summary>
    ''' Clears the whole meter group, including the transformer code box, and puts the cursor back
    ''' in the meter code.
    ''' </summary>
    Private Sub btLimparMedidor_Click(sender As System.Object, e As System.EventArgs) Handles btLimparMedidor.Click
        classPrincipal.LimparForm(Me.GroupBox2)
        Me.txtCodigoMedidor.Select()
        Me.txtCodigoMedidor.SelectAll()
    End Sub

    Private Sub btFechar_Click(sender As System.Object, e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub



#End Region

#Region "Ramal"

    Private Sub btNovoRamal_Click(sender As System.Object, e As System.EventArgs) Handles btNovoRamal.Click
        ' Opens the service-line registration form without blocking, owned by this form. It
        ' receives the database names and a reference to this form.
        Dim frm As New Medicao.UI.frmCadastroRamal(strBD_Medicao, strBD_Almox, strBD_Vida, strBancoDados, Me)
        frm.Show(Me)

    End Sub

    ''' <summary>
    ''' Clears only the text fields. LocalizarRamal empties the grouped-UC list itself.
    ''' </summary>
    Private Sub btLimparRamal_Click(sender As System.Object, e As System.EventArgs) Handles btLimparRamal.Click
        txtCodigoRamal.Clear()
        txtTipoLigacaoRamal.Clear()
        txtFaseLigacaoRamal.Clear()
        txtDescricaoAlmoxRamal.Clear()
        txtCodigoAlmoxRamal.Clear()
        txtFormacaoRamal.Clear()
    End Sub
    ''' <summary>
    ''' Runs the clear button first so the phase text starts empty before letters are appended
    ''' below. The query only accepts active service lines (ativo = 1).
    ''' </summary>
    Public Sub LocalizarRamal(ByVal pIdRamal As Integer)
        Dim strSql As String = ""
        Dim rsDados As New ADODB.Recordset

        btLimparRamal.PerformClick()
        lvRamalAgrupado.Items.Clear()
        strSql = "SELECT * "
        strSql &= "FROM `" & classPrincipal.strBD_Medicao & "`.`ramal` "
        strSql &= "WHERE `id` = " & pIdRamal & " "
        strSql &= "AND `ativo` = 1 "
        If classMySQL.Consultar(strSql, rsDados, True, True) Then
            If rsDados.RecordCount > 0 Then
                Me.txtCodigoRamal.Text = pIdRamal

                ' Each phase flag is read as a string and converted to Boolean by the If. A value
                ' such as "1" counts as true and "0" as false. Letters are appended in A, B, C, N
                ' order, for example flags 1,0,1,1 give "ACN".
                If rsDados.Fields("fase_a").Value.ToString() Then
                    Me.txtFaseLigacaoRamal.Text &= "A"
                End If
                If rsDados.Fields("fase_b").Value.ToString() Then
                    Me.txtFaseLigacaoRamal.Text &= "B"
                End If
                If rsDados.Fields("fase_c").Value.ToString() Then
                    Me.txtFaseLigacaoRamal.Text &= "C"
                End If
                If rsDados.Fields("fase_n").Value.ToString() Then
                    Me.txtFaseLigacaoRamal.Text &= "N"
                End If
                ' Any tipo_ligacao other than "A" is shown as underground.
                If rsDados.Fields("tipo_ligacao").Value.ToString() = "A" Then
                    Me.txtTipoLigacaoRamal.Text = "Aérea"
                Else
                    Me.txtTipoLigacaoRamal.Text = "Subterrânea"
                End If
                Me.txtCodigoAlmoxRamal.Text = rsDados.Fields("id_almox").Value
                Me.txtDescricaoAlmoxRamal.Text = rsDados.Fields("descricao_almox").Value.ToString()

                ' The second query lists the consumer units attached to this service line. The uc
                ' table is not prefixed with strBD_Medicao, so MySQL reads it from the
                ' connection's current database.
                Dim rsUCs As New ADODB.Recordset

                strSql = "SELECT `id`, `nome` "
                strSql &= "FROM `uc` "
                strSql &= "WHERE `id_ramal` = " & pIdRamal & " "

                If classMySQL.Consultar(strSql, rsUCs, True, True) Then
                    If rsUCs.RecordCount > 0 Then
                        While Not rsUCs.EOF
                            ' The id becomes the item text and the name is added as a subitem of
                            ' the item just added, the last one in the list.
                            Me.lvRamalAgrupado.Items.Add(rsUCs.Fields("id").Value)
                            Me.lvRamalAgrupado.Items(Me.lvRamalAgrupado.Items.Count - 1).SubItems.Add(rsUCs.Fields("nome").Value.ToString())
                            rsUCs.MoveNext()
                        End While

                    End If
                    rsUCs.Close()
                End If
            End If
            rsDados.Close()
        End If
    End Sub
    ''' <summary>
    ''' The search dialog only offers active service lines, matching the filter in LocalizarRamal.
    ''' </summary>
    Private Sub btPesqRamal_Click(sender As System.Object, e As System.EventArgs) Handles btPesqRamal.Click
        Medicao.UI.modPesquisa.PesquisarRamal(Me, "LocalizarRamal", classPrincipal.strBD_Medicao, "`ativo` = 1")

    End Sub
    ''' <summary>
    ''' F3 opens the same search as the button. Enter with some text typed looks up that code
    ''' directly.
    ''' </summary>
    Private Sub txtCodigoRamal_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCodigoRamal.KeyDown
        If e.KeyCode = Keys.F3 Then
            Medicao.UI.modPesquisa.PesquisarRamal(Me, "LocalizarRamal", classPrincipal.strBD_Medicao, "`ativo` = 1")
        ElseIf (e.KeyCode = Keys.Enter And txtCodigoRamal.Text.Length > 0) Then
            Me.LocalizarRamal(txtCodigoRamal.Text)
        End If

    End Sub
    Private Sub txtCodigoRamal_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigoRamal.KeyPress
        modPrincipal.SomenteInteger(e.KeyChar)
    End Sub


    Private Sub btLimparTransformador_Click(sender As Object, e As EventArgs) Handles btLimparTransformador.Click
        txtCodigoTransformador.Text = ""
    End Sub

    ''' <summary>
    ''' F3 searches active transformers. Enter with text checks the typed id through
    ''' LocalizarTransformador.
    ''' </summary>
    Private Sub txtCodigoTransformador_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigoTransformador.KeyDown
        If e.KeyCode = Keys.F3 Then
            Medicao.UI.modPesquisa.PesquisarTransformador(Me, "LocalizarTransformador", "ativo=1")
        ElseIf (e.KeyCode = Keys.Enter And txtCodigoTransformador.Text.Length > 0) Then
            Me.LocalizarTransformador(txtCodigoTransformador.Text)
        End If
    End Sub

    Private Sub txtCodigoTransformador_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigoTransformador.KeyPress
        modPrincipal.SomenteInteger(e.KeyChar)
    End Sub


    ''' <summary>
    ''' Only confirms that the id exists. The box is emptied first, so an unknown id leaves it
    ''' blank, and a found id is shown with five digits, for example 5 becomes "00005".
    ''' </summary>
    Sub LocalizarTransformador(ByVal id As Double)
        Dim sql As String = "select id from " & classPrincipal.strBD_Medicao & ".transformador where id=" & id
        Dim rst As New ADODB.Recordset
        txtCodigoTransformador.Text = ""
        If classMySQL.Consultar(sql, rst, True, True) Then
            If rst.RecordCount > 0 Then
                txtCodigoTransformador.Text = (Format(rst.Fields("id").Value, "00000"))
            End If
        End If
    End Sub


    Private Sub btPesqTransformador_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesqTransformador.Click
        Medicao.UI.modPesquisa.PesquisarTransformador(Me, "LocalizarTransformador", "ativo=1")
    End Sub

    ''' <summary>
    ''' Fills the breaker combo with active breakers as "NNN - descricao", for example id 12 gives
    ''' "012 - …". LocalizarMedidor searches for this exact prefix, so the two formats must stay the
    ''' same.
    ''' </summary>
    Private Sub CarregaDisjuntor()
        Dim SQL As String = "select id, descricao from " & classPrincipal.strBD_Medicao & ".disjuntor where ativo=1"
        Dim rst As New ADODB.Recordset
        cmbDisjuntor.Items.Clear()
        If classMySQL.Consultar(SQL, rst, True, True) Then
            If rst.RecordCount > 0 Then
                Do While Not rst.EOF
                    cmbDisjuntor.Items.Add(Format(rst.Fields("id").Value, "000") & " - " & rst.Fields("descricao").Value)
                    rst.MoveNext()
                Loop
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds the same "NNN - descricao" format for measurement patterns, which LocalizarMedidor
    ''' matches by prefix.
    ''' </summary>
    Private Sub CarregaTipoPadraoMedicao()
        Dim SQL As String = "select id, descricao from " & classPrincipal.strBD_Medicao & ".tipo_padrao_medicao where ativo=1"
        Dim rst As New ADODB.Recordset
        cmbTipoPadraoMedicao.Items.Clear()
        If classMySQL.Consultar(SQL, rst, True, True) Then
            If rst.RecordCount > 0 Then
                Do While Not rst.EOF
                    cmbTipoPadraoMedicao.Items.Add(Format(rst.Fields("id").Value, "000") & " - " & rst.Fields("descricao").Value)
                    rst.MoveNext()
                Loop
            End If
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Searches consumer units that already have a service line (id_ramal &lt;&gt; 0). The chosen
    ''' id is handed back through LocalizarRamal.
    ''' </summary>
    Private Sub btPesqRamalAgrupado_Click(sender As Object, e As EventArgs) Handles btPesqRamalAgrupado.Click
        modPesquisa.PesquisarRamalAgrupado(Me, "LocalizarRamal", "`id_ramal` <> 0 ")
    End Sub

    ''' <summary>
    ''' Reloads the service line when the box loses focus. The text is compared with 0 as a number,
    ''' so "0" or "000" does not trigger a lookup.
    ''' </summary>
    Private Sub txtCodigoRamal_LostFocus(sender As Object, e As EventArgs) Handles txtCodigoRamal.LostFocus
        If txtCodigoRamal.Text.Length > 0 Then
            If txtCodigoRamal.Text > 0 Then
                LocalizarRamal(txtCodigoRamal.Text)
            End If
        End If
    End Sub

    Private Sub txtRota_GotFocus(sender As Object, e As EventArgs) Handles txtRota.GotFocus
        sender.SelectAll()
    End Sub

    Private Sub txtRota_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtRota.KeyPress
        classPrincipal.SomenteInteger(e.KeyChar, sender, False)
    End Sub

    Private Sub txtRota_LostFocus(sender As Object, e As EventArgs) Handles txtRota.LostFocus
        ' Pads the route to four digits, for example "7" becomes "0007". An empty box is left
        ' empty.
        If txtRota.Text <> "" Then txtRota.Text = txtRota.Text.PadLeft(4, "0"c)
    End Sub

    Private Sub txtSequencia_GotFocus(sender As Object, e As EventArgs) Handles txtSequencia.GotFocus
        sender.SelectAll()
    End Sub

    Private Sub txtSequencia_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSequencia.KeyPress
        classPrincipal.SomenteInteger(e.KeyChar, sender, False)
    End Sub

    Private Sub txtSequencia_LostFocus(sender As Object, e As EventArgs) Handles txtSequencia.LostFocus
        ' Pads the sequence the same way as the route, to four digits.
        If txtSequencia.Text <> "" Then txtSequencia.Text = txtSequencia.Text.PadLeft(4, "0"c)
    End Sub

    Private Sub btPesqZLC_Click(sender As Object, e As EventArgs) Handles btPesqZLC.Click
        ' Searches consumer units that have a meter. The chosen unit is used only to take its zone
        ' and book.
        modPesquisa.PesquisarUCcomMedidor(Me, "LocalizarUCProximo", "", "")
    End Sub

    ''' <summary>
    ''' The first three characters of the unit's zlc become the zone and characters 4–5 become the
    ''' book. The account number is then worked out for that zone and book.
    ''' </summary>
    Sub LocalizarUCProximo(ByVal id As Double)
        Dim sql As String = "select zlc from uc where id=" & id
        Dim rst As New ADODB.Recordset
        If classMySQL.Consultar(sql, rst, True, True) Then
            If rst.RecordCount > 0 Then

                txtZona.Text = Strings.Left(rst.Fields("zlc").Value, 3)
                txtLivro.Text = Mid(rst.Fields("zlc").Value, 4, 2)

                Call LocalizarProximaZLC()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Both zone and book must be filled. The account is the last six characters of zlc. The
    ''' highest account plus one is taken from both uc and uc_nova_ligacao, so numbers already used
    ''' by pending new connections are not proposed again. CDbl and Format turn "1" into "001" for
    ''' the zone and "01" for the book, matching how zlc stores them.
    ''' </summary>
    Private Sub LocalizarProximaZLC()
        If txtZona.Text.Length > 0 And txtLivro.Text.Length > 0 Then
            Dim sql As String = ""
            Dim rst As New ADODB.Recordset

            Dim contaUC As Double = 0
            Dim contaNL As Double = 0

            sql = "SELECT MAX(RIGHT(zlc,6))+1 conta FROM uc WHERE LEFT(zlc,3)='" & Format(CDbl(txtZona.Text), "000") & "' AND MID(zlc,4,2)='" & Format(CDbl(txtLivro.Text), "00") & "'"

            txtConta.Text = ""
            If classMySQL.Consultar(sql, rst, True, True) Then
                If rst.RecordCount > 0 Then
                    ' MAX returns NULL when the zone and book have no units yet. In that case
                    ' contaUC stays 0.
                    If Not IsDBNull(rst.Fields("conta").Value) Then
                        contaUC = rst.Fields("conta").Value
                    End If
                End If
                rst.Close()
            End If


            sql = "SELECT MAX(RIGHT(zlc,6))+1 conta FROM uc_nova_ligacao WHERE LEFT(zlc,3)='" & Format(CDbl(txtZona.Text), "000") & "' AND MID(zlc,4,2)='" & Format(CDbl(txtLivro.Text), "00") & "'"
            txtConta.Text = ""
            If classMySQL.Consultar(sql, rst, True, True) Then
                If rst.RecordCount > 0 Then
                    If Not IsDBNull(rst.Fields("conta").Value) Then
                        contaNL = rst.Fields("conta").Value
                    End If
                End If
                rst.Close()
            End If

            ' Keeps the larger result; when they are equal, the second branch gives the same
            ' value. For example, uc max 000120 gives 121 and uc_nova_ligacao max 000125 gives
            ' 126, so "000126" is shown. When both are empty, both are 0 and "000001" is shown.
            If contaUC > contaNL Then
                If contaUC = 0 Then contaUC = 1
                txtConta.Text = Format(contaUC, "000000")
            Else
                If contaNL = 0 Then contaNL = 1
                txtConta.Text = Format(contaNL, "000000")
            End If


        End If
    End Sub

    ''' <summary>
    ''' Selects all text on focus so a new value replaces the old one instead of being inserted into
    ''' it.
    ''' </summary>
    Private Sub txtZona_txtLivro_txtConta_GotFocus(sender As Object, e As EventArgs) Handles txtZona.GotFocus, txtLivro.GotFocus, txtConta.GotFocus
        sender.SelectAll()
    End Sub

    Private Sub txtZona_KeyDown(sender As Object, e As KeyEventArgs) Handles txtZona.KeyDown
        ' Enter in the zone recalculates the account only when both zone and book are filled.
        If (e.KeyCode = Keys.Enter And txtZona.Text.Length > 0 And txtLivro.Text.Length > 0) Then
            LocalizarProximaZLC()
        End If
    End Sub

    Private Sub txtZona_txtLivro_txtConta_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtZona.KeyPress, txtLivro.KeyPress, txtConta.KeyPress
        classPrincipal.SomenteInteger(e.KeyChar, sender, False)
    End Sub

    Private Sub txtLivro_KeyDown(sender As Object, e As KeyEventArgs) Handles txtLivro.KeyDown
        ' Enter in the book recalculates the account under the same condition as the zone box.
        If (e.KeyCode = Keys.Enter And txtZona.Text.Length > 0 And txtLivro.Text.Length > 0) Then
            LocalizarProximaZLC()
        End If
    End Sub

    Private Sub txtConta_KeyDown(sender As Object, e As KeyEventArgs) Handles txtConta.KeyDown
        ' Enter in the account box passes control to VerificarZLC only when zone, book and account
        ' are all filled.
        If (e.KeyCode = Keys.Enter And txtConta.Text.Length > 0 And txtZona.Text.Length > 0 And txtLivro.Text.Length > 0) Then
            VerificarZLC()
        End If
    End Sub

End Class
