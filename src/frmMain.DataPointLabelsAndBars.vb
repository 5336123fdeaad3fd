' Builds five demonstration charts on the shared XyChartNETCtl1 control. One is a line profile
' with markers and random gaps in its data. The other four are bar layouts: two bar profiles with
' different references, bars under a line with markers, four banded bar profiles, and horizontal
' bars in two Y stacks. Each Display method works in the same order: it adjusts form-level state,
' sets the profile and scale counts, then styles the chart, legend, crosshairs, axes and profiles.
' It then fills a samples-by-(2 × profiles) array of X,Y column pairs, assigns it to ChartData,
' calls Refresh, updates the checkboxes and writes txtDescription. All five methods reconfigure
' the same control, so any property one of them leaves unset keeps whatever value the control
' already holds.
Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Description text that Display22 writes to txtDescription; nothing else in this file reads
    ''' it.
    ''' </summary>
    Private Const cTV_CHILD2_NODE_BARS As String = "Bars with Profile & Markers"

    ''' <summary>
    ''' Description text that Display23 writes to txtDescription.
    ''' </summary>
    Private Const cTV_CHILD3_NODE_BARS As String = "Bars Stacked"

    ''' <summary>
    ''' Displays one maroon line profile with NoteHead markers and gaps in its data. It is the only
    ''' method here that sets bDisplayDataPoints to True, and it does not touch the chart's own
    ''' scrollbars, so they keep whatever state the control already has.
    ''' </summary>
    Private Sub Display17()
        ' Any runtime error jumps to the handler at the end. The handler reports it and resumes at
        ' the statement after the one that failed, so one bad property assignment does not stop
        ' the rest of the setup.
        On Error GoTo ErrorHandler
        ' Every Display method begins with these same form-level resets before it touches the
        ' chart.
        DisableTrendPanel()
        DisplayProfileValues = False
        tlpScrollbars.Visible = True
        bDisplayDataPoints = True
        Dim dblXY(,) As Double
        Dim ii As Short
        With XyChartNETCtl1
            ' The profile count sets the width of the data array below, at two columns per
            ' profile, so it must match the number of Profile entries configured and filled.
            .NumProfiles = 1
            .NumYScales = 1
            .NumXScales = 1
            .Toolbar.Visible = True

            'Chart
            .BackColor = System.Drawing.Color.Lavender
            ' The plot area is made transparent so that the gradient set on the chart background
            ' shows behind the plot.
            .Plot.BackColor = System.Drawing.Color.Transparent
            .Plot.Border.LineOption = XYChartNet.XYChartNETCtl.LineOptions.Off


            With .Gradient
                .GradientOption = XYChartNet.XYChartNETCtl.GradientOptions.Fill
                .Orientation = XYChartNet.XYChartNETCtl.OrientationOptions.Vertical
                .StartColor = System.Drawing.Color.Lavender
                .EndColor = System.Drawing.Color.LightSteelBlue
            End With
            'Legend
            With .Legend
                .Visible = True
                .BorderVisible = False
                .YScaleVisible = False
            End With
            'Crosshairs
            With .Crosshairs
                .Width = XYChartNet.XYChartNETCtl.WidthOptions.Medium
                .HorizontalVisible = False
                .Color = System.Drawing.Color.Black
                .CoordsBackcolor = System.Drawing.Color.LightYellow
                .YCoordInLegend = True
            End With
            'Y Scales
            With .YAxis(0)
                With .Grid
                    .LineOption = XYChartNet.XYChartNETCtl.LineOptions.On
                    .LineColor = System.Drawing.Color.Green
                End With
                With .Scale
                    .Label = ""
                    .TicksColor = System.Drawing.Color.Green
                    .LabelColor = System.Drawing.Color.Green
                    .Visible = True
                End With
            End With

            'X Scales
            With .XAxis(0)
                With .Grid
                    .LineOption = XYChartNet.XYChartNETCtl.LineOptions.On
                    .LineColor = System.Drawing.Color.Green
                End With
                With .Scale
                    .Label = ""
                    .TicksColor = System.Drawing.Color.Green
                    .LabelColor = System.Drawing.Color.Green
                    .Visible = True
                End With
            End With

            'Profile
            ' Profile Characteristics
            With .Profile(0)

                .YScale = 0

                .XScale = 0
                ' NumSamples is read back for the array bounds and the fill loop, so it has to be
                ' set before them; 15 samples give rows 0 to 14.
                .NumSamples = 15
                .LineOption = XYChartNet.XYChartNETCtl.LineOptions.On
                .LineWidth = XYChartNet.XYChartNETCtl.WidthOptions.Medium
                .LineStyle = XYChartNet.XYChartNETCtl.StyleOptions.Solid
                .LineColor = System.Drawing.Color.Maroon
                .MarkerOption = XYChartNet.XYChartNETCtl.LineOptions.On
                .MarkerStyle = XYChartNet.XYChartNETCtl.MarkerStyleOptions.NoteHead
                .MarkerSize = 4
                .MarkerFillColor = System.Drawing.Color.Maroon
                .MarkerBorderColor = System.Drawing.Color.Maroon
                .Label = "Profile 0"
            End With

            ' Create the data
            ReDim dblXY(.Profile(0).NumSamples - 1, 2 * .NumProfiles - 1)

            ' Profile Data
            For ii = 0 To .Profile(0).NumSamples - 1
                ' Column 0 holds profile 0's X value and column 1 its Y value; X runs from 0 to 14
                ' in steps of 1.
                dblXY(ii, 0) = ii * 1
                ' The first sample is pinned to 0, so the profile's first point is never a gap.
                If ii = 0 Then
                    dblXY(ii, 1) = 0
                Else
                    ' Rnd returns values in [0, 1), so a draw of 0.2 or less marks roughly one in
                    ' five of the remaining samples as NULL_DATA_VALUE. For example, a draw of
                    ' 0.13 leaves a gap at that X, while 0.57 falls through to the Else branch.
                    If Rnd() <= 0.2 Then
                        dblXY(ii, 1) = NULL_DATA_VALUE
                    Else
                        ' A second Rnd call supplies the value, so the gap decision and the Y
                        ' value come from separate draws; values fall in [0, 100).
                        dblXY(ii, 1) = 100! * Rnd()
                    End If
                End If
            Next
            ' The whole X,Y table is handed to the control in one assignment, and the Refresh that
            ' follows redraws with both the new settings and the new data.
            .ChartData = dblXY


            'Refresh the control
            .Refresh()
        End With
        ' Called only after the chart has been configured and refreshed, so whatever it reads
        ' reflects this display rather than the previous one.
        UpdateCheckboxStatus()

        txtDescription.Text = "Data Point Labels" + vbCrLf + vbCrLf + _
                              "Data point labels are drawn on the chart beside the marker." + vbCrLf + _
                              "Zoom in and scroll or pan, and notice how the labels are positioned to remain in the plot area as the labels near the edge of the plot area."


        ' Exit Sub keeps normal execution from falling through into the handler label below.
        Exit Sub
ErrorHandler:
        ' Passes the error to the form's ErrorHandler routine, which shares its name with the
        ' label; the empty string and vbOKOnly are passed straight through.
        ErrorHandler("", vbOKOnly, True)
        ' Resume Next continues after the failing statement, so the display can finish with that
        ' one property still at its earlier value.
        Resume Next

    End Sub

    ''' <summary>
    ''' Shows two bar profiles on one X and one Y scale, each with a vertical gradient fill. The
    ''' profiles use different bar references so their results can be compared side by side in the
    ''' description.
    ''' </summary>
    Private Sub Display21()

        On Error GoTo ErrorHandler
        DisableTrendPanel()
        DisplayProfileValues = False
        tlpScrollbars.Visible = True
        Dim dblXY(,) As Double
        Dim ii As Short
        With XyChartNETCtl1
            ' Two profiles mean four data columns: X and Y for profile 0 in columns 0 and 1, and
            ' for profile 1 in columns 2 and 3.
            .NumProfiles = 2
            .NumYScales = 1
            .NumXScales = 1
            .Toolbar.Visible = True

            'Chart
            .BackColor = System.Drawing.Color.Lavender
            .Plot.BackColor = System.Drawing.Color.Transparent
            .Plot.Border.LineOption = XYChartNet.XYChartNETCtl.LineOptions.Off
            ' The chart's built-in scrollbars are hidden, while the form's tlpScrollbars panel was
            ' made visible above.
            .Scrollbars.HorizontalVisible = False
            .Scrollbars.VerticalVisible = False

            With .Gradient
                .GradientOption = XYChartNet.XYChartNETCtl.GradientOptions.Fill
                .Orientation = XYChartNet.XYChartNETCtl.OrientationOptions.Vertical
                .StartColor = System.Drawing.Color.Lavender
                .EndColor = System.Drawing.Color.LightSteelBlue
            End With
            'Legend
            With .Legend
                .Visible = True
                .BorderVisible = False
                .YScaleVisible = False
            End With
            'Crosshairs
            With .Crosshairs
                .YCoordInLegend = False
                .Color = System.Drawing.Color.Black
                .Width = XYChartNet.XYChartNETCtl.WidthOptions.Medium
                .HorizontalVisible = False
                .CoordsBackcolor = System.Drawing.Color.Yellow
                .YCoordInLegend = True
            End With
            'Y Scales
            With .YAxis(0)
                With .Grid
                    .LineOption = XYChartNet.XYChartNETCtl.LineOptions.On
                    .LineColor = System.Drawing.Color.Green
                End With
                With .Scale
                    .Label = ""
                    .TicksColor = System.Drawing.Color.Green
                    .LabelColor = System.Drawing.Color.Green
                    .Visible = True
                End With
            End With

            'X Scales
            With .XAxis(0)
                With .Grid
                    .LineOption = XYChartNet.XYChartNETCtl.LineOptions.On
                    .LineColor = System.Drawing.Color.Green
                End With
                With .Scale
                    .Label = ""
                    .TicksColor = System.Drawing.Color.Green
                    .LabelColor = System.Drawing.Color.Green
                    .Visible = True
                End With
            End With

            'Profile
            ' Profile Characteristics
            With .Profile(0)
                .YScale = 0
                .XScale = 0
                .NumSamples = 15
                .LineOption = XYChartNet.XYChartNETCtl.LineOptions.Off
                .MarkerOption = XYChartNet.XYChartNETCtl.LineOptions.Off
                .Label = "Profile 0"
                ' Setting the feature type to Bar, with line and markers switched off above,
                ' leaves only bars for this profile.
                .ChartFeatureType = XYChartNet.XYChartNETCtl.ChartFeatureOptions.Bar
                ' A width of 0.5 is half the spacing of 1 between consecutive X values filled in
                ' below.
                .BarWidth = 0.5
                ' Profile 0's values lie between 0 and 70, so every sample is above its reference
                ' of 0.
                .BarReference = 0
                .BarBorderColor = System.Drawing.Color.Maroon
                .BarFillGradientOption = XYChartNet.XYChartNETCtl.GradientOptions.Fill
                .BarFillGradientOrientation = XYChartNet.XYChartNETCtl.OrientationOptions.Vertical
                .BarFillGradientStartColor = System.Drawing.Color.DarkRed
                .BarFillGradientEndColor = System.Drawing.Color.LightSalmon

            End With

            With .Profile(1)
                .YScale = 0
                .XScale = 0
                .NumSamples = 15
                .LineOption = XYChartNet.XYChartNETCtl.LineOptions.Off
                .MarkerOption = XYChartNet.XYChartNETCtl.LineOptions.Off
                .Label = "Profile 1"
                .ChartFeatureType = XYChartNet.XYChartNETCtl.ChartFeatureOptions.Bar
                .BarWidth = 0.5
                ' Profile 1's values run from 75 up to just under 145, so with a reference of 100
                ' some samples fall below it and some above, unlike profile 0.
                .BarReference = 100
                .BarBorderColor = System.Drawing.Color.DarkBlue
                .BarFillGradientOption = XYChartNet.XYChartNETCtl.GradientOptions.Fill
                .BarFillGradientOrientation = XYChartNet.XYChartNETCtl.OrientationOptions.Vertical
                .BarFillGradientStartColor = System.Drawing.Color.DarkCyan
                .BarFillGradientEndColor = System.Drawing.Color.LightCyan
            End With

            'Profile Data

            ReDim dblXY(.Profile(0).NumSamples - 1, 2 * .NumProfiles - 1)

            'Profile Data
            ' Profile Data
            For ii = 0 To .Profile(0).NumSamples - 1
                ' Here X starts at 1 and runs to 15, rather than starting at 0 as in Display17.
                dblXY(ii, 0) = (ii + 1) * 1
                dblXY(ii, 1) = 70! * Rnd()

                ' Profile 1 reuses profile 0's X value, so both profiles have a bar at each of the
                ' same X positions.
                dblXY(ii, 2) = dblXY(ii, 0)
                ' 70 * Rnd() + 75 yields values in [75, 145). A draw of 0.5 gives 110, which is 10
                ' above the reference, while a draw of 0.2 gives 89, which is 11 below it.
                dblXY(ii, 3) = 70! * Rnd() + 75
            Next

            .ChartData = dblXY

            .Refresh()
        End With
        UpdateCheckboxStatus()
        ' The description reads BarReference back from the control, so it shows the values the
        ' control holds after setup rather than repeating literals.
        txtDescription.Text = "Bars" + vbCrLf + vbCrLf + _
                              "Profile 0: BarReference = " + XyChartNETCtl1.Profile(0).BarReference.ToString + _
                              vbCrLf + "Profile 1: BarReference = " + XyChartNETCtl1.Profile(1).BarReference.ToString

        Exit Sub
ErrorHandler:
        ErrorHandler("", vbOKOnly, True)
        Resume Next
    End Sub

    ''' <summary>
    ''' Shows one profile drawn as bars, with its line and NoteHead markers also left on, on a
    ''' single X and Y scale.
    ''' </summary>
    Private Sub Display22()
        On Error GoTo ErrorHandler
        DisableTrendPanel()
        DisplayProfileValues = False
        tlpScrollbars.Visible = True
        Dim dblXY(,) As Double
        Dim ii As Short
        With XyChartNETCtl1
            .NumProfiles = 1
            .NumYScales = 1
            .NumXScales = 1
            .Toolbar.Visible = True

            'Chart
            .BackColor = System.Drawing.Color.Lavender
            .Plot.BackColor = System.Drawing.Color.Transparent
            .Plot.Border.LineOption = XYChartNet.XYChartNETCtl.LineOptions.Off
            .Scrollbars.HorizontalVisible = False
            .Scrollbars.VerticalVisible = False
            With .Gradient
                .GradientOption = XYChartNet.XYChartNETCtl.GradientOptions.Fill
                .Orientation = XYChartNet.XYChartNETCtl.OrientationOptions.Vertical
                .StartColor = System.Drawing.Color.Lavender
                .EndColor = System.Drawing.Color.LightSteelBlue
            End With

            'Legend
            With .Legend
                .Visible = True
                .BorderVisible = False
                .YScaleVisible = False
            End With

            'Crosshairs
            With .Crosshairs
                .YCoordInLegend = False
                .Color = System.Drawing.Color.Black
                .Width = XYChartNet.XYChartNETCtl.WidthOptions.Medium
                .HorizontalVisible = False
                .CoordsBackcolor = System.Drawing.Color.Yellow
                .YCoordInLegend = True
            End With


            'Y Scales
            With .YAxis(0)
                With .Grid
                    .LineOption = XYChartNet.XYChartNETCtl.LineOptions.On
                    .LineColor = System.Drawing.Color.Green
                End With
                With .Scale
                    .Label = ""
                    .TicksColor = System.Drawing.Color.Green
                    .LabelColor = System.Drawing.Color.Green
                    ' ForceZeroDisplay is set on the Y scale only here and in Display23 within
                    ' this file.
                    .ForceZeroDisplay = True
                    .Visible = True
                End With
            End With

            'X Scales
            With .XAxis(0)
                With .Grid
                    .LineOption = XYChartNet.XYChartNETCtl.LineOptions.On
                    .LineColor = System.Drawing.Color.Green
                End With
                With .Scale
                    .Label = ""
                    .TicksColor = System.Drawing.Color.Green
                    .LabelColor = System.Drawing.Color.Green
                    .Visible = True
                End With
            End With

            'Profile
            ' Profile Characteristics
            With .Profile(0)

                .YScale = 0

                .XScale = 0
                .NumSamples = 15
                ' Line and markers stay on for this profile, unlike every other bar profile in
                ' this file, even though ChartFeatureType is set to Bar below.
                .LineOption = XYChartNet.XYChartNETCtl.LineOptions.On
                .LineWidth = XYChartNet.XYChartNETCtl.WidthOptions.Medium
                .LineStyle = XYChartNet.XYChartNETCtl.StyleOptions.Solid
                .LineColor = System.Drawing.Color.Maroon
                .MarkerOption = XYChartNet.XYChartNETCtl.LineOptions.On
                .MarkerStyle = XYChartNet.XYChartNETCtl.MarkerStyleOptions.NoteHead
                .MarkerSize = 4
                .MarkerFillColor = System.Drawing.Color.Maroon
                .MarkerBorderColor = System.Drawing.Color.Maroon
                .Label = "Profile 0"
                .ChartFeatureType = XYChartNet.XYChartNETCtl.ChartFeatureOptions.Bar
                ' A width of 1 equals the X spacing of 1. No BarReference is assigned, so the
                ' profile uses whatever reference the control already holds.
                .BarWidth = 1
                .BarBorderColor = System.Drawing.Color.Maroon
                .BarFillColor = System.Drawing.Color.LightSalmon
            End With

            'Profile Data
            ReDim dblXY(.Profile(0).NumSamples - 1, 2 * .NumProfiles - 1)

            ' Profile Data
            For ii = 0 To .Profile(0).NumSamples - 1
                dblXY(ii, 0) = ii * 1
                ' Values fall in [0, 100), with X running from 0 to 14 as in Display17.
                dblXY(ii, 1) = 100! * Rnd()
            Next

            .ChartData = dblXY

            .Refresh()
        End With
        UpdateCheckboxStatus()
        txtDescription.Text = cTV_CHILD2_NODE_BARS

        Exit Sub
ErrorHandler:
        ErrorHandler("", vbOKOnly, True)
        Resume Next
    End Sub

    ''' <summary>
    ''' Shows four bar profiles with identical X positions, widths and references. Their values are
    ''' banded, so at every X profile 0 is highest and profile 3 lowest.
    ''' </summary>
    Private Sub Display23()
        On Error GoTo ErrorHandler
        DisableTrendPanel()
        DisplayProfileValues = False
        tlpScrollbars.Visible = True
        Dim dblXY(,) As Double
        Dim ii As Short
        With XyChartNETCtl1
            ' Four profiles make an eight-column data array, with X,Y pairs in columns 0–1, 2–3,
            ' 4–5 and 6–7.
            .NumProfiles = 4
            .NumYScales = 1
            .NumXScales = 1
            .Toolbar.Visible = True

            'Chart
            .BackColor = System.Drawing.Color.Lavender
            .Plot.BackColor = System.Drawing.Color.Transparent
            .Plot.Border.LineOption = XYChartNet.XYChartNETCtl.LineOptions.Off
            .Scrollbars.HorizontalVisible = False
            .Scrollbars.VerticalVisible = False
            With .Gradient
                .GradientOption = XYChartNet.XYChartNETCtl.GradientOptions.Fill
                .Orientation = XYChartNet.XYChartNETCtl.OrientationOptions.Vertical
                .StartColor = System.Drawing.Color.Lavender
                .EndColor = System.Drawing.Color.LightSteelBlue
            End With

            'Legend
            With .Legend
                .Visible = True
                .BorderVisible = False
                .YScaleVisible = False
            End With

            'Crosshairs
            With .Crosshairs
                .YCoordInLegend = False
                .Color = System.Drawing.Color.Black
                .Width = XYChartNet.XYChartNETCtl.WidthOptions.Medium
                .HorizontalVisible = False
                .CoordsBackcolor = System.Drawing.Color.Yellow
                .YCoordInLegend = True
            End With
            'Y Scales
            With .YAxis(0)
                With .Grid
                    .LineOption = XYChartNet.XYChartNETCtl.LineOptions.On
                    .LineColor = System.Drawing.Color.Green
                End With
                With .Scale
                    .Label = ""
                    .TicksColor = System.Drawing.Color.Green
                    .LabelColor = System.Drawing.Color.Green
                    .ForceZeroDisplay = True
                    .Visible = True
                End With
            End With

            'X Scales
            With .XAxis(0)
                With .Grid
                    .LineOption = XYChartNet.XYChartNETCtl.LineOptions.On
                    .LineColor = System.Drawing.Color.Green
                End With
                With .Scale
                    .Label = ""
                    .TicksColor = System.Drawing.Color.Green
                    .LabelColor = System.Drawing.Color.Green
                    .Visible = True
                End With
            End With

            'Profile
            ' Profile Characteristics
            With .Profile(0)
                .YScale = 0
                .XScale = 0
                .NumSamples = 15
                .LineOption = XYChartNet.XYChartNETCtl.LineOptions.Off
                .MarkerOption = XYChartNet.XYChartNETCtl.LineOptions.Off
                .Label = "Profile 0"
                .ChartFeatureType = XYChartNet.XYChartNETCtl.ChartFeatureOptions.Bar
                ' All four profiles use width 0.75 and reference 0, so their bars differ only in
                ' colour and height.
                .BarWidth = 0.75
                .BarReference = 0
                .BarBorderColor = System.Drawing.Color.Maroon
                .BarFillColor = System.Drawing.Color.LightSkyBlue
            End With

            'Profile
            ' Profile Characteristics
            With .Profile(1)
                .YScale = 0
                .XScale = 0
                .NumSamples = 15
                .LineOption = XYChartNet.XYChartNETCtl.LineOptions.Off
                .MarkerOption = XYChartNet.XYChartNETCtl.LineOptions.Off
                .Label = "Profile 1"
                .ChartFeatureType = XYChartNet.XYChartNETCtl.ChartFeatureOptions.Bar
                .BarWidth = 0.75
                .BarReference = 0
                .BarBorderColor = System.Drawing.Color.DarkBlue
                .BarFillColor = System.Drawing.Color.Cyan
            End With

            'Profile
            ' Profile Characteristics
            With .Profile(2)
                .YScale = 0
                .XScale = 0
                .NumSamples = 15
                .LineOption = XYChartNet.XYChartNETCtl.LineOptions.Off
                .MarkerOption = XYChartNet.XYChartNETCtl.LineOptions.Off
                .Label = "Profile 2"
                .ChartFeatureType = XYChartNet.XYChartNETCtl.ChartFeatureOptions.Bar
                .BarWidth = 0.75
                .BarReference = 0
                .BarBorderColor = System.Drawing.Color.DarkMagenta
                .BarFillColor = System.Drawing.Color.MediumTurquoise
            End With

            With .Profile(3)
                .YScale = 0
                .XScale = 0
                .NumSamples = 15
                .LineOption = XYChartNet.XYChartNETCtl.LineOptions.Off
                .MarkerOption = XYChartNet.XYChartNETCtl.LineOptions.Off
                .Label = "Profile 3"
                .ChartFeatureType = XYChartNet.XYChartNETCtl.ChartFeatureOptions.Bar
                .BarWidth = 0.75
                .BarReference = 0
                .BarBorderColor = System.Drawing.Color.MediumVioletRed
                .BarFillColor = System.Drawing.Color.MistyRose
            End With

            'Profile Data

            ReDim dblXY(.Profile(0).NumSamples - 1, 2 * .NumProfiles - 1)

            'Profile Data
            ' Profile Data
            For ii = 0 To .Profile(0).NumSamples - 1
                ' Each profile gets its own band 25 wide: profile 0 in [75, 100), profile 1 in
                ' [50, 75), profile 2 in [25, 50) and profile 3 in [0, 25). Because the bands
                ' never overlap, the order holds at every X; a draw of 0.4 would give 85, 60, 35
                ' and 10 respectively.
                dblXY(ii, 0) = (ii + 1) * 1
                dblXY(ii, 1) = 25! * Rnd() + 75

                ' Profiles 1 to 3 all copy column 0's X, so all four bars share positions 1 to 15.
                dblXY(ii, 2) = dblXY(ii, 0)
                dblXY(ii, 3) = 25! * Rnd() + 50

                dblXY(ii, 4) = dblXY(ii, 0)
                dblXY(ii, 5) = 25! * Rnd() + 25

                dblXY(ii, 6) = dblXY(ii, 0)
                dblXY(ii, 7) = 25! * Rnd() + 0
            Next

            .ChartData = dblXY

            .Refresh()
        End With
        UpdateCheckboxStatus()
        txtDescription.Text = cTV_CHILD3_NODE_BARS

        Exit Sub
ErrorHandler:
        ErrorHandler("", vbOKOnly, True)
        Resume Next
    End Sub

    ''' <summary>
    ''' Shows two horizontal bar profiles, each on its own Y scale, with the Y direction split into
    ''' two stacks of equal height.
    ''' </summary>
    Private Sub Display24()
        On Error GoTo ErrorHandler
        DisableTrendPanel()
        DisplayProfileValues = False
        tlpScrollbars.Visible = True
        Dim dblXY(,) As Double
        Dim ii As Short
        With XyChartNETCtl1
            .NumProfiles = 2
            ' Two Y scales are needed because profile 0 is assigned scale 0 and profile 1 scale 1
            ' further down.
            .NumYScales = 2
            .NumXScales = 1
            ' Stacking is switched on and each of the two stacks is given 50 percent, so together
            ' they add up to the full 100.
            .YStacking = True
            .NumYStacks = 2
            .YStack(0).HeightPercentage = 50.0
            .YStack(1).HeightPercentage = 50.0
            .Toolbar.Visible = True

            'Chart
            .BackColor = System.Drawing.Color.Lavender
            .Plot.BackColor = System.Drawing.Color.Transparent
            .Plot.Border.LineOption = XYChartNet.XYChartNETCtl.LineOptions.Off
            .Scrollbars.HorizontalVisible = False
            .Scrollbars.VerticalVisible = False

            With .Gradient
                .GradientOption = XYChartNet.XYChartNETCtl.GradientOptions.Fill
                .Orientation = XYChartNet.XYChartNETCtl.OrientationOptions.Vertical
                .StartColor = System.Drawing.Color.Lavender
                .EndColor = System.Drawing.Color.LightSteelBlue
            End With
            'Legend
            With .Legend
                .Visible = True
                .BorderVisible = False
                .YScaleVisible = False
            End With
            'Crosshairs
            With .Crosshairs
                .YCoordInLegend = False
                .Color = System.Drawing.Color.Black
                .Width = XYChartNet.XYChartNETCtl.WidthOptions.Medium
                .HorizontalVisible = False
                .CoordsBackcolor = System.Drawing.Color.Yellow
                .YCoordInLegend = True
            End With
            'Y Scales
            With .YAxis(0)
                With .Grid
                    .LineOption = XYChartNet.XYChartNETCtl.LineOptions.On
                    .LineColor = System.Drawing.Color.Green
                End With
                With .Scale
                    ' Both Y scales are fixed manually to 0 through 10. That range covers the Y
                    ' positions 1 to 9 used by the nine samples, with one unit to spare at each
                    ' end.
                    .ScaleMode = XYChartNet.XYChartNETCtl.ScaleModes.Manual
                    .ScaleManualMin = 0.0#
                    .ScaleManualMax = 10.0#
                    .Label = ""
                    .TicksColor = System.Drawing.Color.Green
                    .LabelColor = System.Drawing.Color.Green
                    .Visible = True
                End With
            End With

            With .YAxis(1)
                With .Grid
                    .LineOption = XYChartNet.XYChartNETCtl.LineOptions.On
                    .LineColor = System.Drawing.Color.Green
                End With
                With .Scale
                    .ScaleMode = XYChartNet.XYChartNETCtl.ScaleModes.Manual
                    .ScaleManualMin = 0.0#
                    .ScaleManualMax = 10.0#
                    .Label = ""
                    .TicksColor = System.Drawing.Color.Green
                    .LabelColor = System.Drawing.Color.Green
                    .Visible = True
                End With
            End With


            'X Scales
            With .XAxis(0)
                With .Grid
                    .LineOption = XYChartNet.XYChartNETCtl.LineOptions.On
                    .LineColor = System.Drawing.Color.Green
                End With
                With .Scale
                    .Label = ""
                    .TicksColor = System.Drawing.Color.Green
                    .LabelColor = System.Drawing.Color.Green
                    .Visible = True
                End With
            End With

            'Profile
            ' Profile Characteristics
            With .Profile(0)
                .YScale = 0
                .XScale = 0
                ' Nine samples here instead of fifteen, which keeps the positions inside the
                ' manual 0–10 Y range.
                .NumSamples = 9
                .LineOption = XYChartNet.XYChartNETCtl.LineOptions.Off
                .MarkerOption = XYChartNet.XYChartNETCtl.LineOptions.Off
                .Label = "Profile 0"
                .ChartFeatureType = XYChartNet.XYChartNETCtl.ChartFeatureOptions.Bar
                .BarWidth = 1.0
                ' X values lie in [0, 100), so a reference of 40 falls inside the range; profile 1
                ' uses 60.
                .BarReference = 40.0
                .BarBorderColor = System.Drawing.Color.Maroon
                .BarFillColor = System.Drawing.Color.LightSalmon
                ' With BarHorizontal set, the data below is filled the other way round from the
                ' vertical displays: the random value goes in X and the position in Y.
                .BarHorizontal = True
            End With

            With .Profile(1)
                .YScale = 1
                .XScale = 0
                .NumSamples = 9
                .LineOption = XYChartNet.XYChartNETCtl.LineOptions.Off
                .MarkerOption = XYChartNet.XYChartNETCtl.LineOptions.Off
                .Label = "Profile 1"
                .ChartFeatureType = XYChartNet.XYChartNETCtl.ChartFeatureOptions.Bar
                .BarWidth = 1.0
                .BarReference = 60.0
                .BarBorderColor = System.Drawing.Color.DarkBlue
                .BarFillColor = System.Drawing.Color.Cyan
                .BarHorizontal = True
            End With


            'Profile Data
            ReDim dblXY(.Profile(0).NumSamples - 1, 2 * .NumProfiles - 1)
            For ii = 0 To .Profile(0).NumSamples - 1
                ' Column 0 (X) gets a random value in [0, 100) and column 1 (Y) gets the position
                ' ii + 1, from 1 to 9; profile 1 repeats the pattern in columns 2 and 3.
                dblXY(ii, 0) = 100 * Rnd()
                dblXY(ii, 1) = ii + 1
                dblXY(ii, 2) = 100 * Rnd()
                dblXY(ii, 3) = ii + 1
            Next

            .ChartData = dblXY

            .Refresh()
        End With
        UpdateCheckboxStatus()
        ' As in Display21, the references are read back from the control, so the text shows the
        ' values the control holds after setup.
        txtDescription.Text = "Bars Horizontal" + vbCrLf + vbCrLf + _
                              "Profile 0: BarReference = " + XyChartNETCtl1.Profile(0).BarReference.ToString + _
                              vbCrLf + "Profile 1: BarReference = " + XyChartNETCtl1.Profile(1).BarReference.ToString

        Exit Sub
ErrorHandler:
        ErrorHandler("", vbOKOnly, True)
        Resume Next
    End Sub

End Class
