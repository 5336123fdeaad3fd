Imports XYChartDemo.modXYChart

''' <summary>What the form draws on the chart lands where the form's code computes it from the chart's geometry and ranges.</summary>
Public Class DrawingTests

    <Fact>
    Public Sub FormDrawingLandsWhereTheFormComputesIt()
        ' One harness walks three samples in turn, and the errors are checked once at the end.
        Harness.Run(Sub(h)
                        Dim c = h.Chart
                        ' Each predicate accepts a band of shades, not one exact colour.
                        Dim isBlue = Function(p As Color) p.B > 180 AndAlso p.R < 110 AndAlso p.G < 110
                        Dim isGreen = Function(p As Color) p.G > p.R + 60 AndAlso p.G > p.B + 60
                        Dim isPink = Function(p As Color) p.R > p.G + 60 AndAlso p.B > p.G + 30
                        Dim isWhite = Function(p As Color) p.R = 255 AndAlso p.G = 255 AndAlso p.B = 255
                        ' pos calls the form module's GetPos with indices 0, so expected points
                        ' are computed as the form computes them.
                        Dim pos = Function(x As Double, y As Double) As Point
                                      Dim px, py As Double
                                      GetPos(0, 0, 0, px, py, x, y, c)
                                      Return New Point(CInt(px), CInt(py))
                                  End Function

                        ' Data Points Labels: the Paint handler writes "[x, y]" beside each point, on screen only.
                        h.SelectSample("Lines, Markers, Null Data, Labels", "Data Points Labels")
                        ' The labels exist only on screen, so they are copied from the display;
                        ' the bold Arial 8 font and g serve only to measure each label's box.
                        Using shot = Screen(h), f As New Font("Arial", 8, FontStyle.Bold), g = Graphics.FromImage(shot)
                            Dim d = c.ChartData, s = c.YStack(0), lbl = h.Form.lblDataPoints, n = 0
                            For i = 0 To c.Profile(0).NumSamples - 1
                                Dim x = d(i, 0), y = d(i, 1)
                                ' 1.79E+308 marks a null row, which gets no label.
                                If y = 1.79E+308 Then Continue For
                                Dim cx As Single = s.Left + s.Width * (x - c.MinXValue(0)) / (c.MaxXValue(0) - c.MinXValue(0))
                                Dim cy As Single = s.Top + s.Height * (c.MaxYValue(0) - y) / (c.MaxYValue(0) - c.MinYValue(0))
                                ' A label that would cross the stack's right edge flips to the
                                ' left of the point: with Left 50, Width 400, label width 60 and
                                ' cx 400, 464 > 449, so cx becomes 336.
                                cx = If(cx + lbl.Width + 4 > s.Left + s.Width - 1, cx - lbl.Width - 4, cx + 4)
                                ' The same flip applies against the bottom edge.
                                cy = If(cy + lbl.Height + 4 > s.Top + s.Height - 1, cy - lbl.Height - 4, cy + 4)
                                Dim txt = "[" & FormatNumber(x, 1) & ", " & FormatNumber(y, 1) & "]"
                                ' Any blue pixel inside the measured text box counts as the label.
                                Assert.True(Has(shot, New Rectangle(Point.Round(New PointF(cx, cy)), g.MeasureString(txt, f).ToSize()), isBlue), "label " & txt)
                                ' ... beside the point the chart drew (its maroon line or marker).
                                Dim pt = pos(x, y)
                                ' A 5x5 box centred on GetPos's pixel must hold a dark red pixel
                                ' from the line or marker.
                                Assert.True(Has(shot, New Rectangle(pt.X - 2, pt.Y - 2, 5, 5), Function(p) p.R > 90 AndAlso p.G < 40 AndAlso p.B < 40), "point " & txt)
                                n += 1
                            Next
                            ' n counts the non-null points checked, and at least three are
                            ' required.
                            Assert.True(n >= 3)
                        End Using

                        ' Hatched Elipse & Rectangle: DrawShapeOnCanvas in DrawProfile, into the chart image.
                        h.SelectSample("Hatching & Background Images", "Hatched Elipse & Rectangle")
                        Using img = h.ChartImage()
                            ' The ellipse's bounds run from (0,1) to (2π,0.5) in data units; since
                            ' 1 maps above 0.5, the pixel height is positive.
                            Dim a = pos(0, 1), b = pos(2 * Math.PI, 0.5)
                            Dim el = New Rectangle(a.X, a.Y, b.X - a.X, b.Y - a.Y)
                            Dim mid = el.X + el.Width \ 2
                            Assert.True(Has(img, New Rectangle(mid - 1, el.Top - 1, 3, 3), isPink), "ellipse border top")
                            Assert.True(Has(img, New Rectangle(mid - 1, el.Bottom - 1, 3, 3), isPink), "ellipse border bottom")
                            ' Hatching is sought in the middle half of the height, 40 pixels wide
                            ' around the centre, while the bounding box's corner lies outside the
                            ' ellipse and must stay unhatched.
                            Assert.True(Has(img, New Rectangle(mid - 20, el.Y + el.Height \ 4, 40, el.Height \ 2), isGreen), "ellipse hatch")
                            Assert.False(Has(img, New Rectangle(el.X + 2, el.Y + 2, 6, 4), isGreen), "ellipse corner")
                            Assert.False(Has(img, New Rectangle(el.X, el.Top - 5, el.Width, 3), isGreen), "above ellipse")
                            a = pos(0, -0.5) : b = pos(2 * Math.PI, -1)
                            Dim re = New Rectangle(a.X, a.Y, b.X - a.X, b.Y - a.Y)
                            ' Unlike the ellipse, the rectangle is hatched right up to a 2-pixel
                            ' inner margin.
                            Assert.True(Has(img, New Rectangle(re.X + 2, re.Y + 2, re.Width - 4, re.Height - 4), isGreen), "rectangle hatch")
                            Assert.False(Has(img, New Rectangle(re.X, re.Top - 5, re.Width, 3), isGreen), "above rectangle")
                        End Using

                        ' Background Image: the blank white map stretched over the manual ranges in DrawGridLines.
                        h.SelectSample("Hatching & Background Images", "Background Image")
                        Using img = h.ChartImage()
                            ' The map's corners come from the manual scale limits: top-left from
                            ' the X minimum and Y maximum.
                            Dim a = pos(c.XAxis(0).Scale.ScaleManualMin, c.YAxis(0).Scale.ScaleManualMax)
                            Dim b = pos(c.XAxis(0).Scale.ScaleManualMax, c.YAxis(0).Scale.ScaleManualMin)
                            Dim r = Rectangle.FromLTRB(a.X, a.Y, b.X, b.Y)
                            ' Shrinking by 2 keeps the edge pixels out of the all-white check;
                            ' growing by 5 afterwards puts each probed edge 3 pixels outside the
                            ' map, where white must not appear.
                            r.Inflate(-2, -2)
                            Assert.False(Has(img, r, Function(p) Not isWhite(p)), "map not white inside " & r.ToString())
                            r.Inflate(5, 5)
                            For Each edge In {New Rectangle(r.Left, r.Top, r.Width, 1), New Rectangle(r.Left, r.Bottom, r.Width, 1), New Rectangle(r.Left, r.Top, 1, r.Height), New Rectangle(r.Right, r.Top, 1, r.Height)}
                                Assert.False(Has(img, edge, isWhite), "white outside the map at " & edge.ToString())
                            Next
                        End Using
                        ' No errors may have been recorded by any of the three samples.
                        Assert.Empty(h.Errors())
                    End Sub)
    End Sub
    <Fact>
    Public Sub ProfileTypesRectangleLiesUnderTheFirstProfile()
        Harness.Run(Sub(h)
                        ' The form fills 200,40 200x60 at DrawProfile(0); profile 0's line crosses it.
                        Dim blue = h.Chart.Profile(0).LineColor.ToArgb()
                        Using img = h.ChartImage()
                            ' The probe box is the filled 200x60 area inset by one pixel; finding
                            ' the line's exact colour inside means the line shows over the fill.
                            Assert.True(Has(img, New Rectangle(201, 41, 198, 58), Function(p) p.ToArgb() = blue), "profile 0 hidden under the rectangle")
                        End Using
                    End Sub)
    End Sub

    ''' <summary>The chart as it is on the screen, with what the Paint handler drew.</summary>
    Private Shared Function Screen(h As Harness) As Bitmap
        ' The form is activated, refreshed and pumped first because the copy takes whatever lies
        ' on screen over the control, including the Paint handler's output.
        h.Form.Activate()
        h.Chart.Refresh()
        Harness.Pump(200)
        ' The client area in screen coordinates is the copy's source, and the bitmap gets the same
        ' size.
        Dim r = h.Chart.RectangleToScreen(h.Chart.ClientRectangle)
        Dim bmp As New Bitmap(r.Width, r.Height)
        Using g = Graphics.FromImage(bmp)
            g.CopyFromScreen(r.Location, Point.Empty, r.Size)
        End Using
        Return bmp
    End Function

    Private Shared Function Has(img As Bitmap, r As Rectangle, test As Func(Of Color, Boolean)) As Boolean
        ' Clipping lets callers pass boxes that run off the image; an empty intersection scans
        ' nothing and returns False.
        r.Intersect(New Rectangle(Point.Empty, img.Size))
        For y = r.Top To r.Bottom - 1
            For x = r.Left To r.Right - 1
                If test(img.GetPixel(x, y)) Then Return True
            Next
        Next
        Return False
    End Function

End Class
