' Builds a contributions report from the FatWin convenios and codigos tables joined with consumers
' and their units. Imprimir recreates a session temporary table, queries the joined rows under the
' filter chosen in cmbSituacao, and copies each row into that table. It then reads the table back
' ordered by name and hands it to a Crystal Reports document shown in frmRelatorio. While it
' works, a wait form is shown and this form is disabled. Ctrl+P and Escape trigger the print and
' close buttons, and Load sets the default filter and month.
Imports Apoio.UI
Imports Modulos.classPrincipal
Imports Modulos.classMySQL

Public Class frmRelConvenios

    Private Sub btImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btImprimir.Click
        Imprimir()
    End Sub

    Private Sub Imprimir()

        ' Midnight on the first day of the month selected in the picker.
        Dim dtInicio = New DateTime(dtpMesAno.Value.Year, dtpMesAno.Value.Month, 1, 0, 0, 0)
        ' Day 0 of the following month is the last day of the selected month, so February 2024
        ' gives DateSerial(2024, 3, 0) = 2024-02-29, and the time becomes 23:59:59. December rolls
        ' into month 13, which DateSerial maps to 31 December.
        Dim dtFim = Convert.ToDateTime(Format(DateSerial(dtpMesAno.Value.Year, dtpMesAno.Value.Month + 1, 0), "yyyy-MM-dd") & " 23:59:59")
        Dim CodigoFatwin As String = GetConfig("cooperativa.CapitalSocial.Convênio.Fatwin.codigo", Nothing, "", "")
        Dim cryRpt As New CrystalDecisions.CrystalReports.Engine.ReportDocument
        Dim Comando As String = ""
        Dim rstDados As New ADODB.Recordset
        Dim frm As frmAguarde
        Me.Enabled = False
        frm = New frmAguarde
        frm.Show(Me)

        ' The table is dropped first so that rows from an earlier run on the same connection
        ' cannot leak into this report.
        Executar("DROP TEMPORARY TABLE IF EXISTS `temp_convenio` ", True, True, 0)
        Comando = "CREATE TEMPORARY TABLE IF NOT EXISTS `temp_convenio` ( "
        Comando &= "`nome` varchar(255) DEFAULT NULL,"
        Comando &= "`matricula` varchar(40) DEFAULT NULL,"
        Comando &= "`unid_id` int(11) DEFAULT NULL,"
        Comando &= "`dt_ini` date DEFAULT '0000-00-00',"
        Comando &= "`dt_fim` date DEFAULT '0000-00-00',"
        Comando &= "`dt_removido` date DEFAULT '0000-00-00',"
        Comando &= "`zlc` varchar(50) NOT NULL DEFAULT '',"
        Comando &= "`valor` double(12,2) DEFAULT '0.00',"
        Comando &= "`sit` varchar(10),"
        Comando &= "`convenio` varchar(10),"
        Comando &= "`descri` varchar(255));"
        Executar(Comando, True, True, 0)

        ' uc.* supplies the id, nome and zlc columns that the insert loop reads.
        Comando = "SELECT consumidor.matricula, convenios.dt_ini, convenios.dt_fim, convenios.dt_removido, convenios.valor, convenios.sit, convenios.convenio, codigos.descri, uc.* "
        Comando &= "FROM uc, `" & strBD_FatWin & "`.`convenios`, consumidor, `" & strBD_FatWin & "`.`codigos` "

        Comando &= "WHERE consumidor.id = uc.id_consumidor AND consumidor.id = convenios.cons_id AND convenios.convenio = codigos.num AND consumidor.matricula > 0 AND uc.situacao = 'L' "

        ' Index 0 takes every code, and index 2 excludes the configured code; both group by unit
        ' name and matricula. Index 1 keeps only the configured code with an agreement lying
        ' inside the selected month, and it is not grouped.
        If cmbSituacao.SelectedIndex = 0 Then
            Comando &= "GROUP BY uc.nome, consumidor.matricula "
        ElseIf cmbSituacao.SelectedIndex = 1 Then
            Comando &= "AND convenio = '" & TextoSQL(CodigoFatwin) & "' AND dt_ini >= '" & Format(dtInicio, "yyyy-MM-dd") & "' AND dt_fim <= '" & Format(dtFim, "yyyy-MM-dd") & "' "
        ElseIf cmbSituacao.SelectedIndex = 2 Then
            Comando &= "AND convenio <> '" & TextoSQL(CodigoFatwin) & "' "
            Comando &= "GROUP BY uc.nome, consumidor.matricula "
        End If

        If Consultar(Comando, rstDados, True, True) Then
            If rstDados.RecordCount > 0 Then
                Do While Not rstDados.EOF
                    Comando = "INSERT INTO temp_convenio SET "
                    Comando &= " unid_id           = '" & TextoSQL(ValidarCampo(rstDados.Fields("id"), "")) & "', "
                    Comando &= " nome           = '" & TextoSQL(ValidarCampo(rstDados.Fields("nome"), "")) & "', "
                    Comando &= " matricula           = '" & TextoSQL(ValidarCampo(rstDados.Fields("matricula"), "")) & "', "
                    ' The agreement columns are written only when the row carries the configured
                    ' code and starts on or before the first of the month. Any other row stores
                    ' just the id, name, matricula and zlc, and the remaining columns keep their
                    ' table defaults.
                    If CodigoFatwin = ValidarCampo(rstDados.Fields("convenio"), "") And dtInicio >= ValidarCampo(rstDados.Fields("dt_ini"), "") Then
                        ' A null date is left out of SET, so the column keeps its '0000-00-00'
                        ' default.
                        If Not IsDBNull(rstDados.Fields("dt_ini").Value) Then
                            Comando &= " dt_ini           = '" & Format(rstDados.Fields("dt_ini").Value, "yyyy-MM-dd") & "', "
                        End If
                        If Not IsDBNull(rstDados.Fields("dt_fim").Value) Then
                            Comando &= " dt_fim           = '" & Format(rstDados.Fields("dt_fim").Value, "yyyy-MM-dd") & "', "
                        End If
                        If Not IsDBNull(rstDados.Fields("dt_removido").Value) Then
                            Comando &= " dt_removido           = '" & Format(rstDados.Fields("dt_removido").Value, "yyyy-MM-dd") & "', "
                        End If
                        Comando &= " valor            = '" & SetDoubleMySql(ValidarCampo(rstDados.Fields("valor"), "")) & "', "
                        Comando &= " sit           = '" & TextoSQL(ValidarCampo(rstDados.Fields("sit"), "")) & "', "
                        Comando &= " convenio           = '" & TextoSQL(ValidarCampo(rstDados.Fields("convenio"), "")) & "', "
                        Comando &= " descri           = '" & TextoSQL(ValidarCampo(rstDados.Fields("descri"), "")) & "', "
                    End If
                    ' zlc is the only field without a trailing comma, so it must stay last and
                    ' close the SET list that the optional fields above leave open.
                    Comando &= " zlc          = '" & TextoSQL(ValidarCampo(rstDados.Fields("zlc"), "")) & "' "
                    Executar(Comando, True, True, 0)
                    rstDados.MoveNext()
                Loop
            End If
        End If

        ' The recordset is closed before it is reused for the second query.
        rstDados.Close()
        Comando = "SELECT * from temp_convenio ORDER BY nome"

        If Consultar(Comando, rstDados, True, True) Then
            If rstDados.RecordCount > 0 Then
                Try
                    ' The report file is loaded from the rel folder beside the executable. If
                    ' loading fails, the same cleanup as the normal exit runs before leaving,
                    ' apart from closing the recordset.
                    cryRpt.Load(My.Application.Info.DirectoryPath & "\rel\Convenios.rpt")
                Catch ex As Exception
                    MsgBox("Não foi possível localizar o arquivo `Convenios.rpt`!", MsgBoxStyle.Critical)
                    cryRpt.Dispose()
                    frm.Close()
                    Me.Enabled = True
                    Exit Sub
                End Try

                cryRpt.SetDataSource(rstDados)
                cryRpt.Subreports.Item("cab_retrato.rpt").SetDataSource(GetCabecalhoRelatorio("Relatório de Contribuições de Associação", IIf(cmbSituacao.SelectedIndex = 0, "TODOS", "Período de " & dtInicio & " à " & Format(dtFim, "dd/MM/yyyy")), ""))

                Dim frmRel As New frmRelatorio
                cryRpt.SetParameterValue("pCodigoConvenio", CodigoFatwin)
                frmRel.Text = "Relatório de Contribuições de Associação"
                ' The document is passed to the viewer and is not disposed here.
                frmRel.cryRpt = cryRpt
                frmRel.Show(Me)
            Else
                MsgBox("Sem registros para imprimir!", MsgBoxStyle.Exclamation)
                cryRpt.Dispose()
            End If
        Else
            MsgBox("Erro ao consultar!", MsgBoxStyle.Critical)
            cryRpt.Dispose()
        End If
        rstDados.Close()
        Me.Enabled = True
        frm.Close()
    End Sub

    ''' <summary>
    ''' Backslashes are escaped before quotes so that the backslash added for a quote is not
    ''' doubled. For example, O'Neil\x becomes O\'Neil\\x, and Nothing becomes an empty string.
    ''' </summary>
    Private Function TextoSQL(ByVal valor As Object) As String
        Dim texto As String = If(valor Is Nothing, "", CStr(valor))
        Return texto.Replace("\", "\\").Replace("'", "\'")
    End Function

    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Ctrl+P prints, and Escape without Ctrl closes the form. SuppressKeyPress stops the key from
    ''' also reaching the focused control.
    ''' </summary>
    Private Sub TratamentoTeclasDeAtalho(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.Control Then
            Select Case e.KeyCode
                Case Keys.P 'Imprimir
                    e.SuppressKeyPress = True
                    Me.btImprimir.PerformClick()
            End Select
        Else
            Select Case e.KeyCode
                Case Keys.Escape 'Fechar
                    e.SuppressKeyPress = True
                    Me.btFechar.PerformClick()
            End Select
        End If
    End Sub

    ''' <summary>
    ''' The first filter option is selected by default, and the month picker starts on the first day
    ''' of the current month as reported by the MySQL server.
    ''' </summary>
    Private Sub frmRelConvenios_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cmbSituacao.SelectedIndex = 0
        Dim dt = Modulos.classPrincipal.GetDataHoraMySQL
        dtpMesAno.Value = DateSerial(dt.Year, dt.Month, 1)
    End Sub
End Class
