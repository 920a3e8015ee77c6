' Stand-in for the outside spreadsheet library (GemBox.Spreadsheet), written for this project: sheets, rows,
' columns and cells, kept in memory until the workbook is saved. Rows and columns count from 0.
Namespace GemBox.Spreadsheet

    Public Class ExcelWorksheetCollection

        Friend ReadOnly Lista As New List(Of ExcelWorksheet)

        Default Public ReadOnly Property Item(index As Integer) As ExcelWorksheet
            Get
                Return Lista(index)
            End Get
        End Property

        Default Public ReadOnly Property Item(name As String) As ExcelWorksheet
            Get
                For Each ws In Lista
                    If String.Equals(ws.Nome, name, StringComparison.OrdinalIgnoreCase) Then Return ws
                Next
                Throw New ArgumentException("There is no worksheet named '" & name & "'.", "name")
            End Get
        End Property

        Public Function Add(name As String) As ExcelWorksheet
            Dim ws As New ExcelWorksheet(name)
            Lista.Add(ws)
            Return ws
        End Function

    End Class

    Public Class ExcelWorksheet

        Friend ReadOnly Nome As String
        Friend ReadOnly Colunas As New SortedDictionary(Of Integer, ExcelColumn)

        Public ReadOnly Property Rows As New ExcelRowCollection

        Friend Sub New(nome As String)
            Me.Nome = nome
        End Sub

        Public ReadOnly Property Cells(row As Integer, column As Integer) As ExcelCell
            Get
                Return Rows(row).Celula(column)
            End Get
        End Property

        ' A1 names: "C7" is row 6, column 2.
        Public ReadOnly Property Cells(name As String) As ExcelCell
            Get
                Dim m = Text.RegularExpressions.Regex.Match(name.Trim().ToUpperInvariant(), "^([A-Z]{1,3})([0-9]+)$")
                If Not m.Success Then Throw New ArgumentException("Invalid cell name: " & name, "name")
                Dim coluna = 0
                For Each letra In m.Groups(1).Value
                    coluna = coluna * 26 + (AscW(letra) - AscW("A"c) + 1)
                Next
                Return Cells(CInt(m.Groups(2).Value) - 1, coluna - 1)
            End Get
        End Property

        Public ReadOnly Property Columns(index As Integer) As ExcelColumn
            Get
                If index < 0 Then Throw New ArgumentOutOfRangeException("index")
                If Not Colunas.ContainsKey(index) Then Colunas(index) = New ExcelColumn
                Return Colunas(index)
            End Get
        End Property

        ' The number of columns up to the last one that holds a cell.
        Public Function CalculateMaxUsedColumns() As Integer
            Dim n = 0
            For Each linha In Rows.Linhas.Values
                If linha.Celulas.Count > 0 Then n = Math.Max(n, linha.Celulas.Keys.Last() + 1)
            Next
            Return n
        End Function

    End Class

    Public Class ExcelRowCollection

        Friend ReadOnly Linhas As New SortedDictionary(Of Integer, ExcelRow)

        Default Public ReadOnly Property Item(index As Integer) As ExcelRow
            Get
                If index < 0 Then Throw New ArgumentOutOfRangeException("index")
                If Not Linhas.ContainsKey(index) Then Linhas(index) = New ExcelRow
                Return Linhas(index)
            End Get
        End Property

        ' The number of rows up to the last one used.
        Public ReadOnly Property Count As Integer
            Get
                Return If(Linhas.Count = 0, 0, Linhas.Keys.Last() + 1)
            End Get
        End Property

    End Class

    Public Class ExcelRow

        Friend ReadOnly Celulas As New SortedDictionary(Of Integer, ExcelCell)

        Public ReadOnly Property Style As New CellStyle

        Friend Function Celula(coluna As Integer) As ExcelCell
            If coluna < 0 Then Throw New ArgumentOutOfRangeException("column")
            If Not Celulas.ContainsKey(coluna) Then Celulas(coluna) = New ExcelCell
            Return Celulas(coluna)
        End Function

    End Class

    Public Class ExcelColumn

        Friend Largura As Integer?
        Friend Ajustar As Boolean

        ' In 1/256 of the width of a character.
        Public Property Width As Integer
            Get
                Return If(Largura, 8 * 256)
            End Get
            Set(value As Integer)
                Largura = value
                Ajustar = False
            End Set
        End Property

        ' The width is fitted to the column's contents when the workbook is saved.
        Public Sub AutoFit()
            Ajustar = True
        End Sub

    End Class

    Public Class ExcelCell

        Private _valor As Object
        Private _formula As String

        Public ReadOnly Property Style As New CellStyle

        ' Text, a number, a Boolean or a DateTime; Nothing or DBNull leaves the cell empty.
        Public Property Value As Object
            Get
                Return _valor
            End Get
            Set(value As Object)
                _valor = value
                _formula = Nothing
            End Set
        End Property

        ' Such as "=E2-C2". Value then holds the result last calculated, if any.
        Public Property Formula As String
            Get
                Return _formula
            End Get
            Set(value As String)
                _formula = value
            End Set
        End Property

    End Class

End Namespace
