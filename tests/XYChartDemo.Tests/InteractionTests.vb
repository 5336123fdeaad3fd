Imports System.IO

''' <summary>
''' The chart's toolbar, mouse modes, trending and output, driven as a user does: the chart's own
''' toolbar buttons, real mouse messages on the chart and the form's trend buttons.
''' </summary>
Public Class InteractionTests

    <Fact>
    Public Sub ZoomWindowThenZoomAllRestoresTheRange()
        Harness.Run(Sub(h)
                        h.SelectSample("Lines, Markers, Null Data, Labels", "Lines")
                        Dim c = h.Chart, s = c.YStack(0)
                        Dim full = Range(c)
                        ' The drag corners are a quarter and a half of the way across stack 0:
                        ' with Left 50, Width 400, Top 20 and Height 300 they are (150, 95) and
                        ' (250, 245).
                        Dim x1 = s.Left + s.Width \ 4, y1 = s.Top + s.Height \ 4
                        Dim x2 = s.Left + s.Width \ 2, y2 = s.Top + s.Height * 3 \ 4
                        Dim xa, ya, xb, yb As Double
                        ' The data values under both corners are read before zooming, because the
                        ' zoom window should take exactly these values as its new range.
                        modXYChart.GetXY(0, 0, 0, x1, y1, xa, ya, c)
                        modXYChart.GetXY(0, 0, 0, x2, y2, xb, yb, c)
                        h.ClickChartButton("Zoom")
                        h.Drag(New Point(x1, y1), New Point(x2, y2))
                        ' The lower screen corner y2 gives the smaller data value, so yb is the
                        ' expected minimum and ya the maximum.
                        AssertNear({xa, xb, yb, ya}, Range(c))
                        h.ClickChartButton("All")
                        ' Zoom All must give back the exact range from before the zoom, so no
                        ' tolerance is used here.
                        Assert.Equal(full, Range(c))
                    End Sub)
    End Sub

    <Fact>
    Public Sub PanDragMovesTheRange()
        Harness.Run(Sub(h)
                        h.SelectSample("Lines, Markers, Null Data, Labels", "Lines")
                        Dim c = h.Chart, s = c.YStack(0)
                        Dim r = Range(c)
                        ' Pixel offsets become data offsets through the range per pixel: an X
                        ' range of 0 to 100 over 400 pixels makes the 40-pixel drag a shift of 10.
                        Dim dx = (r(1) - r(0)) * 40 / s.Width, dy = (r(3) - r(2)) * 30 / s.Height
                        h.ClickChartButton("Pan")
                        h.Drag(New Point(s.Left + 100, s.Top + 100), New Point(s.Left + 140, s.Top + 130))
                        ' The X range moves left by dx and the Y range moves up by dy, so the
                        ' plotted content follows the mouse.
                        AssertNear({r(0) - dx, r(1) - dx, r(2) + dy, r(3) + dy}, Range(c))
                    End Sub)
    End Sub

    <Fact>
    Public Sub RightButtonSnapsCrosshairToNearestPointAndListShowsIt()
        Harness.Run(Sub(h)
                        ' Bode Plot hides the legend; its phase profile 1 is on Y scale 1 in stack 1.
                        h.SelectSample("Scales", "Bode Plot")
                        Dim c = h.Chart, p = c.ProfileData(1), row = 20
                        Dim px, py As Double
                        ' The pixel of row 20 is found on Y scale 1 in stack 1, where the phase
                        ' profile is drawn.
                        modXYChart.GetPos(1, 1, 0, px, py, p(row, 0), p(row, 1), c)
                        h.ClickChartButton("Cross")
                        ' The right click lands a few pixels off the point, so the crosshair can
                        ' only reach the point's exact values by snapping to it.
                        h.Mouse("Down", MouseButtons.Right, CInt(px) + 3, CInt(py) + 2)
                        h.Mouse("Up", MouseButtons.Right, CInt(px) + 3, CInt(py) + 2)
                        ' Mono sends a move after the release: with no button down the crosshair stays.
                        h.Mouse("Move", MouseButtons.None, CInt(px) + 20, CInt(py) + 20)
                        ' Exact equality with the profile data shows a snap to the data point, not
                        ' to the value under the clicked pixel.
                        Assert.Equal(p(row, 0), c.XCoordinate(0, False))
                        Assert.Equal(p(row, 1), c.YCoordinate(1, False))
                        Assert.True(h.Form.CrosshairsListView.Visible)
                        ' The list shows rounded text, so its Y value is checked against the data
                        ' to within 0.05.
                        Assert.Equal(p(row, 1), CDbl(h.Form.CrosshairsListView.Items(1).SubItems(1).Text), 0.05)
                    End Sub)
    End Sub

    <Fact>
    Public Sub RightButtonSnapsInATrendNotFullYet()
        Harness.Run(Sub(h)
                        ' 3 Random with Y Stacking trends from the start; its 500-row profiles fill slowly.
                        h.SelectSample("Trending", "3 Random with Y Stacking")
                        ' One second of trending fills only some of the 500 rows; stopping keeps
                        ' the data from changing while the point is located.
                        Harness.Pump(1000)
                        h.Form.btnStopTrend.PerformClick()
                        Dim c = h.Chart, p = c.ProfileData(0), row = 3
                        Dim px, py As Double
                        ' Row 3 is early enough to be filled already, which tests snapping while
                        ' the rest of the profile still holds null rows.
                        modXYChart.GetPos(0, 0, 0, px, py, p(row, 0), p(row, 1), c)
                        h.ClickChartButton("Cross")
                        h.Mouse("Down", MouseButtons.Right, CInt(px) + 2, CInt(py) + 1)
                        h.Mouse("Up", MouseButtons.Right, CInt(px) + 2, CInt(py) + 1)
                        Assert.Equal(p(row, 0), c.XCoordinate(0, False))
                        Assert.Equal(p(row, 1), c.YCoordinate(0, False))
                    End Sub)
    End Sub

    <Fact>
    Public Sub TrendTicksAppendDataAndMoveTheWindow()
        Harness.Run(Sub(h)
                        h.SelectSample("Trending", "3 Random")
                        Dim c = h.Chart
                        h.Form.btnStopTrend.PerformClick()
                        ' Rows filled before the restart are the baseline for counting what one
                        ' second of ticks adds.
                        Dim n = Filled(c.ProfileData(0))
                        h.Form.btnStartTrend.PerformClick()
                        Harness.Pump(1000)
                        Dim d = c.ProfileData(0), m = Filled(d)
                        ' More than two new rows in a second shows that the timer keeps appending.
                        Assert.True(m > n + 2, n & " -> " & m)
                        ' The window's right edge tracks the newest point: the X of the last
                        ' filled row is the maximum X.
                        Assert.Equal(d(m - 1, 0), c.MaxXValue(0))
                        ' The window width stays equal to the trend's display length while it
                        ' moves.
                        Assert.Equal(c.Trend.DisplayLength, c.MaxXValue(0) - c.MinXValue(0))
                        h.Form.btnStopTrend.PerformClick()
                        Harness.Pump(300)
                        ' After the stop and a 300 ms wait, the row count must not grow.
                        Assert.Equal(m, Filled(c.ProfileData(0)))
                    End Sub)
    End Sub

    <Fact>
    Public Sub CaptureStopsAtTheEndOfItsFile()
        Harness.Run(Sub(h)
                        ' Capture replays the 61 rows of Data\083.txt; the user picks the fastest update time.
                        h.SelectSample("Trending", "Capture")
                        ' Index 0 is the fastest update time, so the replay of the file ends well
                        ' within the wait.
                        h.Form.cbTrendUpdateTime.SelectedIndex = 0
                        WaitForTrendEnd(h, 30000)
                        ' The timer must have switched itself off; if the 30 s wait ran out
                        ' instead, the test fails here.
                        Assert.False(h.Form.Timer1.Enabled)
                        Dim d = h.Chart.ProfileData(0)
                        ' The profile holds exactly the file's 61 rows, with no spare null rows.
                        Assert.Equal(61, d.GetLength(0))
                        Dim last = File.ReadAllLines(Path.Combine(Application.StartupPath, "Data", "083.txt")).Last().Split(","c)
                        ' The final row must match the file's last line as parsed by Val.
                        Assert.Equal({Val(last(0)), Val(last(1))}, {d(60, 0), d(60, 1)})
                    End Sub)
    End Sub

    <Fact>
    Public Sub FortyThousandDataPointsReplaysItsWholeFile()
        Harness.Run(Sub(h)
                        ' 40,000 Data Points replays the 5,000 rows of Data\084.txt, Interval / 2 rows a tick.
                        h.SelectSample("Trending", "40,000 Data Points")
                        ' With an interval of 2000 the replay adds 1000 rows a tick, so the 5,000
                        ' rows need five ticks.
                        h.Form.cbTrendUpdateTime.SelectedItem = "2000"
                        WaitForTrendEnd(h, 60000)
                        Dim d = h.Chart.ProfileData(0)
                        Dim xs = File.ReadAllLines(Path.Combine(Application.StartupPath, "Data", "084.txt")).Select(Function(l) Val(l.Split(","c)(0)))
                        ' The whole X column, its order and its row count included, must equal the
                        ' file's first column.
                        Assert.Equal(xs, Enumerable.Range(0, d.GetLength(0)).Select(Function(r) d(r, 0)))
                    End Sub)
    End Sub

    <Fact>
    Public Sub ExportDataWritesTheSampleData()
        Harness.Run(Sub(h)
                        ' Lines shows the 31 rows of Data\011.txt, five X/Y pairs a row.
                        h.SelectSample("Lines, Markers, Null Data, Labels", "Lines")
                        ' A unique name in the temp folder keeps runs from reading one another's
                        ' files.
                        Dim target = Path.Combine(Path.GetTempPath(), "export-" & Guid.NewGuid().ToString("N") & ".txt")
                        ' The answer is armed before the click, because the click does not return
                        ' until the dialog closes.
                        Dim seen = AnswerNextFileDialog(target)
                        h.ClickChartButton("Export")
                        ' A non-null title proves that a dialog opened and was answered.
                        Assert.NotNull(seen())
                        ' The export is tab-separated, and Val on both sides compares numbers
                        ' rather than their text formatting.
                        Dim written = File.ReadAllLines(target).Select(Function(l) l.Split(vbTab(0)).Select(Function(v) Val(v)))
                        File.Delete(target)
                        Dim source = File.ReadAllLines(Path.Combine(Application.StartupPath, "Data", "011.txt")).Select(Function(l) l.Split(","c).Select(Function(v) Val(v)))
                        Assert.Equal(source, written)
                    End Sub)
    End Sub

    <Fact>
    Public Sub SaveImageWritesAnImageFile()
        Harness.Run(Sub(h)
                        Dim target = Path.Combine(Path.GetTempPath(), "chart-" & Guid.NewGuid().ToString("N") & ".png")
                        Dim seen = AnswerNextFileDialog(target)
                        h.ClickChartButton("Save")
                        Assert.NotNull(seen())
                        Using img = Image.FromFile(target)
                            ' The saved image has the chart's client size.
                            Assert.Equal(h.Chart.ClientSize, img.Size)
                        End Using
                        File.Delete(target)
                    End Sub)
    End Sub

    <Fact>
    Public Sub FormControlsOverTheToolbarStripLeaveItsNineButtonsFree()
        Harness.Run(Sub(h)
                        Dim bar = h.Chart.Controls.OfType(Of ToolStrip)().Single()
                        Dim free = Sub(over As Control)
                                       Dim covered = over.RectangleToScreen(over.ClientRectangle)
                                       ' Button and covering control are compared in screen
                                       ' coordinates, because they have different parents.
                                       For Each item In bar.Items.Cast(Of ToolStripItem)().Take(9)
                                           Assert.False(bar.RectangleToScreen(item.Bounds).IntersectsWith(covered), item.Text & " under " & over.Name)
                                       Next
                                   End Sub
                        h.SelectSample("Trending", "3 Random")
                        ' The trend panel appears with trending samples, and the swap button
                        ' appears with Swap Scales.
                        free(h.Form.pnlTrend)
                        h.SelectSample("Scales", "Swap Scales")
                        free(h.Form.btnSwapScales)
                    End Sub)
    End Sub

    <Fact>
    Public Sub PageSetupAndPreviewOpenAndPrintReachesThePrinter()
        Harness.Run(Sub(h)
                        ' Each dialog watcher is started before its button, since the button
                        ' blocks until the dialog closes.
                        Dim seen = Harness.CloseNextDialog()
                        h.ClickChartButton("Setup")
                        Assert.StartsWith("Page Setup|", seen())
                        seen = Harness.CloseNextDialog()
                        h.ClickChartButton("View")
                        ' The dialog's type name is the last field of the returned text.
                        Assert.EndsWith("|PrintPreviewDialog", seen())
                        ' Print reaches the PDF printer if a new, non-empty PDF appears within 20
                        ' s.
                        Assert.True(Harness.PrintsAPdf(Sub() h.ClickChartButton("Print")), "Print wrote no PDF")
                    End Sub)
    End Sub

    <Fact>
    Public Sub CustomToolbarButtonShowsItsMessage()
        Harness.Run(Sub(h)
                        h.SelectSample("User Interaction", "Custom Toolbar Buttons")
                        Dim seen = Harness.CloseNextDialog()
                        h.ClickChartButton("Button")
                        Assert.Contains("Chart custom toolbar button 1 clicked", seen())
                    End Sub)
    End Sub

#Region "Helpers"
    ''' <summary>Pumps until the form's trend timer stops at the end of its data, at most ms milliseconds.</summary>
    Private Shared Sub WaitForTrendEnd(h As Harness, ms As Integer)
        Dim t = Environment.TickCount
        ' The loop ends when the timer stops or the time runs out, and the caller's asserts tell
        ' the two apart.
        While h.Form.Timer1.Enabled AndAlso Environment.TickCount - t < ms
            Harness.Pump()
        End While
    End Sub

    ''' <summary>Rows of NumSamples x 2 profile data that a trend has filled (the rest hold the null value).</summary>
    Private Shared Function Filled(d As Double(,)) As Integer
        ' A row counts as filled when its X is below 1E+300.
        Return Enumerable.Range(0, d.GetLength(0)).Count(Function(r) d(r, 0) < 1.0E+300)
    End Function

    Private Shared Function Range(c As XYChartNet.XYChartNETCtl) As Double()
        ' The values come in the order min X, max X, min Y, max Y of scale 0.
        Return {c.MinXValue(0), c.MaxXValue(0), c.MinYValue(0), c.MaxYValue(0)}
    End Function

    Private Shared Sub AssertNear(expected As Double(), actual As Double())
        For k = 0 To expected.Length - 1
            ' The tolerance is relative to the expected value, with an absolute floor of 1E-6
            ' below 1: an expected 250 allows 0.00025.
            Assert.True(Math.Abs(expected(k) - actual(k)) <= 0.000001 * Math.Max(1, Math.Abs(expected(k))), $"value {k}: expected {expected(k)}, got {actual(k)}")
        Next
    End Sub
    ''' <summary>
    ''' Answers the next file dialog as a user does: types the file name and presses its accept
    ''' button. Returns the dialog's title once it has been answered.
    ''' </summary>
    Private Shared Function AnswerNextFileDialog(fileName As String) As Func(Of String)
        Return Harness.OnNextDialog(Function(f)
                                        ' The file dialog's editable combo box (DropDown style)
                                        ' takes the typed file name.
                                        Harness.AllControls(f).OfType(Of ComboBox)().First(Function(cb) cb.DropDownStyle = ComboBoxStyle.DropDown).Text = fileName
                                        ' Pressing the accept button commits the name just as a
                                        ' user's OK does.
                                        DirectCast(f.AcceptButton, Button).PerformClick()
                                        Return f.Text
                                    End Function)
    End Function

#End Region

End Class
