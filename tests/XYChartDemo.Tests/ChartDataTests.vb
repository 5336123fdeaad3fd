Imports System.IO
Imports System.Reflection
Imports XYChartNet

''' <summary>
''' The chart holds what each sample computed from its data and settings: data read back, manual
''' and automatic ranges, log mapping, stack geometry, Swap Scales, Row/Column/Data writes and null
''' points. Expected values come from the data files and the samples' own constants.
''' </summary>
Public Class ChartDataTests

    ' ---------------------------------------------------------------- Introduction

    <Fact>
    Public Sub ScaleInterval_ThreeProfilesOf146SamplesFromTheFileOnAManual0To8YScale()
        ' Each test gets h from Harness.Run and selects a sample by its group and title before
        ' reading h.Chart, so every assertion sees the state that sample left behind.
        Harness.Run(Sub(h)
                        h.SelectSample("Introduction", "Scale Interval, Toolbar & Legend")
                        Dim file = ReadData("002.txt")
                        Assert.Equal(3, h.Chart.NumProfiles)
                        For p = 0 To 2
                            Assert.Equal(146, h.Chart.Profile(p).NumSamples)
                            ' Profile p is expected to plot file columns 2p and 2p+1 as an X,Y
                            ' pair, so profile 2 reads columns 4 and 5; only the first 146 rows
                            ' are compared.
                            Assert.Equal(Columns(file, 2 * p, 2 * p + 1, 146), h.Chart.ProfileData(p))
                        Next
                        ' The Y range is the manual 0 to 8, not the data's own extremes.
                        Assert.Equal(0.0, h.Chart.MinYValue(0))
                        Assert.Equal(8.0, h.Chart.MaxYValue(0))
                    End Sub)
    End Sub

    ' ---------------------------------------------------------------- Lines, Markers, Null Data

    <Fact>
    Public Sub NullDataPoints_LeaveAGapAndStayOutOfTheRange()
        Harness.Run(Sub(h)
                        h.SelectSample("Lines, Markers, Null Data, Labels", "Null Data Points")
                        Dim c = h.Chart, d = c.ChartData
                        ' Column 1 of ChartData holds the Y of the 30 rows; null rows carry a
                        ' value above 1E+300, so that threshold separates them from real values.
                        Dim ys = Enumerable.Range(0, 30).Select(Function(r) d(r, 1)).ToArray()
                        Dim real = ys.Where(Function(y) y < 1.0E+300).ToArray()
                        ' Min and max come from the real values alone, so a null value counted
                        ' into the range would push MaxYValue far past real.Max().
                        Assert.Equal(real.Min(), c.MinYValue(0))
                        Assert.Equal(real.Max(), c.MaxYValue(0))
                        ' A lone null row and a pair of real rows: the line bridges only the pair.
                        Dim gap = Enumerable.Range(1, 28).First(Function(r) ys(r) > 1.0E+300 AndAlso ys(r - 1) < 1.0E+300 AndAlso ys(r + 1) < 1.0E+300)
                        ' The scan stops at 28 so r+1 is at most 29, the last row; the first two
                        ' consecutive real rows give a segment that must be drawn.
                        Dim pair = Enumerable.Range(0, 29).First(Function(r) ys(r) < 1.0E+300 AndAlso ys(r + 1) < 1.0E+300)
                        Dim bmp = h.ChartImage()
                        ' The midpoint of the pair's segment must be maroon, while the point at
                        ' the gap's X, halfway between its neighbours' Y values, must not be,
                        ' since a line bridged over the null would pass there.
                        Assert.True(Near(bmp, Pixel(c, 0, (d(pair, 0) + d(pair + 1, 0)) / 2, (ys(pair) + ys(pair + 1)) / 2), Color.Maroon))
                        Assert.False(Near(bmp, Pixel(c, 0, d(gap, 0), (ys(gap - 1) + ys(gap + 1)) / 2), Color.Maroon))
                        ' ... and no line runs from the null's neighbour up to the plot's corner.
                        Dim after = Pixel(c, 0, d(gap + 1, 0), ys(gap + 1))
                        ' k pulls the neighbour's pixel 15 pixels toward the origin (0,0): for
                        ' after = (300,400), length 500, k = 0.97 and the probe is (291,388), on
                        ' the path a line to the corner would take.
                        Dim k = 1 - 15 / Math.Sqrt(after.X ^ 2 + after.Y ^ 2)
                        Assert.False(Near(bmp, New Point(CInt(after.X * k), CInt(after.Y * k)), Color.Maroon), "line from a null to the corner")
                    End Sub)
    End Sub

    <Fact>
    Public Sub Markers_SetsShowTheirMarkersInTheirLegendColour()
        Harness.Run(Sub(h)
                        ' Sets 3 and 4 (Dot and X) share a red border colour; their fill colours are their legend colours.
                        h.SelectSample("Lines, Markers, Null Data, Labels", "Markers")
                        Dim c = h.Chart, bmp = h.ChartImage()
                        For p = 2 To 3
                            ' Profiles 2 and 3 are the third and fourth sets; each point is probed
                            ' at its mapped pixel for that profile's MarkerFillColor.
                            Dim d = c.ProfileData(p), fill = c.Profile(p).MarkerFillColor
                            Dim shown = Enumerable.Range(0, d.GetLength(0)).Count(Function(r) Near(bmp, Pixel(c, 0, d(r, 0), d(r, 1)), fill))
                            ' More than half must match: with 20 points, 20 \ 2 = 10, so at least
                            ' 11 markers must show the fill colour.
                            Assert.True(shown > d.GetLength(0) \ 2, c.Profile(p).Label & ": " & shown & " markers in " & fill.Name)
                        Next
                    End Sub)
    End Sub

    ' ---------------------------------------------------------------- Scales

    <Fact>
    Public Sub Auto_EachYScaleSpansTheDataOfItsOwnProfiles()
        Harness.Run(Sub(h)
                        h.SelectSample("Scales", "Auto")
                        Dim f = ReadData("061.txt")
                        ' col flattens rows 0 to 72 of the given columns into one array; Y scale 0
                        ' holds the profiles on columns 1 and 3, scale 1 those on 5 and 7, and all
                        ' four share the X scale built from the even columns.
                        Dim col = Function(cs As Integer()) cs.SelectMany(Function(k) Enumerable.Range(0, 73).Select(Function(r) f(r, k))).ToArray()
                        Dim y0 = col({1, 3}), y1 = col({5, 7}), x = col({0, 2, 4, 6})
                        ' The automatic range must equal the data extremes exactly, with no
                        ' rounding outward.
                        Assert.Equal({y0.Min(), y0.Max()}, {h.Chart.MinYValue(0), h.Chart.MaxYValue(0)})
                        Assert.Equal({y1.Min(), y1.Max()}, {h.Chart.MinYValue(1), h.Chart.MaxYValue(1)})
                        Assert.Equal({x.Min(), x.Max()}, {h.Chart.MinXValue(0), h.Chart.MaxXValue(0)})
                    End Sub)
    End Sub

    <Fact>
    Public Sub ThreeYScalesStacked_StacksTakeTheirPercentOfTheHeightInOrderInsideTheControl()
        Harness.Run(Sub(h)
                        h.SelectSample("Scales", "3 Y Scales - Stacked, % Height")
                        Dim c = h.Chart
                        ' Percentages are checked against the stacks' summed height, not the
                        ' control's height.
                        Dim s = Enumerable.Range(0, 3).Select(Function(i) c.YStack(i)).ToArray()
                        Dim total = s.Sum(Function(k) k.Height)
                        Dim pct = {25, 55, 20}
                        For i = 0 To 2
                            ' The tolerance is one pixel: with a total of 400, stack 1 at 55% must
                            ' be 219 to 221 tall.
                            Assert.InRange(s(i).Height, total * pct(i) / 100 - 1, total * pct(i) / 100 + 1)
                            Assert.Equal(s(0).Left, s(i).Left)
                            Assert.Equal(s(0).Width, s(i).Width)
                            ' Stacks run top to bottom in index order, each starting at or below
                            ' the bottom of the one before.
                            If i > 0 Then Assert.True(s(i).Top >= s(i - 1).Top + s(i - 1).Height, "stack " & i & " overlaps the one above")
                        Next
                        Assert.True(s(0).Top >= c.Toolbar.Height AndAlso s(0).Left > 0, "stack 0 is not below the toolbar and right of the Y scale")
                        Assert.True(s(2).Top + s(2).Height < c.ClientSize.Height AndAlso s(0).Left + s(0).Width < c.ClientSize.Width, "stacks leave the control")
                    End Sub)
    End Sub

    <Fact>
    Public Sub DateTime1_ManualOADateRangeOnADateTimeScale()
        Harness.Run(Sub(h)
                        h.SelectSample("Scales", "DateTime 1")
                        ' The manual X range is in OLE Automation date numbers, whose unit is one
                        ' day, so it spans a single day.
                        Assert.Equal(38045.0, h.Chart.MinXValue(0))
                        Assert.Equal(38046.0, h.Chart.MaxXValue(0))
                        ' The zoom handler's test (frmMain.ChartEventsAndPositions.vb, SetXScaleDateTimeFormat) for the scale set as DateTime.
                        Assert.True(h.Chart.XAxis(0).Scale.FormatStyle = XYChartNETCtl.FormatStyles.DateTime)
                    End Sub)
    End Sub

    <Fact>
    Public Sub YLogXLinear_PointsAreDrawnWhereTheLogMappingPutsThem()
        Harness.Run(Sub(h)
                        h.SelectSample("Scales", "Y Log, X Linear")
                        Dim c = h.Chart, d = c.ChartData
                        ' The log Y scale runs from 1 to 1000, three decades, which is where the 3
                        ' below comes from.
                        Assert.Equal({1.0, 1000.0}, {c.MinYValue(0), c.MaxYValue(0)})
                        Dim bmp = h.ChartImage()
                        Dim b = c.YStack(0)
                        For r = 0 To 98
                            ' Values above 1000 lie outside the scale and are not probed.
                            If d(r, 1) > 1000 Then Continue For
                            ' modXYChart.GetPos for a log scale: the fraction is taken in log10 space.
                            Dim y = b.Top + (3 - Math.Log10(d(r, 1))) / 3 * b.Height
                            ' For a value of 100 the Y fraction is (3 - 2) / 3, a third of the
                            ' height below Top; X is linear over 0 to 1000, with the same
                            ' one-pixel left shift that Pixel uses.
                            Dim x = d(r, 0) / 1000 * b.Width + b.Left - 1
                            Assert.True(Near(bmp, New Point(CInt(x), CInt(y)), Color.Maroon), "sample " & r & " not drawn at " & x & "," & y)
                        Next
                    End Sub)
    End Sub

    <Fact>
    Public Sub Boolean_RowColumnDataWritesAfterChartDataSetTheLimitLines()
        Harness.Run(Sub(h)
                        ' The shipped file already holds the limit values, so the test hands the
                        ' sample a copy with those cells cleared; only the writes can restore them.
                        Dim f = ReadData("077.txt")
                        ' Rows 0 and 1 of columns 5 and 7 are the Y values of limit profiles 2 and
                        ' 3; zeroed, they can match below only if the sample writes them.
                        For r = 0 To 1
                            f(r, 5) = 0 : f(r, 7) = 0
                        Next
                        ' Both private fields are set before SelectSample, so the sample runs with
                        ' the cleared copy.
                        SetField(h.Form, "Data077", f)
                        SetField(h.Form, "bData077", True)
                        h.SelectSample("Scales", "Boolean")
                        ' A fresh read supplies the expected values, since the X columns 4 and 6
                        ' were never cleared.
                        Dim file = ReadData("077.txt")
                        ' Each limit line is a two-point profile at a constant level, 22.75 for
                        ' profile 2 and 19.75 for profile 3.
                        Assert.Equal(New Double(,) {{file(0, 4), 22.75}, {file(1, 4), 22.75}}, h.Chart.ProfileData(2))
                        Assert.Equal(New Double(,) {{file(0, 6), 19.75}, {file(1, 6), 19.75}}, h.Chart.ProfileData(3))
                        Assert.Equal(Columns(file, 0, 1, 300), h.Chart.ProfileData(0))
                        Assert.Equal(Columns(file, 2, 3, 300), h.Chart.ProfileData(1))
                    End Sub)
    End Sub

    <Fact>
    Public Sub SwapScales_ButtonExchangesTheDataColumnsAndTheScaleLabels()
        Harness.Run(Sub(h)
                        h.SelectSample("Scales", "Swap Scales")
                        Dim c = h.Chart, f = ReadData("041.txt")
                        Dim xLabel = c.XAxis(0).Scale.Label, yLabel = c.YAxis(0).Scale.Label
                        ' Before the click, profile 1 plots column 2 against column 3, following
                        ' the 2p, 2p+1 layout.
                        Assert.Equal({2, 3}, {c.ProfileXData(1), c.ProfileYData(1)})
                        h.Form.btnSwapScales.PerformClick()
                        Harness.Pump()
                        For p = 0 To 3
                            ' After the click, every profile's X and Y column indices are
                            ' exchanged: profile 1 now takes X from column 3 and Y from column 2.
                            Assert.Equal({2 * p + 1, 2 * p}, {c.ProfileXData(p), c.ProfileYData(p)})
                        Next
                        Assert.Equal(Columns(f, 3, 2, 112), c.ProfileData(1))
                        Assert.Equal({yLabel, xLabel}, {c.XAxis(0).Scale.Label, c.YAxis(0).Scale.Label})
                        ' The X scale now spans the torque values (rows used: 6, 112, 6 and 1).
                        Dim used = {6, 112, 6, 1}
                        Dim torque = Enumerable.Range(0, 4).SelectMany(Function(p) Enumerable.Range(0, used(p)).Select(Function(r) f(r, 2 * p + 1))).ToArray()
                        ' The expected X range covers the odd columns over only the rows each
                        ' profile uses, not all 112 rows of every pair.
                        Assert.Equal({torque.Min(), torque.Max()}, {c.MinXValue(0), c.MaxXValue(0)})
                    End Sub)
    End Sub

    ' ---------------------------------------------------------------- Trending and Financial

    <Fact>
    Public Sub AnalogAndBoolean_LimitLinesSpanTheTrendWindowFromTheStart()
        Harness.Run(Sub(h)
                        h.SelectSample("Trending", "Analog and Boolean")
                        h.Form.btnStopTrend.PerformClick()
                        Dim c = h.Chart
                        ' Each limit line runs from the X scale's current min to its max at a
                        ' constant level, so it spans the whole trend window.
                        Assert.Equal(New Double(,) {{c.MinXValue(0), 22.75}, {c.MaxXValue(0), 22.75}}, c.ProfileData(2))
                        Assert.Equal(New Double(,) {{c.MinXValue(0), 19.75}, {c.MaxXValue(0), 19.75}}, c.ProfileData(3))
                    End Sub)
    End Sub

    <Fact>
    Public Sub Candle_SellSignalIsDrawnAboveItsCandle()
        Harness.Run(Sub(h)
                        h.SelectSample("Financial", "Candle")
                        ' The sell signal is an X value; Single requires exactly one of the 10
                        ' rows to have that X and throws otherwise.
                        Dim c = h.Chart, d = c.ChartData, sell = c.Profile(0).SellSignalData(0)
                        Dim r = Enumerable.Range(0, 10).Single(Function(i) d(i, 0) = sell)
                        Dim px, py As Double
                        ' GetPos maps the signal's X and the row's column 2, the value the marker
                        ' sits above, to pixel coordinates px and py.
                        modXYChart.GetPos(0, 0, 0, px, py, sell, d(r, 2), c)
                        ' SellSignalDisplayOffset 5 and SellSignalSize 14 put the black marker 5 to 19 pixels above the high.
                        Dim bmp = h.ChartImage()
                        ' Ten pixels up lies inside the 5 to 19 pixel band; Date.FromOADate only
                        ' formats the failure message.
                        Assert.True(Near(bmp, New Point(CInt(px), CInt(py) - 10), Color.Black), "no sell signal above " & Date.FromOADate(sell))
                    End Sub)
    End Sub

    ' ---------------------------------------------------------------- helpers

    ''' <summary>A data file as the sample reads it: comma-separated rows.</summary>
    Private Shared Function ReadData(name As String) As Double(,)
        ' Blank lines are dropped, so a trailing empty line does not become a row of zeros.
        Dim lines = File.ReadAllLines(Application.StartupPath & "/Data/" & name).Where(Function(l) l.Trim() <> "").ToArray()
        ' InvariantCulture keeps '.' as the decimal separator on any machine; a non-numeric cell
        ' throws.
        Dim cells = lines.Select(Function(l) l.Split(","c).Select(Function(v) Double.Parse(v, Globalization.CultureInfo.InvariantCulture)).ToArray()).ToArray()
        ' The column count comes from the first row: a shorter row leaves trailing zeros, and a
        ' longer row throws.
        Dim a(lines.Length - 1, cells(0).Length - 1) As Double
        For r = 0 To lines.Length - 1
            For k = 0 To cells(r).Length - 1
                a(r, k) = cells(r)(k)
            Next
        Next
        Return a
    End Function

    ''' <summary>Rows 0..rows-1 of two columns of a data array, as NumSamples x 2.</summary>
    Private Shared Function Columns(a As Double(,), xCol As Integer, yCol As Integer, rows As Integer) As Double(,)
        ' Column 0 gets X and column 1 gets Y, the layout ProfileData is compared against; rows
        ' must not exceed the source's row count.
        Dim r(rows - 1, 1) As Double
        For i = 0 To rows - 1
            r(i, 0) = a(i, xCol) : r(i, 1) = a(i, yCol)
        Next
        Return r
    End Function
    ''' <summary>Pixel of a value on linear scales, as modXYChart.GetPos works it out.</summary>
    Private Shared Function Pixel(c As XYChartNETCtl, stack As Integer, x As Double, y As Double) As Point
        Dim b = c.YStack(stack)
        ' With X from 0 to 10 and a stack at Left 50, Width 400, x = 5 maps to 0.5 * 400 + 50 - 1
        ' = 249; Y is inverted, so MaxYValue lands on Top.
        Return New Point(CInt((x - c.MinXValue(0)) / (c.MaxXValue(0) - c.MinXValue(0)) * b.Width + b.Left - 1),
                         CInt(b.Top + (c.MaxYValue(0) - y) / (c.MaxYValue(0) - c.MinYValue(0)) * b.Height))
    End Function

    ''' <summary>True when a pixel within 1 of p has about the colour col.</summary>
    Private Shared Function Near(bmp As Bitmap, p As Point, col As Color) As Boolean
        ' The 3x3 block around p is searched, and the first match returns True.
        For dx = -1 To 1
            For dy = -1 To 1
                Dim q = bmp.GetPixel(p.X + dx, p.Y + dy)
                ' The summed channel distance must be under 90: (128,0,0) matches Maroon exactly,
                ' while (180,40,40) is 52 + 40 + 40 = 132 away and fails.
                If Math.Abs(CInt(q.R) - col.R) + Math.Abs(CInt(q.G) - col.G) + Math.Abs(CInt(q.B) - col.B) < 90 Then Return True
            Next
        Next
        Return False
    End Function

    Private Shared Sub SetField(o As Object, name As String, value As Object)
        ' A wrong name makes GetField return Nothing, and the SetValue call then throws
        ' NullReferenceException.
        o.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(o, value)
    End Sub

End Class
