' Stand-in for the outside charting library (System.Windows.Forms.DataVisualization), written for this project:
' the enums the program names, with only the values it uses.
Namespace System.Windows.Forms.DataVisualization.Charting

    Public Enum SeriesChartType
        Column
    End Enum

    Public Enum ChartColorPalette
        None
        Bright
        Fire
    End Enum

    Public Enum ChartDashStyle
        NotSet
        Dot
        Solid
    End Enum

    Public Enum AreaAlignmentOrientations
        None
    End Enum

    Public Enum IntervalAutoMode
        FixedCount
        VariableCount
    End Enum

    Public Enum DateTimeIntervalType
        Auto
        Number
    End Enum

    Public Enum LightStyle
        None
        Simplistic
    End Enum

End Namespace
