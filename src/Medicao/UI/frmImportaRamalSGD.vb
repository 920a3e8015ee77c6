Namespace Global.Medicao.UI

    ''' <summary>
    ''' Importação GIS (Ferramentas › Ramal): traz para o `ramal` do banco da medição os ramais da planilha exportada
    ''' pelo GIS (SGD), um por linha a partir da segunda (a primeira é o cabeçalho): A o código do ramal no GIS, que é
    ''' o código dele no programa; B o tipo de ligação ('A' aérea, 'S' subterrânea); C a UC ligada nele, em livro e
    ''' conta como na planilha do relacionamento GIS (vazia se nenhuma); D as fases (letras A, B, C e N, como "ABN");
    ''' E a formação; F o código do material no almoxarifado; G a data do serviço.
    ''' Um ramal que já existe não é gravado de novo (as linhas seguintes do mesmo ramal trazem as outras UCs ligadas
    ''' nele); a UC da linha, achada pela zlc, passa a usar o ramal. O ramal novo fica instalado ('I') quando a linha
    ''' liga uma UC nele, vago ('V') quando não.
    ''' </summary>
    Public Class frmImportaRamalSGD

        Private Sub btProcurarArquivo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btProcurarArquivo.Click
            If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                txtArquivo.Text = OpenFileDialog1.FileName
            End If
        End Sub

        Private Sub btImportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btImportar.Click
            If Not frmRelacionamentoSGD.PlanilhaInformada(txtArquivo.Text) Then Exit Sub

            Dim ramal As String = "`" & classPrincipal.strBD_Medicao & "`.`ramal`"
            Dim importados As Integer = 0
            Dim jaCadastrados As Integer = 0
            Dim semCodigo As Integer = 0
            Dim relacionadas As Integer = 0
            Dim naoEncontradas As Integer = 0
            Dim Aguarde As New Apoio.UI.frmAguarde

            Me.Enabled = False
            Aguarde.Show(Me)
            Try
                Dim planilha As GemBox.Spreadsheet.ExcelWorksheet = frmRelacionamentoSGD.AbrirPlanilha(txtArquivo.Text).Worksheets(0)
                For i As Integer = 1 To planilha.Rows.Count - 1
                    Dim codigo As String = Convert.ToString(planilha.Cells(i, 0).Value).Trim
                    Dim uc As String = Convert.ToString(planilha.Cells(i, 2).Value).Trim
                    If codigo = "" And uc = "" Then Continue For
                    If Not IsNumeric(codigo) Then
                        semCodigo += 1
                        Continue For
                    End If
                    Dim idRamal As Long = CLng(codigo)

                    Dim idUC As Object = Nothing
                    If uc <> "" Then
                        Dim rsUC As ADODB.Recordset = classMySQL.ExecutarComParametros("SELECT `id` FROM `uc` WHERE `zlc` = ?", frmRelacionamentoSGD.ZlcGIS(uc))
                        If Not rsUC.EOF Then idUC = rsUC.Fields("id").Value
                    End If

                    If classMySQL.ExecutarComParametros("SELECT `id` FROM " & ramal & " WHERE `id` = ?", idRamal).EOF Then
                        Dim material As String = Convert.ToString(planilha.Cells(i, 5).Value).Trim
                        Dim idAlmox As Object = DBNull.Value
                        Dim descricaoAlmox As Object = DBNull.Value
                        If IsNumeric(material) Then
                            idAlmox = CLng(material)
                            Dim rsMaterial As ADODB.Recordset = classMySQL.ExecutarComParametros("SELECT `descricao` FROM `" & classPrincipal.strBD_Almox & "`.`material` WHERE `id` = ?", idAlmox)
                            If Not rsMaterial.EOF Then descricaoAlmox = rsMaterial.Fields("descricao").Value
                        End If
                        Dim tipo As String = UCase(Strings.Left(Convert.ToString(planilha.Cells(i, 1).Value).Trim, 1))
                        Dim fases As String = UCase(Convert.ToString(planilha.Cells(i, 3).Value))
                        Dim formacao As String = Convert.ToString(planilha.Cells(i, 4).Value).Trim
                        Dim dataServico As Object = DBNull.Value
                        If IsDate(planilha.Cells(i, 6).Value) Then dataServico = CDate(planilha.Cells(i, 6).Value)

                        classMySQL.ExecutarComParametros("INSERT INTO " & ramal & " (`id`, `id_almox`, `descricao_almox`, `descricao_formacao`, `fase_a`, `fase_b`, `fase_c`, `fase_n`, " &
                                                         "`tipo_ligacao`, `data_servico`, `ativo`, `situacao`) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, 1, ?)",
                                                         idRamal, idAlmox, descricaoAlmox, IIf(formacao = "", DBNull.Value, formacao),
                                                         IIf(fases.Contains("A"), 1, 0), IIf(fases.Contains("B"), 1, 0), IIf(fases.Contains("C"), 1, 0), IIf(fases.Contains("N"), 1, 0),
                                                         IIf(tipo = "A" Or tipo = "S", tipo, DBNull.Value),
                                                         dataServico,
                                                         IIf(idUC Is Nothing, "V", "I"))
                        importados += 1
                    Else
                        jaCadastrados += 1
                    End If

                    If uc <> "" Then
                        If idUC Is Nothing Then
                            naoEncontradas += 1
                        Else
                            classMySQL.ExecutarComParametros("UPDATE `uc` SET `id_ramal` = ? WHERE `id` = ?", idRamal, idUC)
                            relacionadas += 1
                        End If
                    End If
                    Application.DoEvents()
                Next
            Catch ex As Exception
                ' As linhas já gravadas ficam; importar de novo as trata como já cadastradas.
                Aguarde.Close()
                Me.Enabled = True
                MsgBox("Ocorreu um erro!" & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Exclamation)
                Exit Sub
            End Try
            Aguarde.Close()
            Me.Enabled = True

            MsgBox("Concluído!" & vbNewLine & vbNewLine &
                   "Ramais importados: " & importados & vbNewLine &
                   "Ramais já cadastrados: " & jaCadastrados & vbNewLine &
                   "Linhas sem código de ramal: " & semCodigo & vbNewLine &
                   "UCs relacionadas: " & relacionadas & vbNewLine &
                   "UCs não encontradas: " & naoEncontradas, MsgBoxStyle.Information)
        End Sub

        Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
            Me.Close()
        End Sub

    End Class

End Namespace
