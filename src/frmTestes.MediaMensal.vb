' Computes a rounded monthly average of a per-invoice amount for one account, identified by zona,
' livro, conta, unit id and consumer id. MediaMensal builds a MySQL query over the nf table and
' runs it through classMySQL.Consultar. The query sums buscavaloritem over itensserv for each
' invoice, and the code averages the newest aintNMeses rows. SqlTexto escapes the text arguments
' that are concatenated into the query.
Imports System.Data.Odbc
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports GemBox.Spreadsheet
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.Text.RegularExpressions
Imports System.Windows.Forms
Imports System.Drawing.Printing
Imports Modulos


Partial Public Class frmTestes
    Inherits System.Windows.Forms.Form


#Region "Private Functions"

    ''' <summary>
    ''' Yields 0 when no rows match or the recordset is not open, and also on an exception, because
    ''' the Catch block leaves without a Return and VB returns the Double default.
    ''' </summary>
    Private Function MediaMensal(ByVal astrZona As String _
                            , ByVal astrLivro As String _
                            , ByVal astrConta As String _
                            , ByVal aintNMeses As Integer _
                            , ByVal alngConsId As Long _
                            , ByVal alngUnidId As Long) As Double
        Dim intCont As Integer = 0
        Dim dblValor As Double = 0
        Dim dblSoma As Double = 0
        Dim dblMedia As Double = 0
        Dim rcsDados As ADODB.Recordset
        Dim strSQL As String = ""

        rcsDados = New ADODB.Recordset

        ' Only invoices in group B, not flagged C and not complementary are counted; ordering by
        ' mesano_ref descending with LIMIT 0, n keeps the n latest reference months.
        Try
            ' MÉDIA MENSAL: VALORES LIDOS
            strSQL = "SELECT " & _
                        "`zona`" & _
                     "     , `livro`" & _
                     "     , `conta`" & _
                     "     , `unid_id`" & _
                     "     , `cons_id`" & _
                     "     , `grupo`" & _
                     "     , `numnf`" & _
                     "     , `mesano`" & _
                     "     , `mesano_ref`" & _
                     "     , SUM(" & classPrincipal.strBD_FatWin & ".buscavaloritem(`itensserv`,'030201008')) `lido` " & _
                     " FROM " & classPrincipal.strBD_FatWin & ".`nf`" & _
                     " WHERE `zona`    = '" & SqlTexto(astrZona) & "'" & _
                     "    AND `livro`   = '" & SqlTexto(astrLivro) & "'" & _
                     "    AND `conta`   = '" & SqlTexto(astrConta) & "'" & _
                     "    AND `unid_id` = " & alngUnidId & _
                     "    AND `cons_id` = " & alngConsId & _
                     "    AND `grupo` = 'B' " & _
                     "   AND `flgst` <> 'C' " & _
                     "   AND `fatura_complementar` = 0 " & _
                     " GROUP BY `zona`, `livro`, `conta`, `cons_id`, `unid_id`, `grupo`, `numnf`, `mesano`, `mesano_ref` " & _
                     " ORDER BY `mesano_ref` DESC LIMIT 0, " & aintNMeses
            If classMySQL.Consultar(strSQL, rcsDados, True, True) Then
                With rcsDados
                    If .State = ADODB.ObjectStateEnum.adStateOpen Then
                        If .RecordCount > 0 Then
                            ' CONTA OS MESES ENCONTRADOS
                            intCont = .RecordCount
                            Do While Not .EOF
                                ' The divisor is the row count, so a row whose lido is NULL adds 0
                                ' but still counts: lido values 10, 20 and NULL give 30 / 3 = 10.
                                dblSoma += IIf(IsDBNull(.Fields("lido").Value), 0, .Fields("lido").Value)
                                .MoveNext()
                            Loop
                        End If
                        .Close()
                    End If
                End With
            End If

            ' The check avoids dividing by zero; for example, 10, 20 and 31 over three rows give
            ' 61 / 3 = 20.333..., which rounds to 20.33.
            If intCont > 0 Then
                ' TIRA A MEDIA, SE HOUVER VALORES LIDOS
                dblMedia = Math.Round((dblSoma / intCont), 2)
            Else
                dblMedia = 0
            End If

            Return dblMedia
        Catch ex As Exception
            ' ERRO!!!
        Finally
            rcsDados = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Doubles backslashes and single quotes so the value can sit inside a quoted MySQL literal;
    ''' for example, a'b\c becomes a''b\\c.
    ''' </summary>
    Private Shared Function SqlTexto(ByVal astrValor As String) As String
        Return Replace(Replace(astrValor, "\", "\\"), "'", "''")
    End Function

#End Region

End Class
