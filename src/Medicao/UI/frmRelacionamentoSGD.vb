Namespace Global.Medicao.UI

    ''' <summary>
    ''' Relacionamento GIS (Ferramentas › Ramal): a planilha exportada pelo GIS (SGD) traz uma UC por linha, a partir da
    ''' segunda (a primeira é o cabeçalho), com o código dela na coluna C (livro e conta, ver ZlcGIS). Para cada UC
    ''' achada pela zlc, grava nas colunas DR, DS e DT a situação, o ramal (id_ramal) e a data de desligamento dela e
    ''' salva a planilha no mesmo arquivo, que volta ao GIS com os ramais do programa.
    ''' </summary>
    Public Class frmRelacionamentoSGD

        ''' <summary>
        ''' A zlc (zona 3, livro 2, conta 6) da UC que a planilha do GIS traz como livro e conta: "12345" é
        ''' "00112000345". Um código sem conta numérica não é de UC e dá "".
        ''' </summary>
        Friend Shared Function ZlcGIS(ByVal pCodigo As Object) As String
            Dim codigo As String = Convert.ToString(pCodigo).Trim
            If codigo.Length < 3 OrElse Not IsNumeric(Mid(codigo, 3)) Then Return ""
            Return "001" & Mid(codigo, 1, 2) & Format(CDbl(Mid(codigo, 3)), "000000")
        End Function

        ''' <summary>A planilha do GIS informada existe; avisa quando não.</summary>
        Friend Shared Function PlanilhaInformada(ByVal pArquivo As String) As Boolean
            If pArquivo.Trim = "" Then
                MsgBox("Por favor, selecione a planilha do GIS!", MsgBoxStyle.Exclamation)
                Return False
            End If
            If Not IO.File.Exists(pArquivo) Then
                MsgBox("Arquivo não encontrado: " & pArquivo, MsgBoxStyle.Exclamation)
                Return False
            End If
            Return True
        End Function

        ''' <summary>Abre a planilha como .xlsx ou, com outra extensão, como .xls.</summary>
        Friend Shared Function AbrirPlanilha(ByVal pArquivo As String) As GemBox.Spreadsheet.ExcelFile
            Dim xls As New GemBox.Spreadsheet.ExcelFile
            If IO.Path.GetExtension(pArquivo).ToLower = ".xlsx" Then
                xls.LoadXlsx(pArquivo)
            Else
                xls.LoadXls(pArquivo)
            End If
            Return xls
        End Function

        Private Sub btProcurarArquivo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btProcurarArquivo.Click
            If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                txtArquivo.Text = OpenFileDialog1.FileName
            End If
        End Sub

        Private Sub btRelacionar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btRelacionar.Click
            If Not PlanilhaInformada(txtArquivo.Text) Then Exit Sub

            Dim strSQL As String = "SELECT `situacao`, `id_ramal`, `data_desligamento` FROM `uc` WHERE `zlc` = ?"
            Dim relacionadas As Integer = 0
            Dim naoEncontradas As Integer = 0
            Dim Aguarde As New Apoio.UI.frmAguarde

            Me.Enabled = False
            Aguarde.Show(Me)
            Try
                Dim xls As GemBox.Spreadsheet.ExcelFile = AbrirPlanilha(txtArquivo.Text)
                Dim planilha As GemBox.Spreadsheet.ExcelWorksheet = xls.Worksheets(0)
                ' Linhas numeradas a partir de 1, como nos nomes das células ("C2").
                For i As Integer = 2 To planilha.Rows.Count
                    Dim codigo As String = Convert.ToString(planilha.Cells("C" & i).Value).Trim
                    If codigo = "" Then Continue For

                    Dim rs As ADODB.Recordset = classMySQL.ExecutarComParametros(strSQL, ZlcGIS(codigo))
                    If rs.EOF Then
                        naoEncontradas += 1
                    Else
                        planilha.Cells("DR" & i).Value = rs.Fields("situacao").Value.ToString
                        planilha.Cells("DS" & i).Value = rs.Fields("id_ramal").Value.ToString
                        If IsDBNull(rs.Fields("data_desligamento").Value) Then
                            planilha.Cells("DT" & i).Value = ""
                        Else
                            planilha.Cells("DT" & i).Value = Format(rs.Fields("data_desligamento").Value, "dd/MM/yyyy")
                        End If
                        relacionadas += 1
                    End If
                    Application.DoEvents()
                Next

                If IO.Path.GetExtension(txtArquivo.Text).ToLower = ".xlsx" Then
                    xls.SaveXlsx(txtArquivo.Text)
                Else
                    xls.SaveXls(txtArquivo.Text)
                End If
            Catch ex As Exception
                Aguarde.Close()
                Me.Enabled = True
                MsgBox("Ocorreu um erro!" & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Exclamation)
                Exit Sub
            End Try
            Aguarde.Close()
            Me.Enabled = True

            MsgBox("Concluído!" & vbNewLine & vbNewLine &
                   "UCs relacionadas: " & relacionadas & vbNewLine &
                   "UCs não encontradas: " & naoEncontradas, MsgBoxStyle.Information)
        End Sub

        Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
            Me.Close()
        End Sub

    End Class

End Namespace
