' Lists complaint-handling ("ouvidoria") records from a MySQL table in a grid. The user can filter
' them by free text, status checkboxes and a date range, and can open other forms to attend,
' forward, conclude or postpone the selected record. On load, the user's menu profile description
' is written into tstbTxtSetor; if it lacks "Ouvidoria", it is replaced by the user's sector list,
' and later decisions test that text for "Ouvidoria". Pesquisar joins the fragments from
' GetFiltrosCampoPesquisa, GetFiltrosCampoFiltros, GetFiltroUsuarioSetor and the date pickers into
' one WHERE clause and refills the grid. A timer runs PintaPrazos to put deadline and status icons
' into the grid, and selection changes set which toolbar actions apply to each row.
Option Explicit On

Imports Modulos
Imports Cadastro.UI
Imports Apoio.UI
Imports Relatorio.UI
Imports System.Windows.Forms
Imports System.Drawing
''' <summary>
''' The form must be opened with an owner, because Load copies Owner.Icon and FormClosed calls
''' Owner.BringToFront. The text of tstbTxtSetor is the shared state that decides between the
''' Ouvidoria view and the sector view in search, filters and button access.
''' </summary>
Public Class frmControleOuvidoria
    ''' <summary>
    ''' Declares the user32 GetActiveWindow function, which returns the handle of the active window
    ''' attached to the calling thread's message queue.
    ''' </summary>
    Private Declare Function GetActiveWindow Lib "user32" () As System.IntPtr
    ''' <summary>
    ''' Database name placed in front of `permissao_menu` in Load, so the profile lookup reads that
    ''' table from this schema.
    ''' </summary>
    Dim istrBD_Config As String = "nss" 'banco Associação
    ''' <summary>
    ''' Columns that each word typed in txtCriterios is tested against with LIKE in
    ''' GetFiltrosCampoPesquisa. A record matches a word when any one of these columns contains it,
    ''' so adding a column here widens every search.
    ''' </summary>
    Dim istrColunasFiltro() As String = {"ouvidoria.id", _
                                        "ouvidoria.protocolo", _
                                        "ouvidoria.descricao_ouvidoria_origem", _
                                        "ouvidoria.nome_consumidor", _
                                        "ouvidoria.id_classificacao_comercial", _
                                        "ouvidoria.descricao_classificacao_comercial", _
                                        "ouvidoria.data_prazo", _
                                        "ouvidoria.data_inclusao", _
                                        "ouvidoria.data_conclusao"}
    ''' <summary>
    ''' Busca os setores que o usuário alocado está cadastrado
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub BuscaSetoresUsuario()
        ' Replaces the box text with the user's sectors from `ouvidoria_usuario_setor`, joined
        ' with " | ". GetFiltroUsuarioSetor later splits that text on "|", so the separator format
        ' must stay as built here.
        Dim strSql As String = ""
        Dim rs As New ADODB.Recordset

        ' Cleared first, so the box ends empty if the query fails or finds no rows. An empty box
        ' makes GetFiltroUsuarioSetor add no sector restriction.
        tstbTxtSetor.Text = ""
        strSql = "SELECT * "
        strSql &= "  FROM `ouvidoria_usuario_setor` "
        strSql &= " WHERE `id_ouvidoria_usuario` = " & classPrincipal.usuario.id & " "
        ' The recordset is read only when Consultar returns True and the recordset is open.
        If classMySQL.Consultar(strSql, rs, True, True) Then

            With rs
                If .State = ADODB.ObjectStateEnum.adStateOpen Then
                    If .RecordCount > 0 Then
                        Do While .EOF = False
                            ' The separator is added only once the text is non-empty, so the first
                            ' sector has no leading bar. For example, rows "Comercial" and
                            ' "Técnico" give "Comercial | Técnico". A NULL description adds empty
                            ' text.
                            tstbTxtSetor.Text &= IIf(tstbTxtSetor.Text.Trim <> "", Chr(32) & "|" & Chr(32), "") & IIf(IsDBNull(.Fields("descricao_ouvidoria_setor").Value), "", .Fields("descricao_ouvidoria_setor").Value)
                            .MoveNext()
                        Loop
                    End If

                    .Close()
                End If
            End With

        End If

    End Sub
    ''' <summary>
    ''' Ativa o focus quando a tela é ativada
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmControleOuvidoria_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Each activation puts the caret back in the criteria box, so the user can type and press
        ' Enter to run Pesquisar through txtCriterios_KeyDown.
        txtCriterios.Select()
    End Sub
    ''' <summary>
    ''' Carrega todos os elementos ao iniciar a tela
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmControleOuvidoria_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Me.Owner must be set through Show(owner) for this line and for FormClosed to work.
        Me.Icon = Me.Owner.Icon
        Me.WindowState = FormWindowState.Maximized

        ' Reads the `descricao` of the user's menu profile row (`id_permissao` equal to
        ' perfil_menus). Whether that text contains "Ouvidoria" decides between the full view and
        ' the sector-restricted view.
        tstbTxtSetor.Text = classPrincipal.GetValorCampoTabela("`descricao`", istrBD_Config & ".`permissao_menu`", "`id_permissao` = " & classPrincipal.usuario.perfil_menus, "", True)
        If tstbTxtSetor.Text.Trim <> "" Then
            'Se o setor não for a ouvidoria, Verifica o setor alocado no banco de dados '2011.03.08'
            If InStr(tstbTxtSetor.Text, "Ouvidoria") = 0 Then
                ' For users outside Ouvidoria, the profile description is overwritten with their
                ' own sector list, which GetFiltroUsuarioSetor and the status filters then use.
                BuscaSetoresUsuario()
            End If

            ' The order matters. Dates, the status list and button access are set before the first
            ' Pesquisar, because Pesquisar reads lvFiltro and tstbTxtSetor. The pickers only count
            ' once chkFiltrarData is checked.
            Call InicializaDatas()
            MontarFiltroOS()
            AcessoOuvidor()

            ' The first search runs at once, so the grid opens with the default filter: pending
            ' records for sector users, and everything not concluded for Ouvidoria users.
            Call Pesquisar()

            txtCriterios.Focus()
            txtCriterios.SelectAll()
        Else
            ' With no profile description, the search box, status list, date filter and toolbar
            ' actions are all disabled. tsbFechar is left usable, so the user can only close the
            ' screen.
            tsbPesquisa.Enabled = False
            tsbLimparPesquisa.Enabled = False
            tsbLocalOrigem.Enabled = False
            tsbSetor.Enabled = False
            tsbUsuario.Enabled = False
            tsbUsuarioPadrao.Enabled = False
            tsbOuvidoria.Enabled = False
            tsbRelatorio.Enabled = False
            txtCriterios.Enabled = False
            lvFiltro.Enabled = False
            tsbEncaminhar.Enabled = False
            tsbConclusao.Enabled = False

            tsbAdiamento.Enabled = False
            tsbAtender.Enabled = False
            tsbDenuncias.Enabled = False
            tsbSugestoes.Enabled = False
            tsbElogios.Enabled = False
            chkFiltrarData.Enabled = False
            MsgBox("Você não esta alocando em um setor., verifique!!!", MsgBoxStyle.Exclamation, classPrincipal.strTituloMensagem)
        End If
    End Sub
    ''' <summary>
    ''' Abre o tela de cadastro de origem
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub tsbLocalOrigem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbLocalOrigem.Click
        ' The registration forms here and on the next buttons open modelessly with this form as
        ' owner. The grid is not refreshed when they close, so their changes show only on the next
        ' Pesquisar.
        Dim frmCadOrigem As New Cadastro.UI.frmCadastroOuvidoriaOrigem
        frmCadOrigem.Show(Me)
    End Sub
    ''' <summary>
    ''' Abre o tela de cadastro de setor
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub tsbSetor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSetor.Click
        Dim frmCadastro As New Cadastro.UI.frmCadastroOuvidoriaSetor
        frmCadastro.Show(Me)
    End Sub
    ''' <summary>
    ''' Abre o tela de cadastro de ouvidoria usuario
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub tsbUsuario_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbUsuario.Click
        Dim frmCadastroUsuario As New Cadastro.UI.frmCadastroOuvidoriaUsuario
        frmCadastroUsuario.Show(Me)
    End Sub
    ''' <summary>
    ''' Abre o tela de cadastro de setor padrão do usuario
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub tsbUsuarioPadrao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbUsuarioPadrao.Click
        Dim frmCadastroUsuarioPadrao As New Cadastro.UI.frmCadastroOuvidoriaUsuarioSetorPadrao
        frmCadastroUsuarioPadrao.Show(Me)
    End Sub
    ''' <summary>
    ''' Abre o tela de cadastro de reclamação ouvidoria sem numero de OS que controle o atendimento
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub tsbOuvidoria_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbOuvidoria.Click
        ' The arguments sit in the same positions as the double-click call, which passes
        ' Sequência, a flag, Estado and Setor. Here that means sequence 0, flag True, Estado "PE"
        ' and Setor "ND".
        Dim frmRecOuvidoria As New frmReclamacaoOuvidoria(0, True, "PE", "ND")
        frmRecOuvidoria.Show(Me)
    End Sub
    ''' <summary>
    ''' Fecha o form e fecha o form pai
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub tsbFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbFechar.Click
        ' Closing raises FormClosed, which brings the owner to the front and disposes this form.
        Me.Close()

    End Sub

    ''' <summary>
    ''' Builds the status list in a fixed order. "Todas" must stay first, because
    ''' GetFiltrosCampoFiltros stops at a checked "Todas" before reading any other item. Called
    ''' once, from Load. "Suspensos" has no case here or in the SQL builder, so it stays unchecked
    ''' and adds no condition.
    ''' </summary>
    Private Sub MontarFiltroOS()
        lvFiltro.Items.Add("Todas")
        lvFiltro.Items.Add("Cancelados")
        lvFiltro.Items.Add("Concluídos")
        lvFiltro.Items.Add("Pendentes")
        lvFiltro.Items.Add("Encaminhados")
        lvFiltro.Items.Add("Suspensos")
        For Each Item As ListViewItem In lvFiltro.Items
            Select Case Item.Text
                Case "Todas"
                    Item.Checked = False
                Case "Concluídos"
                    Item.Checked = False
                Case "Cancelados"
                    Item.Checked = False
                Case "Pendentes"
                    ' Checked only when the box lacks "Ouvidoria". For example, a user whose box
                    ' reads "Comercial" starts by seeing records whose `status_enc` is PE.
                    Item.Checked = IIf(InStr(tstbTxtSetor.Text, "Ouvidoria") = 0, True, False)
                Case "Encaminhados"
                    Item.Checked = False
            End Select
        Next
    End Sub
    ''' <summary>
    ''' Chama o form de aguarde -- Monta as colunas da pesquisa -- Monta a pesquisa
    ''' Pesquisa as mas os protocolos pendentes devem aparecer somente para o setor determinado ou para a ouvidoria
    ''' </summary>
    ''' <remarks></remarks>
    Sub Pesquisar()

        ' The wait form is shown modelessly while the query runs and closed once the grid is
        ' filled.
        Dim fAguarde As New frmAguarde
        fAguarde.Show(Me)
        Dim sql As String = ""

        sql = "SELECT "
        ' P, S and A all read `img_ctrl` as placeholder columns that PintaPrazos fills with icons.
        ' PintaPrazos paints a row only while its P cell is still empty.
        sql &= " `img_ctrl` `P`, " & vbCrLf
        sql &= " `img_ctrl` `S`, " & vbCrLf
        sql &= " `img_ctrl` `A`, " & vbCrLf
        ' These aliases become the grid column names that the other handlers index by (Sequência,
        ' Estado, Setor, Tipo, Nome and so on). Renaming an alias breaks those lookups.
        sql &= " `id` `Sequência`, " & vbCrLf
        sql &= " `protocolo` `Protocolo`, " & vbCrLf
        sql &= " `protocolo_sub` `Sub`, " & vbCrLf
        sql &= " `descricao_ouvidoria_origem` `Origem`, " & vbCrLf
        sql &= " `nome_consumidor` `Nome`, " & vbCrLf
        sql &= " `id_classificacao_comercial` `Cód Class. Comer.`, " & vbCrLf
        sql &= " `descricao_classificacao_comercial` `Descrição Class. Comer.`, " & vbCrLf
        sql &= " `data_prazo` `Prazo`, " & vbCrLf
        sql &= " `data_inclusao` `Inclusão`, " & vbCrLf
        sql &= " `data_conclusao` `Conclusão`, " & vbCrLf
        sql &= " `data_cancelamento` `Cancelado`, " & vbCrLf
        sql &= " `status` `Situação`, " & vbCrLf
        sql &= " `status_sub` `Estado`, " & vbCrLf
        sql &= " `status_enc` `Setor`, " & vbCrLf
        sql &= " `id_consumidor` `Cód.Cons.`, " & vbCrLf
        sql &= " `quantidade_adiamento` `Qt.Ad.`, " & vbCrLf
        ' Tipo maps `protocolo_nivel_um` 0 to 'Nível 1', 1 to 'Protocolo' and any other value to
        ' 'Sem Protocolo'. tsbAtender_Click branches on the 'Nível 1' text.
        sql &= " IF(`protocolo_nivel_um`=0,'Nível 1',IF(`protocolo_nivel_um`=1,'Protocolo','Sem Protocolo')) `Tipo`" & vbCrLf
        sql &= "  FROM " & classPrincipal.mySqlDataBase & ".`ouvidoria` "
        sql &= " WHERE "
        ' The text filter always returns a condition, even for empty criteria, so WHERE is never
        ' bare and every later fragment can start with AND.
        sql &= GetFiltrosCampoPesquisa(istrColunasFiltro)  ' retornos string com filtros para pesquisa
        sql &= GetFiltrosCampoFiltros()
        ' The sector EXISTS clause applies only to users outside Ouvidoria.
        If InStr(tstbTxtSetor.Text, "Ouvidoria") = 0 Then
            sql &= GetFiltroUsuarioSetor()
        End If
        If chkFiltrarData.Checked Then
            If rbDataSolicitacao.Checked Then
                ' The range covers whole days, from 00:00:00 on the first picker's day to 23:59:59
                ' on the second's. The sql text is never empty at this point, so a newline always
                ' comes before the clause.
                sql &= IIf(sql.Trim <> "", vbNewLine, "") & " AND `ouvidoria`.`data_inclusao` BETWEEN '" & Format(DateTimePicker1.Value, "yyyy-MM-dd") & " 00:00:00' AND '" & Format(DateTimePicker2.Value, "yyyy-MM-dd") & " 23:59:59' "
            End If
            If rbDataConclusao.Checked Then
                sql &= IIf(sql.Trim <> "", vbNewLine, "") & " AND `ouvidoria`.`data_conclusao` BETWEEN '" & Format(DateTimePicker1.Value, "yyyy-MM-dd") & " 00:00:00' AND '" & Format(DateTimePicker2.Value, "yyyy-MM-dd") & " 23:59:59' "
            End If
        End If

        ' Columns are cleared so FillDataGrid rebuilds them from the aliases. The guard in
        ' dtgResultado_SelectionChanged covers the moment when the columns are gone.
        dtgResultado.Columns.Clear()
        classMySQL.FillDataGrid(sql, dtgResultado)
        fAguarde.Close()

    End Sub
    ''' <summary>
    ''' Gerar clausulas where para os campos passados
    ''' </summary>
    ''' <param name="astrColunasFiltro"> aray de colunas para pesquisar </param>
    ''' <returns>Sql com clausulas </returns>
    ''' <remarks></remarks>
    Private Function GetFiltrosCampoPesquisa(ByVal astrColunasFiltro) As String
        ' The criteria text is escaped with SetStringMySql and split into words. Each word becomes
        ' a parenthesised OR of LIKE tests over every column. For example, "ana" gives
        ' "(ouvidoria.id LIKE('%ana%') OR … ouvidoria.data_conclusao LIKE('%ana%'))".
        Dim strSql As String = ""
        Dim strCriterio As String

        strCriterio = txtCriterios.Text
        strCriterio = classPrincipal.SetStringMySql(strCriterio, False)
        ' Split on a single space turns empty text, or a double space, into an empty word. Its
        ' group uses LIKE('%%'), which matches any row where one of the columns is not NULL.
        Dim arrCriterio() As String = Split(strCriterio, " ")

        For Each strAux_Criterios As String In arrCriterio
            strSql &= "("

            For Each strNomeColunas As String In astrColunasFiltro
                strSql &= strNomeColunas & " LIKE('%" & strAux_Criterios & "%') OR "
            Next
            ' Removes the " OR " (four characters) left after the last column, closes the group
            ' and pads it with four spaces.
            strSql = Microsoft.VisualBasic.Left(strSql, strSql.Length - 4) & ")    "
        Next
        ' Removes the four padding spaces of the last group.
        strSql = Microsoft.VisualBasic.Left(strSql, strSql.Length - 4) & " "

        Return strSql

    End Function
    ''' <summary>
    ''' Este filtro, somente será executado quando o usuário não for da ouvidoria '2011.03.08'
    ''' Cria o filtro do setor que o usuário pertence
    ''' </summary>
    ''' <returns>Sql com clausulas</returns>
    ''' <remarks></remarks>
    Private Function GetFiltroUsuarioSetor() As String
        ' Walks text such as "A | B" segment by segment. `atual` is where the current segment
        ' starts and `ant_setor` is one past the next "|". Each trimmed segment becomes a LIKE
        ' test on the forwarding sector description, and the tests are joined with OR.
        Dim atual As Integer = 1
        Dim ant_setor As Integer = 1
        Dim strSql As String = ""
        Dim strAnt As String = ""

        ' Trace for "Comercial | Técnico". The first pass finds "|" at position 11, takes Mid(1,
        ' 11) = "Comercial |", which becomes "Comercial", and moves `atual` to 12. The second pass
        ' finds no bar, takes " Técnico" and becomes "Técnico".
        For i As Integer = 1 To Len(tstbTxtSetor.Text)
            If InStr(atual, tstbTxtSetor.Text, "|") > 0 Then
                ant_setor = InStr(atual, tstbTxtSetor.Text, "|") + 1
            Else
                ant_setor = Len(tstbTxtSetor.Text) + 1
                ' Setting the loop variable to the text length makes this pass the last one once
                ' the final segment is taken.
                i = Len(tstbTxtSetor.Text)
            End If
            strSql &= IIf(strSql.Trim <> "", " OR ", "") & "`ove`.`descricao_ouvidoria_setor`" & " LIKE '%" & classPrincipal.SetStringMySql(Mid(tstbTxtSetor.Text, atual, ant_setor - atual).Replace("|", "").Trim, False) & "%' "
            atual = ant_setor
        Next

        ' Parentheses are added only when at least one test exists. Empty box text gives an empty
        ' result, so no sector restriction is applied.
        strSql = IIf(strSql.Trim <> "", "(", "") & strSql & IIf(strSql.Trim <> "", ")", "")
        If strSql.Trim <> "" Then
            ' A record qualifies only when an `ouvidoria_controle` row for it has an
            ' `ouvidoria_encaminhamento` row whose sector description matches one of the user's
            ' sectors.
            strAnt &= " AND EXISTS(SELECT * FROM `ouvidoria_controle` `ovc`, `ouvidoria_encaminhamento` `ove` "
            strAnt &= "             WHERE `ove`.`id_ouvidoria_controle` = `ovc`.`id` "
            strAnt &= "               AND `ove`.`id_ouvidoria_controle_ouvidoria` = `ovc`.`id_ouvidoria` "
            strAnt &= "               AND `ovc`.`id_ouvidoria` = `ouvidoria`.`id` "
            strAnt &= "               AND `ove`.`id_ouvidoria_controle_ouvidoria` = `ouvidoria`.`id` "
            strAnt &= "               AND " & strSql.Trim
            strAnt &= ") "
        End If

        Return strAnt
    End Function
    ''' <summary>
    ''' Gerar clausulas where para os filtros Estado e setor
    ''' </summary>
    ''' <returns>Sql com clausulas</returns>
    ''' <remarks></remarks>
    Private Function GetFiltrosCampoFiltros() As String
        ' Visits items in list order; a checked "Todas" ends the loop with no status filter.
        ' Otherwise each fragment starts with AND and they accumulate, so several checked items
        ' must all hold at once.
        Dim strSql As String = ""
        For Each objItem As ListViewItem In lvFiltro.Items
            If objItem.Text = "Todas" And objItem.Checked Then
                Exit For
            Else
                Select Case objItem.Text
                    ' Even when unchecked, Concluídos adds `status_sub` <> 'EC'. Concluded records
                    ' are therefore hidden unless this item or "Todas" is checked; with every item
                    ' unchecked, that is the only status clause.
                    Case "Concluídos"
                        If objItem.Checked Then
                            ' Sector users see concluded records by `status_enc`. The Ouvidoria
                            ' view accepts 'EC' in either `status_sub` or `status_enc`.
                            If InStr(tstbTxtSetor.Text, "Ouvidoria") = 0 Then
                                strSql &= "AND (`ouvidoria`.`status_enc` = 'EC') "
                            Else
                                strSql &= "AND (`ouvidoria`.`status_sub` = 'EC' OR `ouvidoria`.`status_enc` = 'EC') " ' filtros setor ouvidoria a conclusão e encaminhamento setores os encerrados e pendentes para conclusão
                            End If
                        Else
                            strSql &= "AND (`ouvidoria`.`status_sub` <> 'EC') "
                        End If
                    Case "Cancelados"
                        If objItem.Checked Then
                            strSql &= "AND `ouvidoria`.`status_sub` = 'CA' "
                        End If
                    Case "Pendentes"
                        If objItem.Checked Then
                            ' Pendentes tests `status_enc` for sector users and `status_sub` for
                            ' the Ouvidoria view.
                            If InStr(tstbTxtSetor.Text, "Ouvidoria") = 0 Then
                                strSql &= "AND `ouvidoria`.`status_enc` = 'PE' "
                            Else
                                strSql &= "AND `ouvidoria`.`status_sub` = 'PE' "
                            End If
                        End If
                    Case "Encaminhados"
                        If objItem.Checked Then
                            strSql &= "AND (`ouvidoria`.`status_sub` = 'EN' OR `ouvidoria`.`status_enc` = 'PE') "
                        End If
                    ' "Todas" when unchecked, and "Suspensos", reach this case and add nothing.
                    Case Else
                End Select
            End If
        Next
        Return strSql

    End Function
    ''' <summary>
    ''' Abre o form de analise
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dtgResultado_CellContentDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgResultado.CellContentDoubleClick
        Dim frmRecOuvidoriaFinal As frmReclamacaoOuvidoriaConclusao
        Dim frmRecOuvidoria As frmReclamacaoOuvidoria
        ' Routes by Setor first, then Estado. PerformClick only raises Click when the button is
        ' enabled, so a double-click obeys the state set in dtgResultado_SelectionChanged.
        ' A NULL Setor counts as PE, as in dtgResultado_SelectionChanged.
        Dim strSetor As String = IIf(String.IsNullOrEmpty(dtgResultado("Setor", dtgResultado.CurrentRow.Index).Value.ToString), "PE", dtgResultado("Setor", dtgResultado.CurrentRow.Index).Value.ToString)
        If strSetor = "PE" Then
            tsbAtender.PerformClick()
        ElseIf dtgResultado("Estado", dtgResultado.CurrentRow.Index).Value = "PE" And strSetor = "EC" Then
            tsbConclusao.PerformClick()
        ElseIf dtgResultado("Estado", dtgResultado.CurrentRow.Index).Value = "EC" And strSetor = "EC" Then
            ' With both Estado and Setor "EC", the conclusion form opens directly instead of
            ' through tsbConclusao, which dtgResultado_SelectionChanged disables when Estado is
            ' EC.
            frmRecOuvidoriaFinal = New frmReclamacaoOuvidoriaConclusao(CLng(dtgResultado("Sequência", dtgResultado.CurrentRow.Index).Value), _
                                                    dtgResultado("Estado", dtgResultado.CurrentRow.Index).Value, _
                                                    dtgResultado("Setor", dtgResultado.CurrentRow.Index).Value)
            frmRecOuvidoriaFinal.Show(Me)
        Else
            ' Every other combination, for example Estado EN with Setor ND or CO, opens the main
            ' record form with the flag False.
            frmRecOuvidoria = New frmReclamacaoOuvidoria(CInt(dtgResultado("Sequência", dtgResultado.CurrentRow.Index).Value), _
                                                    False, _
                                                    dtgResultado("Estado", dtgResultado.CurrentRow.Index).Value, _
                                                    dtgResultado("Setor", dtgResultado.CurrentRow.Index).Value)
            frmRecOuvidoria.Show(Me)
        End If
    End Sub
    ''' <summary>
    ''' Abre o form de encaminhamento selecionando o próximo id do encaminhamento
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub tsbEncaminhar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEncaminhar.Click

        Dim frmRecOuvidoriaSetor As frmReclamacaoOuvidoriaEncaminhamento
        ' Builds the forwarding form from the current row's Sequência, Estado and Setor, with
        ' fixed 0 and empty-string trailing arguments. The button's enabled state comes from
        ' AcessoOuvidor and dtgResultado_SelectionChanged.
        frmRecOuvidoriaSetor = New frmReclamacaoOuvidoriaEncaminhamento(CInt(dtgResultado("Sequência", dtgResultado.CurrentRow.Index).Value), _
                                                    dtgResultado("Estado", dtgResultado.CurrentRow.Index).Value, _
                                                    dtgResultado("Setor", dtgResultado.CurrentRow.Index).Value, _
                                                    0, _
                                                    "")
        frmRecOuvidoriaSetor.Show(Me)

    End Sub
    ''' <summary>
    ''' Abre o form de conclusão
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub tsbConclusao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbConclusao.Click

        Dim frmRecOuvidoriaFinal As frmReclamacaoOuvidoriaConclusao
        ' Sequência is converted with CLng here, while the forwarding form receives it through
        ' CInt.
        frmRecOuvidoriaFinal = New frmReclamacaoOuvidoriaConclusao(CLng(dtgResultado("Sequência", dtgResultado.CurrentRow.Index).Value), _
                                                dtgResultado("Estado", dtgResultado.CurrentRow.Index).Value, _
                                                dtgResultado("Setor", dtgResultado.CurrentRow.Index).Value)
        frmRecOuvidoriaFinal.Show(Me)

    End Sub

    Private Sub tsbAdiamento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbAdiamento.Click

        Dim frmRecOuvidoriaAdiar As frmReclamacaoOuvidoriaAdiamento
        ' Only Sequência and Estado are passed to the postponement form.
        frmRecOuvidoriaAdiar = New frmReclamacaoOuvidoriaAdiamento(dtgResultado("Sequência", dtgResultado.CurrentRow.Index).Value, _
                                                dtgResultado("Estado", dtgResultado.CurrentRow.Index).Value)
        frmRecOuvidoriaAdiar.Show(Me)

    End Sub
    ''' <summary>
    ''' Abre o form de atendimento
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub tsbAtender_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbAtender.Click

        ' 'Nível 1' rows (`protocolo_nivel_um` = 0) open the form that starts an attendance, with
        ' the consumer and commercial classification data. Other types open the analysis form with
        ' Estado and Setor.
        If dtgResultado("Tipo", dtgResultado.CurrentRow.Index).Value = "Nível 1" Then
            Dim frmRecOuvidoriaRange As frmReclamacaoOuvidoriaAbreAtendimento
            frmRecOuvidoriaRange = New frmReclamacaoOuvidoriaAbreAtendimento(dtgResultado("Sequência", dtgResultado.CurrentRow.Index).Value, _
                                                    dtgResultado("Cód.Cons.", dtgResultado.CurrentRow.Index).Value, _
                                                    dtgResultado("Nome", dtgResultado.CurrentRow.Index).Value, _
                                                    dtgResultado("Cód Class. Comer.", dtgResultado.CurrentRow.Index).Value, _
                                                    dtgResultado("Descrição Class. Comer.", dtgResultado.CurrentRow.Index).Value)
            frmRecOuvidoriaRange.Show(Me)
        Else
            Dim frmRecOuvidoria As frmReclamacaoOuvidoriaAnalise
            frmRecOuvidoria = New frmReclamacaoOuvidoriaAnalise(dtgResultado("Sequência", dtgResultado.CurrentRow.Index).Value, _
                                                        dtgResultado("Estado", dtgResultado.CurrentRow.Index).Value, _
                                                        dtgResultado("Setor", dtgResultado.CurrentRow.Index).Value)
            frmRecOuvidoria.Show(Me)
        End If

    End Sub
    ''' <summary>
    ''' Marca todos os filtros
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub lnkMarcar_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkMarcar.LinkClicked
        ' Checking everything includes "Todas", so the next search applies no status filter at
        ' all.
        For Each Item As ListViewItem In lvFiltro.Items
            Item.Checked = True
        Next
    End Sub
    ''' <summary>
    ''' Desmarca todos os filtros
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub lnkDesmarcar_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDesmarcar.LinkClicked
        ' With everything unchecked, the next search keeps only the `status_sub` <> 'EC' clause,
        ' which hides concluded records.
        For Each Item As ListViewItem In lvFiltro.Items
            Item.Checked = False
        Next
    End Sub
    ''' <summary>
    ''' permite pesquisar pressionando enter
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtCriterios_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCriterios.KeyDown
        ' Enter in the criteria box runs the same search as the toolbar button.
        If e.KeyCode = Keys.Return Then
            Pesquisar()
        End If
    End Sub
    ''' <summary>
    ''' habilita o objeto de filtro por data
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub chkFiltrarData_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFiltrarData.CheckedChanged
        ' GroupBox2 is enabled in step with the checkbox. Pesquisar reads the pickers and radio
        ' buttons only while the box is checked.
        GroupBox2.Enabled = chkFiltrarData.Checked
    End Sub
    ''' <summary>
    ''' chama Sub pesquisar
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub tsbPesquisa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbPesquisa.Click
        Pesquisar()
    End Sub
    ''' <summary>
    ''' Limpa pesquisa, objetos de pesquisa e datas
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub tsbLimparPesquisa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbLimparPesquisa.Click

        ' Clears the criteria, date filter and grid, and resets the pickers to the current month.
        ' The checks in lvFiltro are left as they are.
        txtCriterios.Clear()
        chkFiltrarData.Checked = False
        ' Unbinding empties the grid. Nothing is shown again until the next Pesquisar.
        dtgResultado.DataSource = Nothing

        InicializaDatas()

    End Sub
    ''' <summary>
    ''' traz form para o foco e descarrega os objetos
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmControleProjeto_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Runs after the close, returning the owner to the front before the form's resources are
        ' released.
        Me.Owner.BringToFront()
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Inicializa as datas
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InicializaDatas()

        ' Uses the database server's clock, not the local one. For any day of a 30-day month, the
        ' pickers become day 1 and day 30 of that month.
        Dim dataAgora As DateTime = classPrincipal.GetDataHoraMySQL()
        DateTimePicker1.Value = DateSerial(dataAgora.Year, dataAgora.Month, 1)
        ' One month after day 1, minus one day, is the last day of the month. For example,
        ' February of a leap year gives day 29.
        DateTimePicker2.Value = DateTimePicker1.Value.AddMonths(1).AddDays(-1)

    End Sub
    ''' <summary>
    ''' Abilita a visualização de cadastros menus dependendo do setor de ouvidoria
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AcessoOuvidor()
        ' Each listed button is enabled exactly when the box contains "Ouvidoria". tsbAtender,
        ' tsbPesquisa and tsbRelatorio are not touched here. dtgResultado_SelectionChanged later
        ' overrides Encaminhar, Conclusão and Adiamento for each row.
        tsbLocalOrigem.Enabled = InStr(tstbTxtSetor.Text, "Ouvidoria") > 0
        tsbSetor.Enabled = InStr(tstbTxtSetor.Text, "Ouvidoria") > 0
        tsbUsuario.Enabled = InStr(tstbTxtSetor.Text, "Ouvidoria") > 0
        tsbUsuarioPadrao.Enabled = InStr(tstbTxtSetor.Text, "Ouvidoria") > 0
        tsbOuvidoria.Enabled = InStr(tstbTxtSetor.Text, "Ouvidoria") > 0
        tsbEncaminhar.Enabled = InStr(tstbTxtSetor.Text, "Ouvidoria") > 0
        tsbConclusao.Enabled = InStr(tstbTxtSetor.Text, "Ouvidoria") > 0
        tsbAdiamento.Enabled = InStr(tstbTxtSetor.Text, "Ouvidoria") > 0
        tsbElogios.Enabled = InStr(tstbTxtSetor.Text, "Ouvidoria") > 0
        tsbDenuncias.Enabled = InStr(tstbTxtSetor.Text, "Ouvidoria") > 0
        tsbSugestoes.Enabled = InStr(tstbTxtSetor.Text, "Ouvidoria") > 0
    End Sub

    ''' <summary>
    ''' Recomputes four action buttons from the current row's Estado and Setor. The branches are
    ''' tested in order and the first match wins. A row matching no branch leaves the buttons as
    ''' they were.
    ''' </summary>
    Private Sub dtgResultado_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtgResultado.SelectionChanged

        Dim dgr_Linha As DataGridViewRow
        Dim strStatus As String
        Dim strStatusSub As String

        dgr_Linha = dtgResultado.CurrentRow
        ' Sob o Mono, Columns.Clear (em Pesquisar) tira as colunas antes de desmarcar a linha atual.
        If dgr_Linha Is Nothing OrElse Not dtgResultado.Columns.Contains("Estado") Then Exit Sub
        ' Value.ToString of a DBNull cell is empty, so a NULL Estado or Setor is treated as "PE".
        strStatus = IIf(String.IsNullOrEmpty(dgr_Linha.Cells("Estado").Value.ToString), "PE", dgr_Linha.Cells("Estado").Value.ToString)
        strStatusSub = IIf(String.IsNullOrEmpty(dgr_Linha.Cells("Setor").Value.ToString), "PE", dgr_Linha.Cells("Setor").Value.ToString)

        ' Cancelled or concluded records allow none of the four actions.
        If strStatus = "CA" Or strStatus = "EC" Then
            tsbEncaminhar.Enabled = False
            tsbConclusao.Enabled = False
            tsbAtender.Enabled = False
            tsbAdiamento.Enabled = False
        ElseIf strStatus = "EN" And strStatusSub = "PE" Then
            tsbEncaminhar.Enabled = False 'Se a resposta não for encerrado '12/05/2010'
            tsbConclusao.Enabled = False 'Se a resposta não for encerrado '12/05/2010'
            tsbAtender.Enabled = True
            tsbAdiamento.Enabled = False
        ElseIf strStatus = "PE" Or strStatusSub = "EC" Then
            tsbEncaminhar.Enabled = IIf(InStr(tstbTxtSetor.Text, "Ouvidoria") > 0, True, False)
            tsbConclusao.Enabled = IIf(InStr(tstbTxtSetor.Text, "Ouvidoria") > 0, True, False)

            tsbAtender.Enabled = False
            tsbAdiamento.Enabled = IIf(InStr(tstbTxtSetor.Text, "Ouvidoria") > 0, True, False)
        ElseIf strStatusSub = "ND" Then
            tsbEncaminhar.Enabled = IIf(InStr(tstbTxtSetor.Text, "Ouvidoria") > 0, True, False)
            tsbConclusao.Enabled = False
            tsbAtender.Enabled = False
            tsbAdiamento.Enabled = IIf(InStr(tstbTxtSetor.Text, "Ouvidoria") > 0, True, False)
        ElseIf strStatusSub = "CO" Then
            tsbEncaminhar.Enabled = False
            tsbConclusao.Enabled = IIf(InStr(tstbTxtSetor.Text, "Ouvidoria") > 0, True, False)
            tsbAtender.Enabled = False
            tsbAdiamento.Enabled = IIf(InStr(tstbTxtSetor.Text, "Ouvidoria") > 0, True, False)
        End If
    End Sub

    Private Sub lvFiltro_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lvFiltro.ItemCheck

    End Sub

    Private Sub tsbRelatorio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbRelatorio.Click
        ' Opens the report form, passing True, as a modeless child of this form.
        Dim frmRelOuvidoria As frmRelatorioControleAtendimentos
        frmRelOuvidoria = New frmRelatorioControleAtendimentos(True)
        frmRelOuvidoria.Show(Me)
    End Sub

    ''' <summary>
    ''' Because of On Error Resume Next, any statement that fails, such as an unparsable date or a
    ''' missing column, is skipped, and the loop carries on with the next statement.
    ''' </summary>
    Private Sub PintaPrazos()

        On Error Resume Next

        ' Server time is read once per call. `datHoje` keeps it, while `datAgora` is recomputed
        ' for each row.
        Dim datAgora As Date = classPrincipal.GetDataHoraMySQL
        Dim datHoje As Date = datAgora
        Dim strSql As String = ""
        Dim dgr_Linha As DataGridViewRow
        Dim datPrazo As Date
        Dim datPrazoAviso As Date
        Dim datInclusao As Date
        ' "01/01/1900" serves as the marker for "no conclusion" and "no cancellation".
        Dim datConclusao As Date = DateValue("01/01/1900")
        Dim datCancelamento As Date = DateValue("01/01/1900")
        Dim strPrazo As String = ""
        Dim strInclusao As String = ""
        Dim strConclusao As String = ""
        Dim strStatus As String = ""
        Dim strAreaAtual As String = ""
        Dim strCancelamento As String = ""
        Dim strStatusEncaminhamento As String = ""
        Dim strSetorAtual As String = ""


        With dtgResultado
            ' Freezes the P, S and A icon columns so they stay visible when the grid scrolls
            ' sideways.
            .Columns(0).Frozen = True
            .Columns(1).Frozen = True
            .Columns(2).Frozen = True
        End With

        For Each dgr_Linha In dtgResultado.Rows
            ' Only rows on screen whose P cell is still empty are painted. After painting, P holds
            ' an image, so each row is painted once, and rows scrolled into view are painted on
            ' later ticks.
            If dgr_Linha.Displayed And String.IsNullOrEmpty(dgr_Linha.Cells("P").Value.ToString) Then
                strPrazo = IIf(String.IsNullOrEmpty(dgr_Linha.Cells("Prazo").Value.ToString), "", dgr_Linha.Cells("Prazo").Value.ToString)
                strInclusao = IIf(String.IsNullOrEmpty(dgr_Linha.Cells("Inclusão").Value.ToString), "", dgr_Linha.Cells("Inclusão").Value.ToString)
                strConclusao = IIf(String.IsNullOrEmpty(dgr_Linha.Cells("Conclusão").Value.ToString), "", dgr_Linha.Cells("Conclusão").Value.ToString)
                strCancelamento = IIf(String.IsNullOrEmpty(dgr_Linha.Cells("Cancelado").Value.ToString), "", dgr_Linha.Cells("Cancelado").Value.ToString)
                strStatus = IIf(String.IsNullOrEmpty(dgr_Linha.Cells("Situação").Value.ToString), "Incluído", dgr_Linha.Cells("Situação").Value.ToString)
                strAreaAtual = IIf(String.IsNullOrEmpty(dgr_Linha.Cells("Estado").Value.ToString), "PE", dgr_Linha.Cells("Estado").Value.ToString)
                strSetorAtual = IIf(String.IsNullOrEmpty(dgr_Linha.Cells("Setor").Value.ToString), "PE", dgr_Linha.Cells("Setor").Value.ToString)

                'Prazos
                datInclusao = IIf(IsDate(strInclusao), strInclusao, datHoje)
                ' A missing inclusion date falls back to today, and a missing deadline falls back
                ' to the inclusion date plus 15 days. For example, inclusion on day 10 with no
                ' deadline gives a deadline on day 25.
                datPrazo = IIf(IsDate(strPrazo), strPrazo, datInclusao)
                'Atualizado o prazo '15/05/2010'
                If strPrazo = "" Then datPrazo = DateAdd(DateInterval.Day, 15, datPrazo)
                ' The warning starts two days before the deadline. With a deadline on day 25, the
                ' warning day is 23: today on day 22 shows Dentro, day 24 shows Terminando and day
                ' 26 shows Fora.
                datPrazoAviso = DateAdd(DateInterval.Day, -2, datPrazo)
                ' Formatting and parsing back drops the time of day, so the comparison is by date
                ' only.
                datAgora = Convert.ToDateTime(Format(datHoje, "dd/MM/yyyy"))

                datConclusao = IIf(IsDate(strConclusao), strConclusao, "01/01/1900")
                ' Concluded records are compared at their conclusion date instead of today, so the
                ' icon shows whether they finished in time.
                If datConclusao <> DateValue("01/01/1900") Then datAgora = datConclusao

                strCancelamento = IIf(IsDate(strCancelamento), strCancelamento, "01/01/1900")
                ' Cancellation is checked after conclusion, so when both dates exist the
                ' cancellation date wins.
                If strCancelamento <> "01/01/1900" Then datAgora = CDate(strCancelamento)

                ' Fora applies only strictly after the deadline. Terminando includes the warning
                ' day itself.
                If datPrazo < datAgora Then 'Fora do Prazo
                    dgr_Linha.Cells("P").Value = imglistStatus.Images("01.png") 'Fora do Prazo
                    dgr_Linha.Cells("P").ToolTipText = "Fora do Prazo"
                ElseIf datPrazoAviso <= datAgora Then 'Terminando o prazo
                    dgr_Linha.Cells("P").Value = imglistStatus.Images("04.png")
                    dgr_Linha.Cells("P").ToolTipText = "Terminando o prazo"
                Else ' Dentro do Prazo 
                    dgr_Linha.Cells("P").Value = imglistStatus.Images("02.png") 'Dentro do Prazo
                    dgr_Linha.Cells("P").ToolTipText = "Dentro do prazo"
                End If

                'Status
                Select Case strAreaAtual
                    ' The S icon follows Estado. Unknown codes are shown as Pendente.
                    Case "CA"
                        dgr_Linha.Cells("S").Value = imglistStatus.Images("09.png") 'Cancelado
                        dgr_Linha.Cells("S").ToolTipText = "Cancelado"
                    Case "EN"
                        dgr_Linha.Cells("S").Value = imglistStatus.Images("04.png") '"Encaminhados"
                        dgr_Linha.Cells("S").ToolTipText = "Encaminhado"
                    Case "PE"
                        dgr_Linha.Cells("S").Value = imglistStatus.Images("08.png") 'Pendentes
                        dgr_Linha.Cells("S").ToolTipText = "Pendente"
                    Case "CO"
                        dgr_Linha.Cells("S").Value = imglistStatus.Images("06.png") 'Consumidor
                        dgr_Linha.Cells("S").ToolTipText = "Consumidor"
                    Case "EC"
                        dgr_Linha.Cells("S").Value = imglistStatus.Images("03.png") '"Encerrados"
                        dgr_Linha.Cells("S").ToolTipText = "Encerrado"
                    Case Else
                        dgr_Linha.Cells("S").Value = imglistStatus.Images("08.png") 'Pendentes
                        dgr_Linha.Cells("S").ToolTipText = "Pendente"
                End Select


                'Status Analise
                Select Case strSetorAtual
                    ' The A icon follows Setor. For any other Setor value, a cancelled Estado
                    ' shows the cancelled icon and anything else shows Pendente.
                    Case "ND" '"Não definido"
                        dgr_Linha.Cells("A").Value = imglistStatus.Images("10.png")
                        dgr_Linha.Cells("A").ToolTipText = "Aguardando"
                    Case "PE" 'Pendentes
                        dgr_Linha.Cells("A").Value = imglistStatus.Images("08.png")
                        dgr_Linha.Cells("A").ToolTipText = "Pendente"
                    Case "EC" 'Encerrados
                        dgr_Linha.Cells("A").Value = imglistStatus.Images("03.png")
                        dgr_Linha.Cells("A").ToolTipText = "Encerrado"
                    Case Else
                        If strAreaAtual = "CA" Then
                            dgr_Linha.Cells("A").Value = imglistStatus.Images("09.png")
                            dgr_Linha.Cells("A").ToolTipText = "Cancelado"
                        Else
                            dgr_Linha.Cells("A").Value = imglistStatus.Images("08.png")
                            dgr_Linha.Cells("A").ToolTipText = "Pendente"
                        End If
                End Select
            End If
            ' Runs for every row, painted or not, so pending clicks and repaints are processed
            ' between rows and other handlers can run in the middle of the loop.
            Application.DoEvents()
        Next

    End Sub

    ''' <summary>
    ''' The debugger steps over this handler. Icons are painted only while this form is the
    ''' application's active form.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If ActiveForm Is Me Then PintaPrazos()
    End Sub

    'Desenha as legendas na tela.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub pnlLegendas_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlLegendas.Paint
        ' Fonts are created on each paint and disposed at the end of the handler.
        Dim objFontBold As New Font("Segoe UI", 8, FontStyle.Bold), _
            objFont As New Font("Segoe UI", 8)
        ' Legend layout: columns at x 180, 360 and 600, rows at y 20, 40 and 60. Headers sit 15 px
        ' above the first row, icons at x+10 and labels at x+25, 2 px lower.
        Dim intColunaLegenda01 As Integer = 180, _
            intColunaLegenda02 As Integer = intColunaLegenda01 + 180, _
            intColunaLegenda03 As Integer = intColunaLegenda02 + 240, _
            intLinhaLegenda01 As Integer = 20, _
            intLinhaLegenda02 As Integer = intLinhaLegenda01 + 20, _
            intLinhaLegenda03 As Integer = intLinhaLegenda02 + 20, _
            intLinhaLegenda04 As Integer = intLinhaLegenda03 + 20

        ' The whole panel is cleared to the Control colour before drawing, so earlier paints do
        ' not show through.
        e.Graphics.Clear(Color.FromKnownColor(KnownColor.Control))

        'Legendas da primeira coluna
        e.Graphics.DrawString("P", objFontBold, Brushes.Black, intColunaLegenda01, intLinhaLegenda01 - 15)
        e.Graphics.DrawString("- Prazos:", objFontBold, Brushes.Black, intColunaLegenda01 + 10, intLinhaLegenda01 - 15)
        ' Uses the same image keys as PintaPrazos, so the legend matches the icons in the grid.
        e.Graphics.DrawImage(imglistStatus.Images("02.png"), intColunaLegenda01 + 10, intLinhaLegenda01)
        e.Graphics.DrawString("Dentro do Prazo", objFont, Brushes.Black, intColunaLegenda01 + 25, intLinhaLegenda01 + 2)
        e.Graphics.DrawImage(imglistStatus.Images("04.png"), intColunaLegenda01 + 10, intLinhaLegenda02)
        e.Graphics.DrawString("Terminando o Prazo", objFont, Brushes.Black, intColunaLegenda01 + 25, intLinhaLegenda02 + 2)
        e.Graphics.DrawImage(imglistStatus.Images("01.png"), intColunaLegenda01 + 10, intLinhaLegenda03)
        e.Graphics.DrawString("Fora do Prazo", objFont, Brushes.Black, intColunaLegenda01 + 25, intLinhaLegenda03 + 2)

        '	Legendas da segunda coluna
        e.Graphics.DrawLine(Pens.Black, intColunaLegenda02 - 25, intLinhaLegenda01 - 20, intColunaLegenda02 - 25, intLinhaLegenda01 + 55)
        ' A vertical separator is drawn 25 px left of this column and of the third, running from y
        ' 0 to 75.
        e.Graphics.DrawString("S", objFontBold, Brushes.Black, intColunaLegenda02, intLinhaLegenda01 - 15)
        e.Graphics.DrawString("- Situação:", objFontBold, Brushes.Black, intColunaLegenda02 + 10, intLinhaLegenda01 - 15)
        e.Graphics.DrawImage(imglistStatus.Images("09.png"), intColunaLegenda02 + 10, intLinhaLegenda01)
        e.Graphics.DrawString("Cancelado", objFont, Brushes.Black, intColunaLegenda02 + 25, intLinhaLegenda01 + 2)
        e.Graphics.DrawImage(imglistStatus.Images("04.png"), intColunaLegenda02 + 10, intLinhaLegenda02)
        e.Graphics.DrawString("Encaminhado", objFont, Brushes.Black, intColunaLegenda02 + 25, intLinhaLegenda02 + 2)
        e.Graphics.DrawImage(imglistStatus.Images("03.png"), intColunaLegenda02 + 10, intLinhaLegenda03)
        e.Graphics.DrawString("Encerrado", objFont, Brushes.Black, intColunaLegenda02 + 25, intLinhaLegenda03 + 2)

        ' Consumidor and Pendente form a second sub-column, 100 px right of the Situação icons.
        e.Graphics.DrawImage(imglistStatus.Images("06.png"), intColunaLegenda02 + 100, intLinhaLegenda01)
        e.Graphics.DrawString("Consumidor", objFont, Brushes.Black, intColunaLegenda02 + 115, intLinhaLegenda01 + 2)
        e.Graphics.DrawImage(imglistStatus.Images("08.png"), intColunaLegenda02 + 100, intLinhaLegenda02)
        e.Graphics.DrawString("Pendente", objFont, Brushes.Black, intColunaLegenda02 + 115, intLinhaLegenda02 + 2)

        '	Legendas da terceira coluna
        e.Graphics.DrawLine(Pens.Black, intColunaLegenda03 - 25, intLinhaLegenda01 - 20, intColunaLegenda03 - 25, intLinhaLegenda01 + 55)
        e.Graphics.DrawString("A", objFontBold, Brushes.Black, intColunaLegenda03, intLinhaLegenda01 - 15)
        e.Graphics.DrawString("- Andamento:", objFontBold, Brushes.Black, intColunaLegenda03 + 10, intLinhaLegenda01 - 15)
        e.Graphics.DrawImage(imglistStatus.Images("10.png"), intColunaLegenda03 + 10, intLinhaLegenda01)
        e.Graphics.DrawString("Aguardando", objFont, Brushes.Black, intColunaLegenda03 + 25, intLinhaLegenda01 + 2)
        e.Graphics.DrawImage(imglistStatus.Images("08.png"), intColunaLegenda03 + 10, intLinhaLegenda02)
        e.Graphics.DrawString("Pendente", objFont, Brushes.Black, intColunaLegenda03 + 25, intLinhaLegenda02 + 2)
        e.Graphics.DrawImage(imglistStatus.Images("03.png"), intColunaLegenda03 + 10, intLinhaLegenda03)
        e.Graphics.DrawString("Encerrado", objFont, Brushes.Black, intColunaLegenda03 + 25, intLinhaLegenda03 + 2)

        ' Only the two fonts created here are disposed. The pens, brushes and images are shared
        ' objects.
        objFontBold.Dispose()
        objFont.Dispose()

    End Sub
End Class
