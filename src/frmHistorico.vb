' Loads, edits and saves the free-text history of one consumer unit, identified by the id passed
' to the constructor. On load, Pesquisar reads the history from the local uc table and from a
' per-group table in the FatWin database, joins the two into the text box, and records which
' sources returned a row. Salvar runs only after the user confirms, and it works inside one
' transaction. It writes the edited text back to the sources that returned a row, logs the old
' text and the new text in an audit table, and commits only if every statement succeeded.
Imports ADODB
Imports Modulos.classPrincipal
Imports Modulos.classMySQL

Public Class frmHistorico
    Dim id_uc As Double = 0
    ''' <summary>
    ''' Holds the text exactly as loaded from both sources, so Salvar can audit the value from
    ''' before the edit.
    ''' </summary>
    Dim historico_original As String = ""
    ''' <summary>
    ''' Set by Pesquisar when the matching source returned a row; Salvar updates only the sources
    ''' whose flag is set.
    ''' </summary>
    Dim iblnFatwin As Boolean = False
    Dim iblnMelreLia As Boolean = False

    Public Sub New(ByVal pIdUC As Double)
        InitializeComponent()

        id_uc = pIdUC
    End Sub

    Private Function EscaparMySql(ByVal valor As String) As String
        ' Backslashes are doubled before quotes are escaped. For input it's this gives it\'s; in
        ' the reverse order the added backslash would be doubled too (it\\'s), which ends the
        ' string literal early.
        Return Replace(Replace(valor, "\", "\\"), "'", "\'")
    End Function

    Private Sub Pesquisar()
        Dim rs As New Recordset
        Dim strGrupo As String = GetValorCampoTabela("grupo", "uc", "id=" & id_uc, "B", True)
        Dim dblUnidID As Double = GetValorCampoTabela("unid_id_fatwin", "uc", "id=" & id_uc, "", True)

        ' Clears the earlier state so that calling this again does not pile up text or leave stale
        ' flags behind.
        historico_original = ""
        txtHistorico.Text = ""
        iblnFatwin = False
        iblnMelreLia = False

        Dim strSQL As String = ""
        strSQL &= "SELECT `historico` "
        strSQL &= "  FROM `uc` "
        strSQL &= " WHERE `id` = " & id_uc

        If Consultar(strSQL, rs, True, True) Then
            With rs
                If .State = ADODB.ObjectStateEnum.adStateOpen Then
                    If .RecordCount > 0 Then
                        ' Appended with no separator; when both sources have a row, the FatWin
                        ' text directly follows the local text.
                        historico_original &= IIf(IsDBNull(.Fields("historico").Value), "", .Fields("historico").Value)
                        iblnMelreLia = True
                    End If
                    .Close()
                End If
            End With
        End If

        strSQL = ""
        strSQL &= "SELECT `historico` "
        ' The table name is "unid" plus the lowercased group, so group B queries unidb in the
        ' FatWin schema.
        strSQL &= "  FROM " & strBD_FatWin & ".`unid" & LCase(strGrupo) & "` "
        strSQL &= " WHERE `unid_id` = " & dblUnidID & " "

        If Consultar(strSQL, rs, True, True) Then
            With rs
                If .State = ADODB.ObjectStateEnum.adStateOpen Then
                    If rs.RecordCount > 0 Then
                        historico_original &= IIf(IsDBNull(.Fields("historico").Value), "", .Fields("historico").Value)
                        iblnFatwin = True
                    End If
                    .Close()
                End If
            End With
        End If

        ' Puts the caret at the end so that typing adds to the existing history.
        With txtHistorico
            .Text = historico_original
            .Focus()
            .SelectionStart = .Text.Length
            .SelectionLength = 0
        End With

        rs = Nothing
    End Sub

    Private Sub frmHistorico_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Pesquisar()
    End Sub

    Private Sub btFechar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btFechar.Click
        Close()
    End Sub

    Private Sub btSalvar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btSalvar.Click
        If MsgBox("Deseja salvar o histórico da UC?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Atenção") = MsgBoxResult.Yes Then
            Salvar()
        End If
    End Sub

    Private Sub Salvar()
        Dim strSQL As String
        Dim i As Integer = 0
        Dim strGrupo As String = GetValorCampoTabela("grupo", "uc", "id=" & id_uc, "B", True)
        Dim strZlc As String = GetValorCampoTabela("zlc", "uc", "id=" & id_uc, "", True)
        ' The zlc value is split by position: for 12345678901, zona is 123, livro is 45
        ' (characters 4 and 5) and conta is 678901.
        Dim strZona As String = Strings.Left(strZlc, 3)
        Dim strLivro As String = Strings.Mid(strZlc, 4, 2)
        Dim strConta As String = Strings.Right(strZlc, 6)

        ' Every failed statement below adds one to i; the transaction is committed only if i is
        ' still zero.
        Executar("START TRANSACTION", True, True, 0)

        If iblnFatwin Then
            strSQL = ""
            ' The FatWin row is found here by zona, livro and conta, while Pesquisar read it by
            ' unid_id.
            strSQL &= "UPDATE " & strBD_FatWin & ".`unid" & LCase(strGrupo) & "` "
            strSQL &= "   SET `historico` = '" & EscaparMySql(txtHistorico.Text) & "' "
            strSQL &= " WHERE `zona` = '" & EscaparMySql(strZona) & "' AND " & _
                      "`livro` = '" & EscaparMySql(strLivro) & "' AND  " & _
                      "conta = '" & EscaparMySql(strConta) & "' "

            If Not Executar(strSQL, True, True, 0) Then i += 1
        End If

        If iblnMelreLia Then
            strSQL = ""
            strSQL &= "UPDATE `uc` "
            strSQL &= "   SET `historico` = '" & EscaparMySql(txtHistorico.Text) & "' "
            strSQL &= " WHERE `id` = " & id_uc & " "

            If Not Executar(strSQL, True, True, 0) Then i += 1
        End If

        ' An 'O' audit row holding the old text is written only if something was loaded.
        If historico_original.Length > 0 Then
            strSQL = "INSERT INTO `uc_historico_auditoria` SET "
            strSQL &= "`id_uc` = " & SetDoubleMySql(id_uc) & ","
            strSQL &= "`historico` = '" & EscaparMySql(historico_original) & "',"
            strSQL &= "`grupo` = '" & EscaparMySql(strGrupo) & "',"
            strSQL &= "`data_auditoria` = '" & Format(GetDataHoraMySQL(), "yyyy-MM-dd HH:mm:ss") & "',"
            strSQL &= "`evento_auditoria` = 'O',"
            strSQL &= "`id_usuario_auditoria` = " & usuario.id & ","
            strSQL &= "`nome_usuario_auditoria` = '" & EscaparMySql(usuario.nome) & "'"

            If Not Executar(strSQL, True, True, 0) Then i += 1
        End If

        ' The 'U' audit row with the new text is always written, even when the text did not
        ' change.
        strSQL = "INSERT INTO `uc_historico_auditoria` SET "
        strSQL &= "`id_uc` = " & SetDoubleMySql(id_uc) & ","
        strSQL &= "`historico` = '" & EscaparMySql(txtHistorico.Text) & "',"
        strSQL &= "`grupo` = '" & EscaparMySql(strGrupo) & "',"
        strSQL &= "`data_auditoria` = '" & Format(GetDataHoraMySQL(), "yyyy-MM-dd HH:mm:ss") & "',"
        strSQL &= "`evento_auditoria` = 'U',"
        strSQL &= "`id_usuario_auditoria` = " & usuario.id & ","
        strSQL &= "`nome_usuario_auditoria` = '" & EscaparMySql(usuario.nome) & "'"

        If Not Executar(strSQL, True, True, 0) Then i += 1

        If i = 0 Then
            Executar("COMMIT", True, True, 0)
            MsgBox("Registro salvo com sucesso.", MsgBoxStyle.Information, "Salvo")
        Else
            Executar("ROLLBACK", True, True, 0)
            MsgBox("Problemas ao salvar o registro, nenhuma alteração será gravada.", MsgBoxStyle.Exclamation, "Atenção")
        End If

        ' The form closes after a commit and after a rollback alike, so edits that were rolled
        ' back are discarded.
        Close()
    End Sub
End Class
