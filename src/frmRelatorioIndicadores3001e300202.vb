''' <summary>
''' Form that exports a monthly indicator spreadsheet of service orders for one of two commercial
''' classifications, chosen by the TipoOS passed to the constructor. The tipo field set in New
''' drives the window title on Load, and in Exportar it drives the SQL text, the header row and the
''' per-row cell layout. Export starts only after the user picks a folder. Exportar then queries
''' MySQL through Modulos.classMySQL, fills a GemBox worksheet from the ADO recordset, and saves an
''' .xlsx file named after the classification and the month chosen in DateTimePicker1. A wait form
''' stays up during the work; it is closed before saving and again at the end if it is still open.
''' </summary>
Public Class frmRelatorioIndicadores3001e300202

    Public Enum TipoOS
        NovaLigacao
        ReligacaoUrgencia
    End Enum
    ''' <summary>
    ''' Set once in the constructor and only read afterwards. Each Select Case in Exportar handles
    ''' just the two enum values.
    ''' </summary>
    Private tipo As TipoOS
    Public Sub New(ByVal tipo As TipoOS)
        InitializeComponent()
        Me.tipo = tipo
    End Sub

    Private Sub btExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExportar.Click
        ' SelectedPath from this dialog becomes the save directory in Exportar, so export only
        ' proceeds on OK.
        If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Exportar()
        End If
    End Sub

    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub Exportar()
        Dim _sql As String = ""
        Dim rs As New ADODB.Recordset
        Dim WaitForm As Apoio.UI.frmAguarde = New Apoio.UI.frmAguarde("Aguarde! Gerando planilha...")
        WaitForm.Show(Me)

        _sql &= "SELECT "
        _sql &= "  CONCAT(LEFT(`uc`.`zlc`, 3), '.', MID(`uc`.`zlc`, 4, 2), '.', RIGHT(`uc`.`zlc`, 6)) AS `Identificação`, "
        _sql &= "  `os`.`id` AS `Protocolo`, "
        ' For NovaLigacao, Data Ped. is the conclusion date of a related os row that has the same
        ' id and whose id_sub_parent equals this row's id_sub; only rows that are concluded, not
        ' rejected and not cancelled count. For ReligacaoUrgencia, Data Ped. is the row's own data
        ' column.
        Select Case tipo
            Case TipoOS.NovaLigacao
                _sql &= "  (SELECT `data_conclusao` FROM `os` `osv` WHERE `osv`.`id` = `os`.`id` AND `osv`.`id_sub_parent` = `os`.`id_sub` AND `osv`.`data_conclusao` IS NOT NULL AND `osv`.`data_reprovacao` IS NULL AND `osv`.`data_cancelamento` IS NULL) AS `Data Ped.`, "
            Case TipoOS.ReligacaoUrgencia
                _sql &= "  `data` AS `Data Ped.`, "
        End Select
        _sql &= "  `os`.`nome` AS `Consumidor`, "
        _sql &= "  `os`.`data_conclusao` AS `Data Conclusão`, "
        _sql &= "  IF(`os`.`ti` = 'U', 'Urbana', IF(`os`.`ti` = 'R', 'Rural', '')) AS `Região`, "
        ' This empty column makes the NovaLigacao header loop produce seven headings. The last
        ' heading sits above the formula written into column index 6.
        _sql &= "  '' AS `Situação` "
        _sql &= "FROM `os` LEFT JOIN `uc` ON (`os`.`id_uc` = `uc`.`id`) "
        Select Case tipo
            Case TipoOS.NovaLigacao
                _sql &= "WHERE `id_class_comercial` = '30.01' "
            Case TipoOS.ReligacaoUrgencia
                _sql &= "WHERE `id_class_comercial` = '30.02.02' "
        End Select
        ' The month and year of data_conclusao come from DateTimePicker1, so only one calendar
        ' month is exported. The final clause excludes rejected orders.
        _sql &= "AND MONTH(`data_conclusao`) = " & DateTimePicker1.Value.Month & " "
        _sql &= "AND YEAR(`data_conclusao`) = " & DateTimePicker1.Value.Year & " "
        _sql &= "AND ISNULL(data_reprovacao)"

        ' The workbook is built and saved only when Consultar returns True.
        If Modulos.classMySQL.Consultar(_sql, rs, True, True) Then

            Dim _excel As New GemBox.Spreadsheet.ExcelFile
            _excel.DefaultFontName = "Calibri"
            _excel.DefaultFontSize = 220

            With _excel
                .Worksheets.Add("Plan1")

                Select Case tipo
                    Case TipoOS.NovaLigacao
                        ' Headings copy the query's column aliases, so renaming an alias changes
                        ' the spreadsheet heading.
                        For i As Integer = 0 To rs.Fields.Count - 1
                            .Worksheets(0).Cells(0, i).Style.Font.Weight = 700
                            .Worksheets(0).Cells(0, i).Value = rs.Fields(i).Name
                        Next
                    ' Ten fixed headings are written here. Columns 5, 6, 8 and 9 are filled in the
                    ' row loop from fields 2 and 4 rather than read as separate query columns.
                    Case TipoOS.ReligacaoUrgencia
                        .Worksheets(0).Cells(0, 0).Style.Font.Weight = 700
                        .Worksheets(0).Cells(0, 0).Value = "Identificação"

                        .Worksheets(0).Cells(0, 1).Style.Font.Weight = 700
                        .Worksheets(0).Cells(0, 1).Value = "Protocolo"

                        .Worksheets(0).Cells(0, 2).Style.Font.Weight = 700
                        .Worksheets(0).Cells(0, 2).Value = "Data Ped."

                        .Worksheets(0).Cells(0, 3).Style.Font.Weight = 700
                        .Worksheets(0).Cells(0, 3).Value = "Consumidor"

                        .Worksheets(0).Cells(0, 4).Style.Font.Weight = 700
                        .Worksheets(0).Cells(0, 4).Value = "Data Conclusão"

                        .Worksheets(0).Cells(0, 5).Style.Font.Weight = 700
                        .Worksheets(0).Cells(0, 5).Value = "Hora Solicitação"

                        .Worksheets(0).Cells(0, 6).Style.Font.Weight = 700
                        .Worksheets(0).Cells(0, 6).Value = "Hora Conclusão"

                        .Worksheets(0).Cells(0, 7).Style.Font.Weight = 700
                        .Worksheets(0).Cells(0, 7).Value = "Região"

                        .Worksheets(0).Cells(0, 8).Style.Font.Weight = 700
                        .Worksheets(0).Cells(0, 8).Value = "Período"

                        .Worksheets(0).Cells(0, 9).Style.Font.Weight = 700
                        .Worksheets(0).Cells(0, 9).Value = "Horário"
                End Select

                ' The row index is ADO's 1-based AbsolutePosition, so the first record lands on
                ' row 1, just under the header at row 0. Formulas use AbsolutePosition + 1 because
                ' spreadsheet row numbers start at 1; for example, the first record's formula
                ' reads =E2-C2.
                While Not rs.EOF

                    If tipo = TipoOS.NovaLigacao Then
                        .Worksheets(0).Cells(rs.AbsolutePosition.ToString, 1).Style.NumberFormat = "0"
                        .Worksheets(0).Cells(rs.AbsolutePosition.ToString, 0).Value = rs.Fields(0).Value
                        .Worksheets(0).Cells(rs.AbsolutePosition.ToString, 1).Value = rs.Fields(1).Value
                        .Worksheets(0).Cells(rs.AbsolutePosition.ToString, 2).Value = Format(rs.Fields(2).Value, "dd/MM/yyyy")
                        .Worksheets(0).Cells(rs.AbsolutePosition.ToString, 3).Value = rs.Fields(3).Value
                        .Worksheets(0).Cells(rs.AbsolutePosition.ToString, 4).Value = Format(rs.Fields(4).Value, "dd/MM/yyyy")
                        .Worksheets(0).Cells(rs.AbsolutePosition.ToString, 5).Value = rs.Fields(5).Value

                        ' Column G holds Data Conclusão (E) minus Data Ped. (C) on the same row.
                        .Worksheets(0).Cells(rs.AbsolutePosition.ToString, 6).Formula = "=E" & (rs.AbsolutePosition + 1).ToString & "-C" & (rs.AbsolutePosition + 1).ToString
                    End If

                    If tipo = TipoOS.ReligacaoUrgencia Then
                        .Worksheets(0).Cells(rs.AbsolutePosition.ToString, 1).Style.NumberFormat = "0"

                        .Worksheets(0).Cells(rs.AbsolutePosition.ToString, 9).Style.NumberFormat = "hh:mm:ss"

                        .Worksheets(0).Cells(rs.AbsolutePosition.ToString, 0).Value = rs.Fields(0).Value
                        .Worksheets(0).Cells(rs.AbsolutePosition.ToString, 1).Value = rs.Fields(1).Value
                        .Worksheets(0).Cells(rs.AbsolutePosition.ToString, 2).Value = Format(rs.Fields(2).Value, "dd/MM/yyyy")
                        .Worksheets(0).Cells(rs.AbsolutePosition.ToString, 3).Value = rs.Fields(3).Value
                        .Worksheets(0).Cells(rs.AbsolutePosition.ToString, 4).Value = Format(rs.Fields(4).Value, "dd/MM/yyyy")
                        ' The hour columns reuse fields 2 and 4 formatted as times. Column J
                        ' subtracts them and is shown as hh:mm:ss through the format set above.
                        .Worksheets(0).Cells(rs.AbsolutePosition.ToString, 5).Value = Format(rs.Fields(2).Value, "HH:mm:ss")
                        .Worksheets(0).Cells(rs.AbsolutePosition.ToString, 6).Value = Format(rs.Fields(4).Value, "HH:mm:ss")
                        .Worksheets(0).Cells(rs.AbsolutePosition.ToString, 7).Value = rs.Fields(5).Value

                        .Worksheets(0).Cells(rs.AbsolutePosition.ToString, 8).Formula = "=E" & (rs.AbsolutePosition + 1).ToString & "-C" & (rs.AbsolutePosition + 1).ToString
                        .Worksheets(0).Cells(rs.AbsolutePosition.ToString, 9).Formula = "=G" & (rs.AbsolutePosition + 1).ToString & "-F" & (rs.AbsolutePosition + 1).ToString
                    End If

                    rs.MoveNext()
                End While

                Dim _maxUsedColumns As Integer
                With .Worksheets(0)
                    ' Only columns up to the last used one are auto-fitted.
                    _maxUsedColumns = .CalculateMaxUsedColumns
                    For i As Integer = 0 To _maxUsedColumns - 1
                        .Columns(i).AutoFit()
                    Next
                End With

                ' The wait form is closed before saving, so the result message boxes are not shown
                ' under it. Closing a modeless form disposes it, and both IsDisposed checks rely
                ' on that to avoid closing it twice.
                If Not WaitForm.IsDisposed Then
                    WaitForm.Close()
                End If

                Try
                    ' For example, NovaLigacao with month 3 selected saves Indicadores_30.01_03
                    ' plus the four-digit year and .xlsx in the chosen folder. Save errors are
                    ' reported in a message box instead of propagating.
                    .SaveXlsx(FolderBrowserDialog1.SelectedPath & "\Indicadores_" & IIf(tipo = TipoOS.NovaLigacao, "30.01", "30.02.02") & "_" & Format(DateTimePicker1.Value, "MMyyyy") & ".xlsx")

                    MsgBox("Concluído!", MsgBoxStyle.Information)
                Catch ex As Exception
                    MsgBox("Ocorreu um erro ao gravar o arquivo!" & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Exclamation)
                End Try
            End With
        End If

        ' The recordset is closed whether or not the query succeeded. The state check keeps a
        ' recordset that was never opened from being closed.
        If rs.State = ADODB.ObjectStateEnum.adStateOpen Then
            rs.Close()
        End If

        If Not WaitForm.IsDisposed Then
            WaitForm.Close()
        End If
    End Sub

    ''' <summary>
    ''' Brings the owning form forward before releasing this form's resources.
    ''' </summary>
    Private Sub frmRelatorioIndicadores3001e300202_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Owner.BringToFront()
        Me.Dispose()
    End Sub

    Private Sub frmRelatorioIndicadores3001e300202_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Case Else is reached only for values outside the two enum members.
        Select Case tipo
            Case TipoOS.NovaLigacao
                Me.Text = "Indicadores :: 30.01 - Nova Ligação"
            Case TipoOS.ReligacaoUrgencia
                Me.Text = "Indicadores :: 30.02.02 - Religação de Urgência"
            Case Else
                Me.Text = "Relatório de Indicadores"
        End Select
    End Sub
End Class
