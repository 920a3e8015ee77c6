' Lets the user pick a sort column and direction, then prints a report of every row in the banco
' table. The load handler preselects both combo boxes, and the print button turns them into an
' ORDER BY clause, fills a recordset through classMySQL.Consultar, loads rel\banco.rpt and opens
' it in a frmRelatorio viewer. The form stays disabled behind a frmAguarde window until the query
' and report loading finish.
Imports Modulos
Imports CrystalDecisions.CrystalReports.Engine
Imports Apoio.UI
Imports ADODB

#Region "Metadados"
'Nome          :   frmRelatorioBanco
'Objetivo      :   Panel de Opções de Impressão para o Relatorio de Bancos
#End Region

Public Class frmRelatorioBanco
#Region "Declarações"
    Private Sub btnFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
        Me.DestroyHandle()
    End Sub

    ''' <summary>
    ''' Returns focus to the window that opened this form before releasing it.
    ''' </summary>
    Private Sub frmRelatorioBanco_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Owner.BringToFront()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Shortcuts click the buttons, so Ctrl+P and Esc follow the same path as the mouse, and
    ''' SuppressKeyPress keeps the key from reaching the focused control.
    ''' </summary>
    Private Sub TratamentoTeclasDeAtalho(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.Control Then
            Select Case e.KeyCode
                Case Keys.P
                    e.SuppressKeyPress = True
                    Me.btImprimir.PerformClick()
            End Select
        Else
            Select Case e.KeyCode
                Case Keys.Escape
                    e.SuppressKeyPress = True
                    Me.btFechar.PerformClick()
            End Select
        End If
    End Sub
#End Region

#Region "Rotinas"
    Private Sub frmRelatorioBanco_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Index 0 means ORDER BY id and ascending order in the print handler.
        cbxOrdem.SelectedIndex = 0
        cbxClassificacao.SelectedIndex = 0
    End Sub

#End Region

#Region "Botões"
    Private Sub btImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btImprimir.Click
        Dim relatorio As New ReportDocument
        Dim rsBancos As New Recordset
        Dim tipoOrdem As String = ""
        Dim ordem As String = ""
        Dim sql As String = ""

        Me.Enabled = False
        Dim fAguarde As New frmAguarde
        fAguarde.Show(Me)

        ' Any index other than 0 or 1 sorts by codigo_febraban. For example, order index 1 with
        ' direction index 1 builds "SELECT * FROM banco  ORDER BY descricao  DESC ".
        If cbxOrdem.SelectedIndex = 0 Then
            ordem = " ORDER BY id "
        ElseIf cbxOrdem.SelectedIndex = 1 Then
            ordem = " ORDER BY descricao "
        Else
            ordem = " ORDER BY codigo_febraban "
        End If

        If cbxClassificacao.SelectedIndex = 0 Then
            tipoOrdem = " ASC "
        Else
            tipoOrdem = " DESC "
        End If

        sql = "SELECT * "
        sql &= "FROM banco "
        sql &= ordem & tipoOrdem

        If classMySQL.Consultar(sql, rsBancos, True, True) Then
            If rsBancos.RecordCount > 0 Then

                Try
                    ' A failed load restores the form and closes the wait window here, because
                    ' Exit Sub skips the cleanup at the end.
                    relatorio.Load(My.Application.Info.DirectoryPath & "\rel\banco.rpt")
                Catch ex As Exception
                    MsgBox("Não foi possível localizar o arquivo `banco.rpt`!", MsgBoxStyle.Critical)
                    relatorio.Dispose()
                    rsBancos.Close()
                    Me.Enabled = True
                    fAguarde.Close()
                    Exit Sub
                End Try

                relatorio.SetDataSource(rsBancos)
                ' The cab_retrato.rpt header subreport gets its own data, built from the report
                ' title.
                relatorio.Subreports("cab_retrato.rpt").SetDataSource(classPrincipal.GetCabecalhoRelatorio("Relatório de Bancos", "", ""))
                Dim fRel As New frmRelatorio
                fRel.Text = "Relatório de Bancos"
                fRel.cryRpt = relatorio
                fRel.Show(Me)
            Else
                MsgBox("Sem registros para imprimir!", MsgBoxStyle.Exclamation)
                relatorio.Dispose()
            End If
        Else
            MsgBox("Erro ao consultar!", MsgBoxStyle.Critical)
            relatorio.Dispose()
        End If

        ' Reached after success, an empty result or a query error.
        rsBancos.Close()
        Me.Enabled = True
        fAguarde.Close()
    End Sub

    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub
#End Region

End Class
