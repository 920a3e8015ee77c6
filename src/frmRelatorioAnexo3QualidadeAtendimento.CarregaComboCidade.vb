Imports Modulos.classPrincipal
Imports Modulos.classMySQL

Partial Public Class frmRelatorioAnexo3QualidadeAtendimento
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the city filter with the cities of the consumer units. Item 0 stands for every city;
    ''' TotalizaGrade filters on uc.cidade by the text of any other item.
    ''' </summary>
    Private Sub CarregaComboCidade()
        Dim rs As New ADODB.Recordset

        cmbCidade.Items.Clear()
        cmbCidade.Items.Add("TODAS")
        If Consultar("SELECT DISTINCT `cidade` FROM `uc` WHERE IFNULL(`cidade`, '') <> '' ORDER BY `cidade`", rs, True, True) Then
            Do While Not rs.EOF
                cmbCidade.Items.Add(rs.Fields("cidade").Value)
                rs.MoveNext()
            Loop
            rs.Close()
        End If
        cmbCidade.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' One line per month whose compensations are not yet sent to billing (enviado = 0), with how
    ''' many and their total; "" when every compensation was sent.
    ''' </summary>
    Private Function BuscaRessarcimentosNaoEnviados() As String
        Dim rs As New ADODB.Recordset
        Dim strMsg As String = ""

        If Consultar("SELECT `anomes`, COUNT(*) `qtde`, SUM(`valor`) `valor` FROM `anexoiii_ressarcimento` WHERE `enviado` = 0 GROUP BY `anomes` ORDER BY `anomes`", rs, True, True) Then
            Do While Not rs.EOF
                strMsg &= vbCrLf & Strings.Right(rs.Fields("anomes").Value, 2) & "/" & Strings.Left(rs.Fields("anomes").Value, 4) & ": " & _
                          rs.Fields("qtde").Value & " ressarcimento(s), total de " & Format(rs.Fields("valor").Value, "#,##0.00")
                rs.MoveNext()
            Loop
            rs.Close()
        End If
        If strMsg <> "" Then strMsg = "Existem ressarcimentos do Anexo III não enviados para o faturamento:" & strMsg

        Return strMsg
    End Function

End Class
