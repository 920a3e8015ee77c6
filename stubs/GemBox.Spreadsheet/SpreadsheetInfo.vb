' Stand-in for the outside spreadsheet library (GemBox.Spreadsheet), written for this project: the licence
' call, which takes its key and checks nothing, and the enums the program names.
Namespace GemBox.Spreadsheet

    Public NotInheritable Class SpreadsheetInfo

        Private Sub New()
        End Sub

        Public Shared Sub SetLicense(serialKey As String)
        End Sub

    End Class

    Public Enum CsvType
        SemicolonDelimited
    End Enum

    ' On one cell, Outside draws all four of its edges.
    Public Enum MultipleBorders
        Outside
    End Enum

    Public Enum LineStyle
        Thin
    End Enum

    Public Enum VerticalAlignmentStyle
        Center
    End Enum

    Public Enum HorizontalAlignmentStyle
        Center
    End Enum

End Namespace
