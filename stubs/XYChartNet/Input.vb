' Stand-in for the commercial XYChartNet chart control: its toolbar, scroll bars, mouse events,
' crosshair, zoom and pan modes, and saving, exporting and printing the chart image.
Imports System.Drawing.Printing
Imports System.IO

Namespace XYChartNet

    Partial Public Class XYChartNETCtl

        ''' <summary>
        ''' Turns mouse input, toolbar clicks and scroll-bar moves into changes of the chart's mode,
        ''' crosshair position and per-scale zoom ranges, then raises the matching events and
        ''' repaints, with the crosshair and zoom rectangle drawn over the chart image. Zooming
        ''' pushes each scale's previous range onto its ZoomHistory so that a right click in zoom
        ''' mode pops it back, while panning goes through the same pixel-to-value path without
        ''' recording history. The toolbar is rebuilt only when a signature string of its settings
        ''' changes, and mSyncing stops the scroll handlers from reacting while the thumbs are set
        ''' from code.
        ''' </summary>
        Public Event PlotMouseDown(Button As MouseButtons, Index As Integer, xPos As Integer, yPos As Integer)
        Public Event PlotMouseMove(Button As MouseButtons, Index As Integer, xPos As Integer, yPos As Integer)
        Public Event PlotMouseUp(Button As MouseButtons, Index As Integer, xPos As Integer, yPos As Integer)
        Public Event PlotDoubleClick(Index As Integer, xPos As Integer, yPos As Integer)
        Public Event XScaleMouseDown(Button As MouseButtons, Index As Integer, xPos As Integer, yPos As Integer)
        Public Event YScaleMouseDown(Button As MouseButtons, Index As Integer, xPos As Integer, yPos As Integer)
        Public Event LegendClick(Button As MouseButtons, Profile As Integer, YScaleLabel As Integer, xPos As Integer, yPos As Integer)
        Public Event LegendMouseMove(Button As MouseButtons, Profile As Integer, YScaleLabel As Integer, xPos As Integer, yPos As Integer)
        Public Event CrossHairsSelected()
        Public Event CrossHairsNotSelected()
        Public Event CrossHairsMove()
        Public Event ZoomInSelected()
        Public Event ZoomInComplete()
        Public Event ZoomOutSelected()
        Public Event ZoomOutComplete()
        Public Event ZoomOutAllSelected()
        Public Event ZoomOutAllComplete()
        Public Event XScroll()
        Public Event YScroll(Index As Integer)
        Public Event SaveImageButtonSelected()
        Public Event ExportDataButtonSelected()
        Public Event CustomToolbarItemSelected(ItemIndex As Integer)

        Friend ReadOnly ToolStrip As New ToolStrip
        Private WithEvents mHBar As New HScrollBar With {.Maximum = 1000, .LargeChange = 1000}
        Private WithEvents mVBar As New VScrollBar With {.Maximum = 1000, .LargeChange = 1000}
        Private mToolSignature As String
        Private mSyncing As Boolean
        ' Crosshair position in pixels, and the exact values when it was put on a data point.
        Private mCross As Point
        Private mCrossExact As Double()
        Private mDragStart As Point?
        Private mDragNow As Point
        Private mDragStack As Integer
        ' Stack of the last PlotMouseDown, until the button is released.
        Private mPlotDownStack As Integer?

#Region "Redraw"
        Public Overrides Sub Refresh()
            Changed()
            MyBase.Refresh()
        End Sub

        Public Sub Redraw()
            Refresh()
        End Sub

        Protected Overrides Sub OnResize(e As EventArgs)
            Changed()
            MyBase.OnResize(e)
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaintBackground(e As PaintEventArgs)
            e.Graphics.DrawImageUnscaled(ChartImage(), 0, 0)
        End Sub

        ' Crosshair, its values and the zoom window go over the chart image; Paint follows.
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim g = e.Graphics
            If Mode = ChartMode.Crosshairs Then
                Dim s = mStacks(StackOfCross())
                Dim b = Rectangle.Union(mStacks(0).Bounds, mStacks(StackCount - 1).Bounds)
                Using pen As New Pen(mCrosshairs.Color, Math.Max(1, CInt(mCrosshairs.Width))), back As New SolidBrush(mCrosshairs.CoordsBackcolor)
                    If mCrosshairs.VerticalVisible Then
                        g.DrawLine(pen, mCross.X, b.Top, mCross.X, b.Bottom)
                        DrawCoord(g, back, FormatValue(XAxis(0).Scale, XCoordinate(0, False)), mCross.X, b.Bottom + 2)
                    End If
                    If mCrosshairs.HorizontalVisible Then
                        g.DrawLine(pen, b.Left, mCross.Y, b.Right, mCross.Y)
                        Dim ys = YScalesOfStack(StackOfCross())
                        If ys.Count > 0 Then DrawCoord(g, back, FormatValue(YAxis(ys(0)).Scale, YCoordinate(ys(0), False)), b.Left + 2, mCross.Y - Font.Height - 2)
                    End If
                End Using
                If mCrosshairs.YCoordInLegend Then
                    For Each lr In mLegendRows
                        If lr.Item2 < 0 Then Continue For
                        Dim p = mProfiles(lr.Item2)
                        If p.Width = 5 AndAlso Not mCrosshairs.CloseCoordInLegend Then Continue For
                        Dim v = ProfileYCoordinate(lr.Item2, XCoordinate(p.XScale, False))
                        Dim txt = If(p.Width = 5, "Close: ", "") & FormatValue(YAxis(p.YScale).Scale, v)
                        g.DrawString(txt, Font, Brushes.Black, lr.Item1.Right - g.MeasureString(txt, Font).Width, lr.Item1.Top)
                    Next
                End If
            End If
            If mDragStart.HasValue AndAlso Mode = ChartMode.Zoom Then
                Using pen As New Pen(If(ZoomWindowColor.IsEmpty, Color.Gray, ZoomWindowColor), 2)
                    g.DrawRectangle(pen, Rectangle.FromLTRB(Math.Min(mDragStart.Value.X, mDragNow.X), Math.Min(mDragStart.Value.Y, mDragNow.Y), Math.Max(mDragStart.Value.X, mDragNow.X), Math.Max(mDragStart.Value.Y, mDragNow.Y)))
                End Using
            End If
            MyBase.OnPaint(e)
        End Sub

        Private Sub DrawCoord(g As Graphics, back As Brush, txt As String, x As Single, y As Single)
            Dim sz = g.MeasureString(txt, Font)
            g.FillRectangle(back, x, y, sz.Width, sz.Height)
            g.DrawString(txt, Font, Brushes.Black, x, y)
        End Sub
#End Region

#Region "Toolbar and scroll bars"
        ' Shows the toolbar and scroll bars as set; rebuilds the buttons when their settings change.
        Private Sub SyncChildren()
            mSyncing = True
            ToolStrip.BackColor = mToolbar.BackColor
            Dim dockTo = {DockStyle.Top, DockStyle.Left, DockStyle.Right, DockStyle.Bottom}(CInt(mToolbar.Dock) And 3)
            If ToolStrip.Dock <> dockTo Then ToolStrip.Dock = dockTo
            Dim b = mToolbar.Buttons
            Dim sig = String.Join("|", b.ZoomVisible, b.PanVisible, b.CrosshairsToolTipText, b.ZoomInOutToolTipText, b.ZoomOutAllToolTipText, b.PanToolTipText, b.SaveImageToolTipText, b.ExportDataToolTipText, b.PageSetupToolTipText, b.PrintPreviewToolTipText, b.PrintToolTipText, mCustomToolbar.Items.Count, mCustomToolbar.GetHashCode())
            If sig <> mToolSignature Then
                mToolSignature = sig
                ToolStrip.Items.Clear()
                AddButton("Cross", b.CrosshairsToolTipText, AddressOf ToggleCrosshairs).Tag = ChartMode.Crosshairs
                If b.ZoomVisible Then
                    AddButton("Zoom", b.ZoomInOutToolTipText, Sub() SetMode(If(Mode = ChartMode.Zoom, ChartMode.None, ChartMode.Zoom))).Tag = ChartMode.Zoom
                    AddButton("All", b.ZoomOutAllToolTipText, AddressOf SetZoomOutAll)
                End If
                If b.PanVisible Then AddButton("Pan", b.PanToolTipText, Sub() SetMode(If(Mode = ChartMode.Pan, ChartMode.None, ChartMode.Pan))).Tag = ChartMode.Pan
                AddButton("Save", b.SaveImageToolTipText, AddressOf SaveImageFromToolbar)
                AddButton("Export", b.ExportDataToolTipText, AddressOf ExportFromToolbar)
                AddButton("Setup", b.PageSetupToolTipText, AddressOf PageSetup)
                AddButton("View", b.PrintPreviewToolTipText, AddressOf PrintPreview)
                AddButton("Print", b.PrintToolTipText, AddressOf PrintChart)
                For k = 0 To mCustomToolbar.Items.Count - 1
                    Dim item = mCustomToolbar.Items(k), index = k
                    If item.Type = ToolbarItemTypes.tbSeparator Then
                        ToolStrip.Items.Add(New ToolStripSeparator)
                        Continue For
                    End If
                    Dim btn = AddButton(item.Name, item.ToolTipText, Sub() CustomItemClicked(index))
                    btn.Enabled = item.Enabled
                    btn.AutoSize = True
                    btn.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
                    ShowCustomImage(btn, item)
                Next
            End If
            UpdateModeButtons()
            ToolStrip.Visible = mToolbar.Visible
            ToolStrip.PerformLayout()
            mSyncing = False
        End Sub

        ' The nine buttons are 33 pixels wide, with short labels in a small font: they keep to the
        ' strip's first 300 pixels, where the demo places nothing of its own. The tooltips name
        ' them in full.
        Private Function AddButton(text As String, tip As String, action As Action) As ToolStripButton
            Dim btn As New ToolStripButton(text) With {.ToolTipText = tip, .DisplayStyle = ToolStripItemDisplayStyle.Text, .AutoSize = False, .Width = 33}
            AddHandler btn.Click, Sub() action()
            ToolStrip.Items.Add(btn)
            Return btn
        End Function

        Private Sub ShowCustomImage(btn As ToolStripButton, item As C_tbItem)
            If TypeOf item Is C_tbButton Then btn.Image = DirectCast(item, C_tbButton).Image
            If TypeOf item Is C_tbCheckButton Then
                Dim cb = DirectCast(item, C_tbCheckButton)
                btn.Checked = item.Checked
                btn.Image = If(item.Checked, cb.CheckedImage, cb.UncheckedImage)
            End If
        End Sub

        Private Sub CustomItemClicked(index As Integer)
            Dim item = mCustomToolbar.Items(index)
            If item.Type = ToolbarItemTypes.tbCheckButton Then
                item.Checked = Not item.Checked
                For Each tsi As ToolStripItem In ToolStrip.Items
                    If tsi.Text = item.Name AndAlso TypeOf tsi Is ToolStripButton Then ShowCustomImage(DirectCast(tsi, ToolStripButton), item)
                Next
            End If
            RaiseEvent CustomToolbarItemSelected(index)
        End Sub

        ' The mode buttons (tagged with their mode) show which mode is on.
        Private Sub UpdateModeButtons()
            For Each btn In ToolStrip.Items.OfType(Of ToolStripButton)()
                If TypeOf btn.Tag Is ChartMode Then btn.Checked = CType(btn.Tag, ChartMode) = Mode
            Next
        End Sub

        Friend Sub LayoutBars()
            If mScrollbars Is Nothing Then Return
            mHBar.Visible = mScrollbars.HorizontalVisible
            mVBar.Visible = mScrollbars.VerticalVisible
            Changed()
        End Sub

        ' Thumbs show the visible part of X scale 0 and Y scale 0 within their full range.
        Private Sub SyncScrollBars()
            mSyncing = True
            SetThumb(mHBar, True, 0, False)
            SetThumb(mVBar, False, 0, True)
            mSyncing = False
        End Sub

        Private Sub SetThumb(bar As ScrollBar, isX As Boolean, index As Integer, flip As Boolean)
            Dim full = FullRange(isX, index), view = ViewRange(isX, index)
            Dim span = full(1) - full(0)
            If span <= 0 Then Return
            Dim large = CInt(Math.Max(1, Math.Min(1000, (view(1) - view(0)) / span * 1000)))
            Dim pos = CInt(Math.Max(0, Math.Min(1000 - large, (view(0) - full(0)) / span * 1000)))
            bar.LargeChange = large
            bar.Value = If(flip, 1000 - large - pos, pos)
        End Sub

        Private Sub HScroll_Scroll(sender As Object, e As ScrollEventArgs) Handles mHBar.Scroll
            If mSyncing Then Return
            For i = 0 To mNumXScales - 1
                ScrollTo(XAxis(i).Scale, FullRange(True, i), e.NewValue / 1000)
            Next
            Refresh()
            RaiseEvent XScroll()
        End Sub

        Private Sub VScroll_Scroll(sender As Object, e As ScrollEventArgs) Handles mVBar.Scroll
            If mSyncing Then Return
            For i = 0 To mNumYScales - 1
                ScrollTo(YAxis(i).Scale, FullRange(False, i), (1000 - mVBar.LargeChange - e.NewValue) / 1000)
            Next
            Refresh()
            RaiseEvent YScroll(0)
        End Sub

        Private Shared Sub ScrollTo(sc As C_Scale, full As Double(), fraction As Double)
            If Not sc.ZoomMin.HasValue Then Return
            Dim span = sc.ZoomMax.Value - sc.ZoomMin.Value
            sc.ZoomMin = full(0) + fraction * (full(1) - full(0))
            sc.ZoomMax = sc.ZoomMin + span
        End Sub
#End Region

#Region "Modes"
        Private Sub SetMode(m As ChartMode)
            Dim wasCross = Mode = ChartMode.Crosshairs
            Mode = m
            UpdateModeButtons()
            If m = ChartMode.Crosshairs AndAlso Not wasCross Then
                If mCross.IsEmpty Then mCross = New Point(mStacks(0).Bounds.Left + mStacks(0).Bounds.Width \ 2, mStacks(0).Bounds.Top + mStacks(0).Bounds.Height \ 2)
                RaiseEvent CrossHairsSelected()
            ElseIf wasCross AndAlso m <> ChartMode.Crosshairs Then
                RaiseEvent CrossHairsNotSelected()
            End If
            Invalidate()
        End Sub

        Private Sub ToggleCrosshairs()
            SetMode(If(Mode = ChartMode.Crosshairs, ChartMode.None, ChartMode.Crosshairs))
        End Sub

        Public Sub SetCrosshairsMode(Enable As Boolean)
            SetMode(If(Enable, ChartMode.Crosshairs, If(Mode = ChartMode.Crosshairs, ChartMode.None, Mode)))
        End Sub

        Public Sub SetZoomMode(Enable As Boolean)
            SetMode(If(Enable, ChartMode.Zoom, If(Mode = ChartMode.Zoom, ChartMode.None, Mode)))
        End Sub

        Public Sub SetPanMode(Enable As Boolean)
            SetMode(If(Enable, ChartMode.Pan, If(Mode = ChartMode.Pan, ChartMode.None, Mode)))
        End Sub

        ' Puts the crosshair on a point given in displayed units.
        Public Sub SetCrosshairsPosition(XValue As Double, YValue As Double, XScale As Integer, YScale As Integer)
            EnsureLayout()
            Dim xv = XValue / XAxis(XScale).Scale.ScaleFactor, yv = YValue / YAxis(YScale).Scale.ScaleFactor
            mCross = New Point(CInt(PixelX(XScale, xv)), CInt(PixelY(YScale, yv)))
            mCrossExact = {XScale, YScale, XValue, YValue}
            Invalidate()
            RaiseEvent CrossHairsMove()
        End Sub

        Private Function StackOfCross() As Integer
            Dim s = StackAt(mCross)
            Return If(s < 0, 0, s)
        End Function

        ' Crosshair values in displayed units.
        Public Function XCoordinate(XScale As Integer, Formatted As Boolean) As Double
            EnsureLayout()
            If mCrossExact IsNot Nothing AndAlso mCrossExact(0) = XScale Then Return mCrossExact(2)
            Return ValueX(XScale, mCross.X) * XAxis(XScale).Scale.ScaleFactor
        End Function

        Public Function YCoordinate(YScale As Integer, Formatted As Boolean) As Double
            EnsureLayout()
            If mCrossExact IsNot Nothing AndAlso mCrossExact(1) = YScale Then Return mCrossExact(3)
            Return ValueY(YScale, mCross.Y) * YAxis(YScale).Scale.ScaleFactor
        End Function

        ' Zooms every X scale and the Y scales of one stack to a pixel window.
        Private Sub ZoomToPixels(r As Rectangle, stack As Integer, Optional remember As Boolean = True)
            For i = 0 To mNumXScales - 1
                SetView(XAxis(i).Scale, True, i, ValueX(i, r.Left), ValueX(i, r.Right), remember)
            Next
            For Each i In YScalesOfStack(stack)
                SetView(YAxis(i).Scale, False, i, ValueY(i, r.Bottom), ValueY(i, r.Top), remember)
            Next
            Changed()
        End Sub

        ' Sets a scale's visible range; a zoom remembers the range before it for zooming out.
        Private Sub SetView(sc As C_Scale, isX As Boolean, i As Integer, a As Double, b As Double, remember As Boolean)
            If remember Then sc.ZoomHistory.Push(ViewRange(isX, i))
            sc.ZoomMin = Math.Min(a, b)
            sc.ZoomMax = Math.Max(a, b)
        End Sub

        ' Zooms to a window given in displayed units.
        Public Sub SetZoomWindow(XMin As Double, XMax As Double, XScale As Integer, YMin As Double, YMax As Double, YScale As Integer)
            Dim fx = XAxis(XScale).Scale.ScaleFactor, fy = YAxis(YScale).Scale.ScaleFactor
            SetView(XAxis(XScale).Scale, True, XScale, XMin / fx, XMax / fx, True)
            SetView(YAxis(YScale).Scale, False, YScale, YMin / fy, YMax / fy, True)
            Changed()
            RaiseEvent ZoomInSelected()
            Refresh()
            RaiseEvent ZoomInComplete()
        End Sub

        ' Right click in zoom mode: back to the range before the last zoom.
        Private Sub ZoomOutOnce()
            For Each sc In AllScales()
                If sc.ZoomHistory.Count = 0 Then Continue For
                Dim r = sc.ZoomHistory.Pop()
                If sc.ZoomHistory.Count = 0 Then
                    sc.ZoomMin = Nothing : sc.ZoomMax = Nothing
                Else
                    sc.ZoomMin = r(0) : sc.ZoomMax = r(1)
                End If
            Next
            Changed()
            RaiseEvent ZoomOutSelected()
            Refresh()
            RaiseEvent ZoomOutComplete()
        End Sub

        Public Sub SetZoomOutAll()
            RaiseEvent ZoomOutAllSelected()
            For Each sc In AllScales()
                sc.ZoomMin = Nothing : sc.ZoomMax = Nothing
                sc.ZoomHistory.Clear()
            Next
            Refresh()
            RaiseEvent ZoomOutAllComplete()
        End Sub

        Private Iterator Function AllScales() As IEnumerable(Of C_Scale)
            For Each a In mXAxes
                Yield a.Scale
            Next
            For Each a In mYAxes
                Yield a.Scale
            Next
        End Function
#End Region

#Region "Mouse"
        Private Function StackAt(pt As Point) As Integer
            For s = 0 To StackCount - 1
                If mStacks(s).Bounds.Contains(pt) Then Return s
            Next
            Return -1
        End Function

        Private Function LegendRowAt(pt As Point) As Tuple(Of Rectangle, Integer, Integer)
            If Not mLegendRect.Contains(pt) Then Return Nothing
            For Each lr In mLegendRows
                If lr.Item1.Contains(pt) Then Return lr
            Next
            Return Tuple.Create(mLegendRect, -1, -1)
        End Function

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            EnsureLayout()
            Dim s = StackAt(e.Location)
            If s >= 0 Then
                mPlotDownStack = s
                RaiseEvent PlotMouseDown(e.Button, If(YStacking, s, 0), e.X, e.Y)
                Select Case Mode
                    Case ChartMode.Crosshairs
                        If e.Button = MouseButtons.Left Then MoveCross(e.Location)
                    Case ChartMode.Zoom
                        If e.Button = MouseButtons.Left Then
                            mDragStart = e.Location : mDragNow = e.Location : mDragStack = s
                        ElseIf e.Button = MouseButtons.Right Then
                            ZoomOutOnce()
                        End If
                    Case ChartMode.Pan
                        If e.Button = MouseButtons.Left Then mDragStart = e.Location : mDragNow = e.Location : mDragStack = s
                End Select
                Return
            End If
            For Each kv In mYScaleRects
                If kv.Value.Contains(e.Location) Then RaiseEvent YScaleMouseDown(e.Button, kv.Key, e.X, e.Y) : Return
            Next
            For Each kv In mXScaleRects
                If kv.Value.Contains(e.Location) Then RaiseEvent XScaleMouseDown(e.Button, kv.Key, e.X, e.Y) : Return
            Next
            Dim hit = LegendRowAt(e.Location)
            If hit IsNot Nothing Then RaiseEvent LegendClick(e.Button, hit.Item2, hit.Item3, e.X, e.Y)
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            EnsureLayout()
            Dim s = StackAt(e.Location)
            If s >= 0 Then RaiseEvent PlotMouseMove(e.Button, If(YStacking, s, 0), e.X, e.Y)
            Dim hit = LegendRowAt(e.Location)
            If hit IsNot Nothing AndAlso (hit.Item2 >= 0 OrElse hit.Item3 >= 0) Then RaiseEvent LegendMouseMove(e.Button, hit.Item2, hit.Item3, e.X, e.Y)
            If Mode = ChartMode.Crosshairs AndAlso s >= 0 AndAlso e.Button = MouseButtons.Left Then MoveCross(e.Location)
            If mDragStart.HasValue Then
                If Mode = ChartMode.Pan Then PanBy(e.Location.X - mDragNow.X, e.Location.Y - mDragNow.Y)
                mDragNow = e.Location
                Invalidate()
            End If
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            EnsureLayout()
            Dim s = If(mPlotDownStack, StackAt(e.Location))
            mPlotDownStack = Nothing
            If s >= 0 Then RaiseEvent PlotMouseUp(e.Button, If(YStacking, s, 0), e.X, e.Y)
            If mDragStart.HasValue Then
                Dim start = mDragStart.Value
                mDragStart = Nothing
                If Mode = ChartMode.Zoom Then
                    Dim r = Rectangle.FromLTRB(Math.Min(start.X, e.X), Math.Min(start.Y, e.Y), Math.Max(start.X, e.X), Math.Max(start.Y, e.Y))
                    If r.Width > 3 AndAlso r.Height > 3 Then
                        ZoomToPixels(r, mDragStack)
                        RaiseEvent ZoomInSelected()
                        Refresh()
                        RaiseEvent ZoomInComplete()
                    End If
                End If
                Invalidate()
            End If
        End Sub

        Protected Overrides Sub OnMouseDoubleClick(e As MouseEventArgs)
            MyBase.OnMouseDoubleClick(e)
            Dim s = StackAt(e.Location)
            If s >= 0 Then RaiseEvent PlotDoubleClick(If(YStacking, s, 0), e.X, e.Y)
        End Sub

        Private Sub MoveCross(pt As Point)
            mCross = pt
            mCrossExact = Nothing
            Invalidate()
            RaiseEvent CrossHairsMove()
        End Sub

        ' Drags the visible range of every X scale and the Y scales of the stack by some pixels.
        Private Sub PanBy(dx As Integer, dy As Integer)
            Dim st = mStacks(mDragStack).Bounds
            ZoomToPixels(New Rectangle(st.Left - 1 - dx, st.Top - dy, st.Width, st.Height), mDragStack, False)
            Refresh()
        End Sub
#End Region

#Region "Saving, exporting and printing"
        Private Sub SaveImageFromToolbar()
            RaiseEvent SaveImageButtonSelected()
            If OverrideSaveImageButton Then Return
            Using dlg As New SaveFileDialog With {.Filter = "PNG image|*.png|Bitmap|*.bmp", .FileName = "Chart.png"}
                If dlg.ShowDialog(Me) = DialogResult.OK Then ChartImage().Save(dlg.FileName, If(dlg.FileName.ToLower().EndsWith(".bmp"), Imaging.ImageFormat.Bmp, Imaging.ImageFormat.Png))
            End Using
        End Sub

        Public Sub SaveChartImageToClipboard()
            Clipboard.SetImage(ChartImage())
        End Sub

        ' Profiles' data as delimited text: X and Y of each profile, one line a sample.
        Friend Function DataText(delimiter As String) As String
            Dim sb As New System.Text.StringBuilder
            Dim rows = 0
            For Each p In mProfiles
                rows = Math.Max(rows, p.Used)
            Next
            For r = 0 To rows - 1
                Dim cells As New List(Of String)
                For Each p In mProfiles
                    cells.Add(If(r < p.Used, p.X(r).ToString("R"), ""))
                    cells.Add(If(r < p.Used, p.Y(r).ToString("R"), ""))
                Next
                sb.AppendLine(String.Join(delimiter, cells))
            Next
            Return sb.ToString()
        End Function

        Private Sub ExportFromToolbar()
            RaiseEvent ExportDataButtonSelected()
            If mToolbar.Buttons.ExportDataDestination = ExportDataOptions.CopyToClipboard Then
                Clipboard.SetText(DataText(vbTab))
                Return
            End If
            Using dlg As New SaveFileDialog With {.Filter = "Text|*.txt|All files|*.*", .FileName = "ChartData.txt"}
                If dlg.ShowDialog(Me) = DialogResult.OK Then SaveChartDataToFile(dlg.FileName, vbTab, False)
            End Using
        End Sub

        Public Sub SaveChartDataToFile(FileName As String, Delimiter As String, Append As Boolean)
            Dim folder = Path.GetDirectoryName(FileName)
            If folder <> "" Then Directory.CreateDirectory(folder)
            If Append Then File.AppendAllText(FileName, DataText(Delimiter)) Else File.WriteAllText(FileName, DataText(Delimiter))
        End Sub

        Private Function PrintDoc() As PrintDocument
            Dim doc As New PrintDocument
            AddHandler doc.PrintPage, Sub(sender, e)
                                          Dim img = ChartImage()
                                          Dim m = e.MarginBounds
                                          Dim k = Math.Min(m.Width / img.Width, m.Height / img.Height)
                                          e.Graphics.DrawImage(img, m.Left, m.Top, CInt(img.Width * k), CInt(img.Height * k))
                                      End Sub
            Return doc
        End Function

        ' Printing needs a printer: where there is none, the failure is shown, not thrown.
        Private Sub Printing(action As Action)
            Try
                If PrinterSettings.InstalledPrinters.Count = 0 Then Throw New InvalidPrinterException(New PrinterSettings)
                action()
            Catch ex As Exception
                MessageBox.Show(Me, ex.Message, "Print")
            End Try
        End Sub

        Public Sub PageSetup()
            Printing(Sub()
                         Using dlg As New PageSetupDialog With {.Document = PrintDoc()}
                             dlg.ShowDialog(Me)
                         End Using
                     End Sub)
        End Sub

        Public Sub PrintPreview()
            Printing(Sub()
                         Using dlg As New PrintPreviewDialog With {.Document = PrintDoc()}
                             dlg.ShowDialog(Me)
                         End Using
                     End Sub)
        End Sub

        Public Sub PrintChart()
            Printing(Sub() PrintDoc().Print())
        End Sub

        Public Sub ShowAboutBox()
            Using f As New Form With {.Text = "About XYChartNet", .FormBorderStyle = FormBorderStyle.FixedDialog, .ClientSize = New Size(320, 110), .StartPosition = FormStartPosition.CenterParent, .MinimizeBox = False, .MaximizeBox = False}
                f.Controls.Add(New Label With {.Text = "XYChartNet chart control" & vbCrLf & "Stand-in for the commercial control, unlicensed.", .Location = New Point(12, 12), .Size = New Size(296, 50)})
                Dim ok As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(232, 72)}
                f.Controls.Add(ok)
                f.AcceptButton = ok
                f.ShowDialog(Me)
            End Using
        End Sub
#End Region

    End Class

End Namespace
