' Records a postponement of the deadline for one `ouvidoria` row identified by the id passed to
' the constructor. On load it reads that row, shows its protocol numbers and sets both date
' pickers to the stored deadline. Saving is enabled only when the state passed in is "PE". Saving
' first checks that the new deadline is not earlier than the previous one. It then runs one
' transaction that inserts an `ouvidoria_adiamento` history row and moves the row's deadline
' forward while counting the postponement. On close the owner form's `Pesquisar` method is invoked
' by name so its data is reloaded.
Imports Modulos

Public Class frmReclamacaoOuvidoriaAdiamento
    ''' <summary>
    ''' Id of the `ouvidoria` row, used in the SELECT, the INSERT and the UPDATE WHERE clause.
    ''' </summary>
    Private iintIdOuvidoria As Integer = 0
    ''' <summary>
    ''' Read only by the Load handler to decide whether saving is allowed.
    ''' </summary>
    Private istrEstado As String = ""

    Public Sub New(ByVal pintIdOuvidoria As Integer, ByVal pstrEstado As String)
        InitializeComponent()

        Me.iintIdOuvidoria = pintIdOuvidoria
        Me.istrEstado = pstrEstado
    End Sub
    ''' <summary>
    ''' `CallByName` resolves `Pesquisar` on the owner at run time, so any owner form must expose a
    ''' public method with that name.
    ''' </summary>
    Private Sub frmReclamacaoOuvidoriaAdiamento_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        If Me.Owner IsNot Nothing Then
            CallByName(Owner, "Pesquisar", CallType.Method)
        End If
        Me.Owner.BringToFront()
        Me.Dispose()
    End Sub

    Private Sub tsbFechar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbFechar.Click
        Me.Close()
    End Sub

    Private Sub frmReclamacaoOuvidoriaAdiamento_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Escape Then
            ' Stops Escape from also reaching the focused control; closing goes through the same
            ' button as a click.
            e.SuppressKeyPress = True
            tsbFechar.PerformClick()
        End If
    End Sub

    Private Sub frmReclamacaoOuvidoriaAdiamento_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Icon = Owner.Icon

        ' Only "PE" allows saving; any other state opens the form read-only.
        If Me.istrEstado = "PE" Then
            tsbSalvar.Enabled = True
        Else
            tsbSalvar.Enabled = False

        End If
        Pesquisar()
    End Sub

    Private Sub Pesquisar()
        Dim lrs As ADODB.Recordset
        Dim lstrSQL As String = ""
        ' Fallback used when `data_prazo` is NULL, so both pickers still receive a valid date.
        Dim ldatPrazoAnterior As DateTime = CDate("01/01/1900 00:00:00")

        lrs = New ADODB.Recordset

        lstrSQL = "SELECT * "
        lstrSQL += "  FROM `ouvidoria` "
        lstrSQL += " WHERE `id` = " & Me.iintIdOuvidoria & " "

        If classMySQL.Consultar(lstrSQL, lrs, True, True) Then
            With lrs
                If .State = ADODB.ObjectStateEnum.adStateOpen Then
                    If .RecordCount > 0 Then

                        ' `IIf` evaluates both branches; NULL protocol values are shown as 0.
                        txtProtocolo.Text = IIf(IsDBNull(.Fields("protocolo").Value), 0, .Fields("protocolo").Value)
                        txtProtocoloSub.Text = IIf(IsDBNull(.Fields("protocolo_sub").Value), 0, .Fields("protocolo_sub").Value)
                        ldatPrazoAnterior = IIf(IsDBNull(.Fields("data_prazo").Value), "01/01/1900 00:00:00", .Fields("data_prazo").Value)

                        dtpPrazoAnterior.Value = ldatPrazoAnterior
                        ' The new deadline starts equal to the old one, so the user only has to
                        ' move it forward.
                        dtpPrazoNovo.Value = ldatPrazoAnterior

                    End If

                    .Close()
                End If
            End With
        End If

        lrs = Nothing

    End Sub

    Private Sub Salvar()
        Dim lstrSQL As String = ""

        Try

            ' Insert and update run inside one transaction on the shared connection, so either
            ' both rows change or neither does.
            classMySQL.dbConnection.Execute("START TRANSACTION")

            lstrSQL = "INSERT INTO `ouvidoria_adiamento` SET " & vbNewLine

            lstrSQL += " `id_ouvidoria` = " & iintIdOuvidoria & ", " & vbNewLine

            lstrSQL += " `data_prazo_anterior` = '" & Format(dtpPrazoAnterior.Value, "yyyy-MM-dd HH:mm:ss") & "', " & vbNewLine
            lstrSQL += " `data_prazo_novo` = '" & Format(dtpPrazoNovo.Value, "yyyy-MM-dd HH:mm:ss") & "', " & vbNewLine


            '-------------------------------------------------------------------------------------------------------------------------------------------
            ' OBSERVAÇÃO
            '-------------------------------------------------------------------------------------------------------------------------------------------
            lstrSQL += " `observacao` = '" & txtObservacao.Text.Replace("\", "\\").Replace("'", "\'") & "', " & vbNewLine


            '-------------------------------------------------------------------------------------------------------------------------------------------
            ' DADOS DO USUARIO
            '-------------------------------------------------------------------------------------------------------------------------------------------
            lstrSQL += " `id_usuario` = " & classPrincipal.usuario.id & ", " & vbNewLine
            ' Backslashes are doubled before quotes are escaped. In the reverse order, the
            ' backslash added before a quote would itself be doubled, and the quote would then end
            ' the string literal.
            lstrSQL += " `nome_usuario` = '" & classPrincipal.usuario.nome.Replace("\", "\\").Replace("'", "\'") & "', " & vbNewLine
            lstrSQL += " `data_hora_usuario` = '" & Format(classPrincipal.GetDataHoraMySQL(), "yyyy-MM-dd HH:mm:ss") & "' "

            classMySQL.dbConnection.Execute(lstrSQL)

            lstrSQL = "UPDATE `ouvidoria` SET " & vbNewLine

            ' The counter is incremented from the stored value inside SQL rather than from a value
            ' read into the form.
            lstrSQL += " `quantidade_adiamento` = `quantidade_adiamento` + 1,  " & vbNewLine
            lstrSQL += " `data_prazo` = '" & Format(dtpPrazoNovo.Value, "yyyy-MM-dd HH:mm:ss") & "' " & vbNewLine


            '-------------------------------------------------------------------------------------------------------------------------------------------
            ' WHERE ID
            '-------------------------------------------------------------------------------------------------------------------------------------------
            lstrSQL += " WHERE `id` = " & iintIdOuvidoria & " "

            classMySQL.dbConnection.Execute(lstrSQL)

            classMySQL.dbConnection.Execute("COMMIT")

            MsgBox("O registro da Ecaminhamento foi gravado com sucesso!", vbInformation)

            ' Closing through the button raises `FormClosed`, which refreshes the owner.
            Me.tsbFechar.PerformClick()

        Catch ex As Exception

            MsgBox("Erro " & ex.Message.ToString, vbCritical, classPrincipal.strTituloMensagem)

            ' Runs after the message, undoing whichever of the two statements had already
            ' executed.
            classMySQL.dbConnection.Execute("ROLLBACK")

        End Try

    End Sub

    Private Sub tsbSalvar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbSalvar.Click
        ' For example, with a previous deadline of 10/03 14:00 and a chosen 09/03, the user sees
        ' the message. The picker is reset to 15/03 14:00, and nothing is saved until Save is
        ' clicked again.
        If dtpPrazoNovo.Value < dtpPrazoAnterior.Value Then
            MsgBox("A data do novo prazo não pode ser inferior ao prazo de " & Format(dtpPrazoAnterior.Value, "dd/MM/yyyy HH:mm:ss") & "!", MsgBoxStyle.Information, classPrincipal.strTituloMensagem)
            dtpPrazoNovo.Value = DateAdd(DateInterval.Day, 5, dtpPrazoAnterior.Value)

            If dtpPrazoNovo.Value < dtpPrazoAnterior.Value Then
                dtpPrazoNovo.Value = dtpPrazoAnterior.Value
            End If

            Exit Sub
        End If

        ' Reached when the new deadline is equal to or later than the previous one.
        Me.Salvar()
    End Sub
End Class
