' Manages meter requests for open service orders. On load, one list shows open orders of class
' 30.01 or 30.10 that have no meter request yet, and a second list shows every existing request.
' Requesting inserts one solicitacao_medidor row per checked order inside a single transaction,
' then reloads both lists. Double-clicking a request deletes it, so its order shows up again as
' available. Both list methods read their data through classMySQL and fill the ListViews row by
' row.
Imports Modulos

Public Class frmSolicitacaoMedidor

    Private Sub btSolicitar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSolicitar.Click
        SolicitarMedidores()
    End Sub

    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub frmSolicitacaoMedidor_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Expects the form to have been shown with an owner, which is brought back to the front
        ' once this form closes.
        Me.Owner.BringToFront()
        Me.Dispose()
    End Sub

    Private Sub frmSolicitacaoMedidor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The order list is filled first, but the two lists are independent and read separate
        ' queries.
        Call ListarOrdensServico()
        Call ListarMedidoresSolicitados()
    End Sub

    ''' <summary>
    ''' Maps a phase code to its description using only its first character, compared
    ''' case-insensitively; for example "trif" becomes "T" and returns "Trifásico", while an empty
    ''' or unknown code returns an empty string.
    ''' </summary>
    Private Function GetDescricaoFaseLigacao(ByVal pFaseLigacao As String) As String
        pFaseLigacao = UCase(Microsoft.VisualBasic.Left(pFaseLigacao, 1))

        Select Case pFaseLigacao
            Case "M"
                Return "Monofásico"
            Case "B"
                Return "Bifásico"
            Case "T"
                Return "Trifásico"
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' Reloads the list of service orders that are still waiting for a meter request, replacing any
    ''' rows shown before.
    ''' </summary>
    Private Sub ListarOrdensServico()
        Dim mSQL As String = ""
        Dim mRs As New ADODB.Recordset
        Dim mCont As Integer

        lvOrdensServico.Items.Clear()

        ' For class 30.01 the phase comes from the uc_nova_ligacao row of the order's unit, and
        ' for other classes from the uc row.
        mSQL = "SELECT `os`.`sequencia_os`, `os`.`id` AS `protocolo`, `os`.`id_sub` AS `sub_protocolo`, `os`.`id_class_comercial`, `os`.`descr_class_comercial`, `os`.`data` AS `data_solicitacao`, `os`.`solicitante`, IF(`os`.`id_class_comercial` = '30.01', (SELECT `uc_nova_ligacao`.`tipo_fase` FROM `uc_nova_ligacao` WHERE `uc_nova_ligacao`.`id` = `os`.`id_uc`), (SELECT `uc`.`tipo_fase` FROM `uc` WHERE `uc`.`id` = `os`.`id_uc`)) AS `fase_ligacao` "
        ' The LEFT JOIN matches a request on all three keys (sequence, protocol and sub protocol);
        ' together with the s.id IS NULL filter below, it keeps only orders without any request.
        mSQL = mSQL & "FROM `os` LEFT JOIN `solicitacao_medidor` `s` ON (`os`.`sequencia_os` = `s`.`sequencia_os` AND `os`.`id` = `s`.`protocolo` AND `os`.`id_sub` = `s`.`sub_protocolo`) "
        mSQL = mSQL & "WHERE `os`.`id_class_comercial` IN ('30.01', '30.10') "
        mSQL = mSQL & "AND `os`.`data_conclusao` IS NULL "
        mSQL = mSQL & "AND `os`.`data_cancelamento` IS NULL "
        mSQL = mSQL & "AND `s`.`id` IS NULL "

        If classMySQL.Consultar(mSQL, mRs, True, True) Then
            While Not mRs.EOF
                ' The sequence is zero-padded to six digits, so 42 shows as "000042"; this text is
                ' read back as the numeric sequence when requesting.
                lvOrdensServico.Items.Add(Format(mRs!sequencia_os.Value, "000000"))

                ' Protocol and sub protocol are joined with a hyphen in one column, and
                ' SolicitarMedidores later splits them again by position.
                lvOrdensServico.Items(lvOrdensServico.Items.Count - 1).SubItems.Add(mRs!protocolo.Value & "-" & mRs!sub_protocolo.Value)
                lvOrdensServico.Items(lvOrdensServico.Items.Count - 1).SubItems.Add(mRs!id_class_comercial.Value.ToString)
                lvOrdensServico.Items(lvOrdensServico.Items.Count - 1).SubItems.Add(mRs!descr_class_comercial.Value.ToString)
                lvOrdensServico.Items(lvOrdensServico.Items.Count - 1).SubItems.Add(Format(mRs!data_solicitacao.Value, "dd/MM/yyyy"))
                lvOrdensServico.Items(lvOrdensServico.Items.Count - 1).SubItems.Add(mRs!solicitante.Value.ToString)
                lvOrdensServico.Items(lvOrdensServico.Items.Count - 1).SubItems.Add(GetDescricaoFaseLigacao(mRs!fase_ligacao.Value.ToString))

                ' Count already includes the new row, so the first row (count 1) is White and the
                ' second is WhiteSmoke, which gives alternating stripes.
                lvOrdensServico.Items(lvOrdensServico.Items.Count - 1).BackColor = IIf(lvOrdensServico.Items.Count Mod 2 = 0, Color.WhiteSmoke, Color.White)

                mRs.MoveNext()
            End While

            mRs.Close()
        End If

        ' Columns are sized to fit their header text, not their contents.
        For mCont = 0 To lvOrdensServico.Columns.Count - 1
            lvOrdensServico.Columns(mCont).AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
        Next
    End Sub

    ''' <summary>
    ''' Creates one meter request for each checked order, all in one transaction, so either every
    ''' checked order is requested or none is.
    ''' </summary>
    Private Sub SolicitarMedidores()
        Dim mSQL As String = ""
        Dim item As ListViewItem
        Dim mOk As Boolean = True

        If lvOrdensServico.CheckedItems.Count = 0 Then
            MsgBox("Pelo menos uma ordem de serviço deve ser selecionada!", MsgBoxStyle.Exclamation)

            Exit Sub
        End If

        classMySQL.StartTransaction()

        For Each item In lvOrdensServico.CheckedItems
            mSQL = "INSERT INTO `solicitacao_medidor` SET "
            ' SubItems(0) is the item's own text, the padded sequence; it goes into the SQL
            ' unquoted, so "000042" is stored as the number 42.
            mSQL = mSQL & "`sequencia_os` = " & item.SubItems(0).Text & ", "
            ' Splits the "protocolo-sub" text by position: the first 14 characters become
            ' protocolo and the last character sub_protocolo, which relies on a 14-character
            ' protocol and a one-character sub protocol.
            mSQL = mSQL & "`protocolo` = " & Microsoft.VisualBasic.Left(item.SubItems(1).Text, 14) & ", "
            mSQL = mSQL & "`sub_protocolo` = " & Microsoft.VisualBasic.Right(item.SubItems(1).Text, 1) & ", "
            mSQL = mSQL & "`id_class_comercial` = '" & classPrincipal.SetStringMySql(item.SubItems(2).Text, True) & "', "
            mSQL = mSQL & "`descr_class_comercial` = '" & classPrincipal.SetStringMySql(item.SubItems(3).Text, True) & "', "
            mSQL = mSQL & "`solicitante` = '" & classPrincipal.SetStringMySql(item.SubItems(5).Text, True) & "', "
            mSQL = mSQL & "`data_solicitacao_medidor` = CURRENT_TIMESTAMP(), "
            ' The first letter of the phase description turns it back into its code, for example
            ' "Bifásico" gives "B"; an empty description stores an empty string.
            mSQL = mSQL & "`fase_medidor` = '" & Microsoft.VisualBasic.Left(item.SubItems(6).Text, 1) & "' "

            ' The first failed insert stops the loop, so later checked items are never tried
            ' before the rollback.
            If Not classMySQL.Executar(mSQL, True, True, 0) Then
                mOk = False
                Exit For
            End If
        Next

        If Not mOk Then
            classMySQL.Rollback()

            MsgBox("Não foi possível solicitar os medidores!", MsgBoxStyle.Exclamation)

            Exit Sub
        End If

        classMySQL.Commit()

        MsgBox("Medidores solicitados com sucesso!", MsgBoxStyle.Information)

        ' Reloading removes the newly requested orders from the pending list and adds them to the
        ' requested list.
        Call ListarOrdensServico()
        Call ListarMedidoresSolicitados()
    End Sub

    ''' <summary>
    ''' Reloads all meter requests, newest first, and breaks ties by protocol and then sub protocol,
    ''' both descending.
    ''' </summary>
    Private Sub ListarMedidoresSolicitados()
        Dim mSQL As String = ""
        Dim mRs As New ADODB.Recordset
        Dim mCont As Integer

        lvMedidoresSolicitados.Items.Clear()

        mSQL = "SELECT * "
        mSQL = mSQL & "FROM `solicitacao_medidor` "
        mSQL = mSQL & "ORDER BY `data_solicitacao_medidor` DESC, `protocolo` DESC, `sub_protocolo` DESC "

        If classMySQL.Consultar(mSQL, mRs, True, True) Then
            While Not mRs.EOF
                ' The request id fills the first column, which is hidden below; the delete on
                ' double-click reads it back from there.
                lvMedidoresSolicitados.Items.Add(mRs!id.Value)
                lvMedidoresSolicitados.Items(lvMedidoresSolicitados.Items.Count - 1).SubItems.Add(Format(mRs!sequencia_os.Value, "000000"))
                lvMedidoresSolicitados.Items(lvMedidoresSolicitados.Items.Count - 1).SubItems.Add(mRs!protocolo.Value.ToString & "-" & mRs!sub_protocolo.Value.ToString)
                lvMedidoresSolicitados.Items(lvMedidoresSolicitados.Items.Count - 1).SubItems.Add(mRs!id_class_comercial.Value.ToString)
                lvMedidoresSolicitados.Items(lvMedidoresSolicitados.Items.Count - 1).SubItems.Add(mRs!descr_class_comercial.Value.ToString)
                lvMedidoresSolicitados.Items(lvMedidoresSolicitados.Items.Count - 1).SubItems.Add(mRs!solicitante.Value.ToString)
                lvMedidoresSolicitados.Items(lvMedidoresSolicitados.Items.Count - 1).SubItems.Add(Format(mRs!data_solicitacao_medidor.Value, "dd/MM/yyyy"))
                lvMedidoresSolicitados.Items(lvMedidoresSolicitados.Items.Count - 1).SubItems.Add(mRs!numero_medidor.Value.ToString)
                lvMedidoresSolicitados.Items(lvMedidoresSolicitados.Items.Count - 1).SubItems.Add(mRs!numero_serie_medidor.Value.ToString)
                lvMedidoresSolicitados.Items(lvMedidoresSolicitados.Items.Count - 1).SubItems.Add(mRs!fase_medidor.Value.ToString)

                lvMedidoresSolicitados.Items(lvMedidoresSolicitados.Items.Count - 1).BackColor = IIf(lvMedidoresSolicitados.Items.Count Mod 2 = 0, Color.WhiteSmoke, Color.White)

                mRs.MoveNext()
            End While

            mRs.Close()
        End If

        ' Width zero keeps the id column invisible, and the loop below starts at 1 so
        ' auto-resizing does not show it again.
        lvMedidoresSolicitados.Columns(0).Width = 0

        For mCont = 1 To lvMedidoresSolicitados.Columns.Count - 1
            lvMedidoresSolicitados.Columns(mCont).AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
        Next
    End Sub

    ''' <summary>
    ''' Deletes the selected request right away, with no confirmation, but only when exactly one row
    ''' is selected.
    ''' </summary>
    Private Sub lvMedidoresSolicitados_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvMedidoresSolicitados.DoubleClick
        Dim mSQL As String

        If lvMedidoresSolicitados.SelectedItems.Count = 1 Then
            mSQL = ""
            mSQL = "DELETE "
            mSQL = mSQL & "FROM `solicitacao_medidor` "
            mSQL = mSQL & "WHERE `id` = " & lvMedidoresSolicitados.SelectedItems(0).SubItems(0).Text & " "

            If classMySQL.Executar(mSQL, True, True, 0) Then
                ' The row is removed locally instead of reloading the list, and the order list is
                ' reloaded so the freed order can be requested again.
                lvMedidoresSolicitados.SelectedItems(0).Remove()

                Call ListarOrdensServico()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Checking every row sets up all pending orders for SolicitarMedidores.
    ''' </summary>
    Private Sub llMarcarTodas_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llMarcarTodas.LinkClicked
        Dim item As ListViewItem

        For Each item In lvOrdensServico.Items
            item.Checked = True
        Next
    End Sub

    Private Sub llMarcarNenhuma_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llMarcarNenhuma.LinkClicked
        Dim item As ListViewItem

        For Each item In lvOrdensServico.Items
            item.Checked = False
        Next
    End Sub
End Class
