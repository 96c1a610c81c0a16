' Stand-in for FarPoint Spread's charts (namespaces FarPoint.Win.Chart and FarPoint.Win.Spread.Chart):
' a SpreadChart placed on a sheet holds plot areas of line or bar series and legend areas. A series
' takes its values from a sheet range (SeriesDataField, "Sheet!$E$1:$E$30") and its category names
' from a list; the chart draws the axes with their titles and grid lines, the bars or lines (a value
' that is not a number leaves a gap) and a legend of the series names.

Namespace FarPoint.Win.Chart

    Public Class SolidLine
        Public Property Color As Color
        Public Sub New(color As Color)
            Me.Color = color
        End Sub
    End Class

    ''' <summary>Values of a series: given by a data source (a SeriesDataField) or added one by one; setting
    ''' the data source starts the collection anew.</summary>
    Public Class DataCollection
        Inherits List(Of Object)
        Private source As Object

        Public Property DataSource As Object
            Get
                Return source
            End Get
            Set(value As Object)
                Clear() : source = value
            End Set
        End Property

        Friend Function Resolve() As List(Of Object)
            Dim field As FarPoint.Win.Spread.Chart.SeriesDataField = TryCast(DataSource, FarPoint.Win.Spread.Chart.SeriesDataField)
            Return If(field Is Nothing, Me.ToList(), field.Values())
        End Function
    End Class

    Public MustInherit Class SeriesBase
        Public Property SeriesName As String = ""
        Public Property Values As New DataCollection()
        Public Property CategoryNames As New DataCollection()

        Friend Function Numbers() As List(Of Double)
            Return Values.Resolve().Select(Function(v) If(v IsNot Nothing AndAlso Not TypeOf v Is Boolean AndAlso IsNumeric(v), CDbl(v), Double.NaN)).ToList()
        End Function
    End Class

    Public Class LineSeries
        Inherits SeriesBase
    End Class

    Public Class BarSeries
        Inherits SeriesBase
    End Class

    Public Class AxisBase
        Public Property Title As String = ""
        Public Property MajorGridLine As SolidLine
        Public Property AutoMaximum As Boolean = True
        Public Property Maximum As Double
    End Class

    Public Class YPlotArea
        Public Property Series As New List(Of SeriesBase)
        Public Property XAxis As New AxisBase()
        Public Property YAxes As New List(Of AxisBase) From {New AxisBase()}
    End Class

    ''' <summary>Where the legend stands: Location is a fraction of the chart, the alignments fractions of the legend.</summary>
    Public Class LegendArea
        Public Property Location As PointF = New PointF(0.98F, 0.5F)
        Public Property AlignmentX As Single = 1
        Public Property AlignmentY As Single = 0.5F
    End Class

    Public Class ChartModel
        Public Property PlotAreas As New List(Of YPlotArea)
        Public Property LegendAreas As New List(Of LegendArea)
    End Class

End Namespace

Namespace FarPoint.Win.Spread.Chart

    ''' <summary>Series values read from a range of a sheet of a spread, named "SheetName!A1:A10".</summary>
    Public Class SeriesDataField
        Public ReadOnly Property Spread As FpSpread
        Public ReadOnly Property Name As String
        Public ReadOnly Property Formula As String

        Public Sub New(spread As FpSpread, name As String, formula As String)
            Me.Spread = spread : Me.Name = name : Me.Formula = formula
        End Sub

        Friend Function Values() As List(Of Object)
            Dim sheetName As String = "", range As String = Formula
            If Formula.Contains("!") Then sheetName = Formula.Substring(0, Formula.IndexOf("!"c)).Trim("'"c) : range = Formula.Substring(Formula.IndexOf("!"c) + 1)
            Dim sheet As SheetView = If(sheetName = "", Spread.ActiveSheet, Spread.Sheets.FirstOrDefault(Function(s) s.SheetName = sheetName))
            If sheet Is Nothing Then Return New List(Of Object)
            Return If(FormulaEngine.RangeValues(sheet, range, -1, -1), New List(Of Object))
        End Function
    End Class

    Public Class SpreadChart
        Public Property Model As New FarPoint.Win.Chart.ChartModel()
        Public Property Rectangle As Rectangle = New Rectangle(0, 0, 400, 300)
        Public Property SheetName As String = ""
        Public Property Locked As Boolean

        Private Shared ReadOnly Palette As Color() = {Color.SteelBlue, Color.IndianRed, Color.SeaGreen, Color.DarkOrange, Color.MediumPurple, Color.Goldenrod, Color.Teal, Color.Sienna, Color.HotPink, Color.OliveDrab, Color.SlateGray, Color.DodgerBlue}

        ''' <summary>Draws the chart into the given rectangle.</summary>
        Friend Sub Paint(g As Graphics, bounds As Rectangle)
            g.FillRectangle(Brushes.White, bounds)
            g.DrawRectangle(Pens.Gray, bounds.X, bounds.Y, bounds.Width - 1, bounds.Height - 1)
            If Model.PlotAreas.Count = 0 Then Return
            ' Only the first plot area is drawn in this stub, and only the first legend area is
            ' placed later on, so any further areas in the model are ignored, unlike a Spread
            ' chart, which renders every plot area its model holds.
            Dim plot As FarPoint.Win.Chart.YPlotArea = Model.PlotAreas(0)
            Dim series As List(Of FarPoint.Win.Chart.SeriesBase) = plot.Series.ToList()
            Dim font As Font = Control.DefaultFont
            Dim names As List(Of String) = series.Select(Function(s) s.SeriesName).ToList()
            Dim legendWidth As Integer = If(Model.LegendAreas.Count = 0 OrElse names.Count = 0, 0, names.Max(Function(n) TextRenderer.MeasureText(n, font).Width) + 30)
            Dim area As Rectangle = Rectangle.FromLTRB(bounds.Left + 70, bounds.Top + 20, bounds.Right - 20 - legendWidth, bounds.Bottom - 60)
            If area.Width <= 10 OrElse area.Height <= 10 Then Return
            Dim data As List(Of List(Of Double)) = series.Select(Function(s) s.Numbers()).ToList()
            Dim categories As List(Of String) = If(series.Count = 0, New List(Of String), series(0).CategoryNames.Resolve().Select(Function(v) If(v Is Nothing, "", v.ToString())).ToList())
            Dim count As Integer = Math.Max(categories.Count, If(data.Count = 0, 0, data.Max(Function(d) d.Count)))
            Dim yAxis As FarPoint.Win.Chart.AxisBase = If(plot.YAxes.Count > 0, plot.YAxes(0), New FarPoint.Win.Chart.AxisBase())
            Dim all As IEnumerable(Of Double) = data.SelectMany(Function(d) d).Where(Function(v) Not Double.IsNaN(v))
            Dim top As Double = If(yAxis.AutoMaximum, If(all.Any(), Math.Max(all.Max(), 0), 1), yAxis.Maximum)
            Dim bottom As Double = Math.Min(0, If(all.Any(), all.Min(), 0))
            If top <= bottom Then top = bottom + 1
            Dim toY As Func(Of Double, Single) = Function(v) CSng(area.Bottom - (Math.Min(Math.Max(v, bottom), top) - bottom) / (top - bottom) * area.Height)
            ' grid lines and value labels
            Using gridPen As New Pen(If(yAxis.MajorGridLine Is Nothing, Color.LightGray, yAxis.MajorGridLine.Color))
                For k As Integer = 0 To 5
                    Dim v As Double = bottom + (top - bottom) * k / 5
                    g.DrawLine(gridPen, area.Left, toY(v), area.Right, toY(v))
                    TextRenderer.DrawText(g, v.ToString("0.#"), font, New Rectangle(area.Left - 45, CInt(toY(v)) - 8, 42, 16), Color.Black, TextFormatFlags.Right)
                Next
            End Using
            g.DrawRectangle(Pens.Black, area)
            ' bars and lines
            Dim slot As Single = CSng(area.Width / Math.Max(1, count))
            Dim bars As List(Of Integer) = Enumerable.Range(0, series.Count).Where(Function(i) TypeOf series(i) Is FarPoint.Win.Chart.BarSeries).ToList()
            For i As Integer = 0 To series.Count - 1
                Dim color As Color = Palette(i Mod Palette.Length)
                If TypeOf series(i) Is FarPoint.Win.Chart.BarSeries Then
                    Dim barWidth As Single = slot * 0.8F / Math.Max(1, bars.Count)
                    For k As Integer = 0 To data(i).Count - 1
                        If Double.IsNaN(data(i)(k)) Then Continue For
                        Dim x As Single = area.Left + slot * k + slot * 0.1F + barWidth * bars.IndexOf(i)
                        Dim y1 As Single = toY(data(i)(k)), y0 As Single = toY(0)
                        g.FillRectangle(New SolidBrush(color), x, Math.Min(y0, y1), Math.Max(1, barWidth - 1), Math.Abs(y0 - y1))
                    Next
                Else
                    Using pen As New Pen(color, 2)
                        Dim previous As PointF? = Nothing
                        For k As Integer = 0 To data(i).Count - 1
                            If Double.IsNaN(data(i)(k)) Then previous = Nothing : Continue For
                            Dim p As New PointF(area.Left + slot * (k + 0.5F), toY(data(i)(k)))
                            If previous.HasValue Then g.DrawLine(pen, previous.Value, p)
                            g.FillEllipse(New SolidBrush(color), p.X - 3, p.Y - 3, 6, 6)
                            previous = p
                        Next
                    End Using
                End If
            Next
            ' category labels and titles
            ' every how many slots a label stands: each label gets the room of its slots, centred on its point
            Dim labelWidth As Integer = Math.Max(40, categories.Select(Function(c) TextRenderer.MeasureText(c, font).Width).DefaultIfEmpty().Max())
            Dim every As Integer = Math.Max(1, CInt(Math.Ceiling(count * labelWidth / area.Width)))
            For k As Integer = 0 To categories.Count - 1 Step every
                TextRenderer.DrawText(g, categories(k), font, New Rectangle(CInt(area.Left + slot * (k + 0.5F) - slot * every / 2), area.Bottom + 3, CInt(slot * every), 16), Color.Black, TextFormatFlags.HorizontalCenter)
            Next
            TextRenderer.DrawText(g, plot.XAxis.Title.Trim(), font, New Rectangle(area.Left, area.Bottom + 22, area.Width, 34), Color.Black, TextFormatFlags.HorizontalCenter Or TextFormatFlags.WordBreak)
            Dim state = g.Save()
            g.TranslateTransform(bounds.Left + 12, area.Top + area.Height \ 2)
            g.RotateTransform(-90)
            g.DrawString(yAxis.Title, font, Brushes.Black, -TextRenderer.MeasureText(yAxis.Title, font).Width \ 2, 0)
            g.Restore(state)
            ' legend
            If legendWidth > 0 Then
                Dim legend As FarPoint.Win.Chart.LegendArea = Model.LegendAreas(0)
                Dim height As Integer = names.Count * 18 + 8
                Dim lx As Integer = CInt(bounds.Left + bounds.Width * legend.Location.X - legendWidth * legend.AlignmentX)
                Dim ly As Integer = CInt(bounds.Top + bounds.Height * legend.Location.Y - height * legend.AlignmentY)
                g.FillRectangle(Brushes.White, lx, ly, legendWidth, height)
                g.DrawRectangle(Pens.Gray, lx, ly, legendWidth, height)
                For i As Integer = 0 To names.Count - 1
                    g.FillRectangle(New SolidBrush(Palette(i Mod Palette.Length)), lx + 6, ly + 8 + i * 18, 12, 10)
                    TextRenderer.DrawText(g, names(i), font, New Point(lx + 22, ly + 5 + i * 18), Color.Black)
                Next
            End If
        End Sub
    End Class

End Namespace
