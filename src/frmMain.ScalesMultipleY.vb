' Three demo routines put the form's one chart control, XyChartNETCtl1, into different
' multiple-Y-scale layouts: three scales side by side, three scales stacked with unequal heights,
' and five scales split over two stacks. Each routine runs the same sequence. It prepares the form
' panels, sets the profile and Y-scale counts, then styles the plot, legend, crosshairs, Y axes
' and X axis, and maps each profile to its own scale. It then assigns ChartData, refreshes, syncs
' the checkboxes and writes a description into txtDescription. Display64 and Display65 both plot
' Data064, while Display66 plots Data066. Any runtime error is passed to ErrorHandler and
' execution resumes after the failing statement, so one rejected setting does not stop the rest of
' the setup.
Option Explicit On

Imports System.Runtime.InteropServices
Imports XYChartNet
Imports [XYChartNet].XYChartNetCtl
Imports System.Drawing.Printing

Partial Friend Class frmMain
   Inherits System.Windows.Forms.Form

#Region "  5 Profiles, 5 Y Scales - Stacked"

   'Data066: Profile 0 - mapped to YScale0, 600 samples, Position, Red
   '         Profile 1 - mapped to YScale1, 600 samples, Velocity, Blue
   '         Profile 2 - mapped to YScale2, 600 samples, Accel, Teal
   '         Profile 3 - mapped to YScale3, 600 samples, Motor, Navy
   '         Profile 4 - mapped to YScale4, 600 samples, Inverter, Maroon

   Private Sub Display64()

      ' With Resume Next in the handler, a failing statement is reported and skipped, and the
      ' following settings are still applied, so the chart can end up partly configured rather
      ' than left untouched.
      On Error GoTo ERROR_HANDLER

      DisableTrendPanel()
      ' DisplayProfileValues is set to True before the chart is built; the description below shows
      ' crosshair profile values listed in a listview.
      DisplayProfileValues = True
      tlpScrollbars.Visible = True

      With XyChartNETCtl1
         ' The counts are set before any Profile(n) or YAxis(n) is touched, and the indices used
         ' below run 0 to 2, matching these counts of 3.
         .NumProfiles = 3
         .NumYScales = 3
         'Set legend visibility, Toolbar visibility
         .Toolbar.Visible = True
         'Set BackColor, PlotBackColor, Border, BorderColor
         .BackColor = Color.LightGray
         .Plot.BackColor = Color.White
         ' The plot border is switched on and coloured separately from the control's LightGray
         ' background, so the white plot area is outlined.
         .Plot.Border.LineOption = XYChartNetCtl.LineOptions.On
         .Plot.Border.LineColor = Color.DarkSlateGray

         'Legend
         With .Legend
            ' The legend is hidden in this demo, so the crosshair readout is meant to come from
            ' the listview rather than the legend; Display65 shows the legend instead.
            .Visible = False
            .BorderVisible = False
            .YScaleVisible = False
         End With

         'Crosshairs
         With .Crosshairs
            ' YCoordInLegend is set even though the legend is hidden here, so the legend carries
            ' crosshair Y values as soon as it is made visible, for example through the Legend
            ' checkbox.
            .YCoordInLegend = True
            .Color = Color.Lime
            ' Only the vertical crosshair line is shown, giving a single X position at which each
            ' profile's Y value is read.
            .VerticalVisible = True
            .HorizontalVisible = False
            .CoordsBackcolor = Color.Yellow
            .Width = XYChartNetCtl.WidthOptions.Medium
         End With

         'Y Scales
         With .YAxis(0)
            ' Of the three Y axes in this layout, only YAxis(0) draws grid lines; YAxis(1) and
            ' YAxis(2) switch theirs off, and all three scales share one unstacked plot area.
            With .Grid
               .LineOption = XYChartNetCtl.LineOptions.On
               .LineStyle = XYChartNetCtl.StyleOptions.Dot
               .LineColor = Color.Gray
            End With
            'Primary y-scale mapped to y-scale 0
            With .Scale
               ' The scale label is taken from the first Display entry of the distance unit in
               ' UnitsUnits rather than from a literal, so it uses the same unit text as the rest
               ' of the program.
               .Label = UnitsUnits(Unit_Distance).Display(0)
               ' Ticks and label use Red, the same colour as Profile(0)'s line, so the reader can
               ' tell which scale belongs to which trace; Blue and Teal pair up the same way
               ' below.
               .TicksColor = Color.Red
               .LabelColor = Color.Red
               .Visible = True
            End With
         End With

         With .YAxis(1)
            With .Grid
               .LineOption = XYChartNetCtl.LineOptions.Off
            End With
            With .Scale
               .Label = UnitsUnits(Unit_Velocity).Display(0)
               .TicksColor = Color.Blue
               .LabelColor = Color.Blue
               .Visible = True
            End With
         End With

         With .YAxis(2)
            With .Grid
               .LineOption = XYChartNetCtl.LineOptions.Off
            End With
            With .Scale
               .Label = UnitsUnits(Unit_Accel).Display(0)
               .TicksColor = Color.Teal
               .LabelColor = Color.Teal
               .Visible = True
            End With
         End With

         'X Scales (time)
         With .XAxis(0)
            With .Grid
               .LineOption = XYChartNetCtl.LineOptions.On
               .LineStyle = XYChartNetCtl.StyleOptions.Dot
               .LineColor = Color.Gray
            End With
            With .Scale
               ' The time axis label is a literal, unlike the Y labels, which come from
               ' UnitsUnits.
               .Label = "Time (s)"
               .TicksColor = Color.Black
               .LabelColor = Color.Black
               .Visible = True
            End With
         End With


         'Profiles
         With .Profile(0)
            ' YScale = 0 maps this profile onto YAxis(0); each profile n in this file is mapped to
            ' scale n.
            .YScale = 0
            ' Each profile is set to read 600 samples from the data assigned to ChartData.
            .NumSamples = 600
            .Label = "Position"
            .LineOption = XYChartNetCtl.LineOptions.On
            .LineWidth = XYChartNetCtl.WidthOptions.Medium
            .LineStyle = XYChartNetCtl.StyleOptions.Dot
            .LineColor = Color.Red
            .MarkerOption = XYChartNetCtl.LineOptions.Off
         End With

         With .Profile(1)
            .YScale = 1
            .NumSamples = 600
            .Label = "Velocity"
            .LineOption = XYChartNetCtl.LineOptions.On
            .LineWidth = XYChartNetCtl.WidthOptions.Medium
            .LineStyle = XYChartNetCtl.StyleOptions.Dot
            .LineColor = Color.Blue
            .MarkerOption = XYChartNetCtl.LineOptions.Off
         End With

         With .Profile(2)
            .YScale = 2
            .NumSamples = 600
            .Label = "Accel"
            .LineOption = XYChartNetCtl.LineOptions.On
            .LineWidth = XYChartNetCtl.WidthOptions.Medium
            .LineStyle = XYChartNetCtl.StyleOptions.Dot
            .LineColor = Color.Teal
            .MarkerOption = XYChartNetCtl.LineOptions.Off
         End With

         ' ChartData is assigned only after every axis and profile setting, and Refresh follows
         ' immediately, so the redraw uses the finished configuration.
         .ChartData = Data064
         .Refresh()
         ' UpdateCheckboxStatus is called after the chart is fully set up, so it sees the final
         ' legend, toolbar and crosshair settings.
         UpdateCheckboxStatus()
      End With

      ' The sample code shown to the user is plain string text and is never executed; it mirrors
      ' the listview update described in the first paragraph.
      txtDescription.Text = "3 Y Scales - Side by Side" & vbCrLf & vbCrLf & "Profiles 0, 1 & 2 mapped to YScales 0, 1 & 2 respectively" & vbCrLf & vbCrLf & _
                            "Right-click on any x-scale or y-scale and select different units." & vbCrLf & vbCrLf & _
                            "Select the Crosshairs button in the toolbar.  With the left button pressed, move the crosshairs and watch the profile values update dynamically.  The profile values are being read programmatically via the CrosshairsMove event.  This is done by displaying the Profile's Label, ProfileYCoordinate, and Scale Label in a listview." & vbCrLf & vbCrLf & _
                            "Code:" & vbCrLf & vbCrLf & _
                            "For idx = 0 To listView.Items.Count - 1" & vbCrLf & _
                            "   With listView.Items.Item(idx)" & vbCrLf & _
                            "      profileIdx = .Tag" & vbCrLf & _
                            "      .SubItems(0).Text = XYChartNET.Profile(profileIdx).Label" & vbCrLf & _
                            "      .SubItems(1).Text = FormatNumbers(CDbl(XYChartNET.ProfileYCoordinate(profileIdx, CDbl(XYChartNET.XCoordinate(0, False)))))" & vbCrLf & _
                            "      .SubItems(2).Text = XYChartNET.YAxis((XYChartNET.Profile(profileIdx).YScale)).Scale.Label" & vbCrLf & _
                            "   End With" & vbCrLf & _
                            "Next Profile"

      ' Exit Sub stops normal flow from falling through into the error handler label.
      Exit Sub

ERROR_HANDLER:
      ' ErrorHandler is called with an empty string, an OK-only message box style and True; Resume
      ' Next then continues with the statement after the one that failed.
      ErrorHandler("", MsgBoxStyle.OkOnly, True)
      Resume Next

   End Sub

   Private Sub Display65()

      ' The same error pattern as Display64 applies: report, then resume at the next statement.
      On Error GoTo ERROR_HANDLER

      DisableTrendPanel()
      DisplayProfileValues = True
      tlpScrollbars.Visible = True

      With XyChartNETCtl1
         .NumProfiles = 3
         .NumYScales = 3
         .Toolbar.Visible = True
         'Set BackColor, PlotBackColor, Border, BorderColor
         .BackColor = Color.LightGray
         .Plot.BackColor = Color.White
         .Plot.Border.LineOption = XYChartNetCtl.LineOptions.On
         .Plot.Border.LineColor = Color.DarkSlateGray

         ' Stacking gives each Y scale its own horizontal band of the plot instead of overlaying
         ' the scales as Display64 does.
         .YStacking = True
         .NumYStacks = 3
         ' The three stacks each hold one scale, and together they account for all 3 scales set by
         ' NumYScales.
         .YStack(0).NumYScales = 1
         .YStack(1).NumYScales = 1
         .YStack(2).NumYScales = 1
         ' The heights add up to 100 (25 + 55 + 20), so the middle stack is more than twice as
         ' tall as either of the others.
         .YStack(0).HeightPercentage = 25
         .YStack(1).HeightPercentage = 55
         .YStack(2).HeightPercentage = 20
         'Legend
         With .Legend
            ' The legend is visible here, so with YCoordInLegend the crosshair values appear in
            ' the legend. The description asks the user to clear the Legend checkbox and compare
            ' with the listview.
            .Visible = True
            .BorderVisible = False
            .YScaleVisible = False
         End With

         'Crosshairs
         With .Crosshairs
            .YCoordInLegend = True
            .Color = Color.Lime
            .VerticalVisible = True
            .HorizontalVisible = False
            .CoordsBackcolor = Color.Yellow
            .Width = XYChartNetCtl.WidthOptions.Medium
         End With

         'Y Scales
         With .YAxis(0)
            ' Each stacked scale has its own band, so all three Y axes draw grid lines, unlike the
            ' side-by-side layout, where only YAxis(0) does.
            With .Grid
               .LineOption = XYChartNetCtl.LineOptions.On
               .LineStyle = XYChartNetCtl.StyleOptions.Dot
               .LineColor = Color.Gray
            End With
            With .Scale
               .Label = UnitsUnits(Unit_Distance).Display(0)
               .TicksColor = Color.Red
               .LabelColor = Color.Red
               .Visible = True
            End With
         End With

         With .YAxis(1)
            With .Grid
               .LineOption = XYChartNetCtl.LineOptions.On
               .LineStyle = XYChartNetCtl.StyleOptions.Dot
               .LineColor = Color.Gray
            End With
            With .Scale
               .Label = UnitsUnits(Unit_Velocity).Display(0)
               .TicksColor = Color.Blue
               .LabelColor = Color.Blue
               .Visible = True
            End With
         End With

         With .YAxis(2)
            With .Grid
               .LineOption = XYChartNetCtl.LineOptions.On
               .LineStyle = XYChartNetCtl.StyleOptions.Dot
               .LineColor = Color.Gray
            End With
            With .Scale
               .Label = UnitsUnits(Unit_Accel).Display(0)
               .TicksColor = Color.Teal
               .LabelColor = Color.Teal
               .Visible = True
            End With
         End With

         'X Scales (time)
         With .XAxis(0)
            With .Grid
               .LineOption = XYChartNetCtl.LineOptions.On
               .LineStyle = XYChartNetCtl.StyleOptions.Dot
               .LineColor = Color.Gray
            End With
            With .Scale
               .Label = "Time (s)"
               .TicksColor = Color.Black
               .LabelColor = Color.Black
               .Visible = True
            End With
         End With


         'Profiles
         With .Profile(0)
            .YScale = 0
            .NumSamples = 600
            .Label = "Position"
            .LineOption = XYChartNetCtl.LineOptions.On
            .LineWidth = XYChartNetCtl.WidthOptions.Medium
            .LineStyle = XYChartNetCtl.StyleOptions.Dot
            .LineColor = Color.Red
            .MarkerOption = XYChartNetCtl.LineOptions.Off
         End With

         With .Profile(1)
            .YScale = 1
            .NumSamples = 600
            .Label = "Velocity"
            .LineOption = XYChartNetCtl.LineOptions.On
            .LineWidth = XYChartNetCtl.WidthOptions.Medium
            .LineStyle = XYChartNetCtl.StyleOptions.Dot
            .LineColor = Color.Blue
            .MarkerOption = XYChartNetCtl.LineOptions.Off
         End With

         With .Profile(2)
            .YScale = 2
            .NumSamples = 600
            .Label = "Accel"
            .LineOption = XYChartNetCtl.LineOptions.On
            .LineWidth = XYChartNetCtl.WidthOptions.Medium
            .LineStyle = XYChartNetCtl.StyleOptions.Dot
            .LineColor = Color.Teal
            .MarkerOption = XYChartNetCtl.LineOptions.Off
         End With

         ' This stacked demo plots the same Data064 as Display64, so only the layout differs
         ' between the two.
         .ChartData = Data064
         .Refresh()
         UpdateCheckboxStatus()
      End With

      ' The height lines in the description read HeightPercentage back from the control instead of
      ' repeating literals, so the text shows the values the control actually holds, for example
      ' 25, 55 and 20.
      txtDescription.Text = "3 Y Scales - Stacked, Y Stack Heights" & vbCrLf & vbCrLf & "Profiles 0, 1 & 2 mapped to YScales 0, 1 & 2 respectively" & vbCrLf & vbCrLf & _
                            "Right-click on any x-scale or y-scale and select different units." & vbCrLf & vbCrLf & _
                            "Select the Crosshairs button in the toolbar.  With the left button pressed, move the crosshairs and watch the profile values display dynamically in the legend.  Then de-select the Legend checkbox above, and move the crosshairs.  The profile values are being read programmatically via the CrosshairsMove event.  This is done by displaying the Profile's Label, ProfileYCoordinate, and Scale Label in a listview." & vbCrLf & vbCrLf & _
                            "Code:" & vbCrLf & vbCrLf & _
                            "' Y Stack Heights" & vbCrLf & _
                            "With XYChartNET" & vbCrLf & _
                            "   .YStack(0).HeightPercentage = " & XyChartNETCtl1.YStack(0).HeightPercentage & vbCrLf & _
                            "   .YStack(1).HeightPercentage = " & XyChartNETCtl1.YStack(1).HeightPercentage & vbCrLf & _
                            "   .YStack(2).HeightPercentage = " & XyChartNETCtl1.YStack(2).HeightPercentage & vbCrLf & _
                            "End With" & vbCrLf & vbCrLf & _
                            "' Profile Values" & vbCrLf & _
                            "For idx = 0 To listView.Items.Count - 1" & vbCrLf & _
                            "   With listView.Items.Item(idx)" & vbCrLf & _
                            "      profileIdx = .Tag" & vbCrLf & _
                            "      .SubItems(0).Text = XYChartNET.Profile(profileIdx).Label" & vbCrLf & _
                            "      .SubItems(1).Text = FormatNumbers(CDbl(XYChartNET.ProfileYCoordinate(profileIdx, CDbl(XYChartNET.XCoordinate(0, False)))))" & vbCrLf & _
                            "      .SubItems(2).Text = XYChartNET.YAxis((XYChartNET.Profile(profileIdx).YScale)).Scale.Label" & vbCrLf & _
                            "   End With" & vbCrLf & _
                            "Next Profile"

      Exit Sub

ERROR_HANDLER:
      ErrorHandler("", MsgBoxStyle.OkOnly, True)
      Resume Next

   End Sub

   Private Sub Display66()

      ' The same report-and-resume error pattern as the other two routines applies.
      On Error GoTo ERROR_HANDLER

      DisableTrendPanel()
      DisplayProfileValues = True
      tlpScrollbars.Visible = True

      With XyChartNETCtl1
         ' Five profiles and five Y scales are configured, one scale per profile, matching the
         ' region header comment for Data066.
         .NumProfiles = 5
         .NumYScales = 5
         'Set legend visibility, Toolbar visibility
         .Toolbar.Visible = True
         ' The chart control's own scrollbars are hidden, while the form's tlpScrollbars panel is
         ' still made visible above.
         .Scrollbars.VerticalVisible = False
         .Scrollbars.HorizontalVisible = False
         'Set BackColor, PlotBackColor, Border, BorderColor
         .BackColor = Color.Lavender
         .Plot.BackColor = Color.White
         .Plot.Border.LineOption = XYChartNetCtl.LineOptions.On
         .Plot.Border.LineColor = Color.DarkSlateGray

         ' Two stacks share the five scales (3 + 2 = 5), and each stack takes half the plot height
         ' (50 + 50 = 100).
         .YStacking = True
         .NumYStacks = 2
         .YStack(0).NumYScales = 3
         .YStack(1).NumYScales = 2
         .YStack(0).HeightPercentage = 50
         .YStack(1).HeightPercentage = 50
         'Legend
         With .Legend
            .Visible = False
            .BorderVisible = False
            .YScaleVisible = False
         End With

         'Crosshairs
         With .Crosshairs
            ' The crosshairs use a thick DarkOrange line here, where the other two demos use a
            ' medium Lime line.
            .YCoordInLegend = True
            .Color = Color.DarkOrange
            .VerticalVisible = True
            .HorizontalVisible = False
            .CoordsBackcolor = Color.Yellow
            .Width = XYChartNetCtl.WidthOptions.Thick
         End With

         'Y Scales
         With .YAxis(0)
            ' Grid lines are on for YAxis(0) and YAxis(3) and off for the other three axes; the
            ' grid colour is Silver, against Gray in the other demos.
            With .Grid
               .LineOption = XYChartNetCtl.LineOptions.On
               .LineStyle = XYChartNetCtl.StyleOptions.Dot
               .LineColor = Color.Silver
            End With
            'Primary y-scale mapped to y-scale 0
            With .Scale
               .Label = UnitsUnits(Unit_Distance).Display(0)
               .TicksColor = Color.Red
               .LabelColor = Color.Red
               .Visible = True
            End With
         End With

         With .YAxis(1)
            With .Grid
               .LineOption = XYChartNetCtl.LineOptions.Off
            End With
            With .Scale
               .Label = UnitsUnits(Unit_Velocity).Display(0)
               .TicksColor = Color.Blue
               .LabelColor = Color.Blue
               .Visible = True
            End With
         End With

         With .YAxis(2)
            With .Grid
               .LineOption = XYChartNetCtl.LineOptions.Off
            End With
            With .Scale
               .Label = UnitsUnits(Unit_Accel).Display(0)
               .TicksColor = Color.Teal
               .LabelColor = Color.Teal
               .Visible = True
            End With
         End With

         With .YAxis(3)
            With .Grid
               .LineOption = XYChartNetCtl.LineOptions.On
               .LineStyle = XYChartNetCtl.StyleOptions.Dot
               .LineColor = Color.Silver
            End With
            With .Scale
               ' YAxis(3) takes its label from the torque unit and is coloured Navy to match
               ' Profile(3), which is labelled Motor.
               .Label = UnitsUnits(Unit_Torque).Display(0)
               .TicksColor = Color.Navy
               .LabelColor = Color.Navy
               .Visible = True
            End With
         End With

         With .YAxis(4)
            With .Grid
               .LineOption = XYChartNetCtl.LineOptions.Off
            End With
            With .Scale
               ' YAxis(4) takes its label from the power unit and is coloured Maroon to match
               ' Profile(4), which is labelled Inverter.
               .Label = UnitsUnits(Unit_Power).Display(0)
               .TicksColor = Color.Maroon
               .LabelColor = Color.Maroon
               .Visible = True
            End With
         End With
         'X Scales (time)
         With .XAxis(0)
            With .Grid
               .LineOption = XYChartNetCtl.LineOptions.On
               .LineStyle = XYChartNetCtl.StyleOptions.Dot
               .LineColor = Color.Silver
            End With
            With .Scale
               .Label = "Time (s)"
               .TicksColor = Color.Black
               .LabelColor = Color.Black
               ' This is the only demo that fixes the X range manually, from 0 to 3 on the time
               ' axis. The other two leave the X scale mode at whatever the control already holds.
               .ScaleMode = XYChartNetCtl.ScaleModes.Manual
               .ScaleManualMin = 0
               .ScaleManualMax = 3
               .Visible = True
            End With
         End With

         'Profiles
         With .Profile(0)
            .YScale = 0
            .NumSamples = 600
            .Label = "Position"
            .LineOption = XYChartNetCtl.LineOptions.On
            .LineWidth = XYChartNetCtl.WidthOptions.Medium
            .LineStyle = XYChartNetCtl.StyleOptions.Dot
            .LineColor = Color.Red
            .MarkerOption = XYChartNetCtl.LineOptions.Off
         End With

         With .Profile(1)
            .YScale = 1
            .NumSamples = 600
            .Label = "Velocity"
            .LineOption = XYChartNetCtl.LineOptions.On
            .LineWidth = XYChartNetCtl.WidthOptions.Medium
            .LineStyle = XYChartNetCtl.StyleOptions.Dot
            .LineColor = Color.Blue
            .MarkerOption = XYChartNetCtl.LineOptions.Off
         End With

         With .Profile(2)
            .YScale = 2
            .NumSamples = 600
            .Label = "Accel"
            .LineOption = XYChartNetCtl.LineOptions.On
            .LineWidth = XYChartNetCtl.WidthOptions.Medium
            .LineStyle = XYChartNetCtl.StyleOptions.Dot
            .LineColor = Color.Teal
            .MarkerOption = XYChartNetCtl.LineOptions.Off
         End With
         ' Profiles 3 and 4 follow the same pattern as 0 to 2: 600 samples, a medium dotted line,
         ' no markers, and a colour matching their scale.
         With .Profile(3)
            .YScale = 3
            .NumSamples = 600
            .Label = "Motor"
            .LineOption = XYChartNetCtl.LineOptions.On
            .LineWidth = XYChartNetCtl.WidthOptions.Medium
            .LineStyle = XYChartNetCtl.StyleOptions.Dot
            .LineColor = Color.Navy
            .MarkerOption = XYChartNetCtl.LineOptions.Off
         End With
         With .Profile(4)
            .YScale = 4
            .NumSamples = 600
            .Label = "Inverter"
            .LineOption = XYChartNetCtl.LineOptions.On
            .LineWidth = XYChartNetCtl.WidthOptions.Medium
            .LineStyle = XYChartNetCtl.StyleOptions.Dot
            .LineColor = Color.Maroon
            .MarkerOption = XYChartNetCtl.LineOptions.Off
         End With

         ' Data066 supplies the samples for all five profiles, as described in the region header
         ' comment.
         .ChartData = Data066
         .Refresh()
         UpdateCheckboxStatus()
      End With

      ' The description points out the very different value ranges across scales (below 1 on
      ' YScale0, above 7,000 on YScale4), which is why each profile gets its own scale. It also
      ' tells the user how panning behaves in the two stacked plot areas.
      txtDescription.Text = "5 Profiles, 5 Y Scales, Toolbar" & vbCrLf & vbCrLf & "Profiles 0, 1, 2, 3 & 4 mapped to y-scales 0, 1, 2, 3 & 4 respectively" & vbCrLf & vbCrLf & _
                            "Right-click on any x-scale or y-scale and select different units." & vbCrLf & vbCrLf & _
                            "Consider the number ranges... Abs(YScale0) < 1, while Abs(YScale4) > 7,000" & vbCrLf & vbCrLf & _
                            "- Zoom in to view a portion of the sequence in more detail." & vbCrLf & _
                            "- Click and drag any y-scale to position a profile, or click and drag the x-scale to scroll the chart." & vbCrLf & _
                            "- Select the Pan button in the toolbar, and drag all profiles in the plot.  Notice how the profiles in the active plot area pan both horizontally and vertically, while the profiles in the inactive plot area only pan horizontally."

      Exit Sub

ERROR_HANDLER:
      ErrorHandler("", MsgBoxStyle.OkOnly, True)
      Resume Next

   End Sub

#End Region

End Class
