' Builds two demo layouts of the same chart control: fifty two-point profiles spread over five Y
' scales and two X scales, with a legend, crosshairs, a background gradient and a title.
' Display201 places the five Y scales side by side, and Display202 puts each of them in its own Y
' stack. Each routine follows the same order. It resets the form, sets the scale and profile
' counts, styles the axes, styles each profile and maps it to a scale, writes the data cells, then
' refreshes the chart and fills the description box. Both routines share the form's control
' XyChartNETCtl1, the font fArial14BoldFont and the description text box, and each one fully
' rewrites them.
Option Strict Off
Option Explicit On

Imports XYChartNet
Imports XYChartNet.XYChartNETCtl
Imports XYChartDemo.modErrorHandler
Imports System
Imports System.Drawing
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports System.Resources

Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form


    'Constants associated to treeview index for Scales
    '------------------------------------------------
    Private Const cTV_CHILD9_NODE_SCALES_IDX As Integer = 49


    '--------------------------------------------------------------------------------
    'Displays one example - Display Example XY-201
    '--------------------------------------------------------------------------------
    Private Sub Display201()
        ' Short is wide enough here. The loops stop at 49, and the largest column index worked out
        ' below is 49 * 2 + 1 = 99.
        Dim sProfile As Short = 0
        Dim sSample As Short = 0

        ' The handler is armed before the form reset calls, so an error in DisableTrendPanel or
        ' tlpScrollbars is also routed to ErrHandler and then skipped over.
        On Error GoTo ErrHandler
        ' These three form-level steps run before the chart is touched, so the panel, the flag and
        ' the scrollbar area are set the same way whatever the chart setup below does.
        DisableTrendPanel()
        DisplayProfileValues = False
        tlpScrollbars.Visible = True

        With XyChartNETCtl1
            ' 50 profiles, so profiles 0 to 49 exist. The counts are set before the indexed
            ' axes and profiles below, which use XAxis(1), YAxis(4) and Profile(49).
            .NumProfiles = 50
            ' Five Y scales make YAxis(0) to YAxis(4) valid, and two X scales make XAxis(0) and
            ' XAxis(1) valid. Every indexed axis block below depends on these counts.
            .NumYScales = 5
            .NumXScales = 2

            ' The toolbar gives the crosshair and zoom buttons that the description text lists.
            ' The LightGray control colour shows only outside the white plot area set next.
            .Toolbar.Visible = True
            .BackColor = Color.LightGray


            'Plot
            '----
            With .Plot
                .BackColor = Color.White

                With .Border
                    ' The border uses Medium width here, while Display202 uses Thin. That is the
                    ' only difference between the two border blocks.
                    .LineOption = XYChartNET.XYChartNETCtl.LineOptions.On
                    .LineStyle = XYChartNET.XYChartNETCtl.StyleOptions.Solid
                    .LineWidth = XYChartNET.XYChartNETCtl.WidthOptions.Medium
                    .LineColor = Color.DarkSlateGray
                End With
            End With


            'Legend
            '------
            With .Legend
                .Visible = True
                .BorderVisible = True
                ' YScaleVisible shows the scale name in the legend, which lets the fifty profiles
                ' be read grouped by their Y scale.
                .YScaleVisible = True
            End With

            'Crosshairs
            '----------
            With .Crosshairs
                .Color = Color.Red
                .CoordsBackcolor = Color.Yellow
                .Width = XYChartNET.XYChartNETCtl.WidthOptions.Medium
                .HorizontalVisible = True
                .VerticalVisible = True
                ' YCoordInLegend sends the crosshair's Y reading to the legend. The yellow
                ' CoordsBackcolor sets the background behind the crosshair coordinates.
                .YCoordInLegend = True
            End With


            'Gradient
            '--------
            With .Gradient
                ' The double gradient runs horizontally from Lavender to LightSteelBlue behind the
                ' chart. It is drawn under the plot's own white background.
                .GradientOption = XYChartNET.XYChartNETCtl.GradientOptions.DoubleGradient
                .Orientation = XYChartNET.XYChartNETCtl.OrientationOptions.Horizontal
                .StartColor = Color.Lavender
                .EndColor = Color.LightSteelBlue
            End With


            'Title properties
            '------------------
            With .Title
                .Label = "Title"
                ' fArial14BoldFont is a form-level font that both examples reuse, so changing it
                ' changes the title in each of them.
                .Font = fArial14BoldFont
            End With

            'X Axis properties - First X Scale
            '----------------------------------
            With .XAxis(0)
                ' The first X grid is solid and MediumBlue, and the second is dashed and black, so
                ' the two X scales' grid lines can be told apart.
                With .Grid
                    .LineOption = XYChartNET.XYChartNETCtl.LineOptions.On
                    .LineStyle = XYChartNET.XYChartNETCtl.StyleOptions.Solid
                    .LineColor = Color.MediumBlue
                End With
                With .Scale
                    .Label = "X0 Label"
                    .TicksColor = Color.Black
                    .LabelColor = Color.Black
                    ' In Manual mode the axis keeps exactly the ScaleManualMin and ScaleManualMax
                    ' given, instead of fitting itself to the data. Here that range is -1 to 1.
                    .ScaleMode = XYChartNET.XYChartNETCtl.ScaleModes.Manual
                    .ScaleManualMin = -1
                    .ScaleManualMax = 1
                    .Visible = True
                End With
            End With


            'X Axis properties - Second X Scale
            '----------------------------------
            With .XAxis(1)
                With .Grid
                    .LineOption = XYChartNET.XYChartNETCtl.LineOptions.On
                    .LineStyle = XYChartNET.XYChartNETCtl.StyleOptions.Dash
                    .LineColor = Color.Black
                End With
                With .Scale
                    .Label = "X1 Label"
                    .TicksColor = Color.Black
                    .LabelColor = Color.Black
                    .ScaleMode = XYChartNET.XYChartNETCtl.ScaleModes.Manual
                    ' The second X scale covers -2 to 2, twice the range of X0, so the same data
                    ' position appears at different tick values on the two X axes.
                    .ScaleManualMin = -2
                    .ScaleManualMax = 2
                    .Visible = True
                End With
            End With


            'Y Axis properties
            '------------------
            With .YAxis(0)
                'Grid Properties
                With .Grid
                    ' Only Y0 has a solid grid in this example, and Y1 to Y4 use dashed grids, so
                    ' the first scale's grid stands out among five overlapping grids.
                    .LineOption = XYChartNET.XYChartNETCtl.LineOptions.On
                    .LineStyle = XYChartNET.XYChartNETCtl.StyleOptions.Solid
                    .LineColor = Color.MediumBlue
                End With

                'Scale Properties
                With .Scale
                    ' vbNewLine splits the horizontal label over two lines, "Y0" above "Label",
                    ' which keeps each of the five side-by-side scales narrow.
                    .Label = "Y0" & vbNewLine & "Label"
                    .TicksColor = Color.MediumBlue
                    .LabelColor = Color.MediumBlue
                    .LabelVertical = "Y0 Vertical Label"
                    .LabelVerticalColor = Color.MediumBlue
                    .ScaleMode = XYChartNET.XYChartNETCtl.ScaleModes.Manual
                    ' The # suffix makes the literals Doubles. Across the Y axes the manual range
                    ' grows by one per index: axis k spans -(k+1) to k+1, so Y4 spans -5 to 5.
                    .ScaleManualMin = -1.0#
                    .ScaleManualMax = 1.0#
                    .Visible = True
                End With
            End With

            ' Each Y scale has its own colour for ticks, labels and the vertical label. This lets
            ' a scale be matched to its profiles in the legend.
            With .YAxis(1)
                'Grid Properties
                With .Grid
                    .LineOption = XYChartNET.XYChartNETCtl.LineOptions.On
                    .LineStyle = XYChartNET.XYChartNETCtl.StyleOptions.Dash
                    .LineColor = Color.MediumBlue
                End With

                'Scale Properties
                With .Scale
                    .Label = "Y1" & vbNewLine & "Label"
                    .TicksColor = Color.MediumVioletRed
                    .LabelColor = Color.MediumVioletRed
                    .LabelVertical = "Y1 Vertical Label"
                    .LabelVerticalColor = Color.MediumVioletRed
                    .ScaleMode = XYChartNET.XYChartNETCtl.ScaleModes.Manual
                    .ScaleManualMin = -2.0#
                    .ScaleManualMax = 2.0#
                    .Visible = True
                End With
            End With

            With .YAxis(2)
                'Grid Properties
                With .Grid
                    .LineOption = XYChartNET.XYChartNETCtl.LineOptions.On
                    .LineStyle = XYChartNET.XYChartNETCtl.StyleOptions.Dash
                    .LineColor = Color.MediumBlue
                End With

                'Scale Properties
                With .Scale
                    .Label = "Y2" & vbNewLine & "Label"
                    .TicksColor = Color.Teal
                    .LabelColor = Color.Teal
                    .LabelVertical = "Y2 Vertical Label"
                    .LabelVerticalColor = Color.Teal
                    .ScaleMode = XYChartNET.XYChartNETCtl.ScaleModes.Manual
                    .ScaleManualMin = -3.0#
                    .ScaleManualMax = 3.0#
                    .Visible = True
                End With
            End With


            With .YAxis(3)
                'Grid Properties
                With .Grid
                    .LineOption = XYChartNET.XYChartNETCtl.LineOptions.On
                    .LineStyle = XYChartNET.XYChartNETCtl.StyleOptions.Dash
                    .LineColor = Color.MediumBlue
                End With

                'Scale Properties
                With .Scale
                    .Label = "Y3" & vbNewLine & "Label"
                    .TicksColor = Color.Purple
                    .LabelColor = Color.Purple
                    .LabelVertical = "Y3 Vertical Label"
                    .LabelVerticalColor = Color.Purple
                    .ScaleMode = XYChartNET.XYChartNETCtl.ScaleModes.Manual
                    .ScaleManualMin = -4.0#
                    .ScaleManualMax = 4.0#
                    .Visible = True
                End With
            End With


            With .YAxis(4)
                'Grid Properties
                With .Grid
                    .LineOption = XYChartNET.XYChartNETCtl.LineOptions.On
                    .LineStyle = XYChartNET.XYChartNETCtl.StyleOptions.Dash
                    .LineColor = Color.MediumBlue
                End With

                'Scale Properties
                With .Scale
                    .Label = "Y4" & vbNewLine & "Label"
                    .TicksColor = Color.Olive
                    .LabelColor = Color.Olive
                    .LabelVertical = "Y4 Vertical Label"
                    .LabelVerticalColor = Color.Olive
                    .ScaleMode = XYChartNET.XYChartNETCtl.ScaleModes.Manual
                    .ScaleManualMin = -5.0#
                    .ScaleManualMax = 5.0#
                    .Visible = True
                End With
            End With

            ' The first pass over the profiles sets their properties and scale mapping, and the
            ' second pass below writes their data. NumSamples must be set here before any row is
            ' written.
            For sProfile = 0 To .NumProfiles - 1
                With .Profile(sProfile)
                    ' This default is replaced by the If chain below. If NumProfiles were raised
                    ' above 50, profiles 50 and up would match no branch and would stay on Y scale
                    ' 0.
                    .YScale = 0
                    ' Two samples means rows 0 and 1 only, so each profile is a single two-point
                    ' line.
                    .NumSamples = 2
                    ' The Short index is concatenated as text, so profile 7 is labelled
                    ' "Profile7".
                    .Label = "Profile" & sProfile
                    .LineOption = XYChartNET.XYChartNETCtl.LineOptions.On
                    .LineWidth = XYChartNET.XYChartNETCtl.WidthOptions.Thin
                    .LineStyle = XYChartNET.XYChartNETCtl.StyleOptions.Solid
                    .MarkerOption = XYChartNET.XYChartNETCtl.LineOptions.Off
                    ' Rnd returns a value from 0 up to but not including 1, so each component is
                    ' between 0 and 255. Under Option Strict Off each one is converted to an
                    ' Integer for RGB. FromOle then turns the packed OLE colour into a Color.
                    .LineColor = ColorTranslator.FromOle(RGB(255 * Rnd(), 255 * Rnd(), 255 * Rnd()))

                    ' Ten profiles per scale: 0-9 go to Y0, 10-19 to Y1, 20-29 to Y2, 30-39 to Y3,
                    ' and 40-49 to Y4.
                    If sProfile <= 9 Then
                        .YScale = 0
                    ElseIf sProfile <= 19 Then
                        .YScale = 1
                    ElseIf sProfile <= 29 Then
                        .YScale = 2
                    ElseIf sProfile <= 39 Then
                        .YScale = 3
                    ElseIf sProfile <= 49 Then
                        ' The last bound, 49, equals NumProfiles - 1, so every one of the fifty
                        ' profiles falls into some branch. For example, profile 27 fails the tests
                        ' for 9 and 19 and passes the test for 29, so it gets scale 2.
                        .YScale = 4
                    End If
                End With
            Next

            'Data
            '----
            For sProfile = 0 To .NumProfiles - 1
                ' The bound is read from profile 0. This is correct only because the loop above
                ' gave every profile the same count of 2.
                For sSample = 0 To .Profile(0).NumSamples - 1
                    ' Row and Column act as a cursor: assigning Data writes into the cell they
                    ' point at. Column must therefore be set before each Data assignment.
                    .Row = sSample
                    If sSample = 0 Then
                        ' Each profile owns two adjacent columns, 2p and 2p+1, so profile 3 writes
                        ' into columns 6 and 7 and profile 49 writes into columns 98 and 99.
                        .Column = sProfile * 2
                        ' Row 0 puts -1 in the even column and row 1 puts 1 there, while the odd
                        ' column is 0 in both rows. So every profile holds the same pair of
                        ' values.
                        .Data = -1
                        .Column = sProfile * 2 + 1
                        .Data = 0
                    Else
                        .Column = sProfile * 2
                        .Data = 1
                        .Column = sProfile * 2 + 1
                        .Data = 0
                    End If
                Next
            Next

            ' Refresh is called once, after every property and data cell has been set, so the
            ' chart redraws with the complete configuration.
            .Refresh()

            ' This runs after the chart is fully set, so the form's checkboxes are updated from
            ' the settings just applied.
            UpdateCheckboxStatus()
        End With


        'Description
        '-----------
        txtDescription.Text = "Overview of" & _
                              " the key" & _
                              " elements" & _
                              " in XY" & _
                              " Chart" & _
                              " .NET" & vbNewLine & vbNewLine & _
                              "- 5" & _
                              " Y" & _
                              " Scales" & _
                              " (side" & _
                              " by" & _
                              " side)" & _
                              " and" & _
                              " their" & _
                              " grids" & _
                              " (max" & _
                              " 10" & _
                              " Y" & _
                              " Scales)" & vbNewLine & _
                              "- 2" & _
                              " X" & _
                              " Scales" & _
                              " and" & _
                              " their" & _
                              " grids" & _
                              " (max" & _
                              " 10 X" & _
                              " Scales)" & vbNewLine & _
                              "- Plot:" & _
                              " Border" & _
                              " drawn" & vbNewLine & _
                              "- Toolbar:" & _
                              " Crosshairs," & _
                              " Zoom" & _
                              " in/out &" & _
                              " Zoom" & _
                              " out all" & vbNewLine & _
                              "- Legend:" & vbNewLine & _
                              "    - Navigation" & _
                              " buttons" & _
                              " to display" & _
                              " all" & _
                              " profiles" & _
                              " (max" & _
                              " 8,000 profiles)" & vbNewLine & _
                              "    - Y-Scale" & _
                              " label" & _
                              " visible" & vbNewLine & _
                              "    - Profiles" & _
                              " grouped" & _
                              " by" & _
                              " Y-Scale" & vbNewLine & vbNewLine & _
                              "Code:" & _
                              vbNewLine & vbNewLine & _
                              "With" & _
                              " XYChartNET" & vbNewLine & _
                              "   .Legend.Visible" & _
                              " = True" & vbNewLine & _
                              "   .Legend.BorderVisible" & _
                              " = True" & vbNewLine & _
                              "   .Legend.YScaleVisible" & _
                              " = True" & vbNewLine & _
                              "   .Toolbar.Visible" & _
                              " = True" & vbNewLine & _
                              "   .CrossHairs.HorizontalVisible" & _
                              " = True" & vbNewLine & _
                              "   .CrossHairs.VerticalVisible" & _
                              " = True" & vbNewLine & _
                              "   .CrossHairs.YCoordInLegend" & _
                              " = True" & vbNewLine & _
                              "End With"
        ' Exit Sub stops normal flow from falling through into the handler label below.
        Exit Sub

ErrHandler:
        ' The error is reported in an OK-only message box. The empty first argument and the True
        ' flag are passed through to ErrorHandler as given.
        ErrorHandler("", MsgBoxStyle.OkOnly, True)
        ' Resume Next continues with the statement after the one that failed. A single bad
        ' property therefore skips only that line, and the rest of the setup still runs.
        Resume Next
    End Sub

    '--------------------------------------------------------------------------------
    'Displays one example - Display Example XY-202
    '--------------------------------------------------------------------------------
    Private Sub Display202()
        ' Unlike Display201, these variables are left uninitialised. Both loops assign them before
        ' use, so the result is the same.
        Dim sProfile As Short
        Dim sSample As Short

        ' As in Display201, the handler is armed first, so errors from the form reset calls are
        ' also reported and skipped.
        On Error GoTo ErrHandler
        DisableTrendPanel()
        DisplayProfileValues = False
        tlpScrollbars.Visible = True

        With XyChartNETCtl1
            ' The counts are set before any indexed access, as in Display201. Profile(49),
            ' YAxis(4) and XAxis(1) all rely on them.
            .NumProfiles = 50

            .NumYScales = 5
            .NumXScales = 2

            .Toolbar.Visible = True
            .BackColor = Color.LightGray


            'Plot
            '----
            With .Plot
                .BackColor = Color.White

                With .Border
                    .LineOption = XYChartNET.XYChartNETCtl.LineOptions.On
                    .LineStyle = XYChartNET.XYChartNETCtl.StyleOptions.Solid
                    ' The border here is Thin, half the Medium width of the side-by-side example.
                    .LineWidth = XYChartNET.XYChartNETCtl.WidthOptions.Thin
                    .LineColor = Color.DarkSlateGray
                End With
            End With

            ' Turning on stacking is what makes this example differ from Display201. The five Y
            ' scales are divided among separate stacks rather than drawn side by side.
            .YStacking = True
            ' Each of the five stacks is given one scale, and 5 × 1 adds up to the NumYScales of 5
            ' set above.
            .NumYStacks = 5

            ' YStack(0) to YStack(4) can only be indexed after NumYStacks is set on the line
            ' above.
            .YStack(0).NumYScales = 1
            .YStack(1).NumYScales = 1
            .YStack(2).NumYScales = 1
            .YStack(3).NumYScales = 1
            .YStack(4).NumYScales = 1

            'Legend
            '------
            With .Legend
                .Visible = True
                .BorderVisible = True
                .YScaleVisible = True
            End With

            'Crosshairs
            '----------
            With .Crosshairs
                .Color = Color.Red
                .CoordsBackcolor = Color.Yellow
                .Width = XYChartNET.XYChartNETCtl.WidthOptions.Medium
                .HorizontalVisible = True
                .VerticalVisible = True
                .YCoordInLegend = True
            End With


            'Gradient
            '--------
            With .Gradient
                .GradientOption = XYChartNET.XYChartNETCtl.GradientOptions.DoubleGradient
                .Orientation = XYChartNET.XYChartNETCtl.OrientationOptions.Horizontal
                .StartColor = Color.Lavender
                .EndColor = Color.LightSteelBlue
            End With



            'Title properties
            '------------------
            With .Title
                .Label = "Title"
                .Font = fArial14BoldFont
            End With

            'X Axis properties - First X Scale
            '----------------------------------
            With .XAxis(0)
                With .Grid
                    .LineOption = XYChartNET.XYChartNETCtl.LineOptions.On
                    .LineStyle = XYChartNET.XYChartNETCtl.StyleOptions.Solid
                    .LineColor = Color.MediumBlue
                End With
                With .Scale
                    .Label = "X0 Label"
                    .TicksColor = Color.Black
                    .LabelColor = Color.Black
                    .ScaleMode = XYChartNET.XYChartNETCtl.ScaleModes.Manual
                    .ScaleManualMin = -1
                    .ScaleManualMax = 1
                    .Visible = True
                End With
            End With


            'X Axis properties - Second X Scale
            '----------------------------------
            With .XAxis(1)
                With .Grid
                    .LineOption = XYChartNET.XYChartNETCtl.LineOptions.On
                    .LineStyle = XYChartNET.XYChartNETCtl.StyleOptions.Dash
                    .LineColor = Color.Black
                End With
                With .Scale
                    .Label = "X1 Label"
                    .TicksColor = Color.Black
                    .LabelColor = Color.Black
                    .ScaleMode = XYChartNET.XYChartNETCtl.ScaleModes.Manual
                    .ScaleManualMin = -2
                    .ScaleManualMax = 2
                    .Visible = True
                End With
            End With


            'Y Axis properties
            '------------------
            With .YAxis(0)
                'Grid Properties
                With .Grid
                    ' Here every Y grid is solid, while Display201 dashes Y1 to Y4. With each
                    ' scale in its own stack, the grids no longer overlap one another.
                    .LineOption = XYChartNET.XYChartNETCtl.LineOptions.On
                    .LineStyle = XYChartNET.XYChartNETCtl.StyleOptions.Solid
                    .LineColor = Color.MediumBlue
                End With

                'Scale Properties
                With .Scale
                    .Label = "Y0" & vbNewLine & "Label"
                    .TicksColor = Color.MediumBlue
                    .LabelColor = Color.MediumBlue
                    ' The vertical labels are shortened to "Y0 Vert" and so on, compared with
                    ' Display201, which suits the smaller height of each stacked scale.
                    .LabelVertical = "Y0 Vert"
                    .LabelVerticalColor = Color.MediumBlue
                    .ScaleMode = XYChartNET.XYChartNETCtl.ScaleModes.Manual
                    .ScaleManualMin = -1.0#
                    .ScaleManualMax = 1.0#
                    .Visible = True
                End With
            End With

            With .YAxis(1)
                'Grid Properties
                With .Grid
                    .LineOption = XYChartNET.XYChartNETCtl.LineOptions.On
                    .LineStyle = XYChartNET.XYChartNETCtl.StyleOptions.Solid
                    .LineColor = Color.MediumBlue
                End With

                'Scale Properties
                With .Scale
                    .Label = "Y1" & vbNewLine & "Label"
                    .TicksColor = Color.MediumVioletRed
                    .LabelColor = Color.MediumVioletRed
                    .LabelVertical = "Y1 Vert"
                    .LabelVerticalColor = Color.MediumVioletRed
                    .ScaleMode = XYChartNET.XYChartNETCtl.ScaleModes.Manual
                    .ScaleManualMin = -2.0#
                    .ScaleManualMax = 2.0#
                    .Visible = True
                End With
            End With

            With .YAxis(2)
                'Grid Properties
                With .Grid
                    .LineOption = XYChartNET.XYChartNETCtl.LineOptions.On
                    .LineStyle = XYChartNET.XYChartNETCtl.StyleOptions.Solid
                    .LineColor = Color.MediumBlue
                End With

                'Scale Properties
                With .Scale
                    .Label = "Y2" & vbNewLine & "Label"
                    .TicksColor = Color.Teal
                    .LabelColor = Color.Teal
                    .LabelVertical = "Y2 Vert"
                    .LabelVerticalColor = Color.Teal
                    .ScaleMode = XYChartNET.XYChartNETCtl.ScaleModes.Manual
                    .ScaleManualMin = -3.0#
                    .ScaleManualMax = 3.0#
                    .Visible = True
                End With
            End With


            With .YAxis(3)
                'Grid Properties
                With .Grid
                    .LineOption = XYChartNET.XYChartNETCtl.LineOptions.On
                    .LineStyle = XYChartNET.XYChartNETCtl.StyleOptions.Solid
                    .LineColor = Color.MediumBlue
                End With

                'Scale Properties
                With .Scale
                    .Label = "Y3" & vbNewLine & "Label"
                    .TicksColor = Color.Purple
                    .LabelColor = Color.Purple
                    .LabelVertical = "Y3 Vert"
                    .LabelVerticalColor = Color.Purple
                    .ScaleMode = XYChartNET.XYChartNETCtl.ScaleModes.Manual
                    .ScaleManualMin = -4.0#
                    .ScaleManualMax = 4.0#
                    .Visible = True
                End With
            End With


            With .YAxis(4)
                'Grid Properties
                With .Grid
                    .LineOption = XYChartNET.XYChartNETCtl.LineOptions.On
                    .LineStyle = XYChartNET.XYChartNETCtl.StyleOptions.Solid
                    .LineColor = Color.MediumBlue
                End With

                'Scale Properties
                With .Scale
                    .Label = "Y4" & vbNewLine & "Label"
                    .TicksColor = Color.Olive
                    .LabelColor = Color.Olive
                    .LabelVertical = "Y4 Vert"
                    .LabelVerticalColor = Color.Olive
                    .ScaleMode = XYChartNET.XYChartNETCtl.ScaleModes.Manual
                    .ScaleManualMin = -5.0#
                    .ScaleManualMax = 5.0#
                    .Visible = True
                End With
            End With

            ' This is the same profile setup and scale mapping as in Display201: ten profiles per
            ' scale, with profile 27 on Y2 and profile 45 on Y4.
            For sProfile = 0 To .NumProfiles - 1
                With .Profile(sProfile)
                    .YScale = 0
                    .NumSamples = 2
                    .Label = "Profile" & sProfile
                    .LineOption = XYChartNET.XYChartNETCtl.LineOptions.On
                    .LineWidth = XYChartNET.XYChartNETCtl.WidthOptions.Thin
                    .LineStyle = XYChartNET.XYChartNETCtl.StyleOptions.Solid
                    .MarkerOption = XYChartNET.XYChartNETCtl.LineOptions.Off
                    ' Random colours come from the same Rnd sequence, so each call to Display202
                    ' draws a new set of line colours.
                    .LineColor = ColorTranslator.FromOle(RGB(255 * Rnd(), 255 * Rnd(), 255 * Rnd()))

                    If sProfile <= 9 Then
                        .YScale = 0
                    ElseIf sProfile <= 19 Then
                        .YScale = 1
                    ElseIf sProfile <= 29 Then
                        .YScale = 2
                    ElseIf sProfile <= 39 Then
                        .YScale = 3
                    ElseIf sProfile <= 49 Then
                        .YScale = 4
                    End If
                End With
            Next



            'Data
            '----
            For sProfile = 0 To .NumProfiles - 1
                ' The bound again comes from profile 0 and relies on every profile having two
                ' samples.
                For sSample = 0 To .Profile(0).NumSamples - 1
                    .Row = sSample
                    If sSample = 0 Then
                        ' The column pairing is unchanged: profile p writes -1 then 1 to column
                        ' 2p, and 0 to column 2p+1, in rows 0 and 1.
                        .Column = sProfile * 2
                        .Data = -1
                        .Column = sProfile * 2 + 1
                        .Data = 0
                    Else
                        .Column = sProfile * 2
                        .Data = 1
                        .Column = sProfile * 2 + 1
                        .Data = 0
                    End If
                Next
            Next

            ' Refresh is called once, after all settings and data are in place.
            .Refresh()

            ' The checkbox update follows the refresh so it reflects the stacked configuration.
            UpdateCheckboxStatus()

        End With

        ' The text matches Display201 except for "(stacked)", the per-plot-area border line and
        ' the added ".YStacking = True" code line. This keeps the description in step with the
        ' setting that differs.
        txtDescription.Text = "Overview of the key elements in XY Chart .NET" & vbNewLine & vbNewLine & _
                              "- 5 Y Scales (stacked) and their grids (max 10 Y Scales)" & vbNewLine & _
                              "- 2 X Scales and their grids (max 10 X Scales)" & vbNewLine & _
                              "- Plot: Border drawn for each plot area" & vbNewLine & _
                              "- Toolbar: Crosshairs, Zoom in/out & Zoom out all" & vbNewLine & _
                              "- Legend:" & vbNewLine & _
                              "    - Navigation buttons to display all profiles (max 8,000 profiles)" & vbNewLine & _
                              "    - Y-Scale label visible" & vbNewLine & _
                              "    - Profiles grouped by Y-Scale" & vbNewLine & vbNewLine & _
                              "Code:" & vbNewLine & vbNewLine & _
                              "With XYChartNET" & vbNewLine & _
                              "   .YStacking = True" & vbNewLine & _
                              "   .Legend.Visible = True" & vbNewLine & _
                              "   .Legend.BorderVisible = True" & vbNewLine & _
                              "   .Legend.YScaleVisible = True" & vbNewLine & _
                              "   .Toolbar.Visible = True" & vbNewLine & _
                              "   .CrossHairs.HorizontalVisible = True" & vbNewLine & _
                              "   .CrossHairs.VerticalVisible = True" & vbNewLine & _
                              "   .CrossHairs.YCoordInLegend = True" & vbNewLine & _
                              "End With"
        ' Exit Sub keeps the normal path from running the handler.
        Exit Sub

ErrHandler:
        ErrorHandler("", MsgBoxStyle.OkOnly, True)
        ' As in Display201, a failed statement is reported and skipped, and setup continues with
        ' the next line.
        Resume Next
    End Sub

End Class
