' Stand-in for the outside report engine (Crystal Reports): writes the text of a report as a plain PDF
' (Courier, A4 pages), the only export format the program asks for.
Imports System.Collections.Generic
Imports System.IO

Namespace CrystalDecisions.CrystalReports.Engine

    Friend Module PdfSimples

        Private Const LinhasPorPagina As Integer = 68
        Private Const CaracteresPorLinha As Integer = 95

        ''' <summary>
        ''' Only plain text is written here, as Courier lines cut at 95 characters and 68 lines a
        ''' page; Crystal Reports renders the report's designed layout into the PDF.
        ''' </summary>
        Friend Function Gerar(linhas As List(Of String)) As Stream
            Dim quebradas As New List(Of String)
            For Each l As String In linhas
                Dim resto As String = l
                Do
                    quebradas.Add(resto.Substring(0, Math.Min(resto.Length, CaracteresPorLinha)))
                    resto = resto.Substring(Math.Min(resto.Length, CaracteresPorLinha))
                Loop While resto.Length > 0
            Next
            Dim paginas As Integer = Math.Max(1, (quebradas.Count + LinhasPorPagina - 1) \ LinhasPorPagina)

            ' Objects: 1 catalog, 2 page tree, 3 font, then a page and its content for each page.
            Dim ms As New MemoryStream()
            Dim posicoes As New List(Of Long)
            Escrever(ms, "%PDF-1.4" & vbLf)
            Dim filhos As New List(Of String)
            For p As Integer = 0 To paginas - 1
                filhos.Add((4 + 2 * p) & " 0 R")
            Next
            posicoes.Add(ms.Position)
            Escrever(ms, "1 0 obj" & vbLf & "<< /Type /Catalog /Pages 2 0 R >>" & vbLf & "endobj" & vbLf)
            posicoes.Add(ms.Position)
            Escrever(ms, "2 0 obj" & vbLf & "<< /Type /Pages /Kids [" & String.Join(" ", filhos) & "] /Count " & paginas & " >>" & vbLf & "endobj" & vbLf)
            posicoes.Add(ms.Position)
            Escrever(ms, "3 0 obj" & vbLf & "<< /Type /Font /Subtype /Type1 /BaseFont /Courier /Encoding /WinAnsiEncoding >>" & vbLf & "endobj" & vbLf)
            For p As Integer = 0 To paginas - 1
                Dim conteudo As New System.Text.StringBuilder()
                conteudo.Append("BT /F1 9 Tf 11 TL 40 813 Td" & vbLf)
                For i As Integer = p * LinhasPorPagina To Math.Min(quebradas.Count, (p + 1) * LinhasPorPagina) - 1
                    conteudo.Append("T* (" & Escapar(quebradas(i)) & ") Tj" & vbLf)
                Next
                conteudo.Append("ET" & vbLf)
                posicoes.Add(ms.Position)
                Escrever(ms, (4 + 2 * p) & " 0 obj" & vbLf & "<< /Type /Page /Parent 2 0 R /MediaBox [0 0 595 842] /Resources << /Font << /F1 3 0 R >> >> /Contents " & (5 + 2 * p) & " 0 R >>" & vbLf & "endobj" & vbLf)
                posicoes.Add(ms.Position)
                Escrever(ms, (5 + 2 * p) & " 0 obj" & vbLf & "<< /Length " & conteudo.Length & " >>" & vbLf & "stream" & vbLf & conteudo.ToString() & "endstream" & vbLf & "endobj" & vbLf)
            Next
            Dim inicioXref As Long = ms.Position
            Escrever(ms, "xref" & vbLf & "0 " & (posicoes.Count + 1) & vbLf & "0000000000 65535 f " & vbLf)
            For Each pos As Long In posicoes
                Escrever(ms, pos.ToString("0000000000") & " 00000 n " & vbLf)
            Next
            Escrever(ms, "trailer" & vbLf & "<< /Size " & (posicoes.Count + 1) & " /Root 1 0 R >>" & vbLf & "startxref" & vbLf & inicioXref & vbLf & "%%EOF" & vbLf)
            ms.Position = 0
            Return ms
        End Function

        Private Function Escapar(s As String) As String
            Dim sb As New System.Text.StringBuilder()
            For Each c As Char In s
                Select Case c
                    Case "\"c, "("c, ")"c
                        sb.Append("\"c).Append(c)
                    Case Else
                        sb.Append(If(AscW(c) < 32, " "c, c))
                End Select
            Next
            Return sb.ToString()
        End Function

        ' One byte a character (Latin-1, which WinAnsiEncoding shares for accented letters); others become "?".
        Private Sub Escrever(ms As MemoryStream, s As String)
            For Each c As Char In s
                ms.WriteByte(If(AscW(c) < 256, CByte(AscW(c)), CByte(63)))
            Next
        End Sub

    End Module

End Namespace
