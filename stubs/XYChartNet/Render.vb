' Stand-in for the commercial XYChartNet chart control: lays the chart out and draws plainly,
' with System.Drawing, what the program configured. The chart is drawn into one image that
' serves the screen, BackgroundImage, the clipboard, the saved file and the printout.
Imports System.Drawing.Text

Namespace XYChartNet

    Partial Public Class XYChartNETCtl

        Public Event DrawGridLines(gCanvas As Graphics)
        Public Event DrawProfile(Index As Integer, gPlotCanvas As Graphics)

        Private mLayoutValid, mImageValid As Boolean
        Private mImage As Bitmap
        Private ReadOnly mMeasure As Graphics = Graphics.FromImage(New Bitmap(1, 1))
        Friend mTitleRect, mLegendRect As Rectangle
        ' Client area left free by the docked toolbar and scroll bars.
        Private mFreeArea As Rectangle
        Friend mYScaleRects As New Dictionary(Of Integer, Rectangle)
        Friend mXScaleRects As New Dictionary(Of Integer, Rectangle)
        ' Legend rows: bounds, profile (or -1) and Y scale label (or -1).
        Friend mLegendRows As New List(Of Tuple(Of Rectangle, Integer, Integer))

        Private ReadOnly Property TickFont(sc As C_Scale) As Font
            Get
                Return If(sc.TicksFont, Font)
            End Get
        End Property

#Region "Ticks and labels"
        ' Tick values of a scale in data units.
        Friend Function Ticks(isX As Boolean, index As Integer) As List(Of Double)
            Dim sc = If(isX, XAxis(index), YAxis(index)).Scale
            Dim r = ViewRange(isX, index)
            Dim f = sc.ScaleFactor
            Dim lo = Math.Min(r(0), r(1)) * f, hi = Math.Max(r(0), r(1)) * f
            Dim list As New List(Of Double)
            If sc.ScaleType = ScaleTypes.Log Then
                For k = Math.Floor(Math.Log10(lo)) To Math.Ceiling(Math.Log10(hi))
                    Dim v = 10 ^ k
                    If v >= lo * 0.999999 AndAlso v <= hi * 1.000001 Then list.Add(v / f)
                Next
                Return list
            End If
            If BoolStates(sc) IsNot Nothing Then
                For Each v In {0.0, 1.0}
                    If v >= lo AndAlso v <= hi Then list.Add(v / f)
                Next
                Return list
            End If
            ' An X scale holds no more labels than fit side by side.
            Dim most = 40
            If isX AndAlso mStacks.Count > 0 AndAlso mStacks(0).Bounds.Width > 10 Then
                Dim lw = Math.Max(mMeasure.MeasureString(FormatValue(sc, lo), TickFont(sc)).Width, mMeasure.MeasureString(FormatValue(sc, hi), TickFont(sc)).Width) + 12
                most = CInt(Math.Max(2, Math.Min(40, Math.Floor(mStacks(0).Bounds.Width / lw))))
            End If
            Dim stepSize = sc.ScaleInterval
            If stepSize <= 0 Then stepSize = sc.TickLabelSpacing
            If stepSize <= 0 OrElse (hi - lo) / stepSize > most OrElse (hi - lo) / stepSize < 1 Then stepSize = NiceStep(hi - lo, sc.FormatStyle <> 0, most)
            Dim first = Math.Ceiling(lo / stepSize - 0.000001) * stepSize
            For i = 0 To 200
                Dim v = first + i * stepSize
                If v > hi + stepSize * 0.000001 Then Exit For
                list.Add(v / f)
            Next
            Return list
        End Function

        Private Shared Function NiceStep(span As Double, isDate As Boolean, most As Integer) As Double
            If span <= 0 Then Return 1
            If isDate Then
                For Each s In {1 / 86400000.0, 1 / 8640000.0, 1 / 864000.0, 1 / 86400.0, 5 / 86400.0, 15 / 86400.0, 1 / 1440.0, 5 / 1440.0, 15 / 1440.0, 1 / 24.0, 3 / 24.0, 6 / 24.0, 0.5, 1, 2, 7, 14, 30, 91, 182, 365}
                    If span / s <= Math.Min(8, most) Then Return s
                Next
                Return 365 * Math.Ceiling(span / 365 / Math.Min(8, most))
            End If
            Dim raw = span / Math.Min(6, most)
            Dim mag = 10 ^ Math.Floor(Math.Log10(raw))
            For Each m In {1, 2, 5, 10}
                If raw <= m * mag Then Return m * mag
            Next
            Return 10 * mag
        End Function

        ' A NumericFormat such as "On/Off" names the two states of a boolean scale, 1 and 0.
        Private Shared Function BoolStates(sc As C_Scale) As String()
            Dim fmt = sc.NumericFormat
            If String.IsNullOrEmpty(fmt) OrElse fmt.IndexOfAny("0#;".ToCharArray()) >= 0 Then Return Nothing
            Dim parts = fmt.Split("/"c)
            Return If(parts.Length = 2, parts, Nothing)
        End Function

        ' Tick label in displayed units.
        Friend Function FormatValue(sc As C_Scale, shown As Double) As String
            Try
                If sc.FormatStyle <> 0 Then
                    Dim fmt = sc.DateTimeFormat
                    If fmt = "" Then fmt = If(sc.FormatStyle = FormatStyles.Date, "d", If(sc.FormatStyle = FormatStyles.TimeOnly, "T", "g"))
                    Return DateTime.FromOADate(shown).ToString(fmt)
                End If
                Dim states = BoolStates(sc)
                If states IsNot Nothing Then Return If(shown >= 0.5, states(0), states(1))
                If sc.NumericFormat <> "" Then Return shown.ToString(sc.NumericFormat)
                Return Math.Round(shown, 9).ToString("G6")
            Catch ex As Exception
                Return shown.ToString("G6")
            End Try
        End Function
#End Region

#Region "Layout"
        Private mInLayout As Boolean

        Friend Sub EnsureLayout()
            If mLayoutValid OrElse mInLayout Then Return
            mInLayout = True
            Try
                SyncChildren()
                LayOut()
            Finally
                mInLayout = False
            End Try
            mLayoutValid = True
        End Sub

        ' Works out the title, legend, scale strips and stack rectangles from the settings.
        Private Sub LayOut()
            Dim area = ClientRectangle
            For Each c As Control In Controls
                If Not c.Visible Then Continue For
                Select Case c.Dock
                    Case DockStyle.Top : area = Rectangle.FromLTRB(area.Left, Math.Max(area.Top, c.Bottom), area.Right, area.Bottom)
                    Case DockStyle.Bottom : area = Rectangle.FromLTRB(area.Left, area.Top, area.Right, Math.Min(area.Bottom, c.Top))
                    Case DockStyle.Left : area = Rectangle.FromLTRB(Math.Max(area.Left, c.Right), area.Top, area.Right, area.Bottom)
                    Case DockStyle.Right : area = Rectangle.FromLTRB(area.Left, area.Top, Math.Min(area.Right, c.Left), area.Bottom)
                End Select
            Next
            mFreeArea = area
            area.Inflate(-4, -4)

            ' Title strip
            mTitleRect = Rectangle.Empty
            If mTitle.Label <> "" Then
                Dim th = CInt(mMeasure.MeasureString(mTitle.Label, mTitle.Font).Height) + 4
                Select Case mTitle.Position
                    Case PositionOptions.Top : mTitleRect = New Rectangle(area.X, area.Y, area.Width, th) : area = Rectangle.FromLTRB(area.Left, area.Top + th, area.Right, area.Bottom)
                    Case PositionOptions.Bottom : mTitleRect = New Rectangle(area.X, area.Bottom - th, area.Width, th) : area = Rectangle.FromLTRB(area.Left, area.Top, area.Right, area.Bottom - th)
                    Case PositionOptions.Left : mTitleRect = New Rectangle(area.X, area.Y, th, area.Height) : area = Rectangle.FromLTRB(area.Left + th, area.Top, area.Right, area.Bottom)
                    Case Else : mTitleRect = New Rectangle(area.Right - th, area.Y, th, area.Height) : area = Rectangle.FromLTRB(area.Left, area.Top, area.Right - th, area.Bottom)
                End Select
            End If

            ' Legend strip: one row a profile shown in the legend, then the Y scale labels, in as
            ' many columns as the rows need
            mLegendRows.Clear()
            mLegendRect = Rectangle.Empty
            If mLegend.Visible Then
                Dim texts As New List(Of Tuple(Of String, Integer, Integer))
                For i = 0 To mProfiles.Count - 1
                    If mProfiles(i).DisplayInLegend Then texts.Add(Tuple.Create(mProfiles(i).Label, i, -1))
                Next
                If mLegend.YScaleVisible Then
                    For i = 0 To mNumYScales - 1
                        texts.Add(Tuple.Create(YLegendText(i), -1, i))
                    Next
                End If
                Dim lh = Font.Height + 2
                Dim lw = 60
                For Each t In texts
                    lw = Math.Max(lw, CInt(mMeasure.MeasureString(t.Item1, Font).Width) + 90)
                Next
                Dim colW = Math.Min(lw, Math.Max(60, area.Width \ 3))
                Dim perCol = Math.Max(1, (area.Height - 6) \ lh)
                lw = colW * Math.Max(1, (texts.Count + perCol - 1) \ perCol)
                Dim lx = If(mLegend.Position = RLPositionOptions.Left, area.Left, area.Right - lw)
                mLegendRect = New Rectangle(lx, area.Top, lw, Math.Min(texts.Count, perCol) * lh + 6)
                For k = 0 To texts.Count - 1
                    mLegendRows.Add(Tuple.Create(New Rectangle(lx + 3 + (k \ perCol) * colW, area.Top + 3 + (k Mod perCol) * lh, colW - 6, lh), texts(k).Item2, texts(k).Item3))
                Next
                If mLegend.Position = RLPositionOptions.Left Then area = Rectangle.FromLTRB(area.Left + lw + 4, area.Top, area.Right, area.Bottom) Else area = Rectangle.FromLTRB(area.Left, area.Top, area.Right - lw - 4, area.Bottom)
            End If

            ' X scale strips (bottom or top) and Y scale strips (left or right of their stack)
            Dim xHeights As New Dictionary(Of Integer, Integer)
            Dim sumTop = 0, sumBottom = 0
            For i = 0 To mNumXScales - 1
                Dim sc = XAxis(i).Scale
                If Not sc.Visible Then Continue For
                Dim h = TickFont(sc).Height + 8
                If sc.Label <> "" Then h += If(sc.LabelFont, Font).Height + 2
                xHeights(i) = h
                If sc.Position = ScalePositionOptions.Top Then sumTop += h Else sumBottom += h
            Next
            Dim yWidths As New Dictionary(Of Integer, Integer)
            Dim hasYLabel = False
            For i = 0 To mNumYScales - 1
                Dim sc = YAxis(i).Scale
                If Not sc.Visible Then Continue For
                Dim w = 20
                For Each t In Ticks(False, i)
                    w = Math.Max(w, CInt(mMeasure.MeasureString(FormatValue(sc, t * sc.ScaleFactor), TickFont(sc)).Width) + 10)
                Next
                If sc.LabelVertical <> "" Then w += If(sc.LabelVerticalFont, Font).Height * LineCount(sc.LabelVertical) + 4
                If sc.Label <> "" Then hasYLabel = True
                yWidths(i) = w
            Next
            Dim leftW = 0, rightW = 0
            For s = 0 To StackCount - 1
                Dim l = 0, r = 0
                For Each i In YScalesOfStack(s)
                    If Not yWidths.ContainsKey(i) Then Continue For
                    If YAxis(i).Scale.Position = ScalePositionOptions.Right Then r += yWidths(i) Else l += yWidths(i)
                Next
                leftW = Math.Max(leftW, l) : rightW = Math.Max(rightW, r)
            Next
            Dim pad = If(hasYLabel, Font.Height + 4, Font.Height \ 2 + 2)
            Dim plot = Rectangle.FromLTRB(area.Left + leftW, area.Top + pad + sumTop, area.Right - Math.Max(rightW, 8), area.Bottom - sumBottom - Font.Height \ 2)
            If plot.Width < 10 Then plot.Width = 10
            If plot.Height < 10 Then plot.Height = 10

            ' Stacks share the plot's width and split its height by their percentages
            Dim n = StackCount
            While mStacks.Count < Math.Max(n, mNumYStacks)
                mStacks.Add(New C_YStack)
            End While
            Dim gap = If(n > 1, pad, 0)
            Dim avail = Math.Max(n, plot.Height - gap * (n - 1))
            Dim total As Single = 0
            For s = 0 To n - 1
                total += Math.Max(0, mStacks(s).HeightPercentage)
            Next
            Dim y As Double = plot.Top
            For s = 0 To mStacks.Count - 1
                If s < n Then
                    Dim share = If(total > 0, Math.Max(0, mStacks(s).HeightPercentage) / total, 1 / n)
                    Dim h = Math.Max(1, CInt(avail * share))
                    mStacks(s).Bounds = New Rectangle(plot.Left, CInt(y), plot.Width, h)
                    y += h + gap
                Else
                    mStacks(s).Bounds = mStacks(0).Bounds
                End If
            Next

            mYScaleRects.Clear()
            For s = 0 To n - 1
                Dim b = mStacks(s).Bounds
                Dim lx = b.Left, rx = b.Right
                For Each i In YScalesOfStack(s)
                    If Not yWidths.ContainsKey(i) Then Continue For
                    If YAxis(i).Scale.Position = ScalePositionOptions.Right Then
                        mYScaleRects(i) = New Rectangle(rx, b.Top, yWidths(i), b.Height) : rx += yWidths(i)
                    Else
                        lx -= yWidths(i) : mYScaleRects(i) = New Rectangle(lx, b.Top, yWidths(i), b.Height)
                    End If
                Next
            Next
            mXScaleRects.Clear()
            Dim by = mStacks(n - 1).Bounds.Bottom, ty = plot.Top
            For Each kv In xHeights
                If XAxis(kv.Key).Scale.Position = ScalePositionOptions.Top Then
                    ty -= kv.Value : mXScaleRects(kv.Key) = New Rectangle(plot.Left, ty, plot.Width, kv.Value)
                Else
                    mXScaleRects(kv.Key) = New Rectangle(plot.Left, by, plot.Width, kv.Value) : by += kv.Value
                End If
            Next
        End Sub
#End Region

#Region "Drawing"
        Friend Function ChartImage() As Bitmap
            If mInLayout AndAlso mImage IsNot Nothing Then Return mImage
            If Not mImageValid OrElse mImage Is Nothing OrElse mImage.Size <> ClientSize Then Render()
            Return mImage
        End Function

        Private Sub Render()
            EnsureLayout()
            Dim bmp As New Bitmap(Math.Max(1, ClientSize.Width), Math.Max(1, ClientSize.Height))
            Using g = Graphics.FromImage(bmp)
                g.SmoothingMode = SmoothingMode.AntiAlias
                g.TextRenderingHint = TextRenderingHint.AntiAlias
                g.Clear(BackColor)
                If Not mGradient.StartColor.IsEmpty AndAlso Not mGradient.EndColor.IsEmpty Then
                    FillGradient(g, New Rectangle(Point.Empty, bmp.Size), mGradient.StartColor, mGradient.EndColor, mGradient.Orientation, mGradient.GradientOption = GradientOptions.grVerticalCenterStart OrElse mGradient.GradientOption = GradientOptions.DoubleGradient)
                End If
                If mBorder.LineOption <> LineOptions.Off Then g.DrawRectangle(MakePen(mBorder.LineColor, mBorder.LineWidth, mBorder.LineStyle), 0, 0, bmp.Width - 1, bmp.Height - 1)
                DrawTitle(g)
                For s = 0 To StackCount - 1
                    Dim b = mStacks(s).Bounds
                    If Not mPlot.Transparent AndAlso mPlot.BackColor.A > 0 Then
                        Using br As New SolidBrush(mPlot.BackColor)
                            g.FillRectangle(br, b)
                        End Using
                    End If
                    DrawGrid(g, s)
                Next
                RaiseEvent DrawGridLines(g)
                For s = 0 To StackCount - 1
                    If mPlot.Border.LineOption <> LineOptions.Off Then g.DrawRectangle(MakePen(mPlot.Border.LineColor, mPlot.Border.LineWidth, mPlot.Border.LineStyle), mStacks(s).Bounds)
                Next
                For Each kv In mYScaleRects
                    DrawScale(g, False, kv.Key, kv.Value)
                Next
                For Each kv In mXScaleRects
                    DrawScale(g, True, kv.Key, kv.Value)
                Next
                For i = 0 To mProfiles.Count - 1
                    RaiseEvent DrawProfile(i, g)
                    g.SetClip(mStacks(StackOfYScale(mProfiles(i).YScale)).Bounds)
                    DrawOneProfile(g, mProfiles(i))
                    g.ResetClip()
                Next
                DrawAnnotations(g)
                DrawLegend(g)
                Using f As New Font("Arial", 7.0F)
                    g.DrawString("Unlicensed stand-in chart", f, Brushes.Gray, mFreeArea.Left + 2, mFreeArea.Bottom - f.Height - 1)
                End Using
            End Using
            mImage = bmp
            mImageValid = True
            MyBase.BackgroundImage = bmp
            SyncScrollBars()
        End Sub

        Private Shared Sub FillGradient(g As Graphics, r As Rectangle, c1 As Color, c2 As Color, o As OrientationOptions, symmetric As Boolean)
            If r.Width < 1 OrElse r.Height < 1 Then Return
            If o = OrientationOptions.toBOTH Then
                ' Rectangles shrinking to the centre, from c2 outside to c1 inside (libgdiplus
                ' draws every path gradient round).
                Const n = 48
                For k = 0 To n - 1
                    Dim t = k / (n - 1)
                    Dim dx = r.Width / 2.0F * k / n, dy = r.Height / 2.0F * k / n
                    Using br As New SolidBrush(Color.FromArgb(CInt(c2.A + (CInt(c1.A) - c2.A) * t), CInt(c2.R + (CInt(c1.R) - c2.R) * t), CInt(c2.G + (CInt(c1.G) - c2.G) * t), CInt(c2.B + (CInt(c1.B) - c2.B) * t)))
                        g.FillRectangle(br, r.X + dx, r.Y + dy, r.Width - 2 * dx, r.Height - 2 * dy)
                    End Using
                Next
                Return
            End If
            If o = OrientationOptions.Radial Then
                Using path As New GraphicsPath
                    path.AddEllipse(r.X - r.Width \ 4, r.Y - r.Height \ 4, r.Width * 3 \ 2, r.Height * 3 \ 2)
                    Using br As New PathGradientBrush(path)
                        br.CenterColor = c1
                        br.SurroundColors = {c2}
                        g.FillRectangle(New SolidBrush(c2), r)
                        g.FillPath(br, path)
                    End Using
                End Using
                Return
            End If
            Dim angle = 0.0F
            Select Case o
                Case OrientationOptions.Vertical : angle = 90
                Case OrientationOptions.DIAGONAL : angle = 45
                Case OrientationOptions.TopLeft : angle = 135
            End Select
            Using br As New LinearGradientBrush(r, c1, c2, angle)
                If symmetric Then br.SetBlendTriangularShape(0.5F)
                g.FillRectangle(br, r)
            End Using
        End Sub

        Friend Shared Function MakePen(c As Color, w As WidthOptions, style As StyleOptions) As Pen
            Dim p As New Pen(c, Math.Max(1, CInt(w)))
            Select Case style
                Case StyleOptions.Dash : p.DashStyle = DashStyle.Dash
                Case StyleOptions.Dot, StyleOptions.CustomLine : p.DashStyle = DashStyle.Dot
                Case StyleOptions.DashDot : p.DashStyle = DashStyle.DashDot
                Case StyleOptions.DashDotDot : p.DashStyle = DashStyle.DashDotDot
            End Select
            Return p
        End Function

        Private Sub DrawTitle(g As Graphics)
            If mTitleRect.IsEmpty Then Return
            Using br As New SolidBrush(mTitle.Color), sf As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
                If mTitle.Position = PositionOptions.Left OrElse mTitle.Position = PositionOptions.Right Then
                    DrawUpText(g, mTitle.Label, mTitle.Font, br, mTitleRect)
                Else
                    g.DrawString(mTitle.Label, mTitle.Font, br, mTitleRect, sf)
                End If
            End Using
        End Sub

        ' Text reading upwards, centred in r. Turned by a transform: libgdiplus does not draw
        ' StringFormatFlags.DirectionVertical text.
        Private Shared Sub DrawUpText(g As Graphics, txt As String, f As Font, br As Brush, r As RectangleF)
            Dim st = g.Save()
            g.TranslateTransform(r.Left + r.Width / 2, r.Top + r.Height / 2)
            g.RotateTransform(-90)
            Using sf As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
                g.DrawString(txt, f, br, 0, 0, sf)
            End Using
            g.Restore(st)
        End Sub

        ' Lines of a vertical scale label (a trailing line break adds none).
        Private Shared Function LineCount(txt As String) As Integer
            Return txt.TrimEnd().Split(ChrW(10)).Length
        End Function

        Private Sub DrawGrid(g As Graphics, s As Integer)
            Dim b = mStacks(s).Bounds
            Dim gx = XAxis(0).Grid
            If gx.LineOption <> LineOptions.Off Then
                Using p = MakePen(gx.LineColor, WidthOptions.Thin, gx.LineStyle)
                    For Each t In Ticks(True, 0)
                        Dim x = PixelX(0, t)
                        g.DrawLine(p, x, b.Top, x, b.Bottom)
                    Next
                End Using
            End If
            For Each i In YScalesOfStack(s)
                Dim gy = YAxis(i).Grid
                If gy.LineOption = LineOptions.Off Then Continue For
                Using p = MakePen(gy.LineColor, WidthOptions.Thin, gy.LineStyle)
                    For Each t In Ticks(False, i)
                        Dim y = PixelY(i, t)
                        g.DrawLine(p, b.Left, y, b.Right, y)
                    Next
                End Using
            Next
        End Sub

        Private Sub DrawScale(g As Graphics, isX As Boolean, i As Integer, r As Rectangle)
            Dim sc = If(isX, XAxis(i), YAxis(i)).Scale
            Dim tf = TickFont(sc)
            Using pen As New Pen(sc.TicksColor), br As New SolidBrush(sc.TicksColor), lb As New SolidBrush(sc.LabelColor)
                If isX Then
                    Dim top = sc.Position = ScalePositionOptions.Top
                    Dim ay = If(top, r.Bottom, r.Top)
                    g.DrawLine(pen, r.Left, ay, r.Right, ay)
                    For Each t In Ticks(True, i)
                        Dim x = PixelX(i, t)
                        Dim txt = FormatValue(sc, t * sc.ScaleFactor)
                        Dim sz = g.MeasureString(txt, tf)
                        g.DrawLine(pen, x, ay, x, ay + If(top, -4, 4))
                        g.DrawString(txt, tf, br, x - sz.Width / 2, If(top, ay - 5 - sz.Height, ay + 5))
                    Next
                    If sc.Label <> "" Then
                        Dim lf = If(sc.LabelFont, Font)
                        Dim sz = g.MeasureString(sc.Label, lf)
                        g.DrawString(sc.Label, lf, lb, r.Left + (r.Width - sz.Width) / 2, If(top, r.Top, r.Bottom - sz.Height))
                    End If
                Else
                    Dim right = sc.Position = ScalePositionOptions.Right
                    Dim ax = If(right, r.Left, r.Right)
                    g.DrawLine(pen, ax, r.Top, ax, r.Bottom)
                    For Each t In Ticks(False, i)
                        Dim y = PixelY(i, t)
                        Dim txt = FormatValue(sc, t * sc.ScaleFactor)
                        Dim sz = g.MeasureString(txt, tf)
                        g.DrawLine(pen, ax, y, ax + If(right, 4, -4), y)
                        g.DrawString(txt, tf, br, If(right, ax + 5, ax - 5 - sz.Width), y - sz.Height / 2)
                    Next
                    If sc.Label <> "" Then
                        Dim lf = If(sc.LabelFont, Font)
                        Dim sz = g.MeasureString(sc.Label, lf)
                        g.DrawString(sc.Label, lf, lb, If(right, r.Left, Math.Max(0, r.Right - sz.Width)), r.Top - sz.Height - 1)
                    End If
                    If sc.LabelVertical <> "" Then
                        Dim vf = If(sc.LabelVerticalFont, Font)
                        Dim vw = vf.Height * LineCount(sc.LabelVertical) + 2
                        Using vb As New SolidBrush(sc.LabelVerticalColor)
                            DrawUpText(g, sc.LabelVertical.TrimEnd(), vf, vb, New RectangleF(If(right, r.Right - vw, r.Left), r.Top, vw, r.Height))
                        End Using
                    End If
                End If
            End Using
        End Sub

        ' Points of a profile in pixels, split where a null value leaves a gap. A point is left out
        ' when it and the two points on each side of it all lie on one side beside the plot: the
        ' lines between them are not seen, and a zoomed-in view of a long profile draws quickly.
        Private Function Segments(p As C_Profile) As List(Of List(Of PointF))
            Dim segs As New List(Of List(Of PointF))
            Dim cur As List(Of PointF) = Nothing
            Dim stepSize = Math.Max(1, p.SampleStep)
            Dim pts As New List(Of PointF?)
            For r = 0 To p.Used - 1 Step stepSize
                pts.Add(If(IsNull(p.X(r)) OrElse IsNull(p.Y(r)), New PointF?, New PointF(PixelX(p.XScale, p.X(r)), PixelY(p.YScale, p.Y(r)))))
            Next
            Dim b = mStacks(0).Bounds
            Dim side = Function(k As Integer) If(k < 0 OrElse k >= pts.Count OrElse Not pts(k).HasValue, 2, If(pts(k).Value.X < b.Left, -1, If(pts(k).Value.X > b.Right, 1, 0)))
            For k = 0 To pts.Count - 1
                If Not pts(k).HasValue Then
                    cur = Nothing
                    Continue For
                End If
                Dim sd = side(k)
                If sd <> 0 AndAlso side(k - 2) = sd AndAlso side(k - 1) = sd AndAlso side(k + 1) = sd AndAlso side(k + 2) = sd Then Continue For
                If cur Is Nothing Then cur = New List(Of PointF) : segs.Add(cur)
                cur.Add(pts(k).Value)
            Next
            Return segs
        End Function

        ' A long line keeps, of its points in each pixel column, the first, lowest, highest and
        ' last, put on the column's centre: drawn through them, it looks the same and draws in a
        ' fraction of the time.
        Private Function Thin(seg As List(Of PointF)) As List(Of PointF)
            If seg.Count <= 2 * mStacks(0).Bounds.Width Then Return seg
            Dim kept As New List(Of PointF)
            Dim k = 0
            While k < seg.Count
                Dim e = k, lo = k, hi = k, col = CSng(Math.Round(seg(k).X))
                While e + 1 < seg.Count AndAlso Math.Round(seg(e + 1).X) = col
                    e += 1
                    If seg(e).Y < seg(lo).Y Then lo = e
                    If seg(e).Y > seg(hi).Y Then hi = e
                End While
                For Each i In New SortedSet(Of Integer) From {k, lo, hi, e}
                    kept.Add(New PointF(col, seg(i).Y))
                Next
                k = e + 1
            End While
            Return kept
        End Function

        Private Sub DrawOneProfile(g As Graphics, p As C_Profile)
            If Not p.Visible OrElse p.Used = 0 Then Return
            Select Case p.ChartFeatureType
                Case ChartFeatureOptions.Recession
                    Dim b = mStacks(StackOfYScale(p.YScale)).Bounds
                    Using br As New SolidBrush(If(p.FillColor.A = 255, Color.FromArgb(90, p.FillColor), p.FillColor))
                        For r = 0 To p.Used - 2 Step 2
                            Dim x1 = PixelX(p.XScale, p.X(r)), x2 = PixelX(p.XScale, p.X(r + 1))
                            g.FillRectangle(br, Math.Min(x1, x2), b.Top, Math.Abs(x2 - x1), b.Height)
                        Next
                    End Using
                    Return
                Case ChartFeatureOptions.Candles
                    DrawCandles(g, p)
                    Return
                Case ChartFeatureOptions.Bar
                    DrawBars(g, p)
            End Select
            Dim segs = Segments(p)
            If p.LineOption <> LineOptions.Off Then
                Using pen = MakePen(p.LineColor, p.LineWidth, p.LineStyle)
                    For Each seg In segs.ConvertAll(AddressOf Thin)
                        Dim pts = seg
                        If p.StairMode Then
                            pts = New List(Of PointF)
                            For k = 0 To seg.Count - 1
                                If k > 0 Then pts.Add(New PointF(seg(k).X, seg(k - 1).Y))
                                pts.Add(seg(k))
                            Next
                        End If
                        If p.FillEnabled AndAlso pts.Count > 1 Then
                            Dim yRef = PixelY(p.YScale, p.FillReference)
                            Dim poly As New List(Of PointF)(pts)
                            poly.Add(New PointF(pts(pts.Count - 1).X, yRef))
                            poly.Add(New PointF(pts(0).X, yRef))
                            Using br As New SolidBrush(p.FillColor)
                                g.FillPolygon(br, poly.ToArray())
                            End Using
                        End If
                        If pts.Count = 1 Then
                            g.FillRectangle(New SolidBrush(p.LineColor), pts(0).X - 1, pts(0).Y - 1, 2, 2)
                        ElseIf p.SplineTension > 0 AndAlso Not p.StairMode AndAlso pts.Count > 2 Then
                            g.DrawCurve(pen, pts.ToArray(), p.SplineTension)
                        Else
                            g.DrawLines(pen, pts.ToArray())
                        End If
                    Next
                End Using
            End If
            If p.MarkerOption <> LineOptions.Off Then
                For Each seg In segs
                    For Each pt In seg
                        DrawMarker(g, p, pt)
                    Next
                Next
            End If
        End Sub

        Private Shared Sub DrawMarker(g As Graphics, p As C_Profile, pt As PointF)
            Dim s = Math.Max(2, p.MarkerSize)
            Dim r As New RectangleF(pt.X - s / 2.0F, pt.Y - s / 2.0F, s, s)
            Using fill As New SolidBrush(p.MarkerFillColor), pen As New Pen(p.MarkerBorderColor), mark As New Pen(p.MarkerFillColor)
                Select Case p.MarkerStyle
                    Case MarkerStyleOptions.Square
                        g.FillRectangle(fill, r) : g.DrawRectangle(pen, r.X, r.Y, r.Width, r.Height)
                    Case MarkerStyleOptions.Diamond
                        Dim d = {New PointF(pt.X, r.Top), New PointF(r.Right, pt.Y), New PointF(pt.X, r.Bottom), New PointF(r.Left, pt.Y)}
                        g.FillPolygon(fill, d) : g.DrawPolygon(pen, d)
                    Case MarkerStyleOptions.X_Symbol
                        g.DrawLine(mark, r.Left, r.Top, r.Right, r.Bottom) : g.DrawLine(mark, r.Left, r.Bottom, r.Right, r.Top)
                    Case MarkerStyleOptions.Dot
                        g.FillEllipse(fill, pt.X - 1.5F, pt.Y - 1.5F, 3, 3)
                    Case MarkerStyleOptions.Dash
                        g.DrawLine(mark, r.Left, pt.Y, r.Right, pt.Y)
                    Case MarkerStyleOptions.NoteHead
                        g.FillEllipse(fill, r.X, r.Y + s / 4.0F, s, s / 2.0F)
                    Case Else
                        g.FillEllipse(fill, r) : g.DrawEllipse(pen, r)
                End Select
            End Using
        End Sub

        Private Sub DrawBars(g As Graphics, p As C_Profile)
            Using pen = MakePen(p.BarBorderColor, p.BarBorderWidth, StyleOptions.Solid)
                For r = 0 To p.Used - 1 Step Math.Max(1, p.SampleStep)
                    If IsNull(p.X(r)) OrElse IsNull(p.Y(r)) Then Continue For
                    Dim rc As RectangleF
                    If p.BarHorizontal Then
                        Dim x1 = PixelX(p.XScale, p.BarReference), x2 = PixelX(p.XScale, p.X(r))
                        Dim y1 = PixelY(p.YScale, p.Y(r) - p.BarWidth / 2), y2 = PixelY(p.YScale, p.Y(r) + p.BarWidth / 2)
                        rc = RectangleF.FromLTRB(Math.Min(x1, x2), Math.Min(y1, y2), Math.Max(x1, x2), Math.Max(y1, y2))
                    Else
                        Dim x1 = PixelX(p.XScale, p.X(r) - p.BarWidth / 2), x2 = PixelX(p.XScale, p.X(r) + p.BarWidth / 2)
                        Dim y1 = PixelY(p.YScale, p.BarReference), y2 = PixelY(p.YScale, p.Y(r))
                        rc = RectangleF.FromLTRB(Math.Min(x1, x2), Math.Min(y1, y2), Math.Max(x1, x2), Math.Max(y1, y2))
                    End If
                    If rc.Width < 1 OrElse rc.Height < 1 Then rc.Inflate(0.5F, 0.5F)
                    If Not p.BarFillGradientStartColor.IsEmpty AndAlso Not p.BarFillGradientEndColor.IsEmpty Then
                        FillGradient(g, Rectangle.Round(rc), p.BarFillGradientStartColor, p.BarFillGradientEndColor, p.BarFillGradientOrientation, False)
                    Else
                        Using br As New SolidBrush(p.BarFillColor)
                            g.FillRectangle(br, rc)
                        End Using
                    End If
                    g.DrawRectangle(pen, rc.X, rc.Y, rc.Width, rc.Height)
                Next
            End Using
        End Sub

        Private Sub DrawCandles(g As Graphics, p As C_Profile)
            Using pen As New Pen(p.LineColor, Math.Max(1, p.CandleShadowWidth))
                For r = 0 To p.Used - 1
                    Dim x = PixelX(p.XScale, p.X(r))
                    Dim o = PixelY(p.YScale, p.Data(r, 1)), h = PixelY(p.YScale, p.Data(r, 2))
                    Dim l = PixelY(p.YScale, p.Data(r, 3)), c = PixelY(p.YScale, p.Data(r, 4))
                    g.DrawLine(pen, x, h, x, l)
                    Dim body = RectangleF.FromLTRB(x - p.CandleBodyWidth / 2.0F, Math.Min(o, c), x + p.CandleBodyWidth / 2.0F, Math.Max(Math.Max(o, c), Math.Min(o, c) + 1))
                    g.FillRectangle(If(p.Data(r, 4) >= p.Data(r, 1), Brushes.White, New SolidBrush(p.LineColor)), body)
                    g.DrawRectangle(Pens.Black, body.X, body.Y, body.Width, body.Height)
                Next
            End Using
            DrawSignals(g, p, p.BuySignal, p.BuySignalData, p.BuySignalSize, p.BuySignalDisplayOffset, p.BuySignalFillColor, p.BuySignalBorderColor, True)
            DrawSignals(g, p, p.SellSignal, p.SellSignalData, p.SellSignalSize, p.SellSignalDisplayOffset, p.SellSignalFillColor, p.SellSignalBorderColor, False)
            If p.NoteData IsNot Nothing AndAlso p.NoteDataDatetime IsNot Nothing Then
                Using br As New SolidBrush(p.NoteColor)
                    For k = 0 To Math.Min(p.NoteData.Length, p.NoteDataDatetime.Length) - 1
                        Dim r = RowAt(p, p.NoteDataDatetime(k))
                        If r < 0 OrElse p.NoteData(k) Is Nothing Then Continue For
                        Dim st = g.Save()
                        g.TranslateTransform(PixelX(p.XScale, p.X(r)), PixelY(p.YScale, p.Data(r, 2)) - 6)
                        g.RotateTransform(p.NoteRotation)
                        g.DrawString(p.NoteData(k), If(p.NoteFont, Font), br, 0, 0)
                        g.Restore(st)
                    Next
                End Using
            End If
        End Sub

        ' Buy signals point up from below the low, sell signals down from above the high.
        Private Sub DrawSignals(g As Graphics, p As C_Profile, opt As SignalOptions, xs As Double(), size As Integer, offset As Integer, fill As Color, border As Color, buy As Boolean)
            If opt <> SignalOptions.Enabled OrElse xs Is Nothing Then Return
            For Each xv In xs
                Dim r = RowAt(p, xv)
                If r < 0 Then Continue For
                Dim x = PixelX(p.XScale, p.X(r))
                Dim y = If(buy, PixelY(p.YScale, p.Data(r, 3)) + offset, PixelY(p.YScale, p.Data(r, 2)) - offset)
                Dim tip = y, bas = If(buy, y + size, y - size)
                Dim tri = {New PointF(x, tip), New PointF(x - size / 2.0F, bas), New PointF(x + size / 2.0F, bas)}
                g.FillPolygon(New SolidBrush(fill), tri)
                g.DrawPolygon(New Pen(border), tri)
            Next
        End Sub

        Private Shared Function RowAt(p As C_Profile, x As Double) As Integer
            For r = 0 To p.Used - 1
                If Math.Abs(p.X(r) - x) < 0.000001 Then Return r
            Next
            Return -1
        End Function

        Private Sub DrawAnnotations(g As Graphics)
            For Each a In mAnnotations.Items
                If Not a.Visible Then Continue For
                g.SetClip(mStacks(StackOfYScale(a.YScale)).Bounds)
                If TypeOf a Is C_anEllipse Then
                    Dim e = DirectCast(a, C_anEllipse)
                    Dim x1 = PixelX(a.XScale, a.XVal - e.Width / 2), x2 = PixelX(a.XScale, a.XVal + e.Width / 2)
                    Dim y1 = PixelY(a.YScale, a.YVal + e.Height / 2), y2 = PixelY(a.YScale, a.YVal - e.Height / 2)
                    Dim rc = RectangleF.FromLTRB(Math.Min(x1, x2), Math.Min(y1, y2), Math.Max(x1, x2), Math.Max(y1, y2))
                    If e.Fill.Visible Then g.FillEllipse(New SolidBrush(e.Fill.SolidColor), rc)
                    g.DrawEllipse(MakePen(e.LineColor, e.LineWidth, e.LineStyle), rc)
                Else
                    Dim t = DirectCast(a, C_anText)
                    g.DrawString(t.Text, If(t.TextFont, Font), New SolidBrush(t.TextColor), PixelX(a.XScale, a.XVal), PixelY(a.YScale, a.YVal))
                End If
                g.ResetClip()
            Next
        End Sub

        ' A Y scale's legend row, on one line: its label's line breaks become spaces.
        Private Function YLegendText(i As Integer) As String
            Return "Y" & i & ": " & YAxis(i).Scale.Label.Replace(vbNewLine, " ")
        End Function

        Private Sub DrawLegend(g As Graphics)
            If mLegendRect.IsEmpty Then Return
            If mLegend.BorderVisible Then g.DrawRectangle(Pens.Black, mLegendRect)
            For Each lr In mLegendRows
                Dim rc = lr.Item1
                If lr.Item2 >= 0 Then
                    Dim p = mProfiles(lr.Item2)
                    Dim c = If(p.ChartFeatureType = ChartFeatureOptions.Bar, If(p.BarFillGradientStartColor.IsEmpty, p.BarFillColor, p.BarFillGradientStartColor), If(p.LineOption = LineOptions.Off, p.MarkerFillColor, p.LineColor))
                    If p.ChartFeatureType = ChartFeatureOptions.Recession Then c = p.FillColor
                    g.DrawLine(New Pen(c, Math.Max(1, CInt(p.LineWidth))), rc.Left, rc.Top + rc.Height \ 2, rc.Left + 14, rc.Top + rc.Height \ 2)
                    g.DrawString(p.Label, Font, New SolidBrush(c), rc.Left + 18, rc.Top)
                Else
                    g.DrawString(YLegendText(lr.Item3), Font, Brushes.Black, rc.Left, rc.Top)
                End If
            Next
        End Sub
#End Region

    End Class

End Namespace
