' Stand-in for the commercial XYChartNet chart control, which cannot be had here. Written from
' the XYChartDemo program's calls only: it keeps the data and settings it is given, computes the
' ranges and plot geometry the program reads back, draws them plainly (Render.vb) and raises its
' events from real mouse and toolbar input (Input.vb). It is never licensed.
Namespace XYChartNet

    ' Holds the accessor-style methods the demo calls by name (get_Profile(i), set_ProfileData(i, a)).
    Public Class XYChartNETCtlBase
        Inherits UserControl

        Public Function get_Profile(Index As Integer) As XYChartNETCtl.C_Profile
            Return DirectCast(Me, XYChartNETCtl).Profile(Index)
        End Function

        Public Function get_XAxis(Index As Integer) As XYChartNETCtl.C_Axis
            Return DirectCast(Me, XYChartNETCtl).XAxis(Index)
        End Function

        Public Function get_YAxis(Index As Integer) As XYChartNETCtl.C_Axis
            Return DirectCast(Me, XYChartNETCtl).YAxis(Index)
        End Function

        Public Function get_YStack(Index As Integer) As XYChartNETCtl.C_YStack
            Return DirectCast(Me, XYChartNETCtl).YStack(Index)
        End Function

        Public Sub set_ProfileData(Index As Integer, Value As Double(,))
            DirectCast(Me, XYChartNETCtl).ProfileData(Index) = Value
        End Sub
    End Class

    Partial Public Class XYChartNETCtl
        Inherits XYChartNETCtlBase

        Friend Const NullValue As Double = 1.79E+308

        Friend Enum ChartMode
            None
            Crosshairs
            Zoom
            Pan
        End Enum

        Friend mProfiles As List(Of C_Profile)
        Private mXAxes, mYAxes As List(Of C_Axis)
        Private mStacks As List(Of C_YStack)
        Private mNumXScales, mNumYScales, mNumYStacks As Integer
        Private mPlot As C_Plot
        Private mLegend As C_Legend
        Private mCrosshairs As C_Crosshairs
        Private mScrollbars As C_Scrollbars
        Private mTitle As C_Title
        Private mToolbar As C_Toolbar
        Private mCustomToolbar As C_CustomToolbar
        Private mTrend As C_Trend
        Private mGradient As C_Gradient
        Private mLogEvent As C_LogEvent
        Private mAnnotations As C_Annotations
        Private mBorder As C_Border
        Friend Mode As ChartMode

        Public Property YStacking As Boolean
        Public Property ZoomWindowColor As Color
        Public Property OverrideSaveImageButton As Boolean
        ' Kept, never accepted: the stand-in has no licence to give.
        Public Property LicenseKey As String
        Public Property Row As Integer
        Public Property Column As Integer

        Public Sub New()
            DoubleBuffered = True
            ToolStrip.GripStyle = ToolStripGripStyle.Hidden
            ToolStrip.Font = New Font("Arial", 6.5F)
            ToolStrip.Visible = False
            mHBar.Visible = False
            mVBar.Visible = False
            mHBar.Dock = DockStyle.Bottom
            mVBar.Dock = DockStyle.Right
            Controls.Add(ToolStrip)
            Controls.Add(mHBar)
            Controls.Add(mVBar)
            RestoreDefaults()
        End Sub

        ' Back to the control's own defaults: one profile, one X and one Y scale, no stacking.
        Public Sub RestoreDefaults()
            mProfiles = New List(Of C_Profile)
            mXAxes = New List(Of C_Axis)
            mYAxes = New List(Of C_Axis)
            mStacks = New List(Of C_YStack)
            mPlot = New C_Plot
            mLegend = New C_Legend
            mCrosshairs = New C_Crosshairs
            mScrollbars = New C_Scrollbars With {.Owner = Me}
            mTitle = New C_Title
            mToolbar = New C_Toolbar With {.Owner = Me}
            mToolbar.Buttons.Owner = Me
            mCustomToolbar = New C_CustomToolbar
            mTrend = New C_Trend With {.Owner = Me}
            mGradient = New C_Gradient
            mLogEvent = New C_LogEvent
            mAnnotations = New C_Annotations
            mBorder = New C_Border
            NumProfiles = 1
            NumXScales = 1
            NumYScales = 1
            NumYStacks = 1
            YStacking = False
            ZoomWindowColor = Color.Gray
            OverrideSaveImageButton = False
            BackColor = SystemColors.Control
            SetMode(ChartMode.None)
            Row = 0
            Column = 0
            LayoutBars()
            Changed()
        End Sub

#Region "Settings objects"
        Public ReadOnly Property Plot As C_Plot
            Get
                Return mPlot
            End Get
        End Property
        Public ReadOnly Property Legend As C_Legend
            Get
                Return mLegend
            End Get
        End Property
        Public ReadOnly Property Crosshairs As C_Crosshairs
            Get
                Return mCrosshairs
            End Get
        End Property
        Public ReadOnly Property Scrollbars As C_Scrollbars
            Get
                Return mScrollbars
            End Get
        End Property
        Public ReadOnly Property Title As C_Title
            Get
                Return mTitle
            End Get
        End Property
        Public ReadOnly Property Toolbar As C_Toolbar
            Get
                Return mToolbar
            End Get
        End Property
        Public ReadOnly Property CustomToolbar As C_CustomToolbar
            Get
                Return mCustomToolbar
            End Get
        End Property
        Public ReadOnly Property Trend As C_Trend
            Get
                Return mTrend
            End Get
        End Property
        Public ReadOnly Property Gradient As C_Gradient
            Get
                Return mGradient
            End Get
        End Property
        Public ReadOnly Property LogEvent As C_LogEvent
            Get
                Return mLogEvent
            End Get
        End Property
        Public ReadOnly Property Annotations As C_Annotations
            Get
                Return mAnnotations
            End Get
        End Property
        Public ReadOnly Property Border As C_Border
            Get
                Return mBorder
            End Get
        End Property
#End Region

#Region "Profiles, scales and stacks"
        Public Property NumProfiles As Integer
            Get
                Return mProfiles.Count
            End Get
            Set(value As Integer)
                While mProfiles.Count < value
                    mProfiles.Add(New C_Profile With {.Owner = Me, .LineColor = Palette(mProfiles.Count Mod Palette.Length)})
                End While
                If value >= 0 AndAlso mProfiles.Count > value Then mProfiles.RemoveRange(value, mProfiles.Count - value)
                Changed()
            End Set
        End Property

        Private Shared ReadOnly Palette As Color() = {Color.Blue, Color.Red, Color.Green, Color.DarkOrange, Color.Purple, Color.Brown, Color.Teal, Color.Magenta}

        Public Shadows ReadOnly Property Profile(Index As Integer) As C_Profile
            Get
                Return mProfiles(Index)
            End Get
        End Property

        Public Property NumXScales As Integer
            Get
                Return mNumXScales
            End Get
            Set(value As Integer)
                mNumXScales = value
                Grow(mXAxes, value - 1)
            End Set
        End Property

        Public Property NumYScales As Integer
            Get
                Return mNumYScales
            End Get
            Set(value As Integer)
                mNumYScales = value
                Grow(mYAxes, value - 1)
            End Set
        End Property

        Public Property NumYStacks As Integer
            Get
                Return mNumYStacks
            End Get
            Set(value As Integer)
                mNumYStacks = value
                While mStacks.Count < value
                    mStacks.Add(New C_YStack)
                End While
            End Set
        End Property

        Private Shared Sub Grow(axes As List(Of C_Axis), index As Integer)
            While axes.Count <= index
                axes.Add(New C_Axis)
            End While
        End Sub

        Public Shadows ReadOnly Property XAxis(Index As Integer) As C_Axis
            Get
                Grow(mXAxes, Index)
                Return mXAxes(Index)
            End Get
        End Property

        Public Shadows ReadOnly Property YAxis(Index As Integer) As C_Axis
            Get
                Grow(mYAxes, Index)
                Return mYAxes(Index)
            End Get
        End Property

        ' Plot rectangle of a stack in client pixels; asking for it lays the chart out.
        Public Shadows ReadOnly Property YStack(Index As Integer) As C_YStack
            Get
                While mStacks.Count <= Index
                    mStacks.Add(New C_YStack)
                End While
                EnsureLayout()
                Return mStacks(Index)
            End Get
        End Property

        ' Stacks in use: one unless YStacking is on.
        Friend ReadOnly Property StackCount As Integer
            Get
                Return If(YStacking, Math.Max(1, mNumYStacks), 1)
            End Get
        End Property

        ' The stack that holds a Y scale; scales are numbered straight through the stacks.
        Friend Function StackOfYScale(yScale As Integer) As Integer
            If Not YStacking Then Return 0
            Dim first = 0
            For s = 0 To StackCount - 1
                Dim n = mStacks(s).NumYScales
                If yScale < first + n Then Return s
                first += n
            Next
            Return StackCount - 1
        End Function

        Friend Function YScalesOfStack(stack As Integer) As List(Of Integer)
            Dim list As New List(Of Integer)
            For i = 0 To mNumYScales - 1
                If StackOfYScale(i) = stack Then list.Add(i)
            Next
            Return list
        End Function
#End Region

#Region "Data"
        ' Column offset of a profile in ChartData: two columns a profile, five for candles.
        Private Function Offset(index As Integer) As Integer
            Dim c = 0
            For i = 0 To index - 1
                c += mProfiles(i).Width
            Next
            Return c
        End Function

        Public Property ChartData As Double(,)
            Get
                Dim rows = 0, cols = 0
                For Each p In mProfiles
                    rows = Math.Max(rows, Math.Max(p.NumSamples, p.Count))
                    cols += p.Width
                Next
                Dim a(rows - 1, cols - 1) As Double
                Dim col = 0
                For Each p In mProfiles
                    For r = 0 To p.Count - 1
                        For c = 0 To p.Width - 1
                            a(r, col + c) = p.Data(r, c)
                        Next
                    Next
                    col += p.Width
                Next
                Return a
            End Get
            Set(value As Double(,))
                Dim col = 0
                Dim rows = value.GetLength(0)
                For Each p In mProfiles
                    p.Data = New Double(rows - 1, p.Width - 1) {}
                    For r = 0 To rows - 1
                        For c = 0 To p.Width - 1
                            If col + c < value.GetLength(1) Then p.Data(r, c) = value(r, col + c)
                        Next
                    Next
                    p.Count = rows
                    p.XCol = 0 : p.YCol = 1
                    col += p.Width
                Next
                Changed()
            End Set
        End Property

        ' One profile's rows as NumSamples x 2 (X, Y); rows not filled yet hold the null value.
        Public Shadows Property ProfileData(Index As Integer) As Double(,)
            Get
                Dim p = mProfiles(Index)
                Dim a(p.NumSamples - 1, 1) As Double
                For r = 0 To p.NumSamples - 1
                    If r < p.Used Then a(r, 0) = p.X(r) : a(r, 1) = p.Y(r) Else a(r, 0) = NullValue : a(r, 1) = NullValue
                Next
                Return a
            End Get
            Set(value As Double(,))
                Dim p = mProfiles(Index)
                Dim rows = value.GetLength(0)
                p.Data = New Double(rows - 1, p.Width - 1) {}
                For r = 0 To rows - 1
                    For c = 0 To Math.Min(p.Width, value.GetLength(1)) - 1
                        p.Data(r, c) = value(r, c)
                    Next
                Next
                p.Count = rows
                p.XCol = 0 : p.YCol = 1
                Changed()
            End Set
        End Property

        ' ChartData column of a profile's X and Y: Swap Scales exchanges them.
        Public Property ProfileXData(Index As Integer) As Integer
            Get
                Return Offset(Index) + mProfiles(Index).XCol
            End Get
            Set(value As Integer)
                mProfiles(Index).XCol = value - Offset(Index)
                Changed()
            End Set
        End Property

        Public Property ProfileYData(Index As Integer) As Integer
            Get
                Return Offset(Index) + mProfiles(Index).YCol
            End Get
            Set(value As Integer)
                mProfiles(Index).YCol = value - Offset(Index)
                Changed()
            End Set
        End Property

        ' The ChartData cell picked by Row and Column.
        Public Property Data As Double
            Get
                Dim local As Integer
                Dim p = ProfileOfColumn(Column, local)
                If Row < p.Data.GetLength(0) Then Return p.Data(Row, local)
                Return 0
            End Get
            Set(value As Double)
                Dim local As Integer
                Dim p = ProfileOfColumn(Column, local)
                p.EnsureRows(Row + 1)
                p.Data(Row, local) = value
                If Row >= p.Count Then p.Count = Row + 1
                Changed()
            End Set
        End Property

        Private Function ProfileOfColumn(col As Integer, ByRef local As Integer) As C_Profile
            Dim c = 0
            For Each p In mProfiles
                If col < c + p.Width Then
                    local = col - c
                    Return p
                End If
                c += p.Width
            Next
            Throw New ArgumentOutOfRangeException("Column")
        End Function

        Public Sub ClearChartData()
            For Each p In mProfiles
                p.Count = 0
            Next
            Changed()
        End Sub

        ' Trend: appends one row, dropping the oldest once the profile holds NumSamples rows.
        Friend Sub AppendRow(p As C_Profile, row As Double())
            If p.NumSamples > 0 AndAlso p.Count >= p.NumSamples Then
                p.Count = p.NumSamples
                For r = 1 To p.Count - 1
                    For c = 0 To p.Width - 1
                        p.Data(r - 1, c) = p.Data(r, c)
                    Next
                Next
                p.Count -= 1
            End If
            If p.Data.GetLength(0) <= p.Count Then p.EnsureRows(Math.Max(p.Count * 2, 16))
            For c = 0 To Math.Min(p.Width, row.Length) - 1
                p.Data(p.Count, c) = row(c)
            Next
            p.Count += 1
            Changed()
        End Sub

        ' Profile's Y at an X (displayed units), between samples by a straight line.
        Public Function ProfileYCoordinate(Profile As Integer, XValue As Double) As Double
            Dim p = mProfiles(Profile)
            Dim fx = XAxis(p.XScale).Scale.ScaleFactor, fy = YAxis(p.YScale).Scale.ScaleFactor
            Dim x = XValue / fx
            Dim last = NullValue
            For r = 0 To p.Used - 1
                If IsNull(p.X(r)) OrElse IsNull(p.Y(r)) Then Continue For
                If p.X(r) = x Then Return p.Y(r) * fy
                If r > 0 AndAlso Not IsNull(p.X(r - 1)) AndAlso Not IsNull(p.Y(r - 1)) AndAlso (p.X(r - 1) - x) * (p.X(r) - x) < 0 Then
                    Dim t = (x - p.X(r - 1)) / (p.X(r) - p.X(r - 1))
                    Return (p.Y(r - 1) + t * (p.Y(r) - p.Y(r - 1))) * fy
                End If
                last = p.Y(r) * fy
            Next
            Return last
        End Function

        Friend Shared Function IsNull(v As Double) As Boolean
            Return v >= NullValue OrElse Double.IsNaN(v)
        End Function
#End Region

#Region "Ranges"
        ' Data, layout or view changed: ranges and geometry are worked out again.
        Friend Sub Changed()
            mRangeCache = Nothing
            mLayoutValid = False
            mImageValid = False
        End Sub

        Private mRangeCache As Dictionary(Of String, Double())

        ' Full range of a scale in data units: manual limits, the trend window or the data.
        Friend Function FullRange(isX As Boolean, index As Integer) As Double()
            If mRangeCache Is Nothing Then mRangeCache = New Dictionary(Of String, Double())
            Dim key = If(isX, "X", "Y") & index
            Dim r As Double() = Nothing
            If mRangeCache.TryGetValue(key, r) Then Return r
            Dim sc = If(isX, XAxis(index), YAxis(index)).Scale
            Dim lo = Double.MaxValue, hi = Double.MinValue
            For Each p In mProfiles
                If Not p.Visible OrElse If(isX, p.XScale, p.YScale) <> index Then Continue For
                If Not isX AndAlso p.ChartFeatureType = ChartFeatureOptions.Recession Then Continue For
                Dim cols As Integer() = If(isX, {p.XCol}, If(p.Width = 5, {2, 3}, {p.YCol}))
                For i = 0 To p.Used - 1
                    If IsNull(p.X(i)) OrElse IsNull(p.Y(i)) Then Continue For
                    For Each c In cols
                        Dim v = p.Data(i, c)
                        If sc.ScaleType = ScaleTypes.Log AndAlso v <= 0 Then Continue For
                        lo = Math.Min(lo, v) : hi = Math.Max(hi, v)
                    Next
                Next
                If p.ChartFeatureType = ChartFeatureOptions.Bar AndAlso p.Used > 0 AndAlso isX = p.BarHorizontal Then
                    lo = Math.Min(lo, p.BarReference) : hi = Math.Max(hi, p.BarReference)
                End If
            Next
            ' Annotations placed on the scale stay in view.
            For Each a In mAnnotations.Items
                If Not a.Visible OrElse If(isX, a.XScale, a.YScale) <> index Then Continue For
                lo = Math.Min(lo, If(isX, a.XVal, a.YVal)) : hi = Math.Max(hi, If(isX, a.XVal, a.YVal))
            Next
            If isX AndAlso mTrend.Enable Then
                Dim len = mTrend.DisplayLength
                If lo > hi Then
                    lo = 0 : hi = len
                ElseIf mTrend.StartPosition = TrendStartOptions.tsoLeft AndAlso hi - lo < len Then
                    hi = lo + len
                Else
                    lo = hi - len
                End If
            ElseIf sc.ScaleMode = ScaleModes.Manual Then
                lo = sc.ScaleManualMin : hi = sc.ScaleManualMax
            Else
                If sc.ForceZeroDisplay AndAlso sc.ScaleType = ScaleTypes.Linear Then lo = Math.Min(lo, 0) : hi = Math.Max(hi, 0)
                If lo > hi Then
                    lo = If(sc.ScaleType = ScaleTypes.Log, 1, 0) : hi = 10
                ElseIf sc.ScaleType = ScaleTypes.Log Then
                    lo = 10 ^ Math.Floor(Math.Log10(lo)) : hi = 10 ^ Math.Ceiling(Math.Log10(hi))
                End If
                If lo = hi Then
                    Dim d = If(lo = 0, 1, Math.Abs(lo) * 0.1)
                    If sc.ScaleType = ScaleTypes.Log Then lo /= 10 : hi *= 10 Else lo -= d : hi += d
                End If
            End If
            r = {lo, hi}
            mRangeCache(key) = r
            Return r
        End Function

        ' Visible range in data units (zoomed, panned or scrolled, else the full range).
        Friend Function ViewRange(isX As Boolean, index As Integer) As Double()
            Dim sc = If(isX, XAxis(index), YAxis(index)).Scale
            If sc.ZoomMin.HasValue Then Return {sc.ZoomMin.Value, sc.ZoomMax.Value}
            Return FullRange(isX, index)
        End Function

        Public ReadOnly Property MinXValue(Index As Integer) As Double
            Get
                Return ViewRange(True, Index)(0) * XAxis(Index).Scale.ScaleFactor
            End Get
        End Property
        Public ReadOnly Property MaxXValue(Index As Integer) As Double
            Get
                Return ViewRange(True, Index)(1) * XAxis(Index).Scale.ScaleFactor
            End Get
        End Property
        Public ReadOnly Property MinYValue(Index As Integer) As Double
            Get
                Return ViewRange(False, Index)(0) * YAxis(Index).Scale.ScaleFactor
            End Get
        End Property
        Public ReadOnly Property MaxYValue(Index As Integer) As Double
            Get
                Return ViewRange(False, Index)(1) * YAxis(Index).Scale.ScaleFactor
            End Get
        End Property
        Public ReadOnly Property AbsMinXValue(Index As Integer) As Double
            Get
                Return FullRange(True, Index)(0) * XAxis(Index).Scale.ScaleFactor
            End Get
        End Property
        Public ReadOnly Property AbsMaxXValue(Index As Integer) As Double
            Get
                Return FullRange(True, Index)(1) * XAxis(Index).Scale.ScaleFactor
            End Get
        End Property
        Public ReadOnly Property AbsMinYValue(Index As Integer) As Double
            Get
                Return FullRange(False, Index)(0) * YAxis(Index).Scale.ScaleFactor
            End Get
        End Property
        Public ReadOnly Property AbsMaxYValue(Index As Integer) As Double
            Get
                Return FullRange(False, Index)(1) * YAxis(Index).Scale.ScaleFactor
            End Get
        End Property

        ' Data value -> fraction of the axis (0 at the minimum), linear or log10.
        Friend Function Fraction(isX As Boolean, index As Integer, v As Double) As Double
            Dim r = ViewRange(isX, index)
            Dim sc = If(isX, XAxis(index), YAxis(index)).Scale
            If sc.ScaleType = ScaleTypes.Log Then
                If v <= 0 Then Return -10
                Return (Math.Log10(v) - Math.Log10(r(0))) / (Math.Log10(r(1)) - Math.Log10(r(0)))
            End If
            Return (v - r(0)) / (r(1) - r(0))
        End Function

        Friend Function FromFraction(isX As Boolean, index As Integer, f As Double) As Double
            Dim r = ViewRange(isX, index)
            Dim sc = If(isX, XAxis(index), YAxis(index)).Scale
            If sc.ScaleType = ScaleTypes.Log Then Return 10 ^ (Math.Log10(r(0)) + f * (Math.Log10(r(1)) - Math.Log10(r(0))))
            Return r(0) + f * (r(1) - r(0))
        End Function

        ' Pixel of a data value, as the demo's modXYChart.GetPos works it out.
        Friend Function PixelX(xScale As Integer, v As Double) As Single
            Dim b = mStacks(0).Bounds
            Return CSng(Clamp(Fraction(True, xScale, v) * b.Width + b.Left - 1))
        End Function

        Friend Function PixelY(yScale As Integer, v As Double) As Single
            Dim b = mStacks(StackOfYScale(yScale)).Bounds
            Dim f = Fraction(False, yScale, v)
            If YAxis(yScale).Scale.Invert Then f = 1 - f
            Return CSng(Clamp(b.Top + (1 - f) * b.Height))
        End Function

        Friend Function ValueX(xScale As Integer, px As Double) As Double
            Dim b = mStacks(0).Bounds
            Return FromFraction(True, xScale, (px + 1 - b.Left) / b.Width)
        End Function

        Friend Function ValueY(yScale As Integer, py As Double) As Double
            Dim b = mStacks(StackOfYScale(yScale)).Bounds
            Dim f = 1 - (py - b.Top) / b.Height
            If YAxis(yScale).Scale.Invert Then f = 1 - f
            Return FromFraction(False, yScale, f)
        End Function

        Private Shared Function Clamp(v As Double) As Double
            If Double.IsNaN(v) Then Return -100000
            Return Math.Max(-100000, Math.Min(100000, v))
        End Function
#End Region

    End Class

End Namespace
