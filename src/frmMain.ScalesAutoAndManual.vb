' Three demo routines each reconfigure the shared XyChartNETCtl1 control to show several profiles
' plotted against more than one Y scale. Each follows the same sequence: clear the trend panel,
' set form flags, size the chart with NumProfiles and NumYScales, style the background, legend,
' crosshairs and axes, bind each profile to a Y scale by index, assign the routine's own data set
' to ChartData, refresh, update the checkboxes, and then write an explanation into txtDescription.
' Display62 repeats the Display61 layout but fixes the X and Y ranges manually. Display63 uses
' three scales whose captions come from UnitsUnits. Runtime errors go to ErrorHandler, and Resume
' Next then carries on with the next statement.
Imports XYChartNet

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form


    '================================================================================
    '   Multiple Y Scales
    '================================================================================
    ' 4 Profiles, 2 Y Scales
    Private Sub Display61()
        ' Any runtime error jumps to the label at the bottom. Because that handler ends with
        ' Resume Next, a property set that fails is reported and setup continues with the
        ' following statement instead of abandoning the whole chart.
        On Error GoTo ErrorHandler
        ' All four profiles use this value as their NumSamples, so they share one sample count.
        Const cSamples As Integer = 73

        ' This runs before the chart is touched, so each display starts from the same panel state
        ' whichever example was shown before.
        DisableTrendPanel()

        ' This is a form-level flag. Display61 and Display62 set it False, while Display63 sets it
        ' True.
        DisplayProfileValues = False
        tlpScrollbars.Visible = True

        'Set NumProfiles to 4 and NumYScales to 2 (before referencing the Profile indexes)
        With XyChartNETCtl1
            ' With 4 profiles the valid Profile indexes are 0 to 3, and with 2 scales the YAxis
            ' indexes are 0 to 1. Those are exactly the indexes the blocks below use, so lowering
            ' either count would put some of those references out of range.
            .NumProfiles = 4
            .NumYScales = 2

            'Display a toolbar (Remove if you want!)
            .Toolbar.Visible = True

            'Set chart and plot background attributes
            .BackColor = System.Drawing.Color.Yellow
            ' A transparent plot area lets the chart's yellow gradient show through behind the
            ' profiles.
            .Plot.BackColor = System.Drawing.Color.Transparent
            .Plot.Border.LineOption = XYChartNETCtl.LineOptions.Off

            With .Gradient
                ' The center-start option grades the colour from the middle outward, between the
                ' two pale yellows set next.
                .GradientOption = XYChartNETCtl.GradientOptions.grVerticalCenterStart 'symmetrical gradient effect
                .StartColor = Color.FromArgb(255, 255, 187)
                .EndColor = Color.FromArgb(255, 255, 115)
                .Orientation = XYChartNETCtl.OrientationOptions.Vertical
            End With

            With .Legend
                'Display the legend with a no-border presentation (optional)
                .Visible = True
                ' The legend stays visible but has no frame. Its Y-scale entries are switched on
                ' so readers can see which scale each profile belongs to.
                .BorderVisible = False
                'display all the yscales
                .YScaleVisible = True
            End With

            With .Crosshairs
                ' The crosshair Y value is shown in the legend. The horizontal line is hidden, so
                ' only the vertical line tracks the X position.
                .YCoordInLegend = True
                .Color = Color.Lime
                .HorizontalVisible = False
                .CoordsBackcolor = System.Drawing.Color.Lime
                .Width = XYChartNETCtl.WidthOptions.Medium
            End With

            ' Each Y axis keeps its own grid. Scale 0 uses dots and scale 1 uses dash-dot so the
            ' two overlapping grids can be told apart, as the description text states.
            With .YAxis(0)
                With .Grid
                    .LineOption = XYChartNETCtl.LineOptions.On
                    .LineStyle = XYChartNETCtl.StyleOptions.Dot
                    .LineColor = Color.Silver
                End With
                With .Scale
                    .Label = "Exp"
                    .TicksColor = System.Drawing.Color.MediumBlue
                    .LabelColor = System.Drawing.Color.MediumBlue
                    .Visible = True
                End With
            End With

            With .YAxis(1)
                With .Grid
                    .LineOption = XYChartNETCtl.LineOptions.On
                    .LineStyle = XYChartNETCtl.StyleOptions.DashDot
                    .LineColor = Color.Silver
                End With
                With .Scale
                    .Label = "SinCos"
                    .TicksColor = System.Drawing.Color.MediumVioletRed
                    .LabelColor = System.Drawing.Color.MediumVioletRed
                    .Visible = True
                End With
            End With

            'Set the x-axis scale and grid
            With .XAxis(0)
                With .Grid
                    .LineOption = XYChartNETCtl.LineOptions.On
                    .LineStyle = XYChartNETCtl.StyleOptions.Dot
                    .LineColor = Color.Silver
                End With
                With .Scale
                    ' The empty label leaves the X scale without a caption. The ticks are still
                    ' drawn in black.
                    .Label = ""
                    .TicksColor = System.Drawing.Color.Black
                    .Visible = True
                End With
            End With

            'Configure the profiles - profiles 0 & 1 mapped to YScale 0, profiles 2 & 3 mapped to YScale 1
            With .Profile(0)
                ' YScale picks the YAxis index the profile is measured against. Profiles 0 and 1
                ' use index 0, and profiles 2 and 3 use index 1, which stays within NumYScales =
                ' 2.
                .YScale = 0
                .NumSamples = cSamples
                ' Profile 0 is drawn as filled markers of size 3 with no connecting line, while
                ' profile 1 shares its scale as a dash-dot line with no markers.
                .LineOption = XYChartNETCtl.LineOptions.Off
                .MarkerOption = XYChartNETCtl.LineOptions.On
                .MarkerSize = 3
                .MarkerStyle = XYChartNETCtl.MarkerStyleOptions.msFilled
                .MarkerFillColor = System.Drawing.Color.MediumBlue
                .Label = "x^n"
            End With

            With .Profile(1)
                .YScale = 0
                .NumSamples = cSamples
                .LineOption = XYChartNETCtl.LineOptions.On
                .LineWidth = XYChartNETCtl.WidthOptions.Medium
                .LineStyle = XYChartNETCtl.StyleOptions.DashDot
                .LineColor = System.Drawing.Color.MediumVioletRed
                .MarkerOption = XYChartNETCtl.LineOptions.Off
                .Label = "7 - x^n"
            End With

            With .Profile(2)
                .YScale = 1
                .NumSamples = cSamples
                .LineOption = XYChartNETCtl.LineOptions.On
                .LineWidth = XYChartNETCtl.WidthOptions.Medium
                .LineStyle = XYChartNETCtl.StyleOptions.Solid
                .LineColor = System.Drawing.Color.Teal
                .MarkerOption = XYChartNETCtl.LineOptions.Off
                ' Profiles 2 and 3 fill the area under their curves.
                .FillEnabled = True
                ' The first FromArgb argument is alpha. At 128 of 255 the fill is about half
                ' opaque, so the SIN and COS fills stay visible where they overlap.
                .FillColor = Color.FromArgb(128, 0, 128, 192)
                .Label = "SIN"
            End With

            With .Profile(3)
                .YScale = 1
                .NumSamples = cSamples
                .LineOption = XYChartNETCtl.LineOptions.On
                .LineWidth = XYChartNETCtl.WidthOptions.Thick
                .LineStyle = XYChartNETCtl.StyleOptions.Solid
                .LineColor = System.Drawing.Color.PowderBlue
                .MarkerOption = XYChartNETCtl.LineOptions.Off
                .FillEnabled = True
                .FillColor = Color.FromArgb(128, 0, 128, 255)
                .Label = "COS"
            End With

            'Display the profiles
            .ChartData = Data061

            'Now that all parms are set, refresh, which draws the chart
            .Refresh()
            ' This is called only after Refresh, so it runs against the fully configured chart.
            UpdateCheckboxStatus()
        End With

        ' The first assignment replaces whatever the previous example left in the box, and each
        ' later line appends to it with vbCrLf breaks.
        txtDescription.Text = "4 Profiles, 2 Y Scales, Legend, Toolbar" + vbCrLf
        txtDescription.Text = txtDescription.Text + vbCrLf
        txtDescription.Text = txtDescription.Text + "- Profiles 0 & 1 mapped to YScale 0" + vbCrLf
        txtDescription.Text = txtDescription.Text + "- Profiles 2 & 3 mapped to YScale 1" + vbCrLf
        txtDescription.Text = txtDescription.Text + "- 2 grids, one for each y-scale"
        Exit Sub

ErrorHandler:
        ' This block is reached only through On Error. After the report, Resume Next continues at
        ' the statement after the one that failed, not at Exit Sub.
        ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Sub

    ' Multiple Y Scales - Fixed scales
    Private Sub Display62()
        ' Display62 uses the same profiles, colours and scale mapping as Display61. It differs in
        ' a lighter BackColor and in fixed manual ranges on every axis, so the chart no longer
        ' fits its scales to the data.
        On Error GoTo ErrorHandler
        Const cSamples As Integer = 73

        DisableTrendPanel()
        ' As in Display61, the flag is left False and the scrollbars are shown.
        DisplayProfileValues = False
        tlpScrollbars.Visible = True

        'Set NumProfiles to 4 and NumYScales to 2 (before referencing the Profile indexes)
        With XyChartNETCtl1
            ' The counts are set before any Profile or YAxis index is used, the same as in
            ' Display61.
            .NumProfiles = 4
            .NumYScales = 2

            'Display a toolbar (Remove if you want!)
            .Toolbar.Visible = True

            'Set chart and plot background attributes
            .BackColor = Color.LightYellow
            .Plot.BackColor = Color.Transparent
            .Plot.Border.LineOption = XYChartNETCtl.LineOptions.Off

            With .Gradient
                .GradientOption = XYChartNETCtl.GradientOptions.grVerticalCenterStart 'symmetrical gradient effect
                .StartColor = Color.FromArgb(255, 255, 187)
                .EndColor = Color.FromArgb(255, 255, 115)
                .Orientation = XYChartNETCtl.OrientationOptions.Vertical
            End With

            With .Legend
                'Display the legend with a no-border presentation (optional)
                .Visible = True
                .BorderVisible = False
                'display all the yscales
                .YScaleVisible = True
            End With

            With .Crosshairs
                .YCoordInLegend = True
                .Color = Color.Lime
                .HorizontalVisible = False
                .CoordsBackcolor = System.Drawing.Color.Lime
                .Width = XYChartNETCtl.WidthOptions.Medium
            End With

            With .YAxis(0)
                With .Grid
                    .LineOption = XYChartNETCtl.LineOptions.On
                    .LineStyle = XYChartNETCtl.StyleOptions.Dot
                    .LineColor = Color.Silver
                End With
                With .Scale
                    .Label = "Exp"
                    .TicksColor = Color.MediumBlue
                    .LabelColor = Color.MediumBlue
                    ' In Manual mode the axis spans ScaleManualMin to ScaleManualMax whatever the
                    ' data are. Scale 0 is fixed at -1000 to 10000, an 11000-unit span. Values far
                    ' smaller than that span, such as the few units near the start of an x^n
                    ' curve, sit almost on the line for zero.
                    .ScaleMode = XYChartNETCtl.ScaleModes.Manual
                    .ScaleManualMin = -1000
                    .ScaleManualMax = 10000
                    .Visible = True
                End With
            End With

            With .YAxis(1)
                With .Grid
                    .LineOption = XYChartNETCtl.LineOptions.On
                    .LineStyle = XYChartNETCtl.StyleOptions.DashDot
                    .LineColor = Color.Silver
                End With
                With .Scale
                    .Label = "SinCos"
                    .TicksColor = Color.MediumVioletRed
                    .LabelColor = Color.MediumVioletRed
                    ' Scale 1 spans -5 to 5, 10 units. If the SIN and COS values stay between -1
                    ' and 1, they fill only the middle fifth of the plot height (2 out of 10
                    ' units), which makes the fixed range easy to see against Display61.
                    .ScaleMode = XYChartNETCtl.ScaleModes.Manual
                    .ScaleManualMin = -5
                    .ScaleManualMax = 5
                    .Visible = True
                End With
            End With

            'Set the x-axis scale and grid
            With .XAxis(0)
                With .Grid
                    .LineOption = XYChartNETCtl.LineOptions.On
                    .LineStyle = XYChartNETCtl.StyleOptions.Dot
                    .LineColor = Color.Silver
                End With
                With .Scale
                    .Label = ""
                    .TicksColor = Color.Black
                    ' The X axis is also fixed, at 0 to 10. Samples whose X values fall outside
                    ' that range are not inside the visible span.
                    .ScaleMode = XYChartNETCtl.ScaleModes.Manual
                    .ScaleManualMin = 0
                    .ScaleManualMax = 10
                    .Visible = True
                End With
            End With

            'Configure the profiles - profiles 0 & 1 mapped to YScale 0, profiles 2 & 3 mapped to YScale 1
            With .Profile(0)
                .YScale = 0
                .NumSamples = cSamples
                .LineOption = XYChartNETCtl.LineOptions.Off
                .MarkerOption = XYChartNETCtl.LineOptions.On
                .MarkerSize = 3
                .MarkerStyle = XYChartNETCtl.MarkerStyleOptions.msFilled
                .MarkerFillColor = System.Drawing.Color.MediumBlue
                .Label = "x^n"
            End With

            With .Profile(1)
                .YScale = 0
                .NumSamples = cSamples
                .LineOption = XYChartNETCtl.LineOptions.On
                .LineWidth = XYChartNETCtl.WidthOptions.Medium
                .LineStyle = XYChartNETCtl.StyleOptions.DashDot
                .LineColor = System.Drawing.Color.MediumVioletRed
                .MarkerOption = XYChartNETCtl.LineOptions.Off
                .Label = "7 - x^n"
            End With

            With .Profile(2)
                .YScale = 1
                .NumSamples = cSamples
                .LineOption = XYChartNETCtl.LineOptions.On
                .LineWidth = XYChartNETCtl.WidthOptions.Medium
                .LineStyle = XYChartNETCtl.StyleOptions.Solid
                .LineColor = System.Drawing.Color.Teal
                .MarkerOption = XYChartNETCtl.LineOptions.Off
                .FillEnabled = True
                .FillColor = Color.FromArgb(128, 0, 128, 192)
                .Label = "SIN"
            End With

            With .Profile(3)
                .YScale = 1
                .NumSamples = cSamples
                .LineOption = XYChartNETCtl.LineOptions.On
                .LineWidth = XYChartNETCtl.WidthOptions.Thick
                .LineStyle = XYChartNETCtl.StyleOptions.Solid
                .LineColor = System.Drawing.Color.PowderBlue
                .MarkerOption = XYChartNETCtl.LineOptions.Off
                .FillEnabled = True
                .FillColor = Color.FromArgb(128, 0, 128, 255)
                .Label = "COS"
            End With

            'Display the profiles
            .ChartData = Data062

            'Now that all parms are set, refresh, which draws the chart
            .Refresh()
            UpdateCheckboxStatus()
        End With

        ' The description repeats the manual settings as sample code. It is only display text, so
        ' its member names (YScale, XScale, smManual) are never compiled against the control and
        ' do not have to match the calls above.
        txtDescription.Text = "Same chart as previous example, except X & Y scales are in manual mode, set as per the following code." + vbCrLf
        txtDescription.Text = txtDescription.Text + vbCrLf
        txtDescription.Text = txtDescription.Text + "With XYChartNET" + vbCrLf
        txtDescription.Text = txtDescription.Text + "   .YScale(0).ScaleMode = smManual" + vbCrLf
        txtDescription.Text = txtDescription.Text + "   .YScale(0).ScaleManualMin = -1000" + vbCrLf
        txtDescription.Text = txtDescription.Text + "   .YScale(0).ScaleManualMax = 10000" + vbCrLf
        txtDescription.Text = txtDescription.Text + vbCrLf
        txtDescription.Text = txtDescription.Text + "   .YScale(1).ScaleMode = smManual" + vbCrLf
        txtDescription.Text = txtDescription.Text + "   .YScale(1).ScaleManualMin = -5" + vbCrLf
        txtDescription.Text = txtDescription.Text + "   .YScale(1).ScaleManualMax = 5" + vbCrLf
        txtDescription.Text = txtDescription.Text + vbCrLf
        txtDescription.Text = txtDescription.Text + "   .XScale(0).ScaleMode = smManual" + vbCrLf
        txtDescription.Text = txtDescription.Text + "   .XScale(0).ScaleManualMin = 0" + vbCrLf
        txtDescription.Text = txtDescription.Text + "   .XScale(0).ScaleManualMax = 10" + vbCrLf
        txtDescription.Text = txtDescription.Text + "End With"
        Exit Sub

ErrorHandler:
        ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Sub

    ' Multiple Y Scales
    Private Sub Display63()
        ' Error handling works the same as in the other two routines.
        On Error GoTo ErrorHandler
        ' With 32 samples per profile, this chart has fewer points than the 73 used in Display61
        ' and Display62.
        Const cSamples As Integer = 32

        DisableTrendPanel()
        ' This is the only example here that turns DisplayProfileValues on. It goes with the
        ' crosshair walkthrough in the description text.
        DisplayProfileValues = True
        tlpScrollbars.Visible = True

        'Set NumProfiles to 3 and NumYScales to 3 (before referencing the Profile & YAxis indexes)
        With XyChartNETCtl1
            ' Here every profile gets its own scale, so the profile count and the scale count are
            ' both 3 and YAxis indexes 0 to 2 become valid.
            .NumProfiles = 3
            .NumYScales = 3

            'Display a toolbar (Remove if you want!)
            .Toolbar.Visible = True

            'Set chart and plot background attributes
            .BackColor = System.Drawing.Color.LightGray
            .Plot.BackColor = System.Drawing.Color.White
            ' Unlike the other two examples, the plot is white with a visible dark border instead
            ' of a transparent area over a gradient.
            .Plot.Border.LineOption = XYChartNETCtl.LineOptions.On
            .Plot.Border.LineColor = Color.DarkSlateGray

            With .Legend
                'Display the legend with no-border presentation (optional)
                .Visible = True
                .BorderVisible = False
                ' Y-scale entries are hidden in the legend because each scale already has one
                ' coloured caption of its own.
                .YScaleVisible = False
            End With

            With .Crosshairs
                .YCoordInLegend = True
                .Color = System.Drawing.Color.Lime
                ' Only the vertical crosshair is shown, and its coordinate box is yellow against
                ' the lime line.
                .VerticalVisible = True
                .HorizontalVisible = False
                .CoordsBackcolor = System.Drawing.Color.Yellow
                .Width = XYChartNETCtl.WidthOptions.Medium
            End With

            With .YAxis(0)
                ' Only YAxis(0) draws grid lines. Scales 1 and 2 turn theirs off, so the plot
                ' shows a single Y grid instead of three overlapping ones.
                With .Grid
                    .LineOption = XYChartNETCtl.LineOptions.On
                    .LineStyle = XYChartNETCtl.StyleOptions.Dot
                    .LineColor = Color.Gray
                End With
                With .Scale
                    ' The scale caption comes from the first Display entry of the distance units.
                    ' Scales 1 and 2 use the velocity and acceleration units in the same way.
                    .Label = UnitsUnits(Unit_Distance).Display(0)
                    ' The tick and label colours of each scale match the line colour of the
                    ' profile bound to it: red for Position on scale 0, blue for Velocity on scale
                    ' 1, teal for Accel on scale 2. The colour alone shows which axis to read.
                    .TicksColor = System.Drawing.Color.Red
                    .LabelColor = System.Drawing.Color.Red
                    .Visible = True
                End With
            End With

            With .YAxis(1)
                With .Grid
                    .LineOption = XYChartNETCtl.LineOptions.Off
                End With
                With .Scale
                    ' Like scale 0, the caption comes from the first display entry of the velocity
                    ' units.
                    .Label = UnitsUnits(Unit_Velocity).Display(0)
                    .TicksColor = System.Drawing.Color.Blue
                    .LabelColor = System.Drawing.Color.Blue
                    .Visible = True
                End With
            End With

            With .YAxis(2)
                With .Grid
                    .LineOption = XYChartNETCtl.LineOptions.Off
                End With
                With .Scale
                    .Label = UnitsUnits(Unit_Accel).Display(0)
                    ' Only scale 2 has a Position set, and it is moved to the right. Scales 0 and
                    ' 1 do not set it, matching the "2 Left & 1 Right" layout given in the
                    ' description.
                    .Position = XYChartNETCtl.ScalePositionOptions.Right
                    .TicksColor = System.Drawing.Color.Teal
                    .LabelColor = System.Drawing.Color.Teal
                    .Visible = True
                End With
            End With

            'Set the x-axis scale and grid configuration
            With .XAxis(0)
                With .Grid
                    .LineOption = XYChartNETCtl.LineOptions.On
                    .LineStyle = XYChartNETCtl.StyleOptions.Dot
                    .LineColor = Color.Gray
                End With
                With .Scale
                    ' This is the only X axis in these examples with a caption and a label colour
                    ' set.
                    .Label = "Time (s)"
                    .TicksColor = Color.Black
                    .LabelColor = Color.Black
                    .Visible = True
                End With
            End With

            With .Profile(0)
                ' Profile indexes match scale indexes one to one (0 to 0, 1 to 1, 2 to 2).
                ' Remapping a profile means changing YScale here and recolouring the matching axis
                ' above to keep the colour pairing.
                .YScale = 0
                .NumSamples = cSamples
                .Label = "Position"
                .LineOption = XYChartNETCtl.LineOptions.On
                .LineWidth = XYChartNETCtl.WidthOptions.Medium
                .LineStyle = XYChartNETCtl.StyleOptions.Solid
                .LineColor = System.Drawing.Color.Red
                .MarkerOption = XYChartNETCtl.LineOptions.Off
            End With

            With .Profile(1)
                .YScale = 1
                .NumSamples = cSamples
                .Label = "Velocity"
                .LineOption = XYChartNETCtl.LineOptions.On
                .LineWidth = XYChartNETCtl.WidthOptions.Medium
                .LineStyle = XYChartNETCtl.StyleOptions.Solid
                .LineColor = System.Drawing.Color.Blue
                .MarkerOption = XYChartNETCtl.LineOptions.Off
            End With

            With .Profile(2)
                ' Index 2 is valid only because NumYScales was set to 3 at the top of the routine.
                .YScale = 2
                .NumSamples = cSamples
                .Label = "Accel"
                .LineOption = XYChartNETCtl.LineOptions.On
                .LineWidth = XYChartNETCtl.WidthOptions.Medium
                .LineStyle = XYChartNETCtl.StyleOptions.Solid
                .LineColor = System.Drawing.Color.Teal
                .MarkerOption = XYChartNETCtl.LineOptions.Off
            End With

            'Display the profiles
            .ChartData = Data063

            'Now that all parms are set, refresh, which draws the chart
            .Refresh()
            ' As in the other routines, this runs after Refresh so it works with the final
            ' configuration.
            UpdateCheckboxStatus()
        End With

        txtDescription.Text = "3 Profiles, 3 Y Scales - 2 Left & 1 Right" + vbCrLf
        txtDescription.Text = txtDescription.Text + vbCrLf
        txtDescription.Text = txtDescription.Text + "Profiles 0, 1 & 2 mapped to YScales 0, 1 & 2 respectively" + vbCrLf
        txtDescription.Text = txtDescription.Text + vbCrLf
        ' The text directs the user to context menus and the toolbar on the control. Nothing in
        ' this routine handles those interactions.
        txtDescription.Text = txtDescription.Text + "Right-click on any y-scale or x-scale and select different units." + vbCrLf
        txtDescription.Text = txtDescription.Text + vbCrLf
        txtDescription.Text = txtDescription.Text + "Select the Crosshairs button in the toolbar.  With the left button pressed, move the crosshairs and watch the profile values display dynamically in the legend.  Then de-select the Legend checkbox above, and move the crosshairs.  The profile values are being read programmatically via the CrosshairsMove event.  This is done by displaying the Profile's Label, ProfileYCoordinate, and Scale Label in a listview." & vbCrLf
        txtDescription.Text = txtDescription.Text & vbCrLf & "Code:" & vbCrLf
        txtDescription.Text = txtDescription.Text + vbCrLf
        ' The loop shown in the description is plain text and is never executed here. It is built
        ' line by line with vbCrLf so it reads as formatted code in the text box.
        txtDescription.Text = txtDescription.Text + "For idx = 0 To listView.Items.Count - 1" + vbCrLf
        txtDescription.Text = txtDescription.Text + "   With listView.Items.Item(idx)" + vbCrLf
        txtDescription.Text = txtDescription.Text + "      profileIdx = .Tag" + vbCrLf
        txtDescription.Text = txtDescription.Text + "      .SubItems(0).Text = XYChartNET.Profile(profileIdx).Label" + vbCrLf
        txtDescription.Text = txtDescription.Text + "      .SubItems(1).Text = FormatNumbers(CDbl(XYChartNET.ProfileYCoordinate(profileIdx, CDbl(XYChartNET.XCoordinate(0, False)))))" + vbCrLf
        txtDescription.Text = txtDescription.Text + "      .SubItems(2).Text = XYChartNET.YAxis((XYChartNET.Profile(profileIdx).YScale)).Scale.Label" + vbCrLf
        txtDescription.Text = txtDescription.Text + "   End With" + vbCrLf
        txtDescription.Text = txtDescription.Text + "Next Profile"
        Exit Sub

ErrorHandler:
        ' This uses the same reporting call and Resume Next behaviour as the handlers in Display61
        ' and Display62.
        ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Sub

End Class
