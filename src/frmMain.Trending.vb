' Sets up three trending demos on the form's single chart control, each routine rebuilding
' XyChartNETCtl1 from scratch. Each routine follows the same order: hide tlpScrollbars and call
' EnableTrendPanel, set the profile and scale counts, style the axes, legend and crosshairs, give
' each profile a y-scale and sample buffer size, clear old data and redraw, then write
' txtDescription. No data is added here; each routine leaves the chart empty, resets the
' form-level TrendSample counter, puts an update interval into cbTrendUpdateTime and raises the
' start button's Click. The routines differ in profile count, scale layout, stacking, buffer
' length, window length and interval.
Imports System.Math
Imports XYChartNet

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    'xyChartNET Trend Demo.  Please refer to the xyChartNET Control Help File (ChartHelp.chm)
    '   for full feature descriptions and code samples.  This help can be viewed by pressing F1
    '   from within VBNET or by invoking the Help > Contents menu command.

    Private Const cTV_CHILD4_NODE_LINES_IDX As Integer = 14
    Private Const cTV_CHILD7_NODE_LINES_IDX As Integer = 17

#Region "Trend Examples Code"

#Region "trend testing"

    ''' <summary>
    ''' Builds a stacked three-profile trend with each profile on its own y-scale (0, 1 and 2).
    ''' Y-stacking splits the plot height 60/25/15. Each profile keeps 500 samples but only 100
    ''' x-units are shown at once. If one sample is added per tick, as in the description's timer
    ''' code, the 100 ms interval set below makes the visible window span about 10 seconds.
    ''' </summary>
    Private Sub Display82()
        ' Any runtime error jumps to ErrHand, which reports it and then resumes at the statement
        ' after the one that failed. A single failing property setting therefore does not stop the
        ' rest of the setup or the trend start.
        On Error GoTo ErrHand

        '****************************
        'trend update time is 100 ms
        '****************************
        'Time option trending with auto-stacking.  
        'All profiles are defaulted to map to Y Scale 0 when created.
        'Note that HeightPercentage property is set as YStacks are created
        'This property is used to create a stacked display in the control.  The height percentage property is defined as the percent height
        'you'd like the y stack to occupy in the control.

        DisplayProfileValues = False
        tlpScrollbars.Visible = False
        EnableTrendPanel()

        With XyChartNETCtl1
            ' The counts are set before any indexed access, so Profile(0..2) and YAxis(0..2) below
            ' refer to the three profiles and three scales chosen here.
            .NumProfiles = 3
            .NumYScales = 3

            .Toolbar.Visible = True

            .Trend.Enable = True
            .Trend.DisplayLength = 100
            ' Only this routine sets StartPosition. Display83 and Display84 leave it at whatever
            ' value the control already holds, which can be tsoLeft if this demo ran first.
            .Trend.StartPosition = XYChartNETCtl.TrendStartOptions.tsoLeft

            .BackColor = Color.MidnightBlue
            .Plot.BackColor = Color.LightGray
            .Plot.Border.LineOption = XYChartNETCtl.LineOptions.Off

            .YStacking = True

            ' NumYStacks matches NumYScales at 3. The three HeightPercentage values 60 + 25 + 15
            ' total 100, so changing one means adjusting another to keep that total.
            .NumYStacks = 3
            .YStack(0).HeightPercentage = 60
            .YStack(1).HeightPercentage = 25
            .YStack(2).HeightPercentage = 15

            With .Legend
                .Visible = True
                .BorderVisible = False
                .YScaleVisible = False
            End With

            ' Only the vertical crosshair is drawn, and YCoordInLegend is on. Display83 uses the
            ' same crosshair settings; Display84 changes only the colours.
            With .Crosshairs
                .YCoordInLegend = True
                .Color = Color.Green
                .VerticalVisible = True
                .HorizontalVisible = False
                .CoordsBackcolor = Color.Green
                .Width = XYChartNETCtl.WidthOptions.Thick
            End With
            With .YAxis(0)
                With .Grid
                    .LineOption = XYChartNETCtl.LineOptions.On
                    .LineStyle = XYChartNETCtl.StyleOptions.Solid
                    .LineColor = Color.Green
                End With
                With .Scale
                    .Label = ""
                    .LabelColor = Color.White
                    .TicksColor = Color.White

                    ' A manual 0 to 100 range keeps this axis fixed as values arrive. The
                    ' description's timer code produces 80 * Rnd() + 10, which is 10 up to just
                    ' under 90, so the values stay inside it. All three y-axes use the same range.
                    .ScaleMode = XYChartNETCtl.ScaleModes.Manual
                    .ScaleManualMin = 0
                    .ScaleManualMax = 100

                    .Visible = True
                End With
            End With
            With .YAxis(1)
                With .Grid
                    .LineOption = XYChartNETCtl.LineOptions.On
                    .LineStyle = XYChartNETCtl.StyleOptions.Solid
                    .LineColor = Color.Green
                End With
                With .Scale
                    .Label = ""
                    .LabelColor = Color.White
                    .TicksColor = Color.White

                    .ScaleMode = XYChartNETCtl.ScaleModes.Manual
                    .ScaleManualMin = 0
                    .ScaleManualMax = 100

                    .Visible = True
                End With
            End With
            With .YAxis(2)
                With .Grid
                    .LineOption = XYChartNETCtl.LineOptions.On
                    .LineStyle = XYChartNETCtl.StyleOptions.Solid
                    .LineColor = Color.Green
                End With
                With .Scale
                    .Label = ""
                    .LabelColor = Color.White
                    .TicksColor = Color.White

                    .ScaleMode = XYChartNETCtl.ScaleModes.Manual
                    .ScaleManualMin = 0
                    .ScaleManualMax = 100

                    .Visible = True
                End With
            End With

            'Set up X Scale object
            With .XAxis(0)
                With .Grid
                    .LineOption = XYChartNETCtl.LineOptions.On
                    .LineStyle = XYChartNETCtl.StyleOptions.Solid
                    .LineColor = Color.Green
                End With
                With .Scale
                    .Label = ""
                    .LabelColor = Color.White
                    .TicksColor = Color.White
                    .TickLabelSpacing = 3

                    .Visible = True
                End With
            End With
            'Set up profile object--------------------------
            With .Profile(0)
                .YScale = 0
                ' 500 is the per-profile buffer. With DisplayLength 100, the window shows a fifth
                ' of it, and the description text says the whole trace can be scrolled once the
                ' trend stops.
                .NumSamples = 500
                .Label = "Random 1"
                .LineOption = XYChartNETCtl.LineOptions.On
                .LineWidth = XYChartNETCtl.WidthOptions.Thin
                .LineStyle = XYChartNETCtl.StyleOptions.Solid
                .LineColor = Color.Red
                .MarkerOption = XYChartNETCtl.LineOptions.Off
            End With

            'Set up profile object with or profiles 2&3--------------------------
            With .Profile(1)
                ' YScale 1 and YScale 2 give the second and third profiles their own axes.
                ' Display83 instead maps all four of its profiles to YAxis(0).
                .YScale = 1
                .NumSamples = 500
                .Label = "Random 2"
                .LineOption = XYChartNETCtl.LineOptions.On
                .LineWidth = XYChartNETCtl.WidthOptions.Thin
                .LineStyle = XYChartNETCtl.StyleOptions.Solid
                .LineColor = Color.Blue
                .MarkerOption = XYChartNETCtl.LineOptions.Off
            End With
            With .Profile(2)
                .YScale = 2
                .NumSamples = 500
                .Label = "Random 3"
                .LineOption = XYChartNETCtl.LineOptions.On
                .LineWidth = XYChartNETCtl.WidthOptions.Thin
                .LineStyle = XYChartNETCtl.StyleOptions.Solid
                .LineColor = Color.Yellow
                .MarkerOption = XYChartNETCtl.LineOptions.Off
            End With
            'empty datapoints for startup
            .ClearChartData()

            ' Redrawing right after ClearChartData shows the new layout with no points before the
            ' trend is started.
            .Refresh()

            ' This runs after NumProfiles and every profile have been configured, so anything it
            ' reads from the control sees this demo's settings.
            UpdateCheckboxStatus()
        End With

        ' Part of the text is read back from live control properties (HeightPercentage,
        ' NumSamples, DisplayLength), so it reports 60, 25, 15, 500 and 100 and follows any change
        ' to those settings above. The fixed parts, such as the tsoLeft line and the sample code,
        ' do not update.
        txtDescription.Text = "Random generated Y-values with continuous trending.  " _
        & "3 Profiles, 3 Y-scales stacked with " & XyChartNETCtl1.YStack(0).HeightPercentage & "%, " & XyChartNETCtl1.YStack(1).HeightPercentage _
        & "% and " & XyChartNETCtl1.YStack(2).HeightPercentage & "% height, 500 total samples each, with a display window of 100 x-scale units.  Trending starts from the left of the window.  This is done by setting the control's Trend.StartPosition property." _
        & vbCrLf & vbCrLf & "Use the Start and Stop buttons and Update Time Interval (above right) to control the trending.  A Timer control is enabled on Start and disabled on Stop.  When the trend is stopped, a horizontal scroll bar appears, allowing the entire trace to be scrolled if desired." _
        & vbCrLf & vbCrLf & "Code:" _
        & vbCrLf & vbCrLf & "TrendSample = 0" _
        & vbCrLf & "With XYChartNET" _
        & vbCrLf & "   .NumProfiles = 3" _
        & vbCrLf & "   .Profile(0).NumSamples = " & XyChartNETCtl1.Profile(0).NumSamples _
        & vbCrLf & "   .Profile(1).NumSamples = " & XyChartNETCtl1.Profile(1).NumSamples _
        & vbCrLf & "   .Profile(2).NumSamples = " & XyChartNETCtl1.Profile(2).NumSamples _
        & vbCrLf & vbCrLf & "   .YStacking = True" _
        & vbCrLf & "   .NumYStacks = 3" _
        & vbCrLf & "   .YStack(0).HeightPercentage = " & XyChartNETCtl1.YStack(0).HeightPercentage _
        & vbCrLf & "   .YStack(1).HeightPercentage = " & XyChartNETCtl1.YStack(1).HeightPercentage _
        & vbCrLf & "   .YStack(2).HeightPercentage = " & XyChartNETCtl1.YStack(2).HeightPercentage _
        & vbCrLf & vbCrLf & "   .Trend.Enable = True" _
        & vbCrLf & "   .Trend.DisplayLength = " & XyChartNETCtl1.Trend.DisplayLength _
        & vbCrLf & "   .Trend.StartPosition = TrendStartOptions.tsoLeft" _
        & vbCrLf & "End With" _
        & vbCrLf & vbCrLf & "Code in the Timer Tick event:" _
        & vbCrLf & vbCrLf & "Dim NewData(0, 5) As Double" _
        & vbCrLf & vbCrLf & "NewData(0, 0) = TrendSample" _
        & vbCrLf & "NewData(0, 1) = 80 * Rnd() + 10" _
        & vbCrLf & "NewData(0, 2) = TrendSample" _
        & vbCrLf & "NewData(0, 3) = 80 * Rnd() + 10" _
        & vbCrLf & "NewData(0, 4) = TrendSample" _
        & vbCrLf & "NewData(0, 5) = 80 * Rnd() + 10" _
        & vbCrLf & "TrendSample += 1" _
        & vbCrLf & vbCrLf & "With XYChartNET" _
        & vbCrLf & "   .Trend.AddData(1, NewData, aoAppendToEnd)" _
        & vbCrLf & "   .Refresh()" _
        & vbCrLf & "End With"

        ' TrendSample is a form-level field; each trend sample resets it to 0 before starting.
        TrendSample = 0
        ' The Integer 100 is converted to the string "100" for the combo box text. It is set
        ' before PerformClick so the start handler, which runs inside PerformClick, finds this
        ' interval already in place.
        cbTrendUpdateTime.Text = 100
        ' PerformClick raises the button's Click as if the user pressed Start. That makes starting
        ' the last step, after the chart is cleared and TrendSample is zero.
        btnStartTrend.PerformClick()

        ' Exit Sub keeps the normal path from falling through into ErrHand.
        Exit Sub
ErrHand:
        ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Sub

    'trend update time is 100 ms
    Private Sub Display83()
        ' Configures four profiles as two SP/PV pairs sharing one y-scale from 0 to 160, with a
        ' 61-unit window. Each profile holds exactly 61 samples, so its buffer equals the visible
        ' window. Error handling works as in Display82: report, then resume at the next statement.
        On Error GoTo ErrHand

        'Time option trending with auto-stacking.  
        'All profiles are defaulted to map to Y Scale 0 when created.
        'Note that HeightPercentage property is set as YStacks are created
        'This property is used to create a stacked display in the control.  The height percentage property is defined as the percent height
        'you'd like the y stack to occupy in the control.

        DisplayProfileValues = False
        tlpScrollbars.Visible = False
        EnableTrendPanel()

        With XyChartNETCtl1
            ' With NumYScales 1, every profile below must use YScale 0. NumXScales is set
            ' explicitly here, while Display82 leaves it at its current value.
            .NumProfiles = 4
            .NumYScales = 1
            .NumXScales = 1

            .Toolbar.Visible = True

            .Trend.Enable = True
            ' DisplayLength 61 equals each profile's NumSamples. If one sample is added per tick,
            ' the 100 ms interval set below makes the window span about 6.1 seconds.
            .Trend.DisplayLength = 61

            .BackColor = Color.SteelBlue
            .Plot.BackColor = Color.LightGray
            .Plot.Border.LineOption = XYChartNETCtl.LineOptions.On
            .Plot.Border.LineWidth = XYChartNETCtl.WidthOptions.Thin
            .Plot.Border.LineColor = Color.Green

            With .Legend
                .Visible = True
                .BorderVisible = False
                .YScaleVisible = False
            End With

            With .Crosshairs
                .YCoordInLegend = True
                .Color = Color.Green
                .VerticalVisible = True
                .HorizontalVisible = False
                .CoordsBackcolor = Color.Green
                .Width = XYChartNETCtl.WidthOptions.Thick
            End With

            'Set up Y Scale object
            'Temp1 and temp2 mapped to same y scale in this example

            With .YAxis(0)
                With .Grid
                    .LineOption = XYChartNETCtl.LineOptions.On
                    .LineStyle = XYChartNETCtl.StyleOptions.Solid
                    .LineColor = Color.Green
                End With
                With .Scale
                    ' vbCrLf splits the axis label over two lines, with the unit under the name.
                    .Label = "Temp" & vbCrLf & "(" & Chr(176) & "C)"

                    .LabelColor = Color.White
                    .TicksColor = Color.White

                    ' This one manual range is shared by all four profiles, so it must cover both
                    ' setpoints and measured values.
                    .ScaleMode = XYChartNETCtl.ScaleModes.Manual
                    .ScaleManualMin = 0
                    .ScaleManualMax = 160

                    .Visible = True
                End With
            End With
            'Set up X Scale object
            With .XAxis(0)
                With .Grid
                    .LineOption = XYChartNETCtl.LineOptions.On
                    .LineStyle = XYChartNETCtl.StyleOptions.Solid
                    .LineColor = Color.Green
                End With
                With .Scale
                    .Label = "Time (s)"
                    .LabelColor = Color.White
                    .TicksColor = Color.White
                    .TickLabelSpacing = 3

                    .Visible = True
                End With
            End With
            'Set up profile object--------------------------
            With .Profile(0)
                .YScale = 0
                .NumSamples = 61
                .Label = "Temp1 SP"
                .LineOption = XYChartNETCtl.LineOptions.On
                .LineWidth = XYChartNETCtl.WidthOptions.Medium
                ' Setpoints are dashed (Dash, DashDot) and measured values solid, so each SP/PV
                ' pair can be told apart on the shared scale.
                .LineStyle = XYChartNETCtl.StyleOptions.Dash
                .LineColor = Color.DarkRed
                .MarkerOption = XYChartNETCtl.LineOptions.Off
            End With

            'Set up profile object with or profiles 2&3--------------------------
            With .Profile(1)
                ' The PV uses the same axis as its SP above. With only one y-scale configured,
                ' index 0 is the only one available.
                .YScale = 0
                .NumSamples = 61
                .Label = "Temp1 PV"
                .LineOption = XYChartNETCtl.LineOptions.On
                .LineWidth = XYChartNETCtl.WidthOptions.Medium
                .LineStyle = XYChartNETCtl.StyleOptions.Solid
                .LineColor = Color.Red
                .MarkerOption = XYChartNETCtl.LineOptions.Off
            End With

            With .Profile(2)
                .YScale = 0
                .NumSamples = 61
                .Label = "Temp2 SP"
                .LineOption = XYChartNETCtl.LineOptions.On
                .LineWidth = XYChartNETCtl.WidthOptions.Medium
                .LineStyle = XYChartNETCtl.StyleOptions.DashDot
                .LineColor = Color.Navy
                .MarkerOption = XYChartNETCtl.LineOptions.Off
            End With

            With .Profile(3)
                .YScale = 0
                .NumSamples = 61
                .Label = "Temp2 PV"
                .LineOption = XYChartNETCtl.LineOptions.On
                .LineWidth = XYChartNETCtl.WidthOptions.Medium
                .LineStyle = XYChartNETCtl.StyleOptions.Solid
                .LineColor = Color.Blue
                .MarkerOption = XYChartNETCtl.LineOptions.Off
            End With

            'empty datapoints for startup
            .ClearChartData()

            .Refresh()

            UpdateCheckboxStatus()
        End With

        ' Unlike Display82, this text is fully fixed, so its counts do not follow later edits to
        ' NumProfiles or NumSamples above.
        txtDescription.Text = "Trending - 4 Profiles, 60 Samples (240 data points)" _
        & vbCrLf & vbCrLf & "- 4 Profiles all mapped to Y Scale 0" _
        & vbCrLf & vbCrLf & "Use the Start and Stop buttons and Update Time Interval (above right) to control the trending."

        ' TrendSample is reset before the Click, as in Display82, so each run of this demo counts
        ' from zero again.
        TrendSample = 0
        ' 100 ms, the same interval as Display82, converted to the string "100" for the combo box.
        cbTrendUpdateTime.Text = 100
        btnStartTrend.PerformClick()

        Exit Sub
ErrHand:
        ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Sub

    'trend update time is 1000 ms
    Private Sub Display84()
        ' Builds eight profiles as PV/SP pairs on four separate y-scales labelled mm, mm/s, Pa and
        ' rpm. Each profile buffers 5000 samples while only 10 x-units are shown. If one sample is
        ' added per tick, the 1000 ms interval makes the window cover about 10 seconds and the
        ' buffer about 5000 seconds. Errors are reported and execution resumes, as in the other
        ' routines.
        On Error GoTo ErrHand

        ' DisplayProfileValues is True only in this routine; Display82 and Display83 set it False.
        DisplayProfileValues = True
        tlpScrollbars.Visible = False
        EnableTrendPanel()

        With XyChartNETCtl1
            ' Four y-scales for eight profiles means each axis index 0 to 3 is shared by one PV
            ' profile and one SP profile.
            .NumProfiles = 8
            .NumYScales = 4
            .NumXScales = 1

            .Toolbar.Visible = True

            .Trend.Enable = True
            ' With ScaleInterval 1 on the x-axis below, a 10-unit window shows ten intervals
            ' across the plot.
            .Trend.DisplayLength = 10
            .BackColor = Color.LightGray
            .Plot.BackColor = Color.White
            .Plot.Border.LineOption = XYChartNETCtl.LineOptions.On
            .Plot.Border.LineWidth = XYChartNETCtl.WidthOptions.Thin
            .Plot.Border.LineColor = Color.DarkSlateGray

            With .Legend
                .Visible = True
                .BorderVisible = False
                ' With four y-scales in use, showing the scale in the legend ties each profile to
                ' its axis. The other two routines turn this off.
                .YScaleVisible = True
            End With

            'set up crosshairs
            'the XAxisValue is automatically displayed on the caption for time trending
            With .Crosshairs
                .YCoordInLegend = True
                .Color = Color.DarkOrange
                .VerticalVisible = True
                .HorizontalVisible = False
                .CoordsBackcolor = Color.Yellow
                .Width = XYChartNETCtl.WidthOptions.Thick
            End With

            With .YAxis(0)
                With .Grid
                    .LineOption = XYChartNETCtl.LineOptions.On
                    .LineStyle = XYChartNETCtl.StyleOptions.Solid
                    .LineColor = Color.Silver
                End With
                With .Scale
                    .Label = "mm"
                    .LabelColor = Color.Red
                    .TicksColor = Color.Red

                    .ScaleMode = XYChartNETCtl.ScaleModes.Manual
                    .ScaleManualMin = 0
                    .ScaleManualMax = 85

                    .Visible = True
                End With
            End With

            With .YAxis(1)
                With .Grid
                    ' Only YAxis(0) draws grid lines. Axes 1 to 3 turn theirs off, so the plot
                    ' carries a single grid instead of four overlapping ones.
                    .LineOption = XYChartNETCtl.LineOptions.Off
                End With
                With .Scale
                    .Label = "mm/s"
                    .LabelColor = Color.Navy
                    .TicksColor = Color.Navy

                    .ScaleMode = XYChartNETCtl.ScaleModes.Manual
                    ' This range is symmetric about zero so it can show negative velocity values.
                    ' The other three axes start at 0.
                    .ScaleManualMin = -55
                    .ScaleManualMax = 55

                    .Visible = True
                End With
            End With

            With .YAxis(2)
                With .Grid
                    .LineOption = XYChartNETCtl.LineOptions.Off
                End With
                With .Scale
                    .Label = "Pa"
                    .LabelColor = Color.Green
                    .TicksColor = Color.Green

                    .ScaleMode = XYChartNETCtl.ScaleModes.Manual
                    .ScaleManualMin = 0
                    .ScaleManualMax = 2500

                    .Visible = True
                End With
            End With

            With .YAxis(3)
                With .Grid
                    .LineOption = XYChartNETCtl.LineOptions.Off
                End With
                With .Scale
                    .Label = "rpm"
                    .LabelColor = Color.Blue
                    .TicksColor = Color.Blue

                    .ScaleMode = XYChartNETCtl.ScaleModes.Manual
                    .ScaleManualMin = 0
                    .ScaleManualMax = 200

                    .Visible = True
                End With
            End With

            With .XAxis(0)
                With .Grid
                    .LineOption = XYChartNETCtl.LineOptions.On
                    .LineStyle = XYChartNETCtl.StyleOptions.Solid
                    .LineColor = Color.Silver
                End With
                With .Scale
                    .Label = "Time (s)"
                    .LabelColor = Color.Black
                    .TicksColor = Color.Black
                    .ScaleInterval = 1   'user set scale interval to 1.  Default is chosen by control based on widest plot area.

                    .Visible = True
                End With
            End With

            'Set up profile object--------------------------
            'Position PV
            With .Profile(0)
                .YScale = 0
                ' 5000 samples for each of the 8 profiles gives the 40,000 data points quoted in
                ' the description.
                .NumSamples = 5000
                .Label = "Position PV"
                .LineOption = XYChartNETCtl.LineOptions.On
                .LineWidth = XYChartNETCtl.WidthOptions.Medium
                .LineStyle = XYChartNETCtl.StyleOptions.Solid
                .LineColor = Color.Red
                .MarkerOption = XYChartNETCtl.LineOptions.Off
            End With

            'Position SP
            With .Profile(1)
                ' Position SP shares YAxis(0) with Position PV. The same pairing continues as
                ' profiles 2 and 3 on axis 1, 4 and 5 on axis 2, and 6 and 7 on axis 3.
                .YScale = 0
                .NumSamples = 5000
                .Label = "Position SP"
                .LineOption = XYChartNETCtl.LineOptions.On
                ' Each SP is drawn Thin while its PV is Medium, so the two lines on a shared axis
                ' can be told apart by weight.
                .LineWidth = XYChartNETCtl.WidthOptions.Thin
                .LineStyle = XYChartNETCtl.StyleOptions.Solid
                .LineColor = Color.Maroon
                .MarkerOption = XYChartNETCtl.LineOptions.Off
            End With

            'Velocity PV
            With .Profile(2)
                ' Velocity moves to YAxis(1), whose -55 to 55 range differs from position's 0 to
                ' 85 range.
                .YScale = 1
                .NumSamples = 5000
                .Label = "Velocity PV"
                .LineOption = XYChartNETCtl.LineOptions.On
                .LineWidth = XYChartNETCtl.WidthOptions.Medium
                .LineStyle = XYChartNETCtl.StyleOptions.Solid
                .LineColor = Color.Blue
                .MarkerOption = XYChartNETCtl.LineOptions.Off
            End With

            'Velocity SP
            With .Profile(3)
                .YScale = 1
                .NumSamples = 5000
                .Label = "Velocity SP"
                .LineOption = XYChartNETCtl.LineOptions.On
                .LineWidth = XYChartNETCtl.WidthOptions.Thin
                .LineStyle = XYChartNETCtl.StyleOptions.Solid
                .LineColor = Color.Navy
                .MarkerOption = XYChartNETCtl.LineOptions.Off
            End With
            'Pressure PV
            With .Profile(4)
                ' Pressure uses YAxis(2), the widest range at 0 to 2500, so these lines would
                ' flatten if mapped onto any of the smaller axes.
                .YScale = 2
                .NumSamples = 5000
                .Label = "Pressure PV"
                .LineOption = XYChartNETCtl.LineOptions.On
                .LineWidth = XYChartNETCtl.WidthOptions.Medium
                .LineStyle = XYChartNETCtl.StyleOptions.Solid
                .LineColor = Color.Lime
                .MarkerOption = XYChartNETCtl.LineOptions.Off
            End With

            'Pressure SP
            With .Profile(5)
                .YScale = 2
                .NumSamples = 5000
                .Label = "Pressure SP"
                .LineOption = XYChartNETCtl.LineOptions.On
                .LineWidth = XYChartNETCtl.WidthOptions.Thin
                .LineStyle = XYChartNETCtl.StyleOptions.Solid
                .LineColor = Color.Green
                .MarkerOption = XYChartNETCtl.LineOptions.Off
            End With

            'Speed PV
            With .Profile(6)
                ' Speed uses YAxis(3) with a 0 to 200 range, completing the four PV/SP pairs.
                .YScale = 3
                .NumSamples = 5000
                .Label = "Speed PV"
                .LineOption = XYChartNETCtl.LineOptions.On
                .LineWidth = XYChartNETCtl.WidthOptions.Medium
                .LineStyle = XYChartNETCtl.StyleOptions.Solid
                .LineColor = Color.CornflowerBlue
                .MarkerOption = XYChartNETCtl.LineOptions.Off
            End With

            'Speed SP
            With .Profile(7)
                .YScale = 3
                .NumSamples = 5000
                .Label = "Speed SP"
                .LineOption = XYChartNETCtl.LineOptions.On
                .LineWidth = XYChartNETCtl.WidthOptions.Thin
                .LineStyle = XYChartNETCtl.StyleOptions.Solid
                .LineColor = Color.Teal
                .MarkerOption = XYChartNETCtl.LineOptions.Off
            End With

            'empty datapoints for startup
            .ClearChartData()

            .Refresh()

            UpdateCheckboxStatus()
        End With

        ' This text is fixed. 8 x 5000 = 40,000 matches the settings above, but the text must be
        ' edited by hand if NumProfiles or NumSamples change.
        txtDescription.Text = "Trending - 8 Profiles, 5000 Samples per profile (40,000 data points)" _
        & vbCrLf & vbCrLf & "- 8 Profiles, 4 y-scales" _
        & vbCrLf & vbCrLf & "Use the Start and Stop buttons and Update Time interval (above right) to control the trending."

        TrendSample = 0
        ' 1000 ms is ten times the interval of the other two demos. It is set before the Click so
        ' the start handler finds it in place.
        cbTrendUpdateTime.Text = 1000
        btnStartTrend.PerformClick()

        Exit Sub
ErrHand:
        ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Sub
#End Region
#End Region
End Class
