' Lets the user choose a date range, checks that it is valid, and lists the cuts recorded between
' those dates in a grid along with their total count. The search button runs the range check
' before the query method, so the query only sees an ordered range. On closing, an owned form
' returns focus to its owner.
Imports Modulos

Public Class frmRegistraCorteConsulta

    Private Sub frmRegistraCorteConsulta_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' The owner is brought forward and the form disposed only when an owner exists.
        If Me.Owner IsNot Nothing Then
            Me.Owner.BringToFront()
            Me.Dispose()
        End If

    End Sub

    Private Sub frmRegistraCorteConsulta_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Without an owner the form keeps its own icon.
        If Me.Owner IsNot Nothing Then

            Me.Icon = Owner.Icon

        End If

    End Sub

    Private Sub tsbPesquisar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbPesquisar.Click

        ' Only the date parts are compared, so equal days pass and search a single day.
        If dtpIni.Value.Date > dtpFim.Value.Date Then

            MsgBox("Data inicial não pode ser maior que a data final!", MsgBoxStyle.Exclamation, classPrincipal.strTituloMensagem)

        Else

            PesquisaCortes()

        End If
        
    End Sub

    Private Sub PesquisaCortes()

        ' yyyy-MM-dd keeps the literal independent of the PC's culture. Cuts stamped exactly
        ' 00:00:00 on the start date fall inside the range.
        Dim strSQL As String = "SELECT CONCAT(`zona`,'.', `livro`, '.', `conta`) 'Z.L.C.', `nome` 'Nome', `datacorte` 'Corte', `leitura` 'Leitura' " & _
        "  FROM " & classPrincipal.strBD_FatWin & ".`concorte` " & _
        " WHERE `datacorte` BETWEEN '" & Format(dtpIni.Value.Date, "yyyy-MM-dd") & " 00:00:00' " & _
        "                       AND '" & Format(dtpFim.Value.Date, "yyyy-MM-dd") & " 23:59:59' "
        Try

            classMySQL.FillDataGrid(strSQL, dwgReavisos)

            ' The count comes from the filled grid; for example, 1234 rows show with a group
            ' separator, as 1,234.
            txtQtde.Text = Format(dwgReavisos.RowCount, "###,###0")

        Catch ex As Exception

            ' A failed query leaves the count box unchanged, because the exception skips the count
            ' update.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, classPrincipal.strTituloMensagem)

        End Try

    End Sub

    Private Sub tsbFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbFechar.Click

        Me.Close()

    End Sub
End Class
