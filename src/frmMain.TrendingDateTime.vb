' Sets up three trending demos on the form's XYChartNETCtl1 chart. Each routine sets the profile,
' axis and trend properties, then seeds or clears the chart data and writes a description into
' txtDescription. It then resets TrendSample and starts trending by clicking btnStartTrend.
' Display85 and Display87 plot OLE Automation dates on a DateTime-formatted X axis, so their trend
' window is measured in days, while Display86 plots plain numbers on two independent axis pairs.
' In every routine the profile and scale counts are set before any indexed YAxis, XAxis or Profile
' access. Errors go to ErrorHandler and execution resumes at the next statement, so one failing
' property does not stop the rest of the setup.
Partial Class frmMain
   Inherits System.Windows.Forms.Form

#Region "Trend"

   ''' <summary>
   ''' Builds a two-profile trend whose X values are OLE Automation dates, seeds one display window
   ''' of data so the first frame already spans the window ending at the current time, then starts
   ''' the trend with an update setting of 1000.
   ''' </summary>
   Private Sub Display85()

       ' Any runtime error jumps to ErrHandler, which reports it and then resumes after the
       ' failing statement, so the remaining setup still runs.
       On Error GoTo ErrHandler

       ' Disable these controls until after the Trend.Enable property is set in Properties Subroutine
       lblUpdateTime.Visible = False
       cbTrendUpdateTime.Visible = False
       lblUpdateTimeUnits.Visible = False
       DisplayProfileValues = False
       tlpScrollbars.Visible = False

        ' Make sure Trend Toolbar is always visible
       EnableTrendPanel()

       ' Short is wide enough for these loops: columns run 0 to 3 and samples 0 to 299.
       Dim iColumn As Short
       Dim iSample As Short
       Dim TimeNow As Double

       ' Main Control Properties
       With XyChartNETCtl1

           ' Number of Profiles, Y Scales, and X Scales.
           ' Order of these is important and needs to be set first.
           .NumProfiles = 2
           .NumYScales = 1
           .NumXScales = 1

           ' Show the trend toolbar
           .Toolbar.Visible = True

           ' Control will initialize in trend mode
           .Trend.Enable = True
           ' The window must be in the same unit as the X data, and ToOADate yields days, so this
           ' is one minute's share of a day (1 / 1440).
           .Trend.DisplayLength = 0.000694444    ' One minute 0.000694444=1min; 10 minutes 0.00694444444=10min

           ' Background
           .BackColor = Color.Silver
           .Plot.BackColor = Color.WhiteSmoke
           .Plot.Border.LineOption = XYChartNet.XYChartNETCtl.LineOptions.On
           .Plot.Border.LineWidth = XYChartNet.XYChartNETCtl.WidthOptions.Medium
           .Plot.Border.LineColor = Color.DimGray

           ' Legend
           With .Legend
               .Visible = True
               .BorderVisible = False
               .YScaleVisible = False
           End With

           ' Crosshairs
           With .Crosshairs
               .YCoordInLegend = True
               .Color = Color.Green
               .VerticalVisible = True
               .HorizontalVisible = False
               .CoordsBackcolor = Color.Yellow
               .Width = XYChartNet.XYChartNETCtl.WidthOptions.Medium
           End With

           ' Y Scale 0
           With .YAxis(0)

               ' Grid
               With .Grid
                   .LineOption = XYChartNet.XYChartNETCtl.LineOptions.On
                   .LineStyle = XYChartNet.XYChartNETCtl.StyleOptions.Solid
                   .LineColor = Color.DimGray
               End With

               ' Scale
               With .Scale
                   .Label = ""
                   .LabelColor = Color.Black
                   .TicksColor = Color.Black
                   ' Manual mode pins the scale to 0..100 instead of letting it follow the
                   ' incoming values.
                   .ScaleMode = XYChartNet.XYChartNETCtl.ScaleModes.Manual
                   .ScaleManualMin = 0
                   .ScaleManualMax = 100
                   .Visible = True
               End With
           End With

           With .XAxis(0)

               ' Grid
               With .Grid
                   .LineOption = XYChartNet.XYChartNETCtl.LineOptions.On
                   .LineStyle = XYChartNet.XYChartNETCtl.StyleOptions.Solid
                   .LineColor = Color.DimGray
               End With

               ' Scale
               With .Scale
                   .Label = ""
                   .LabelColor = Color.Black
                   .TicksColor = Color.Black
                   .FormatStyle = XYChartNet.XYChartNETCtl.FormatStyles.DateTime
                   ' DateTime formatting turns the day-based X values back into calendar text. The
                   ' description text later reads this string back from the control, so changing
                   ' it here keeps both in step.
                   .DateTimeFormat = "dd-MMM-yyyy  HH:mm:ss"
                   .TickLabelSpacing = 0.1
                   .Visible = True
               End With
           End With

           ' Profiles
           With .Profile(0)
               .YScale = 0
               ' The seed array below takes its row count from Profile(0).NumSamples alone, so
               ' Profile 1 must keep the same sample count or its column would be sized wrongly.
               .NumSamples = 300
               .Label = "Profile 1"
               .LineOption = XYChartNet.XYChartNETCtl.LineOptions.On
               .LineWidth = XYChartNet.XYChartNETCtl.WidthOptions.Medium
               .LineStyle = XYChartNet.XYChartNETCtl.StyleOptions.Solid
               .LineColor = Color.Red
               .MarkerOption = XYChartNet.XYChartNETCtl.LineOptions.Off
           End With

           With .Profile(1)
               ' Both profiles use Y Scale 0 and, since only one X scale exists, the same time
               ' axis.
               .YScale = 0
               .NumSamples = 300
               .Label = "Profile 2"
               .LineOption = XYChartNet.XYChartNETCtl.LineOptions.On
               .LineWidth = XYChartNet.XYChartNETCtl.WidthOptions.Medium
               .LineStyle = XYChartNet.XYChartNETCtl.StyleOptions.Solid
               .LineColor = Color.Blue
               .MarkerOption = XYChartNet.XYChartNETCtl.LineOptions.Off
           End With

           ' Generate data
           ReDim Data085(.Profile(0).NumSamples - 1, (2 * .NumProfiles) - 1)
           ' The current time is read once, so every seeded X value refers to the same instant.
           TimeNow = Now.ToOADate()
           ' Columns come in X,Y pairs per profile: 0 and 1 belong to Profile 0, 2 and 3 to
           ' Profile 1, hence 2 * NumProfiles columns.
           For iColumn = 0 To (2 * .NumProfiles) - 1
               For iSample = 0 To .Profile(0).NumSamples - 1
                   ' Even columns receive X values; the odd columns 1 and 3 are the Y values of
                   ' the two profiles and are seeded with 0.
                   If iColumn = 0 Or iColumn = 2 Then
                       ' X
                       If iSample = 0 Then
                           ' The first X sits one display length before now and every later X at
                           ' now, so the seeded range is exactly one window wide. For example,
                           ' with TimeNow = 45000.5 the first X is about 45000.49931 and the other
                           ' 299 are 45000.5.
                           Data085(iSample, iColumn) = TimeNow - .Trend.DisplayLength
                       Else
                           Data085(iSample, iColumn) = TimeNow
                       End If
                   Else
                       ' Y
                       If iColumn = 1 Then
                           If iSample < .Profile(0).NumSamples Then
                               Data085(iSample, iColumn) = 0
                           Else
                               Data085(iSample, iColumn) = 80
                           End If
                       ElseIf iColumn = 3 Then
                           If iSample < .Profile(0).NumSamples Then
                               Data085(iSample, iColumn) = 0
                           Else
                               Data085(iSample, iColumn) = 30
                           End If
                       End If

                   End If
               Next iSample
           Next iColumn


           ' Plot the data
           .ChartData = Data085
           ' Redraws after ChartData is replaced, so the seeded window shows before trending
           ' begins.
           .Refresh()

           ' Update checkbox status
           UpdateCheckboxStatus()

       End With

       ' Description
       txtDescription.Text = "This sample illustrates trending with DateTime formatting on the x-scale.  The chart is updated every second.  A total of 5 minutes worth of data, that is, 300 samples, are captured, with the most current 60 seconds displayed while trending." & vbCrLf & vbCrLf & "Code:" & vbCrLf & vbCrLf & _
                              "TrendSample = 0" & vbCrLf & _
                              "With XYChartNET" & vbCrLf & _
                              "   .NumProfiles = 2" & vbCrLf & _
                              "   .Profile(0).NumSamples = 300" & vbCrLf & _
                              "   .Profile(1).NumSamples = 300" & vbCrLf & vbCrLf & _
                              "   .Trend.Enable = True" & vbCrLf & _
                              "   .Trend.DisplayLength = 0.000694444   ' 0.000694444 = 1 / (24 x 60)" & vbCrLf & _
                              "   .XAxis(0).Scale.FormatStyle = fsDateTime" & vbCrLf & _
                              "   .XAxis(0).Scale.DateTimeFormat = """ & XyChartNETCtl1.XAxis(0).Scale.DateTimeFormat & """" & vbCrLf & _
                              "End With" & vbCrLf & vbCrLf & _
                              "Code in the Timer Tick event:" & vbCrLf & vbCrLf & _
                              "Dim NewData(0, 3) As Double" & vbCrLf & vbCrLf & _
                              "NewData(0, 0) = Now.ToOADate()" & vbCrLf & _
                              "NewData(0, 1) = 20 * Rnd() + 70" & vbCrLf & _
                              "NewData(0, 2) = NewData(0, 0)" & vbCrLf & _
                              "NewData(0, 3) = 20 * Rnd() + 20" & vbCrLf & _
                              "TrendSample += 1" & vbCrLf & vbCrLf & _
                              "With XYChartNET" & vbCrLf & _
                              "   .Trend.AddData(1, NewData, aoAppendToEnd)" & vbCrLf & _
                              "   .Refresh()" & vbCrLf & _
                              "End With"

       ' Start the trending
       TrendSample = 0.0
       ' The number is converted implicitly to the text "1000". It is set before the click below
       ' so it is already in place when the Start button's Click event runs.
       cbTrendUpdateTime.Text = 1000

       ' PerformClick raises btnStartTrend's Click event, so trending starts through the same path
       ' as a user pressing Start.
       btnStartTrend.PerformClick()

       ' Leaves before the handler label; without this the normal path would fall through into
       ' ErrorHandler.
       Exit Sub
ErrHandler:
       ErrorHandler("", MsgBoxStyle.OkOnly, True)
       ' Resume Next continues with the statement after the one that raised the error rather than
       ' retrying it.
       Resume Next

   End Sub

   ''' <summary>
   ''' Trends plain numeric X values on two independent scale pairs, starting from an empty chart,
   ''' with a window of 50 X units and an update setting of 100. Unlike the other two routines, it
   ''' does not hide the update-time controls.
   ''' </summary>
   Private Sub Display86()

       On Error GoTo ErrHandler

       DisplayProfileValues = False
       tlpScrollbars.Visible = False

       ' Make sure Trend Toolbar is always visible
       EnableTrendPanel()

       ' Main Control Properties
       With XyChartNETCtl1

           ' Number of Profiles, Y Scales, and X Scales.
           ' Order of these is important and needs to be set first.
           .NumProfiles = 2
           .NumYScales = 2
           ' Two Y and two X scales let each profile have its own pair, so Profile 1's ranges can
           ' differ from Profile 0's.
           .NumXScales = 2

           ' Show the trend toolbar
           .Toolbar.Visible = True

           ' Control will initialize in trend mode
           .Trend.Enable = True
           ' Neither X scale uses DateTime formatting, so the window is in raw X units: 50 units
           ' of X Scale 0.
           .Trend.DisplayLength = 50

           ' Background
           .BackColor = Color.MidnightBlue
           .Plot.BackColor = Color.Lavender
           .Plot.Border.LineOption = XYChartNet.XYChartNETCtl.LineOptions.Off

           ' Legend
           With .Legend
               .Visible = True
               .BorderVisible = False
               .YScaleVisible = False
           End With

           ' Crosshairs
           With .Crosshairs
               .YCoordInLegend = True
               .Color = Color.Green
               .VerticalVisible = True
               .HorizontalVisible = False
               .CoordsBackcolor = Color.Green
               .Width = XYChartNet.XYChartNETCtl.WidthOptions.Thick
           End With

           ' Y Scale 0 
           With .YAxis(0)

               ' Grid
               With .Grid
                   .LineOption = XYChartNet.XYChartNETCtl.LineOptions.On
                   .LineStyle = XYChartNet.XYChartNETCtl.StyleOptions.Solid
                   .LineColor = Color.Green
               End With

               ' Scale
               With .Scale
                   .Label = "Y0"
                   .LabelColor = Color.White
                   .TicksColor = Color.White
                   .ScaleMode = XYChartNet.XYChartNETCtl.ScaleModes.Manual
                   .ScaleManualMin = 0
                   .ScaleManualMax = 100
                   .Visible = True
               End With
           End With

           ' Y Scale 1 
           With .YAxis(1)

               ' Grid
               With .Grid
                   ' Only scale 0 draws grid lines; scale 1 still shows its own ticks and labels.
                   .LineOption = XYChartNet.XYChartNETCtl.LineOptions.Off
               End With

               ' Scale
               With .Scale
                   .Label = "Y1"
                   .LabelColor = Color.White
                   .TicksColor = Color.White
                   .ScaleMode = XYChartNet.XYChartNETCtl.ScaleModes.Manual
                   .ScaleManualMin = 0
                   ' Y1 spans 0 to 1000, ten times the range of Y0, so the two profiles can plot
                   ' values of different magnitude side by side.
                   .ScaleManualMax = 1000
                   .Visible = True
               End With
           End With

           ' X Scale 0 
           With .XAxis(0)

               ' Grid
               With .Grid
                   .LineOption = XYChartNet.XYChartNETCtl.LineOptions.On
                   .LineStyle = XYChartNet.XYChartNETCtl.StyleOptions.Solid
                   .LineColor = Color.Green
               End With

               ' Scale
               With .Scale
                   .Label = "X0"
                   .LabelColor = Color.White
                   .TicksColor = Color.White
                   .TickLabelSpacing = 2
                   .Visible = True
               End With
           End With

           ' X Scale 1 
           With .XAxis(1)

               ' Grid
               With .Grid
                   .LineOption = XYChartNet.XYChartNETCtl.LineOptions.Off
               End With

               ' Scale
               With .Scale
                   .Label = "X1"
                   .LabelColor = Color.White
                   .TicksColor = Color.White
                   .TickLabelSpacing = 2
                   .Visible = True
               End With
           End With

           ' Profiles
           With .Profile(0)
               .YScale = 0
               .XScale = 0
               ' 500 samples per profile keeps far more of the trace than the 50-unit window shows
               ' at once.
               .NumSamples = 500
               .Label = "Y0 & X0 "
               .LineOption = XYChartNet.XYChartNETCtl.LineOptions.On
               .LineWidth = XYChartNet.XYChartNETCtl.WidthOptions.Medium
               .LineStyle = XYChartNet.XYChartNETCtl.StyleOptions.Solid
               .LineColor = Color.Red
               .MarkerOption = XYChartNet.XYChartNETCtl.LineOptions.Off
           End With

           With .Profile(1)
               ' Each profile uses the Y and X scale with its own index. These indices must stay
               ' below the NumYScales and NumXScales values set above.
               .YScale = 1
               .XScale = 1
               .NumSamples = 500
               .Label = "Y1 & X1 "
               .LineOption = XYChartNet.XYChartNETCtl.LineOptions.On
               .LineWidth = XYChartNet.XYChartNETCtl.WidthOptions.Medium
               .LineStyle = XYChartNet.XYChartNETCtl.StyleOptions.Solid
               .LineColor = Color.Blue
               .MarkerOption = XYChartNet.XYChartNETCtl.LineOptions.Off
           End With

           ' Plot the data (if data is generated it must be connected to the ChartData property)
           .ClearChartData()
           ' After ClearChartData this draws an empty plot; no seed array is built here, so every
           ' point comes from later trend updates.
           .Refresh()

           ' Update checkbox status
           UpdateCheckboxStatus()

       End With

       ' Description
       txtDescription.Text = "2 Profiles, the first mapped to Y Scale 0 and X Scale 0, and the second mapped to Y Scale 1 and X Scale 1.  500 total samples each, with a display window of 50 X Scale 0 units." & vbCrLf & vbCrLf & "Use the Start and Stop buttons and Update Time Interval (above right) to control the trending.  A Timer control is enabled on Start and disabled on Stop.  When the trend is stopped, a horizontal scroll bar appears, allowing the entire trace to be scrolled if desired." & vbCrLf & vbCrLf & "Code" & vbCrLf & vbCrLf & _
                              "TrendSample = 0" & vbCrLf & _
                              "With XYChartNET" & vbCrLf & _
                              "   .NumProfiles = 2" & vbCrLf & _
                              "   .Profile(0).NumSamples = " & XyChartNETCtl1.Profile(0).NumSamples & vbCrLf & _
                              "   .Profile(1).NumSamples = " & XyChartNETCtl1.Profile(1).NumSamples & vbCrLf & vbCrLf & _
                              "   .Trend.Enable = True" & vbCrLf & _
                              "   .Trend.DisplayLength = " & XyChartNETCtl1.Trend.DisplayLength & vbCrLf & _
                              "End With" & vbCrLf & vbCrLf & _
                              "Code in the Timer Tick event:" & vbCrLf & vbCrLf & _
                              "Dim NewData(0, 3) As Double" & vbCrLf & vbCrLf & _
                              "NewData(0, 0) = TrendSample" & vbCrLf & _
                              "NewData(0, 1) = 25 * Rnd() + 65" & vbCrLf & _
                              "NewData(0, 2) = TrendSample * 2" & vbCrLf & _
                              "NewData(0, 3) = 250 * Rnd() + 300" & vbCrLf & _
                              "TrendSample += 1" & vbCrLf & vbCrLf & _
                              "With XYChartNET" & vbCrLf & _
                              "   .Trend.AddData(1, NewData, aoAppendToEnd)" & vbCrLf & _
                              "   .Refresh()" & vbCrLf & _
                              "End With"

       ' Start the trending
       TrendSample = 0.0
       ' 100 instead of Display85's 1000 gives a setting ten times smaller, so this trend updates
       ' more often.
       cbTrendUpdateTime.Text = 100

       btnStartTrend.PerformClick()

       Exit Sub
ErrHandler:
       ErrorHandler("", MsgBoxStyle.OkOnly, True)
       Resume Next

   End Sub

   ''' <summary>
   ''' Builds a stacked trend: temperature on Y Scale 0 in the upper stack and a fan state on Y
   ''' Scale 1 in the lower one, sharing one time axis. It adds two fixed limit lines on the
   ''' temperature scale and starts Timer2 after trending begins.
   ''' </summary>
   Private Sub Display87()

       On Error GoTo ErrHandler

       ' Disable these controls until after the Trend.Enable property is set in Properties Subroutine
       lblUpdateTime.Visible = False
       cbTrendUpdateTime.Visible = False
       lblUpdateTimeUnits.Visible = False
       DisplayProfileValues = False
       tlpScrollbars.Visible = False

       ' Make sure Trend Toolbar is always visible
       EnableTrendPanel()

       Dim iColumn As Short
       Dim iSample As Short
       Dim TimeNow As Double
       ' Declared locally, whereas Display85 fills Data085, which is declared outside that
       ' routine.
       Dim Data087(,) As Double    ' NumSamples x (2*NumProfiles)

       ' Main Control Properties
       With XyChartNETCtl1

           ' Number of Profiles, Y Scales, and X Scales.
           ' Order of these is important and needs to be set first.
           .NumProfiles = 4
           .NumYScales = 2
           ' Four profiles share two Y scales and a single X scale: profiles 0, 2 and 3 use Y0,
           ' profile 1 uses Y1, and all use X0.
           .NumXScales = 1

           ' Show the trend toolbar
           .Toolbar.Visible = True

           ' No vertical scale scrollbar
           .Scrollbars.VerticalVisible = False

           ' Control will initialize in trend mode
           .Trend.Enable = True
           .Trend.DisplayLength = 0.000694444    ' One minute
           .Trend.StartPosition = XYChartNet.XYChartNETCtl.TrendStartOptions.tsEndOfTrace

           ' Background
           .BackColor = Color.Silver
           .Plot.BackColor = Color.WhiteSmoke
           .Plot.Border.LineOption = XYChartNet.XYChartNETCtl.LineOptions.On
           .Plot.Border.LineWidth = XYChartNet.XYChartNETCtl.WidthOptions.Medium
           .Plot.Border.LineColor = Color.DimGray

           ' Legend
           With .Legend
               .Visible = True
               .BorderVisible = False
               .YScaleVisible = False
           End With

           ' Crosshairs
           With .Crosshairs
               .YCoordInLegend = True
               .Color = Color.Green
               .VerticalVisible = True
               .HorizontalVisible = False
               .CoordsBackcolor = Color.Yellow
               .Width = XYChartNet.XYChartNETCtl.WidthOptions.Medium
           End With

           ' Title
           With .Title
               .Label = "Building HVAC"
               .Font = fArial16BoldFont
           End With

           ' Y Stacking
           .YStacking = True
           ' Two stacks with one Y scale each. Heights of 80 and 20 percent give the temperature
           ' scale four times the room of the fan scale.
           .NumYStacks = 2
           .YStack(0).NumYScales = 1
           .YStack(1).NumYScales = 1
           .YStack(0).HeightPercentage = 80
           .YStack(1).HeightPercentage = 20

           ' Y Scale 0 
           With .YAxis(0)

               ' Grid
               With .Grid
                   .LineOption = XYChartNet.XYChartNETCtl.LineOptions.On
                   .LineStyle = XYChartNet.XYChartNETCtl.StyleOptions.Solid
                   .LineColor = Color.DarkGray
               End With

               ' Scale
               With .Scale
                   .Label = ""
                   .LabelColor = Color.Black
                   .TicksColor = Color.Black
                   .LabelVertical = "Room Temperature"
                   .LabelVerticalFont = fArial10BoldFont
                   .LabelVerticalColor = Color.Black
                   ' The format shows one fixed and one optional decimal, then the suffix. For
                   ' example, 22 shows as 22.0 and 22.75 as 22.75.
                   .NumericFormat = "0.0#" & Chr(176) & "C"
                   .ScaleMode = XYChartNet.XYChartNETCtl.ScaleModes.Manual
                   ' The 16 to 26 range keeps both limit lines, at 19.75 and 22.75, inside the
                   ' plot.
                   .ScaleManualMin = 16
                   .ScaleManualMax = 26
                   .Visible = True
               End With

           End With

           ' Y Scale 1 
           With .YAxis(1)

               ' Grid
               With .Grid
                   .LineOption = XYChartNet.XYChartNETCtl.LineOptions.On
                   .LineStyle = XYChartNet.XYChartNETCtl.StyleOptions.Solid
                   .LineColor = Color.DarkGray
               End With

               ' Scale
               With .Scale
                   .Label = ""
                   .LabelColor = Color.Black
                   .TicksColor = Color.Black
                   .LabelVertical = "HVAC Fan" & vbCrLf
                   .LabelVerticalFont = fArial10BoldFont
                   .LabelVerticalColor = Color.Black
                   ' An "On/Off" numeric format gives this scale the boolean formatting that the
                   ' sample text refers to.
                   .NumericFormat = "On/Off"
                   .ScaleMode = XYChartNet.XYChartNETCtl.ScaleModes.Manual
                   ' The range reaches 0.05 past 0 and 1, so values of exactly 0 or 1 are drawn
                   ' just inside the plot rather than on its edges.
                   .ScaleManualMin = -0.05
                   .ScaleManualMax = 1.05
                   .Visible = True
               End With
           End With

           ' X Scale 0 
           With .XAxis(0)

               ' Grid
               With .Grid
                   .LineOption = XYChartNet.XYChartNETCtl.LineOptions.On
                   .LineStyle = XYChartNet.XYChartNETCtl.StyleOptions.Solid
                   .LineColor = Color.DarkGray
               End With

               ' Scale
               With .Scale
                   .Label = ""
                   .LabelColor = Color.Black
                   .TicksColor = Color.Black
                   .FormatStyle = XYChartNet.XYChartNETCtl.FormatStyles.DateTime
                   ' Twelve-hour time with an AM/PM designator, unlike Display85's full date with
                   ' 24-hour time.
                   .DateTimeFormat = "hh:mm:ss tt"
                   .TickLabelSpacing = 0.2
                   .Visible = True
               End With
           End With

           ' Profiles
           With .Profile(0)
               .YScale = 0
               .XScale = 0
               .NumSamples = 300
               .Label = "Temp"
               .LineOption = XYChartNet.XYChartNETCtl.LineOptions.On
               .LineWidth = XYChartNet.XYChartNETCtl.WidthOptions.Medium
               .LineStyle = XYChartNet.XYChartNETCtl.StyleOptions.Solid
               .LineColor = Color.Red
               .MarkerOption = XYChartNet.XYChartNETCtl.LineOptions.Off
           End With

           With .Profile(1)
               .YScale = 1
               .XScale = 0
               .NumSamples = 300
               .Label = "Fan"
               .LineOption = XYChartNet.XYChartNETCtl.LineOptions.On
               .LineWidth = XYChartNet.XYChartNETCtl.WidthOptions.Medium
               .LineStyle = XYChartNet.XYChartNETCtl.StyleOptions.Solid
               .LineColor = Color.Blue
               .MarkerOption = XYChartNet.XYChartNETCtl.LineOptions.Off
           End With

           ' Profile Limit lines
           With .Profile(2)
               .YScale = 0
               .XScale = 0
               ' Two samples are enough for a straight limit line: one point at each end of the
               ' seeded window.
               .NumSamples = 2
               .Label = "Upper Limit"
               .LineOption = XYChartNet.XYChartNETCtl.LineOptions.On
               .LineWidth = XYChartNet.XYChartNETCtl.WidthOptions.Medium
               .LineStyle = XYChartNet.XYChartNETCtl.StyleOptions.Dash
               .LineColor = Color.Maroon
               .MarkerOption = XYChartNet.XYChartNETCtl.LineOptions.Off
               ' Both limit profiles are kept out of the legend, so it lists only Temp and Fan.
               .DisplayInLegend = False
           End With

           With .Profile(3)
               .YScale = 0
               .XScale = 0
               .NumSamples = 2
               .Label = "Lower Limit"
               .LineOption = XYChartNet.XYChartNETCtl.LineOptions.On
               .LineWidth = XYChartNet.XYChartNETCtl.WidthOptions.Medium
               .LineStyle = XYChartNet.XYChartNETCtl.StyleOptions.Dash
               .LineColor = Color.Maroon
               .MarkerOption = XYChartNet.XYChartNETCtl.LineOptions.Off
               .DisplayInLegend = False
           End With

           ' Generate data
           ReDim Data087(.Profile(0).NumSamples - 1, (2 * .NumProfiles) - 1)
           TimeNow = Now.ToOADate()
           ' Eight columns: even ones are X and odd ones are Y for profiles 0 to 3 in order. This
           ' makes columns 5 and 7 the Y values of the upper and lower limit profiles.
           For iColumn = 0 To (2 * .NumProfiles) - 1
               For iSample = 0 To .Profile(0).NumSamples - 1
                   If iColumn = 0 Or iColumn = 2 Or iColumn = 4 Or iColumn = 6 Then
                       ' X
                       If iSample = 0 Then
                           ' Same seeding as Display85: the first X is one window before now and
                           ' the rest are at now.
                           Data087(iSample, iColumn) = TimeNow - .Trend.DisplayLength
                       Else
                           Data087(iSample, iColumn) = TimeNow
                       End If
                   Else
                       If iColumn = 1 Or iColumn = 3 Or iColumn = 5 Or iColumn = 7 Then
                           ' Every Y cell starts as NULL_DATA_VALUE; only the two limit profiles
                           ' are given real values, after ChartData is assigned below.
                           Data087(iSample, iColumn) = NULL_DATA_VALUE
                       End If
                   End If

               Next iSample
           Next iColumn

           ' Plot the data
           .ChartData = Data087

           ' Row and Column select a cell of the chart's data and Data writes it. Column 5 is
           ' Profile 2's Y, and its two X values lie one window apart, so 22.75 in rows 0 and 1
           ' draws a flat upper limit across the initial window.
           .Row = 0 : .Column = 5 : .Data = 22.75
           ' Column is still 5 from the line above, so only Row changes.
           .Row = 1 : .Data = 22.75
           ' Column 7 is Profile 3's Y; 19.75 leaves a band 3 units wide between the two limit
           ' lines.
           .Row = 0 : .Column = 7 : .Data = 19.75
           .Row = 1 : .Data = 19.75

           ' Refresh comes after the cell edits, so the limit lines are in the first drawn frame.
           .Refresh()

           ' Update checkbox status
           UpdateCheckboxStatus()

       End With

       ' Description
       txtDescription.Text = "This sample illustrates trending with boolean formatting for Y Scale 1.  Start and Stop the trending as desired.  Zoom in when stopped.  Notice that boolean type scales, such as YScale 1 below, do not zoom in." & vbCrLf & vbCrLf & "Code:" & vbCrLf & vbCrLf & "With XYChartNET" & vbCrLf & "   .YAxis(1).Scale.NumericFormat = """ & XyChartNETCtl1.YAxis(1).Scale.NumericFormat & """" & vbCrLf & "End With"

       ' Start the trending
       TrendSample = 0.0
       ' Same update setting as Display85. It is set before the click so it is in place when Start
       ' runs.
       cbTrendUpdateTime.Text = 1000
       btnStartTrend.PerformClick()

       ' Timer2 is started only after trending has begun; timer intervals are in milliseconds, so
       ' 3000 means a tick every three seconds.
       Timer2.Interval = 3000
       Timer2.Enabled = True

       Exit Sub
ErrHandler:
       ErrorHandler("", MsgBoxStyle.OkOnly, True)
       Resume Next

   End Sub

#End Region

End Class
