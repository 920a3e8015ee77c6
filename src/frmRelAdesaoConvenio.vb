' Builds a report of consumers who joined a chosen agreement code within a date range, listed
' together with consumers registered in that range who did not join. On load, the combo is filled
' from the `codigos` table and the dates default to the current month on the server. The print
' button checks the inputs and then calls Imprimir. Imprimir fills the shared `temp_convenio` work
' table in two passes and tags each row with the machine name. It then reads those rows back,
' filtered and ordered by the form's options, and passes them to a Crystal report in which rows
' with a NULL `codigo_convenio` show as "Não".
Imports ADODB
Imports Apoio.UI
Imports Modulos
Imports CrystalDecisions
Imports CrystalDecisions.CrystalReports.Engine
Public Class frmRelAdesaoConvenio

  Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click

    Me.Close()

  End Sub

  Private Sub btImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btImprimir.Click

    ' Imprimir reads SelectedItem directly, so it must not run with no agreement selected; this
    ' also covers the case where the default code was not found in the combo.
    If Me.cbConvenio.SelectedIndex = -1 Then

      MsgBox("Por favor, selecione o convênio!", MsgBoxStyle.Exclamation)
      Me.cbConvenio.Select()

      Exit Sub

    End If

    ' Only the order of the two dates is checked, so equal dates are accepted.
    If Me.dtpDataInicial.Value > Me.dtpDataFinal.Value Then

      MsgBox("A data inicial não pode ser maior do que a data final!", MsgBoxStyle.Exclamation)
      Me.dtpDataInicial.Select()

      Exit Sub

    End If

    ' monta o relatório ...
    Imprimir()

  End Sub

  ''' <summary>
  ''' Each item is written as "num - descri", and Imprimir takes the first ten characters of the
  ''' selected text as the agreement code, so this layout has to be kept.
  ''' </summary>
  Private Sub CarregaComboConvenios(ByRef pComboBox As ComboBox)

    Dim strQuery As String = ""
    Dim rsTemp2 As Recordset = New Recordset

    pComboBox.Items.Clear()

    ' define o sql ...
    strQuery = "SELECT `num`, `descri` "
    strQuery += "FROM " & classPrincipal.strBD_FatWin & ".`codigos` "
    strQuery += "WHERE LEFT(`num`, 4) = '9030' "
    strQuery += "ORDER BY `num` "

    If classMySQL.Consultar(strQuery, rsTemp2, True, True) Then

      Do While Not rsTemp2.EOF

        pComboBox.Items.Add(rsTemp2.Fields("num").Value.ToString & " - " & rsTemp2.Fields("descri").Value.ToString)

        rsTemp2.MoveNext()
        ' DoEvents keeps the window responsive while the recordset is walked.
        Application.DoEvents()

      Loop

    End If

    ' FindString matches the start of an item's text and returns -1 when no item begins with this
    ' code, leaving the combo without a selection so the print check asks the user to choose one.
    pComboBox.SelectedIndex = pComboBox.FindString("9030000010")

  End Sub

  Private Sub frmRelAdesaoConvenio_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    ' Owner is used without a check, so the form expects to be shown with an owner.
    Owner.BringToFront()
    Dispose()

  End Sub

  Private Sub frmRelAdesaoConvenio_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    Dim dtData As Date

    ' The default dates come from the database server's clock, not the local one.
    dtData = classPrincipal.GetDataHoraMySQL()

    Me.CarregaComboConvenios(Me.cbConvenio)
    ' Index 0 adds no agreement filter in Imprimir; index 1 keeps only members and index 2 only
    ' non-members.
    Me.cbRegistros.SelectedIndex = 0

    Me.dtpDataInicial.Value = DateSerial(dtData.Year, dtData.Month, 1)
    ' Day 0 of the following month rolls back to the last day of the current month. In December,
    ' Month + 1 is 13, which DateSerial carries into January of the next year, so the result is
    ' still the last day of December.
    Me.dtpDataFinal.Value = DateSerial(dtData.Year, dtData.Month + 1, 0)

  End Sub

  Private Sub Imprimir()

    Dim rptDoc As ReportDocument
    Dim frmTempAguarde As New frmAguarde("Aguarde! Gerando relatório...")

    ' The form stays disabled while the report is built, so a second click on print cannot start
    ' another run from the DoEvents calls and refill the same work table.
    Me.Enabled = False
    frmTempAguarde.Show(Me)

    ' garante que as variaveis estejam sempre zeradas ...
    Dim strQueryA As String = ""
    Dim rsA As New Recordset
    Dim rsB As New Recordset
    Dim lngContador As Integer = 0

    ' limpa a tabela de trabalho ...
    classMySQL.Executar("DELETE FROM `temp_convenio` WHERE `nome_computador` = '" & My.Computer.Name & "' ", True, True, 0)
    classMySQL.Executar("OPTIMIZE TABLE `temp_convenio` ", True, True, 0)

    ' define o sql ...
    strQueryA = "SELECT "
    strQueryA += "`cons_id` AS `consreg_fatwin`, "
    strQueryA += "`unid_id` AS `unid_id_fatwin`, "
    strQueryA += "CONCAT(`zona`, `livro`, `conta`) AS `zlc`, "
    strQueryA += "`convenio` AS `codigo_convenio`, "
    strQueryA += "`valor` AS `valor_convenio`, "
    strQueryA += "`dt_cadastro` AS `data_adesao_convenio` "
    strQueryA += "FROM `" & classPrincipal.strBD_FatWin & "`.`convenios` c "
    ' The first ten characters of the selected "num - descri" item are the agreement code when num
    ' is ten characters long.
    strQueryA += "WHERE `convenio` = '" & Strings.Left(Me.cbConvenio.SelectedItem.ToString, 10) & "' "
    strQueryA += "AND `dt_cadastro` BETWEEN '" & Format(Me.dtpDataInicial.Value, "yyyy-MM-dd") & "' AND '" & Format(Me.dtpDataFinal.Value, "yyyy-MM-dd") & "' "

    If classMySQL.Consultar(strQueryA, rsA, True, True) Then

      ' refaz a consulta para ver se existe o consumidor
      Do While Not rsA.EOF

        strQueryA = "SELECT * "
        strQueryA += "FROM `consumidor` "
        strQueryA += "WHERE `consreg_fatwin` = " & rsA.Fields("consreg_fatwin").Value & " "

        If classMySQL.Consultar(strQueryA, rsB, True, True) Then

          ' Agreement rows whose consreg_fatwin has no match in `consumidor` are skipped, and when
          ' several rows match only the current row of rsB is used.
          If rsB.RecordCount > 0 Then

            strQueryA = "INSERT INTO `temp_convenio` SET "
            strQueryA += "`id_consumidor` = " & rsB.Fields("id").Value & ", "
            strQueryA += "`consreg_fatwin` = " & rsA.Fields("consreg_fatwin").Value & ", "
            strQueryA += "`matricula` = " & rsB.Fields("matricula").Value & ", "
            strQueryA += "`nome` = '" & classPrincipal.SetStringMySql(rsB.Fields("nome").Value.ToString.ToUpper, True) & "', "
            strQueryA += "`telefone` = '" & rsB.Fields("telefone").Value.ToString.Trim & "', "
            strQueryA += "`data_cadastro` = '" & Format(rsB.Fields("data_cadastro").Value, "yyyy-MM-dd") & "', "
            ' id_uc is looked up with the unformatted zlc, while the zlc stored in this row is the
            ' dotted form built below.
            strQueryA += "`id_uc` = " & classPrincipal.GetValorCampoTabela("id", "uc", "zlc = '" & rsA.Fields("zlc").Value.ToString & "'", "0", True) & ", "
            strQueryA += "`unid_id_fatwin` = " & rsA.Fields("unid_id_fatwin").Value & ", "
            ' The zona-livro-conta string is split 3-2-6 with dots, so "12345123456" becomes
            ' "123.45.123456"; strings of other lengths give overlapping or short pieces.
            strQueryA += "`zlc` = '" & Strings.Left(rsA.Fields("zlc").Value.ToString, 3) & "." & Mid(rsA.Fields("zlc").Value.ToString, 4, 2) & "." & Strings.Right(rsA.Fields("zlc").Value.ToString, 6) & "', "
            strQueryA += "`codigo_convenio` = '" & rsA.Fields("codigo_convenio").Value.ToString & "', "
            strQueryA += "`valor_convenio` = " & classPrincipal.SetDoubleMySql(rsA.Fields("valor_convenio").Value) & ", "
            strQueryA += "`data_adesao_convenio` = '" & Format(rsA.Fields("data_adesao_convenio").Value, "yyyy-MM-dd") & "', "
            strQueryA += "`nome_computador` = '" & My.Computer.Name & "' "

            classMySQL.Executar(strQueryA, True, True, 0)

          End If

          rsB.Close()

        End If

        rsA.MoveNext()
        Application.DoEvents()

      Loop

      rsA.Close()

    End If

    ' define o sql ...
    strQueryA = "SELECT `c`.`id` AS `id_consumidor`, `c`.`consreg_fatwin`, `c`.`matricula`, `c`.`nome`, `c`.`telefone`, `c`.`data_cadastro`, `u`.`id` AS `id_uc`, `u`.`unid_id_fatwin`, `u`.`zlc` "
    ' Consumers registered in the period are joined with each of their uc rows, so a consumer with
    ' two units yields two rows.
    strQueryA += "FROM `consumidor` `c` INNER JOIN `uc` `u` ON (`c`.`id` = `u`.`id_consumidor`) "
    strQueryA += "WHERE `c`.`data_cadastro` BETWEEN '" & Format(Me.dtpDataInicial.Value, "yyyy-MM-dd") & "' AND '" & Format(Me.dtpDataFinal.Value, "yyyy-MM-dd") & "' "

    If classMySQL.Consultar(strQueryA, rsA, True, True) Then

      ' insere os registros que não encontrou convênio ...
      Do While Not rsA.EOF

        strQueryA = "SELECT COUNT(*) AS `qtde` "
        strQueryA += "FROM `temp_convenio` "
        ' The count is keyed on consumer, unit and computer, so anyone already inserted by the
        ' agreement pass is not added again.
        strQueryA += "WHERE `id_consumidor` = " & rsA.Fields("id_consumidor").Value & " "
        strQueryA += "AND `id_uc` = " & rsA.Fields("id_uc").Value & " "
        strQueryA += "AND `nome_computador` = '" & My.Computer.Name & "' "

        If classMySQL.Consultar(strQueryA, rsB, True, True) Then

          If rsB.Fields("qtde").Value = 0 Then

            ' These inserts set no agreement fields and leave `codigo_convenio` NULL, which the
            ' report query turns into "Não".
            strQueryA = "INSERT INTO `temp_convenio` SET "
            strQueryA += "`id_consumidor` = " & rsA.Fields("id_consumidor").Value & ", "
            ' When consreg_fatwin is NULL, the consumer id is stored instead; IIf evaluates both
            ' arguments, and here both are plain field reads.
            strQueryA += "`consreg_fatwin` = " & IIf(IsDBNull(rsA.Fields("consreg_fatwin").Value), rsA.Fields("id_consumidor").Value, rsA.Fields("consreg_fatwin").Value) & ", "
            strQueryA += "`matricula` = " & rsA.Fields("matricula").Value & ", "
            strQueryA += "`nome` = '" & classPrincipal.SetStringMySql(rsA.Fields("nome").Value.ToString.ToUpper, True) & "', "
            strQueryA += "`telefone` = '" & rsA.Fields("telefone").Value.ToString.Trim & "', "
            strQueryA += "`data_cadastro` = '" & Format(rsA.Fields("data_cadastro").Value, "yyyy-MM-dd") & "', "
            strQueryA += "`id_uc` = " & rsA.Fields("id_uc").Value & ", "
            strQueryA += "`unid_id_fatwin` = " & rsA.Fields("unid_id_fatwin").Value & ", "
            strQueryA += "`zlc` = '" & Strings.Left(rsA.Fields("zlc").Value.ToString, 3) & "." & Mid(rsA.Fields("zlc").Value.ToString, 4, 2) & "." & Strings.Right(rsA.Fields("zlc").Value.ToString, 6) & "', "
            strQueryA += "`nome_computador` = '" & My.Computer.Name & "' "

            classMySQL.Executar(strQueryA, True, True, 0)

          End If

          rsB.Close()

        End If

        rsA.MoveNext()
        Application.DoEvents()

      Loop

      rsA.Close()

    End If

    rptDoc = New ReportDocument

    ' define o sql ...
    strQueryA = "SELECT `matricula`, `zlc`, IF(`codigo_convenio` IS NULL, `data_cadastro`, `data_adesao_convenio`) AS `data_cadastro`, `nome`, `telefone`, IF(`codigo_convenio` IS NULL, 'Não', 'Sim') AS `convenio`, `valor_convenio` "
    strQueryA += "FROM `temp_convenio` "
    strQueryA += "WHERE `nome_computador` = '" & My.Computer.Name & "' "

    Select Case Me.cbRegistros.SelectedIndex

      Case 1
        strQueryA += "AND `codigo_convenio` IS NOT NULL "

      Case 2
        strQueryA += "AND `codigo_convenio` IS NULL "

    End Select

    ' Select Case True runs the branch of the first checked radio button; if none is checked, no
    ' ORDER BY is added.
    Select Case True

      Case Me.RadioButton1.Checked
        strQueryA += "ORDER BY `nome` "

      Case Me.RadioButton2.Checked
        strQueryA += "ORDER BY `matricula` "

      Case Me.RadioButton3.Checked
        ' The sort uses the same date chosen for display, with name as the tiebreak.
        strQueryA += "ORDER BY IF(`codigo_convenio` IS NULL, `data_cadastro`, `data_adesao_convenio`), `nome` "

    End Select

    If classMySQL.Consultar(strQueryA, rsA, True, True) Then

      ' verifica se possui conteúdo ...
      If rsA.RecordCount > 0 Then

        Try

          rptDoc.Load(My.Application.Info.DirectoryPath & "\rel\repConvenio.rpt")

        Catch exErro As Exception

          ' Exit Sub skips the re-enable at the end, so the wait form is closed and the form
          ' re-enabled here before returning.
          If Not frmTempAguarde.IsDisposed Then frmTempAguarde.Close()
          Me.Enabled = True

          MsgBox("Não foi possível localizar o arquivo `repConvenio.rpt`!", MsgBoxStyle.Critical)
          Exit Sub

        End Try

        rptDoc.SetDataSource(rsA)
        ' The header subreport gets its own data source, built from the report title and the
        ' selected agreement text.
        rptDoc.Subreports.Item("cab_retrato.rpt").SetDataSource(classPrincipal.GetCabecalhoRelatorio("Relatório de Convênio", "Convênio: " & Me.cbConvenio.SelectedItem.ToString, ""))

        If Not frmTempAguarde.IsDisposed Then frmTempAguarde.Close()

        Dim frmTempRelatorio As New frmRelatorio

        frmTempRelatorio.Text = "Relatório de Convênio"
        frmTempRelatorio.cryRpt = rptDoc
        ' The viewer opens modeless with this form as owner, so Imprimir goes on at once to
        ' re-enable this form.
        frmTempRelatorio.Show(Me)

      Else

        If Not frmTempAguarde.IsDisposed Then frmTempAguarde.Close()

        MsgBox("Sem registros para imprimir!", MsgBoxStyle.Information)

      End If

    Else

      ' If the final query fails, the wait form is closed without any message.
      If Not frmTempAguarde.IsDisposed Then frmTempAguarde.Close()

    End If

    Me.Enabled = True

  End Sub

End Class
