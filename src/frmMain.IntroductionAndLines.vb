' Builds four of the demo's chart screens on the shared XyChartNETCtl1 control. Each Display
' routine first resets some form state, then sets the control's profile and scale counts, legend,
' toolbar, axes, colours and per-profile line settings. It then assigns a prepared data set to
' ChartData, calls Refresh, and fills the description area with explanatory text or, in one case,
' a positioning panel. Because every routine rewrites the same control, each sets the counts it
' needs before indexing Profile, YAxis and XAxis. All four share one error pattern: On Error GoTo
' sends any failure to ErrorHandler, and Resume Next carries on with the statement after the one
' that failed.
Imports XYChartNet
Imports XYChartNet.XYChartNETCtl
Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Constants"

    '*****************************************************************************************
    'TreeView Index Constants...Cannot Simply Use the TreeView index values because the demo
    'supports a child chart and each parent node's child nodes have a chart for their child.
    '*****************************************************************************************
    Private Const cTV_CHILD2_NODE_INTRODUCTION As String = "Scale Interval, Toolbar & Legend"
    ''' <summary>
    ''' Title text for the 50-profile screen; Display3 puts it in the chart title.
    ''' </summary>
    Private Const cTV_CHILD3_NODE_INTRODUCTION As String = "50 Profiles in Legend"
    Private Const cTV_CHILD10_NODE_SCALES_IDX As Integer = 50
    Private Const cTV_CHILD2_NODE_CROSSHAIRS_IDX As Integer = 72


#End Region


    ''' <summary>
    ''' Shows three 146-sample profiles sharing Y scale 0, with both scale intervals pinned to 4 and
    ''' the toolbar's Zoom and Pan buttons hidden.
    ''' </summary>
    Private Sub Display2()
        'NOTE: "Arial" is always used because this font is supported international and will display
        '       Unicode characters in the demo samples.

        On Error GoTo ERROR_HANDLER

        '------------------------------------------------------------------------------------------
        DisableTrendPanel()
        DisplayProfileValues = False
        tlpScrollbars.Visible = True


        With XyChartNETCtl1
            '--------------------------NUMBER OF PROFILES & Y SCALES CH01------------------------------------
            .NumProfiles = 3
            ' The profile and Y scale counts are set before the Profile(0) to Profile(2) and
            ' YAxis(0) blocks below index into them.
            .NumYScales = 1

            With .Legend
                .Visible = True
                .BorderVisible = False
                ' With only one Y scale on this screen, the legend's Y scale display is turned
                ' off; Display4, with five scales, turns it on.
                .YScaleVisible = False
            End With

            With .Scrollbars
                ' The chart's own scrollbars are hidden on this screen, while the form's
                ' tlpScrollbars panel is shown above.
                .HorizontalVisible = False
                .VerticalVisible = False
            End With

            With .Toolbar
                .Visible = True
                ' Only Zoom and Pan are hidden; the toolbar itself stays visible, as the
                ' description text points out.
                .Buttons.ZoomVisible = False
                .Buttons.PanVisible = False
            End With

            With .Title
                .Label = cTV_CHILD2_NODE_INTRODUCTION
                .Font = fArial14BoldFont
                .Color = Color.Black
            End With

            With .YAxis(0)
                With .Grid
                    .LineOption = LineOptions.On
                    .LineColor = Color.DarkGreen
                End With

                With .Scale
                    .TicksColor = Color.Black
                    .TicksFont = fArial12BoldFont
                    .LabelColor = Color.Black
                    .LabelVertical = ""
                    ' Manual mode makes ScaleManualMin and ScaleManualMax fix the range; with an
                    ' interval of 4 over 0 to 8, the scale has exactly three tick positions: 0, 4
                    ' and 8.
                    .ScaleMode = ScaleModes.Manual
                    .ScaleManualMin = 0
                    .ScaleManualMax = 8
                    .ScaleInterval = 4
                    .Visible = True
                End With
            End With

            With .XAxis(0)
                With .Grid
                    .LineOption = LineOptions.On
                    .LineColor = Color.DarkGreen
                End With

                With .Scale
                    .Label = ""
                    .TicksColor = Color.Black
                    .TicksFont = fArial12BoldFont
                    .LabelColor = Color.Black
                    ' The X scale gets the same interval of 4, but its range is not set in this
                    ' routine.
                    .ScaleInterval = 4
                End With
            End With

            .BackColor = Color.Lavender
            .Plot.BackColor = Color.Lavender
            .Plot.Border.LineOption = LineOptions.Off
            ' The diagonal gradient starts at Lavender, the same colour as BackColor and the plot,
            ' and blends to LightSteelBlue.
            With .Gradient
                .GradientOption = GradientOptions.Color
                .Orientation = OrientationOptions.DIAGONAL
                .StartColor = Color.Lavender
                .EndColor = Color.LightSteelBlue
            End With


            '====================================================================================
            '----------------------------------------------------------------------PROFILE # 0 Chart 02
            With .Profile(0)
                ' All three profiles share Y scale 0, 146 samples and thin solid lines, and differ
                ' only in LineColor and Label.
                .YScale = 0
                .NumSamples = 146
                .LineOption = LineOptions.On
                .LineWidth = WidthOptions.Thin
                .LineStyle = StyleOptions.Solid
                .MarkerOption = LineOptions.Off
                .LineColor = Color.Blue
                .Label = "Profile 0"
            End With

            '----------------------------------------------------------------------PROFILE # 1
            With .Profile(1)
                .YScale = 0
                .NumSamples = 146
                .LineOption = LineOptions.On
                .LineWidth = WidthOptions.Thin
                .LineStyle = StyleOptions.Solid
                .MarkerOption = LineOptions.Off
                .LineColor = Color.Red
                .Label = "Profile 1"
            End With

            '----------------------------------------------------------------------PROFILE # 2
            With .Profile(2)
                .YScale = 0
                .NumSamples = 146
                .LineOption = LineOptions.On
                .LineWidth = WidthOptions.Thin
                .LineStyle = StyleOptions.Solid
                .MarkerOption = LineOptions.Off
                .LineColor = Color.DarkGoldenrod
                .Label = "Profile 2"
            End With

            '----------------------------------------------------------------------
            'CROSSHAIR
            '----------------------------------------------------------------------
            With .Crosshairs
                ' With YCoordInLegend on and only the vertical line shown, the legend shows each
                ' profile's Y value at the crosshair's X position, as the Display3 text describes.
                .YCoordInLegend = True
                .Color = Color.LightGreen
                .Width = WidthOptions.Medium
                .CoordsBackcolor = Color.LightGreen
                .HorizontalVisible = False
                .VerticalVisible = True
            End With
            '====================================================================================
            '------------------------------------------------------------------------------------------------
            .ChartData = Data002
            .Refresh()
        End With
        UpdateCheckboxStatus()

        ' ChrW(13) & ChrW(10) is a carriage return plus line feed; two in a row leave a blank line
        ' after the summary and around the "Code:" heading.
        txtDescription.Text = "3 Profiles, 1 Y Scale, Legend, Toolbar" & ChrW(13) & ChrW(10) & ChrW(13) & ChrW(10) & _
                              "- X and Y Scale intervals forced to 4.  Resize the chart and notice how the scale intervals remain at 4." & ChrW(13) & ChrW(10) & _
                              "- Notice that the toolbar's Zoom and Pan buttons are not visible." & ChrW(13) & ChrW(10) & _
                              "- Left click on a profile in the legend.  See how the profile's line width increases and decreases.  This is done by adjusting the Profile's LineWidth property value via the control's LegendClick event." & ChrW(13) & ChrW(10) & ChrW(13) & ChrW(10) & _
                              "Code:" & ChrW(13) & ChrW(10) & ChrW(13) & ChrW(10) & _
                              "With XYChartNET" & ChrW(13) & ChrW(10) & _
                              "   .XAxis(0).Scale.ScaleInterval = 4" & ChrW(13) & ChrW(10) & _
                              "   .YAxis(0).Scale.ScaleInterval = 4" & ChrW(13) & ChrW(10) & _
                              "   .Toolbar.Buttons.ZoomVisible = False" & ChrW(13) & ChrW(10) & _
                              "   .Toolbar.Buttons.PanVisible = False" & ChrW(13) & ChrW(10) & _
                              "End With"
        ' Exit Sub keeps the normal path from falling through into the handler.
        Exit Sub

ERROR_HANDLER:
        ErrorHandler("", MsgBoxStyle.OkOnly, True)
        ' Resume Next returns to the statement after the one that raised the error, so the
        ' remaining chart settings are still applied.
        Resume Next
    End Sub

    ''' <summary>
    ''' Shows 50 randomly coloured profiles on one Y scale, with the crosshair's Y values in the
    ''' legend, over a manual X range of 0 to 6.2 on a black background.
    ''' </summary>
    Private Sub Display3()
        'NOTE: "Arial" is always used because this font is supported international and will display
        '       Unicode characters in the demo samples.

        Dim idx As Short

        On Error GoTo ERROR_HANDLER

        '------------------------------------------------------------------------------------------
        DisableTrendPanel()
        DisplayProfileValues = False
        tlpScrollbars.Visible = True


        With XyChartNETCtl1
            '--------------------------NUMBER OF PROFILES & Y SCALES CH01------------------------------------
            .NumProfiles = 50
            .NumYScales = 1
            .Toolbar.Visible = True

            With .Legend
                .Visible = True
                .YScaleVisible = False
                .BorderVisible = False
            End With

            With .Title
                .Label = cTV_CHILD3_NODE_INTRODUCTION
                .Font = fArial12BoldFont
                .Color = Color.White
            End With

            With .YAxis(0)
                With .Grid
                    .LineOption = LineOptions.On
                    .LineColor = Color.DarkGreen
                End With

                With .Scale
                    .Label = ""
                    .TicksColor = Color.Gainsboro
                    .LabelColor = Color.Gainsboro
                    .TicksColor = Color.Gainsboro
                    .Visible = True
                End With
            End With

            With .XAxis(0)
                With .Grid
                    .LineOption = LineOptions.On
                    .LineColor = Color.DarkGreen
                End With

                With .Scale
                    ' Only the X scale is manual on this screen; the Y scale's range is not set in
                    ' this routine.
                    .Label = "Time (ms)"
                    .TicksColor = Color.White
                    .LabelColor = Color.White
                    .TicksColor = Color.White
                    .ScaleMode = ScaleModes.Manual
                    .ScaleManualMin = 0
                    .ScaleManualMax = 6.2
                End With
            End With

            With .Scrollbars
                .HorizontalVisible = False
                .VerticalVisible = False
            End With


            .BackColor = Color.Black
            .Plot.BackColor = Color.Black
            .Plot.Border.LineOption = LineOptions.Off

            '----------------------------------------------------------------------PROFILES
            For idx = CShort(0) To CShort(.NumProfiles - 1)
                ' The loop runs idx from 0 to NumProfiles - 1, that is 0 to 49, so changing the
                ' count above changes how many profiles get set up; labels come out as "Profile0"
                ' through "Profile49", with no space, unlike Display2.
                With .Profile(idx)
                    .YScale = 0
                    .NumSamples = 72
                    .Label = "Profile" & idx
                    .LineOption = LineOptions.On
                    .LineWidth = WidthOptions.Thin
                    .LineStyle = StyleOptions.Solid
                    .MarkerOption = LineOptions.Off
                    ' Each channel is CInt(255 * Rnd()), a whole number from 0 to 255 because Rnd
                    ' returns a value from 0 up to but not including 1 and CInt rounds. RGB packs
                    ' the three values into an OLE colour, and ColorTranslator.FromOle turns that
                    ' into a Color, so each visit to this screen takes new colours from the Rnd
                    ' sequence.
                    .LineColor = System.Drawing.ColorTranslator.FromOle(RGB(CInt(255 * Rnd()), CInt(255 * Rnd()), CInt(255 * Rnd())))
                End With
            Next

            '----------------------------------------------------------------------
            'CROSSHAIR
            '----------------------------------------------------------------------
            With .Crosshairs
                ' These are the three crosshair settings quoted in the description text below.
                .YCoordInLegend = True
                .VerticalVisible = True
                .HorizontalVisible = False
                .Color = Color.Lime
                .Width = WidthOptions.Medium
                .CoordsBackcolor = Color.DarkSlateBlue
            End With
            '------------------------------------------------------------------------------------------------
            .ChartData = Data003
            .Refresh()
        End With
        UpdateCheckboxStatus()


        ' Here each CRLF is split across continuation lines, with ChrW(13) ending one line and
        ' ChrW(10) starting the next; the pair still forms one line break.
        txtDescription.Text = "Legend with profile y-coordinates displayed." & ChrW(13) & ChrW(10) & ChrW(13) & _
                              ChrW(10) & "Select the Crosshairs button in the toolbar. With the left mouse button pressed, move the crosshair across the chart.  Watch as all 50 profile Y values update when the crosshair is moved!" & ChrW(13) & ChrW(10) & _
                              ChrW(13) & ChrW(10) & "Code:" & ChrW(13) & ChrW(10) & ChrW(13) & ChrW(10) & "With XYChartNET" & ChrW(13) & ChrW(10) & _
                              "   .Toolbar.Visible = True" & ChrW(13) & ChrW(10) & _
                              "   .CrossHairs.YCoordInLegend = True" & ChrW(13) & ChrW(10) & _
                              "   .CrossHairs.VerticalVisible = True" & ChrW(13) & ChrW(10) & _
                              "   .CrossHairs.HorizontalVisible = False" & ChrW(13) & ChrW(10) & _
                              "End With"

        Exit Sub

ERROR_HANDLER:
        ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Sub

    ''' <summary>
    ''' Shows five profiles, each on its own Y scale, spread over two X scales and grouped into two
    ''' Y stacks. The description text is replaced by a panel for positioning chart objects,
    ''' starting with the title selected.
    ''' </summary>
    Private Sub Display4()
        'NOTE: "Arial" is always used because this font is supported international and will display
        '       Unicode characters in the demo samples.


        On Error GoTo ERROR_HANDLER

        '------------------------------------------------------------------------------------------
        DisableTrendPanel()
        ' Of the four screens here, only this one sets DisplayProfileValues to True.
        DisplayProfileValues = True
        tlpScrollbars.Visible = True

        ' The text box is emptied because PnlPositions is laid over it.
        txtDescription.Text = ""
        With PnlPositions
            ' The panel sits 2 pixels inside the text box on every side: Left and Top add 2, and
            ' Width and Height subtract 4, that is 2 for each edge.
            .Left = txtDescription.Left + 2
            .Top = txtDescription.Top + 2
            .Width = txtDescription.Width - 4
            .Height = txtDescription.Height - 4
        End With
        With lblLBDescription
            ' The label stretches from its own Left to the panel's right edge.
            .Width = PnlPositions.Width - .Left
            .Text = "Title can be repositioned by setting the Title Position property."
        End With
        ' The checkbox is cleared to match the YStacking = False set on the chart below.
        chkYStacking.Checked = False
        With LBObjects
            .SelectedIndex = cLB_TITLE
            ' The list first fills the panel below its own Top, then is capped at Items.Count *
            ' (ItemHeight + 1). For example, 6 items with an ItemHeight of 13 cap it at 6 * 14 =
            ' 84 pixels, so a tall panel leaves no empty space under the last item.
            .Height = PnlPositions.Height - .Top
            If .Height > (.Items.Count * (.ItemHeight + 1)) Then
                .Height = .Items.Count * (.ItemHeight + 1)
            End If

        End With
        SetListBoxRadioButtons(True, False, False, False, False, 0)
        PnlPositions.Visible = True


        With XyChartNETCtl1
            'Adjust the number of Y scales to 5.
            .NumProfiles = 5
            ' Five Y scales give one per profile, and two X scales keep XAxis(1) and the XScale =
            ' 1 settings below in range.
            .NumYScales = 5
            .NumXScales = 2

            .Toolbar.Visible = True

            With .Title
                .Color = Color.BlueViolet
                .Font = fArial14BoldFont
                .Label = "Position Objects"
            End With

            .Scrollbars.VerticalVisible = False
            .Scrollbars.HorizontalVisible = False

            .BackColor = Color.Lavender
            .Border.LineOption = LineOptions.On
            .Border.LineColor = Color.DarkSlateGray
            .Plot.BackColor = Color.White
            .Plot.Border.LineOption = LineOptions.On
            .Plot.Border.LineColor = Color.DarkSlateGray

            ' The stack layout is defined even though stacking starts off: the 3 + 2 stacked
            ' scales account for all 5 Y scales, and the two 50 percent heights add up to 100.
            .YStacking = False
            .NumYStacks = 2
            'Put 3 Y scales in stack 0.
            .YStack(0).NumYScales = 3
            'Put 2 Y scales in stack 1.
            .YStack(1).NumYScales = 2
            'Note, stack 0 height is 50% of the plot height.
            .YStack(0).HeightPercentage = 50
            '& stack 1 height is 50% of the plot height.
            .YStack(1).HeightPercentage = 50

            With .Legend
                .Visible = True
                .BorderVisible = False
                ' Unlike the single-scale screens, the legend shows Y scale information here,
                ' since each profile has its own scale.
                .YScaleVisible = True
            End With

            With .Crosshairs
                .YCoordInLegend = True
                .Color = Color.DarkOrange
                .VerticalVisible = True
                .HorizontalVisible = False
                .CoordsBackcolor = Color.Yellow
                .Width = WidthOptions.Thick
            End With

            ' Grid lines are drawn only for Y0 and Y3, while Y1, Y2 and Y4 turn theirs off; each
            ' scale's tick and label colour matches the line colour of the profile drawn on it.
            With .YAxis(0)
                With .Grid
                    .LineOption = LineOptions.On
                    .LineStyle = StyleOptions.Solid
                    .LineColor = Color.Silver
                End With

                With .Scale
                    .Label = "Y0"
                    .TicksColor = Color.Red
                    .LabelColor = Color.Red
                    .Visible = True
                End With
            End With


            With .YAxis(1)
                With .Grid
                    .LineOption = LineOptions.Off
                End With

                With .Scale
                    .Label = "Y1"
                    .TicksColor = Color.Blue
                    .LabelColor = Color.Blue
                    .Visible = True
                End With
            End With


            With .YAxis(2)
                With .Grid
                    .LineOption = LineOptions.Off
                End With

                With .Scale
                    .Label = "Y2"
                    .TicksColor = Color.Teal
                    .LabelColor = Color.Teal
                    .Visible = True
                End With
            End With

            With .YAxis(3)
                With .Grid
                    .LineOption = LineOptions.On
                    .LineStyle = StyleOptions.Solid
                    .LineColor = Color.Silver
                End With

                With .Scale
                    .Label = "Y3"
                    .TicksColor = Color.Navy
                    .LabelColor = Color.Navy
                    .Visible = True
                End With
            End With

            With .YAxis(4)
                With .Grid
                    .LineOption = LineOptions.Off
                End With

                With .Scale
                    .Label = "Y4"
                    .TicksColor = Color.Maroon
                    .LabelColor = Color.Maroon
                    .Visible = True
                End With
            End With


            With .XAxis(0)
                With .Grid
                    .LineOption = LineOptions.On
                    .LineStyle = StyleOptions.Solid
                    .LineColor = Color.Silver
                End With

                With .Scale
                    .Label = "X0"
                    .TicksColor = Color.Black
                    .LabelColor = Color.Black
                    .Visible = True
                End With
            End With


            ' X1 has no grid, so only X0's silver grid shows; X1 is the scale used by the Motor
            ' and Inverter profiles.
            With .XAxis(1)
                With .Grid
                    .LineOption = LineOptions.Off
                End With

                With .Scale
                    .Label = "X1"
                    .TicksColor = Color.Purple
                    .LabelColor = Color.Purple
                    .Visible = True
                End With
            End With

            ' Profile i is drawn on Y scale i, and each of the five has 600 samples at medium
            ' width with markers off.
            With .Profile(0)
                .YScale = 0
                .NumSamples = 600
                .Label = "Position"
                .LineOption = LineOptions.On
                .LineWidth = WidthOptions.Medium
                .LineStyle = StyleOptions.Solid
                .LineColor = Color.Red
                .MarkerOption = LineOptions.Off
            End With

            With .Profile(1)
                .YScale = 1
                .NumSamples = 600
                .Label = "Velocity"
                .LineOption = LineOptions.On
                .LineWidth = WidthOptions.Medium
                .LineStyle = StyleOptions.Solid
                .LineColor = Color.Blue
                .MarkerOption = LineOptions.Off
            End With

            With .Profile(2)
                .YScale = 2
                .NumSamples = 600
                .Label = "Accel"
                .LineOption = LineOptions.On
                .LineWidth = WidthOptions.Medium
                .LineStyle = StyleOptions.Solid
                .LineColor = Color.Teal
                .MarkerOption = LineOptions.Off
            End With
            With .Profile(3)
                .YScale = 3
                ' Motor and Inverter are the only profiles given XScale = 1; the first three do
                ' not set XScale in this routine.
                .XScale = 1
                .NumSamples = 600
                .Label = "Motor"
                .LineOption = LineOptions.On
                .LineWidth = WidthOptions.Medium
                .LineStyle = StyleOptions.Solid
                .LineColor = Color.Navy
                .MarkerOption = LineOptions.Off
            End With
            With .Profile(4)
                .YScale = 4
                .XScale = 1
                .NumSamples = 600
                .Label = "Inverter"
                .LineOption = LineOptions.On
                .LineWidth = WidthOptions.Medium
                .LineStyle = StyleOptions.Solid
                .LineColor = Color.Maroon
                .MarkerOption = LineOptions.Off
            End With

            ' Data066 is assigned only after all five profiles have their sample counts and
            ' scales.
            .ChartData = Data066
            '------------------------------------------------------------------------------------------------
            .Refresh()
        End With
        UpdateCheckboxStatus()

        Exit Sub

ERROR_HANDLER:
        ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Sub

    ''' <summary>
    ''' Shows the five line styles, Solid, Dot, Dash, DashDot and DashDotDot, one per profile, all
    ''' thick and on a single Y scale with a manual range of 0 to 16.
    ''' </summary>
    Private Sub Display11()
        'NOTE: "Arial" is always used because this font is supported international and will display
        '       Unicode characters in the demo samples.

        On Error GoTo ERROR_HANDLER

        '------------------------------------------------------------------------------------------
        DisableTrendPanel()
        DisplayProfileValues = False
        tlpScrollbars.Visible = True

        With XyChartNETCtl1

            '------------------------------------------------------------------------------------------------
            .NumProfiles = 5
            .NumYScales = 1
            .Toolbar.Visible = True

            With .Legend
                .Visible = True
                .BorderVisible = False
                .YScaleVisible = False
            End With

            With .Crosshairs
                .YCoordInLegend = True
                .Color = Color.DarkTurquoise
                .Width = WidthOptions.Thick
                .HorizontalVisible = False
                .VerticalVisible = True
                .CoordsBackcolor = Color.Blue
            End With

            With .YAxis(0)
                With .Grid
                    ' Both the Y and X grids are off on this screen.
                    .LineOption = LineOptions.Off
                End With

                With .Scale
                    .Label = ""
                    .TicksColor = Color.White
                    .LabelColor = Color.White
                    .Visible = True
                    .ScaleMode = ScaleModes.Manual
                    .ScaleManualMax = 16
                    .ScaleManualMin = 0
                End With
            End With

            With .XAxis(0)
                With .Grid
                    .LineOption = LineOptions.Off
                End With

                With .Scale
                    .Label = ""
                    .TicksColor = Color.White
                    .LabelColor = Color.White
                End With
            End With
            .BackColor = Color.Black
            .Plot.BackColor = Color.Black
            .Plot.Border.LineOption = LineOptions.Off

            '----------------------------------------------------------------------PROFILE # 0
            With .Profile(0)
                ' The five profiles differ only in LineStyle, LineColor and Label; the 31 samples,
                ' Thick width and Y scale 0 are the same for all of them.
                .YScale = 0
                .NumSamples = 31
                .LineOption = LineOptions.On
                .LineStyle = StyleOptions.Solid
                .LineWidth = WidthOptions.Thick
                .LineColor = Color.Red
                .MarkerOption = LineOptions.Off
                .Label = "Solid"
            End With

            '----------------------------------------------------------------------PROFILE # 1
            With .Profile(1)
                .YScale = 0
                .NumSamples = 31
                .LineOption = LineOptions.On
                .LineStyle = StyleOptions.Dot
                .LineWidth = WidthOptions.Thick
                .LineColor = Color.Lime
                .MarkerOption = LineOptions.Off
                .Label = "Dot"
            End With

            '----------------------------------------------------------------------PROFILE # 2
            With .Profile(2)
                .YScale = 0
                .NumSamples = 31
                .LineOption = LineOptions.On
                .LineStyle = StyleOptions.Dash
                .LineWidth = WidthOptions.Thick
                .LineColor = Color.Blue
                .MarkerOption = LineOptions.Off
                .Label = "Dash"
            End With


            '----------------------------------------------------------------------PROFILE # 3
            With .Profile(3)
                .YScale = 0
                .NumSamples = 31
                .LineOption = LineOptions.On
                .LineStyle = StyleOptions.DashDot
                .LineWidth = WidthOptions.Thick
                .LineColor = Color.DarkOrange
                .MarkerOption = LineOptions.Off
                .Label = "DashDot"
            End With


            '----------------------------------------------------------------------PROFILE # 4
            With .Profile(4)
                .YScale = 0
                .NumSamples = 31
                .LineOption = LineOptions.On
                .LineStyle = StyleOptions.DashDotDot
                .LineWidth = WidthOptions.Thick
                .LineColor = Color.DeepPink
                .MarkerOption = LineOptions.Off
                .Label = "DashDotDot"
            End With


            '------------------------------------------------------------------------------------------------
            .ChartData = Data011
            .Refresh()
            ' Here UpdateCheckboxStatus runs inside the With block, but still after Refresh, as on
            ' the other screens.
            UpdateCheckboxStatus()
        End With

        ' The text names the line properties involved; unlike Display2 and Display3, no code
        ' sample is shown for this screen.
        txtDescription.Text = "5 Profiles with 5 line styles." & ChrW(13) & ChrW(10) & ChrW(13) & _
                              ChrW(10) & "This chart demonstrates the 5 line styles of XYChartNET.  This is done by setting the Profile's LineOption, LineStyle, LineWidth, and/or LineColor properties."

        Exit Sub

ERROR_HANDLER:
        ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Sub

End Class
