' Each routine here rebuilds the shared chart control XyChartNETCtl1 for one demonstration and
' then writes a matching explanation into txtDescription. All of them follow the same order: reset
' form state, set the profile and scale counts, style the axes and profiles, fill a
' two-dimensional array with an X column and a Y column per profile, assign it to ChartData,
' Refresh, then call UpdateCheckboxStatus. One builds a single marker plot with random gaps for
' hovering. The other two build an identical two-stack chart and differ only in whether the
' chart's toolbar gets custom items or is hidden in favour of the form's ToolBar1.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.io

Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form


#Region "Interactivity"

	''' <summary>
	''' Builds a one-profile, 30-sample chart with circle markers and random gaps so that hovering
	''' over single points can be tried. The chart's own toolbar stays visible because the
	''' description asks the user to check that its crosshairs, zoom and pan buttons are not
	''' pressed.
	''' </summary>
	Private Sub Display125()
		' Any runtime error jumps to the ErrorHandler label at the end, which reports it and
		' resumes at the statement after the failing one.
		On Error GoTo ErrorHandler

        DisableTrendPanel()

		DisplayProfileValues = False

        'Enable scrollbars
        tlpScrollbars.Visible = True

        Dim iSample As Short

        ' Display125 is the only routine in this region that sets this flag, and nothing here sets
        ' it back to False.
        bDataPointHover = True

        'Specify # of profiles
        With XyChartNETCtl1
            ' The counts are set before any Profile, YAxis or XAxis index is used, because the
            ' indexes used below run from 0 to these counts minus one. Here only index 0 is used
            ' for each.
            .NumProfiles = 1
            .NumYScales = 1
            .NumXScales = 1

            .Toolbar.Visible = True

            .BackColor = Color.DarkSlateBlue

            With .Plot
                .BackColor = Color.Lavender
                .Border.LineOption = XYChartNet.XYChartNETCtl.LineOptions.Off
            End With

            With .Legend
                .Visible = True
                .BorderVisible = False
                .YScaleVisible = False
            End With

            With .Crosshairs
                .Color = Color.Black
                .CoordsBackcolor = Color.Green
                .Width = XYChartNet.XYChartNETCtl.WidthOptions.Medium
                .HorizontalVisible = False
                .VerticalVisible = True
                .YCoordInLegend = True
            End With
            With .Title
                .Label = "Hover Over Data Points"
                .Font = fArial12BoldFont
                .Color = Color.White
            End With

            With .YAxis(0)
                With .Grid
                    .LineOption = XYChartNet.XYChartNETCtl.LineOptions.On
                    .LineColor = Color.Green
                End With

                With .Scale
                    .Label = ""
                    .TicksColor = Color.White
                    .LabelColor = Color.White
                    .Visible = True
                End With
            End With

            With .XAxis(0)
                With .Grid
                    .LineOption = XYChartNET.XYChartNETCtl.LineOptions.On
                    .LineColor = Color.Green
                End With

                With .Scale
                    .Label = ""
                    .TicksColor = Color.White
                    .LabelColor = Color.White
                    .Visible = True
                End With
            End With

            With .Profile(0)
                .YScale = 0
                .XScale = 0

                ' NumSamples must be set before the data array is declared, because the array's
                ' row bound is read back from Profile(0).NumSamples.
                .NumSamples = 30
                .Label = "Profile 0"

                .LineOption = XYChartNET.XYChartNETCtl.LineOptions.On
                .LineWidth = XYChartNET.XYChartNETCtl.WidthOptions.Thin
                .LineStyle = XYChartNET.XYChartNETCtl.StyleOptions.Dot
                .LineColor = Color.Maroon

                'Add a circle to the profile
                .MarkerOption = XYChartNet.XYChartNETCtl.LineOptions.On
                ' Size-4 circles, filled and bordered in the line colour, turn each sample into a
                ' visible point to hover over, while the thin dotted line stays in the background.
                .MarkerStyle = XYChartNet.XYChartNETCtl.MarkerStyleOptions.Circle
                .MarkerSize = 4
                .MarkerFillColor = Color.Maroon
                .MarkerBorderColor = Color.Maroon
            End With

            ' The array has one row per sample and two columns per profile. With 30 samples and
            ' one profile this declares dData(0 To 29, 0 To 1), with column 0 holding X and column
            ' 1 holding Y.
            Dim dData(0 To .Profile(0).NumSamples - 1, 0 To 2 * .NumProfiles - 1) As Double

            For iSample = 0 To .Profile(0).NumSamples - 1
                ' X is the sample index itself, so the points sit at X = 0, 1, ..., 29.
                dData(iSample, 0) = iSample * 1

                ' Sample 0 is fixed at Y = 0. Each later sample draws one random number to decide
                ' whether it is a gap and, if it is not, a second, independent one for its value.
                ' About one in five later samples becomes NULL_DATA_VALUE. For example, a first
                ' draw of 0.15 makes a gap, while a first draw of 0.7 followed by a second draw of
                ' 0.42 gives Y = 42.
                If iSample = 0 Then
                    dData(iSample, 1) = 0
                Else
                    'Generate random data
                    If VB.Rnd() <= 0.2 Then
                        dData(iSample, 1) = NULL_DATA_VALUE
                    Else
                        dData(iSample, 1) = 100 * VB.Rnd()
                    End If
                End If
            Next iSample

            ' Assigning the array passes all samples to the control at once, so its column layout
            ' must match the NumProfiles and NumSamples set above.
            .ChartData = dData

            ' The chart is redrawn only after every layout, style and data setting above is in
            ' place, and UpdateCheckboxStatus is called after that redraw.
            .Refresh()

            UpdateCheckboxStatus()
        End With

        ' This text is user guidance only and does not change the chart. It names PlotMouseMove as
        ' the event behind the tooltip.
        txtDescription.Text = "Hover Over Data Points" & vbNewLine & vbNewLine & _
                "Ensure the Crosshairs, Zoom In/Out, or Pan toolbar button is not pressed." & vbNewLine & vbNewLine & _
                "Hold the mouse pointer over a data point.  A tooltip displaying the profile and X & Y values is displayed.  This is done using the PlotMouseMove event."

		' Exit Sub keeps the normal path from falling through into the error handler below.
		Exit Sub

ErrorHandler: 
		ErrorHandler("", MsgBoxStyle.OkOnly, True)
		' Resume Next continues with the statement after the one that raised the error, so one
		' failing property setting still leaves the rest of the chart setup in place. The call
		' goes to the form's ErrorHandler method, which shares its name with the label.
		Resume Next

	End Sub

	''' <summary>
	''' Builds two profiles in two vertically stacked bands, each profile with its own X and Y
	''' scale. It also adds a separator and three custom buttons to the chart's own toolbar, which
	''' is therefore made visible.
	''' </summary>
	Private Sub Display126()
		On Error GoTo ErrorHandler

        DisableTrendPanel()

		DisplayProfileValues = False

        'Enable scrollbars
        tlpScrollbars.Visible = True

        Dim iSample As Short

        'Specify # of profiles
        With XyChartNETCtl1
            ' There are two profiles, each bound to its own Y scale and X scale, so both scale
            ' counts are 2 as well.
            .NumProfiles = 2
            .NumYScales = 2
            .NumXScales = 2

            .Toolbar.Visible = True

            'Add 3 custom buttons - separator, button, checkbutton, button
            With .CustomToolbar
                ' Four items are added in all, and the separator's returned object is discarded.
                ' With Option Strict Off, the object returned by Add is converted to C_tbButton or
                ' C_tbCheckButton at run time. If the item type and the variable type did not
                ' match, that conversion would raise an error, which the handler reports and
                ' skips.
                .Dock = XYChartNET.XYChartNETCtl.CustomToolbarPositionOptions.xyCustomRight

                'Separator
                .Add(XYChartNET.XYChartNETCtl.ToolbarItemTypes.tbSeparator)

                'Button
                Dim objButton1 As XYChartNet.XYChartNETCtl.C_tbButton = .Add(XYChartNET.XYChartNETCtl.ToolbarItemTypes.tbButton)
                With objButton1
                    .Name = "Button"
                    .Enabled = True
                    .ToolTipText = "Custom button 1 tooltip"
                    .Image = imlCustomToolbar.Images("Info")
                End With

                'CheckButton
                Dim objButton2 As XYChartNet.XYChartNETCtl.C_tbCheckButton = .Add(XYChartNet.XYChartNETCtl.ToolbarItemTypes.tbCheckButton)
                ' Unlike a plain button's single Image, a check button carries two images, one for
                ' the checked state and one for the unchecked state.
                With objButton2
                    .Name = "CheckButton"
                    .Enabled = True
                    .ToolTipText = "Custom button 2 tooltip"
                    .CheckedImage = imlCustomToolbar.Images("Checked")
                    .UncheckedImage = imlCustomToolbar.Images("Unchecked")
                End With

                'Button
                Dim objButton3 As XYChartNet.XYChartNETCtl.C_tbButton = .Add(XYChartNET.XYChartNETCtl.ToolbarItemTypes.tbButton)
                With objButton3
                    .Name = "Help"
                    .Enabled = True
                    .ToolTipText = "Custom button 3 tooltip"
                    .Image = imlCustomToolbar.Images("Help")
                End With
            End With

            .ZoomWindowColor = Color.Aquamarine
            ' The chart's own scrollbars are hidden, while the form's tlpScrollbars panel was made
            ' visible at the top of the routine.
            .Scrollbars.VerticalVisible = False
            .Scrollbars.HorizontalVisible = False
            .BackColor = Color.SlateBlue

            ' The plot background is transparent, and the chart's background is given a horizontal
            ' shade from LightSteelBlue to SteelBlue just below.
            .Plot.BackColor = Color.Transparent
            .Plot.Border.LineOption = XYChartNet.XYChartNETCtl.LineOptions.Off

            With .Gradient
                .GradientOption = XYChartNet.XYChartNETCtl.GradientOptions.xyShade
                .Orientation = XYChartNet.XYChartNETCtl.OrientationOptions.Horizontal
                .StartColor = Color.LightSteelBlue
                .EndColor = Color.SteelBlue
            End With

            ' Y stacking splits the plot into NumYStacks bands. Each stack here holds one Y scale,
            ' so the per-stack scale counts add up to NumYScales = 2. The heights of 70 and 30
            ' percent sum to 100, which makes stack 0 a little more than twice the height of stack
            ' 1.
            .YStacking = True

            .NumYStacks = 2

            .YStack(0).NumYScales = 1
            .YStack(1).NumYScales = 1
            .YStack(0).HeightPercentage = 70
            .YStack(1).HeightPercentage = 30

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
                .Width = XYChartNet.XYChartNETCtl.WidthOptions.Medium
            End With

            With .YAxis(0)
                With .Grid
                    .LineOption = XYChartNet.XYChartNETCtl.LineOptions.On
                    .LineStyle = XYChartNet.XYChartNETCtl.StyleOptions.Dot
                    .LineColor = Color.Maroon
                End With

                With .Scale
                    .LabelColor = Color.Maroon
                    .TicksColor = Color.Maroon
                    .TicksFont = fArial14BoldFont
                    ' Manual mode fixes this scale at 0 to 200, a range that contains Profile 0's
                    ' Y values, generated between 25 and 175.
                    .ScaleMode = XYChartNet.XYChartNETCtl.ScaleModes.Manual
                    .ScaleManualMin = 0
                    .ScaleManualMax = 200
                    .Visible = True
                End With
            End With

            With .YAxis(1)
                With .Grid
                    .LineOption = XYChartNet.XYChartNETCtl.LineOptions.On
                    .LineStyle = XYChartNet.XYChartNETCtl.StyleOptions.Dot
                    .LineColor = Color.DarkBlue
                End With

                With .Scale
                    .LabelColor = Color.DarkBlue
                    .TicksColor = Color.DarkBlue
                    .TicksFont = fArial10BoldFont
                    ' This scale is fixed at 0 to 1000 to hold Profile 1's Y values, which fall
                    ' between 75 and 975.
                    .ScaleMode = XYChartNet.XYChartNETCtl.ScaleModes.Manual
                    .ScaleManualMin = 0
                    .ScaleManualMax = 1000
                    .Visible = True
                End With
            End With

            With .XAxis(0)
                With .Grid
                    .LineOption = XYChartNet.XYChartNETCtl.LineOptions.On
                    .LineStyle = XYChartNet.XYChartNETCtl.StyleOptions.Dot
                    .LineColor = Color.Maroon
                End With

                With .Scale
                    .Label = ""
                    .LabelColor = Color.Maroon
                    .TicksColor = Color.Maroon
                    .TicksFont = fArial14BoldFont
                    .Visible = True
                End With
            End With

            With .XAxis(1)
                With .Grid
                    .LineOption = XYChartNet.XYChartNETCtl.LineOptions.On
                    .LineStyle = XYChartNet.XYChartNETCtl.StyleOptions.Dot
                    .LineColor = Color.DarkBlue
                End With

                With .Scale
                    .Label = ""
                    .LabelColor = Color.DarkBlue
                    .TicksColor = Color.DarkBlue
                    .TicksFont = fArial10BoldFont
                    .Visible = True
                End With
            End With

            With .Profile(0)
                .YScale = 0
                .XScale = 0

                .NumSamples = 30
                .Label = "Profile 1"

                .LineOption = XYChartNet.XYChartNETCtl.LineOptions.On
                .LineWidth = XYChartNet.XYChartNETCtl.WidthOptions.Thickest
                .LineStyle = XYChartNet.XYChartNETCtl.StyleOptions.Dot
                .LineColor = Color.Maroon

                .MarkerOption = XYChartNET.XYChartNETCtl.LineOptions.Off

            End With
            ' Profile 1 is tied to scale index 1 on both axes, matching YAxis(1) and XAxis(1)
            ' above. It is given the same 30 samples as Profile 0 because the data array's rows
            ' are sized from Profile(0) alone.
            With .Profile(1)
                .YScale = 1
                .XScale = 1

                .NumSamples = 30
                .Label = "Profile 2"

                .LineOption = XYChartNET.XYChartNETCtl.LineOptions.On
                .LineWidth = XYChartNET.XYChartNETCtl.WidthOptions.Thickest
                .LineStyle = XYChartNET.XYChartNETCtl.StyleOptions.Dot
                .LineColor = Color.DarkBlue

                .MarkerOption = XYChartNET.XYChartNETCtl.LineOptions.Off
            End With

            ' With two profiles this declares dData(0 To 29, 0 To 3). Columns 0 and 1 hold X and Y
            ' for Profile 0, and columns 2 and 3 hold them for Profile 1.
            Dim dData(0 To .Profile(0).NumSamples - 1, 0 To 2 * .NumProfiles - 1) As Double

            For iSample = 0 To .Profile(0).NumSamples - 1
                dData(iSample, 0) = iSample * 1

                ' Rnd returns a value from 0 up to but not including 1, so 150 * Rnd + 25 lies
                ' from 25 up to 175. For example, a draw of 0.5 gives 100.
                dData(iSample, 1) = 150 * VB.Rnd() + 25

                ' Profile 1's X values run in steps of 25, from 0 at sample 0 to 725 at sample 29,
                ' while its Y value, 900 * Rnd + 75, lies from 75 up to 975.
                dData(iSample, 2) = iSample * 25
                dData(iSample, 3) = 900 * VB.Rnd() + 75
            Next iSample

            .ChartData = dData

            .Refresh()

            UpdateCheckboxStatus()
        End With

        ' Chr(34) inserts a double quote so that the listing shows quoted names. This text repeats
        ' the toolbar setup above by hand and needs the same edit whenever that setup changes.
        txtDescription.Text = "Custom Toolbar Buttons" & vbNewLine & vbNewLine & _
                "The XY Chart standard toolbar allows you to add user defined buttons to the chart toolbar." & vbNewLine & vbNewLine & _
                "You can specify an image and tooltip for each button, and for a checkbox button, you can also specify a different image when checked and unchecked." & vbNewLine & vbNewLine & _
                "In this example, we have 4 custom buttons - separator, button, check button and a button.  Click on each button to trigger its button click event." & vbNewLine & vbNewLine & _
                "Code:" & vbNewLine & vbNewLine & _
                "With XYChartNET.CustomToolbar" & vbNewLine & _
                "     .Add(XYChartNet.XYChartNETCtl.ToolbarItemTypes.tbSeparator)" & vbNewLine & vbNewLine & _
                "     Dim objButton1 As XYChartNet.XYChartNETCtl.C_tbButton = .Add(XYChartNet.XYChartNETCtl.ToolbarItemTypes.tbButton)" & vbNewLine & _
                "     With objButton1" & vbNewLine & _
                "         .Name = " & Chr(34) & "Button" & Chr(34) & "" & vbNewLine & _
                "         .Enabled = True" & vbNewLine & _
                "         .ToolTipText = " & Chr(34) & "Custom button 1 tooltip" & Chr(34) & "" & vbNewLine & _
                "         .Image = imlCustomToolbar.Images(" & Chr(34) & "Info" & Chr(34) & ")" & vbNewLine & _
                "     End With" & vbNewLine & vbNewLine & _
                "     Dim objButton2 As XYChartNet.XYChartNETCtl.C_tbCheckButton = .Add(XYChartNet.XYChartNETCtl.ToolbarItemTypes.tbCheckButton)" & vbNewLine & _
                "     With objButton2" & vbNewLine & _
                "         .Name = " & Chr(34) & "CheckButton" & Chr(34) & "" & vbNewLine & _
                "         .Enabled = True" & vbNewLine & _
                "         .ToolTipText = " & Chr(34) & "Custom button 2 tooltip" & Chr(34) & "" & vbNewLine & _
                "         .CheckedImage = imlCustomToolbar.Images(" & Chr(34) & "Checked" & Chr(34) & ")" & vbNewLine & _
                "         .UncheckedImage = imlCustomToolbar.Images(" & Chr(34) & "Unchecked" & Chr(34) & ")" & vbNewLine & _
                "     End With" & vbNewLine & vbNewLine & _
                "     Dim objButton3 As XYChartNet.XYChartNETCtl.C_tbButton = .Add(XYChartNet.XYChartNETCtl.ToolbarItemTypes.tbButton)" & vbNewLine & _
                "     With objButton3" & vbNewLine & _
                "         .Name = " & Chr(34) & "Help" & Chr(34) & "" & vbNewLine & _
                "         .Enabled = True" & vbNewLine & _
                "         .ToolTipText = " & Chr(34) & "Custom button 3 tooltip" & Chr(34) & "" & vbNewLine & _
                "         .Image = imlCustomToolbar.Images(" & Chr(34) & "Help" & Chr(34) & ")" & vbNewLine & _
                "     End With" & vbNewLine & _
                "End With"

		Exit Sub

ErrorHandler: 
		ErrorHandler("", MsgBoxStyle.OkOnly, True)
		Resume Next

	End Sub

	''' <summary>
	''' Builds the same two-stack, two-profile chart as Display126, but hides the chart's built-in
	''' toolbar and shows the form's ToolBar1. No custom toolbar items are added.
	''' </summary>
	Private Sub Display127()
		On Error GoTo ErrorHandler

        DisableTrendPanel()

		DisplayProfileValues = False

        'Enable scrollbars
        tlpScrollbars.Visible = True

        'Enable toolbar
        ToolBar1.Visible = True

        Dim iSample As Short

        'Specify # of profiles
        With XyChartNETCtl1
            .NumProfiles = 2
            .NumYScales = 2
            .NumXScales = 2

            ' With the built-in toolbar hidden, the chart's own buttons are not shown. The
            ' description below lists the chart methods that provide crosshairs, zoom, pan, save
            ' and print from an outside toolbar.
            .Toolbar.Visible = False

            .ZoomWindowColor = Color.Aquamarine
            .Scrollbars.VerticalVisible = False
            .Scrollbars.HorizontalVisible = False
            .BackColor = Color.SlateBlue

            .Plot.BackColor = Color.Transparent
            .Plot.Border.LineOption = XYChartNet.XYChartNETCtl.LineOptions.Off

            With .Gradient
                .GradientOption = XYChartNet.XYChartNETCtl.GradientOptions.xyShade
                .Orientation = XYChartNet.XYChartNETCtl.OrientationOptions.Horizontal
                .StartColor = Color.LightSteelBlue
                .EndColor = Color.SteelBlue
            End With

            ' Stacking, per-stack scale counts and the 70/30 height split are the same as in
            ' Display126, so the two scales again sum to NumYScales = 2.
            .YStacking = True

            .NumYStacks = 2

            .YStack(0).NumYScales = 1
            .YStack(1).NumYScales = 1
            .YStack(0).HeightPercentage = 70
            .YStack(1).HeightPercentage = 30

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
                .Width = XYChartNet.XYChartNETCtl.WidthOptions.Medium
            End With

            With .YAxis(0)
                With .Grid
                    .LineOption = XYChartNet.XYChartNETCtl.LineOptions.On
                    .LineStyle = XYChartNet.XYChartNETCtl.StyleOptions.Dot
                    .LineColor = Color.Maroon
                End With

                With .Scale
                    .LabelColor = Color.Maroon
                    .TicksColor = Color.Maroon
                    .TicksFont = fArial14BoldFont
                    .ScaleMode = XYChartNet.XYChartNETCtl.ScaleModes.Manual
                    .ScaleManualMin = 0
                    .ScaleManualMax = 200
                    .Visible = True
                End With
            End With

            With .YAxis(1)
                With .Grid
                    .LineOption = XYChartNet.XYChartNETCtl.LineOptions.On
                    .LineStyle = XYChartNet.XYChartNETCtl.StyleOptions.Dot
                    .LineColor = Color.DarkBlue
                End With

                With .Scale
                    .LabelColor = Color.DarkBlue
                    .TicksColor = Color.DarkBlue
                    .TicksFont = fArial10BoldFont
                    .ScaleMode = XYChartNet.XYChartNETCtl.ScaleModes.Manual
                    .ScaleManualMin = 0
                    .ScaleManualMax = 1000
                    .Visible = True
                End With
            End With

            With .XAxis(0)
                With .Grid
                    .LineOption = XYChartNet.XYChartNETCtl.LineOptions.On
                    .LineStyle = XYChartNet.XYChartNETCtl.StyleOptions.Dot
                    .LineColor = Color.Maroon
                End With

                With .Scale
                    .Label = ""
                    .LabelColor = Color.Maroon
                    .TicksColor = Color.Maroon
                    .TicksFont = fArial14BoldFont
                    .Visible = True
                End With
            End With

            With .XAxis(1)
                With .Grid
                    .LineOption = XYChartNet.XYChartNETCtl.LineOptions.On
                    .LineStyle = XYChartNet.XYChartNETCtl.StyleOptions.Dot
                    .LineColor = Color.DarkBlue
                End With

                With .Scale
                    .Label = ""
                    .LabelColor = Color.DarkBlue
                    .TicksColor = Color.DarkBlue
                    .TicksFont = fArial10BoldFont
                    .Visible = True
                End With
            End With

            With .Profile(0)
                .YScale = 0
                .XScale = 0

                .NumSamples = 30
                .Label = "Profile 1"

                .LineOption = XYChartNet.XYChartNETCtl.LineOptions.On
                .LineWidth = XYChartNet.XYChartNETCtl.WidthOptions.Thickest
                .LineStyle = XYChartNet.XYChartNETCtl.StyleOptions.Dot
                .LineColor = Color.Maroon

                .MarkerOption = XYChartNET.XYChartNETCtl.LineOptions.Off

            End With
            With .Profile(1)
                .YScale = 1
                .XScale = 1

                .NumSamples = 30
                .Label = "Profile 2"

                .LineOption = XYChartNet.XYChartNETCtl.LineOptions.On
                .LineWidth = XYChartNet.XYChartNETCtl.WidthOptions.Thickest
                .LineStyle = XYChartNet.XYChartNETCtl.StyleOptions.Dot
                .LineColor = Color.DarkBlue

                .MarkerOption = XYChartNET.XYChartNETCtl.LineOptions.Off
            End With

            ' The layout is the same as in Display126: 30 rows and four columns, holding X and Y
            ' for each of the two profiles and filled with the same value ranges.
            Dim dData(0 To .Profile(0).NumSamples - 1, 0 To 2 * .NumProfiles - 1) As Double

            For iSample = 0 To .Profile(0).NumSamples - 1
                dData(iSample, 0) = iSample * 1

                dData(iSample, 1) = 150 * VB.Rnd() + 25

                dData(iSample, 2) = iSample * 25
                dData(iSample, 3) = 900 * VB.Rnd() + 75
            Next iSample

            .ChartData = dData

            .Refresh()

            UpdateCheckboxStatus()
        End With

        ' Lists, one per line, the chart methods that stand in for the hidden toolbar's buttons.
        txtDescription.Text = "Use Your Own Toolbar" & vbNewLine & vbNewLine & _
                "The XY Chart standard toolbar is hidden." & vbNewLine & _
                "Use your own toolbar and still have the full functionality of XY Chart using the following methods:" & vbNewLine & vbNewLine & _
                "  SetCrosshairsMode" & vbNewLine & _
                "  SetZoomMode" & vbNewLine & _
                "  SetZoomOutAll" & vbNewLine & _
                "  SetZoomWindow" & vbNewLine & _
                "  SetPanMode" & vbNewLine & _
                "  SaveChartDataToFile" & vbNewLine & _
                "  PageSetup" & vbNewLine & _
                "  PrintPreview" & vbNewLine & _
                "  PrintChart"

		Exit Sub

ErrorHandler: 
		ErrorHandler("", MsgBoxStyle.OkOnly, True)
		' As in the routines above, a failing statement is reported and skipped, so an error can
		' leave the chart only partly configured.
		Resume Next

	End Sub


#End Region
End Class
