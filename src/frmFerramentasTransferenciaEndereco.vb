' Moves records from one street address (a `logra_rua` row) to another. An origin id is typed or
' picked in the search form, and LocalizarEndereco fills the origin fields and two checklists:
' consumer units from `uc` and `uc_nova_ligacao`, and people from `consumidor` and `reclamante`. A
' destination id fills only the destination fields. TransferirEndereco then validates the input,
' asks for confirmation and issues one UPDATE per checked row inside a single transaction. The
' list subitem columns hold the table name and address kind, and the destination text boxes hold
' the new address values, so both must be filled by a lookup before a transfer.
Imports ADODB
Imports Modulos.classPrincipal
Imports Modulos.classMySQL

Public Class frmFerramentasTransferenciaEndereco

    '-----------------------------------------------------------------------------
    '   INICIALIZAÇÃO
    '-----------------------------------------------------------------------------

    Private Sub frmFerramentasTransferenciaEndereco_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

        ' Assumes the form was shown with an owner, as Owner is used without a check; the owner is
        ' raised before this form is disposed.
        Me.Owner.BringToFront()
        Me.Dispose()

    End Sub

    Private Sub frmFerramentasTransferenciaEndereco_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' pTipo selects which group is filled and must be exactly "Origem" or "Destino"; any other
    ''' value still runs the address query but fills nothing. Only an origin lookup reloads the two
    ''' checklists.
    ''' </summary>
    Public Sub LocalizarEndereco(ByVal pIdEndereco As Integer, pTipo As String, Optional pSelectAll As Boolean = False)

        Dim vSql As String = ""
        Dim rsBase As New Recordset
        Dim rsListViewItens As Recordset
        Dim rsListViewItens2 As Recordset

        Select Case pTipo

            Case "Origem"

                ' The target group is reset before the lookup, so the screen is already reset even
                ' when the id matches no row.
                LimparForm(GroupBox1)

            Case "Destino"

                LimparForm(GroupBox4)

        End Select

        ' The aliases match the field names read below, so renaming a column here requires the
        ' same change in both fill blocks.
        vSql = "SELECT `descricao` AS `logradouro`, `cep`, `descricao_bairro` AS `bairro`, `descricao_distrito` AS `distrito`, `descricao_municipio` AS `municipio`, `descricao_uf` AS `uf` "
        vSql = vSql & "FROM `logra_rua` "
        vSql = vSql & "WHERE `id` = " & pIdEndereco & " "

        If Consultar(vSql, rsBase, True, True) Then

            ' Anything but exactly one matching row is treated as not found, and the group stays
            ' as reset above.
            If rsBase.RecordCount = 1 Then

                Select Case pTipo

                    Case "Origem"

                        txtCodigoEnderecoOrigem.Text = pIdEndereco
                        txtLogradouroEnderecoOrigem.Text = rsBase.Fields("logradouro").Value.ToString
                        txtCepEnderecoOrigem.Text = rsBase.Fields("cep").Value.ToString
                        txtBairroEnderecoOrigem.Text = rsBase.Fields("bairro").Value.ToString
                        txtDistritoEnderecoOrigem.Text = rsBase.Fields("distrito").Value.ToString
                        txtMunicipioEnderecoOrigem.Text = rsBase.Fields("municipio").Value.ToString
                        txtUfEnderecoOrigem.Text = rsBase.Fields("uf").Value.ToString

                        rsListViewItens2 = New Recordset
                        ListView1.Items.Clear()

                        ' The `zlc` value is shown split 3-2-6. An 11-character value
                        ' "12345678901" becomes "123.45.678901"; a longer value loses the
                        ' characters between position 5 and the last six.
                        vSql = "SELECT `id`, CONCAT(LEFT(`zlc`, 3), '.', MID(`zlc`, 4, 2), '.', RIGHT(`zlc`, 6)) AS `zlc`, `nome`, 'uc' AS `tabela`, 'f' AS `tipo_endereco` "
                        vSql = vSql & "FROM `uc` "
                        vSql = vSql & "WHERE `id_endereco` = " & pIdEndereco & " "
                        vSql = vSql & "UNION ALL "
                        vSql = vSql & "SELECT `id`, CONCAT(LEFT(`zlc`, 3), '.', MID(`zlc`, 4, 2), '.', RIGHT(`zlc`, 6)) AS `zlc`, `nome`, 'uc' AS `tabela`, 'e' AS `tipo_endereco` "
                        vSql = vSql & "FROM `uc` "
                        vSql = vSql & "WHERE `id_endereco_entrega` = " & pIdEndereco & " "
                        vSql = vSql & "UNION ALL "
                        vSql = vSql & "SELECT `id`, CONCAT(LEFT(`zlc`, 3), '.', MID(`zlc`, 4, 2), '.', RIGHT(`zlc`, 6)) AS `zlc`, `nome`, 'uc_nova_ligacao' AS `tabela`, 'f' AS `tipo_endereco` "
                        vSql = vSql & "FROM `uc_nova_ligacao` "
                        vSql = vSql & "WHERE `id_endereco` = " & pIdEndereco & " "
                        vSql = vSql & "UNION ALL "
                        vSql = vSql & "SELECT `id`, CONCAT(LEFT(`zlc`, 3), '.', MID(`zlc`, 4, 2), '.', RIGHT(`zlc`, 6)) AS `zlc`, `nome`, 'uc_nova_ligacao' AS `tabela`, 'e' AS `tipo_endereco` "
                        vSql = vSql & "FROM `uc_nova_ligacao` "
                        vSql = vSql & "WHERE `id_endereco_entrega` = " & pIdEndereco & " "
                        ' DESC on `tipo_endereco` puts 'f' before 'e'. A unit whose billing and
                        ' delivery addresses are both this address appears as two adjacent rows,
                        ' with the Faturamento row first.
                        vSql = vSql & "ORDER BY `nome`, `zlc`, `tipo_endereco` DESC "

                        If Consultar(vSql, rsListViewItens2, True, True) Then

                            Do While Not rsListViewItens2.EOF()

                                ' The item text is the row id, which is SubItems(0). Subitems 1 to
                                ' 4 are then zlc, nome, tabela and the kind label;
                                ' TransferirEndereco reads indexes 0, 3 and 4, so the column order
                                ' must stay as built here.
                                With ListView1.Items.Add(rsListViewItens2.Fields("id").Value)

                                    .Checked = True

                                End With

                                ListView1.Items(ListView1.Items.Count() - 1).SubItems.Add(rsListViewItens2.Fields("zlc").Value.ToString)
                                ListView1.Items(ListView1.Items.Count() - 1).SubItems.Add(rsListViewItens2.Fields("nome").Value.ToString)
                                ListView1.Items(ListView1.Items.Count() - 1).SubItems.Add(rsListViewItens2.Fields("tabela").Value.ToString)
                                ' The display label chosen here ("Faturamento" or "Entrega") is
                                ' what TransferirEndereco matches to pick the columns to update,
                                ' so changing the wording breaks the transfer.
                                ListView1.Items(ListView1.Items.Count() - 1).SubItems.Add(IIf(rsListViewItens2.Fields("tipo_endereco").Value.ToString = "f", "Faturamento", "Entrega"))

                                ' Count already includes the new row. The first row gets 1 Mod 2 =
                                ' 1 and is White, the second gets 0 and is WhiteSmoke, and so on
                                ' alternately.
                                ListView1.Items(ListView1.Items.Count() - 1).BackColor = IIf(ListView1.Items.Count() Mod 2 = 0, Color.WhiteSmoke, Color.White)

                                rsListViewItens2.MoveNext()

                            Loop

                        End If

                        rsListViewItens = New Recordset
                        ListView2.Items.Clear()

                        ' Rows land in ListView2 as id (subitem 0), nome (1) and tabela (2).
                        ' TransferirEndereco uses subitem 2 as the table name of its UPDATE.
                        vSql = "SELECT `id`, `nome`, 'consumidor' AS `tabela` "
                        vSql = vSql & "FROM `consumidor` "
                        vSql = vSql & "WHERE `id_endereco` = " & pIdEndereco & " "
                        vSql = vSql & "UNION ALL "
                        vSql = vSql & "SELECT `id`, `nome`, 'reclamante' AS `tabela` "
                        vSql = vSql & "FROM `reclamante` "
                        vSql = vSql & "WHERE `id_endereco` = " & pIdEndereco & " "
                        vSql = vSql & "ORDER BY `nome`, `tabela` "

                        If Consultar(vSql, rsListViewItens, True, True) Then

                            Do While Not rsListViewItens.EOF()

                                With ListView2.Items.Add(rsListViewItens.Fields("id").Value)

                                    .Checked = True

                                End With

                                ListView2.Items(ListView2.Items.Count() - 1).SubItems.Add(rsListViewItens.Fields("nome").Value.ToString)
                                ListView2.Items(ListView2.Items.Count() - 1).SubItems.Add(rsListViewItens.Fields("tabela").Value.ToString)
                                ListView2.Items(ListView2.Items.Count() - 1).BackColor = IIf(ListView2.Items.Count() Mod 2 = 0, Color.WhiteSmoke, Color.White)

                                rsListViewItens.MoveNext()

                            Loop

                        End If

                    Case "Destino"

                        ' A destination lookup fills only the text boxes; the checklists keep the
                        ' origin's rows.
                        txtCodigoEnderecoDestino.Text = pIdEndereco
                        txtLogradouroEnderecoDestino.Text = rsBase.Fields("logradouro").Value.ToString
                        txtCepEnderecoDestino.Text = rsBase.Fields("cep").Value.ToString
                        txtBairroEnderecoDestino.Text = rsBase.Fields("bairro").Value.ToString
                        txtDistritoEnderecoDestino.Text = rsBase.Fields("distrito").Value.ToString
                        txtMunicipioEnderecoDestino.Text = rsBase.Fields("municipio").Value.ToString
                        txtUfEnderecoDestino.Text = rsBase.Fields("uf").Value.ToString

                End Select

            End If

        End If

        ' pSelectAll is True only from the Enter key handlers, keeping focus in the code box with
        ' its text selected. Lost-focus lookups pass False so focus is not pulled back.
        If pSelectAll Then

            Select Case pTipo

                Case "Origem"

                    txtCodigoEnderecoOrigem.Select()
                    txtCodigoEnderecoOrigem.SelectAll()

                Case "Destino"

                    txtCodigoEnderecoDestino.Select()
                    txtCodigoEnderecoDestino.SelectAll()

            End Select

        End If

    End Sub
    Private Sub txtCodigoEndereco_GotFocus(sender As Object, e As EventArgs) Handles txtCodigoEnderecoOrigem.GotFocus, txtCodigoEnderecoDestino.GotFocus

        ' sender is an Object, so SelectAll is resolved at run time on whichever code box raised
        ' the event.
        sender.SelectAll()

    End Sub

    Private Sub txtCodigoEnderecoOrigem_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCodigoEnderecoOrigem.KeyDown

        If e.KeyCode = Keys.Enter Then

            ' Keeps the Enter key from being processed further by the text box once it has
            ' triggered the lookup.
            e.SuppressKeyPress = True

            If txtCodigoEnderecoOrigem.Text = "" Then

                btLimparEnderecoOrigem.PerformClick()

            Else

                ' The box text is converted implicitly to LocalizarEndereco's Integer parameter.
                LocalizarEndereco(txtCodigoEnderecoOrigem.Text, "Origem", True)

            End If

        End If

    End Sub

    Private Sub txtCodigoEnderecoDestino_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCodigoEnderecoDestino.KeyDown

        If e.KeyCode = Keys.Enter Then

            e.SuppressKeyPress = True

            If txtCodigoEnderecoDestino.Text = "" Then

                btLimparEnderecoDestino.PerformClick()

            Else

                LocalizarEndereco(txtCodigoEnderecoDestino.Text, "Destino", True)

            End If

        End If

    End Sub

    Private Sub txtCodigoEndereco_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigoEnderecoOrigem.KeyPress, txtCodigoEnderecoDestino.KeyPress

        ' Every typed character in either code box is passed to SomenteInteger together with that
        ' box.
        SomenteInteger(e.KeyChar, sender, False)

    End Sub

    ''' <summary>
    ''' Leaving the origin box runs the lookup again, which rebuilds both checklists with every row
    ''' checked, so any earlier unchecking is lost.
    ''' </summary>
    Private Sub txtCodigoEnderecoOrigem_LostFocus(sender As Object, e As EventArgs) Handles txtCodigoEnderecoOrigem.LostFocus

        If txtCodigoEnderecoOrigem.Text = "" Then

            btLimparEnderecoOrigem.PerformClick()

        Else

            LocalizarEndereco(txtCodigoEnderecoOrigem.Text, "Origem")

        End If

    End Sub

    Private Sub txtCodigoEnderecoDestino_LostFocus(sender As Object, e As EventArgs) Handles txtCodigoEnderecoDestino.LostFocus

        If txtCodigoEnderecoDestino.Text = "" Then

            btLimparEnderecoDestino.PerformClick()

        Else

            LocalizarEndereco(txtCodigoEnderecoDestino.Text, "Destino")

        End If

    End Sub

    Private Sub btLimparEnderecoOrigem_Click(sender As Object, e As EventArgs) Handles btLimparEnderecoOrigem.Click

        LimparForm(GroupBox1)

    End Sub

    Private Sub btLimparEnderecoDestino_Click(sender As Object, e As EventArgs) Handles btLimparEnderecoDestino.Click

        LimparForm(GroupBox4)

    End Sub

    Private Sub llMarcarTodosUC_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llMarcarTodosUC.LinkClicked

        ' The four link labels share CheckUnckeckListViewItems, each giving a list and the state
        ' to set.
        CheckUnckeckListViewItems(ListView1, True)

    End Sub

    Private Sub llDesmarcarTodosUC_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llDesmarcarTodosUC.LinkClicked

        CheckUnckeckListViewItems(ListView1, False)

    End Sub
    Private Sub llMarcarTodosC_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llMarcarTodosC.LinkClicked

        CheckUnckeckListViewItems(ListView2, True)

    End Sub

    Private Sub llDesmarcarTodosC_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llDesmarcarTodosC.LinkClicked

        CheckUnckeckListViewItems(ListView2, False)

    End Sub

    ''' <summary>
    ''' Sets the same Checked state on every item of the given list, whether or not it was already
    ''' checked.
    ''' </summary>
    Private Sub CheckUnckeckListViewItems(ByRef pListView As ListView, pChecked As Boolean)

        For Each lvItens As ListViewItem In pListView.Items

            lvItens.Checked = pChecked

        Next

    End Sub

    Private Sub btTransferir_Click(sender As Object, e As EventArgs) Handles btTransferir.Click

        TransferirEndereco()

    End Sub

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Prepares text for a single-quoted SQL literal: Nothing becomes an empty string, each
    ''' backslash is doubled and each single quote is doubled. "O'Neil\" becomes "O''Neil\\".
    ''' </summary>
    Private Function EscaparSql(ByVal pValor As String) As String

        Return If(pValor, "").Replace("\", "\\").Replace("'", "''")

    End Function

    ''' <summary>
    ''' Checks the input in a fixed order and shows a message at the first failing check. Only after
    ''' a Yes on the confirmation does it write anything. Every checked row of both lists is updated
    ''' to the destination id and to the text currently shown in the destination boxes.
    ''' </summary>
    Private Sub TransferirEndereco()

        Dim vIdEnderecoDestino As Integer

        ' The origin is only checked for being non-empty; its id is not used in the updates, which
        ' target rows by their own ids.
        If txtCodigoEnderecoOrigem.Text = "" Then

            MsgBox("Informe o endereço de origem!", MsgBoxStyle.Exclamation)
            txtCodigoEnderecoOrigem.Select()

        ElseIf txtCodigoEnderecoDestino.Text = "" OrElse Not Integer.TryParse(txtCodigoEnderecoDestino.Text, vIdEnderecoDestino) Then

            MsgBox("Informe o endereço de destino!", MsgBoxStyle.Exclamation)
            txtCodigoEnderecoDestino.Select()

        ElseIf txtCodigoEnderecoOrigem.Text = txtCodigoEnderecoDestino.Text Then

            ' The comparison is on the box text, so it catches the same id typed twice.
            MsgBox("O endereço de destino não pode ser igual ao endereço de origem!", MsgBoxStyle.Exclamation)

        ElseIf ListView1.CheckedItems.Count() = 0 And ListView2.CheckedItems.Count() = 0 Then

            ' Reached only when neither list has a checked row; one checked row in either list is
            ' enough to proceed.
            MsgBox("Selecione pelo menos uma unidade consumidora ou um consumidor!", MsgBoxStyle.Exclamation)

        Else

            If MsgBox("Tem certeza de que deseja transferir as unidades consumidoras e os consumidores selecionados para o novo endereço?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

                ' Both buttons and both address groups stay disabled while the statements run and
                ' are re-enabled below after either outcome.
                btTransferir.Enabled = False
                btFechar.Enabled = False
                GroupBox1.Enabled = False
                GroupBox4.Enabled = False

                Dim vSql As String = ""
                Dim rsBase As New Recordset
                ' All the updates run in one transaction. After a failure the rest are skipped and
                ' everything is rolled back below.
                Dim vOk As Boolean = Executar("START TRANSACTION", True, True, 0)

                For Each Item As ListViewItem In ListView1.CheckedItems

                    ' The table name comes from subitem 3 and the kind label from subitem 4. A row
                    ' (17, uc, Entrega) with destination 42 yields "UPDATE `uc` SET
                    ' id_endereco_entrega = 42, endereco_entrega = '...', ... WHERE id = 17".
                    vSql = "UPDATE `" & Item.SubItems(3).Text & "` SET "

                    Select Case Item.SubItems(4).Text
                        Case "Faturamento"

                            vSql = vSql & "id_endereco = " & vIdEnderecoDestino & ", "
                            vSql = vSql & "endereco = '" & EscaparSql(txtLogradouroEnderecoDestino.Text) & "', "
                            vSql = vSql & "cep = '" & EscaparSql(txtCepEnderecoDestino.Text) & "', "
                            vSql = vSql & "bairro = '" & EscaparSql(txtBairroEnderecoDestino.Text) & "', "
                            vSql = vSql & "distrito = '" & EscaparSql(txtDistritoEnderecoDestino.Text) & "', "
                            vSql = vSql & "cidade = '" & EscaparSql(txtMunicipioEnderecoDestino.Text) & "', "
                            vSql = vSql & "uf = '" & EscaparSql(txtUfEnderecoDestino.Text) & "' "

                        Case "Entrega"

                            vSql = vSql & "id_endereco_entrega = " & vIdEnderecoDestino & ", "
                            vSql = vSql & "endereco_entrega = '" & EscaparSql(txtLogradouroEnderecoDestino.Text) & "', "
                            vSql = vSql & "cep_entrega = '" & EscaparSql(txtCepEnderecoDestino.Text) & "', "
                            vSql = vSql & "bairro_entrega = '" & EscaparSql(txtBairroEnderecoDestino.Text) & "', "
                            vSql = vSql & "distrito_entrega = '" & EscaparSql(txtDistritoEnderecoDestino.Text) & "', "
                            vSql = vSql & "cidade_entrega = '" & EscaparSql(txtMunicipioEnderecoDestino.Text) & "', "
                            vSql = vSql & "uf_entrega = '" & EscaparSql(txtUfEnderecoDestino.Text) & "' "

                    End Select

                    ' SubItems(0) is the item text, which is the row id loaded by
                    ' LocalizarEndereco.
                    vSql = vSql & "WHERE id = " & Item.SubItems(0).Text & " "

                    vOk = vOk AndAlso Executar(vSql, True, True, 0)

                Next

                For Each Item As ListViewItem In ListView2.CheckedItems

                    ' People tables store the city in `municipio`, where the unit tables use
                    ' `cidade`, so this statement is built separately from the loop above.
                    vSql = "UPDATE " & Item.SubItems(2).Text & " SET "
                    vSql = vSql & "id_endereco = " & vIdEnderecoDestino & ", "
                    vSql = vSql & "endereco = '" & EscaparSql(txtLogradouroEnderecoDestino.Text) & "', "
                    vSql = vSql & "cep = '" & EscaparSql(txtCepEnderecoDestino.Text) & "', "
                    vSql = vSql & "bairro = '" & EscaparSql(txtBairroEnderecoDestino.Text) & "', "
                    vSql = vSql & "distrito = '" & EscaparSql(txtDistritoEnderecoDestino.Text) & "', "
                    vSql = vSql & "municipio = '" & EscaparSql(txtMunicipioEnderecoDestino.Text) & "', "
                    vSql = vSql & "uf = '" & EscaparSql(txtUfEnderecoDestino.Text) & "' "
                    vSql = vSql & "WHERE id = " & Item.SubItems(0).Text & " "

                    vOk = vOk AndAlso Executar(vSql, True, True, 0)

                Next

                ' COMMIT is attempted only when every UPDATE succeeded. A failed COMMIT also takes
                ' the ROLLBACK path.
                If vOk AndAlso Executar("COMMIT", True, True, 0) Then
                    MsgBox("Transferência concluída!", MsgBoxStyle.Information)
                    ' After success the whole form is reset, so a new transfer needs fresh origin
                    ' and destination lookups.
                    LimparForm(Me)
                Else
                    Executar("ROLLBACK", True, True, 0)
                    MsgBox("Problemas na transferência, nenhuma alteração foi gravada.", MsgBoxStyle.Exclamation)
                End If

                btTransferir.Enabled = True
                btFechar.Enabled = True
                GroupBox1.Enabled = True
                GroupBox4.Enabled = True

            End If

        End If

    End Sub

    Private Sub btLocalizarEnderecoOrigem_Click(sender As Object, e As EventArgs) Handles btLocalizarEnderecoOrigem.Click

        ' The search form receives this form, the method name LocalizarEndereco as a string and
        ' "Origem" as its extra parameter. These match LocalizarEndereco's public name and its
        ' pTipo values, so renaming either breaks the link.
        With New Apoio.UI.frmPesquisaSimples

            .p0TituloJanelaPesquisa = "Pesquisar Endereços"
            .p1FormOrigem = Me
            .p2MetodoOrigem = "LocalizarEndereco"
            .p3Tabela = "`logra_rua`"
            .p4CriterioOpcional = ""
            .p5OrdemListagem = ""
            .p6Colunas = Cadastro.UI.modPesquisaSimples.p6_logra_rua_colunas
            .p7ColunasLista = Cadastro.UI.modPesquisaSimples.p7_logra_rua_colunasLista
            .p8ColunasFiltro = Cadastro.UI.modPesquisaSimples.p8_logra_rua_colunasFiltro
            .p9RetornarResultado = True
            .p12ParamOpcional = "Origem"
            .Show(Me)

        End With

    End Sub

    Private Sub btLocalizarEnderecoDestino_Click(sender As Object, e As EventArgs) Handles btLocalizarEnderecoDestino.Click

        With New Apoio.UI.frmPesquisaSimples

            .p0TituloJanelaPesquisa = "Pesquisar Endereços"
            .p1FormOrigem = Me
            .p2MetodoOrigem = "LocalizarEndereco"
            .p3Tabela = "`logra_rua`"
            .p4CriterioOpcional = ""
            .p5OrdemListagem = ""
            .p6Colunas = Cadastro.UI.modPesquisaSimples.p6_logra_rua_colunas
            .p7ColunasLista = Cadastro.UI.modPesquisaSimples.p7_logra_rua_colunasLista
            .p8ColunasFiltro = Cadastro.UI.modPesquisaSimples.p8_logra_rua_colunasFiltro
            .p9RetornarResultado = True
            ' Same search setup as the origin button; only this extra parameter differs, directing
            ' the result to the destination group.
            .p12ParamOpcional = "Destino"
            .Show(Me)

        End With

    End Sub

End Class
