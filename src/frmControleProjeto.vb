''' <summary>
''' Lists service orders from the os table together with their project records in orcamento_projeto,
''' and shows them in dtgResultado. The list is filtered by search words, checked status items and
''' an optional date range. Load sets the date pickers to the current month, fills lvFiltro through
''' MontarFiltroOS and then calls Pesquisar, which builds one SELECT joined to uc and one joined to
''' uc_nova_ligacao and combines them with UNION ALL. Timer1 keeps calling PintaPrazos, which puts
''' deadline and status icons into the P, S and A columns. Every handler reads grid cells by the
''' column aliases written in the SQL, so renaming an alias breaks them. The icons are taken from
''' imglistStatus by index, and pnlLegendas_Paint draws the legend using the same indices.
''' </summary>
Public Class frmControleProjeto

#Region "Declarações"

    ''' <summary>
    ''' Columns searched by each search word in the half of the query that joins uc. The last entry
    ''' repeats the ZLC expression from the SELECT, so a word typed in the dotted display form can
    ''' match. For example, an 11-character zlc "ABCDEFGHIJK" is compared as "ABC.DE.FGHIJK".
    ''' </summary>
    Private istrColunasFiltro() As String = {"os.id", "orcamento_projeto.id", "os.nome", "os.data", "os.id_consumidor", "os.id_uc", "os.id_class_comercial", "os.descr_class_comercial", "os.ti", "os.solicitante", "os.descricao_motivo", "CONCAT(LEFT(uc.zlc, 3), '.', MID(uc.zlc, 4, 2), '.', RIGHT(uc.zlc, 6))"}
    ''' <summary>
    ''' Same list as istrColunasFiltro except for the last entry, which formats uc_nova_ligacao.zlc
    ''' instead of uc.zlc. This is needed because that half of the UNION joins a different table.
    ''' </summary>
    Private istrColunasFiltroUCNovaLigacao() As String = {"os.id", "orcamento_projeto.id", "os.nome", "os.data", "os.id_consumidor", "os.id_uc", "os.id_class_comercial", "os.descr_class_comercial", "os.ti", "os.solicitante", "os.descricao_motivo", "CONCAT(LEFT(uc_nova_ligacao.zlc, 3), '.', MID(uc_nova_ligacao.zlc, 4, 2), '.', RIGHT(uc_nova_ligacao.zlc, 6))"}

    '// Sob o Mono não há user32: a janela ativa da thread é a do formulário ativo.
    Private Function GetActiveWindow() As IntPtr
        ' Gives IntPtr.Zero when no form of the application is active, so the comparison in
        ' Timer1_Tick fails and no painting happens.
        Return If(Form.ActiveForm Is Nothing, IntPtr.Zero, Form.ActiveForm.Handle)
    End Function
#End Region

#Region "Métodos"

    ''' <summary>
    ''' Fills the status filter list. The item texts must match exactly the strings that
    ''' GetFiltrosCampoFiltros compares against, or a checked item adds no condition. Only "Enviado
    ''' Projeto" starts checked, so the search run from Load shows only orders whose os.status is
    ''' 'Em Projeto'.
    ''' </summary>
    Private Sub MontarFiltroOS()
        Dim liItemLista As ListViewItem
        Dim lstrValor As String

        ' "Todas" is added first, and this order matters: GetFiltrosCampoFiltros stops at "Todas"
        ' when it is checked, so no other item is read.
        lvFiltro.Items.Add("Todas")
        lvFiltro.Items.Add("Enviado Projeto")
        lvFiltro.Items.Add("Cancelados")
        lvFiltro.Items.Add("Aprovados")
        lvFiltro.Items.Add("Suspensos")
        lvFiltro.Items.Add("Reprovados")
        lvFiltro.Items.Add("Pendentes")

        lvFiltro.Items.Add("Orçando")
        lvFiltro.Items.Add("Em Planejamento")
        lvFiltro.Items.Add("Em Execução")
        lvFiltro.Items.Add("Executados")
        lvFiltro.Items.Add("Finalizados")

        ' Sets the initial check state of each item by its text. Every item except "Enviado
        ' Projeto" ends unchecked.
        For Each liItemLista In lvFiltro.Items
            lstrValor = liItemLista.Text
            If lstrValor = "Todas" Then
                liItemLista.Checked = False
            ElseIf lstrValor = "Enviado Projeto" Then
                liItemLista.Checked = True
            ElseIf lstrValor = "Cancelados" Then
                liItemLista.Checked = False
            ElseIf lstrValor = "Aprovados" Then
                liItemLista.Checked = False
            ElseIf lstrValor = "Suspensos" Then
                liItemLista.Checked = False
            ElseIf lstrValor = "Reprovados" Then
                liItemLista.Checked = False
            ElseIf lstrValor = "Pendentes" Then
                liItemLista.Checked = False

            ElseIf lstrValor = "Orçando" Then
                liItemLista.Checked = False
            ElseIf lstrValor = "Em Planejamento" Then
                liItemLista.Checked = False
            ElseIf lstrValor = "Em Execução" Then
                liItemLista.Checked = False
            ElseIf lstrValor = "Executados" Then
                liItemLista.Checked = False
            ElseIf lstrValor = "Finalizados" Then
                liItemLista.Checked = False
            End If
        Next
    End Sub

    ''' <summary>
    ''' Builds and runs the grid query. The text parts below are joined in a fixed order, so each
    ''' fragment's leading keyword or trailing "AND" depends on what comes next to it. The wait form
    ''' is owned by this form and is closed after FillDataGrid returns.
    ''' </summary>
    Public Sub Pesquisar()
        Dim frmAguarde As New Apoio.UI.frmAguarde
        frmAguarde.Show(Me)

        Dim lstrSQLConsulta As String = ""

        Dim lstrSQL As String = ""
        Dim lstrSQLCampos As String = ""
        Dim lstrSQLFrom As String = ""

        Dim lstrSQLCampos_UC As String = ""
        Dim lstrSQLCampos_UC_Nova_Ligacao As String = ""

        Dim lstrSQLLeftjoin_UC As String = ""
        Dim lstrSQLLeftjoin_UC_Nova_Ligacao As String = ""

        Dim lstrSQLWhere_UC As String = ""
        Dim lstrSQLWhere_UC_Nova_Ligacao As String = ""

        Dim lstrSQLFiltroGeral As String = ""
        Dim lstrSQLFiltro As String = ""
        Dim lstrSQLFiltro_UC_Nova_Ligacao As String = ""

        ' lstrSQL holds the leading columns shared by both halves of the UNION. P, S and A are all
        ' read from os.img_prazo. PintaPrazos only paints a row whose P cell gives an empty
        ' string, and DBNull.ToString gives one, so a NULL img_prazo leaves the row ready to be
        ' painted.
        lstrSQL += "SELECT " & vbNewLine

        lstrSQL += " " & "`os`.`img_prazo` `P`, " & vbNewLine
        lstrSQL += " " & "`os`.`img_prazo` `S`, " & vbNewLine
        lstrSQL += " " & "`os`.`img_prazo` `A`, " & vbNewLine
        lstrSQL += " " & "`os`.sequencia_os `Seq.`, " & vbNewLine
        lstrSQL += " " & "`os`.`id` `Protocolo`, " & vbNewLine
        lstrSQL += " " & "`os`.`id_sub` `Sub`, " & vbNewLine
        lstrSQL += " " & "`os`.`data` `Solicitado`, " & vbNewLine
        lstrSQL += " " & "`os`.`id_consumidor` `Cód Cons.`, " & vbNewLine
        lstrSQL += " " & "`os`.`id_uc` `Cód UC`, " & vbNewLine

        ' ZLC column for the uc half. Both halves must give the same number and order of columns
        ' for UNION ALL, so this column sits between "Cód UC" and "Nome" in each.
        lstrSQLCampos_UC += " " & "CONCAT(LEFT(`uc`.`zlc`, 3), '.', MID(`uc`.`zlc`, 4, 2), '.', RIGHT(`uc`.`zlc`, 6)) `ZLC`, " & vbNewLine

        lstrSQLCampos_UC_Nova_Ligacao += " " & "CONCAT(LEFT(`uc_nova_ligacao`.`zlc`, 3), '.', MID(`uc_nova_ligacao`.`zlc`, 4, 2), '.', RIGHT(`uc_nova_ligacao`.`zlc`, 6)) AS `ZLC`, " & vbNewLine

        ' lstrSQLCampos holds the remaining columns, then the FROM clause. The last column has no
        ' trailing comma because FROM is appended right after it.
        lstrSQLCampos += " " & "`os`.`nome` `Nome`," & vbNewLine
        lstrSQLCampos += " " & "`os`.`id_class_comercial` `Cód Class. Comer.`, " & vbNewLine
        lstrSQLCampos += " " & "`os`.`descr_class_comercial` `Descrição Sol. Serviço`, " & vbNewLine
        lstrSQLCampos += " " & "`os`.`ti` `TI`, " & vbNewLine
        lstrSQLCampos += " " & "`os`.`status` `Sit.O.S.`, " & vbNewLine
        lstrSQLCampos += " " & "`orcamento_projeto`.`id` `Cód.Proj.`, " & vbNewLine
        lstrSQLCampos += " " & "`orcamento_projeto`.`data_inicio` `Inicio`, " & vbNewLine
        lstrSQLCampos += " " & "`orcamento_projeto`.`data_limite` `Limite`, " & vbNewLine
        lstrSQLCampos += " " & "`orcamento_projeto`.`data_conclusao` `Conclusão`, " & vbNewLine
        lstrSQLCampos += " " & "`orcamento_projeto`.`data_cancelamento` `Cancelado`, " & vbNewLine
        lstrSQLCampos += " " & "`orcamento_projeto`.`descricao` `Descrição`, " & vbNewLine
        lstrSQLCampos += " " & "`orcamento_projeto`.`descricao_motivo` `Motivo`, " & vbNewLine
        lstrSQLCampos += " " & "`orcamento_projeto`.`descricao_obra` `Obra`, " & vbNewLine
        lstrSQLCampos += " " & "`orcamento_projeto`.`descricao_sistema` `Sistema`, " & vbNewLine
        lstrSQLCampos += " " & "`orcamento_projeto`.`descricao_modulo` `Modulo`, " & vbNewLine
        lstrSQLCampos += " " & "`orcamento_projeto`.`descricao_rede` `Rede`, " & vbNewLine
        lstrSQLCampos += " " & "`orcamento_projeto`.`status` `Situação` " & vbNewLine


        ' Table names are qualified with the database names held in classPrincipal. os comes from
        ' mySqlDataBase and orcamento_projeto from strBD_Almox.
        lstrSQLCampos += " " & "FROM " & Modulos.classPrincipal.mySqlDataBase & ".`os` " & vbNewLine
        ' The ON clause refers only to os and uc. In MySQL a comma join binds more loosely than
        ' LEFT JOIN, so this join attaches to os before ", orcamento_projeto" is added. An ON
        ' clause naming orcamento_projeto would fail there.
        lstrSQLLeftjoin_UC += " " & "LEFT OUTER JOIN " & Modulos.classPrincipal.mySqlDataBase & ".`uc` ON (`os`.`id_uc` = `uc`.`id` AND `os`.`uc_nova_ligacao` = 0) " & vbNewLine
        lstrSQLLeftjoin_UC_Nova_Ligacao += " " & "LEFT OUTER JOIN " & Modulos.classPrincipal.mySqlDataBase & ".`uc_nova_ligacao` ON (`os`.`id_uc` = `uc_nova_ligacao`.`id` AND `os`.`uc_nova_ligacao` = 1)" & vbNewLine

        ' orcamento_projeto is joined by comma, and its link to os is set in the WHERE clause that
        ' follows. An order with no project record is therefore left out of the result.
        lstrSQLFrom += " " & ", " & Modulos.classPrincipal.strBD_Almox & ".`orcamento_projeto` " & vbNewLine

        lstrSQLFrom += " " & "WHERE `os`.`id` = `orcamento_projeto`.`protocolo` " & vbNewLine
        lstrSQLFrom += " " & "  AND `os`.`id_sub` = `orcamento_projeto`.`protocolo_sub` " & vbNewLine

        ' Each half ends its WHERE with "AND " so the keyword filter can follow directly. The flag
        ' value also keeps each order in only one half, and a uc_nova_ligacao value other than 0
        ' or 1 matches neither half.
        lstrSQLWhere_UC += " " & "  AND `os`.`uc_nova_ligacao` = 0 AND " & vbNewLine
        lstrSQLWhere_UC_Nova_Ligacao += " " & "  AND `os`.`uc_nova_ligacao` = 1 AND " & vbNewLine

        ' The keyword filter is built twice, once per column list, because the ZLC column refers
        ' to a different table in each half. GetFiltrosCampoPesquisa always returns at least one
        ' parenthesized group, which is what completes the trailing "AND".
        lstrSQLFiltro += GetFiltrosCampoPesquisa(istrColunasFiltro)
        lstrSQLFiltro_UC_Nova_Ligacao += GetFiltrosCampoPesquisa(istrColunasFiltroUCNovaLigacao)

        ' lstrSQLFiltroGeral is still empty here, so the IIf adds no line break. The status filter
        ' either is empty or starts with "AND", and the same text is used by both halves.
        lstrSQLFiltroGeral += IIf(lstrSQLFiltroGeral.Trim <> "", vbNewLine, "") & GetFiltrosCampoFiltros()

        'Data OS
        If chkFiltrarData.Checked Then
            ' The range covers whole days: from 00:00:00 on the first picker's day to 23:59:59 on
            ' the second picker's day, both inclusive. The time parts of the pickers are dropped
            ' by the yyyy-MM-dd format.
            If rbDataSolicitacao.Checked Then
                lstrSQLFiltroGeral += IIf(lstrSQLFiltroGeral.Trim <> "", vbNewLine, "") & " AND `os`.`data` BETWEEN '" & Format(DateTimePicker1.Value, "yyyy-MM-dd") & " 00:00:00' AND '" & Format(DateTimePicker2.Value, "yyyy-MM-dd") & " 23:59:59' "
            End If

            If rbDataConclusao.Checked Then
                ' This option filters on os.data_conclusao, not on the project's "Conclusão"
                ' column shown in the grid.
                lstrSQLFiltroGeral += IIf(lstrSQLFiltroGeral.Trim <> "", vbNewLine, "") & " AND `os`.`data_conclusao` BETWEEN '" & Format(DateTimePicker1.Value, "yyyy-MM-dd") & " 00:00:00' AND '" & Format(DateTimePicker2.Value, "yyyy-MM-dd") & " 23:59:59' "
            End If
        End If

        ' The first half is uc rows (flag 0). UNION ALL keeps every row from both halves with no
        ' duplicate removal. The column names of the result come from the first half's aliases.
        lstrSQLConsulta = lstrSQL & lstrSQLCampos_UC & lstrSQLCampos & lstrSQLLeftjoin_UC & lstrSQLFrom & lstrSQLWhere_UC & lstrSQLFiltro & lstrSQLFiltroGeral
        lstrSQLConsulta += " UNION ALL "
        lstrSQLConsulta = lstrSQLConsulta & lstrSQL & lstrSQLCampos_UC_Nova_Ligacao & lstrSQLCampos & lstrSQLLeftjoin_UC_Nova_Ligacao & lstrSQLFrom & lstrSQLWhere_UC_Nova_Ligacao & lstrSQLFiltro_UC_Nova_Ligacao & lstrSQLFiltroGeral


        ' Columns are cleared so the grid rebuilds them from the new result. PintaPrazos and the
        ' buttons then find cells by these alias names.
        dtgResultado.Columns.Clear()
        Modulos.classMySQL.FillDataGrid(lstrSQLConsulta, dtgResultado)
        frmAguarde.Close()
    End Sub

    ''' <summary>
    ''' The parameter is untyped and so is treated as Object, and For Each walks whichever array is
    ''' passed. Search words are split on single spaces. Each word becomes a parenthesized OR over
    ''' every column, and the groups are joined with AND. For example, "abc 12" over columns a and b
    ''' gives "(a LIKE('%abc%') OR b LIKE('%abc%')) AND (a LIKE('%12%') OR b LIKE('%12%'))". Empty
    ''' text, or two spaces in a row, gives a word of "" and so LIKE('%%'), which matches any
    ''' non-NULL value.
    ''' </summary>
    Private Function GetFiltrosCampoPesquisa(ByVal astrColunasFiltro) As String
        Dim lstrSQLFiltro As String = ""
        Dim lstrCriterios As String = txtCriterios.Text

        lstrCriterios = Modulos.classPrincipal.SetStringMySql(lstrCriterios, False)

        Dim astrPalavrasChave() As String = Split(lstrCriterios, " ")
        Dim lstrPalavra As String
        Dim lstrCampoPesquisado As String


        For Each lstrPalavra In astrPalavrasChave
            lstrSQLFiltro += "("
            For Each lstrCampoPesquisado In astrColunasFiltro
                lstrSQLFiltro += lstrCampoPesquisado & " LIKE('%" & lstrPalavra & "%') OR "
            Next
            ' Cutting 4 characters removes the last " OR " before the group is closed.
            lstrSQLFiltro = Microsoft.VisualBasic.Left(lstrSQLFiltro, lstrSQLFiltro.Length - 4) & ") AND "
        Next
        ' Cutting 4 characters removes the trailing "AND " and leaves ") " plus the added space.
        lstrSQLFiltro = Microsoft.VisualBasic.Left(lstrSQLFiltro, lstrSQLFiltro.Length - 4) & " "

        Return lstrSQLFiltro
    End Function

    ''' <summary>
    ''' Turns the checked list items into SQL. "Enviado Projeto" adds its own AND on os.status.
    ''' Every other checked item is ORed into one group on orcamento_projeto.status. If nothing is
    ''' checked, the function returns "" and no status condition is applied. So marking all items
    ''' (which checks "Todas") and unmarking all items both give no status restriction.
    ''' </summary>
    Private Function GetFiltrosCampoFiltros() As String
        Dim liItemLista As ListViewItem
        Dim lstrValor As String
        Dim lstrSQLFiltro As String = ""
        Dim lstrSQLStatus As String = ""


        For Each liItemLista In lvFiltro.Items
            ' Leaving the loop skips every item after "Todas". Because MontarFiltroOS adds "Todas"
            ' first, a checked "Todas" cancels all other choices.
            If liItemLista.Text = "Todas" And liItemLista.Checked Then
                Exit For
                'Todas as OSs
            Else
                lstrValor = liItemLista.Text

                'Cancelado/Aprovado/Suspenso/Reprovado/Pendente
                If lstrValor = "Enviado Projeto" Then
                    If liItemLista.Checked Then
                        lstrSQLFiltro += "AND `os`.`status` = 'Em Projeto' "
                    End If
                ElseIf lstrValor = "Cancelados" Then
                    If liItemLista.Checked Then
                        lstrSQLStatus += "OR `orcamento_projeto`.`status` = 'CA' "
                    End If
                ElseIf lstrValor = "Aprovados" Then
                    If liItemLista.Checked Then
                        lstrSQLStatus += "OR `orcamento_projeto`.`status` = 'AP' "
                    End If
                ElseIf lstrValor = "Suspensos" Then
                    If liItemLista.Checked Then
                        lstrSQLStatus += "OR `orcamento_projeto`.`status` = 'SU' "
                    End If
                ElseIf lstrValor = "Reprovados" Then
                    If liItemLista.Checked Then
                        lstrSQLStatus += "OR `orcamento_projeto`.`status` = 'RE' "
                    End If
                ElseIf lstrValor = "Pendentes" Then
                    If liItemLista.Checked Then
                        lstrSQLStatus += "OR `orcamento_projeto`.`status` = 'PE' "
                    End If

                    'Orçando
                ElseIf lstrValor = "Orçando" Then
                    If liItemLista.Checked Then
                        lstrSQLStatus += "OR `orcamento_projeto`.`status` = 'OR' "
                    End If
                ElseIf lstrValor = "Em Planejamento" Then
                    If liItemLista.Checked Then
                        lstrSQLStatus += "OR `orcamento_projeto`.`status` = 'EP' "
                    End If
                ElseIf lstrValor = "Em Execução" Then
                    If liItemLista.Checked Then
                        lstrSQLStatus += "OR `orcamento_projeto`.`status` = 'EE' "
                    End If
                ElseIf lstrValor = "Executados" Then
                    If liItemLista.Checked Then
                        lstrSQLStatus += "OR `orcamento_projeto`.`status` = 'EX' "
                    End If
                ElseIf lstrValor = "Finalizados" Then
                    If liItemLista.Checked Then
                        lstrSQLStatus += "OR `orcamento_projeto`.`status` = 'PF' "
                    End If
                End If
            End If
        Next

        ' Mid from position 4 drops the first "OR ". For example, with Cancelados and Aprovados
        ' checked this gives "AND (`orcamento_projeto`.`status` = 'CA' OR
        ' `orcamento_projeto`.`status` = 'AP' ) ".
        If lstrSQLStatus <> "" Then
            lstrSQLFiltro += "AND (" & Mid(lstrSQLStatus, 4) & ") "
        End If

        Return lstrSQLFiltro
    End Function

    ''' <summary>
    ''' Called on each timer tick while this form is active. For each displayed row whose P cell is
    ''' still empty, it sets the deadline icon in P and the status icons in S and A. A painted P
    ''' cell no longer gives an empty string, so later ticks skip that row, and rows scrolled into
    ''' view are painted on the next tick. On Error Resume Next makes any runtime error move on to
    ''' the next statement instead of stopping the loop.
    ''' </summary>
    <DebuggerStepThrough()> _
    Private Sub PintaPrazos()
        On Error Resume Next
        Dim mdatHoraSistema As Date = Modulos.classPrincipal.GetDataHoraMySQL()
        ' Formatting as dd/MM/yyyy and parsing the text back drops the time of day.
        ' Convert.ToDateTime parses that text with the current culture.
        Dim ldatDataSistema As Date = Convert.ToDateTime(Format(mdatHoraSistema, "dd/MM/yyyy"))
        Dim mdatDataAtual As Date
        Dim mdatDataPrazoLimite As Date
        Dim lstrZlc As String = ""
        Dim lstrDataOS As String = ""
        Dim ldatInicio As Date
        Dim ldatLimite As Date
        Dim ldatDataConclusao As Date
        Dim ldatDataCancelado As Date
        Dim lstrStatusOS As String

        'Defualt
        ldatInicio = DateValue("01/01/1900")
        ldatLimite = DateValue("01/01/1900")
        mdatDataPrazoLimite = DateValue("01/01/1900")
        ldatDataConclusao = DateValue("01/01/1900")
        ldatDataCancelado = DateValue("01/01/1900")

        Dim lstrInicio As String = ""
        Dim lstrLimite As String = ""
        Dim lstrConclusao As String = ""
        Dim lstrCancelado As String = ""
        Dim lstrStatus As String = ""

        With dtgResultado
            ' Freezes the first three columns, which are P, S and A by their order in the SELECT,
            ' so the icons stay visible during horizontal scrolling. This runs on every tick.
            .Columns(0).Frozen = True
            .Columns(1).Frozen = True
            .Columns(2).Frozen = True
        End With

        For Each dtg As DataGridViewRow In dtgResultado.Rows
            If dtg.Displayed And String.IsNullOrEmpty(dtg.Cells("P").Value.ToString) Then

                lstrInicio = IIf(String.IsNullOrEmpty(dtg.Cells("Inicio").Value.ToString), "", dtg.Cells("Inicio").Value.ToString)
                lstrLimite = IIf(String.IsNullOrEmpty(dtg.Cells("Limite").Value.ToString), "", dtg.Cells("Limite").Value.ToString)
                lstrConclusao = IIf(String.IsNullOrEmpty(dtg.Cells("Conclusão").Value.ToString), "", dtg.Cells("Conclusão").Value.ToString)
                lstrCancelado = IIf(String.IsNullOrEmpty(dtg.Cells("Cancelado").Value.ToString), "", dtg.Cells("Cancelado").Value.ToString)
                ' A row with no project status is treated as "PE" (Pendente).
                lstrStatus = IIf(String.IsNullOrEmpty(dtg.Cells("Situação").Value.ToString), "PE", dtg.Cells("Situação").Value.ToString)

                lstrZlc = IIf(String.IsNullOrEmpty(dtg.Cells("Cód UC").Value.ToString), "", dtg.Cells("Cód UC").Value.ToString)

                ' A missing or invalid request date falls back to 1900-01-01. This value is used
                ' as the "no date" marker throughout the method.
                mdatDataAtual = IIf(IsDate(dtg.Cells("Solicitado").Value), dtg.Cells("Solicitado").Value, "01/01/1900")
                ' Fallback chain: the start is Inicio, or else the request date. The limit is
                ' Limite, or else that start.
                ldatInicio = IIf(IsDate(lstrInicio), lstrInicio, mdatDataAtual)
                ldatLimite = IIf(IsDate(lstrLimite), lstrLimite, ldatInicio)


                ' With no Limite, the limit is the start plus 120 days. For example, a request on
                ' day 0 with no start and no limit gets a limit of day 120.
                If lstrLimite = "" Then
                    ldatLimite = DateAdd(DateInterval.Day, 120, ldatLimite)
                End If

                ' The warning window opens 2 days before the limit. With a limit on day 120 the
                ' warning starts on day 118.
                mdatDataPrazoLimite = DateAdd(DateInterval.Day, -2, ldatLimite)

                ' The reference date is today by server time. It is replaced by the conclusion
                ' date and then by the cancellation date, so a cancelled row is judged on the day
                ' it was cancelled even if it also has a conclusion.
                mdatHoraSistema = ldatDataSistema

                ldatDataConclusao = IIf(IsDate(lstrConclusao), lstrConclusao, "01/01/1900")

                If ldatDataConclusao <> "01/01/1900" Then
                    mdatHoraSistema = ldatDataConclusao
                End If

                ldatDataCancelado = IIf(IsDate(lstrCancelado), lstrCancelado, "01/01/1900")

                If ldatDataCancelado <> "01/01/1900" Then
                    mdatHoraSistema = ldatDataCancelado
                End If

                ' With a limit on day 120: a reference day of 121 or later gives "Fora do Prazo",
                ' days 118 to 120 give "Terminando o prazo", and day 117 or earlier gives "Dentro
                ' do prazo".
                If ldatLimite < mdatHoraSistema Then
                    dtg.Cells("P").Value = imglistStatus.Images.Item(0)
                    dtg.Cells("P").ToolTipText = "Fora do Prazo"
                ElseIf mdatDataPrazoLimite <= mdatHoraSistema Then
                    dtg.Cells("P").Value = imglistStatus.Images.Item(1)
                    dtg.Cells("P").ToolTipText = "Terminando o prazo"
                Else
                    dtg.Cells("P").Value = imglistStatus.Images.Item(2)
                    dtg.Cells("P").ToolTipText = "Dentro do prazo"
                End If

                ' S shows the approval state and A shows progress. CA marks both as cancelled. AP,
                ' SU and RE set S and leave A as Pendente. OR, EP, EE, EX and PF set S to Aprovado
                ' and A to the stage. Any other code is shown like PE. The indices must match
                ' those used in pnlLegendas_Paint.
                Select Case lstrStatus

                    'Cancelado
                    Case "CA"
                        dtg.Cells("S").Value = imglistStatus.Images.Item(0)
                        dtg.Cells("S").ToolTipText = "Cancelado"
                        dtg.Cells("A").Value = imglistStatus.Images.Item(0)
                        dtg.Cells("A").ToolTipText = "Cancelado"

                        'Aprovado
                    Case "AP"
                        dtg.Cells("S").Value = imglistStatus.Images.Item(3)
                        dtg.Cells("S").ToolTipText = "Aprovado"
                        dtg.Cells("A").Value = imglistStatus.Images.Item(5)
                        dtg.Cells("A").ToolTipText = "Pendente"

                        'Suspenso 
                    Case "SU"
                        dtg.Cells("S").Value = imglistStatus.Images.Item(7)
                        dtg.Cells("S").ToolTipText = "Suspenso"
                        dtg.Cells("A").Value = imglistStatus.Images.Item(5)
                        dtg.Cells("A").ToolTipText = "Pendente"

                        'Reprovado
                    Case "RE"
                        dtg.Cells("S").Value = imglistStatus.Images.Item(6)
                        dtg.Cells("S").ToolTipText = "Reprovado"
                        dtg.Cells("A").Value = imglistStatus.Images.Item(5)
                        dtg.Cells("A").ToolTipText = "Pendente"

                        'Pendente
                    Case "PE"
                        dtg.Cells("S").Value = imglistStatus.Images.Item(5)
                        dtg.Cells("S").ToolTipText = "Pendente"
                        dtg.Cells("A").Value = imglistStatus.Images.Item(5)
                        dtg.Cells("A").ToolTipText = "Pendente"

                        'Orçando
                    Case "OR"
                        dtg.Cells("A").Value = imglistStatus.Images.Item(4)
                        dtg.Cells("A").ToolTipText = "Orçando"
                        dtg.Cells("S").Value = imglistStatus.Images.Item(3)
                        dtg.Cells("S").ToolTipText = "Aprovado"

                        'Em Planejamento
                    Case "EP"
                        dtg.Cells("A").Value = imglistStatus.Images.Item(7)
                        dtg.Cells("A").ToolTipText = "Em Planejamento"
                        dtg.Cells("S").Value = imglistStatus.Images.Item(3)
                        dtg.Cells("S").ToolTipText = "Aprovado"

                        'Em Execução
                    Case "EE"
                        dtg.Cells("A").Value = imglistStatus.Images.Item(1)
                        dtg.Cells("A").ToolTipText = "Em Execução"
                        dtg.Cells("S").Value = imglistStatus.Images.Item(3)
                        dtg.Cells("S").ToolTipText = "Aprovado"

                        'Executado
                    Case "EX"
                        dtg.Cells("A").Value = imglistStatus.Images.Item(2)
                        dtg.Cells("A").ToolTipText = "Executado"
                        dtg.Cells("S").Value = imglistStatus.Images.Item(3)
                        dtg.Cells("S").ToolTipText = "Aprovado"

                        'Projeto Finalizado
                    Case "PF"
                        dtg.Cells("A").Value = imglistStatus.Images.Item(3)
                        dtg.Cells("A").ToolTipText = "Projeto Finalizado"
                        dtg.Cells("S").Value = imglistStatus.Images.Item(3)
                        dtg.Cells("S").ToolTipText = "Aprovado"

                    Case Else
                        dtg.Cells("A").Value = imglistStatus.Images.Item(5)
                        dtg.Cells("A").ToolTipText = "Pendente"
                        dtg.Cells("S").Value = imglistStatus.Images.Item(5)
                        dtg.Cells("S").ToolTipText = "Pendente"

                End Select
            End If

            ' Lets pending UI messages, such as clicks and scrolling, be handled between rows
            ' while the loop runs.
            System.Windows.Forms.Application.DoEvents()
        Next
    End Sub

    ''' <summary>
    ''' Opens the project release form as a modal dialog for the current row, passing protocol,
    ''' sub-protocol, project status, order status and this form.
    ''' </summary>
    Private Sub dtgResultado_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgResultado.CellDoubleClick
        Dim frmLiberarProjeto As frmOrdemServicoProjetoLiberar
        Dim lintProtocolo As Long
        Dim lintSubProtocolo As Integer
        Dim lstrStatusSubOS, lstrStatusOS As String

        ' Acts only when exactly one whole row is selected, but the values are read from
        ' CurrentRow. Cell values are converted implicitly to Long, Integer and String.
        If dtgResultado.SelectedRows.Count = 1 Then
            lintProtocolo = dtgResultado.Item("Protocolo", dtgResultado.CurrentRow.Index).Value
            lintSubProtocolo = dtgResultado.Item("Sub", dtgResultado.CurrentRow.Index).Value
            lstrStatusSubOS = dtgResultado.Item("Situação", dtgResultado.CurrentRow.Index).Value
            lstrStatusOS = dtgResultado.Item("Sit.O.S.", dtgResultado.CurrentRow.Index).Value

            frmLiberarProjeto = New frmOrdemServicoProjetoLiberar(lintProtocolo, lintSubProtocolo, lstrStatusSubOS, lstrStatusOS, Me)
            frmLiberarProjeto.ShowDialog(Me)
        End If

    End Sub

#End Region

#Region "Eventos Controles"

    ''' <summary>
    ''' Checking every item also checks "Todas", so GetFiltrosCampoFiltros stops at once and no
    ''' status filter is applied.
    ''' </summary>
    Private Sub lnkMarcar_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkMarcar.LinkClicked
        Dim liItemLista As ListViewItem
        For Each liItemLista In lvFiltro.Items
            liItemLista.Checked = True
        Next
    End Sub

    ''' <summary>
    ''' With no item checked, GetFiltrosCampoFiltros returns "" and the search is again unrestricted
    ''' by status.
    ''' </summary>
    Private Sub lnkDesmarcar_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDesmarcar.LinkClicked
        Dim liItemLista As ListViewItem
        For Each liItemLista In lvFiltro.Items
            liItemLista.Checked = False
        Next
    End Sub

    Private Sub txtCriterios_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCriterios.KeyDown
        If e.KeyCode = Keys.Enter Then
            Pesquisar()
        End If
    End Sub

    ''' <summary>
    ''' Paints only while this form is the active form. While a modal dialog opened from here is in
    ''' front, or the application is in the background, no icons are painted.
    ''' </summary>
    <DebuggerStepThrough()> _
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If GetActiveWindow() = Me.Handle Then
            PintaPrazos()
        End If
    End Sub

#End Region

#Region "Eventos Tela"

    ''' <summary>
    ''' The date pickers and radio buttons in GroupBox2 can only be used while date filtering is on.
    ''' Pesquisar reads them only when the box is checked.
    ''' </summary>
    Private Sub chkFiltrarData_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFiltrarData.CheckedChanged
        GroupBox2.Enabled = chkFiltrarData.Checked
    End Sub

    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub btPesquisa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesquisa.Click
        Pesquisar()
    End Sub

    ''' <summary>
    ''' Resets the search controls and empties the grid without running a new query. The pickers go
    ''' back to the current month by server time. In a 28-day month that is day 1 to day 28, because
    ''' the end date is the first day plus one month minus one day.
    ''' </summary>
    Private Sub btLimparPesquisa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btLimparPesquisa.Click
        Dim ldatDataHora As Date = Modulos.classPrincipal.GetDataHoraMySQL()

        txtCriterios.Clear()
        chkFiltrarData.Checked = False
        DateTimePicker1.Value = DateSerial(ldatDataHora.Year, ldatDataHora.Month, 1)
        DateTimePicker2.Value = (DateTimePicker1.Value.AddMonths(1)).AddDays(-1)
        dtgResultado.DataSource = Nothing

    End Sub

    Private Sub frmControleProjeto_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        txtCriterios.Select()
    End Sub

    ''' <summary>
    ''' Assumes the form was shown with an owner. Me.Owner is used without a check.
    ''' </summary>
    Private Sub frmControleProjeto_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Owner.BringToFront()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' The order matters. MontarFiltroOS must fill lvFiltro before Pesquisar reads it through
    ''' GetFiltrosCampoFiltros, and the pickers get their values before the search even though the
    ''' date filter is not yet checked.
    ''' </summary>
    Private Sub frmControleProjeto_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim ldatDataHora As Date = Modulos.classPrincipal.GetDataHoraMySQL()

        DateTimePicker1.Value = DateSerial(ldatDataHora.Year, ldatDataHora.Month, 1)
        DateTimePicker2.Value = (DateTimePicker1.Value.AddMonths(1)).AddDays(-1)

        MontarFiltroOS()
        Pesquisar()

        txtCriterios.Focus()
        txtCriterios.SelectAll()
    End Sub

    ''' <summary>
    ''' Draws the icon legend in three blocks: P at x 10, S at x 190 and A at x 430, with rows at y
    ''' 20, 40 and 60. Each image index and label here must match the index and tooltip that
    ''' PintaPrazos gives the same state. The two fonts are created on each paint and disposed at
    ''' the end.
    ''' </summary>
    Private Sub pnlLegendas_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlLegendas.Paint
        Dim myFont As New Font("Segoe UI", 8, FontStyle.Bold)
        Dim normalFont As New Font("Segoe UI", 8)

        Dim StartLeft As Integer = 10
        Dim StartLeftB As Integer = StartLeft + 180
        Dim StartLeftC As Integer = StartLeftB + 240

        Dim StartTop As Integer = 20
        Dim StartTopImg1 As Integer = StartTop + 20
        Dim StartTopImg2 As Integer = StartTopImg1 + 20
        Dim StartTopImg3 As Integer = StartTopImg2 + 20

        ' Clears the panel to the control colour on every paint so text from earlier paints is not
        ' drawn over.
        e.Graphics.Clear(Color.FromKnownColor(KnownColor.Control))

        '---------------------------------------------------------------------------------------------

        'Prazos
        e.Graphics.DrawString("P", myFont, Brushes.Black, StartLeft, StartTop - 15)
        e.Graphics.DrawString("- Prazos:", myFont, Brushes.Black, StartLeft + 10, StartTop - 15)
        e.Graphics.DrawImage(imglistStatus.Images(2), StartLeft + 10, StartTop)
        e.Graphics.DrawString("Dentro do Prazo", normalFont, Brushes.Black, StartLeft + 25, StartTop + 2)


        e.Graphics.DrawImage(imglistStatus.Images(1), StartLeft + 10, StartTopImg1)
        e.Graphics.DrawString("Terminando o Prazo", normalFont, Brushes.Black, StartLeft + 25, StartTopImg1 + 2)

        e.Graphics.DrawImage(imglistStatus.Images(0), StartLeft + 10, StartTopImg2)
        e.Graphics.DrawString("Fora do Prazo", normalFont, Brushes.Black, StartLeft + 25, StartTopImg2 + 2)

        '---------------------------------------------------------------------------------------------

        'Situações
        e.Graphics.DrawLine(Pens.Black, StartLeftB - 25, StartTop - 20, StartLeftB - 25, StartTop + 55)
        e.Graphics.DrawString("S", myFont, Brushes.Black, StartLeftB, StartTop - 15)
        e.Graphics.DrawString("- Situação:", myFont, Brushes.Black, StartLeftB + 10, StartTop - 15)
        e.Graphics.DrawImage(imglistStatus.Images(0), StartLeftB + 10, StartTop)
        e.Graphics.DrawString("Cancelado", normalFont, Brushes.Black, StartLeftB + 25, StartTop + 2)

        e.Graphics.DrawImage(imglistStatus.Images(3), StartLeftB + 10, StartTopImg1)
        e.Graphics.DrawString("Aprovado", normalFont, Brushes.Black, StartLeftB + 25, StartTopImg1 + 2)

        e.Graphics.DrawImage(imglistStatus.Images(6), StartLeftB + 10, StartTopImg2)
        e.Graphics.DrawString("Reprovado", normalFont, Brushes.Black, StartLeftB + 25, StartTopImg2 + 2)

        e.Graphics.DrawImage(imglistStatus.Images(7), StartLeftB + 100, StartTop)
        e.Graphics.DrawString("Suspenso", normalFont, Brushes.Black, StartLeftB + 115, StartTop + 2)

        e.Graphics.DrawImage(imglistStatus.Images(5), StartLeftB + 100, StartTopImg1)
        e.Graphics.DrawString("Pendente", normalFont, Brushes.Black, StartLeftB + 115, StartTopImg1 + 2)

        '---------------------------------------------------------------------------------------------

        'Andamento
        e.Graphics.DrawLine(Pens.Black, StartLeftC - 25, StartTop - 20, StartLeftC - 25, StartTop + 55)
        e.Graphics.DrawString("A", myFont, Brushes.Black, StartLeftC, StartTop - 15)
        e.Graphics.DrawString("- Andamento:", myFont, Brushes.Black, StartLeftC + 10, StartTop - 15)

        e.Graphics.DrawImage(imglistStatus.Images(4), StartLeftC + 10, StartTop)
        e.Graphics.DrawString("Orçando", normalFont, Brushes.Black, StartLeftC + 25, StartTop + 2)

        e.Graphics.DrawImage(imglistStatus.Images(7), StartLeftC + 10, StartTopImg1)
        e.Graphics.DrawString("Em planejamento", normalFont, Brushes.Black, StartLeftC + 25, StartTopImg1 + 2)

        e.Graphics.DrawImage(imglistStatus.Images(1), StartLeftC + 10, StartTopImg2)
        e.Graphics.DrawString("Em Execução", normalFont, Brushes.Black, StartLeftC + 25, StartTopImg2 + 2)

        e.Graphics.DrawImage(imglistStatus.Images(2), StartLeftC + 120, StartTop)
        e.Graphics.DrawString("Executado", normalFont, Brushes.Black, StartLeftC + 135, StartTop + 2)

        e.Graphics.DrawImage(imglistStatus.Images(3), StartLeftC + 120, StartTopImg1)
        e.Graphics.DrawString("Projeto Finalizado", normalFont, Brushes.Black, StartLeftC + 135, StartTopImg1 + 2)
        myFont.Dispose()
        normalFont.Dispose()

        '---------------------------------------------------------------------------------------------
    End Sub

#End Region

    ''' <summary>
    ''' Same action as double-clicking a row, with the same rule of exactly one selected row and
    ''' values read from CurrentRow.
    ''' </summary>
    Private Sub btLiberarProjeto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btLiberarProjeto.Click
        Dim frmLiberarProjeto As frmOrdemServicoProjetoLiberar
        Dim lintProtocolo As Long
        Dim lintSubProtocolo As Integer
        Dim lstrStatusSubOS, lstrStatusOS As String

        If dtgResultado.SelectedRows.Count = 1 Then
            lintProtocolo = dtgResultado.Item("Protocolo", dtgResultado.CurrentRow.Index).Value
            lintSubProtocolo = dtgResultado.Item("Sub", dtgResultado.CurrentRow.Index).Value
            lstrStatusSubOS = dtgResultado.Item("Situação", dtgResultado.CurrentRow.Index).Value
            lstrStatusOS = dtgResultado.Item("Sit.O.S.", dtgResultado.CurrentRow.Index).Value

            frmLiberarProjeto = New frmOrdemServicoProjetoLiberar(lintProtocolo, lintSubProtocolo, lstrStatusSubOS, lstrStatusOS, Me)
            frmLiberarProjeto.ShowDialog(Me)
        End If
    End Sub

    ''' <summary>
    ''' Opens a read-only view of the current row's order. Only CurrentRow is checked, not the
    ''' selection count.
    ''' </summary>
    Private Sub bt_VisualizaOs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_VisualizaOs.Click
        Dim lintProtocolo As Long
        Dim lintSubProtocolo As Integer
        Dim lstrIdClassComercial As String
        Dim frmOsVisualiza As frmOrdemServicoVisualizacao
        Dim frmOsVisualizaDanoEletrico As frmOrdemServicoVisualizacaoDanoEletrico

        If dtgResultado.CurrentRow Is Nothing Then Exit Sub
        lintProtocolo = dtgResultado("Protocolo", dtgResultado.CurrentRow.Index).Value
        lintSubProtocolo = dtgResultado("Sub", dtgResultado.CurrentRow.Index).Value
        lstrIdClassComercial = dtgResultado("Cód Class. Comer.", dtgResultado.CurrentRow.Index).Value.ToString

        ' The class code is read as text through ToString, so a DBNull gives "" and the general
        ' view. Only the exact text "20.08" opens frmOrdemServicoVisualizacaoDanoEletrico.
        Select Case lstrIdClassComercial
            Case "20.08"
                frmOsVisualizaDanoEletrico = New frmOrdemServicoVisualizacaoDanoEletrico(lintProtocolo, lintSubProtocolo)
                frmOsVisualizaDanoEletrico.ShowDialog(Me)
            Case Else
                frmOsVisualiza = New frmOrdemServicoVisualizacao(lintProtocolo, lintSubProtocolo)
                frmOsVisualiza.ShowDialog(Me)
        End Select

    End Sub

End Class
