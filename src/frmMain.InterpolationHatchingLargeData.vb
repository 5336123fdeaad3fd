' Five demo screens are set up on one shared chart control: spline interpolation, stair mode, a
' sine/cosine pair, a coordinate-only grid and a one-million-point plot. Each method hides the
' trend panel, turns off profile-value display and shows the scrollbar panel. It then sets the
' profile and scale counts on XyChartNETCtl1 before styling axes and profiles. Most screens then
' fill a two-dimensional Double array, one row per sample and an X/Y column pair per profile,
' assign it to ChartData and call Refresh. Each method ends by syncing the checkboxes and writing
' txtDescription. Runtime errors go to ErrorHandler and then resume at the next statement.
Option Strict Off
Option Explicit On

Imports XYChartNet

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    Private Const cTV_CHILD5_NODE_SCALES_IDX As Integer = 45

    ''' <summary>
    ''' Draws one random data set three times so that only SplineTension differs between the curves:
    ''' 0 on Profile 0, 0.5 on Profile 1 and 1 on Profile 2.
    ''' </summary>
    Private Sub Display91()
        ' Any runtime error in the setup jumps to the ErrorHandler label at the end of the method.
        On Error GoTo ErrorHandler

        DisableTrendPanel()

        DisplayProfileValues = False

        tlpScrollbars.Visible = True

        With XyChartNETCtl1
            ' The counts come first. Profile(0) to Profile(2), YAxis(0) and XAxis(0) below are all
            ' addressed within these counts, and the data array's width is derived from
            ' NumProfiles.
            .NumProfiles = 3
            .NumYScales = 1
            .NumXScales = 1

            .Toolbar.Visible = True

            .ZoomWindowColor = Color.LightSalmon
            .Scrollbars.VerticalVisible = False
            .Scrollbars.HorizontalVisible = False

            .BackColor = Color.SlateBlue
            .Plot.BackColor = Color.Transparent
            .Plot.Border.LineOption = XYChartNETCtl.LineOptions.Off

            With .Gradient
                .GradientOption = XYChartNETCtl.GradientOptions.gtTRANSVERSE
                .StartColor = Color.LightBlue
                .EndColor = Color.LightCyan
                .Orientation = XYChartNETCtl.OrientationOptions.toBOTH
            End With

            With .Legend
                .Visible = True
                .BorderVisible = False
                .YScaleVisible = False
            End With

            With .Crosshairs
                .YCoordInLegend = True
                .Color = Color.Yellow
                .VerticalVisible = True
                .HorizontalVisible = False
                .CoordsBackcolor = Color.Yellow
                .Width = XYChartNETCtl.WidthOptions.Medium
            End With

            'get styles from YScale(0) and apply to all others.
            With .YAxis(0)
                .Grid.LineColor = Color.DarkGray
                With .Scale
                    .LabelColor = Color.Maroon
                    .TicksColor = Color.Maroon
                    .TicksFont = fArial14BoldFont
                    ' A manual 0 to 200 range keeps the axis fixed across redraws. The random Y
                    ' values generated below stay between 25 and 175, so every curve fits inside
                    ' it with margin.
                    .ScaleMode = XYChartNETCtl.ScaleModes.Manual
                    .ScaleManualMin = 0
                    .ScaleManualMax = 200
                    .Visible = True
                End With
            End With

            'get styles from XScale(0) and apply to all others.
            With .XAxis(0)
                .Grid.LineColor = Color.DarkGray
                With .Scale
                    .Label = ""
                    .LabelColor = Color.Maroon
                    .TicksColor = Color.Maroon
                    .TicksFont = fArial14BoldFont
                    .Visible = True
                End With
            End With

            With .Profile(0)
                .YScale = 0
                .XScale = 0
                .NumSamples = 10
                .Label = "Profile 0"
                .LineOption = XYChartNETCtl.LineOptions.On
                .LineWidth = XYChartNETCtl.WidthOptions.Medium
                .LineStyle = XYChartNETCtl.StyleOptions.Solid
                .LineColor = Color.Maroon
                .MarkerOption = XYChartNETCtl.LineOptions.Off

                ' Tension 0 is the baseline curve; the other two profiles differ from this one
                ' only in tension and colour.
                .SplineTension = 0
            End With

            With .Profile(1)
                .YScale = 0
                .XScale = 0
                .NumSamples = 10
                .Label = "Profile 1"
                .LineOption = XYChartNETCtl.LineOptions.On
                .LineWidth = XYChartNETCtl.WidthOptions.Medium
                .LineStyle = XYChartNETCtl.StyleOptions.Solid
                .LineColor = Color.DarkBlue
                .MarkerOption = XYChartNETCtl.LineOptions.Off

                .SplineTension = 0.5!
            End With

            With .Profile(2)
                .YScale = 0
                .XScale = 0
                .NumSamples = 10
                .Label = "Profile 2"
                .LineOption = XYChartNETCtl.LineOptions.On
                .LineWidth = XYChartNETCtl.WidthOptions.Medium
                .LineStyle = XYChartNETCtl.StyleOptions.Solid
                .LineColor = Color.DarkGreen
                .MarkerOption = XYChartNETCtl.LineOptions.Off

                .SplineTension = 1
            End With

            ' The array is NumSamples by 2 × NumProfiles, here 10 × 6. Column 2p holds the X
            ' values and column 2p+1 the Y values of profile p. All three profiles read their
            ' sample count from Profile(0), which works because each one is set to 10.
            Dim dDemoArray(.Profile(0).NumSamples - 1, 2 * .NumProfiles - 1) As Double
            ' The loop runs from 0 to 9. X steps by 5, giving 0, 5, … 45. Y is 150 × Rnd + 25, and
            ' Rnd lies in [0, 1), so Y falls in [25, 175). For example, Rnd = 0.4 gives Y = 85.
            For intI As Short = 0 To .Profile(0).NumSamples - 1
                'X
                dDemoArray(intI, 0) = intI * 5
                'Y
                dDemoArray(intI, 1) = 150 * VBMath.Rnd() + 25
                ' Copying columns 0 and 1 into the pairs for profiles 1 and 2 makes the three
                ' curves share identical points, so any visible difference comes from
                ' SplineTension alone.
                dDemoArray(intI, 2) = dDemoArray(intI, 0)
                dDemoArray(intI, 3) = dDemoArray(intI, 1)
                dDemoArray(intI, 4) = dDemoArray(intI, 0)
                dDemoArray(intI, 5) = dDemoArray(intI, 1)
            Next

            ' The control gets the whole array in one assignment and is then refreshed so the new
            ' data and styles are drawn.
            .ChartData = dDemoArray
            .Refresh()

            UpdateCheckboxStatus()
        End With

        ' The tension values are read back from the control rather than typed in, so the text
        ' always shows what the profiles actually hold.
        txtDescription.Text = "Interpolation" & vbCrLf & vbCrLf & "Profile 0, 1 & 2 use the same data." & "  " &
                               "Just the SplineTension property changes." & vbCrLf & vbCrLf &
                               "- XYChartNET.Profile(0).SplineTension = " & XyChartNETCtl1.Profile(0).SplineTension & vbCrLf &
                               "- XYChartNET.Profile(1).SplineTension = " & XyChartNETCtl1.Profile(1).SplineTension & vbCrLf &
                               "- XYChartNET.Profile(2).SplineTension = " & XyChartNETCtl1.Profile(2).SplineTension

        Exit Sub

' Errors are reported through the form's ErrorHandler routine. Resume Next then continues with the
' statement after the failing one, so one bad property does not stop the rest of the setup.
ErrorHandler:
        ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Sub

    ''' <summary>
    ''' Stacks two filled profiles vertically, one per Y scale, with the same random data. The
    ''' lower-numbered profile draws as a normal line and the other as steps.
    ''' </summary>
    Private Sub Display92()
        On Error GoTo ErrorHandler

        DisableTrendPanel()

        DisplayProfileValues = False

        tlpScrollbars.Visible = True

        With XyChartNETCtl1
            ' Two Y scales are needed because each stacked band below holds exactly one scale.
            ' Profile 0 uses YScale 0 and Profile 1 uses YScale 1.
            .NumProfiles = 2
            .NumYScales = 2
            .NumXScales = 1

            .Toolbar.Visible = True

            .ZoomWindowColor = Color.Orchid
            .Scrollbars.VerticalVisible = False
            .Scrollbars.HorizontalVisible = False

            .BackColor = Color.SlateBlue
            .Plot.BackColor = Color.Transparent
            .Plot.Border.LineOption = XYChartNETCtl.LineOptions.Off

            With .Gradient
                .GradientOption = XYChartNETCtl.GradientOptions.gtTRANSVERSE
                .StartColor = Color.LightGreen
                .EndColor = Color.LightCyan
                .Orientation = XYChartNETCtl.OrientationOptions.toBOTH
            End With

            'Y Stack
            .YStacking = True
            ' The two stacks of one scale each add up to the two Y scales declared above. The
            ' 50/50 heights split the plot evenly, and the percentages total 100.
            .NumYStacks = 2
            .YStack(0).NumYScales = 1
            .YStack(1).NumYScales = 1

            .YStack(0).HeightPercentage = 50
            .YStack(1).HeightPercentage = 50

            With .Legend
                .Visible = True
                .BorderVisible = False
                .YScaleVisible = False
            End With

            With .Crosshairs
                .YCoordInLegend = True
                .Color = Color.Yellow
                .VerticalVisible = True
                .HorizontalVisible = False
                .CoordsBackcolor = Color.Yellow
                .Width = XYChartNETCtl.WidthOptions.Medium
            End With

            'get styles from YScale(0) and apply to all others.
            With .YAxis(0)
                With .Grid
                    .LineOption = XYChartNETCtl.LineOptions.On
                    .LineStyle = XYChartNETCtl.StyleOptions.Solid
                    .LineColor = Color.Maroon
                End With
                ' Both Y axes use the same manual 0 to 200 range, so the two stacked bands are
                ' directly comparable.
                With .Scale
                    .LabelColor = Color.Maroon
                    .TicksColor = Color.Maroon
                    .TicksFont = fArial10BoldFont
                    .ScaleMode = XYChartNETCtl.ScaleModes.Manual
                    .ScaleManualMin = 0
                    .ScaleManualMax = 200
                    .Visible = True
                End With
            End With

            With .YAxis(1)
                With .Grid
                    .LineOption = XYChartNETCtl.LineOptions.On
                    .LineStyle = XYChartNETCtl.StyleOptions.Solid
                    .LineColor = Color.DarkBlue
                End With
                With .Scale
                    .LabelColor = Color.DarkBlue
                    .TicksColor = Color.DarkBlue
                    .TicksFont = fArial10BoldFont
                    .ScaleMode = XYChartNETCtl.ScaleModes.Manual
                    .ScaleManualMin = 0
                    .ScaleManualMax = 200
                    .Visible = True
                End With
            End With

            'get styles from XScale(0) and apply to all others.
            With .XAxis(0)
                'define the XScale gridlines
                With .Grid
                    .LineOption = XYChartNETCtl.LineOptions.On
                    .LineStyle = XYChartNETCtl.StyleOptions.Solid
                    .LineColor = Color.Maroon
                End With
                With .Scale
                    .Label = ""
                    .LabelColor = Color.Maroon
                    .TicksColor = Color.Maroon
                    .TicksFont = fArial10BoldFont
                    .Visible = True
                End With
            End With

            With .Profile(0)
                .YScale = 0
                .XScale = 0
                .NumSamples = 30
                .Label = "Profile 0"
                .LineOption = XYChartNETCtl.LineOptions.On
                .LineWidth = XYChartNETCtl.WidthOptions.Thick
                .LineStyle = XYChartNETCtl.StyleOptions.Solid
                .LineColor = Color.Maroon
                .MarkerOption = XYChartNETCtl.LineOptions.Off

                .FillEnabled = True
                .FillColor = Color.Salmon
                ' StairMode is the only drawing difference from Profile 1 apart from the scale,
                ' colour and fill colour.
                .StairMode = False
            End With

            With .Profile(1)
                .YScale = 1
                .XScale = 0
                .NumSamples = 30
                .Label = "Profile 1"
                .LineOption = XYChartNETCtl.LineOptions.On
                .LineWidth = XYChartNETCtl.WidthOptions.Thick
                .LineStyle = XYChartNETCtl.StyleOptions.Solid
                .LineColor = Color.DarkBlue
                .MarkerOption = XYChartNETCtl.LineOptions.Off

                .FillEnabled = True
                .FillColor = Color.LightSteelBlue
                .StairMode = True
            End With

            ' The array is 30 rows by 2 × 2 = 4 columns. X steps by 1, giving 0 to 29, and Y
            ' follows the same 150 × Rnd + 25 rule as before, so it falls in [25, 175).
            Dim dDemoArray(.Profile(0).NumSamples - 1, 2 * .NumProfiles - 1) As Double
            For intI As Short = 0 To .Profile(0).NumSamples - 1
                'X
                dDemoArray(intI, 0) = intI * 1
                'Y
                dDemoArray(intI, 1) = 150 * VBMath.Rnd() + 25
                ' Profile 1's column pair duplicates Profile 0's, so both bands plot the same
                ' points.
                dDemoArray(intI, 2) = dDemoArray(intI, 0)
                dDemoArray(intI, 3) = dDemoArray(intI, 1)
            Next

            .ChartData = dDemoArray
            .Refresh()

            UpdateCheckboxStatus()
        End With

        ' The StairMode values are read back from the control, so the text reflects the settings
        ' actually applied.
        txtDescription.Text = "Stair Mode" & vbCrLf & vbCrLf & "Profile 0 & 1 use the same data." & "  " &
                               "Just the StairMode property changes." & vbCrLf & vbCrLf &
                               "- XYChartNET.Profile(0).StairMode = " & XyChartNETCtl1.Profile(0).StairMode & vbCrLf &
                               "- XYChartNET.Profile(1).StairMode = " & XyChartNETCtl1.Profile(1).StairMode
        Exit Sub

ErrorHandler:
        ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Sub

    ''' <summary>
    ''' Plots one full period of sine and cosine on a dark background, with the toolbar docked on
    ''' the left.
    ''' </summary>
    Private Sub Display95()

        On Error GoTo ErrorHandler

        DisableTrendPanel()

        DisplayProfileValues = False

        tlpScrollbars.Visible = True

        ' This array is declared without bounds here and sized with ReDim once the profile counts
        ' and sample counts have been set.
        Dim dfOrigin(,) As Double
        Dim intI As Integer

        With XyChartNETCtl1
            .NumProfiles = 2
            .NumXScales = 1
            .NumYScales = 1

            .ZoomWindowColor = Color.Yellow
            .BackColor = Color.Black
            .Plot.Transparent = True
            .Plot.Border.LineOption = XYChartNETCtl.LineOptions.Off

            .Toolbar.Visible = True
            .Toolbar.BackColor = Color.LightSteelBlue
            .Toolbar.Dock = XYChartNETCtl.PositionOptions.Left

            .Legend.Visible = True
            .Legend.BorderVisible = False
            .Legend.YScaleVisible = False

            With .Crosshairs
                .YCoordInLegend = True
                .Color = Color.Yellow
                .Width = XYChartNETCtl.WidthOptions.Medium
                .CoordsBackcolor = Color.Brown
                .HorizontalVisible = False
                .VerticalVisible = True
            End With

            ' The dark grey grid (45, 45, 45) stays faint against the black background while the
            ' white scale labels stay readable.
            With .XAxis(0).Grid
                .LineOption = XYChartNETCtl.LineOptions.On
                .LineColor = Color.FromArgb(45, 45, 45)
            End With
            With .YAxis(0).Grid
                .LineOption = XYChartNETCtl.LineOptions.On
                .LineColor = Color.FromArgb(45, 45, 45)
            End With

            With .XAxis(0).Scale
                .Label = "Time (ms)"
                .LabelColor = Color.White
                .TicksColor = Color.White
            End With

            With .YAxis(0).Scale
                .Visible = True
                .Label = "Volts"
                .LabelColor = Color.White
                .TicksColor = Color.White
            End With

            With .Profile(0)
                .Label = "SINE"
                .YScale = 0
                ' 73 samples cover 0 to 2π in 72 equal steps. Each step is 2π/72, which is 5
                ' degrees.
                .NumSamples = 73
                .LineOption = XYChartNETCtl.LineOptions.On
                .LineWidth = XYChartNETCtl.WidthOptions.Thick
                .LineStyle = XYChartNETCtl.StyleOptions.Solid
                .MarkerOption = XYChartNETCtl.LineOptions.Off
                .LineColor = Color.Blue
            End With

            With .Profile(1)
                .Label = "COSINE"
                .YScale = 0
                .NumSamples = 73
                .LineOption = XYChartNETCtl.LineOptions.On
                .LineWidth = XYChartNETCtl.WidthOptions.Thick
                .LineStyle = XYChartNETCtl.StyleOptions.Solid
                .MarkerOption = XYChartNETCtl.LineOptions.Off
                .LineColor = Color.Red
            End With

            ' The array is 73 rows by 2 × 2 = 4 columns. Columns 0 and 1 hold the sine profile and
            ' columns 2 and 3 the cosine profile.
            ReDim dfOrigin(.Profile(0).NumSamples - 1, 2 * .NumProfiles - 1)
            For intI = 0 To .Profile(0).NumSamples - 1
                ' X is intI / 72 × 2π. For example, intI = 18 gives X = π/2, where sine is 1 and
                ' cosine is about 0. The integer division is exact here because VB's / operator
                ' returns a Double.
                dfOrigin(intI, 0) = ((intI) / (.Profile(0).NumSamples - 1)) * 2 * Math.PI
                dfOrigin(intI, 1) = Math.Sin(((intI) / (.Profile(0).NumSamples - 1)) * 2 * Math.PI)
                ' The cosine X values use Profile(1).NumSamples, which is also 73, so both
                ' profiles share the same X positions.
                dfOrigin(intI, 2) = ((intI) / (.Profile(1).NumSamples - 1)) * 2 * Math.PI
                dfOrigin(intI, 3) = Math.Cos(((intI) / (.Profile(1).NumSamples - 1)) * 2 * Math.PI)
            Next intI

            .ChartData = dfOrigin

            .Refresh()

            UpdateCheckboxStatus()
        End With

        txtDescription.Text = "Hatching" & vbCrLf & vbCrLf &
                              "The hatched Elipse includes a border, and the hatched rectangle does not have a border.  These shapes are drawn on the canvas and are drawn by chart coordinates so that resizing the chart stretches the shapes accordingly."

        Exit Sub

ErrorHandler:
        ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Sub

    ''' <summary>
    ''' Sets up fixed axes with no plotted data, so the chart serves only to read crosshair
    ''' coordinates in kilometres.
    ''' </summary>
    Private Sub Display96()

        On Error GoTo ErrorHandler

        DisableTrendPanel()

        DisplayProfileValues = False

        tlpScrollbars.Visible = True

        With XyChartNETCtl1
            .NumProfiles = 1
            .NumXScales = 1
            .NumYScales = 1

            .BackColor = Color.FromArgb(153, 179, 204)
            .Plot.Transparent = True
            ' The plot is transparent with a grey border, and the grids below are switched off.
            ' This leaves the control's background showing through the plot area.
            .Plot.Border.LineOption = XYChartNETCtl.LineOptions.On
            .Plot.Border.LineColor = Color.Gray

            .Toolbar.Visible = True
            .Toolbar.BackColor = Color.LightSteelBlue
            .Toolbar.Dock = XYChartNETCtl.PositionOptions.Top

            'don't display legend
            .Legend.Visible = False

            'don't display the scrollbars - use the zoom feature instead
            .Scrollbars.HorizontalVisible = False
            .Scrollbars.VerticalVisible = False

            With .Crosshairs
                .YCoordInLegend = True
                .Color = Color.Salmon
                .Width = XYChartNETCtl.WidthOptions.Medium
                .CoordsBackcolor = Color.Salmon
                ' Both crosshair lines are on, so the user can read X and Y together at the
                ' pointer.
                .HorizontalVisible = True
                .VerticalVisible = True
            End With

            With .XAxis(0).Grid
                .LineOption = XYChartNETCtl.LineOptions.Off
                .LineColor = Color.FromArgb(210, 210, 210)
            End With
            With .YAxis(0).Grid
                .LineOption = XYChartNETCtl.LineOptions.Off
                .LineColor = Color.FromArgb(210, 210, 210)
            End With

            'displays a fixed value of 0 to 6000
            With .XAxis(0).Scale
                .Label = "[km]"
                .LabelColor = Color.Black
                .TicksColor = Color.Black
                .ScaleMode = XYChartNETCtl.ScaleModes.Manual
                .ScaleManualMin = 0
                ' A manual range fixes the X axis at 0 to 6000 whatever the data, which matters
                ' because no ChartData is assigned in this method.
                .ScaleManualMax = 6000
            End With

            With .YAxis(0).Scale
                .Visible = True
                .Label = "[km]"
                .LabelColor = Color.Black
                .TicksColor = Color.Black
                .ScaleMode = XYChartNETCtl.ScaleModes.Manual
                .ScaleManualMin = 0
                ' The Y axis is fixed at 0 to 4688, so the two axes together span a 6000 by 4688
                ' area.
                .ScaleManualMax = 4688
            End With

            'this just used to display coordinates
            'no data displayed
            With .Profile(0)
                .Label = "Coordinates"
                .YScale = 0
                ' One sample is enough to keep a profile defined for the crosshair readout.
                ' Nothing fills ChartData here, so no line is plotted.
                .NumSamples = 1
            End With

            .Refresh()

            UpdateCheckboxStatus()
        End With

        ' The description carries only a title and two blank lines.
        txtDescription.Text = "Background Image" & vbCrLf & vbCrLf

        Exit Sub

ErrorHandler:
        ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Sub

    ''' <summary>
    ''' Plots one million noisy cosine points and times how long the control takes to accept and
    ''' draw them. When bSetSampleStep is true, it also resets the profile's SampleStep to 1 and
    ''' shows the SampleStep panel.
    ''' </summary>
    Private Sub Display101(ByVal bSetSampleStep As Boolean)

        On Error GoTo ErrorHandler

        DisableTrendPanel()

        DisplayProfileValues = False

        tlpScrollbars.Visible = True

        'Test data setup for 1 million data points.

        Dim dfOrigin(,) As Double
        Dim intI As Integer

        With XyChartNETCtl1
            .NumProfiles = 1
            .NumYScales = 1
            .NumXScales = 1

            .Toolbar.Visible = True

            .BackColor = Color.Black
            With .Plot
                .BackColor = Color.Black
                .Border.LineOption = XYChartNETCtl.LineOptions.Off
            End With

            With .Legend
                .Visible = True
                .BorderVisible = False
                .YScaleVisible = False
            End With

            With .Crosshairs
                .Color = Color.Lime
                .CoordsBackcolor = Color.DarkSlateBlue
                .Width = XYChartNETCtl.WidthOptions.Medium
                .HorizontalVisible = False
                .VerticalVisible = True
                .YCoordInLegend = True
            End With

            With .Scrollbars
                .HorizontalVisible = False
                .VerticalVisible = False
            End With

            'get styles from XScale(0) and apply to all others.
            With .XAxis(0)
                With .Grid
                    .LineOption = XYChartNETCtl.LineOptions.On
                    .LineColor = Color.DarkGreen
                End With
                With .Scale
                    .Label = ""
                    .TicksColor = Color.White
                    .LabelColor = Color.White
                    .ScaleMode = XYChartNETCtl.ScaleModes.Manual
                    .ScaleManualMin = 0
                    ' The X range is fixed to 0 to 1,000,000. The data below uses X from 0 to
                    ' 999,999, so the curve spans nearly the whole axis.
                    .ScaleManualMax = 1000000
                    .Visible = True
                End With
            End With

            'get styles from YScale(0) and apply to all others.
            With .YAxis(0)
                With .Grid
                    .LineOption = XYChartNETCtl.LineOptions.On
                    .LineColor = Color.DarkGreen
                End With
                With .Scale
                    .Label = ""
                    .TicksColor = Color.White
                    .LabelColor = Color.White
                    .Visible = True
                End With
            End With

            'SampleStep Demo
            With .Profile(0)
                .YScale = 0
                ' A million samples with one X/Y pair each make an array of 1,000,000 × 2 Doubles,
                ' which is about 16 MB.
                .NumSamples = 1000000
                .LineOption = XYChartNETCtl.LineOptions.On
                .LineWidth = XYChartNETCtl.WidthOptions.Thin
                .LineStyle = XYChartNETCtl.StyleOptions.Solid
                .MarkerOption = XYChartNETCtl.LineOptions.Off
                .LineColor = Color.Blue
                .Label = "Random"
                ' When bSetSampleStep is false, SampleStep is left at whatever value the profile
                ' already holds. The description below reads that value back from the control.
                If bSetSampleStep Then
                    .SampleStep = 1
                    ' bInitSampleStep is true only while the combo box text is written and is
                    ' cleared straight afterwards, which marks this text change as coming from
                    ' setup.
                    bInitSampleStep = True
                    cbSampleStep.Text = .SampleStep
                    bInitSampleStep = False
                    tlpSampleStep.Visible = True
                    tlpSampleStep.Refresh()
                End If
                ' This flag matches the data, because column 0 is intI, which strictly increases
                ' row by row.
                .XValuesAlwaysIncreasing = True
            End With

            ' NumProfiles is 1 here, so the array has two columns: X in column 0 and Y in column
            ' 1.
            ReDim dfOrigin(.Profile(0).NumSamples - 1, 2 * .NumProfiles - 1)

            For intI = 0 To .Profile(0).NumSamples - 1
                dfOrigin(intI, 0) = intI
                ' Y is 100 × Rnd + 300 × cos(2π × intI / 500000) + 500. The cosine completes one
                ' period every 500,000 points, so two periods fit in the data, and Y lies in [200,
                ' 900). For example, intI = 250000 gives cos(π) = −1 and Y in [200, 300).
                dfOrigin(intI, 1) = 100 * VBMath.Rnd() + 300 * Math.Cos((intI * 2) * Math.PI / 500000) + 500
            Next intI
        End With

        ' The timing starts after the array has been built, so the reported milliseconds cover
        ' only the ChartData assignment and the Refresh. Generating the data is excluded.
        Dim timer As Stopwatch = New Stopwatch()
        timer.Reset()

        timer.Start()
        XyChartNETCtl1.ChartData = dfOrigin
        XyChartNETCtl1.Refresh()
        timer.Stop()

        UpdateCheckboxStatus()

        ' The elapsed time and the profile's current SampleStep are both read after drawing, so
        ' the text reports the measured run and the step actually in use.
        txtDescription.Text = "1 million data points in " & timer.ElapsedMilliseconds & " ms" & vbCrLf & vbCrLf &
                               "- XYChartNET.Profile(0).SampleStep = " & XyChartNETCtl1.Profile(0).SampleStep & vbCrLf &
                               "- SampleStep is the step value in the profile draw loop.  A higher value decreases the chart's draw time by stepping over profile datapoints." & vbCrLf &
                               "- Once the user zooms in to 20% of the full scale, the profile's SampleStep value is set to 1 so all points are drawn on the chart.  This is done using XYChartNET's ZoomInSelected event."

        Exit Sub

' As in the other screens, an error is reported and execution resumes at the next statement. A
' failure before the timer starts still lets the method reach the description text.
ErrorHandler:
        ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Sub
End Class
