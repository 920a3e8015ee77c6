' Stand-in for the outside charting library (System.Windows.Forms.DataVisualization), written for this project:
' the chart control. It keeps its areas, legends and series and draws them plainly on its surface: the first
' area as a box with a value scale, each series as columns over its points' labels, and the legend's list of
' series on the right.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Drawing2D

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Private iniciando As Boolean

        Public ReadOnly Property ChartAreas As New Collection(Of ChartArea)
        Public ReadOnly Property Legends As New Collection(Of Legend)
        Public ReadOnly Property Series As SeriesCollection
        Public Property Palette As ChartColorPalette = ChartColorPalette.None
        Public Property BorderlineColor As Color = Color.Black
        Public Property BorderlineDashStyle As ChartDashStyle = ChartDashStyle.NotSet

        Public Sub New()
            Series = New SeriesCollection(Me)
            BackColor = Color.White
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            iniciando = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            iniciando = False
            Invalidate()
        End Sub

        ' The colour of the series at this index when the series gives none.
        Private Function CorDaPaleta(indice As Integer) As Color
            Dim cores As Color()
            Select Case Palette
                Case ChartColorPalette.Fire
                    cores = {Color.Gold, Color.Red, Color.DeepPink, Color.Crimson, Color.DarkOrange, Color.Firebrick}
                Case ChartColorPalette.Bright
                    cores = {Color.Green, Color.Blue, Color.Purple, Color.Lime, Color.Fuchsia, Color.Teal}
                Case Else
                    cores = {Color.SteelBlue, Color.Orange, Color.SeaGreen, Color.IndianRed, Color.SlateBlue, Color.Peru}
            End Select
            Return cores(indice Mod cores.Length)
        End Function

        Private Function CorDaSerie(indice As Integer) As Color
            Dim c = Series(indice).Color
            If c.IsEmpty Then Return CorDaPaleta(indice)
            Return c
        End Function

        Private Shared Function Caneta(cor As Color, estilo As ChartDashStyle) As Pen
            Dim p As New Pen(cor)
            If estilo = ChartDashStyle.Dot Then p.DashStyle = DashStyle.Dot
            Return p
        End Function

        ' A round step for the value scale: 1, 2 or 5 times a power of ten, giving about five lines.
        Private Shared Function Passo(maximo As Double) As Double
            If maximo <= 0 Then Return 1
            Dim bruto = maximo / 5
            Dim potencia = Math.Pow(10, Math.Floor(Math.Log10(bruto)))
            For Each m In {1, 2, 5, 10}
                If m * potencia >= bruto Then Return m * potencia
            Next
            Return 10 * potencia
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If iniciando Then Return
            Dim g = e.Graphics
            Dim caixa As New Rectangle(0, 0, ClientSize.Width - 1, ClientSize.Height - 1)
            If caixa.Width < 20 OrElse caixa.Height < 20 Then Return
            If BorderlineDashStyle <> ChartDashStyle.NotSet Then
                Using p = Caneta(BorderlineColor, BorderlineDashStyle)
                    g.DrawRectangle(p, caixa)
                End Using
            End If
            caixa.Inflate(-6, -6)

            ' The legend: one line a series, its colour and its name.
            Dim fonte = Font
            ' Only the first legend is drawn, and it lists every series whose Legend is not empty
            ' without matching that legend's name, whereas the charting library puts each series
            ' in the legend it names.
            If Legends.Count > 0 AndAlso Legends(0).Font IsNot Nothing Then fonte = Legends(0).Font
            Dim nomes = Series.Where(Function(s) s.Legend <> "").ToList()
            If Legends.Count > 0 AndAlso nomes.Count > 0 Then
                Dim largura = CInt(nomes.Max(Function(s) g.MeasureString(s.Name, fonte).Width)) + 20
                Dim alto = fonte.Height + 2
                Dim y = caixa.Top + Math.Max(0, (caixa.Height - alto * nomes.Count) \ 2)
                For Each s In nomes
                    Using b As New SolidBrush(CorDaSerie(Series.IndexOf(s)))
                        g.FillRectangle(b, caixa.Right - largura, y + (alto - 10) \ 2, 10, 10)
                    End Using
                    g.DrawString(s.Name, fonte, Brushes.Black, caixa.Right - largura + 14, y)
                    y += alto
                Next
                caixa.Width -= largura + 6
            End If

            ' Only the first chart area is drawn and every series goes into it whatever its
            ' ChartArea names, unlike the charting library, which places each series in the area
            ' it names.
            Dim area = If(ChartAreas.Count > 0, ChartAreas(0), New ChartArea)
            ' Every series is drawn as columns whatever its ChartType, and Area3DStyle is never
            ' read, while the charting library draws each series' chart type and 3D when enabled.
            Dim desenhadas = Series.Where(Function(s) s.Points.Count > 0).ToList()
            Dim categorias = If(desenhadas.Count = 0, 0, desenhadas.Max(Function(s) s.Points.Count))
            Dim maximo As Double = 0
            For Each s In desenhadas
                For Each p In s.Points
                    maximo = Math.Max(maximo, p.YValues(0))
                Next
            Next
            ' The scale always starts at zero and its top is rounded up to the step; the axes'
            ' interval settings, such as IntervalAutoMode and LabelStyle.Interval, are not read
            ' here as they are in the charting library.
            Dim passoY = Passo(maximo)
            Dim topo = Math.Max(passoY, Math.Ceiling(maximo / passoY) * passoY)

            ' The room the axis labels and titles take.
            Dim fonteX = If(area.AxisX.LabelStyle.Font, Font)
            Dim esquerda = CInt(g.MeasureString(topo.ToString(), Font).Width) + 4
            Dim baixo = fonteX.Height + 4
            If area.AxisY.Title <> "" Then esquerda += If(area.AxisY.TitleFont, Font).Height + 2
            If area.AxisX.Title <> "" Then baixo += If(area.AxisX.TitleFont, Font).Height + 2
            Dim plano As New Rectangle(caixa.Left + esquerda, caixa.Top + Font.Height \ 2, caixa.Width - esquerda, caixa.Height - baixo - Font.Height \ 2)
            If plano.Width < 10 OrElse plano.Height < 10 Then Return
            If Not area.BackColor.IsEmpty AndAlso area.BackColor.A > 0 Then
                Using b As New SolidBrush(area.BackColor)
                    g.FillRectangle(b, plano)
                End Using
            End If

            ' The value scale, with its grid lines.
            Dim centro As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Near,
                                                 .Trimming = StringTrimming.EllipsisCharacter, .FormatFlags = StringFormatFlags.NoWrap}
            Dim direita As New StringFormat With {.Alignment = StringAlignment.Far, .LineAlignment = StringAlignment.Center}
            Using grade = Caneta(area.AxisY.MajorGrid.LineColor, area.AxisY.MajorGrid.LineDashStyle)
                Dim v As Double = 0
                Do While v <= topo + passoY / 2
                    Dim y = plano.Bottom - CInt(v / topo * plano.Height)
                    If area.AxisY.MajorGrid.Enabled AndAlso v > 0 Then g.DrawLine(grade, plano.Left, y, plano.Right, y)
                    g.DrawString(v.ToString(), Font, Brushes.Black, New RectangleF(caixa.Left, y - Font.Height, esquerda - 2, Font.Height * 2), direita)
                    v += passoY
                Loop
            End Using
            If area.AxisY.Title <> "" Then
                Dim estado = g.Save()
                g.TranslateTransform(caixa.Left, plano.Top + plano.Height \ 2)
                g.RotateTransform(-90)
                Using b As New SolidBrush(area.AxisY.TitleForeColor)
                    g.DrawString(area.AxisY.Title, If(area.AxisY.TitleFont, Font), b, 0, 0, centro)
                End Using
                g.Restore(estado)
            End If
            If area.AxisX.Title <> "" Then
                Using b As New SolidBrush(area.AxisX.TitleForeColor)
                    g.DrawString(area.AxisX.Title, If(area.AxisX.TitleFont, Font), b, New RectangleF(plano.Left, plano.Bottom + fonteX.Height + 4, plano.Width, baixo), centro)
                End Using
            End If

            ' The columns: each point's label under its slot, each series' column side by side in it.
            If categorias > 0 Then
                Dim largura = plano.Width / categorias
                Dim coluna = largura * 0.8 / desenhadas.Count
                Using grade = Caneta(area.AxisX.MajorGrid.LineColor, area.AxisX.MajorGrid.LineDashStyle)
                    For c = 0 To categorias - 1
                        Dim x = plano.Left + c * largura
                        If area.AxisX.MajorGrid.Enabled AndAlso c > 0 Then g.DrawLine(grade, CSng(x), plano.Top, CSng(x), plano.Bottom)
                        Dim rotulo = ""
                        For Each s In desenhadas
                            If s.Points.Count > c Then rotulo = s.Points(c).AxisLabel : Exit For
                        Next
                        g.DrawString(rotulo, fonteX, Brushes.Black, New RectangleF(CSng(x), plano.Bottom + 2, CSng(largura), fonteX.Height + 2), centro)
                        For i = 0 To desenhadas.Count - 1
                            Dim s = desenhadas(i)
                            If s.Points.Count <= c Then Continue For
                            Dim valor = s.Points(c).YValues(0)
                            ' A negative value gives a column of height zero here, where the
                            ' charting library draws it below the zero line.
                            Dim altura = CSng(Math.Max(0, valor) / topo * plano.Height)
                            Dim esq = CSng(x + largura * 0.1 + i * coluna)
                            Using b As New SolidBrush(CorDaSerie(Series.IndexOf(s)))
                                g.FillRectangle(b, esq, plano.Bottom - altura, CSng(Math.Max(1, coluna - 1)), altura)
                            End Using
                            If s.IsValueShownAsLabel Then
                                Dim f = If(s.Font, Font)
                                g.DrawString(valor.ToString(), f, Brushes.Black, New RectangleF(esq - 20, plano.Bottom - altura - f.Height, CSng(coluna) + 40, f.Height), centro)
                            End If
                        Next
                    Next
                End Using
            End If
            g.DrawLine(Pens.Black, plano.Left, plano.Top, plano.Left, plano.Bottom)
            g.DrawLine(Pens.Black, plano.Left, plano.Bottom, plano.Right, plano.Bottom)
        End Sub

    End Class

End Namespace
