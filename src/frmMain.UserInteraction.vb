' Builds four user-interaction sample charts on the form's XyChartNETCtl1 control, one per
' Display12x method. Each method follows the same order: call DisableTrendPanel, set form-level
' flags, set the profile and y-scale counts, style the plot, legend, crosshairs, axes and each
' profile, then assign ChartData, Refresh, call UpdateCheckboxStatus and write the sample's
' instructions into txtDescription. Display121 and Display122 build random data arrays with one x
' column and one y column per profile, while Display123 and Display124 assign the ready-made
' arrays Data066 and Data002. All four share one error path that reports through ErrorHandler and
' resumes at the next statement.
Option Strict On
Option Explicit On
Imports XYChartNet 'imports class modules so not qualified with class name
Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Text of the chart title in Display124; the same words open that sample's txtDescription text
    ''' as a separate literal, so changing this constant leaves the description heading unchanged.
    ''' </summary>
    Private Const cTV_CHILD4_NODE_USER_INTERACTION As String = "Legend Tooltips"

    ''' <summary>
    ''' Sets up the line-drawing sample: one maroon profile of 10 random points on a fixed 0 to 100
    ''' y range and a fixed 37000 to 38000 x range shown with date-time labels, and sets
    ''' bDrawLineEnabled.
    ''' </summary>
    Private Sub Display121()

        ' Any runtime error jumps to the ErrorHandler label at the end; because that handler ends
        ' with Resume Next, a failing assignment is skipped and the rest of the configuration
        ' still runs.
        On Error GoTo ErrorHandler

        ' Row index for the data-building loop.
        Dim r As Integer
        ' Sized by ReDim once the profile count and sample count are known.
        Dim dChartData(,) As Double

        With XyChartNETCtl1

            ' Form-level setup comes first (DisableTrendPanel, then the DisplayProfileValues and
            ' mode flags), before any chart property is touched; every sample in this file keeps
            ' that order.
            DisableTrendPanel()

            ' False here; Display123 is the only sample in this file that sets it True.
            DisplayProfileValues = False

            ' This is the only method here that sets bDrawLineEnabled, and it is set True and not
            ' cleared within the method, matching the line-drawing instructions written to
            ' txtDescription.
            bDrawLineEnabled = True

            'configure scrollbars for performance & other reasons
            '-------------------------------------------------------------
            tlpScrollbars.Visible = True

            ' Counts are set before Profile(0) and YAxis(0) are configured; NumProfiles also sizes
            ' the data array below, which gets 2 * NumProfiles columns.
            .NumProfiles = 1
            .NumYScales = 1

            'configure general XY Chart properties
            '-------------------------------------------------------------
            .Toolbar.Visible = True
            .BackColor = Color.SteelBlue

            'configure Plot 
            '-------------------------------------------------------------
            With .Plot
                .BackColor = Color.White
                .Border.LineOption = XYChartNET.XYChartNETCtl.LineOptions.Off
            End With

            'configure Legend
            With .Legend
                .Visible = True
                .BorderVisible = False
                .YScaleVisible = False
            End With

            'configure Crosshairs
            '-------------------------------------------------------------
            With .Crosshairs
                .Color = Color.DimGray
                .CoordsBackcolor = Color.DimGray
                .Width = XYChartNET.XYChartNETCtl.WidthOptions.Medium
                ' Only the vertical crosshair line is shown; the horizontal one is turned off in
                ' every sample in this file.
                .HorizontalVisible = False
                .VerticalVisible = True
                .YCoordInLegend = True
            End With

            'turn off the scrollbar so KeyPreview works for Left/Right arrow keys
            With .Scrollbars
                .HorizontalVisible = False
                .VerticalVisible = False
            End With

            'configure y-scale properties
            '-------------------------------------------------------------
            With .YAxis(0)

                'configure y-scale grid lines
                With .Grid
                    .LineOption = XYChartNET.XYChartNETCtl.LineOptions.On
                    .LineColor = Color.LightGray
                End With

                'configure y-scale of this y-scale
                With .Scale
                    .TicksColor = Color.White
                    .LabelColor = Color.White
                    ' Manual mode pins the y range to 0 through 100, which contains every
                    ' generated y value (45 up to just below 95).
                    .ScaleMode = XYChartNET.XYChartNETCtl.ScaleModes.Manual
                    .ScaleManualMin = 0
                    .ScaleManualMax = 100
                    .Visible = True
                End With

            End With

            'configure x-scale properties
            '-------------------------------------------------------------
            With .XAxis(0)

                'configure grid lines
                With .Grid
                    .LineOption = XYChartNET.XYChartNETCtl.LineOptions.On
                    .LineColor = Color.LightGray
                End With

                'configure x-scale of this x-scale
                With .Scale

                    'configure scale properties for this scale
                    .Label = ""
                    .TicksColor = Color.White
                    .LabelColor = Color.White
                    .TickLabelSpacing = 0
                    ' X values are labelled with this pattern, which uses .NET custom date-time
                    ' specifiers: abbreviated month, two-digit day, four-digit year, then 12-hour
                    ' time with seconds and AM/PM.
                    .FormatStyle = XYChartNet.XYChartNETCtl.FormatStyles.DateTime
                    .DateTimeFormat = "MMM dd, yyyy   hh:mm:ss tt"

                    ' The x range is fixed at 37000 to 38000; the x values built below run from
                    ' 37049 to 37949, so every point lies inside it.
                    .ScaleMode = XYChartNET.XYChartNETCtl.ScaleModes.Manual
                    .ScaleManualMin = 37000
                    .ScaleManualMax = 38000

                    .Visible = True

                End With

            End With

            'configure Profile 0 properties
            '-------------------------------------------------------------
            With .Profile(0)
                .YScale = 0
                ' NumSamples drives both the ReDim row count and the loop bound below, so changing
                ' it here resizes the data consistently.
                .NumSamples = 10
                .LineOption = XYChartNET.XYChartNETCtl.LineOptions.On
                .LineWidth = XYChartNET.XYChartNETCtl.WidthOptions.Thin
                .LineStyle = XYChartNET.XYChartNETCtl.StyleOptions.Solid
                .LineColor = Color.Maroon
                .MarkerOption = XYChartNET.XYChartNETCtl.LineOptions.On
                ' Reads LineColor, so it must come after LineColor is set two lines above; markers
                ' then fill and border in the same maroon as the line.
                .MarkerFillColor = .LineColor
                .MarkerBorderColor = .LineColor
                .MarkerSize = 3
                .MarkerStyle = XYChartNET.XYChartNETCtl.MarkerStyleOptions.Circle
                .Label = "Random 1"
            End With

            'build data array
            '------------------
            ReDim dChartData(.Profile(0).NumSamples - 1, 2 * .NumProfiles - 1)

            'x range
            For r = 0 To .Profile(0).NumSamples - 1

                ' X steps by 100 from 37049: r = 0 gives 0 + 50 + 36999 = 37049 and r = 9 gives
                ' 900 + 50 + 36999 = 37949. The y column gets Rnd() scaled into [45, 95).
                dChartData(r, 0) = (r * 100) + 50 + 36999

                'y range
                dChartData(r, 1) = (Rnd() * (95 - 45)) + 45

            Next

            ' ChartData holds x in column 2p and y in column 2p + 1 for profile p, one row per
            ' sample; here the ReDim bounds (9, 1) give 10 rows by 2 columns.
            .ChartData = dChartData

            'refresh Chart control
            .Refresh()

            ' Called after Refresh, as in every sample in this file.
            UpdateCheckboxStatus()

        End With

        ' Instruction text for this sample; it names Profile(profile_index).DisplayInLegend as the
        ' switch for legend display, while this method itself leaves that property unset.
        Me.txtDescription.Text = "Draw Lines using Mouse Events" & vbCrLf & vbCrLf & _
              "This sample shows how lines can be drawn using the PlotMouseDown, PlotMouseMove and PlotMouseUp events." & vbCrLf & vbCrLf & _
              "Ensure the Crosshairs, Zoom In/Out, or Pan toolbar button is not pressed." & vbCrLf & _
              "Hold the left button down anywhere in the plot area, then drag and release the mouse." & vbCrLf & _
              "Draw as many lines as desired.  Line colors are random." & vbCrLf & vbCrLf & _
              "The lines and their profile values are set to display in the legend if:" & vbCrLf & vbCrLf & _
              "XYChartNET.Profile(profile_index).DisplayInLegend = True" & vbCrLf & vbCrLf & _
              "Set this property to False if you want the lines drawn on the plot area, but not shown in the legend."
        ' Keeps the normal path from falling through into the handler below.
        Exit Sub

ErrorHandler:
        ' Reports the error through the form's ErrorHandler method, passing an empty string, the
        ' OkOnly style and True.
        ErrorHandler("", MsgBoxStyle.OkOnly, True)

        ' Returns to the statement after the one that failed, so one bad property does not stop
        ' the sample from being built; an error inside the loop resumes inside the loop.
        Resume Next
    End Sub

    ''' <summary>
    ''' Sets up the point-moving sample: five random points in profile 0 plus a hidden one-point
    ''' profile 1 labelled Selected that starts on profile 0's first point, and sets
    ''' bMovePointEnabled.
    ''' </summary>
    Private Sub Display122()

        On Error GoTo ErrorHandler

        Dim r As Integer
        Dim dChartData(,) As Double

        With XyChartNETCtl1

            DisableTrendPanel()

            DisplayProfileValues = False

            ' This is the only method here that sets bMovePointEnabled, and it is set True and not
            ' cleared within the method.
            bMovePointEnabled = True

            'configure scrollbars for performance & other reasons
            '-------------------------------------------------------------
            tlpScrollbars.Visible = True

            ' Both profiles share one y scale: profile 0 holds the data and profile 1 is the
            ' one-sample marker profile configured below.
            .NumProfiles = 2
            .NumYScales = 1

            'configure general XY Chart properties
            '-------------------------------------------------------------
            .Toolbar.Visible = True
            .BackColor = Color.SteelBlue

            'configure Plot 
            '-------------------------------------------------------------
            With .Plot
                .BackColor = Color.White
                .Border.LineOption = XYChartNET.XYChartNETCtl.LineOptions.Off
            End With

            'configure Legend
            With .Legend
                .Visible = True
                .BorderVisible = False
                .YScaleVisible = False
            End With

            'configure Crosshairs
            '-------------------------------------------------------------
            With .Crosshairs
                .Color = Color.DimGray
                .CoordsBackcolor = Color.DimGray
                .Width = XYChartNET.XYChartNETCtl.WidthOptions.Medium
                .HorizontalVisible = False
                .VerticalVisible = True
                .YCoordInLegend = True
            End With

            'turn off the scrollbar so KeyPreview works for Left/Right arrow keys
            '-----------------------------------------------------------------------
            With .Scrollbars
                .HorizontalVisible = False
                .VerticalVisible = False
            End With

            'configure y-scale properties
            '-------------------------------------------------------------
            With .YAxis(0)

                'configure y-scale grid lines
                With .Grid
                    .LineOption = XYChartNET.XYChartNETCtl.LineOptions.On
                    .LineColor = Color.LightGray
                End With

                'configure y-scale of this y-scale
                With .Scale
                    ' Unlike Display121, neither axis gets a ScaleMode or manual range here, so
                    ' both axes keep whatever scale mode the control already holds.
                    .TicksColor = Color.White
                    .LabelColor = Color.White
                    .Visible = True
                End With

            End With

            'configure x-scale properties
            '-------------------------------------------------------------
            With .XAxis(0)

                'configure grid lines
                With .Grid
                    .LineOption = XYChartNET.XYChartNETCtl.LineOptions.On
                    .LineColor = Color.LightGray
                End With

                'configure x-scale of this x-scale
                With .Scale

                    'configure scale properties for this scale
                    .Label = ""
                    .TicksColor = Color.White
                    .LabelColor = Color.White
                    .TickLabelSpacing = 0
                    .Visible = True

                End With

            End With

            'configure Profile 0 properties
            '-------------------------------------------------------------
            With .Profile(0)
                .YScale = 0
                ' Five samples, so the ReDim below gives rows 0 to 4 and x values 10, 20, 30, 40
                ' and 50.
                .NumSamples = 5
                .LineOption = XYChartNET.XYChartNETCtl.LineOptions.On
                .LineWidth = XYChartNET.XYChartNETCtl.WidthOptions.Thin
                .LineStyle = XYChartNET.XYChartNETCtl.StyleOptions.Solid
                .LineColor = Color.DarkRed
                .MarkerOption = XYChartNET.XYChartNETCtl.LineOptions.On
                .MarkerFillColor = .LineColor
                .MarkerBorderColor = .LineColor
                .MarkerSize = 3
                .MarkerStyle = XYChartNET.XYChartNETCtl.MarkerStyleOptions.Circle
                .Label = "Random 1"
            End With

            With .Profile(1)
                .YScale = 0
                ' One sample only: row 0 is the only row filled in profile 1's columns 2 and 3;
                ' rows 1 to 4 of those columns keep their default 0.
                .NumSamples = 1
                ' Marker-only, with no connecting line and a larger marker (5 against profile 0's
                ' 3) with black fill and a dark-red border, so it is set apart from profile 0's
                ' dark-red markers when shown.
                .LineOption = XYChartNET.XYChartNETCtl.LineOptions.Off
                .MarkerOption = XYChartNET.XYChartNETCtl.LineOptions.On
                .MarkerFillColor = Color.Black
                .MarkerBorderColor = Color.DarkRed
                .MarkerSize = 5
                .Label = "Selected"
                ' Starts hidden and out of the legend, since Visible and DisplayInLegend are both
                ' False.
                .Visible = False
                .DisplayInLegend = False
            End With

            'build data array
            '------------------
            ReDim dChartData(.Profile(0).NumSamples - 1, 2 * .NumProfiles - 1)

            'x range
            For r = 0 To .Profile(0).NumSamples - 1

                ' x = (r + 1) * 10, so r = 0 to 4 gives 10 to 50; y is random in [45, 95). The
                ' ReDim above is (4, 3): 5 rows and 4 columns for two profiles.
                dChartData(r, 0) = (r + 1) * 10
                'y range
                dChartData(r, 1) = (Rnd() * (95 - 45)) + 45

            Next

            ' Columns 2 and 3 are profile 1's x,y pair; copying profile 0's first point there
            ' places the Selected marker exactly on that point.
            dChartData(0, 2) = dChartData(0, 0)
            dChartData(0, 3) = dChartData(0, 1)

            .ChartData = dChartData

            'refresh Chart control
            .Refresh()

            UpdateCheckboxStatus()

        End With

        ' Instruction text; the dragging itself is described as event-driven, and this method only
        ' prepares the chart and flag.
        Me.txtDescription.Text = "Move Data Points using Mouse Events" & vbCrLf & vbCrLf & _
               "This sample shows how data points can be moved using the PlotMouseDown, PlotMouseMove and PlotMouseUp events." & vbCrLf & vbCrLf & _
               "Ensure the Crosshairs, Zoom In/Out, or Pan toolbar button is not pressed." & vbCrLf & _
               "Position the mouse pointer over any data point.  Click and drag to move the selected data point."
        ' Keeps the normal path out of the handler.
        Exit Sub

ErrorHandler:
        ErrorHandler("", MsgBoxStyle.OkOnly, True)

        ' Same resume-and-continue handling as Display121.
        Resume Next
    End Sub

    ''' <summary>
    ''' Sets up the units sample: five profiles from Data066, each on its own y scale, split into
    ''' two y stacks of three and two scales over a fixed 0 to 3 x range, with the legend hidden.
    ''' </summary>
    Private Sub Display123()

        On Error GoTo ErrorHandler

        With XyChartNETCtl1

            DisableTrendPanel()

            ' The only sample in this file that turns DisplayProfileValues on.
            DisplayProfileValues = True

            'configure scrollbars for performance & other reasons
            '-------------------------------------------------------------
            tlpScrollbars.Visible = True

            ' One y scale per profile: Profile(p).YScale = p below for p = 0 to 4, so five scales
            ' are configured.
            .NumProfiles = 5
            .NumYScales = 5

            'configure general XY Chart properties
            '-------------------------------------------------------------
            .Toolbar.Visible = True
            .BackColor = Color.Lavender

            'configure Plot 
            '-------------------------------------------------------------
            With .Plot
                .BackColor = Color.White
                .Border.LineOption = XYChartNET.XYChartNETCtl.LineOptions.On
                .Border.LineWidth = XYChartNET.XYChartNETCtl.WidthOptions.Thin
                .Border.LineColor = Color.DarkSlateGray
            End With

            'configure Legend
            With .Legend
                ' The legend is hidden here even though YCoordInLegend is still set True below.
                .Visible = False
                .BorderVisible = False
                .YScaleVisible = False
            End With

            'configure Crosshairs
            '-------------------------------------------------------------
            With .Crosshairs
                .Color = Color.Coral
                .CoordsBackcolor = Color.Yellow
                .Width = XYChartNET.XYChartNETCtl.WidthOptions.Thick
                .HorizontalVisible = False
                .VerticalVisible = True
                .YCoordInLegend = True
            End With

            'turn off the scrollbar so KeyPreview works for Left/Right arrow keys
            '-----------------------------------------------------------------------
            With .Scrollbars
                .HorizontalVisible = False
                .VerticalVisible = False
            End With

            ' Stacking splits the 5 y scales into 3 + 2 across the two stacks, which adds up to
            ' NumYScales = 5, and the two 50 percent heights add up to 100.
            .YStacking = True
            .NumYStacks = 2
            .YStack(0).NumYScales = 3
            .YStack(1).NumYScales = 2

            .YStack(0).HeightPercentage = 50
            .YStack(1).HeightPercentage = 50

            'configure y-scale properties
            '-------------------------------------------------------------
            With .YAxis(0)

                'configure y-scale grid lines
                With .Grid
                    .LineOption = XYChartNET.XYChartNETCtl.LineOptions.On
                    .LineColor = Color.Silver
                End With

                'configure y-scale of this y-scale
                With .Scale
                    ' Label text comes from entry 0 of the Display list for each unit constant;
                    ' each of the five axes uses a different constant.
                    .Label = UnitsUnits(Unit_Distance).Display(0)
                    ' Each y axis gets the same tick and label color as the line of the profile
                    ' assigned to it: red, blue, teal, navy and maroon for scales 0 to 4.
                    .TicksColor = Color.Red
                    .LabelColor = Color.Red
                    .Visible = True
                End With

            End With

            With .YAxis(1)

                'configure y-scale grid lines
                With .Grid
                    ' Only YAxis(0) and YAxis(3) draw grid lines; scales 1, 2 and 4 leave theirs
                    ' off.
                    .LineOption = XYChartNET.XYChartNETCtl.LineOptions.Off
                End With

                'configure y-scale of this y-scale
                With .Scale
                    .Label = UnitsUnits(Unit_Velocity).Display(0)
                    .TicksColor = Color.Blue
                    .LabelColor = Color.Blue
                    .Visible = True
                End With

            End With

            With .YAxis(2)

                'configure y-scale grid lines
                With .Grid
                    .LineOption = XYChartNET.XYChartNETCtl.LineOptions.Off
                End With

                'configure y-scale of this y-scale
                With .Scale
                    .Label = UnitsUnits(Unit_Accel).Display(0)
                    .TicksColor = Color.Teal
                    .LabelColor = Color.Teal
                    .Visible = True
                End With

            End With

            With .YAxis(3)

                'configure y-scale grid lines
                With .Grid
                    .LineOption = XYChartNET.XYChartNETCtl.LineOptions.On
                    .LineColor = Color.Silver
                End With

                'configure y-scale of this y-scale
                With .Scale
                    .Label = UnitsUnits(Unit_Torque).Display(0)
                    .TicksColor = Color.Navy
                    .LabelColor = Color.Navy
                    .Visible = True
                End With

            End With

            With .YAxis(4)

                'configure y-scale grid lines
                With .Grid
                    .LineOption = XYChartNET.XYChartNETCtl.LineOptions.Off
                End With

                'configure y-scale of this y-scale
                With .Scale
                    .Label = UnitsUnits(Unit_Power).Display(0)
                    .TicksColor = Color.Maroon
                    .LabelColor = Color.Maroon
                    .Visible = True
                End With

            End With

            'configure x-scale properties
            '-------------------------------------------------------------
            With .XAxis(0)

                'configure grid lines
                With .Grid
                    .LineOption = XYChartNET.XYChartNETCtl.LineOptions.On
                    .LineColor = Color.Silver
                End With

                'configure x-scale of this x-scale
                With .Scale

                    'configure scale properties for this scale
                    .Label = "Time (s)"
                    .TicksColor = Color.Black
                    .LabelColor = Color.Black
                    ' X is fixed to 0 through 3 on the Time (s) axis, whatever x values Data066
                    ' holds.
                    .ScaleMode = XYChartNET.XYChartNETCtl.ScaleModes.Manual
                    .ScaleManualMin = 0
                    .ScaleManualMax = 3
                    .Visible = True

                End With

            End With

            'configure Profile 0 properties
            '-------------------------------------------------------------
            With .Profile(0)
                .YScale = 0
                ' Each of the five profiles takes 600 samples; under the two-columns-per-profile
                ' layout used in Display121 and Display122, that means 600 rows across 10 columns
                ' of Data066.
                .NumSamples = 600
                .Label = "Position"
                .LineOption = XYChartNET.XYChartNETCtl.LineOptions.On
                .LineWidth = XYChartNET.XYChartNETCtl.WidthOptions.Medium
                .LineStyle = XYChartNET.XYChartNETCtl.StyleOptions.Solid
                .LineColor = Color.Red
                .MarkerOption = XYChartNET.XYChartNETCtl.LineOptions.Off
            End With

            With .Profile(1)
                .YScale = 1
                .NumSamples = 600
                .Label = "Velocity"
                .LineOption = XYChartNET.XYChartNETCtl.LineOptions.On
                .LineWidth = XYChartNET.XYChartNETCtl.WidthOptions.Medium
                .LineStyle = XYChartNET.XYChartNETCtl.StyleOptions.Solid
                .LineColor = Color.Blue
                .MarkerOption = XYChartNET.XYChartNETCtl.LineOptions.Off
            End With

            With .Profile(2)
                .YScale = 2
                .NumSamples = 600
                .Label = "Accel"
                .LineOption = XYChartNET.XYChartNETCtl.LineOptions.On
                .LineWidth = XYChartNET.XYChartNETCtl.WidthOptions.Medium
                .LineStyle = XYChartNET.XYChartNETCtl.StyleOptions.Solid
                .LineColor = Color.Teal
                .MarkerOption = XYChartNET.XYChartNETCtl.LineOptions.Off
            End With

            With .Profile(3)
                .YScale = 3
                .NumSamples = 600
                .Label = "Motor"
                .LineOption = XYChartNET.XYChartNETCtl.LineOptions.On
                .LineWidth = XYChartNET.XYChartNETCtl.WidthOptions.Medium
                .LineStyle = XYChartNET.XYChartNETCtl.StyleOptions.Solid
                .LineColor = Color.Navy
                .MarkerOption = XYChartNET.XYChartNETCtl.LineOptions.Off
            End With

            With .Profile(4)
                .YScale = 4
                .NumSamples = 600
                .Label = "Inverter"
                .LineOption = XYChartNET.XYChartNETCtl.LineOptions.On
                .LineWidth = XYChartNET.XYChartNETCtl.WidthOptions.Medium
                .LineStyle = XYChartNET.XYChartNETCtl.StyleOptions.Solid
                .LineColor = Color.Maroon
                .MarkerOption = XYChartNET.XYChartNETCtl.LineOptions.Off
            End With

            ' No array is built here; the ready-made Data066 array is assigned directly.
            .ChartData = Data066
            .Refresh()
            UpdateCheckboxStatus()

        End With

        ' The text shows handler code that sets Scale.ScaleFactor and calls Redraw; this method
        ' only configures the chart and writes the text.
        Me.txtDescription.Text = "Change Scale Units" & vbCrLf & vbCrLf & _
            "Right-click on any x-scale or y-scale and select different units.  This is done by displaying a configured Context Menu via the XScaleMouseDown and/or YScaleMouseDown events." & vbCrLf & vbCrLf & _
            "Code in the Context Menu click event handler:" & vbCrLf & vbCrLf & _
            "With XYChartNET" & vbCrLf & _
            "   .XAxis(scale_index).Scale.ScaleFactor = dXNewScaleFactor" & vbCrLf & _
            "   .Redraw()   ' Draw chart without changing Zoomed In state" & vbCrLf & _
            "End With"
        ' Keeps the normal path out of the handler.
        Exit Sub

ErrorHandler:
        ErrorHandler("", MsgBoxStyle.OkOnly, True)

        ' Same resume-and-continue handling as the other samples.
        Resume Next
    End Sub

    ''' <summary>
    ''' Sets up the legend-tooltip sample: three profiles from Data002 on one y scale fixed at 0 to
    ''' 8, with a title, fArial12BoldFont on title and ticks, no toolbar and a lavender plot.
    ''' </summary>
    Private Sub Display124()

        'Legend Tooltips

        On Error GoTo ErrorHandler

        With XyChartNETCtl1

            DisableTrendPanel()

            DisplayProfileValues = False

            'draw the chart with some data
            '------------------------------
            tlpScrollbars.Visible = True

            'configure general XY Chart properties
            '-------------------------------------------------------------
            .NumProfiles = 3
            ' All three profiles use YScale 0, so one y scale is enough.
            .NumYScales = 1
            ' The only sample here that hides the toolbar; the other three set it visible.
            .Toolbar.Visible = False
            .BackColor = Color.Lavender

            'configure Plot 
            '-------------------------------------------------------------
            With .Plot
                ' The plot background matches the control's Lavender, unlike the white plots of
                ' the other samples.
                .BackColor = Color.Lavender
                .Border.LineOption = XYChartNET.XYChartNETCtl.LineOptions.Off
            End With

            'configure Legend
            With .Legend
                .Visible = True
                .BorderVisible = False
                .YScaleVisible = False
            End With

            'configure Crosshairs
            '-------------------------------------------------------------
            With .Crosshairs
                .Color = Color.Green
                .CoordsBackcolor = Color.Green
                .Width = XYChartNET.XYChartNETCtl.WidthOptions.Medium
                .HorizontalVisible = False
                .VerticalVisible = True
                .YCoordInLegend = True
            End With

            'configure Title
            '-------------------------------------------------------------
            With .Title
                ' Title text comes from the class constant.
                .Label = cTV_CHILD4_NODE_USER_INTERACTION
                .Font = fArial12BoldFont
                .Color = Color.Black
            End With

            'turn off the scrollbar so KeyPreview works for Left/Right arrow keys
            '-----------------------------------------------------------------------
            With .Scrollbars
                .HorizontalVisible = False
                .VerticalVisible = False
            End With

            'configure y-scale properties
            '-------------------------------------------------------------
            With .YAxis(0)

                'configure y-scale grid lines
                With .Grid
                    .LineOption = XYChartNET.XYChartNETCtl.LineOptions.On
                    .LineColor = Color.DarkGreen
                End With

                'configure y-scale of this y-scale
                With .Scale
                    .LabelVertical = ""
                    .TicksFont = fArial12BoldFont
                    .TicksColor = Color.Black
                    .LabelColor = Color.Black
                    .ScaleMode = XYChartNET.XYChartNETCtl.ScaleModes.Manual
                    .ScaleManualMin = 0
                    .ScaleManualMax = 8
                    ' A manual 0 to 8 range with interval 4 gives scale marks at 0, 4 and 8.
                    .ScaleInterval = 4
                    .Visible = True
                End With

            End With

            'configure x-scale properties
            '-------------------------------------------------------------
            With .XAxis(0)

                'configure grid lines
                With .Grid
                    .LineOption = XYChartNET.XYChartNETCtl.LineOptions.On
                    .LineColor = Color.DarkGreen
                End With

                'configure x-scale of this x-scale
                With .Scale

                    'configure scale properties for this scale
                    .Label = ""
                    .TicksFont = fArial12BoldFont
                    .TicksColor = Color.Black
                    .LabelColor = Color.Black

                    ' X gets the same interval of 4 but no ScaleMode or manual range here, so its
                    ' range follows the control's current mode.
                    .ScaleInterval = 4
                    .Visible = True

                End With

            End With

            'configure Profile 0 properties
            '-------------------------------------------------------------
            With .Profile(0)
                .YScale = 0
                ' All three profiles take 146 samples from Data002.
                .NumSamples = 146
                .Label = "Profile 0"
                .LineOption = XYChartNET.XYChartNETCtl.LineOptions.On
                .LineWidth = XYChartNET.XYChartNETCtl.WidthOptions.Thin
                .LineStyle = XYChartNET.XYChartNETCtl.StyleOptions.Solid
                .LineColor = Color.Blue
                .MarkerOption = XYChartNET.XYChartNETCtl.LineOptions.Off
            End With

            ' The three profiles differ only in label and line color (blue, red, yellow); all
            ' share the same thin solid line with no markers.
            With .Profile(1)
                .YScale = 0
                .NumSamples = 146
                .Label = "Profile 1"
                .LineOption = XYChartNET.XYChartNETCtl.LineOptions.On
                .LineWidth = XYChartNET.XYChartNETCtl.WidthOptions.Thin
                .LineStyle = XYChartNET.XYChartNETCtl.StyleOptions.Solid
                .LineColor = Color.Red
                .MarkerOption = XYChartNET.XYChartNETCtl.LineOptions.Off
            End With

            With .Profile(2)
                .YScale = 0
                .NumSamples = 146
                .Label = "Profile 2"
                .LineOption = XYChartNET.XYChartNETCtl.LineOptions.On
                .LineWidth = XYChartNET.XYChartNETCtl.WidthOptions.Thin
                .LineStyle = XYChartNET.XYChartNETCtl.StyleOptions.Solid
                .LineColor = Color.Yellow
                .MarkerOption = XYChartNET.XYChartNETCtl.LineOptions.Off
            End With

            ' Data002 is assigned as-is; with three profiles the x,y pair layout spans 6 columns,
            ' and 146 rows are used for each profile.
            .ChartData = Data002
            .Refresh()
            UpdateCheckboxStatus()

        End With


        ' Instruction text for the tooltip sample; this method configures only the chart and sets
        ' up no timer or tooltip.
        Me.txtDescription.Text = "Legend Tooltips" & vbCrLf & vbCrLf & _
        "Place the mouse over each profile in the Legend.  After half a second, a tooltip appears." & vbCrLf & vbCrLf & _
        "This is done using the LegendMouseMove event in combination with a Timer control."
        ' Keeps the normal path out of the handler.
        Exit Sub

ErrorHandler:
        ErrorHandler("", MsgBoxStyle.OkOnly, True)

        ' Same resume-and-continue handling as the other samples.
        Resume Next
    End Sub

End Class
