Namespace Global.Modulos

    Partial Public Module classFatWin

        ''' <summary>
        ''' Acrescenta pHistorico ao histórico da unidade no FatWin. pIdUc é o `uc`.`id` deste sistema: a zona, o livro,
        ''' a conta e o grupo vêm de `uc` (como em modFatwin.FW_AtualizaSituacaoUnidade) e dão o unid_id do FatWin.
        ''' </summary>
        Public Sub FW_AtualizaHistoricoUnidade(ByVal pIdUc As Long, ByVal pHistorico As String)
            Dim rs As ADODB.Recordset
            Dim strGrupo As String = ""
            Dim strZlc As String = ""
            Dim unidId As Object = Nothing

            Try
                rs = classMySQL.ExecutarComParametros("SELECT `zlc`, `grupo` FROM `uc` WHERE `id` = ?", pIdUc)
                If Not rs.EOF Then
                    strZlc = rs.Fields("zlc").Value.ToString
                    strGrupo = Left(rs.Fields("grupo").Value.ToString, 1)
                End If
                rs.Close()
                If strZlc = "" OrElse strGrupo = "" Then
                    classPrincipal.GravaErro("[FW_ATUALIZAHISTORICOUNIDADE] Não encontrado dados para atualização do Fatwin. ID UC: " & Format(pIdUc, "00000"), "")
                    Exit Sub
                End If

                rs = classMySQL.ExecutarComParametros("SELECT `unid_id` FROM `" & classPrincipal.strBD_FatWin & "`.`unid" & LCase(strGrupo) & "` WHERE `zona` = ? AND `livro` = ? AND `conta` = ? LIMIT 1",
                                                      Left(strZlc, 3), Mid(strZlc, 4, 2), Right(strZlc, 6))
                If Not rs.EOF Then unidId = rs.Fields("unid_id").Value
                rs.Close()
            Catch ex As Exception
                classMySQL.TratarErro("FW_AtualizaHistoricoUnidade", "", ex, True, True)
                Exit Sub
            End Try

            If unidId IsNot Nothing AndAlso Not IsDBNull(unidId) Then
                Global.MelreLia.modImpressaoFatwin.atualizaHistoricoFatwin(CLng(unidId), strGrupo, pHistorico)
            End If
        End Sub

        ''' <summary>
        ''' Parâmetro da tabela `config` do FatWin ("-1" quando falta): é modImpressaoFatwin.LeConfig.
        ''' </summary>
        Public Function FW_GetConfig(ByVal pParametro As String) As String
            Return Global.MelreLia.modImpressaoFatwin.LeConfig(pParametro)
        End Function

    End Module

End Namespace
