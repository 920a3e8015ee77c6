' Stand-in for the outside report engine (Crystal Reports): no layout is drawn. A report keeps the name
' of its file, the parameter values and a copy of the rows it was given, which the viewer shows as text
' and ExportToStream writes into a plain PDF.
Imports System.Collections.Generic
Imports System.Data
Imports System.IO
Imports CrystalDecisions.Shared

Namespace CrystalDecisions.CrystalReports.Engine

    Public Class ReportDocument

        Private mFileName As String = ""
        Private mName As String = ""
        Private mParameters As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        Private mData As DataSet
        Private mSubreports As New Subreports()

        Public Sub New()
        End Sub

        Friend Sub New(name As String)
            mName = name
        End Sub

        ''' <summary>Path of the loaded report file.</summary>
        Public ReadOnly Property FileName As String
            Get
                Return mFileName
            End Get
        End Property

        ''' <summary>File name of the report, or the name a sub-report was asked for by.</summary>
        Public ReadOnly Property Name As String
            Get
                Return mName
            End Get
        End Property

        ''' <summary>Parameter values in the order they were first set.</summary>
        Public ReadOnly Property Parameters As IDictionary(Of String, Object)
            Get
                Return mParameters
            End Get
        End Property

        ''' <summary>Copy of the rows given to SetDataSource (Nothing before it is called).</summary>
        Public ReadOnly Property Data As DataSet
            Get
                Return mData
            End Get
        End Property

        Public ReadOnly Property Subreports As Subreports
            Get
                Return mSubreports
            End Get
        End Property

        ''' <summary>Opens a report file; any existing file is accepted. The file name is matched without regard
        ''' to case, as on the file systems the program was written for.</summary>
        Public Sub Load(filename As String)
            Dim caminho As String = filename
            If Not File.Exists(caminho) Then caminho = LocalizarArquivo(filename)
            If caminho Is Nothing Then Throw New FileNotFoundException("Report file not found: " & filename, filename)
            Close()
            mFileName = caminho
            mName = NomeArquivo(caminho)
        End Sub

        ''' <summary>Copies the rows of an ADODB.Recordset, a DataTable or a DataSet at once, so the source may be
        ''' closed right after.</summary>
        Public Sub SetDataSource(dataSource As Object)
            Dim ds As New DataSet()
            If TypeOf dataSource Is DataSet Then
                ds = CType(dataSource, DataSet).Copy()
            ElseIf TypeOf dataSource Is DataTable Then
                ds.Tables.Add(CType(dataSource, DataTable).Copy())
            ElseIf TypeOf dataSource Is ADODB.Recordset Then
                ds.Tables.Add(CopiarRecordset(CType(dataSource, ADODB.Recordset)))
            Else
                Throw New ArgumentException("Unsupported data source: " & If(dataSource Is Nothing, "Nothing", dataSource.GetType().FullName))
            End If
            mData = ds
        End Sub

        Public Sub SetParameterValue(name As String, val As Object)
            mParameters(name) = val
        End Sub

        ''' <summary>Lets go of the loaded file, its parameters and its rows.</summary>
        Public Sub Close()
            mFileName = ""
            mName = ""
            mParameters.Clear()
            mData = Nothing
            mSubreports = New Subreports()
        End Sub

        Public Sub Dispose()
            Close()
        End Sub

        Public Function ExportToStream(formatType As ExportFormatType) As Stream
            Return PdfSimples.Gerar(Linhas())
        End Function

        ''' <summary>The report as plain text lines: file, parameters, rows, then each sub-report.</summary>
        Friend Function Linhas() As List(Of String)
            Dim l As New List(Of String)
            l.Add("Relatório: " & mName)
            AcrescentarConteudo(l, "")
            For Each s As ReportDocument In mSubreports
                l.Add("")
                l.Add("Sub-relatório: " & s.Name)
                s.AcrescentarConteudo(l, "    ")
            Next
            Return l
        End Function

        Private Sub AcrescentarConteudo(l As List(Of String), recuo As String)
            If mParameters.Count > 0 Then
                l.Add(recuo & "Parâmetros:")
                For Each p As KeyValuePair(Of String, Object) In mParameters
                    l.Add(recuo & "    " & p.Key & " = " & Texto(p.Value))
                Next
            End If
            If mData IsNot Nothing Then
                For Each t As DataTable In mData.Tables
                    l.Add(recuo & "Dados (" & t.Rows.Count & " linha(s)):")
                    Dim cab As New List(Of String)
                    For Each c As DataColumn In t.Columns
                        cab.Add(c.ColumnName)
                    Next
                    l.Add(recuo & "    " & String.Join(" | ", cab))
                    For Each r As DataRow In t.Rows
                        Dim v As New List(Of String)
                        For Each c As DataColumn In t.Columns
                            v.Add(Texto(r(c)))
                        Next
                        l.Add(recuo & "    " & String.Join(" | ", v))
                    Next
                Next
            End If
        End Sub

        Private Shared Function Texto(v As Object) As String
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return ""
            If TypeOf v Is Byte() Then Return "[" & CType(v, Byte()).Length & " bytes]"
            If TypeOf v Is DateTime Then
                Dim d As DateTime = CType(v, DateTime)
                Return If(d.TimeOfDay = TimeSpan.Zero, d.ToString("dd/MM/yyyy"), d.ToString("dd/MM/yyyy HH:mm:ss"))
            End If
            Return Convert.ToString(v).Replace(vbCrLf, " ").Replace(vbCr, " ").Replace(vbLf, " ")
        End Function

        Private Shared Function CopiarRecordset(rs As ADODB.Recordset) As DataTable
            Dim t As New DataTable("Table")
            Dim n As Integer = rs.Fields.Count
            For i As Integer = 0 To n - 1
                ' A query may bring two columns of the same name; the copy keeps both.
                Dim nome As String = rs.Fields(i).Name
                Dim k As Integer = 1
                While t.Columns.Contains(nome)
                    nome = rs.Fields(i).Name & "_" & k
                    k += 1
                End While
                t.Columns.Add(nome, GetType(Object))
            Next
            If rs.RecordCount > 0 Then
                rs.MoveFirst()
                Do While Not rs.EOF
                    Dim valores(n - 1) As Object
                    For i As Integer = 0 To n - 1
                        valores(i) = rs.Fields(i).Value
                    Next
                    t.Rows.Add(valores)
                    rs.MoveNext()
                Loop
                rs.MoveFirst()
            End If
            Return t
        End Function

        Private Shared Function NomeArquivo(caminho As String) As String
            Return caminho.Substring(caminho.LastIndexOfAny(New Char() {"\"c, "/"c}) + 1)
        End Function

        Private Shared Function LocalizarArquivo(caminho As String) As String
            Dim normal As String = caminho.Replace("\"c, Path.DirectorySeparatorChar).Replace("/"c, Path.DirectorySeparatorChar)
            Dim pasta As String = Path.GetDirectoryName(normal)
            Dim nome As String = Path.GetFileName(normal)
            If String.IsNullOrEmpty(pasta) OrElse Not Directory.Exists(pasta) Then Return Nothing
            For Each f As String In Directory.GetFiles(pasta)
                If String.Equals(Path.GetFileName(f), nome, StringComparison.OrdinalIgnoreCase) Then Return f
            Next
            Return Nothing
        End Function

    End Class

    ''' <summary>The sub-reports of a report, asked for by name or index. The layouts are not read, so a sub-report
    ''' comes into being the first time it is asked for.</summary>
    Public Class Subreports
        Implements IEnumerable(Of ReportDocument)

        Private ReadOnly mItens As New List(Of ReportDocument)

        Default Public ReadOnly Property Item(name As String) As ReportDocument
            Get
                For Each s As ReportDocument In mItens
                    If String.Equals(s.Name, name, StringComparison.OrdinalIgnoreCase) Then Return s
                Next
                Dim novo As New ReportDocument(name)
                mItens.Add(novo)
                Return novo
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As ReportDocument
            Get
                While mItens.Count <= index
                    mItens.Add(New ReportDocument(CStr(mItens.Count)))
                End While
                Return mItens(index)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return mItens.Count
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator(Of ReportDocument) Implements IEnumerable(Of ReportDocument).GetEnumerator
            Return mItens.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return mItens.GetEnumerator()
        End Function

    End Class

End Namespace
