' Builds a service-order report for a chosen date range and set of commercial classifications. On
' load, the form fills the classification list with every item checked and presets the date
' pickers to the current month from the server clock. Imprimir builds one WHERE filter and uses it
' twice. First it aggregates per-classification counts into tmp_rel_os_det, which feeds the first
' subreport. Then it fetches the detail rows for the main report. The temp table is emptied at the
' start of each print, so it only holds the latest run.
Imports CrystalDecisions.CrystalReports.Engine
Imports Modulos

Public Class frmRelOS
    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub frmRelOS_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If (e.KeyCode = Keys.Escape) Then
            Me.Close()
        ElseIf (e.Control And e.KeyCode = Keys.P) Then
            Imprimir()
        End If
    End Sub

    Private Sub frmRelOS_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        CarregarListaTipoAtendimento()

        Dim data As Date = classPrincipal.GetDataHoraMySQL
        Dim dataFinal As Date
        Dim dataInicial As Date
        Dim mes As Integer = data.Month
        Dim ano As Integer = data.Year


        ' The day/month/year text is converted implicitly to Date, so the result follows the
        ' current culture's date order.
        dataInicial = "01/" & mes & "/" & data.Year
        If Not IsNothing(Me.Owner) Then Me.Icon = Me.Owner.Icon

        ' December wraps to month 0 of the next year, so mes + 1 below becomes January of that
        ' year.
        If mes = 12 Then
            mes = 0
            ano += 1
        End If
        dataFinal = "01/" & mes + 1 & "/" & ano
        ' The first day of the next month minus one day gives the last day of the current month;
        ' for month 2 in a leap year, 01/3 minus one gives 29/2.
        dataFinal = dataFinal.AddDays(-1)

        Me.dtpDataInicial.Value = dataInicial
        Me.dtpDataFinal.Value = dataFinal

    End Sub
    Private Sub CarregarListaTipoAtendimento()
        ' Only classifications whose id is longer than two characters are listed, and each one
        ' starts checked.
        Dim sql As String = "select id,descricao from classificacao_comercial WHERE LENGTH(id)>2"
        Dim rst As New ADODB.Recordset
        Dim lvwit As New ListViewItem

        Me.lvAtend.Items.Clear()
        If classMySQL.Consultar(sql, rst, True, True) Then
            If rst.RecordCount > 0 Then
                Do While Not rst.EOF
                    ' The first column holds the id, which Imprimir reads back through SubItems(0)
                    ' to build the IN list.
                    lvwit = Me.lvAtend.Items.Add("" & rst("id").Value.ToString)
                    lvwit.SubItems.Add("" & rst("descricao").Value.ToString)
                    lvwit.Checked = True
                    rst.MoveNext()
                Loop
            End If
            rst.Close()
        End If
    End Sub
    Private Sub lnkNenhum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lnkNenhum.Click
        Dim lvwit As ListViewItem

        For Each lvwit In Me.lvAtend.Items
            lvwit.Checked = False
        Next
    End Sub

    Private Sub lnkTodos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lnkTodos.Click
        Dim lvwit As ListViewItem

        For Each lvwit In Me.lvAtend.Items
            lvwit.Checked = True
        Next
    End Sub

    Private Sub btImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btImprimir.Click
        Imprimir()
    End Sub

    ''' <summary>
    ''' Doubles backslashes and single quotes so the value can sit inside a single-quoted MySQL
    ''' literal; a Nothing value concatenated with "" becomes an empty string.
    ''' </summary>
    Private Function EscaparSql(ByVal valor As Object) As String
        Dim texto As String = CStr(valor & "")
        Return texto.Replace("\", "\\").Replace("'", "''")
    End Function

    Private Sub Imprimir()
        Dim rpt As ReportDocument = New ReportDocument
        Dim strSQL As String = ""
        Dim strI_F As String = ""
        Dim rstOS As New ADODB.Recordset
        Dim rstTmp As New ADODB.Recordset
        Dim erro As String = ""
        Dim retorno As String = ""
        Dim frmA As New Apoio.UI.frmAguarde
        Dim lvwItem As ListViewItem
        Dim aberto As Double
        Dim total As Double

        ' The form stays disabled with the wait dialog open until the matching re-enable and Close
        ' calls on the exit paths.
        Me.Enabled = False
        frmA.Show(Me)

        'Filtro simples
        strI_F = ""
        If rbDataAbertura.Checked Then
            strI_F &= "data"
        Else
            strI_F &= "data_conclusao"
        End If
        ' BETWEEN is inclusive. The range runs from 00:00:00 on the first day to 23:59:59 on the
        ' last day.
        strI_F &= " between '" & Format(Convert.ToDateTime(dtpDataInicial.Value.Date & " 00:00:00"), "yyyy-MM-dd 00:00:00") & "' and '" & Format(Convert.ToDateTime(dtpDataFinal.Value.Date & " 23:59:59"), "yyyy-MM-dd 23:59:59") & "'"

        'Verificar se foi selecionado uma lista de tipos de Atendimento
        If lvAtend.CheckedItems.Count > 0 Then
            'Verifica se marcou todos
            If lvAtend.Items.Count <> lvAtend.CheckedItems.Count Then
                ' The IN clause is added only when a strict subset is checked, so checking all
                ' items or none applies no classification filter at all.
                strI_F &= " AND id_class_comercial IN ("
                For Each lvwItem In Me.lvAtend.CheckedItems
                    strI_F &= "'" & EscaparSql(lvwItem.SubItems(0).Text) & "',"
                Next
                ' Drops the trailing comma left by the loop.
                strI_F = Microsoft.VisualBasic.Left(strI_F, strI_F.Length - 1)
                strI_F &= ")"
            End If
        End If

        ' Clears the previous run's summary before this run refills it.
        classMySQL.Executar("delete from tmp_rel_os_det", True, True, 0)

        strSQL = "SELECT id_class_comercial, descr_class_comercial"
        strSQL &= " ,COUNT(*) AS `total` "
        strSQL &= " ,SUM(CASE WHEN NOT ISNULL(data_conclusao) THEN 1 ELSE 0 END) AS `concluida`"
        strSQL &= " ,SUM(CASE WHEN NOT ISNULL(data_cancelamento) THEN 1 ELSE 0 END) AS `cancelada`"
        'Filtro simples
        strSQL &= " FROM os where " & strI_F
        strSQL &= " GROUP BY id_class_comercial"

        aberto = 0
        total = 0
        If classMySQL.Consultar(strSQL, rstTmp, True, True) Then
            If rstTmp.RecordCount > 0 Then
                Do While Not rstTmp.EOF
                    ' Open count is total minus cancelled minus concluded; for example, 10 total,
                    ' 2 cancelled and 5 concluded give 3 open, stored below as 30 percent.
                    aberto = rstTmp.Fields("total").Value - rstTmp.Fields("cancelada").Value - rstTmp.Fields("concluida").Value
                    strSQL = "insert into tmp_rel_os_det set "
                    strSQL &= "id_class_comercial='" & EscaparSql(rstTmp.Fields("id_class_comercial").Value) & "',"
                    strSQL &= "descr_class_comercial='" & EscaparSql(rstTmp.Fields("descr_class_comercial").Value) & "',"
                    strSQL &= "total = " & classPrincipal.SetDoubleMySql(CDbl(rstTmp.Fields("total").Value)) & ","
                    strSQL &= "concluida=" & classPrincipal.SetDoubleMySql(CDbl(rstTmp.Fields("concluida").Value)) & ","
                    strSQL &= "cancelada=" & classPrincipal.SetDoubleMySql(CDbl(rstTmp.Fields("cancelada").Value)) & ","
                    strSQL &= "aberta=" & classPrincipal.SetDoubleMySql(aberto) & ","
                    ' Each group comes from COUNT(*) under GROUP BY, so its total is at least 1
                    ' and these divisions have a nonzero divisor.
                    strSQL &= "perc_concluida=" & classPrincipal.SetDoubleMySql((rstTmp.Fields("concluida").Value / rstTmp.Fields("total").Value) * 100) & ","
                    strSQL &= "perc_cancelada=" & classPrincipal.SetDoubleMySql((rstTmp.Fields("cancelada").Value / rstTmp.Fields("total").Value) * 100) & ","
                    strSQL &= "perc_aberta=" & classPrincipal.SetDoubleMySql((aberto / rstTmp.Fields("total").Value) * 100)

                    classMySQL.Executar(strSQL, True, True, 0)
                    rstTmp.MoveNext()
                Loop

                ' Sums all group totals so the update can store each group's share; a group of 10
                ' out of 40 gets perc_total 25.
                total = classPrincipal.GetValorCampoTabela("sum(total)", "tmp_rel_os_det", "", 0, True)

                classMySQL.Executar("update tmp_rel_os_det set perc_total=(total/" & total & ")*100", True, True, 0)
            End If
            rstTmp.Close()
        End If

        ' The detail query reuses the same filter as the summary, so the main report and the
        ' summary cover the same orders; the user name comes from a correlated lookup in
        ' nss.usuarios.
        strSQL = "SELECT *,(select u.nome from nss.usuarios u where u.id=id_usuario) as nome_usuario "
        strSQL &= "FROM os where "

        If classMySQL.Consultar(strSQL & strI_F, rstOS, True, True) Then
            If rstOS.RecordCount > 0 Then
                Const arquivo As String = "RelOSReclamacao.rpt"

                Try
                    rpt.Load(My.Application.Info.DirectoryPath & "\rel\" & arquivo)
                Catch ex As Exception
                    MsgBox("Não foi possível localizar o arquivo `" & arquivo & "`!", MsgBoxStyle.Critical)
                    Me.Enabled = True
                    frmA.Close()
                    Exit Sub
                End Try

                'Para exibir o relatório com as informações
                rpt.SetDataSource(rstOS)
                ' The header subreport receives the title and the period text taken from the two
                ' pickers.
                rpt.Subreports.Item("cab_paisagem.rpt").SetDataSource(classPrincipal.GetCabecalhoRelatorio("Relatório de OS/Reclamação", "Período de " & Format(dtpDataInicial.Value, "dd/MM/yyyy") & " até " & Format(dtpDataFinal.Value, "dd/MM/yyyy"), ""))

                strSQL = "select * from tmp_rel_os_det"
                ' rstTmp was closed above and is reused here, reopened on the freshly filled
                ' summary table, for the first subreport.
                If classMySQL.Consultar(strSQL, rstTmp, True, True) Then rpt.Subreports(0).SetDataSource(rstTmp)
                Dim frmR As New Apoio.UI.frmRelatorio


                frmR.Text = "Relatório de OS - Reclamação"
                ' The loaded report is handed to the viewer form, which is shown modeless over
                ' this form.
                frmR.cryRpt = rpt
                frmR.Show(Me)
            Else
                MsgBox("Sem registros para imprimir!", MsgBoxStyle.Exclamation)
            End If
        Else
            MsgBox("Erro ao consultar!", MsgBoxStyle.Critical)
        End If
        ' Reached on every path except the missing-file exit, which returns early without closing
        ' rstOS.
        rstOS.Close()
        Me.Enabled = True
        frmA.Close()
    End Sub
End Class
