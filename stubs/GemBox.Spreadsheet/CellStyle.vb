' Stand-in for the outside spreadsheet library (GemBox.Spreadsheet), written for this project: the style of a
' cell or a row. Each part stays unset until it is given, so that a cell's own style lies over its row's.
Namespace GemBox.Spreadsheet

    Public Class CellStyle

        Friend Vertical As VerticalAlignmentStyle?
        Friend Horizontal As HorizontalAlignmentStyle?
        Friend Quebra As Boolean?

        Public ReadOnly Property Font As New ExcelFont
        Public ReadOnly Property Borders As New CellBorders
        Public ReadOnly Property FillPattern As New CellFill

        ' An Excel number format code, e.g. "0" or "hh:mm:ss"; Nothing is General.
        Public Property NumberFormat As String

        Public Property VerticalAlignment As VerticalAlignmentStyle
            Get
                Return Vertical.GetValueOrDefault()
            End Get
            Set(value As VerticalAlignmentStyle)
                Vertical = value
            End Set
        End Property

        Public Property HorizontalAlignment As HorizontalAlignmentStyle
            Get
                Return Horizontal.GetValueOrDefault()
            End Get
            Set(value As HorizontalAlignmentStyle)
                Horizontal = value
            End Set
        End Property

        Public Property WrapText As Boolean
            Get
                Return Quebra.GetValueOrDefault()
            End Get
            Set(value As Boolean)
                Quebra = value
            End Set
        End Property

        ' This style with the parts it leaves unset taken from the one below it.
        Friend Function Sobre(baixo As CellStyle) As CellStyle
            Dim r As New CellStyle
            r.NumberFormat = If(NumberFormat, baixo.NumberFormat)
            r.Vertical = If(Vertical, baixo.Vertical)
            r.Horizontal = If(Horizontal, baixo.Horizontal)
            r.Quebra = If(Quebra, baixo.Quebra)
            r.Font.Peso = If(Font.Peso, baixo.Font.Peso)
            r.Borders.Cor = If(Borders.Cor, baixo.Borders.Cor)
            r.FillPattern.Cor = If(FillPattern.Cor, baixo.FillPattern.Cor)
            Return r
        End Function

        Friend ReadOnly Property Vazio As Boolean
            Get
                Return Chave() = New CellStyle().Chave()
            End Get
        End Property

        ' Equal styles give equal keys, so that a saved file holds one style for each.
        Friend Function Chave() As String
            Return String.Join("|", NumberFormat, Vertical, Horizontal, Quebra, Font.Peso,
                               If(Borders.Cor.HasValue, Borders.Cor.Value.ToArgb().ToString(), ""),
                               If(FillPattern.Cor.HasValue, FillPattern.Cor.Value.ToArgb().ToString(), ""))
        End Function

    End Class

    Public Class ExcelFont

        Public Const BoldWeight As Integer = 700
        Friend Const NormalWeight As Integer = 400

        Friend Peso As Integer?

        Public Property Weight As Integer
            Get
                Return If(Peso, NormalWeight)
            End Get
            Set(value As Integer)
                Peso = value
            End Set
        End Property

    End Class

    Public Class CellBorders

        ' Outside with Thin lines is all the program draws, so the colour alone tells the borders.
        Friend Cor As Color?

        Public Sub SetBorders(multipleBorders As MultipleBorders, lineColor As Color, lineStyle As LineStyle)
            Cor = lineColor
        End Sub

    End Class

    Public Class CellFill

        Friend Cor As Color?

        Public Sub SetSolid(fillColor As Color)
            Cor = fillColor
        End Sub

    End Class

End Namespace
