Option Strict On
Option Explicit On

Imports System.Drawing
Imports System.Reflection
Imports System.Resources
Imports System.Windows.Forms
Imports XYChartNet
Imports XYChartNet.XYChartNETCtl
Imports System.IO

Partial Class frmMain
    Inherits System.Windows.Forms.Form

    ' --------------------------------------------------------------------------------------------
    '  Demonstrate setting scale boolean format.
    Private Sub Display77()

        On Error GoTo ErrorHandler

        ' DO NOT REMOVE THIS LINE OF CODE ...............................  
        DisableTrendPanel()             ' You will need to call EnableTrendPanel in corresponding lines 
        ' of code in the trending samples.  This code will disable the trend panel.  Without this line 
        ' of code, the trend panel would remain visible.
        DisplayProfileValues = True


        ' The HVAC sample shows temperature and fan state in two stacks: the fan on an On/Off
        ' scale, and two flat threshold lines drawn as 2-sample profiles.
        tlpScrollbars.Visible = True
        ' ............................................................


        With XyChartNETCtl1
            ' This sample code is restricted to 2 Y and 1 X scales.

            .NumProfiles = 4
            .NumYScales = 2
            .NumXScales = 1


            ' Show the toolbar	
            .Toolbar.Visible = True

            ' Format Title
            With .Title
                .Label = "Building HVAC"
                .Font = fArial16BoldFont
            End With

            .YStacking = True
            ' NumYStacks is set before YStack(0) and YStack(1) are configured. The per-stack
            ' NumYScales (1 + 1) add up to the chart's NumYScales of 2.
            .NumYStacks = 2

            .YStack(0).NumYScales = 1
            .YStack(1).NumYScales = 1

            ' The temperature stack gets 80 percent and the fan stack 20 percent, which together
            ' make 100.
            .YStack(0).HeightPercentage = 80
            .YStack(1).HeightPercentage = 20

            .Scrollbars.VerticalVisible = False
            .Scrollbars.HorizontalVisible = True

            'Format the backcolor of the chart
            .BackColor = Color.Silver

            ' Format the backcolor of the plot area
            .Plot.BackColor = Color.GhostWhite

            ' Remove the border around the plot area
            .Plot.Border.LineOption = LineOptions.Off
            .Plot.Border.LineWidth = WidthOptions.Medium
            .Plot.Border.LineColor = Color.DimGray

            ' Format the legend
            With .Legend
                .Visible = True
                .BorderVisible = False
                'Setting YScaleVisible to false causes no scale to be displayed in the legend
                .YScaleVisible = False
            End With

            'Format the crosshairs specifically to add high visibility to the chart
            With .Crosshairs
                .YCoordInLegend = True
                .Color = Color.Green
                .VerticalVisible = True
                .HorizontalVisible = False
                .CoordsBackcolor = Color.Yellow
                .Width = WidthOptions.Medium
            End With

            ' Format both of the Y scales. Add a label to the vertical portion of the axis
            ' and format the grid lines.
            With .YAxis(0)
                ' Set the line property of the grid
                With .Grid
                    .LineOption = LineOptions.On
                    .LineStyle = StyleOptions.Solid
                    .LineColor = Color.DarkGray
                End With

                ' Set the scale property of the grid
                With .Scale
                    .Label = ""
                    .LabelColor = Color.Black
                    .TicksColor = Color.Black
                    .LabelVertical = "Room Temperature"
                    .LabelVerticalColor = Color.Black
                    .LabelVerticalFont = fArial10BoldFont
                    .ScaleMode = ScaleModes.Manual
                    .ScaleManualMin = 16
                    .ScaleManualMax = 26
                    ' "0.0#" shows one or two decimals, so 21 appears as 21.0 and 21.257 as 21.26.
                    ' Chr(176) and "C" follow the number.
                    .NumericFormat = "0.0#" & Chr(176) & "C"
                    .Visible = True
                End With
            End With


            With .YAxis(1)
                ' Set the line property of the grid
                With .Grid
                    .LineOption = LineOptions.On
                    .LineStyle = StyleOptions.Solid
                    .LineColor = Color.DarkGray
                End With

                ' Set the scale property of the grid
                With .Scale
                    .Label = ""
                    .LabelColor = Color.Black
                    .TicksColor = Color.Black
                    .LabelVertical = "HVAC Fan" & vbCrLf
                    .LabelVerticalColor = Color.Black
                    .LabelVerticalFont = fArial10BoldFont
                    .ScaleMode = ScaleModes.Manual
                    ' The range extends 0.05 beyond 0 and 1 on each side, a span of 1.1. This
                    ' draws the Off and On levels of the fan trace just inside the stack rather
                    ' than on its edges.
                    .ScaleManualMin = -0.05
                    .ScaleManualMax = 1.05
                    ' The description text below reads this format back from the control, so it
                    ' always shows whatever is set here.
                    .NumericFormat = "On/Off"
                    .Visible = True
                End With
            End With
            With .XAxis(0)
                ' Set the line property of the grid
                With .Grid
                    .LineOption = LineOptions.On
                    .LineStyle = StyleOptions.Solid
                    .LineColor = Color.DarkGray
                End With


                ' Format the X scale with a time format so the time can be easily read.
                ' Set the spacing between tick labels.
                With .Scale
                    .Label = ""
                    .LabelColor = Color.Black
                    .TicksColor = Color.Black
                    .FormatStyle = XYChartNet.XYChartNETCtl.FormatStyles.Date
                    .DateTimeFormat = "hh:mm:ss tt"
                    .TickLabelSpacing = 0.2
                    .Visible = True
                End With
            End With

            ' Format the profiles.  The first profile uses the Y(0) scale and the second
            ' the Y(1) scale, with a common X scale.  The third and fourth profiles
            ' have 2 samples each and specify the position of the Max and Min threshold
            ' limits.

            With .Profile(0)
                .YScale = 0
                .XScale = 0
                .NumSamples = 300
                .Label = "Temp"

                .LineOption = LineOptions.On
                .LineWidth = WidthOptions.Medium
                .LineStyle = StyleOptions.Solid
                .LineColor = Color.Red

                .MarkerOption = LineOptions.Off
            End With

            With .Profile(1)
                .YScale = 1
                .XScale = 0
                .NumSamples = 300
                .Label = "Fan"

                .LineOption = LineOptions.On
                .LineWidth = WidthOptions.Medium
                .LineStyle = StyleOptions.Solid
                .LineColor = Color.Blue

                .MarkerOption = LineOptions.Off
            End With

            With .Profile(2)
                .YScale = 0
                .XScale = 0
                .NumSamples = 2
                .Label = "Upper Limit"

                .LineOption = LineOptions.On
                .LineWidth = WidthOptions.Medium
                .LineStyle = StyleOptions.Dot
                .LineColor = Color.Maroon

                .MarkerOption = LineOptions.Off
                ' Leaving the two limit lines out of the legend means only Temp and Fan are
                ' listed.
                .DisplayInLegend = False
            End With

            With .Profile(3)
                .YScale = 0
                .XScale = 0
                .NumSamples = 2
                .Label = "Lower Limit"

                .LineOption = LineOptions.On
                .LineWidth = WidthOptions.Medium
                .LineStyle = StyleOptions.Dot
                .LineColor = Color.Maroon

                .MarkerOption = LineOptions.Off
                .DisplayInLegend = False
            End With

            ' Add the data, specify the position for the 2 sample in each threshold limit
            ' profile and refresh the chart
            .ChartData = Data077


            ' MUST FOLLOW ChartData
            .Row = 0
            ' Each profile takes an X,Y column pair in profile order, the same layout Display78
            ' builds. Column 5 is therefore the Y of profile 2 (Upper Limit), and rows 0 and 1 are
            ' its two samples. These writes replace the values Data077 holds in those cells, which
            ' is why they have to come after ChartData is assigned.
            .Column = 5
            .Data = 22.75
            .Row = 1
            ' Only Row changes and Column stays 5, so this writes the second sample of the same
            ' limit. Giving both samples the same Y draws a flat line at 22.75 across the X span
            ' of the two samples.
            .Data = 22.75

            .Row = 0
            ' Column 7 is the Y of profile 3 (Lower Limit). Both limits, 19.75 and 22.75, sit
            ' inside the 16 to 26 manual range of YAxis(0). If either the range or a limit
            ' changes, keep the other in step so the limits stay inside the plotted range.
            .Column = 7
            .Data = 19.75
            .Row = 1
            .Data = 19.75

            .Refresh()
        End With
        UpdateCheckboxStatus()


        txtDescription.Text = "This sample illustrates boolean formatting for Y Scale 1.  Zoom in and notice that " & _
            "boolean type scales, such as YScale 1 below, do not zoom in." & vbCrLf & vbCrLf & _
            "Code:" & vbCrLf & vbCrLf & _
            "With XYChartNET" & vbCrLf & _
            "   .YAxis(1).Scale.NumericFormat = """ & XyChartNETCtl1.YAxis(1).Scale.NumericFormat & """" & vbCrLf & _
            "End With"

        Exit Sub
ErrorHandler:
        modErrorHandler.ErrorHandler("", MsgBoxStyle.OkOnly, True)

        ' Resume Next continues with the statement after the one that raised the error. A single
        ' failing setting is reported and the rest of the sample is still set up. Exit Sub above
        ' keeps the normal path out of the handler.
        Resume Next
    End Sub


    ' --------------------------------------------------------------------------------------------

    ' Demonstrate inverting the Y Scale
    Private Sub Display78()

        ' Plots the same random data twice in equal stacks, once on a normal Y scale and once on
        ' an inverted one.
        On Error GoTo ErrorHandler

        ' DO NOT REMOVE THIS LINE OF CODE ...............................  
        DisableTrendPanel()             ' You will need to call EnableTrendPanel in corresponding lines 
        ' of code in the trending samples.  This code will disable the trend panel.  Without this line 
        ' of code, the trend panel would remain visible.

        DisplayProfileValues = False

        tlpScrollbars.Visible = True
        ' ............................................................


        With XyChartNETCtl1

            Dim index As Short
            Dim DataArray(,) As Double

            .NumProfiles = 2
            .NumYScales = 2
            .NumXScales = 1

            ' Show the toolbar	
            .Toolbar.Visible = True

            .ZoomWindowColor = Color.Aquamarine
            .Scrollbars.VerticalVisible = False
            .Scrollbars.HorizontalVisible = False

            'Format the backcolor of the chart
            .BackColor = Color.LightSteelBlue

            ' Remove the border around the plot area
            .Plot.BackColor = Color.Transparent
            .Plot.Border.LineOption = LineOptions.Off

            .YStacking = True
            .NumYStacks = 2

            .YStack(0).NumYScales = 1
            .YStack(1).NumYScales = 1

            ' An equal 50/50 split gives the mirrored pair the same height, and the two
            ' percentages add up to 100.
            .YStack(0).HeightPercentage = 50
            .YStack(1).HeightPercentage = 50

            ' Format the legend
            With .Legend
                .Visible = True
                .BorderVisible = False
                'Setting YScaleVisible to false causes no scale to be displayed in the legend
                .YScaleVisible = False
            End With

            'Format the crosshairs locate the mouse pointer
            With .Crosshairs
                .YCoordInLegend = True
                .Color = Color.Yellow
                .VerticalVisible = True
                .HorizontalVisible = False
                .CoordsBackcolor = Color.Yellow
                .Width = WidthOptions.Medium
            End With

            ' Format the Y scale and set the grid. Also modify the minimum and maximum
            ' values so the values plotted are not at the extreme edges of the data area.
            With .YAxis(0)
                ' Set the line property of the grid
                With .Grid
                    .LineOption = LineOptions.On
                    .LineStyle = StyleOptions.Solid
                    .LineColor = Color.LightSlateGray
                End With

                ' Set the scale property of the grid
                With .Scale
                    .LabelColor = Color.DarkBlue
                    .TicksColor = Color.DarkBlue
                    .TicksFont = fArial10BoldFont
                    .ScaleMode = ScaleModes.Manual
                    .ScaleManualMin = 0
                    .ScaleManualMax = 100
                    .Visible = True
                End With
            End With

            With .YAxis(1)
                ' Set the line property of the grid
                With .Grid
                    .LineOption = LineOptions.On
                    .LineStyle = StyleOptions.Solid
                    .LineColor = Color.LightSlateGray
                End With

                ' Set the scale property of the grid and invert YScale 1
                ' Set the label color to match the plot color
                With .Scale

                    ' This is the only scale setting that differs between the two Y axes.
                    ' Everything else matches YAxis(0), so the two stacks can be compared
                    ' directly.
                    .Invert = True

                    .LabelColor = Color.DarkBlue
                    .TicksColor = Color.DarkBlue
                    .TicksFont = fArial10BoldFont
                    .ScaleMode = ScaleModes.Manual
                    .ScaleManualMin = 0
                    .ScaleManualMax = 100

                    .Visible = True

                End With
            End With
            'Format the X scale
            With .XAxis(0)
                ' Set the line property of the grid
                With .Grid
                    .LineOption = LineOptions.On
                    .LineStyle = StyleOptions.Solid
                    .LineColor = Color.LightSlateGray
                End With

                ' Set the scale property of the grid and make the color match the Y scales
                With .Scale
                    .Label = ""
                    .LabelColor = Color.DarkBlue
                    .TicksColor = Color.DarkBlue
                    .TicksFont = fArial10BoldFont
                    .Visible = True
                End With
            End With


            'Format the profiles.  Put a lot of attention to detail such as color,
            'line style, and line width to create an aesthetically pleasing chart.
            'Set the fill enable to make the line a solid area.
            'Set the fill color of the area under the curve.

            ' Format the 1st profile and make the color and fill colors match the chart and the Y scale.
            With .Profile(0)
                .YScale = 0
                .XScale = 0
                .NumSamples = 30
                .Label = "Profile 0"

                .LineOption = LineOptions.On
                .LineWidth = WidthOptions.Thick
                .LineStyle = StyleOptions.Solid
                .LineColor = Color.DarkBlue

                .MarkerOption = LineOptions.Off

                .FillEnabled = True
                .FillColor = Color.LightSalmon
            End With

            ' Format the second profile and make the color match Y(1) and the chart.
            With .Profile(1)
                .YScale = 1
                .XScale = 0
                .NumSamples = 30
                .Label = "Profile 1"

                .LineOption = LineOptions.On
                .LineWidth = WidthOptions.Thick
                .LineStyle = StyleOptions.Solid
                .LineColor = Color.DarkBlue

                .MarkerOption = LineOptions.Off

                .FillEnabled = True
                .FillColor = Color.LightSalmon
            End With

            ' Add the data and refresh the chart
            ReDim DataArray(.Profile(0).NumSamples - 1, (2 * .NumProfiles) - 1)

            ' The row count comes from Profile(0) alone, so both profiles must keep the same
            ' NumSamples for this array shape to fit them. The index is a Short, so more than
            ' 32768 samples would overflow CShort. Rnd() returns values in [0, 1), so each Y falls
            ' in [5, 95), leaving a 5-unit margin inside the 0 to 100 range of both scales.
            For index = 0 To CShort(.Profile(0).NumSamples - 1)
                ' X
                DataArray(index, 0) = index * 1
                ' Y
                DataArray(index, 1) = Rnd() * 90 + 5
                ' X
                DataArray(index, 2) = DataArray(index, 0)
                ' Y
                DataArray(index, 3) = DataArray(index, 1)
            Next

            ' Columns 2 and 3 are copies of columns 0 and 1, so both profiles plot identical
            ' points. The only difference between the two stacks is Invert on YAxis(1).
            .ChartData = DataArray

            .Refresh()
        End With
        UpdateCheckboxStatus()
        txtDescription.Text = "Inverted Scales" & vbCrLf & vbCrLf & _
           "Two profiles are using the same data points." & vbCrLf & _
           "YScale 0 is shown wtih .YScale(0).Invert = False" & vbCrLf & _
           "YScale 1 is shwon with .YScale(1).Invert = True"

        Exit Sub
ErrorHandler:
        modErrorHandler.ErrorHandler("", MsgBoxStyle.OkOnly, True)

        ' As in Display77, the error is reported and execution resumes with the next statement.
        Resume Next
    End Sub


    ' --------------------------------------------------------------------------------------------

    Private Sub Display79()

        ' Shows the torque curves from Data041 on one Y scale and puts the Swap Scales button over
        ' the chart.
        On Error GoTo ErrorHandler

        ' DO NOT REMOVE THIS LINE OF CODE ...............................  
        DisableTrendPanel()             ' You will need to call EnableTrendPanel in corresponding lines 
        ' of code in the trending samples.  This code will disable the trend panel.  Without this line 
        ' of code, the trend panel would remain visible.

        DisplayProfileValues = False

        tlpScrollbars.Visible = True
        ' ............................................................

        With btnSwapScales
            ' The button is placed over the chart control's area, so BringToFront keeps it from
            ' being drawn underneath the chart.
            .Top = XyChartNETCtl1.Top
            .Left = 400
            .Visible = True
            .BringToFront()
        End With

        With XyChartNETCtl1
            ' All four profiles use YScale 0, so a single Y scale is enough.
            .NumProfiles = 4
            .NumYScales = 1

            ' Show the toolbar
            .Toolbar.Visible = True

            ' Format the title
            With .Title
                .Label = "Motor Torque Performance"
                .Font = fArial16BoldFont
                .Color = Color.MediumBlue
            End With

            ' Format the backcolor of the chart
            .BackColor = Color.Lavender

            ' Format the backcolor of the plot area and remove the border
            .Plot.BackColor = .BackColor
            ' The plot area takes the chart's own Lavender, so plot and chart blend with no
            ' visible border.
            .Plot.Border.LineOption = LineOptions.Off

            ' Format the legend
            With .Legend
                .Visible = True
                .BorderVisible = False
                .YScaleVisible = False
            End With

            ' Format the X Scale
            With .XAxis(0)
                With .Grid
                    .LineOption = LineOptions.On
                    .LineColor = Color.White
                End With
                With .Scale
                    .Label = modUnits.UnitsUnits(Unit_ShaftSpeed).Display(5)
                    .TicksColor = Color.Black
                    .LabelColor = Color.Black
                    .Visible = True
                End With
            End With

            ' Format the Y Scale
            With .YAxis(0)
                With .Grid
                    .LineOption = LineOptions.On
                    .LineColor = Color.White
                End With
                With .Scale
                    .Label = modUnits.UnitsUnits(Unit_Torque).Display(0)
                    .TicksColor = Color.MediumBlue
                    .LabelColor = Color.MediumBlue
                    .Visible = True
                End With
            End With

            'Turn off the scrollbars 
            With .Scrollbars
                .HorizontalVisible = False
                .VerticalVisible = False
            End With

            ' Format the profiles and the crosshairs
            With .Profile(0)
                .YScale = 0
                ' Profiles take 6, 112, 6 and 1 samples. With rows as samples, Data041 needs at
                ' least 112 rows and an X,Y column pair for each of the four profiles.
                .NumSamples = 6
                .LineOption = LineOptions.On
                .LineWidth = WidthOptions.Medium
                .LineStyle = StyleOptions.Solid
                .LineColor = Color.MediumVioletRed
                .MarkerOption = LineOptions.Off
                .FillEnabled = True
                ' An alpha of 90 out of 255 (about 35 percent opaque) lets the grid and the other
                ' fill show through. Rated Cont uses 80 (about 31 percent).
                .FillColor = Color.FromArgb(90, 255, 90, 90)
                .Label = "Rated Peak"
            End With
            With .Profile(1)
                .YScale = 0
                .NumSamples = 112
                .LineOption = LineOptions.On
                .LineWidth = WidthOptions.Medium
                .LineStyle = StyleOptions.Solid
                .LineColor = Color.Teal
                .MarkerOption = LineOptions.Off
                .Label = "Req'd Peak"
            End With
            With .Profile(2)
                .YScale = 0
                .NumSamples = 6
                .LineOption = LineOptions.On
                .LineWidth = WidthOptions.Medium
                .LineStyle = StyleOptions.Solid
                .LineColor = Color.MediumBlue
                .MarkerOption = LineOptions.Off
                .FillEnabled = True
                .FillColor = Color.FromArgb(80, 0, 128, 255)
                .Label = "Rated Cont"
            End With
            With .Profile(3)
                .YScale = 0
                .NumSamples = 1
                ' With no line, this one-sample profile is drawn only as a size 4 marker, since a
                ' single point has nothing to connect to.
                .LineOption = LineOptions.Off
                .MarkerOption = LineOptions.On
                .MarkerSize = 4
                .MarkerFillColor = Color.Blue
                .MarkerBorderColor = Color.Blue
                .Label = "Req'd Cont"
            End With

            With .Crosshairs
                .Color = Color.MediumSlateBlue
                .Width = WidthOptions.Medium
                .HorizontalVisible = True
                .VerticalVisible = True
                .CoordsBackcolor = Color.Yellow
                .YCoordInLegend = False
            End With

            ' Add the data and refresh the chart
            .ChartData = Data041
            .Refresh()

        End With
        UpdateCheckboxStatus()

        txtDescription.Text = "Swap Scales" & vbCrLf & vbCrLf & _
           "Click the 'Swap Scales' button below to swap the X and Y scales"

        Exit Sub
ErrorHandler:
        modErrorHandler.ErrorHandler("", MsgBoxStyle.OkOnly, True)

        Resume Next
    End Sub


    ' --------------------------------------------------------------------------------------------

    ' Demonstrate Continuous Trending
    Private Sub Display81()
        ' Live trend: the chart starts empty, and points are appended on each tick once
        ' btnStartTrend is clicked. This sample calls EnableTrendPanel instead of
        ' DisableTrendPanel and hides the scrollbar panel the other samples show.
        On Error GoTo ErrorHandler

        '' DO NOT REMOVE THIS LINE OF CODE ...............................  
        DisplayProfileValues = False
        tlpScrollbars.Visible = False
        ' ............................................................


        EnableTrendPanel()           ' This enables the trend panel

        With XyChartNETCtl1
            ' Set the number of profiles and Y scales
            .NumProfiles = 3
            .NumYScales = 1

            ' Show the toolbar	
            .Toolbar.Visible = True

            ' Turn on trending and set the display length of the sliding window
            With .Trend
                .Enable = True
                ' The window spans 100 X units. With X stepping by 1 per tick, it covers the last
                ' 100 ticks out of the 500 samples each profile holds.
                .DisplayLength = 100
            End With

            .BackColor = Color.MidnightBlue

            ' Format the background of the plot area and remove the border
            .Plot.BackColor = Color.LightGray
            .Plot.Border.LineOption = LineOptions.Off

            ' Show the legend with no border
            With .Legend
                .Visible = True
                .BorderVisible = False
                .YScaleVisible = False
            End With

            'Format the crosshairs specifically to add high visibility to the chart
            With .Crosshairs

                .YCoordInLegend = True

                ' Make the crosshairs thick green with a green location box below the legend
                .Color = Color.Green
                .VerticalVisible = True
                .HorizontalVisible = False
                .CoordsBackcolor = Color.Green
                .Width = WidthOptions.Thick
            End With

            ' Format the Y axis to white with a green grid line.
            ' Set the minimum to 0 and the maximum to 100.
            With .YAxis(0)
                With .Grid
                    ' Turn on a solid grid line and make the color green.
                    .LineOption = LineOptions.On
                    .LineStyle = StyleOptions.Solid
                    .LineColor = Color.Green
                End With

                ' Set the scale property of the grid
                With .Scale
                    .Label = ""
                    .LabelColor = Color.White
                    .TicksColor = Color.White
                    .ScaleMode = ScaleModes.Manual
                    .ScaleManualMin = 0
                    ' The tick code quoted in the description places the three profiles in 70 to
                    ' 100, 40 to 70 and 10 to 40. This fixed 0 to 100 range holds all three bands.
                    .ScaleManualMax = 100
                    .Visible = True
                End With
            End With

            ' Format the X scale to white with a green grid line.
            With .XAxis(0)
                With .Grid
                    .LineOption = LineOptions.On
                    .LineStyle = StyleOptions.Solid
                    .LineColor = Color.Green
                End With

                ' Set the scale property of the grid and make the color match the Y scales
                With .Scale
                    .Label = ""
                    .LabelColor = Color.White
                    .TicksColor = Color.White
                    .TickLabelSpacing = 3
                    .Visible = True
                End With
            End With
            ' Format the profiles. Use a very fine line width.
            ' The colors are different for each profile
            With .Profile(0)
                .YScale = 0
                .XScale = 0
                .NumSamples = 500
                .Label = "Random 1"
                .LineOption = LineOptions.On
                .LineWidth = WidthOptions.Thin
                .LineStyle = StyleOptions.Solid
                .LineColor = Color.Red
                .MarkerOption = LineOptions.Off
            End With
            With .Profile(1)
                .YScale = 0
                .XScale = 0
                .NumSamples = 500
                .Label = "Random 2"
                .LineOption = LineOptions.On
                .LineWidth = WidthOptions.Thin
                .LineStyle = StyleOptions.Solid
                .LineColor = Color.Blue
                .MarkerOption = LineOptions.Off
            End With
            With .Profile(2)
                .YScale = 0
                .XScale = 0
                .NumSamples = 500
                .Label = "Random 3"
                .LineOption = LineOptions.On
                .LineWidth = WidthOptions.Thin
                .LineStyle = StyleOptions.Solid
                .LineColor = Color.Yellow
                .MarkerOption = LineOptions.Off
            End With

            ' Removes data left by the previously shown sample so the trend starts empty before
            ' points are appended.
            .ClearChartData()
            .Refresh()
        End With

        UpdateCheckboxStatus()

        ' This listing is display text only. Keep it in step with the settings above when they
        ' change.
        txtDescription.Text = "Random generated y-values with continuous trending.  3 Profiles, 500 total " & _
           "samples each, with a display window of 100 x-scale units." & vbCrLf & vbCrLf & _
           "Use the Start and Stop buttons and Update Time Interval (above right) to control the " & _
           "trending.  A Timer control is enabled on Start and disabled on Stop.  When the trend is " & _
             "stopped, a horizontal scroll bar appears, allowing the entire trace to be scrolled if desired." & vbCrLf & vbCrLf & _
             "Code:" & vbCrLf & vbCrLf & _
             "TrendSample = 0" & vbCrLf & _
             "With XYChartNET" & vbCrLf & _
             "   .NumProfiles = 3" & vbCrLf & _
             "   .Profile(0).NumSamples = 500" & vbCrLf & _
             "   .Profile(1).NumSamples = 500" & vbCrLf & _
             "   .Profile(2).NumSamples = 500" & vbCrLf & vbCrLf & _
             "   .Trend.Enable = True" & vbCrLf & _
             "   .Trend.DisplayLength = 100" & vbCrLf & _
             "End With" & vbCrLf & vbCrLf & _
             "Code in the Timer Tick event:" & vbCrLf & vbCrLf & _
             "Dim NewData(0, 5) As Double" & vbCrLf & vbCrLf & _
             "NewData(0, 0) = TrendSample" & vbCrLf & _
             "NewData(0, 1) = 30 * Rnd + 70" & vbCrLf & _
             "NewData(0, 2) = TrendSample" & vbCrLf & _
             "NewData(0, 3) = 30 * Rnd + 40" & vbCrLf & _
             "NewData(0, 4) = TrendSample" & vbCrLf & _
             "NewData(0, 5) = 30 * Rnd + 10" & vbCrLf & _
             "TrendSample += 1" & vbCrLf & vbCrLf & _
             "With XYChartNET" & vbCrLf & _
             "   .Trend.AddData(1, NewData, aoAppendToEnd)" & vbCrLf & _
             "   .Refresh()" & vbCrLf & _
             "End With"


        ' Both values are set before the start button is clicked, so trending begins at X = 0 with
        ' an update time of 100.
        TrendSample = 0
        cbTrendUpdateTime.Text = CStr(100)

        ' The following code permits the trending data to be started by the
        ' timer control.  If one wishes to instead call an executable loop
        ' in code, the code in the timer_tick event can be placed in a loop
        btnStartTrend.PerformClick()

        Exit Sub
ErrorHandler:
        modErrorHandler.ErrorHandler("", MsgBoxStyle.OkOnly, True)

        Resume Next
    End Sub


End Class
