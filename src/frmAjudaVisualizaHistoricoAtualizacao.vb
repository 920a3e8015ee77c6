''' <summary>
''' Shows the program folder's change-history text file under a heading when the form loads.
''' </summary>
Public Class frmAjudaVisualizaHistoricoAtualizacao

    Private Sub frmAjudaVisualizaHistoricoAtualizacao_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim strjoin As String = ""
        ' Read with the default ANSI code page; a missing file makes this throw.
        Dim chartEmp() As String = System.IO.File.ReadAllLines(My.Application.Info.DirectoryPath & "\historico.txt", System.Text.Encoding.Default)

        strjoin = strjoin & vbCrLf
        strjoin = strjoin & "                                                 HISTÓRICO DE ALTERAÇÕES" & vbCrLf & vbCrLf

        ' An empty file leaves only the heading.
        For i = 0 To chartEmp.Length - 1
            strjoin = strjoin & chartEmp(i) & vbCrLf
        Next

        Me.rtbHistorico.Text = strjoin


    End Sub
    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        ' Nothing is written back.
        Me.Close()
    End Sub

End Class
