Imports System.Drawing
Imports System.Windows.Forms
Imports FarPoint.Win.Spread

Namespace cspModComSpread

    ''' <summary>
    ''' Graph over a statistics grid. YSeriesAdd collects series values per category (x axis),
    ''' YPlotAreaAdd sets axis names and title, ChartAdd draws the graph over the lower half of the
    ''' grid (the sheet's FpSpread); SetSheetHeaderVisible shows or hides it.
    ''' </summary>
    Public Class SpreadGraphController

        Public Enum KindOfSeries
            Bar            ' Stacked series
            Line
            ClusteredBar   ' Series side by side
            Point
            Area
            ClusterBar = ClusteredBar
            Cluster = ClusteredBar
        End Enum

        Private sheet As SheetView
        ''' <summary>
        ''' Starts as Bar, so a graph drawn before any SetSeries call stacks its series; ClusterBar
        ''' and Cluster share ClusteredBar's value and draw identically.
        ''' </summary>
        Private kind As KindOfSeries = KindOfSeries.Bar
        Private ReadOnly chart As New GraphPanel
        Private axisName As String = "", title As String = ""
        ''' <summary>
        ''' Category texts in first-seen order, without repeats; this order fixes the left-to-right
        ''' slot of each category and the order of the axis labels.
        ''' </summary>
        Private ReadOnly categories As New List(Of String)
        ''' <summary>
        ''' One entry per series name, in the order first added; the position picks the palette
        ''' colour and the legend row, and each inner dictionary maps category to value.
        ''' </summary>
        Private ReadOnly series As New List(Of KeyValuePair(Of String, Dictionary(Of String, Single)))

        Public Sub New(sheet As SheetView)
            Me.sheet = sheet
            ' Owner must be set before the panel first paints, because OnPaint calls back into
            ' this controller's Paint.
            chart.Owner = Me
            chart.Visible = False
        End Sub

        ''' <summary>Changes the sheet that carries the graph.</summary>
        Public Sub SetSheetView(sheet As SheetView)
            Me.sheet = sheet
            ' A graph already on show is moved onto the new sheet's spread and resized; a hidden
            ' one waits for the next ChartAdd.
            If chart.Visible Then ChartAdd()
        End Sub

        Public Sub SetSeries(kind As KindOfSeries)
            Me.kind = kind
            ' Only repaints, since the kind matters only inside Paint.
            chart.Invalidate()
        End Sub

        ''' <summary>Clears the collected values and titles.</summary>
        Public Sub Clear()
            categories.Clear()
            series.Clear()
            axisName = "" : title = ""
            chart.Invalidate()
        End Sub

        ''' <summary>
        ''' Adds a series (seriesName) value to a category (replaces it for the same category and
        ''' series).
        ''' </summary>
        Public Sub YSeriesAdd(category As String, value As Single, seriesName As String)
            If Not categories.Contains(category) Then categories.Add(category)
            ' KeyValuePair is a structure, so when no series has this name Find returns the
            ' default pair, whose Key is Nothing.
            Dim s = series.Find(Function(x) x.Key = seriesName)
            If s.Key Is Nothing Then
                s = New KeyValuePair(Of String, Dictionary(Of String, Single))(seriesName, New Dictionary(Of String, Single))
                series.Add(s)
            End If
            ' The dictionary is a shared reference, so writing through the copy in s updates the
            ' stored series; e.g. ("Jan",5,"A") then ("Jan",7,"A") leaves A with Jan = 7.
            s.Value(category) = value
        End Sub

        ''' <summary>X axis name and graph title.</summary>
        Public Sub YPlotAreaAdd(name As String, title As String)
            axisName = name
            Me.title = title
        End Sub

        ''' <summary>Shows the graph over the sheet's grid.</summary>
        Public Sub ChartAdd()
            Dim spr As FpSpread = sheet?.Parent
            ' Without a sheet, or with a sheet that has no FpSpread parent, nothing changes.
            If spr Is Nothing Then Return
            If chart.Parent IsNot spr Then spr.Controls.Add(chart)
            ' The lower half of the client area, keeping 18 px clear on the right and at the
            ' bottom; an 800×600 client gives (0, 300, 782, 282).
            chart.Bounds = New Rectangle(0, spr.ClientSize.Height \ 2, spr.ClientSize.Width - 18, spr.ClientSize.Height \ 2 - 18)
            ' Not anchored to the top, so the panel keeps its height and stays at the bottom edge
            ' when the spread is resized.
            chart.Anchor = AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Bottom
            chart.Visible = True
            chart.BringToFront()
            chart.Invalidate()
        End Sub

        ''' <summary>Shows or hides the graph.</summary>
        Public Sub SetSheetHeaderVisible(visible As Boolean)
            If visible AndAlso chart.Parent Is Nothing Then ChartAdd()
            ' Hiding leaves the panel inside its parent; showing stays off when ChartAdd found no
            ' spread.
            chart.Visible = visible AndAlso chart.Parent IsNot Nothing
        End Sub

        ' ---- Drawing ----
        Private Class GraphPanel
            Inherits Control
            Public Owner As SpreadGraphController

            Public Sub New()
                DoubleBuffered = True
                BackColor = Color.White
            End Sub

            Protected Overrides Sub OnResize(e As EventArgs)
                MyBase.OnResize(e)
                ' Every position in Paint comes from the client size, so a resize needs a full
                ' repaint.
                Invalidate()
            End Sub

            Protected Overrides Sub OnPaint(e As PaintEventArgs)
                Owner.Paint(e.Graphics, ClientRectangle)
            End Sub
        End Class

        ''' <summary>
        ''' Series i takes Palette(i Mod 7), so the eighth series repeats the first colour.
        ''' </summary>
        Private Shared ReadOnly Palette As Color() = {Color.SteelBlue, Color.IndianRed, Color.SeaGreen, Color.DarkOrange, Color.MediumPurple, Color.Goldenrod, Color.Teal}

        Private Sub Paint(g As Graphics, bounds As Rectangle)
            g.Clear(Color.White)
            g.DrawRectangle(Pens.Gray, 0, 0, bounds.Width - 1, bounds.Height - 1)
            Dim f As Font = Control.DefaultFont
            g.DrawString(title, New Font(f, FontStyle.Bold), Brushes.Black, 6, 4)
            g.DrawString(axisName, f, Brushes.DimGray, bounds.Width \ 2, bounds.Height - 18)
            ' The title and axis name still show on an empty graph.
            If categories.Count = 0 OrElse series.Count = 0 Then Return

            ' Legend
            Dim lx As Integer = bounds.Width - 130
            For i As Integer = 0 To series.Count - 1
                Using b As New SolidBrush(Palette(i Mod Palette.Length))
                    g.FillRectangle(b, lx, 8 + i * 16, 10, 10)
                End Using
                g.DrawString(series(i).Key, f, Brushes.Black, lx + 14, 5 + i * 16)
            Next

            ' Value range (stacked bars use the category sums)
            Dim vals = Function(s As Integer, c As String) As Single
                           Dim v As Single = 0
                           ' A series with no value for a category counts as 0 there.
                           series(s).Value.TryGetValue(c, v)
                           Return v
                       End Function
            ' Both bounds start at 0, so the range always includes the zero line.
            Dim maxV As Single = 0, minV As Single = 0
            For Each c In categories
                Dim sum As Single = 0
                For s As Integer = 0 To series.Count - 1
                    sum += vals(s, c)
                    maxV = Math.Max(maxV, vals(s, c)) : minV = Math.Min(minV, vals(s, c))
                Next
                ' Stacked bars also need room for the category total; with Jan A=3, B=4 the top is
                ' 7 for Bar and 4 for the other kinds.
                If kind = KindOfSeries.Bar Then maxV = Math.Max(maxV, sum)
            Next
            ' Gives a 0 to 1 range when every value is 0, so yOf never divides by zero.
            If maxV = minV Then maxV = minV + 1

            ' Leaves 70 px on the left for tick labels, 28 px under the title, 10 px before the
            ' legend and 42 px at the bottom for category labels and the axis name.
            Dim plot As New Rectangle(70, 28, lx - 80, bounds.Height - 70)
            ' A linear map from value to pixel row; with range 0 to 7, plot top 28 and height 200,
            ' the value 3.5 lands at y 128.
            Dim yOf = Function(v As Single) CSng(plot.Bottom - (v - minV) / (maxV - minV) * plot.Height)
            g.DrawLine(Pens.Black, plot.Left, plot.Top, plot.Left, plot.Bottom)
            g.DrawLine(Pens.Black, plot.Left, yOf(0), plot.Right, yOf(0))
            For t As Integer = 0 To 4
                ' Five evenly spaced ticks; range 0 to 7 gives 0, 1.75, 3.5, 5.25 and 7.
                Dim v As Single = minV + (maxV - minV) * t / 4
                g.DrawLine(Pens.Gainsboro, plot.Left + 1, yOf(v), plot.Right, yOf(v))
                g.DrawString(Format(v, "#,0.##"), f, Brushes.Black, New RectangleF(0, yOf(v) - 7, plot.Left - 4, 14), New StringFormat With {.Alignment = StringAlignment.Far})
            Next

            ' Each category gets an equal slot; a 400 px plot with 4 categories gives 100 px
            ' slots.
            Dim slot As Single = plot.Width / categories.Count
            For ci As Integer = 0 To categories.Count - 1
                Dim x0 As Single = plot.Left + slot * ci
                g.DrawString(categories(ci), f, Brushes.Black, New RectangleF(x0, plot.Bottom + 2, slot, 30), New StringFormat With {.Alignment = StringAlignment.Center})
                ' The running stack height starts again at 0 for each category.
                Dim stackTop As Single = 0
                For s As Integer = 0 To series.Count - 1
                    Dim v As Single = vals(s, categories(ci))
                    Dim col As Color = Palette(s Mod Palette.Length)
                    Select Case kind
                        Case KindOfSeries.Bar
                            Dim yTop = yOf(stackTop + v), yBot = yOf(stackTop)
                            Using b As New SolidBrush(col)
                                ' Each segment spans from the running total to the total plus v,
                                ' 60% of the slot wide and centred; Min and Abs keep the height
                                ' positive for negative values.
                                g.FillRectangle(b, x0 + slot * 0.2F, Math.Min(yTop, yBot), slot * 0.6F, Math.Abs(yBot - yTop))
                            End Using
                            stackTop += v
                        Case KindOfSeries.ClusteredBar
                            ' 80% of the slot is split among the series after a 10% margin; with a
                            ' 100 px slot and 4 series, series 2 starts at x0 + 10 + 40.
                            Dim w As Single = slot * 0.8F / series.Count
                            Using b As New SolidBrush(col)
                                g.FillRectangle(b, x0 + slot * 0.1F + w * s, Math.Min(yOf(v), yOf(0)), w, Math.Abs(yOf(0) - yOf(v)))
                            End Using
                        Case Else
                            If ci > 0 Then Continue For ' Lines, points and areas draw each series in one go
                            Dim sIdx As Integer = s
                            ' The points sit at slot centres (i + 0.5); ToArray evaluates them at
                            ' once, using sIdx as a copy of the loop index.
                            Dim pts = categories.Select(Function(c, i) New PointF(plot.Left + slot * (i + 0.5F), yOf(vals(sIdx, c)))).ToArray()
                            Using p As New Pen(col, 2), b As New SolidBrush(Color.FromArgb(110, col)), sb As New SolidBrush(col)
                                If kind = KindOfSeries.Area AndAlso pts.Length > 1 Then
                                    ' The polygon drops to the zero line at the first and last
                                    ' points; alpha 110 lets overlapping areas show through each
                                    ' other.
                                    g.FillPolygon(b, {New PointF(pts(0).X, yOf(0))}.Concat(pts).Concat({New PointF(pts(pts.Length - 1).X, yOf(0))}).ToArray())
                                ElseIf kind = KindOfSeries.Line AndAlso pts.Length > 1 Then
                                    g.DrawLines(p, pts)
                                End If
                                ' Line and Point series get 8 px dots; an Area series with a
                                ' single category draws nothing.
                                If kind <> KindOfSeries.Area Then
                                    For Each pt In pts
                                        g.FillEllipse(sb, pt.X - 4, pt.Y - 4, 8, 8)
                                    Next
                                End If
                            End Using
                    End Select
                Next
            Next
        End Sub
    End Class

End Namespace
