' Stand-in for the outside charting library (System.Windows.Forms.DataVisualization), written for this project:
' the series of a chart and their points, bound from the arrays the program hands over.
Imports System.Collections
Imports System.Collections.ObjectModel
Imports System.Drawing

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Class SeriesCollection
        Inherits Collection(Of Series)

        Private ReadOnly dono As Chart

        Friend Sub New(dono As Chart)
            Me.dono = dono
        End Sub

        Public Overloads Function Add(name As String) As Series
            Dim s As New Series With {.Name = name}
            Add(s)
            Return s
        End Function

        Protected Overrides Sub InsertItem(index As Integer, item As Series)
            item.Chart = dono
            MyBase.InsertItem(index, item)
            dono.Invalidate()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            dono.Invalidate()
        End Sub
    End Class

    Public Class Series
        Public Property Name As String = ""
        Public Property ChartArea As String = ""
        Public Property Legend As String = ""
        Public Property Font As Font
        Public Property Color As Color = Color.Empty
        Public Property ChartType As SeriesChartType = SeriesChartType.Column
        Public Property IsValueShownAsLabel As Boolean
        Public ReadOnly Property Points As DataPointCollection

        Friend Property Chart As Chart

        Public Sub New()
            Points = New DataPointCollection(Me)
        End Sub
    End Class

    Public Class DataPoint
        Public Property AxisLabel As String = ""
        Public Property YValues As Double()
    End Class

    Public Class DataPointCollection
        Inherits Collection(Of DataPoint)

        Private ReadOnly serie As Series

        Friend Sub New(serie As Series)
            Me.serie = serie
        End Sub

        ' One point for each x value, in order: the x value gives the label, each y list gives one value of the
        ' point (a missing or empty y counts as 0).
        Public Sub DataBindXY(xValue As IEnumerable, ParamArray yValues As IEnumerable())
            Clear()
            Dim ys As New List(Of IEnumerator)
            For Each y In yValues
                ys.Add(y.GetEnumerator())
            Next
            For Each x In xValue
                Dim valores(Math.Max(ys.Count, 1) - 1) As Double
                For i = 0 To ys.Count - 1
                    If ys(i).MoveNext() AndAlso ys(i).Current IsNot Nothing AndAlso Not IsDBNull(ys(i).Current) Then
                        valores(i) = Convert.ToDouble(ys(i).Current)
                    End If
                Next
                Add(New DataPoint With {.AxisLabel = If(x Is Nothing, "", x.ToString()), .YValues = valores})
            Next
            If serie.Chart IsNot Nothing Then serie.Chart.Invalidate()
        End Sub
    End Class

End Namespace
