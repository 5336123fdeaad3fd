' Five demo routines each reconfigure the shared XyChartNETCtl1 chart for one sample, setting
' profile and scale counts, colors, legend, crosshairs, axis grids and scales and per-profile line
' styles. Each then assigns a two-dimensional ChartData array, calls Refresh, calls
' UpdateCheckboxStatus and writes an explanation into txtDescription. Every routine first calls
' DisableTrendPanel, clears DisplayProfileValues and shows tlpScrollbars, so any one of them can
' follow another. ChartData uses two columns per profile, x then y, so a data row has 2 *
' NumProfiles columns. Display68 and Display69 assign the form-level arrays Data068 and Data069;
' the others build random data locally.
Option Strict Off
Option Explicit On

Imports XyChartNET
Imports XYChartDemo.modErrorHandler


Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Builds two independent profiles, each with its own X and Y scale, in two vertically stacked
	''' panels. This shows panning one scale at a time.
	''' </summary>
	Private Sub Display67()
		
		' Rows are samples. Columns 0 and 1 hold x and y for profile 0, and columns 2 and 3 hold
		' them for profile 1.
		Dim Data067(,) As Double
        Dim i As Short
		
		' Any runtime error jumps to the handler at the end of the routine. The handler reports
		' the error and then resumes.
		On Error GoTo ErrorHandler
		
		DisableTrendPanel()
		
		DisplayProfileValues = False

        tlpScrollbars.Visible = True


        With XyChartNETCtl1
            ' The profile and scale counts are set before any Profile, YAxis or XAxis index is
            ' used, so that indexes 0 and 1 are in range below.
            .NumProfiles = 2
            .NumYScales = 2
            .NumXScales = 2

            .Toolbar.Visible = True
            .ZoomWindowColor = Color.Aquamarine

            ' Both scrollbars are hidden. The description text ties individual scale panning to a
            ' hidden scrollbar, so the demo depends on this.
            .Scrollbars.VerticalVisible = False
            .Scrollbars.HorizontalVisible = False

            .BackColor = Color.LightSteelBlue

            .Plot.BackColor = Color.Transparent
            .Plot.Border.LineOption = XYChartNETCtl.LineOptions.Off

            ' Stacking splits the plot into two panels, each holding one Y scale. The height
            ' percentages of 70 and 30 add up to the whole plot.
            .YStacking = True
            .NumYStacks = 2
            .YStack(0).NumYScales = 1
            .YStack(1).NumYScales = 1
            .YStack(0).HeightPercentage = 70.0!
            .YStack(1).HeightPercentage = 30.0!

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
                .Width = XYChartNETCtl.WidthOptions.Thick
            End With

            With .YAxis(0)
                With .Grid
                    .LineOption = XYChartNETCtl.LineOptions.On
                    .LineStyle = XYChartNETCtl.StyleOptions.Solid
                    .LineColor = Color.Maroon
                End With

                With .Scale
                    .LabelColor = Color.Maroon
                    .TicksColor = Color.Maroon
                    .TicksFont = fArial14BoldFont
                    ' This is a fixed range from 0 to 200. The random y values for profile 0 fall
                    ' in 25 to 175, so they stay inside it.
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
                    ' This is a fixed range from 0 to 1000. The y values for profile 1 fall in 75
                    ' to 975.
                    .ScaleMode = XYChartNETCtl.ScaleModes.Manual
                    .ScaleManualMin = 0
                    .ScaleManualMax = 1000
                    .Visible = True
                End With
            End With

            ' No ScaleMode or manual range is set for either X scale here, unlike the Y scales.
            With .XAxis(0)
                With .Grid
                    .LineOption = XYChartNETCtl.LineOptions.On
                    .LineStyle = XYChartNETCtl.StyleOptions.Solid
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
                    .LineOption = XYChartNETCtl.LineOptions.On
                    .LineStyle = XYChartNETCtl.StyleOptions.Solid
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

                ' Profile 0 is bound to scale index 0 on both axes, and profile 1 is bound to
                ' index 1 on both, so each line moves only with its own pair of scales.
                .YScale = 0
                .XScale = 0
                .NumSamples = 30
                .Label = "Profile 1"

                .LineOption = XYChartNETCtl.LineOptions.On
                .LineWidth = XYChartNETCtl.WidthOptions.Thickest
                .LineStyle = XYChartNETCtl.StyleOptions.Solid
                .LineColor = Color.Maroon
                .MarkerOption = XYChartNETCtl.LineOptions.Off

            End With

            With .Profile(1)

                .YScale = 1
                .XScale = 1
                .NumSamples = 30
                .Label = "Profile 2"

                .LineOption = XYChartNETCtl.LineOptions.On
                .LineWidth = XYChartNETCtl.WidthOptions.Thickest
                .LineStyle = XYChartNETCtl.StyleOptions.Solid
                .LineColor = Color.DarkBlue
                .MarkerOption = XYChartNETCtl.LineOptions.Off

            End With

            ' With 30 samples and 2 profiles this allocates Data067(29, 3), which is 30 rows by 4
            ' columns.
            ReDim Data067(.Profile(0).NumSamples - 1, 2 * .NumProfiles - 1)
            For i = 0 To .Profile(0).NumSamples - 1
                ' Profile 0 x runs from 0 to 29 in steps of 1. Rnd returns a value in [0, 1), so y
                ' lies in [25, 175).
                Data067(i, 0) = i * 1
                Data067(i, 1) = Rnd() * 150 + 25
                ' Profile 1 x runs from 0 to 725 in steps of 25, and y lies in [75, 975).
                Data067(i, 2) = i * 25
                Data067(i, 3) = Rnd() * 900 + 75
            Next i

            ' Data is assigned only after NumSamples is set for each profile, because the array
            ' size was taken from Profile(0).NumSamples.
            .ChartData = Data067
            .Refresh()

            UpdateCheckboxStatus()

        End With


        txtDescription.Text = "2 Y Scales, 2 X Scales, Individual Scale Panning" & vbCrLf & vbCrLf & _
                              "When zoomed in with the scrollbars not visible, click and drag a y-scale or x-scale to pan one scale at a time." & vbCrLf & _
                              "Individual scale panning is only permitted when the scale's scrollbar is not visible." & vbCrLf & vbCrLf & _
                              "Notice the color of the zoom window.  This is done by setting the control's ZoomWindowColor property."


        Exit Sub

ErrorHandler: 
		' ErrorHandler is called with an empty caption argument. Resume Next then continues at the
		' statement after the one that failed, so one failing property setting does not stop the
		' rest of the setup.
		ErrorHandler("", vbOKOnly, True)
		Resume Next
		
	End Sub
	
	''' <summary>
	''' Plots a single filled demand profile against a date-time x axis whose manual range is one
	''' unit wide. The data comes from the form-level Data068 array rather than being generated
	''' here.
	''' </summary>
	Private Sub Display68()
		
		
		On Error GoTo ErrorHandler
		
		DisableTrendPanel()
		
		DisplayProfileValues = False

        tlpScrollbars.Visible = True

        With XyChartNETCtl1

			.NumProfiles = 1 
			.NumYScales = 1 
			
			.Toolbar.Visible = True 
			.ZoomWindowColor = Color.White 
			
			.BackColor = Color.DarkSlateGray 
			
			.Plot.BackColor = Color.DarkSlateGray 
			.Plot.Border.LineOption = XYChartNETCtl.LineOptions.Off 
			
			With .Legend
				.Visible = True 
				.BorderVisible = False 
				.YScaleVisible = False
			End With
			
			With .Crosshairs
				.YCoordInLegend = True 
				.Color = Color.White 
				.VerticalVisible = True 
				.HorizontalVisible = False 
				.CoordsBackcolor = Color.DarkSlateBlue 
				.Width = XYChartNETCtl.WidthOptions.Thick 
			End With
			
			With .YAxis(0)
				With .Grid
					.LineOption = XYChartNETCtl.LineOptions.On 
					.LineStyle = XYChartNETCtl.StyleOptions.Solid 
					.LineColor = Color.Green 
				End With
				With .Scale
					.Label = "MW" 
					.LabelColor = Color.White 
					.TicksColor = Color.White 
					' vbNewLine splits the vertical label into two lines beside the Y axis.
					.LabelVertical = "Ontario Demand Power" & vbNewLine & "for February 28, 2004" 
					.LabelVerticalColor = Color.White 
					.LabelVerticalFont = fArial10BoldFont 
					.Visible = True 
				End With
			End With
			
			With .XAxis(0)
				With .Grid
					.LineOption = XYChartNETCtl.LineOptions.On 
					.LineStyle = XYChartNETCtl.StyleOptions.Solid 
					.LineColor = Color.Green 
				End With
				With .Scale
					.Label = "" 
					.LabelColor = Color.White 
					.TicksColor = Color.White 
					.TickLabelSpacing = 0.1 
					' With the DateTime format style, x values are shown as date-times. The .NET
					' custom format "hh:mm:ss tt" gives a 12-hour clock with an AM/PM designator.
					.FormatStyle = XYChartNETCtl.FormatStyles.DateTime 
					.DateTimeFormat = "hh:mm:ss tt" 
					.ScaleMode = XYChartNETCtl.ScaleModes.Manual 
					' The fixed x range from 38045 to 38046 spans one unit. The 288 samples of
					' Data068 are drawn within it.
					.ScaleManualMin = 38045 
					.ScaleManualMax = 38046 
					.Visible = True 
				End With
			End With
			
			With .Profile(0)

				.YScale = 0
				' NumSamples must match the number of rows in Data068, since only one profile
				' reads columns 0 and 1.
				.NumSamples = 288
				.Label = "Demand"

				.LineOption = XYChartNETCtl.LineOptions.On 
				.LineWidth = XYChartNETCtl.WidthOptions.Thickest 
				.LineStyle = XYChartNETCtl.StyleOptions.Solid 
				.LineColor = Color.Red 
				.MarkerOption = XYChartNETCtl.LineOptions.Off 
				
				' The fill uses an ARGB color with alpha 190 out of 255, so the grid shows partly
				' through the red area.
				.FillEnabled = True 
				.FillColor = Color.FromArgb(190, 250, 128, 114)
				
			End With
			
			.ChartData = Data068
			.Refresh()

            UpdateCheckboxStatus()

		End With
		
        txtDescription.Text = "DateTime Display" & vbCrLf & vbCrLf & _
                              "Resize the chart and watch how the scales and grids adjust." & vbCrLf & vbCrLf & _
                              "Zoom in until the x-scale range is less than 10 seconds.  Notice how the milliseconds appear in the x-scale values.  This is done by changing the DateTimeFormat property to 'hh:mm:ss.fff tt' and then calling Redraw in the control's ZoomInComplete event." & _
                              "  Now select the Crosshairs button in the toolbar and notice the x-values are also shown in milliseconds." & vbCrLf & vbCrLf & _
                              "Code:" & vbCrLf & vbCrLf & _
                              "With XYChartNET" & vbCrLf & _
                              "   .XAxis(0).Scale.FormatStyle = fsDateTime" & vbCrLf & _
                              "   .XAxis(0).Scale.DateTimeFormat = ""hh:mm:ss tt""" & vbCrLf & _
                              "End With"

		Exit Sub
		
ErrorHandler: 
		ErrorHandler("", vbOKOnly, True)
		Resume Next
		
	End Sub
	
	''' <summary>
	''' Draws two profiles, labelled Max and Min, on one shared Y scale against a date-time x axis,
	''' using the form-level Data069 array.
	''' </summary>
	Private Sub Display69()
		
		On Error GoTo ErrorHandler
		
		DisableTrendPanel()
		
		DisplayProfileValues = False

        tlpScrollbars.Visible = True

        With XyChartNETCtl1

			.NumProfiles = 2 
			.NumYScales = 1 
			
			.Toolbar.Visible = True 
			
			.BackColor = Color.Gray 
			
			.Plot.BackColor = Color.LightYellow 
			' Unlike the other routines in this file, the plot border is turned on here, as a thin
			' solid line.
			.Plot.Border.LineOption = XYChartNETCtl.LineOptions.On 
			.Plot.Border.LineStyle = XYChartNETCtl.StyleOptions.Solid 
			.Plot.Border.LineWidth = XYChartNETCtl.WidthOptions.Thin 
			.Plot.Border.LineColor = Color.DarkSlateGray 
			
			With .Legend
				.Visible = True 
				.BorderVisible = False 
				.YScaleVisible = False
			End With
			
			With .Crosshairs
				.YCoordInLegend = True 
				.Color = Color.DarkSlateBlue 
				.VerticalVisible = True 
				.HorizontalVisible = False 
				.CoordsBackcolor = Color.DarkSlateBlue 
				.Width = XYChartNETCtl.WidthOptions.Thick 
			End With
			
			With .YAxis(0)
				With .Grid
					.LineOption = XYChartNETCtl.LineOptions.On 
					.LineStyle = XYChartNETCtl.StyleOptions.Solid 
					.LineColor = Color.DarkSlateGray 
				End With
				With .Scale
					.Label = "" 
					.LabelColor = Color.White 
					.TicksColor = Color.White 
					.LabelVertical = "Toronto Average Daily Temperature" 
					.LabelVerticalColor = Color.White 
					.LabelVerticalFont = fArial10BoldFont 
					' The .NET custom format "0.0#" always shows one decimal and at most two. For
					' example, 5 renders as 5.0°C and 5.256 as 5.26°C.
					.NumericFormat = "0.0#°C" 
					.Visible = True 
				End With
			End With
			
			With .XAxis(0)
				With .Grid
					.LineOption = XYChartNETCtl.LineOptions.On 
					.LineStyle = XYChartNETCtl.StyleOptions.Solid 
					.LineColor = Color.DarkSlateGray 
				End With
				With .Scale
					.Label = "" 
					.LabelColor = Color.White 
					.TicksColor = Color.White 
					.TickLabelSpacing = 0.1 
					.FormatStyle = XYChartNETCtl.FormatStyles.DateTime 
					' "MMM dd yyyy" gives an abbreviated month name, a two-digit day and a
					' four-digit year.
					.DateTimeFormat = "MMM dd yyyy" 
					.ScaleMode = XYChartNETCtl.ScaleModes.Manual 
					' The fixed x range runs from 37636 to 37998, a width of 362 units on the
					' date-time scale.
					.ScaleManualMin = 37636 
					.ScaleManualMax = 37998 
					.Visible = True 
				End With
			End With
			
			With .Profile(0)

				.YScale = 0
				.NumSamples = 12
				.Label = "Max"

				.LineOption = XYChartNETCtl.LineOptions.On 
				.LineWidth = XYChartNETCtl.WidthOptions.Thickest 
				.LineStyle = XYChartNETCtl.StyleOptions.Solid 
				.LineColor = Color.Red 
				.MarkerOption = XYChartNETCtl.LineOptions.Off 

			End With
			
			With .Profile(1)

				' Both profiles use YScale 0, so Max and Min share one vertical range. Their x and
				' y pairs come from columns 0–1 and 2–3 of Data069.
				.YScale = 0
				.NumSamples = 12
				.Label = "Min"

				.LineOption = XYChartNETCtl.LineOptions.On 
				.LineWidth = XYChartNETCtl.WidthOptions.Thickest 
				.LineStyle = XYChartNETCtl.StyleOptions.Solid 
				.LineColor = Color.Blue 
				.MarkerOption = XYChartNETCtl.LineOptions.Off 

			End With
			
            .ChartData = Data069
            .Refresh()

            UpdateCheckboxStatus()
		End With
		
        txtDescription.Text = "DateTime Display - Toronto Avg Daily Temperatures" & vbCrLf & vbCrLf & _
                              "Resize the chart and watch how the scales and grids adjust." & vbCrLf & vbCrLf & _
                              "Code:" & vbCrLf & vbCrLf & _
                              "With XYChartNET" & vbCrLf & _
                              "   .XAxis(0).Scale.FormatStyle = fsDateTime" & vbCrLf & _
                              "   .XAxis(0).Scale.DateTimeFormat = ""MMM dd yyyy""" & vbCrLf & _
                              "End With"

		Exit Sub
		
ErrorHandler: 
		ErrorHandler("", vbOKOnly, True)
		Resume Next
		
	End Sub
	
	''' <summary>
	''' Plots 100 random points against a date-time x axis wide enough to need both a date and a
	''' time in each tick label.
	''' </summary>
	Private Sub Display70()
		
		Dim Data070(,) As Double
		' A Short counter is enough here, since the loop only reaches 99.
		Dim i As Short
		
		On Error GoTo ErrorHandler
		
		DisableTrendPanel()
		
		DisplayProfileValues = False

        tlpScrollbars.Visible = True


        With XyChartNETCtl1

            .NumProfiles = 1
            .NumYScales = 1

            .Toolbar.Visible = True

            ' Scrollbars are hidden here. tlpScrollbars is still shown, as in every routine in
            ' this file.
            .Scrollbars.VerticalVisible = False
            .Scrollbars.HorizontalVisible = False

            .BackColor = Color.SlateBlue

            .Plot.BackColor = Color.LightGray
            .Plot.Border.LineOption = XYChartNETCtl.LineOptions.Off

            With .Legend
                .Visible = True
                .BorderVisible = False
                .YScaleVisible = False
            End With

            With .Crosshairs
                .YCoordInLegend = True
                .Color = Color.Green
                .VerticalVisible = True
                .HorizontalVisible = False
                .CoordsBackcolor = Color.Green
                .Width = XYChartNETCtl.WidthOptions.Thickest
            End With

            With .YAxis(0)
                With .Grid
                    .LineOption = XYChartNETCtl.LineOptions.On
                    .LineStyle = XYChartNETCtl.StyleOptions.Solid
                    .LineColor = Color.Gray
                End With

                With .Scale
                    .Label = ""
                    .LabelColor = Color.White
                    .TicksColor = Color.White
                    .ScaleMode = XYChartNETCtl.ScaleModes.Manual
                    .ScaleManualMin = 0
                    .ScaleManualMax = 100
                    .Visible = True
                End With
            End With

            With .XAxis(0)
                With .Grid
                    .LineOption = XYChartNETCtl.LineOptions.On
                    .LineStyle = XYChartNETCtl.StyleOptions.Solid
                    .LineColor = Color.Gray
                End With

                With .Scale
                    .Label = ""
                    .LabelColor = Color.White
                    .TicksColor = Color.White
                    .TickLabelSpacing = 0.1
                    .FormatStyle = XYChartNETCtl.FormatStyles.DateTime
                    ' The format combines date and 12-hour time in one label, so ticks stay
                    ' readable whether the view is zoomed out over the full range or zoomed in to
                    ' seconds.
                    .DateTimeFormat = "MMM dd, yyyy   hh:mm:ss tt"
                    .ScaleMode = XYChartNETCtl.ScaleModes.Manual
                    ' This is a fixed x range from 37000 to 38000. The generated x values all fall
                    ' inside it.
                    .ScaleManualMin = 37000
                    .ScaleManualMax = 38000
                    .Visible = True
                End With
            End With

            With .Profile(0)

                .YScale = 0
                .NumSamples = 100
                .Label = "Random 1"

                .LineOption = XYChartNETCtl.LineOptions.On
                .LineWidth = XYChartNETCtl.WidthOptions.Thin
                .LineStyle = XYChartNETCtl.StyleOptions.Solid
                .LineColor = Color.Maroon
                .MarkerOption = XYChartNETCtl.LineOptions.Off

            End With

            ' One profile gives Data070(99, 1), which is 100 rows by 2 columns.
            ReDim Data070(.Profile(0).NumSamples - 1, 2 * .NumProfiles - 1)
            For i = 0 To .Profile(0).NumSamples - 1
                ' x = (i + 1) * 10 + 36999. For i = 0 this gives 37009, and for i = 99 it gives
                ' 37999, so samples are spaced 10 units apart.
                Data070(i, 0) = (i + 1) * 10 + 36999
                ' y lies in [45, 95), inside the manual Y range of 0 to 100.
                Data070(i, 1) = Rnd() * 50 + 45
            Next i

            .ChartData = Data070
            .Refresh()
            UpdateCheckboxStatus()
        End With
		
        txtDescription.Text = "Extended DateTime Display" & vbCrLf & vbCrLf & _
                              "Zoom in, scroll, pan, resize the chart and watch how the scales and grids adjust." & vbCrLf & vbCrLf & _
                              "Code:" & vbCrLf & vbCrLf & _
                              "With XYChartNET" & vbCrLf & _
                              "   .XAxis(0).Scale.FormatStyle = fsDateTime" & vbCrLf & _
                              "   .XAxis(0).Scale.DateTimeFormat = ""MMM dd, yyyy   hh:mm:ss tt""" & vbCrLf & _
                              "End With"

		Exit Sub
		
ErrorHandler: 
		ErrorHandler("", vbOKOnly, True)
		Resume Next
		
	End Sub
	
	''' <summary>
	''' Plots one random profile on a logarithmic Y scale against a linear X scale.
	''' </summary>
	Private Sub Display71()
		
		Dim Data071(,) As Double
		' An Integer counter is used here, where Display70 uses a Short. Either type covers 0 to
		' 99.
		Dim i As Integer
		
		On Error GoTo ErrorHandler

        DisableTrendPanel()

        DisplayProfileValues = False

        tlpScrollbars.Visible = True

        With XyChartNETCtl1

			.NumProfiles = 1 
			.NumYScales = 1 
			
			.Toolbar.Visible = True 
			' The toolbar background is set to match the control's Lavender background.
			.Toolbar.BackColor = Color.Lavender 
			.BackColor = Color.Lavender 
			
			.Plot.BackColor = Color.LightSteelBlue 
			.Plot.Border.LineOption = XYChartNETCtl.LineOptions.Off 
			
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
				.Width = XYChartNETCtl.WidthOptions.Thick 
			End With
			
			With .YAxis(0)
				With .Grid
					.LineOption = XYChartNETCtl.LineOptions.On 
					.LineStyle = XYChartNETCtl.StyleOptions.Solid 
					.LineColor = Color.Gray 
				End With
				With .Scale
					.Label = "" 
					.LabelColor = Color.Black 
					.TicksColor = Color.Black 
					' The Log scale type, with a manual range from 1 to 1000, spans three decades.
					' The minimum must stay positive, because a logarithm of zero or of a negative
					' number is undefined.
					.ScaleType = XYChartNETCtl.ScaleTypes.Log 
					.ScaleMode = XYChartNETCtl.ScaleModes.Manual 
					.ScaleManualMin = 1 
					.ScaleManualMax = 1000 
					.Visible = True 
				End With
			End With
			
			With .XAxis(0)
				With .Grid
					.LineOption = XYChartNETCtl.LineOptions.On 
					.LineStyle = XYChartNETCtl.StyleOptions.Solid 
					.LineColor = Color.Gray 
				End With
				With .Scale
					.Label = "" 
					.LabelColor = Color.Black 
					.TicksColor = Color.Black 
					' The x axis stays linear, with a fixed range from 0 to 1000.
					.ScaleMode = XYChartNETCtl.ScaleModes.Manual 
					.ScaleManualMin = 0 
					.ScaleManualMax = 1000 
					.Visible = True 
				End With
			End With
			
			With .Profile(0)

				.YScale = 0
				.NumSamples = 100
				.Label = "Profile 1"

				.LineOption = XYChartNETCtl.LineOptions.On 
				.LineWidth = XYChartNETCtl.WidthOptions.Thick 
				.LineStyle = XYChartNETCtl.StyleOptions.Solid 
				.LineColor = Color.Maroon 
				.MarkerOption = XYChartNETCtl.LineOptions.Off 

			End With
			
            ' This allocates Data071(99, 1), one x column and one y column for the single profile.
            ReDim Data071(.Profile(0).NumSamples - 1, 2 * .NumProfiles - 1)
            For i = 0 To .Profile(0).NumSamples - 1
                ' x = (i + 1) * 10 runs from 10 to 1000, so the last sample sits at the right edge
                ' of the manual range.
                Data071(i, 0) = (i + 1) * 10
                ' Adding 1 keeps every y value at 1 or more, so it is valid on the log scale. A
                ' value of Rnd() near 0.5 gives y of about 501.
                Data071(i, 1) = 1000 * Rnd() + 1
            Next i

            .ChartData = Data071
			.Refresh() 

            UpdateCheckboxStatus()
		End With

        ' The description repeats the interaction hint used in Display70 and adds no code sample.
        txtDescription.Text = "Y Log, X Linear" & vbCrLf & vbCrLf & _
                              "Zoom in, scroll, pan, resize the chart and watch how the scales and grids adjust."

		Exit Sub
		
ErrorHandler: 
		ErrorHandler("", vbOKOnly, True)
		Resume Next
		
	End Sub
End Class
