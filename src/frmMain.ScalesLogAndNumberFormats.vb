' Sets up a third-party chart control for five demos: log scales, mixed log and linear scales,
' prefix and suffix number formats, scientific notation, and a Bode plot. Every Display sub
' follows the same order. It resets the form's trend and scrollbar state, sets the profile and
' scale counts, and styles the legend, crosshairs, axes and profiles. It then assigns the chart
' data, refreshes the chart, syncs the checkboxes and writes the description text. Four subs build
' their own sample array, while the Bode plot uses the shared Data076 array. Each sub sends
' runtime errors to modErrorHandler and then carries on with the next statement.
Option Explicit On

Imports XYChartNet.XYChartNETCtl

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Global Declarations"

    ''' <summary>
    ''' Holds the same text that Display76 uses as its chart title and region name, so the two must
    ''' be edited together if the label changes.
    ''' </summary>
    Private Const cTV_CHILD16_NODE_SCALES As String = "Bode Plot"

#End Region  'Global Declarations

#Region "Display Functions"

#Region "Array Data"

#Region "Y Log, X Log"

    ''' <summary>
    ''' Shows one profile of 100 points with both axes on fixed log scales from 1 to 1000. The X
    ''' values are evenly spaced and the Y values are random, so the grid decades show clearly under
    ''' zoom and pan.
    ''' </summary>
    Private Sub Display72()
        ' Any runtime error jumps to EH below, which reports it and resumes at the following
        ' statement, so one failed property set does not stop the rest of the setup.
        On Error GoTo EH

        ' Disable Trend Buttons and Controls
        DisableTrendPanel()

        ' Not in Time or Cycle So Disable Related Controls
        DisplayProfileValues = False

        ' Not in Cycle So Disable Related Controls
        tlpScrollbars.Visible = True

        ' The profile and Y scale counts are set first, before the blocks below that index
        ' YAxis(0), XAxis(0) and Profile(0) and size the data array from them.
        With XyChartNETCtl1
            ' Define # of Profiles
            .NumProfiles = 1

            ' Define Y Axes
            .NumYScales = 1

            ' Toolbar
            .Toolbar.Visible = True

            ' Configure Zoom Window
            .ZoomWindowColor = Color.White

            ' Modify Background Colors
            .BackColor = Color.DimGray
            ' The control's outer background and the plot area share one colour, so the plot
            ' border is switched off just below to avoid a visible edge.
            .Plot.BackColor = Color.DimGray

            ' Draw Plot Border
            .Plot.Border.LineOption = LineOptions.Off

            '********************************************************************
            'Configure Legend Style Options
            '********************************************************************
            With .Legend
                .Visible = True
                .BorderVisible = False
                .YScaleVisible = False
            End With

            '********************************************************************
            'Configure Crosshairs
            '********************************************************************
            With .Crosshairs
                .YCoordInLegend = True
                .Color = Color.White
                .VerticalVisible = True
                ' Only the vertical crosshair line is drawn, and YCoordInLegend above routes its Y
                ' reading into the legend.
                .HorizontalVisible = False
                .CoordsBackcolor = Color.Green
                .Width = WidthOptions.Medium
            End With

            '********************************************************************
            'Configure Y Scales
            '********************************************************************
            With .YAxis(0)
                'Grid Lines
                With .Grid
                    .LineOption = LineOptions.On
                    .LineStyle = StyleOptions.Dot
                    .LineColor = Color.Lime
                End With

                'Physical Scale
                With .Scale
                    .Label = ""
                    .LabelColor = Color.White
                    .TicksColor = Color.White
                    ' The log scale spans 1 to 1000, which is three powers of ten (1, 10, 100,
                    ' 1000), so the dotted lime grid falls on those decades.
                    .ScaleType = ScaleTypes.Log
                    .ScaleMode = ScaleModes.Manual
                    ' A log scale cannot include zero or negatives, so the manual minimum is 1
                    ' rather than 0, and the data below is offset to stay at or above 1.
                    .ScaleManualMin = 1
                    .ScaleManualMax = 1000
                    .Visible = True
                End With
            End With

            '********************************************************************
            'Configure X Scale
            '********************************************************************
            With .XAxis(0)
                'Grid Lines
                With .Grid
                    .LineOption = LineOptions.On
                    .LineStyle = StyleOptions.Dot
                    .LineColor = Color.Lime
                End With

                'Physical Scale
                With .Scale
                    .Label = ""
                    .LabelColor = Color.White
                    .TicksColor = Color.White
                    ' The X axis uses the same log range as Y, so both axes show identical decade
                    ' spacing.
                    .ScaleType = ScaleTypes.Log
                    .ScaleMode = ScaleModes.Manual
                    .ScaleManualMin = 1
                    .ScaleManualMax = 1000
                    .Visible = True
                End With
            End With

            '********************************************************************
            'Configure Profile Data
            '********************************************************************
            With .Profile(0)
                .YScale = 0
                ' NumSamples is read back below to size the data array and to bound the fill loop,
                ' so changing it here changes both.
                .NumSamples = 100
                .Label = "Profile 1"
                .LineOption = LineOptions.On
                .LineWidth = WidthOptions.Medium
                .LineStyle = StyleOptions.Dot
                .LineColor = Color.Maroon
                .MarkerOption = LineOptions.Off
            End With

            ' Lays out the data as one row per sample and two columns per profile, X then Y. Here
            ' 100 samples and 1 profile give bounds (99, 1), which is 100 rows by 2 columns.
            Dim ArrData(.Profile(0).NumSamples - 1, (2 * .NumProfiles) - 1) As Double

            Dim X As Int16
            ' X is Int16, which is ample for the sample counts used in this file.
            For X = 0 To .Profile(0).NumSamples - 1
                ' Gives X values of 1, 11, 21 and so on up to 991 at row 99, all inside the 1 to
                ' 1000 log range.
                ArrData(X, 0) = (X * 10) + 1
                ' Rnd returns a value in [0, 1), so this yields Y values from 1 up to just under
                ' 1001. The +1 keeps every point off zero, which a log axis cannot plot.
                ArrData(X, 1) = CSng(Rnd() * 1000) + 1
            Next X

            ' The whole array is handed to the control in one assignment, after the profiles are
            ' configured, so the column pairs line up with Profile(0).
            .ChartData = ArrData
            ' Redraws the chart with the new settings and data before the form's checkbox state is
            ' updated.
            .Refresh()

            ' Runs last inside the With block, after the chart already has its new configuration
            ' and data.
            UpdateCheckboxStatus()

        End With

        ' The text panel describes the current demo and is replaced each time a Display sub runs.
        txtDescription.Text = "Y Log, X Log" & vbNewLine & vbNewLine & "Zoom in, scroll, pan, resize the chart and watch how the scales and grids adjust."

        ' Leaves before the EH label so the normal path never runs the error handler.
        Exit Sub

EH:
        ' The empty first argument and the OkOnly style are passed to the shared handler; True is
        ' passed as its third argument.
        Call modErrorHandler.ErrorHandler("", MsgBoxStyle.OkOnly, True)
        ' Resume Next continues with the statement after the one that failed, so a partly
        ' configured chart can still be shown.
        Resume Next
    End Sub

#End Region 'Y Log, X Log

#Region "Multiple Scales"

    ''' <summary>
    ''' Shows a log profile and a linear profile side by side. Each has its own Y and X scale,
    ''' coloured red for log and blue for linear, to compare how the two scale types space the same
    ''' kind of data.
    ''' </summary>
    Private Sub Display73()
        On Error GoTo EH

        ' Disable Trend Buttons and Controls
        DisableTrendPanel()

        ' Not in Time or Cycle So Disable Related Controls
        DisplayProfileValues = False

        ' Not in Cycle So Disable Related Controls
        tlpScrollbars.Visible = True

        ' Two profiles with two Y scales and two X scales let each profile be tied to its own pair
        ' of axes further down.
        With XyChartNETCtl1
            ' Define # of Profiles
            .NumProfiles = 2

            ' Define Y Axes
            .NumYScales = 2

            ' Define X Axes
            .NumXScales = 2

            ' Toolbar
            .Toolbar.Visible = True

            ' Modify Background Colors
            .BackColor = Color.Lavender
            ' A lavender outer background with a white plot area makes the plot border, switched
            ' on just below, stand out.
            .Plot.BackColor = Color.White

            ' Draw Plot Border
            .Plot.Border.LineOption = LineOptions.On

            '********************************************************************
            'Configure Legend Style Options
            '********************************************************************
            With .Legend
                .Visible = True
                .BorderVisible = False
                .YScaleVisible = False
            End With

            '********************************************************************
            'Configure Crosshairs
            '********************************************************************
            With .Crosshairs
                .YCoordInLegend = True
                .Color = Color.DarkGreen
                .VerticalVisible = True
                .HorizontalVisible = False
                .CoordsBackcolor = Color.Yellow
                .Width = WidthOptions.Medium
            End With

            '********************************************************************
            'Configure Y Scale 0
            '********************************************************************
            With .YAxis(0)
                'Grid Lines
                With .Grid
                    .LineOption = LineOptions.On
                    .LineStyle = StyleOptions.Dot
                    .LineColor = Color.Green
                End With

                'Physical Scale
                With .Scale
                    .Label = ""
                    .LabelColor = Color.Red
                    .TicksColor = Color.Red
                    ' The red Y scale 0 is log from 1 to 1000 and pairs with the red "Log"
                    ' profile.
                    .ScaleType = ScaleTypes.Log
                    .ScaleMode = ScaleModes.Manual
                    .ScaleManualMin = 1
                    .ScaleManualMax = 1000
                    .Visible = True
                End With
            End With

            '********************************************************************
            'Configure Y Scale 1
            '********************************************************************
            With .YAxis(1)
                'Grid Lines
                With .Grid
                    ' Only scale 0 draws grid lines, so the second scale adds ticks and labels
                    ' without a second, overlapping grid.
                    .LineOption = LineOptions.Off
                End With

                'Physical Scale
                With .Scale
                    ' Y scale 1 is placed on the right so the red log ticks stay on one side and
                    ' the blue linear ticks on the other.
                    .Position = ScalePositionOptions.Right
                    .Label = ""
                    .LabelColor = Color.Blue
                    .TicksColor = Color.Blue
                    ' The linear scale starts at 0, unlike the log scale, and holds the linear
                    ' profile's values from 0 up to 900.
                    .ScaleType = ScaleTypes.Linear
                    .ScaleMode = ScaleModes.Manual
                    .ScaleManualMin = 0
                    .ScaleManualMax = 1000
                    .Visible = True
                End With
            End With

            '********************************************************************
            'Configure X Scale 0
            '********************************************************************
            With .XAxis(0)
                'Grid Lines
                With .Grid
                    .LineOption = LineOptions.On
                    .LineStyle = StyleOptions.Dot
                    .LineColor = Color.Green
                End With

                'Physical Scale
                With .Scale
                    .Label = ""
                    .LabelColor = Color.Red
                    .TicksColor = Color.Red
                    ' X scale 0 mirrors Y scale 0, so the log profile is log in both directions.
                    .ScaleType = ScaleTypes.Log
                    .ScaleMode = ScaleModes.Manual
                    .ScaleManualMin = 1
                    .ScaleManualMax = 1000
                    .Visible = True
                End With
            End With

            '********************************************************************
            'Configure X Scale 1
            '********************************************************************
            With .XAxis(1)
                'Grid Lines
                With .Grid
                    .LineOption = LineOptions.Off
                End With

                'Physical Scale
                With .Scale
                    ' X scale 1 is given the same Right position value used for Y scale 1.
                    .Position = ScalePositionOptions.Right
                    .Label = ""
                    .LabelColor = Color.Blue
                    .TicksColor = Color.Blue
                    ' X scale 1 is linear from 0 to 1000 and carries the linear profile's X
                    ' values, which reach 900.
                    .ScaleType = ScaleTypes.Linear
                    .ScaleMode = ScaleModes.Manual
                    .ScaleManualMin = 0
                    .ScaleManualMax = 1000
                    .Visible = True
                End With
            End With

            '********************************************************************
            'Configure Profile Data
            '********************************************************************
            With .Profile(0)
                ' Profile 0 is bound to Y scale 0 and X scale 0, which are the two red log scales.
                .YScale = 0
                .XScale = 0
                .NumSamples = 30
                .Label = "Log"
                .LineOption = LineOptions.On
                .LineWidth = WidthOptions.Medium
                .LineStyle = StyleOptions.Dot
                .LineColor = Color.Red
                .MarkerOption = LineOptions.Off
            End With

            With .Profile(1)
                ' Profile 1 is bound to scale index 1 on both axes, which are the two blue linear
                ' scales.
                .YScale = 1
                .XScale = 1
                .NumSamples = 30
                .Label = "Linear"
                .LineOption = LineOptions.On
                .LineWidth = WidthOptions.Medium
                .LineStyle = StyleOptions.Dot
                .LineColor = Color.Blue
                .MarkerOption = LineOptions.Off
            End With

            ' Two profiles need four columns: columns 0 and 1 hold X and Y for profile 0, and
            ' columns 2 and 3 hold X and Y for profile 1. With 30 samples the bounds are (29, 3).
            Dim ArrData(.Profile(0).NumSamples - 1, (2 * .NumProfiles) - 1) As Double

            Dim X As Int16
            For X = 0 To .Profile(0).NumSamples - 1
                ' Row 0 is set by hand so the log profile starts at 1,1, the lowest point its log
                ' scales show, while the linear profile starts at the origin 0,0.
                If X = 0 Then
                    ArrData(X, 0) = 1
                    ArrData(X, 1) = 1

                    ArrData(X, 2) = 0
                    ArrData(X, 3) = 0
                Else
                    ' Squares give points that spread out evenly on a log scale. For example X = 1
                    ' gives 4, X = 9 gives 100, and X = 29 gives 900.
                    ArrData(X, 0) = (X + 1) ^ 2
                    ArrData(X, 1) = (X + 1) ^ 2

                    ' The linear profile steps evenly in X, with X = 1 giving 60 and X = 29 giving
                    ' 900, while its Y uses the same squares as the log profile. The same curve
                    ' therefore looks different on the linear axes.
                    ArrData(X, 2) = (X + 1) * 30
                    ArrData(X, 3) = (X + 1) ^ 2
                End If
            Next X

            .ChartData = ArrData
            .Refresh()

            UpdateCheckboxStatus()

        End With

        ' The description is built across continued lines and states that both scale types are
        ' combined.
        txtDescription.Text = "Y Log & Linear, X Log & Linear" & vbNewLine & vbNewLine & _
                              "Combination of log and linear scales are shown.  Zoom in, scroll, pan, resize the chart and watch how the scales and grids adjust."

        Exit Sub

EH:
        Call modErrorHandler.ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Sub

#End Region 'Multiple Scales

#Region "Suffix & Prefix"

    ''' <summary>
    ''' Shows a single profile with markers, where the Y ticks carry a currency prefix and a text
    ''' suffix and the X ticks carry a suffix, to demonstrate NumericFormat.
    ''' </summary>
    Private Sub Display74()
        On Error GoTo EH

        ' Disable Trend Buttons and Controls
        DisableTrendPanel()

        ' Not in Time or Cycle So Disable Related Controls
        DisplayProfileValues = False

        ' Not in Cycle So Disable Related Controls
        tlpScrollbars.Visible = True

        With XyChartNETCtl1
            ' Define # of Profiles
            .NumProfiles = 1

            ' Define Y Axes
            .NumYScales = 1

            ' Define X Axes
            .NumXScales = 1

            ' Toolbar
            .Toolbar.Visible = True

            ' Modify Background Colors
            .BackColor = Color.DarkSlateBlue
            .Plot.BackColor = Color.Lavender

            ' Draw Plot Border
            .Plot.Border.LineOption = LineOptions.Off

            '********************************************************************
            'Configure Legend Style Options
            '********************************************************************
            With .Legend
                .Visible = True
                .BorderVisible = False
                .YScaleVisible = False
            End With

            '********************************************************************
            'Configure Crosshairs
            '********************************************************************
            With .Crosshairs
                .YCoordInLegend = True
                .Color = Color.Black
                .VerticalVisible = True
                .HorizontalVisible = False
                .CoordsBackcolor = Color.Green
                .Width = WidthOptions.Medium
            End With

            '********************************************************************
            'Configure Y Scale 0
            '********************************************************************
            With .YAxis(0)
                'Grid Lines
                With .Grid
                    .LineOption = LineOptions.On
                    .LineStyle = StyleOptions.Dot
                    .LineColor = Color.Green
                End With

                'Physical Scale
                With .Scale
                    .Label = ""
                    .LabelColor = Color.White
                    .TicksColor = Color.White
                    ' fArial10BoldFont is a shared font field used for the tick labels on both
                    ' axes here and in Display75.
                    .TicksFont = fArial10BoldFont
                    ' The manual range 0 to 100 matches the random Y data below, which stays in
                    ' [0, 100).
                    .ScaleMode = ScaleModes.Manual
                    .ScaleManualMin = 0
                    .ScaleManualMax = 100
                    ' The text around the digit placeholders is the prefix and suffix being
                    ' demonstrated. The same string is echoed in the description code sample, so
                    ' the two should change together.
                    .NumericFormat = "$0.0# US"
                    .Visible = True
                End With
            End With

            '********************************************************************
            'Configure X Scale 0
            '********************************************************************
            With .XAxis(0)
                'Grid Lines
                With .Grid
                    .LineOption = LineOptions.On
                    .LineStyle = StyleOptions.Dot
                    .LineColor = Color.Green
                End With

                'Physical Scale
                With .Scale
                    ' Unlike the Y scale, this X scale sets no ScaleMode or manual range here,
                    ' only colours, font and format.
                    .Label = ""
                    .LabelColor = Color.White
                    .TicksColor = Color.White
                    .TicksFont = fArial10BoldFont
                    ' The suffix format for X is also repeated literally in the description text
                    ' below.
                    .NumericFormat = "0.0#k" 'Format Numeric in thousands
                    .Visible = True
                End With
            End With

            '********************************************************************
            'Configure Profile Data
            '********************************************************************
            With .Profile(0)
                .YScale = 0
                .XScale = 0
                .NumSamples = 30
                .Label = "Profile 1"
                .LineOption = LineOptions.On
                .LineWidth = WidthOptions.Medium
                .LineStyle = StyleOptions.Dot
                .LineColor = Color.Maroon
                ' Markers are switched on so each of the 30 points shows as a small filled circle,
                ' with fill and border in the same maroon as the line.
                .MarkerOption = LineOptions.On
                .MarkerStyle = MarkerStyleOptions.Circle
                .MarkerSize = 4
                .MarkerFillColor = Color.Maroon
                .MarkerBorderColor = Color.Maroon
            End With

            Dim ArrData(.Profile(0).NumSamples - 1, (2 * .NumProfiles) - 1) As Double

            Dim X As Int16
            For X = 0 To .Profile(0).NumSamples - 1
                ' The X column is simply the row index, giving 0 through 29.
                ArrData(X, 0) = (X * 1)
                ' Y is random in [0, 100), which fits the manual 0 to 100 Y range.
                ArrData(X, 1) = CSng(Rnd() * 100)
            Next X

            .ChartData = ArrData
            .Refresh()

            UpdateCheckboxStatus()

        End With

        ' The description shows the exact property assignments used above as a code sample, with
        ' doubled quotes producing the literal quote marks inside the string.
        txtDescription.Text = "Suffix & Prefix" & vbNewLine & vbNewLine & _
                              "Add any text before or after the label." & vbNewLine & vbNewLine & _
                              "Code:" & vbNewLine & vbNewLine & _
                              "With XYChartNET" & vbNewLine & _
                              "   .YAxis(0).Scale.NumericFormat = ""$0.0# US""" & vbNewLine & _
                              "   .XAxis(0).Scale.NumericFormat = ""0.0#k""" & vbNewLine & _
                              "End With"

        Exit Sub

EH:
        Call modErrorHandler.ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Sub

#End Region 'Suffix & Prefix

#Region "Scientific Notation"

    ''' <summary>
    ''' Shows 100 random points with a translucent fill under the line, labelling both axes in
    ''' scientific notation: Y is on a log scale from 1 to 1000 and X on a manual range from 0 to
    ''' 1000.
    ''' </summary>
    Private Sub Display75()
        On Error GoTo EH

        ' Disable Trend Buttons and Controls
        DisableTrendPanel()

        ' Not in Time or Cycle So Disable Related Controls
        DisplayProfileValues = False

        ' Not in Cycle So Disable Related Controls
        tlpScrollbars.Visible = True

        With XyChartNETCtl1
            ' Define # of Profiles
            .NumProfiles = 1

            ' Define Y Axes
            .NumYScales = 1

            ' Toolbar
            .Toolbar.Visible = True

            ' Modify Background Colors
            .BackColor = Color.Lavender
            .Plot.BackColor = Color.LightGray

            ' Draw Plot Border
            .Plot.Border.LineOption = LineOptions.Off

            '********************************************************************
            'Configure Legend Style Options
            '********************************************************************
            With .Legend
                .Visible = True
                .BorderVisible = False
                .YScaleVisible = False
            End With

            '********************************************************************
            'Configure Crosshairs
            '********************************************************************
            With .Crosshairs
                .YCoordInLegend = True
                .Color = Color.Yellow
                .VerticalVisible = True
                .HorizontalVisible = False
                .CoordsBackcolor = Color.Yellow
                .Width = WidthOptions.Medium
            End With

            '********************************************************************
            'Configure Y Scale 0
            '********************************************************************
            With .YAxis(0)
                'Grid Lines
                With .Grid
                    .LineOption = LineOptions.On
                    .LineStyle = StyleOptions.Dot
                    .LineColor = Color.DarkGray
                End With

                'Physical Scale
                With .Scale
                    .Label = ""
                    .LabelColor = Color.Black
                    .TicksColor = Color.Black
                    .TicksFont = fArial10BoldFont
                    ' The Y scale combines a log scale type with a scientific format, so the
                    ' decade ticks 1, 10, 100 and 1000 print as exponent values.
                    .ScaleType = ScaleTypes.Log
                    .ScaleMode = ScaleModes.Manual
                    .ScaleManualMin = 1
                    .ScaleManualMax = 1000
                    ' Both axes use the same "0.0E+0" format string, and the description below
                    ' repeats it.
                    .NumericFormat = "0.0E+0"
                    .Visible = True
                End With
            End With

            '********************************************************************
            'Configure X Scale 0
            '********************************************************************
            With .XAxis(0)
                'Grid Lines
                With .Grid
                    .LineOption = LineOptions.On
                    .LineStyle = StyleOptions.Dot
                    .LineColor = Color.DarkGray
                End With

                'Physical Scale
                With .Scale
                    .Label = ""
                    .LabelColor = Color.Black
                    .TicksColor = Color.Black
                    .TicksFont = fArial10BoldFont
                    ' For X only the mode and the 0 to 1000 range are set here. No ScaleType is
                    ' assigned, unlike the Y scale.
                    .ScaleMode = ScaleModes.Manual
                    .ScaleManualMin = 0
                    .ScaleManualMax = 1000
                    .NumericFormat = "0.0E+0"
                    .Visible = True
                End With
            End With

            '********************************************************************
            'Configure Profile Data
            '********************************************************************
            With .Profile(0)
                .YScale = 0
                .XScale = 0
                .NumSamples = 100
                .Label = "Profile 1"
                .LineOption = LineOptions.On
                .LineWidth = WidthOptions.Thin
                .LineStyle = StyleOptions.Dot
                .LineColor = Color.Red
                .MarkerOption = LineOptions.Off
                ' Filling is enabled under the profile. FromArgb(128, 255, 0, 0) is red with an
                ' alpha of 128 out of 255, so the grid stays visible through the fill.
                .FillEnabled = True
                .FillColor = Color.FromArgb(128, 255, 0, 0)
            End With

            Dim ArrData(.Profile(0).NumSamples - 1, (2 * .NumProfiles) - 1) As Double

            Dim X As Int16
            For X = 0 To .Profile(0).NumSamples - 1
                ' X runs from 10 at row 0 to 1000 at row 99, ending exactly at the X scale's
                ' manual maximum.
                ArrData(X, 0) = (X + 1) * 10
                ' The +1 keeps every Y value at 1 or above so all points can appear on the log Y
                ' scale.
                ArrData(X, 1) = CSng(Rnd() * 1000) + 1
            Next X

            .ChartData = ArrData
            .Refresh()

            UpdateCheckboxStatus()

        End With

        ' As in Display74, the description lists the same NumericFormat assignments that the code
        ' above applies.
        txtDescription.Text = "Scientific Notation" & vbNewLine & vbNewLine & _
                              "Code:" & vbNewLine & vbNewLine & _
                              "With XYChartNET" & vbNewLine & _
                              "   .YAxis(0).Scale.NumericFormat = ""0.0E+0""" & vbNewLine & _
                              "   .XAxis(0).Scale.NumericFormat = ""0.0E+0""" & vbNewLine & _
                              "End With"

        Exit Sub

EH:
        Call modErrorHandler.ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Sub

#End Region 'Scientific Notation

#Region "Bode Plot"

    ''' <summary>
    ''' Builds a Bode plot from the prebuilt Data076 array. Gain and phase sit on two vertically
    ''' stacked Y scales that share one log X axis, and a short two-point crossover line is drawn on
    ''' the phase scale.
    ''' </summary>
    Private Sub Display76()
        On Error GoTo EH

        ' Disable Trend Buttons and Controls
        DisableTrendPanel()

        ' Not in Time or Cycle So Disable Related Controls
        DisplayProfileValues = True

        ' Not in Cycle So Disable Related Controls
        tlpScrollbars.Visible = True

        ' Three profiles share two Y scales. YStacking then splits the plot into two stacks of one
        ' scale each, so gain and phase get separate bands instead of overlapping.
        With XyChartNETCtl1
            ' Define # of Profiles
            .NumProfiles = 3

            ' Define Y Axes
            .NumYScales = 2
            ' Toolbar
            .Toolbar.Visible = True

            ' The legend is hidden for this demo, and the crossover profile is also flagged to
            ' stay out of it below.
            .Legend.Visible = False

            '********************************************************************
            'Figure Title
            '********************************************************************
            With .Title
                ' The title text matches cTV_CHILD16_NODE_SCALES at the top of the file.
                .Label = "Bode Plot"
                .Font = fArial12BoldFont
                .Color = Color.Black
            End With

            'Stack All Y Axes on One Side
            .YStacking = True

            '********************************************************************
            'Configure Y Stack Axes
            '********************************************************************
            .NumYStacks = 2

            'Configure Y Axis 1
            .YStack(0).NumYScales = 1

            'Configure Y Axis 2
            .YStack(1).NumYScales = 1

            'Do Not Let Chart Object Control Scrollbars
            .Scrollbars.VerticalVisible = False
            ' Both of the control's own scrollbars are hidden, while the form's tlpScrollbars
            ' panel was made visible at the top of this sub.
            .Scrollbars.HorizontalVisible = False

            ' Modify Background Colors
            .BackColor = Color.White
            .Plot.BackColor = Color.White

            ' Draw Plot Border
            .Plot.Border.LineOption = LineOptions.On
            ' The border is switched on and given a colour, unlike the earlier demos, to frame the
            ' two stacked bands.
            .Plot.Border.LineColor = Color.DarkSlateGray

            '********************************************************************
            'Configure Cursors
            '********************************************************************
            With .Crosshairs
                .YCoordInLegend = True
                .Color = Color.Lime
                .VerticalVisible = True
                .HorizontalVisible = False
                .CoordsBackcolor = Color.Yellow
                .Width = WidthOptions.Medium
            End With

            '********************************************************************
            'Configure Y-Scales
            '********************************************************************
            'Configure Y Axis 1
            With .YAxis(0)
                'Grid Lines
                With .Grid
                    .LineOption = LineOptions.On
                    .LineStyle = StyleOptions.DashDot
                    .LineColor = Color.DarkGray
                End With

                'Physical Scale
                With .Scale
                    .Label = ""
                    .LabelColor = Color.Black
                    .TicksColor = Color.Black
                    ' LabelVertical puts the axis title beside the scale. The horizontal Label is
                    ' left empty, so only the vertical "Gain (dB)" text shows.
                    .LabelVertical = "Gain (dB)"
                    .LabelVerticalColor = Color.Black
                    ' All three scales set TickLabelSpacing to 0.1, and no manual range is set on
                    ' any of them in this sub.
                    .TickLabelSpacing = 0.1
                    .Visible = True
                End With
            End With

            'Configure Y Axis 2
            With .YAxis(1)
                'Grid Lines
                With .Grid
                    .LineOption = LineOptions.On
                    .LineStyle = StyleOptions.DashDot
                    .LineColor = Color.DarkGray
                End With

                'Physical Scale
                With .Scale
                    .Label = ""
                    .LabelColor = Color.Black
                    .TicksColor = Color.Black
                    ' The phase scale gets its own vertical title so each stacked band is named
                    ' separately.
                    .LabelVertical = "Phase (deg)"
                    .LabelVerticalColor = Color.Black
                    .TickLabelSpacing = 0.1
                    .Visible = True
                End With
            End With

            '********************************************************************
            'Configure X-Scale
            '********************************************************************
            With .XAxis(0)
                'Grid Lines
                With .Grid
                    .LineOption = LineOptions.On
                    .LineStyle = StyleOptions.DashDot
                    .LineColor = Color.DarkGray
                End With

                'Physical Scale
                With .Scale
                    .Label = "Frequency (Hz)"
                    .LabelColor = Color.Black
                    .TicksColor = Color.Black
                    ' Frequency runs on a log X scale, the usual axis for a Bode plot. It is
                    ' shared by all three profiles, since none of them sets XScale here.
                    .ScaleType = ScaleTypes.Log
                    .TickLabelSpacing = 0.1
                    .Visible = True
                End With
            End With

            '********************************************************************
            'Configure Profile Data
            '********************************************************************
            'Gain_dB
            With .Profile(0)
                ' Gain is bound to Y scale 0, which is the first stack.
                .YScale = 0
                .NumSamples = 31
                .Label = "Gain"
                .LineOption = LineOptions.On
                .LineWidth = WidthOptions.Medium
                .LineStyle = StyleOptions.Dot
                .LineColor = Color.Navy
                .MarkerOption = LineOptions.Off
                ' Gain and phase both set SplineTension to 0.5, while the crossover line does not
                ' set it.
                .SplineTension = 0.5
            End With

            'Phase_deg
            With .Profile(1)
                ' Phase is bound to Y scale 1, which is the second stack.
                .YScale = 1
                .NumSamples = 31
                .Label = "Phase"
                .LineOption = LineOptions.On
                .LineWidth = WidthOptions.Medium
                .LineStyle = StyleOptions.Dot
                .LineColor = Color.Navy
                .MarkerOption = LineOptions.Off
                .SplineTension = 0.5
            End With


            'Crossover_db & Crossover_Deg
            With .Profile(2)
                ' The crossover line also uses Y scale 1, so it is drawn in the phase band over
                ' the phase curve.
                .YScale = 1
                ' Only two samples are used, one line segment drawn thin, dashed and red so it
                ' reads as a marker rather than data.
                .NumSamples = 2
                .Label = "Crossover"
                .LineOption = LineOptions.On
                .LineWidth = WidthOptions.Thin
                .LineStyle = StyleOptions.Dash
                .LineColor = Color.Red
                .MarkerOption = LineOptions.Off
                ' Excluded from the legend, which is hidden anyway, so it would stay out if the
                ' legend were switched back on.
                .DisplayInLegend = False
            End With

            ' Unlike the other demos, no array is built here. The data comes from Data076, whose
            ' columns are read against the three profiles configured above.
            .ChartData = Data076
            .Refresh()

            ' As in the other Display subs, the checkbox update runs after the refresh.
            UpdateCheckboxStatus()

        End With

        ' The description states the scale layout: two linear Y scales and one log X scale.
        txtDescription.Text = "Bode Plot with 2 Y Linear Scales and 1 X Log Scale"

        ' The normal path leaves here so the error handler below runs only after an error.
        Exit Sub

EH:
        ' Same shared reporting call as the other Display subs.
        Call modErrorHandler.ErrorHandler("", MsgBoxStyle.OkOnly, True)
        ' Execution resumes after the failing statement, so the remaining setup and the
        ' description still run.
        Resume Next
    End Sub

#End Region 'Bode Plot


#End Region  'Array Data

#End Region  'Display Functions

End Class
